''' <summary>
''' Checks the slip lists of the financial form for one condominium. Button1 lists all slips,
''' Button8 the open ones, Button7 the paid ones, and Button9 the open ones of the typed block and
''' unit. Beta's slip is seeded so that it must never appear, and Dodia limits each list to the due
''' day in DataVcto.
''' </summary>
Public Class FinanceiroTest
    <Fact>
    Public Sub ListsAllOpenPaidAndFoundSlipsWithAndWithoutDay()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Condominio("2", "Beta")
        Banco.Exec("insert into boletos (empresa,bloco,unidade,morador,vencto,numdoc,valor,datapagto,valorpago) values " &
                   "('1','1','101','Ana','2027-01-10 00:00:00','A1',150,'2027-01-09 00:00:00',150)," &
                   "('1','1','102','Bia','2027-01-10 00:00:00','B1',200,null,null)," &
                   "('1','1','101','Ana','2027-02-10 00:00:00','A2',150,null,null)," &
                   "('2','1','101','Caio','2027-01-10 00:00:00','C1',99,null,null)")
        Ui.Run(Sub()
                   Dim f = Telas.Financeiro
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.Dodia.Checked = False
                   ' The fifth field of each grid line is the document number.
                   Dim docs = Function() Ui.Linhas(f.DataGridView1).Select(Function(l) l.Split("|"c)(4)).ToList()
                   f.Button1.PerformClick()
                   Assert.Equal({"A1", "A2", "B1"}, docs().OrderBy(Function(d) d))
                   Assert.Contains("150,00", Ui.Linhas(f.DataGridView1)(0).Split("|"c))
                   f.Button8.PerformClick()
                   Assert.Equal({"A2", "B1"}, docs().OrderBy(Function(d) d))
                   f.Button7.PerformClick()
                   Assert.Equal({"A1"}, docs())
                   f.ComboBloco.Text = "1" : f.ComboUnidade.Text = "101"
                   f.Button9.PerformClick()
                   ' A1 belongs to the same unit but is paid, so only A2 remains.
                   Assert.Equal({"A2"}, docs())
                   f.ComboBloco.Text = "" : f.ComboUnidade.Text = ""
                   f.Dodia.Checked = True
                   f.DataVcto.Value = New Date(2027, 1, 10)
                   f.Button1.PerformClick()
                   ' With the day filter, only the two slips due that day remain; A2 falls due a
                   ' month later.
                   Assert.Equal({"A1", "B1"}, docs().OrderBy(Function(d) d))
                   f.Button8.PerformClick()
                   Assert.Equal({"B1"}, docs())
                   f.Button7.PerformClick()
                   Assert.Equal({"A1"}, docs())
                   f.Close()
               End Sub)
    End Sub
End Class
