' Reads and writes the clientes table on MySQL when tipobase is 2 and on SQL Server otherwise,
' using the same SQL text for both. Every public method creates a SqlConnection/SqlCommand pair
' and a MySqlConnection/MySqlCommand pair from one connection string. It then stores its SQL in
' the field strInstrucao, copies it into the chosen command, binds any values by @name, and opens,
' runs and closes only that connection. Most lookups flatten rows into a List(Of String) with a
' fixed order per row, where a first entry of "ERRO" or "NAOENCONTRADO" can mark failure or no
' match. Inserts and updates take the nested clientesObj, whose fields mirror the columns.
Imports MySqlConnector
Imports System.Data.SqlClient

Public Class Dadosclientes

    ''' <summary>
    ''' Holds the SQL text of the latest call on this instance. Every method assigns its statement
    ''' here and then copies it into CommandText, so calls on one instance must not overlap in time.
    ''' The value the field holds before that assignment is used only to construct the commands, and
    ''' their text is replaced before they run.
    ''' </summary>
    Public strInstrucao As String

    Public Sub New()
        ' Starts empty, so on a new instance the commands built at the top of each method carry
        ' empty text until CommandText is set from the freshly assigned statement.
        Me.strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Overwrites every listed column of the row whose codigo equals clientes.codigo. Returns "1"
    ''' once the statement runs without error, whether or not a row matched, because the
    ''' affected-row count from ExecuteNonQuery is not read. On failure it returns "ERRO:
    ''' Atualizando Cliente: " followed by up to 100 characters of the error text.
    ''' </summary>
    Function Atualizarclientes(ByVal clientes As clientesObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        ' Both connection pairs are created up front from the same strConexao, but only the pair
        ' picked by tipobase is opened; the Finally disposes both on every path.
        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Try

            ' codigo appears only in the WHERE, so this statement never changes a client's code.
            ' Every @name here needs a matching AddWithValue in both branches below, and a column
            ' added to the SET list needs a parameter added twice.
            Me.strInstrucao = "UPDATE clientes SET razaosocial = @razaosocial , cnpj = @cnpj, datacadastro = @datacadastro, tipopessoa = @tipopessoa, ativo = @ativo,  fantasia = @fantasia, ie = @ie, im = @im, responsavel = @responsavel, codexterno = @codexterno, cep = @cep, estado = @estado, logradouro = @logradouro, numero = @numero, complemento = @complemento, bairro = @bairro, municipio = @municipio, codmunicipio = @codmunicipio, cep1 = @cep1, estado1 = @estado1, logradouro1 = @logradouro1, numero1 = @numero1, complemento1 = @complemento1, bairro1 = @bairro1, municipio1 = @municipio1, codmunicipio1 = @codmunicipio1, tel = @tel, tel1 = @tel1, tel2 = @tel2, tel3 = @tel3, email2 = @email2, email1 = @email1,email = @email, fundacao = @fundacao, suframa = @suframa, pais = @pais, codpais = @codpais, banco = @banco, codbanco = @codbanco, agencia = @agencia, conta = @conta, operacao = @operacao, limcred = @limcred, bloqueado = @bloqueado, obs = @obs, emiterps = @emiterps , codempresa = @codempresa , codrevendedor = @codrevendedor , grupo = @grupo, site = @site, acessolivre = @acessolivre, impressaodigital = @impressaodigital Where codigo = @codigo"

            ' tipobase is an Integer compared with the text "2". Visual Basic converts the text
            ' for a numeric comparison, so 2 selects MySQL and any other number falls through to
            ' the SQL Server code after this If.
            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                ' Parameters are matched by name, so the order they are added in need not follow
                ' the placeholders (tel3 is added before tel). ativo, tipopessoa, bloqueado,
                ' emiterps and acessolivre are Booleans in clientesObj and are bound as boolean
                ' values.
                command1.Parameters.AddWithValue("@codigo", clientes.codigo)
                command1.Parameters.AddWithValue("@razaosocial", clientes.razaosocial)
                command1.Parameters.AddWithValue("@cnpj", clientes.cnpj)
                command1.Parameters.AddWithValue("@datacadastro", clientes.datacadastro)
                command1.Parameters.AddWithValue("@tipopessoa", clientes.tipopessoa)
                command1.Parameters.AddWithValue("@ativo", clientes.ativo)
                command1.Parameters.AddWithValue("@fantasia", clientes.fantasia)
                command1.Parameters.AddWithValue("@ie", clientes.ie)
                command1.Parameters.AddWithValue("@im", clientes.im)
                command1.Parameters.AddWithValue("@responsavel", clientes.responsavel)
                command1.Parameters.AddWithValue("@codexterno", clientes.codexterno)
                command1.Parameters.AddWithValue("@cep", clientes.cep)
                command1.Parameters.AddWithValue("@estado", clientes.estado)
                command1.Parameters.AddWithValue("@logradouro", clientes.logradouro)
                command1.Parameters.AddWithValue("@numero", clientes.numero)
                command1.Parameters.AddWithValue("@complemento", clientes.complemento)
                command1.Parameters.AddWithValue("@bairro", clientes.bairro)
                command1.Parameters.AddWithValue("@municipio", clientes.municipio)
                command1.Parameters.AddWithValue("@codmunicipio", clientes.codmunicipio)
                command1.Parameters.AddWithValue("@cep1", clientes.cep1)
                command1.Parameters.AddWithValue("@estado1", clientes.estado1)
                command1.Parameters.AddWithValue("@logradouro1", clientes.logradouro1)
                command1.Parameters.AddWithValue("@numero1", clientes.numero1)
                command1.Parameters.AddWithValue("@complemento1", clientes.complemento1)
                command1.Parameters.AddWithValue("@bairro1", clientes.bairro1)
                command1.Parameters.AddWithValue("@municipio1", clientes.municipio1)
                command1.Parameters.AddWithValue("@codmunicipio1", clientes.codmunicipio1)
                command1.Parameters.AddWithValue("@tel3", clientes.tel3)
                command1.Parameters.AddWithValue("@tel2", clientes.tel2)
                command1.Parameters.AddWithValue("@tel1", clientes.tel1)
                command1.Parameters.AddWithValue("@tel", clientes.tel)
                command1.Parameters.AddWithValue("@email2", clientes.email2)
                command1.Parameters.AddWithValue("@email1", clientes.email1)
                command1.Parameters.AddWithValue("@email", clientes.email)
                command1.Parameters.AddWithValue("@fundacao", clientes.fundacao)
                command1.Parameters.AddWithValue("@suframa", clientes.suframa)
                command1.Parameters.AddWithValue("@pais", clientes.pais)
                command1.Parameters.AddWithValue("@codpais", clientes.codpais)
                command1.Parameters.AddWithValue("@banco", clientes.banco)
                command1.Parameters.AddWithValue("@codbanco", clientes.codbanco)
                command1.Parameters.AddWithValue("@agencia", clientes.agencia)
                command1.Parameters.AddWithValue("@conta", clientes.conta)
                command1.Parameters.AddWithValue("@operacao", clientes.operacao)
                command1.Parameters.AddWithValue("@limcred", clientes.limcred)
                command1.Parameters.AddWithValue("@bloqueado", clientes.bloqueado)
                command1.Parameters.AddWithValue("@obs", clientes.obs)
                command1.Parameters.AddWithValue("@emiterps", clientes.emiterps)
                command1.Parameters.AddWithValue("@codempresa", clientes.codempresa)
                command1.Parameters.AddWithValue("@codrevendedor", clientes.codrevendedor)
                command1.Parameters.AddWithValue("@grupo", clientes.grupo)
                command1.Parameters.AddWithValue("@site", clientes.site)
                command1.Parameters.AddWithValue("@acessolivre", clientes.acessolivre)
                command1.Parameters.AddWithValue("@impressaodigital", clientes.impressaodigital)
                connection1.Open()
                command1.ExecuteNonQuery()
                connection1.Close()
                ' Returning inside the Try still runs the Finally, which disposes both
                ' connections. The SQL Server code below is reached only when tipobase is not 2.
                Return "1"
            End If




            ' SQL Server path: same statement text and same parameter names as the MySQL branch,
            ' bound to the SqlCommand built at the top.
            command.CommandText = Me.strInstrucao
            command.Connection = connection
            command.Parameters.AddWithValue("@codigo", clientes.codigo)
            command.Parameters.AddWithValue("@razaosocial", clientes.razaosocial)
            command.Parameters.AddWithValue("@cnpj", clientes.cnpj)
            command.Parameters.AddWithValue("@datacadastro", clientes.datacadastro)
            command.Parameters.AddWithValue("@tipopessoa", clientes.tipopessoa)
            command.Parameters.AddWithValue("@ativo", clientes.ativo)
            command.Parameters.AddWithValue("@fantasia", clientes.fantasia)
            command.Parameters.AddWithValue("@ie", clientes.ie)
            command.Parameters.AddWithValue("@im", clientes.im)
            command.Parameters.AddWithValue("@responsavel", clientes.responsavel)
            command.Parameters.AddWithValue("@codexterno", clientes.codexterno)
            command.Parameters.AddWithValue("@cep", clientes.cep)
            command.Parameters.AddWithValue("@estado", clientes.estado)
            command.Parameters.AddWithValue("@logradouro", clientes.logradouro)
            command.Parameters.AddWithValue("@numero", clientes.numero)
            command.Parameters.AddWithValue("@complemento", clientes.complemento)
            command.Parameters.AddWithValue("@bairro", clientes.bairro)
            command.Parameters.AddWithValue("@municipio", clientes.municipio)
            command.Parameters.AddWithValue("@codmunicipio", clientes.codmunicipio)
            command.Parameters.AddWithValue("@cep1", clientes.cep1)
            command.Parameters.AddWithValue("@estado1", clientes.estado1)
            command.Parameters.AddWithValue("@logradouro1", clientes.logradouro1)
            command.Parameters.AddWithValue("@numero1", clientes.numero1)
            command.Parameters.AddWithValue("@complemento1", clientes.complemento1)
            command.Parameters.AddWithValue("@bairro1", clientes.bairro1)
            command.Parameters.AddWithValue("@municipio1", clientes.municipio1)
            command.Parameters.AddWithValue("@codmunicipio1", clientes.codmunicipio1)
            command.Parameters.AddWithValue("@tel3", clientes.tel3)
            command.Parameters.AddWithValue("@tel2", clientes.tel2)
            command.Parameters.AddWithValue("@tel1", clientes.tel1)
            command.Parameters.AddWithValue("@tel", clientes.tel)
            command.Parameters.AddWithValue("@email2", clientes.email2)
            command.Parameters.AddWithValue("@email1", clientes.email1)
            command.Parameters.AddWithValue("@email", clientes.email)
            command.Parameters.AddWithValue("@fundacao", clientes.fundacao)
            command.Parameters.AddWithValue("@suframa", clientes.suframa)
            command.Parameters.AddWithValue("@pais", clientes.pais)
            command.Parameters.AddWithValue("@codpais", clientes.codpais)
            command.Parameters.AddWithValue("@banco", clientes.banco)
            command.Parameters.AddWithValue("@codbanco", clientes.codbanco)
            command.Parameters.AddWithValue("@agencia", clientes.agencia)
            command.Parameters.AddWithValue("@conta", clientes.conta)
            command.Parameters.AddWithValue("@operacao", clientes.operacao)
            command.Parameters.AddWithValue("@limcred", clientes.limcred)
            command.Parameters.AddWithValue("@bloqueado", clientes.bloqueado)
            command.Parameters.AddWithValue("@obs", clientes.obs)
            command.Parameters.AddWithValue("@emiterps", clientes.emiterps)
            command.Parameters.AddWithValue("@codempresa", clientes.codempresa)
            command.Parameters.AddWithValue("@codrevendedor", clientes.codrevendedor)
            command.Parameters.AddWithValue("@grupo", clientes.grupo)
            command.Parameters.AddWithValue("@site", clientes.site)
            command.Parameters.AddWithValue("@acessolivre", clientes.acessolivre)
            command.Parameters.AddWithValue("@impressaodigital", clientes.impressaodigital)

            ' If ExecuteNonQuery throws, Close is skipped, the Catch builds the error string, and
            ' the Finally's Dispose closes the connection instead.
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Return "1"

        Catch ex As Exception

            ' Inside a Catch, Err is filled from the caught exception, so Description is its
            ' message. Mid keeps characters 1 to 100, so a 250-character message is cut to its
            ' first 100, and a shorter one passes whole.
            Dim ErrorMsg As String = Err.Description
            Return "ERRO: Atualizando Cliente: " & Mid(ErrorMsg, 1, 100)

        Finally
            ' Runs after the early MySQL Return, the final Return and the Catch alike, releasing
            ' whichever connection was used as well as the one that was never opened.
            connection.Dispose()
            connection1.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Returns a two-column table of every client: codigo, and razaosocial renamed to nome. There
    ''' is no ORDER BY, so rows come in whatever order the database returns them.
    ''' </summary>
    Public Function Consultarclientes(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
        Dim conectaSQl As Boolean = True

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        ' oTabela starts as an empty table and is replaced by the first table that Fill puts into
        ' dSet.
        Dim oTabela As DataTable = New DataTable
        Dim dSet As DataSet = New DataSet

        Try

            Me.strInstrucao = "SELECT codigo, razaosocial AS nome FROM clientes"
            If tipobase = "2" Then

                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1

                connection1.Open()
                ' Fill leaves an already open connection open, which is why the connection is
                ' opened before and closed explicitly after. Tables(0) is the single result set of
                ' the SELECT.
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            Return oTabela

        Catch ex As Exception
            Dim ErrorMsg As String = Err.Description
            ' Any failure, such as an unreachable server or a missing table, comes back as Nothing
            ' rather than an exception, so callers must test the result before reading rows.
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Has no Catch, so open and execute failures reach the caller as exceptions. True means the
    ''' statement ran, not that a row with this code existed.
    ''' </summary>
    Public Function Excluirclientes(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        ' The statement is assigned outside the Try, before either command receives it, and codigo
        ' is bound as a parameter in both branches.
        Me.strInstrucao = "DELETE FROM clientes WHERE codigo = @codigo"

        Try
        If tipobase = "2" Then
            command1.CommandText = Me.strInstrucao
            command1.Connection = connection1
            command1.Parameters.AddWithValue("@codigo", codigo)

            connection1.Open()
            command1.ExecuteNonQuery()
            connection1.Close()
            ' Assigning the function name sets the result, and Exit Function returns it without
            ' running the SQL Server code. The Finally still disposes both connections before
            ' control leaves.
            Excluirclientes = True
            Exit Function
        End If

        command.CommandText = Me.strInstrucao
        command.Connection = connection
        command.Parameters.AddWithValue("@codigo", codigo)

        connection.Open()
        command.ExecuteNonQuery()
        connection.Close()
        ' Reached only when tipobase is not 2. ExecuteNonQuery's row count is not read, so the
        ' result is True whether zero or one row was deleted.
        Excluirclientes = True
        Finally
            connection.Dispose()
            connection1.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Deletes every row of clientes, with no WHERE, on whichever database tipobase selects. It has
    ''' no Catch: a failure to open or execute is thrown to the caller, and True only means the
    ''' statement completed.
    ''' </summary>
    Public Function ExcluirTodososclientes(ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        ' Assigned through the unqualified name, which is the same field as Me.strInstrucao.
        strInstrucao = "DELETE FROM clientes"

        Try
        If tipobase = "2" Then
            command1.CommandText = Me.strInstrucao
            command1.Connection = connection1

            connection1.Open()
            command1.ExecuteNonQuery()
            connection1.Close()
            ' The Finally disposes both connections after this Return, as it does after the one
            ' below.
            Return True
        End If

        command.CommandText = Me.strInstrucao
        command.Connection = connection

        connection.Open()
        command.ExecuteNonQuery()
        connection.Close()
        Return True
        Finally
            connection.Dispose()
            connection1.Dispose()
        End Try



    End Function

    ''' <summary>
    ''' Inserts a new row built from clientes and returns "1", or "ERRO: Não foi possível SALVAR! "
    ''' plus up to 100 characters of the error text. The code stored is whatever clientes.codigo
    ''' holds; a code already in use is rejected only if the table itself refuses duplicates.
    ''' </summary>
    Public Function Gravarclientes(ByVal clientes As clientesObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim blnativo As Integer
        If clientes.ativo = True Then
            blnativo = 1
        Else
            blnativo = 0
        End If

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Try

            ' VALUES names no columns, so its 53 placeholders are matched to the table's columns
            ' by position. The table must therefore have exactly 53 columns in this order, with
            ' @tel through @tel3 in its tel to tel3 places. Reordering or adding a table column
            ' changes what this INSERT writes or makes it fail. The UPDATE above names each column
            ' and does not depend on that order.
            Me.strInstrucao = "INSERT INTO clientes VALUES(@codigo,  @razaosocial , @cnpj,  @datacadastro, @tipopessoa,  @ativo, @fantasia, @ie, @im, @responsavel, @codexterno, @cep, @estado, @logradouro,  @numero, @complemento, @bairro, @municipio, @codmunicipio, @cep1, @estado1, @logradouro1, @numero1, @complemento1, @bairro1, @municipio1, @codmunicipio1, @tel, @tel1,  @tel2, @tel3, @email2, @email1, @email, @fundacao, @suframa, @pais, @codpais, @banco, @codbanco, @agencia, @conta, @operacao, @limcred,  @bloqueado, @obs, @emiterps, @codempresa, @codrevendedor, @grupo , @site, @acessolivre, @impressaodigital)"

            If tipobase = "2" Then

                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                ' The MySQL branch passes numero whole; only the SQL Server branch below shortens
                ' it.
                command1.Parameters.AddWithValue("@codigo", clientes.codigo)
                command1.Parameters.AddWithValue("@razaosocial", clientes.razaosocial)
                command1.Parameters.AddWithValue("@cnpj", clientes.cnpj)
                command1.Parameters.AddWithValue("@datacadastro", clientes.datacadastro)
                command1.Parameters.AddWithValue("@tipopessoa", clientes.tipopessoa)
                command1.Parameters.AddWithValue("@ativo", clientes.ativo)
                command1.Parameters.AddWithValue("@fantasia", clientes.fantasia)
                command1.Parameters.AddWithValue("@ie", clientes.ie)
                command1.Parameters.AddWithValue("@im", clientes.im)
                command1.Parameters.AddWithValue("@responsavel", clientes.responsavel)
                command1.Parameters.AddWithValue("@codexterno", clientes.codexterno)
                command1.Parameters.AddWithValue("@cep", clientes.cep)
                command1.Parameters.AddWithValue("@estado", clientes.estado)
                command1.Parameters.AddWithValue("@logradouro", clientes.logradouro)
                command1.Parameters.AddWithValue("@numero", clientes.numero)
                command1.Parameters.AddWithValue("@complemento", clientes.complemento)
                command1.Parameters.AddWithValue("@bairro", clientes.bairro)
                command1.Parameters.AddWithValue("@municipio", clientes.municipio)
                command1.Parameters.AddWithValue("@codmunicipio", clientes.codmunicipio)
                command1.Parameters.AddWithValue("@cep1", clientes.cep1)
                command1.Parameters.AddWithValue("@estado1", clientes.estado1)
                command1.Parameters.AddWithValue("@logradouro1", clientes.logradouro1)
                command1.Parameters.AddWithValue("@numero1", clientes.numero1)
                command1.Parameters.AddWithValue("@complemento1", clientes.complemento1)
                command1.Parameters.AddWithValue("@bairro1", clientes.bairro1)
                command1.Parameters.AddWithValue("@municipio1", clientes.municipio1)
                command1.Parameters.AddWithValue("@codmunicipio1", clientes.codmunicipio1)
                command1.Parameters.AddWithValue("@tel3", clientes.tel3)
                command1.Parameters.AddWithValue("@tel2", clientes.tel2)
                command1.Parameters.AddWithValue("@tel1", clientes.tel1)
                command1.Parameters.AddWithValue("@tel", clientes.tel)
                command1.Parameters.AddWithValue("@email2", clientes.email2)
                command1.Parameters.AddWithValue("@email1", clientes.email1)
                command1.Parameters.AddWithValue("@email", clientes.email)
                command1.Parameters.AddWithValue("@fundacao", clientes.fundacao)
                command1.Parameters.AddWithValue("@suframa", clientes.suframa)
                command1.Parameters.AddWithValue("@pais", clientes.pais)
                command1.Parameters.AddWithValue("@codpais", clientes.codpais)
                command1.Parameters.AddWithValue("@banco", clientes.banco)
                command1.Parameters.AddWithValue("@codbanco", clientes.codbanco)
                command1.Parameters.AddWithValue("@agencia", clientes.agencia)
                command1.Parameters.AddWithValue("@conta", clientes.conta)
                command1.Parameters.AddWithValue("@operacao", clientes.operacao)
                command1.Parameters.AddWithValue("@limcred", clientes.limcred)
                command1.Parameters.AddWithValue("@bloqueado", clientes.bloqueado)
                command1.Parameters.AddWithValue("@obs", clientes.obs)
                command1.Parameters.AddWithValue("@emiterps", clientes.emiterps)
                command1.Parameters.AddWithValue("@codempresa", clientes.codempresa)
                command1.Parameters.AddWithValue("@codrevendedor", clientes.codrevendedor)
                command1.Parameters.AddWithValue("@grupo", clientes.grupo)
                command1.Parameters.AddWithValue("@site", clientes.site)
                command1.Parameters.AddWithValue("@acessolivre", clientes.acessolivre)
                command1.Parameters.AddWithValue("@impressaodigital", clientes.impressaodigital)

                connection1.Open()
                command1.ExecuteNonQuery()
                connection1.Close()


            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@codigo", clientes.codigo)
                command.Parameters.AddWithValue("@razaosocial", clientes.razaosocial)
                command.Parameters.AddWithValue("@cnpj", clientes.cnpj)
                command.Parameters.AddWithValue("@datacadastro", clientes.datacadastro)
                command.Parameters.AddWithValue("@tipopessoa", clientes.tipopessoa)
                command.Parameters.AddWithValue("@ativo", clientes.ativo)
                command.Parameters.AddWithValue("@fantasia", clientes.fantasia)
                command.Parameters.AddWithValue("@ie", clientes.ie)
                command.Parameters.AddWithValue("@im", clientes.im)
                command.Parameters.AddWithValue("@responsavel", clientes.responsavel)
                command.Parameters.AddWithValue("@codexterno", clientes.codexterno)
                command.Parameters.AddWithValue("@cep", clientes.cep)
                command.Parameters.AddWithValue("@estado", clientes.estado)
                command.Parameters.AddWithValue("@logradouro", clientes.logradouro)

                ' Mid keeps characters 1 to 15, so "1234 Bloco B Apto 56" (20 characters) is
                ' stored as "1234 Bloco B Ap". Values of 15 characters or fewer pass unchanged.
                command.Parameters.AddWithValue("@numero", Mid(clientes.numero, 1, 15))


                command.Parameters.AddWithValue("@complemento", clientes.complemento)
                command.Parameters.AddWithValue("@bairro", clientes.bairro)
                command.Parameters.AddWithValue("@municipio", clientes.municipio)
                command.Parameters.AddWithValue("@codmunicipio", clientes.codmunicipio)
                command.Parameters.AddWithValue("@cep1", clientes.cep1)
                command.Parameters.AddWithValue("@estado1", clientes.estado1)
                command.Parameters.AddWithValue("@logradouro1", clientes.logradouro1)
                command.Parameters.AddWithValue("@numero1", clientes.numero1)
                command.Parameters.AddWithValue("@complemento1", clientes.complemento1)
                command.Parameters.AddWithValue("@bairro1", clientes.bairro1)
                command.Parameters.AddWithValue("@municipio1", clientes.municipio1)
                command.Parameters.AddWithValue("@codmunicipio1", clientes.codmunicipio1)
                command.Parameters.AddWithValue("@tel3", clientes.tel3)
                command.Parameters.AddWithValue("@tel2", clientes.tel2)
                command.Parameters.AddWithValue("@tel1", clientes.tel1)
                command.Parameters.AddWithValue("@tel", clientes.tel)
                command.Parameters.AddWithValue("@email2", clientes.email2)
                command.Parameters.AddWithValue("@email1", clientes.email1)
                command.Parameters.AddWithValue("@email", clientes.email)
                command.Parameters.AddWithValue("@fundacao", clientes.fundacao)
                command.Parameters.AddWithValue("@suframa", clientes.suframa)
                command.Parameters.AddWithValue("@pais", clientes.pais)
                command.Parameters.AddWithValue("@codpais", clientes.codpais)
                command.Parameters.AddWithValue("@banco", clientes.banco)
                command.Parameters.AddWithValue("@codbanco", clientes.codbanco)
                command.Parameters.AddWithValue("@agencia", clientes.agencia)
                command.Parameters.AddWithValue("@conta", clientes.conta)
                command.Parameters.AddWithValue("@operacao", clientes.operacao)
                command.Parameters.AddWithValue("@limcred", clientes.limcred)
                command.Parameters.AddWithValue("@bloqueado", clientes.bloqueado)
                command.Parameters.AddWithValue("@obs", clientes.obs)
                command.Parameters.AddWithValue("@emiterps", clientes.emiterps)
                command.Parameters.AddWithValue("@codempresa", clientes.codempresa)
                command.Parameters.AddWithValue("@codrevendedor", clientes.codrevendedor)
                command.Parameters.AddWithValue("@grupo", clientes.grupo)
                command.Parameters.AddWithValue("@site", clientes.site)
                command.Parameters.AddWithValue("@acessolivre", clientes.acessolivre)
                command.Parameters.AddWithValue("@impressaodigital", clientes.impressaodigital)

                connection.Open()
                command.ExecuteNonQuery()
                connection.Close()

            End If

            ' Reached after either branch. As with the UPDATE, "1" means the INSERT ran without
            ' error; callers detect failure by the "ERRO" prefix.
            Return "1"

        Catch ex As Exception
            Dim ErrorMsg As String = Err.Description
            Return "ERRO: Não foi possível SALVAR! " & Mid(Err.Description, 1, 100)

        End Try
    End Function
    ''' <summary>
    ''' Answers whether a client with the given code exists. It returns "1" when the SELECT yields
    ''' any row and "0" when it yields none. When opening or querying fails it returns "ERRO: " plus
    ''' up to 100 characters of the message, so "0" and a failure must be told apart by that prefix.
    ''' </summary>
    Public Function verificasecodigoclientesexiste(ByVal codigoclientes As String, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim oTabela As DataTable = New DataTable
        Dim dSet As DataSet = New DataSet

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Try

            Me.strInstrucao = "SELECT * FROM clientes where codigo = @codigo"

            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                ' The code is bound as a string parameter, and the database converts it for the
                ' comparison with codigo under its own rules.
                command1.Parameters.AddWithValue("@codigo", codigoclientes)

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@codigo", codigoclientes)

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            ' A row count of zero is the only path to "0"; the columns fetched by SELECT * are not
            ' inspected.
            If oTabela.Rows.Count = 0 Then
                Return "0"
            End If

            Return "1"

        Catch ex As Exception
            Dim ErrorMsg As String = Err.Description
            Return "ERRO: " & Mid(ErrorMsg, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Returns the client with the given code as a flat list of 53 strings, read by callers by
    ''' position. The order differs from clientesObj: datacadastro comes before razaosocial, cnpj
    ''' after im, and acessolivre before emiterps and obs. On failure the list is "ERRO", the
    ''' message and the error number.
    ''' </summary>
    Public Function Retornadadosclientes(ByVal codigocliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim connection As SqlConnection = New SqlConnection(strConexao)
            Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
            Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

            Dim oTabela As DataTable = New DataTable
            Dim dSet As DataSet = New DataSet
            ' Columns are read by name from SELECT *, so the table's column order does not matter
            ' here. A name the table lacks raises an error, which the Catch turns into the ERRO
            ' list.
            Me.strInstrucao = "SELECT * FROM clientes where codigo = @codigo"
            Dim livrosRetorno As List(Of String) = New List(Of String)
            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                command1.Parameters.AddWithValue("@codigo", codigocliente)

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@codigo", codigocliente)

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If

            ' No match returns the empty list, which callers must distinguish from the three-entry
            ' ERRO list.
            If oTabela.Rows.Count = 0 Then
                Return livrosRetorno
            End If

            ' Each matching row appends another 53 entries. Two rows would give 106, with the
            ' second row's codigo at index 53 counting from zero.
            For Each row As DataRow In oTabela.Rows

                ' ToString turns a NULL column (DBNull) into an empty string, so missing values
                ' appear as "" instead of raising.
                livrosRetorno.Add(row("codigo").ToString)
                livrosRetorno.Add(row("datacadastro").ToString)
                livrosRetorno.Add(row("razaosocial").ToString)
                livrosRetorno.Add(row("tipopessoa").ToString)
                livrosRetorno.Add(row("ativo").ToString)
                livrosRetorno.Add(row("fantasia").ToString)
                livrosRetorno.Add(row("ie").ToString)
                livrosRetorno.Add(row("im").ToString)
                livrosRetorno.Add(row("cnpj").ToString)
                livrosRetorno.Add(row("responsavel").ToString)
                livrosRetorno.Add(row("codexterno").ToString)
                livrosRetorno.Add(row("cep").ToString)
                livrosRetorno.Add(row("estado").ToString)
                livrosRetorno.Add(row("logradouro").ToString)
                livrosRetorno.Add(row("numero").ToString)
                livrosRetorno.Add(row("complemento").ToString)
                livrosRetorno.Add(row("bairro").ToString)
                livrosRetorno.Add(row("municipio").ToString)
                livrosRetorno.Add(row("codmunicipio").ToString)
                livrosRetorno.Add(row("cep1").ToString)
                livrosRetorno.Add(row("estado1").ToString)
                livrosRetorno.Add(row("logradouro1").ToString)
                livrosRetorno.Add(row("numero1").ToString)
                livrosRetorno.Add(row("complemento1").ToString)
                livrosRetorno.Add(row("bairro1").ToString)
                livrosRetorno.Add(row("municipio1").ToString)
                livrosRetorno.Add(row("codmunicipio1").ToString)
                livrosRetorno.Add(row("tel3").ToString)
                livrosRetorno.Add(row("tel2").ToString)
                livrosRetorno.Add(row("tel1").ToString)
                livrosRetorno.Add(row("tel").ToString)
                livrosRetorno.Add(row("email2").ToString)
                livrosRetorno.Add(row("email1").ToString)
                livrosRetorno.Add(row("email").ToString)
                livrosRetorno.Add(row("fundacao").ToString)
                livrosRetorno.Add(row("suframa").ToString)
                livrosRetorno.Add(row("pais").ToString)
                livrosRetorno.Add(row("codpais").ToString)
                livrosRetorno.Add(row("banco").ToString)
                livrosRetorno.Add(row("codbanco").ToString)
                livrosRetorno.Add(row("agencia").ToString)
                livrosRetorno.Add(row("conta").ToString)
                livrosRetorno.Add(row("operacao").ToString)
                livrosRetorno.Add(row("limcred").ToString)
                livrosRetorno.Add(row("bloqueado").ToString)
                livrosRetorno.Add(row("acessolivre").ToString)
                livrosRetorno.Add(row("emiterps").ToString)
                livrosRetorno.Add(row("obs").ToString)
                livrosRetorno.Add(row("codempresa").ToString)
                livrosRetorno.Add(row("codrevendedor").ToString)
                livrosRetorno.Add(row("grupo").ToString)
                livrosRetorno.Add(row("site").ToString)
                livrosRetorno.Add(row("impressaodigital").ToString)

                ' With an empty codigocliente the loop stops after the first row, so the list
                ' holds at most 53 entries; otherwise every matching row is appended.
                If codigocliente = "" Then
                    Return livrosRetorno
                End If


            Next

            Return livrosRetorno

        Catch ex As Exception
            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO")
            retornodadoscliente.Add(Err.Description)
            ' Err.Number is an Integer and is converted to its text when added to this List(Of
            ' String).
            retornodadoscliente.Add(Err.Number)
            Return retornodadoscliente
        End Try

    End Function
    ''' <summary>
    ''' Lists every client whose ativo is not 0, as consecutive groups of nine strings: codigo,
    ''' nome, datacadastro, the normalized ativo, nascimento, codexterno, cpf, expiracao and pass.
    ''' No active client gives an empty list, with no NAOENCONTRADO marker. A failure gives "ERRO",
    ''' the message and the error number.
    ''' </summary>
    Public Function Retornadadostodososclientesativos(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim connection As SqlConnection = New SqlConnection(strConexao)
            Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
            Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

            Dim oTabela As DataTable = New DataTable
            Dim dSet As DataSet = New DataSet
            ' The filter compares with the text '0', and each database converts it to match the
            ' column's type. clientes has no nome, nascimento or cpf: razaosocial, fundacao and cnpj
            ' are read in their places, and expiracao and pass, which it has no column for, come
            ' back empty.
            Me.strInstrucao = "Select *, razaosocial AS nome, fundacao AS nascimento, cnpj AS cpf, '' AS expiracao, '' AS pass FROM clientes where ativo <> '0'"
            Dim livrosRetorno As List(Of String) = New List(Of String)
            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If

            ' Two active clients give 18 entries, and the second client's codigo sits at index 9
            ' counting from zero.
            For Each row As DataRow In oTabela.Rows

                livrosRetorno.Add(row("codigo").ToString)
                livrosRetorno.Add(row("nome").ToString)
                livrosRetorno.Add(row("datacadastro").ToString)
                ' Normalizes the ativo text: exactly "0" gives "0", and anything else, such as "1"
                ' or "True", gives "1".
                If row("ativo").ToString <> "0" Then
                    livrosRetorno.Add("1")
                Else
                    livrosRetorno.Add("0")
                End If
                livrosRetorno.Add(row("nascimento").ToString)
                livrosRetorno.Add(row("codexterno").ToString)
                livrosRetorno.Add(row("cpf").ToString)
                ' Slashes are stripped, so a value such as "a/b/c" would become "abc"; with the
                ' query's empty literal the entry stays empty.
                livrosRetorno.Add(row("expiracao").ToString.Replace("/", ""))


                Dim validadeAtual As String = row("pass").ToString
                ' The value is added without ToString and converted to String by Visual Basic on
                ' the way into the list.
                livrosRetorno.Add(row("pass"))
            Next

            Return livrosRetorno

        Catch ex As Exception
            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO")
            retornodadoscliente.Add(Err.Description)
            retornodadoscliente.Add(Err.Number)
            Return retornodadoscliente
        End Try

    End Function

    ''' <summary>
    ''' Has no Catch. Failures to open or fill reach the caller as exceptions, and only the
    ''' non-numeric code check returns an ERRO list. That list has two entries and no error number.
    ''' A tipobusca outside 0 to 4 leaves strInstrucao holding the text last set on this instance
    ''' (empty on a new instance) and leaves valorbusca empty.
    ''' </summary>
    Public Function Localizarclientes(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        ' The instance, dataset, table and both connection pairs are created before the search
        ' type is checked, but no connection is opened until the Try below.
        Dim clientepesquisa As Dadosclientes = New Dadosclientes

        Dim dSet As DataSet = New DataSet
        Dim oTabela As DataTable = New DataTable

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
        Dim conectaSQl As Boolean = True

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Dim clientesRetorno As List(Of String) = New List(Of String)
        Dim valorbusca As String = ""

        ' Picks the WHERE clause and the value bound to @busca. Case 1 compares codigo exactly.
        ' Cases 0, 2, 3 and 4 wrap strbusca in % for a contains match, so "Silva" becomes
        ' "%Silva%" and matches any razaosocial holding Silva in case 0. An empty strbusca becomes
        ' "%%", which matches every row whose column is not NULL. Any % or _ in strbusca acts as a
        ' LIKE wildcard.
        Select Case tipobusca

            Case 0
                Me.strInstrucao = "SELECT * FROM clientes where razaosocial like @busca"
                valorbusca = "%" & strbusca & "%"
            Case 1
                ' IsNumeric guards the exact code comparison: "12" passes, while "12a" returns the
                ' two-entry ERRO list before any connection is opened.
                If Not IsNumeric(strbusca) Then
                    clientesRetorno.Add("ERRO")
                    clientesRetorno.Add("Busca por Código deve ser Numérica")
                    Return clientesRetorno

                End If
                Me.strInstrucao = "SELECT * FROM clientes where codigo = @busca"
                valorbusca = strbusca
            Case 2
                Me.strInstrucao = "SELECT * FROM clientes where cnpj like @busca"
                valorbusca = "%" & strbusca & "%"
            Case 3
                ' @busca appears twice but is bound once, so both comparisons use the same pattern
                ' and a row matches when either email column contains the text.
                Me.strInstrucao = "SELECT * FROM clientes where email like @busca OR email2 like @busca "
                valorbusca = "%" & strbusca & "%"
            Case 4
                Me.strInstrucao = "SELECT * FROM clientes where responsavel like @busca"
                valorbusca = "%" & strbusca & "%"
        End Select
        ' This Try has only a Finally: it disposes both connections even when Open or Fill throws,
        ' and the exception then reaches the caller.
        Try
        If tipobase = "2" Then

            command1.CommandText = Me.strInstrucao
            command1.Connection = connection1
            command1.Parameters.AddWithValue("@busca", valorbusca)

            connection1.Open()
            Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
            adapter.Fill(dSet)
            oTabela = dSet.Tables(0)
            connection1.Close()
        Else

            command.CommandText = Me.strInstrucao
            command.Connection = connection
            command.Parameters.AddWithValue("@busca", valorbusca)

            connection.Open()

            Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
            adapter.Fill(dSet)
            oTabela = dSet.Tables(0)

            connection.Close()

        End If
        Finally
            connection.Dispose()
            connection1.Dispose()
        End Try
        ' The rows are read after the connections are disposed, which works because Fill has
        ' already copied them into oTabela in memory. Each row adds five entries: razaosocial,
        ' codigo, cnpj, email and responsavel. The result at zero-based position n therefore
        ' starts at index 5n.
        For Each row As DataRow In oTabela.Rows
            clientesRetorno.Add(row("razaosocial").ToString)
            clientesRetorno.Add(row("codigo").ToString)
            clientesRetorno.Add(row("cnpj").ToString)
            clientesRetorno.Add(row("email").ToString)
            clientesRetorno.Add(row("responsavel").ToString)


        Next

        Return clientesRetorno

    End Function
    ''' <summary>
    ''' Looks up clients by exact cnpj and returns 28 strings from the first matching row. email
    ''' fills both the 24th and the 28th place, counting from 1. No match gives "NAOENCONTRADO"
    ''' followed by the cnpj searched for. A failure gives "ERRO", the message and the error number.
    ''' </summary>
    Public Function Retornadadosclientesviacnpj(ByVal cnpjcliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim connection As SqlConnection = New SqlConnection(strConexao)
            Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
            Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

            Dim oTabela As DataTable = New DataTable
            Dim dSet As DataSet = New DataSet
            Me.strInstrucao = "SELECT * FROM clientes where cnpj = @cnpj"

            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                ' The cnpj is compared exactly as given, so a value stored with punctuation is not
                ' found by the same digits written without it.
                command1.Parameters.AddWithValue("@cnpj", cnpjcliente)

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@cnpj", cnpjcliente)

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            If oTabela.Rows.Count = 0 Then
                Dim retornonaoencontrado As List(Of String) = New List(Of String)
                retornonaoencontrado.Add("NAOENCONTRADO")
                retornonaoencontrado.Add(cnpjcliente)
                Return retornonaoencontrado
            End If
            Dim livrosRetorno As List(Of String) = New List(Of String)
            For Each row As DataRow In oTabela.Rows

                livrosRetorno.Add(row("codigo").ToString)
                livrosRetorno.Add(row("razaosocial").ToString)
                livrosRetorno.Add(row("logradouro").ToString)
                livrosRetorno.Add(row("numero").ToString)
                livrosRetorno.Add(row("bairro").ToString)
                livrosRetorno.Add(row("municipio").ToString)
                livrosRetorno.Add(row("cep").ToString)
                livrosRetorno.Add(row("estado").ToString)
                livrosRetorno.Add(row("cnpj").ToString)
                livrosRetorno.Add(row("ie").ToString)

                ' A missing or placeholder-only telephone is replaced. After removing "-", "(" and
                ' ")" and trimming, an empty result selects "(00)00000-0000". "( ) -" reduces to
                ' "" and is replaced, as is a NULL tel, which ToString gives as "". "(11)" reduces
                ' to "11" and is kept.
                Dim retelefone As String = row("tel").ToString
                If retelefone.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then
                    retelefone = "(00)00000-0000"
                End If

                livrosRetorno.Add(retelefone)
                livrosRetorno.Add(row("logradouro1").ToString)
                livrosRetorno.Add(row("numero1").ToString)
                livrosRetorno.Add(row("bairro1").ToString)
                livrosRetorno.Add(row("municipio1").ToString)
                livrosRetorno.Add(row("cep1").ToString)
                livrosRetorno.Add(row("estado1").ToString)
                livrosRetorno.Add(row("codmunicipio1").ToString)
                livrosRetorno.Add(row("codmunicipio").ToString)
                livrosRetorno.Add(row("tipopessoa").ToString)
                livrosRetorno.Add(row("im").ToString)
                livrosRetorno.Add(row("operacao").ToString)
                livrosRetorno.Add(row("complemento").ToString)
                livrosRetorno.Add(row("email").ToString)
                livrosRetorno.Add(row("codpais").ToString)
                livrosRetorno.Add(row("pais").ToString)
                livrosRetorno.Add(row("fantasia").ToString)
                livrosRetorno.Add(row("email").ToString)


                ' Returning inside the loop ends it at the first row, so other rows with the same
                ' cnpj are not read. Without an ORDER BY, which row comes first is up to the
                ' database.
                Return livrosRetorno


            Next
            Dim retornonaoencontrado0 As List(Of String) = New List(Of String)
            retornonaoencontrado0.Add("NAOENCONTRADO")
            retornonaoencontrado0.Add(cnpjcliente)
            Return retornonaoencontrado0

        Catch ex As Exception
            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO")
            retornodadoscliente.Add(Err.Description)
            retornodadoscliente.Add(Err.Number)
            Return retornodadoscliente
        End Try

    End Function
    ''' <summary>
    ''' Same cnpj lookup and the same NAOENCONTRADO and ERRO replies as Retornadadosclientesviacnpj.
    ''' It returns the first matching row as the 53 strings of Retornadadosclientes, in the same
    ''' order, so both lists can be read with the same positions.
    ''' </summary>
    Public Function Retornadadosclientesviacnpjcompleto(ByVal cnpjcliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim connection As SqlConnection = New SqlConnection(strConexao)
            Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
            Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

            Dim oTabela As DataTable = New DataTable
            Dim dSet As DataSet = New DataSet
            Me.strInstrucao = "SELECT * FROM clientes where cnpj = @cnpj"

            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                command1.Parameters.AddWithValue("@cnpj", cnpjcliente)

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@cnpj", cnpjcliente)

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            If oTabela.Rows.Count = 0 Then
                Dim retornonaoencontrado As List(Of String) = New List(Of String)
                retornonaoencontrado.Add("NAOENCONTRADO")
                retornonaoencontrado.Add(cnpjcliente)
                Return retornonaoencontrado
            End If
            Dim livrosRetorno As List(Of String) = New List(Of String)
            For Each row As DataRow In oTabela.Rows

                livrosRetorno.Add(row("codigo").ToString)
                livrosRetorno.Add(row("datacadastro").ToString)
                livrosRetorno.Add(row("razaosocial").ToString)
                livrosRetorno.Add(row("tipopessoa").ToString)
                ' ativo is passed as the driver's text for the column, without the "1"/"0"
                ' normalization used for the active-client list.
                livrosRetorno.Add(row("ativo").ToString)
                livrosRetorno.Add(row("fantasia").ToString)
                livrosRetorno.Add(row("ie").ToString)
                livrosRetorno.Add(row("im").ToString)
                livrosRetorno.Add(row("cnpj").ToString)
                livrosRetorno.Add(row("responsavel").ToString)
                livrosRetorno.Add(row("codexterno").ToString)
                livrosRetorno.Add(row("cep").ToString)
                livrosRetorno.Add(row("estado").ToString)
                livrosRetorno.Add(row("logradouro").ToString)
                livrosRetorno.Add(row("numero").ToString)
                livrosRetorno.Add(row("complemento").ToString)
                livrosRetorno.Add(row("bairro").ToString)
                livrosRetorno.Add(row("municipio").ToString)
                livrosRetorno.Add(row("codmunicipio").ToString)
                livrosRetorno.Add(row("cep1").ToString)
                livrosRetorno.Add(row("estado1").ToString)
                livrosRetorno.Add(row("logradouro1").ToString)
                livrosRetorno.Add(row("numero1").ToString)
                livrosRetorno.Add(row("complemento1").ToString)
                livrosRetorno.Add(row("bairro1").ToString)
                livrosRetorno.Add(row("municipio1").ToString)
                livrosRetorno.Add(row("codmunicipio1").ToString)
                livrosRetorno.Add(row("tel3").ToString)
                livrosRetorno.Add(row("tel2").ToString)
                livrosRetorno.Add(row("tel1").ToString)
                ' tel is passed through unchanged here, with no "(00)00000-0000" placeholder for
                ' an empty value.
                livrosRetorno.Add(row("tel").ToString)
                livrosRetorno.Add(row("email2").ToString)
                livrosRetorno.Add(row("email1").ToString)
                livrosRetorno.Add(row("email").ToString)
                livrosRetorno.Add(row("fundacao").ToString)
                livrosRetorno.Add(row("suframa").ToString)
                livrosRetorno.Add(row("pais").ToString)
                livrosRetorno.Add(row("codpais").ToString)
                livrosRetorno.Add(row("banco").ToString)
                livrosRetorno.Add(row("codbanco").ToString)
                livrosRetorno.Add(row("agencia").ToString)
                livrosRetorno.Add(row("conta").ToString)
                livrosRetorno.Add(row("operacao").ToString)
                livrosRetorno.Add(row("limcred").ToString)
                livrosRetorno.Add(row("bloqueado").ToString)
                livrosRetorno.Add(row("acessolivre").ToString)
                livrosRetorno.Add(row("emiterps").ToString)
                livrosRetorno.Add(row("obs").ToString)
                livrosRetorno.Add(row("codempresa").ToString)
                livrosRetorno.Add(row("codrevendedor").ToString)
                livrosRetorno.Add(row("grupo").ToString)
                livrosRetorno.Add(row("site").ToString)
                livrosRetorno.Add(row("impressaodigital").ToString)


                ' Only the first matching row is returned, exactly as in the shorter cnpj lookup.
                Return livrosRetorno


            Next
            Dim retornonaoencontrado0 As List(Of String) = New List(Of String)
            retornonaoencontrado0.Add("NAOENCONTRADO")
            retornonaoencontrado0.Add(cnpjcliente)
            Return retornonaoencontrado0

        Catch ex As Exception
            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO")
            retornodadoscliente.Add(Err.Description)
            retornodadoscliente.Add(Err.Number)
            Return retornodadoscliente
        End Try

    End Function
    ''' <summary>
    ''' Returns the highest codigo in clientes, 0 when the table is empty, and -1 on any failure.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoClientes(ByVal tipobase As Integer, ByVal strConexao As String) As Integer

        Dim oTabela As DataTable = New DataTable
        Dim dSet As DataSet = New DataSet

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Try

            ' MAX over an empty table still yields one row whose value is NULL; that NULL becomes
            ' "" below and leads to the 0 result.
            Me.strInstrucao = "SELECT max(codigo) FROM clientes"

            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()

            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If

            For Each row As DataRow In oTabela.Rows
                ' Only the single row MAX produces is read. For codes 3, 8 and 15 the value is
                ' "15", and the method returns 15.
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next


            ' The text "-1" is converted to the Integer -1 on return. This line is reached only if
            ' the result has no row at all.
            Return "-1"

        Catch ex As Exception

            ' Any error, including a failed open or a value Convert.ToInt32 cannot parse, returns
            ' -1 instead of throwing.
            Return "-1"
        End Try

    End Function
    ''' <summary>
    ''' Returns the distinct municipio names of clients whose estado begins with estadocliente, each
    ''' name once regardless of letter case, in the order first seen. No matching client gives
    ''' "NAOENCONTRADO" and the estado searched for. A failure gives "ERRO", the message and the
    ''' error number.
    ''' </summary>
    Public Function Retornamunicipiosporestado(ByVal estadocliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim connection As SqlConnection = New SqlConnection(strConexao)
            Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
            Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

            Dim oTabela As DataTable = New DataTable
            Dim dSet As DataSet = New DataSet
            Me.strInstrucao = "SELECT * FROM clientes where estado Like @estado"

            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                ' A trailing % makes this a prefix match: "S" gives "S%" and matches every estado
                ' starting with S, and an empty estadocliente gives "%", which matches every
                ' non-NULL estado.
                command1.Parameters.AddWithValue("@estado", estadocliente & "%")

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@estado", estadocliente & "%")

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            If oTabela.Rows.Count = 0 Then
                Dim retornonaoencontrado As List(Of String) = New List(Of String)
                retornonaoencontrado.Add("NAOENCONTRADO")
                retornonaoencontrado.Add(estadocliente)
                Return retornonaoencontrado
            End If
            Dim livrosRetorno As List(Of String) = New List(Of String)
            For Each row As DataRow In oTabela.Rows

                Dim municipio As String = row("municipio").ToString

                ' Duplicates are skipped case-insensitively and the first spelling wins: rows
                ' "Campinas", "CAMPINAS" and "Santos" yield "Campinas" and "Santos". Each check
                ' scans the whole list, so the work grows with the square of the number of
                ' distinct names.
                If verificasejaexistenalista(livrosRetorno, municipio) = False Then
                    livrosRetorno.Add(row("municipio").ToString)
                End If
            Next

            Return livrosRetorno

        Catch ex As Exception
            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO")
            retornodadoscliente.Add(Err.Description)
            retornodadoscliente.Add(Err.Number)
            Return retornodadoscliente
        End Try

    End Function
    ''' <summary>
    ''' Reports whether municipio is already in lista, comparing both sides after UCase. An empty
    ''' list returns False at once, because the loop runs from 0 to -1.
    ''' </summary>
    Private Function verificasejaexistenalista(lista As List(Of String), municipio As String) As Boolean
        For contalista = 0 To lista.Count - 1
            If UCase(lista.Item(contalista)) = UCase(municipio) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Lists every client whose estado starts with the first two characters of estadocliente and
    ''' whose municipio equals municipiocliente. Each client gives 28 strings in the layout of
    ''' Retornadadosclientesviacnpj, telephone placeholder included, and all matching rows are kept.
    ''' No match gives "NAOENCONTRADO" and the estado and municipio joined by a space.
    ''' </summary>
    Public Function Retornadadosclientesviaestadoemuniciio(ByVal estadocliente As String, municipiocliente As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim connection As SqlConnection = New SqlConnection(strConexao)
            Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
            Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

            Dim oTabela As DataTable = New DataTable
            Dim dSet As DataSet = New DataSet
            Me.strInstrucao = "SELECT * FROM clientes where estado LIKE @estado AND municipio = @municipio"

            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                ' Mid keeps at most two characters before % is added: "SPX" searches "SP%", "S"
                ' searches "S%". municipio is compared with =, so letter case follows the
                ' database's collation.
                command1.Parameters.AddWithValue("@estado", Mid(estadocliente, 1, 2) & "%")
                command1.Parameters.AddWithValue("@municipio", municipiocliente)

                connection1.Open()
                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)
                connection1.Close()
            Else

                command.CommandText = Me.strInstrucao
                command.Connection = connection
                command.Parameters.AddWithValue("@estado", Mid(estadocliente, 1, 2) & "%")
                command.Parameters.AddWithValue("@municipio", municipiocliente)

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            If oTabela.Rows.Count = 0 Then
                Dim retornonaoencontrado As List(Of String) = New List(Of String)
                retornonaoencontrado.Add("NAOENCONTRADO")
                retornonaoencontrado.Add(estadocliente & " " & municipiocliente)
                Return retornonaoencontrado
            End If
            Dim livrosRetorno As List(Of String) = New List(Of String)
            ' Each row adds 28 entries, so three matching clients give 84, with the second client
            ' starting at index 28.
            For Each row As DataRow In oTabela.Rows

                livrosRetorno.Add(row("codigo").ToString)
                livrosRetorno.Add(row("razaosocial").ToString)
                livrosRetorno.Add(row("logradouro").ToString)
                livrosRetorno.Add(row("numero").ToString)
                livrosRetorno.Add(row("bairro").ToString)
                livrosRetorno.Add(row("municipio").ToString)
                livrosRetorno.Add(row("cep").ToString)
                livrosRetorno.Add(row("estado").ToString)
                livrosRetorno.Add(row("cnpj").ToString)
                livrosRetorno.Add(row("ie").ToString)


                ' Same telephone rule as the cnpj lookup: a value that is empty or made only of
                ' "-", "(", ")" and spaces becomes "(00)00000-0000".
                Dim retelefone As String = row("tel").ToString
                If retelefone.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then
                    retelefone = "(00)00000-0000"
                End If

                livrosRetorno.Add(retelefone)
                livrosRetorno.Add(row("logradouro1").ToString)
                livrosRetorno.Add(row("numero1").ToString)
                livrosRetorno.Add(row("bairro1").ToString)
                livrosRetorno.Add(row("municipio1").ToString)
                livrosRetorno.Add(row("cep1").ToString)
                livrosRetorno.Add(row("estado1").ToString)
                livrosRetorno.Add(row("codmunicipio1").ToString)
                livrosRetorno.Add(row("codmunicipio").ToString)
                livrosRetorno.Add(row("tipopessoa").ToString)
                livrosRetorno.Add(row("im").ToString)
                livrosRetorno.Add(row("operacao").ToString)
                livrosRetorno.Add(row("complemento").ToString)
                livrosRetorno.Add(row("email").ToString)
                livrosRetorno.Add(row("codpais").ToString)
                livrosRetorno.Add(row("pais").ToString)
                livrosRetorno.Add(row("fantasia").ToString)
                livrosRetorno.Add(row("email").ToString)


            Next
            Return livrosRetorno

        Catch ex As Exception
            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO")
            retornodadoscliente.Add(Err.Description)
            retornodadoscliente.Add(Err.Number)
            Return retornodadoscliente
        End Try

    End Function
    ''' <summary>
    ''' Returns every codigo as text padded to at least eight digits. No rows give the single entry
    ''' "NAOENCONTRADO". A failure gives one entry joining "ERRO", the error number, " - " and the
    ''' message, instead of the separate entries other methods use.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosclientes(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim oTabela As DataTable = New DataTable
        Dim dSet As DataSet = New DataSet

        Dim connection As SqlConnection = New SqlConnection(strConexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strConexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Try


            Me.strInstrucao = "SELECT codigo FROM clientes"

            If tipobase = "2" Then

                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1

                connection1.Open()

                Dim adapter As MySqlDataAdapter = New MySqlDataAdapter(command1)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection1.Close()
            Else
                command.CommandText = Me.strInstrucao
                command.Connection = connection

                connection.Open()

                Dim adapter As SqlDataAdapter = New SqlDataAdapter(command)
                adapter.Fill(dSet)
                oTabela = dSet.Tables(0)

                connection.Close()

            End If
            If oTabela.Rows.Count = 0 Then
                Dim retornonaoencontrado As List(Of String) = New List(Of String)
                retornonaoencontrado.Add("NAOENCONTRADO")

                Return retornonaoencontrado
            End If
            Dim livrosRetorno As List(Of String) = New List(Of String)
            For Each row As DataRow In oTabela.Rows
                Dim codigocliente As String = row("codigo").ToString

                ' Int takes the whole-number part and Format pads with leading zeros: 42 becomes
                ' "00000042", while a nine-digit code such as 123456789 keeps all nine digits.
                livrosRetorno.Add(Format(Int(codigocliente), "0000000#"))

            Next

            Return livrosRetorno

        Catch ex As Exception

            Dim retornodadoscliente As List(Of String) = New List(Of String)
            retornodadoscliente.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return retornodadoscliente


        End Try

    End Function
    ''' <summary>
    ''' Sets only the impressaodigital column of the client with the given code. Returns "1" when
    ''' the statement runs, otherwise "ERRO: Atualizando Impressão Digital Cliente: " plus up to 100
    ''' characters of the error text.
    ''' </summary>
    Public Function AlteraimpressaoDigitalcliente(ByVal codigocliente As String, ByVal impressaodigital As String, ByVal tipobase As String, ByVal strconexao As String) As String

        Dim connection As SqlConnection = New SqlConnection(strconexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strconexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        ' A clientesObj only carries the two values. Its codigo is an Integer, so codigocliente is
        ' converted on the next line, before the Try, and text that is not a number raises an
        ' exception to the caller instead of producing an ERRO string.
        Dim clientes As clientesObj = New clientesObj

        clientes.codigo = codigocliente
        clientes.impressaodigital = impressaodigital

        Try

            Me.strInstrucao = "UPDATE clientes SET impressaodigital = @impressaodigital  Where codigo = @codigo"
            ' tipobase is a String in this method, so the comparison is textual: only exactly "2"
            ' picks MySQL, while "02" or " 2" go to SQL Server.
            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                command1.Parameters.AddWithValue("@codigo", clientes.codigo)
                command1.Parameters.AddWithValue("@impressaodigital", clientes.impressaodigital)
                connection1.Open()
                command1.ExecuteNonQuery()
                connection1.Close()
                Return "1"
            End If

            command.CommandText = Me.strInstrucao
            command.Connection = connection
            command.Parameters.AddWithValue("@codigo", clientes.codigo)
            command.Parameters.AddWithValue("@impressaodigital", clientes.impressaodigital)

            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Return "1"

        Catch ex As Exception
            Dim ErrorMsg As String = Err.Description
            Return "ERRO: Atualizando Impressão Digital Cliente: " & Mid(ErrorMsg, 1, 100)
        End Try


    End Function
    ''' <summary>
    ''' Sets only the ativo column for the given code. Returns "1" or "ERRO: Alterando Status de
    ''' Cadastro do Cliente: " with up to 100 characters of the error text.
    ''' </summary>
    Public Function AlteraStatusCadastrocliente(ByVal codigocliente As String, ByVal ativo As Integer, ByVal tipobase As String, ByVal strconexao As String) As String

        Dim connection As SqlConnection = New SqlConnection(strconexao)
        Dim command As SqlCommand = New SqlCommand(Me.strInstrucao, connection)

        Dim connection1 As MySqlConnection = New MySqlConnection(strconexao)
        Dim command1 As MySqlCommand = New MySqlCommand(Me.strInstrucao, connection1)

        Dim clientes As clientesObj = New clientesObj

        clientes.codigo = codigocliente
        ' ativo is an Integer stored into a Boolean field: 0 becomes False and any other value,
        ' such as 1, 2 or -1, becomes True, so the database receives a boolean. The code
        ' conversion on the line above also runs outside the Try.
        clientes.ativo = ativo

        Try

            Me.strInstrucao = "UPDATE clientes SET ativo = @ativo  Where codigo = @codigo"
            ' Same textual rule as the fingerprint update: only the string "2" selects MySQL.
            If tipobase = "2" Then
                command1.CommandText = Me.strInstrucao
                command1.Connection = connection1
                command1.Parameters.AddWithValue("@codigo", clientes.codigo)
                command1.Parameters.AddWithValue("@ativo", clientes.ativo)
                connection1.Open()
                command1.ExecuteNonQuery()
                connection1.Close()
                Return "1"
            End If

            command.CommandText = Me.strInstrucao
            command.Connection = connection
            command.Parameters.AddWithValue("@codigo", clientes.codigo)
            command.Parameters.AddWithValue("@ativo", clientes.ativo)

            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Return "1"

        Catch ex As Exception
            Dim ErrorMsg As String = Err.Description
            Return "ERRO: Alterando Status de Cadastro do Cliente: " & Mid(ErrorMsg, 1, 100)
        End Try


    End Function


    ''' <summary>
    ''' Record passed to Gravarclientes and Atualizarclientes, with one public field for each of the
    ''' 53 values those statements bind. The INSERT depends on the table's column order, not on the
    ''' order of these fields.
    ''' </summary>
    Public Class clientesObj

        Public codigo As Integer
        Public razaosocial As String
        Public cnpj As String
        Public datacadastro As String
        ''' <summary>
        ''' tipopessoa, ativo, bloqueado, emiterps and acessolivre are Booleans and are bound to the
        ''' statements as boolean values.
        ''' </summary>
        Public tipopessoa As Boolean
        Public ativo As Boolean
        Public fantasia As String
        Public ie As String
        Public im As String
        Public responsavel As String
        Public codexterno As String
        Public cep As String
        Public estado As String
        Public logradouro As String
        Public numero As String
        Public complemento As String
        Public bairro As String
        Public municipio As String
        Public codmunicipio As String
        Public cep1 As String
        Public estado1 As String
        Public logradouro1 As String
        Public numero1 As String
        Public complemento1 As String
        Public bairro1 As String
        Public municipio1 As String
        Public codmunicipio1 As String
        Public tel3 As String
        Public tel2 As String
        Public tel1 As String
        Public tel As String
        Public email2 As String
        Public email1 As String
        Public email As String
        Public fundacao As String
        Public suframa As String
        Public pais As String
        Public codpais As String
        Public banco As String
        Public codbanco As String
        Public agencia As String
        Public conta As String
        Public operacao As String
        ''' <summary>
        ''' limcred is held as text and bound as a string parameter, so any conversion to the
        ''' column's type is done by the database.
        ''' </summary>
        Public limcred As String
        Public bloqueado As Boolean



        Public obs As String
        Public emiterps As Boolean
        Public codempresa As String
        Public codrevendedor As String
        Public grupo As String
        Public site As String
        Public acessolivre As Boolean
        Public impressaodigital As String
        ''' <summary>
        ''' Defaults for a new client: an empty string for every text field, codigo 0, ativo and
        ''' emiterps True, tipopessoa, bloqueado and acessolivre False, and codempresa "1". Saving a
        ''' fresh object without setting codigo inserts code 0.
        ''' </summary>
        Public Sub New()

            Me.codigo = 0
            Me.razaosocial = String.Empty
            Me.cnpj = String.Empty
            Me.datacadastro = String.Empty
            Me.tipopessoa = False
            ' ativo starts True, so a record saved without touching it is stored as active.
            Me.ativo = True
            Me.fantasia = String.Empty
            Me.ie = String.Empty
            Me.im = String.Empty
            Me.responsavel = String.Empty
            Me.codexterno = String.Empty
            Me.cep = String.Empty
            Me.estado = String.Empty
            Me.logradouro = String.Empty
            Me.numero = String.Empty
            Me.complemento = String.Empty
            Me.bairro = String.Empty
            Me.municipio = String.Empty
            Me.codmunicipio = String.Empty
            Me.cep1 = String.Empty
            Me.estado1 = String.Empty
            Me.logradouro1 = String.Empty
            Me.numero1 = String.Empty
            Me.complemento1 = String.Empty
            Me.bairro1 = String.Empty
            Me.municipio1 = String.Empty
            Me.codmunicipio1 = String.Empty
            Me.tel3 = String.Empty
            Me.tel2 = String.Empty
            Me.tel1 = String.Empty
            Me.tel = String.Empty
            Me.email2 = String.Empty
            Me.email1 = String.Empty
            Me.email = String.Empty
            Me.fundacao = String.Empty
            Me.suframa = String.Empty
            Me.pais = String.Empty
            Me.codpais = String.Empty
            Me.banco = String.Empty
            Me.codbanco = String.Empty
            Me.agencia = String.Empty
            Me.conta = String.Empty
            Me.operacao = String.Empty
            Me.limcred = String.Empty
            Me.bloqueado = False
            Me.obs = String.Empty
            Me.emiterps = True
            ' codempresa defaults to the text "1" rather than empty, so new records carry that
            ' value unless the caller overwrites it.
            Me.codempresa = "1"
            Me.codrevendedor = String.Empty
            Me.grupo = String.Empty
            Me.site = String.Empty
            Me.acessolivre = False
            Me.impressaodigital = String.Empty
        End Sub

    End Class


End Class
