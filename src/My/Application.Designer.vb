Namespace My

    Partial Friend Class MyApplication

        ' Starts the program on the default instance of mainForm, the one that setForm and Help
        ' reach through mainForm and My.Forms.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SolneVex.mainForm
        End Sub
    End Class
End Namespace
