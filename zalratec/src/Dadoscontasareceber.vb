' Reads and writes rows of the contasareceber table through either SQL Server or MySQL, choosing
' per call. Every method builds a SqlCommand and a MySqlCommand on the same connection string and
' runs the MySQL one only when tipobase is 2. Inserts and updates take their values from the
' nested contasareceberObj. The query methods return DataTables, flat string lists with a fixed
' number of entries per row, or status strings such as "1" and messages starting with "ERRO". A
' bill moves through a receiving cycle here: AlteraStatusConta sets recebido to 1,
' RetornadadoscontasRECEBIDAScomcaixaaberto lists received rows whose fechado is still 0, and the
' FecharCaixa methods set fechado to 1, which drops the row from that list.
Imports zalratec.Utilidades
Imports zalratec.Dadosloja
Imports zalratec.Dadosvendas
Imports System.Data.SqlClient
Imports System.Data
Imports MySqlConnector

''' <summary>
''' Data-access class for the contasareceber table. It holds no connection of its own: each method
''' opens and closes a fresh one from the strConexao it is given, and the instance carries only
''' strInstrucao between calls.
''' </summary>
Public Class Dadoscontasareceber
    ''' <summary>
    ''' SQL text of the most recent statement, shared by every method of the instance. The command
    ''' objects are constructed with its old value, but each method then writes its own SQL here and
    ''' assigns that to CommandText before running. After any call it holds the last statement that
    ''' method built.
    ''' </summary>
    Public strInstrucao As String = String.Empty

    ''' <summary>
    ''' Inserts one bill built from contasareceber and returns "1" once the statement has run.
    ''' Callers tell success from failure by comparing the result with "1", because a failure
    ''' returns a message instead.
    ''' </summary>
    Public Function Gravarcontasareceber(ByVal contasareceber As contasareceberObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim objConexao As New SqlConnection(strConexao)
        ' Both command objects are created up front with whatever strInstrucao holds now. Only the
        ' one chosen by tipobase is given the real SQL and executed.
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Dim sql As String
        Dim vrecebido As Integer
        If contasareceber.recebido = True Then
            vrecebido = 1
        Else
            vrecebido = 0
        End If

        Try

            ' All object fields except codigo are written. Fields the caller left at their defaults
            ' (empty strings, False, 0) are stored as those values.
            strInstrucao = "INSERT INTO contasareceber (datacadastro, vencimento, valor, codigodebarras, descricao, recebido, fechado, tipoconta, " _
    & "valorrecebido, formarecebimento, codcliente, nomecliente, numparcela, datapagamento, codusuario, origem, codorigem, totalparcelas) " _
    & "VALUES(@datacadastro, @vencimento , @valor,    @codigodebarras, @descricao,  @recebido,  @fechado,  @tipoconta, " _
    & "@valorrecebido, @formarecebimento, @codcliente,  @nomecliente, @numparcela, @datapagamento , @codusuario ,@origem, @codorigem, @totalparcelas)"
            ' tipobase is an Integer here, so the comparison with "2" is numeric and the value 2
            ' selects MySQL. Any other value falls through to the SQL Server statements after this
            ' block.
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                ' Parameters are matched by name, so the order they are added in need not follow
                ' the column order of the INSERT. Values go in with their .NET types: the string
                ' fields as text, recebido and fechado as Boolean, and origem as Integer.
                myCommandMysql.Parameters.AddWithValue("@datacadastro", contasareceber.datacadastro)
                myCommandMysql.Parameters.AddWithValue("@vencimento", contasareceber.vencimento)
                myCommandMysql.Parameters.AddWithValue("@valor", contasareceber.valor)
                myCommandMysql.Parameters.AddWithValue("@codigodebarras", contasareceber.codigodebarras)
                myCommandMysql.Parameters.AddWithValue("@descricao", contasareceber.descricao)
                myCommandMysql.Parameters.AddWithValue("@recebido", contasareceber.recebido)
                myCommandMysql.Parameters.AddWithValue("@fechado", contasareceber.fechado)
                myCommandMysql.Parameters.AddWithValue("@tipoconta", contasareceber.tipoconta)
                myCommandMysql.Parameters.AddWithValue("@valorrecebido", contasareceber.valorrecebido)
                myCommandMysql.Parameters.AddWithValue("@formarecebimento", contasareceber.formarecebimento)
                myCommandMysql.Parameters.AddWithValue("@nomecliente", contasareceber.nomecliente)
                myCommandMysql.Parameters.AddWithValue("@numparcela", contasareceber.numparcela)
                myCommandMysql.Parameters.AddWithValue("@origem", contasareceber.origem)
                myCommandMysql.Parameters.AddWithValue("@codorigem", contasareceber.codorigem)
                myCommandMysql.Parameters.AddWithValue("@codcliente", contasareceber.codcliente)
                myCommandMysql.Parameters.AddWithValue("@datapagamento", contasareceber.datapagamento)
                myCommandMysql.Parameters.AddWithValue("@codusuario", contasareceber.codusuario)
                myCommandMysql.Parameters.AddWithValue("@totalparcelas", contasareceber.totalparcelas)
                ' The connection is opened only after every parameter is set and is closed right
                ' after the single statement, so no connection is held between calls.
                objConexaoMysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objConexaoMysql.Close()
                ' The MySQL branch returns here, so the SQL Server path below runs only when
                ' tipobase is not 2.
                Return "1"
                Exit Function
            End If
            ' SQL Server path: the same eighteen named parameters as the MySQL branch, bound to a
            ' SqlCommand.
            myCommand.CommandText = strInstrucao
            myCommand.Connection = objConexao
            myCommand.Parameters.AddWithValue("@datacadastro", contasareceber.datacadastro)
            myCommand.Parameters.AddWithValue("@vencimento", contasareceber.vencimento)
            myCommand.Parameters.AddWithValue("@valor", contasareceber.valor)
            myCommand.Parameters.AddWithValue("@codigodebarras", contasareceber.codigodebarras)
            myCommand.Parameters.AddWithValue("@descricao", contasareceber.descricao)
            myCommand.Parameters.AddWithValue("@recebido", contasareceber.recebido)
            myCommand.Parameters.AddWithValue("@fechado", contasareceber.fechado)
            myCommand.Parameters.AddWithValue("@tipoconta", contasareceber.tipoconta)
            myCommand.Parameters.AddWithValue("@valorrecebido", contasareceber.valorrecebido)
            myCommand.Parameters.AddWithValue("@formarecebimento", contasareceber.formarecebimento)
            myCommand.Parameters.AddWithValue("@nomecliente", contasareceber.nomecliente)
            myCommand.Parameters.AddWithValue("@numparcela", contasareceber.numparcela)
            myCommand.Parameters.AddWithValue("@origem", contasareceber.origem)
            myCommand.Parameters.AddWithValue("@codorigem", contasareceber.codorigem)
            myCommand.Parameters.AddWithValue("@codcliente", contasareceber.codcliente)
            myCommand.Parameters.AddWithValue("@datapagamento", contasareceber.datapagamento)
            myCommand.Parameters.AddWithValue("@codusuario", contasareceber.codusuario)
            myCommand.Parameters.AddWithValue("@totalparcelas", contasareceber.totalparcelas)
            objConexao.Open()
            myCommand.ExecuteNonQuery()
            objConexao.Close()
            Return "1"
        Catch ex As Exception
            Dim Errodescricao As String = Err.Description
            ' Both connections are closed because the failure may have come from either branch.
            ' Calling Close on a connection that was never opened does nothing.
            objConexao.Close()
            objConexaoMysql.Close()
            ' Mid keeps at most the first 100 characters of the error text, so a 250-character
            ' message is cut to its first 100 after the fixed prefix.
            Return "ERRO Não foi possível SALVAR usuário! " & Mid(Err.Description, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Reports whether a bill already exists for the given source code, installment number and
    ''' origem. True means at least one row matched. False covers both no match and any error,
    ''' because the catch also returns False, so a False result does not prove the installment is
    ''' absent.
    ''' </summary>
    Public Function verificaseParcelacontasareceberexiste(ByVal codigovenda As String, ByVal parcela As String, ByVal origem As String, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean

        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Try
            ' All three conditions must hold together: the same source code, the same installment
            ' number and the same origem.
            strInstrucao = "Select * FROM contasareceber where codorigem = @codigovenda AND numparcela = @numparcela AND origem = @origem"

            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                myCommandMysql.Parameters.AddWithValue("@codigovenda", codigovenda)
                ' Only parcela is trimmed before binding. codigovenda and origem are bound exactly
                ' as passed.
                myCommandMysql.Parameters.AddWithValue("@numparcela", parcela.Trim)
                myCommandMysql.Parameters.AddWithValue("@origem", origem)
                objConexaoMysql.Open()
                ' The adapter runs the SELECT and puts its rows into the first table of objDs,
                ' which becomes objDt.
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                myCommand.Parameters.AddWithValue("@codigovenda", codigovenda)
                myCommand.Parameters.AddWithValue("@numparcela", parcela.Trim)
                myCommand.Parameters.AddWithValue("@origem", origem)
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            ' Any row at all counts as a match. None of its columns are read.
            If objDt.Rows.Count = 0 Then
                Return False
                Exit Function
            End If

            Return True

        Catch ex As Exception
            Dim errodescricao As String = Err.Description

            objConexao.Close()
            objConexaoMysql.Close()
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Checks whether a bill with this codigo exists. It returns "1" when it does, "0" when it does
    ''' not, and "ERRO: " followed by up to 100 characters of the message on failure.
    ''' </summary>
    Public Function verificasecodigocontasareceberexiste(ByVal codigocontasareceber As String, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Try
            strInstrucao = "SELECT * FROM contasareceber where codigo = @codigo"

            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                ' The code is bound as the string it arrived as. The database converts it for the
                ' comparison with codigo.
                myCommandMysql.Parameters.AddWithValue("@codigo", codigocontasareceber)
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                myCommand.Parameters.AddWithValue("@codigo", codigocontasareceber)
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            ' An empty result gives "0". A caller that tests only for "1" treats an error the same
            ' way as an absent code.
            If objDt.Rows.Count = 0 Then
                Return "0"
                Exit Function
            End If

            Return "1"

        Catch ex As Exception
            Dim errodescricao As String = Err.Description
            Return "ERRO: " & Mid(errodescricao, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose codigo equals contasareceber.codigo with the object's
    ''' values, so fields left at their defaults overwrite stored data with empty strings, False or
    ''' 0. It returns "1" once the statement runs, including when no row has that codigo, since the
    ''' affected-row count is not checked. On failure it returns "ERRO: Atualizando Conta à receber:
    ''' " and up to 100 characters of the message.
    ''' </summary>
    Public Function Atualizarcontasareceber(ByVal contasareceber As contasareceberObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Dim vrecebido As Integer

        If contasareceber.recebido = True Then
            vrecebido = 0
        Else
            vrecebido = 1
        End If

        Try
            Dim vcodigodebarras As String

            strInstrucao = "UPDATE contasareceber SET datacadastro = @datacadastro , vencimento =  @vencimento , valor = @valor,  " _
                & " codigodebarras = @codigodebarras, descricao = @descricao, recebido = @recebido, fechado = @fechado, tipoconta = @tipoconta, " _
                & "valorrecebido = @valorrecebido, formarecebimento = @formarecebimento, codcliente = @codcliente, nomecliente = @nomecliente, " _
                & "numparcela = @numparcela, datapagamento = @datapagamento, codusuario = @codusuario , origem = @origem, codorigem = @codorigem, " _
                & "totalparcelas = @totalparcelas  Where codigo = @codigo"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                ' @codigo is the only value used in the WHERE clause. With the default codigo of 0
                ' the update reaches only a row whose codigo is 0, so the object must carry the
                ' key of the row to change.
                myCommandMysql.Parameters.AddWithValue("@codigo", contasareceber.codigo)
                myCommandMysql.Parameters.AddWithValue("@datacadastro", contasareceber.datacadastro)
                myCommandMysql.Parameters.AddWithValue("@vencimento", contasareceber.vencimento)
                myCommandMysql.Parameters.AddWithValue("@valor", contasareceber.valor)
                myCommandMysql.Parameters.AddWithValue("@codigodebarras", contasareceber.codigodebarras)
                myCommandMysql.Parameters.AddWithValue("@descricao", contasareceber.descricao)
                myCommandMysql.Parameters.AddWithValue("@recebido", contasareceber.recebido)
                myCommandMysql.Parameters.AddWithValue("@fechado", contasareceber.fechado)
                myCommandMysql.Parameters.AddWithValue("@tipoconta", contasareceber.tipoconta)
                myCommandMysql.Parameters.AddWithValue("@valorrecebido", contasareceber.valorrecebido)
                myCommandMysql.Parameters.AddWithValue("@formarecebimento", contasareceber.formarecebimento)
                myCommandMysql.Parameters.AddWithValue("@nomecliente", contasareceber.nomecliente)
                myCommandMysql.Parameters.AddWithValue("@numparcela", contasareceber.numparcela)
                myCommandMysql.Parameters.AddWithValue("@origem", contasareceber.origem)
                myCommandMysql.Parameters.AddWithValue("@codorigem", contasareceber.codorigem)
                myCommandMysql.Parameters.AddWithValue("@codcliente", contasareceber.codcliente)
                myCommandMysql.Parameters.AddWithValue("@datapagamento", contasareceber.datapagamento)
                myCommandMysql.Parameters.AddWithValue("@codusuario", contasareceber.codusuario)
                myCommandMysql.Parameters.AddWithValue("@totalparcelas", contasareceber.totalparcelas)
                objConexaoMysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objConexaoMysql.Close()
                Return "1"
                Exit Function
            End If
            ' SQL Server path with the same nineteen named parameters, @codigo included.
            myCommand.CommandText = strInstrucao
            myCommand.Connection = objConexao
            myCommand.Parameters.AddWithValue("@codigo", contasareceber.codigo)
            myCommand.Parameters.AddWithValue("@datacadastro", contasareceber.datacadastro)
            myCommand.Parameters.AddWithValue("@vencimento", contasareceber.vencimento)
            myCommand.Parameters.AddWithValue("@valor", contasareceber.valor)
            myCommand.Parameters.AddWithValue("@codigodebarras", contasareceber.codigodebarras)
            myCommand.Parameters.AddWithValue("@descricao", contasareceber.descricao)
            myCommand.Parameters.AddWithValue("@recebido", contasareceber.recebido)
            myCommand.Parameters.AddWithValue("@fechado", contasareceber.fechado)
            myCommand.Parameters.AddWithValue("@tipoconta", contasareceber.tipoconta)
            myCommand.Parameters.AddWithValue("@valorrecebido", contasareceber.valorrecebido)
            myCommand.Parameters.AddWithValue("@formarecebimento", contasareceber.formarecebimento)
            myCommand.Parameters.AddWithValue("@nomecliente", contasareceber.nomecliente)
            myCommand.Parameters.AddWithValue("@numparcela", contasareceber.numparcela)
            myCommand.Parameters.AddWithValue("@origem", contasareceber.origem)
            myCommand.Parameters.AddWithValue("@codorigem", contasareceber.codorigem)
            myCommand.Parameters.AddWithValue("@codcliente", contasareceber.codcliente)
            myCommand.Parameters.AddWithValue("@datapagamento", contasareceber.datapagamento)
            myCommand.Parameters.AddWithValue("@codusuario", contasareceber.codusuario)
            myCommand.Parameters.AddWithValue("@totalparcelas", contasareceber.totalparcelas)
            objConexao.Open()
            myCommand.ExecuteNonQuery()
            objConexao.Close()
            Return "1"
        Catch ex As Exception
            Dim Errodescricao As String = Err.Description
            Return "ERRO: Atualizando Conta à receber: " & Mid(Errodescricao, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Returns a DataTable with every bill's codigo and nomecliente, the latter renamed to nome by
    ''' the alias. It returns Nothing on failure, so callers must check for Nothing before using the
    ''' table.
    ''' </summary>
    Public Function Consultarcontasareceber(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Try
            strInstrucao = "SELECT codigo, nomecliente AS nome FROM contasareceber"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            Return objDt
        Catch ex As Exception
            Dim errodescricao As String = Err.Description
            ' Nothing rather than an empty table signals the failure. No connection is closed
            ' here.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Searches by the column chosen in tipobusca (0 to 6). Each match adds seven strings to the
    ''' flat result list. A bill has no telefone, cpf, pis or banco column: searches 2, 3, 4 and 6
    ''' return "ERRO" and the message, as any failure does.
    ''' </summary>
    Public Function Localizarcontasareceber(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim contasareceber As New Dadoscontasareceber
        Dim objDs As New DataSet
        Dim objDt As New DataTable
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Dim objlista As New List(Of String)
        Dim strparametro As String = String.Empty
        Try
            'para buscar com like é preciso declarar to-do o valor da clausula depois do like
            Select Case tipobusca
                ' Case 0 matches the text anywhere in nomecliente: strbusca "abc" becomes "%abc%",
                ' so a name containing "abc" in any position is found.
                Case 0 'busca pelo Nome
                    strInstrucao = "Select * FROM contasareceber where nomecliente Like @busca"
                    strparametro = "%" & strbusca & "%"
                Case 1 'Busca pelo codigo
                    ' The code search is rejected before any database work when strbusca is not
                    ' numeric, and the two-entry "ERRO" list is returned. For example "12a" fails
                    ' here, while "12" goes on to an exact match on codigo.
                    If Not IsNumeric(strbusca) Then
                        objlista.Add("ERRO")
                        objlista.Add("Busca por Código deve ser Numérica")
                        Return objlista
                        Exit Function
                    End If
                    strInstrucao = "SELECT * FROM contasareceber where codigo = @busca"
                    strparametro = strbusca
                Case 2 'busca pelo Telefone
                    strInstrucao = "SELECT * FROM contasareceber where telefone like @busca"
                    strparametro = "%" & strbusca & "%"
                Case 3 'busca pelo CPF
                    strInstrucao = "SELECT * FROM contasareceber where cpf like @busca"
                    strparametro = "%" & strbusca & "%"
                Case 4 'busca pelo PIS
                    strInstrucao = "SELECT * FROM contasareceber where pis like @busca"
                    strparametro = "%" & strbusca & "%"
                Case 5 'Busca pelo Barras
                    strInstrucao = "SELECT *  FROM contasareceber where codigodebarras like @busca"
                    strparametro = "%" & strbusca & "%"
                Case 6 'busca pelo Banco
                    strInstrucao = "SELECT *  FROM contasareceber where banco = @busca"
                    strparametro = strbusca
            End Select
            ' A tipobusca outside 0 to 6 matches no Case. The statement run is then whatever
            ' strInstrucao held from the previous call on this instance, with @busca bound to an
            ' empty string.
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                ' Every case uses the same @busca name, so this one binding serves whichever
                ' statement was chosen above.
                myCommandMysql.Parameters.AddWithValue("@busca", strparametro)
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                myCommand.Parameters.AddWithValue("@busca", strparametro)
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            Dim objdr As DataRow
            ' Each row adds seven entries in this fixed order: nomecliente, codigo, telefone, cpf,
            ' pis, codigodebarras, banco, with the four the table lacks left empty. Two matching
            ' rows give a 14-entry list, and the Nth row starts at index 7*(N-1).
            For Each objdr In objDt.Rows
                objlista.Add(objdr("nomecliente").ToString)
                objlista.Add(objdr("codigo").ToString)
                objlista.Add("")
                objlista.Add("")
                objlista.Add("")
                objlista.Add(objdr("codigodebarras").ToString)
                objlista.Add("")
            Next objdr
            Return objlista


        Catch ex As Exception
            ' A failure returns "ERRO" and the message, as the non-numeric code check does.
            objlista.Clear()
            ' The Clear above discards entries already added for rows read before the failure, so
            ' the error result is exactly these two entries.
            objlista.Add("ERRO")
            objlista.Add(Err.Description)
            Return objlista
        End Try

    End Function

    ''' <summary>
    ''' Deletes the bill with the given codigo and returns True once the statement runs, even if no
    ''' row had that codigo. Any exception gives False with no detail.
    ''' </summary>
    Public Function Excluircontasareceber(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)

        Try
            ' codigo is the key, so at most the one bill with that code is removed.
            strInstrucao = "DELETE FROM contasareceber WHERE codigo = @codigo"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                myCommandMysql.Parameters.AddWithValue("@codigo", codigo)
                objConexaoMysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objConexaoMysql.Close()
                Return True
                Exit Function
            End If
            myCommand.CommandText = strInstrucao
            myCommand.Connection = objConexao
            myCommand.Parameters.AddWithValue("@codigo", codigo)
            objConexao.Open()
            myCommand.ExecuteNonQuery()
            objConexao.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes every bill created from one sale, meaning every row with origem '2' and codorigem
    ''' equal to codigovenda, and returns "1". On failure it returns the bare error text with no
    ''' "ERRO" prefix, so the reliable success test is equality with "1".
    ''' </summary>
    Public Function Excluircontasareceberdavenda(ByVal codigovenda As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)

        Try
            ' codigovenda is an Integer, so the text placed between the quotes is its decimal
            ' digits: 57 gives codorigem = '57'.
            strInstrucao = "DELETE FROM contasareceber WHERE codorigem = '" & codigovenda & "' AND origem ='2'"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                myCommandMysql.Parameters.AddWithValue("@codorigem", codigovenda)
                myCommandMysql.Parameters.AddWithValue("@origem", "2")
                objConexaoMysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objConexaoMysql.Close()
                Return "1"
                Exit Function
            End If
            myCommand.CommandText = strInstrucao
            myCommand.Connection = objConexao
            myCommand.Parameters.AddWithValue("@codorigem", codigovenda)
            myCommand.Parameters.AddWithValue("@origem", "2")
            objConexao.Open()
            myCommand.ExecuteNonQuery()
            objConexao.Close()
            Return "1"
        Catch ex As Exception
            Dim errodescricao As String = Err.Description
            Return errodescricao
        End Try
    End Function

    ''' <summary>
    ''' Deletes every row of contasareceber. There is no Try here, unlike every other method in this
    ''' class, so an exception from Open or ExecuteNonQuery reaches the caller instead of becoming a
    ''' return value.
    ''' </summary>
    Public Sub ExcluirTodososcontasareceber(ByVal tipobase As Integer, ByVal strConexao As String)
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)

        ' No WHERE clause: the whole table is emptied in one statement.
        strInstrucao = "DELETE FROM contasareceber"
        If tipobase = "2" Then
            myCommandMysql.CommandText = strInstrucao
            myCommandMysql.Connection = objConexaoMysql
            objConexaoMysql.Open()
            myCommandMysql.ExecuteNonQuery()
            objConexaoMysql.Close()
        Else
            myCommand.CommandText = strInstrucao
            myCommand.Connection = objConexao
            objConexao.Open()
            myCommand.ExecuteNonQuery()
            objConexao.Close()

        End If

    End Sub

    ''' <summary>
    ''' Returns the highest codigo in the table, 0 when the table is empty, and -1 on failure.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradocontasareceber(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Try
            ' The aggregate without GROUP BY always yields exactly one row, so the loop below runs
            ' once.
            strInstrucao = "SELECT max(codigo) FROM contasareceber"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            Dim objdr As DataRow
            For Each objdr In objDt.Rows
                ' MAX over an empty table yields a NULL value, whose ToString is empty, so this
                ' check turns that case into 0. A table whose largest codigo is 120 returns 120.
                If objdr(0).ToString = "" Then
                    Return 0
                    Exit Function
                End If
                Return Convert.ToInt32(objdr(0).ToString)
                Exit Function
            Next objdr
            ' The string "-1" is converted to the Integer -1 on return. The caller receives -1
            ' here and also from the catch.
            Return "-1"
        Catch ex As Exception
            Dim errodescricao As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Returns how many rows have a non-null codigo, or -1 on failure.
    ''' </summary>
    Public Function retornatotalcontasarecebercadastrados(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Dim objConexao As New SqlConnection(strConexao)
        Dim myCommand As New SqlCommand(strInstrucao, objConexao)
        Dim objConexaoMysql As New MySqlConnection(strConexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
        Try
            ' COUNT(codigo) skips rows whose codigo is NULL and yields a single row even for an
            ' empty table.
            strInstrucao = "SELECT COUNT(codigo) FROM contasareceber"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            Dim objdr As DataRow
            For Each objdr In objDt.Rows
                ' COUNT never yields NULL, so an empty table gives "0", and Convert.ToInt32 below
                ' turns that into 0 rather than this branch.
                If objdr(0).ToString = "" Then
                    Return 0
                    Exit Function
                End If
                Return Convert.ToInt32(objdr(0).ToString)
                Exit Function
            Next objdr
            Return "-1"
        Catch ex As Exception
            Dim errodescricao As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Returns every codigo formatted to at least eight digits. It gives a single "NAOENCONTRADO"
    ''' entry when the table is empty, or a single "ERRO" entry joined with the error number, " - "
    ''' and the description on failure.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradoscontasareceber(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Try
            Dim objConexao As New SqlConnection(strConexao)
            Dim myCommand As New SqlCommand(strInstrucao, objConexao)
            Dim objConexaoMysql As New MySqlConnection(strConexao)
            Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
            Dim objDt As New DataTable
            Dim objDs As New DataSet

            ' No ORDER BY, so the list follows whatever order the database returns the rows in.
            strInstrucao = "SELECT codigo FROM contasareceber"

            If tipobase = "2" Then

                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If
            ' An empty table gets a marker entry instead of an empty list, so callers compare the
            ' first entry with "NAOENCONTRADO".
            If objDt.Rows.Count = 0 Then
                Dim objListaNaoEncontrado As New List(Of String)
                objListaNaoEncontrado.Add("NAOENCONTRADO")
                Return objListaNaoEncontrado
                Exit Function
            End If
            Dim objLista As New List(Of String)
            Dim objdr As DataRow
            Dim strcodigo As String
            For Each objdr In objDt.Rows
                strcodigo = objdr("codigo").ToString
                ' Int converts the text to a number and Format pads it with leading zeros to eight
                ' digits. Codigo 42 becomes "00000042", while a nine-digit codigo keeps all nine
                ' digits. A value that is not a number throws and sends the whole call to the
                ' catch.
                objLista.Add(Format((Int(strcodigo)), "0000000#"))
            Next objdr

            Return objLista

        Catch ex As Exception
            Dim objLista As New List(Of String)
            objLista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return objLista
        End Try
    End Function

    ''' <summary>
    ''' Returns bills as a flat list of 19 strings per row, in column order codigo, datacadastro,
    ''' vencimento, valor, codigodebarras, descricao, recebido, fechado, tipoconta, valorrecebido,
    ''' formarecebimento, codcliente, nomecliente, numparcela, datapagamento, codusuario, origem,
    ''' codorigem, totalparcelas. Row N starts at index 19*(N-1), so two rows give 38 entries. On
    ''' failure the list has three entries: "ERRO", the message and the error number.
    ''' </summary>
    Public Function Retornadadoscontasareceber(ByVal codigocontasareceber As String, ByVal tipobase As Integer, ByVal strConexao As String, ByVal somentecontasabertas As Boolean) As List(Of String)
        Try


            Dim objConexao As New SqlConnection(strConexao)
            Dim myCommand As New SqlCommand(strInstrucao, objConexao)
            Dim objConexaoMysql As New MySqlConnection(strConexao)
            Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
            Dim objDt As New DataTable
            Dim objDs As New DataSet


            ' A non-empty numeric codigo selects that one bill. Anything else, "" and "abc"
            ' included, selects all bills. somentecontasabertas then adds recebido = '0' so that
            ' only bills not yet received are kept.
            If codigocontasareceber <> "" And IsNumeric(codigocontasareceber) Then
                If somentecontasabertas = False Then
                    strInstrucao = "SELECT * FROM contasareceber where codigo = '" & codigocontasareceber & "' "
                Else
                    strInstrucao = "SELECT * FROM contasareceber where codigo = '" & codigocontasareceber & "' AND recebido = '0'"
                End If
            Else
                If somentecontasabertas = False Then
                    strInstrucao = "SELECT * FROM contasareceber "
                Else
                    strInstrucao = "SELECT * FROM contasareceber where recebido = '0'"
                End If

            End If
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If

            'Retorna a lista de contasareceber localizados 
            Dim objlista As New List(Of String)

            ' No rows produce an empty list rather than a marker, so Count = 0 means nothing
            ' matched.
            For Each objdr As DataRow In objDt.Rows
                objlista.Add(objdr("codigo").ToString)
                objlista.Add(objdr("datacadastro").ToString)
                objlista.Add(objdr("vencimento").ToString)
                objlista.Add(objdr("valor").ToString)
                objlista.Add(objdr("codigodebarras").ToString)
                objlista.Add(objdr("descricao").ToString)
                objlista.Add(objdr("recebido").ToString)
                objlista.Add(objdr("fechado").ToString)
                objlista.Add(objdr("tipoconta").ToString)
                objlista.Add(objdr("valorrecebido").ToString)
                objlista.Add(objdr("formarecebimento").ToString)
                objlista.Add(objdr("codcliente").ToString)
                objlista.Add(objdr("nomecliente").ToString)
                objlista.Add(objdr("numparcela").ToString)
                objlista.Add(objdr("datapagamento").ToString)
                objlista.Add(objdr("codusuario").ToString)
                objlista.Add(objdr("origem").ToString)
                objlista.Add(objdr("codorigem").ToString)
                objlista.Add(objdr("totalparcelas").ToString)
            Next objdr
            Return objlista


        Catch ex As Exception
            Dim objlista As New List(Of String)
            objlista.Add("ERRO")
            objlista.Add(Err.Description)
            ' Err.Number is an Integer. Adding it to a List(Of String) stores its text, so the
            ' third entry reads like "5" rather than a number.
            objlista.Add(Err.Number)
            Return objlista
        End Try

    End Function

    ''' <summary>
    ''' Returns, in the 19-entry layout of Retornadadoscontasareceber, the received bills whose
    ''' datapagamento falls between datainicial and datafinal, with both days included. The database
    ''' returns all received bills, and the date filter runs here in memory.
    ''' </summary>
    Public Function Retornadadoscontasrecebidasporperiodo(ByVal datainicial As Date, ByVal datafinal As Date,
                                                          ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try


            Dim objConexao As New SqlConnection(strConexao)
            Dim myCommand As New SqlCommand(strInstrucao, objConexao)
            Dim objConexaoMysql As New MySqlConnection(strConexao)
            Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
            Dim objDt As New DataTable
            Dim objDs As New DataSet


            ' recebido is compared with '1', the value AlteraStatusConta writes when a bill is
            ' paid.
            strInstrucao = "SELECT * FROM contasareceber where recebido = '1'"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If

            'Retorna a lista de contasareceber localizados 
            Dim objlista As New List(Of String)
            Dim vdatapagamento As String
            Dim vvaliddate As Boolean


            For Each objdr As DataRow In objDt.Rows
                'Verifica se data de pagamento está dentro do intervalo. data já esta em formato compatível
                vdatapagamento = objdr("datapagamento").ToString
                ' Rows whose datapagamento is empty or cannot be read as a date under the current
                ' culture fail IsDate and are left out of the result.
                vvaliddate = IsDate(vdatapagamento)
                If vvaliddate Then
                    ' Both sides are cut to their date part, so the time of day never matters. A
                    ' payment late on datafinal's day passes, and one on the day after datafinal
                    ' does not.
                    If CDate(vdatapagamento).Date >= datainicial.Date And CDate(vdatapagamento).Date <= datafinal.Date Then
                        objlista.Add(objdr("codigo").ToString)
                        objlista.Add(objdr("datacadastro").ToString)
                        objlista.Add(objdr("vencimento").ToString)
                        objlista.Add(objdr("valor").ToString)
                        objlista.Add(objdr("codigodebarras").ToString)
                        objlista.Add(objdr("descricao").ToString)
                        objlista.Add(objdr("recebido").ToString)
                        objlista.Add(objdr("fechado").ToString)
                        objlista.Add(objdr("tipoconta").ToString)
                        objlista.Add(objdr("valorrecebido").ToString)
                        objlista.Add(objdr("formarecebimento").ToString)
                        objlista.Add(objdr("codcliente").ToString)
                        objlista.Add(objdr("nomecliente").ToString)
                        objlista.Add(objdr("numparcela").ToString)
                        objlista.Add(objdr("datapagamento").ToString)
                        objlista.Add(objdr("codusuario").ToString)
                        objlista.Add(objdr("origem").ToString)
                        objlista.Add(objdr("codorigem").ToString)
                        objlista.Add(objdr("totalparcelas").ToString)
                    End If
                End If
            Next objdr
            Return objlista


        Catch ex As Exception
            Dim objlista As New List(Of String)
            objlista.Add("ERRO")
            objlista.Add(Err.Description)
            objlista.Add(Err.Number)
            Return objlista
        End Try

    End Function

    ''' <summary>
    ''' Returns received bills that came from sales (origem '2') whose codorigem lies between
    ''' codigoinicial and codigofinal, both ends included, in the same 19-entry layout. Unlike the
    ''' period search, every row the query returns is listed, with no filtering in memory.
    ''' </summary>
    Public Function RetornadadoscontasrecebidasporFaixa(ByVal codigoinicial As Integer, ByVal codigofinal As Integer,
                                                        ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim objConexao As New SqlConnection(strConexao)
            Dim myCommand As New SqlCommand(strInstrucao, objConexao)
            Dim objConexaoMysql As New MySqlConnection(strConexao)
            Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
            Dim objDt As New DataTable
            Dim objDs As New DataSet


            ' The two Integers are written into the text between quotes, so 10 and 20 give
            ' codorigem >= '10' AND codorigem <= '20'. How those quoted values compare depends on
            ' the column's type in the database.
            strInstrucao = "SELECT * FROM contasareceber where recebido = '1' AND codorigem >= '" & codigoinicial & "' AND codorigem <= '" & codigofinal & "'" _
                        & " AND origem = '2'"
            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If

            'Retorna a lista de contasareceber localizados 
            Dim objlista As New List(Of String)
            Dim vdatapagamento As String
            Dim vvaliddate As Boolean


            For Each objdr As DataRow In objDt.Rows
                vdatapagamento = objdr("datapagamento").ToString
                objlista.Add(objdr("codigo").ToString)
                objlista.Add(objdr("datacadastro").ToString)
                objlista.Add(objdr("vencimento").ToString)
                objlista.Add(objdr("valor").ToString)
                objlista.Add(objdr("codigodebarras").ToString)
                objlista.Add(objdr("descricao").ToString)
                objlista.Add(objdr("recebido").ToString)
                objlista.Add(objdr("fechado").ToString)
                objlista.Add(objdr("tipoconta").ToString)
                objlista.Add(objdr("valorrecebido").ToString)
                objlista.Add(objdr("formarecebimento").ToString)
                objlista.Add(objdr("codcliente").ToString)
                objlista.Add(objdr("nomecliente").ToString)
                objlista.Add(objdr("numparcela").ToString)
                objlista.Add(objdr("datapagamento").ToString)
                objlista.Add(objdr("codusuario").ToString)
                objlista.Add(objdr("origem").ToString)
                objlista.Add(objdr("codorigem").ToString)
                objlista.Add(objdr("totalparcelas").ToString)

            Next objdr
            Return objlista


        Catch ex As Exception
            Dim objlista As New List(Of String)
            objlista.Add("ERRO")
            objlista.Add(Err.Description)
            objlista.Add(Err.Number)
            Return objlista
        End Try

    End Function

    ''' <summary>
    ''' Returns all installments of one sale (origem '2' and codorigem equal to codigovenda) in the
    ''' 19-entry layout. No match gives an empty list, and failure gives the three-entry "ERRO"
    ''' list.
    ''' </summary>
    Public Function Retornadadoscontasareceberdavenda(ByVal codigovenda As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim objConexao As New SqlConnection(strConexao)
            Dim myCommand As New SqlCommand(strInstrucao, objConexao)
            Dim objConexaoMysql As New MySqlConnection(strConexao)
            Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
            Dim objDt As New DataTable
            Dim objDs As New DataSet

            ' The sale code is bound as a parameter. The origem value is fixed in the text.
            strInstrucao = "SELECT * FROM contasareceber where origem = '2' AND codorigem = @codorigem"

            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                myCommandMysql.Parameters.AddWithValue("@codorigem", codigovenda)
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                myCommand.Parameters.AddWithValue("@codorigem", codigovenda)
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If

            ' The early return yields the same empty list the loop would build for zero rows. No
            ' "NAOENCONTRADO" marker is added here, unlike
            ' Retornalistadecodigoscadastradoscontasareceber.
            If objDt.Rows.Count = 0 Then
                Dim objListaNaoEncontrado As New List(Of String)
                Return objListaNaoEncontrado
                Exit Function
            End If

            'Retorna a lista de contasareceber localizados 
            Dim objlista As New List(Of String)


            For Each objdr As DataRow In objDt.Rows
                objlista.Add(objdr("codigo").ToString)
                objlista.Add(objdr("datacadastro").ToString)
                objlista.Add(objdr("vencimento").ToString)
                objlista.Add(objdr("valor").ToString)
                objlista.Add(objdr("codigodebarras").ToString)
                objlista.Add(objdr("descricao").ToString)
                objlista.Add(objdr("recebido").ToString)
                objlista.Add(objdr("fechado").ToString)
                objlista.Add(objdr("tipoconta").ToString)
                objlista.Add(objdr("valorrecebido").ToString)
                objlista.Add(objdr("formarecebimento").ToString)
                objlista.Add(objdr("codcliente").ToString)
                objlista.Add(objdr("nomecliente").ToString)
                objlista.Add(objdr("numparcela").ToString)
                objlista.Add(objdr("datapagamento").ToString)
                objlista.Add(objdr("codusuario").ToString)
                objlista.Add(objdr("origem").ToString)
                objlista.Add(objdr("codorigem").ToString)
                objlista.Add(objdr("totalparcelas").ToString)
            Next objdr
            Return objlista


        Catch ex As Exception
            Dim objlista As New List(Of String)
            objlista.Add("ERRO")
            objlista.Add(Err.Description)
            objlista.Add(Err.Number)
            Return objlista
        End Try

    End Function

    ''' <summary>
    ''' Returns pairs of entries, codigo followed by impressaodigital, for rows whose ativo is not
    ''' '0' and whose impressaodigital is not blank. The result can be limited to one codempresa and
    ''' to rows tagged with one of listasetores. It returns Nothing both when the query finds no
    ''' rows and on failure, and an empty list when rows exist but none pass the filters.
    ''' </summary>
    Public Function Retornalistaimpressoesativascontasareceber(ByVal codempresa As String, ByVal listasetores As List(Of String), ByVal filtrasetor As Boolean,
                                                              ByVal tipobase As String, ByVal strconexao As String) As List(Of String)
        Dim objconexao As New SqlConnection(strconexao)
        Dim mycommand As New SqlCommand(strInstrucao, objconexao)
        Dim objconexaomysql As New MySqlConnection(strconexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objconexaomysql)
        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Dim objlista As List(Of String)
        Dim strempresa As String
        Dim strFiltroEmpresa As String
        Dim vsetor As String
        Dim strlinha As String
        Dim strsetor As String
        Try
            objlista = New List(Of String)
            ' An empty codempresa drops the company condition, so rows of every company are read.
            If codempresa = "" Then
                strInstrucao = "SELECT codigo , impressaodigital, setor FROM contasareceber WHERE ativo <> '0'"
            Else
                strInstrucao = "SELECT codigo , impressaodigital, setor FROM contasareceber WHERE ativo <> '0' and codempresa = @codempresa"
            End If
            ' tipobase is a String here, so the comparison is textual and only the exact text "2"
            ' selects MySQL.
            If tipobase = "2" Then 'MYSQL
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objconexaomysql
                myCommandMysql.Parameters.AddWithValue("@codempresa", codempresa)
                objconexaomysql.Open()
                Dim objdataadapter As New MySqlDataAdapter(myCommandMysql)
                objdataadapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objconexaomysql.Close()
            Else
                mycommand.CommandText = strInstrucao
                mycommand.Connection = objconexao
                mycommand.Parameters.AddWithValue("@codempresa", codempresa)
                objconexao.Open()
                Dim objdataadapter As New SqlDataAdapter(mycommand)
                objdataadapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objconexao.Close()
            End If
            ' Nothing, not an empty list, marks a query with no rows, so callers must test for
            ' Nothing before reading Count.
            If objDt.Rows.Count = 0 Then
                Return Nothing
                Exit Function
            End If
            For Each objdr As DataRow In objDt.Rows
                strlinha = objdr("impressaodigital").ToString
                If strlinha.Trim <> "" Then 'ativo desde que impressao digital não seja nula
                    ' With filtrasetor False every row with a fingerprint is returned and
                    ' listasetores is never read.
                    If filtrasetor = False Then
                        objlista.Add(objdr("codigo").ToString)
                        objlista.Add(strlinha)
                    Else ' verifica se a linha possui a tag do setor desejado
                        strsetor = objdr("setor").ToString
                        ' Each listed sector is tested as a substring of setor with InStr, so a
                        ' setor of "COZINHA;BAR" matches a listed "BAR", and so does "BARRA". An
                        ' empty entry in the list matches any non-blank setor, because InStr finds
                        ' an empty string at position 1. Exit For stops at the first match, so a
                        ' row tagged with several listed sectors is still added only once.
                        For i = 0 To listasetores.Count - 1
                            vsetor = listasetores(i)
                            If strsetor.Trim <> "" Then
                                If InStr(strsetor, vsetor) > 0 Then 'contem o setor na lista deve imprimir
                                    objlista.Add(objdr("codigo").ToString)
                                    objlista.Add(strlinha)
                                    Exit For
                                End If
                            End If
                        Next i
                    End If
                End If
            Next objdr
            ' Entries come in pairs, so the Nth selected row's codigo is at index 2*(N-1) and its
            ' impressaodigital right after it.
            Return objlista

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Marks the bill with the given codigo as closed by setting fechado to 1. It returns True once
    ''' the statement runs, even when no row matched, and False on any exception. Its statement and
    ''' results are the same as those of FecharCaixaContaRECEBIDA.
    ''' </summary>
    Public Function FecharCaixaContasaReceber(ByVal codigo As Integer, ByVal tipobase As String, ByVal strconexao As String) As Boolean

        Dim objconexao As New SqlConnection(strconexao)
        Dim mycommand As New SqlCommand(strInstrucao, objconexao)
        Dim objconexaomysql As New MySqlConnection(strconexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objconexaomysql)
        Dim objDt As New DataTable
        Dim objDs As New DataSet

        ' fechado is set to 1 whatever its current value, so closing an already closed bill is
        ' harmless and still returns True.
        strInstrucao = "UPDATE contasareceber SET fechado = 1 WHERE codigo = @codigo"

        Try
            ' tipobase is a String here, so only the exact text "2" selects MySQL.
            If tipobase = "2" Then 'MYSQL
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objconexaomysql

                myCommandMysql.Parameters.AddWithValue("@codigo", codigo)
                myCommandMysql.Parameters.AddWithValue("@fechado", 1)
                objconexaomysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objconexaomysql.Close()
                Return True
            Else
                mycommand.CommandText = strInstrucao
                mycommand.Connection = objconexao

                mycommand.Parameters.AddWithValue("@codigo", codigo)
                mycommand.Parameters.AddWithValue("@fechado", 1)
                objconexao.Open()
                mycommand.ExecuteNonQuery()
                objconexao.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records a bill as received: it sets recebido to '1', datapagamento to today's date and
    ''' valorrecebido to valorpago. It returns "1" on success and the raw error text on failure,
    ''' with no "ERRO" prefix.
    ''' </summary>
    Public Function AlteraStatusConta(ByVal codigo As Integer, ByVal tipobase As String, ByVal strconexao As String, ByVal valorpago As String) As String
        Dim objconexao As New SqlConnection(strconexao)
        Dim mycommand As New SqlCommand(strInstrucao, objconexao)
        Dim objconexaomysql As New MySqlConnection(strconexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objconexaomysql)
        Dim objDt As New DataTable
        Dim objDs As New DataSet
        Dim vdatarecebimento As String
        ' The date is taken from the machine's clock as a two-digit day, a two-digit month and a
        ' four-digit year. The slashes in the pattern become the current culture's date separator.
        ' The period search later reads this text back with IsDate and CDate.
        vdatarecebimento = Format(Now(), "dd/MM/yyyy")
        ' This writes datapagamento and valorrecebido, the columns the lists in this class return
        ' and the period search filters on.
        strInstrucao = "UPDATE contasareceber SET recebido = '1', datapagamento = @datarecebimento, valorrecebido = @valorpago WHERE codigo = @codigo"

        Try
            If tipobase = "2" Then 'MYSQL
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objconexaomysql

                myCommandMysql.Parameters.AddWithValue("@codigo", codigo)
                myCommandMysql.Parameters.AddWithValue("@datarecebimento", vdatarecebimento)
                ' valorpago is bound as the text it arrived as. It is not parsed or checked here,
                ' so the stored valorrecebido depends on how the database column takes that
                ' string.
                myCommandMysql.Parameters.AddWithValue("@valorpago", valorpago)
                myCommandMysql.Parameters.AddWithValue("@recebido", 1)
                objconexaomysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objconexaomysql.Close()
                Return "1"
            Else
                mycommand.CommandText = strInstrucao
                mycommand.Connection = objconexao

                mycommand.Parameters.AddWithValue("@codigo", codigo)
                mycommand.Parameters.AddWithValue("@recebido", 1)
                mycommand.Parameters.AddWithValue("@datarecebimento", vdatarecebimento)
                mycommand.Parameters.AddWithValue("@valorpago", valorpago)
                objconexao.Open()
                mycommand.ExecuteNonQuery()
                objconexao.Close()
                Return "1"
            End If

        Catch ex As Exception
            Return Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Lists received bills whose fechado is still 0, in the 19-entry layout; these are the rows
    ''' the FecharCaixa methods close. Failure gives the three-entry "ERRO" list.
    ''' </summary>
    Public Function RetornadadoscontasRECEBIDAScomcaixaaberto(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try


            Dim objConexao As New SqlConnection(strConexao)
            Dim myCommand As New SqlCommand(strInstrucao, objConexao)
            Dim objConexaoMysql As New MySqlConnection(strConexao)
            Dim myCommandMysql As New MySqlCommand(strInstrucao, objConexaoMysql)
            Dim objDt As New DataTable
            Dim objDs As New DataSet


            'localizar contas com fechado = 0
            strInstrucao = "Select * FROM contasareceber where recebido = '1' AND fechado = '0'"


            If tipobase = "2" Then
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objConexaoMysql
                objConexaoMysql.Open()
                Dim objDataAdapter As New MySqlDataAdapter(myCommandMysql)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexaoMysql.Close()
            Else
                myCommand.CommandText = strInstrucao
                myCommand.Connection = objConexao
                objConexao.Open()
                Dim objDataAdapter As New SqlDataAdapter(myCommand)
                objDataAdapter.Fill(objDs)
                objDt = objDs.Tables(0)
                objConexao.Close()
            End If

            'Retorna a lista de contasareceber localizados 
            Dim objlista As New List(Of String)

            ' Each row contributes 19 entries, so a caller walks the list in steps of 19 starting
            ' at index 0.
            For Each objdr As DataRow In objDt.Rows
                objlista.Add(objdr("codigo").ToString)
                objlista.Add(objdr("datacadastro").ToString)
                objlista.Add(objdr("vencimento").ToString)
                objlista.Add(objdr("valor").ToString)
                objlista.Add(objdr("codigodebarras").ToString)
                objlista.Add(objdr("descricao").ToString)
                objlista.Add(objdr("recebido").ToString)
                objlista.Add(objdr("fechado").ToString)
                objlista.Add(objdr("tipoconta").ToString)
                objlista.Add(objdr("valorrecebido").ToString)
                objlista.Add(objdr("formarecebimento").ToString)
                objlista.Add(objdr("codcliente").ToString)
                objlista.Add(objdr("nomecliente").ToString)
                objlista.Add(objdr("numparcela").ToString)
                objlista.Add(objdr("datapagamento").ToString)
                objlista.Add(objdr("codusuario").ToString)
                objlista.Add(objdr("origem").ToString)
                objlista.Add(objdr("codorigem").ToString)
                objlista.Add(objdr("totalparcelas").ToString)
            Next objdr

            Return objlista


        Catch ex As Exception
            Dim objlista As New List(Of String)
            objlista.Add("ERRO")
            objlista.Add(Err.Description)
            objlista.Add(Err.Number)
            Return objlista
        End Try

    End Function

    ''' <summary>
    ''' Sets fechado to 1 for one codigo, which removes that bill from
    ''' RetornadadoscontasRECEBIDAScomcaixaaberto. It does not look at recebido, so a bill not yet
    ''' received is closed too. It returns True after the statement runs and False on any exception.
    ''' </summary>
    Public Function FecharCaixaContaRECEBIDA(ByVal codigo As Integer, ByVal tipobase As String, ByVal strconexao As String) As Boolean

        Dim objconexao As New SqlConnection(strconexao)
        Dim mycommand As New SqlCommand(strInstrucao, objconexao)
        Dim objconexaomysql As New MySqlConnection(strconexao)
        Dim myCommandMysql As New MySqlCommand(strInstrucao, objconexaomysql)
        Dim objDt As New DataTable
        Dim objDs As New DataSet

        ' The WHERE uses only codigo, so one call closes at most the one bill with that code.
        strInstrucao = "UPDATE contasareceber SET fechado = 1 WHERE codigo = @codigo"

        Try
            If tipobase = "2" Then 'MYSQL
                myCommandMysql.CommandText = strInstrucao
                myCommandMysql.Connection = objconexaomysql

                myCommandMysql.Parameters.AddWithValue("@codigo", codigo)
                myCommandMysql.Parameters.AddWithValue("@fechado", 1)
                objconexaomysql.Open()
                myCommandMysql.ExecuteNonQuery()
                objconexaomysql.Close()
                Return True
            Else
                mycommand.CommandText = strInstrucao
                mycommand.Connection = objconexao

                mycommand.Parameters.AddWithValue("@codigo", codigo)
                mycommand.Parameters.AddWithValue("@fechado", 1)
                objconexao.Open()
                mycommand.ExecuteNonQuery()
                objconexao.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Carries one bill's values into Gravarcontasareceber and Atualizarcontasareceber. The read
    ''' methods in this class return string lists and never fill this object.
    ''' </summary>
    Public Class contasareceberObj
        ''' <summary>
        ''' Used only as the WHERE key in Atualizarcontasareceber. Gravarcontasareceber leaves it
        ''' out of the INSERT.
        ''' </summary>
        Public codigo As Integer = 0
        ''' <summary>
        ''' Dates and amounts are kept as text and bound as strings. Nothing in this class parses
        ''' them, so their format must be one the database column accepts.
        ''' </summary>
        Public datacadastro As String = String.Empty
        Public vencimento As String = String.Empty
        Public valor As String = String.Empty
        Public codigodebarras As String = String.Empty
        Public descricao As String = String.Empty
        ''' <summary>
        ''' recebido and fechado are Booleans here. The list methods read them back as the text of
        ''' the stored column, which the SQL in this class compares with '0' and '1'.
        ''' </summary>
        Public recebido As Boolean = False
        Public fechado As Boolean = False
        Public tipoconta As String = String.Empty
        Public valorrecebido As String = String.Empty
        Public formarecebimento As String = String.Empty
        Public codcliente As String = String.Empty
        Public nomecliente As String = String.Empty
        Public numparcela As String = String.Empty
        Public datapagamento As String = String.Empty
        Public codusuario As String = String.Empty
        ''' <summary>
        ''' Besides codigo, the only numeric field. The sale-related queries in this class select
        ''' rows whose origem is 2.
        ''' </summary>
        Public origem As Integer = 0
        Public codorigem As String = String.Empty
        Public totalparcelas As String = String.Empty


    End Class

End Class
