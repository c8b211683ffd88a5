Namespace My

    Partial Friend Class MyApplication

        ' MyType WindowsForms supplies the rest of My.Application; FrmMain is the startup form.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FILECONVforEcoSurvei.FrmMain
        End Sub

    End Class

End Namespace
