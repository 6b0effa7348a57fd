' Builds a condominium trial balance (the balancetes table) for one company at a time, using
' connection, command, reader and query variables shared by every handler here. Loading the form
' fills the company list, and picking a company stores its code in ws_CodEMp, which every later
' query uses as its company filter, so a company must be chosen first. Button1 maps that code to
' the company's own payments database, clears the period's non-group-99 rows and copies each
' payment in as a debit row. Mostra_Grid shows the period's rows, and the other handlers edit,
' add, delete, seed or purge rows before refreshing the grid through it.
Imports System.Data.OleDb


Public Class FrmBalancete


    ''' <summary>
    ''' Fills ComboCondominios with the nome of each empresas row in read order, then fills
    ''' ComboTipo with D and C. The type entries are added after the Try, so they are present even
    ''' when the company read fails.
    ''' </summary>
    Private Sub FrmBalancete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            ' CloseConnection ties the connection to the reader, so closing the reader also closes
            ' Conexao; the Finally block still closes it if it is left open.
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read
                ComboCondominios.Items.Add(MyDR("nome"))
            Loop
        Catch ex As Exception
            ' Err.Description carries the message of the exception just caught, so the user sees
            ' the provider's text followed by the generic table message.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try
        ComboTipo.Items.Add("D")
        ComboTipo.Items.Add("C")
    End Sub

    ''' <summary>
    ''' Looks up the chosen name and keeps the trimmed código of the first matching row in
    ''' ws_CodEMp. If no row matches, only a message is shown and ws_CodEMp keeps whatever value it
    ''' had before.
    ''' </summary>
    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        ' OleDb binds ? placeholders by position, not by name, so "@nome" is only a label; here
        ' and in every later command, what matters is the order in which parameters are added.
        cmd.Parameters.AddWithValue("@nome", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                ' Stored as trimmed text, because Button1 compares it against string cases such as
                ' "1".
                ws_CodEMp = Trim(MyDR("código"))
            Else
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the period's imported entries: chooses the company database, deletes existing
    ''' non-group-99 rows in the range, reads that database's payments and inserts one debit row per
    ''' payment, then refreshes the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each listed code selects its own database file; any other code, for example "6", shows a
        ' message and exits before anything is deleted.
        Select Case ws_CodEMp
            Case "1"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio01.mdb"
            Case "2"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio02.mdb"
            Case "3"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio03.mdb"
            Case "4"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio04.mdb"
            Case "5"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio05.mdb"
            Case "7"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio07.mdb"
            Case "8"
                ConnectionStringEmpresas = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=z:\condominio08.mdb"
            Case Else
                MsgBox("Empresa Não encontrada.", MsgBoxStyle.Critical)
                Exit Sub
        End Select
        ' Answering No leaves both databases untouched.
        If MsgBox("Atenção! As Informações Anteriores Referentes a Este Balancete serão Excluídas, Confirma?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' Group 99 rows are excluded, so the fixed rows added by Button6 survive a re-import.
        ' Dates go inside # delimiters in MM/dd/yyyy order, which Jet reads as month first.
        MySql = " delete * from balancetes where empresa ='" & ws_CodEMp & "' and grupo <> '99' and  data between #" & Format(DataInicial.Value, "MM/dd/yyyy") & "# and #" & Format(DataFinal.Value, "MM/dd/yyyy") & "#"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed delete is only reported; the import below still runs and may add rows next
            ' to the old ones.
            MsgBox("Erro Excluindo Dados do Balancete: " & Err.Description)
        End Try
        ConexaoSite = New OleDbConnection(ConnectionStringEmpresas)
        ' Payments are read from the company database through ConexaoSite and sorted by ccusto, so
        ' the inserted rows arrive grouped by cost centre.
        MySql = "select * from pagamento where pagamento between #" & Format(DataInicial.Value, "MM/dd/yyyy") & "# and #" & Format(DataFinal.Value, "MM/dd/yyyy") & "# order by ccusto"
        cmd = New OleDbCommand(MySql, ConexaoSite)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' The empty branch means rows exist and control falls through to the insert loop; with
            ' no rows, the reader is closed and nothing is inserted.
            If MyDR.HasRows = True Then
            Else
                MsgBox("Registros Não Encontrados em Pagamentos, Para Este Período.", MsgBoxStyle.Information, "ALLETIX")
                MyDR.Close()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Erro Durante Leitura de Pagamentos. " & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
        End Try
        ' The reader keeps ConexaoSite open for the whole loop while each insert goes through
        ' Conexao, so two connections are in use at once.
        Do While MyDR.Read
            Dim Documento As String
            Dim Descricao As String
            ' Empresa, Grupo '01', Seq and Tipo 'D' are written into the SQL text; the six ?
            ' placeholders are filled later in the order ccusto, documento, data, descrição,
            ' valor, cheque.
            MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
            MySql = MySql & " VALUES('" & ws_CodEMp & "'"
            MySql = MySql & ",'01'"
            ' Derives Seq from ccusto: 1 becomes 2, 2 becomes 1, 3 through 8 keep their value, and
            ' anything else, such as 9 or a blank, becomes 6.
            Select Case MyDR("ccusto")
                Case "1"
                    MySql = MySql & ",'2'"
                Case "2"
                    MySql = MySql & ",'1'"
                Case "3"
                    MySql = MySql & ",'3'"
                Case "4"
                    MySql = MySql & ",'4'"
                Case "5"
                    MySql = MySql & ",'5'"
                Case "6"
                    MySql = MySql & ",'6'"
                Case "7"
                    MySql = MySql & ",'7'"
                Case "8"
                    MySql = MySql & ",'8'"
                Case Else
                    MySql = MySql & ",'6'"
            End Select

            MySql = MySql & ",?"


            ' Uses obs when it is not blank after trimming, otherwise numerotitulo; appending ""
            ' turns a DBNull obs into an empty string so Trim does not fail.
            If Trim(MyDR("obs") & "") <> "" Then
                Documento = Trim(MyDR("obs"))
            Else
                Documento = Trim(MyDR("numerotitulo"))
            End If
            MySql = MySql & ",?"

            MySql = MySql & ",?"
            ' Same rule as Documento, so both columns of an imported row hold the same text.
            If Trim(MyDR("obs") & "") <> "" Then
                Descricao = Trim(MyDR("obs"))
            Else
                Descricao = Trim(MyDR("numerotitulo"))
            End If
            MySql = MySql & ",?"
            MySql = MySql & ",'D'"
            MySql = MySql & ",?,?)"
            Try
                ' Conexao is normally still open from the delete step; it is reopened only when
                ' that step left it closed.
                If Conexao.State = ConnectionState.Closed Then
                    Conexao.Open()
                End If
                cmd = New OleDbCommand(MySql, Conexao)
                ' Each value is appended with "" so it is sent as text, a null field becomes an
                ' empty string, and Jet converts the text to the column's type.
                cmd.Parameters.AddWithValue("@ccusto", MyDR("ccusto") & "")
                cmd.Parameters.AddWithValue("@documento", Documento)
                cmd.Parameters.AddWithValue("@data", MyDR("pagamento") & "")
                cmd.Parameters.AddWithValue("@descricao", Descricao)
                cmd.Parameters.AddWithValue("@valor", MyDR("Valor") & "")
                cmd.Parameters.AddWithValue("@cheque", MyDR("cheque") & "")
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' A failed insert is reported and the loop moves on to the next payment, so one
                ' bad row does not stop the import.
                MsgBox("Erro Inserindo dados no Balancete: " & Err.Description)
            End Try
        Loop
        ' Closing the reader also closes ConexaoSite because of CloseConnection.
        MyDR.Close()
        Conexao.Close()
        MsgBox("Operação Concluída.")
        ' PerformClick runs Button4's handler, which reloads the grid through Mostra_Grid.
        Button4.PerformClick()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit fields. The cell indexes follow Mostra_Grid's select
    ''' order: 0 Descrição, 1 Data, 2 Tipo, 3 Valor, 5 Grupo, 6 CCusto and 7 Seq, with Cheque and
    ''' Empresa unused. FullRowSelect makes the double-clicked row the selected one.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        TxtDescrição.Text = DataGridView1.SelectedRows(0).Cells(0).Value
        TxtData.Value = DataGridView1.SelectedRows(0).Cells(1).Value
        ComboTipo.Text = DataGridView1.SelectedRows(0).Cells(2).Value
        ' The "0.00" pattern always shows two decimals, so 12.5 becomes 12.50, with the separator
        ' taken from the current culture.
        TxtValor.Text = Format(DataGridView1.SelectedRows(0).Cells(3).Value, "0.00")
        TxtSeq.Text = DataGridView1.SelectedRows(0).Cells(7).Value
        TxtGrupo.Text = DataGridView1.SelectedRows(0).Cells(5).Value
        TxtCusto.Text = DataGridView1.SelectedRows(0).Cells(6).Value

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Mostra_Grid()
    End Sub
    ''' <summary>
    ''' Loads the company's rows whose Data falls within the chosen range, inclusive at both ends,
    ''' and binds them to the grid with fixed styling and column widths.
    ''' </summary>
    Private Sub Mostra_Grid()
        ' Mid takes characters 7–10, 4–5 and 1–2 of the date's text to build a year/month/day
        ' literal, so this expects the date to convert to text as dd/MM/yyyy.
        MySql = " Select Descrição,Data,Tipo,Valor,Cheque,Grupo,CCusto,Seq, Empresa" & _
                              " From balancetes where empresa =  '" & ws_CodEMp & "' and Data >=#" & Mid(DataInicial.Value, 7, 4) & "/" & Mid(DataInicial.Value, 4, 2) & "/" & Mid(DataInicial.Value, 1, 2) & "# and data <=#" & Mid(DataFinal.Value, 7, 4) & "/" & Mid(DataFinal.Value, 4, 2) & "/" & Mid(DataFinal.Value, 1, 2) & "#"
        Conexao = New OleDbConnection(ConnectionString)
        da = New OleDbDataAdapter(MySql, Conexao)
        ds = New DataSet
        ' Fill opens the closed connection itself and closes it again when done, so no explicit
        ' Open or Close is needed here.
        da.Fill(ds, "balancetes")
        ' Row height is set on the template before binding, so every bound row is created 30
        ' pixels high.
        With Me.DataGridView1.RowTemplate
            .Height = 30
            .MinimumHeight = 30
        End With
        DataGridView1.DataSource = ds.Tables("balancetes")
        DataGridView1.GridColor = Color.Red
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridView1.BackgroundColor = Color.LightGray
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.Green
        DataGridView1.DefaultCellStyle.SelectionForeColor = Color.Yellow
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.RowsDefaultCellStyle.BackColor = Color.Bisque
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
        ' Widths are set by position and assume the nine-column order of the select above;
        ' reordering that list moves each width to a different column.
        DataGridView1.Columns(0).Width = 250
        DataGridView1.Columns(1).Width = 80
        DataGridView1.Columns(2).Width = 25
        DataGridView1.Columns(3).Width = 70
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(4).Width = 70
        DataGridView1.Columns(5).Width = 45
        DataGridView1.Columns(6).Width = 45
        DataGridView1.Columns(7).Width = 20
        DataGridView1.Columns(8).Width = DataGridView1.Columns(8).MinimumWidth

        Conexao = Nothing
    End Sub

    ''' <summary>
    ''' Updates valor, tipo, grupo and ccusto of the company's rows on TxtData's date whose
    ''' description equals the trimmed TxtDescrição text. That text is both the new value and the
    ''' filter, so every row on that date with that description is changed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MySql = " update balancetes set Descrição=?,"
        MySql = MySql & " valor =?,tipo=?,"
        MySql = MySql & " grupo=?,ccusto=?  where empresa ='" & ws_CodEMp & "' and data=#" & Format(TxtData.Value, "MM/dd/yyyy") & "# "
        MySql = MySql & " and descrição=?"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            ' Added in placeholder order: new description, valor, tipo, grupo, ccusto, then the
            ' description used as the filter.
            cmd.Parameters.AddWithValue("@descricao", Trim(TxtDescrição.Text))
            cmd.Parameters.AddWithValue("@valor", TxtValor.Text)
            cmd.Parameters.AddWithValue("@tipo", ComboTipo.Text)
            cmd.Parameters.AddWithValue("@grupo", TxtGrupo.Text)
            cmd.Parameters.AddWithValue("@ccusto", TxtCusto.Text)
            cmd.Parameters.AddWithValue("@descricaoAtual", Trim(TxtDescrição.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Atualizando Dados do Balancete: " & Err.Description)
        End Try
        ' The grid is reloaded whether or not the update succeeded.
        Mostra_Grid()
    End Sub

    ''' <summary>
    ''' Adds one manual row: Documento and Descrição both take the description text, and Cheque is a
    ''' single space. Data is sent as quoted dd/MM/yyyy text and left for Jet to convert.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "',?,?,?,"
        MySql = MySql & "?,'" & Format(TxtData.Value, "dd/MM/yyyy") & "',?,"
        MySql = MySql & "?,?,' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            ' Added in placeholder order: grupo, seq, ccusto, documento, descrição, tipo, valor.
            cmd.Parameters.AddWithValue("@grupo", TxtGrupo.Text)
            cmd.Parameters.AddWithValue("@seq", TxtSeq.Text)
            cmd.Parameters.AddWithValue("@ccusto", TxtCusto.Text)
            cmd.Parameters.AddWithValue("@documento", Trim(TxtDescrição.Text))
            cmd.Parameters.AddWithValue("@descricao", Trim(TxtDescrição.Text))
            cmd.Parameters.AddWithValue("@tipo", ComboTipo.Text)
            cmd.Parameters.AddWithValue("@valor", TxtValor.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        Mostra_Grid()
    End Sub

    ''' <summary>
    ''' On Delete, removes every row of the company that has the selected row's date (cell 1) and
    ''' description (cell 0), so duplicates sharing both values go together. A row must be selected.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Confirma Exclusão do Lançamento?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            MySql = " delete  from  balancetes where empresa ='" & ws_CodEMp & "' and data=#" & Format(DataGridView1.SelectedRows(0).Cells(1).Value, "MM/dd/yyyy") & "# "
            MySql = MySql & " and descrição=?"
            Try
                Conexao = New OleDb.OleDbConnection(ConnectionString)
                If Conexao.State = ConnectionState.Closed Then
                    Conexao.Open()
                End If
                cmd = New OleDb.OleDbCommand(MySql, Conexao)
                cmd.Parameters.AddWithValue("@descricao", Trim(DataGridView1.SelectedRows(0).Cells(0).Value))
                cmd.ExecuteNonQuery()
                MsgBox("Lançamento Excluído")
            Catch ex As Exception
                MsgBox("Erro Excluindo Dados do Balancete: " & Err.Description)
            End Try
            Mostra_Grid()
        End If
    End Sub

    ''' <summary>
    ''' Inserts nine fixed rows with grupo, seq and ccusto '99', valor 0 and the end date; eight are
    ''' credits and the last is a debit. Each insert has its own Try, so one failure does not stop
    ''' the rest. Nothing checks for existing rows, so every click adds another nine.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Saldo Anterior','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Saldo Anterior','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Arrecadação Cotas Condominais','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Arrecadação Cotas Condominais','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Arrecadação Inadimplentes','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Arrecadação Inadimplentes','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Arrecadação Salão de Festas','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Arrecadação Salão de Festas','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Depósitos Não Identificados','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Depósitos Não Identificados','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Aluguel Oi','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Aluguel Oi','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Vaga Estacionamento','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Vaga Estacionamento','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Resgate de Aplicações/Rendimentos','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Resgate de Aplicações/Rendimentos','C','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        MySql = " INSERT INTO Balancetes(empresa,Grupo,Seq,CCUSTO,Documento,Data,Descrição,Tipo,Valor,cheque)"
        ' The only debit ('D') among the fixed rows; every other fixed row is a credit.
        MySql = MySql & " VALUES('" & ws_CodEMp & "','99','99','99','Aplicações Bancárias','" & Format(DataFinal.Value, "dd/MM/yyyy") & "','Aplicações Bancárias','D','0',' ')"
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Inserindo Dados do Balancete: " & Err.Description)
        End Try
        ' Shown even if some inserts failed, since each error was already reported on its own.
        MsgBox("Operação Concluída.")
        Mostra_Grid()


    End Sub

    ''' <summary>
    ''' Deletes every row of the company dated exactly on the end date whose valor is 0, in any
    ''' group. This includes fixed rows from Button6 that were never given a value.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MsgBox("Confirma Exclusão do Lançamento com Valor Zero?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        MySql = " delete  * from Balancetes where "
        MySql = MySql & " empresa = '" & ws_CodEMp & "' and data =#" & Format(DataFinal.Value, "MM/dd/yyyy") & "# and valor =0 "
        Try
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Excluindo Lançamentos Zero do Balancete: " & Err.Description)
        End Try
        ' Shown even after a failed delete, and the grid is reloaded either way.
        MsgBox("Operação Concluída.")
        Mostra_Grid()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        ' ShowDialog opens Excel_Procura modally, so this handler returns only after that form
        ' closes.
        Excel_Procura.ShowDialog()

    End Sub

    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Importar_Excel(ByVal nomeArquivo As Object)

    End Sub
End Class
