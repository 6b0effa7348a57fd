
Public Class CondominiosTest
    <Fact>
    Public Sub GravarPickAgainUpdateAndExport()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.TxtNome.Text = "Residencial Beta"
                   f.TxtEndereco.Text = "Rua B, 2"
                   f.TxtCidade.Text = "Santos"
                   f.TxtBancoDados.Text = "\beta.mdb"
                   f.ComboTipo.SelectedIndex = 0
                   f.ValorDesconto.Text = "5,50"
                   f.Button2.PerformClick()
                   Assert.Contains("Registro Atualizado.", Mensagens)
                   f.Close()
               End Sub)
        Assert.Equal("2", Banco.Valor("select código from empresas where nome='Residencial Beta'"))
        Banco.Unidade("2", "1", "101", "Ana Souza")
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Residencial Beta"
                   Assert.Equal("2", f.TxtCódigo.Text)
                   Assert.Equal("Rua B, 2", f.TxtEndereco.Text)
                   Assert.Equal("5,5", f.ValorDesconto.Text)
                   f.TxtCidade.Text = "Guarujá"
                   f.Button2.PerformClick()
                   f.Button5.PerformClick()
                   Assert.Contains("Operação Concluída, Foram Processados 1 Registros.", Mensagens)
                   f.Close()
               End Sub)
        Assert.Equal("Guarujá", Banco.Valor("select cidade from empresas where código='2'"))
        Assert.Equal(1L, Banco.Valor("select count(*) from empresas where nome='Residencial Beta'"))
        Assert.Equal("Ana Souza", Banco.Valor("select nome from tbcliente where idcliente='1'", "beta.mdb"))
    End Sub
End Class
