' Lists a condominium's payment slips from the boletos table in a grid, filtered by block, unit,
' due date and payment status. On load the condominium combo is filled from the empresas table.
' Picking a condominium looks up its code and database file and stores them in shared variables
' that the slip queries read. Each filter button checks that a condominium is chosen, writes the
' query text into MySql, with optional block and unit conditions in ws_opção, and then calls
' MostraGrid to fill and style DataGridView1.
Imports System.Data
Imports System.Data.Oledb

Public Class Financeiro

    ''' <summary>
    ''' Lists the selected condominium's slips whether paid or not. With Dodia checked, it lists
    ''' only the slips due on DataVcto's date.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' ws_CodEMp is set when a condominium is selected, so the query stops here until one is
        ' chosen.
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condominio.", MsgBoxStyle.Critical)
            ComboCondominios.Focus()
            Exit Sub
        End If

        ' ws_opção is cleared on each click so conditions from an earlier click do not carry over.
        ' Each condition starts with " and " so it can be appended after the empresa test.
        ' Doubling single quotes keeps the literal intact, so a block typed as A'1 becomes 'A''1'.
        ws_opção = ""
        If Trim(ComboBloco.Text) <> "" Then
            ws_opção = " and bloco='" + Replace(Trim(ComboBloco.Text), "'", "''") + "' "
        End If
        If Trim(ComboUnidade.Text) <> "" Then
            ws_opção = ws_opção + " and unidade ='" + Replace(ComboUnidade.Text, "'", "''") + "' "
        End If
        ' The Jet date literal is written month first, between # signs, whatever the machine's
        ' culture is.
        If Dodia.Checked = True Then
            ' format(...,'0.00') returns the amounts as text with two decimals. MostraGrid and
            ' Button5_Click address the result by column position, so the column order must stay:
            ' 0 Bloco, 1 Unidade, 2 Morador, 3 Vencto, 4 NumDoc, 5 Valor, 6 DataPagto, 7 VrPago, 8
            ' encargos, 9 Tipo, 10 Ocorrências.
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "' and vencto=#" & Format(DataVcto.Value, "MM/dd/yyyy") & "# " & ws_opção & " order by bloco,unidade asc"
        Else
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "' " & ws_opção & "  order by bloco,unidade asc"
        End If

        MostraGrid()


    End Sub

    ''' <summary>
    ''' Runs whatever query MySql holds, so every caller must set MySql first. The data adapter
    ''' opens and closes the connection by itself during Fill.
    ''' </summary>
    Private Sub MostraGrid()
        Conexao = New OleDbConnection(ConnectionString)

        da = New OleDb.OleDbDataAdapter(MySql, Conexao)

        ' A new DataSet on each call replaces the previous result instead of appending rows to the
        ' same table.
        ds = New DataSet()
        da.Fill(ds, "boletos")
        ' The row template is set before the table is bound so that the new rows take the 30-pixel
        ' height.
        With DataGridView1.RowTemplate
            .Height = 30
            .MinimumHeight = 30
        End With
        DataGridView1.DataSource = ds.Tables("boletos")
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

        ' Columns 5 to 8 keep their automatic width.
        DataGridView1.Columns(0).Width = 60
        DataGridView1.Columns(1).Width = 60
        DataGridView1.Columns(2).Width = 180
        DataGridView1.Columns(3).Width = 100
        DataGridView1.Columns(4).Width = 120
        DataGridView1.Columns(9).Width = 60
        DataGridView1.Columns(10).Width = 250  ' Ocorrencias...


        ' Fill has already closed the connection, so the reference is simply dropped.
        Conexao = Nothing

        ' Formata o cabeçalho centraliza
        With DataGridView1.Columns(0)
            ' Sizes and alignments use column positions rather than names, so they depend on the
            ' select list order described at the query.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(1)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        ' Formata o cabeçalho esquerda
        With DataGridView1.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        ' Formata o cabeçalho direita
        With DataGridView1.Columns(5)
            ' Columns 5, 7 and 8 hold the formatted amounts and are right-aligned so that their
            ' decimals line up.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns(7)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns(8)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

    End Sub

    ''' <summary>
    ''' Clears the grid so that rows from the previous condominium are not shown. It then looks up
    ''' the chosen name in empresas.
    ''' </summary>
    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged

        DataGridView1.DataSource = Nothing
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas where nome= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        ' OLE DB binds the ? marker by position, so only the order of the parameters matters, not
        ' the name "@nome".
        cmd.Parameters.AddWithValue("@nome", ComboCondominios.Text)

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' Only the first matching row is used. If no row matches, ws_CodEMp and the other
            ' shared values keep what they held before.
            If MyDR.Read() Then
                ws_CodEMp = Trim(MyDR.Item("código"))
                ' Builds a Jet connection string from App_Path() and the company's database file
                ' name.
                ConnectionStringItau = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + App_Path() + Trim(MyDR.Item("bancodedados")) + ";Jet OLEDB:Database Password=<DB_PASSWORD>"
                ws_bancoDados = Trim(MyDR.Item("bancodedados"))
                ' Mid keeps only the first character of tipounidade.
                ws_tipoUnidade = Mid(MyDR.Item("tipounidade"), 1, 1)    ' (C ou F)
                DataVcto.Focus()
            Else
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If

        Catch ex As Exception
            ' Err.Description shows the caught exception's message, followed by a generic message.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            ' CommandBehavior.CloseConnection closes the connection only when the reader is
            ' closed, so the connection is closed here if it is still open.
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Adds the nome of every row in empresas to the combo, in the order the reader returns them.
    ''' </summary>
    Private Sub Financeiro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDbCommand(MySql, Conexao)

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            While MyDR.Read
                ComboCondominios.Items.Add(MyDR.Item("nome"))
            End While

        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
        ' The form starts in the due-date mode.
        Dodia.Checked = True
  
    End Sub

    ''' <summary>
    ''' Handles both Button10 and Button11, so either one disposes the form.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click, Button11.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each date change reruns Button1's query. With no condominium selected, that shows the
    ''' selection message.
    ''' </summary>
    Private Sub DataVcto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataVcto.ValueChanged
        Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Uses the same filters as Button1_Click plus datapagto is null, so only unpaid slips are
    ''' listed.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condominio.", MsgBoxStyle.Critical)
            ComboCondominios.Focus()
            Exit Sub
        End If

        ws_opção = ""
        If Trim(ComboBloco.Text) <> "" Then
            ws_opção = " and bloco='" + Replace(Trim(ComboBloco.Text), "'", "''") + "' "
        End If
        If Trim(ComboUnidade.Text) <> "" Then
            ws_opção = ws_opção + " and unidade ='" + Replace(ComboUnidade.Text, "'", "''") + "' "
        End If

        If Dodia.Checked = True Then
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "' and vencto=#" & Format(DataVcto.Value, "MM/dd/yyyy") & "# and datapagto is null  " & ws_opção & " order by bloco,unidade asc"
        Else
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "'  and datapagto is null " & ws_opção & " order by bloco,unidade asc"
        End If

        MostraGrid()

    End Sub

    ''' <summary>
    ''' Uses the same filters as Button1_Click plus datapagto is not null, so only paid slips are
    ''' listed.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condominio.", MsgBoxStyle.Critical)
            ComboCondominios.Focus()
            Exit Sub
        End If

        ws_opção = ""
        If Trim(ComboBloco.Text) <> "" Then
            ws_opção = " and bloco='" + Replace(Trim(ComboBloco.Text), "'", "''") + "' "
        End If
        If Trim(ComboUnidade.Text) <> "" Then
            ws_opção = ws_opção + " and unidade ='" + Replace(ComboUnidade.Text, "'", "''") + "' "
        End If

        If Dodia.Checked = True Then
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "' and vencto=#" & Format(DataVcto.Value, "MM/dd/yyyy") & "# and datapagto is not null " & ws_opção & "  order by bloco,unidade asc"
        Else
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "' and datapagto is not null " & ws_opção & " order by bloco,unidade asc"
        End If

        MostraGrid()


    End Sub

    ''' <summary>
    ''' Runs a fixed select * with empresa='0' instead of ws_CodEMp. Its columns come in the table's
    ''' own order, while MostraGrid still formats columns by position.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condominio.", MsgBoxStyle.Critical)
            ComboCondominios.Focus()
            Exit Sub
        End If

        MySql = " select * from boletos where empresa='0'"
        MostraGrid()

    End Sub


    ''' <summary>
    ''' Copies the selected grid row into the BaixarBoleto form and opens it with today's date as
    ''' the payment date.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condominio.", MsgBoxStyle.Critical)
            ComboCondominios.Focus()
            Exit Sub
        End If

        ' An empty grid has no row to copy, so the handler stops here.
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If


        BaixarBoleto.ComboCondominios.Text = ComboCondominios.Text
        ' The cell indexes follow the query's column order. Cells 0 to 5 are Bloco, Unidade,
        ' Morador, Vencto, NumDoc and the formatted Valor.
        BaixarBoleto.Bloco.Text = DataGridView1.SelectedRows(0).Cells(0).Value
        BaixarBoleto.Unidade.Text = DataGridView1.SelectedRows(0).Cells(1).Value
        BaixarBoleto.Nome.Text = DataGridView1.SelectedRows(0).Cells(2).Value
        BaixarBoleto.DataVcto.Text = DataGridView1.SelectedRows(0).Cells(3).Value
        BaixarBoleto.Documento.Text = DataGridView1.SelectedRows(0).Cells(4).Value
        BaixarBoleto.Valor.Text = DataGridView1.SelectedRows(0).Cells(5).Value
        ' ValorTotal starts equal to Valor. With FullRowSelect, SelectedRows(0) is the whole
        ' highlighted row.
        BaixarBoleto.ValorTotal.Text = DataGridView1.SelectedRows(0).Cells(5).Value
        BaixarBoleto.DataPagto.Value = Today

        ' Show opens the form without blocking, so the focus can be moved to ValorTotal right
        ' away.
        BaixarBoleto.Show()
        BaixarBoleto.ValorTotal.Focus()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens the Calcular form without waiting for it to close.
        Calcular.Show()
    End Sub

    Private Sub Todos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Todos.CheckedChanged
        Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Lists the unpaid slips of one block and unit. Both must be filled, and without them the
    ''' handler returns with no message, even before the condominium check.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        If Trim(ComboBloco.Text) = "" Then
            Exit Sub
        End If
        If Trim(ComboUnidade.Text) = "" Then
            Exit Sub
        End If

        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Favor Selecionar Condominio.", MsgBoxStyle.Critical)
            ComboCondominios.Focus()
            Exit Sub
        End If

        If Dodia.Checked = True Then    'nao pagos
            ' Here both block and unit are trimmed and written into the query directly, without
            ' ws_opção.
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "' and vencto=#" & Format(DataVcto.Value, "MM/dd/yyyy") & "# and datapagto is null and bloco='" + Replace(Trim(ComboBloco.Text), "'", "''") + "' and unidade='" + Replace(Trim(ComboUnidade.Text), "'", "''") + "' order by bloco,unidade asc"
        Else
            MySql = " select Bloco,Unidade,Morador,Vencto,NumDoc,format(Valor,'0.00') as [Valor],DataPagto,format(ValorPago,'0.00') as [VrPago],format(Encargos,'0.00') as [encargos],TipoLiquidação as [Tipo], Ocorrências from boletos where empresa='" & ws_CodEMp & "'  and datapagto is null and bloco='" + Replace(Trim(ComboBloco.Text), "'", "''") + "' and unidade='" + Replace(Trim(ComboUnidade.Text), "'", "''") + "' order by bloco,unidade asc"
        End If

        MostraGrid()

    End Sub

    ''' <summary>
    ''' Enter in ComboBloco is turned into a TAB keystroke, which moves the focus to the next
    ''' control.
    ''' </summary>
    Private Sub ComboBloco_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBloco.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter in ComboUnidade runs Button9's unit search.
    ''' </summary>
    Private Sub ComboUnidade_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboUnidade.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Button9.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' With no Handles clause this is not tied to any event, and Button11's clicks go to
    ''' Button10_Click.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
