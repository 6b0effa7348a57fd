' STAND-IN for the two Kernel32 ini functions Modulo.vb declared (GetPrivateProfileString,
' WritePrivateProfileString): no Windows DLL here. Same names and arguments, reading and writing
' the ini file as Windows does: sections and keys without regard to case, the default when
' missing, the count of characters returned.
Imports System.IO
Imports System.Text

Public Module Kernel32

    Private Function Arquivo(ByVal lpFileName As String) As String
        Return lpFileName.Replace("\", "/").Replace("//", "/")
    End Function

    ''' <summary>
    ''' A Nothing lpAppName or lpKeyName matches no line, so only the default comes back; Windows
    ''' then returns all section names or all keys of the section.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                            ByRef lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
        Dim valor As String = If(lpDefault, "")
        Dim secao As String = Nothing
        If File.Exists(Arquivo(lpFileName)) Then
            For Each linha In File.ReadAllLines(Arquivo(lpFileName), Encoding.Default)
                Dim t = linha.Trim()
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    secao = t.Substring(1, t.Length - 2).Trim()
                ElseIf String.Equals(secao, lpAppName, StringComparison.OrdinalIgnoreCase) AndAlso t.Contains("=") AndAlso
                       String.Equals(t.Substring(0, t.IndexOf("="c)).Trim(), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                    valor = t.Substring(t.IndexOf("="c) + 1).Trim()
                    Exit For
                End If
            Next
        End If
        If valor.Length > nSize - 1 Then valor = valor.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = valor & Chr(0) & If(lpReturnedString.Length > valor.Length + 1, lpReturnedString.Substring(valor.Length + 1), "")
        Return valor.Length
    End Function

    ''' <summary>
    ''' A Nothing lpKeyName matches no key and the section stays; Windows deletes the whole section.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String,
                                              ByVal lpFileName As String) As Int32
        Try
            Dim linhas As New List(Of String)
            If File.Exists(Arquivo(lpFileName)) Then linhas.AddRange(File.ReadAllLines(Arquivo(lpFileName), Encoding.Default))
            Dim secao As String = Nothing
            Dim fimSecao = -1
            For i = 0 To linhas.Count - 1
                Dim t = linhas(i).Trim()
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    secao = t.Substring(1, t.Length - 2).Trim()
                    If String.Equals(secao, lpAppName, StringComparison.OrdinalIgnoreCase) Then fimSecao = i + 1
                ElseIf String.Equals(secao, lpAppName, StringComparison.OrdinalIgnoreCase) Then
                    If t <> "" Then fimSecao = i + 1
                    If t.Contains("=") AndAlso String.Equals(t.Substring(0, t.IndexOf("="c)).Trim(), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                        If lpString Is Nothing Then linhas.RemoveAt(i) Else linhas(i) = lpKeyName & "=" & lpString
                        File.WriteAllLines(Arquivo(lpFileName), linhas, Encoding.Default)
                        Return 1
                    End If
                End If
            Next
            If lpString IsNot Nothing Then
                If fimSecao < 0 Then
                    linhas.Add("[" & lpAppName & "]")
                    fimSecao = linhas.Count
                End If
                linhas.Insert(fimSecao, lpKeyName & "=" & lpString)
            End If
            File.WriteAllLines(Arquivo(lpFileName), linhas, Encoding.Default)
            Return 1
        Catch
            Return 0
        End Try
    End Function
End Module
