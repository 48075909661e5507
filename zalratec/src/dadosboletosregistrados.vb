' Reads, lists, inserts, updates and deletes rows of the boletosregistrados table on either MySQL
' (via MySqlConnector) or SQL Server (via SqlClient), chosen per call by the tipobase argument.
' Each method builds one connection and command for each provider from the same connection string,
' opens only the one selected, and disposes both in its Finally block. The SQL text passes through
' the shared strInstrucao field, which each call overwrites before executing. Rows travel in as a
' boletosregistradosObj and come back out either as a flat List(Of String) in a fixed order or as
' status strings such as "1", "0", "NAOENCONTRADO" or text starting with "ERRO".
Imports System.Data.SqlClient
Imports MySqlConnector

Public Class Dadosboletosregistrados
''' <summary>
''' Holds the SQL text of the most recent call. Every method reassigns it before running, so the
''' value read when the commands are constructed is whatever the previous call left, and it is
''' replaced through CommandText before execution.
''' </summary>
Public strInstrucao As String = String.Empty

''' <summary>
''' Loads the row whose codigo matches codigoturma and flattens it into a list of 33 strings. If no
''' row matches, it returns {"NAOENCONTRADO", codigoturma}; on any exception it returns {"ERRO",
''' description, number}. Callers tell these cases apart by checking the first element.
''' </summary>
Public Function Retornadadosturma(ByVal codigoturma As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
    ' Both provider objects are created up front so the Finally block can dispose both whatever
    ' branch runs. Creating them does not open a connection, so the provider that is not used
    ' never contacts a server.
    Dim CnnSqlServer As New SqlConnection(strConexao)
    ' The constructor receives the stale strInstrucao value. The branch below overwrites
    ' CommandText and Connection, so that value is never executed.
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMySql As New MySqlCommand(strInstrucao, CnnMySQL)
    Dim objDatatable As DataTable = New DataTable
    Dim objDataset As DataSet = New DataSet
    Try
        strInstrucao = "SELECT * FROM boletosregistrados where codigo = @codigo"
        ' A tipobase of 2 selects MySQL. Any other value, including 0 or 1, falls through to SQL
        ' Server.
        If tipobase = "2" Then
            classRegistro_CmdMySql.CommandText = strInstrucao
            classRegistro_CmdMySql.Connection = CnnMySQL
            classRegistro_CmdMySql.Parameters.AddWithValue("@codigo", codigoturma)
            CnnMySQL.Open()
            Dim objAdapter1 = New MySqlDataAdapter(classRegistro_CmdMySql)
            ' Fill adds one table to the DataSet even when the query matches nothing, so Tables(0)
            ' exists and the zero-row case is handled after the loop instead of raising here.
            objAdapter1.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnMySQL.Close()
        Else
            classRegistro_CmdSqlServer.CommandText = strInstrucao
            classRegistro_CmdSqlServer.Connection = CnnSqlServer
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@codigo", codigoturma)
            CnnSqlServer.Open()
            Dim da As New SqlDataAdapter(classRegistro_CmdSqlServer)
            da.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnSqlServer.Close()
        End If
        ' The list order is fixed and callers index into it: 0 codigo, 1 datacadastro, 2
        ' codfuncionario, 3 descricao, 4 nomefuncionario, 5 entrada, 6 saida, 7 totalclientes,
        ' 8–14 diasemana0–6, then 15–32 alternate entrada0, saida0 through entrada8, saida8. Note
        ' that descricao comes before nomefuncionario here, unlike the INSERT order.
        Dim dadosdaturma As New List(Of String)
        For Each row As DataRow In objDatatable.Rows()
            dadosdaturma.Add(row("codigo").ToString())
            dadosdaturma.Add(row("datacadastro").ToString())
            dadosdaturma.Add(row("codfuncionario").ToString())
            dadosdaturma.Add(row("descricao").ToString())
            dadosdaturma.Add(row("nomefuncionario").ToString())
            dadosdaturma.Add(row("entrada").ToString())
            dadosdaturma.Add(row("saida").ToString())
            dadosdaturma.Add(row("totalclientes").ToString())
            Dim diasemana0 As String = row("diasemana0").ToString()
            ' The two providers can return a weekday flag as a Boolean, which ToString gives as
            ' "True", or as a number such as 1 or -1. All three forms become "True", and anything
            ' else becomes "False", including "0", "False" and the empty string from a NULL. For
            ' example, a stored 1 gives "1", which adds "True".
            If diasemana0 = "True" Or diasemana0 = "-1" Or diasemana0 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If
            Dim diasemana1 As String = row("diasemana1").ToString()
            If diasemana1 = "True" Or diasemana1 = "-1" Or diasemana1 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If
            Dim diasemana2 As String = row("diasemana2").ToString()
            If diasemana2 = "True" Or diasemana2 = "-1" Or diasemana2 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If
            Dim diasemana3 As String = row("diasemana3").ToString()
            If diasemana3 = "True" Or diasemana3 = "-1" Or diasemana3 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If
            Dim diasemana4 As String = row("diasemana4").ToString()
            If diasemana4 = "True" Or diasemana4 = "-1" Or diasemana4 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If
            Dim diasemana5 As String = row("diasemana5").ToString()
            If diasemana5 = "True" Or diasemana5 = "-1" Or diasemana5 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If

            Dim diasemana6 As String = row("diasemana6").ToString()
            If diasemana6 = "True" Or diasemana6 = "-1" Or diasemana6 = "1" Then
                dadosdaturma.Add("True")
            Else
                dadosdaturma.Add("False")
            End If
            ' Nine entrada/saida pairs, suffixes 0 to 8, are copied as raw text with no
            ' conversion. A NULL column becomes an empty string.
            dadosdaturma.Add(row("entrada0").ToString())
            dadosdaturma.Add(row("saida0").ToString())
            dadosdaturma.Add(row("entrada1").ToString())
            dadosdaturma.Add(row("saida1").ToString())
            dadosdaturma.Add(row("entrada2").ToString())
            dadosdaturma.Add(row("saida2").ToString())
            dadosdaturma.Add(row("entrada3").ToString())
            dadosdaturma.Add(row("saida3").ToString())
            dadosdaturma.Add(row("entrada4").ToString())
            dadosdaturma.Add(row("saida4").ToString())
            dadosdaturma.Add(row("entrada5").ToString())
            dadosdaturma.Add(row("saida5").ToString())
            dadosdaturma.Add(row("entrada6").ToString())
            dadosdaturma.Add(row("saida6").ToString())
            dadosdaturma.Add(row("entrada7").ToString())
            dadosdaturma.Add(row("saida7").ToString())
            dadosdaturma.Add(row("entrada8").ToString())
            dadosdaturma.Add(row("saida8").ToString())
            ' The Return sits inside the loop, so only the first matching row is ever used. Any
            ' further rows with the same codigo are ignored.
            Return dadosdaturma
        Next
        ' This is reached only when the query returned no rows. It echoes the requested code back
        ' as the second element.
        Dim erroretornadados As New List(Of String)
        erroretornadados.Add("NAOENCONTRADO")
        erroretornadados.Add(codigoturma)
        Return erroretornadados
    Catch ex As Exception
        ' Err.Number is an Integer and is converted to text when added, so the error list always
        ' has exactly three string entries.
        Dim erroretornadados As New List(Of String)
        erroretornadados.Add("ERRO")
        erroretornadados.Add(Err.Description)
        erroretornadados.Add(Err.Number)
        Return erroretornadados
    Finally
        ' Dispose runs on success, on a caught error and after every Return above. The connection
        ' that was never opened is disposed as well.
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Function


''' <summary>
''' Returns every codigo in the table as an 8-digit, zero-padded string. It returns
''' {"NAOENCONTRADO"} when the table is empty and a single "ERRO…" string on failure. The
''' cnpjcliente argument does not appear in the query.
''' </summary>
Public Function Retornalistadecodigoscadastradosboletosregistrados(ByVal cnpjcliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
    Dim CnnSqlServer As New SqlConnection(strConexao)
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMySql As New MySqlCommand(strInstrucao, CnnMySQL)
    Dim objDatatable As DataTable = New DataTable
    Dim objDataset As DataSet = New DataSet
    Try 
        ' There is no WHERE or ORDER BY clause. The whole table is read, and codes come back in
        ' whatever order the server returns them.
        strInstrucao = "SELECT codigo FROM boletosregistrados"
        If tipobase = "2" Then
            classRegistro_CmdMySql.CommandText = strInstrucao
            classRegistro_CmdMySql.Connection = CnnMySQL
            CnnMySQL.Open()
            Dim objAdapter1 = New MySqlDataAdapter(classRegistro_CmdMySql)
            objAdapter1.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnMySQL.Close()
        Else
            classRegistro_CmdSqlServer.CommandText = strInstrucao
            classRegistro_CmdSqlServer.Connection = CnnSqlServer
            CnnSqlServer.Open()
            Dim da As New SqlDataAdapter(classRegistro_CmdSqlServer)
            da.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnSqlServer.Close()
        End If
        ' An empty table yields a one-element list. A caller that counts the entries cannot tell
        ' it apart from a table holding one code without checking the text.
        If objDatatable.Rows.Count = 0 Then
            Dim erroretornadados As New List(Of String)
            erroretornadados.Add("NAOENCONTRADO")
            Return erroretornadados
        Else
            Dim ListadeRegistros As New List(Of String)
            For Each row As DataRow In objDatatable.Rows()
                Dim codigoretorno As String = row("codigo").ToString()

                ' Int turns the text into a number with any fraction dropped, and the "0000000#"
                ' pattern pads it to eight digits. For example, codigo 42 gives "00000042", and
                ' 123456789 keeps all nine digits. Text that is not numeric throws, and the Catch
                ' below handles it.
                ListadeRegistros.Add(Format(Int(codigoretorno), "0000000#"))
            Next
            Return ListadeRegistros
        End If

    Catch ex As Exception
        Dim erroretornadados As New List(Of String)
        ' Unlike Retornadadosturma, the error comes back as one concatenated string, for example
        ' "ERRO<number> - <description>", rather than as separate list entries.
        erroretornadados.Add("ERRO" & Err.Number & " - " & Err.Description)
        Return erroretornadados
    Finally
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Function


''' <summary>
''' Overwrites every column of the row with the given codigo, using the values in
''' boletosregistrados. It returns "1" after the statement runs, or "ERRO: Atualizando Usuário: "
''' followed by up to 100 characters of the error text.
''' </summary>
Public Function Atualizarturma(ByVal boletosregistrados As boletosregistradosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
    Dim CnnSqlServer As New SqlConnection(strConexao)
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMySql As New MySqlCommand(strInstrucao, CnnMySQL)
    Try
        ' codigo is only used in the WHERE clause and is never changed. All 33 other columns are
        ' written, so unset object fields overwrite stored data with empty strings or False.
        strInstrucao = "UPDATE boletosregistrados SET datacadastro = @datacadastro, codfuncionario = @codfuncionario , nomefuncionario = @nomefuncionario , " & _
                       "descricao = @descricao,  entrada = @entrada, saida = @saida ,  totalclientes = @totalclientes ,diasemana0 = @diasemana0, diasemana1 = @diasemana1, diasemana2 = @diasemana2 , " & _
                       "diasemana3 = @diasemana3, diasemana4 = @diasemana4, diasemana5 = @diasemana5 , diasemana6 = @diasemana6, entrada0 = @entrada0, saida0 = @saida0 ,entrada1 = @entrada1, saida1 = @saida1 ," & _
                       "entrada2 = @entrada2, saida2 = @saida2 ,entrada3 = @entrada3, saida3 = @saida3 ,entrada4 = @entrada4, saida4 = @saida4 ,entrada5 = @entrada5, saida5 = @saida5, " & _
                       "entrada6 = @entrada6, saida6 = @saida6 ,entrada7 = @entrada7, saida7 = @saida7 ,entrada8 = @entrada8, saida8 = @saida8  Where codigo = @codigo"
        
        If tipobase = "2" Then
            classRegistro_CmdMySql.CommandText = strInstrucao
            classRegistro_CmdMySql.Connection = CnnMySQL
            ' Parameters are bound by name, so the order of these AddWithValue calls need not
            ' follow the SQL text. Each name must exactly match a placeholder, though, or the
            ' server reports the placeholder as missing.
            classRegistro_CmdMySql.Parameters.AddWithValue("@codigo", boletosregistrados.codigo)
            classRegistro_CmdMySql.Parameters.AddWithValue("@datacadastro", boletosregistrados.datacadastro)
            classRegistro_CmdMySql.Parameters.AddWithValue("@codfuncionario", boletosregistrados.codfuncionario)
            classRegistro_CmdMySql.Parameters.AddWithValue("@nomefuncionario", boletosregistrados.nomefuncionario)
            classRegistro_CmdMySql.Parameters.AddWithValue("@descricao", boletosregistrados.descricao)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada", boletosregistrados.entrada)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida", boletosregistrados.saida)
            classRegistro_CmdMySql.Parameters.AddWithValue("@totalclientes", boletosregistrados.totalclientes)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana0", boletosregistrados.diasemana0)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana1", boletosregistrados.diasemana1)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana2", boletosregistrados.diasemana2)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana3", boletosregistrados.diasemana3)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana4", boletosregistrados.diasemana4)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana5", boletosregistrados.diasemana5)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana6", boletosregistrados.diasemana6)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada0", boletosregistrados.entrada0)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida0", boletosregistrados.saida0)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada1", boletosregistrados.entrada1)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida1", boletosregistrados.saida1)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada2", boletosregistrados.entrada2)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida2", boletosregistrados.saida2)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada3", boletosregistrados.entrada3)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida3", boletosregistrados.saida3)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada4", boletosregistrados.entrada4)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida4", boletosregistrados.saida4)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada5", boletosregistrados.entrada5)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida5", boletosregistrados.saida5)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada6", boletosregistrados.entrada6)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida6", boletosregistrados.saida6)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada7", boletosregistrados.entrada7)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida7", boletosregistrados.saida7)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada8", boletosregistrados.entrada8)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida8", boletosregistrados.saida8)
            CnnMySQL.Open()
            classRegistro_CmdMySql.ExecuteNonQuery()
            CnnMySQL.Close()
        Else
            classRegistro_CmdSqlServer.CommandText = strInstrucao
            classRegistro_CmdSqlServer.Connection = CnnSqlServer
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@codigo", boletosregistrados.codigo)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@datacadastro", boletosregistrados.datacadastro)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@codfuncionario", boletosregistrados.codfuncionario)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@nomefuncionario", boletosregistrados.nomefuncionario)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@descricao", boletosregistrados.descricao)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada", boletosregistrados.entrada)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida", boletosregistrados.saida)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@totalclientes", boletosregistrados.totalclientes)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana0", boletosregistrados.diasemana0)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana1", boletosregistrados.diasemana1)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana2", boletosregistrados.diasemana2)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana3", boletosregistrados.diasemana3)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana4", boletosregistrados.diasemana4)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana5", boletosregistrados.diasemana5)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana6", boletosregistrados.diasemana6)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada0", boletosregistrados.entrada0)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida0", boletosregistrados.saida0)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada1", boletosregistrados.entrada1)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida1", boletosregistrados.saida1)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada2", boletosregistrados.entrada2)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida2", boletosregistrados.saida2)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada3", boletosregistrados.entrada3)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida3", boletosregistrados.saida3)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada4", boletosregistrados.entrada4)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida4", boletosregistrados.saida4)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada5", boletosregistrados.entrada5)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida5", boletosregistrados.saida5)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada6", boletosregistrados.entrada6)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida6", boletosregistrados.saida6)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada7", boletosregistrados.entrada7)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida7", boletosregistrados.saida7)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada8", boletosregistrados.entrada8)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida8", boletosregistrados.saida8)
            CnnSqlServer.Open()
            classRegistro_CmdSqlServer.ExecuteNonQuery()
            CnnSqlServer.Close()
        End If
        ' The count of affected rows is not checked. Updating a codigo that does not exist still
        ' returns "1".
        Return "1"
    Catch ex As Exception
        Dim exerro As String = Err.Description
        ' Mid keeps at most the first 100 characters, so longer messages are cut and shorter ones
        ' are returned whole.
        Return "ERRO: Atualizando Usuário: " & Mid(exerro, 1, 100)
    Finally
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Function

''' <summary>
''' Deletes by codigo. It has no Catch, so connection or SQL errors propagate to the caller. Deleting
''' a codigo that does not exist completes without error.
''' </summary>
Public Sub Excluirturma(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String)
    ' Same two-provider setup as the other methods. With no Catch, the Finally block below is the
    ' only thing that runs before an exception reaches the caller.
    Dim CnnSqlServer As New SqlConnection(strConexao)
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMySql As New MySqlCommand(strInstrucao, CnnMySQL)
    ' Assigned before the Try, unlike the other methods. The string assignment itself cannot fail,
    ' so the disposal guarantee is unchanged.
    strInstrucao = "DELETE FROM boletosregistrados WHERE codigo = @codigo"
    Try
    If tipobase = "2" Then
        classRegistro_CmdMySql.CommandText = strInstrucao
        classRegistro_CmdMySql.Connection = CnnMySQL
        classRegistro_CmdMySql.Parameters.AddWithValue("@codigo", codigo)
        CnnMySQL.Open()
        classRegistro_CmdMySql.ExecuteNonQuery()
        CnnMySQL.Close()
    Else
        classRegistro_CmdSqlServer.CommandText = strInstrucao
        classRegistro_CmdSqlServer.Connection = CnnSqlServer
        classRegistro_CmdSqlServer.Parameters.AddWithValue("@codigo", codigo)
        CnnSqlServer.Open()
        classRegistro_CmdSqlServer.ExecuteNonQuery()
        CnnSqlServer.Close()
    End If
    Finally
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Sub


''' <summary>
''' Inserts a new row from boletosregistrados. It returns "1" on success, or "ERRO: Não foi possível
''' SALVAR turma! " plus up to 100 characters of the error text, for example when the codigo already
''' exists and the table rejects duplicates.
''' </summary>
Public Function Gravarturma(ByVal boletosregistrados As boletosregistradosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

    Dim CnnSqlServer As New SqlConnection(strConexao)
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMySql As New MySqlCommand(strInstrucao, CnnMySQL)

    Try
        ' The INSERT lists no column names, so the values fill the table's columns by position.
        ' The 34 placeholders must match the table's column count and column order exactly;
        ' changing either side shifts values into the wrong columns or fails.
        strInstrucao = "INSERT INTO boletosregistrados VALUES(" &
                        "@codigo, " &
                        "@datacadastro, " &
                        " @codfuncionario, " &
                        "@nomefuncionario , " &
                        "@descricao,  " &
                        "  @entrada, " &
                        "@saida , " &
                        "  @totalclientes," &
                        "@diasemana0, " &
                        " @diasemana1, @diasemana2, @diasemana3, @diasemana4, @diasemana5 , @diasemana6," &
                        "@entrada0, @saida0 , @entrada1, @saida1 , @entrada2, " &
                        " @saida2, @entrada3, @saida3 , @entrada4, " &
                        " @saida4 , @entrada5, " &
                        " @saida5, @entrada6, " &
                        " @saida6 ,@entrada7, @saida7 , @entrada8, " &
                        " @saida8 )"
        If tipobase = "2" Then
            classRegistro_CmdMySql.CommandText = strInstrucao
            classRegistro_CmdMySql.Connection = CnnMySQL
            ' The seven diasemana fields are passed as Booleans and the rest as the object's field
            ' types. The provider converts each one to the column type on the server.
            classRegistro_CmdMySql.Parameters.AddWithValue("@codigo", boletosregistrados.codigo)
            classRegistro_CmdMySql.Parameters.AddWithValue("@datacadastro", boletosregistrados.datacadastro)
            classRegistro_CmdMySql.Parameters.AddWithValue("@codfuncionario", boletosregistrados.codfuncionario)
            classRegistro_CmdMySql.Parameters.AddWithValue("@nomefuncionario", boletosregistrados.nomefuncionario)
            classRegistro_CmdMySql.Parameters.AddWithValue("@descricao", boletosregistrados.descricao)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada", boletosregistrados.entrada)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida", boletosregistrados.saida)
            classRegistro_CmdMySql.Parameters.AddWithValue("@totalclientes", boletosregistrados.totalclientes)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana0", boletosregistrados.diasemana0)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana1", boletosregistrados.diasemana1)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana2", boletosregistrados.diasemana2)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana3", boletosregistrados.diasemana3)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana4", boletosregistrados.diasemana4)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana5", boletosregistrados.diasemana5)
            classRegistro_CmdMySql.Parameters.AddWithValue("@diasemana6", boletosregistrados.diasemana6)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada0", boletosregistrados.entrada0)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida0", boletosregistrados.saida0)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada1", boletosregistrados.entrada1)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida1", boletosregistrados.saida1)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada2", boletosregistrados.entrada2)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida2", boletosregistrados.saida2)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada3", boletosregistrados.entrada3)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida3", boletosregistrados.saida3)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada4", boletosregistrados.entrada4)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida4", boletosregistrados.saida4)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada5", boletosregistrados.entrada5)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida5", boletosregistrados.saida5)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada6", boletosregistrados.entrada6)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida6", boletosregistrados.saida6)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada7", boletosregistrados.entrada7)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida7", boletosregistrados.saida7)
            classRegistro_CmdMySql.Parameters.AddWithValue("@entrada8", boletosregistrados.entrada8)
            classRegistro_CmdMySql.Parameters.AddWithValue("@saida8", boletosregistrados.saida8)
            CnnMySQL.Open()
            classRegistro_CmdMySql.ExecuteNonQuery()
            CnnMySQL.Close()
        Else
            classRegistro_CmdSqlServer.CommandText = strInstrucao
            classRegistro_CmdSqlServer.Connection = CnnSqlServer
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@codigo", boletosregistrados.codigo)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@datacadastro", boletosregistrados.datacadastro)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@codfuncionario", boletosregistrados.codfuncionario)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@nomefuncionario", boletosregistrados.nomefuncionario)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@descricao", boletosregistrados.descricao)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada", boletosregistrados.entrada)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida", boletosregistrados.saida)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@totalclientes", boletosregistrados.totalclientes)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana0", boletosregistrados.diasemana0)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana1", boletosregistrados.diasemana1)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana2", boletosregistrados.diasemana2)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana3", boletosregistrados.diasemana3)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana4", boletosregistrados.diasemana4)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana5", boletosregistrados.diasemana5)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@diasemana6", boletosregistrados.diasemana6)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada0", boletosregistrados.entrada0)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida0", boletosregistrados.saida0)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada1", boletosregistrados.entrada1)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida1", boletosregistrados.saida1)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada2", boletosregistrados.entrada2)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida2", boletosregistrados.saida2)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada3", boletosregistrados.entrada3)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida3", boletosregistrados.saida3)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada4", boletosregistrados.entrada4)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida4", boletosregistrados.saida4)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada5", boletosregistrados.entrada5)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida5", boletosregistrados.saida5)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada6", boletosregistrados.entrada6)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida6", boletosregistrados.saida6)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada7", boletosregistrados.entrada7)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida7", boletosregistrados.saida7)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@entrada8", boletosregistrados.entrada8)
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@saida8", boletosregistrados.saida8)
            CnnSqlServer.Open()
            classRegistro_CmdSqlServer.ExecuteNonQuery()
            CnnSqlServer.Close()
        End If
        ' No identity value is read back. The caller supplies codigo, for example from
        ' RetornaMaiorcodigoCadastradoboletosregistrados.
        Return "1"
    Catch ex As Exception
        Dim excessao As String = Err.Description
        ' The local excessao copy is not used in the message. Err.Description is read again
        ' directly and trimmed to 100 characters.
        Return "ERRO: Não foi possível SALVAR turma! " & Mid(Err.Description, 1, 100)
    Finally
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Function

''' <summary>
''' Returns the highest codigo in the table. It returns 0 when the table is empty and -1 when the
''' query fails. The string literals in the Return statements are converted to Integer when
''' returned.
''' </summary>
Public Function RetornaMaiorcodigoCadastradoboletosregistrados(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
    Dim objDataTable As New DataTable
    Dim objDataset As New DataSet
    Dim CnnSqlServer As New SqlConnection(strConexao)
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMySql As New MySqlCommand(strInstrucao, CnnMySQL)
    Try
        ' MAX over an empty table still yields one row containing NULL, so an empty table reaches
        ' the loop with a single row rather than none.
        strInstrucao = "SELECT max(codigo) FROM boletosregistrados"
        If tipobase = "2" Then
            classRegistro_CmdMySql.CommandText = strInstrucao
            classRegistro_CmdMySql.Connection = CnnMySQL
            CnnMySQL.Open()
            Dim objAdapter1 = New MySqlDataAdapter(classRegistro_CmdMySql)
            objAdapter1.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnMySQL.Close()
        Else
            classRegistro_CmdSqlServer.CommandText = strInstrucao
            classRegistro_CmdSqlServer.Connection = CnnSqlServer
            CnnSqlServer.Open()
            Dim da As New SqlDataAdapter(classRegistro_CmdSqlServer)
            da.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnSqlServer.Close()
        End If
        For Each row As DataRow In objDatatable.Rows()
            Dim valorcampo As String = row(0).ToString()
            ' A NULL maximum converts to an empty string through ToString, which is how an empty
            ' table becomes 0. For example, codes 3 and 7 return 7, and no rows at all return 0.
            If valorcampo = "" Then
                Return "0"
            Else
                ' Convert.ToInt32 on the text throws if the maximum is outside the Integer range.
                ' That exception is caught below and turns the result into -1.
                Return Convert.ToInt32(row(0).ToString())
            End If
        Next
        ' This line runs only if the result set had no rows at all, which the aggregate query does
        ' not normally produce.
        Return "-1"
    Catch ex As Exception
        Dim exerro As String = Err.Description & " " & Err.Number
        ' The error text is built but not returned. Callers see only -1, the same value as the
        ' no-row case.
        Return "-1"
    Finally
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Function

''' <summary>
''' Reports whether a row with the given codigo exists: "1" if at least one row matches, "0" if none
''' does, or "ERRO: " plus up to 100 characters of the error text.
''' </summary>
Public Function verificasecodigoboletosregistradosexiste(ByVal codigoboletosregistrados As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
    Dim objDatatable As New DataTable
    Dim objDataset As New DataSet
    Dim CnnSqlServer As New SqlConnection(strConexao)
    Dim classRegistro_CmdSqlServer As New SqlClient.SqlCommand(strInstrucao, CnnSqlServer)
    Dim CnnMySQL As New MySqlConnection(strConexao)
    Dim classRegistro_CmdMysql As New MySqlCommand(strInstrucao, CnnMySQL)
    Try
        strInstrucao = "SELECT * FROM boletosregistrados where codigo = @codigo"
        If tipobase = "2" Then
            classRegistro_CmdMySql.CommandText = strInstrucao
            classRegistro_CmdMySql.Connection = CnnMySQL
            classRegistro_CmdMySql.Parameters.AddWithValue("@codigo", codigoboletosregistrados)
            CnnMySQL.Open()
            Dim objAdapter1 = New MySqlDataAdapter(classRegistro_CmdMysql)
            objAdapter1.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnMySQL.Close()
        Else
            classRegistro_CmdSqlServer.CommandText = strInstrucao
            classRegistro_CmdSqlServer.Connection = CnnSqlServer
            classRegistro_CmdSqlServer.Parameters.AddWithValue("@codigo", codigoboletosregistrados)
            CnnSqlServer.Open()
            Dim da As New SqlDataAdapter(classRegistro_CmdSqlServer)
            da.Fill(objDataset)
            objDatatable = objDataset.Tables(0)
            CnnSqlServer.Close()
        End If

        ' Every column is fetched although only the row count is used. Two rows with the same
        ' codigo still give "1".
        If objDatatable.Rows.Count = 0 Then
            Return "0"
        Else
            Return "1"
        End If
    Catch ex As Exception
        Dim exerro As String = Err.Description
        ' Callers must check for the "ERRO" prefix, because a failed lookup is neither "0" nor
        ' "1".
        Return "ERRO: " & Mid(exerro, 1, 100)
    Finally
        CnnMySQL.Dispose()
        CnnSqlServer.Dispose()
    End Try
End Function

''' <summary>
''' Carries one row's values into Gravarturma and Atualizarturma. Its fields line up one-to-one with
''' the SQL parameters of the same names.
''' </summary>
Public Class boletosregistradosObj
    Public codigo As Integer
    Public datacadastro As String
    Public codfuncionario As String
    Public nomefuncionario As String
    Public descricao As String
    Public entrada As String
    Public saida As String
    Public totalclientes As String

    ''' <summary>
    ''' The seven weekday flags are not set in the constructor, so they keep the Boolean default of
    ''' False until a caller assigns them.
    ''' </summary>
    Public diasemana0 As Boolean
    Public diasemana1 As Boolean
    Public diasemana2 As Boolean
    Public diasemana3 As Boolean
    Public diasemana4 As Boolean
    Public diasemana5 As Boolean
    Public diasemana6 As Boolean


    Public entrada0 As String
    Public saida0 As String

    Public entrada1 As String
    Public saida1 As String

    Public entrada2 As String
    Public saida2 As String

    Public entrada3 As String
    Public saida3 As String

    Public entrada4 As String
    Public saida4 As String

    Public entrada5 As String
    Public saida5 As String

    Public entrada6 As String
    Public saida6 As String

    Public entrada7 As String
    Public saida7 As String

    Public entrada8 As String
    Public saida8 As String

    ''' <summary>
    ''' Sets codigo to 0 and every String field to String.Empty, so a fresh object writes empty text
    ''' rather than NULL to those columns.
    ''' </summary>
    Sub New()
        codigo = 0
        datacadastro = String.Empty
        codfuncionario = String.Empty
        nomefuncionario = String.Empty
        descricao = String.Empty
        entrada = String.Empty
        saida = String.Empty
        totalclientes = String.Empty


        entrada0 = String.Empty
        saida0 = String.Empty

        entrada1 = String.Empty
        saida1 = String.Empty

        entrada2 = String.Empty
        saida2 = String.Empty

        entrada3 = String.Empty
        saida3 = String.Empty

        entrada4 = String.Empty
        saida4 = String.Empty

        entrada5 = String.Empty
        saida5 = String.Empty

        entrada6 = String.Empty
        saida6 = String.Empty

        entrada7 = String.Empty
        saida7 = String.Empty

        entrada8 = String.Empty
        saida8 = String.Empty

    End Sub
End Class

End Class
