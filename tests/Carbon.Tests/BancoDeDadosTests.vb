Imports System.IO
Imports zalratec

''' <summary>
''' Cada classe de dados que as telas usam grava um registro numa base nova (db/carbon.sql, tipobase 2)
''' e o lê de volta campo a campo. Os campos de texto levam o próprio nome, os Boolean True e os
''' Integer 2, de modo que uma coluna fora de ordem aparece no lugar errado da lista lida.
''' </summary>
Public Class BancoDeDadosTests

    ''' <summary>
    ''' The test stores one user and reads it back field by field, then repeats the insert with the
    ''' same code on a pool of a single connection. On a new base the highest stored code plus one
    ''' must be 1, because the user is read back below under code "1".
    ''' </summary>
    <Fact>
    Public Sub Usuarios_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosusuarios
        Dim u As New Dadosusuarios.usuariosObj With {.codigo = dados.RetornaMaiorcodigoCadastradousuarios(2, con) + 1,
            .datacadastro = "01/02/2024", .nome = "Ana Lima", .cpf = "111.222.333-44", .codexterno = "7",
            .nascimento = "03/04/1990", .ativo = False, .expiracao = "1",
            .pass = Criptografia.Crypto.Encrypt("segredo", "CHAVE_CRIPTOGRAFIA")}
        Assert.Equal("1", dados.Gravarusuario(u, 2, con))
        ' The read order is not the object's order: code, name, registration date, active ("0" for
        ' False), birth date, external code, CPF, expiracao, then the password, which comes back
        ' as the plain text that was encrypted before saving.
        Assert.Equal({"1", "Ana Lima", "01/02/2024", "0", "03/04/1990", "7", "111.222.333-44", "1", "segredo"},
                     dados.Retornadadosusuario("1", 2, con))
        ' Um código repetido não prende a conexão: com uma só no pool, a consulta seguinte ainda a obtém.
        Dim uma As String = con & ";Max Pool Size=1;Connect Timeout=2"
        ' The object still carries code 1, so this second insert repeats the key and fails.
        Assert.StartsWith("ERRO", dados.Gravarusuario(u, 2, uma))
        ' With Max Pool Size=1 and a two-second connect timeout, this lookup can only open a
        ' connection if the failed insert gave its connection back.
        Assert.Equal("1", dados.verificasecodigousuariosexiste("1", 2, uma))
    End Sub

    ''' <summary>
    ''' Preenchido fills every field: text fields get their own names, Booleans True and Integers 2.
    ''' The expected list therefore names each column at the position Retornadadosempresas returns
    ''' it, with "1" where a True Boolean is read back.
    ''' </summary>
    <Fact>
    Public Sub Empresas_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosempresas
        Assert.Equal("1", dados.Gravarempresas(Preenchido(Of Dadosempresas.empresasObj)(), 2, con))
        ' The list has 75 positions, 0 to 74, so one company read by code yields 75 strings.
        ' CadastrosTests relies on this when it counts 150 entries for two companies. Positions
        ' used elsewhere: 1 razaosocial, 5 fantasia, 8 cnpj, 17 municipio, 25 municipio1, 47
        ' estado2, 57 arqfiscal.
        Assert.Equal(Campos("1 razaosocial datacadastro 1 1 fantasia ie im cnpj responsavel codexterno cep estado logradouro numero complemento bairro municipio codmunicipio cep1 estado1 logradouro1 numero1 complemento1 bairro1 municipio1 codmunicipio1 tel3 tel2 tel1 tel email2 email1 email fundacao suframa pais codpais banco codbanco agencia conta operacao limcred 1 obs cep2 estado2 logradouro2 numero2 complemento2 bairro2 municipio2 tel4 tel5 email3 cei arqfiscal atividade nomecontador cpfcontador crccontador cnpjcontador pis confins icms codrec csticms codcedente digitoagencia digitoconta digitocedente convenio chave codmunicipio2"),
                     dados.Retornadadosempresas("1", 2, con))
        ' O código do país editado na tela chega à base.
        Dim empresa = Preenchido(Of Dadosempresas.empresasObj)()
        empresa.codpais = "1058"
        Assert.Equal("1", dados.Atualizarempresas(empresa, 2, con))
        Assert.Equal("1058", dados.Retornadadosempresas("1", 2, con)(37))
    End Sub

    <Fact>
    Public Sub Funcionarios_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosfuncionarios
        Assert.Equal("1", dados.Gravarfuncionarios(Preenchido(Of Dadosfuncionarios.funcionariosObj)(), 2, con))
        ' Read positions that CadastrosTests uses: 2 barras, 3 nome, 58 the assigned schedule
        ' (cargahoraria), 59 the Integer read as "2" that holds the pre-set break, and 67 the
        ' fingerprint template.
        Assert.Equal(Campos("1 datacadastro barras nome cpf rg cargo setor nascimento ctps 1 cep estado logradouro numero complemento municipio codmunicipio bairro banco codigobanco agencia conta operacao salario 1 datademitido PIS PASEP conjuge nascimento2 filhos nomefilho telefone celular email email2 1 iniciohe01 fimhe01 1 iniciohe02 fimhe02 1 iniciohe03 fimhe03 1 iniciohe04 fimhe04 percentual01 percentual02 percentual03 percentual04 codexterno 1 dataafastado motivoafastado codempresa cargahoraria 2 1 folga periculosidade insalubridade 2 jornada obs impressaodigital"),
                     dados.Retornadadosfuncionarios("1", 2, con, False, False))
        ' Uma base que não responde dá -1, sem exceção para a tela.
        Assert.Equal(-1, dados.verificaquantoscpfscadastrados("cpf", 2, con & "_ausente"))
    End Sub

    ''' <summary>
    ''' Gravarfotos takes the photo type, the code and a file path. RetornaFotoServidorAsByte takes
    ''' the code, the type, the base type and the connection, so a photo is keyed by the pair of
    ''' type and code.
    ''' </summary>
    <Fact>
    Public Sub Fotos_GravaELe()
        Dim con As String = NovaBase()
        Dim arquivo As String = Path.GetTempFileName()
        File.WriteAllBytes(arquivo, {1, 2, 3})
        Dim dados As New DadosFotos
        Assert.True(dados.Gravarfotos("2", "5", arquivo, 2, con))
        Assert.Equal(New Byte() {1, 2, 3}, dados.RetornaFotoServidorAsByte("5", 2, 2, con))
        ' Trocar a foto de outro tipo do mesmo código deixa esta como está.
        Assert.True(dados.Gravarfotos("3", "5", arquivo, 2, con))
        ' Atualizarfotos stores the given bytes directly instead of reading a file, and only
        ' touches the row with type 3 and code 5.
        Assert.True(dados.Atualizarfotos("3", "5", {9}, 2, con))
        Assert.Equal({New Byte() {1, 2, 3}, New Byte() {9}}, {dados.RetornaFotoServidorAsByte("5", 2, 2, con), dados.RetornaFotoServidorAsByte("5", 3, 2, con)})
        ' A smaller logo replaces a larger one: the cache file holds exactly the new image.
        Dim pasta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
        Directory.CreateDirectory(pasta)
        ' The first pass writes a 40-pixel PNG and the second a 4-pixel PNG, so the second file is
        ' smaller than the cache file left by the first pass.
        For Each lado In {40, 4}
            Using imagem As New Drawing.Bitmap(lado, lado)
                imagem.Save(arquivo, Drawing.Imaging.ImageFormat.Png)
            End Using
            ' On the first pass there is no type 3 photo for code 4 yet, and the delete still
            ' returns True.
            Assert.True(dados.Excluirfotos(3, "4", 2, con))
            Assert.True(dados.Gravarfotos("3", "4", arquivo, 2, con))
            Assert.NotNull(dados.RetornaFotoServidor("4", 3, 2, con, pasta))
            ' The cache name is "C" followed by the type and then the code: type 3 and code "4"
            ' give C34.jpg. If the old file were overwritten in place without being shortened, the
            ' tail of the 40-pixel image would remain and the byte comparison would fail.
            Assert.Equal(File.ReadAllBytes(arquivo), File.ReadAllBytes(pasta & "\Fotos\C34.jpg"))
        Next
    End Sub

    <Fact>
    Public Sub Horarios_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadoshorarios
        Assert.Equal("1", dados.Gravarhorario(Preenchido(Of Dadoshorarios.horariosObj)(), 2, con))
        ' The lookup key is "CH", the value Preenchido put into the CH field, not the numeric
        ' code.
        Assert.Equal(Campos("1 CH cor entrada01 saida01 entrada02 saida02"), dados.Retornadadoshorarios("CH", 2, con, True))
    End Sub

    <Fact>
    Public Sub Cargahorarias_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscargahorarias
        Assert.Equal("1", dados.Gravarcargahorarias(Preenchido(Of Dadoscargahorarias.cargahorariasObj)(), 2, con))
        Assert.Equal(Campos("1 datacadastro nome 1"), dados.Retornadadoscargahorarias("1", 2, con))
        ' A busca por funcionário devolve as férias dele, no layout de sete campos.
        Dim ferias As New Dadosferias.feriasObj With {.codigo = 1, .codfuncionario = "7", .inicio = "01072024",
            .fim = "15072024", .obs = "obs", .tipo = "1", .datacadastro = "30/06/2024"}
        ' Gravarferias adds a line to obs with the user code and name passed as its last two
        ' arguments. The dates go in as ddMMyyyy and come back with slashes.
        Assert.Equal("1", New Dadosferias().Gravarferias(ferias, 2, con, "3", "Ana"))
        ' The lookup is by employee code "7", not by the record code.
        Assert.Equal({"1", "7", "01/07/2024", "15/07/2024", "obs" & vbCrLf & "Lançada pelo Usuário: 3 - Ana", "1", "30/06/2024"},
                     dados.Retornadadoscargahorariasporfuncionario("7", 2, con))
    End Sub

    <Fact>
    Public Sub Cargapormes_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadoscargapormes
        Dim mes As Dadoscargapormes.cargapormesObj = Preenchido(Of Dadoscargapormes.cargapormesObj)()
        mes.codigogerado = "0320242"
        Assert.Equal("1", dados.Gravarcargaporms(mes, 2, con))
        ' The expected list is the 31 day fields d01 to d31, then mes and ano, an Integer read as
        ' "2", and the generated code that serves as the lookup key.
        Assert.Equal(Campos(String.Join(" ", Enumerable.Range(1, 31).Select(Function(d) "d" & d.ToString("00"))) & " mes ano 2 0320242"),
                     dados.Retornadadoscargapormesviacodigogerado("0320242", 2, con))
    End Sub

    <Fact>
    Public Sub Feriados_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosferiados
        Dim feriado As New Dadosferiados.feriadosObj With {.codigo = 1, .data = "25122024", .repetir = True, .motivo = "Natal"}
        Assert.Equal("1", dados.Gravarferiado(feriado, 2, con))
        ' The date stored as "25122024" is read back as "25/12/2024". Here the Boolean comes back
        ' as "True", not "1" as in the other classes.
        Assert.Equal({"1", "25/12/2024", "True", "Natal"}, dados.Retornadadosferiados("1", 2, con))
        ' Um feriado que não se repete fica no ano gravado: o de 2023 não entra num período de 2024.
        Assert.Equal("1", dados.Gravarferiado(New Dadosferiados.feriadosObj With {.codigo = 2, .data = "01052023", .repetir = False, .motivo = "Ponte"}, 2, con))
        ' The period query returns only formatted dates. The repeating December date is included,
        ' and the one-off 2023 date is left out of a 2024 range.
        Assert.Equal({"25/12/2024"}, dados.Retornadadosferiadosporperiodo(New Date(2024, 1, 1), New Date(2024, 12, 31), 2, con))
    End Sub

    <Fact>
    Public Sub Ferias_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosferias
        Dim ferias As New Dadosferias.feriasObj With {.codigo = 1, .codfuncionario = "7", .inicio = "01072024",
            .fim = "15072024", .obs = "obs", .tipo = "1", .datacadastro = "30/06/2024"}
        Assert.Equal("1", dados.Gravarferias(ferias, 2, con, "3", "Ana"))
        Assert.Equal({"1", "7", "01/07/2024", "15/07/2024", "obs" & vbCrLf & "Lançada pelo Usuário: 3 - Ana", "1", "30/06/2024"},
                     dados.Retornadadosferias("1", 2, con))
        ' Férias não têm coluna ativo: só ativos não muda a busca.
        Assert.Equal({"obs" & vbCrLf & "Lançada pelo Usuário: 3 - Ana", "1", "7", "01072024"}, dados.Localizarferias(2, "7", 2, con, True))
    End Sub

    <Fact>
    Public Sub Preassinalados_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadospreassinalados
        Assert.Equal("1", dados.GravarPreassinalado(1, "1", "Almoço", "13:00", "12:00", "2", con))
        ' The time passed fourth ("13:00") comes back last and the fifth ("12:00") comes back
        ' third, so the write order and the read order of the two times are swapped.
        Assert.Equal({"1", "Almoço", "12:00", "13:00"}, dados.Retornadadopreassinalados("1", 2, con))
        ' Um código repetido não prende a conexão: com uma só no pool, a consulta seguinte ainda a obtém.
        Dim uma As String = con & ";Max Pool Size=1;Connect Timeout=2"
        Assert.StartsWith("ERRO", dados.GravarPreassinalado(1, "1", "Almoço", "13:00", "12:00", "2", uma))
        Assert.Equal("1", dados.verificasecodigoassinaladosexiste("1", 2, uma))
    End Sub

    <Fact>
    Public Sub Subcadastros_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadossubcadastros
        Dim setor As New Dadossubcadastros.subcadastrosObj With {.codigo = 4, .tipo = 5, .descricao = "Produção", .valor = "", .valor2 = ""}
        Assert.Equal("1", dados.Gravarsubcadastros(setor, 2, con))
        ' Retornalistasubcadastros, called with type 5, returns each entry as "code -
        ' description".
        Assert.Equal({"4 - Produção"}, dados.Retornalistasubcadastros(5, "2", con, True, True))
        ' A partial description such as "Prod" is enough to find the entry. The result is
        ' description, code and type.
        Assert.Equal({"Produção", "4", "5"}, dados.Localizarsubcadastros(0, "Prod", 2, con))
        Assert.Equal({"4", "Produção", "", "1", "", "", "", "", ""}, dados.Retornadadostodosossubcadastrosativos(2, con))
        ' O lote e o último RPS da empresa vão para a ficha dela.
        Call New Dadosempresas().Gravarempresas(Preenchido(Of Dadosempresas.empresasObj)(), 2, con)
        ' The company row must already exist for this update, which is why company 1 is written on
        ' the line before. Lot "7" and RPS "42" are then read back in the same order.
        Assert.Equal("1", dados.AtualizarLoteeRPS(1, "7", "42", 2, con))
        Assert.Equal({"7", "42"}, dados.Retornaultimoloteerpsempresa("1", 2, con))
    End Sub

    <Fact>
    Public Sub Inseridos_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosinseridos
        ' The date goes in with dots, as "05.03.2024", and comes back with slashes when looked up
        ' by the Date value. The argument "1" in fourth position does not appear in the read list.
        Assert.True(dados.GravarPontoInserido(1, "05.03.2024", "08:01", "1", "7", "ENTRADA", "4", "2", con))
        Assert.Equal({"1", "05/03/2024", "08:01", "7", "ENTRADA", "4"},
                     dados.Retornalistainseridosnadataporfuncionario("7", New Date(2024, 3, 5), 2, con))
    End Sub

    <Fact>
    Public Sub Desconsiderados_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosdesconsiderados
        Assert.True(dados.GravarPontodesconsiderado(1, "05/03/2024", "08:01", "1", "7", "REPETIDA", "1", "2", con))
        ' The second position of the read list is an empty string, and the date follows at
        ' position 2.
        Assert.Equal({"1", "", "05/03/2024", "08:01", "7", "REPETIDA", "1"},
                     dados.Retornalistadesconsideradosnadatafuncionario("7", New Date(2024, 3, 5), 2, con))
        ' Um código já gravado não grava de novo, e a tela ouve a falha.
        Assert.False(dados.GravarPontodesconsiderado(1, "05/03/2024", "08:02", "1", "7", "REPETIDA", "1", "2", con))
    End Sub

    <Fact>
    Public Sub Apresentacoes_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosapresentacoes
        Dim atestado As Dadosapresentacoes.apresentacoesObj = Preenchido(Of Dadosapresentacoes.apresentacoesObj)()
        atestado.codigo = 9
        atestado.datainicio = "05/03/2024"
        ' The start date has slashes and the end date does not, yet both are read back as
        ' dd/MM/yyyy.
        atestado.datafim = "06032024"
        Assert.Equal("1", dados.Gravarapresentacoe(atestado, 2, con))
        Assert.Equal(Campos("9 datacadastro codfuncionario descricao 2 2 motivoopcao 05/03/2024 06/03/2024 1 funcionariologado"),
                     dados.Retornadadosapresentacoes("9", 2, con))
    End Sub

    <Fact>
    Public Sub Bancodehoras_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosbancodehoras
        Assert.Equal("1", dados.Gravarbancodehoras(Preenchido(Of Dadosbancodehoras.bancodehorasObj)(), 2, con))
        Assert.Equal(Campos("1 datacadastro codfuncionario descricao tempo datainicio datafim 2 funcionariologado"),
                     dados.Retornadadosbancodehoras("1", 2, con))
    End Sub

    <Fact>
    Public Sub Clientes_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosclientes
        Assert.Equal("1", dados.Gravarclientes(Preenchido(Of Dadosclientes.clientesObj)(), 2, con))
        Assert.Equal(Campos("1 datacadastro razaosocial 1 1 fantasia ie im cnpj responsavel codexterno cep estado logradouro numero complemento bairro municipio codmunicipio cep1 estado1 logradouro1 numero1 complemento1 bairro1 municipio1 codmunicipio1 tel3 tel2 tel1 tel email2 email1 email fundacao suframa pais codpais banco codbanco agencia conta operacao limcred 1 1 1 obs codempresa codrevendedor grupo site impressaodigital"),
                     dados.Retornadadosclientes("1", 2, con))
        ' The active-clients summary holds a subset of the record: code, razaosocial,
        ' datacadastro, "1", fundacao, codexterno, cnpj, and two empty strings at the end.
        Assert.Equal({"1", "razaosocial", "datacadastro", "1", "fundacao", "codexterno", "cnpj", "", ""}, dados.Retornadadostodososclientesativos(2, con))
    End Sub

    <Fact>
    Public Sub Servicos_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosservicos
        Assert.Equal("1", dados.Gravarservico(Preenchido(Of Dadosservicos.servicosObj)(), 2, con))
        Assert.Equal(Campos("1 datacadastro nome valor codigodebarras 1 codserv codex mercosul genero obs 2 proposta contrato descricao acesso site 2 aliquota 2 2 tipoitem"),
                     dados.Retornadadosservicos("1", 2, con, False, False))
        ' Um código repetido não prende a conexão: com uma só no pool, a consulta seguinte ainda a obtém.
        Dim uma As String = con & ";Max Pool Size=1;Connect Timeout=2"
        Assert.StartsWith("ERRO", dados.Gravarservico(Preenchido(Of Dadosservicos.servicosObj)(), 2, uma))
        Assert.Equal("1", dados.verificasecodigoservicosexiste("1", 2, uma))
    End Sub

    <Fact>
    Public Sub Turmas_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosturmas
        Assert.Equal("1", dados.Gravarturma(Preenchido(Of Dadosturmas.turmasObj)(), 2, con))
        ' The seven Booleans come back as "True" here, not as "1".
        Assert.Equal(Campos("1 datacadastro codfuncionario descricao nomefuncionario entrada saida totalclientes True True True True True True True entrada0 saida0 entrada1 saida1 entrada2 saida2 entrada3 saida3 entrada4 saida4 entrada5 saida5 entrada6 saida6 entrada7 saida7 entrada8 saida8"),
                     dados.Retornadadosturma("1", 2, con))
        ' Um código repetido não prende a conexão: com uma só no pool, a consulta seguinte ainda a obtém.
        Dim uma As String = con & ";Max Pool Size=1;Connect Timeout=2"
        Assert.StartsWith("ERRO", dados.Gravarturma(Preenchido(Of Dadosturmas.turmasObj)(), 2, uma))
        Assert.Equal("1", dados.verificasecodigoturmasexiste("1", 2, uma))
    End Sub

    <Fact>
    Public Sub Agendamentos_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosagendamentos
        Assert.Equal("1", dados.Gravaragendamentos(Preenchido(Of Dadosagendamentos.agendamentosObj)(), 2, con))
        Assert.Equal(Campos("1 datacadastro horario codcliente nomecliente dataconsulta codfuncionario nomefuncionario 2 tipoconsulta codconvenio horafim codservico"),
                     dados.Retornadadosagendamentos("1", 2, con))
        ' Consultaragendamentos returns a table whose "nome" column carries the client name stored
        ' in nomecliente.
        Assert.Equal("nomecliente", dados.Consultaragendamentos(2, con).Rows(0)("nome"))
        ' Um código repetido não prende a conexão: com uma só no pool, a consulta seguinte ainda a obtém.
        Dim uma As String = con & ";Max Pool Size=1;Connect Timeout=2"
        Assert.StartsWith("ERRO", dados.Gravaragendamentos(Preenchido(Of Dadosagendamentos.agendamentosObj)(), 2, uma))
        ' After the failed duplicate, reading record 1 through the single-connection pool must
        ' still succeed.
        Assert.Equal("1", dados.Retornadadosagendamentos("1", 2, uma)(0))
    End Sub

    <Fact>
    Public Sub Clientesuso_StandInRecusaOCnpj()
        Dim con As String = "server=127.0.0.1;user id=carbon;password=carbon;database=clientesuso"
        ' A CNPJ lookup against the clientesuso database answers with a list holding only
        ' "INEXISTENTE".
        Assert.Equal({"INEXISTENTE"}, New Clientesuso().retornadadosclienteusoservidorVIACNPJ("011.222.333/0001-81", con))
    End Sub

End Class
