' Reads and writes holiday records in a feriados table on either MySQL or SQL Server, picked per
' call by tipobase: 2 selects MySQL and any other value selects SQL Server. Each method builds a
' command for both engines from the same connection string, writes its statement into the shared
' strInstrucao field, copies that text into the chosen command, then opens, runs and closes that
' one connection. Failures are caught inside every method and returned as values (an "ERRO" list
' entry, an "ERRO: ..." string, False or -1), each method with its own format. Dates live in the
' table as DDMMYYYY text plus a repeat flag, and the read methods rebuild them as dd/MM/yyyy
' strings.
Imports MySqlConnector
Imports System.Data.SqlClient
Public Class Dadosferiados
    ''' <summary>
    ''' Holds the SQL text of the most recent call. Every method overwrites it before running, so
    ''' its value between calls is only the last statement used.
    ''' </summary>
    Public strInstrucao As String
    Public Sub New()
        strInstrucao = String.Empty
    End Sub
    ''' <summary>
    ''' Returns the dd/MM/yyyy strings of holidays falling between datainicio and datafim, inclusive
    ''' on both ends, with no duplicates. On any failure it returns instead a three-entry list of
    ''' "ERRO", the error description and the error number, so callers must check the first entry
    ''' before treating entries as dates.
    ''' </summary>
    Public Function Retornadadosferiadosporperiodo(ByVal datainicio As Date, ByVal datafim As Date, tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim sqlConecta As SqlConnection = Nothing, mySqlConecta As MySqlConnection = Nothing
        Try
            Dim sqlCommand As SqlCommand
            Dim mySqlCommand As MySqlCommand
            Dim dt As DataTable, ds As DataSet
            sqlConecta = New SqlConnection(strConexao)
            ' The commands are built with whatever strInstrucao held from the previous call; the
            ' real query only takes effect because CommandText is reassigned after strInstrucao is
            ' set below.
            sqlCommand = New SqlCommand(strInstrucao, sqlConecta)
            mySqlConecta = New MySqlConnection(strConexao)
            mySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)
            dt = New DataTable
            ds = New DataSet

            strInstrucao = "SELECT data, repetir FROM feriados"

            ' tipobase 2 runs the query through MySqlConnector; every other value goes to SQL
            ' Server with the same connection string.
            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlConecta.Open()
                Dim adaptador As New MySqlDataAdapter(mySqlCommand)
                adaptador.Fill(ds)
                ' Fill puts the result in the first table of the DataSet; the loop below reads the
                ' data and repetir columns of every row from it.
                dt = ds.Tables(0)
                mySqlConecta.Close()
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlConecta.Open()
                Dim adaptador As New SqlDataAdapter(sqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                sqlConecta.Close()
            End If

            Dim listaretorno = New List(Of String)()
            Dim i As Integer
            ' Pass 0 rebuilds each repeating day and month in the start year and pass 1 in the end
            ' year, so a period that crosses a year boundary still matches. For example,
            ' 20/12/2023 to 10/01/2024 finds 0101 as 01/01/2024. When both dates are in the same
            ' year, the second pass skips the dates already in the list.
            For i = 0 To 1
                For Each linha As DataRow In dt.Rows()
                    Dim datastr As String = linha.Item("data").ToString
                    ' Characters 5 to 8 of the DDMMYYYY text are the stored year, used when the
                    ' holiday does not repeat.
                    Dim anogravado As String = Mid(datastr, 5, 4)
                    ' The flag is compared as text because its string form depends on the engine
                    ' and column type; "True", "1" and "-1" all count as repeating, anything else
                    ' as one-off.
                    Dim repetir As String = linha.Item("repetir").ToString
                    If i = 0 Then
                        ' The stored data is DDMMYYYY text. A repeating holiday takes the start
                        ' year: "25122023" with a start in 2025 gives "25/12/2025"; a one-off one
                        ' keeps its stored year. A repeating 29 February moved into a non-leap year
                        ' makes CDate throw, and the whole call then returns the error list.
                        Dim guardadata As String = Mid(datastr, 1, 2) + "/" + Mid(datastr, 3, 2) + "/" & If(repetir = "True" Or repetir = "1" Or repetir = "-1", CStr(datainicio.Year), anogravado)
                        If CDate(guardadata) >= datainicio And CDate(guardadata) <= datafim AndAlso Not listaretorno.Contains(guardadata) Then
                            listaretorno.Add(guardadata)
                        End If
                    Else
                        ' Same rebuild as pass 0 but a repeating holiday takes the end year. A
                        ' one-off holiday yields the same string in both passes, and the Contains
                        ' check keeps it from being added twice.
                        Dim guardadata As String = Mid(datastr, 1, 2) + "/" + Mid(datastr, 3, 2) + "/" & If(repetir = "True" Or repetir = "1" Or repetir = "-1", CStr(datafim.Year), anogravado)
                        If CDate(guardadata) >= datainicio And CDate(guardadata) <= datafim AndAlso Not listaretorno.Contains(guardadata) Then
                            listaretorno.Add(guardadata)
                        End If
                    End If
                    ' Besides the start and end years, each repeating holiday is also tried in the
                    ' current year. For a period from 01/01/2023 to 31/12/2024 with the current
                    ' year 2025, that candidate falls outside the range and is not added; it only
                    ' adds dates the two passes missed when the current year lies inside the
                    ' period.
                    If repetir = "True" Or repetir = "1" Or repetir = "-1" Then
                        ' CDate on these dd/MM/yyyy strings reads them by the current culture's
                        ' date order.
                        Dim guardadata As String = Mid(datastr, 1, 2) + "/" + Mid(datastr, 3, 2) + "/" & Now.Year
                        If CDate(guardadata) >= datainicio And CDate(guardadata) <= datafim AndAlso Not listaretorno.Contains(guardadata) Then
                            listaretorno.Add(guardadata)
                        End If

                    End If
                Next
            Next

            ' Dates appear in table row order within each pass, not sorted by date.
            Return listaretorno

        Catch ex As Exception
            ' Connections are only disposed on this failure path; on success each branch has
            ' already closed the one it opened.
            If sqlConecta IsNot Nothing Then sqlConecta.Dispose()
            If mySqlConecta IsNot Nothing Then mySqlConecta.Dispose()

            Dim listcodigos As List(Of String) = New List(Of String)
            listcodigos.Add("ERRO")
            listcodigos.Add(Err.Description)
            ' Err.Number is an Integer converted to its text form when added to the string list.
            listcodigos.Add(Err.Number)
            Return listcodigos

        End Try

    End Function
    ''' <summary>
    ''' Lists every holiday code as an eight-digit, zero-padded string. An empty table returns the
    ''' single entry "NAOENCONTRADO", and a failure returns a single entry of "ERRO" followed by the
    ''' error number and description.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosferiados(cnpjcliente As String, tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim sqlConecta As SqlConnection = Nothing, mySqlConecta As MySqlConnection = Nothing
        Try

            Dim sqlCommand As SqlCommand
            Dim mySqlCommand As MySqlCommand
            Dim dt As DataTable, ds As DataSet
            sqlConecta = New SqlConnection(strConexao)
            sqlCommand = New SqlCommand(strInstrucao, sqlConecta)
            mySqlConecta = New MySqlConnection(strConexao)
            mySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)
            dt = New DataTable
            ds = New DataSet
            strInstrucao = "SELECT codigo FROM feriados"

            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlConecta.Open()
                Dim adaptador As New MySqlDataAdapter(mySqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                mySqlConecta.Close()
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlConecta.Open()
                Dim adaptador As New SqlDataAdapter(sqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                sqlConecta.Close()
            End If

            ' This empty-table check comes before the loop so callers get a marker instead of an
            ' empty list.
            If dt.Rows.Count = 0 Then
                Dim listcodigos As List(Of String) = New List(Of String)
                listcodigos.Add("NAOENCONTRADO")
                Return listcodigos
            End If
            Dim listcodigos2 As List(Of String) = New List(Of String)
            For Each linha As DataRow In dt.Rows()
                Dim codigo As String = linha.Item("codigo").ToString

                ' Int turns the code text into a number and the format pads it to eight digits:
                ' code 42 becomes "00000042". A code that cannot be read as a number raises an
                ' error and the method returns the "ERRO" entry.
                listcodigos2.Add(Format(Int(codigo), "0000000#"))

            Next

            Return listcodigos2
        Catch ex As Exception
            If sqlConecta IsNot Nothing Then sqlConecta.Dispose()
            If mySqlConecta IsNot Nothing Then mySqlConecta.Dispose()

            Dim listcodigos As List(Of String) = New List(Of String)
            ' Unlike the period method, number and description are packed into one string here,
            ' for example "ERRO5 - message".
            listcodigos.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return listcodigos

        End Try

    End Function
    ''' <summary>
    ''' Overwrites data, repetir and motivo of the row whose codigo matches feriados.codigo. Returns
    ''' "1" once the statement runs, even if no row matched, or "ERRO: Atualizando Usuário: " plus
    ''' at most the first 100 characters of the error description.
    ''' </summary>
    Public Function Atualizarferiado(feriados As feriadosObj, tipobase As Integer, ByVal strConexao As String) As String

        Dim sqlConecta As SqlConnection = New SqlConnection(strConexao)
        Dim sqlCommand As SqlCommand = New SqlCommand(strInstrucao, sqlConecta)
        Dim mySqlConecta As MySqlConnection = New MySqlConnection(strConexao)
        Dim mySqlCommand As MySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)


        Try

            ' Named parameters bind by name, so the order in which they are added below does not
            ' need to follow their order in the statement.
            strInstrucao = "UPDATE feriados SET data = @data , repetir = @repetir , motivo = @motivo " & _
               "  Where codigo = @codigo"

            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlCommand.Parameters.AddWithValue("@codigo", feriados.codigo)
                ' data is stored as passed; the read methods expect DDMMYYYY text here, so any
                ' other layout breaks their date rebuilding.
                mySqlCommand.Parameters.AddWithValue("@data", feriados.data)
                mySqlCommand.Parameters.AddWithValue("@repetir", feriados.repetir)
                mySqlCommand.Parameters.AddWithValue("@motivo", feriados.motivo)
                mySqlConecta.Open()
                mySqlCommand.ExecuteNonQuery()
                mySqlConecta.Close()
                Return "1"
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlCommand.Parameters.AddWithValue("@codigo", feriados.codigo)
                sqlCommand.Parameters.AddWithValue("@data", feriados.data)
                sqlCommand.Parameters.AddWithValue("@repetir", feriados.repetir)
                sqlCommand.Parameters.AddWithValue("@motivo", feriados.motivo)

                sqlConecta.Open()
                sqlCommand.ExecuteNonQuery()
                sqlConecta.Close()

                Return "1"
            End If

        Catch ex As Exception
            ' Both connections are created before Try in this method, so they always exist here
            ' and can be disposed without a Nothing check.
            sqlConecta.Dispose()
            mySqlConecta.Dispose()
            Dim cardCadastrado As String
            cardCadastrado = Err.Description
            Return "ERRO: Atualizando Usuário: " & Mid(cardCadastrado, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row with the given codigo. Returns True whenever the statement runs, including
    ''' when no row had that code, and False on any error.
    ''' </summary>
    Public Function Excluirferiado(codigo As Integer, tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim sqlConecta As SqlConnection = New SqlConnection(strConexao)
        Dim sqlCommand As SqlCommand = New SqlCommand(strInstrucao, sqlConecta)
        Dim mySqlConecta As MySqlConnection = New MySqlConnection(strConexao)
        Dim mySqlCommand As MySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)

        ' The statement is set before Try, but the commands were already built with the previous
        ' text; CommandText below is what makes DELETE the statement that runs.
        strInstrucao = "DELETE FROM feriados WHERE codigo = @codigo"

        Try
            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlCommand.Parameters.AddWithValue("@codigo", codigo)
                mySqlConecta.Open()
                mySqlCommand.ExecuteNonQuery()
                mySqlConecta.Close()
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlCommand.Parameters.AddWithValue("@codigo", codigo)
                sqlConecta.Open()
                sqlCommand.ExecuteNonQuery()
                sqlConecta.Close()
            End If
        Catch ex As Exception
            sqlConecta.Dispose()
            mySqlConecta.Dispose()
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Inserts a new holiday row and returns "1" on success, or "ERRO: Não foi possível SALVAR
    ''' feriado! " plus at most 100 characters of the error description.
    ''' </summary>
    Public Function Gravarferiado(feriados As feriadosObj, tipobase As Integer, ByVal strConexao As String) As String

        Dim sqlConecta As SqlConnection = New SqlConnection(strConexao)
        Dim sqlCommand As SqlCommand = New SqlCommand(strInstrucao, sqlConecta)
        Dim mySqlConecta As MySqlConnection = New MySqlConnection(strConexao)
        Dim mySqlCommand As MySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)

        Try


            ' No column list is given, so the table's columns must be exactly codigo, data,
            ' repetir and motivo in that order for the values to land in the right place.
            strInstrucao = "INSERT INTO feriados VALUES" & _
                "(@codigo,  @data, @repetir ,@motivo " & _
               ")"

            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlCommand.Parameters.AddWithValue("@codigo", feriados.codigo)
                mySqlCommand.Parameters.AddWithValue("@data", feriados.data)
                mySqlCommand.Parameters.AddWithValue("@repetir", feriados.repetir)
                mySqlCommand.Parameters.AddWithValue("@motivo", feriados.motivo)
                mySqlConecta.Open()
                mySqlCommand.ExecuteNonQuery()
                mySqlConecta.Close()
                Return "1"
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlCommand.Parameters.AddWithValue("@codigo", feriados.codigo)
                sqlCommand.Parameters.AddWithValue("@data", feriados.data)
                sqlCommand.Parameters.AddWithValue("@repetir", feriados.repetir)
                sqlCommand.Parameters.AddWithValue("@motivo", feriados.motivo)

                sqlConecta.Open()
                sqlCommand.ExecuteNonQuery()
                sqlConecta.Close()

                Return "1"
            End If

        Catch ex As Exception
            sqlConecta.Dispose()
            mySqlConecta.Dispose()

            Dim error_str As String = Err.Description
            Return "ERRO: Não foi possível SALVAR feriado! " & Mid(Err.Description, 1, 100)

        End Try

    End Function
    ''' <summary>
    ''' Carries one holiday between callers and the write methods; the constructor sets code 0,
    ''' empty text and a non-repeating flag.
    ''' </summary>
    Public Class feriadosObj
        Public codigo As Integer
        ''' <summary>
        ''' Expected as DDMMYYYY text, for example "25122024", since the read methods cut day, month
        ''' and year out of it by position.
        ''' </summary>
        Public data As String
        Public repetir As Boolean
        Public motivo As String

        Public Sub New()
            codigo = 0
            data = String.Empty
            repetir = False
            motivo = String.Empty
        End Sub

    End Class
    ''' <summary>
    ''' Returns the highest codigo in the table, 0 when the table is empty, and -1 on failure.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoferiados(tipobase As Integer, ByVal strConexao As String) As Integer

        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sqlConecta As SqlConnection = New SqlConnection(strConexao)
        Dim sqlCommand As SqlCommand = New SqlCommand(strInstrucao, sqlConecta)
        Dim mySqlConecta As MySqlConnection = New MySqlConnection(strConexao)
        Dim mySqlCommand As MySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)
        Try
            Dim codigo As Integer

            ' MAX over an empty table still returns one row whose value is NULL, so the empty case
            ' is handled by the check in the loop rather than by a zero row count.
            strInstrucao = "SELECT max(codigo) FROM feriados"
            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlConecta.Open()
                Dim adaptador As New MySqlDataAdapter(mySqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                mySqlConecta.Close()
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlConecta.Open()
                Dim adaptador As New SqlDataAdapter(sqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                sqlConecta.Close()
            End If
            For Each linha As DataRow In dt.Rows()
                ' A NULL value converts to empty text, which is how an empty table turns into 0.
                If linha(0).ToString = "" Then
                    Return 0
                End If
                ' Only the first row is read; the loop returns on its first pass.
                Return Convert.ToInt32(linha(0).ToString)
            Next
            ' Reached only if the query returned no rows at all; the string "-1" is converted to
            ' the Integer -1 on return.
            Return "-1"

        Catch ex As Exception

            Dim erro As String = Err.Description & " " & Err.Number
            Return "-1"

        End Try

    End Function

    ''' <summary>
    ''' Returns "1" if a row with the given code exists, "0" if none does, and "ERRO: " plus at most
    ''' 100 characters of the description on failure, so callers must tell three outcomes apart.
    ''' </summary>
    Public Function verificasecodigoferiadosexiste(codigoferiados As String, tipobase As Integer, ByVal strConexao As String) As String

        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sqlConecta As SqlConnection = New SqlConnection(strConexao)
        Dim sqlCommand As SqlCommand = New SqlCommand(strInstrucao, sqlConecta)
        Dim mySqlConecta As MySqlConnection = New MySqlConnection(strConexao)
        Dim mySqlCommand As MySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)

        Try
            strInstrucao = "SELECT * FROM feriados where codigo = @codigo"
            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                ' The code is passed as text and the database converts it when comparing it with
                ' the codigo column.
                mySqlCommand.Parameters.AddWithValue("@codigo", codigoferiados)
                mySqlConecta.Open()
                Dim adaptador As New MySqlDataAdapter(mySqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                mySqlConecta.Close()
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlCommand.Parameters.AddWithValue("@codigo", codigoferiados)
                sqlConecta.Open()
                Dim adaptador As New SqlDataAdapter(sqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                sqlConecta.Close()

            End If
            If dt.Rows.Count = 0 Then
                Return "0"
            End If

            Return "1"

        Catch ex As Exception
            sqlConecta.Dispose()
            mySqlConecta.Dispose()

            Dim cardCadastrado As String
            cardCadastrado = Err.Description
            Return "ERRO: " & Mid(cardCadastrado, 1, 100)

        End Try
    End Function

    ''' <summary>
    ''' With an empty codigoferiado it returns every holiday, otherwise only the matching one, as a
    ''' flat list of four entries per row: code, dd/MM/yyyy date, "True" or "False", and motivo. A
    ''' row (3, "07092024", 1, "x") yields "3", "07/09/2024", "True", "x". On failure it returns
    ''' "ERRO", the description and the number instead.
    ''' </summary>
    Public Function Retornadadosferiados(codigoferiado As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim sqlConecta As SqlConnection = Nothing, mySqlConecta As MySqlConnection = Nothing
        Try
            Dim sqlCommand As SqlCommand
            Dim mySqlCommand As MySqlCommand
            Dim dt As DataTable, ds As DataSet
            sqlConecta = New SqlConnection(strConexao)
            sqlCommand = New SqlCommand(strInstrucao, sqlConecta)
            mySqlConecta = New MySqlConnection(strConexao)
            mySqlCommand = New MySqlCommand(strInstrucao, mySqlConecta)
            dt = New DataTable
            ds = New DataSet
            ' The parameter is only added when the WHERE clause uses it, and it is added to both
            ' commands because the engine is chosen only after this point.
            If codigoferiado = "" Then
                strInstrucao = "SELECT * FROM feriados"
            Else
                strInstrucao = "SELECT * FROM feriados WHERE codigo = @codigo"
                mySqlCommand.Parameters.AddWithValue("@codigo", codigoferiado)
                sqlCommand.Parameters.AddWithValue("@codigo", codigoferiado)
            End If

            If tipobase = "2" Then
                mySqlCommand.CommandText = strInstrucao
                mySqlCommand.Connection = mySqlConecta
                mySqlConecta.Open()
                Dim adaptador As New MySqlDataAdapter(mySqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                mySqlConecta.Close()
            Else
                sqlCommand.CommandText = strInstrucao
                sqlCommand.Connection = sqlConecta
                sqlConecta.Open()
                Dim adaptador As New SqlDataAdapter(sqlCommand)
                adaptador.Fill(ds)
                dt = ds.Tables(0)
                sqlConecta.Close()
            End If

            Dim listaretorno = New List(Of String)()
            For Each linha As DataRow In dt.Rows()
                ' The parameter variable is reused to hold each row's code; its original value is
                ' no longer needed once the query has run.
                codigoferiado = linha.Item("codigo").ToString
                Dim data As String = linha.Item("data").ToString
                listaretorno.Add(codigoferiado)

                ' Splits the DDMMYYYY text into day, month and year by position: "07092024"
                ' becomes "07/09/2024".
                data = Mid(data, 1, 2) + "/" + Mid(data, 3, 2) + "/" + Mid(data, 5, 4)
                listaretorno.Add(data)
                Dim repetir As String = linha.Item("repetir").ToString
                ' Normalises the engine-specific flag text to "True" or "False" so callers see the
                ' same values whichever engine is used.
                If repetir = "True" Or repetir = "1" Or repetir = "-1" Then
                    listaretorno.Add("True")
                Else
                    listaretorno.Add("False")
                End If
                Dim motivo As String = linha.Item("motivo").ToString
                listaretorno.Add(motivo)
            Next
            Return listaretorno

        Catch ex As Exception
            If sqlConecta IsNot Nothing Then sqlConecta.Dispose()
            If mySqlConecta IsNot Nothing Then mySqlConecta.Dispose()

            Dim listaretorno As List(Of String) = New List(Of String)
            ' The three-entry error list has the same shape as in the period method, so callers
            ' can check the first entry the same way.
            listaretorno.Add("ERRO")
            listaretorno.Add(Err.Description)
            listaretorno.Add(Err.Number)
            Return listaretorno

        End Try

    End Function

End Class
