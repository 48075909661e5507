Imports System.Data.SqlClient
Imports System.Web
Imports MySqlConnector
Public Class Dadosagendamentos
    ''' <summary>
    ''' Each method overwrites this field with its own query. After any call it holds the text of
    ''' the last statement prepared.
    ''' </summary>
    Public strInstrucao As String
    Public Sub New()
        strInstrucao = String.Empty
    End Sub
    ''' <summary>
    ''' One appointment as passed to Gravaragendamentos and Atualizaragendamentos. Dates and times
    ''' are kept as strings and sent as string parameters, so the database does any conversion.
    ''' </summary>
    Public Class agendamentosObj
        Public codigo As Integer
        Public datacadastro As String
        Public horario As String
        Public codcliente As String
        Public nomecliente As String
        Public dataconsulta As String
        Public codfuncionario As String
        Public nomefuncionario As String
        ''' <summary>
        ''' The only field besides codigo sent as an integer parameter. The others are sent as text.
        ''' </summary>
        Public status As Integer
        Public tipoconsulta As String
        Public codconvenio As String
        Public horafim As String
        Public codservico As String

        ''' <summary>
        ''' Defaults are empty strings and 0. Writing an object without filling it stores those
        ''' values.
        ''' </summary>
        Public Sub New()
            codigo = 0
            datacadastro = String.Empty
            horario = String.Empty
            codcliente = String.Empty
            nomecliente = String.Empty
            dataconsulta = String.Empty
            codfuncionario = String.Empty
            nomefuncionario = String.Empty
            status = 0
            tipoconsulta = String.Empty
            codconvenio = String.Empty
            horafim = String.Empty
            codservico = String.Empty
        End Sub
    End Class


    '***************************************************************************************
    Public Function Retornadadosagendamentos(codigoturma As String, tipobase As Integer, strConexao As String) As List(Of String)
        ' Returns the full record for one codigo as a list of strings, or a marker list when it is
        ' not found or on error.
        Try
            'cria o objeto para a conexao com o banco de dados
            Dim myConnection As SqlConnection = New SqlConnection(strConexao)
            ' Both commands are built with whatever strInstrucao held before this call. Only the
            ' CommandText assigned below decides what runs, so the query text must be set before
            ' that assignment.
            Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

            'cria o objeto para a conexao com o banco de dados
            Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
            Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

            Dim dSet As New DataTable

            Dim data As DataSet = New DataSet()

            strInstrucao = "SELECT * FROM agendamentos where codigo = @codigo"

            ' tipobase 2 selects MySQL through MySqlConnector. Any other value selects SQL Server.
            ' The Integer is compared with the string "2" through VB conversion.
            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                commSqlmy.Parameters.AddWithValue("@codigo", codigoturma)
                myConnectionmy.Open()
                Try
                    'cria o dataadapter
                    Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                    'preenche o dataadapter com o dataset
                    adapter2.Fill(data)
                    ' Fill leaves a connection it did not open in the state it found it. This Close is
                    ' what releases the connection opened above.
                    dSet = data.Tables(0)
                Finally
                    myConnectionmy.Close()
                End Try
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                commSql.Parameters.AddWithValue("@codigo", codigoturma)
                myConnection.Open()
                Try
                    'cria o dataadapter
                    Dim adapter2 As New SqlDataAdapter(commSql)
                    'preenche o dataadapter com o dataset
                    adapter2.Fill(data)
                    dSet = data.Tables(0)
                Finally
                    myConnection.Close()
                End Try
            End If
            Dim lista As List(Of String) = New List(Of String)
            For Each row As DataRow In dSet.Rows
                lista.Add(row("codigo").ToString())
                lista.Add(row("datacadastro").ToString())
                lista.Add(row("horario").ToString())
                lista.Add(row("codcliente").ToString())
                lista.Add(row("nomecliente").ToString())
                lista.Add(row("dataconsulta").ToString())
                lista.Add(row("codfuncionario").ToString())
                lista.Add(row("nomefuncionario").ToString())
                lista.Add(row("status").ToString())
                lista.Add(row("tipoconsulta").ToString())
                lista.Add(row("codconvenio").ToString())
                lista.Add(row("horafim").ToString())
                lista.Add(row("codservico").ToString())
                ' The Return sits inside the loop, so only the first matching row is read. The
                ' caller always gets exactly 13 entries in the order above, starting with codigo.
                Return lista
            Next

            ' An empty result gives two entries: the marker NAOENCONTRADO and the code that was
            ' searched for.
            Dim ln As List(Of String) = New List(Of String)
            ln.Add("NAOENCONTRADO")
            ln.Add(codigoturma)

            Return ln

        Catch ex As Exception
            ' A failure gives three entries: ERRO, the error description and the error number
            ' converted to text. Callers tell the result apart by the first entry.
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            'retorna a mensagem de erro 
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function
    '***************************************************************************************
    Public Function Retornalistagendamentosnadata(data As String, codservico As String, tipobase As Integer, strConexao As String) As List(Of String)
        ' Lists the appointments on one date for one service. Both filters are always applied
        ' here.
        Try
            'cria o objeto para a conexao com o banco de dados
            Dim myConnection As SqlConnection = New SqlConnection(strConexao)
            Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

            'cria o objeto para a conexao com o banco de dados
            Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
            Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

            Dim dSet As New DataTable

            Dim dataSet As DataSet = New DataSet()

            strInstrucao = "SELECT * FROM agendamentos where dataconsulta = @data AND codservico=@codservico"

            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                commSqlmy.Parameters.AddWithValue("@data", data)
                commSqlmy.Parameters.AddWithValue("@codservico", codservico)
                myConnectionmy.Open()
                Try
                    'cria o dataadapter
                    Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                    'preenche o dataadapter com o dataset
                    adapter2.Fill(dataSet)
                    dSet = dataSet.Tables(0)
                Finally
                    myConnectionmy.Close()
                End Try
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                commSql.Parameters.AddWithValue("@data", data)
                commSql.Parameters.AddWithValue("@codservico", codservico)
                myConnection.Open()
                Try
                    'cria o dataadapter
                    Dim adapter2 As New SqlDataAdapter(commSql)
                    'preenche o dataadapter com o dataset
                    adapter2.Fill(dataSet)
                    dSet = dataSet.Tables(0)
                Finally
                    myConnection.Close()
                End Try
            End If
            ' The list is flat, with four entries per row: codigo, horario, horafim, codcliente.
            ' For example, two rows give eight entries, and row i starts at index 4 * i.
            Dim lista As List(Of String) = New List(Of String)
            For Each row As DataRow In dSet.Rows
                lista.Add(row("codigo").ToString())
                lista.Add(row("horario").ToString())
                lista.Add(row("horafim").ToString())
                lista.Add(row("codcliente").ToString())
            Next
            ' When no row matches, an empty list is returned, with no NAOENCONTRADO marker.
            Return lista

        Catch ex As Exception
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            'retorna a mensagem de erro 
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function
    ''' <summary>
    ''' Like the list above, but with every column and with the service filter optional.
    ''' </summary>
    Public Function Retornalistagendamentosnadatacompleta(data As String, codservico As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            'cria o objeto para a conexao com o banco de dados
            Dim myConnection As SqlConnection = New SqlConnection(strConexao)
            Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

            'cria o objeto para a conexao com o banco de dados
            Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
            Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

            Dim dSet As New DataTable

            Dim dataSet As DataSet = New DataSet()

            strInstrucao = "SELECT * FROM agendamentos where dataconsulta = @data"

            ' An empty codservico drops the service filter, so every appointment on that date is
            ' returned.
            If codservico <> "" Then
                strInstrucao = strInstrucao + " AND codservico=@codservico"

            End If

            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                commSqlmy.Parameters.AddWithValue("@data", data)
                ' The parameter is added only when the clause that uses it was appended above. The
                ' two conditions must stay the same.
                If codservico <> "" Then
                    commSqlmy.Parameters.AddWithValue("@codservico", codservico)
                End If
                myConnectionmy.Open()

                'cria o dataadapter
                Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnectionmy.Close()
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                commSql.Parameters.AddWithValue("@data", data)
                If codservico <> "" Then
                    commSql.Parameters.AddWithValue("@codservico", codservico)
                End If
                myConnection.Open()

                'cria o dataadapter
                Dim adapter2 As New SqlDataAdapter(commSql)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnection.Close()
            End If
            ' Thirteen entries per row, but in a different order from Retornadadosagendamentos.
            ' horario, horafim and codcliente come right after codigo, and datacadastro comes
            ' fifth. For example, three rows give 39 entries.
            Dim lista As List(Of String) = New List(Of String)
            For Each row As DataRow In dSet.Rows
                lista.Add(row("codigo").ToString())
                lista.Add(row("horario").ToString())
                lista.Add(row("horafim").ToString())
                lista.Add(row("codcliente").ToString())
                lista.Add(row("datacadastro").ToString())
                lista.Add(row("nomecliente").ToString())
                lista.Add(row("dataconsulta").ToString())
                lista.Add(row("codfuncionario").ToString())
                lista.Add(row("nomefuncionario").ToString())
                lista.Add(row("status").ToString())
                lista.Add(row("tipoconsulta").ToString())
                lista.Add(row("codconvenio").ToString())
                lista.Add(row("codservico").ToString())
            Next
            Return lista

        Catch ex As Exception
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            'retorna a mensagem de erro 
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function
    '***************************************************************************************
    Public Function Atualizaragendamentos(agendamentos As agendamentosObj, tipobase As Integer, strConexao As String) As String
        'cria os objetos de conexão com o banco de dados
        Dim myConnection As SqlConnection = New SqlConnection(strConexao)
        Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

        'cria o objeto para a conexao com o banco de dados
        Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
        Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

        ' Updates the row whose codigo matches. It returns "1" or an error text, and never throws.
        Try
            ' Every column is overwritten from the object. A field left at its default in
            ' agendamentosObj writes an empty string, or 0 for status, over the stored value.
            strInstrucao = "UPDATE agendamentos SET datacadastro = @datacadastro , horario = @horario , codcliente = @codcliente , nomecliente = @nomecliente , dataconsulta = @dataconsulta  , codfuncionario = @codfuncionario ,  nomefuncionario = @nomefuncionario , status = @status ,   tipoconsulta = @tipoconsulta, codconvenio =@codconvenio, horafim = @horafim, codservico = @codservico   Where codigo = @codigo"
            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy

                'substitui os parametros da query
                commSqlmy.Parameters.AddWithValue("@codigo", agendamentos.codigo)
                commSqlmy.Parameters.AddWithValue("@datacadastro", agendamentos.datacadastro)
                commSqlmy.Parameters.AddWithValue("@horario", agendamentos.horario)
                commSqlmy.Parameters.AddWithValue("@codcliente", agendamentos.codcliente)
                commSqlmy.Parameters.AddWithValue("@nomecliente", agendamentos.nomecliente)
                commSqlmy.Parameters.AddWithValue("@dataconsulta", agendamentos.dataconsulta)
                commSqlmy.Parameters.AddWithValue("@codfuncionario", agendamentos.codfuncionario)
                commSqlmy.Parameters.AddWithValue("@nomefuncionario", agendamentos.nomefuncionario)
                commSqlmy.Parameters.AddWithValue("@status", agendamentos.status)
                commSqlmy.Parameters.AddWithValue("@tipoconsulta", agendamentos.tipoconsulta)
                commSqlmy.Parameters.AddWithValue("@codconvenio", agendamentos.codconvenio)
                commSqlmy.Parameters.AddWithValue("@horafim", agendamentos.horafim)
                commSqlmy.Parameters.AddWithValue("@codservico", agendamentos.codservico)
                myConnectionmy.Open()
                'executa a alteração
                commSqlmy.ExecuteNonQuery()
                myConnectionmy.Close()

                ' "1" is returned whether or not a row with that codigo existed, because the row
                ' count from ExecuteNonQuery is not checked.
                Return "1" 'para ser usado qdo carregar a pagina em branco
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection

                'substitui os parametros da query
                commSql.Parameters.AddWithValue("@codigo", agendamentos.codigo)
                commSql.Parameters.AddWithValue("@datacadastro", agendamentos.datacadastro)
                commSql.Parameters.AddWithValue("@horario", agendamentos.horario)
                commSql.Parameters.AddWithValue("@codcliente", agendamentos.codcliente)
                commSql.Parameters.AddWithValue("@nomecliente", agendamentos.nomecliente)
                commSql.Parameters.AddWithValue("@dataconsulta", agendamentos.dataconsulta)
                commSql.Parameters.AddWithValue("@codfuncionario", agendamentos.codfuncionario)
                commSql.Parameters.AddWithValue("@nomefuncionario", agendamentos.nomefuncionario)
                commSql.Parameters.AddWithValue("@status", agendamentos.status)
                commSql.Parameters.AddWithValue("@tipoconsulta", agendamentos.tipoconsulta)
                commSql.Parameters.AddWithValue("@codconvenio", agendamentos.codconvenio)
                commSql.Parameters.AddWithValue("@horafim", agendamentos.horafim)
                commSql.Parameters.AddWithValue("@codservico", agendamentos.codservico)

                myConnection.Open()
                'executa a alteração
                commSql.ExecuteNonQuery()
                myConnection.Close()

                Return "1" 'para ser usado qdo carregar a pagina em branco
            End If

        Catch ex As Exception
            myConnectionmy.Close()
            myConnection.Close()
            Dim descricao As String
            descricao = Err.Description
            ' Only the first 100 characters of the error text are kept. A 250-character
            ' description comes back as the prefix followed by its first 100 characters.
            Return "ERRO: Atualizando agendamento: " & Mid(descricao, 1, 100)
        End Try
    End Function
    '***************************************************************************************
    Public Function Consultaragendamentos(tipobase As Integer, strConexao As String) As DataTable
        'cria os objetos de conexão com o banco de dados
        Dim myConnection As SqlConnection = New SqlConnection(strConexao)
        Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

        'cria o objeto para a conexao com o banco de dados
        Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
        Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

        Dim dSet As New DataTable

        Dim dataSet As DataSet = New DataSet()

        ' Returns the codigo and nome columns of every appointment as a DataTable. On any failure
        ' it returns Nothing, so callers must test for Nothing before using the table.
        Try

            '******************************************************************************
            'puxa aqui o select do pedido 
            strInstrucao = "SELECT codigo, nomecliente AS nome FROM agendamentos"

            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                myConnectionmy.Open()

                'cria o dataadapter
                Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnectionmy.Close()
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                myConnection.Open()

                'cria o dataadapter
                Dim adapter2 As New SqlDataAdapter(commSql)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnection.Close()
            End If
            Return dSet
        Catch ex As Exception
            Dim descricao As String
            descricao = Err.Description

            Return Nothing 'nao esta cadastrado

        End Try
    End Function
    '***************************************************************************************
    Public Sub Excluiragendamentos(codigo As Integer, tipobase As Integer, strConexao As String)
        'cria os objetos de conexão com o banco de dados
        Dim myConnection As SqlConnection = New SqlConnection(strConexao)
        ' There is no Catch here, so a failure to open the connection or run the delete reaches the
        ' caller. Deleting a codigo that does not exist raises nothing and reports nothing.
        Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

        'cria o objeto para a conexao com o banco de dados
        Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
        Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)
        strInstrucao = "DELETE FROM agendamentos WHERE codigo = @codigo"

        If tipobase = "2" Then
            'abre o banco de dados
            commSqlmy.CommandText = strInstrucao
            commSqlmy.Connection = myConnectionmy

            'substitui o parametro da query
            commSqlmy.Parameters.AddWithValue("@codigo", codigo)
            myConnectionmy.Open()

            Try
                'executa a exclusão
                commSqlmy.ExecuteNonQuery()
            Finally
                myConnectionmy.Close()
            End Try
        Else
            'abre o banco de dados
            commSql.CommandText = strInstrucao
            commSql.Connection = myConnection

            'substitui o parametro da query
            commSql.Parameters.AddWithValue("@codigo", codigo)
            myConnection.Open()

            Try
                'executa a exclusão
                commSql.ExecuteNonQuery()
            Finally
                myConnection.Close()
            End Try
        End If
    End Sub
    '***************************************************************************************
    Public Function Gravaragendamentos(agendamentos As agendamentosObj, tipobase As Integer, strConexao As String) As String
        'cria os objetos de conexão com o banco de dados
        Dim myConnection As SqlConnection = New SqlConnection(strConexao)
        Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

        'cria o objeto para a conexao com o banco de dados
        Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
        Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

        Try
            ' The INSERT lists no columns, so values are matched by position. The parameters must
            ' stay in the table's column order: codigo, datacadastro, horario, codcliente,
            ' nomecliente, dataconsulta, codfuncionario, nomefuncionario, status, tipoconsulta,
            ' codconvenio, horafim, codservico. A column added to or reordered in the table breaks
            ' this statement.
            strInstrucao = "INSERT INTO agendamentos VALUES(@codigo,  @datacadastro, @horario ,@codcliente , @nomecliente , @dataconsulta , @codfuncionario ,@nomefuncionario , @status,   @tipoconsulta, @codconvenio , @horafim , @codservico )"

            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy

                'substitui os parametros da query
                commSqlmy.Parameters.AddWithValue("@codigo", agendamentos.codigo)
                commSqlmy.Parameters.AddWithValue("@datacadastro", agendamentos.datacadastro)
                commSqlmy.Parameters.AddWithValue("@horario", agendamentos.horario)
                commSqlmy.Parameters.AddWithValue("@codcliente", agendamentos.codcliente)
                commSqlmy.Parameters.AddWithValue("@nomecliente", agendamentos.nomecliente)
                commSqlmy.Parameters.AddWithValue("@dataconsulta", agendamentos.dataconsulta)
                commSqlmy.Parameters.AddWithValue("@codfuncionario", agendamentos.codfuncionario)
                commSqlmy.Parameters.AddWithValue("@nomefuncionario", agendamentos.nomefuncionario)
                commSqlmy.Parameters.AddWithValue("@status", agendamentos.status)
                commSqlmy.Parameters.AddWithValue("@tipoconsulta", agendamentos.tipoconsulta)
                commSqlmy.Parameters.AddWithValue("@codconvenio", agendamentos.codconvenio)
                commSqlmy.Parameters.AddWithValue("@horafim", agendamentos.horafim)
                commSqlmy.Parameters.AddWithValue("@codservico", agendamentos.codservico)
                myConnectionmy.Open()
                'executa a inclusão
                commSqlmy.ExecuteNonQuery()
                myConnectionmy.Close()

            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection

                'substitui os parametros da query
                commSql.Parameters.AddWithValue("@codigo", agendamentos.codigo)
                commSql.Parameters.AddWithValue("@datacadastro", agendamentos.datacadastro)
                commSql.Parameters.AddWithValue("@horario", agendamentos.horario)
                commSql.Parameters.AddWithValue("@codcliente", agendamentos.codcliente)
                commSql.Parameters.AddWithValue("@nomecliente", agendamentos.nomecliente)
                commSql.Parameters.AddWithValue("@dataconsulta", agendamentos.dataconsulta)
                commSql.Parameters.AddWithValue("@codfuncionario", agendamentos.codfuncionario)
                commSql.Parameters.AddWithValue("@nomefuncionario", agendamentos.nomefuncionario)
                commSql.Parameters.AddWithValue("@status", agendamentos.status)
                commSql.Parameters.AddWithValue("@tipoconsulta", agendamentos.tipoconsulta)
                commSql.Parameters.AddWithValue("@codconvenio", agendamentos.codconvenio)
                commSql.Parameters.AddWithValue("@horafim", agendamentos.horafim)
                commSql.Parameters.AddWithValue("@codservico", agendamentos.codservico)

                myConnection.Open()
                'executa a inclusão
                commSql.ExecuteNonQuery()
                myConnection.Close()

            End If
            ' "1" is returned after either branch. A failure in the database, for example a codigo
            ' that is already stored and refused, lands in the Catch instead.
            Return "1" 'cadastrado com sucesso
        Catch ex As Exception
            myConnectionmy.Close()
            myConnection.Close()
            ' Uses the same 100-character truncation of the error text as the update.
            Dim descricao As String
            descricao = Err.Description
            'se cair aqui, é pq o cliente já deve estar cadastrado, ou algum outro erro ocorreu
            Return "ERRO: Não foi possível SALVAR! " & Mid(Err.Description, 1, 100) 'erro ao cadastrar
        End Try
    End Function
    '***************************************************************************************
    Public Function RetornaMaiorcodigoCadastradoAgendamentos(tipobase As Integer, strConexao As String) As Integer
        Dim dSet As New DataTable
        Dim data As DataSet = New DataSet()
        Dim myConnection As SqlConnection = New SqlConnection(strConexao)
        Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

        Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
        Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)
        ' Returns the highest stored codigo, 0 when the table is empty, or -1 on failure.
        Try

            '******************************************************************************
            'puxa aqui o select do pedido 
            strInstrucao = "SELECT max(codigo) FROM agendamentos"

            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                myConnectionmy.Open()

                'cria o dataadapter
                Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                'preenche o dataadapter com o dataset
                adapter2.Fill(data)
                dSet = data.Tables(0)
                myConnectionmy.Close()
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                myConnection.Open()

                'cria o dataadapter
                Dim adapter2 As New SqlDataAdapter(commSql)
                'preenche o dataadapter com o dataset
                adapter2.Fill(data)
                dSet = data.Tables(0)
                myConnection.Close()
            End If

            For Each row As DataRow In dSet.Rows
                ' The aggregate query yields a single row, so this loop body runs at most once.
                Dim retorno As String = row(0).ToString()
                ' MAX over an empty table yields one row holding NULL, whose ToString is empty. So
                ' 0 means no appointments yet, not a failure.
                If retorno = "" Then
                    Return 0
                Else
                    'retorna o ultimo cadastrado
                    Return Convert.ToInt32(row(0).ToString())
                End If
            Next
            ' This line is reached only if the query returns no row. The Integer function converts
            ' "-1" to -1, so callers get 0 for an empty table and -1 for any failure, including a
            ' maximum that does not fit in Int32.
            Return "-1"
        Catch ex As Exception
            Return "-1"
        End Try
    End Function
    '***************************************************************************************
    Public Function Retornalistagendamentosnadataporcliente(data As String, codcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        ' Lists the appointments on one date for one client.
        Try
            'cria o objeto para a conexao com o banco de dados
            Dim myConnection As SqlConnection = New SqlConnection(strConexao)
            Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

            'cria o objeto para a conexao com o banco de dados
            Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
            Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

            Dim dSet As New DataTable

            Dim dataSet As DataSet = New DataSet()

            strInstrucao = "SELECT * FROM agendamentos where dataconsulta = @data AND codcliente=@codcliente"

            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                commSqlmy.Parameters.AddWithValue("@data", data)
                commSqlmy.Parameters.AddWithValue("@codcliente", codcliente)
                myConnectionmy.Open()

                'cria o dataadapter
                Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnectionmy.Close()
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                commSql.Parameters.AddWithValue("@data", data)
                commSql.Parameters.AddWithValue("@codcliente", codcliente)
                myConnection.Open()

                'cria o dataadapter
                Dim adapter2 As New SqlDataAdapter(commSql)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnection.Close()
            End If
            Dim lista As List(Of String) = New List(Of String)
            ' Five entries per row: codigo, horario, horafim, codcliente, codservico. Row i starts
            ' at index 5 * i. No rows give an empty list.
            For Each row As DataRow In dSet.Rows
                lista.Add(row("codigo").ToString())
                lista.Add(row("horario").ToString())
                lista.Add(row("horafim").ToString())
                lista.Add(row("codcliente").ToString())
                lista.Add(row("codservico").ToString())
            Next
            Return lista

        Catch ex As Exception
            Dim lista As List(Of String) = New List(Of String)
            lista.Add("ERRO")
            'retorna a mensagem de erro 
            lista.Add(Err.Description)
            lista.Add(Err.Number)
            Return lista
        End Try

    End Function
    '***************************************************************************************
    Public Function Retornalistadecodigoscadastradosagendamentos(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        ' Returns every stored codigo as eight-digit text.
        Try

            'cria o objeto para a conexao com o banco de dados
            Dim myConnection As SqlConnection = New SqlConnection(strConexao)
            Dim commSql As SqlCommand = New SqlCommand(strInstrucao, myConnection)

            'cria o objeto para a conexao com o banco de dados
            Dim myConnectionmy As MySqlConnection = New MySqlConnection(strConexao)
            Dim commSqlmy As MySqlCommand = New MySqlCommand(strInstrucao, myConnectionmy)

            Dim dSet As New DataTable

            Dim dataSet As DataSet = New DataSet()

            strInstrucao = "SELECT codigo FROM agendamentos"
            If tipobase = "2" Then
                'abre o banco de dados
                commSqlmy.CommandText = strInstrucao
                commSqlmy.Connection = myConnectionmy
                myConnectionmy.Open()

                'cria o dataadapter
                Dim adapter2 As New MySqlDataAdapter(commSqlmy)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnectionmy.Close()
            Else
                'abre o banco de dados
                commSql.CommandText = strInstrucao
                commSql.Connection = myConnection
                myConnection.Open()

                'cria o dataadapter
                Dim adapter2 As New SqlDataAdapter(commSql)
                'preenche o dataadapter com o dataset
                adapter2.Fill(dataSet)
                dSet = dataSet.Tables(0)
                myConnection.Close()
            End If
            ' An empty table gives a single NAOENCONTRADO entry, unlike the date lists, which
            ' return an empty list.
            If dSet.Rows.Count = 0 Then
                'siginifica que não foi encontrado 
                Dim lista As List(Of String) = New List(Of String)
                lista.Add("NAOENCONTRADO")
                Return lista
            Else
                Dim lista As List(Of String) = New List(Of String)
                For Each row As DataRow In dSet.Rows
                    ' Int converts the text to a number, and the format pads it with zeros to
                    ' eight digits. For example, 42 becomes "00000042". A code of more than eight
                    ' digits is written in full.
                    Dim codigo As String = row("codigo").ToString()
                    'formata a string para 8 digitos
                    lista.Add(Format(Int(codigo), "0000000#"))
                Next
                Return lista

            End If
        Catch ex As Exception
            Dim lista As List(Of String) = New List(Of String)

            ' Here the error comes back as a single entry joining ERRO, the number and the
            ' description, not as separate entries like the other lists.
            lista.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return lista

        End Try
    End Function


End Class
