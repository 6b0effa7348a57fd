''' <summary>
''' Checks two log writers: an empty boleto return log leaves the error counter ws_erro at zero, and
''' a line logged to a folder that does not exist ends up appended to c:\log\log.dat.
''' </summary>
Public Class LogTest
    <Fact>
    Public Sub EmptyBoletoLogReadsAsNoResult()
        Dim arquivo = Base() & "retorno.log"
        File.WriteAllText(arquivo, "")
        Global.Administradora.Modulo.ws_erro = 0
        Global.Administradora.LerLogBoleto.log("", arquivo)
        Assert.Equal(0, Global.Administradora.Modulo.ws_erro)
    End Sub

    <Fact>
    Public Sub LogWithoutFolderGoesToTheDefaultLog()
        Dim linha = "Boleto baixado " & Now.Ticks
        Global.Administradora.MeuLog.log(linha, Base() & "semPasta/LOGGML.dat")
        Assert.EndsWith(linha & Environment.NewLine, File.ReadAllText("c:\log\log.dat"))
    End Sub
End Class
