' Reads and writes the empresas table on either SQL Server or MySQL, choosing the provider on each
' call from tipobase: 2 uses MySqlConnector and any other value uses SqlClient. Each method builds
' its own connection from the caller's connection string and runs one parameterised statement,
' storing the text in the shared strInstrucao field first. Results come back loosely typed: writes
' return "1" or an "ERRO" string, and reads return DataTables or flat List(Of String) rows with
' fixed positions. empresasObj carries one row into the insert and update, and three of its
' columns, codmunicipio2, complemento2 and numero2, are also read and written by the narrower lot
' methods.
Imports System.Data.SqlClient
Imports MySqlConnector

''' <summary>
''' The only instance state is strInstrucao, so one instance can serve any number of calls in
''' sequence. Every call creates, opens and closes its own connection, and no statement here runs
''' inside a transaction. A caller that combines several of these methods therefore commits each
''' statement separately.
''' </summary>
Public Class Dadosempresas
    ''' <summary>
    ''' Holds the SQL text of the statement being run. Each method first builds its command objects
    ''' from whatever text was left by the previous call, then replaces both this field and
    ''' CommandText before executing. The value seen between calls is therefore the last statement
    ''' run, not an input.
    ''' </summary>
    Public strInstrucao As String = String.Empty
    ''' <summary>
    ''' One row of empresas as plain public fields. Each field name matches an @-parameter in the
    ''' INSERT of Gravarempresas and the UPDATE of Atualizarempresas, and the commands bind by those
    ''' names. Adding a column therefore means a field here, a placeholder in both SQL strings, and
    ''' an AddWithValue call in all four provider branches.
    ''' </summary>
    Public Class empresasObj
        ''' <summary>
        ''' Key used by the UPDATE's WHERE clause and as the first INSERT value. It stays 0 unless
        ''' the caller sets it; nothing in this class assigns a new code, and
        ''' RetornaMaiorcodigoCadastradoempresas only reads the current maximum.
        ''' </summary>
        Public codigo As Integer = 0
        Public razaosocial As String = String.Empty
        Public cnpj As String = String.Empty
        ''' <summary>
        ''' Sent as a string parameter, so the database must convert it to the column's type. Text
        ''' it cannot parse makes the statement fail, and the write method then returns its ERRO
        ''' string.
        ''' </summary>
        Public datacadastro As String = String.Empty
        ''' <summary>
        ''' Bound as a Boolean. Retornacabecalhoempresa later reads it back as text and treats
        ''' "True", "1" or "-1" as set.
        ''' </summary>
        Public tipopessoa As Boolean = False
        ''' <summary>
        ''' Defaults to True and is bound as a Boolean. Retornadadostodososempresasativos and
        ''' Localizarempresas (when asked for active rows only) keep only rows whose ativo differs
        ''' from '0'.
        ''' </summary>
        Public ativo As Boolean = True
        Public fantasia As String = String.Empty
        Public ie As String = String.Empty
        Public im As String = String.Empty
        Public responsavel As String = String.Empty
        Public codexterno As String = String.Empty
        Public cep As String = String.Empty
        Public estado As String = String.Empty
        Public logradouro As String = String.Empty
        Public numero As String = String.Empty
        Public complemento As String = String.Empty
        Public bairro As String = String.Empty
        Public municipio As String = String.Empty
        Public codmunicipio As String = String.Empty
        Public cep1 As String = String.Empty
        Public estado1 As String = String.Empty
        Public logradouro1 As String = String.Empty
        Public numero1 As String = String.Empty
        Public complemento1 As String = String.Empty
        Public bairro1 As String = String.Empty
        Public municipio1 As String = String.Empty
        Public codmunicipio1 As String = String.Empty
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
        Public simples As Boolean = False
        Public obs As String = String.Empty
        Public cep2 As String = String.Empty
        Public estado2 As String = String.Empty
        Public logradouro2 As String = String.Empty
        Public numero2 As String = String.Empty
        Public complemento2 As String = String.Empty
        Public bairro2 As String = String.Empty
        Public municipio2 As String = String.Empty
        Public codmunicipio2 As String = String.Empty
        Public tel4 As String = String.Empty
        Public tel5 As String = String.Empty
        Public email3 As String = String.Empty
        Public cei As String = String.Empty
        Public arqfiscal As String = String.Empty
        Public atividade As String = String.Empty
        Public nomecontador As String = String.Empty
        Public cpfcontador As String = String.Empty
        Public crccontador As String = String.Empty
        Public cnpjcontador As String = String.Empty
        Public pis As String = String.Empty
        Public confins As String = String.Empty
        Public icms As String = String.Empty
        Public codrec As String = String.Empty
        Public csticms As String = String.Empty
        Public codcedente As String = String.Empty
        ''' <summary>
        ''' These three default to "0" rather than an empty string, so a record built without
        ''' setting them still sends a digit to the database.
        ''' </summary>
        Public digitoagencia As String = "0"
        Public digitoconta As String = "0"
        Public digitocedente As String = "0"
        Public convenio As String = String.Empty
        Public chave As String = String.Empty


    End Class

    ''' <summary>
    ''' Overwrites every column of the row whose codigo equals empresas.codigo and returns "1". The
    ''' affected-row count from ExecuteNonQuery is ignored, so a codigo that matches no row still
    ''' yields "1". Any exception yields "ERRO: Atualizando empresa: " plus at most the first 100
    ''' characters of the message; a 250-character message keeps characters 1 to 100.
    ''' </summary>
    Function Atualizarempresas(empresas As empresasObj, tipobase As Integer, strConexao As String) As String
        ' Objects for both providers are built up front from the same connection string, but only
        ' the one chosen by tipobase is opened.
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Try
            Dim ativo As Integer
            If empresas.ativo = True Then
                ativo = 0
            Else
                ativo = 1
            End If
            ' Sets every field of empresasObj except codigo, including codmunicipio2, complemento2
            ' and numero2. AtualizarLoteeRPS and AtualizarLoteEnvioBoletos also write those three
            ' columns, so a full update replaces whatever they stored with the values the object
            ' holds.
            strInstrucao = "UPDATE empresas SET razaosocial = @razaosocial , cnpj = @cnpj, datacadastro = @datacadastro, tipopessoa = @tipopessoa, ativo = @ativo,  fantasia = @fantasia, ie = @ie, im = @im, responsavel = @responsavel, codexterno = @codexterno, cep = @cep, estado = @estado, logradouro = @logradouro, numero = @numero, complemento = @complemento, bairro = @bairro, municipio = @municipio, codmunicipio = @codmunicipio, cep1 = @cep1, estado1 = @estado1, logradouro1 = @logradouro1, numero1 = @numero1, complemento1 = @complemento1, bairro1 = @bairro1, municipio1 = @municipio1, codmunicipio1 = @codmunicipio1, tel = @tel, tel1 = @tel1, tel2 = @tel2, tel3 = @tel3, email2 = @email2, email1 = @email1,email = @email, fundacao = @fundacao, suframa = @suframa, pais = @pais, codpais = @codpais, banco = @banco, codbanco = @codbanco, agencia = @agencia, conta = @conta, operacao = @operacao, limcred = @limcred, simples = @simples, obs = @obs, cep2 = @cep2 , estado2 = @estado2, logradouro2 = @logradouro2, numero2 = @numero2, complemento2 = @complemento2, bairro2 = @bairro2, municipio2 = @municipio2, codmunicipio2 = @codmunicipio2, tel4 = @tel4, tel5 = @tel5, email3 = @email3, cei = @cei, arqfiscal = @arqfiscal, atividade = @atividade, nomecontador = @nomecontador, cpfcontador = @cpfcontador, crccontador = @crccontador, cnpjcontador = @cnpjcontador, pis = @pis, confins = @confins, icms = @icms, codrec = @codrec, csticms = @csticms, codcedente = @codcedente, digitoagencia = @digitoagencia, digitoconta = @digitoconta, digitocedente = @digitocedente, convenio = @convenio, chave = @chave  Where codigo = @codigo"
            ' tipobase is an Integer compared with the string "2". Visual Basic converts the
            ' string to a number, so this is the same test as tipobase = 2 used elsewhere: 2
            ' selects MySQL and anything else SQL Server.
            If tipobase = "2" Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                ' MySqlConnector matches named parameters by name, not by the order they are
                ' added. That is why adding @tel3 before @tel here does not disturb the SET list.
                mysqlcom.Parameters.AddWithValue("@codigo", empresas.codigo)
                mysqlcom.Parameters.AddWithValue("@razaosocial", empresas.razaosocial)
                mysqlcom.Parameters.AddWithValue("@cnpj", empresas.cnpj)
                mysqlcom.Parameters.AddWithValue("@datacadastro", empresas.datacadastro)
                mysqlcom.Parameters.AddWithValue("@tipopessoa", empresas.tipopessoa)
                mysqlcom.Parameters.AddWithValue("@ativo", empresas.ativo)
                mysqlcom.Parameters.AddWithValue("@fantasia", empresas.fantasia)
                mysqlcom.Parameters.AddWithValue("@ie", empresas.ie)
                mysqlcom.Parameters.AddWithValue("@im", empresas.im)
                mysqlcom.Parameters.AddWithValue("@responsavel", empresas.responsavel)
                mysqlcom.Parameters.AddWithValue("@codexterno", empresas.codexterno)
                mysqlcom.Parameters.AddWithValue("@cep", empresas.cep)
                mysqlcom.Parameters.AddWithValue("@estado", empresas.estado)
                mysqlcom.Parameters.AddWithValue("@logradouro", empresas.logradouro)
                mysqlcom.Parameters.AddWithValue("@numero", empresas.numero)
                mysqlcom.Parameters.AddWithValue("@complemento", empresas.complemento)
                mysqlcom.Parameters.AddWithValue("@bairro", empresas.bairro)
                mysqlcom.Parameters.AddWithValue("@municipio", empresas.municipio)
                mysqlcom.Parameters.AddWithValue("@codmunicipio", empresas.codmunicipio)
                mysqlcom.Parameters.AddWithValue("@cep1", empresas.cep1)
                mysqlcom.Parameters.AddWithValue("@estado1", empresas.estado1)
                mysqlcom.Parameters.AddWithValue("@logradouro1", empresas.logradouro1)
                mysqlcom.Parameters.AddWithValue("@numero1", empresas.numero1)
                mysqlcom.Parameters.AddWithValue("@complemento1", empresas.complemento1)
                mysqlcom.Parameters.AddWithValue("@bairro1", empresas.bairro1)
                mysqlcom.Parameters.AddWithValue("@municipio1", empresas.municipio1)
                mysqlcom.Parameters.AddWithValue("@codmunicipio1", empresas.codmunicipio1)
                mysqlcom.Parameters.AddWithValue("@tel3", empresas.tel3)
                mysqlcom.Parameters.AddWithValue("@tel2", empresas.tel2)
                mysqlcom.Parameters.AddWithValue("@tel1", empresas.tel1)
                mysqlcom.Parameters.AddWithValue("@tel", empresas.tel)
                mysqlcom.Parameters.AddWithValue("@email2", empresas.email2)
                mysqlcom.Parameters.AddWithValue("@email1", empresas.email1)
                mysqlcom.Parameters.AddWithValue("@email", empresas.email)
                mysqlcom.Parameters.AddWithValue("@fundacao", empresas.fundacao)
                mysqlcom.Parameters.AddWithValue("@suframa", empresas.suframa)
                mysqlcom.Parameters.AddWithValue("@pais", empresas.pais)
                mysqlcom.Parameters.AddWithValue("@codpais", empresas.codpais)
                mysqlcom.Parameters.AddWithValue("@banco", empresas.banco)
                mysqlcom.Parameters.AddWithValue("@codbanco", empresas.codbanco)
                mysqlcom.Parameters.AddWithValue("@agencia", empresas.agencia)
                mysqlcom.Parameters.AddWithValue("@conta", empresas.conta)
                mysqlcom.Parameters.AddWithValue("@operacao", empresas.operacao)
                mysqlcom.Parameters.AddWithValue("@limcred", empresas.limcred)
                mysqlcom.Parameters.AddWithValue("@simples", empresas.simples)
                mysqlcom.Parameters.AddWithValue("@obs", empresas.obs)
                mysqlcom.Parameters.AddWithValue("@cep2", empresas.cep2)
                mysqlcom.Parameters.AddWithValue("@estado2", empresas.estado2)
                mysqlcom.Parameters.AddWithValue("@logradouro2", empresas.logradouro2)
                mysqlcom.Parameters.AddWithValue("@numero2", empresas.numero2)
                mysqlcom.Parameters.AddWithValue("@complemento2", empresas.complemento2)
                mysqlcom.Parameters.AddWithValue("@bairro2", empresas.bairro2)
                mysqlcom.Parameters.AddWithValue("@municipio2", empresas.municipio2)
                mysqlcom.Parameters.AddWithValue("@codmunicipio2", empresas.codmunicipio2)
                mysqlcom.Parameters.AddWithValue("@tel4", empresas.tel4)
                mysqlcom.Parameters.AddWithValue("@tel5", empresas.tel5)
                mysqlcom.Parameters.AddWithValue("@email3", empresas.email3)
                mysqlcom.Parameters.AddWithValue("@cei", empresas.cei)
                mysqlcom.Parameters.AddWithValue("@arqfiscal", empresas.arqfiscal)
                mysqlcom.Parameters.AddWithValue("@atividade", empresas.atividade)
                mysqlcom.Parameters.AddWithValue("@nomecontador", empresas.nomecontador)
                mysqlcom.Parameters.AddWithValue("@cpfcontador", empresas.cpfcontador)
                mysqlcom.Parameters.AddWithValue("@crccontador", empresas.crccontador)
                mysqlcom.Parameters.AddWithValue("@cnpjcontador", empresas.cnpjcontador)
                mysqlcom.Parameters.AddWithValue("@pis", empresas.pis)
                mysqlcom.Parameters.AddWithValue("@confins", empresas.confins)
                mysqlcom.Parameters.AddWithValue("@icms", empresas.icms)
                mysqlcom.Parameters.AddWithValue("@codrec", empresas.codrec)
                mysqlcom.Parameters.AddWithValue("@csticms", empresas.csticms)
                mysqlcom.Parameters.AddWithValue("@codcedente", empresas.codcedente)
                mysqlcom.Parameters.AddWithValue("@digitoagencia", empresas.digitoagencia)
                mysqlcom.Parameters.AddWithValue("@digitoconta", empresas.digitoconta)
                mysqlcom.Parameters.AddWithValue("@digitocedente", empresas.digitocedente)
                mysqlcom.Parameters.AddWithValue("@convenio", empresas.convenio)
                mysqlcom.Parameters.AddWithValue("@chave", empresas.chave)
                ' The connection is opened only after every parameter is in place and is closed
                ' right after the single statement runs.
                mysqlcn.Open()
                mysqlcom.ExecuteNonQuery()
                mysqlcn.Close()
                Return "1"
            Else
                ' Mirrors the MySQL branch with SqlClient types. A new column needs its
                ' AddWithValue call here as well as in the MySQL branch, or SQL Server will fail
                ' for a missing parameter.
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", empresas.codigo)
                cm.Parameters.AddWithValue("@razaosocial", empresas.razaosocial)
                cm.Parameters.AddWithValue("@cnpj", empresas.cnpj)
                cm.Parameters.AddWithValue("@datacadastro", empresas.datacadastro)
                cm.Parameters.AddWithValue("@tipopessoa", empresas.tipopessoa)
                cm.Parameters.AddWithValue("@ativo", empresas.ativo)
                cm.Parameters.AddWithValue("@fantasia", empresas.fantasia)
                cm.Parameters.AddWithValue("@ie", empresas.ie)
                cm.Parameters.AddWithValue("@im", empresas.im)
                cm.Parameters.AddWithValue("@responsavel", empresas.responsavel)
                cm.Parameters.AddWithValue("@codexterno", empresas.codexterno)
                cm.Parameters.AddWithValue("@cep", empresas.cep)
                cm.Parameters.AddWithValue("@estado", empresas.estado)
                cm.Parameters.AddWithValue("@logradouro", empresas.logradouro)
                cm.Parameters.AddWithValue("@numero", empresas.numero)
                cm.Parameters.AddWithValue("@complemento", empresas.complemento)
                cm.Parameters.AddWithValue("@bairro", empresas.bairro)
                cm.Parameters.AddWithValue("@municipio", empresas.municipio)
                cm.Parameters.AddWithValue("@codmunicipio", empresas.codmunicipio)
                cm.Parameters.AddWithValue("@cep1", empresas.cep1)
                cm.Parameters.AddWithValue("@estado1", empresas.estado1)
                cm.Parameters.AddWithValue("@logradouro1", empresas.logradouro1)
                cm.Parameters.AddWithValue("@numero1", empresas.numero1)
                cm.Parameters.AddWithValue("@complemento1", empresas.complemento1)
                cm.Parameters.AddWithValue("@bairro1", empresas.bairro1)
                cm.Parameters.AddWithValue("@municipio1", empresas.municipio1)
                cm.Parameters.AddWithValue("@codmunicipio1", empresas.codmunicipio1)
                cm.Parameters.AddWithValue("@tel3", empresas.tel3)
                cm.Parameters.AddWithValue("@tel2", empresas.tel2)
                cm.Parameters.AddWithValue("@tel1", empresas.tel1)
                cm.Parameters.AddWithValue("@tel", empresas.tel)
                cm.Parameters.AddWithValue("@email2", empresas.email2)
                cm.Parameters.AddWithValue("@email1", empresas.email1)
                cm.Parameters.AddWithValue("@email", empresas.email)
                cm.Parameters.AddWithValue("@fundacao", empresas.fundacao)
                cm.Parameters.AddWithValue("@suframa", empresas.suframa)
                cm.Parameters.AddWithValue("@pais", empresas.pais)
                cm.Parameters.AddWithValue("@codpais", empresas.codpais)
                cm.Parameters.AddWithValue("@banco", empresas.banco)
                cm.Parameters.AddWithValue("@codbanco", empresas.codbanco)
                cm.Parameters.AddWithValue("@agencia", empresas.agencia)
                cm.Parameters.AddWithValue("@conta", empresas.conta)
                cm.Parameters.AddWithValue("@operacao", empresas.operacao)
                cm.Parameters.AddWithValue("@limcred", empresas.limcred)
                cm.Parameters.AddWithValue("@simples", empresas.simples)
                cm.Parameters.AddWithValue("@obs", empresas.obs)
                cm.Parameters.AddWithValue("@cep2", empresas.cep2)
                cm.Parameters.AddWithValue("@estado2", empresas.estado2)
                cm.Parameters.AddWithValue("@logradouro2", empresas.logradouro2)
                cm.Parameters.AddWithValue("@numero2", empresas.numero2)
                cm.Parameters.AddWithValue("@complemento2", empresas.complemento2)
                cm.Parameters.AddWithValue("@bairro2", empresas.bairro2)
                cm.Parameters.AddWithValue("@municipio2", empresas.municipio2)
                cm.Parameters.AddWithValue("@codmunicipio2", empresas.codmunicipio2)
                cm.Parameters.AddWithValue("@tel4", empresas.tel4)
                cm.Parameters.AddWithValue("@tel5", empresas.tel5)
                cm.Parameters.AddWithValue("@email3", empresas.email3)
                cm.Parameters.AddWithValue("@cei", empresas.cei)
                cm.Parameters.AddWithValue("@arqfiscal", empresas.arqfiscal)
                cm.Parameters.AddWithValue("@atividade", empresas.atividade)
                cm.Parameters.AddWithValue("@nomecontador", empresas.nomecontador)
                cm.Parameters.AddWithValue("@cpfcontador", empresas.cpfcontador)
                cm.Parameters.AddWithValue("@crccontador", empresas.crccontador)
                cm.Parameters.AddWithValue("@cnpjcontador", empresas.cnpjcontador)
                cm.Parameters.AddWithValue("@pis", empresas.pis)
                cm.Parameters.AddWithValue("@confins", empresas.confins)
                cm.Parameters.AddWithValue("@icms", empresas.icms)
                cm.Parameters.AddWithValue("@codrec", empresas.codrec)
                cm.Parameters.AddWithValue("@csticms", empresas.csticms)
                cm.Parameters.AddWithValue("@codcedente", empresas.codcedente)
                cm.Parameters.AddWithValue("@digitoagencia", empresas.digitoagencia)
                cm.Parameters.AddWithValue("@digitoconta", empresas.digitoconta)
                cm.Parameters.AddWithValue("@digitocedente", empresas.digitocedente)
                cm.Parameters.AddWithValue("@convenio", empresas.convenio)
                cm.Parameters.AddWithValue("@chave", empresas.chave)
                cn.Open()
                cm.ExecuteNonQuery()
                cn.Close()
                cn.Open()
                cm.ExecuteNonQuery()
                cn.Close()
                Return "1"
            End If
        Catch ex As Exception
            ' Visual Basic fills the Err object when a Catch block is entered, so Err.Description
            ' here is the message of the exception just caught.
            Dim errdescription = Err.Description
            Return "ERRO: Atualizando empresa: " & Mid(errdescription, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Lists every company as a two-column table, codigo and nome, where nome is razaosocial
    ''' renamed by the alias. There is no ORDER BY, so rows come in whatever order the database
    ''' returns them. Any failure returns Nothing, so callers must test for Nothing before using the
    ''' table.
    ''' </summary>
    Public Function Consultarempresas(tipobase As Integer, strConexao As String) As DataTable
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Try
            ' Only two columns are selected, so this table is not a source for the full record;
            ' Retornadadosempresas returns that.
            strInstrucao = "SELECT codigo, razaosocial AS nome FROM empresas"
            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                ' Fill puts the single result set in the DataSet's first table. Because the
                ' connection was opened beforehand, Fill leaves it open, and the explicit Close
                ' that follows ends it.
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()
            End If
            Return dt
        Catch ex As Exception
            ' The message is captured but not returned; callers see only Nothing and cannot tell a
            ' failure from its cause.
            Dim errdescription = Err.Description
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Deletes by codigo and returns True even when no row matched. There is no Catch, so database
    ''' errors reach the caller.
    ''' </summary>
    Public Function Excluirempresas(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        ' The DELETE text is set before the Try. The parameter is the Integer codigo, so this path
        ' needs no text-to-number conversion.
        strInstrucao = "DELETE FROM empresas WHERE codigo = @codigo"
        Try
        If tipobase = 2 Then
            mysqlcom.CommandText = strInstrucao
            mysqlcom.Connection = mysqlcn
            mysqlcom.Parameters.AddWithValue("@codigo", codigo)
            mysqlcn.Open()
            mysqlcom.ExecuteNonQuery()
            mysqlcn.Close()
            Return True
        Else
            cm.CommandText = strInstrucao
            cm.Connection = cn
            cm.Parameters.AddWithValue("@codigo", codigo)
            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()
            Return True
        End If
        Finally
            ' The Finally runs whether the delete succeeds or throws, disposing both connection
            ' objects even though only one was opened.
            cn.Dispose()
            mysqlcn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Removes every row of empresas with no WHERE clause. There is no Try, so a failure reaches
    ''' the caller as an exception, and both branches return True. The method therefore never
    ''' returns False.
    ''' </summary>
    Public Function ExcluirTodasasempresas(tipobase As Integer, strConexao As String) As Boolean
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        strInstrucao = "DELETE FROM empresas"
        If tipobase = 2 Then
            mysqlcom.CommandText = strInstrucao
            mysqlcom.Connection = mysqlcn
            mysqlcn.Open()
            mysqlcom.ExecuteNonQuery()
            mysqlcn.Close()
            Return True
        Else
            cm.CommandText = strInstrucao
            cm.Connection = cn
            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Inserts one row built from empresas and returns "1". On any failure it returns "ERRO: Não
    ''' foi possível SALVAR usuário! " plus at most 100 characters of the message. A codigo that
    ''' already exists fails only if the table enforces uniqueness; verificasecodigoempresasexiste
    ''' lets a caller check first.
    ''' </summary>
    Function Gravarempresas(empresas As empresasObj, tipobase As Integer, strConexao As String) As String
        Dim ativo As Integer
        If empresas.ativo = True Then
            ativo = 1
        Else
            ativo = 0
        End If
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)

        Try
            ' The INSERT names no columns, so values are placed by position. The order of
            ' placeholders here, not their names, must match the table's column order, and a table
            ' with a different column count makes the statement fail.
            strInstrucao = "INSERT INTO empresas VALUES(@codigo, @razaosocial , @cnpj,  @datacadastro, @tipopessoa,  @ativo, @fantasia, @ie, @im, @responsavel, @codexterno, @cep, @estado, @logradouro,  @numero, @complemento, @bairro, @municipio, @codmunicipio, @cep1, @estado1, @logradouro1, @numero1, @complemento1, @bairro1, @municipio1, @codmunicipio1, @tel, @tel1,  @tel2, @tel3, @email2, @email1, @email, @fundacao, @suframa, @pais, @codpais, @banco, @codbanco, @agencia, @conta, @operacao, @limcred,  @simples, @obs, @cep2 ,  @estado2,  @logradouro2,  @numero2, @complemento2,  @bairro2, @municipio2,  @codmunicipio2, @tel4, @tel5, @email3, @cei, @arqfiscal, @atividade, @nomecontador, @cpfcontador, @crccontador, @cnpjcontador, @pis,  @confins,  @icms, @codrec, @csticms, @codcedente, @digitoagencia, @digitoconta, @digitocedente, @convenio,  @chave)"
            If tipobase = "2" Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                ' Binding is by name, so the order of these calls may differ from the VALUES list
                ' without effect; here @tel3 is added before @tel, which is listed first in
                ' VALUES.
                mysqlcom.Parameters.AddWithValue("@codigo", empresas.codigo)
                mysqlcom.Parameters.AddWithValue("@razaosocial", empresas.razaosocial)
                mysqlcom.Parameters.AddWithValue("@cnpj", empresas.cnpj)
                mysqlcom.Parameters.AddWithValue("@datacadastro", empresas.datacadastro)
                mysqlcom.Parameters.AddWithValue("@tipopessoa", empresas.tipopessoa)
                mysqlcom.Parameters.AddWithValue("@ativo", empresas.ativo)
                mysqlcom.Parameters.AddWithValue("@fantasia", empresas.fantasia)
                mysqlcom.Parameters.AddWithValue("@ie", empresas.ie)
                mysqlcom.Parameters.AddWithValue("@im", empresas.im)
                mysqlcom.Parameters.AddWithValue("@responsavel", empresas.responsavel)
                mysqlcom.Parameters.AddWithValue("@codexterno", empresas.codexterno)
                mysqlcom.Parameters.AddWithValue("@cep", empresas.cep)
                mysqlcom.Parameters.AddWithValue("@estado", empresas.estado)
                mysqlcom.Parameters.AddWithValue("@logradouro", empresas.logradouro)
                mysqlcom.Parameters.AddWithValue("@numero", empresas.numero)
                mysqlcom.Parameters.AddWithValue("@complemento", empresas.complemento)
                mysqlcom.Parameters.AddWithValue("@bairro", empresas.bairro)
                mysqlcom.Parameters.AddWithValue("@municipio", empresas.municipio)
                mysqlcom.Parameters.AddWithValue("@codmunicipio", empresas.codmunicipio)
                mysqlcom.Parameters.AddWithValue("@cep1", empresas.cep1)
                mysqlcom.Parameters.AddWithValue("@estado1", empresas.estado1)
                mysqlcom.Parameters.AddWithValue("@logradouro1", empresas.logradouro1)
                mysqlcom.Parameters.AddWithValue("@numero1", empresas.numero1)
                mysqlcom.Parameters.AddWithValue("@complemento1", empresas.complemento1)
                mysqlcom.Parameters.AddWithValue("@bairro1", empresas.bairro1)
                mysqlcom.Parameters.AddWithValue("@municipio1", empresas.municipio1)
                mysqlcom.Parameters.AddWithValue("@codmunicipio1", empresas.codmunicipio1)
                mysqlcom.Parameters.AddWithValue("@tel3", empresas.tel3)
                mysqlcom.Parameters.AddWithValue("@tel2", empresas.tel2)
                mysqlcom.Parameters.AddWithValue("@tel1", empresas.tel1)
                mysqlcom.Parameters.AddWithValue("@tel", empresas.tel)
                mysqlcom.Parameters.AddWithValue("@email2", empresas.email2)
                mysqlcom.Parameters.AddWithValue("@email1", empresas.email1)
                mysqlcom.Parameters.AddWithValue("@email", empresas.email)
                mysqlcom.Parameters.AddWithValue("@fundacao", empresas.fundacao)
                mysqlcom.Parameters.AddWithValue("@suframa", empresas.suframa)
                mysqlcom.Parameters.AddWithValue("@pais", empresas.pais)
                mysqlcom.Parameters.AddWithValue("@codpais", empresas.codpais)
                mysqlcom.Parameters.AddWithValue("@banco", empresas.banco)
                mysqlcom.Parameters.AddWithValue("@codbanco", empresas.codbanco)
                mysqlcom.Parameters.AddWithValue("@agencia", empresas.agencia)
                mysqlcom.Parameters.AddWithValue("@conta", empresas.conta)
                mysqlcom.Parameters.AddWithValue("@operacao", empresas.operacao)
                mysqlcom.Parameters.AddWithValue("@limcred", empresas.limcred)
                mysqlcom.Parameters.AddWithValue("@simples", empresas.simples)
                mysqlcom.Parameters.AddWithValue("@obs", empresas.obs)
                mysqlcom.Parameters.AddWithValue("@cep2", empresas.cep2)
                mysqlcom.Parameters.AddWithValue("@estado2", empresas.estado2)
                mysqlcom.Parameters.AddWithValue("@logradouro2", empresas.logradouro2)
                mysqlcom.Parameters.AddWithValue("@numero2", empresas.numero2)
                mysqlcom.Parameters.AddWithValue("@complemento2", empresas.complemento2)
                mysqlcom.Parameters.AddWithValue("@bairro2", empresas.bairro2)
                mysqlcom.Parameters.AddWithValue("@municipio2", empresas.municipio2)
                mysqlcom.Parameters.AddWithValue("@codmunicipio2", empresas.codmunicipio2)
                mysqlcom.Parameters.AddWithValue("@tel4", empresas.tel4)
                mysqlcom.Parameters.AddWithValue("@tel5", empresas.tel5)
                mysqlcom.Parameters.AddWithValue("@email3", empresas.email3)
                mysqlcom.Parameters.AddWithValue("@cei", empresas.cei)
                mysqlcom.Parameters.AddWithValue("@arqfiscal", empresas.arqfiscal)
                mysqlcom.Parameters.AddWithValue("@atividade", empresas.atividade)
                mysqlcom.Parameters.AddWithValue("@nomecontador", empresas.nomecontador)
                mysqlcom.Parameters.AddWithValue("@cpfcontador", empresas.cpfcontador)
                mysqlcom.Parameters.AddWithValue("@crccontador", empresas.crccontador)
                mysqlcom.Parameters.AddWithValue("@cnpjcontador", empresas.cnpjcontador)
                mysqlcom.Parameters.AddWithValue("@pis", empresas.pis)
                mysqlcom.Parameters.AddWithValue("@confins", empresas.confins)
                mysqlcom.Parameters.AddWithValue("@icms", empresas.icms)
                mysqlcom.Parameters.AddWithValue("@codrec", empresas.codrec)
                mysqlcom.Parameters.AddWithValue("@csticms", empresas.csticms)
                mysqlcom.Parameters.AddWithValue("@codcedente", empresas.codcedente)
                mysqlcom.Parameters.AddWithValue("@digitoagencia", empresas.digitoagencia)
                mysqlcom.Parameters.AddWithValue("@digitoconta", empresas.digitoconta)
                mysqlcom.Parameters.AddWithValue("@digitocedente", empresas.digitocedente)
                mysqlcom.Parameters.AddWithValue("@convenio", empresas.convenio)
                mysqlcom.Parameters.AddWithValue("@chave", empresas.chave)

                mysqlcn.Open()
                mysqlcom.ExecuteNonQuery()
                mysqlcn.Close()
            Else
                ' Same binding as the MySQL branch, using SqlClient. Both branches must add every
                ' placeholder named in the VALUES list.
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", empresas.codigo)
                cm.Parameters.AddWithValue("@razaosocial", empresas.razaosocial)
                cm.Parameters.AddWithValue("@cnpj", empresas.cnpj)
                cm.Parameters.AddWithValue("@datacadastro", empresas.datacadastro)
                cm.Parameters.AddWithValue("@tipopessoa", empresas.tipopessoa)
                cm.Parameters.AddWithValue("@ativo", empresas.ativo)
                cm.Parameters.AddWithValue("@fantasia", empresas.fantasia)
                cm.Parameters.AddWithValue("@ie", empresas.ie)
                cm.Parameters.AddWithValue("@im", empresas.im)
                cm.Parameters.AddWithValue("@responsavel", empresas.responsavel)
                cm.Parameters.AddWithValue("@codexterno", empresas.codexterno)
                cm.Parameters.AddWithValue("@cep", empresas.cep)
                cm.Parameters.AddWithValue("@estado", empresas.estado)
                cm.Parameters.AddWithValue("@logradouro", empresas.logradouro)
                cm.Parameters.AddWithValue("@numero", empresas.numero)
                cm.Parameters.AddWithValue("@complemento", empresas.complemento)
                cm.Parameters.AddWithValue("@bairro", empresas.bairro)
                cm.Parameters.AddWithValue("@municipio", empresas.municipio)
                cm.Parameters.AddWithValue("@codmunicipio", empresas.codmunicipio)
                cm.Parameters.AddWithValue("@cep1", empresas.cep1)
                cm.Parameters.AddWithValue("@estado1", empresas.estado1)
                cm.Parameters.AddWithValue("@logradouro1", empresas.logradouro1)
                cm.Parameters.AddWithValue("@numero1", empresas.numero1)
                cm.Parameters.AddWithValue("@complemento1", empresas.complemento1)
                cm.Parameters.AddWithValue("@bairro1", empresas.bairro1)
                cm.Parameters.AddWithValue("@municipio1", empresas.municipio1)
                cm.Parameters.AddWithValue("@codmunicipio1", empresas.codmunicipio1)
                cm.Parameters.AddWithValue("@tel3", empresas.tel3)
                cm.Parameters.AddWithValue("@tel2", empresas.tel2)
                cm.Parameters.AddWithValue("@tel1", empresas.tel1)
                cm.Parameters.AddWithValue("@tel", empresas.tel)
                cm.Parameters.AddWithValue("@email2", empresas.email2)
                cm.Parameters.AddWithValue("@email1", empresas.email1)
                cm.Parameters.AddWithValue("@email", empresas.email)
                cm.Parameters.AddWithValue("@fundacao", empresas.fundacao)
                cm.Parameters.AddWithValue("@suframa", empresas.suframa)
                cm.Parameters.AddWithValue("@pais", empresas.pais)
                cm.Parameters.AddWithValue("@codpais", empresas.codpais)
                cm.Parameters.AddWithValue("@banco", empresas.banco)
                cm.Parameters.AddWithValue("@codbanco", empresas.codbanco)
                cm.Parameters.AddWithValue("@agencia", empresas.agencia)
                cm.Parameters.AddWithValue("@conta", empresas.conta)
                cm.Parameters.AddWithValue("@operacao", empresas.operacao)
                cm.Parameters.AddWithValue("@limcred", empresas.limcred)
                cm.Parameters.AddWithValue("@simples", empresas.simples)
                cm.Parameters.AddWithValue("@obs", empresas.obs)
                cm.Parameters.AddWithValue("@cep2", empresas.cep2)
                cm.Parameters.AddWithValue("@estado2", empresas.estado2)
                cm.Parameters.AddWithValue("@logradouro2", empresas.logradouro2)
                cm.Parameters.AddWithValue("@numero2", empresas.numero2)
                cm.Parameters.AddWithValue("@complemento2", empresas.complemento2)
                cm.Parameters.AddWithValue("@bairro2", empresas.bairro2)
                cm.Parameters.AddWithValue("@municipio2", empresas.municipio2)
                cm.Parameters.AddWithValue("@codmunicipio2", empresas.codmunicipio2)
                cm.Parameters.AddWithValue("@tel4", empresas.tel4)
                cm.Parameters.AddWithValue("@tel5", empresas.tel5)
                cm.Parameters.AddWithValue("@email3", empresas.email3)
                cm.Parameters.AddWithValue("@cei", empresas.cei)
                cm.Parameters.AddWithValue("@arqfiscal", empresas.arqfiscal)
                cm.Parameters.AddWithValue("@atividade", empresas.atividade)
                cm.Parameters.AddWithValue("@nomecontador", empresas.nomecontador)
                cm.Parameters.AddWithValue("@cpfcontador", empresas.cpfcontador)
                cm.Parameters.AddWithValue("@crccontador", empresas.crccontador)
                cm.Parameters.AddWithValue("@cnpjcontador", empresas.cnpjcontador)
                cm.Parameters.AddWithValue("@pis", empresas.pis)
                cm.Parameters.AddWithValue("@confins", empresas.confins)
                cm.Parameters.AddWithValue("@icms", empresas.icms)
                cm.Parameters.AddWithValue("@codrec", empresas.codrec)
                cm.Parameters.AddWithValue("@csticms", empresas.csticms)
                cm.Parameters.AddWithValue("@codcedente", empresas.codcedente)
                cm.Parameters.AddWithValue("@digitoagencia", empresas.digitoagencia)
                cm.Parameters.AddWithValue("@digitoconta", empresas.digitoconta)
                cm.Parameters.AddWithValue("@digitocedente", empresas.digitocedente)
                cm.Parameters.AddWithValue("@convenio", empresas.convenio)
                cm.Parameters.AddWithValue("@chave", empresas.chave)

                cn.Open()
                cm.ExecuteNonQuery()
                cn.Close()
            End If
            ' Both provider branches fall through to this single success return.
            Return "1"
        Catch ex As Exception
            Dim errdescription = Err.Description
            ' The message is cut to 100 characters with Mid, as in the other write methods, so
            ' long provider errors are truncated.
            Return "ERRO: Não foi possível SALVAR usuário! " & Mid(Err.Description, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Returns "1" when at least one row has the given codigo, "0" when none does, and "ERRO: "
    ''' plus up to 100 characters of the message on failure. Callers must compare against these
    ''' exact strings rather than treat the result as a Boolean.
    ''' </summary>
    Public Function verificasecodigoempresasexiste(codigoempresas As String, tipobase As Integer, strConexao As String) As String
        Dim dt As New DataTable
            Dim ds As New DataSet
            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Try

            strInstrucao = "SELECT * FROM empresas where codigo = @codigo"
            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                ' If() turns a Nothing code into an empty string, so AddWithValue always receives
                ' a String. The database then converts that text to compare it with the codigo
                ' column.
                mysqlcom.Parameters.AddWithValue("@codigo", If(codigoempresas, ""))

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", If(codigoempresas, ""))

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()


            End If
            ' SELECT * is used only to count rows. For example, a codigo of "15" that matches one
            ' row gives Rows.Count 1 and the answer "1".
            If dt.Rows.Count = 0 Then
                Return "0"
            End If
            Return "1"

        Catch ex As Exception
            Dim errdescription = Err.Description
            Return "ERRO: " & Mid(errdescription, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Flattens rows of empresas into one list of strings, 75 per row, in a fixed order that
    ''' differs from empresasObj: ativo comes before tipopessoa, cnpj is ninth and codmunicipio2 is
    ''' last. With a codigo it returns only the first matching row. With an empty code it returns
    ''' every row back to back, so row k starts at index 75*k; the second row's razaosocial is at
    ''' index 76.
    ''' </summary>
    Function Retornadadosempresas(codigoempresa As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim listadedados As New List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
            Dim dt As New DataTable
            Dim ds As New DataSet
            ' An empty code switches to a full-table query, and the @codigo parameter is added
            ' only when it is used. A Nothing code compares equal to "" in Visual Basic, so it
            ' also selects every row.
            If codigoempresa <> "" Then
                strInstrucao = "SELECT * FROM empresas where codigo = @codigo"
                cm.Parameters.AddWithValue("@codigo", codigoempresa)
                mysqlcom.Parameters.AddWithValue("@codigo", codigoempresa)
            Else
                strInstrucao = "SELECT * FROM empresas"
            End If

            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()


            End If
            ' No match gives an empty list. Callers can tell it from the error result, which
            ' always has "ERRO" as its first entry.
            listadedados = New List(Of String)
            If dt.Rows.Count = 0 Then
                Return listadedados
            End If
            For Each item As DataRow In dt.Rows
                listadedados.Add(item("codigo").ToString)
                listadedados.Add(item("razaosocial").ToString)
                listadedados.Add(item("datacadastro").ToString)

                ' From here the order departs from the table: ativo (index 3) precedes tipopessoa
                ' (index 4), and cnpj only appears at index 8.
                listadedados.Add(item("ativo").ToString)
                listadedados.Add(item("tipopessoa").ToString)
                listadedados.Add(item("fantasia").ToString)
                listadedados.Add(item("ie").ToString)
                listadedados.Add(item("im").ToString)
                listadedados.Add(item("cnpj").ToString)
                listadedados.Add(item("responsavel").ToString)
                listadedados.Add(item("codexterno").ToString)
                listadedados.Add(item("cep").ToString)
                listadedados.Add(item("estado").ToString)
                listadedados.Add(item("logradouro").ToString)
                listadedados.Add(item("numero").ToString)
                listadedados.Add(item("complemento").ToString)
                listadedados.Add(item("bairro").ToString)
                listadedados.Add(item("municipio").ToString)
                listadedados.Add(item("codmunicipio").ToString)
                listadedados.Add(item("cep1").ToString)
                listadedados.Add(item("estado1").ToString)
                listadedados.Add(item("logradouro1").ToString)
                listadedados.Add(item("numero1").ToString)
                listadedados.Add(item("complemento1").ToString)
                listadedados.Add(item("bairro1").ToString)
                listadedados.Add(item("municipio1").ToString)
                listadedados.Add(item("codmunicipio1").ToString)
                listadedados.Add(item("tel3").ToString)
                listadedados.Add(item("tel2").ToString)
                listadedados.Add(item("tel1").ToString)
                listadedados.Add(item("tel").ToString)
                listadedados.Add(item("email2").ToString)
                listadedados.Add(item("email1").ToString)
                listadedados.Add(item("email").ToString)
                listadedados.Add(item("fundacao").ToString)
                listadedados.Add(item("suframa").ToString)
                listadedados.Add(item("pais").ToString)
                listadedados.Add(item("codpais").ToString)
                listadedados.Add(item("banco").ToString)
                listadedados.Add(item("codbanco").ToString)
                listadedados.Add(item("agencia").ToString)
                listadedados.Add(item("conta").ToString)
                listadedados.Add(item("operacao").ToString)
                listadedados.Add(item("limcred").ToString)
                listadedados.Add(item("simples").ToString)
                listadedados.Add(item("obs").ToString)
                listadedados.Add(item("cep2").ToString)
                listadedados.Add(item("estado2").ToString)
                listadedados.Add(item("logradouro2").ToString)
                listadedados.Add(item("numero2").ToString)
                listadedados.Add(item("complemento2").ToString)
                listadedados.Add(item("bairro2").ToString)
                listadedados.Add(item("municipio2").ToString)

                listadedados.Add(item("tel4").ToString)
                listadedados.Add(item("tel5").ToString)
                listadedados.Add(item("email3").ToString)
                listadedados.Add(item("cei").ToString)
                listadedados.Add(item("arqfiscal").ToString)
                listadedados.Add(item("atividade").ToString)
                listadedados.Add(item("nomecontador").ToString)
                listadedados.Add(item("cpfcontador").ToString)
                listadedados.Add(item("crccontador").ToString)
                listadedados.Add(item("cnpjcontador").ToString)
                listadedados.Add(item("pis").ToString)
                listadedados.Add(item("confins").ToString)
                listadedados.Add(item("icms").ToString)
                listadedados.Add(item("codrec").ToString)
                listadedados.Add(item("csticms").ToString)
                listadedados.Add(item("codcedente").ToString)
                listadedados.Add(item("digitoagencia").ToString)
                listadedados.Add(item("digitoconta").ToString)
                listadedados.Add(item("digitocedente").ToString)
                listadedados.Add(item("convenio").ToString)
                listadedados.Add(item("chave").ToString)
                ' codmunicipio2 is appended last, away from the other second-address columns, so
                ' its index within each 75-entry block is 74.
                listadedados.Add(item("codmunicipio2").ToString)

                ' With a specific code, the loop returns after the first row, so duplicate codigo
                ' rows never add a second block.
                If codigoempresa <> "" Then
                    Return listadedados
                End If

            Next
            Return listadedados
        Catch ex As Exception
            ' Errors return three entries: "ERRO", the message, and Err.Number, which is converted
            ' implicitly to its text.
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista


        End Try
    End Function
    ''' <summary>
    ''' Uses the same 75-entries-per-row layout as Retornadadosempresas, over every row whose ativo
    ''' differs from '0'. All matching rows are returned back to back, and no match gives an empty
    ''' list rather than a marker.
    ''' </summary>
    Function Retornadadostodososempresasativos(tipobase As Integer, strConexao As String) As List(Of String)
        Try



            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
            Dim dt As New DataTable
            Dim ds As New DataSet
            ' '0' is a string literal that each database converts to compare with ativo. A flag
            ' stored as 0 or false is excluded, and a NULL ativo is excluded as well, because a
            ' comparison with NULL is never true.
            strInstrucao = "SELECT * FROM empresas where ativo <> '0'"
            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()


            End If
            Dim listadedados As New List(Of String)
            ' No empty-table check is needed here: with no rows the loop is skipped and the empty
            ' list is returned.
            For Each item As DataRow In dt.Rows
                listadedados.Add(item("codigo").ToString)
                listadedados.Add(item("razaosocial").ToString)
                listadedados.Add(item("datacadastro").ToString)

                listadedados.Add(item("ativo").ToString)
                listadedados.Add(item("tipopessoa").ToString)
                listadedados.Add(item("fantasia").ToString)
                listadedados.Add(item("ie").ToString)
                listadedados.Add(item("im").ToString)
                listadedados.Add(item("cnpj").ToString)
                listadedados.Add(item("responsavel").ToString)
                listadedados.Add(item("codexterno").ToString)
                listadedados.Add(item("cep").ToString)
                listadedados.Add(item("estado").ToString)
                listadedados.Add(item("logradouro").ToString)
                listadedados.Add(item("numero").ToString)
                listadedados.Add(item("complemento").ToString)
                listadedados.Add(item("bairro").ToString)
                listadedados.Add(item("municipio").ToString)
                listadedados.Add(item("codmunicipio").ToString)
                listadedados.Add(item("cep1").ToString)
                listadedados.Add(item("estado1").ToString)
                listadedados.Add(item("logradouro1").ToString)
                listadedados.Add(item("numero1").ToString)
                listadedados.Add(item("complemento1").ToString)
                listadedados.Add(item("bairro1").ToString)
                listadedados.Add(item("municipio1").ToString)
                listadedados.Add(item("codmunicipio1").ToString)
                listadedados.Add(item("tel3").ToString)
                listadedados.Add(item("tel2").ToString)
                listadedados.Add(item("tel1").ToString)
                listadedados.Add(item("tel").ToString)
                listadedados.Add(item("email2").ToString)
                listadedados.Add(item("email1").ToString)
                listadedados.Add(item("email").ToString)
                listadedados.Add(item("fundacao").ToString)
                listadedados.Add(item("suframa").ToString)
                listadedados.Add(item("pais").ToString)
                listadedados.Add(item("codpais").ToString)
                listadedados.Add(item("banco").ToString)
                listadedados.Add(item("codbanco").ToString)
                listadedados.Add(item("agencia").ToString)
                listadedados.Add(item("conta").ToString)
                listadedados.Add(item("operacao").ToString)
                listadedados.Add(item("limcred").ToString)
                listadedados.Add(item("simples").ToString)
                listadedados.Add(item("obs").ToString)
                listadedados.Add(item("cep2").ToString)
                listadedados.Add(item("estado2").ToString)
                listadedados.Add(item("logradouro2").ToString)
                listadedados.Add(item("numero2").ToString)
                listadedados.Add(item("complemento2").ToString)
                listadedados.Add(item("bairro2").ToString)
                listadedados.Add(item("municipio2").ToString)

                listadedados.Add(item("tel4").ToString)
                listadedados.Add(item("tel5").ToString)
                listadedados.Add(item("email3").ToString)
                listadedados.Add(item("cei").ToString)
                listadedados.Add(item("arqfiscal").ToString)
                listadedados.Add(item("atividade").ToString)
                listadedados.Add(item("nomecontador").ToString)
                listadedados.Add(item("cpfcontador").ToString)
                listadedados.Add(item("crccontador").ToString)
                listadedados.Add(item("cnpjcontador").ToString)
                listadedados.Add(item("pis").ToString)
                listadedados.Add(item("confins").ToString)
                listadedados.Add(item("icms").ToString)
                listadedados.Add(item("codrec").ToString)
                listadedados.Add(item("csticms").ToString)
                listadedados.Add(item("codcedente").ToString)
                listadedados.Add(item("digitoagencia").ToString)
                listadedados.Add(item("digitoconta").ToString)
                listadedados.Add(item("digitocedente").ToString)
                listadedados.Add(item("convenio").ToString)
                listadedados.Add(item("chave").ToString)
                listadedados.Add(item("codmunicipio2").ToString)
            Next
            Return listadedados
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista


        End Try
    End Function
    ''' <summary>
    ''' Returns five strings per match, in the order razaosocial, codigo, cnpj, responsavel,
    ''' fantasia. Unlike the other lookups, razaosocial comes first. Two matches give ten entries,
    ''' and the second match's codigo is at index 6. There is no Catch, so database errors reach the
    ''' caller.
    ''' </summary>
    Function Localizarempresas(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String, somenteativos As Boolean) As List(Of String)
        Dim x As New Dadosempresas
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)

        Dim lista As New List(Of String)
        ' The LIKE searches wrap the text in % so it matches anywhere in the column; strbusca
        ' "ALFA" becomes "%ALFA%". Any % or _ typed by the user keeps its LIKE meaning.
        Dim valorbusca As String = "%" & strbusca & "%"
        ' Only the values 0 to 4 set a query. Any other tipobusca leaves strInstrucao holding the
        ' text of the last statement this instance ran.
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT * FROM empresas where razaosocial like @busca"
            Case 1
                ' Case 1 is an exact match on codigo, so the raw text replaces the %-wrapped
                ' value. Text that IsNumeric rejects, such as "12a", returns the two-entry ERRO
                ' list before any connection is created or opened.
                If IsNumeric(strbusca) = False Then
                    lista.Add("ERRO") : lista.Add("Busca por Código deve ser Numérica")
                    Return lista
                End If
                strInstrucao = "SELECT * FROM empresas where codigo = @busca"
                valorbusca = strbusca
            Case 2
                strInstrucao = "SELECT * FROM empresas where cnpj like @busca"
            Case 3
                strInstrucao = "SELECT * FROM empresas where responsavel like @busca"
            Case 4
                strInstrucao = "SELECT * FROM empresas where fantasia like @busca"
        End Select
        ' Every case's query already has a WHERE, so the filter is joined with AND. It drops rows
        ' whose ativo is '0'.
        If somenteativos = True Then
            strInstrucao = strInstrucao & "  AND ativo <>'0'"
        End If
        Try
        If tipobase = 2 Then
            mysqlcom.CommandText = strInstrucao
            mysqlcom.Connection = mysqlcn
            mysqlcom.Parameters.AddWithValue("@busca", valorbusca)

            mysqlcn.Open()
            Dim adap As New MySqlDataAdapter(mysqlcom)
            adap.Fill(ds)
            dt = ds.Tables(0)
            mysqlcn.Close()
        Else

            cm.CommandText = strInstrucao
            cm.Connection = cn
            cm.Parameters.AddWithValue("@busca", valorbusca)

            cn.Open()
            Dim adap As New SqlDataAdapter(cm)
            adap.Fill(ds)
            dt = ds.Tables(0)
            cn.Close()
        End If
        Finally
            ' Disposal runs on both success and failure; on failure the exception continues to the
            ' caller after both connections are disposed.
            cn.Dispose()
            mysqlcn.Dispose()
        End Try
        ' The rows are read after the connections are disposed. This works because a filled
        ' DataTable holds its own copy of the data and needs no open connection.
        For Each item As DataRow In dt.Rows
            lista.Add(item("razaosocial").ToString)
            lista.Add(item("codigo").ToString)
            lista.Add(item("cnpj").ToString)
            lista.Add(item("responsavel").ToString)
            lista.Add(item("fantasia").ToString)


        Next
        Return lista

    End Function
    ''' <summary>
    ''' Looks up one company by exact cnpj text and returns 28 strings in its own order, not the
    ''' 75-entry layout. The first 11 are codigo, razaosocial, the main address, cnpj, ie and tel;
    ''' the rest are second-address, tax and contact fields, with email at both index 23 and index
    ''' 27. Only the first matching row is used. No match returns "NAOENCONTRADO" followed by the
    ''' searched cnpj.
    ''' </summary>
    Function Retornadadosempresasviacnpj(cnpjempresa As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim listadedados As New List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
            Dim dt As New DataTable
            Dim ds As New DataSet
            ' This is an exact equality test, so the caller's text must match the stored
            ' formatting character for character. A value stored with punctuation is not found by
            ' the same digits without it.
            strInstrucao = "SELECT * FROM empresas where cnpj = @cnpj"


            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcom.Parameters.AddWithValue("@cnpj", If(cnpjempresa, ""))

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@cnpj", If(cnpjempresa, ""))

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()


            End If
            ' The searched cnpj is returned as the second entry, so callers can report which value
            ' was not found.
            If dt.Rows.Count = 0 Then
                Dim lista As New List(Of String)
                lista.Add("NAOENCONTRADO")
                lista.Add(cnpjempresa)
                Return lista
            End If
            listadedados = New List(Of String)
            For Each item As DataRow In dt.Rows
                listadedados.Add(item("codigo").ToString)
                listadedados.Add(item("razaosocial").ToString)
                listadedados.Add(item("logradouro").ToString)
                listadedados.Add(item("numero").ToString)
                listadedados.Add(item("bairro").ToString)
                listadedados.Add(item("municipio").ToString)
                listadedados.Add(item("cep").ToString)
                listadedados.Add(item("estado").ToString)
                listadedados.Add(item("cnpj").ToString)
                listadedados.Add(item("ie").ToString)
                ' An empty or punctuation-only phone is replaced by a fixed placeholder. For
                ' example, "( )  -" becomes "" after removing -, ( and ) and trimming, so
                ' "(00)00000-0000" is sent instead. Any digit or other character keeps the
                ' original text.
                Dim tel1 = item("tel").ToString
                If tel1.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then
                    tel1 = "(00)00000-0000"
                End If
                listadedados.Add(tel1)
                listadedados.Add(item("logradouro1").ToString)
                listadedados.Add(item("numero1").ToString)
                listadedados.Add(item("bairro1").ToString)
                listadedados.Add(item("municipio1").ToString)
                listadedados.Add(item("cep1").ToString)
                listadedados.Add(item("estado1").ToString)
                listadedados.Add(item("codmunicipio1").ToString)
                listadedados.Add(item("codmunicipio").ToString)
                listadedados.Add(item("tipopessoa").ToString)
                listadedados.Add(item("im").ToString)
                listadedados.Add(item("operacao").ToString)
                listadedados.Add(item("complemento").ToString)
                listadedados.Add(item("email").ToString)
                listadedados.Add(item("codpais").ToString)
                listadedados.Add(item("pais").ToString)
                listadedados.Add(item("fantasia").ToString)
                listadedados.Add(item("email").ToString)
                ' Returning inside the loop makes the first row the only one used.
                Return listadedados

            Next
            Dim lista1 As New List(Of String)
            lista1.Add("NAOENCONTRADO")
            lista1.Add(cnpjempresa)
            Return lista1


        Catch ex As Exception
            ' Same three-entry error list as the other lookups: "ERRO", the message, and the error
            ' number as text.
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Reads back the two values that AtualizarLoteeRPS stores for a company: index 0 is
    ''' codmunicipio2 (its loterps argument) and index 1 is complemento2 (its numeroultimorps
    ''' argument). Returns Nothing when the codigo matches no row and the three-entry ERRO list on
    ''' failure, so callers must handle Nothing separately from an error.
    ''' </summary>
    Function Retornaultimoloteerpsempresa(codigoempresa As String, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
            Dim dt As New DataTable
            Dim ds As New DataSet
            strInstrucao = "SELECT * FROM empresas where codigo = @codigo"


            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcom.Parameters.AddWithValue("@codigo", If(codigoempresa, ""))

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", If(codigoempresa, ""))

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()


            End If
            If dt.Rows.Count = 0 Then

                Return Nothing
            End If
            Dim listadedados As New List(Of String)
            For Each item As DataRow In dt.Rows
                listadedados.Add(item("codmunicipio2").ToString)
                listadedados.Add(item("complemento2").ToString)
                ' Only the first matching row is used.
                Return listadedados

            Next
            Return Nothing
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function

    ''' <summary>
    ''' Stores loterps in codmunicipio2 and numeroultimorps in complemento2 for one company and
    ''' leaves every other column untouched. Returns "1" even when no row matched, or the same ERRO
    ''' prefix as Atualizarempresas on failure. A later Atualizarempresas call writes the object's
    ''' own codmunicipio2 and complemento2 over these values.
    ''' </summary>
    Function AtualizarLoteeRPS(codigoempresa As Integer, loterps As String, numeroultimorps As String, tipobase As Integer, strConexao As String) As String
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Try

            strInstrucao = "UPDATE empresas SET codmunicipio2 = @codmunicipio2, complemento2 = @complemento2 Where codigo = @codigo"
            ' Same string-to-number comparison as in Atualizarempresas; 2 selects MySQL.
            If tipobase = "2" Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcom.Parameters.AddWithValue("@codigo", codigoempresa)
                mysqlcom.Parameters.AddWithValue("@codmunicipio2", loterps)
                mysqlcom.Parameters.AddWithValue("@complemento2", numeroultimorps)
                mysqlcn.Open()
                mysqlcom.ExecuteNonQuery()
                mysqlcn.Close()
                Return "1"
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", codigoempresa)
                cm.Parameters.AddWithValue("@codmunicipio2", loterps)
                cm.Parameters.AddWithValue("@complemento2", numeroultimorps)
                cn.Open()
                cm.ExecuteNonQuery()
                cn.Close()
                Return "1"

            End If
        Catch ex As Exception
            Dim errdescription = Err.Description
            Return "ERRO: Atualizando empresa: " & Mid(errdescription, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Writes LoteBoleto into numero2, the column Retornanumeroloteatual reads back, with the same
    ''' "1" and ERRO results as AtualizarLoteeRPS. The value is sent as text: storing "7" lets
    ''' Retornanumeroloteatual return 7, while non-numeric text makes it return 0.
    ''' </summary>
    Function AtualizarLoteEnvioBoletos(codigoempresa As Integer, LoteBoleto As String, tipobase As Integer, strConexao As String) As String
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Try

            strInstrucao = "UPDATE empresas SET numero2 = @numero2 Where codigo = @codigo"
            If tipobase = "2" Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcom.Parameters.AddWithValue("@codigo", codigoempresa)
                mysqlcom.Parameters.AddWithValue("@numero2", LoteBoleto)
                mysqlcn.Open()
                mysqlcom.ExecuteNonQuery()
                mysqlcn.Close()
                Return "1"
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", codigoempresa)
                cm.Parameters.AddWithValue("@numero2", LoteBoleto)
                cn.Open()
                cm.ExecuteNonQuery()
                cn.Close()
                Return "1"

            End If
        Catch ex As Exception
            Dim errdescription = Err.Description
            Return "ERRO: Atualizando empresa: " & Mid(errdescription, 1, 100)
        End Try

    End Function
    ''' <summary>
    ''' Returns the largest codigo in empresas, 0 when the table is empty, and -1 on any failure.
    ''' For stored codes 3, 7 and 12 it returns 12.
    ''' </summary>
    Function RetornaMaiorcodigoCadastradoempresas(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable
            Dim ds As New DataSet
            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        ' The -1 start value would survive only if the loop never ran, but MAX without GROUP BY
        ' always yields exactly one row.
        Dim codigogerado As Integer = -1
        Try

            strInstrucao = "SELECT max(codigo) FROM empresas"
            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()

            End If

            For Each item As DataRow In dt.Rows
                ' On an empty table MAX yields NULL, which ToString turns into "". The result then
                ' becomes 0, the string "0" converted to Integer.
                If item(0).ToString = "" Then
                    codigogerado = "0"
                    Exit For

                Else
                    ' The text of the maximum is converted implicitly to Integer. A value outside
                    ' the Integer range throws, and the Catch returns -1.
                    codigogerado = item(0).ToString
                End If


                Exit For
            Next

            Return codigogerado

        Catch ex As Exception
            ' The string "-1" is converted to the Integer return type.
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Lists every codigo as a zero-padded string, in the order the database returns them. No rows
    ''' gives the single entry "NAOENCONTRADO". A failure gives one entry made of "ERRO" followed
    ''' directly by Err.Number, " - " and the message, unlike the three-entry error lists elsewhere.
    ''' </summary>
    Function Retornalistadecodigoscadastradosempresas(tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cm As New SqlCommand(strInstrucao, cn)
            Dim mysqlcn As New MySqlConnection(strConexao)
            Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
            Dim dt As New DataTable
            Dim ds As New DataSet
            strInstrucao = "SELECT codigo FROM empresas"
            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()
            End If
            If dt.Rows.Count = 0 Then
                Dim lista As New List(Of String)
                lista.Add("NAOENCONTRADO")
                Return lista
            End If
            Dim listadedados As New List(Of String)
            For Each item As DataRow In dt.Rows
                Dim codigo As String = item("codigo").ToString
                ' Int converts the text to a number and drops any fraction, and the format pads
                ' it: 42 becomes "00000042", and a code longer than eight digits is written in
                ' full. Because the last position is #, a code of 0 yields only the seven zeros,
                ' "0000000".
                listadedados.Add(Format(Int(codigo), "0000000#"))

            Next
            Return listadedados
        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try

    End Function
    ''' <summary>
    ''' Builds a multi-line text header for one company: two name lines (razaosocial and fantasia,
    ''' in the order set by invertercabecalho), a line showing the cnpj column's value, then the
    ''' address and phone. An unmatched code returns a message instead of a header, and a failure
    ''' returns a fixed message plus the error text. The result is always display text, never
    ''' Nothing.
    ''' </summary>
    Function Retornacabecalhoempresa(codigoempresa As String, tipobase As Integer, strConexao As String, invertercabecalho As Boolean) As String
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Try
            ' These placeholders are overwritten from the row whenever a header is actually built,
            ' because an empty result returns earlier.
            Dim fantasia = "AJUSTE MARCA FANTASIA NO CADASTRO DA EMPRESA CÓD: " & codigoempresa
            Dim cnpj = "00.000.000/0000-00"
            Dim razaosocial As String = "RAZÃO SOCIAL EMPRESA CODIGO " & codigoempresa
            Dim cabecalho As String = ""
            Dim telefone As String = "TELEFONE NÃO CADASTRADO"
            Dim enderecocompleto = ""
            Dim tamrazao As Integer = 0
            Dim tamfantasia As Integer = 0
            Dim pessoafisica As Boolean
            strInstrucao = "SELECT * FROM empresas where codigo = @codigo"

            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcom.Parameters.AddWithValue("@codigo", If(codigoempresa, ""))

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", If(codigoempresa, ""))

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()
            End If
            If dt.Rows.Count = 0 Then
                ' A Nothing code counts as "" in this comparison, so it also gets the not-selected
                ' message. Any other unmatched code gets the not-found message with the code
                ' appended.
                If codigoempresa = "" Then
                    Return "EMPRESA NÃO SELECIONADA PARA ESTE FUNCIONÁRIO"
                Else
                    If codigoempresa <> "" Then
                        Return "CADASTRO DE EMPRESA NÃO ENCONTRADO - CÓDIGO: " & codigoempresa
                    End If
                End If


            End If
            ' If several rows matched the code, each pass would overwrite the same variables and
            ' the last row would win.
            For Each item As DataRow In dt.Rows
                ' Address layout: "logradouro numero (complemento)  bairro", a line break, then
                ' "municipio UF" using only the first two characters of estado, then " CEP:" and
                ' the cep. With an empty complemento the parentheses remain, giving for example "L
                ' 10 ()  B" on the first line.
                enderecocompleto = item("logradouro").ToString & " " & item("numero").ToString & " (" & item("complemento").ToString & ")"
                enderecocompleto = enderecocompleto & "  " & item("bairro").ToString
                enderecocompleto = enderecocompleto & vbCrLf & item("municipio").ToString & " " & Mid(item("estado").ToString, 1, 2)
                If Replace(enderecocompleto, ",", "").Trim <> "" Then
                    enderecocompleto = enderecocompleto & " CEP:" & item("cep").ToString
                Else
                    enderecocompleto = ""
                End If
                ' The phone is appended to the last address line only when it is not blank.
                telefone = item("tel").ToString
                If telefone.Trim <> "" Then
                    enderecocompleto = enderecocompleto & " TEL.: " & telefone
                End If
                razaosocial = item("razaosocial").ToString
                ' Names over 70 characters are split into two lines at the first space at or after
                ' position 65. A 90-character name whose first such space is at 68 becomes
                ' characters 1 to 68 (space included) and 69 onward. With no space from 65 on, it
                ' is cut at exactly 70.
                If razaosocial.Length > 70 Then
                    tamrazao = InStr(65, razaosocial, " ")
                    If tamrazao > 0 Then
                        razaosocial = Mid(razaosocial, 1, tamrazao) & vbCrLf & Mid(razaosocial, tamrazao + 1, Len(razaosocial))
                    Else
                        razaosocial = Mid(razaosocial, 1, 70) & vbCrLf & Mid(razaosocial, 71, Len(razaosocial))
                    End If
                End If
                fantasia = item("fantasia").ToString
                ' Same split for fantasia, but only above 80 characters. The space search still
                ' starts at 65 while the hard cut is at 80, so an 85-character fantasia with a
                ' space at 66 breaks right after that space.
                If fantasia.Length > 80 Then
                    tamfantasia = InStr(65, fantasia, " ")
                    If tamfantasia > 0 Then
                        fantasia = Mid(fantasia, 1, tamfantasia) & vbCrLf & Mid(fantasia, tamfantasia + 1, Len(fantasia))

                    Else
                        fantasia = Mid(fantasia, 1, 80) & vbCrLf & Mid(fantasia, 81, Len(fantasia))

                    End If
                End If
                cnpj = item("cnpj").ToString
                Dim tipopessoa = item("tipopessoa").ToString
                ' Matches the text a true flag takes after ToString: a Boolean column prints
                ' "True", and integer columns print "1" or "-1". Anything else, including "" for
                ' NULL, counts as false.
                Select Case tipopessoa
                    Case "True", "1", "-1"
                        pessoafisica = True
                    Case Else
                        pessoafisica = False
                End Select

            Next
            ' invertercabecalho only swaps the two name lines; the document line and address keep
            ' their place.
            If invertercabecalho = True Then
                cabecalho = fantasia & vbCrLf & razaosocial
            Else
                cabecalho = razaosocial & vbCrLf & fantasia
            End If

            ' Both labels print the value of the cnpj column and end with a line break, so the
            ' address always starts on a fresh line.
            If pessoafisica = True Then
                cabecalho = cabecalho & vbCrLf & "CNPJ: " & cnpj & vbCrLf
            Else
                cabecalho = cabecalho & vbCrLf & "CPF: " & cnpj & vbCrLf
            End If

            cabecalho = cabecalho & enderecocompleto

            Return cabecalho
        Catch ex As Exception
            Return "Erro ao Gerar Cabeçalho da Empresa... Verifique sua conexão... " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Returns numero2 for one company as an Integer: 1 when no row matches, the stored number when
    ''' numero2 is numeric, 0 when it is blank or not numeric, and -1 on failure. For example, "42"
    ''' gives 42, while "" or "A1" gives 0.
    ''' </summary>
    Function Retornanumeroloteatual(codigoempresa As String, tipobase As Integer, strconexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim cn As New SqlConnection(strconexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strconexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Try
            strInstrucao = "SELECT numero2 FROM empresas where codigo = @codigo"
            If tipobase = 2 Then
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcom.Parameters.AddWithValue("@codigo", If(codigoempresa, ""))

                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", If(codigoempresa, ""))

                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()
            End If
            If dt.Rows.Count = 0 Then
                Return 1
            End If
            For Each item As DataRow In dt.Rows
                Dim numeroultimolote = item("numero2").ToString.Trim
                ' Trim runs before the test, so surrounding spaces do not stop a number from being
                ' recognised.
                If numeroultimolote <> "" And IsNumeric(numeroultimolote) = True Then
                    ' The string is converted implicitly to the Integer return type. A number
                    ' beyond the Integer range passes IsNumeric but throws on conversion, and the
                    ' Catch then returns -1.
                    Return numeroultimolote
                End If
                ' Returning 0 inside the loop means only the first row is examined.
                Return 0
            Next

            Return -1

        Catch ex As Exception
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Reads the database server's current date and time instead of the local clock, then shifts it
    ''' by ajuste minutes: 90 adds an hour and a half, and -180 subtracts three hours. Unlike the
    ''' other methods, tipobase is a String here, and only "2" selects MySQL. On failure it returns
    ''' Nothing, which for DateTime is its default value, DateTime.MinValue, not a null.
    ''' </summary>
    Function BuscaHoraServidor(ajuste As Double, tipobase As String, strConexao As String) As DateTime
        Dim cn As New SqlConnection(strConexao)
        Dim cm As New SqlCommand(strInstrucao, cn)
        Dim mysqlcn As New MySqlConnection(strConexao)
        Dim mysqlcom As New MySqlCommand(strInstrucao, mysqlcn)
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            ' Each engine has its own current-time function, NOW() for MySQL and GETDATE() for SQL
            ' Server, so the statement text is set inside each branch rather than once before it.
            If tipobase = "2" Then
                strInstrucao = "SELECT NOW()"
                mysqlcom.CommandText = strInstrucao
                mysqlcom.Connection = mysqlcn
                mysqlcn.Open()
                Dim adap As New MySqlDataAdapter(mysqlcom)
                adap.Fill(ds)
                dt = ds.Tables(0)
                mysqlcn.Close()
            Else
                strInstrucao = "SELECT GETDATE()"
                cm.CommandText = strInstrucao
                cm.Connection = cn
                cn.Open()
                Dim adap As New SqlDataAdapter(cm)
                adap.Fill(ds)
                dt = ds.Tables(0)
                cn.Close()
            End If

            Dim linha As DataRow
            linha = dt.Rows.Item(0)
            Dim ret As String
            ' The value passes through text: ToString and CDate both use the current culture, so
            ' the round trip keeps the time to the second but drops fractional seconds.
            ret = linha.Item(0).ToString
            Dim horaservidor As Date = CDate(ret)
            ' A zero adjustment returns the server time exactly as read.
            If ajuste = 0 Then
                Return horaservidor
            End If
            Return horaservidor.AddMinutes(ajuste)

        Catch ex As Exception
            Dim errdescription = Err.Description
            Return Nothing
        End Try

    End Function


End Class
