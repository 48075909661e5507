Imports System.IO
Imports System.Windows.Forms
Imports MySqlConnector
Imports zalratec

''' <summary>
''' As classes do zalratec que nenhuma tela chama: cada uma grava um registro numa base nova
''' (db/carbon.sql, tipobase 2), o lê de volta campo a campo, o altera e o exclui; depois as regras
''' que elas carregam (período e caixa das vendas, contas pagas e recebidas, o hash das mensalidades,
''' os pedidos de NFS-e montados de um RPS). Os campos de texto levam o próprio nome, os Boolean
''' True e os Integer 2, de modo que uma coluna fora de ordem aparece no lugar errado da lista lida.
''' </summary>
Public Class ZalratecBibliotecaTests

    ''' <summary>
    ''' Roda um comando e devolve a primeira linha do resultado (vazia quando não há), para o que
    ''' nenhum método da classe grava ou lê.
    ''' </summary>
    Private Shared Function Sql(con As String, texto As String) As List(Of String)
        ' Each call opens its own connection and the Using blocks dispose the reader before the
        ' connection, so no connection stays held between the asserts that follow.
        Using conexao As New MySqlConnection(con)
            conexao.Open()
            ' The whole text goes to the server at once, so several statements joined by
            ' semicolons (as at 572) run in one call; only the first row of the first result is
            ' read.
            Using leitor As MySqlDataReader = New MySqlCommand(texto, conexao).ExecuteReader()
                ' Statements that return no rows, such as the UPDATE at 143 or the INSERT at 421,
                ' end here with an empty list that callers ignore.
                If Not leitor.Read() Then Return New List(Of String)
                ' Every column goes through ToString, so NULL becomes an empty string and dates
                ' and decimals take the current culture's text form; the expected values such as
                ' "05/03/2024 00:00:00" and "12,5" rely on a day-first, comma-decimal culture.
                Return Enumerable.Range(0, leitor.FieldCount).Select(Function(i) leitor(i).ToString()).ToList()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub Vendas_GravaLeAtualizaEExcluiComItens()
        Dim con As String = NovaBase()
        Dim dados As New Dadosvendas
        ' The filled object would put the text "datacadastro" in a date column, so the date is set
        ' to a real value before the insert.
        Dim venda = Preenchido(Of Dadosvendas.vendasObj)()
        venda.datacadastro = "05/03/2024"
        ' The first insert returns "1"; writing the same object again hits the existing code, and
        ' Gravarvendas reports it as text beginning with ERRO instead of throwing.
        Assert.Equal("1", dados.Gravarvendas(venda, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarvendas(venda, 2, con))
        ' The lone "1" entries stand where Boolean columns read back as the number 1 for True;
        ' position 0 is the sale code.
        Dim esperado = Campos("1 data codusuario nomecliente codcliente codrevendedor valorfinal valordesconto condicaopagamento 1 valoravista formaavista placa codcoo codrps 1 numos codnfe cnpjcliente totalitens 1")
        ' Position 1 is the date column, which comes back as a full date and time, so the text
        ' name in the expected list is swapped for that value.
        esperado(1) = "05/03/2024 00:00:00"
        Assert.Equal(esperado, dados.Retornadadosvendas("1", "", 2, con, False))
        ' Search mode 0 matches part of the client name ("cliente" inside "nomecliente") and
        ' returns five values per sale: name, code, CNPJ, date and user.
        Assert.Equal({"nomecliente", "1", "cnpjcliente", "05/03/2024 00:00:00", "codusuario"}, dados.Localizarvendas(0, "cliente", 2, con))
        ' Consultarvendas exposes the client name under the column alias "nome".
        Assert.Equal("nomecliente", dados.Consultarvendas(2, con).Rows(0)("nome"))

        ' The quantity goes in as a Double while money values go in as text; the method's return
        ' only has to be numeric here.
        Assert.True(IsNumeric(dados.SalvarItemVenda("1", "S", "7", "Corte", 12.5, 1, "789", "2", "25,00", "5", "UN", 2, con)))
        Dim itens As DataTable = dados.Carregalistavendas("1", Nothing, "2", con)
        ' The row starts with the item code and the sale code, then the arguments in order; 12.5
        ' reads back as "12,5" because it is stored as a number, while "25,00" keeps the text
        ' given. Take(12) leaves out the later columns such as the hash checked at 85.
        Assert.Equal({"1", "1", "S", "7", "Corte", "12,5", "1", "789", "2", "25,00", "5", "UN"}, itens.Rows(0).ItemArray.Take(12))

        venda.nomecliente = "Ana"
        venda.fechado = False
        Assert.Equal("1", dados.Atualizarvenda(venda, 2, con))
        ' Of the 21 values, index 3 is the client name and index 20 the last Boolean column, which
        ' reads "0" after fechado was set to False.
        Assert.Equal({"Ana", "0"}, dados.Retornadadosvendas("1", "", 2, con, True).Where(Function(c, i) i = 3 Or i = 20))

        ' The sale and its items are removed by two separate calls; deleting the sale does not by
        ' itself clear its items.
        Assert.True(dados.Excluirvenda(1, 2, con))
        Assert.True(dados.ExcluirITENSdavenda(1, 2, con))
        ' A missing code is reported as "0" rather than as an empty result.
        Assert.Equal("0", dados.verificasecodigovendasexiste("1", 2, con))
        ' With no items left, Carregalistavendas returns Nothing, not an empty DataTable.
        Assert.Null(dados.Carregalistavendas("1", Nothing, "2", con))
    End Sub

    <Fact>
    Public Sub Vendas_PeriodoCaixaEItensDoAno()
        Dim con As String = NovaBase()
        Dim dados As New Dadosvendas
        ' Only the code and date are set, so the other fields go in with their default values.
        Dim venda As New Dadosvendas.vendasObj With {.codigo = 1, .datacadastro = "05/03/2024"}
        dados.Gravarvendas(venda, 2, con)
        venda.codigo = 2
        venda.datacadastro = "20/03/2024"
        dados.Gravarvendas(venda, 2, con)
        ' The range 1 to 10 March holds the 5 March sale and leaves out the 20 March one.
        Dim marco = dados.Retornadadosvendasporperiodo(New Date(2024, 3, 1), New Date(2024, 3, 10), "", "", "", 2, con)
        Assert.Equal({"1", "05/03/2024 00:00:00"}, marco.Take(2))
        ' The result is flat, 21 values per sale, so a count of 21 means exactly one sale was
        ' returned.
        Assert.Equal(21, marco.Count)

        ' Closing the cash of sale 1 is what takes it out of the open-cash list read next.
        Assert.True(dados.FecharCaixaVendas(1, "2", con))
        ' With the last argument True and no code, the call lists the sales whose cash is still
        ' open: only sale 2, again 21 values.
        Dim abertas = dados.Retornadadosvendas("", "", 2, con, True)
        Assert.Equal({"2", "20/03/2024 00:00:00"}, abertas.Take(2))
        Assert.Equal(21, abertas.Count)

        ' Item type "S" is a service and "P" a product; both belong to sale 2.
        dados.SalvarItemVenda("2", "S", "7", "Corte", 25, 1, "789", "1", "25,00", "5", "UN", 2, con)
        dados.SalvarItemVenda("2", "P", "8", "Gel", 3, 2, "790", "1", "3,00", "5", "UN", 2, con)
        ' Only the "S" item is named, each followed by a line break; the product "Gel" does not
        ' appear.
        Assert.Equal("Corte" & vbNewLine, dados.RetornaServicosPrestadosnaVenda("2", 2, con))
        Dim doAno As New List(Of String)
        ' The list is filled through the argument rather than returned; the items were saved
        ' today, so the current year finds them.
        dados.Retornadadositensdasvendasanual("", Now.Year.ToString(), 2, con, doAno)
        ' Two items of 13 values each give 26, so index 12 is the last value of the first item,
        ' its date, used in the hash below.
        Assert.Equal(26, doAno.Count)
        ' O hash do item cifra venda[data do item]barras(valor final).
        Assert.Equal(Criptografia.Crypto.Encrypt("2[" & doAno(12) & "]789(25,00)", "ENCRYPTION_KEY_PLACEHOLDER"),
                     Sql(con, "SELECT hash FROM itensvendas WHERE codigo = 1")(0))
    End Sub

    <Fact>
    Public Sub Nfe_GravaLeAtualizaEExcluiComItens()
        Dim con As String = NovaBase()
        Dim dados As New Dadosnfe
        Dim nota = Preenchido(Of Dadosnfe.nfeObj)()
        ' Gravarnfe follows the same rule as vendas: "1" for the first insert, ERRO text for the
        ' repeated code.
        Assert.Equal("1", dados.Gravarnfe(nota, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarnfe(nota, 2, con))
        ' The table is read directly with SELECT *, so the list follows the physical column order;
        ' the "1" entries are Boolean columns.
        Assert.Equal(Campos("1 datacadastro codusuario nomecliente codcliente codrevendedor valorfinal valordesconto condicaopagamento 1 valoravista formaavista 1 numos codnfe codrps codcoo placa cnpjcliente 1 totalitens"),
                     Sql(con, "SELECT * FROM nfe"))

        nota.valorfinal = "150,00"
        nota.aberto = False
        ' AtualizarNFE rewrites the whole record, so it runs before the client update; in the
        ' opposite order it would restore the client name "nomecliente".
        Assert.Equal("1", dados.AtualizarNFE(nota, 2, con))
        ' AtualizarClientenanfe changes only the client name, client code and CNPJ, so the
        ' valorfinal of "150,00" set just before survives.
        Assert.Equal("1", dados.AtualizarClientenanfe("1", "Ana", "9", "123", 2, con))
        ' aberto set to False reads back as "0".
        Assert.Equal({"Ana", "9", "150,00", "123", "0"}, Sql(con, "SELECT nomecliente, codcliente, valorfinal, cnpjcliente, aberto FROM nfe"))
        Assert.Equal("Ana", dados.Consultarnfe(2, con).Rows(0)("nome"))

        ' Unlike Dadosvendas, this SalvarItemVenda takes the quantity as text, so "12,50" reads
        ' back unchanged instead of "12,5".
        Assert.Equal("1", dados.SalvarItemVenda("1", "S", "7", "Corte", "12,50", 1, "789", "2", "25,00", "5", "UN", 2, con))
        Assert.Equal({"1", "1", "S", "7", "Corte", "12,50", "1", "789", "2", "25,00", "5", "UN"},
                     dados.Carregalistanfe("1", Nothing, "2", con).Rows(0).ItemArray.Take(12))

        ' These delete methods keep the sale names but act on the nfe tables, as the checks on nfe
        ' that follow show.
        Assert.True(dados.Excluirvenda(1, 2, con))
        Assert.True(dados.ExcluirITENSdavenda(1, 2, con))
        Assert.Equal("0", dados.verificasecodigonfeexiste("1", 2, con))
        Assert.Null(dados.Carregalistanfe("1", Nothing, "2", con))
    End Sub

    <Fact>
    Public Sub Rps_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosrps
        Dim rps = Preenchido(Of Dadosrps.rpsObj)()
        Assert.Equal("1", dados.Gravarrps(rps, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarrps(rps, 2, con))
        ' The "2" entries stand where Integer columns hold the filled value; position 1 is again
        ' the date.
        Dim esperado = Campos("1 data codempresa codcliente nomecliente cnpjcliente codrevendedor TsNumeroNfse tsCodigoVerificacao 2 2 tsNaturezaOperacao tsRegimeEspecialTributacao TsNumeroRps TsSerieRps 2 tsOutrasInformacoes TsValor tsItemListaServico TsCodigoCnae tsCodigoTributacao TsAliquota tsDiscriminacao tsCodigoObra tsArt ValorServicos ValorDeducoes ValorPis ValorCofins ValorInss ValorIr ValorCsll 2 ValorIss OutrasRetencoes BaseCalculo Aliquota ValorLiquidoNfse LoteEnvio DescontoCondicionado DescontoIncondicionado origem codorigem 2 datacancelamento codmunicipio 2 notasubstituicao codservicoibge qtdservico chaveautentica 2 linknota")
        esperado(1) = "05/03/2024 00:00:00"
        Assert.Equal(esperado, dados.Retornadadosrps("1", 2, con))

        rps.nomecliente = "Ana"
        Assert.Equal("1", dados.Atualizarrps(rps, 2, con))
        ' This sets the lot of RPS 1 to "7", read back at index 38.
        Assert.Equal("1", dados.AlteraLoteEnvioCadastrorps("1", "7", "2", con))
        ' The key lands at index 50, the link at 52 and "55" at index 7, the NFS-e number.
        Assert.Equal("1", dados.AlteraLinkeChavedaNotaCadastrorps("1", "chave", "link", "55", "2", con))
        Dim lido = dados.Retornadadosrps("1", 2, con)
        ' Index 10, filled as 2, reads 1 after these updates; index 4 is the new client name.
        Assert.Equal({"Ana", "55", "1", "7", "chave", "link"}, {lido(4), lido(7), lido(10), lido(38), lido(50), lido(52)})
        ' Mode 0 matches part of the client name and returns four values: name, code, NFS-e number
        ' and RPS number.
        Assert.Equal({"Ana", "1", "55", "TsNumeroRps"}, dados.Localizarrps(0, "An", 2, con))
        ' Mode 1 searches by code and checks that the text is numeric first, answering with a
        ' two-item error list instead of running the query.
        Assert.Equal({"ERRO", "Busca por Código deve ser Numérica"}, dados.Localizarrps(1, "x", 2, con))
        ' Mode 3 matches part of the RPS number: "NumeroRps" is found inside "TsNumeroRps".
        Assert.Equal({"Ana", "1", "55", "TsNumeroRps"}, dados.Localizarrps(3, "NumeroRps", 2, con))
        Assert.Equal("Ana", dados.Consultarrps(2, con).Rows(0)("nome"))
        ' The result has a fixed 28-slot shape; only the code, name, CNPJ and municipality come
        ' from the RPS, the phone slot holds a fixed mask and the rest are empty.
        Assert.Equal({"1", "Ana", "", "", "", "", "", "", "cnpjcliente", "", "(00)00000-0000", "", "", "", "", "", "", "", "codmunicipio", "", "", "", "", "", "", "", "", ""},
                     dados.Retornadadosrpsviacnpj("cnpjcliente", 2, con))
        Dim completo = dados.Retornadadosrpsviacnpjcompleto("cnpjcliente", 2, con)
        Assert.Equal({"1", "05/03/2024 00:00:00", "Ana", "cnpjcliente", "codmunicipio", "codempresa", "codrevendedor"}, {completo(0), completo(1), completo(2), completo(8), completo(18), completo(48), completo(49)})
        ' Of the values returned, 46 are empty; the filled ones include the date and, at 48 and
        ' 49, the company and reseller codes.
        Assert.Equal(46, completo.Where(Function(c) c = "").Count())
        ' TsStatusRps 2 é o RPS cancelado; 1, o normal, é o ativo.
        Assert.Empty(dados.Retornadadostodososrpsativos(2, con))
        Sql(con, "UPDATE rps SET TsStatusRps = 1")
        ' Each active RPS contributes nine values: code, name, date, status and the client CNPJ
        ' among them.
        Assert.Equal({"1", "Ana", "05/03/2024 00:00:00", "1", "", "", "cnpjcliente", "", ""}, dados.Retornadadostodososrpsativos(2, con))

        Assert.True(dados.Excluirrps(1, 2, con))
        Assert.Equal("0", dados.verificasecodigorpsexiste("1", 2, con))
    End Sub

    ''' <summary>A empresa 1 presta o serviço ao cliente 1, e o RPS 1 é dele.</summary>
    Private Shared Function BaseComRps() As String
        Dim con As String = NovaBase()
        Dim empresa = Preenchido(Of Dadosempresas.empresasObj)()
        ' The CNPJ, municipal registration and municipality are set with punctuation so the
        ' requests built later can be checked for how each one is cleaned.
        empresa.cnpj = "12.345.678/0001-95"
        empresa.im = "123.456-7"
        empresa.codmunicipio = "3303401"
        Call New Dadosempresas().Gravarempresas(empresa, 2, con)
        Dim cliente = Preenchido(Of Dadosclientes.clientesObj)()
        ' The client points at company 1, the one just written, which is how the RPS reaches the
        ' provider's data.
        cliente.codempresa = "1"
        cliente.cnpj = "98.765.432/0001-10"
        Call New Dadosclientes().Gravarclientes(cliente, 2, con)
        ' The RPS number has leading zeros, the description a line break and the money values use
        ' commas, so the generated files must strip zeros, join lines and switch to decimal
        ' points.
        Dim rps As New Dadosrps.rpsObj With {.codigo = 1, .dataemissao = New Date(2024, 3, 5), .codcliente = "1",
            .TsNumeroRps = "0012", .TsSerieRps = "A", .TsNumeroNfse = "345", .motivocancelamento = 1,
            .tsNaturezaOperacao = "1", .tsRegimeEspecialTributacao = "7", .TsCodigoCnae = "6203100",
            .tsCodigoTributacao = "1401", .tsDiscriminacao = "Manutenção" & vbCrLf & "mensal", .ValorServicos = "1500,75",
            .ValorDeducoes = "10,00", .ValorPis = "1,00", .ValorCofins = "2,00", .ValorInss = "0", .ValorIr = "0",
            .ValorCsll = "0", .ValorIss = "30,00", .OutrasRetencoes = "0", .Aliquota = "0", .TsAliquota = "3,5",
            .DescontoCondicionado = "0", .DescontoIncondicionado = "5,00", .tiporecolhimento = 1}
        ' The RPS is written with code 1, which is the code the callers pass as the second
        ' argument to the RPS methods.
        Call New Dadosrps().Gravarrps(rps, 2, con)
        Return con
    End Function

    ''' <summary>A pasta onde os métodos do RPS escrevem seus arquivos; termina na barra.</summary>
    Private Shared Function PastaNova() As String
        ' A GUID makes a fresh folder per call, so files from different tests never collide; the
        ' separator is added because the methods join file names straight onto this text.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName & Path.DirectorySeparatorChar
    End Function

    <Fact>
    Public Sub Rps_ConsultaECancelamentoMandamAoServicoOPedidoMontadoDoRps()
        Dim con As String = BaseComRps()
        Dim pasta As String = PastaNova()
        Dim dados As New Dadosrps
        ' O serviço (stubs/NFSePMNF2021.vb) devolve o texto do pedido: número sem zeros, a série UNICA
        ' com que os arquivos enviam o RPS, tipo do RPS mais um e o CNPJ da empresa 1 só com dígitos.
        Assert.Equal("12UNICA212345678000195", dados.ConsultaWebservicesRPS("1", "1", "2", con, pasta))
        ' With "0" as the first argument nothing is sent and the result is an empty string.
        Assert.Equal("", dados.ConsultaWebservicesRPS("0", "1", "2", con, pasta))
        ' An unknown RPS code comes back as a message naming that code, not as an exception.
        Assert.Equal("Não foi possível Ler dados do RPS código: 9", dados.ConsultaWebservicesRPS("1", "9", "2", con, pasta))
        ' Cancelamento: número da NFS-e, CNPJ, inscrição municipal sem pontos e traços, município
        ' e o motivo guardado mais um.
        Assert.Equal("34512345678000195123456733034012", dados.CancelarNotaEmitida("1", pasta, "2", con, ""))
        ' Clearing the RPS number must make the query stop at validation with the required-number
        ' message.
        Sql(con, "UPDATE rps SET TsNumeroRps = ''")
        Assert.Equal("Número do RPS Obrigatório!", dados.ConsultaWebservicesRPS("1", "1", "2", con, pasta))
    End Sub

    <Fact>
    Public Sub Rps_ArquivoUnicoELoteLevamOsValoresDoRps()
        Dim con As String = BaseComRps()
        Dim pasta As String = PastaNova()
        Dim dados As New Dadosrps
        ' The third argument "3" is what comes back.
        Assert.Equal("3", dados.GravarLoteemSubcadastros("5", "1", "3", 2, con))

        ' GerarArquivoUNICORPS returns the path of the XML it wrote, which is loaded here.
        Dim unico = XDocument.Load(dados.GerarArquivoUNICORPS("1", "1", "2", con, pasta))
        ' Elements are matched by local name only, so the XML namespace does not affect the
        ' lookups.
        Dim valor = Function(nome As String) unico.Descendants().First(Function(e) e.Name.LocalName = nome).Value
        ' "0012" becomes "12", "1500,75" becomes "1500.75", "1401" becomes "14.01", the line break
        ' in the description becomes a space, the registration keeps its dash but loses its dot,
        ' and regime "7" is written as "8".
        Assert.Equal({"12", "2", "2024-03-05", "1500.75", "10.00", "2.00", "5.00", "14.01", "Manutenção mensal", "123456-7", "8"},
                     {valor("Numero"), valor("Tipo"), valor("DataEmissao"), valor("ValorServicos"), valor("ValorDeducoes"),
                      valor("Aliquota"), valor("DescontoIncondicionado"), valor("ItemListaServico"), valor("Discriminacao"),
                      valor("InscricaoMunicipal"), valor("RegimeEspecialTributacao")})
        ' Two Cnpj elements appear, the provider first and the taker second, both reduced to
        ' digits.
        Assert.Equal({"12345678000195", "98765432000110"}, unico.Descendants().Where(Function(e) e.Name.LocalName = "Cnpj").Select(Function(e) e.Value))
        ' Generating the single file also writes lot "6" into index 38 of the RPS.
        Assert.Equal("6", dados.Retornadadosrps("1", 2, con)(38))

        Dim lista As New ListView
        ' GerarLOTERPS takes each RPS code from the first subitem of a row; the "x" in the main
        ' column is not used.
        lista.Items.Add("x").SubItems.Add("1")
        Dim lote = XDocument.Load(dados.GerarLOTERPS(lista, pasta, "2", con))
        Dim valorlote = Function(nome As String) lote.Descendants().First(Function(e) e.Name.LocalName = nome).Value
        ' The lot carries number 6, one RPS, the number without zeros and the rate "3,5" written
        ' as "3.5".
        Assert.Equal({"6", "1", "12", "3.5"}, {valorlote("NumeroLote"), valorlote("QuantidadeRps"), valorlote("Numero"), valorlote("Aliquota")})
        ' A ListView with no rows gives an ERRO text instead of a file path.
        Assert.StartsWith("ERRO", dados.GerarLOTERPS(New ListView, pasta, "2", con))
        ' Sem inscrição municipal o lote sai assim mesmo; sem código de tributação vem o aviso.
        Sql(con, "UPDATE empresas SET im = ''")
        ' An empty municipal registration still yields the path of an .xml file.
        Assert.EndsWith(".xml", dados.GerarLOTERPS(lista, pasta, "2", con))
        Sql(con, "UPDATE rps SET tsCodigoTributacao = ''")
        ' Without a taxation code the single file returns the activity-code message instead of a
        ' path, and the lot at 222 returns the same message prefixed with ERRO.
        Assert.StartsWith("Código da Atividade Fiscal", dados.GerarArquivoUNICORPS("1", "1", "2", con, pasta))
        Assert.StartsWith("ERRO: Código da Atividade Fiscal", dados.GerarLOTERPS(lista, pasta, "2", con))
        ' O lote seguinte ganha a chave seguinte dos subcadastros; sem base vem o aviso.
        Assert.Equal("4", dados.GravarLoteemSubcadastros("7", "4", "4", 2, con))
        ' The altered connection string cannot be opened, and the failure comes back as text
        ' starting "Erro ao Gravar Lote" instead of an exception.
        Assert.StartsWith("Erro ao Gravar Lote", dados.GravarLoteemSubcadastros("8", "5", "5", 2, con & "_ausente"))
    End Sub

    <Fact>
    Public Sub Boletos_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosboletos
        Dim boleto = Preenchido(Of Dadosboletos.boletosObj)()
        ' The our-number gets leading zeros so the maximum read at 238 can show they are ignored.
        boleto.nossonumero = "0000041"
        Assert.Equal("1", dados.Gravarboleto(boleto, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarboleto(boleto, 2, con))
        ' The "2" entries are Integer columns and the "1" entries Boolean ones.
        Assert.Equal(Campos("1 codcliente datacadastro valor 0000041 obs 2 datacadastro codavalista 1 2 vencimento codcarteira parcela totalparcelas 1 1 1 custoprotesto prazojuros jurosmora percentualmulta percentualabatimento 1 percentualdescontodia mensagemlinha1 mensagemlinha2 mensagemlinha3 origem codorigem codigodebarras datapagamento valorrecebido acaoboleto numerodiasparacaoboleto tipoaceiteboleto valorminimoboleto valormaximoboleto tipojuros"),
                     dados.Retornadadosboletos("1", 2, con))
        ' The largest our-number comes back as the Integer 41, not as the text "0000041".
        Assert.Equal(41, dados.RetornaMaiorNOSSONUMEROCadastradoboletos(2, con))
        ' The barcode lookup returns the boleto code as an Integer.
        Assert.Equal(1, dados.Retornacodboletoviacodbarras("codigodebarras", 2, con))

        boleto.obs = "pago"
        boleto.recebido = False
        Assert.Equal("1", dados.Atualizarboleto(boleto, 2, con))
        Dim lido = dados.Retornadadosboletos("1", 2, con)
        ' Index 5 is obs and index 15 the received flag, now "0".
        Assert.Equal({"pago", "0"}, {lido(5), lido(15)})

        Assert.True(dados.Excluirboleto(1, 2, con))
        ' A missing boleto gives a two-item list: the word NAOENCONTRADO and the code that was
        ' asked for.
        Assert.Equal({"NAOENCONTRADO", "1"}, dados.Retornadadosboletos("1", 2, con))
    End Sub

    <Fact>
    Public Sub Boletosregistrados_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosboletosregistrados
        Dim registro = Preenchido(Of Dadosboletosregistrados.boletosregistradosObj)()
        ' The names Gravarturma, Retornadadosturma and the rest are the members this class exposes
        ' for boletosregistrados.
        Assert.Equal("1", dados.Gravarturma(registro, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarturma(registro, 2, con))
        ' O código repetido não prende a conexão: com uma só no pool, a consulta seguinte ainda a obtém.
        Dim uma As String = con & ";Max Pool Size=1;Connect Timeout=2"
        Assert.StartsWith("ERRO", dados.Gravarturma(registro, 2, uma))
        Assert.Equal("1", dados.verificasecodigoboletosregistradosexiste("1", 2, uma))
        ' Here the Boolean columns read back as "True", not "1", so this method turns them into
        ' Boolean text.
        Assert.Equal(Campos("1 datacadastro codfuncionario descricao nomefuncionario entrada saida totalclientes True True True True True True True entrada0 saida0 entrada1 saida1 entrada2 saida2 entrada3 saida3 entrada4 saida4 entrada5 saida5 entrada6 saida6 entrada7 saida7 entrada8 saida8"),
                     dados.Retornadadosturma("1", 2, con))

        registro.descricao = "remessa"
        registro.diasemana3 = False
        Assert.Equal("1", dados.Atualizarturma(registro, 2, con))
        Dim lido = dados.Retornadadosturma("1", 2, con)
        ' The seven weekday flags start at index 8, so diasemana3 is index 11 and reads "False".
        Assert.Equal({"remessa", "False"}, {lido(3), lido(11)})

        dados.Excluirturma(1, 2, con)
        Assert.Equal({"NAOENCONTRADO", "1"}, dados.Retornadadosturma("1", 2, con))
    End Sub

    <Fact>
    Public Sub Contasapagar_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscontasapagar
        Dim conta = Preenchido(Of Dadoscontasapagar.contasapagarObj)()
        ' recebido is set to False so index 6 reads "0" while index 7 still shows another Boolean
        ' as "1".
        conta.recebido = False
        Assert.Equal("1", dados.Gravarcontasapagar(conta, 2, con))
        Assert.Equal(Campos("1 datacadastro vencimento valor codigodebarras descricao 0 1 tipoconta codfornecedor titularbanco nomebanco codbanco agencia conta codcliente codrastreio 1 datapagamento codusuario 2 formadepagamento origem codorigem valorpago referencia"),
                     dados.Retornadadoscontasapagar("1", 2, con, True))
        Assert.Equal("nomefornecedor", dados.Consultarcontasapagar(2, con).Rows(0)("nome"))
        ' Mode 0 matches part of the supplier name and returns seven values per account, three of
        ' them empty here.
        Assert.Equal({"nomefornecedor", "1", "", "", "", "codigodebarras", "nomebanco"}, dados.Localizarcontasapagar(0, "fornecedor", 2, con))

        conta.descricao = "aluguel"
        Assert.Equal("1", dados.Atualizarcontasapagar(conta, 2, con))
        ' The last argument, True or False, still returns this account, whose description is at
        ' index 5.
        Assert.Equal("aluguel", dados.Retornadadoscontasapagar("1", 2, con, False)(5))

        Assert.True(dados.Excluircontasapagar(1, 2, con))
        Assert.Equal("0", dados.verificasecodigocontasapagarexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub Contasapagar_PagaFechaOCaixaEFiltraOVencimento()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscontasapagar
        ' Only the due date is set; two accounts are written from the same object, one due in
        ' March and one in April.
        Dim conta As New Dadoscontasapagar.contasapagarObj With {.vencimento = "10/03/2024"}
        dados.Gravarcontasapagar(conta, 2, con)
        conta.vencimento = "10/04/2024"
        dados.Gravarcontasapagar(conta, 2, con)

        ' AlteraStatusConta marks account 1 as paid and answers "1".
        Assert.Equal("1", dados.AlteraStatusConta(1, "2", con))
        ' Index 0 is the code, index 6 the paid flag now "1" and index 7 reads "0" until the cash
        ' is closed.
        Assert.Equal({"1", "1", "0"}, dados.RetornadadoscontasPAGAScomcaixaaberto(2, con).Where(Function(c, i) i = 0 Or i = 6 Or i = 7))
        Assert.True(dados.FecharCaixaContasaPagar(1, "2", con))
        ' After closing the cash of account 1, no paid account remains with open cash.
        Assert.Empty(dados.RetornadadoscontasPAGAScomcaixaaberto(2, con))

        Dim marco As Date = New Date(2024, 3, 1), abril As Date = New Date(2024, 4, 30)
        ' Each account gives 26 values, so 52 means both accounts fall in March to April with
        ' filter 0.
        Assert.Equal(52, dados.RetornadadosContasApagarporPeriodo(marco, abril, 0, 2, con).Count)
        ' Filter 1 returns the unpaid account 2 first and filter 2 the paid account 1, as the
        ' first value of each list shows.
        Assert.Equal("2", dados.RetornadadosContasApagarporPeriodo(marco, abril, 1, 2, con)(0))
        Assert.Equal("1", dados.RetornadadosContasApagarporPeriodo(marco, abril, 2, 2, con)(0))
        ' The range ending on 9 March leaves out the 10 March due date, so nothing comes back.
        Assert.Empty(dados.RetornadadosContasApagarporPeriodo(marco, New Date(2024, 3, 9), 0, 2, con))
    End Sub

    <Fact>
    Public Sub Contasareceber_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscontasareceber
        Dim conta = Preenchido(Of Dadoscontasareceber.contasareceberObj)()
        conta.recebido = False
        Assert.Equal("1", dados.Gravarcontasareceber(conta, 2, con))
        Assert.Equal(Campos("1 datacadastro vencimento valor codigodebarras descricao 0 1 tipoconta valorrecebido formarecebimento codcliente nomecliente numparcela datapagamento codusuario 2 codorigem totalparcelas"),
                     dados.Retornadadoscontasareceber("1", 2, con, True))
        Assert.Equal({"nomecliente", "1", "", "", "", "codigodebarras", ""}, dados.Localizarcontasareceber(0, "cliente", 2, con))

        conta.descricao = "mensalidade"
        Assert.Equal("1", dados.Atualizarcontasareceber(conta, 2, con))
        Assert.Equal("mensalidade", dados.Retornadadoscontasareceber("1", 2, con, False)(5))
        ' Recebida hoje: a data e o valor pagos entram nas colunas que a busca por período lê.
        Assert.Equal("1", dados.AlteraStatusConta(1, "2", con, "50,00"))
        ' Index 0 is the code and index 9 the received value, found by a period of today only.
        Assert.Equal({"1", "50,00"}, dados.Retornadadoscontasrecebidasporperiodo(Today, Today, 2, con).Where(Function(c, i) i = 0 Or i = 9))

        Assert.True(dados.Excluircontasareceber(1, 2, con))
        Assert.Equal("0", dados.verificasecodigocontasareceberexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub Contasareceber_ParcelasDaVendaRecebidasECaixa()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscontasareceber
        ' All three records share origin 2; the first two belong to sale 7 and the third, after
        ' 348, to sale 8.
        Dim parcela As New Dadoscontasareceber.contasareceberObj With {.origem = 2, .codorigem = "7", .numparcela = "1", .totalparcelas = "2"}
        dados.Gravarcontasareceber(parcela, 2, con)
        parcela.numparcela = "2"
        parcela.recebido = True
        parcela.datapagamento = "15/03/2024"
        dados.Gravarcontasareceber(parcela, 2, con)
        parcela.codorigem = "8"
        dados.Gravarcontasareceber(parcela, 2, con)

        ' Each record gives 19 values, so 38 means both parcels of sale 7 are found.
        Assert.Equal(38, dados.Retornadadoscontasareceberdavenda("7", 2, con).Count)
        ' Only the two records paid on 15 March qualify, and record 2 comes first.
        Assert.Equal("2", dados.Retornadadoscontasrecebidasporperiodo(New Date(2024, 3, 15), New Date(2024, 3, 15), 2, con)(0))
        Assert.Empty(dados.Retornadadoscontasrecebidasporperiodo(New Date(2024, 3, 16), New Date(2024, 3, 31), 2, con))
        ' The range 8 to 9 matches only the third record, the one whose codorigem is 8, giving one
        ' record of 19 values.
        Assert.Equal("3", dados.RetornadadoscontasrecebidasporFaixa(8, 9, 2, con)(0))
        Assert.Equal(19, dados.RetornadadoscontasrecebidasporFaixa(8, 9, 2, con).Count)

        ' The two received records, 2 and 3, still have open cash.
        Assert.Equal(38, dados.RetornadadoscontasRECEBIDAScomcaixaaberto(2, con).Count)
        ' Closing the cash of record 2 leaves only record 3 in the list.
        Assert.True(dados.FecharCaixaContaRECEBIDA(2, "2", con))
        Assert.Equal("3", dados.RetornadadoscontasRECEBIDAScomcaixaaberto(2, con)(0))

        ' Deleting by sale 7 removes both of its parcels, leaving none for that sale.
        Assert.Equal("1", dados.Excluircontasareceberdavenda(7, 2, con))
        Assert.Empty(dados.Retornadadoscontasareceberdavenda("7", 2, con))
    End Sub

    <Fact>
    Public Sub Fornecedores_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosfornecedores
        Dim fornecedor = Preenchido(Of Dadosfornecedores.fornecedoresObj)()
        Assert.Equal("1", dados.Gravarfornecedores(fornecedor, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarfornecedores(fornecedor, 2, con))
        ' The "1" entries at 3, 4 and 44 are Boolean columns; index 4 is the one
        ' AlteraStatusCadastrofornecedor changes.
        Assert.Equal(Campos("1 datacadastro razaosocial 1 1 fantasia ie im cnpj responsavel codexterno cep estado logradouro numero complemento bairro municipio codmunicipio cep1 estado1 logradouro1 numero1 complemento1 bairro1 municipio1 codmunicipio1 tel3 tel2 tel1 tel email2 email1 email fundacao suframa pais codpais banco codbanco agencia conta operacao limcred 1 obs comissaoservicos comissaoprodutos"),
                     dados.Retornadadosfornecedores("1", 2, con))
        ' Mode 0 returns four values: name, code, CNPJ and e-mail.
        Assert.Equal(Campos("razaosocial 1 cnpj email"), dados.Localizarfornecedores(0, "razao", 2, con))
        ' The active list gives nine values per supplier, the last two empty.
        Assert.Equal({"1", "razaosocial", "datacadastro", "1", "fundacao", "codexterno", "cnpj", "", ""}, dados.Retornadadostodososfornecedoresativos(2, con))
        Assert.Equal("1", dados.Retornadadosfornecedoresviacnpj("cnpj", 2, con)(0))

        fornecedor.obs = "atacado"
        Assert.Equal("1", dados.Atualizarfornecedores(fornecedor, 2, con))
        ' Setting status 0 makes index 4 read "0", while obs, set at 378, reads "atacado" at index
        ' 45.
        Assert.Equal("1", dados.AlteraStatusCadastrofornecedor("1", 0, "2", con))
        Dim lido = dados.Retornadadosfornecedores("1", 2, con)
        Assert.Equal({"0", "atacado"}, {lido(4), lido(45)})

        Assert.True(dados.Excluirfornecedores(1, 2, con))
        Assert.Equal("0", dados.verificasecodigofornecedoresexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub Revendedores_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosrevendedores
        Dim revendedor = Preenchido(Of Dadosrevendedores.revendedoresObj)()
        Assert.Equal("1", dados.Gravarrevendedores(revendedor, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarrevendedores(revendedor, 2, con))
        Assert.Equal(Campos("1 datacadastro razaosocial 1 1 fantasia ie im cnpj responsavel codexterno cep estado logradouro numero complemento bairro municipio codmunicipio cep1 estado1 logradouro1 numero1 complemento1 bairro1 municipio1 codmunicipio1 tel3 tel2 tel1 tel email2 email1 email fundacao suframa pais codpais banco codbanco agencia conta operacao limcred 1 obs comissaoservicos comissaoprodutos"),
                     dados.Retornadadosrevendedores("1", 2, con))
        Assert.Equal(Campos("razaosocial 1 cnpj email"), dados.Localizarrevendedores(0, "razao", 2, con))
        Assert.Equal("razaosocial", dados.Consultarrevendedores(2, con).Rows(0)("nome"))
        Assert.Equal({"1", "razaosocial", "datacadastro", "1", "fundacao", "codexterno", "cnpj", "", ""}, dados.Retornadadostodososrevendedoresativos(2, con))
        ' The complete CNPJ result repeats the first 45 values of the record and then follows its
        ' own eight-value tail, with obs at position 47.
        Assert.Equal(dados.Retornadadosrevendedores("1", 2, con).Take(45).Concat({"", "", "obs", "", "", "", "", ""}), dados.Retornadadosrevendedoresviacnpjcompleto("cnpj", 2, con))

        revendedor.obs = "regional"
        revendedor.codpais = "1058"
        Assert.Equal("1", dados.Atualizarrevendedores(revendedor, 2, con))
        Assert.Equal("regional", dados.Retornadadosrevendedores("1", 2, con)(45))
        ' Index 37 is codpais, so both updated fields are read at their own positions.
        Assert.Equal("1058", dados.Retornadadosrevendedores("1", 2, con)(37))

        Assert.True(dados.Excluirrevendedores(1, 2, con))
        Assert.Equal("0", dados.verificasecodigorevendedoresexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub Comercio_AliquotaDoNcmECodigoDoMunicipio()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscomercio
        ' Each call stores the NCM with its national and second rates as text.
        Assert.True(dados.GravarAliquotasNCM("84713012", "Computador", "13,45", "17,90", "2", con))
        Assert.True(dados.GravarAliquotasNCM("22021000", "Água", "11,00", "12,00", "2", con))
        ' The query with dots still finds "84713012", so the punctuation is removed before the
        ' lookup; the national rate is returned.
        Assert.Equal("13,45", dados.retornaaliqnacionalNCM("8471.30.12", "2", con))
        ' An unknown NCM gives an empty string.
        Assert.Equal("", dados.retornaaliqnacionalNCM("0000", "2", con))

        ' The codcid rows hold code, name and state, in that order.
        Sql(con, "INSERT INTO codcid VALUES ('3303401', 'Nova Friburgo', 'RJ'), ('3534401', 'Osasco', 'SP')")
        Assert.Equal("3303401", dados.retornacodigomunicipioibge("", "Nova Friburgo", "RJ", "2", con))
        ' The exact name with the wrong state finds nothing and returns an empty string.
        Assert.Equal("", dados.retornacodigomunicipioibge("", "Nova Friburgo", "SP", "2", con))
        ' Sem o nome exato, a busca parcial: o código, ou o estado que achou.
        Assert.Equal("3303401", dados.retornacodigomunicipioibge("", "Friburgo", "RJ", "2", con))
        ' The partial name is found only under another state, so the answer is that state's text
        ' instead of a code.
        Assert.Equal("UF: SP", dados.retornacodigomunicipioibge("", "Osas", "RJ", "2", con))
    End Sub

    <Fact>
    Public Sub Mensalidades_GravaLeAtualizaFechaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosmensalidades
        Dim mensalidade = Preenchido(Of Dadosmensalidades.mensalidadesObj)()
        ' The money and service values are set to the values the hash text below is built from.
        mensalidade.valorcobrado = "150,00"
        mensalidade.valorrecebido = "0"
        mensalidade.codservico = "7"
        mensalidade.fechado = False
        Assert.Equal("1", dados.Gravarmensalidade(mensalidade, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarmensalidade(mensalidade, 2, con))
        ' The values read back include "150,00" at index 8 and "0" at index 9, the amounts used in
        ' the hash.
        Assert.Equal(Campos("1 2 nomemensalista mesreferencia anoreferencia 1 0 codigobarras 150,00 0 datavencimento datapagamento codusuario 7 codrps formadepagamento"),
                     dados.Retornadadosmensalidades("1", "", 2, con, False))
        ' Mode 0 matches part of the member's name and returns name, code and an empty third
        ' value.
        Assert.Equal({"nomemensalista", "1", ""}, dados.Localizarmensalidades(0, "mensalista", 2, con))
        ' O hash cifra o código com sete dígitos, [data], valor cobrado, (valor recebido) e serviço.
        Assert.Equal(Criptografia.Crypto.Encrypt("0000001[05/03/2024]150,00(0)7", "CHAVE_CRIPTOGRAFIA"), Sql(con, "SELECT hash FROM mensalidades")(0))

        mensalidade.valorrecebido = "150,00"
        Assert.Equal("1", dados.Atualizarmensalidade(mensalidade, 2, con))
        ' AtualizarCodBoletoMensalidade writes "9" into index 7, and index 9 shows the received
        ' value from the update before.
        Assert.Equal("1", dados.AtualizarCodBoletoMensalidade("1", "9", 2, con))
        Assert.Equal({"9", "150,00"}, dados.Retornadadosmensalidades("1", "", 2, con, False).Where(Function(c, i) i = 7 Or i = 9))
        ' Each record gives 16 values, so filtering by the second argument "2" finds exactly the
        ' one record.
        Assert.Equal(16, dados.Retornadadosmensalidades("", "2", 2, con, False).Count)
        ' With True the call lists records with open cash, and after FecharCaixamensalidade that
        ' list is empty.
        Assert.Equal(16, dados.Retornadadosmensalidades("", "", 2, con, True).Count)
        Assert.True(dados.FecharCaixamensalidade(1, "2", con))
        Assert.Empty(dados.Retornadadosmensalidades("", "", 2, con, True))

        dados.Excluirmensalidade(1, 2, con)
        Assert.Equal("0", dados.verificasecodigomensalidadesexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub Mensalistas_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosmensalistas
        Dim mensalista = Preenchido(Of Dadosmensalistas.mensalistasObj)()
        Assert.Equal("1", dados.Gravarmensalista(mensalista, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarmensalista(mensalista, 2, con))
        Dim esperado = Campos("1 codcliente nomecliente inicio fim obs 1 datacadastro codservico responsavel cpfresponsavel vencimento serial cnpjcliente 1 codrevendedor nomerevendedor valorrevenda codservrevenda valormensal contrato 1 ultimopagamento")
        ' Here Retornadadosmensalista takes a code and an empty second argument; the "1" entries
        ' are Boolean columns.
        Assert.Equal(esperado, dados.Retornadadosmensalista("1", "", 2, con))
        Assert.Equal(Campos("nomecliente 1 cnpjcliente responsavel cpfresponsavel"), dados.Localizarmensalistas(0, "cliente", 2, con))
        ' The service list comes in code and service pairs for the given client.
        Assert.Equal({"1", "codservico"}, dados.retornalistadeservicosporcliente("codcliente", "2", con))

        mensalista.obs = "anual"
        mensalista.ativo = False
        Assert.Equal("1", dados.Atualizarmensalista(mensalista, 2, con))
        Assert.Equal("anual", dados.Retornadadosmensalista("1", "", 2, con)(5))
        ' With ativo set to False, no active member is returned.
        Assert.Empty(dados.Retornadadostodososmensalistasativos(2, con, ""))

        dados.Excluirmensalista(1, 2, con)
        Assert.Equal("0", dados.verificasecodigomensalistasexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub Produtos_GravaLeAtualizaEExclui()
        Dim con As String = NovaBase()
        Dim dados As New Dadosprodutos
        Dim produto = Preenchido(Of Dadosprodutos.produtosObj)()
        Assert.Equal("1", dados.Gravarprodutos(produto, 2, con))
        Assert.StartsWith("ERRO", dados.Gravarprodutos(produto, 2, con))
        Dim esperado = Campos("1 datacadastro nome valor codigodebarras 1 2 aliquota 2 2 tipoitem codserv codex mercosul genero situacao cfopdentro cfopfora unidademedida codfornecedor qtdminima 1 qtdpedido setor area 1 valorcusto fabricante modelo margemlucro cor garantia ipi 1 tabelaA obs origem 1 peso comprimento largura altura codexterno CEST")
        Assert.Equal(esperado, dados.Retornadadosprodutos("1", 2, con, False, False))
        ' Looking up by barcode with both flags True returns the same record as the lookup by
        ' code.
        Assert.Equal(esperado, dados.Retornadadosprodutos("codigodebarras", 2, con, True, True))

        produto.obs = "frágil"
        Assert.Equal("1", dados.Atualizarprodutos(produto, 2, con))
        ' Extra options in the connection string, such as the port, do not stop the update.
        Assert.Equal("1", dados.Atualizarprodutos(produto, 2, con & ";port=3306"))
        ' obs is index 35 of the product record.
        Assert.Equal("frágil", dados.Retornadadosprodutos("1", 2, con, False, False)(35))

        Assert.True(dados.Excluirprodutos(1, 2, con))
        Assert.Equal("0", dados.verificasecodigoprodutosexiste("1", 2, con))
    End Sub

    <Fact>
    Public Sub FuncoesLocaliza_BuscaNaClasseDoTipo()
        Dim con As String = NovaBase()
        Dim empresa = Preenchido(Of Dadosempresas.empresasObj)()
        empresa.razaosocial = "Oficina Lima"
        Call New Dadosempresas().Gravarempresas(empresa, 2, con)
        Dim busca As New FuncoesLocaliza
        ' Type 8 sends the search to the companies data, and mode 0 matches part of the company
        ' name.
        Assert.Equal({"Oficina Lima", "1", "cnpj", "responsavel", "fantasia"}, busca.RealizabuscaeRetornaLista(8, 0, "Lima", False, 2, con))
        Assert.Equal({"ERRO", "Busca por Código deve ser Numérica"}, busca.RealizabuscaeRetornaLista(8, 1, "x", False, 2, con))
        ' A type with no matching class gives an empty list instead of an error.
        Assert.Empty(busca.RealizabuscaeRetornaLista(99, 0, "Lima", False, 2, con))
    End Sub

    <Fact>
    Public Sub Utilitarios_AjudantesDeListasENotas()
        Dim con As String = NovaBase()
        Dim servicos As New Dadosservicos
        Dim servico = Preenchido(Of Dadosservicos.servicosObj)()
        servicos.Gravarservico(servico, 2, con)
        servico.codigo = 2
        servico.nome = "Corte"
        servicos.Gravarservico(servico, 2, con)
        Dim util As New Utilitarios
        ' Both services are read into one flat list that the name helpers then scan.
        Dim lista = servicos.Retornadadosservicos("", 2, con, False, False)
        Assert.Equal("Corte", util.Retornanomeserviconalista("2", lista))
        ' An unknown code yields a message carrying that code, not an empty string.
        Assert.Equal("SERVIÇO NÃO ENCONTRADO CÓD: 9", util.Retornanomeserviconalista("9", lista))
        ' This variant reads a list of code and name pairs and returns the name after the matching
        ' code.
        Assert.Equal("Corte", util.RetornanomeserviconalistaComNomeeCodigo("2", {"1", "nome", "2", "Corte"}.ToList()))

        Dim empresas As New Dadosempresas
        Dim empresa = Preenchido(Of Dadosempresas.empresasObj)()
        empresas.Gravarempresas(empresa, 2, con)
        empresa.codigo = 2
        empresas.Gravarempresas(empresa, 2, con)
        Dim logo As String = Path.GetTempFileName()
        File.WriteAllBytes(logo, {1, 2})
        ' The photo is saved only for company 2, so company 1 has no image.
        Call New DadosFotos().Gravarfotos("3", "2", logo, 2, con)
        Dim fotos = util.Retornalistafotosempresas(empresas.Retornadadostodososempresasativos(2, con), "2", con)
        ' The result pairs each active company code with its image as Base64: "" for company 1 and
        ' "AQI=" for the two bytes 1 and 2.
        Assert.Equal({"1", "", "2", "AQI="}, fotos)
        Assert.Equal("AQI=", util.RetornaSTRHTMLimagemempresanalista("2", fotos))

        ' Each pair of hex digits becomes one byte: 0A is 10, FF is 255 and 10 is 16.
        Assert.Equal(New Byte() {10, 255, 16}, util.ConvertHexToBytes("0AFF10"))
        ' The postal code is taken from the end of the address and formatted as 28.610-000.
        Assert.Equal("28.610-000", util.extraircepdoendereco("Rua A, 10 - Centro, Nova Friburgo - RJ, 28610-000"))
        Assert.Equal("https://rj-novafriburgo-pm-nfs.cloud.el.com.br//paginas/sistema/autenticacaoNota.jsf?cpfCnpj=12345678000195&chave=ABC",
                     util.RetornaLinkNotaMunicipio("012.345.678/0001-95", "RJNOVAFRIBURGO", "ABC"))
        ' RJ maps to "SVRS" and an empty state falls back to "SP3".
        Assert.Equal({"SVRS", "SP3"}, {util.retornasiglaWS("RJ"), util.retornasiglaWS("")})

        Dim remessa As String = Path.GetTempFileName()
        ' The file has a blank line between header and trailer.
        File.WriteAllText(remessa, "HEADER" & vbCrLf & vbCrLf & "TRAILER" & vbCrLf)
        ' The adjustment returns True and the trailer line is still in the file afterwards.
        Assert.True(util.AjustarDetalhesAdicionaisdoArquivo(remessa, 1, "", "0"))
        Assert.Contains("TRAILER", File.ReadAllText(remessa))
    End Sub

    <Fact>
    Public Sub Utilitarios_CriaOsUsuariosIniciaisAEmpresaEAsPermissoes()
        Dim con As String = NovaBase()
        ' The first run creates the users, the company and the permissions and returns True.
        Assert.True(New Utilitarios().CriarUsuariosIniciaisMySql(con, "2", "Ana Lima", "Oficina Lima", "12.345.678/0001-95"))
        Dim usuarios As New Dadosusuarios
        Dim ativos = usuarios.Retornadadostodososusuariosativos(2, con)
        ' Each user gives nine values, so index 9 starts the second user; the first name carries
        ' the initial password note.
        Assert.Equal({"1", "Ana Lima (Senha Inicial: 123)", "2", "Suporte Técnico"}, {ativos(0), ativos(1), ativos(9), ativos(10)})
        ' User 2 receives 400 permission entries.
        Assert.Equal(400, usuarios.Retornalistapermissoesdousuario("2", 2, con).Count)
        Dim empresa = New Dadosempresas().Retornadadosempresas("1", 2, con)
        ' The company record holds the given name at index 1 and the CNPJ at index 8.
        Assert.Equal({"Oficina Lima", "12.345.678/0001-95"}, {empresa(1), empresa(8)})
        ' A second run on the same base returns False.
        Assert.False(New Utilitarios().CriarUsuariosIniciaisMySql(con, "2", "Ana Lima", "Oficina Lima", "12.345.678/0001-95"))
    End Sub

    ''' <summary>
    ''' Uma base de teste com as tabelas do servidor de licenças vazias, as do substituto, e só o texto
    ''' dos comandos 3 e 4: o CNPJ não tem base, a conexão dela fica vazia e nenhum comando roda.
    ''' </summary>
    <Fact>
    Public Sub Utilitarios_TabelasDaBaseNovaQueNaoSeCriamDaoFalso()
        Dim servidor As String = NovaBase()
        ' The path climbs five folders from the test output folder to reach the script.
        Sql(servidor, "DROP TABLE parametros;" & vbLf & File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "clientesuso.sql")))
        ' The two command texts go in as parameters, so their semicolons and line breaks stay data
        ' instead of SQL.
        Executa(servidor, "INSERT INTO parametros VALUES ('3', @p0, ''), ('4', @p1, '')", "CREATE TABLE t (a INT);" & vbCrLf, "INSERT INTO t VALUES (1);" & vbCrLf)
        Assert.False(New Utilitarios().ConfigurarTabelaseUsuariosIniciais("11.222.333/0001-81", "Oficina Lima", "Ana Lima", "2", servidor))
    End Sub

    <Fact>
    Public Sub Utilitarios_ArquivoDeConfiguracoesDoCnpjSoComASenha()
        Dim con As String = NovaBase()
        Dim arquivo As String = Path.GetTempFileName()
        File.WriteAllText(arquivo, "[Geral]" & vbCrLf & "09=True")
        ' The file contents are stored under the CNPJ and the call answers "1".
        Assert.Equal("1", New Dadosconfiguracoes().Gravarconfiguracoes("011.222.333/0001-81", arquivo, con))
        Dim util As New Utilitarios
        ' Read back with the right key, the text comes with a trailing null character.
        Assert.Equal("[Geral]" & vbCrLf & "09=True" & vbNullChar, util.RetornaArquivodeConfiguracoes("011.222.333/0001-81", "CHAVE_PADRAO", con))
        ' A different key gives an empty string, not an error.
        Assert.Equal("", util.RetornaArquivodeConfiguracoes("011.222.333/0001-81", "outra", con))
        ' A CNPJ with no stored settings gives the error text instead.
        Assert.Equal("ERRO: Não foi Possível Ler Padrões de Configurações", util.RetornaArquivodeConfiguracoes("099.888.777/0001-66", "CHAVE_PADRAO", con))
    End Sub

End Class
