' Looks up one row of the boletos table and returns it as a Model.Boleto. The search is by
' resident and company, or by block, unit, document number and company. It returns Nothing when no
' row matches or the query fails. Consultar runs the parameterized SQL placed in the shared MySql
' variable on a new OleDb connection. Once the shared myDR reader is on the first row, Campos_Text
' copies the columns.
Namespace DAO

Public Class boleto

    Function ConsultarPorNome(ByVal nome As String, Empresa As String)
        MySql = "select * from boletos where morador= ? and empresa = ?"
        Return Consultar(MySql, nome, Empresa)
    End Function
    Function ConsultarPorUnidade(ByVal Bloco As String, Unidade As String, NumDoc As String, Empresa As String)
        MySql = "select * from boletos where bloco= ? and  unidade = ? and numdoc = ? and empresa = ?"
        Return Consultar(MySql, Bloco, Unidade, NumDoc, Empresa)
    End Function
    ''' <summary>
    ''' Parameters are bound by position to the ? marks, with Nothing sent as "". Unlike the other
    ''' lookups, an error is shown in a message box and not rethrown, so the function falls through
    ''' and returns Nothing.
    ''' </summary>
    Private Function Consultar(ByVal mysql As String, ByVal ParamArray valores() As String)
        Conexao = New OleDb.OleDbConnection(ConnectionString)
        cmd = New OleDb.OleDbCommand(mysql, Conexao)
        For Each valor As String In valores
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
        Try
            If Conexao.State = ConnectionState.Closed Then
                cmd.Connection.Open()
            End If
            myDR = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If myDR.Read() Then
                Return Campos_Text()
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox("erro: " & Err.Description)

        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' A null DataPagto stays Nothing. Null Valorpago, Encargos and ValorCorrigido become 0, and
    ''' null TipoLiquidação and Ocorrências become "".
    ''' </summary>
    Private Function Campos_Text()
        Dim Bol As New Model.Boleto
        Bol.Empresa = myDR("empresa")
        Bol.numDoc = myDR("numdoc")
        Bol.Bloco = myDR("bloco")
        Bol.Unidade = myDR("unidade")
        Bol.Morador = myDR("morador")
        Bol.Vencto = myDR("Vencto")
        Bol.Valor = myDR("Valor")
        If IsDBNull(myDR("DataPagto")) Then
            Bol.DataPagto = Nothing
        Else
            Bol.DataPagto = myDR("DataPagto")
        End If


        If IsDBNull(myDR("Valorpago")) Then
            Bol.Valorpago = 0
        Else
            Bol.Valorpago = myDR("Valorpago")
        End If
        If IsDBNull(myDR("Encargos")) Then
            Bol.Encargos = 0
        Else
            Bol.Encargos = myDR("Encargos")
        End If

        If IsDBNull(myDR("TipoLiquidação")) Then
            Bol.TipoLiquidação = ""
        Else
            Bol.TipoLiquidação = myDR("TipoLiquidação")
        End If
        If IsDBNull(myDR("Ocorrências")) Then
            Bol.Ocorrências = ""
        Else
            Bol.Ocorrências = myDR("Ocorrências")
        End If
        If IsDBNull(myDR("ValorCorrigido")) Then
            Bol.ValorCorrigido = 0
        Else
            Bol.ValorCorrigido = myDR("ValorCorrigido")
        End If
        Return Bol
    End Function
End Class
End Namespace
