' Reads and writes rows of the desconsiderados table (codigo, codigogerado, data, hora,
' codigofuncionario, motivo, origem) on MySQL or SQL Server, chosen per call by tipobase: 2 uses
' MySqlConnector and any other value uses SqlClient. Each method creates a connection and command
' for both engines from the same connection string. It writes its SQL into the shared strInstrucao
' field, opens only the chosen connection, then fills a DataSet or executes the statement and
' closes the connection. Query methods flatten every row into seven strings in fixed column order,
' so callers read results in groups of seven. Most failures are caught and returned as marker
' values such as ERRO, NAOENCONTRADO, -1 or False. Dates are stored as dd/MM/yyyy text and times
' as HH:mm text, and lookups match these by exact string.
Imports System.Data
Imports System.Data.SqlClient
Imports MySqlConnector

Public Class Dadosdesconsiderados

    ''' <summary>
    ''' Holds the SQL text of the most recent statement. Each method assigns it after its commands
    ''' were created from the old value, and copies it into CommandText before running, so the
    ''' constructor-time text is replaced before execution.
    ''' </summary>
    Public strInstrucao As String
    ''' <summary>
    ''' Carries one row's values into Gravardesconsiderado and Atualizardesconsiderado, which bind
    ''' each field to the parameter of the same name; codigo and origem default to 0 and the text
    ''' fields to empty strings.
    ''' </summary>
    Public Class desconsideradosObj
        Public codigo As Integer = 0
        Public codigogerado As String = String.Empty
        ''' <summary>
        ''' Kept as text; the lookups compare it with a dd/MM/yyyy string, so a row is only found if
        ''' it was stored in exactly that form.
        ''' </summary>
        Public data As String = String.Empty
        ''' <summary>
        ''' Kept as text; verificasedataehoraforamdesconsiderados compares it with an HH:mm string,
        ''' so stored times need the same two-digit, 24-hour form.
        ''' </summary>
        Public hora As String = String.Empty
        Public codigofuncionario As String = String.Empty
        Public motivo As String = String.Empty
        Public origem As Integer = 0
    End Class

    Public Sub New()
        Me.strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Returns every row whose data text equals the given day, flattened seven strings per row; for
    ''' two matching rows the list has 14 entries and the second row's motivo is at index 12 (7 +
    ''' 5).
    ''' </summary>
    Public Function Retornalistadesconsideradosnadata(dataconsulta As DateTime, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim sqlcon As New SqlConnection(strConexao)
            Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)
            Dim mySqlCon As New MySqlConnection(strConexao)
            Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
            Dim dt As New DataTable
            Dim ds As New DataSet
            Dim data As String

            ' Day and month are zero-padded, so day 5 of month 3 gives 05/03 followed by the
            ' four-digit year; in a .NET custom format the '/' is written as the current culture's
            ' date separator, which must match the stored text.
            data = Format(dataconsulta, "dd/MM/yyyy")

            Me.strInstrucao = "SELECT * FROM desconsiderados where data ='" & data & "'"

            ' tipobase 2 takes the MySQL branch and any other number takes SqlClient; the Integer
            ' is compared with the string "2" through numeric conversion.
            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                ' Tables(0) is the single result set of the SELECT and replaces the empty
                ' DataTable created at declaration.
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            Dim lista As New List(Of String)
            ' With no matching rows the list stays empty, which a caller tells apart from the
            ' error list below by checking for ERRO as the first entry.
            For Each row As DataRow In dt.Rows

                lista.Add(row("codigo").ToString)
                lista.Add(row("codigogerado").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)

                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)

            Next
            Return lista
        Catch ex As Exception
            ' Errors return three entries: the marker ERRO, the message, and the error number
            ' converted to text, so a caller must check the first entry before reading groups of
            ' seven.
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Same shape as Retornalistadesconsideradosnadata but narrowed to one codigofuncionario, which
    ''' is bound as a parameter while the day is inlined as dd/MM/yyyy text.
    ''' </summary>
    Public Function Retornalistadesconsideradosnadatafuncionario(codigofuncionario As String, dataconsulta As DateTime, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim sqlcon As New SqlConnection(strConexao)
            Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)
            Dim mySqlCon As New MySqlConnection(strConexao)
            Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
            Dim dt As New DataTable
            Dim ds As New DataSet
            Dim data As String
            data = Format(dataconsulta, "dd/MM/yyyy")
            Me.strInstrucao = "SELECT * FROM desconsiderados where data ='" & data & "' AND codigofuncionario = @codigofuncionario"
            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                ' The parameter is added after CommandText is set and before Fill runs the
                ' command; both drivers accept the @ name used in the SQL text.
                mySqlCmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If
            Dim lista As New List(Of String)
            For Each row As DataRow In dt.Rows

                lista.Add(row("codigo").ToString)
                lista.Add(row("codigogerado").ToString)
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
    ''' Walks the range one day at a time and runs one query per day, appending each day's rows in
    ''' calendar order, so a range of n days opens n connections one after another.
    ''' </summary>
    Public Function Retornalistadesconsideradosnoperiodo(datainicio As DateTime, datafim As DateTime, tipobase As Integer, strConexao As String) As List(Of String)

        Try

            Dim numerodias As Integer = DateDiff(DateInterval.Day, datainicio, datafim)

            Dim lista As New List(Of String)

            ' The +1 makes both ends inclusive: from a first day to two days later DateDiff is 2,
            ' numerodias becomes 3 and contadias runs 0, 1, 2. If datafim is before datainicio,
            ' numerodias is 0 or less and the loop does not run, giving an empty list.
            numerodias = numerodias + 1
            For contadias = 0 To (numerodias - 1)
                Dim data As String
                Dim dataaux = datainicio.AddDays(contadias)
                data = Format(dataaux, "dd/MM/yyyy")
                Me.strInstrucao = "SELECT * FROM desconsiderados where data ='" & data & "'"
                ' A fresh connection and command pair is built on every pass because each day has
                ' its own SQL text.
                Dim sqlcon As New SqlConnection(strConexao)
                Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

                Dim mySqlCon As New MySqlConnection(strConexao)
                Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
                Dim dt As New DataTable
                Dim ds As New DataSet

                If tipobase = "2" Then
                    mySqlCmd.CommandText = Me.strInstrucao
                    mySqlCmd.Connection = mySqlCon
                    mySqlCon.Open()
                    Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                    mySqlDA.Fill(ds)
                    dt = ds.Tables(0)
                    mySqlCon.Close()
                Else
                    sqlcmd.CommandText = Me.strInstrucao
                    sqlcmd.Connection = sqlcon
                    sqlcon.Open()
                    Dim sqlda As New SqlDataAdapter(sqlcmd)
                    sqlda.Fill(ds)
                    dt = ds.Tables(0)
                    sqlcon.Close()
                End If

                ' Rows are appended to the single list declared before the loop, so all days share
                ' one flat sequence of seven-string groups.
                For Each row As DataRow In dt.Rows

                    lista.Add(row("codigo").ToString)
                    lista.Add(row("codigogerado").ToString)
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
    ''' Selects the whole range in one statement by turning the stored dd/MM/yyyy text into a date
    ''' with STR_TO_DATE, a MySQL function, and comparing it with text bounds.
    ''' </summary>
    Public Function Retornadadosmarcacoesdesconsideradasporperiodo(datainicio As DateTime, datafim As DateTime, tipobase As Integer, strConexao As String) As List(Of String)

        Try

            Dim sqlcon As New SqlConnection(strConexao)
            Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

            Dim mySqlCon As New MySqlConnection(strConexao)
            Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
            Dim dt As New DataTable
            Dim ds As New DataSet

            Me.strInstrucao = "SELECT * FROM desconsiderados"
            Dim compinicio As String
            Dim compfim As String
            ' Bounds are built as year-month-day with padded month and day: month 3, day 7 become
            ' -03-07. "0#" adds a leading zero to one digit and leaves two digits as they are. The
            ' start uses 00:00:00 and the end 23:59:59 so the whole last day falls inside BETWEEN.
            compinicio = datainicio.Year & "-" & datainicio.Month.ToString("0#") & "-" & datainicio.Day.ToString("0#") & " 00:00:00"
            compfim = datafim.Year & "-" & datafim.Month.ToString("0#") & "-" & datafim.Day.ToString("0#") & " 23:59:59"
            ' The same statement text is given to whichever branch runs below.
            Me.strInstrucao = Me.strInstrucao & " WHERE STR_TO_DATE(data, '%d/%m/%Y') between '" & compinicio & "' and '" & compfim & "'"
            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            Dim lista As New List(Of String)

            For Each row As DataRow In dt.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("codigogerado").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)

                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)

            Next
            Return lista

        Catch ex As Exception
            ' Unlike the sibling list methods, a failure here returns an empty list, the same
            ' result as a range with no rows.
            Dim lista As New List(Of String)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Returns every row for one codigofuncionario whatever the date, in the order the server
    ''' returns them, seven strings per row.
    ''' </summary>
    Public Function Retornalistadesconsideradosporfuncionario(codigofuncionario As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim lista As New List(Of String)
            Me.strInstrucao = "SELECT * FROM desconsiderados where codigofuncionario = @codigofuncionario"

            Dim sqlcon As New SqlConnection(strConexao)
            Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

            Dim mySqlCon As New MySqlConnection(strConexao)
            Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
            Dim dt As New DataTable
            Dim ds As New DataSet

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            For Each row As DataRow In dt.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("codigogerado").ToString)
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
    ''' Looks up one row by codigo and returns its seven fields; the Return inside the loop means
    ''' only the first row is used if several match.
    ''' </summary>
    Public Function Retornadadosdesconsiderado(codigodesconsiderado As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try

            Dim sqlcon As New SqlConnection(strConexao)
            Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

            Dim mySqlCon As New MySqlConnection(strConexao)
            Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
            Dim dt As New DataTable
            Dim ds As New DataSet

            Me.strInstrucao = "SELECT * FROM desconsiderados where codigo = @codigo"

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigo", codigodesconsiderado)
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigo", codigodesconsiderado)
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            Dim lista As New List(Of String)

            For Each row As DataRow In dt.Rows

                lista.Add(row("codigo").ToString)
                lista.Add(row("codigogerado").ToString)
                lista.Add(row("data").ToString)
                lista.Add(row("hora").ToString)
                lista.Add(row("codigofuncionario").ToString)
                lista.Add(row("motivo").ToString)
                lista.Add(row("origem").ToString)
                Return lista
            Next

            ' Reached only when the query returned no rows. The list holds NAOENCONTRADO followed
            ' by the searched code, so a caller can tell it apart from a seven-entry hit and the
            ' three-entry ERRO list.
            Dim listanaoencontrado As New List(Of String)
            listanaoencontrado.Add("NAOENCONTRADO")
            listanaoencontrado.Add(codigodesconsiderado)
            Return listanaoencontrado
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Returns every codigo in the table as eight-digit text, in the order the server returns them.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosdesconsiderados(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try

            Dim sqlcon As New SqlConnection(strConexao)
            Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

            Dim mySqlCon As New MySqlConnection(strConexao)
            Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)
            Dim dt As New DataTable
            Dim ds As New DataSet

            Me.strInstrucao = "SELECT codigo FROM desconsiderados"

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            ' An empty table gives a one-entry list holding NAOENCONTRADO instead of an empty
            ' list.
            If dt.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                Return naoencontrado
            End If

            Dim lista As New List(Of String)

            For Each row As DataRow In dt.Rows

                Dim codigo As String

                codigo = row("codigo").ToString

                ' Int turns the text into a number and then the mask pads it to eight digits: 42
                ' becomes 00000042, and a value longer than eight digits keeps all its digits.
                lista.Add(Format(Int(codigo), "0000000#"))

            Next
            Return lista
        Catch ex As Exception
            Dim naoencontrado As New List(Of String)
            ' Failure here is a single string, ERRO followed at once by the error number, a dash
            ' and the message, not the three-entry form used by the other list methods.
            naoencontrado.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return naoencontrado
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every column except codigo on the row whose codigo matches and returns "1". The
    ''' affected-row count is not read, so a codigo with no row still returns "1".
    ''' </summary>
    Public Function Atualizardesconsiderado(desconsiderados As desconsideradosObj, tipobase As Integer, strConexao As String) As String

        Dim sqlcon As New SqlConnection(strConexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

        Dim mySqlCon As New MySqlConnection(strConexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        ' Every field of the object is bound as a parameter, and none is inlined into this
        ' statement.
        Me.strInstrucao = "UPDATE desconsiderados SET codigogerado = @codigogerado , data = @data , hora = @hora , codigofuncionario = @codigofuncionario , motivo = @motivo, origem = @origem  Where codigo = @codigo"
        Try

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigo", desconsiderados.codigo)
                mySqlCmd.Parameters.AddWithValue("@codigogerado", desconsiderados.codigogerado)
                mySqlCmd.Parameters.AddWithValue("@data", desconsiderados.data)
                mySqlCmd.Parameters.AddWithValue("@hora", desconsiderados.hora)
                mySqlCmd.Parameters.AddWithValue("@codigofuncionario", desconsiderados.codigofuncionario)
                mySqlCmd.Parameters.AddWithValue("@motivo", desconsiderados.motivo)
                mySqlCmd.Parameters.AddWithValue("@origem", desconsiderados.origem)

                mySqlCon.Open()
                mySqlCmd.ExecuteNonQuery()
                mySqlCon.Close()

            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigo", desconsiderados.codigo)
                sqlcmd.Parameters.AddWithValue("@codigogerado", desconsiderados.codigogerado)
                sqlcmd.Parameters.AddWithValue("@data", desconsiderados.data)
                sqlcmd.Parameters.AddWithValue("@hora", desconsiderados.hora)
                sqlcmd.Parameters.AddWithValue("@codigofuncionario", desconsiderados.codigofuncionario)
                sqlcmd.Parameters.AddWithValue("@motivo", desconsiderados.motivo)
                sqlcmd.Parameters.AddWithValue("@origem", desconsiderados.origem)

                sqlcon.Open()
                sqlcmd.ExecuteNonQuery()
                sqlcon.Close()
            End If
            Return "1"
        Catch ex As Exception
            Dim strerro As String = Err.Description
            ' Mid keeps only the first 100 characters of the message; GravarPontodesconsiderado
            ' treats anything other than "1" as failure.
            Return "ERRO: Atualizando Usuário: " & Mid(strerro, 1, 100)

        End Try

    End Function

    ''' <summary>
    ''' Deletes the row with the given codigo. True means the statement ran, including when no row
    ''' matched, and False means an exception was caught.
    ''' </summary>
    Public Function Excluirdesconsiderado(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean

        Dim sqlcon As New SqlConnection(strConexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

        Dim mySqlCon As New MySqlConnection(strConexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        Me.strInstrucao = "DELETE FROM desconsiderados WHERE codigo = @codigo"

        Try

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigo", codigo)
                mySqlCon.Open()
                mySqlCmd.ExecuteNonQuery()
                mySqlCon.Close()
            Else

                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigo", codigo)
                sqlcon.Open()
                sqlcmd.ExecuteNonQuery()
                sqlcon.Close()
            End If

            Return True

        Catch ex As Exception

            Return False

        End Try


    End Function

    ''' <summary>
    ''' Inserts one row. VALUES has no column list, so the table's columns must be in the order
    ''' codigo, codigogerado, data, hora, codigofuncionario, motivo, origem. codigo is written as
    ''' supplied, and a row the database rejects returns the ERRO text.
    ''' </summary>
    Public Function Gravardesconsiderado(desconsiderados As desconsideradosObj, tipobase As Integer, strConexao As String) As String

        Dim sqlcon As New SqlConnection(strConexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

        Dim mySqlCon As New MySqlConnection(strConexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        Try

            Me.strInstrucao = "INSERT INTO desconsiderados VALUES(@codigo, @codigogerado, @data, @hora , @codigofuncionario, @motivo, @origem)"

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigo", desconsiderados.codigo)
                mySqlCmd.Parameters.AddWithValue("@codigogerado", desconsiderados.codigogerado)
                mySqlCmd.Parameters.AddWithValue("@data", desconsiderados.data)
                mySqlCmd.Parameters.AddWithValue("@hora", desconsiderados.hora)
                mySqlCmd.Parameters.AddWithValue("@codigofuncionario", desconsiderados.codigofuncionario)
                mySqlCmd.Parameters.AddWithValue("@motivo", desconsiderados.motivo)
                mySqlCmd.Parameters.AddWithValue("@origem", desconsiderados.origem)

                mySqlCon.Open()
                mySqlCmd.ExecuteNonQuery()
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigo", desconsiderados.codigo)
                sqlcmd.Parameters.AddWithValue("@codigogerado", desconsiderados.codigogerado)
                sqlcmd.Parameters.AddWithValue("@data", desconsiderados.data)
                sqlcmd.Parameters.AddWithValue("@hora", desconsiderados.hora)
                sqlcmd.Parameters.AddWithValue("@codigofuncionario", desconsiderados.codigofuncionario)
                sqlcmd.Parameters.AddWithValue("@motivo", desconsiderados.motivo)
                sqlcmd.Parameters.AddWithValue("@origem", desconsiderados.origem)

                sqlcon.Open()
                sqlcmd.ExecuteNonQuery()
                sqlcon.Close()
            End If

            Return "1"

        Catch ex As Exception

            Dim strerro As String = Err.Description
            Return "ERRO: Não foi possível SALVAR desconsiderado! " & Mid(Err.Description, 1, 100)

        End Try

    End Function

    ''' <summary>
    ''' Returns the highest codigo: 0 for an empty table, -1 when the query fails, and -2 if no row
    ''' comes back at all. With codes 1, 2 and 7 it returns 7.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradodesconsiderados(tipobase As Integer, strConexao As String) As Integer

        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim sqlcon As New SqlConnection(strConexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

        Dim mySqlCon As New MySqlConnection(strConexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        Try

            Me.strInstrucao = "SELECT max(codigo) FROM desconsiderados"

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            For Each row As DataRow In dt.Rows
                ' MAX over an empty table yields one row holding NULL; the DataRow holds DBNull,
                ' whose text is empty, hence the 0.
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next
            ' The string literal is converted to the Integer -2 on return.
            Return "-2"

        Catch ex As Exception
            Dim strerro As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Reports whether a row with this codigo exists: "1" if any row matches, "0" if none, or
    ''' "ERRO: " plus at most 100 characters of the message.
    ''' </summary>
    Public Function verificasecodigodesconsideradosexiste(codigodesconsiderados As String, tipobase As Integer, strConexao As String) As String

        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim sqlcon As New SqlConnection(strConexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)

        Dim mySqlCon As New MySqlConnection(strConexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        Try

            Me.strInstrucao = "SELECT * FROM desconsiderados where codigo = @codigo"

            If tipobase = "2" Then

                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigo", codigodesconsiderados)
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()

            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigo", codigodesconsiderados)
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()

            End If

            If dt.Rows.Count = 0 Then Return "0"

            Return "1"

        Catch ex As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: " & Mid(strerro, 1, 100)
        End Try


    End Function

    ''' <summary>
    ''' Builds a desconsideradosObj from text arguments and passes it to Atualizardesconsiderado or
    ''' Gravardesconsiderado on a new Dadosdesconsiderados instance, so this instance's strInstrucao
    ''' stays as it was.
    ''' </summary>
    Public Function GravarPontodesconsiderado(tipo As Integer, data As String, hora As String, codigo As String, codigofuncionario As String, motivo As String, origem As String, tipobase As String, Strconexao As String) As Boolean

        Dim depdesconsiderados As New Dadosdesconsiderados
        Dim desconsiderados As New Dadosdesconsiderados.desconsideradosObj

        ' A blank date means now: date and time both take the current date and HH:mm time, and any
        ' hora passed in is discarded. A non-blank date keeps hora as given.
        If data.Trim = "" Then
            data = Format(Date.Now, "dd/MM/yyyy")
            hora = Format(Date.Now, "HH:mm")
        End If

        ' Dots become slashes, so a date typed as 05.03 plus the year is stored as 05/03 plus the
        ' year, the form the lookups search for.
        data = data.Replace(".", "/")

        ' codigo is text assigned to an Integer field and origem goes through Int, so non-numeric
        ' text raises an exception here, and this method has no Try to catch it.
        desconsiderados.codigo = codigo
        desconsiderados.codigofuncionario = codigofuncionario
        desconsiderados.data = data
        desconsiderados.hora = hora
        desconsiderados.motivo = motivo
        desconsiderados.origem = Int(origem)

        ' tipo 0 updates the record; any other value inserts it. True is returned only when the
        ' called method reports "1"; its "ERRO" string gives False. codigogerado is never set on
        ' this path, so it is written as an empty string.
        If tipo = 0 Then
            Return depdesconsiderados.Atualizardesconsiderado(desconsiderados, tipobase, Strconexao) = "1"
        Else
            Return depdesconsiderados.Gravardesconsiderado(desconsiderados, tipobase, Strconexao) = "1"
        End If

    End Function

    ''' <summary>
    ''' Counts all rows. The Int32 from COUNT(*) is returned as its text, so 15 rows give "15",
    ''' while any failure gives "ERRO".
    ''' </summary>
    Public Function Retornatotalderegistrosdatabeladesconsiderados(tipobase As String, Strconexao As String) As String

        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sqlcon As New SqlConnection(Strconexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)
        Dim mySqlCon As New MySqlConnection(Strconexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        Try
            Me.strInstrucao = "SELECT COUNT(*) FROM desconsiderados"

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If
            ' COUNT(*) without grouping returns exactly one row, so the loop returns on its first
            ' pass.
            For Each row As DataRow In dt.Rows
                Return Convert.ToInt32(row(0).ToString)
            Next
            Return "ERRO"
        Catch ex As Exception
            Return "ERRO"
        End Try

    End Function

    ''' <summary>
    ''' Checks whether codigofuncionario has a row at the exact minute of dataehora: the value is
    ''' split into dd/MM/yyyy and HH:mm text, so seconds are dropped and 14:05:59 matches a stored
    ''' 14:05. Returns "1", "0" or "ERRO: " with up to 100 characters of the message.
    ''' </summary>
    Public Function verificasedataehoraforamdesconsiderados(codigofuncionario As String, dataehora As DateTime, tipobase As Integer, strConexao As String) As String

        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sqlcon As New SqlConnection(strConexao)
        Dim sqlcmd As New SqlCommand(Me.strInstrucao, sqlcon)
        Dim mySqlCon As New MySqlConnection(strConexao)
        Dim mySqlCmd As New MySqlCommand(Me.strInstrucao, mySqlCon)

        Dim data As String
        Dim hora As String

        data = Format(dataehora, "dd/MM/yyyy")
        hora = Format(dataehora, "HH:mm")

        Try
            ' Only codigo is selected because only the number of rows returned is used.
            Me.strInstrucao = "SELECT codigo FROM desconsiderados where data = '" & data & "' and hora ='" & hora & "' and codigofuncionario = @codigofuncionario"

            If tipobase = "2" Then
                mySqlCmd.CommandText = Me.strInstrucao
                mySqlCmd.Connection = mySqlCon
                mySqlCmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                mySqlCon.Open()
                Dim mySqlDA As New MySqlDataAdapter(mySqlCmd)
                mySqlDA.Fill(ds)
                dt = ds.Tables(0)
                mySqlCon.Close()
            Else
                sqlcmd.CommandText = Me.strInstrucao
                sqlcmd.Connection = sqlcon
                sqlcmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                sqlcon.Open()
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds)
                dt = ds.Tables(0)
                sqlcon.Close()
            End If

            If dt.Rows.Count = 0 Then Return "0"

            Return "1"

        Catch ex As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: " & Mid(strerro, 1, 100)
        End Try

    End Function


End Class
