' Appends one message per call to a log file, creating the file when only its folder exists.
Option Strict Off
Option Explicit On

Public Class LogBoleto

    Private Const Defaultlogfile As String = ""

    Public Shared Sub log(ByVal msg As String, ByVal nomearquivo As String)

        Try
            Dim logFile As IO.StreamWriter
            If IO.File.Exists(nomearquivo) Then
                logFile = IO.File.AppendText(nomearquivo)
            ElseIf IO.Directory.Exists(IO.Path.GetDirectoryName(nomearquivo)) Then
                logFile = IO.File.CreateText(nomearquivo)
            Else
                logFile = IO.File.AppendText(Defaultlogfile)
            End If
            logFile.WriteLine(msg)
            logFile.Flush()
            logFile.Close()
        Catch ex As Exception
            ' Any open or write failure, including the fallback, only shows this message, and msg
            ' is not written.
            MsgBox("Erro Abrindo Arquivo Log. ")
        End Try

    End Sub

End Class
