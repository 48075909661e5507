' Handles data access for sales (vendas), sale items (itensvendas) and cash closings
' (fechamentos), running each operation against either SQL Server or MySQL with the same
' connection string. Every method builds a SQL Server connection and command and a MySQL pair,
' writes its SQL into strInstrucao or a local string, and runs only the MySQL pair when tipobase
' is 2, otherwise the SQL Server pair. Writes bind values as named parameters. Reads fill a
' DataSet through the matching adapter, then return a DataTable, a count, a code or a flat List(Of
' String) with a fixed number of values per row. Errors raised inside the Try blocks come back as
' return values, never as exceptions: "ERRO" text or list entries, -1, False, Nothing or an empty
' string, depending on the method.
Imports System.Data
Imports System.Data.SqlClient
Imports MySqlConnector
Imports System.Web.UI.WebControls

''' <summary>
''' Groups the three record classes with the methods that read and write them; one instance carries
''' the shared strInstrucao text between calls.
''' </summary>
Public Class Dadosvendas


    ''' <summary>
    ''' Most methods overwrite this with their own SQL before running it, so between calls it holds
    ''' whatever the last such call left. Commands are first constructed with its current value, and
    ''' the methods that assign it set CommandText again before executing.
    ''' </summary>
    Public strInstrucao As String = String.Empty

    ''' <summary>
    ''' One row of the vendas table as Gravarvendas and Atualizarvenda receive it. Money and code
    ''' fields are kept as text and bound as string parameters. datacadastro goes through CDate
    ''' before binding, so it must be text the current culture can parse as a date.
    ''' </summary>
    Public Class vendasObj
        Public codigo As Integer = 0
        Public datacadastro As String = String.Empty
        Public codusuario As String = String.Empty
        Public nomecliente As String = String.Empty
        Public codcliente As String = String.Empty
        Public codrevendedor As String = String.Empty
        Public valorfinal As String = String.Empty
        Public valordesconto As String = String.Empty
        Public condicaopagamento As String = String.Empty
        ''' <summary>
        ''' The Boolean flags parcelado, fechado and aberto are bound as Boolean parameters, not as
        ''' text.
        ''' </summary>
        Public parcelado As Boolean
        Public valoravista As String = String.Empty
        Public formaavista As String = String.Empty
        ''' <summary>
        ''' Retornadadosvendas with somenteabertas keeps rows whose stored fechado is '0'.
        ''' FecharCaixaVendas sets it to 1.
        ''' </summary>
        Public fechado As Boolean
        Public numos As String = String.Empty
        Public codnfe As String = String.Empty
        Public codrps As String = String.Empty
        Public codcoo As String = String.Empty
        Public placa As String = String.Empty
        Public cnpjcliente As String = String.Empty
        ''' <summary>
        ''' Starts True. A user-filtered Retornadadosvendas keeps only rows whose aberto is not '0'.
        ''' </summary>
        Public aberto As Boolean = True
        Public totalitens As String = String.Empty
        ''' <summary>
        ''' Bound only by Gravarvendas. Atualizarvenda leaves the stored hash column as it was.
        ''' </summary>
        Public hash As String = String.Empty

    End Class


    ''' <summary>
    ''' One itensvendas row, filled by SalvarItemVenda from its arguments before the insert. Its
    ''' first thirteen fields match, in order, the thirteen values Retornadadositensdasvendasanual
    ''' lists per item. hash comes last.
    ''' </summary>
    Public Class ItensvendasObj
        Public codigo As Integer = 0
        ''' <summary>
        ''' This field is an Integer while the methods take the sale code as text. Assigning
        ''' non-numeric text to it in SalvarItemVenda throws and ends in that method's error
        ''' message.
        ''' </summary>
        Public codigovenda As Integer = 0
        Public tipoitem As String = String.Empty
        Public codigoitem As String = String.Empty
        Public nomeitem As String = String.Empty
        Public valor As String = String.Empty
        Public posicaonalista As String = String.Empty
        Public codigobarras As String = String.Empty
        Public qtd As String = String.Empty
        Public valorfinal As String = String.Empty
        Public aliquota As String = String.Empty
        Public medida As String = String.Empty
        ''' <summary>
        ''' SalvarItemVenda stores this as dd/MM/yyyy HH:mm:ss text. The year search in
        ''' Retornadadositensdasvendasanual matches against that text.
        ''' </summary>
        Public datacadastro As String = String.Empty
        Public hash As String = String.Empty
    End Class


    ''' <summary>
    ''' Values for one fechamentos row, which Gravarfechamento inserts in declaration order. Every
    ''' field except codigo is text.
    ''' </summary>
    Public Class fechamentosObj
        Public codigo As Integer = 0
        Public data As String = String.Empty
        Public hora As String = String.Empty
        Public valor As String = String.Empty
        Public motivo As String = String.Empty
        Public codusuario As String = String.Empty
        Public dataabertura As String = String.Empty
        Public saldopositivo As String = String.Empty
        Public saldonegativo As String = String.Empty

    End Class

    ''' <summary>
    ''' Overwrites every column of the sale matching vendas.codigo, except hash. Returns "1", or
    ''' "ERRO: Atualizando Venda: " plus at most 100 characters of the error. The affected-row count
    ''' is not checked, so a code that matches no row still returns "1".
    ''' </summary>
    Public Function Atualizarvenda(vendas As vendasObj, tipobase As Integer, strConexao As String) As String

        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        ' Both command pairs are created up front, but only the pair chosen by tipobase is opened
        ' and executed.
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

        Try

            strInstrucao = "UPDATE vendas SET " _
                            & "datacadastro = @datacadastro, " _
                            & "codusuario = @codusuario , " _
                            & "nomecliente = @nomecliente , " _
                            & "codcliente = @codcliente,  " _
                            & "codrevendedor = @codrevendedor, " _
                            & "valorfinal = @valorfinal ,  " _
                            & "valordesconto = @valordesconto ," _
                            & "condicaopagamento = @condicaopagamento, " _
                            & "parcelado = @parcelado, " _
                            & "valoravista = @valoravista , " _
                            & "formaavista = @formaavista, " _
                            & "fechado = @fechado, " _
                            & "numos = @numos, " _
                            & "codnfe = @codnfe, " _
                            & "codrps = @codrps," _
                            & "codcoo = @codcoo, " _
                            & "placa = @placa, " _
                            & "cnpjcliente = @cnpjcliente, " _
                            & "aberto = @aberto, " _
                            & "totalitens = @totalitens Where codigo = @codigo"

            ' tipobase is an Integer compared with the text "2". The literal is converted to a
            ' number for the test, so 2 selects MySQL and any other value falls through to the SQL
            ' Server block below.
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", vendas.codigo)
                    ' CDate follows the current culture. Empty or unparseable text throws here,
                    ' before the connection opens, and the Catch turns that into the error string.
                    .Parameters.AddWithValue("@datacadastro", CDate(vendas.datacadastro))
                    .Parameters.AddWithValue("@codusuario", vendas.codusuario)
                    .Parameters.AddWithValue("@nomecliente", vendas.nomecliente)
                    .Parameters.AddWithValue("@codcliente", vendas.codcliente)
                    .Parameters.AddWithValue("@codrevendedor", vendas.codrevendedor)
                    .Parameters.AddWithValue("@valorfinal", vendas.valorfinal)
                    .Parameters.AddWithValue("@valordesconto", vendas.valordesconto)
                    .Parameters.AddWithValue("@condicaopagamento", vendas.condicaopagamento)
                    .Parameters.AddWithValue("@parcelado", vendas.parcelado)
                    .Parameters.AddWithValue("@valoravista", vendas.valoravista)
                    .Parameters.AddWithValue("@formaavista", vendas.formaavista)
                    .Parameters.AddWithValue("@fechado", vendas.fechado)
                    .Parameters.AddWithValue("@numos", vendas.numos)
                    .Parameters.AddWithValue("@codnfe", vendas.codnfe)
                    .Parameters.AddWithValue("@codrps", vendas.codrps)
                    .Parameters.AddWithValue("@codcoo", vendas.codcoo)
                    .Parameters.AddWithValue("@placa", vendas.placa)
                    .Parameters.AddWithValue("@cnpjcliente", vendas.cnpjcliente)
                    .Parameters.AddWithValue("@aberto", vendas.aberto)
                    .Parameters.AddWithValue("@totalitens", vendas.totalitens)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                    ' Returning inside the With keeps the SQL Server block below from also running
                    ' after a MySQL update.
                    Return "1"
                End With
            End If
            ' Reached only when tipobase is not 2. It binds the same twenty-one values in the same
            ' way as the MySQL branch.
            With CmdSQL
                .CommandText = strInstrucao
                .Connection = CnSQL
                .Parameters.AddWithValue("@codigo", vendas.codigo)
                .Parameters.AddWithValue("@datacadastro", CDate(vendas.datacadastro))
                .Parameters.AddWithValue("@codusuario", vendas.codusuario)
                .Parameters.AddWithValue("@nomecliente", vendas.nomecliente)
                .Parameters.AddWithValue("@codcliente", vendas.codcliente)
                .Parameters.AddWithValue("@codrevendedor", vendas.codrevendedor)
                .Parameters.AddWithValue("@valorfinal", vendas.valorfinal)
                .Parameters.AddWithValue("@valordesconto", vendas.valordesconto)
                .Parameters.AddWithValue("@condicaopagamento", vendas.condicaopagamento)
                .Parameters.AddWithValue("@parcelado", vendas.parcelado)
                .Parameters.AddWithValue("@valoravista", vendas.valoravista)
                .Parameters.AddWithValue("@formaavista", vendas.formaavista)
                .Parameters.AddWithValue("@fechado", vendas.fechado)
                .Parameters.AddWithValue("@numos", vendas.numos)
                .Parameters.AddWithValue("@codnfe", vendas.codnfe)
                .Parameters.AddWithValue("@codrps", vendas.codrps)
                .Parameters.AddWithValue("@codcoo", vendas.codcoo)
                .Parameters.AddWithValue("@placa", vendas.placa)
                .Parameters.AddWithValue("@cnpjcliente", vendas.cnpjcliente)
                .Parameters.AddWithValue("@aberto", vendas.aberto)
                .Parameters.AddWithValue("@totalitens", vendas.totalitens)
                CnSQL.Open()
                .ExecuteNonQuery()
                CnSQL.Close()
                Return "1"
            End With

        Catch ex As Exception
            ' Err.Description holds the message of the exception caught here. Mid keeps its first
            ' 100 characters, so a shorter message is returned whole.
            Dim strMsg As String = Err.Description
            ' Both connections are closed because the failure may have come from either branch;
            ' closing a connection that never opened does nothing.
            CnSQL.Close()
            CnMySql.Close()
            Return "ERRO: Atualizando Venda: " & Mid(strMsg, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns every sale as a DataTable with columns codigo and nome. On any failure it returns
    ''' Nothing, so callers must test for Nothing before touching the table.
    ''' </summary>
    Public Function Consultarvendas(tipobase As Integer, strConexao As String) As DataTable
        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMYSql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMYSql)

        Dim dtb As New DataTable
        Dim dts As New DataSet

        Try
            ' nomecliente is aliased as nome, so callers read the client name from a column called
            ' nome.
            strInstrucao = "SELECT codigo, nomecliente AS nome FROM vendas"

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMYSql
                    CnMYSql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    ' The adapter adds one table to the empty DataSet, so Tables(0) is the query
                    ' result even when it has no rows.
                    dtb = dts.Tables(0)
                    CnMYSql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If

            Return dtb
        Catch ex As Exception
            Dim strMsg As String = Err.Description
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes the sale row with the given codigo and returns True, also when no row matched. Its
    ''' items in itensvendas are left for ExcluirITENSdavenda. Any failure returns False, including
    ''' a failure to open the connection.
    ''' </summary>
    Public Function Excluirvenda(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

            ' The statement is built after both commands are constructed; CommandText is set again
            ' below so the new text is the one executed.
            strInstrucao = "DELETE FROM vendas WHERE codigo = @codigo"

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", codigo)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigo", codigo)
                    CnSQL.Open()
                    .ExecuteNonQuery()
                    CnSQL.Close()
                End With
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes every item of one sale, matched by codigovenda. Returns True whenever the statement
    ''' runs, whatever number of rows it removed, and False on any exception.
    ''' </summary>
    Public Function ExcluirITENSdavenda(codigovenda As Integer, tipobase As Integer, strConexao As String) As Boolean
        ' Kept in a local string, so this method leaves the shared strInstrucao untouched.
        Dim strinst As String = "DELETE FROM itensvendas WHERE codigovenda = @codigovenda"
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strinst, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strinst, CnMySql)

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strinst
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strinst
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    CnSQL.Open()
                    .ExecuteNonQuery()
                    CnSQL.Close()
                End With
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Deletes a single item by its own codigo. ExcluirITENSdavenda, by contrast, clears all items
    ''' of a sale by codigovenda.
    ''' </summary>
    Public Function ExcluirITEMdaLista(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim strinst As String = "DELETE FROM itensvendas WHERE codigo = @codigo"
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strinst, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strinst, CnMySql)

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strinst
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", codigo)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strinst
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigo", codigo)
                    CnSQL.Open()
                    .ExecuteNonQuery()
                    CnSQL.Close()
                End With
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one sale and returns "1", or an error text beginning "ERRO: Não foi possível SALVAR
    ''' venda! ". The caller supplies codigo; RetornaMaiorcodigoCadastradovendas reports the highest
    ''' code already stored.
    ''' </summary>
    Public Function Gravarvendas(vendas As vendasObj, tipobase As Integer, strConexao As String) As String
        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

        Try
            ' The INSERT names no columns, so its 22 values must follow the column order of the
            ' vendas table exactly. Adding or reordering a column in that table means changing
            ' this list and the bindings below.
            strInstrucao = "INSERT INTO vendas " _
                            & "VALUES(@codigo, " _
                            & "@datacadastro, " _
                            & " @codusuario, " _
                            & "@nomecliente , " _
                            & "@codcliente, " _
                            & "   @codrevendedor, " _
                            & "@valorfinal ,  " _
                            & " @valordesconto," _
                            & "@condicaopagamento, " _
                            & " @parcelado, " _
                            & "@valoravista, " _
                            & "@formaavista, " _
                            & "@fechado, " _
                            & "@numos, " _
                            & "@codnfe, " _
                            & "@codrps, " _
                            & "@codcoo, " _
                            & "@placa, @cnpjcliente, @aberto, @totalitens, @hash)"

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", vendas.codigo)
                    ' Same CDate rule as in Atualizarvenda: date text the culture cannot parse
                    ' ends in the error return before anything is written.
                    .Parameters.AddWithValue("@datacadastro", CDate(vendas.datacadastro))
                    .Parameters.AddWithValue("@codusuario", vendas.codusuario)
                    .Parameters.AddWithValue("@nomecliente", vendas.nomecliente)
                    .Parameters.AddWithValue("@codcliente", vendas.codcliente)
                    .Parameters.AddWithValue("@codrevendedor", vendas.codrevendedor)
                    .Parameters.AddWithValue("@valorfinal", vendas.valorfinal)
                    .Parameters.AddWithValue("@valordesconto", vendas.valordesconto)
                    .Parameters.AddWithValue("@condicaopagamento", vendas.condicaopagamento)
                    .Parameters.AddWithValue("@parcelado", vendas.parcelado)
                    .Parameters.AddWithValue("@valoravista", vendas.valoravista)
                    .Parameters.AddWithValue("@formaavista", vendas.formaavista)
                    .Parameters.AddWithValue("@fechado", vendas.fechado)
                    .Parameters.AddWithValue("@numos", vendas.numos)
                    .Parameters.AddWithValue("@codnfe", vendas.codnfe)
                    .Parameters.AddWithValue("@codrps", vendas.codrps)
                    .Parameters.AddWithValue("@codcoo", vendas.codcoo)
                    .Parameters.AddWithValue("@placa", vendas.placa)
                    .Parameters.AddWithValue("@cnpjcliente", vendas.cnpjcliente)
                    .Parameters.AddWithValue("@aberto", vendas.aberto)
                    .Parameters.AddWithValue("@totalitens", vendas.totalitens)
                    .Parameters.AddWithValue("@hash", vendas.hash)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                    ' Returning here keeps the SQL Server block below from inserting the same sale
                    ' again.
                    Return "1"
                End With
            End If
            With CmdSQL
                .CommandText = strInstrucao
                .Connection = CnSQL
                .Parameters.AddWithValue("@codigo", vendas.codigo)
                .Parameters.AddWithValue("@datacadastro", CDate(vendas.datacadastro))
                .Parameters.AddWithValue("@codusuario", vendas.codusuario)
                .Parameters.AddWithValue("@nomecliente", vendas.nomecliente)
                .Parameters.AddWithValue("@codcliente", vendas.codcliente)
                .Parameters.AddWithValue("@codrevendedor", vendas.codrevendedor)
                .Parameters.AddWithValue("@valorfinal", vendas.valorfinal)
                .Parameters.AddWithValue("@valordesconto", vendas.valordesconto)
                .Parameters.AddWithValue("@condicaopagamento", vendas.condicaopagamento)
                .Parameters.AddWithValue("@parcelado", vendas.parcelado)
                .Parameters.AddWithValue("@valoravista", vendas.valoravista)
                .Parameters.AddWithValue("@formaavista", vendas.formaavista)
                .Parameters.AddWithValue("@fechado", vendas.fechado)
                .Parameters.AddWithValue("@numos", vendas.numos)
                .Parameters.AddWithValue("@codnfe", vendas.codnfe)
                .Parameters.AddWithValue("@codrps", vendas.codrps)
                .Parameters.AddWithValue("@codcoo", vendas.codcoo)
                .Parameters.AddWithValue("@placa", vendas.placa)
                .Parameters.AddWithValue("@cnpjcliente", vendas.cnpjcliente)
                .Parameters.AddWithValue("@aberto", vendas.aberto)
                .Parameters.AddWithValue("@totalitens", vendas.totalitens)
                .Parameters.AddWithValue("@hash", vendas.hash)
                CnSQL.Open()
                .ExecuteNonQuery()
                CnSQL.Close()
                Return "1"
            End With
        Catch ex As Exception
            Dim strMsg As String = Err.Description
            CnMySql.Close()
            CnSQL.Close()
            ' Err.Description is read again here rather than through strMsg. Both hold the same
            ' message, cut to 100 characters.
            Return "ERRO: Não foi possível SALVAR venda! " & Mid(Err.Description, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Reports whether a sale with the given code exists. It returns "0" when the query finds no
    ''' row, "1" when it finds any, or "ERRO: " plus up to 100 characters of the message. The code
    ''' is bound as text, and the database does the comparison with the codigo column.
    ''' </summary>
    Public Function verificasecodigovendasexiste(codigovendas As String, tipobase As Integer, strConexao As String) As String
        Dim dtb As New DataTable
        Dim dts As New DataSet

        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

        Try

            strInstrucao = "SELECT * FROM vendas where codigo = @codigo"

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", codigovendas)
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigo", codigovendas)
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If
            ' A code missing from the table gives an empty table and so "0". A code present once
            ' gives one row and "1".
            If dtb.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If

        Catch ex As Exception
            Dim strMsg As String = Err.Description
            Return "ERRO: " & Mid(strMsg, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns sales as one flat list with 21 values per row, chosen by user, by sale code, by open
    ''' state, or all of them. An empty list means no match. A failure gives a three-entry list
    ''' starting with "ERRO".
    ''' </summary>
    Public Function Retornadadosvendas(codigovenda As String, codigousuario As String, tipobase As Integer, strConexao As String, somenteabertas As Boolean) As List(Of String)
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

            Dim dtb As New DataTable
            Dim dts As New DataSet

            ' The filters are exclusive and tried in this order: a user code wins over a sale
            ' code, which wins over somenteabertas. For example, codigousuario "3" with
            ' codigovenda "10" lists the open sales of user 3 and ignores sale 10.
            If codigousuario <> "" Then
                strInstrucao = "SELECT * FROM vendas WHERE codusuario = @codusuario AND aberto <>  '0'"
            Else
                ' A non-numeric sale code is not an error. It falls through to the somenteabertas
                ' choice, so "abc" with somenteabertas False returns every sale.
                If (codigovenda <> "") And IsNumeric(codigovenda) Then
                    strInstrucao = "SELECT * FROM vendas where codigo = @codigo "
                Else
                    If somenteabertas Then
                        strInstrucao = "SELECT * FROM vendas WHERE fechado ='0'"
                    Else
                        strInstrucao = "SELECT * FROM vendas "
                    End If
                End If
            End If

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    ' Both parameters are bound whatever query was chosen. The all-sales and
                    ' somenteabertas texts contain neither placeholder.
                    .Parameters.AddWithValue("@codusuario", codigousuario)
                    .Parameters.AddWithValue("@codigo", codigovenda)
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codusuario", codigousuario)
                    .Parameters.AddWithValue("@codigo", codigovenda)
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If

            Dim lista As New List(Of String)

            ' Each row adds, in this order: codigo, datacadastro, codusuario, nomecliente,
            ' codcliente, codrevendedor, valorfinal, valordesconto, condicaopagamento, parcelado,
            ' valoravista, formaavista, placa, codcoo, codrps, aberto, numos, codnfe, cnpjcliente,
            ' totalitens, fechado. Callers step through the list by 21, so the third row's
            ' cnpjcliente sits at index 2*21+18 = 60.
            For Each row As DataRow In dtb.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("datacadastro").ToString)
                lista.Add(row("codusuario").ToString)
                lista.Add(row("nomecliente").ToString)
                lista.Add(row("codcliente").ToString)
                lista.Add(row("codrevendedor").ToString)
                lista.Add(row("valorfinal").ToString)
                lista.Add(row("valordesconto").ToString)
                lista.Add(row("condicaopagamento").ToString)
                lista.Add(row("parcelado").ToString)
                lista.Add(row("valoravista").ToString)
                lista.Add(row("formaavista").ToString)
                lista.Add(row("placa").ToString)
                lista.Add(row("codcoo").ToString)
                lista.Add(row("codrps").ToString)
                lista.Add(row("aberto").ToString)
                lista.Add(row("numos").ToString)
                lista.Add(row("codnfe").ToString)
                lista.Add(row("cnpjcliente").ToString)
                lista.Add(row("totalitens").ToString)
                lista.Add(row("fechado").ToString)
            Next
            Return lista
        Catch ex As Exception
            ' The error list has three entries: "ERRO", the message, and Err.Number converted to
            ' text. Callers can tell it from a result by its first entry.
            Dim listaerro As New List(Of String)
            listaerro.Add("ERRO")
            listaerro.Add(Err.Description)
            listaerro.Add(Err.Number)
            Return listaerro
        End Try
    End Function

    ''' <summary>
    ''' Returns sales whose datacadastro falls between datainicio and datafim, optionally narrowed
    ''' by user, payment condition and client. The output is a flat list in the same 21-value row
    ''' layout as Retornadadosvendas. The optional filters run in SQL; the period is applied
    ''' afterwards in this method, row by row, on the text of datacadastro.
    ''' </summary>
    Public Function Retornadadosvendasporperiodo(datainicio As Date, datafim As Date, codigousuario As String, condicaopagamento As String, codcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

            Dim dtb As New DataTable
            Dim dts As New DataSet

            strInstrucao = "SELECT * FROM vendas "
            If codigousuario <> "" Then
                strInstrucao = strInstrucao & " WHERE codusuario = @codusuario "
            End If

            ' Each optional filter joins with WHERE when it is the first and with AND otherwise;
            ' InStr detects an earlier WHERE. With only condicaopagamento "AV" and codcliente "12"
            ' set, the text becomes SELECT * FROM vendas WHERE condicaopagamento =
            ' @condicaopagamento AND codcliente = @codcliente ORDER BY codigo.
            If condicaopagamento <> "" Then
                If InStr(strInstrucao, "WHERE") > 0 Then
                    strInstrucao = strInstrucao & " AND condicaopagamento = @condicaopagamento"
                Else
                    strInstrucao = strInstrucao & " WHERE condicaopagamento = @condicaopagamento"
                End If
            End If
            If codigousuario <> "" Then
                If InStr(strInstrucao, "WHERE") > 0 Then
                    strInstrucao = strInstrucao & " AND codusuario = @codusuario"
                Else
                    strInstrucao = strInstrucao & " WHERE codusuario = @codusuario"
                End If
            End If
            If codcliente <> "" Then
                If InStr(strInstrucao, "WHERE") > 0 Then
                    strInstrucao = strInstrucao & " AND codcliente = @codcliente"
                Else
                    strInstrucao = strInstrucao & " WHERE codcliente = @codcliente"
                End If
            End If

            ' Rows come back in ascending codigo order, so the list is ordered by sale code, not
            ' by date.
            strInstrucao = strInstrucao & " ORDER BY codigo"

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    ' All three parameters are bound even when their filters are absent; such a
                    ' parameter matches no placeholder in the text.
                    .Parameters.AddWithValue("@codusuario", codigousuario)
                    .Parameters.AddWithValue("@condicaopagamento", condicaopagamento)
                    .Parameters.AddWithValue("@codcliente", codcliente)
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codusuario", codigousuario)
                    .Parameters.AddWithValue("@condicaopagamento", condicaopagamento)
                    .Parameters.AddWithValue("@codcliente", codcliente)
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If

            Dim lista As New List(Of String)

            For Each row As DataRow In dtb.Rows

                ' datacadastro is read as text. Rows whose text IsDate rejects under the current
                ' culture are skipped silently, not reported.
                Dim data As String = row("datacadastro").ToString
                If IsDate(data) Then
                    Dim dataconvertida As Date = CDate(data)
                    ' Both ends are inclusive and the time of day is dropped on both sides. With
                    ' datainicio and datafim on the same day, a sale at 23:59 of that day is kept
                    ' and one at 00:00 of the next day is not.
                    If dataconvertida.Date >= datainicio.Date And dataconvertida.Date <= datafim.Date Then
                        lista.Add(row("codigo").ToString)
                        ' The text as read is added, not the converted date, so the output keeps
                        ' the database's own date format.
                        lista.Add(data)
                        lista.Add(row("codusuario").ToString)
                        lista.Add(row("nomecliente").ToString)
                        lista.Add(row("codcliente").ToString)
                        lista.Add(row("codrevendedor").ToString)
                        lista.Add(row("valorfinal").ToString)
                        lista.Add(row("valordesconto").ToString)
                        lista.Add(row("condicaopagamento").ToString)
                        lista.Add(row("parcelado").ToString)
                        lista.Add(row("valoravista").ToString)
                        lista.Add(row("formaavista").ToString)
                        lista.Add(row("placa").ToString)
                        lista.Add(row("codcoo").ToString)
                        lista.Add(row("codrps").ToString)
                        lista.Add(row("aberto").ToString)
                        lista.Add(row("numos").ToString)
                        lista.Add(row("codnfe").ToString)
                        lista.Add(row("cnpjcliente").ToString)
                        lista.Add(row("totalitens").ToString)
                        lista.Add(row("fechado").ToString)
                    End If
                End If
            Next
            Return lista
        Catch ex As Exception
            Dim listaerro As New List(Of String)
            listaerro.Add("ERRO")
            listaerro.Add(Err.Description)
            listaerro.Add(Err.Number)
            Return listaerro
        End Try
    End Function


    ''' <summary>
    ''' Searches sales by one field chosen by tipobusca and returns five values per match, in this
    ''' order: nomecliente, codigo, cnpjcliente, datacadastro, codusuario. Text searches match
    ''' anywhere in the field; code and user searches need an exact value.
    ''' </summary>
    Public Function Localizarvendas(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim objvendas As New Dadosvendas
        Dim ds As New DataSet
        Dim dt As New DataTable


        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)
        Dim lista As New List(Of String)
        Dim strParametro As String = strbusca

        Try
            ' Cases 0, 2 and 3 wrap the search text in % for LIKE, so strbusca "silva" becomes
            ' "%silva%" and matches that text anywhere in the field. Cases 1 and 4 bind the text
            ' unchanged for an equality test.
            Select Case tipobusca
                Case 0
                    strInstrucao = "SELECT * FROM vendas where nomecliente like @busca"
                    strParametro = "%" & strbusca & "%"
                Case 1
                    ' A non-numeric code search returns the two-entry error list before any
                    ' connection is opened.
                    If Not IsNumeric(strbusca) Then
                        lista.Add("ERRO")
                        lista.Add("Busca por Código deve ser Numérica")
                        Return lista
                    End If
                    strInstrucao = "SELECT * FROM vendas where codigo = @busca"
                Case 2
                    strInstrucao = "SELECT * FROM vendas where cnpjcliente like @busca"
                    strParametro = "%" & strbusca & "%"
                Case 3
                    ' datacadastro is matched as text. A fragment such as "/03/" finds every sale
                    ' whose stored date text contains it.
                    strInstrucao = "SELECT * FROM vendas where datacadastro like @busca"
                    strParametro = "%" & strbusca & "%"
                Case 4
                    strInstrucao = "SELECT * FROM vendas where codusuario = @busca"
                Case 5

                Case 6

            End Select
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    ' The single @busca parameter carries either the wrapped or the plain text,
                    ' depending on the case chosen above.
                    .Parameters.AddWithValue("@busca", strParametro)
                    CnMySql.Open()
                    Dim dataadpter As New MySqlDataAdapter(CmdMySql)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@busca", strParametro)
                    CnSQL.Open()
                    Dim dataadpter As New SqlClient.SqlDataAdapter(CmdSQL)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnSQL.Close()
                End With
            End If

            ' Five entries per row, unlike the 21-value layout of Retornadadosvendas, so a caller
            ' steps through this list by five.
            For Each row As DataRow In dt.Rows
                lista.Add(row("nomecliente").ToString)
                lista.Add(row("codigo").ToString)
                lista.Add(row("cnpjcliente").ToString)
                lista.Add(row("datacadastro").ToString)
                lista.Add(row("codusuario").ToString)
            Next

            Return lista
        Catch ex As Exception

            ' A failure returns "ERRO" and the message, as the non-numeric code check does.
            lista.Clear()
            lista.Add("ERRO")
            lista.Add(Err.Description)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Counts the rows of vendas with COUNT(codigo), which skips rows whose codigo is null. Returns
    ''' that count, 0 if the single result cell is empty, or -1 when no row comes back or any error
    ''' occurs. The "-1" text is converted to the Integer return type.
    ''' </summary>
    Public Function retornatotalvendascadastrados(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet


        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)
        Try
            strInstrucao = "SELECT COUNT(codigo) FROM vendas"
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    CnMySql.Open()
                    Dim dataadpter As New MySqlDataAdapter(CmdMySql)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    CnSQL.Open()
                    Dim dataadpter As New SqlClient.SqlDataAdapter(CmdSQL)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnSQL.Close()
                End With
            End If
            ' The loop returns on its first pass. An aggregate query without GROUP BY yields
            ' exactly one row, so later rows never arise.
            For Each row As DataRow In dt.Rows
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next
            Return "-1"
        Catch ex As Exception
            Dim strMsg As String
            strMsg = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest codigo in vendas. On an empty table MAX yields NULL, whose ToString is
    ''' empty, so the result is 0. With codes 1, 2 and 7 stored, the result is 7. Errors give -1,
    ''' including a value Convert.ToInt32 cannot fit in an Integer.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradovendas(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet


        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)
        Try
            strInstrucao = "SELECT max(codigo) FROM vendas"
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    CnMySql.Open()
                    Dim dataadpter As New MySqlDataAdapter(CmdMySql)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    CnSQL.Open()
                    Dim dataadpter As New SqlClient.SqlDataAdapter(CmdSQL)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnSQL.Close()
                End With
            End If

            ' Same single-row read as retornatotalvendascadastrados: an empty cell maps to 0 and
            ' any number to itself.
            For Each row As DataRow In dt.Rows
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next
            Return "-1"
        Catch ex As Exception
            Dim strMsg As String
            strMsg = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function


    ''' <summary>
    ''' Lists the code of every sale as eight-digit zero-padded text, or a single "NAOENCONTRADO"
    ''' entry when the table is empty.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosvendas(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

            Dim dtb As New DataTable
            Dim dts As New DataSet

            strInstrucao = "SELECT codigo FROM vendas"

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If

            ' The not-found marker keeps an empty table distinguishable from a failure, whose
            ' single entry starts with "ERRO".
            If dtb.Rows.Count = 0 Then
                Dim lista As New List(Of String)
                lista.Add("NAOENCONTRADO")
                Return lista
            End If

            Dim lista2 As New List(Of String)

            For Each row As DataRow In dtb.Rows
                Dim codigo As String = row("codigo").ToString
                ' Int turns the text into a whole number and the format pads it to eight digits,
                ' so code 42 becomes "00000042". A code with more than eight digits is kept whole.
                lista2.Add(Format(Int(codigo), "0000000#"))
            Next

            Return lista2

        Catch ex As Exception
            Dim lista As List(Of String) = New List(Of String)
            ' Number and message are joined into one entry, e.g. "ERRO5 - " followed by the
            ' message. This differs from the three-entry error lists of the other list methods.
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Rewrites only the client name, client code and CNPJ of one sale and leaves its other columns
    ''' untouched. Returns "1" on success, or "ERRO: Atualizando Cliente na Venda: " with up to 100
    ''' characters of the message.
    ''' </summary>
    Public Function AtualizarClientenavendas(codigovenda As String, nomecliente As String, codcliente As String, cnpjcliente As String, tipobase As Integer, strConexao As String) As String

        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

        Try

            strInstrucao = "UPDATE vendas SET nomecliente = @nomecliente , codcliente = @codcliente, cnpjcliente = @cnpjcliente Where codigo = @codigo"
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", codigovenda)
                    .Parameters.AddWithValue("@nomecliente", nomecliente)
                    .Parameters.AddWithValue("@codcliente", codcliente)
                    .Parameters.AddWithValue("@cnpjcliente", cnpjcliente)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                    Return "1"
                End With
            End If
            With CmdSQL
                .CommandText = strInstrucao
                .Connection = CnSQL
                .Parameters.AddWithValue("@codigo", codigovenda)
                .Parameters.AddWithValue("@nomecliente", nomecliente)
                .Parameters.AddWithValue("@codcliente", codcliente)
                .Parameters.AddWithValue("@cnpjcliente", cnpjcliente)
                CnSQL.Open()
                .ExecuteNonQuery()
                CnSQL.Close()
                Return "1"
            End With

        Catch ex As Exception
            Dim strMsg As String = Err.Description
            Return "ERRO: Atualizando Cliente na Venda: " & Mid(strMsg, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Loads the items of one sale and turns them into a DataTable through
    ''' Conversor.ConverterListaItensVendaParaDataTable. It returns Nothing both when the sale has
    ''' no items and on any error, so the result alone cannot tell the two apart. tipobase is text
    ''' here, so the test against "2" is a string comparison.
    ''' </summary>
    Public Function Carregalistavendas(codigovenda As String, gridItensVenda As GridView, tipobase As String, strConexao As String) As DataTable
        Dim strInst As String = "SELECT * FROM itensvendas WHERE codigovenda = @codigovenda"
        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInst, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInst, CnMySql)

        Dim lista As New List(Of String)
        Dim dtb As New DataTable
        Dim dts As New DataSet
        Try

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInst
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInst
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If
            ' Leaving early means the converter is never called with an empty list.
            If dtb.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim lista2 As New List(Of String)
            For Each row As DataRow In dtb.Rows
                ' The first 13 columns of each item row are read by position, so the converter
                ' receives 13 values per item in table column order. SalvarItemVenda writes 14
                ' values, so the last one, hash, is left out. Reordering the columns of
                ' itensvendas changes what lands in each slot.
                For Y As Integer = 0 To 12

                    lista2.Add(row(Y).ToString)
                Next

            Next
            Dim conversor As New Conversor

            Return conversor.ConverterListaItensVendaParaDataTable(lista2)
        Catch ex As Exception
            Dim msg As String = Err.Description
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns the names of the sale's items whose tipoitem is 'S', each followed by a line break.
    ''' Items "Troca" and "Lavagem" give "Troca", CR LF, "Lavagem", CR LF. A sale without such items
    ''' and a failed query both give an empty string.
    ''' </summary>
    Public Function RetornaServicosPrestadosnaVenda(codigovenda As String, tipobase As Integer, strConexao As String) As String
        Try


            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

            Dim dtb As New DataTable
            Dim dts As New DataSet
            strInstrucao = "SELECT * FROM itensvendas WHERE codigovenda = @codigovenda AND tipoitem ='S'"



            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If
            Dim strServicos As String = ""
            For Each row As DataRow In dtb.Rows
                strServicos = strServicos & row("nomeitem").ToString & vbNewLine
            Next

            Return strServicos
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Appends item rows to the caller's list instead of returning a new one, 13 values per item in
    ''' ItensvendasObj field order without hash. On error it appends "ERRO", the message and the
    ''' number after whatever the list already held. Callers should search the list for "ERRO", not
    ''' only check its first entry.
    ''' </summary>
    Public Sub Retornadadositensdasvendasanual(codigovenda As String, ano As String, tipobase As Integer, strConexao As String, lista As List(Of String))
        Try
            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

            Dim dtb As New DataTable
            Dim dts As New DataSet

            ' With no sale code, every item is selected.
            If codigovenda <> "" Then
                strInstrucao = "SELECT * FROM itensvendas WHERE codigovenda = @codigovenda"
            Else
                strInstrucao = "SELECT * FROM itensvendas"
            End If

            ' A non-empty ano replaces the statement chosen above. The sale code is then ignored,
            ' and items of all sales whose date text matches are returned.
            If ano <> "" Then
                strInstrucao = "SELECT * FROM itensvendas WHERE datacadastro LIKE @ano"
            End If

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    ' The pattern is a slash, the year text and wildcards on both sides. Against
                    ' the dd/MM/yyyy HH:mm:ss text SalvarItemVenda stores, a four-digit year can
                    ' only follow the second slash. A two-digit value such as "05" would also
                    ' match month 05.
                    .Parameters.AddWithValue("@ano", "%/" & ano & "%")
                    CnMySql.Open()
                    Dim dta As New MySqlDataAdapter(CmdMySql)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigovenda", codigovenda)
                    .Parameters.AddWithValue("@ano", "%/" & ano & "%")
                    CnSQL.Open()
                    Dim dta As New SqlClient.SqlDataAdapter(CmdSQL)
                    dta.Fill(dts)
                    dtb = dts.Tables(0)
                    CnSQL.Close()
                End With
            End If


            ' Columns are read by name here, unlike Carregalistavendas, so the column order of
            ' itensvendas does not affect this list.
            For Each row As DataRow In dtb.Rows

                lista.Add(row("codigo").ToString)
                lista.Add(row("codigovenda").ToString)
                lista.Add(row("tipoitem").ToString)
                lista.Add(row("codigoitem").ToString)
                lista.Add(row("nomeitem").ToString)
                lista.Add(row("valor").ToString)
                lista.Add(row("posicaonalista").ToString)
                lista.Add(row("codigobarras").ToString)
                lista.Add(row("qtd").ToString)
                lista.Add(row("valorfinal").ToString)
                lista.Add(row("aliquota").ToString)
                lista.Add(row("medida").ToString)
                lista.Add(row("datacadastro").ToString)

            Next

        Catch ex As Exception
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)

        End Try
    End Sub

    ''' <summary>
    ''' Inserts one item of a sale. It copies the arguments into an ItensvendasObj, stamps the
    ''' current time as text, derives the hash column from the item, and runs the INSERT. On success
    ''' it returns the object's codigo, which this method does not assign, so the result is "0". On
    ''' failure it returns a fixed Portuguese message with up to 150 characters of the error.
    ''' </summary>
    Public Function SalvarItemVenda(codigovenda As String, tipoitem As String, codigoitem As String, nomeitem As String, valor As Double,
                                     posicaonalista As Integer, codigobarras As String, qtd As String, valorfinal As String,
                                     aliquota As String, medida As String, tipobase As Integer, strConexao As String) As String

        Try
            ' No column list is given, so the 14 values must follow the column order of
            ' itensvendas. The first value is written as codigo without @, so no bound parameter
            ' supplies it.
            Dim strInstrucaoit As String = "INSERT INTO itensvendas" _
                & " VALUES(codigo, " _
                & " @codigovenda, " _
                & "@tipoitem , " _
                & "@codigoitem, " _
                & "   @nomeitem, " _
                & "@valor , " _
                & "  @posicaonalista, " _
                & "@codigobarras, " _
                & " @qtd, " _
                & "@valorfinal, " _
                & "@aliquota, " _
                & "@medida, " _
                & "@datacadastro , " _
                & "@hash)"


            Dim CnSQL As New SqlClient.SqlConnection(strConexao)
            Dim CmdSQL As New SqlClient.SqlCommand(strInstrucaoit, CnSQL)

            Dim CnMySql As New MySqlConnection(strConexao)
            Dim CmdMySql As New MySqlCommand(strInstrucaoit, CnMySql)

            Dim objItens As New ItensvendasObj
            ' Text to Integer conversion: a non-numeric codigovenda throws here and ends in the
            ' error message. valor is a Double copied into a text field using the current culture,
            ' so 10.5 becomes "10,5" under a comma-decimal culture.
            objItens.codigovenda = codigovenda
            objItens.tipoitem = tipoitem
            objItens.codigoitem = codigoitem
            objItens.nomeitem = nomeitem
            objItens.valor = valor
            objItens.posicaonalista = posicaonalista
            objItens.codigobarras = codigobarras
            objItens.qtd = qtd
            objItens.valorfinal = valorfinal
            objItens.aliquota = aliquota
            objItens.medida = medida
            ' Now is formatted once and reused in the hash text, so the stored datacadastro and
            ' the hash input agree to the second.
            objItens.datacadastro = Format(Now, "dd/MM/yyyy HH:mm:ss")

            'Gerar Hash com parte do item (codigovenda + datacadastro + codigobarras + valorfinal)
            Dim strhash As String = codigovenda & "[" & objItens.datacadastro & "]" & codigobarras & "(" & valorfinal & ")"
            ' For sale 15, barcode 789 and final value 10,00, strhash reads 15[time
            ' stamp]789(10,00). Criptografia.Crypto.Encrypt receives it together with a fixed key,
            ' and its result fills the hash column.
            objItens.hash = Criptografia.Crypto.Encrypt(strhash, "ENCRYPTION_KEY_PLACEHOLDER")

            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucaoit
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigovenda", objItens.codigovenda)
                    .Parameters.AddWithValue("@tipoitem", objItens.tipoitem)
                    .Parameters.AddWithValue("@codigoitem", objItens.codigoitem)
                    .Parameters.AddWithValue("@nomeitem", objItens.nomeitem)
                    .Parameters.AddWithValue("@valor", objItens.valor)
                    .Parameters.AddWithValue("@posicaonalista", objItens.posicaonalista)
                    .Parameters.AddWithValue("@codigobarras", objItens.codigobarras)
                    .Parameters.AddWithValue("@qtd", objItens.qtd)
                    .Parameters.AddWithValue("@valorfinal", objItens.valorfinal)
                    .Parameters.AddWithValue("@aliquota", objItens.aliquota)
                    .Parameters.AddWithValue("@medida", objItens.medida)
                    .Parameters.AddWithValue("@datacadastro", objItens.datacadastro)
                    .Parameters.AddWithValue("@hash", objItens.hash)
                    ' The Using block disposes the connection when it ends, also when
                    ' ExecuteNonQuery throws, before the outer Catch runs.
                    Using CnMySql
                        CnMySql.Open()
                        .ExecuteNonQuery()
                        CnMySql.Close()
                    End Using
                End With
            Else
                ' The SQL Server command already got strInstrucaoit and CnSQL from its
                ' constructor, so only the parameters are added here.
                With CmdSQL
                    .Parameters.AddWithValue("@codigovenda", objItens.codigovenda)
                    .Parameters.AddWithValue("@tipoitem", objItens.tipoitem)
                    .Parameters.AddWithValue("@codigoitem", objItens.codigoitem)
                    .Parameters.AddWithValue("@nomeitem", objItens.nomeitem)
                    .Parameters.AddWithValue("@valor", objItens.valor)
                    .Parameters.AddWithValue("@posicaonalista", objItens.posicaonalista)
                    .Parameters.AddWithValue("@codigobarras", objItens.codigobarras)
                    .Parameters.AddWithValue("@qtd", objItens.qtd)
                    .Parameters.AddWithValue("@valorfinal", objItens.valorfinal)
                    .Parameters.AddWithValue("@aliquota", objItens.aliquota)
                    .Parameters.AddWithValue("@medida", objItens.medida)
                    .Parameters.AddWithValue("@datacadastro", objItens.datacadastro)
                    .Parameters.AddWithValue("@hash", objItens.hash)
                    Using CnSQL
                        CnSQL.Open()
                        .ExecuteNonQuery()
                        CnSQL.Close()
                    End Using
                End With
            End If
            ' The Integer codigo is converted to the String return type.
            Return objItens.codigo
        Catch ex As Exception

            Dim strMsg As String = Err.Description
            Return "Não Foi Possível Registrar Item da Venda para Nova Adesão! " & Mid(strMsg, 1, 150)
        End Try
    End Function

    'retorna a maior codigo da ITEMVENDAS CADASTRADA
    Public Function RetornaMaiorcodigoCadastradoITENSvendas(tipobase As Integer, strConexao As String) As Integer
        ' MAX over itensvendas, read like RetornaMaiorcodigoCadastradovendas: 0 on an empty table,
        ' -1 on error or when no row comes back.
        Dim dt As New DataTable
        Dim ds As New DataSet


        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)
        Try
            strInstrucao = "SELECT max(codigo) FROM itensvendas"
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    CnMySql.Open()
                    Dim dataadpter As New MySqlDataAdapter(CmdMySql)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    CnSQL.Open()
                    Dim dataadpter As New SqlClient.SqlDataAdapter(CmdSQL)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnSQL.Close()
                End With
            End If

            For Each row As DataRow In dt.Rows
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next
            Return "-1"
        Catch ex As Exception
            Dim strMsg As String
            strMsg = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Marks one sale as closed by setting fechado to 1 and returns True, also when no sale has
    ''' that code; any error returns False. Afterwards the sale no longer appears in the
    ''' somenteabertas listing of Retornadadosvendas, which keeps rows with fechado '0'. tipobase is
    ''' text here, compared with "2" as a string.
    ''' </summary>
    Public Function FecharCaixaVendas(codigo As Integer, tipobase As String, strconexao As String) As Boolean
        Dim CnSQL As New SqlClient.SqlConnection(strconexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strconexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

        Dim dtb As New DataTable
        Dim dts As New DataSet

        ' The statement is assigned before the Try; plain string assignment cannot fail, so every
        ' database error still reaches the Catch.
        strInstrucao = "UPDATE vendas SET fechado = 1 WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    .Parameters.AddWithValue("@codigo", codigo)
                    .Parameters.AddWithValue("@fechado", 1)
                    CnMySql.Open()
                    .ExecuteNonQuery()
                    CnMySql.Close()
                    Return True
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigo", codigo)
                    .Parameters.AddWithValue("@fechado", 1)
                    CnSQL.Open()
                    .ExecuteNonQuery()
                    CnSQL.Close()
                    Return True
                End With
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one cash closing from a fechamentosObj and returns True, or False on any failure.
    ''' Like Gravarvendas, it names no columns, so the nine values must follow the column order of
    ''' fechamentos. codigo comes from the caller; RetornaMaiorcodigoCadastradoFechamentos reports
    ''' the highest one stored.
    ''' </summary>
    Public Function Gravarfechamento(fechamentos As fechamentosObj, tipobase As String, strconexao As String) As Boolean

        Try
            Dim CnSQL As New SqlConnection(strconexao)
            Dim CmdSQL As New SqlCommand(strInstrucao, CnSQL)

            Dim CnmySQL As New MySqlConnection(strconexao)
            Dim CmdmySQL As New MySqlCommand(strInstrucao, CnmySQL)
            Dim dtb As New DataTable
            Dim dts As New DataSet

            strInstrucao = "INSERT INTO fechamentos " _
                            & "VALUES(@codigo, " _
                            & " @data, " _
                            & "@hora , " _
                            & "@valor, " _
                            & "@motivo, " _
                            & "@codusuario, " _
                            & "@dataabertura, " _
                            & "@saldopositivo, @saldonegativo)"

            If tipobase = "2" Then
                With CmdmySQL
                    .CommandText = strInstrucao
                    .Connection = CnmySQL
                    .Parameters.AddWithValue("@codigo", fechamentos.codigo)
                    ' data, hora, valor and both balances are bound as the text the caller placed
                    ' in the object, with no date or number conversion here.
                    .Parameters.AddWithValue("@data", fechamentos.data)
                    .Parameters.AddWithValue("@hora", fechamentos.hora)
                    .Parameters.AddWithValue("@valor", fechamentos.valor)
                    .Parameters.AddWithValue("@motivo", fechamentos.motivo)
                    .Parameters.AddWithValue("@codusuario", fechamentos.codusuario)
                    .Parameters.AddWithValue("@dataabertura", fechamentos.dataabertura)
                    .Parameters.AddWithValue("@saldopositivo", fechamentos.saldopositivo)
                    .Parameters.AddWithValue("@saldonegativo", fechamentos.saldonegativo)
                    CnmySQL.Open()
                    .ExecuteNonQuery()
                    CnmySQL.Close()
                    Return True
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    .Parameters.AddWithValue("@codigo", fechamentos.codigo)
                    .Parameters.AddWithValue("@data", fechamentos.data)
                    .Parameters.AddWithValue("@hora", fechamentos.hora)
                    .Parameters.AddWithValue("@valor", fechamentos.valor)
                    .Parameters.AddWithValue("@motivo", fechamentos.motivo)
                    .Parameters.AddWithValue("@codusuario", fechamentos.codusuario)
                    .Parameters.AddWithValue("@dataabertura", fechamentos.dataabertura)
                    .Parameters.AddWithValue("@saldopositivo", fechamentos.saldopositivo)
                    .Parameters.AddWithValue("@saldonegativo", fechamentos.saldonegativo)
                    CnSQL.Open()
                    .ExecuteNonQuery()
                    CnSQL.Close()
                    Return True
                End With
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Highest codigo in fechamentos, with the same results as the other MAX lookups: 0 for an
    ''' empty table, -1 for a failure or no row.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoFechamentos(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet


        Dim CnSQL As New SqlClient.SqlConnection(strConexao)
        Dim CmdSQL As New SqlClient.SqlCommand(strInstrucao, CnSQL)

        Dim CnMySql As New MySqlConnection(strConexao)
        Dim CmdMySql As New MySqlCommand(strInstrucao, CnMySql)

        Try
            strInstrucao = "SELECT max(codigo) FROM fechamentos"
            If tipobase = "2" Then
                With CmdMySql
                    .CommandText = strInstrucao
                    .Connection = CnMySql
                    CnMySql.Open()
                    Dim dataadpter As New MySqlDataAdapter(CmdMySql)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnMySql.Close()
                End With
            Else
                With CmdSQL
                    .CommandText = strInstrucao
                    .Connection = CnSQL
                    CnSQL.Open()
                    Dim dataadpter As New SqlClient.SqlDataAdapter(CmdSQL)
                    dataadpter.Fill(ds)
                    dt = ds.Tables(0)
                    CnSQL.Close()
                End With
            End If

            For Each row As DataRow In dt.Rows
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next
            Return "-1"
        Catch ex As Exception
            Dim strMsg As String
            strMsg = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function


End Class
