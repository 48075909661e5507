Imports System.Data.SqlClient
Imports MySqlConnector

''' <summary>
''' Data access for the produtos table. Every public method takes tipobase and a connection string:
''' tipobase 2 runs against MySQL, and any other value runs against SQL Server. Each method builds
''' both connection objects but opens only the one for the chosen database.
''' </summary>
Public Class Dadosprodutos

    ''' <summary>
    ''' One product row. Fields named after produtos columns are bound one-to-one by the insert and
    ''' update methods. Numeric-looking values such as valor, peso and qtdminima are kept as strings
    ''' and sent to the database as text.
    ''' </summary>
    Public Class produtosObj

        ''' <summary>
        ''' Key of the row. Atualizarprodutos uses it only in its WHERE clause, Gravarprodutos
        ''' writes it as the new row's key, and an object whose codigo was never set targets the row
        ''' with codigo 0.
        ''' </summary>
        Public codigo As Integer
        ''' <summary>
        ''' Passed to the database as the text held here. How it is stored depends on the database's
        ''' conversion from text to that column's type, so callers must supply it in a form the
        ''' database accepts.
        ''' </summary>
        Public datacadastro As String
        Public nome As String
        ''' <summary>
        ''' valor, valorcusto, margemlucro and the other string amounts reach the database as text
        ''' parameters. Retornadadosprodutos later reads them back through ToString, so a stored
        ''' decimal returns formatted by the current culture.
        ''' </summary>
        Public valor As String
        Public codigodebarras As String
        Public grupo As String
        ''' <summary>
        ''' Bound straight from this Boolean by the insert and update. On the way back, the 44-entry
        ''' readers fold the stored value to "1" or "0", so callers write a Boolean but read text.
        ''' </summary>
        Public ativo As Boolean
        ''' <summary>
        ''' tributacao, iat and ippt are the only Integer fields besides codigo. AddWithValue binds
        ''' them as numbers rather than text.
        ''' </summary>
        Public tributacao As Integer
        Public aliquota As String
        Public iat As Integer
        Public ippt As Integer
        Public tipoitem As String
        Public codserv As String
        Public codex As String
        Public mercosul As String
        Public genero As String
        Public situacao As String
        Public cfopdentro As String
        Public cfopfora As String
        Public unidademedida As String
        Public codfornecedor As String
        Public qtdminima As String
        Public gerapedido As Boolean
        Public qtdpedido As String
        Public setor As String
        Public area As String
        Public solicitatamanho As Boolean
        Public valorcusto As String
        Public fabricante As String
        Public modelo As String
        Public margemlucro As String
        Public cor As String
        Public garantia As String
        Public ipi As String
        Public tributavel As Boolean
        Public tabelaA As String
        Public obs As String
        Public origem As String
        Public vendeonline As Boolean
        Public peso As String
        Public comprimento As String
        Public largura As String
        Public altura As String
        Public codexterno As String
        ''' <summary>
        ''' CEST is the last placeholder in the positional INSERT, so it must line up with the
        ''' table's last column. It is also the last entry of each block returned by the 44-entry
        ''' readers.
        ''' </summary>
        Public CEST As String

        ''' <summary>
        ''' Strings start empty rather than Nothing. SqlClient treats a parameter whose value is
        ''' Nothing as not supplied, and the statement then fails. The flags ativo, solicitatamanho,
        ''' tributavel and vendeonline default to True, and gerapedido defaults to False.
        ''' </summary>
        Public Sub New()

            codigo = 0
            datacadastro = String.Empty
            nome = String.Empty
            valor = String.Empty
            codigodebarras = String.Empty
            grupo = String.Empty
            ativo = True
            tributacao = 0
            aliquota = String.Empty
            iat = 0
            ippt = 0
            tipoitem = String.Empty
            codserv = String.Empty
            codex = String.Empty
            mercosul = String.Empty
            genero = String.Empty
            situacao = String.Empty
            cfopdentro = String.Empty
            cfopfora = String.Empty
            unidademedida = String.Empty
            codfornecedor = String.Empty
            qtdminima = String.Empty
            gerapedido = False
            qtdpedido = String.Empty
            setor = String.Empty
            area = String.Empty
            solicitatamanho = True
            valorcusto = String.Empty
            fabricante = String.Empty
            modelo = String.Empty
            margemlucro = String.Empty
            cor = String.Empty
            garantia = String.Empty
            ipi = String.Empty
            tributavel = True
            tabelaA = String.Empty
            obs = String.Empty
            origem = String.Empty
            vendeonline = True
            peso = String.Empty
            comprimento = String.Empty
            largura = String.Empty
            altura = String.Empty
            codexterno = String.Empty
            CEST = String.Empty

        End Sub

    End Class

    ''' <summary>
    ''' Each method overwrites this with its own statement before running it. After a call it holds
    ''' the last statement built, except in Retornadadosprodutosviatexto, which uses a local string.
    ''' </summary>
    Public strInstrucao As String

    ''' <summary>
    ''' Runs once per instance. The field it clears is shared by every method of the same instance.
    ''' </summary>
    Sub New()

        ' Starting empty means the commands built at the top of the first call get empty text.
        ' That text is never run, because each method sets CommandText after it builds its own
        ' statement.
        strInstrucao = String.Empty

    End Sub

    ''' <summary>
    ''' Overwrites every column of the row whose codigo matches produtos.codigo. Returns "1" when
    ''' the statement runs, even if no row matched. Otherwise it returns "ERRO: " followed by at
    ''' most 100 characters of the error message.
    ''' </summary>
    Public Function Atualizarprodutos(ByVal produtos As produtosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        ' Only one of the two connections is created here. The other variable stays Nothing, and
        ' that is why the Finally block below tests each one before closing it.
        Dim conexao As SqlConnection = If(tipobase = 2, Nothing, New SqlConnection(strConexao))
        ' Built with whatever statement the previous call left in strInstrucao. The branch below
        ' replaces CommandText once the UPDATE text exists, so the old statement is never
        ' executed.
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As MySqlConnection = If(tipobase = 2, New MySqlConnection(strConexao), Nothing)
        ' When tipobase is not 2, this command has a Nothing connection and is never executed.
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Dim status As String

        Try
            Dim nativo As Integer

            If produtos.ativo = True Then
                nativo = 0

            Else
                nativo = 1
            End If

            ' Every column in the class is written, so a field left at its default overwrites the
            ' stored value. Placeholder names must match the AddWithValue names below; order does
            ' not matter because parameters bind by name.
            strInstrucao = "UPDATE produtos SET datacadastro = @datacadastro , nome = @nome , valor = @valor, " &
                         " codigodebarras = @codigodebarras, grupo = @grupo,   ativo = @ativo, tributacao = @tributacao , " &
                         " aliquota = @aliquota, iat = @iat, ippt = @ippt , tipoitem = @tipoitem  , codserv = @codserv , codex = @codex , " &
                         "mercosul = @mercosul , genero = @genero  , situacao = @situacao, cfopdentro = @cfopdentro , cfopfora = @cfopfora, " &
                         "unidademedida = @unidademedida , codfornecedor = @codfornecedor, " &
                         " qtdminima = @qtdminima , gerapedido = @gerapedido, qtdpedido = @qtdpedido, setor = @setor,  " &
                         " area = @area, solicitatamanho = @solicitatamanho, valorcusto = @valorcusto,   " &
                         " fabricante= @fabricante, modelo = @modelo, margemlucro  = @margemlucro, " &
                         "  cor = @cor,  garantia = @garantia, ipi = @ipi, tributavel = @tributavel  ,  " &
                         " tabelaA = @tabelaA , obs = @obs , origem = @origem,   " &
                         " vendeonline  = @vendeonline , peso = @peso, comprimento = @comprimento , largura = @largura , altura = @altura ," &
                         " codexterno = @codexterno, CEST = @CEST  " &
                         " Where codigo = @codigo"

            ' tipobase 2 selects the MySQL branch; the two branches bind the same parameters.
            If tipobase = "2" Then
                ' MySqlConnector accepts the same @name placeholders as SqlClient, so one
                ' statement text serves both branches.
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                'Mysql - Define parâmetros do comando
                comandoMysql.Parameters.AddWithValue("@codigo", produtos.codigo)
                ' AddWithValue infers each parameter's type from the .NET value. Strings go as
                ' text, Integers as integers and Booleans as booleans, and the database converts
                ' each one to its column type.
                comandoMysql.Parameters.AddWithValue("@datacadastro", produtos.datacadastro)
                comandoMysql.Parameters.AddWithValue("@nome", produtos.nome)
                comandoMysql.Parameters.AddWithValue("@valor", produtos.valor)
                comandoMysql.Parameters.AddWithValue("@codigodebarras", produtos.codigodebarras)
                comandoMysql.Parameters.AddWithValue("@grupo", produtos.grupo)
                ' ativo is bound as the Boolean itself.
                comandoMysql.Parameters.AddWithValue("@ativo", produtos.ativo)
                comandoMysql.Parameters.AddWithValue("@tributacao", produtos.tributacao)
                comandoMysql.Parameters.AddWithValue("@aliquota", produtos.aliquota)
                comandoMysql.Parameters.AddWithValue("@iat", produtos.iat)
                comandoMysql.Parameters.AddWithValue("@ippt", produtos.ippt)
                comandoMysql.Parameters.AddWithValue("@tipoitem", produtos.tipoitem)
                comandoMysql.Parameters.AddWithValue("@codserv", produtos.codserv)
                comandoMysql.Parameters.AddWithValue("@codex", produtos.codex)
                comandoMysql.Parameters.AddWithValue("@mercosul", produtos.mercosul)
                comandoMysql.Parameters.AddWithValue("@genero", produtos.genero)
                comandoMysql.Parameters.AddWithValue("@situacao", produtos.situacao)
                comandoMysql.Parameters.AddWithValue("@cfopdentro", produtos.cfopdentro)
                comandoMysql.Parameters.AddWithValue("@cfopfora", produtos.cfopfora)
                comandoMysql.Parameters.AddWithValue("@unidademedida", produtos.unidademedida)
                comandoMysql.Parameters.AddWithValue("@codfornecedor", produtos.codfornecedor)
                comandoMysql.Parameters.AddWithValue("@qtdminima", produtos.qtdminima)
                comandoMysql.Parameters.AddWithValue("@gerapedido", produtos.gerapedido)
                comandoMysql.Parameters.AddWithValue("@qtdpedido", produtos.qtdpedido)
                comandoMysql.Parameters.AddWithValue("@setor", produtos.setor)
                comandoMysql.Parameters.AddWithValue("@area", produtos.area)
                comandoMysql.Parameters.AddWithValue("@solicitatamanho", produtos.solicitatamanho)
                comandoMysql.Parameters.AddWithValue("@valorcusto", produtos.valorcusto)
                comandoMysql.Parameters.AddWithValue("@fabricante", produtos.fabricante)
                comandoMysql.Parameters.AddWithValue("@modelo", produtos.modelo)
                comandoMysql.Parameters.AddWithValue("@margemlucro", produtos.margemlucro)
                comandoMysql.Parameters.AddWithValue("@cor", produtos.cor)
                comandoMysql.Parameters.AddWithValue("@garantia", produtos.garantia)
                comandoMysql.Parameters.AddWithValue("@ipi", produtos.ipi)
                comandoMysql.Parameters.AddWithValue("@tributavel", produtos.tributavel)
                comandoMysql.Parameters.AddWithValue("@tabelaA", produtos.tabelaA)
                comandoMysql.Parameters.AddWithValue("@obs", produtos.obs)
                comandoMysql.Parameters.AddWithValue("@origem", produtos.origem)
                comandoMysql.Parameters.AddWithValue("@vendeonline", produtos.vendeonline)
                comandoMysql.Parameters.AddWithValue("@peso", produtos.peso)
                comandoMysql.Parameters.AddWithValue("@comprimento", produtos.comprimento)
                comandoMysql.Parameters.AddWithValue("@largura", produtos.largura)
                comandoMysql.Parameters.AddWithValue("@altura", produtos.altura)

                comandoMysql.Parameters.AddWithValue("@codexterno", produtos.codexterno)
                comandoMysql.Parameters.AddWithValue("@CEST", produtos.CEST)
                ' The connection stays open only for the single ExecuteNonQuery. The affected-row
                ' count it returns is discarded, which is why a codigo that matches no row still
                ' gives "1".
                conexaoMysql.Open()
                comandoMysql.ExecuteNonQuery()
                conexaoMysql.Close()
                ' status is set only after the statement runs. Any exception before this line
                ' skips it, and the Catch sets the error text instead.
                status = "1"
            Else
                ' Mirrors the MySQL branch. A new column must be added to the SET list and to both
                ' parameter lists.
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                ' SqlClient binds by name, so @codigo can be added first even though it appears
                ' last in the statement.
                comando.Parameters.AddWithValue("@codigo", produtos.codigo)
                comando.Parameters.AddWithValue("@datacadastro", produtos.datacadastro)
                comando.Parameters.AddWithValue("@nome", produtos.nome)
                comando.Parameters.AddWithValue("@valor", produtos.valor)
                comando.Parameters.AddWithValue("@codigodebarras", produtos.codigodebarras)
                comando.Parameters.AddWithValue("@grupo", produtos.grupo)
                comando.Parameters.AddWithValue("@ativo", produtos.ativo)
                comando.Parameters.AddWithValue("@tributacao", produtos.tributacao)
                comando.Parameters.AddWithValue("@aliquota", produtos.aliquota)
                comando.Parameters.AddWithValue("@iat", produtos.iat)
                comando.Parameters.AddWithValue("@ippt", produtos.ippt)
                comando.Parameters.AddWithValue("@tipoitem", produtos.tipoitem)
                comando.Parameters.AddWithValue("@codserv", produtos.codserv)
                comando.Parameters.AddWithValue("@codex", produtos.codex)
                comando.Parameters.AddWithValue("@mercosul", produtos.mercosul)
                comando.Parameters.AddWithValue("@genero", produtos.genero)
                comando.Parameters.AddWithValue("@situacao", produtos.situacao)
                comando.Parameters.AddWithValue("@cfopdentro", produtos.cfopdentro)
                comando.Parameters.AddWithValue("@cfopfora", produtos.cfopfora)
                comando.Parameters.AddWithValue("@unidademedida", produtos.unidademedida)
                comando.Parameters.AddWithValue("@codfornecedor", produtos.codfornecedor)
                comando.Parameters.AddWithValue("@qtdminima", produtos.qtdminima)
                comando.Parameters.AddWithValue("@gerapedido", produtos.gerapedido)
                comando.Parameters.AddWithValue("@qtdpedido", produtos.qtdpedido)
                comando.Parameters.AddWithValue("@setor", produtos.setor)
                comando.Parameters.AddWithValue("@area", produtos.area)
                comando.Parameters.AddWithValue("@solicitatamanho", produtos.solicitatamanho)
                comando.Parameters.AddWithValue("@valorcusto", produtos.valorcusto)
                comando.Parameters.AddWithValue("@fabricante", produtos.fabricante)
                comando.Parameters.AddWithValue("@modelo", produtos.modelo)
                comando.Parameters.AddWithValue("@margemlucro", produtos.margemlucro)
                comando.Parameters.AddWithValue("@cor", produtos.cor)
                comando.Parameters.AddWithValue("@garantia", produtos.garantia)
                comando.Parameters.AddWithValue("@ipi", produtos.ipi)
                comando.Parameters.AddWithValue("@tributavel", produtos.tributavel)
                comando.Parameters.AddWithValue("@tabelaA", produtos.tabelaA)
                comando.Parameters.AddWithValue("@obs", produtos.obs)
                comando.Parameters.AddWithValue("@origem", produtos.origem)
                comando.Parameters.AddWithValue("@vendeonline", produtos.vendeonline)
                comando.Parameters.AddWithValue("@peso", produtos.peso)
                comando.Parameters.AddWithValue("@comprimento", produtos.comprimento)
                comando.Parameters.AddWithValue("@largura", produtos.largura)
                comando.Parameters.AddWithValue("@altura", produtos.altura)

                comando.Parameters.AddWithValue("@codexterno", produtos.codexterno)
                comando.Parameters.AddWithValue("@CEST", produtos.CEST)
                ' Open fails for a bad connection string or an unreachable server. The Catch
                ' reports that in the same "ERRO" format as an SQL error.
                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
                status = "1"
            End If

        Catch ex As Exception

            ' Mid keeps the first 100 characters, so a 250-character driver message is cut to 100.
            Dim errodescricao As String = Err.Description
            ' Mid returns the whole description when it is shorter than 100 characters, so a
            ' 40-character message is kept in full. Callers tell success from failure by comparing
            ' status with "1".
            status = "ERRO: Atualizando Cliente: " & Mid(errodescricao, 1, 100)

        Finally
            ' After a successful branch these connections are already closed, and closing them
            ' again has no further effect. The IsNot Nothing checks are needed because one of the
            ' two variables is always Nothing.
            If conexaoMysql IsNot Nothing Then conexaoMysql.Close()
            If conexao IsNot Nothing Then conexao.Close()
        End Try

        Return status

    End Function

    ''' <summary>
    ''' Returns codigo and nome for every product in no set order, or Nothing on any failure, so
    ''' callers must check for Nothing before using the table.
    ''' </summary>
    Public Function Consultarprodutos(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable


        ' tipobase is an Integer, so comparing it with "2" converts the text to a number, and
        ' tipobase 2 matches. For tipobase 2 the SQL Server connection gets an empty string and is
        ' never opened. The MySQL connection is always built from strConexao but is opened only
        ' for tipobase 2.
        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try

            ' Only codigo and nome are fetched, so the returned table has exactly these two
            ' columns.
            strInstrucao = "SELECT codigo, nome FROM produtos"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                conexaoMysql.Open()

                ' Fill reuses the already-open connection. Tables(0) is the single result set of
                ' the SELECT.
                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If

            ' The DataTable holds its rows in memory after Fill, so it stays usable after the
            ' connection closes.
            Return dt

        Catch ex As Exception

            Dim errodescricao As String = Err.Description

            ' Both closes run even though at most one connection was opened. Closing a connection
            ' that never opened does nothing.
            conexaoMysql.Close()
            conexao.Close()
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns True whenever the DELETE runs, including when no row has that codigo. False only
    ''' means an exception occurred.
    ''' </summary>
    Public Function Excluirprodutos(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Try

            ' Every row with this codigo is removed. If several rows share it, all of them go in
            ' one statement.
            strInstrucao = "DELETE FROM produtos WHERE codigo = @codigo"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                comandoMysql.Parameters.AddWithValue("@codigo", codigo)
                conexaoMysql.Open()
                comandoMysql.ExecuteNonQuery()
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigo)
                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If

            Return True

        Catch ex As Exception

            ' The caller gets only False, with no message, so the cause of a failure is not passed
            ' on.
            conexaoMysql.Close()
            conexao.Close()
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Removes every product. Connection or SQL errors reach the caller.
    ''' When the method returns, the result is always True.
    ''' </summary>
    Public Function ExcluirTodososprodutos(ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        strInstrucao = "DELETE FROM produtos"

        ' There is no Catch. An exception from Open or ExecuteNonQuery runs the Finally and then
        ' passes to the caller, so Return True is reached only after the DELETE has run.
        Try
            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                conexaoMysql.Open()
                ' Without a WHERE clause, one statement removes every row of produtos.
                comandoMysql.ExecuteNonQuery()
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If
        Finally
            conexaoMysql.Close()
            conexao.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Inserts one new row using the codigo supplied in produtos; no code is generated here.
    ''' Returns "1" on success, or "ERRO: " plus at most 100 characters of the message, for example
    ''' on a duplicate key.
    ''' </summary>
    Public Function Gravarprodutos(ByVal produtos As produtosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim nativo As Integer

        If produtos.ativo = True Then
            nativo = 1

        Else
            nativo = 0
        End If

        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Dim status As String

        Try

            ' Without a column list the values bind by position, so this VALUES order and count
            ' must follow the table's column order exactly. Adding, removing or reordering a table
            ' column changes what each placeholder lands in, or makes the insert fail.
            strInstrucao = "INSERT INTO produtos VALUES(@codigo, @datacadastro ,  @nome , @valor,  @codigodebarras, @grupo, " &
            "@ativo, @tributacao , @aliquota, @iat, @ippt , @tipoitem , @codserv , @codex , @mercosul ,  @genero  ,  @situacao, " &
            " @cfopdentro ,  @cfopfora,  @unidademedida ,  @codfornecedor,  @qtdminima ,  @gerapedido,  @qtdpedido,  @setor,  @area, " &
            " @solicitatamanho,  @valorcusto,  @fabricante, @modelo,  @margemlucro, @cor,   @garantia,  @ipi,  @tributavel  , " &
            " @tabelaA , @obs, @origem ,  @vendeonline , @peso, @comprimento , @largura , @altura, @codexterno, @CEST )"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                'Mysql - Define parâmetros do comando
                comandoMysql.Parameters.AddWithValue("@codigo", produtos.codigo)
                ' Each name is matched to its placeholder, but in this INSERT only the position of
                ' the placeholder in VALUES decides which column receives the value.
                comandoMysql.Parameters.AddWithValue("@datacadastro", produtos.datacadastro)
                comandoMysql.Parameters.AddWithValue("@nome", produtos.nome)
                comandoMysql.Parameters.AddWithValue("@valor", produtos.valor)
                comandoMysql.Parameters.AddWithValue("@codigodebarras", produtos.codigodebarras)
                comandoMysql.Parameters.AddWithValue("@grupo", produtos.grupo)
                ' ativo is bound from the object's Boolean, which is True on a freshly constructed
                ' produtosObj.
                comandoMysql.Parameters.AddWithValue("@ativo", produtos.ativo)
                comandoMysql.Parameters.AddWithValue("@tributacao", produtos.tributacao)
                comandoMysql.Parameters.AddWithValue("@aliquota", produtos.aliquota)
                comandoMysql.Parameters.AddWithValue("@iat", produtos.iat)
                comandoMysql.Parameters.AddWithValue("@ippt", produtos.ippt)
                comandoMysql.Parameters.AddWithValue("@tipoitem", produtos.tipoitem)
                comandoMysql.Parameters.AddWithValue("@codserv", produtos.codserv)
                comandoMysql.Parameters.AddWithValue("@codex", produtos.codex)
                comandoMysql.Parameters.AddWithValue("@mercosul", produtos.mercosul)
                comandoMysql.Parameters.AddWithValue("@genero", produtos.genero)
                comandoMysql.Parameters.AddWithValue("@situacao", produtos.situacao)
                comandoMysql.Parameters.AddWithValue("@cfopdentro", produtos.cfopdentro)
                comandoMysql.Parameters.AddWithValue("@cfopfora", produtos.cfopfora)
                comandoMysql.Parameters.AddWithValue("@unidademedida", produtos.unidademedida)
                comandoMysql.Parameters.AddWithValue("@codfornecedor", produtos.codfornecedor)
                comandoMysql.Parameters.AddWithValue("@qtdminima", produtos.qtdminima)
                comandoMysql.Parameters.AddWithValue("@gerapedido", produtos.gerapedido)
                comandoMysql.Parameters.AddWithValue("@qtdpedido", produtos.qtdpedido)
                comandoMysql.Parameters.AddWithValue("@setor", produtos.setor)
                comandoMysql.Parameters.AddWithValue("@area", produtos.area)
                comandoMysql.Parameters.AddWithValue("@solicitatamanho", produtos.solicitatamanho)
                comandoMysql.Parameters.AddWithValue("@valorcusto", produtos.valorcusto)
                comandoMysql.Parameters.AddWithValue("@fabricante", produtos.fabricante)
                comandoMysql.Parameters.AddWithValue("@modelo", produtos.modelo)
                comandoMysql.Parameters.AddWithValue("@margemlucro", produtos.margemlucro)
                comandoMysql.Parameters.AddWithValue("@cor", produtos.cor)
                comandoMysql.Parameters.AddWithValue("@garantia", produtos.garantia)
                comandoMysql.Parameters.AddWithValue("@ipi", produtos.ipi)
                comandoMysql.Parameters.AddWithValue("@tributavel", produtos.tributavel)
                comandoMysql.Parameters.AddWithValue("@tabelaA", produtos.tabelaA)
                comandoMysql.Parameters.AddWithValue("@obs", produtos.obs)
                comandoMysql.Parameters.AddWithValue("@origem", produtos.origem)
                comandoMysql.Parameters.AddWithValue("@vendeonline", produtos.vendeonline)
                comandoMysql.Parameters.AddWithValue("@peso", produtos.peso)
                comandoMysql.Parameters.AddWithValue("@comprimento", produtos.comprimento)
                comandoMysql.Parameters.AddWithValue("@largura", produtos.largura)
                comandoMysql.Parameters.AddWithValue("@altura", produtos.altura)

                comandoMysql.Parameters.AddWithValue("@codexterno", produtos.codexterno)
                comandoMysql.Parameters.AddWithValue("@CEST", produtos.CEST)
                conexaoMysql.Open()
                comandoMysql.ExecuteNonQuery()
                conexaoMysql.Close()
                status = "1"
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                ' The same 45 parameters as the MySQL branch. A placeholder added to VALUES must
                ' be bound in both branches.
                comando.Parameters.AddWithValue("@codigo", produtos.codigo)
                comando.Parameters.AddWithValue("@datacadastro", produtos.datacadastro)
                comando.Parameters.AddWithValue("@nome", produtos.nome)
                comando.Parameters.AddWithValue("@valor", produtos.valor)
                comando.Parameters.AddWithValue("@codigodebarras", produtos.codigodebarras)
                comando.Parameters.AddWithValue("@grupo", produtos.grupo)
                comando.Parameters.AddWithValue("@ativo", produtos.ativo)
                comando.Parameters.AddWithValue("@tributacao", produtos.tributacao)
                comando.Parameters.AddWithValue("@aliquota", produtos.aliquota)
                comando.Parameters.AddWithValue("@iat", produtos.iat)
                comando.Parameters.AddWithValue("@ippt", produtos.ippt)
                comando.Parameters.AddWithValue("@tipoitem", produtos.tipoitem)
                comando.Parameters.AddWithValue("@codserv", produtos.codserv)
                comando.Parameters.AddWithValue("@codex", produtos.codex)
                comando.Parameters.AddWithValue("@mercosul", produtos.mercosul)
                comando.Parameters.AddWithValue("@genero", produtos.genero)
                comando.Parameters.AddWithValue("@situacao", produtos.situacao)
                comando.Parameters.AddWithValue("@cfopdentro", produtos.cfopdentro)
                comando.Parameters.AddWithValue("@cfopfora", produtos.cfopfora)
                comando.Parameters.AddWithValue("@unidademedida", produtos.unidademedida)
                comando.Parameters.AddWithValue("@codfornecedor", produtos.codfornecedor)
                comando.Parameters.AddWithValue("@qtdminima", produtos.qtdminima)
                comando.Parameters.AddWithValue("@gerapedido", produtos.gerapedido)
                comando.Parameters.AddWithValue("@qtdpedido", produtos.qtdpedido)
                comando.Parameters.AddWithValue("@setor", produtos.setor)
                comando.Parameters.AddWithValue("@area", produtos.area)
                comando.Parameters.AddWithValue("@solicitatamanho", produtos.solicitatamanho)
                comando.Parameters.AddWithValue("@valorcusto", produtos.valorcusto)
                comando.Parameters.AddWithValue("@fabricante", produtos.fabricante)
                comando.Parameters.AddWithValue("@modelo", produtos.modelo)
                comando.Parameters.AddWithValue("@margemlucro", produtos.margemlucro)
                comando.Parameters.AddWithValue("@cor", produtos.cor)
                comando.Parameters.AddWithValue("@garantia", produtos.garantia)
                comando.Parameters.AddWithValue("@ipi", produtos.ipi)
                comando.Parameters.AddWithValue("@tributavel", produtos.tributavel)
                comando.Parameters.AddWithValue("@tabelaA", produtos.tabelaA)
                comando.Parameters.AddWithValue("@obs", produtos.obs)
                comando.Parameters.AddWithValue("@origem", produtos.origem)
                comando.Parameters.AddWithValue("@vendeonline", produtos.vendeonline)
                comando.Parameters.AddWithValue("@peso", produtos.peso)
                comando.Parameters.AddWithValue("@comprimento", produtos.comprimento)
                comando.Parameters.AddWithValue("@largura", produtos.largura)
                comando.Parameters.AddWithValue("@altura", produtos.altura)

                comando.Parameters.AddWithValue("@codexterno", produtos.codexterno)
                comando.Parameters.AddWithValue("@CEST", produtos.CEST)
                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
                status = "1"
            End If

        Catch ex As Exception

            Dim errodescricao As String = Err.Description
            ' Inside a Catch, Err.Description holds the caught exception's message, and the Mid
            ' cut keeps at most 100 characters of it.
            status = "ERRO: Não foi possível SALVAR usuário! " + Mid(Err.Description, 1, 100)
            ' Connections are closed here only on failure. On success, each branch has already
            ' closed the one it used.
            conexaoMysql.Close()
            conexao.Close()
        End Try

        Return status

    End Function

    ''' <summary>
    ''' Returns "0" when no row has this codigo, "1" when at least one does, and "ERRO: " plus up to
    ''' 100 characters of the message on failure.
    ''' </summary>
    Public Function verificasecodigoprodutosexiste(ByVal codigoprodutos As String, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim status As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Try

            ' Whole rows are fetched, but only their count is used below.
            strInstrucao = "SELECT * FROM produtos where codigo = @codigo"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                ' The code is bound as a string, so the database converts it to compare with
                ' codigo. How text that is not a number compares depends on that database's
                ' conversion rules.
                comandoMysql.Parameters.AddWithValue("@codigo", codigoprodutos)
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigoprodutos)
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If


            ' Returning from inside the Try leaves no connection open, since the branch above
            ' already closed the one it used.
            If dt.Rows.Count = 0 Then
                status = "0"
                Return status
            End If

            ' Any count above zero gives "1". For example, two rows sharing codigo 5 still give
            ' "1".
            status = "1"


        Catch ex As Exception

            Dim errodescricao As String = Err.Description
            status = "ERRO: " + Mid(errodescricao, 1, 100)
            conexaoMysql.Close()
            conexao.Close()
        End Try

        Return status

    End Function

    ''' <summary>
    ''' Returns a flat list with 45 entries per matching row, in the order added below. Callers read
    ''' fields by position, so the order must not change. Several matches give consecutive 45-entry
    ''' blocks, no match gives an empty list, and on failure the first entry is "ERRO".
    ''' </summary>
    Public Function Retornadadosprodutos(ByVal codigoproduto As String, ByVal tipobase As Integer, ByVal strConexao As String, ByVal buscaporbarras As Boolean, ByVal somenteativos As Boolean) As List(Of String)

        ' The connections are declared inside this outer Try, so they are out of scope in its
        ' Catch. That is why the inner Try has its own Finally to close them.
        Try

            Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
            Dim comando As New SqlCommand(strInstrucao, conexao)
            Dim conexaoMysql As New MySqlConnection(strConexao)
            Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)
            Dim dt As New DataTable
            Dim ds As New DataSet
            ' The inner Try has no Catch. An exception runs the Finally first and then reaches the
            ' outer Catch, which builds the error list.
            Try

            ' An empty or non-numeric key drops the filter entirely, and every product is
            ' returned, 45 entries per row.
            If codigoproduto <> "" And IsNumeric(codigoproduto) = True Then

                If buscaporbarras = False Then
                    ' The key is placed inside quotes in the statement text. For codigoproduto
                    ' "15" this builds SELECT * FROM produtos where codigo = '15', and the
                    ' database converts the quoted text for the comparison.
                    strInstrucao = "SELECT * FROM produtos where codigo = '" + codigoproduto + "' "

                Else
                    ' The whole branch is gated by IsNumeric, so a barcode containing letters
                    ' never reaches this line. It falls into the unfiltered query below instead.
                    strInstrucao = "SELECT * FROM produtos where codigodebarras = '" + codigoproduto + "' "
                End If

                ' The active filter is appended after the key filter, so a matching but inactive
                ' product yields an empty list.
                If somenteativos = True Then
                    ' Keeps rows whose ativo is anything other than zero, which covers both bit
                    ' and integer storage.
                    strInstrucao = strInstrucao + " AND ativo <> '0'"
                End If

            Else
                ' With no usable key, every product row is fetched.
                strInstrucao = "SELECT * FROM produtos "

                ' The ORDER BY nome is added only together with the active filter. Without
                ' somenteativos, rows come in whatever order the database returns them.
                If somenteativos = True Then
                    strInstrucao = strInstrucao + " WHERE ativo <> '0' ORDER BY nome"
                End If
            End If


            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If

            ' The list is created only after the query succeeds. A failure before this line
            ' returns the error list instead of a partial result.
            Dim listaretorno As New List(Of String)

            ' Each row appends 44 entries in a fixed order, and grupo is not among them. For two
            ' matching rows, the first fills indexes 0 to 43 and the second 44 to 87. The nome of
            ' row n sits at 44*n+2.
            For Each row As DataRow In dt.Rows

                ' ToString turns a NULL column into an empty string. Numbers and dates are
                ' formatted by the current culture, so a decimal valor may read "12,5" or "12.5".
                listaretorno.Add(row("codigo").ToString)
                listaretorno.Add(row("datacadastro").ToString)
                listaretorno.Add(row("nome").ToString)
                listaretorno.Add(row("valor").ToString)
                listaretorno.Add(row("codigodebarras").ToString)


                ' Boolean columns come back as "True" from a SQL Server bit and as "1" from a
                ' MySQL integer column, and -1 is what VB's CInt(True) gives. Folding all three to
                ' "1" and anything else to "0" gives callers the same text whichever database is
                ' in use.
                Dim ativo As String = row("ativo").ToString

                If ativo = "True" Or ativo = "1" Or ativo = "-1" Then
                    listaretorno.Add("1")
                Else
                    ' Anything else falls here and is reported as inactive, such as "False", "0",
                    ' or an empty string from NULL.
                    listaretorno.Add("0")

                End If


                listaretorno.Add(row("tributacao").ToString)
                listaretorno.Add(row("aliquota").ToString)
                listaretorno.Add(row("iat").ToString)
                listaretorno.Add(row("ippt").ToString)
                listaretorno.Add(row("tipoitem").ToString)
                listaretorno.Add(row("codserv").ToString)
                listaretorno.Add(row("codex").ToString)

                listaretorno.Add(row("mercosul").ToString)
                listaretorno.Add(row("genero").ToString)
                listaretorno.Add(row("situacao").ToString)
                listaretorno.Add(row("cfopdentro").ToString)

                listaretorno.Add(row("cfopfora").ToString)
                listaretorno.Add(row("unidademedida").ToString)
                listaretorno.Add(row("codfornecedor").ToString)
                listaretorno.Add(row("qtdminima").ToString)
                ' gerapedido, solicitatamanho and vendeonline are folded with the same three-value
                ' test as ativo, each to "1" or "0".
                Dim gerapedido As String = row("gerapedido").ToString

                If gerapedido = "True" Or gerapedido = "1" Or gerapedido = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If


                listaretorno.Add(row("qtdpedido").ToString)
                listaretorno.Add(row("setor").ToString)
                listaretorno.Add(row("area").ToString)

                Dim solicitatamanho As String = row("solicitatamanho").ToString

                If solicitatamanho = "True" Or solicitatamanho = "1" Or solicitatamanho = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If


                listaretorno.Add(row("valorcusto").ToString)
                listaretorno.Add(row("fabricante").ToString)
                listaretorno.Add(row("modelo").ToString)
                listaretorno.Add(row("margemlucro").ToString)

                listaretorno.Add(row("cor").ToString)
                listaretorno.Add(row("garantia").ToString)
                listaretorno.Add(row("ipi").ToString)
                ' tributavel is passed through as read, not folded like the other flags, so this
                ' entry can be "True"/"False" or "1"/"0" depending on the database.
                listaretorno.Add(row("tributavel").ToString)


                listaretorno.Add(row("tabelaA").ToString)
                listaretorno.Add(row("obs").ToString)
                Dim origem As String
                origem = row("origem").ToString
                ' A NULL origem reads as "". The integer 0 assigned here is converted to the
                ' string "0", so callers never get an empty origem.
                If origem = "" Then
                    origem = 0
                End If

                listaretorno.Add(origem)

                Dim vendeonline As String = row("vendeonline").ToString

                If vendeonline = "True" Or vendeonline = "1" Or vendeonline = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If

                listaretorno.Add(row("peso").ToString)
                listaretorno.Add(row("comprimento").ToString)
                listaretorno.Add(row("largura").ToString)
                listaretorno.Add(row("altura").ToString)
                listaretorno.Add(row("codexterno").ToString)
                ' Adding or removing an entry changes the size of every block and moves the start
                ' of each later row, so callers that read by position must change with it.
                listaretorno.Add(row("CEST").ToString)


            Next

            ' This Return runs the Finally below before leaving, so both connections are closed on
            ' success as well.
            Return listaretorno

            Finally
                ' Both closes run whether the method returns normally or an exception passes on to
                ' the outer Catch.
                conexaoMysql.Close()
                conexao.Close()
            End Try
        Catch ex As Exception

            ' The error list is "ERRO", the message, then the error number as text. A real result
            ' never starts with "ERRO", because its first entry is a codigo.
            Dim listamsg As New List(Of String)
            listamsg.Add("ERRO")
            listamsg.Add(Err.Description)
            ' Err.Number is an Integer and is converted to text when added to the string list. The
            ' error list therefore has three entries: "ERRO", the message, and the number.
            listamsg.Add(Err.Number)
            Return listamsg
        End Try

    End Function

    ''' <summary>
    ''' tipobusca picks the column: 0 nome, 1 codigo (exact), 2 codigodebarras, 3 fabricante, 4
    ''' modelo, 5 grupo. Each matching row adds six entries, in the order nome, codigo,
    ''' codigodebarras, fabricante, modelo, grupo.
    ''' </summary>
    Public Function Localizarprodutos(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim objprodutos As New Dadosprodutos
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        ' ls collects the result rows. The early return for a non-numeric code search and the
        ' Catch also use it.
        Dim ls As New List(Of String)

        Try

            ' Wraps the text for a contains-match: "caneta" becomes "%caneta%". Any % or _ typed
            ' by the user also acts as a wildcard, and an empty search matches every row.
            Dim valorbusca As String = "%" & strbusca & "%"

            Select Case tipobusca
                ' Cases 0 and 2 to 5 use LIKE with the wrapped value. For example, searching
                ' codigodebarras for "123" also finds "7891234".
                Case 0
                    strInstrucao = "SELECT * FROM produtos where nome like @busca"
                Case 1

                    ' A code search with non-numeric text returns two entries, "ERRO" and the
                    ' message, without querying.
                    If IsNumeric(strbusca) = False Then
                        ' IsNumeric("") is False, so an empty code search also ends here. "12a"
                        ' ends here too, while "12" goes on to the query.
                        ls.Add("ERRO")
                        ls.Add("Busca por Código deve ser Numérica")
                        Return ls
                    End If
                    ' The text bound as @busca is compared for equality, so "12" finds the product
                    ' with codigo 12. Text such as "12.5" also passes IsNumeric and is left to the
                    ' database's conversion.
                    strInstrucao = "SELECT * FROM produtos where codigo = @busca"
                    ' The code search compares for equality, so the value is used without the
                    ' wildcards.
                    valorbusca = strbusca
                Case 2
                    strInstrucao = "SELECT * FROM produtos where codigodebarras like @busca"
                Case 3
                    strInstrucao = "SELECT * FROM produtos where fabricante like @busca"
                Case 4
                    strInstrucao = "SELECT * FROM produtos where modelo like @busca"
                Case 5
                    strInstrucao = "SELECT *  FROM produtos where grupo like @busca"
            End Select


            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                ' @busca is the only parameter. For a code search it carries the plain text, and
                ' for every other search the %-wrapped text.
                comandoMysql.Parameters.AddWithValue("@busca", valorbusca)
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@busca", valorbusca)
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If


            ' Six entries per row. For three matches the list has 18 entries, and the codigo of
            ' match n (counting from 0) is at 6*n+1.
            For Each row As DataRow In dt.Rows

                ls.Add(row("nome").ToString)
                ls.Add(row("codigo").ToString)
                ls.Add(row("codigodebarras").ToString)
                ls.Add(row("fabricante").ToString)
                ls.Add(row("modelo").ToString)
                ls.Add(row("grupo").ToString)


            Next

            Return ls

        Catch ex As Exception

            ' On failure returns two entries, "ERRO" and the message, as the code search does.
            conexaoMysql.Close()
            conexao.Close()
            ' ls may already hold entries from rows read before the failure, so it is cleared
            ' before the two error entries are added.
            ls.Clear()
            ls.Add("ERRO")
            ls.Add(ex.Message)
            Return ls
        End Try


    End Function

    ''' <summary>
    ''' Returns the number of products, or -1 when the query fails.
    ''' </summary>
    Public Function retornatotalprodutoscadastrados(ByVal tipobase As Integer, ByVal strConexao As String) As Integer

        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Try
            ' COUNT(codigo) counts rows whose codigo is not NULL. It returns one row even for an
            ' empty table, holding 0.
            strInstrucao = "SELECT COUNT(codigo) FROM produtos"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If


            For Each row As DataRow In dt.Rows

                ' An empty string means a NULL value. The loop body returns on the first row, so
                ' only one value is ever read.
                If row.Item(0).ToString = "" Then
                    Return 0
                Else
                    ' The value is converted through its text: "350" gives 350. A count beyond the
                    ' Integer range throws, and the Catch returns -1.
                    Return Convert.ToInt32(row.Item(0).ToString)
                End If

            Next

            ' The string "-1" is converted to the Integer -1 on return. This line is reached only
            ' if the query returned no rows.
            Return "-1"

        Catch ex As Exception

            Dim errodescricao As String = Err.Description & " " & Err.Number
            conexaoMysql.Close()
            conexao.Close()
            ' A real count is never negative, so callers can treat -1 as failure.
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest codigo, 0 when the table is empty (MAX gives NULL there), or -1 on
    ''' failure. For codes 3, 7 and 12 it returns 12.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoprodutos(ByVal tipobase As Integer, ByVal strConexao As String) As Integer

        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strConexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Try
            strInstrucao = "SELECT max(codigo) FROM produtos"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If


            ' Only the first row is read, because the loop body returns on it either way. An empty
            ' text from the NULL that MAX gives becomes 0.
            For Each row As DataRow In dt.Rows

                If row.Item(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row.Item(0).ToString)
                End If

            Next

            ' As in the count method, the text "-1" is returned as the Integer -1.
            Return "-1"

        Catch ex As Exception

            Dim errodescricao As String = Err.Description & " " & Err.Number
            conexaoMysql.Close()
            conexao.Close()
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Returns every codigo as text zero-padded to eight digits. An empty table gives the single
    ''' entry "NAOENCONTRADO", and a failure gives a single entry starting "ERRO" followed by the
    ''' error number and message.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosprodutos(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        ' Uses the same nested layout as Retornadadosprodutos. The inner Finally closes the
        ' connections, and then the outer Catch builds the single error entry.
        Try

            Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
            Dim comando As New SqlCommand(strInstrucao, conexao)
            Dim conexaoMysql As New MySqlConnection(strConexao)
            Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)
            Dim dt As New DataTable
            Dim ds As New DataSet
            Try

            ' There is no ORDER BY, so the codes come back in whatever order the database returns
            ' them and the list may not be sorted.
            strInstrucao = "SELECT codigo FROM produtos"

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If

            ' An empty table gives the marker instead of an empty list, so callers test for
            ' "NAOENCONTRADO" rather than for Count = 0.
            If dt.Rows.Count = 0 Then

                Dim listaretorno2 As New List(Of String)
                listaretorno2.Add("NAOENCONTRADO")
                Return listaretorno2
            End If

            Dim listaretorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                Dim codigo As String
                ' A NULL codigo reads as an empty string. Int cannot convert that and throws,
                ' which abandons the loop and makes the whole result the single error entry.
                codigo = row("codigo").ToString
                ' Format pads codes to at least eight digits: 42 becomes "00000042". A code with
                ' more than eight digits, such as 123456789, is returned in full.
                listaretorno.Add(Format(Int(codigo), "0000000#"))

            Next

            Return listaretorno

            Finally
                conexaoMysql.Close()
                conexao.Close()
            End Try
        Catch ex As Exception

            Dim listaretorno2 As New List(Of String)
            listaretorno2.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return listaretorno2
        End Try

    End Function

    ''' <summary>
    ''' Returns pairs of entries (codigo, impressaodigital) for active products with a non-blank
    ''' impressaodigital. It returns Nothing when the query finds no rows or fails, and an empty
    ''' list when rows exist but none pass the filters.
    ''' </summary>
    Public Function Retornalistaimpressoesativasprodutos(ByVal codempresa As String, ByVal listasetores As List(Of String), ByVal filtrasetor As Boolean, ByVal tipobase As String, ByVal strconexao As String) As List(Of String)

        Dim dt As New DataTable
        Dim ds As New DataSet
        ' Here tipobase is a String, so the comparison with "2" is a plain text test. Values such
        ' as "02" or " 2" select SQL Server.
        Dim conexao As New SqlConnection(If(tipobase = "2", "", strconexao))
        Dim comando As New SqlCommand(strInstrucao, conexao)
        Dim conexaoMysql As New MySqlConnection(strconexao)
        Dim comandoMysql As New MySqlCommand(strInstrucao, conexaoMysql)

        Try

            Dim listaretorno As New List(Of String)

            ' Nothing also compares equal to "" in VB, so a Nothing codempresa lists every
            ' company.
            If codempresa = "" Then
                ' ativo <> '0' keeps only active products, as in the other readers. setor is
                ' fetched only for the optional filter below.
                strInstrucao = "SELECT codigo , impressaodigital, setor FROM produtos WHERE ativo <> '0'"
            Else
                strInstrucao = "SELECT codigo , impressaodigital, setor FROM produtos WHERE ativo <> '0' and codempresa = @codempresa"
            End If

            If tipobase = "2" Then
                comandoMysql.CommandText = strInstrucao
                comandoMysql.Connection = conexaoMysql
                ' The parameter is added in both cases; when codempresa is empty the statement has
                ' no placeholder and the value is ignored.
                comandoMysql.Parameters.AddWithValue("@codempresa", codempresa)
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                ' If() turns a Nothing codempresa into an empty string, so the parameter always
                ' carries a value.
                comando.Parameters.AddWithValue("@codempresa", If(codempresa, String.Empty))
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If


            If dt.Rows.Count = 0 Then Return Nothing


            For Each row As DataRow In dt.Rows

                Dim digital As String = row("impressaodigital").ToString

                If digital.Trim <> "" Then

                    ' Without the setor filter, each kept row adds codigo and then its
                    ' impressaodigital. For three kept rows the list has six entries, with the
                    ' codigos at indexes 0, 2 and 4.
                    If filtrasetor = False Then
                        listaretorno.Add(row("codigo").ToString)
                        listaretorno.Add(digital)
                    Else
                        ' With filtrasetor True, a row is kept only if its setor contains one of
                        ' the filter entries. Rows with a blank setor, and all rows when
                        ' listasetores is empty, are left out.
                        Dim setor As String = row("setor").ToString

                        ' If listasetores is Nothing, Count throws here and the Catch returns
                        ' Nothing. An empty list skips the loop, so the row is not kept.
                        For I = 0 To listasetores.Count - 1

                            Dim setorfiltro As String = listasetores(I)

                            If setor.Trim <> "" Then

                                ' InStr is a substring test, so setor "12" matches the filter "1".
                                ' An empty string in listasetores matches every non-blank setor.
                                ' Exit For keeps a row matching several filters from being added
                                ' more than once.
                                If InStr(setor, setorfiltro) > 0 Then
                                    listaretorno.Add(row("codigo").ToString)
                                    listaretorno.Add(digital)
                                    Exit For
                                End If

                            End If

                        Next

                    End If

                End If

            Next

            Return listaretorno

        Catch ex As Exception

            conexaoMysql.Close()
            conexao.Close()
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same 45-entry-per-row layout and error list as Retornadadosprodutos, for active products
    ''' whose nome contains textoproduto. An empty text matches every active product.
    ''' </summary>
    Public Function Retornadadosprodutosviatexto(ByVal textoproduto As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        ' Kept in a local variable, so strInstrucao is left as the previous call set it.
        Dim strinst As String = "SELECT * FROM produtos WHERE nome LIKE @texto AND ativo <>  '0'"

        ' Same nested Try layout as Retornadadosprodutos. The commands are built with strinst
        ' itself, so the CommandText assignments below set the same text again.
        Try

            Dim conexao As New SqlConnection(If(tipobase = "2", "", strConexao))
            Dim comando As New SqlCommand(strinst, conexao)
            Dim conexaoMysql As New MySqlConnection(strConexao)
            Dim comandoMysql As New MySqlCommand(strinst, conexaoMysql)
            Dim dt As New DataTable
            Dim ds As New DataSet
            Try

            If tipobase = "2" Then
                comandoMysql.CommandText = strinst
                comandoMysql.Connection = conexaoMysql
                ' Wrapped for a contains-match: "lapis" becomes "%lapis%".
                comandoMysql.Parameters.AddWithValue("@texto", "%" & textoproduto & "%")
                conexaoMysql.Open()

                Dim da As New MySqlDataAdapter(comandoMysql)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexaoMysql.Close()
            Else
                comando.CommandText = strinst
                comando.Connection = conexao
                ' The same wrapped text is bound as in the MySQL branch. Any % or _ in
                ' textoproduto acts as a wildcard, and an empty textoproduto becomes "%%", which
                ' matches every nome.
                comando.Parameters.AddWithValue("@texto", "%" & textoproduto & "%")
                conexao.Open()

                Dim da As New SqlDataAdapter(comando)
                da.Fill(ds)
                dt = ds.Tables(0)
                conexao.Close()
            End If

            Dim listaretorno As New List(Of String)

            ' The statement has no ORDER BY, so rows come in whatever order the database returns
            ' them.
            For Each row As DataRow In dt.Rows

                ' The entries follow Retornadadosprodutos one for one, 44 per row with grupo left
                ' out. The two loops must change together so callers can read both results by the
                ' same positions.
                listaretorno.Add(row("codigo").ToString)
                listaretorno.Add(row("datacadastro").ToString)
                listaretorno.Add(row("nome").ToString)
                listaretorno.Add(row("valor").ToString)
                listaretorno.Add(row("codigodebarras").ToString)


                Dim ativo As String = row("ativo").ToString

                If ativo = "True" Or ativo = "1" Or ativo = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If


                listaretorno.Add(row("tributacao").ToString)
                listaretorno.Add(row("aliquota").ToString)
                listaretorno.Add(row("iat").ToString)
                listaretorno.Add(row("ippt").ToString)
                listaretorno.Add(row("tipoitem").ToString)
                listaretorno.Add(row("codserv").ToString)
                listaretorno.Add(row("codex").ToString)

                listaretorno.Add(row("mercosul").ToString)
                listaretorno.Add(row("genero").ToString)
                listaretorno.Add(row("situacao").ToString)
                listaretorno.Add(row("cfopdentro").ToString)

                listaretorno.Add(row("cfopfora").ToString)
                listaretorno.Add(row("unidademedida").ToString)
                listaretorno.Add(row("codfornecedor").ToString)
                listaretorno.Add(row("qtdminima").ToString)
                Dim gerapedido As String = row("gerapedido").ToString

                If gerapedido = "True" Or gerapedido = "1" Or gerapedido = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If


                listaretorno.Add(row("qtdpedido").ToString)
                listaretorno.Add(row("setor").ToString)
                listaretorno.Add(row("area").ToString)

                Dim solicitatamanho As String = row("solicitatamanho").ToString

                If solicitatamanho = "True" Or solicitatamanho = "1" Or solicitatamanho = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If


                listaretorno.Add(row("valorcusto").ToString)
                listaretorno.Add(row("fabricante").ToString)
                listaretorno.Add(row("modelo").ToString)
                listaretorno.Add(row("margemlucro").ToString)

                listaretorno.Add(row("cor").ToString)
                listaretorno.Add(row("garantia").ToString)
                listaretorno.Add(row("ipi").ToString)
                ' tributavel is passed through unfolded here too, so it may read "True"/"False" or
                ' "1"/"0".
                listaretorno.Add(row("tributavel").ToString)


                listaretorno.Add(row("tabelaA").ToString)
                listaretorno.Add(row("obs").ToString)
                Dim origem As String
                origem = row("origem").ToString
                If origem = "" Then
                    ' A NULL origem is returned as "0" here as well. The Integer 0 is converted to
                    ' that text on assignment.
                    origem = 0
                End If

                listaretorno.Add(origem)

                Dim vendeonline As String = row("vendeonline").ToString

                If vendeonline = "True" Or vendeonline = "1" Or vendeonline = "-1" Then
                    listaretorno.Add("1")
                Else
                    listaretorno.Add("0")

                End If

                listaretorno.Add(row("peso").ToString)
                listaretorno.Add(row("comprimento").ToString)
                listaretorno.Add(row("largura").ToString)
                listaretorno.Add(row("altura").ToString)
                listaretorno.Add(row("codexterno").ToString)
                listaretorno.Add(row("CEST").ToString)


            Next

            ' This Return runs the inner Finally, closing both connections before the list reaches
            ' the caller.
            Return listaretorno

            Finally
                conexaoMysql.Close()
                conexao.Close()
            End Try
        Catch ex As Exception

            Dim listamsg As New List(Of String)
            listamsg.Add("ERRO")
            listamsg.Add(Err.Description)
            listamsg.Add(Err.Number)
            Return listamsg
        End Try

    End Function

End Class
