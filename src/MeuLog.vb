Imports System.IO
Public Class MeuLog
    Const Defaultlogfile As String = "c:\log\log.dat"
    Public Shared Sub log(ByVal msg As String, ByVal nomearquivo As String)
        Dim logfile As StreamWriter
        If File.Exists(nomearquivo) Then
            logfile = File.AppendText(nomearquivo)
        ElseIf Directory.Exists(Path.GetDirectoryName(nomearquivo)) Then
            logfile = File.CreateText(nomearquivo)
        Else
            ' With neither the file nor its folder present, the message goes to the default log
            ' instead, whose folder is created when missing.
            Directory.CreateDirectory(Path.GetDirectoryName(Defaultlogfile))
            logfile = File.AppendText(Defaultlogfile)
        End If
        logfile.WriteLine(msg)
        logfile.Flush()
        logfile.Close()
    End Sub
End Class
