Namespace My

    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Mailer.MainForm2
        End Sub
    End Class
End Namespace
