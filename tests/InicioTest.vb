Imports System.Reflection

Public Class InicioTest
    <Fact>
    Public Sub StartOpensMenuAndCreatesBoletosFolders()
        ' The folder is removed first, so the check after the run proves that startup creates the
        ' folders.
        If Directory.Exists(Base() & "boletos") Then Directory.Delete(Base() & "boletos", True)
        Ui.Run(Sub()
                   ' The shared menu is disposed so that the startup code builds a new one.
                   Telas.Administradora.Dispose()
                   Dim tipo = GetType(Global.Administradora.Administradora).Assembly.GetType("Administradora.My.MyApplication")
                   Dim app = Activator.CreateInstance(tipo, True)
                   ' Calls the application framework's non-public startup step that creates the
                   ' main form, then reads MainForm to get it.
                   tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                   Dim menu = CType(tipo.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Global.Administradora.Administradora)
                   menu.Show()
                   Dim itens = menu.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList()
                   ' Only the first five top-level items are checked.
                   Assert.Equal({"Cadastro", "Movimento", "Relatórios", "Ferramentas", "Sair"}, itens.Take(5))
                   menu.Hide()
               End Sub)
        Assert.True(Directory.Exists(Base() & "boletos/Enviados/Morada"))
    End Sub
End Class
