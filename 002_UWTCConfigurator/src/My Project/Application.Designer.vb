Namespace My

    ' Names the wizard as the main form of the Sub Main and My.Application that the compiler
    ' writes for MyType WindowsForms.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.UWTC_Configurator.dlgCWiz
        End Sub

    End Class

End Namespace
