Imports System.Text.RegularExpressions

Public Class EnvioEmailTest
    ''' <summary>
    ''' Queues a click on the EnvioEmail dialog's send button and only then clicks Button7, so the
    ''' queued action is ready when that dialog opens.
    ''' </summary>
    Private Shared Sub Enviar(ByVal calc As Global.Administradora.Calcular)
        Ui.Acoes.Enqueue(Sub(dlg) CType(dlg, Global.Administradora.EnvioEmail).btnEnvia.PerformClick())
        calc.Button7.PerformClick()
    End Sub

    <Fact>
    Public Sub SlipGoesToUnitWithCopyTickedDocumentsAndArchive()
        ' The two addresses are joined by a semicolon, and the first message must reach both, as
        ' the X-RcptTo check shows.
        Banco.SlipAberto("ana@exemplo.test;copia@exemplo.test", "2027-01-10 00:00:00", 500)
        Banco.DadosBancarios("'341'")
        File.WriteAllText(Base() & "balancete.pdf", "%PDF-1.4 balancete")
        ' The folder is cleared so that the file check after the server closes proves this send
        ' archived the slip.
        If Directory.Exists(Base() & "boletos/Enviados/CondominioA") Then Directory.Delete(Base() & "boletos/Enviados/CondominioA", True)
        Dim ini = File.ReadAllText(Base() & "administradora.ini")
        Using smtp As New Correio
            Try
                Ui.Run(Sub()
                           Telas.Administradora.GerarBoletosToolStripMenuItem.PerformClick()
                           Telas.Boletos.CheckBalancete.Checked = True
                           Dim c = Ui.AbrirCalcular()
                           Ui.GerarBoleto(c)
                           Enviar(c)
                           Assert.Contains("E-mail Enviado Com Sucesso", Mensagens)
                           Telas.Boletos.CheckBalancete.Checked = False
                           c.email.Text = "ana@exemplo.test"
                           Enviar(c)
                           ' A malformed address yields the error message and no delivery, which
                           ' the count of two received messages confirms.
                           c.email.Text = "ana(at)exemplo.test"
                           Enviar(c)
                           Assert.Contains(Mensagens, Function(m) m.StartsWith("Erro Durante Envio de Email. "))
                           ' Blanks only the first smtp entry of the ini; the original text is
                           ' written back in Finally even if a step fails.
                           File.WriteAllText(Base() & "administradora.ini", New Regex("smtp=127.0.0.1").Replace(ini, "smtp=", 1))
                           Enviar(c)
                           Assert.Contains("Informe o nome do servidor SMTP no Estoque,ini.", Mensagens)
                           c.Close() : Telas.Financeiro.Close() : Telas.Boletos.Close()
                       End Sub)
            Finally
                File.WriteAllText(Base() & "administradora.ini", ini)
            End Try
            Dim recebidas = smtp.Recebidas()
            Assert.Equal(2, recebidas.Count)
            Assert.Contains("Subject: Alfa - Boleto 12345678", recebidas(0))
            Assert.Contains("X-RcptTo: ana@exemplo.test, copia@exemplo.test", recebidas(0))
            ' Quotes are stripped because the attachment name may be written quoted in the MIME
            ' header.
            Assert.Contains("name=12345678.pdf", recebidas(0).Replace("""", ""))
            Assert.Contains("name=balancete.pdf", recebidas(0).Replace("""", ""))
            ' The trailing line feed makes sure this address is the only recipient.
            Assert.Contains("X-RcptTo: ana@exemplo.test" & vbLf, recebidas(1))
            Assert.DoesNotContain("balancete.pdf", recebidas(1))
        End Using
        Assert.True(File.Exists(Base() & "boletos/Enviados/CondominioA/12345678.pdf"))
    End Sub
End Class
