''' <summary>
''' Tests clsAlerts against the single local SMTP server that xUnit shares with every class in the
''' "smtp" collection. Each test saves settings.xml into its own temporary working directory through
''' SaveAlertSettings. It then calls Alert and checks either the server's stored mails or
''' errorLog.xml's neighbour, errorLog.log, in that folder. Mails are counted before and after each
''' Alert because the shared server keeps every mail it has received.
''' </summary>
<Collection("smtp")>
Public Class AlertsTests
	Inherits TempDirectory

	Private ReadOnly m_Smtp As SmtpServer

	Public Sub New(ByVal smtp As SmtpServer)
		m_Smtp = smtp
	End Sub

	Private Sub SaveAlertSettings(ByVal emailUser As Boolean, ByVal mailServer As String)
		SaveSettings(Sub(s)
			s.EmailUser = emailUser
			s.EmailAddress = "admin@example.com"
			s.mailServer = mailServer
			s.LogPath = Folder
		End Sub)
	End Sub

	<Fact>
	Public Sub AlertMailsTheWarning()
		SaveAlertSettings(True, "localhost")
		' The maildir holds mails from earlier tests in the collection, so only the increase is
		' asserted.
		Dim before As Integer = m_Smtp.Mails().Length

		Dim alerts As New clsAlerts
		alerts.Alert("Drive C has 5 Mb free")

		Dim mails As String() = m_Smtp.Mails()
		Assert.Equal(before + 1, mails.Length)
		Dim mail As String = mails.Single(Function(m) m.Contains("Drive C has 5 Mb free"))
		Assert.Contains("Subject: -- LOW SPACE WARNING --", mail)
		Assert.Contains("To: admin@example.com", mail)
	End Sub

	<Fact>
	Public Sub AlertWithEmailOffSendsNothing()
		SaveAlertSettings(False, "localhost")
		Dim before As Integer = m_Smtp.Mails().Length

		Dim alerts As New clsAlerts
		alerts.Alert("not sent")

		Assert.Equal(before, m_Smtp.Mails().Length)
		' With e-mail off, Alert writes no failure entry to the error log either.
		Assert.False(File.Exists(Path.Combine(Folder, "errorLog.log")))
	End Sub

	<Fact>
	Public Sub FailedAlertIsLogged()
		' Only 127.0.0.1 has a server, so nothing answers at this loopback address.
		SaveAlertSettings(True, "127.0.0.2")

		Dim alerts As New clsAlerts
		alerts.Alert("no server")

		' WaitForText polls for up to ten seconds, so the entry may appear some time after Alert
		' returns.
		Assert.Contains("Unable to send Alert", WaitForText(Path.Combine(Folder, "errorLog.log")))
	End Sub
End Class
