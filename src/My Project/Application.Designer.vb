Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Administradora.Administradora
        End Sub
    End Class
End Namespace
