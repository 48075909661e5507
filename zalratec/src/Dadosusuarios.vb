Imports MySqlConnector
Imports System.Data.SqlClient

''' <summary>
''' Data access for the usuarios and acessos tables, written once for two providers: every method
''' takes a tipobase and a connection string, sends the work through MySqlConnector when tipobase is
''' 2, and through System.Data.SqlClient for any other value. No connection is kept between calls;
''' each call opens and closes its own connection.
''' </summary>
Public Class Dadosusuarios

    ''' <summary>
    ''' In-memory row of the usuarios table. The field order matches the positional INSERT in
    ''' Gravarusuario, so adding or moving a field here also means changing that statement.
    ''' </summary>
    Public Class usuariosObj
        Public codigo As Integer
        Public datacadastro As String
        Public nome As String
        Public cpf As String
        Public codexterno As String
        Public nascimento As String
        Public ativo As Boolean
        Public expiracao As String
        ''' <summary>
        ''' Holds whatever text the caller puts in it: Gravarusuario stores it unchanged, while
        ''' AlteraSenhaUsuario builds its own value through Criptografia.Crypto.Encrypt instead of
        ''' reading this field.
        ''' </summary>
        Public pass As String

        Public Sub New()
            Me.codigo = 0
            Me.datacadastro = String.Empty
            Me.nome = String.Empty
            Me.cpf = String.Empty
            Me.codexterno = String.Empty
            Me.nascimento = String.Empty
            ' A new user starts active, so a caller that never sets ativo inserts an active user
            ' (Gravarusuario turns True into 1).
            Me.ativo = True
            Me.expiracao = String.Empty
            Me.pass = String.Empty
        End Sub

    End Class


    ''' <summary>
    ''' In-memory row of the acessos table: a permission code, the user it belongs to, and whether
    ''' it is granted. New instances default to not granted.
    ''' </summary>
    Public Class acessosObj
        Public codigo As Integer
        ''' <summary>
        ''' Kept as a String even though usuariosObj.codigo is an Integer; it is bound as a text
        ''' parameter in Gravaracesso, AlteraPermissaodousuario and Excluiracessos.
        ''' </summary>
        Public codigousuario As String
        Public permite As Boolean

        Public Sub New()
            Me.codigo = 0
            Me.codigousuario = String.Empty
            Me.permite = False
        End Sub

    End Class

    ''' <summary>
    ''' Shared scratch field for SQL text. Most methods build their commands from its current value
    ''' (the previous call's SQL), then overwrite it and set CommandText before running, so after
    ''' any call it holds the last statement used.
    ''' </summary>
    Public strInstrucao As String

    Public Sub New()
        strInstrucao = String.Empty
    End Sub


    ''' <summary>
    ''' Updates every column of one usuarios row except pass, matched by usuarios.codigo. Returns
    ''' "1" when the statement runs without an exception, even if no row has that codigo, or an
    ''' "ERRO: ..." text otherwise.
    ''' </summary>
    Public Function Atualizarusuario(ByVal usuarios As usuariosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        ' Both provider objects are created from the same connection string, but only the pair
        ' chosen by tipobase is opened; the other is just disposed in Finally.
        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try


            Dim ativo As Integer = 0
            If usuarios.ativo = True Then
                ativo = 0
            Else
                ativo = 1
            End If

            ' Named parameters are bound by name, so the order of the AddWithValue calls below
            ' does not need to follow the order in this text.
            strInstrucao = "UPDATE usuarios SET datacadastro = @datacadastro , " &
                "nome = @nome , " &
                "cpf = @cpf, " &
                " codexterno = @codexterno, " &
                "  nascimento = @nascimento ," &
                "ativo = @ativo, " &
                "  expiracao = @expiracao " &
                " Where codigo = @codigo"

            ' tipobase is an Integer compared with the string "2"; Visual Basic converts the
            ' operands, so the value 2 selects the MySQL branch.
            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao

                MyComando.Parameters.AddWithValue("@codigo", usuarios.codigo)
                MyComando.Parameters.AddWithValue("@datacadastro", usuarios.datacadastro)
                MyComando.Parameters.AddWithValue("@nome", usuarios.nome)
                MyComando.Parameters.AddWithValue("@cpf", usuarios.cpf)
                MyComando.Parameters.AddWithValue("@codexterno", usuarios.codexterno)
                MyComando.Parameters.AddWithValue("@nascimento", usuarios.nascimento)
                MyComando.Parameters.AddWithValue("@ativo", usuarios.ativo)
                MyComando.Parameters.AddWithValue("@expiracao", usuarios.expiracao)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

                ' Returning inside Try still runs Finally, so both connections are disposed before
                ' the caller gets "1".
                Return "1"

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao

                MMComando.Parameters.AddWithValue("@codigo", usuarios.codigo)
                MMComando.Parameters.AddWithValue("@datacadastro", usuarios.datacadastro)
                MMComando.Parameters.AddWithValue("@nome", usuarios.nome)
                MMComando.Parameters.AddWithValue("@cpf", usuarios.cpf)
                MMComando.Parameters.AddWithValue("@codexterno", usuarios.codexterno)
                MMComando.Parameters.AddWithValue("@nascimento", usuarios.nascimento)
                MMComando.Parameters.AddWithValue("@ativo", usuarios.ativo)
                MMComando.Parameters.AddWithValue("@expiracao", usuarios.expiracao)

                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

                Return "1"

            End If

        Catch ex As Exception
            Dim mensagem As String = Err.Description

            ' Mid keeps at most the first 100 characters of the error text, so the whole returned
            ' string is the fixed prefix plus up to 100 characters.
            Return "ERRO: Atualizando Usuário: " & Mid(mensagem, 1, 100)
        Finally
            ' Dispose also closes a connection left open when ExecuteNonQuery threw before the
            ' Close call.
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Replaces the pass column of one user with the result of Criptografia.Crypto.Encrypt on the
    ''' new password. Returns "1" or an "ERRO: ..." text, like Atualizarusuario.
    ''' </summary>
    Public Function AlteraSenhaUsuario(ByVal codigousuario As String, novasenha As String, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Dim miniUsuario As New usuariosObj

        ' This conversion runs before Try, so a non-numeric codigousuario raises the conversion
        ' error to the caller instead of returning an "ERRO:" string.
        miniUsuario.codigo = CInt(codigousuario)
        miniUsuario.pass = Criptografia.Crypto.Encrypt(novasenha, "CHAVE_CRIPTOGRAFIA")

        Try

            ' Uses a local string instead of strInstrucao, so this method leaves the shared field
            ' unchanged.
            Dim instrucao As String = "UPDATE usuarios SET pass = @pass Where codigo = @codigo"

            If tipobase = "2" Then

                MyComando.CommandText = instrucao
                MyComando.Connection = MyConexao

                MyComando.Parameters.AddWithValue("@codigo", miniUsuario.codigo)
                MyComando.Parameters.AddWithValue("@pass", miniUsuario.pass)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

                Return "1"

            Else

                MMComando.CommandText = instrucao
                MMComando.Connection = MMConexao

                MMComando.Parameters.AddWithValue("@codigo", miniUsuario.codigo)
                MMComando.Parameters.AddWithValue("@pass", miniUsuario.pass)

                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

                Return "1"

            End If

        Catch ex As Exception
            Dim mensagem As String = Err.Description

            Return "ERRO: Atualizando Senha do Usuário: " & Mid(mensagem, 1, 100)
        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try


    End Function


    ''' <summary>
    ''' Looks up the expiracao column of one user and returns it trimmed, "" when the code is empty,
    ''' non-numeric or not found, and "ERRO: ..." on an exception.
    ''' </summary>
    Public Function Retornaempresausuario(ByVal codigousuario As String, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim DT As New DataTable
        Dim DS As New DataSet

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        ' Both guards return before Try, so no query is attempted for an empty or non-numeric
        ' code; for example " 12 " passes because IsNumeric is given the trimmed text.
        If codigousuario = "" Then

            Return ""

        End If

        If IsNumeric(codigousuario.Trim) = False Then

            Return ""

        End If

        Try

            ' The parameter is added to both commands before the provider is chosen; only the
            ' command that is executed uses it.
            strInstrucao = "SELECT expiracao FROM usuarios where codigo = @codigo"
            MyComando.Parameters.AddWithValue("@codigo", codigousuario)
            MMComando.Parameters.AddWithValue("@codigo", codigousuario)

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                If MyConexao.State = ConnectionState.Closed Then

                    Return False

                End If

                Dim MYDA As New MySqlDataAdapter(MyComando)

                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao

                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)

                MMDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            ' Fill always creates one result table for the SELECT, so Tables.Item(0) exists even
            ' when no row matched.
            If DT.Rows.Count = 0 Then

                Return ""

            Else

                ' Returns from inside the loop, so only the first row's expiracao is used if
                ' several rows share the code.
                For Each myrow As DataRow In DT.Rows

                    Return myrow.Item("expiracao").ToString.Trim

                Next

            End If

            Return ""

        Catch ex As Exception

            Return "ERRO: " & Mid(Err.Description, 1, 100)

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try


    End Function


    ''' <summary>
    ''' Gives the caller a DataTable with just the codigo and nome columns, or Nothing when the
    ''' query fails, so callers must check for Nothing before reading rows.
    ''' </summary>
    Public Function Consultarusuarios(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable
        '
        ' Essa função retorna a lista de Usuários Cadastrados na Tabela
        '
        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Dim DT As New DataTable
        Dim DS As New DataSet

        Try

            strInstrucao = "SELECT codigo, nome FROM usuarios"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao

                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)
                MMDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            Return DT

        Catch ex As Exception
            Dim mensagem As String = Err.Description

            Return Nothing

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Deletes the usuarios row with the given codigo. Returns True when the DELETE runs without an
    ''' exception, whether or not a row was removed, and False on any exception.
    ''' </summary>
    Public Function Excluirusuario(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean


        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try

            strInstrucao = "DELETE FROM usuarios WHERE codigo = @codigo"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyComando.Parameters.AddWithValue("@codigo", codigo)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMComando.Parameters.AddWithValue("@codigo", codigo)

                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

            End If

            Return True

        Catch ex As Exception

            Return False

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Inserts a new usuarios row from the object and returns "1" or "ERRO: Não foi possível SALVAR
    ''' usuário! ..." with up to 100 characters of the error.
    ''' </summary>
    Public Function Gravarusuario(ByVal usuarios As usuariosObj, ByVal tipobase As Integer, ByVal strConexao As String) As String

        ' The Boolean becomes an integer flag before binding: ativo True is stored as 1 and False
        ' as 0. Retornadadosusuario later reads any value other than "0" as active.
        Dim ativo As Integer = 0
        If usuarios.ativo = True Then
            ativo = 1
        Else
            ativo = 0
        End If

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try

            ' The INSERT has no column list, so the values must follow the table's column order:
            ' codigo, datacadastro, nome, cpf, codexterno, nascimento, ativo, expiracao, pass.
            strInstrucao = "INSERT INTO usuarios VALUES(@codigo,  @datacadastro, @nome , @cpf,    @codexterno,   @nascimento,@ativo,  @expiracao, @pass)"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao

                MyComando.Parameters.AddWithValue("@codigo", usuarios.codigo)
                MyComando.Parameters.AddWithValue("@datacadastro", usuarios.datacadastro)
                MyComando.Parameters.AddWithValue("@nome", usuarios.nome)
                MyComando.Parameters.AddWithValue("@cpf", usuarios.cpf)
                MyComando.Parameters.AddWithValue("@codexterno", usuarios.codexterno)
                MyComando.Parameters.AddWithValue("@nascimento", usuarios.nascimento)
                MyComando.Parameters.AddWithValue("@ativo", ativo)
                MyComando.Parameters.AddWithValue("@expiracao", usuarios.expiracao)
                ' pass is bound exactly as held in the object; no encryption happens in this
                ' method.
                MyComando.Parameters.AddWithValue("@pass", usuarios.pass)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao

                MMComando.Parameters.AddWithValue("@codigo", usuarios.codigo)
                MMComando.Parameters.AddWithValue("@datacadastro", usuarios.datacadastro)
                MMComando.Parameters.AddWithValue("@nome", usuarios.nome)
                MMComando.Parameters.AddWithValue("@cpf", usuarios.cpf)
                MMComando.Parameters.AddWithValue("@codexterno", usuarios.codexterno)
                MMComando.Parameters.AddWithValue("@nascimento", usuarios.nascimento)
                MMComando.Parameters.AddWithValue("@ativo", ativo)
                MMComando.Parameters.AddWithValue("@expiracao", usuarios.expiracao)
                MMComando.Parameters.AddWithValue("@pass", usuarios.pass)

                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

            End If
            Return "1"

        Catch ex As Exception
            Dim mensagem As String = Err.Description

            Return "ERRO: Não foi possível SALVAR usuário! " & Mid(Err.Description, 1, 100)

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns "1" when at least one usuarios row has the given code, "0" when none does, and
    ''' "ERRO: ..." when the query fails, so callers compare strings rather than Booleans.
    ''' </summary>
    Public Function verificasecodigousuariosexiste(ByVal codigousuario As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        '
        ' Essa função verifica se o código do usuário já existe em Usuários para Validação
        '
        Dim DT As New DataTable

        Dim DS As New DataSet

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try

            ' SELECT * fetches whole rows even though only the row count is used for the answer.
            strInstrucao = "SELECT * FROM usuarios where codigo = @codigo"
            MyComando.Parameters.AddWithValue("@codigo", codigousuario)
            MMComando.Parameters.AddWithValue("@codigo", codigousuario)


            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()


            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)

                MMDA.Fill(DS)


                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            If DT.Rows.Count = 0 Then

                Return "0"

            End If

            Return "1"

        Catch ex As Exception
            Dim mensagem As String = Err.Description

            Return "ERRO: " & Mid(mensagem, 1, 100)

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns users as a flat list of strings, nine entries per user: codigo, nome, datacadastro,
    ''' ativo flag, nascimento, codexterno, cpf, expiracao and password. An empty codigousuario
    ''' returns every user, one nine-entry block after another.
    ''' </summary>
    Public Function Retornadadosusuario(ByVal codigousuario As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim strVetor As New List(Of String)
        Dim senha As String = String.Empty

        ' The connections start as Nothing and are created inside Try, so Finally checks for
        ' Nothing before disposing; a failure while constructing them still reaches Catch.
        Dim MMConexao As SqlConnection = Nothing
        Dim MyConexao As MySqlConnection = Nothing

        Try

            MMConexao = New SqlConnection(strConexao)
            Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

            MyConexao = New MySqlConnection(strConexao)
            Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

            Dim DT As New DataTable
            Dim DS As New DataSet

            ' With no code there is no WHERE clause and no parameter, so the query returns the
            ' whole table.
            If codigousuario <> "" Then
                strInstrucao = "SELECT * FROM usuarios where codigo = @codigo"
                MyComando.Parameters.AddWithValue("@codigo", codigousuario)
                MMComando.Parameters.AddWithValue("@codigo", codigousuario)
            Else
                strInstrucao = "SELECT * FROM usuarios"
            End If


            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()


            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)

                MMDA.Fill(DS)


                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            strVetor = New List(Of String)

            ' When nothing matches, the list becomes "NAOENCONTRADO" followed by the requested
            ' code; the loop below adds nothing, so these two entries are the whole result.
            If DT.Rows.Count = 0 Then
                strVetor.Add("NAOENCONTRADO")
                strVetor.Add(codigousuario)
            End If

            For Each myrow As DataRow In DT.Rows

                strVetor.Add(myrow.Item("codigo").ToString)
                strVetor.Add(myrow.Item("nome").ToString)
                strVetor.Add(myrow.Item("datacadastro").ToString)

                ' Whatever the provider returns for ativo, the caller always gets "1" or "0": any
                ' text other than "0" counts as active.
                If myrow.Item("ativo").ToString <> "0" Then
                    strVetor.Add("1")
                Else
                    strVetor.Add("0")
                End If

                strVetor.Add(myrow.Item("nascimento").ToString)
                strVetor.Add(myrow.Item("codexterno").ToString)
                strVetor.Add(myrow.Item("cpf").ToString)
                ' Every slash is removed from expiracao, so a stored value such as 12/34 reaches
                ' the caller as 1234.
                strVetor.Add(myrow.Item("expiracao").ToString.Replace("/", ""))

                ' A stored pass is passed through Criptografia.Crypto.Decrypt before it goes in
                ' the list; an empty one is reported as "123".
                senha = myrow.Item("pass").ToString
                If senha <> "" Then
                    strVetor.Add(Criptografia.Crypto.Decrypt(senha, "CHAVE_CRIPTOGRAFIA"))
                Else
                    strVetor.Add("123")
                End If

            Next

            Return strVetor

        Catch ex As Exception

            ' The error result has three entries: "ERRO", the error description and the error
            ' number (converted to text when added), so callers tell it apart from data by the
            ' first entry.
            Dim strVetorx = New List(Of String)

            strVetorx.Add("ERRO")
            strVetorx.Add(Err.Description)
            strVetorx.Add(Err.Number)

            Return strVetorx

        Finally
            If MyConexao IsNot Nothing Then MyConexao.Dispose()
            If MMConexao IsNot Nothing Then MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Deletes every row of usuarios. With no Catch, any exception goes to the caller after Finally
    ''' disposes both connections.
    ''' </summary>
    Public Sub ExcluirTodososUsuarios(ByVal tipobase As Integer, ByVal strConexao As String)

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        ' Set before Try, so this assignment happens even if the DELETE later fails.
        strInstrucao = "DELETE FROM usuarios"

        Try
        If tipobase = "2" Then

            MyComando.CommandText = strInstrucao
            MyComando.Connection = MyConexao

            MyConexao.Open()
            MyComando.ExecuteNonQuery()
            MyConexao.Close()

        Else

            MMComando.CommandText = strInstrucao
            MMComando.Connection = MMConexao

            MMConexao.Open()
            MMComando.ExecuteNonQuery()
            MMConexao.Close()

        End If
        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns all users whose ativo is not '0', in the same nine-entries-per-user layout as
    ''' Retornadadosusuario, except that the ninth entry is the pass column exactly as stored.
    ''' </summary>
    Public Function Retornadadostodososusuariosativos(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim strVetor As New List(Of String)
        Dim senha As String = String.Empty

        Dim contador As Integer

        Dim MMConexao As SqlConnection = Nothing
        Dim MyConexao As MySqlConnection = Nothing

        Try

            MMConexao = New SqlConnection(strConexao)
            Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

            MyConexao = New MySqlConnection(strConexao)
            Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

            Dim DT As New DataTable
            Dim DS As New DataSet

            ' The filter compares ativo with the text '0', so both a 0 written by Gravarusuario
            ' and any nonzero value are handled by the database comparison.
            strInstrucao = "SELECT * FROM usuarios where ativo <> '0'"


            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()


            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)

                MMDA.Fill(DS)


                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            strVetor = New List(Of String)

            contador = DT.Rows.Count

            ' An empty table gives an empty list here, unlike Retornadadosusuario, which returns a
            ' "NAOENCONTRADO" entry.
            For Each myrow As DataRow In DT.Rows

                strVetor.Add(myrow.Item("codigo").ToString)
                strVetor.Add(myrow.Item("nome").ToString)
                strVetor.Add(myrow.Item("datacadastro").ToString)
                If myrow.Item("ativo").ToString <> "0" Then
                    strVetor.Add("1")
                Else
                    strVetor.Add("0")
                End If
                strVetor.Add(myrow.Item("nascimento").ToString)
                strVetor.Add(myrow.Item("codexterno").ToString)
                strVetor.Add(myrow.Item("cpf").ToString)
                strVetor.Add(myrow.Item("expiracao").ToString.Replace("/", ""))
                senha = myrow.Item("pass").ToString
                strVetor.Add(myrow.Item("pass"))

            Next

            Return strVetor

        Catch ex As Exception

            Dim strVetorx = New List(Of String)

            strVetorx.Add("ERRO")
            strVetorx.Add(Err.Description)
            strVetorx.Add(Err.Number)

            Return strVetorx

        Finally
            If MyConexao IsNot Nothing Then MyConexao.Dispose()
            If MMConexao IsNot Nothing Then MMConexao.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Searches users by name (tipobusca 0), code (1) or CPF (2), optionally only active ones, and
    ''' returns a flat list of three entries per match: nome, codigo, cpf. Validation problems
    ''' return "ERRO" plus a message.
    ''' </summary>
    Public Function Localizarusuarios(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String, ByVal somenteativos As Boolean) As List(Of String)

        Dim x As New Dadosusuarios
        Dim DS As New DataSet
        Dim DT As New DataTable

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Dim VetorResposta As New List(Of String)
        Dim valorbusca As String = strbusca

        ' Each valid case sets a SELECT that already has a WHERE clause, which is what lets the
        ' active filter below be appended with AND.
        Select Case tipobusca
            Case 0 ' Busca por nome
                strInstrucao = "SELECT * FROM usuarios where nome like @busca"
                ' Name and CPF searches match anywhere in the column: a search for ana becomes
                ' %ana% for the LIKE.
                valorbusca = "%" & strbusca & "%"
            Case 1 ' Busca por Código
                ' The code search rejects non-numeric text before any connection is opened; the
                ' two-entry "ERRO" list is returned at once.
                If IsNumeric(strbusca) = False Then
                    VetorResposta.Add("ERRO")
                    VetorResposta.Add("Busca por Código deve ser Numérica")
                    Return VetorResposta
                End If
                strInstrucao = "SELECT * FROM usuarios where codigo = @busca"
            Case 2 ' Busca por CPF
                strInstrucao = "SELECT * FROM usuarios where cpf like @busca"
                valorbusca = "%" & strbusca & "%"
            Case Else
                VetorResposta.Add("ERRO")
                VetorResposta.Add("Tipo de busca inválido")
                Return VetorResposta
        End Select

        If somenteativos = True Then
            strInstrucao = strInstrucao & " AND ativo <> '0'"
        End If

        ' Both commands get the same @busca value; only the one chosen by tipobase is run.
        MyComando.Parameters.AddWithValue("@busca", valorbusca)
        MMComando.Parameters.AddWithValue("@busca", valorbusca)

        ' There is no Catch here, so a database error goes to the caller after both connections
        ' are disposed; the result is only built when the query succeeded.
        Try
        If tipobase = "2" Then

            MyComando.CommandText = strInstrucao
            MyComando.Connection = MyConexao

            MyConexao.Open()

            Dim MYDA As New MySqlDataAdapter(MyComando)
            MYDA.Fill(DS)

            DT = DS.Tables.Item(0)

            MyConexao.Close()

        Else

            MMComando.CommandText = strInstrucao
            MMComando.Connection = MMConexao

            MMConexao.Open()

            Dim MMDA As New SqlDataAdapter(MMComando)
            MMDA.Fill(DS)

            DT = DS.Tables.Item(0)

            MMConexao.Close()

        End If
        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try


        For Each myrow As DataRow In DT.Rows

            VetorResposta.Add(myrow.Item("nome").ToString)
            VetorResposta.Add(myrow.Item("codigo").ToString)
            VetorResposta.Add(myrow.Item("cpf").ToString)

        Next

        Return VetorResposta

    End Function
    ''' <summary>
    ''' Returns the permissions of one user as pairs of entries, codigo then permite, ordered by
    ''' permission code. If none are found it returns "NAOENCONTRADO" and the user code, and on
    ''' failure "ERRO", the description and the number.
    ''' </summary>
    Public Function Retornalistapermissoesdousuario(ByVal codigousuario As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim MMConexao As SqlConnection = Nothing
        Dim MyConexao As MySqlConnection = Nothing

        Try
            MMConexao = New SqlConnection(strConexao)
            Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

            MyConexao = New MySqlConnection(strConexao)
            Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

            Dim DT As New DataTable
            Dim DS As New DataSet

            strInstrucao = "SELECT codigo,  permite FROM acessos WHERE codigousuario = @codigousuario ORDER BY codigo"
            MyComando.Parameters.AddWithValue("@codigousuario", codigousuario)
            MMComando.Parameters.AddWithValue("@codigousuario", codigousuario)

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)
                MMDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            If DT.Rows.Count = 0 Then

                Dim dadonaoencontrado As New List(Of String)

                dadonaoencontrado.Add("NAOENCONTRADO")
                dadonaoencontrado.Add(codigousuario)

                Return dadonaoencontrado

            Else

                Dim VetorResposta As New List(Of String)

                For Each myrow As DataRow In DT.Rows

                    VetorResposta.Add(myrow.Item("codigo").ToString)
                    ' permite is passed on as the provider's text for the stored value, so its
                    ' exact form depends on the column type and the provider in use.
                    VetorResposta.Add(myrow.Item("permite").ToString)

                Next

                Return VetorResposta

            End If

        Catch ex As Exception

            Dim strErro As New List(Of String)

            strErro.Add("ERRO")
            strErro.Add(Err.Description)
            strErro.Add(Err.Number)

            Return strErro

        Finally
            If MyConexao IsNot Nothing Then MyConexao.Dispose()
            If MMConexao IsNot Nothing Then MMConexao.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Sets permite on the acessos row identified by both the permission code and the user code,
    ''' and returns "1" or an "ERRO: ..." text with up to 100 characters of the error.
    ''' </summary>
    Public Function AlteraPermissaodousuario(ByVal codigousuario As String, ByVal codigopermissao As String, ByVal permite As Boolean, ByVal tipobase As Integer, ByVal strConexao As String) As String

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Dim DT As New DataTable
        Dim DS As New DataSet

        Dim miniUsuario As New acessosObj

        ' Converted before Try, so a non-numeric codigopermissao raises to the caller instead of
        ' producing an "ERRO:" string.
        miniUsuario.codigo = CInt(codigopermissao)
        miniUsuario.codigousuario = codigousuario
        miniUsuario.permite = permite

        Try

            ' Both keys are required in the WHERE clause, so the same permission code belonging to
            ' another user is left untouched.
            Dim instrucao As String = "UPDATE acessos SET permite = @permite Where codigo = @codigo AND codigousuario  = @codigousuario"

            If tipobase = "2" Then

                MyComando.CommandText = instrucao
                MyComando.Connection = MyConexao

                MyComando.Parameters.AddWithValue("@codigo", miniUsuario.codigo)
                MyComando.Parameters.AddWithValue("@permite", miniUsuario.permite)
                MyComando.Parameters.AddWithValue("@codigousuario", miniUsuario.codigousuario)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

                Return "1"

            Else

                MMComando.CommandText = instrucao
                MMComando.Connection = MMConexao

                MMComando.Parameters.AddWithValue("@codigo", miniUsuario.codigo)
                MMComando.Parameters.AddWithValue("@permite", miniUsuario.permite)
                MMComando.Parameters.AddWithValue("@codigousuario", miniUsuario.codigousuario)

                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

                Return "1"

            End If

        Catch ex As Exception
            Dim mensagem As String = Err.Description

            Return "ERRO: Atualizando Permissão do Usuário: " & Mid(mensagem, 1, 100)
        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Returns every user code as an eight-digit zero-padded string, "NAOENCONTRADO" alone when the
    ''' table is empty, or a single "ERRO&lt;number&gt; - &lt;description&gt;" entry on failure.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosusuarios(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)

        Dim MMConexao As SqlConnection = Nothing
        Dim MyConexao As MySqlConnection = Nothing

        Try
            MMConexao = New SqlConnection(strConexao)
            Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

            MyConexao = New MySqlConnection(strConexao)
            Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

            Dim DT As New DataTable
            Dim DS As New DataSet

            strInstrucao = "SELECT codigo FROM usuarios"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)
                MMDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            If DT.Rows.Count = 0 Then

                Dim dadonaoencontrado As New List(Of String)

                dadonaoencontrado.Add("NAOENCONTRADO")

                Return dadonaoencontrado

            Else

                Dim VetorResposta As New List(Of String)
                Dim contador As String

                For Each myrow As DataRow In DT.Rows

                    contador = myrow.Item("codigo").ToString

                    ' Int turns the text into a whole number and the format pads it to eight
                    ' digits: a codigo of 42 becomes "00000042"; codes longer than eight digits
                    ' are written in full.
                    VetorResposta.Add(Format(Int((contador)), "0000000#"))

                Next

                Return VetorResposta

            End If

        Catch ex As Exception

            Dim strErro As New List(Of String)

            ' Unlike the other list methods, the error is packed into a single entry, so callers
            ' check whether the first entry starts with "ERRO".
            strErro.Add("ERRO" & Err.Number & " - " & Err.Description)

            Return strErro

        Finally
            If MyConexao IsNot Nothing Then MyConexao.Dispose()
            If MMConexao IsNot Nothing Then MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the largest codigo in usuarios, 0 when the table is empty, and -1 when the query
    ''' fails; the "-1" strings are converted to the Integer return type.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradousuarios(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        '
        ' Essa função retorna o maior código de usuário cadastrado
        '
        Dim DT As New DataTable
        Dim DS As New DataSet

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try

            ' MAX over an empty table gives one row holding NULL rather than no row, so the loop
            ' below always sees exactly one row when the query succeeds.
            strInstrucao = "SELECT max(codigo) FROM usuarios"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyConexao.Open()

                Dim MYDA As New MySqlDataAdapter(MyComando)
                MYDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMConexao.Open()

                Dim MMDA As New SqlDataAdapter(MMComando)
                MMDA.Fill(DS)

                DT = DS.Tables.Item(0)

                MMConexao.Close()

            End If

            For Each myrow As DataRow In DT.Rows

                ' A NULL value turns into an empty string through ToString, which is how the empty
                ' table is detected and mapped to 0.
                If myrow.Item(0).ToString = "" Then

                    Return 0

                Else

                    Return Convert.ToInt32(myrow.Item(0).ToString)

                End If

            Next

            Return "-1"

        Catch ex As Exception
            Dim mensagem As String = Err.Description & " " & Err.Number

            Return "-1"

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Inserts one acessos row and returns "1" or "ERRO: " followed by the full error description,
    ''' which is not shortened here. tipobase is a String in this method, but the comparison with
    ''' "2" works the same way.
    ''' </summary>
    Public Function Gravaracesso(ByVal acessos As acessosObj, ByVal tipobase As String, ByVal strConexao As String) As String

        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try

            ' Positional INSERT: the acessos table must have exactly codigo, codigousuario and
            ' permite in that order.
            strInstrucao = "INSERT INTO acessos VALUES(@codigo,  @codigousuario, @permite)"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao

                MyComando.Parameters.AddWithValue("@codigo", acessos.codigo)
                MyComando.Parameters.AddWithValue("@codigousuario", acessos.codigousuario)
                MyComando.Parameters.AddWithValue("@permite", acessos.permite)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao

                MMComando.Parameters.AddWithValue("@codigo", acessos.codigo)
                MMComando.Parameters.AddWithValue("@codigousuario", acessos.codigousuario)
                ' On the SqlClient path permite is bound as the text "0" or "1", while the MySQL
                ' path above binds the Boolean itself.
                If acessos.permite = False Then
                    MMComando.Parameters.AddWithValue("@permite", "0")
                Else
                    MMComando.Parameters.AddWithValue("@permite", "1")
                End If


                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

            End If

            Return "1"

        Catch ex As Exception

            Return "ERRO: " & Err.Description

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Only acessos.codigousuario is read; its other fields have no effect. Returns True when the
    ''' DELETE runs without an exception, even if the user had no rows, and False otherwise.
    ''' </summary>
    Public Function Excluiracessos(ByVal acessos As acessosObj, ByVal tipobase As String, ByVal strConexao As String) As Boolean
        '
        ' Essa função exclui todas as permissões concedidas do usuário.
        '
        Dim MMConexao As New SqlConnection(strConexao)
        Dim MMComando As New SqlCommand(strInstrucao, MMConexao)

        Dim MyConexao As New MySqlConnection(strConexao)
        Dim MyComando As New MySqlCommand(strInstrucao, MyConexao)

        Try

            ' Removes every acessos row of the user in one statement, so a caller that rewrites
            ' permissions with Gravaracesso can clear the old ones first.
            strInstrucao = "DELETE  FROM acessos WHERE codigousuario = @codigousuario"

            If tipobase = "2" Then

                MyComando.CommandText = strInstrucao
                MyComando.Connection = MyConexao
                MyComando.Parameters.AddWithValue("@codigousuario", acessos.codigousuario)

                MyConexao.Open()
                MyComando.ExecuteNonQuery()
                MyConexao.Close()

                Return True

            Else

                MMComando.CommandText = strInstrucao
                MMComando.Connection = MMConexao
                MMComando.Parameters.AddWithValue("@codigousuario", acessos.codigousuario)

                MMConexao.Open()
                MMComando.ExecuteNonQuery()
                MMConexao.Close()

                Return True

            End If

        Catch ex As Exception

            Return False

        Finally
            MyConexao.Dispose()
            MMConexao.Dispose()
        End Try

    End Function

End Class
