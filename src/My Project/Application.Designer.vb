Namespace My

    ' The application framework makes mainForm the startup form, and closing it ends the program.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DYASTIMA_GUI.mainForm
        End Sub

        ' Mono's default text rendering clips the small bold "?" help labels to empty boxes.
        Protected Shared Shadows ReadOnly Property UseCompatibleTextRendering() As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

End Namespace
