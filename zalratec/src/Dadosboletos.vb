' Reads and writes rows of the boletos table on either MySQL, through MySqlConnector, or SQL
' Server, chosen on each call by tipobase: 2 selects MySQL and any other value selects SQL Server.
' Every method builds both a SqlConnection and a MySqlConnection from the same connection string.
' It writes its SQL into the shared strInstrucao field, copies that text into the command it uses,
' and binds values as named parameters. boletosObj carries one row into the insert and update
' methods. The read methods return positional string lists or sentinel values such as
' "NAOENCONTRADO", "ERRO", "0", "1" or -1, and each method opens and closes its own connection.
Imports System.Collections.Generic
Imports System.Linq
Imports System
Imports System.Web
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports MySqlConnector

Public Class Dadosboletos

    ''' <summary>
    ''' Holds the SQL text of the most recent statement built by any method of this instance. Each
    ''' method passes the old value to its command constructors, then assigns new SQL here and
    ''' copies it into CommandText before executing, so only text set within the same call is ever
    ''' run.
    ''' </summary>
    Public strInstrucao As String = String.Empty


    ''' <summary>
    ''' One boleto row as consumed by Gravarboleto and Atualizarboleto, whose 38 fields are each
    ''' bound to the parameter of the same name. Amounts, dates and percentages are kept as strings
    ''' and sent as text parameters, so the database has to accept that text for the target columns.
    ''' </summary>
    Public Class boletosObj
        ''' <summary>
        ''' Row key used by the UPDATE's WHERE clause; Gravarboleto inserts this value exactly as
        ''' given and returns it on success, so it must be set before saving.
        ''' </summary>
        Public codigo As Integer = 0
        Public codcliente As String = String.Empty
        ''' <summary>
        ''' Default uses a comma as the decimal mark, so an untouched object writes the text "0,00"
        ''' to valor.
        ''' </summary>
        Public valor As String = "0,00"
        Public nossonumero As String = String.Empty
        Public obs As String = String.Empty
        Public especie As Integer = 0
        Public datacadastro As String = String.Empty
        Public codavalista As String = String.Empty
        Public possuiavalista As Boolean = False
        Public tipocarteira As Integer = 0
        Public vencimento As String = String.Empty
        Public codcarteira As String = String.Empty
        Public parcela As String = String.Empty
        ''' <summary>
        ''' Has no initializer, so it stays Nothing until set, unlike the neighbouring string fields
        ''' that start as empty strings.
        ''' </summary>
        Public totalparcelas As String
        ''' <summary>
        ''' The Boolean flags without an initializer, here and below, start as False and are written
        ''' as such by insert and update.
        ''' </summary>
        Public recebido As Boolean
        Public impresso As Boolean
        Public protestado As Boolean
        Public custoprotesto As String = String.Empty
        Public prazojuros As String = String.Empty
        Public jurosmora As String = String.Empty
        Public percentualmulta As String = String.Empty
        Public percentualabatimento As String = String.Empty
        Public descontopordia As Boolean
        Public percentualdescontodia As String = String.Empty
        Public mensagemlinha1 As String = String.Empty
        Public mensagemlinha2 As String = String.Empty
        Public mensagemlinha3 As String = String.Empty
        Public origem As String = String.Empty
        Public codorigem As String = String.Empty
        Public codigodebarras As String = String.Empty
        Public datapagamento As String = String.Empty
        Public valorrecebido As String = String.Empty
        Public acaoboleto As String = String.Empty
        Public numerodiasparacaoboleto As String = String.Empty
        Public tipoaceiteboleto As String = String.Empty
        Public valorminimoboleto As String = String.Empty
        Public valormaximoboleto As String = String.Empty
        Public tipojuros As String = String.Empty




    End Class


    ''' <summary>
    ''' Looks up a boleto by codigo and returns its columns as strings in a fixed positional order.
    ''' An empty codigoboleto uses no WHERE clause or parameter, and so does Nothing, which Visual
    ''' Basic compares equal to "". The query then spans the whole table, but only the first row
    ''' returned is read. The result takes one of three shapes: the 39-entry field list,
    ''' {"NAOENCONTRADO", codigoboleto} when no row comes back, or {"ERRO", description, number}
    ''' when anything inside the Try fails.
    ''' </summary>
    Public Function Retornadadosboletos(codigoboleto As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim sqlConexao As SqlConnection
            Dim sqlComando As SqlCommand
            Dim myConexao As MySqlConnection
            Dim myComando As MySqlCommand
            Dim TabelaRemessas As DataTable
            Dim Ds As DataSet

            sqlConexao = New SqlConnection(strConexao)
            sqlComando = New SqlCommand(strInstrucao, sqlConexao)
            myConexao = New MySqlConnection(strConexao)
            myComando = New MySqlCommand(strInstrucao, myConexao)
            TabelaRemessas = New DataTable
            Ds = New DataSet

            ' The SQL is chosen before binding because the @codigo parameter is added below only
            ' when the text actually contains that placeholder.
            If codigoboleto = "" Then
                strInstrucao = "SELECT * FROM boletos"
            Else
                strInstrucao = "SELECT * FROM boletos where codigo = @codigo"
            End If

            ' tipobase is an Integer compared with the string "2"; Visual Basic converts the
            ' string and compares numerically, so only the value 2 reaches the MySQL branch.
            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao
                ' The code is bound exactly as the caller's string; the same condition as the
                ' SELECT choice keeps placeholder and parameter in step.
                If codigoboleto <> "" Then myComando.Parameters.AddWithValue("@codigo", codigoboleto)

                myConexao.Open()
                ' The inner Try/Finally closes the connection even when Fill throws; the exception
                ' then travels to the outer Catch, which turns it into the ERRO list.
                Try
                    Dim Da As MySqlDataAdapter
                    Da = New MySqlDataAdapter(myComando)
                    Da.Fill(Ds)

                    ' Fill places the result set in the first table of the DataSet, so Tables(0)
                    ' holds the query result for the loop below.
                    TabelaRemessas = Ds.Tables(0)
                Finally
                    myConexao.Close()
                End Try

            Else
                ' Same steps as the MySQL branch, with SqlClient types; both branches must stay
                ' aligned on SQL text and parameters.
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                If codigoboleto <> "" Then sqlComando.Parameters.AddWithValue("@codigo", codigoboleto)

                sqlConexao.Open()
                Try
                    Dim Da As SqlDataAdapter
                    Da = New SqlDataAdapter(sqlComando)
                    Da.Fill(Ds)

                    TabelaRemessas = Ds.Tables(0)
                Finally
                    sqlConexao.Close()
                End Try

            End If

            ' Entries follow the order of the Add calls below, not the field order of boletosObj,
            ' and datacadastro is written at index 2 and again at index 7. A reader of the list
            ' must use these positions: for example index 3 is valor, 11 is vencimento, 30 is
            ' codigodebarras and 38 is tipojuros.
            Dim listadadosboleto As New List(Of String)

            For Each RegistrosRemessas As DataRow In TabelaRemessas.Rows

                ' ToString turns a DBNull column into "", so null database values appear as empty
                ' strings rather than Nothing.
                listadadosboleto.Add(RegistrosRemessas.Item("codigo").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("codcliente").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("datacadastro").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("valor").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("nossonumero").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("obs").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("especie").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("datacadastro").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("codavalista").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("possuiavalista").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("tipocarteira").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("vencimento").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("codcarteira").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("parcela").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("totalparcelas").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("recebido").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("impresso").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("protestado").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("custoprotesto").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("prazojuros").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("jurosmora").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("percentualmulta").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("percentualabatimento").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("descontopordia").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("percentualdescontodia").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("mensagemlinha1").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("mensagemlinha2").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("mensagemlinha3").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("origem").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("codorigem").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("codigodebarras").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("datapagamento").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("valorrecebido").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("acaoboleto").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("numerodiasparacaoboleto").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("tipoaceiteboleto").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("valorminimoboleto").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("valormaximoboleto").ToString)
                listadadosboleto.Add(RegistrosRemessas.Item("tipojuros").ToString)


                ' Returning inside the loop means only the first row is converted; with an empty
                ' codigoboleto that is the first row of the unfiltered result.
                Return listadadosboleto
            Next


            ' Reached only when the query returned no rows; the requested code is echoed back at
            ' index 1 so the caller can report which code was missing.
            Dim listadadosclientenaoencontrado As New List(Of String)

            listadadosclientenaoencontrado.Add("NAOENCONTRADO")
            listadadosclientenaoencontrado.Add(codigoboleto)

            Return listadadosclientenaoencontrado

        Catch ex As Exception

            ' Err is filled from the caught exception, so Description carries its message;
            ' Err.Number is an Integer that is converted implicitly when added as the string at
            ' index 2.
            Dim listadadosclienteErro As New List(Of String)

            listadadosclienteErro.Add("ERRO")
            listadadosclienteErro.Add(Err.Description)
            listadadosclienteErro.Add(Err.Number)

            Return listadadosclienteErro

        End Try
    End Function


    ''' <summary>
    ''' Returns every codigo in boletos as a zero-padded string of at least eight digits, a single
    ''' "NAOENCONTRADO" entry when the table is empty, or a single entry made of "ERRO", the error
    ''' number, " - " and the description. Unlike Retornadadosboletos, the error arrives as one
    ''' concatenated string instead of separate entries.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosboletos(tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim sqlConexao As SqlConnection
            Dim sqlComando As SqlCommand
            Dim myConexao As MySqlConnection
            Dim myComando As MySqlCommand
            Dim TabelaRemessas As DataTable
            Dim Ds As DataSet

            sqlConexao = New SqlConnection(strConexao)
            sqlComando = New SqlCommand(strInstrucao, sqlConexao)
            myConexao = New MySqlConnection(strConexao)
            myComando = New MySqlCommand(strInstrucao, myConexao)
            TabelaRemessas = New DataTable
            Ds = New DataSet

            ' The statement has no filter, so no parameters are bound in either branch.
            strInstrucao = "Select codigo FROM boletos"

            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao

                myConexao.Open()

                Dim Da As MySqlDataAdapter
                Da = New MySqlDataAdapter(myComando)
                ' The result set lands in Ds.Tables(0), which replaces the empty DataTable created
                ' above.
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                myConexao.Close()

            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao

                sqlConexao.Open()

                Dim Da As SqlDataAdapter
                Da = New SqlDataAdapter(sqlComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                sqlConexao.Close()

            End If

            ' An empty table yields the one-element NAOENCONTRADO list instead of an empty list,
            ' so callers always receive at least one entry.
            If TabelaRemessas.Rows.Count = 0 Then

                Dim listadadosboletonaoencontrado As New List(Of String)

                listadadosboletonaoencontrado.Add("NAOENCONTRADO")

                Return listadadosboletonaoencontrado
            Else

                Dim listacodigosboletos As New List(Of String)

                For Each RegistrosRemessas As DataRow In TabelaRemessas.Rows
                    Dim codigo As String = RegistrosRemessas.Item("codigo").ToString
                    ' Int converts the text to a number and drops any fraction, then the format
                    ' pads it to at least eight digits: codigo 42 becomes "00000042", while a
                    ' nine-digit code keeps all nine. A non-numeric codigo makes Int throw, which
                    ' abandons the whole list and returns the ERRO entry instead.
                    listacodigosboletos.Add(Format(Int(codigo), "0000000#"))

                Next

                Return listacodigosboletos

            End If

        Catch ex As Exception
            Dim listadadosboleto As New List(Of String)
            ' The number comes before the description with no space after "ERRO", so the whole
            ' message sits in index 0.
            listadadosboleto.Add("ERRO" & Err.Number & " - " & Err.Description & "")
            Return listadadosboleto

        End Try
    End Function


    ''' <summary>
    ''' Overwrites every column of the boletos row whose codigo matches boletos.codigo with the
    ''' object's values. On success it returns "1"; on failure it returns "ERRO: Atualizando
    ''' Usuário: " plus up to 100 characters of the error message. The affected-row count from
    ''' ExecuteNonQuery is discarded, so a codigo that matches no row still returns "1".
    ''' </summary>
    Public Function Atualizarboleto(boletos As boletosObj, tipobase As Integer, strConexao As String) As String
        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        ' Both connections are created before the Try so the Finally block can reach them; only
        ' the one selected by tipobase is ever opened.
        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        Try
            ' Every column except codigo is assigned, so fields left at their boletosObj defaults
            ' overwrite whatever is stored; codigo only selects the row.
            strInstrucao = "UPDATE boletos Set " &
                            "codcliente = @codcliente , " &
                            "valor = @valor , " &
                            "nossonumero = @nossonumero , " &
                            "obs = @obs , " &
                            " especie = @especie , " &
                            "datacadastro = @datacadastro ,  " &
                            " codavalista = @codavalista, " &
                            "possuiavalista =@possuiavalista , " &
                            "tipocarteira = @tipocarteira, " &
                            "vencimento = @vencimento , " &
                            "codcarteira = @codcarteira, " &
                            "parcela = @parcela, " &
                            "totalparcelas = @totalparcelas , " &
                            "recebido = @recebido, " &
                            "impresso = @impresso, " &
                            "protestado = @protestado , " &
                            "custoprotesto = @custoprotesto, " &
                            "prazojuros = @prazojuros, " &
                            "jurosmora = @jurosmora, " &
                            "percentualmulta = @percentualmulta, " &
                            "percentualabatimento = @percentualabatimento , " &
                            "descontopordia = @descontopordia , " &
                            "percentualdescontodia = @percentualdescontodia, " &
                            "mensagemlinha1 = @mensagemlinha1,  " &
                            "mensagemlinha2 = @mensagemlinha2  , " &
                            " mensagemlinha3 = @mensagemlinha3 ,  " &
                            "origem = @origem,  " &
                            " codorigem = @codorigem, " &
                            "codigodebarras = @codigodebarras , " &
                            "datapagamento = @datapagamento , " &
                            "valorrecebido = @valorrecebido,  " &
                            "acaoboleto = @acaoboleto , " &
                            "numerodiasparacaoboleto = @numerodiasparacaoboleto , " &
                            "tipoaceiteboleto = @tipoaceiteboleto , " &
                            "valorminimoboleto = @valorminimoboleto, " &
                            "valormaximoboleto = @valormaximoboleto , " &
                            "tipojuros = @tipojuros " &
                            "Where codigo = @codigo"
            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao

                ' Both branches bind the same 38 parameters by name; a column added to the UPDATE
                ' text needs a matching AddWithValue in each branch, or the statement fails with a
                ' missing parameter.
                myComando.Parameters.AddWithValue("@codigo", boletos.codigo)
                myComando.Parameters.AddWithValue("@codcliente", boletos.codcliente)
                myComando.Parameters.AddWithValue("@valor", boletos.valor)
                myComando.Parameters.AddWithValue("@nossonumero", boletos.nossonumero)
                myComando.Parameters.AddWithValue("@obs", boletos.obs)
                myComando.Parameters.AddWithValue("@especie", boletos.especie)
                myComando.Parameters.AddWithValue("@datacadastro", boletos.datacadastro)
                myComando.Parameters.AddWithValue("@codavalista", boletos.codavalista)
                myComando.Parameters.AddWithValue("@possuiavalista", boletos.possuiavalista)
                myComando.Parameters.AddWithValue("@tipocarteira", boletos.tipocarteira)
                myComando.Parameters.AddWithValue("@vencimento", boletos.vencimento)
                myComando.Parameters.AddWithValue("@codcarteira", boletos.codcarteira)
                myComando.Parameters.AddWithValue("@parcela", boletos.parcela)
                myComando.Parameters.AddWithValue("@totalparcelas", boletos.totalparcelas)
                myComando.Parameters.AddWithValue("@recebido", boletos.recebido)
                myComando.Parameters.AddWithValue("@impresso", boletos.impresso)
                myComando.Parameters.AddWithValue("@protestado", boletos.protestado)
                myComando.Parameters.AddWithValue("@custoprotesto", boletos.custoprotesto)
                myComando.Parameters.AddWithValue("@prazojuros", boletos.prazojuros)
                myComando.Parameters.AddWithValue("@jurosmora", boletos.jurosmora)
                myComando.Parameters.AddWithValue("@percentualmulta", boletos.percentualmulta)
                myComando.Parameters.AddWithValue("@percentualabatimento", boletos.percentualabatimento)
                myComando.Parameters.AddWithValue("@descontopordia", boletos.descontopordia)
                myComando.Parameters.AddWithValue("@percentualdescontodia", boletos.percentualdescontodia)
                myComando.Parameters.AddWithValue("@mensagemlinha1", boletos.mensagemlinha1)
                myComando.Parameters.AddWithValue("@mensagemlinha2", boletos.mensagemlinha2)
                myComando.Parameters.AddWithValue("@mensagemlinha3", boletos.mensagemlinha3)
                myComando.Parameters.AddWithValue("@origem", boletos.origem)
                myComando.Parameters.AddWithValue("@codorigem", boletos.codorigem)
                myComando.Parameters.AddWithValue("@codigodebarras", boletos.codigodebarras)
                myComando.Parameters.AddWithValue("@datapagamento", boletos.datapagamento)
                myComando.Parameters.AddWithValue("@valorrecebido", boletos.valorrecebido)
                myComando.Parameters.AddWithValue("@acaoboleto", boletos.acaoboleto)
                myComando.Parameters.AddWithValue("@numerodiasparacaoboleto", boletos.numerodiasparacaoboleto)
                myComando.Parameters.AddWithValue("@tipoaceiteboleto", boletos.tipoaceiteboleto)
                myComando.Parameters.AddWithValue("@valorminimoboleto", boletos.valorminimoboleto)
                myComando.Parameters.AddWithValue("@valormaximoboleto", boletos.valormaximoboleto)
                myComando.Parameters.AddWithValue("@tipojuros", boletos.tipojuros)


                ' The connection opens only after all parameters are bound and closes straight
                ' after the single statement, so it stays open only for that statement.
                myConexao.Open()
                myComando.ExecuteNonQuery()
                myConexao.Close()
                Return "1"
            Else
                ' SQL Server path, identical in SQL text and parameter names to the MySQL branch
                ' above.
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao

                sqlComando.Parameters.AddWithValue("@codigo", boletos.codigo)
                sqlComando.Parameters.AddWithValue("@codcliente", boletos.codcliente)
                sqlComando.Parameters.AddWithValue("@valor", boletos.valor)
                sqlComando.Parameters.AddWithValue("@nossonumero", boletos.nossonumero)
                sqlComando.Parameters.AddWithValue("@obs", boletos.obs)
                sqlComando.Parameters.AddWithValue("@especie", boletos.especie)
                sqlComando.Parameters.AddWithValue("@datacadastro", boletos.datacadastro)
                sqlComando.Parameters.AddWithValue("@codavalista", boletos.codavalista)
                sqlComando.Parameters.AddWithValue("@possuiavalista", boletos.possuiavalista)
                sqlComando.Parameters.AddWithValue("@tipocarteira", boletos.tipocarteira)
                sqlComando.Parameters.AddWithValue("@vencimento", boletos.vencimento)
                sqlComando.Parameters.AddWithValue("@codcarteira", boletos.codcarteira)
                sqlComando.Parameters.AddWithValue("@parcela", boletos.parcela)
                sqlComando.Parameters.AddWithValue("@totalparcelas", boletos.totalparcelas)
                sqlComando.Parameters.AddWithValue("@recebido", boletos.recebido)
                sqlComando.Parameters.AddWithValue("@impresso", boletos.impresso)
                sqlComando.Parameters.AddWithValue("@protestado", boletos.protestado)
                sqlComando.Parameters.AddWithValue("@custoprotesto", boletos.custoprotesto)
                sqlComando.Parameters.AddWithValue("@prazojuros", boletos.prazojuros)
                sqlComando.Parameters.AddWithValue("@jurosmora", boletos.jurosmora)
                sqlComando.Parameters.AddWithValue("@percentualmulta", boletos.percentualmulta)
                sqlComando.Parameters.AddWithValue("@percentualabatimento", boletos.percentualabatimento)
                sqlComando.Parameters.AddWithValue("@descontopordia", boletos.descontopordia)
                sqlComando.Parameters.AddWithValue("@percentualdescontodia", boletos.percentualdescontodia)
                sqlComando.Parameters.AddWithValue("@mensagemlinha1", boletos.mensagemlinha1)
                sqlComando.Parameters.AddWithValue("@mensagemlinha2", boletos.mensagemlinha2)
                sqlComando.Parameters.AddWithValue("@mensagemlinha3", boletos.mensagemlinha3)
                sqlComando.Parameters.AddWithValue("@origem", boletos.origem)
                sqlComando.Parameters.AddWithValue("@codorigem", boletos.codorigem)
                sqlComando.Parameters.AddWithValue("@codigodebarras", boletos.codigodebarras)
                sqlComando.Parameters.AddWithValue("@datapagamento", boletos.datapagamento)
                sqlComando.Parameters.AddWithValue("@valorrecebido", boletos.valorrecebido)
                sqlComando.Parameters.AddWithValue("@acaoboleto", boletos.acaoboleto)
                sqlComando.Parameters.AddWithValue("@numerodiasparacaoboleto", boletos.numerodiasparacaoboleto)
                sqlComando.Parameters.AddWithValue("@tipoaceiteboleto", boletos.tipoaceiteboleto)
                sqlComando.Parameters.AddWithValue("@valorminimoboleto", boletos.valorminimoboleto)
                sqlComando.Parameters.AddWithValue("@valormaximoboleto", boletos.valormaximoboleto)
                sqlComando.Parameters.AddWithValue("@tipojuros", boletos.tipojuros)

            
                sqlConexao.Open()
                sqlComando.ExecuteNonQuery()
                sqlConexao.Close()
                Return "1"
            End If
        Catch ex As Exception
            Dim TextoErro As String = Err.Description
            ' Mid(TextoErro, 1, 100) keeps the first 100 characters; a shorter message is returned
            ' whole.
            Return "ERRO: Atualizando Usuário: " & Mid(TextoErro, 1, 100)
        Finally
            ' Runs after either branch returns or fails; closing a connection that was never
            ' opened, or that was already closed above, does nothing.
            myConexao.Close()
            sqlConexao.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes the boletos row with the given codigo and returns True once the statement executes,
    ''' whether or not a row matched. Any exception yields False, with no detail about the cause.
    ''' </summary>
    Public Function Excluirboleto(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        strInstrucao = "DELETE FROM boletos WHERE codigo = @codigo"

        Try

            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao

                ' codigo is an Integer here, so the parameter is bound as a number, whereas
                ' Retornadadosboletos binds its code as a string.
                myComando.Parameters.AddWithValue("@codigo", codigo)

                myConexao.Open()
                myComando.ExecuteNonQuery()
                myConexao.Close()

                Return True
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao

                sqlComando.Parameters.AddWithValue("@codigo", codigo)

                sqlConexao.Open()
                sqlComando.ExecuteNonQuery()
                sqlConexao.Close()

                Return True
            End If


        Catch ex As Exception
            Return False
        Finally
            myConexao.Close()
            sqlConexao.Close()
        End Try

    End Function

    ''' <summary>
    ''' Inserts boletos as a new row and returns its codigo converted to a string, so 42 becomes
    ''' "42". On failure it returns "ERRO: Não foi possível SALVAR boleto! " plus up to 100
    ''' characters of the message. The method does not compute a codigo, so the caller must set one
    ''' that the table will accept.
    ''' </summary>
    Public Function Gravarboleto(boletos As boletosObj, tipobase As Integer, strConexao As String) As String
        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        Try
            ' No column list is given, so the 38 values are matched to the table's columns by
            ' position. The table must have exactly these columns in this order, and reordering
            ' the placeholders here puts values into the wrong columns.
            strInstrucao = "INSERT INTO boletos VALUES(" &
                           "@codigo, " &
                           " @codcliente, " &
                           "@valor ," &
                           "@nossonumero , " &
                           "@obs ," &
                           "@especie , " &
                           "@datacadastro, " &
                           "  @codavalista, " &
                           "@possuiavalista , " &
                           "@tipocarteira, " &
                           " @vencimento , " &
                           "@codcarteira, " &
                           " @parcela, " &
                           "@totalparcelas , " &
                           " @recebido, " &
                           " @impresso, " &
                           " @protestado , " &
                           "@custoprotesto, " &
                           "@prazojuros, " &
                           "  @jurosmora, " &
                           " @percentualmulta, " &
                           "@percentualabatimento , " &
                           " @descontopordia , " &
                           "@percentualdescontodia, " &
                            "@mensagemlinha1, " &
                            "@mensagemlinha2  , " &
                            " @mensagemlinha3 , " &
                            "@origem, " &
                            "  @codorigem , " &
                            "@codigodebarras , " &
                            "@datapagamento , " &
                            "@valorrecebido , " &
                            "@acaoboleto , " &
                            " @numerodiasparacaoboleto , " &
                            " @tipoaceiteboleto , " &
                            " @valorminimoboleto,  " &
                            "@valormaximoboleto, " &
                            "@tipojuros )"



            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao

                ' Parameters are bound by name, so their order here does not matter; only the
                ' placeholder order in the VALUES list decides which column receives each value.
                myComando.Parameters.AddWithValue("@codigo", boletos.codigo)
                myComando.Parameters.AddWithValue("@codcliente", boletos.codcliente)
                myComando.Parameters.AddWithValue("@valor", boletos.valor)
                myComando.Parameters.AddWithValue("@nossonumero", boletos.nossonumero)
                myComando.Parameters.AddWithValue("@obs", boletos.obs)
                myComando.Parameters.AddWithValue("@especie", boletos.especie)
                myComando.Parameters.AddWithValue("@datacadastro", boletos.datacadastro)
                myComando.Parameters.AddWithValue("@codavalista", boletos.codavalista)
                myComando.Parameters.AddWithValue("@possuiavalista", boletos.possuiavalista)
                myComando.Parameters.AddWithValue("@tipocarteira", boletos.tipocarteira)
                myComando.Parameters.AddWithValue("@vencimento", boletos.vencimento)
                myComando.Parameters.AddWithValue("@codcarteira", boletos.codcarteira)
                myComando.Parameters.AddWithValue("@parcela", boletos.parcela)
                myComando.Parameters.AddWithValue("@totalparcelas", boletos.totalparcelas)
                myComando.Parameters.AddWithValue("@recebido", boletos.recebido)
                myComando.Parameters.AddWithValue("@impresso", boletos.impresso)
                myComando.Parameters.AddWithValue("@protestado", boletos.protestado)
                myComando.Parameters.AddWithValue("@custoprotesto", boletos.custoprotesto)
                myComando.Parameters.AddWithValue("@prazojuros", boletos.prazojuros)
                myComando.Parameters.AddWithValue("@jurosmora", boletos.jurosmora)
                myComando.Parameters.AddWithValue("@percentualmulta", boletos.percentualmulta)
                myComando.Parameters.AddWithValue("@percentualabatimento", boletos.percentualabatimento)
                myComando.Parameters.AddWithValue("@descontopordia", boletos.descontopordia)
                myComando.Parameters.AddWithValue("@percentualdescontodia", boletos.percentualdescontodia)
                myComando.Parameters.AddWithValue("@mensagemlinha1", boletos.mensagemlinha1)
                myComando.Parameters.AddWithValue("@mensagemlinha2", boletos.mensagemlinha2)
                myComando.Parameters.AddWithValue("@mensagemlinha3", boletos.mensagemlinha3)
                myComando.Parameters.AddWithValue("@origem", boletos.origem)
                myComando.Parameters.AddWithValue("@codorigem", boletos.codorigem)
                myComando.Parameters.AddWithValue("@codigodebarras", boletos.codigodebarras)
                myComando.Parameters.AddWithValue("@datapagamento", boletos.datapagamento)
                myComando.Parameters.AddWithValue("@valorrecebido", boletos.valorrecebido)
                myComando.Parameters.AddWithValue("@acaoboleto", boletos.acaoboleto)
                myComando.Parameters.AddWithValue("@numerodiasparacaoboleto", boletos.numerodiasparacaoboleto)
                myComando.Parameters.AddWithValue("@tipoaceiteboleto", boletos.tipoaceiteboleto)
                myComando.Parameters.AddWithValue("@valorminimoboleto", boletos.valorminimoboleto)
                myComando.Parameters.AddWithValue("@valormaximoboleto", boletos.valormaximoboleto)
                myComando.Parameters.AddWithValue("@tipojuros", boletos.tipojuros)

                myConexao.Open()
                myComando.ExecuteNonQuery()
                myConexao.Close()
                ' The Integer codigo is converted implicitly to the String return type.
                Return boletos.codigo
            Else
                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao

                sqlComando.Parameters.AddWithValue("@codigo", boletos.codigo)
                sqlComando.Parameters.AddWithValue("@codcliente", boletos.codcliente)
                sqlComando.Parameters.AddWithValue("@valor", boletos.valor)
                sqlComando.Parameters.AddWithValue("@nossonumero", boletos.nossonumero)
                sqlComando.Parameters.AddWithValue("@obs", boletos.obs)
                sqlComando.Parameters.AddWithValue("@especie", boletos.especie)
                sqlComando.Parameters.AddWithValue("@datacadastro", boletos.datacadastro)
                sqlComando.Parameters.AddWithValue("@codavalista", boletos.codavalista)
                sqlComando.Parameters.AddWithValue("@possuiavalista", boletos.possuiavalista)
                sqlComando.Parameters.AddWithValue("@tipocarteira", boletos.tipocarteira)
                sqlComando.Parameters.AddWithValue("@vencimento", boletos.vencimento)
                sqlComando.Parameters.AddWithValue("@codcarteira", boletos.codcarteira)
                sqlComando.Parameters.AddWithValue("@parcela", boletos.parcela)
                sqlComando.Parameters.AddWithValue("@totalparcelas", boletos.totalparcelas)
                sqlComando.Parameters.AddWithValue("@recebido", boletos.recebido)
                sqlComando.Parameters.AddWithValue("@impresso", boletos.impresso)
                sqlComando.Parameters.AddWithValue("@protestado", boletos.protestado)
                sqlComando.Parameters.AddWithValue("@custoprotesto", boletos.custoprotesto)
                sqlComando.Parameters.AddWithValue("@prazojuros", boletos.prazojuros)
                sqlComando.Parameters.AddWithValue("@jurosmora", boletos.jurosmora)
                sqlComando.Parameters.AddWithValue("@percentualmulta", boletos.percentualmulta)
                sqlComando.Parameters.AddWithValue("@percentualabatimento", boletos.percentualabatimento)
                sqlComando.Parameters.AddWithValue("@descontopordia", boletos.descontopordia)
                sqlComando.Parameters.AddWithValue("@percentualdescontodia", boletos.percentualdescontodia)
                sqlComando.Parameters.AddWithValue("@mensagemlinha1", boletos.mensagemlinha1)
                sqlComando.Parameters.AddWithValue("@mensagemlinha2", boletos.mensagemlinha2)
                sqlComando.Parameters.AddWithValue("@mensagemlinha3", boletos.mensagemlinha3)
                sqlComando.Parameters.AddWithValue("@origem", boletos.origem)
                sqlComando.Parameters.AddWithValue("@codorigem", boletos.codorigem)
                sqlComando.Parameters.AddWithValue("@codigodebarras", boletos.codigodebarras)
                sqlComando.Parameters.AddWithValue("@datapagamento", boletos.datapagamento)
                sqlComando.Parameters.AddWithValue("@valorrecebido", boletos.valorrecebido)
                sqlComando.Parameters.AddWithValue("@acaoboleto", boletos.acaoboleto)
                sqlComando.Parameters.AddWithValue("@numerodiasparacaoboleto", boletos.numerodiasparacaoboleto)
                sqlComando.Parameters.AddWithValue("@tipoaceiteboleto", boletos.tipoaceiteboleto)
                sqlComando.Parameters.AddWithValue("@valorminimoboleto", boletos.valorminimoboleto)
                sqlComando.Parameters.AddWithValue("@valormaximoboleto", boletos.valormaximoboleto)
                sqlComando.Parameters.AddWithValue("@tipojuros", boletos.tipojuros)

                sqlConexao.Open()
                sqlComando.ExecuteNonQuery()
                sqlConexao.Close()
                Return boletos.codigo

            End If
        Catch ex As Exception
            Dim TextoErro As String = Err.Description
            ' Trims the database message to its first 100 characters after a fixed prefix,
            ' matching the length limit used by the other writers.
            Return "ERRO: Não foi possível SALVAR boleto! " & Mid(Err.Description, 1, 100)
        Finally
            myConexao.Close()
            sqlConexao.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest codigo in boletos, 0 when the table is empty, and -1 when the query
    ''' fails or the value cannot be converted to Int32. MAX over an empty table still yields one
    ''' row whose value is NULL, and ToString turns that DBNull into "", which selects the 0 branch.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoboletos(tipobase As Integer, strConexao As String) As Integer
        Dim TabelaRemessas As DataTable
        Dim Ds As DataSet

        TabelaRemessas = New DataTable
        Ds = New DataSet

        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        Try
            ' The aggregate has no alias, so the loop below reads the value by index 0 instead of
            ' by name.
            strInstrucao = "SELECT max(codigo) FROM boletos"

            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao

                myConexao.Open()

                Dim Da As MySqlDataAdapter
                Da = New MySqlDataAdapter(myComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                myConexao.Close()

            Else

                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao

                sqlConexao.Open()

                Dim Da As SqlDataAdapter
                Da = New SqlDataAdapter(sqlComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                sqlConexao.Close()

            End If


            ' The loop runs at most once in effect, because both branches inside it return on the
            ' first row.
            For Each RegistrosRemessas As DataRow In TabelaRemessas.Rows

                Dim codigoultimo = RegistrosRemessas.Item(0).ToString


                If codigoultimo = "" Then
                    Return 0
                Else
                    ' Convert.ToInt32 parses the text, so "137" gives 137; a value beyond the
                    ' Int32 range throws and the Catch returns -1.
                    Return Convert.ToInt32((RegistrosRemessas.Item(0).ToString))
                End If

            Next

            ' An aggregate without GROUP BY returns one row, so this line runs only if no row
            ' comes back; the string "-1" is converted to the Integer -1.
            Return "-1"

        Catch ex As Exception

            Dim TextoErro As String
            TextoErro = Err.Description & " " & Err.Number

            ' Every failure collapses to -1, so callers cannot tell a connection error from a
            ' conversion error; the message built above goes nowhere.
            Return "-1"

        End Try

    End Function

    ''' <summary>
    ''' Tells whether a boleto with the given codigo exists: "1" when the query returns at least one
    ''' row, "0" when it returns none, and "ERRO: " plus up to 100 characters of the message on
    ''' failure. The answers are strings so the error text can share the return type, so callers
    ''' must compare against "1" and "0" explicitly.
    ''' </summary>
    Public Function verificasecodigoboletosexiste(codigoboletos As String, tipobase As Integer, strConexao As String) As String
        Dim TabelaRemessas As DataTable
        Dim Ds As DataSet

        TabelaRemessas = New DataTable
        Ds = New DataSet

        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        Try

            strInstrucao = "SELECT * FROM boletos where codigo = @codigo"

            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao
                ' If(codigoboletos, "") substitutes an empty string when the caller passes
                ' Nothing, so @codigo always has a value bound.
                myComando.Parameters.AddWithValue("@codigo", If(codigoboletos, ""))

                myConexao.Open()

                Dim Da As MySqlDataAdapter
                Da = New MySqlDataAdapter(myComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                myConexao.Close()

            Else

                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@codigo", If(codigoboletos, ""))

                sqlConexao.Open()

                Dim Da As SqlDataAdapter
                Da = New SqlDataAdapter(sqlComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                sqlConexao.Close()

            End If
            ' Only the row count matters; the columns fetched by * are not read.
            If TabelaRemessas.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If

        Catch ex As Exception

            Dim TextoErro As String = Err.Description
            Return "ERRO: " & Mid(TextoErro, 1, 100)

        End Try
    End Function
    ''' <summary>
    ''' Finds the codigo of the boleto whose codigodebarras equals the given text and returns it as
    ''' an Integer. It returns -1 when nothing matches, when the matching codigo is null, or when
    ''' anything fails. If several rows share the barcode, the first row the database returns wins,
    ''' since the loop returns on its first pass.
    ''' </summary>
    Public Function Retornacodboletoviacodbarras(codigobarras As String, tipobase As Integer, strConexao As String) As Integer
        Dim TabelaRemessas As DataTable
        Dim Ds As DataSet

        TabelaRemessas = New DataTable
        Ds = New DataSet

        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        Try

            strInstrucao = "SELECT codigo FROM boletos WHERE codigodebarras=@codigodebarras"

            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao
                ' Substitutes an empty string for Nothing so the barcode parameter is always
                ' bound.
                myComando.Parameters.AddWithValue("@codigodebarras", If(codigobarras, ""))

                myConexao.Open()

                Dim Da As MySqlDataAdapter
                Da = New MySqlDataAdapter(myComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                myConexao.Close()

            Else

                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao
                sqlComando.Parameters.AddWithValue("@codigodebarras", If(codigobarras, ""))

                sqlConexao.Open()

                Dim Da As SqlDataAdapter
                Da = New SqlDataAdapter(sqlComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                sqlConexao.Close()

            End If
            For Each RegistrosRemessas As DataRow In TabelaRemessas.Rows

                Dim codigoultimo = RegistrosRemessas.Item(0).ToString

                ' Unlike the MAX lookups, an empty value maps to -1 here, because this query
                ' returns no row at all when nothing matches, and "" can only come from a stored
                ' null codigo.
                If codigoultimo = "" Then
                    Return "-1"
                Else
                    ' A codigo that does not fit in Int32 throws here and ends in the Catch as -1.
                    Return Convert.ToInt32((RegistrosRemessas.Item(0).ToString))
                End If

            Next

            ' Reached when no row carries this barcode; the string "-1" is converted to the
            ' Integer -1.
            Return "-1"

        Catch ex As Exception

            Dim TextoErro As String
            TextoErro = Err.Description & " " & Err.Number

            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest nossonumero among rows where it is not an empty string, as an Integer.
    ''' It returns 0 when no such row exists, and -1 when the query fails or the maximum is text
    ''' that Convert.ToInt32 cannot parse.
    ''' </summary>
    Public Function RetornaMaiorNOSSONUMEROCadastradoboletos(tipobase As Integer, strConexao As String) As Integer
        Dim TabelaRemessas As DataTable
        Dim Ds As DataSet

        TabelaRemessas = New DataTable
        Ds = New DataSet

        Dim sqlConexao As SqlConnection
        Dim sqlComando As SqlCommand
        Dim myConexao As MySqlConnection
        Dim myComando As MySqlCommand

        sqlConexao = New SqlConnection(strConexao)
        sqlComando = New SqlCommand(strInstrucao, sqlConexao)
        myConexao = New MySqlConnection(strConexao)
        myComando = New MySqlCommand(strInstrucao, myConexao)

        Try
            ' The <> '' filter keeps boletos saved without a nossonumero out of the maximum. Rows
            ' where it is NULL drop out too, because comparing NULL yields unknown.
            strInstrucao = "SELECT max(nossonumero) FROM boletos WHERE nossonumero <> ''"

            If tipobase = "2" Then

                myComando.CommandText = strInstrucao
                myComando.Connection = myConexao

                myConexao.Open()

                Dim Da As MySqlDataAdapter
                Da = New MySqlDataAdapter(myComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                myConexao.Close()

            Else

                sqlComando.CommandText = strInstrucao
                sqlComando.Connection = sqlConexao

                sqlConexao.Open()

                Dim Da As SqlDataAdapter
                Da = New SqlDataAdapter(sqlComando)
                Da.Fill(Ds)

                TabelaRemessas = Ds.Tables(0)

                sqlConexao.Close()

            End If


            For Each RegistrosRemessas As DataRow In TabelaRemessas.Rows

                Dim codigoultimo = RegistrosRemessas.Item(0).ToString


                ' MAX over no qualifying rows still returns one NULL row, which ToString turns
                ' into "", so an empty or all-blank table gives 0.
                If codigoultimo = "" Then
                    Return 0
                Else
                    ' Parsing needs a plain integer string: "000123" gives 123, while text
                    ' containing letters or a value over 2147483647 throws and ends as -1.
                    Return Convert.ToInt32((RegistrosRemessas.Item(0).ToString))
                End If

            Next

            Return "-1"

        Catch ex As Exception

            Dim TextoErro As String
            TextoErro = Err.Description & " " & Err.Number
            ' Any failure, whether connecting, querying or converting, is reported the same way as
            ' -1.
            Return "-1"

        End Try
    End Function


End Class
