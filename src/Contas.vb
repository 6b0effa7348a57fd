' Enters and edits bills to pay for a chosen company. On load, it fills the company, supplier,
' category and type combos from their tables, and picking a company stores its code in the shared
' ws_CodEMp. The Enter key walks the user from field to field, and pressing Enter in the supplier
' combo triggers the save button. If the user types a supplier, type or category that is not in
' the list and presses Enter, it is first inserted into its table. Saving inserts a ContasPagar
' row when contador holds 0, or updates the row whose contador matches, then clears the fields
' back to insert mode. Every database step opens a new connection through the shared Conexao, cmd
' and MyDR fields.
Imports System.Data.OleDb

Public Class Contas

    Private Sub ComboCategoria_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboCategoria.KeyPress
        ' Only Enter (character 13) is handled here; every other key types normally into the
        ' combo.
        If e.KeyChar = Convert.ToChar(13) Then

            ' Items.IndexOf compares the whole text exactly and case-sensitively, so "Luz" and
            ' "luz" count as different categories and the second one would be inserted.
            If ComboCategoria.Items.IndexOf(ComboCategoria.Text) = -1 Then
                If Trim(ComboCategoria.Text) = "" Then
                    MsgBox("Informe o Nome da Categoria/Conta, Para Incluir.", MsgBoxStyle.Information)
                    ComboCategoria.Focus()
                    Exit Sub
                Else
                    If ComboCategoria.Items.IndexOf(ComboCategoria.Text) > -1 Then
                        MsgBox("Registro Já Existe Na Lista.", MsgBoxStyle.Critical)
                        Exit Sub
                    Else

                        Conexao = New OleDb.OleDbConnection(ConnectionString)
                        ' Every new category gets the literal '0' for nivel and valor; only the
                        ' name is passed as a parameter.
                        cmd = New OleDb.OleDbCommand("insert into categoria  (categoriaconta,nivel,valor) values(?,'0','0')", Conexao)
                        cmd.Parameters.AddWithValue("?", Trim(ComboCategoria.Text))
                        cmd.Connection.Open()
                        cmd.ExecuteNonQuery()
                        Conexao.Close()
                        ' The item is added to the list only after the insert succeeds, because an
                        ' exception from Open or ExecuteNonQuery leaves the handler before
                        ' reaching this line.
                        ComboCategoria.Items.Add(ComboCategoria.Text)
                    End If

                End If
            End If

            ' Focus moves on whether the category already existed or was just added, continuing
            ' the Enter chain toward the supplier combo.
            ComboFornecedor.Focus()
        End If


    End Sub

    Private Sub ComboCategoria_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboCategoria.SelectedIndexChanged

    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Contas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CARREGA O COMBO COM AS EMPRESAS RESIDENCIAIS
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        ' Each of the four lookups below uses a fresh connection. CommandBehavior.CloseConnection
        ' ties the connection to the reader, and the Finally block closes it if it is still open,
        ' for example after a read error.
        MySql = "select * from empresas"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read()
                ' Only the nome column is listed. The company code is fetched later by name in
                ' ComboCondominios_SelectedIndexChanged, which takes the first row with that name.
                ComboCondominios.Items.Add(MyDR("nome"))
            Loop
        Catch ex As Exception
            ' On failure the raw error text is shown first, then the table-specific message, and
            ' loading carries on with the next combo.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        ' CARREGA O COMBO COM OS FORNECEDORES
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from fornecedores order by fornecedor "
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read()
                ComboFornecedor.Items.Add(MyDR("fornecedor"))
            Loop
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Fornecedores.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        ' CARREGA O COMBO COM AS CATEGORIAS
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from Categoria order by categoriaconta "
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read()
                ComboCategoria.Items.Add(MyDR("categoriaconta"))
            Loop
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Categorias.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try


        ' CARREGA O COMBO COM OS TIPOS
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from TipoConta order by tipoconta"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read()
                ComboTipo.Items.Add(MyDR("tipoconta"))
            Loop
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela TipoConta.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try
        ' With Pagamento unchecked, a new bill is saved with a null payment date unless the user
        ' checks it.
        Pagamento.Checked = False

        Cheque.Items.Add("Débito em C/C")
        Cheque.Items.Add("Depósito em C/C")
        ' contador 0 is the insert-mode marker read by Button4_Click; a nonzero value makes the
        ' save update that record instead.
        contador.Text = 0

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' Dispose closes the form and releases it.
        Me.Dispose()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' PROCEDIMENTO PARA GRAVAR O LANÇAMENTO ATUAL
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condomínio.")
            ComboCondominios.Focus()
            Exit Sub
        End If

        If Trim(DescriçãoDaConta.Text) = "" Then
            MsgBox("Favor Informar Descrição da Conta.", MsgBoxStyle.Information)
            DescriçãoDaConta.Focus()
            Exit Sub
        End If

        If Trim(ValorDaConta.Text) = "" Then
            MsgBox("Favor Informar Valor da Conta.", MsgBoxStyle.Information)
            ValorDaConta.Focus()
            Exit Sub
        End If
        If Trim(ComboTipo.Text) = "" Then
            MsgBox("Favor Selecionar o Tipo da Conta.", MsgBoxStyle.Information)
            ComboTipo.Focus()
            Exit Sub
        End If
        If Trim(ComboCategoria.Text) = "" Then
            MsgBox("Favor Selecionar a Categoria/Conta.", MsgBoxStyle.Information)
            ComboCategoria.Focus()
            Exit Sub
        End If
        If Trim(ComboFornecedor.Text) = "" Then
            MsgBox("Favor Selecionar o Nome do Fornecedor.", MsgBoxStyle.Information)
            ComboFornecedor.Focus()
            Exit Sub
        End If

        Dim valores As New List(Of String)
        ' contador.Text is compared with the number 0, so the text is converted to a number; "0"
        ' selects the insert branch.
        If contador.Text = 0 Then

            MySql = " INSERT INTO ContasPagar (empresa, Descrição, Vencimento,Valor,Fornecedor,TipoConta,Categoria,Pagamento,Cheque) "
            ' Dates go into the SQL as Access #MM/dd/yyyy# literals, not as parameters, so the
            ' format must stay month first.
            MySql = MySql & " values (?,?,#" & Format(Vencimento.Value, "MM/dd/yyyy") & "#,"
            ' OleDb binds ? placeholders by position, not by name, so each valores.Add must follow
            ' the placeholder order: empresa, Descrição, Valor, Fornecedor, TipoConta, Categoria,
            ' Cheque. That makes seven values, with the two date slots filled inline between them.
            valores.Add(ws_CodEMp)
            valores.Add(Trim(DescriçãoDaConta.Text))
            MySql = MySql & "?,"
            ' The insert passes the value exactly as typed, while the update branch passes it
            ' through FormatNumber.
            valores.Add(ValorDaConta.Text)
            MySql = MySql & "?,?,?,"
            valores.Add(Trim(ComboFornecedor.Text))
            valores.Add(Trim(ComboTipo.Text))
            valores.Add(Trim(ComboCategoria.Text))
            If Pagamento.Checked Then
                MySql = MySql & "#" & Format(Pagamento.Value, "MM/dd/yyyy") & "#,"
            Else
                ' When no payment date is checked, the Pagamento column is written as null.
                MySql = MySql & "null,"
            End If
            MySql = MySql & "?)"
            valores.Add(Trim(Cheque.Text))
        Else   'ATUALIZAÇÃO DE UM REGISTRO EXISTENTE

            ' The update writes the same fields except empresa, which moves to the WHERE clause.
            ' That gives seven parameters in order: Descrição, Valor, Fornecedor, TipoConta,
            ' Categoria, Cheque, Empresa.
            MySql = " UPDATE ContasPagar SET  Descrição =?,Vencimento =#" & Format(Vencimento.Value, "MM/dd/yyyy") & "#"
            valores.Add(Trim(DescriçãoDaConta.Text))
            MySql = MySql & ",Valor =?,Fornecedor =?,TipoConta =?"
            ' FormatNumber renders the typed value with two decimal places before it is bound.
            valores.Add(FormatNumber(ValorDaConta.Text, 2))
            valores.Add(Trim(ComboFornecedor.Text))
            valores.Add(Trim(ComboTipo.Text))
            MySql = MySql & ",Categoria =?"
            valores.Add(Trim(ComboCategoria.Text))
            ' When Pagamento is unchecked, the column is left out of the SET list, so an existing
            ' payment date is kept rather than cleared.
            If Pagamento.Checked Then
                MySql = MySql & ",Pagamento =#" & Format(Pagamento.Value, "MM/dd/yyyy") & "#"
            End If

            MySql = MySql & ",Cheque =?"
            valores.Add(Trim(Cheque.Text))
            ' contador is concatenated straight into the SQL, so it has to hold a number for the
            ' statement to parse. The Empresa parameter also limits the update to the selected
            ' company's record.
            MySql = MySql & " where Empresa =? and contador=" & contador.Text
            valores.Add(ws_CodEMp)

        End If

        Conexao = New OleDb.OleDbConnection(ConnectionString)
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        For Each valor As String In valores
            ' Every value is added as a String parameter, in list order.
            cmd.Parameters.AddWithValue("?", valor)
        Next
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Durante Gravação da Tabela: Contas a Pagar. " & Err.Description, MsgBoxStyle.Critical)
            ' On failure the form keeps its fields and contador, so the user can correct them and
            ' save again; Finally still closes the connection.
            Exit Sub
        Finally
            Conexao.Close()
        End Try

        MsgBox("Conta Registrada com Sucesso.")
        ' Resetting contador and clicking Button7 clears the entry fields for the next bill, while
        ' the company and due date stay selected.
        contador.Text = 0
        Button7.PerformClick()


    End Sub

    Private Sub Pagamento_ValueChanged(sender As Object, e As EventArgs) Handles Pagamento.ValueChanged

    End Sub

    Private Sub ComboCondominios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboCondominios.SelectedIndexChanged
        'PEGA O CÓDIGO DO CONDOMÍNIO SELECIONADO
        'PEGA O CÓDIGO DA EMPRESA SELECIONADA.
        If Trim(ComboCondominios.Text) = "" Then Exit Sub
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        ' Looks up the company by its displayed name; the first matching row supplies the code.
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read() Then
                ' ws_CodEMp is the key Button4_Click writes into empresa and filters updates on,
                ' so a company must be selected before saving.
                ws_CodEMp = MyDR("código")
            Else
                ' If no row matches, ws_CodEMp keeps whatever code the previously selected company
                ' set.
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try
        ' FIM DA SELEÇÃO DO CONDOMÍNIO
        Vencimento.Focus()
    End Sub

    Private Sub ValorDaConta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ValorDaConta.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            ' Enter moves from the value to the description, and Enter in the description sends a
            ' Tab to the next control in tab order.
            DescriçãoDaConta.Focus()

        End If
    End Sub

    Private Sub ValorDaConta_TextChanged(sender As System.Object, e As System.EventArgs) Handles ValorDaConta.TextChanged

    End Sub

    Private Sub Cheque_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(13) Then

            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Cheque_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub DescriçãoDaConta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescriçãoDaConta.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then

            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub DescriçãoDaConta_TextChanged(sender As System.Object, e As System.EventArgs) Handles DescriçãoDaConta.TextChanged

    End Sub

    Private Sub ComboTipo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboTipo.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then

            ' Same flow as the category combo: a non-blank type not yet in the list is inserted
            ' into tipoconta and added to the combo before focus moves to the category.
            If ComboTipo.Items.IndexOf(ComboTipo.Text) = -1 Then
                If Trim(ComboTipo.Text) = "" Then
                    MsgBox("Informe o Nome do Tipo da Conta, Para Incluir.", MsgBoxStyle.Information)
                    ComboTipo.Focus()
                    Exit Sub
                Else
                    If ComboTipo.Items.IndexOf(ComboTipo.Text) > -1 Then
                        MsgBox("Registro Já Existe Na Lista.", MsgBoxStyle.Critical)
                        Exit Sub
                    Else

                        Conexao = New OleDb.OleDbConnection(ConnectionString)
                        cmd = New OleDb.OleDbCommand("insert into tipoconta  (tipoconta) values(?)", Conexao)
                        cmd.Parameters.AddWithValue("?", Trim(ComboTipo.Text))
                        cmd.Connection.Open()
                        cmd.ExecuteNonQuery()
                        Conexao.Close()
                        ComboTipo.Items.Add(ComboTipo.Text)
                    End If

                End If
            End If

            ComboCategoria.Focus()
        End If


    End Sub

    Private Sub ComboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTipo.SelectedIndexChanged

    End Sub

    Private Sub ComboFornecedor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFornecedor.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then

            ' Same add-if-missing flow for suppliers, inserting only the fornecedor column.
            If ComboFornecedor.Items.IndexOf(ComboFornecedor.Text) = -1 Then
                If Trim(ComboFornecedor.Text) = "" Then
                    MsgBox("Informe o Nome do Fornecedor, Para Incluir.", MsgBoxStyle.Information)
                    ComboFornecedor.Focus()
                    Exit Sub
                Else
                    If ComboFornecedor.Items.IndexOf(ComboFornecedor.Text) > -1 Then
                        MsgBox("Registro Já Existe Na Lista.", MsgBoxStyle.Critical)
                        Exit Sub
                    Else

                        Conexao = New OleDb.OleDbConnection(ConnectionString)
                        cmd = New OleDb.OleDbCommand("insert into fornecedores (fornecedor) values(?)", Conexao)
                        cmd.Parameters.AddWithValue("?", Trim(ComboFornecedor.Text))
                        cmd.Connection.Open()
                        cmd.ExecuteNonQuery()
                        Conexao.Close()
                        ComboFornecedor.Items.Add(ComboFornecedor.Text)
                    End If

                End If
            End If

            ' Enter here ends the chain by clicking Button4, so pressing Enter in the supplier
            ' combo saves the bill. Any blank required field then stops the save with its own
            ' message.
            Button4.PerformClick()
        End If

    End Sub

    Private Sub ComboFornecedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboFornecedor.SelectedIndexChanged

    End Sub


    Private Sub Vencimento_Disposed(sender As Object, e As System.EventArgs) Handles Vencimento.Disposed

    End Sub

    Private Sub Vencimento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Vencimento.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then

            ' Enter on the due date moves to the value field, the next step of the keyboard chain
            ' that starts after a company is picked.
            ValorDaConta.Focus()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If Trim(ComboCondominios.Text) = "" Then
            ' With no company chosen, the listing covers all companies and ws_CodEMp is reset to
            ' 0.
            ws_opção = "Todas"
            ws_CodEMp = 0
        Else
            ' Otherwise ws_CodEMp keeps the code set when the company was selected in
            ' ComboCondominios_SelectedIndexChanged.
            ws_opção = "Empresa"
        End If

        ' ws_opcao sera usado no menu ExplorarContas, para saber qual
        'opção o usuário quer, todos os condominios ou empresa selecionada

        ExplorarContas.Text = ComboCondominios.Text
        ' The company name becomes the ExplorarContas window caption, and the caption is blank
        ' when all companies are listed.
        ExplorarContas.Show()

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Only the entry fields are cleared; company and due date stay, and contador 0 returns the
        ' form to insert mode.
        contador.Text = 0
        DescriçãoDaConta.Text = ""
        ' ValorDaConta resets to 0 rather than blank, so the value check in Button4_Click passes
        ' unless the user clears the field.
        ValorDaConta.Text = 0
        ComboFornecedor.Text = ""
        ComboTipo.Text = ""
        ComboCategoria.Text = ""
        Pagamento.Checked = False
        Cheque.Text = ""
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)

    End Sub
End Class
