' Stores and reads subscriber records in the mensalistas table and their permission rows in the
' acessos table, on either MySQL (through MySqlConnector) or SQL Server. Every method builds a
' connection and command pair for both providers from the same connection string. It writes its
' SQL into the shared field strInstrucao, copies that text into the command, then runs the MySQL
' branch when tipobase is 2 and the SQL Server branch for any other value. Results come back as
' status strings, DataTables, flat string lists with a fixed number of entries per row, Booleans
' or an Integer. Because strInstrucao is an instance field rewritten by every call, one instance
' should serve one call at a time.
Imports MySqlConnector
Imports System.Data.SqlClient

Public Class Dadosmensalistas

    ''' <summary>
    ''' Holds the SQL text of the latest call. Commands are constructed with whatever value it has
    ''' at that moment, which may be empty or the previous call's SQL. So each method assigns
    ''' CommandText again after setting this field, and only that assignment decides what runs.
    ''' </summary>
    Public strInstrucao As String = String.Empty
    ''' <summary>
    ''' One mensalistas row, one field per column. Gravarmensalista sends these fields in the same
    ''' order as the table's columns, and Atualizarmensalista rewrites all of them except codigo.
    ''' </summary>
    Public Class mensalistasObj
        ''' <summary>
        ''' Nothing assigned to an Integer gives 0, so a new object has codigo 0 until the caller
        ''' sets it.
        ''' </summary>
        Public codigo As Integer = Nothing
        Public codcliente As String = String.Empty
        Public nomecliente As String = String.Empty
        Public inicio As String = String.Empty
        Public fim As String = String.Empty
        Public obs As String = String.Empty
        ''' <summary>
        ''' New records start as active unless the caller clears this flag.
        ''' </summary>
        Public ativo As Boolean = True
        Public datacadastro As String = String.Empty
        Public codservico As String = String.Empty
        Public responsavel As String = String.Empty
        Public cpfresponsavel As String = String.Empty
        Public vencimento As String = String.Empty
        Public serial As String = String.Empty
        Public cnpjcliente As String = String.Empty
        Public possuirevenda As Boolean = False
        Public codrevendedor As String = String.Empty
        Public nomerevendedor As String = String.Empty
        Public valorrevenda As String = String.Empty
        Public codservrevenda As String = String.Empty
        ''' <summary>
        ''' The default amount is text using a comma as the decimal separator, and it is sent to the
        ''' database as a string parameter.
        ''' </summary>
        Public valormensal As String = "0,00"
        Public contrato As String = String.Empty
        Public gerarrps As Boolean = False
        Public ultimopagamento As String = String.Empty
        Public nomeservico As String = String.Empty

    End Class

    ''' <summary>
    ''' One acessos row linking a permission code to a subscriber code. Nothing assigned to a
    ''' Boolean gives False, so permite starts as not allowed.
    ''' </summary>
    Public Class acessosObj
        Public codigo As Integer = Nothing
        Public codigomensalista As String = String.Empty
        Public permite As Boolean = Nothing
    End Class

    ''' <summary>
    ''' Overwrites every column of the row whose codigo matches mensalistas.codigo. It returns "1"
    ''' once ExecuteNonQuery completes, without checking the affected-row count, so a codigo with no
    ''' matching row still gives "1". Any exception is turned into a string starting with "ERRO:".
    ''' </summary>
    Function Atualizarmensalista(mensalistas As mensalistasObj, tipobase As Integer, strConexao As String) As String
        ' Both providers' objects are created up front so the Finally block can close both,
        ' whichever branch ran. Creating a connection does not open it.
        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)


        Try
            strInstrucao = ("UPDATE mensalistas SET codcliente = @codcliente , nomecliente = @nomecliente, inicio = @inicio , fim = @fim , obs = @obs ,  ativo = @ativo , datacadastro = @datacadastro ,   codservico = @codservico, responsavel =@responsavel , cpfresponsavel = @cpfresponsavel, vencimento = @vencimento , serial = @serial, cnpjcliente = @cnpjcliente, possuirevenda = @possuirevenda , codrevendedor = @codrevendedor, nomerevendedor = @nomerevendedor, valorrevenda = @valorrevenda , codservrevenda = @codservrevenda, valormensal = @valormensal, contrato = @contrato, gerarrps = @gerarrps, ultimopagamento = @ultimopagamento, nomeservico = @nomeservico  Where codigo = @codigo")


            ' tipobase is compared with the text "2", so the value 2 selects the MySQL path. Every
            ' other value, including 0 and 1, goes to SQL Server.
            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                ' Parameters are matched by name in the UPDATE text, so the order of these calls
                ' does not affect which column each value reaches.
                comando2.Parameters.AddWithValue("@codigo", mensalistas.codigo)
                comando2.Parameters.AddWithValue("@codcliente", mensalistas.codcliente)
                comando2.Parameters.AddWithValue("@nomecliente", mensalistas.nomecliente)
                comando2.Parameters.AddWithValue("@inicio", mensalistas.inicio)
                comando2.Parameters.AddWithValue("@fim", mensalistas.fim)
                comando2.Parameters.AddWithValue("@obs", mensalistas.obs)
                comando2.Parameters.AddWithValue("@ativo", mensalistas.ativo)
                comando2.Parameters.AddWithValue("@datacadastro", mensalistas.datacadastro)
                comando2.Parameters.AddWithValue("@codservico", mensalistas.codservico)
                comando2.Parameters.AddWithValue("@responsavel", mensalistas.responsavel)
                comando2.Parameters.AddWithValue("@cpfresponsavel", mensalistas.cpfresponsavel)
                comando2.Parameters.AddWithValue("@vencimento", mensalistas.vencimento)
                comando2.Parameters.AddWithValue("@serial", mensalistas.serial)
                comando2.Parameters.AddWithValue("@cnpjcliente", mensalistas.cnpjcliente)
                comando2.Parameters.AddWithValue("@possuirevenda", mensalistas.possuirevenda)
                comando2.Parameters.AddWithValue("@codrevendedor", mensalistas.codrevendedor)
                comando2.Parameters.AddWithValue("@nomerevendedor", mensalistas.nomerevendedor)
                comando2.Parameters.AddWithValue("@valorrevenda", mensalistas.valorrevenda)
                comando2.Parameters.AddWithValue("@codservrevenda", mensalistas.codservrevenda)
                comando2.Parameters.AddWithValue("@valormensal", mensalistas.valormensal)
                comando2.Parameters.AddWithValue("@contrato", mensalistas.contrato)
                comando2.Parameters.AddWithValue("@gerarrps", mensalistas.gerarrps)
                comando2.Parameters.AddWithValue("@ultimopagamento", mensalistas.ultimopagamento)
                comando2.Parameters.AddWithValue("@nomeservico", mensalistas.nomeservico)
                ' The connection is opened only after all parameters are attached, and it is
                ' closed here on success. The Finally closes it again, which has no effect on an
                ' already closed connection.
                conn2.Open()
                comando2.ExecuteNonQuery()
                conn2.Close()
                Return "1"
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codigo", mensalistas.codigo)
                comando.Parameters.AddWithValue("@codcliente", mensalistas.codcliente)
                comando.Parameters.AddWithValue("@nomecliente", mensalistas.nomecliente)
                comando.Parameters.AddWithValue("@inicio", mensalistas.inicio)
                comando.Parameters.AddWithValue("@fim", mensalistas.fim)
                comando.Parameters.AddWithValue("@obs", mensalistas.obs)
                comando.Parameters.AddWithValue("@ativo", mensalistas.ativo)
                comando.Parameters.AddWithValue("@datacadastro", mensalistas.datacadastro)
                comando.Parameters.AddWithValue("@codservico", mensalistas.codservico)
                comando.Parameters.AddWithValue("@responsavel", mensalistas.responsavel)
                comando.Parameters.AddWithValue("@cpfresponsavel", mensalistas.cpfresponsavel)
                comando.Parameters.AddWithValue("@vencimento", mensalistas.vencimento)
                comando.Parameters.AddWithValue("@serial", mensalistas.serial)
                comando.Parameters.AddWithValue("@cnpjcliente", mensalistas.cnpjcliente)
                comando.Parameters.AddWithValue("@possuirevenda", mensalistas.possuirevenda)
                comando.Parameters.AddWithValue("@codrevendedor", mensalistas.codrevendedor)
                comando.Parameters.AddWithValue("@nomerevendedor", mensalistas.nomerevendedor)
                comando.Parameters.AddWithValue("@valorrevenda", mensalistas.valorrevenda)
                comando.Parameters.AddWithValue("@codservrevenda", mensalistas.codservrevenda)
                comando.Parameters.AddWithValue("@valormensal", mensalistas.valormensal)
                comando.Parameters.AddWithValue("@contrato", mensalistas.contrato)
                comando.Parameters.AddWithValue("@gerarrps", mensalistas.gerarrps)
                comando.Parameters.AddWithValue("@ultimopagamento", mensalistas.ultimopagamento)
                comando.Parameters.AddWithValue("@nomeservico", mensalistas.nomeservico)
                conn.Open()
                comando.ExecuteNonQuery()
                conn.Close()
                Return "1"
            End If
        Catch ex As Exception
            ' Inside a Catch, Err.Description holds the caught exception's message. Mid keeps at
            ' most its first 100 characters, so a 250-character message is cut to 100 and a
            ' 40-character one is kept whole.
            Dim descricaoerro As String = Err.Description
            Return "ERRO: Atualizando Mensalista: " + Mid(descricaoerro, 1, 100)
        Finally
            conn.Close()
            conn2.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns one row per subscriber with two columns, codigo and nome, where nome is nomecliente
    ''' renamed by the SELECT alias. On any exception it returns Nothing instead of an empty table,
    ''' so callers must test for Nothing before reading rows.
    ''' </summary>
    Function Consultarmensalistas(tipobase As Integer, strConexao As String) As DataTable
        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)

        Dim rstconsulta As New DataTable
        Dim Ds As New DataSet
        Try

            strInstrucao = ("SELECT codigo, nomecliente AS nome FROM mensalistas")

            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2

                conn2.Open()
                ' The adapter fills a DataSet, and the first table of that set holds the SELECT
                ' result. The connection was opened explicitly, so Fill leaves it open and the
                ' next line closes it.
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)
                rstconsulta = (Ds.Tables(0))
                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))
                conn.Close()
            End If

            Return rstconsulta

        Catch ex As Exception

            Dim descricaoerro As String = Err.Description
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other methods there is no Catch here, so any database error reaches the caller as
    ''' an exception. Deleting a codigo that does not exist is not an error.
    ''' </summary>
    Sub Excluirmensalista(codigo As Integer, tipobase As Integer, strConexao As String)
        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)

        ' The DELETE text is assigned before the Try, and both branches copy it into their
        ' command. codigo is bound as an Integer parameter.
        strInstrucao = "DELETE FROM mensalistas WHERE codigo = @codigo"

        Try

        If tipobase = "2" Then
            comando2.CommandText = strInstrucao
            comando2.Connection = conn2
            comando2.Parameters.AddWithValue("@codigo", codigo)
            conn2.Open()
            comando2.ExecuteNonQuery()
            conn2.Close()
        Else
            comando.CommandText = strInstrucao
            comando.Connection = conn
            comando.Parameters.AddWithValue("@codigo", codigo)
            conn.Open()
            comando.ExecuteNonQuery()
            conn.Close()
        End If
        Finally
            conn.Close()
            conn2.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one new subscriber row and returns "1" on success, or "ERRO: Não foi possível SALVAR
    ''' Mensalista!" followed by up to 100 characters of the error. codigo comes from the caller and
    ''' is not generated here. RetornaMaiorcodigoCadastradomensalistas reports the current highest
    ''' code.
    ''' </summary>
    Function Gravarmensalista(mensalistas As mensalistasObj, tipobase As Integer, strConexao As String) As String

        Dim ativo As Integer

        If mensalistas.ativo Then
            ativo = 1
        Else
            ativo = 0
        End If


        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)

        Try

            ' The INSERT has no column list, so the 24 placeholders must match the table's column
            ' count and column order exactly. Adding or reordering a column in mensalistas
            ' requires editing this VALUES list to match.
            strInstrucao = "INSERT INTO mensalistas VALUES(@codigo,  @codcliente, @nomecliente, @inicio ,@fim , @obs ,@ativo , @datacadastro,   @codservico, @responsavel , @cpfresponsavel,  @vencimento , @serial,  @cnpjcliente, @possuirevenda ,  @codrevendedor,  @nomerevendedor,  @valorrevenda , @codservrevenda, @valormensal, @contrato, @gerarrps, @ultimopagamento, @nomeservico )"

            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                comando2.Parameters.AddWithValue("@codigo", mensalistas.codigo)
                comando2.Parameters.AddWithValue("@codcliente", mensalistas.codcliente)
                comando2.Parameters.AddWithValue("@nomecliente", mensalistas.nomecliente)
                comando2.Parameters.AddWithValue("@inicio", mensalistas.inicio)
                comando2.Parameters.AddWithValue("@fim", mensalistas.fim)
                comando2.Parameters.AddWithValue("@obs", mensalistas.obs)
                comando2.Parameters.AddWithValue("@ativo", mensalistas.ativo)
                comando2.Parameters.AddWithValue("@datacadastro", mensalistas.datacadastro)
                comando2.Parameters.AddWithValue("@codservico", mensalistas.codservico)
                comando2.Parameters.AddWithValue("@responsavel", mensalistas.responsavel)
                comando2.Parameters.AddWithValue("@cpfresponsavel", mensalistas.cpfresponsavel)
                comando2.Parameters.AddWithValue("@vencimento", mensalistas.vencimento)
                comando2.Parameters.AddWithValue("@serial", mensalistas.serial)
                comando2.Parameters.AddWithValue("@cnpjcliente", mensalistas.cnpjcliente)
                comando2.Parameters.AddWithValue("@possuirevenda", mensalistas.possuirevenda)
                comando2.Parameters.AddWithValue("@codrevendedor", mensalistas.codrevendedor)
                comando2.Parameters.AddWithValue("@nomerevendedor", mensalistas.nomerevendedor)
                comando2.Parameters.AddWithValue("@valorrevenda", mensalistas.valorrevenda)
                comando2.Parameters.AddWithValue("@codservrevenda", mensalistas.codservrevenda)
                comando2.Parameters.AddWithValue("@valormensal", mensalistas.valormensal)
                comando2.Parameters.AddWithValue("@contrato", mensalistas.contrato)
                comando2.Parameters.AddWithValue("@gerarrps", mensalistas.gerarrps)
                comando2.Parameters.AddWithValue("@ultimopagamento", mensalistas.ultimopagamento)
                comando2.Parameters.AddWithValue("@nomeservico", mensalistas.nomeservico)
                conn2.Open()
                comando2.ExecuteNonQuery()
                conn2.Close()
                Return "1"
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codigo", mensalistas.codigo)
                comando.Parameters.AddWithValue("@codcliente", mensalistas.codcliente)
                comando.Parameters.AddWithValue("@nomecliente", mensalistas.nomecliente)
                comando.Parameters.AddWithValue("@inicio", mensalistas.inicio)
                comando.Parameters.AddWithValue("@fim", mensalistas.fim)
                comando.Parameters.AddWithValue("@obs", mensalistas.obs)
                comando.Parameters.AddWithValue("@ativo", mensalistas.ativo)
                comando.Parameters.AddWithValue("@datacadastro", mensalistas.datacadastro)
                comando.Parameters.AddWithValue("@codservico", mensalistas.codservico)
                comando.Parameters.AddWithValue("@responsavel", mensalistas.responsavel)
                comando.Parameters.AddWithValue("@cpfresponsavel", mensalistas.cpfresponsavel)
                comando.Parameters.AddWithValue("@vencimento", mensalistas.vencimento)
                comando.Parameters.AddWithValue("@serial", mensalistas.serial)
                comando.Parameters.AddWithValue("@cnpjcliente", mensalistas.cnpjcliente)
                comando.Parameters.AddWithValue("@possuirevenda", mensalistas.possuirevenda)
                comando.Parameters.AddWithValue("@codrevendedor", mensalistas.codrevendedor)
                comando.Parameters.AddWithValue("@nomerevendedor", mensalistas.nomerevendedor)
                comando.Parameters.AddWithValue("@valorrevenda", mensalistas.valorrevenda)
                comando.Parameters.AddWithValue("@codservrevenda", mensalistas.codservrevenda)
                comando.Parameters.AddWithValue("@valormensal", mensalistas.valormensal)
                comando.Parameters.AddWithValue("@contrato", mensalistas.contrato)
                comando.Parameters.AddWithValue("@gerarrps", mensalistas.gerarrps)
                comando.Parameters.AddWithValue("@ultimopagamento", mensalistas.ultimopagamento)
                comando.Parameters.AddWithValue("@nomeservico", mensalistas.nomeservico)
                conn.Open()
                comando.ExecuteNonQuery()
                conn.Close()
                Return "1"
            End If

        Catch ex As Exception

            Dim descricaoerro As String = Err.Description
            ' This message has a fixed prefix, so callers can detect a failure by the leading
            ' "ERRO".
            Return "ERRO: Não foi possível SALVAR Mensalista! " + Mid(Err.Description, 1, 100)
        Finally
            conn.Close()
            conn2.Close()
        End Try


    End Function

    ''' <summary>
    ''' Reports whether a subscriber code exists: "1" when at least one row matches, "0" when none
    ''' match, and "ERRO: " plus up to 100 characters of the message on failure. Callers should
    ''' check for the "ERRO" prefix before treating the result as yes or no.
    ''' </summary>
    Public Function verificasecodigomensalistasexiste(codigomensalista As String, tipobase As Integer, strConexao As String) As String

        Dim rstconsulta As New DataTable
        Dim Ds As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)

        Try
            strInstrucao = "SELECT * FROM mensalistas where codigo = @codigo"
            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                ' The code is bound as the caller's string, and the database converts it when
                ' comparing with codigo.
                comando2.Parameters.AddWithValue("@codigo", codigomensalista)

                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)
                rstconsulta = (Ds.Tables(0))
                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codigo", codigomensalista)

                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))
                conn.Close()
            End If

            ' Only the row count matters. The SELECT * returns full rows, but the method never
            ' reads them.
            If rstconsulta.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If
        Catch ex As Exception

            Dim descricaoerro As String = Err.Description
            Return "ERRO: " + Mid(descricaoerro, 1, 100)

        End Try

    End Function

    ''' <summary>
    ''' Returns matching subscribers as a flat list of 23 strings per row, always in the order of
    ''' the Add calls below. Row n's nomecliente is at index n*23+2, so with two rows the list has
    ''' 46 entries and the second name is at index 25. nomeservico is not included. On failure the
    ''' list is instead "ERRO", the message and the error number.
    ''' </summary>
    Public Function Retornadadosmensalista(codigomensalista As String, codigocliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim conn As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conn)

            Dim conn2 As New MySqlConnection(strConexao)
            Dim comando2 As New MySqlCommand(strInstrucao, conn2)

            Dim rstconsulta As New DataTable
            Dim Ds As New DataSet

            ' The filter is chosen from the arguments. If both are empty, every row is returned.
            ' If only codigocliente is set, rows are filtered by codcliente. If codigomensalista
            ' is set, it is assigned last and so decides the filter even when codigocliente is
            ' also given.
            If codigomensalista = "" And codigocliente = "" Then
                strInstrucao = ("SELECT * FROM mensalistas")
            Else
                If codigocliente <> "" Then strInstrucao = "SELECT * FROM mensalistas where codcliente = @codcliente"

                If codigomensalista <> "" Then strInstrucao = "SELECT * FROM mensalistas where codigo = @codigo"

            End If


            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                ' Each parameter is added only when its argument is non-empty, matching the
                ' placeholders the chosen SELECT may contain.
                If codigocliente <> "" Then comando2.Parameters.AddWithValue("@codcliente", codigocliente)
                If codigomensalista <> "" Then comando2.Parameters.AddWithValue("@codigo", codigomensalista)
                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)

                rstconsulta = (Ds.Tables(0))


                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                If codigocliente <> "" Then comando.Parameters.AddWithValue("@codcliente", codigocliente)
                If codigomensalista <> "" Then comando.Parameters.AddWithValue("@codigo", codigomensalista)
                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))

                conn.Close()
            End If

            Dim ListaEmpresa As New List(Of String)
            ' Each value is converted with ToString, so database NULLs become empty strings and
            ' numbers and flags arrive as text.
            For Each registro As DataRow In rstconsulta.Rows
                ListaEmpresa.Add(registro("codigo").ToString)
                ListaEmpresa.Add(registro("codcliente").ToString)
                ListaEmpresa.Add(registro("nomecliente").ToString)
                ListaEmpresa.Add(registro("inicio").ToString)
                ListaEmpresa.Add(registro("fim").ToString)
                ListaEmpresa.Add(registro("obs").ToString)
                ListaEmpresa.Add(registro("ativo").ToString)
                ListaEmpresa.Add(registro("datacadastro").ToString)
                ListaEmpresa.Add(registro("codservico").ToString)
                ListaEmpresa.Add(registro("responsavel").ToString)
                ListaEmpresa.Add(registro("cpfresponsavel").ToString)
                ListaEmpresa.Add(registro("vencimento").ToString)
                ListaEmpresa.Add(registro("serial").ToString)
                ListaEmpresa.Add(registro("cnpjcliente").ToString)
                ListaEmpresa.Add(registro("possuirevenda").ToString)
                ListaEmpresa.Add(registro("codrevendedor").ToString)
                ListaEmpresa.Add(registro("nomerevendedor").ToString)
                ListaEmpresa.Add(registro("valorrevenda").ToString)
                ListaEmpresa.Add(registro("codservrevenda").ToString)
                ListaEmpresa.Add(registro("valormensal").ToString)
                ListaEmpresa.Add(registro("contrato").ToString)
                ListaEmpresa.Add(registro("gerarrps").ToString)
                ListaEmpresa.Add(registro("ultimopagamento").ToString)

            Next

            Return ListaEmpresa
        Catch ex As Exception
            ' The error number is added to a string list, so it is stored as its text form.
            Dim ListaEmpresa As New List(Of String)
            ListaEmpresa.Add("ERRO")
            ListaEmpresa.Add(Err.Description)
            ListaEmpresa.Add(Err.Number)
            Return ListaEmpresa
        End Try
    End Function

    ''' <summary>
    ''' With an empty codigomensalista, returns every row whose ativo is not '0'. With a code,
    ''' returns that one row whatever its ativo value. Both cases use the same 23-strings-per-row
    ''' layout and the same three-entry error list as Retornadadosmensalista.
    ''' </summary>
    Public Function Retornadadostodososmensalistasativos(tipobase As Integer, strConexao As String, codigomensalista As String) As List(Of String)
        Try
            Dim conn As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conn)

            Dim conn2 As New MySqlConnection(strConexao)
            Dim comando2 As New MySqlCommand(strInstrucao, conn2)

            Dim rstconsulta As New DataTable
            Dim Ds As New DataSet

            If codigomensalista = "" Then
                ' A row whose ativo is NULL is also left out, because a comparison with NULL is
                ' never true in SQL.
                strInstrucao = "SELECT * FROM mensalistas where ativo <> '0'"
            Else
                strInstrucao = "SELECT * FROM mensalistas where codigo =@codigo"
            End If

            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                If codigomensalista <> "" Then comando2.Parameters.AddWithValue("@codigo", codigomensalista)
                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)

                rstconsulta = (Ds.Tables(0))


                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                If codigomensalista <> "" Then comando.Parameters.AddWithValue("@codigo", codigomensalista)
                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))

                conn.Close()
            End If

            Dim ListaEmpresa As New List(Of String)
            Dim totalregistros As Integer = rstconsulta.Rows.Count()

            For Each registro As DataRow In rstconsulta.Rows

                ListaEmpresa.Add(registro("codigo").ToString)
                ListaEmpresa.Add(registro("codcliente").ToString)
                ListaEmpresa.Add(registro("nomecliente").ToString)
                ListaEmpresa.Add(registro("inicio").ToString)
                ListaEmpresa.Add(registro("fim").ToString)
                ListaEmpresa.Add(registro("obs").ToString)
                ListaEmpresa.Add(registro("ativo").ToString)
                ListaEmpresa.Add(registro("datacadastro").ToString)
                ListaEmpresa.Add(registro("codservico").ToString)
                ListaEmpresa.Add(registro("responsavel").ToString)
                ListaEmpresa.Add(registro("cpfresponsavel").ToString)
                ListaEmpresa.Add(registro("vencimento").ToString)
                ListaEmpresa.Add(registro("serial").ToString)
                ListaEmpresa.Add(registro("cnpjcliente").ToString)
                ListaEmpresa.Add(registro("possuirevenda").ToString)
                ListaEmpresa.Add(registro("codrevendedor").ToString)
                ListaEmpresa.Add(registro("nomerevendedor").ToString)
                ListaEmpresa.Add(registro("valorrevenda").ToString)
                ListaEmpresa.Add(registro("codservrevenda").ToString)
                ListaEmpresa.Add(registro("valormensal").ToString)
                ListaEmpresa.Add(registro("contrato").ToString)
                ListaEmpresa.Add(registro("gerarrps").ToString)
                ListaEmpresa.Add(registro("ultimopagamento").ToString)

            Next

            Return ListaEmpresa
        Catch ex As Exception
            Dim ListaEmpresa As New List(Of String)
            ListaEmpresa.Add("ERRO")
            ListaEmpresa.Add(Err.Description)
            ListaEmpresa.Add(Err.Number)
            Return ListaEmpresa
        End Try
    End Function


    ''' <summary>
    ''' Searches by tipobusca: 0 name, 1 code, 2 CNPJ/CPF, 3 responsible or e-mail, 4 responsible's
    ''' document. Returns five strings per row: nomecliente, codigo, cnpjcliente, responsavel and
    ''' cpfresponsavel, in that order. There is no Catch, so a database error reaches the caller as an
    ''' exception.
    ''' </summary>
    Function Localizarmensalistas(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim mensalistas As New Dadosmensalistas

        Dim ds As New DataSet
        Dim dt As New DataTable

        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)

        Dim ListaMensalistas As New List(Of String)
        ' The term is wrapped in % for a contains match, so "ana" becomes "%ana%" and also matches
        ' "Mariana".
        Dim valorbusca As String = "%" & strbusca & "%"
        'selecionamos os mensalistas de acordo com a pesquisa

        Select Case tipobusca
            Case 0 'Localizar por Nome
                strInstrucao = "SELECT * FROM mensalistas where nomecliente like @busca"
            Case 1 'Localizar por Código
                ' A non-numeric term for a code search returns a two-entry list, "ERRO" plus a
                ' message, before any connection is opened.
                If Not IsNumeric(strbusca) Then
                    ListaMensalistas.Add("ERRO")
                    ListaMensalistas.Add("Busca por Código deve ser Numérica")
                    Return ListaMensalistas
                End If
                strInstrucao = "SELECT * FROM mensalistas where codigo = @busca"
                ' The code search uses equality, so the raw term replaces the wildcard version
                ' built above.
                valorbusca = strbusca
            Case 2 'Localizar por CNPJ/CPF
                ' Searches 2 to 4 read the clientes table, while the loop below reads nomecliente,
                ' codigo, cnpjcliente, responsavel and cpfresponsavel by name. Those columns
                ' therefore have to exist in clientes as well.
                strInstrucao = "SELECT * FROM clientes where cnpjcliente like @busca"
            Case 3 'Localizar por Responsável/Email
                ' The single @busca parameter supplies both LIKE conditions with the same wildcard
                ' value.
                strInstrucao = "SELECT * FROM clientes where responsavel like @busca OR email2 like @busca "
            Case 4 'Localizar por Documento Principal do Responásvel
                strInstrucao = "SELECT * FROM clientes where cpfresponsavel like @busca"

        End Select

        Try
        If tipobase = "2" Then
            comando2.CommandText = strInstrucao
            comando2.Connection = conn2
            comando2.Parameters.AddWithValue("@busca", valorbusca)
            conn2.Open()
            Dim da2 As New MySqlDataAdapter(comando2)
            da2.Fill(ds)
            dt = (ds.Tables(0))
            conn2.Close()
        Else
            comando.CommandText = strInstrucao
            comando.Connection = conn
            comando.Parameters.AddWithValue("@busca", valorbusca)
            conn.Open()
            Dim da As New SqlDataAdapter(comando)
            da.Fill(ds)
            dt = (ds.Tables(0))
            conn.Close()
        End If
        Finally
            conn.Close()
            conn2.Close()
        End Try


        ' Rows are read after the Finally has closed the connections, because the DataTable
        ' already holds all the data. Three matches give 15 entries, and the second match's codigo
        ' is at index 6.
        For Each dr As DataRow In dt.Rows
            ListaMensalistas.Add(dr("nomecliente").ToString)
            ListaMensalistas.Add(dr("codigo").ToString)
            ListaMensalistas.Add(dr("cnpjcliente").ToString)
            ListaMensalistas.Add(dr("responsavel").ToString)
            ListaMensalistas.Add(dr("cpfresponsavel").ToString)

        Next

        Return ListaMensalistas

    End Function

    ''' <summary>
    ''' Returns two strings per acessos row for the subscriber: the permission codigo, then permite
    ''' as text. When there are no rows it returns Nothing, not a marker string, so callers must
    ''' test for Nothing as well as for a first entry of "ERRO".
    ''' </summary>
    Public Function Retornalistapermissoesdomensalista(codigomensalista As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim conn As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conn)

            Dim conn2 As New MySqlConnection(strConexao)
            Dim comando2 As New MySqlCommand(strInstrucao, conn2)

            Dim rstconsulta As New DataTable
            Dim Ds As New DataSet

            strInstrucao = "SELECT codigo,  permite FROM acessos WHERE codigomensalista = @codigomensalista"


            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                comando2.Parameters.AddWithValue("@codigomensalista", codigomensalista)
                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)

                rstconsulta = (Ds.Tables(0))


                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codigomensalista", codigomensalista)
                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))

                conn.Close()
            End If

            If rstconsulta.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim ListaPermisoes As New List(Of String)
            For Each registro As DataRow In rstconsulta.Rows
                ListaPermisoes.Add(registro("codigo").ToString)
                ListaPermisoes.Add(registro("permite").ToString)

            Next

            Return ListaPermisoes
        Catch ex As Exception
            Dim ListaRetorno As New List(Of String)
            ListaRetorno.Add("ERRO")
            ListaRetorno.Add(Err.Description)
            ListaRetorno.Add(Err.Number)
            Return ListaRetorno
        End Try
    End Function

    ''' <summary>
    ''' Returns every subscriber code as text padded with leading zeros to eight digits. The list is
    ''' a single "NAOENCONTRADO" when the table is empty, or a single "ERRO&lt;number&gt; -
    ''' &lt;message&gt;" entry on failure.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosmensalistas(tipobase As Integer, strConexao As String) As List(Of String)

        Try
            Dim conn As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conn)

            Dim conn2 As New MySqlConnection(strConexao)
            Dim comando2 As New MySqlCommand(strInstrucao, conn2)

            Dim rstconsulta As New DataTable
            Dim Ds As New DataSet

            strInstrucao = "SELECT codigo FROM mensalistas"


            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)

                rstconsulta = (Ds.Tables(0))


                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))

                conn.Close()
            End If

            If rstconsulta.Rows.Count = 0 Then
                Dim ListaRetorno As New List(Of String)
                ListaRetorno.Add("NAOENCONTRADO")
                Return ListaRetorno
            End If
            Dim ListaMensalistas As New List(Of String)
            For Each registro As DataRow In rstconsulta.Rows
                Dim codigoformatado As String = registro("codigo").ToString

                ' Int turns the text into a whole number before formatting. With "0000000#", 42
                ' becomes "00000042", and a nine-digit code such as 123456789 keeps all nine
                ' digits.
                ListaMensalistas.Add(Format(Int(codigoformatado), "0000000#"))
            Next

            Return ListaMensalistas
        Catch ex As Exception
            Dim ListaMensalistas As New List(Of String)
            ListaMensalistas.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return ListaMensalistas
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest codigo in mensalistas, 0 when the table has no rows, or -1 on failure.
    ''' Callers can therefore tell an empty table from an error.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradomensalistas(tipobase As Integer, strConexao As String) As Integer

        Dim rstconsulta As New DataTable
        Dim Ds As New DataSet

        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)


        Try
            strInstrucao = "SELECT max(codigo) FROM mensalistas"
            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2

                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)
                rstconsulta = (Ds.Tables(0))
                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn

                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))
                conn.Close()
            End If

            For Each registro As DataRow In rstconsulta.Rows
                ' MAX over an empty table yields one row holding NULL, whose text is empty, and
                ' that case returns 0.
                Dim valor As String = registro.Item(0).ToString

                If valor = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(valor)
                End If
            Next

            ' The string "-1" is converted to the Integer -1 on return, and the Catch does the
            ' same. This line is reached only when the result table has no rows at all.
            Return "-1"
        Catch ex As Exception
            Dim mensagem As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Inserts one acessos row and returns True on success or False on any exception, without
    ''' giving the error text. The VALUES list has no column names, so the table must have exactly
    ''' these three columns in this order.
    ''' </summary>
    Function Gravaracesso(acessos As acessosObj, tipobase As String, strConexao As String) As Boolean

        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)

        Try

            strInstrucao = "INSERT INTO acessos VALUES(@codigo,  @codigomensalista, @permite)"

            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                comando2.Parameters.AddWithValue("@codigo", acessos.codigo)
                comando2.Parameters.AddWithValue("@codigomensalista", acessos.codigomensalista)
                comando2.Parameters.AddWithValue("@permite", acessos.permite)
                conn2.Open()
                comando2.ExecuteNonQuery()
                conn2.Close()

            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codigo", acessos.codigo)
                comando.Parameters.AddWithValue("@codigomensalista", acessos.codigomensalista)
                ' On SQL Server, permite is sent as the text "0" or "1". The MySQL branch above
                ' passes the Boolean value directly.
                If Not acessos.permite Then
                    comando.Parameters.AddWithValue("@permite", "0")
                Else
                    comando.Parameters.AddWithValue("@permite", "1")

                End If
                conn.Open()
                comando.ExecuteNonQuery()
                conn.Close()

            End If
            Return True
        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Deletes every acessos row of acessos.codigomensalista. The object's codigo and permite are
    ''' not used. It returns True after the DELETE runs, even when no rows matched, and False on any
    ''' exception.
    ''' </summary>
    Function Excluiracessos(acessos As acessosObj, tipobase As String, strConexao As String) As Boolean

        Dim conn As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conn)

        Dim conn2 As New MySqlConnection(strConexao)
        Dim comando2 As New MySqlCommand(strInstrucao, conn2)
        Try

            strInstrucao = "DELETE  FROM acessos WHERE codigomensalista = @codigomensalista"

            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                comando2.Parameters.AddWithValue("@codigomensalista", acessos.codigomensalista)
                conn2.Open()
                comando2.ExecuteNonQuery()
                conn2.Close()
                Return True
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codigomensalista", acessos.codigomensalista)
                conn.Open()
                comando.ExecuteNonQuery()
                conn.Close()
                Return True
            End If

        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Lists the subscriber rows of one client as pairs of codigo then codservico. A client with
    ''' codigo 7 using service 3 and codigo 9 using service 5 gives "7","3","9","5". No rows gives a
    ''' single "NAOENCONTRADO", and a failure gives a single "ERRO&lt;number&gt; - &lt;message&gt;"
    ''' entry.
    ''' </summary>
    Public Function retornalistadeservicosporcliente(codigocliente As String, tipobase As String, strconexao As String) As List(Of String)

        Try
            Dim conn As New SqlConnection(strconexao)
            Dim comando As New SqlCommand(strInstrucao, conn)

            Dim conn2 As New MySqlConnection(strconexao)
            Dim comando2 As New MySqlCommand(strInstrucao, conn2)

            Dim rstconsulta As New DataTable
            Dim Ds As New DataSet

            strInstrucao = "SELECT codigo,  codservico FROM mensalistas WHERE codcliente =@codcliente"


            If tipobase = "2" Then
                comando2.CommandText = strInstrucao
                comando2.Connection = conn2
                comando2.Parameters.AddWithValue("@codcliente", codigocliente)
                conn2.Open()
                Dim da2 As New MySqlDataAdapter(comando2)
                da2.Fill(Ds)

                rstconsulta = (Ds.Tables(0))


                conn2.Close()
            Else
                comando.CommandText = strInstrucao
                comando.Connection = conn
                comando.Parameters.AddWithValue("@codcliente", codigocliente)
                conn.Open()
                Dim da As New SqlDataAdapter(comando)
                da.Fill(Ds)
                rstconsulta = (Ds.Tables(0))

                conn.Close()
            End If

            If rstconsulta.Rows.Count = 0 Then
                Dim ListaRetorno As New List(Of String)
                ListaRetorno.Add("NAOENCONTRADO")
                Return ListaRetorno
            End If
            Dim listadeservicos As New List(Of String)
            For Each registro As DataRow In rstconsulta.Rows
                Dim codigo As String = registro("codigo").ToString
                listadeservicos.Add(codigo)
                Dim codservico As String = registro("codservico").ToString
                listadeservicos.Add(codservico)
            Next

            Return listadeservicos
        Catch ex As Exception
            Dim ListaMensalistas As New List(Of String)
            ListaMensalistas.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return ListaMensalistas
        End Try
    End Function

End Class
