''' <summary>
''' Scans a log file for a result and stores it in the shared ws_ok, ws_erro and Xmotivo values; a
''' missing file changes none of them.
''' </summary>
Public Class LerLogBoleto

    Public Shared Sub log(ByVal msg As String, ByVal nomearquivo As String)
        If IO.File.Exists(nomearquivo) Then

            Dim logFile As New IO.StreamReader(nomearquivo)

            Dim tmp As String

            ' An empty file reads as an empty first line.
            tmp = logFile.ReadLine() & ""
            ' A line holding both words ends as an error, because the ERRO test runs after the OK
            ' test.
            If tmp.Contains("OK") Then
                ws_ok = True
            End If
            If tmp.Contains("ERRO") Then
                ws_ok = False
                ws_erro = 1
                Xmotivo = tmp
                logFile.Close()
            Else
                ' Reading stops at the first ERRO line; until then ws_ok stays True once any OK
                ' line is seen.
                Do While logFile.EndOfStream = False

                    tmp = logFile.ReadLine()
                    If tmp.Contains("OK") Then
                        ws_ok = True
                    End If
                    If tmp.Contains("ERRO") Then
                        ws_ok = False
                        ws_erro = 1

                        Xmotivo = tmp
                        logFile.Close()
                        Exit Sub

                    End If

                Loop

                logFile.Close()
            End If

        End If
    End Sub

End Class
