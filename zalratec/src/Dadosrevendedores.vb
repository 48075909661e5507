' Reads and writes rows of the revendedores table on either SQL Server or MySQL, choosing the
' engine on each call from tipobase: the value 2 sends the work through MySqlConnector, and any
' other value goes through SqlClient. Every public method builds a connection and a command for
' both engines from the same connection string. It then stores its SQL in the shared strInstrucao
' field, binds named parameters and runs the statement on one of the two. revendedoresObj carries
' a full row into the insert and update methods. Writes report "1" or an "ERRO" text, while reads
' return a DataTable, an Integer or a positional List(Of String) whose first entry may be "ERRO"
' or "NAOENCONTRADO".
Imports System.Data.SqlClient
Imports MySqlConnector
Imports System.Windows.Forms

''' <summary>
''' No connection is kept between calls: each method opens and closes its own, so the caller passes
''' strConexao and tipobase on every call, and both must name the same engine.
''' </summary>
Public Class Dadosrevendedores

    ''' <summary>
    ''' Holds the last SQL text set by any method of this instance. Commands are built with its old
    ''' value and then receive the new text through CommandText before they run, so the value
    ''' present at construction is never executed.
    ''' </summary>
    Public strInstrucao As String
    ''' <summary>
    ''' Starts strInstrucao empty, so the first command built by any method gets a non-Nothing text
    ''' before its real statement replaces it.
    ''' </summary>
    Sub New()
        strInstrucao = String.Empty
    End Sub
    ''' <summary>
    ''' One revendedores row held as plain public fields. Gravarrevendedores and
    ''' Atualizarrevendedores bind every field to a parameter of the same name, so adding a column
    ''' means a field here plus a parameter in both engine branches of both methods.
    ''' </summary>
    Public Class revendedoresObj
        ''' <summary>
        ''' Key used by the WHERE clauses of the update and status change, and the first value of
        ''' the positional insert; AlteraStatusCadastrorevendedor fills it from text by implicit
        ''' conversion.
        ''' </summary>
        Public codigo As Integer
        Public razaosocial As String
        Public cnpj As String
        Public datacadastro As String
        ''' <summary>
        ''' tipopessoa, ativo and bloqueado are the only Boolean fields, so AddWithValue binds them
        ''' as booleans; every other field except codigo is bound as text even where it holds a
        ''' number or a date, and any conversion is left to the database.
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
        ''' <summary>
        ''' The fields ending in 1 repeat the address block above them one for one, and every read
        ''' and write in this class handles both blocks side by side.
        ''' </summary>
        Public cep1 As String
        Public estado1 As String
        Public logradouro1 As String
        Public numero1 As String
        Public complemento1 As String
        Public bairro1 As String
        Public municipio1 As String
        Public codmunicipio1 As String
        ''' <summary>
        ''' The phone and e-mail fields are declared from the highest suffix down, which is also the
        ''' order Retornadadosrevendedores returns them in.
        ''' </summary>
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
        ''' limcred and the two commission fields are kept as text, so nothing here checks that they
        ''' are numeric before they are bound.
        ''' </summary>
        Public limcred As String
        Public bloqueado As Boolean
        Public obs As String
        Public comissaoservicos As String
        Public comissaoprodutos As String


        ''' <summary>
        ''' Gives every string field String.Empty rather than Nothing, so a partly filled object
        ''' still supplies a value for each parameter, and marks a new record as active and not
        ''' blocked.
        ''' </summary>
        Public Sub New()
            codigo = 0
            razaosocial = String.Empty
            cnpj = String.Empty
            datacadastro = String.Empty
            tipopessoa = False
            ativo = True
            fantasia = String.Empty
            ie = String.Empty
            im = String.Empty
            responsavel = String.Empty
            codexterno = String.Empty
            cep = String.Empty
            estado = String.Empty
            logradouro = String.Empty
            numero = String.Empty
            complemento = String.Empty
            bairro = String.Empty
            municipio = String.Empty
            codmunicipio = String.Empty
            cep1 = String.Empty
            estado1 = String.Empty
            logradouro1 = String.Empty
            numero1 = String.Empty
            complemento1 = String.Empty
            bairro1 = String.Empty
            municipio1 = String.Empty
            codmunicipio1 = String.Empty
            tel3 = String.Empty
            tel2 = String.Empty
            tel1 = String.Empty
            tel = String.Empty
            email2 = String.Empty
            email1 = String.Empty
            email = String.Empty
            fundacao = String.Empty
            suframa = String.Empty
            pais = String.Empty
            codpais = String.Empty
            banco = String.Empty
            codbanco = String.Empty
            agencia = String.Empty
            conta = String.Empty
            operacao = String.Empty
            limcred = String.Empty
            bloqueado = False
            obs = String.Empty
            comissaoservicos = String.Empty
            comissaoprodutos = String.Empty

        End Sub
    End Class
    ''' <summary>
    ''' Overwrites every column of the row whose codigo matches revendedores.codigo, then returns
    ''' "1" once the statement has run, even when no row had that codigo, because the affected-row
    ''' count is not checked. Any failure comes back as "ERRO: Atualizando revendedor: " followed by
    ''' at most the first 100 characters of the error text.
    ''' </summary>
    Public Function Atualizarrevendedores(ByVal revendedores As revendedoresObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        ' Both engines' objects are created up front so the Finally block can close whichever one
        ' was opened; closing the one that was never opened does nothing.
        Dim conn As New SqlConnection(strConexao)

        Dim cmd As New SqlCommand(strInstrucao, conn)

        ' The MySQL pair reuses strConexao unchanged, so the same text must be a valid connection
        ' string for whichever engine tipobase selects.
        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)

        Try
            ' Every column except codigo is assigned, so a field left at its default in
            ' revendedoresObj clears the stored value instead of keeping it; for example, an
            ' object filled only with razaosocial blanks the phones and e-mails of that row.
            strInstrucao = "UPDATE revendedores SET razaosocial = @razaosocial , cnpj = @cnpj, datacadastro = @datacadastro, " &
            "tipopessoa = @tipopessoa, ativo = @ativo,  fantasia = @fantasia, ie = @ie, im = @im, responsavel = @responsavel, " &
            "codexterno = @codexterno, cep = @cep, estado = @estado, logradouro = @logradouro, numero = @numero, " &
            "complemento = @complemento, bairro = @bairro, municipio = @municipio, codmunicipio = @codmunicipio, " &
            "cep1 = @cep1, estado1 = @estado1, logradouro1 = @logradouro1, numero1 = @numero1, complemento1 = @complemento1, " &
            "bairro1 = @bairro1, municipio1 = @municipio1, codmunicipio1 = @codmunicipio1, " &
            "tel = @tel, tel1 = @tel1, tel2 = @tel2, tel3 = @tel3, email2 = @email2, email1 = @email1,email = @email, " &
            "fundacao = @fundacao, suframa = @suframa, pais = @pais, codpais = @codpais, banco = @banco, codbanco = @codbanco, " &
            "agencia = @agencia, conta = @conta, operacao = @operacao, limcred = @limcred, bloqueado = @bloqueado, " &
            "obs = @obs, comissaoservicos = @comissaoservicos, comissaoprodutos = @comissaoprodutos " &
            "Where codigo = @codigo"

            ' tipobase is an Integer compared with the text "2", which Visual Basic converts to a
            ' number, so only 2 selects MySQL; this branch returns early, so the SqlClient code
            ' below runs only for other values.
            If tipobase = "2" Then

                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' Parameters are matched by name, so the order in which they are added need not
                ' follow the order of the SET list.
                cmd1.Parameters.AddWithValue("@codigo", revendedores.codigo)
                cmd1.Parameters.AddWithValue("@razaosocial", revendedores.razaosocial)
                cmd1.Parameters.AddWithValue("@cnpj", revendedores.cnpj)
                cmd1.Parameters.AddWithValue("@datacadastro", revendedores.datacadastro)
                cmd1.Parameters.AddWithValue("@tipopessoa", revendedores.tipopessoa)
                cmd1.Parameters.AddWithValue("@ativo", revendedores.ativo)
                cmd1.Parameters.AddWithValue("@fantasia", revendedores.fantasia)
                cmd1.Parameters.AddWithValue("@ie", revendedores.ie)
                cmd1.Parameters.AddWithValue("@im", revendedores.im)
                cmd1.Parameters.AddWithValue("@responsavel", revendedores.responsavel)
                cmd1.Parameters.AddWithValue("@codexterno", revendedores.codexterno)
                cmd1.Parameters.AddWithValue("@cep", revendedores.cep)
                cmd1.Parameters.AddWithValue("@estado", revendedores.estado)
                cmd1.Parameters.AddWithValue("@logradouro", revendedores.logradouro)
                cmd1.Parameters.AddWithValue("@numero", revendedores.numero)
                cmd1.Parameters.AddWithValue("@complemento", revendedores.complemento)
                cmd1.Parameters.AddWithValue("@bairro", revendedores.bairro)
                cmd1.Parameters.AddWithValue("@municipio", revendedores.municipio)
                cmd1.Parameters.AddWithValue("@codmunicipio", revendedores.codmunicipio)
                cmd1.Parameters.AddWithValue("@cep1", revendedores.cep1)
                cmd1.Parameters.AddWithValue("@estado1", revendedores.estado1)
                cmd1.Parameters.AddWithValue("@logradouro1", revendedores.logradouro1)
                cmd1.Parameters.AddWithValue("@numero1", revendedores.numero1)
                cmd1.Parameters.AddWithValue("@complemento1", revendedores.complemento1)
                cmd1.Parameters.AddWithValue("@bairro1", revendedores.bairro1)
                cmd1.Parameters.AddWithValue("@municipio1", revendedores.municipio1)
                cmd1.Parameters.AddWithValue("@codmunicipio1", revendedores.codmunicipio1)
                cmd1.Parameters.AddWithValue("@tel3", revendedores.tel3)
                cmd1.Parameters.AddWithValue("@tel2", revendedores.tel2)
                cmd1.Parameters.AddWithValue("@tel1", revendedores.tel1)
                cmd1.Parameters.AddWithValue("@tel", revendedores.tel)
                cmd1.Parameters.AddWithValue("@email2", revendedores.email2)
                cmd1.Parameters.AddWithValue("@email1", revendedores.email1)
                cmd1.Parameters.AddWithValue("@email", revendedores.email)
                cmd1.Parameters.AddWithValue("@fundacao", revendedores.fundacao)
                cmd1.Parameters.AddWithValue("@suframa", revendedores.suframa)
                cmd1.Parameters.AddWithValue("@pais", revendedores.pais)
                cmd1.Parameters.AddWithValue("@codpais", revendedores.codpais)
                cmd1.Parameters.AddWithValue("@banco", revendedores.banco)
                cmd1.Parameters.AddWithValue("@codbanco", revendedores.codbanco)
                cmd1.Parameters.AddWithValue("@agencia", revendedores.agencia)
                cmd1.Parameters.AddWithValue("@conta", revendedores.conta)
                cmd1.Parameters.AddWithValue("@operacao", revendedores.operacao)
                cmd1.Parameters.AddWithValue("@limcred", revendedores.limcred)
                cmd1.Parameters.AddWithValue("@bloqueado", revendedores.bloqueado)
                cmd1.Parameters.AddWithValue("@obs", revendedores.obs)
                cmd1.Parameters.AddWithValue("@comissaoservicos", revendedores.comissaoservicos)
                cmd1.Parameters.AddWithValue("@comissaoprodutos", revendedores.comissaoprodutos)
                ' The connection is open only around the single ExecuteNonQuery; the Finally block
                ' closes it again if the execution throws.
                conn1.Open()
                cmd1.ExecuteNonQuery()
                conn1.Close()
                Return "1"
            End If

            ' The same 48 bindings as the MySQL branch, applied to the SqlClient command.
            cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", revendedores.codigo)
                cmd.Parameters.AddWithValue("@razaosocial", revendedores.razaosocial)
                cmd.Parameters.AddWithValue("@cnpj", revendedores.cnpj)
                cmd.Parameters.AddWithValue("@datacadastro", revendedores.datacadastro)
                cmd.Parameters.AddWithValue("@tipopessoa", revendedores.tipopessoa)
                cmd.Parameters.AddWithValue("@ativo", revendedores.ativo)
                cmd.Parameters.AddWithValue("@fantasia", revendedores.fantasia)
                cmd.Parameters.AddWithValue("@ie", revendedores.ie)
                cmd.Parameters.AddWithValue("@im", revendedores.im)
                cmd.Parameters.AddWithValue("@responsavel", revendedores.responsavel)
                cmd.Parameters.AddWithValue("@codexterno", revendedores.codexterno)
                cmd.Parameters.AddWithValue("@cep", revendedores.cep)
                cmd.Parameters.AddWithValue("@estado", revendedores.estado)
                cmd.Parameters.AddWithValue("@logradouro", revendedores.logradouro)
                cmd.Parameters.AddWithValue("@numero", revendedores.numero)
                cmd.Parameters.AddWithValue("@complemento", revendedores.complemento)
                cmd.Parameters.AddWithValue("@bairro", revendedores.bairro)
                cmd.Parameters.AddWithValue("@municipio", revendedores.municipio)
            cmd.Parameters.AddWithValue("@codmunicipio", revendedores.codmunicipio)
            cmd.Parameters.AddWithValue("@cep1", revendedores.cep1)
            cmd.Parameters.AddWithValue("@estado1", revendedores.estado1)
            cmd.Parameters.AddWithValue("@logradouro1", revendedores.logradouro1)
            cmd.Parameters.AddWithValue("@numero1", revendedores.numero1)
            cmd.Parameters.AddWithValue("@complemento1", revendedores.complemento1)
            cmd.Parameters.AddWithValue("@bairro1", revendedores.bairro1)
            cmd.Parameters.AddWithValue("@municipio1", revendedores.municipio1)
            cmd.Parameters.AddWithValue("@codmunicipio1", revendedores.codmunicipio1)
            cmd.Parameters.AddWithValue("@tel3", revendedores.tel3)
            cmd.Parameters.AddWithValue("@tel2", revendedores.tel2)
            cmd.Parameters.AddWithValue("@tel1", revendedores.tel1)
            cmd.Parameters.AddWithValue("@tel", revendedores.tel)
            cmd.Parameters.AddWithValue("@email2", revendedores.email2)
            cmd.Parameters.AddWithValue("@email1", revendedores.email1)
            cmd.Parameters.AddWithValue("@email", revendedores.email)
            cmd.Parameters.AddWithValue("@fundacao", revendedores.fundacao)
            cmd.Parameters.AddWithValue("@suframa", revendedores.suframa)
            cmd.Parameters.AddWithValue("@pais", revendedores.pais)
            cmd.Parameters.AddWithValue("@codpais", revendedores.codpais)
            cmd.Parameters.AddWithValue("@banco", revendedores.banco)
            cmd.Parameters.AddWithValue("@codbanco", revendedores.codbanco)
            cmd.Parameters.AddWithValue("@agencia", revendedores.agencia)
            cmd.Parameters.AddWithValue("@conta", revendedores.conta)
            cmd.Parameters.AddWithValue("@operacao", revendedores.operacao)
            cmd.Parameters.AddWithValue("@limcred", revendedores.limcred)
            cmd.Parameters.AddWithValue("@bloqueado", revendedores.bloqueado)
            cmd.Parameters.AddWithValue("@obs", revendedores.obs)
            cmd.Parameters.AddWithValue("@comissaoservicos", revendedores.comissaoservicos)
            cmd.Parameters.AddWithValue("@comissaoprodutos", revendedores.comissaoprodutos)

            ' Open and execute can both throw, for example on a bad connection string or a column
            ' the table lacks; control then goes to the Catch and the Finally.
            conn.Open()
            cmd.ExecuteNonQuery()
            conn.Close()

            Return "1"

        Catch ex As Exception
            ' Err.Description reads the same exception that ex holds. Mid keeps characters 1
            ' through 100, so a 250-character message is cut to its first 100, and a shorter one
            ' is kept whole.
            Dim msgerro As String
            msgerro = Err.Description
            Return "ERRO: Atualizando revendedor: " & Mid(msgerro, 1, 100)
        Finally
            ' Runs after either Return as well, so a failure between Open and Close still closes
            ' the connection that was opened.
            conn.Close()
            conn1.Close()
        End Try

    End Function
    ''' <summary>
    ''' Returns a two-column table, codigo plus razaosocial renamed to nome, holding every row
    ''' including inactive ones. On any failure it returns Nothing, so callers must test for Nothing
    ''' before using the table.
    ''' </summary>
    Public Function Consultarrevendedores(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)
        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
        Dim revendedoresTable As New DataTable
        ' The adapter fills a DataSet and its first table is taken, which holds the single result
        ' set of the SELECT.
        Dim revendedoresDataSet As New DataSet

        Try

            strInstrucao = "SELECT codigo, razaosocial AS nome FROM revendedores"
            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                conn1.Open()
                ' Fill opens and closes a closed connection by itself; because the connection is
                ' already open here, Fill leaves it open and the next Close ends it.
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            Return revendedoresTable

        Catch ex As Exception
            ' On failure the Nothing return is the only signal the caller gets; no message leaves
            ' this method.
            Dim msgerro As String
            msgerro = Err.Description
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Deletes the row with the given codigo and returns True once the statement has run, whether
    ''' or not a row matched. No Try block surrounds it, so connection and SQL errors reach the
    ''' caller as exceptions, and False is never returned.
    ''' </summary>
    Public Function Excluirrevendedores(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)
        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)

        ' The key is bound as a parameter rather than pasted into the text, so the statement text
        ' is the same for every codigo.
        strInstrucao = "DELETE FROM revendedores WHERE codigo = @codigo"

        If tipobase = "2" Then
            cmd1.CommandText = strInstrucao
            cmd1.Connection = conn1
            cmd1.Parameters.AddWithValue("@codigo", codigo)

            conn1.Open()
            cmd1.ExecuteNonQuery()
            conn1.Close()
            Return True
        End If

        cmd.CommandText = strInstrucao
        cmd.Connection = conn
        ' codigo arrives as an Integer, so the parameter is bound as a number on both engines.
        cmd.Parameters.AddWithValue("@codigo", codigo)

        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()

        Return True
    End Function
    ''' <summary>
    ''' Empties the whole table with an unfiltered DELETE and returns True. Like
    ''' Excluirrevendedores, it lets exceptions reach the caller instead of returning False.
    ''' </summary>
    Public Function ExcluirTodososrevendedores(ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)
        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)

        ' With no WHERE clause, every row is removed by one statement on the chosen engine.
        strInstrucao = "DELETE FROM revendedores"

        If tipobase = "2" Then
            cmd1.CommandText = strInstrucao
            cmd1.Connection = conn1
            conn1.Open()
            cmd1.ExecuteNonQuery()
            conn1.Close()
            Return True
        End If

        cmd.CommandText = strInstrucao
        cmd.Connection = conn

        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()

        Return True
    End Function
    ''' <summary>
    ''' Inserts one new row from revendedores and returns "1". On failure it returns "ERRO: Não foi
    ''' possível SALVAR! " with up to 100 characters of the database's error text, which covers, for
    ''' example, a codigo already in use or a column mismatch.
    ''' </summary>
    Public Function Gravarrevendedores(ByVal revendedores As revendedoresObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim statusrevendedor As Integer

        If revendedores.ativo Then
            statusrevendedor = 1
        Else
            statusrevendedor = 0
        End If


        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
        Try
            ' The INSERT names no columns, so values go in by position. The 48 placeholders must
            ' match the table's column count and follow its column order exactly, or the statement
            ' fails or fills the wrong columns.
            strInstrucao = "INSERT INTO revendedores VALUES" &
                     "(@codigo, @razaosocial , @cnpj,  @datacadastro, @tipopessoa, " &
                     " @ativo, @fantasia, @ie, @im, @responsavel, @codexterno, @cep, @estado, @logradouro, " &
                     " @numero, @complemento, @bairro, @municipio, @codmunicipio, @cep1, @estado1, @logradouro1, " &
                     "@numero1, @complemento1, @bairro1, @municipio1, @codmunicipio1, @tel, @tel1, " &
                     " @tel2, @tel3, @email2, @email1, @email, @fundacao, @suframa, @pais, @codpais, @banco, @codbanco, @agencia, @conta, @operacao, @limcred, " &
                     " @bloqueado, @obs, @comissaoservicos, @comissaoprodutos)"

            ' The same engine switch as in Atualizarrevendedores: 2 takes the MySQL branch and
            ' returns from inside it.
            If tipobase = "2" Then

                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' The key comes from the caller; nothing in this method generates it.
                cmd1.Parameters.AddWithValue("@codigo", revendedores.codigo)
                cmd1.Parameters.AddWithValue("@razaosocial", revendedores.razaosocial)
                cmd1.Parameters.AddWithValue("@cnpj", revendedores.cnpj)
                cmd1.Parameters.AddWithValue("@datacadastro", revendedores.datacadastro)
                cmd1.Parameters.AddWithValue("@tipopessoa", revendedores.tipopessoa)
                cmd1.Parameters.AddWithValue("@ativo", revendedores.ativo)
                cmd1.Parameters.AddWithValue("@fantasia", revendedores.fantasia)
                cmd1.Parameters.AddWithValue("@ie", revendedores.ie)
                cmd1.Parameters.AddWithValue("@im", revendedores.im)
                cmd1.Parameters.AddWithValue("@responsavel", revendedores.responsavel)
                cmd1.Parameters.AddWithValue("@codexterno", revendedores.codexterno)
                cmd1.Parameters.AddWithValue("@cep", revendedores.cep)
                cmd1.Parameters.AddWithValue("@estado", revendedores.estado)
                cmd1.Parameters.AddWithValue("@logradouro", revendedores.logradouro)
                cmd1.Parameters.AddWithValue("@numero", revendedores.numero)
                cmd1.Parameters.AddWithValue("@complemento", revendedores.complemento)
                cmd1.Parameters.AddWithValue("@bairro", revendedores.bairro)
                cmd1.Parameters.AddWithValue("@municipio", revendedores.municipio)
                cmd1.Parameters.AddWithValue("@codmunicipio", revendedores.codmunicipio)
                cmd1.Parameters.AddWithValue("@cep1", revendedores.cep1)
                cmd1.Parameters.AddWithValue("@estado1", revendedores.estado1)
                cmd1.Parameters.AddWithValue("@logradouro1", revendedores.logradouro1)
                cmd1.Parameters.AddWithValue("@numero1", revendedores.numero1)
                cmd1.Parameters.AddWithValue("@complemento1", revendedores.complemento1)
                cmd1.Parameters.AddWithValue("@bairro1", revendedores.bairro1)
                cmd1.Parameters.AddWithValue("@municipio1", revendedores.municipio1)
                cmd1.Parameters.AddWithValue("@codmunicipio1", revendedores.codmunicipio1)
                cmd1.Parameters.AddWithValue("@tel3", revendedores.tel3)
                cmd1.Parameters.AddWithValue("@tel2", revendedores.tel2)
                cmd1.Parameters.AddWithValue("@tel1", revendedores.tel1)
                cmd1.Parameters.AddWithValue("@tel", revendedores.tel)
                cmd1.Parameters.AddWithValue("@email2", revendedores.email2)
                cmd1.Parameters.AddWithValue("@email1", revendedores.email1)
                cmd1.Parameters.AddWithValue("@email", revendedores.email)
                cmd1.Parameters.AddWithValue("@fundacao", revendedores.fundacao)
                cmd1.Parameters.AddWithValue("@suframa", revendedores.suframa)
                cmd1.Parameters.AddWithValue("@pais", revendedores.pais)
                cmd1.Parameters.AddWithValue("@codpais", revendedores.codpais)
                cmd1.Parameters.AddWithValue("@banco", revendedores.banco)
                cmd1.Parameters.AddWithValue("@codbanco", revendedores.codbanco)
                cmd1.Parameters.AddWithValue("@agencia", revendedores.agencia)
                cmd1.Parameters.AddWithValue("@conta", revendedores.conta)
                cmd1.Parameters.AddWithValue("@operacao", revendedores.operacao)
                cmd1.Parameters.AddWithValue("@limcred", revendedores.limcred)
                cmd1.Parameters.AddWithValue("@bloqueado", revendedores.bloqueado)
                cmd1.Parameters.AddWithValue("@obs", revendedores.obs)
                cmd1.Parameters.AddWithValue("@comissaoservicos", revendedores.comissaoservicos)
                cmd1.Parameters.AddWithValue("@comissaoprodutos", revendedores.comissaoprodutos)
                ' As in the update, the connection is held open only for the one insert.
                conn1.Open()
                cmd1.ExecuteNonQuery()
                conn1.Close()
                Return "1"
            End If

            ' The SqlClient branch binds the same names; the placeholders, not the order of these
            ' calls, decide which value fills which column.
            cmd.CommandText = strInstrucao
            cmd.Connection = conn
            cmd.Parameters.AddWithValue("@codigo", revendedores.codigo)
            cmd.Parameters.AddWithValue("@razaosocial", revendedores.razaosocial)
            cmd.Parameters.AddWithValue("@cnpj", revendedores.cnpj)
            cmd.Parameters.AddWithValue("@datacadastro", revendedores.datacadastro)
            cmd.Parameters.AddWithValue("@tipopessoa", revendedores.tipopessoa)
            cmd.Parameters.AddWithValue("@ativo", revendedores.ativo)
            cmd.Parameters.AddWithValue("@fantasia", revendedores.fantasia)
            cmd.Parameters.AddWithValue("@ie", revendedores.ie)
            cmd.Parameters.AddWithValue("@im", revendedores.im)
            cmd.Parameters.AddWithValue("@responsavel", revendedores.responsavel)
            cmd.Parameters.AddWithValue("@codexterno", revendedores.codexterno)
            cmd.Parameters.AddWithValue("@cep", revendedores.cep)
            cmd.Parameters.AddWithValue("@estado", revendedores.estado)
            cmd.Parameters.AddWithValue("@logradouro", revendedores.logradouro)
            cmd.Parameters.AddWithValue("@numero", revendedores.numero)
            cmd.Parameters.AddWithValue("@complemento", revendedores.complemento)
            cmd.Parameters.AddWithValue("@bairro", revendedores.bairro)
            cmd.Parameters.AddWithValue("@municipio", revendedores.municipio)
            cmd.Parameters.AddWithValue("@codmunicipio", revendedores.codmunicipio)
            cmd.Parameters.AddWithValue("@cep1", revendedores.cep1)
            cmd.Parameters.AddWithValue("@estado1", revendedores.estado1)
            cmd.Parameters.AddWithValue("@logradouro1", revendedores.logradouro1)
            cmd.Parameters.AddWithValue("@numero1", revendedores.numero1)
            cmd.Parameters.AddWithValue("@complemento1", revendedores.complemento1)
            cmd.Parameters.AddWithValue("@bairro1", revendedores.bairro1)
            cmd.Parameters.AddWithValue("@municipio1", revendedores.municipio1)
            cmd.Parameters.AddWithValue("@codmunicipio1", revendedores.codmunicipio1)
            cmd.Parameters.AddWithValue("@tel3", revendedores.tel3)
            cmd.Parameters.AddWithValue("@tel2", revendedores.tel2)
            cmd.Parameters.AddWithValue("@tel1", revendedores.tel1)
            cmd.Parameters.AddWithValue("@tel", revendedores.tel)
            cmd.Parameters.AddWithValue("@email2", revendedores.email2)
            cmd.Parameters.AddWithValue("@email1", revendedores.email1)
            cmd.Parameters.AddWithValue("@email", revendedores.email)
            cmd.Parameters.AddWithValue("@fundacao", revendedores.fundacao)
            cmd.Parameters.AddWithValue("@suframa", revendedores.suframa)
            cmd.Parameters.AddWithValue("@pais", revendedores.pais)
            cmd.Parameters.AddWithValue("@codpais", revendedores.codpais)
            cmd.Parameters.AddWithValue("@banco", revendedores.banco)
            cmd.Parameters.AddWithValue("@codbanco", revendedores.codbanco)
            cmd.Parameters.AddWithValue("@agencia", revendedores.agencia)
            cmd.Parameters.AddWithValue("@conta", revendedores.conta)
            cmd.Parameters.AddWithValue("@operacao", revendedores.operacao)
            cmd.Parameters.AddWithValue("@limcred", revendedores.limcred)
            cmd.Parameters.AddWithValue("@bloqueado", revendedores.bloqueado)
            cmd.Parameters.AddWithValue("@obs", revendedores.obs)
            cmd.Parameters.AddWithValue("@comissaoservicos", revendedores.comissaoservicos)
            cmd.Parameters.AddWithValue("@comissaoprodutos", revendedores.comissaoprodutos)
            conn.Open()
            cmd.ExecuteNonQuery()
            conn.Close()

            Return "1"

        Catch ex As Exception
            Dim msgerro As String
            msgerro = Err.Description
            ' The error text is taken straight from Err.Description and cut to 100 characters, as
            ' in the other write methods.
            Return "ERRO: Não foi possível SALVAR! " & Mid(Err.Description, 1, 100)
        End Try


    End Function
    ''' <summary>
    ''' Answers whether a row with the given codigo exists: "1" when the SELECT returns any row, "0"
    ''' when it returns none, and "ERRO: " plus up to 100 characters of the error text on failure.
    ''' Because all three outcomes are text, callers must compare against the exact strings.
    ''' </summary>
    Public Function verificasecodigorevendedoresexiste(ByVal codigorevendedores As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim revendedoresTable As New DataTable
        Dim revendedoresDataSet As New DataSet
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)
        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
        Try
            ' Every column is selected, although only the row count is used below.
            strInstrucao = "SELECT * FROM revendedores where codigo = @codigo"
            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' If(x, String.Empty) replaces a Nothing code with an empty string, so the
                ' parameter always has a value to bind.
                cmd1.Parameters.AddWithValue("@codigo", If(codigorevendedores, String.Empty))
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", If(codigorevendedores, String.Empty))
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            ' Any number of matching rows counts as existing; only zero rows gives "0".
            If revendedoresTable.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If


        Catch ex As Exception
            Dim msgerro As String
            msgerro = Err.Description
            Return "ERRO: " & Mid(msgerro, 1, 100)
        End Try



    End Function
    ''' <summary>
    ''' Returns the row with the given codigo as 48 strings in a fixed order, from codigo,
    ''' datacadastro and razaosocial through bloqueado, obs and the two commission fields, so
    ''' callers read values by index. No match gives an empty list. A failure gives three entries:
    ''' "ERRO", the message and the error number.
    ''' </summary>
    Public Function Retornadadosrevendedores(ByVal codigorevendedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)
            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet

            ' Columns are read by name below, so the physical column order of the table does not
            ' affect the list, unlike the positional insert.
            strInstrucao = "SELECT * FROM revendedores where codigo = @codigo"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' A Nothing code becomes an empty string before binding, so the query runs instead
                ' of failing on a missing parameter value.
                cmd1.Parameters.AddWithValue("@codigo", If(codigorevendedor, String.Empty))
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", If(codigorevendedor, String.Empty))
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            ' Here a missing code yields an empty list, not the "NAOENCONTRADO" marker that the
            ' cnpj and estado lookups use.
            Dim dadosrevendedor As New List(Of String)

            If revendedoresTable.Rows.Count = 0 Then
                Return dadosrevendedor
            End If
            ' Each matching row appends another 48 entries; if more than one row matched, their
            ' blocks would follow one another in the same list.
            For Each pessoaRow As DataRow In revendedoresTable.Rows
                ' ToString turns a database null into an empty string, and a Boolean column comes
                ' back as "True" or "False", which is how tipopessoa, ativo and bloqueado arrive
                ' when the provider maps them to booleans.
                dadosrevendedor.Add(pessoaRow("codigo").ToString)
                dadosrevendedor.Add(pessoaRow("datacadastro").ToString)
                dadosrevendedor.Add(pessoaRow("razaosocial").ToString)
                dadosrevendedor.Add(pessoaRow("tipopessoa").ToString)
                dadosrevendedor.Add(pessoaRow("ativo").ToString)
                dadosrevendedor.Add(pessoaRow("fantasia").ToString)
                dadosrevendedor.Add(pessoaRow("ie").ToString)
                dadosrevendedor.Add(pessoaRow("im").ToString)
                dadosrevendedor.Add(pessoaRow("cnpj").ToString)
                dadosrevendedor.Add(pessoaRow("responsavel").ToString)
                dadosrevendedor.Add(pessoaRow("codexterno").ToString)
                dadosrevendedor.Add(pessoaRow("cep").ToString)
                dadosrevendedor.Add(pessoaRow("estado").ToString)
                dadosrevendedor.Add(pessoaRow("logradouro").ToString)
                dadosrevendedor.Add(pessoaRow("numero").ToString)
                dadosrevendedor.Add(pessoaRow("complemento").ToString)
                dadosrevendedor.Add(pessoaRow("bairro").ToString)
                dadosrevendedor.Add(pessoaRow("municipio").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio").ToString)
                dadosrevendedor.Add(pessoaRow("cep1").ToString)
                dadosrevendedor.Add(pessoaRow("estado1").ToString)
                dadosrevendedor.Add(pessoaRow("logradouro1").ToString)
                dadosrevendedor.Add(pessoaRow("numero1").ToString)
                dadosrevendedor.Add(pessoaRow("complemento1").ToString)
                dadosrevendedor.Add(pessoaRow("bairro1").ToString)
                dadosrevendedor.Add(pessoaRow("municipio1").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio1").ToString)
                dadosrevendedor.Add(pessoaRow("tel3").ToString)
                dadosrevendedor.Add(pessoaRow("tel2").ToString)
                dadosrevendedor.Add(pessoaRow("tel1").ToString)
                dadosrevendedor.Add(pessoaRow("tel").ToString)
                dadosrevendedor.Add(pessoaRow("email2").ToString)
                dadosrevendedor.Add(pessoaRow("email1").ToString)
                dadosrevendedor.Add(pessoaRow("email").ToString)
                dadosrevendedor.Add(pessoaRow("fundacao").ToString)
                dadosrevendedor.Add(pessoaRow("suframa").ToString)
                dadosrevendedor.Add(pessoaRow("pais").ToString)
                dadosrevendedor.Add(pessoaRow("codpais").ToString)
                dadosrevendedor.Add(pessoaRow("banco").ToString)
                dadosrevendedor.Add(pessoaRow("codbanco").ToString)
                dadosrevendedor.Add(pessoaRow("agencia").ToString)
                dadosrevendedor.Add(pessoaRow("conta").ToString)
                dadosrevendedor.Add(pessoaRow("operacao").ToString)
                dadosrevendedor.Add(pessoaRow("limcred").ToString)
                dadosrevendedor.Add(pessoaRow("bloqueado").ToString)
                dadosrevendedor.Add(pessoaRow("obs").ToString)
                dadosrevendedor.Add(pessoaRow("comissaoservicos").ToString)
                dadosrevendedor.Add(pessoaRow("comissaoprodutos").ToString)

            Next
            Return dadosrevendedor

        Catch ex As Exception

            ' The error list has three entries; Err.Number is an Integer and becomes text through
            ' Visual Basic's implicit conversion, so 5 is added as "5".
            Dim errordetail As New List(Of String)
            errordetail.Add("ERRO")
            errordetail.Add(Err.Description)
            errordetail.Add(Err.Number)
            Return errordetail

        End Try

    End Function
    ''' <summary>
    ''' Returns every row whose ativo is not '0' as consecutive blocks of nine strings: codigo,
    ''' nome, datacadastro, an ativo flag, nascimento, codexterno, cpf, expiracao without slashes,
    ''' and pass. Two rows yield 18 entries, so callers step through the list in strides of nine. On
    ''' failure the list holds "ERRO", the message and the error number.
    ''' </summary>
    Public Function Retornadadostodososrevendedoresativos(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)
            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet


            ' The literal '0' is compared as text, so the match relies on the server converting it
            ' to the column's type. revendedores has no nome, nascimento or cpf: razaosocial,
            ' fundacao and cnpj are read in their places, and expiracao and pass, which it has no
            ' column for, come back empty.
            strInstrucao = "Select *, razaosocial AS nome, fundacao AS nascimento, cnpj AS cpf, '' AS expiracao, '' AS pass FROM revendedores where ativo <> '0'"

            ' The same engine switch as the other reads; both branches leave the result in
            ' revendedoresTable.
            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            Dim dadosrevendedor As New List(Of String)
            Dim expiracao As String

            ' No match leaves the list empty rather than returning a marker, and an empty list is
            ' also what callers see for a table with no active rows.
            For Each pessoaRow As DataRow In revendedoresTable.Rows

                dadosrevendedor.Add(pessoaRow("codigo").ToString)
                dadosrevendedor.Add(pessoaRow("nome").ToString)
                dadosrevendedor.Add(pessoaRow("datacadastro").ToString)

                ' Only the exact text "0" yields "0"; every other ativo text, including the empty
                ' string from a null, is sent as "1".
                If pessoaRow("ativo").ToString <> "0" Then
                    dadosrevendedor.Add("1")
                Else
                    dadosrevendedor.Add("0")
                End If

                ' nascimento and cpf are the aliases of fundacao and cnpj, so these entries carry
                ' those columns' values.
                dadosrevendedor.Add(pessoaRow("nascimento").ToString)
                dadosrevendedor.Add(pessoaRow("codexterno").ToString)
                dadosrevendedor.Add(pessoaRow("cpf").ToString)

                expiracao = pessoaRow("expiracao").ToString

                ' Slashes are stripped, so a value such as "12/34" would become "1234"; with the
                ' query's empty alias, the entry stays empty.
                dadosrevendedor.Add(pessoaRow("expiracao").ToString.Replace("/", ""))

                Dim senha As String = pessoaRow("pass").ToString
                ' The value is added without ToString and converted implicitly to String; with the
                ' empty alias this is an empty string.
                dadosrevendedor.Add(pessoaRow("pass"))

            Next

            ' The nine-entry stride holds for every row, because each iteration adds exactly nine
            ' values whatever the row contains.
            Return dadosrevendedor

        Catch ex As Exception

            Dim errordetail As New List(Of String)
            errordetail.Add("ERRO")
            errordetail.Add(Err.Description)
            errordetail.Add(Err.Number)
            Return errordetail

        End Try

    End Function
    ''' <summary>
    ''' Searches by the field chosen with tipobusca and returns four strings per matching row:
    ''' razaosocial, codigo, cnpj and email, in that order. A non-numeric code search returns just
    ''' "ERRO" and a message without touching the database. No match gives an empty list. There is
    ''' no Try, so database errors reach the caller as exceptions.
    ''' </summary>
    Public Function Localizarrevendedores(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim dadosrevendedores As New Dadosrevendedores
        Dim revendedoresDataSet As New DataSet
        Dim revendedoresTable As New DataTable
        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)
        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
        Dim parametrobusca As String = String.Empty

        Dim dadosrevendedor As New List(Of String)
        Select Case tipobusca

            ' Case 0 makes a contains match on razaosocial.
            Case 0 'Busca pela razaosocial
                strInstrucao = "SELECT * FROM revendedores where razaosocial like @busca"
                ' Wrapping the text in % gives a contains match: "Silva" becomes "%Silva%" and
                ' matches any razaosocial with Silva anywhere in it.
                parametrobusca = "%" & strbusca & "%"

            Case 1 'Busca pelo código
                ' IsNumeric accepts text Visual Basic can read as a number, such as "12", while
                ' "abc" fails and returns the two-entry error before any connection is opened.
                If Not IsNumeric(strbusca) Then
                    dadosrevendedor.Add("ERRO")
                    dadosrevendedor.Add("Busca por Código deve ser Numérica")
                    Return dadosrevendedor
                End If
                ' The code search uses equality with the text unchanged, so there are no wildcards
                ' and the database compares it with codigo.
                strInstrucao = "SELECT * FROM revendedores where codigo = @busca"
                parametrobusca = strbusca

            Case 2 'Busca pelo cnpj
                ' The cnpj search is also a contains match, so a fragment of digits finds every
                ' cnpj containing it.
                strInstrucao = "SELECT * FROM revendedores where cnpj like @busca"
                parametrobusca = "%" & strbusca & "%"

            Case 3 'Busca pelo e-mail
                ' The single @busca parameter serves both LIKE tests, so one value searches email
                ' and email2 together, and a row matching either is returned once.
                strInstrucao = "SELECT * FROM revendedores where email like @busca OR email2 like @busca "
                parametrobusca = "%" & strbusca & "%"

        End Select
        If tipobase = "2" Then
            cmd1.CommandText = strInstrucao
            cmd1.Connection = conn1
            ' Only one parameter is bound whatever the case, because each statement above uses
            ' @busca as its only placeholder.
            cmd1.Parameters.AddWithValue("@busca", parametrobusca)
            conn1.Open()
            Dim adaptador As New MySqlDataAdapter(cmd1)
            adaptador.Fill(revendedoresDataSet)
            revendedoresTable = revendedoresDataSet.Tables(0)
            conn1.Close()
        Else
            cmd.CommandText = strInstrucao
            cmd.Connection = conn
            cmd.Parameters.AddWithValue("@busca", parametrobusca)
            conn.Open()
            Dim adaptador As New SqlDataAdapter(cmd)
            adaptador.Fill(revendedoresDataSet)
            revendedoresTable = revendedoresDataSet.Tables(0)
            conn.Close()
        End If

        ' Rows are appended in the order the database returns them; no ORDER BY is given.
        For Each pessoaRow As DataRow In revendedoresTable.Rows
            dadosrevendedor.Add(pessoaRow("razaosocial").ToString)
            dadosrevendedor.Add(pessoaRow("codigo").ToString)
            dadosrevendedor.Add(pessoaRow("cnpj").ToString)
            dadosrevendedor.Add(pessoaRow("email").ToString)
        Next
        Return dadosrevendedor
    End Function
    ''' <summary>
    ''' Looks up the first row whose cnpj equals the given text and returns 28 strings in a layout
    ''' different from Retornadadosrevendedores: codigo, razaosocial, the main address, estado,
    ''' cnpj, ie, tel, the second address, codmunicipio1, codmunicipio, tipopessoa, im, operacao,
    ''' complemento, email, codpais, pais, fantasia, and email again. No match gives "NAOENCONTRADO"
    ''' followed by the searched cnpj.
    ''' </summary>
    Public Function Retornadadosrevendedoresviacnpj(ByVal cnpjrevendedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)
            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet

            ' Equality, not LIKE, so the cnpj must match the stored text character for character,
            ' punctuation included.
            strInstrucao = "SELECT * FROM revendedores where cnpj = @cnpj"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' A Nothing cnpj is bound as an empty string; the not-found marker below still
                ' echoes the original argument.
                cmd1.Parameters.AddWithValue("@cnpj", If(cnpjrevendedor, String.Empty))
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@cnpj", If(cnpjrevendedor, String.Empty))
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            ' The not-found list has two entries, the marker and the cnpj as passed in, so callers
            ' can tell it apart from the 28-entry result by its first value.
            If revendedoresTable.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                naoencontrado.Add(cnpjrevendedor)
                Return naoencontrado
            End If

            Dim dadosrevendedor As New List(Of String)

            ' The Return inside the loop means only the first matching row is used, even if
            ' several rows share the cnpj.
            For Each pessoaRow As DataRow In revendedoresTable.Rows
                dadosrevendedor.Add(pessoaRow("codigo").ToString)
                dadosrevendedor.Add(pessoaRow("razaosocial").ToString)
                ' Each address part falls back to an empty string when blank, so the positions in
                ' the list never shift.
                If Not pessoaRow("logradouro").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("logradouro").ToString)
                Else
                    dadosrevendedor.Add("")
                End If

                ' An empty numero is replaced with "0", while the other empty address parts stay
                ' empty strings.
                If Not pessoaRow("numero").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("numero").ToString)
                Else
                    dadosrevendedor.Add("0")
                End If

                If Not pessoaRow("bairro").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("bairro").ToString)
                Else

                    dadosrevendedor.Add("")
                End If

                If Not pessoaRow("municipio").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("municipio").ToString)
                Else
                    dadosrevendedor.Add("")
                End If

                If Not pessoaRow("cep").ToString = String.Empty Then

                    dadosrevendedor.Add(pessoaRow("cep").ToString)
                Else
                    dadosrevendedor.Add("")
                End If

                ' From here on, values are added as read, with no fallback, so a null gives an
                ' empty string.
                dadosrevendedor.Add(pessoaRow("estado").ToString)
                dadosrevendedor.Add(pessoaRow("cnpj").ToString)
                dadosrevendedor.Add(pessoaRow("ie").ToString)
                Dim tel As String = pessoaRow("tel").ToString

                ' Removing hyphens and parentheses and trimming spaces tests whether the number
                ' has any content left: "(  )    -" reduces to nothing and is replaced by
                ' "(00)00000-0000", while "(11)1234-5678" passes unchanged.
                If tel.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then
                    tel = "(00)00000-0000"
                End If
                dadosrevendedor.Add(tel)
                ' The second address block is added without the fallbacks used for the first one,
                ' so a blank numero1 stays empty rather than "0".
                dadosrevendedor.Add(pessoaRow("logradouro1").ToString)
                dadosrevendedor.Add(pessoaRow("numero1").ToString)
                dadosrevendedor.Add(pessoaRow("bairro1").ToString)
                dadosrevendedor.Add(pessoaRow("municipio1").ToString)
                dadosrevendedor.Add(pessoaRow("cep1").ToString)
                dadosrevendedor.Add(pessoaRow("estado1").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio1").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio").ToString)
                dadosrevendedor.Add(pessoaRow("tipopessoa").ToString)
                dadosrevendedor.Add(pessoaRow("im").ToString)
                dadosrevendedor.Add(pessoaRow("operacao").ToString)
                dadosrevendedor.Add(pessoaRow("complemento").ToString)
                ' email is added here and again as the last entry, so it appears at positions 24
                ' and 28 and the list length stays 28.
                dadosrevendedor.Add(pessoaRow("email").ToString)
                dadosrevendedor.Add(pessoaRow("codpais").ToString)
                dadosrevendedor.Add(pessoaRow("pais").ToString)
                dadosrevendedor.Add(pessoaRow("fantasia").ToString)
                dadosrevendedor.Add(pessoaRow("email").ToString)

                Return dadosrevendedor
            Next


            ' The loop returns on its first row and an empty table returns earlier, so this block
            ' is there so that every path ends in a Return.
            Dim naoencontrado1 As New List(Of String)
            naoencontrado1.Add("NAOENCONTRADO")
            naoencontrado1.Add(cnpjrevendedor)
            Return naoencontrado1

        Catch ex As Exception

            ' The failure layout is the same three entries used by the other list readers: "ERRO",
            ' the message and the number.
            Dim errordetail As New List(Of String)
            errordetail.Add("ERRO")
            errordetail.Add(Err.Description)
            errordetail.Add(Err.Number)
            Return errordetail

        End Try

    End Function
      ''' <summary>
      ''' Full record by exact cnpj, with 53 entries for the first matching row. The first 45 follow
      ''' the Retornadadosrevendedores order up to bloqueado. Then come acessolivre, emiterps, obs,
      ''' codempresa, codrevendedor, grupo, site and impressaodigital; revendedores has only obs of
      ''' these, so the other seven come back empty. Unlike Retornadadosrevendedores, there are no
      ''' commission fields.
      ''' </summary>
      Public Function Retornadadosrevendedoresviacnpjcompleto(ByVal cnpjrevendedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)
            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet

            ' The seven empty aliases give the DataRow the columns that revendedores lacks, so the
            ' reads by name below succeed instead of throwing.
            strInstrucao = "SELECT *, '' AS acessolivre, '' AS emiterps, '' AS codempresa, '' AS codrevendedor, '' AS grupo, '' AS site, '' AS impressaodigital FROM revendedores where cnpj = @cnpj"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' The exact-match rule and the Nothing handling are the same as in
                ' Retornadadosrevendedoresviacnpj.
                cmd1.Parameters.AddWithValue("@cnpj", If(cnpjrevendedor, String.Empty))
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@cnpj", If(cnpjrevendedor, String.Empty))
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            ' The not-found list echoes the cnpj as passed in, in the same two-entry form as the
            ' shorter cnpj lookup.
            If revendedoresTable.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                naoencontrado.Add(cnpjrevendedor)
                Return naoencontrado
            End If

            Dim dadosrevendedor As New List(Of String)

            ' Returns on the first row, so only one 53-entry block is ever produced.
            For Each pessoaRow As DataRow In revendedoresTable.Rows
                dadosrevendedor.Add(pessoaRow("codigo").ToString)
                dadosrevendedor.Add(pessoaRow("datacadastro").ToString)
                dadosrevendedor.Add(pessoaRow("razaosocial").ToString)
                dadosrevendedor.Add(pessoaRow("tipopessoa").ToString)
                dadosrevendedor.Add(pessoaRow("ativo").ToString)
                dadosrevendedor.Add(pessoaRow("fantasia").ToString)
                dadosrevendedor.Add(pessoaRow("ie").ToString)
                dadosrevendedor.Add(pessoaRow("im").ToString)
                dadosrevendedor.Add(pessoaRow("cnpj").ToString)
                dadosrevendedor.Add(pessoaRow("responsavel").ToString)
                dadosrevendedor.Add(pessoaRow("codexterno").ToString)
                dadosrevendedor.Add(pessoaRow("cep").ToString)
                dadosrevendedor.Add(pessoaRow("estado").ToString)
                dadosrevendedor.Add(pessoaRow("logradouro").ToString)
                dadosrevendedor.Add(pessoaRow("numero").ToString)
                dadosrevendedor.Add(pessoaRow("complemento").ToString)
                dadosrevendedor.Add(pessoaRow("bairro").ToString)
                dadosrevendedor.Add(pessoaRow("municipio").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio").ToString)
                dadosrevendedor.Add(pessoaRow("cep1").ToString)
                dadosrevendedor.Add(pessoaRow("estado1").ToString)
                dadosrevendedor.Add(pessoaRow("logradouro1").ToString)
                dadosrevendedor.Add(pessoaRow("numero1").ToString)
                dadosrevendedor.Add(pessoaRow("complemento1").ToString)
                dadosrevendedor.Add(pessoaRow("bairro1").ToString)
                dadosrevendedor.Add(pessoaRow("municipio1").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio1").ToString)
                dadosrevendedor.Add(pessoaRow("tel3").ToString)
                dadosrevendedor.Add(pessoaRow("tel2").ToString)
                dadosrevendedor.Add(pessoaRow("tel1").ToString)
                dadosrevendedor.Add(pessoaRow("tel").ToString)
                dadosrevendedor.Add(pessoaRow("email2").ToString)
                dadosrevendedor.Add(pessoaRow("email1").ToString)
                dadosrevendedor.Add(pessoaRow("email").ToString)
                dadosrevendedor.Add(pessoaRow("fundacao").ToString)
                dadosrevendedor.Add(pessoaRow("suframa").ToString)
                dadosrevendedor.Add(pessoaRow("pais").ToString)
                dadosrevendedor.Add(pessoaRow("codpais").ToString)
                dadosrevendedor.Add(pessoaRow("banco").ToString)
                dadosrevendedor.Add(pessoaRow("codbanco").ToString)
                dadosrevendedor.Add(pessoaRow("agencia").ToString)
                dadosrevendedor.Add(pessoaRow("conta").ToString)
                dadosrevendedor.Add(pessoaRow("operacao").ToString)
                dadosrevendedor.Add(pessoaRow("limcred").ToString)
                dadosrevendedor.Add(pessoaRow("bloqueado").ToString)
                ' Because acessolivre and emiterps sit between bloqueado and obs, obs is at
                ' zero-based index 47 here, against index 45 in Retornadadosrevendedores.
                dadosrevendedor.Add(pessoaRow("acessolivre").ToString)
                dadosrevendedor.Add(pessoaRow("emiterps").ToString)
                dadosrevendedor.Add(pessoaRow("obs").ToString)
                dadosrevendedor.Add(pessoaRow("codempresa").ToString)
                dadosrevendedor.Add(pessoaRow("codrevendedor").ToString)
                dadosrevendedor.Add(pessoaRow("grupo").ToString)
                dadosrevendedor.Add(pessoaRow("site").ToString)
                dadosrevendedor.Add(pessoaRow("impressaodigital").ToString)
                Return dadosrevendedor
            Next


            ' Only the earlier not-found check or the loop's Return can end a call, so this block
            ' just gives every path a Return.
            Dim naoencontrado1 As New List(Of String)
            naoencontrado1.Add("NAOENCONTRADO")
            naoencontrado1.Add(cnpjrevendedor)
            Return naoencontrado1

        Catch ex As Exception

            Dim errordetail As New List(Of String)
            errordetail.Add("ERRO")
            errordetail.Add(Err.Description)
            errordetail.Add(Err.Number)
            Return errordetail

        End Try

    End Function
    ''' <summary>
    ''' Returns the largest codigo: 12 when the codes are 3, 7 and 12, 0 when the table is empty,
    ''' and -1 on any failure.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradorevendedores(ByVal tipobase As Integer, ByVal strConexao As String) As Integer

        Dim revendedoresTable As New DataTable
        Dim revendedoresDataSet As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)

        Dim conn1 As New MySqlConnection(strConexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)

        Try
            ' An aggregate with no GROUP BY always yields exactly one row, so the loop body runs
            ' once; on an empty table that row holds a null.
            strInstrucao = "SELECT max(codigo) FROM revendedores"
            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            For Each pessoaRow As DataRow In revendedoresTable.Rows
                ' A null maximum reads as an empty string through ToString, which is the
                ' empty-table case that returns 0.
                If pessoaRow(0).ToString = "" Then
                    Return 0
                End If
                ' Convert.ToInt32 parses the text form of the value; a value beyond Integer range
                ' would throw and end in the Catch's -1.
                Return Convert.ToInt32(pessoaRow(0).ToString())
            Next

            ' The text "-1" is converted to the Integer -1 on return, the same value the Catch
            ' gives.
            Return "-1"

        Catch ex As Exception
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Lists the distinct municipio values of rows whose estado starts with the given text,
    ''' ignoring letter case and keeping the first spelling met. No match gives "NAOENCONTRADO" and
    ''' the searched text. A failure gives "ERRO", the message and the number.
    ''' </summary>
    Public Function Retornamunicipiosporestado(ByVal estadorevendedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)

            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet


            strInstrucao = "SELECT * FROM revendedores where estado Like @estado"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' Only a trailing % is appended, so this is a prefix match: "SP" matches any
                ' estado beginning with SP, and an empty estadorevendedor becomes "%", which
                ' matches every row with a non-null estado.
                cmd1.Parameters.AddWithValue("@estado", estadorevendedor & "%")
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@estado", estadorevendedor & "%")
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If


            ' The marker list echoes the estado as passed in, without the appended %.
            If revendedoresTable.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                naoencontrado.Add(estadorevendedor)
                Return naoencontrado
            End If
            Dim dadosrevendedor As New List(Of String)

            ' Every column of every matching row is fetched, but only municipio is used.
            For Each pessoaRow As DataRow In revendedoresTable.Rows

                Dim municipio As String = pessoaRow("municipio").ToString

                ' With no ORDER BY, the list order and which spelling survives depend on the order
                ' the database returns rows: "Campinas" followed by "CAMPINAS" keeps only
                ' "Campinas".
                If verificasejaexistenalista(dadosrevendedor, municipio) = False Then
                    dadosrevendedor.Add(pessoaRow("municipio").ToString)
                End If


            Next


            Return dadosrevendedor

        Catch ex As Exception

            Dim errordetail As New List(Of String)
            errordetail.Add("ERRO")
            errordetail.Add(Err.Description)
            errordetail.Add(Err.Number)
            Return errordetail

        End Try
    End Function
    ''' <summary>
    ''' Linear search through the list; UCase on both sides makes "campinas" equal "CAMPINAS". Each
    ''' call scans the whole list, so building a list of n names takes about n²/2 comparisons.
    ''' </summary>
    Private Function verificasejaexistenalista(ByVal lista As List(Of String), ByVal municipio As String) As Boolean

        For i As Integer = 0 To lista.Count - 1
            If UCase(lista(i)) = UCase(municipio) Then
                Return True
            End If


        Next


        ' Reached only when no entry matched, including the empty list on the first row.
        Return False

    End Function
    ''' <summary>
    ''' Returns every row whose estado starts with the first two characters given and whose
    ''' municipio equals municipiorevendedor, each as the same 28-string block that
    ''' Retornadadosrevendedoresviacnpj builds. Unlike that method, it does not stop at the first
    ''' row, so two matches give 56 entries.
    ''' </summary>
    Public Function Retornadadosrevendedoresviaestadoemuniciio(ByVal estadorevendedor As String, ByVal municipiorevendedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try

            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)

            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet


            strInstrucao = "SELECT * FROM revendedores where estado LIKE @estado AND municipio = @municipio"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                ' Mid(…, 1, 2) keeps the first two characters: "SP - Capital" becomes "SP%" and
                ' "S" becomes "S%", so a one-letter state widens the match.
                cmd1.Parameters.AddWithValue("@estado", Mid(estadorevendedor, 1, 2) & "%")
                ' municipio is compared with equality, not LIKE, so it must match the stored name
                ' in full.
                cmd1.Parameters.AddWithValue("@municipio", If(municipiorevendedor, String.Empty))
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@estado", Mid(estadorevendedor, 1, 2) & "%")
                cmd.Parameters.AddWithValue("@municipio", If(municipiorevendedor, String.Empty))
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If

            If revendedoresTable.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                ' The not-found entry joins both search values with a space: "SP" and "Campinas"
                ' give "SP Campinas".
                naoencontrado.Add(estadorevendedor & " " & municipiorevendedor)
                Return naoencontrado
            End If


            Dim dadosrevendedor As New List(Of String)

            ' Every matching row adds its own 28-entry block, so callers divide the list length by
            ' 28 to count rows.
            For Each pessoaRow As DataRow In revendedoresTable.Rows
                dadosrevendedor.Add(pessoaRow("codigo").ToString)
                dadosrevendedor.Add(pessoaRow("razaosocial").ToString)
                If Not pessoaRow("logradouro").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("logradouro").ToString)
                Else
                    dadosrevendedor.Add("")
                End If

                ' As in the cnpj lookup, only numero gets "0" as its fallback; the other blank
                ' parts stay empty.
                If Not pessoaRow("numero").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("numero").ToString)
                Else
                    dadosrevendedor.Add("0")
                End If

                If Not pessoaRow("bairro").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("bairro").ToString)
                Else

                    dadosrevendedor.Add("")
                End If

                If Not pessoaRow("municipio").ToString = String.Empty Then
                    dadosrevendedor.Add(pessoaRow("municipio").ToString)
                Else
                    dadosrevendedor.Add("")
                End If

                If Not pessoaRow("cep").ToString = String.Empty Then

                    dadosrevendedor.Add(pessoaRow("cep").ToString)
                Else
                    dadosrevendedor.Add("")
                End If

                dadosrevendedor.Add(pessoaRow("estado").ToString)
                dadosrevendedor.Add(pessoaRow("cnpj").ToString)
                dadosrevendedor.Add(pessoaRow("ie").ToString)
                Dim tel As String = pessoaRow("tel").ToString

                ' The same placeholder rule as in the cnpj lookup: a number with nothing left
                ' after removing "-", "(" and ")" and trimming becomes "(00)00000-0000".
                If tel.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then
                    tel = "(00)00000-0000"

                End If

                dadosrevendedor.Add(tel)
                dadosrevendedor.Add(pessoaRow("logradouro1").ToString)
                dadosrevendedor.Add(pessoaRow("numero1").ToString)
                dadosrevendedor.Add(pessoaRow("bairro1").ToString)
                dadosrevendedor.Add(pessoaRow("municipio1").ToString)
                dadosrevendedor.Add(pessoaRow("cep1").ToString)
                dadosrevendedor.Add(pessoaRow("estado1").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio1").ToString)
                dadosrevendedor.Add(pessoaRow("codmunicipio").ToString)
                dadosrevendedor.Add(pessoaRow("tipopessoa").ToString)
                dadosrevendedor.Add(pessoaRow("im").ToString)
                dadosrevendedor.Add(pessoaRow("operacao").ToString)
                dadosrevendedor.Add(pessoaRow("complemento").ToString)
                dadosrevendedor.Add(pessoaRow("email").ToString)
                dadosrevendedor.Add(pessoaRow("codpais").ToString)
                dadosrevendedor.Add(pessoaRow("pais").ToString)
                dadosrevendedor.Add(pessoaRow("fantasia").ToString)
                ' email appears twice in each block, keeping the 28-entry layout shared with the
                ' cnpj lookup.
                dadosrevendedor.Add(pessoaRow("email").ToString)

            Next

            Return dadosrevendedor

        Catch ex As Exception

            Dim errordetail As New List(Of String)
            errordetail.Add("ERRO")
            errordetail.Add(Err.Description)
            errordetail.Add(Err.Number)
            Return errordetail

        End Try
    End Function
    ''' <summary>
    ''' Returns every codigo as an eight-digit zero-padded string, "NAOENCONTRADO" alone when the
    ''' table is empty, or a single "ERRO&lt;number&gt; - &lt;message&gt;" entry on failure, whose
    ''' format differs from the three-entry error lists of the other methods.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosrevendedores(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try


            Dim conn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, conn)

            Dim conn1 As New MySqlConnection(strConexao)
            Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
            Dim revendedoresTable As New DataTable
            Dim revendedoresDataSet As New DataSet


            ' Only codigo is selected, with no ordering, so codes come back in the order the
            ' database returns them.
            strInstrucao = "SELECT codigo FROM revendedores"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                conn1.Open()
                Dim adaptador As New MySqlDataAdapter(cmd1)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn1.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = conn
                conn.Open()
                Dim adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(revendedoresDataSet)
                revendedoresTable = revendedoresDataSet.Tables(0)
                conn.Close()
            End If


            ' This not-found list has one entry, with no search value to echo.
            If revendedoresTable.Rows.Count = 0 Then
                Dim naoencontrado As New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                Return naoencontrado
            End If
            Dim dadosrevendedor As New List(Of String)
            Dim codigorevendedor As String

            For Each pessoaRow As DataRow In revendedoresTable.Rows

                codigorevendedor = pessoaRow("codigo").ToString
                ' Int drops any fraction and the "0000000#" pattern pads to eight digits: 42
                ' becomes "00000042", while 123456789 keeps all nine digits.
                dadosrevendedor.Add(Format(Int(codigorevendedor), "0000000#"))
            Next
            Return dadosrevendedor

        Catch ex As Exception
            ' A failure inside the loop, such as a codigo Int cannot read, also ends here and
            ' discards any codes already gathered.
            Dim listadecodigos As New List(Of String)
            listadecodigos.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return listadecodigos
        End Try
    End Function
    ''' <summary>
    ''' Sets only the ativo column of the row with the given codigo and returns "1", or "ERRO:
    ''' Alterando Status de Cadastro do revendedor: " with up to 100 characters of the error text.
    ''' Here tipobase is a String, so "2" selects MySQL by plain text comparison.
    ''' </summary>
    Public Function AlteraStatusCadastrorevendedor(ByVal codigorevendedor As String, ByVal ativo As Integer, ByVal tipobase As String, ByVal strconexao As String) As String

        Dim conn As New SqlConnection(strconexao)
        Dim cmd As New SqlCommand(strInstrucao, conn)
        Dim conn1 As New MySqlConnection(strconexao)
        Dim cmd1 As New MySqlCommand(strInstrucao, conn1)
        ' A revendedoresObj is used only to convert the inputs to the field types: codigo becomes
        ' an Integer and ativo a Boolean.
        Dim serv As New revendedoresObj
        ' The conversion runs before the Try, so a non-numeric codigorevendedor such as "abc"
        ' raises an exception to the caller rather than returning an "ERRO" string.
        serv.codigo = codigorevendedor


        ' Integer to Boolean: 0 gives False and any other value, 1 or 5 alike, gives True, so a
        ' boolean is stored whatever nonzero number is passed.
        serv.ativo = ativo

        Try
            ' The other columns are left untouched, unlike Atualizarrevendedores, which rewrites
            ' them all.
            strInstrucao = "UPDATE revendedores SET ativo = @ativo  Where codigo = @codigo"

            If tipobase = "2" Then
                cmd1.CommandText = strInstrucao
                cmd1.Connection = conn1
                cmd1.Parameters.AddWithValue("@codigo", serv.codigo)
                ' The statement names @ativo before @codigo, but parameters are bound by name, so
                ' the order in which they are added does not matter.
                cmd1.Parameters.AddWithValue("@ativo", serv.ativo)
                conn1.Open()
                cmd1.ExecuteNonQuery()
                conn1.Close()
                Return "1"
            End If
            cmd.CommandText = strInstrucao
            cmd.Connection = conn
            cmd.Parameters.AddWithValue("@codigo", serv.codigo)
            cmd.Parameters.AddWithValue("@ativo", serv.ativo)
            conn.Open()
            cmd.ExecuteNonQuery()
            conn.Close()

            ' "1" is returned once the statement runs, whether or not a row had the given codigo.
            Return "1"
        Catch ex As Exception
            Dim msgerro As String
            msgerro = Err.Description
            Return "ERRO: Alterando Status de Cadastro do revendedor: " & Mid(msgerro, 1, 100)
        End Try
    End Function
End Class
