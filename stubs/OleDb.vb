' STAND-IN for Jet / Access through System.Data.OleDb, which Mono does not implement.
' Compiled into the program so these types win over System.Data's. Each .mdb file is an SQLite
' file (Mono.Data.Sqlite); a missing one is created from <name>.sql beside the program, else from
' condominio.sql. The Jet SQL the program writes is translated, and values bound as Brazilian
' text are stored by their column's type. Excel sources are read with ExcelDataReader.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection
        Friend ExcelFile As String
        Friend ExcelHeader As Boolean = True
        Friend Tipos As Dictionary(Of String, Dictionary(Of String, String))
        Private Shared ReadOnly Esquemas As New Dictionary(Of String, Dictionary(Of String, Dictionary(Of String, String)))
        Private aberta As Boolean

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetFormat))
            SqliteFunction.RegisterFunction(GetType(JetVal))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite IsNot Nothing Then Return Sqlite.State
                Return If(aberta, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        ''' <summary>
        ''' Only Data Source and Extended Properties are read, never Provider; a second Open
        ''' replaces Sqlite with a new connection, where OleDbConnection throws
        ''' InvalidOperationException when already open.
        ''' </summary>
        Public Sub Open()
            Dim partes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each parte In ConnectionString.Split(";"c)
                Dim i = parte.IndexOf("="c)
                If i > 0 Then partes(parte.Substring(0, i).Trim()) = parte.Substring(i + 1).Trim().Trim(""""c, "'"c)
            Next
            Dim caminho = Caminhos.Resolver(partes("Data Source"))
            Dim extras As String = Nothing
            If partes.TryGetValue("Extended Properties", extras) AndAlso extras.ToLowerInvariant().Contains("excel") Then
                If Not File.Exists(caminho) Then Throw New OleDbException("Arquivo não encontrado: " & caminho)
                ExcelFile = caminho
                ExcelHeader = Not Regex.IsMatch(ConnectionString, "HDR\s*=\s*No", RegexOptions.IgnoreCase)
                aberta = True
                Return
            End If
            Dim novo = Not File.Exists(caminho)
            Sqlite = New SqliteConnection("Data Source=" & caminho & ";Journal Mode=Wal")
            Sqlite.Open()
            Using c = Sqlite.CreateCommand()
                If novo Then
                    c.CommandText = File.ReadAllText(Caminhos.Esquema(caminho))
                    c.ExecuteNonQuery()
                End If
            End Using
            SyncLock Esquemas
                ' Column types are read once per file path per process and shared by every later
                ' connection to it, so for a table created or altered afterwards TipoDaColuna
                ' finds only same-named columns of tables known at that first read, where Jet
                ' stores values by the new columns' types.
                If novo OrElse Not Esquemas.TryGetValue(caminho, Tipos) Then
                    Tipos = LerTipos()
                    Esquemas(caminho) = Tipos
                End If
            End SyncLock
        End Sub

        ' Declared type of every column, by table and by column name, in lower case.
        Private Function LerTipos() As Dictionary(Of String, Dictionary(Of String, String))
            Dim r As New Dictionary(Of String, Dictionary(Of String, String))
            Dim tabelas As New List(Of String)
            Using c = Sqlite.CreateCommand()
                c.CommandText = "select name from sqlite_master where type='table'"
                Using dr = c.ExecuteReader()
                    While dr.Read()
                        tabelas.Add(dr.GetString(0))
                    End While
                End Using
                For Each t In tabelas
                    Dim cols As New Dictionary(Of String, String)
                    c.CommandText = "PRAGMA table_info([" & t & "])"
                    Using dr = c.ExecuteReader()
                        While dr.Read()
                            cols(dr("name").ToString().ToLowerInvariant()) = dr("type").ToString().ToUpperInvariant()
                        End While
                    End Using
                    r(t.ToLowerInvariant()) = cols
                Next
            End Using
            Return r
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            aberta = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
        Public Property OleDbType As OleDbType?
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            Add(p)
            Return p
        End Function

        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .OleDbType = type}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            CommandText = sql
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            ' An Excel connection has no Sqlite, so this fails with a NullReferenceException in
            ' Preparar, where Jet's Excel driver can insert and update rows.
            Using c = Jet.Preparar(Me)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            If Connection.ExcelFile IsNot Nothing Then
                ' behavior is dropped for Excel, so CommandBehavior.CloseConnection leaves this
                ' connection Open after the reader closes, unlike OleDb.
                Return New OleDbDataReader(Excel.Ler(Connection, CommandText).CreateDataReader())
            End If
            Return New OleDbDataReader(Jet.Preparar(Me).ExecuteReader(behavior))
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly dr As IDataReader

        Friend Sub New(ByVal reader As IDataReader)
            dr = reader
        End Sub

        Public Function Read() As Boolean
            Return dr.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return CType(dr, DbDataReader).HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return dr.GetValue(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i = 0 To dr.FieldCount - 1
                    If String.Compare(dr.GetName(i), name, True, CultureInfo.InvariantCulture) = 0 Then Return dr.GetValue(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return dr.FieldCount
            End Get
        End Property

        Public Function GetName(ByVal i As Integer) As String
            Return dr.GetName(i)
        End Function

        Public Sub Close()
            dr.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            dr.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Public ReadOnly Property TableMappings As New DataTableMappingCollection

        Public Sub New(ByVal command As OleDbCommand)
            SelectCommand = command
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, connection)
        End Sub

        Public Function Fill(ByVal ds As DataSet, ByVal tableName As String) As Integer
            If Not ds.Tables.Contains(tableName) Then ds.Tables.Add(tableName)
            Return Fill(ds.Tables(tableName))
        End Function

        Public Function Fill(ByVal ds As DataSet) As Integer
            Dim mapa = TableMappings.IndexOf("Table")
            Return Fill(ds, If(mapa >= 0, TableMappings(mapa).DataSetTable, "Table"))
        End Function

        Public Function Fill(ByVal table As DataTable) As Integer
            Dim con = SelectCommand.Connection
            Dim fechar = con.State <> ConnectionState.Open
            If fechar Then con.Open()
            Try
                Dim linhas As New List(Of Object())
                Using dr = SelectCommand.ExecuteReader()
                    For i = 0 To dr.FieldCount - 1
                        ' A repeated column name is added once and its later value overwrites the
                        ' earlier one in each row, where DataAdapter.Fill keeps both by numbering
                        ' the second name.
                        If Not table.Columns.Contains(dr.GetName(i)) Then table.Columns.Add(dr.GetName(i))
                    Next
                    While dr.Read()
                        Dim v(dr.FieldCount - 1) As Object
                        For i = 0 To dr.FieldCount - 1
                            v(i) = dr(i)
                        Next
                        linhas.Add(v)
                    End While
                    ' Each new column takes the type of its values, as a Jet grid shows them.
                    For i = 0 To dr.FieldCount - 1
                        Dim col = table.Columns(dr.GetName(i))
                        ' Columns are typed only when the table has no rows, so a column added by
                        ' a Fill into a filled table stays String, the
                        ' DataColumnCollection.Add(name) default, and takes its values as text; a
                        ' column with no non-null value, or an empty result, gets Object; OleDb
                        ' types each from the provider's schema instead.
                        If table.Rows.Count > 0 Then Continue For
                        Dim tipo = linhas.Select(Function(l) l(i)).Where(Function(x) Not IsDBNull(x)).Select(Function(x) x.GetType()).Distinct().ToList()
                        col.DataType = If(tipo.Count = 1, tipo(0), GetType(Object))
                    Next
                    For Each v In linhas
                        Dim row = table.NewRow()
                        For i = 0 To v.Length - 1
                            row(dr.GetName(i)) = v(i)
                        Next
                        table.Rows.Add(row)
                    Next
                End Using
                Return linhas.Count
            Finally
                If fechar Then con.Close()
            End Try
        End Function
    End Class

    ' Paths as the program writes them: backslashes, any case, drive letters mapped by
    ' administradora.ini's [unidades] section (z=folder) to a folder on this machine.
    Friend Module Caminhos
        ''' <summary>
        ''' Jet opens the path as given; here a leading drive letter becomes the folder listed for
        ''' it under [unidades], joined to the program folder, so Z:\dados\x.mdb with no entry for z
        ''' becomes &lt;program folder&gt;/dados/x.mdb; a name differing only in case is then
        ''' matched in its folder, as on Windows.
        ''' </summary>
        Function Resolver(ByVal caminho As String) As String
            caminho = caminho.Replace("\", "/")
            Dim m = Regex.Match(caminho, "^([A-Za-z]):/*(.*)$")
            If m.Success Then
                Dim pasta = New String(" "c, 260)
                Dim n = Global.Administradora.Kernel32.GetPrivateProfileString("unidades", m.Groups(1).Value, "", pasta, 260, AppDomain.CurrentDomain.BaseDirectory & "administradora.ini")
                caminho = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, pasta.Substring(0, n), m.Groups(2).Value)
            End If
            caminho = Regex.Replace(caminho, "/{2,}", "/")
            If File.Exists(caminho) Then Return caminho
            Dim dir = Path.GetDirectoryName(caminho)
            If Directory.Exists(dir) Then
                For Each f In Directory.GetFiles(dir)
                    If String.Equals(Path.GetFileName(f), Path.GetFileName(caminho), StringComparison.OrdinalIgnoreCase) Then Return f
                Next
            End If
            Return caminho
        End Function

        Function Esquema(ByVal banco As String) As String
            Dim base = AppDomain.CurrentDomain.BaseDirectory
            Dim proprio = Resolver(Path.Combine(base, Path.GetFileNameWithoutExtension(banco) & ".sql"))
            Return If(File.Exists(proprio), proprio, Path.Combine(base, "condominio.sql"))
        End Function
    End Module

    ' Jet's SQL as SQLite takes it, and the values bound to it by their columns' types.
    Friend Module Jet
        Private ReadOnly BR As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")
        Private Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"

        Function Preparar(ByVal cmd As OleDbCommand) As SqliteCommand
            Dim con = cmd.Connection
            Dim colunas As New List(Of String)
            Dim sql = Traduzir(cmd.CommandText, colunas, con)
            Dim c = con.Sqlite.CreateCommand()
            c.CommandText = sql
            For i = 0 To cmd.Parameters.Count - 1
                Dim p = cmd.Parameters(i)
                Dim tipo = If(p.OleDbType.HasValue, "DATETIME", TipoDaColuna(con, cmd.CommandText, If(i < colunas.Count, colunas(i), Nothing)))
                c.Parameters.Add(New SqliteParameter("@p" & i, Converter(p.Value, tipo)))
            Next
            Return c
        End Function

        ' Replaces "delete * from", #date# literals and ? marks outside quotes, and notes the
        ' column each ? is compared with or inserted into.
        Function Traduzir(ByVal sql As String, ByVal colunas As List(Of String), ByVal con As OleDbConnection) As String
            sql = Regex.Replace(sql, "delete\s+\*\s+from", "delete from", RegexOptions.IgnoreCase)
            Dim insert = Regex.Match(sql, "^\s*insert\s+into\s+[^(]+\(([^)]*)\)\s*values\s*\((.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim valoresInsert As New List(Of String)
            If insert.Success Then
                Dim nomes = insert.Groups(1).Value.Split(","c)
                Dim valores = Dividir(insert.Groups(2).Value)
                For i = 0 To Math.Min(nomes.Length, valores.Count) - 1
                    For Each ch In valores(i)
                        If ch = "?"c Then valoresInsert.Add(nomes(i).Trim())
                    Next
                    ' A text literal put in a date column is read as Jet reads it, by the locale.
                    Dim literal = Regex.Match(valores(i), "^\s*'([^']*)'\s*$")
                    Dim tipo = TipoDaColuna(con, sql, nomes(i).Trim())
                    Dim d As Date
                    If literal.Success AndAlso (tipo.Contains("DATE") OrElse tipo.Contains("TIME")) AndAlso Date.TryParse(literal.Groups(1).Value, BR, DateTimeStyles.None, d) Then
                        valores(i) = "'" & d.ToString(FormatoData) & "'"
                    End If
                Next
                sql = sql.Substring(0, insert.Groups(2).Index) & String.Join(",", valores) & sql.Substring(insert.Groups(2).Index + insert.Groups(2).Length)
            End If
            Dim r As New StringBuilder
            Dim n = 0
            Dim i2 = 0
            While i2 < sql.Length
                Dim ch = sql(i2)
                If ch = "'"c Then
                    Dim fim = sql.IndexOf("'"c, i2 + 1)
                    If fim < 0 Then fim = sql.Length - 1
                    r.Append(sql, i2, fim - i2 + 1)
                    i2 = fim + 1
                    Continue While
                ElseIf ch = "#"c Then
                    Dim fim = sql.IndexOf("#"c, i2 + 1)
                    r.Append("'" & DataJet(sql.Substring(i2 + 1, fim - i2 - 1)).ToString(FormatoData) & "'")
                    i2 = fim + 1
                    Continue While
                ElseIf ch = "?"c Then
                    If insert.Success Then
                        colunas.Add(If(n < valoresInsert.Count, valoresInsert(n), Nothing))
                    Else
                        colunas.Add(ColunaAntes(r.ToString()))
                    End If
                    r.Append("@p" & n)
                    n += 1
                Else
                    r.Append(ch)
                End If
                i2 += 1
            End While
            Return r.ToString()
        End Function

        Private Function Dividir(ByVal lista As String) As List(Of String)
            Dim r As New List(Of String)
            Dim atual As New StringBuilder
            Dim aspas = False
            Dim nivel = 0
            For Each ch In lista
                If ch = "'"c Then aspas = Not aspas
                If Not aspas Then
                    If ch = "("c Then nivel += 1
                    If ch = ")"c Then nivel -= 1
                    If ch = ","c AndAlso nivel = 0 Then
                        r.Add(atual.ToString())
                        atual.Clear()
                        Continue For
                    End If
                End If
                atual.Append(ch)
            Next
            r.Add(atual.ToString())
            Return r
        End Function

        Private Function ColunaAntes(ByVal sql As String) As String
            Dim m = Regex.Match(sql, "([\w\[\]\.]+)\s*(=|<>|<=|>=|<|>|\blike|\bbetween)\s*$", RegexOptions.IgnoreCase)
            If m.Success Then Return m.Groups(1).Value
            m = Regex.Match(sql, "([\w\[\]\.]+)\s+between\s+\S+\s+and\s*$", RegexOptions.IgnoreCase)
            If m.Success Then Return m.Groups(1).Value
            Return Nothing
        End Function

        ' Jet reads a/b/yyyy month first whenever that is a valid date, else day first.
        Function DataJet(ByVal texto As String) As Date
            texto = texto.Trim()
            Dim d As Date
            If Date.TryParse(texto, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, d) Then Return d
            Return Date.Parse(texto, BR)
        End Function

        Private Function TipoDaColuna(ByVal con As OleDbConnection, ByVal sql As String, ByVal coluna As String) As String
            If coluna Is Nothing Then Return ""
            coluna = coluna.Trim("["c, "]"c).ToLowerInvariant()
            If coluna.Contains(".") Then coluna = coluna.Substring(coluna.LastIndexOf("."c) + 1).Trim("["c, "]"c)
            Dim tipo As String = Nothing
            Dim achado As String = Nothing
            For Each t In con.Tipos
                If t.Value.TryGetValue(coluna, tipo) Then
                    If Regex.IsMatch(sql, "(?<![\w])\[?" & Regex.Escape(t.Key) & "\]?(?![\w])", RegexOptions.IgnoreCase) Then Return tipo
                    If achado Is Nothing Then achado = tipo
                End If
            Next
            Return If(achado, "")
        End Function

        ' A value as Jet stores it in a column of that type: text in Brazilian form becomes a
        ' date or a number, and dates and numbers become Brazilian text in text columns.
        Function Converter(ByVal valor As Object, ByVal tipo As String) As Object
            If valor Is Nothing OrElse IsDBNull(valor) Then Return DBNull.Value
            If tipo.Contains("DATE") OrElse tipo.Contains("TIME") Then
                If TypeOf valor Is Date Then Return CDate(valor).ToString(FormatoData)
                If Trim(valor.ToString()) = "" Then Return DBNull.Value
                Dim d As Date
                If Date.TryParse(valor.ToString(), BR, DateTimeStyles.None, d) Then Return d.ToString(FormatoData)
                Return valor
            End If
            If Regex.IsMatch(tipo, "MONEY|CURRENCY|DEC|NUM|REAL|DOUBLE|FLOAT|INT") Then
                If TypeOf valor Is String Then
                    If Trim(valor) = "" Then Return DBNull.Value
                    Dim n As Decimal
                    If Decimal.TryParse(valor, NumberStyles.Any, BR, n) Then Return CDbl(n)
                    Return valor
                End If
                If TypeOf valor Is Decimal Then Return CDbl(valor)
                Return valor
            End If
            If tipo <> "" Then
                If TypeOf valor Is Date OrElse TypeOf valor Is Decimal OrElse TypeOf valor Is Double OrElse TypeOf valor Is Single Then Return CStr(valor)
                Return valor
            End If
            If TypeOf valor Is Date Then Return CDate(valor).ToString(FormatoData)
            If TypeOf valor Is Decimal Then Return CDbl(valor)
            Return valor
        End Function
    End Module

    ' Jet's format() and val(), registered with SQLite.
    <SqliteFunction(Name:="format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class JetFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) OrElse args(0) Is Nothing Then Return DBNull.Value
            If TypeOf args(0) Is String Then
                Dim d As Date
                If Date.TryParseExact(args(0), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return Format(d, args(1))
                If Not IsNumeric(args(0)) Then Return args(0)
            End If
            Return Format(CDec(args(0)), args(1))
        End Function
    End Class

    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) OrElse args(0) Is Nothing Then Return DBNull.Value
            Return Val(args(0).ToString())
        End Function
    End Class

    ' Sheets of an Excel file: "select * from [Folha1$]", first row as column names.
    Friend Module Excel
        ''' <summary>
        ''' Only the sheet name is taken from the SQL: any column list, WHERE or ORDER BY is
        ''' ignored, the whole sheet is returned and every column is Object, where Jet runs the
        ''' query and guesses each column's type from its first rows.
        ''' </summary>
        Function Ler(ByVal con As OleDbConnection, ByVal sql As String) As DataTable
            Dim folha = Regex.Match(sql, "from\s+\[([^\]]*?)\$?\]", RegexOptions.IgnoreCase).Groups(1).Value
            Using fs = File.Open(con.ExcelFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using dr = ExcelDataReader.ExcelReaderFactory.CreateReader(fs)
                    Do
                        If String.Equals(dr.Name, folha, StringComparison.OrdinalIgnoreCase) Then Return Tabela(dr, con.ExcelHeader)
                    Loop While dr.NextResult()
                End Using
            End Using
            Throw New OleDbException("'" & folha & "$' não é um nome válido.")
        End Function

        Private Function Tabela(ByVal dr As ExcelDataReader.IExcelDataReader, ByVal cabecalho As Boolean) As DataTable
            Dim t As New DataTable
            Dim primeira = True
            While dr.Read()
                If primeira Then
                    For i = 0 To dr.FieldCount - 1
                        Dim nome = If(cabecalho AndAlso dr.GetValue(i) IsNot Nothing, dr.GetValue(i).ToString(), "F" & (i + 1))
                        If t.Columns.Contains(nome) Then nome = "F" & (i + 1)
                        t.Columns.Add(nome, GetType(Object))
                    Next
                    primeira = False
                    If cabecalho Then Continue While
                End If
                Dim row = t.NewRow()
                For i = 0 To Math.Min(dr.FieldCount, t.Columns.Count) - 1
                    row(i) = If(dr.GetValue(i), DBNull.Value)
                Next
                t.Rows.Add(row)
            End While
            Return t
        End Function
    End Module
End Namespace
