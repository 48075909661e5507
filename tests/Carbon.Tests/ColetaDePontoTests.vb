Imports System.IO
Imports System.IO.Ports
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

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", Nothing)
        If tela IsNot Nothing AndAlso Not tela.IsDisposed Then tela.Close()
        For Each janela In Application.OpenForms.OfType(Of FrmMensagens)().ToList()
            janela.Close()
        Next
        Principal.Close()
        For Each limpeza In limpezas
            limpeza()
        Next
        ModoOffline = False
        ConexaoClienteCrypt = base
        If configuracaoanterior Is Nothing Then File.Delete(configuracao) Else File.WriteAllBytes(configuracao, configuracaoanterior)
        For Each arquivo In Directory.GetFiles(pasta).Except(existiam).Where(Function(a) a.StartsWith(App_Path()) AndAlso a <> configuracao)
            File.Delete(arquivo)
        Next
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

    Private Shared Function Mensagens(caixa As String) As List(Of Mail.MailMessage)
        Dim lidas As New List(Of Mail.MailMessage)
        If Not Directory.Exists(caixa) Then Return lidas
        For Each arquivo In Directory.GetFiles(caixa, "*", SearchOption.AllDirectories)
            Dim texto = File.ReadAllText(arquivo)
            Dim cabecalho = texto.Substring(0, texto.IndexOf(vbLf & vbLf))
            Dim corpo = texto.Substring(cabecalho.Length + 2)
            Dim campo = Function(nome As String) cabecalho.Split({vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith(nome & ": ")).Substring(nome.Length + 2).Trim()
            If campo("Content-Transfer-Encoding") = "base64" Then corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(corpo))
            Dim assunto = campo("Subject")
            If assunto.StartsWith("=?utf-8?B?") Then assunto = Text.Encoding.UTF8.GetString(Convert.FromBase64String(assunto.Substring(10, assunto.Length - 12)))
            lidas.Add(New Mail.MailMessage(campo("From"), campo("To"), assunto, corpo))
        Next
        Return lidas
    End Function

    ' O certificado da empresa no repositório X509 do usuário (My), autoassinado, com o CNPJ no assunto.
    ' Sob o Mono a chave privada de um certificado do repositório fica no contêiner de chaves cujo nome é
    ' o hash do certificado; Mono.Security (do mono-complete) monta o certificado.
    Private Function CertificadoDaEmpresa(cnpj As String) As RSA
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

End Class
