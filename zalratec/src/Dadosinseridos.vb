Imports System.Data.SqlClient
Imports MySqlConnector

''' <summary>
''' Reads and writes rows of the table inseridos on either MySQL or SQL Server, chosen per call by
''' tipobase (the value 2 means MySQL, anything else SQL Server), with the connection string passed
''' in each time. Every method builds its SQL into the shared field strInstrucao, runs it on a fresh
''' connection and either flattens the rows into a List(Of String) with six entries per row (codigo,
''' data, hora, codigofuncionario, motivo, origem) or returns a status string, number or Boolean.
''' Dates are stored as "dd/MM/yyyy" text and times as "HH:mm" text, so date filters compare or
''' parse strings. Failures are caught and turned into marker values such as a list starting with
''' "ERRO", "-1" or False rather than rethrown. GravarPontoInserido is the entry point that
''' normalises raw input into an inseridosObj and routes it to Atualizarinserido or Gravarinserido.
''' </summary>
Public Class Dadosinseridos
    ''' <summary>
    ''' One row of inseridos as passed to Atualizarinserido and Gravarinserido; each field binds to
    ''' the parameter of the same name.
    ''' </summary>
    Public Class inseridosObj
        ''' <summary>
        ''' Key used in the WHERE of updates and as the first inserted value; GravarPontoInserido
        ''' fills it from a string, which VB converts to Integer.
        ''' </summary>
        Public codigo As Integer = 0
        Public data As String = String.Empty
        Public hora As String = String.Empty
        Public codigofuncionario As String = String.Empty
        Public motivo As String = String.Empty
        ''' <summary>
        ''' Held as text, but GravarPontoInserido stores the integer part of its input here, so a
        ''' value such as "2.7" arrives as "2".
        ''' </summary>
        Public origem As String = String.Empty
    End Class
    ''' <summary>
    ''' Shared by every method: each call overwrites it with its own SQL before executing, so after
    ''' a call it holds the last statement run. Commands are constructed with the previous value,
    ''' which is why each branch reassigns CommandText afterwards.
    ''' </summary>
    Public strInstrucao As String = String.Empty

    ''' <summary>
    ''' Returns all rows whose data text equals the given day, six list entries per row, or ["ERRO",
    ''' description, number] on any exception.
    ''' </summary>
    Function Retornalistainseridosnadata(dataconsulta As DateTime, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim conSQL As New SqlClient.SqlConnection(strConexao)

            Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

            Dim con As New MySqlConnection(strConexao)

            Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

            Dim tabela As New DataTable
            Dim ds As New DataSet

            ' Day and month are zero-padded, so day 5 of month 3 becomes "05/03/" plus the
            ' four-digit year, matching the stored text exactly; a different stored format would
            ' match nothing.
            Dim strdataconsulta As String = Format(dataconsulta, "dd/MM/yyyy")

            ' The formatted date is concatenated into the SQL rather than bound as a parameter.
            strInstrucao = "SELECT * FROM inseridos where data ='" & strdataconsulta & "'"

            ' The Using blocks dispose both connections even if Fill throws, before the Catch
            ' below builds the error list.
            Using con
            Using conSQL
            ' tipobase is compared with the string "2"; VB converts for the comparison, so the
            ' value 2 selects MySQL and every other value, including 0, selects SQL Server.
            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(ds)
                ' Fill puts the result set in the DataSet's first table; with no matching rows the
                ' table exists but is empty and the returned list is empty.
                tabela = ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                conSQL.Close()
            End If
            End Using
            End Using

            ' Flattened layout: entry 6k is codigo, 6k+1 data, 6k+2 hora, 6k+3 codigofuncionario,
            ' 6k+4 motivo, 6k+5 origem for the k-th row; DBNull becomes "".
            Dim lista As New List(Of String)
            For Each row As DataRow In tabela.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)
                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)
            Next

            Return lista
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            ' Err.Number is an Integer and is stored as its decimal text.
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Returns every row for one employee, ordered by codigo, using a bound parameter; same
    ''' six-entry layout and "ERRO" list on failure.
    ''' </summary>
    Function Retornalistainseridosporfuncionario(codigofuncionario As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim conSQL As New SqlClient.SqlConnection(strConexao)

            Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

            Dim con As New MySqlConnection(strConexao)

            Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

            Dim tabela As New DataTable
            Dim ds As New DataSet

            strInstrucao = "SELECT * FROM inseridos WHERE codigofuncionario = @codigofuncionario ORDER BY codigo"

            ' Both commands carry the same placeholder name, so only the branch that runs needs
            ' the parameter added.
            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                conSQL.Close()
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In tabela.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)
                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)
            Next

            Return lista
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Rows for one employee on one day, skipping rows whose codigo is "0" or empty and keeping
    ''' only the first row seen for each distinct data and hora pair.
    ''' </summary>
    Function Retornalistainseridosnadataporfuncionario(codigofuncionario As String, dataconsulta As DateTime, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim conSQL As New SqlClient.SqlConnection(strConexao)

            Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

            Dim con As New MySqlConnection(strConexao)

            Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

            Dim tabela As New DataTable
            Dim ds As New DataSet

            ' Same "dd/MM/yyyy" text as the stored column; the date is concatenated while the
            ' employee code is a bound parameter.
            Dim strdataconsulta As String = Format(dataconsulta, "dd/MM/yyyy")

            strInstrucao = "SELECT * FROM inseridos where data ='" & strdataconsulta & "' AND codigofuncionario = @codigofuncionario"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                conSQL.Close()
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In tabela.Rows
                Dim codigo As String = row("codigo").ToString
                Dim data As String = row("data").ToString
                Dim hora As String = row("hora").ToString
                ' And evaluates both sides, which is harmless here because both are plain string
                ' comparisons.
                If codigo <> "0" And codigo <> "" Then
                    ' The check runs against the list built so far, so with two rows at the same
                    ' hora the earlier one in result order wins.
                    If verificasedataehorajapossuemnalistagem(lista, data, hora) = False Then
                        lista.Add(codigo)
                        lista.Add(data)
                        lista.Add(hora)
                        lista.Add(row("codigofuncionario").ToString)
                        lista.Add(row("motivo").ToString)
                        lista.Add(row("origem").ToString)
                    End If
                End If
            Next

            Return lista
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Scans a list laid out in groups of six and reports whether any group already has this data
    ''' and hora; an empty list returns False without entering the loop.
    ''' </summary>
    Private Function verificasedataehorajapossuemnalistagem(listadados As List(Of String), ByVal data As String, ByVal hora As String) As Boolean

        Dim contador As Integer = listadados.Count - 1
        ' With Step 5 plus the increment inside the body, index advances by 6 per pass and lands
        ' on each group's data slot: 1, 7, 13, and so on.
        For index As Integer = 0 To contador Step 5
            ' Worked case with 12 entries: contador is 11; first pass index 0 becomes 1 and
            ' compares items 1 and 2; then 1+5=6 is within 11, becomes 7 and compares items 7 and
            ' 8; then 7+5=12 exceeds 11 and the loop ends.
            index += 1
            If data = listadados.Item(index) And hora = listadados.Item(index + 1) Then
                Return True
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Runs one query per calendar day from datainicio to datafim and appends each day's rows,
    ''' ordered by codigo, to a single list.
    ''' </summary>
    Function Retornalistainseridosnoperiodo(datainicio As DateTime, datafim As DateTime, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim lista As List(Of String)

            ' When datafim is before datainicio the count is negative and the loop below never
            ' runs, giving an empty list.
            Dim intdiferencadedata As Integer = DateDiff(DateInterval.Day, datainicio, datafim)

            lista = New List(Of String)
            ' Adding 1 makes both ends inclusive: from the first to the third of a month DateDiff
            ' gives 2, so cont runs 0, 1, 2 and three days are queried.
            intdiferencadedata += 1
            For cont = 0 To intdiferencadedata - 1
                Dim datapesquisa As DateTime = datainicio.AddDays(cont)
                Dim strdatapesquisa As String = Format(datapesquisa, "dd/MM/yyyy")

                ' Each day's date is concatenated into the SQL as "dd/MM/yyyy" text, the same
                ' format as the stored column.
                strInstrucao = "SELECT * FROM inseridos where data ='" & strdatapesquisa & "' ORDER BY codigo"

                ' New connections are created on every pass, so each day's query runs on its own
                ' connection.
                Dim conSQL As New SqlClient.SqlConnection(strConexao)

                Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

                Dim con As New MySqlConnection(strConexao)

                Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

                Dim tabela As New DataTable
                Dim ds As New DataSet

                If tipobase = "2" Then
                    cmdMYSQL.CommandText = strInstrucao
                    cmdMYSQL.Connection = con
                    con.Open()
                    Dim da As New MySqlDataAdapter(cmdMYSQL)
                    da.Fill(ds)
                    tabela = ds.Tables(0)
                    con.Close()
                Else
                    cmdSQL.CommandText = strInstrucao
                    cmdSQL.Connection = conSQL
                    conSQL.Open()
                    Dim da As New SqlDataAdapter(cmdSQL)
                    da.Fill(ds)
                    tabela = ds.Tables(0)
                    conSQL.Close()
                End If

                ' Rows go to the shared list in day order and, within a day, in codigo order.
                For Each row As DataRow In tabela.Rows
                    lista.Add(row("codigo").ToString)
                    lista.Add(row("data").ToString)
                    lista.Add(row("hora").ToString)
                    lista.Add(row("codigofuncionario").ToString)
                    lista.Add(row("motivo").ToString)
                    lista.Add(row("origem").ToString)
                Next
            Next

            Return lista
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Returns the row with the given codigo, or every row when codigoinserido is empty, in the
    ''' six-entry layout.
    ''' </summary>
    Function Retornadadosinseridos(codigoinserido As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim conSQL As New SqlClient.SqlConnection(strConexao)

            Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

            Dim con As New MySqlConnection(strConexao)

            Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

            Dim tabela As New DataTable
            Dim ds As New DataSet

            ' An empty code switches to a query with no WHERE, returning the whole table.
            If codigoinserido <> "" Then
                strInstrucao = "SELECT * FROM inseridos where codigo = @codigo"
            Else
                strInstrucao = "SELECT * FROM inseridos"
            End If

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                ' The parameter is added in both cases; in the unfiltered query the SQL simply has
                ' no placeholder for it.
                cmdMYSQL.Parameters.AddWithValue("@codigo", codigoinserido)
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", codigoinserido)
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                conSQL.Close()
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In tabela.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)
                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)
            Next
            Return lista
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Returns rows whose stored date text falls between the two days inclusive, letting the
    ''' database parse the text as a date instead of issuing one query per day.
    ''' </summary>
    Function Retornadadosinseridosporperiodo(datainicio As DateTime, datafim As DateTime, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim conSQL As New SqlClient.SqlConnection(strConexao)

            Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

            Dim con As New MySqlConnection(strConexao)

            Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

            Dim tabela As New DataTable
            Dim ds As New DataSet
            ' The WHERE clause appended below depends on the engine, because the parsing functions
            ' differ.
            strInstrucao = "SELECT * FROM inseridos"

            ' Bounds are built as "yyyy-MM-dd HH:mm:ss"; ToString("0#") pads to two digits, so
            ' month 3 gives "03". The start is midnight and the end 23:59:59, so the whole last
            ' day is included.
            Dim brdatainicio As String = datainicio.Year & "-" & datainicio.Month.ToString("0#") & "-" & datainicio.Day.ToString("0#") & " 00:00:00"
            Dim brdatafim As String = datafim.Year & "-" & datafim.Month.ToString("0#") & "-" & datafim.Day.ToString("0#") & " 23:59:59"

            If tipobase = "2" Then
                ' STR_TO_DATE with '%d/%m/%Y' reads the stored "dd/MM/yyyy" text as a date before
                ' the between comparison.
                strInstrucao += " WHERE STR_TO_DATE(data, '%d/%m/%Y') between '" & brdatainicio & "' and '" & brdatafim & "'"
            Else
                ' CONVERT style 103 parses the stored dd/mm/yyyy text and style 120 parses the
                ' yyyy-mm-dd hh:mi:ss bounds built above.
                strInstrucao += " WHERE CONVERT(datetime, data, 103) between CONVERT(datetime, '" & brdatainicio & "', 120) and CONVERT(datetime, '" & brdatafim & "', 120)"
            End If

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                conSQL.Close()
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In tabela.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)
                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)
            Next
            Return lista
        Catch ex As Exception
            ' Unlike the other list methods, failure returns an empty list with no "ERRO" marker,
            ' so an error looks the same as a period with no rows.
            Dim lista As New List(Of String)
            Return lista
        End Try

    End Function
    ''' <summary>
    ''' Returns every codigo in the table as eight-digit zero-padded text, "NAOENCONTRADO" when the
    ''' table is empty, or one "ERRO…" entry on failure.
    ''' </summary>
    Function Retornalistadecodigoscadastradosinseridos(cnpjcliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim lista As List(Of String)
        Try
            Dim conSQL As New SqlClient.SqlConnection(strConexao)

            Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

            Dim con As New MySqlConnection(strConexao)

            Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

            Dim tabela As New DataTable
            Dim ds As New DataSet

            strInstrucao = "SELECT codigo FROM inseridos"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(ds)
                tabela = ds.Tables(0)
                conSQL.Close()
            End If

            ' An empty table returns a one-entry marker list instead of an empty list.
            If tabela.Rows.Count = 0 Then
                lista = New List(Of String)
                lista.Add("NAOENCONTRADO")
                Return lista
            End If
            lista = New List(Of String)
            For Each row As DataRow In tabela.Rows
                Dim dadosaux As String = row("codigo").ToString
                ' Int converts the text to a number and drops any fraction, then the format pads
                ' to eight digits, e.g. "42" becomes "00000042"; a longer number keeps all its
                ' digits.
                dadosaux = Format(Int(dadosaux), "0000000#")
                lista.Add(dadosaux)
            Next
            Return lista
        Catch ex As Exception
            lista = New List(Of String)
            ' The error arrives as a single entry, number and description joined, unlike the
            ' three-entry error lists elsewhere.
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Overwrites data, hora, motivo, codigofuncionario and origem of the row with the object's
    ''' codigo. Returns "1" on success or an "ERRO: …" message, and disposes both connections in
    ''' Finally.
    ''' </summary>
    Function Atualizarinserido(inseridos As inseridosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim conSQL As New SqlClient.SqlConnection(strConexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        Dim con As New MySqlConnection(strConexao)

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

        Try
            ' The update's affected row count is not read, so a codigo that matches no row still
            ' returns "1".
            strInstrucao = "UPDATE inseridos SET data = @data, hora = @hora , motivo = @motivo , codigofuncionario = @codigofuncionario, " & _
                " origem = @origem " & _
                " Where codigo = @codigo"


            ' The MySQL branch returns early; Finally still runs and disposes both connections.
            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigo", inseridos.codigo)
                cmdMYSQL.Parameters.AddWithValue("@data", inseridos.data)
                cmdMYSQL.Parameters.AddWithValue("@hora", inseridos.hora)
                cmdMYSQL.Parameters.AddWithValue("@motivo", inseridos.motivo)
                cmdMYSQL.Parameters.AddWithValue("@codigofuncionario", inseridos.codigofuncionario)
                cmdMYSQL.Parameters.AddWithValue("@origem", inseridos.origem)
                con.Open()
                cmdMYSQL.ExecuteNonQuery()
                con.Close()

                Return "1"
            End If

            cmdSQL.CommandText = strInstrucao
            cmdSQL.Connection = conSQL
            cmdSQL.Parameters.AddWithValue("@codigo", inseridos.codigo)
            cmdSQL.Parameters.AddWithValue("@data", inseridos.data)
            cmdSQL.Parameters.AddWithValue("@hora", inseridos.hora)
            cmdSQL.Parameters.AddWithValue("@motivo", inseridos.motivo)
            cmdSQL.Parameters.AddWithValue("@codigofuncionario", inseridos.codigofuncionario)
            cmdSQL.Parameters.AddWithValue("@origem", inseridos.origem)
            conSQL.Open()
            cmdSQL.ExecuteNonQuery()
            conSQL.Close()

            Return "1"
        Catch ex As Exception
            ' Only the first 100 characters of the error text are appended, keeping the returned
            ' message short.
            Dim ErrorText = Err.Description
            Return "ERRO: Atualizando Usuário: " & Mid(ErrorText, 1, 100)
        Finally
            con.Dispose()
            conSQL.Dispose()
        End Try


    End Function
    ''' <summary>
    ''' Deletes the row with the given codigo; True when the command runs without exception, whether
    ''' or not a row existed, and False on any exception.
    ''' </summary>
    Function Excluirinserido(codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim conSQL As New SqlClient.SqlConnection(strConexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        Dim con As New MySqlConnection(strConexao)

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

        ' Assigned before the Try, so the shared field changes even if the call then fails.
        strInstrucao = "DELETE FROM inseridos WHERE codigo = @codigo"

        Try

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigo", codigo)
                con.Open()
                cmdMYSQL.ExecuteNonQuery()
                con.Close()

                Return True
            End If

            cmdSQL.CommandText = strInstrucao
            cmdSQL.Connection = conSQL
            cmdSQL.Parameters.AddWithValue("@codigo", codigo)
            conSQL.Open()
            cmdSQL.ExecuteNonQuery()
            conSQL.Close()

            Return True
        Catch ex As Exception
            Return False
        Finally
            con.Dispose()
            conSQL.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one row from the object and returns "1" on success or "ERRO: …" with the first 100
    ''' characters of the error text.
    ''' </summary>
    Function Gravarinserido(inseridos As inseridosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim conSQL As New SqlClient.SqlConnection(strConexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        Dim con As New MySqlConnection(strConexao)

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

        Try
            ' With no column list, VALUES is positional, so the table's columns must be in the
            ' order codigo, data, hora, codigofuncionario, motivo, origem; the parameters below
            ' are bound by name, so the order of the AddWithValue calls does not matter.
            strInstrucao = "INSERT INTO inseridos VALUES(@codigo, @data,  @hora, @codigofuncionario, " & _
                " @motivo,   @origem)"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigo", inseridos.codigo)
                cmdMYSQL.Parameters.AddWithValue("@data", inseridos.data)
                cmdMYSQL.Parameters.AddWithValue("@hora", inseridos.hora)
                cmdMYSQL.Parameters.AddWithValue("@motivo", inseridos.motivo)
                cmdMYSQL.Parameters.AddWithValue("@codigofuncionario", inseridos.codigofuncionario)
                cmdMYSQL.Parameters.AddWithValue("@origem", inseridos.origem)
                con.Open()
                cmdMYSQL.ExecuteNonQuery()
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", inseridos.codigo)
                cmdSQL.Parameters.AddWithValue("@data", inseridos.data)
                cmdSQL.Parameters.AddWithValue("@hora", inseridos.hora)
                cmdSQL.Parameters.AddWithValue("@motivo", inseridos.motivo)
                cmdSQL.Parameters.AddWithValue("@codigofuncionario", inseridos.codigofuncionario)
                cmdSQL.Parameters.AddWithValue("@origem", inseridos.origem)
                conSQL.Open()
                cmdSQL.ExecuteNonQuery()
                conSQL.Close()
            End If

            Return "1"
        Catch ex As Exception
            Dim ErrorText = Err.Description
            Return "ERRO: Não foi possível SALVAR inserido! " & Mid(Err.Description, 1, 100)
        Finally
            con.Dispose()
            conSQL.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest codigo as an Integer: 0 when the table is empty, -2 when the result has
    ''' no row, -1 on any exception.
    ''' </summary>
    Function RetornaMaiorcodigoCadastradoinseridos(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim tabela As New DataTable
        Dim Ds As New DataSet

        Dim conSQL As New SqlClient.SqlConnection(strConexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        ' Only the MySQL connection gets a 2-second connect timeout; the SQL Server one keeps
        ' whatever the connection string sets.
        Dim con As New MySqlConnection(strConexao & ";Connect Timeout=2")

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

        Try
            strInstrucao = "SELECT MAX(codigo) FROM inseridos"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                conSQL.Close()
            End If

            For Each row As DataRow In tabela.Rows
                ' MAX over an empty table yields NULL, which ToString turns into "", so an empty
                ' table returns 0.
                If row(0).ToString = "" Then
                    Return 0
                End If
                ' Returns from inside the loop, so only the first row is read.
                Return Convert.ToInt32(row(0).ToString)
            Next
            ' The string "-2" is converted to the Integer return type.
            Return "-2"
        Catch ex As Exception
            Dim ret As String = Err.Description & " " & Err.Number
            ' The error text is built but the caller receives only -1.
            Return "-1"
        End Try

    End Function
    ''' <summary>
    ''' Returns "1" when a row with this codigo exists, "0" when none does, or "ERRO: …" on failure.
    ''' </summary>
    Function verificasecodigoinseridosexiste(codigoinseridos As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim tabela As New DataTable
        Dim Ds As New DataSet

        Dim conSQL As New SqlClient.SqlConnection(strConexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        Dim con As New MySqlConnection(strConexao)

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)
        Try
            strInstrucao = "SELECT * FROM inseridos where codigo = @codigo"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigo", codigoinseridos)
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigo", codigoinseridos)
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                conSQL.Close()
            End If

            ' Any count above zero is reported as "1", so duplicates look the same as a single
            ' match.
            If tabela.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If

        Catch ex As Exception
            Dim Errortext = Err.Description
            Return "ERRO: " & Mid(Errortext, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Checks whether the employee already has a row at this exact date and minute; returns "1",
    ''' "0" or "ERRO: …".
    ''' </summary>
    Function verificasemarcacaoinseridosexiste(codigofuncionario As String, dataehora As DateTime, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim tabela As New DataTable
        Dim Ds As New DataSet

        Dim conSQL As New SqlClient.SqlConnection(strConexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        Dim con As New MySqlConnection(strConexao)

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)
        Dim strdata = Format(dataehora, "dd/MM/yyyy")
        ' HH is the 24-hour clock and seconds are dropped, so 14:05:37 becomes "14:05", matching
        ' the stored hora text.
        Dim strhora = Format(dataehora, "HH:mm")
        Try
            ' Date and time are concatenated into the SQL while the employee code is a bound
            ' parameter; all three must match exactly.
            strInstrucao = "SELECT codigo FROM inseridos where data = '" & strdata & "' and hora ='" & strhora & "' and codigofuncionario = @codigofuncionario"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                cmdMYSQL.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                cmdSQL.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                conSQL.Close()
            End If

            If tabela.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If

        Catch ex As Exception
            Dim Errortext = Err.Description
            Return "ERRO: " & Mid(Errortext, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' tipo 0 updates an existing row and any other value inserts a new one; returns True only when
    ''' the called method reports "1".
    ''' </summary>
    Function GravarPontoInserido(tipo As Integer, data As String, hora As String, codigo As String, codigofuncionario As String, motivo As String, origem As String, tipobase As String, Strconexao As String) As Boolean
        ' A separate instance is used, so the SQL written into its strInstrucao does not change
        ' this instance's field.
        Dim dadosinseridos As New Dadosinseridos
        Dim inseridos As New Dadosinseridos.inseridosObj
        ' Blank or whitespace-only data takes the current date and also replaces hora with the
        ' current time, discarding any hora passed in.
        If data.Trim = "" Then
            data = Format(Date.Now, "dd/MM/yyyy")
            hora = Format(Date.Now, "HH:mm")
        End If
        ' Dot-separated input such as "05.03.…" becomes the slash form stored in the table.
        data = data.Replace(".", "/")
        ' The string code is converted to Integer here, outside any Try, so non-numeric text
        ' throws to the caller instead of returning False.
        inseridos.codigo = codigo
        inseridos.codigofuncionario = codigofuncionario
        inseridos.data = data
        inseridos.hora = hora
        inseridos.motivo = motivo
        ' Int drops any fraction of the numeric text and the result is stored back as a string;
        ' non-numeric text throws here.
        inseridos.origem = Int(origem)

        If tipo = 0 Then
            'atualiza dados do inserido
            Dim retorno As String = dadosinseridos.Atualizarinserido(inseridos, tipobase, Strconexao)
            ' Success is "1", which IsNumeric accepts; the "ERRO: …" messages are not numeric, so
            ' they map to False.
            If IsNumeric(retorno) Then
                Return True
            Else
                Return False
            End If
        Else
            'Grava dados do inserido
            Dim retorno As String = dadosinseridos.Gravarinserido(inseridos, tipobase, Strconexao)
            If IsNumeric(retorno) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the table's row count as text, or "ERRO" on failure or when the result has no row.
    ''' </summary>
    Function Retornatotalderegistrosdatabelainseridos(tipobase As String, Strconexao As String) As String
        Dim tabela As New DataTable
        Dim Ds As New DataSet

        Dim conSQL As New SqlClient.SqlConnection(Strconexao)

        Dim cmdSQL As New SqlClient.SqlCommand(strInstrucao, conSQL)

        ' As in RetornaMaiorcodigoCadastradoinseridos, only the MySQL connection gets a 2-second
        ' connect timeout.
        Dim con As New MySqlConnection(Strconexao & ";Connect Timeout=2")

        Dim cmdMYSQL As New MySqlCommand(strInstrucao, con)

        Try
            strInstrucao = "SELECT COUNT(*) FROM inseridos"

            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = con
                con.Open()
                Dim da As New MySqlDataAdapter(cmdMYSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                con.Close()
            Else
                cmdSQL.CommandText = strInstrucao
                cmdSQL.Connection = conSQL
                conSQL.Open()
                Dim da As New SqlDataAdapter(cmdSQL)
                da.Fill(Ds)
                tabela = Ds.Tables(0)
                conSQL.Close()
            End If


            For Each row As DataRow In tabela.Rows
                ' The Int32 count is converted to the String return type; only the first row is
                ' read.
                Return Convert.ToInt32(row(0).ToString)
            Next
            ' COUNT(*) returns one row, so this is reached only if the result set is empty.
            Return "ERRO"
        Catch ex As Exception
            Return "ERRO"
        End Try
    End Function
End Class
