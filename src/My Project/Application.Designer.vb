Namespace My

    ' The application framework makes mainForm the startup form, and closing it ends the program.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DYASTIMA_GUI.mainForm
        End Sub
    End Class

End Namespace
