' Reads, inserts, updates, deletes and copies rows of the cargapormes table, where each row holds
' 31 day columns d01 to d31 plus mes, ano, cargahoraria and codigogerado. Each database method
' takes a connection string and a tipobase flag. A value of 2 sends the work through
' MySqlConnector and any other value through SqlClient, and both connection objects are built from
' the same string before the branch. The SQL text passes through the shared strInstrucao field,
' which each method reassigns before running it. The three row readers flatten rows into string
' lists of 35 entries per row. Writes report success as "1" or True and failure as error text or
' False, and duplicarcargapormes reuses Gravarcargaporms to save its copies.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySqlConnector

Public Class Dadoscargapormes
    ''' <summary>
    ''' Holds the SQL text of the most recent call. Each method builds its command objects with
    ''' whatever value the previous call left here. It then overwrites the field and copies the new
    ''' text into CommandText before executing, so the old value never runs.
    ''' </summary>
    Public strInstrucao As String = String.Empty

    ''' <summary>
    ''' Carries one month of workload into Gravarcargaporms and Atualizarcargaporms, which bind each
    ''' field to the placeholder of the same name.
    ''' </summary>
    Public Class cargapormesObj
        ''' <summary>
        ''' d01 to d31 hold one value per day of the month. All 31 are bound on every insert and
        ''' update even for shorter months, so days that were never set go in as empty strings.
        ''' </summary>
        Public d01 As String = String.Empty
        Public d02 As String = String.Empty
        Public d03 As String = String.Empty
        Public d04 As String = String.Empty
        Public d05 As String = String.Empty
        Public d06 As String = String.Empty
        Public d07 As String = String.Empty
        Public d08 As String = String.Empty
        Public d09 As String = String.Empty
        Public d10 As String = String.Empty
        Public d11 As String = String.Empty
        Public d12 As String = String.Empty
        Public d13 As String = String.Empty
        Public d14 As String = String.Empty
        Public d15 As String = String.Empty
        Public d16 As String = String.Empty
        Public d17 As String = String.Empty
        Public d18 As String = String.Empty
        Public d19 As String = String.Empty
        Public d20 As String = String.Empty
        Public d21 As String = String.Empty
        Public d22 As String = String.Empty
        Public d23 As String = String.Empty
        Public d24 As String = String.Empty
        Public d25 As String = String.Empty
        Public d26 As String = String.Empty
        Public d27 As String = String.Empty
        Public d28 As String = String.Empty
        Public d29 As String = String.Empty
        Public d30 As String = String.Empty
        Public d31 As String = String.Empty


        ''' <summary>
        ''' cargahoraria is an Integer, so a string assigned to it is converted on assignment and
        ''' fails if not numeric. duplicarcargapormes builds codigogerado from the two-digit month,
        ''' the year and the new cargahoraria.
        ''' </summary>
        Public mes As String = String.Empty
        Public ano As String = String.Empty
        Public cargahoraria As Integer = 0
        Public codigogerado As String = String.Empty
    End Class

    ''' <summary>
    ''' Returns every row when cargahoraria is empty, otherwise only the rows with that
    ''' cargahoraria. Each row adds 35 strings in a fixed order: d01 to d31, mes, ano, cargahoraria,
    ''' codigogerado. Two rows therefore give 70 entries, and the second row's mes sits at index 35
    ''' + 31 = 66. On any exception the result is instead three entries: "ERRO", the description and
    ''' the error number.
    ''' </summary>
    Public Function Retornadadoscargapormes(ByVal cargahoraria As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try

            ' Both connection types are created up front from the same string; only the one picked
            ' by tipobase is opened.
            Dim Conexao As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conexao)
            Dim Conexao_mysql As New MySqlConnection(strConexao)
            Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

            Dim Tabela As New DataTable
            Dim Planilha As New DataSet

            ' An empty argument drops the WHERE clause and returns the whole table, so empty means
            ' all rows rather than none. With no filter no parameter is added to either command.
            If cargahoraria = "" Then
                strInstrucao = "SELECT * FROM cargapormes"
            Else
                strInstrucao = "SELECT * FROM cargapormes WHERE cargahoraria = @cargahoraria"
                ' Parameters go into both commands before either gets its CommandText; the
                ' parameter collection is independent of the text, so this order has no effect.
                Comando.Parameters.AddWithValue("@cargahoraria", cargahoraria)
                Comando_mysql.Parameters.AddWithValue("@cargahoraria", cargahoraria)
            End If

            ' tipobase is an Integer compared with the text "2", so it is converted for the
            ' comparison. 2 selects MySQL, and every other value, including 0, selects SQL Server.
            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                ' Fill places the result in the first table of the DataSet. The Finally closes the
                ' connection even when Fill throws, and the outer Catch then builds the error
                ' list.
                Try
                    Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                    Dr_mysql.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao_mysql.Close()
                End Try
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Try
                    Dim Dr As New SqlDataAdapter(Comando)
                    Dr.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao.Close()
                End Try
            End If

            Dim lista As New List(Of String)
            ' Rows arrive in the order the database returns them, since the query has no ORDER BY.
            For Each row As DataRow In Tabela.Rows

                ' Index 0 of dias is never written; cont runs from 1 to 31 so the array position
                ' matches the day number.
                Dim dias(31) As String


                For cont As Integer = 1 To 31

                    ' Format(cont, "0#") pads to two digits, so cont 3 reads column d03 and cont
                    ' 12 reads d12. A NULL day reads as an empty string through ToString.
                    dias(cont) = (row("d" & Format(cont, "0#")).ToString)

                    lista.Add(dias(cont))

                Next

                Dim mes As String = row("mes").ToString
                Dim ano As String = row("ano").ToString

                lista.Add(mes)
                lista.Add(ano)
                lista.Add(row("cargahoraria").ToString)
                lista.Add(row("codigogerado").ToString)


            Next

            Retornadadoscargapormes = lista

        Catch ex As Exception

            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            ' Err.Number is an Integer and is converted to text as it goes into the list.
            lista.Add(Err.Number)
            Retornadadoscargapormes = lista

        End Try
    End Function


    ''' <summary>
    ''' Same flow and 35-entries-per-row layout as Retornadadoscargapormes, but filtered by
    ''' codigogerado. An empty codigogerado returns the whole table.
    ''' </summary>
    Public Function Retornadadoscargapormesviacodigogerado(ByVal codigogerado As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try

            Dim Conexao As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conexao)
            Dim Conexao_mysql As New MySqlConnection(strConexao)
            Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

            Dim Tabela As New DataTable
            Dim Planilha As New DataSet

            If codigogerado = "" Then
                strInstrucao = "SELECT * FROM cargapormes"
            Else
                strInstrucao = "SELECT * FROM cargapormes WHERE codigogerado = @codigogerado"
                Comando.Parameters.AddWithValue("@codigogerado", codigogerado)
                Comando_mysql.Parameters.AddWithValue("@codigogerado", codigogerado)
            End If

            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                Try
                    Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                    Dr_mysql.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao_mysql.Close()
                End Try
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Try
                    Dim Dr As New SqlDataAdapter(Comando)
                    Dr.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao.Close()
                End Try
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In Tabela.Rows

                Dim dias(31) As String


                For cont As Integer = 1 To 31

                    Dim ponto As String = (row("d" & Format(cont, "0#")).ToString)

                    lista.Add(ponto)

                Next

                Dim mes As String = row("mes").ToString
                Dim ano As String = row("ano").ToString

                lista.Add(mes)
                lista.Add(ano)
                lista.Add(row("cargahoraria").ToString)
                lista.Add(row("codigogerado").ToString)

            Next
            Retornadadoscargapormesviacodigogerado = lista

        Catch ex As Exception

            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Retornadadoscargapormesviacodigogerado = lista

        End Try
    End Function
    ''' <summary>
    ''' Appends to the list the caller passes in rather than returning one, using the same
    ''' 35-entries-per-row order, for every row whose ano equals the argument. Existing contents of
    ''' listadados are kept, so two calls with different years stack both results in one list.
    ''' </summary>
    Public Sub RetornadadoscargapormesAnual(ByVal ano As String, ByVal listadados As List(Of String), ByVal tipobase As Integer, ByVal strConexao As String)

        Try

            Dim Conexao As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conexao)
            Dim Conexao_mysql As New MySqlConnection(strConexao)
            Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

            Dim Tabela As New DataTable
            Dim Planilha As New DataSet

            ' There is no empty-argument branch here: an empty ano is bound as it is and matches
            ' only rows whose ano equals it.
            strInstrucao = "SELECT * FROM cargapormes WHERE ano = @ano"
            Comando.Parameters.AddWithValue("@ano", ano)
            Comando_mysql.Parameters.AddWithValue("@ano", ano)

            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                Try
                    Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                    Dr_mysql.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao_mysql.Close()
                End Try
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Try
                    Dim Dr As New SqlDataAdapter(Comando)
                    Dr.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao.Close()
                End Try
            End If

            For Each row As DataRow In Tabela.Rows

                Dim dias(31) As String


                For cont As Integer = 1 To 31

                    Dim ponto As String = (row("d" & Format(cont, "0#")).ToString)

                    listadados.Add(ponto)

                Next

                Dim mes As String = row("mes").ToString
                Dim anoPlanilha As String = row("ano").ToString


                listadados.Add(mes)
                listadados.Add(anoPlanilha)
                listadados.Add(row("cargahoraria").ToString)
                listadados.Add(row("codigogerado").ToString)

            Next

        Catch ex As Exception

            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            listadados = lista

        End Try
    End Sub
    ''' <summary>
    ''' Returns the codigo of every row, each padded to eight digits. The list instead holds a
    ''' single "NAOENCONTRADO" entry when the table is empty and a single "ERRO&lt;number&gt; -
    ''' &lt;description&gt;" entry on failure. Callers must therefore check the first entry before
    ''' treating the list as codes.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradoscargapormes(ByVal cnpjcliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim Conexao As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conexao)
            Dim Conexao_mysql As New MySqlConnection(strConexao)
            Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)



            Dim Tabela As New DataTable
            Dim Planilha As New DataSet

            ' No filter is applied: every row's codigo is read, in database order.
            strInstrucao = "SELECT codigo FROM cargapormes"

            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                Try
                    Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                    Dr_mysql.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao_mysql.Close()
                End Try
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Try
                    Dim Dr As New SqlDataAdapter(Comando)
                    Dr.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao.Close()
                End Try
            End If

            ' Exit Function inside the Try returns this one-entry list directly.
            If Tabela.Rows.Count = 0 Then

                Dim lista As New List(Of String)
                lista.Add("NAOENCONTRADO")
                Retornalistadecodigoscadastradoscargapormes = lista
                Exit Function
            End If

            Dim lista1 As New List(Of String)

            For Each row As DataRow In Tabela.Rows
                Dim cod As String = (row("codigo").ToString)
                ' Int converts the text to a number and drops any fraction, and "0000000#" pads it
                ' to eight digits, so codigo 42 becomes "00000042". An empty or non-numeric codigo
                ' throws here, and the whole call returns the error entry.
                lista1.Add(Format(Int(cod), "0000000#"))
            Next
            Retornalistadecodigoscadastradoscargapormes = lista1

        Catch ex As Exception

            Dim lista As New List(Of String)
            lista.Add("ERRO" & CStr(Err.Number) & " - " & Err.Description)
            Retornalistadecodigoscadastradoscargapormes = lista

        End Try

    End Function

    ''' <summary>
    ''' Overwrites every column of the row whose codigogerado matches the object's, taking all 31
    ''' days, mes, ano and cargahoraria from the object. Returns "1" whenever ExecuteNonQuery
    ''' completes, even if no row matched. Otherwise it returns "ERRO: ..." with at most the first
    ''' 100 characters of the error description.
    ''' </summary>
    Public Function Atualizarcargaporms(ByVal cargapormes As cargapormesObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        ' The connections are declared outside the Try so the Finally can reach and close both,
        ' whichever branch ran.
        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

        Try

            Dim colunasdias As String = String.Empty
            ' Builds "d01 = @d01, d02 = @d02, " up to d31. The trailing comma and space are needed
            ' because the mes assignment follows directly in the statement.
            For cont As Integer = 1 To 31

                colunasdias = colunasdias & "d" & Format(cont, "0#") & " = @d" & Format(cont, "0#") & ", "

            Next

            ' codigogerado only selects the row and is not among the updated columns, so this
            ' method cannot change it.
            strInstrucao = "UPDATE cargapormes SET  " & colunasdias & " mes = @mes, ano = @ano, cargahoraria = @cargahoraria  Where codigogerado = @codigogerado"
            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao

                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                ' Every placeholder in the statement needs a value from this block, and the same
                ' list is repeated in the SQL Server branch. Adding a column to the statement
                ' means adding its parameter in both places.
                Comando_mysql.Parameters.AddWithValue("d01", cargapormes.d01)
                Comando_mysql.Parameters.AddWithValue("d02", cargapormes.d02)
                Comando_mysql.Parameters.AddWithValue("d03", cargapormes.d03)
                Comando_mysql.Parameters.AddWithValue("d04", cargapormes.d04)
                Comando_mysql.Parameters.AddWithValue("d05", cargapormes.d05)
                Comando_mysql.Parameters.AddWithValue("d06", cargapormes.d06)
                Comando_mysql.Parameters.AddWithValue("d07", cargapormes.d07)
                Comando_mysql.Parameters.AddWithValue("d08", cargapormes.d08)
                Comando_mysql.Parameters.AddWithValue("d09", cargapormes.d09)
                Comando_mysql.Parameters.AddWithValue("d10", cargapormes.d10)
                Comando_mysql.Parameters.AddWithValue("d11", cargapormes.d11)
                Comando_mysql.Parameters.AddWithValue("d12", cargapormes.d12)
                Comando_mysql.Parameters.AddWithValue("d13", cargapormes.d13)
                Comando_mysql.Parameters.AddWithValue("d14", cargapormes.d14)
                Comando_mysql.Parameters.AddWithValue("d15", cargapormes.d15)
                Comando_mysql.Parameters.AddWithValue("d16", cargapormes.d16)
                Comando_mysql.Parameters.AddWithValue("d17", cargapormes.d17)
                Comando_mysql.Parameters.AddWithValue("d18", cargapormes.d18)
                Comando_mysql.Parameters.AddWithValue("d19", cargapormes.d19)
                Comando_mysql.Parameters.AddWithValue("d20", cargapormes.d20)
                Comando_mysql.Parameters.AddWithValue("d21", cargapormes.d21)
                Comando_mysql.Parameters.AddWithValue("d22", cargapormes.d22)
                Comando_mysql.Parameters.AddWithValue("d23", cargapormes.d23)
                Comando_mysql.Parameters.AddWithValue("d24", cargapormes.d24)
                Comando_mysql.Parameters.AddWithValue("d25", cargapormes.d25)
                Comando_mysql.Parameters.AddWithValue("d26", cargapormes.d26)
                Comando_mysql.Parameters.AddWithValue("d27", cargapormes.d27)
                Comando_mysql.Parameters.AddWithValue("d28", cargapormes.d28)
                Comando_mysql.Parameters.AddWithValue("d29", cargapormes.d29)
                Comando_mysql.Parameters.AddWithValue("d30", cargapormes.d30)
                Comando_mysql.Parameters.AddWithValue("d31", cargapormes.d31)


                Comando_mysql.Parameters.AddWithValue("@mes", cargapormes.mes)
                Comando_mysql.Parameters.AddWithValue("@ano", cargapormes.ano)
                ' cargahoraria is bound as an Integer; all the other values are bound as strings.
                Comando_mysql.Parameters.AddWithValue("@cargahoraria", cargapormes.cargahoraria)
                Comando_mysql.Parameters.AddWithValue("@codigogerado", cargapormes.codigogerado)


                Conexao_mysql.Open()
                Comando_mysql.ExecuteNonQuery()
                Conexao_mysql.Close()
            Else

                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao


                Comando.Parameters.AddWithValue("d01", cargapormes.d01)
                Comando.Parameters.AddWithValue("d02", cargapormes.d02)
                Comando.Parameters.AddWithValue("d03", cargapormes.d03)
                Comando.Parameters.AddWithValue("d04", cargapormes.d04)
                Comando.Parameters.AddWithValue("d05", cargapormes.d05)
                Comando.Parameters.AddWithValue("d06", cargapormes.d06)
                Comando.Parameters.AddWithValue("d07", cargapormes.d07)
                Comando.Parameters.AddWithValue("d08", cargapormes.d08)
                Comando.Parameters.AddWithValue("d09", cargapormes.d09)
                Comando.Parameters.AddWithValue("d10", cargapormes.d10)
                Comando.Parameters.AddWithValue("d11", cargapormes.d11)
                Comando.Parameters.AddWithValue("d12", cargapormes.d12)
                Comando.Parameters.AddWithValue("d13", cargapormes.d13)
                Comando.Parameters.AddWithValue("d14", cargapormes.d14)
                Comando.Parameters.AddWithValue("d15", cargapormes.d15)
                Comando.Parameters.AddWithValue("d16", cargapormes.d16)
                Comando.Parameters.AddWithValue("d17", cargapormes.d17)
                Comando.Parameters.AddWithValue("d18", cargapormes.d18)
                Comando.Parameters.AddWithValue("d19", cargapormes.d19)
                Comando.Parameters.AddWithValue("d20", cargapormes.d20)
                Comando.Parameters.AddWithValue("d21", cargapormes.d21)
                Comando.Parameters.AddWithValue("d22", cargapormes.d22)
                Comando.Parameters.AddWithValue("d23", cargapormes.d23)
                Comando.Parameters.AddWithValue("d24", cargapormes.d24)
                Comando.Parameters.AddWithValue("d25", cargapormes.d25)
                Comando.Parameters.AddWithValue("d26", cargapormes.d26)
                Comando.Parameters.AddWithValue("d27", cargapormes.d27)
                Comando.Parameters.AddWithValue("d28", cargapormes.d28)
                Comando.Parameters.AddWithValue("d29", cargapormes.d29)
                Comando.Parameters.AddWithValue("d30", cargapormes.d30)
                Comando.Parameters.AddWithValue("d31", cargapormes.d31)

                Comando.Parameters.AddWithValue("@mes", cargapormes.mes)
                Comando.Parameters.AddWithValue("@ano", cargapormes.ano)
                Comando.Parameters.AddWithValue("@cargahoraria", cargapormes.cargahoraria)
                Comando.Parameters.AddWithValue("@codigogerado", cargapormes.codigogerado)


                Conexao.Open()
                Comando.ExecuteNonQuery()
                Conexao.Close()
            End If

            ' Reached only after ExecuteNonQuery returns; its affected-row count is not checked.
            Atualizarcargaporms = "1"
        Catch ex As Exception
            Dim erro As String = Err.Description
            Atualizarcargaporms = ("ERRO: Não foi possível SALVAR Turno Diário! " & Mid(Err.Description, 1, 100))
        Finally
            Conexao_mysql.Close()
            Conexao.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row with the given codigogerado. Returns True when the statement runs, including
    ''' when no row matched, and False with no message on any exception.
    ''' </summary>
    Public Function Excluircargapormes(ByVal codigogerado As String, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

        Try

            strInstrucao = "DELETE FROM cargapormes WHERE codigogerado = @codigogerado"
            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql

                Comando_mysql.Parameters.AddWithValue("@codigogerado", codigogerado)
                Conexao_mysql.Open()
                Comando_mysql.ExecuteNonQuery()
                Conexao_mysql.Close()

            Else

                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao

                Comando.Parameters.AddWithValue("@codigogerado", codigogerado)

                Conexao.Open()
                Comando.ExecuteNonQuery()
                Conexao.Close()
            End If


            Excluircargapormes = True

        Catch ex As Exception

            Excluircargapormes = False

        End Try

    End Function
    ''' <summary>
    ''' There is no Catch here, so connection and SQL errors go to the caller. Otherwise the result is
    ''' always "1".
    ''' </summary>
    Public Function ExcluirTodascargapormesviacargahoraria(ByVal cargahoraria As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)


        ' Removes every row sharing the cargahoraria, unlike Excluircargapormes, which targets a
        ' single codigogerado.
        strInstrucao = "DELETE FROM cargapormes WHERE cargahoraria = @cargahoraria"
        If tipobase = "2" Then
            Comando_mysql.CommandText = strInstrucao
            Comando_mysql.Connection = Conexao_mysql

            Comando_mysql.Parameters.AddWithValue("@cargahoraria", cargahoraria)
            Conexao_mysql.Open()
            ' The Finally closes the connection before an exception from ExecuteNonQuery travels
            ' up to the caller.
            Try
                Comando_mysql.ExecuteNonQuery()
            Finally
                Conexao_mysql.Close()
            End Try

        Else

            Comando.CommandText = strInstrucao
            Comando.Connection = Conexao

            Comando.Parameters.AddWithValue("@cargahoraria", cargahoraria)

            Conexao.Open()
            Try
                Comando.ExecuteNonQuery()
            Finally
                Conexao.Close()
            End Try
        End If


        Return "1"

    End Function
    ''' <summary>
    ''' Inserts one new row from the object and returns "1" on success, or "ERRO: ..." with the
    ''' first 100 characters of the description. duplicarcargapormes calls this once for each copied
    ''' row.
    ''' </summary>
    Public Function Gravarcargaporms(ByVal cargapormes As cargapormesObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

        Try

            Dim colunasdias As String = String.Empty
            For cont As Integer = 1 To 31

                ' Produces "@d01, @d02, " up to "@d31, ", so the VALUES list holds 35 placeholders
                ' in the order d01 to d31, mes, ano, cargahoraria, codigogerado.
                colunasdias = colunasdias & "@d" & Format(cont, "0#") & ", "

            Next

            ' The INSERT names no columns, so values land by position. The table's columns must
            ' run in the same order as these placeholders for each value to reach its column.
            strInstrucao = "INSERT INTO cargapormes VALUES(" & colunasdias & "  @mes,  @ano, @cargahoraria, @codigogerado )"
            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Comando_mysql.Parameters.AddWithValue("d01", cargapormes.d01)
                Comando_mysql.Parameters.AddWithValue("d02", cargapormes.d02)
                Comando_mysql.Parameters.AddWithValue("d03", cargapormes.d03)
                Comando_mysql.Parameters.AddWithValue("d04", cargapormes.d04)
                Comando_mysql.Parameters.AddWithValue("d05", cargapormes.d05)
                Comando_mysql.Parameters.AddWithValue("d06", cargapormes.d06)
                Comando_mysql.Parameters.AddWithValue("d07", cargapormes.d07)
                Comando_mysql.Parameters.AddWithValue("d08", cargapormes.d08)
                Comando_mysql.Parameters.AddWithValue("d09", cargapormes.d09)
                Comando_mysql.Parameters.AddWithValue("d10", cargapormes.d10)
                Comando_mysql.Parameters.AddWithValue("d11", cargapormes.d11)
                Comando_mysql.Parameters.AddWithValue("d12", cargapormes.d12)
                Comando_mysql.Parameters.AddWithValue("d13", cargapormes.d13)
                Comando_mysql.Parameters.AddWithValue("d14", cargapormes.d14)
                Comando_mysql.Parameters.AddWithValue("d15", cargapormes.d15)
                Comando_mysql.Parameters.AddWithValue("d16", cargapormes.d16)
                Comando_mysql.Parameters.AddWithValue("d17", cargapormes.d17)
                Comando_mysql.Parameters.AddWithValue("d18", cargapormes.d18)
                Comando_mysql.Parameters.AddWithValue("d19", cargapormes.d19)
                Comando_mysql.Parameters.AddWithValue("d20", cargapormes.d20)
                Comando_mysql.Parameters.AddWithValue("d21", cargapormes.d21)
                Comando_mysql.Parameters.AddWithValue("d22", cargapormes.d22)
                Comando_mysql.Parameters.AddWithValue("d23", cargapormes.d23)
                Comando_mysql.Parameters.AddWithValue("d24", cargapormes.d24)
                Comando_mysql.Parameters.AddWithValue("d25", cargapormes.d25)
                Comando_mysql.Parameters.AddWithValue("d26", cargapormes.d26)
                Comando_mysql.Parameters.AddWithValue("d27", cargapormes.d27)
                Comando_mysql.Parameters.AddWithValue("d28", cargapormes.d28)
                Comando_mysql.Parameters.AddWithValue("d29", cargapormes.d29)
                Comando_mysql.Parameters.AddWithValue("d30", cargapormes.d30)
                Comando_mysql.Parameters.AddWithValue("d31", cargapormes.d31)


                Comando_mysql.Parameters.AddWithValue("@mes", cargapormes.mes)
                Comando_mysql.Parameters.AddWithValue("@ano", cargapormes.ano)
                Comando_mysql.Parameters.AddWithValue("@cargahoraria", cargapormes.cargahoraria)
                Comando_mysql.Parameters.AddWithValue("@codigogerado", cargapormes.codigogerado)


                Conexao_mysql.Open()
                Comando_mysql.ExecuteNonQuery()
                Conexao_mysql.Close()
            Else

                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao

                Comando.Parameters.AddWithValue("d01", cargapormes.d01)
                Comando.Parameters.AddWithValue("d02", cargapormes.d02)
                Comando.Parameters.AddWithValue("d03", cargapormes.d03)
                Comando.Parameters.AddWithValue("d04", cargapormes.d04)
                Comando.Parameters.AddWithValue("d05", cargapormes.d05)
                Comando.Parameters.AddWithValue("d06", cargapormes.d06)
                Comando.Parameters.AddWithValue("d07", cargapormes.d07)
                Comando.Parameters.AddWithValue("d08", cargapormes.d08)
                Comando.Parameters.AddWithValue("d09", cargapormes.d09)
                Comando.Parameters.AddWithValue("d10", cargapormes.d10)
                Comando.Parameters.AddWithValue("d11", cargapormes.d11)
                Comando.Parameters.AddWithValue("d12", cargapormes.d12)
                Comando.Parameters.AddWithValue("d13", cargapormes.d13)
                Comando.Parameters.AddWithValue("d14", cargapormes.d14)
                Comando.Parameters.AddWithValue("d15", cargapormes.d15)
                Comando.Parameters.AddWithValue("d16", cargapormes.d16)
                Comando.Parameters.AddWithValue("d17", cargapormes.d17)
                Comando.Parameters.AddWithValue("d18", cargapormes.d18)
                Comando.Parameters.AddWithValue("d19", cargapormes.d19)
                Comando.Parameters.AddWithValue("d20", cargapormes.d20)
                Comando.Parameters.AddWithValue("d21", cargapormes.d21)
                Comando.Parameters.AddWithValue("d22", cargapormes.d22)
                Comando.Parameters.AddWithValue("d23", cargapormes.d23)
                Comando.Parameters.AddWithValue("d24", cargapormes.d24)
                Comando.Parameters.AddWithValue("d25", cargapormes.d25)
                Comando.Parameters.AddWithValue("d26", cargapormes.d26)
                Comando.Parameters.AddWithValue("d27", cargapormes.d27)
                Comando.Parameters.AddWithValue("d28", cargapormes.d28)
                Comando.Parameters.AddWithValue("d29", cargapormes.d29)
                Comando.Parameters.AddWithValue("d30", cargapormes.d30)
                Comando.Parameters.AddWithValue("d31", cargapormes.d31)

                Comando.Parameters.AddWithValue("@mes", cargapormes.mes)
                Comando.Parameters.AddWithValue("@ano", cargapormes.ano)
                Comando.Parameters.AddWithValue("@cargahoraria", cargapormes.cargahoraria)
                Comando.Parameters.AddWithValue("@codigogerado", cargapormes.codigogerado)


                Conexao.Open()
                Comando.ExecuteNonQuery()
                Conexao.Close()
            End If

            Gravarcargaporms = "1"
        Catch ex As Exception
            Dim erro As String = Err.Description
            Gravarcargaporms = ("ERRO: Não foi possível SALVAR cargaporms! " & Mid(Err.Description, 1, 100))
        End Try

    End Function
    ''' <summary>
    ''' Returns the largest codigo in the table, or 0 when the table is empty, because MAX over no
    ''' rows is NULL and reads as an empty string. Returns -1 when the query fails or yields no row.
    ''' With codes 3, 7 and 12 stored, the result is 12.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradocargapormes(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim Tabela As New DataTable
        Dim Planilha As New DataSet

        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)
        Try
            strInstrucao = "SELECT max(codigo) FROM cargapormes"
            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                ' Unlike the list readers, Fill here has no inner Try; if it throws, the outer
                ' Finally closes the connection.
                Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                Dr_mysql.Fill(Planilha)
                Tabela = Planilha.Tables(0)
                Conexao_mysql.Close()
            Else

                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Dim Dr As New SqlDataAdapter(Comando)
                Dr.Fill(Planilha)
                Tabela = Planilha.Tables(0)
                Conexao.Close()
            End If

            ' The aggregate query yields a single row, so the loop returns on its first pass; the
            ' Finally still runs after Exit Function.
            For Each row As DataRow In Tabela.Rows

                Dim erro As String = (row(0).ToString)


                If erro = "" Then
                    RetornaMaiorcodigoCadastradocargapormes = 0
                Else
                    ' A maximum beyond the Int32 range fails here and falls into the Catch, giving
                    ' -1.
                    RetornaMaiorcodigoCadastradocargapormes = Convert.ToInt32(row(0).ToString)
                End If
                Exit Function

            Next
            ' The text "-1" is converted to the Integer return type.
            RetornaMaiorcodigoCadastradocargapormes = "-1"
        Catch ex As Exception

            Dim erro As String = Err.Description & " " & Err.Number
            RetornaMaiorcodigoCadastradocargapormes = "-1"

        Finally
            Conexao_mysql.Close()
            Conexao.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns "1" when at least one row has the given codigogerado, "0" when none does, and "ERRO:
    ''' " followed by up to 100 characters of the description on failure. Only the row count is
    ''' used; the selected columns are never read.
    ''' </summary>
    Public Function verificasecodigocargapormesexiste(ByVal codigocargapormes As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim Tabela As New DataTable
        Dim Planilha As New DataSet

        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

        Try
            strInstrucao = "SELECT * FROM cargapormes where codigogerado = @codigogerado"
            Comando.Parameters.AddWithValue("@codigogerado", codigocargapormes)
            Comando_mysql.Parameters.AddWithValue("@codigogerado", codigocargapormes)

            If tipobase = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                Dr_mysql.Fill(Planilha)
                Tabela = Planilha.Tables(0)
                Conexao_mysql.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Dim Dr As New SqlDataAdapter(Comando)
                Dr.Fill(Planilha)
                Tabela = Planilha.Tables(0)
                Conexao.Close()
            End If

            If Tabela.Rows.Count = 0 Then

                verificasecodigocargapormesexiste = "0"
                Exit Function
            End If

            verificasecodigocargapormesexiste = "1"

        Catch ex As Exception

            Dim erro As String = Err.Description

            verificasecodigocargapormesexiste = ("ERRO: " & Mid(erro, 1, 100))

        Finally
            Conexao_mysql.Close()
            Conexao.Close()
        End Try
    End Function
    ''' <summary>
    ''' Copies every row whose cargahoraria equals codigoantigo into new rows under cargahoraria
    ''' novocodigo. Each copy is saved through Gravarcargaporms on a fresh instance, so that call's
    ''' rewrite of strInstrucao leaves this instance untouched. The return is "1" on success, the
    ''' text "False" when no source row exists (the Boolean is converted to the String return type),
    ''' or an "Erro ao Duplicar Carga Horaria" message.
    ''' </summary>
    Public Function duplicarcargapormes(ByVal codigoantigo As String, ByVal novocodigo As String, ByVal tipobasedados As Integer, ByVal strConexao As String) As String
        Try
            Dim Conexao As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conexao)
            Dim Conexao_mysql As New MySqlConnection(strConexao)
            Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

            Dim Tabela As New DataTable
            Dim Planilha As New DataSet

            Dim Tabela_mysql As New DataTable
            Dim Planilha_mysql As New DataSet


            strInstrucao = "SELECT * FROM cargapormes where cargahoraria = @cargahoraria"
            ' codigoantigo is matched against cargahoraria, not codigogerado, so every month
            ' stored under that workload is copied.
            Comando.Parameters.AddWithValue("@cargahoraria", codigoantigo)
            Comando_mysql.Parameters.AddWithValue("@cargahoraria", codigoantigo)

            If tipobasedados = "2" Then
                Comando_mysql.CommandText = strInstrucao
                Comando_mysql.Connection = Conexao_mysql
                Conexao_mysql.Open()
                Try
                    Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                    Dr_mysql.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao_mysql.Close()
                End Try
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conexao
                Conexao.Open()
                Try
                    Dim Dr As New SqlDataAdapter(Comando)
                    Dr.Fill(Planilha)
                    Tabela = Planilha.Tables(0)
                Finally
                    Conexao.Close()
                End Try
            End If

            ' With no matching source row the call ends before any insert.
            If Tabela.Rows.Count = 0 Then

                duplicarcargapormes = False
                Exit Function
            End If

            For Each row As DataRow In Tabela.Rows

                Dim dados(34) As String

                ' Reads the first 34 columns by position into dados(1) to dados(34). Columns 0 to
                ' 30 are taken as d01 to d31, column 31 as mes and column 32 as ano. The table's
                ' column order must therefore match the layout Gravarcargaporms inserts.
                For cont As Integer = 1 To 34
                    dados(cont) = row(cont - 1).ToString
                Next

                ' Convert.ToInt16 followed by "0#" normalises the month to two digits, so a stored
                ' "3" becomes "03". A non-numeric mes throws and ends in the Catch.
                Dim mes As String = Format(Convert.ToInt16(dados(32)), "0#")

                ' The new key joins month, year and new code with no separator: mes "03", ano "7"
                ' and novocodigo "15" give "03715".
                Dim codigogerado As String = mes & dados(33) & novocodigo

                Dim dadosoferecidosDAO As New zalratec.Dadoscargapormes
                Dim dadosoferecidosObj As New zalratec.Dadoscargapormes.cargapormesObj

                dadosoferecidosObj.d01 = dados(1)
                dadosoferecidosObj.d02 = dados(2)
                dadosoferecidosObj.d03 = dados(3)
                dadosoferecidosObj.d04 = dados(4)
                dadosoferecidosObj.d05 = dados(5)
                dadosoferecidosObj.d06 = dados(6)
                dadosoferecidosObj.d07 = dados(7)
                dadosoferecidosObj.d08 = dados(8)
                dadosoferecidosObj.d09 = dados(9)
                dadosoferecidosObj.d10 = dados(10)
                dadosoferecidosObj.d11 = dados(11)
                dadosoferecidosObj.d12 = dados(12)
                dadosoferecidosObj.d13 = dados(13)
                dadosoferecidosObj.d14 = dados(14)
                dadosoferecidosObj.d15 = dados(15)
                dadosoferecidosObj.d16 = dados(16)
                dadosoferecidosObj.d17 = dados(17)
                dadosoferecidosObj.d18 = dados(18)
                dadosoferecidosObj.d19 = dados(19)
                dadosoferecidosObj.d20 = dados(20)
                dadosoferecidosObj.d21 = dados(21)
                dadosoferecidosObj.d22 = dados(22)
                dadosoferecidosObj.d23 = dados(23)
                dadosoferecidosObj.d24 = dados(24)
                dadosoferecidosObj.d25 = dados(25)
                dadosoferecidosObj.d26 = dados(26)
                dadosoferecidosObj.d27 = dados(27)
                dadosoferecidosObj.d28 = dados(28)
                dadosoferecidosObj.d29 = dados(29)
                dadosoferecidosObj.d30 = dados(30)
                dadosoferecidosObj.d31 = dados(31)
                dadosoferecidosObj.mes = mes
                dadosoferecidosObj.ano = dados(33)
                ' novocodigo is text assigned to an Integer field, so it must be numeric;
                ' otherwise the conversion throws and the outer Catch returns the error message.
                dadosoferecidosObj.cargahoraria = novocodigo
                dadosoferecidosObj.codigogerado = codigogerado


                ' A row that fails to save ends the copy with the error text; rows saved before it
                ' stay in the table.
                Dim resultadogravacao As String = dadosoferecidosDAO.Gravarcargaporms(dadosoferecidosObj, tipobasedados, strConexao)
                If resultadogravacao <> "1" Then
                    duplicarcargapormes = "Erro ao Duplicar Carga Horaria " & resultadogravacao
                    Exit Function
                End If

            Next


            ' Reached only after every source row has been saved.
            duplicarcargapormes = "1"

        Catch ex As Exception

            Dim mensagemerro As String = "Erro ao Duplicar Carga Horaria " & Err.Description
            duplicarcargapormes = mensagemerro

        End Try
    End Function
    ''' <summary>
    ''' Returns the rows whose codigogerado matches; mes and ano feed only the date calculation.
    ''' There is no Catch, so a bad date or a database error reaches the caller.
    ''' </summary>
    Public Function Retornadadoscargaparacalculo(ByVal mes As String, ByVal ano As String, ByVal codigogerado As String, ByVal tipobasedados As Integer, ByVal strConexao As String) As DataTable

        Dim Conexao As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conexao)
        Dim Conexao_mysql As New MySqlConnection(strConexao)
        Dim Comando_mysql As New MySqlCommand(strInstrucao, Conexao_mysql)

        Dim Tabela_cargapormes As New DataTable
        Dim Planilha_cargapormes As New DataSet

        Dim Tabela_mysql As New DataTable
        Dim Planilha_mysql As New DataSet

        Dim saidamanha As String = "00:00:00"
        Dim saidatarde As String = "00:00:00"
        ' CDate reads this text with the current culture's date order, so it resolves to the first
        ' of the month only where the day comes first. A mes or ano that does not form a valid
        ' date makes CDate throw.
        Dim primeiro_dia As String = "01/" & mes & "/" & ano
        ' Func_Ultimo_Dia_Mes returns the month's last date and "dd" takes its day, so a 30-day
        ' month gives 30 and February gives 28 or 29.
        Dim ultimo_dia As Date = Func_Ultimo_Dia_Mes(CDate(primeiro_dia))
        Dim ultimo_dia_convertido As Integer = Format(ultimo_dia, "dd")

        strInstrucao = "SELECT * FROM cargapormes where codigogerado = @codigogerado"
        Comando.Parameters.AddWithValue("@codigogerado", codigogerado)
        Comando_mysql.Parameters.AddWithValue("@codigogerado", codigogerado)

        If tipobasedados = "2" Then
            Comando_mysql.CommandText = strInstrucao
            Comando_mysql.Connection = Conexao_mysql
            Conexao_mysql.Open()
            Try
                Dim Dr_mysql As New MySqlDataAdapter(Comando_mysql)
                Dr_mysql.Fill(Planilha_cargapormes)
                Tabela_cargapormes = Planilha_cargapormes.Tables(0)
            Finally
                Conexao_mysql.Close()
            End Try
        Else
            Comando.CommandText = strInstrucao
            Comando.Connection = Conexao
            Conexao.Open()
            Try
                Dim Dr As New SqlDataAdapter(Comando)
                Dr.Fill(Planilha_cargapormes)
                Tabela_cargapormes = Planilha_cargapormes.Tables(0)
            Finally
                Conexao.Close()
            End Try
        End If

        ' Returned as filled: every column of each matching row, with no conversion of the day
        ' values.
        Return Tabela_cargapormes

    End Function
    ''' <summary>
    ''' Finds the last day of the month containing paramDataX by moving to the first of that month,
    ''' adding one month and stepping back one day. Any date in April gives April 30. A December
    ''' date gives December 31, because adding a month rolls into January of the next year before
    ''' the day is subtracted.
    ''' </summary>
    Public Function Func_Ultimo_Dia_Mes(ByVal paramDataX As Date) As Date
        Dim _primeiro_dia As Date
        ' Starting from day 1 avoids month-end clamping: adding a month to the 31st would land on
        ' a shorter month's last day rather than on the next month's first.
        _primeiro_dia = DateAdd("m", 1, DateSerial(Year(paramDataX), Month(paramDataX), 1))
        Func_Ultimo_Dia_Mes = DateAdd("d", -1, _primeiro_dia)
    End Function


End Class
