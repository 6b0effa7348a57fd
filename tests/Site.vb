Imports MySql.Data.MySqlClient

''' <summary>Reads and seeds the site database (MariaDB on this machine, as administradora.ini names it).</summary>
Public Module Site
    Private Const Conexao As String = "server=127.0.0.1;user id=site;password=site;database=site"

    ''' <summary>
    ''' Each call opens and closes its own connection. Limpar relies on one command carrying several
    ''' statements separated by semicolons.
    ''' </summary>
    Public Sub Exec(ByVal sql As String)
        Using c As New MySqlConnection(Conexao)
            c.Open()
            Using cmd As New MySqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Each row becomes its values joined by "|" through ToString. A NULL therefore shows as an
    ''' empty field, and numbers follow the current culture unless the query converts them to text.
    ''' </summary>
    Public Function Linhas(ByVal sql As String) As List(Of String)
        Dim r As New List(Of String)
        Using c As New MySqlConnection(Conexao)
            c.Open()
            Using cmd As New MySqlCommand(sql, c), dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim v(dr.FieldCount - 1) As Object
                    dr.GetValues(v)
                    r.Add(String.Join("|", v))
                End While
            End Using
        End Using
        Return r
    End Function

    Public Sub Limpar()
        Exec("delete from empresas; delete from Indices; delete from TbMorador; delete from TbFatura; delete from Boletos")
    End Sub
End Module
