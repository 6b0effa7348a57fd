''' <summary>
''' Covers the slip entry screen. A non-numeric value is refused, a single slip is saved, and
''' re-entering that slip's number and due date is refused as a duplicate. With the instalment
''' option on, a numbered series is saved.
''' </summary>
Public Class BoletosInTest
    <Fact>
    Public Sub SingleSlipSeriesAndDuplicateRefused()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "01", "101", "Ana Souza")
        Ui.Run(Sub()
                   Dim f = Telas.BoletosIn
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.Bloco.Text = "01"
                   f.Unidade.Text = "101"
                   Ui.Enter(f.Unidade)
                   Assert.Equal("Ana Souza", f.Nome.Text)
                   f.DataVcto.Value = New Date(2027, 1, 10)
                   f.Valor.Text = "cento e cinquenta"
                   f.Button1.PerformClick()
                   ' The text value is refused with exactly one message before anything is stored.
                   Assert.Equal({"Favor Informar Valor do Documento."}, Mensagens)
                   f.Valor.Text = "150,00"
                   f.Button1.PerformClick()
                   ' Types back the number that the first save stored, as the final assertion
                   ' shows, to trigger the duplicate check.
                   f.Documento.Text = "11010127"
                   f.Valor.Text = "150,00"
                   f.Button1.PerformClick()
                   Assert.Contains("Atenção! Já existem Lançamentos Com Este Vencimento e Número de Documento. ", Mensagens)
                   f.parcelar.Checked = True
                   f.Documento.Text = "500"
                   For Each mes In {2, 3}
                       f.DataVcto.Value = New Date(2027, mes, 10)
                       f.Valor.Text = "100,00"
                       f.Button1.PerformClick()
                   Next
                   f.Close()
               End Sub)
        Dim t = Banco.Tabela("select bloco, numdoc, vencto, valor from boletos order by vencto")
        Assert.Equal(3, t.Rows.Count)
        ' Three rows prove the duplicate was not saved, and the typed block 01 is stored as 1.
        Assert.Equal({"1", "11010127", New Date(2027, 1, 10), 150D}, t.Rows(0).ItemArray)
        Assert.Equal("500", t.Rows(1)("numdoc"))
        ' With instalments on, the first save keeps the typed number 500 and the second is stored
        ' as 5001.
        Assert.Equal("5001", t.Rows(2)("numdoc"))
        Assert.Equal(New Date(2027, 3, 10), t.Rows(2)("vencto"))
    End Sub
End Class
