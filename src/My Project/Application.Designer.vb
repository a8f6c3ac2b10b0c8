Namespace My

    ' Starts the program: the Main that MyType WindowsForms supplies runs this application, which
    ' opens formMandel as its main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.mandel_plus.formMandel
        End Sub
    End Class

End Namespace
