' Computes the amount due for the installments selected in the Financeiro grid, and lets the user
' save the unit's e-mail, generate a slip and send it. On load the form sums the selected rows,
' reads the company and unit records, fills the instruction lines and picks a payment date.
' Changing either date triggers Button1, which calls CalcularCorreção for the index-based
' correction and then adds the fine, interest and fees. Every method reuses the same shared
' connection, command, reader and SQL variables, so each query replaces the previous one's
' objects.
Imports System.Data.OleDb

Public Class Calcular
    ''' <summary>
    ''' Set by CalcularCorreção and read by Button1_Click as the base for the fine, interest and
    ''' fees; on an early exit from CalcularCorreção it keeps its previous value.
    ''' </summary>
    Dim ValorCorrigido As Decimal
    Dim IndiceAtual As Decimal
    ''' <summary>
    ''' Ano and mês hold the year and month where the index search stopped, as text, with the month
    ''' zero-padded to two digits.
    ''' </summary>
    Dim Ano As String
    Dim mês As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TxtDesconto.Text.Trim = "" Then
            TxtDesconto.Text = 0
        End If
        ' A zero or non-numeric amount leaves every result box unchanged.
        If Val(Valor.Text) = 0 Then
            Exit Sub
        End If

        ' Days late, from the due date to the payment date; this is zero or negative when paid on
        ' or before the due date, so the else branch zeroes all charges.
        dias.Text = DateDiff("d", DataVcto.Text, DataPagto.Value)
        Valor.Text = FormatNumber(Valor.Text, 2)

        If dias.Text > 0 Then

            CalcularCorreção()

            ' Fine is a flat 2% of the corrected amount, e.g. 1050.00 gives 21.00.
            Multa.Text = FormatNumber(ValorCorrigido * 0.02, 2)


            ' Interest is 1% a month, pro rata over 30-day months: 1050.00 over 15 days is 1050 *
            ' 0.01 / 30 * 15 = 5.25.
            Juros.Text = FormatNumber(ValorCorrigido * 0.01 / 30 * dias.Text, 2)

            ' Fees of 10% apply only from 90 days late; the zero literal uses a comma as the
            ' decimal separator.
            If dias.Text >= 90 Then
                Honorários.Text = FormatNumber(ValorCorrigido * 0.1, 2)
            Else
                Honorários.Text = "0,00"

            End If
        Else
            Juros.Text = 0
            Multa.Text = 0
            Honorários.Text = 0

            Correção.Text = 0
        End If

        ' CalcularCorreção can exit on a read error without setting Correção, and an empty box
        ' would break the numeric sum below.
        If Correção.Text = "" Then
            Correção.Text = 0
        End If

        Dim TotalVar As Decimal
        ' Total is the base amount plus interest, fine, fees and correction; with base 1000.00 and
        ' correction 50.00 over 15 days this is 1000 + 5.25 + 21.00 + 0 + 50.00 = 1076.25.
        TotalVar = FormatCurrency(Valor.Text)

        TotalVar = TotalVar + FormatCurrency(Juros.Text)

        TotalVar = TotalVar + Multa.Text


        TotalVar = TotalVar + Honorários.Text + Correção.Text

        Total.Text = FormatNumber(TotalVar, 2)

    End Sub

    ''' <summary>
    ''' Scales the base amount by the ratio of the latest index on or before the payment month to
    ''' the due month's index, and leaves the difference in Correção.
    ''' </summary>
    Sub CalcularCorreção()

        Label12.Text = ""
        Label13.Text = ""
        Label14.Text = ""
        Ano = Year(DataPagto.Value)
        mês = Format(Month(DataPagto.Value), "00")
        IndiceAtual = 0
        ' Walks back one month at a time from the payment month until it finds a positive index,
        ' opening a new connection for each month.
        Do While True
            Conexao = New OleDbConnection(ConnectionString)
            ' Year and month are compared as text, so the month must stay two-digit padded to
            ' match stored values.
            MySql = " select ano,mês,índice from índices where ano='" & Ano & "' and mês='" & mês & "'"

            cmd = New OleDbCommand(MySql, Conexao)
            Try
                If Conexao.State = ConnectionState.Closed Then
                    cmd.Connection.Open()
                End If

                MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

                If MyDR.Read Then
                    IndiceAtual = MyDR.Item("índice")
                Else

                End If
            Catch ex As Exception
                ' A failed read shows the error and exits, leaving ValorCorrigido and Correção as
                ' they were.
                MsgBox(Err.Description)
                MsgBox("Erro Durante Leitura do índice de Correção." & Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            Finally
                Conexao.Close()
            End Try
            ' The loop exits before the decrement, so Ano and mês keep the month whose index was
            ' found.
            If IndiceAtual > 0 Then
                Exit Do

            End If
            ' Month "01" becomes "00", which is turned into "12" of the previous year.
            mês = Format(mês - 1, "00")
            If mês = "00" Then
                mês = "12"
                Ano = Ano - 1
            End If
            ' The walk stops before the due date's year: with no index since then, the due month
            ' has none either, and that is reported below.
            If Ano < Year(DataVcto.Text) Then
                Exit Do
            End If

        Loop
        'Recupera Indice Anterior

        Conexao = New OleDbConnection(ConnectionString)
        ' Reads the due month's index, which is the divisor for the correction.
        MySql = " select * from índices where ano='" & Format(Year(DataVcto.Text), "0000") & "' and mês='" & Format(Month(DataVcto.Text), "00") & "'"

        cmd = New OleDbCommand(MySql, Conexao)
        Try
            If Conexao.State = ConnectionState.Closed Then
                cmd.Connection.Open()
            End If

            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' With no index for the due month, correction is zero and ValorCorrigido falls back to
            ' the base amount, so charges are computed on the uncorrected value.
            If Not MyDR.Read Then
                MsgBox("Índice Nao Encontrado para Ano: " & Format(Year(DataVcto.Text), "0000") & " Mês: " & Format(Month(DataVcto.Text), "00"))
                Correção.Text = 0
                ValorCorrigido = Valor.Text

                Exit Sub
            Else

            End If
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura do índice de Correção." & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally

        End Try


        ' The due-month reader is still positioned on its row here; e.g. base 1000.00, due index
        ' 200 and current index 210 give 1000 / 200 * 210 = 1050.00, so Correção shows 50.00.
        ValorCorrigido = Valor.Text / MyDR.Item("índice")
        ValorCorrigido = Format(ValorCorrigido * IndiceAtual, "0.00")
        Correção.Text = FormatNumber(ValorCorrigido - FormatNumber(Valor.Text, 2), 2)


        ' Shows the current index, the due-month index and the month the current index was taken
        ' from.
        Label12.Text = IndiceAtual
        Label13.Text = MyDR.Item("índice")
        Label14.Text = "Até: " & mês & "/" & Ano

    End Sub

    Private Sub Calcular_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Title, block, unit and due date come from the first selected row only.
        Me.Text = "Bloco:   " & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value & Chr(13) &
         " Unidade: " & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value & Chr(13)
        DataVcto.Text = Financeiro.DataGridView1.SelectedRows.Item(0).Cells(3).Value
        ws_valor = 0
        ' The amount is the sum of column 5 over every selected row.
        For Each SelectedRowValue As DataGridViewRow In Financeiro.DataGridView1.SelectedRows
            ws_valor = ws_valor + SelectedRowValue.Cells(5).Value
        Next
        Valor.Text = ws_valor

        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas where código =?"
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("?", ws_CodEMp)
        Try
            If Conexao.State = ConnectionState.Closed Then
                cmd.Connection.Open()
            End If
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' If the company is not found, the method returns before the instructions, unit e-mail
            ' and payment-date default are set.
            If Not MyDR.Read Then
                MsgBox("Dados da Empresa Não Localizados.")

                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresa." & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
        End Try
        ' DataPagto has not yet been defaulted below, so this uses its value at load time; overdue
        ' slips get fixed instruction lines, others the company's stored ones.
        If DataVcto.Value < DataPagto.Value Then

            txtInstrução1.Text = "APÓS O VENCIMENTO, COBRAR MULTA DE 2%"
            txtInstrução2.Text = "NÃO RECEBER APÓS 30/" & Month(DataPagto.Value) & "/" & Year(DataPagto.Value)
            txtInstrução3.Text = "COTA REF AO MÊS DE " & Format(Month(DataVcto.Text), "00") & "/" & Year(DataVcto.Text)
            txtInstrução4.Text = ""
            txtInstrução5.Text = ""

        Else
            txtInstrução1.Text = Trim(MyDR.Item("instrução1"))
            txtInstrução2.Text = Trim(MyDR.Item("instrução2"))
            txtInstrução3.Text = Trim(MyDR.Item("instrução3"))
            txtInstrução4.Text = Trim(MyDR.Item("instrução4"))
            txtInstrução5.Text = Trim(MyDR.Item("instrução5"))
        End If

        ws_Condominio = MyDR.Item("nome")

        MySql = " select * from unidades "

        Dim bloco As String
        Dim unidade As String
        ' Unit type "1" pads the block with a leading zero, any other type pads the unit; Button4
        ' and Button7 repeat this rule and must stay in step with it.
        If ws_tipoUnidade = "1" Then
            bloco = "0" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value
            unidade = "" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value

        Else
            bloco = "" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value
            unidade = "0" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value

        End If
        MySql = MySql & " where bloco =?"
        MySql = MySql & " and unidade =?"
        MySql = MySql & " and empresa =?"

        ' The command reuses Conexao and opens it only if it is closed.
        Try
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("?", bloco)
            cmd.Parameters.AddWithValue("?", unidade)
            cmd.Parameters.AddWithValue("?", ws_CodEMp)

            If Conexao.State = ConnectionState.Closed Then
                cmd.Connection.Open()

            End If
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read Then
                ' Appending a space before trimming turns a null e-mail into an empty string.
                email.Text = Trim(MyDR.Item("email") & " ")
            Else

            End If

        Catch ex As Exception
            MsgBox("Erro Durante Leitura do e-mail na Unidade. " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally

        End Try

        ' A due date still in the future becomes the payment date, otherwise today; assigning
        ' DataPagto fires its ValueChanged handler, which recalculates.
        If DataVcto.Value > Format(Today, "yyyy/MM/dd") Then
            DataPagto.Value = DataVcto.Value
        Else
            DataPagto.Value = FormatDateTime(Today, DateFormat.ShortDate)
        End If

        If Trim(email.Text) = "" Then
            MsgBox("Unidade Não Possui e-mail.", MsgBoxStyle.Critical)

        End If


        ' Sending stays disabled until a slip is generated with Button3.
        Button7.Enabled = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Cursor = Cursors.WaitCursor
        ws_erro = 0

        Dim processes As Process()

        ' Closing the form first ends every running ACBrMonitor process, then disposes the form.
        processes = Process.GetProcessesByName("ACBrMonitor")
        For Each P As Process In processes

            P.Kill()

        Next

        Me.Cursor = Cursors.Default

        Dispose()

    End Sub

    Private Sub DataPagto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataPagto.ValueChanged
        ' Any change of payment date reruns the full calculation.
        Button1.PerformClick()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Trim(email.Text) = "" Then
            MsgBox("Favor Informar e-mail.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Stores the typed e-mail on the unit record matched by block, unit and company.
        MySql = " update   unidades set email=?"
        Dim bloco As String
        Dim unidade As String = "" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value
        If ws_tipoUnidade = "1" Then
            bloco = "0" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value
        Else
            bloco = "" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value
            unidade = "0" & unidade
        End If
        MySql = MySql & " where bloco =?"
        MySql = MySql & " and unidade =?"
        MySql = MySql & " and empresa =?"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            cmd = New OleDbCommand(MySql, Conexao)
            ' OleDb binds "?" markers by position, so parameters must be added in the same order
            ' as the markers: e-mail, block, unit, company.
            cmd.Parameters.AddWithValue("?", email.Text)
            cmd.Parameters.AddWithValue("?", bloco)
            cmd.Parameters.AddWithValue("?", unidade)
            cmd.Parameters.AddWithValue("?", ws_CodEMp)

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            MsgBox("Registro Atualizado.")
        Catch ex As Exception
            MsgBox("Erro Durante Atualização do e-mail: " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()

            End If
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ws_tipoUnidade = "1" Then
            ' Passes block, unit, company and column 4 of the first selected row, with the flag
            ' "S".
            GerarBoleto(Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value _
            , Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value, ws_CodEMp, Financeiro.DataGridView1.SelectedRows.Item(0).Cells(4).Value, "S")
        Else
            GerarBoleto(Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value, Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value, ws_CodEMp, Financeiro.DataGridView1.SelectedRows.Item(0).Cells(4).Value, "S")


        End If
        ' Enables sending once a slip has been generated.
        Button7.Enabled = True


    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Clears all five instruction lines.
        txtInstrução1.Text = ""
        txtInstrução2.Text = ""
        txtInstrução3.Text = ""
        txtInstrução4.Text = ""
        txtInstrução5.Text = ""


    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Clears the copy address and the batch flag before a single send.
        Modulo.ws_EmailCópia = ""
        EmailLote = False

        If Trim(email.Text) = "" Then
            MsgBox("Favor Informar e-mail.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Saves the e-mail exactly as Button4 does, but without a confirmation message.
        MySql = " update   unidades set email=?"
        Dim bloco As String
        Dim unidade As String = "" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(1).Value
        If ws_tipoUnidade = "1" Then
            bloco = "0" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value
        Else
            bloco = "" & Financeiro.DataGridView1.SelectedRows.Item(0).Cells(0).Value
            unidade = "0" & unidade
        End If
        MySql = MySql & " where bloco =?"
        MySql = MySql & " and unidade =?"
        MySql = MySql & " and empresa =?"
        Try
            Conexao = New OleDbConnection(ConnectionString)
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("?", email.Text)
            cmd.Parameters.AddWithValue("?", bloco)
            cmd.Parameters.AddWithValue("?", unidade)
            cmd.Parameters.AddWithValue("?", ws_CodEMp)

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Erro Durante Atualização do e-mail, no Cadastro da Unidade " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally
            Conexao.Close()
        End Try

        ' The send dialog opens even when the e-mail update failed, because the Catch does not
        ' exit.
        EnvioEmail.ShowDialog()

    End Sub

    Private Sub DataVcto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataVcto.KeyDown

    End Sub

    Private Sub DataVcto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataVcto.KeyUp

    End Sub

    Private Sub DataVcto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataVcto.LostFocus

    End Sub

    Private Sub DataVcto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataVcto.MouseDown

    End Sub

    Private Sub DataVcto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataVcto.MouseUp

    End Sub


    Private Sub DataVcto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataVcto.TextChanged
        ' Editing the due date also reruns the calculation.
        Button1.PerformClick()
    End Sub

    Private Sub DataVcto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataVcto.ValueChanged

    End Sub
End Class
