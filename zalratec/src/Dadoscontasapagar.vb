' Reads and writes rows of the contasapagar table on either MySQL or SQL Server. Each call picks
' the engine through tipobase: 2 means MySQL through MySqlConnector, and any other value means SQL
' Server, using the connection string passed in. Each data method builds a connection and command
' for both engines, writes its SQL into the shared strInstrucao field, copies it into the chosen
' command, then opens, runs and closes. contasapagarObj carries one record into the insert and
' update methods. Reads come back as DataTables or flat string lists. Errors mostly become return
' values such as "ERRO" strings, False, -1 or Nothing.
Imports System.Data.SqlClient
Imports MySqlConnector
Public Class Dadoscontasapagar

    ''' <summary>
    ''' Holds the SQL text of the latest call on this instance, and each method overwrites it before
    ''' running. Commands are constructed with its previous value, and CommandText is set again
    ''' after the new statement is assigned, so that step is what makes the right SQL run. Since it
    ''' is one field per instance, two calls running at the same time on one instance would
    ''' overwrite each other's statement.
    ''' </summary>
    Public strInstrucao As String

    Public Sub New()
        ' Starting empty means a command built before any statement is assigned carries empty text
        ' until its CommandText is replaced.
        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Plain record passed into Gravarcontasapagar and Atualizarcontasapagar, where each public
    ''' field feeds the SQL parameter of the same name. Money and date values travel as strings, so
    ''' their format is whatever the caller supplies and the database column accepts.
    ''' </summary>
    Public Class contasapagarObj
        ''' <summary>
        ''' Row key: the update uses it in its WHERE clause, while the insert sends no parameter for
        ''' it.
        ''' </summary>
        Public codigo As Integer
        Public datacadastro As String
        ''' <summary>
        ''' Kept as text; RetornadadosContasApagarporPeriodo parses the stored value back with
        ''' IsDate and CDate, so it must be in a form the current culture can read as a date.
        ''' </summary>
        Public vencimento As String
        Public valor As String
        Public codigodebarras As String
        Public descricao As String
        ''' <summary>
        ''' Paid flag. AlteraStatusConta sets the column to 1. The read filters treat '1' as paid,
        ''' and treat '0', or anything other than '1', as open, depending on the method.
        ''' </summary>
        Public recebido As Boolean
        ''' <summary>
        ''' Set to 1 by FecharCaixaContasaPagar; RetornadadoscontasPAGAScomcaixaaberto selects rows
        ''' that are paid but still have fechado 0.
        ''' </summary>
        Public fechado As Boolean
        Public tipoconta As String
        Public codfornecedor As String
        Public titularbanco As String
        Public nomebanco As String
        Public codbanco As String
        Public agencia As String
        Public conta As String
        Public codcliente As String
        Public codrastreio As String
        Public pacoterecebido As Boolean
        Public datapagamento As String
        Public codusuario As String
        ''' <summary>
        ''' Integer, unlike most fields here, so it is sent to the database as a number.
        ''' </summary>
        Public modoconta As Integer
        Public formadepagamento As String
        Public origem As String
        Public codorigem As String
        Public valorpago As String
        Public referencia As String
        Public nomefornecedor As String
        ''' <summary>
        ''' Sent by both insert and update but not returned in the 26-entry read lists, and not set
        ''' in the constructor, so it stays at the Integer default 0 unless the caller assigns it.
        ''' </summary>
        Public usuariobaixa As Integer

        ''' <summary>
        ''' Strings start empty rather than Nothing, so AddWithValue gets a value even for fields
        ''' the caller never filled. Assigning Nothing to the Integer and Boolean fields gives 0 and
        ''' False.
        ''' </summary>
        Public Sub New()
            codigo = Nothing
            datacadastro = String.Empty
            vencimento = String.Empty
            valor = String.Empty
            codigodebarras = String.Empty
            descricao = String.Empty
            recebido = Nothing
            fechado = Nothing
            tipoconta = String.Empty
            codfornecedor = String.Empty
            titularbanco = String.Empty
            nomebanco = String.Empty
            codbanco = String.Empty
            agencia = String.Empty
            conta = String.Empty
            codcliente = String.Empty
            codrastreio = String.Empty
            pacoterecebido = Nothing
            datapagamento = String.Empty
            codusuario = String.Empty
            modoconta = Nothing
            formadepagamento = String.Empty
            origem = String.Empty
            codorigem = String.Empty
            valorpago = String.Empty
            referencia = String.Empty
            nomefornecedor = String.Empty
        End Sub
    End Class

    ''' <summary>
    ''' Overwrites every listed column of the row whose codigo equals contasapagar.codigo, including
    ''' nomefornecedor and usuariobaixa. It returns "1" once the statement has run, even when no row
    ''' matched, because the affected-row count is not read. On failure it returns "ERRO:
    ''' Atualizando Cliente: " followed by at most 100 characters of the error message.
    ''' </summary>
    Public Function Atualizarcontasapagar(contasapagar As contasapagarObj, tipobase As Integer, strConexao As String) As String
        ' Both engines' objects are created from the same connection string, but only the one
        ' chosen by tipobase is opened.
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Try
            Dim recebido As Integer
            If contasapagar.recebido = True Then
                recebido = 0
            Else
                recebido = 1
            End If

            ' Every placeholder here has a matching AddWithValue in both branches below.
            ' Parameters are matched by name, so the order of the AddWithValue calls does not
            ' matter. A placeholder left without a parameter would make the statement fail.
            Me.strInstrucao = "UPDATE contasapagar SET datacadastro = @datacadastro , vencimento = @vencimento , valor = @valor,  codigodebarras = @codigodebarras, descricao = @descricao,    recebido = @recebido, fechado = @fechado ,  tipoconta = @tipoconta, codfornecedor = @codfornecedor, titularbanco = @titularbanco , nomebanco = @nomebanco  , codbanco = @codbanco , agencia = @agencia , conta = @conta , codcliente = @codcliente  , codrastreio = @codrastreio , pacoterecebido = @pacoterecebido, datapagamento = @datapagamento, codusuario = @codusuario, modoconta = @modoconta, formadepagamento = @formadepagamento, origem = @origem, codorigem = @codorigem, valorpago = @valorpago, referencia = @referencia, nomefornecedor = @nomefornecedor, usuariobaixa = @usuariobaixa   Where codigo = @codigo"

            ' tipobase is an Integer compared with the string "2", which Visual Basic converts, so
            ' only the value 2 takes the MySQL branch. The Return inside keeps the SQL Server code
            ' below from also running.
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                ' codigo is bound from the object and acts as the row selector. The object must
                ' carry the code of an existing row for the update to change anything.
                mysqlcmd.Parameters.AddWithValue("@codigo", contasapagar.codigo)
                mysqlcmd.Parameters.AddWithValue("@datacadastro", contasapagar.datacadastro)
                mysqlcmd.Parameters.AddWithValue("@vencimento", contasapagar.vencimento)
                mysqlcmd.Parameters.AddWithValue("@valor", contasapagar.valor)
                mysqlcmd.Parameters.AddWithValue("@codigodebarras", contasapagar.codigodebarras)
                mysqlcmd.Parameters.AddWithValue("@descricao", contasapagar.descricao)
                mysqlcmd.Parameters.AddWithValue("@recebido", contasapagar.recebido)
                mysqlcmd.Parameters.AddWithValue("@fechado", contasapagar.fechado)
                mysqlcmd.Parameters.AddWithValue("@tipoconta", contasapagar.tipoconta)
                mysqlcmd.Parameters.AddWithValue("@codfornecedor", contasapagar.codfornecedor)
                mysqlcmd.Parameters.AddWithValue("@titularbanco", contasapagar.titularbanco)
                mysqlcmd.Parameters.AddWithValue("@nomebanco", contasapagar.nomebanco)
                mysqlcmd.Parameters.AddWithValue("@codbanco", contasapagar.codbanco)
                mysqlcmd.Parameters.AddWithValue("@agencia", contasapagar.agencia)
                mysqlcmd.Parameters.AddWithValue("@conta", contasapagar.conta)
                mysqlcmd.Parameters.AddWithValue("@codcliente", contasapagar.codcliente)
                mysqlcmd.Parameters.AddWithValue("@codrastreio", contasapagar.codrastreio)
                mysqlcmd.Parameters.AddWithValue("@pacoterecebido", contasapagar.pacoterecebido)
                mysqlcmd.Parameters.AddWithValue("@datapagamento", contasapagar.datapagamento)
                mysqlcmd.Parameters.AddWithValue("@codusuario", contasapagar.codusuario)
                mysqlcmd.Parameters.AddWithValue("@modoconta", contasapagar.modoconta)
                mysqlcmd.Parameters.AddWithValue("@formadepagamento", contasapagar.formadepagamento)
                mysqlcmd.Parameters.AddWithValue("@origem", contasapagar.origem)
                mysqlcmd.Parameters.AddWithValue("@codorigem", contasapagar.codorigem)
                mysqlcmd.Parameters.AddWithValue("@valorpago", contasapagar.valorpago)
                mysqlcmd.Parameters.AddWithValue("@referencia", contasapagar.referencia)
                mysqlcmd.Parameters.AddWithValue("@nomefornecedor", contasapagar.nomefornecedor)
                mysqlcmd.Parameters.AddWithValue("@usuariobaixa", contasapagar.usuariobaixa)
                ' The connection is opened only after all parameters are attached, and closed
                ' right after the single ExecuteNonQuery.
                mysqlConn.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlConn.Close()
                Return "1"
            End If
            ' Reached for any tipobase other than 2.
            cmd.CommandText = Me.strInstrucao
            cmd.Connection = SqlConn
            cmd.Parameters.AddWithValue("@codigo", contasapagar.codigo)
            cmd.Parameters.AddWithValue("@datacadastro", contasapagar.datacadastro)
            cmd.Parameters.AddWithValue("@vencimento", contasapagar.vencimento)
            cmd.Parameters.AddWithValue("@valor", contasapagar.valor)
            cmd.Parameters.AddWithValue("@codigodebarras", contasapagar.codigodebarras)
            cmd.Parameters.AddWithValue("@descricao", contasapagar.descricao)
            cmd.Parameters.AddWithValue("@recebido", contasapagar.recebido)
            cmd.Parameters.AddWithValue("@fechado", contasapagar.fechado)
            cmd.Parameters.AddWithValue("@tipoconta", contasapagar.tipoconta)
            cmd.Parameters.AddWithValue("@codfornecedor", contasapagar.codfornecedor)
            cmd.Parameters.AddWithValue("@titularbanco", contasapagar.titularbanco)
            cmd.Parameters.AddWithValue("@nomebanco", contasapagar.nomebanco)
            cmd.Parameters.AddWithValue("@codbanco", contasapagar.codbanco)
            cmd.Parameters.AddWithValue("@agencia", contasapagar.agencia)
            cmd.Parameters.AddWithValue("@conta", contasapagar.conta)
            cmd.Parameters.AddWithValue("@codcliente", contasapagar.codcliente)
            cmd.Parameters.AddWithValue("@codrastreio", contasapagar.codrastreio)
            cmd.Parameters.AddWithValue("@pacoterecebido", contasapagar.pacoterecebido)
            cmd.Parameters.AddWithValue("@datapagamento", contasapagar.datapagamento)
            cmd.Parameters.AddWithValue("@codusuario", contasapagar.codusuario)
            cmd.Parameters.AddWithValue("@modoconta", contasapagar.modoconta)
            cmd.Parameters.AddWithValue("@formadepagamento", contasapagar.formadepagamento)
            cmd.Parameters.AddWithValue("@origem", contasapagar.origem)
            cmd.Parameters.AddWithValue("@codorigem", contasapagar.codorigem)
            cmd.Parameters.AddWithValue("@valorpago", contasapagar.valorpago)
            cmd.Parameters.AddWithValue("@referencia", contasapagar.referencia)
            cmd.Parameters.AddWithValue("@nomefornecedor", contasapagar.nomefornecedor)
            cmd.Parameters.AddWithValue("@usuariobaixa", contasapagar.usuariobaixa)
            SqlConn.Open()
            cmd.ExecuteNonQuery()
            SqlConn.Close()
            Return "1"
        Catch ex As Exception
            ' Err.Description holds the caught exception's message. Mid(errmsg, 1, 100) keeps the
            ' first 100 characters, so a 250-character message is cut to 100 while a 40-character
            ' one is returned whole.
            Dim errmsg As String = Err.Description
            Return ("ERRO: Atualizando Cliente: " & Mid(errmsg, 1, 100))
        Finally
            ' Runs on every path, including the early Return in the MySQL branch and the error
            ' path. It disposes both connections even though at most one was opened.
            SqlConn.Dispose()
            mysqlConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns a two-column table of every bill: codigo, and nomefornecedor renamed to nome, in a
    ''' shape ready for binding a list. Any failure yields Nothing, so callers must check for it
    ''' before using the table.
    ''' </summary>
    Public Function Consultarcontasapagar(tipobase As Integer, strConexao As String) As DataTable
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            Me.strInstrucao = "SELECT codigo, nomefornecedor AS nome FROM contasapagar"

            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                ' The adapter fills the DataSet with one table for the single SELECT, which is why
                ' ds.Tables(0) is taken as the result.
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()
            End If

            ' Assigning to the function name sets the return value. The Catch below sets it to
            ' Nothing instead.
            Consultarcontasapagar = dt
        Catch ex As Exception
            Dim errmsg As String = Err.Description
            Consultarcontasapagar = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes the bill with the given codigo. It returns True once the statement has run, whether
    ''' or not such a row existed. Any exception gives False, including a failure to open the
    ''' connection.
    ''' </summary>
    Public Function Excluircontasapagar(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Try
            ' The connections are created inside the Try here, so a failure while building them is
            ' also reported as False.
            Dim SqlConn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
            Dim mysqlConn As New MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
            Me.strInstrucao = "DELETE FROM contasapagar WHERE codigo = @codigo"
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlcmd.Parameters.AddWithValue("@codigo", codigo)
                mysqlConn.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlConn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                cmd.Parameters.AddWithValue("@codigo", codigo)
                SqlConn.Open()
                cmd.ExecuteNonQuery()
                SqlConn.Close()
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes every row of contasapagar with no filter. There is no Try, so connection or SQL
    ''' errors reach the caller as exceptions rather than as a return value.
    ''' </summary>
    Public Sub ExcluirTodososcontasapagar(tipobase As Integer, strConexao As String)
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Me.strInstrucao = "DELETE FROM contasapagar"
        ' Same engine choice as the other methods: 2 is MySQL, anything else SQL Server.
        If tipobase = "2" Then
            mysqlcmd.CommandText = Me.strInstrucao
            mysqlcmd.Connection = mysqlConn
            mysqlConn.Open()
            mysqlcmd.ExecuteNonQuery()
            mysqlConn.Close()
        Else
            cmd.CommandText = Me.strInstrucao
            cmd.Connection = SqlConn
            SqlConn.Open()
            cmd.ExecuteNonQuery()
            SqlConn.Close()
        End If

    End Sub

    ''' <summary>
    ''' Inserts a new bill from the object's fields and returns "1". On failure it returns "ERRO:
    ''' Não foi possível SALVAR usuário! " followed by at most 100 characters of the error message.
    ''' </summary>
    Public Function Gravarcontasapagar(contasapagar As contasapagarObj, tipobase As Integer, strConexao As String) As String
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

        Try
            ' The VALUES list is positional, so it must follow the table's column order exactly.
            ' Its first entry, codigo, is not a placeholder and gets no parameter. The remaining
            ' 27 placeholders each need a parameter in both branches below.
            Me.strInstrucao = "INSERT INTO contasapagar VALUES(codigo,  @datacadastro, @vencimento , @valor,    @codigodebarras, @descricao,  @recebido,  @fechado,  @tipoconta, @codfornecedor, @titularbanco, @nomebanco, @codbanco, @agencia, @conta, @codcliente, @codrastreio, @pacoterecebido, @datapagamento, @codusuario, @modoconta, @formadepagamento, @origem, @codorigem, @valorpago, @referencia, @nomefornecedor, @usuariobaixa )"

            ' As in the update, 2 runs the MySQL branch and returns there, and any other value
            ' falls through to SQL Server.
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlcmd.Parameters.AddWithValue("@datacadastro", contasapagar.datacadastro)
                mysqlcmd.Parameters.AddWithValue("@vencimento", contasapagar.vencimento)
                mysqlcmd.Parameters.AddWithValue("@valor", contasapagar.valor)
                mysqlcmd.Parameters.AddWithValue("@codigodebarras", contasapagar.codigodebarras)
                mysqlcmd.Parameters.AddWithValue("@descricao", contasapagar.descricao)
                mysqlcmd.Parameters.AddWithValue("@recebido", contasapagar.recebido)
                mysqlcmd.Parameters.AddWithValue("@fechado", contasapagar.fechado)
                mysqlcmd.Parameters.AddWithValue("@tipoconta", contasapagar.tipoconta)
                mysqlcmd.Parameters.AddWithValue("@codfornecedor", contasapagar.codfornecedor)
                mysqlcmd.Parameters.AddWithValue("@titularbanco", contasapagar.titularbanco)
                mysqlcmd.Parameters.AddWithValue("@nomebanco", contasapagar.nomebanco)
                mysqlcmd.Parameters.AddWithValue("@codbanco", contasapagar.codbanco)
                mysqlcmd.Parameters.AddWithValue("@agencia", contasapagar.agencia)
                mysqlcmd.Parameters.AddWithValue("@conta", contasapagar.conta)
                mysqlcmd.Parameters.AddWithValue("@codcliente", contasapagar.codcliente)
                mysqlcmd.Parameters.AddWithValue("@codrastreio", contasapagar.codrastreio)
                mysqlcmd.Parameters.AddWithValue("@pacoterecebido", contasapagar.pacoterecebido)
                mysqlcmd.Parameters.AddWithValue("@datapagamento", contasapagar.datapagamento)
                mysqlcmd.Parameters.AddWithValue("@codusuario", contasapagar.codusuario)

                mysqlcmd.Parameters.AddWithValue("@modoconta", contasapagar.modoconta)
                mysqlcmd.Parameters.AddWithValue("@formadepagamento", contasapagar.formadepagamento)
                mysqlcmd.Parameters.AddWithValue("@origem", contasapagar.origem)
                mysqlcmd.Parameters.AddWithValue("@codorigem", contasapagar.codorigem)
                mysqlcmd.Parameters.AddWithValue("@valorpago", contasapagar.valorpago)
                mysqlcmd.Parameters.AddWithValue("@referencia", contasapagar.referencia)
                mysqlcmd.Parameters.AddWithValue("@nomefornecedor", contasapagar.nomefornecedor)
                mysqlcmd.Parameters.AddWithValue("@usuariobaixa", contasapagar.usuariobaixa)
                mysqlConn.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlConn.Close()
                Return "1"
            End If
            ' SQL Server path, reached for any tipobase other than 2; it binds the same 27
            ' parameters as the MySQL branch.
            cmd.CommandText = Me.strInstrucao
            cmd.Connection = SqlConn

            cmd.Parameters.AddWithValue("@datacadastro", contasapagar.datacadastro)
            cmd.Parameters.AddWithValue("@vencimento", contasapagar.vencimento)
            cmd.Parameters.AddWithValue("@valor", contasapagar.valor)
            cmd.Parameters.AddWithValue("@codigodebarras", contasapagar.codigodebarras)
            cmd.Parameters.AddWithValue("@descricao", contasapagar.descricao)
            cmd.Parameters.AddWithValue("@recebido", contasapagar.recebido)
            cmd.Parameters.AddWithValue("@fechado", contasapagar.fechado)
            cmd.Parameters.AddWithValue("@tipoconta", contasapagar.tipoconta)
            cmd.Parameters.AddWithValue("@codfornecedor", contasapagar.codfornecedor)
            cmd.Parameters.AddWithValue("@titularbanco", contasapagar.titularbanco)
            cmd.Parameters.AddWithValue("@nomebanco", contasapagar.nomebanco)
            cmd.Parameters.AddWithValue("@codbanco", contasapagar.codbanco)
            cmd.Parameters.AddWithValue("@agencia", contasapagar.agencia)
            cmd.Parameters.AddWithValue("@conta", contasapagar.conta)
            cmd.Parameters.AddWithValue("@codcliente", contasapagar.codcliente)
            cmd.Parameters.AddWithValue("@codrastreio", contasapagar.codrastreio)
            cmd.Parameters.AddWithValue("@pacoterecebido", contasapagar.pacoterecebido)
            cmd.Parameters.AddWithValue("@datapagamento", contasapagar.datapagamento)
            cmd.Parameters.AddWithValue("@codusuario", contasapagar.codusuario)
            cmd.Parameters.AddWithValue("@modoconta", contasapagar.modoconta)
            cmd.Parameters.AddWithValue("@formadepagamento", contasapagar.formadepagamento)
            cmd.Parameters.AddWithValue("@origem", contasapagar.origem)
            cmd.Parameters.AddWithValue("@codorigem", contasapagar.codorigem)
            cmd.Parameters.AddWithValue("@valorpago", contasapagar.valorpago)
            cmd.Parameters.AddWithValue("@referencia", contasapagar.referencia)
            cmd.Parameters.AddWithValue("@nomefornecedor", contasapagar.nomefornecedor)
            cmd.Parameters.AddWithValue("@usuariobaixa", contasapagar.usuariobaixa)
            SqlConn.Open()
            cmd.ExecuteNonQuery()
            SqlConn.Close()
            Return "1"
        Catch ex As Exception
            Dim errmsg As String = Err.Description
            ' The message is cut to its first 100 characters with Mid, as in the update.
            Return ("ERRO: Não foi possível SALVAR usuário! " & Mid(Err.Description, 1, 100))

        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one row matches all three of codigovenda, numparcela and origem.
    ''' It returns False when none does and also on any error, so a failed query and a missing
    ''' installment look the same to the caller.
    ''' </summary>
    Public Function verificaseParcelacontasapagarexiste(codigovenda As String, parcela As String, origem As String, tipobase As Integer, strConexao As String) As Boolean
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

        Try
            Me.strInstrucao = "SELECT * FROM contasapagar where codigovenda = @codigovenda AND numparcela = @numparcela AND origem = @origem"
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                ' If() turns a Nothing codigovenda or origem into an empty string so AddWithValue
                ' always gets a value. parcela is trimmed instead, so " 3 " is searched as "3". A
                ' Nothing parcela throws in Trim and ends as False.
                mysqlcmd.Parameters.AddWithValue("@codigovenda", If(codigovenda, ""))
                mysqlcmd.Parameters.AddWithValue("@numparcela", parcela.Trim)
                mysqlcmd.Parameters.AddWithValue("@origem", If(origem, ""))
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                cmd.Parameters.AddWithValue("@codigovenda", If(codigovenda, ""))
                cmd.Parameters.AddWithValue("@numparcela", parcela.Trim)
                cmd.Parameters.AddWithValue("@origem", If(origem, ""))
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()
            End If
            ' Only the row count matters here; the selected columns are discarded.
            If dt.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Dim errmsg As String = Err.Description
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks for a bill with this codigo and answers as a string: "1" if found, "0" if not, or
    ''' "ERRO: " plus at most 100 characters of the message. Callers comparing with "1" must also
    ''' expect the error string, which is neither value.
    ''' </summary>
    Public Function verificasecodigocontasapagarexiste(codigocontasapagar As String, tipobase As Integer, strConexao As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

        Try
            Me.strInstrucao = "SELECT * FROM contasapagar where codigo = @codigo"
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                ' The code is bound as a string parameter, and a Nothing code becomes an empty
                ' string.
                mysqlcmd.Parameters.AddWithValue("@codigo", If(codigocontasapagar, ""))
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                cmd.Parameters.AddWithValue("@codigo", If(codigocontasapagar, ""))
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()
            End If
            If dt.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If
        Catch ex As Exception
            Dim errmsg As String = Err.Description
            Return ("ERRO: " & Mid(errmsg, 1, 100))
        End Try
    End Function


    ''' <summary>
    ''' Reads one bill, or all bills, into a flat list of 26 strings per row, in a fixed column
    ''' order from codigo to referencia. nomefornecedor and usuariobaixa are not included. Record n,
    ''' counting from 0, starts at index n * 26, so the second record's vencimento is at 26 + 2 =
    ''' 28.
    ''' </summary>
    Public Function Retornadadoscontasapagar(codigocontasapagar As String, tipobase As Integer, strConexao As String, somentecontasabertas As Boolean) As List(Of String)
        Try
            Dim SqlConn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
            Dim mysqlConn As New MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

            Dim dt As New DataTable
            Dim ds As New DataSet
            ' The code is used only when it is non-empty and IsNumeric accepts it. Otherwise, for
            ' example with "abc" or "", the code is ignored and every row is returned. Text that
            ' passes the check is placed directly inside the quotes of the statement.
            If codigocontasapagar <> "" And IsNumeric(codigocontasapagar) Then
                ' somentecontasabertas selects open bills. With a code it requires recebido = '0'.
                ' Without one it uses recebido <> '1', so a row holding another value such as 2
                ' counts as open in the full list but not in the single-code lookup.
                If somentecontasabertas = False Then
                    strInstrucao = "SELECT * FROM contasapagar where codigo = '" & codigocontasapagar & "' "
                Else
                    strInstrucao = "SELECT * FROM contasapagar where codigo = '" & codigocontasapagar & "' AND recebido = '0'"
                End If
            Else
                If somentecontasabertas = False Then
                    strInstrucao = "SELECT * FROM contasapagar "
                Else
                    strInstrucao = "SELECT * FROM contasapagar where recebido <> '1'"
                End If
            End If


            ' The statement here is complete text with no parameters, so both branches only set
            ' CommandText and fill.
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()


            End If
            ' An empty result gives an empty list rather than an error, so Count = 0 means no bill
            ' matched.
            Dim resultado = New List(Of String)()
            For Each row As DataRow In dt.Rows()
                resultado.Add(row("codigo").ToString())
                resultado.Add(row("datacadastro").ToString())
                resultado.Add(row("vencimento").ToString())
                resultado.Add(row("valor").ToString())
                resultado.Add(row("codigodebarras").ToString())
                resultado.Add(row("descricao").ToString())
                resultado.Add(row("recebido").ToString())
                resultado.Add(row("fechado").ToString())
                resultado.Add(row("tipoconta").ToString())
                resultado.Add(row("codfornecedor").ToString())
                resultado.Add(row("titularbanco").ToString())
                resultado.Add(row("nomebanco").ToString())
                resultado.Add(row("codbanco").ToString())
                resultado.Add(row("agencia").ToString())
                resultado.Add(row("conta").ToString())
                resultado.Add(row("codcliente").ToString())
                resultado.Add(row("codrastreio").ToString())
                resultado.Add(row("pacoterecebido").ToString())
                resultado.Add(row("datapagamento").ToString())
                resultado.Add(row("codusuario").ToString())
                resultado.Add(row("modoconta").ToString())
                resultado.Add(row("formadepagamento").ToString())
                resultado.Add(row("origem").ToString())
                resultado.Add(row("codorigem").ToString())
                resultado.Add(row("valorpago").ToString())
                resultado.Add(row("referencia").ToString())
            Next row
            Return resultado
        Catch ex As Exception
            ' On failure the list holds three entries: "ERRO", the message, and the error number
            ' as text. Callers should test the first entry before reading the list as 26-string
            ' records.
            Dim resultado = New List(Of String)()
            resultado.Add("ERRO")
            resultado.Add(Err.Description)
            resultado.Add(Err.Number)
            Return resultado
        End Try
    End Function
    ''' <summary>
    ''' Returns paid bills that are not yet closed (recebido = '1' and fechado = '0'), in the same
    ''' 26-strings-per-row layout as Retornadadoscontasapagar. Once FecharCaixaContasaPagar sets
    ''' fechado to 1, a bill no longer appears here.
    ''' </summary>
    Public Function RetornadadoscontasPAGAScomcaixaaberto(tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim SqlConn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
            Dim mysqlConn As New MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

            Dim dt As New DataTable
            Dim ds As New DataSet


            ' Fixed text with both flags compared as the strings '1' and '0'; no parameters are
            ' bound.
            strInstrucao = "SELECT * FROM contasapagar where recebido = '1' AND fechado = '0'"


            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()


            End If
            ' Each matched row adds exactly 26 entries, in the same order as
            ' Retornadadoscontasapagar, so the two lists can be read by the same code.
            Dim resultado = New List(Of String)()
            For Each row As DataRow In dt.Rows()
                resultado.Add(row("codigo").ToString())
                resultado.Add(row("datacadastro").ToString())
                resultado.Add(row("vencimento").ToString())
                resultado.Add(row("valor").ToString())
                resultado.Add(row("codigodebarras").ToString())
                resultado.Add(row("descricao").ToString())
                resultado.Add(row("recebido").ToString())
                resultado.Add(row("fechado").ToString())
                resultado.Add(row("tipoconta").ToString())
                resultado.Add(row("codfornecedor").ToString())
                resultado.Add(row("titularbanco").ToString())
                resultado.Add(row("nomebanco").ToString())
                resultado.Add(row("codbanco").ToString())
                resultado.Add(row("agencia").ToString())
                resultado.Add(row("conta").ToString())
                resultado.Add(row("codcliente").ToString())
                resultado.Add(row("codrastreio").ToString())
                resultado.Add(row("pacoterecebido").ToString())
                resultado.Add(row("datapagamento").ToString())
                resultado.Add(row("codusuario").ToString())
                resultado.Add(row("modoconta").ToString())
                resultado.Add(row("formadepagamento").ToString())
                resultado.Add(row("origem").ToString())
                resultado.Add(row("codorigem").ToString())
                resultado.Add(row("valorpago").ToString())
                resultado.Add(row("referencia").ToString())
            Next row
            Return resultado
        Catch ex As Exception
            ' Same three-entry error shape as Retornadadoscontasapagar: "ERRO", the message, then
            ' the error number as text.
            Dim resultado = New List(Of String)()
            resultado.Add("ERRO")
            resultado.Add(Err.Description)
            resultado.Add(Err.Number)
            Return resultado
        End Try
    End Function

    ''' <summary>
    ''' tipobusca picks the column: 0 nomefornecedor, 1 codigo, 2 telefone, 3 cpf, 4 pis, 5
    ''' codigodebarras, 6 nomebanco. It returns 7 strings per row in that same order, except that
    ''' codigo comes second and nomefornecedor first. A bill has no telefone, cpf or pis column:
    ''' those entries are empty, and searches 2 to 4 return "ERRO" and the message, as any exception
    ''' does.
    ''' </summary>
    Public Function Localizarcontasapagar(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)
        ' Nothing below reads this local instance; all statements go through this object's own
        ' strInstrucao.
        Dim contasapagar As New Dadoscontasapagar
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Dim resultado = New List(Of String)()
        Dim valorbusca As String = ""

        Try
            ' The LIKE cases wrap the text in %, so searching "ban" in case 0 matches any supplier
            ' name containing "ban". Cases 1 and 6 need an exact match.
            Select Case tipobusca
                Case 0
                    strInstrucao = "SELECT * FROM contasapagar where nomefornecedor like @busca"
                    valorbusca = "%" & strbusca & "%"
                Case 1
                    ' Non-numeric input returns here, before any connection is opened. It uses the
                    ' same two-entry "ERRO" shape as the Catch below.
                    If Not IsNumeric(strbusca) Then
                        resultado.Add("ERRO")
                        resultado.Add("Busca por Código deve ser Numérica")
                        Return resultado
                    End If
                    strInstrucao = "SELECT * FROM contasapagar where codigo = @busca"
                    valorbusca = strbusca
                Case 2
                    strInstrucao = "SELECT * FROM contasapagar where telefone like @busca"
                    valorbusca = "%" & strbusca & "%"
                Case 3
                    strInstrucao = "SELECT * FROM contasapagar where cpf like @busca"
                    valorbusca = "%" & strbusca & "%"
                Case 4
                    strInstrucao = "SELECT * FROM contasapagar where pis like @busca"
                    valorbusca = "%" & strbusca & "%"
                Case 5
                    strInstrucao = "SELECT *  FROM contasapagar where codigodebarras like @busca"
                    valorbusca = "%" & strbusca & "%"
                Case 6
                    strInstrucao = "SELECT *  FROM contasapagar where nomebanco = @busca"
                    ' If() turns a Nothing search into an empty string. In the LIKE cases a
                    ' Nothing search concatenates as empty, giving "%%", which matches every
                    ' non-null value.
                    valorbusca = If(strbusca, "")
            End Select


            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                ' A single @busca parameter serves every case, since each statement uses only that
                ' placeholder.
                mysqlcmd.Parameters.AddWithValue("@busca", valorbusca)
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                cmd.Parameters.AddWithValue("@busca", valorbusca)
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()
            End If
            ' Each row adds exactly 7 entries, so row n starts at index n * 7.
            For Each row As DataRow In dt.Rows()
                resultado.Add(row("nomefornecedor").ToString())
                resultado.Add(row("codigo").ToString())
                resultado.Add("")
                resultado.Add("")
                resultado.Add("")
                resultado.Add(row("codigodebarras").ToString())
                resultado.Add(row("nomebanco").ToString())
            Next row

            Return resultado

        Catch ex As Exception
            ' Clear drops any entries added before the failure, so the list starts with "ERRO" and
            ' never mixes partial results with the error.
            resultado.Clear()
            resultado.Add("ERRO")
            resultado.Add(Err.Description)
            Localizarcontasapagar = resultado
        End Try


    End Function
    ''' <summary>
    ''' Counts rows with a non-null codigo. It returns the count, 0 when the value comes back empty,
    ''' or -1 on any error. The string "-1" is converted to the Integer return type.
    ''' </summary>
    Public Function retornatotalcontasapagarcadastrados(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Try
            Me.strInstrucao = "SELECT COUNT(codigo) FROM contasapagar"

            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()

            End If


            ' COUNT returns exactly one row, so the loop returns on its first pass, and the Return
            ' after it runs only if the table has no rows. A DBNull value prints as an empty
            ' string, which is why "" maps to 0.
            For Each row As DataRow In dt.Rows()
                Dim str As String

                str = row(0).ToString()
                If str = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString())

                End If

            Next row
            Return "-1"
        Catch ex As Exception
            Dim errmsg As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function
    ''' <summary>
    ''' Returns the largest codigo, 0 when the table is empty, or -1 on error. With codes 3, 8 and
    ''' 57 it returns 57. With no rows MAX yields NULL, which ToString turns into "" and the method
    ''' into 0. A value beyond the Integer range makes Convert.ToInt32 throw, which also ends as -1.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradocontasapagar(tipobase As Integer, strConexao As String) As Integer
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim SqlConn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strConexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Try
            Me.strInstrucao = "SELECT max(codigo) FROM contasapagar"

            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()

            End If


            ' Same single-row pattern as the count above: the first row decides the result.
            For Each row As DataRow In dt.Rows()
                Dim str As String

                str = row(0).ToString()
                If str = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString())

                End If

            Next row
            Return "-1"
        Catch ex As Exception
            Dim errmsg As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function
    ''' <summary>
    ''' Returns every codigo as an eight-character, zero-padded string. It returns the single entry
    ''' "NAOENCONTRADO" when the table is empty. On error it returns one entry made of "ERRO", the
    ''' error number, " - " and the message.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradoscontasapagar(tipobase As Integer, strConexao As String) As List(Of String)


        Try
            Dim SqlConn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
            Dim mysqlConn As New MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

            Dim dt As New DataTable
            Dim ds As New DataSet


            strInstrucao = "SELECT codigo FROM contasapagar"


            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()
            End If

            ' Checked before building the list, so an empty table is told apart from a failure by
            ' its marker entry.
            If dt.Rows.Count = 0 Then
                Dim resultado = New List(Of String)()
                resultado.Add("NAOENCONTRADO")
                Return resultado
            End If
            Dim resultadolista = New List(Of String)()
            For Each row As DataRow In dt.Rows()
                Dim numero As String
                numero = row("codigo").ToString()
                ' Int turns the text into a number and drops any fraction, and the format pads it
                ' with zeros to eight digits. So 42 becomes "00000042", while a code longer than
                ' eight digits is written out in full.
                resultadolista.Add(Format(Int(numero), "0000000#"))
            Next row

            Return resultadolista
        Catch ex As Exception
            Dim resultado = New List(Of String)()
            resultado.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return resultado
        End Try
    End Function

    ''' <summary>
    ''' Marks the bill as paid by setting recebido to '1' and returns "1". On failure it returns the
    ''' bare error message with no "ERRO" prefix, so callers must treat any value other than "1" as
    ''' an error. Here tipobase is a String, compared with "2" directly.
    ''' </summary>
    Public Function AlteraStatusConta(codigo As Integer, tipobase As String, strconexao As String) As String


        Dim SqlConn As New SqlConnection(strconexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strconexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Dim dt As New DataTable
        Dim ds As New DataSet
        ' Assigned before the Try. The paid value is written literally in the statement, and only
        ' the row is chosen through @codigo.
        Me.strInstrucao = "UPDATE contasapagar SET recebido = '1' WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlcmd.Parameters.AddWithValue("@codigo", codigo)
                mysqlcmd.Parameters.AddWithValue("@recebido", 1)
                mysqlConn.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlConn.Close()
                ' The early Return keeps the SQL Server path below from running after the MySQL
                ' update.
                Return ("1")
            End If
            cmd.CommandText = Me.strInstrucao
            cmd.Connection = SqlConn
            cmd.Parameters.AddWithValue("@codigo", codigo)
            cmd.Parameters.AddWithValue("@recebido", 1)
            SqlConn.Open()
            cmd.ExecuteNonQuery()
            SqlConn.Close()
            Return ("1")
        Catch ex As Exception
            Return (Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' Sets fechado to 1 for the bill with this codigo, which removes it from
    ''' RetornadadoscontasPAGAScomcaixaaberto if it was paid. Returns True after the statement runs,
    ''' even if no row matched, and False on any error.
    ''' </summary>
    Public Function FecharCaixaContasaPagar(codigo As Integer, tipobase As String, strconexao As String) As Boolean
        Dim SqlConn As New SqlConnection(strconexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
        Dim mysqlConn As New MySqlConnection(strconexao)
        Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Me.strInstrucao = "UPDATE contasapagar SET fechado = 1 WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlcmd.Parameters.AddWithValue("@codigo", codigo)
                mysqlcmd.Parameters.AddWithValue("@fechado", 1)
                mysqlConn.Open()
                mysqlcmd.ExecuteNonQuery()
                mysqlConn.Close()
                Return True
            End If
            cmd.CommandText = Me.strInstrucao
            cmd.Connection = SqlConn
            cmd.Parameters.AddWithValue("@codigo", codigo)
            cmd.Parameters.AddWithValue("@fechado", 1)
            SqlConn.Open()
            cmd.ExecuteNonQuery()
            SqlConn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns bills whose vencimento falls between datainicial and datafinal inclusive, in the
    ''' 26-strings-per-row layout. The database applies only the paid or open filter; the date range
    ''' is checked in .NET for each row fetched.
    ''' </summary>
    Public Function RetornadadosContasApagarporPeriodo(datainicial As Date, datafinal As Date, opcaofiltro As Integer, tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim SqlConn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, SqlConn)
            Dim mysqlConn As New MySqlConnection(strConexao)
            Dim mysqlcmd As New MySqlCommand(Me.strInstrucao, mysqlConn)

            Dim dt As New DataTable
            Dim ds As New DataSet

            strInstrucao = "SELECT * FROM contasapagar"
            ' opcaofiltro 1 keeps open bills (recebido <> '1') and 2 keeps paid ones. Any other
            ' value, such as 0, leaves the unfiltered statement set just above.
            Select Case opcaofiltro
                Case 1
                    strInstrucao = "SELECT * FROM contasapagar WHERE recebido <> '1'"
                Case 2
                    strInstrucao = "SELECT * FROM contasapagar WHERE recebido = '1'"
            End Select

            If tipobase = "2" Then
                mysqlcmd.CommandText = Me.strInstrucao
                mysqlcmd.Connection = mysqlConn
                mysqlConn.Open()
                Dim da As New MySqlDataAdapter(mysqlcmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                mysqlConn.Close()

            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = SqlConn
                SqlConn.Open()
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                dt = ds.Tables(0)
                SqlConn.Close()
            End If

            Dim resultado = New List(Of String)()

            For Each row As DataRow In dt.Rows()
                Dim datavencimento As String
                datavencimento = row("vencimento").ToString()
                ' vencimento is read as text, so IsDate and CDate parse it with the current
                ' culture. A row whose text does not parse is skipped rather than failing the
                ' call.
                If IsDate(datavencimento) = True Then
                    ' Both sides are reduced to .Date, so a vencimento on datafinal at any time of
                    ' day is kept, and equal start and end dates select a single day. If
                    ' datainicial is after datafinal, no row can pass.
                    If CDate(datavencimento).Date >= datainicial.Date And CDate(datavencimento).Date <= datafinal.Date Then
                        resultado.Add(row("codigo").ToString())
                        resultado.Add(row("datacadastro").ToString())
                        resultado.Add(row("vencimento").ToString())
                        resultado.Add(row("valor").ToString())
                        resultado.Add(row("codigodebarras").ToString())
                        resultado.Add(row("descricao").ToString())
                        resultado.Add(row("recebido").ToString())
                        resultado.Add(row("fechado").ToString())
                        resultado.Add(row("tipoconta").ToString())
                        resultado.Add(row("codfornecedor").ToString())
                        resultado.Add(row("titularbanco").ToString())
                        resultado.Add(row("nomebanco").ToString())
                        resultado.Add(row("codbanco").ToString())
                        resultado.Add(row("agencia").ToString())
                        resultado.Add(row("conta").ToString())
                        resultado.Add(row("codcliente").ToString())
                        resultado.Add(row("codrastreio").ToString())
                        resultado.Add(row("pacoterecebido").ToString())
                        resultado.Add(row("datapagamento").ToString())
                        resultado.Add(row("codusuario").ToString())
                        resultado.Add(row("modoconta").ToString())
                        resultado.Add(row("formadepagamento").ToString())
                        resultado.Add(row("origem").ToString())
                        resultado.Add(row("codorigem").ToString())
                        resultado.Add(row("valorpago").ToString())
                        resultado.Add(row("referencia").ToString())
                    End If
                End If
            Next row
            Return resultado
        Catch ex As Exception
            ' Same three-entry error shape as the other list readers: "ERRO", the message, then
            ' the error number as text.
            Dim resultado = New List(Of String)()
            resultado.Add("ERRO")
            resultado.Add(Err.Description)
            resultado.Add(Err.Number)
            Return resultado
        End Try
    End Function

End Class
