' Holds the program's settings, loaded from settings.xml in the current directory when an instance
' is made and written back by SaveSettings. Loading reads the first row of the first table by
' column position, so the column order in SaveSettings must match the order of these reads.
' Setting a property changes only this in-memory copy until SaveSettings runs.
Imports System.Windows.Forms
Imports System.Data
Imports System.Xml

Public Class clsSettings
	Private m_Interval As Integer
	Private m_BlnEmail As Boolean
	Private m_EmailAddress As String
	Private m_MinimumSpace As Integer
	Private m_WriteToLog As Boolean
	Private m_LogPath As String
	Private m_MailServer As String
	Private m_StartUp As Boolean
	
	Public Sub New()
		Try
			Dim ds As New DataSet()
			ds.ReadXml("settings.xml")
    
			' Each item is converted implicitly to its field's type, and a value that cannot be
			' converted throws and sends control to the defaults.
			m_Interval = ds.Tables(0).Rows(0).Item(0)
			m_BlnEmail = ds.Tables(0).Rows(0).Item(1)
			m_EmailAddress = ds.Tables(0).Rows(0).Item(2)
			m_MinimumSpace = ds.Tables(0).Rows(0).Item(3)
			m_WriteToLog = ds.Tables(0).Rows(0).Item(4)
			m_LogPath = ds.Tables(0).Rows(0).Item(5)
			m_MailServer = ds.Tables(0).Rows(0).Item(6)
			m_StartUp = ds.Tables(0).Rows(0).Item(7)
		Catch
			' A missing file or bad value lands here. The number and flag fields get defaults,
			' while the text fields keep whatever was read before the failure, or Nothing.
			m_Interval = 1
			m_BlnEmail = False
			m_MinimumSpace =20
			m_WriteToLog = False
			m_StartUp = False
		End Try
	End Sub
	
	Public Property Interval() As Integer
		Get
			Return m_Interval
		End Get
		Set
			m_Interval = Value
		End Set
	End Property

	Public Property EmailUser() As Boolean
		Get
			Return m_BlnEmail
		End Get
		Set
			m_BlnEmail = Value
		End Set
	End Property

	Public Property EmailAddress() As String
		Get
			Return m_EmailAddress
		End Get
		Set
			m_EmailAddress= Value
		End Set
	End Property

	Public Property MinimumSpace() As Integer
		Get
			Return m_MinimumSpace
		End Get
		Set
			m_MinimumSpace= Value
		End Set
	End Property

	Public Property WriteToLog() As Boolean
		Get
			Return m_WriteToLog
		End Get
		Set
			m_WriteToLog= Value
		End Set
	End Property

	Public Property LogPath() As String
		Get
			Return m_LogPath
		End Get
		Set
			m_LogPath= Value
		End Set
	End Property

	Public Property mailServer() As String
		Get
			Return m_MailServer
		End Get
		Set
			m_MailServer = Value
		End Set
	End Property
	
	Public Property StartUp() As Boolean
		Get
			Return m_StartUp
		End Get
		Set
			m_StartUp = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns True once the file is written and False on any exception. The return type is not
	''' declared, so callers receive an Object.
	''' </summary>
	Public Function SaveSettings()
		
		Try
			Dim dsSaveSettings As New DataSet("dsSolneVoSettingsSave")
			Dim dtCreateStng As New DataTable("settings")
			dtCreateStng.Columns.Add("Interval", Type.GetType("System.Int32"))
			dtCreateStng.Columns.Add("Email", Type.GetType("System.Boolean"))
			dtCreateStng.Columns.Add("EmailAddress", Type.GetType("System.String"))
			dtCreateStng.Columns.Add("MinimumSpace", Type.GetType("System.Int32"))
			dtCreateStng.Columns.Add("WriteToLog", Type.GetType("System.Boolean"))
			dtCreateStng.Columns.Add("LogPath", Type.GetType("System.String"))
			dtCreateStng.Columns.Add("MailServer", Type.GetType("System.String"))
			dtCreateStng.Columns.Add("StartUp", Type.GetType("System.Boolean"))
			dsSaveSettings.Tables.Add(dtCreateStng)
			
			Dim dr As DataRow = dtCreateStng.NewRow

			dr(0) = m_Interval 'interval
			dr(1) = m_BlnEmail 'email
			' Unset text is written empty: WriteXml leaves out null columns, and loading reads by position.
			dr(2) = If(m_EmailAddress, "")
			dr(3) = m_MinimumSpace
			dr(4) = m_WriteToLog 'write to log
			dr(5) = If(m_LogPath, "")
			dr(6) = If(m_MailServer, "")
			dr(7) = m_StartUp
			dtCreateStng.Rows.Add(dr)
			' WriteXml replaces the whole file with this single row.
			dsSaveSettings.WriteXml("settings.xml")
			Return True
		Catch
			Return False
		End Try
	End Function
End Class
