' Records boletos one at a time for a company chosen from the empresas table. Selecting a company
' stores its code, database file and unit type in variables shared with the rest of the program,
' and the unit lookup and the save both read that code, so a company must be picked first.
' Pressing Enter moves the cursor from field to field, and the unit lookup fills in the resident's
' name. Button1 validates the entry, refuses a document number the company already has, inserts
' the row into boletos and prepares the form for the next slip or installment.
Imports System.Data.oledb
Imports System.Math

Public Class BoletosIn

    Private Sub BoletosIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the company combo with every name in empresas; the selection handler later looks
        ' the row up again by that name.
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MyDR.Read()
                ComboCondominios.Items.Add(MyDR.Item("nome"))
            Loop
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            ' Reaching Finally with the connection still open means the read failed before the
            ' reader could close it through CommandBehavior.CloseConnection.
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub

    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        ' OleDb binds each ? by position, not by name, so the order of the Add calls must match
        ' the order of the placeholders.
        cmd.Parameters.AddWithValue("@nome", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read() Then
                ' ws_CodEMp becomes the empresa key for the unit lookup, both duplicate checks and
                ' the insert.
                ws_CodEMp = Trim(MyDR.Item("código"))
                ConnectionStringItau = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_Path() & Trim(MyDR.Item("bancodedados")) & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
                ws_bancoDados = Trim(MyDR.Item("bancodedados"))
                ' Only the first character is kept; Button1 compares it with "1" to decide how the
                ' block is stored.
                ws_tipoUnidade = Mid(MyDR.Item("tipounidade"), 1, 1)

                ' Sends the cursor to the block field to start the entry sequence.
                Bloco.Focus()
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

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Bloco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Bloco.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter acts like Tab, moving to the next control in tab order.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Bloco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bloco.TextChanged

    End Sub

    Private Sub Unidade_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Unidade.GotFocus
        Unidade.SelectAll()
    End Sub

    Private Sub Unidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Unidade.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Dim bllUni As New BLL.Unidades
            Dim mUnid As New Model.Unidades
            Try
                ' The lookup is keyed by block, unit and the selected company's code, so it
                ' depends on a company having been chosen.
                mUnid = bllUni.ConsultarPorUnidade(Bloco.Text, Unidade.Text, ws_CodEMp)
                If mUnid Is Nothing Then
                    MsgBox("Morador Não Localizado. ")
                    Nome.Text = ""
                    Exit Sub
                Else
                    ' A found unit fills in the resident's name and clears Documento, so a new
                    ' document number is typed or generated.
                    Nome.Text = mUnid.Morador
                    Documento.Text = ""
                    Documento.Focus()
                End If
            Catch ex As Exception
                ' Any exception during the lookup is reported with the same not-found text plus
                ' the error description.
                MsgBox("Morador Não Localizado. " & Err.Description)
            End Try
        End If
    End Sub

    Private Sub Unidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unidade.TextChanged

    End Sub

    Private Sub Documento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Documento.GotFocus
        Documento.SelectAll()
    End Sub

    Private Sub Documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Documento.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Each new document starts with an empty installment suffix.
            parcela.Text = ""
            parcela.Focus()
        End If
    End Sub

    Private Sub Documento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Documento.TextChanged

    End Sub

    Private Sub Valor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Valor.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Trim(Valor.Text) = "" Then
                ' Blank text becomes 0 so that the numeric comparison below has a number to
                ' compare.
                Valor.Text = 0
            End If
            ' With installments on, Enter on a zero value ends the series and returns to Documento
            ' for a new document.
            If Valor.Text = 0 And parcelar.Checked = True Then
                Documento.Focus()
                Exit Sub
            End If
            ' The value is shown with two decimals; the formatted text is what gets saved later.
            Valor.Text = FormatNumber(Valor.Text, 2)
            contador = 1
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Valor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Valor.TextChanged

    End Sub

    Private Sub DataVcto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataVcto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub DataVcto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataVcto.ValueChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim blocoIns As String

        ' Block and unit are both required because they identify the resident and make up part of
        ' a generated document number.
        If Trim(Bloco.Text) = "" Or Trim(Unidade.Text) = "" Then
            MsgBox("Favor Informar Número do Bloco e Unidade.")
            Bloco.Focus()
            Exit Sub
        End If

        ' OrElse keeps the numeric comparison away from blank or non-numeric text.
        If Trim(Valor.Text) = "" OrElse Not IsNumeric(Valor.Text) OrElse Valor.Text = 0 Then
            MsgBox("Favor Informar Valor do Documento.")
            Valor.Focus()
            Exit Sub
        End If

        ' The picker's time of day is left out, so any time of the current day matches.
        If DataVcto.Value.Date = Today Then
            ' A due date falling on the current day is rejected and focus returns to the date
            ' picker.
            MsgBox("Verificar vencimento.")
            DataVcto.Focus()
            Exit Sub
        End If


        If Trim(Documento.Text) = "" Then
            ' With a dd/MM/yyyy date display, characters 4-5 are the month and 9-10 the last two
            ' digits of the year. Block "B2", unit "101", month "03" and year ending "25" give "2"
            ' & "101" & "03" & "25" = "21010325".
            Documento.Text = Mid(Bloco.Text, 2, 1) & Trim(Unidade.Text) & Mid(DataVcto.Value, 4, 2) & Mid(DataVcto.Value, 9, 2)
        End If


        Conexao = New OleDbConnection(ConnectionString)
        ' The due date is written as an Access #MM/dd/yyyy# literal, so the month comes first
        ' whatever the regional settings are.
        MySql = " select * from boletos where empresa = ? and  vencto=#" & Format(DataVcto.Value, "MM/dd/yyyy") & "# and numdoc = ?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("@empresa", ws_CodEMp)
        ' The stored numdoc is the document plus the installment: "21010325" with installment "3"
        ' becomes "210103253".
        cmd.Parameters.AddWithValue("@numdoc", Trim(Documento.Text) & Trim(parcela.Text))
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                MsgBox("Atenção! Já existem Lançamentos Com Este Vencimento e Número de Documento. ", MsgBoxStyle.Critical)
                ' Leaving from inside Try still runs Finally, so the connection is closed before
                ' the method returns.
                Exit Sub
            Else

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Boletos. " & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

        Conexao = New OleDbConnection(ConnectionString)
        ' This check covers any due date. The earlier, narrower query only picks the more specific
        ' message when the dates also match.
        MySql = " select * from boletos where empresa = ? and  numdoc = ?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("@empresa", ws_CodEMp)
        cmd.Parameters.AddWithValue("@numdoc", Trim(Documento.Text) & Trim(parcela.Text))
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If MyDR.Read Then
                MsgBox("Atenção! Já existem Lançamentos Com Este Número de Documento. ", MsgBoxStyle.Critical)
                Exit Sub
            Else

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Boletos. " & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try


        ' Both branches use the same INSERT and differ only in the block value. With unit type
        ' "1", only the block's second character is kept, so "B2" is stored as "2".
        If ws_tipoUnidade = "1" Then
            MySql = " INSERT INTO Boletos (empresa,Bloco,Unidade,morador,Vencto,NumDoc,Valor,ocorrências) values(?,?,?,?,?,?,?,?)"
            blocoIns = Mid(Trim(Bloco.Text), 2, 1)
        Else

            MySql = " INSERT INTO Boletos (empresa,Bloco,Unidade,morador,Vencto,NumDoc,Valor,ocorrências) values(?,?,?,?,?,?,?,?)"
            blocoIns = Trim(Bloco.Text)
        End If

        ' Reuses the connection from the second check, which Finally closed; it is opened again
        ' below.
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("@empresa", ws_CodEMp)
        cmd.Parameters.AddWithValue("@bloco", blocoIns)
        cmd.Parameters.AddWithValue("@unidade", Trim(Unidade.Text))
        cmd.Parameters.AddWithValue("@morador", Trim(Nome.Text))
        ' The due date is sent as text in the current culture's short-date format.
        cmd.Parameters.AddWithValue("@vencto", FormatDateTime(DataVcto.Value, DateFormat.ShortDate))
        cmd.Parameters.AddWithValue("@numdoc", Trim(Documento.Text) & Trim(parcela.Text))
        ' The value goes in as the text formatted earlier by FormatNumber.
        cmd.Parameters.AddWithValue("@valor", Valor.Text)
        cmd.Parameters.AddWithValue("@ocorrencias", Trim(Obs.Text))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro Durante Gravação da Tabela: Boletos. " & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            Conexao.Close()
        End Try
        ' Clears the value and note for the next entry, while block, unit, name and date stay as
        ' they are.
        Valor.Text = 0
        Obs.Text = ""
        If parcelar.Checked = True Then
            ' Val treats an empty or non-numeric suffix as 0, so the first saved installment moves
            ' the suffix to 1.
            If Val(parcela.Text) = 0 Then
                parcela.Text = 1
                Valor.Focus()
            Else
                ' The string is converted to a number before adding, so "2" becomes 3; focus
                ' returns to Valor for the next installment of the same document.
                parcela.Text = parcela.Text + 1
                Valor.Focus()
            End If
        Else
            ' Without installments, the next slip needs a new document number.
            Documento.Text = ""
            Documento.Focus()
        End If


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Bloco.Text = ""
        Unidade.Text = ""
        Nome.Text = ""
        Documento.Text = ""
        ' Resets the entry fields but leaves the installment suffix and due date as they are.
        Valor.Text = 0
        Obs.Text = ""
        Bloco.Focus()
    End Sub

    Private Sub Obs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Obs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Nome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Nome.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Documento.Focus()
        End If
    End Sub

    Private Sub Nome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Adds the typed note to the list so it can be picked again for later slips.
        Obs.Items.Add(Obs.Text)
    End Sub

    Private Sub Obs_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Obs.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in the note field saves the slip through Button1's handler.
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Obs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Obs.SelectedIndexChanged

    End Sub

    Private Sub parcela_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles parcela.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Next step after the installment suffix is the due date.
            DataVcto.Focus()
        End If
    End Sub

    Private Sub parcela_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles parcela.TextChanged

    End Sub
End Class
