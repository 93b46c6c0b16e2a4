''' <summary>
''' Drives frmPreferences and frmAbout through their controls. Show makes a form live without a
''' modal loop, values are typed into the controls, and buttons are pressed with PerformClick. Each
''' test then checks the controls, or reads a fresh clsSettings back from settings.xml in the test's
''' temporary working directory.
''' </summary>
Public Class FormsTests
	Inherits TempDirectory

	<Fact>
	Public Sub PreferencesLoadShowsTheSavedSettings()
		SaveEverySetting()

		Using frm As New frmPreferences
			frm.Show()
			' NumericUpDown.Value is a Decimal, hence the 3D and 700D literals.
			Assert.Equal(3D, frm.numInterval.Value)
			Assert.True(frm.chkEmailDetails.Checked)
			Assert.Equal("admin@example.com", frm.txtEmailAddress.Text)
			Assert.Equal(700D, frm.numMb.Value)
			Assert.True(frm.chkLogSpace.Checked)
			Assert.Equal(Folder, frm.lblLogPath.Text)
			Assert.Equal("localhost", frm.txtMailServer.Text)
			Assert.True(frm.chkStartUp.Checked)
			' Loading saved values counts as no edit, so Apply starts disabled.
			Assert.False(frm.btnApply.Enabled)
		End Using
	End Sub

	<Fact>
	Public Sub PreferencesOKSavesAndCloses()
		Using frm As New frmPreferences
			frm.Show()
			frm.numInterval.Value = 12
			frm.chkEmailDetails.Checked = True
			frm.txtEmailAddress.Text = "ops@example.com"
			frm.txtMailServer.Text = "localhost"
			frm.numMb.Value = 900
			frm.chkLogSpace.Checked = True
			' The label is set directly, so no folder dialog is opened.
			frm.lblLogPath.Text = Folder
			frm.chkStartUp.Checked = True
			frm.btnOK.PerformClick()
			' A valid OK saves and then hides the form.
			Assert.False(frm.Visible)
		End Using

		Dim saved As New clsSettings
		Assert.Equal(12, saved.Interval)
		Assert.True(saved.EmailUser)
		Assert.Equal("ops@example.com", saved.EmailAddress)
		Assert.Equal("localhost", saved.mailServer)
		Assert.Equal(900, saved.MinimumSpace)
		Assert.True(saved.WriteToLog)
		Assert.Equal(Folder, saved.LogPath)
		Assert.True(saved.StartUp)
	End Sub

	<Fact>
	Public Sub PreferencesCancelDropsEdits()
		SaveEverySetting()

		Using frm As New frmPreferences
			frm.Show()
			frm.numInterval.Value = 20
			frm.txtMailServer.Text = "elsewhere"
			Assert.True(frm.btnCancel.Enabled)
			frm.btnCancel.PerformClick()
			Assert.False(frm.Visible)
			' Cancel puts the loaded value back on the control, 20 reverting to 3.
			Assert.Equal(3D, frm.numInterval.Value)
		End Using

		Dim saved As New clsSettings
		Assert.Equal(3, saved.Interval)
		Assert.Equal("localhost", saved.mailServer)
	End Sub

	<Theory>
	<InlineData("logpath")>
	<InlineData("address")>
	<InlineData("server")>
	Public Sub PreferencesValidationStopsTheSave(ByVal broken As String)
		Using frm As New frmPreferences
			frm.Show()
			frm.chkLogSpace.Checked = True
			' Each case breaks exactly one of the three inputs and keeps the other two valid, so
			' the error can only come from that input. For example, "logpath" empties the label
			' and expects the error on chkLogSpace.
			frm.lblLogPath.Text = If(broken = "logpath", "", Folder)
			frm.chkEmailDetails.Checked = True
			frm.txtEmailAddress.Text = If(broken = "address", "not an address", "admin@example.com")
			frm.txtMailServer.Text = If(broken = "server", "", "localhost")
			frm.btnOK.PerformClick()

			Assert.True(frm.Visible)
			Dim errorControl As Control = If(broken = "logpath", frm.chkLogSpace, If(broken = "address", CType(frm.txtEmailAddress, Control), frm.txtMailServer))
			Assert.NotEqual("", frm.errProvider.GetError(errorControl))
		End Using
		' The relative path resolves inside the temporary working directory, so a missing file
		' proves nothing was saved.
		Assert.False(File.Exists("settings.xml"))
	End Sub

	<Fact>
	Public Sub AboutOKCloses()
		Using frm As New frmAbout
			' ShowDialog blocks until the form closes, so OK is clicked from Shown once the dialog
			' is up.
			AddHandler frm.Shown, Sub() frm.cmdOK.PerformClick()
			Assert.Equal(DialogResult.OK, frm.ShowDialog())
			Assert.False(frm.Visible)
		End Using
	End Sub
End Class
