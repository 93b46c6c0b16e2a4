' Appends lines to a per-day .csv file and to one errorLog.log, both in the LogPath folder from
' settings. The settings are read once per instance. createLog makes both files empty if they are
' missing, and each write opens, appends and closes its file.
Imports System.Web
Imports System.IO

Public Class clsLogFiles
	Private objSettings As New clsSettings
	Private m_FilePathInfo As String
	
	Public Sub New()

	End Sub
	
	Public Sub createLog()

		Dim logPath As String = objSettings.LogPath
		' Day and month take two digits each, so day 5 of March gives 0503 followed by the year.
		Dim objDayLogFile As New FileInfo(logPath & "/" & Now.ToString("ddMMyyyy") & ".csv")
		filePathInfo = logPath & "/" & Now.ToString("ddMMyyyy") & ".csv"
		If objDayLogFile.Exists = False Then
			objDayLogFile.Create().Close()
			objDayLogFile = Nothing
		End If
		
		Dim objErrorLogfile As New FileInfo(logPath & "/errorLog.log")
		
		If objErrorLogfile.Exists = False Then
			objErrorLogfile.Create().Close()
			objErrorLogfile = Nothing
		End If
		
	End Sub
	
	Public Sub writeToLog(ByVal logText As String)
		Dim logPath As String = objSettings.LogPath
		' The name is rebuilt from the current date on every write, so lines written after
		' midnight go to the next day's file.
		filePathInfo = logPath & "/" & Now.ToString("ddMMyyyy") & ".csv"
		
		Dim sw As StreamWriter = File.AppendText(filePathInfo)
		sw.WriteLine(logText)
		sw.Close()
		sw = Nothing
	End Sub
	
	Public Sub writeToErrorLog(ByVal logText As String)
		Dim sw As StreamWriter = File.AppendText(objSettings.LogPath & "/errorLog.log")
		sw.WriteLine(logText)
		sw.Close()
		sw = Nothing
		
	End Sub
	
	Private Property filePathInfo() As String
		Get
			Return m_FilePathInfo
		End Get
		Set
			m_FilePathInfo = value
		End Set
	End Property
End Class
