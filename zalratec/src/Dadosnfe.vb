' Reads and writes invoice rows in an nfe table and their line items in an itensnfe table, on
' MySQL through MySqlConnector when tipobase is 2 and on SQL Server through SqlClient otherwise.
' Each method builds a connection and command for both providers from the same connection string.
' It then fills in SQL and parameters only on the pair its branch picks, opens, runs and closes
' that connection, and disposes both connections in Finally. The instance field strInstrucao
' carries the statement text for the methods that use it, and those methods assign it inside Try
' before running it. Errors raised while running SQL become return values instead of exceptions:
' text or lists starting with "ERRO", Nothing, False or -1, depending on the method. New item keys
' come from reading max(codigo) and adding one, which SalvarItemVenda does through
' RetornaMaiorcodigoCadastradoITENSnfe.
Imports MySqlConnector
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Public Class Dadosnfe

    ''' <summary>
    ''' Holds the SQL text of the current call. The methods that use it build their commands while
    ''' it still has the previous call's text or the empty default, then assign the real statement
    ''' inside Try and copy it into CommandText, so that copy decides what runs. Since it is
    ''' instance state, each such call overwrites it and leaves its own statement behind.
    ''' </summary>
    Public strInstrucao As String = String.Empty

    ''' <summary>
    ''' Rewrites one nfe row, matched on nfe.codigo, with twenty columns taken from the object.
    ''' Returns "1" when the statement runs, and "ERRO: Atualizando Venda: " plus at most 100
    ''' characters of the error text when something inside Try throws.
    ''' </summary>
    Public Function AtualizarNFE(nfe As nfeObj, tipobase As Integer, strConexao As String) As String
        ' Both providers' connections and commands are created before Try, so anything thrown
        ' while building them reaches the caller instead of becoming an error string; only the
        ' pair chosen by tipobase is ever opened.
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            ' codigo appears only in the WHERE clause, so this changes a row's other columns but
            ' never its key.
            strInstrucao = "UPDATE nfe SET datacadastro = @datacadastro, codusuario = @codusuario , nomecliente = @nomecliente , codcliente = @codcliente,  codrevendedor = @codrevendedor, valorfinal = @valorfinal ,  valordesconto = @valordesconto ,condicaopagamento = @condicaopagamento, parcelado = @parcelado, valoravista = @valoravista , formaavista = @formaavista, fechado = @fechado, numos = @numos, codnfe = @codnfe, codrps = @codrps,codcoo = @codcoo, placa = @placa, cnpjcliente = @cnpjcliente, aberto = @aberto, totalitens = @totalitens Where codigo = @codigo"


            ' tipobase 2 takes the MySQL branch and any other value takes SQL Server. The two
            ' branches bind the same values under the same names, so a change to the SET list has
            ' to be made in both.
            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                ' Parameters are matched to placeholders by name, so the order of these calls need
                ' not follow the SQL text, but each placeholder needs one entry. AddWithValue lets
                ' the provider infer each type from the .NET value: Integer for codigo, Boolean
                ' for parcelado, fechado and aberto, String for the rest.
                mysqlcmd.Parameters.AddWithValue("@codigo", nfe.codigo)
                mysqlcmd.Parameters.AddWithValue("@datacadastro", nfe.datacadastro)
                mysqlcmd.Parameters.AddWithValue("@codusuario", nfe.codusuario)
                mysqlcmd.Parameters.AddWithValue("@nomecliente", nfe.nomecliente)
                mysqlcmd.Parameters.AddWithValue("@codcliente", nfe.codcliente)
                mysqlcmd.Parameters.AddWithValue("@codrevendedor", nfe.codrevendedor)
                mysqlcmd.Parameters.AddWithValue("@valorfinal", nfe.valorfinal)
                mysqlcmd.Parameters.AddWithValue("@valordesconto", nfe.valordesconto)
                mysqlcmd.Parameters.AddWithValue("@condicaopagamento", nfe.condicaopagamento)
                mysqlcmd.Parameters.AddWithValue("@parcelado", nfe.parcelado)
                mysqlcmd.Parameters.AddWithValue("@valoravista", nfe.valoravista)
                mysqlcmd.Parameters.AddWithValue("@formaavista", nfe.formaavista)
                mysqlcmd.Parameters.AddWithValue("@fechado", nfe.fechado)
                mysqlcmd.Parameters.AddWithValue("@numos", nfe.numos)
                mysqlcmd.Parameters.AddWithValue("@codnfe", nfe.codnfe)
                mysqlcmd.Parameters.AddWithValue("@codrps", nfe.codrps)
                mysqlcmd.Parameters.AddWithValue("@codcoo", nfe.codcoo)
                mysqlcmd.Parameters.AddWithValue("@placa", nfe.placa)
                mysqlcmd.Parameters.AddWithValue("@cnpjcliente", nfe.cnpjcliente)
                mysqlcmd.Parameters.AddWithValue("@aberto", nfe.aberto)
                mysqlcmd.Parameters.AddWithValue("@totalitens", nfe.totalitens)
                ' Open, run and Close happen in this order inside Try; if ExecuteNonQuery throws,
                ' Close is skipped and the Dispose in Finally closes the connection instead.
                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", nfe.codigo)
                cmd.Parameters.AddWithValue("@datacadastro", nfe.datacadastro)
                cmd.Parameters.AddWithValue("@codusuario", nfe.codusuario)
                cmd.Parameters.AddWithValue("@nomecliente", nfe.nomecliente)
                cmd.Parameters.AddWithValue("@codcliente", nfe.codcliente)
                cmd.Parameters.AddWithValue("@codrevendedor", nfe.codrevendedor)
                cmd.Parameters.AddWithValue("@valorfinal", nfe.valorfinal)
                cmd.Parameters.AddWithValue("@valordesconto", nfe.valordesconto)
                cmd.Parameters.AddWithValue("@condicaopagamento", nfe.condicaopagamento)
                cmd.Parameters.AddWithValue("@parcelado", nfe.parcelado)
                cmd.Parameters.AddWithValue("@valoravista", nfe.valoravista)
                cmd.Parameters.AddWithValue("@formaavista", nfe.formaavista)
                cmd.Parameters.AddWithValue("@fechado", nfe.fechado)
                cmd.Parameters.AddWithValue("@numos", nfe.numos)
                cmd.Parameters.AddWithValue("@codnfe", nfe.codnfe)
                cmd.Parameters.AddWithValue("@codrps", nfe.codrps)
                cmd.Parameters.AddWithValue("@codcoo", nfe.codcoo)
                cmd.Parameters.AddWithValue("@placa", nfe.placa)
                cmd.Parameters.AddWithValue("@cnpjcliente", nfe.cnpjcliente)
                cmd.Parameters.AddWithValue("@aberto", nfe.aberto)
                cmd.Parameters.AddWithValue("@totalitens", nfe.totalitens)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If
            ' The affected-row count from ExecuteNonQuery isn't read, so "1" also comes back when
            ' no row has that codigo.
            Return "1"
        Catch ex As Exception
            ' In a Visual Basic Catch block the Err object reflects the caught exception, so
            ' Err.Description here is that exception's message.
            Dim descricaoerro = Err.Description
            ' Mid(text, 1, 100) keeps the first 100 characters: a 250-character message comes back
            ' as the prefix plus its first 100 characters, while a shorter message comes back
            ' whole.
            Return "ERRO: Atualizando Venda: " + Mid(descricaoerro, 1, 100)
        Finally
            ' Both connections are disposed on every path, including the one that was never
            ' opened.
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Lists every nfe row as a two-column DataTable holding codigo and the customer name. No
    ''' filter or ordering is applied, so row order is whatever the database returns. Any error
    ''' yields Nothing.
    ''' </summary>
    Public Function Consultarnfe(tipobase As Integer, strConexao As String) As DataTable
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Dim dados As New DataTable
        Dim dataSet As New DataSet

        Try
            ' nomecliente comes back under the alias nome, so readers of the returned table look
            ' up a column called nome, not nomecliente.
            strInstrucao = "SELECT codigo, nomecliente AS nome FROM nfe"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                ' Fill on an empty DataSet creates a table for the result, so Tables(0) exists
                ' even when the query returns no rows; in that case the caller gets an empty table
                ' rather than Nothing.
                data.Fill(dataSet)
                dados = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dados = dataSet.Tables(0)
                conn.Close()
            End If

            Return dados
        Catch ex As Exception
            Dim descricaoerro = Err.Description
            ' Nothing here means failure, while an empty result is an empty DataTable, so the two
            ' cases stay distinguishable.
            Return Nothing
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes the nfe row whose codigo equals the argument, returning True once the statement has
    ''' run and False if anything throws. Because the connections are built inside the outer Try, a
    ''' failure while creating them also yields False. Rows in itensnfe are not touched;
    ''' ExcluirITENSdavenda removes a sale's items by codigovenda.
    ''' </summary>
    Public Function Excluirvenda(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Try
            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)

            Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

            ' The inner Try has only Finally, so an exception first disposes both connections and
            ' then travels to the outer Catch, which turns it into False.
            Try
            strInstrucao = "DELETE FROM nfe WHERE codigo = @codigo"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@codigo", codigo)
                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", codigo)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If

            ' True is returned even when no row matched codigo, since the affected-row count isn't
            ' checked.
            Return True

            Finally
                conn.Dispose()
                mysqlconexao.Dispose()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes all itensnfe rows belonging to one sale, matched on codigovenda, with the same
    ''' True/False result and nested Try as Excluirvenda. Zero matching rows still give True.
    ''' </summary>
    Public Function ExcluirITENSdavenda(codigovenda As Integer, tipobase As Integer, strConexao As String) As Boolean
        ' The statement lives in a local and is passed to both command constructors, so this
        ' method neither reads nor changes strInstrucao.
        Dim SqlITENSvenda As String = "DELETE FROM itensnfe WHERE codigovenda = @codigovenda"
        Try
            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(SqlITENSvenda, conn)
            Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlConnector.MySqlCommand(SqlITENSvenda, mysqlconexao)
            Try
            If tipobase = "2" Then
                mysqlcmd.CommandText = SqlITENSvenda
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@codigovenda", codigovenda)
                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else
                cmd.CommandText = SqlITENSvenda
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigovenda", codigovenda)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If
            Return True
            Finally
                conn.Dispose()
                mysqlconexao.Dispose()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Removes a single itensnfe row by that row's own codigo, whereas ExcluirITENSdavenda removes
    ''' every row of a sale by codigovenda; the structure and True/False result are otherwise the
    ''' same.
    ''' </summary>
    Public Function ExcluirITEMdaLista(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim SqlITENSvenda As String = "DELETE FROM itensnfe WHERE codigo = @codigo"
        Try
            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(SqlITENSvenda, conn)
            Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlConnector.MySqlCommand(SqlITENSvenda, mysqlconexao)
            Try
            If tipobase = "2" Then
                mysqlcmd.CommandText = SqlITENSvenda
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@codigo", codigo)
                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else
                cmd.CommandText = SqlITENSvenda
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", codigo)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If
            Return True
            Finally
                conn.Dispose()
                mysqlconexao.Dispose()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Inserts one new nfe row built from the object and returns "1" on success, or "ERRO: Não foi
    ''' possível SALVAR venda! " plus up to 100 characters of the error text. The codigo key is
    ''' taken from nfe.codigo as given; nothing here allocates it or checks whether it is already in
    ''' the table.
    ''' </summary>
    Public Function Gravarnfe(nfe As nfeObj, tipobase As Integer, strConexao As String) As String

        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            ' With no column list, the database assigns the 21 values by position to the table's
            ' columns in their declared order. The placeholder order in this text, not the order
            ' of the AddWithValue calls below, decides which column gets which value, and the
            ' number of values has to match what the table's columns expect.
            strInstrucao = "INSERT INTO nfe VALUES(@codigo, @datacadastro,  @codusuario, @nomecliente , @codcliente,    @codrevendedor, @valorfinal ,   @valordesconto,@condicaopagamento,  @parcelado, @valoravista, @formaavista, @fechado, @numos, @codnfe, @codrps, @codcoo, @placa, @cnpjcliente, @aberto, @totalitens)"

            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@codigo", nfe.codigo)
                mysqlcmd.Parameters.AddWithValue("@datacadastro", nfe.datacadastro)
                mysqlcmd.Parameters.AddWithValue("@codusuario", nfe.codusuario)
                mysqlcmd.Parameters.AddWithValue("@nomecliente", nfe.nomecliente)
                mysqlcmd.Parameters.AddWithValue("@codcliente", nfe.codcliente)
                mysqlcmd.Parameters.AddWithValue("@codrevendedor", nfe.codrevendedor)
                mysqlcmd.Parameters.AddWithValue("@valorfinal", nfe.valorfinal)
                mysqlcmd.Parameters.AddWithValue("@valordesconto", nfe.valordesconto)
                mysqlcmd.Parameters.AddWithValue("@condicaopagamento", nfe.condicaopagamento)
                mysqlcmd.Parameters.AddWithValue("@parcelado", nfe.parcelado)
                mysqlcmd.Parameters.AddWithValue("@valoravista", nfe.valoravista)
                mysqlcmd.Parameters.AddWithValue("@formaavista", nfe.formaavista)
                mysqlcmd.Parameters.AddWithValue("@fechado", nfe.fechado)
                mysqlcmd.Parameters.AddWithValue("@numos", nfe.numos)
                mysqlcmd.Parameters.AddWithValue("@codnfe", nfe.codnfe)
                mysqlcmd.Parameters.AddWithValue("@codrps", nfe.codrps)
                mysqlcmd.Parameters.AddWithValue("@codcoo", nfe.codcoo)
                mysqlcmd.Parameters.AddWithValue("@placa", nfe.placa)
                mysqlcmd.Parameters.AddWithValue("@cnpjcliente", nfe.cnpjcliente)
                mysqlcmd.Parameters.AddWithValue("@aberto", nfe.aberto)
                mysqlcmd.Parameters.AddWithValue("@totalitens", nfe.totalitens)

                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", nfe.codigo)
                cmd.Parameters.AddWithValue("@datacadastro", nfe.datacadastro)
                cmd.Parameters.AddWithValue("@codusuario", nfe.codusuario)
                cmd.Parameters.AddWithValue("@nomecliente", nfe.nomecliente)
                cmd.Parameters.AddWithValue("@codcliente", nfe.codcliente)
                cmd.Parameters.AddWithValue("@codrevendedor", nfe.codrevendedor)
                cmd.Parameters.AddWithValue("@valorfinal", nfe.valorfinal)
                cmd.Parameters.AddWithValue("@valordesconto", nfe.valordesconto)
                cmd.Parameters.AddWithValue("@condicaopagamento", nfe.condicaopagamento)
                cmd.Parameters.AddWithValue("@parcelado", nfe.parcelado)
                cmd.Parameters.AddWithValue("@valoravista", nfe.valoravista)
                cmd.Parameters.AddWithValue("@formaavista", nfe.formaavista)
                cmd.Parameters.AddWithValue("@fechado", nfe.fechado)
                cmd.Parameters.AddWithValue("@numos", nfe.numos)
                cmd.Parameters.AddWithValue("@codnfe", nfe.codnfe)
                cmd.Parameters.AddWithValue("@codrps", nfe.codrps)
                cmd.Parameters.AddWithValue("@codcoo", nfe.codcoo)
                cmd.Parameters.AddWithValue("@placa", nfe.placa)
                cmd.Parameters.AddWithValue("@cnpjcliente", nfe.cnpjcliente)
                cmd.Parameters.AddWithValue("@aberto", nfe.aberto)
                cmd.Parameters.AddWithValue("@totalitens", nfe.totalitens)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If


            ' Reached only after ExecuteNonQuery returned, so "1" means the insert ran without an
            ' exception.
            Return "1"

        Catch ex As Exception
            Dim descricaoerro = Err.Description
            Return "ERRO: Não foi possível SALVAR venda! " + Mid(Err.Description, 1, 100)
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Answers whether an nfe row with codigo equal to the argument exists: "1" for one or more
    ''' rows, "0" for none, and "ERRO: " plus up to 100 characters of the message on failure. The
    ''' argument is compared against the codigo column, not codigonfe.
    ''' </summary>
    Public Function verificasecodigonfeexiste(codigonfe As String, tipobase As Integer, strConexao As String) As String
        Dim dadosconsulta As DataTable = New DataTable()
        Dim dataSet As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            strInstrucao = "SELECT * FROM nfe where codigo = @codigo"

            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                ' codigonfe is bound as the text it arrived as, leaving any conversion needed for
                ' the comparison with codigo to the database.
                mysqlcmd.Parameters.AddWithValue("@codigo", codigonfe)
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", codigonfe)
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            ' SELECT * fetches whole rows but only their count is used, so two matching rows and
            ' one matching row both give "1".
            If dadosconsulta.Rows.Count = 0 Then
                Return "0"
            End If

            Return "1"

        Catch ex As Exception
            Dim descricaoerro = Err.Description
            Return "ERRO: " + Mid(descricaoerro, 1, 100)
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Returns nfe rows flattened into one list of strings: with a numeric codigonfe, only the row
    ''' whose codigo matches; otherwise every row in the table. Each row adds 78 entries in a fixed
    ''' column order, so row k starts at index 78 * k, and an empty list means no row was found. On
    ''' any failure the list holds "ERRO", the error description and the error number instead.
    ''' </summary>
    Public Function Retornadadosnfe(codigonfe As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)

            Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

            Dim dadosconsulta As DataTable = New DataTable()
            Dim dataSet As New DataSet

            Try
            ' Only non-empty text that IsNumeric accepts filters by codigo, such as "15"; "abc" or
            ' "" leave out the WHERE clause and return every row of nfe.
            If codigonfe <> "" And IsNumeric(codigonfe) Then
                strInstrucao = "SELECT * FROM nfe where codigo = '" + codigonfe + "' "
            Else
                strInstrucao = "SELECT * FROM nfe "
            End If
            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            ' Positions are fixed, not named: entry 78 * k + n is column n of row k, so with two
            ' rows the second row's status sits at 78 + 5 = 83. Adding, removing or moving an Add
            ' shifts every later index for anything that reads this list by position.
            Dim retornobusca As New List(Of String)
            For Each linha As DataRow In dadosconsulta.Rows
                ' linha(name) throws when the result has no column of that name, which ends in the
                ' three-entry "ERRO" list; a DBNull value becomes an empty string through
                ' ToString.
                retornobusca.Add(linha("codigo").ToString) ' 0
                retornobusca.Add(linha("codigonfe").ToString) ' 1
                retornobusca.Add(linha("dataemissao").ToString) ' 2
                retornobusca.Add(linha("nomecliente").ToString)
                retornobusca.Add(linha("cnpjcliente").ToString)
                retornobusca.Add(linha("status").ToString) ' 5
                retornobusca.Add(linha("serie").ToString)
                retornobusca.Add(linha("datasaida").ToString)
                retornobusca.Add(linha("horasaida").ToString)
                retornobusca.Add(linha("natureza").ToString)
                retornobusca.Add(linha("tipoemissao").ToString)
                retornobusca.Add(linha("finalidade").ToString)
                retornobusca.Add(linha("valorfrete").ToString)
                retornobusca.Add(linha("valordespesas").ToString)
                retornobusca.Add(linha("valorseguro").ToString)
                retornobusca.Add(linha("frete").ToString)
                retornobusca.Add(linha("tipoendereco").ToString)
                retornobusca.Add(linha("valorfinalnfe").ToString)
                retornobusca.Add(linha("subtotalnfe").ToString)
                retornobusca.Add(linha("descontonfe").ToString)
                retornobusca.Add(linha("infocomplementares").ToString)
                retornobusca.Add(linha("infoadicionais").ToString)
                retornobusca.Add(linha("chaveacesso").ToString)
                retornobusca.Add(linha("dv").ToString)
                retornobusca.Add(linha("valortributos").ToString)
                retornobusca.Add(linha("campoextra0").ToString)
                retornobusca.Add(linha("campoextra1").ToString)
                retornobusca.Add(linha("campoextra2").ToString)
                retornobusca.Add(linha("campoextra3").ToString)
                retornobusca.Add(linha("tipodoc").ToString)
                retornobusca.Add(linha("presenca").ToString)
                retornobusca.Add(linha("numrecibo").ToString)
                retornobusca.Add(linha("protocolo").ToString)
                retornobusca.Add(linha("xmlnota").ToString)
                retornobusca.Add(linha("codtransportadora").ToString)
                retornobusca.Add(linha("codusuario").ToString)
                retornobusca.Add(linha("chavenfereferenciada").ToString)
                retornobusca.Add(linha("impostopercentual").ToString)
                retornobusca.Add(linha("pis").ToString)
                retornobusca.Add(linha("inss").ToString)
                retornobusca.Add(linha("csll").ToString)
                retornobusca.Add(linha("cofins").ToString)
                retornobusca.Add(linha("ir").ToString)
                retornobusca.Add(linha("outras").ToString)
                retornobusca.Add(linha("penalidadediaria").ToString)
                retornobusca.Add(linha("diaspenalidade").ToString)
                retornobusca.Add(linha("valorpenalidade").ToString)

                retornobusca.Add(linha("statusvenda").ToString)
                retornobusca.Add(linha("rastreiofornecedor").ToString)
                retornobusca.Add(linha("rastreioenvio").ToString)
                retornobusca.Add(linha("codtransportadora1").ToString)
                retornobusca.Add(linha("cartacorrecao1").ToString)
                retornobusca.Add(linha("cartacorrecao2").ToString)
                retornobusca.Add(linha("cartacorrecao3").ToString)
                retornobusca.Add(linha("notaimportacao").ToString)
                retornobusca.Add(linha("Bcimportacao").ToString)
                retornobusca.Add(linha("DespAduaneira").ToString)
                retornobusca.Add(linha("IOFimporta").ToString)
                retornobusca.Add(linha("nometransportadora").ToString)
                retornobusca.Add(linha("CodigoANTT").ToString)
                retornobusca.Add(linha("PlacaVeiculo").ToString)
                retornobusca.Add(linha("UFVeiculo").ToString)
                retornobusca.Add(linha("CNPJTransportadora").ToString)
                retornobusca.Add(linha("Enderecotransportadora").ToString)
                retornobusca.Add(linha("Municipiotransportadora").ToString)
                retornobusca.Add(linha("UFTransportadora").ToString)
                retornobusca.Add(linha("IETransportadora").ToString)
                retornobusca.Add(linha("QtdVolume").ToString)
                retornobusca.Add(linha("EspecieVolume").ToString)
                retornobusca.Add(linha("MarcaVolume").ToString)
                retornobusca.Add(linha("NumeracaoVolume").ToString)
                retornobusca.Add(linha("PesoBruto").ToString)
                retornobusca.Add(linha("PesoLiquido").ToString)
                retornobusca.Add(linha("IMISSQN").ToString)
                retornobusca.Add(linha("ValorTotalServicos").ToString)
                retornobusca.Add(linha("BCServicos").ToString)
                retornobusca.Add(linha("ValorISSQN").ToString)
                ' Last entry of each row, at offset 77 from the row's start.
                retornobusca.Add(linha("codigovenda").ToString)

            Next
            Return retornobusca

            Finally
                conn.Dispose()
                mysqlconexao.Dispose()
            End Try
        Catch ex As Exception

            ' Three entries: "ERRO" at 0, the message at 1 and Err.Number, converted to text, at
            ' 2.
            Dim erro As New List(Of String)
            erro.Add("ERRO")
            erro.Add(Err.Description)
            erro.Add(Err.Number)
            Return erro
        End Try

    End Function

    ''' <summary>
    ''' Searches nfe by the field selected with tipobusca and returns seven text values per matching
    ''' row. Cases 0 and 2 to 5 wrap strbusca in % for a contains-style LIKE match, case 1 requires
    ''' numeric text and matches codigo exactly, and case 6 matches banco exactly. Results are
    ''' flattened the way Retornadadosnfe does it, so row k starts at index 7 * k.
    ''' </summary>
    Public Function Localizarnfe(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)

        Dim objdadosnfe As New Dadosnfe
        Dim dataSet As New DataSet
        Dim dadosconsulta As DataTable = New DataTable()


        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Dim retornobusca As New List(Of String)
        ' parametrobusca starts as strbusca unchanged, which is the value bound for the
        ' exact-match cases 1 and 6; the LIKE cases replace it.
        Dim parametrobusca As String = strbusca


        Try
            Select Case tipobusca
                Case 0 'Busca por Nome
                    strInstrucao = "SELECT * FROM nfe where nome like @busca"
                    ' Searching for "ana" binds "%ana%", matching any nome that contains ana. Any
                    ' % or _ inside strbusca keeps its LIKE wildcard meaning.
                    parametrobusca = "%" + strbusca + "%"
                Case 1 ' Busca por codigo
                    ' A non-numeric code returns at once with a two-entry "ERRO" list before any
                    ' SQL runs; the Finally block still disposes both connections on this early
                    ' Return.
                    If IsNumeric(strbusca) = False Then
                        retornobusca.Add("ERRO")
                        retornobusca.Add("Busca por Código deve ser Numérica")
                        Return retornobusca
                    End If
                    strInstrucao = "SELECT * FROM nfe where codigo = @busca"
                Case 2 ' Busca por telefone
                    strInstrucao = "SELECT * FROM nfe where telefone like @busca"
                    parametrobusca = "%" + strbusca + "%"
                Case 3 ' Busca por cpf
                    strInstrucao = "SELECT * FROM nfe where cpf like @busca"
                    parametrobusca = "%" + strbusca + "%"
                Case 4 ' Busca por pis
                    strInstrucao = "SELECT * FROM nfe where pis like @busca"
                    parametrobusca = "%" + strbusca + "%"
                Case 5 ' Busca por Cod barras
                    strInstrucao = "SELECT *  FROM nfe where barras like @busca"
                    parametrobusca = "%" + strbusca + "%"
                Case 6 ' Busca por banco de dados
                    ' Like case 1, this compares with = and binds strbusca as given, without
                    ' wildcards.
                    strInstrucao = "SELECT *  FROM nfe where banco = @busca"

            End Select


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@busca", parametrobusca)
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@busca", parametrobusca)
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            ' Seven Adds per row, from nome at offset 0 to banco at offset 6: three matches give a
            ' 21-entry list, and the second match's cpf sits at 7 + 3 = 10.
            For Each linha As DataRow In dadosconsulta.Rows
                retornobusca.Add(linha("nome").ToString) ' 0
                retornobusca.Add(linha("codigo").ToString) ' 1
                retornobusca.Add(linha("telefone").ToString) ' 2
                retornobusca.Add(linha("cpf").ToString) ' 3
                retornobusca.Add(linha("pis").ToString) ' 4
                retornobusca.Add(linha("barras").ToString) ' 5
                retornobusca.Add(linha("banco").ToString)
            Next
            Return retornobusca

        Catch ex As Exception

            ' The failure path returns a two-element list starting with "ERRO", so an empty list
            ' means only that no row matched.
            retornobusca.Clear()
            retornobusca.Add("ERRO")
            retornobusca.Add(Err.Description)
            Return retornobusca
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the number of nfe rows whose codigo isn't NULL, as COUNT(codigo) counts them, or -1
    ''' when the query fails or yields no row.
    ''' </summary>
    Public Function retornatotalnfecadastrados(tipobase As Integer, strConexao As String) As Integer
        Dim dadosconsulta As DataTable = New DataTable()
        Dim dataSet As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            strInstrucao = "SELECT COUNT(codigo) FROM nfe"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            ' The loop returns on its first row, so only the single row COUNT produces is read: 42
            ' counted rows come back as the text "42" and then as the Integer 42.
            For Each linha As DataRow In dadosconsulta.Rows
                ' A DBNull cell turns into an empty string through ToString, and this maps that
                ' case to 0.
                If linha.Item(0).ToString = "" Then
                    Return 0
                End If
                Return Convert.ToInt32(linha.Item(0).ToString)
            Next
            ' The function returns Integer, so the text "-1" is converted on return and callers
            ' receive the number -1.
            Return "-1"

        Catch ex As Exception
            Dim descricaoerro = Err.Description & " " & Err.Number
            Return "-1"
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Returns the highest codigo in nfe, 0 for an empty table and -1 on failure, using the same
    ''' single-row read as retornatotalnfecadastrados.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradonfe(tipobase As Integer, strConexao As String) As Integer
        Dim dadosconsulta As DataTable = New DataTable()
        Dim dataSet As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            strInstrucao = "SELECT max(codigo) FROM nfe"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            For Each linha As DataRow In dadosconsulta.Rows
                ' max over no rows is NULL, which arrives as DBNull and prints as an empty string,
                ' so an empty nfe table gives 0; a table whose largest codigo is 17 gives 17. One
                ' more than the result is therefore 1 for an empty table.
                If linha.Item(0).ToString = "" Then
                    Return 0
                End If
                Return Convert.ToInt32(linha.Item(0).ToString)
            Next
            Return "-1"

        Catch ex As Exception
            Dim descricaoerro = Err.Description & " " & Err.Number
            Return "-1"
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Returns every nfe codigo as zero-padded text, in the order the database returns them. An
    ''' empty table gives the one-entry list "NAOENCONTRADO", and a failure gives a one-entry list
    ''' made of "ERRO", the error number, " - " and the message.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosnfe(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)

            Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

            Dim dadosconsulta As DataTable = New DataTable()
            Dim dataSet As New DataSet

            Try
            strInstrucao = "SELECT codigo FROM nfe"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If

            ' The sentinel keeps the empty case apart from the error case; both return a one-entry
            ' list, but only the error entry starts with "ERRO".
            If dadosconsulta.Rows.Count = 0 Then
                Return New List(Of String) From {
                    "NAOENCONTRADO"
                }
            End If

            Dim retornobusca As New List(Of String)
            For Each linha As DataRow In dadosconsulta.Rows
                Dim codretorno As String = linha("codigo").ToString
                ' Int turns the text into a number and drops any fraction, then the format pads it
                ' with leading zeros: codigo 123 becomes "00000123", and a codigo longer than
                ' eight digits keeps all of its digits.
                retornobusca.Add(Format(Int(codretorno), "0000000#"))
            Next

            Return retornobusca

            Finally
                conn.Dispose()
                mysqlconexao.Dispose()
            End Try
        Catch ex As Exception
            ' The error number follows ERRO with no space, so error 5 reads "ERRO5 - " followed by
            ' the message.
            Return New List(Of String) From {
                "ERRO" & Err.Number & " - " & Err.Description
            }
        End Try
    End Function
    ''' <summary>
    ''' Changes only nomecliente, codcliente and cnpjcliente of the nfe row whose codigo equals
    ''' codigovenda. Returns "1" once the update runs, whether or not a row matched, and "ERRO:
    ''' Atualizando Cliente na Venda: " plus up to 100 characters of the message on failure.
    ''' </summary>
    Public Function AtualizarClientenanfe(codigovenda As String, nomecliente As String, codcliente As String, cnpjcliente As String, tipobase As Integer, strConexao As String) As String
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            strInstrucao = "UPDATE nfe SET nomecliente = @nomecliente , codcliente = @codcliente, cnpjcliente = @cnpjcliente Where codigo = @codigo"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                ' codigovenda binds to the @codigo placeholder, so the sale code is treated as the
                ' nfe row key here.
                mysqlcmd.Parameters.AddWithValue("@codigo", codigovenda)
                mysqlcmd.Parameters.AddWithValue("@nomecliente", nomecliente)
                mysqlcmd.Parameters.AddWithValue("@codcliente", codcliente)
                mysqlcmd.Parameters.AddWithValue("@cnpjcliente", cnpjcliente)
                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", codigovenda)
                cmd.Parameters.AddWithValue("@nomecliente", nomecliente)
                cmd.Parameters.AddWithValue("@codcliente", codcliente)
                cmd.Parameters.AddWithValue("@cnpjcliente", cnpjcliente)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If

            Return "1"

        Catch ex As Exception
            Dim descricaoerro = Err.Description
            Return "ERRO: Atualizando Cliente na Venda: " + Mid(descricaoerro, 1, 100)
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Loads the items of one sale from itensnfe and hands their first 13 columns, flattened to
    ''' text, to Conversor.ConverterListaItensVendaParaDataTable, returning that call's result.
    ''' Nothing comes back both when the sale has no items and when anything fails. tipobase is a
    ''' String here and is compared to "2", as the Integer versions are elsewhere.
    ''' </summary>
    Public Function Carregalistanfe(codigovenda As String, gridItensVenda As GridView, tipobase As String, strConexao As String) As DataTable
        ' SELECT * returns columns in table order, and the loop below reads them by position, so
        ' the column order of itensnfe decides what lands at each offset.
        Dim strSQL_ITENS As String = "SELECT * FROM itensnfe WHERE codigovenda = @codigovenda"
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strSQL_ITENS, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strSQL_ITENS, mysqlconexao)

        Dim itenscarregados As New List(Of String)
        Dim dadosconsulta As DataTable = New DataTable()
        Dim dataSet As New DataSet

        Try
            If tipobase = "2" Then
                mysqlcmd.CommandText = strSQL_ITENS
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@codigovenda", codigovenda)
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strSQL_ITENS
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigovenda", codigovenda)
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            ' Returning here means the converter is never called with an empty list.
            If dadosconsulta.Rows.Count = 0 Then
                Return Nothing
            End If

            For Each linha As DataRow In dadosconsulta.Rows
                ' Columns 0 to 12, thirteen per row, the same count of values SalvarItemVenda
                ' inserts. Row k occupies entries 13 * k to 13 * k + 12, so two items make 26
                ' entries. A result with fewer than 13 columns throws here and ends in Nothing.
                For i = 0 To 12
                    itenscarregados.Add(linha.Item(i).ToString)
                Next
            Next

            Dim objconversor As New Conversor()
            ' The flat list and its 13-per-row layout are what the converter receives.
            Return objconversor.ConverterListaItensVendaParaDataTable(itenscarregados)
        Catch ex As Exception
            Dim descricaoerro = Err.Description
            Return Nothing
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Adds one item to itensnfe and returns its new codigo as text, or a message when it can't.
    ''' The code is allocated by reading the current maximum through
    ''' RetornaMaiorcodigoCadastradoITENSnfe and adding one, and the row is stamped with the current
    ''' local time. Success returns digits only, while both failure results are sentences.
    ''' </summary>
    Public Function SalvarItemVenda(codigovenda As String, tipoitem As String, codigoitem As String, nomeitem As String, valor As String, posicaonalista As Integer, codigobarras As String, qtd As String, valorfinal As String, aliquota As String, medida As String, tipobase As Integer, strConexao As String) As String
        ' Thirteen values with no column list, assigned by position to the table's columns in the
        ' same order Carregalistanfe later reads back by position.
        Dim strSQL_ITENS As String = "INSERT INTO itensnfe VALUES(@codigo,  @codigovenda, @tipoitem , @codigoitem,    @nomeitem, @valor ,   @posicaonalista, @codigobarras,  @qtd, @valorfinal, @aliquota, @medida, @datacadastro)"


        Try
            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strSQL_ITENS, conn)

            Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlConnector.MySqlCommand(strSQL_ITENS, mysqlconexao)

            Try
            Dim itensnfe As New Dadosnfe.ItensnfeObj
            ' The helper opens its own connections and overwrites strInstrucao; this method builds
            ' its commands from the local strSQL_ITENS, so the INSERT is unaffected.
            Dim codigo As Integer = RetornaMaiorcodigoCadastradoITENSnfe(tipobase, strConexao)
            ' -1 is the helper's failure value, while 0 is valid and means the table is empty.
            If codigo < 0 Then
                Return "Não foi Possível Atribuir Novo Código para Item da Venda! Tente Novamente!"
            End If
            ' One above the current maximum: with 41 as the highest codigo the new item gets 42,
            ' and in an empty table it gets 1.
            codigo = codigo + 1
            itensnfe.codigo = codigo
            ' codigovenda arrives as text but the field is Integer, so it is converted here, and
            ' text that can't be converted throws and ends in the message at the bottom.
            ' posicaonalista goes the other way, from an Integer into a String field.
            itensnfe.codigovenda = codigovenda
            itensnfe.tipoitem = tipoitem
            itensnfe.codigoitem = codigoitem
            itensnfe.nomeitem = nomeitem
            itensnfe.valor = valor
            itensnfe.posicaonalista = (posicaonalista)
            itensnfe.codigobarras = codigobarras
            itensnfe.qtd = qtd
            itensnfe.valorfinal = valorfinal
            itensnfe.aliquota = aliquota
            itensnfe.medida = medida

            ' Stored as text, day first with a 24-hour clock, so the database receives a string
            ' rather than a date value.
            itensnfe.datacadastro = Format(Now, "dd/MM/yyyy HH:mm:ss")

            If tipobase = "2" Then
                mysqlcmd.CommandText = strSQL_ITENS
                mysqlcmd.Connection = mysqlconexao
                mysqlcmd.Parameters.AddWithValue("@codigo", itensnfe.codigo)
                mysqlcmd.Parameters.AddWithValue("@codigovenda", itensnfe.codigovenda)
                mysqlcmd.Parameters.AddWithValue("@tipoitem", itensnfe.tipoitem)
                mysqlcmd.Parameters.AddWithValue("@codigoitem", itensnfe.codigoitem)
                mysqlcmd.Parameters.AddWithValue("@nomeitem", itensnfe.nomeitem)
                mysqlcmd.Parameters.AddWithValue("@valor", itensnfe.valor)
                mysqlcmd.Parameters.AddWithValue("@posicaonalista", itensnfe.posicaonalista)
                mysqlcmd.Parameters.AddWithValue("@codigobarras", itensnfe.codigobarras)
                mysqlcmd.Parameters.AddWithValue("@qtd", itensnfe.qtd)
                mysqlcmd.Parameters.AddWithValue("@valorfinal", itensnfe.valorfinal)
                mysqlcmd.Parameters.AddWithValue("@aliquota", itensnfe.aliquota)
                mysqlcmd.Parameters.AddWithValue("@medida", itensnfe.medida)
                mysqlcmd.Parameters.AddWithValue("@datacadastro", itensnfe.datacadastro)
                mysqlconexao.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlconexao.Close()
            Else


                ' The SQL Server command needs no CommandText or Connection assignment here: it
                ' was constructed with strSQL_ITENS and conn, and nothing has changed either.
                cmd.Parameters.AddWithValue("@codigo", itensnfe.codigo)
                cmd.Parameters.AddWithValue("@codigovenda", itensnfe.codigovenda)
                cmd.Parameters.AddWithValue("@tipoitem", itensnfe.tipoitem)
                cmd.Parameters.AddWithValue("@codigoitem", itensnfe.codigoitem)
                cmd.Parameters.AddWithValue("@nomeitem", itensnfe.nomeitem)
                cmd.Parameters.AddWithValue("@valor", itensnfe.valor)
                cmd.Parameters.AddWithValue("@posicaonalista", itensnfe.posicaonalista)
                cmd.Parameters.AddWithValue("@codigobarras", itensnfe.codigobarras)
                cmd.Parameters.AddWithValue("@qtd", itensnfe.qtd)
                cmd.Parameters.AddWithValue("@valorfinal", itensnfe.valorfinal)
                cmd.Parameters.AddWithValue("@aliquota", itensnfe.aliquota)
                cmd.Parameters.AddWithValue("@medida", itensnfe.medida)
                cmd.Parameters.AddWithValue("@datacadastro", itensnfe.datacadastro)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End If

            ' The codigo that was just inserted, as plain digits.
            Return CStr(itensnfe.codigo)

            Finally
                conn.Dispose()
                mysqlconexao.Dispose()
            End Try
        Catch ex As Exception
            Dim descricaoerro = Err.Description
            ' Up to 150 characters of the error are appended here, where the other methods keep
            ' 100.
            Return "Não Foi Possível Registrar Item da Venda para Nova Adesão! " + Mid(descricaoerro, 1, 150)
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest codigo in itensnfe, 0 when the table is empty and -1 on failure;
    ''' SalvarItemVenda adds one to it for each new item.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoITENSnfe(tipobase As Integer, strConexao As String) As Integer

        Dim dadosconsulta As DataTable = New DataTable()
        Dim dataSet As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim mysqlconexao As New MySqlConnector.MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlConnector.MySqlCommand(strInstrucao, mysqlconexao)

        Try
            strInstrucao = "SELECT max(codigo) FROM itensnfe"


            If tipobase = "2" Then
                mysqlcmd.CommandText = strInstrucao
                mysqlcmd.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim data As New MySqlConnector.MySqlDataAdapter(mysqlcmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                mysqlconexao.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim data As New SqlDataAdapter(cmd)
                data.Fill(dataSet)
                dadosconsulta = dataSet.Tables(0)
                conn.Close()
            End If


            For Each linha As DataRow In dadosconsulta.Rows
                ' An empty table makes max return NULL, read as an empty string, which gives 0;
                ' otherwise the maximum, such as 41, is parsed and returned.
                If linha.Item(0).ToString = "" Then
                    Return 0
                End If
                Return Convert.ToInt32(linha.Item(0).ToString)
            Next
            ' Also reached when the result has no row; the text converts to the Integer -1 on
            ' return.
            Return "-1"

        Catch ex As Exception
            Dim descricaoerro = Err.Description & " " & Err.Number
            Return "-1"
        Finally
            conn.Dispose()
            mysqlconexao.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' This is a plain holder for one invoice. Fields default to empty text, except codigo,
    ''' presenca and statusvenda (0), frete (1), aberto (True), and parcelado, fechado, tipodoc and
    ''' notaimportacao (False). Gravarnfe and AtualizarNFE write the nfe columns: codigo,
    ''' datacadastro to totalitens, codusuario, nomecliente and cnpjcliente.
    ''' </summary>
    Public Class nfeObj
        ''' <summary>
        ''' Serves as the row key: Gravarnfe inserts it, and AtualizarNFE uses it to find the row to
        ''' update. An object whose codigo is never set targets codigo 0.
        ''' </summary>
        Public codigo As Integer = 0
        Public datacadastro As String = String.Empty
        Public codcliente As String = String.Empty
        Public codrevendedor As String = String.Empty
        Public valorfinal As String = String.Empty
        Public valordesconto As String = String.Empty
        Public condicaopagamento As String = String.Empty
        Public parcelado As Boolean
        Public valoravista As String = String.Empty
        Public formaavista As String = String.Empty
        Public fechado As Boolean
        Public numos As String = String.Empty
        Public codnfe As String = String.Empty
        Public codrps As String = String.Empty
        Public codcoo As String = String.Empty
        Public placa As String = String.Empty
        Public aberto As Boolean = True
        Public totalitens As String = String.Empty
        Public dataemissao As String = String.Empty
        Public codigonfe As String = String.Empty
        Public codigovenda As String = String.Empty
        Public nomecliente As String = String.Empty
        Public cnpjcliente As String = String.Empty
        Public status As String = String.Empty
        Public serie As String = String.Empty
        Public datasaida As String = String.Empty
        Public horasaida As String = String.Empty
        Public natureza As String = String.Empty
        Public tipoemissao As String = String.Empty
        Public finalidade As String = String.Empty
        Public valorfrete As String = String.Empty
        Public valordespesas As String = String.Empty
        Public valorseguro As String = String.Empty
        Public frete As Integer = 1
        Public tipoendereco As String = String.Empty
        Public valorfinalnfe As String = String.Empty
        Public subtotalnfe As String = String.Empty
        Public descontonfe As String = String.Empty
        Public infocomplementares As String = String.Empty
        Public infoadicionais As String = String.Empty
        Public chaveacesso As String = String.Empty
        Public dv As String = String.Empty
        Public valortributos As String = String.Empty
        Public campoextra0 As String = String.Empty
        Public campoextra1 As String = String.Empty
        Public campoextra2 As String = String.Empty
        Public campoextra3 As String = String.Empty
        Public tipodoc As Boolean
        Public presenca As Integer = 0
        Public numrecibo As String = ""
        Public protocolo As String = ""
        Public xmlnota As String = ""
        Public codtransportadora As String = ""
        Public codusuario As String = ""
        Public chavenfereferenciada As String = ""

        Public impostopercentual As String = ""
        Public pis As String = ""
        Public inss As String = ""
        Public csll As String = ""
        Public cofins As String = ""
        Public ir As String = ""
        Public outras As String = ""
        Public penalidadediaria As String = ""
        Public diaspenalidade As String = ""
        Public valorpenalidade As String = ""
        Public statusvenda As Integer = 0
        Public rastreiofornecedor As String = ""
        Public rastreioenvio As String = ""
        Public codtransportadora1 As String = ""
        Public cartacorrecao1 As String = ""
        Public cartacorrecao2 As String = ""
        Public cartacorrecao3 As String = ""
        ''' <summary>
        ''' A single Public statement declares notaimportacao and the 22 fields after it, each with
        ''' its own type and initializer.
        ''' </summary>
        Public notaimportacao As Boolean = False,
          Bcimportacao As String = "",
          DespAduaneira As String = "",
          IOFimporta As String = "",
          nometransportadora As String = "",
          CodigoANTT As String = "",
          PlacaVeiculo As String = "",
          UFVeiculo As String = "",
          CNPJTransportadora As String = "",
          Enderecotransportadora As String = "",
          Municipiotransportadora As String = "",
          UFTransportadora As String = "",
          IETransportadora As String = "",
          QtdVolume As String = "",
          EspecieVolume As String = "",
          MarcaVolume As String = "",
          NumeracaoVolume As String = "",
          PesoBruto As String = "",
          PesoLiquido As String = "",
          IMISSQN As String = "",
          ValorTotalServicos As String = "",
          BCServicos As String = "",
          ValorISSQN As String = ""
    End Class

    ''' <summary>
    ''' One itensnfe row as SalvarItemVenda assembles it, before binding its thirteen fields to the
    ''' INSERT placeholders of the same names.
    ''' </summary>
    Public Class ItensnfeObj
        Public codigo As Integer = 0
        ''' <summary>
        ''' Integer, unlike the text codigovenda that SalvarItemVenda receives, so a non-numeric
        ''' sale code fails on assignment.
        ''' </summary>
        Public codigovenda As Integer = 0
        Public tipoitem As String = String.Empty
        Public codigoitem As String = String.Empty
        Public nomeitem As String = String.Empty
        Public valor As String = String.Empty
        ''' <summary>
        ''' A text field filled from an Integer argument, so a list position of 3 is stored as "3".
        ''' </summary>
        Public posicaonalista As String = String.Empty
        Public codigobarras As String = String.Empty
        Public qtd As String = String.Empty
        Public valorfinal As String = String.Empty
        Public aliquota As String = String.Empty
        Public medida As String = String.Empty
        ''' <summary>
        ''' SalvarItemVenda sets this to the current time formatted as text, and that string is what
        ''' the database receives.
        ''' </summary>
        Public datacadastro As String = String.Empty
    End Class
End Class
