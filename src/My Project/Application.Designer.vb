Namespace My

	'The application framework starts the program with frmMain as its main form.
	Partial Friend Class MyApplication

		<Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
		Public Sub New()
			MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
			Me.EnableVisualStyles = True
			Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
		End Sub

		<Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.SolneVo.frmMain
		End Sub
	End Class
End Namespace
