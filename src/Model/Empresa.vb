' Holds one company record as public fields with no behaviour, so callers fill and read every
' field directly. Each numbered group, from Instrução1 to Instrução5 and from DTAgendamento1 to
' DTAgendamento6, is a set of separate fields rather than an array, so looping code must name each
' field.
Namespace Model
Public Class Empresa

#Region "propriedades dos campos da tabela Empresa"

    Public código As String
    Public Nome As String
    Public endereço As String
    Public bairro As String
    Public cidade As String
    Public estado As String
    Public cep As String
    Public cnpj As String
    Public inscrição As String
    Public Fone As String
    Public Sindico As String
    Public FoneSindico As String
    Public Zelador As String
    Public FoneZelador As String
    Public Obs As String
    Public BancoDeDados As String
    Public Instrução1 As String
    Public Instrução2 As String
    Public Instrução3 As String
    Public Instrução4 As String
    Public Instrução5 As String
    Public banco As String
    Public TipoUnidade As String
    Public Unidades As String
    ''' <summary>
    ''' DataCertificado is a String while the DTAgendamento fields are Date, so this value has no
    ''' date type checks and its format rests on whoever assigns it.
    ''' </summary>
    Public DataCertificado As String
    Public Desconto As Decimal
    ''' <summary>
    ''' An unassigned DTAgendamento field keeps Date.MinValue, not Nothing, which is the value an
    ''' empty slot is recognised by.
    ''' </summary>
    Public DTAgendamento1 As Date
    Public DTAgendamento2 As Date
    Public DTAgendamento3 As Date
    Public DTAgendamento4 As Date
    Public DTAgendamento5 As Date
    Public DTAgendamento6 As Date
    Public Agendamento1 As String
    Public Agendamento2 As String
    Public Agendamento3 As String
    Public Agendamento4 As String
    Public Agendamento5 As String
    Public Agendamento6 As String

    ''' <summary>
    ''' CodBanco through carteira are all strings, so any leading zeros in these values are kept.
    ''' </summary>
    Public CodBanco As String
    Public Agencia As String
    Public dcAgencia As String
    Public Conta As String
    Public dcConta As String
    Public carteira As String

#End Region

End Class
End Namespace
