' Holds one boleto as public fields with no logic or validation. Unset Date fields keep
' Date.MinValue and unset Decimal fields keep zero, so a zero Valorpago cannot tell a zero payment
' from an unset one.
Namespace Model
Public Class Boleto

#Region "propriedades dos campos da tabela de Boleto"
    Public Empresa As String
    Public numDoc As String
    Public Bloco As String
    Public Unidade As String
    Public Morador As String
    Public Vencto As Date
    Public Valor As Decimal
    Public DataPagto As Date
    Public Valorpago As Decimal
    Public Encargos As Decimal
    Public TipoLiquidação As String
    Public Ocorrências As String
    Public ValorCorrigido As Decimal
    Public Numbanco As String

#End Region

End Class
End Namespace
