' A form that records payment of a condominium billing slip. On load it lists the companies from
' the empresas table. Choosing a company stores its code in the shared ws_CodEMp, which later
' filters every slip and resident lookup. Pressing Enter moves the user through Bloco, Unidade,
' Documento and ValorTotal, and each step looks up or derives the next values. Button1 then writes
' the payment date, the amount paid and the surcharge onto the matching boletos row. The
' connection, command, SQL text and reader live in shared variables that each handler reassigns
' before use.
Imports System.Data
Public Class BaixarBoleto
    Private Sub ValorTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ValorTotal.KeyPress
        ' Character 13 is the Enter key, which confirms the field.
        If e.KeyChar = Convert.ToChar(13) Then
            If Trim(ValorTotal.Text) = "" Then
                Exit Sub
            Else
                ValorTotal.Text = FormatNumber(ValorTotal.Text, 2)
                ' The surcharge is paid minus slip amount. For example, paid 105,00 against a slip
                ' of 100,00 gives 5,00. Underpayment gives a negative value. Before a slip is
                ' looked up there is no slip amount and no surcharge yet.
                If Trim(Valor.Text) <> "" Then Encargos.Text = FormatNumber(CDbl(ValorTotal.Text) - CDbl(Valor.Text), 2)
                ' Sending TAB moves focus to the next control in the form's tab order.
                SendKeys.Send("{TAB}")
            End If
           
        End If
    End Sub

    Private Sub ValorTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValorTotal.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ValorTotal.Text = "" Then
            MsgBox("Atenção! Informar Valor Pago.")
            ValorTotal.Focus()
            Exit Sub
        End If
        ' The surcharge is recomputed only when Encargos was left blank and a slip amount is
        ' loaded, so a surcharge typed by hand is kept.
        If Trim(Encargos.Text) = "" And Trim(Valor.Text) <> "" Then
            Encargos.Text = FormatNumber(CDbl(ValorTotal.Text) - CDbl(Valor.Text), 2)
        End If
        ' OleDb binds the ? markers by position, so the parameters below must be added in exactly
        ' this order.
        MySql = " update boletos set datapagto=?,valorpago=?,encargos=? where bloco=? and unidade=? and numdoc=?  and vencto=? and empresa=?"
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        ' Only the date part is stored, so the time of day from the picker is dropped.
        cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = DataPagto.Value.Date
        cmd.Parameters.AddWithValue("?", FormatNumber(ValorTotal.Text, 2))
        cmd.Parameters.AddWithValue("?", Encargos.Text)
        cmd.Parameters.AddWithValue("?", Trim(Bloco.Text))
        cmd.Parameters.AddWithValue("?", Trim(Unidade.Text))
        cmd.Parameters.AddWithValue("?", Trim(Documento.Text))
        ' This must equal the due date loaded by Documento_KeyPress; if the picker is changed
        ' afterwards, no row will match.
        cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = DataVcto.Value.Date
        ' Concatenating with an empty string turns Nothing into an empty string before binding.
        cmd.Parameters.AddWithValue("?", "" & ws_CodEMp)
        cmd.Connection.Open()
        ' A slip that no row matches is not paid, logged or cleared.
        If cmd.ExecuteNonQuery() = 0 Then
            Conexao.Close()
            MsgBox("Documento Não Encontrado.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Conexao.Close()
        ' Appends a timestamped line to LOGGML.dat under App_Path with the block, the unit and the
        ' SQL text, but not the bound values.
        MeuLog.log(String.Format(CStr(Now())) & " - Boletos        - " & "Boleto baixado: " & "Bloco=" & Trim(Bloco.Text) & " Unidade=" & Trim(Unidade.Text) & " " & MySql, App_Path() & "LOGGML.dat")
        ' With no company chosen the form closes after one payment. Otherwise the fields are
        ' cleared for the next slip, keeping ws_CodEMp and both dates.
        If ComboCondominios.Text = "" Then
            Dispose()
        Else
            Bloco.Text = ""
            Unidade.Text = ""
            Documento.Text = ""
            ValorTotal.Text = ""
            Valor.Text = ""
            Encargos.Text = ""
            Bloco.Focus()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes the form without writing anything.
        Dispose()
    End Sub

    Private Sub BaixarBoleto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            ' CloseConnection closes the connection when the reader is closed; the Finally block
            ' also closes it if it is still open.
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            While MyDR.Read() = True
                ' Only names are listed here; the company code is resolved when a name is
                ' selected.
                ComboCondominios.Items.Add(MyDR("nome"))
            End While
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()            'Fecha a conexão
            End If


        End Try
        ValorTotal.Focus()
    End Sub

    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        ' The match is by displayed name, and only the first matching row is read.
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read() = True Then
                ' ws_CodEMp supplies the empresa filter for the slip lookup, the resident lookup
                ' and the update.
                ws_CodEMp = Trim(MyDR("código"))
                ' Builds a second connection string that points at the company's own database
                ' file, found under App_Path.
                ConnectionStringItau = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + App_Path() & Trim(MyDR("bancodedados")) & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
                ws_bancoDados = Trim(MyDR("bancodedados"))
                ' Only the first character of tipounidade is kept.
                ws_tipoUnidade = Mid(MyDR("tipounidade"), 1, 1)
                Bloco.Focus()
            Else
                ' Reached when no empresas row has the selected name.
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()            'Fecha a conexão
            End If


        End Try

    End Sub

    Private Sub Encargos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Encargos.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            ' Enter moves focus to the save button but does not save by itself.
            Button1.Focus()
        End If
    End Sub

    Private Sub Encargos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Encargos.TextChanged

    End Sub

    Private Sub Bloco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Bloco.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            Unidade.Focus()
        End If
    End Sub

    Private Sub Bloco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bloco.TextChanged

    End Sub

    Private Sub Unidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Unidade.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            Dim rn As New BLL.Unidades()
            Dim Morador As New Model.Unidades()
            Try
                ' The resident is looked up by Bloco, Unidade and company code. Nothing means no
                ' resident was found, and focus moves to Documento only on success.
                Morador = rn.ConsultarPorUnidade(Bloco.Text, Unidade.Text, ws_CodEMp)
                If Morador Is Nothing Then
                    MsgBox("Morador Não Localizado. ")
                Else
                    Nome.Text = Morador.Morador
                    Documento.Focus()
                End If
            Catch ex As Exception
                MsgBox("Morador Não Localizado. " & Err.Description)
            End Try


        End If
    End Sub

    Private Sub Unidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unidade.TextChanged

    End Sub

    Private Sub Documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Documento.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
             
            Conexao = New OleDb.OleDbConnection(ConnectionString)

            ' The slip is found by company and document number only; Bloco and Unidade take no
            ' part in this filter.
            MySql = " select * from boletos where empresa = ? and  numdoc=?"
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("?", "" & ws_CodEMp)
            cmd.Parameters.AddWithValue("?", Trim(Documento.Text))

            Try
                cmd.Connection.Open()
                MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                If MyDR.Read() = True Then
                    ' A non-null payment date means the slip is already paid. Exit Sub inside Try
                    ' still runs Finally, so the connection is closed.
                    If IsDBNull(MyDR("datapagto")) = False Then
                        MsgBox("Atenção! Este Documento Já Foi baixado em : " & MyDR("datapagto"))
                        Exit Sub
                    End If
                    ' Block and unit are copied from the slip only when Bloco was left empty.
                    ' Typed values are kept and later used by the update, so they must match the
                    ' slip's row.
                    If Trim(Bloco.Text) = "" Then
                        Bloco.Text = MyDR("bloco")
                        Unidade.Text = MyDR("unidade")
                    End If
                    Valor.Text = FormatNumber(MyDR("valor"), 2)
                    ' Loading the due date here lets the update's vencto filter match this slip.
                    DataVcto.Value = CDate(MyDR("vencto"))
                    ValorTotal.Focus()
                Else
                    MsgBox("Documento Não Encontrado.", MsgBoxStyle.Critical)
                    Documento.Focus()
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
                MsgBox("Erro Durante Leitura da Tabela Boletos. " & Err.Description, MsgBoxStyle.Critical)
                ' Leaves without filling amounts; Finally still closes the connection.
                Exit Sub
            Finally
                If Conexao.State = ConnectionState.Open Then
                    Conexao.Close()            'Fecha a conexão
                End If


            End Try
        End If
    End Sub

    Private Sub Documento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Documento.TextChanged

    End Sub
End Class
