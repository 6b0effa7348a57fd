' A form that lets the user pick a condominium from the empresas table and choose a filter and a
' date option. It writes those choices into every row of the parâmetros table and then opens one
' of several Crystal report files in a maximized preview window. On load the condominium list is
' filled. Selecting a condominium sets ws_CodEMp and the other shared values, and Button1_Click
' writes ws_CodEMp into parâmetros, so a selection has to happen before printing.
Imports System.Data.OleDb
Public Class PosiçãoFinanceira


    Private Sub Emaberto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emaberto.CheckedChanged

    End Sub

    ''' <summary>
    ''' Dispose closes the form and releases its controls, rather than only hiding it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only blank text is rejected. ws_CodEMp is set only by
        ' ComboCondominios_SelectedIndexChanged, so typed text that matches no list item keeps
        ' whatever code was selected before.
        If Trim(ComboCondominios.Text) = "" Then
            MsgBox("Por Favor, Selecione o Condomínio.")
            ComboCondominios.Focus()
            Exit Sub
        End If
        ' Cancelling the print dialog leaves before any database write or report is started.
        If PrintDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
        If pagos.Checked = True Then

            MySql = (" update parâmetros set tipo='Pagos'")

        ElseIf Emaberto.Checked = True Then

            MySql = (" update parâmetros set tipo='EmAberto'")

        Else

            MySql = (" update parâmetros set tipo='Todos'")

        End If


        If dodia.Checked = True Then

            ws_opção = "dodia"

        Else
            ws_opção = "até"


        End If

        ' This overrides the dodia/até choice with "Pagos" and copies DataPagto into Vencimento,
        ' so the payment date is what gets written as vencimento. Because ws_opção is then not
        ' "dodia", the letter check further down picks the second letter file.
        If PagosNoDia.Checked = True Then
            ws_opção = "Pagos"
            Vencimento.Value = DataPagto.Value

        End If

        ' The UPDATE has no WHERE clause, so every row of parâmetros gets the type chosen above, the
        ' chosen condominium code, the reference date in short date format and the option in
        ' instrução1.
        MySql = (MySql & ",empresa ='" & ws_CodEMp & "',vencimento='" & FormatDateTime(Vencimento.Value, 2) & "',instrução1='" & ws_opção & "'")


        ' This runs outside any Try, so a failing UPDATE raises before the report file is chosen.
        ' The connection is opened and closed around this single command.
        Conexao = New OleDbConnection(ConnectionString)
        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Connection.Open()
        cmd.ExecuteNonQuery()
        Conexao.Close()





        ' The If chain picks one report file. A checked planilha, tested after the chain, replaces
        ' whatever file was picked here.
        Dim MyReport As Crystal.CrystalReport


        ' Instancia o relatório
        '
        MyReport = New Crystal.CrystalReportClass
        '
        If ListaInadimplentes.Checked = True Then
            '
            MyReport.ReportFileName = App_Path() & "\inadimplentes.rpt"
            '
        ElseIf CartaCobrança.Checked = True Then

            ' ws_opção still holds "dodia" only when dodia was checked and PagosNoDia was not.
            If ws_opção = "dodia" Then

                MyReport.ReportFileName = App_Path() & "\carta de cobrança 1.rpt"

            Else

                MyReport.ReportFileName = App_Path() & "\carta de cobrança 2.rpt"

            End If

        ElseIf PagosNoDia.Checked = True Then

            MyReport.ReportFileName = App_Path() & "\PagosNodia.rpt"

        Else
            '
            MyReport.ReportFileName = App_Path() & "\posiçãofinanceira.rpt"
            '
        End If

        If planilha.Checked = True Then
            ' OleDb binds ? markers by position, not by name, so the AddWithValue calls must stay
            ' in the same order as the markers.
            MySql = ("update parâmetros set bloco = ?, unidade = ?")

            Conexao = New OleDbConnection(ConnectionString)
            cmd = New OleDbCommand(MySql, Conexao)
            cmd.Parameters.AddWithValue("@bloco", Trim(bloco.Text))
            cmd.Parameters.AddWithValue("@unidade", Trim(Unidade.Text))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Conexao.Close()

            MyReport.ReportFileName = App_Path() & "\planilhadevedor.rpt"

        End If

        ' Descarta Dados
        '
        MyReport.DiscardSavedData = True
        '
        ' Exibe Botão Imprimir
        '
        MyReport.WindowShowPrintBtn = True
        '
        ' Exibe Botão Exportar
        '
        MyReport.WindowShowExportBtn = True
        '
        ' Exibe Botão Configurar Impressora
        '
        MyReport.WindowShowPrintSetupBtn = True
        '
        ' Exibe Botão Atualizar
        '
        MyReport.WindowShowRefreshBtn = True
        '
        ' Maximiza a exibição
        '
        MyReport.WindowState = Crystal.WindowStateConstants.crptMaximized
        '
        ' Exibe a tela de Preview - Visualizador de relatório
        '
        MyReport.Destination = Crystal.DestinationConstants.crptToWindow
        '
        ' Apaga dados anteriores
        '
        MyReport.DiscardSavedData = True
        '
        ' Limpa os registros de seleção anteriores
        '
        MyReport.DiscardSavedData = True
        '
        ' Imprime o relatório
        '
        MyReport.Action = 1

        ' The bloco and unidade inputs are hidden after the report runs even if planilha stays
        ' checked. planilha_CheckedChanged shows them again only when the checkbox state changes.
        Label1.Visible = False
        Label2.Visible = False
        bloco.Visible = False
        Unidade.Visible = False


    End Sub

    ''' <summary>
    ''' Each nome in empresas is appended to the combo. The items are never cleared, so every run of
    ''' this handler adds the full list again.
    ''' </summary>
    Private Sub PosiçãoFinanceira_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        Conexao = New OleDbConnection(ConnectionString)
        MySql = "select * from empresas"
        '--------------------------------
        cmd = New Data.OleDb.OleDbCommand(MySql, Conexao)
        '
        Try

            cmd.Connection.Open()
            ' With CloseConnection, closing the reader also closes the connection. The Finally
            ' block closes the connection anyway if it is still open.
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            '
            Do While MyDR.Read
                ComboCondominios.Items.Add(MyDR("nome"))

            Loop


        Catch Ex As Exception
            ' Err.Description reports the exception caught just above, followed by a fixed
            ' message.
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", vbCritical)

        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the selected name and reads only the first matching row. It stores the code,
    ''' database file and unit type that later steps use.
    ''' </summary>
    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        '
        '-------------------------
        Conexao = New OleDbConnection(ConnectionString)

        MySql = "select * from empresas where nome = ?"


        '--------------------------------
        cmd = New Data.OleDb.OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("@nome", ComboCondominios.Text)
        '
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read Then

                ' App_Path() is joined directly to the stored bancodedados with no separator
                ' added, unlike the report paths, so the stored value must supply its own leading
                ' path separator.
                ConnectionStringItau = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_Path() & Trim(MyDR("bancodedados")) & ";Jet OLEDB:Database Password=DB_PASSWORD"


                ws_CodEMp = Trim(MyDR("código"))
                ws_bancoDados = Trim(MyDR("bancodedados"))
                ' Only the first character of tipounidade is kept; for example, "Apartamento"
                ' becomes "A".
                ws_tipoUnidade = Mid((MyDR("tipounidade")), 1, 1)


            Else

                ' This is reached when no row matches the name. Exit Sub inside the Try still runs
                ' the Finally block.
                MsgBox("Tabela de Condomínios Nao Possui Registros.", vbInformation, "Catálogo de Produtos")
                Exit Sub

            End If



        Catch Ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", vbCritical)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()

            End If
        End Try

    End Sub

    Private Sub planilha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles planilha.CheckedChanged

        ' The bloco and unidade inputs are shown only for the planilha report, which writes them
        ' to parâmetros.
        If planilha.Checked = True Then

            Label1.Visible = True
            Label2.Visible = True
            bloco.Visible = True
            Unidade.Visible = True

            bloco.Focus()

        Else
            Label1.Visible = False
            Label2.Visible = False
            bloco.Visible = False
            Unidade.Visible = False

        End If


    End Sub

    Private Sub bloco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bloco.KeyPress
        ' Pressing Enter in bloco moves focus to Unidade, the first step of the keyboard path
        ' bloco → Unidade → print.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            Unidade.Focus()

            Exit Sub
        End If
    End Sub

    Private Sub bloco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bloco.TextChanged

    End Sub

    Private Sub Unidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Unidade.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' PerformClick runs Button1_Click with the same validation and print dialog as a mouse
            ' click.
            Button1.PerformClick()
            Exit Sub
        End If

    End Sub

    Private Sub Unidade_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Unidade.TextChanged

    End Sub
End Class
