' Reads and writes tax-rate rows in the comercio, servicos and codcid tables on either MySQL or
' SQL Server. Every method takes a tipobase flag and a connection string: "2" sends the work
' through MySqlConnector, and any other value uses SqlClient. In each method, both connection and
' command pairs are built up front, the SQL text is stored in strInstrucao, and then only the
' chosen pair gets parameters and runs. Lookups fill a DataSet through a data adapter and read its
' first table, while writes call ExecuteNonQuery.
Imports System.Data.SqlClient
Imports MySqlConnector

''' <summary>
''' Holds no connection between calls, so each method opens and closes its own connection with the
''' string passed in.
''' </summary>
Public Class Dadoscomercio
    ''' <summary>
    ''' Keeps the SQL text of the last statement run. The commands in each method are built with the
    ''' previous call's text and only get the current text once their CommandText is set below.
    ''' </summary>
    Public strInstrucao As String

    Public Sub New()
        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Inserts one comercio row and returns True when the statement runs without an exception, or
    ''' False for any failure, including a failed connection or a constraint error.
    ''' </summary>
    Public Function GravarAliquotasNCM(ByVal NCM As String, ByVal descricao As String, ByVal nacional As String, ByVal importacao As String, ByVal tipobase As String, strConexao As String) As Boolean

        Dim Conn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Conn)

        Dim Connmysql As New MySqlConnection(strConexao)
        Dim Cmdmysql As New MySqlCommand(strInstrucao, Connmysql)
        Try
            Dim comercioobj As New comercioObj()

            Dim strcoodigo As String = ""
            comercioobj.codigo = strcoodigo
            comercioobj.nacional = nacional
            comercioobj.importacao = importacao
            comercioobj.NCM = NCM
            comercioobj.descricao = descricao

            ' Has no column list, so the five parameters fill the table's columns in their
            ' declared order. That order must be codigo, nacional, importacao, NCM, descricao, and
            ' codigo is always sent as an empty string.
            strInstrucao = "INSERT INTO comercio VALUES(@codigo, @nacional, @importacao, @NCM, @descricao )"

            ' Only the exact string "2" selects MySQL. Values such as "02" or Nothing fall through
            ' to SQL Server.
            If tipobase = "2" Then
                Cmdmysql.CommandText = strInstrucao
                Cmdmysql.Connection = Connmysql
                Cmdmysql.Parameters.AddWithValue("@codigo", strcoodigo)
                Cmdmysql.Parameters.AddWithValue("@nacional", nacional)
                Cmdmysql.Parameters.AddWithValue("@importacao", importacao)
                Cmdmysql.Parameters.AddWithValue("@NCM", NCM)
                Cmdmysql.Parameters.AddWithValue("@descricao", descricao)
                Connmysql.Open()
                Cmdmysql.ExecuteNonQuery()
                Connmysql.Close()
                Return True
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Conn
                Cmd.Parameters.AddWithValue("@codigo", strcoodigo)
                Cmd.Parameters.AddWithValue("@nacional", nacional)
                Cmd.Parameters.AddWithValue("@importacao", importacao)
                Cmd.Parameters.AddWithValue("@NCM", NCM)
                Cmd.Parameters.AddWithValue("@descricao", descricao)
                Conn.Open()
                Cmd.ExecuteNonQuery()
                Conn.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the nacional rate for an NCM code as text. It returns "" when no row matches, and
    ''' "0" when the query throws, because the Integer 0 is converted to the String return type.
    ''' </summary>
    Public Function retornaaliqnacionalNCM(ByVal NCM As String, ByVal tipobase As String, strConexao As String) As String
        Dim dataTable As New DataTable
        Dim data As New DataSet
        Dim codigoestado As String = ""
        ' Removes the dots so that a value such as "8471.30.12" is looked up as "84713012". This
        ' runs before the Try, so a Nothing NCM raises an exception to the caller.
        NCM = NCM.Replace(".", "")
        Dim Conn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Conn)

        Dim Connmysql As New MySqlConnection(strConexao)
        Dim Cmdmysql As New MySqlCommand(strInstrucao, Connmysql)
        Try
            strInstrucao = "SELECT nacional FROM comercio where NCM = @NCM"
            If tipobase = "2" Then
                Cmdmysql.CommandText = strInstrucao
                Cmdmysql.Connection = Connmysql
                Cmdmysql.Parameters.AddWithValue("@NCM", NCM)
                Connmysql.Open()
                Dim mydatadaptermysql As New MySqlDataAdapter(Cmdmysql)
                mydatadaptermysql.Fill(data)
                dataTable = data.Tables(0)
                Connmysql.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Conn
                Cmd.Parameters.AddWithValue("@NCM", NCM)
                Conn.Open()
                Dim mydatadapter As New SqlDataAdapter(Cmd)
                mydatadapter.Fill(data)
                dataTable = data.Tables(0)
                Conn.Close()
            End If

            If dataTable.Rows.Count = 0 Then
                Return ""
            Else
                ' Returns on the first row, so if several rows share the NCM, only the first one
                ' the database returns is used.
                For Each datarow As DataRow In dataTable.Rows
                    Return datarow.Item("nacional").ToString
                Next
            End If
            Return codigoestado
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Works like the NCM lookup but queries servicos by codserv. The parameter is still named NCM
    ''' and still has its dots removed before it is bound.
    ''' </summary>
    Public Function retornaaliqnacionalNCMservicos(ByVal NCM As String, ByVal tipobase As String, strConexao As String) As String
        Dim dataTable As New DataTable
        Dim data As New DataSet
        Dim codigoestado As String = ""
        NCM = NCM.Replace(".", "")
        Dim Conn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Conn)

        Dim Connmysql As New MySqlConnection(strConexao)
        Dim Cmdmysql As New MySqlCommand(strInstrucao, Connmysql)
        Try
            strInstrucao = "SELECT nacional FROM servicos where codserv = @codserv"
            If tipobase = "2" Then
                Cmdmysql.CommandText = strInstrucao
                Cmdmysql.Connection = Connmysql
                Cmdmysql.Parameters.AddWithValue("@codserv", NCM)
                Connmysql.Open()
                Dim mydatadaptermysql As New MySqlDataAdapter(Cmdmysql)
                mydatadaptermysql.Fill(data)
                dataTable = data.Tables(0)
                Connmysql.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Conn
                Cmd.Parameters.AddWithValue("@codserv", NCM)
                Conn.Open()
                Dim mydatadapter As New SqlDataAdapter(Cmd)
                mydatadapter.Fill(data)
                dataTable = data.Tables(0)
                Conn.Close()
            End If

            If dataTable.Rows.Count = 0 Then
                Return ""
            Else
                For Each datarow As DataRow In dataTable.Rows
                    Return datarow.Item("nacional").ToString
                Next
            End If
            Return codigoestado
        Catch ex As Exception
            ' Returns the Integer 0, which becomes "0" for callers, the same as the NCM version.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Resolves a municipality name and state abbreviation to its codigo in codcid. It tries an
    ''' exact name match first and falls back to a LIKE match only when the exact query returns no
    ''' rows.
    ''' </summary>
    Public Function retornacodigomunicipioibge(ByVal textboxmunicipio As String, ByVal cidade As String, ByVal siglaestado As String, ByVal tipobase As String, strConexao As String) As String
        Dim dataTable As New DataTable
        Dim data As New DataSet
        Dim codigoestado As String = ""

        Dim Conn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Conn)

        Dim Connmysql As New MySqlConnection(strConexao)
        Dim Cmdmysql As New MySqlCommand(strInstrucao, Connmysql)
        Try
            strInstrucao = "Select * from codcid where municipio = @cidade"
            If tipobase = "2" Then
                Cmdmysql.CommandText = strInstrucao
                Cmdmysql.Connection = Connmysql
                Cmdmysql.Parameters.AddWithValue("@cidade", cidade)
                Connmysql.Open()
                Dim mydatadaptermysql As New MySqlDataAdapter(Cmdmysql)
                mydatadaptermysql.Fill(data)
                dataTable = data.Tables(0)
                Connmysql.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Conn
                Cmd.Parameters.AddWithValue("@cidade", cidade)
                Conn.Open()
                Dim mydatadapter As New SqlDataAdapter(Cmd)
                mydatadapter.Fill(data)
                dataTable = data.Tables(0)
                Conn.Close()
            End If

            ' Scans every exact-match row and returns the first one whose UF equals siglaestado.
            ' If none matches, control reaches the final Return "", and the LIKE fallback is not
            ' tried.
            If dataTable.Rows.Count > 0 Then
                For Each datarow As DataRow In dataTable.Rows
                    Dim dado_siglaestado = datarow.Item("UF").ToString
                    If dado_siglaestado = siglaestado Then
                        codigoestado = datarow.Item("codigo").ToString
                        Return codigoestado
                    End If

                Next
            Else
                Dim dataTable2 As New DataTable
                Dim data2 As New DataSet
                'ALTERAÇÃO PARA CORRIGIR PEQUENOS ERROS
                strInstrucao = "Select * from codcid where municipio like  @cidade"
                ' The MySQL path runs the partial match through its own command, as the exact one.
                If tipobase = "2" Then
                    Cmdmysql.CommandText = strInstrucao
                    ' Clears the parameters first, because the exact-match @cidade is already
                    ' bound to this command and adding it again would create a duplicate name.
                    Cmdmysql.Parameters.Clear()
                    ' Wraps the name in % wildcards so that any municipio containing it matches.
                    ' For example, "Paulo" matches "Sao Paulo".
                    Cmdmysql.Parameters.AddWithValue("@cidade", "%" & cidade & "%")
                    Connmysql.Open()
                    Dim mydatadaptermysql2 As New MySqlDataAdapter(Cmdmysql)
                    mydatadaptermysql2.Fill(data2)
                    dataTable2 = data2.Tables(0)
                    Connmysql.Close()
                Else
                    Cmd.CommandText = strInstrucao
                    Cmd.Connection = Conn
                    Cmd.Parameters.Clear()
                    ' Adds the same % wrapping as the MySQL branch, with the SQL Server command
                    ' re-pointed at Conn.
                    Cmd.Parameters.AddWithValue("@cidade", "%" & cidade & "%")
                    Conn.Open()
                    Dim mydatadapter2 As New SqlDataAdapter(Cmd)
                    mydatadapter2.Fill(data2)
                    dataTable2 = data2.Tables(0)
                    Conn.Close()
                End If


                If dataTable2.Rows.Count > 0 Then
                    ' Decides on the first partial-match row alone. If that row's UF differs, the
                    ' method returns "UF: " plus that row's UF without checking later rows. For
                    ' example, a search for "Paulo" with siglaestado "RJ", whose first hit is in
                    ' SP, returns "UF: SP".
                    For Each datarow As DataRow In dataTable2.Rows
                        Dim dado_siglaestado = datarow.Item("UF").ToString
                        If dado_siglaestado = siglaestado Then
                            codigoestado = datarow.Item("codigo").ToString
                            Return codigoestado
                        Else
                            Return "UF: " & dado_siglaestado
                        End If

                    Next
                End If

            End If


            ' Reached when exact rows exist but none has the wanted UF, or when the partial match
            ' finds nothing. Callers therefore get "" in both cases.
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Returns codigo, descricao, nacional and importacao for an NCM code, in that fixed order at
    ''' indexes 0 to 3. It returns Nothing when no row matches. There is no Try here, so connection
    ''' and query errors reach the caller.
    ''' </summary>
    Friend Function verifificasencmexisteeretornadados(ByVal NCM As String, ByVal tipobase As String, strConexao As String) As List(Of String)

        Dim dataTable As New DataTable
        Dim data As New DataSet
        Dim codigoestado As String = ""
        NCM = NCM.Replace(".", "")
        Dim Conn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Conn)

        Dim Connmysql As New MySqlConnection(strConexao)
        Dim Cmdmysql As New MySqlCommand(strInstrucao, Connmysql)

        strInstrucao = "SELECT * FROM comercio where NCM = @NCM"
        If tipobase = "2" Then
            Cmdmysql.CommandText = strInstrucao
            Cmdmysql.Connection = Connmysql
            Cmdmysql.Parameters.AddWithValue("@NCM", NCM)
            Connmysql.Open()
            Dim mydatadaptermysql As New MySqlDataAdapter(Cmdmysql)
            mydatadaptermysql.Fill(data)
            dataTable = data.Tables(0)
            Connmysql.Close()
        Else
            Cmd.CommandText = strInstrucao
            Cmd.Connection = Conn
            Cmd.Parameters.AddWithValue("@NCM", NCM)
            Conn.Open()
            Dim mydatadapter As New SqlDataAdapter(Cmd)
            mydatadapter.Fill(data)
            dataTable = data.Tables(0)
            Conn.Close()
        End If

        ' Callers must test for Nothing before indexing, because an empty result does not produce
        ' an empty list.
        If dataTable.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim returnarray As List(Of String)
        returnarray = New List(Of String)

        ' Returns inside the first pass, so the list always has exactly four entries taken from
        ' the first matching row.
        For Each datarow As DataRow In dataTable.Rows
            returnarray.Add(datarow.Item("codigo").ToString)
            returnarray.Add(datarow.Item("descricao").ToString)
            returnarray.Add(datarow.Item("nacional").ToString)
            returnarray.Add(datarow.Item("importacao").ToString)
            Return returnarray
        Next

        Return returnarray

    End Function


    ''' <summary>
    ''' Rewrites nacional, importacao, NCM and descricao of the row whose codigo equals
    ''' codigointerno. NCM is stored as given, with no dot removal.
    ''' </summary>
    Friend Function AlterarAliquotasNCM(ByVal codigointerno As String, ByVal NCM As String, ByVal descricao As String, ByVal nacional As String, ByVal importacao As String, ByVal tipobase As String, strConexao As String) As Boolean
        Dim Conn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Conn)

        Dim Connmysql As New MySqlConnection(strConexao)
        Dim Cmdmysql As New MySqlCommand(strInstrucao, Connmysql)
        Try
            Dim comercioobj As New comercioObj()


            comercioobj.codigo = codigointerno
            comercioobj.nacional = nacional
            comercioobj.importacao = importacao
            comercioobj.NCM = NCM
            comercioobj.descricao = descricao

            ' The WHERE clause matches on codigo only. If no row has that codigo, nothing changes,
            ' yet the method still returns True, because True only means no exception was raised.
            strInstrucao = "UPDATE comercio SET nacional = @nacional, importacao = @importacao, NCM = @NCM, descricao = @descricao " & _
            " Where codigo = @codigo"


            If tipobase = "2" Then
                Cmdmysql.CommandText = strInstrucao
                Cmdmysql.Connection = Connmysql
                Cmdmysql.Parameters.AddWithValue("@codigo", codigointerno)
                Cmdmysql.Parameters.AddWithValue("@nacional", nacional)
                Cmdmysql.Parameters.AddWithValue("@importacao", importacao)
                Cmdmysql.Parameters.AddWithValue("@NCM", NCM)
                Cmdmysql.Parameters.AddWithValue("@descricao", descricao)
                Connmysql.Open()
                Cmdmysql.ExecuteNonQuery()
                Connmysql.Close()
                Return True
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Conn
                Cmd.Parameters.AddWithValue("@codigo", codigointerno)
                Cmd.Parameters.AddWithValue("@nacional", nacional)
                Cmd.Parameters.AddWithValue("@importacao", importacao)
                Cmd.Parameters.AddWithValue("@NCM", NCM)
                Cmd.Parameters.AddWithValue("@descricao", descricao)
                Conn.Open()
                Cmd.ExecuteNonQuery()
                Conn.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Groups the five comercio fields under the same names as the SQL parameters. Its fields are
    ''' public and the class has no behaviour of its own.
    ''' </summary>
    Public Class comercioObj
        Public codigo As String
        Public nacional As String
        Public importacao As String
        Public NCM As String
        Public descricao As String
    End Class

End Class
