Public Class HistoricoTest
    <Fact>
    Public Sub CorrigirHistoricoAndBalancetesRewriteCondominium6Occurrences()
        Banco.Novo()
        For Each item In {"CorrigirHistóricoToolStripMenuItem", "BalancetesToolStripMenuItem"}
            Banco.Exec("delete from boletos; insert into boletos (empresa,bloco,unidade,numdoc,ocorrências) values ('6','1','101','X1','JOSÉ DA SILVA S/A'),('1','1','101','X1','JOSÉ DA SILVA S/A')")
            Ui.Run(Sub()
                       Dim menu = Telas.Administradora
                       menu.Show()
                       CType(CallByName(menu, item, CallType.Get), ToolStripMenuItem).PerformClick()
                       Assert.Contains("Operação Concluída.", Mensagens)
                       menu.Hide()
                   End Sub)
            Assert.Equal("José da Silva S/A", Banco.Valor("select ocorrências from boletos where empresa='6'"))
            Assert.Equal("JOSÉ DA SILVA S/A", Banco.Valor("select ocorrências from boletos where empresa='1'"))
        Next
    End Sub
End Class
