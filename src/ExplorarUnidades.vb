' Lists a chosen company's units in a grid and sends one email to the residents in the selected
' rows, with up to four chosen files attached. Loading fills the company combo from the empresas
' table. Picking a company stores its code in ws_CodEMp and a units query in the shared MySql
' string, which MostraGrid runs and binds to the grid; the mail-filter combo rebuilds that query
' through Button1. Button4 gathers the Email column of the selected rows into ListadeEmail, and
' the nested Email class reads that list and the attachment controls back through the form's
' My.Forms default instance, reporting failure in ws_erro. The message text is loaded from, and
' saved back to, EmailTextoMorador.txt in the application folder.
Imports System.Data.OleDb
Imports System.IO

Public Class ExplorarUnidades
    ''' <summary>
    ''' Holds one recipient address per selected row. Button4 clears and refills it, and
    ''' Email.EnviaEmailMorador reads it through My.Forms, so it must be filled on that same default
    ''' instance.
    ''' </summary>
    Public ListadeEmail As New ArrayList

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf ExplorarUnidades_Load
    End Sub

    Private Sub ExplorarUnidades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Company names are added in the order the table returns them. A read failure shows the
        ' error and leaves the combo partly filled.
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
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            ' The connection is closed here whether or not the read succeeded.
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
        ComboCorreio.Items.AddRange(New Object() {"Correios", "Não Correios", "Todos"})
        ' The text is loaded only if the file exists. TrimEnd drops the newline that Button6's
        ' WriteLine appends, so saving and reloading does not pile up blank lines.
        If File.Exists(App_Path() + "\EmailTextoMorador.txt") Then
            TxtMensagem.Text = File.ReadAllText(App_Path() + "\EmailTextoMorador.txt").TrimEnd()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub ComboCondominios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCondominios.SelectedIndexChanged
        Conexao = New OleDbConnection(ConnectionString)

        ' OleDb treats the ? placeholder by position, so the "@nome" name below is ignored and
        ' only the order in which parameters are added matters.
        MySql = "select * from empresas where nome= ?"

        cmd = New OleDbCommand(MySql, Conexao)
        cmd.Parameters.AddWithValue("@nome", ComboCondominios.Text)

        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If MyDR.Read Then
                ' The company code found here is the key for every later units query, including
                ' those Button1 builds.
                ws_CodEMp = MyDR("código")
                ' Quotes in the code are doubled so the value stays inside the quoted literal.
                ' This query has no mail filter, so choosing a company shows all its units
                ' whatever ComboCorreio shows.
                MySql = "select Bloco,Unidade,Morador,Endereço,Cidade,Cep,Estado,Fone,Email,TipoCadastro as Correio from unidades where empresa= '" + Replace(ws_CodEMp, "'", "''") + "'"
                MostraGrid()
            Else
                MsgBox("Tabela de Empresas Nao Possui Registros.", vbInformation, "ALLETIX")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
            MsgBox("Erro Durante Leitura da Tabela Empresas.", MsgBoxStyle.Critical)
        Finally
            ' Because of CloseConnection, closing the reader also closes its connection.
            If Not MyDR Is Nothing Then MyDR.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs whatever query is in MySql and binds the result to the grid, so every caller must set
    ''' MySql first.
    ''' </summary>
    Private Sub MostraGrid()

        Conexao = New OleDbConnection(ConnectionString)

        ' Fill opens and closes the connection itself when it is given a closed one, so no Open or
        ' Close is needed here.
        da = New OleDbDataAdapter(MySql, Conexao)

        ds = New DataSet
        da.Fill(ds, "unidades")

        With DataGridView1.RowTemplate
            .Height = 30
            .MinimumHeight = 30
        End With

        ' The table was filled as "unidades". The lookup by "Unidades" still finds it, because a
        ' DataSet resolves table names without regard to case when only one name matches.
        DataGridView1.DataSource = ds.Tables("Unidades")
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
        ' Widths follow the ten columns of the units select in order, Bloco through Correio. Index
        ' 8 is Email, which Button4 reads, and a query with fewer columns would make these indexes
        ' throw.
        DataGridView1.Columns(0).Width = 40
        DataGridView1.Columns(1).Width = 50
        DataGridView1.Columns(2).Width = 160
        DataGridView1.Columns(3).Width = 230
        DataGridView1.Columns(4).Width = 80
        DataGridView1.Columns(5).Width = 60
        DataGridView1.Columns(6).Width = 50
        DataGridView1.Columns(7).Width = 80
        DataGridView1.Columns(8).Width = 200
        DataGridView1.Columns(9).Width = 50

        Conexao = Nothing

        With DataGridView1.Columns(0)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With DataGridView1.Columns(1)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With DataGridView1.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With DataGridView1.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns(7)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With DataGridView1.Columns(8)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboCorreio.Text = "Correios" Then
            MySql = "select Bloco,Unidade,Morador,Endereço,Cidade,Cep,Estado,Fone,Email,TipoCadastro as Correio from unidades where empresa= '" + Replace(ws_CodEMp, "'", "''") + "' and tipocadastro='1' "
        End If
        If ComboCorreio.Text = "Não Correios" Then
            MySql = "select Bloco,Unidade,Morador,Endereço,Cidade,Cep,Estado,Fone,Email,TipoCadastro as Correio from unidades where empresa= '" + Replace(ws_CodEMp, "'", "''") + "' and tipocadastro='0' "
        End If
        If ComboCorreio.Text = "Todos" Then
            MySql = "select Bloco,Unidade,Morador,Endereço,Cidade,Cep,Estado,Fone,Email,TipoCadastro as Correio from unidades where empresa= '" + Replace(ws_CodEMp, "'", "''") + "'  "
        End If
        MostraGrid()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim env As New GerarEnvelope

        env.DoPrint()

    End Sub

    Private Sub ComboCorreio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCorreio.SelectedIndexChanged
        ' Applies the filter as soon as an option is picked, by running Button1's handler.
        Button1.PerformClick()
    End Sub


    Private Sub chkSelecionarTudo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelecionarTudo.CheckedChanged

        ' Selecting every row here makes Button4 send to all listed units that have an email.
        If chkSelecionarTudo.Checked = True Then
            For Each Row As DataGridViewRow In DataGridView1.Rows
                Row.Selected = True
            Next
        Else
            DataGridView1.ClearSelection()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Checks run in this order and stop at the first failure: subject and message, then at
        ' least one document type, then a file name for each checked type.
        If Trim(txtAssunto.Text) = "" Or Trim(TxtMensagem.Text) = "" Then
            MsgBox("Favor Preencher Assunto e Mensagem.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not (CheckComunicado.Checked Or CheckEdital.Checked Or CheckAta.Checked Or CheckBalancete.Checked) Then
            MsgBox("Selecionar uma das opções ( Balancete,Comunicado,Ata ou Edital.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If CheckComunicado.Checked And txtComunicado.Text.Trim = "" Then
            MsgBox("Selecionar o nome do arquivo ( Comunicado )", MsgBoxStyle.Information)
            Exit Sub
        End If
        If CheckAta.Checked And txtAta.Text.Trim = "" Then
            MsgBox("Selecionar o nome do arquivo ( Ata )", MsgBoxStyle.Information)
            Exit Sub
        End If
        If CheckEdital.Checked And txtEdital.Text.Trim = "" Then
            MsgBox("Selecionar o nome do arquivo ( Edital )", MsgBoxStyle.Information)
            Exit Sub
        End If
        If CheckBalancete.Checked And txtbalancete.Text.Trim = "" Then
            MsgBox("Selecionar o nome do arquivo ( Balancete )", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim enviareemail As New Email
        ' These shared values are set before sending. EmailTipo is cleared again afterwards, while
        ' EmailLote stays True.
        EmailLote = True
        EmailTipo = "Morador"
        contador = 0
        ws_erro = 0
        ListadeEmail.Clear()

        For Each Row As DataGridViewRow In DataGridView1.Rows
            ' Only selected rows count. A row is skipped when its first cell holds Nothing or its
            ' Email cell is blank after trimming; a database null in the Email cell gives an empty
            ' string from ToString, so it is skipped too.
            If Row.Selected Then
                If Not Row.Cells(0).Value Is Nothing Then

                    If Row.Cells(8).Value.ToString.Trim <> "" Then
                        ListadeEmail.Add(Row.Cells(8).Value.ToString.Trim)
                        ' contador counts addresses added, not mails sent. All of them go into a
                        ' single message, so the final count is the number of rows used.
                        contador = contador + 1
                    End If
                End If
            End If
        Next

        ' With no addresses nothing is sent and ws_erro stays 0, so the completion message reports
        ' 0 records.
        If ListadeEmail.Count > 0 Then
            enviareemail.EnviaEmailMorador("", Trim(txtAssunto.Text), TxtMensagem.Text, "", "")
        End If

        EmailTipo = ""

        ' A failed send has already shown its error.
        If ws_erro = 0 Then MsgBox("Operação Concluída, foram enviados " & contador & " registros.", MsgBoxStyle.Information)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        txtAssunto.Text = ""
        TxtMensagem.Text = ""
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim arquivo As System.IO.StreamWriter

        If File.Exists(App_Path() + "\EmailTextoMorador.txt") = True Then

            ' The file is written only when it already exists, and StreamWriter replaces its
            ' content rather than appending to it.
            arquivo = New System.IO.StreamWriter(App_Path() + "\EmailTextoMorador.txt")

            arquivo.WriteLine(TxtMensagem.Text)
            arquivo.Close()
        Else
            MessageBox.Show("Arquivo 'EmailTextoMorador.Txt',não existe")
            Exit Sub
        End If

        MsgBox("Atualizado.", MsgBoxStyle.Information)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Clearing FileName first means a cancelled dialog leaves it empty, so the text box keeps
        ' its old value. Button8, Button9 and Button10 repeat this for the other three documents.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = App_Path() + "\documentos"
        OpenFileDialog1.Filter = "arquivos|*.*"

        OpenFileDialog1.Title = "Selecione um Arquivo Para Importar."
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            txtComunicado.Text = Trim(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = App_Path() + "\documentos"
        OpenFileDialog1.Filter = "arquivos|*.*"

        OpenFileDialog1.Title = "Selecione um Arquivo Para Importar."
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            txtAta.Text = Trim(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = App_Path() + "\documentos"
        OpenFileDialog1.Filter = "arquivos|*.*"

        OpenFileDialog1.Title = "Selecione um Arquivo Para Importar."
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            txtEdital.Text = Trim(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = App_Path() + "\documentos"
        OpenFileDialog1.Filter = "arquivos|*.*"

        OpenFileDialog1.Title = "Selecione um Arquivo Para Importar."
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            txtbalancete.Text = Trim(OpenFileDialog1.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Sends one message per instance. Mailmsg is created with the object and disposed after the
    ''' single send attempt, so each send needs a new Email, as Button4 creates.
    ''' </summary>
    Public Class Email

        Public Mailmsg As New Net.Mail.MailMessage
        Public ws_anexoEmail As Net.Mail.Attachment
        Public pasta As String

        Public Function EnviaEmailMorador(ByVal Destino As String, ByVal Assunto As String, ByVal Mensagem As String, ByVal Anexo As String, ByVal Docto As String)

            Dim posicao As Integer

            ws_erro = 0      'se ocorrer algum erro, conteudo sera 1, ao final poderei exibir mensagem
            Dim servidor_smtp As String
            Dim ws_tamanho As Integer = 0
            Dim ws_email As String

            ' The server and sender address come from the email-ALLETIX section, read with a
            ' length of 100. An empty server or subject stops before any address is touched, with
            ' ws_erro set to 1.
            servidor_smtp = Fu_le_Meuini("email-ALLETIX", "smtp", 100)
            ws_email = Fu_le_Meuini("email-ALLETIX", "email", 100)

            If servidor_smtp = "" Then
                MsgBox("Informe o nome do servidor SMTP no Estoque,ini.", MsgBoxStyle.Information, "Envia Email")
                ws_erro = 1
                Exit Function
            End If
            If Assunto = "" Then
                MsgBox("Informe o assunto do email ...!!!", MsgBoxStyle.Information, "Envia Email")
                ws_erro = 1
                Exit Function
            End If

            ' An invalid address or a missing attachment is reported as a failed send.
            Try
                ' Every address goes into Bcc of one message, so recipients do not see each other.
                ' Destino is reused here to hold each list entry.
                For i As Integer = 0 To My.Forms.ExplorarUnidades.ListadeEmail.Count - 1 Step 1
                    Destino = My.Forms.ExplorarUnidades.ListadeEmail.Item(i)
                    ws_EmailCópia = ""
                    ' InStr returns a position, and Or of two positions is non-zero whenever
                    ' either is found, so the If is true when the entry has a semicolon or a
                    ' slash.
                    If InStr(Destino, ";") Or InStr(Destino, "/") Then
                        ws_tamanho = Len(Destino)

                        posicao = 1

                        Do Until posicao > ws_tamanho
                            If Mid(Destino, posicao, 1) = ";" Or Mid(Destino, posicao, 1) = "/" Then
                                ws_EmailCópia = Mid(Destino, posicao + 1, 100)
                                Destino = Mid(Destino, 1, posicao - 1)
                                Exit Do
                            End If
                            posicao = posicao + 1
                        Loop
                    End If
                    Mailmsg.Bcc.Add(New System.Net.Mail.MailAddress(Destino))

                    If ws_EmailCópia.Trim <> "" Then
                        Mailmsg.Bcc.Add(New System.Net.Mail.MailAddress(ws_EmailCópia))
                    End If


                Next

                Mailmsg.From = New System.Net.Mail.MailAddress(ws_email)
                Mailmsg.IsBodyHtml = False
                Mailmsg.Subject = Assunto
                ' Attachments follow the check boxes in the order Ata, Balancete, Edital,
                ' Comunicado, using the trimmed paths chosen with the file dialogs.
                If My.Forms.ExplorarUnidades.CheckAta.Checked = True Then
                    Mailmsg.Attachments.Add(New System.Net.Mail.Attachment(My.Forms.ExplorarUnidades.txtAta.Text.Trim))
                End If
                If My.Forms.ExplorarUnidades.CheckBalancete.Checked = True Then
                    Mailmsg.Attachments.Add(New System.Net.Mail.Attachment(My.Forms.ExplorarUnidades.txtbalancete.Text.Trim))
                End If
                If My.Forms.ExplorarUnidades.CheckEdital.Checked = True Then
                    Mailmsg.Attachments.Add(New System.Net.Mail.Attachment(My.Forms.ExplorarUnidades.txtEdital.Text.Trim))
                End If
                If My.Forms.ExplorarUnidades.CheckComunicado.Checked = True Then
                    Mailmsg.Attachments.Add(New System.Net.Mail.Attachment(My.Forms.ExplorarUnidades.txtComunicado.Text.Trim))
                End If
                Mailmsg.Body = Mensagem

                ' After the loop this holds only the value taken from the last list entry, which the
                ' loop has already added.
                If ws_EmailCópia Is Nothing Then ws_EmailCópia = ""
                If ws_EmailCópia.Trim <> "" AndAlso Not Mailmsg.Bcc.Contains(New System.Net.Mail.MailAddress(ws_EmailCópia)) Then
                    Mailmsg.Bcc.Add(ws_EmailCópia)
                End If
                Dim smtp As New Net.Mail.SmtpClient(servidor_smtp)
                smtp.Credentials = New System.Net.NetworkCredential(Fu_le_Meuini("email-ALLETIX", "usuario", 100), Fu_le_Meuini("email-ALLETIX", "senha", 100))
                ' SSL is on only when the SSL key reads exactly "S"; any other value, including
                ' empty, turns it off.
                If Fu_le_Meuini("email-alletix", "SSL", 5) = "S" Then
                    smtp.EnableSsl = True
                Else
                    smtp.EnableSsl = False

                End If
                ' The port is fixed at 587 whatever the ini holds. The 100000 ms timeout lets Send
                ' wait up to 100 seconds.
                smtp.Port = 587
                smtp.Timeout = 100000
                smtp.Send(Mailmsg)
            Catch ex As Exception
                ' Any failure, from address parsing to the SMTP send, is shown here and flagged in
                ' ws_erro, which Button4 checks before showing its own message.
                MsgBox("Erro Durante Envio de Email. " & Err.Description, MsgBoxStyle.Critical)
                ws_erro = 1
            Finally
                ' Disposing the message also releases its attachment files, whether or not the
                ' send worked.
                Mailmsg.Dispose()
            End Try
        End Function
    End Class

End Class
