''' <summary>
''' Debian's python3-aiosmtpd on 127.0.0.1 port 25, storing each mail it gets in a maildir.
''' </summary>
Public Class SmtpServer
	Implements IDisposable

	''' <summary>
	''' A random folder under the temp path, so each run gets an empty maildir.
	''' </summary>
	Public ReadOnly MailDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
	Private ReadOnly m_Process As Process

	Public Sub New()
		' aiosmtpd's -n skips setuid, -l sets the listen address and -c picks the Mailbox handler,
		' which writes to MailDir.
		m_Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox " & MailDir) With {.UseShellExecute = False})
		' Tries to connect up to 100 times, 100 ms apart, which is about ten seconds in all. It
		' returns at the first success.
		For i As Integer = 1 To 100
			Try
				Using client As New Net.Sockets.TcpClient("127.0.0.1", 25)
					Return
				End Using
			Catch ex As Net.Sockets.SocketException
				Threading.Thread.Sleep(100)
			End Try
		Next
		Throw New InvalidOperationException("the SMTP server did not start")
	End Sub

	' The mails received so far, each as its raw text.
	Public Function Mails() As String()
		Dim folder As String = Path.Combine(MailDir, "new")
		' Before the folder exists this returns an empty array, so a count of zero needs no
		' special case.
		If Not Directory.Exists(folder) Then Return New String() {}
		Return Directory.GetFiles(folder).Select(Function(f) File.ReadAllText(f)).ToArray()
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		' Waiting for exit lets the port close before the test run ends.
		m_Process.Kill()
		m_Process.WaitForExit()
	End Sub
End Class

''' <summary>
''' xUnit builds one SmtpServer for all classes in the "smtp" collection and disposes it after the
''' last one.
''' </summary>
<CollectionDefinition("smtp")>
Public Class SmtpCollection
	Implements ICollectionFixture(Of SmtpServer)
End Class
