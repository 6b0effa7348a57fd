Public Class CalcularTest
    Private Shared Sub AbrirCalcular(ByVal vencto As String, ByVal valor As Integer)
        Banco.Novo()
        Banco.Condominio("1", "Alfa", "2 - XX-XX")
        Banco.Unidade("1", "1", "0101", "Ana Souza", "ana@exemplo.test")
        Banco.Exec("insert into boletos (empresa,bloco,unidade,morador,vencto,numdoc,valor) values ('1','1','101','Ana Souza','" & vencto & "','12345678'," & valor & ");" &
                   "insert into índices (ano,mês,índice) values ('2026','06',100),('2026','08',104)")
        Dim f = Telas.Financeiro
        f.Show()
        f.ComboCondominios.SelectedItem = "Alfa"
        f.Dodia.Checked = False
        f.Button1.PerformClick()
        f.DataGridView1.ClearSelection()
        f.DataGridView1.Rows(0).Selected = True
        f.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub LateFeesFromIndicesFineInterestAndFeesFrom90Days()
        Ui.Run(Sub()
                   AbrirCalcular("2026-06-15 00:00:00", 500)
                   Dim c = Telas.Calcular
                   Assert.Equal("ana@exemplo.test", c.email.Text)
                   c.DataPagto.Value = New Date(2026, 8, 14)
                   Assert.Equal({"60", "20,00", "10,40", "10,40", "0,00", "540,80"}, {c.dias.Text, c.Correção.Text, c.Multa.Text, c.Juros.Text, c.Honorários.Text, c.Total.Text})
                   c.DataPagto.Value = New Date(2026, 9, 13)
                   Assert.Equal({"90", "20,00", "10,40", "15,60", "52,00", "598,00"}, {c.dias.Text, c.Correção.Text, c.Multa.Text, c.Juros.Text, c.Honorários.Text, c.Total.Text})
                   c.email.Text = "novo@exemplo.test"
                   c.Button4.PerformClick()
                   Assert.Contains("Registro Atualizado.", Mensagens)
                   c.Close()
                   Telas.Financeiro.Close()
               End Sub)
        Assert.Equal("novo@exemplo.test", Banco.Valor("select email from unidades where unidade='0101'"))
    End Sub
End Class
