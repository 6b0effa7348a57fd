' Maintains the installment agreements of a condominium unit in the inadimplentes table. Loading
' the form fills the condominium list. Choosing a condominium stores its código in ws_CodEMp and
' loads that condominium's residents. Choosing a resident, or typing bloco and unidade and
' pressing Enter, fills the unit fields and refreshes the grid, and clicking a grid row copies it
' into the edit fields. The buttons insert a run of installments, update, delete or record payment
' for the installment in txtParcelaini, or write report parameters and open a report. Every query
' shares the Conexao, cmd, MyDR and MySql variables and depends on ws_CodEMp having been set by a
' condominium selection first.
Imports System.Data.OleDb

Public Class Acordos

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub Acordos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads every row of empresas and adds its nome to the condominium list. With
        ' CloseConnection, closing the reader would also close the connection, and the Finally
        ' block closes it directly if it is still open.
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        cmd = New OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            While MyDR.Read

                ComboCondominios.Items.Add(MyDR("nome"))

            End While
        Catch ex As Exception
            ' Err.Description shows the runtime error text before the fixed message.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()

            End If
        End Try
        ' Starts with no payment date, which the update handlers turn into a NULL datapagamento.
        Pagamento.Checked = False


    End Sub

    Private Sub ComboCondominios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCondominios.Click

    End Sub

    ''' <summary>
    ''' Finds the chosen condominium by name and keeps the código of the first match in ws_CodEMp.
    ''' That value is the company key for the grid, insert, update, delete and report code. If no
    ''' row matches, ws_CodEMp keeps its previous value.
    ''' </summary>
    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas" & _
        " where nome= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read Then
                ws_CodEMp = MyDR("código")
                TxtBloco.Focus()
            Else
                MsgBox("Tabela de Empresas Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            ' The resident query runs only when the connection is still open here. After a
            ' successful read the reader is left open, so the connection is open. If Open failed,
            ' the state is not Open and the residents are not reloaded.
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
                ' Clears the list so that switching condominiums does not add the new residents to
                ' the old ones.
                ComboMoradores.Items.Clear()
                Conexao = New OleDbConnection(ConnectionString)
                MySql = "select * from unidades" & _
                " where empresa= ?"
                cmd = New OleDbCommand(MySql, Conexao)
                ' Concatenating "" turns a Nothing code into an empty string, so the parameter
                ' always has a string value.
                cmd.Parameters.AddWithValue("?", ws_CodEMp & "")
                Try
                    cmd.Connection.Open()
                    MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

                    ' The Do…Loop While adds the row already read by the If before reading
                    ' further, so the first resident is not skipped.
                    If MyDR.Read Then

                        Do
                            ComboMoradores.Items.Add(MyDR("morador"))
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
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the unit by resident name and fills the unit fields from the first matching row.
    ''' The grid is refreshed from Finally while the connection is still open.
    ''' </summary>
    Private Sub ComboMoradores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMoradores.SelectedIndexChanged
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from unidades" & _
        " where morador= ?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ComboMoradores.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read Then

                ' camposTExt reads the reader's current row, so it is called only after Read
                ' returned True.
                camposTExt()
            Else
                MsgBox("Tabela de Moradores Nao Possui Registros.", MsgBoxStyle.Information, "ALLETIX")
            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Moradores.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
                VerificarDataGridViewAcordos()

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies trimmed bloco, unidade and morador from the current MyDR row. The caller must already
    ''' have positioned the reader on a row.
    ''' </summary>
    Private Sub camposTExt()
        TxtBloco.Text = Trim(MyDR("bloco"))
        Txtunidade.Text = Trim(MyDR("unidade"))
        TxtMorador.Text = Trim(MyDR("morador"))

    End Sub

    Private Sub Vencto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vencto.ValueChanged

    End Sub

    Private Sub Txtunidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtunidade.KeyPress
        ' Enter (character 13) in the unit box runs the bloco+unidade lookup.
        If e.KeyChar = Convert.ToChar(13) Then LocalizarUnidade()
    End Sub
    ''' <summary>
    ''' OleDb binds "?" markers by position, so bloco must be added before unidade. When no unit
    ''' matches, Exit Sub still runs the Finally block, and with the connection open the grid is
    ''' refreshed for the typed bloco and unidade.
    ''' </summary>
    Private Sub LocalizarUnidade()
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from unidades" & _
       " where bloco= ? and unidade=?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", TxtBloco.Text)
        cmd.Parameters.AddWithValue("?", Txtunidade.Text)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read Then

                camposTExt()
            Else
                MsgBox("Unidade Não Encontrada.", MsgBoxStyle.Information, "ALLETIX")
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Moradores.", MsgBoxStyle.Critical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
                VerificarDataGridViewAcordos()

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the "pendências" table with the unit's installments ordered by parcela. Fill opens and
    ''' closes the connection itself. Valor comes back as text with two decimals, for example 1234.5
    ''' becomes "1234.50". The column order Parcela, Valor, Vencimento, Observações, Pagamento is
    ''' what the cell-click handler and the width settings rely on.
    ''' </summary>
    Private Sub VerificarDataGridViewAcordos()

        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select Parcela,format(Valor,'0.00') as Valor,Vencimento ,Observações,datapagamento as [Pagamento] from inadimplentes" & _
        " where empresa=?" & _
        " and  bloco=?" & _
        " and unidade=? order by parcela"
        da = New OleDbDataAdapter(MySql, Conexao)
        da.SelectCommand.Parameters.AddWithValue("?", Trim(ws_CodEMp))
        da.SelectCommand.Parameters.AddWithValue("?", Trim(TxtBloco.Text))
        da.SelectCommand.Parameters.AddWithValue("?", Trim(Txtunidade.Text))
        ds = New DataSet()
        da.Fill(ds, "pendências")

        DataGridViewAcordo.DataSource = ds.Tables("pendências")
        With DataGridViewAcordo.RowTemplate
            .Height = 30
            .MinimumHeight = 30

        End With
        DataGridViewAcordo.GridColor = Color.Red
        DataGridViewAcordo.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridViewAcordo.BackgroundColor = Color.LightGray
        DataGridViewAcordo.DefaultCellStyle.SelectionBackColor = Color.Green
        DataGridViewAcordo.DefaultCellStyle.SelectionForeColor = Color.Yellow
        DataGridViewAcordo.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridViewAcordo.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridViewAcordo.AllowUserToResizeColumns = False
        DataGridViewAcordo.RowsDefaultCellStyle.BackColor = Color.Bisque
        DataGridViewAcordo.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
        ' Widths are set by index, so they follow the SELECT column order. Index 3 is Observações.
        DataGridViewAcordo.Columns.Item(0).Width = 70
        DataGridViewAcordo.Columns.Item(1).Width = 70
        DataGridViewAcordo.Columns.Item(2).Width = 70
        DataGridViewAcordo.Columns.Item(3).Width = 150
        ' Index 1 is the formatted Valor column.
        DataGridViewAcordo.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Conexao = Nothing


    End Sub


    ''' <summary>
    ''' Copies the selected row into the edit fields by cell index. FullRowSelect makes the clicked
    ''' row the selected row.
    ''' </summary>
    Private Sub DataGridViewAcordo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAcordo.CellContentClick
        txtParcelaini.Text = DataGridViewAcordo.SelectedRows(0).Cells(0).Value
        txtvalor.Text = DataGridViewAcordo.SelectedRows(0).Cells(1).Value
        Vencto.Text = DataGridViewAcordo.SelectedRows(0).Cells(2).Value
        txtObs.Text = DataGridViewAcordo.SelectedRows(0).Cells(3).Value
        ' A NULL payment date is DBNull, whose ToString is "", so Pagamento stays unchecked. Any
        ' other value is loaded into the picker and checked.
        If Trim(DataGridViewAcordo.SelectedRows(0).Cells(4).Value.ToString) <> "" Then
            Pagamento.Value = DataGridViewAcordo.SelectedRows(0).Cells(4).Value
            Pagamento.Checked = True
        Else
            Pagamento.Checked = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Disposing the form closes it.
        Dispose()
    End Sub

    Private Sub TxtBloco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBloco.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then

            ' Enter acts like Tab and moves focus to the next control.
            SendKeys.Send("{TAB}")

        End If
    End Sub

    Private Sub TxtBloco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBloco.TextChanged

    End Sub

    Private Sub txtParcelaini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtParcelaini.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtParcelaini_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParcelaini.TextChanged

    End Sub

    Private Sub TxtMorador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMorador.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub TxtParcelaFim_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtParcelaFim.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub TxtParcelaFim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtParcelaFim.TextChanged

    End Sub

    Private Sub txtvalor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvalor.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtvalor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvalor.TextChanged

    End Sub

    ''' <summary>
    ''' Inserts installments numbered 1 through Val(TxtParcelaFim), each with the same value and
    ''' observation and a due date one month later than the previous one. For example, "3" creates
    ''' parcelas 1, 2 and 3. Non-numeric text gives Val 0, so no rows are inserted, yet the message
    ''' and refresh still run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x As Integer
        If Trim(TxtParcelaFim.Text) = "" Then
            MsgBox("Favor Informar Parcela Final", MsgBoxStyle.Information)
        Else
            For x = 1 To Val(TxtParcelaFim.Text)
                MySql = " insert into inadimplentes (Empresa,bloco,unidade,Morador,parcela,valor,vencimento,Observações) "
                MySql = MySql & " Values (?,?,?,?,?,?,?,?)"
                Conexao = New OleDbConnection(ConnectionString)
                cmd = New OleDbCommand(MySql, Conexao)
                cmd.Parameters.AddWithValue("?", Trim(ws_CodEMp))
                cmd.Parameters.AddWithValue("?", Trim(TxtBloco.Text))
                cmd.Parameters.AddWithValue("?", Trim(Txtunidade.Text))
                cmd.Parameters.AddWithValue("?", Mid(Trim(TxtMorador.Text), 1, 50))
                ' Numbering always starts at 1, whatever txtParcelaini holds.
                cmd.Parameters.AddWithValue("?", CStr(x))
                cmd.Parameters.AddWithValue("?", txtvalor.Text)
                ' Builds the date from the first two characters of the date's string form, then
                ' the month and year numbers joined by slashes. Under a day-first short date
                ' format, 05/03/yyyy becomes 05/3/yyyy.
                cmd.Parameters.AddWithValue("?", Mid(Vencto.Value, 1, 2) & "/" & Month(Vencto.Value) & "/" & Year(Vencto.Value))
                cmd.Parameters.AddWithValue("?", txtObs.Text)
                ' Vencto is advanced after its value has been captured, so the next pass uses the
                ' following month. A month step clamps the day, so day 31 becomes the last day of
                ' a shorter month, and that clamped day carries into every later month. The form
                ' ends up showing the month after the last installment.
                Vencto.Value = (DateAdd(DateInterval.Month, 1, Vencto.Value))
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                Conexao.Close()
            Next
            MsgBox("Registro Atualizado.", MsgBoxStyle.Information, "ALLETIX")
            VerificarDataGridViewAcordos()
        End If

    End Sub

    ''' <summary>
    ''' Updates value, due date, observation and payment date of the installment whose key is
    ''' company, bloco, unidade and txtParcelaini.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MySql = " UPDATE inadimplentes set " & _
                " valor =?,vencimento =?,Observações =?"
        If Pagamento.Checked Then
            MySql = MySql & ", datapagamento=? "
        Else
            ' No placeholder is used here, so this branch sends seven parameters instead of eight.
            MySql = MySql & ", datapagamento=null "
        End If
        MySql = MySql & " where Empresa =?" & _
        " and  bloco =?" & _
        " and unidade=?" & _
        " and parcela=?"

        Conexao = New OleDbConnection(ConnectionString)

        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", txtvalor.Text)
        cmd.Parameters.AddWithValue("?", Vencto.Text)
        cmd.Parameters.AddWithValue("?", txtObs.Text)
        ' Must test the same condition as the SQL branch above, because positional parameters
        ' would otherwise shift into the wrong columns.
        If Pagamento.Checked Then
            cmd.Parameters.AddWithValue("?", FormatDateTime(Pagamento.Value, DateFormat.ShortDate))
        End If
        cmd.Parameters.AddWithValue("?", ws_CodEMp & "")
        cmd.Parameters.AddWithValue("?", TxtBloco.Text)
        cmd.Parameters.AddWithValue("?", Txtunidade.Text)
        cmd.Parameters.AddWithValue("?", txtParcelaini.Text)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        Conexao.Close()
        MsgBox("Registro Atualizado.", MsgBoxStyle.Information, "ALLETIX")
        VerificarDataGridViewAcordos()
        ' Resets the picker so the next update starts with no payment date.
        Pagamento.Checked = False

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Only an explicit No cancels the deletion.
        If MsgBox("Confirma Exclusão da Parcela: " & txtParcelaini.Text, MsgBoxStyle.YesNo) <> MsgBoxResult.No Then

            ' Deletes the single installment matching the four key values, in the same order as
            ' the update handlers.
            MySql = " delete * from inadimplentes "

            MySql = MySql & " where Empresa =?" & _
           " and  bloco =?" & _
           " and unidade=?" & _
           " and parcela=?"

            Conexao = New OleDbConnection(ConnectionString)

            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("?", ws_CodEMp & "")
            cmd.Parameters.AddWithValue("?", TxtBloco.Text)
            cmd.Parameters.AddWithValue("?", Txtunidade.Text)
            cmd.Parameters.AddWithValue("?", txtParcelaini.Text)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Conexao.Close()
            MsgBox("Registro Atualizado.", MsgBoxStyle.Information, "ALLETIX")
            VerificarDataGridViewAcordos()
        End If
    End Sub

    Private Sub Txtunidade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtunidade.TextChanged

    End Sub

    Private Sub DataRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataRef.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub DataRef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRef.ValueChanged

    End Sub


    ''' <summary>
    ''' Writes the report parameters, then opens a report. A condominium must be selected first,
    ''' because ws_CodEMp and the name come from that choice.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Por Favor, Selecione o Condomínio.")
            ComboCondominios.Focus()
            Exit Sub
        End If
        ' There is no WHERE clause, so every row of parâmetros receives these values.
        MySql = " update parâmetros set " & _
        " vencimento = ?,empresa =? , NomeEmpresa=?,bloco=?, unidade=?"
        Conexao = New OleDbConnection(ConnectionString)

        cmd = New OleDbCommand(MySql, Conexao)
        ' CStr formats the date using the current culture.
        cmd.Parameters.AddWithValue("?", CStr(DataRef.Value))
        cmd.Parameters.AddWithValue("?", Trim(ws_CodEMp))
        cmd.Parameters.AddWithValue("?", ComboCondominios.Text)
        cmd.Parameters.AddWithValue("?", Trim(TxtBloco.Text))
        cmd.Parameters.AddWithValue("?", Trim(Txtunidade.Text))
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        Conexao.Close()
        Dim OBJ_REPORT As New Crystal.CrystalReport
        ' If either bloco or unidade is blank, the general report file is used instead of the unit
        ' report.
        If Trim(TxtBloco.Text) = "" Or Trim(Txtunidade.Text) = "" Then
            OBJ_REPORT.ReportFileName = App_Path() & "\pendênciasgeral.rpt"
        Else
            OBJ_REPORT.ReportFileName = App_Path() & "\pendências.rpt"
        End If

        ' DiscardSavedData makes the report use current data rather than data saved inside the
        ' report file.
        OBJ_REPORT.DiscardSavedData = True
        OBJ_REPORT.WindowShowPrintBtn = True
        OBJ_REPORT.WindowShowExportBtn = True
        OBJ_REPORT.WindowShowPrintSetupBtn = True
        OBJ_REPORT.WindowShowRefreshBtn = True
        OBJ_REPORT.WindowState = Crystal.WindowStateConstants.crptMaximized
        OBJ_REPORT.Destination = Crystal.DestinationConstants.crptToWindow
        OBJ_REPORT.DiscardSavedData = True
        OBJ_REPORT.DiscardSavedData = True
        OBJ_REPORT.Action = 1


    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' Changes only the payment date of the installment in txtParcelaini, setting a date or NULL
    ''' according to Pagamento.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MySql = " UPDATE inadimplentes set  "
        If Pagamento.Checked Then
            MySql = MySql & " datapagamento=? "
        Else
            MySql = MySql & " datapagamento=null "
        End If
        MySql = MySql & " where Empresa =?" & _
        " and  bloco =?" & _
        " and unidade=?" & _
        " and parcela=?"

        Conexao = New OleDbConnection(ConnectionString)

        cmd = New OleDbCommand(MySql, Conexao)
        ' Mirrors the SQL branch: a checked picker adds the date as the first of five parameters,
        ' otherwise there are four.
        If Pagamento.Checked Then
            cmd.Parameters.AddWithValue("?", FormatDateTime(Pagamento.Value, DateFormat.ShortDate))
        End If
        cmd.Parameters.AddWithValue("?", ws_CodEMp & "")
        cmd.Parameters.AddWithValue("?", TxtBloco.Text)
        cmd.Parameters.AddWithValue("?", Txtunidade.Text)
        cmd.Parameters.AddWithValue("?", txtParcelaini.Text)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        Conexao.Close()
        MsgBox("Registro Baixado.", MsgBoxStyle.Information, "ALLETIX")
        VerificarDataGridViewAcordos()
        ' Clears the picker after the change so later updates do not reuse this date.
        Pagamento.Checked = False

    End Sub
End Class
