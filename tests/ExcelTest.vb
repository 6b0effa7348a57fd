''' <summary>
''' Covers the two spreadsheet imports. One turns sheet rows into unit charges, and the other reads
''' a bank statement into totals and balance sheet rows. Each test builds an .xlsx with
''' Planilha.Criar, drives the forms inside Ui.Run and then reads the database. A dialog opened by a
''' click is handled by an action queued in Ui.Acoes before that click.
''' </summary>
Public Class ExcelTest
    <Fact>
    Public Sub LancamentosExcelInsertsSheetRowsForUnitsAndValues()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "1", "101", "Ana")
        Dim arquivo = Base() & "lancamentos.xlsx"
        Dim vazio As Object = Nothing
        ' The first row is a header; block and unit sit in the first two columns and the value in
        ' the tenth, with the columns between left empty.
        Planilha.Criar(arquivo, "Folha1", {
            New Object() {"Bloco", "Unidade", "C", "D", "E", "F", "G", "H", "I", "Valor"},
            New Object() {"1", "101", vazio, vazio, vazio, vazio, vazio, vazio, vazio, 50.5},
            New Object() {"2", "5", vazio, vazio, vazio, vazio, vazio, vazio, vazio, 30}})
        Ui.Run(Sub()
                   Dim l = Ui.AbrirLancamentos("1", "101")
                   l.DataDia.Value = New Date(2027, 1, 5)
                   l.Tipos.SelectedItem = "FUNDO DE RESERVA"
                   l.Button3.PerformClick()
                   Dim x = Telas.Excel
                   x.arquivo.Text = arquivo
                   x.Button2.PerformClick()
                   ' Both data rows load, including block 2 unit 5, which has no registered unit.
                   Assert.Equal(2, Ui.Linhas(x.DataGridView1).Count)
                   x.Button4.PerformClick()
                   ' The total adds both rows: 50,50 plus 30 gives 80,50.
                   Assert.Contains("Encontrado Fim de Arquivo. Valor Total Processado: R$ 80,50", Mensagens)
                   x.Close() : l.Close() : Telas.Unidades.Close()
               End Sub)
        Dim t = Banco.Tabela("select bloco, unidade, lançamento, valor, data from lançamentos order by bloco")
        Assert.Equal({"1", "101", "FUNDO DE RESERVA", 50.5D, New Date(2027, 1, 5)}, t.Rows(0).ItemArray)
        ' The unit from the sheet is stored padded to two digits, 5 becoming 05, and both rows
        ' take the type and date chosen on the Lancamentos form.
        Assert.Equal({"2", "05", "FUNDO DE RESERVA", 30D, New Date(2027, 1, 5)}, t.Rows(1).ItemArray)
    End Sub

    <Fact>
    Public Sub ExtratoImportProcessTotalsAndWriteBalancete()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Dim arquivo = Base() & "extrato.xlsx"
        Dim vazio As Object = Nothing
        Planilha.Criar(arquivo, "extrato", {
            New Object() {"Data", "Doc", "Historico", "Valor", "Saldo"},
            New Object() {"01/03/2027", vazio, "SALDO ANTERIOR", vazio, 1000},
            New Object() {"02/03/2027", vazio, "MOV TIT COBRANCA", 500, vazio},
            New Object() {"03/03/2027", vazio, "SABESP", 120, vazio},
            New Object() {"04/03/2027", vazio, "TAR BANCARIA", 10, vazio},
            New Object() {"05/03/2027", vazio, "DEPOSITO", 50, vazio},
            New Object() {"05/03/2027", vazio, "EST SABESP", 20, vazio},
            New Object() {"06/03/2027", vazio, "SALDO", vazio, 1420}})
        Dim linhas = 0
        ' These are declared outside the queued action because that action runs inside the dialog,
        ' while the asserts run after Ui.Run returns.
        Dim totais As String = ""
        Ui.Run(Sub()
                   Dim b = Telas.FrmBalancete
                   b.Show()
                   b.ComboCondominios.SelectedItem = "Alfa"
                   Ui.Acoes.Enqueue(Sub(dlg)
                                        Dim x = CType(dlg, Global.Administradora.Excel_Procura)
                                        Try
                                            ' The path carries a trailing line break that the form
                                            ' has to tolerate for Button3 to load the sheet.
                                            x.TxtDescrição.Text = arquivo & vbCrLf
                                            x.Button3.PerformClick()
                                            linhas = Ui.Linhas(x.DataGridView1).Count
                                            ' Pressed twice: the totals are not added up again.
                                            x.Button4.PerformClick()
                                            x.Button4.PerformClick()
                                            totais = String.Join("|", {x.LabelCobrança.Text, x.LabelDepósitos.Text, x.labelPagamentos.Text, x.LabelTaxas.Text, x.LabelSaldoAtualcalculado.Text})
                                            x.DataLançamento.Value = New Date(2027, 3, 31)
                                            x.Button5.PerformClick()
                                        Finally
                                            x.Close()
                                        End Try
                                    End Sub)
                   ' Button8 opens the Excel_Procura dialog that the queued action fills and
                   ' closes.
                   b.Button8.PerformClick()
                   b.Close()
               End Sub)
        ' The seven lines are the eight sheet rows less the header. In the totals, deposits are 50
        ' plus the 20 reversal, giving 70. The calculated balance is 1000 + 500 + 70 − 120 − 10 =
        ' 1.440, not the sheet's closing 1.420.
        Assert.Equal(7, linhas)
        ' The SABESP reversal is a credit.
        Assert.Equal("(+) Cobrança     R$ 500,00|(+) Depósitos    R$ 70,00|(-) Pagamentos     R$ 120,00|(-) Taxas          R$ 10,00|Saldo Calculado  R$ 1.440,00", totais)
        ' Only three of the written balance sheet rows are checked, all in group 99 and dated with
        ' the DataLançamento chosen in the dialog.
        Dim t = Banco.Tabela("select descrição, valor, data from balancetes where grupo='99' and descrição in ('Saldo Anterior','Arrecadação Cotas Condominais','Taxas Bancárias') order by descrição")
        Assert.Equal({"Arrecadação Cotas Condominais|500|31/03/2027 00:00:00", "Saldo Anterior|1000|31/03/2027 00:00:00", "Taxas Bancárias|10|31/03/2027 00:00:00"},
                     t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub
End Class
