Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' A coleta de ponto (RecepcaoBiometrica) aberta pelo menu da tela principal, sobre uma base nova com a
''' sessão de Sessao. Cada teste grava as opções de config.ini de que precisa; o config.ini e os arquivos
''' que a coleta deixa em App_Path voltam a ser o que eram no fim.
''' </summary>
Public Class ColetaDePontoTests
    Implements IDisposable

    Private ReadOnly base As String = Sessao.Entrar()
    Private ReadOnly restaura As Action = GuardaPasta(Function(a) a.StartsWith(App_Path()))
    Private ReadOnly status As New List(Of String)
    Private ReadOnly limpezas As New List(Of Action)
    Private tela As RecepcaoBiometrica

    ' Cada teste parte das opções padrão (sem config.ini).
    Public Sub New()
        File.Delete(App_Path() & "config.ini")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", Nothing)
        Try
            FechaJanelas()
        Finally
            For Each limpeza In limpezas
                limpeza()
            Next
            ModoOffline = False
            ConexaoClienteCrypt = base
            restaura()
        End Try
    End Sub

    ' ---------- como o usuário chega à coleta e a usa ----------

    Private Function Abrir() As RecepcaoBiometrica
        Principal.Show()
        If status.Count = 0 Then AddHandler Principal.StatusServidor.TextChanged, Sub() status.Add(Principal.StatusServidor.Text)
        Principal.COLETADEPONTOToolStripMenuItem.PerformClick()
        tela = Global.Carbon.My.MyProject.Forms.RecepcaoBiometrica
        Return tela
    End Function

    ' O crachá digitado ou lido pelo leitor de código de barras, seguido de Enter.
    Private Sub Digitar(codigo As String)
        tela.txtcodigodebarras.Text = codigo
        Dispara(tela.txtcodigodebarras, "KeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ' ---------- dados ----------

    Private Sub Funcionario(codigo As Integer, nome As String, barras As String, Optional impressao As String = "", Optional setor As String = "",
                            Optional email As String = "", Optional cargahoraria As String = "")
        Dim novo As New Dadosfuncionarios.funcionariosObj With {.codigo = codigo, .nome = nome, .barras = barras, .demitido = False, .codempresa = "1",
            .impressaodigital = impressao, .setor = setor, .email = email, .cargahoraria = cargahoraria}
        Assert.Equal("1", New Dadosfuncionarios().Gravarfuncionarios(novo, 2, base))
    End Sub

    ' Cada marcação em inseridos: codigo, data, hora, codigofuncionario, motivo, origem.
    Private Function Marcacoes() As List(Of String)
        Return New Dadosinseridos().Retornadadosinseridos("", 2, base)
    End Function

    ' ---------- o que fica fora do programa: o dedo ----------

    ' O dedo que os leitores simulados leem: o arquivo que FINGERPRINT_SAMPLE indica; o modelo é o SHA-256.
    Private ReadOnly dedo As String = Path.Combine(Path.GetTempPath(), "dedo" & Guid.NewGuid().ToString("N"))

    Private Function ModeloDoDedo(leitor As Integer, amostra As Byte()) As String
        Dim modelo = SHA256.Create().ComputeHash(amostra)
        Dim hexa = BitConverter.ToString(modelo).Replace("-", "")
        limpezas.Add(Sub() File.Delete(dedo))
        Select Case leitor
            Case 1 : Return hexa
            Case 2 : Return "<?xml version=""1.0"" encoding=""UTF-8""?><Fid><Bytes>" & Convert.ToBase64String(modelo) & "</Bytes><Format>1769473</Format><Version>1.0.0</Version></Fid>"
            Case Else : Return "SUNSU" & hexa
        End Select
    End Function

    ' ---------- digital, com cada um dos três leitores (opção 02) ----------

    <Theory>
    <InlineData(1, "Funcionário Não Localizado")>
    <InlineData(2, "NÃO LOCALIZADO!")>
    <InlineData(3, "NÃO LOCALIZADO!")>
    Public Sub Digital_IdentificaOFuncionarioEMarcaEDigitalDesconhecidaERecusada(leitor As Integer, recusa As String)
        Funcionario(7, "ANA LIMA", "1234", ModeloDoDedo(leitor, {7, 7, 7}))
        Configuracoes.Gravar_opcaoint_padrao("02", leitor, App_Path)
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", dedo)
        Abrir()
        File.WriteAllBytes(dedo, {7, 7, 7})
        Assert.True(Espera(Function() Marcacoes().Count = 6))
        Dim marcacao = Marcacoes()
        Assert.Equal("7", marcacao(3))
        Assert.StartsWith("BIOMETRIA", marcacao(4))
        Assert.True(Espera(Function() tela.lblnome.Text = "ANA LIMA"))
        File.WriteAllBytes(dedo, {9, 9, 9})
        Assert.True(Espera(Function() tela.lblstatus.Text = recusa))
        Assert.Equal(6, Marcacoes().Count)
    End Sub

    ' Com o Nitgen (opção 02 = 1) e nenhum funcionário na base, a coleta abre pela base offline e recusa o dedo.
    <Fact>
    Public Sub Digital_NitgenSemFuncionariosAbreAColeta()
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(ConexaoClienteCNPJ, "", False))
        Configuracoes.Gravar_opcaoint_padrao("02", 1, App_Path)
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", dedo)
        limpezas.Add(Sub() File.Delete(dedo))
        Abrir()
        Assert.True(tela.Visible)
        File.WriteAllBytes(dedo, {9, 9, 9})
        Assert.True(Espera(Function() tela.lblstatus.Text = "Funcionário Não Localizado"))
    End Sub

    ' ---------- crachá digitado ou lido (opções 03 e 04) ----------

    <Fact>
    Public Sub Cracha_CodigoComEnterMarcaOPontoECodigoDesconhecidoERecusado()
        Funcionario(7, "ANA LIMA", "1234")
        Configuracoes.Gravar_opcao_padrao("03", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("04", True, App_Path)
        Abrir()
        Assert.True(tela.framecodigodebarras.Visible)
        Assert.Equal("*"c, tela.txtcodigodebarras.PasswordChar)
        Digitar("999")
        Assert.Equal("Código de Barras Não Localizado!", tela.lblstatus.Text)
        Assert.Empty(Marcacoes())
        Digitar("1234")
        Assert.Equal("Ponto Marcado!", tela.lblstatus.Text)
        Dim marcacao = Marcacoes()
        Assert.Equal({Format(Now, "dd/MM/yyyy"), "7", "1"}, {marcacao(1), marcacao(3), marcacao(5)})
        Assert.StartsWith("CÓDIGO DE BARRAS|IP=", marcacao(4))
    End Sub

    ' ---------- cartão de proximidade numa porta serial (opção 138, porta na opção 112) ----------

    <Fact>
    Public Sub Proximidade_PortaQueNaoAbreEAvisadaNaTela()
        Dim porta = Path.Combine(Path.GetTempPath(), "semporta" & Guid.NewGuid().ToString("N"))
        Configuracoes.Gravar_opcao_padrao("138", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("112", porta, App_Path)
        Abrir()
        Assert.True(tela.chkproximidade.Checked)
        Assert.True(Espera(Function() tela.lblstatus.Text = "ERRO SENSOR PROXIMIDADE"))
        Assert.Equal("Não Foi Possível Abrir a Porta de Comunicação! Porta Configurada: " & porta, Principal.StatusServidor.Text)
    End Sub

    <Fact>
    Public Sub Proximidade_CartaoLidoNaPortaSerialMarcaOPonto()
        ' A porta é um par pty do socat (com ptymodem.so no LD_PRELOAD): o leitor escreve os três bytes do cartão.
        Dim leitor = Path.Combine(Path.GetTempPath(), "leitor" & Guid.NewGuid().ToString("N"))
        Dim socat = Process.Start("socat", "pty,raw,echo=0,link=" & leitor & "A pty,raw,echo=0,link=" & leitor & "B")
        limpezas.Add(Sub() socat.Kill())
        Assert.True(Espera(Function() File.Exists(leitor & "B")))
        ' 01 2A 03 é o código 012A03 (76291), o mesmo que a ficha do funcionário grava
        Funcionario(8, "RUI COSTA", "76291")
        Configuracoes.Gravar_opcao_padrao("138", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("112", leitor & "A", App_Path)
        Abrir()
        Threading.Thread.Sleep(1000)
        Using cartao = File.OpenWrite(leitor & "B")
            cartao.Write({&H1, &H2A, &H3}, 0, 3)
        End Using
        Assert.True(Espera(Function() Marcacoes().Count = 6))
        Assert.Equal("8", Marcacoes()(3))
        Assert.StartsWith("CARTÃO DE PROXIMIDADE", Marcacoes()(4))
    End Sub

    ' ---------- a marcação e suas regras ----------

    <Fact>
    Public Sub Marcacao_IntervaloMinimoEntreMarcacoesDaOpcao10()
        Funcionario(7, "ANA LIMA", "1234")
        If Now.Second > 55 Then Threading.Thread.Sleep(6000)
        Abrir()
        Digitar("1234")
        Assert.Equal(6, Marcacoes().Count)
        ' 0 (em branco): só recusa outra marcação no mesmo minuto
        Digitar("1234")
        Assert.Equal("Ponto Já Marcado!", tela.lblstatus.Text)
        ' acima de 1: os minutos que faltam desde a última marcação
        Configuracoes.Gravar_opcaoint_padrao("10", 5, App_Path)
        Digitar("1234")
        Assert.Matches("^Ponto Já Marcado! Aguarde [45] minutos$", tela.lblstatus.Text)
        ' acima de 60: a hora que falta conta nos minutos
        Configuracoes.Gravar_opcaoint_padrao("10", 61, App_Path)
        Digitar("1234")
        Assert.Matches("^Ponto Já Marcado! Aguarde 6[01] minutos$", tela.lblstatus.Text)
        ' 1: não verifica
        Configuracoes.Gravar_opcaoint_padrao("10", 1, App_Path)
        Digitar("1234")
        Assert.Equal(12, Marcacoes().Count)
    End Sub

    <Fact>
    Public Sub Marcacao_SetorForaDaListaEFuncionarioInativadoSaoRecusados()
        Funcionario(7, "ANA LIMA", "1234", setor:="VENDAS")
        Funcionario(8, "BRUNO COSTA", "5678", ModeloDoDedo(1, {8, 8}), setor:="PRODUCAO")
        Funcionario(9, "CAIO REIS", "9012", setor:="PRODUCAO 2")
        ' a lista de setores permitidos (setores.dat), gravada pela função do programa
        Dim setores = App_Path() & "/setores.dat"
        Dim pastasetores = Path.GetDirectoryName(setores)
        If Not Directory.Exists(pastasetores) Then
            Directory.CreateDirectory(pastasetores)
            limpezas.Add(Sub() Directory.Delete(pastasetores, True))
        End If
        limpezas.Add(Sub() File.Delete(setores))
        Dim lista As New ListView
        lista.Items.Add("PRODUCAO")
        salvarlistasetores(lista)
        Configuracoes.Gravar_opcao_padrao("154", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("03", True, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("02", 1, App_Path)
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", dedo)
        Abrir()
        Digitar("1234")
        Assert.Equal("Setor NÃO PERMITIDO!(VENDAS)", tela.lblstatus.Text)
        Digitar("9012")
        Assert.Equal("Setor NÃO PERMITIDO!(PRODUCAO 2)", tela.lblstatus.Text)
        ' inativado com a coleta aberta: a leitura Nitgen relê o cadastro
        Executa(base, "UPDATE funcionarios SET ativo = 0 WHERE codigo = @p0", 8)
        File.WriteAllBytes(dedo, {8, 8})
        Assert.True(Espera(Function() tela.lblstatus.Text = "Cadastro INATIVADO!(8)"))
        Assert.Empty(Marcacoes())
        ' com a confirmação da opção 51 também não marcam
        Configuracoes.Gravar_opcao_padrao("51", True, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("03", 1, App_Path)
        Digitar("1234")
        Assert.Equal("Setor NÃO PERMITIDO!(VENDAS)", tela.lblstatus.Text)
        Assert.True(Espera(Function() tela.lblstatus.Text = "Cadastro INATIVADO!(8)"))
        Espera(Function() False, 2)
        Assert.Empty(Marcacoes())
    End Sub

    <Fact>
    Public Sub Marcacao_ConfirmacaoDaOpcao51GravaNoFimDaContagemECancelarNaoGrava()
        Funcionario(7, "ANA LIMA", "1234")
        Funcionario(8, "BRUNO COSTA", "5678")
        Configuracoes.Gravar_opcao_padrao("51", True, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("03", 1, App_Path)
        Abrir()
        Digitar("1234")
        Assert.Equal("CLIQUE PARA CANCELAR (01)", tela.cmdcancela.Text)
        Assert.Empty(Marcacoes())
        Assert.True(Espera(Function() Marcacoes().Count = 6, 10))
        Assert.Equal({Format(Now, "dd/MM/yyyy"), "7"}, {Marcacoes()(1), Marcacoes()(3)})
        Digitar("5678")
        Assert.True(tela.cmdcancela.Visible)
        tela.cmdcancela.PerformClick()
        Assert.Equal("Aguardando Identificação...", tela.lblstatus.Text)
        Espera(Function() False, 2)
        Assert.Equal(6, Marcacoes().Count)
    End Sub

    <Fact>
    Public Sub HoraDoServidor_SemAPaginaDeHoraAColetaAbreOfflineEMarcaComAHoraLocal()
        Funcionario(7, "ANA LIMA", "1234")
        Funcionario(8, "BRUNO COSTA", "5678")
        ' a base offline do CNPJ, como o login a cria; a primeira abertura a enche com os funcionários
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(ConexaoClienteCNPJ, "", False))
        Abrir().Close()
        Configuracoes.Gravar_opcao_padrao("11", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("129", "UTC -3  (Brasilia)", App_Path)
        Abrir()
        Assert.Equal("MODO OFFLINE ATIVO", tela.LblIP.Text)
        Digitar("1234")
        Dim marcacao = Marcacoes()
        Assert.Equal("7", marcacao(3))
        Assert.InRange(CDate(marcacao(1) & " " & marcacao(2)), Now.AddMinutes(-1), Now)
        ' um fuso de outra versão nas posições 5 e 6 da opção 129: avisa e fica online com a hora local
        tela.Close()
        Configuracoes.Gravar_opcaotexto_padrao("129", "GMT", App_Path)
        Abrir()
        Assert.Equal("Conflito de Configuração de Versões - UTC. Restaure configurações padrões de fábrica.", tela.lblstatus.Text)
        Assert.NotEqual("MODO OFFLINE ATIVO", tela.LblIP.Text)
        Digitar("5678")
        Assert.Equal(12, Marcacoes().Count)
    End Sub

    ' ---------- o que segue a marcação ----------

    <Fact>
    Public Sub AposMarcar_ComprovanteAssinadoPorEmailImpressoraESom()
        Funcionario(7, "ANA LIMA", "1234", email:="ana@empresa.example")
        ' um funcionário cuja empresa não existe mais
        Funcionario(8, "BRUNO COSTA", "5678", email:="bruno@empresa.example")
        Executa(base, "UPDATE funcionarios SET codempresa = '9' WHERE codigo = 8")
        Dim caixa = ServidorSmtp(limpezas)
        Dim chave = CertificadoDaEmpresa(limpezas)
        Dim som = Path.Combine(Path.GetTempPath(), "semsom" & Guid.NewGuid().ToString("N") & ".wav")
        Dim novos = NovosPdfs()
        limpezas.Add(Sub() Array.ForEach(novos(), AddressOf File.Delete))
        Configuracoes.Gravar_opcao_padrao("28", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("22", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("23", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("02", som, App_Path)
        Abrir()
        Digitar("1234")
        Assert.Contains("Arquivo de Som Não Encontrado : " & som, status)
        Assert.Contains("E-mail de Confirmação enviado com sucesso! (ana@empresa.example)", status)
        Dim mensagem = Mensagens(caixa).Single()
        Assert.Contains("To: ana@empresa.example", mensagem.Item1)
        Assert.Contains("Subject: (ANA LIMA) - PONTO REGISTRADO", mensagem.Item1)
        ' o comprovante e, colados a ele, os 100 primeiros caracteres da assinatura com a chave da empresa
        Dim comprovante = mensagem.Item2.Substring(0, mensagem.Item2.LastIndexOf("0x"))
        Assert.Contains("NSR: 000000001", comprovante)
        Dim assinatura = chave.SignHash(New SHA1Managed().ComputeHash(Text.Encoding.Unicode.GetBytes(comprovante)), CryptoConfig.MapNameToOID("SHA1"))
        Assert.Equal(Left("0x" & String.Concat(assinatura.Select(Function(b) b.ToString())), 100), mensagem.Item2.Substring(comprovante.Length))
        ' impresso na impressora padrão (CUPS com cups-pdf, que grava em ~/PDF)
        Assert.True(Espera(Function() novos().Any(), 30))
        ' o comprovante dele também é feito e enviado
        Digitar("5678")
        Assert.Contains("FUNCIONARIO: BRUNO COSTA", Mensagens(caixa).Single(Function(m) m.Item1.Contains("bruno@")).Item2)
    End Sub

    <Fact>
    Public Sub Atraso_AvisoNaTelaEEmailParaAEmpresaOuEscalaNaoSelecionada()
        Funcionario(7, "ANA LIMA", "1234", cargahoraria:="1")
        Funcionario(8, "BRUNO COSTA", "5678")
        ' a escala do mês dá hoje o horário 0001, de entrada às 00:00
        Executa(base, "INSERT INTO horarios (codigo, CH, cor, entrada01, saida01, entrada02, saida02) VALUES (1, '0001', '', '00:00', '12:00', '13:00', '23:59')")
        Executa(base, $"INSERT INTO cargapormes (d{Now.Day:00}, mes, ano, cargahoraria, codigogerado) VALUES ('0001', @p0, @p1, 1, '1')", Now.Month, Now.Year)
        Executa(base, "UPDATE empresas SET email = @p0 WHERE codigo = 1", "rh@empresa.example")
        Dim caixa = ServidorSmtp(limpezas)
        Configuracoes.Gravar_opcao_padrao("162", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("97", "0", App_Path)
        Configuracoes.Gravar_opcao_padrao("209", True, App_Path)
        Abrir()
        Digitar("1234")
        Assert.Equal("Você está atrasado(a)!", tela.LblMensagemAtraso.Text)
        Dim mensagem = Mensagens(caixa).Single()
        Assert.Contains("To: rh@empresa.example", mensagem.Item1)
        Assert.Contains("Subject: FUNCIONARIO ATRASADO (7) ANA LIMA", mensagem.Item1)
        Assert.Contains("AVISO DE FUNCIONÁRIO ATRASADO", mensagem.Item2)
        Digitar("5678")
        Assert.Equal("Carga Horária(Escala) não selecionada!", tela.LblMensagemAtraso.Text)
    End Sub

    <Fact>
    Public Sub Offline_APrimeiraAberturaJaEncontraOCracha()
        Funcionario(7, "ANA LIMA", "1234")
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(ConexaoClienteCNPJ, "", False))
        Configuracoes.Gravar_opcao_padrao("11", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("129", "UTC -3  (Brasilia)", App_Path)
        Abrir()
        Assert.Equal("MODO OFFLINE ATIVO", tela.LblIP.Text)
        Digitar("1234")
        Assert.Equal("Ponto Marcado!", tela.lblstatus.Text)
        Assert.Equal("7", Marcacoes()(3))
    End Sub

    ' ---------- marcações offline ----------

    <Fact>
    Public Sub Offline_MarcacaoGuardadaSemOBancoSobeNaAberturaSeguinteEDuplicadaEDescartada()
        Funcionario(7, "ANA LIMA", "1234")
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(ConexaoClienteCNPJ, "", False))
        ' uma marcação guardada offline que outra estação já subiu
        Dim offline As New CarbonOffline.DadosInseridosOffline
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, "10/03/2025", "08:00", 1, "7", "OUTRA ESTACAO", 1, 2, base))
        Assert.True(offline.GravarPontoInseridoOffline("10/03/2025", "08:00", 1, "7", "OFFLINE - Local: X", 1, ConexaoClienteCNPJ))
        Abrir()
        Assert.True(Espera(Function() offline.RetornadadosinseridosOFFLINE(ConexaoClienteCNPJ, "").Count = 0))
        Assert.Equal(6, Marcacoes().Count)
        ' o banco fica fora do ar com a coleta aberta
        ConexaoClienteCrypt = "server=banco-fora-do-ar.invalid;user id=carbon;password=carbon;database=carbon"
        Digitar("1234")
        Assert.Contains(status, Function(t) t.StartsWith("Ponto OFFLINE Marcado! Cód:7"))
        Assert.Equal({"7", "1"}, offline.RetornadadosinseridosOFFLINE(ConexaoClienteCNPJ, "").Where(Function(c, i) i = 3 OrElse i = 5))
        ' volta: a abertura seguinte sobe a marcação; a sincronização diária com hora inválida é avisada
        tela.Close()
        ConexaoClienteCrypt = base
        Configuracoes.Gravar_opcao_padrao("208", True, App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("132", "25:99", App_Path)
        Abrir()
        Assert.Contains("Horário de Sincronização inválido:25:99:00", status)
        Assert.True(Espera(Function() tela.Lblpressioneesc.Text = "Marcações OFFLINE INCLUÍDAS com sucesso! Total: 01"))
        Assert.Empty(offline.RetornadadosinseridosOFFLINE(ConexaoClienteCNPJ, ""))
        Dim gravadas = Marcacoes()
        Assert.Equal(12, gravadas.Count)
        Assert.Equal({"7", "OFFLINE - Local: " & Dns.GetHostName()}, {gravadas(9), gravadas(10)})
    End Sub

    ' O servidor responde mas recusa gravar, duas vezes: a marcação guardada offline é a da leitura, com a data.
    <Fact>
    Public Sub Offline_GravacaoRecusadaNoServidorGuardaALeituraDoDia()
        Funcionario(7, "ANA LIMA", "1234")
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(ConexaoClienteCNPJ, "", False))
        If Now.Second > 55 Then Threading.Thread.Sleep(6000)
        Abrir()
        Executa(base, "ALTER TABLE inseridos ADD recusa INT NOT NULL")
        Digitar("1234")
        Assert.Contains(status, Function(t) t.StartsWith("Ponto Marcado! Cód:7 " & Format(Now, "dd/MM/yyyy")))
        Assert.Equal({Format(Now, "dd/MM/yyyy"), "7"}, New CarbonOffline.DadosInseridosOffline().RetornadadosinseridosOFFLINE(ConexaoClienteCNPJ, "").Where(Function(c, i) i = 1 OrElse i = 3))
        Digitar("1234")
        Assert.Equal("Ponto Já Marcado!", tela.lblstatus.Text)
    End Sub

    ' ---------- bandeja, sair e detectar sensor ----------

    <Fact>
    Public Sub Bandeja_EscEscondeIconeMostraSairFechaEDetectarSensorAbreOPainel()
        Abrir()
        Dispara(tela, "KeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(tela.Visible)
        Assert.True(tela.NotifyIcon1.Visible)
        GetType(NotifyIcon).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tela.NotifyIcon1, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.True(tela.Visible)
        Assert.False(tela.modooculto)
        tela.cmdsair.PerformClick()
        Assert.True(tela.IsDisposed)
        Abrir()
        Assert.True(tela.CmdDetectaSensor.Visible)
        tela.CmdDetectaSensor.PerformClick()
        Assert.True(tela.IsDisposed)
        Assert.True(Application.OpenForms.OfType(Of FrmMensagens)().Single().FrameSensor.Visible)
    End Sub

    ' No modo coleta, Sair respondido Não deixa a coleta aberta e lendo, com qualquer leitor.
    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub ModoColeta_SairRespondidoNaoContinuaAColeta(leitor As Integer)
        Funcionario(7, "ANA LIMA", "1234", ModeloDoDedo(leitor, {7, 7, 7}))
        Configuracoes.Gravar_opcaoint_padrao("02", leitor, App_Path)
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", dedo)
        coletaauto = True
        limpezas.Add(Sub() coletaauto = False)
        Abrir()
        Using m As New Modais(DialogResult.No)
            tela.cmdsair.PerformClick()
            Assert.Single(m.Textos)
        End Using
        Assert.False(tela.IsDisposed)
        File.WriteAllBytes(dedo, {7, 7, 7})
        Assert.True(Espera(Function() Marcacoes().Count = 6))
    End Sub

End Class
