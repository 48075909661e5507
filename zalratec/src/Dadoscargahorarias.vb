' Reads and writes rows of the cargahorarias table (codigo, datacadastro, nome, ativo) on either
' MySQL or SQL Server, chosen on each call by tipobase: 2 goes through MySqlConnector, any other
' value through SqlClient. Every method builds both connection and command pairs from the same
' connection string, sets the shared strInstrucao field to its SQL, copies that into the chosen
' command's CommandText and opens only that connection. Writes take a cargahorariasObj, while
' reads return flattened string lists or status strings. Most failures come back as values
' beginning with ERRO, or as False or -1, rather than as exceptions; Localizarcargahorarias is the
' exception and lets database errors propagate. One reader queries the ferias table instead.
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports System.Windows.Forms


Imports System.Data.SqlClient
Imports MySqlConnector

Public Class Dadoscargahorarias
    ''' <summary>
    ''' Holds the SQL text of the latest call. Each command is constructed with whatever this field
    ''' held before, so every method must assign it and copy it into CommandText before executing.
    ''' Two calls running at once on one instance would overwrite each other's text.
    ''' </summary>
    Public strInstrucao As String

    Public Sub New()

        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Carries one cargahorarias row into the update and the insert. Its four fields match the four
    ''' parameters that both statements bind.
    ''' </summary>
    Public Class cargahorariasObj
        Public codigo As Integer
        Public datacadastro As String
        Public nome As String
        Public ativo As Boolean


        ''' <summary>
        ''' With these defaults, a new record has codigo 0, empty text and ativo True, so a record
        ''' saved without changes is active.
        ''' </summary>
        Public Sub New()
            codigo = 0
            datacadastro = String.Empty
            nome = String.Empty
            ativo = True

        End Sub
    End Class

    ''' <summary>
    ''' Returns the row with the given codigo, or every row when codigocargahorarias is empty. Rows
    ''' are flattened as four entries each: codigo, datacadastro, nome, ativo. Two rows give eight
    ''' entries, and no match gives an empty list. On failure the list is instead ERRO, the
    ''' description and the error number, so callers must check the first entry before reading by
    ''' position.
    ''' </summary>
    Public Function Retornadadoscargahorarias(codigocargahorarias As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim con As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, con)
            Dim conmy As New MySqlConnection(strConexao)
            Dim cmdmy As New MySqlCommand(strInstrucao, conmy)
            Dim dt As New DataTable()
            Dim ds As New DataSet()

            If codigocargahorarias <> "" Then
                strInstrucao = "SELECT * FROM cargahorarias" & " WHERE codigo = @codigo"
                ' Both commands get the parameter because the one that runs is chosen only below;
                ' the other is discarded.
                cmd.Parameters.AddWithValue("@codigo", codigocargahorarias)
                cmdmy.Parameters.AddWithValue("@codigo", codigocargahorarias)
            Else
                strInstrucao = "SELECT * FROM cargahorarias"
            End If
            Try
            ' tipobase is an Integer compared with the text 2, which VB converts. Only the value 2
            ' selects MySQL; 0, 1 or any other number falls through to SQL Server.
            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy
                conmy.Open()
                Dim da As New MySqlDataAdapter(cmdmy)
                da.Fill(ds)
                dt = ds.Tables(0)
                conmy.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            Finally
                ' Closing again here covers the path where Fill throws after Open. Calling Close
                ' on an already closed connection does nothing.
                con.Close()
                conmy.Close()
            End Try

            Dim oListretorno As New List(Of String)


            For Each dr As DataRow In dt.Rows

                oListretorno.Add(dr("codigo").ToString)
                oListretorno.Add(dr("datacadastro").ToString)
                oListretorno.Add(dr("nome").ToString)
                oListretorno.Add(dr("ativo").ToString)

            Next

            Return oListretorno

        Catch ex As Exception

            Dim oListretorno As New List(Of String)
            oListretorno.Add("ERRO")
            oListretorno.Add(Err.Description)
            ' Err.Number is an Integer and is converted to text when added.
            oListretorno.Add(Err.Number)

            Return oListretorno

        End Try

    End Function

    ''' <summary>
    ''' Lists every codigo in the table as eight-digit zero-padded text, or returns a single
    ''' NAOENCONTRADO entry when the table is empty. Errors come back as one entry joining ERRO, the
    ''' number and the description, unlike the three-entry error list of the other readers.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradoscargahorarias(tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim con As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, con)
            Dim conmy As New MySqlConnection(strConexao)
            Dim cmdmy As New MySqlCommand(strInstrucao, conmy)
            Dim dt As New DataTable()
            Dim ds As New DataSet()

            strInstrucao = "SELECT codigo" & " FROM cargahorarias"

            Try
            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy
                conmy.Open()
                Dim da As New MySqlDataAdapter(cmdmy)
                da.Fill(ds)
                dt = ds.Tables(0)
                conmy.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            Finally
                con.Close()
                conmy.Close()
            End Try
            If dt.Rows.Count = 0 Then
                Dim oListretorno As New List(Of String)
                oListretorno.Add("NAOENCONTRADO")

                Return oListretorno
            End If

            Dim oListretorno2 As New List(Of String)

            For Each dr As DataRow In dt.Rows
                Dim strnumero As String = dr("codigo").ToString()


                ' Int truncates the value to a whole number, and the format pads it to eight
                ' digits. Codigo 42 becomes 00000042, while a codigo longer than eight digits is
                ' shown in full.
                oListretorno2.Add(Format(Int(strnumero), "0000000#"))

            Next

            Return oListretorno2

        Catch ex As Exception

            Dim oListretorno As New List(Of String)
            oListretorno.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return oListretorno

        End Try

    End Function

    ''' <summary>
    ''' Overwrites datacadastro, nome and ativo of the row whose codigo matches, then returns 1. The
    ''' affected-row count is not read, so 1 is returned even when no row has that codigo. On error
    ''' it returns a fixed prefix followed by at most the first 100 characters of the description.
    ''' </summary>
    Public Function Atualizarcargahorarias(cargahorarias As cargahorariasObj, tipobase As Integer, strConexao As String) As String

        Dim con As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, con)
        Dim conmy As New MySqlConnection(strConexao)
        Dim cmdmy As New MySqlCommand(strInstrucao, conmy)

        Try

            strInstrucao = "UPDATE cargahorarias SET datacadastro = @datacadastro , " &
                            "nome = @nome , " &
                            "ativo = @ativo  " &
                            " Where codigo = @codigo"


            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy

                cmdmy.Parameters.AddWithValue("@codigo", cargahorarias.codigo)
                cmdmy.Parameters.AddWithValue("@datacadastro", cargahorarias.datacadastro)
                cmdmy.Parameters.AddWithValue("@nome", cargahorarias.nome)
                ' Parameters are matched by name, so the order they are added in need not follow
                ' their order in the SQL.
                cmdmy.Parameters.AddWithValue("@ativo", cargahorarias.ativo)

                conmy.Open()
                cmdmy.ExecuteNonQuery()
                conmy.Close()
            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con

                cmd.Parameters.AddWithValue("@codigo", cargahorarias.codigo)
                cmd.Parameters.AddWithValue("@datacadastro", cargahorarias.datacadastro)
                cmd.Parameters.AddWithValue("@nome", cargahorarias.nome)
                cmd.Parameters.AddWithValue("@ativo", cargahorarias.ativo)

                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            End If


            Return "1"
        Catch ex As Exception
            Dim strerro As String
            strerro = Err.Description
            Return "ERRO: Atualizando Usuário: " & Mid(strerro, 1, 100)

        End Try
    End Function

    ''' <summary>
    ''' Deletes the row with the given codigo and returns True whenever the statement runs,
    ''' including when no row matched. Any exception gives False, and its detail is discarded.
    ''' </summary>
    Public Function Excluircargahoraria(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean

        Dim con As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, con)
        Dim conmy As New MySqlConnection(strConexao)
        Dim cmdmy As New MySqlCommand(strInstrucao, conmy)

        strInstrucao = "DELETE" &
                       " FROM cargahorarias" &
                       " WHERE codigo = @codigo"

        Try
            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy
                cmdmy.Parameters.AddWithValue("@codigo", codigo)
                conmy.Open()
                cmdmy.ExecuteNonQuery()
                conmy.Close()
                Return True
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con
                cmd.Parameters.AddWithValue("@codigo", codigo)
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
                Return True
            End If
        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Inserts one row with values bound as codigo, datacadastro, nome, ativo. Because the INSERT
    ''' names no columns, the table's column order must match that order. The caller supplies
    ''' codigo; the highest existing one is available from
    ''' RetornaMaiorcodigoCadastradocargahorarias. A duplicate codigo or any other failure comes
    ''' back as ERRO text carrying at most 100 characters of the description.
    ''' </summary>
    Public Function Gravarcargahorarias(cargahorarias As cargahorariasObj, tipobase As Integer, strConexao As String) As String
        Dim con As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, con)
        Dim conmy As New MySqlConnection(strConexao)
        Dim cmdmy As New MySqlCommand(strInstrucao, conmy)

        Try

            strInstrucao = "INSERT INTO cargahorarias VALUES(@codigo, " &
                " @datacadastro, @nome ,@ativo )"


            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy

                cmdmy.Parameters.AddWithValue("@codigo", cargahorarias.codigo)
                cmdmy.Parameters.AddWithValue("@datacadastro", cargahorarias.datacadastro)
                cmdmy.Parameters.AddWithValue("@nome", cargahorarias.nome)
                cmdmy.Parameters.AddWithValue("@ativo", cargahorarias.ativo)

                conmy.Open()
                cmdmy.ExecuteNonQuery()
                conmy.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con

                cmd.Parameters.AddWithValue("@codigo", cargahorarias.codigo)
                cmd.Parameters.AddWithValue("@datacadastro", cargahorarias.datacadastro)
                cmd.Parameters.AddWithValue("@nome", cargahorarias.nome)
                cmd.Parameters.AddWithValue("@ativo", cargahorarias.ativo)

                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            End If


            ' 1 signals success, the same convention as the update.
            Return "1"


        Catch ex As Exception
            Dim strerro As String
            strerro = Err.Description
            Return "ERRO: Não foi possível SALVAR Escala Mensal! " & Mid(Err.Description, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest codigo, 0 for an empty table and -1 on error. MAX with no GROUP BY
    ''' yields one row; on an empty table its value is NULL, which ToString turns into empty text,
    ''' hence the 0 branch. Codes 3 and 7 give 7.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradocargahorarias(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable()
        Dim ds As New DataSet()
        Dim con As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, con)
        Dim conmy As New MySqlConnection(strConexao)
        Dim cmdmy As New MySqlCommand(strInstrucao, conmy)


        Try
            strInstrucao = "SELECT max(codigo) FROM cargahorarias"

            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy
                conmy.Open()
                Dim da As New MySqlDataAdapter(cmdmy)
                da.Fill(ds)
                dt = ds.Tables(0)
                conmy.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            For Each dr As DataRow In dt.Rows
                If dr(0).ToString = "" Then
                    Return 0
                End If
                Return Convert.ToInt32(dr(0).ToString())
            Next

            ' The text -1 is converted to the Integer return type, here and in the Catch.
            Return "-1"

        Catch ex As Exception
            Dim strtratamentoerro As String

            strtratamentoerro = Err.Description & " " & Err.Number
            Return "-1"
        Finally
            con.Close()
            conmy.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns 1 when a row with that codigo exists and 0 when none does, both as text, so callers
    ''' can tell them apart from the ERRO text produced on failure. Only the row count is used; the
    ''' selected columns are ignored.
    ''' </summary>
    Public Function verificasecodigocargahorariasexiste(codigocargahorarias As String, tipobase As Integer, strConexao As String) As String
        Dim dt As New DataTable()
        Dim ds As New DataSet()
        Dim con As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, con)
        Dim conmy As New MySqlConnection(strConexao)
        Dim cmdmy As New MySqlCommand(strInstrucao, conmy)

        Try
            strInstrucao = "SELECT * FROM cargahorarias where codigo = @codigo"
            cmd.Parameters.AddWithValue("@codigo", codigocargahorarias)
            cmdmy.Parameters.AddWithValue("@codigo", codigocargahorarias)

            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy
                conmy.Open()
                Dim da As New MySqlDataAdapter(cmdmy)
                da.Fill(ds)
                dt = ds.Tables(0)
                conmy.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            If dt.Rows.Count = 0 Then
                Return "0"
            End If

            Return "1"
        Catch ex As Exception
            Dim strerro As String
            strerro = Err.Description
            Return "ERRO: " & Mid(strerro, 1, 100)
        Finally
            con.Close()
            conmy.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads the employee's rows in ferias, whose columns these are. Only the first matching row is returned, as seven entries: codigo, codfuncionario, inicio,
    ''' fim, obs, tipo, datacadastro. No match gives an empty list.
    ''' </summary>
    Public Function Retornadadoscargahorariasporfuncionario(codigofuncionario As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim con As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, con)
            Dim conmy As New MySqlConnection(strConexao)
            Dim cmdmy As New MySqlCommand(strInstrucao, conmy)
            Dim dt As New DataTable()
            Dim ds As New DataSet()

            strInstrucao = "SELECT * FROM ferias" & " WHERE codfuncionario = @codfuncionario"
            cmd.Parameters.AddWithValue("@codfuncionario", codigofuncionario)
            cmdmy.Parameters.AddWithValue("@codfuncionario", codigofuncionario)


            Try
            If tipobase = "2" Then
                cmdmy.CommandText = strInstrucao
                cmdmy.Connection = conmy
                conmy.Open()
                Dim da As New MySqlDataAdapter(cmdmy)
                da.Fill(ds)
                dt = ds.Tables(0)
                conmy.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            Finally
                con.Close()
                conmy.Close()
            End Try


            Dim oListretorno As New List(Of String)


            For Each dr As DataRow In dt.Rows

                oListretorno.Add(dr("codigo").ToString)
                oListretorno.Add(dr("codfuncionario").ToString)
                Dim strdata As String = dr("inicio").ToString
                Dim strdatafim As String = dr("fim").ToString
                ' Splits the stored value by position, joining characters 1-2, 3-4 and 5-8 with
                ' slashes, which expects an eight-character value without separators. Mid does not
                ' fail on short text, so an empty column yields just two slashes.
                strdata = Mid(strdata, 1, 2) & "/" & Mid(strdata, 3, 2) & "/" & Mid(strdata, 5, 4)
                strdatafim = Mid(strdatafim, 1, 2) & "/" & Mid(strdatafim, 3, 2) & "/" & Mid(strdatafim, 5, 4)

                oListretorno.Add(strdata)
                oListretorno.Add(strdatafim)

                oListretorno.Add(dr("obs").ToString)
                Dim strtipo = dr("tipo").ToString
                oListretorno.Add(strtipo)
                oListretorno.Add(dr("datacadastro").ToString)

                Return oListretorno

            Next

            Return oListretorno

        Catch ex As Exception

            ' Uses the same three-entry error shape as Retornadadoscargahorarias.
            Dim oListretorno As New List(Of String)
            oListretorno.Add("ERRO")
            oListretorno.Add(Err.Description)
            oListretorno.Add(Err.Number)

            Return oListretorno

        End Try

    End Function

    ''' <summary>
    ''' Searches by name or by code and returns two entries per matching row, nome then codigo, so
    ''' three matches give six entries. With somenteativos, only rows whose ativo is not 0 are kept.
    ''' The Finally closes the connections, but there is no Catch, so a database error reaches the
    ''' caller as an exception instead of an ERRO list.
    ''' </summary>
    Public Function Localizarcargahorarias(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String, somenteativos As Boolean) As List(Of String)
        Dim oclasse As New Dadoscargahorarias
        Dim ds As New DataSet()
        Dim dt As New DataTable()
        Dim con As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, con)
        Dim conmy As New MySqlConnection(strConexao)
        Dim cmdmy As New MySqlCommand(strInstrucao, conmy)

        Dim listaretorno As New List(Of String)


        Select Case tipobusca
            Case 0
                ' Busca por nome - forma genérica
                strInstrucao = "SELECT * FROM cargahorarias where nome like @busca"
                ' The wildcards on both sides make this a contains match: a search for ana matches
                ' any nome containing ana.
                cmd.Parameters.AddWithValue("@busca", "%" & strbusca & "%")
                cmdmy.Parameters.AddWithValue("@busca", "%" & strbusca & "%")
            Case 1
                'Busca por codigo
                If Not IsNumeric(strbusca) Then
                    listaretorno.Add("ERRO")
                    listaretorno.Add("Busca por Código deve ser Numérica")
                    Return listaretorno

                End If
                strInstrucao = "SELECT * FROM cargahorarias where codigo = @busca"
                cmd.Parameters.AddWithValue("@busca", strbusca)
                cmdmy.Parameters.AddWithValue("@busca", strbusca)
            Case 2

            Case 3

            Case 4

            Case 5

        End Select

        If somenteativos Then
            ' The filter is appended with AND, so it relies on the WHERE clause set by case 0 or
            ' case 1.
            strInstrucao = strInstrucao & " AND ativo <> '0'"
        End If

        Try
        If tipobase = "2" Then
            cmdmy.CommandText = strInstrucao
            cmdmy.Connection = conmy
            conmy.Open()
            Dim da As New MySqlDataAdapter(cmdmy)
            da.Fill(ds)
            dt = ds.Tables(0)
            conmy.Close()
        Else
            cmd.CommandText = strInstrucao
            cmd.Connection = con
            con.Open()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds)
            dt = ds.Tables(0)
            con.Close()
        End If
        Finally
            con.Close()
            conmy.Close()
        End Try


        For Each dr As DataRow In dt.Rows
            listaretorno.Add(dr("nome").ToString())
            listaretorno.Add(dr("codigo").ToString())
        Next

        Return listaretorno
    End Function

End Class
