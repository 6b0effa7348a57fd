''' <summary>
''' Generates a slip and checks the PDF, the HTML copy and the digitable line, recomputing its check
''' digits in the test. Gerar seeds an open slip and the bank data, then deletes the old PDF so that
''' a file check means this run wrote it. It then closes the forms it opened.
''' </summary>
Public Class GerarBoletoTest
    Private Shared Sub Gerar(ByVal codigoBanco As String)
        Banco.SlipAberto("ana@exemplo.test", "2027-01-10 00:00:00", 500)
        ' The bank code is an SQL literal with its quotes, so passing null stores none.
        Banco.DadosBancarios(codigoBanco)
        File.Delete(Base() & "boletos/12345678.pdf")
        Dim c = Ui.AbrirCalcular()
        Ui.GerarBoleto(c)
        c.Close()
        Telas.Financeiro.Close()
    End Sub

    ''' <summary>
    ''' Modulo 10 check digit: weights 2 and 1 alternate from the rightmost digit, and each
    ''' product's two digits are added. For 34: 4×2=8 and 3×1=3, a sum of 11, so the digit is (10−1)
    ''' mod 10 = 9.
    ''' </summary>
    Private Shared Function Modulo10(ByVal n As String) As Integer
        Dim soma = 0
        For i = 0 To n.Length - 1
            Dim p = Val(n(n.Length - 1 - i)) * If(i Mod 2 = 0, 2, 1)
            soma += p \ 10 + p Mod 10
        Next
        Return (10 - soma Mod 10) Mod 10
    End Function

    <Fact>
    Public Sub WritesPdfAndHtmlWithDigitableLineWhoseCheckDigitsHold()
        Ui.Run(Sub()
                   Gerar("'341'")
                   Assert.True(Mensagens.Count = 0, String.Join("|", Mensagens))
               End Sub)
        Dim pdf = File.ReadAllText(Base() & "boletos/12345678.pdf", Text.Encoding.ASCII)
        Assert.StartsWith("%PDF", pdf)
        ' The word boundary keeps /Pages from matching, so this asserts a one-page PDF.
        Assert.Single(Text.RegularExpressions.Regex.Matches(pdf, "/Type\s*/Page\b"))
        Dim html = File.ReadAllText(Path.Combine(Path.GetTempPath(), "Boleto.html"))
        Assert.Contains("Ana Souza", html)
        Assert.Contains("500,00", html)
        ' The groups are three fields of five plus five or six digits, then the general check
        ' digit and fourteen final digits.
        Dim linha = Text.RegularExpressions.Regex.Match(html, "(\d{5})\.(\d{5}) (\d{5})\.(\d{6}) (\d{5})\.(\d{6}) (\d) (\d{14})")
        Assert.True(linha.Success)
        Dim g = Function(i As Integer) linha.Groups(i).Value
        Dim campo1 = g(1) & g(2), campo2 = g(3) & g(4), campo3 = g(5) & g(6)
        For Each campo In {campo1, campo2, campo3}
            Assert.Equal(Modulo10(campo.Substring(0, campo.Length - 1)), Val(campo.Substring(campo.Length - 1)))
        Next
        ' The line opens with the bank code passed to Gerar.
        Assert.Equal("3419", campo1.Substring(0, 4))
        Assert.Equal("16870000050000", g(8))
        ' The barcode's general check digit: modulo 11 over the 43 other digits, weights 2 to 9.
        Dim barras = campo1.Substring(0, 4) & g(8) & campo1.Substring(4, 5) & campo2.Substring(0, 10) & campo3.Substring(0, 10)
        Dim soma = 0
        For i = 0 To barras.Length - 1
            soma += Val(barras(barras.Length - 1 - i)) * (2 + i Mod 8)
        Next
        ' A remainder of 0 or 1 gives 11 or 10, and those become 1.
        Dim dv = 11 - soma Mod 11
        Assert.Equal(If(dv = 0 OrElse dv > 9, 1, dv), Val(g(7)))
        ' Itaú's free field: carteira 109, nosso número 12345678, agência 0057, conta 12345.
        Assert.Equal("10912345678", campo1.Substring(4, 5) & campo2.Substring(0, 6))
    End Sub

    <Fact>
    Public Sub CondominiumWithoutBankDataIsRefused()
        ' Without a bank code, generation stops with this message and writes no PDF.
        Ui.Run(Sub()
                   Gerar("null")
                   Assert.Contains("Verificar Informações de Configuração do Boleto Padrão, Operação Cancelada.", Mensagens)
               End Sub)
        Assert.False(File.Exists(Base() & "boletos/12345678.pdf"))
    End Sub

    <Fact>
    Public Sub BlankDiscountIsNoDiscount()
        Ui.Run(Sub()
                   Banco.SlipAberto("ana@exemplo.test", "2027-01-10 00:00:00", 500)
                   Banco.DadosBancarios("'341'")
                   File.Delete(Base() & "boletos/12345678.pdf")
                   Dim c = Ui.AbrirCalcular()
                   ' A blank discount field must neither raise a message nor stop the PDF.
                   c.TxtDesconto.Text = ""
                   Ui.GerarBoleto(c)
                   Assert.True(Mensagens.Count = 0, String.Join("|", Mensagens))
                   c.Close()
                   Telas.Financeiro.Close()
               End Sub)
        Assert.True(File.Exists(Base() & "boletos/12345678.pdf"))
    End Sub
End Class
