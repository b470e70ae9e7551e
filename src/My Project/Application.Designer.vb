Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Populous_IP_Join.Form1
        End Sub
    End Class
End Namespace
