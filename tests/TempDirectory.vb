' Forms and settings share settings.xml in the current directory, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh working directory for one test: settings.xml and the logs land here.
''' </summary>
Public MustInherit Class TempDirectory
	Implements IDisposable

	Private ReadOnly m_OldDirectory As String = Environment.CurrentDirectory
	Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

	Protected Sub New()
		Directory.CreateDirectory(Folder)
		Environment.CurrentDirectory = Folder
	End Sub

	' Saves settings.xml through the program's own clsSettings.
	Protected Sub SaveSettings(ByVal configure As Action(Of clsSettings))
		Dim settings As New clsSettings
		configure(settings)
		Assert.True(settings.SaveSettings())
	End Sub

	' Every setting on, with values unlike the defaults.
	Protected Sub SaveEverySetting()
		SaveSettings(Sub(s)
			s.Interval = 3
			s.EmailUser = True
			s.EmailAddress = "admin@example.com"
			s.MinimumSpace = 700
			s.WriteToLog = True
			s.LogPath = Folder
			s.mailServer = "localhost"
			s.StartUp = True
		End Sub)
	End Sub

	' Waits up to ten seconds for a file written by another thread or process.
	Protected Shared Function WaitForText(ByVal file As String) As String
		For i As Integer = 1 To 100
			If IO.File.Exists(file) AndAlso New FileInfo(file).Length > 0 Then Return IO.File.ReadAllText(file)
			Threading.Thread.Sleep(100)
		Next
		Return ""
	End Function

	Public Overridable Sub Dispose() Implements IDisposable.Dispose
		Environment.CurrentDirectory = m_OldDirectory
		Directory.Delete(Folder, True)
	End Sub
End Class
