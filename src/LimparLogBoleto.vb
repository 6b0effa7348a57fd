' Resets a log file: any existing copy is deleted, then a fresh file is written whose only line is
' its own path, with failures ignored.
Option Strict Off
Option Explicit On

Public Class LimparLogBoleto

    Public Shared Sub log(ByVal NomeArquivo As String)
        Dim logFile As IO.StreamWriter

        Try
            If IO.File.Exists(NomeArquivo) Then
                IO.File.Delete(NomeArquivo)
                logFile = New IO.StreamWriter(NomeArquivo)
                logFile.WriteLine(NomeArquivo)
                logFile.Close()
            Else
                ' Both branches end with the same new one-line file.
                logFile = New IO.StreamWriter(NomeArquivo)
                logFile.WriteLine(NomeArquivo)
                logFile.Close()
            End If

        Catch ex As Exception
            ' erro
        End Try

    End Sub

End Class
