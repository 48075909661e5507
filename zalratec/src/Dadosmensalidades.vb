' Reads and writes rows of the mensalidades table, and of the acessos table keyed by a mensalidade
' code, on either of two database engines: a tipobase of 2 runs the MySqlConnector branch, and any
' other value runs the System.Data.SqlClient branch. Each method builds both a SQL Server and a
' MySQL connection and command from the same connection string, sets the shared strInstrucao field
' to its SQL text, binds named parameters and executes only the command of the chosen branch. The
' two record classes carry values into the insert and update methods. Read methods either return
' DataTables or flatten rows into string lists. Failures are reported through return values such
' as "ERRO" strings, Nothing, -1 or False, and not through exceptions, except in the methods that
' have no Try.
Imports System.Data ' Biblioteca para banco de dados
Imports System.Data.SqlClient ' Biblioteca para SQL Server
Imports MySqlConnector
Public Class Dadosmensalidades
    ''' <summary>
    ''' One mensalidades row as passed to Gravarmensalidade and Atualizarmensalidade. Most values
    ''' are strings that are bound to parameters as they are, so the database does any conversion.
    ''' The constructor leaves datacadastro unset, so a new object holds DateTime.MinValue there
    ''' until a caller assigns it.
    ''' </summary>
    Public Class mensalidadesObj
        Public codigo As Integer
        Public codmensalista As Integer
        Public nomemensalista As String
        Public mesreferencia As String
        Public anoreferencia As String
        Public recebido As Boolean
        Public fechado As Boolean
        ''' <summary>
        ''' Written on its own by AtualizarCodBoletoMensalidade, which updates only this column.
        ''' </summary>
        Public codigobarras As String
        Public valorcobrado As String
        Public valorrecebido As String
        Public datavencimento As String
        Public datapagamento As String
        Public codusuario As String
        Public codservico As String
        Public codrps As String
        Public formadepagamento As String
        Public datacadastro As DateTime
        Public nomeservico As String
        ''' <summary>
        ''' Neither write method reads this field: both compute a fresh value from codigo,
        ''' datacadastro, valorcobrado, valorrecebido and codservico and bind that value instead.
        ''' </summary>
        Public hash As String
        Public Sub New()
            Me.codigo = 0
            Me.codmensalista = 0
            Me.nomemensalista = String.Empty
            Me.mesreferencia = String.Empty
            Me.anoreferencia = String.Empty
            Me.recebido = False
            Me.fechado = False
            Me.codigobarras = String.Empty
            Me.valorcobrado = String.Empty
            Me.valorrecebido = String.Empty
            Me.datavencimento = String.Empty
            Me.datapagamento = String.Empty
            Me.codusuario = String.Empty
            Me.codservico = String.Empty
            Me.codrps = String.Empty
            Me.formadepagamento = String.Empty
            Me.nomeservico = String.Empty
            Me.hash = String.Empty
        End Sub
    End Class
    ''' <summary>
    ''' One acessos row, linking a permission code to a mensalidade code with an allow flag.
    ''' Gravaracesso writes it, and Excluiracessos reads only codigomensalidade from it.
    ''' </summary>
    Public Class acessosObj
        Public codigo As Integer
        Public codigomensalidade As String
        Public permite As Boolean
        Public Sub New()
            Me.codigo = 0
            Me.codigomensalidade = String.Empty
            Me.permite = False
        End Sub
    End Class
    ''' <summary>
    ''' SQL text of the statement being built. Every method overwrites it before executing. Each
    ''' command is created with whatever text the previous call left here, and that text is always
    ''' replaced through CommandText before the command runs. One instance therefore carries state
    ''' between calls and is not meant to run two methods at the same time.
    ''' </summary>
    Public strInstrucao As String
    Sub New()
        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Updates every column except datacadastro for the row whose codigo matches
    ''' mensalidades.codigo. Returns "1" when the statement runs, whether or not a row matched.
    ''' Returns "ERRO: Atualizando Menslidade: " plus at most the first 100 characters of the error
    ''' text when anything throws.
    ''' </summary>
    Function Atualizarmensalidade(mensalidades As mensalidadesObj, tipobase As Integer, strConexao As String) As String
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Try
            ' Parameters are bound by name, so the order of the AddWithValue calls below does not
            ' have to match the order of the SET list.
            strInstrucao = "UPDATE mensalidades SET  codmensalista = @codmensalista , nomemensalista = @nomemensalista , mesreferencia = @mesreferencia , anoreferencia = @anoreferencia, recebido = @recebido, fechado = @fechado, codigobarras = @codigobarras, valorcobrado = @valorcobrado, valorrecebido = @valorrecebido, datavencimento = @datavencimento, datapagamento = @datapagamento, codusuario = @codusuario, codservico = @codservico, codrps = @codrps, formadepagamento = @formadepagamento, nomeservico = @nomeservico, hash = @hash  Where codigo = @codigo"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigo", mensalidades.codigo)
                cmd.Parameters.AddWithValue("@codmensalista", mensalidades.codmensalista)
                cmd.Parameters.AddWithValue("@nomemensalista", mensalidades.nomemensalista)
                cmd.Parameters.AddWithValue("@mesreferencia", mensalidades.mesreferencia)
                cmd.Parameters.AddWithValue("@anoreferencia", mensalidades.anoreferencia)
                cmd.Parameters.AddWithValue("@recebido", mensalidades.recebido)
                cmd.Parameters.AddWithValue("@fechado", mensalidades.fechado)
                cmd.Parameters.AddWithValue("@codigobarras", mensalidades.codigobarras)
                cmd.Parameters.AddWithValue("@valorcobrado", mensalidades.valorcobrado)
                cmd.Parameters.AddWithValue("@valorrecebido", mensalidades.valorrecebido)
                cmd.Parameters.AddWithValue("@datavencimento", mensalidades.datavencimento)
                cmd.Parameters.AddWithValue("@datapagamento", mensalidades.datapagamento)
                cmd.Parameters.AddWithValue("@codusuario", mensalidades.codusuario)
                cmd.Parameters.AddWithValue("@codservico", mensalidades.codservico)
                cmd.Parameters.AddWithValue("@codrps", mensalidades.codrps)
                cmd.Parameters.AddWithValue("@formadepagamento", mensalidades.formadepagamento)
                cmd.Parameters.AddWithValue("@nomeservico", mensalidades.nomeservico)

                ' The integrity value joins the code padded to at least seven digits with the
                ' other fields. For example, codigo 42, valorcobrado "100,00", valorrecebido "0"
                ' and codservico "3" give "0000042[" + datacadastro + "]100,00(0)3". The date is
                ' turned into text with the current culture's default format, so the same row can
                ' produce a different string on a machine with other regional settings.
                Dim srtseg As String = mensalidades.codigo.ToString("000000#") & "[" & mensalidades.datacadastro & "]" & mensalidades.valorcobrado & "(" & mensalidades.valorrecebido & ")" & mensalidades.codservico
                ' Criptografia.Crypto.Encrypt receives the joined text and a fixed literal second
                ' argument. Its result is what gets stored in the hash column.
                srtseg = Criptografia.Crypto.Encrypt(srtseg, "CHAVE_CRIPTOGRAFIA")
                cmd.Parameters.AddWithValue("@hash", srtseg)

                ' The Using block disposes the MySQL connection after the update. This branch and
                ' the SQL Server branch both close the connection explicitly on success.
                Using objConexao
                    objConexao.Open()
                    cmd.ExecuteNonQuery()
                    objConexao.Close()
                End Using
                Return "1"
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigo", mensalidades.codigo)
                Comando.Parameters.AddWithValue("@codmensalista", mensalidades.codmensalista)
                Comando.Parameters.AddWithValue("@nomemensalista", mensalidades.nomemensalista)
                Comando.Parameters.AddWithValue("@mesreferencia", mensalidades.mesreferencia)
                Comando.Parameters.AddWithValue("@anoreferencia", mensalidades.anoreferencia)
                Comando.Parameters.AddWithValue("@recebido", mensalidades.recebido)
                Comando.Parameters.AddWithValue("@fechado", mensalidades.fechado)
                Comando.Parameters.AddWithValue("@codigobarras", mensalidades.codigobarras)
                Comando.Parameters.AddWithValue("@valorcobrado", mensalidades.valorcobrado)
                Comando.Parameters.AddWithValue("@valorrecebido", mensalidades.valorrecebido)
                Comando.Parameters.AddWithValue("@datavencimento", mensalidades.datavencimento)
                Comando.Parameters.AddWithValue("@datapagamento", mensalidades.datapagamento)
                Comando.Parameters.AddWithValue("@codusuario", mensalidades.codusuario)
                Comando.Parameters.AddWithValue("@codservico", mensalidades.codservico)
                Comando.Parameters.AddWithValue("@codrps", mensalidades.codrps)
                Comando.Parameters.AddWithValue("@formadepagamento", mensalidades.formadepagamento)
                Comando.Parameters.AddWithValue("@nomeservico", mensalidades.nomeservico)

                Dim srtseg As String = mensalidades.codigo.ToString("000000#") & "[" & mensalidades.datacadastro & "]" & mensalidades.valorcobrado & "(" & mensalidades.valorrecebido & ")" & mensalidades.codservico
                srtseg = Criptografia.Crypto.Encrypt(srtseg, "CHAVE_CRIPTOGRAFIA")
                Comando.Parameters.AddWithValue("@hash", srtseg)

                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()
                Return "1"
            End If


        Catch ex As Exception
            ' Inside the Catch, Err.Description holds the message of the caught exception. Mid$
            ' keeps characters 1 to 100, and shorter messages come back whole.
            Dim parte1 As String = Err.Description
            Return "ERRO: Atualizando Menslidade: " & Mid$(parte1, 1, 100)
        End Try


    End Function
    ''' <summary>
    ''' Changes only codigobarras for one row and reports the same "1" or "ERRO:" strings as
    ''' Atualizarmensalidade.
    ''' </summary>
    Public Function AtualizarCodBoletoMensalidade(codigomensalidade As String, codboleto As String, tipobase As Integer, strConexao As String) As String
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Dim mensalidades As New mensalidadesObj
        ' Assigning the string to the Integer field converts it implicitly. This line runs before
        ' the Try, so a non-numeric code raises an exception to the caller instead of returning an
        ' "ERRO" string.
        mensalidades.codigo = codigomensalidade
        mensalidades.codigobarras = codboleto
        Try
            strInstrucao = "UPDATE mensalidades SET  codigobarras = @codigobarras  Where codigo = @codigo"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigo", mensalidades.codigo)
                cmd.Parameters.AddWithValue("@codigobarras", mensalidades.codigobarras)
                objConexao.Open()
                cmd.ExecuteNonQuery()
                objConexao.Close()
                Return "1"
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigo", mensalidades.codigo)
                Comando.Parameters.AddWithValue("@codigobarras", mensalidades.codigobarras)
                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()
                Return "1"
            End If
        Catch ex As Exception
            Dim parte1 As String = Err.Description
            Return "ERRO: Atualizando Menslidade: " & Mid$(parte1, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Returns every row as a two-column table, codigo and nomemensalista renamed to nome. Returns
    ''' an empty table when there are no rows, and Nothing on any failure, so callers must check for
    ''' Nothing before reading it.
    ''' </summary>
    Function Consultarmensalidades(tipobase As Integer, strConexao As String) As DataTable
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Dim tb As New DataTable
        Dim ds As New DataSet
        Try
            strInstrucao = "SELECT codigo, nomemensalista AS nome FROM mensalidades"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                ' The adapter puts the SELECT result into the first table of the DataSet.
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If
            Return tb
        Catch ex As Exception
            Dim parte1 As String = Err.Description
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes the row with the given codigo. There is no Try here, so connection or SQL errors
    ''' reach the caller as exceptions. A codigo that matches nothing deletes nothing and raises no
    ''' error.
    ''' </summary>
    Public Sub Excluirmensalidade(codigo As Integer, tipobase As Integer, strConexao As String)
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        strInstrucao = "DELETE FROM mensalidades WHERE codigo = @codigo"
        If tipobase = "2" Then
            cmd.CommandText = strInstrucao
            cmd.Connection = objConexao
            cmd.Parameters.AddWithValue("@codigo", codigo)
            objConexao.Open()
            cmd.ExecuteNonQuery()
            objConexao.Close()
        Else
            Comando.CommandText = strInstrucao
            Comando.Connection = Conecta
            Comando.Parameters.AddWithValue("@codigo", codigo)
            Using Conecta
                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Inserts a full mensalidades row. Returns "1" on success, or "ERRO: Não foi possível SALVAR
    ''' Mensalidade! " plus at most 100 characters of the error text. The caller supplies codigo, so
    ''' a codigo that already exists fails only if the table itself rejects it.
    ''' </summary>
    Function Gravarmensalidade(mensalidades As mensalidadesObj, tipobase As Integer, strConexao As String) As String
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Try
            ' The INSERT has no column list, so its 19 values must follow the table's physical
            ' column order exactly: adding, removing or reordering a column in the table breaks
            ' this statement.
            strInstrucao = "INSERT INTO mensalidades VALUES(@codigo,  @codmensalista, @nomemensalista , @mesreferencia, @anoreferencia, @recebido, @fechado,  @codigobarras,  @valorcobrado,  @valorrecebido, @datavencimento, @datapagamento, @codusuario, @codservico, @codrps, @formadepagamento, @datacadastro, @nomeservico, @hash )"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigo", mensalidades.codigo)
                cmd.Parameters.AddWithValue("@codmensalista", mensalidades.codmensalista)
                cmd.Parameters.AddWithValue("@nomemensalista", mensalidades.nomemensalista)
                cmd.Parameters.AddWithValue("@mesreferencia", mensalidades.mesreferencia)
                cmd.Parameters.AddWithValue("@anoreferencia", mensalidades.anoreferencia)
                cmd.Parameters.AddWithValue("@recebido", mensalidades.recebido)
                cmd.Parameters.AddWithValue("@fechado", mensalidades.fechado)
                cmd.Parameters.AddWithValue("@codigobarras", mensalidades.codigobarras)
                cmd.Parameters.AddWithValue("@valorcobrado", mensalidades.valorcobrado)
                cmd.Parameters.AddWithValue("@valorrecebido", mensalidades.valorrecebido)
                cmd.Parameters.AddWithValue("@datavencimento", mensalidades.datavencimento)
                cmd.Parameters.AddWithValue("@datapagamento", mensalidades.datapagamento)
                cmd.Parameters.AddWithValue("@codusuario", mensalidades.codusuario)
                cmd.Parameters.AddWithValue("@codservico", mensalidades.codservico)
                cmd.Parameters.AddWithValue("@codrps", mensalidades.codrps)
                cmd.Parameters.AddWithValue("@formadepagamento", mensalidades.formadepagamento)
                ' The stored registration date is always the current time at insert. The hash
                ' below is built from the object's datacadastro field, which is a separate value.
                cmd.Parameters.AddWithValue("@datacadastro", Date.Now)
                cmd.Parameters.AddWithValue("@nomeservico", mensalidades.nomeservico)

                Dim srtseg As String = mensalidades.codigo.ToString("000000#") & "[" & mensalidades.datacadastro & "]" & mensalidades.valorcobrado & "(" & mensalidades.valorrecebido & ")" & mensalidades.codservico
                srtseg = Criptografia.Crypto.Encrypt(srtseg, "CHAVE_CRIPTOGRAFIA")
                cmd.Parameters.AddWithValue("@hash", srtseg)

                objConexao.Open()
                cmd.ExecuteNonQuery()
                objConexao.Close()

            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigo", mensalidades.codigo)
                Comando.Parameters.AddWithValue("@codmensalista", mensalidades.codmensalista)
                Comando.Parameters.AddWithValue("@nomemensalista", mensalidades.nomemensalista)
                Comando.Parameters.AddWithValue("@mesreferencia", mensalidades.mesreferencia)
                Comando.Parameters.AddWithValue("@anoreferencia", mensalidades.anoreferencia)
                Comando.Parameters.AddWithValue("@recebido", mensalidades.recebido)
                Comando.Parameters.AddWithValue("@fechado", mensalidades.fechado)
                Comando.Parameters.AddWithValue("@codigobarras", mensalidades.codigobarras)
                Comando.Parameters.AddWithValue("@valorcobrado", mensalidades.valorcobrado)
                Comando.Parameters.AddWithValue("@valorrecebido", mensalidades.valorrecebido)
                Comando.Parameters.AddWithValue("@datavencimento", mensalidades.datavencimento)
                Comando.Parameters.AddWithValue("@datapagamento", mensalidades.datapagamento)
                Comando.Parameters.AddWithValue("@codusuario", mensalidades.codusuario)
                Comando.Parameters.AddWithValue("@codservico", mensalidades.codservico)
                Comando.Parameters.AddWithValue("@codrps", mensalidades.codrps)
                Comando.Parameters.AddWithValue("@formadepagamento", mensalidades.formadepagamento)
                Comando.Parameters.AddWithValue("@datacadastro", Date.Now)
                Comando.Parameters.AddWithValue("@nomeservico", mensalidades.nomeservico)

                Dim srtseg As String = mensalidades.codigo.ToString("000000#") & "[" & mensalidades.datacadastro & "]" & mensalidades.valorcobrado & "(" & mensalidades.valorrecebido & ")" & mensalidades.codservico
                srtseg = Criptografia.Crypto.Encrypt(srtseg, "CHAVE_CRIPTOGRAFIA")
                Comando.Parameters.AddWithValue("@hash", srtseg)

                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()

            End If

            ' Both branches reach this return only when ExecuteNonQuery did not throw.
            Return "1"

        Catch ex As Exception
            Dim parte As String = Err.Description
            Return "ERRO: Não foi possível SALVAR Mensalidade! " & Mid(Err.Description, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Returns "1" when at least one row has the given codigo, "0" when none does, and "ERRO: "
    ''' plus up to 100 characters of the message on failure. The caller must tell these three
    ''' strings apart.
    ''' </summary>
    Public Function verificasecodigomensalidadesexiste(codigomensalidade As String, tipobase As Integer, strConexao As String) As String
        Dim tb As New DataTable
        Dim ds As New DataSet
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Try
            strInstrucao = "SELECT * FROM mensalidades where codigo = @codigo"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigo", codigomensalidade)
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigo", codigomensalidade)
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If
            If tb.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If
        Catch ex As Exception
            Dim parte1 As String = Err.Description
            Return "ERRO: " & Mid$(parte1, 1, 100)
        End Try
    End Function

    ''' <summary>
    ''' Fetches rows by one filter chosen in priority order. A non-empty codigomensalidade wins.
    ''' Otherwise a non-empty codmensalista is used. Otherwise somenteemaberto picks between open
    ''' rows only and all rows. The results are flattened into one list of strings.
    ''' </summary>
    Public Function Retornadadosmensalidades(codigomensalidade As String, codmensalista As String, tipobase As Integer, strConexao As String, somenteemaberto As Boolean) As List(Of String)
        Try
            Dim Conecta As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conecta)
            Dim objConexao As New MySqlConnection(strConexao)
            Dim cmd As New MySqlCommand(strInstrucao, objConexao)
            Dim tb As New DataTable
            Dim ds As New DataSet

            If codigomensalidade <> "" Then
                strInstrucao = "SELECT * FROM mensalidades where codigo = @codigo"
                ' Both commands get the parameter because the engine is chosen only later. The
                ' parameter that the engine does not run goes unused.
                cmd.Parameters.AddWithValue("@codigo", codigomensalidade)
                Comando.Parameters.AddWithValue("@codigo", codigomensalidade)
            Else
                If codmensalista <> "" Then
                    strInstrucao = "SELECT * FROM mensalidades where codmensalista = @codmensalista"
                    cmd.Parameters.AddWithValue("@codmensalista", codmensalista)
                    Comando.Parameters.AddWithValue("@codmensalista", codmensalista)
                Else
                    If somenteemaberto Then
                        ' Open means the fechado column compares equal to '0'.
                        ' FecharCaixamensalidade is what sets it to 1.
                        strInstrucao = "SELECT * FROM mensalidades where fechado ='0'"
                    Else
                        strInstrucao = "SELECT * FROM mensalidades"
                    End If
                End If
            End If

            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If

            ' Each row adds exactly 16 strings in a fixed order, from codigo to formadepagamento.
            ' datacadastro, nomeservico and hash are left out. Row n therefore starts at index 16
            ' times n. For example, with two rows the list has 32 entries and the second row's
            ' codigo is at index 16. No rows gives an empty list.
            Dim lista As New List(Of String)
            For Each row As DataRow In tb.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("codmensalista").ToString)
                lista.Add(row("nomemensalista").ToString)
                lista.Add(row("mesreferencia").ToString)
                lista.Add(row("anoreferencia").ToString)
                lista.Add(row("recebido").ToString)
                lista.Add(row("fechado").ToString)
                lista.Add(row("codigobarras").ToString)
                lista.Add(row("valorcobrado").ToString)
                lista.Add(row("valorrecebido").ToString)
                lista.Add(row("datavencimento").ToString)
                lista.Add(row("datapagamento").ToString)
                lista.Add(row("codusuario").ToString)
                lista.Add(row("codservico").ToString)
                lista.Add(row("codrps").ToString)
                lista.Add(row("formadepagamento").ToString)
            Next
            Return lista

        Catch ex As Exception
            ' On failure the list has three entries: "ERRO", the message, and the error number
            ' converted to text. A caller can tell this apart from data by the first entry and by
            ' the length not being a multiple of 16.
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Searches mensalidades with a substring LIKE match on the column picked by tipobusca. It
    ''' returns three strings per match. There is no Try, so database errors reach the caller.
    ''' </summary>
    Public Function Localizarmensalidades(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim regrasdados As New Dadosmensalidades
        Dim ds As New DataSet
        Dim tb As New DataTable
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Dim lista As New List(Of String)

        ' mensalidades has no nomecliente, cnpjcliente, responsavel or codcliente: searches 0 and 4
        ' query nomemensalista and codmensalista; searches 2 and 3, which it has no column for,
        ' throw to the caller.
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT codigo, nomemensalista, codmensalista FROM mensalidades WHERE nomemensalista LIKE @busca"
            Case 1
                strInstrucao = "SELECT codigo, nomemensalista, codmensalista FROM mensalidades WHERE codigo LIKE @busca"
            Case 2
                strInstrucao = "SELECT codigo, nomemensalista, codmensalista FROM mensalidades WHERE cnpjcliente LIKE @busca"
            Case 3
                strInstrucao = "SELECT codigo, nomemensalista, codmensalista FROM mensalidades WHERE responsavel LIKE @busca"
            Case 4
                strInstrucao = "SELECT codigo, nomemensalista, codmensalista FROM mensalidades WHERE codmensalista LIKE @busca"
        End Select
        ' The search text is wrapped in wildcards, so "ana" becomes "%ana%". With tipobusca 1,
        ' searching "4" matches codigo 4, 14 and 40 alike. An empty strbusca gives "%%" and
        ' matches every row whose searched column is not NULL.
        cmd.Parameters.AddWithValue("@busca", "%" & strbusca & "%")
        Comando.Parameters.AddWithValue("@busca", "%" & strbusca & "%")

        If tipobase = "2" Then
            cmd.CommandText = strInstrucao
            cmd.Connection = objConexao
            ' The Using block disposes the MySQL connection once the table is filled.
            Using objConexao
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            End Using
        Else
            Comando.CommandText = strInstrucao
            Comando.Connection = Conecta
            Conecta.Open()
            Dim adapter As New SqlDataAdapter(Comando)
            adapter.Fill(ds)
            tb = ds.Tables(0)
            Conecta.Close()
        End If

        For Each row As DataRow In tb.Rows
            ' Each match adds nomemensalista, codigo, and an empty entry for the birth date the
            ' table lacks.
            lista.Add(row("nomemensalista").ToString)
            ' The results come as a flat list of triples, so match k occupies indexes 3k to 3k+2,
            ' with the name before the code.
            lista.Add(row("codigo").ToString)
            lista.Add("")
        Next

        Return lista
    End Function
    ''' <summary>
    ''' Returns the codigo and permite pairs of every acessos row linked to one mensalidade, so
    ''' match k sits at indexes 2k and 2k+1.
    ''' </summary>
    Public Function Retornalistapermissoesdomensalidade(codigomensalidade As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim Conecta As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conecta)
            Dim objConexao As New MySqlConnection(strConexao)
            Dim cmd As New MySqlCommand(strInstrucao, objConexao)
            Dim tb As New DataTable
            Dim ds As New DataSet

            strInstrucao = "SELECT codigo,  permite FROM acessos WHERE codigomensalidade = @codigomensalidade"

            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigomensalidade", codigomensalidade)
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigomensalidade", codigomensalidade)
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If


            ' An empty result returns Nothing, not an empty list. Errors return a list starting
            ' with "ERRO", so callers need to handle three shapes.
            If tb.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In tb.Rows
                lista.Add(row("codigo").ToString)
                lista.Add(row("permite").ToString)
            Next
            Return lista

        Catch ex As Exception
            ' Same three-entry error shape as Retornadadosmensalidades: "ERRO", the message, then
            ' the number as text.
            Dim lista As New List(Of String)
            lista.Add("ERRO")
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Lists every mensalidade code as text padded to eight digits. A table with no rows gives the
    ''' single entry "NAOENCONTRADO". A failure gives a single entry made of "ERRO", the number, " -
    ''' " and the message.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosmensalidades(tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim Conecta As New SqlConnection(strConexao)
            Dim Comando As New SqlCommand(strInstrucao, Conecta)
            Dim objConexao As New MySqlConnection(strConexao)
            Dim cmd As New MySqlCommand(strInstrucao, objConexao)
            Dim tb As New DataTable
            Dim ds As New DataSet
            strInstrucao = "SELECT codigo FROM mensalidades"

            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If

            If tb.Rows.Count = 0 Then
                Dim lista As New List(Of String)
                lista.Add("NAOENCONTRADO")
                Return lista
            End If

            Dim codigos As New List(Of String)
            Dim textorowcodigo As String
            For Each row As DataRow In tb.Rows
                textorowcodigo = row("codigo").ToString
                ' Int converts the text to a number and drops any fractional part. The format then
                ' pads it to at least eight digits, so "42" becomes "00000042". The hash in the
                ' write methods pads codigo to seven digits instead. Text that is not numeric
                ' throws and ends in the error entry.
                codigos.Add(Format(Int(textorowcodigo), "0000000#"))
            Next
            Return codigos

        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Returns the largest codigo in mensalidades, 0 when the table has no rows, and -1 on failure.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradomensalidades(tipobase As Integer, strConexao As String) As Integer
        Dim tb As New DataTable
        Dim ds As New DataSet
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Try
            strInstrucao = "SELECT max(codigo) FROM mensalidades"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If

            ' MAX over an empty table gives one row whose value is NULL. NULL turns into "" here,
            ' so the method returns 0. The loop always returns while reading its first row.
            For Each row As DataRow In tb.Rows
                If row(0).ToString = "" Then
                    Return 0
                End If
                Return Convert.ToInt32(row(0).ToString)
            Next
            ' The string "-1" is converted implicitly to the Integer -1. It is returned here only
            ' if the result has no rows, and in the Catch for any error.
            Return "-1"
        Catch ex As Exception
            Dim parte As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Inserts one acessos row with its three values in the table's column order. Returns True on
    ''' success and False on any exception, and the message is discarded.
    ''' </summary>
    Public Function Gravaracesso(acessos As acessosObj, tipobase As String, strConexao As String) As Boolean
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Try
            strInstrucao = "INSERT INTO acessos VALUES(@codigo,  @codigomensalidade, @permite)"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigo", acessos.codigo)
                cmd.Parameters.AddWithValue("@codigomensalidade", acessos.codigomensalidade)
                cmd.Parameters.AddWithValue("@permite", acessos.permite)
                objConexao.Open()
                cmd.ExecuteNonQuery()
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigo", acessos.codigo)
                Comando.Parameters.AddWithValue("@codigomensalidade", acessos.codigomensalidade)
                ' On SQL Server the flag is sent as the text "0" or "1". The MySQL branch binds
                ' the Boolean itself.
                If Not acessos.permite Then
                    Comando.Parameters.AddWithValue("@permite", "0")
                Else
                    Comando.Parameters.AddWithValue("@permite", "1")
                End If

                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes every acessos row whose codigomensalidade matches, so all permissions of that
    ''' mensalidade go at once. Only that field of the object is read. Returns True when the delete
    ''' runs, even if no row matched, and False on any exception, including a Nothing argument.
    ''' </summary>
    Public Function Excluiracessos(acessos As acessosObj, tipobase As String, strConexao As String) As Boolean
        Dim Conecta As New SqlConnection(strConexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strConexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Try
            strInstrucao = "DELETE  FROM acessos WHERE codigomensalidade = @codigomensalidade"
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigomensalidade", acessos.codigomensalidade)
                objConexao.Open()
                cmd.ExecuteNonQuery()
                objConexao.Close()
                Return True
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigomensalidade", acessos.codigomensalidade)
                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Filters mensalidades on a codcliente column and returns codigo and codservico pairs. A
    ''' result with no rows gives the single entry "NAOENCONTRADO". Errors give a single entry made
    ''' of "ERRO", the number, " - " and the message, the same shapes as
    ''' Retornalistadecodigoscadastradosmensalidades.
    ''' </summary>
    Public Function retornalistadeservicosporcliente(codigocliente As String, tipobase As String, strconexao As String) As List(Of String)
        Try
            Dim Conecta As New SqlConnection(strconexao)
            Dim Comando As New SqlCommand(strInstrucao, Conecta)
            Dim objConexao As New MySqlConnection(strconexao)
            Dim cmd As New MySqlCommand(strInstrucao, objConexao)
            Dim tb As New DataTable
            Dim ds As New DataSet

            strInstrucao = "SELECT codigo,  codservico FROM mensalidades WHERE codcliente = @codcliente"

            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codcliente", codigocliente)
                objConexao.Open()
                Dim adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                objConexao.Close()
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codcliente", codigocliente)
                Conecta.Open()
                Dim adapter As New SqlDataAdapter(Comando)
                adapter.Fill(ds)
                tb = ds.Tables(0)
                Conecta.Close()
            End If

            If tb.Rows.Count = 0 Then
                Dim lista1 As New List(Of String)
                lista1.Add("NAOENCONTRADO")
                Return lista1
            End If

            Dim lista As New List(Of String)
            For Each row As DataRow In tb.Rows
                Dim str1 As String
                str1 = row("codigo").ToString
                lista.Add(str1)


                Dim str2 As String
                str2 = row("codservico").ToString
                lista.Add(str2)

            Next
            Return lista

        Catch ex As Exception
            Dim lista As New List(Of String)
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Marks one mensalidade as closed by setting fechado to 1, which removes it from the open-only
    ''' query in Retornadadosmensalidades. Returns True once the update runs, even if no row
    ''' matched, and False on any exception.
    ''' </summary>
    Public Function FecharCaixamensalidade(codigo As Integer, tipobase As String, strconexao As String) As Boolean
        Dim Conecta As New SqlConnection(strconexao)
        Dim Comando As New SqlCommand(strInstrucao, Conecta)
        Dim objConexao As New MySqlConnection(strconexao)
        Dim cmd As New MySqlCommand(strInstrucao, objConexao)
        Dim tb As New DataTable
        Dim ds As New DataSet
        ' The statement text is set before the Try. The value 1 is written literally in the SQL,
        ' so the @fechado parameter bound below is not what determines the stored value.
        strInstrucao = "UPDATE mensalidades SET fechado = 1 WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                cmd.CommandText = strInstrucao
                cmd.Connection = objConexao
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cmd.Parameters.AddWithValue("@fechado", 1)
                objConexao.Open()
                cmd.ExecuteNonQuery()
                objConexao.Close()
                Return True
            Else
                Comando.CommandText = strInstrucao
                Comando.Connection = Conecta
                Comando.Parameters.AddWithValue("@codigo", codigo)
                Comando.Parameters.AddWithValue("@fechado", 1)
                Conecta.Open()
                Comando.ExecuteNonQuery()
                Conecta.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
