Imports MySqlConnector
Imports System.Data.SqlClient
Imports System.Web
Public Class Dadospreassinalados
    ''' <summary>
    ''' Every method overwrites this field before running its statement. Afterwards it holds the
    ''' last SQL text used by this instance.
    ''' </summary>
    Public strInstrucao As String
    Sub New()
        MyBase.New()
        strInstrucao = String.Empty
    End Sub

    Public Function Retornadadopreassinalados(codigopreassinalado As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            ' The command is built while strInstrucao still holds the previous statement.
            ' CommandText is overwritten below before it runs, so that stale text is never
            ' executed.
            Dim cmd As New SqlCommand(strInstrucao, cn)

            Dim cn2 As New MySqlConnection(strConexao)
            Dim cmd2 As New MySqlCommand(strInstrucao, cn2)

            Dim ds As New DataTable
            Dim dsA As New DataSet
            ' A Nothing code compares equal to "" in VB, so null and empty both list every row
            ' without adding @codigo.
            If codigopreassinalado <> "" Then
                strInstrucao = "SELECT * FROM preassinalados where codigo = @codigo"
                ' The parameter is added to both commands because the provider is not chosen yet.
                ' Only the command matching tipobase is executed.
                cmd.Parameters.AddWithValue("@codigo", codigopreassinalado)
                cmd2.Parameters.AddWithValue("@codigo", codigopreassinalado)
            Else
                strInstrucao = "SELECT * FROM preassinalados"

            End If
            ' tipobase is compared with the string "2" through VB's implicit conversion. Only 2
            ' selects MySQL; every other value, including 0, falls through to SQL Server.
            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()
                Try

                'Carregando Query no DataAdapter
                Dim da As New MySqlDataAdapter(cmd2)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)
                Finally
                cn2.Close()
                End Try
            Else
                'Preparar Intrução para SqlServer
                cmd.CommandText = strInstrucao
                cmd.Connection = cn

                'Abrindo Conexão com o Banco de Dados SqlServer
                cn.Open()
                Try

                'Carregando Query no DataAdapter
                Dim da As New SqlDataAdapter(cmd)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)

                Finally
                cn.Close()
                End Try
            End If
            ' The result is flat, four entries per row in the order codigo, descricao, saida,
            ' retorno. For example, 2 rows give 8 items, and no rows give an empty list.
            Dim x As New List(Of String)
            Dim obj As DataRow
            For Each obj In ds.Rows


                x.Add(obj("codigo").ToString)
                x.Add(obj("descricao").ToString)
                x.Add(obj("saida").ToString)
                x.Add(obj("retorno").ToString)
            Next

            Return x
        Catch myerror As Exception
            Dim x As New List(Of String)

            ' The error list also starts with "ERRO", then the description, then the number as
            ' text. Callers must check the first item before reading it as row data.
            x.Add("ERRO")
            x.Add(Err.Description)
            x.Add(Err.Number)

            Return x

        End Try
    End Function

    Public Function Retornalistadecodigoscadastradosassinalados(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)

            Dim cn2 As New MySqlConnection(strConexao)
            Dim cmd2 As New MySqlCommand(strInstrucao, cn2)

            Dim ds As New DataTable
            Dim dsA As New DataSet

            strInstrucao = "SELECT codigo FROM preassinalados"

            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()
                Try

                'Carregando Query no DataAdapter
                Dim da As New MySqlDataAdapter(cmd2)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)
                Finally
                cn2.Close()
                End Try
            Else
                'Preparar Intrução para SqlServer
                cmd.CommandText = strInstrucao
                cmd.Connection = cn

                'Abrindo Conexão com o Banco de Dados SqlServer
                cn.Open()
                Try

                'Carregando Query no DataAdapter
                Dim da As New SqlDataAdapter(cmd)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)

                Finally
                cn.Close()
                End Try
            End If


            ' With no rows the list holds only "NAOENCONTRADO", so callers must test for it before
            ' treating the entries as codes.
            If ds.Rows.Count = 0 Then
                Dim x1 As New List(Of String)
                x1.Add("NAOENCONTRADO")
                Return x1
            End If


            Dim x As New List(Of String)
            Dim obj As DataRow
            For Each obj In ds.Rows
                Dim Codigo As String = obj("codigo").ToString
                ' Int turns the stored text into a number and the format pads it to eight digits,
                ' so 42 becomes "00000042". Text that is not numeric throws, and the caller gets
                ' the "ERRO" entry.
                x.Add(Format(Int(Codigo), "0000000#"))
            Next

            Return x
        Catch myerror As Exception
            Dim x As New List(Of String)
            x.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return x
        End Try
    End Function

    Function Atualizarpreassinalado(preassinalados As preassinaladosObj, tipobase As Integer, strConexao As String) As String
        'Preparar conexão com banco

        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)

        Dim cn2 As New MySqlConnection(strConexao)
        Dim cmd2 As New MySqlCommand(strInstrucao, cn2)

        'Montando SQL
        strInstrucao = "UPDATE preassinalados SET descricao = @descricao , saida = @saida , retorno = @retorno  Where codigo = @codigo"
        Try
            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2


                'Adicionando Parâmetros
                cmd2.Parameters.AddWithValue("@codigo", preassinalados.codigo)
                cmd2.Parameters.AddWithValue("@descricao", preassinalados.descricao)
                cmd2.Parameters.AddWithValue("@saida", preassinalados.saida)
                cmd2.Parameters.AddWithValue("@retorno", preassinalados.retorno)

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()

                'Executando Query
                cmd2.ExecuteNonQuery()

                'Fechando Conexão com o Banco de Dados
                cn2.Close()
                ' The MySQL branch returns here, so the SQL Server steps below run only for other
                ' tipobase values.
                Return "1"
            End If

            'Preparar Intrução para SqlServer
            cmd.CommandText = strInstrucao
            cmd.Connection = cn

            'Adicionando Parâmetros
            cmd.Parameters.AddWithValue("@codigo", preassinalados.codigo)
            cmd.Parameters.AddWithValue("@descricao", preassinalados.descricao)
            cmd.Parameters.AddWithValue("@saida", preassinalados.saida)
            cmd.Parameters.AddWithValue("@retorno", preassinalados.retorno)

            'Abrindo Conexão com o Banco de Dados SqlServer
            cn.Open()

            'Executando Query
            cmd.ExecuteNonQuery()

            'Fechando Conexão com o Banco de Dados
            cn.Close()

            ' "1" is returned whether or not a row matched codigo, because the affected-row count
            ' is ignored.
            Return "1"
        Catch myerror As Exception
            Dim strErro As String = Err.Description
            ' Only the first 100 characters of the error text are kept after the fixed prefix.
            Return "ERRO: Atualizando Intervalo Pré-Assinalado: " & Mid(strErro, 1, 100)
        Finally
            cn.Close()
            cn2.Close()
        End Try
    End Function

    Function Excluirassinalado(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        'Preparar conexão com banco

        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)

        Dim cn2 As New MySqlConnection(strConexao)
        Dim cmd2 As New MySqlCommand(strInstrucao, cn2)

        'Montando SQL
        strInstrucao = "DELETE FROM preassinalados WHERE codigo = @codigo"
        Try
            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Adicionando Parâmetros
                cmd2.Parameters.AddWithValue("@codigo", codigo)

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()

                'Executando Query
                cmd2.ExecuteNonQuery()

                'Fechando Conexão com o Banco de Dados
                cn2.Close()
            Else
                'Preparar Intrução para SqlServer
                cmd.CommandText = strInstrucao
                cmd.Connection = cn

                'Adicionando Parâmetros
                cmd.Parameters.AddWithValue("@codigo", codigo)

                'Abrindo Conexão com o Banco de Dados SqlServer
                cn.Open()

                'Executando Query
                cmd.ExecuteNonQuery()

                'Fechando Conexão com o Banco de Dados
                cn.Close()
            End If

            ' True means only that no exception occurred. Deleting a code that does not exist also
            ' returns True.
            Return True
        Catch myerror As Exception
            ' Any failure, including a failed connection, is reported only as False, with no
            ' detail.
            Return False
        Finally
            cn.Close()
            cn2.Close()
        End Try
    End Function

    Function Gravarassinalado(preassinalados As preassinaladosObj, tipobase As Integer, strConexao As String) As String
        'Preparar conexão com banco

        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)

        Dim cn2 As New MySqlConnection(strConexao)
        Dim cmd2 As New MySqlCommand(strInstrucao, cn2)

        Try
            'Montando SQL
            strInstrucao = "INSERT INTO preassinalados VALUES(@codigo, @descricao,  @saida , @retorno)"

            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Adicionando Parâmetros
                cmd2.Parameters.AddWithValue("@codigo", preassinalados.codigo)
                cmd2.Parameters.AddWithValue("@descricao", preassinalados.descricao)
                cmd2.Parameters.AddWithValue("@saida", preassinalados.saida)
                cmd2.Parameters.AddWithValue("@retorno", preassinalados.retorno)

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()

                'Executando Query
                cmd2.ExecuteNonQuery()

                'Fechando Conexão com o Banco de Dados
                cn2.Close()
                Return "1"
            End If
            cmd.CommandText = strInstrucao
            cmd.Connection = cn

            'Adicionando Parâmetros
            cmd.Parameters.AddWithValue("@codigo", preassinalados.codigo)
            cmd.Parameters.AddWithValue("@descricao", preassinalados.descricao)
            cmd.Parameters.AddWithValue("@saida", preassinalados.saida)
            cmd.Parameters.AddWithValue("@retorno", preassinalados.retorno)

            'Abrindo Conexão com o Banco de Dados SqlServer
            cn.Open()

            'Executando Query
            cmd.ExecuteNonQuery()

            'Fechando Conexão com o Banco de Dados
            cn.Close()


            Return "1"
        Catch myerror As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: Não foi possível SALVAR assinalado! " & Mid(Err.Description, 1, 100)
        Finally
            cn.Close()
            cn2.Close()
        End Try

    End Function

    Class preassinaladosObj
        ''' <summary>
        ''' Defaults are 0 and empty strings, so unset fields are written as those values, not as
        ''' NULL.
        ''' </summary>
        Public codigo As Integer = 0
        Public descricao As String = String.Empty
        Public saida As String = String.Empty
        Public retorno As String = String.Empty

    End Class
    Public Function RetornaMaiorcodigoCadastradoassinalados(tipobase As Integer, strConexao As String) As Integer

        'Variáveis
        Dim ds As New DataTable
        Dim QTDCadastros As String
        Dim dsA As New DataSet

        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)

        Dim cn2 As New MySqlConnection(strConexao)
        Dim cmd2 As New MySqlCommand(strInstrucao, cn2)
        Try
            strInstrucao = "SELECT max(codigo) FROM preassinalados"


            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()

                'Carregando Query no DataAdapter
                Dim da As New MySqlDataAdapter(cmd2)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)
                cn2.Close()
            Else
                'Preparar Intrução para SqlServer
                cmd.CommandText = strInstrucao
                cmd.Connection = cn

                'Abrindo Conexão com o Banco de Dados SqlServer
                cn.Open()

                'Carregando Query no DataAdapter
                Dim da As New SqlDataAdapter(cmd)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)

                cn.Close()
            End If
            For Each obj As DataRow In ds.Rows

                ' MAX over an empty table still returns one row holding NULL. ToString gives ""
                ' for it, so an empty table yields 0 and not an error.
                If obj(0).ToString = "" Then Return 0
                Return Convert.ToInt32(obj(0).ToString)
            Next
            ' The function returns Integer, so "-2" (no row) and "-1" (failure) are converted to
            ' numbers. A negative result means no usable maximum.
            Return "-2"

        Catch myerror As Exception
            Dim strErro = Err.Description & " " & Err.Number
            Return "-1"
        Finally
            cn.Close()
            cn2.Close()
        End Try
    End Function
    Public Function verificasecodigoassinaladosexiste(codigoassinalados As String, tipobase As Integer, strConexao As String) As String
        'Variáveis
        Dim ds As New DataTable
        Dim QTDCadastros As String
        Dim dsA As New DataSet

        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)

        Dim cn2 As New MySqlConnection(strConexao)
        Dim cmd2 As New MySqlCommand(strInstrucao, cn2)
        Try
            strInstrucao = "SELECT * FROM preassinalados where codigo = @codigo"
            ' A Nothing code is sent as an empty string, so it is looked up as "" and yields "0"
            ' unless such a row exists.
            cmd.Parameters.AddWithValue("@codigo", If(codigoassinalados, String.Empty))
            cmd2.Parameters.AddWithValue("@codigo", If(codigoassinalados, String.Empty))
            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()

                'Carregando Query no DataAdapter
                Dim da As New MySqlDataAdapter(cmd2)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)
                cn2.Close()
            Else
                'Preparar Intrução para SqlServer
                cmd.CommandText = strInstrucao
                cmd.Connection = cn

                'Abrindo Conexão com o Banco de Dados SqlServer
                cn.Open()

                'Carregando Query no DataAdapter
                Dim da As New SqlDataAdapter(cmd)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)

                cn.Close()
            End If
            ' "0" means not found and "1" means at least one row. Failures return text starting
            ' with "ERRO: ", so callers must compare the exact strings.
            If ds.Rows.Count = 0 Then

                Return "0"
            End If

            Return "1"

        Catch ex As Exception
            Dim strErro = Err.Description
            Return "ERRO: " & Mid(strErro, 1, 100)
        Finally
            cn.Close()
            cn2.Close()
        End Try

    End Function
    Public Function GravarPreassinalado(Tipo As Integer, codigo As String, descricao As String, retorno As String, saida As String, tipobase As String, strconexao As String) As String
        ' The work runs on a fresh instance, so this instance's strInstrucao keeps its previous
        ' value.
        Dim bassinalados As New Dadospreassinalados
        Dim passinalados As New preassinaladosObj
        ' codigo is text but the field is Integer. A non-numeric value throws here, outside any
        ' Try, so the exception reaches the caller.
        passinalados.codigo = codigo
        passinalados.descricao = descricao
        passinalados.retorno = retorno
        passinalados.saida = saida

        ' Tipo 0 updates an existing entry; any other value inserts a new one.
        If Tipo = 0 Then
            ' tipobase arrives as String and is converted to Integer for the call. Text that is
            ' not numeric throws to the caller.
            Return bassinalados.Atualizarpreassinalado(passinalados, tipobase, strconexao)
        Else

            Return bassinalados.Gravarassinalado(passinalados, tipobase, strconexao)
        End If


    End Function

    Function Retornatotalderegistrosdatabelaassinalados(tipobase As String, Strconexao As String) As String
        'Variáveis
        Dim ds As New DataTable
        Dim QTDCadastros As String
        Dim dsA As New DataSet

        Dim cn As New SqlConnection(Strconexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)

        Dim cn2 As New MySqlConnection(Strconexao)
        Dim cmd2 As New MySqlCommand(strInstrucao, cn2)
        Try

            strInstrucao = "SELECT COUNT(*) FROM preassinalados"

            If tipobase = "2" Then
                'Preparar Intrução para MySQL
                cmd2.CommandText = strInstrucao
                cmd2.Connection = cn2

                'Abrindo Conexão com o Banco de Dados MySQL
                cn2.Open()

                'Carregando Query no DataAdapter
                Dim da As New MySqlDataAdapter(cmd2)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)
                cn2.Close()
            Else
                'Preparar Intrução para SqlServer
                cmd.CommandText = strInstrucao
                cmd.Connection = cn

                'Abrindo Conexão com o Banco de Dados SqlServer
                cn.Open()

                'Carregando Query no DataAdapter
                Dim da As New SqlDataAdapter(cmd)

                'Preencher o DataSet com os dados
                da.Fill(dsA)

                'Atribuir DataSet para DataTable     
                ds = dsA.Tables(0)

                cn.Close()
            End If

            Dim obj As DataRow
            For Each obj In ds.Rows
                ' COUNT always returns exactly one row, so the first row's value is returned as
                ' text, for example "17".
                Return Convert.ToInt32(obj(0).ToString)

            Next

            ' "ERRO" stands for both no row and any failure, so callers cannot tell the two apart.
            Return "ERRO"

        Catch myerror As Exception
            Return "ERRO"
        Finally
            cn.Close()
            cn2.Close()
        End Try
    End Function
End Class
