''' <summary>
''' Lists accounts-payable rows from ContasPagar in a grid, and lets the user either copy the
''' selected row into the Contas form or delete it. MostrarItens fills the grid when the form loads
''' and again after each deletion. The shared ws_CodEMp chooses between all companies (0) and a
''' single company. The double-click and delete paths read cells by fixed positions 0 to 9, so the
''' SELECT column order must be kept.
''' </summary>
Public Class ExplorarContas

    Private Sub ExplorarContas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MostrarItens()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dispose()

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _
            DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        ' Nothing is copied until a condominium is chosen on the Contas form.
        If Trim(Contas.ComboCondominios.Text) = "" Then
            MsgBox("Atenção! Selecionar Nome do Condomínio.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Cell indexes follow the SELECT order: 0 vencimento, 1 Conta, 2 Valor, 3 Fornecedor, 4
        ' TipoConta, 5 Categoria, 6 Pagamento, 7 Cheque, 8 Empresa, 9 contador.
        Contas.Vencimento.Value = Me.DataGridView1.SelectedRows(0).Cells(0).Value
        Contas.DescriçãoDaConta.Text = Me.DataGridView1.SelectedRows(0).Cells(1).Value
        ' Valor arrives already formatted as text, so 12.5 in the table shows here as "12.50".
        Contas.ValorDaConta.Text = Me.DataGridView1.SelectedRows(0).Cells(2).Value

        Contas.ComboTipo.Text = Me.DataGridView1.SelectedRows(0).Cells(4).Value
        Contas.ComboCategoria.Text = Me.DataGridView1.SelectedRows(0).Cells(5).Value

        Contas.ComboFornecedor.Text = Me.DataGridView1.SelectedRows(0).Cells(3).Value

        ' A null payment date leaves Contas.Pagamento unchanged, because the picker cannot take
        ' DBNull.
        If IsDBNull(Me.DataGridView1.SelectedRows(0).Cells(6).Value) Then
        Else
            Contas.Pagamento.Value = Me.DataGridView1.SelectedRows(0).Cells(6).Value
        End If

        Contas.Cheque.Text = Me.DataGridView1.SelectedRows(0).Cells(7).Value

        ' In "Todas" mode the shared ws_CodEMp is set to the Empresa of the chosen row.
        If ws_opção = "Todas" Then
            ws_CodEMp = Me.DataGridView1.SelectedRows(0).Cells(8).Value
        End If

        Contas.contador.Text = Me.DataGridView1.SelectedRows(0).Cells(9).Value

        Me.Dispose()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Delete runs the same confirmed deletion as the Excluir button.
        If e.KeyCode = Keys.Delete Then
            Button3.PerformClick()
        End If
    End Sub

    Private Sub ExcluirItem(documento As String, contador As Integer)
        ' OleDb binds ? placeholders by position, so the parameters must be added in the order
        ' descrição, contador, empresa; the @ names are not used for matching.
        MySql = " delete * from contaspagar where descrição=? and contador =? and empresa =?"
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        cmd = New OleDb.OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("@descricao", Trim(documento))
        cmd.Parameters.AddWithValue("@contador", contador)
        ' In "Todas" mode the company comes from the selected row's Empresa cell; otherwise it
        ' comes from ws_CodEMp.
        cmd.Parameters.AddWithValue("@empresa", CStr(If(ws_opção = "Todas", DataGridView1.SelectedRows(0).Cells(8).Value, ws_CodEMp)))
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        Conexao.Close()
        ' Reloads the grid so the deleted row disappears.
        MostrarItens()
    End Sub

    Private Sub MostrarItens()
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        ' With ws_CodEMp at 0, every company is listed by joining empresas, which adds nome as an
        ' eleventh column. Both queries keep the same first ten columns, so cell indexes 0 to 9
        ' stay valid.
        If ws_CodEMp = 0 Then
            MySql = " SELECT vencimento,Descrição as [Conta],format(valor,'0.00')as [Valor],Fornecedor,TipoConta,Categoria,Pagamento,Cheque,Empresa,contador,nome FROM ContasPagar,empresas " + _
                "where empresas.código=contaspagar.empresa order by vencimento "
        Else
            MySql = " SELECT vencimento,Descrição as [Conta],format(valor,'0.00')as [Valor],Fornecedor,TipoConta,Categoria,Pagamento,Cheque,Empresa,contador  FROM ContasPagar " + _
                     "where empresa =? order by vencimento "
        End If
        da = New OleDb.OleDbDataAdapter(MySql, Conexao)
        If ws_CodEMp <> 0 Then
            ' This parameter is only added for the filtered query, because only that query has a
            ' placeholder.
            da.SelectCommand.Parameters.AddWithValue("@empresa", CStr(ws_CodEMp))
        End If
        ds = New DataSet()
        da.Fill(ds, "contaspagar")

        With DataGridView1.RowTemplate
            .Height = 30
            .MinimumHeight = 30
        End With
        DataGridView1.DataSource = ds.Tables("contaspagar")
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
        DataGridView1.Columns(0).Width = 80
        DataGridView1.Columns(1).Width = 250
        DataGridView1.Columns(2).Width = 70
        DataGridView1.Columns(3).Width = 130
        DataGridView1.Columns(4).Width = 130
        DataGridView1.Columns(5).Width = 130
        DataGridView1.Columns(6).Width = 80
        DataGridView1.Columns(7).Width = 80
        ' Empresa and contador are shrunk to their minimum width, yet the handlers can still read
        ' them.
        DataGridView1.Columns(8).Width = DataGridView1.Columns(8).MinimumWidth
        DataGridView1.Columns(9).Width = DataGridView1.Columns(9).MinimumWidth

        ' Fill opens and closes the connection itself, so only the reference is dropped here.
        Conexao = Nothing

        With Me.DataGridView1.Columns(0)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With Me.DataGridView1.Columns(1)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With Me.DataGridView1.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With


    End Sub

    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim resposta As Integer = MsgBox("Confirma Exclusão do Documento: " & DataGridView1.SelectedRows(0).Cells(1).Value & "?", vbYesNo)

        ' Nothing is deleted unless the user answers Yes.
        If resposta = vbYes Then
            ' The row is matched by its description (cell 1) and contador (cell 9), together with
            ' the company.
            ExcluirItem(Me.DataGridView1.SelectedRows(0).Cells(1).Value, Me.DataGridView1.SelectedRows(0).Cells(9).Value)
        End If
    End Sub
End Class
