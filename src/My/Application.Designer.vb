Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GAShutdown.frmShutdown
        End Sub
    End Class
End Namespace
