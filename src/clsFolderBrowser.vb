''' <summary>
''' Folder chooser for the log path, shown by FolderBrowserDialog owned by the given window.
''' </summary>
Public Class clsFolderBrowser
	Private m_Owner As IntPtr
	Private m_Title As String
	Private m_NewUI As Boolean
	Private m_ShowStatus As Boolean
	
	Public Sub New(ByVal owner As IntPtr)
		m_Owner = owner
	End Sub
	
	Public Property Title() As String
		Get
			Return m_Title
		End Get
		Set
			m_Title = Value
		End Set
	End Property
	
	' The new dialog style is the one with a New Folder button.
	Public Property NewUI() As Boolean
		Get
			Return m_NewUI
		End Get
		Set
			m_NewUI = Value
		End Set
	End Property
	
	' FolderBrowserDialog has no status line, so this is only kept.
	Public Property ShowStatus() As Boolean
		Get
			Return m_ShowStatus
		End Get
		Set
			m_ShowStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns the folder chosen, or an empty string when the user cancels.
	''' </summary>
	Public Function Browse(ByVal startPath As String) As String
		Dim fbd As New FolderBrowserDialog
		fbd.Description = m_Title
		fbd.ShowNewFolderButton = m_NewUI
		fbd.SelectedPath = startPath
		If fbd.ShowDialog(Control.FromHandle(m_Owner)) = DialogResult.OK Then
			Return fbd.SelectedPath
		End If
		Return ""
	End Function
End Class
