''' <summary>
''' Tests the Lancamentos form for the charges of one unit, opened through Ui.AbrirLancamentos.
''' Button1 saves, the Delete key removes the selected row and Button4 deletes all. A charge of unit
''' 102 is seeded to see what each action touches.
''' </summary>
Public Class LancamentosTest
    <Fact>
    Public Sub GravarUpdateDeleteKeyAndExcluirTodos()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "1", "101", "Ana Souza")
        Banco.Exec("insert into lançamentos (empresa,bloco,unidade,lançamento,valor,data) values ('1','1','102','FUNDO DE MELHORIAS',30,'2027-01-05 00:00:00')")
        Ui.Run(Sub()
                   Dim f = Ui.AbrirLancamentos("1", "101")
                   f.DataDia.Value = New Date(2027, 1, 5)
                   f.Tipos.SelectedItem = "FUNDO DE RESERVA"
                   f.Valor.Text = "50"
                   f.Button1.PerformClick()
                   f.Valor.Text = "60"
                   ' Saving the same type on the same day again updates the row, leaving one line
                   ' with value 60.
                   f.Button1.PerformClick()
                   Assert.Equal(1, Ui.Linhas(f.DataGridView1).Count)
                   Assert.Equal(60D, Banco.Valor("select valor from lançamentos where unidade='101' and data='2027-01-05 00:00:00'"))
                   f.Tipos.SelectedItem = "FUNDO DE MELHORIAS"
                   f.Valor.Text = "30"
                   f.Button1.PerformClick()
                   f.DataGridView1.ClearSelection()
                   ' The fifth cell holds the charge type, which is used to pick the row.
                   f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) "FUNDO DE RESERVA".Equals(r.Cells(4).Value)).Selected = True
                   Ui.Disparar(f.DataGridView1, "KeyDown", New KeyEventArgs(Keys.Delete))
                   Assert.Equal("FUNDO DE MELHORIAS", Banco.Valor("select lançamento from lançamentos where unidade='101'"))
                   f.Button4.PerformClick()
                   Assert.Contains("Operação Concluída.", Mensagens)
                   f.Close()
                   Telas.Unidades.Close()
               End Sub)
        ' Button4 also removed unit 102's seeded charge, so no rows remain at all.
        Assert.Equal(0L, Banco.Valor("select count(*) from lançamentos"))
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesThatDaysEntryOnly()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "1", "101", "Ana Souza")
        ' Two charges of the same type, one month apart.
        Banco.Exec("insert into lançamentos (empresa,bloco,unidade,lançamento,valor,data) values ('1','1','101','FUNDO DE RESERVA',50,'2027-01-05 00:00:00'),('1','1','101','FUNDO DE RESERVA',40,'2027-02-05 00:00:00')")
        Ui.Run(Sub()
                   Dim f = Ui.AbrirLancamentos("1", "101")
                   f.DataDia.Value = New Date(2027, 1, 5)
                   f.DataGridView1.ClearSelection()
                   ' Deleting with the first row selected leaves only the later charge of 40.
                   f.DataGridView1.Rows(0).Selected = True
                   Ui.Disparar(f.DataGridView1, "KeyDown", New KeyEventArgs(Keys.Delete))
                   f.Close()
                   Telas.Unidades.Close()
               End Sub)
        Assert.Equal(40D, Banco.Valor("select valor from lançamentos"))
    End Sub
End Class
