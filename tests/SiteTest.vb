''' <summary>
''' Exercises the site upload window. Each test resets both the local database and the site tables,
''' seeds condominium Alfa with units 101 and 102, ticks options on FrmSite through Enviar, and
''' reads the site database back with Site.Linhas. The ...Inc boxes make a send insert rows; without
''' them the same send updates existing rows, so several tests send twice to cover both paths. One
''' test edits administradora.ini to break the connection and restores the file afterwards.
''' </summary>
Public Class SiteTest
    Private Shared Sub Escritorio()
        Banco.Novo()
        Site.Limpar()
        Banco.Condominio("1", "Alfa")
        Banco.Unidade("1", "01", "101", "Ana", "ana@exemplo.test")
        Banco.Unidade("1", "01", "102", "Bia", "bia@exemplo.test")
        ' Gives each unit the site code '1' followed by its unit number, which yields 1101 and
        ' 1102, the CodMorador values the assertions expect.
        Banco.Exec("update unidades set códigonosite='1' || unidade")
    End Sub

    ''' <summary>
    ''' Runs one whole upload on the UI thread. The caller's action ticks options after Alfa is
    ''' chosen and before Enviar is clicked.
    ''' </summary>
    Private Shared Sub Enviar(ByVal marcar As Action(Of Global.Administradora.FrmSite))
        Ui.Run(Sub()
                   Dim f = Telas.FrmSite
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   marcar(f)
                   f.BtnEnviar.PerformClick()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EmpresasUpdatesTheCondominiumRow()
        Escritorio()
        ' A stale row for código 1 already exists, so ending with a single row shows that row was
        ' updated, not duplicated.
        Site.Exec("insert into empresas (código, Nome) values ('1','Antigo')")
        Enviar(Sub(f) f.ChkEmpresas.Checked = True)
        Assert.Equal({"Alfa|Rua A, 1|Santos|1 - X-XXX"}, Site.Linhas("select Nome, endereço, cidade, TipoUnidade from empresas"))
    End Sub

    <Fact>
    Public Sub MoradoresInsertsThenUpdatesTbMorador()
        Escritorio()
        Enviar(Sub(f)
                   f.ChkMoradores.Checked = True
                   f.ChkMoradorInc.Checked = True
               End Sub)
        ' Renaming the resident locally and sending again without ChkMoradorInc checks that the
        ' existing 1101 row is updated in place.
        Banco.Exec("update unidades set morador='Ana Souza' where unidade='101'")
        Enviar(Sub(f) f.ChkMoradores.Checked = True)
        Assert.Equal({"1101|1|Ana Souza|01|101|0", "1102|1|Bia|01|102|0"},
                     Site.Linhas("select CodMorador, CodCondominio, NomeMorador, Bloco, Apartamento, BoletoImpresso from TbMorador order by CodMorador"))
    End Sub

    <Fact>
    Public Sub BoletosOfTheDueDateGoToTbFaturaWithAUnitsConsecutiveSlipsSummed()
        Escritorio()
        ' Unit 101 has two slips due 2027-01-10 (100 + 50 = 150). Unit 102 has one slip on that
        ' date and one a month later, which is left out. Unit 103 has no unit row at all.
        Banco.Exec("insert into boletos (empresa,bloco,unidade,morador,vencto,numdoc,valor) values " &
                   "('1','1','101','Ana','2027-01-10 00:00:00','A1',100),('1','1','101','Ana','2027-01-10 00:00:00','A2',50)," &
                   "('1','1','102','Bia','2027-01-10 00:00:00','B1',80),('1','1','102','Bia','2027-02-10 00:00:00','B2',80)," &
                   "('1','1','103','Caio','2027-01-10 00:00:00','C1',60)")
        Enviar(Sub(f)
                   f.ChkBoletos.Checked = True
                   f.ChkBoletosInc.Checked = True
                   f.DataBoleto.Value = New Date(2027, 1, 10)
               End Sub)
        ' Unit 103 has no site code: its slip is not put on the previous resident.
        Assert.Contains("Atenção, Código Site Inválido: 1 1 103", Mensagens)
        ' Vencimento is written as yyyy/MM/dd, and the slip of the unit without a site code is
        ' stored under CodMorador 0.
        Assert.Equal({"0|60|2027/01/10|0", "1101|150|2027/01/10|0", "1102|80|2027/01/10|0"},
                     Site.Linhas("select CodMorador, ValorBoleto, Vencimento, Pago from TbFatura order by CodMorador"))
        ' An older invoice for 1102 and a payment date on B1 set up the update pass below.
        Site.Exec("insert into TbFatura (CodMorador, NumDocumento, ValorBoleto, Vencimento, Pago) values ('1102','B0','75','2026/12/10','0')")
        Banco.Exec("update boletos set datapagto='2027-01-09 00:00:00' where numdoc='B1'")
        Enviar(Sub(f)
                   f.ChkBoletos.Checked = True
                   f.DataBoleto.Value = New Date(2027, 1, 10)
               End Sub)
        ' Only the slip's own invoice is updated, not the resident's others.
        Assert.Equal({"B0|75|0", "B1|80|1"}, Site.Linhas("select NumDocumento, ValorBoleto, Pago from TbFatura where CodMorador='1102' order by NumDocumento"))
    End Sub

    <Fact>
    Public Sub IndicesReplacesTheSiteIndicesUpToTheLastOf360()
        Escritorio()
        ' This old site row is for a month the upload also covers. The count of exactly 360
        ' afterwards shows it does not survive beside the uploaded row.
        Site.Exec("insert into Indices (Ano, Mes, indice) values ('2020','01',1)")
        ' 360 months from January 1996: the progress bar's rounded step (0,28) would pass 100.
        Banco.Exec("insert into índices (ano,mês,índice) with recursive n(i) as (select 0 union all select i+1 from n where i<359) " &
                   "select 1996+i/12, substr('0'||(i%12+1),-2), 100+i/2.0 from n")
        Enviar(Sub(f) f.ChkIndices.Checked = True)
        Assert.Equal({"Operação Concluída"}, Mensagens)
        ' concat turns the decimal into text in SQL, so the check does not depend on number
        ' format. The last month is i = 359: year 1996 + 359/12 = 2025, month 359 mod 12 + 1 = 12,
        ' and índice 100 + 359/2 = 279.5.
        Dim linhas = Site.Linhas("select Ano, Mes, concat(indice) from Indices order by Ano, Mes")
        Assert.Equal(360, linhas.Count)
        Assert.Equal({"1996|01|100.000000", "2025|12|279.500000"}, {linhas.First(), linhas.Last()})
    End Sub

    <Fact>
    Public Sub EnviarSenhasWritesEachUnitsPasswordAsMd5()
        Escritorio()
        ' Senha is written into this pre-existing site row for unit 101.
        Site.Exec("insert into TbMorador (CodMorador, CodCondominio) values ('1101','1')")
        Enviar(Sub(f)
                   f.CheckEnviarSenhas.Checked = True
                   f.Bloco.Text = "01" : f.Apto.Text = "101"
               End Sub)
        ' MD5 of the unit's password "abc".
        Assert.Equal("900150983CD24FB0D6963F7D28E17F72", Site.Linhas("select Senha from TbMorador").Single())
    End Sub

    <Fact>
    Public Sub EnviarSenhasMoradoresEmailsTheResidentHerPassword()
        Escritorio()
        ' Mail sent during the upload is read back from smtp.Recebidas. Exactly one message is
        ' expected, to the resident of unit 102.
        Using smtp As New Correio
            Enviar(Sub(f)
                       f.CheckEnviarSenhasMorador.Checked = True
                       f.TxtBloco.Text = "01" : f.TxtUnidade.Text = "102"
                   End Sub)
            Dim recebida = Assert.Single(smtp.Recebidas())
            Assert.Contains("X-RcptTo: bia@exemplo.test", recebida)
            Assert.Contains("Subject: Alfa", recebida)
            Assert.Contains("Senha : abc", Correio.Corpo(recebida))
        End Using
    End Sub

    <Fact>
    Public Sub AcordosInsertsInstalmentsOrUpdatesBoletos()
        Escritorio()
        Banco.Exec("insert into inadimplentes (empresa,bloco,unidade,morador,parcela,valor,vencimento,numdoc) values " &
                   "('1','1','101','Ana','1',120,'2027-02-10 00:00:00','AC1'),('1','1','101','Ana','2',130,'2027-03-10 00:00:00','AC1'),('1','1','101','Ana','3',140,'2027-04-10 00:00:00','AC1')")
        ' Holds the ticks shared by both sends: Acordos for block 1, unit 101 and document AC1.
        ' Only the first send also ticks ChkAcordosInc.
        Dim marcar = Sub(f As Global.Administradora.FrmSite)
                         f.ChkAcordos.Checked = True
                         f.TxtBlocoAc.Text = "1" : f.TxtAptoAC.Text = "101" : f.TxtDoctoAc.Text = "AC1"
                     End Sub
        Enviar(Sub(f)
                   marcar(f)
                   f.ChkAcordosInc.Checked = True
               End Sub)
        ' The three inadimplentes instalments of AC1 become three invoices for 1101, checked in
        ' due-date order.
        Assert.Equal({"1101|AC1|120|2027/02/10|0", "1101|AC1|130|2027/03/10|0", "1101|AC1|140|2027/04/10|0"},
                     Site.Linhas("select CodMorador, NumDocumento, ValorBoleto, Vencimento, Pago from TbFatura order by Vencimento"))
        ' Gives the update pass a site Boletos row for AC1 to change.
        Site.Exec("insert into Boletos (empresa, bloco, unidade, numdoc, Morador) values ('1','1','101','AC1','?')")
        Enviar(marcar)
        ' Each instalment updates the row in turn, so the last one's value stays.
        Assert.Equal({"Operação Concluída, Foram Enviados: 3 Registros."}, Mensagens)
        Assert.Equal({"Ana|140"}, Site.Linhas("select Morador, Valor from Boletos"))
    End Sub

    <Fact>
    Public Sub WrongServerSettingShowsTheCodesMessage()
        Escritorio()
        ' Gives the índices upload a row to send for the second click.
        Banco.Exec("insert into índices (ano,mês,índice) values ('2026','11',1)")
        Dim ini = File.ReadAllText(Base() & "administradora.ini")
        Try
            ' With port 1 both uploads fail to connect. The Finally block restores the original
            ' file so later tests connect again.
            File.WriteAllText(Base() & "administradora.ini", ini.Replace("porta=3306", "porta=1"))
            Ui.Run(Sub()
                       Dim f = Telas.FrmSite
                       f.Show()
                       f.ComboCondominios.SelectedItem = "Alfa"
                       f.ChkEmpresas.Checked = True
                       f.BtnEnviar.PerformClick()
                       Assert.Contains(Mensagens, Function(m) m.StartsWith("Erro de leitura no banco de dados : "))
                       ' The índices upload uses the port too.
                       f.ChkEmpresas.Checked = False
                       f.ChkIndices.Checked = True
                       ' Cleared so the next assertion sees only the messages from the índices
                       ' attempt.
                       Mensagens.Clear()
                       f.BtnEnviar.PerformClick()
                       Assert.Contains(Mensagens, Function(m) m.StartsWith("Erro de leitura no banco de dados : "))
                       f.Close()
                   End Sub)
        Finally
            File.WriteAllText(Base() & "administradora.ini", ini)
        End Try
    End Sub

    <Fact>
    Public Sub GerarSenhaGivesEachUnitANewPassword()
        Escritorio()
        Enviar(Sub(f) f.CheckGerarSenha.Checked = True)
        ' Reads the passwords stored locally for both units, in unit order.
        Dim senhas = Banco.Tabela("select senha from unidades order by unidade").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
        Assert.Equal(2, senhas.Count)
        ' Each password must be eight characters drawn from lowercase letters and the digits 1 to
        ' 9, so zero never appears.
        Assert.All(senhas, Sub(s) Assert.Matches("^[a-z1-9]{8}$", s))
    End Sub
End Class
