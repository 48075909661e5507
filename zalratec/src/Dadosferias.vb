' Reads and writes vacation records in the ferias table on either MySQL or SQL Server, choosing
' the provider on each call from tipobase, where 2 selects MySQL and any other value selects SQL
' Server. Every method builds both connection and command pairs from the same connection string,
' stores its SQL in the shared strInstrucao field and then runs only the chosen branch. Queries
' return flat string lists with a fixed number of fields per row, so callers must read them by
' position. Failures become marker values such as "ERRO", "-1" or False, except in
' Localizarferias, which lets database errors reach the caller.
Imports MySqlConnector
Imports System.Data.SqlClient

Public Class Dadosferias

    ''' <summary>
    ''' Holds the SQL text of the most recent call. Each method assigns it before running, so its
    ''' value between calls is only what the last method left there.
    ''' </summary>
    Public strInstrucao As String

    Public Sub New()
        strInstrucao = String.Empty
    End Sub




    '#################################################################################
    '# Função Retorna dadosferias por codigo
    '#################################################################################
    Public Function Retornadadosferias(codigoferias As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim conSQL As SqlConnection = New SqlConnection(strConexao)
            ' These commands are built with the previous strInstrucao text, which is why each
            ' branch later reassigns CommandText before executing.
            Dim cmdSQL As SqlCommand = New SqlCommand(strInstrucao, conSQL)
            Dim conMy As MySqlConnection = New MySqlConnection(strConexao)
            Dim cmdMy As MySqlCommand = New MySqlCommand(strInstrucao, conMy)
            Dim Tabela As New DataTable
            Dim DS As New DataSet
            ' Realiza a Busca
            If codigoferias <> "" Then
                ' A Nothing code compares equal to "" in VB, so both Nothing and an empty string
                ' take the unfiltered branch and list every record.
                strInstrucao = "SELECT * FROM ferias WHERE codigo = @codigo"
            Else
                strInstrucao = "SELECT * FROM ferias"
            End If
            ' De onde busca ?
            Try
            ' The string "2" is converted for comparison with the Integer tipobase, so tipobase 2
            ' runs MySQL and 0, 1 or 3 run SQL Server.
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                ' The parameter is added even for the unfiltered query, where it has no
                ' placeholder. If() turns Nothing into an empty string so a value is always bound.
                cmdMy.Parameters.AddWithValue("@codigo", If(codigoferias, String.Empty))
                conMy.Open()
                Dim daSQL As New MySqlDataAdapter(cmdMy)
                daSQL.Fill(DS)
                ' Fill puts the result into a new table at index 0; the DataSet stays readable
                ' after the connection is closed.
                Tabela = DS.Tables(0)
                conMy.Close()

            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", If(codigoferias, String.Empty))
                conSQL.Open()
                Dim daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conSQL.Close()
            End If
            Finally
                ' Runs on success and failure alike; closing a connection that was never opened or
                ' is already closed is allowed by both providers.
                conMy.Close()
                conSQL.Close()
            End Try
            ' Monta Lista de Retorno
            Dim ListadadosUsuario As New List(Of String)
            ' Each row adds seven entries in a fixed order: codigo, codfuncionario, formatted
            ' inicio, formatted fim, obs, tipo and datacadastro. No rows gives an empty list.
            For Each rw As DataRow In Tabela.Rows
                ListadadosUsuario.Add(rw("codigo").ToString)
                ListadadosUsuario.Add(rw("codfuncionario").ToString)
                Dim inicio = rw("inicio").ToString
                Dim fim = rw("fim").ToString
                ' Treats the stored value as eight digits, two for day, two for month and four for
                ' year, and inserts slashes, so "12345678" becomes "12/34/5678". Shorter text
                ' yields shorter or empty pieces without raising an error.
                inicio = Mid(inicio, 1, 2) + "/" + Mid(inicio, 3, 2) + "/" + Mid(inicio, 5, 4)
                fim = Mid(fim, 1, 2) + "/" + Mid(fim, 3, 2) + "/" + Mid(fim, 5, 4)
                ListadadosUsuario.Add(inicio)
                ListadadosUsuario.Add(fim)
                ListadadosUsuario.Add(rw("obs").ToString)
                Dim tipo = rw("tipo").ToString
                ListadadosUsuario.Add(tipo)
                ListadadosUsuario.Add(rw("datacadastro").ToString)
                ' When a single code was asked for, only the first matching row is returned, so
                ' the list holds exactly seven entries.
                If codigoferias <> "" Then
                    Return ListadadosUsuario
                End If
            Next
            Return ListadadosUsuario
        Catch ex As Exception
            ' The error list holds three entries: the marker "ERRO", the error description and the
            ' error number converted to text.
            Dim MontaErro As New List(Of String)
            MontaErro.Add("ERRO")
            MontaErro.Add(Err.Description)
            MontaErro.Add(Err.Number)
            Return MontaErro
        End Try

    End Function

    ''' <summary>
    ''' Returns every vacation code, each formatted as eight digits. It returns a single
    ''' "NAOENCONTRADO" entry when the table is empty and a single entry starting with "ERRO" on
    ''' failure.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosferias(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim conSQL As New SqlConnection(strConexao)
            Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
            Dim conMy As New MySqlConnection(strConexao)
            Dim cmdMy As New MySqlCommand(strInstrucao, conMy)
            Dim Tabela As New DataTable
            Dim DS As New DataSet
            ' Realiza a Busca
            strInstrucao = "SELECT codigo FROM ferias"
            ' De onde busca ?
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                conMy.Open()
                Dim daSQL = New MySqlDataAdapter(cmdMy)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conMy.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim daSQL = New SqlDataAdapter(cmdSQL)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conSQL.Close()
            End If

            ' Retorno
            ' Não encontrou ferias
            If Tabela.Rows.Count = 0 Then
                ' Callers can tell this marker from a code because codes are always digit strings.
                Dim MontaErro As New List(Of String)
                MontaErro.Add("NAOENCONTRADO")
                Return MontaErro
            End If
            ' Montou lista de retorno
            Dim ListadadosUsuario As New List(Of String)
            Dim DadoCodigoferias As String
            For Each rw As DataRow In Tabela.Rows
                DadoCodigoferias = rw("codigo").ToString
                ' Int truncates the stored code and the format pads to eight digits, so 42 becomes
                ' "00000042". A non-numeric code raises an error and the whole call returns the
                ' error entry.
                ListadadosUsuario.Add(Format(Int(DadoCodigoferias), "0000000#"))
            Next
            Return ListadadosUsuario
        Catch ex As Exception
            Dim MontaErro As New List(Of String)
            ' Unlike Retornadadosferias, the number and description are joined into one entry, as
            ' in "ERRO5 - message".
            MontaErro.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return MontaErro
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every column of the record whose codigo matches ferias.codigo. It returns "1"
    ''' when the statement runs, even if no row matched, or an "ERRO:" message with the first 100
    ''' characters of the description.
    ''' </summary>
    Public Function Atualizarferias(ferias As feriasObj, tipobase As Integer, strConexao As String) As String

        Dim conSQL As New SqlConnection(strConexao)
        Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
        Dim conMy As New MySqlConnection(strConexao)
        Dim cmdMy As New MySqlCommand(strInstrucao, conMy)
        Try
            ' The WHERE uses codigo, so codigo itself is never changed by an update.
            strInstrucao = "UPDATE ferias SET codfuncionario = @codfuncionario , inicio = @inicio , fim = @fim , obs = @obs ,  tipo = @tipo , datacadastro = @datacadastro  Where codigo = @codigo"

            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                ' Adicionando Valores 
                cmdMy.Parameters.AddWithValue("@codigo", ferias.codigo)
                cmdMy.Parameters.AddWithValue("@codfuncionario", ferias.codfuncionario)
                cmdMy.Parameters.AddWithValue("@inicio", ferias.inicio)
                cmdMy.Parameters.AddWithValue("@fim", ferias.fim)
                cmdMy.Parameters.AddWithValue("@obs", ferias.obs)
                cmdMy.Parameters.AddWithValue("@tipo", ferias.tipo)
                cmdMy.Parameters.AddWithValue("@datacadastro", ferias.datacadastro)
                ' abre e executa comando 
                conMy.Open()
                cmdMy.ExecuteNonQuery()
                conMy.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                ' Adicionando Valores 
                cmdSQL.Parameters.AddWithValue("@codigo", ferias.codigo)
                cmdSQL.Parameters.AddWithValue("@codfuncionario", ferias.codfuncionario)
                cmdSQL.Parameters.AddWithValue("@inicio", ferias.inicio)
                cmdSQL.Parameters.AddWithValue("@fim", ferias.fim)
                cmdSQL.Parameters.AddWithValue("@obs", ferias.obs)
                cmdSQL.Parameters.AddWithValue("@tipo", ferias.tipo)
                cmdSQL.Parameters.AddWithValue("@datacadastro", ferias.datacadastro)
                ' abre e executa comando 
                conSQL.Open()
                cmdSQL.ExecuteNonQuery()
                conSQL.Close()
            End If
            Return "1"
        Catch ex As Exception
            Dim tx As String
            tx = Err.Description
            ' Mid caps the description at 100 characters so the message stays short.
            Return "ERRO: Atualizando Usuário: " + Mid(tx, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Deletes by code and returns True whenever the statement runs without error, whether or not a
    ''' row existed, and False on any exception.
    ''' </summary>
    Public Function Excluirferia(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim conSQL As New SqlConnection(strConexao)
        Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
        Dim conMy As New MySqlConnection(strConexao)
        Dim cmdMy As New MySqlCommand(strInstrucao, conMy)
        ' Set before the Try, unlike the other methods, but the commands still take the text
        ' through CommandText in each branch.
        strInstrucao = "DELETE FROM ferias WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                cmdMy.Parameters.AddWithValue("@codigo", codigo)
                conMy.Open()
                cmdMy.ExecuteNonQuery()
                conMy.Close()
                Return True
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", codigo)
                conSQL.Open()
                cmdSQL.ExecuteNonQuery()
                conSQL.Close()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '#################################################################################
    '# Função Grava ferias
    '#################################################################################
    Public Function Gravarferias(ferias As feriasObj, tipobase As Integer, strConexao As String, codigousuario As String, nomeusuario As String) As String

        Dim conSQL As New SqlConnection(strConexao)
        Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
        Dim conMy As New MySqlConnection(strConexao)
        Dim cmdMy As New MySqlCommand(strInstrucao, conMy)

        ' The INSERT lists no column names, so its nine values must match the table's column
        ' order: codigo, codfuncionario, inicio, fim, obs, tipo, datacadastro, codusuario and
        ' hash.
        Try
            ' Gravando ferias
            strInstrucao = "INSERT INTO ferias VALUES(@codigo, " _
                                                & " @codfuncionario," _
                                                & " @inicio ," _
                                                & "@fim , " _
                                                & "@obs ," _
                                                & "@tipo , " _
                                                & "@datacadastro, " _
                                                & "@codusuario, @hash  )"
            ' Complementando Observação
            ferias.obs = ferias.obs + vbCrLf + "Lançada pelo Usuário: " + codigousuario + " - " + nomeusuario

            ' Cripotografando Hash
            Dim strhash As String
            ' The line above appends the user line to the caller's own feriasObj, because objects
            ' are passed by reference, so saving the same object twice adds it twice. The hash
            ' input concatenates employee, dates and user, so codfuncionario 7, inicio "a", fim
            ' "b" and user "3" give "7[a|b]3" before encryption.
            strhash = Criptografia.Crypto.Encrypt(ferias.codfuncionario.ToString + "[" + ferias.inicio + "|" + ferias.fim + "]" + codigousuario, "CHAVE_PLACEHOLDER")

            ' Executando 
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                ' Parameters are bound by name, so their order here does not have to follow the
                ' VALUES list.
                cmdMy.Parameters.AddWithValue("@codigo", ferias.codigo)
                cmdMy.Parameters.AddWithValue("@codfuncionario", ferias.codfuncionario)
                cmdMy.Parameters.AddWithValue("@inicio", ferias.inicio)
                cmdMy.Parameters.AddWithValue("@fim", ferias.fim)
                cmdMy.Parameters.AddWithValue("@obs", ferias.obs)
                cmdMy.Parameters.AddWithValue("@tipo", ferias.tipo)
                cmdMy.Parameters.AddWithValue("@datacadastro", ferias.datacadastro)
                ' The user code and hash come from this method's parameter and computed value, not
                ' from the codusuario and hash fields of feriasObj.
                cmdMy.Parameters.AddWithValue("@codusuario", codigousuario)
                cmdMy.Parameters.AddWithValue("@hash", strhash)
                conMy.Open()
                cmdMy.ExecuteNonQuery()
                conMy.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", ferias.codigo)
                cmdSQL.Parameters.AddWithValue("@codfuncionario", ferias.codfuncionario)
                cmdSQL.Parameters.AddWithValue("@inicio", ferias.inicio)
                cmdSQL.Parameters.AddWithValue("@fim", ferias.fim)
                cmdSQL.Parameters.AddWithValue("@obs", ferias.obs)
                cmdSQL.Parameters.AddWithValue("@tipo", ferias.tipo)
                cmdSQL.Parameters.AddWithValue("@datacadastro", ferias.datacadastro)
                cmdSQL.Parameters.AddWithValue("@codusuario", codigousuario)
                cmdSQL.Parameters.AddWithValue("@hash", strhash)
                conSQL.Open()
                cmdSQL.ExecuteNonQuery()
                conSQL.Close()
            End If
            Return "1"
        Catch ex As Exception
            Dim tx As String
            tx = Err.Description
            Return "ERRO: Não foi possível SALVAR férias! " + Mid(Err.Description, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest stored code, 0 when the table is empty and -1 on failure.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoferias(tipobase As Integer, strConexao As String) As Integer

        Dim Tabela As New DataTable
        Dim DS As New DataSet
        Dim conSQL As New SqlConnection(strConexao)
        Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
        Dim conMy As New MySqlConnection(strConexao)
        Dim cmdMy As New MySqlCommand(strInstrucao, conMy)

        Try
            ' Realiza a Busca
            strInstrucao = "SELECT max(codigo) FROM ferias"
            ' MAX over an empty table still yields one row holding NULL, which the loop below
            ' turns into 0.
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                conMy.Open()
                Dim daMY As New MySqlDataAdapter(cmdMy)
                daMY.Fill(DS)
                Tabela = DS.Tables(0)
                conMy.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conSQL.Close()
            End If

            For Each rw As DataRow In Tabela.Rows
                ' DBNull converts to an empty string, so the NULL from an empty table returns 0
                ' rather than failing in Convert.
                If rw(0).ToString = "" Then Return 0
                Return Convert.ToInt32(rw(0).ToString)
            Next
            ' The string "-1" is converted to the Integer return type; it is reached only if the
            ' query returns no row at all.
            Return "-1"
        Catch ex As Exception
            Dim Retorno As String
            Retorno = Err.Description & " " & Err.Number
            ' The error text is built but not returned; callers see only -1.
            Return "-1"
        End Try

    End Function

    '#################################################################################
    '# Função verifica se codigo de ferias existe
    '#################################################################################
    Public Function verificasecodigoferiasexiste(codigoferias As String, tipobase As Integer, strConexao As String) As String

        Dim Tabela As New DataTable
        Dim DS As New DataSet
        Dim conSQL As New SqlConnection(strConexao)
        Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
        Dim conMy As New MySqlConnection(strConexao)
        Dim cmdMy As New MySqlCommand(strInstrucao, conMy)

        Try
            ' Realiza a Busca
            strInstrucao = "SELECT * FROM ferias where codigo = @codigo"
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                cmdMy.Parameters.AddWithValue("@codigo", If(codigoferias, String.Empty))
                conMy.Open()
                Dim daSQL As New MySqlDataAdapter(cmdMy)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conMy.Close()

            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", If(codigoferias, String.Empty))
                conSQL.Open()
                Dim daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conSQL.Close()
            End If
            ' Only the row count matters here; the selected columns are never read.
            If Tabela.Rows.Count = 0 Then Return "0"

            Return "1"
        Catch ex As Exception
            Dim tx As String
            tx = Err.Description
            Return "ERRO: " + Mid(tx, 1, 100)
        End Try

    End Function

    '#################################################################################
    '# Função Retorna dadosferias por funcionario
    '#################################################################################
    Public Function Retornadadosferiasporfuncionario(codigofuncionario As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim conSQL As SqlConnection = New SqlConnection(strConexao)
            Dim cmdSQL As SqlCommand = New SqlCommand(strInstrucao, conSQL)
            Dim conMy As MySqlConnection = New MySqlConnection(strConexao)
            Dim cmdMy As MySqlCommand = New MySqlCommand(strInstrucao, conMy)
            Dim Tabela As New DataTable
            Dim DS As New DataSet
            ' Realiza a Busca
            strInstrucao = "SELECT * FROM ferias WHERE codfuncionario = @codfuncionario"

            ' De onde busca ?
            If tipobase = "2" Then
                cmdMy.CommandText = strInstrucao
                cmdMy.Connection = conMy
                ' The employee code is bound as a string parameter, and If() replaces Nothing with
                ' an empty string.
                cmdMy.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, String.Empty))
                conMy.Open()
                Dim daSQL As New MySqlDataAdapter(cmdMy)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conMy.Close()

            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, String.Empty))
                conSQL.Open()
                Dim daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(DS)
                Tabela = DS.Tables(0)
                conSQL.Close()
            End If

            ' Monta Lista de Retorno
            Dim ListadadosUsuario As New List(Of String)
            ' Unlike Retornadadosferias, this loop never stops early, so the list grows by seven
            ' entries for each matching row.
            For Each rw As DataRow In Tabela.Rows
                ListadadosUsuario.Add(rw("codigo").ToString)
                ListadadosUsuario.Add(rw("codfuncionario").ToString)
                Dim inicio = rw("inicio").ToString
                Dim fim = rw("fim").ToString
                inicio = Mid(inicio, 1, 2) + "/" + Mid(inicio, 3, 2) + "/" + Mid(inicio, 5, 4)
                fim = Mid(fim, 1, 2) + "/" + Mid(fim, 3, 2) + "/" + Mid(fim, 5, 4)
                ListadadosUsuario.Add(inicio)
                ListadadosUsuario.Add(fim)
                ListadadosUsuario.Add(rw("obs").ToString)
                Dim tipo = rw("tipo").ToString
                ListadadosUsuario.Add(tipo)
                ListadadosUsuario.Add(rw("datacadastro").ToString)
            Next
            Return ListadadosUsuario
        Catch ex As Exception
            ' The same three-entry layout as Retornadadosferias, so callers can check the first
            ' entry for "ERRO" in the same way.
            Dim MontaErro As New List(Of String)
            MontaErro.Add("ERRO")
            MontaErro.Add(Err.Description)
            MontaErro.Add(Err.Number)
            Return MontaErro
        End Try

    End Function

    '#################################################################################
    '# Função Localiza ferias - vários retornos 
    ' obs 0
    ' codigo 1
    ' codfuncionario 2
    ' inicio 3
    '#################################################################################
    Public Function Localizarferias(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String, somenteativos As Boolean) As List(Of String)

        Dim nova As New Dadosferias
        Dim DS As New DataSet
        Dim Tabela As New DataTable
        Dim conSQL As New SqlConnection(strConexao)
        Dim cmdSQL As New SqlCommand(strInstrucao, conSQL)
        Dim conMy As New MySqlConnection(strConexao)
        Dim cmdMy As New MySqlCommand(strInstrucao, conMy)

        ' Verifica Tipo Busca
        Dim ListadadosUsuario As New List(Of String)
        ' Bound as a parameter rather than pasted into the SQL; a Nothing search text becomes
        ' empty, which with the LIKE wildcards matches every row.
        Dim valorbusca As String = If(strbusca, String.Empty)
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT * FROM ferias where obs like @busca"
                ' Wrapping in % makes the search match the text anywhere in obs, so "abc" matches
                ' "xxabcxx".
                valorbusca = "%" & valorbusca & "%"
            Case 1
                ' Código a busca tem que ser inteiro
                If Not IsNumeric(strbusca) Then
                    ' IsNumeric rejects the text before any query runs, so no connection is opened
                    ' for a bad code.
                    ListadadosUsuario.Add("ERRO")
                    ListadadosUsuario.Add("Busca por Código deve ser Numérica")
                    Return ListadadosUsuario
                End If
                strInstrucao = "SELECT * FROM ferias where codigo = @busca"
            Case 2
                strInstrucao = "SELECT * FROM ferias where codfuncionario = @busca"
            Case 3
                ' inicio is matched as text, so a partial digit string finds any start value that
                ' contains it.
                strInstrucao = "SELECT * FROM ferias where inicio like @busca"
                valorbusca = "%" & valorbusca & "%"
            Case 4
            Case 5
                ' somente ativo
        End Select
        ' só ativos: a tabela ferias não tem coluna ativo, então somenteativos não restringe a busca

        ' Buscando na Base correta , MySql ou SQLSvr

        Try
        ' There is no Catch here, so connection or SQL errors propagate to the caller after
        ' Finally closes both connections.
        If tipobase = "2" Then
            cmdMy.CommandText = strInstrucao
            cmdMy.Connection = conMy
            cmdMy.Parameters.AddWithValue("@busca", valorbusca)
            conMy.Open()
            Dim daSQL As New MySqlDataAdapter(cmdMy)
            daSQL.Fill(DS)
            Tabela = DS.Tables(0)
            conMy.Close()

        Else
            cmdSQL.CommandText = strInstrucao
            cmdSQL.Connection = conSQL
            cmdSQL.Parameters.AddWithValue("@busca", valorbusca)
            conSQL.Open()
            Dim daSQL As New SqlDataAdapter(cmdSQL)
            daSQL.Fill(DS)
            Tabela = DS.Tables(0)
            conSQL.Close()
        End If
        Finally
            conMy.Close()
            conSQL.Close()
        End Try

        ' Monta Lista de Retorno

        For Each rw As DataRow In Tabela.Rows
            ' The entries follow the header order, obs, codigo, codfuncionario and inicio, and
            ' inicio is left in its stored form without slashes.
            ListadadosUsuario.Add(rw("obs").ToString)
            ListadadosUsuario.Add(rw("codigo").ToString)
            ListadadosUsuario.Add(rw("codfuncionario").ToString)
            ListadadosUsuario.Add(rw("inicio").ToString)


        Next
        Return ListadadosUsuario

    End Function

    ''' <summary>
    ''' Carries one vacation record between callers and Dadosferias. Gravarferias and
    ''' Atualizarferias bind its fields to parameters one to one.
    ''' </summary>
    Public Class feriasObj
        ' Este Objeto passara os dados das ferias para a Classe
        Public codigo As Integer
        Public codfuncionario As String
        Public inicio As String
        Public fim As String
        Public obs As String
        Public tipo As String
        Public datacadastro As String
        Public codusuario As String   ' Código Usuário Logado 
        Public hash As String   'Hash de Controle 

        ''' <summary>
        ''' Starts every field at 0 or an empty string so the string concatenations in Gravarferias
        ''' never meet Nothing for fields left unset.
        ''' </summary>
        Public Sub New()
            codigo = 0
            codfuncionario = String.Empty
            inicio = String.Empty
            fim = String.Empty
            obs = String.Empty
            tipo = String.Empty
            datacadastro = String.Empty
            codusuario = String.Empty
            hash = String.Empty
        End Sub


    End Class

End Class
