Imports System.IO

''' <summary>
''' Main window. Its menu is drawn by COOLMenusOfficeXP2, and it runs the disk-space service:
''' each check reads a new clsSettings, so values saved in Preferences count from the next check.
''' </summary>
Public Class frmMain
	''' <summary>
	''' Created once from the form's icon and passed to every DrawItem call, rather than converted
	''' on each paint.
	''' </summary>
	Private m_MenuIcon As Image

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		' Runs after InitializeComponent, which is where the designer assigns the form's icon.
		m_MenuIcon = Me.Icon.ToBitmap()
	End Sub

	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Load reads settings.xml afresh, so StartUp takes effect when the form is first shown.
		Dim settings As New clsSettings
		If settings.StartUp = True Then
			startService()
		End If
	End Sub

#Region "Menu drawing"
	''' <summary>
	''' One handler serves all nine menu items; COOLMenusOfficeXP2 paints each one with the same
	''' icon.
	''' </summary>
	Private Sub mnu_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuService.DrawItem, mnuStartService.DrawItem, mnuStopService.DrawItem, mnuSeparator.DrawItem, mnuExit.DrawItem, mnuTools.DrawItem, mnuPreferences.DrawItem, mnuHelp.DrawItem, mnuAbout.DrawItem
		COOLMenusOfficeXP2.DrawItem(e, sender, m_MenuIcon)
	End Sub

	Private Sub mnu_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuService.MeasureItem, mnuStartService.MeasureItem, mnuStopService.MeasureItem, mnuSeparator.MeasureItem, mnuExit.MeasureItem, mnuTools.MeasureItem, mnuPreferences.MeasureItem, mnuHelp.MeasureItem, mnuAbout.MeasureItem
		COOLMenusOfficeXP2.MeasureItem(e, sender)
	End Sub
#End Region

#Region "Menu items"
	Private Sub mnuStartService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStartService.Click
		startService()
	End Sub

	Private Sub mnuStopService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStopService.Click
		' Stopping the timer and resetting both menu items returns the menu to its state before
		' startService.
		tmrService.Stop()
		mnuStartService.Checked = False
		mnuStopService.Enabled = False
	End Sub

	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		Me.Close()
	End Sub

	Private Sub mnuPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreferences.Click
		' Nothing is reloaded after the dialog closes, because each checkSpace call builds its own
		' clsSettings.
		Dim frm As New frmPreferences
		frm.ShowDialog(Me)
	End Sub

	Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
		Dim frm As New frmAbout
		frm.ShowDialog(Me)
	End Sub
#End Region

#Region "Service"
	Private Sub startService()
		Dim settings As New clsSettings
		If settings.WriteToLog = True Then
			Dim objLog As New clsLogFiles
			' The log is created only when logging is on, before the first check writes to it.
			objLog.createLog()
		End If
		mnuStartService.Checked = True
		mnuStopService.Enabled = True
		' The first check runs now instead of after a whole interval. It also sets
		' tmrService.Interval before Start, so the first tick comes one full interval later.
		checkSpace()
		tmrService.Start()
	End Sub

	Private Sub tmrService_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrService.Tick
		checkSpace()
	End Sub

	''' <summary>
	''' Logs the free Mb of each ready fixed drive and alerts for each one below the warning level.
	''' </summary>
	Private Sub checkSpace()
		' A new clsSettings on each call is what lets edits saved in Preferences take effect at
		' the next check.
		Dim settings As New clsSettings
		Dim objLog As New clsLogFiles
		Dim objAlerts As New clsAlerts
		' Interval is in hours, so 2 hours gives 2 × 3,600,000 = 7,200,000 ms.
		tmrService.Interval = settings.Interval * 3600000

		For Each drive As DriveInfo In DriveInfo.GetDrives()
			' Removable, network and optical drives are skipped, as is any drive that is not
			' ready, for example an empty card slot.
			If drive.DriveType = DriveType.Fixed AndAlso drive.IsReady Then
				' Integer division by 1024 × 1024 truncates, so 1,572,864 bytes counts as 1 Mb.
				Dim freeMb As Long = drive.AvailableFreeSpace \ 1048576
				If settings.WriteToLog = True Then
					' One CSV line per drive: time, drive name, free Mb.
					objLog.writeToLog(Now & "," & drive.Name & "," & freeMb)
				End If
				' The comparison is strict: with a minimum of 20, a drive with 19 Mb free alerts
				' and one with 20 Mb does not.
				If freeMb < settings.MinimumSpace Then
					objAlerts.Alert("Drive " & drive.Name & " has " & freeMb & " Mb free, below the low space warning of " & settings.MinimumSpace & " Mb")
				End If
			End If
		Next
	End Sub
#End Region

End Class
