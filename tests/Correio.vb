Imports System.Net.Sockets

''' <summary>
''' Debian's aiosmtpd on 127.0.0.1:587, the port the program fixes, keeping each message it
''' receives (with X-RcptTo) in a mail folder that the test reads.
''' </summary>
Public Class Correio
    Implements IDisposable

    Private ReadOnly Pasta As String = Path.Combine(Path.GetTempPath(), "correio-testes")
    Private ReadOnly Servidor As Process

    Public Sub New()
        If Directory.Exists(Pasta) Then Directory.Delete(Pasta, True)
        Servidor = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:587 -c aiosmtpd.handlers.Mailbox " & Pasta) With {.UseShellExecute = False})
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", 587)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New Exception("SMTP server did not start")
    End Sub

    ''' <summary>The messages received, as their raw text.</summary>
    Public Function Recebidas() As List(Of String)
        Dim novos = Path.Combine(Pasta, "new")
        If Not Directory.Exists(novos) Then Return New List(Of String)
        Return Directory.GetFiles(novos).OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    ''' <summary>The body of a single-part message, decoded when it was sent in base64.</summary>
    Public Shared Function Corpo(ByVal mensagem As String) As String
        Dim i = mensagem.IndexOf(vbLf & vbLf)
        Dim texto = mensagem.Substring(i + 2)
        If Not mensagem.Substring(0, i).Contains("Content-Transfer-Encoding: base64") Then Return texto
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(texto.Replace(vbLf, "").Replace(vbCr, "")))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Servidor.HasExited Then Servidor.Kill()
        Servidor.WaitForExit()
    End Sub
End Class
