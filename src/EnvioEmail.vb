''' <summary>
''' Builds and sends an email carrying a slip PDF. On load it fills the subject, recipient and body
''' from the row selected in Financeiro's grid and from Calcular.email, and the user may edit them
''' before sending. On send, all three fields are checked; if the recipient holds a semicolon, the
''' text after the first one is stored in the shared ws_EmailCópia and only the part before it is
''' passed, with the attachment path, to Email.EnviaEmail. The form then closes.
''' </summary>
Public Class EnvioEmail

    Private Sub btSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSair.Click
        Me.Close()
    End Sub

    Private Sub btLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpar.Click
        Me.txtDestino.Text = ""
        Me.txtAssunto.Text = ""
        Me.TxtMensagem.Text = ""
    End Sub

    Private Sub btnEnvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnvia.Click
        ' Whitespace-only fields count as empty.
        If Trim(Me.txtDestino.Text) = "" Or Trim(Me.txtAssunto.Text) = "" Or Trim(Me.TxtMensagem.Text) = "" Then
            MsgBox("Favor Preencher Todos os Campos.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim Email As New Email

        ' InStr returns the 1-based position of ";" or 0, and any nonzero position counts as True.
        If InStr(txtDestino.Text, ";") Then
            Dim i As Integer = Len(txtDestino.Text)
            Dim indice As Integer

            For indice = 1 To i
                If Mid(txtDestino.Text, indice, 1) = ";" Then
                    ws_EmailCópia = Mid(txtDestino.Text, indice + 1, 100)
                    ' The box is overwritten so only the primary address is sent below.
                    txtDestino.Text = Mid(txtDestino.Text, 1, indice - 1)
                    Exit For
                End If
            Next
        End If

        ' The attachment is boletos\<NumeroBoleto>.pdf under the application folder; the last
        ' argument is the same 8-character code used in the subject.
        Email.EnviaEmail(Trim(Me.txtDestino.Text), Trim(Me.txtAssunto.Text), Trim(Me.TxtMensagem.Text), App_Path() & "\boletos\" & NumeroBoleto & ".pdf", Mid(Trim(Financeiro.DataGridView1.SelectedRows(0).Cells(4).Value), 1, 8))
        ' The wait cursor stays on until EnviaEmail returns, and the form closes after the call.
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub EnvioEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needs a selected row in Financeiro's grid; the first 8 characters of column 4 identify
        ' the slip.
        Me.txtAssunto.Text = ws_Condominio & " - Boleto " & Mid(Trim(Financeiro.DataGridView1.SelectedRows(0).Cells(4).Value), 1, 8)
        Me.txtDestino.Text = Trim(Calcular.email.Text)
        ' Only times after noon get the afternoon greeting; 12:00 exactly gets good morning.
        If TimeOfDay > CDate("12:00") Then
            Me.TxtMensagem.Text = "Boa tarde," & vbCrLf
        Else
            Me.TxtMensagem.Text = "Bom dia," & vbCrLf
        End If
        ' Each piece ends with vbCrLf, so the body is built line by line. Because the send handler
        ' reads the box, any edits the user makes are what gets sent.
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " Prezado(a) Condômino(a):  " & vbCrLf
        ' The trimmed value of column 2 in the selected row becomes the addressee line under the
        ' greeting.
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & Trim(Financeiro.DataGridView1.SelectedRows(0).Cells(2).Value) & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " Segue anexo o boleto do Condomínio." & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " Solicitamos acusar o recebimento deste." & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " Atenciosamente " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " Empresa Exemplo Administração Predial " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " Rua Exemplo, 100 - Sala 10 - Cidade-UF " & vbCrLf
        Me.TxtMensagem.Text = Me.TxtMensagem.Text & " www.empresaexemplo.example / (00) 0000-0000 / 00000-0000" & vbCrLf

    End Sub

End Class
