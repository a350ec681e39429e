Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MT0604B.frmMT0604
        End Sub

    End Class

End Namespace
