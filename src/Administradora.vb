' Main menu window of the application. Its load handler points the shared Modulo settings at the
' ini file and the Access database in the application folder, and creates the folder tree for the
' slips. Its menu items open the other forms. Closing the window is refused, so the application
' ends only through the End statements in the exit items. Two items rewrite the ocorrências column
' of the boletos table in place, one shows a generated 8-character password built from a
' cryptographic random shuffle, and one launches an external program from the application folder.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Windows
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Public Class Administradora

    Private Sub UnidadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Condominios.Show()
    End Sub

    ''' <summary>
    ''' The close is always cancelled, so the user must pick an exit item. End in those handlers
    ''' stops the process directly, without passing through this event.
    ''' </summary>
    Private Sub Administradora_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MsgBox("Utilizar Botão Sair", MsgBoxStyle.Critical)
        e.Cancel = True
    End Sub

    Private Sub Administradora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The ini path is assigned before Fu_le_Meuini is called, keeping the order in which the
        ' shared Modulo fields are filled.
        Modulo.arquivoini = App_Path() & "administradora.ini"
        Modulo.BancodeDados = Fu_le_Meuini("bancodedados", "local", 200)

        ' Uses the Jet 4.0 OLE DB provider on the Administradora.mdb file in the application
        ' folder; every query in this form builds its connections from this string.
        Modulo.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & "Administradora.mdb"
        ' The whole tree is created only when the boletos folder itself is absent; if it already
        ' exists, no subfolder is added here. CreateDirectory also creates missing parent folders,
        ' so Enviados appears together with its first child.
        If Not Directory.Exists(Modulo.App_Path() & "\boletos") Then
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Enviados")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Morada")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Enviados\Morada")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Villagio")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Enviados\Villagio")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Recanto")
            Directory.CreateDirectory(Modulo.App_Path() & "\boletos\Enviados\Recanto")
        End If
    End Sub

    Private Sub UnidadesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Unidades.Show()
    End Sub

    Private Sub GerarBoletosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Boletos.Show()
    End Sub

    Private Sub IncluirBoletoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BaixarBoletosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BaixarBoleto.Show()
    End Sub

    Private Sub FinanceiroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Financeiro.Show()
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub

    Private Sub CondomíniosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CondomíniosToolStripMenuItem.Click
        Condominios.Show()

    End Sub

    Private Sub UnidadesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadesToolStripMenuItem.Click
        Unidades.Show()
    End Sub

    Private Sub GerarBoletosToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GerarBoletosToolStripMenuItem.Click
        Boletos.Show()
    End Sub

    Private Sub IncluirBoletoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncluirBoletoToolStripMenuItem.Click
        BoletosIn.Show()
    End Sub

    Private Sub BaixarBoletoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaixarBoletoToolStripMenuItem.Click
        BaixarBoleto.Show()
    End Sub

    Private Sub FinanceiroToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinanceiroToolStripMenuItem.Click
        Financeiro.Show()
    End Sub

    Private Sub SairToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Shows a wait cursor while every running process with the given name is killed, then ends the
    ''' application.
    ''' </summary>
    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click

        Me.Cursor = Cursors.WaitCursor
        ws_erro = 0
        ' GetProcessesByName returns an empty array when no such process runs, and the loop then
        ' does nothing.
        Dim acbr() As Process = Process.GetProcessesByName("ACBrMonitor")
        For Each pr As Process In acbr
            pr.Kill()
        Next
        Me.Cursor = Cursors.Default
        End
    End Sub

    Private Sub AcordosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcordosToolStripMenuItem.Click
        Acordos.Show()
    End Sub

    Private Sub PosiçãoFinanceiraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosiçãoFinanceiraToolStripMenuItem.Click
        PosiçãoFinanceira.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Contas.Show()
    End Sub
    ''' <summary>
    ''' Rewrites ocorrências for every boleto of empresa '6'. Each row read is written back with its
    ''' text passed through Maiusculas, keyed by bloco, unidade and NumDoc.
    ''' </summary>
    Private Sub CorrigirHistóricoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrigirHistóricoToolStripMenuItem.Click
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = " select * from boletos where empresa ='6' order by bloco,unidade"
        cmd = New OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            ' CloseConnection makes closing the reader close Conexao as well.
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            While MyDR.Read
                ' The open reader keeps Conexao busy, so each update runs on its own new
                ' connection, which is opened and closed for every row.
                ConexaoBoletos = New OleDb.OleDbConnection(ConnectionString)
                ' OleDb binds ? placeholders by position, not by the names given to AddWithValue.
                ' The four parameters must therefore be added in this order: ocorrências, bloco,
                ' unidade, NumDoc.
                MySql = " update boletos set ocorrências = ? " & _
                        " where empresa ='6' and bloco= ? and unidade = ? and NumDoc= ?"
                cmd = New OleDbCommand(MySql, ConexaoBoletos)
                cmd.Parameters.AddWithValue("ocorrencias", Maiusculas(MyDR.Item("ocorrências")))
                cmd.Parameters.AddWithValue("bloco", MyDR.Item("bloco").ToString())
                cmd.Parameters.AddWithValue("unidade", MyDR.Item("unidade").ToString())
                cmd.Parameters.AddWithValue("numdoc", MyDR.Item("numdoc").ToString())
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                ConexaoBoletos.Close()
            End While
            MsgBox("Operação Concluída.")
        Catch erro As Exception
            MsgBox("Erro Durante Atualização da Tabela: Boletos->(Histórico). " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally
            ' Closes whichever connection an exception left open; ConexaoBoletos is checked for
            ' Nothing because it may not have been created before the error.
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
            If Not ConexaoBoletos Is Nothing AndAlso ConexaoBoletos.State = ConnectionState.Open Then ConexaoBoletos.Close()
        End Try
    End Sub

    Private Sub EnviarFinanceiroSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarFinanceiroSite.Click
        FrmSite.Show()
    End Sub

    ''' <summary>
    ''' Runs the same ocorrências rewrite over empresa '6' as the Corrigir Histórico item, with the
    ''' same messages.
    ''' </summary>
    Private Sub BalancetesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalancetesToolStripMenuItem.Click
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        MySql = " select * from boletos where empresa ='6' order by bloco,unidade"
        cmd = New OleDbCommand(MySql, Conexao)
        Try
            cmd.Connection.Open()
            MyDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            While MyDR.Read
                ConexaoBoletos = New OleDb.OleDbConnection(ConnectionString)
                MySql = " update boletos set ocorrências = ? " & _
                        " where empresa ='6' and bloco= ? and unidade = ? and NumDoc= ?"
                cmd = New OleDbCommand(MySql, ConexaoBoletos)
                cmd.Parameters.AddWithValue("ocorrencias", Maiusculas(MyDR.Item("ocorrências")))
                cmd.Parameters.AddWithValue("bloco", MyDR.Item("bloco").ToString())
                cmd.Parameters.AddWithValue("unidade", MyDR.Item("unidade").ToString())
                cmd.Parameters.AddWithValue("numdoc", MyDR.Item("numdoc").ToString())
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                ConexaoBoletos.Close()
            End While
            MsgBox("Operação Concluída.")
        Catch erro As Exception
            MsgBox("Erro Durante Atualização da Tabela: Boletos->(Histórico). " & Err.Description, MsgBoxStyle.Critical, "ALLETIX")
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
            If Not ConexaoBoletos Is Nothing AndAlso ConexaoBoletos.State = ConnectionState.Open Then ConexaoBoletos.Close()
        End Try
    End Sub

    Private Sub GerarBalancete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GerarBalancete.Click
        FrmBalancete.Show()
    End Sub

    ''' <summary>
    ''' Shuffles the alphabet twice and shows its first 8 characters. Because the alphabet holds no
    ''' repeated character and the shuffle only swaps positions, the password never repeats a
    ''' character.
    ''' </summary>
    Private Sub GerarSenhasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarSenhasToolStripMenuItem.Click
        Dim caracteres As String
        ' 24 lowercase letters (no g or l) and the digits 1 to 9, 33 characters in all; 0 does not
        ' appear.
        caracteres = "abcdefhijkmnopqrstuvxwyz123456789"
        Dim arrString() As Char
        arrString = caracteres.ToCharArray
        Embaralhar(arrString, 2)
        Dim proSenha As String
        proSenha = Nothing
        ' Indexes 0 to 7 give eight characters; concatenating onto Nothing starts from an empty
        ' string.
        For i As Integer = 0 To 7
            proSenha += arrString(i)
        Next
        MsgBox("Senha Gerada: " & proSenha, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Returns a password built the same way as the menu handler above: a double shuffle of the
    ''' 33-character alphabet, then the first 8 characters.
    ''' </summary>
    Private Function GerarSenhas(GerarSenha As String) As String
        Dim caracteres As String
        caracteres = "abcdefhijkmnopqrstuvxwyz123456789"
        Dim arrString() As Char
        arrString = caracteres.ToCharArray
        Embaralhar(arrString, 2)
        Dim proSenha As String
        proSenha = Nothing
        For i As Integer = 0 To 7
            proSenha += arrString(i)
        Next
        Return proSenha
    End Function
    ''' <summary>
    ''' Each of the vezes rounds performs array.Length swaps between two randomly drawn positions;
    ''' with the 33-character alphabet and vezes 2 that is 66 swaps. A draw that picks the same
    ''' position twice leaves the array unchanged for that step.
    ''' </summary>
    Private Sub Embaralhar(ByRef array As Array, ByVal vezes As Integer)
        Using random As RandomNumberGenerator = New RNGCryptoServiceProvider()
            For rodar As Integer = 1 To vezes
                For tamanho As Integer = 1 To array.Length
                    ' Both indexes come from Sortear with array.Length as the limit, so each falls
                    ' in 0 to array.Length - 1.
                    swap(array(Sortear(random, array.Length)), array(Sortear(random, array.Length)))
                Next
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Draws 4 bytes from the generator, reads them as an unsigned 32-bit number and reduces it
    ''' modulo limite, giving a value from 0 to limite - 1. For example, a value of 100 with limite
    ''' 33 gives 100 mod 33 = 1. limite must be positive, since Mod by zero throws.
    ''' </summary>
    Private Function Sortear(ByVal random As RandomNumberGenerator, ByVal limite As Integer) As Integer
        Dim bytes(3) As Byte
        random.GetBytes(bytes)
        Return CInt(BitConverter.ToUInt32(bytes, 0) Mod CUInt(limite))
    End Function
    ''' <summary>
    ''' Exchanges the two values it receives by reference, passing through a String temporary.
    ''' </summary>
    Private Sub swap(ByRef arg1 As Object, ByRef arg2 As Object)
        Dim temp As String = arg1
        arg1 = arg2
        arg2 = temp
    End Sub

    ''' <summary>
    ''' Starts the external program from the application folder only if the file is present;
    ''' otherwise an error message is shown.
    ''' </summary>
    Private Sub RetornoDeRemessaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetornoDeRemessaToolStripMenuItem.Click
        If File.Exists(Modulo.App_Path() & "\RetornoDeRemessaALLETIX.ex") Then
            ' Shell starts the program with normal focus and returns without waiting for it to
            ' finish.
            Shell(Modulo.App_Path() & "\RetornoDeRemessaALLETIX.ex ", AppWinStyle.NormalFocus)
        Else
            MsgBox("Módulo Retorno, Não Encontrado.", MsgBoxStyle.Critical)
        End If
    End Sub
End Class
