' Windows form for keeping condominium records in the empresas table and running jobs for the
' selected one. Load fills the condominium list and the fixed choice lists. Picking a name reads
' that row, fills the text boxes through CamposText, and sets the shared values ws_CodEMp,
' ws_tipoUnidade, ws_bancoDados and ConnectionStringItau. The export button and the report button
' use those values, so a condominium must be picked first. Saving looks up the typed name to
' choose between insert and update, then AtualizarEmpresa writes the row; Conexao, cmd, MySql and
' MyDR are reassigned before each query.
Imports System.Data.OleDb
Public Class Condominios

    Private Sub Condominios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fills ComboCondominios with every company name, in the order the reader returns them;
        ' picking one of these names later drives ComboCondominios_SelectedIndexChanged.
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            ' CommandBehavior.CloseConnection makes closing the reader also close Conexao; the
            ' Finally below closes the connection directly when it is still open.
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read
                ComboCondominios.Items.Add(MyDR("nome"))
            Loop

        Catch exc As Exception
            ' Err.Description shows the caught exception's text first, then a second box gives the
            ' table that failed.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = System.Data.ConnectionState.Open Then Conexao.Close()

        End Try
        ' The first character of the chosen tipo text becomes ws_tipoUnidade on selection, so "1 -
        ' X-XXX" gives "1".
        ComboTipo.Items.Add("1 - X-XXX")
        ComboTipo.Items.Add("2 - XX-XX")
        ComboBanco.Items.Add("Itaú")
        ComboBanco.Items.Add("Bradesco")

        Relatórios.Items.Add("Endereços")
        Relatórios.Items.Add("Protocolo")
        Relatórios.Items.Add("Lista-Correio")
        Relatórios.Items.Add("Lista-Alfabetica")

        ' Only the first row of mensagem is used; if the table is empty, the box keeps its
        ' designer text.
        Conexao = New OleDbConnection(ConnectionString)
        cmd = New OleDbCommand("select  * from mensagem", Conexao)

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                mensagem.Text = MyDR("mensagem")
            End If
        Catch exc As Exception
            MsgBox("Erro Durante Leitura da Tabela Mensagem. " & Err.Description, MsgBoxStyle.Critical)
        Finally
            If Conexao.State = System.Data.ConnectionState.Open Then Conexao.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Copies the current MyDR row into the form, so the caller must already have called Read and
    ''' got True. A NULL column cannot be converted to String and raises an exception, which reaches
    ''' the caller's Catch. Sets ws_CodEMp to código, overwriting any value the caller stored there
    ''' before the call.
    ''' </summary>
    Private Sub CamposText()
        ws_CodEMp = MyDR("código")
        TxtCódigo.Text = MyDR("código")
        TxtNome.Text = MyDR("nome")
        TxtEndereco.Text = MyDR("endereço")
        TxtBairro.Text = MyDR("bairro")
        TxtCidade.Text = MyDR("cidade")
        TxtUf.Text = MyDR("estado")
        TxtCep.Text = MyDR("cep")
        TxtFone.Text = MyDR("fone")
        txtCnpj.Text = MyDR("cnpj")
        TxtSindico.Text = MyDR("sindico")
        TxtSindicoFone.Text = MyDR("fonesindico")
        TxtZelador.Text = MyDR("zelador")
        TxtZeladorFone.Text = MyDR("fonezelador")
        TxtBancoDados.Text = MyDR("bancodedados")
        TxtObs.Text = MyDR("obs")
        txtInstr1.Text = MyDR("Instrução1")
        txtInstr2.Text = MyDR("Instrução2")
        txtInstr3.Text = MyDR("Instrução3")
        txtInstr4.Text = MyDR("Instrução4")
        txtInstr5.Text = MyDR("Instrução5")
        ' Trim removes padding that the field may hold; for example, "  2 - XX-XX " becomes "2 -
        ' XX-XX", which can then match an item in ComboTipo.
        TxtUnidades.Text = Trim(MyDR("unidades"))
        ComboTipo.Text = Trim(MyDR("tipounidade"))
        ComboBanco.Text = Trim(MyDR("banco"))
        ValorDesconto.Text = Trim(MyDR("desconto"))

    End Sub

    ''' <summary>
    ''' Looks up the chosen name with a positional parameter and reads only the first matching row,
    ''' so a second company with the same name is never loaded.
    ''' </summary>
    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged

        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                ' Builds the second database's path from App_Path() plus bancodedados without its
                ' first character, up to 100 characters. For example, "Xabc.mdb" gives App_Path()
                ' & "abc.mdb". Button5 opens this string.
                ConnectionStringItau = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_Path() & Trim(Mid(MyDR("bancodedados"), 2, 100)) & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
                ' This value does not last: CamposText, called two lines below, replaces ws_CodEMp
                ' with the row's código.
                ws_CodEMp = Trim(MyDR("bancodedados"))
                ws_bancoDados = Trim(MyDR("bancodedados"))
                ' Keeps only the leading digit of tipounidade, for example "2 - XX-XX" gives "2".
                ' Button5 compares this value with 1.
                ws_tipoUnidade = Mid(MyDR("tipounidade"), 1, 1)
                CamposText()
                ' Código is locked after a load so an existing record keeps its key; Button3
                ' unlocks it again.
                TxtCódigo.Enabled = False
            Else
                MsgBox("Tabela de Condomínios Nao Possui Registros.", MsgBoxStyle.Information, "Catálogo de Produtos")
            End If
        Catch exc As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = System.Data.ConnectionState.Open Then Conexao.Close()
            TxtCódigo.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Clears every field and unlocks Código so a new record can be typed. The ws_ values from the
    ''' last selection stay as they were.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TxtCódigo.Text = ""
        TxtNome.Text = ""
        TxtEndereco.Text = ""
        TxtBairro.Text = ""
        TxtCidade.Text = ""
        TxtUf.Text = ""
        TxtCep.Text = ""
        TxtFone.Text = ""
        txtCnpj.Text = ""
        TxtSindico.Text = ""
        TxtSindicoFone.Text = ""
        TxtZelador.Text = ""
        TxtZeladorFone.Text = ""
        TxtBancoDados.Text = ""
        TxtObs.Text = ""
        txtInstr1.Text = ""
        txtInstr2.Text = ""
        txtInstr3.Text = ""
        txtInstr4.Text = ""
        txtInstr5.Text = ""
        TxtUnidades.Text = ""
        ComboBanco.Text = ""
        ComboTipo.Text = ""
        ValorDesconto.Text = ""
        TxtCódigo.Enabled = True

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Disposing the form closes its window.
        Dispose()
    End Sub

    ''' <summary>
    ''' Saving needs a non-empty name, because the name, not the typed code, picks insert or update.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Trim(TxtNome.Text) = "" Then
            MsgBox("Favor Informar Nome do Condomínio", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Conexao = New OleDbConnection(ConnectionString)
        MySql = " select * from empresas where nome=?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", TxtNome.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' The name, not the code, decides whether to insert or update. The update is then
            ' keyed by the código of the record with that name.
            If MyDR.Read Then
                ws_opção = "Alterar"
                ' The stored código replaces whatever the user typed, so the UPDATE's WHERE clause
                ' targets the row found by name.
                TxtCódigo.Text = MyDR("código")

            Else
                ' Closing here also ends the first reader, so Conexao and MyDR can be reused for
                ' the max query.
                Conexao.Close()
                Conexao = New OleDbConnection(ConnectionString)
                ws_opção = "Incluir"
                MySql = " select max(código) as [CodigoMax] from empresas "
                cmd = New OleDbCommand(MySql, Conexao)
                cmd.Connection.Open()
                MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR.Read Then
                    ' Val("" & value) turns a NULL maximum into 0, so an empty table gives code 1.
                    ' A maximum of 41 gives 42.
                    TxtCódigo.Text = Val("" & MyDR("CodigoMax")) + 1
                Else
                    MsgBox("Erro: Código Inválido para Criação de Empresa.", MsgBoxStyle.Critical, "ALLETIX")
                    ' Leaving here still runs the Finally below, which closes the connection.
                    Exit Sub
                End If

            End If

            Conexao.Close()
            ' AtualizarEmpresa runs inside this Try, so any failure in its SQL is reported by the
            ' Catch below.
            AtualizarEmpresa()

        Catch exc As Exception
            MsgBox("Erro Durante Atualização da Tabela: Empresas. " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally
            If Conexao.State = System.Data.ConnectionState.Open Then Conexao.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Picks the INSERT or UPDATE text from ws_opção, set by Button2 just before. OleDb binds "?"
    ''' parameters by position and ignores their names, so each value list must match the order of
    ''' its placeholders exactly: 24 for the insert, and 23 SET values plus código last for the
    ''' update.
    ''' </summary>
    Private Sub AtualizarEmpresa()
        Dim valores As New List(Of Object)
        If ws_opção = "Incluir" Then
            ' Column order here has cnpj before Fone; the value list below follows that same
            ' order.
            MySql = " INSERT INTO empresas (   código,Nome,endereço,bairro,cidade,estado,cep,cnpj,Fone,Sindico,FoneSindico,Zelador,FoneZelador,Obs,BancoDeDados,"
            MySql = MySql & " Instrução1,Instrução2,Instrução3,Instrução4,Instrução5,unidades,tipounidade,banco,desconto)"
            MySql = MySql & " Values(?,?,?,?,"
            MySql = MySql & "?,?,?,?,?,"
            MySql = MySql & "?,?,?,?,"
            MySql = MySql & "?,?,?,"
            MySql = MySql & "?,?,?,?,?,?"
            MySql = MySql & ",?,?)"
            ' The insert stores the fields as typed. The update branch trims most of them.
            valores.AddRange(New Object() {TxtCódigo.Text, TxtNome.Text, TxtEndereco.Text, TxtBairro.Text, _
                TxtCidade.Text, TxtUf.Text, TxtCep.Text, txtCnpj.Text, TxtFone.Text, _
                TxtSindico.Text, TxtSindicoFone.Text, TxtZelador.Text, TxtZeladorFone.Text, _
                TxtObs.Text, TxtBancoDados.Text, txtInstr1.Text, _
                txtInstr2.Text & " ", txtInstr3.Text, txtInstr4.Text, txtInstr5.Text, TxtUnidades.Text, ComboTipo.Text, _
                ComboBanco.Text, ValorDesconto.Text})

        ElseIf ws_opção = "Alterar" Then
            MySql = " UPDATE empresas SET Nome =?,endereço =?,bairro =?,"
            MySql = MySql & "cidade =?,estado =?,cep =?,cnpj =?,"
            MySql = MySql & "  Fone =?,Sindico =?,FoneSindico =?,"
            MySql = MySql & " Zelador =?,FoneZelador =?,Obs =?,"
            MySql = MySql & " BancoDeDados =?,Instrução1 =?,Instrução2 =?,"
            MySql = MySql & " Instrução3 =?,Instrução4 =?,Instrução5 =?,"
            MySql = MySql & " unidades=?,"
            MySql = MySql & " tipounidade=?,banco=?, desconto=?"
            MySql = MySql & " where código=?"
            ' Código comes last because it fills the WHERE placeholder that closes the statement.
            valores.AddRange(New Object() {Trim(TxtNome.Text), Trim(TxtEndereco.Text), Trim(TxtBairro.Text), _
                Trim(TxtCidade.Text), TxtUf.Text, Trim(TxtCep.Text), Trim(txtCnpj.Text), _
                Trim(TxtFone.Text), Trim(TxtSindico.Text), Trim(TxtSindicoFone.Text), _
                Trim(TxtZelador.Text), Trim(TxtZeladorFone.Text), Trim(TxtObs.Text), _
                Trim(TxtBancoDados.Text), Trim(txtInstr1.Text), Trim(txtInstr2.Text), _
                Trim(txtInstr3.Text), Trim(txtInstr4.Text), Trim(txtInstr5.Text), _
                TxtUnidades.Text, _
                ComboTipo.Text, Trim(ComboBanco.Text), ValorDesconto.Text, _
                Trim(TxtCódigo.Text)})
        End If

        Conexao = New OleDbConnection(ConnectionString)
        cmd = New OleDbCommand(MySql, Conexao)
        ' Parameters are added in list order, which is what ties each value to its "?".
        For Each valor As Object In valores
            cmd.Parameters.AddWithValue("?", valor)
        Next
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        MsgBox("Registro Atualizado.", MsgBoxStyle.Information, "ALLETIX")


    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub TxtCódigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCódigo.KeyPress
        ' ConsoleKey.Enter is 13, the carriage-return character that Enter produces in a text box.
        ' Sending Tab moves focus to the next control in tab order.
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCnpj_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCnpj.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCnpj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCnpj.TextChanged

    End Sub

    Private Sub TxtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNome.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtNome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNome.TextChanged

    End Sub

    Private Sub TxtEndereco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEndereco.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtBairro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBairro.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtBairro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBairro.TextChanged

    End Sub

    Private Sub TxtCidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCidade.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtCidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCidade.TextChanged

    End Sub

    Private Sub TxtUf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUf.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtUf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtUf.TextChanged

    End Sub

    Private Sub TxtCep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCep.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtCep_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCep.TextChanged

    End Sub

    Private Sub TxtFone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFone.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtFone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFone.TextChanged

    End Sub

    Private Sub TxtSindico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSindico.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtSindico_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSindico.TextChanged

    End Sub

    Private Sub TxtSindicoFone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSindicoFone.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtSindicoFone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSindicoFone.TextChanged

    End Sub

    Private Sub TxtSindicoCelular_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSindicoCelular.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtSindicoCelular_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSindicoCelular.TextChanged

    End Sub

    Private Sub TxtZelador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtZelador.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtZelador_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtZelador.TextChanged

    End Sub

    Private Sub TxtZeladorFone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtZeladorFone.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TxtZeladorFone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtZeladorFone.TextChanged

    End Sub

    Private Sub TxtZeladorCelular_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtZeladorCelular.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            ' Enter here jumps straight to TxtUnidades instead of following the tab order.
            TxtUnidades.Focus()
        End If

    End Sub

    Private Sub TxtZeladorCelular_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtZeladorCelular.TextChanged

    End Sub

    Private Sub TxtUnidades_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUnidades.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            ' Enter moves to TxtBancoDados directly.
            TxtBancoDados.Focus()
        End If

    End Sub

    Private Sub TxtUnidades_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtUnidades.TextChanged

    End Sub


    Private Sub TxtBancoDados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBancoDados.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            ' Enter moves to TxtObs directly.
            TxtObs.Focus()
        End If


    End Sub

    Private Sub TxtBancoDados_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBancoDados.TextChanged

    End Sub

    Private Sub txtInstr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstr1.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtInstr1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstr1.TextChanged

    End Sub

    Private Sub txtInstr2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstr2.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtInstr2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstr2.TextChanged

    End Sub

    Private Sub txtInstr3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstr3.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtInstr3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstr3.TextChanged

    End Sub

    Private Sub txtInstr4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstr4.KeyPress
        If e.KeyChar = Convert.ToChar(ConsoleKey.Enter) Then
            ' Enter on the fourth instruction moves focus to the save button.
            Button2.Focus()
        End If

    End Sub

    Private Sub txtInstr4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstr4.TextChanged

    End Sub

    Private Sub ComboBanco_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBanco.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the client tables in the database chosen by ConnectionStringItau from the selected
    ''' condominium's units. It empties tbdadosAux, tbdados and tbcliente, then inserts one
    ''' tbCliente row per unit.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condomínio.")
            ComboCondominios.Focus()
            Exit Sub
        End If
        ' Any answer except No carries on with the deletions.
        Dim result As Integer = MsgBox("Atenção! Os Registros de Clientes Serão Excluidos do Sistema Itaú, Confirma ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If result = MsgBoxResult.No Then

            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor

        ConexaoItau = New OleDbConnection(ConnectionStringItau)
        ' Jet accepts "delete *", and with no WHERE clause every row of the table is removed.
        cmd = New OleDbCommand("delete * from tbdadosAux", ConexaoItau)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        ConexaoItau.Close()

        ConexaoItau = New OleDbConnection(ConnectionStringItau)
        cmd = New OleDbCommand("delete * from tbdados", ConexaoItau)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        ConexaoItau.Close()

        ConexaoItau = New OleDbConnection(ConnectionStringItau)
        cmd = New OleDbCommand("delete * from tbcliente", ConexaoItau)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        ConexaoItau.Close()

        ' Units are read in bloco, then unidade order, so the numbers given by contador follow
        ' that order.
        MySql = " select * from Unidades where empresa =? order by bloco,unidade"

        Conexao = New OleDbConnection(ConnectionString)
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ws_CodEMp)

        Try
            cmd.Connection.Open()
            MyDrUnidades = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            contador = 0
            Do While MyDrUnidades.Read = True
                ' contador numbers the units from 1. The same number becomes tbCliente.IdCliente
                ' and is written back to unidades.código, which links each unit to its client row.
                ' For example, the third unit read gets IdCliente 3 and código 3.
                contador = contador + 1

                If ws_tipoUnidade = 1 Then
                    MySql = " INSERT INTO tbCliente (IdCliente,TipoCad,SiglaEstado,CnpjCpf,Nome,TipoPessoa,Endereco,Bairro,Cep,Cidade,Email,bTributo,Ativo) "
                    ' Fixed values are written for every row: TipoCad 'C', TipoPessoa 'PF', Email
                    ' a single space, bTributo '0', Ativo 'S'.
                    MySql = MySql & "  values (?,'C',?,?"
                    MySql = MySql & ",?,'PF',?"
                    MySql = MySql & ",?,?,?"
                    MySql = MySql & ",' ','0','S')"
                Else
                    MySql = " INSERT INTO tbCliente (IdCliente,TipoCad,SiglaEstado,CnpjCpf,Nome,TipoPessoa,Endereco,Bairro,Cep,Cidade,Email,bTributo,Ativo) "
                    MySql = MySql & "  values (?,'C',?,?"
                    MySql = MySql & ",?,'PF',?"
                    MySql = MySql & ",?,?,?"
                    MySql = MySql & ",' ','0','S')"
                End If
                Try
                    ConexaoItau = New OleDbConnection(ConnectionStringItau)
                    cmd = New OleDbCommand(MySql, ConexaoItau)
                    cmd.Parameters.AddWithValue("?", contador)
                    cmd.Parameters.AddWithValue("?", Convert.ToString(MyDrUnidades("estado")))
                    cmd.Parameters.AddWithValue("?", MyDrUnidades("CPF") & " ")
                    ' Text is cut to fit: morador to 30 characters, Endereço to 40, trimmed Bairro
                    ' to 11 plus a space, and Cidade to 15.
                    cmd.Parameters.AddWithValue("?", Mid(MyDrUnidades("morador"), 1, 30))
                    cmd.Parameters.AddWithValue("?", Mid(MyDrUnidades("Endereço"), 1, 40))
                    cmd.Parameters.AddWithValue("?", Mid(Trim(MyDrUnidades("Bairro")), 1, 11) & " ")
                    cmd.Parameters.AddWithValue("?", Convert.ToString(MyDrUnidades("Cep")))
                    cmd.Parameters.AddWithValue("?", Mid(MyDrUnidades("Cidade"), 1, 15))
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()

                Catch exc As Exception
                    MsgBox(Err.Description)

                End Try
                ConexaoItau.Close()

                ' The update uses a new connection to the main database, because the open reader
                ' still holds Conexao.
                Conexao = New OleDbConnection(ConnectionString)
                MySql = "update unidades set código=? where bloco=? and unidade =? and empresa =?"
                cmd = New OleDbCommand(MySql, Conexao)
                cmd.Parameters.AddWithValue("?", contador)
                cmd.Parameters.AddWithValue("?", Convert.ToString(MyDrUnidades("bloco")))
                cmd.Parameters.AddWithValue("?", Convert.ToString(MyDrUnidades("unidade")))
                cmd.Parameters.AddWithValue("?", ws_CodEMp)
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                Conexao.Close()

            Loop
        Catch exc As Exception
            ' The count in the final message includes every unit read, even those whose insert
            ' failed.
            MsgBox("Erro Durante Leitura da Tabela Unidades. " & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If ConexaoItau.State = System.Data.ConnectionState.Open Then ConexaoItau.Close()
            ' Closing the reader also closes its connection, because of CloseConnection.
            If Not MyDrUnidades Is Nothing Then MyDrUnidades.Close()
        End Try
        Cursor.Current = Cursors.Default
        MsgBox("Operação Concluída, Foram Processados " & contador & " Registros.")


    End Sub

    ''' <summary>
    ''' Saves the selection into parâmetros, then opens the chosen report file.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condomínio.")
            ComboCondominios.Focus()
            Exit Sub

        End If
        If Trim(Relatórios.Text) = "" Then
            MsgBox("Favor Selecionar Relatório.")
            Relatórios.Focus()
            Exit Sub
        End If

        Conexao = New OleDbConnection(ConnectionString)
        ' With no WHERE clause, every row of parâmetros gets these values: the selected code and
        ' name, the message text, and the shared ws_bloco and ws_unidade.
        MySql = " update parâmetros set empresa =? , NomeEmpresa=?, Mensagem=?, bloco=?,unidade=?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ws_CodEMp)
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        cmd.Parameters.AddWithValue("?", Trim(mensagem.Text))
        cmd.Parameters.AddWithValue("?", Trim(ws_bloco))
        cmd.Parameters.AddWithValue("?", Trim(ws_unidade))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Conexao.Close()

        Catch exc As Exception
            MsgBox("Erro Durante Gravação da Tabela Parâmetros. " & Err.Description, MsgBoxStyle.Critical)
            ' If the parameters cannot be saved, the report is not opened.
            Exit Sub
        Finally
            If Conexao.State = System.Data.ConnectionState.Open Then Conexao.Close()

        End Try

        Dim Xcristal As Crystal.CrystalReport
        Xcristal = New Crystal.CrystalReportClass
        ' The report file is the selected item plus ".rpt" in the application folder; for example,
        ' "Protocolo" opens App_Path() & "Protocolo.rpt".
        Xcristal.ReportFileName = App_Path() & Trim(Relatórios.Text) & ".rpt"
        Xcristal.Destination = Crystal.DestinationConstants.crptToWindow
        Xcristal.WindowShowPrintSetupBtn = True

        Xcristal.WindowState = Crystal.WindowStateConstants.crptMaximized
        ' DiscardSavedData makes the report fetch fresh data, so it reflects the parâmetros row
        ' just written.
        Xcristal.DiscardSavedData = True
        Xcristal.ProgressDialog = False
        Xcristal.WindowShowRefreshBtn = True

        ' A report whose first eight characters read "envelope" in any case goes straight to the
        ' printer. "Endereços" gives "ENDEREÇO", does not match, and stays in a window.
        If UCase(Mid(Relatórios.Text, 1, 8)) = "ENVELOPE" Then
            Xcristal.Destination = Crystal.DestinationConstants.crptToPrinter
        End If

        ' Setting Action to 1 runs the report to the Destination chosen above.
        Xcristal.Action = 1

    End Sub

    Private Sub TxtCódigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCódigo.TextChanged

    End Sub
End Class
