' Looks up one row of the unidades table, by resident and company or by block, unit and company,
' and returns it as a Model.Unidades, or Nothing when no row matches. Both lookups put their SQL
' in the shared MySql variable and pass it to Consultar. Consultar opens a new OleDb connection,
' moves the shared myDR reader to the first row and has Campos_Text copy its columns.
Namespace DAO

Public Class Unidades
    Function ConsultarPorNome(ByVal nome As String, Empresa As String)
        MySql = "select * from unidades where morador= ? and empresa = ?"
        Return Consultar(MySql, nome, Empresa)
    End Function
    Function ConsultarPorUnidade(ByVal Bloco As String, Unidade As String, Empresa As String)
        MySql = "select * from unidades where bloco= ? and  unidade = ? and empresa = ?"
        Return Consultar(MySql, Bloco, Unidade, Empresa)
    End Function
    ''' <summary>
    ''' OleDb binds ? placeholders by position, so values must come in the same order as the ? marks
    ''' in mysql. A Nothing value is sent as an empty string.
    ''' </summary>
    Private Function Consultar(ByVal mysql As String, ByVal ParamArray valores() As String)
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        cmd = New OleDb.OleDbCommand(mysql, Conexao)
        For Each valor As String In valores
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
        Try
            cmd.Connection.Open()
            myDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If myDR.Read() Then
                ' The row is copied here, before Finally closes the connection; any further
                ' matching rows are ignored.
                Return Campos_Text()
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Valid only while myDR sits on a row. Null cpf and email become "", null tipocadastro and
    ''' ValorMensal become "0", and a null Senha becomes a single space.
    ''' </summary>
    Private Function Campos_Text()
        Dim Uni As New Model.Unidades
        Uni.Bloco = myDR("bloco")
        Uni.Unidade = myDR("unidade")
        Uni.Morador = Trim(myDR("morador"))
        Uni.Endereço = Trim(myDR("endereço"))
        Uni.Bairro = Trim(myDR("bairro"))
        Uni.Cidade = Trim(myDR("cidade"))
        Uni.Estado = myDR("estado")
        Uni.Cep = myDR("cep")
        If IsDBNull(myDR("cpf")) Then
            Uni.cpf = ""
        Else
            Uni.cpf = myDR("cpf")
        End If
        Uni.Fone = myDR("fone")
        If IsDBNull(myDR("email")) Then
            Uni.Email = ""
        Else
            Uni.Email = myDR("email")
        End If
        Uni.Proprietário = myDR("proprietário")
        Uni.PropEndereço = myDR("propendereço")
        Uni.PropBairro = myDR("propbairro")
        Uni.PropCidade = myDR("propcidade")
        Uni.PropCep = myDR("propcep")
        Uni.PropEstado = myDR("propestado")
        Uni.PropFone = myDR("propfone")
        If IsDBNull(myDR("tipocadastro")) Then
            Uni.TipoCadastro = "0"
        Else
            Uni.TipoCadastro = myDR("tipocadastro")
        End If
        If IsDBNull(myDR("ValorMensal")) Then
            Uni.ValorMensal = "0"
        Else
            Uni.ValorMensal = myDR("ValorMensal")
        End If

        If IsDBNull(myDR("Senha")) Then
            Uni.Senha = " "
        Else
            Uni.Senha = myDR("Senha")
        End If

        Return Uni
    End Function


End Class
End Namespace
