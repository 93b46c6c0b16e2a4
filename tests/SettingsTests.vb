''' <summary>
''' Round-trips clsSettings through settings.xml in a temporary working directory. Also checks the
''' defaults for a missing or broken file, clsValidate's e-mail check, and that clsLogFiles creates
''' and appends its two log files.
''' </summary>
Public Class SettingsTests
	Inherits TempDirectory

	<Fact>
	Public Sub SavedSettingsAreReadBack()
		SaveEverySetting()

		Dim read As New clsSettings
		Assert.Equal(3, read.Interval)
		Assert.True(read.EmailUser)
		Assert.Equal("admin@example.com", read.EmailAddress)
		Assert.Equal(700, read.MinimumSpace)
		Assert.True(read.WriteToLog)
		Assert.Equal(Folder, read.LogPath)
		Assert.Equal("localhost", read.mailServer)
		Assert.True(read.StartUp)
	End Sub

	<Fact>
	Public Sub SettingsSavedWithUnsetTextAreReadBack()
		Dim settings As New clsSettings
		settings.Interval = 5
		settings.StartUp = True
		Assert.True(settings.SaveSettings())

		Dim read As New clsSettings
		Assert.Equal(5, read.Interval)
		' Values never set read back as the defaults: 20 Mb and an empty log path.
		Assert.Equal(20, read.MinimumSpace)
		Assert.Equal("", read.LogPath)
		Assert.True(read.StartUp)
	End Sub

	<Theory>
	<InlineData(Nothing)>
	<InlineData("<settings><Interval>oops")>
	Public Sub MissingOrBrokenFileGivesDefaults(ByVal content As String)
		' Nothing leaves the file absent, and the other case writes truncated XML; both must give
		' defaults.
		If content IsNot Nothing Then File.WriteAllText("settings.xml", content)

		Dim settings As New clsSettings
		Assert.Equal(1, settings.Interval)
		Assert.Equal(20, settings.MinimumSpace)
		Assert.False(settings.EmailUser)
		Assert.False(settings.WriteToLog)
		Assert.False(settings.StartUp)
	End Sub

	<Theory>
	<InlineData("admin@example.com", True)>
	<InlineData("admin@", False)>
	Public Sub ValidateEmail(ByVal address As String, ByVal valid As Boolean)
		Assert.Equal(valid, clsValidate.validateEmail(address))
	End Sub

	<Fact>
	Public Sub LogFilesAreCreatedAndAppended()
		SaveSettings(Sub(s) s.LogPath = Folder)
		Dim csv As String = Path.Combine(Folder, Now.ToString("ddMMyyyy") & ".csv")
		Dim errorLog As String = Path.Combine(Folder, "errorLog.log")

		Dim log As New clsLogFiles
		' createLog makes both the dated CSV and errorLog.log before anything is written.
		log.createLog()
		Assert.True(File.Exists(csv))
		Assert.True(File.Exists(errorLog))

		log.writeToLog("first")
		log.writeToLog("second")
		log.writeToErrorLog("failed")
		' Each writeToLog call appends one line.
		Assert.Equal(New String() {"first", "second"}, File.ReadAllLines(csv))
		Assert.Equal(New String() {"failed"}, File.ReadAllLines(errorLog))
	End Sub
End Class
