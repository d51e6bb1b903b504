Namespace My

    Partial Friend Class MyApplication

        'Sets Form1 as the main form that the application framework opens at start-up.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.Form1
        End Sub
    End Class
End Namespace
