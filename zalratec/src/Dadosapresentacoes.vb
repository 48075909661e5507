' Reads and writes rows of the apresentacoes table on either a SQL Server or a MySQL database,
' with the engine picked on every call by tipobase (2 selects MySqlConnector, any other value
' selects SqlClient). Each method builds a new connection from the given connection string, runs
' one parameterized statement and closes the connection. Reads flatten each row into a List(Of
' String) in a fixed field order, and writes take an apresentacoesObj. Most methods report failure
' through return values such as "ERRO" lists, "ERRO:" strings, False or -1 rather than exceptions.
' All methods share the strInstrucao field and overwrite it, so calls on one instance must not
' overlap.
Imports System.Data
Imports System.Data.SqlClient
Public Class Dadosapresentacoes
    ''' <summary>
    ''' Holds the SQL text of the most recent statement. Each method overwrites it before running
    ''' its command, and it stays readable after the call returns.
    ''' </summary>
    Public strInstrucao As String
    Sub New()
        strInstrucao = String.Empty
    End Sub
    ''' <summary>
    ''' Returns one row when codigo is given, or every row ordered by codigo when codigo is empty.
    ''' Each row adds 11 strings to the list in column order: codigo, datacadastro, codfuncionario,
    ''' descricao, tipo, opcaotipo, motivoopcao, datainicio, datafim, marcacoesefetuadas,
    ''' funcionariologado. Two matching rows therefore give 22 entries, and no match gives an empty
    ''' list. The nomefuncionario column is not returned.
    ''' </summary>
    Public Function Retornadadosapresentacoes(ByVal codigo As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cnn As New SqlConnection(strConexao)
            ' Both commands are built with whatever SQL the last call left in strInstrucao. Their
            ' CommandText is replaced with the new statement before anything runs.
            Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
            Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
            Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
            Dim Tb1 = New DataTable()
            Dim ds As New DataSet
            Dim da As SqlDataAdapter
            Dim my_da As MySqlConnector.MySqlDataAdapter
            If codigo = "" Then
                strInstrucao = "SELECT * FROM apresentacoes ORDER BY codigo"
            Else
                strInstrucao = "SELECT * FROM apresentacoes WHERE codigo = @codigo"
            End If
            ' tipobase is an Integer compared with the string "2" by implicit conversion, so the
            ' value 2 takes the MySQL branch and every other value takes the SQL Server branch.
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                ' @codigo is bound even when the query is the unfiltered ORDER BY form. In that
                ' case the statement simply does not use it.
                my_Comm.Parameters.AddWithValue("@codigo", codigo)
                my_conn.Open()
                my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cnn.Open()
                Try
                    da = New SqlDataAdapter(cmd)
                    da.Fill(ds)
                    Tb1 = ds.Tables(0)
                Finally
                    cnn.Close()
                End Try
            End If
            Dim busca As New List(Of String)
            ' Callers must read the result in steps of 11 entries, in exactly this order, to
            ' rebuild each record.
            For Each row As DataRow In Tb1.Rows
                busca.Add(row("codigo").ToString)
                busca.Add(row("datacadastro").ToString)
                busca.Add(row("codfuncionario").ToString)
                busca.Add(row("descricao").ToString)
                Dim strtipo As String = row("tipo").ToString
                busca.Add(strtipo)
                busca.Add(row("opcaotipo").ToString)
                busca.Add(row("motivoopcao").ToString)
                Dim strdatainicio As String = row("datainicio").ToString
                Dim strdatafim As String = row("datafim").ToString
                ' A value that IsDate rejects is split into characters 1–2, 3–4 and 5–8 joined
                ' with slashes, so "ddmmyyyy" becomes "dd/mm/yyyy". A NULL column yields an empty
                ' string, which IsDate also rejects, so the result is "//".
                If Not IsDate(strdatainicio) Then
                    strdatainicio = Mid(strdatainicio, 1, 2) & "/" & Mid(strdatainicio, 3, 2) & "/" & Mid(strdatainicio, 5, 4)
                End If
                If Not IsDate(strdatafim) Then
                    strdatafim = Mid(strdatafim, 1, 2) & "/" & Mid(strdatafim, 3, 2) & "/" & Mid(strdatafim, 5, 4)
                End If
                busca.Add(strdatainicio)
                busca.Add(strdatafim)
                busca.Add(row("marcacoesefetuadas").ToString)
                busca.Add(row("funcionariologado").ToString)
            Next
            Return busca
        Catch ex As Exception
            ' On any exception the list has three entries: the marker "ERRO", the error
            ' description, and the error number converted to a string. Callers can tell this apart
            ' from data by checking the first entry.
            Dim busca As New List(Of String)
            busca.Add("ERRO")
            busca.Add(Err.Description)
            busca.Add(Err.Number)
            Return busca
        End Try
    End Function
    ''' <summary>
    ''' Returns every record whose codfuncionario equals the given value. It uses the same
    ''' 11-strings-per-row layout and the same date reshaping as Retornadadosapresentacoes, and the
    ''' same three-entry "ERRO" list on failure.
    ''' </summary>
    Public Function Retornadadosapresentacoesdofuncionario(ByVal codigofuncionario As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cnn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
            Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
            Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
            Dim Tb1 = New DataTable()
            Dim ds As New DataSet
            Dim da As SqlDataAdapter
            Dim my_da As MySqlConnector.MySqlDataAdapter
            strInstrucao = "SELECT * FROM apresentacoes WHERE codfuncionario = @codfuncionario"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@codfuncionario", codigofuncionario)
                my_conn.Open()
                my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codfuncionario", codigofuncionario)
                cnn.Open()
                da = New SqlDataAdapter(cmd)
                da.Fill(ds)
                Tb1 = ds.Tables(0)
                cnn.Close()
            End If
            Dim busca As New List(Of String)
            For Each row As DataRow In Tb1.Rows
                busca.Add(row("codigo").ToString)
                busca.Add(row("datacadastro").ToString)
                busca.Add(row("codfuncionario").ToString)
                busca.Add(row("descricao").ToString)
                Dim strtipo As String = row("tipo").ToString
                busca.Add(strtipo)
                busca.Add(row("opcaotipo").ToString)
                busca.Add(row("motivoopcao").ToString)
                Dim strdatainicio As String = row("datainicio").ToString
                Dim strdatafim As String = row("datafim").ToString
                If Not IsDate(strdatainicio) Then
                    strdatainicio = Mid(strdatainicio, 1, 2) & "/" & Mid(strdatainicio, 3, 2) & "/" & Mid(strdatainicio, 5, 4)
                End If
                If Not IsDate(strdatafim) Then
                    strdatafim = Mid(strdatafim, 1, 2) & "/" & Mid(strdatafim, 3, 2) & "/" & Mid(strdatafim, 5, 4)
                End If
                busca.Add(strdatainicio)
                busca.Add(strdatafim)
                busca.Add(row("marcacoesefetuadas").ToString)
                busca.Add(row("funcionariologado").ToString)
            Next
            Return busca
        Catch ex As Exception
            Dim busca As New List(Of String)
            busca.Add("ERRO")
            busca.Add(Err.Description)
            busca.Add(Err.Number)
            Return busca
        End Try
    End Function
    ''' <summary>
    ''' Returns every codigo in the table as an eight-digit, zero-padded string, in the order the
    ''' database returns them.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosapresentacoes(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cnn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
            Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
            Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
            Dim Tb1 = New DataTable()
            Dim ds As New DataSet
            strInstrucao = "SELECT codigo FROM apresentacoes"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_conn.Open()
                Dim my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cnn.Open()
                Dim da = New SqlDataAdapter(cmd)
                da.Fill(ds)
                Tb1 = ds.Tables(0)
                cnn.Close()
            End If
            ' An empty table yields a one-element list holding "NAOENCONTRADO" instead of an empty
            ' list.
            If Tb1.Rows.Count = 0 Then
                Dim busca As New List(Of String)
                busca.Add("NAOENCONTRADO")
                Return busca
            End If
            Dim codigo As String = ""
            Dim dadoscentrocustos As New List(Of String)
            For Each row As DataRow In Tb1.Rows
                codigo = row("codigo").ToString
                ' Int truncates the numeric value of codigo and the "0000000#" pattern pads it to
                ' eight digits, so 42 becomes "00000042". A non-numeric codigo makes the
                ' conversion throw, which ends in the catch block.
                dadoscentrocustos.Add(Format(Int(codigo), "0000000#"))
            Next
            Return dadoscentrocustos
        Catch ex As Exception
            Dim busca As New List(Of String)
            ' The error entry is a single string with the number glued straight after "ERRO", as
            ' in "ERRO5 - description". Callers should test for the "ERRO" prefix rather than for
            ' equality.
            busca.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return busca
        End Try
    End Function
    ''' <summary>
    ''' Carries one apresentacoes record into Gravarapresentacoe and Atualizarapresentacoe. The
    ''' constructor leaves numbers at 0, marcacoesefetuadas at False and every string empty, so any
    ''' unset field is written as those values.
    ''' </summary>
    Public Class apresentacoesObj
        Public codigo As Integer
        Public datacadastro As String
        Public codfuncionario As String
        Public descricao As String
        Public tipo As Integer
        Public opcaotipo As Integer
        Public motivoopcao As String
        Public datainicio As String
        Public datafim As String
        Public marcacoesefetuadas As Boolean
        Public funcionariologado As String
        Public nomefuncionario As String
        Sub New()
            codigo = 0
            datacadastro = String.Empty
            codfuncionario = String.Empty
            descricao = String.Empty
            tipo = 0
            opcaotipo = 0
            motivoopcao = String.Empty
            datainicio = String.Empty
            datafim = String.Empty
            marcacoesefetuadas = False
            funcionariologado = String.Empty
            nomefuncionario = String.Empty
        End Sub
    End Class
    ''' <summary>
    ''' Overwrites every column except codigo on the row whose codigo matches apresentacoes.codigo.
    ''' Returns "1" on success or an "ERRO:" message on failure.
    ''' </summary>
    Public Function Atualizarapresentacoe(ByVal apresentacoes As apresentacoesObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        Try
            ' The eleven SET assignments plus @codigo in the WHERE clause need twelve bound
            ' parameters. Both branches below add all twelve.
            strInstrucao = "UPDATE apresentacoes SET " &
                "datacadastro = @datacadastro , " &
                "codfuncionario = @codfuncionario , " &
                "descricao = @descricao , " &
                "tipo = @tipo ,  " &
                "opcaotipo = @opcaotipo ,    " &
                "motivoopcao = @motivoopcao, " &
                "datainicio =@datainicio , " &
                "datafim = @datafim, " &
                "marcacoesefetuadas = @marcacoesefetuadas , " &
                "funcionariologado = @funcionariologado , " &
                "nomefuncionario = @nomefuncionario " &
                " Where codigo = @codigo"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@codigo", apresentacoes.codigo)
                my_Comm.Parameters.AddWithValue("@datacadastro", apresentacoes.datacadastro)
                my_Comm.Parameters.AddWithValue("@codfuncionario", apresentacoes.codfuncionario)
                my_Comm.Parameters.AddWithValue("@descricao", apresentacoes.descricao)
                my_Comm.Parameters.AddWithValue("@tipo", apresentacoes.tipo)
                my_Comm.Parameters.AddWithValue("@opcaotipo", apresentacoes.opcaotipo)
                my_Comm.Parameters.AddWithValue("@motivoopcao", apresentacoes.motivoopcao)
                my_Comm.Parameters.AddWithValue("@datainicio", apresentacoes.datainicio)
                my_Comm.Parameters.AddWithValue("@datafim", apresentacoes.datafim)
                my_Comm.Parameters.AddWithValue("@marcacoesefetuadas", apresentacoes.marcacoesefetuadas)
                my_Comm.Parameters.AddWithValue("@funcionariologado", apresentacoes.funcionariologado)
                my_Comm.Parameters.AddWithValue("@nomefuncionario", apresentacoes.nomefuncionario)
                my_conn.Open()
                my_Comm.ExecuteNonQuery()
                my_conn.Close()
                ' "1" is returned once the statement runs, even if no row had that codigo.
                ' ExecuteNonQuery's affected-row count is not checked.
                Return "1"
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codigo", apresentacoes.codigo)
                cmd.Parameters.AddWithValue("@datacadastro", apresentacoes.datacadastro)
                cmd.Parameters.AddWithValue("@codfuncionario", apresentacoes.codfuncionario)
                cmd.Parameters.AddWithValue("@descricao", apresentacoes.descricao)
                cmd.Parameters.AddWithValue("@tipo", apresentacoes.tipo)
                cmd.Parameters.AddWithValue("@opcaotipo", apresentacoes.opcaotipo)
                cmd.Parameters.AddWithValue("@motivoopcao", apresentacoes.motivoopcao)
                cmd.Parameters.AddWithValue("@datainicio", apresentacoes.datainicio)
                cmd.Parameters.AddWithValue("@datafim", apresentacoes.datafim)
                cmd.Parameters.AddWithValue("@marcacoesefetuadas", apresentacoes.marcacoesefetuadas)
                cmd.Parameters.AddWithValue("@funcionariologado", apresentacoes.funcionariologado)
                cmd.Parameters.AddWithValue("@nomefuncionario", apresentacoes.nomefuncionario)
                cnn.Open()
                cmd.ExecuteNonQuery()
                cnn.Close()
                Return "1"
            End If
        Catch ex As Exception
            Dim strerro As String = Err.Description
            my_conn.Close()
            ' Only the first 100 characters of the error description are appended, so long driver
            ' messages are cut off.
            Return "ERRO: Atualizando Justificativa: " & Mid(strerro, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Deletes the row with the given codigo. Returns True once the statement executes, including
    ''' when no row matched, and False on any exception.
    ''' </summary>
    Public Function Excluirapresentacoe(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        strInstrucao = "DELETE FROM apresentacoes WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@codigo", codigo)
                my_conn.Open()
                my_Comm.ExecuteNonQuery()
                my_conn.Close()
                Return True
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cnn.Open()
                cmd.ExecuteNonQuery()
                cnn.Close()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts the record with the codigo it already carries. The caller must supply an unused
    ''' code, for example one above RetornaMaiorcodigoCadastradoapresentacoes. Returns "1" or an
    ''' "ERRO:" message cut to 100 characters.
    ''' </summary>
    Public Function Gravarapresentacoe(ByVal apresentacoes As apresentacoesObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        Try
            ' No column list is given, so the values must follow the table's column order exactly.
            ' Only the named parameters below are bound, @codigo included.
            strInstrucao = "INSERT INTO apresentacoes VALUES(" &
                "@codigo, " &
                " @datacadastro, " &
                "@codfuncionario ," &
                "@descricao , " &
                "@tipo ," &
                "@opcaotipo , " &
                " @motivoopcao, " &
                "@datainicio , " &
                "@datafim, " &
                " @marcacoesefetuadas , " &
                "@funcionariologado , " &
                "@nomefuncionario )"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@codigo", apresentacoes.codigo)
                my_Comm.Parameters.AddWithValue("@datacadastro", apresentacoes.datacadastro)
                my_Comm.Parameters.AddWithValue("@codfuncionario", apresentacoes.codfuncionario)
                my_Comm.Parameters.AddWithValue("@descricao", apresentacoes.descricao)
                my_Comm.Parameters.AddWithValue("@tipo", apresentacoes.tipo)
                my_Comm.Parameters.AddWithValue("@opcaotipo", apresentacoes.opcaotipo)
                my_Comm.Parameters.AddWithValue("@motivoopcao", apresentacoes.motivoopcao)
                my_Comm.Parameters.AddWithValue("@datainicio", apresentacoes.datainicio)
                my_Comm.Parameters.AddWithValue("@datafim", apresentacoes.datafim)
                my_Comm.Parameters.AddWithValue("@marcacoesefetuadas", apresentacoes.marcacoesefetuadas)
                my_Comm.Parameters.AddWithValue("@funcionariologado", apresentacoes.funcionariologado)
                my_Comm.Parameters.AddWithValue("@nomefuncionario", apresentacoes.nomefuncionario)
                my_conn.Open()
                my_Comm.ExecuteNonQuery()
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codigo", apresentacoes.codigo)
                cmd.Parameters.AddWithValue("@datacadastro", apresentacoes.datacadastro)
                cmd.Parameters.AddWithValue("@codfuncionario", apresentacoes.codfuncionario)
                cmd.Parameters.AddWithValue("@descricao", apresentacoes.descricao)
                cmd.Parameters.AddWithValue("@tipo", apresentacoes.tipo)
                cmd.Parameters.AddWithValue("@opcaotipo", apresentacoes.opcaotipo)
                cmd.Parameters.AddWithValue("@motivoopcao", apresentacoes.motivoopcao)
                cmd.Parameters.AddWithValue("@datainicio", apresentacoes.datainicio)
                cmd.Parameters.AddWithValue("@datafim", apresentacoes.datafim)
                cmd.Parameters.AddWithValue("@marcacoesefetuadas", apresentacoes.marcacoesefetuadas)
                cmd.Parameters.AddWithValue("@funcionariologado", apresentacoes.funcionariologado)
                cmd.Parameters.AddWithValue("@nomefuncionario", apresentacoes.nomefuncionario)
                cnn.Open()
                cmd.ExecuteNonQuery()
                cnn.Close()
            End If
            ' Reached after either branch succeeds, so both engines return the same "1".
            Return "1"
        Catch ex As Exception
            Dim strerro As String = Err.Description
            my_conn.Close()
            Return "ERRO: Não foi possível SALVAR Justificativa! " & Mid(Err.Description, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest codigo in the table, 0 when the table is empty, and -1 when the query
    ''' fails.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoapresentacoes(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim Tb1 = New DataTable()
        Dim ds As New DataSet
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)

        Try
            strInstrucao = "SELECT max(codigo) FROM apresentacoes"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_conn.Open()
                Dim my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cnn.Open()
                Dim da = New SqlDataAdapter(cmd)
                da.Fill(ds)
                Tb1 = ds.Tables(0)
                cnn.Close()
            End If
            For Each row As DataRow In Tb1.Rows
                ' MAX over an empty table returns a single NULL, which ToString turns into "".
                ' That is how an empty table maps to 0.
                If row(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(row(0).ToString)
                End If
            Next
            ' The string "-1" is converted to the Integer return type. This line runs only if the
            ' result set had no rows at all, because the loop returns on its first row.
            Return "-1"
        Catch ex As Exception
            Dim strerro As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Returns the string "1" if a row with that codigo exists and "0" if none does. It returns an
    ''' "ERRO:" message on failure, so the result is three-valued rather than a simple flag.
    ''' </summary>
    Public Function verificasecodigoapresentacoesexiste(ByVal codigoapresentacoes As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim Tb1 = New DataTable()
        Dim ds As New DataSet
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        Try
            strInstrucao = "SELECT * FROM apresentacoes where codigo = @codigo"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@codigo", codigoapresentacoes)
                my_conn.Open()
                Dim my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codigo", codigoapresentacoes)
                cnn.Open()
                Dim da = New SqlDataAdapter(cmd)
                da.Fill(ds)
                Tb1 = ds.Tables(0)
                cnn.Close()
            End If
            If Tb1.Rows.Count = 0 Then
                Return "0"
            End If
            Return "1"
        Catch ex As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: " & Mid(strerro, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Returns True if any record of the employee either starts exactly on data or covers data
    ''' between datainicio and datafim, inclusive. It returns False when there are no records, when
    ''' nothing matches, or on any exception.
    ''' </summary>
    Public Function verificasedatapossuiapresentacaocadastrada(ByVal data As Date, ByVal codigofuncionario As String, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim Tb1 = New DataTable()
        Dim ds As New DataSet
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        Dim strerro As String
        ' New Date(2) creates a three-element array, indices 0 to 2. Only slots 0 and 1 are used,
        ' as scratch space for the two dates being compared.
        Dim dados As Date() = New Date(2) {}
        strerro = ""
        strInstrucao = "SELECT datainicio, datafim FROM apresentacoes where codfuncionario = @codfuncionario"
        Try
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@codfuncionario", codigofuncionario)
                my_conn.Open()
                Dim my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
                my_conn.Close()
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@codfuncionario", codigofuncionario)
                cnn.Open()
                Dim da = New SqlDataAdapter(cmd)
                da.Fill(ds)
                Tb1 = ds.Tables(0)
                cnn.Close()
            End If
            If Tb1.Rows.Count = 0 Then
                Return False
            End If
            For Each row As DataRow In Tb1.Rows
                Dim dataini As String = row("datainicio").ToString
                Dim datafim As String = row("datafim").ToString
                ' Stored values are passed to IsDate as they are, without the slash reshaping used
                ' by the retrieval methods. A value that does not parse is skipped and can never
                ' match.
                If IsDate(dataini) Then
                    dados(0) = CDate(dataini)
                    dados(1) = data
                    If dados(0) = dados(1) Then
                        Return True
                    End If
                End If
                ' The range test needs both ends to parse. For a record running from the 3rd to
                ' the 5th, a data on the 4th gives True through the inclusive comparisons, while a
                ' data on the 6th does not match.
                If IsDate(dataini) And IsDate(datafim) Then
                    dados(0) = CDate(dataini)
                    dados(1) = CDate(datafim)
                    If data >= dados(0) And data <= dados(1) Then
                        Return True
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            my_conn.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other methods no exception is caught here, so connection and query exceptions reach the
    ''' caller.
    ''' </summary>
    Public Function Localizarapresentacoes(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim dados As New Dadosapresentacoes
        Dim ds As New DataSet
        Dim Tb1 = New DataTable()
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        Dim result As New List(Of String)
        Dim valorbusca As String = strbusca
        ' Mode 0 matches descricao containing the text and mode 3 matches datainicio containing
        ' the text, both through LIKE with % on each side. Mode 1 matches codigo exactly and mode
        ' 2 matches codfuncionario exactly.
        Select Case tipobusca
            Case 0 'por descrição
                strInstrucao = "SELECT * FROM apresentacoes where descricao like @busca"
                valorbusca = "%" & strbusca & "%"
            Case 1 'por codigo
                ' A non-numeric search text in code mode returns a two-entry list, "ERRO" followed
                ' by the message, before any connection is opened.
                If Not IsNumeric(strbusca) Then
                    result.Add("ERRO")
                    result.Add("Busca por Código deve ser Numérica")
                    Return result
                End If
                strInstrucao = "SELECT * FROM apresentacoes where codigo = @busca"
            Case 2 'por codigo do funcionario
                strInstrucao = "SELECT * FROM apresentacoes where codfuncionario = @busca"
            Case 3 'por data de inicio
                strInstrucao = "SELECT * FROM apresentacoes where datainicio like @busca"
                valorbusca = "%" & strbusca & "%"
            ' For modes 4, 5 or any unlisted value, no SQL is assigned. strInstrucao keeps the
            ' text left by the previous call on this instance, and that text runs with @busca
            ' bound.
            Case 4
            Case 5
        End Select
        If tipobase = "2" Then
            my_Comm.CommandText = strInstrucao
            my_Comm.Connection = my_conn
            my_Comm.Parameters.AddWithValue("@busca", valorbusca)
            my_conn.Open()
            Try
                Dim my_da = New MySqlConnector.MySqlDataAdapter(my_Comm)
                my_da.Fill(ds)
                Tb1 = ds.Tables(0)
            Finally
                my_conn.Close()
            End Try
        Else
            cmd.CommandText = Me.strInstrucao
            cmd.Connection = cnn
            cmd.Parameters.AddWithValue("@busca", valorbusca)
            cnn.Open()
            Dim da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            Tb1 = ds.Tables(0)
            cnn.Close()
        End If
        ' Each match adds 4 strings in the order descricao, codigo, codfuncionario, datainicio, so
        ' callers read the result in steps of 4.
        For Each row As DataRow In Tb1.Rows
            result.Add(row("descricao").ToString)
            result.Add(row("codigo").ToString)
            result.Add(row("codfuncionario").ToString)
            result.Add(row("datainicio").ToString)
        Next
        Return result
    End Function
    ''' <summary>
    ''' Deletes every record whose datacadastro and funcionariologado both equal the given values,
    ''' which can be several rows at once. Returns True when the statement executes and False on any
    ''' exception.
    ''' </summary>
    Public Function ExcluirApresentacaousuariodata(ByVal codigousuario As String, ByVal datacadastro As String, ByVal tipobase As String, ByVal strConexao As String) As Boolean
        ' A blank or whitespace-only user code returns False at once, so no delete is issued
        ' without a user filter.
        If codigousuario.Trim = "" Then
            Return False
        End If
        Dim cnn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(Me.strInstrucao, cnn)
        Dim my_conn As New MySqlConnector.MySqlConnection(strConexao)
        Dim my_Comm As New MySqlConnector.MySqlCommand(Me.strInstrucao, my_conn)
        Try
            strInstrucao = "DELETE FROM apresentacoes WHERE datacadastro = @datacadastro AND funcionariologado = @funcionariologado"
            If tipobase = "2" Then
                my_Comm.CommandText = strInstrucao
                my_Comm.Connection = my_conn
                my_Comm.Parameters.AddWithValue("@datacadastro", datacadastro)
                my_Comm.Parameters.AddWithValue("@funcionariologado", codigousuario)
                my_conn.Open()
                my_Comm.ExecuteNonQuery()
                my_conn.Close()
                Return True
            Else
                cmd.CommandText = Me.strInstrucao
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@datacadastro", datacadastro)
                cmd.Parameters.AddWithValue("@funcionariologado", codigousuario)
                cnn.Open()
                cmd.ExecuteNonQuery()
                cnn.Close()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
