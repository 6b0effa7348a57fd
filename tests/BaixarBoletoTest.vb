''' <summary>
''' Exercises the slip write-off screen: finding a slip by document number, deriving charges from
''' the amount paid, recording the payment with a log entry, and refusing a second write-off. The
''' log file is deleted first, so whether it exists and what it holds depend only on this run.
''' </summary>
Public Class BaixarBoletoTest
    <Fact>
    Public Sub RecordsPaymentLogsItAndRefusesPaidSlip()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Exec("insert into boletos (empresa,bloco,unidade,morador,vencto,numdoc,valor) values ('1','1','101','Ana','2027-02-10 00:00:00','A2',150)")
        File.Delete(Base() & "LOGGML.dat")
        Ui.Run(Sub()
                   Dim f = Telas.BaixarBoleto
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.Documento.Text = "A2"
                   Ui.Enter(f.Documento)
                   Assert.Equal("150,00", f.Valor.Text)
                   Assert.Equal(New Date(2027, 2, 10), f.DataVcto.Value.Date)
                   f.ValorTotal.Text = "165"
                   Ui.Enter(f.ValorTotal)
                   ' Charges are the paid total minus the slip value: 165 − 150 = 15,00.
                   Assert.Equal("15,00", f.Encargos.Text)
                   f.DataPagto.Value = New Date(2027, 2, 15)
                   f.Button1.PerformClick()
                   f.Documento.Text = "A2"
                   Ui.Enter(f.Documento)
                   ' Looking up the same document after the write-off reports the recorded payment
                   ' date instead of loading the slip again.
                   Assert.Contains("Atenção! Este Documento Já Foi baixado em : 15/02/2027", Mensagens)
                   f.Close()
               End Sub)
        Dim t = Banco.Tabela("select datapagto, valorpago, encargos from boletos where numdoc='A2'")
        Assert.Equal({New Date(2027, 2, 15), 165D, 15D}, t.Rows(0).ItemArray)
        Assert.Contains("Boleto baixado: Bloco=1 Unidade=101", File.ReadAllText(Base() & "LOGGML.dat"))
    End Sub

    <Fact>
    Public Sub PaidAmountWithoutASlipPaysNothing()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        File.Delete(Base() & "LOGGML.dat")
        Ui.Run(Sub()
                   Dim f = Telas.BaixarBoleto
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.ValorTotal.Text = "165"
                   Ui.Enter(f.ValorTotal)
                   ' With no slip loaded there is no value to subtract, so charges stay empty.
                   Assert.Equal("", f.Encargos.Text)
                   f.Button1.PerformClick()
                   Assert.Equal({"Documento Não Encontrado."}, Mensagens)
                   ' The refusal leaves the typed total in place, reformatted with two decimals.
                   Assert.Equal("165,00", f.ValorTotal.Text)
                   f.Close()
               End Sub)
        ' Nothing was written off, so no log file is created.
        Assert.False(File.Exists(Base() & "LOGGML.dat"))
    End Sub
End Class
