''' <summary>
''' Main window. Its menu is drawn by COOLMenusOfficeXP2.
''' </summary>
Public Class frmMain
	Private m_MenuIcon As Image

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		m_MenuIcon = Me.Icon.ToBitmap()
	End Sub

#Region "Menu drawing"
	Private Sub mnu_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuService.DrawItem, mnuStartService.DrawItem, mnuStopService.DrawItem, mnuSeparator.DrawItem, mnuExit.DrawItem, mnuTools.DrawItem, mnuPreferences.DrawItem, mnuHelp.DrawItem, mnuAbout.DrawItem
		COOLMenusOfficeXP2.DrawItem(e, sender, m_MenuIcon)
	End Sub

	Private Sub mnu_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuService.MeasureItem, mnuStartService.MeasureItem, mnuStopService.MeasureItem, mnuSeparator.MeasureItem, mnuExit.MeasureItem, mnuTools.MeasureItem, mnuPreferences.MeasureItem, mnuHelp.MeasureItem, mnuAbout.MeasureItem
		COOLMenusOfficeXP2.MeasureItem(e, sender)
	End Sub
#End Region

#Region "Menu items"
	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		Me.Close()
	End Sub

	Private Sub mnuPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreferences.Click
		Dim frm As New frmPreferences
		frm.ShowDialog(Me)
	End Sub

	Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
		Dim frm As New frmAbout
		frm.ShowDialog(Me)
	End Sub
#End Region

End Class
