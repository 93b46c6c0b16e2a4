Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
	Friend WithEvents mnuService As System.Windows.Forms.MenuItem
	Friend WithEvents mnuStartService As System.Windows.Forms.MenuItem
	Friend WithEvents mnuStopService As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSeparator As System.Windows.Forms.MenuItem
	Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents tmrService As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
		Me.mnuMain = New System.Windows.Forms.MainMenu
		Me.mnuService = New System.Windows.Forms.MenuItem
		Me.mnuStartService = New System.Windows.Forms.MenuItem
		Me.mnuStopService = New System.Windows.Forms.MenuItem
		Me.mnuSeparator = New System.Windows.Forms.MenuItem
		Me.mnuExit = New System.Windows.Forms.MenuItem
		Me.mnuTools = New System.Windows.Forms.MenuItem
		Me.mnuPreferences = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.mnuAbout = New System.Windows.Forms.MenuItem
		Me.tmrService = New System.Windows.Forms.Timer(Me.components)
		'
		'mnuMain
		'
		Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuService, Me.mnuTools, Me.mnuHelp})
		'
		'mnuService
		'
		Me.mnuService.Index = 0
		Me.mnuService.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuStartService, Me.mnuStopService, Me.mnuSeparator, Me.mnuExit})
		Me.mnuService.OwnerDraw = True
		Me.mnuService.Text = "&Service"
		'
		'mnuStartService
		'
		Me.mnuStartService.Index = 0
		Me.mnuStartService.OwnerDraw = True
		Me.mnuStartService.Text = "Start service"
		'
		'mnuStopService
		'
		Me.mnuStopService.Enabled = False
		Me.mnuStopService.Index = 1
		Me.mnuStopService.OwnerDraw = True
		Me.mnuStopService.Text = "Stop service"
		'
		'mnuSeparator
		'
		Me.mnuSeparator.Index = 2
		Me.mnuSeparator.OwnerDraw = True
		Me.mnuSeparator.Text = "-"
		'
		'mnuExit
		'
		Me.mnuExit.Index = 3
		Me.mnuExit.OwnerDraw = True
		Me.mnuExit.Text = "Exit"
		'
		'mnuTools
		'
		Me.mnuTools.Index = 1
		Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPreferences})
		Me.mnuTools.OwnerDraw = True
		Me.mnuTools.Text = "&Tools"
		'
		'mnuPreferences
		'
		Me.mnuPreferences.Index = 0
		Me.mnuPreferences.OwnerDraw = True
		Me.mnuPreferences.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.mnuPreferences.Text = "Preferences..."
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 2
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout})
		Me.mnuHelp.OwnerDraw = True
		Me.mnuHelp.Text = "&Help"
		'
		'mnuAbout
		'
		Me.mnuAbout.Index = 0
		Me.mnuAbout.OwnerDraw = True
		Me.mnuAbout.Text = "About..."
		'
		'frmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(300, 120)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Menu = Me.mnuMain
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = " SolneVo"

	End Sub

End Class
