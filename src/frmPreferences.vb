Option Explicit On 

Imports System.Security.Principal

''' <summary>
''' Preferences dialog. It holds no copy of pending edits: OK and Apply build a new clsSettings from
''' the controls, and Load and Cancel refill the controls from a new clsSettings.
''' </summary>
Public Class frmPreferences

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmPreferences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getSettings()
        ' This must run after getSettings. Filling the controls fires their changed handlers,
        ' which enable Apply and Cancel, so they are only turned off again once loading is done.
        cancelDisabled_applyDisabled()
    End Sub

    Private Sub getSettings()
        Dim settings As New clsSettings 'get setting objects

        'assign settings from Settings to controls on Form
        numInterval.Value = settings.Interval
        chkEmailDetails.Checked = settings.EmailUser
        If chkEmailDetails.Checked = False Then
            DisableEmailFeatures()
        Else
            EnableEmailFeatures()
        End If
        txtEmailAddress.Text = settings.EmailAddress
        chkLogSpace.Checked = settings.WriteToLog
        If chkLogSpace.Checked Then
            btnBrowse.Enabled = True
            lblLogPath.Enabled = True
        Else
            btnBrowse.Enabled = False
            lblLogPath.Enabled = False
        End If
        lblLogPath.Text = settings.LogPath
        ' NumericUpDown throws ArgumentOutOfRangeException when a stored value is outside
        ' Minimum..Maximum (1 to 50000 here; numInterval allows 1 to 24).
        numMb.Value = settings.MinimumSpace
        txtMailServer.Text = settings.mailServer
        chkStartUp.Checked = settings.StartUp
            ' This must stay after the chkEmailDetails assignment. It fires a handler that calls
            ' EnableEmailFeatures unconditionally, so this block resets the email fields to match
            ' the checkbox.
            If chkEmailDetails.Checked = True Then
                EnableEmailFeatures()
                cancelEnabled_applyEnabled()
            Else
                DisableEmailFeatures()
                cancelEnabled_applyEnabled()
            End If
    End Sub

 

#Region "Enable Disable Controls"
    Private Sub DisableEmailFeatures()
        txtEmailAddress.Enabled = False
        txtMailServer.Enabled = False
    End Sub

    Private Sub EnableEmailFeatures()
        txtEmailAddress.Enabled = True
        txtMailServer.Enabled = True
    End Sub

    ''' <summary>
    ''' SetError with an empty string removes the icon for that control.
    ''' </summary>
    Private Sub clearErrorProviders()
        'clear all error providers setup by user interaction with form controls
        errProvider.SetError(txtEmailAddress, "")
        errProvider.SetError(chkLogSpace, "")
        errProvider.SetError(txtMailServer, "")
    End Sub

    Private Sub cancelDisabled_applyDisabled()
        'disable buttons on button group that relate to settings that are loaded
        'i.e. user should not need to apply or cancel unless name value/text has been 
        'changed on the form in one of the TextBoxes and/or values have been changed on
        'the numeric up/down controls - a user can modify defaults arbitrarily as 
        '.ini file is re-written from scratch
        btnCancel.Enabled = False
        btnApply.Enabled = False
        btnOK.Enabled = True
    End Sub

    Private Sub cancelEnabled_applyEnabled()
        'call cancelEnabled_applyEnabled and assume a change has been made by 
        'calling this sub here then, no need for container for intermediate
        'user changes, we simply write to settings.ini here on Ok/Apply
        btnCancel.Enabled = True
        btnApply.Enabled = True
        btnOK.Enabled = True
        ' Any change clears the log path error, so a stale icon does not outlive the edit that
        ' fixed it.
        errProvider.SetError(chkLogSpace, "")
    End Sub

    Private Sub cancelEnabled_applyDisabled()
        'call this sub after settings are saved
        btnCancel.Enabled = True
        btnApply.Enabled = True
        btnOK.Enabled = True
    End Sub

#End Region

#Region "Changed events as touch controls -> buttons enabled"
    Private Sub numInterval_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numInterval.ValueChanged
        cancelEnabled_applyEnabled()
    End Sub

    Private Sub txtEmailAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailAddress.TextChanged
        cancelEnabled_applyEnabled()
    End Sub

    Private Sub chkLogSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogSpace.CheckedChanged
        If chkLogSpace.Checked Then
            cancelEnabled_applyEnabled()
            lblLogPath.Enabled = True
            btnBrowse.Enabled = True
        Else
            cancelEnabled_applyEnabled()
            lblLogPath.Enabled = False
            btnBrowse.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' On each toggle CheckedChanged fires before CheckStateChanged, so the enable or disable done
    ''' here is the one that sticks.
    ''' </summary>
    Private Sub chkEmailDetails_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmailDetails.CheckStateChanged
        If chkEmailDetails.Checked = True Then
            EnableEmailFeatures()
            cancelEnabled_applyEnabled()
        Else
            DisableEmailFeatures()
            cancelEnabled_applyEnabled()
        End If
    End Sub

    Private Sub numMb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMb.ValueChanged
        If chkEmailDetails.Checked Then EnableEmailFeatures()
        cancelEnabled_applyEnabled()
    End Sub

    ''' <summary>
    ''' Typed digits are not committed to Value until the control validates, so KeyDown marks the
    ''' form changed straight away.
    ''' </summary>
    Private Sub numMb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numMb.KeyDown
        If chkEmailDetails.Checked Then EnableEmailFeatures()
        cancelEnabled_applyEnabled()
    End Sub
    Private Sub txtMailServer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMailServer.TextChanged
        cancelEnabled_applyEnabled()
    End Sub

    Private Sub txtMobileNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cancelEnabled_applyEnabled()
    End Sub

    Private Sub chkStartUp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartUp.CheckedChanged
        cancelEnabled_applyEnabled()
    End Sub

    Private Sub chkEmailDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmailDetails.CheckedChanged
        EnableEmailFeatures()
        cancelEnabled_applyEnabled()
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reloading throws away unsaved edits. Values already saved by Apply are kept.
        getSettings()
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fb As New clsFolderBrowser(Me.Handle)
        fb.Title = "Browse to log folder"
        fb.NewUI = True
        fb.ShowStatus = True
        lblLogPath.Text = fb.Browse("C:")
        cancelEnabled_applyEnabled()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        'if clicked then validate any controls else return to form - no saving
        clearErrorProviders()   'have to first clear the error providers before validating again
        If validateMinorControls() = False Then
            Return
        End If

        Dim settingsObj As New clsSettings

        ' assign settings to Settings from controls on form
        settingsObj.Interval = CType(numInterval.Value, Int32)
        settingsObj.EmailUser = chkEmailDetails.Checked
        settingsObj.EmailAddress = txtEmailAddress.Text
        settingsObj.MinimumSpace = CType(numMb.Value, Int32)
        settingsObj.WriteToLog = chkLogSpace.Checked
        settingsObj.LogPath = lblLogPath.Text
        settingsObj.mailServer = txtMailServer.Text
        settingsObj.StartUp = chkStartUp.Checked

        ' Apply and Cancel are disabled before the save result is known, and enabled again after
        ' a failed save so that it can be retried or cancelled.
        cancelDisabled_applyDisabled()  'disable apply and cancel buttons until user modifies control
        If settingsObj.SaveSettings() = True Then
            MsgBox("Settings have been saved", MsgBoxStyle.Information, "Saved")
        Else
            MsgBox("Settings could not be saved", MsgBoxStyle.Exclamation, "Error")
            cancelEnabled_applyEnabled()
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'if clicked then validate any controls else return to form - no saving
        clearErrorProviders()
        If validateMinorControls() = False Then
            Return
        End If

        Dim settingsObj As New clsSettings

        ' assign settings to Settings from controls on form
        settingsObj.Interval = CType(numInterval.Value, Int32)
        settingsObj.EmailUser = chkEmailDetails.Checked
        settingsObj.EmailAddress = txtEmailAddress.Text
        settingsObj.MinimumSpace = CType(numMb.Value, Int32)
        settingsObj.WriteToLog = chkLogSpace.Checked
        settingsObj.LogPath = lblLogPath.Text
        settingsObj.mailServer = txtMailServer.Text
        settingsObj.StartUp = chkStartUp.Checked

        Me.cancelDisabled_applyDisabled()     'disable apply and cancel buttons until user modifies control
        ' The form closes only once the settings are saved.
        If settingsObj.SaveSettings() = True Then
            Me.Close()
        Else
            MsgBox("Settings could not be saved", MsgBoxStyle.Exclamation, "Error")
            cancelEnabled_applyEnabled()
        End If
    End Sub

#End Region

#Region "Validate Controls on form once OK clicked"
    ''' <summary>
    ''' This returns at the first failing rule, so at most one error icon is set per click.
    ''' </summary>
    Private Function validateMinorControls() As Boolean
        'LogPath must relate to an actual folder on the disk
        If Len(lblLogPath.Text) = 0 And lblLogPath.Enabled Then
            ' An empty path is only an error while logging is on. lblLogPath.Enabled follows
            ' chkLogSpace.Checked, and the icon sits on the checkbox.
            errProvider.SetError(chkLogSpace, "Please choose a path to your log files")
            Return False
        End If

        ' only validate if enabled i.e. EmailUser is checked
        If chkEmailDetails.Checked Then
            'validate single or comma delimited list of email addresses
            ' first call our clsValidate Class to determine if correctly formatted email address(es) entered
            '- or dont validate if user sets EmailUser left unchecked 

            If clsValidate.validateEmail(txtEmailAddress.Text) = False Then
                errProvider.SetError(txtEmailAddress, "Please enter a valid set of comma delimited email addresses")
                Return False
            End If
            ' Only an exactly empty string is rejected, so a server made of spaces passes.
            If txtMailServer.Text = "" Then
                errProvider.SetError(txtMailServer, "Please enter a mail server")
                Return False
            End If
        End If

        Return True
    End Function

#End Region

End Class
