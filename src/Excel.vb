''' <summary>
''' Imports rows from an Excel workbook into the lançamentos table, using the launch type and date
''' chosen on the Lançamentos form. Button1 picks the file path into the arquivo box. Button2 reads
''' sheet Folha1 into the grid. Button4 then walks the grid, inserting one record per row until it
''' meets a blank row. Both Button2 and Button4 stop early if Lançamentos.Tipos is empty.
''' </summary>
Public Class Excel
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clearing the name first means a cancelled dialog leaves it empty, so the arquivo box
        ' keeps its earlier value.
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.InitialDirectory = App_Path() + "Arquivos"
        Me.OpenFileDialog1.Filter = "arquivos|*.*"
        Me.OpenFileDialog1.Title = "Selecione um Arquivo Excel Para Importar."
        Me.OpenFileDialog1.ShowDialog() ' aparece a tela de dir
        If Me.OpenFileDialog1.FileName <> "" Then
            Me.arquivo.Text = Trim(Me.OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Trim(Me.arquivo.Text) = "" Then
            MsgBox("Favor Selecionar o Nome do Arquivo, Para Importar.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Trim(Lançamentos.Tipos.Text) = "" Then
            MsgBox("Atenção! Selecionar ou Informar o Tipo de Lançamento.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' HDR=Yes makes the first sheet row the column headers, so data starts at the second row.
        Dim TmpCnx As New OleDb.OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;data source='" & Trim(Me.arquivo.Text) & "';Extended Properties=" & Chr(34) & "Excel 8.0;HDR=Yes;" & Chr(34) & " ")
        Dim TmpDa As New OleDb.OleDbDataAdapter("select * from [Folha1$]", TmpCnx)
        Dim TmpDs As New DataSet()
        TmpDa.Fill(TmpDs, "Clientes")

        DataGridView1.DataSource = TmpDs.Tables(0)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim tot As Decimal
        If Trim(Lançamentos.Tipos.Text) = "" Then
            MsgBox("Atenção! Selecionar ou Informar o Tipo de Lançamento.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        For num = 0 To Me.DataGridView1.RowCount - 1
            ' The first new row or blank first cell ends the import and reports the running total;
            ' later rows are never read.
            If DataGridView1.Rows(num).IsNewRow OrElse Trim(DataGridView1.Rows(num).Cells(0).Value.ToString) = "" Then
                MsgBox("Encontrado Fim de Arquivo. Valor Total Processado: R$ " & FormatNumber(tot, 2))
                Exit Sub
            End If

            ws_bloco = Mid(Trim(DataGridView1.Rows(num).Cells(0).Value.ToString), 1, 2)
            ' Units of one or two characters get a leading zero, e.g. "5" becomes "05" and "12"
            ' becomes "012", while "101" stays as is.
            If Len(Trim(DataGridView1.Rows(num).Cells(1).Value.ToString)) > 2 Then
                ws_unidade = Trim(DataGridView1.Rows(num).Cells(1).Value.ToString)
            Else
                ws_unidade = "0" & Trim(DataGridView1.Rows(num).Cells(1).Value.ToString)
            End If
            ws_ValorLançto = FormatNumber(Trim(DataGridView1.Rows(num).Cells(9).Value.ToString), 2)
            tot = tot + ws_ValorLançto

            ' OleDb binds "?" markers by position, so the AddWithValue calls below must follow
            ' this column order.
            MySql = " insert into lançamentos(empresa,bloco,unidade,lançamento,valor,data) values (?,?,?,?,?,?)"
            Conexao = New OleDb.OleDbConnection(ConnectionString)
            cmd = New OleDb.OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@empresa", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("@bloco", ws_bloco)
            cmd.Parameters.AddWithValue("@unidade", ws_unidade)
            cmd.Parameters.AddWithValue("@lancamento", Trim(Lançamentos.Tipos.Text))
            cmd.Parameters.AddWithValue("@valor", FormatNumber(ws_ValorLançto, 2))
            cmd.Parameters.AddWithValue("@data", FormatDateTime(Lançamentos.DataDia.Value, DateFormat.ShortDate))
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                Conexao.Close()
            Catch ex As Exception
                MsgBox(Err.Description)
                MsgBox("Erro Durante Inclusão de Lançamento do Bloco: " & ws_bloco & " Unidade: " & ws_unidade & Err.Description, MsgBoxStyle.Critical)
                Exit For
            Finally
                If Conexao.State = ConnectionState.Open Then
                    Conexao.Close()
                End If
            End Try
        Next
    End Sub
End Class
