''' <summary>
''' Checks the trial-balance screen over a one-month period. The screen rebuilds a condominium's
''' period lines from the payments kept in that condominium's own database file, and it also lets
''' lines be edited by hand. Periodo seeds the shared starting point, Abrir opens the screen on a
''' condominium and the period, and Linhas flattens the balancete table into comparable strings.
''' </summary>
Public Class BalanceteTest
    Private Shared Sub Periodo()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Condominio("9", "Nove")
        Directory.CreateDirectory(Base() & "dados")
        ' Payments for condominium 1 are kept in dados/condominio01.mdb. The January payment lies
        ' outside the March period and must not be imported.
        Banco.Exec("insert into pagamento (pagamento,ccusto,numerotitulo,obs,valor,cheque) values " &
                   "('2027-03-05 00:00:00','1','T1','Luz',100,'11'),('2027-03-20 00:00:00','3','T2','',40,'12'),('2027-01-03 00:00:00','1','T0','Fora',7,'')", "dados/condominio01.mdb")
        ' Velho falls inside the period and is expected to be replaced. Janeiro lies before the
        ' period, and the group 99 balance line must survive any rebuild.
        Banco.Exec("insert into balancetes (empresa,grupo,seq,ccusto,documento,data,descrição,tipo,valor,cheque) values " &
                   "('1','01','2','1','Velho','2027-03-10 00:00:00','Velho','D',5,''),('1','01','2','1','Janeiro','2027-01-03 00:00:00','Janeiro','D',9,'')," &
                   "('1','99','99','99','Saldo Anterior','2027-03-31 00:00:00','Saldo Anterior','C',700,'')")
    End Sub

    Private Shared Function Linhas() As List(Of String)
        ' Rows are ordered by date, then by description, and dates are cut to dd/MM, so each
        ' string reads grupo|seq|descrição|tipo|valor|date.
        Return Banco.Tabela("select grupo, seq, descrição, tipo, valor, data from balancetes order by data, descrição").Rows.Cast(Of DataRow).
            Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("dd/MM"), CStr(v))))).ToList()
    End Function

    Private Shared Function Abrir(ByVal condominio As String) As Global.Administradora.FrmBalancete
        Dim f = Telas.FrmBalancete
        f.Show()
        f.ComboCondominios.SelectedItem = condominio
        f.DataInicial.Value = New Date(2027, 3, 1)
        f.DataFinal.Value = New Date(2027, 3, 31)
        Return f
    End Function

    <Fact>
    Public Sub GerarReplacesPeriodLinesFromPaymentsAndKeepsGroup99()
        Periodo()
        Ui.Run(Sub()
                   Dim f = Abrir("Alfa")
                   f.Button1.PerformClick()
                   Assert.Contains("Operação Concluída.", Mensagens)
                   Assert.Equal(3, Ui.Linhas(f.DataGridView1).Count)
                   f.Close()
               End Sub)
        ' Velho is gone, while Janeiro and group 99 stay. Each March payment becomes a D line in
        ' group 01. Cost centre 1 lands as seq 2, with its note Luz as the description. Cost
        ' centre 3 lands as seq 3 and is described by its title T2, because its note is empty.
        Assert.Equal({"01|2|Janeiro|D|9|03/01", "01|2|Luz|D|100|05/03", "01|3|T2|D|40|20/03", "99|99|Saldo Anterior|C|700|31/03"}, Linhas())
    End Sub

    <Fact>
    Public Sub CondominiumWithoutDatabaseIsRefusedAndNothingDeleted()
        Periodo()
        Ui.Run(Sub()
                   Abrir("Nove").Button1.PerformClick()
                   Assert.Contains("Empresa Não encontrada.", Mensagens)
                   Telas.FrmBalancete.Close()
               End Sub)
        ' Condominium 9 has no dados file, so it is refused before any line is deleted and all
        ' three seeded lines remain.
        Assert.Equal(3, Linhas().Count)
    End Sub

    <Fact>
    Public Sub AtualizarIncluirDeleteKeyAndStandardLines()
        Periodo()
        Ui.Run(Sub()
                   Dim f = Abrir("Alfa")
                   f.Button4.PerformClick()
                   ' Finds a grid row by its first cell, which holds the description.
                   Dim linha = Function(d As String) f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) d.Equals(r.Cells(0).Value))
                   f.DataGridView1.ClearSelection()
                   linha("Velho").Selected = True
                   Ui.Evento(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, linha("Velho").Index))
                   Assert.Equal("5,00", f.TxtValor.Text)
                   f.TxtValor.Text = "6,50"
                   f.Button3.PerformClick()
                   f.TxtDescrição.Text = "Manutenção" : f.TxtData.Value = New Date(2027, 3, 2) : f.ComboTipo.SelectedItem = "D"
                   f.TxtValor.Text = "80,00" : f.TxtGrupo.Text = "01" : f.TxtSeq.Text = "4" : f.TxtCusto.Text = "4"
                   f.Button5.PerformClick()
                   f.DataGridView1.ClearSelection()
                   linha("Manutenção").Selected = True
                   Ui.Disparar(f.DataGridView1, "KeyDown", New KeyEventArgs(Keys.Delete))
                   Assert.Contains("Lançamento Excluído", Mensagens)
                   f.Button6.PerformClick()
                   ' Button6 adds standard group 99 lines on the last day of the period; the count
                   ' of ten includes the seeded balance line.
                   Assert.Equal(10, Banco.Valor("select count(*) from balancetes where grupo='99' and data='2027-03-31 00:00:00'"))
                   f.Button7.PerformClick()
                   f.Close()
               End Sub)
        ' After Button7, group 99 again holds only the seeded balance line. The deleted Manutenção
        ' line is absent, and Velho keeps its edited value 6,5.
        Assert.Equal({"01|2|Janeiro|D|9|03/01", "01|2|Velho|D|6,5|10/03", "99|99|Saldo Anterior|C|700|31/03"}, Linhas())
    End Sub

    <Fact>
    Public Sub CondominiumTwoReadsItsOwnFileAndPaymentsWithoutNote()
        Periodo()
        Banco.Condominio("2", "Beta")
        Banco.Exec("insert into pagamento (pagamento,ccusto,numerotitulo,obs,valor,cheque) values ('2027-03-07 00:00:00','2','T7',null,30,'')", "dados/condominio02.mdb")
        Ui.Run(Sub()
                   Abrir("Beta").Button1.PerformClick()
                   Assert.Contains("Operação Concluída.", Mensagens)
                   Telas.FrmBalancete.Close()
               End Sub)
        ' Only condominium 2's line is read. Its payment came from condominio02.mdb, the null note
        ' falls back to the title T7, and cost centre 2 gives seq 1.
        Assert.Equal("01|1|T7|D|30|07/03", Banco.Tabela("select grupo, seq, descrição, tipo, valor, data from balancetes where empresa='2'").Rows.Cast(Of DataRow).
            Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("dd/MM"), CStr(v))))).Single())
    End Sub
End Class
