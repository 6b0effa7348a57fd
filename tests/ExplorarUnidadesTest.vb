''' <summary>
''' Exercises the unit explorer reached from the Unidades form: listing and filtering a
''' condominium's units, saving the resident message text, and mailing or printing for the selected
''' rows. Every test seeds the same three units through Condominio and opens the explorer with
''' Abrir, and both must run before the form steps. Mail tests start a local SMTP server with
''' Correio and read what it received once the forms are closed.
''' </summary>
Public Class ExplorarUnidadesTest
    ''' <summary>
    ''' Opens the explorer through Button9 of the Unidades form; callers close both forms
    ''' afterwards.
    ''' </summary>
    Private Shared Function Abrir() As Global.Administradora.ExplorarUnidades
        Dim u = Telas.Unidades
        u.Show()
        u.Button9.PerformClick()
        Return Telas.ExplorarUnidades
    End Function

    Private Shared Sub Condominio()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        ' The last argument sets the flag the Correios filter reads: 101 and 103 have it and 102
        ' does not, while 103 has no e-mail address.
        Banco.Unidade("1", "1", "101", "Ana", "ana@exemplo.test", "1")
        Banco.Unidade("1", "1", "102", "Bia", "bia@exemplo.test", "0")
        Banco.Unidade("1", "1", "103", "Caio", "", "1")
    End Sub

    <Fact>
    Public Sub ListsCondominiumUnitsFiltersByPostAndSavesMessage()
        Condominio()
        ' The message file is read first so the Finally block can restore it after Button6
        ' overwrites it.
        Dim texto = File.ReadAllText(Base() & "EmailTextoMorador.txt")
        Try
            Ui.Run(Sub()
                       Dim f = Abrir()
                       Assert.Equal({"Alfa"}, f.ComboCondominios.Items.Cast(Of String))
                       Assert.Equal(texto.TrimEnd(), f.TxtMensagem.Text)
                       f.ComboCondominios.SelectedItem = "Alfa"
                       ' Takes the second field of each grid line, the unit number.
                       Dim unidades = Function() Ui.Linhas(f.DataGridView1).Select(Function(l) l.Split("|"c)(1)).ToList()
                       Assert.Equal({"101", "102", "103"}, unidades())
                       For Each filtro In {"Correios|101,103", "Não Correios|102", "Todos|101,102,103"}
                           f.ComboCorreio.SelectedItem = filtro.Split("|"c)(0)
                           f.Button1.PerformClick()
                           Assert.Equal(filtro.Split("|"c)(1), String.Join(",", unidades()))
                       Next
                       f.TxtMensagem.Text = "Aviso aos moradores"
                       f.Button6.PerformClick()
                       Assert.Contains("Atualizado.", Mensagens)
                       f.Close()
                       ' Reopening shows that the text Button6 saved is read back from the file.
                       Assert.Equal("Aviso aos moradores", Abrir().TxtMensagem.Text)
                       Telas.ExplorarUnidades.Close()
                       Telas.Unidades.Close()
                   End Sub)
        Finally
            File.WriteAllText(Base() & "EmailTextoMorador.txt", texto)
        End Try
    End Sub

    <Fact>
    Public Sub EmailsSelectedResidentsWithChosenAttachment()
        Condominio()
        ' Unit 102 now has two addresses, so a batch to every unit covers three recipients.
        Banco.Exec("update unidades set email='bia@exemplo.test;bia2@exemplo.test' where unidade='102'")
        File.WriteAllText(Base() & "ata.pdf", "%PDF-1.4 ata")
        Using smtp As New Correio
            Ui.Run(Sub()
                       Dim f = Abrir()
                       f.ComboCondominios.SelectedItem = "Alfa"
                       ' Each validation runs before any send: the empty subject is checked first,
                       ' then the missing attachment option.
                       f.txtAssunto.Text = ""
                       f.Button4.PerformClick()
                       Assert.Contains("Favor Preencher Assunto e Mensagem.", Mensagens)
                       f.txtAssunto.Text = "Assembleia"
                       f.TxtMensagem.Text = "Segue a ata."
                       f.Button4.PerformClick()
                       Assert.Contains("Selecionar uma das opções ( Balancete,Comunicado,Ata ou Edital.", Mensagens)
                       f.CheckAta.Checked = True
                       f.txtAta.Text = Base() & "ata.pdf"
                       f.chkSelecionarTudo.Checked = True
                       f.Button4.PerformClick()
                       ' Three units are selected but 103 has no address, so two records are sent.
                       Assert.Contains("Operação Concluída, foram enviados 2 registros.", Mensagens)
                       f.chkSelecionarTudo.Checked = False
                       f.DataGridView1.ClearSelection()
                       f.DataGridView1.Rows(0).Selected = True
                       ' Only the first row is selected now, so one record goes.
                       f.Button4.PerformClick()
                       Assert.Contains("Operação Concluída, foram enviados 1 registros.", Mensagens)
                       f.Close()
                       Telas.Unidades.Close()
                   End Sub)
            Dim recebidas = smtp.Recebidas()
            ' The select-all send arrives as one message to every address, so two messages arrive
            ' in all, the latest being the single-row send.
            Assert.Equal(2, recebidas.Count)
            Assert.Contains("X-RcptTo: ana@exemplo.test" & vbLf, recebidas(1))
            Dim recebida = recebidas(0)
            ' A second address goes hidden too, and once.
            Assert.Contains("X-RcptTo: ana@exemplo.test, bia@exemplo.test, bia2@exemplo.test" & vbLf, recebida)
            ' The headers are cut at the first blank line and the envelope lines dropped; none of
            ' the remaining lines may mention bia2.
            Dim cabecalho = recebida.Substring(0, recebida.IndexOf(vbLf & vbLf)).Split(ChrW(10)).Where(Function(l) Not l.StartsWith("X-RcptTo"))
            Assert.DoesNotContain(cabecalho, Function(l) l.Contains("bia2"))
            Assert.Contains("Subject: Assembleia", recebida)
            Assert.Contains("name=ata.pdf", recebida.Replace("""", ""))
        End Using
    End Sub

    <Fact>
    Public Sub MissingAttachmentOrInvalidAddressIsReportedAsAFailedSend()
        Condominio()
        ' Runs one send with the given attachment path and expects exactly one message, carrying
        ' the error prefix.
        Dim enviar = Sub(ata As String)
                         Ui.Run(Sub()
                                    Dim f = Abrir()
                                    f.ComboCondominios.SelectedItem = "Alfa"
                                    f.txtAssunto.Text = "Assembleia" : f.TxtMensagem.Text = "Segue a ata."
                                    f.CheckAta.Checked = True
                                    f.txtAta.Text = ata
                                    f.chkSelecionarTudo.Checked = True
                                    f.Button4.PerformClick()
                                    Assert.Equal(1, Mensagens.Count)
                                    Assert.StartsWith("Erro Durante Envio de Email. ", Mensagens(0))
                                    f.Close()
                                    Telas.Unidades.Close()
                                End Sub)
                     End Sub
        enviar(Base() & "sumiu.pdf")
        File.WriteAllText(Base() & "ata.pdf", "%PDF-1.4 ata")
        ' In the second case the file is present, but unit 101 has a malformed address.
        Banco.Exec("update unidades set email='ana(at)exemplo.test' where unidade='101'")
        enviar(Base() & "ata.pdf")
    End Sub

    <Fact>
    Public Sub EnvelopePreviewClosedPrintsNothing()
        Condominio()
        Ui.Run(Sub()
                   Dim f = Abrir()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.DataGridView1.ClearSelection()
                   f.DataGridView1.Rows(0).Selected = True
                   ' Cancel answers the preview dialog that Button2 opens; the only message
                   ' expected is an empty one.
                   Ui.Respostas.Enqueue(DialogResult.Cancel)
                   f.Button2.PerformClick()
                   Assert.Equal({""}, Mensagens)
                   f.Close()
                   Telas.Unidades.Close()
               End Sub)
    End Sub
End Class
