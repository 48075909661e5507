' Reads and writes rows of the fornecedores table. Each statement goes either to MySQL through
' MySqlConnector when tipobase is 2, or to SQL Server through SqlClient for any other value, using
' the connection string passed with each call. Every method builds both connection objects from
' that one string. It puts its SQL into the shared strInstrucao field (Atualizarfornecedores uses
' a local variable instead), copies that text into the chosen command, binds named parameters and
' opens the connection for that single statement. Writes take a fornecedoresObj whose field names
' match the column and parameter names, while reads return DataTables or flat string lists whose
' positions callers must know. Failures come back in method-specific forms: "ERRO"-prefixed
' strings or lists, Nothing, -1, or an exception where a method has no Catch.
Imports System.Data.SqlClient
Imports MySqlConnector
''' <summary>
''' Instances hold no connection between calls; their only state is strInstrucao. Each method writes
''' that field and then reads it back while building its command, so calls on one instance need to
''' run one after another, not at the same time.
''' </summary>
Public Class Dadosfornecedores
    ''' <summary>
    ''' Holds the SQL text of the statement a method is about to run. Commands are constructed with
    ''' the field's value at that moment, which is the previous call's statement or an empty string
    ''' on a new instance. CommandText is then replaced with the new statement, so the constructor
    ''' argument never decides what runs.
    ''' </summary>
    Public strInstrucao As String = String.Empty
    ''' <summary>
    ''' One supplier row as passed to Gravarfornecedores and Atualizarfornecedores. Each field name
    ''' equals both a column name and the parameter name without "@", which is how the two write
    ''' methods bind values. A fresh object has codigo 0, every string empty, ativo True and both
    ''' other Booleans False.
    ''' </summary>
    Public Class fornecedoresObj
            ''' <summary>
            ''' Row key: the WHERE value for updates, deletes and status changes, and the first
            ''' value of an insert. Neither write statement generates it, so the caller sets it.
            ''' </summary>
            Public codigo As Integer = 0
            Public razaosocial As String = String.Empty
            Public cnpj As String = String.Empty
            ''' <summary>
            ''' Dates (datacadastro, fundacao) and number-like values (limcred, the comissao fields)
            ''' are kept as text and bound as strings, so conversion to the column types happens in
            ''' the database. An empty string therefore reaches a date or numeric column as an empty
            ''' text value.
            ''' </summary>
            Public datacadastro As String = String.Empty
            ''' <summary>
            ''' tipopessoa, ativo and bloqueado are Booleans and are bound as Boolean parameters.
            ''' Read back through ToString, their text depends on the column type the database
            ''' reports.
            ''' </summary>
            Public tipopessoa As Boolean = False
            Public ativo As Boolean = True
            Public fantasia As String = String.Empty
            Public ie As String = String.Empty
            Public im As String = String.Empty
            Public responsavel As String = String.Empty
            Public codexterno As String = String.Empty
            ''' <summary>
            ''' First address block: postal code, state, street, number, complement, district,
            ''' municipality and its code. Retornamunicipiosporestado and the state-and-municipality
            ''' search filter on estado and municipio from this block only.
            ''' </summary>
            Public cep As String = String.Empty
            Public estado As String = String.Empty
            Public logradouro As String = String.Empty
            Public numero As String = String.Empty
            Public complemento As String = String.Empty
            Public bairro As String = String.Empty
            Public municipio As String = String.Empty
            Public codmunicipio As String = String.Empty
            ''' <summary>
            ''' Second address block, same layout as the first, stored in the columns with suffix 1.
            ''' The cnpj and state searches return it right after the telephone entry.
            ''' </summary>
            Public cep1 As String = String.Empty
            Public estado1 As String = String.Empty
            Public logradouro1 As String = String.Empty
            Public numero1 As String = String.Empty
            Public complemento1 As String = String.Empty
            Public bairro1 As String = String.Empty
            Public municipio1 As String = String.Empty
            Public codmunicipio1 As String = String.Empty
            ''' <summary>
            ''' Four phones and three emails. Retornadadosfornecedores returns them in this same
            ''' order, tel3 down to tel and then email2 down to email, rather than in the order the
            ''' INSERT uses.
            ''' </summary>
            Public tel3 As String = String.Empty
            Public tel2 As String = String.Empty
            Public tel1 As String = String.Empty
            Public tel As String = String.Empty
            Public email2 As String = String.Empty
            Public email1 As String = String.Empty
            Public email As String = String.Empty
            Public fundacao As String = String.Empty
            Public suframa As String = String.Empty
            Public pais As String = String.Empty
            Public codpais As String = String.Empty
            Public banco As String = String.Empty
            Public codbanco As String = String.Empty
            Public agencia As String = String.Empty
            Public conta As String = String.Empty
            Public operacao As String = String.Empty
            Public limcred As String = String.Empty
            Public bloqueado As Boolean = False
            Public obs As String = String.Empty
            Public comissaoservicos As String = String.Empty
            Public comissaoprodutos As String = String.Empty
    End Class
    ''' <summary>
    ''' Overwrites every column except codigo on the row whose codigo matches, then returns "1".
    ''' ExecuteNonQuery's row count is ignored, so "1" also comes back when no row has that code.
    ''' Any exception becomes "ERRO: Atualizando fornecedor: " plus at most 100 characters of the
    ''' message, and Finally disposes both connections in every case.
    ''' </summary>
    Public Function Atualizarfornecedores(ByVal fornecedores As fornecedoresObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        ' Both connection objects are built up front so the Finally block can dispose them
        ' whichever branch runs.
        Dim connection As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        'atualizar fornecedores
        Try
            ' This local shadows the strInstrucao field, so the field keeps whatever an earlier
            ' call left in it. The branches below read this local, not Me.strInstrucao.
            Dim strInstrucao As String = "UPDATE fornecedores SET razaosocial=@razaosocial, cnpj=@cnpj, datacadastro=@datacadastro, tipopessoa=@tipopessoa, ativo=@ativo, fantasia=@fantasia, ie=@ie, im=@im, responsavel=@responsavel, codexterno=@codexterno, cep=@cep, estado=@estado, logradouro=@logradouro, numero=@numero, complemento=@complemento, bairro=@bairro, municipio=@municipio, codmunicipio=@codmunicipio, cep1=@cep1, estado1=@estado1, logradouro1=@logradouro1, numero1=@numero1, complemento1=@complemento1, bairro1=@bairro1, municipio1=@municipio1, codmunicipio1=@codmunicipio1, tel=@tel, tel1=@tel1, tel2=@tel2, tel3=@tel3, email2=@email2, email1=@email1, email=@email, fundacao = @fundacao, suframa = @suframa, pais = @pais, codpais = @codpais, banco = @banco, codbanco = @codbanco, agencia = @agencia, conta = @conta, operacao = @operacao, limcred = @limcred, bloqueado = @bloqueado, obs = @obs, comissaoservicos = @comissaoservicos, comissaoprodutos = @comissaoprodutos WHERE codigo = @codigo"

            ' tipobase is an Integer compared with the string "2"; VB converts for the comparison.
            ' The value 2 selects MySQL, and every other value, such as 0 or 1, falls to the SQL
            ' Server branch.
            If tipobase = "2" Then
                cmdMySQL.CommandText = strInstrucao
                cmdMySQL.Connection = connectionMySQL
                ' Parameters are matched to the statement by name, so the order of these calls
                ' does not have to follow the SET clause. Every "@name" in the statement still
                ' needs one entry, or the database reports an undeclared or missing parameter.
                cmdMySQL.Parameters.AddWithValue("@codigo", fornecedores.codigo)
                cmdMySQL.Parameters.AddWithValue("@razaosocial", fornecedores.razaosocial)
                cmdMySQL.Parameters.AddWithValue("@cnpj", fornecedores.cnpj)
                cmdMySQL.Parameters.AddWithValue("@datacadastro", fornecedores.datacadastro)
                cmdMySQL.Parameters.AddWithValue("@tipopessoa", fornecedores.tipopessoa)
                cmdMySQL.Parameters.AddWithValue("@ativo", fornecedores.ativo)
                cmdMySQL.Parameters.AddWithValue("@fantasia", fornecedores.fantasia)
                cmdMySQL.Parameters.AddWithValue("@ie", fornecedores.ie)
                cmdMySQL.Parameters.AddWithValue("@im", fornecedores.im)
                cmdMySQL.Parameters.AddWithValue("@responsavel", fornecedores.responsavel)
                cmdMySQL.Parameters.AddWithValue("@codexterno", fornecedores.codexterno)
                cmdMySQL.Parameters.AddWithValue("@cep", fornecedores.cep)
                cmdMySQL.Parameters.AddWithValue("@estado", fornecedores.estado)
                cmdMySQL.Parameters.AddWithValue("@logradouro", fornecedores.logradouro)
                cmdMySQL.Parameters.AddWithValue("@numero", fornecedores.numero)
                cmdMySQL.Parameters.AddWithValue("@complemento", fornecedores.complemento)
                cmdMySQL.Parameters.AddWithValue("@bairro", fornecedores.bairro)
                cmdMySQL.Parameters.AddWithValue("@municipio", fornecedores.municipio)
                cmdMySQL.Parameters.AddWithValue("@codmunicipio", fornecedores.codmunicipio)
                cmdMySQL.Parameters.AddWithValue("@cep1", fornecedores.cep1)
                cmdMySQL.Parameters.AddWithValue("@estado1", fornecedores.estado1)
                cmdMySQL.Parameters.AddWithValue("@logradouro1", fornecedores.logradouro1)
                cmdMySQL.Parameters.AddWithValue("@numero1", fornecedores.numero1)
                cmdMySQL.Parameters.AddWithValue("@complemento1", fornecedores.complemento1)
                cmdMySQL.Parameters.AddWithValue("@bairro1", fornecedores.bairro1)
                cmdMySQL.Parameters.AddWithValue("@municipio1", fornecedores.municipio1)
                cmdMySQL.Parameters.AddWithValue("@codmunicipio1", fornecedores.codmunicipio1)
                cmdMySQL.Parameters.AddWithValue("@tel3", fornecedores.tel3)
                cmdMySQL.Parameters.AddWithValue("@tel2", fornecedores.tel2)
                cmdMySQL.Parameters.AddWithValue("@tel1", fornecedores.tel1)
                cmdMySQL.Parameters.AddWithValue("@tel", fornecedores.tel)
                cmdMySQL.Parameters.AddWithValue("@email2", fornecedores.email2)
                cmdMySQL.Parameters.AddWithValue("@email1", fornecedores.email1)
                cmdMySQL.Parameters.AddWithValue("@email", fornecedores.email)
                cmdMySQL.Parameters.AddWithValue("@fundacao", fornecedores.fundacao)
                cmdMySQL.Parameters.AddWithValue("@suframa", fornecedores.suframa)
                cmdMySQL.Parameters.AddWithValue("@pais", fornecedores.pais)
                cmdMySQL.Parameters.AddWithValue("@codpais", fornecedores.codpais)
                cmdMySQL.Parameters.AddWithValue("@banco", fornecedores.banco)
                cmdMySQL.Parameters.AddWithValue("@codbanco", fornecedores.codbanco)
                cmdMySQL.Parameters.AddWithValue("@agencia", fornecedores.agencia)
                cmdMySQL.Parameters.AddWithValue("@conta", fornecedores.conta)
                cmdMySQL.Parameters.AddWithValue("@operacao", fornecedores.operacao)
                cmdMySQL.Parameters.AddWithValue("@limcred", fornecedores.limcred)
                cmdMySQL.Parameters.AddWithValue("@bloqueado", fornecedores.bloqueado)
                cmdMySQL.Parameters.AddWithValue("@obs", fornecedores.obs)
                cmdMySQL.Parameters.AddWithValue("@comissaoservicos", fornecedores.comissaoservicos)
                cmdMySQL.Parameters.AddWithValue("@comissaoprodutos", fornecedores.comissaoprodutos)
                ' The connection opens only after every parameter is bound and is closed right
                ' after the single statement. On an exception, Finally disposes it.
                connectionMySQL.Open()
                cmdMySQL.ExecuteNonQuery()
                connectionMySQL.Close()
                ' "1" is the success marker; failures begin with "ERRO:", so callers tell the two
                ' apart by the text.
                Return "1"
            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@codigo", fornecedores.codigo)
                cmd.Parameters.AddWithValue("@razaosocial", fornecedores.razaosocial)
                cmd.Parameters.AddWithValue("@cnpj", fornecedores.cnpj)
                cmd.Parameters.AddWithValue("@datacadastro", fornecedores.datacadastro)
                cmd.Parameters.AddWithValue("@tipopessoa", fornecedores.tipopessoa)
                cmd.Parameters.AddWithValue("@ativo", fornecedores.ativo)
                cmd.Parameters.AddWithValue("@fantasia", fornecedores.fantasia)
                cmd.Parameters.AddWithValue("@ie", fornecedores.ie)
                cmd.Parameters.AddWithValue("@im", fornecedores.im)
                cmd.Parameters.AddWithValue("@responsavel", fornecedores.responsavel)
                cmd.Parameters.AddWithValue("@codexterno", fornecedores.codexterno)
                cmd.Parameters.AddWithValue("@cep", fornecedores.cep)
                cmd.Parameters.AddWithValue("@estado", fornecedores.estado)
                cmd.Parameters.AddWithValue("@logradouro", fornecedores.logradouro)
                cmd.Parameters.AddWithValue("@numero", fornecedores.numero)
                cmd.Parameters.AddWithValue("@complemento", fornecedores.complemento)
                cmd.Parameters.AddWithValue("@bairro", fornecedores.bairro)
                cmd.Parameters.AddWithValue("@municipio", fornecedores.municipio)
                cmd.Parameters.AddWithValue("@codmunicipio", fornecedores.codmunicipio)
                cmd.Parameters.AddWithValue("@cep1", fornecedores.cep1)
                cmd.Parameters.AddWithValue("@estado1", fornecedores.estado1)
                cmd.Parameters.AddWithValue("@logradouro1", fornecedores.logradouro1)
                cmd.Parameters.AddWithValue("@numero1", fornecedores.numero1)
                cmd.Parameters.AddWithValue("@complemento1", fornecedores.complemento1)
                cmd.Parameters.AddWithValue("@bairro1", fornecedores.bairro1)
                cmd.Parameters.AddWithValue("@municipio1", fornecedores.municipio1)
                cmd.Parameters.AddWithValue("@codmunicipio1", fornecedores.codmunicipio1)
                cmd.Parameters.AddWithValue("@tel3", fornecedores.tel3)
                cmd.Parameters.AddWithValue("@tel2", fornecedores.tel2)
                cmd.Parameters.AddWithValue("@tel1", fornecedores.tel1)
                cmd.Parameters.AddWithValue("@tel", fornecedores.tel)
                cmd.Parameters.AddWithValue("@email2", fornecedores.email2)
                cmd.Parameters.AddWithValue("@email1", fornecedores.email1)
                cmd.Parameters.AddWithValue("@email", fornecedores.email)
                cmd.Parameters.AddWithValue("@fundacao", fornecedores.fundacao)
                cmd.Parameters.AddWithValue("@suframa", fornecedores.suframa)
                cmd.Parameters.AddWithValue("@pais", fornecedores.pais)
                cmd.Parameters.AddWithValue("@codpais", fornecedores.codpais)
                cmd.Parameters.AddWithValue("@banco", fornecedores.banco)
                cmd.Parameters.AddWithValue("@codbanco", fornecedores.codbanco)
                cmd.Parameters.AddWithValue("@agencia", fornecedores.agencia)
                cmd.Parameters.AddWithValue("@conta", fornecedores.conta)
                cmd.Parameters.AddWithValue("@operacao", fornecedores.operacao)
                cmd.Parameters.AddWithValue("@limcred", fornecedores.limcred)
                cmd.Parameters.AddWithValue("@bloqueado", fornecedores.bloqueado)
                cmd.Parameters.AddWithValue("@obs", fornecedores.obs)
                cmd.Parameters.AddWithValue("@comissaoservicos", fornecedores.comissaoservicos)
                cmd.Parameters.AddWithValue("@comissaoprodutos", fornecedores.comissaoprodutos)
                connection.Open()
                cmd.ExecuteNonQuery()
                connection.Close()
                Return "1"
            End If
        Catch ex As Exception
            ' Inside a Catch, Err.Description carries the same message as ex. Mid(diagnostico, 1,
            ' 100) keeps the first 100 characters: a 250-character message contributes 100, and a
            ' 40-character one is kept whole.
            Dim diagnostico As String = Err.Description
            Return "ERRO: Atualizando fornecedor: " & Mid(diagnostico, 1, 100)
        Finally
            ' Finally runs after either Return or the Catch, so both connection objects are
            ' released even when Open or ExecuteNonQuery fails.
            connectionMySQL.Dispose()
            connection.Dispose()
        End Try
    End Function
    'consultar fornecedores
    Public Function Consultarfornecedores(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable
        Dim connection As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        Dim tabela As New DataTable
        Dim DS As New DataSet
        Try
            ' This assigns the field, not a local, so Me.strInstrucao below picks up the SELECT.
            strInstrucao = "SELECT codigo, razaosocial AS nome FROM fornecedores"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                connectionMySQL.Open()
                ' The connection is already open, so Fill leaves it open and the Close below ends
                ' it. DS.Tables(0) is the only result set the single SELECT produces.
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            Return tabela
        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            ' Nothing is the only failure signal here; the message in diagnostico is not passed
            ' on.
            Return Nothing
        End Try
    End Function
#Region "excluir fornecedores"
    ''' <summary>
    ''' Deletes the record with the given codigo. There is no Catch, so failures throw to the caller.
    ''' True is returned whenever the statement runs, even if no row matched.
    ''' </summary>
    Public Function Excluirfornecedores(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim connection As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        ' The field is set before Try, and the Try still encloses the whole branch. Finally
        ' therefore disposes both connections when Open or the delete fails, while the exception
        ' still reaches the caller.
        strInstrucao = "DELETE FROM fornecedores WHERE codigo = @codigo"
        Try
        If tipobase = "2" Then
            cmdMySQL.CommandText = Me.strInstrucao
            cmdMySQL.Connection = connectionMySQL
            ' codigo arrives as an Integer, so the parameter is sent as a number. The verify and
            ' read methods below send the code as text.
            cmdMySQL.Parameters.AddWithValue("@codigo", codigo)
            connectionMySQL.Open()
            cmdMySQL.ExecuteNonQuery()
            connectionMySQL.Close()

            Return True

        Else

            cmd.CommandText = Me.strInstrucao
            cmd.Connection = connection
            cmd.Parameters.AddWithValue("@codigo", codigo)
            connection.Open()
            cmd.ExecuteNonQuery()
            connection.Close()

            Return True
        End If
        Finally
            connectionMySQL.Dispose()
            connection.Dispose()
        End Try


    End Function
    ''' <summary>
    ''' Empties the fornecedores table with one DELETE and returns True once it has run. There is no
    ''' Try here, so an exception from Open or ExecuteNonQuery goes straight to the caller and True
    ''' never comes back in that case.
    ''' </summary>
    Public Function ExcluirTodososfornecedores(ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim connection As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        ' With no WHERE clause, the statement removes every row of the table.
        strInstrucao = "DELETE FROM fornecedores"
        If tipobase = "2" Then
            cmdMySQL.CommandText = Me.strInstrucao
            cmdMySQL.Connection = connectionMySQL

            connectionMySQL.Open()
            cmdMySQL.ExecuteNonQuery()
            connectionMySQL.Close()

            Return True

        Else

            cmd.CommandText = Me.strInstrucao
            cmd.Connection = connection

            connection.Open()
            cmd.ExecuteNonQuery()
            connection.Close()

            Return True
        End If


    End Function
    ''' <summary>
    ''' Inserts one new row built from every field of fornecedores. It returns "1" when the insert
    ''' runs, or "ERRO: Não foi possível SALVAR! " plus at most 100 characters of the message.
    ''' verificasecodigofornecedoresexiste and RetornaMaiorcodigoCadastradofornecedores in this
    ''' class can report whether a code is already taken and which code is highest.
    ''' </summary>
    Public Function Gravarfornecedores(ByVal fornecedores As fornecedoresObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim bitAtivo As Integer
        If fornecedores.ativo = True Then bitAtivo = 1 Else bitAtivo = 0
        Dim connection As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)

        Try
            ' There is no column list, so the 48 values fill the table's columns by position. The
            ' order here has to match the table definition exactly, and a table with a different
            ' column count makes the insert fail. Note that tel runs up to tel3, then email2 down
            ' to email.
            strInstrucao = "INSERT INTO fornecedores VALUES(@codigo, @razaosocial , @cnpj,  @datacadastro, @tipopessoa,  @ativo, @fantasia, @ie, @im, @responsavel, @codexterno, @cep, @estado, @logradouro,  @numero, @complemento, @bairro, @municipio, @codmunicipio, @cep1, @estado1, @logradouro1, @numero1, @complemento1, @bairro1, @municipio1, @codmunicipio1, @tel, @tel1,  @tel2, @tel3, @email2, @email1, @email, @fundacao, @suframa, @pais, @codpais, @banco, @codbanco, @agencia, @conta, @operacao, @limcred,  @bloqueado, @obs, @comissaoservicos, @comissaoprodutos)"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                ' Binding is by name, so this list can follow a different order from VALUES
                ' without moving any value to another column. Here tel3 is bound first, while tel
                ' comes first in the statement.
                cmdMySQL.Parameters.AddWithValue("@codigo", fornecedores.codigo)
                cmdMySQL.Parameters.AddWithValue("@razaosocial", fornecedores.razaosocial)
                cmdMySQL.Parameters.AddWithValue("@cnpj", fornecedores.cnpj)
                cmdMySQL.Parameters.AddWithValue("@datacadastro", fornecedores.datacadastro)
                cmdMySQL.Parameters.AddWithValue("@tipopessoa", fornecedores.tipopessoa)
                cmdMySQL.Parameters.AddWithValue("@ativo", fornecedores.ativo)
                cmdMySQL.Parameters.AddWithValue("@fantasia", fornecedores.fantasia)
                cmdMySQL.Parameters.AddWithValue("@ie", fornecedores.ie)
                cmdMySQL.Parameters.AddWithValue("@im", fornecedores.im)
                cmdMySQL.Parameters.AddWithValue("@responsavel", fornecedores.responsavel)
                cmdMySQL.Parameters.AddWithValue("@codexterno", fornecedores.codexterno)
                cmdMySQL.Parameters.AddWithValue("@cep", fornecedores.cep)
                cmdMySQL.Parameters.AddWithValue("@estado", fornecedores.estado)
                cmdMySQL.Parameters.AddWithValue("@logradouro", fornecedores.logradouro)
                cmdMySQL.Parameters.AddWithValue("@numero", fornecedores.numero)
                cmdMySQL.Parameters.AddWithValue("@complemento", fornecedores.complemento)
                cmdMySQL.Parameters.AddWithValue("@bairro", fornecedores.bairro)
                cmdMySQL.Parameters.AddWithValue("@municipio", fornecedores.municipio)
                cmdMySQL.Parameters.AddWithValue("@codmunicipio", fornecedores.codmunicipio)
                cmdMySQL.Parameters.AddWithValue("@cep1", fornecedores.cep1)
                cmdMySQL.Parameters.AddWithValue("@estado1", fornecedores.estado1)
                cmdMySQL.Parameters.AddWithValue("@logradouro1", fornecedores.logradouro1)
                cmdMySQL.Parameters.AddWithValue("@numero1", fornecedores.numero1)
                cmdMySQL.Parameters.AddWithValue("@complemento1", fornecedores.complemento1)
                cmdMySQL.Parameters.AddWithValue("@bairro1", fornecedores.bairro1)
                cmdMySQL.Parameters.AddWithValue("@municipio1", fornecedores.municipio1)
                cmdMySQL.Parameters.AddWithValue("@codmunicipio1", fornecedores.codmunicipio1)
                cmdMySQL.Parameters.AddWithValue("@tel3", fornecedores.tel3)
                cmdMySQL.Parameters.AddWithValue("@tel2", fornecedores.tel2)
                cmdMySQL.Parameters.AddWithValue("@tel1", fornecedores.tel1)
                cmdMySQL.Parameters.AddWithValue("@tel", fornecedores.tel)
                cmdMySQL.Parameters.AddWithValue("@email2", fornecedores.email2)
                cmdMySQL.Parameters.AddWithValue("@email1", fornecedores.email1)
                cmdMySQL.Parameters.AddWithValue("@email", fornecedores.email)
                cmdMySQL.Parameters.AddWithValue("@fundacao", fornecedores.fundacao)
                cmdMySQL.Parameters.AddWithValue("@suframa", fornecedores.suframa)
                cmdMySQL.Parameters.AddWithValue("@pais", fornecedores.pais)
                cmdMySQL.Parameters.AddWithValue("@codpais", fornecedores.codpais)
                cmdMySQL.Parameters.AddWithValue("@banco", fornecedores.banco)
                cmdMySQL.Parameters.AddWithValue("@codbanco", fornecedores.codbanco)
                cmdMySQL.Parameters.AddWithValue("@agencia", fornecedores.agencia)
                cmdMySQL.Parameters.AddWithValue("@conta", fornecedores.conta)
                cmdMySQL.Parameters.AddWithValue("@operacao", fornecedores.operacao)
                cmdMySQL.Parameters.AddWithValue("@limcred", fornecedores.limcred)
                cmdMySQL.Parameters.AddWithValue("@bloqueado", fornecedores.bloqueado)
                cmdMySQL.Parameters.AddWithValue("@obs", fornecedores.obs)
                cmdMySQL.Parameters.AddWithValue("@comissaoservicos", fornecedores.comissaoservicos)
                cmdMySQL.Parameters.AddWithValue("@comissaoprodutos", fornecedores.comissaoprodutos)
                connectionMySQL.Open()
                cmdMySQL.ExecuteNonQuery()
                connectionMySQL.Close()
                Return "1"
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@codigo", fornecedores.codigo)
                cmd.Parameters.AddWithValue("@razaosocial", fornecedores.razaosocial)
                cmd.Parameters.AddWithValue("@cnpj", fornecedores.cnpj)
                cmd.Parameters.AddWithValue("@datacadastro", fornecedores.datacadastro)
                cmd.Parameters.AddWithValue("@tipopessoa", fornecedores.tipopessoa)
                cmd.Parameters.AddWithValue("@ativo", fornecedores.ativo)
                cmd.Parameters.AddWithValue("@fantasia", fornecedores.fantasia)
                cmd.Parameters.AddWithValue("@ie", fornecedores.ie)
                cmd.Parameters.AddWithValue("@im", fornecedores.im)
                cmd.Parameters.AddWithValue("@responsavel", fornecedores.responsavel)
                cmd.Parameters.AddWithValue("@codexterno", fornecedores.codexterno)
                cmd.Parameters.AddWithValue("@cep", fornecedores.cep)
                cmd.Parameters.AddWithValue("@estado", fornecedores.estado)
                cmd.Parameters.AddWithValue("@logradouro", fornecedores.logradouro)
                cmd.Parameters.AddWithValue("@numero", fornecedores.numero)
                cmd.Parameters.AddWithValue("@complemento", fornecedores.complemento)
                cmd.Parameters.AddWithValue("@bairro", fornecedores.bairro)
                cmd.Parameters.AddWithValue("@municipio", fornecedores.municipio)
                cmd.Parameters.AddWithValue("@codmunicipio", fornecedores.codmunicipio)
                cmd.Parameters.AddWithValue("@cep1", fornecedores.cep1)
                cmd.Parameters.AddWithValue("@estado1", fornecedores.estado1)
                cmd.Parameters.AddWithValue("@logradouro1", fornecedores.logradouro1)
                cmd.Parameters.AddWithValue("@numero1", fornecedores.numero1)
                cmd.Parameters.AddWithValue("@complemento1", fornecedores.complemento1)
                cmd.Parameters.AddWithValue("@bairro1", fornecedores.bairro1)
                cmd.Parameters.AddWithValue("@municipio1", fornecedores.municipio1)
                cmd.Parameters.AddWithValue("@codmunicipio1", fornecedores.codmunicipio1)
                cmd.Parameters.AddWithValue("@tel3", fornecedores.tel3)
                cmd.Parameters.AddWithValue("@tel2", fornecedores.tel2)
                cmd.Parameters.AddWithValue("@tel1", fornecedores.tel1)
                cmd.Parameters.AddWithValue("@tel", fornecedores.tel)
                cmd.Parameters.AddWithValue("@email2", fornecedores.email2)
                cmd.Parameters.AddWithValue("@email1", fornecedores.email1)
                cmd.Parameters.AddWithValue("@email", fornecedores.email)
                cmd.Parameters.AddWithValue("@fundacao", fornecedores.fundacao)
                cmd.Parameters.AddWithValue("@suframa", fornecedores.suframa)
                cmd.Parameters.AddWithValue("@pais", fornecedores.pais)
                cmd.Parameters.AddWithValue("@codpais", fornecedores.codpais)
                cmd.Parameters.AddWithValue("@banco", fornecedores.banco)
                cmd.Parameters.AddWithValue("@codbanco", fornecedores.codbanco)
                cmd.Parameters.AddWithValue("@agencia", fornecedores.agencia)
                cmd.Parameters.AddWithValue("@conta", fornecedores.conta)
                cmd.Parameters.AddWithValue("@operacao", fornecedores.operacao)
                cmd.Parameters.AddWithValue("@limcred", fornecedores.limcred)
                cmd.Parameters.AddWithValue("@bloqueado", fornecedores.bloqueado)
                cmd.Parameters.AddWithValue("@obs", fornecedores.obs)
                cmd.Parameters.AddWithValue("@comissaoservicos", fornecedores.comissaoservicos)
                cmd.Parameters.AddWithValue("@comissaoprodutos", fornecedores.comissaoprodutos)
                connection.Open()
                cmd.ExecuteNonQuery()
                connection.Close()
                Return "1"
        End If

        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            ' A failure on either branch ends here. The caller receives the fixed prefix and at
            ' most the first 100 characters of the message.
            Return "ERRO: Não foi possível SALVAR! " & Mid(Err.Description, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Answers whether a code is registered. It returns "0" when no row matches, "1" when at least
    ''' one does, and "ERRO: " plus at most 100 characters of the message on failure. The answer is
    ''' a string, so callers compare text, not numbers.
    ''' </summary>
    Public Function verificasecodigofornecedoresexiste(ByVal codigofornecedores As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim tabela As New DataTable
        Dim DS As New DataSet

        Dim connection As New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        Try
            ' SELECT * fetches whole rows although only the row count is used below.
            strInstrucao = "SELECT * FROM fornecedores where codigo = @codigo"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                ' The code is bound as the string the caller passed.
                cmdMySQL.Parameters.AddWithValue("@codigo", codigofornecedores)
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@codigo", codigofornecedores)
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            ' Any number of matching rows, one or several, gives "1".
            If tabela.Rows.Count = 0 Then
                'não existe este codigo cadastrado
                Return "0"
            Else
                Return "1"
            End If

        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Return "ERRO: " & Mid(Err.Description, 1, 100)
        End Try

    End Function
    ''' <summary>
    ''' Looks a supplier up by codigo and returns 48 strings in a fixed order that callers read by
    ''' index. Index 0 is codigo, 1 datacadastro, 2 razaosocial, 3 tipopessoa, 4 ativo and 8 cnpj.
    ''' No match returns Nothing, and a failure returns the three-entry list "ERRO", message, error
    ''' number.
    ''' </summary>
    Public Function Retornadadosfornecedores(ByVal codigofornecedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        ' The connection objects are created inside Try, so a bad connection string is also
        ' reported through the "ERRO" list.
        Try
            Dim connection As New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connectionMySQL As New MySqlConnection(strConexao)
            Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
            Dim tabela As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT * FROM fornecedores where codigo = @codigo"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                cmdMySQL.Parameters.AddWithValue("@codigo", codigofornecedor)
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@codigo", codigofornecedor)
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            If tabela.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim TABELARESULTANTE As List(Of String) = New List(Of String)
                ' Column values go through ToString, so a NULL column becomes an empty string
                ' rather than raising an error.
                For Each row As DataRow In tabela.Rows
                    TABELARESULTANTE.Add(row("codigo").ToString)
                    TABELARESULTANTE.Add(row("datacadastro").ToString)
                    TABELARESULTANTE.Add(row("razaosocial").ToString)
                    ' The text of tipopessoa and ativo follows the column type as read: a Boolean
                    ' column gives "True" or "False", a numeric one gives "1" or "0".
                    TABELARESULTANTE.Add(row("tipopessoa").ToString)
                    TABELARESULTANTE.Add(row("ativo").ToString)
                    TABELARESULTANTE.Add(row("fantasia").ToString)
                    TABELARESULTANTE.Add(row("ie").ToString)
                    TABELARESULTANTE.Add(row("im").ToString)
                    TABELARESULTANTE.Add(row("cnpj").ToString)
                    TABELARESULTANTE.Add(row("responsavel").ToString)
                    TABELARESULTANTE.Add(row("codexterno").ToString)
                    TABELARESULTANTE.Add(row("cep").ToString)
                    TABELARESULTANTE.Add(row("estado").ToString)
                    TABELARESULTANTE.Add(row("logradouro").ToString)
                    TABELARESULTANTE.Add(row("numero").ToString)
                    TABELARESULTANTE.Add(row("complemento").ToString)
                    TABELARESULTANTE.Add(row("bairro").ToString)
                    TABELARESULTANTE.Add(row("municipio").ToString)
                    TABELARESULTANTE.Add(row("codmunicipio").ToString)
                    TABELARESULTANTE.Add(row("cep1").ToString)
                    TABELARESULTANTE.Add(row("estado1").ToString)
                    TABELARESULTANTE.Add(row("logradouro1").ToString)
                    TABELARESULTANTE.Add(row("numero1").ToString)
                    TABELARESULTANTE.Add(row("complemento1").ToString)
                    TABELARESULTANTE.Add(row("bairro1").ToString)
                    TABELARESULTANTE.Add(row("municipio1").ToString)
                    TABELARESULTANTE.Add(row("codmunicipio1").ToString)
                    TABELARESULTANTE.Add(row("tel3").ToString)
                    TABELARESULTANTE.Add(row("tel2").ToString)
                    TABELARESULTANTE.Add(row("tel1").ToString)
                    TABELARESULTANTE.Add(row("tel").ToString)
                    TABELARESULTANTE.Add(row("email2").ToString)
                    TABELARESULTANTE.Add(row("email1").ToString)
                    TABELARESULTANTE.Add(row("email").ToString)
                    TABELARESULTANTE.Add(row("fundacao").ToString)
                    TABELARESULTANTE.Add(row("suframa").ToString)
                    TABELARESULTANTE.Add(row("pais").ToString)
                    TABELARESULTANTE.Add(row("codpais").ToString)
                    TABELARESULTANTE.Add(row("banco").ToString)
                    TABELARESULTANTE.Add(row("codbanco").ToString)
                    TABELARESULTANTE.Add(row("agencia").ToString)
                    TABELARESULTANTE.Add(row("conta").ToString)
                    TABELARESULTANTE.Add(row("operacao").ToString)
                    TABELARESULTANTE.Add(row("limcred").ToString)
                    TABELARESULTANTE.Add(row("bloqueado").ToString)
                    TABELARESULTANTE.Add(row("obs").ToString)
                    TABELARESULTANTE.Add(row("comissaoservicos").ToString)
                    TABELARESULTANTE.Add(row("comissaoprodutos").ToString)
                    ' The Return sits inside the loop, so only the first row the database returns
                    ' is used. Any further rows with the same code are ignored.
                    Return TABELARESULTANTE
                Next
                Return Nothing
            End If
        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            ' Err.Number is added to a List(Of String) through VB's implicit conversion, so an
            ' error number of 5 becomes "5".
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Returns active suppliers as one flat list of nine entries per row. ativo is reported as "1"
    ''' for any stored value other than "0". Failure returns "ERRO", the message and the number.
    ''' </summary>
    Public Function Retornadadostodososfornecedoresativos(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim connection As New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connectionMySQL As New MySqlConnection(strConexao)
            Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
            Dim tabela As New DataTable
            Dim DS As New DataSet


            ' Any ativo other than 0 counts as active. A NULL ativo is left out, because a
            ' comparison with NULL is never true. fornecedores has no nome, nascimento or cpf:
            ' razaosocial, fundacao and cnpj are read in their places, and expiracao and pass, which
            ' it has no column for, come back empty.
            strInstrucao = "Select *, razaosocial AS nome, fundacao AS nascimento, cnpj AS cpf, '' AS expiracao, '' AS pass FROM fornecedores where ativo <> '0'"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If
            ' Flattens each active row into nine entries: codigo, nome, datacadastro, the 1/0
            ' flag, nascimento, codexterno, cpf, expiracao and pass. Row k starts at index 9k, so
            ' three active suppliers give 27 entries with the third codigo at index 18. No active
            ' rows gives an empty list, not Nothing.
            Dim TABELARESULTANTE As List(Of String) = New List(Of String)
            For Each row As DataRow In tabela.Rows
                Dim senha As String
                TABELARESULTANTE.Add(row("codigo").ToString)
                TABELARESULTANTE.Add(row("nome").ToString)
                TABELARESULTANTE.Add(row("datacadastro").ToString)
                ' A bit column read as a Boolean gives "True", which is not "0", so it is also
                ' reported as "1"; a numeric 1 gives "1" directly.
                If row("ativo").ToString <> "0" Then
                    TABELARESULTANTE.Add("1")
                Else
                    TABELARESULTANTE.Add("0")
                End If
                TABELARESULTANTE.Add(row("nascimento").ToString)
                TABELARESULTANTE.Add(row("codexterno").ToString)
                TABELARESULTANTE.Add(row("cpf").ToString)
                ' expiracao comes from the '' in the SELECT, so this entry is empty. Replace would
                ' only strip slashes, turning "12/25" into "1225".
                TABELARESULTANTE.Add(row("expiracao").ToString.Replace("/", ""))
                senha = row("pass").ToString
                ' The value is added as an Object and converted to String implicitly. Since the
                ' SELECT yields '' for pass, the entry is an empty string.
                TABELARESULTANTE.Add(row("pass"))
            Next
            Return TABELARESULTANTE
        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Searches suppliers by one of four fields chosen by tipobusca and returns four entries per
    ''' match: razaosocial, codigo, cnpj, email. Two matches give eight entries with the second name
    ''' at index 4. No match gives an empty list, and a non-numeric code search gives "ERRO" and a
    ''' message.
    ''' </summary>
    Public Function Localizarfornecedores(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim fornecedores As New Dadosfornecedores
        Dim dt As New DataSet
        Dim tabela As New DataTable

        Dim connection As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        Dim tabelaresultante As List(Of String) = New List(Of String)
        Dim valorbusca As String = strbusca
        ' Only tipobusca 0 to 3 set a statement. For any other value the field keeps its earlier
        ' contents, and the command runs that text with @busca bound.
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT * FROM fornecedores where razaosocial like @busca"
                ' Wrapping the text in "%" makes a contains-match: "ABC" becomes "%ABC%" and
                ' matches any name with ABC anywhere in it. A "%" or "_" typed by the user stays a
                ' wildcard.
                valorbusca = "%" & strbusca & "%"
            Case 1
                ' The check runs before any connection is opened. For "12a" IsNumeric is False and
                ' the method returns at once with the two-entry error list.
                If IsNumeric(strbusca) = False Then
                    tabelaresultante.Add("ERRO")
                    tabelaresultante.Add("Busca por Código deve ser Numérica")
                    Return tabelaresultante
                End If
                ' valorbusca stays as strbusca here, so the code is compared exactly, without
                ' wildcards.
                strInstrucao = "SELECT * FROM fornecedores where codigo = @busca"

            Case 2
                strInstrucao = "SELECT * FROM fornecedores where cnpj like @busca"
                valorbusca = "%" & strbusca & "%"
            Case 3
                ' @busca appears twice but needs only one parameter, because both references are
                ' matched by name. A match in either email column is enough.
                strInstrucao = "SELECT * FROM fornecedores where email like @busca OR email2 like @busca "
                valorbusca = "%" & strbusca & "%"
        End Select

        ' There is no Catch in this method, so connection or query failures throw to the caller. The
        ' other lookups return an "ERRO" list instead.
        Try
        If tipobase = "2" Then
            cmdMySQL.CommandText = Me.strInstrucao
            cmdMySQL.Connection = connectionMySQL
            ' The one parameter serves all four statements, since each names its value @busca.
            cmdMySQL.Parameters.AddWithValue("@busca", valorbusca)
            connectionMySQL.Open()
            Dim DA As New MySqlDataAdapter(cmdMySQL)
            DA.Fill(dt)
            tabela = dt.Tables(0)
            connectionMySQL.Close()
        Else

            cmd.CommandText = Me.strInstrucao
            cmd.Connection = connection
            cmd.Parameters.AddWithValue("@busca", valorbusca)
            connection.Open()
            Dim DA As New SqlDataAdapter(cmd)
            DA.Fill(dt)
            tabela = dt.Tables(0)
            connection.Close()
        End If
        Finally
            ' Finally disposes both connections after success or failure. An exception still
            ' propagates, so the loop below never runs on failure.
            connectionMySQL.Dispose()
            connection.Dispose()
        End Try

        ' tabela is a filled, disconnected DataTable, so its rows can be read after the
        ' connections are disposed.
        For Each row As DataRow In tabela.Rows
            tabelaresultante.Add(row("razaosocial").ToString)
            tabelaresultante.Add(row("codigo").ToString)
            tabelaresultante.Add(row("cnpj").ToString)
            tabelaresultante.Add(row("email").ToString)
        Next

        Return tabelaresultante

    End Function


    ''' <summary>
    ''' Finds a supplier by exact cnpj and returns 28 entries for the first match, or
    ''' "NAOENCONTRADO" followed by the searched cnpj when none matches. Failures return "ERRO",
    ''' message, number. The cnpj must match the stored text exactly, including any punctuation.
    ''' </summary>
    Public Function Retornadadosfornecedoresviacnpj(ByVal cnpjfornecedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim connection As New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connectionMySQL As New MySqlConnection(strConexao)
            Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
            Dim tabela As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT * FROM fornecedores where cnpj = @cnpj"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                cmdMySQL.Parameters.AddWithValue("@cnpj", cnpjfornecedor)
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@cnpj", cnpjfornecedor)
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            If tabela.Rows.Count = 0 Then
                Dim naoencontrado As List(Of String) = New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                naoencontrado.Add(cnpjfornecedor)
                Return naoencontrado
            Else
                Dim TABELARESULTANTE As List(Of String) = New List(Of String)
                ' Layout: 0 codigo, 1 razaosocial, 2 to 7 first address, 8 cnpj, 9 ie, 10 phone,
                ' 11 to 17 second address, 18 codmunicipio, 19 tipopessoa, 20 im, 21 operacao, 22
                ' complemento, 23 email, 24 codpais, 25 pais, 26 fantasia, 27 email. email
                ' therefore appears at both 23 and 27.
                For Each row As DataRow In tabela.Rows
                    TABELARESULTANTE.Add(row("codigo").ToString)
                    TABELARESULTANTE.Add(row("razaosocial").ToString)
                    TABELARESULTANTE.Add(row("logradouro").ToString)
                    TABELARESULTANTE.Add(row("numero").ToString)
                    TABELARESULTANTE.Add(row("bairro").ToString)
                    TABELARESULTANTE.Add(row("municipio").ToString)
                    TABELARESULTANTE.Add(row("cep").ToString)
                    TABELARESULTANTE.Add(row("estado").ToString)
                    TABELARESULTANTE.Add(row("cnpj").ToString)
                    TABELARESULTANTE.Add(row("ie").ToString)
                    Dim telefone As String = row("tel").ToString
                    ' A phone holding nothing but dashes, parentheses or spaces is replaced by the
                    ' fixed placeholder. "( ) -" reduces to an empty string after the removals and
                    ' Trim, and so does a NULL tel, while "(11)5555-1234" is kept unchanged.
                    If telefone.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then telefone = "(00)00000-0000"
                    TABELARESULTANTE.Add(telefone)
                    TABELARESULTANTE.Add(row("logradouro1").ToString)
                    TABELARESULTANTE.Add(row("numero1").ToString)
                    TABELARESULTANTE.Add(row("bairro1").ToString)
                    TABELARESULTANTE.Add(row("municipio1").ToString)
                    TABELARESULTANTE.Add(row("cep1").ToString)
                    TABELARESULTANTE.Add(row("estado1").ToString)
                    TABELARESULTANTE.Add(row("codmunicipio1").ToString)
                    TABELARESULTANTE.Add(row("codmunicipio").ToString)
                    TABELARESULTANTE.Add(row("tipopessoa").ToString)
                    TABELARESULTANTE.Add(row("im").ToString)
                    TABELARESULTANTE.Add(row("operacao").ToString)
                    TABELARESULTANTE.Add(row("complemento").ToString)
                    TABELARESULTANTE.Add(row("email").ToString)
                    TABELARESULTANTE.Add(row("codpais").ToString)
                    TABELARESULTANTE.Add(row("pais").ToString)
                    TABELARESULTANTE.Add(row("fantasia").ToString)
                    TABELARESULTANTE.Add(row("email").ToString)

                    ' Returning inside the loop means only the first row with this cnpj is
                    ' reported.
                    Return TABELARESULTANTE
                Next

                Dim listavazia As List(Of String) = New List(Of String)
                listavazia.Add("NAOENCONTRADO")
                listavazia.Add(cnpjfornecedor)
                Return listavazia

            End If

        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest codigo, 0 when the table is empty, or -1 on failure. With codes 3, 7 and
    ''' 12 it returns 12.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradofornecedores(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim tabela As New DataTable
        Dim DS As New DataSet
        Dim connection As New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strConexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        Try
            ' MAX over an empty table still yields one row holding NULL, which reaches the loop
            ' below as an empty string.
            strInstrucao = "SELECT max(codigo) FROM fornecedores"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            For Each row As DataRow In tabela.Rows
                ' DBNull.ToString is an empty string, so an empty table returns 0 rather than
                ' raising a conversion error.
                If row(0).ToString = "" Then Return 0
                ' A value that is not a whole number in Int32 range makes ToInt32 throw, and the
                ' Catch turns that into -1.
                Return Convert.ToInt32(row(0).ToString)
            Next
            Return "-1"
        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            ' The string "-1" is converted implicitly to the Integer return type, giving -1.
            Return "-1"
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Lists the distinct municipio names of suppliers whose estado starts with the given text, in
    ''' the order the rows arrive. No match returns "NAOENCONTRADO" followed by the input, and a
    ''' failure returns "ERRO", message, number.
    ''' </summary>
    Public Function Retornamunicipiosporestado(ByVal estadofornecedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim connection As New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connectionMySQL As New MySqlConnection(strConexao)
            Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
            Dim tabela As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT * FROM fornecedores where estado Like @estado"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                ' Only a trailing "%" is added, so this is a prefix match: "SP" finds estado
                ' values beginning with SP. An empty input becomes "%" and matches every row with
                ' a non-NULL estado.
                cmdMySQL.Parameters.AddWithValue("@estado", estadofornecedor & "%")
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@estado", estadofornecedor & "%")
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            If tabela.Rows.Count = 0 Then
                Dim naoencontrado As List(Of String) = New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                naoencontrado.Add(estadofornecedor)
                Return naoencontrado
            Else
                Dim TABELARESULTANTE As List(Of String) = New List(Of String)
                For Each row As DataRow In tabela.Rows
                    Dim municipio As String = row("municipio").ToString
                    ' Duplicates are dropped ignoring letter case, and the first spelling seen is
                    ' kept. "Campinas" followed by "CAMPINAS" yields one entry, "Campinas"; an
                    ' empty municipio is also kept once.
                    If verificasejaexistenalista(TABELARESULTANTE, municipio) = False Then
                        TABELARESULTANTE.Add(row("municipio").ToString)
                    End If
                Next

                Return TABELARESULTANTE

            End If

        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Linear scan comparing upper-cased text. For n rows the caller makes up to about n²/2
    ''' comparisons, which grows quickly for large tables.
    ''' </summary>
    Private Function verificasejaexistenalista(ByVal lista As List(Of String), ByVal municipio As String) As Boolean
        For i As Integer = 0 To lista.Count - 1
            If UCase(lista(i)) = UCase(municipio) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns every supplier in a state and municipality, 28 entries per row in the same layout as
    ''' the cnpj lookup. Row k starts at 28k, so three matches give 84 entries. No match returns
    ''' "NAOENCONTRADO" and the two inputs joined by a space.
    ''' </summary>
    Public Function Retornadadosfornecedoresviaestadoemuniciio(ByVal estadofornecedor As String, ByVal municipiofornecedor As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim connection As New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connectionMySQL As New MySqlConnection(strConexao)
            Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
            Dim tabela As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT * FROM fornecedores where estado LIKE @estado AND municipio = @municipio"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                ' Only the first two characters of the state are used as a prefix: "SP - São
                ' Paulo" becomes "SP%". municipio is compared exactly, with case handling left to
                ' the database collation.
                cmdMySQL.Parameters.AddWithValue("@estado", Mid(estadofornecedor, 1, 2) & "%")
                cmdMySQL.Parameters.AddWithValue("@municipio", municipiofornecedor)
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@estado", Mid(estadofornecedor, 1, 2) & "%")
                cmd.Parameters.AddWithValue("@municipio", municipiofornecedor)
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            If tabela.Rows.Count = 0 Then
                Dim naoencontrado As List(Of String) = New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                naoencontrado.Add(estadofornecedor & " " & municipiofornecedor)
                Return naoencontrado
            Else
                Dim TABELARESULTANTE As List(Of String) = New List(Of String)
                For Each row As DataRow In tabela.Rows
                    TABELARESULTANTE.Add(row("codigo").ToString)
                    TABELARESULTANTE.Add(row("razaosocial").ToString)
                    TABELARESULTANTE.Add(row("logradouro").ToString)
                    TABELARESULTANTE.Add(row("numero").ToString)
                    TABELARESULTANTE.Add(row("bairro").ToString)
                    TABELARESULTANTE.Add(row("municipio").ToString)
                    TABELARESULTANTE.Add(row("cep").ToString)
                    TABELARESULTANTE.Add(row("estado").ToString)
                    TABELARESULTANTE.Add(row("cnpj").ToString)
                    TABELARESULTANTE.Add(row("ie").ToString)
                    Dim telefone As String = row("tel").ToString
                    If telefone.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then telefone = "(00)00000-0000"
                    TABELARESULTANTE.Add(telefone)
                    TABELARESULTANTE.Add(row("logradouro1").ToString)
                    TABELARESULTANTE.Add(row("numero1").ToString)
                    TABELARESULTANTE.Add(row("bairro1").ToString)
                    TABELARESULTANTE.Add(row("municipio1").ToString)
                    TABELARESULTANTE.Add(row("cep1").ToString)
                    TABELARESULTANTE.Add(row("estado1").ToString)
                    TABELARESULTANTE.Add(row("codmunicipio1").ToString)
                    TABELARESULTANTE.Add(row("codmunicipio").ToString)
                    TABELARESULTANTE.Add(row("tipopessoa").ToString)
                    TABELARESULTANTE.Add(row("im").ToString)
                    TABELARESULTANTE.Add(row("operacao").ToString)
                    TABELARESULTANTE.Add(row("complemento").ToString)
                    TABELARESULTANTE.Add(row("email").ToString)
                    TABELARESULTANTE.Add(row("codpais").ToString)
                    TABELARESULTANTE.Add(row("pais").ToString)
                    TABELARESULTANTE.Add(row("fantasia").ToString)
                    TABELARESULTANTE.Add(row("email").ToString)
                Next
                ' Unlike the cnpj lookup, the Return comes after the loop, so every matching row
                ' is included.
                Return TABELARESULTANTE
            End If

        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Lists all supplier codes as zero-padded text, "NAOENCONTRADO" alone when the table is empty,
    ''' or a single "ERRO&lt;number&gt; - &lt;message&gt;" entry on failure. That last format
    ''' differs from the three-entry lists used elsewhere in this class.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosfornecedores(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim connection As New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(Me.strInstrucao, connection)
            Dim connectionMySQL As New MySqlConnection(strConexao)
            Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
            Dim tabela As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT codigo FROM fornecedores"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                connectionMySQL.Open()
                Dim DA As New MySqlDataAdapter(cmdMySQL)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connectionMySQL.Close()
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                connection.Open()
                Dim DA As New SqlDataAdapter(cmd)
                DA.Fill(DS)
                tabela = DS.Tables(0)
                connection.Close()
            End If


            If tabela.Rows.Count = 0 Then
                Dim naoencontrado As List(Of String) = New List(Of String)
                naoencontrado.Add("NAOENCONTRADO")
                Return naoencontrado
            Else
                Dim TABELARESULTANTE As List(Of String) = New List(Of String)
                For Each row As DataRow In tabela.Rows
                    Dim codigo As String = row("codigo").ToString
                    ' Int converts the text to a number, and the pattern pads it to eight digits:
                    ' 42 becomes "00000042". A code longer than eight digits, such as 123456789,
                    ' is printed in full, and a non-numeric value throws into the Catch.
                    TABELARESULTANTE.Add(Format(Int(codigo), "0000000#"))
                Next
                Return TABELARESULTANTE
            End If
        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Dim codigoerro As Integer = Err.Number
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Sets only the ativo column of the row with the given code and returns "1", or "ERRO:
    ''' Alterando Status de Cadastro do fornecedor: " plus at most 100 characters. Here tipobase is
    ''' a String, and "2" still selects MySQL.
    ''' </summary>
    Public Function AlteraStatusCadastrofornecedor(ByVal codigofornecedor As String, ByVal ativo As Integer, ByVal tipobase As String, ByVal strconexao As String) As String
        'atualizar fornecedores
        Dim connection As New SqlConnection(strconexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, connection)
        Dim connectionMySQL As New MySqlConnection(strconexao)
        Dim cmdMySQL As New MySqlCommand(Me.strInstrucao, connectionMySQL)
        Dim fornecedores As New fornecedoresObj
        ' The string code is converted implicitly to the Integer field before Try begins. A value
        ' such as "12a" throws a cast exception straight to the caller rather than returning an
        ' "ERRO" string.
        fornecedores.codigo = codigofornecedor
        ' Integer to Boolean conversion makes 0 False and any other value True, so passing 2 also
        ' stores the active state.
        fornecedores.ativo = ativo
        Try
            strInstrucao = "UPDATE fornecedores SET ativo = @ativo  Where codigo = @codigo"
            If tipobase = "2" Then
                cmdMySQL.CommandText = Me.strInstrucao
                cmdMySQL.Connection = connectionMySQL
                cmdMySQL.Parameters.AddWithValue("@codigo", fornecedores.codigo)
                ' ativo is bound as a Boolean, the same way the full update and insert bind it.
                cmdMySQL.Parameters.AddWithValue("@ativo", fornecedores.ativo)


                connectionMySQL.Open()
                cmdMySQL.ExecuteNonQuery()
                connectionMySQL.Close()
                Return "1"
            Else

                cmd.CommandText = Me.strInstrucao
                cmd.Connection = connection
                cmd.Parameters.AddWithValue("@codigo", fornecedores.codigo)
                cmd.Parameters.AddWithValue("@ativo", fornecedores.ativo)


                connection.Open()
                cmd.ExecuteNonQuery()
                connection.Close()
                ' As in the full update, the affected-row count is ignored, so "1" also comes back
                ' when no row has this code.
                Return "1"

            End If
        Catch ex As Exception
            Dim diagnostico As String = Err.Description
            Return "ERRO: Alterando Status de Cadastro do fornecedor: " & Mid(diagnostico, 1, 100)
        End Try
    End Function

End Class
