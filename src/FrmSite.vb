Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Copies data from the local database, read through OleDb, to a MySQL database, one checkbox per
''' kind of data: companies, residents, boletos, indices, agreements and passwords. Readers,
''' commands, SQL text and progress counters are shared variables, so each transfer's state is set
''' just before its sender runs and is then overwritten by the next transfer.
''' </summary>
Public Class FrmSite
    ''' <summary>
    ''' Runs each transfer whose checkbox is ticked, in a fixed order: companies, residents,
    ''' boletos, indices, password generation, password upload, password e-mails and agreements.
    ''' Each section assigns a new connection to Conexao and runs a local select into the shared
    ''' reader MyDR2. It then counts the same rows into TotalLinhas through VerificarQteRegistros
    ''' and calls the sender, which reads MyDR2 from its first row. ws_CodEMp must already hold a
    ''' company code set from the combo box, or the filtered selects match nothing.
    ''' </summary>
    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click

        ' The MySQL settings are fetched with Fu_le_Meuini from the "conexao" section on every
        ' click and trimmed. The senders build their connection strings from Servidor, Porta,
        ' NomeDoBanco, UsuarioSql and senhaSQL, so a changed setting takes effect on the next
        ' click without reopening the form.
        Servidor = Trim(Fu_le_Meuini("conexao", "servidor", 100))
        NomeDoBanco = Trim(Fu_le_Meuini("conexao", "NomeDoBanco", 100))
        UsuarioSql = Trim(Fu_le_Meuini("conexao", "usuarioSQL", 50))
        senhaSQL = Trim(Fu_le_Meuini("conexao", "senhaSQL", 50))
        TipoDataSql = Trim(Fu_le_Meuini("conexao", "TipoDataSql", 50))
        TipoBcoDados = Trim(Fu_le_Meuini("conexao", "TipoBcoDados", 50))
        Porta = Trim(Fu_le_Meuini("conexao", "porta", 50))

        'Cadastro - Envia os dados da tabela de empresas 
        If ChkEmpresas.Checked = True Then
            ' Each section gets a fresh OleDb connection, because earlier readers were opened with
            ' CommandBehavior.CloseConnection and left on their own connection. A reader already
            ' in MyDR2 keeps its connection even after Conexao is reassigned.
            Conexao = New OleDb.OleDbConnection(ConnectionString)

            ' Only the selected company's row is read. The sender issues UPDATEs only, so a remote
            ' row with the same código must already exist.
            MySql = " select *  from empresas where código='" & ws_CodEMp & "'"

            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                ' CloseConnection ties the connection to this reader, so closing or disposing the
                ' reader also closes the connection.
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                ' With no rows the sender is not called, and this section shows no message.
                If MyDR2.HasRows Then
                    ' TotalLinhas must be set before the sender runs, since the senders divide 100
                    ' by it to get the progress step per row.
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    enviarEmpresas()
                    Cursor.Current = Cursors.Default
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        ' Residents are read from the local unidades table of the selected company and sent to the
        ' site's TbMorador table. Inside the sender, ChkMoradorInc chooses between INSERT and
        ' UPDATE.
        If ChkMoradores.Checked = True Then 'Cadastro - Envia o Cadastro dos moradores
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            ' This is the same unidades select as in the password sections below. The sender reads
            ' every column it needs from these rows.
            MySql = " select *  from unidades where empresa='" & ws_CodEMp & "'"
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    enviarMoradoresParaTbMorador()
                    Cursor.Current = Cursors.Default
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        'Envia a movimentação de boletos para o site
        If ChkBoletos.Checked = True Then
            Conexao = New OleDb.OleDbConnection(ConnectionString)

            ' Both queries pick the selected company's boletos whose due date equals DataBoleto,
            ' ordered by numdoc. With ChkBoletosInc ticked, every boleto of that date is taken.
            ' Otherwise only boletos with a payment date are taken, and the update mode of
            ' enviarBoletosTbFatura then marks them as paid.
            If ChkBoletosInc.Checked = True Then
                ' Mid cuts the date's text form, read as dd/mm/yyyy, into month, day and year. The
                ' #…# literal therefore reads as #mm/dd/yyyy#, the month-first order these date
                ' literals use.
                MySql = " select *  from boletos where empresa ='" & ws_CodEMp & "' " & _
                        "and vencto=#" & Mid(DataBoleto.Value, 4, 2) & "/" & Mid(DataBoleto.Value, 1, 2) & "/" & Mid(DataBoleto.Value, 7, 4) & "# order by numdoc "
            Else
                MySql = " select *  from boletos where empresa ='" & ws_CodEMp & "' and vencto=#" & Mid(DataBoleto.Value, 4, 2) & "/" & Mid(DataBoleto.Value, 1, 2) & "/" & Mid(DataBoleto.Value, 7, 4) & "# and datapagto is not null order by numdoc "
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    ' The sender merges consecutive rows of the same unit into one invoice.
                    ' Because this query orders by numdoc, a unit's boletos are merged only where
                    ' their document numbers come out next to each other.
                    enviarBoletosTbFatura()
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Registros Não Encontrados.")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try


        End If

        If ChkAcordos.Checked = True Then 'Envia os acordos para o site
        End If


        If ChkIndices.Checked = True Then 'Envia os índices financeiros do condomínio
            Conexao = New OleDb.OleDbConnection(ConnectionString)

            ' The indices are not filtered by company. The whole local table is sent, oldest year
            ' and month first.
            MySql = " select *  from índices order by ano,mês "
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    enviaríndices()
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Registros Não Encontrados.")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        ' Password generation writes to the local unidades table only. The MySQL side is updated
        ' later by the "send passwords" option, which hashes these values.
        If CheckGerarSenha.Checked = True Then
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            MySql = " select *  from unidades where empresa='" & ws_CodEMp & "'"
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    ' GerarSenhas reads the block and unit of each row in MyDR2 to key its UPDATE.
                    GerarSenhas()
                    Cursor.Current = Cursors.Default
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        If CheckEnviarSenhas.Checked = True Then 'Enviar as senhas para o Site
            Conexao = New OleDb.OleDbConnection(ConnectionString)

            ' When both block and apartment are filled, only that unit is selected, with quotes in
            ' the typed text doubled inside the string literal. Otherwise every unit of the
            ' company is taken.
            If Trim(Bloco.Text) <> "" And Trim(Apto.Text) <> "" Then
                MySql = " select *  from unidades where empresa='" & ws_CodEMp & "' and bloco ='" & Replace(Trim(Bloco.Text), "'", "''") & "' and unidade ='" & Replace(Trim(Apto.Text), "'", "''") & "'"
            Else
                MySql = " select *  from unidades where empresa='" & ws_CodEMp & "'"
            End If
            ' Unlike the other sections, the count runs before the reader is opened.
            ' DataAdapter.Fill opens the closed connection itself and closes it again afterwards.
            VerificarQteRegistros(MySql)

            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    Cursor.Current = Cursors.WaitCursor
                    ' EnviarSenhas reads senha, empresa and códigoNoSite from each selected row.
                    EnviarSenhas()
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Registro Não encontrado.")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        ' This section uses its own pair of text boxes, TxtBloco and TxtUnidade, with the same
        ' rule: one unit if both are filled, otherwise all units. The e-mails carry the password
        ' as stored locally.
        If CheckEnviarSenhasMorador.Checked Then
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            'SENHAS PARA UM MORADOR ESPECÍFICO
            If Trim(TxtBloco.Text) <> "" And Trim(TxtUnidade.Text) <> "" Then
                MySql = " select *  from unidades where empresa='" & ws_CodEMp & "' and bloco ='" & Replace(Trim(TxtBloco.Text), "'", "''") & "' and unidade ='" & Replace(Trim(TxtUnidade.Text), "'", "''") & "'"
            Else
                MySql = " select *  from unidades where empresa='" & ws_CodEMp & "'"
            End If
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    EnviarSenhasMoradores()
                    Cursor.Current = Cursors.Default
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        ' The agreement row is picked from the local inadimplentes table by company, block, unit
        ' and document number, taken from the three agreement text boxes.
        If ChkAcordos.Checked Then
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Trim(TxtBlocoAc.Text) = "" Or Trim(TxtAptoAC.Text) = "" Or Trim(Me.TxtDoctoAc.Text) = "" Then
                MsgBox("Favor Preencher os campos de Acordo.", MsgBoxStyle.Critical)
            End If
            ' Quotes in the three typed values are doubled. Block and unit are trimmed, but the
            ' document number is compared exactly as typed.
            MySql = " select *  from inadimplentes where empresa='" & ws_CodEMp & "' and bloco ='" & Replace(Trim(Me.TxtBlocoAc.Text), "'", "''") & "' and unidade ='" & Replace(Trim(Me.TxtAptoAC.Text), "'", "''") & "' and numdoc='" & Replace(Me.TxtDoctoAc.Text, "'", "''") & "'"
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            Try
                cmd.Connection.Open()
                MyDR2 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR2.HasRows Then
                    VerificarQteRegistros(MySql)
                    Cursor.Current = Cursors.WaitCursor
                    enviarAcordos()
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Documento Não Encontrado.", MsgBoxStyle.Critical)
                End If
            Catch ex As Exception
                MsgBox("Erro: " & Err.Description)
            End Try
        End If

        ' Only the connection currently held in Conexao is checked. Each section assigned a new
        ' one, so this closes at most the last of them.
        If Conexao.State = ConnectionState.Open Then
            Conexao.Close()
        End If

    End Sub

    ''' <summary>
    ''' Counts the rows a select will return by filling a throwaway DataSet through the shared
    ''' Conexao, then stores the count in TotalLinhas for the progress step. The query runs
    ''' separately from the reader the caller holds, so the two agree only if the table does not
    ''' change in between.
    ''' </summary>
    Sub VerificarQteRegistros(ByVal mysql As String)
        'Verifica quantos registros serão enviados para o Site
        Dim cmd As New OleDb.OleDbCommand(mysql, Conexao)
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(cmd)
        Dim myDataSet = New DataSet()
        da.Fill(myDataSet, "dsname")
        ' If the select fails, the exception reaches the caller's Catch, which shows a message,
        ' and the sender is not called.
        TotalLinhas = myDataSet.Tables("dsname").Rows.Count
    End Sub
    ''' <summary>
    ''' Converts the value to text first, so numbers and dates can be passed directly, then lets
    ''' MySqlHelper.EscapeString escape quotes and backslashes. The result must be placed between
    ''' single quotes in the SQL text, because no quotes are added here.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        'Prepara o valor para ser usado dentro de aspas nos comandos MySQL
        Return MySqlHelper.EscapeString("" & valor)
    End Function
    ''' <summary>
    ''' Copies the company rows in MyDR2 to the MySQL empresas table, one UPDATE per row keyed by
    ''' código. Nome and endereço are always written. Every other column joins the SET list only
    ''' when its local value is not null, so a local null leaves the remote value as it was.
    ''' </summary>
    Sub enviarEmpresas()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        ProgressBar1.Value = 10
        ProgressBar1.Refresh()
        MyConnection = New MySqlConnection
        ' The MySQL connection string is assembled from the settings read at the top of
        ' BtnEnviar_Click.
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";port=" & Porta & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            ' A failed open only shows a message. The loop still starts, the first ExecuteNonQuery
            ' then throws on the closed connection, and control ends in the Catch below.
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try

        Try
            ' MyDR2 is positioned before its first row when this starts, because the caller only
            ' checked HasRows. Each Read moves to the next company row.
            While MyDR2.Read
                MySql = " UPDATE empresas SET "
                MySql = MySql & "Nome ='" & TextoSql(Trim(MyDR2("Nome"))) & "'"
                MySql = MySql & ",endereço ='" & TextoSql(Trim(MyDR2("endereço"))) & "'"
                If Not IsDBNull(MyDR2("bairro")) Then
                    MySql = MySql & ",bairro ='" & TextoSql(Trim(MyDR2("bairro"))) & "'"
                End If
                If Not IsDBNull(MyDR2("cidade")) Then
                    MySql = MySql & ",cidade ='" & TextoSql(Trim(MyDR2("cidade"))) & "'"
                End If
                If Not IsDBNull(MyDR2("estado")) Then
                    MySql = MySql & ",estado ='" & TextoSql(Trim(MyDR2("estado"))) & "'"
                End If
                If Not IsDBNull(MyDR2("cep")) Then
                    MySql = MySql & ",cep ='" & TextoSql(Trim(MyDR2("cep"))) & "'"
                End If
                If Not IsDBNull(MyDR2("cnpj")) Then
                    MySql = MySql & ",cnpj ='" & TextoSql(Trim(MyDR2("cnpj"))) & "'"
                End If
                If Not IsDBNull(MyDR2("inscrição")) Then
                    MySql = MySql & ",inscrição ='" & TextoSql(Trim(MyDR2("inscrição"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Fone")) Then
                    MySql = MySql & ",Fone ='" & TextoSql(Trim(MyDR2("Fone"))) & "'"
                End If
                'sindico e zelador
                If Not IsDBNull(MyDR2("Sindico")) Then
                    MySql = MySql & ",Sindico ='" & TextoSql(Trim(MyDR2("Sindico"))) & "'"
                End If
                If Not IsDBNull(MyDR2("FoneSindico")) Then
                    MySql = MySql & ",FoneSindico ='" & TextoSql(Trim(MyDR2("FoneSindico"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Zelador")) Then
                    MySql = MySql & ",Zelador ='" & TextoSql(Trim(MyDR2("Zelador"))) & "'"
                End If
                If Not IsDBNull(MyDR2("FoneZelador")) Then
                    MySql = MySql & ",FoneZelador ='" & TextoSql(Trim(MyDR2("FoneZelador"))) & "'"
                End If
                'outros
                If Not IsDBNull(MyDR2("Obs")) Then
                    MySql = MySql & ",Obs ='" & TextoSql(Trim(MyDR2("Obs"))) & "'"
                End If
                'instruções
                If Not IsDBNull(MyDR2("BancoDeDados")) Then
                    MySql = MySql & ",BancoDeDados ='" & TextoSql(Trim(MyDR2("BancoDeDados"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Instrução1")) Then
                    MySql = MySql & ",Instrução1 ='" & TextoSql(Trim(MyDR2("Instrução1"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Instrução2")) Then
                    MySql = MySql & ",Instrução2 ='" & TextoSql(Trim(MyDR2("Instrução2"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Instrução3")) Then
                    MySql = MySql & ",Instrução3 ='" & TextoSql(Trim(MyDR2("Instrução3"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Instrução4")) Then
                    MySql = MySql & ",Instrução4 ='" & TextoSql(Trim(MyDR2("Instrução4"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Instrução5")) Then
                    MySql = MySql & ",Instrução5 ='" & TextoSql(Trim(MyDR2("Instrução5"))) & "'"
                End If
                'conta
                If Not IsDBNull(MyDR2("banco")) Then
                    MySql = MySql & ",banco ='" & TextoSql(Trim(MyDR2("banco"))) & "'"
                End If
                If Not IsDBNull(MyDR2("TipoUnidade")) Then
                    MySql = MySql & ",TipoUnidade ='" & TextoSql(Trim(MyDR2("TipoUnidade"))) & "'"
                End If
                If Not IsDBNull(MyDR2("Unidades")) Then
                    MySql = MySql & ",Unidades ='" & TextoSql(Trim(MyDR2("Unidades"))) & "'"
                End If

                ' The WHERE uses the local código. If no remote row has it, ExecuteNonQuery
                ' affects zero rows and no error is raised.
                MySql = MySql & " Where código='" & TextoSql(Trim(MyDR2("código"))) & "'"

                ' The same MySqlCommand is reused for every row; only its text changes.
                MyQuery.Connection = MyConnection
                MyQuery.CommandText = MySql
                MyQuery.ExecuteNonQuery()
                ProgressBar1.Value = 100 / TotalLinhas
                ProgressBar1.Refresh()
            End While
        Catch ex As Exception
            ' The first failing row stops the loop. Rows updated before it stay updated, because
            ' no transaction is used, and Finally still shows the completion message.
            MsgBox("Erro Atualizando Registro Empresas : " & MyDR2("Nome") & " - " & Err.Description)

        Finally
            MsgBox("Operação Concluída")
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the whole MySQL Indices table: it deletes every row, then inserts one row per local
    ''' índice in MyDR2's order. If the delete fails, the method returns before any insert and the
    ''' remote table keeps its rows. A failure during the inserts leaves the table partly filled.
    ''' </summary>
    Sub enviaríndices()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        ProgressBar1.Value = 10
        ProgressBar1.Refresh()
        MyConnection = New MySqlConnection
        MyConnection.ConnectionString = "Server=" & Servidor & ";Port=" & Porta & ";Database=" & NomeDoBanco & ";Uid=" & UsuarioSql & ";Pwd=" & senhaSQL

        Try
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
            ' Unlike most senders, a failed open ends the method here, before anything is deleted.
            Exit Sub
        End Try

        'Excluindo os índices e enviando do Zero
        Try
            MySql = " delete from Indices "
            MyQuery.Connection = MyConnection
            MyQuery.CommandText = MySql
            MyQuery.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Excluindo Índices. " & Err.Description)
            Exit Sub
        End Try
        Try
            ' The progress step per row is rounded to two places. For example, 8 rows give 12.5,
            ' while 6 rows give 16.67 and add up to 100.02 after the last row, which the clamp
            ' below trims to 100.
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            While MyDR2.Read
                ' All three values are quoted. The índice passes through TrocaPontoVirgula before
                ' escaping; ANO and mês are sent as read.
                MySql = " INSERT INTO Indices (Ano,Mes,indice) Values ('" & TextoSql(MyDR2("ANO")) & "','" & TextoSql(MyDR2("mês")) & "','" & TextoSql(TrocaPontoVirgula(MyDR2("índice"))) & "')"
                MyQuery.Connection = MyConnection
                MyQuery.CommandText = MySql
                MyQuery.ExecuteNonQuery()
                contador = contador + Incremento
                ' The clamp keeps the bar value at or below 100 despite the rounded step.
                If contador > 100 Then
                    contador = 100
                End If
                ProgressBar1.Value = contador
                ProgressBar1.Refresh()
            End While
        Catch ex As Exception
            ' The message includes the statement that failed, so the values involved are visible.
            MsgBox("Erro Atualizando Registro Índices : " & MySql & " - " & Err.Description)

        Finally
            MsgBox("Operação Concluída")
        End Try
    End Sub
    ''' <summary>
    ''' Sends each unit row in MyDR2 to the MySQL Unidades table. With ChkMoradorInc ticked it
    ''' INSERTs every column, replacing nulls with a blank, '0', 'F' or null depending on the
    ''' column. Otherwise it UPDATEs the row keyed by empresa, bloco and unidade, setting only
    ''' columns that are not null locally.
    ''' </summary>
    Sub enviarMoradores()

        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        MyConnection = New MySqlConnection
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";port=" & Porta & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try
        contador = 0
        Try
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            While MyDR2.Read
                ' The checkbox is read on every row, but it cannot change during the loop because
                ' the UI thread is busy running it.
                If ChkMoradorInc.Checked = True Then
                    ' The column list and the value list must stay in the same order. Each If/Else
                    ' below adds exactly one value, so a column added here needs a matching value
                    ' step.
                    MySql = " INSERT INTO Unidades ("
                    MySql = MySql & " Empresa,Bloco,Unidade,código,Pessoa,Morador,Endereço,bairro,cidade,cep,estado,Fone,Proprietário,PropEndereço,"
                    MySql = MySql & " PropCidade,PropBairro,PropCep,PropEstado,PropFone,ValorMensal,Desconto,DataDesconto,cpf,email,TipoCadastro,"
                    MySql = MySql & " vencimento,Acréscimo,Obs,Processo) values("
                    MySql = MySql & "'" & TextoSql(Trim(MyDR2("Empresa"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Bloco"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Unidade"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("código"))) & "'"
                    If Not IsDBNull(MyDR2("Pessoa")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Pessoa"))) & "'"
                    Else
                        ' A missing Pessoa is sent as 'F'.
                        MySql = MySql & ",'F'"
                    End If
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Morador"))) & "'"
                    If Not IsDBNull(MyDR2("Endereço")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Endereço"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("bairro")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("bairro"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("cidade")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("cidade"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("cep")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("cep"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("estado")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("estado"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("Fone")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Fone"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("Proprietário")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Proprietário"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("PropEndereço")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("PropEndereço"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("PropCidade")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("PropCidade"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("PropBairro")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("PropBairro"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("PropCep")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("PropCep"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("PropEstado")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("PropEstado"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("PropFone")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("PropFone"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("ValorMensal")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("ValorMensal"))) & "'"
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    If Not IsDBNull(MyDR2("Desconto")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Desconto"))) & "'"
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    If Not IsDBNull(MyDR2("DataDesconto")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("DataDesconto"))) & "'"
                    Else
                        ' Date columns get SQL null rather than a blank string when missing.
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("cpf")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("cpf"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("email")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("email"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("TipoCadastro")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("TipoCadastro"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("vencimento")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("vencimento"))) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("Acréscimo")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Acréscimo"))) & "'"
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    If Not IsDBNull(MyDR2("Obs")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Obs"))) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("Processo")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Processo"))) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If

                    MySql = MySql & ")"
                    contador = contador + Incremento
                    If contador > 100 Then
                        contador = 100
                    End If
                    ProgressBar1.Value = contador
                    ProgressBar1.Refresh()
                Else
                    ' Empresa, bloco, Unidade and código are rewritten, trimmed, with the same
                    ' values the WHERE matches on.
                    MySql = " UPDATE Unidades SET    "
                    MySql = MySql & "Empresa = '" & TextoSql(Trim(MyDR2("Empresa"))) & "'"
                    MySql = MySql & ",bloco = '" & TextoSql(Trim(MyDR2("bloco"))) & "'"
                    MySql = MySql & ",Unidade = '" & TextoSql(Trim(MyDR2("Unidade"))) & "'"
                    MySql = MySql & ",código = '" & TextoSql(Trim(MyDR2("código"))) & "'"
                    If Not IsDBNull(MyDR2("Pessoa")) Then
                        MySql = MySql & ",Pessoa = '" & TextoSql(Trim(MyDR2("Pessoa"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Morador")) Then
                        MySql = MySql & ",Morador = '" & TextoSql(Trim(MyDR2("Morador"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Endereço")) Then
                        MySql = MySql & ",Endereço = '" & TextoSql(Trim(MyDR2("Endereço"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("bairro")) Then
                        MySql = MySql & ",bairro = '" & TextoSql(Trim(MyDR2("bairro"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("cidade")) Then
                        MySql = MySql & ",cidade = '" & TextoSql(Trim(MyDR2("cidade"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("cep")) Then
                        MySql = MySql & ",cep = '" & TextoSql(Trim(MyDR2("cep"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("estado")) Then
                        MySql = MySql & ",estado = '" & TextoSql(Trim(MyDR2("estado"))) & "'"
                    End If

                    If Not IsDBNull(MyDR2("Fone")) Then
                        MySql = MySql & ",Fone = '" & TextoSql(Trim(MyDR2("Fone"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Proprietário")) Then
                        MySql = MySql & ",Proprietário = '" & TextoSql(Trim(MyDR2("Proprietário"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("PropEndereço")) Then
                        MySql = MySql & ",PropEndereço = '" & TextoSql(Trim(MyDR2("PropEndereço"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("PropCidade")) Then
                        MySql = MySql & ",PropCidade = '" & TextoSql(Trim(MyDR2("PropCidade"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("PropBairro")) Then
                        MySql = MySql & ",PropBairro = '" & TextoSql(Trim(MyDR2("PropBairro"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("PropCep")) Then
                        MySql = MySql & ",PropCep = '" & TextoSql(Trim(MyDR2("PropCep"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("PropEstado")) Then
                        MySql = MySql & ",PropEstado = '" & TextoSql(Trim(MyDR2("PropEstado"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("PropFone")) Then
                        MySql = MySql & ",PropFone = '" & TextoSql(Trim(MyDR2("PropFone"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("ValorMensal")) Then
                        MySql = MySql & ",ValorMensal = '" & TextoSql(Trim(MyDR2("ValorMensal"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Desconto")) Then
                        MySql = MySql & ",Desconto = '" & TextoSql(Trim(MyDR2("Desconto"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("DataDesconto")) Then
                        MySql = MySql & ",DataDesconto = '" & TextoSql(Trim(MyDR2("DataDesconto"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("cpf")) Then
                        MySql = MySql & ",cpf = '" & TextoSql(Trim(MyDR2("cpf"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("email")) Then
                        MySql = MySql & ",email = '" & TextoSql(Trim(MyDR2("email"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("TipoCadastro")) Then
                        MySql = MySql & ",TipoCadastro = '" & TextoSql(Trim(MyDR2("TipoCadastro"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("vencimento")) Then
                        MySql = MySql & ",vencimento = '" & TextoSql(Trim(MyDR2("vencimento"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Acréscimo")) Then
                        MySql = MySql & ",Acréscimo = '" & TextoSql(Trim(MyDR2("Acréscimo"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Obs")) Then
                        MySql = MySql & ",Obs = '" & TextoSql(Trim(MyDR2("Obs"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Processo")) Then
                        MySql = MySql & ",Processo = '" & TextoSql(Trim(MyDR2("Processo"))) & "'"
                    End If
                    ' The WHERE uses the untrimmed values, while the SET clause trims them.
                    MySql = MySql & " Where empresa='" & TextoSql(MyDR2("empresa")) & "'"
                    MySql = MySql & " and  bloco='" & TextoSql(MyDR2("bloco")) & "'"
                    MySql = MySql & " and  unidade='" & TextoSql(MyDR2("unidade")) & "'"
                End If
                ' Insert and update statements run through the same reused command.
                MyQuery.Connection = MyConnection
                MyQuery.CommandText = MySql
                MyQuery.ExecuteNonQuery()
                contador = contador + Incremento
                If contador > 100 Then
                    contador = 100
                End If
                ProgressBar1.Value = contador
                ProgressBar1.Refresh()
            End While
        Catch ex As MySqlException
            ' Only MySqlException is caught here. Finally shows TotalLinhas as the count and
            ' disposes the MySQL connection.
            MsgBox("Erro Atualizando Registro Moradores : " & MyDR2("Empresa") & " - " & MyDR2("bloco") & " - " & MyDR2("unidade") & " - " & Err.Description)
        Finally
            MsgBox("Operação Concluída, Foram Enviados: " & TotalLinhas & " Registros.")
            MyConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sends each unit row in MyDR2 to the site's TbMorador table. With ChkMoradorInc ticked it
    ''' INSERTs a full resident row. Otherwise it UPDATEs the resident found by condominium code,
    ''' block and apartment, changing the name and any column that is not null locally. Progress
    ''' advances once per row.
    ''' </summary>
    Sub enviarMoradoresParaTbMorador()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        MyConnection = New MySqlConnection
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";port=" & Porta & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try
        contador = 0
        Try
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            While MyDR2.Read
                ' Insert or update is chosen per row by ChkMoradorInc, as in enviarMoradores.
                If ChkMoradorInc.Checked = True Then
                    MySql = "INSERT INTO TbMorador (CodMorador, CodCondominio, NomeMorador,"
                    MySql = MySql & " CpfMorador, EndMorador, BairroMorador, CidadeMorador, CepMorador, UfMorador, EmailMorador,"
                    MySql = MySql & " ObsMorador, BoletoImpresso, Ativo, Senha, Bloco, Apartamento, NiveldeAcesso,telefone)"
                    MySql = MySql & " VALUES ("
                    ' CodMorador comes from the local códigoNoSite. When that is missing, the
                    ' unquoted number 0 is written in its place.
                    If Not IsDBNull(MyDR2("códigoNoSite")) Then
                        MySql = MySql & "'" & TextoSql(Trim(MyDR2("códigoNoSite"))) & "'"
                    Else
                        MySql = MySql & 0
                    End If
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("empresa"))) & "'"
                    If Not IsDBNull(MyDR2("morador")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("morador"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("cpf")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("cpf"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("Endereço")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Endereço"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("bairro")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("bairro"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("cidade")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("cidade"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("cep")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("cep"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("estado")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("estado"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("email")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("email"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("Obs")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Obs"))) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    ' BoletoImpresso is written from emitirboleto: True gives '1', False gives
                    ' '0', and null gives the unquoted 0.
                    If Not IsDBNull(MyDR2("emitirboleto")) Then
                        If MyDR2("emitirboleto") = True Then
                            MySql = MySql & ",'1'"
                        Else
                            MySql = MySql & ",'0'"
                        End If
                    Else
                        MySql = MySql & ",0"
                    End If
                    ' Ativo is written as a single blank.
                    MySql = MySql & ",' '"
                    If Not IsDBNull(MyDR2("senha")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("senha"))) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("bloco")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("bloco"))) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("Unidade")) Then
                        ' The closing quote of the apartment value is appended by the step below,
                        ' together with NiveldeAcesso.
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("unidade"))) & ""
                    Else
                        MySql = MySql & ",null"
                    End If
                    ' NiveldeAcesso is always 1 for inserted residents.
                    MySql = MySql & "',1"
                    If Not IsDBNull(MyDR2("fone")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("fone"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    MySql = MySql & ")"
                Else
                    ' The update always sets NomeMorador; the other columns follow the not-null
                    ' rule.
                    MySql = " UPDATE TbMorador SET "
                    MySql = MySql & "NomeMorador ='" & TextoSql(Trim(MyDR2("Morador"))) & "'"
                    If Not IsDBNull(MyDR2("Endereço")) Then
                        MySql = MySql & ",EndMorador = '" & TextoSql(Trim(MyDR2("Endereço"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("bairro")) Then
                        MySql = MySql & ",bairroMorador = '" & TextoSql(Trim(MyDR2("bairro"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("cidade")) Then
                        MySql = MySql & ",cidadeMorador = '" & TextoSql(Trim(MyDR2("cidade"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("cep")) Then
                        MySql = MySql & ",cepMorador = '" & TextoSql(Trim(MyDR2("cep"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("estado")) Then
                        MySql = MySql & ",UFMorador = '" & TextoSql(Trim(MyDR2("estado"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("Fone")) Then
                        MySql = MySql & ",telefone = '" & TextoSql(Trim(MyDR2("Fone"))) & "'"
                    End If
                    If Not IsDBNull(MyDR2("cpf")) Then
                        MySql = MySql & ",cpfMorador = '" & TextoSql(Trim(MyDR2("cpf"))) & " '"
                    End If
                    If Not IsDBNull(MyDR2("email")) Then
                        MySql = MySql & ",emailMorador = '" & TextoSql(Trim(MyDR2("email"))) & " '"
                    End If
                    If Not IsDBNull(MyDR2("Obs")) Then
                        MySql = MySql & ",ObsMorador = '" & TextoSql(Trim(MyDR2("Obs"))) & " '"
                    End If
                    ' Residents are found by CodCondominio, bloco and apartamento, all trimmed,
                    ' not by CodMorador.
                    MySql = MySql & " where CodCondominio = '" & TextoSql(Trim(MyDR2("Empresa"))) & "'"
                    MySql = MySql & " and bloco = '" & TextoSql(Trim(MyDR2("bloco"))) & "'"
                    MySql = MySql & " and apartamento = '" & TextoSql(Trim(MyDR2("Unidade"))) & "'"
                End If
                MyQuery.Connection = MyConnection
                MyQuery.CommandText = MySql
                MyQuery.ExecuteNonQuery()
                contador = contador + Incremento
                If contador > 100 Then
                    contador = 100
                End If
                ProgressBar1.Value = contador
                ProgressBar1.Refresh()

            End While

        Catch ex As MySqlException
            MsgBox("Erro Atualizando Registro Moradores : " & MyDR2("Empresa") & " - " & MyDR2("bloco") & " - " & MyDR2("unidade") & " - " & Err.Description)
        Finally
            MsgBox("Operação Concluída")
            MyConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Gives every unit in MyDR2 a new password from GerarSenhasTodos and stores it in the local
    ''' Unidades table through OleDb, keyed by empresa, bloco and unidade. Nothing goes to MySQL
    ''' here; EnviarSenhas later hashes these local values for TbMorador.
    ''' </summary>
    Sub GerarSenhas()
        contador = 0
        Try
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            ' Conexao gets its own connection for the UPDATEs, because the reader in MyDR2 still
            ' occupies the connection it was opened on.
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            While MyDR2.Read
                ' GerarSenhasTodos is called once per unit, so each unit receives its own value.
                NovaSenha = GerarSenhasTodos()
                MySql = " UPDATE Unidades SET senha ='" & NovaSenha & "'"
                MySql = MySql & " Where empresa='" & MyDR2("empresa") & "'"
                MySql = MySql & " and  bloco='" & Trim(MyDR2("bloco")) & "'"
                MySql = MySql & " and  unidade='" & Trim(MyDR2("unidade")) & "'"
                cmd = New OleDb.OleDbCommand(MySql, Conexao)
                cmd.ExecuteNonQuery()

                contador = contador + Incremento
                If contador > 100 Then
                    contador = 100
                End If
                ProgressBar1.Value = contador
                ProgressBar1.Refresh()
                ' Waits five seconds after each unit on the UI thread, so the form stays
                ' unresponsive: 20 units take at least 100 seconds.
                System.Threading.Thread.Sleep(5000)
            End While
        Catch ex As MySqlException
            MsgBox("Erro Gerando Senha para Moradores : " & MyDR2("Empresa") & " - " & MyDR2("bloco") & " - " & MyDR2("unidade") & " - " & Err.Description)
        Finally
            MsgBox("Operação Concluída")
            Conexao.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Hashes each local password in MyDR2 with MD5 and writes the hash to TbMorador.senha on
    ''' MySQL. The resident is matched by CodCondominio and by CodMorador equal to the local
    ''' códigoNoSite. The plain password stays in the local table, where EnviarSenhasMoradores reads
    ''' it for the e-mails.
    ''' </summary>
    Sub EnviarSenhas()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        MyConnection = New MySqlConnection
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";port=" & Porta & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try
        contador = 0
        Try
            ' Guards the division. With a zero count, the shared step keeps whatever value it
            ' already held.
            If TotalLinhas > 0 Then
                Incremento = Math.Round((100 / TotalLinhas), 2)
            End If
            contador = 0
            While MyDR2.Read
                ' The password's ASCII bytes go through MD5, which gives 16 bytes. Characters
                ' outside ASCII are replaced by '?' before hashing.
                Dim md5Hash As MD5 = MD5.Create()
                Dim bytes As Byte() = Encoding.ASCII.GetBytes(MyDR2("senha"))
                Dim hash As Byte() = md5Hash.ComputeHash(bytes)
                Dim sb As New StringBuilder()
                For i As Integer = 0 To hash.Length - 1
                    ' "X2" writes each byte as two upper-case hex digits, so a byte of 10 becomes
                    ' "0A" and the stored hash is always 32 characters long.
                    sb.Append(hash(i).ToString("X2"))
                Next
                NovaSenha = sb.ToString()
                ' NovaSenha holds only hex digits here, so it is written without TextoSql.
                MySql = " UPDATE TbMorador SET senha ='" & NovaSenha & "'"
                MySql = MySql & " where CodCondominio='" & TextoSql(MyDR2("empresa")) & "'"
                MySql = MySql & " and  Codmorador='" & TextoSql(MyDR2("códigoNoSite")) & "'"


                MyQuery.Connection = MyConnection
                MyQuery.CommandText = MySql
                MyQuery.ExecuteNonQuery()

                contador = contador + Incremento
                If contador > 100 Then
                    contador = 100
                End If
                ProgressBar1.Value = contador
                ProgressBar1.Refresh()
                ' Each unit is followed by a two-second pause, also on the UI thread.
                System.Threading.Thread.Sleep(2000)
            End While

        Catch ex As MySqlException
            MsgBox("Erro Gerando Senha para Moradores : " & MyDR2("Empresa") & " - " & MyDR2("bloco") & " - " & MyDR2("unidade") & " - " & Err.Description)
        Finally
            MsgBox("Operação Concluída")
            Conexao.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' E-mails each unit in MyDR2 its name, block, apartment and local password, together with
    ''' fixed access instructions. It calls the Email class with the row's address and the trimmed
    ''' text of ComboCondominios. One e-mail is sent per row, two seconds apart, with the progress
    ''' bar advanced after each.
    ''' </summary>
    Sub EnviarSenhasMoradores()
        Dim Mensagem As String
        Dim condomínio As String

        Try
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            condomínio = ComboCondominios.Text

            ' Only MySqlException is caught below. Any other exception from EnviaEmail leaves the
            ' loop, runs Finally and reaches the Catch in BtnEnviar_Click.
            While MyDR2.Read
                Mensagem = "Prezado Condômino,"
                Mensagem = Mensagem & "Nome:     " & MyDR2("Morador")
                Mensagem = Mensagem & "Bloco  : " & MyDR2("bloco")
                Mensagem = Mensagem & "Apto   : " & MyDR2("unidade")
                ' The password is the plain value stored locally, not the hash that EnviarSenhas
                ' writes to TbMorador.
                Mensagem = Mensagem & "Senha : " & MyDR2("senha")
                Mensagem = Mensagem & ""
                Mensagem = Mensagem & "Informamos que a partir de 01/10/2015, estará disponível no site da ALLETIX, a visualização de documentos do condomínio, e segunda via de boletos;"
                Mensagem = Mensagem & "Para acessar este serviço, basta acessar o site www.portal-morador.example, clicar no botão 'Sistema' , informar os números de seu bloco, apartamento e senha de acesso informado acima, "
                Mensagem = Mensagem & "em seguida clicar no botão <Entrar> "
                Mensagem = Mensagem & "Clicar no botão 'Boletos' e 'Boletos em Aberto' e Selecionar qual deseja imprimir"
                Mensagem = Mensagem & "Em caso de dúvidas, favor entrar em contato com a Administradora."
                Mensagem = Mensagem & ""
                Mensagem = Mensagem & "5555-0100 / 95555-0100"
                Dim Mensa As New Email
                ' The recipient address comes straight from the row's email column.
                Mensa.EnviaEmail(MyDR2("email"), Trim(condomínio), Trim(Mensagem), "", "")
                contador = contador + Incremento
                If contador > 100 Then
                    contador = 100
                End If
                ProgressBar1.Value = contador
                ProgressBar1.Refresh()
                System.Threading.Thread.Sleep(2000)
            End While
        Catch ex As MySqlException
            MsgBox("Erro Enviando Email para Moradores : " & MyDR2("Empresa") & " - " & MyDR2("bloco") & " - " & MyDR2("unidade") & " - " & Err.Description)
        Finally
            MsgBox("Operação Concluída")
            Conexao.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Sends each boleto in MyDR2 to the MySQL Boletos table. It inserts when ChkBoletosInc is
    ''' ticked and otherwise updates the row keyed by empresa, bloco, unidade and numdoc.
    ''' </summary>
    Sub enviarBoletos()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        MyConnection = New MySqlConnection
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try

        Try
            ' This is the same rounded progress step as in the other senders.
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            While MyDR2.Read
                If ChkBoletosInc.Checked = True Then
                    MySql = " INSERT INTO Boletos ("
                    MySql = MySql & "Empresa,NumDoc,bloco,Unidade,Morador,Vencto,Valor,DataPagto,Valorpago,Encargos,"
                    MySql = MySql & "TipoLiquidação,Ocorrências,ValorCorrigido)"
                    MySql = MySql & "Values ("
                    MySql = MySql & "'" & TextoSql(Trim(MyDR2("Empresa"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("NumDoc"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Bloco"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Unidade"))) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Morador"))) & "'"
                    If Not IsDBNull(MyDR2("Vencto")) Then
                        ' Turns the date's text, read as dd/mm/yyyy, into yyyy/mm/dd for MySQL.
                        ' Only the first ten characters are used, so a trailing time part is
                        ' dropped.
                        MySql = MySql & ",'" & TextoSql(Mid(MyDR2("Vencto"), 7, 4) & "/" & Mid(MyDR2("Vencto"), 4, 2) & "/" & Mid(MyDR2("Vencto"), 1, 2)) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    ' Money values pass through TrocaPontoVirgula before escaping.
                    MySql = MySql & ",'" & TextoSql(TrocaPontoVirgula(MyDR2("Valor"))) & "'"
                    If Not IsDBNull(MyDR2("DataPagto")) Then
                        MySql = MySql & ",'" & TextoSql(Mid(MyDR2("DataPagto"), 7, 4) & "/" & Mid(MyDR2("DataPagto"), 4, 2) & "/" & Mid(MyDR2("DataPagto"), 1, 2)) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("Valorpago")) Then
                        MySql = MySql & ",'" & TextoSql(TrocaPontoVirgula(MyDR2("Valorpago"))) & "'"
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    If Not IsDBNull(MyDR2("Encargos")) Then
                        MySql = MySql & ",'" & TextoSql(TrocaPontoVirgula(MyDR2("Encargos"))) & "'"
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    If Not IsDBNull(MyDR2("TipoLiquidação")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("TipoLiquidação"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("Ocorrências")) Then
                        MySql = MySql & ",'" & TextoSql(Trim(MyDR2("Ocorrências"))) & "'"
                    Else
                        MySql = MySql & ",' '"
                    End If
                    If Not IsDBNull(MyDR2("ValorCorrigido")) Then
                        MySql = MySql & ",'" & TextoSql(TrocaPontoVirgula(MyDR2("ValorCorrigido"))) & "'"
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    MySql = MySql & ")"
                    contador = contador + Incremento
                    If contador > 100 Then
                        contador = 100
                    End If
                    ProgressBar1.Value = contador
                    ProgressBar1.Refresh()
                Else
                    ' In update mode, values are sent as TextoSql renders them, without the date
                    ' and number conversions used for inserts.
                    MySql = " UPDATE Boletos SET    "
                    MySql = MySql & "Morador ='" & TextoSql(MyDR2("Morador")) & "'"
                    MySql = MySql & ",Vencto ='" & TextoSql(MyDR2("Vencto")) & "'"
                    MySql = MySql & ",Valor ='" & TextoSql(MyDR2("Valor")) & "'"
                    MySql = MySql & ",DataPagto ='" & TextoSql(MyDR2("DataPagto")) & "'"
                    MySql = MySql & ",Valorpago ='" & TextoSql(MyDR2("Valorpago")) & "'"
                    MySql = MySql & ",Encargos ='" & TextoSql(MyDR2("Encargos")) & "'"
                    MySql = MySql & ",TipoLiquidação ='" & TextoSql(MyDR2("TipoLiquidação")) & "'"
                    MySql = MySql & ",Ocorrências ='" & TextoSql(MyDR2("Ocorrências")) & "'"
                    MySql = MySql & ",ValorCorrigido ='" & TextoSql(MyDR2("ValorCorrigido")) & "'"
                    MySql = MySql & " where empresa ='" & TextoSql(MyDR2("empresa")) & "'"
                    MySql = MySql & " and bloco ='" & TextoSql(MyDR2("bloco")) & "'"
                    MySql = MySql & " and unidade ='" & TextoSql(MyDR2("unidade")) & "'"
                    MySql = MySql & " and numdoc ='" & TextoSql(MyDR2("numdoc")) & "'"
                    contador = contador + Incremento
                    If contador > 100 Then
                        contador = 100
                    End If
                    ProgressBar1.Value = contador
                    ProgressBar1.Refresh()
                End If
                ' Each boleto's statement has its own Try, so a failing boleto shows a message and
                ' the loop moves on to the next one.
                Try

                    MyQuery.Connection = MyConnection
                    MyQuery.CommandText = MySql
                    MyQuery.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro Enviando Boleto: " & Err.Description)
                End Try

            End While

        Catch ex As MySqlException
            MsgBox("Erro Atualizando Registro Boletos : " & MyDR2("Empresa") & " - " & MyDR2("numdoc") & " - " & Err.Description)
        Finally
            MsgBox("Operação Concluída")
            MyConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sends the boletos in MyDR2 to the site's TbFatura table, first looking up each row's
    ''' resident site code in the local unidades table. In insert mode, consecutive rows of the same
    ''' unit become one invoice holding their summed value. The pending INSERT is rebuilt on every
    ''' row but only run when the unit changes, plus once after the loop. In update mode, each row's
    ''' UPDATE runs at once.
    ''' </summary>
    Sub enviarBoletosTbFatura()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        Dim cod As String = ""
        Dim Doc As String = ""
        Dim valor As Decimal = 0
        Dim Ocorrência As String = ""
        'Responsável pela conexao ao banco de dados
        MyConnection = New MySqlConnection
        ' The open-and-close here only checks that MySQL is reachable. Each later statement opens
        ' the connection if it is closed and closes it after running.
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";port=" & Porta & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            If MyConnection.State = ConnectionState.Closed Then
                MyConnection.Open()
            End If
            MyConnection.Close()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try
        ' A separate OleDb connection serves the per-row code lookups, since MyDR2 still holds its
        ' own.
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        Try
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            While MyDR2.Read
                ' cod holds the unit of the group being summed; it starts as the first row's unit.
                If Trim(cod) = "" Then
                    cod = MyDR2("unidade")
                End If
                'ROTINA PARA BUSCAR CÓDIGO DO MORADOR
                If ws_tipoUnidade = "1" Then
                    ' With unit type "1", a 0 is prefixed to the block; otherwise it is prefixed
                    ' to the unit. Block 5, for example, is searched as "05", so only local rows
                    ' stored with that leading zero match.
                    Sql = " select *  from unidades where empresa='" & Trim(MyDR2("Empresa")) & "' " & _
                        "and bloco='0" & Trim(MyDR2("bloco")) & "'" & _
                        " and unidade='" & Trim(MyDR2("unidade")) & "'"
                Else
                    Sql = " select *  from unidades where empresa='" & Trim(MyDR2("Empresa")) & "' " & _
                        "and bloco='" & Trim(MyDR2("bloco")) & "'" & _
                        " and unidade='0" & Trim(MyDR2("unidade")) & "'"
                End If
                cmd = New OleDb.OleDbCommand(Sql, Conexao)
                ' A unit without a site code gets none, not the previous row's.
                CódigoMorador = 0
                Try
                    ' The lookup reader is never closed, so Conexao stays open until the explicit
                    ' Close after this block. That Close must run before the next row's Open,
                    ' which would fail on an already open connection.
                    cmd.Connection.Open()
                    MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                    ' Only the first matching unit is used.
                    If MyDR.Read Then
                        CódigoMorador = MyDR("códigonosite")
                    Else
                        ' The row is still sent, with CodMorador 0.
                        MsgBox("Atenção, Código Site Inválido: " & MyDR2("empresa") & " " & MyDR2("bloco") & " " & MyDR2("unidade"))
                    End If
                Catch ex As Exception
                    MsgBox("Erro: " & Err.Description)
                End Try
                'fim da Rotina
                Conexao.Close()
                If ChkBoletosInc.Checked = True Then
                    ' Worked example: unit 101 with values 100 and 50, then unit 102 with 30. The
                    ' first two rows add to valor (100, then 150) and rebuild the pending INSERT.
                    ' The third row finds a new unit, runs the pending INSERT for 150 with the
                    ' second row's document number, and starts a new pending INSERT for 30, which
                    ' the statement after the loop sends.
                    If Trim(cod) = Trim(MyDR2("unidade")) Then
                        valor = valor + MyDR2("valor")
                        If Not IsDBNull(MyDR2("Ocorrências")) Then
                            Ocorrência = MyDR2("ocorrências") & " R$ " & FormatNumber(valor, 2) & " "
                        End If
                        MySql = " INSERT INTO TbFatura (CodMorador,NumDocumento,ValorBoleto,Emissao,Vencimento,Pagamento,Pago) "
                        MySql = MySql & " values ('" & TextoSql(CódigoMorador) & "','"
                        ' NumDocumento keeps only the first nine characters of the trimmed
                        ' document number; update mode matches on the same nine.
                        MySql = MySql & TextoSql(Mid(Trim(MyDR2("NumDoc")), 1, 9)) & "','"
                        MySql = MySql & TextoSql(TrocaPontoVirgula(valor)) & "','"
                        ' Emissão is today's date, cut from its dd/mm/yyyy text form into
                        ' yyyy/mm/dd.
                        MySql = MySql & Mid(Today, 7, 4) & "/" & Mid(Today, 4, 2) & "/" & Mid(Today, 1, 2) & "',"
                        If Not IsDBNull(MyDR2("Vencto")) Then
                            MySql = MySql & "'" & TextoSql(Mid(MyDR2("Vencto"), 7, 4) & "/" & Mid(MyDR2("Vencto"), 4, 2) & "/" & Mid(MyDR2("Vencto"), 1, 2)) & "'"
                        Else
                            MySql = MySql & "null"
                        End If
                        ' A payment date marks the invoice as paid with Pago 1. Without one,
                        ' Pagamento is null and Pago is 0.
                        If Not IsDBNull(MyDR2("DataPagto")) Then
                            MySql = MySql & ",'" & TextoSql(Mid(MyDR2("DataPagto"), 7, 4) & "/" & Mid(MyDR2("DataPagto"), 4, 2) & "/" & Mid(MyDR2("DataPagto"), 1, 2)) & "'"
                            MySql = MySql & ",1"
                        Else
                            MySql = MySql & ",null"
                            MySql = MySql & ",0"
                        End If
                        MySql = MySql & ")"
                    Else
                        'Enviar o Boleto
                        Try
                            ' Runs the previous unit's pending statement before the current row
                            ' starts the new group.
                            If MyConnection.State = ConnectionState.Closed Then
                                MyConnection.Open()
                            End If
                            MyQuery.Connection = MyConnection
                            MyQuery.CommandText = MySql
                            MyQuery.ExecuteNonQuery()
                            ' The connection is closed after each statement; the next statement
                            ' reopens it.
                            MyConnection.Close()

                            'Inicializa as Variáveis
                            valor = 0
                            valor = valor + MyDR2("valor")
                            If Not IsDBNull(MyDR2("Ocorrências")) Then
                                Ocorrência = MyDR2("ocorrências") & " R$ " & FormatNumber(valor, 2) & " "
                            End If
                            MySql = " INSERT INTO TbFatura (CodMorador,NumDocumento,ValorBoleto,Emissao,Vencimento,Pagamento,Pago) "
                            MySql = MySql & " values ('" & TextoSql(CódigoMorador) & "','"
                            MySql = MySql & TextoSql(Mid(Trim(MyDR2("NumDoc")), 1, 9)) & "','"
                            MySql = MySql & TextoSql(TrocaPontoVirgula(valor)) & "','"
                            MySql = MySql & Mid(Today, 7, 4) & "/" & Mid(Today, 4, 2) & "/" & Mid(Today, 1, 2) & "',"
                            If Not IsDBNull(MyDR2("Vencto")) Then
                                MySql = MySql & "'" & TextoSql(Mid(MyDR2("Vencto"), 7, 4) & "/" & Mid(MyDR2("Vencto"), 4, 2) & "/" & Mid(MyDR2("Vencto"), 1, 2)) & "'"
                            Else
                                MySql = MySql & "null"
                            End If
                            If Not IsDBNull(MyDR2("DataPagto")) Then
                                MySql = MySql & ",'" & TextoSql(Mid(MyDR2("DataPagto"), 7, 4) & "/" & Mid(MyDR2("DataPagto"), 4, 2) & "/" & Mid(MyDR2("DataPagto"), 1, 2)) & "'"
                                MySql = MySql & ",1"
                            Else
                                MySql = MySql & ",null"
                                MySql = MySql & ",0"
                            End If
                            MySql = MySql & ")"
                            ' The current row becomes the start of the next group.
                            cod = MyDR2("unidade")
                            valor = MyDR2("valor")
                        Catch ex As Exception
                            MsgBox("Erro Enviando Boleto: " & Err.Description)
                        End Try
                        ' valor is reset to this row's value, so the next row of the same unit
                        ' adds onto it.
                        valor = MyDR2("valor")
                        contador = contador + Incremento
                        If contador > 100 Then
                            contador = 100
                        End If
                        ProgressBar1.Value = contador
                        ProgressBar1.Refresh()
                    End If
                Else
                    ' In update mode, the row is located by site code and the nine-character
                    ' document number. Pago is set to '1' only when a payment date exists and is
                    ' never set back.
                    MySql = " UPDATE TbFatura SET    "
                    MySql = MySql & " numdocumento ='" & TextoSql(MyDR2("numdoc")) & "'"
                    MySql = MySql & ", Pagamento ='" & TextoSql(MyDR2("DataPagto")) & "'"
                    MySql = MySql & ", Vencimento ='" & TextoSql(MyDR2("vencto")) & "'"
                    MySql = MySql & ", ValorBoleto ='" & TextoSql(MyDR2("Valor")) & "'"
                    If Not IsDBNull(MyDR2("datapagto")) Then
                        MySql = MySql & ",Pago='1' "
                    End If
                    ' When the lookup found nothing, CódigoMorador is 0, so this WHERE looks for
                    ' CodMorador '0'.
                    MySql = MySql & " where CodMorador ='" & TextoSql(CódigoMorador) & "'"
                    MySql = MySql & " and NumDocumento ='" & TextoSql(Mid(Trim(MyDR2("NumDoc")), 1, 9)) & "'"
                    contador = contador + Incremento
                    If contador > 100 Then
                        contador = 100
                    End If
                    ProgressBar1.Value = contador
                    ProgressBar1.Refresh()
                    Try

                        If MyConnection.State = ConnectionState.Closed Then
                            MyConnection.Open()
                        End If
                        MyQuery.Connection = MyConnection
                        MyQuery.CommandText = MySql
                        MyQuery.ExecuteNonQuery()
                        MyConnection.Close()
                    Catch ex As Exception
                        MsgBox("Erro Enviando Boleto: " & Err.Description)
                    End Try
                End If
            End While
            'ENVIA O ÚLTIMO BOLETO PORQUE SAIU DO LOOP SEM ENVIAR.
            Try

                ' The last group's pending INSERT is only sent here. Whatever MySql holds at the
                ' end of the loop is executed, so in update mode the last row's UPDATE runs a
                ' second time.
                If MyConnection.State = ConnectionState.Closed Then
                    MyConnection.Open()
                End If
                MyQuery.Connection = MyConnection
                MyQuery.CommandText = MySql
                MyQuery.ExecuteNonQuery()
                MyConnection.Close()
            Catch ex As Exception
                MsgBox("Erro durante envio de Boleto(Finalizando) " + Err.Description)
            End Try

        Catch ex As MySqlException
            ' Finally always runs, closing and disposing the MySQL connection even after an error.
            MsgBox("Erro Atualizando Registro Boletos : " & MyDR2("Empresa") & " - " & MyDR2("numdoc") & " - " & CódigoMorador & " " & Err.Description)
        Finally
            MsgBox("Operação Concluída, Foram Enviados: " & TotalLinhas & " Registros.")
            MyConnection.Close()
            MyConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the agreements selected in BtnEnviar_Click. With ChkAcordosInc ticked, each row
    ''' becomes a TbFatura invoice for the resident whose site code is looked up in the local
    ''' unidades table. Otherwise the row is written as an UPDATE to the Boletos table, keyed by
    ''' empresa, bloco, unidade and numdoc.
    ''' </summary>
    Sub enviarAcordos()
        Dim MyConnection As New MySqlConnection
        Dim MyQuery As New MySqlCommand

        MyConnection = New MySqlConnection
        MyConnection.ConnectionString = "server=" & Servidor & ";user id=" & UsuarioSql & ";password=" & senhaSQL & ";database=" & NomeDoBanco
        Try
            MyConnection.Open()
        Catch ex As Exception
            MsgBox("Erro de leitura no banco de dados : " & Err.Description)
        End Try
        Try
            Incremento = Math.Round((100 / TotalLinhas), 2)
            contador = 0
            ' Every statement runs on the single MySQL connection opened above.
            While MyDR2.Read
                If ChkAcordosInc.Checked = True Then
                    Conexao = New OleDb.OleDbConnection(ConnectionString)
                    ' Here only the block gets the leading 0 for unit type "1". The unit is used
                    ' unchanged in both cases, unlike the lookup in enviarBoletosTbFatura.
                    If ws_tipoUnidade = "1" Then
                        MySql = " select *  from unidades where empresa='" & Trim(MyDR2("Empresa")) & "' " & _
                            "and bloco='0" & Trim(MyDR2("bloco")) & "'" & _
                            " and unidade='" & Trim(MyDR2("unidade")) & "'"
                    Else
                        MySql = " select *  from unidades where empresa='" & Trim(MyDR2("Empresa")) & "' " & _
                            "and bloco='" & Trim(MyDR2("bloco")) & "'" & _
                            " and unidade='" & Trim(MyDR2("unidade")) & "'"
                    End If
                    cmd = New OleDb.OleDbCommand(MySql, Conexao)
                    CódigoMorador = 0
                    Try
                        cmd.Connection.Open()
                        MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                        If MyDR.Read Then
                            CódigoMorador = MyDR("códigonosite")
                        Else
                            MsgBox("Atenção, Código Site Inválido: " & MyDR2("empresa") & " " & MyDR2("bloco") & " " & MyDR2("unidade"))
                        End If
                    Catch ex As Exception
                        MsgBox("Erro: " & Err.Description)
                    End Try

                    ' The document number is sent whole here, not cut to nine characters as in
                    ' enviarBoletosTbFatura.
                    MySql = " INSERT INTO TbFatura (CodMorador,NumDocumento,ValorBoleto,Emissao,Vencimento,Pagamento,Pago) "
                    MySql = MySql & " values ('" & TextoSql(CódigoMorador) & "'"
                    MySql = MySql & ",'" & TextoSql(Trim(MyDR2("NumDoc"))) & "'"
                    MySql = MySql & ",'" & TextoSql(TrocaPontoVirgula(MyDR2("Valor"))) & "'"
                    ' Emissão is today's date, written only when the agreement has a due date;
                    ' otherwise it is null.
                    If Not IsDBNull(MyDR2("vencimento")) Then
                        MySql = MySql & ",'" & Mid(Today, 7, 4) & "/" & Mid(Today, 4, 2) & "/" & Mid(Today, 1, 2) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("vencimento")) Then
                        MySql = MySql & ",'" & TextoSql(Mid(MyDR2("vencimento"), 7, 4) & "/" & Mid(MyDR2("vencimento"), 4, 2) & "/" & Mid(MyDR2("vencimento"), 1, 2)) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    If Not IsDBNull(MyDR2("DataPagamento")) Then
                        MySql = MySql & ",'" & TextoSql(Mid(MyDR2("DataPagamento"), 7, 4) & "/" & Mid(MyDR2("DataPagamento"), 4, 2) & "/" & Mid(MyDR2("DataPagamento"), 1, 2)) & "'"
                    Else
                        MySql = MySql & ",null"
                    End If
                    ' Pago is '1' when Valorpagamento is above zero, and '0' otherwise, including
                    ' when it is null.
                    If Not IsDBNull(MyDR2("Valorpagamento")) Then
                        If MyDR2("Valorpagamento") > 0 Then
                            MySql = MySql & ",'1'"
                        Else
                            MySql = MySql & ",'0'"
                        End If
                    Else
                        MySql = MySql & ",'0'"
                    End If
                    MySql = MySql & ")"
                    contador = contador + Incremento
                    If contador > 100 Then
                        contador = 100
                    End If
                    ProgressBar1.Value = contador
                    ProgressBar1.Refresh()
                Else
                    MySql = " UPDATE Boletos SET    "
                    MySql = MySql & "Morador ='" & TextoSql(MyDR2("Morador")) & "'"
                    MySql = MySql & ",Vencto ='" & TextoSql(MyDR2("Vencto")) & "'"
                    MySql = MySql & ",Valor ='" & TextoSql(MyDR2("Valor")) & "'"
                    MySql = MySql & ",DataPagto ='" & TextoSql(MyDR2("DataPagto")) & "'"
                    MySql = MySql & ",Valorpago ='" & TextoSql(MyDR2("Valorpago")) & "'"
                    MySql = MySql & ",Encargos ='" & TextoSql(MyDR2("Encargos")) & "'"
                    MySql = MySql & ",TipoLiquidação ='" & TextoSql(MyDR2("TipoLiquidação")) & "'"
                    MySql = MySql & ",Ocorrências ='" & TextoSql(MyDR2("Ocorrências")) & "'"
                    MySql = MySql & ",ValorCorrigido ='" & TextoSql(MyDR2("ValorCorrigido")) & "'"
                    MySql = MySql & " where empresa ='" & TextoSql(MyDR2("empresa")) & "'"
                    MySql = MySql & " and bloco ='" & TextoSql(MyDR2("bloco")) & "'"
                    MySql = MySql & " and unidade ='" & TextoSql(MyDR2("unidade")) & "'"
                    MySql = MySql & " and numdoc ='" & TextoSql(MyDR2("numdoc")) & "'"
                    contador = contador + Incremento
                    If contador > 100 Then
                        contador = 100
                    End If
                    ProgressBar1.Value = contador
                    ProgressBar1.Refresh()
                End If
                Try

                    MyQuery.Connection = MyConnection
                    MyQuery.CommandText = MySql
                    MyQuery.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro Enviando Boleto: " & Err.Description)
                End Try

                ' The lookup reader is left open, so the connection is closed here before the next
                ' row's Open. In update mode no lookup ran and nothing is closed.
                If ChkAcordosInc.Checked = True Then Conexao.Close()
            End While

        Catch ex As MySqlException
            MsgBox("Erro Atualizando Registro Boletos : " & MyDR2("Empresa") & " - " & MyDR2("numdoc") & " - " & CódigoMorador & " " & Err.Description)
        Finally
            MsgBox("Operação Concluída, Foram Enviados: " & TotalLinhas & " Registros.")
            MyConnection.Close()
            MyConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without sending anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills ComboCondominios with every company name from the local empresas table, in the order
    ''' the reader returns them. Choosing one sets the company that the transfers use.
    ''' </summary>
    Private Sub FrmSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            While MyDR.Read
                ComboCondominios.Items.Add(MyDR("nome"))
            End While

        Catch ex As Exception
            ' The raw error text is shown first, then a fixed message.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected company's código in ws_CodEMp and the first character of its tipounidade
    ''' in ws_tipoUnidade. The selects in BtnEnviar_Click filter by the first, and the site-code
    ''' lookups use the second to decide where the leading zero goes.
    ''' </summary>
    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        ' OleDb binds ? placeholders by position, so the name given here does not matter, only the
        ' order.
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' With duplicate names, only the first matching row is used.
            If MyDR.Read Then
                ' The código is trimmed because it is pasted into the filtered selects.
                ws_CodEMp = Trim(MyDR("código"))
                ' Only the first character is kept; the lookups compare it with "1".
                ws_tipoUnidade = Mid(MyDR("tipounidade"), 1, 1)
            Else
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves the cursor from the block box to the apartment box, so the agreement fields can
    ''' be filled from the keyboard.
    ''' </summary>
    Private Sub TxtBlocoAc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBlocoAc.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TxtAptoAC.Focus()
        End If
    End Sub

    Private Sub TxtBlocoAc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBlocoAc.KeyPress

    End Sub

    Private Sub TxtBlocoAc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBlocoAc.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in the apartment box moves on to the document box, the last field of the agreement
    ''' chain.
    ''' </summary>
    Private Sub TxtAptoAC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAptoAC.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TxtDoctoAc.Focus()
        End If
    End Sub

    Private Sub TxtAptoAC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAptoAC.TextChanged

    End Sub
End Class
