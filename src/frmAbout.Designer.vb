Partial Class frmAbout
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
	Friend WithEvents linkSite As System.Windows.Forms.LinkLabel
	Friend WithEvents grpAbout As System.Windows.Forms.GroupBox
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents lblDescription As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
		Me.pbIcon = New System.Windows.Forms.PictureBox
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblDescription = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.grpAbout = New System.Windows.Forms.GroupBox
		Me.linkSite = New System.Windows.Forms.LinkLabel
		Me.grpAbout.SuspendLayout()
		Me.SuspendLayout()
		'
		'pbIcon
		'
		Me.pbIcon.Image = CType(resources.GetObject("pbIcon.Image"), System.Drawing.Bitmap)
		Me.pbIcon.Location = New System.Drawing.Point(32, 136)
		Me.pbIcon.Name = "pbIcon"
		Me.pbIcon.Size = New System.Drawing.Size(192, 40)
		Me.pbIcon.TabIndex = 0
		Me.pbIcon.TabStop = False
		'
		'lblTitle
		'
		Me.lblTitle.Location = New System.Drawing.Point(32, 32)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(272, 23)
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Text = "Application Title: SolneVo Server Edition (TRIAL)"
		'
		'lblVersion
		'
		Me.lblVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblVersion.Location = New System.Drawing.Point(32, 56)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(240, 23)
		Me.lblVersion.TabIndex = 3
		Me.lblVersion.Text = "Application Version: 1.0."
		'
		'lblDescription
		'
		Me.lblDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblDescription.Location = New System.Drawing.Point(32, 104)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.Size = New System.Drawing.Size(328, 24)
		Me.lblDescription.TabIndex = 7
		Me.lblDescription.Text = "Application Description: SolneVo disk drive monitoring software"
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.cmdOK.Location = New System.Drawing.Point(256, 136)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.TabIndex = 9
		Me.cmdOK.Text = "OK"
		'
		'grpAbout
		'
		Me.grpAbout.Controls.AddRange(New System.Windows.Forms.Control() {Me.linkSite, Me.cmdOK})
		Me.grpAbout.Location = New System.Drawing.Point(16, 8)
		Me.grpAbout.Name = "grpAbout"
		Me.grpAbout.Size = New System.Drawing.Size(352, 176)
		Me.grpAbout.TabIndex = 10
		Me.grpAbout.TabStop = False
		'
		'linkSite
		'
		Me.linkSite.Location = New System.Drawing.Point(16, 72)
		Me.linkSite.Name = "linkSite"
		Me.linkSite.Size = New System.Drawing.Size(192, 23)
		Me.linkSite.TabIndex = 10
		Me.linkSite.TabStop = True
		Me.linkSite.Text = "http://www.diskwatcher.example"
		'
		'frmAbout
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(378, 199)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDescription, Me.lblVersion, Me.lblTitle, Me.pbIcon, Me.grpAbout})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = " About SolneVo"
		Me.grpAbout.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
