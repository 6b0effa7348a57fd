' Sends one e-mail through SMTP, with server, sender, credentials and SSL setting read through
' Fu_le_Meuini from its "email" section. It can attach a given file and up to three fixed PDFs
' chosen by check boxes on the Boletos form. Destino may carry a second address after a ';', which
' is sent as a blind copy. After a successful send, unless EmailTipo is "Morador", the slip PDF
' named by NumeroBoleto is copied into a per-company Enviados folder and BoletosEnviados is
' incremented. A send failure sets the shared ws_erro flag to 1.
Imports System.Net.Mail
Public Class Email
    Public ws_anexoEmail As Attachment
    Public pasta As String
    ''' <summary>
    ''' Created once with the instance and disposed at the end of each send.
    ''' </summary>
    Public Mailmsg As New MailMessage
    ''' <summary>
    ''' Returns Nothing in every path; callers check ws_erro instead.
    ''' </summary>
    Public Function EnviaEmail(ByVal Destino As String, ByVal Assunto As String, ByVal Mensagem As String, ByVal Anexo As String, ByVal Docto As String)
        ws_erro = 0
        Dim x As Integer = 0


        Dim wsNome As String = Fu_le_Meuini("email", "smtp", 100)
        Dim wsEmail As String = Fu_le_Meuini("email", "email", 100)

        If wsNome = "" Then
            MsgBox("Informe o nome do servidor SMTP no Estoque,ini.", vbInformation, "Envia Email")
            Exit Function
        End If
        If Assunto = "" Then
            MsgBox("Informe o assunto do email ...!!!", vbInformation, "Envia Email")
            Exit Function
        End If
        If InStr(Destino, ";") <> 0 Then
            Dim t As Integer = Len(Destino)
            x = 1
            Do While x <= t
                If Mid(Destino, x, 1) = ";" Then
                    ws_EmailCópia = Mid(Destino, x + 1, 100)
                    Destino = Mid(Destino, 1, x - 1)
                    Exit Do
                End If
                x = x + 1
            Loop
        End If

        ' An invalid address or a missing attachment is reported as a failed send.
        Try
            Mailmsg.To.Add(New MailAddress(Destino))
            Mailmsg.From = New MailAddress(wsEmail)
            Mailmsg.IsBodyHtml = False
            Mailmsg.Subject = Assunto

            If Anexo.Trim <> "" Then
                'Anexar aqui
                Mailmsg.Attachments.Add(New Attachment(Anexo))
            End If

            If Boletos.CheckBalancete.Checked Then
                Mailmsg.Attachments.Add(New Attachment(App_Path() & "\balancete.pdf"))
            End If
            If Boletos.CheckAta.Checked Then
                Mailmsg.Attachments.Add(New Attachment(App_Path() & "\ata.pdf"))
            End If
            If Boletos.CheckEdital.Checked Then
                Mailmsg.Attachments.Add(New Attachment(App_Path() & "\Edital.pdf"))
            End If

            Mailmsg.Body = Mensagem
            If ws_EmailCópia Is Nothing Then ws_EmailCópia = ""
            If ws_EmailCópia.Trim <> "" Then
                Mailmsg.Bcc.Add(ws_EmailCópia)
            End If

            Dim SMTP As SmtpClient = New SmtpClient(wsNome)

            SMTP.Credentials = New System.Net.NetworkCredential(Fu_le_Meuini("email", "usuario", 100), Fu_le_Meuini("email", "senha", 100))

            ' Only an exact "S" in the SSL setting turns SSL on. The port is fixed at 587, and
            ' Timeout is in milliseconds, so 100000 waits 100 seconds.
            If Fu_le_Meuini("email", "SSL", 5) = "S" Then
                SMTP.EnableSsl = True
            Else
                SMTP.EnableSsl = False
            End If


            SMTP.Port = 587
            SMTP.Timeout = 100000
            SMTP.Send(Mailmsg)
        Catch ex As Exception
            MsgBox("Erro Durante Envio de Email. " + Err.Description, MsgBoxStyle.Critical)
            ws_erro = 1
            Return Nothing
        Finally
            Mailmsg.Dispose()
        End Try
        If ws_erro = 0 Then
            ' In batch mode (EmailLote True) the per-message success box is suppressed.
            If EmailLote = True Then

            Else
                MsgBox("E-mail Enviado Com Sucesso", vbInformation)
            End If

            If EmailTipo = "Morador" Then
            Else
                ' Codes 1, 4 and 5 get their own folders. For example, code 4 with slip 123 goes
                ' to boletos\Enviados\CondominioB\123.pdf.
                Select Case ws_CodEMp
                    Case 1
                        pasta = "CondominioA\"
                    Case 4
                        pasta = "CondominioB\"
                    Case 5
                        pasta = "CondominioC\"
                    Case Else
                        pasta = "Boletos\"
                End Select


                Dim ws_origem As String
                Dim ws_destino As String = App_Path() & "\boletos\" & "Enviados\" & pasta & NumeroBoleto & ".pdf"
                Try

                    ' File.Copy without an overwrite flag fails when the target exists, so an
                    ' earlier copy of the same slip is deleted first.
                    If System.IO.File.Exists(ws_destino) Then
                        System.IO.File.Delete(ws_destino)
                    End If


                    ws_origem = App_Path() & "\boletos\" & NumeroBoleto & ".pdf"
                    ' The condominium's Enviados subfolder is created when missing.
                    System.IO.Directory.CreateDirectory(App_Path() & "\boletos\Enviados\" & pasta)
                    System.IO.File.Copy(ws_origem, ws_destino)


                Catch ex As Exception
                    MsgBox("Erro Durante Cópia do Boleto para Pasta Enviados. " + Err.Description, MsgBoxStyle.Critical)
                Finally
                    ' Counted in Finally, so a slip whose copy failed is still counted.
                    BoletosEnviados = BoletosEnviados + 1
                End Try
            End If
        End If
    End Function
End Class
