Imports Mono.Data.Sqlite

''' <summary>Reads and seeds the program's databases (SQLite files under the Jet stand-in).</summary>
Public Module Banco
    ''' <summary>Removes every database beside the program, as on a fresh start.</summary>
    Public Sub Novo()
        ' The pattern also matches the -wal and -shm companion files that write-ahead journaling
        ' leaves beside each database.
        For Each f In Directory.GetFiles(Base(), "*.mdb*")
            File.Delete(f)
        Next
        ' Condominium payment files live under dados, which is removed recursively.
        If Directory.Exists(Base() & "dados") Then Directory.Delete(Base() & "dados", True)
    End Sub

    Private Function Abrir(ByVal arquivo As String) As SqliteConnection
        Dim caminho = Path.Combine(Base(), arquivo)
        ' This is checked before Open, because opening creates the file, which would then never
        ' look new.
        Dim novo = Not File.Exists(caminho)
        Dim c As New SqliteConnection("Data Source=" & caminho & ";Journal Mode=Wal")
        c.Open()
        If novo Then
            ' A new file gets the schema named after it, such as administradora.sql. That schema
            ' is looked up beside the program even for files under dados, and condominio.sql is
            ' used when it is absent.
            Dim esquema = Path.Combine(Base(), Path.GetFileNameWithoutExtension(caminho) & ".sql")
            Executar(c, File.ReadAllText(If(File.Exists(esquema), esquema, Path.Combine(Base(), "condominio.sql"))))
        End If
        Return c
    End Function

    Private Sub Executar(ByVal c As SqliteConnection, ByVal sql As String)
        Using cmd = c.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs SQL on administradora.mdb, or on the named file beside the program.</summary>
    Public Sub Exec(ByVal sql As String, Optional ByVal arquivo As String = "administradora.mdb")
        ' Each call opens and closes its own connection, so no connection stays open between
        ' seeding and the program under test.
        Using c = Abrir(arquivo)
            Executar(c, sql)
        End Using
    End Sub

    Public Function Tabela(ByVal sql As String, Optional ByVal arquivo As String = "administradora.mdb") As DataTable
        Using c = Abrir(arquivo), cmd = c.CreateCommand()
            cmd.CommandText = sql
            Dim t As New DataTable
            Using dr = cmd.ExecuteReader()
                For i = 0 To dr.FieldCount - 1
                    ' Columns are typed Object so that each cell keeps the value type the provider
                    ' returns. The tests compare these cells directly against Long, Decimal and
                    ' Date values.
                    t.Columns.Add(dr.GetName(i), GetType(Object))
                Next
                While dr.Read()
                    Dim v(dr.FieldCount - 1) As Object
                    dr.GetValues(v)
                    t.Rows.Add(v)
                End While
            End Using
            Return t
        End Using
    End Function

    Public Function Valor(ByVal sql As String, Optional ByVal arquivo As String = "administradora.mdb") As Object
        Dim t = Tabela(sql, arquivo)
        ' Returns Nothing when the query gives no rows, otherwise the first column of the first
        ' row.
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    Public Sub Condominio(ByVal codigo As String, ByVal nome As String, Optional ByVal tipo As String = "1 - X-XXX", Optional ByVal banco As String = "")
        ' Every condominium gets the same address and register data, a database path of \cond
        ' followed by its code, 10 units and a zero discount.
        Exec("insert into empresas (código,nome,endereço,bairro,cidade,estado,cep,cnpj,fone,sindico,fonesindico,zelador,fonezelador,obs,bancodedados,instrução1,instrução2,instrução3,instrução4,instrução5,unidades,tipounidade,banco,desconto) " &
             "values ('" & codigo & "','" & nome & "','Rua A, 1','Centro','Santos','SP','11000-000','11.222.333/0001-81','','','','','','','\cond" & codigo & ".mdb','','','','','','10','" & tipo & "','" & banco & "',0)")
    End Sub

    ''' <summary>Condominium Alfa (units padded "0101"), Ana Souza's unit and her open slip 12345678.</summary>
    Public Sub SlipAberto(ByVal email As String, ByVal vencto As String, ByVal valor As Integer)
        Novo()
        Condominio("1", "Alfa", "2 - XX-XX")
        Unidade("1", "1", "0101", "Ana Souza", email)
        ' The slip's unit is written unpadded as 101, while the unit row uses 0101. vencto is
        ' inserted exactly as given, so callers pass it as yyyy-MM-dd HH:mm:ss text.
        Exec("insert into boletos (empresa,bloco,unidade,morador,vencto,numdoc,valor) values ('1','1','101','Ana Souza','" & vencto & "','12345678'," & valor & ")")
    End Sub

    ''' <summary>The slip fields of condominium Alfa, with the bank code given as SQL (null for none).</summary>
    Public Sub DadosBancarios(ByVal codigoBanco As String)
        ' There is no where clause, so every empresas row gets these bank and account fields.
        Exec("update empresas set codbanco=" & codigoBanco & ",agencia='0057',conta='12345',dcconta='7',carteira='109'")
    End Sub

    Public Sub Unidade(ByVal empresa As String, ByVal bloco As String, ByVal unidade As String, ByVal morador As String, Optional ByVal email As String = "", Optional ByVal correio As String = "1")
        ' Each unit gets código 1, a registration type taken from correio, a monthly value of 100
        ' and a fixed password.
        Exec("insert into unidades (empresa,bloco,unidade,código,pessoa,morador,endereço,bairro,cidade,cep,estado,fone,proprietário,propendereço,propcidade,propbairro,propcep,propestado,propfone,cpf,email,tipocadastro,valormensal,senha) " &
             "values ('" & empresa & "','" & bloco & "','" & unidade & "','1','F','" & morador & "','Rua A, 1','Centro','Santos','11000-000','SP','','','','','','','','','529.982.247-25','" & email & "','" & correio & "',100,'abc')")
    End Sub
End Module
