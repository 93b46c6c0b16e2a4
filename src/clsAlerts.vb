' Sends a high-priority email alert with the caller's text, but only when the saved settings
' enable email. Each helper builds its own clsSettings, so settings.xml is read afresh for the
' flag, the address and the server on every alert. The one configured address is both sender and
' recipient.
Imports System.Web
Imports System.Web.Mail
Imports System.Threading

Public Class clsAlerts
	Public Sub New()

	End Sub
	
	Public Sub Alert(ByVal bodyText As String)
		If checkSendAlert() Then
			sendEmailAlert(bodyText)
		End If
		
		
	End Sub
	
	Private Sub sendEmailAlert(ByVal bodyText As String)
		Try
			Dim objMsg As New MailMessage
			With objMsg
				.From = returnEmailAddresses()
				.To = returnEmailAddresses()
				.Subject = "-- LOW SPACE WARNING --"
				.Body = bodyText
				.Priority = MailPriority.High
			End With
			
			SmtpMail.SmtpServer = returnMailServer()
			SmtpMail.Send(objMsg)
		
		Catch
			' Any failure to build or send the message is turned into an error-log line instead of
			' reaching the caller.
			Dim objThread As New Thread(AddressOf writeAlertErrorLog)
			With objThread
				' A background thread does not keep the process alive at exit.
				.IsBackground = True
				.Start()
			End With
		End Try
	End Sub
	
	Private Sub writeAlertErrorLog()
		Dim objstng As New clsSettings
		
		If objstng.LogPath <> "" Then
			Dim objLog As New clsLogFiles
			objLog.writeToErrorLog(Now & "  " & "Unable to send Alert")
			objLog = Nothing
		End If
		
		objstng = Nothing
	End Sub
	
	Private Function checkSendAlert() as Boolean
		Dim objStng As New clsSettings
		Return objStng.EmailUser
	End Function
	
	Private Function checkSendEmailAlert() As Boolean
		Dim objStng As New clsSettings
		Return objStng.EmailUser
	End Function
	
	Private Function returnEmailAddresses() As String
		Dim objStng As New clsSettings
		Return objStng.EmailAddress
	End Function
	
	Private Function returnMailServer() As String
		Dim objStng As New clsSettings
		Return objStng.mailServer
	End Function
End Class
