' Forwards boleto lookups to a data-access object created once per instance, passing arguments
' unchanged with no checks of its own.
Namespace BLL
Public Class boleto

    Private DAOBoleto As Global.Administradora.DAO.boleto

    Public Sub New()
        DAOBoleto = New Global.Administradora.DAO.boleto
    End Sub

    Public Function ConsultarPorNome(ByVal Nome As String, ByVal Empresa As String)

        Return DAOBoleto.ConsultarPorNome(Nome, Empresa)

    End Function

    ''' <summary>
    ''' Returns Object, since no return type is declared.
    ''' </summary>
    Public Function ConsultarPorUnidade(ByVal bloco As String, ByVal unidade As String, ByVal Numdoc As String, ByVal Empresa As String)

        Return DAOBoleto.ConsultarPorUnidade(bloco, unidade, Numdoc, Empresa)

    End Function
End Class
End Namespace
