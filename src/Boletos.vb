''' <summary>
''' Documents attached to each slip e-mailed (Email.EnviaEmail reads the three check boxes).
''' </summary>
Public Class Boletos

    Private Sub BtnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSair.Click
        Me.Close()
    End Sub
End Class
