' Deletes the named file if present, otherwise shows a message naming it; any exception from the
' delete is ignored.
Option Strict Off
Option Explicit On

Public Class LimparLog

    Public Shared Sub log(ByVal NomeArquivo As String)
        Try
            If IO.File.Exists(NomeArquivo) Then
                IO.File.Delete(NomeArquivo)
            Else
                MessageBox.Show("Arquivo não existe: " & NomeArquivo)
            End If

        Catch ex As Exception
            ' erro
        End Try

    End Sub

End Class
