' Loads a bank statement worksheet into a grid, sorts each statement line into category totals,
' and posts those totals as Balancetes rows. The flow is: choose a file, which puts its path in
' TxtDescrição; read the sheet named in nomePlanilhaExcel from that path into DataGridView1; walk
' the grid to fill the shared ws_ totals and the balance labels; then insert those totals for the
' selected company and the date in DataLançamento. The steps must run in that order, because each
' one reads the state the previous step left in the text box, the grid or the ws_ fields.
Imports System.Data.OleDb


Public Class Excel_Procura

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' A company must be chosen before a file, because the posting step writes ws_CodEMp into
        ' every row it inserts.
        If Trim(ws_CodEMp) = "" Then
            MsgBox("Favor Selecionar Condomínio.", vbInformation)
            Exit Sub
        End If

        Dim res As DialogResult
        Me.ofd1.Multiselect = False
        Me.ofd1.Title = "Selecionar Arquivos"
        Me.ofd1.InitialDirectory = "z:\"
        Me.ofd1.Filter =
        "Excel (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"

        Me.ofd1.CheckFileExists = True
        Me.ofd1.CheckPathExists = True
        ' FilterIndex is one-based, so 2 preselects the All files entry rather than the Excel
        ' filter.
        Me.ofd1.FilterIndex = 2
        Me.ofd1.RestoreDirectory = True
        Me.ofd1.ReadOnlyChecked = True
        Me.ofd1.ShowReadOnly = True

        res = ofd1.ShowDialog()
        If res = DialogResult.OK Then
            ' With Multiselect off, FileNames holds only the one chosen path, so the text box ends
            ' up holding that path for the reading step.
            For Each ArquivoAHora As String In ofd1.FileNames
                Me.TxtDescrição.Text = ArquivoAHora
                Try

                Catch erroSs As System.Security.SecurityException
                    MessageBox.Show("Erro de segurança entre" &
                    " em contato com o administrador de " &
                    "segurança da rede." & ControlChars.Lf & ControlChars.Lf & "Mensagem : " &
                    erroSs.Message & ControlChars.Lf & ControlChars.Lf & "Detalhes (enviar ao suporte):" _
                    & ControlChars.Lf & ControlChars.Lf & erroSs.StackTrace)
                Catch ex As Exception
                    ' Substring from the last backslash keeps that backslash, so a path such as
                    ' z:\pasta\a.xls is shown as \a.xls.
                    MessageBox.Show("Não é possível exibir o arquivo : " _
                      & ArquivoAHora.Substring(ArquivoAHora.LastIndexOf("\"c)))
                End Try
            Next
        End If

    End Sub
    ''' <summary>
    ''' Presets the sheet name to extrato, the name the reading step announces, so the user only
    ''' edits it for workbooks whose sheet has another name.
    ''' </summary>
    Private Sub Excel_Procura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'esse bloco funciona como se fosse a construtora de nossa janela. 
        'Nesse evento podemos preencher o form ou efetuar operações
        'antes de ele ser carregado 
        nomePlanilhaExcel.Text = "extrato"
    End Sub
    ''' <summary>
    ''' The message tells the user the layout the summary step relies on: date in sheet column A,
    ''' history in C, amount in D and balance in E. These arrive as grid columns 0, 2, 3 and 4.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim mensagem As String
        mensagem = "Nome da Planilha=extrato" & Chr(13)
        mensagem = mensagem & "Data = A" & Chr(13)
        mensagem = mensagem & "historico = C" & Chr(13)
        mensagem = mensagem & "valor = D" & Chr(13)
        mensagem = mensagem & "saldo anterior = E" & Chr(13)
        MsgBox(mensagem)
        Me.Cursor = Cursors.WaitCursor
        'caminho do arquivo excel
        Dim arquivoExcel As String
        arquivoExcel = TxtDescrição.Text

        Dim conexaoComExcel As OleDbConnection = Nothing
        ' The Jet 4.0 provider with Excel 5.0 extended properties opens the workbook as a database
        ' in which each worksheet is a table named sheet$. The path is trimmed so that stray
        ' spaces from the text box do not become part of the file name.
        Try
            'formando a conexao com o arquivo Excel
            conexaoComExcel = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & Trim(arquivoExcel) & ";Extended Properties=Excel 5.0;")

            'Estrutura de Query. Note que a forma utilizada para ler os
            'dados de uma planilha é semelhante a leitura de dados utilizada
            'em banco de dados
            Dim consultaNoExcel As OleDbDataAdapter = _
               New OleDbDataAdapter("Select * from [" & Replace(nomePlanilhaExcel.Text, "]", "") & _
                  "$]", conexaoComExcel)
            ' Any ] is removed from the typed sheet name so it cannot close the bracketed table
            ' name early; for example, ext]rato becomes [extrato$]. The mapping names the result
            ' table tabelaExcel, but the grid still takes it by index 0.
            consultaNoExcel.TableMappings.Add("Table", "tabelaExcel")

            'DataSet que será preenchido pelo Adapter, que por sua vez retirará
            'as informaçôes do Excel
            Dim planilha As New DataSet()

            'preenchendo o DataSet com as informaçôes obtidas do Excel
            consultaNoExcel.Fill(planilha)

            'exibindo os dados que estão no DataSet “planilha” no DataGridView
            DataGridView1.DataSource = planilha.Tables(0)

        Catch excecao As Exception
            'exibindo qualquer exceção que ocorra quando estivermos utilizando
            'métodos ligados a conexão com o Excel
            MessageBox.Show(excecao.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conexaoComExcel.Close()
        End Try

        ' The cursor is restored after either outcome, since the Catch above handles every
        ' exception from the read.
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Walks the grid rows and adds each amount to one of the ws_ totals, which start from zero
    ''' on each run.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer
        ' Only the four category totals are reset here. The two balances and ws_valor keep earlier
        ' values until a matching row overwrites them.
        ws_pagtos = 0 : ws_taxas = 0 : ws_cobrança = 0 : ws_depósitos = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            ' Scanning stops at the first of these: the grid's empty new-entry row, a date cell
            ' reading fim, or a blank date cell. Any rows below that point are ignored even if
            ' they hold data.
            If DataGridView1.Rows.Item(i).IsNewRow Then
                Exit For
            End If
            If DataGridView1.Rows.Item(i).Cells(0).Value.ToString = "fim" Then
                Exit For
            End If
            If DataGridView1.Rows.Item(i).Cells(0).Value.ToString = Nothing Then
                Exit For
            End If

            If Trim(DataGridView1.Rows.Item(i).Cells(0).Value.ToString) = "" Then
                Exit For
            End If

            ws_data = Trim(DataGridView1.Rows.Item(i).Cells(0).Value.ToString) & " "
            ws_data = DataGridView1.Rows.Item(i).Cells(0).Value.ToString
            ws_histórico = DataGridView1.Rows.Item(i).Cells(2).Value.ToString
            ' Balance rows are recognised by their history text and take their amount from grid
            ' column 4. SALDO ANTERIOR must be tested first because that text also contains SALDO.
            ' Every other row takes its amount from column 3.
            If 0 <> InStr(ws_histórico, "SALDO ANTERIOR") Then
                ws_SaldoAnterior = DataGridView1.Rows.Item(i).Cells(4).Value.ToString
            ElseIf 0 <> InStr(ws_histórico, "SALDO") Or 0 <> InStr(ws_histórico, "S A L D O") Then
                ws_SaldoAtual = DataGridView1.Rows.Item(i).Cells(4).Value.ToString
            ElseIf 0 <> InStr(ws_histórico, "SDO") Then
                ws_SaldoAtual = DataGridView1.Rows.Item(i).Cells(4).Value.ToString
            Else
                ws_valor = DataGridView1.Rows.Item(i).Cells(3).Value.ToString
            End If
            ' Categories are tested in order and the first matching substring wins, so a history
            ' that fits two lists lands in the earlier one. One payment pattern counts only when
            ' its EST-prefixed form is absent, which sends that form on to the second deposits
            ' list. For example, PAGTO CONTAS 01 with amount 150 adds 150 to ws_pagtos.
            If 0 <> InStr(ws_histórico, "DOC ") Or 0 <> InStr(ws_histórico, "INT TED") _
                Or 0 <> InStr(ws_histórico, "INT GPS") Or 0 <> InStr(ws_histórico, "INT NEXTEL") _
                Or 0 <> InStr(ws_histórico, "CXE TEF") _
                Or 0 <> InStr(ws_histórico, "PAGTO CONTAS") Or 0 <> InStr(ws_histórico, "PAGAMENTO CHEQUE") _
                Or 0 <> InStr(ws_histórico, "ELETROPAULO") Or 0 <> InStr(ws_histórico, "INT PAG TIT") _
                Or 0 <> InStr(ws_histórico, "CH COMPENSADO") Or 0 <> InStr(ws_histórico, "TELEFONICA") _
                Or (0 <> InStr(ws_histórico, "SABESP") And 0 = InStr(ws_histórico, "EST SABESP")) Or 0 <> InStr(ws_histórico, "COMGAS") _
                Or 0 <> InStr(ws_histórico, "FGTS-GRF") Or 0 <> InStr(ws_histórico, "INT PMSP") Then
                ws_pagtos = ws_pagtos + ws_valor
            ElseIf 0 <> InStr(ws_histórico, "TAR") Or 0 <> InStr(ws_histórico, "ENCARGOS") Then
                ws_taxas = ws_taxas + ws_valor
            ElseIf 0 <> InStr(ws_histórico, "MOV TIT") Then
                ws_cobrança = ws_cobrança + ws_valor
            ElseIf 0 <> InStr(ws_histórico, "CEI") Or 0 <> InStr(ws_histórico, "TBI") Or 0 <> InStr(ws_histórico, "DEPOSITO") _
                Then
                ' Both operands are converted to Double before adding, so the running deposits
                ' total stays numeric whatever form the amount came in.
                ws_depósitos = Convert.ToDouble(ws_depósitos) + Convert.ToDouble(ws_valor)
            ElseIf 0 <> InStr(ws_histórico, "DEV CH") Or 0 <> InStr(ws_histórico, "EST PAGTO CHEQUE") _
                Or 0 <> InStr(ws_histórico, "RESG OPER") Or 0 <> InStr(ws_histórico, "REND PAGO") _
                Or 0 <> InStr(ws_histórico, "DEPOSITANTE") _
                Or 0 <> InStr(ws_histórico, "EST SABESP") Then
                ' This second list feeds the same deposits total as the branch above, so both
                ' lists appear together under Depósitos.
                ws_depósitos = Convert.ToDouble(ws_depósitos) + Convert.ToDouble(ws_valor)
            Else
                ' Balance rows that matched no category are skipped silently. Any other unmatched
                ' row is reported with its history and amount, and is left out of every total, so
                ' the calculated balance will differ from the bank's by that amount.
                If 0 <> InStr(ws_histórico, "SDO") Or 0 <> InStr(ws_histórico, "SALDO") _
                    Or 0 <> InStr(ws_histórico, "S A L D O") Then
                Else
                    MsgBox("Lançamento Não Catalogado: " & ws_histórico & ", valor R$ " & ws_valor)
                End If
            End If

        Next

        ' The pattern ###,##00.00 groups thousands and forces at least two integer digits and two
        ' decimals, so 5.5 shows as 05.50. The separators follow the current culture.
        LabelSaldoAnterior.Text = "saldo Anterior R$ " & Format(ws_SaldoAnterior, "###,##00.00")
        LabelCobrança.Text = "(+) Cobrança     R$ " & Format(ws_cobrança, "###,##00.00")
        LabelDepósitos.Text = "(+) Depósitos    R$ " & Format(CDbl(ws_depósitos), "###,##00.00")
        ' Credits are collections plus deposits, and debits are payments plus fees. The calculated
        ' balance is the previous balance plus credits minus debits; for example, 1000 + (500 +
        ' 200) − (300 + 20) = 1380. The user compares this with the Saldo Atual label taken from
        ' the statement.
        ws_totalCréditos = ws_cobrança + Convert.ToDouble(ws_depósitos)
        ws_totalDébitos = ws_pagtos + ws_taxas
        LabelTotalCréditos.Text = "(=) Total Créditos R$ " & Format(ws_totalCréditos, "###,##00.00")
        labelPagamentos.Text = "(-) Pagamentos     R$ " & Format(ws_pagtos, "###,##00.00")
        LabelTaxas.Text = "(-) Taxas          R$ " & Format(ws_taxas, "###,##00.00")
        LabelTotalDébitos.Text = "(=) Total Débitos  R$ " & Format(ws_totalDébitos, "###,##00.00")
        LabelSaldoAtual.Text = "Saldo Atual    R$ " & Format(ws_SaldoAtual, "###,##00.00")
        LabelSaldoAtualcalculado.Text = "Saldo Calculado  R$ " & Format(ws_SaldoAnterior + ws_totalCréditos - ws_totalDébitos, "###,##00.00")


    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Inserts ten Balancetes rows for the selected company and date, using the ws_ values left by
    ''' the summary step, so that step must run first. Categories the statement does not provide are
    ''' inserted with a literal 0.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        ' OLE DB parameters are positional, so the ? marks are filled in the order AddWithValue is
        ' called (company, date, amount). The @ names play no part in matching, and reordering the
        ' Add calls would swap the values. Grupo, Seq and CCUSTO are fixed at 99, and Documento
        ' repeats the description text.
        MySql = MySql & " VALUES(?,'99','99','99','Saldo Anterior',?,'Saldo Anterior','C',?,' ')"
        ' Each insert has its own Try, so a failed row shows its error and the next insert still
        ' runs. No transaction is shown, so rows that already succeeded stay written, and the
        ' completion message appears even when some rows failed.
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            ' The date is sent as dd/MM/yyyy text rather than as a date value, so the database's
            ' own parsing decides how that text is read.
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            ' Amounts are passed as CStr text, so the decimal separator is whichever one the
            ' current culture uses.
            cmd.Parameters.AddWithValue("@valor", CStr(ws_SaldoAnterior))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Arrecadação Cotas Condominais',?,'Arrecadação Cotas Condominais','C',?,' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@valor", CStr(ws_cobrança))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        ' Rows with a literal '0' for Valor have only two ? marks, so they take just the company
        ' and date parameters.
        MySql = MySql & " VALUES(?,'99','99','99','Arrecadação Inadimplentes',?,'Arrecadação Inadimplentes','C','0',' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Arrecadação Salão de Festas',?,'Arrecadação Salão de Festas','C','0',' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Depósitos Não Identificados',?,'Depósitos Não Identificados','C',?,' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@valor", CStr(ws_depósitos))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Aluguel Oi',?,'Aluguel Oi','C','0',' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Vaga Estacionamento',?,'Vaga Estacionamento','C','0',' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Resgate de Aplicações/Rendimentos',?,'Resgate de Aplicações/Rendimentos','C','0',' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        ' Tipo D marks the two debit rows, application deposits and bank fees; every other row
        ' here is a C credit.
        MySql = MySql & " VALUES(?,'99','99','99','Aplicações Bancárias',?,'Aplicações Bancárias','D','0',' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES(?,'99','99','99','Taxas bancárias',?,'Taxas Bancárias','D',?,' ')"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@data", Format(DataLançamento.Value, "dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@valor", CStr(ws_taxas))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " + Err.Description)
        End Try
        MsgBox("Operação Concluída.")
        Exit Sub


    End Sub
End Class
