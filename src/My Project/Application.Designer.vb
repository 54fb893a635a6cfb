Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.eBREAKER_PCX_DAT.Form1
        End Sub

    End Class

End Namespace
