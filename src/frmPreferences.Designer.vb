Partial Class frmPreferences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents grpPreferences As System.Windows.Forms.GroupBox
    Friend WithEvents chkEmailDetails As System.Windows.Forms.CheckBox
    Friend WithEvents lblBytes As System.Windows.Forms.Label
    Friend WithEvents grpButtons As System.Windows.Forms.GroupBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblMBText As System.Windows.Forms.Label
    Friend WithEvents numMb As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents lblHours As System.Windows.Forms.Label
    Friend WithEvents numInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents chkLogSpace As System.Windows.Forms.CheckBox
    Friend WithEvents lblLogPath As System.Windows.Forms.Label
    Friend WithEvents grpFolderLog As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents picBoxPreferences As System.Windows.Forms.PictureBox
    Friend WithEvents grpSpaceDetails As System.Windows.Forms.GroupBox
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtMailServer As System.Windows.Forms.TextBox
    Friend WithEvents chkStartUp As System.Windows.Forms.CheckBox
    Friend WithEvents lblMailServer As System.Windows.Forms.Label
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents grpStartUp As System.Windows.Forms.GroupBox
    Friend WithEvents grpEmailDetails As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPreferences))
        Me.grpPreferences = New System.Windows.Forms.GroupBox()
        Me.lblHours = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.numInterval = New System.Windows.Forms.NumericUpDown()
        Me.numMb = New System.Windows.Forms.NumericUpDown()
        Me.lblMBText = New System.Windows.Forms.Label()
        Me.lblBytes = New System.Windows.Forms.Label()
        Me.chkEmailDetails = New System.Windows.Forms.CheckBox()
        Me.grpButtons = New System.Windows.Forms.GroupBox()
        Me.picBoxPreferences = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.grpFolderLog = New System.Windows.Forms.GroupBox()
        Me.lblLogPath = New System.Windows.Forms.Label()
        Me.chkLogSpace = New System.Windows.Forms.CheckBox()
        Me.grpSpaceDetails = New System.Windows.Forms.GroupBox()
        Me.errProvider = New System.Windows.Forms.ErrorProvider()
        Me.txtMailServer = New System.Windows.Forms.TextBox()
        Me.lblMailServer = New System.Windows.Forms.Label()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.grpEmailDetails = New System.Windows.Forms.GroupBox()
        Me.grpStartUp = New System.Windows.Forms.GroupBox()
        Me.chkStartUp = New System.Windows.Forms.CheckBox()
        Me.grpPreferences.SuspendLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpButtons.SuspendLayout()
        Me.grpFolderLog.SuspendLayout()
        Me.grpSpaceDetails.SuspendLayout()
        Me.grpEmailDetails.SuspendLayout()
        Me.grpStartUp.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPreferences
        '
        Me.grpPreferences.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblHours, Me.lblInterval, Me.numInterval})
        Me.grpPreferences.Location = New System.Drawing.Point(8, 16)
        Me.grpPreferences.Name = "grpPreferences"
        Me.grpPreferences.Size = New System.Drawing.Size(136, 120)
        Me.grpPreferences.TabIndex = 0
        Me.grpPreferences.TabStop = False
        Me.grpPreferences.Text = "Interval"
        '
        'lblHours
        '
        Me.lblHours.Location = New System.Drawing.Point(86, 59)
        Me.lblHours.Name = "lblHours"
        Me.lblHours.Size = New System.Drawing.Size(40, 16)
        Me.lblHours.TabIndex = 4
        Me.lblHours.Text = "hour(s)"
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(10, 24)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(112, 16)
        Me.lblInterval.TabIndex = 3
        Me.lblInterval.Text = "check space every"
        '
        'numInterval
        '
        Me.numInterval.BackColor = System.Drawing.Color.White
        Me.numInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numInterval.Location = New System.Drawing.Point(14, 56)
        Me.numInterval.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.numInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInterval.Name = "numInterval"
        Me.numInterval.ReadOnly = True
        Me.numInterval.Size = New System.Drawing.Size(64, 20)
        Me.numInterval.TabIndex = 2
        Me.numInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numMb
        '
        Me.numMb.BackColor = System.Drawing.Color.White
        Me.numMb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numMb.Location = New System.Drawing.Point(340, 26)
        Me.numMb.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.numMb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMb.Name = "numMb"
        Me.numMb.Size = New System.Drawing.Size(70, 20)
        Me.numMb.TabIndex = 6
        Me.numMb.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblMBText
        '
        Me.lblMBText.Location = New System.Drawing.Point(417, 28)
        Me.lblMBText.Name = "lblMBText"
        Me.lblMBText.Size = New System.Drawing.Size(21, 16)
        Me.lblMBText.TabIndex = 5
        Me.lblMBText.Text = "Mb"
        '
        'lblBytes
        '
        Me.lblBytes.Location = New System.Drawing.Point(235, 29)
        Me.lblBytes.Name = "lblBytes"
        Me.lblBytes.Size = New System.Drawing.Size(98, 16)
        Me.lblBytes.TabIndex = 4
        Me.lblBytes.Text = "low space warning"
        '
        'chkEmailDetails
        '
        Me.chkEmailDetails.Location = New System.Drawing.Point(13, 24)
        Me.chkEmailDetails.Name = "chkEmailDetails"
        Me.chkEmailDetails.Size = New System.Drawing.Size(186, 24)
        Me.chkEmailDetails.TabIndex = 0
        Me.chkEmailDetails.Text = "send alert when space is low"
        '
        'grpButtons
        '
        Me.grpButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.picBoxPreferences, Me.btnOK, Me.btnApply, Me.btnCancel})
        Me.grpButtons.Location = New System.Drawing.Point(11, 383)
        Me.grpButtons.Name = "grpButtons"
        Me.grpButtons.Size = New System.Drawing.Size(448, 64)
        Me.grpButtons.TabIndex = 2
        Me.grpButtons.TabStop = False
        '
        'picBoxPreferences
        '
        Me.picBoxPreferences.Image = CType(resources.GetObject("picBoxPreferences.Image"), System.Drawing.Bitmap)
        Me.picBoxPreferences.Location = New System.Drawing.Point(11, 16)
        Me.picBoxPreferences.Name = "picBoxPreferences"
        Me.picBoxPreferences.Size = New System.Drawing.Size(184, 37)
        Me.picBoxPreferences.TabIndex = 3
        Me.picBoxPreferences.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Bitmap)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(232, 24)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(56, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnApply
        '
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApply.Image = CType(resources.GetObject("btnApply.Image"), System.Drawing.Bitmap)
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApply.Location = New System.Drawing.Point(376, 24)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(64, 23)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "Apply"
        Me.btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Bitmap)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(296, 24)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Bitmap)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(218, 24)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpFolderLog
        '
        Me.grpFolderLog.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLogPath, Me.chkLogSpace, Me.btnBrowse})
        Me.grpFolderLog.Location = New System.Drawing.Point(152, 16)
        Me.grpFolderLog.Name = "grpFolderLog"
        Me.grpFolderLog.Size = New System.Drawing.Size(304, 120)
        Me.grpFolderLog.TabIndex = 3
        Me.grpFolderLog.TabStop = False
        Me.grpFolderLog.Text = "Log Details"
        '
        'lblLogPath
        '
        Me.lblLogPath.Location = New System.Drawing.Point(16, 64)
        Me.lblLogPath.Name = "lblLogPath"
        Me.lblLogPath.Size = New System.Drawing.Size(272, 40)
        Me.lblLogPath.TabIndex = 6
        '
        'chkLogSpace
        '
        Me.chkLogSpace.Location = New System.Drawing.Point(14, 24)
        Me.chkLogSpace.Name = "chkLogSpace"
        Me.chkLogSpace.Size = New System.Drawing.Size(88, 24)
        Me.chkLogSpace.TabIndex = 2
        Me.chkLogSpace.Text = "write to log"
        '
        'grpSpaceDetails
        '
        Me.grpSpaceDetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkEmailDetails, Me.lblBytes, Me.numMb, Me.lblMBText})
        Me.grpSpaceDetails.Location = New System.Drawing.Point(8, 144)
        Me.grpSpaceDetails.Name = "grpSpaceDetails"
        Me.grpSpaceDetails.Size = New System.Drawing.Size(448, 64)
        Me.grpSpaceDetails.TabIndex = 4
        Me.grpSpaceDetails.TabStop = False
        Me.grpSpaceDetails.Text = "Alert details"
        '
        'errProvider
        '
        Me.errProvider.DataMember = Nothing
        '
        'txtMailServer
        '
        Me.txtMailServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailServer.Location = New System.Drawing.Point(107, 52)
        Me.txtMailServer.Name = "txtMailServer"
        Me.txtMailServer.Size = New System.Drawing.Size(249, 20)
        Me.txtMailServer.TabIndex = 4
        Me.txtMailServer.Text = ""
        '
        'lblMailServer
        '
        Me.lblMailServer.Location = New System.Drawing.Point(13, 53)
        Me.lblMailServer.Name = "lblMailServer"
        Me.lblMailServer.Size = New System.Drawing.Size(72, 19)
        Me.lblMailServer.TabIndex = 3
        Me.lblMailServer.Text = "mail server"
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.Location = New System.Drawing.Point(13, 24)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(91, 16)
        Me.lblEmailAddress.TabIndex = 2
        Me.lblEmailAddress.Text = "email addresses:"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailAddress.Location = New System.Drawing.Point(106, 20)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(249, 20)
        Me.txtEmailAddress.TabIndex = 1
        Me.txtEmailAddress.Text = ""
        '
        'grpEmailDetails
        '
        Me.grpEmailDetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtMailServer, Me.lblMailServer, Me.lblEmailAddress, Me.txtEmailAddress})
        Me.grpEmailDetails.Location = New System.Drawing.Point(7, 216)
        Me.grpEmailDetails.Name = "grpEmailDetails"
        Me.grpEmailDetails.Size = New System.Drawing.Size(451, 92)
        Me.grpEmailDetails.TabIndex = 1
        Me.grpEmailDetails.TabStop = False
        Me.grpEmailDetails.Text = "Alert Email"
        '
        'grpStartUp
        '
        Me.grpStartUp.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkStartUp})
        Me.grpStartUp.Location = New System.Drawing.Point(10, 317)
        Me.grpStartUp.Name = "grpStartUp"
        Me.grpStartUp.Size = New System.Drawing.Size(447, 57)
        Me.grpStartUp.TabIndex = 6
        Me.grpStartUp.TabStop = False
        Me.grpStartUp.Text = "StartUp Preference"
        '
        'chkStartUp
        '
        Me.chkStartUp.Location = New System.Drawing.Point(15, 21)
        Me.chkStartUp.Name = "chkStartUp"
        Me.chkStartUp.Size = New System.Drawing.Size(213, 24)
        Me.chkStartUp.TabIndex = 0
        Me.chkStartUp.Text = "Start service on application start"
        '
        'frmPreferences
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(466, 460)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpStartUp, Me.grpSpaceDetails, Me.grpFolderLog, Me.grpButtons, Me.grpEmailDetails, Me.grpPreferences})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPreferences"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " SolneVo - Preferences"
        Me.grpPreferences.ResumeLayout(False)
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpButtons.ResumeLayout(False)
        Me.grpFolderLog.ResumeLayout(False)
        Me.grpSpaceDetails.ResumeLayout(False)
        Me.grpEmailDetails.ResumeLayout(False)
        Me.grpStartUp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
