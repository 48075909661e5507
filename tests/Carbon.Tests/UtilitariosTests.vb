Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports MySqlConnector
Imports zalratec

''' <summary>
''' Utilitários (FrmMensagens: AFD, AEJ, base offline, restauração de código, comprovante, justificativas,
''' sensor, QR code), configurações (FrmConfiguracoes) e o controlador de alertas (AlertadePonto), abertos pelo
''' menu da tela principal sobre uma base nova com a sessão de Sessao. config.ini, os arquivos deixados em
''' App_Path, o registro e o repositório de certificados voltam a ser o que eram no fim de cada teste.
''' </summary>
Public Class UtilitariosTests
    Implements IDisposable

    Private ReadOnly base As String = Sessao.Entrar()
    Private ReadOnly configuracao As String = App_Path() & "config.ini"
    Private ReadOnly restaura As Action = GuardaPasta()
    Private ReadOnly temporaria As String = Path.Combine(Path.GetTempPath(), "utilitarios" & Guid.NewGuid().ToString("N"))
    Private ReadOnly limpezas As New List(Of Action)
    ' a pasta de dados que a tela de configurações grava no registro a cada gravação
    Private ReadOnly semchave As Boolean = Registry.CurrentUser.OpenSubKey("Software\CarbonServices") Is Nothing
    Private Const CNPJ As String = "11222333000181"

    Public Sub New()
        File.Delete(configuracao)
        Directory.CreateDirectory(temporaria)
        Principal.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", Nothing)
        Try
            FechaJanelas()
        Finally
            For Each limpeza In limpezas
                limpeza()
            Next
            If semchave Then Registry.CurrentUser.OpenSubKey("Software", True).DeleteSubKeyTree("CarbonServices", False)
            restaura()
            Directory.Delete(temporaria, True)
        End Try
    End Sub

    ' ---------- como o usuário responde às janelas ----------

    ''' <summary>
    ''' Responde, como o usuário, às janelas modais que o código abre enquanto vive: num diálogo de arquivo
    ''' digita o próximo texto da fila (vários arquivos: os caminhos entre aspas) e clica Abrir/Salvar; numa
    ''' InputBox digita o próximo texto da fila e clica OK; numa MsgBox clica Resposta. Guarda os textos.
    ''' </summary>
    Private Class Dialogos
        Implements IDisposable
        Public ReadOnly Textos As New List(Of String)
        Public Resposta As DialogResult
        Private ReadOnly digitados As Queue(Of String)
        Private WithEvents Relogio As New Timer With {.Interval = 50}
        Private Const Privado As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

        Public Sub New(resposta As DialogResult, ParamArray digitados() As String)
            Me.Resposta = resposta
            Me.digitados = New Queue(Of String)(digitados)
            Relogio.Start()
        End Sub

        Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles Relogio.Tick
            For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not janela.Modal OrElse janela.IsDisposed OrElse janela.Tag IsNot Nothing Then Continue For
                janela.Tag = "respondida"
                Dim dono As FieldInfo = Nothing
                Dim tipo As Type = janela.GetType()
                While dono Is Nothing AndAlso tipo IsNot Nothing
                    dono = tipo.GetField("owner", Privado)
                    tipo = tipo.BaseType
                End While
                Dim arquivo = TryCast(dono?.GetValue(janela), FileDialog)
                If arquivo IsNot Nothing Then
                    CType(GetType(FileDialog).GetField("fileNameComboBox", Privado).GetValue(arquivo), ComboBox).Text = digitados.Dequeue()
                    GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Privado).Invoke(arquivo, {Nothing, EventArgs.Empty})
                    Continue For
                End If
                Dim texto As FieldInfo = janela.GetType().GetField("msgbox_text", Privado)
                Dim rotulos = String.Join(" ", janela.Controls.OfType(Of Label)().Select(Function(r) r.Text))
                Textos.Add(If(texto IsNot Nothing, CStr(texto.GetValue(janela)), rotulos))
                Dim caixas = janela.Controls.OfType(Of TextBox)().ToList()
                If caixas.Count > 0 Then
                    caixas(0).Text = If(digitados.Count > 0, digitados.Dequeue(), "")
                    janela.DialogResult = DialogResult.OK
                Else
                    janela.DialogResult = Resposta
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Relogio.Dispose()
        End Sub
    End Class

    Private Shared Function Varios(ParamArray caminhos() As String) As String
        Return String.Join(" ", caminhos.Select(Function(c) """" & c & """"))
    End Function

    Private Shared Function Utilitarios() As FrmMensagens
        Return Principal.MdiChildren.OfType(Of FrmMensagens)().Last()
    End Function

    Private Shared Function Configuracoesdoponto() As FrmConfiguracoes
        Principal.ControleDePontoToolStripMenuItem.PerformClick()
        Return Principal.MdiChildren.OfType(Of FrmConfiguracoes)().Last()
    End Function

    ' ---------- dados ----------

    Private Sub Funcionario(codigo As Integer, nome As String, Optional pis As String = "", Optional barras As String = "",
                            Optional email As String = "", Optional cargahoraria As String = "", Optional cpf As String = "")
        Dim novo As New Dadosfuncionarios.funcionariosObj With {.codigo = codigo, .nome = nome, .PIS = pis, .barras = barras, .cpf = cpf,
            .codempresa = "1", .email = email, .cargahoraria = cargahoraria, .ativo = True, .datacadastro = "01/01/2024"}
        Assert.Equal("1", New Dadosfuncionarios().Gravarfuncionarios(novo, 2, base))
    End Sub

    ' Cada marcação em inseridos: codigo, data, hora, codigofuncionario, motivo, origem.
    Private Function Marcacoes() As List(Of String())
        Dim lista = New Dadosinseridos().Retornadadosinseridos("", 2, base)
        Return Enumerable.Range(0, lista.Count \ 6).Select(Function(i) lista.Skip(i * 6).Take(6).ToArray()).ToList()
    End Function

    ' As justificativas que ficaram: data do cadastro e usuário que lançou.
    Private Function Apresentacoes() As List(Of String)
        Dim lidas As New List(Of String)
        Using conexao As New MySqlConnection(base), comando As New MySqlCommand("SELECT datacadastro, funcionariologado FROM apresentacoes ORDER BY datacadastro, funcionariologado", conexao)
            conexao.Open()
            Using leitor = comando.ExecuteReader()
                While leitor.Read()
                    lidas.Add(leitor.GetString(0) & " " & leitor.GetString(1))
                End While
            End Using
        End Using
        Return lidas
    End Function

    ' Um arquivo AFD como o REP grava: cabeçalho (tipo 1) com o número de série nas colunas 188-204, as linhas
    ' dadas e o trailer.
    Private Function ArquivoAFD(nome As String, serie As String, ParamArray linhas() As String) As String
        Dim cabecalho = "000000000" & "1" & "1" & CNPJ & New String("0"c, 12) & "EMPRESA TESTE LTDA".PadRight(150) & serie
        Dim caminho = Path.Combine(temporaria, nome)
        File.WriteAllLines(caminho, {cabecalho}.Concat(linhas).Concat({"999999999" & New String("0"c, 36) & "9"}))
        Return caminho
    End Function

    ' Linha de marcação (tipo 3): NSR, data ddMMyyyy, hora HHmm, PIS em 12 dígitos.
    Private Shared Function Ponto(nsr As Integer, data As String, hora As String, pis As String) As String
        Return Format(nsr, "000000000") & "3" & data.Replace("/", "") & hora.Replace(":", "") & pis.PadLeft(12, "0"c)
    End Function

    ' ---------- o que fica fora do programa: porta serial, certificado ----------

    ' Um par de portas seriais ligadas (socat): o programa abre a primeira, o teste lê e escreve na segunda.
    Private Function PortasSeriais() As Tuple(Of String, FileStream)
        Dim programa = Path.Combine(temporaria, "com1")
        Dim dispositivo = Path.Combine(temporaria, "com2")
        Dim socat = Process.Start(New ProcessStartInfo("/usr/bin/socat", $"pty,raw,echo=0,link={programa} pty,raw,echo=0,link={dispositivo}") With {.UseShellExecute = False})
        Assert.True(Espera(Function() File.Exists(programa) AndAlso File.Exists(dispositivo), 10))
        Dim outraponta As New FileStream(dispositivo, FileMode.Open, FileAccess.ReadWrite)
        limpezas.Insert(0, Sub()
                               outraponta.Dispose()
                               socat.Kill()
                               socat.WaitForExit()
                           End Sub)
        Return Tuple.Create(programa, outraponta)
    End Function

    Private Shared Function Le(ponta As FileStream, quantos As Integer) As Byte()
        Dim lidos(quantos - 1) As Byte
        Dim total = 0
        Dim leitura = ponta.ReadAsync(lidos, 0, quantos)
        Assert.True(Espera(Function() leitura.IsCompleted, 10))
        total = leitura.Result
        While total < quantos
            leitura = ponta.ReadAsync(lidos, total, quantos - total)
            Assert.True(Espera(Function() leitura.IsCompleted, 10))
            total += leitura.Result
        End While
        Return lidos
    End Function

    ' A assinatura como o programa a escreve: "0x" e os bytes em decimal, cortada em 100 caracteres.
    Private Shared Function Assinatura(par As RSACryptoServiceProvider, texto As String) As String
        Dim hash = New SHA1Managed().ComputeHash(New Text.UnicodeEncoding().GetBytes(texto))
        Return Mid("0x" & String.Concat(par.SignHash(hash, CryptoConfig.MapNameToOID("SHA1")).Select(Function(b) b.ToString())), 1, 100)
    End Function

    ' ==================== Utilitários (FrmMensagens) ====================

    ' dois arquivos AFD de uma vez; as marcações do PIS cadastrado gravadas com origem 3 e o número de série
    ' do REP; o PIS sem cadastro só apontado na árvore de resultados.
    <Fact>
    Public Sub ImportarAFD_DoisArquivos_MarcacoesDoPISCadastradoComOrigem3()
        Funcionario(1, "ANA LIMA", "123.45678.90-1")
        Dim serie = "00004004330012345"
        Dim primeiro = ArquivoAFD("a.txt", serie, Ponto(2, "04/03/2024", "08:00", "12345678901"), Ponto(3, "04/03/2024", "12:00", "12345678901"),
                                  Ponto(4, "04/03/2024", "13:00", "12345678901"), Ponto(5, "04/03/2024", "17:00", "12345678901"),
                                  Ponto(6, "04/03/2024", "09:00", "99999999999"))
        ' um registro de empresa (tipo 2) e uma linha em branco no meio não viram marcação nem cortam o arquivo
        Dim empresa = "000000008" & "2" & "05032024" & "0900" & "1" & CNPJ & New String("0"c, 12) & "EMPRESA TESTE LTDA".PadRight(150)
        Dim segundo = ArquivoAFD("b.txt", serie, Ponto(7, "05/03/2024", "08:00", "12345678901"), empresa, "", Ponto(9, "05/03/2024", "12:00", "12345678901"))
        Principal.Mnuimportaafd.PerformClick()
        Dim tela = Utilitarios()
        Using d As New Dialogos(DialogResult.OK, Varios(primeiro, segundo))
            tela.Cmdselecioneafd.PerformClick()
        End Using
        Assert.Equal({"04/03/2024 08:00 1", "04/03/2024 12:00 1", "04/03/2024 13:00 1", "04/03/2024 17:00 1", "05/03/2024 08:00 1", "05/03/2024 12:00 1"},
                     Marcacoes().Select(Function(m) m(1) & " " & m(2) & " " & m(3)))
        Assert.All(Marcacoes(), Sub(m) Assert.Equal({"ORIGINAL REP -" & serie, "3"}, {m(4), m(5)}))
        Assert.Equal("Marcações Gravadas com Sucesso!", Principal.StatusServidor.Text)
        Assert.True(tela.resultados.Visible)
        Assert.True(tela.CMdinicianovaimportacao.Visible)
    End Sub

    ' o período e o PIS escolhidos filtram as linhas; uma marcação já gravada não é gravada de novo.
    <Fact>
    Public Sub ImportarAFD_FiltrosDePeriodoEPIS_EMarcacaoJaIncluida()
        Funcionario(1, "ANA LIMA", "123.45678.90-1")
        Funcionario(2, "BRUNO REIS", "109.87654.32-1")
        Dim arquivo = ArquivoAFD("a.txt", "00000000000000077", Ponto(2, "04/03/2024", "08:00", "12345678901"), Ponto(3, "05/03/2024", "08:00", "12345678901"),
                                 Ponto(4, "05/03/2024", "08:05", "10987654321"), Ponto(5, "05/03/2024", "12:00", "12345678901"),
                                 Ponto(6, "05/03/2024", "13:00", "12345678901"), Ponto(7, "06/03/2024", "08:00", "12345678901"))
        Principal.Mnuimportaafd.PerformClick()
        Dim tela = Utilitarios()
        tela.chkselecionapis.Checked = True
        tela.txtpis.Text = "012345678901"
        tela.chkselecionaperiodo.Checked = True
        tela.combodia.Text = "05" : tela.combomes.SelectedIndex = 2 : tela.comboano.Text = "2024"
        tela.combodia1.Text = "05" : tela.combomes1.SelectedIndex = 2 : tela.comboano1.Text = "2024"
        For vez = 1 To 2
            Using d As New Dialogos(DialogResult.OK, arquivo)
                tela.Cmdselecioneafd.PerformClick()
            End Using
            tela.CMdinicianovaimportacao.PerformClick()
        Next
        Assert.Equal({"05/03/2024 08:00 1", "05/03/2024 12:00 1", "05/03/2024 13:00 1"}, Marcacoes().Select(Function(m) m(1) & " " & m(2) & " " & m(3)))
        Assert.Contains(tela.resultados.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith("Registro de Ponto Já Incluso! Data:05/03/2024 Hora: 12:00"))

        ' uma data final antes da inicial é recusada antes de qualquer leitura
        tela.combodia1.Text = "04"
        Using d As New Dialogos(DialogResult.OK, arquivo)
            tela.Cmdselecioneafd.PerformClick()
            Assert.Equal({"Data inicial Superior a Data Final!" & vbCr & "Ajuste Por Favor!"}, d.Textos)
        End Using
    End Sub

    ' com o cadastro rápido marcado, o PIS sem cadastro vira um funcionário com o nome digitado e a
    ' importação recomeça com ele; a marcação lida antes dele é gravada uma vez só.
    <Fact>
    Public Sub ImportarAFD_PISDesconhecido_CadastroRapidoEReinicio()
        Funcionario(1, "ANA LIMA", "123.45678.90-1")
        Dim arquivo = ArquivoAFD("a.txt", "00000000000000077", Ponto(2, "04/03/2024", "07:00", "12345678901"), Ponto(3, "04/03/2024", "08:00", "55566677788"), Ponto(4, "04/03/2024", "12:00", "55566677788"))
        Principal.Mnuimportaafd.PerformClick()
        Dim tela = Utilitarios()
        tela.chkrealizacadastro.Checked = True
        Using d As New Dialogos(DialogResult.OK, arquivo, "CARLOS SOUZA")
            tela.Cmdselecioneafd.PerformClick()
            Assert.Contains("Cadastro Realizado com Sucesso!" & vbCr & "O processo de importação será Reiniciado!", d.Textos)
        End Using
        Dim cadastrado = New Dadosfuncionarios().Retornadadosfuncionarios("2", 2, base, False, False)
        Assert.Equal({"CARLOS SOUZA", "055566677788", "Cadastro Importado de AFD"}, {cadastrado(3), cadastrado(27), cadastrado.First(Function(c) c = "Cadastro Importado de AFD")})
        Assert.Equal({"04/03/2024 07:00 1", "04/03/2024 08:00 2", "04/03/2024 12:00 2"}, Marcacoes().Select(Function(m) m(1) & " " & m(2) & " " & m(3)))
    End Sub

    ' por matrícula, o número lido da coluna 31 em diante acha o funcionário pelo crachá.
    <Fact>
    Public Sub ImportarAFD_PorMatricula()
        Funcionario(4, "DORA MELO", barras:="4521")
        Dim arquivo = ArquivoAFD("a.txt", "00000000000000077", Ponto(2, "04/03/2024", "08:00", "0") & "0004521", Ponto(3, "04/03/2024", "12:00", "0") & "0004521",
                                 Ponto(4, "04/03/2024", "12:30", "0") & "0009999")
        Principal.Mnuimportaafd.PerformClick()
        Dim tela = Utilitarios()
        tela.Chkutilizamatricula.Checked = True
        Using d As New Dialogos(DialogResult.OK, arquivo)
            tela.Cmdselecioneafd.PerformClick()
        End Using
        Assert.Equal({"04/03/2024 08:00 4", "04/03/2024 12:00 4"}, Marcacoes().Select(Function(m) m(1) & " " & m(2) & " " & m(3)))
        Assert.Contains(tela.resultados.Nodes.Cast(Of TreeNode), Function(n) n.Text.Contains(": 00000009999 - linha3 : Realizar Cadastro no Sistema"))
    End Sub

    ' com a opção 195, cada marcação gravada manda a confirmação ao e-mail do funcionário.
    <Fact>
    Public Sub ImportarAFD_Opcao195_ConfirmacaoPorEmail()
        Funcionario(1, "ANA LIMA", "123.45678.90-1", email:="ana@empresa.example")
        Dim caixa = ServidorSmtp(limpezas)
        Configuracoes.Gravar_opcao_padrao("195", True, App_Path)
        Dim arquivo = ArquivoAFD("a.txt", "00000000000000077", Ponto(2, "04/03/2024", "08:00", "12345678901"), Ponto(3, "04/03/2024", "12:00", "12345678901"))
        Principal.Mnuimportaafd.PerformClick()
        Using d As New Dialogos(DialogResult.OK, arquivo)
            Utilitarios().Cmdselecioneafd.PerformClick()
        End Using
        Assert.True(Espera(Function() Mensagens(caixa).Count = 2))
        Assert.All(Mensagens(caixa), Sub(m) Assert.Contains("To: ana@empresa.example", m.Item1))
        Assert.Contains(Mensagens(caixa), Function(m) m.Item2.Contains("DATA: 04/03/2024 HORA: 12:00"))
    End Sub

    ' o AEJ da empresa no período: cabeçalho, funcionários, horários, marcações em entrada/saída, banco de
    ' horas, trailer com as contagens, assinado com o certificado do CNPJ.
    <Fact>
    Public Sub GerarAEJ_EmpresaEPeriodo_AssinadoComOCertificado()
        Dim par = CertificadoDaEmpresa(limpezas)
        Assert.Equal("1", New Dadoshorarios().Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}, 2, base))
        Funcionario(1, "ANA LIMA", "123.45678.90-1", cargahoraria:="1", cpf:="123.456.789-01")
        For Each hora In {"08:00", "12:00", "13:00", "17:30"}
            Assert.True(New Dadosinseridos().GravarPontoInserido(1, "04/03/2024", hora, CStr(Marcacoes().Count + 1), "1", "", "2", 2, base))
        Next
        Executa(base, "INSERT INTO bancodehoras VALUES(1, '04/03/2024', '1', 'HORAS EXTRAS', 1, '02:30:00', 0, '04/03/2024', '04/03/2024', '1')")
        Executa(base, "INSERT INTO bancodehoras VALUES(2, '04/03/2024', '1', 'FALTA', 0, '01:00:00', 0, '20/04/2024', '20/04/2024', '1')")
        Dim destino = Path.Combine(temporaria, "aej.txt")
        Principal.MnuGerarArquivoEJ.PerformClick()
        Dim tela = Utilitarios()
        tela.Combodia2.Text = "01" : tela.combomes2.SelectedIndex = 2 : tela.comboano2.Text = "2024"
        tela.combodia3.Text = "31" : tela.combomes3.SelectedIndex = 2 : tela.comboano3.Text = "2024"
        Using d As New Dialogos(DialogResult.No, destino)
            tela.CMdGerarArquivoEJ.PerformClick()
            Assert.Equal({"Arquivo Gerado com Sucesso!" & vbCr & "Deseja Visualiza-lo?" & vbCr & "Caminho: " & destino}, d.Textos)
        End Using
        Dim texto = File.ReadAllText(destino, Text.Encoding.GetEncoding("ISO-8859-1"))
        Dim linhas = texto.Split({vbCrLf}, StringSplitOptions.None)
        Assert.StartsWith("012" & CNPJ, linhas(0))
        Assert.Contains("2024-03-012024-03-31", linhas(0))
        Assert.StartsWith("03" & "100000000" & "12345678901" & "ANA LIMA", linhas(2))
        Assert.StartsWith("04" & "0001".PadLeft(30, "0"c) & "480".PadRight(12, "0"c) & "0800120013001700", linhas(3))
        Dim registros05 = linhas.Where(Function(l) l.StartsWith("05")).Select(Function(l) Mid(l, 12, 16) & Mid(l, 45, 4)).ToList()
        Assert.Equal({"2024-03-04T08:00E001", "2024-03-04T12:00S002", "2024-03-04T13:00E003", "2024-03-04T17:30S004"}, registros05)
        Assert.Equal({"07" & "100000000" & "3" & "04/03/2024" & "150".PadRight(12, "0"c) & "1"}, linhas.Where(Function(l) l.StartsWith("07")))
        ' as contagens alinhadas à esquerda: tipo, registros, 03, 04, 05, 06, 07 e 08
        Assert.Equal("09" & "100000000" & "100000000" & "100000000" & "100000000" & "400000000" & "100000000" & "100000000" & "100000000", linhas.First(Function(l) l.StartsWith("09")))
        Dim assinado = texto.Substring(0, texto.LastIndexOf(vbCrLf) + 2)
        Assert.Equal(Assinatura(par, assinado), linhas.Last())
        Assert.False(tela.FrameCNPJCertificado.Visible)
    End Sub

    ' o AFD com o CRC-16 no fim de cada linha de registro; sem certificado do CNPJ o arquivo fica sem
    ' assinatura e a tela pede o CNPJ do certificado.
    <Fact>
    Public Sub GerarAFD_CRC16PorLinha_SemCertificadoPedeOCNPJ()
        Funcionario(1, "ANA LIMA", "123.45678.90-1", cpf:="123.456.789-01")
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, "04/03/2024", "08:00", "1", "1", "", "2", 2, base))
        Dim destino = Path.Combine(temporaria, "afd.txt")
        Principal.MenuExportarAFD.PerformClick()
        Dim tela = Utilitarios()
        tela.combodia4.Text = "01" : tela.combomes4.SelectedIndex = 2 : tela.comboano4.Text = "2024"
        tela.combodia5.Text = "31" : tela.combomes5.SelectedIndex = 2 : tela.comboano5.Text = "2024"
        Using d As New Dialogos(DialogResult.No, destino)
            tela.CmdGerarArquivoAFD.PerformClick()
            Assert.Equal("Certificado Digital não encontrado no repositório!" & vbCrLf & "Não foi possível assinar digitalmente o arquivo gerado!" & vbCrLf & "CNPJ Consultado:" & CNPJ, d.Textos(0))
        End Using
        Dim linhas = File.ReadAllLines(destino, Text.Encoding.GetEncoding("ISO-8859-1"))
        Assert.Equal(5, linhas.Length)
        ' o CRC vai no fim da linha como texto de até 4 dígitos: um valor abaixo de 1000 tem menos
        For Each linha In linhas.Take(3)
            Assert.True(Enumerable.Range(1, 4).Any(Function(n) Mid(CStr(CRC16.ComputeChecksum(Text.Encoding.UTF8.GetBytes(linha.Substring(0, linha.Length - n)))), 1, 4) = linha.Substring(linha.Length - n)), linha)
        Next
        Assert.StartsWith("0000000001" & "2" & CNPJ, linhas(0))
        Assert.Contains("I" & "123456789010" & "ANA LIMA", linhas(2))
        Assert.StartsWith("0000000037" & "2024-03-04T08:00:00-0300" & "012345678901", linhas(3))
        Assert.StartsWith("999999999", linhas(4))
        Assert.True(tela.FrameCNPJCertificado.Visible)
        Assert.Equal(CNPJ, tela.TxtCNPJCERTIFICADO.Text)
    End Sub

    ' O CRC-16 das linhas (polinômio A001, início 0): o valor de verificação de "123456789" é BB3D.
    <Fact>
    Public Sub CRC16_ValorDeVerificacao()
        Assert.Equal(&HBB3D, CInt(CRC16.ComputeChecksum(Text.Encoding.ASCII.GetBytes("123456789"))))
        Assert.Equal(0, CInt(CRC16.ComputeChecksum({})))
    End Sub

    ' a base offline recebe usuários e funcionários; a marcação feita offline vai para o servidor e sai
    ' da base local, e a que o servidor já tem só sai da base local.
    <Fact>
    Public Sub BaseOffline_AtualizadaEMarcacoesOfflineEnviadas()
        Funcionario(1, "ANA LIMA", "123.45678.90-1")
        ' usuários sem senha: a chave da senha na base offline é assunto do login
        Executa(base, "UPDATE usuarios SET pass = ''")
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(Sessao.CNPJ, "", False))
        Principal.mnuutilitarios.PerformClick()
        Dim tela = Utilitarios()
        tela.cmdatualizaoffline.PerformClick()
        Assert.Equal("Atualização da Base Offline Concluída com sucesso!", Principal.StatusServidor.Text)
        Dim local As New CarbonOffline.DadosLocalDBLite
        Assert.Equal("ANA LIMA", local.Retornadadosfuncionarios("1", False, False, Sessao.CNPJ)(3))
        Assert.Equal({"1", "2"}, local.Retornadadosusuarios("", Sessao.CNPJ).Where(Function(c, i) i Mod 9 = 0).OrderBy(Function(c) c))

        Dim offline As New CarbonOffline.DadosInseridosOffline
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, "04/03/2024", "12:00", "1", "1", "", "2", 2, base))
        Assert.True(offline.GravarPontoInseridoOffline("04/03/2024", "08:00", 1, "1", "OFFLINE - Local: A", 20, Sessao.CNPJ))
        Assert.True(offline.GravarPontoInseridoOffline("04/03/2024", "12:00", 2, "1", "OFFLINE - Local: A", 20, Sessao.CNPJ))
        tela.Cmdsincronizaoffline.PerformClick()
        Assert.Equal({"04/03/2024 12:00 2", "04/03/2024 08:00 20"}, Marcacoes().Select(Function(m) m(1) & " " & m(2) & " " & m(5)))
        Assert.Empty(offline.RetornadadosinseridosOFFLINE(Sessao.CNPJ, ""))
        tela.Cmdsincronizaoffline.PerformClick()
        Assert.Equal("Não foram encontrados registros temporários", Principal.StatusServidor.Text)
    End Sub

    ' o código de um funcionário excluído volta com o nome digitado; um código que existe e uma opção
    ' inválida são avisados.
    <Fact>
    Public Sub RestaurarCodigo_FuncionarioExcluido_CodigoExistenteEOpcaoInvalida()
        Funcionario(1, "ANA LIMA")
        Principal.mnuutilitarios.PerformClick()
        Dim tela = Utilitarios()
        Using d As New Dialogos(DialogResult.OK, "1", "7", "JOAO RESTAURADO")
            tela.cmdrestaurafuncionarioexcluido.PerformClick()
            Assert.Equal("Código de Registro restaurado com Sucesso!", d.Textos.Last())
        End Using
        Assert.Equal("JOAO RESTAURADO", New Dadosfuncionarios().Retornadadosfuncionarios("7", 2, base, False, False)(3))
        Using d As New Dialogos(DialogResult.OK, "1", "1")
            tela.cmdrestaurafuncionarioexcluido.PerformClick()
            Assert.Equal("Já Existe funcionario Cadastrado com este código!", d.Textos.Last())
        End Using
        Using d As New Dialogos(DialogResult.OK, "9")
            tela.cmdrestaurafuncionarioexcluido.PerformClick()
            Assert.Equal("Opção Inválida: 9" & vbCr & "Operação Cancelada!", d.Textos.Last())
        End Using
    End Sub

    ' a assinatura do comprovante feita com o certificado do CNPJ é validada; outra não.
    <Fact>
    Public Sub ValidarComprovante_AssinaturaDoCertificado()
        Dim par = CertificadoDaEmpresa(limpezas)
        Funcionario(1, "ANA LIMA", "123.45678.90-1")
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, "04/03/2024", "08:00", "1", "1", "", "2", 2, base))
        Dim colada = Assinatura(par, FuncoesGerais.RetornaCorpoComprovante(1, False))
        Principal.mnuutilitarios.PerformClick()
        Dim tela = Utilitarios()
        Using d As New Dialogos(DialogResult.OK, "1", CNPJ, colada)
            tela.CmdValidaCOmprovante.PerformClick()
            Assert.Equal("Assinatura VALIDADA com Sucesso!", d.Textos.Last())
        End Using
        Using d As New Dialogos(DialogResult.OK, "1", CNPJ, "0x" & colada.Substring(3))
            tela.CmdValidaCOmprovante.PerformClick()
            Assert.Equal("Assinatura INVÁLIDA!", d.Textos.Last())
        End Using
        Using d As New Dialogos(DialogResult.OK, "1", "99888777000166", colada)
            tela.CmdValidaCOmprovante.PerformClick()
            Assert.Equal("Assinatura INVÁLIDA!" & vbCrLf & "Certificado não encontrado para o CNPJ: 99888777000166", d.Textos.Last())
        End Using
    End Sub

    ' as justificativas que o usuário lançou na data são apagadas; as de outro usuário ou outra data ficam.
    <Fact>
    Public Sub ExcluirJustificativas_DoUsuarioNaData()
        For Each registro In {({"04/03/2024", "1"}), ({"04/03/2024", "1"}), ({"04/03/2024", "2"}), ({"05/03/2024", "1"})}
            Executa(base, "INSERT INTO apresentacoes (datacadastro, codfuncionario, funcionariologado) VALUES (@p0, '1', @p1)", registro(0), registro(1))
        Next
        Principal.mnuutilitarios.PerformClick()
        Dim tela = Utilitarios()
        tela.cmdexcluiapresentacoes.PerformClick()
        tela.txtcodusuario.Text = "1"
        Assert.True(tela.cmdexecutafuncao.Enabled)
        tela.txtdata.Text = "04/03/2024"
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdexecutafuncao.PerformClick()
            Assert.Equal("Apresentações Excluídas com Sucesso!", d.Textos.Last())
        End Using
        Assert.Equal({"04/03/2024 2", "05/03/2024 1"}, Apresentacoes())
        tela.txtcodusuario.Text = "99"
        Assert.False(tela.cmdexecutafuncao.Enabled)
        Assert.Equal("SELECIONE O USUÁRIO", tela.txtnomeusuario.Text)
    End Sub

    ' com um leitor ligado (stand-in), a detecção acha o Nitgen e grava a opção 02; sem leitor, 0.
    <Fact>
    Public Sub DetectarSensor_GravaOTipoNaOpcao02()
        Dim dedo = Path.Combine(temporaria, "dedo")
        File.WriteAllBytes(dedo, {1, 2, 3})
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", dedo)
        Principal.CmdDetectarSensorBiometrico.PerformClick()
        Dim tela = Utilitarios()
        tela.CmdAutoDetectaLeitor.PerformClick()
        Assert.Equal("Nitgen", tela.lblleitordescrito.Text)
        Assert.Equal(1, Configuracoes.Retorna_opcaoint_padrao("02", App_Path))
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", Nothing)
        tela.CmdAutoDetectaLeitor.PerformClick()
        Assert.Equal("Não encontrado!", tela.lblleitordescrito.Text)
        Assert.Equal("Leitor Biométrico NÃO Encontrado!", Principal.StatusServidor.Text)
        Assert.Equal(0, Configuracoes.Retorna_opcaoint_padrao("02", App_Path))
    End Sub

    ' o QR code do link de agendamento com o CNPJ da empresa.
    <Fact>
    Public Sub QRCode_DoLinkDeAgendamento()
        Principal.ToolStripMenuItem10.PerformClick()
        Dim tela = Utilitarios()
        Dim link = "http://www.portal-agenda.example/online/agendamento.aspx?cnpj=" & CNPJ
        Assert.Equal(link, tela.Linkqrcode.Text)
        Dim leitor As New ZXing.BarcodeReader With {.Options = New ZXing.Common.DecodingOptions With {.PureBarcode = True}}
        Dim lido = leitor.Decode(CType(tela.PICQR.Image, Drawing.Bitmap))
        Assert.Equal(link, lido.Text)
    End Sub

    ' o código digitado mostra o nome do usuário.
    <Fact>
    Public Sub ExcluirJustificativas_MostraONomeDoUsuario()
        Principal.mnuutilitarios.PerformClick()
        Dim tela = Utilitarios()
        Executa(base, "INSERT INTO usuarios (codigo, datacadastro, nome, cpf, codexterno, nascimento, ativo, expiracao, pass) VALUES ('3', '01/02/2024', 'MARIA GERENTE', '', '3', '', 1, '', '')")
        tela.cmdexcluiapresentacoes.PerformClick()
        tela.txtcodusuario.Text = "3"
        Assert.Equal("MARIA GERENTE", tela.txtnomeusuario.Text)
    End Sub

    ' o QR code e o link ficam à vista, sem o quadro dos utilitários por cima.
    <Fact>
    Public Sub QRCode_AVistaNaJanela()
        Principal.ToolStripMenuItem10.PerformClick()
        Dim tela = Utilitarios()
        For Each controle As Control In {tela.PICQR, tela.Linkqrcode}
            Dim ponto = tela.PointToClient(controle.PointToScreen(New Drawing.Point(2, 2)))
            Assert.Same(tela.FrameQRCODE, tela.GetChildAtPoint(ponto, GetChildAtPointSkip.Invisible))
        Next
    End Sub

    ' ==================== Configurações (FrmConfiguracoes) ====================

    ' as opções do ponto gravadas em config.ini e mostradas de novo ao reabrir; valores em branco ganham
    ' o padrão; desligar a coleta automática desliga a janela oculta.
    <Fact>
    Public Sub Configuracoes_OpcoesGravadasEReabertas()
        Dim tela = Configuracoesdoponto()
        tela.ChkModocoletaauto.Checked = True
        tela.Chkocultajanela.Checked = True
        tela.chkbloquearmultiplasaberturas.Checked = True
        tela.Chkidentificaestacao.Checked = True
        tela.Chkincluisetorconvencional.Checked = True
        tela.Txttolerancia.Text = ""
        tela.TxtIntervalo.Text = "15"
        tela.ComboUTC.SelectedIndex = 0
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdsalvaconfig.PerformClick()
            Assert.Equal({"Configurações Gravadas com Sucesso!" & vbCr & "Deseja Abandonar esta janela?"}, d.Textos)
        End Using
        Assert.True(tela.IsDisposed)
        Assert.Equal({True, True, True}, {Configuracoes.Retorna_opcao_padrao("13", App_Path), Configuracoes.Retorna_opcao_padrao("33", App_Path), Configuracoes.Retorna_opcao_padrao("92", App_Path)})
        Assert.Equal({10, 15}, {Configuracoes.Retorna_opcaoint_padrao("24", App_Path), Configuracoes.Retorna_opcaoint_padrao("10", App_Path)})
        tela = Configuracoesdoponto()
        Assert.Equal({True, True, True, True}, {tela.ChkModocoletaauto.Checked, tela.Chkocultajanela.Checked, tela.Chkidentificaestacao.Checked, tela.Chkincluisetorconvencional.Checked})
        Assert.Equal({"10", "15", "UTC -3  (Brasília/Rio de Janeiro/São Paulo)"}, {tela.Txttolerancia.Text, tela.TxtIntervalo.Text, tela.ComboUTC.Text})
        tela.ChkModocoletaauto.Checked = False
        Assert.False(tela.Chkocultajanela.Checked)
    End Sub

    ' num PC novo, a senha SMTP fica cifrada em config.ini e volta legível na tela; um e-mail sai pelo
    ' servidor configurado, do remetente escolhido.
    <Fact>
    Public Sub Smtp_SenhaCifradaEEmailEnviado()
        ' os padrões que a ativação grava num PC novo (FuncoesPrincipais.AtivarsistemaNovoCNPJ)
        Configuracoes.Restauraconfiguracoespadraodosistema(Sessao.CNPJ, App_Path, ConexaoClienteCrypt)
        Dim porta = PortaLivre()
        Dim caixa = ServidorSmtp(limpezas, porta, opcoes:=False)
        Dim tela = Configuracoesdoponto()
        tela.txtservidorsmtp.Text = "127.0.0.1"
        tela.txtusuariosmtp.Text = "ponto@empresa.example"
        tela.txtportasmtp.Text = CStr(porta)
        tela.txtsenhasmtp.Text = "segredo"
        tela.chkutilizaremetentesmtp.Checked = True
        tela.txtemailremetente.Text = "rh@empresa.example"
        Using d As New Dialogos(DialogResult.No)
            tela.cmdsalvaconfig.PerformClick()
        End Using
        Dim guardada = Configuracoes.Retorna_opcaotexto_padrao("11", App_Path)
        Assert.NotEqual("segredo", guardada)
        Assert.Equal("segredo", Criptografia.Crypto.Decrypt(guardada, "CHAVE_CRIPTOGRAFIA"))
        tela.Close()
        Assert.Equal("segredo", Configuracoesdoponto().txtsenhasmtp.Text)
        Assert.True(funcoesEnvioSMTP.EnviarEmailSMTP("AVISO", "corpo do aviso", "ana@empresa.example", False, False, ""))
        Dim mensagem = Assert.Single(Mensagens(caixa))
        Assert.Contains("From: rh@empresa.example", mensagem.Item1)
        Assert.Contains("corpo do aviso", mensagem.Item2)
    End Sub

    ' iniciar com o Windows grava a entrada Run; a pasta de dados escolhida passa a ser App_Path.
    <Fact>
    Public Sub IniciarComWindowsEPastaDeDados()
        Dim dados = Directory.CreateDirectory(Path.Combine(temporaria, "dados")).FullName
        Dim run = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Dim nome = App_Path()
        limpezas.Add(Sub() Registry.CurrentUser.CreateSubKey(run).DeleteValue(dados & Path.DirectorySeparatorChar, False))
        Dim tela = Configuracoesdoponto()
        tela.Chkiniciacomwindows.Checked = True
        tela.ChkUtilizarCaminhopadrao.Checked = True
        tela.txtcaminhopadrao.Text = dados
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdsalvaconfig.PerformClick()
        End Using
        Assert.Equal("""" & Application.ExecutablePath & """", Registry.CurrentUser.OpenSubKey(run).GetValue(dados & Path.DirectorySeparatorChar))
        Assert.Equal(dados & Path.DirectorySeparatorChar, App_Path())
        Assert.True(Configuracoes.Retorna_opcao_padrao("8720", App_Path))
        tela = Configuracoesdoponto()
        Assert.Equal({True, True}, {tela.ChkUtilizarCaminhopadrao.Checked, tela.Chkiniciacomwindows.Checked})
        Assert.Equal(dados, tela.txtcaminhopadrao.Text)
        tela.Chkiniciacomwindows.Checked = False
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdsalvaconfig.PerformClick()
        End Using
        Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue(dados & Path.DirectorySeparatorChar))
        tela = Configuracoesdoponto()
        tela.ChkUtilizarCaminhopadrao.Checked = False
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdsalvaconfig.PerformClick()
        End Using
        Assert.Equal(nome, App_Path())
        For Each arquivo In Directory.GetFiles(temporaria)
            File.Delete(arquivo)
        Next
    End Sub

    ' os setores permitidos escolhidos nos subcadastros vão para setores.dat; um setor em branco é recusado.
    <Fact>
    Public Sub SetoresPermitidos_EmSetoresDat()
        Executa(base, "INSERT INTO subcadastros (codigo, tipo, descricao) VALUES (1, 5, 'PRODUCAO'), (2, 5, 'EXPEDICAO')")
        Dim tela = Configuracoesdoponto()
        tela.TabControl1.SelectedTab = tela.TabPage5
        tela.chkgeralistasetores.Checked = True
        tela.cmdadicionasetorlista.PerformClick()
        tela.combosetor.Text = ""
        tela.cmdadicionasetor.PerformClick()
        Assert.Equal("Indique o Setor Permitido!", tela.epErro.GetError(tela.combosetor))
        For Each setor In {0, 1}
            tela.cmdadicionasetorlista.PerformClick()
            tela.combosetor.SelectedIndex = setor
            tela.cmdadicionasetor.PerformClick()
        Next
        Dim arquivo = App_Path() & "setores.dat"
        Assert.Equal({"EXPEDICAO", "PRODUCAO"}, File.ReadAllLines(arquivo))
        tela.listasetores.Items(0).Selected = True
        Clica(tela.listasetores)
        tela.cmdremovesetorlista.PerformClick()
        Assert.Equal({"PRODUCAO"}, File.ReadAllLines(arquivo))
        Assert.Equal("Lista de Setores Atualizada com Sucesso!", Principal.StatusServidor.Text)
    End Sub

    ' o teste do leitor de proximidade lê o cartão na porta serial escolhida; o som escolhido fica na tela.
    <Fact>
    Public Sub LeitorDeProximidadeESom()
        Dim portas = PortasSeriais()
        Dim tela = Configuracoesdoponto()
        tela.TabControl1.SelectedTab = tela.TabPage7
        tela.CHKCartaoproximidade.Checked = True
        tela.comboporta3.Text = portas.Item1
        ' um byte abaixo de &H10 mantém o zero à esquerda: 01 2A 03 é 012A03
        Using d As New Dialogos(DialogResult.OK)
            tela.cmdtestaproximidade.PerformClick()
            portas.Item2.Write({&H1, &H2A, &H3}, 0, 3)
            portas.Item2.Flush()
            Assert.True(Espera(Function() d.Textos.Count > 0))
            Assert.Equal("Cartão de Proximidade Identificado com Sucesso!" & vbCr & "Código: 76291", d.Textos(0))
        End Using
        Dim som = Path.Combine(temporaria, "alerta.wav")
        File.WriteAllBytes(som, {})
        tela.TabControl1.SelectedTab = tela.TabPage3
        tela.chkemitesom.Checked = True
        Using d As New Dialogos(DialogResult.No, som)
            tela.cmdbuscasom.PerformClick()
            Assert.Equal({"Arquivo Selecionado com Sucesso!" & vbCr & "Deseja Executá-lo?"}, d.Textos)
        End Using
        Assert.Equal(som, tela.txtcaminhosom.Text)
    End Sub

    ' a configuração de fábrica reescreve config.ini com os padrões, e o programa reaberto entra na
    ' lista de usuários.
    <Fact>
    Public Sub RestaurarConfiguracaoDeFabrica()
        Configuracoes.Gravar_opcao_padrao("03", False, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("24", "40", App_Path)
        Dim tela = Configuracoesdoponto()
        tela.cmdrestaurar.PerformClick()
        Assert.Equal("Configuração de Fábrica Restaurada!", Principal.StatusServidor.Text)
        Assert.True(tela.IsDisposed)
        Assert.True(Principal.MdiChildren.OfType(Of FrmConfiguracoes)().Last().ChkDigitacaoeBarras.Checked)
        Assert.True(Configuracoes.Retorna_opcao_padrao("03", App_Path))
        Assert.Equal(10, Configuracoes.Retorna_opcaoint_padrao("24", App_Path))
        Assert.Equal(Sessao.CNPJ, Configuracoes.Ler_INI("CNPJUSO", "01", App_Path))
        Dim entrada = Global.Carbon.My.MyProject.Forms.FrmBoasVindas
        entrada.Show()
        Assert.Equal(base, ConexaoClienteCrypt)
        Assert.Contains("Suporte Técnico - 2", entrada.combousuarios.Items.Cast(Of String))
    End Sub

    ' sem cópia no servidor do fornecedor não há o que restaurar; a cópia de config.ini vai para a tabela
    ' configuracoes do servidor (o stand-in a guarda; o teste a apaga no fim), é trocada numa segunda cópia e
    ' volta por cima do config.ini local.
    <Fact>
    Public Sub CopiaDasConfiguracoesNoServidor_GravadaERestaurada()
        Dim servidor = FuncoesGerais.StrConexaoclientesuso()
        Dim apaga = Sub() Executa(servidor, "DELETE FROM configuracoes WHERE cnpj = @p0", Sessao.CNPJ)
        apaga()
        limpezas.Add(apaga)
        Dim tela = Configuracoesdoponto()
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdresturaconfiguracoes.PerformClick()
            Assert.Equal({"Não foram encontradas configurações gravadas no servidor!" & vbCr & "Não será possível restaurar."}, d.Textos)
        End Using
        tela.Chkocultacaracter.Checked = True
        For Each resposta In {"Configurações Gravadas Com Sucesso no Servidor!", "Configurações Alteradas Com Sucesso no Servidor!"}
            Using d As New Dialogos(DialogResult.Yes)
                tela.Cmdgravaconfiguracoesservidor.PerformClick()
                Assert.Equal({"Confirma a Gravação de configurações no servidor?", resposta}, d.Textos)
            End Using
        Next
        File.Delete(configuracao)
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdresturaconfiguracoes.PerformClick()
            Assert.Equal({"Existem Configurações gravadas no Servidor!" & vbCr & "Deseja Restaura-las do servidor?", "Configurações Restauradas do Servidor com Sucesso!"}, d.Textos)
        End Using
        Assert.True(Configuracoes.Retorna_opcao_padrao("04", App_Path))
        Assert.True(tela.IsDisposed)
        Assert.True(Principal.MdiChildren.OfType(Of FrmConfiguracoes)().Last().Chkocultacaracter.Checked)
    End Sub

    ' ==================== Controlador de alertas (AlertadePonto) ====================

    Private Shared Function Alertas() As AlertadePonto
        Principal.ControladorDeAlertaDePontoToolStripMenuItem.PerformClick()
        Return Global.Carbon.My.MyProject.Forms.AlertadePonto
    End Function

    ' os horários de alerta entram e saem de alertas.dat; horário inválido ou repetido é avisado.
    <Fact>
    Public Sub Alertas_HorariosEmAlertasDat()
        Dim tela = Alertas()
        Dim arquivo = App_Path() & "alertas.dat"
        For Each hora In {"07:30", "12:00"}
            tela.cmdinserehorario.PerformClick()
            tela.txtnovoalerta.Text = hora
            Using d As New Dialogos(DialogResult.OK)
                tela.cmdinserenovohorario.PerformClick()
                Assert.Equal({"Lista de Horários de Alerta atualizada com Sucesso!"}, d.Textos)
            End Using
        Next
        Assert.Equal({"07:30", "12:00"}, File.ReadAllLines(arquivo))
        For Each errado In {({"25:90", "Horário Inválido"}), ({"07:30", "Este Horário Já Existe na Lista!"})}
            tela.cmdinserehorario.PerformClick()
            tela.txtnovoalerta.Text = errado(0)
            Using d As New Dialogos(DialogResult.OK)
                tela.cmdinserenovohorario.PerformClick()
                Assert.Equal({errado(1)}, d.Textos)
            End Using
            tela.cmdvoltanovohorario.PerformClick()
        Next
        tela.listahorarios.Items(0).Selected = True
        Clica(tela.listahorarios)
        Using d As New Dialogos(DialogResult.Yes)
            tela.cmdremovehorario.PerformClick()
        End Using
        Assert.Equal({"12:00"}, File.ReadAllLines(arquivo))
        tela.Close()
        Assert.Equal({"12:00"}, Alertas().listahorarios.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Sub

    ' as ações do alerta (relé, porta, saída, segundos, coleta, som) gravadas em 45601-45604 e relidas.
    <Fact>
    Public Sub Alertas_AcoesGravadasERelidas()
        Dim tela = Alertas()
        tela.chkhabilitadispositivo.Checked = True
        tela.chkopcaosom.Checked = True
        tela.Chkopcaofinalizacoleta.Checked = True
        tela.optsaida02.Checked = True
        tela.TXTtempodispositivo.Value = 7
        tela.comboporta.Text = "/dev/ttyUSB0"
        tela.txtcaminhosom.Text = "/tmp/alerta.wav"
        Using d As New Dialogos(DialogResult.OK)
            tela.cmdsalvaconfiguracoesdispositivo.PerformClick()
            Assert.Equal({"Opções do Controlador de Alertas Gravadas com Sucesso!"}, d.Textos)
        End Using
        Assert.Equal({True, False, True, True}, {"45601", "45602", "45603", "45604"}.Select(Function(c) Configuracoes.Retorna_opcao_padrao(c, App_Path)))
        Assert.Equal({2, 7}, {Configuracoes.Retorna_opcaoint_padrao("45601", App_Path), Configuracoes.Retorna_opcaoint_padrao("45602", App_Path)})
        tela.Close()
        tela = Alertas()
        Assert.Equal({True, False, True, True, True}, {tela.chkhabilitadispositivo.Checked, tela.chkopcaobiometrica.Checked, tela.chkopcaosom.Checked, tela.Chkopcaofinalizacoleta.Checked, tela.optsaida02.Checked})
        Assert.Equal({"7", "/dev/ttyUSB0", "/tmp/alerta.wav"}, {CStr(tela.TXTtempodispositivo.Value), tela.comboporta.Text, tela.txtcaminhosom.Text})
    End Sub

    ' ativar grava a opção 555 e liga o relógio de alertas da tela principal; desativar desliga os dois.
    <Fact>
    Public Sub Alertas_AtivarEDesativar()
        ' um alerta longe de agora, para que não dispare durante o teste
        File.WriteAllLines(App_Path() & "alertas.dat", {Format(Now.AddHours(12), "HH:mm")})
        Dim tela = Alertas()
        tela.chkhabilitar.PerformClick()
        Assert.Equal("DESATIVAR", tela.chkhabilitar.Text)
        Assert.True(Configuracoes.Retorna_opcao_padrao("555", App_Path))
        Assert.True(Principal.tempoalerta.Enabled)
        Assert.True(Principal.StatusAlerta.Visible)
        tela.Close()
        tela = Alertas()
        Assert.Equal("DESATIVAR", tela.chkhabilitar.Text)
        tela.chkhabilitar.PerformClick()
        Assert.Equal("CLIQUE PARA ATIVAR", tela.chkhabilitar.Text)
        Assert.False(Configuracoes.Retorna_opcao_padrao("555", App_Path))
        Assert.False(Principal.tempoalerta.Enabled)
    End Sub

    ' acionar o dispositivo manda FF, saída, 01 pela porta e, passados os segundos, FF, saída, 00.
    <Fact>
    Public Sub Alertas_AcionarReleAgora()
        Dim portas = PortasSeriais()
        Dim tela = Alertas()
        tela.TabAlerta.SelectedTab = tela.TabPage2
        tela.comboporta.Text = portas.Item1
        tela.optsaida02.Checked = True
        tela.TXTtempodispositivo.Value = 1
        Dim inicio = Now
        tela.cmdacionadispositivo.PerformClick()
        Assert.Equal(New Byte() {&HFF, 2, 1}, Le(portas.Item2, 3))
        Assert.Equal(New Byte() {&HFF, 2, 0}, Le(portas.Item2, 3))
        Assert.InRange((Now - inicio).TotalSeconds, 0.9, 10)
        Assert.True(Espera(Function() Not tela.SerialPort1.IsOpen))
        Assert.Equal("Porta Fechada com Sucesso!", Principal.StatusServidor.Text)
    End Sub

    ' na hora do alerta a coleta de ponto abre só com "Abrir Coleta de Ponto" marcado (opção 45602).
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Alertas_NaHoraDoAlertaAColetaAbreSoSeMarcada(abrecoleta As Boolean)
        If Now.Second > 50 Then Threading.Thread.Sleep(11000)
        File.WriteAllLines(App_Path() & "alertas.dat", {Format(Now, "HH:mm")})
        Dim tela = Alertas()
        tela.chkopcaobiometrica.Checked = abrecoleta
        Using d As New Dialogos(DialogResult.OK)
            tela.cmdsalvaconfiguracoesdispositivo.PerformClick()
        End Using
        Dim avisos As New List(Of String)
        AddHandler Principal.StatusAlerta.TextChanged, Sub() avisos.Add(Principal.StatusAlerta.Text)
        tela.chkhabilitar.PerformClick()
        Assert.True(Espera(Function() avisos.Contains("Executando Alerta de Ponto...")))
        Assert.Equal(abrecoleta, Application.OpenForms.OfType(Of RecepcaoBiometrica)().Any())
    End Sub

    ' o Sair da aba de horários fecha a janela, como os outros Sair.
    <Fact>
    Public Sub Alertas_SairDaAbaDeHorariosFechaAJanela()
        Dim tela = Alertas()
        tela.cmdsaijanela.PerformClick()
        Assert.True(tela.IsDisposed)
    End Sub

End Class
