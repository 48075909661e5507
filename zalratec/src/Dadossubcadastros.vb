Imports System.Data.SqlClient
Imports MySqlConnector

''' <summary>
''' Reads and writes rows of the subcadastros table, plus two lot and number columns of the empresas
''' table, on either MySQL or SQL Server. Every method builds both a SqlClient and a MySqlConnector
''' connection from the same connection string, then opens only the MySQL one when tipobase is 2 and
''' the SQL Server one otherwise. Each call overwrites the shared strInstrucao field with its own
''' SQL before running it, so the field holds the text of the last call made. Failures come back in
''' the return value rather than as exceptions: "1" or True for success, "ERRO" text, a list headed
''' by "ERRO", Nothing, or -1, depending on the method. Localizarsubcadastros and
''' Retornaultimoloterps are the only ones that let exceptions reach the caller.
''' </summary>
Public Class Dadossubcadastros

    ''' <summary>
    ''' Every method overwrites this field. Commands are created with whatever text it held
    ''' beforehand, but CommandText is always reassigned to the new SQL before execution, so the
    ''' earlier text never runs.
    ''' </summary>
    Public strInstrucao As String
    Sub New()
        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Carries one subcadastros row between callers and the write methods. Its five fields map one
    ''' to one onto the codigo, tipo, descricao, valor and valor2 parameters.
    ''' </summary>
    Class subcadastrosObj
        Public codigo As Integer
        Public tipo As Integer
        Public descricao As String
        Public valor As String
        Public valor2 As String

        ''' <summary>
        ''' Defaults are 0 and empty strings, so a fresh object written as is stores codigo 0 with
        ''' blank text.
        ''' </summary>
        Sub New()
            codigo = 0
            tipo = 0
            descricao = String.Empty
            valor = String.Empty
            valor2 = String.Empty
        End Sub
    End Class

    ''' <summary>
    ''' Updates the row whose codigo matches subcadastros.codigo, rewriting the other four columns.
    ''' Returns "1" when the statement runs, even if no row matched. On failure it returns "ERRO:
    ''' Atualizando SubCadastro: " plus at most the first 100 characters of the error text.
    ''' </summary>
    Public Function Atualizarsubcadastros(ByVal subcadastros As subcadastrosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String


        ' Both connection objects are built from the same string, but only the one chosen by
        ' tipobase is opened.
        Dim conn As SqlConnection = New SqlConnection(strConexao)
        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)


        Try
            strInstrucao = "UPDATE subcadastros SET tipo = @tipo , descricao = @descricao , valor = @valor , valor2 = @valor2   " & _
                "Where codigo = @codigo"
            ' A tipobase of 2 selects MySQL. Any other value falls through to the SQL Server path
            ' below.
            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                objcmd2.Parameters.AddWithValue("@codigo", subcadastros.codigo)
                objcmd2.Parameters.AddWithValue("@tipo", subcadastros.tipo)
                objcmd2.Parameters.AddWithValue("@descricao", subcadastros.descricao)
                objcmd2.Parameters.AddWithValue("@valor", subcadastros.valor)
                objcmd2.Parameters.AddWithValue("@valor2", subcadastros.valor2)

                conn2.Open()
                objcmd2.ExecuteNonQuery()
                conn2.Close()
                ' Exit Function still passes through the Finally block, which closes both
                ' connections.
                Atualizarsubcadastros = "1"
                Exit Function
            End If

            ' SQL Server path, reached for every tipobase other than 2. It mirrors the MySQL block
            ' above with SqlClient types.
            objCmd.CommandText = strInstrucao
            objCmd.Connection = conn

            objCmd.Parameters.AddWithValue("@codigo", subcadastros.codigo)
            objCmd.Parameters.AddWithValue("@tipo", subcadastros.tipo)
            objCmd.Parameters.AddWithValue("@descricao", subcadastros.descricao)
            objCmd.Parameters.AddWithValue("@valor", subcadastros.valor)
            objCmd.Parameters.AddWithValue("@valor2", subcadastros.valor2)

            conn.Open()
            objCmd.ExecuteNonQuery()
            conn.Close()
            Atualizarsubcadastros = "1"
        Catch ex As Exception
            Dim ErrMsg As String = Err.Description
            ' Mid(ErrMsg, 1, 100) keeps the message to at most 100 characters. A 250 character
            ' error yields the prefix plus its first 100 characters.
            Atualizarsubcadastros = "ERRO: Atualizando SubCadastro: " & Mid(ErrMsg, 1, 100)
        Finally
            ' Runs on success, on failure and after Exit Function. Closing a connection that was
            ' never opened does nothing here.
            conn.Close()
            conn2.Close()
        End Try


    End Function


    ''' <summary>
    ''' Returns a DataTable with only codigo and descricao for every row, in whatever order the
    ''' server gives. Returns Nothing on any failure, so callers must check for Nothing before using
    ''' the table.
    ''' </summary>
    Public Function Consultarsubcadastros(tipobase As Integer, strConexao As String) As DataTable

        Dim conn As SqlConnection = New SqlConnection(strConexao)


        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)


        Dim dt As New DataTable
        Dim ds1 As New DataSet

        Try
            strInstrucao = "SELECT codigo, descricao FROM subcadastros"
            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                ' Fill with a plain SELECT creates a single table, so Tables(0) is the result even
                ' when it has no rows.
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If

            Consultarsubcadastros = dt
        Catch ex As Exception
            Dim ErrMsg As String = Err.Description
            Consultarsubcadastros = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Deletes by codigo and returns True whenever the statement runs without error. The affected
    ''' row count is ignored, so a codigo that does not exist also yields True. Any failure yields
    ''' False.
    ''' </summary>
    Public Function Excluirsubcadastros(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim conn As SqlConnection = New SqlConnection(strConexao)


        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)

        Try
            strInstrucao = "DELETE FROM subcadastros WHERE codigo = @codigo"

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                objcmd2.Parameters.AddWithValue("@codigo", codigo)
                conn2.Open()
                objcmd2.ExecuteNonQuery()
                conn2.close()

            Else

                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                objCmd.Parameters.AddWithValue("@codigo", codigo)

                conn.Open()
                objCmd.ExecuteNonQuery()
                conn.Close()

            End If
            Excluirsubcadastros = True
        Catch ex As Exception
            Excluirsubcadastros = False
        End Try

    End Function

    ''' <summary>
    ''' Inserts one row and returns "1", or an "ERRO: Não foi possível SALVAR Subcadastro! " message
    ''' with up to 100 characters of the error. Callers supply codigo themselves, for example from
    ''' RetornaMaiorcodigoCadastradoSubcadastros plus one.
    ''' </summary>
    Public Function Gravarsubcadastros(subcadastros As subcadastrosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim conn As SqlConnection = New SqlConnection(strConexao)


        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)


        Try
            ' No column list is given, so the values bind by position: the table must have exactly
            ' these five columns in the order codigo, tipo, descricao, valor, valor2.
            strInstrucao = "INSERT INTO subcadastros VALUES(@codigo, @tipo, @descricao, @valor , @valor2)"

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                objcmd2.Parameters.AddWithValue("@codigo", subcadastros.codigo)
                objcmd2.Parameters.AddWithValue("@tipo", subcadastros.tipo)
                objcmd2.Parameters.AddWithValue("@descricao", subcadastros.descricao)
                objcmd2.Parameters.AddWithValue("@valor", subcadastros.valor)
                objcmd2.Parameters.AddWithValue("@valor2", subcadastros.valor2)

                conn2.Open()
                objcmd2.ExecuteNonQuery()
                conn2.close()
                Gravarsubcadastros = "1"
                Exit Function
            End If


            objCmd.CommandText = strInstrucao
            objCmd.Connection = conn

            objCmd.Parameters.AddWithValue("@codigo", subcadastros.codigo)
            objCmd.Parameters.AddWithValue("@tipo", subcadastros.tipo)
            objCmd.Parameters.AddWithValue("@descricao", subcadastros.descricao)
            objCmd.Parameters.AddWithValue("@valor", subcadastros.valor)
            objCmd.Parameters.AddWithValue("@valor2", subcadastros.valor2)

            conn.Open()
            objCmd.ExecuteNonQuery()
            conn.Close()
            Gravarsubcadastros = "1"
        Catch ex As Exception
            Dim ErrMsg As String = Err.Description
            Gravarsubcadastros = "ERRO: Não foi possível SALVAR Subcadastro! " & Mid(Err.Description, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Reports whether a codigo exists: "0" when the query returns no rows, "1" when it returns at
    ''' least one, and "ERRO: " plus up to 100 characters of the message on failure. The code
    ''' arrives as a string and is passed to the parameter unchanged.
    ''' </summary>
    Public Function verificasecodigosubcadastrosexiste(ByVal codigosubcadastros As String, tipobase As Integer, strConexao As String) As String
        Dim dt As New DataTable
        Dim ds1 As New DataSet
        Dim conn As SqlConnection = New SqlConnection(strConexao)
        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)
        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)

        Try
            strInstrucao = "SELECT * FROM subcadastros where codigo = @codigo"

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2
                objcmd2.Parameters.AddWithValue("@codigo", codigosubcadastros)
                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn
                objCmd.Parameters.AddWithValue("@codigo", codigosubcadastros)
                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If

            ' Only the row count matters, so SELECT * fetches columns that are never read.
            Dim linhas As Integer = dt.Rows.Count
            If linhas = 0 Then
                verificasecodigosubcadastrosexiste = "0"
                Exit Function
            End If

            verificasecodigosubcadastrosexiste = "1"
        Catch ex As Exception

            Dim ErrMsg As String = Err.Description
            verificasecodigosubcadastrosexiste = "ERRO: " & Mid(ErrMsg, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Lists every row of one tipo as display strings. Unlike most methods here, tipobase is a
    ''' String. On failure the list is "ERRO", the error description and the error number instead.
    ''' </summary>
    Public Function Retornalistasubcadastros(tipo As Integer, tipobase As String, ByVal strConexao As String, ByVal codigonafrente As Boolean, ByVal incluicodigo As Boolean) As List(Of String)
        Try


            Dim conn As SqlConnection = New SqlConnection(strConexao)
            Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


            Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
            Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
            Dim dt As New DataTable
            Dim ds1 As New DataSet

            ' tipo is placed directly into the SQL text inside quotes rather than bound as a
            ' parameter. With tipo 3 the text ends in where tipo = '3'.
            strInstrucao = "SELECT * FROM subcadastros where tipo = '" & tipo & "'"

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If

            Dim NovaLista As New List(Of String)
            For Each linha As DataRow In dt.Rows

                ' Output format per row, for codigo 7 and descricao Azul: "7 - Azul" when both
                ' flags are True, "Azul - 7" when only incluicodigo is True, and "Azul" when
                ' incluicodigo is False.
                If incluicodigo = True Then
                    If codigonafrente = True Then
                        NovaLista.Add(linha("codigo").ToString() & " - " & linha("descricao").ToString())
                    Else
                        NovaLista.Add(linha("descricao").ToString() & " - " & linha("codigo").ToString())
                    End If

                Else
                    NovaLista.Add(linha("descricao").ToString())
                End If

            Next

            Retornalistasubcadastros = NovaLista
        Catch ex As Exception
            Dim NovaLista As New List(Of String)
            NovaLista.Add("ERRO")
            NovaLista.Add(Err.Description)
            ' Err.Number is an Integer, so it is turned into a string when added to the list of
            ' strings.
            NovaLista.Add(Err.Number)

            Retornalistasubcadastros = NovaLista
        End Try

    End Function
    ''' <summary>
    ''' Returns the five columns of the matching rows as one flat list, five entries per row in the
    ''' order codigo, tipo, descricao, valor, valor2. Row n therefore starts at index 5*n. Errors
    ''' produce the three-entry "ERRO" list.
    ''' </summary>
    Public Function Retornadadossubcadastros(codigosubcadastro As String, tipo As Integer, tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try


            Dim conn As SqlConnection = New SqlConnection(strConexao)
            Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)

            Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
            Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
            Dim dt As New DataTable
            Dim ds1 As New DataSet


            ' An empty codigosubcadastro selects every row of the given tipo. Otherwise the lookup
            ' is by codigo alone and tipo is ignored.
            If codigosubcadastro = "" Then
                strInstrucao = "SELECT * FROM subcadastros WHERE tipo ='" & tipo & "'"
            Else
                strInstrucao = "SELECT * FROM subcadastros where codigo = @codigo"
                ' The parameter is added to both commands before the database type is known, so
                ' whichever one runs already has it.
                objCmd.Parameters.AddWithValue("@codigo", codigosubcadastro)
                objcmd2.Parameters.AddWithValue("@codigo", codigosubcadastro)
            End If

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If

            Dim NovaLista As New List(Of String)
            For Each linha As DataRow In dt.Rows

                NovaLista.Add(linha("codigo").ToString())
                NovaLista.Add(linha("tipo").ToString())
                NovaLista.Add(linha("descricao").ToString())
                NovaLista.Add(linha("valor").ToString())
                NovaLista.Add(linha("valor2").ToString())

            Next

            Retornadadossubcadastros = NovaLista
        Catch ex As Exception
            Dim NovaLista As New List(Of String)
            NovaLista.Add("ERRO")
            NovaLista.Add(Err.Description)
            NovaLista.Add(Err.Number)

            Retornadadossubcadastros = NovaLista
        End Try

    End Function
    ''' <summary>
    ''' Produces nine strings per subcadastros row, laid out like a person record: codigo, nome,
    ''' datacadastro, ativo, nascimento, codexterno, cpf, expiracao and pass. Every row of the table
    ''' is included. Errors produce the three-entry "ERRO" list.
    ''' </summary>
    Public Function Retornadadostodosossubcadastrosativos(tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As SqlConnection = New SqlConnection(strConexao)
            Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)

            Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
            Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
            Dim dt As New DataTable
            Dim ds1 As New DataSet


            ' subcadastros has no ativo column, so every row is listed as active. It has no nome
            ' either: descricao is read in its place, and datacadastro, nascimento, codexterno,
            ' cpf, expiracao and pass, which it has no column for, come back empty.
            strInstrucao = "SELECT *, descricao AS nome, '' AS datacadastro, 1 AS ativo, '' AS nascimento, '' AS codexterno, '' AS cpf, '' AS expiracao, '' AS pass FROM subcadastros"

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If

            Dim cpf As String

            Dim NovaLista As New List(Of String)
            For Each linha As DataRow In dt.Rows

                NovaLista.Add(linha("codigo").ToString())
                NovaLista.Add(linha("nome").ToString())
                NovaLista.Add(linha("datacadastro").ToString())
                ' Any ativo value other than the text "0" is reported as "1".
                If linha("ativo").ToString() <> "0" Then
                    NovaLista.Add("1")
                Else
                    NovaLista.Add("0")
                End If

                NovaLista.Add(linha("nascimento").ToString())
                NovaLista.Add(linha("codexterno").ToString())
                NovaLista.Add(linha("cpf").ToString())
                ' Slashes are stripped from expiracao, so a value such as 12/30 would become 1230.
                NovaLista.Add(linha("expiracao").ToString().Replace("/", ""))

                cpf = linha("pass").ToString()
                NovaLista.Add(linha("pass").ToString())

            Next

            Retornadadostodosossubcadastrosativos = NovaLista
        Catch ex As Exception
            Dim NovaLista As New List(Of String)
            NovaLista.Add("ERRO")
            NovaLista.Add(Err.Description)
            NovaLista.Add(Err.Number)

            Retornadadostodosossubcadastrosativos = NovaLista
        End Try

    End Function

    ''' <summary>
    ''' Searches subcadastros and returns three strings per match: descricao, codigo, tipo.
    ''' tipobusca 0 searches by text and 1 searches by numeric codigo. Any other value, including 3
    ''' and 4, returns the two-entry list "ERRO", "Tipo de busca inválido". There is no Catch here,
    ''' so database errors reach the caller after the Finally block closes both connections.
    ''' </summary>
    Public Function Localizarsubcadastros(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim ObjDadossubcadastros As New Dadossubcadastros
        Dim dsdado As New DataSet
        Dim dt As New DataTable

        Dim conn As SqlConnection = New SqlConnection(strConexao)
        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)

        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
        Dim NovaLista As New List(Of String)

        ' Starting from empty is what lets the check after the Select detect a tipobusca with no
        ' query.
        strInstrucao = String.Empty
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT * FROM subcadastros where descricao like @strbusca"
                ' The search term is wrapped in wildcards for a contains match: abc becomes %abc%,
                ' which matches any descricao with abc anywhere in it.
                objCmd.Parameters.AddWithValue("@strbusca", "%" & strbusca & "%")
                objcmd2.Parameters.AddWithValue("@strbusca", "%" & strbusca & "%")
            Case 1
                ' A non-numeric code is rejected before any connection is opened. For example, 12a
                ' returns "ERRO", "Busca por Código deve ser Numérica".
                If Not IsNumeric(strbusca) Then
                    NovaLista.Add("ERRO")
                    NovaLista.Add("Busca por Código deve ser Numérica")
                    Return NovaLista
                End If

                strInstrucao = "SELECT * FROM subcadastros where codigo = @strbusca"
                objCmd.Parameters.AddWithValue("@strbusca", strbusca)
                objcmd2.Parameters.AddWithValue("@strbusca", strbusca)
            ' Cases 3 and 4 set no SQL, so they end up in the invalid-search branch below, the
            ' same as any unlisted value.
            Case 3
            Case 4
        End Select

        If strInstrucao = String.Empty Then
            NovaLista.Add("ERRO")
            NovaLista.Add("Tipo de busca inválido")
            Return NovaLista
        End If


        Try
        If tipobase = "2" Then
            objcmd2.CommandText = strInstrucao
            objcmd2.Connection = conn2

            conn2.Open()
            Dim sdr As New MySqlDataAdapter(objcmd2)
            sdr.Fill(dsdado)
            dt = dsdado.Tables(0)
            conn2.Close()
        Else
            objCmd.CommandText = strInstrucao
            objCmd.Connection = conn

            conn.Open()
            Dim sdr As New SqlDataAdapter(objCmd)
            sdr.Fill(dsdado)
            dt = dsdado.Tables(0)
            conn.close()
        End If
        Finally
            conn.Close()
            conn2.Close()
        End Try

        ' An empty result gives an empty list. Callers can tell it from an error because error
        ' lists start with "ERRO".
        For Each linha As DataRow In dt.Rows

            NovaLista.Add(linha("descricao").ToString())
            NovaLista.Add(linha("codigo").ToString())
            NovaLista.Add(linha("tipo").ToString())

        Next


        Localizarsubcadastros = NovaLista
    End Function

    ''' <summary>
    ''' Returns the five columns of the first row found for a tipo, in the same order as
    ''' Retornadadossubcadastros. It returns an empty list when the tipo has no rows. Which row
    ''' counts as first depends on the server, because the query has no ORDER BY.
    ''' </summary>
    Public Function Retornadadossubcadastrosportipo(tipo As String, tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try


            Dim conn As SqlConnection = New SqlConnection(strConexao)
            Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


            Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
            Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
            Dim dt As New DataTable
            Dim ds1 As New DataSet

            strInstrucao = "SELECT * FROM subcadastros where tipo = @tipo"
            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2
                objcmd2.Parameters.AddWithValue("@tipo", tipo)

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn
                objCmd.Parameters.AddWithValue("@tipo", tipo)

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If
            Dim NovaLista As New List(Of String)
            For Each linha As DataRow In dt.Rows

                NovaLista.Add(linha("codigo").ToString())
                NovaLista.Add(linha("tipo").ToString())
                NovaLista.Add(linha("descricao").ToString())
                NovaLista.Add(linha("valor").ToString())
                NovaLista.Add(linha("valor2").ToString())
                ' Exit For stops after the first row, so the list never holds more than five
                ' entries.
                Retornadadossubcadastrosportipo = NovaLista
                Exit For
            Next
            Retornadadossubcadastrosportipo = NovaLista
        Catch ex As Exception

            Dim NovaLista As New List(Of String)
            NovaLista.Add("ERRO")
            NovaLista.Add(Err.Description)
            NovaLista.Add(Err.Number)
            Retornadadossubcadastrosportipo = NovaLista
        End Try
    End Function



    ''' <summary>
    ''' Reads the empresas row for one company and returns a two-entry list: numero2 and then
    ''' complemento2. AtualizarLoteeRPS writes these two columns in the same order. It returns
    ''' Nothing when no company matches, and the three-entry "ERRO" list on failure.
    ''' </summary>
    Public Function Retornaultimoloteerpsempresa(ByVal codigoempresa As String, tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try


            Dim conn As SqlConnection = New SqlConnection(strConexao)
            Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


            Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
            Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
            Dim dt As New DataTable
            Dim ds1 As New DataSet

            strInstrucao = "SELECT * FROM empresas where codigo = @codigo"
            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2
                objcmd2.Parameters.AddWithValue("@codigo", codigoempresa)

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn
                objCmd.Parameters.AddWithValue("@codigo", codigoempresa)

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.Close()
            End If
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim ln As New List(Of String)
            For Each linha As DataRow In dt.Rows
                ln.Add(linha("numero2").ToString())
                ln.Add(linha("complemento2").ToString())
                ' Returning inside the loop means only the first matching row is used. The Return
                ' Nothing after the loop is reached only if the table has no rows, which the check
                ' above already handles.
                Return ln
            Next
            Return Nothing
        Catch ex As Exception

            Dim ln As New List(Of String)
            ln.Add("ERRO")
            ln.Add(Err.Description)
            ln.Add(Err.Number)
            Return ln
        End Try
    End Function
    ''' <summary>
    ''' Stores loterps in numero2 and numeroultimorps in complemento2 for the given company, the
    ''' same pair that Retornaultimoloteerpsempresa reads back. Returns "1" or "ERRO: Atualizando
    ''' empresa: " plus up to 100 characters of the error.
    ''' </summary>
    Public Function AtualizarLoteeRPS(codigoempresa As Integer, loterps As String, numeroultimorps As String, tipobase As Integer, ByVal strConexao As String) As String


        Dim conn As SqlConnection = New SqlConnection(strConexao)
        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)


        Try
            strInstrucao = "UPDATE empresas SET numero2 = @numero2, complemento2 = @complemento2 Where codigo = @codigo"
            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2
                objcmd2.Parameters.AddWithValue("@codigo", codigoempresa)
                objcmd2.Parameters.AddWithValue("@numero2", loterps)
                objcmd2.Parameters.AddWithValue("@complemento2", numeroultimorps)
                conn2.Open()
                objcmd2.ExecuteNonQuery()
                conn2.Close()
                AtualizarLoteeRPS = "1"
                Exit Function
            End If

            objCmd.CommandText = strInstrucao
            objCmd.Connection = conn
            objCmd.Parameters.AddWithValue("@codigo", codigoempresa)
            objCmd.Parameters.AddWithValue("@numero2", loterps)
            objCmd.Parameters.AddWithValue("@complemento2", numeroultimorps)
            conn.Open()
            objCmd.ExecuteNonQuery()
            conn.Close()
            AtualizarLoteeRPS = "1"
        Catch ex As Exception
            Dim ErrMsg As String = Err.Description
            AtualizarLoteeRPS = "ERRO: Atualizando empresa: " & Mid(ErrMsg, 1, 100)
        End Try


    End Function

    ''' <summary>
    ''' Returns the highest codigo in subcadastros, 0 when the table is empty, and -1 on failure.
    ''' Callers can add one to the result to get the next codigo for Gravarsubcadastros.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoSubcadastros(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds1 As New DataSet

        Dim conn As SqlConnection = New SqlConnection(strConexao)
        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)


        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)
        Try
            strInstrucao = "SELECT max(codigo) FROM subcadastros"
            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                conn2.Open()
                Dim sdr As New MySqlDataAdapter(objcmd2)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else

                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.close()
            End If

            For Each ln As DataRow In dt.Rows
                ' MAX over an empty table still yields one row holding NULL, which ToString turns
                ' into an empty string. That case returns 0, so a first insert using the result
                ' plus one gets codigo 1.
                If ln(0).ToString() = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(ln(0).ToString())
                End If
            Next


            ' The string "-1" is converted to the Integer return type, so callers receive -1.
            ' Since MAX always returns one row, this line is reached only through the Catch.
            Return "-1"

        Catch ex As Exception
            Dim ss As String = (Err.Description & " " & Err.Number)
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Finds the largest numeric descricao among rows with tipo 6 and returns it as a Long. Rows
    ''' whose descricao is not numeric are skipped. It returns 0 when there are no such rows or none
    ''' are numeric.
    ''' </summary>
    Public Function Retornaultimoloterps(tipobase As Integer, ByVal strConexao As String) As Long
        Dim dt As New DataTable
        Dim ds1 As New DataSet

        Dim conn As SqlConnection = New SqlConnection(strConexao)
        Dim objCmd As SqlCommand = New SqlCommand(strInstrucao, conn)

        Dim conn2 As MySqlConnection = New MySqlConnection(strConexao)
        Dim objcmd2 As New MySqlCommand(strInstrucao, conn2)

        Dim strretorno As String = "0"
        Dim maiorvalor As Int64 = 0

        Try
            ' ORDER BY sorts descricao as text, where 10 comes before 9, so the loop below
            ' compares values as numbers instead of relying on the last row.
            strInstrucao = "SELECT descricao FROM subcadastros where tipo ='6' ORDER BY descricao"

            If tipobase = "2" Then
                objcmd2.CommandText = strInstrucao
                objcmd2.Connection = conn2

                conn2.Open()
                Dim sdr2 As New MySqlDataAdapter(objcmd2)
                sdr2.Fill(ds1)
                dt = ds1.Tables(0)
                conn2.Close()
            Else
                objCmd.CommandText = strInstrucao
                objCmd.Connection = conn

                conn.Open()
                Dim sdr As New SqlDataAdapter(objCmd)
                sdr.Fill(ds1)
                dt = ds1.Tables(0)
                conn.Close()

            End If

            For Each linha As DataRow In dt.Rows
                strretorno = linha("descricao").ToString()

                If IsNumeric(strretorno) Then
                    ' Worked case: descricao values 10, 9 and ABC give maiorvalor 10. ABC fails
                    ' IsNumeric, and 9 is not greater than 10.
                    If Convert.ToInt64(strretorno) > maiorvalor Then
                        maiorvalor = strretorno
                    End If

                End If
            Next

            Retornaultimoloterps = maiorvalor

        Catch ex As Exception
            Retornaultimoloterps = maiorvalor
            ' After setting the return value, Throw rethrows the original exception, so callers
            ' receive the exception rather than the value.
            Throw
        End Try


    End Function
End Class
