''' <summary>
''' Runs frmMain's disk-space service through its menu items and Show, using settings saved in the
''' temporary directory and the shared SMTP server. Results are read from the dated CSV log, the
''' timer's state and interval, and the change in the mail count. Interval 2 makes the expected
''' timer interval 7,200,000 ms.
''' </summary>
<Collection("smtp")>
Public Class ServiceTests
	Inherits TempDirectory

	Private ReadOnly m_Smtp As SmtpServer
	Private ReadOnly m_Form As New frmMain

	Public Sub New(ByVal smtp As SmtpServer)
		m_Smtp = smtp
	End Sub

	Private Shared Function FixedDrives() As String()
		' This uses the same drive filter as checkSpace, so the expected results follow whatever
		' drives the machine has.
		Return DriveInfo.GetDrives().Where(Function(d) d.DriveType = DriveType.Fixed AndAlso d.IsReady).Select(Function(d) d.Name).ToArray()
	End Function

	Private Sub SaveServiceSettings(ByVal writeToLog As Boolean, ByVal minimumSpace As Integer, Optional ByVal startUp As Boolean = False)
		SaveSettings(Sub(s)
			s.Interval = 2
			s.WriteToLog = writeToLog
			s.LogPath = Folder
			s.MinimumSpace = minimumSpace
			s.EmailUser = True
			s.EmailAddress = "admin@example.com"
			s.mailServer = "localhost"
			s.StartUp = startUp
		End Sub)
	End Sub

	<Theory>
	<InlineData(True)>
	<InlineData(False)>
	Public Sub StartServiceLogsEachFixedDrive(ByVal writeToLog As Boolean)
		SaveServiceSettings(writeToLog, 1)
		' The name must match the dated CSV that clsLogFiles writes in LogPath.
		Dim csv As String = Path.Combine(Folder, Now.ToString("ddMMyyyy") & ".csv")

		' PerformClick runs startService synchronously, including its first checkSpace.
		m_Form.mnuStartService.PerformClick()

		Assert.True(m_Form.mnuStartService.Checked)
		Assert.True(m_Form.mnuStopService.Enabled)
		Assert.True(m_Form.tmrService.Enabled)
		Assert.Equal(2 * 3600000, m_Form.tmrService.Interval)
		If writeToLog Then
			Dim lines As String() = File.ReadAllLines(csv)
			' The second CSV field of each line is the drive name, in DriveInfo.GetDrives order.
			Assert.Equal(FixedDrives(), lines.Select(Function(l) l.Split(","c)(1)).ToArray())
			Assert.All(lines, Sub(l) Assert.True(Long.Parse(l.Split(","c)(2)) > 0))
		Else
			Assert.False(File.Exists(csv))
		End If
	End Sub

	<Theory>
	<InlineData(Integer.MaxValue, True)>
	<InlineData(1, False)>
	Public Sub LowSpaceSendsTheAlert(ByVal minimumSpace As Integer, ByVal alert As Boolean)
		SaveServiceSettings(False, minimumSpace)
		Dim before As Integer = m_Smtp.Mails().Length

		m_Form.mnuStartService.PerformClick()

		Dim mails As String() = m_Smtp.Mails()
		If alert Then
			' One alert mail is expected per fixed drive.
			Assert.Equal(before + FixedDrives().Length, mails.Length)
			Assert.Contains(mails, Function(m) m.Contains("-- LOW SPACE WARNING --") AndAlso m.Contains("Drive " & FixedDrives()(0) & " has "))
		Else
			Assert.Equal(before, mails.Length)
		End If
	End Sub

	<Theory>
	<InlineData(True)>
	<InlineData(False)>
	Public Sub StartUpStartsTheServiceOnLoad(ByVal startUp As Boolean)
		SaveServiceSettings(False, 1, startUp)

		' Show raises Load, which reads StartUp.
		m_Form.Show()

		Assert.Equal(startUp, m_Form.mnuStartService.Checked)
		Assert.Equal(startUp, m_Form.tmrService.Enabled)
	End Sub

	<Fact>
	Public Sub StopServiceStopsTheChecks()
		SaveServiceSettings(False, 1)
		m_Form.mnuStartService.PerformClick()

		m_Form.mnuStopService.PerformClick()

		Assert.False(m_Form.tmrService.Enabled)
		Assert.False(m_Form.mnuStartService.Checked)
		Assert.False(m_Form.mnuStopService.Enabled)
	End Sub

	Public Overrides Sub Dispose()
		' The form is disposed before the base class deletes the folder.
		m_Form.Dispose()
		MyBase.Dispose()
	End Sub
End Class
