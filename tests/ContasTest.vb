''' <summary>
''' Drives the payables screen end to end through its controls. Each test seeds a fresh database
''' with Banco, runs the form steps inside Ui.Run, and then checks the stored rows with Banco
''' queries. The Contas form saves and edits bills, and its Button6 opens the ExplorarContas list.
''' On that list, a double click loads the selected row back into the form and Button3 deletes it.
''' Messages the program shows collect in Mensagens, so asserting on it checks the program's
''' feedback.
''' </summary>
Public Class ContasTest
    <Fact>
    Public Sub GravarListUpdateAndDeletePayable()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Ui.Run(Sub()
                   Dim f = Telas.Contas
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.Vencimento.Value = New Date(2027, 1, 10)
                   f.ValorDaConta.Text = "150,00"
                   f.DescriçãoDaConta.Text = "Luz"
                   ' The values typed into these combos are stored in their own lookup tables as
                   ' well as on the bill, as the queries after the run check.
                   f.ComboTipo.Text = "Consumo" : Ui.Enter(f.ComboTipo)
                   f.ComboCategoria.Text = "Energia" : Ui.Enter(f.ComboCategoria)
                   f.ComboFornecedor.Text = "CPFL" : Ui.Enter(f.ComboFornecedor)
                   Assert.Contains("Conta Registrada com Sucesso.", Mensagens)
                   f.Button6.PerformClick()
                   Dim lista = Telas.ExplorarContas
                   ' The grid's blank new-row placeholder is subtracted when it is enabled, so
                   ' this counts saved bills only.
                   Assert.Equal(1, lista.DataGridView1.Rows.Count - If(lista.DataGridView1.AllowUserToAddRows, 1, 0))
                   Assert.Equal("150,00", lista.DataGridView1.Rows(0).Cells(2).Value)
                   lista.DataGridView1.ClearSelection() : lista.DataGridView1.Rows(0).Selected = True
                   ' The double click loads the selected bill back into the form, which the next
                   ' two asserts prove.
                   Ui.Disparar(lista.DataGridView1, "DoubleClick", EventArgs.Empty)
                   Assert.Equal("Luz", f.DescriçãoDaConta.Text)
                   Assert.Equal(New Date(2027, 1, 10), f.Vencimento.Value.Date)
                   f.ValorDaConta.Text = "175,00"
                   f.Button4.PerformClick()
               End Sub)
        ' A count of one after Button4 shows the edit changed the loaded bill instead of inserting
        ' a second one.
        Assert.Equal(1L, Banco.Valor("select count(*) from contaspagar"))
        Assert.Equal(175.0, Banco.Valor("select valor from contaspagar where fornecedor='CPFL' and tipoconta='Consumo' and categoria='Energia'"))
        Assert.Equal("CPFL", Banco.Valor("select fornecedor from fornecedores"))
        Assert.Equal("Consumo", Banco.Valor("select tipoconta from tipoconta"))
        Assert.Equal("Energia", Banco.Valor("select categoriaconta from categoria"))
        Ui.Run(Sub()
                   ' Reopening the list through Button6 shows the edited bill, which Button3 then
                   ' deletes, leaving the table empty.
                   Telas.Contas.Button6.PerformClick()
                   Dim lista = Telas.ExplorarContas
                   lista.DataGridView1.ClearSelection() : lista.DataGridView1.Rows(0).Selected = True
                   lista.Button3.PerformClick()
                   lista.Close()
                   Telas.Contas.Close()
               End Sub)
        Assert.Equal(0L, Banco.Valor("select count(*) from contaspagar"))
    End Sub

    <Fact>
    Public Sub ExcluirInTheAllCondominiumsListDeletesThatCondominiumsPayable()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Condominio("2", "Beta")
        ' Both condominiums have a Luz bill, so a delete keyed on the description alone would
        ' remove two rows.
        Banco.Exec("insert into contaspagar (empresa,descrição,vencimento,valor) values ('1','Luz','2027-01-10 00:00:00',100),('1','Gás','2027-01-11 00:00:00',50)," &
                   "('2','Água','2027-01-12 00:00:00',70),('2','Luz','2027-01-13 00:00:00',90)")
        Ui.Run(Sub()
                   Telas.Contas.Show()
                   Telas.Contas.Button6.PerformClick()
                   Dim lista = Telas.ExplorarContas
                   ' No condominium is chosen, so the list holds all four bills; the expected
                   ' remainder shows the fourth row is Beta's Luz.
                   lista.DataGridView1.ClearSelection() : lista.DataGridView1.Rows(3).Selected = True
                   lista.Button3.PerformClick()
                   Assert.Equal(3, lista.DataGridView1.Rows.Count - If(lista.DataGridView1.AllowUserToAddRows, 1, 0))
                   lista.Close()
                   Telas.Contas.Close()
               End Sub)
        Assert.Equal({"1|Luz", "1|Gás", "2|Água"}, Banco.Tabela("select empresa, descrição from contaspagar order by vencimento").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)))
    End Sub

    <Fact>
    Public Sub ExcluirAndDoubleClickOnAnEmptyListDoNothing()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Ui.Run(Sub()
                   Telas.Contas.Show()
                   Telas.Contas.ComboCondominios.SelectedItem = "Alfa"
                   Telas.Contas.Button6.PerformClick()
                   Dim lista = Telas.ExplorarContas
                   lista.Button3.PerformClick()
                   Ui.Disparar(lista.DataGridView1, "DoubleClick", EventArgs.Empty)
                   ' Neither action on an empty list may show any message.
                   Assert.Empty(Mensagens)
                   lista.Close()
                   Telas.Contas.Close()
               End Sub)
    End Sub
End Class
