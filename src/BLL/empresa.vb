Namespace BLL
Public Class empresa

    Private DAOUnidade As Global.Administradora.DAO.empresa

    Public Sub New()
        DAOUnidade = New Global.Administradora.DAO.empresa
    End Sub

    ''' <summary>
    ''' This calls the DAO's ConsultarPorNome; the result is Object and the input is passed
    ''' unchecked.
    ''' </summary>
    Public Function ConsultarEmpresaPorNome(ByVal Nome As String)

        Return DAOUnidade.ConsultarPorNome(Nome)

    End Function

    Public Function ConsultarPorCódigo(ByVal código As String)

        Return DAOUnidade.ConsultarPorCódigo(código)

    End Function

End Class
End Namespace
