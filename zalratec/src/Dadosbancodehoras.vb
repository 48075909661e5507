' Reads and writes rows of the bancodehoras table on either MySQL or SQL Server, chosen on each
' call by tipobase: 2 selects MySqlConnector and any other value selects SqlClient. Each method
' writes its SQL into the shared strInstrucao field, binds caller values as named parameters where
' the query takes them, opens the chosen connection, runs one statement and closes it. Rows go in
' as a bancodehorasObj for insert and update. They come back as flat string lists with nine values
' per row, or as status strings such as "1", "0" or text starting with "ERRO". Errors raised while
' running the statements are caught and turned into these return values instead of being thrown,
' so callers must inspect the result.
Imports System.Web
Imports System.Net.Mail
Imports System.Windows.Forms
Imports MySqlConnector

Public Class Dadosbancodehoras

    ''' <summary>
    ''' Carries one bancodehoras row. Gravarbancodehoras and Atualizarbancodehoras bind each of its
    ''' ten fields to a parameter of the same name, and the INSERT places them by position in this
    ''' field order.
    ''' </summary>
    Public Class bancodehorasObj
        Public codigo As Integer
        Public datacadastro As String
        Public codfuncionario As String
        Public descricao As String
        Public tipo As Integer
        Public tempo As String
        ''' <summary>
        ''' origem is written by insert and update, but it is not among the nine values that the
        ''' read methods return.
        ''' </summary>
        Public origem As Integer
        ''' <summary>
        ''' Held as text. RetornadadosBancodeHorasporperiodo only matches rows whose stored
        ''' datainicio parses as day/month/year.
        ''' </summary>
        Public datainicio As String
        Public datafim As String
        Public funcionariologado As String

        ''' <summary>
        ''' Sets every string field to String.Empty and every number to 0, so no field is Nothing
        ''' when a partly filled object is bound.
        ''' </summary>
        Public Sub New()
            codigo = 0
            datacadastro = String.Empty
            codfuncionario = String.Empty
            descricao = String.Empty
            tipo = 0
            tempo = String.Empty
            origem = 0
            datainicio = String.Empty
            datafim = String.Empty
            funcionariologado = String.Empty
        End Sub
    End Class

    ''' <summary>
    ''' Shared by all methods of an instance. Each call overwrites it with its own statement, and
    ''' after the call returns it holds the last statement built. Commands are constructed with
    ''' whatever value it holds at that moment, so each method assigns CommandText again before
    ''' executing.
    ''' </summary>
    Public strInstrucao As String = String.Empty

    ''' <summary>
    ''' Returns every row of one employee as a flat list with nine strings per row, in the order
    ''' codigo, datacadastro, codfuncionario, descricao, tempo, datainicio, datafim, tipo,
    ''' funcionariologado. Two matching rows give 18 items, and the second row starts at index 9.
    ''' When no row matches, the list is empty.
    ''' </summary>
    Public Function RetornadadosbancodehorasporFuncionario(codigofuncionario As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            ' Criar objetos de conexão e comando
            Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
            Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

            ' Objects for both providers are created from the same connection string, but only the
            ' one selected by tipobase is opened below.
            Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
            Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

            Dim dt As New DataTable
            Dim ds As New DataSet

            ' Montar instrução SQL
            strInstrucao = "SELECT * FROM bancodehoras WHERE codfuncionario = @codfuncionario"

            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                ' A Nothing employee code is bound as an empty string, so it matches only rows
                ' whose codfuncionario is empty.
                comMYSQL.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, String.Empty))
                conMYSQL.Open()
                ' Finally closes the MySQL connection even when Fill throws. The exception then
                ' reaches the outer Catch and becomes the error list.
                Try
                    Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                    da.Fill(ds)
                    ' The adapter places the SELECT result in the first table of the DataSet,
                    ' which is read here.
                    dt = ds.Tables(0)
                Finally
                    conMYSQL.Close()
                End Try
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, String.Empty))
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If

            ' Verificar e retornar resultado
            Dim dadosbancodehoras As New List(Of String)
            ' Columns are read by name. A result without one of these columns throws, and the
            ' caller receives the error list instead of data.
            For Each dr As DataRow In dt.Rows
                dadosbancodehoras.Add(dr("codigo").ToString())
                dadosbancodehoras.Add(dr("datacadastro").ToString())
                dadosbancodehoras.Add(dr("codfuncionario").ToString())
                dadosbancodehoras.Add(dr("descricao").ToString())
                dadosbancodehoras.Add(dr("tempo").ToString())
                dadosbancodehoras.Add(dr("datainicio").ToString())
                dadosbancodehoras.Add(dr("datafim").ToString())
                dadosbancodehoras.Add(dr("tipo").ToString())
                dadosbancodehoras.Add(dr("funcionariologado").ToString())

            Next
            Return dadosbancodehoras
        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim lista As New List(Of String)
            ' On failure the list holds three items: "ERRO", the message, and the error number
            ' converted to text. Callers can test the first item for "ERRO".
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Lists the codigo of every row in the table as zero-padded text. The cnpjcliente argument is
    ''' not used by the query. Returns the single item "NAOENCONTRADO" when the table is empty, and
    ''' a single item starting with "ERRO" on failure.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosbancodehoras(ByVal cnpjcliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            ' Criar objetos de conexão e comando
            Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
            Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

            Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
            Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

            Dim dt As New DataTable
            Dim ds As New DataSet

            ' Montar instrução SQL
            strInstrucao = "SELECT codigo FROM bancodehoras"


            ' Executar comando SQL
            If tipobase = 2 Then
                ' This query takes no parameters, so nothing is bound before the connection opens.
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                conMYSQL.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                da.Fill(ds)
                dt = ds.Tables(0)
                conMYSQL.Close()
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If


            ' Verificar e retornar resultado
            If dt.Rows.Count = 0 Then
                ' "NAOENCONTRADO" is the only item returned when there are no rows, so callers
                ' must check for it before treating the items as codes.
                Dim lista As New List(Of String)
                lista.Add("NAOENCONTRADO")
                Return lista
            Else
                Dim ListadeCodigos As New List(Of String)
                For Each dr As DataRow In dt.Rows
                    Dim numcodigo As String
                    numcodigo = dr("codigo").ToString()
                    ' Int turns the text into a number, and the format pads it to eight digits, so
                    ' codigo 42 becomes "00000042". A code with more than eight digits is written
                    ' in full.
                    ListadeCodigos.Add(Format(Int(numcodigo), "0000000#"))
                Next
                Return ListadeCodigos
            End If
        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim lista As New List(Of String)
            ' Unlike the other list methods, the error here is one item: "ERRO", the number, " - "
            ' and the message run together.
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Overwrites every column of the row whose codigo equals bancodehoras.codigo with the object's
    ''' values, then returns "1". The affected-row count is not read, so "1" also comes back when no
    ''' row has that codigo.
    ''' </summary>
    Public Function Atualizarbancodehoras(bancodehoras As bancodehorasObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        ' Criar objetos de conexão e comando
        Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
        Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

        Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
        Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Try
            ' Montar instrução SQL
            strInstrucao = "UPDATE bancodehoras SET " &
                            "datacadastro = @datacadastro , " &
                            "codfuncionario = @codfuncionario , " &
                            "descricao = @descricao , " &
                           "tipo = @tipo , " &
                           " tempo = @tempo , " &
                           "   origem = @origem, " &
                           "datainicio =@datainicio , datafim = @datafim, funcionariologado = @funcionariologado" &
                           "  Where codigo = @codigo"

            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                ' Each field is bound by name, so the order of these calls does not have to follow
                ' the order of the placeholders in the UPDATE.
                comMYSQL.Parameters.AddWithValue("@codigo", bancodehoras.codigo)
                comMYSQL.Parameters.AddWithValue("@datacadastro", bancodehoras.datacadastro)
                comMYSQL.Parameters.AddWithValue("@codfuncionario", bancodehoras.codfuncionario)
                comMYSQL.Parameters.AddWithValue("@descricao", bancodehoras.descricao)
                comMYSQL.Parameters.AddWithValue("@tipo", bancodehoras.tipo)
                comMYSQL.Parameters.AddWithValue("@tempo", bancodehoras.tempo)
                comMYSQL.Parameters.AddWithValue("@origem", bancodehoras.origem)
                comMYSQL.Parameters.AddWithValue("@datainicio", bancodehoras.datainicio)
                comMYSQL.Parameters.AddWithValue("@datafim", bancodehoras.datafim)
                comMYSQL.Parameters.AddWithValue("@funcionariologado", bancodehoras.funcionariologado)

                conMYSQL.Open()
                comMYSQL.ExecuteNonQuery()
                conMYSQL.Close()
                ' Assigning to the function's name sets the value returned when the function ends.
                Atualizarbancodehoras = "1"
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codigo", bancodehoras.codigo)
                comSQLServer.Parameters.AddWithValue("@datacadastro", bancodehoras.datacadastro)
                comSQLServer.Parameters.AddWithValue("@codfuncionario", bancodehoras.codfuncionario)
                comSQLServer.Parameters.AddWithValue("@descricao", bancodehoras.descricao)
                comSQLServer.Parameters.AddWithValue("@tipo", bancodehoras.tipo)
                comSQLServer.Parameters.AddWithValue("@tempo", bancodehoras.tempo)
                comSQLServer.Parameters.AddWithValue("@origem", bancodehoras.origem)
                comSQLServer.Parameters.AddWithValue("@datainicio", bancodehoras.datainicio)
                comSQLServer.Parameters.AddWithValue("@datafim", bancodehoras.datafim)
                comSQLServer.Parameters.AddWithValue("@funcionariologado", bancodehoras.funcionariologado)

                conSQLServer.Open()
                ' Finally closes the SQL Server connection even when the update throws. Control
                ' then passes to the Catch, which builds the error text.
                Try
                    comSQLServer.ExecuteNonQuery()
                Finally
                    conSQLServer.Close()
                End Try
                Atualizarbancodehoras = "1"
            End If

        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim strerro As String = Err.Description
            ' Mid(strerro, 1, 100) keeps at most the first 100 characters of the message, and a
            ' shorter message is kept whole.
            Atualizarbancodehoras = "ERRO: Atualizando Usuário: " & Mid(strerro, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row with the given codigo. Returns True whenever the statement runs, including
    ''' when no row matched, and returns False on any error without passing on its message.
    ''' </summary>
    Public Function Excluirbancodehoras(codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        ' Criar objetos de conexão e comando
        Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
        Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

        Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
        Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        ' Montar instrução SQL
        strInstrucao = "DELETE FROM bancodehoras WHERE codigo = @codigo"

        Try
            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                ' The Integer codigo is bound directly, so no text conversion happens on this
                ' side.
                comMYSQL.Parameters.AddWithValue("@codigo", codigo)
                conMYSQL.Open()
                Try
                    comMYSQL.ExecuteNonQuery()
                Finally
                    conMYSQL.Close()
                End Try
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codigo", codigo)
                conSQLServer.Open()
                comSQLServer.ExecuteNonQuery()
                conSQLServer.Close()
            End If
            ' Retornar True se a exclusão for bem-sucedida
            Return True
        Catch ex As Exception
            ' Retornar False em caso de falha
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row built from the object and returns "1", or the SALVAR error text followed by
    ''' up to 100 characters of the message. The caller supplies codigo, and
    ''' RetornaMaiorcodigoCadastradobancodehoras can read the current highest value.
    ''' </summary>
    Public Function Gravarbancodehoras(bancodehoras As bancodehorasObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        ' Criar objetos de conexão e comando
        Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
        Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

        Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
        Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Try
            ' Montar instrução SQL
            strInstrucao = "INSERT INTO bancodehoras VALUES(@codigo,  @datacadastro, @codfuncionario" &
                           " ,@descricao , @tipo ,@tempo , " &
                           " @origem, @datainicio , @datafim , @funcionariologado )"

            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                comMYSQL.Parameters.AddWithValue("@codigo", bancodehoras.codigo)
                comMYSQL.Parameters.AddWithValue("@datacadastro", bancodehoras.datacadastro)
                comMYSQL.Parameters.AddWithValue("@codfuncionario", bancodehoras.codfuncionario)
                comMYSQL.Parameters.AddWithValue("@descricao", bancodehoras.descricao)
                comMYSQL.Parameters.AddWithValue("@tipo", bancodehoras.tipo)
                comMYSQL.Parameters.AddWithValue("@tempo", bancodehoras.tempo)
                comMYSQL.Parameters.AddWithValue("@origem", bancodehoras.origem)
                comMYSQL.Parameters.AddWithValue("@datainicio", bancodehoras.datainicio)
                comMYSQL.Parameters.AddWithValue("@datafim", bancodehoras.datafim)
                comMYSQL.Parameters.AddWithValue("@funcionariologado", bancodehoras.funcionariologado)
                conMYSQL.Open()
                ' Finally closes the MySQL connection even when the insert throws, and the Catch
                ' then returns the error text.
                Try
                    comMYSQL.ExecuteNonQuery()
                Finally
                    conMYSQL.Close()
                End Try
                Gravarbancodehoras = "1"
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codigo", bancodehoras.codigo)
                comSQLServer.Parameters.AddWithValue("@datacadastro", bancodehoras.datacadastro)
                comSQLServer.Parameters.AddWithValue("@codfuncionario", bancodehoras.codfuncionario)
                comSQLServer.Parameters.AddWithValue("@descricao", bancodehoras.descricao)
                comSQLServer.Parameters.AddWithValue("@tipo", bancodehoras.tipo)
                comSQLServer.Parameters.AddWithValue("@tempo", bancodehoras.tempo)
                comSQLServer.Parameters.AddWithValue("@origem", bancodehoras.origem)
                comSQLServer.Parameters.AddWithValue("@datainicio", bancodehoras.datainicio)
                comSQLServer.Parameters.AddWithValue("@datafim", bancodehoras.datafim)
                comSQLServer.Parameters.AddWithValue("@funcionariologado", bancodehoras.funcionariologado)
                conSQLServer.Open()
                comSQLServer.ExecuteNonQuery()
                conSQLServer.Close()
                Gravarbancodehoras = "1"
            End If


        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim strerror As String = Err.Description
            Gravarbancodehoras = "ERRO: Não foi possível SALVAR bancodehoras! " & Mid(Err.Description, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest codigo in the table. Returns 0 when the table is empty, and -1 when the
    ''' query yields no row or fails.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradobancodehoras(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet
        ' Criar objetos de conexão e comando
        Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
        Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

        Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
        Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)


        Try
            ' Montar instrução SQL
            strInstrucao = "SELECT max(codigo) FROM bancodehoras"

            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                conMYSQL.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                da.Fill(ds)
                dt = ds.Tables(0)
                conMYSQL.Close()
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If


            ' Verificar e retornar resultado
            For Each dr As DataRow In dt.Rows
                Dim codigo As Integer
                ' A NULL from MAX becomes an empty string through ToString, which is how an empty
                ' table is detected and answered with 0.
                If dr(0).ToString() = "" Then
                    codigo = 0
                    Return codigo
                End If
                ' Only the first row is examined, because both branches inside the loop return on
                ' its first pass.
                codigo = Convert.ToInt32(dr(0).ToString())
                Return codigo
            Next
            ' The string "-1" is converted to the Integer return type, so the caller receives -1.
            Return "-1"
        Catch ex As Exception
            Dim strerro As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Returns "1" when at least one row has the given codigo and "0" when none does. On failure it
    ''' returns "ERRO: " followed by up to 100 characters of the message.
    ''' </summary>
    Public Function verificasecodigobancodehorasexiste(ByVal codigobancodehoras As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        ' Criar objetos de conexão e comando
        Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
        Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

        Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
        Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Try
            'Montar instrução SQL
            strInstrucao = "SELECT * FROM bancodehoras where codigo = @codigo"

            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                ' A Nothing code is bound as an empty string, and the database compares that text
                ' with the codigo column.
                comMYSQL.Parameters.AddWithValue("@codigo", If(codigobancodehoras, String.Empty))
                conMYSQL.Open()
                Try
                    Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                    da.Fill(ds)
                    dt = ds.Tables(0)
                Finally
                    conMYSQL.Close()
                End Try
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codigo", If(codigobancodehoras, String.Empty))
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If

            ' Verificar e retornar resultado
            If dt.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If
        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim strerro As String = Err.Description
            Return "ERRO: " & Mid(strerro, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns the row with the given codigo, or every row when codigobancodehoras is empty. Uses
    ''' the same nine-values-per-row layout and the same three-item "ERRO" list as
    ''' RetornadadosbancodehorasporFuncionario.
    ''' </summary>
    Public Function Retornadadosbancodehoras(ByVal codigobancodehoras As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            ' Criar objetos de conexão e comando
            Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
            Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

            Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
            Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

            Dim dt As New DataTable
            Dim ds As New DataSet

            ' Montar instrução SQL
            If codigobancodehoras = "" Then
                strInstrucao = "SELECT * FROM bancodehoras"
            Else
                strInstrucao = "SELECT * FROM bancodehoras WHERE codigo = @codigo"
            End If


            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                ' @codigo is bound even when the statement has no placeholder for it, and the
                ' whole-table query simply does not use it.
                comMYSQL.Parameters.AddWithValue("@codigo", If(codigobancodehoras, String.Empty))
                conMYSQL.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                da.Fill(ds)
                dt = ds.Tables(0)
                conMYSQL.Close()
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codigo", If(codigobancodehoras, String.Empty))
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If


            ' Verificar e retornar resultado
            Dim dadosbancodehoras As New List(Of String)
            For Each dr As DataRow In dt.Rows
                dadosbancodehoras.Add(dr("codigo").ToString())
                dadosbancodehoras.Add(dr("datacadastro").ToString())
                dadosbancodehoras.Add(dr("codfuncionario").ToString())
                dadosbancodehoras.Add(dr("descricao").ToString())
                dadosbancodehoras.Add(dr("tempo").ToString())
                dadosbancodehoras.Add(dr("datainicio").ToString())
                dadosbancodehoras.Add(dr("datafim").ToString())
                dadosbancodehoras.Add(dr("tipo").ToString())
                dadosbancodehoras.Add(dr("funcionariologado").ToString())
            Next
            Return dadosbancodehoras
        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of one employee whose descricao is exactly "INICIO CONTAGEM BANCO DE
    ''' HORAS", in the nine-values-per-row layout, or the three-item "ERRO" list on failure.
    ''' </summary>
    Public Function Retornadadoseventodatainicio(ByVal codigofuncionario As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim descrição As String = "INICIO CONTAGEM BANCO DE HORAS"

        ' Criar objetos de conexão e comando
        Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
        Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

        Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
        Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Dim dt As New DataTable
        Dim ds As New DataSet

        ' Montar instrução SQL
        strInstrucao = "SELECT * FROM bancodehoras WHERE descricao ='" & descrição & "' AND codfuncionario = @codfuncionario"
        Try
            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                comMYSQL.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, String.Empty))
                conMYSQL.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                da.Fill(ds)
                dt = ds.Tables(0)
                conMYSQL.Close()
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                comSQLServer.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, String.Empty))
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If


            ' Verificar e retornar resultado
            Dim dadosbancodehoras As New List(Of String)
            For Each dr As DataRow In dt.Rows
                dadosbancodehoras.Add(dr("codigo").ToString())
                dadosbancodehoras.Add(dr("datacadastro").ToString())
                dadosbancodehoras.Add(dr("codfuncionario").ToString())
                dadosbancodehoras.Add(dr("descricao").ToString())
                dadosbancodehoras.Add(dr("tempo").ToString())
                dadosbancodehoras.Add(dr("datainicio").ToString())
                dadosbancodehoras.Add(dr("datafim").ToString())
                dadosbancodehoras.Add(dr("tipo").ToString())
                dadosbancodehoras.Add(dr("funcionariologado").ToString())
            Next
            Return dadosbancodehoras
        Catch ex As Exception
            ' Retorna mensagem de erro em caso de falha
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Returns every row whose datainicio text falls on or between the calendar days of the two
    ''' arguments. The time part of both arguments is ignored.
    ''' </summary>
    Public Function RetornadadosBancodeHorasporperiodo(ByVal datainicio As Date, ByVal datafim As Date, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            ' Criar objetos de conexão e comando
            Dim conSQLServer As New SqlClient.SqlConnection(strConexao)
            Dim comSQLServer As New SqlClient.SqlCommand(strInstrucao, conSQLServer)

            Dim conMYSQL As New MySqlConnector.MySqlConnection(strConexao)
            Dim comMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

            Dim dt As New DataTable
            Dim ds As New DataSet

            ' Montar instrução SQL
            strInstrucao = "SELECT * FROM bancodehoras"

            ' Builds the bounds as year-month-day text that covers whole days, with the start at
            ' 00:00:00 and the end at 23:59:59. "0#" pads month and day to two digits, so month 3
            ' becomes "03".
            Dim datadtinicial As String = datainicio.Year & "-" & datainicio.Month.ToString("0#") & "-" & datainicio.Day.ToString("0#") & " " & "00:00:00"
            Dim datadeFinal As String = datafim.Year & "-" & datafim.Month.ToString("0#") & "-" & datafim.Day.ToString("0#") & " " & "23:59:59"

            ' STR_TO_DATE with '%d/%m/%Y' (CONVERT style 103 on SQL Server) reads the datainicio column (the event's date) as day/month/year text. A
            ' value in another layout yields NULL, so that row is not returned. The bounds are
            ' built from Date values, so they hold only digits, dashes, spaces and colons.
            If tipobase = 2 Then
                ' STR_TO_DATE yields a date at midnight, so every day from the start day through
                ' the end day falls between the two bounds.
                strInstrucao &= " WHERE STR_TO_DATE(datainicio, '%d/%m/%Y') between '" & datadtinicial & "' and '" & datadeFinal & "'"
            Else
                ' Style 120 reads the bounds as year-month-day with time. TRY_CONVERT gives NULL
                ' instead of raising an error for a datainicio that is not valid day/month/year
                ' text, so the rest of the query still runs.
                strInstrucao &= " WHERE TRY_CONVERT(datetime, datainicio, 103) between CONVERT(datetime, '" & datadtinicial & "', 120) and CONVERT(datetime, '" & datadeFinal & "', 120)"
            End If

            ' Executar comando SQL
            If tipobase = 2 Then
                comMYSQL.CommandText = strInstrucao
                comMYSQL.Connection = conMYSQL
                conMYSQL.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(comMYSQL)
                da.Fill(ds)
                dt = ds.Tables(0)
                conMYSQL.Close()
            Else
                comSQLServer.CommandText = strInstrucao
                comSQLServer.Connection = conSQLServer
                conSQLServer.Open()
                Dim da As New SqlClient.SqlDataAdapter(comSQLServer)
                da.Fill(ds)
                dt = ds.Tables(0)
                conSQLServer.Close()
            End If


            ' Verificar e retornar resultado
            Dim dadosbancodehoras As New List(Of String)
            For Each dr As DataRow In dt.Rows
                dadosbancodehoras.Add(dr("codigo").ToString())
                dadosbancodehoras.Add(dr("datacadastro").ToString())
                dadosbancodehoras.Add(dr("codfuncionario").ToString())
                dadosbancodehoras.Add(dr("descricao").ToString())
                dadosbancodehoras.Add(dr("tempo").ToString())
                dadosbancodehoras.Add(dr("datainicio").ToString())
                dadosbancodehoras.Add(dr("datafim").ToString())
                dadosbancodehoras.Add(dr("tipo").ToString())
                dadosbancodehoras.Add(dr("funcionariologado").ToString())
            Next
            Return dadosbancodehoras
        Catch ex As Exception
            ' Retorna lista vazia em caso de falha
            Dim lista As New List(Of String)
            ' On failure an empty list is returned, the same result as when no row matches, so the
            ' caller cannot tell the two cases apart from the result.
            Return lista
        End Try
    End Function

End Class
