' Fetches one company record from the empresas table, either by its código column or by its
' empresa column, and maps it into a Model.Empresa. It returns Nothing when no row matches. Each
' lookup stores its SQL in the shared MySql variable and calls Consultar. Consultar opens a new
' OleDb connection, binds the single value and moves the shared myDR reader to the first row.
' Campos_Text then copies the columns before the connection is closed, and errors are rethrown to
' the caller.
Namespace DAO

Public Class empresa


    ''' <summary>
    ''' Only the first row with this código is returned; a Nothing argument is searched as an empty
    ''' string.
    ''' </summary>
    Function ConsultarPorCódigo(ByVal código As String)
        MySql = "select * from empresas  where código= ?"
        Return Consultar(MySql, código)
    End Function
    Function ConsultarPorNome(ByVal Nome As String)
        ' Matches the name exactly against the empresa column; the first matching row is returned.
        MySql = "select * from empresas  where empresa= ?"
        Return Consultar(MySql, Nome)
    End Function
    Private Function Consultar(ByVal mysql As String, ByVal ParamArray valores() As String)
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        cmd = New OleDb.OleDbCommand(mysql, Conexao)
        For Each valor As String In valores
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
        Try
            ' The connection is always new here, so it is opened unconditionally. CloseConnection
            ' ties its lifetime to the reader, and Finally closes it if it is still open.
            cmd.Connection.Open()
            myDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If myDR.Read() Then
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
    ''' Copies the row myDR is positioned on, so it may only run after Read returned True. The first
    ''' block, from código through Desconto except DataCertificado, assigns columns directly.
    ''' </summary>
    Private Function Campos_Text()
        Dim emp As New Model.Empresa
        emp.código = myDR("código")
        emp.Nome = myDR("Nome")
        emp.endereço = myDR("endereço")
        emp.bairro = myDR("bairro")
        emp.cidade = myDR("cidade")
        emp.estado = myDR("estado")
        emp.cep = myDR("cep")
        emp.cnpj = myDR("cnpj")
        emp.inscrição = myDR("inscrição")
        emp.Fone = myDR("Fone")
        emp.Sindico = myDR("Sindico")
        emp.FoneSindico = myDR("FoneSindico")
        emp.Zelador = myDR("Zelador")
        emp.FoneZelador = myDR("FoneZelador")
        emp.Obs = myDR("Obs")
        emp.BancoDeDados = myDR("BancoDeDados")
        emp.Instrução1 = myDR("Instrução1")
        emp.Instrução2 = myDR("Instrução2")
        emp.Instrução3 = myDR("Instrução3")
        emp.Instrução4 = myDR("Instrução4")
        emp.Instrução5 = myDR("Instrução5")
        emp.banco = myDR("banco")
        emp.TipoUnidade = myDR("TipoUnidade")
        emp.Unidades = myDR("Unidades")
        ' Null dates (DataCertificado and the six DTAgendamento columns) stay Nothing, while the
        ' six Agendamento text columns default to "".
        If IsDBNull(myDR("DataCertificado")) Then
            emp.DataCertificado = Nothing
        Else
            emp.DataCertificado = myDR("DataCertificado")
        End If
        emp.Desconto = myDR("Desconto")
        ' Schedules 1 to 4 are read here and 5 and 6 further down. The order of reads does not
        ' matter to the reader, since columns are fetched by name.
        If IsDBNull(myDR("DTAgendamento1")) Then
            emp.DTAgendamento1 = Nothing
        Else
            emp.DTAgendamento1 = myDR("DTAgendamento1")
        End If
        If IsDBNull(myDR("DTAgendamento2")) Then
            emp.DTAgendamento2 = Nothing
        Else
            emp.DTAgendamento2 = myDR("DTAgendamento2")
        End If
        If IsDBNull(myDR("DTAgendamento3")) Then
            emp.DTAgendamento3 = Nothing
        Else
            emp.DTAgendamento3 = myDR("DTAgendamento3")
        End If
        If IsDBNull(myDR("DTAgendamento4")) Then
            emp.DTAgendamento4 = Nothing
        Else
            emp.DTAgendamento4 = myDR("DTAgendamento4")
        End If
        If IsDBNull(myDR("Agendamento1")) Then
            emp.Agendamento1 = ""
        Else
            emp.Agendamento1 = myDR("Agendamento1")
        End If
        If IsDBNull(myDR("Agendamento2")) Then
            emp.Agendamento2 = ""
        Else
            emp.Agendamento2 = myDR("Agendamento2")
        End If
        If IsDBNull(myDR("Agendamento3")) Then
            emp.Agendamento3 = ""
        Else
            emp.Agendamento3 = myDR("Agendamento3")
        End If
        If IsDBNull(myDR("Agendamento4")) Then
            emp.Agendamento4 = ""
        Else
            emp.Agendamento4 = myDR("Agendamento4")
        End If
        If IsDBNull(myDR("DTAgendamento5")) Then
            emp.DTAgendamento5 = Nothing
        Else
            emp.DTAgendamento5 = myDR("DTAgendamento5")
        End If
        If IsDBNull(myDR("DTAgendamento6")) Then
            emp.DTAgendamento6 = Nothing
        Else
            emp.DTAgendamento6 = myDR("DTAgendamento6")
        End If
        If IsDBNull(myDR("Agendamento5")) Then
            emp.Agendamento5 = ""
        Else
            emp.Agendamento5 = myDR("Agendamento5")
        End If
        If IsDBNull(myDR("Agendamento6")) Then
            emp.Agendamento6 = ""
        Else
            emp.Agendamento6 = myDR("Agendamento6")
        End If

        ' The bank account fields, from codbanco to carteira, each default to "" when null, so a
        ' company without bank data still loads.
        If IsDBNull(myDR("codbanco")) Then
            emp.CodBanco = ""
        Else
            emp.CodBanco = myDR("codbanco")
        End If
        If IsDBNull(myDR("agencia")) Then
            emp.Agencia = ""
        Else
            emp.Agencia = myDR("agencia")
        End If
        If IsDBNull(myDR("dcagencia")) Then
            emp.dcAgencia = ""
        Else
            emp.dcAgencia = myDR("dcagencia")
        End If
        If IsDBNull(myDR("conta")) Then
            emp.Conta = ""
        Else
            emp.Conta = myDR("conta")
        End If
        If IsDBNull(myDR("dcconta")) Then
            emp.dcConta = ""
        Else
            emp.dcConta = myDR("dcconta")
        End If
        If IsDBNull(myDR("carteira")) Then
            emp.carteira = ""
        Else
            emp.carteira = myDR("carteira")
        End If


        Return emp
    End Function

End Class
End Namespace
