' Records charges for one unit of a block in the lançamentos table through OleDb, and lists them
' in a grid. AtualizarGrid loads the entries matching ws_CodEMp, ws_bloco, ws_unidade and the date
' in DataDia, and runs again on load, on a date change, after a save and after a single-row
' delete. Saving looks for an entry with the same company, block, unit, description and day, then
' updates its value or inserts a new row. Clicking a grid row copies its description and value
' into the inputs, so the next save overwrites that row. A separate button deletes one
' description's entries for the whole company on one day.
Imports System.Data.OleDb


Public Class Lançamentos
    Private Sub Lançamentos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' These are suggested descriptions only. Save and delete read Tipos.Text, so typed free
        ' text is accepted too. Save trims the trailing space, so "Multa por infração ao
        ' Regulamento Interno R$ " is stored and matched without it.
        Tipos.Items.Add("Taxa de Utilização da Churrasqueira R$ ")
        Tipos.Items.Add("Taxa de Utilização do Salão de Festas R$ ")
        Tipos.Items.Add("Aquisição de Controle Remoto R$ ")
        Tipos.Items.Add("Aquisição de Cartão de Identificação do Veículo R$ ")
        Tipos.Items.Add("Aquisição de Cartão para destrava do carrinho de compras R$ ")
        Tipos.Items.Add("No Pagamento do Mês Anterior, Não foi Concedido Desconto de R$ ")
        Tipos.Items.Add("Multa por infração ao Regulamento Interno R$ ")
        Tipos.Items.Add("FUNDO DE RESERVA")
        Tipos.Items.Add("FUNDO DE MELHORIAS")

        AtualizarGrid()

    End Sub
    Private Sub AtualizarGrid()
        ' Fill opens and closes a closed connection on its own, so nothing here opens or closes
        ' it.
        Conexao = New OleDbConnection(ConnectionString)

        MySql = "  select * from lançamentos where empresa =? and bloco=? and unidade=? and data=?"
        da = New OleDbDataAdapter(MySql, Conexao)
        da.SelectCommand.Parameters.AddWithValue("empresa", ws_CodEMp & "")
        da.SelectCommand.Parameters.AddWithValue("bloco", Trim(ws_bloco))
        da.SelectCommand.Parameters.AddWithValue("unidade", Trim(ws_unidade))
        ' .Date drops the picker's time of day, so only the calendar day is compared.
        da.SelectCommand.Parameters.AddWithValue("data", DataDia.Value.Date)
        ds = New DataSet()
        da.Fill(ds, "lançamentos")

        With Me.DataGridView1
            ' The row template is changed before the DataSource is set, because only rows created
            ' after the change get the 30-pixel height.
            Dim tg As DataGridViewRow = .RowTemplate
            tg.Height = 30
            tg.MinimumHeight = 30

            .DataSource = ds.Tables("lançamentos")

            .GridColor = Color.Red
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.Green
            .DefaultCellStyle.SelectionForeColor = Color.Yellow
            ' Wrapping together with the 30-pixel minimum height lets long descriptions in column
            ' 4 show on more than one line.
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToResizeColumns = False

            .RowsDefaultCellStyle.BackColor = Color.Bisque
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige

            ' Columns 0 to 2 are kept at minimal width. The click and delete handlers read column 4
            ' as the description and column 5 as the value, so the table's column order must keep
            ' those positions.
            .Columns(0).Width = .Columns(0).MinimumWidth
            .Columns(1).Width = .Columns(1).MinimumWidth
            .Columns(2).Width = .Columns(2).MinimumWidth

            .Columns(3).Width = 70
            .Columns(4).Width = 500
            .Columns(5).Width = 100

            Conexao = Nothing

            With .Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
        End With
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A description is required because it is part of the key used to find an existing entry.
        If Trim(Tipos.Text) = "" Then
            MsgBox("Favor Informar ou Selecionar a Descrição do Lançamento.", MsgBoxStyle.Information)
            Tipos.Focus()
            Exit Sub
        End If

        ' Save stops here only when both block and unit are blank.
        If (Trim(ws_bloco) = "" And Trim(ws_unidade) = "") Then
            MsgBox("Favor Selecionar Bloco e Apartamento Para Lançamento.")
            Exit Sub
        End If

        Conexao = New OleDbConnection(ConnectionString)

        If ws_tipoUnidade = "1" Then
            MySql = "select * from lançamentos where empresa=? and bloco=? and unidade=? and lançamento= ? and data=?"
        Else
            MySql = "select * from lançamentos where empresa=? and bloco=? and unidade=? and lançamento= ? and data=?"
        End If
        ' OleDb binds "?" placeholders by position, not by name. The parameters must therefore be
        ' added in the same order as the placeholders in the SQL.
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("empresa", ws_CodEMp & "")
        cmd.Parameters.AddWithValue("bloco", ws_bloco & "")
        cmd.Parameters.AddWithValue("unidade", ws_unidade & "")
        cmd.Parameters.AddWithValue("lancamento", Trim(Tipos.Text))
        cmd.Parameters.AddWithValue("data", DataDia.Value.Date)

        Try
            cmd.Connection.Open()
            ' CloseConnection ties the first connection's closing to the reader's.
            MyDR = cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

            ' Read returns True when at least one entry already has this key. One save per
            ' description per day therefore keeps a single row. For example, saving 50,00 and then
            ' 80,00 for the same description on the same day leaves one row holding 80,00.
            Dim existe As Boolean = MyDR.Read()
            MyDR.Close()
            If existe Then
                MySql = " update lançamentos set valor=? where empresa=? and bloco=? and unidade=? and lançamento= ? and data=?"
            Else
                MySql = " insert into lançamentos(empresa,bloco,unidade,lançamento,valor,data) values (?,?,?,?,?,?)"
            End If

            ' A second connection is opened for the write.
            Conexao = New OleDbConnection(ConnectionString)
            cmd = New OleDbCommand(MySql, Conexao)
            If existe Then
                ' In the update, valor is the first placeholder, so it is added first. In the
                ' insert below, it is added fifth to match the column list.
                cmd.Parameters.AddWithValue("valor", FormatNumber(Valor.Text, 2))
                cmd.Parameters.AddWithValue("empresa", ws_CodEMp & "")
                cmd.Parameters.AddWithValue("bloco", ws_bloco & "")
                cmd.Parameters.AddWithValue("unidade", ws_unidade & "")
                cmd.Parameters.AddWithValue("lancamento", Trim(Tipos.Text))
                cmd.Parameters.AddWithValue("data", DataDia.Value.Date)
            Else
                cmd.Parameters.AddWithValue("empresa", ws_CodEMp & "")
                cmd.Parameters.AddWithValue("bloco", ws_bloco & "")
                cmd.Parameters.AddWithValue("unidade", ws_unidade & "")
                cmd.Parameters.AddWithValue("lancamento", Trim(Tipos.Text))
                cmd.Parameters.AddWithValue("valor", FormatNumber(Valor.Text, 2))
                ' The insert sends the date as short-date text built from the picker. The lookup
                ' and the update send DataDia.Value.Date.
                cmd.Parameters.AddWithValue("data", FormatDateTime(DataDia.Value, DateFormat.ShortDate))
            End If
            cmd.Connection.Open()

            cmd.ExecuteNonQuery()
            Conexao.Close()

        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Contas. " & Err.Description, vbCritical)
            ' Exit Sub skips the grid refresh after a failure. The Finally block still runs before
            ' the method returns.
            Exit Sub
        Finally
            ' At this point Conexao refers to whichever connection was created last. If the
            ' failure happened before the write connection was created, that is the read
            ' connection.
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        AtualizarGrid()
    End Sub

    Private Sub Tipos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tipos.SelectedIndexChanged
        ' Selecting a type, changing the date and pressing Enter in Valor move focus through the
        ' fields in data-entry order: description, date, value, save button.
        DataDia.Focus()
    End Sub


    Private Sub DataDia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataDia.TextChanged
        Valor.Focus()
    End Sub


    Private Sub DataDia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataDia.ValueChanged
        ' Each date change reloads the grid, so the grid only ever lists entries for the chosen
        ' day.
        AtualizarGrid()
    End Sub

    Private Sub Valor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Valor.KeyPress
        ' Char 13 is Enter. It moves focus to the save button rather than clicking it, and leaving
        ' Valor this way fires the formatting in Valor_LostFocus.
        If e.KeyChar = Convert.ToChar(13) Then Button1.Focus()
    End Sub

    Private Sub Valor_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Valor.LostFocus
        ' The value is rewritten with two decimals in the current culture's format, for example
        ' 12.5 becomes 12.50. Save applies FormatNumber again, so the stored value and the
        ' displayed value match.
        If Trim(Valor.Text) <> "" Then Valor.Text = FormatNumber(Valor.Text, 2)
    End Sub

    Private Sub Valor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Valor.TextChanged

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' With FullRowSelect, a click on a cell selects its whole row. A click on a header or on
        ' an empty area can leave no row selected.
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        ' The description is trimmed the same way save trims it, so saving right after a click
        ' finds this row and updates it instead of inserting.
        Tipos.Text = Trim(DataGridView1.SelectedRows(0).Cells(4).Value)
        Valor.Text = FormatNumber(DataGridView1.SelectedRows(0).Cells(5).Value, 2)
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        ' The Delete key, as the "Excluir=DEL" label says.
        If e.KeyCode = Keys.Delete Then
            If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
            ' Nothing is deleted unless the answer is Yes.
            If MsgBox("Confirma Exclusão do Lançamento: " & DataGridView1.SelectedRows(0).Cells(4).Value & "?", vbYesNo) = vbYes Then
                Conexao = New OleDbConnection(ConnectionString)
                ' This matches company, description, block, unit and the row's date (column 3), so
                ' it removes that day's entry only.
                MySql = " delete * from lançamentos where empresa=? and lançamento=? and bloco=? and unidade=? and data=?"
                cmd = New OleDbCommand(MySql, Conexao)
                cmd.Parameters.AddWithValue("empresa", ws_CodEMp & "")
                cmd.Parameters.AddWithValue("lancamento", Trim(DataGridView1.SelectedRows(0).Cells(4).Value))
                cmd.Parameters.AddWithValue("bloco", Trim(ws_bloco))
                cmd.Parameters.AddWithValue("unidade", Trim(ws_unidade))
                ' The date comes from the row's own cell rather than from the picker.
                cmd.Parameters.AddWithValue("data", DataGridView1.SelectedRows(0).Cells(3).Value)
                cmd.Connection.Open()

                cmd.ExecuteNonQuery()
                Conexao.Close()
                AtualizarGrid()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        My.Forms.Excel.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The description is required because it is the only filter besides company and date.
        If Trim(Tipos.Text) = "" Then
            MsgBox("Selecionar/Digitar Tipo de Lançamento.")
            Tipos.Focus()
            Exit Sub
        End If

        ' The prompt names the description and the day, because the delete below reaches every
        ' block and unit.
        If MsgBox("Atenção! Todos os Lançamentos de: " & Tipos.Text & ", do dia " & FormatDateTime(DataDia.Value, DateFormat.ShortDate) & ", Serão Excluidos, Confirma?", vbQuestion + vbYesNo) = MsgBoxResult.No Then Exit Sub

        Conexao = New OleDbConnection(ConnectionString)
        ' Block and unit are not part of the filter. For the current company, every entry with
        ' this description on this day is removed, whichever apartment it belongs to.
        cmd = New OleDbCommand("delete * from lançamentos where empresa=? and lançamento=? and data=?", Conexao)
        cmd.Parameters.AddWithValue("empresa", ws_CodEMp & "")
        cmd.Parameters.AddWithValue("lancamento", Trim(Tipos.Text))
        ' As in AtualizarGrid, only the calendar day of the picker is compared.
        cmd.Parameters.AddWithValue("data", DataDia.Value.Date)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()

        Conexao.Close()
        MsgBox("Operação Concluída.")
    End Sub
End Class
