''' <summary>
''' Drives the agreement screen through a whole instalment life cycle and then checks the stored
''' rows. Three instalments are created from one value and due date. Instalment 2 is then altered,
''' instalment 1 is marked paid and instalment 3 is deleted, each addressed by the number typed in
''' the start-instalment box before the button is pressed.
''' </summary>
Public Class AcordosTest
    <Fact>
    Public Sub GravarInstalmentsThenAlterBaixarExcluirOne()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "1", "101", "Ana Souza")
        Ui.Run(Sub()
                   Dim f = Telas.Acordos
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.ComboMoradores.SelectedItem = "Ana Souza"
                   ' Picking the resident is expected to fill in the unit number on its own.
                   Assert.Equal("101", f.Txtunidade.Text)
                   f.Vencto.Value = New Date(2027, 1, 31)
                   f.txtvalor.Text = "100,00"
                   f.TxtParcelaFim.Text = "3"
                   f.txtObs.Text = "acordo"
                   f.Button1.PerformClick()
                   Assert.Equal(3, Ui.Linhas(f.DataGridViewAcordo).Count)
                   f.txtParcelaini.Text = "2"
                   f.txtvalor.Text = "120,00"
                   f.Vencto.Value = New Date(2027, 2, 27)
                   f.Button3.PerformClick()
                   f.txtParcelaini.Text = "1"
                   f.Pagamento.Checked = True
                   f.Pagamento.Value = New Date(2027, 1, 30)
                   f.Button6.PerformClick()
                   f.txtParcelaini.Text = "3"
                   f.Button4.PerformClick()
                   ' Only the first two fields of each grid line, instalment and value, are
                   ' compared, so the formatting of the other columns is not checked.
                   Assert.Equal({"1|100,00", "2|120,00"}, Ui.Linhas(f.DataGridViewAcordo).Select(Function(l) String.Join("|", l.Split("|"c).Take(2))))
                   f.Close()
               End Sub)
        Dim t = Banco.Tabela("select parcela, valor, vencimento, datapagamento, observações from inadimplentes order by parcela")
        Assert.Equal(2, t.Rows.Count)
        ' Instalment numbers come back as text. The paid instalment keeps its original due date,
        ' one day after its payment date, and the note typed once at creation is still on both
        ' rows.
        Assert.Equal({"1", 100D, New Date(2027, 1, 31), New Date(2027, 1, 30), "acordo"}, t.Rows(0).ItemArray)
        Assert.Equal({"2", 120D, New Date(2027, 2, 27), DBNull.Value, "acordo"}, t.Rows(1).ItemArray)
    End Sub
End Class
