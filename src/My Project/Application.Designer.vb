Namespace My

    ' The start of the program: the Visual Basic application framework opens Form1 and, as the
    ' program ends, saves My.Settings (see Settings.Designer.vb).
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.StopWatch2019.Form1
        End Sub
    End Class
End Namespace
