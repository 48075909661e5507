Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms
Imports MySqlConnector
Imports zalratec

''' <summary>
''' A coleta de ponto (RecepcaoBiometrica) aberta pelo menu da tela principal, sobre uma base nova com a
''' sessão de Sessao. Cada teste grava as opções de config.ini de que precisa; o config.ini e os arquivos
''' que a coleta deixa em App_Path voltam a ser o que eram no fim.
''' </summary>
Public Class ColetaDePontoTests
    Implements IDisposable

    Private ReadOnly base As String = Sessao.Entrar()
    Private ReadOnly configuracao As String = App_Path() & "config.ini"
    Private ReadOnly configuracaoanterior As Byte() = If(File.Exists(configuracao), File.ReadAllBytes(configuracao), Nothing)
    Private ReadOnly pasta As String = Path.GetDirectoryName(App_Path() & "x")
    Private ReadOnly existiam As String() = Directory.GetFiles(pasta)
    Private ReadOnly status As New List(Of String)
    Private ReadOnly limpezas As New List(Of Action)
    Private tela As RecepcaoBiometrica

    Private Shared ReadOnly Property Principal As FrmTelaPrincipal
        Get
            Return Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal
        End Get
    End Property

    ' Cada teste parte das opções padrão (sem config.ini).
    Public Sub New()
        File.Delete(configuracao)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", Nothing)
        Try
            If tela IsNot Nothing AndAlso Not tela.IsDisposed Then tela.Close()
            For Each janela In Application.OpenForms.OfType(Of FrmMensagens)().ToList()
                janela.Close()
            Next
            Principal.Close()
        Finally
            For Each limpeza In limpezas
                limpeza()
            Next
            ModoOffline = False
            ConexaoClienteCrypt = base
            If configuracaoanterior Is Nothing Then File.Delete(configuracao) Else File.WriteAllBytes(configuracao, configuracaoanterior)
            For Each arquivo In Directory.GetFiles(pasta).Except(existiam).Where(Function(a) a.StartsWith(App_Path()) AndAlso a <> configuracao)
                File.Delete(arquivo)
            Next
            MySqlConnection.ClearAllPools()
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
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tela.txtcodigodebarras, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Private Shared Function Espera(condicao As Func(Of Boolean), Optional segundos As Integer = 15) As Boolean
        Dim limite = Now.AddSeconds(segundos)
        Do
            Application.DoEvents()
            If condicao() Then Return True
            Threading.Thread.Sleep(50)
        Loop While Now < limite
        Return False
    End Function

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

    Private Sub Executa(sql As String, ParamArray valores() As Object)
        Using conexao As New MySqlConnection(base), comando As New MySqlCommand(sql, conexao)
            For i = 0 To valores.Length - 1
                comando.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            conexao.Open()
            comando.ExecuteNonQuery()
        End Using
    End Sub

    ' ---------- o que fica fora do programa: dedo, porta serial, servidor SMTP, certificado ----------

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

    Private Shared Function PortaLivre() As Integer
        Dim ouvinte As New TcpListener(IPAddress.Loopback, 0)
        ouvinte.Start()
        Dim porta = CType(ouvinte.LocalEndpoint, IPEndPoint).Port
        ouvinte.Stop()
        Return porta
    End Function

    ' Um servidor SMTP local (aiosmtpd, do pacote python3-aiosmtpd) que guarda cada mensagem num Maildir.
    Private Function ServidorSmtp() As String
        Dim caixa = Path.Combine(Path.GetTempPath(), "caixa" & Guid.NewGuid().ToString("N"))
        Dim porta = PortaLivre()
        Dim servidor = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m aiosmtpd -n -l 127.0.0.1:{porta} -c aiosmtpd.handlers.Mailbox {caixa}") With {.UseShellExecute = False})
        limpezas.Add(Sub()
                         servidor.Kill()
                         servidor.WaitForExit()
                         If Directory.Exists(caixa) Then Directory.Delete(caixa, True)
                     End Sub)
        Assert.True(Espera(Function()
                               Try
                                   Using cliente As New TcpClient("127.0.0.1", porta)
                                       Return True
                                   End Using
                               Catch ex As SocketException
                                   Return False
                               End Try
                           End Function, 10))
        Configuracoes.Gravar_opcaotexto_padrao("08", "127.0.0.1", App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("09", "ponto@empresa.example", App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("10", CStr(porta), App_Path)
        ' como a tela de configurações grava a senha
        Configuracoes.Gravar_opcaotexto_padrao("11", Criptografia.Crypto.Encrypt("segredo", "CHAVE_CRIPTOGRAFIA"), App_Path)
        Return caixa
    End Function

    ' Cada mensagem recebida: o cabeçalho e o corpo (já decodificado quando veio em base64).
    Private Shared Function Mensagens(caixa As String) As List(Of Tuple(Of String, String))
        Dim lidas As New List(Of Tuple(Of String, String))
        If Not Directory.Exists(caixa) Then Return lidas
        For Each arquivo In Directory.GetFiles(caixa, "*", SearchOption.AllDirectories)
            Dim partes = File.ReadAllText(arquivo).Split({vbLf & vbLf}, 2, StringSplitOptions.None)
            Dim corpo = partes(1)
            If partes(0).Contains("Content-Transfer-Encoding: base64") Then corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(corpo))
            lidas.Add(Tuple.Create(partes(0), corpo))
        Next
        Return lidas
    End Function

    ' O certificado da empresa no repositório X509 do usuário (My), autoassinado, com o CNPJ no assunto.
    ' Sob o Mono a chave privada de um certificado do repositório fica no contêiner de chaves cujo nome é
    ' o hash do certificado; Mono.Security (do mono-complete) monta o certificado.
    Private Function CertificadoDaEmpresa(cnpj As String) As RSACryptoServiceProvider
        Dim monoseguranca = Assembly.Load("Mono.Security, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756")
        Dim par As New RSACryptoServiceProvider(1024)
        Dim construtor As Object = Activator.CreateInstance(monoseguranca.GetType("Mono.Security.X509.X509CertificateBuilder"), CByte(3))
        construtor.SerialNumber = Guid.NewGuid().ToByteArray()
        construtor.IssuerName = "CN=EMPRESA TESTE LTDA:" & cnpj
        construtor.SubjectName = "CN=EMPRESA TESTE LTDA:" & cnpj
        construtor.NotBefore = Now.AddDays(-1)
        construtor.NotAfter = Now.AddDays(1)
        construtor.SubjectPublicKey = par
        construtor.Hash = "SHA1"
        Dim bruto As Byte() = construtor.Sign(par)
        Dim certificadomono As Object = Activator.CreateInstance(monoseguranca.GetType("Mono.Security.X509.X509Certificate"), bruto)
        Dim chave As New RSACryptoServiceProvider(New CspParameters With {.KeyContainerName = BitConverter.ToString(certificadomono.Hash).Replace("-", "")})
        chave.ImportParameters(par.ExportParameters(True))
        chave.PersistKeyInCsp = True
        Dim certificado As New X509Certificate2(bruto)
        Dim repositorio As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        repositorio.Open(OpenFlags.ReadWrite)
        repositorio.Add(certificado)
        limpezas.Add(Sub()
                         repositorio.Remove(certificado)
                         repositorio.Close()
                         chave.PersistKeyInCsp = False
                         chave.Clear()
                     End Sub)
        Return par
    End Function

    ' ---------- 64: digital, com cada um dos três leitores (opção 02) ----------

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

    ' ---------- 65: crachá digitado ou lido (opções 03 e 04) ----------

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

    ' ---------- 66: cartão de proximidade numa porta serial (opção 138, porta na opção 112) ----------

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
        Funcionario(8, "RUI COSTA", "4771")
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

    ' ---------- 67: a marcação e suas regras ----------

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
        ' 1: não verifica
        Configuracoes.Gravar_opcaoint_padrao("10", 1, App_Path)
        Digitar("1234")
        Assert.Equal(12, Marcacoes().Count)
    End Sub

    <Fact>
    Public Sub Marcacao_SetorForaDaListaEFuncionarioInativadoSaoRecusados()
        Funcionario(7, "ANA LIMA", "1234", setor:="VENDAS")
        Funcionario(8, "BRUNO COSTA", "5678", ModeloDoDedo(1, {8, 8}), setor:="PRODUCAO 2")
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
        ' inativado com a coleta aberta: a leitura Nitgen relê o cadastro
        Executa("UPDATE funcionarios SET ativo = 0 WHERE codigo = @p0", 8)
        File.WriteAllBytes(dedo, {8, 8})
        Assert.True(Espera(Function() tela.lblstatus.Text = "Cadastro INATIVADO!(8)"))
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
        Assert.Equal("7", Marcacoes()(3))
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

    ' ---------- 68: o que segue a marcação ----------

    <Fact>
    Public Sub AposMarcar_ComprovanteAssinadoPorEmailImpressoraESom()
        Funcionario(7, "ANA LIMA", "1234", email:="ana@empresa.example")
        Dim caixa = ServidorSmtp()
        Dim chave = CertificadoDaEmpresa("11222333000181")
        Dim som = Path.Combine(Path.GetTempPath(), "semsom" & Guid.NewGuid().ToString("N") & ".wav")
        Dim pdf = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim impressos = If(Directory.Exists(pdf), Directory.GetFiles(pdf), {})
        Dim novos = Function() If(Directory.Exists(pdf), Directory.GetFiles(pdf).Except(impressos).ToList(), New List(Of String))
        limpezas.Add(Sub() novos().ForEach(AddressOf File.Delete))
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
    End Sub

    <Fact>
    Public Sub Atraso_AvisoNaTelaEEmailParaAEmpresaOuEscalaNaoSelecionada()
        Funcionario(7, "ANA LIMA", "1234", cargahoraria:="1")
        Funcionario(8, "BRUNO COSTA", "5678")
        ' a escala do mês dá hoje o horário 0001, de entrada às 00:00
        Executa("INSERT INTO horarios (codigo, CH, cor, entrada01, saida01, entrada02, saida02) VALUES (1, '0001', '', '00:00', '12:00', '13:00', '23:59')")
        Executa($"INSERT INTO cargapormes (d{Now.Day:00}, mes, ano, cargahoraria, codigogerado) VALUES ('0001', @p0, @p1, 1, '1')", Now.Month, Now.Year)
        Executa("UPDATE empresas SET email = @p0 WHERE codigo = 1", "rh@empresa.example")
        Dim caixa = ServidorSmtp()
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

    ' ---------- 69: marcações offline ----------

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

    ' ---------- 70: bandeja, sair e detectar sensor ----------

    <Fact>
    Public Sub Bandeja_EscEscondeIconeMostraSairFechaEDetectarSensorAbreOPainel()
        Abrir()
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tela, {New KeyEventArgs(Keys.Escape)})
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

End Class
