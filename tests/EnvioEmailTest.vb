Imports System.Text.RegularExpressions

Public Class EnvioEmailTest
    Private Shared Sub Enviar(ByVal calc As Global.Administradora.Calcular)
        Ui.Acoes.Enqueue(Sub(dlg) CType(dlg, Global.Administradora.EnvioEmail).btnEnvia.PerformClick())
        calc.Button7.PerformClick()
    End Sub

    <Fact>
    Public Sub SlipGoesToUnitWithCopyTickedDocumentsAndArchive()
        Banco.Novo()
        Banco.Condominio("1", "Alfa", "2 - XX-XX")
        Banco.Exec("update empresas set codbanco='341',agencia='0057',conta='12345',dcconta='7',carteira='109'")
        Banco.Unidade("1", "1", "0101", "Ana Souza", "ana@exemplo.test;copia@exemplo.test")
        Banco.Exec("insert into boletos (empresa,bloco,unidade,morador,vencto,numdoc,valor) values ('1','1','101','Ana Souza','2027-01-10 00:00:00','12345678',500)")
        File.WriteAllText(Base() & "balancete.pdf", "%PDF-1.4 balancete")
        If Directory.Exists(Base() & "boletos/Enviados/CondominioA") Then Directory.Delete(Base() & "boletos/Enviados/CondominioA", True)
        Dim ini = File.ReadAllText(Base() & "administradora.ini")
        Using smtp As New Correio
            Try
                Ui.Run(Sub()
                           Telas.Administradora.GerarBoletosToolStripMenuItem.PerformClick()
                           Telas.Boletos.CheckBalancete.Checked = True
                           Dim f = Telas.Financeiro
                           f.Show()
                           f.ComboCondominios.SelectedItem = "Alfa"
                           f.Dodia.Checked = False
                           f.Button1.PerformClick()
                           f.DataGridView1.Rows(0).Selected = True
                           f.Button2.PerformClick()
                           Dim c = Telas.Calcular
                           Try
                               c.Button3.PerformClick()
                           Catch semVisualizador As ComponentModel.Win32Exception
                               ' The PDF was written; no PDF viewer opens it here, so Gerar Boleto
                               ' stops before enabling the send button, as it would after the viewer.
                               c.Button7.Enabled = True
                           End Try
                           Enviar(c)
                           Assert.Contains("E-mail Enviado Com Sucesso", Mensagens)
                           Telas.Boletos.CheckBalancete.Checked = False
                           c.email.Text = "ana@exemplo.test"
                           Enviar(c)
                           File.WriteAllText(Base() & "administradora.ini", New Regex("smtp=127.0.0.1").Replace(ini, "smtp=", 1))
                           Enviar(c)
                           Assert.Contains("Informe o nome do servidor SMTP no Estoque,ini.", Mensagens)
                           c.Close() : f.Close() : Telas.Boletos.Close()
                       End Sub)
            Finally
                File.WriteAllText(Base() & "administradora.ini", ini)
            End Try
            Dim recebidas = smtp.Recebidas()
            Assert.Equal(2, recebidas.Count)
            Assert.Contains("Subject: Alfa - Boleto 12345678", recebidas(0))
            Assert.Contains("X-RcptTo: ana@exemplo.test, copia@exemplo.test", recebidas(0))
            Assert.Contains("name=12345678.pdf", recebidas(0).Replace("""", ""))
            Assert.Contains("name=balancete.pdf", recebidas(0).Replace("""", ""))
            Assert.Contains("X-RcptTo: ana@exemplo.test" & vbLf, recebidas(1))
            Assert.DoesNotContain("balancete.pdf", recebidas(1))
        End Using
        Assert.True(File.Exists(Base() & "boletos/Enviados/CondominioA/12345678.pdf"))
    End Sub
End Class
