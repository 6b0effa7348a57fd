' REPLACEMENT for the BoletoNet library (not served): only the members Modulo.vb calls, written from
' those callers. It builds the slip of banks 341 (Itaú) and 104 (Caixa, SIGCB): FEBRABAN barcode
' number and digitable line, validation, the Interleaved 2 of 5 barcode image and the slip's HTML.
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Global.BoletoNet

    Public Class ContaBancaria
        Public Property Agencia As String = ""
        Public Property DigitoAgencia As String = ""
        Public Property Conta As String = ""
        Public Property DigitoConta As String = ""
    End Class

    Public Class Cedente
        Public Property CPFCNPJ As String
        Public Property Nome As String
        Public Property ContaBancaria As New ContaBancaria

        Public Sub New(ByVal cpfcnpj As String, ByVal nome As String, ByVal agencia As String, ByVal conta As String)
            Me.CPFCNPJ = cpfcnpj
            Me.Nome = nome
            ContaBancaria.Agencia = agencia
            ContaBancaria.Conta = conta
        End Sub
    End Class

    Public Class Endereco
        Public Property [End] As String
        Public Property Bairro As String
        Public Property Cidade As String
        Public Property CEP As String
        Public Property UF As String
    End Class

    Public Class Sacado
        Public Property CPFCNPJ As String
        Public Property Nome As String
        Public Property Endereco As New Endereco

        Public Sub New(ByVal cpfcnpj As String, ByVal nome As String)
            Me.CPFCNPJ = cpfcnpj
            Me.Nome = nome
        End Sub
    End Class

    Public Class EspecieDocumento
        Public Property Codigo As Integer
        Public Property Sigla As String

        ''' <summary>
        ''' The bank code is ignored and Sigla is never set, so MontaHtml's Espécie row starts with
        ''' an empty sigla; BoletoNet picks the bank's own species, with its sigla, from these two
        ''' codes.
        ''' </summary>
        Public Sub New(ByVal codigoBanco As Integer, ByVal codigo As Integer)
            Me.Codigo = codigo
        End Sub
    End Class

    Public Class Instrucao
        Public Property Descricao As String = ""
    End Class

    Public Class Instrucao_Itau
        Inherits Instrucao
    End Class

    Public Class Instrucao_Caixa
        Inherits Instrucao
    End Class

    Public Class Boleto
        Public Property DataVencimento As Date
        Public Property ValorBoleto As Decimal
        Public Property Carteira As String
        Public Property NossoNumero As String
        Public Property NumeroDocumento As String
        Public Property Cedente As Cedente
        Public Property Sacado As Sacado
        Public Property EspecieDocumento As EspecieDocumento
        Public Property Especie As String
        Public Property Aceite As String
        Public Property ValorDesconto As Decimal
        Public Property DataDesconto As Date
        Public Property Instrucoes As New List(Of Instrucao)
        Public Property CodigoBanco As Short
        Public Property CodigoBarra As String
        Public Property LinhaDigitavel As String

        Public Sub New(ByVal vencimento As Date, ByVal valor As Decimal, ByVal carteira As String, ByVal nossoNumero As String,
                       ByVal cedente As Cedente, ByVal especie As EspecieDocumento)
            DataVencimento = vencimento
            ValorBoleto = valor
            Me.Carteira = carteira
            Me.NossoNumero = nossoNumero
            Me.Cedente = cedente
            EspecieDocumento = especie
        End Sub

        ' Throws on what a bank refuses: no value, a due date before 1997-10-07, agency, account,
        ' carteira or nosso número blank, not numeric or too long, no payer.
        Public Sub Valida()
            Dim cb = Cedente.ContaBancaria
            If ValorBoleto <= 0 Then Throw New Exception("Valor do boleto deve ser maior que zero.")
            If DataVencimento < Codigos.DataBase Then Throw New Exception("Data de vencimento inválida.")
            If Not Codigos.Numerico(cb.Agencia, 4) Then Throw New Exception("Agência inválida: " & cb.Agencia)
            If Not Codigos.Numerico(Carteira, 3) Then Throw New Exception("Carteira inválida: " & Carteira)
            If Sacado Is Nothing OrElse Trim(Sacado.Nome) = "" Then Throw New Exception("Sacado não informado.")
            ' Only banks 341 and 104 pass here, while BoletoNet validates each bank it implements;
            ' unless the caller sets CodigoBanco, only GeraImagemCodigoBarras fills it, so calling
            ' Valida before that throws "Banco 0 não implementado."
            If CodigoBanco = 341 Then
                If Not Codigos.Numerico(cb.Conta, 5) Then Throw New Exception("Conta inválida: " & cb.Conta)
                If Not Codigos.Numerico(NossoNumero, 8) Then Throw New Exception("Nosso número deve ter até 8 dígitos: " & NossoNumero)
            ElseIf CodigoBanco = 104 Then
                If Not Codigos.Numerico(cb.Conta, 6) Then Throw New Exception("Código do cedente inválido: " & cb.Conta)
                If Not Codigos.Numerico(NossoNumero, 15) Then Throw New Exception("Nosso número deve ter até 15 dígitos: " & NossoNumero)
            Else
                Throw New Exception("Banco " & CodigoBanco & " não implementado.")
            End If
        End Sub
    End Class

    Public Class BoletoBancario
        Public Property CodigoBanco As Short
        ''' <summary>
        ''' Stored but never read: MontaHtml draws no delivery-receipt part, which BoletoNet adds
        ''' when this is True.
        ''' </summary>
        Public Property MostrarComprovanteEntrega As Boolean
        Public Property Boleto As Boleto
        Private imagem As String = ""

        ' Builds the barcode number and digitable line, and the barcode as a PNG for the HTML.
        Public Sub GeraImagemCodigoBarras(ByVal b As Boleto)
            b.CodigoBanco = CodigoBanco
            ' Any other bank leaves CodigoBarra, LinhaDigitavel and the image unset without an
            ' error, where BoletoNet builds them for each bank it implements.
            If CodigoBanco <> 341 AndAlso CodigoBanco <> 104 Then Exit Sub
            Dim livre = If(CodigoBanco = 341, Codigos.CampoLivreItau(b), Codigos.CampoLivreCaixa(b))
            b.CodigoBarra = Codigos.CodigoBarras(CodigoBanco, b.DataVencimento, b.ValorBoleto, livre)
            If b.CodigoBarra.Length <> 44 OrElse Not b.CodigoBarra.All(AddressOf Char.IsDigit) Then Exit Sub
            b.LinhaDigitavel = Codigos.LinhaDigitavel(b.CodigoBarra)
            Using bmp = Codigos.Imagem(b.CodigoBarra), ms As New MemoryStream
                bmp.Save(ms, Imaging.ImageFormat.Png)
                imagem = Convert.ToBase64String(ms.ToArray())
            End Using
        End Sub

        ''' <summary>
        ''' Produces one table of the main fields plus the digitable line and barcode, not
        ''' BoletoNet's printed slip layout.
        ''' </summary>
        Public Function MontaHtml() As String
            Dim b = Boleto
            Dim br = CultureInfo.GetCultureInfo("pt-BR")
            Dim h As New StringBuilder
            Dim linha = Sub(rotulo As String, valor As String) h.AppendFormat("<tr><td class=""r"">{0}</td><td>{1}</td></tr>", rotulo, Net.WebUtility.HtmlEncode(If(valor, "")))
            h.Append("<html><head><meta charset=""utf-8""><style>td{border:1px solid #000;font:12px Arial}.r{font-weight:bold}</style></head><body>")
            h.AppendFormat("<h3>{0:000} | {1}</h3><table>", CodigoBanco, b.LinhaDigitavel)
            linha("Cedente", b.Cedente.Nome & " - CNPJ " & b.Cedente.CPFCNPJ)
            linha("Agência/Código Cedente", b.Cedente.ContaBancaria.Agencia & " / " & b.Cedente.ContaBancaria.Conta & "-" & b.Cedente.ContaBancaria.DigitoConta)
            linha("Vencimento", b.DataVencimento.ToString("dd/MM/yyyy"))
            linha("Valor do Documento", b.ValorBoleto.ToString("N2", br))
            If b.ValorDesconto > 0 Then linha("Desconto", b.ValorDesconto.ToString("N2", br) & " até " & b.DataDesconto.ToString("dd/MM/yyyy"))
            linha("Nº Documento / Nosso Número", b.NumeroDocumento & " / " & b.Carteira & "/" & b.NossoNumero)
            linha("Espécie", b.EspecieDocumento.Sigla & " " & b.Especie & " Aceite " & b.Aceite)
            linha("Sacado", b.Sacado.Nome & " - " & b.Sacado.CPFCNPJ)
            Dim e = b.Sacado.Endereco
            linha("Endereço", e.End & " - " & e.Bairro & " - " & e.Cidade & "/" & e.UF & " - CEP " & e.CEP)
            For Each i In b.Instrucoes
                If Trim(i.Descricao) <> "" Then linha("Instruções", i.Descricao)
            Next
            h.AppendFormat("</table><p>{0}</p><img src=""data:image/png;base64,{1}""/></body></html>", b.LinhaDigitavel, imagem)
            Return h.ToString()
        End Function
    End Class

    Friend Module Codigos
        Public ReadOnly DataBase As New Date(1997, 10, 7)

        Function Numerico(ByVal texto As String, ByVal tamanho As Integer) As Boolean
            texto = Trim(texto)
            Return texto <> "" AndAlso texto.Length <= tamanho AndAlso texto.All(AddressOf Char.IsDigit)
        End Function

        Function Mod10(ByVal numero As String) As Integer
            Dim soma = 0, peso = 2
            For i = numero.Length - 1 To 0 Step -1
                Dim p = (AscW(numero(i)) - 48) * peso
                soma += p \ 10 + p Mod 10
                peso = 3 - peso
            Next
            Return (10 - soma Mod 10) Mod 10
        End Function

        Function Mod11(ByVal numero As String) As Integer
            Dim soma = 0, peso = 2
            For i = numero.Length - 1 To 0 Step -1
                soma += (AscW(numero(i)) - 48) * peso
                peso = If(peso = 9, 2, peso + 1)
            Next
            Return 11 - soma Mod 11
        End Function

        ' Days since 1997-10-07; from 2025-02-22 the factor starts again at 1000.
        Function FatorVencimento(ByVal vencimento As Date) As String
            Dim dias = CInt((vencimento.Date - DataBase).TotalDays)
            If dias > 9999 Then dias = (dias - 1000) Mod 9000 + 1000
            Return dias.ToString("0000")
        End Function

        ' carteira(3) nosso número(8) DAC agência(4) conta(5) DAC 000
        Function CampoLivreItau(ByVal b As Boleto) As String
            Dim cb = b.Cedente.ContaBancaria
            Dim ag = Trim(cb.Agencia).PadLeft(4, "0"c), cc = Trim(cb.Conta).PadLeft(5, "0"c)
            Dim cart = Trim(b.Carteira).PadLeft(3, "0"c), nn = Trim(b.NossoNumero).PadLeft(8, "0"c)
            Dim dacNN = If({"126", "131", "146", "150", "168"}.Contains(cart), Mod10(cart & nn), Mod10(ag & cc & cart & nn))
            Return cart & nn & dacNN & ag & cc & Mod10(ag & cc) & "000"
        End Function

        ' SIGCB: cedente(6) DV nosso número 3-1-3-1-9 (modalidade, emissão 4) DV
        Function CampoLivreCaixa(ByVal b As Boleto) As String
            Dim ced = Trim(b.Cedente.ContaBancaria.Conta).PadLeft(6, "0"c)
            Dim dvCed = Mod11(ced)
            If dvCed > 9 Then dvCed = 0
            Dim nn = Trim(b.NossoNumero).PadLeft(15, "0"c)
            Dim modalidade = If(Trim(b.Carteira) = "01" OrElse Trim(b.Carteira) = "1", "1", "2")
            Dim livre = ced & dvCed & nn.Substring(0, 3) & modalidade & nn.Substring(3, 3) & "4" & nn.Substring(6, 9)
            Dim dv = Mod11(livre)
            Return livre & If(dv > 9, 0, dv)
        End Function

        Function CodigoBarras(ByVal banco As Short, ByVal vencimento As Date, ByVal valor As Decimal, ByVal livre As String) As String
            Dim semDv = banco.ToString("000") & "9" & FatorVencimento(vencimento) & CLng(valor * 100).ToString("0000000000") & livre
            Dim dv = Mod11(semDv)
            If dv = 0 OrElse dv > 9 Then dv = 1
            Return semDv.Substring(0, 4) & dv & semDv.Substring(4)
        End Function

        Function LinhaDigitavel(ByVal cb As String) As String
            Dim c1 = cb.Substring(0, 4) & cb.Substring(19, 5)
            Dim c2 = cb.Substring(24, 10)
            Dim c3 = cb.Substring(34, 10)
            c1 &= Mod10(c1) : c2 &= Mod10(c2) : c3 &= Mod10(c3)
            Return c1.Substring(0, 5) & "." & c1.Substring(5) & " " & c2.Substring(0, 5) & "." & c2.Substring(5) & " " &
                   c3.Substring(0, 5) & "." & c3.Substring(5) & " " & cb(4) & " " & cb.Substring(5, 14)
        End Function

        ' Interleaved 2 of 5: narrow 1 px, wide 3 px, 50 px high.
        Function Imagem(ByVal codigo As String) As Bitmap
            Dim padroes = {"00110", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "01010"}
            Dim barras As New List(Of Integer)({1, 1, 1, 1})
            For i = 0 To codigo.Length - 2 Step 2
                Dim a = padroes(AscW(codigo(i)) - 48), b = padroes(AscW(codigo(i + 1)) - 48)
                For k = 0 To 4
                    barras.Add(If(a(k) = "1"c, 3, 1))
                    barras.Add(If(b(k) = "1"c, 3, 1))
                Next
            Next
            barras.AddRange({3, 1, 1})
            Dim bmp As New Bitmap(barras.Sum(), 50)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Dim x = 0
                For i = 0 To barras.Count - 1
                    If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, x, 0, barras(i), 50)
                    x += barras(i)
                Next
            End Using
            Return bmp
        End Function
    End Module
End Namespace
