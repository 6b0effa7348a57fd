''' <summary>
''' Runs both correction menu items and the password generator from the main menu. Each correction
''' rewrites condominium 6's upper-case occurrence text, keeping 'da' and 'S/A' as shown. Another
''' condominium's identical text is left alone.
''' </summary>
Public Class HistoricoTest
    <Fact>
    Public Sub CorrigirHistoricoAndBalancetesRewriteCondominium6Occurrences()
        Banco.Novo()
        Dim itens As New List(Of Func(Of Global.Administradora.Administradora, ToolStripMenuItem)) From {
            Function(m) m.CorrigirHistóricoToolStripMenuItem, Function(m) m.BalancetesToolStripMenuItem}
        For Each item In itens
            ' The slips are reset before each item so that the second item starts from upper case
            ' again.
            Banco.Exec("delete from boletos; insert into boletos (empresa,bloco,unidade,numdoc,ocorrências) values ('6','1','101','X1','JOSÉ DA SILVA S/A'),('1','1','101','X1','JOSÉ DA SILVA S/A')")
            Ui.Run(Sub()
                       Dim menu = Telas.Administradora
                       menu.Show()
                       item(menu).PerformClick()
                       Assert.Contains("Operação Concluída.", Mensagens)
                       menu.Hide()
                   End Sub)
            Assert.Equal("José da Silva S/A", Banco.Valor("select ocorrências from boletos where empresa='6'"))
            Assert.Equal("JOSÉ DA SILVA S/A", Banco.Valor("select ocorrências from boletos where empresa='1'"))
        Next
    End Sub

    <Fact>
    Public Sub GerarSenhasShowsTheNewPassword()
        Ui.Run(Sub()
                   Dim menu = Telas.Administradora
                   menu.Show()
                   menu.GerarSenhasToolStripMenuItem.PerformClick()
                   ' The password has eight characters, lower-case letters and the digits 1 to 9.
                   Assert.Matches("^Senha Gerada: [a-z1-9]{8}$", Assert.Single(Mensagens))
                   menu.Hide()
               End Sub)
    End Sub
End Class
