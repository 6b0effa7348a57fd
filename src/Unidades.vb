' Windows Forms screen for keeping the residential units of a condominium company and printing
' reports for them. On load it fills a list of companies. Picking a company turns its name into
' its código in the shared ws_CodEMp and loads that company's residents, and every later lookup,
' save and report filters on that code. A unit is found by block and unit number or by resident
' name, copied into the text boxes by CamposText, and saved by Button1, which chooses update or
' insert before AtualizarUnidade writes it. Queries use the shared Conexao, cmd, MyDR and MySql
' values, which each step reassigns, so each Finally closes whichever connection was assigned
' last.
Imports System.Data.OleDb
Public Class Unidades
    ''' <summary>
    ''' Next unit código, which AtualizarUnidade computes before an insert as the company's highest
    ''' numeric code plus one; GerarArquivoAR also writes it.
    ''' </summary>
    Dim ws_código As Integer
    Private Sub Unidades_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Conexao = New OleDbConnection(ConnectionString)
        'lê Empresas
        MySql = "select * from empresas"
        cmd = New OleDbCommand(MySql, Conexao)

        Try
            cmd.Connection.Open()
            ' CloseConnection ties the connection to the reader, and the reader is never closed
            ' here, so the Finally block is what closes the connection.
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            While MyDR.Read
                ' Only names are kept. When one is chosen, its code is looked up again by name, so
                ' two companies with the same name resolve to the first row read.
                ComboCondominios.Items.Add(MyDR.Item("nome"))
            End While
        Catch ex As Exception
            ' Err.Description shows the underlying error before the generic message; the report
            ' list below is still filled after a failure.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
        ' Each fixed name is both the label chosen in Button8 and the name of its .rpt file; all
        ' seven start with "Envelope", so Button8 sends them straight to the printer.
        Relatórios.Items.Add("Envelope-ALLETIX")
        Relatórios.Items.Add("Envelope-DRA")
        Relatórios.Items.Add("Envelope-DRA-Todos")
        Relatórios.Items.Add("Envelope-CORREIO")
        Relatórios.Items.Add("Envelope-CORREIO-Todos")
        Relatórios.Items.Add("Envelope-Remetente")
        Relatórios.Items.Add("Envelope-Proprietario")

    End Sub

    Private Sub TxtUnidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnidade.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            ' Enter in the unit box runs the search by block and unit as if that button were
            ' clicked.
            Button2.PerformClick()
        End If
    End Sub

    Private Sub TxtPropCidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropCidade.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Enter moves to the next control in tab order, so the field sequence follows the
            ' form's TabIndex values.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropCidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPropCidade.TextChanged

    End Sub
    ''' <summary>
    ''' Copies a loaded record into the boxes and keeps its block and unit in ws_bloco and
    ''' ws_unidade, which Button8 later writes to parâmetros; both search paths use it.
    ''' </summary>
    Private Sub CamposText(ByVal morador As Model.Unidades)
        ws_bloco = morador.Bloco
        ws_unidade = morador.Unidade
        TxtBloco.Text = morador.Bloco
        txtUnidade.Text = morador.Unidade
        TxtMorador.Text = morador.Morador
        TxtEndereco.Text = morador.Endereço
        TxtBairro.Text = morador.Bairro
        TxtCidade.Text = morador.Cidade
        TxtUf.Text = morador.Estado
        TxtCep.Text = morador.Cep
        TxtCpf.Text = morador.cpf
        TxtTelefone.Text = morador.Fone
        ' The DAO gives "" for a null e-mail, so the box is always set.
        If Not IsDBNull(morador.Email) Then
            TxtEmail.Text = morador.Email
        End If
        TxtProp.Text = morador.Proprietário
        TxtPropEndereco.Text = morador.PropEndereço
        TxtPropBairro.Text = morador.PropBairro
        TxtPropCidade.Text = morador.PropCidade
        TxtPropCep.Text = morador.PropCep
        TxtPropUf.Text = morador.PropEstado
        TxtPropTelefone.Text = morador.PropFone
        ' Only the text "1" checks the mail option; any other value, including empty, leaves it
        ' unchecked, and AtualizarUnidade writes it back as 1 or 0.
        If morador.TipoCadastro = "1" Then
            correio.Checked = True
        Else
            correio.Checked = False
        End If
        TxtSenha.Text = morador.Senha
        ' Shows the monthly value with two decimals, e.g. 150 becomes 150.00, or 150,00 under a
        ' comma-decimal locale.
        Valor.Text = FormatNumber(morador.ValorMensal, 2)
    End Sub
    Private Sub TxtBloco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBloco.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDbConnection(ConnectionString)
        ' OleDb binds ? parameters by their position, not by the name given to AddWithValue.
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                ' The first matching row's código becomes the company filter for every later query
                ' and report on this form.
                ws_CodEMp = MyDR.Item("código")
            Else
                ' With no match, ws_CodEMp keeps whatever an earlier selection set.
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            ' The residents load sits inside this Finally and runs only if the connection is still
            ' open here, which is the case when the reader above opened it; if opening failed, the
            ' resident list is left as it was.
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
                Conexao = New OleDbConnection(ConnectionString)
                MySql = "select * from unidades where empresa= ?"
                cmd = New OleDbCommand(MySql, Conexao)
                ' Falls back to an empty string when ws_CodEMp is Nothing.
                cmd.Parameters.AddWithValue("?", If(ws_CodEMp, ""))

                Try
                    cmd.Connection.Open()
                    MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                    ' The list holds only the residents of the condominium just picked.
                    ComboMoradores.Items.Clear()
                    ' Do...Loop While after a first successful Read adds every row, the first
                    ' included; an empty result shows a message instead.
                    If MyDR.Read Then
                        Do
                            ComboMoradores.Items.Add(MyDR.Item("morador"))

                        Loop While MyDR.Read
                    Else
                        MsgBox("Tabela de Moradores Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
                    End If
                Catch ex As Exception
                    MsgBox(Err.Description)
                    MsgBox("Erro Durante Leitura da Tabela Moradores.", MsgBoxStyle.Critical)
                Finally
                    If Conexao.State = ConnectionState.Open Then
                        Conexao.Close()
                    End If
                End Try

            End If
            ' Focus moves to the block box whether or not the lookups succeeded.
            TxtBloco.Focus()

        End Try

    End Sub

    Private Sub ComboMoradores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMoradores.SelectedIndexChanged


        Dim BLL As New BLL.Unidades
        Dim morador As New Model.Unidades
        ' Looks up the picked name within the current company; a Nothing result means no match and
        ' the boxes keep their contents.
        morador = BLL.ConsultarPorNome(ComboMoradores.Text, ws_CodEMp)

        If morador Is Nothing Then
            MsgBox("Morador Não Localizado. ")
        Else
            CamposText(morador)

        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        LimparCampos()
    End Sub
    ''' <summary>
    ''' Empties every box and unlocks block and unit, which a successful search by unit disables;
    ''' ws_bloco and ws_unidade keep their last values.
    ''' </summary>
    Private Sub LimparCampos()
        TxtBloco.Text = ""
        txtUnidade.Text = ""
        TxtMorador.Text = ""
        TxtEndereco.Text = ""
        TxtBairro.Text = ""
        TxtCidade.Text = ""
        TxtUf.Text = ""
        TxtCep.Text = ""
        TxtTelefone.Text = ""
        TxtEmail.Text = ""
        TxtSenha.Text = ""
        TxtProp.Text = ""
        TxtPropEndereco.Text = ""
        TxtPropBairro.Text = ""
        TxtPropCidade.Text = ""
        TxtPropCep.Text = ""
        TxtPropUf.Text = ""
        TxtPropTelefone.Text = ""
        correio.Checked = False
        Valor.Text = ""
        TxtBloco.Enabled = True
        txtUnidade.Enabled = True
        TxtCpf.Text = ""
        TxtBloco.Focus()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Dispose closes the form and releases its controls.
        Me.Dispose()
    End Sub

    Private Sub TxtMorador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMorador.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtMorador_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMorador.TextChanged

    End Sub

    Private Sub TxtEndereco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEndereco.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtBairro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBairro.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtCidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCidade.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtCidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCidade.TextChanged

    End Sub

    Private Sub TxtUf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUf.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtCep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCep.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTelefone.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtTelefone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTelefone.TextChanged

    End Sub

    Private Sub TxtCelular_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCelular.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEmail.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Enter in the resident e-mail box jumps straight to the owner name instead of
            ' following tab order.
            TxtProp.Focus()
        End If
    End Sub

    Private Sub TxtProp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtProp.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropEndereco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropEndereco.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropBairro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropBairro.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropUf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropUf.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropCep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropCep.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropCep_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPropCep.TextChanged

    End Sub

    Private Sub TxtPropTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropTelefone.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropTelefone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPropTelefone.TextChanged

    End Sub

    Private Sub TxtPropCelular_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropCelular.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtPropCelular_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPropCelular.TextChanged

    End Sub

    Private Sub TxtPropEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPropEmail.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Enter in the owner e-mail box puts focus on the save button, so a second Enter
            ' clicks it.
            Button1.Focus()
        End If
    End Sub

    Private Sub TxtPropEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPropEmail.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'faz as validaçoes
        If Trim(TxtMorador.Text) = "" Then
            MsgBox("Favor Informar Nome do Morador.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The box is rewritten with the result of EliminaPontoseBarras, so that is the cpf value
        ' saved.
        TxtCpf.Text = EliminaPontoseBarras(TxtCpf.Text)
        ' More than 11 characters (e.g. 14 digits) is checked with testacgc and 11 or fewer with
        ' testacpf, an empty value included; a zero result from either stops the save.
        If Len(TxtCpf.Text) > 11 Then
            If testacgc(TxtCpf.Text) = 0 Then
                MsgBox("CNPJ Inválido.")
                Exit Sub
            End If
        Else
            If testacpf(TxtCpf.Text) = 0 Then
                MsgBox("Cpf Inválido.")
                Exit Sub
            End If
        End If

        Conexao = New OleDbConnection(ConnectionString)
        'lê unidades
        MySql = " select * from unidades where bloco=? and unidade=? and empresa=?"

        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", TxtBloco.Text)
        cmd.Parameters.AddWithValue("?", txtUnidade.Text)
        cmd.Parameters.AddWithValue("?", If(ws_CodEMp, ""))

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                ws_opção = "Alterar"
            Else
                ws_opção = "Incluir"
            End If
            ' Closes the lookup's connection before AtualizarUnidade opens its own.
            Conexao.Close()

            ' Errors from the final write in AtualizarUnidade land in this Catch, and since that
            ' method reassigns the shared Conexao, the Finally below closes the connection the
            ' write opened.
            AtualizarUnidade()


        Catch ex As Exception
            MsgBox("Erro Durante Atualização da Tabela: Unidades. " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()

            End If
        End Try

    End Sub
    ''' <summary>
    ''' Puts an UPDATE or INSERT in MySql and its values in parametros, then runs it on a new
    ''' connection. It needs ws_opção set by Button1 first, and each value list must keep the exact
    ''' order of its ? marks.
    ''' </summary>
    Private Sub AtualizarUnidade()
        Dim parametros As New List(Of Object)
        ' Checked maps to tipocadastro 1 and unchecked to 0, the same mapping CamposText reads
        ' back.
        If correio.Checked = True Then
            ws_correio = 1
        Else
            ws_correio = 0
        End If
        If ws_opção = "Alterar" Then
            ' 22 markers: 19 columns in the SET, then company, block and unit in the WHERE,
            ' matching the 22 values below in the same order.
            MySql = " UPDATE Unidades SET   Morador = ?,Endereço =?,bairro =?"
            MySql = MySql & ",cidade =?,cep =?,estado =?, Fone =?"
            MySql = MySql & ",Proprietário =?, PropEndereço =?, PropCidade =?"
            MySql = MySql & ",PropBairro =?,PropCep =?,PropEstado =?"
            MySql = MySql & ",PropFone =?,cpf=?,email=?,tipocadastro=? "
            MySql = MySql & ",valormensal=?,senha=? "
            MySql = MySql & " where Empresa = ? and Bloco =? and unidade=?"
            parametros.AddRange(New Object() {TxtMorador.Text, TxtEndereco.Text, TxtBairro.Text, _
                TxtCidade.Text, TxtCep.Text, TxtUf.Text, TxtTelefone.Text, _
                TxtProp.Text, TxtPropEndereco.Text, TxtPropCidade.Text, _
                TxtPropBairro.Text, TxtPropCep.Text, TxtPropUf.Text, _
                TxtPropTelefone.Text, TxtCpf.Text, TxtEmail.Text, ws_correio, _
                Valor.Text, TxtSenha.Text, _
                If(ws_CodEMp, ""), TxtBloco.Text, txtUnidade.Text})
        Else    ' acha o campo Código e incrementa
            Conexao = New OleDbConnection(ConnectionString)
            ' Val turns each código text into a number, so 10 ranks above 9; MAX returns one row
            ' even when the company has no units, and that row holds Null.
            MySql = " select max(val(código)) as [Código]  from unidades where empresa=?"
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("?", If(ws_CodEMp, ""))

            Try
                cmd.Connection.Open()
                MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR.Read Then
                    ' "" & Null gives "", so Val returns 0 and a company's first unit gets código
                    ' 1; with codes 1 to 41 stored, the next is 42.
                    ws_código = Val("" & MyDR.Item("código")) + 1
                Else
                    MsgBox(" Erro no Campo Código.")
                    ' This Exit Sub, like the one in the Catch, skips the insert entirely.
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Erro Durante Incremento do campo Código.", MsgBoxStyle.Critical, "ALLETIX")
                Exit Sub
            Finally
                If Conexao.State = ConnectionState.Open Then
                    Conexao.Close()
                End If
            End Try
            ' 24 columns but 22 markers: Pessoa is fixed to 'F' and valormensal to '0', so the
            ' Valor box is not saved on insert, and código is stored as text through CStr.
            MySql = "INSERT INTO Unidades (Empresa,Bloco,Unidade,Pessoa,Morador,Endereço,bairro,cidade,cep,estado,Fone,Proprietário,PropEndereço,"
            MySql = MySql & "PropCidade,PropBairro,PropCep,PropEstado,PropFone,cpf,email,tipocadastro,valormensal,código,senha ) "
            MySql = MySql & " Values (?,?,?,'F',?,?,"
            MySql = MySql & "?,?,?,?,?,"
            MySql = MySql & "?,?,?,?,?,"
            MySql = MySql & "?,?,?,?,?,'0',?,?)"
            parametros.AddRange(New Object() {If(ws_CodEMp, ""), TxtBloco.Text, txtUnidade.Text, TxtMorador.Text, TxtEndereco.Text, _
                TxtBairro.Text, TxtCidade.Text, TxtCep.Text, TxtUf.Text, TxtTelefone.Text, _
                TxtProp.Text, TxtPropEndereco.Text, TxtPropCidade.Text, TxtPropBairro.Text, TxtPropCep.Text, _
                TxtPropUf.Text, TxtPropTelefone.Text, TxtCpf.Text, TxtEmail.Text, ws_correio, CStr(ws_código), TxtSenha.Text})

        End If

        Conexao = New OleDbConnection(ConnectionString)
        cmd = New OleDbCommand(MySql, Conexao)
        ' The order of this loop is what binds each value to its ? mark.
        For Each parametro As Object In parametros
            cmd.Parameters.AddWithValue("?", parametro)
        Next

        ' Nothing here catches a failure of this open or write; Button1's Try handles it, and
        ' Button1's Finally closes the connection.
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        MsgBox("Registro Atualizado.", MsgBoxStyle.Information, "ALLETIX")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'btnLocalizar

        Dim BLL As New BLL.Unidades
        Dim morador As New Model.Unidades
        Try
            ' Finds a unit by block and unit number within the current company.
            morador = BLL.ConsultarPorUnidade(TxtBloco.Text, txtUnidade.Text, ws_CodEMp)

            If morador Is Nothing Then
                MsgBox("Morador Não Localizado. ")
            Else
                CamposText(morador)


                ' Locking block and unit after a hit keeps the loaded key, so the next save in
                ' Button1 updates that same row; LimparCampos unlocks them.
                TxtBloco.Enabled = False
                txtUnidade.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Morador Não Localizado. " & Err.Description)

        End Try
        ' Focus moves to the resident name whether or not the unit was found.
        TxtMorador.Focus()
    End Sub


    Private Sub txtUnidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidade.TextChanged

    End Sub

    Private Sub TxtBloco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBloco.TextChanged

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' New entries need a chosen company, because ws_CodEMp comes from that choice.
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condomínio.")
            ComboCondominios.Focus()
            Exit Sub
        End If
        Lançamentos.Show()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub
    ''' <summary>
    ''' Creates a GerarEnvelope and prints it through DoPrint; the form keeps no reference to it.
    ''' </summary>
    Public Sub ImprimirEnvelope()
        Dim relatório As GerarEnvelope
        relatório = New GerarEnvelope()
        relatório.DoPrint()
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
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
        ' For the name "Gerar AR Correio", GerarArquivoAR runs first, and the .rpt check below
        ' still applies.
        If Trim(Relatórios.Text) = "Gerar AR Correio" Then
            GerarArquivoAR()
        End If
        ' Dir looks for the .rpt by name alone, relative to the current directory, and returns an
        ' empty string when the file is absent.
        If Dir((Trim(Relatórios.Text)) & ".rpt") = "" Then
            MsgBox("Arquivo: " & Relatórios.Text & ", Não encontrado.")
            Exit Sub
        End If
        ' For a String, = Nothing is true for both Nothing and "", so both end as "" before Trim.
        If ws_bloco = Nothing Then
            ws_bloco = ""
        End If
        If ws_unidade = Nothing Then
            ws_unidade = ""
        End If

        Conexao = New OleDbConnection(ConnectionString)
        ' With no WHERE clause, every row of parâmetros receives the company code, company name,
        ' block and unit chosen here.
        MySql = " update parâmetros set empresa =? , NomeEmpresa=?, bloco=?,unidade=?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", If(ws_CodEMp, ""))
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        cmd.Parameters.AddWithValue("?", Trim(ws_bloco))
        cmd.Parameters.AddWithValue("?", Trim(ws_unidade))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Conexao.Close()

        Catch ex As Exception
            MsgBox("Erro Durante Gravação da Tabela Parâmetros. " & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()

            End If
        End Try
        ' Cancelling the print dialog stops before the report, but parâmetros has already been
        ' written.
        If PrintDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Dim CrystalReport1 As New Crystal.CrystalReport

        ' The full path is App_Path() plus the chosen name, e.g. the choice Envelope-DRA gives
        ' App_Path() followed by Envelope-DRA.rpt.
        CrystalReport1.ReportFileName = App_Path() & Trim(Relatórios.Text) & ".rpt"

        CrystalReport1.Destination = Crystal.DestinationConstants.crptToWindow
        CrystalReport1.WindowShowPrintSetupBtn = True
        CrystalReport1.WindowState = Crystal.WindowStateConstants.crptMaximized
        ' DiscardSavedData makes the report read current data instead of data stored in the file.
        CrystalReport1.DiscardSavedData = True
        CrystalReport1.ProgressDialog = False
        CrystalReport1.WindowShowRefreshBtn = True
        ' The first eight characters decide the destination: "Envelope-DRA" gives "ENVELOPE" and
        ' goes to the printer, while any other name opens in the maximized window.
        If UCase(Mid(Relatórios.Text, 1, 8)) = "ENVELOPE" Then
            CrystalReport1.Destination = Crystal.DestinationConstants.crptToPrinter
        End If
        ' Setting Action to 1 runs the report with the settings above.
        CrystalReport1.Action = 1

    End Sub
    ''' <summary>
    ''' Reads the company's units, sets ws_código from the first row's código plus one, then runs
    ''' the same query text a second time.
    ''' </summary>
    Public Sub GerarArquivoAR()

        Conexao = New OleDbConnection(ConnectionString)
        MySql = " select * from unidades where empresa=?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", If(ws_CodEMp, ""))

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                ' Only the first row read is used, and with no ORDER BY the query sets no row
                ' order.
                ws_código = Val(MyDR.Item("código")) + 1
            Else
                MsgBox(" Erro no Campo Código.")
            End If

        Catch ex As Exception
            MsgBox("Erro Durante Incremento do campo Código.", MsgBoxStyle.Critical, "ALLETIX")
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

        ' MySql still holds the select, so this second command repeats it with the same company
        ' value through ExecuteNonQuery; no Try here catches its failures.
        Conexao = New OleDbConnection(ConnectionString)
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", If(ws_CodEMp, ""))

        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        Conexao.Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Opens ExplorarUnidades without checking for a chosen company, unlike Button5 and
        ' Button8.
        ExplorarUnidades.Show()

    End Sub

    Private Sub TxtCpf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCpf.TextChanged

    End Sub
End Class
