Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LiveUpdate.update
        End Sub

    End Class

End Namespace
