Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' Os relatórios (FrmJanelaRelatoriosFuncionarios, FrmRelatorioJornada e frmfolhaderelatorio) abertos pelo
''' menu Relatórios ou pela barra de ferramentas de FrmTelaPrincipal, como o usuário logado os abre.
''' </summary>
Public Class RelatoriosTelasTests
    Implements IDisposable

    Private conexao As String
    Private marcacoes As Integer
    Private ReadOnly Principal As FrmTelaPrincipal = Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal
    Private ReadOnly configuracao As String = App_Path() & "config.ini"
    Private ReadOnly configuracaoantes As String = If(File.Exists(configuracao), File.ReadAllText(configuracao), Nothing)
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    ''' <summary>A pasta em que caem os arquivos de App_Path(): sem MONO_IOMAP, o "\" de App_Path fica no nome.</summary>
    Private ReadOnly saida As String = Path.GetDirectoryName(App_Path() & "x")
    Private ReadOnly arquivosantes As String() = Directory.GetFiles(saida)

    ''' <summary>
    ''' Empresa 1; a escala 1 de março de 2024 (CH 0001, 08-12 13-17, nos dias úteis; folga nos fins de semana);
    ''' ANA (1, setor PRODUCAO, cargo COSTUREIRA) e BRUNO (2) nela; as marcações de ANA em 04 e 05/03; BRUNO de
    ''' licença em 06 e 07/03.
    ''' </summary>
    Private Sub Base()
        Directory.CreateDirectory(pasta)
        conexao = Sessao.Entrar()
        Assert.Equal("1", New Dadoshorarios().Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}, 2, conexao))
        Dim escala As New Dadoscargapormes.cargapormesObj With {.mes = "3", .ano = "2024", .cargahoraria = 1, .codigogerado = "0320241"}
        For dia = 1 To 31
            Dim semana As DayOfWeek = New Date(2024, 3, dia).DayOfWeek
            escala.GetType().GetField("d" & Format(dia, "00")).SetValue(escala, If(semana = DayOfWeek.Saturday Or semana = DayOfWeek.Sunday, "0000", "0001"))
        Next
        Assert.True(IsNumeric(New Dadoscargapormes().Gravarcargaporms(escala, 2, conexao)))
        Dim funcionarios As New Dadosfuncionarios
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .cargahoraria = "1", .setor = "PRODUCAO", .cargo = "COSTUREIRA"}, 2, conexao)
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 2, .nome = "BRUNO", .codempresa = "1", .cargahoraria = "1"}, 2, conexao)
        Marca(1, "04/03/2024", "08:00", "12:00", "13:00", "17:30")
        Marca(1, "05/03/2024", "08:00", "12:00", "13:00", "17:00")
        Assert.Equal("1", New Dadosferias().Gravarferias(New Dadosferias.feriasObj With {.codigo = 1, .codfuncionario = "2", .inicio = "06032024", .fim = "07032024", .tipo = "1"}, 2, conexao, "1", "Gestor"))
        Principal.Show()
    End Sub

    Private Sub Marca(funcionario As Integer, data As String, ParamArray horas() As String)
        For Each hora In horas
            marcacoes += 1
            Assert.True(New Dadosinseridos().GravarPontoInserido(1, data, hora, CStr(marcacoes), CStr(funcionario), "", "2", 2, conexao))
        Next
    End Sub

    Private Function Janela(Of T As Form)() As T
        Return Principal.MdiChildren.OfType(Of T)().Last()
    End Function

    Private Shared Sub Data(dia As ComboBox, mes As ComboBox, ano As ComboBox, valor As Date)
        dia.Text = Format(valor, "dd")
        mes.SelectedIndex = valor.Month - 1
        ano.Text = CStr(valor.Year)
    End Sub

    ''' <summary>O clique (OnClick) ou o duplo clique (OnDoubleClick) do usuário numa lista.</summary>
    Private Shared Sub Clica(lista As ListView, evento As String)
        GetType(ListView).GetMethod(evento, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(lista, {EventArgs.Empty})
    End Sub

    Private Shared Function Linhas(lista As ListView, ParamArray colunas() As Integer) As List(Of String)
        Return lista.Items.Cast(Of ListViewItem).Select(Function(item) String.Join(" ", colunas.Select(Function(c) item.SubItems(c).Text))).ToList
    End Function

    ''' <summary>
    ''' Abre no navegador o que a ação manda abrir. Não há navegador aqui, e o Mono 6.8 não abre um documento
    ''' (acha o xdg-open e desiste): Process.Start lança Win32Exception depois de o arquivo estar escrito, e o
    ''' arquivo é o resultado.
    ''' </summary>
    Private Shared Sub Navegador(acao As Action)
        Try
            acao()
        Catch ex As System.ComponentModel.Win32Exception When ex.StackTrace.Contains("Process.Start")
        End Try
    End Sub

    ''' <summary>
    ''' Responde às janelas modais enquanto vive: num diálogo de arquivo ou de pasta escolhe o caminho dado e
    ''' confirma; nas outras (MsgBox, InputBox, impressão) dá a resposta e o texto digitado, e guarda o texto.
    ''' </summary>
    Private Class Dialogos
        Implements IDisposable

        Public ReadOnly Textos As New List(Of String)
        Private ReadOnly caminho As String
        Private ReadOnly resposta As DialogResult
        Private ReadOnly digitado As String
        Private WithEvents Relogio As New Timer With {.Interval = 50}

        Public Sub New(caminho As String, Optional resposta As DialogResult = DialogResult.OK, Optional digitado As String = "")
            Me.caminho = caminho
            Me.resposta = resposta
            Me.digitado = digitado
            Relogio.Start()
        End Sub

        Private Shared Function Campo(objeto As Object, nome As String) As Object
            Dim tipo As Type = objeto.GetType()
            Do While tipo IsNot Nothing
                Dim achado As FieldInfo = tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance)
                If achado IsNot Nothing Then Return achado.GetValue(objeto)
                tipo = tipo.BaseType
            Loop
            Return Nothing
        End Function

        Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles Relogio.Tick
            For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not janela.Modal OrElse janela.IsDisposed Then Continue For
                Dim dono As Object = Campo(janela, "owner")
                If TypeOf dono Is FileDialog Then
                    DirectCast(dono, FileDialog).FileName = caminho
                    janela.DialogResult = DialogResult.OK
                ElseIf TypeOf dono Is FolderBrowserDialog Then
                    DirectCast(dono, FolderBrowserDialog).SelectedPath = caminho
                    janela.DialogResult = DialogResult.OK
                Else
                    Textos.Add(If(CStr(Campo(janela, "msgbox_text")), janela.Text))
                    For Each caixa In janela.Controls.OfType(Of TextBox)()
                        caixa.Text = digitado
                    Next
                    janela.DialogResult = resposta
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Relogio.Dispose()
        End Sub
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each filho In Principal.MdiChildren
            filho.Close()
        Next
        Principal.Close()
        Global.Carbon.My.MyProject.Forms.frmfolhaderelatorio.Close()
        For Each novo In Directory.GetFiles(saida).Except(arquivosantes).Concat(Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(pasta) & "*"))
            File.Delete(novo)
        Next
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        If configuracaoantes IsNot Nothing Then File.WriteAllText(configuracao, configuracaoantes)
    End Sub

    Private Function Espelho() As FrmJanelaRelatoriosFuncionarios
        Principal.Cmrelatoriodeponto.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.combodia0, relatorios.combomes0, relatorios.comboano0, #3/4/2024#)
        Data(relatorios.combodia1, relatorios.combomes1, relatorios.comboano1, #3/8/2024#)
        Return relatorios
    End Function

    <Fact>
    Public Sub Espelho_NoNavegadorComAsOpcoesQueAAbaGuarda()
        Base()
        ' Os dados do funcionário que o espelho mostra vêm das opções 183 (setor) e 168 (cargo) das configurações.
        Configuracoes.Gravar_opcao_padrao("183", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("168", False, App_Path)
        Dim relatorios = Espelho()
        relatorios.listafuncionarios.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "1").Checked = True
        relatorios.chksomadiaria.Checked = True
        relatorios.chkexibech.Checked = False
        Navegador(AddressOf relatorios.cmdvisuallizatela.PerformClick)

        Dim html As String = File.ReadAllText(App_Path() & "relatorioconvencional432024_832024.html")
        Assert.Contains("Funcionário: 1 - ANA", html)
        Assert.Contains("<td>04/03/2024</td><td>Seg</td><td>08:00</td><td>12:00</td><td>13:00</td><td>17:30</td><td>08:00</td><td>08:30</td>", html)
        Assert.Contains("Setor: PRODUCAO", html)
        Assert.DoesNotContain("Cargo:", html)
        Assert.DoesNotContain("BRUNO", html)
        relatorios.Close()

        ' A aba volta com as opções da última emissão.
        Dim outra = Espelho()
        Assert.True(outra.chksomadiaria.Checked)
        Assert.False(outra.chkexibech.Checked)
    End Sub

    <Fact>
    Public Sub Espelho_UmPdfPorFuncionarioNaPastaEscolhida()
        Base()
        Dim relatorios = Espelho()
        relatorios.chkselecionatodos.Checked = True
        Using New Dialogos(pasta)
            Navegador(AddressOf relatorios.cmdgeraimprime.PerformClick)
        End Using
        ' O nome como o programa o monta: a pasta, "\", o nome sem espaços, o código e as duas datas.
        For Each pdf In {pasta & "\ANA10403202408032024.pdf", pasta & "\BRUNO20403202408032024.pdf"}
            Dim texto As String = File.ReadAllText(pdf)
            File.Delete(pdf)
            Assert.StartsWith("%PDF", texto)
            Assert.Contains("ESPELHO DE PONTO", texto)
        Next
    End Sub

    <Fact>
    Public Sub Espelho_ImpressoDiretoSemAcentos()
        Base()
        ' A pasta em que caem os arquivos de App_Path() (sem MONO_IOMAP, o "\" de App_Path fica no nome).
        Dim relatorios = Espelho()
        relatorios.listafuncionarios.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "1").Checked = True
        Using New Modais()
            relatorios.CmdEnviaImpressao.PerformClick()
        End Using
        Dim impresso As String = Directory.GetFiles(saida, "*printtmp*.html").Single()
        Dim texto As String = File.ReadAllText(impresso)
        File.Delete(impresso)
        Assert.Contains("Funcionario: 1 - ANA", texto)
        Assert.Equal("Arquivo Impresso com Sucesso!", Principal.StatusServidor.Text)
    End Sub

    <Fact>
    Public Sub Geral_MarcacoesDoPeriodoImpressasEAjusteDoDiaMarcado()
        Base()
        Principal.ToolStripMenuItem12.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.combodia2, relatorios.combomes2, relatorios.comboano2, #3/4/2024#)
        Data(relatorios.combodia3, relatorios.combomes3, relatorios.comboano3, #3/6/2024#)
        relatorios.Cmdatualizarinformacoes.PerformClick()
        Assert.Equal({"04/03/2024 1 ANA 08:00 12:00 13:00 17:30 08:30",
                      "04/03/2024 2 BRUNO FALTA FALTA FALTA FALTA 00:00",
                      "05/03/2024 1 ANA 08:00 12:00 13:00 17:00 08:00",
                      "05/03/2024 2 BRUNO FALTA FALTA FALTA FALTA 00:00",
                      "06/03/2024 1 ANA FALTA FALTA FALTA FALTA 00:00",
                      "06/03/2024 2 BRUNO LICENC LICENC LICENC LICENC 00:00"}, Linhas(relatorios.ListaFuncionariosgeral, 1, 3, 4, 5, 6, 7, 8, 11))

        Navegador(AddressOf relatorios.cmdimprimerelatoriogeral.PerformClick)
        Assert.Contains("LICENC", File.ReadAllText(App_Path() & "RelatórioGeraldeMarcaçõesdePonto432024_632024.html"))

        relatorios.ListaFuncionariosgeral.Items(2).Selected = True
        Clica(relatorios.ListaFuncionariosgeral, "OnClick")
        relatorios.CmdAjustaPonto.PerformClick()
        Dim ajuste = Janela(Of FrmFerramentasdoPonto)()
        Assert.Equal(1, ajuste.TabFerramentas.SelectedIndex)
        Assert.Equal("1", ajuste.txtcodfuncionario.Text)
        Assert.Equal("05/03/2024", ajuste.lbldata.Text)
    End Sub

    <Fact>
    Public Sub Ferias_DoPeriodoImpressasEAbertasNoCadastro()
        Base()
        Principal.Mnurrelatorioferias.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.Combodia4, relatorios.combomes4, relatorios.comboano4, #3/1/2024#)
        Data(relatorios.Combodia5, relatorios.combomes5, relatorios.comboano5, #3/31/2024#)
        relatorios.cmdabreferias.PerformClick()
        Assert.Equal({"1 2 BRUNO 06/03/2024 07/03/2024 Licença"}, Linhas(relatorios.listaferias, 1, 2, 3, 4, 5, 6))
        Navegador(AddressOf relatorios.cmdimprimerelatorioferias.PerformClick)
        Assert.Contains("BRUNO", File.ReadAllText(App_Path() & "RelatóriodeFériasLicençasporPeríodo132024_3132024.html"))

        relatorios.listaferias.Items(0).Selected = True
        Clica(relatorios.listaferias, "OnDoubleClick")
        Assert.NotEmpty(Principal.MdiChildren.OfType(Of FrmCadCargaHoraria)())
    End Sub

    <Fact>
    Public Sub Dados_DosFuncionariosComOsCamposEscolhidos()
        Base()
        Principal.DadosDeFuncionáriosToolStripMenuItem.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        relatorios.Optopcaorelatoriodados0.Checked = True
        relatorios.chkopcaodados13.Checked = True
        relatorios.chkopcaodados6.Checked = True
        relatorios.chkopcaodados1.Checked = False
        Navegador(AddressOf relatorios.Cmdrelatoriodedados.PerformClick)
        Dim html As String = File.ReadAllText(App_Path() & "RelatóriodeDadosdeFuncionários.html")
        Assert.Contains("Cargo: COSTUREIRA<br>", html)
        Assert.Contains("Setor: PRODUCAO<br>", html)
        Assert.DoesNotContain("Endereço", html)
        Assert.Contains("Nome:BRUNO", html)
        Assert.Contains("Total de Registros: 02", html)
    End Sub

    <Fact>
    Public Sub Ajustes_AsMarcacoesManuaisDoPeriodo()
        Base()
        marcacoes += 1
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, "06/03/2024", "08:00", CStr(marcacoes), "1", "1:ESQUECEU O CRACHA", "4", 2, conexao))
        ' As senhas iniciais que CriarUsuariosIniciaisMySql grava não se decifram; trocadas, a lista dos usuários se lê.
        For Each usuario In {"1", "2"}
            Assert.Equal("1", New Dadosusuarios().AlteraSenhaUsuario(usuario, "123", 2, conexao))
        Next
        Principal.MnuRelatorioMarcacoesAjustadas.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.Combodia6, relatorios.ComboMes6, relatorios.ComboAno6, #3/1/2024#)
        Data(relatorios.Combodia7, relatorios.Combomes7, relatorios.Comboano7, #3/31/2024#)
        relatorios.CmdAnalisaDadosPontoManual.PerformClick()
        Assert.Equal({"1 Gestor (Senha Inicial: 123) 06/03/2024 08:00 1 ANA 1:ESQUECEU O CRACHA 4 INSERIDA MANUALMENTE"}, Linhas(relatorios.listainseridos, 1, 2, 3, 4, 5, 6, 7, 8, 9))
        Navegador(AddressOf relatorios.Button4.PerformClick)
        Assert.Contains("ESQUECEU", File.ReadAllText(App_Path() & "RelatóriodeAjustedePonto132024_3132024.html"))
    End Sub

End Class
