''' <summary>
''' Drives four report windows through Ui.Run, clicks their print buttons and checks which report
''' file opens, and where, from the message text Ui records. After each run the single parâmetros
''' row is read back, because printing writes the chosen condominium, unit, date and options there.
''' Every test starts from Condominio's fresh database, so no result depends on an earlier test.
''' </summary>
Public Class RelatoriosTest
    ''' <summary>
    ''' Asserts the table holds exactly one row, then joins its seven columns with "|", so empty
    ''' columns show as adjacent bars.
    ''' </summary>
    Private Shared Function Parametros() As String
        Dim t = Banco.Tabela("select empresa, nomeempresa, bloco, unidade, vencimento, mensagem, instrução1 from parâmetros")
        Assert.Equal(1, t.Rows.Count)
        Return String.Join("|", t.Rows(0).ItemArray)
    End Function

    ''' <summary>
    ''' Seeds a fresh database with condominium 1 Alfa, one unit (block 1, unit 101) and a mensagem
    ''' row 'Aviso', which the Condomínios print copies into parâmetros.
    ''' </summary>
    Private Shared Sub Condominio()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "1", "101", "Ana")
        Banco.Exec("insert into mensagem (mensagem) values ('Aviso')")
    End Sub

    <Fact>
    Public Sub AcordosImprimirWritesParametersAndOpensPendencias()
        Condominio()
        Ui.Run(Sub()
                   Dim f = Telas.Acordos
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.DataRef.Value = New Date(2027, 1, 10)
                   ' With no resident chosen, the general pendências report opens. Picking the
                   ' resident below switches to the per-unit report.
                   f.Button5.PerformClick()
                   Assert.Contains("Relatório " & Base() & "\pendênciasgeral.rpt -> Janela", Mensagens)
                   f.ComboMoradores.SelectedItem = "Ana"
                   f.Button5.PerformClick()
                   Assert.Contains("Relatório " & Base() & "\pendências.rpt -> Janela", Mensagens)
                   f.Close()
               End Sub)
        ' The second print's values remain: unit 1/101 and the reference date, with mensagem and
        ' instrução1 left empty.
        Assert.Equal("1|Alfa|1|101|10/01/2027||", Parametros())
    End Sub

    <Fact>
    Public Sub CondominiosImprimirWritesParametersAndOpensChosenReport()
        Condominio()
        Ui.Run(Sub()
                   Dim f = Telas.Condominios
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.Relatórios.SelectedItem = "Protocolo"
                   f.Button6.PerformClick()
                   Assert.Contains("Relatório " & Base() & "Protocolo.rpt -> Janela", Mensagens)
                   f.Close()
               End Sub)
        Assert.StartsWith("1|Alfa|", Parametros())
        Assert.Contains("|Aviso|", Parametros())
    End Sub

    <Fact>
    Public Sub UnidadesImprimirPrintsEnvelopeOfLoadedUnit()
        Condominio()
        File.WriteAllText(Base() & "Envelope-ALLETIX.rpt", "")
        Environment.CurrentDirectory = Base()
        Ui.Run(Sub()
                   Dim f = Telas.Unidades
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.TxtBloco.Text = "1" : f.txtUnidade.Text = "101"
                   f.Button2.PerformClick()
                   f.Relatórios.SelectedItem = "Envelope-ALLETIX"
                   ' The first print's dialog is answered Cancel, so no report opens. On the
                   ' second print the queue is empty and Ui answers Yes, which sends the report to
                   ' the printer.
                   Ui.Respostas.Enqueue(DialogResult.Cancel)
                   f.Button8.PerformClick()
                   Assert.DoesNotContain(Mensagens, Function(m) m.StartsWith("Relatório "))
                   f.Button8.PerformClick()
                   Assert.Contains("Relatório " & Base() & "Envelope-ALLETIX.rpt -> Impressora", Mensagens)
                   f.Close()
               End Sub)
        Assert.Equal("1|Alfa|1|101|||", Parametros())
    End Sub

    <Fact>
    Public Sub PosicaoFinanceiraChoosesReportByOptionAndWritesParameters()
        Condominio()
        Ui.Run(Sub()
                   Dim f = Telas.PosiçãoFinanceira
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.Vencimento.Value = New Date(2027, 1, 10)
                   f.dodia.Checked = True
                   f.CartaCobrança.Checked = True
                   f.Button1.PerformClick()
                   Assert.Contains("Relatório " & Base() & "\carta de cobrança 1.rpt -> Janela", Mensagens)
                   ' With no block or unit typed, the row holds only the company and the date, and
                   ' the chosen option goes into instrução1.
                   Assert.Equal("1||||10/01/2027||dodia", Parametros())
                   Assert.Equal("Todos", Banco.Valor("select tipo from parâmetros"))
                   f.planilha.Checked = True
                   f.bloco.Text = "1" : f.Unidade.Text = "101"
                   f.Button1.PerformClick()
                   Assert.Contains("Relatório " & Base() & "\planilhadevedor.rpt -> Janela", Mensagens)
                   f.Close()
               End Sub)
        ' The planilha print adds block and unit to the row and keeps the date and the option.
        Assert.Equal("1||1|101|10/01/2027||dodia", Parametros())
    End Sub
End Class
