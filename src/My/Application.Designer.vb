Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.W_cfpi.CF_PI
        End Sub
    End Class
End Namespace
