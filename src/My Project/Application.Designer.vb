Namespace My

    'Started by the Sub Main that the compiler supplies for MyType WindowsForms.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Quick_Icon_Hider.MainForm
        End Sub

    End Class

End Namespace
