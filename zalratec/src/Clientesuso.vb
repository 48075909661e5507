' Manages rows of the clientesuso table, which hold each client's database location, credentials,
' usage type and message, and reads a client's configuration file from the configuracoes table.
' Each method builds both a SQL Server and a MySQL connection and command from one connection
' string, then runs only one branch. The branch is picked by the public BaseMySQLclienteuso flag
' or, in two methods, by a tipobase argument equal to "2". Most methods store their SQL in the
' shared strInstrucao field, so calls on one instance must not overlap.
' Retornamenorcodigobasevazia chains a lookup, Retornadadosbasededados, a connection-string
' builder, deletions in the client's own base and ALteraClienteUSo to recycle an old record.
Imports MySqlConnector
Imports System.Data.SqlClient

Public Class Clientesuso
    ''' <summary>
    ''' Carries one clientesuso row into Atualizarclientesuso, one field per column it writes;
    ''' permiteativacao starts at 1, and the other numbers start at 0.
    ''' </summary>
    Public Class ClientesusoObj
        Public codigo As Integer = 0
        Public datacadastro As String = String.Empty
        Public cnpj As String = String.Empty
        Public razaosocial As String = String.Empty
        Public nomebase As String = String.Empty
        Public servidor As String = String.Empty
        Public usuario As String = String.Empty
        Public senha As String = String.Empty
        Public tipouso As Integer = 0
        Public codservico As String = String.Empty
        Public permiteativacao As Integer = 1
        Public mensagem As String = String.Empty
        Public qtd As String = String.Empty
        Public tipobase As Integer = 0
    End Class
    ''' <summary>
    ''' Holds the SQL text for the current call and is overwritten by most methods. Commands are
    ''' built with whatever this held before, and then their CommandText is reassigned, so the
    ''' earlier value never runs. Sharing it means two calls on one instance must not run at the
    ''' same time.
    ''' </summary>
    Public strInstrucao As String = String.Empty
    ''' <summary>
    ''' When True, most methods use the MySQL branch. The two empty-base methods and
    ''' retornadadosclienteusoservidorVIACNPJ set it back to True themselves.
    ''' AlteramensagemeStatusBasededados and Carregaarquivoconfiguracaoservidor ignore it.
    ''' </summary>
    Public BaseMySQLclienteuso As Boolean = True
    ''' <summary>
    ''' Overwrites every column of the row whose codigo matches. Returns True once ExecuteNonQuery
    ''' finishes, even when no row matched, and returns False on any exception.
    ''' </summary>
    Public Function Atualizarclientesuso(clientesuso As ClientesusoObj, strConexao As String) As Boolean
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mysqlconecao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mysqlconecao)
        Try

            ' The statement names 14 parameters, and both branches below must add each of them,
            ' since a missing one fails at execution.
            strInstrucao = "UPDATE clientesuso SET cnpj = @cnpj,  razaosocial = @razaosocial," & _
                " codservico = @codservico,  datacadastro = @datacadastro, nomebase = @nomebase , servidor = @servidor, usuario = @usuario,   senha = @senha, tipouso = @tipouso, " & _
                " permiteativacao = @permiteativacao, mensagem = @mensagem, qtd = @qtd, tipobase = @tipobase Where codigo = @codigo"

            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mysqlconecao
                mysqlcomando.Parameters.AddWithValue("@codigo", clientesuso.codigo)
                mysqlcomando.Parameters.AddWithValue("@cnpj", clientesuso.cnpj)
                ' Hyphens are removed and "&" becomes "e" before saving; for example, "A-B & C" is
                ' stored as "AB e C". The SQL Server branch does the same.
                mysqlcomando.Parameters.AddWithValue("@razaosocial", clientesuso.razaosocial.Replace("-", "").Replace("&", "e"))
                mysqlcomando.Parameters.AddWithValue("@nomebase", clientesuso.nomebase)
                mysqlcomando.Parameters.AddWithValue("@servidor", clientesuso.servidor)
                mysqlcomando.Parameters.AddWithValue("@datacadastro", clientesuso.datacadastro)
                mysqlcomando.Parameters.AddWithValue("@usuario", clientesuso.usuario)
                mysqlcomando.Parameters.AddWithValue("@tipouso", clientesuso.tipouso)
                mysqlcomando.Parameters.AddWithValue("@senha", clientesuso.senha)
                mysqlcomando.Parameters.AddWithValue("@codservico", clientesuso.codservico)
                mysqlcomando.Parameters.AddWithValue("@permiteativacao", clientesuso.permiteativacao)
                mysqlcomando.Parameters.AddWithValue("@mensagem", clientesuso.mensagem)
                mysqlcomando.Parameters.AddWithValue("@qtd", clientesuso.qtd)
                mysqlcomando.Parameters.AddWithValue("@tipobase", clientesuso.tipobase)
                mysqlconecao.Open()
                mysqlcomando.ExecuteNonQuery()
                mysqlconecao.Close()
                Return True
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@codigo", clientesuso.codigo)
                sqlComando.Parameters.AddWithValue("@cnpj", clientesuso.cnpj)
                sqlComando.Parameters.AddWithValue("@razaosocial", clientesuso.razaosocial.Replace("-", "").Replace("&", "e"))
                sqlComando.Parameters.AddWithValue("@nomebase", clientesuso.nomebase)
                sqlComando.Parameters.AddWithValue("@servidor", clientesuso.servidor)
                sqlComando.Parameters.AddWithValue("@datacadastro", clientesuso.datacadastro)
                sqlComando.Parameters.AddWithValue("@usuario", clientesuso.usuario)
                sqlComando.Parameters.AddWithValue("@tipouso", clientesuso.tipouso)
                sqlComando.Parameters.AddWithValue("@senha", clientesuso.senha)
                sqlComando.Parameters.AddWithValue("@codservico", clientesuso.codservico)
                sqlComando.Parameters.AddWithValue("@permiteativacao", clientesuso.permiteativacao)
                sqlComando.Parameters.AddWithValue("@mensagem", clientesuso.mensagem)
                sqlComando.Parameters.AddWithValue("@qtd", clientesuso.qtd)
                sqlComando.Parameters.AddWithValue("@tipobase", clientesuso.tipobase)
                sqlConexao.Open()
                sqlComando.ExecuteNonQuery()
                sqlConexao.Close()
                Return True
            End If
        Catch ex As Exception
            ' Whichever connection was opened before the failure is closed, so the method leaves
            ' no connection open.
            If mysqlconecao.State = ConnectionState.Open Then mysqlconecao.Close()
            If sqlConexao.State = ConnectionState.Open Then sqlConexao.Close()
            Dim excp As String
            excp = Err.Description
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns "1" when at least one row has this cnpj and "0" when none has. On an exception it
    ''' returns text starting "Erro ao Verificar CNPJ: ", so callers must test for "0" and "1"
    ''' exactly.
    ''' </summary>
    Public Function Verificasecnpjclientesusoexiste(cnpjcliente As String, strConexao As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mySQLConexao)
        Try
            strInstrucao = "SELECT * FROM clientesuso where cnpj = @cnpj"
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mysqlcomando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                da.Fill(ds)
                ' The data adapter puts the result in the DataSet's first table, which the row
                ' count below reads.
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()
            End If
            'Se a lista estiver vazia, retorne "0"
            If dt.Rows.Count = 0 Then
                Return "0"
            End If
            Return "1"
        Catch ex As Exception
            Dim excp As String
            excp = Err.Description
            Return "Erro ao Verificar CNPJ: " & cnpjcliente
        End Try
    End Function
    ''' <summary>
    ''' Returns the mensagem of the matching row, or "" when there is no row, the message is blank
    ''' or whitespace, or the query fails.
    ''' </summary>
    Public Function verificasepossuimensagemservidor(cnpjcliente As String, strConexao As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        ' Here the SQL is set before the commands are built, unlike the other methods, but
        ' CommandText is still reassigned in each branch.
        strInstrucao = "SELECT mensagem FROM clientesuso where cnpj = @cnpj"
        Dim msg As String
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mySQLConexao)
        Try
            msg = ""
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mysqlcomando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()

            End If
            'Se a lista estiver vazia, retorne vazio
            If dt.Rows.Count = 0 Then
                Return ""
            End If
            ' When several rows share the cnpj, each pass overwrites msg, so the last row returned
            ' wins.
            For Each rowitem As DataRow In dt.Rows
                msg = rowitem("mensagem").ToString
            Next
            If msg.Trim <> "" Then
                Return msg
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns the razaosocial of the first row for the cnpj, or "" when none matches. On an
    ''' exception it returns a fixed message, which callers cannot tell apart from a name except by
    ''' its text.
    ''' </summary>
    Public Function Retornarazaosocialclientesuso(cnpjcliente As String, strConexao As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim razaosocial As String = ""
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mySQLConexao)
        Try
            strInstrucao = "SELECT razaosocial FROM clientesuso where cnpj = @cnpj"
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mysqlcomando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()
            End If
            'Se a lista estiver vazia, limpa
            If dt.Rows.Count = 0 Then
                Return ""
            End If
            For Each rowitem As DataRow In dt.Rows
                ' Returns on the first row, so any further rows for the same cnpj are ignored.
                Return rowitem("razaosocial").ToString
            Next
        Catch ex As Exception
            ' Both connections are closed here if open.
            If sqlConexao.State = ConnectionState.Open Then sqlConexao.Close()
            If mySQLConexao.State = ConnectionState.Open Then mySQLConexao.Close()
            Return "Não foi possível ler a Razão Social..."
        End Try
        Return razaosocial
    End Function
    ''' <summary>
    ''' Returns the first matching row as 15 strings: the 14 clientesuso columns, in the order of
    ''' ClientesusoObj, followed by a count label. An empty result gives the single entry
    ''' "INEXISTENTE", and an exception gives "ERRO" followed by the error text.
    ''' </summary>
    Public Function retornadadosclienteusoservidorVIACNPJ(cnpjoucpf As String, strConexao As String) As List(Of String)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim lista As New List(Of String)
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mySQLConexao)
        ' Forces the MySQL branch here, and the flag stays True for later calls on this instance.
        BaseMySQLclienteuso = True
        Dim ultimacodigousoservidor As String = ""
        Try
            strInstrucao = "SELECT * FROM clientesuso where cnpj = @cnpj"
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mysqlcomando.Parameters.AddWithValue("@cnpj", cnpjoucpf)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@cnpj", cnpjoucpf)
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()
            End If
            'Se a lista estiver vazia, retorne "INEXISTENTE"
            If dt.Rows.Count = 0 Then
                lista.Add("INEXISTENTE")
                Return lista
            End If
            ' The count covers all rows for the cnpj, although only the first row's columns are
            ' copied.
            Dim count As Integer = dt.Rows.Count
            For Each rowitem As DataRow In dt.Rows
                lista.Add(rowitem("codigo").ToString)
                lista.Add(rowitem("datacadastro").ToString)
                lista.Add(rowitem("cnpj").ToString)
                lista.Add(rowitem("razaosocial").ToString)
                lista.Add(rowitem("nomebase").ToString)
                lista.Add(rowitem("servidor").ToString)
                lista.Add(rowitem("usuario").ToString)
                lista.Add(rowitem("senha").ToString)
                lista.Add(rowitem("tipouso").ToString)
                lista.Add(rowitem("codservico").ToString)
                lista.Add(rowitem("permiteativacao").ToString)
                lista.Add(rowitem("mensagem").ToString)
                lista.Add(rowitem("qtd").ToString)
                lista.Add(rowitem("tipobase").ToString)
                ' For example, with two rows for the cnpj, this entry reads "2 [CADASTROS PARA
                ' ESTE CNPJ]" at index 14.
                lista.Add(count & " [CADASTROS PARA ESTE CNPJ]")
                Return lista
            Next
            Return Nothing
        Catch ex As Exception
            Dim excp As String
            excp = Err.Description
            lista.Add("ERRO")
            lista.Add(excp)
            Return lista
        End Try
    End Function

    ''' <summary>
    ''' Returns the codigo of a free record, meaning one with an empty cnpj for the tipobase. If
    ''' there is none, it recycles a tipouso 3 record that is at least 90 days old. Returns "" when
    ''' nothing can be provided, and returns the exception text on failure.
    ''' </summary>
    Public Function Retornamenorcodigobasevazia(tipobase As String, strConexao As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim lista As New List(Of String)
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mySQLConexao)
        ' Forces the MySQL branch for both queries below.
        BaseMySQLclienteuso = True
        Dim ultimacodigousoservidor As String = ""
        Try
            ' A free record is one whose cnpj is the empty string; recycled records are reset to
            ' this state further down.
            strInstrucao = "SELECT codigo FROM clientesuso where tipobase = @tipobase AND cnpj = ''"
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mysqlcomando.Parameters.AddWithValue("@tipobase", tipobase)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@tipobase", tipobase)
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()
            End If
            ' The first free row returned is used right away, and the rest of the method runs only
            ' when none exists.
            For Each rowitem As DataRow In dt.Rows
                Return rowitem("codigo").ToString
            Next
            ' The concatenation yields the text tipouso = '3'. It has no parameter, although the
            ' @tipobase parameter added earlier is still attached to the command.
            strInstrucao = "SELECT codigo, datacadastro, cnpj FROM clientesuso where tipouso = '" & 3 & "'"
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                ' Fill adds to the DataSet's existing first table. That table held no rows,
                ' because the loop above returned otherwise, so dt now holds only tipouso 3 rows.
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()
            End If
            If dt.Rows.Count = 0 Then Return ""
            Dim codigobase As String = ""
            Dim cnpjbasereciclada As String = ""
            For Each rowitem As DataRow In dt.Rows
                Dim datacadastro As String = rowitem("datacadastro").ToString
                ' Rows whose datacadastro does not parse as a date are skipped.
                If IsDate(datacadastro) Then
                    Dim Novadata As Date = CDate(datacadastro)
                    ' A record qualifies when 90 days after its registration falls on or before
                    ' today. A record registered 100 days ago qualifies, while one registered 10
                    ' days ago gives a date 80 days ahead and is skipped.
                    Novadata = Novadata.AddDays(90)
                    If Novadata.Date <= Now.Date Then
                        cnpjbasereciclada = rowitem("cnpj").ToString
                        codigobase = rowitem("codigo").ToString
                        ' Only the first qualifying row is recycled; its cnpj is kept only for the
                        ' notice text.
                        Exit For
                    End If
                End If
            Next
            If codigobase <> "" Then
                Dim lstdados As New List(Of String)
                ' Retornadadosbasededados returns codigo, servidor, nomebase, senha, usuario and
                ' codservico in that order, or Nothing when the codigo is not found or the read
                ' fails.
                lstdados = Retornadadosbasededados(codigobase, strConexao)
                If Not IsNothing(lstdados) Then
                    Dim codigodados As String = lstdados(0)
                    Dim servidorbase As String = lstdados(1)
                    Dim nomebase As String = lstdados(2)
                    Dim senhabase As String = lstdados(3)
                    Dim usuariobase As String = lstdados(4)
                    ' Builds the body of the notice sent below, with the base code, name, server
                    ' and the cnpj being recycled.
                    Dim mensagemsite As String = "Código Base:" & codigodados & vbNewLine & "Nome Base:" & nomebase & "Servidor: " & servidorbase & vbNewLine &
                        "CNPJ EM TESTE RECICLADO:" & cnpjbasereciclada
                    Dim frmUtil As New Utilitarios
                    ' Builds the connection string for the client's own base from the stored
                    ' entries. Its password argument is decrypted inside the helper.
                    Dim strConexaoraiz As String = RetornaStringconexaonabasededadosteste(lstdados(1), lstdados(2), lstdados(3), lstdados(4))
                    If strConexaoraiz <> "" Then
                        'Excluir na base de dados Cliente todos os intens
                        Dim objdadosclientes As New Dadosclientes
                        Dim objdadosempresas As New Dadosempresas
                        Dim objdadosclientesuso As New Clientesuso
                        Dim objdadosfuncionarios As New Dadosfuncionarios
                        Dim objdadosprodutos As New Dadosprodutos
                        Dim objdadosusuarios As New Dadosusuarios
                        Dim objdadoshorarios As New Dadoshorarios
                        ' The six deletion calls all receive tipobase and the client's connection
                        ' string, and they run before the clientesuso row is reset. If one of them
                        ' throws, the Catch returns the error text, and the row keeps its cnpj.
                        objdadosempresas.ExcluirTodasasempresas(tipobase, strConexaoraiz)
                        objdadosclientes.ExcluirTodososclientes(tipobase, strConexaoraiz)
                        objdadosfuncionarios.ExcluirTodososfuncionarios(tipobase, strConexaoraiz)
                        objdadosusuarios.ExcluirTodososUsuarios(tipobase, strConexaoraiz)
                        objdadosprodutos.ExcluirTodososprodutos(tipobase, strConexaoraiz)
                        objdadoshorarios.ExcluirTodososhorarios(tipobase, strConexaoraiz)
                        ' Resets the record to today's date, an empty cnpj and razaosocial,
                        ' codservico "0" and tipouso 3. Later calls then find it as a free record
                        ' through the first query.
                        If objdadosclientesuso.ALteraClienteUSo(codigobase, Format(Now, "dd/MM/yyy"), "", "0", "", strConexao, 3) Then
                            frmUtil.EnviarEmailSMTPNAORESPONDA("Base de Dados Reciclada", mensagemsite, "atendimento@empresa.example", False)
                            Return codigobase
                        Else
                            ' When the reset fails, a notice is sent and the method falls through
                            ' to return "".
                            frmUtil.EnviarEmailSMTPNAORESPONDA("Erro ao Alterar Dados da Base de dados Orvalis!", mensagemsite, "atendimento@empresa.example", False)
                        End If
                    Else
                        frmUtil.EnviarEmailSMTPNAORESPONDA("Erro ao retornar conexão da Base de dados do cliente!", mensagemsite, "atendimento@empresa.example", False)
                    End If
                End If
            End If
            Return ""
        Catch ex As Exception
            Dim excp As String
            excp = Err.Description
            ' Callers receive the exception text in place of a codigo and can tell the two apart
            ' only by content.
            Return excp
        End Try
    End Function
    ''' <summary>
    ''' Counts the free records, meaning those with an empty cnpj, for the tipobase. It forces the
    ''' MySQL branch and returns 0 on an exception, which looks the same as having no free records.
    ''' </summary>
    Public Function Retornatotalrestantebasevazia(tipobase As String, strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim lista As New List(Of String)
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mySQLConexao)
        BaseMySQLclienteuso = True
        Dim ultimacodigousoservidor As String = ""
        Try
            strInstrucao = "SELECT codigo FROM clientesuso where tipobase = @tipobase AND cnpj = ''"
            If BaseMySQLclienteuso = True Then
                mysqlcomando.CommandText = strInstrucao
                mysqlcomando.Connection = mySQLConexao
                mysqlcomando.Parameters.AddWithValue("@tipobase", tipobase)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlcomando)
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@tipobase", tipobase)
                sqlConexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sqlConexao.Close()
            End If
            Return dt.Rows.Count
        Catch ex As Exception
            Dim excp As String
            excp = Err.Description
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sets tipouso and mensagem on every row with the cnpj. Unlike the flag-driven methods,
    ''' tipobase "2" picks MySQL and any other value picks SQL Server. Returns "1" on success and
    ''' the exception text on failure.
    ''' </summary>
    Public Function AlteramensagemeStatusBasededados(cnpjcliente As String, mensagem As String, statusbase As Integer, tipobase As String, strConexao As String) As String
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mysqlconecao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(strInstrucao, mysqlconecao)
        Try
            Dim instrucao = "UPDATE clientesuso SET tipouso = @tipouso , mensagem = @mensagem WHERE cnpj = @cnpj"
            If tipobase = "2" Then
                mysqlcomando.CommandText = instrucao
                mysqlcomando.Connection = mysqlconecao
                mysqlcomando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                mysqlcomando.Parameters.AddWithValue("@mensagem", mensagem)
                mysqlcomando.Parameters.AddWithValue("@tipouso", statusbase)
                mysqlconecao.Open()
                mysqlcomando.ExecuteNonQuery()
                mysqlconecao.Close()
                Return "1"
            Else
                sqlComando.CommandText = instrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@cnpj", cnpjcliente)
                sqlComando.Parameters.AddWithValue("@mensagem", mensagem)
                sqlComando.Parameters.AddWithValue("@tipouso", statusbase)
                sqlConexao.Open()
                sqlComando.ExecuteNonQuery()
                sqlConexao.Close()
                Return "1"
            End If
        Catch ex As Exception
            Dim excp As String
            excp = Err.Description
            Return excp
        End Try
    End Function

    ''' <summary>
    ''' Updates only datacadastro, cnpj, codservico, razaosocial and tipouso for the given codigo,
    ''' and leaves the connection columns as they are. Returns False on any exception.
    ''' </summary>
    Public Function ALteraClienteUSo(codigo As String, datacadastro As String, cnpj As String, codservico As String, razaosocial As String, strConexao As String, tipouso As Integer) As Boolean
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mysqlConexao As New MySqlConnection(strConexao)
        Dim mysqlComando As New MySqlCommand(strInstrucao, mysqlConexao)

        Try
            ' The codigo arrives as a string and is bound as a string parameter to the WHERE
            ' clause.
            Dim instrucao = "UPDATE clientesuso SET datacadastro = @datacadastro , cnpj = @cnpj, codservico = @codservico, razaosocial = @razaosocial, tipouso = @tipouso " &
                      " WHERE codigo = @codigo"
            If BaseMySQLclienteuso = True Then
                mysqlComando.CommandText = instrucao
                mysqlComando.Connection = mysqlConexao
                mysqlComando.Parameters.AddWithValue("@codigo", codigo)
                mysqlComando.Parameters.AddWithValue("@datacadastro", datacadastro)
                mysqlComando.Parameters.AddWithValue("@cnpj", cnpj)
                mysqlComando.Parameters.AddWithValue("@codservico", codservico)
                mysqlComando.Parameters.AddWithValue("@razaosocial", razaosocial)
                mysqlComando.Parameters.AddWithValue("@tipouso", tipouso)
                mysqlConexao.Open()
                mysqlComando.ExecuteNonQuery()
                mysqlConexao.Close()
                Return True
            Else
                sqlComando.CommandText = instrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@codigo", codigo)
                sqlComando.Parameters.AddWithValue("@datacadastro", datacadastro)
                sqlComando.Parameters.AddWithValue("@cnpj", cnpj)
                sqlComando.Parameters.AddWithValue("@codservico", codservico)
                sqlComando.Parameters.AddWithValue("@razaosocial", razaosocial)
                sqlComando.Parameters.AddWithValue("@tipouso", tipouso)
                sqlConexao.Open()
                sqlComando.ExecuteNonQuery()
                sqlConexao.Close()
                Return True
            End If
        Catch ex As Exception
            Dim excp As String
            excp = Err.Description
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads configuracoes.arquivo for the cnpj; tipobase "2" selects MySQL. There is no Catch here,
    ''' so connection and query errors reach the caller. Returns the first row's bytes, or Nothing
    ''' when no row matches.
    ''' </summary>
    Public Function Carregaarquivoconfiguracaoservidor(cnpj As String, strConexao As String, tipobase As String) As Byte()
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim buffer As Byte() = New Byte(0) {}
        Dim bytes As Byte() = Nothing
        Dim instrucao As String = "SELECT arquivo FROM configuracoes where cnpj = @cnpj"
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(instrucao, sqlConexao)
        Dim mysqlconecao As New MySqlConnection(strConexao)
        Dim mysqlcomando As New MySqlCommand(instrucao, mysqlconecao)
        Try
        If tipobase = "2" Then
            mysqlcomando.CommandText = instrucao
            mysqlcomando.Connection = mysqlconecao
            mysqlcomando.Parameters.AddWithValue("@cnpj", cnpj)
            mysqlconecao.Open()
            Dim da As New MySqlDataAdapter(mysqlcomando)
            da.Fill(ds)
            dt = ds.Tables(0)
            mysqlconecao.Close()
        Else
            sqlComando.CommandText = instrucao
            sqlComando.Connection = sqlConexao
            sqlComando.Parameters.AddWithValue("@cnpj", cnpj)
            sqlConexao.Open()
            Dim da As New SqlDataAdapter(sqlComando)
            da.Fill(ds)
            dt = ds.Tables(0)
            sqlConexao.Close()
        End If
        Finally
            If mysqlconecao.State = ConnectionState.Open Then mysqlconecao.Close()
            If sqlConexao.State = ConnectionState.Open Then sqlConexao.Close()
        End Try
        For Each rowitem As DataRow In dt.Rows
            ' A null arquivo value makes DirectCast throw, and because this code is outside the
            ' Try, the exception reaches the caller.
            bytes = DirectCast(rowitem("arquivo"), Byte())
            Return bytes
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Loads the connection details of one clientesuso row by codigo. Returns Nothing when no row
    ''' matches or on any exception, so callers must check for Nothing before indexing.
    ''' </summary>
    Friend Function Retornadadosbasededados(codigobase As String, strConexao As String) As List(Of String)
        Dim sqlConexao As New SqlConnection(strConexao)
        Dim sqlComando As New SqlCommand(strInstrucao, sqlConexao)
        Dim mySQLConexao As New MySqlConnection(strConexao)
        Dim mysqlComando As New MySqlCommand(strInstrucao, mySQLConexao)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Try
            Dim lstdados As New List(Of String)
            strInstrucao = "SELECT * FROM clientesuso where codigo = @codigo"
            ' CommandText is set before the branch, so the SQL Server path below does not need to
            ' set it again.
            sqlComando.CommandText = strInstrucao
            If BaseMySQLclienteuso = True Then
                mysqlComando.CommandText = strInstrucao
                mysqlComando.Connection = mySQLConexao
                mysqlComando.Parameters.AddWithValue("@codigo", codigobase)
                mySQLConexao.Open()
                Dim da As New MySqlDataAdapter(mysqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                mySQLConexao.Close()

            Else
                ' The SQL Server path opens a new connection here in place of sqlConexao, and
                ' closes it after the fill.
                Dim sconexao As New SqlConnection(strConexao)
                sqlComando.Connection = sconexao
                sqlComando.Parameters.AddWithValue("@codigo", codigobase)
                sconexao.Open()
                Dim da As New SqlDataAdapter(sqlComando)
                da.Fill(ds)
                dt = ds.Tables(0)
                sconexao.Close()
            End If
            If dt.Rows.Count = 0 Then Return Nothing
            For Each rowitem As DataRow In dt.Rows
                ' The six entries are in a fixed order, and Retornamenorcodigobasevazia reads them
                ' by index, so reordering them changes what that method connects to.
                Dim lstempresas As New List(Of String)
                lstempresas.Add(rowitem("codigo").ToString)
                lstempresas.Add(rowitem("servidor").ToString)
                lstempresas.Add(rowitem("nomebase").ToString)
                lstempresas.Add(rowitem("senha").ToString)
                lstempresas.Add(rowitem("usuario").ToString)
                lstempresas.Add(rowitem("codservico").ToString)
                Return lstempresas
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Joins the server, user, decrypted password and database into a semicolon-separated
    ''' connection string. Only pass goes through Criptografia.Crypto.Decrypt; the other values are
    ''' inserted as given.
    ''' </summary>
    Private Function RetornaStringconexaonabasededadosteste(servidor As String, usuario As String, pass As String, database As String) As String
        Return "server=" & servidor & ";user id=" & usuario & ";password=" & Criptografia.Crypto.Decrypt(pass, "CHAVE_CRIPTOGRAFIA") & ";database=" & database
    End Function
End Class
