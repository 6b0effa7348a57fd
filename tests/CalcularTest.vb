''' <summary>
''' Checks the late-payment calculation for an open slip of 500 against monetary indices, reading
''' each figure from the screen as the payment date changes.
''' </summary>
Public Class CalcularTest
    <Fact>
    Public Sub LateFeesFromIndicesFineInterestAndFeesFrom90Days()
        Ui.Run(Sub()
                   Banco.SlipAberto("ana@exemplo.test", "2026-06-15 00:00:00", 500)
                   Banco.Exec("insert into índices (ano,mês,índice) values ('2026','06',100),('2026','08',104)")
                   Dim c = Ui.AbrirCalcular()
                   Assert.Equal("ana@exemplo.test", c.email.Text)
                   c.DataPagto.Value = New Date(2026, 8, 14)
                   ' With index 100 for the due month and 104 for the payment month, correction is
                   ' 500 × 104/100 − 500 = 20. Fine and interest are each 2% of 520, which is
                   ' 10,40, so the total is 540,80.
                   Assert.Equal({"60", "20,00", "10,40", "10,40", "0,00", "540,80"}, {c.dias.Text, c.Correção.Text, c.Multa.Text, c.Juros.Text, c.Honorários.Text, c.Total.Text})
                   c.DataPagto.Value = New Date(2026, 9, 13)
                   ' At 90 days, interest rises to 15,60 (3% of 520) and fees of 52,00 (10% of
                   ' 520) appear: 500 + 20 + 10,40 + 15,60 + 52 = 598,00.
                   Assert.Equal({"90", "20,00", "10,40", "15,60", "52,00", "598,00"}, {c.dias.Text, c.Correção.Text, c.Multa.Text, c.Juros.Text, c.Honorários.Text, c.Total.Text})
                   c.email.Text = "novo@exemplo.test"
                   c.Button4.PerformClick()
                   Assert.Contains("Registro Atualizado.", Mensagens)
                   c.Close()
                   Telas.Financeiro.Close()
               End Sub)
        ' The edited e-mail is saved on the unit row, which is stored under the padded number
        ' 0101.
        Assert.Equal("novo@exemplo.test", Banco.Valor("select email from unidades where unidade='0101'"))
    End Sub

    <Fact>
    Public Sub PaymentMonthWithoutIndexTakesTheLatestEarlierIndexWhateverWasTriedBefore()
        Ui.Run(Sub()
                   Banco.SlipAberto("ana@exemplo.test", "2026-08-10 00:00:00", 500)
                   Banco.Exec("insert into índices (ano,mês,índice) values ('2026','08',100),('2026','10',104),('2026','11',105)")
                   Dim c = Ui.AbrirCalcular()
                   c.DataPagto.Value = New Date(2026, 10, 20)
                   Assert.Equal("20,00", c.Correção.Text)
                   c.DataPagto.Value = New Date(2026, 12, 15)
                   ' December has no index, so November's 105 is used, giving 500 × 5% = 25,00,
                   ' rather than the October index looked up just before.
                   Assert.Equal({"25,00", "105"}, {c.Correção.Text, c.Label12.Text})
                   c.Close()
                   Telas.Financeiro.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub NoIndexSinceTheDueYearIsReportedAndNoCorrection()
        Ui.Run(Sub()
                   Banco.SlipAberto("ana@exemplo.test", "2026-06-15 00:00:00", 500)
                   Dim c = Ui.AbrirCalcular()
                   c.DataPagto.Value = New Date(2026, 8, 14)
                   Assert.Contains("Índice Nao Encontrado para Ano: 2026 Mês: 06", Mensagens)
                   ' With no index at all, the message names the due year and month, and
                   ' correction stays 0.
                   Assert.Equal("0", c.Correção.Text)
                   c.Close()
                   Telas.Financeiro.Close()
               End Sub)
    End Sub
End Class
