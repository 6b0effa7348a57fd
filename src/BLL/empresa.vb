' Forwards company lookups to a data-access object created in the constructor, adding no logic of
' its own.
Namespace BLL
Public Class empresa

    Private DAOEmpresa As Global.Administradora.DAO.empresa

    Public Sub New()
        DAOEmpresa = New Global.Administradora.DAO.empresa
    End Sub

    ''' <summary>
    ''' Calls the DAO's ConsultarPorNome under a different name.
    ''' </summary>
    Public Function ConsultarEmpresaPorNome(ByVal Nome As String)

        Return DAOEmpresa.ConsultarPorNome(Nome)

    End Function

    Public Function ConsultarPorCódigo(ByVal código As String)

        Return DAOEmpresa.ConsultarPorCódigo(código)

    End Function

End Class
End Namespace
