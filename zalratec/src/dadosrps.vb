' Stores and reads rows of the rps table, and turns them into NFS-e request XML for a municipal
' web service. Every database method takes tipobase and a connection string: tipobase 2 runs the
' statement through MySqlConnector, any other value through SqlClient, with the same SQL text, and
' each call creates its own connections. Statement text passes through the shared public field
' strInstrucao, which each method overwrites before use. Readers return rows as flat string lists
' in a fixed column order, and the XML builders index those lists by position, so the column order
' of Retornadadosrps is a contract. Most failures come back as values rather than exceptions:
' "ERRO" strings or lists, "NAOENCONTRADO" lists, Nothing or -1.
Imports System.Data.SqlClient
Imports MySqlConnector
Imports System.Text
Imports System.Xml
Imports System.ServiceModel
Imports System.Windows.Forms

''' <summary>
''' Holds the rps data access together with the builders for the query, emission and cancellation
''' requests. The only state an instance keeps between calls is strInstrucao. Several builders
''' create their own Dadosrps, Dadosclientes, Dadosempresas and Dadossubcadastros objects as they
''' run.
''' </summary>
Public Class Dadosrps
    ''' <summary>
    ''' Holds the statement of the most recent call on this instance. Each method overwrites it
    ''' before running. Because the field is public, a caller can read the last SQL text after a
    ''' call returns.
    ''' </summary>
    Public strInstrucao As String = String.Empty
    Dim classebuscaempresas As New Dadosempresas

#Region "Rotinas Padrão"
    ''' <summary>
    ''' Overwrites every column of the row whose codigo equals rps.codigo with the object's fields,
    ''' so a field left at its default replaces the stored value. The caller must therefore pass a
    ''' fully loaded rpsObj. Returns "1" whenever the statement ran, including when no row matched,
    ''' since the affected count is not checked. On failure it returns "ERRO: Atualizando rps: "
    ''' followed by at most the first 100 characters of the error text.
    ''' </summary>
    Function Atualizarrps(ByVal rps As rpsObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        ' Both providers' connection and command objects are built up front, and only the pair
        ' chosen by tipobase is opened. At this point strInstrucao still holds whatever the
        ' previous call left in it, which is why CommandText is assigned again once the new
        ' statement is set.
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)

        Try
            ' Each column has its own named parameter, and both providers bind by name. The order
            ' of the AddWithValue calls below therefore does not have to follow the order in this
            ' text, but every placeholder needs a matching Add in each branch.
            strInstrucao = "UPDATE rps SET dataemissao = @dataemissao , codempresa = @codempresa , codcliente = @codcliente , nomecliente = @nomecliente , cnpjcliente = @cnpjcliente  , codrevendedor = @codrevendedor ,  TsNumeroNfse = @TsNumeroNfse , " &
                "tsCodigoVerificacao = @tsCodigoVerificacao ,   TsStatusRps = @TsStatusRps, TsStatusNfse =@TsStatusNfse , " &
                "tsNaturezaOperacao = @tsNaturezaOperacao, tsRegimeEspecialTributacao = @tsRegimeEspecialTributacao ," &
                " TsNumeroRps = @TsNumeroRps, TsSerieRps = @TsSerieRps, TsTipoRps = @TsTipoRps ," &
                " tsOutrasInformacoes = @tsOutrasInformacoes, TsValor = @TsValor, tsItemListaServico = @tsItemListaServico ," &
                " TsCodigoCnae = @TsCodigoCnae, tsCodigoTributacao = @tsCodigoTributacao, TsAliquota = @TsAliquota, tsDiscriminacao = @tsDiscriminacao, " &
                "tsCodigoObra = @tsCodigoObra ,  tsArt = @tsArt, " &
                " ValorServicos = @ValorServicos,    ValorDeducoes = @ValorDeducoes, ValorPis = @ValorPis , ValorCofins = @ValorCofins, " &
                "ValorInss = @ValorInss,  ValorIr = @ValorIr  ,  ValorCsll = @ValorCsll ,  IssRetido = @IssRetido,   ValorIss = @ValorIss, " &
                "OutrasRetencoes = @OutrasRetencoes , BaseCalculo = @BaseCalculo , Aliquota = @Aliquota,  " &
                " ValorLiquidoNfse = @ValorLiquidoNfse , LoteEnvio = @LoteEnvio, " &
                " DescontoCondicionado = @DescontoCondicionado, DescontoIncondicionado = @DescontoIncondicionado, origem =@origem, codorigem = @codorigem ," &
                " situacaorps = @situacaorps, datacancelamento = @datacancelamento, codmunicipio=   @codmunicipio, tiporecolhimento = @tiporecolhimento," &
                " notasubstituicao = @notasubstituicao , codservicoibge = @codservicoibge, qtdservico = @qtdservico ," &
                " chaveautentica = @chaveautentica , motivocancelamento = @motivocancelamento , linknota = @linknota    " &
                " Where codigo = @codigo"

            ' tipobase is an Integer compared with the string "2". Under Option Strict Off, VB
            ' converts and compares numerically, so 2 selects the MySQL path and every other value
            ' falls through to the SQL Server path below.
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                ' AddWithValue infers each parameter's database type from the .NET type of the
                ' field. The rpsObj field types (Integer, Date or String) therefore decide what
                ' each provider sends for each column.
                cmz.Parameters.AddWithValue("@codigo", rps.codigo)
                cmz.Parameters.AddWithValue("@dataemissao", rps.dataemissao)
                cmz.Parameters.AddWithValue("@codempresa", rps.codempresa)
                cmz.Parameters.AddWithValue("@codcliente", rps.codcliente)
                cmz.Parameters.AddWithValue("@nomecliente", rps.nomecliente)
                cmz.Parameters.AddWithValue("@cnpjcliente", rps.cnpjcliente)
                cmz.Parameters.AddWithValue("@codrevendedor", rps.codrevendedor)
                cmz.Parameters.AddWithValue("@TsNumeroNfse", rps.TsNumeroNfse)
                cmz.Parameters.AddWithValue("@tsCodigoVerificacao", rps.tsCodigoVerificacao)
                cmz.Parameters.AddWithValue("@TsStatusRps", rps.TsStatusRps)
                cmz.Parameters.AddWithValue("@TsStatusNfse", rps.TsStatusNfse)
                cmz.Parameters.AddWithValue("@tsNaturezaOperacao", rps.tsNaturezaOperacao)
                cmz.Parameters.AddWithValue("@tsRegimeEspecialTributacao", rps.tsRegimeEspecialTributacao)
                cmz.Parameters.AddWithValue("@TsNumeroRps", rps.TsNumeroRps)
                cmz.Parameters.AddWithValue("@TsSerieRps", rps.TsSerieRps)
                cmz.Parameters.AddWithValue("@TsTipoRps", rps.TsTipoRps)
                cmz.Parameters.AddWithValue("@tsOutrasInformacoes", rps.tsOutrasInformacoes)
                cmz.Parameters.AddWithValue("@TsValor", rps.TsValor)
                cmz.Parameters.AddWithValue("@tsItemListaServico", rps.tsItemListaServico)
                cmz.Parameters.AddWithValue("@TsCodigoCnae", rps.TsCodigoCnae)
                cmz.Parameters.AddWithValue("@tsCodigoTributacao", rps.tsCodigoTributacao)
                cmz.Parameters.AddWithValue("@TsAliquota", rps.TsAliquota)
                cmz.Parameters.AddWithValue("@tsDiscriminacao", rps.tsDiscriminacao)
                cmz.Parameters.AddWithValue("@tsCodigoObra", rps.tsCodigoObra)
                cmz.Parameters.AddWithValue("@tsArt", rps.tsArt)
                cmz.Parameters.AddWithValue("@ValorServicos", rps.ValorServicos)
                cmz.Parameters.AddWithValue("@ValorDeducoes", rps.ValorDeducoes)
                cmz.Parameters.AddWithValue("@ValorPis", rps.ValorPis)
                cmz.Parameters.AddWithValue("@ValorCofins", rps.ValorCofins)
                cmz.Parameters.AddWithValue("@ValorInss", rps.ValorInss)
                cmz.Parameters.AddWithValue("@ValorIr", rps.ValorIr)
                cmz.Parameters.AddWithValue("@ValorCsll", rps.ValorCsll)
                cmz.Parameters.AddWithValue("@IssRetido", rps.IssRetido)
                cmz.Parameters.AddWithValue("@ValorIss", rps.ValorIss)
                cmz.Parameters.AddWithValue("@OutrasRetencoes", rps.OutrasRetencoes)
                cmz.Parameters.AddWithValue("@BaseCalculo", rps.BaseCalculo)
                cmz.Parameters.AddWithValue("@Aliquota", rps.Aliquota)
                cmz.Parameters.AddWithValue("@ValorLiquidoNfse", rps.ValorLiquidoNfse)
                cmz.Parameters.AddWithValue("@LoteEnvio", rps.LoteEnvio)
                cmz.Parameters.AddWithValue("@DescontoCondicionado", rps.DescontoCondicionado)
                cmz.Parameters.AddWithValue("@DescontoIncondicionado", rps.DescontoIncondicionado)
                cmz.Parameters.AddWithValue("@origem", rps.origem)
                cmz.Parameters.AddWithValue("@codorigem", rps.codorigem)
                cmz.Parameters.AddWithValue("@situacaorps", rps.situacaorps)
                cmz.Parameters.AddWithValue("@datacancelamento", rps.datacancelamento)
                cmz.Parameters.AddWithValue("@codmunicipio", rps.codmunicipio)
                cmz.Parameters.AddWithValue("@tiporecolhimento", rps.tiporecolhimento)
                cmz.Parameters.AddWithValue("@notasubstituicao", rps.notasubstituicao)
                cmz.Parameters.AddWithValue("@codservicoibge", rps.codservicoibge)
                cmz.Parameters.AddWithValue("@qtdservico", rps.qtdservico)
                cmz.Parameters.AddWithValue("@chaveautentica", rps.chaveautentica)
                cmz.Parameters.AddWithValue("@motivocancelamento", rps.motivocancelamento)
                cmz.Parameters.AddWithValue("@linknota", rps.linknota)
                ' The connection stays open only for this one statement. The GoTo after it skips
                ' the SQL Server branch and lands past End Try, with the return value already set
                ' to "1".
                comm.Open()
                cmz.ExecuteNonQuery()
                comm.Close()
                Atualizarrps = "1"
                GoTo finalizar
            End If

            ' SQL Server path: the same statement and the same parameter set as the MySQL branch
            ' above. When a column is added, both lists have to be kept in step.
            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", rps.codigo)
            cmd.Parameters.AddWithValue("@dataemissao", rps.dataemissao)
            cmd.Parameters.AddWithValue("@codempresa", rps.codempresa)
            cmd.Parameters.AddWithValue("@codcliente", rps.codcliente)
            cmd.Parameters.AddWithValue("@nomecliente", rps.nomecliente)
            cmd.Parameters.AddWithValue("@cnpjcliente", rps.cnpjcliente)
            cmd.Parameters.AddWithValue("@codrevendedor", rps.codrevendedor)
            cmd.Parameters.AddWithValue("@TsNumeroNfse", rps.TsNumeroNfse)
            cmd.Parameters.AddWithValue("@tsCodigoVerificacao", rps.tsCodigoVerificacao)
            cmd.Parameters.AddWithValue("@TsStatusRps", rps.TsStatusRps)
            cmd.Parameters.AddWithValue("@TsStatusNfse", rps.TsStatusNfse)
            cmd.Parameters.AddWithValue("@tsNaturezaOperacao", rps.tsNaturezaOperacao)
            cmd.Parameters.AddWithValue("@tsRegimeEspecialTributacao", rps.tsRegimeEspecialTributacao)
            cmd.Parameters.AddWithValue("@TsNumeroRps", rps.TsNumeroRps)
            cmd.Parameters.AddWithValue("@TsSerieRps", rps.TsSerieRps)
            cmd.Parameters.AddWithValue("@TsTipoRps", rps.TsTipoRps)
            cmd.Parameters.AddWithValue("@tsOutrasInformacoes", rps.tsOutrasInformacoes)
            cmd.Parameters.AddWithValue("@TsValor", rps.TsValor)
            cmd.Parameters.AddWithValue("@tsItemListaServico", rps.tsItemListaServico)
            cmd.Parameters.AddWithValue("@TsCodigoCnae", rps.TsCodigoCnae)
            cmd.Parameters.AddWithValue("@tsCodigoTributacao", rps.tsCodigoTributacao)
            cmd.Parameters.AddWithValue("@TsAliquota", rps.TsAliquota)
            cmd.Parameters.AddWithValue("@tsDiscriminacao", rps.tsDiscriminacao)
            cmd.Parameters.AddWithValue("@tsCodigoObra", rps.tsCodigoObra)
            cmd.Parameters.AddWithValue("@tsArt", rps.tsArt)
            cmd.Parameters.AddWithValue("@ValorServicos", rps.ValorServicos)
            cmd.Parameters.AddWithValue("@ValorDeducoes", rps.ValorDeducoes)
            cmd.Parameters.AddWithValue("@ValorPis", rps.ValorPis)
            cmd.Parameters.AddWithValue("@ValorCofins", rps.ValorCofins)
            cmd.Parameters.AddWithValue("@ValorInss", rps.ValorInss)
            cmd.Parameters.AddWithValue("@ValorIr", rps.ValorIr)
            cmd.Parameters.AddWithValue("@ValorCsll", rps.ValorCsll)
            cmd.Parameters.AddWithValue("@IssRetido", rps.IssRetido)
            cmd.Parameters.AddWithValue("@ValorIss", rps.ValorIss)
            cmd.Parameters.AddWithValue("@OutrasRetencoes", rps.OutrasRetencoes)
            cmd.Parameters.AddWithValue("@BaseCalculo", rps.BaseCalculo)
            cmd.Parameters.AddWithValue("@Aliquota", rps.Aliquota)
            cmd.Parameters.AddWithValue("@ValorLiquidoNfse", rps.ValorLiquidoNfse)
            cmd.Parameters.AddWithValue("@LoteEnvio", rps.LoteEnvio)
            cmd.Parameters.AddWithValue("@DescontoCondicionado", rps.DescontoCondicionado)
            cmd.Parameters.AddWithValue("@DescontoIncondicionado", rps.DescontoIncondicionado)
            cmd.Parameters.AddWithValue("@origem", rps.origem)
            cmd.Parameters.AddWithValue("@codorigem", rps.codorigem)
            cmd.Parameters.AddWithValue("@situacaorps", rps.situacaorps)
            cmd.Parameters.AddWithValue("@datacancelamento", rps.datacancelamento)
            cmd.Parameters.AddWithValue("@codmunicipio", rps.codmunicipio)
            cmd.Parameters.AddWithValue("@tiporecolhimento", rps.tiporecolhimento)
            cmd.Parameters.AddWithValue("@notasubstituicao", rps.notasubstituicao)
            cmd.Parameters.AddWithValue("@codservicoibge", rps.codservicoibge)
            cmd.Parameters.AddWithValue("@qtdservico", rps.qtdservico)
            cmd.Parameters.AddWithValue("@chaveautentica", rps.chaveautentica)
            cmd.Parameters.AddWithValue("@motivocancelamento", rps.motivocancelamento)
            cmd.Parameters.AddWithValue("@linknota", rps.linknota)
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            Atualizarrps = "1"

        Catch ex As Exception
            ' Err.Description carries the message of the caught exception here. Both connections
            ' are closed because the failure may have come from either branch, and closing a
            ' connection that was never opened does nothing.
            Dim message As String = Err.Description
            Atualizarrps = "ERRO: Atualizando rps: " & Mid(message, 1, 100)
            cn.Close()
            comm.Close()
        End Try
finalizar:
    End Function

    ''' <summary>
    ''' Lists every rps row with two columns, codigo and nomecliente renamed to nome. Any failure
    ''' returns Nothing instead of a table, so a caller has to test for Nothing before binding the
    ''' result.
    ''' </summary>
    Function Consultarrps(ByVal tipobase As Integer, ByVal strConexao As String) As DataTable
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        Dim Tabela As New DataTable
        Dim Database As New DataSet
        Try
            strInstrucao = "SELECT codigo, nomecliente AS nome FROM rps"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                comm.Open()
                ' The adapter fills a fresh DataSet on the connection that is already open.
                ' Tables(0) is the single result set of the SELECT.
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If
            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
' Both branches meet here with Tabela set. The label sits inside the Try, so a failure in either
' fill still reaches the Catch and yields Nothing.
finalizar:
            Consultarrps = Tabela
        Catch ex As Exception
            Dim message As String = Err.Description
            Consultarrps = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row with this codigo. It returns True whenever the statement runs, whether or
    ''' not a row existed. There is no Try here, so connection or SQL errors reach the caller as
    ''' exceptions.
    ''' </summary>
    Function Excluirrps(ByVal codigo As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        strInstrucao = "DELETE FROM rps WHERE codigo = @codigo"
        If tipobase = "2" Then
            cmz.CommandText = strInstrucao
            cmz.Connection = comm
            cmz.Parameters.AddWithValue("@codigo", codigo)
            comm.Open()
            cmz.ExecuteNonQuery()
            comm.Close()
            Excluirrps = True
        Else
            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", codigo)
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            Excluirrps = True
        End If
    End Function

    ''' <summary>
    ''' Empties the whole rps table with an unfiltered DELETE. Like Excluirrps, it returns True once
    ''' the statement has run and lets exceptions propagate to the caller. Any confirmation before
    ''' such a call is up to the caller.
    ''' </summary>
    Function ExcluirTodososrps(ByVal tipobase As Integer, ByVal strConexao As String) As Boolean
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        strInstrucao = "DELETE FROM rps"
        If tipobase = "2" Then
            cmz.CommandText = strInstrucao
            cmz.Connection = comm
            comm.Open()
            cmz.ExecuteNonQuery()
            comm.Close()
            ExcluirTodososrps = True
        Else
            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            ExcluirTodososrps = True
        End If
    End Function

    ''' <summary>
    ''' Inserts one new row built from rps. Returns "1" when the statement ran, or "ERRO: Não foi
    ''' possível SALVAR! " followed by at most 100 characters of the error. The codigo is taken from
    ''' the object as given; this method does not choose one.
    ''' </summary>
    Function Gravarrps(ByVal rps As rpsObj, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        Try
            ' The INSERT has no column list, so its 53 values fill the table's columns by
            ' position. The table must have exactly these columns in this order, which is also the
            ' sequence of the list Retornadadosrps builds.
            strInstrucao = "INSERT INTO rps VALUES(@codigo,  @dataemissao, @codempresa ,@codcliente , @nomecliente , @cnpjcliente , @codrevendedor ," &
                "@TsNumeroNfse , @tsCodigoVerificacao,   @TsStatusRps, @TsStatusNfse , @tsNaturezaOperacao,  @tsRegimeEspecialTributacao , " &
                "@TsNumeroRps,  @TsSerieRps, @TsTipoRps ,  @tsOutrasInformacoes,  @TsValor,  @tsItemListaServico , @TsCodigoCnae, @tsCodigoTributacao," &
                "   @TsAliquota,  @tsDiscriminacao, @tsCodigoObra , @tsArt, " &
                "  @ValorServicos, @ValorDeducoes, @ValorPis , @ValorCofins, @ValorInss, @ValorIr  ,  @ValorCsll , @IssRetido, " &
                "  @ValorIss , @OutrasRetencoes , @BaseCalculo , @Aliquota ," &
                "@ValorLiquidoNfse , @LoteEnvio, @DescontoCondicionado, @DescontoIncondicionado, @origem, @codorigem, " &
                "             @situacaorps, @datacancelamento,  " &
                "  @codmunicipio,  @tiporecolhimento, @notasubstituicao, @codservicoibge,  @qtdservico, @chaveautentica , @motivocancelamento , @linknota   )"

            ' The MySQL branch binds the same 53 names as the SQL Server branch below. A renamed
            ' column therefore needs its placeholder changed in the statement and in both
            ' AddWithValue lists.
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@codigo", rps.codigo)
                cmz.Parameters.AddWithValue("@dataemissao", rps.dataemissao)
                cmz.Parameters.AddWithValue("@codempresa", rps.codempresa)
                cmz.Parameters.AddWithValue("@codcliente", rps.codcliente)
                cmz.Parameters.AddWithValue("@nomecliente", rps.nomecliente)
                cmz.Parameters.AddWithValue("@cnpjcliente", rps.cnpjcliente)
                cmz.Parameters.AddWithValue("@codrevendedor", rps.codrevendedor)
                cmz.Parameters.AddWithValue("@TsNumeroNfse", rps.TsNumeroNfse)
                cmz.Parameters.AddWithValue("@tsCodigoVerificacao", rps.tsCodigoVerificacao)
                cmz.Parameters.AddWithValue("@TsStatusRps", rps.TsStatusRps)
                cmz.Parameters.AddWithValue("@TsStatusNfse", rps.TsStatusNfse)
                cmz.Parameters.AddWithValue("@tsNaturezaOperacao", rps.tsNaturezaOperacao)
                cmz.Parameters.AddWithValue("@tsRegimeEspecialTributacao", rps.tsRegimeEspecialTributacao)
                cmz.Parameters.AddWithValue("@TsNumeroRps", rps.TsNumeroRps)
                cmz.Parameters.AddWithValue("@TsSerieRps", rps.TsSerieRps)
                cmz.Parameters.AddWithValue("@TsTipoRps", rps.TsTipoRps)
                cmz.Parameters.AddWithValue("@tsOutrasInformacoes", rps.tsOutrasInformacoes)
                cmz.Parameters.AddWithValue("@TsValor", rps.TsValor)
                cmz.Parameters.AddWithValue("@tsItemListaServico", rps.tsItemListaServico)
                cmz.Parameters.AddWithValue("@TsCodigoCnae", rps.TsCodigoCnae)
                cmz.Parameters.AddWithValue("@tsCodigoTributacao", rps.tsCodigoTributacao)
                cmz.Parameters.AddWithValue("@TsAliquota", rps.TsAliquota)
                cmz.Parameters.AddWithValue("@tsDiscriminacao", rps.tsDiscriminacao)
                cmz.Parameters.AddWithValue("@tsCodigoObra", rps.tsCodigoObra)
                cmz.Parameters.AddWithValue("@tsArt", rps.tsArt)
                cmz.Parameters.AddWithValue("@ValorServicos", rps.ValorServicos)
                cmz.Parameters.AddWithValue("@ValorDeducoes", rps.ValorDeducoes)
                cmz.Parameters.AddWithValue("@ValorPis", rps.ValorPis)
                cmz.Parameters.AddWithValue("@ValorCofins", rps.ValorCofins)
                cmz.Parameters.AddWithValue("@ValorInss", rps.ValorInss)
                cmz.Parameters.AddWithValue("@ValorIr", rps.ValorIr)
                cmz.Parameters.AddWithValue("@ValorCsll", rps.ValorCsll)
                cmz.Parameters.AddWithValue("@IssRetido", rps.IssRetido)
                cmz.Parameters.AddWithValue("@ValorIss", rps.ValorIss)
                cmz.Parameters.AddWithValue("@OutrasRetencoes", rps.OutrasRetencoes)
                cmz.Parameters.AddWithValue("@BaseCalculo", rps.BaseCalculo)
                cmz.Parameters.AddWithValue("@Aliquota", rps.Aliquota)
                cmz.Parameters.AddWithValue("@ValorLiquidoNfse", rps.ValorLiquidoNfse)
                cmz.Parameters.AddWithValue("@LoteEnvio", rps.LoteEnvio)
                cmz.Parameters.AddWithValue("@DescontoCondicionado", rps.DescontoCondicionado)
                cmz.Parameters.AddWithValue("@DescontoIncondicionado", rps.DescontoIncondicionado)
                cmz.Parameters.AddWithValue("@origem", rps.origem)
                cmz.Parameters.AddWithValue("@codorigem", rps.codorigem)
                cmz.Parameters.AddWithValue("@situacaorps", rps.situacaorps)
                cmz.Parameters.AddWithValue("@datacancelamento", rps.datacancelamento)
                cmz.Parameters.AddWithValue("@codmunicipio", rps.codmunicipio)
                cmz.Parameters.AddWithValue("@tiporecolhimento", rps.tiporecolhimento)
                cmz.Parameters.AddWithValue("@notasubstituicao", rps.notasubstituicao)
                cmz.Parameters.AddWithValue("@codservicoibge", rps.codservicoibge)
                cmz.Parameters.AddWithValue("@qtdservico", rps.qtdservico)
                cmz.Parameters.AddWithValue("@chaveautentica", rps.chaveautentica)
                cmz.Parameters.AddWithValue("@motivocancelamento", rps.motivocancelamento)
                cmz.Parameters.AddWithValue("@linknota", rps.linknota)
                comm.Open()
                cmz.ExecuteNonQuery()
                comm.Close()
                Gravarrps = "1"
                GoTo finalizar
            End If

            ' SQL Server branch, mirroring the MySQL parameters one for one.
            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", rps.codigo)
            cmd.Parameters.AddWithValue("@dataemissao", rps.dataemissao)
            cmd.Parameters.AddWithValue("@codempresa", rps.codempresa)
            cmd.Parameters.AddWithValue("@codcliente", rps.codcliente)
            cmd.Parameters.AddWithValue("@nomecliente", rps.nomecliente)
            cmd.Parameters.AddWithValue("@cnpjcliente", rps.cnpjcliente)
            cmd.Parameters.AddWithValue("@codrevendedor", rps.codrevendedor)
            cmd.Parameters.AddWithValue("@TsNumeroNfse", rps.TsNumeroNfse)
            cmd.Parameters.AddWithValue("@tsCodigoVerificacao", rps.tsCodigoVerificacao)
            cmd.Parameters.AddWithValue("@TsStatusRps", rps.TsStatusRps)
            cmd.Parameters.AddWithValue("@TsStatusNfse", rps.TsStatusNfse)
            cmd.Parameters.AddWithValue("@tsNaturezaOperacao", rps.tsNaturezaOperacao)
            cmd.Parameters.AddWithValue("@tsRegimeEspecialTributacao", rps.tsRegimeEspecialTributacao)
            cmd.Parameters.AddWithValue("@TsNumeroRps", rps.TsNumeroRps)
            cmd.Parameters.AddWithValue("@TsSerieRps", rps.TsSerieRps)
            cmd.Parameters.AddWithValue("@TsTipoRps", rps.TsTipoRps)
            cmd.Parameters.AddWithValue("@tsOutrasInformacoes", rps.tsOutrasInformacoes)
            cmd.Parameters.AddWithValue("@TsValor", rps.TsValor)
            cmd.Parameters.AddWithValue("@tsItemListaServico", rps.tsItemListaServico)
            cmd.Parameters.AddWithValue("@TsCodigoCnae", rps.TsCodigoCnae)
            cmd.Parameters.AddWithValue("@tsCodigoTributacao", rps.tsCodigoTributacao)
            cmd.Parameters.AddWithValue("@TsAliquota", rps.TsAliquota)
            cmd.Parameters.AddWithValue("@tsDiscriminacao", rps.tsDiscriminacao)
            cmd.Parameters.AddWithValue("@tsCodigoObra", rps.tsCodigoObra)
            cmd.Parameters.AddWithValue("@tsArt", rps.tsArt)
            cmd.Parameters.AddWithValue("@ValorServicos", rps.ValorServicos)
            cmd.Parameters.AddWithValue("@ValorDeducoes", rps.ValorDeducoes)
            cmd.Parameters.AddWithValue("@ValorPis", rps.ValorPis)
            cmd.Parameters.AddWithValue("@ValorCofins", rps.ValorCofins)
            cmd.Parameters.AddWithValue("@ValorInss", rps.ValorInss)
            cmd.Parameters.AddWithValue("@ValorIr", rps.ValorIr)
            cmd.Parameters.AddWithValue("@ValorCsll", rps.ValorCsll)
            cmd.Parameters.AddWithValue("@IssRetido", rps.IssRetido)
            cmd.Parameters.AddWithValue("@ValorIss", rps.ValorIss)
            cmd.Parameters.AddWithValue("@OutrasRetencoes", rps.OutrasRetencoes)
            cmd.Parameters.AddWithValue("@BaseCalculo", rps.BaseCalculo)
            cmd.Parameters.AddWithValue("@Aliquota", rps.Aliquota)
            cmd.Parameters.AddWithValue("@ValorLiquidoNfse", rps.ValorLiquidoNfse)
            cmd.Parameters.AddWithValue("@LoteEnvio", rps.LoteEnvio)
            cmd.Parameters.AddWithValue("@DescontoCondicionado", rps.DescontoCondicionado)
            cmd.Parameters.AddWithValue("@DescontoIncondicionado", rps.DescontoIncondicionado)
            cmd.Parameters.AddWithValue("@origem", rps.origem)
            cmd.Parameters.AddWithValue("@codorigem", rps.codorigem)
            cmd.Parameters.AddWithValue("@situacaorps", rps.situacaorps)
            cmd.Parameters.AddWithValue("@datacancelamento", rps.datacancelamento)
            cmd.Parameters.AddWithValue("@codmunicipio", rps.codmunicipio)
            cmd.Parameters.AddWithValue("@tiporecolhimento", rps.tiporecolhimento)
            cmd.Parameters.AddWithValue("@notasubstituicao", rps.notasubstituicao)
            cmd.Parameters.AddWithValue("@codservicoibge", rps.codservicoibge)
            cmd.Parameters.AddWithValue("@qtdservico", rps.qtdservico)
            cmd.Parameters.AddWithValue("@chaveautentica", rps.chaveautentica)
            cmd.Parameters.AddWithValue("@motivocancelamento", rps.motivocancelamento)
            cmd.Parameters.AddWithValue("@linknota", rps.linknota)
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            Gravarrps = "1"
        Catch ex As Exception
            Dim message As String = Err.Description
            Gravarrps = "ERRO: Não foi possível SALVAR! " & Mid(Err.Description, 1, 100)
        End Try
finalizar:
    End Function
    ''' <summary>
    ''' Answers whether a row with this codigo exists, as text: "1" for at least one row, "0" for
    ''' none, or "ERRO: " plus at most 100 characters of the error. A Nothing code is bound as an
    ''' empty string rather than as a null parameter.
    ''' </summary>
    Function verificasecodigorpsexiste(ByVal codigorps As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim Tabela As New DataTable
        Dim Database As New DataSet
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        Try
            ' Whole rows are fetched, but only Rows.Count is used to decide the answer.
            strInstrucao = "SELECT * FROM rps where codigo = @codigo"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@codigo", If(codigorps, ""))
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If
            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", If(codigorps, ""))
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            ' Both branches reach this point through the label. Exit Function keeps the "0" from
            ' being overwritten by the "1" on the following line.
            If Tabela.Rows.Count = 0 Then
                verificasecodigorpsexiste = "0"
                Exit Function
            End If
            verificasecodigorpsexiste = "1"
        Catch ex As Exception
            Dim message As String = Err.Description
            verificasecodigorpsexiste = "ERRO: " & Mid(message, 1, 100)
        End Try
    End Function
    ''' <summary>
    ''' Loads the row with this codigo and flattens it into 53 strings in a fixed column order.
    ''' GerarArquivoUNICORPS, ConsultaWebservicesRPS and CancelarNotaEmitida read that list by
    ''' index, so inserting or reordering an Add here shifts every position they use. No matching
    ''' row gives an empty list, and a failure gives the three entries "ERRO", description, number.
    ''' </summary>
    Function Retornadadosrps(ByVal codigorps As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            strInstrucao = "SELECT * FROM rps where codigo = @codigo"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@codigo", If(codigorps, ""))
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", If(codigorps, ""))
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            ' The list is created after the label so both branches share it. An empty list is the
            ' not-found signal; ConsultaWebservicesRPS detects it by a count below 4.
            Dim Listadadosrps As New List(Of String)
            If Tabela.Rows.Count = 0 Then
                Retornadadosrps = Listadadosrps
                Exit Function
            End If
            ' The loop appends each matching row's 53 entries in turn. If several rows shared the
            ' codigo, their blocks would follow one another in the list.
            For Each dRow As DataRow In Tabela.Rows
                ' Index 0. Other positions that callers rely on: 1 dataemissao, 3 codcliente, 7
                ' TsNumeroNfse, 9 TsStatusRps, 12 tsRegimeEspecialTributacao, 13 TsNumeroRps, 15
                ' TsTipoRps, 20 tsCodigoTributacao, 25 ValorServicos, 32 IssRetido, 36 Aliquota,
                ' 46 tiporecolhimento, 51 motivocancelamento.
                Listadadosrps.Add(dRow("codigo").ToString)
                Listadadosrps.Add(dRow("dataemissao").ToString)
                Listadadosrps.Add(dRow("codempresa").ToString)
                Listadadosrps.Add(dRow("codcliente").ToString)
                Listadadosrps.Add(dRow("nomecliente").ToString)
                Listadadosrps.Add(dRow("cnpjcliente").ToString)
                Listadadosrps.Add(dRow("codrevendedor").ToString)
                Listadadosrps.Add(dRow("TsNumeroNfse").ToString)
                Listadadosrps.Add(dRow("tsCodigoVerificacao").ToString)
                Listadadosrps.Add(dRow("TsStatusRps").ToString)
                Listadadosrps.Add(dRow("TsStatusNfse").ToString)
                Listadadosrps.Add(dRow("tsNaturezaOperacao").ToString)
                Listadadosrps.Add(dRow("tsRegimeEspecialTributacao").ToString)
                Listadadosrps.Add(dRow("TsNumeroRps").ToString)
                Listadadosrps.Add(dRow("TsSerieRps").ToString)
                Listadadosrps.Add(dRow("TsTipoRps").ToString)
                Listadadosrps.Add(dRow("tsOutrasInformacoes").ToString)
                Listadadosrps.Add(dRow("TsValor").ToString)
                Listadadosrps.Add(dRow("tsItemListaServico").ToString)
                Listadadosrps.Add(dRow("TsCodigoCnae").ToString)
                Listadadosrps.Add(dRow("tsCodigoTributacao").ToString)
                Listadadosrps.Add(dRow("TsAliquota").ToString)
                Listadadosrps.Add(dRow("tsDiscriminacao").ToString)
                Listadadosrps.Add(dRow("tsCodigoObra").ToString)
                Listadadosrps.Add(dRow("tsArt").ToString)
                Listadadosrps.Add(dRow("ValorServicos").ToString)
                ' Indices 26 to 31, ValorDeducoes through ValorCsll, are the six amounts that
                ' GerarArquivoUNICORPS copies only when index 46 holds "1"; otherwise it sends
                ' zeros for all of them.
                Listadadosrps.Add(dRow("ValorDeducoes").ToString)
                Listadadosrps.Add(dRow("ValorPis").ToString)
                Listadadosrps.Add(dRow("ValorCofins").ToString)
                Listadadosrps.Add(dRow("ValorInss").ToString)
                Listadadosrps.Add(dRow("ValorIr").ToString)
                Listadadosrps.Add(dRow("ValorCsll").ToString)
                Listadadosrps.Add(dRow("IssRetido").ToString)
                Listadadosrps.Add(dRow("ValorIss").ToString)
                Listadadosrps.Add(dRow("OutrasRetencoes").ToString)
                Listadadosrps.Add(dRow("BaseCalculo").ToString)
                Listadadosrps.Add(dRow("Aliquota").ToString)
                Listadadosrps.Add(dRow("ValorLiquidoNfse").ToString)
                Listadadosrps.Add(dRow("LoteEnvio").ToString)
                Listadadosrps.Add(dRow("DescontoCondicionado").ToString)
                Listadadosrps.Add(dRow("DescontoIncondicionado").ToString)
                Listadadosrps.Add(dRow("origem").ToString)
                Listadadosrps.Add(dRow("codorigem").ToString)
                Listadadosrps.Add(dRow("situacaorps").ToString)
                Listadadosrps.Add(dRow("datacancelamento").ToString)
                Listadadosrps.Add(dRow("codmunicipio").ToString)
                ' Index 46 is the switch GerarArquivoUNICORPS tests for "1" before it copies the
                ' deduction and tax amounts.
                Listadadosrps.Add(dRow("tiporecolhimento").ToString)
                Listadadosrps.Add(dRow("notasubstituicao").ToString)
                Listadadosrps.Add(dRow("codservicoibge").ToString)
                Listadadosrps.Add(dRow("qtdservico").ToString)
                Listadadosrps.Add(dRow("chaveautentica").ToString)
                ' Index 51. CancelarNotaEmitida adds 1 to this value to form CodigoCancelamento,
                ' so a stored 0 is sent as 1.
                Listadadosrps.Add(dRow("motivocancelamento").ToString)
                Listadadosrps.Add(dRow("linknota").ToString)
            Next
            Retornadadosrps = Listadadosrps
        Catch ex As Exception
            ' The error list has three entries. Err.Number is an Integer added to a List(Of
            ' String), which VB turns into its decimal text under Option Strict Off.
            Dim Listadadosrps As New List(Of String)
            Listadadosrps.Add("ERRO")
            Listadadosrps.Add(Err.Description)
            Listadadosrps.Add(Err.Number)
            Retornadadosrps = Listadadosrps
        End Try
    End Function
    ''' <summary>
    ''' Returns the same 53-field layout as Retornadadosrps, but selects rows whose codorigem and
    ''' origem both match. If several rows match, their blocks are appended one after another. No
    ''' match gives an empty list, and a failure gives "ERRO", description, number.
    ''' </summary>
    Function Retornadadosrpsviaorigemecodigo(ByVal codigonaorigem As String, ByVal origem As Integer, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            strInstrucao = "SELECT * FROM rps where codorigem = @codorigem AND origem = @origem"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@codorigem", If(codigonaorigem, ""))
                ' CStr turns the integer into text, so both providers receive origem as a string
                ' parameter; for example, 3 is sent as "3".
                cmz.Parameters.AddWithValue("@origem", CStr(origem))
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codorigem", If(codigonaorigem, ""))
            cmd.Parameters.AddWithValue("@origem", CStr(origem))
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            ' An empty list means no match, so a caller can tell found from not found by Count
            ' alone.
            Dim Listadadosrps As New List(Of String)
            If Tabela.Rows.Count = 0 Then
                Retornadadosrpsviaorigemecodigo = Listadadosrps
                Exit Function
            End If
            For Each dRow As DataRow In Tabela.Rows
                Listadadosrps.Add(dRow("codigo").ToString)
                Listadadosrps.Add(dRow("dataemissao").ToString)
                Listadadosrps.Add(dRow("codempresa").ToString)
                Listadadosrps.Add(dRow("codcliente").ToString)
                Listadadosrps.Add(dRow("nomecliente").ToString)
                Listadadosrps.Add(dRow("cnpjcliente").ToString)
                Listadadosrps.Add(dRow("codrevendedor").ToString)
                Listadadosrps.Add(dRow("TsNumeroNfse").ToString)
                Listadadosrps.Add(dRow("tsCodigoVerificacao").ToString)
                Listadadosrps.Add(dRow("TsStatusRps").ToString)
                Listadadosrps.Add(dRow("TsStatusNfse").ToString)
                Listadadosrps.Add(dRow("tsNaturezaOperacao").ToString)
                Listadadosrps.Add(dRow("tsRegimeEspecialTributacao").ToString)
                Listadadosrps.Add(dRow("TsNumeroRps").ToString)
                Listadadosrps.Add(dRow("TsSerieRps").ToString)
                Listadadosrps.Add(dRow("TsTipoRps").ToString)
                Listadadosrps.Add(dRow("tsOutrasInformacoes").ToString)
                Listadadosrps.Add(dRow("TsValor").ToString)
                Listadadosrps.Add(dRow("tsItemListaServico").ToString)
                Listadadosrps.Add(dRow("TsCodigoCnae").ToString)
                Listadadosrps.Add(dRow("tsCodigoTributacao").ToString)
                Listadadosrps.Add(dRow("TsAliquota").ToString)
                Listadadosrps.Add(dRow("tsDiscriminacao").ToString)
                Listadadosrps.Add(dRow("tsCodigoObra").ToString)
                Listadadosrps.Add(dRow("tsArt").ToString)
                Listadadosrps.Add(dRow("ValorServicos").ToString)
                Listadadosrps.Add(dRow("ValorDeducoes").ToString)
                Listadadosrps.Add(dRow("ValorPis").ToString)
                Listadadosrps.Add(dRow("ValorCofins").ToString)
                Listadadosrps.Add(dRow("ValorInss").ToString)
                Listadadosrps.Add(dRow("ValorIr").ToString)
                Listadadosrps.Add(dRow("ValorCsll").ToString)
                Listadadosrps.Add(dRow("IssRetido").ToString)
                Listadadosrps.Add(dRow("ValorIss").ToString)
                Listadadosrps.Add(dRow("OutrasRetencoes").ToString)
                Listadadosrps.Add(dRow("BaseCalculo").ToString)
                Listadadosrps.Add(dRow("Aliquota").ToString)
                Listadadosrps.Add(dRow("ValorLiquidoNfse").ToString)
                Listadadosrps.Add(dRow("LoteEnvio").ToString)
                Listadadosrps.Add(dRow("DescontoCondicionado").ToString)
                Listadadosrps.Add(dRow("DescontoIncondicionado").ToString)
                Listadadosrps.Add(dRow("origem").ToString)
                Listadadosrps.Add(dRow("codorigem").ToString)
                Listadadosrps.Add(dRow("situacaorps").ToString)
                Listadadosrps.Add(dRow("datacancelamento").ToString)
                Listadadosrps.Add(dRow("codmunicipio").ToString)
                Listadadosrps.Add(dRow("tiporecolhimento").ToString)
                Listadadosrps.Add(dRow("notasubstituicao").ToString)
                Listadadosrps.Add(dRow("codservicoibge").ToString)
                Listadadosrps.Add(dRow("qtdservico").ToString)
                Listadadosrps.Add(dRow("chaveautentica").ToString)
                Listadadosrps.Add(dRow("motivocancelamento").ToString)
                Listadadosrps.Add(dRow("linknota").ToString)
            Next
            Retornadadosrpsviaorigemecodigo = Listadadosrps
        Catch ex As Exception
            Dim Listadadosrps As New List(Of String)
            Listadadosrps.Add("ERRO")
            Listadadosrps.Add(Err.Description)
            Listadadosrps.Add(Err.Number)
            Retornadadosrpsviaorigemecodigo = Listadadosrps
        End Try
    End Function

    ''' <summary>
    ''' Returns the active RPS rows as nine strings each, shaped like a person list: codigo, nome,
    ''' datacadastro, an active flag, nascimento, codexterno, cpf, expiracao and pass. With no
    ''' active rows the list is simply empty. A failure returns "ERRO", description, number.
    ''' </summary>
    Function Retornadadostodososrpsativos(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)
            Dim Tabela As New DataTable
            Dim Database As New DataSet
            ' rps has no ativo: an RPS is active while TsStatusRps holds the normal status (1 or -1),
            ' which the RPS files send as Status 1; any other value they send as 2, cancelled.
            ' nomecliente, dataemissao and cnpjcliente are read as nome, datacadastro and cpf, and
            ' nascimento, codexterno, expiracao and pass, which it has no column for, come back empty.
            strInstrucao = "Select *, nomecliente AS nome, dataemissao AS datacadastro, TsStatusRps AS ativo, '' AS nascimento, '' AS codexterno, cnpjcliente AS cpf, '' AS expiracao, '' AS pass FROM rps where TsStatusRps IN (1, -1)"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            Dim Listadadosrps As New List(Of String)
            ' There is no Rows.Count check; an empty table just leaves the list empty. Each row
            ' adds exactly nine entries, so a caller steps through the list nine at a time.
            For Each dRow As DataRow In Tabela.Rows
                Listadadosrps.Add(dRow("codigo").ToString)
                Listadadosrps.Add(dRow("nome").ToString)
                Listadadosrps.Add(dRow("datacadastro").ToString)
                ' ativo is TsStatusRps, which the WHERE clause limits to 1 or -1. Neither converts
                ' to "0", so this flag comes out as "1" for every returned row.
                If dRow("ativo").ToString <> "0" Then
                    Listadadosrps.Add("1")
                Else
                    Listadadosrps.Add("0")
                End If
                Listadadosrps.Add(dRow("nascimento").ToString)
                Listadadosrps.Add(dRow("codexterno").ToString)
                Listadadosrps.Add(dRow("cpf").ToString)
                ' Slashes are stripped from expiracao before it is added. Since the query aliases
                ' expiracao to an empty string, the entry is empty.
                Listadadosrps.Add(dRow("expiracao").ToString.Replace("/", ""))
                Dim senha = dRow("pass").ToString
                Listadadosrps.Add(dRow("pass"))
            Next
            Retornadadostodososrpsativos = Listadadosrps
        Catch ex As Exception
            Dim Listadadosrps As New List(Of String)
            Listadadosrps.Add("ERRO")
            Listadadosrps.Add(Err.Description)
            Listadadosrps.Add(Err.Number)
            Retornadadostodososrpsativos = Listadadosrps
        End Try
    End Function

#End Region

#Region "Rotinas Especiais"
    ''' <summary>
    ''' Searches rps by one of four fields and returns four strings per hit: nomecliente, codigo,
    ''' TsNumeroNfse and TsNumeroRps. tipobusca 0, 2 and 3 are substring matches on the name, the
    ''' NFS-e number and the RPS number. tipobusca 1 is an exact codigo match that rejects
    ''' non-numeric text with an "ERRO" pair. There is no Try, so database errors reach the caller
    ''' as exceptions.
    ''' </summary>
    Function Localizarrps(ByVal tipobusca As Integer, ByVal strbusca As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Dim cn As New Dadosrps
        Dim Database As New DataSet, Tabela As New DataTable
        Dim objetocn As New SqlConnection(strConexao)
        Dim objetocmd As New SqlCommand(strInstrucao, objetocn)
        Dim objetocomm As New MySqlConnection(strConexao)
        Dim objetocmz As New MySqlCommand(strInstrucao, objetocomm)
        Dim ListadeClientesEncontrados As New List(Of String)
        Dim valorbusca As String = ""
        Select Case tipobusca
            Case 0
                strInstrucao = "SELECT * FROM rps where nomecliente like @busca"
                ' The wildcards go into the parameter value rather than into the SQL, so the
                ' search text stays data. For example, "silva" becomes "%silva%" and matches any
                ' name containing it; case sensitivity follows the column's collation.
                valorbusca = "%" & strbusca & "%"
            Case 1
                ' Text that IsNumeric rejects stops here, before any query runs, with an error
                ' message as the second entry.
                If Not IsNumeric(strbusca) Then
                    ListadeClientesEncontrados.Add("ERRO")
                    ListadeClientesEncontrados.Add("Busca por Código deve ser Numérica")
                    Return ListadeClientesEncontrados
                End If
                strInstrucao = "SELECT * FROM rps where codigo = @busca"
                valorbusca = strbusca
            Case 2
                strInstrucao = "SELECT * FROM rps where TsNumeroNfse like @busca"
                valorbusca = "%" & strbusca & "%"
            Case 3
                strInstrucao = "SELECT * FROM rps where TsNumeroRps like @busca "
                valorbusca = "%" & strbusca & "%"
        End Select

        ' Any tipobusca other than 0 to 3 sets no new statement. The query then runs whatever
        ' strInstrucao already held, with @busca bound to an empty string.
        If tipobase = "2" Then
            objetocmz.CommandText = strInstrucao
            objetocmz.Connection = objetocomm
            objetocmz.Parameters.AddWithValue("@busca", valorbusca)
            objetocomm.Open()
            Dim da As New MySqlDataAdapter(objetocmz)
            da.Fill(Database)
            Tabela = Database.Tables(0)
            objetocomm.Close()

        Else
            objetocmd.CommandText = strInstrucao
            objetocmd.Connection = objetocn
            objetocmd.Parameters.AddWithValue("@busca", valorbusca)
            objetocn.Open()
            Dim cdc As New SqlDataAdapter(objetocmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            objetocn.Close()
        End If

        ' Builds a flat list with four entries per row, in the order shown by the trailing index
        ' comments. An empty result gives an empty list.
        For Each dRow As DataRow In Tabela.Rows
            ListadeClientesEncontrados.Add(dRow("nomecliente").ToString) '0
            ListadeClientesEncontrados.Add(dRow("codigo").ToString) '1
            ListadeClientesEncontrados.Add(dRow("TsNumeroNfse").ToString) '2
            ListadeClientesEncontrados.Add(dRow("TsNumeroRps").ToString) '3
        Next
        Return ListadeClientesEncontrados
    End Function
    ''' <summary>
    ''' Looks up rps rows whose cnpjcliente equals cnpjrps exactly; no formatting is stripped from
    ''' either side. Returns the first such row in a 28-entry client-address layout. No match gives
    ''' "NAOENCONTRADO" followed by cnpjrps, and a failure gives "ERRO", description, number.
    ''' </summary>
    Function Retornadadosrpsviacnpj(ByVal cnpjrps As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            ' rps holds the client's name and cnpj as nomecliente and cnpjcliente, and its own
            ' codmunicipio; the client's address, ie, phone, e-mail and the rest, which it has no
            ' column for, come back empty (the phone as "(00)00000-0000", as any blank one).
            strInstrucao = "SELECT *, nomecliente AS razaosocial, cnpjcliente AS cnpj, '' AS logradouro, '' AS numero, '' AS bairro, '' AS municipio, '' AS cep, '' AS estado, '' AS ie, '' AS tel, " &
                "'' AS logradouro1, '' AS numero1, '' AS bairro1, '' AS municipio1, '' AS cep1, '' AS estado1, '' AS codmunicipio1, '' AS tipopessoa, '' AS im, '' AS operacao, " &
                "'' AS complemento, '' AS email, '' AS codpais, '' AS pais, '' AS fantasia FROM rps where cnpjcliente = @cnpj"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@cnpj", If(cnpjrps, ""))
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@cnpj", If(cnpjrps, ""))
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            ' A not-found result echoes the searched CNPJ back as its second entry, so a caller
            ' can show which value failed.
            If Tabela.Rows.Count = 0 Then
                Dim Listadadosrps As New List(Of String)
                Listadadosrps.Add("NAOENCONTRADO")
                Listadadosrps.Add(cnpjrps)
                Retornadadosrpsviacnpj = Listadadosrps
                Exit Function
            End If
            Dim Listadrps As New List(Of String)
            ' Only the first row is used: the Exit Function at the end of the loop body returns
            ' after one pass, so later rows with the same CNPJ are ignored.
            For Each dRow As DataRow In Tabela.Rows
                Listadrps.Add(dRow("codigo").ToString)
                Listadrps.Add(dRow("razaosocial").ToString) '1
                Listadrps.Add(dRow("logradouro").ToString) '2
                Listadrps.Add(dRow("numero").ToString) '3
                Listadrps.Add(dRow("bairro").ToString) '4
                Listadrps.Add(dRow("municipio").ToString) '5
                Listadrps.Add(dRow("cep").ToString) '6
                Listadrps.Add(dRow("estado").ToString) '7
                Listadrps.Add(dRow("cnpj").ToString) '8
                Listadrps.Add(dRow("ie").ToString) '9
                Dim telefone = dRow("tel").ToString
                ' The placeholder is used when nothing but brackets, hyphens and spaces is left.
                ' For example, "(  )  -" strips down to blanks and trims to empty.
                If telefone.Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then telefone = "(00)00000-0000"
                Listadrps.Add(telefone)
                Listadrps.Add(dRow("logradouro1").ToString) '11
                Listadrps.Add(dRow("numero1").ToString) '12
                Listadrps.Add(dRow("bairro1").ToString) '13
                Listadrps.Add(dRow("municipio1").ToString) '14
                Listadrps.Add(dRow("cep1").ToString) '15
                Listadrps.Add(dRow("estado1").ToString) '16
                Listadrps.Add(dRow("codmunicipio1").ToString) '17
                ' Index 18 is the row's own codmunicipio, unlike the empty codmunicipio1 alias
                ' just before it.
                Listadrps.Add(dRow("codmunicipio").ToString)
                Listadrps.Add(dRow("tipopessoa").ToString) '19
                Listadrps.Add(dRow("im").ToString) '20
                Listadrps.Add(dRow("operacao").ToString) '21
                Listadrps.Add(dRow("complemento").ToString) '22
                ' email appears at index 23 and again at index 27, which is why the list holds 28
                ' entries.
                Listadrps.Add(dRow("email").ToString)
                Listadrps.Add(dRow("codpais").ToString)
                Listadrps.Add(dRow("pais").ToString)
                Listadrps.Add(dRow("fantasia").ToString)
                Listadrps.Add(dRow("email").ToString)
                Retornadadosrpsviacnpj = Listadrps
                Exit Function
            Next
            Dim Listadadosrps1 As New List(Of String)
            Listadadosrps1.Add("NAOENCONTRADO")
            Listadadosrps1.Add(cnpjrps)
            Retornadadosrpsviacnpj = Listadadosrps1 'Não encontrou
        Catch ex As Exception
            Dim ListaDadosClientes As New List(Of String)
            ListaDadosClientes.Add("ERRO")
            ListaDadosClientes.Add(Err.Description)
            ListaDadosClientes.Add(Err.Number)
            Retornadadosrpsviacnpj = ListaDadosClientes
        End Try
    End Function

    ''' <summary>
    ''' Like Retornadadosrpsviacnpj, but returns the first matching row in a 53-entry full client
    ''' layout. The trailing comments number the entries from 1, so comment 19 (codmunicipio) is
    ''' list index 18, and comment 49 (codempresa) is index 48.
    ''' </summary>
    Function Retornadadosrpsviacnpjcompleto(ByVal cnpjrps As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            ' rps holds the client's name and cnpj as nomecliente and cnpjcliente, its date as
            ' dataemissao, and its own codmunicipio, codempresa and codrevendedor; the other fields,
            ' which it has no column for, come back empty.
            strInstrucao = "SELECT *, dataemissao AS datacadastro, nomecliente AS razaosocial, cnpjcliente AS cnpj, '' AS tipopessoa, '' AS ativo, '' AS fantasia, '' AS ie, '' AS im, '' AS responsavel, " &
                "'' AS codexterno, '' AS cep, '' AS estado, '' AS logradouro, '' AS numero, '' AS complemento, '' AS bairro, '' AS municipio, '' AS cep1, '' AS estado1, '' AS logradouro1, '' AS numero1, " &
                "'' AS complemento1, '' AS bairro1, '' AS municipio1, '' AS codmunicipio1, '' AS tel3, '' AS tel2, '' AS tel1, '' AS tel, '' AS email2, '' AS email1, '' AS email, '' AS fundacao, '' AS suframa, " &
                "'' AS pais, '' AS codpais, '' AS banco, '' AS codbanco, '' AS agencia, '' AS conta, '' AS operacao, '' AS limcred, '' AS bloqueado, '' AS acessolivre, '' AS emiterps, '' AS obs, '' AS grupo, '' AS site, " &
                "'' AS impressaodigital FROM rps where cnpjcliente = @cnpj"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@cnpj", If(cnpjrps, ""))
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@cnpj", If(cnpjrps, ""))
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            If Tabela.Rows.Count = 0 Then
                Dim Listadadosrps As New List(Of String)
                Listadadosrps.Add("NAOENCONTRADO")
                Listadadosrps.Add(cnpjrps)
                Retornadadosrpsviacnpjcompleto = Listadadosrps
                Exit Function
            End If
            Dim Listadrps As New List(Of String)
            ' Returns after the first row, as Retornadadosrpsviacnpj does, so only one matching
            ' row is ever reported.
            For Each dRow As DataRow In Tabela.Rows
                Listadrps.Add(dRow("codigo").ToString) '1
                Listadrps.Add(dRow("datacadastro").ToString) '2
                Listadrps.Add(dRow("razaosocial").ToString) '3
                Listadrps.Add(dRow("tipopessoa").ToString) '4
                Listadrps.Add(dRow("ativo").ToString) '5
                Listadrps.Add(dRow("fantasia").ToString) '6
                Listadrps.Add(dRow("ie").ToString) '7
                Listadrps.Add(dRow("im").ToString) '8
                Listadrps.Add(dRow("cnpj").ToString) '9
                Listadrps.Add(dRow("responsavel").ToString) '10
                Listadrps.Add(dRow("codexterno").ToString) '11
                Listadrps.Add(dRow("cep").ToString) '12
                Listadrps.Add(dRow("estado").ToString) '13
                Listadrps.Add(dRow("logradouro").ToString) '14
                Listadrps.Add(dRow("numero").ToString) '15
                Listadrps.Add(dRow("complemento").ToString) '16
                Listadrps.Add(dRow("bairro").ToString) '17
                Listadrps.Add(dRow("municipio").ToString) '18
                Listadrps.Add(dRow("codmunicipio").ToString) '19
                Listadrps.Add(dRow("cep1").ToString) '20
                Listadrps.Add(dRow("estado1").ToString) '21
                Listadrps.Add(dRow("logradouro1").ToString) '22
                Listadrps.Add(dRow("numero1").ToString) '23
                Listadrps.Add(dRow("complemento1").ToString) '24
                Listadrps.Add(dRow("bairro1").ToString) '25
                Listadrps.Add(dRow("municipio1").ToString) '26
                Listadrps.Add(dRow("codmunicipio1").ToString) '27
                Listadrps.Add(dRow("tel3").ToString) '28
                Listadrps.Add(dRow("tel2").ToString) '29
                Listadrps.Add(dRow("tel1").ToString) '30
                Listadrps.Add(dRow("tel").ToString) '31
                Listadrps.Add(dRow("email2").ToString) '32
                Listadrps.Add(dRow("email1").ToString) '33
                Listadrps.Add(dRow("email").ToString) '34
                Listadrps.Add(dRow("fundacao").ToString) '35
                Listadrps.Add(dRow("suframa").ToString) '36
                Listadrps.Add(dRow("pais").ToString) '37
                Listadrps.Add(dRow("codpais").ToString) '38
                Listadrps.Add(dRow("banco").ToString) '39
                Listadrps.Add(dRow("codbanco").ToString) '40
                Listadrps.Add(dRow("agencia").ToString) '41
                Listadrps.Add(dRow("conta").ToString) '42
                Listadrps.Add(dRow("operacao").ToString) '43
                Listadrps.Add(dRow("limcred").ToString) '44
                Listadrps.Add(dRow("bloqueado").ToString) '45
                Listadrps.Add(dRow("acessolivre").ToString) '46
                Listadrps.Add(dRow("emiterps").ToString) '47
                Listadrps.Add(dRow("obs").ToString) '48
                Listadrps.Add(dRow("codempresa").ToString) '49
                Listadrps.Add(dRow("codrevendedor").ToString) '50
                Listadrps.Add(dRow("grupo").ToString) '51
                Listadrps.Add(dRow("site").ToString) '52
                Listadrps.Add(dRow("impressaodigital").ToString) '53
                Retornadadosrpsviacnpjcompleto = Listadrps
                Exit Function
            Next
            Dim Listadadosrps1 As New List(Of String)
            Listadadosrps1.Add("NAOENCONTRADO")
            Listadadosrps1.Add(cnpjrps)
            Retornadadosrpsviacnpjcompleto = Listadadosrps1 'Não encontrou
        Catch ex As Exception
            Dim ListaDadosClientes As New List(Of String)
            ListaDadosClientes.Add("ERRO")
            ListaDadosClientes.Add(Err.Description)
            ListaDadosClientes.Add(Err.Number)
            Retornadadosrpsviacnpjcompleto = ListaDadosClientes
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest codigo in rps as an Integer. An empty table gives 0, because MAX yields
    ''' NULL there. A failed query gives -1; the string "-1" is converted to the Integer -1 on
    ''' return.
    ''' </summary>
    Function RetornaMaiorcodigoCadastradorps(ByVal tipobase As Integer, ByVal strConexao As String) As Integer
        Dim Tabela As New DataTable
        Dim Database As New DataSet
        Dim cn As New SqlConnection(strConexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strConexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        Try
            strInstrucao = "SELECT max(codigo) FROM rps"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = cn
                cn.Open()
                Dim cdc As New SqlDataAdapter(cmd)
                cdc.Fill(Database)
                Tabela = Database.Tables(0)
                cn.Close()
            End If
            For Each dRow As DataRow In Tabela.Rows
                ' DBNull.ToString is the empty string. That is how an empty table is told apart
                ' from a real maximum.
                If dRow(0).ToString = "" Then
                    RetornaMaiorcodigoCadastradorps = 0
                    Exit Function
                End If
                ' Convert.ToInt32 throws for a maximum beyond Integer range, and the Catch then
                ' turns that into -1.
                RetornaMaiorcodigoCadastradorps = Convert.ToInt32(dRow(0).ToString)
                Exit Function
            Next
            RetornaMaiorcodigoCadastradorps = "-1"
        Catch ex As Exception
            RetornaMaiorcodigoCadastradorps = "-1"
        End Try
    End Function

    ''' <summary>
    ''' Collects the distinct municipio values of rows whose estado starts with estadorps. Names are
    ''' compared without regard to case, and the spelling met first is kept: rows with Alfa, ALFA
    ''' and Beta give Alfa and Beta. No rows give "NAOENCONTRADO" followed by estadorps, and a
    ''' failure gives "ERRO", description, number.
    ''' </summary>
    Function Retornamunicipiosporestado(ByVal estadorps As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            strInstrucao = "SELECT * FROM rps where estado Like @estado"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                ' Only a trailing % is added. "XY" matches "XY" and "XY - name" but not "AXY", and
                ' an empty estadorps matches every non-null estado.
                cmz.Parameters.AddWithValue("@estado", estadorps & "%")
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@estado", estadorps & "%")
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            If Tabela.Rows.Count = 0 Then
                Dim Listadadosrps As New List(Of String)
                Listadadosrps.Add("NAOENCONTRADO")
                Listadadosrps.Add(estadorps)
                Retornamunicipiosporestado = Listadadosrps
                Exit Function
            End If
            Dim ListadosMunicipiosEncontrados As New List(Of String)
            For Each dRow As DataRow In Tabela.Rows
                Dim municipio = dRow("municipio").ToString
                ' The GoTo skips the Add for a name already in the list. The lookup scans the list
                ' linearly, so cost grows with the square of the number of distinct names.
                If verificasejaexistenalista(ListadosMunicipiosEncontrados, municipio) = True Then GoTo proximoregistro
                ListadosMunicipiosEncontrados.Add(dRow("municipio").ToString)
proximoregistro:
            Next
            Retornamunicipiosporestado = ListadosMunicipiosEncontrados
        Catch ex As Exception
            Dim ListaDadosClientes As New List(Of String)
            ListaDadosClientes.Add("ERRO")
            ListaDadosClientes.Add(Err.Description)
            ListaDadosClientes.Add(Err.Number)
            Retornamunicipiosporestado = ListaDadosClientes
        End Try
    End Function

    ''' <summary>
    ''' Case-insensitive membership test used to drop repeated municipality names. UCase folds both
    ''' sides, so "alfa" and "ALFA" count as the same. An empty list returns False at once.
    ''' </summary>
    Private Function verificasejaexistenalista(ByVal lista As List(Of String), ByVal municipio As String) As Boolean
        For i = 0 To lista.Count - 1
            If UCase(lista(i)) = UCase(municipio) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the codigo of every row whose estado starts with the first two characters of
    ''' estadorps and whose municipio equals municipiorps exactly. For example, estadorps "XY -
    ''' name" becomes the pattern "XY%". No rows give "NAOENCONTRADO" followed by estadorps and
    ''' municipiorps joined by a space.
    ''' </summary>
    Function Retornadadosrpsviaestadoemuniciio(ByVal estadorps As String, ByVal municipiorps As String, ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            strInstrucao = "SELECT * FROM rps where estado LIKE @estado AND municipio = @municipio"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                ' Mid keeps at most two characters, so a one-character estadorps widens the match
                ' to that single leading letter, and an empty one gives just "%".
                cmz.Parameters.AddWithValue("@estado", Mid(estadorps, 1, 2) & "%")
                cmz.Parameters.AddWithValue("@municipio", If(municipiorps, ""))
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@estado", Mid(estadorps, 1, 2) & "%")
            cmd.Parameters.AddWithValue("@municipio", If(municipiorps, ""))
            cn.Open()
            Dim cdc As New SqlDataAdapter(cmd)
            cdc.Fill(Database)
            Tabela = Database.Tables(0)
            cn.Close()
finalizar:
            If Tabela.Rows.Count = 0 Then
                Dim Listadadosrps As New List(Of String)
                Listadadosrps.Add("NAOENCONTRADO")
                Listadadosrps.Add(estadorps & " " & municipiorps)
                Retornadadosrpsviaestadoemuniciio = Listadadosrps
                Exit Function
            End If
            Dim ListadosrpsEncontrados As New List(Of String)
            For Each dRow As DataRow In Tabela.Rows
                ListadosrpsEncontrados.Add(dRow("codigo").ToString)
            Next
            Retornadadosrpsviaestadoemuniciio = ListadosrpsEncontrados
        Catch ex As Exception
            Dim ListaDadosClientes As New List(Of String)
            ListaDadosClientes.Add("ERRO")
            ListaDadosClientes.Add(Err.Description)
            ListaDadosClientes.Add(Err.Number)
            Retornadadosrpsviaestadoemuniciio = ListaDadosClientes
        End Try
    End Function

    ''' <summary>
    ''' Lists every codigo in rps as an eight-digit zero-padded string, in whatever order the
    ''' database returns them; for example, 42 becomes "00000042". An empty table gives a single
    ''' "NAOENCONTRADO". A failure gives a single entry "ERRO&lt;number&gt; - &lt;description&gt;",
    ''' not the three-entry error shape the other list methods use.
    ''' </summary>
    Function Retornalistadecodigoscadastradosrps(ByVal tipobase As Integer, ByVal strConexao As String) As List(Of String)
        Try
            Dim cn As New SqlConnection(strConexao)
            Dim cmd As New SqlCommand(strInstrucao, cn)
            Dim comm As New MySqlConnection(strConexao)
            Dim cmz As New MySqlCommand(strInstrucao, comm)

            Dim Tabela As New DataTable
            Dim Database As New DataSet
            strInstrucao = "SELECT codigo FROM rps"
            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                comm.Open()
                Dim da As New MySqlDataAdapter(cmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                comm.Close()
            Else
                cmd.CommandText = strInstrucao
                cmd.Connection = cn
                cn.Open()
                Dim cdc As New SqlDataAdapter(cmd)
                cdc.Fill(Database)
                Tabela = Database.Tables(0)
                cn.Close()
            End If
            If Tabela.Rows.Count = 0 Then
                Dim ListadosrpsEncontrados As New List(Of String)
                ListadosrpsEncontrados.Add("NAOENCONTRADO")
                Retornalistadecodigoscadastradosrps = ListadosrpsEncontrados
                Exit Function
            End If
            Dim ListadosrpsEncontrados1 As New List(Of String)
            For Each dRow As DataRow In Tabela.Rows
                Dim codrps As String = dRow("codigo").ToString
                ' Int converts the text to a number before formatting. A codigo with more than
                ' eight digits keeps all of its digits, since the format only pads.
                ListadosrpsEncontrados1.Add(Format(Int(codrps), "0000000#"))
            Next
            Retornalistadecodigoscadastradosrps = ListadosrpsEncontrados1
        Catch ex As Exception
            Dim ListaDadosClientes As New List(Of String)
            ListaDadosClientes.Add("ERRO" & Err.Number & " - " & Err.Description)
            Retornalistadecodigoscadastradosrps = ListaDadosClientes
        End Try
    End Function

    ''' <summary>
    ''' Stamps one row's loteenvio with the given lot number. Returns "1", or "ERRO: Alterando Lote
    ''' de envio do rps: " with at most 100 characters of the error. Both generators call it once
    ''' for each RPS they write into a request file.
    ''' </summary>
    Function AlteraLoteEnvioCadastrorps(ByVal codigorps As String, ByVal loteenvio As String, ByVal tipobase As String, ByVal strconexao As String) As String
        Dim cn As New SqlConnection(strconexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strconexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        Dim objrps As New rpsObj()

        Try
            strInstrucao = "UPDATE rps SET loteenvio = @loteenvio WHERE codigo = @codigo"

            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@codigo", If(codigorps, ""))
                ' A Nothing code or lot number is bound as an empty string.
                cmz.Parameters.AddWithValue("@loteenvio", If(loteenvio, ""))
                comm.Open()
                cmz.ExecuteNonQuery()
                comm.Close()
                AlteraLoteEnvioCadastrorps = "1"
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", If(codigorps, ""))
            cmd.Parameters.AddWithValue("@loteenvio", If(loteenvio, ""))
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            AlteraLoteEnvioCadastrorps = "1"
        Catch ex As Exception
            Dim message As String = Err.Description
            AlteraLoteEnvioCadastrorps = "ERRO: Alterando Lote de envio do rps: " & Mid(message, 1, 100)
        End Try
finalizar:
    End Function

    ''' <summary>
    ''' Writes the caller's access key, link and NFS-e number into one row, and sets TsStatusNfse to
    ''' 1 through the literal in the statement text. Returns "1", or "ERRO: Alterando Link e Chave
    ''' de Acesso do rps: " with at most 100 characters of the error.
    ''' </summary>
    Function AlteraLinkeChavedaNotaCadastrorps(ByVal codigorps As String, ByVal chaveacesso As String, ByVal linknota As String, ByVal TsNumeroNfse As String, ByVal tipobase As String, ByVal strconexao As String) As String
        Dim cn As New SqlConnection(strconexao)
        Dim cmd As New SqlCommand(strInstrucao, cn)
        Dim comm As New MySqlConnection(strconexao)
        Dim cmz As New MySqlCommand(strInstrucao, comm)
        Try
            strInstrucao = "UPDATE rps SET chaveautentica = @chaveautentica, linknota = @linknota, TsStatusNfse ='1', TsNumeroNfse = @TsNumeroNfse WHERE codigo = @codigo"

            If tipobase = "2" Then
                cmz.CommandText = strInstrucao
                cmz.Connection = comm
                cmz.Parameters.AddWithValue("@codigo", If(codigorps, ""))
                cmz.Parameters.AddWithValue("@chaveautentica", If(chaveacesso, ""))
                cmz.Parameters.AddWithValue("@linknota", If(linknota, ""))
                cmz.Parameters.AddWithValue("@TsStatusNfse", "1")
                cmz.Parameters.AddWithValue("@TsNumeroNfse", If(TsNumeroNfse, ""))
                comm.Open()
                cmz.ExecuteNonQuery()
                comm.Close()
                AlteraLinkeChavedaNotaCadastrorps = "1"
                GoTo finalizar
            End If

            cmd.CommandText = strInstrucao
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@codigo", If(codigorps, ""))
            cmd.Parameters.AddWithValue("@chaveautentica", If(chaveacesso, ""))
            cmd.Parameters.AddWithValue("@linknota", If(linknota, ""))
            cmd.Parameters.AddWithValue("@TsStatusNfse", "1")
            cmd.Parameters.AddWithValue("@TsNumeroNfse", If(TsNumeroNfse, ""))
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            AlteraLinkeChavedaNotaCadastrorps = "1"
        Catch ex As Exception
            Dim message As String = Err.Description
            AlteraLinkeChavedaNotaCadastrorps = "ERRO: Alterando Link e Chave de Acesso do rps: " & Mid(message, 1, 100)
        End Try
finalizar:
    End Function

    ''' <summary>
    ''' Queries the city service for one stored RPS. A modorps of 0, or any value other than 1, does
    ''' nothing and returns an empty string. Mode 1 sends a query built from the stored RPS number
    ''' and type, with the fixed series the RPS files are written with. The result is the reply text
    ''' from the service or a message in Portuguese.
    ''' </summary>
    Function ConsultaWebservicesRPS(ByVal modorps As String, ByVal codigorps As String, ByVal tipobase As String, ByVal strConexao As String, ByVal caminhopadrao As String) As String
        Dim listaretorno As New List(Of String)
        ' Reads the stored RPS through Retornadadosrps. Fewer than four entries covers both the
        ' empty not-found list and the three-entry error list, and either one ends here with the
        ' read-failure message.
        listaretorno = Retornadadosrps(codigorps, tipobase, strConexao)
        If listaretorno.Count < 4 Then
            ConsultaWebservicesRPS = "Não foi possível Ler dados do RPS código: " & codigorps
            Exit Function
        End If

        ' Positions follow the fixed column order of Retornadadosrps: 3 is codcliente, 13 is
        ' TsNumeroRps and 15 is TsTipoRps. The series is the fixed one the RPS files are sent with.
        Dim codcliente As String = listaretorno(3)
        Dim numerosubstituicao As String = listaretorno(13)
        Dim serierps As String = "UNICA"
        Dim numeroultimolote As String = listaretorno(15)
        ' numeroultimolote holds TsTipoRps. A blank or non-numeric value counts as 0, and the next
        ' line adds 1, so a stored 0 becomes 1.
        If numeroultimolote = "" Or IsNumeric(numeroultimolote) = False Then numeroultimolote = "0"
        numeroultimolote = Int(numeroultimolote) + 1
        Dim cn As New Dadosclientes
        Dim listaretornocliente As New List(Of String)
        ' The client is looked up by codcliente. When that list has more than four entries, its
        ' position 48 replaces the default "1" in optantesimples, and a blank or non-numeric value
        ' falls back to "1" on the next line.
        listaretornocliente = cn.Retornadadosclientes(codcliente, tipobase, strConexao)
        Dim optantesimples = "1"
        If listaretornocliente.Count > 4 Then
            optantesimples = listaretornocliente(48)
        End If
        If optantesimples = "" Or IsNumeric(optantesimples) = False Then optantesimples = "1"
        Dim Retorno As String = ""

        ' Int needs numeric text: a non-numeric modorps makes it throw, and no Try surrounds this
        ' method.
        Select Case Int(modorps)
            Case "0" 'não emitir rps

            Case "1" ' emitir 1 rps por vez a medida que encontrar rps a emitir
                Dim nrsubstituido As String = ""
                ' Int drops leading zeros and any fraction, so a TsNumeroRps of "000123" is sent
                ' as "123". A blank number leaves nrsubstituido empty and ends with the
                ' required-number message.
                If numerosubstituicao.Trim <> "" Then nrsubstituido = Int(numerosubstituicao)
                If nrsubstituido = "" Then
                    ConsultaWebservicesRPS = "Número do RPS Obrigatório!"
                    Exit Function
                End If
                ' Only the first character of the incremented type is kept. A stored TsTipoRps of
                ' 0 gives "1", and 9 gives 10 and so "1" as well.
                Dim tiporps = Mid(numeroultimolote, 1, 1)
                If tiporps = "" Then tiporps = "1"
                ' The query carries the RPS number, the series UNICA and a one-character type. The
                ' provider data inside it is taken from company code 1 by
                ' RecebeeLotepelonumerodorps.
                Retorno = RecebeeLotepelonumerodorps(nrsubstituido, serierps, tiporps, strConexao, caminhopadrao, tipobase)
                ConsultaWebservicesRPS = Retorno
                Exit Function
        End Select
        ConsultaWebservicesRPS = Retorno
    End Function

    ''' <summary>
    ''' Pads texto on the left with caracter until it is qtd long, then cuts it to its first qtd
    ''' characters. ("42", 5, "0") gives "00042", and ("123456", 4) gives "1234". With the default
    ''' empty caracter nothing is added, so only the cut applies. A two-character caracter
    ''' overshoots, and the cut keeps the first qtd characters: ("ab", 4, "xy") gives "xyxy".
    ''' </summary>
    Function Espacoadireita(ByVal texto As String, ByVal qtd As Integer, Optional ByVal caracter As String = "") As String
        Dim tam = Len(texto)
        Dim limite As Integer = qtd - tam
        Dim enviartexto As String = texto
        For k = 1 To limite
            enviartexto = enviartexto.Insert(0, caracter)
        Next k
        Espacoadireita = Mid(enviartexto, 1, qtd)
    End Function

    ''' <summary>
    ''' Pads texto on the right with caracter up to qtd characters, then cuts it to the first qtd.
    ''' ("42", 5, "0") gives "42000", and a texto longer than qtd keeps its first qtd characters. A
    ''' shortfall of zero or less skips the loop entirely.
    ''' </summary>
    Function Espacoaesquerda(ByVal texto As String, ByVal qtd As Integer, Optional ByVal caracter As String = "") As String
        Dim tam = Len(texto)
        Dim limite As Integer = qtd - tam
        Dim enviartexto As String = texto
        For k = 1 To limite
            enviartexto = enviartexto.Insert(Len(enviartexto), caracter)
        Next k
        Espacoaesquerda = Mid(enviartexto, 1, qtd)
    End Function

    ''' <summary>
    ''' Builds a ConsultarNfseRpsEnvio request from an RPS number, series and type plus the provider
    ''' document of company code 1, and writes it to LOTEPORRPSTMP.xml under caminhopadrao. It then
    ''' reads the file back as text and sends it with a fixed 2.04 header through the generated
    ''' nfseClient. The result is the concatenated inner text of the reply, or "Erro ao Receber Lote
    ''' de RPS... " with the error.
    ''' </summary>
    Private Function RecebeeLotepelonumerodorps(ByVal numerorps As String, ByVal serie As String, ByVal tipo As String, ByVal strConexao As String, ByVal caminhopadrao As String, ByVal tipobase As String) As String
        Dim vtgDTR(1) As Date
        Dim instrucaoSql As String = String.Empty
        Dim instrucaoSql1 As String = String.Empty
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(instrucaoSql, Cn)
        Dim Cn1 As New SqlConnection(strConexao)
        Dim Cmd1 As New SqlCommand(instrucaoSql1, Cn)
        Dim metodotransmissao As Integer
        Dim Versao As Integer = 2
        Dim banco As New Dadosclientes
        Dim empresa As New Dadosempresas
        Dim ClasseRps As New Dadosrps
        Dim subcadastro As New Dadossubcadastros
        Dim loces As Integer = 1
        Dim codempresa As String = "1"
        Dim Caminho As String = caminhopadrao & "LOTEPORRPSTMP.xml"
        ' The file name is fixed, so each call deletes and replaces the file left by the previous
        ' call.
        If IO.File.Exists(Caminho) = True Then Kill(Caminho)
        Dim ClasseSubcadastros As New Dadossubcadastros
        Dim qtdlote As String = ClasseSubcadastros.Retornaultimoloterps(tipobase, strConexao)
        If qtdlote = "" Then qtdlote = 0
        qtdlote = Int(qtdlote) + 1
        Dim Dados_contribuinte As New List(Of String)
        Dados_contribuinte = empresa.Retornadadosempresas(codempresa, tipobase, strConexao)
        Dim regesptributacao As String = Dados_contribuinte(74)
        If regesptributacao = "True" Or regesptributacao = "1" Then
            metodotransmissao = 1
        Else
            metodotransmissao = 2
        End If
        Dim codificacao As Encoding = Encoding.GetEncoding("UTF-8")
        ' The writer holds the file until Close below. The file is then reopened for reading, so
        ' Close has to come before the StreamReader is created.
        Dim objetoXMLlote As XmlTextWriter = New XmlTextWriter(Caminho, codificacao)
        objetoXMLlote.WriteStartDocument()
        objetoXMLlote.Formatting = Formatting.Indented
        objetoXMLlote.WriteStartElement("", "ConsultarNfseRpsEnvio", "")
        objetoXMLlote.WriteAttributeString("xmlns", "", Nothing, "http://www.abrasf.org.br/nfse.xsd")

        ' Company position 8 is reduced to digits by removing . / \ and - and trimming. A result
        ' longer than 14 characters loses its first character, so a 15-character "0" followed by
        ' 14 digits becomes those 14 digits.
        Dim Versaoxml As String = Dados_contribuinte(8)
        Versaoxml = Versaoxml.Replace(".", "")
        Versaoxml = Versaoxml.Replace("/", "")
        Versaoxml = Versaoxml.Replace("\", "")
        Versaoxml = Versaoxml.Replace("-", "")
        Versaoxml = Versaoxml.Trim
        If Versaoxml.Length > 14 Then
            Versaoxml = Mid(Versaoxml, 2)
        End If

        objetoXMLlote.WriteStartElement("IdentificacaoRps")
        objetoXMLlote.WriteElementString("Numero", numerorps)
        objetoXMLlote.WriteElementString("Serie", serie)
        ' Only the first character of tipo is written, matching the single-character type that
        ' ConsultaWebservicesRPS passes.
        objetoXMLlote.WriteElementString("Tipo", Mid(tipo, 1, 1))
        objetoXMLlote.WriteEndElement()

        'opcao transmissao
        objetoXMLlote.WriteStartElement("Prestador")
        objetoXMLlote.WriteStartElement("CpfCnpj")
        Dim opcaotransm = Dados_contribuinte(4)
        ' Company position 4 picks the element name: "1" or "True" writes Cnpj, anything else Cpf.
        ' The same digits are written in either case.
        If opcaotransm = "1" Or opcaotransm = "True" Then
            objetoXMLlote.WriteElementString("Cnpj", Versaoxml)
        Else
            objetoXMLlote.WriteElementString("Cpf", Versaoxml)
        End If
        objetoXMLlote.WriteEndElement()
        objetoXMLlote.WriteEndElement()

        objetoXMLlote.WriteComment("Emissor NFSe - www.emissor-nfse.example")
        ' Close also ends the root ConsultarNfseRpsEnvio element, which has no explicit
        ' WriteEndElement.
        objetoXMLlote.Close()

        Try
            Dim file As String = Caminho
            Dim xmlCabecalho As String = ""
            ' The header declares data version 2.04. Its leading newline is turned into a space
            ' further down, along with the line breaks of the body.
            xmlCabecalho += vbNewLine & "<cabecalho versao=""2.04"" xmlns=""http://www.abrasf.org.br/nfse.xsd""><versaoDados>2.04</versaoDados></cabecalho>"

            Dim xmlLote As String = ""

            Dim objReader As New System.IO.StreamReader(file)
            xmlLote = objReader.ReadToEnd()
            objReader.Close()
            'montagem do objeto a ser gerado
            Dim xmlEnviarLoteRpsEnvio As String = ""
            ' Line breaks become spaces, so the header and the body travel as single-line strings.
            ' The indented formatting then only leaves runs of spaces between elements.
            xmlCabecalho = xmlCabecalho.Replace(vbNewLine, " ")
            xmlCabecalho = xmlCabecalho.Replace(vbCr, " ")
            xmlLote = xmlLote.Replace(vbNewLine, " ")
            xmlLote = xmlLote.Replace(vbCr, " ")

            ' The client and request types are generated service-reference classes. The address
            ' set on the next line replaces whatever endpoint the generated configuration carries.
            Dim client As New NFSePMNF2021.nfseClient()
            client.Endpoint.Address = New EndpointAddress("https://rj-novafriburgo-pm-nfs-backend.cloud.el.com.br/producao18/NfseWSService?wsdl")

            ' Call ConsultarNfsePorRps method
            Dim consultarNfsePorRps As New NFSePMNF2021.ConsultarNfsePorRps()
            consultarNfsePorRps.ConsultarNfsePorRpsRequest = New NFSePMNF2021.input()
            consultarNfsePorRps.ConsultarNfsePorRpsRequest.nfseCabecMsg = xmlCabecalho
            consultarNfsePorRps.ConsultarNfsePorRpsRequest.nfseDadosMsg = xmlLote
            ' The reply is treated as an array of XmlNode. The loop below reads the children of
            ' its second element, index 1.
            Dim response = client.ConsultarNfsePorRps(consultarNfsePorRps)

            ' Check the response object for the returned Nfse
            Dim returnednfsexml As XmlNode() = response
            returnednfsexml = CType(response, XmlNode())

            Dim xmlReturn As New XmlDocument
            Dim nfseConsultadoXml As String = ""
            ' Each child's text is appended in order, and the child is imported into a scratch
            ' document. The first child that fails to import ends the loop, keeping the text
            ' gathered so far.
            For Each nodo As XmlNode In returnednfsexml(1)
                Try
                    nfseConsultadoXml = nfseConsultadoXml &
                         xmlReturn.ImportNode(nodo, True).InnerText
                    xmlReturn.AppendChild(xmlReturn.ImportNode(nodo, True))
                Catch ex As Exception
                    Exit For
                End Try
            Next nodo
            RecebeeLotepelonumerodorps = nfseConsultadoXml
            Exit Function
        Catch ex As Exception
            ' Errors from reading the file, the service call or the cast end here. Exceptions
            ' raised while writing the file above are outside this Try and go to the caller.
            Dim messagem As String = Err.Description
            RecebeeLotepelonumerodorps = "Erro ao Receber Lote de RPS... " & messagem
        End Try

    End Function

    ''' <summary>
    ''' Writes a GerarNfseEnvio request for one stored RPS to RPSTMP_&lt;provider digits&gt;.xml
    ''' under caminhopadrao and returns that path, or returns a message when the service code is
    ''' blank. Client data comes from Retornadadosclientes(codcliente), and the company from that
    ''' client's position 48. RPS fields come from Retornadadosrps by index. The RPS row is stamped
    ''' with the next lot number before the file is closed, and amounts are written with a dot as
    ''' decimal separator.
    ''' </summary>
    Function GerarArquivoUNICORPS(ByVal codigorps As String, ByVal codcliente As String, ByVal tipobase As String, ByVal strConexao As String, ByVal caminhopadrao As String) As String

        Dim vtgDTR(1) As Date
        Dim codempresa As String = "1"
        Dim instrucaoSql As String = String.Empty
        Dim instrucaoSql1 As String = String.Empty
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(instrucaoSql, Cn)
        Dim Cn1 As New SqlConnection(strConexao)
        Dim Cmd1 As New SqlCommand(instrucaoSql1, Cn)
        Dim Versao As Integer = 2
        Dim banco As New Dadosclientes
        Dim empresa As New Dadosempresas
        Dim ClasseRps As New Dadosrps
        Dim subcadastro As New Dadossubcadastros
        Dim loces As Integer = 1
        '*************************

        Dim Dados_cliente As New List(Of String)
        ' Client positions used below: 2 goes to RazaoSocial, 3 decides Cnpj or Cpf, 8 is the
        ' tomador document, 11 is Cep, 12 is Uf, 13 to 16 are Endereco, Numero, Complemento and
        ' Bairro, 18 is CodigoMunicipio, 30 is Telefone, 31 then 33 are Email, and 48 is the
        ' company code.
        Dados_cliente = banco.Retornadadosclientes(codcliente, tipobase, strConexao)
        Dim codigoempresa As String = Dados_cliente(48)
        Dim rpscodexterno As String = Dados_cliente(17)
        Dim nomecliente As String = Dados_cliente(2)
        Dim cnpjtomador As String = Dados_cliente(8)

        '*************************
        Dim Dados_contribuinte As New List(Of String)
        ' Company positions used below: 4 is the Cnpj or Cpf choice, 7 is InscricaoMunicipal, 8 is
        ' the provider document, 12 is the fallback Uf, 18 fills both municipality elements and
        ' the tomador fallback, 33 is the fallback Email, and 74 is OptanteSimplesNacional.
        Dados_contribuinte = empresa.Retornadadosempresas(codigoempresa, tipobase, strConexao)
        Dim codmunicipioempresa As String = Dados_contribuinte(7)
        codmunicipioempresa = codmunicipioempresa.Replace("-", "")
        Dim codcnaeempresa As String = Dados_contribuinte(18)
        Dim emailprestador As String = Dados_contribuinte(33)
        Dim ufempresa As String = Mid(Dados_contribuinte(12), 1, 2) 'MG
        Dim Versaoxml As String = Dados_contribuinte(8)
        Versaoxml = Versaoxml.Replace(".", "")
        Versaoxml = Versaoxml.Replace("/", "")
        Versaoxml = Versaoxml.Replace("\", "")
        Versaoxml = Versaoxml.Replace("-", "")
        Versaoxml = Versaoxml.Trim
        If Versaoxml.Length > 14 Then
            Versaoxml = Mid(Versaoxml, 2)
        End If
        ' The file name carries the provider digits. Requests for different providers go to
        ' different files, while repeated calls for the same provider replace the earlier file.
        Dim Caminho As String = caminhopadrao & "RPSTMP_" & Versaoxml & ".xml"
        If IO.File.Exists(Caminho) = True Then Kill(Caminho)
        ' The next lot number is one above Retornaultimoloterps, with an empty answer counted as
        ' 0, so the first lot is 1.
        Dim qtdlote As String = subcadastro.Retornaultimoloterps(tipobase, strConexao)
        If qtdlote = "" Then qtdlote = 0
        qtdlote = Int(qtdlote) + 1
        '***************
        ' captura rps
        Dim Listarps As New List(Of String)
        Listarps = Retornadadosrps(codigorps, tipobase, strConexao)
        Dim regesptributacao As String = Dados_contribuinte(74)
        Dim versaoservico As Integer
        ' versaoservico becomes OptanteSimplesNacional at the end: 1 when company position 74 is
        ' "True" or "1", 2 otherwise.
        If regesptributacao = "True" Or regesptributacao = "1" Then
            versaoservico = 1
        Else
            versaoservico = 2
        End If
        Dim codificacao As Encoding = Encoding.GetEncoding("UTF-8")
        Dim objetoXML As XmlTextWriter = New XmlTextWriter(Caminho, codificacao)
        ' The Finally closes the writer on the early return for a missing service code and on any
        ' exception, so the file handle is released in every case.
        Try
        objetoXML.WriteStartDocument()
        objetoXML.Formatting = Formatting.Indented
        objetoXML.WriteStartElement("", "GerarNfseEnvio", "")
        objetoXML.WriteAttributeString("xmlns", "", Nothing, "http://www.abrasf.org.br/nfse.xsd")
        objetoXML.WriteStartElement("Rps")

        Dim dataemissao As String = Listarps(1)
        ' CDate parses the stored date text with the current culture. Only the date part is kept,
        ' as yyyy-MM-dd, and it is used for both DataEmissao and Competencia.
        Dim datarps As Date = CDate(dataemissao)
        dataemissao = Format(datarps, "yyyy-MM-dd")
        Dim nnf As String
        Dim tiposerie As String
        Dim serie As String = Listarps(8)

        Dim statusoperacao As String = Listarps(9)
        Dim tiporps As Integer
        ' Index 9 is TsStatusRps: "True", "1" or "-1" give Status 1, anything else 2.
        If statusoperacao = "True" Or statusoperacao = "1" Or statusoperacao = "-1" Then
            tiporps = 1
        Else
            tiporps = 2
        End If

        Dim statusrps As String = Listarps(10)
        Dim tiponfse As Integer
        If statusrps = "True" Or statusrps = "1" Or statusrps = "-1" Then
            tiponfse = 1
        Else
            tiponfse = 2
        End If
        Dim nrentrega As String = Listarps(7)

        ' Index 14, TsSerieRps, is padded to five digits here, but the assignment after it
        ' replaces the value. The Serie element and the Id suffix are therefore UNICA for every
        ' RPS.
        nnf = Listarps(14)
        If nnf = "" Then nnf = "1"
        If IsNumeric(nnf) Then
            If Convert.ToDouble(nnf) = 0 Then
                nnf = "00001"
            Else
                nnf = Format(Convert.ToInt16(nnf), "0000#")
            End If
        End If
        nnf = "UNICA" 'o numero dos serviços não vem da cadastro do cliente, vem da tabela Declaração
        ' Index 15, TsTipoRps, as a number. One is added to it further down before it becomes
        ' Tipo.
        tiposerie = Convert.ToInt16(Listarps(15))

        Dim rpssubsistituido As String = Listarps(16)

        Dim naturezaoperacao As Integer = Convert.ToInt16(Listarps(11))

        Dim optantesimplesnacional As String = Listarps(12)
        ' Index 12 is tsRegimeEspecialTributacao. Non-numeric text is replaced by 1 here, and the
        ' value is normalised again just before RegimeEspecialTributacao is written.
        If Not IsNumeric(optantesimplesnacional) Then optantesimplesnacional = 1

        Dim numerorps As String = Listarps(13)
        Dim codigoitem As String = Listarps(20)
        ' tsCodigoTributacao is reshaped into the service item: "1401" becomes "14.01", and an
        ' empty code becomes just ".".
        codigoitem = Mid(codigoitem, 1, 2) & "." & Mid(codigoitem, 3, 2)
        Dim codcnae As String = Listarps(19)
        Dim codtributacaomunicipio As String = Listarps(20)
        Dim discriminacao As String = Listarps(22)
        Dim obscodigoobra As String = Listarps(23)
        Dim obscodigoart As String = Listarps(24)
        Dim valorservico As String = Listarps(25)
        Dim descontos_incluir_base_de_calculo As Boolean = False
        ' Index 46 is tiporecolhimento. Only "1" copies the stored deduction and tax amounts at
        ' indices 26 to 31; any other value writes zeros for all six.
        Dim calculo_descontos As String = Listarps(46)
        If calculo_descontos = "1" Then descontos_incluir_base_de_calculo = True
        Dim descontos, pisfaturas, cofins, inss, ir, csll, impretificar As String
        If descontos_incluir_base_de_calculo Then
            descontos = Listarps(26)
            pisfaturas = Listarps(27)
            cofins = Listarps(28)
            inss = Listarps(29)
            ir = Listarps(30)
            csll = Listarps(31)

        Else
            descontos = "0,00"
            pisfaturas = "0,00"
            cofins = "0,00"
            inss = "0,00"
            ir = " 0,00"
            csll = "0,00"
        End If

        Dim ret_iss As String = Listarps(32)
        Dim issretido As Integer
        ' Index 32 is IssRetido. "True", "1" or "-1" mark the tax as withheld, take ValorIss from
        ' index 33 and later add ResponsavelRetencao 1. Otherwise IssRetido is 2, and no ValorIss
        ' element is written, since "0.00" is not above zero.
        If ret_iss = "True" Or ret_iss = "1" Or ret_iss = "-1" Then
            issretido = 1 'iss é retido, órgão público
            impretificar = Listarps(33)
        Else
            issretido = 2 'iss não é retido
            impretificar = "0.00"
        End If

        Dim outras_retencoes As String = Listarps(34)
        Dim totaldebase As String = Listarps(35)
        Dim aliquota As String = Listarps(36)
        Dim outroscustos As String = Listarps(37)
        Dim descontocondicionado As String = Listarps(39)
        Dim descontoincondicionado As String = Listarps(40)

        'calculo do código da rps
        tiposerie = CDbl(tiposerie) + 1
        ' Tipo is TsTipoRps plus one, and a result of 0 becomes 1: a stored 0 gives 1, 1 gives 2,
        ' and -1 gives 1.
        If CDbl(tiposerie) = 0 Then tiposerie = 1
        '
        '****************************************
        '
        numerorps = Convert.ToInt64(numerorps)
        ' Converting through Int64 drops leading zeros, so "000123" becomes "123", which then
        ' forms the Id "rps123UNICA".
        Dim identnf = "Declaracao_" & numerorps & "_" & nnf
        Dim identrps = "rps" & numerorps & nnf
        'montagem do manual
        objetoXML.WriteStartElement("InfDeclaracaoPrestacaoServico", "")
        ' The outer Rps opened above holds InfDeclaracaoPrestacaoServico. Inside it, this inner
        ' Rps carries the Id attribute, the identification, the date and the status.
        objetoXML.WriteStartElement("Rps", "")
        ' LookupPrefix is given "Rps" as a namespace to look up. Nothing is bound to it, so the
        ' prefix is Nothing and Id is written without one.
        Dim prefix As String = objetoXML.LookupPrefix("Rps")
        objetoXML.WriteAttributeString(prefix, "Id", Nothing, identrps)
        objetoXML.WriteStartElement("IdentificacaoRps")
        objetoXML.WriteElementString("Numero", numerorps) '2
        objetoXML.WriteElementString("Serie", nnf)
        objetoXML.WriteElementString("Tipo", tiposerie) '3
        objetoXML.WriteEndElement()
        objetoXML.WriteElementString("DataEmissao", dataemissao)
        objetoXML.WriteElementString("Status", tiporps)
        objetoXML.WriteEndElement()
        objetoXML.WriteElementString("Competencia", dataemissao)
        '###########################
        'Servico
        objetoXML.WriteStartElement("Servico")
        objetoXML.WriteStartElement("Valores")
        If Convert.ToDouble(valorservico) > 0 Then
            objetoXML.WriteElementString("ValorServicos", valorservico.Replace(",", "."))
        Else
            objetoXML.WriteElementString("ValorServicos", "0.00")
        End If
        If Convert.ToDouble(descontos) > 0 Then
            objetoXML.WriteElementString("ValorDeducoes", descontos.Replace(",", "."))
        Else
            objetoXML.WriteElementString("ValorDeducoes", "0.00")
        End If
        If Convert.ToDouble(pisfaturas) > 0 Then
            objetoXML.WriteElementString("ValorPis", pisfaturas.Replace(",", "."))
        Else
            objetoXML.WriteElementString("ValorPis", "0.00")
        End If
        If Convert.ToDouble(cofins) > 0 Then
            objetoXML.WriteElementString("ValorCofins", cofins.Replace(",", "."))
        Else
            objetoXML.WriteElementString("ValorCofins", "0.00")
        End If
        If Convert.ToDouble(inss) > 0 Then
            objetoXML.WriteElementString("ValorInss", inss.Replace(",", "."))
        Else
            objetoXML.WriteElementString("ValorInss", "0.00")
        End If
        If Convert.ToDouble(ir) > 0 Then
            objetoXML.WriteElementString("ValorIr", ir.Replace(",", "."))
        Else
            objetoXML.WriteElementString("ValorIr", "0.00")
        End If
        ' ValorCsll, OutrasRetencoes and ValorIss are left out entirely when not above zero,
        ' unlike the amounts above, which fall back to 0.00.
        If Convert.ToDouble(csll) > 0 Then
            objetoXML.WriteElementString("ValorCsll", csll.Replace(",", "."))
        End If
        If Convert.ToDouble(outras_retencoes) > 0 Then
            objetoXML.WriteElementString("OutrasRetencoes", outras_retencoes.Replace(",", "."))
        End If
        If Convert.ToDouble(impretificar) > 0 Then
            objetoXML.WriteElementString("ValorIss", impretificar.Replace(",", "."))
        End If

        aliquota = aliquota.Replace(",", ".")
        ' Commas were turned into dots before this parse. A rate that is not above zero is written
        ' as 2.00.
        If Convert.ToDouble(aliquota) > 0 Then
            objetoXML.WriteElementString("Aliquota", aliquota)
        Else
            objetoXML.WriteElementString("Aliquota", "2.00")
        End If
        If Convert.ToDouble(descontoincondicionado) > 0 Then
            objetoXML.WriteElementString("DescontoIncondicionado", descontoincondicionado.Replace(",", "."))
        Else
            objetoXML.WriteElementString("DescontoIncondicionado", "0.00")
        End If
        If Convert.ToDouble(descontocondicionado) > 0 Then
            objetoXML.WriteElementString("DescontoCondicionado", descontocondicionado.Replace(",", "."))
        Else
            objetoXML.WriteElementString("DescontoCondicionado", "0.00")
        End If
        objetoXML.WriteEndElement()
        objetoXML.WriteElementString("IssRetido", issretido)
        If issretido = 1 Then objetoXML.WriteElementString("ResponsavelRetencao", "1") 'retido pelo tomador
        ' A blank tsCodigoTributacao leaves codigoitem as "." and ends the method with a message.
        ' The Finally closes the half-written file, and the row is not stamped with a lot, because
        ' that update comes later.
        If codigoitem.Replace(".", "").Trim = "" Then
            GerarArquivoUNICORPS = "Código da Atividade Fiscal não configurado!" & vbCr & "Ajuste nas confingurações de RPS."
            Exit Function
        End If
        objetoXML.WriteElementString("ItemListaServico", codigoitem.Replace(",", "."))
        objetoXML.WriteElementString("CodigoCnae", codcnae)
        ' When the item starts with 0, its first digit is dropped for the municipal code: "0107"
        ' gives the item "01.07" and CodigoTributacaoMunicipio "1.07". Otherwise the raw index-20
        ' text is kept and gets a dot if it has four characters and none already, so "1401" gives
        ' "14.01".
        If CDbl(Mid(codigoitem, 1, 1)) = 0 Then codtributacaomunicipio = Mid(codigoitem, 2)
        If InStr(codtributacaomunicipio, ".") = 0 And codtributacaomunicipio.Length = 4 Then
            codtributacaomunicipio = Mid(codtributacaomunicipio, 1, 2) & "." & Mid(codtributacaomunicipio, 3, 2)
        End If
        objetoXML.WriteElementString("CodigoTributacaoMunicipio", codtributacaomunicipio)
        ' Only CR LF pairs are flattened to spaces; a lone LF stays in the text.
        objetoXML.WriteElementString("Discriminacao", discriminacao.Replace(vbCrLf, " "))
        ' Both CodigoMunicipio and MunicipioIncidencia take company position 18, not the client's
        ' or the row's city code.
        objetoXML.WriteElementString("CodigoMunicipio", codcnaeempresa)
        objetoXML.WriteElementString("ExigibilidadeISS", "1") 'pelo momento e fixo no programa 
        objetoXML.WriteElementString("MunicipioIncidencia", codcnaeempresa)
        objetoXML.WriteEndElement()
        '###########################
        'prestador 
        objetoXML.WriteStartElement("Prestador")
        objetoXML.WriteStartElement("CpfCnpj")
        Dim opcaotransm As String = Dados_contribuinte(4)
        If opcaotransm = "True" Or opcaotransm = "1" Then
            objetoXML.WriteElementString("Cnpj", Versaoxml)
        Else
            objetoXML.WriteElementString("Cpf", Versaoxml)
        End If
        objetoXML.WriteEndElement()
        If codmunicipioempresa <> "" Then
            codmunicipioempresa = codmunicipioempresa.Replace(".", "")
            codmunicipioempresa = codmunicipioempresa.Replace("/", "")
            codmunicipioempresa = codmunicipioempresa.Replace("\", "")
            ' Company position 7 lost its hyphens earlier, so after . / and \ are removed, a
            ' hyphen is always put back before the last character: "1.234.56-7" ends as
            ' "123456-7".
            If InStr(codmunicipioempresa, "-") = 0 Then
                codmunicipioempresa = Mid(codmunicipioempresa, 1, codmunicipioempresa.Length - 1) & "-" & Mid(codmunicipioempresa, codmunicipioempresa.Length)
            End If
        End If
        If codmunicipioempresa.Trim <> "" Then objetoXML.WriteElementString("InscricaoMunicipal", codmunicipioempresa)
        objetoXML.WriteEndElement()
        'tomador
        objetoXML.WriteStartElement("TomadorServico")
        Dim codcomplemento As String = String.Empty
        Dim tel As String = String.Empty
        Dim bairro As String = String.Empty
        objetoXML.WriteStartElement("IdentificacaoTomador")
        objetoXML.WriteStartElement("CpfCnpj")
        ' The tomador document keeps every character except . , - and /. Over 14 characters it
        ' loses the first one, as the provider document does.
        cnpjtomador = cnpjtomador.Replace(".", "").Replace(",", "").Replace("-", "").Replace("/", "").Trim
        If cnpjtomador.Length > 14 Then
            cnpjtomador = Mid(cnpjtomador, 2)
        End If
        Dim tipopessoa As String = Dados_cliente(3)
        ' Client position 3 decides the tag: "True", "1" or "-1" write Cnpj, anything else Cpf.
        If tipopessoa = "True" Or tipopessoa = "1" Or tipopessoa = "-1" Then
            objetoXML.WriteElementString("Cnpj", cnpjtomador) '12
        Else
            objetoXML.WriteElementString("Cpf", cnpjtomador) '12
        End If

        objetoXML.WriteEndElement()
        objetoXML.WriteEndElement()
        Dim razaosocial = Dados_cliente(2)
        objetoXML.WriteElementString("RazaoSocial", razaosocial)
        objetoXML.WriteStartElement("Endereco")
        Dim logr As String = Dados_cliente(13)
        ' Defaults keep the mandatory address parts present: an empty street becomes the fixed
        ' not-specified text, and a blank number becomes SN. Complemento and Bairro are left out
        ' when blank.
        If logr = "" Then logr = "ENDEREÇO NÂO ESPECIFICADO"
        objetoXML.WriteElementString("Endereco", logr) 'logradouro do estabelecimento 
        Dim numerologr = Dados_cliente(14)
        If numerologr.Trim = "" Then numerologr = "SN"
        objetoXML.WriteElementString("Numero", numerologr)
        codcomplemento = Dados_cliente(15)
        If codcomplemento.Trim <> "" Then objetoXML.WriteElementString("Complemento", codcomplemento)
        bairro = Dados_cliente(16)
        If bairro.Trim <> "" Then objetoXML.WriteElementString("Bairro", bairro)
        Dim codmunemp As String = Dados_cliente(18)
        ' A blank client city code falls back to company position 18. An empty client state falls
        ' back to the first two characters of the company's state.
        If codmunemp.Trim = "" Then codmunemp = codcnaeempresa
        objetoXML.WriteElementString("CodigoMunicipio", codmunemp)
        Dim ufemp As String = Mid(Dados_cliente(12), 1, 2)
        If ufemp = "" Then ufemp = Mid(Dados_contribuinte(12), 1, 2)
        objetoXML.WriteElementString("Uf", ufemp) 'obs 
        Dim cepemp As String = Dados_cliente(11)
        cepemp = cepemp.Replace(".", "")
        cepemp = cepemp.Replace("-", "")
        objetoXML.WriteElementString("Cep", cepemp)
        objetoXML.WriteEndElement()
        '###########################
        'contato
        objetoXML.WriteStartElement("Contato")
        tel = Dados_cliente(30)
        tel = tel.Replace("(", "")
        tel = tel.Replace(")", "")
        tel = tel.Replace("-", "")
        tel = tel.Replace(" ", "")
        If tel.Trim <> "" Then objetoXML.WriteElementString("Telefone", tel)
        Dim emailtomador As String = Dados_cliente(31)
        ' The e-mail falls back in order: client position 31, then 33 when 31 is empty, then the
        ' company's position 33 when the result is still blank after trimming.
        If emailtomador = "" Then emailtomador = Dados_cliente(33)
        If emailtomador.Trim = "" Then emailtomador = emailprestador
        objetoXML.WriteElementString("Email", emailtomador)
        objetoXML.WriteEndElement()
        objetoXML.WriteEndElement()
        ' Index 12 normalisation: "0", "00" or empty become "1", and anything else keeps only its
        ' first character; a "7" is then sent as "8". So "3" stays "3", and "71" becomes "8".
        If optantesimplesnacional = "0" Or optantesimplesnacional.Trim = "00" Or optantesimplesnacional = "" Then optantesimplesnacional = "1" Else optantesimplesnacional = Mid(optantesimplesnacional, 1, 1)
        If optantesimplesnacional = "7" Then optantesimplesnacional = "8"
        objetoXML.WriteElementString("RegimeEspecialTributacao", optantesimplesnacional)
        objetoXML.WriteElementString("OptanteSimplesNacional", versaoservico)
        ' IncentivoFiscal is always 2, taken from the local Versao.
        objetoXML.WriteElementString("IncentivoFiscal", Versao)
        ' The row's LoteEnvio is set to qtdlote here. A database error in that update comes back
        ' as text in alterarloterps and does not stop the file.
        Dim alterarloterps = AlteraLoteEnvioCadastrorps(codigorps, qtdlote, tipobase, strConexao)
        objetoXML.WriteEndElement()
        '***************************************
        objetoXML.WriteComment("Emissor NFSe - www.emissor-nfse.example")
        ' Close ends the still-open outer Rps and GerarNfseEnvio elements. The Finally then calls
        ' Close again on the already closed writer.
        objetoXML.Close()
        GerarArquivoUNICORPS = Caminho
        Finally
            objetoXML.Close()
        End Try
    End Function
    ''' <summary>
    ''' Records a lot as a subcadastros entry of tipo 6: descricao holds the lot number, valor the
    ''' first RPS and valor2 the last. The new codigo is one above the current maximum, read just
    ''' before writing. Returns rpsfinal on success, or an error message naming the lot.
    ''' </summary>
    Function GravarLoteemSubcadastros(ByVal numerolote As String, ByVal rpsinicial As String, ByVal rpsfinal As String, ByVal tipobase As Integer, ByVal strConexao As String) As String
        Dim classe As New Dadossubcadastros
        Dim codigo = classe.RetornaMaiorcodigoCadastradoSubcadastros(tipobase, strConexao)
        codigo = codigo + 1
        Dim regsubcadastros As New Dadossubcadastros.subcadastrosObj
        regsubcadastros.codigo = codigo
        regsubcadastros.tipo = 6
        regsubcadastros.descricao = numerolote
        regsubcadastros.valor = rpsinicial
        regsubcadastros.valor2 = rpsfinal
        ' Success means Gravarsubcadastros returned exactly "1"; any other text counts as failure.
        Dim resultado As Boolean = classe.Gravarsubcadastros(regsubcadastros, tipobase, strConexao) = "1"
        If resultado Then
            GravarLoteemSubcadastros = rpsfinal
        Else
            GravarLoteemSubcadastros = "Erro ao Gravar Lote de RPS! Número: " & numerolote
        End If
    End Function

    ''' <summary>
    ''' Builds a CancelarNfseEnvio request for the NFS-e number stored on one RPS row and writes it
    ''' to CANCELARNOTA_&lt;provider digits&gt;.xml. It sends the request to the fixed endpoint
    ''' through the same generated client as the query. Returns the concatenated text of the reply,
    ''' or "Erro ao Consultar Lote de RPS... " with the error. CodigoCancelamento comes from the
    ''' stored motivocancelamento plus one.
    ''' </summary>
    Function CancelarNotaEmitida(ByVal codigorps As String, ByVal caminhopadrao As String, ByVal tipobase As String, ByVal strconexao As String, ByVal MotivoCancelamento As String) As String
        Dim banco As New Dadosclientes
        Dim empresa As New Dadosempresas
        Dim listaretorno As New List(Of String)
        ' No Try covers the lookups that run before the request is sent. An unknown codigo (empty
        ' list) or a short client or company list raises an index error to the caller.
        listaretorno = Retornadadosrps(codigorps, tipobase, strconexao)
        Dim rpscodcli As String = listaretorno(3)
        Dim rpsnumnfse As String = listaretorno(7)
        Dim rpsidnum As String = listaretorno(13)
        Dim rpsidsituacao As String = listaretorno(51)
        ' CodigoCancelamento is the stored motivocancelamento plus one: 0 gives 1, and 2 gives 3.
        rpsidsituacao = Int(rpsidsituacao) + 1
        Dim listadadoscliente As New List(Of String)
        listadadoscliente = banco.Retornadadosclientes(rpscodcli, tipobase, strconexao)
        ' The company comes from the client's position 48, as in GerarArquivoUNICORPS.
        Dim rpscodempresa As String = listadadoscliente(48)
        Dim calculochaveacesso = Format(Now, "ddMMyyy" & codigorps)
        Dim listaempresa As New List(Of String)
        listaempresa = empresa.Retornadadosempresas(rpscodempresa, tipobase, strconexao)
        Dim tiposerie As String = listaempresa(4)
        Dim serieNota = listaempresa(7)
        ' Company position 7 loses its hyphens and dots only, and no hyphen is put back before the
        ' last digit, so "1.234.56-7" is sent as "1234567".
        serieNota = serieNota.Replace("-", "").Replace(".", "")
        Dim rpsaliquota As String = listaempresa(18)
        Dim rpscnpj As String = listaempresa(8)
        'Trata Arquivo
        rpscnpj = rpscnpj.Replace(".", "")
        rpscnpj = rpscnpj.Replace("/", "")
        rpscnpj = rpscnpj.Replace("\", "")
        rpscnpj = rpscnpj.Replace("-", "")
        rpscnpj = rpscnpj.Trim
        If rpscnpj.Length > 14 Then
            rpscnpj = Mid(rpscnpj, 2)
        End If
        Dim Caminho As String = caminhopadrao & "CANCELARNOTA_" & rpscnpj & ".xml"
        If IO.File.Exists(Caminho) = True Then Kill(Caminho)
        Dim ClasseSubcadastros As New Dadossubcadastros
        Dim indicelote = 1
        Dim qtdlote As String = ClasseSubcadastros.Retornaultimoloterps(tipobase, strconexao)
        If qtdlote = "" Then qtdlote = 0
        qtdlote = Int(qtdlote) + 1
        Dim codificacao As Encoding = Encoding.GetEncoding("UTF-8")
        Dim objetoXMLlote As XmlTextWriter = New XmlTextWriter(Caminho, codificacao)
        objetoXMLlote.WriteStartDocument()
        objetoXMLlote.Formatting = Formatting.Indented
        objetoXMLlote.WriteStartElement("", "CancelarNfseEnvio", "")
        objetoXMLlote.WriteAttributeString("xmlns", "", Nothing, "http://www.abrasf.org.br/nfse.xsd")
        objetoXMLlote.WriteStartElement("Pedido")
        objetoXMLlote.WriteStartElement("InfPedidoCancelamento")
        objetoXMLlote.WriteStartElement("IdentificacaoNfse")
        objetoXMLlote.WriteElementString("Numero", rpsnumnfse)
        objetoXMLlote.WriteStartElement("CpfCnpj")
        ' Company position 4 chooses Cnpj or Cpf, as in the RPS files.
        If tiposerie = "1" Or tiposerie = "True" Then
            objetoXMLlote.WriteElementString("Cnpj", rpscnpj)
        Else
            objetoXMLlote.WriteElementString("Cpf", rpscnpj)
        End If
        objetoXMLlote.WriteEndElement()
        objetoXMLlote.WriteElementString("InscricaoMunicipal", serieNota)
        ' CodigoMunicipio takes company position 18, the same value the RPS files send as
        ' CodigoMunicipio.
        objetoXMLlote.WriteElementString("CodigoMunicipio", rpsaliquota)
        objetoXMLlote.WriteEndElement()
        objetoXMLlote.WriteElementString("CodigoCancelamento", rpsidsituacao) 'idsituacao
        objetoXMLlote.WriteEndElement()
        objetoXMLlote.WriteEndElement()
        objetoXMLlote.WriteEndElement()
        ' Close ends the still-open CancelarNfseEnvio root before the file is read back below.
        objetoXMLlote.Close()

        Try
            Dim file As String = Caminho
            Dim xmlCabecalho As String = ""
            xmlCabecalho += vbNewLine & "<cabecalho versao=""2.04"" xmlns=""http://www.abrasf.org.br/nfse.xsd""><versaoDados>2.04</versaoDados></cabecalho>"

            Dim xmlLote As String = ""

            Dim objReader As New System.IO.StreamReader(file)
            xmlLote = objReader.ReadToEnd()
            objReader.Close()
            'montagem do objeto a ser gerado
            Dim xmlEnviarLoteRpsEnvio As String = ""
            xmlCabecalho = xmlCabecalho.Replace(vbNewLine, " ")
            xmlCabecalho = xmlCabecalho.Replace(vbCr, " ")
            xmlLote = xmlLote.Replace(vbNewLine, " ")
            xmlLote = xmlLote.Replace(vbCr, " ")

            Dim client As New NFSePMNF2021.nfseClient()
            client.Endpoint.Address = New EndpointAddress("https://rj-novafriburgo-pm-nfs-backend.cloud.el.com.br/producao18/NfseWSService?wsdl")

            ' Call CancelarNfse method
            Dim cancelarnfse As New NFSePMNF2021.CancelarNfse()
            cancelarnfse.CancelarNfseRequest = New NFSePMNF2021.input()
            cancelarnfse.CancelarNfseRequest.nfseCabecMsg = xmlCabecalho
            cancelarnfse.CancelarNfseRequest.nfseDadosMsg = xmlLote
            ' The reply is read exactly as in RecebeeLotepelonumerodorps: the text of the children
            ' of element 1 of the returned XmlNode array, up to the first child that fails to
            ' import.
            Dim response = client.CancelarNfse(cancelarnfse)

            ' Check the response object for the returned Nfse
            Dim returnednfsexml As XmlNode() = response
            returnednfsexml = CType(response, XmlNode())

            Dim xmlReturn As New XmlDocument
            Dim nfseConsultadoXml As String = ""
            For Each nodo As XmlNode In returnednfsexml(1)
                Try
                    nfseConsultadoXml = nfseConsultadoXml &
                         xmlReturn.ImportNode(nodo, True).InnerText
                    xmlReturn.AppendChild(xmlReturn.ImportNode(nodo, True))
                Catch ex As Exception
                    Exit For
                End Try
            Next nodo
            CancelarNotaEmitida = nfseConsultadoXml
            Exit Function
        Catch ex As Exception
            Dim messagem As String = Err.Description
            CancelarNotaEmitida = "Erro ao Consultar Lote de RPS... " & messagem
        End Try
    End Function

    ''' <summary>
    ''' Writes one EnviarLoteRpsEnvio file holding every RPS listed in ListaRPS, whose column 1
    ''' holds the RPS codigo, and returns its path. It returns an "ERRO: ..." text instead when the
    ''' list is empty or a row has no service code. Each RPS row and its client row are read
    ''' straight from the database, and each row is stamped with the same new lot number. Provider
    ''' data always comes from company code 1.
    ''' </summary>
    Function GerarLOTERPS(ByVal ListaRPS As ListView, ByVal caminhopadrao As String, ByVal tipobase As String, ByVal strConexao As String) As String
        Dim vtgDTR(1) As Date
        Dim codempresa As String = "1"
        Dim instrucaoSql As String = String.Empty
        Dim instrucaoSql1 As String = String.Empty
        Dim Cn As New SqlConnection(strConexao)
        Dim Cmd As New SqlCommand(instrucaoSql, Cn)
        Dim Cn1 As New SqlConnection(strConexao)
        Dim Cmd1 As New SqlCommand(instrucaoSql1, Cn)
        Dim metodotransmissao As Integer
        Dim Versao As Integer = 2
        Dim banco As New Dadosclientes
        Dim empresa As New Dadosempresas
        Dim ClasseRps As New Dadosrps
        Dim subcadastro As New Dadossubcadastros
        Dim loces As Integer = 1
        ' The item count, held as text, becomes QuantidadeRps, and compared with 0 it decides the
        ' empty-list error.
        Dim qtderpsselecionados As String = ListaRPS.Items.Count
        '*************************
        Dim Dados_contribuinte As New List(Of String)
        Dados_contribuinte = empresa.Retornadadosempresas(codempresa, tipobase, strConexao)
        Dim regesptributacao As String = Dados_contribuinte(74)
        Dim Versaoxml As String = Dados_contribuinte(8)
        Versaoxml = Versaoxml.Replace(".", "")
        Versaoxml = Versaoxml.Replace("/", "")
        Versaoxml = Versaoxml.Replace("\", "")
        Versaoxml = Versaoxml.Replace("-", "")
        Versaoxml = Versaoxml.Trim
        If Versaoxml.Length > 14 Then
            Versaoxml = Mid(Versaoxml, 2)
        End If
        Dim Dadosempresa As String = Dados_contribuinte(7)
        Dadosempresa = Dadosempresa.Replace("-", "")
        Dim codcnaeempresa As String = Dados_contribuinte(18)
        Dim emailprestador As String = Dados_contribuinte(33)
        Dim ufempresa As String = Mid(Dados_contribuinte(12), 1, 2)
        '*************************
        Dim Caminho As String = caminhopadrao & "RPSTMP_" & Versaoxml & ".xml"
        If IO.File.Exists(Caminho) = True Then Kill(Caminho)
        ' The next lot number is one above Retornaultimoloterps. The same value goes into
        ' NumeroLote and into every row's LoteEnvio.
        Dim qtdlote = subcadastro.Retornaultimoloterps(tipobase, strConexao)
        qtdlote = Int(qtdlote) + 1
        ' Company position 74 chooses OptanteSimplesNacional for every RPS in the lot: "True" or
        ' "1" gives 1, anything else 2.
        If regesptributacao = "True" Or regesptributacao = "1" Then
            metodotransmissao = 1
        Else
            metodotransmissao = 2
        End If
        ' An empty list ends here after any old file of this name has been deleted and before a
        ' writer is created, so no file exists afterwards.
        If qtderpsselecionados = 0 Then
            GerarLOTERPS = "ERRO: Não há RPS Gerado com os critérios escolhidos..."
            Exit Function
        End If
        Dim codificacao As Encoding = Encoding.GetEncoding("UTF-8")
        Dim objetoXML As XmlTextWriter = New XmlTextWriter(Caminho, codificacao)
        Try
        objetoXML.WriteStartDocument()
        objetoXML.Formatting = Formatting.Indented
        objetoXML.WriteStartElement("", "EnviarLoteRpsEnvio", "")
        objetoXML.WriteAttributeString("xmlns", "", Nothing, "http://www.abrasf.org.br/nfse.xsd")
        ' Only hyphens were removed from company position 7, so dots survive in the lot header:
        ' "1.234.56-7" becomes "1.234.567" and then "1.234.56-7" here. The in-loop pass strips the
        ' dots, so each RPS carries "123456-7".
        If Dadosempresa <> "" AndAlso InStr(Dadosempresa, "-") = 0 Then
            Dadosempresa = Mid(Dadosempresa, 1, Dadosempresa.Length - 1) & "-" & Mid(Dadosempresa, Dadosempresa.Length)
        End If
        objetoXML.WriteStartElement("LoteRps", "")
        Dim prefix As String = objetoXML.LookupPrefix("LoteRps")
        ' The lot declares version 2.04, the same version the query and cancellation headers send.
        objetoXML.WriteAttributeString(prefix, "versao", Nothing, "2.04")
        objetoXML.WriteElementString("NumeroLote", qtdlote)
        objetoXML.WriteStartElement("Prestador")
        objetoXML.WriteStartElement("CpfCnpj")
        Dim opcaotransm = Dados_contribuinte(4)
        If opcaotransm = "1" Or opcaotransm = "True" Then
            objetoXML.WriteElementString("Cnpj", Versaoxml)
        Else
            objetoXML.WriteElementString("Cpf", Versaoxml)
        End If
        objetoXML.WriteEndElement()
        objetoXML.WriteElementString("InscricaoMunicipal", Dadosempresa)
        objetoXML.WriteEndElement()
        objetoXML.WriteElementString("QuantidadeRps", qtderpsselecionados)
        'Reordenar a listview pelo número dos RPS emitidos por ordem crescente
        objetoXML.WriteStartElement("ListaRps")
        ' Items are sorted on column 1 by ListViewItemComparer with the view's current Sorting
        ' before the loop reads them by position. The RPS therefore appear in the file in that
        ' sorted order.
        ListaRPS.ListViewItemSorter = New ListViewItemComparer(1, ListaRPS.Sorting)
        Dim M1 As String = ListaRPS.Items.Item(0).SubItems(1).Text
        Dim M2 As String = ListaRPS.Items.Item(ListaRPS.Items.Count - 1).SubItems(1).Text

        For i = 0 To ListaRPS.Items.Count - 1
            ' The column 1 text is bound as @codigo for the rps lookup of this item.
            Dim codigosrps = ListaRPS.Items.Item(i).SubItems(1).Text
            objetoXML.WriteStartElement("Rps")

            Dim Database As New DataSet, Tabela As New DataTable
            instrucaoSql = "Select * FROM rps where codigo = @codigo"
            ' A new MySQL connection is created for each item even on the SQL Server path, but
            ' only the branch chosen by tipobase opens one. The same objetocmz is reused below for
            ' the client lookup.
            Dim objetocomm As New MySqlConnection(strConexao)
            Dim objetocmz As New MySqlCommand(instrucaoSql, objetocomm)
            If tipobase = "2" Then
                objetocmz.CommandText = instrucaoSql
                objetocmz.Connection = objetocomm
                objetocmz.Parameters.AddWithValue("@codigo", codigosrps)
                objetocomm.Open()
                Dim da As New MySqlDataAdapter(objetocmz)
                da.Fill(Database)
                Tabela = Database.Tables(0)
                objetocomm.Close()

            Else
                Cmd.CommandText = instrucaoSql
                Cmd.Connection = Cn
                ' The SQL Server command is shared across iterations, so its parameters are
                ' cleared before each new @codigo is bound.
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@codigo", codigosrps)
                Cn.Open()
                Dim cdc As New SqlDataAdapter(Cmd)
                cdc.Fill(Database)
                Tabela = Database.Tables(0)
                Cn.Close()
            End If
            ' Only the first row is used: the Exit For at the end of this body leaves after one
            ' pass.
            For Each dRow As DataRow In Tabela.Rows
                Dim itemlista As New ListViewItem

                Dim dataemissao As String = dRow("dataemissao").ToString
                Dim datarps As Date = CDate(dataemissao)
                dataemissao = Format(datarps, "yyyy-MM-dd")
                Dim nnf As String
                Dim tiposerie As String
                Dim statusoperacao As String = dRow("tsCodigoVerificacao").ToString
                Dim statusrps As String = dRow("TsStatusRps").ToString
                Dim tiporps As Integer
                ' TsStatusRps "True", "1" or "-1" gives Status 1, anything else 2, as in
                ' GerarArquivoUNICORPS.
                If statusrps = "True" Or statusrps = "1" Or statusrps = "-1" Then
                    tiporps = 1
                Else
                    tiporps = 2
                End If
                Dim enviarpara = dRow("TsStatusNfse").ToString
                Dim tiponfse As Integer
                If enviarpara = "True" Or enviarpara = "1" Or enviarpara = "-1" Then
                    tiponfse = 1
                Else
                    tiponfse = 2
                End If
                Dim codigoclirps As String = dRow("codcliente").ToString
                Dim nomecliente As String = dRow("nomecliente").ToString
                Dim cnpjtomador As String = dRow("cnpjcliente").ToString
                Dim codrevendedor As String = dRow("codrevendedor").ToString
                Dim rpsnfse As String = dRow("TsNumeroNfse").ToString
                rpsnfse = rpsnfse.Trim
                ' TsSerieRps is padded here, but the lines after replace it with the fixed UNICA.
                ' Every RPS in the lot therefore shares the series and the Id suffix UNICA.
                nnf = dRow("TsSerieRps").ToString.Trim
                If nnf = "" Then nnf = "1"
                If IsNumeric(nnf) Then
                    If Convert.ToDouble(nnf) = 0 Then
                        nnf = "00001"
                    Else
                        nnf = Format(Convert.ToInt16(nnf), "0000#")
                    End If
                End If
                nnf = "UNICA" 'o numero dos serviços não vem da cadastro do cliente, vem da tabela Declaração
                ' TsTipoRps as a number. It becomes Tipo after adding one: 0 gives 1, 1 gives 2,
                ' and -1 gives 1.
                tiposerie = Convert.ToInt16(dRow("TsTipoRps").ToString)
                Dim qtdestab As String = dRow("tsOutrasInformacoes").ToString
                Dim naturezaoperacao As Integer = Convert.ToInt16(dRow("tsNaturezaOperacao").ToString)
                ' For tsRegimeEspecialTributacao, non-numeric text becomes 1 here. The
                ' normalisation before RegimeEspecialTributacao does the rest.
                Dim rpssubsistituido As String = dRow("tsRegimeEspecialTributacao").ToString
                If Not IsNumeric(rpssubsistituido) Then rpssubsistituido = 1
                Dim numerorps As String = dRow("TsNumeroRps").ToString
                Dim codigoitem As String = dRow("tsCodigoTributacao").ToString
                ' Same service-code shaping as GerarArquivoUNICORPS: "1401" becomes "14.01", and a
                ' blank code becomes ".", which stops the lot further down.
                codigoitem = Mid(codigoitem, 1, 2) & "." & Mid(codigoitem, 3, 2)
                Dim codcnae As String = dRow("TsCodigoCnae").ToString
                Dim codtributacaomunicipio As String = dRow("tsCodigoTributacao").ToString
                Dim obscodigoobra As String = dRow("tsDiscriminacao").ToString
                Dim codmunicipioobra As String = dRow("tsCodigoObra").ToString
                Dim obscodigoart As String = dRow("tsArt").ToString
                Dim valorservico As String = dRow("ValorServicos").ToString
                ' Differences from GerarArquivoUNICORPS: the rate comes from TsAliquota rather
                ' than Aliquota, and deductions and taxes are always copied, with no
                ' tiporecolhimento switch.
                Dim descontos As String = dRow("ValorDeducoes").ToString
                Dim pis As String = dRow("ValorPis").ToString
                Dim cofins As String = dRow("ValorCofins").ToString
                Dim inss As String = dRow("ValorInss").ToString
                Dim ir As String = dRow("ValorIr").ToString
                Dim csll As String = dRow("ValorCsll").ToString
                Dim ret_iss As String = dRow("IssRetido").ToString
                Dim issretido As Integer
                Dim valordoISSretido As String
                ' Withheld tax ("True", "1", "-1") takes ValorIss from the row and adds
                ' ResponsavelRetencao 1. Otherwise IssRetido is 2 and no ValorIss element is
                ' written.
                If ret_iss = "True" Or ret_iss = "1" Or ret_iss = "-1" Then
                    issretido = 1 'iss é retido, órgão público
                    valordoISSretido = dRow("ValorIss").ToString
                Else
                    issretido = 2 'iss não é retido
                    valordoISSretido = "0.00"
                End If
                Dim outras_retencoes As String = dRow("OutrasRetencoes").ToString
                Dim totaldebase As String = dRow("BaseCalculo").ToString
                Dim aliquota As String = dRow("TsAliquota").ToString
                Dim outroscustos As String = dRow("ValorLiquidoNfse").ToString
                ' saldobanco holds DescontoCondicionado, and valortotalnf holds
                ' DescontoIncondicionado. Each goes to the element of the same name.
                Dim saldobanco = dRow("DescontoCondicionado").ToString

                Dim valortotalnf As String
                valortotalnf = dRow("DescontoIncondicionado").ToString

                'calculo do código da rps
                tiposerie = CDbl(tiposerie) + 1
                ' A Tipo of 0 after the increment is raised to 1, so a stored -1 is sent as 1.
                If CDbl(tiposerie) = 0 Then tiposerie = 1
                '
                '****************************************
                '
                numerorps = Convert.ToInt64(numerorps)
                ' The Int64 conversion drops leading zeros from TsNumeroRps, so "000045" forms the
                ' Id "rps45UNICA".
                Dim identnf = "Declaracao_" & numerorps & "_" & nnf
                Dim identrps = "rps" & numerorps & nnf
                'montagem do manual
                objetoXML.WriteStartElement("InfDeclaracaoPrestacaoServico", "")
                objetoXML.WriteStartElement("Rps", "")
                Dim prefix1 As String = objetoXML.LookupPrefix("Rps")
                objetoXML.WriteAttributeString(prefix1, "Id", Nothing, identrps)
                objetoXML.WriteStartElement("IdentificacaoRps")
                objetoXML.WriteElementString("Numero", numerorps) '2
                objetoXML.WriteElementString("Serie", nnf)
                objetoXML.WriteElementString("Tipo", tiposerie) '3
                objetoXML.WriteEndElement()
                naturezaoperacao += 1
                objetoXML.WriteElementString("DataEmissao", dataemissao)
                objetoXML.WriteElementString("Status", tiporps)
                objetoXML.WriteEndElement()
                objetoXML.WriteElementString("Competencia", dataemissao)
                '###########################
                'Servico
                objetoXML.WriteStartElement("Servico")
                objetoXML.WriteStartElement("Valores")
                If Convert.ToDouble(valorservico) > 0 Then
                    objetoXML.WriteElementString("ValorServicos", valorservico.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("ValorServicos", "0.00")
                End If
                If descontos.Trim = "" Then descontos = "0,00"
                If Convert.ToDouble(descontos) > 0 Then
                    objetoXML.WriteElementString("ValorDeducoes", descontos.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("ValorDeducoes", "0.00")
                End If
                If Convert.ToDouble(pis) > 0 Then
                    objetoXML.WriteElementString("ValorPis", pis.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("ValorPis", "0.00")
                End If
                If Convert.ToDouble(cofins) > 0 Then
                    objetoXML.WriteElementString("ValorCofins", cofins.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("ValorCofins", "0.00")
                End If
                If Convert.ToDouble(inss) > 0 Then
                    objetoXML.WriteElementString("ValorInss", inss.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("ValorInss", "0.00")
                End If
                If Convert.ToDouble(ir) > 0 Then
                    objetoXML.WriteElementString("ValorIr", ir.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("ValorIr", "0.00")
                End If
                If Convert.ToDouble(csll) > 0 Then
                    objetoXML.WriteElementString("ValorCsll", csll.Replace(",", "."))
                End If
                If Convert.ToDouble(outras_retencoes) > 0 Then
                    objetoXML.WriteElementString("OutrasRetencoes", outras_retencoes.Replace(",", "."))
                End If

                If Convert.ToDouble(valordoISSretido) > 0 Then
                    objetoXML.WriteElementString("ValorIss", valordoISSretido.Replace(",", "."))
                End If

                '******************

                If aliquota.Trim = "" Then aliquota = "0,00"
                ' A blank rate was set to "0,00" and commas become dots before the parse. A rate
                ' that is not above zero is written as 2.00, as in the single-RPS file.
                aliquota = aliquota.Replace(",", ".")
                If Convert.ToDouble(aliquota) > 0 Then
                    objetoXML.WriteElementString("Aliquota", aliquota)
                Else
                    objetoXML.WriteElementString("Aliquota", "2.00")
                End If

                '******************
                If Convert.ToDouble(valortotalnf) > 0 Then
                    objetoXML.WriteElementString("DescontoIncondicionado", valortotalnf.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("DescontoIncondicionado", "0.00")
                End If
                If Convert.ToDouble(saldobanco) > 0 Then
                    objetoXML.WriteElementString("DescontoCondicionado", saldobanco.Replace(",", "."))
                Else
                    objetoXML.WriteElementString("DescontoCondicionado", "0.00")
                End If
                objetoXML.WriteEndElement()
                objetoXML.WriteElementString("IssRetido", issretido)
                If issretido = 1 Then objetoXML.WriteElementString("ResponsavelRetencao", "1") 'retido pelo tomador
                Dim codmunserv As String = codcnaeempresa
                If codigoitem.Replace(".", "").Trim = "" Then
                    ' This early return happens mid-lot. The Finally closes the partial file, and
                    ' RPS written in earlier iterations have already been stamped with the lot
                    ' number.
                    GerarLOTERPS = "ERRO: Código da Atividade Fiscal não configurado!" & vbCr & "Ajuste nas confingurações de RPS."
                    Exit Function
                End If
                objetoXML.WriteElementString("ItemListaServico", codigoitem.Replace(",", "."))
                objetoXML.WriteElementString("CodigoCnae", codcnae)
                ' Same municipal-code rule as the single file: a leading 0 in the item drops its
                ' first digit ("01.07" gives "1.07"), and a four-character code without a dot gets
                ' one.
                If CDbl(Mid(codigoitem, 1, 1)) = 0 Then codtributacaomunicipio = Mid(codigoitem, 2)
                If InStr(codtributacaomunicipio, ".") = 0 And codtributacaomunicipio.Length = 4 Then
                    codtributacaomunicipio = Mid(codtributacaomunicipio, 1, 2) & "." & Mid(codtributacaomunicipio, 3, 2)
                End If
                objetoXML.WriteElementString("CodigoTributacaoMunicipio", codtributacaomunicipio)
                objetoXML.WriteElementString("Discriminacao", obscodigoobra.Replace(vbCrLf, " "))
                ' codmunserv starts as company position 18, so both municipality elements carry
                ' the company value.
                If codmunserv = "" Then codmunserv = codcnaeempresa 'empresa 
                objetoXML.WriteElementString("CodigoMunicipio", codmunserv)
                objetoXML.WriteElementString("ExigibilidadeISS", "1") 'pelo momento e fixo no programa 
                Dim mnserv = codmunserv
                objetoXML.WriteElementString("MunicipioIncidencia", codcnaeempresa)
                objetoXML.WriteEndElement()
                '###########################
                'prestador 
                objetoXML.WriteStartElement("Prestador")
                objetoXML.WriteStartElement("CpfCnpj")
                If opcaotransm = "1" Or opcaotransm = "True" Then
                    objetoXML.WriteElementString("Cnpj", Versaoxml)
                Else
                    objetoXML.WriteElementString("Cpf", Versaoxml)
                End If
                objetoXML.WriteEndElement()
                ' Per-RPS InscricaoMunicipal: dots, slashes and backslashes are removed from the
                ' value prepared before the loop. Its hyphen is already present, so none is added.
                If Dadosempresa <> "" Then
                    Dadosempresa = Dadosempresa.Replace(".", "")
                    Dadosempresa = Dadosempresa.Replace("/", "")
                    Dadosempresa = Dadosempresa.Replace("\", "")
                    If InStr(Dadosempresa, "-") = 0 Then
                        Dadosempresa = Mid(Dadosempresa, 1, Dadosempresa.Length - 1) & "-" & Mid(Dadosempresa, Dadosempresa.Length)
                    End If
                End If
                If Dadosempresa.Trim <> "" Then objetoXML.WriteElementString("InscricaoMunicipal", Dadosempresa)
                objetoXML.WriteEndElement()
                '###########################
                'tomador
                objetoXML.WriteStartElement("TomadorServico")
                Dim codcomplemento As String = String.Empty
                Dim tel As String = String.Empty
                Dim bairro As String = String.Empty


                Dim Database1 As New DataSet, Tabela1 As New DataTable
                ' The client row is read directly from the clientes table by the row's codcliente.
                instrucaoSql1 = "SELECT * FROM clientes where codigo = @codigo"
                If tipobase = "2" Then
                    objetocmz.CommandText = instrucaoSql1
                    objetocmz.Connection = objetocomm
                    ' objetocmz still holds the @codigo of the rps lookup, so its parameters are
                    ' cleared before the client code is bound.
                    objetocmz.Parameters.Clear()
                    objetocmz.Parameters.AddWithValue("@codigo", codigoclirps)
                    objetocomm.Open()
                    Dim da As New MySqlDataAdapter(objetocmz)
                    da.Fill(Database1)
                    Tabela1 = Database1.Tables(0)
                    objetocomm.Close()
                Else
                    Cmd1.CommandText = instrucaoSql1
                    Cmd1.Connection = Cn1
                    Cmd1.Parameters.Clear()
                    Cmd1.Parameters.AddWithValue("@codigo", codigoclirps)
                    Cn1.Open()
                    Dim cdc As New SqlDataAdapter(Cmd1)
                    cdc.Fill(Database1)
                    Tabela1 = Database1.Tables(0)
                    Cn1.Close()
                End If
                ' With no client row, the TomadorServico element is written empty.
                If Tabela1.Rows.Count > 0 Then
                    For Each dRow0 As DataRow In Tabela1.Rows
                        objetoXML.WriteStartElement("IdentificacaoTomador")
                        objetoXML.WriteStartElement("CpfCnpj")
                        ' The tomador document comes from the rps row's cnpjcliente, not from the
                        ' clientes row. Only the choice between Cnpj and Cpf uses the client's
                        ' tipopessoa.
                        cnpjtomador = cnpjtomador.Replace(".", "").Replace(",", "").Replace("-", "").Replace("/", "").Trim
                        If cnpjtomador.Length > 14 Then
                            cnpjtomador = Mid(cnpjtomador, 2)
                        End If
                        Dim tipopessoa As String = dRow0("tipopessoa").ToString
                        If tipopessoa = "True" Or tipopessoa = "1" Or tipopessoa = "-1" Then
                            objetoXML.WriteElementString("Cnpj", cnpjtomador) '12
                        Else
                            objetoXML.WriteElementString("Cpf", cnpjtomador) '12
                        End If

                        objetoXML.WriteEndElement()
                        objetoXML.WriteEndElement()
                        Dim razaosocial = dRow0("razaosocial").ToString
                        objetoXML.WriteElementString("RazaoSocial", razaosocial)
                        objetoXML.WriteStartElement("Endereco")
                        Dim logr As String = dRow0("logradouro").ToString
                        ' The street and number defaults match GerarArquivoUNICORPS, and
                        ' Complemento and Bairro are left out when blank.
                        If logr = "" Then logr = "ENDEREÇO NÂO ESPECIFICADO"
                        objetoXML.WriteElementString("Endereco", logr) 'logradouro do estabelecimento 
                        Dim numerologr = dRow0("numero").ToString
                        If numerologr.Trim = "" Then numerologr = "SN"
                        objetoXML.WriteElementString("Numero", numerologr)
                        codcomplemento = dRow0("complemento").ToString
                        If codcomplemento.Trim <> "" Then objetoXML.WriteElementString("Complemento", codcomplemento)
                        bairro = dRow0("bairro").ToString
                        If bairro.Trim <> "" Then objetoXML.WriteElementString("Bairro", bairro)
                        Dim codmunemp As String = dRow0("codmunicipio").ToString
                        If codmunemp.Trim = "" Then codmunemp = codcnaeempresa
                        objetoXML.WriteElementString("CodigoMunicipio", codmunemp)
                        ' Uf is the first two characters of estado, or the first two characters of
                        ' the company's state when estado is empty.
                        Dim ufemp As String = dRow0("estado").ToString
                        If ufemp <> "" Then
                            ufemp = dRow0("estado").ToString.Substring(0, 2)
                        Else
                            If ufemp = "" Then ufemp = Mid(Dados_contribuinte(12), 1, 2)
                        End If
                        objetoXML.WriteElementString("Uf", ufemp) 'obs 
                        Dim cepemp As String = dRow0("cep").ToString
                        cepemp = cepemp.Replace(".", "")
                        cepemp = cepemp.Replace("-", "")
                        objetoXML.WriteElementString("Cep", cepemp)
                        objetoXML.WriteEndElement()
                        '###########################
                        'contato
                        objetoXML.WriteStartElement("Contato")
                        tel = dRow0("tel").ToString
                        tel = tel.Replace("(", "")
                        tel = tel.Replace(")", "")
                        tel = tel.Replace("-", "")
                        tel = tel.Replace(" ", "")
                        If tel.Trim <> "" Then objetoXML.WriteElementString("Telefone", tel)
                        ' The e-mail preference is email2, then email, then the company's position
                        ' 33.
                        Dim emailtomador As String = dRow0("email2").ToString.Trim
                        If emailtomador = "" Then emailtomador = dRow0("email").ToString
                        If emailtomador.Trim = "" Then emailtomador = emailprestador
                        objetoXML.WriteElementString("Email", emailtomador)
                        objetoXML.WriteEndElement()
                        Exit For
                    Next
                End If

                objetoXML.WriteEndElement()
                ' Same RegimeEspecialTributacao rule as GerarArquivoUNICORPS: "0", "00" or empty
                ' give "1", anything else keeps its first character, and "7" is sent as "8".
                If rpssubsistituido = "0" Or rpssubsistituido.Trim = "00" Or rpssubsistituido = "" Then rpssubsistituido = "1" Else rpssubsistituido = Mid(rpssubsistituido, 1, 1)
                If rpssubsistituido = "7" Then rpssubsistituido = "8"

                objetoXML.WriteElementString("RegimeEspecialTributacao", rpssubsistituido)
                ' OptanteSimplesNacional takes metodotransmissao, and IncentivoFiscal takes the
                ' fixed 2 from Versao.
                objetoXML.WriteElementString("OptanteSimplesNacional", metodotransmissao)
                objetoXML.WriteElementString("IncentivoFiscal", Versao) 'fixo conforme manual sefin
                objetoXML.WriteEndElement()
                objetoXML.WriteEndElement()
                ' Each RPS row gets LoteEnvio = qtdlote as soon as its XML is written. An error
                ' from that update comes back in alterarloterps and does not stop the lot.
                Dim alterarloterps = AlteraLoteEnvioCadastrorps(codigosrps, qtdlote, tipobase, strConexao)
                Exit For
            Next

        Next i
        ' Ends ListaRps. Close then ends LoteRps and the EnviarLoteRpsEnvio root.
        objetoXML.WriteEndElement()
        objetoXML.WriteComment("Emissor NFSe - www.emissor-nfse.example")
        objetoXML.Close()

        GerarLOTERPS = Caminho
        Finally
            objetoXML.Close()
        End Try
    End Function

    ''' <summary>
    ''' Carries one rps row, with one public field per column, in the order Gravarrps inserts them.
    ''' A new object describes an RPS with TsStatusRps, TsStatusNfse and TsTipoRps at 1, the integer
    ''' flags at 0, and every other text field empty apart from linknota.
    ''' </summary>
    Public Class rpsObj
        ''' <summary>
        ''' codigo is the WHERE key of Atualizarrps and the first INSERT value. It stays 0 until the
        ''' caller sets it.
        ''' </summary>
        Public codigo As Integer = 0
        ''' <summary>
        ''' Left unset, dataemissao keeps the Date type's default value, and that value is what gets
        ''' written.
        ''' </summary>
        Public dataemissao As Date
        Public codempresa As String = String.Empty
        Public codcliente As String = String.Empty
        Public nomecliente As String = String.Empty
        Public cnpjcliente As String = String.Empty
        Public codrevendedor As String = String.Empty
        Public TsNumeroNfse As String = String.Empty
        Public tsCodigoVerificacao As String = String.Empty
        ''' <summary>
        ''' The XML builders read 1 (also -1 or True) as Status 1; any other value gives Status 2.
        ''' </summary>
        Public TsStatusRps As Integer = 1
        ''' <summary>
        ''' AlteraLinkeChavedaNotaCadastrorps sets TsStatusNfse to 1 when it records the link and
        ''' the key.
        ''' </summary>
        Public TsStatusNfse As Integer = 1
        Public tsNaturezaOperacao As String = String.Empty
        Public tsRegimeEspecialTributacao As String = String.Empty
        ''' <summary>
        ''' TsNumeroRps is stored as text, and the builders convert it through Int64, so non-digit
        ''' text makes them throw.
        ''' </summary>
        Public TsNumeroRps As String = String.Empty
        Public TsSerieRps As String = String.Empty
        ''' <summary>
        ''' TsTipoRps goes out as Tipo after adding one, so the default 1 is sent as 2.
        ''' </summary>
        Public TsTipoRps As Integer = 1
        Public tsOutrasInformacoes As String = String.Empty
        Public TsValor As String = String.Empty
        Public tsItemListaServico As String = String.Empty
        Public TsCodigoCnae As String = String.Empty
        Public tsCodigoTributacao As String = String.Empty
        Public TsAliquota As String = String.Empty
        Public tsDiscriminacao As String = String.Empty
        Public tsCodigoObra As String = String.Empty
        Public tsArt As String = String.Empty
        ''' <summary>
        ''' The monetary fields are text. The builders parse them with the current culture and write
        ''' them with dots, so "1500,75" parses as 1500.75 only under a comma-decimal culture.
        ''' </summary>
        Public ValorServicos As String = String.Empty
        Public ValorDeducoes As String = String.Empty
        Public ValorPis As String = String.Empty
        Public ValorCofins As String = String.Empty
        Public ValorInss As String = String.Empty
        Public ValorIr As String = String.Empty
        Public ValorCsll As String = String.Empty
        ''' <summary>
        ''' An IssRetido of 1 or -1 marks the tax as withheld in the XML; the default 0 does not.
        ''' </summary>
        Public IssRetido As Integer = 0
        Public ValorIss As String = String.Empty
        Public OutrasRetencoes As String = String.Empty
        Public BaseCalculo As String = String.Empty
        Public Aliquota As String = String.Empty
        Public ValorLiquidoNfse As String = String.Empty
        ''' <summary>
        ''' AlteraLoteEnvioCadastrorps overwrites LoteEnvio with the lot number each time this RPS
        ''' is written into a request file.
        ''' </summary>
        Public LoteEnvio As String = String.Empty
        Public DescontoCondicionado As String = String.Empty
        Public DescontoIncondicionado As String = String.Empty
        ''' <summary>
        ''' origem and codorigem are the pair that Retornadadosrpsviaorigemecodigo filters on.
        ''' </summary>
        Public origem As String = String.Empty
        Public codorigem As String = String.Empty
        Public situacaorps As Integer = 0
        Public datacancelamento As String = String.Empty
        Public codmunicipio As String = String.Empty
        ''' <summary>
        ''' A tiporecolhimento of 1 makes GerarArquivoUNICORPS copy the stored deductions and taxes;
        ''' any other value sends zeros.
        ''' </summary>
        Public tiporecolhimento As Integer = 0
        Public notasubstituicao As String = String.Empty
        Public codservicoibge As String = String.Empty
        Public qtdservico As String = String.Empty
        ''' <summary>
        ''' chaveautentica and linknota are written together by AlteraLinkeChavedaNotaCadastrorps.
        ''' </summary>
        Public chaveautentica As String = String.Empty
        ''' <summary>
        ''' CancelarNotaEmitida sends motivocancelamento plus one as CodigoCancelamento.
        ''' </summary>
        Public motivocancelamento As Integer = 0
        ''' <summary>
        ''' linknota is a String initialised from the number 0, so it starts as the text "0", not
        ''' empty.
        ''' </summary>
        Public linknota As String = 0


    End Class

#End Region

End Class
