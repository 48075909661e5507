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
''' O que os testes têm em comum: a janela principal e o usuário diante dela (cliques, espera, escolha de
''' arquivo), o que fica fora do programa (base, servidor SMTP, certificado, impressora PDF) e a arrumação
''' da pasta do programa no fim. O que um apoio deixa para desfazer vai para a lista limpezas do teste.
''' </summary>
Public Module Apoio

    Sub New()
        ' O diálogo de arquivo do Mono abre na Área de Trabalho e, onde ela não existe (numa máquina nova), para
        ' numa mensagem de pasta inexistente.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify))
    End Sub

    Public ReadOnly Property Principal As FrmTelaPrincipal
        Get
            Return Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal
        End Get
    End Property

    ''' <summary>Fecha as janelas abertas, a principal por último.</summary>
    Public Sub FechaJanelas()
        For Each janela In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Principal).ToList()
            janela.Close()
        Next
        Principal.Close()
    End Sub

    ''' <summary>
    ''' Guarda o config.ini e os arquivos da pasta do programa (a dos testes; sem MONO_IOMAP, como o programa
    ''' roda, um "\" no meio de um caminho fica no nome do arquivo). A ação devolvida põe o config.ini de volta,
    ''' apaga os arquivos novos que passam no filtro e esvazia o pool de conexões (cada teste tem a sua base; as
    ''' conexões guardadas esgotariam o servidor).
    ''' </summary>
    Public Function GuardaPasta(Optional filtro As Func(Of String, Boolean) = Nothing) As Action
        Dim config As String = App_Path() & "config.ini"
        Dim antes As Byte() = If(File.Exists(config), File.ReadAllBytes(config), Nothing)
        Dim pasta As String = Path.GetDirectoryName(config)
        Dim existiam As String() = Directory.GetFiles(pasta, "*", SearchOption.AllDirectories)
        Return Sub()
                   If antes Is Nothing Then File.Delete(config) Else File.WriteAllBytes(config, antes)
                   For Each arquivo In Directory.GetFiles(pasta, "*", SearchOption.AllDirectories).Except(existiam).Where(If(filtro, Function(a) True))
                       File.Delete(arquivo)
                   Next
                   MySqlConnection.ClearAllPools()
               End Sub
    End Function

    ''' <summary>Espera a condição por até tantos segundos, com a fila de mensagens andando.</summary>
    Public Function Espera(condicao As Func(Of Boolean), Optional segundos As Integer = 15) As Boolean
        Dim limite = Now.AddSeconds(segundos)
        Do
            Application.DoEvents()
            If condicao() Then Return True
            Threading.Thread.Sleep(20)
        Loop While Now < limite
        Return False
    End Function

    ''' <summary>O que o usuário faz ao controle: On&lt;evento&gt; dele.</summary>
    Public Sub Dispara(controle As Control, evento As String, Optional args As EventArgs = Nothing)
        controle.GetType().GetMethod("On" & evento, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(args, EventArgs.Empty).GetType()}, Nothing).Invoke(controle, {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Um clique (ou dois) do mouse no controle.</summary>
    Public Sub Clica(controle As Control, Optional duplo As Boolean = False)
        Dispara(controle, If(duplo, "DoubleClick", "Click"))
    End Sub

    ''' <summary>Clica no dia como o usuário: no meio da célula do dia na grade do calendário.</summary>
    Public Sub ClicaDia(calendario As Pabo.Calendar.MonthCalendar, dia As Date)
        calendario.SelectDate(dia)
        Dim celula = DirectCast(calendario.GetType().GetMethod("AreaCelula", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(calendario, {Array.IndexOf(calendario.Dates, dia.Date)}), Drawing.Rectangle)
        Dispara(calendario, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, celula.X + celula.Width \ 2, celula.Y + celula.Height \ 2, 0))
    End Sub

    ''' <summary>Responde à janela de escolha de imagem quando ela abrir: escolhe o arquivo, ou cancela com Nothing.</summary>
    Public Sub EscolheArquivo(arquivo As String)
        Dim relogio As New Timer With {.Interval = 100}
        Dim aberta As Date = Nothing
        AddHandler relogio.Tick,
            Sub()
                Dim dialogo = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Text = "Selecione o Arquivo de Imagem")
                If dialogo Is Nothing Then Exit Sub
                ' O diálogo do Mono faz as miniaturas das imagens da pasta numa thread, e fechar antes de ela
                ' acabar trava os dois (a pasta do programa guarda as fotos): responde um segundo depois, como alguém.
                If aberta = Nothing Then aberta = Now
                If Now < aberta.AddSeconds(1) Then Exit Sub
                relogio.Stop()
                If arquivo Is Nothing Then
                    dialogo.Close()
                    Exit Sub
                End If
                dialogo.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = arquivo
                dialogo.AcceptButton.PerformClick()
            End Sub
        relogio.Start()
    End Sub

    ''' <summary>
    ''' Um objeto com cada campo preenchido: os de texto com o próprio nome, os Boolean True, os Integer 2, as
    ''' datas 05/03/2024 e o codigo 1, de modo que uma coluna fora de ordem aparece no lugar errado da lista lida.
    ''' </summary>
    Public Function Preenchido(Of T As New)() As T
        Dim obj As New T
        For Each campo As FieldInfo In GetType(T).GetFields()
            If campo.FieldType Is GetType(String) Then campo.SetValue(obj, campo.Name)
            If campo.FieldType Is GetType(Boolean) Then campo.SetValue(obj, True)
            If campo.FieldType Is GetType(Integer) Then campo.SetValue(obj, 2)
            If campo.FieldType Is GetType(Date) Then campo.SetValue(obj, New Date(2024, 3, 5))
        Next
        GetType(T).GetField("codigo")?.SetValue(obj, 1)
        Return obj
    End Function

    Public Function Campos(texto As String) As List(Of String)
        Return texto.Split(" "c).ToList()
    End Function

    ''' <summary>Um comando na base, com os valores em @p0, @p1...</summary>
    Public Sub Executa(base As String, sql As String, ParamArray valores() As Object)
        Using conexao As New MySqlConnection(base), comando As New MySqlCommand(sql, conexao)
            For i = 0 To valores.Length - 1
                comando.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            conexao.Open()
            comando.ExecuteNonQuery()
        End Using
    End Sub

    Public Function PortaLivre() As Integer
        Dim ouvinte As New TcpListener(IPAddress.Loopback, 0)
        ouvinte.Start()
        Dim porta = CType(ouvinte.LocalEndpoint, IPEndPoint).Port
        ouvinte.Stop()
        Return porta
    End Function

    ''' <summary>
    ''' Um servidor SMTP local (python3 -m aiosmtpd, do pacote python3-aiosmtpd) na porta dada ou numa livre, que
    ''' guarda cada mensagem num Maildir: devolve a pasta dele. Com opcoes, as opções 08 a 11 apontam para ele, a
    ''' senha gravada como a tela de configurações a grava.
    ''' </summary>
    Public Function ServidorSmtp(limpezas As List(Of Action), Optional porta As Integer = 0, Optional opcoes As Boolean = True) As String
        Dim caixa = Path.Combine(Path.GetTempPath(), "caixa" & Guid.NewGuid().ToString("N"))
        If porta = 0 Then porta = PortaLivre()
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
        If opcoes Then
            Configuracoes.Gravar_opcaotexto_padrao("08", "127.0.0.1", App_Path)
            Configuracoes.Gravar_opcaotexto_padrao("09", "ponto@empresa.example", App_Path)
            Configuracoes.Gravar_opcaotexto_padrao("10", CStr(porta), App_Path)
            Configuracoes.Gravar_opcaotexto_padrao("11", Criptografia.Crypto.Encrypt("segredo", "CHAVE_CRIPTOGRAFIA"), App_Path)
        End If
        Return caixa
    End Function

    ''' <summary>Cada mensagem que o servidor SMTP recebeu: o cabeçalho e o corpo (já decodificado quando veio em base64).</summary>
    Public Function Mensagens(caixa As String) As List(Of Tuple(Of String, String))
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

    ''' <summary>
    ''' O certificado da empresa no repositório X509 do usuário (My), autoassinado, com o CNPJ no assunto; devolve
    ''' o par de chaves. Sob o Mono a chave privada de um certificado do repositório fica no contêiner de chaves
    ''' cujo nome é o hash do certificado; Mono.Security (do mono-complete) monta o certificado.
    ''' </summary>
    Public Function CertificadoDaEmpresa(limpezas As List(Of Action), Optional cnpj As String = "11222333000181") As RSACryptoServiceProvider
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
        Dim desfaz As Action = Sub()
                                   repositorio.Remove(certificado)
                                   repositorio.Close()
                                   chave.PersistKeyInCsp = False
                                   chave.Clear()
                               End Sub
        ' O Mono 6.8 devolve a chave privada pelo BoringSSL, que perde algumas chaves (cerca de uma em sessenta): o
        ' certificado volta sem ela, como se não houvesse. Com uma dessas, outro par.
        Dim lido As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        lido.Open(OpenFlags.ReadOnly)
        Dim comchave As Boolean = lido.Certificates.Find(X509FindType.FindByThumbprint, certificado.Thumbprint, False)(0).PrivateKey IsNot Nothing
        lido.Close()
        If Not comchave Then
            desfaz()
            Return CertificadoDaEmpresa(limpezas, cnpj)
        End If
        limpezas.Add(desfaz)
        Return par
    End Function

    ''' <summary>Os PDFs que a impressora padrão (CUPS com cups-pdf) grava em ~/PDF: a função devolvida lista os chegados depois desta chamada.</summary>
    Public Function NovosPdfs() As Func(Of String())
        Dim pasta As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim antes As String() = If(Directory.Exists(pasta), Directory.GetFiles(pasta), {})
        Return Function() If(Directory.Exists(pasta), Directory.GetFiles(pasta, "*.pdf").Except(antes).ToArray(), {})
    End Function

End Module
