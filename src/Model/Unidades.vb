' Holds one unit record as public fields with no behaviour. The occupant fields and the
' Prop-prefixed owner fields are separate sets, so the owner's data must be assigned on its own.
Namespace Model
Public Class Unidades

#Region "propriedades dos campos da tabela Unidades"

    Public Empresa As String
    Public Bloco As String
    Public Unidade As String
    Public Código As String
    Public Pessoa As String
    Public Morador As String
    Public Endereço As String
    Public Bairro As String
    Public Cidade As String
    Public Cep As String
    Public Estado As String
    Public Fone As String
    Public Proprietário As String
    Public PropEndereço As String
    Public PropCidade As String
    Public PropBairro As String
    Public PropCep As String
    Public PropEstado As String
    Public PropFone As String
    ''' <summary>
    ''' ValorMensal, Desconto and Acréscimo default to zero, and DataDesconto and vencimento default
    ''' to Date.MinValue when unset.
    ''' </summary>
    Public ValorMensal As Decimal
    Public Desconto As Decimal
    Public DataDesconto As Date
    Public cpf As String
    Public Email As String
    Public TipoCadastro As String
    Public vencimento As Date
    Public Acréscimo As Decimal
    Public Senha As String

#End Region

End Class
End Namespace
