' Reads and writes rows of the turmas table on either MySQL or SQL Server, using the connection
' string passed to each call. In every method the integer tipobase chooses the engine: 2 means
' MySQL and any other value means SQL Server. Each method builds a connection and a command for
' both engines, uses only the chosen pair, and binds values through named parameters. All methods
' on an instance share the public strInstrucao field, and each call overwrites it. Most methods
' catch errors and return them as a value (strings starting with "ERRO", or -1). Excluirturma and
' Localizarturmas let database exceptions reach the caller.
Imports MySqlConnector
Imports System.Data.SqlClient

Public Class Dadosturmas

#Region "VARIAVEIS"
    ''' <summary>
    ''' Holds one turmas row on its way into Gravarturma and Atualizarturma, where each field is
    ''' bound to the parameter of the same name. Both statements write every column. A field left at
    ''' its default therefore stores 0, an empty string or False in place of the existing value.
    ''' </summary>
    Public Class turmasObj 'objeto para armazernar os dados da consulta ao banco

        ''' <summary>
        ''' Key of the row. Gravarturma inserts it exactly as given and generates nothing.
        ''' Atualizarturma uses it only in the WHERE clause, so an update can never change a row's
        ''' codigo.
        ''' </summary>
        Public codigo As Integer = 0
        Public datacadastro As String = String.Empty
        Public codfuncionario As String = String.Empty
        Public nomefuncionario As String = String.Empty
        Public descricao As String = String.Empty
        Public entrada As String = String.Empty
        Public saida As String = String.Empty
        ''' <summary>
        ''' Kept as text and bound as a string parameter, so the database converts it to the
        ''' column's type when the statement runs.
        ''' </summary>
        Public totalclientes As String = String.Empty
        ''' <summary>
        ''' Seven flags, diasemana0 to diasemana6, bound as Boolean parameters. Retornadadosturma
        ''' returns them as the text "True" or "False", so a caller filling this object from that
        ''' list must parse them back.
        ''' </summary>
        Public diasemana0 As Boolean
        Public diasemana1 As Boolean
        Public diasemana2 As Boolean
        Public diasemana3 As Boolean
        Public diasemana4 As Boolean
        Public diasemana5 As Boolean
        Public diasemana6 As Boolean
        ''' <summary>
        ''' Nine entrada/saida pairs numbered 0 to 8, which is two more than the diasemana flags.
        ''' They are separate from the unnumbered entrada and saida above, and all are stored as
        ''' text.
        ''' </summary>
        Public entrada0 As String = String.Empty
        Public saida0 As String = String.Empty
        Public entrada1 As String = String.Empty
        Public saida1 As String = String.Empty
        Public entrada2 As String = String.Empty
        Public saida2 As String = String.Empty
        Public entrada3 As String = String.Empty
        Public saida3 As String = String.Empty
        Public entrada4 As String = String.Empty
        Public saida4 As String = String.Empty
        Public entrada5 As String = String.Empty
        Public saida5 As String = String.Empty
        Public entrada6 As String = String.Empty
        Public saida6 As String = String.Empty
        Public entrada7 As String = String.Empty
        Public saida7 As String = String.Empty
        Public entrada8 As String = String.Empty
        Public saida8 As String = String.Empty



    End Class

    ''' <summary>
    ''' SQL text shared by every method of the instance. Each method builds its commands from the
    ''' previous call's text before replacing it, which is why every branch assigns CommandText
    ''' again after choosing the statement.
    ''' </summary>
    Public strInstrucao As String = String.Empty
#End Region

#Region "FUNÇÕES USUARIO"

    ''' <summary>
    ''' Returns the row as a flat list of exactly 33 strings, which callers read by position.
    ''' Indexes 0 to 7 are codigo, datacadastro, codfuncionario, descricao, nomefuncionario,
    ''' entrada, saida and totalclientes. Indexes 8 to 14 are the day flags, entradaN sits at 15+2N
    ''' and saidaN at 16+2N; for example entrada3 is at 21 and saida3 at 22. A miss gives two
    ''' entries and a failure gives three.
    ''' </summary>
    Public Function Retornadadosturma(ByVal codigoturma As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            ' Both engines' objects are created up front. Their command text is whatever
            ' strInstrucao held before this call, and it is replaced below.
            Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
            Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
            Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
            Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

            Dim dtbTABELA As New DataTable
            Dim ds As New DataSet
            strInstrucao = "SELECT * FROM turmas where codigo = @codigo"


            ' tipobase is compared with the string "2", which works through implicit conversion. A
            ' value of 2 takes the MySQL branch, and 0, 1 or any other value takes SQL Server.
            If tipobase = "2" Then

                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = conMYSQL
                ' The code arrives as a string and is bound as a string, so the database converts
                ' it when comparing it with the codigo column.
                cmdMYSQL.Parameters.AddWithValue("@codigo", codigoturma)
                conMYSQL.Open()
                Try
                    Dim daTADATA = New MySqlConnector.MySqlDataAdapter(cmdMYSQL)
                    daTADATA.Fill(ds)
                    dtbTABELA = ds.Tables(0)
                Finally
                    ' The connection is closed even when Fill throws. The exception then reaches
                    ' the outer Catch and becomes the three-entry "ERRO" list.
                    conMYSQL.Close()
                End Try
            Else

                cmdSQLSERVER.CommandText = strInstrucao
                cmdSQLSERVER.Connection = conSQLSERVER
                cmdSQLSERVER.Parameters.AddWithValue("@codigo", codigoturma)
                conSQLSERVER.Open()
                Try
                    Dim daTADATA = New System.Data.SqlClient.SqlDataAdapter(cmdSQLSERVER)
                    daTADATA.Fill(ds)
                    dtbTABELA = ds.Tables(0)
                Finally
                    conSQLSERVER.Close()
                End Try
            End If

            ' Here descricao comes before nomefuncionario, the reverse of the turmasObj fields and
            ' the INSERT order in Gravarturma. Code that maps this list to a turmasObj must swap
            ' indexes 3 and 4.
            Dim listadados As New List(Of String)
            ' The loop returns from inside its first pass, so only the first row is ever read.
            ' Code reaches the not-found path only when the query returned no rows.
            For Each dwTABELA As DataRow In dtbTABELA.Rows

                listadados.Add(dwTABELA("codigo").ToString)
                listadados.Add(dwTABELA("datacadastro").ToString)
                listadados.Add(dwTABELA("codfuncionario").ToString)
                listadados.Add(dwTABELA("descricao").ToString)
                listadados.Add(dwTABELA("nomefuncionario").ToString)
                listadados.Add(dwTABELA("entrada").ToString)
                listadados.Add(dwTABELA("saida").ToString)
                listadados.Add(dwTABELA("totalclientes").ToString)

                ' Normalises a flag column however the engine returns it. A boolean column reads
                ' as "True", and an integer column reads as 1 or -1. Anything else, including "0",
                ' "False" and a NULL (whose ToString is empty), becomes "False".
                Select Case dwTABELA("diasemana0").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                Select Case dwTABELA("diasemana1").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                Select Case dwTABELA("diasemana2").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                Select Case dwTABELA("diasemana3").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                Select Case dwTABELA("diasemana4").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                Select Case dwTABELA("diasemana5").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                Select Case dwTABELA("diasemana6").ToString
                    Case "True", "1", "-1"
                        listadados.Add("True")
                    Case Else
                        listadados.Add("False")
                End Select

                ' Eighteen time strings in pair order entrada0, saida0 … entrada8, saida8, filling
                ' indexes 15 to 32. A NULL column yields an empty string.
                listadados.Add(dwTABELA("entrada0").ToString)
                listadados.Add(dwTABELA("saida0").ToString)
                listadados.Add(dwTABELA("entrada1").ToString)
                listadados.Add(dwTABELA("saida1").ToString)
                listadados.Add(dwTABELA("entrada2").ToString)
                listadados.Add(dwTABELA("saida2").ToString)
                listadados.Add(dwTABELA("entrada3").ToString)
                listadados.Add(dwTABELA("saida3").ToString)
                listadados.Add(dwTABELA("entrada4").ToString)
                listadados.Add(dwTABELA("saida4").ToString)
                listadados.Add(dwTABELA("entrada5").ToString)
                listadados.Add(dwTABELA("saida5").ToString)
                listadados.Add(dwTABELA("entrada6").ToString)
                listadados.Add(dwTABELA("saida6").ToString)
                listadados.Add(dwTABELA("entrada7").ToString)
                listadados.Add(dwTABELA("saida7").ToString)
                listadados.Add(dwTABELA("entrada8").ToString)
                listadados.Add(dwTABELA("saida8").ToString)
                Return listadados
            Next
            ' Two entries: "NAOENCONTRADO" and the code that was asked for. A caller can tell this
            ' apart from a hit by its length, 2 against 33.
            Dim naoencontrado As New List(Of String)
            naoencontrado.Add("NAOENCONTRADO") : naoencontrado.Add(codigoturma) : Return naoencontrado
        Catch ex As Exception
            Dim listadados As New List(Of String)
            ' Three entries: "ERRO", the error description and the error number converted to text.
            ' Err reflects the exception just caught, so the number comes from that failure.
            listadados.Add("ERRO") : listadados.Add(Err.Description) : listadados.Add(Err.Number) : Return listadados

        End Try

    End Function

    ''' <summary>
    ''' Returns every codigo in the table as an eight-digit, zero-padded string, in whatever order
    ''' the database returns them, because the query has no ORDER BY. An empty table gives a
    ''' one-entry list, and a failure gives one "ERRO…" entry.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosturmas(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
            Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
            Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
            Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

            Dim dtbTABELA As New DataTable
            Dim ds As New DataSet
            strInstrucao = "SELECT codigo FROM turmas"

            If tipobase = "2" Then

                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = conMYSQL
                conMYSQL.Open()
                Try
                    Dim daTADATA = New MySqlConnector.MySqlDataAdapter(cmdMYSQL)
                    daTADATA.Fill(ds)
                    dtbTABELA = ds.Tables(0)
                Finally
                    conMYSQL.Close()
                End Try
            Else

                cmdSQLSERVER.CommandText = strInstrucao
                cmdSQLSERVER.Connection = conSQLSERVER
                conSQLSERVER.Open()
                Try
                    Dim daTADATA = New System.Data.SqlClient.SqlDataAdapter(cmdSQLSERVER)
                    daTADATA.Fill(ds)
                    dtbTABELA = ds.Tables(0)
                Finally
                    conSQLSERVER.Close()
                End Try
            End If
            ' An empty table yields only "NAOENCONTRADO", with no second entry, unlike the miss
            ' result of Retornadadosturma.
            If dtbTABELA.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String) : naoencontrado.Add("NAOENCONTRADO") : Return naoencontrado
            End If

            Dim listadados As New List(Of String)
            For Each dwTABELA As DataRow In dtbTABELA.Rows

                Dim t As String = dwTABELA("codigo").ToString()

                ' Int truncates the numeric value and "0000000#" pads it to at least eight digits:
                ' 42 becomes "00000042", and 123456789 stays "123456789" because longer numbers
                ' are not cut. A codigo that is not numeric throws here. The Catch then discards
                ' the codes already collected.
                listadados.Add(Format(Int(t), "0000000#"))
            Next

            Return listadados
        Catch ex As Exception
            Dim listadados As New List(Of String)
            ' The error is one combined string, for example "ERRO" followed by the number, " - "
            ' and the description. Callers detect it by the "ERRO" prefix of the single entry.
            listadados.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return listadados
        End Try
    End Function

    ''' <summary>
    ''' Overwrites every column of the row whose codigo matches turmas.codigo, using the values in
    ''' turmas. Returns "1" when the statement runs without error, or an "ERRO:" message otherwise.
    ''' </summary>
    Public Function Atualizarturma(turmas As turmasObj, tipobase As Integer, strConexao As String) As String

        ' The connections are declared outside the Try so the Finally block can dispose of them on
        ' both the success and the error paths.
        Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
        Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
        Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
        Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)
        Try

            ' Sets every column except codigo, which only selects the row, so the whole record is
            ' replaced with the object's values.
            strInstrucao = "UPDATE turmas SET datacadastro = @datacadastro, codfuncionario = @codfuncionario , nomefuncionario = @nomefuncionario , descricao = @descricao, " &
            " entrada = @entrada, saida = @saida , " &
            " totalclientes = @totalclientes ,diasemana0 = @diasemana0, diasemana1 = @diasemana1, diasemana2 = @diasemana2 , diasemana3 = @diasemana3," &
            " diasemana4 = @diasemana4, diasemana5 = @diasemana5 , diasemana6 = @diasemana6," &
            " entrada0 = @entrada0," &
            " saida0 = @saida0 ," &
            "entrada1 = @entrada1," &
            " saida1 = @saida1 ," &
            "entrada2 = @entrada2," &
            " saida2 = @saida2 ," &
            "entrada3 = @entrada3," &
            " saida3 = @saida3 ," &
            "entrada4 = @entrada4," &
            " saida4 = @saida4 ," &
            "entrada5 = @entrada5," &
            " saida5 = @saida5," &
            " entrada6 = @entrada6," &
            " saida6 = @saida6 ," &
            "entrada7 = @entrada7," &
            " saida7 = @saida7 ," &
            "entrada8 = @entrada8," &
            " saida8 = @saida8 " &
            " Where codigo = @codigo"


            If tipobase = "2" Then
                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = conMYSQL

                ' Parameters are matched by name, so the order of these additions does not matter.
                ' The day flags go in as Boolean values.
                cmdMYSQL.Parameters.AddWithValue("@codigo", turmas.codigo)
                cmdMYSQL.Parameters.AddWithValue("@datacadastro", turmas.datacadastro)
                cmdMYSQL.Parameters.AddWithValue("@codfuncionario", turmas.codfuncionario)
                cmdMYSQL.Parameters.AddWithValue("@nomefuncionario", turmas.nomefuncionario)
                cmdMYSQL.Parameters.AddWithValue("@descricao", turmas.descricao)
                cmdMYSQL.Parameters.AddWithValue("@entrada", turmas.entrada)
                cmdMYSQL.Parameters.AddWithValue("@saida", turmas.saida)
                cmdMYSQL.Parameters.AddWithValue("@totalclientes", turmas.totalclientes)
                cmdMYSQL.Parameters.AddWithValue("@diasemana0", turmas.diasemana0)
                cmdMYSQL.Parameters.AddWithValue("@diasemana1", turmas.diasemana1)
                cmdMYSQL.Parameters.AddWithValue("@diasemana2", turmas.diasemana2)
                cmdMYSQL.Parameters.AddWithValue("@diasemana3", turmas.diasemana3)
                cmdMYSQL.Parameters.AddWithValue("@diasemana4", turmas.diasemana4)
                cmdMYSQL.Parameters.AddWithValue("@diasemana5", turmas.diasemana5)
                cmdMYSQL.Parameters.AddWithValue("@diasemana6", turmas.diasemana6)
                cmdMYSQL.Parameters.AddWithValue("@entrada0", turmas.entrada0)
                cmdMYSQL.Parameters.AddWithValue("@saida0", turmas.saida0)
                cmdMYSQL.Parameters.AddWithValue("@entrada1", turmas.entrada1)
                cmdMYSQL.Parameters.AddWithValue("@saida1", turmas.saida1)
                cmdMYSQL.Parameters.AddWithValue("@entrada2", turmas.entrada2)
                cmdMYSQL.Parameters.AddWithValue("@saida2", turmas.saida2)
                cmdMYSQL.Parameters.AddWithValue("@entrada3", turmas.entrada3)
                cmdMYSQL.Parameters.AddWithValue("@saida3", turmas.saida3)
                cmdMYSQL.Parameters.AddWithValue("@entrada4", turmas.entrada4)
                cmdMYSQL.Parameters.AddWithValue("@saida4", turmas.saida4)
                cmdMYSQL.Parameters.AddWithValue("@entrada5", turmas.entrada5)
                cmdMYSQL.Parameters.AddWithValue("@saida5", turmas.saida5)
                cmdMYSQL.Parameters.AddWithValue("@entrada6", turmas.entrada6)
                cmdMYSQL.Parameters.AddWithValue("@saida6", turmas.saida6)
                cmdMYSQL.Parameters.AddWithValue("@entrada7", turmas.entrada7)
                cmdMYSQL.Parameters.AddWithValue("@saida7", turmas.saida7)
                cmdMYSQL.Parameters.AddWithValue("@entrada8", turmas.entrada8)
                cmdMYSQL.Parameters.AddWithValue("@saida8", turmas.saida8)
                ' If ExecuteNonQuery throws, the Close below is skipped. The Dispose calls in
                ' Finally then release the connection.
                conMYSQL.Open()
                cmdMYSQL.ExecuteNonQuery()
                conMYSQL.Close()
            Else
                cmdSQLSERVER.CommandText = strInstrucao
                cmdSQLSERVER.Connection = conSQLSERVER
                cmdSQLSERVER.Parameters.AddWithValue("@codigo", turmas.codigo)
                cmdSQLSERVER.Parameters.AddWithValue("@datacadastro", turmas.datacadastro)
                cmdSQLSERVER.Parameters.AddWithValue("@codfuncionario", turmas.codfuncionario)
                cmdSQLSERVER.Parameters.AddWithValue("@nomefuncionario", turmas.nomefuncionario)
                cmdSQLSERVER.Parameters.AddWithValue("@descricao", turmas.descricao)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada", turmas.entrada)
                cmdSQLSERVER.Parameters.AddWithValue("@saida", turmas.saida)
                cmdSQLSERVER.Parameters.AddWithValue("@totalclientes", turmas.totalclientes)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana0", turmas.diasemana0)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana1", turmas.diasemana1)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana2", turmas.diasemana2)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana3", turmas.diasemana3)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana4", turmas.diasemana4)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana5", turmas.diasemana5)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana6", turmas.diasemana6)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada0", turmas.entrada0)
                cmdSQLSERVER.Parameters.AddWithValue("@saida0", turmas.saida0)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada1", turmas.entrada1)
                cmdSQLSERVER.Parameters.AddWithValue("@saida1", turmas.saida1)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada2", turmas.entrada2)
                cmdSQLSERVER.Parameters.AddWithValue("@saida2", turmas.saida2)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada3", turmas.entrada3)
                cmdSQLSERVER.Parameters.AddWithValue("@saida3", turmas.saida3)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada4", turmas.entrada4)
                cmdSQLSERVER.Parameters.AddWithValue("@saida4", turmas.saida4)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada5", turmas.entrada5)
                cmdSQLSERVER.Parameters.AddWithValue("@saida5", turmas.saida5)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada6", turmas.entrada6)
                cmdSQLSERVER.Parameters.AddWithValue("@saida6", turmas.saida6)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada7", turmas.entrada7)
                cmdSQLSERVER.Parameters.AddWithValue("@saida7", turmas.saida7)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada8", turmas.entrada8)
                cmdSQLSERVER.Parameters.AddWithValue("@saida8", turmas.saida8)
                conSQLSERVER.Open()
                cmdSQLSERVER.ExecuteNonQuery()
                conSQLSERVER.Close()
            End If


            ' "1" is returned whether or not any row matched, because the affected-row count from
            ' ExecuteNonQuery is discarded. Updating a codigo that does not exist still returns
            ' "1".
            Return "1"

        Catch ex As Exception
            Dim tx As String
            tx = Err.Description
            ' Only the first 100 characters of the error text are kept, taken with Mid. Callers
            ' detect failure by the "ERRO" prefix, since success is the bare "1".
            Return "ERRO: Atualizando Usuário: " & Mid(tx, 1, 100)
        Finally
            conMYSQL.Dispose()
            conSQLSERVER.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' There is no Catch here, unlike the other methods, so a failed connection or statement raises
    ''' the exception to the caller. Deleting a codigo that does not exist changes nothing and
    ''' raises no error.
    ''' </summary>
    Public Sub Excluirturma(codigo As Integer, tipobase As Integer, strConexao As String)

        Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
        Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
        Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
        Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        ' The statement is assigned before the Try, and the commands built above still hold the
        ' previous text, so CommandText is set again in each branch.
        strInstrucao = "DELETE FROM turmas WHERE codigo = @codigo"
        Try
        If tipobase = "2" Then
            cmdMYSQL.CommandText = strInstrucao
            cmdMYSQL.Connection = conMYSQL
            ' The Integer codigo is bound directly, so no text conversion happens for the key
            ' here.
            cmdMYSQL.Parameters.AddWithValue("@codigo", codigo)
            conMYSQL.Open()
            cmdMYSQL.ExecuteNonQuery()
            conMYSQL.Close()
        Else
            cmdSQLSERVER.CommandText = strInstrucao
            cmdSQLSERVER.Connection = conSQLSERVER
            cmdSQLSERVER.Parameters.AddWithValue("@codigo", codigo)
            conSQLSERVER.Open()
            cmdSQLSERVER.ExecuteNonQuery()
            conSQLSERVER.Close()
        End If
        Finally
            conMYSQL.Dispose()
            conSQLSERVER.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one new row built from turmas, with the caller-supplied codigo. Returns "1" on
    ''' success, or an "ERRO: Não foi possível SALVAR turma!" message with up to 100 characters of
    ''' the error text.
    ''' </summary>
    Public Function Gravarturma(turmas As turmasObj, tipobase As Integer, strConexao As String) As String

        Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
        Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
        Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
        Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Try


            ' There is no column list, so the 33 placeholders fill the table's columns by
            ' position. The table must have exactly these columns in this order: codigo,
            ' datacadastro, codfuncionario, nomefuncionario, descricao, entrada, saida,
            ' totalclientes, diasemana0-6, then entrada0/saida0 through entrada8/saida8. Any other
            ' layout makes the database reject the insert or put values in the wrong columns.
            strInstrucao = "INSERT INTO turmas VALUES(@codigo, @datacadastro, " &
            " @codfuncionario, @nomefuncionario ," &
            " @descricao,   " &
            " @entrada, @saida ,  " &
            " @totalclientes,@diasemana0, " &
            " @diasemana1, @diasemana2, @diasemana3, @diasemana4, @diasemana5 , @diasemana6," &
            "@entrada0, @saida0 , @entrada1, @saida1 , @entrada2, " &
            " @saida2, @entrada3, @saida3 , @entrada4,  @saida4 , @entrada5, " &
            " @saida5, @entrada6,  @saida6 " &
            ",@entrada7, @saida7 , @entrada8,  @saida8 )"

            If tipobase = "2" Then

                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = conMYSQL
                ' codigo is written as given. Whether it clashes with an existing row is decided
                ' by the database, and any error it raises ends in the Catch below.
                cmdMYSQL.Parameters.AddWithValue("@codigo", turmas.codigo)
                cmdMYSQL.Parameters.AddWithValue("@datacadastro", turmas.datacadastro)
                cmdMYSQL.Parameters.AddWithValue("@codfuncionario", turmas.codfuncionario)
                cmdMYSQL.Parameters.AddWithValue("@nomefuncionario", turmas.nomefuncionario)
                cmdMYSQL.Parameters.AddWithValue("@descricao", turmas.descricao)
                cmdMYSQL.Parameters.AddWithValue("@entrada", turmas.entrada)
                cmdMYSQL.Parameters.AddWithValue("@saida", turmas.saida)
                cmdMYSQL.Parameters.AddWithValue("@totalclientes", turmas.totalclientes)
                cmdMYSQL.Parameters.AddWithValue("@diasemana0", turmas.diasemana0)
                cmdMYSQL.Parameters.AddWithValue("@diasemana1", turmas.diasemana1)
                cmdMYSQL.Parameters.AddWithValue("@diasemana2", turmas.diasemana2)
                cmdMYSQL.Parameters.AddWithValue("@diasemana3", turmas.diasemana3)
                cmdMYSQL.Parameters.AddWithValue("@diasemana4", turmas.diasemana4)
                cmdMYSQL.Parameters.AddWithValue("@diasemana5", turmas.diasemana5)
                cmdMYSQL.Parameters.AddWithValue("@diasemana6", turmas.diasemana6)
                cmdMYSQL.Parameters.AddWithValue("@entrada0", turmas.entrada0)
                cmdMYSQL.Parameters.AddWithValue("@saida0", turmas.saida0)
                cmdMYSQL.Parameters.AddWithValue("@entrada1", turmas.entrada1)
                cmdMYSQL.Parameters.AddWithValue("@saida1", turmas.saida1)
                cmdMYSQL.Parameters.AddWithValue("@entrada2", turmas.entrada2)
                cmdMYSQL.Parameters.AddWithValue("@saida2", turmas.saida2)
                cmdMYSQL.Parameters.AddWithValue("@entrada3", turmas.entrada3)
                cmdMYSQL.Parameters.AddWithValue("@saida3", turmas.saida3)
                cmdMYSQL.Parameters.AddWithValue("@entrada4", turmas.entrada4)
                cmdMYSQL.Parameters.AddWithValue("@saida4", turmas.saida4)
                cmdMYSQL.Parameters.AddWithValue("@entrada5", turmas.entrada5)
                cmdMYSQL.Parameters.AddWithValue("@saida5", turmas.saida5)
                cmdMYSQL.Parameters.AddWithValue("@entrada6", turmas.entrada6)
                cmdMYSQL.Parameters.AddWithValue("@saida6", turmas.saida6)
                cmdMYSQL.Parameters.AddWithValue("@entrada7", turmas.entrada7)
                cmdMYSQL.Parameters.AddWithValue("@saida7", turmas.saida7)
                cmdMYSQL.Parameters.AddWithValue("@entrada8", turmas.entrada8)
                cmdMYSQL.Parameters.AddWithValue("@saida8", turmas.saida8)
                conMYSQL.Open()
                cmdMYSQL.ExecuteNonQuery()
                conMYSQL.Close()
            Else
                cmdSQLSERVER.CommandText = strInstrucao
                cmdSQLSERVER.Connection = conSQLSERVER

                cmdSQLSERVER.Parameters.AddWithValue("@codigo", turmas.codigo)
                cmdSQLSERVER.Parameters.AddWithValue("@datacadastro", turmas.datacadastro)
                cmdSQLSERVER.Parameters.AddWithValue("@codfuncionario", turmas.codfuncionario)
                cmdSQLSERVER.Parameters.AddWithValue("@nomefuncionario", turmas.nomefuncionario)
                cmdSQLSERVER.Parameters.AddWithValue("@descricao", turmas.descricao)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada", turmas.entrada)
                cmdSQLSERVER.Parameters.AddWithValue("@saida", turmas.saida)
                cmdSQLSERVER.Parameters.AddWithValue("@totalclientes", turmas.totalclientes)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana0", turmas.diasemana0)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana1", turmas.diasemana1)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana2", turmas.diasemana2)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana3", turmas.diasemana3)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana4", turmas.diasemana4)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana5", turmas.diasemana5)
                cmdSQLSERVER.Parameters.AddWithValue("@diasemana6", turmas.diasemana6)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada0", turmas.entrada0)
                cmdSQLSERVER.Parameters.AddWithValue("@saida0", turmas.saida0)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada1", turmas.entrada1)
                cmdSQLSERVER.Parameters.AddWithValue("@saida1", turmas.saida1)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada2", turmas.entrada2)
                cmdSQLSERVER.Parameters.AddWithValue("@saida2", turmas.saida2)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada3", turmas.entrada3)
                cmdSQLSERVER.Parameters.AddWithValue("@saida3", turmas.saida3)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada4", turmas.entrada4)
                cmdSQLSERVER.Parameters.AddWithValue("@saida4", turmas.saida4)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada5", turmas.entrada5)
                cmdSQLSERVER.Parameters.AddWithValue("@saida5", turmas.saida5)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada6", turmas.entrada6)
                cmdSQLSERVER.Parameters.AddWithValue("@saida6", turmas.saida6)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada7", turmas.entrada7)
                cmdSQLSERVER.Parameters.AddWithValue("@saida7", turmas.saida7)
                cmdSQLSERVER.Parameters.AddWithValue("@entrada8", turmas.entrada8)
                cmdSQLSERVER.Parameters.AddWithValue("@saida8", turmas.saida8)
                conSQLSERVER.Open()
                cmdSQLSERVER.ExecuteNonQuery()
                conSQLSERVER.Close()
            End If
            ' Reached only when ExecuteNonQuery completed without throwing.
            Return "1"

        Catch ex As Exception
            Dim tx As String
            tx = Err.Description
            ' The message starts with "ERRO", so callers can tell it apart from the success value
            ' "1".
            Return "ERRO: Não foi possível SALVAR turma! " & Mid(Err.Description, 1, 100)
        Finally
            conMYSQL.Dispose()
            conSQLSERVER.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Returns the highest codigo in the table: 0 when the table is empty, and -1 when the query
    ''' fails or returns no row.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoturmas(tipobase As Integer, strConexao As String) As Integer
        Dim dtbTABELA As New DataTable
        Dim ds As New DataSet
        Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
        Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
        Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
        Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Try
            ' MAX always produces exactly one row. Its value is NULL when the table has no rows.
            strInstrucao = "SELECT max(codigo) FROM turmas"


            If tipobase = "2" Then

                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = conMYSQL
                conMYSQL.Open()
                Dim daTADATA = New MySqlConnector.MySqlDataAdapter(cmdMYSQL)
                daTADATA.Fill(ds)
                dtbTABELA = ds.Tables(0)
                conMYSQL.Close()
            Else

                cmdSQLSERVER.CommandText = strInstrucao
                cmdSQLSERVER.Connection = conSQLSERVER
                conSQLSERVER.Open()
                Dim daTADATA = New System.Data.SqlClient.SqlDataAdapter(cmdSQLSERVER)
                daTADATA.Fill(ds)
                dtbTABELA = ds.Tables(0)
                conSQLSERVER.Close()
            End If
            ' Only the single MAX row is read, and the method returns on its first pass.
            For Each dwTABELA As DataRow In dtbTABELA.Rows
                Dim txt As String = dwTABELA(0).ToString
                ' A NULL maximum gives an empty string from ToString, so an empty table returns 0.
                If txt = "" Then Return 0
                ' With codes 3, 7 and 12 the result is 12. A value that does not fit Int32 or is
                ' not an integer string throws, and the method returns -1.
                Return Convert.ToInt32(txt)
            Next
            ' The string "-1" is converted implicitly to the Integer -1 on return.
            Return "-1"

        Catch ex As Exception
            Dim strerro As String = Err.Description & " " & Err.Number
            ' A failure also gives -1. Callers can therefore read -1 as error, 0 as an empty
            ' table, and a positive value as the current maximum.
            Return "-1"
        Finally
            conMYSQL.Dispose()
            conSQLSERVER.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Checks whether a row with the given codigo exists. Returns "1" if it does, "0" if not, or
    ''' "ERRO: " followed by up to 100 characters of the error text.
    ''' </summary>
    Public Function verificasecodigoturmasexiste(codigoturmas As String, tipobase As Integer, strConexao As String) As String
        Dim dtbTABELA As New DataTable
        Dim ds As New DataSet
        Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
        Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
        Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
        Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)

        Try
            strInstrucao = "SELECT * FROM turmas where codigo = @codigo"

            If tipobase = "2" Then

                cmdMYSQL.CommandText = strInstrucao
                cmdMYSQL.Connection = conMYSQL
                ' The code is bound as a string, and the database converts it for the comparison
                ' with codigo.
                cmdMYSQL.Parameters.AddWithValue("@codigo", codigoturmas)
                conMYSQL.Open()
                Dim daTADATA = New MySqlConnector.MySqlDataAdapter(cmdMYSQL)
                daTADATA.Fill(ds)
                dtbTABELA = ds.Tables(0)
                conMYSQL.Close()
            Else

                cmdSQLSERVER.CommandText = strInstrucao
                cmdSQLSERVER.Connection = conSQLSERVER
                cmdSQLSERVER.Parameters.AddWithValue("@codigo", codigoturmas)
                conSQLSERVER.Open()
                Dim daTADATA = New System.Data.SqlClient.SqlDataAdapter(cmdSQLSERVER)
                daTADATA.Fill(ds)
                dtbTABELA = ds.Tables(0)
                conSQLSERVER.Close()
            End If
            ' Any number of matching rows above zero counts as existing.
            If dtbTABELA.Rows.Count = 0 Then Return "0"
            Return "1"
        Catch ex As Exception
            Dim tx As String
            tx = Err.Description
            Return "ERRO: " & Mid(tx, 1, 100)
        Finally
            conMYSQL.Dispose()
            conSQLSERVER.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns pairs of entries per row (descricao, then codigo): tipobusca 0 searches the
    ''' descricao, 1 the codigo. There is no Catch, so database errors reach the caller.
    ''' </summary>
    Public Function Localizarturmas(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim dtbTABELA As New DataTable
        Dim ds As New DataSet
        Dim conSQLSERVER As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(strConexao)
        Dim cmdSQLSERVER As New System.Data.SqlClient.SqlCommand(strInstrucao, conSQLSERVER)
        Dim conMYSQL As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(strConexao)
        Dim cmdMYSQL As New MySqlConnector.MySqlCommand(strInstrucao, conMYSQL)
        Dim listadados As New List(Of String)
        ' Wraps the search text in % so the descricao search matches it anywhere. For example
        ' "Manhã" becomes "%Manhã%" and matches "Turma Manhã A". An empty search becomes "%%" and
        ' matches every non-NULL descricao. Any % or _ typed in strbusca still acts as a LIKE
        ' wildcard.
        Dim valorbusca As String = "%" & strbusca & "%"

        strInstrucao = "SELECT * FROM turmas where descricao like @busca" 'busca pela descrição
        ' Only tipobusca 1 switches to the codigo search, and any other value searches descricao.
        If tipobusca = 1 Then
            ' The text is checked before any database work. A non-numeric value returns "ERRO" and
            ' a message in place of result pairs.
            If Not IsNumeric(strbusca) Then
                listadados.Add("ERRO") : listadados.Add("Busca por Código deve ser Numérica") : Return listadados
            End If
            strInstrucao = "SELECT * FROM turmas where codigo = @busca" 'busca pelo código
            ' An exact match needs the bare value, so the % wrapping added above is discarded.
            valorbusca = strbusca
        End If

        ' This Try has no Catch. Connections are disposed and any exception then goes to the
        ' caller, so the loop below runs only after a successful fill.
        Try
        If tipobase = "2" Then

            cmdMYSQL.CommandText = strInstrucao
            cmdMYSQL.Connection = conMYSQL
            cmdMYSQL.Parameters.AddWithValue("@busca", valorbusca)
            conMYSQL.Open()
            Dim daTADATA = New MySqlConnector.MySqlDataAdapter(cmdMYSQL)
            daTADATA.Fill(ds)
            dtbTABELA = ds.Tables(0)
            conMYSQL.Close()
        Else

            cmdSQLSERVER.CommandText = strInstrucao
            cmdSQLSERVER.Connection = conSQLSERVER
            cmdSQLSERVER.Parameters.AddWithValue("@busca", valorbusca)
            conSQLSERVER.Open()
            Dim daTADATA = New System.Data.SqlClient.SqlDataAdapter(cmdSQLSERVER)
            daTADATA.Fill(ds)
            dtbTABELA = ds.Tables(0)
            conSQLSERVER.Close()
        End If
        Finally
            conMYSQL.Dispose()
            conSQLSERVER.Dispose()
        End Try

        ' No matching rows leave the list empty. Each match adds two entries, so the list length
        ' is always even.
        For Each dwTABELA As DataRow In dtbTABELA.Rows
            listadados.Add(dwTABELA("descricao").ToString())
            listadados.Add(dwTABELA("codigo").ToString())
        Next

        Return listadados
    End Function


#End Region

End Class
