Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DNIRC_3.Base
        End Sub

    End Class

End Namespace
