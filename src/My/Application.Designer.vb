Namespace My
    ' Form3 is the hidden start form: it loads the settings and the saved jumplists, then
    ' shows Form1 (arguments) or Form2 (none) and closes, so the program runs until the last
    ' form closes. Not single-instance, as the popup starts new copies of itself.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CymeRia.Form3
        End Sub
    End Class
End Namespace
