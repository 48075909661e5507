' Reads and writes rows of the servicos table, plus one query on the acessos table, through either
' SQL Server or MySQL, using a connection string the caller supplies. Every method builds both a
' SqlClient and a MySqlConnector connection and command from that string, then runs only one of
' them: tipobase equal to 2 selects MySQL and any other value selects SQL Server. The servicosObj
' class carries one service record into Gravarservico and Atualizarservico, and the read methods
' return plain strings, DataTables or flat string lists. The SQL text goes through the shared
' strInstrucao field, which each method overwrites before it reads it back, so calls on one
' instance must not overlap.
Imports System.Data.SqlClient
Imports MySqlConnector
Imports System.Environment
Imports System.Web
''' <summary>
''' Failures are mostly reported in the return value rather than thrown: string methods return text
''' starting with "ERRO", list methods return a list whose first entry starts with "ERRO", and a few
''' methods return Nothing or False instead, so callers must check each method's own convention.
''' </summary>
Public Class Dadosservicos
    ''' <summary>
    ''' Holds one service record whose 22 public fields, in declaration order, match the 22 values
    ''' that Gravarservico inserts positionally and the columns that Atualizarservico sets.
    ''' </summary>
    Public Class servicosObj
        Public codigo As Integer
        Public datacadastro As String
        Public nome As String
        ''' <summary>
        ''' valor and aliquota are held as text, so AddWithValue sends them as string parameters and
        ''' any conversion to a numeric column is left to the database.
        ''' </summary>
        Public valor As String
        Public codigodebarras As String
        Public descricao As String
        ''' <summary>
        ''' Stored as an Integer here, while the readers compare the column's text against "0", so
        ''' any nonzero value reads back as active.
        ''' </summary>
        Public ativo As Integer
        Public tributacao As Integer
        Public aliquota As String
        Public iat As Integer
        Public ippt As Integer
        Public tipoitem As String
        Public codserv As String
        Public codex As String
        Public mercosul As String
        Public genero As String
        Public obs As String
        Public tipopagamento As Integer
        Public proposta As String
        Public contrato As String
        Public acesso As String
        Public site As String


        ''' <summary>
        ''' Gives every field a non-Nothing value, so a record saved without further assignment
        ''' sends empty strings and zeros rather than null parameters.
        ''' </summary>
        Public Sub New()
            codigo = 0
            datacadastro = String.Empty
            nome = String.Empty
            valor = String.Empty
            codigodebarras = String.Empty
            descricao = String.Empty
            ' Defaults to 1 so a freshly built record is saved as active unless the caller changes
            ' it.
            ativo = 1
            tributacao = 0
            aliquota = String.Empty
            iat = 0
            ippt = 0
            tipoitem = String.Empty
            codserv = String.Empty
            codex = String.Empty
            mercosul = String.Empty
            genero = String.Empty
            obs = String.Empty
            tipopagamento = 0
            proposta = String.Empty
            contrato = String.Empty
            acesso = String.Empty
            site = String.Empty
        End Sub

    End Class
    ''' <summary>
    ''' Shared SQL text for the whole instance: each method assigns its statement here and copies it
    ''' into the chosen command just before execution, so the text passed to the command
    ''' constructors is always replaced before it runs.
    ''' </summary>
    Public strInstrucao As String

    ''' <summary>
    ''' Starts the shared statement empty; the commands built at the top of each method therefore
    ''' begin with whatever text the previous call on this instance left behind.
    ''' </summary>
    Public Sub New()
        strInstrucao = String.Empty
    End Sub


    ''' <summary>
    ''' Updates every column of the service whose codigo matches servicos.codigo and returns "1"
    ''' when the statement runs, or "ERRO: Atualizando Serviço: " plus up to 100 characters of the
    ''' error text.
    ''' </summary>
    Public Function Atualizarservico(servicos As servicosObj, tipobase As Integer, strConexao As String) As String
        Dim Cn As New SqlConnection(strConexao)
        ' These commands start with the old strInstrucao text; CommandText is reassigned after the
        ' UPDATE is built, so only the new statement is executed.
        Dim Cmd As New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As New MySqlConnection(strConexao)
        Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
        Try
            ' The SET list and the parameter calls below are in different orders; this works
            ' because both providers here bind @name parameters by name, so adding a column needs
            ' a matching SET entry and a parameter with the same name.
            strInstrucao = "UPDATE servicos " _
                        + "SET datacadastro = @datacadastro , " _
                        + "nome = @nome , " _
                        + "valor = @valor,  " _
                        + "codigodebarras = @codigodebarras, " _
                        + "descricao = @descricao,   " _
                        + " ativo = @ativo, " _
                        + "codex = @codex , " _
                        + "tributacao = @tributacao ,  " _
                        + "aliquota = @aliquota, " _
                        + "iat = @iat, " _
                        + "ippt = @ippt , " _
                        + "tipoitem = @tipoitem  , " _
                        + "codserv = @codserv ,  " _
                        + "mercosul = @mercosul , " _
                        + "genero = @genero  , " _
                        + "obs = @obs , " _
                        + "tipopagamento = @tipopagamento, " _
                        + "proposta = @proposta, " _
                        + "contrato = @contrato, " _
                        + "acesso = @acesso, " _
                        + "site = @site  " _
                        + " Where codigo = @codigo"

            ' tipobase is an Integer compared with the string "2"; Visual Basic converts for the
            ' comparison, so only the value 2 takes the MySQL branch and every other value,
            ' including 0, uses SQL Server.
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2

                MyCommand2.Parameters.AddWithValue("@codigo", servicos.codigo)
                MyCommand2.Parameters.AddWithValue("@datacadastro", servicos.datacadastro)
                MyCommand2.Parameters.AddWithValue("@nome", servicos.nome)
                MyCommand2.Parameters.AddWithValue("@valor", servicos.valor)
                MyCommand2.Parameters.AddWithValue("@codigodebarras", servicos.codigodebarras)
                MyCommand2.Parameters.AddWithValue("@descricao", servicos.descricao)
                MyCommand2.Parameters.AddWithValue("@ativo", servicos.ativo)
                MyCommand2.Parameters.AddWithValue("@codserv", servicos.codserv)
                MyCommand2.Parameters.AddWithValue("@tributacao", servicos.tributacao)
                MyCommand2.Parameters.AddWithValue("@aliquota", servicos.aliquota)
                MyCommand2.Parameters.AddWithValue("@iat", servicos.iat)
                MyCommand2.Parameters.AddWithValue("@ippt", servicos.ippt)
                MyCommand2.Parameters.AddWithValue("@tipoitem", servicos.tipoitem)
                MyCommand2.Parameters.AddWithValue("@codex", servicos.codex)
                MyCommand2.Parameters.AddWithValue("@mercosul", servicos.mercosul)
                MyCommand2.Parameters.AddWithValue("@genero", servicos.genero)
                MyCommand2.Parameters.AddWithValue("@obs", servicos.obs)
                MyCommand2.Parameters.AddWithValue("@tipopagamento", servicos.tipopagamento)
                MyCommand2.Parameters.AddWithValue("@proposta", servicos.proposta)
                MyCommand2.Parameters.AddWithValue("@contrato", servicos.contrato)
                MyCommand2.Parameters.AddWithValue("@acesso", servicos.acesso)
                MyCommand2.Parameters.AddWithValue("@site", servicos.site)

                MyConn2.Open()
                ' The count of affected rows is ignored, so an update whose codigo matches no row
                ' still returns "1".
                MyCommand2.ExecuteNonQuery()
                MyConn2.Close()
                Return "1"
            Else


                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn

                Cmd.Parameters.AddWithValue("@codigo", servicos.codigo)
                Cmd.Parameters.AddWithValue("@datacadastro", servicos.datacadastro)
                Cmd.Parameters.AddWithValue("@nome", servicos.nome)
                Cmd.Parameters.AddWithValue("@valor", servicos.valor)
                Cmd.Parameters.AddWithValue("@codigodebarras", servicos.codigodebarras)
                Cmd.Parameters.AddWithValue("@descricao", servicos.descricao)
                Cmd.Parameters.AddWithValue("@ativo", servicos.ativo)
                Cmd.Parameters.AddWithValue("@tributacao", servicos.tributacao)
                Cmd.Parameters.AddWithValue("@aliquota", servicos.aliquota)
                Cmd.Parameters.AddWithValue("@iat", servicos.iat)
                Cmd.Parameters.AddWithValue("@ippt", servicos.ippt)
                Cmd.Parameters.AddWithValue("@tipoitem", servicos.tipoitem)
                Cmd.Parameters.AddWithValue("@codserv", servicos.codserv)
                Cmd.Parameters.AddWithValue("@codex", servicos.codex)
                Cmd.Parameters.AddWithValue("@mercosul", servicos.mercosul)
                Cmd.Parameters.AddWithValue("@genero", servicos.genero)
                Cmd.Parameters.AddWithValue("@obs", servicos.obs)
                Cmd.Parameters.AddWithValue("@tipopagamento", servicos.tipopagamento)
                Cmd.Parameters.AddWithValue("@proposta", servicos.proposta)
                Cmd.Parameters.AddWithValue("@contrato", servicos.contrato)
                Cmd.Parameters.AddWithValue("@acesso", servicos.acesso)
                Cmd.Parameters.AddWithValue("@site", servicos.site)


                Cn.Open()
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Return "1"
            End If
        Catch ex As Exception
            ' Mid keeps characters 1 to 100 of the message, so a 250-character error becomes a
            ' 100-character suffix and a 40-character one is kept whole.
            Dim vErro As String = Err.Description
            Return "ERRO: Atualizando Serviço: " & Mid(vErro, 1, 100)
        Finally
            ' Runs on success and failure alike; both connections are closed even though only one
            ' was opened, and closing one that was never opened is harmless for these providers.
            MyConn2.Close()
            Cn.Close()
        End Try


    End Function
    ''' <summary>
    ''' Returns the trimmed expiracao value of the service with the given code, "" when the code is
    ''' empty, not numeric or not found, and "ERRO: " plus up to 100 characters of the message on
    ''' failure.
    ''' </summary>
    Public Function Retornaempresaservico(codigoservico As String, tipobase As Integer, strConexao As String) As String
        Dim Cn As SqlConnection
        Dim Cmd As SqlCommand
        Dim TB As New DataTable
        Dim DS As New DataSet
        Cn = New SqlConnection(strConexao)
        Cmd = New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As MySqlConnection
        Dim MyCommand2 As MySqlCommand
        MyConn2 = New MySqlConnection(strConexao)
        MyCommand2 = New MySqlCommand(strInstrucao, MyConn2)
        ' These checks run before any query, so no connection is opened for empty or non-numeric
        ' input; IsNumeric sees the trimmed text, so " 12 " passes while the untrimmed value is
        ' still what gets sent.
        If codigoservico = "" Then Return ""
        If Not IsNumeric(codigoservico.Trim) Then Return ""
        Try
            strInstrucao = "SELECT expiracao FROM servicos where codigo = @codigo"
            ' The parameter is added to both commands before the provider is chosen, so whichever
            ' branch runs already has @codigo bound.
            MyCommand2.Parameters.AddWithValue("@codigo", codigoservico)
            Cmd.Parameters.AddWithValue("@codigo", codigoservico)
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                ' Open normally throws rather than leaving the connection closed; if it were still
                ' closed, the method would return the text "False" instead of a date value.
                If MyConn2.State = ConnectionState.Closed Then Return CStr(False)
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            ' The adapter fills DS.Tables(0) even when nothing matches, so a missing service is
            ' detected by a row count of zero rather than by a missing table.
            If TB.Rows.Count() = 0 Then Return ""
            ' The loop returns on its first row, so when several rows share the code only the
            ' first one read is used.
            For Each row As DataRow In TB.Rows
                Return row("expiracao").ToString.Trim()
            Next
            Return ""
        Catch ex As Exception
            Return "ERRO: " & Mid(Err.Description, 1, 100)
        End Try

    End Function
    ''' <summary>
    ''' Returns a DataTable with the codigo and nome columns of every service in the order the
    ''' database yields, or Nothing on any error, so callers must test for Nothing before reading
    ''' rows.
    ''' </summary>
    Public Function Consultarservicos(tipobase As Integer, strConexao As String) As DataTable
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As New MySqlConnection(strConexao)
        Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
        Dim TB As New DataTable
        Dim DS As New DataSet
        Try
            strInstrucao = "SELECT codigo, nome FROM servicos"
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            Return TB
        Catch ex As Exception
            Dim vErro As String = Err.Description
            ' The message captured just above is not returned; the caller only learns that
            ' something failed because the table is Nothing.
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes the service with the given codigo, returning True when the statement runs and False
    ''' when any exception is raised.
    ''' </summary>
    Public Function Excluirservico(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As New MySqlConnection(strConexao)
        Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
        ' The statement is assigned outside the Try, but nothing here can throw; connection
        ' failures happen later inside the Try and become False.
        strInstrucao = "DELETE FROM servicos WHERE codigo = @codigo"
        Try

            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyCommand2.Parameters.AddWithValue("@codigo", codigo)
                MyConn2.Open()
                MyCommand2.ExecuteNonQuery()
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cmd.Parameters.AddWithValue("@codigo", codigo)
                Cn.Open()
                Cmd.ExecuteNonQuery()
                Cn.Close()
            End If

            ' True does not mean a row was removed: a codigo that matches nothing still runs
            ' without error and returns True.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Inserts one service row from servicos and returns "1" when the statement runs, or "ERRO: Não
    ''' foi possível SALVAR Serviço! " plus up to 100 characters of the message on failure, for
    ''' example on a duplicate key.
    ''' </summary>
    Public Function Gravarservico(servicos As servicosObj, tipobase As Integer, strConexao As String) As String
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As New MySqlConnection(strConexao)
        Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
        Try
            ' No column list is given, so the 22 values are matched to the table's columns by
            ' position: the table must have exactly these columns in exactly this order, and a
            ' column added to servicos needs a placeholder inserted at its matching position here.
            strInstrucao = "INSERT INTO servicos " _
                    + "VALUES(@codigo, " _
                            + " @datacadastro, " _
                            + "@nome , " _
                            + "@valor,  " _
                            + "  @codigodebarras, " _
                            + "@descricao,  " _
                            + "@ativo,  " _
                            + "@tributacao,  " _
                            + "@aliquota, " _
                            + "@iat, " _
                            + "@ippt, " _
                            + "@tipoitem, " _
                            + "@codserv, " _
                            + "@codex, " _
                            + "@mercosul, " _
                            + "@genero, " _
                            + "@obs, " _
                            + "@tipopagamento, " _
                            + "@proposta, " _
                            + "@contrato, " _
                            + "@acesso, " _
                            + "@site )"
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                ' codigo is not generated here; the value the caller placed in servicos.codigo is
                ' inserted as given, so an unused code must be chosen beforehand.
                MyCommand2.Parameters.AddWithValue("@codigo", servicos.codigo)
                MyCommand2.Parameters.AddWithValue("@datacadastro", servicos.datacadastro)
                MyCommand2.Parameters.AddWithValue("@nome", servicos.nome)
                MyCommand2.Parameters.AddWithValue("@valor", servicos.valor)
                MyCommand2.Parameters.AddWithValue("@codigodebarras", servicos.codigodebarras)
                MyCommand2.Parameters.AddWithValue("@descricao", servicos.descricao)
                MyCommand2.Parameters.AddWithValue("@ativo", servicos.ativo)
                MyCommand2.Parameters.AddWithValue("@tributacao", servicos.tributacao)
                MyCommand2.Parameters.AddWithValue("@aliquota", servicos.aliquota)
                MyCommand2.Parameters.AddWithValue("@iat", servicos.iat)
                MyCommand2.Parameters.AddWithValue("@ippt", servicos.ippt)
                MyCommand2.Parameters.AddWithValue("@tipoitem", servicos.tipoitem)
                MyCommand2.Parameters.AddWithValue("@codserv", servicos.codserv)
                MyCommand2.Parameters.AddWithValue("@codex", servicos.codex)
                MyCommand2.Parameters.AddWithValue("@mercosul", servicos.mercosul)
                MyCommand2.Parameters.AddWithValue("@genero", servicos.genero)
                MyCommand2.Parameters.AddWithValue("@obs", servicos.obs)
                MyCommand2.Parameters.AddWithValue("@tipopagamento", servicos.tipopagamento)
                MyCommand2.Parameters.AddWithValue("@proposta", servicos.proposta)
                MyCommand2.Parameters.AddWithValue("@contrato", servicos.contrato)
                MyCommand2.Parameters.AddWithValue("@acesso", servicos.acesso)
                MyCommand2.Parameters.AddWithValue("@site", servicos.site)
                MyConn2.Open()
                MyCommand2.ExecuteNonQuery()

                MyConn2.Close()
                Return "1"
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn

                Cmd.Parameters.AddWithValue("@codigo", servicos.codigo)
                Cmd.Parameters.AddWithValue("@datacadastro", servicos.datacadastro)
                Cmd.Parameters.AddWithValue("@nome", servicos.nome)
                Cmd.Parameters.AddWithValue("@valor", servicos.valor)
                Cmd.Parameters.AddWithValue("@codigodebarras", servicos.codigodebarras)
                Cmd.Parameters.AddWithValue("@descricao", servicos.descricao)
                Cmd.Parameters.AddWithValue("@ativo", servicos.ativo)
                Cmd.Parameters.AddWithValue("@tributacao", servicos.tributacao)
                Cmd.Parameters.AddWithValue("@aliquota", servicos.aliquota)
                Cmd.Parameters.AddWithValue("@iat", servicos.iat)
                Cmd.Parameters.AddWithValue("@ippt", servicos.ippt)
                Cmd.Parameters.AddWithValue("@tipoitem", servicos.tipoitem)
                Cmd.Parameters.AddWithValue("@codserv", servicos.codserv)
                Cmd.Parameters.AddWithValue("@codex", servicos.codex)
                Cmd.Parameters.AddWithValue("@mercosul", servicos.mercosul)
                Cmd.Parameters.AddWithValue("@genero", servicos.genero)
                Cmd.Parameters.AddWithValue("@obs", servicos.obs)
                Cmd.Parameters.AddWithValue("@tipopagamento", servicos.tipopagamento)
                Cmd.Parameters.AddWithValue("@proposta", servicos.proposta)
                Cmd.Parameters.AddWithValue("@contrato", servicos.contrato)
                Cmd.Parameters.AddWithValue("@acesso", servicos.acesso)
                Cmd.Parameters.AddWithValue("@site", servicos.site)
                Cn.Open()
                Cmd.ExecuteNonQuery()

                Cn.Close()
                Return "1"
            End If
        Catch ex As Exception
            Dim vErro As String = Err.Description
            Return "ERRO: Não foi possível SALVAR Serviço! " & Mid(Err.Description, 1, 100)
        Finally
            MyConn2.Close()
            Cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reports whether a service with the given code exists: "1" when at least one row matches, "0"
    ''' when none does, and "ERRO: " plus up to 100 characters of the message on failure.
    ''' </summary>
    Public Function verificasecodigoservicosexiste(codigoservico As String, tipobase As Integer, strConexao As String) As String
        Dim TB As New DataTable
        Dim DS As New DataSet
        Dim Cn As SqlConnection
        Dim Cmd As SqlCommand
        Cn = New SqlConnection(strConexao)
        Cmd = New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As MySqlConnection
        Dim MyCommand2 As MySqlCommand
        MyConn2 = New MySqlConnection(strConexao)
        MyCommand2 = New MySqlCommand(strInstrucao, MyConn2)
        Try
            strInstrucao = "SELECT * FROM servicos where codigo = @codigo"
            ' If(codigoservico, "") turns a Nothing argument into an empty string, so the query
            ' still runs with a bound parameter and simply finds no matching row instead of
            ' failing on a null value.
            MyCommand2.Parameters.AddWithValue("@codigo", If(codigoservico, ""))
            Cmd.Parameters.AddWithValue("@codigo", If(codigoservico, ""))
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            ' All columns are fetched, but only the row count decides the answer; two matching
            ' rows still return "1".
            If TB.Rows.Count() = 0 Then
                Return "0"
            Else
                Return "1"
            End If

        Catch ex As Exception
            Dim vErro As String = Err.Description
            Return "ERRO: " & Mid(vErro, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Returns the services as one flat list of strings: a single service when codigoservico is a
    ''' numeric code or barcode, otherwise all services, optionally only the active ones; errors
    ''' give the three-entry ERRO list.
    ''' </summary>
    Public Function Retornadadosservicos(codigoservico As String, tipobase As Integer, strConexao As String, buscaporbarras As Boolean, somenteativos As Boolean) As List(Of String)
        Try
            Dim Cn As New SqlConnection(strConexao)
            Dim Cmd As New SqlCommand(strInstrucao, Cn)
            Dim MyConn2 As New MySqlConnection(strConexao)
            Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
            Dim TB As New DataTable
            Dim DS As New DataSet

            ' Both tests must pass to filter: an empty, Nothing or non-numeric argument falls to
            ' the full-table branch, and so does a barcode containing letters when buscaporbarras
            ' is True.
            If codigoservico <> "" And IsNumeric(codigoservico) Then
                If buscaporbarras = False Then
                    strInstrucao = "SELECT * FROM servicos where codigo = @codigo "
                Else
                    ' The same @codigo parameter holds the barcode text in this branch, so one
                    ' parameter name serves both search modes.
                    strInstrucao = "SELECT * FROM servicos where codigodebarras = @codigo "
                End If
                If somenteativos = True Then
                    ' Appended after the WHERE clause, so the statement becomes, for example,
                    ' "SELECT * FROM servicos where codigo = @codigo  AND ativo <> '0'".
                    strInstrucao = strInstrucao & " AND ativo <> '0'"
                End If
                MyCommand2.Parameters.AddWithValue("@codigo", codigoservico)
                Cmd.Parameters.AddWithValue("@codigo", codigoservico)
            Else
                ' No parameter is added here because this statement has none; the list is sorted
                ' by nome only when somenteativos is True, otherwise rows come in the database's
                ' order.
                strInstrucao = "SELECT * FROM servicos"
                If somenteativos = True Then
                    strInstrucao = strInstrucao & " WHERE ativo <> '0' ORDER BY nome"
                End If
            End If

            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If


            ' Each row adds 22 entries in this order, so field k of row r sits at index r*22 + k;
            ' for example, the nome of the second row (r = 1, k = 2) is at index 24, and no rows
            ' give an empty list.
            Dim listaservico As New List(Of String)
            For Each row As DataRow In TB.Rows
                listaservico.Add(row("codigo").ToString) 'codigo do servico
                listaservico.Add(row("datacadastro").ToString) 'data cadastro
                listaservico.Add(row("nome").ToString)  'nome do servico
                listaservico.Add(row("valor").ToString)  'valor do servico
                listaservico.Add(row("codigodebarras").ToString)   'codigodebarras
                ' Only the exact text "0" maps to "0"; any other value, such as "1", "-1", "True"
                ' or the empty text of a null column, becomes "1".
                If row("ativo").ToString <> "0" Then
                    listaservico.Add("1")  'ativo
                Else
                    listaservico.Add("0") 'desativo
                End If
                listaservico.Add(row("codserv").ToString) 'codigo fiscal nativo
                listaservico.Add(row("codex").ToString) 'codigo externo
                listaservico.Add(row("mercosul").ToString) 'Mercosul
                listaservico.Add(row("genero").ToString) 'Genero
                listaservico.Add(row("obs").ToString)  'obs
                listaservico.Add(row("tipopagamento").ToString)  'Condicao de pagamento
                listaservico.Add(row("proposta").ToString)  'Proposta
                listaservico.Add(row("contrato").ToString)  'Contrato
                listaservico.Add(row("descricao").ToString)  'Descricao
                listaservico.Add(row("acesso").ToString)  'Acesso
                listaservico.Add(row("site").ToString)  'Site
                listaservico.Add(row("tributacao").ToString)
                listaservico.Add(row("aliquota").ToString)
                listaservico.Add(row("iat").ToString)
                listaservico.Add(row("ippt").ToString)
                listaservico.Add(row("tipoitem").ToString)
            Next
            Return listaservico
        Catch ex As Exception
            ' On failure the list holds three entries, "ERRO", the message and the error number
            ' converted to text, so a caller can test the first entry before reading fields.
            Dim listaservico As New List(Of String)
            listaservico.Add("ERRO")
            listaservico.Add(Err.Description)
            listaservico.Add(Err.Number)
            Return listaservico
        End Try


    End Function

    ''' <summary>
    ''' Returns codigo and nome pairs for every service, sorted by nome, in a flat list; errors give
    ''' the three-entry ERRO list.
    ''' </summary>
    Public Function Retornanomeecodigoservicos(tipobase As Integer, strConexao As String, buscaporbarras As Boolean, somenteativos As Boolean) As List(Of String)
        Try
            Dim Cn As New SqlConnection(strConexao)
            Dim Cmd As New SqlCommand(strInstrucao, Cn)
            Dim MyConn2 As New MySqlConnection(strConexao)
            Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
            Dim TB As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT codigo, nome FROM servicos ORDER BY nome"
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If


            ' Entries alternate code and name, so pair i is at indexes 2i and 2i+1; three services
            ' produce six entries, and an empty table produces an empty list.
            Dim listaservico As New List(Of String)
            For Each row As DataRow In TB.Rows
                listaservico.Add(row("codigo").ToString) 'codigo do servico
                listaservico.Add(row("nome").ToString)  'nome do servico
            Next
            Return listaservico
        Catch ex As Exception
            Dim listaservico As New List(Of String)
            listaservico.Add("ERRO")
            listaservico.Add(Err.Description)
            listaservico.Add(Err.Number)
            Return listaservico
        End Try


    End Function
    ''' <summary>
    ''' Returns six fields for each active service in a flat list, Nothing when there are no active
    ''' services, and the three-entry ERRO list on failure.
    ''' </summary>
    Public Function Retornadadostodososservicosativos(tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim Cn As New SqlConnection(strConexao)
            Dim Cmd As New SqlCommand(strInstrucao, Cn)
            Dim MyConn2 As New MySqlConnection(strConexao)
            Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
            Dim TB As New DataTable
            Dim DS As New DataSet
            ' Unlike the other readers, this filter compares ativo with the number 0 rather than
            ' the text '0'.
            strInstrucao = "SELECT * FROM servicos WHERE ativo <> 0"
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If

            Dim listaservicos As New List(Of String)

            Dim count As Integer = TB.Rows.Count
            ' An empty result gives Nothing rather than an empty list, so callers must test for
            ' Nothing as well as for the ERRO marker.
            If count = 0 Then Return Nothing

            ' Six entries per row, so for row r the codigo is at r*6 and the acesso value at r*6 +
            ' 5.
            For Each row As DataRow In TB.Rows
                listaservicos.Add(row("codigo").ToString)
                listaservicos.Add(row("nome").ToString)
                listaservicos.Add(row("valor").ToString)
                listaservicos.Add(row("tipoitem").ToString)
                listaservicos.Add(row("codex").ToString)
                listaservicos.Add(row("acesso").ToString)
            Next
            Return listaservicos
        Catch ex As Exception
            Dim listaservico As New List(Of String)
            listaservico.Add("ERRO")
            listaservico.Add(Err.Description)
            listaservico.Add(Err.Number)
            Return listaservico
        End Try

    End Function

    ''' <summary>
    ''' No Catch here, so connection and query errors reach the caller as exceptions. Each row adds
    ''' three entries, with nome first: nome, codigo, codigodebarras.
    ''' </summary>
    Public Function Localizarservicos(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String) As List(Of String)
        Dim objservicos As New Dadosservicos
        Dim DS As New DataSet
        Dim TB As New DataTable
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As New MySqlConnection(strConexao)
        Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
        Dim listaservicos As New List(Of String)
        ' If(strbusca, "") replaces a Nothing search text with an empty string for the exact-match
        ' cases; the name search builds its pattern from strbusca directly.
        Dim valorbusca As String = If(strbusca, "")
        ' Only tipobusca values 0, 1, 2 and 4 choose a statement; any other value leaves
        ' strInstrucao holding the text from the previous call on this instance, and that text is
        ' what the command runs.
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT * FROM servicos where nome like @busca"
                ' Wraps the text for a contains-match, so "cab" becomes "%cab%"; an empty or
                ' Nothing text gives "%%", which matches every name.
                valorbusca = "%" & strbusca & "%"
            Case 1
                ' A non-numeric code returns a two-entry error list without touching the database;
                ' the list has no error number, unlike the three-entry ERRO lists elsewhere.
                If Not IsNumeric(strbusca) Then
                    listaservicos.Add("ERRO")
                    listaservicos.Add("Busca por Código deve ser Numérica")
                    Return listaservicos
                Else
                    strInstrucao = "SELECT * FROM servicos where codigo = @busca"
                End If
            Case 2
                strInstrucao = "SELECT * FROM servicos where codigodebarras = @busca"     'Busca por código de barras
            Case 4
                strInstrucao = "SELECT * FROM servicos where codex = @busca"        'Busca por código Externo
        End Select
        ' Added to both commands before the provider is chosen, so whichever command runs has
        ' @busca bound to the same value.
        MyCommand2.Parameters.AddWithValue("@busca", valorbusca)
        Cmd.Parameters.AddWithValue("@busca", valorbusca)


        Try
        If tipobase = "2" Then
            MyCommand2.CommandText = strInstrucao
            MyCommand2.Connection = MyConn2
            MyConn2.Open()
            Dim DT As New MySqlDataAdapter(MyCommand2)
            DT.Fill(DS)
            TB = DS.Tables(0)
            MyConn2.Close()
        Else
            Cmd.CommandText = strInstrucao
            Cmd.Connection = Cn
            Cn.Open()
            Dim DT As New SqlDataAdapter(Cmd)
            DT.Fill(DS)
            TB = DS.Tables(0)
            Cn.Close()
        End If
        Finally
            ' The rows are already held in the disconnected DataTable, so closing both connections
            ' here does not affect the loop below that reads TB.
            MyConn2.Close()
            Cn.Close()
        End Try

        ' Runs after the connections are closed; when nothing matches, TB has no rows and an empty
        ' list is returned.
        For Each row As DataRow In TB.Rows
            listaservicos.Add(row("nome").ToString)
            listaservicos.Add(row("codigo").ToString)
            listaservicos.Add(row("codigodebarras").ToString)
        Next

        Return listaservicos
    End Function
    ''' <summary>
    ''' Returns codigo and permite pairs from the acessos table for one service code, Nothing when
    ''' the service has no entries, and the three-entry ERRO list on failure.
    ''' </summary>
    Public Function Retornalistapermissoesdoservico(codigoservico As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim Cn As New SqlConnection(strConexao)
            Dim Cmd As New SqlCommand(strInstrucao, Cn)
            Dim MyConn2 As New MySqlConnection(strConexao)
            Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
            Dim TB As New DataTable
            Dim DS As New DataSet
            ' Queries acessos, not servicos, matching its codigoservico column; a Nothing argument
            ' is sent as an empty string and so finds no rows.
            strInstrucao = "SELECT codigo,  permite FROM acessos WHERE codigoservico = @codigoservico"
            MyCommand2.Parameters.AddWithValue("@codigoservico", If(codigoservico, ""))
            Cmd.Parameters.AddWithValue("@codigoservico", If(codigoservico, ""))
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            ' No rows give Nothing, not an empty list, so callers must check for Nothing before
            ' iterating.
            If TB.Rows.Count = 0 Then Return Nothing
            ' Entries alternate entry code and permite value, so pair i is at indexes 2i and 2i+1.
            Dim listapermissoes As New List(Of String)
            For Each row As DataRow In TB.Rows
                listapermissoes.Add(row("codigo").ToString)
                listapermissoes.Add(row("permite").ToString)
            Next
            Return listapermissoes
        Catch ex As Exception
            Dim listaservico As New List(Of String)
            listaservico.Add("ERRO")
            listaservico.Add(Err.Description)
            listaservico.Add(Err.Number)
            Return listaservico
        End Try

    End Function
    ''' <summary>
    ''' Returns every service code formatted to at least eight digits; an empty table gives a
    ''' one-entry list holding "NAOENCONTRADO", and an error gives a one-entry list instead of the
    ''' three-entry form.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosservicos(tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim Cn As New SqlConnection(strConexao)
            Dim Cmd As New SqlCommand(strInstrucao, Cn)
            Dim MyConn2 As New MySqlConnection(strConexao)
            Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
            Dim TB As New DataTable
            Dim DS As New DataSet
            strInstrucao = "SELECT codigo FROM servicos"
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            ' The "NAOENCONTRADO" marker lets callers tell an empty table from an error, since
            ' both results are single-entry lists.
            If TB.Rows.Count() = 0 Then
                Dim listaservico As New List(Of String)
                listaservico.Add("NAOENCONTRADO")
                Return listaservico
            End If
            Dim listacodigosservico As New List(Of String)
            For Each row As DataRow In TB.Rows
                Dim CodigoServico As String = row("codigo").ToString
                ' Int converts the code text to a whole number and Format pads it on the left, so
                ' "42" becomes "00000042", while 123456789 keeps all nine digits because padding
                ' never truncates.
                listacodigosservico.Add(Format(Int(CodigoServico), "0000000#"))
            Next
            Return listacodigosservico
        Catch ex As Exception
            Dim listaerro As New List(Of String)
            ' The number and message are joined into one entry, for example "ERRO5 - message", so
            ' callers must test whether the first entry starts with "ERRO" rather than equals it.
            listaerro.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return listaerro
        End Try

    End Function

    ''' <summary>
    ''' Returns the largest codigo in servicos, 0 when the table is empty, and -1 when the query
    ''' fails.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoservicos(tipobase As Integer, strConexao As String) As Integer
        Dim TB As New DataTable
        Dim DS As New DataSet
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(strInstrucao, Cn)
        Dim MyConn2 As New MySqlConnection(strConexao)
        Dim MyCommand2 As New MySqlCommand(strInstrucao, MyConn2)
        Try
            ' An aggregate without GROUP BY returns exactly one row even on an empty table, with a
            ' null value in that case.
            strInstrucao = "SELECT max(codigo) FROM servicos"
            If tipobase = "2" Then
                MyCommand2.CommandText = strInstrucao
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = strInstrucao
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            For Each row As DataRow In TB.Rows
                Dim codigo As String = row(0).ToString
                ' A null max reads as an empty string, so an empty table returns 0 rather than -1.
                If codigo = "" Then Return 0
                Return Convert.ToInt32(row(0).ToString)
            Next

            'se o valor não foi encontrado, retorna "-1"
            Return "-1"
        Catch ex As Exception
            Dim strerro As String = Err.Description & " " & Err.Number
            ' Any failure, including a code too large for Convert.ToInt32, returns -1 and the
            ' captured message is dropped.
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Returns the active services whose name contains textoservico as a flat list of 44 fields per
    ''' row, or the three-entry ERRO list on failure.
    ''' </summary>
    Public Function Retornadadosservicosviatexto(textoservico As String, tipobase As Integer, strConexao As String) As List(Of String)
        ' Uses its own local statement instead of strInstrucao, so this method neither reads nor
        ' changes the text shared by the other methods.
        Dim instrucaoSQL As String = "SELECT * FROM servicos WHERE nome LIKE @texto AND ativo <>  '0'"

        Try
            Dim Cn As New SqlConnection(strConexao)
            Dim Cmd As New SqlCommand(instrucaoSQL, Cn)
            Dim MyConn2 As New MySqlConnection(strConexao)
            Dim MyCommand2 As New MySqlCommand(instrucaoSQL, MyConn2)
            Dim TB As New DataTable
            Dim DS As New DataSet
            ' Builds the contains pattern, so "lav" becomes "%lav%"; a Nothing textoservico gives
            ' "%%", which returns every active service.
            Cmd.Parameters.AddWithValue("@texto", "%" & textoservico & "%")
            MyCommand2.Parameters.AddWithValue("@texto", "%" & textoservico & "%")

            If tipobase = "2" Then
                MyCommand2.CommandText = instrucaoSQL
                MyCommand2.Connection = MyConn2
                MyConn2.Open()
                Dim DT As New MySqlDataAdapter(MyCommand2)
                DT.Fill(DS)
                TB = DS.Tables(0)
                MyConn2.Close()
            Else
                Cmd.CommandText = instrucaoSQL
                Cmd.Connection = Cn
                Cn.Open()
                Dim DT As New SqlDataAdapter(Cmd)
                DT.Fill(DS)
                TB = DS.Tables(0)
                Cn.Close()
            End If
            ' Each row adds 44 entries, so field k of row r is at index r*44 + k; these include
            ' columns beyond the 22 of servicosObj, and if any named column is absent from the
            ' result the row indexer throws and the ERRO list is returned.
            Dim listadecarros As New List(Of String)
            Dim ativo As String
            For Each row As DataRow In TB.Rows
                listadecarros.Add(row("codigo").ToString) 'codigo do servico
                listadecarros.Add(row("datacadastro").ToString) 'data cadastro
                listadecarros.Add(row("nome").ToString)  'nome do servico
                listadecarros.Add(row("valor").ToString)  'valor do servico
                listadecarros.Add(row("codigodebarras").ToString)   'codigodebarras
                ativo = row("ativo").ToString
                ' This flag test accepts "True", "1" or "-1" as active and maps everything else,
                ' including empty text, to "0"; the same test is used for gerapedido,
                ' solicitatamanho and vendeonline.
                If ativo = "True" Or ativo = "1" Or ativo = "-1" Then
                    listadecarros.Add("1")  'ativo
                Else
                    listadecarros.Add("0") 'desativo
                End If
                listadecarros.Add(row("tributacao").ToString)   'tributacao
                listadecarros.Add(row("aliquota").ToString)
                listadecarros.Add(row("iat").ToString)
                listadecarros.Add(row("ippt").ToString)
                listadecarros.Add(row("tipoitem").ToString)
                listadecarros.Add(row("codserv").ToString) 'codigo fiscal nativo
                listadecarros.Add(row("codex").ToString) 'codigo externo
                listadecarros.Add(row("mercosul").ToString) 'Mercosul
                listadecarros.Add(row("genero").ToString) 'Genero
                listadecarros.Add(row("situacao").ToString) 'situacao servico
                listadecarros.Add(row("cfopdentro").ToString)
                listadecarros.Add(row("cfopfora").ToString)
                listadecarros.Add(row("unidademedida").ToString) 'Unidade
                listadecarros.Add(row("codfornecedor").ToString) 'Codigo Fornecedor
                listadecarros.Add(row("qtdminima").ToString) 'quatidade minima
                ativo = row("gerapedido").ToString
                If ativo = "True" Or ativo = "1" Or ativo = "-1" Then
                    listadecarros.Add("1")  'ativo
                Else
                    listadecarros.Add("0") 'desativo
                End If
                listadecarros.Add(row("qtdpedido").ToString) 'quantidade
                listadecarros.Add(row("setor").ToString) 'Setor
                listadecarros.Add(row("area").ToString)
                ativo = row("solicitatamanho").ToString
                If ativo = "True" Or ativo = "1" Or ativo = "-1" Then
                    listadecarros.Add("1")  'ativo
                Else
                    listadecarros.Add("0") 'desativo
                End If
                listadecarros.Add(row("valorcusto").ToString)
                listadecarros.Add(row("fabricante").ToString)
                listadecarros.Add(row("modelo").ToString)
                listadecarros.Add(row("margemlucro").ToString)
                listadecarros.Add(row("cor").ToString)
                listadecarros.Add(row("garantia").ToString)
                listadecarros.Add(row("ipi").ToString)
                listadecarros.Add(row("tributavel").ToString)
                listadecarros.Add(row("tabelaA").ToString)
                listadecarros.Add(row("obs").ToString)
                Dim origem As String = row("origem").ToString
                ' An empty origem is replaced by 0, which Visual Basic converts to the text "0",
                ' so that position never holds an empty string.
                If origem = "" Then origem = 0
                listadecarros.Add(origem)
                ativo = row("vendeonline").ToString
                If ativo = "True" Or ativo = "1" Or ativo = "-1" Then
                    listadecarros.Add("1")  'ativo
                Else
                    listadecarros.Add("0") 'desativo
                End If
                listadecarros.Add(row("peso").ToString)
                listadecarros.Add(row("comprimento").ToString)
                listadecarros.Add(row("largura").ToString)
                listadecarros.Add(row("altura").ToString)
                listadecarros.Add(row("codexterno").ToString)
                listadecarros.Add(row("CEST").ToString)
            Next

            Return listadecarros

        Catch ex As Exception
            ' The error number is added to a List(Of String), so it is converted to text, giving
            ' three string entries.
            Dim listaservico As New List(Of String)
            listaservico.Add("ERRO")
            listaservico.Add(Err.Description)
            listaservico.Add(Err.Number)
            Return listaservico
        End Try
    End Function


End Class
