
''' <summary>
''' Checks the condominium register. It covers saving new records with generated codes, reloading
''' and updating a record by name, and exporting its units to the condominium's own database file.
''' It also checks that codes are generated from empty tables for both condominiums and units.
''' Button2 saves, choosing a name in the list reloads the form, and Button5 exports the selected
''' condominium.
''' </summary>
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
        ' Alfa holds code 1, so the new record gets 2, read back as a Long.
        Assert.Equal(2L, Banco.Valor("select código from empresas where nome='Residencial Beta'"))
        Banco.Unidade("2", "1", "101", "Ana Souza")
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Residencial Beta"
                   Assert.Equal("2", f.TxtCódigo.Text)
                   Assert.Equal("Rua B, 2", f.TxtEndereco.Text)
                   ' The saved 5,50 comes back as 5,5, without fixed decimals.
                   Assert.Equal("5,5", f.ValorDesconto.Text)
                   f.TxtCidade.Text = "Guarujá"
                   f.Button2.PerformClick()
                   ' The export runs after the update and processes the one unit seeded for code
                   ' 2.
                   f.Button5.PerformClick()
                   Assert.Contains("Operação Concluída, Foram Processados 1 Registros.", Mensagens)
                   f.Close()
               End Sub)
        Assert.Equal("Guarujá", Banco.Valor("select cidade from empresas where código='2'"))
        ' Saving again under the same name updated the record rather than adding a second one.
        Assert.Equal(1L, Banco.Valor("select count(*) from empresas where nome='Residencial Beta'"))
        ' The exported unit is read back from beta.mdb, the file named in the database field, with
        ' the resident as client 1.
        Assert.Equal("Ana Souza", Banco.Valor("select nome from tbcliente where idcliente='1'", "beta.mdb"))
    End Sub

    <Fact>
    Public Sub NewCondominiumsPastNineGetTheNextCodes()
        Banco.Novo()
        Banco.Condominio("8", "Oito")
        Banco.Condominio("9", "Nove")
        ' Codes 8 and 9 are seeded as text, and the new records must continue numerically at 10,
        ' 11 and 12.
        Dim nomes = {"Dez", "Onze", "Doze"}
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.ComboTipo.SelectedIndex = 0
                   For Each nome In nomes
                       f.TxtNome.Text = nome
                       f.TxtEndereco.Text = "Rua " & nome
                       f.Button2.PerformClick()
                   Next
                   Assert.Equal({"Registro Atualizado.", "Registro Atualizado.", "Registro Atualizado."}, Mensagens)
                   f.Close()
               End Sub)
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   For i = 0 To 2
                       f.ComboCondominios.SelectedItem = nomes(i)
                       ' Each name reloads its own code and address, so the three saves made three
                       ' distinct records.
                       Assert.Equal({CStr(10 + i), "Rua " & nomes(i)}, {f.TxtCódigo.Text, f.TxtEndereco.Text})
                   Next
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub FirstCondominiumsAndUnitsOnEmptyTablesGetOneAndTwo()
        ' Nothing seeded: the program creates its database under the main form's name.
        Banco.Novo()
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.ComboTipo.SelectedIndex = 0
                   For Each nome In {"Um", "Dois"}
                       f.TxtNome.Text = nome
                       f.Button2.PerformClick()
                   Next
                   Assert.Equal({"Registro Atualizado.", "Registro Atualizado."}, Mensagens)
                   f.Close()
               End Sub)
        ' The file is read as Administradora.mdb. With empty tables, codes start at 1, so Dois
        ' gets 2.
        Assert.Equal(2L, Banco.Valor("select código from empresas where nome='Dois'", "Administradora.mdb"))
        Ui.Run(Sub()
                   Dim f = Telas.Unidades
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Um"
                   ' Selecting a condominium with no units gives exactly this one message.
                   ' Clearing the list lets the next assertion count only the two save messages.
                   Assert.Equal({"Tabela de Moradores Nao Possui Registros."}, Mensagens)
                   Mensagens.Clear()
                   For Each numero In {"101", "102"}
                       f.txtUnidade.Text = numero
                       f.TxtMorador.Text = "Morador " & numero
                       f.TxtCpf.Text = "529.982.247-25"
                       f.Button1.PerformClick()
                   Next
                   Assert.Equal({"Registro Atualizado.", "Registro Atualizado."}, Mensagens)
                   f.Close()
               End Sub)
        ' Units saved through the screen get codes 1 and 2, unlike the fixed código 1 that
        ' Banco.Unidade writes.
        Assert.Equal("1,2", String.Join(",", Banco.Tabela("select código from unidades where empresa='1' order by unidade", "Administradora.mdb").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub

    <Fact>
    Public Sub ExportNeedsACondominiumAndGravarKeepsInstructionFiveOnTheNamedRecord()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Condominio("2", "Beta")
        Banco.Exec("update empresas set instrução5='Não receber após 30 dias'")
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.Button5.PerformClick()
                   ' Export without a selected condominium is refused with one message.
                   Assert.Equal({"Favor Selecionar Condomínio."}, Mensagens)
                   f.ComboCondominios.SelectedItem = "Alfa"
                   Assert.Equal("Não receber após 30 dias", f.txtInstr5.Text)
                   ' Beta is an existing name: Gravar updates Beta, not the Alfa loaded before.
                   f.TxtNome.Text = "Beta"
                   f.TxtCidade.Text = "Guarujá"
                   f.Button2.PerformClick()
                   f.Close()
               End Sub)
        ' Alfa keeps its city, while Beta gets the new city and still has its instruction 5.
        Assert.Equal({"1|Alfa|Santos|Não receber após 30 dias", "2|Beta|Guarujá|Não receber após 30 dias"},
                     Banco.Tabela("select código, nome, cidade, instrução5 from empresas order by código").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub
End Class
