' Holds module-wide state and helpers for a billing program organised by block and unit: OLE DB
' connections and readers, configuration strings, bank account fields, INI access, check-digit
' routines, text normalisation, password generation and payment-slip output. GerarBoleto and
' GerarBoletoCaixa look up the slip, company and unit through the BLL objects and fill BoletoNet
' objects from those records and from text boxes on the Calcular form. They then write the slip as
' HTML to the temp folder, render it to a bitmap with GerarImagem and wrap that image in an A4 PDF
' under the boletos folder. Many routines leave their results in public fields such as ws_dac,
' NumeroBoleto and Banco instead of returning them, so callers read those fields after the call,
' and the next call overwrites them. PrepararEmail builds a message that EnviarEmail sends, and
' CriarPDF streams an HTML file as a PDF download through the current web response.
Imports BoletoNet
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports System.Text
Imports System.Web
Imports ImagePDF

Module Modulo
    ''' <summary>
    ''' ANSI Windows API entry points: the caller passes a preallocated string buffer and its size,
    ''' and the API fills that buffer.
    ''' </summary>
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long

    ''' <summary>
    ''' Connections and readers shared by the whole program; whoever opens one must close it,
    ''' because they live for the application's lifetime.
    ''' </summary>
    Public Conexao As OleDbConnection
    Public ConexaoLançamento As OleDbConnection
    Public ConexaoBoletos As OleDbConnection
    Public ConexaoItau As OleDbConnection
    Public ConexaoSite As OleDbConnection
    Public cmd, cmdItau As OleDbCommand
    Public Sql, MySql As String

    Public MyDR, MyDR2, MydrItau, MyDrUnidades, MyDrLançamentos, mydrcli, MyDrCombo As OleDbDataReader
    Public da As OleDbDataAdapter
    Public ds As DataSet
    Public dv As DataView
    Public EmailLote As Boolean
    Public EmailTipo, NomeDoBanco As String
    Public Servidor As String
    Public UsuarioSql As String
    Public senhaSQL As String
    Public TipoDataSql As String
    Public TipoBcoDados As String
    Public Porta As String
    Public MensagensLançamento As String
    Public BoletosEnviados As Integer
    Public BancodeDados As String
    Public ws_EmailCópia As String
    Public NossoNúmero As String
    Public Dac As String
    Public Banco As String
    Public Agencia As String
    Public Conta As String
    Public dcAgencia As String
    Public dcConta As String
    Public Codcarteira As String
    Public NumeroBoleto As String
    Public ws_bloco As String
    Public ws_unidade As String
    Public ws_morador As String
    Public ws_opção As String
    Public ws_CodEMp As String
    Public ws_correio As String
    Public ws_bancoDados As String
    Public ws_banco As String
    Public ws_Agência As String
    Public ws_conta As String
    Public ws_dcAgencia As String
    Public ws_Carteira As String
    Public ws_tipoUnidade As String
    ''' <summary>
    ''' Working fields shared between forms and routines; each routine that fills them overwrites
    ''' any value left by an earlier call.
    ''' </summary>
    Public ws_ValorLançto As Decimal
    Public ws_erro As Integer
    Public ws_dac As String
    Public contador As Decimal
    Public ws_valor As Decimal
    Public TotalLinhas As Integer
    Public Incremento As Decimal
    Public CódigoMorador As Integer
    Public Local As String
    Public ws_linha As String
    Public ws_cliente As String
    Public ws_Condominio As String
    Public NovaSenha As String
    Public PathSaiBoleto As String
    Public PathEntBoleto As String
    Public PathBoleto As String
    Public PathTitulos As String
    Public instrução1 As String
    Public instrução2 As String
    Public instrução3 As String
    Public instrução4 As String
    Public instrução5 As String
    Public ws_função As String
    Public ws_ok, Xmotivo As String
    Public ws_taxas, ws_pagtos, ws_SaldoAnterior, ws_SaldoAtual, ws_cobrança, ws_depósitos As Double

    Public ws_data, ws_histórico As String
    Public ws_totalCréditos, ws_totalDébitos As Double
    ''' <summary>
    ''' Path of the INI file read by Fu_le_Meuini; it must be set before the first read.
    ''' </summary>
    Public arquivoini As String
    ''' <summary>
    ''' Each BLL service is paired with the model object it returns; both boleto generators
    ''' overwrite the model fields on every call.
    ''' </summary>
    Private oBoletos As New BLL.boleto
    Private Boleto As New Model.Boleto

    Private oEmpresa As New BLL.empresa
    Private Empresa As New Model.Empresa

    Private OUnidade As New BLL.Unidades
    Private Unidades As New Model.Unidades

    ''' <summary>
    ''' BaseDirectory normally ends with a path separator, which these strings rely on when they
    ''' append the database file name directly.
    ''' </summary>
    Public ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & "administradora.mdb"
    Public ConnectionStringItau As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & "dados.mdb"
    Public ConnectionStringSite As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & "walleginformat4"
    Public ConnectionStringEmpresas As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & "administradora.mdb"

    ''' <summary>
    ''' Reads one key from the INI file named in arquivoini. VL_Size bounds the value length,
    ''' because the API fills a buffer of that many spaces and returns how many characters it
    ''' copied.
    ''' </summary>
    Public Function Fu_le_Meuini(ByVal VL_Sec As String, ByVal VL_Key As String, _
                             ByVal VL_Size As Integer) As String
        On Error GoTo L0
        Dim VL_Item As String, VL_Return As String, VL_retval As Integer
        Dim VL_iniFileName As String, VL_ValorDefault As String
        VL_ValorDefault = ""
        VL_Item = Space$(VL_Size)
        VL_retval = Len(VL_Item)
        VL_iniFileName = arquivoini
        ' When the key or file is missing, the API copies the empty default and returns 0, so Left
        ' yields an empty string.
        VL_Return = GetPrivateProfileString(VL_Sec, VL_Key, VL_ValorDefault, VL_Item, VL_retval, VL_iniFileName)
        Fu_le_Meuini = Left(VL_Item, VL_Return)
        Exit Function
L0:
        ' On any runtime error the function returns the empty default instead of raising.
        Fu_le_Meuini = VL_ValorDefault : Resume Next
    End Function
    ''' <summary>
    ''' Writes into administradora.ini beside the executable; the API's nonzero-on-success result
    ''' comes back converted to text.
    ''' </summary>
    Public Function EscreveIni(ByVal seção As String, ByVal chave As String, ByVal Valor As String) As String
        Dim caminhoArquivo As String = App_Path() + "\administradora.ini"
        Dim valorretorno As Integer
        valorretorno = WritePrivateProfileString(seção, chave, Valor, caminhoArquivo)
        Return valorretorno

    End Function
    ''' <summary>
    ''' Same as EscreveIni but targets an INI file under PathBoleto, so PathBoleto must be set
    ''' first.
    ''' </summary>
    Public Function EscreveIniACBR(ByVal seção As String, ByVal chave As String, ByVal Valor As String) As String
        Dim caminhoArquivo As String = PathBoleto + "\ACBrMonitor.ini"
        Dim valorretorno As Integer
        valorretorno = WritePrivateProfileString(seção, chave, Valor, caminhoArquivo)
        Return valorretorno

    End Function
    Function App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function
    ''' <summary>
    ''' Computes a mod-10 check digit over exactly 20 characters of numero and stores it in ws_dac
    ''' instead of returning it. Each of the 20 positions must hold a digit, because CDbl of a
    ''' missing or non-numeric character throws.
    ''' </summary>
    Public Sub GerarDacNossoNúmero(ByVal numero)
        Dim fator As Integer
        Dim base As Integer = 1
        Dim total As Integer
        Dim i As Integer = 20
        Dim digito As Integer
        Dim resultado As Decimal
        ' Walks from the rightmost digit leftward; base flips before each use, so weights run
        ' 2,1,2,1 starting at position 20.
        Do While (i >= 1)
            If base = 1 Then
                base = 2
            Else
                base = 1
            End If
            ' A product above 9 contributes the sum of its two digits, e.g. 7×2=14 adds 1+4=5.
            If (CDbl(Mid(numero, i, 1)) * base) > 9 Then
                fator = Mid(CDbl(Mid(numero, i, 1)) * base, 1, 1)
                fator = fator + Mid(CDbl(Mid(numero, i, 1)) * base, 2, 1)
                total = total + fator
            Else
                total = total + (Mid(numero, i, 1) * base)
            End If
            i = i - 1
        Loop
        resultado = CDec(total / 10)
        ' The fraction of total/10 times 10 is total mod 10; for total 47 this gives 7, so the
        ' digit is 10−7=3.
        resultado = CDec((total / 10) - (Int(total / 10)))
        resultado = resultado * 10
        digito = CInt(10 - resultado)
        ' A total that is a multiple of 10, e.g. 50, gives 10−0=10, which maps to 0.
        If (digito = 10) Then
            digito = 0
        End If
        ws_dac = CStr(digito)
    End Sub
    ''' <summary>
    ''' Title-cases a name, then forces connecting particles to lower case and company-type suffixes
    ''' to upper case, e.g. "JOAO DA SILVA" becomes "Joao da Silva". Blank input exits without
    ''' assigning, so the function returns Nothing.
    ''' </summary>
    Public Function Maiusculas(ByVal strEntrada As String) As String
        Dim posição As Integer
        Dim trecho, strAlterar As String

        ' Proteção contra erros devido a valores nulos do tipo DBNull
        If Trim(strEntrada) = "" Then
            Exit Function
        End If

        ' Converte para caixa baixa com a primeira letra maiúscula
        strAlterar = StrConv(strEntrada, vbProperCase)

        ' É preciso aproveitar o separador de trechos para filtrar as exceções
        Dim trechoArray() As String = {"", " Da ", " Do ", " Das ", " Dos ", " De ", " E ", " Del ", " S/a", " S.a", " S.a."}

        Dim i As Integer
        ' Entry 0 is an empty placeholder so the indices match the position test below: entries
        ' 1–7 are lowered and 8–10 are raised.
        For i = 1 To UBound(trechoArray)
            ' Verifica exceções até a 7ª, as partículas que devem aparecer em letras minúsculas
            posição = InStr(strAlterar, trechoArray(i))
            ' InStr finds only the first occurrence of each entry, so in "Joao Da Silva Da Costa"
            ' only the first " Da " is lowered.
            If posição > 0 Then
                If i <= 7 Then
                    trecho = LCase(Mid(strAlterar, posição, Len(trechoArray(i))))
                Else
                    ' Entre as exceções está SA (Sociedade Anônima) que adquire tratamento diferenciado
                    trecho = UCase(Mid(strAlterar, posição, Len(trechoArray(i))))
                End If
                ' Realiza a substituição do texto na variável com a contrução MID
                Mid(strAlterar, posição, Len(trechoArray(i))) = trecho
            End If
        Next

        ' Retira os espaços em branco no início
        Maiusculas = Trim(strAlterar)
    End Function

    ''' <summary>
    ''' Converts a number written with comma decimals and dot grouping to dot-decimal text by
    ''' dropping dots and turning commas into dots, e.g. "1.234,56" becomes "1234.56".
    ''' </summary>
    Public Function TrocaPontoVirgula(ByVal texto As String)
        'Esta Função troca os pontos e virgulas dos campos em VB[para enviar o Total para o Siapi]
        Dim formatado As String = ""
        Dim Tamanho As Integer
        ' Both zero spellings come out as "0.00" directly, so "0,0000" does not become "0.0000".
        If texto = "0,00" Or texto = "0,0000" Then
            TrocaPontoVirgula = "0.00"
            Exit Function
        Else
            TrocaPontoVirgula = ""
        End If
        Tamanho = Len(texto)
        For I = 1 To Tamanho Step 1
            If Mid(texto, I, 1) = "," Then
                formatado = formatado + "."
            ElseIf Mid(texto, I, 1) = "." Then
            Else
                formatado = formatado + Mid(texto, I, 1)
            End If
        Next I
        TrocaPontoVirgula = formatado
    End Function
    ''' <summary>
    ''' Builds an 8-character password from a 33-character alphabet: the array is shuffled and its
    ''' first eight slots are taken.
    ''' </summary>
    Public Function GerarSenhasTodos() As String
        Dim _cod As String
        Dim _texto As String = "abcdefhijkmnopqrstuvxwyz123456789"
        Dim _array As Char() = _texto.ToCharArray
        ' Permitirá randomizar a senha a ser gerada  
        Embaralhar(_array, 2)
        _cod = Nothing

        ' The array holds distinct characters and shuffling only exchanges slots, so no character
        ' repeats within a password.
        For i = 0 To 7
            ' Ira montar a senha  
            _cod += _array(i)
        Next

        Return _cod
    End Function

    ''' <summary>
    ''' Each pass performs as many random exchanges as the array has elements, and vezes sets the
    ''' number of passes; both indices are drawn independently, so an element may be swapped with
    ''' itself.
    ''' </summary>
    Private Sub Embaralhar(ByRef array As System.Array, ByVal vezes As Integer)
        Dim n As Random = New Random(System.DateTime.Now.Millisecond)
        For x As Integer = 1 To vezes
            For i As Integer = 1 To array.Length
                swap(array(n.Next(0, array.Length)), array(n.Next(0, array.Length)))
            Next
        Next
    End Sub

    ''' <summary>
    ''' The arguments arrive ByRef, so the exchange is written back to the caller's storage; temp
    ''' holds arg1 as text.
    ''' </summary>
    Private Sub swap(ByRef arg1 As Object, ByRef arg2 As Object)
        Dim temp As String = arg1
        arg1 = arg2
        arg2 = temp
    End Sub

    ''' <summary>
    ''' Replaces accented vowels and ç with plain letters in both cases, e.g. "Ação" becomes "Acao";
    ''' º becomes a space.
    ''' </summary>
    Public Function SubstituiAcentos(ByVal strEntrada As String) As String
        ' Tab completa de acentos
        Dim Acentos(2, 24)
        Acentos(1, 1) = "á" : Acentos(2, 1) = "a"
        Acentos(1, 2) = "é" : Acentos(2, 2) = "e"
        Acentos(1, 3) = "í" : Acentos(2, 3) = "i"
        Acentos(1, 4) = "ó" : Acentos(2, 4) = "o"
        Acentos(1, 5) = "ú" : Acentos(2, 5) = "u"
        Acentos(1, 6) = "à" : Acentos(2, 6) = "a"
        Acentos(1, 7) = "è" : Acentos(2, 7) = "e"
        Acentos(1, 8) = "ì" : Acentos(2, 8) = "i"
        Acentos(1, 9) = "ò" : Acentos(2, 9) = "o"
        Acentos(1, 10) = "ù" : Acentos(2, 10) = "u"
        Acentos(1, 11) = "ã" : Acentos(2, 11) = "a"
        Acentos(1, 12) = "õ" : Acentos(2, 12) = "o"
        Acentos(1, 13) = "â" : Acentos(2, 13) = "a"
        Acentos(1, 14) = "ê" : Acentos(2, 14) = "e"
        Acentos(1, 15) = "î" : Acentos(2, 15) = "i"
        Acentos(1, 16) = "ô" : Acentos(2, 16) = "o"
        Acentos(1, 17) = "û" : Acentos(2, 17) = "u"
        Acentos(1, 18) = "ä" : Acentos(2, 18) = "a"
        Acentos(1, 19) = "ë" : Acentos(2, 19) = "e"
        Acentos(1, 20) = "ï" : Acentos(2, 20) = "i"
        Acentos(1, 21) = "ö" : Acentos(2, 21) = "o"
        Acentos(1, 22) = "ü" : Acentos(2, 22) = "u"
        Acentos(1, 23) = "ç" : Acentos(2, 23) = "c"
        Acentos(1, 24) = "º" : Acentos(2, 24) = " "

        Dim i As Integer

        ' Row 0 and column 0 of the table are unused, so the loop starts at 1. Each pair is
        ' applied once in lower case and once in its UCase form.
        For i = 1 To UBound(Acentos, 2)
            ' Verifica as minúsculas
            strEntrada = Replace(strEntrada, Acentos(1, i), Acentos(2, i))
            ' Verifica as maiúsculas
            strEntrada = Replace(strEntrada, UCase(Acentos(1, i)), UCase(Acentos(2, i)))
        Next i

        ' Retorna o texto corrigido para a função
        SubstituiAcentos = strEntrada
    End Function

    ''' <summary>
    ''' Checks both check digits of a CPF and returns −1 when they match, 0 otherwise. For
    ''' 111.444.777-35 the first digit is 3 and the second is 5, so it returns −1.
    ''' </summary>
    Public Function testacpf(ByVal cpf As String) As Integer
        ' Programa:   testacpf
        ' Objetivo:   Testar se o numero de CPF é valido
        ' Retorno:    0 erro criatico - não é um número de cpf
        '            -1 OK
        Dim ncalc1, ncalc2 As Integer
        Dim soma As Integer
        Dim pcalc As Integer
        Dim fator As Integer
        Dim resto As Double
        Dim i As Integer
        Dim dig1 As Integer
        Dim pos As Integer
        Dim cpfaux As String
        '
        ' Testa se o número de CPF possui 11 digitos
        '
        If Len(Trim(cpf)) < 11 Then
            ' The length test runs before punctuation is stripped, so a formatted CPF such as
            ' "111.444.777-35" passes it.
            testacpf = 0
            Exit Function
        End If
        '
        cpfaux = ""
        ' Keeps only digit characters from the first 20 positions, so dots, dashes and slashes are
        ' dropped.
        For i = 1 To 20
            If IsNumeric(Mid(cpf, i, 1)) = True Then
                cpfaux = cpfaux & Mid(cpf, i, 1)
            End If
        Next i
        cpf = cpfaux
        '
        ' Retira o dígito verificador
        '
        dig1 = CInt(Mid(cpf, 10, 2))
        fator = 11
        '
        ' Calcula o primeiro dígito verificador.
        '
        For pos = 1 To 9
            ' Weights 10 down to 2 on the first nine digits: for 111444777 the sum is 162, and
            ' 1620 mod 11 gives 3.
            pcalc = Mid(cpf, pos, 1) * (fator - pos)
            soma = soma + pcalc
        Next pos
        '
        soma = soma * 10
        ' resto is (soma×10) mod 11 computed through division; a remainder of 10 becomes check
        ' digit 0.
        resto = soma / 11
        resto = soma - (Int(resto) * 11)
        ncalc1 = CInt(resto)
        If resto = 10 Then
            ncalc1 = 0
        End If
        '
        fator = 12
        soma = 0
        '
        ' Calcula o segundo dígito verificador.
        '
        For pos = 1 To 9
            ' The second digit uses weights 11 down to 3 plus twice the first check digit:
            ' 198+6=204, and 2040 mod 11 gives 5.
            pcalc = Mid(cpf, pos, 1) * (fator - pos)
            soma = soma + pcalc
        Next pos
        pcalc = ncalc1 * 2
        soma = soma + pcalc
        soma = soma * 10
        resto = soma / 11
        resto = soma - (Int(resto) * 11)
        ncalc2 = CInt(resto)
        If resto = 10 Then
            ncalc2 = 0
        End If
        '
        ' Verifica se os digitos são válidos
        '
        If Val(Mid(cpf, 10, 1)) <> ncalc1 Then
            ' The digits typed at positions 10 and 11 are compared with the computed ones; either
            ' mismatch rejects the number.
            Return (0)
        End If
        If Val(Mid(cpf, 11, 1)) <> ncalc2 Then
            Return (0)
        End If
        Return (-1)
    End Function

    ''' <summary>
    ''' Checks both check digits of a CNPJ and returns −1 when they match, 0 otherwise; input
    ''' punctuation is stripped first.
    ''' </summary>
    Public Function testacgc(ByVal cgc As String) As Integer
        ' Programa:   testacgc
        ' Objetivo:   Testar se o numero do CGC é valido
        ' Retorno:    0 erro criatico - não é um número de cgc
        '            -1 OK
        Dim cgcaux As String
        Dim Cgc1 As String
        Dim dv As String
        Dim pos, numer, fator As Integer
        Dim resultado As Double
        Dim strnumer As String
        Dim multip As String
        cgcaux = ""
        For i = 1 To 20
            If IsNumeric(Mid(cgc, i, 1)) = True Then
                cgcaux = cgcaux & Mid(cgc, i, 1)
            End If
        Next i
        cgc = cgcaux
        '
        '
        Cgc1 = Left(cgc, 12)
        ' The first 12 digits are the base and the last two are the check digits being tested.
        dv = Right(cgc, 2)
        '
        multip = "543298765432"
        strnumer = ""
        For fator = 1 To 2 Step 1
            resultado = 0
            For pos = 1 To 12 Step 1
                resultado = (Val(Mid(Cgc1, pos, 1)) * Val(Mid(multip, pos, 1))) + resultado          ' Não Retirar
            Next pos
            ' The second pass adds the first check digit with weight 2 to the 12 weighted base
            ' digits: 104+16=120, and 1200 mod 11 gives 1, so strnumer becomes "81".
            If fator = 2 Then resultado = (2 * numer) + resultado
            numer = (resultado * 10) Mod 11
            ' A remainder of 10 maps to check digit 0.
            If numer = 10 Then numer = 0
            strnumer = strnumer & Trim(Str(numer))
            ' Changing the weights after the first pass is what makes the second iteration compute
            ' the second digit.
            multip = "654329876543"
        Next fator
        '
        '
        If strnumer <> dv Then
            Return (0)
        End If
        Return (-1)
    End Function
    ''' <summary>
    ''' Keeps only the characters IsNumeric accepts one by one, e.g. "11.222.333/0001-81" becomes
    ''' "11222333000181".
    ''' </summary>
    Public Function EliminaPontoseBarras(ByVal texto As String) As String
        Dim TextoSaida As String = Trim(texto)
        Dim Tamanho As Integer
        Dim i As Integer
        texto = ""
        Tamanho = Len(TextoSaida)
        For I = 1 To Tamanho Step 1
            If IsNumeric(Mid(TextoSaida, I, 1)) Then
                texto = texto & Mid(TextoSaida, I, 1)
            End If

        Next I
        Return texto 'Funcionando corretamente
    End Function

    ''' <summary>
    ''' Produces one slip PDF under the Itaú instruction type: records are checked in turn,
    ''' BoletoNet objects are filled, the slip is validated, and then HTML, bitmap and PDF are
    ''' written. Any failed lookup or validation shows a message and returns before any file is
    ''' written.
    ''' </summary>
    Public Sub GerarBoleto(ByVal bloco As String, ByVal unidade As String, ByVal Codempresa As String, ByVal NumDoc As String, ByVal Visualizar As String)
        ' The slip record is only checked for existence here; the amount and due date come from
        ' the Calcular form.
        Boleto = oBoletos.ConsultarPorUnidade(bloco, unidade, NumDoc, Codempresa)
        If Boleto Is Nothing Then
            MsgBox("Boleto Não encontrado.", vbCritical)
            Exit Sub
        End If
        Empresa = oEmpresa.ConsultarPorCódigo(Codempresa)
        If Empresa Is Nothing Then
            MsgBox("Empresa Não Localizada.", vbCritical)
            Exit Sub
        End If
        ' The leading zero goes on the block when ws_tipoUnidade is "1" and on the unit otherwise,
        ' so the unit lookup key matches how that setting stores units.
        If ws_tipoUnidade = "1" Then
            Unidades = OUnidade.ConsultarPorUnidade("0" & bloco, unidade, Codempresa)
        Else
            Unidades = OUnidade.ConsultarPorUnidade(bloco, "0" & unidade, Codempresa)
        End If
        If Unidades Is Nothing Then
            MsgBox("Unidade Não Localizada.", vbCritical)
            Exit Sub
        End If
        ' The first 8 characters of the document number become the slip number and also the PDF
        ' file name.
        NumeroBoleto = Mid(NumDoc, 1, 8)
        Banco = Empresa.CodBanco
        Agencia = Empresa.Agencia
        dcAgencia = Empresa.dcAgencia
        Conta = Empresa.Conta
        dcConta = Empresa.dcConta
        Codcarteira = Empresa.carteira
        ' dcAgencia is read but not required; the agency check digit is sent empty below.
        If Trim(Banco) = "" Or Trim(Agencia) = "" Or Trim(Conta) = "" Or Trim(dcConta) = "" Or Trim(Codcarteira) = "" Then
            MsgBox("Verificar Informações de Configuração do Boleto Padrão, Operação Cancelada.", vbCritical)
            Exit Sub
        End If


        Dim bb As New BoletoNet.BoletoBancario
        bb.CodigoBanco = CShort(Banco)
        bb.MostrarComprovanteEntrega = False
        Dim c As New BoletoNet.Cedente(Empresa.cnpj, Empresa.Nome, Agencia, Conta)
        c.ContaBancaria.Agencia = Agencia
        c.ContaBancaria.DigitoAgencia = ""
        c.ContaBancaria.Conta = Conta
        c.ContaBancaria.DigitoConta = dcConta
        c.CPFCNPJ = Empresa.cnpj
        c.Nome = Empresa.Nome
        ' Due date and amount are passed as text from the form's boxes, and the wallet code is
        ' fixed as "109".
        Dim boleto1 As New BoletoNet.Boleto(Calcular.DataPagto.Text, Calcular.Total.Text, "109", NumeroBoleto, c, New BoletoNet.EspecieDocumento(CInt(Banco), 2))

        boleto1.Carteira = "109"

        boleto1.Especie = "R$"
        boleto1.Aceite = "SIM"
        boleto1.EspecieDocumento.Sigla = "DM"

        boleto1.NumeroDocumento = NumeroBoleto
        ' A blank discount field is no discount.
        If Calcular.TxtDesconto.Text.Trim <> "" AndAlso Calcular.TxtDesconto.Text.Trim > 0 Then
            ' The discount is applied only when the box is non-empty and greater than zero, and it
            ' reuses the payment date as its deadline.
            boleto1.ValorDesconto = FormatNumber(Calcular.TxtDesconto.Text, 2)
            boleto1.DataDesconto = Calcular.DataPagto.Text
        End If


        ' Payer name, tax id and address all come from the unit record.
        boleto1.Sacado = New BoletoNet.Sacado(Unidades.cpf, Unidades.Morador)
        boleto1.Sacado.Endereco.End = Unidades.Endereço
        boleto1.Sacado.Endereco.Bairro = Unidades.Bairro
        boleto1.Sacado.Endereco.Cidade = Unidades.Cidade
        boleto1.Sacado.Endereco.CEP = Unidades.Cep
        boleto1.Sacado.Endereco.UF = Unidades.Estado

        ' Each of the five instruction boxes becomes one instruction in order, including blank
        ' ones.
        Dim Instrucao1 As New BoletoNet.Instrucao_Itau
        With Instrucao1
            .Descricao &= Trim(Calcular.txtInstrução1.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao1)
        Dim Instrucao2 As New BoletoNet.Instrucao_Itau
        With Instrucao2
            .Descricao &= Trim(Calcular.txtInstrução2.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao2)

        Dim Instrucao3 As New BoletoNet.Instrucao_Itau
        With Instrucao3
            .Descricao &= Trim(Calcular.txtInstrução3.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao3)


        Dim Instrucao4 As New BoletoNet.Instrucao_Itau
        With Instrucao4
            .Descricao &= Trim(Calcular.txtInstrução4.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao4)

        Dim Instrucao5 As New BoletoNet.Instrucao_Itau
        With Instrucao5
            .Descricao &= Trim(Calcular.txtInstrução5.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao5)

        bb.Boleto = boleto1
        ' From here the bank code is 341 whatever CodBanco held; CShort(Banco) above still throws
        ' if CodBanco is not numeric.
        bb.CodigoBanco = 341


        ' The barcode image is generated before validation, so a slip that fails Valida has still
        ' gone through barcode generation.
        bb.GeraImagemCodigoBarras(boleto1)

        'Valida 
        Try
            ' A validation failure shows the message and returns before any file is written.
            bb.Boleto.Valida()
        Catch ex As Exception
            MsgBox("Erro ao Validar Boleto: " + Err.Description)

            Exit Sub
        End Try

        ' Gerando o HTML do Boleto
        Dim htmlboleto As New StringBuilder()
        htmlboleto.Append(bb.MontaHtml())
        ' A fixed temp file name: each call overwrites the HTML left by the previous one.
        Dim path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Boleto.html")
        Dim file As New FileStream(path, FileMode.Create)

        ' Salvando o HTML

        Using file
            Dim sw As New StreamWriter(file, System.Text.Encoding.UTF8)
            sw.Write(htmlboleto.ToString)
            sw.Close()
            file.Close()
        End Using

        '
        ' Gerando PDF
        Dim Novopath As String = System.IO.Path.Combine(App_Path() + "\boletos\", NumeroBoleto + ".pdf")
        '
        Dim ArquivoImagem As String = GerarImagem(path)
        '
        Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 50, 10, 10, 0)
        ' iTextSharp.LGPLv2.Core leaves the file open when the document closes, so it is closed here.
        Dim pdf As New FileStream(Novopath, FileMode.Create)
        iTextSharp.text.pdf.PdfWriter.GetInstance(doc, pdf)
        doc.Open()
        Dim image As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(ArquivoImagem)
        ' The rendered page image is stretched to fixed dimensions in points on the A4 page, so
        ' its aspect ratio is not preserved.
        image.ScaleAbsolute(494, 785)
        doc.Add(image)
        doc.Close()
        pdf.Close()

        ' Only "S" opens the PDF in the default viewer; any other value just leaves the file on
        ' disk.
        If Visualizar = "S" Then
            System.Diagnostics.Process.Start(Novopath)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as GerarBoleto, but the bank code is fixed at 104, the wallet is set to "01" and
    ''' the instructions use the Caixa type. It writes the same temp files and PDF path pattern.
    ''' </summary>
    Public Sub GerarBoletoCaixa(ByVal bloco As String, ByVal unidade As String, ByVal Codempresa As String, ByVal NumDoc As String, ByVal Visualizar As String)
        Boleto = oBoletos.ConsultarPorUnidade(bloco, unidade, NumDoc, Codempresa)
        If Boleto Is Nothing Then
            MsgBox("Boleto Não encontrado.", vbCritical)
            Exit Sub
        End If
        Empresa = oEmpresa.ConsultarPorCódigo(Codempresa)
        If Empresa Is Nothing Then
            MsgBox("Empresa Não Localizada.", vbCritical)
            Exit Sub
        End If
        If ws_tipoUnidade = "1" Then
            Unidades = OUnidade.ConsultarPorUnidade("0" & bloco, unidade, Codempresa)
        Else
            Unidades = OUnidade.ConsultarPorUnidade(bloco, "0" & unidade, Codempresa)
        End If
        If Unidades Is Nothing Then
            MsgBox("Unidade Não Localizada.", vbCritical)
            Exit Sub
        End If
        ' NumeroBoleto also names the PDF file, as in GerarBoleto.
        NumeroBoleto = Mid(NumDoc, 1, 8)
        Banco = Empresa.CodBanco
        Agencia = Empresa.Agencia
        dcAgencia = Empresa.dcAgencia
        Conta = Empresa.Conta
        dcConta = Empresa.dcConta
        Codcarteira = Empresa.carteira
        If Trim(Banco) = "" Or Trim(Agencia) = "" Or Trim(Conta) = "" Or Trim(dcConta) = "" Or Trim(Codcarteira) = "" Then
            MsgBox("Verificar Informações de Configuração do Boleto Padrão, Operação Cancelada.", vbCritical)
            Exit Sub
        End If


        ' Unlike GerarBoleto, CodBanco from the company is read and checked but never used as the
        ' bank code.
        Dim bb As New BoletoNet.BoletoBancario
        bb.CodigoBanco = 104
        bb.MostrarComprovanteEntrega = False
        Dim c As New BoletoNet.Cedente(Empresa.cnpj, Empresa.Nome, Agencia, Conta)
        c.ContaBancaria.Agencia = Agencia
        c.ContaBancaria.DigitoAgencia = ""
        c.ContaBancaria.Conta = Conta
        c.ContaBancaria.DigitoConta = dcConta
        c.CPFCNPJ = Empresa.cnpj
        c.Nome = Empresa.Nome
        ' The constructor receives "109", but the Carteira line below replaces it with "01" before
        ' the slip is rendered.
        Dim boleto1 As New BoletoNet.Boleto(Calcular.DataPagto.Text, Calcular.Total.Text, "109", NumeroBoleto, c, New BoletoNet.EspecieDocumento(104, 2))

        boleto1.Carteira = "01"

        boleto1.Especie = "R$"
        boleto1.Aceite = "SIM"
        boleto1.EspecieDocumento.Sigla = "DM"

        boleto1.NumeroDocumento = NumeroBoleto
        If Calcular.TxtDesconto.Text.Trim <> "" AndAlso Calcular.TxtDesconto.Text.Trim > 0 Then
            boleto1.ValorDesconto = FormatNumber(Calcular.TxtDesconto.Text, 2)
            boleto1.DataDesconto = Calcular.DataPagto.Text
        End If


        boleto1.Sacado = New BoletoNet.Sacado(Unidades.cpf, Unidades.Morador)
        boleto1.Sacado.Endereco.End = Unidades.Endereço
        boleto1.Sacado.Endereco.Bairro = Unidades.Bairro
        boleto1.Sacado.Endereco.Cidade = Unidades.Cidade
        boleto1.Sacado.Endereco.CEP = Unidades.Cep
        boleto1.Sacado.Endereco.UF = Unidades.Estado

        ' Instructions are built exactly as in GerarBoleto, one per form box.
        Dim Instrucao1 As New BoletoNet.Instrucao_Caixa
        With Instrucao1
            .Descricao &= Trim(Calcular.txtInstrução1.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao1)
        Dim Instrucao2 As New BoletoNet.Instrucao_Caixa
        With Instrucao2
            .Descricao &= Trim(Calcular.txtInstrução2.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao2)

        Dim Instrucao3 As New BoletoNet.Instrucao_Caixa
        With Instrucao3
            .Descricao &= Trim(Calcular.txtInstrução3.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao3)


        Dim Instrucao4 As New BoletoNet.Instrucao_Caixa
        With Instrucao4
            .Descricao &= Trim(Calcular.txtInstrução4.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao4)

        Dim Instrucao5 As New BoletoNet.Instrucao_Caixa
        With Instrucao5
            .Descricao &= Trim(Calcular.txtInstrução5.Text)

        End With
        boleto1.Instrucoes.Add(Instrucao5)

        bb.Boleto = boleto1
        bb.CodigoBanco = 104


        bb.GeraImagemCodigoBarras(boleto1)

        'Valida 
        Try
            bb.Boleto.Valida()
        Catch ex As Exception
            MsgBox("Erro ao Validar Boleto: " + Err.Description)

            Exit Sub
        End Try

        ' Gerando o HTML do Boleto
        Dim htmlboleto As New StringBuilder()
        htmlboleto.Append(bb.MontaHtml())
        '
        Dim path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Boleto.html")
        ' Same fixed temp path as GerarBoleto, so the two generators overwrite each other's HTML
        ' and bitmap.
        Dim file As New FileStream(path, FileMode.Create)

        ' Salvando o HTML

        Using file
            Dim sw As New StreamWriter(file, System.Text.Encoding.UTF8)
            sw.Write(htmlboleto.ToString)
            sw.Close()
            file.Close()
        End Using

        '
        ' Gerando PDF
        Dim Novopath As String = System.IO.Path.Combine(App_Path() + "\boletos\", NumeroBoleto + ".pdf")
        '
        Dim ArquivoImagem As String = GerarImagem(path)
        '
        Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 50, 10, 10, 0)
        ' iTextSharp.LGPLv2.Core leaves the file open when the document closes, so it is closed here.
        Dim pdf As New FileStream(Novopath, FileMode.Create)
        iTextSharp.text.pdf.PdfWriter.GetInstance(doc, pdf)
        doc.Open()
        Dim image As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(ArquivoImagem)
        image.ScaleAbsolute(494, 785)
        doc.Add(image)
        doc.Close()
        pdf.Close()

        If Visualizar = "S" Then
            System.Diagnostics.Process.Start(Novopath)
        End If

    End Sub
    ''' <summary>
    ''' Builds the message headers only: fixed sender, one recipient from emailStr, HTML body flag
    ''' and high priority. The caller adds the body or attachments before passing the message to
    ''' EnviarEmail.
    ''' </summary>
    Public Function PrepararEmail(Optional ByVal emailStr As String = "") As MailMessage
        '
        ' Aqui faremos a configuração básica do nosso e-mail
        '
        Dim mail As New MailMessage()

        ' Inicializando as configurações de endereços.
        Dim DeEndereco As New MailAddress("suporte@garmevio.example", "Nome DE")

        ' No caso de ‘Para e-mail’, utilizamos a variável emailStr
        mail.[To].Add(New MailAddress(emailStr))

        ' Configurando outras partes do endereço do email.
        mail.From = DeEndereco
        ' Fixed subject text, shared by every message this helper builds.
        mail.Subject = "Teste de envio de Boleto Bancário"
        mail.IsBodyHtml = True
        mail.Priority = MailPriority.High

        Return mail
    End Function

    ''' <summary>
    ''' Sends the message synchronously over SMTP with SSL and fixed credentials. Send blocks the
    ''' calling thread and any SmtpException reaches the caller unhandled.
    ''' </summary>
    Private Sub EnviarEmail(ByVal mail As MailMessage)
        '
        ' Configuramos o Cliente SMTP
        '
        Dim smtp As New SmtpClient()
        ' Especificamos o host
        smtp.Host = "smtp.gmail.com"
        ' Configuramos o Protocolos e Portas
        smtp.Port = 25
        smtp.EnableSsl = True

        ' Credenciais de acesso ao servidor SMTP
        Dim acesso As New System.Net.NetworkCredential("e-mail de acesso smtp", "senha")
        smtp.Credentials = acesso
        ' The timeout is 60000 ms, i.e. 60 seconds, for the whole Send call.
        smtp.DeliveryMethod = SmtpDeliveryMethod.Network

        ' Envio do email 
        smtp.Timeout = 60000
        '
        smtp.Send(mail)
    End Sub

    ''' <summary>
    ''' Converts the HTML file into a PDF in memory and returns it as a file download in the current
    ''' web response. It works only inside a web request, because it reads HttpContext.Current.
    ''' </summary>
    Private Sub CriarPDF(ByVal _boletoPathHTML As String)
        ' Cria a instância para gerar o PDF
        Dim pdfDoc As New iTextSharp.text.Document()

        ' Cria a instância que alocará nossos dados em memória
        Dim _memStream As New MemoryStream()

        ' Inicializamos o PDF
        Dim _writer As iTextSharp.text.pdf.PdfWriter
        ' The writer must be attached to the document before Open so that parsed content is
        ' written into _memStream.
        _writer = iTextSharp.text.pdf.PdfWriter.GetInstance(pdfDoc, _memStream)

        ' Lê nosso boleto em HTML
        Dim _html As New StringReader(LerHtml(_boletoPathHTML))

        ' Cria o parser de HTML
        Dim parser As New iTextSharp.text.html.simpleparser.HTMLWorker(pdfDoc)

        ' Prepara o conteúdo que devolveremos ao browser
        Dim _context As System.Web.HttpResponse = System.Web.HttpContext.Current.Response

        ' Abre o documento e inicializa as configurações 
        pdfDoc.Open()

        ' Inicializa a parser
        parser.Parse(_html)

        ' Fecha o documento
        pdfDoc.Close()

        ' Limpa qualquer dado do browser
        _context.Clear()

        ' Adicionamos algumas diretivas, em que será possível iniciar o download do arquivo
        _context.AddHeader("content-disposition", "attachment; filename=boleto.pdf")
        ' Headers are set after Clear, so no earlier output precedes the PDF.
        _context.ContentType = "application/pdf"
        _context.Buffer = True

        ' Escrevendo o PDF em buffer
        Dim _conteudo As Byte() = _memStream.ToArray()
        _context.OutputStream.Write(_conteudo, 0, _conteudo.Length)
        _context.OutputStream.Flush()

        ' Por final fechamos o documento, não podemos mais escrever nela.
        _context.End()

    End Sub

    ''' <summary>
    ''' Returns the file's full text, or a single space when the file does not exist, so callers
    ''' always receive a non-empty string.
    ''' </summary>
    Public Function LerHtml(ByVal _boletoPathHTML As String) As String
        '
        ' Verifica se o arquivo html do boleto existe
        '
        Dim _exists = My.Computer.FileSystem.FileExists(_boletoPathHTML)
        '
        ' Se o arquivo existir, leiamos todo o seu conteúdo joga na variável _html
        '
        Dim _html As String = " "
        If _exists Then
            _html = My.Computer.FileSystem.ReadAllText(_boletoPathHTML)
        End If
        '
        Return _html
    End Function

    ''' <summary>
    ''' Renders the HTML file to a bitmap at the same size in both pairs of dimensions, so no
    ''' downscaling occurs. It saves the bitmap to a fixed temp file, overwritten each call, and
    ''' returns that path.
    ''' </summary>
    Public Function GerarImagem(ByVal _boletoPathHTML As String) As String
        Dim height As Integer = 680
        Dim width As Integer = 1096
        Dim thumbheight As Integer = 680
        Dim thumbwidth As Integer = 1096

        ' Definimos um objeto bitmap para nossa imagem
        Dim szTemp As System.Drawing.Bitmap
        szTemp = ImagePDF.WebsiteThumbnailImageGenerator.GetWebSiteThumbnail(_boletoPathHTML, thumbheight, thumbwidth, height, width)

        ' Caminho do nosso arquivo de imagem
        Dim Novopath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Boleto.bmp")
        ' The bitmap is disposed only after it has been saved; callers read the image back from
        ' the returned path.
        szTemp.Save(Novopath)
        szTemp.Dispose()
        Return Novopath
    End Function


End Module
