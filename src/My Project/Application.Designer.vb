Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Free_HDD_Led.Form_Main
            ' Under Mono the run loop can miss the main form's closing when it happens inside
            ' Application.DoEvents (Timer_LED's tick calls it), and would go on with no window.
            AddHandler Me.MainForm.Disposed, Sub() Environment.Exit(0)
        End Sub
    End Class
End Namespace
