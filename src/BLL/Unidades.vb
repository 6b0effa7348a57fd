' Forwards unit lookups to a data-access object created once per instance, passing arguments
' unchanged and adding no validation.
Namespace BLL
Public Class Unidades

    Private DAOUnidade As Global.Administradora.DAO.Unidades

    Public Sub New()
        DAOUnidade = New Global.Administradora.DAO.Unidades
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result comes back as Object.
    ''' </summary>
    Public Function ConsultarPorNome(ByVal Nome As String, ByVal Empresa As String)

            Return DAOUnidade.ConsultarPorNome(Nome, Empresa)

    End Function

    Public Function ConsultarPorUnidade(ByVal bloco As String, ByVal unidade As String, ByVal Empresa As String)

        Return DAOUnidade.ConsultarPorUnidade(bloco, unidade, Empresa)

    End Function



End Class
End Namespace
