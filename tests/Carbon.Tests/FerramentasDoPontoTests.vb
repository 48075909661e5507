Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' As ferramentas do ponto (FrmFerramentasdoPonto e frmprint) abertas pelo menu Ferramentas, pela barra de
''' ferramentas ou por FrmTelaPrincipal.JanelaFerramentasdoPonto, como o usuário logado as abre.
''' </summary>
Public Class FerramentasDoPontoTests

    Private conexao As String
    Private ReadOnly Principal As FrmTelaPrincipal = Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal

    ''' <summary>Empresa 1, os funcionários 1 (ANA) e 2 (BRUNO), ativos, da empresa 1.</summary>
    Private Sub Base()
        conexao = Sessao.Entrar()
        Dim funcionarios As New Dadosfuncionarios
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1"}, 2, conexao)
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 2, .nome = "BRUNO", .codempresa = "1"}, 2, conexao)
        Principal.Show()
    End Sub

    Private Function Janela() As FrmFerramentasdoPonto
        Return Principal.MdiChildren.OfType(Of FrmFerramentasdoPonto)().Last()
    End Function

    ''' <summary>CH 0001 (08-12, 13-17) em todos os dias do mês de dia, escala 1 do funcionário 1.</summary>
    Private Sub Escala(dia As Date)
        Call New Dadoshorarios().Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .cor = "#00FF00", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}, 2, conexao)
        Dim escala As New Dadoscargapormes.cargapormesObj With {.mes = CStr(dia.Month), .ano = CStr(dia.Year), .cargahoraria = 1, .codigogerado = Format(dia, "MMyyyy") & "1"}
        For d = 1 To 31
            escala.GetType().GetField("d" & Format(d, "00")).SetValue(escala, "0001")
        Next
        Call New Dadoscargapormes().Gravarcargaporms(escala, 2, conexao)
        Call New Dadosfuncionarios().Atualizarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .cargahoraria = "1"}, 2, conexao)
    End Sub

    Private Sub Marca(dia As Date, hora As String, origem As String)
        Dim inseridos As New Dadosinseridos
        Assert.True(inseridos.GravarPontoInserido(1, Format(dia, "dd/MM/yyyy"), hora, inseridos.RetornaMaiorcodigoCadastradoinseridos(2, conexao) + 1, "1", "", origem, 2, conexao))
    End Sub

    ''' <summary>O que o mouse faz: On&lt;evento&gt; do controle.</summary>
    Private Shared Sub Dispara(controle As Control, evento As String, Optional args As EventArgs = Nothing)
        controle.GetType().GetMethod("On" & evento, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(args, EventArgs.Empty).GetType()}, Nothing).Invoke(controle, {If(args, EventArgs.Empty)})
    End Sub

    Private Shared Sub ClicaDia(calendario As Pabo.Calendar.MonthCalendar, dia As Date)
        calendario.SelectDate(dia)
        Dim celula = DirectCast(calendario.GetType().GetMethod("AreaCelula", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(calendario, {Array.IndexOf(calendario.Dates, dia.Date)}), Drawing.Rectangle)
        Dispara(calendario, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, celula.X + 2, celula.Y + 2, 0))
    End Sub

    Private Shared Sub Seleciona(lista As ListView, hora As String)
        lista.SelectedItems.Clear()
        lista.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = hora).Selected = True
        Dispara(lista, "Click")
    End Sub

    ''' <summary>
    ''' O botão grava o relatório e o entrega ao programa do sistema (Process.Start). O Mono daqui não abre
    ''' documentos: seu ShellExecute recusa o arquivo (Win32Exception) sem chamar o xdg-open, depois de gravado.
    ''' </summary>
    Private Shared Sub Emite(botao As Button)
        Try
            botao.PerformClick()
        Catch ex As System.ComponentModel.Win32Exception When ex.StackTrace.Contains("Process.Start")
        End Try
    End Sub

    Private Function Horas(lista As ListView) As String()
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray
    End Function

    ''' <summary>Ferramentas › Ajuste de Ponto, o funcionário 1 digitado e o dia clicado no calendário.</summary>
    Private Function AjusteDoDia(dia As Date) As FrmFerramentasdoPonto
        Principal.ToolStripMenuItem6.PerformClick()
        Dim j = Janela()
        j.txtcodfuncionario.Text = "1"
        ClicaDia(j.calendario, dia)
        Return j
    End Function

    Private Shared Function Espera(condicao As Func(Of Boolean), segundos As Integer) As Boolean
        Dim limite = Now.AddSeconds(segundos)
        While Not condicao() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        Return condicao()
    End Function

    ''' <summary>
    ''' Um servidor SMTP local (python3 -m aiosmtpd, pacote python3-aiosmtpd) que guarda as mensagens num
    ''' Maildir, e as opções 08 a 11 apontando para ele, a senha gravada como a tela de configurações a grava.
    ''' Devolve o que desfaz tudo.
    ''' </summary>
    Private Function ServidorSmtp(caixa As String) As Action
        Dim config = App_Path() & "config.ini"
        Dim original As String = If(File.Exists(config), File.ReadAllText(config), Nothing)
        Dim ouvinte As New TcpListener(IPAddress.Loopback, 0)
        ouvinte.Start()
        Dim porta = CType(ouvinte.LocalEndpoint, IPEndPoint).Port
        ouvinte.Stop()
        Dim servidor = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & porta & " -c aiosmtpd.handlers.Mailbox " & caixa) With {.UseShellExecute = False})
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
        Configuracoes.Gravar_opcaotexto_padrao("11", Criptografia.Crypto.Encrypt("segredo", "CHAVE_CRIPTOGRAFIA"), App_Path)
        Return Sub()
                   servidor.Kill()
                   servidor.WaitForExit()
                   If Directory.Exists(caixa) Then Directory.Delete(caixa, True)
                   If original Is Nothing Then File.Delete(config) Else File.WriteAllText(config, original)
               End Sub
    End Function

    Private Sub Fecha()
        For Each filho In Principal.MdiChildren
            filho.Close()
        Next
        Principal.Close()
    End Sub

    <Fact>
    Public Sub TempoReal_PresentesEAusentesDeHoje()
        Base()
        Dim hoje As String = Format(Now, "dd/MM/yyyy")
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, hoje, "08:00", "1", "1", "", "2", 2, conexao))
        Principal.OptionsToolStripMenuItem.PerformClick()
        Dim j = Janela()
        j.Cmdatualizarinformacoes.PerformClick()
        Dim linhas = j.listatemporeal.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & " " & i.SubItems(3).Text & " " & i.SubItems(4).Text).ToList
        Assert.Equal({"1 ANA 08:00", "2 BRUNO AUSENTE"}, linhas)
        Fecha()
    End Sub

    <Fact>
    Public Sub AjusteDePonto_MarcacoesEHorarioDoDiaClicado()
        Base()
        Dim dia As New Date(Today.Year, Today.Month, 1)
        Escala(dia)
        Marca(dia, "12:00", "2")
        Marca(dia, "08:00", "2")
        Dim j = AjusteDoDia(dia)
        Assert.Equal(Format(dia, "dd/MM/yyyy"), j.lbldata.Text)
        Assert.Equal({"08:00", "12:00", "13:00", "17:00"}, {j.lblentrada01.Text, j.lblsaida01.Text, j.lblentrada02.Text, j.lblsaida02.Text})
        Assert.Equal({"08:00", "12:00"}, Horas(j.listamarcacoes).OrderBy(Function(h) h))
        Assert.Equal("BIOMETRIA", j.listamarcacoes.Items(0).SubItems(2).Text)
        Fecha()
    End Sub

    <Fact>
    Public Sub AjusteDePonto_IncluiMarcacoesManuaisComMotivoEOperador()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        Dim j = AjusteDoDia(dia)
        j.cmdincluimarcacao.PerformClick()
        Assert.True(j.frameincluimarcacao.Visible)
        j.txthoraincluir.Text = "12:00"
        j.txthoraincluir02.Text = "13:00"
        j.Txthoraincluir3.Text = ""
        j.Txthoraincluir4.Text = ""
        j.combootivoinclui.Text = "ESQUECEU"
        Using m As New Modais(DialogResult.Yes)
            j.cmdincluir.PerformClick()
        End Using
        Dim linhas = New Dadosinseridos().Retornalistainseridosnadataporfuncionario("1", dia, 2, conexao)
        Assert.Equal({"08:00|2", "12:00|1:ESQUECEU|4", "13:00|1:ESQUECEU|4"}.OrderBy(Function(x) x), 
                     Enumerable.Range(0, linhas.Count \ 6).Select(Function(i) linhas(i * 6 + 2) & If(linhas(i * 6 + 5) = "4", "|" & linhas(i * 6 + 4), "") & "|" & linhas(i * 6 + 5)).OrderBy(Function(x) x))
        Assert.Equal(3, j.listamarcacoes.Items.Count)
        Fecha()
    End Sub

    <Fact>
    Public Sub AjusteDePonto_DesconsideraReconsideraEExcluiManual()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        Marca(dia, "12:00", "4")
        Dim j = AjusteDoDia(dia)
        j.cmddesconsiderar.PerformClick()
        Assert.True(j.framedesconsidera.Visible)
        Seleciona(j.listadesconsiderar, "08:00")
        j.combomotivodesconsidera.Text = "DUPLICADA"
        Using m As New Modais(DialogResult.Yes)
            j.cmddesconsideraponto.PerformClick()
            Assert.Contains("Marcação Desconsiderada com Sucesso!", m.Textos)
        End Using
        Dim desconsiderados = New Dadosdesconsiderados().Retornalistadesconsideradosnadatafuncionario("1", dia, 2, conexao)
        Assert.Equal({"08:00", "DUPLICADA"}, {desconsiderados(3), desconsiderados(5)})

        j.cmdcarregamarcacoes.PerformClick()
        j.cmdmarcacoes.PerformClick()
        Seleciona(j.listamarcacoes, "08:00")
        Assert.Equal(Drawing.Color.Red, j.listamarcacoes.SelectedItems(0).BackColor)
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluiselecionado.PerformClick()
        End Using
        Assert.Empty(New Dadosdesconsiderados().Retornalistadesconsideradosnadatafuncionario("1", dia, 2, conexao))
        Assert.Equal({"08:00", "12:00"}, Horas(j.listamarcacoes).OrderBy(Function(h) h))

        Seleciona(j.listamarcacoes, "08:00")
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluiselecionado.PerformClick()
            Assert.Contains("NÃO será possível sua EXCLUSÃO!", String.Join("|", m.Textos))
        End Using
        Seleciona(j.listamarcacoes, "12:00")
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluiselecionado.PerformClick()
            Assert.Contains("Marcação Manual Excluída com Sucesso!", m.Textos)
        End Using
        Assert.Equal(6, New Dadosinseridos().Retornalistainseridosnadataporfuncionario("1", dia, 2, conexao).Count)
        Fecha()
    End Sub

    <Fact>
    Public Sub AjusteDePonto_ReenviaOComprovantePorEmail()
        Base()
        Call New Dadosfuncionarios().Atualizarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .email = "ana@empresa.example"}, 2, conexao)
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        Dim caixa = Path.Combine(Path.GetTempPath(), "caixa" & Guid.NewGuid().ToString("N"))
        Dim desfaz = ServidorSmtp(caixa)
        Try
            Dim j = AjusteDoDia(dia)
            Seleciona(j.listamarcacoes, "08:00")
            j.cmdreenviaconfirmacao.PerformClick()
            Assert.Equal("E-mail de Confirmação enviado com sucesso! (ana@empresa.example)", Principal.StatusServidor.Text)
            Assert.True(Espera(Function() Directory.Exists(Path.Combine(caixa, "new")) AndAlso Directory.GetFiles(Path.Combine(caixa, "new")).Any, 10))
            Dim mensagem = File.ReadAllText(Directory.GetFiles(Path.Combine(caixa, "new"))(0))
            Assert.Contains("To: ana@empresa.example", mensagem)
            Assert.Contains("(ANA) - PONTO REGISTRADO", mensagem)
            Dim corpo = mensagem.Substring(mensagem.IndexOf(vbLf & vbLf) + 2)
            If mensagem.Contains("Content-Transfer-Encoding: base64") Then corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(corpo))
            Assert.Contains("CONFIRMAÇÃO REENVIADA EM", corpo)
        Finally
            desfaz()
            Fecha()
        End Try
    End Sub

    <Fact>
    Public Sub AjusteDePonto_ImprimeAJustificativaDoAjuste()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, Format(dia, "dd/MM/yyyy"), "12:00", "1", "1", "1:ESQUECEU O CRACHÁ", "4", 2, conexao))
        Dim j = AjusteDoDia(dia)
        Seleciona(j.listamarcacoes, "12:00")
        j.cmdemitejustificativa.PerformClick()
        Dim recibo As frmprint = Global.Carbon.My.MyProject.Forms.frmprint
        Assert.True(recibo.framejustificativaponto.Visible)
        Assert.Equal({"EMPRESA TESTE LTDA", "ANA", Format(dia, "dd/MM/yyyy"), "12:00", "ESQUECEU O CRACHÁ"},
                     {recibo.lblrazaosocial2.Text, recibo.lblnomefuncionario.Text, recibo.lbldatajustificativa.Text, recibo.lblhorario.Text, recibo.lbljustificativa.Text.Trim})
        Dim pasta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim antes = If(Directory.Exists(pasta), Directory.GetFiles(pasta).Length, 0)
        recibo.cmdimprimir.PerformClick()
        Assert.True(recibo.IsDisposed)
        Assert.True(Espera(Function() Directory.Exists(pasta) AndAlso Directory.GetFiles(pasta).Length > antes, 30))
        Fecha()
    End Sub

    <Fact>
    Public Sub TempoReal_ImprimeAListaEmHtml()
        Base()
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, Format(Now, "dd/MM/yyyy"), "08:00", "1", "1", "", "2", 2, conexao))
        Principal.OptionsToolStripMenuItem.PerformClick()
        Dim j = Janela()
        j.Cmdatualizarinformacoes.PerformClick()
        Emite(j.cmdimprimerelatoriogeral)
        Dim arquivo = App_Path() & "MarcaçõesdePontoemTempoReal111_111.html"
        Assert.Contains("ANA", File.ReadAllText(arquivo))
        File.Delete(arquivo)
        Fecha()
    End Sub

End Class
