Imports System.IO
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' A janela principal (menus, barra, modo offline, avisos do início) e os cadastros de empresas,
''' funcionários, usuários e sub-cadastros, abertos pelos menus da janela principal com a sessão de
''' Sessao.Entrar (usuário 1 com todas as permissões).
''' </summary>
Public Class CadastrosTests
    Implements IDisposable

    ' A pasta do programa (config.ini, fotos, base offline, base Nitgen) volta como estava
    Private ReadOnly limpeza As Action = GuardaPasta()

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with no windows left open by
    ''' an earlier one.
    ''' </summary>
    Public Sub New()
        FechaJanelas()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose undoes what tests may leave behind: the fingerprint sample variable set by
        ' FichaComLeitor, any open windows, and then the program folder, which the delegate
        ' captured at construction restores.
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", Nothing)
        FechaJanelas()
        limpeza()
    End Sub

    ' As permissões do usuário 1 menos a de número dado
    Private Shared Sub RetiraPermissao(numero As Integer)
        ' The list alternates a permission number at each even index with its flag at the next odd
        ' index. For example, {"2","1","6","1"} becomes {"2","1","6","0"} after
        ' RetiraPermissao(6). The shared list is changed in place, so each test restores it from a
        ' copy it saved.
        For i = 0 To listapermissoesdousuario.Count - 1 Step 2
            If listapermissoesdousuario(i) = CStr(numero) Then listapermissoesdousuario(i + 1) = "0"
        Next
    End Sub

    ' O que a janela aberta mostra: título, abas escolhidas e título do sub-cadastro
    Private Shared Function Descreve(janela As Control) As String
        ' The walk is depth-first. Every control adds its text, the selected tab of a TabControl
        ' and the text of a control named lbltitulo, all joined with "|". An expected value such
        ' as "|Ajuste de Ponto" therefore matches only when that text appears after the first
        ' segment, not as the start of the window title.
        Dim partes As New List(Of String) From {janela.Text}
        For Each filho As Control In janela.Controls
            If TypeOf filho Is TabControl AndAlso DirectCast(filho, TabControl).SelectedTab IsNot Nothing Then partes.Add(DirectCast(filho, TabControl).SelectedTab.Text)
            If filho.Name = "lbltitulo" Then partes.Add(filho.Text)
            partes.Add(Descreve(filho))
        Next
        Return String.Join("|", partes)
    End Function

    ' (No Mono, a filha de uma janela principal descartada fica na lista, descartada.)
    Private Shared Function JanelasAbertas() As List(Of Form)
        ' Hidden and disposed forms are excluded, and so is the main window itself. Only the
        ' screens opened by a click are counted.
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Not f.IsDisposed AndAlso f IsNot Principal).ToList()
    End Function

    <Fact>
    Public Sub MenusEBarra_AbremATelaDoRotuloSoComAPermissaoDela()
        Sessao.Entrar()
        Dim p = Principal
        p.Show()
        ' Each case is a menu or toolbar item, text that must appear in the window it opens, and
        ' the permission that guards it. A permission of 0 means only the opening is checked,
        ' because no refusal is expected.
        Dim casos = New(Item As ToolStripItem, Tela As String, Permissao As Integer)() {
            (p.MnucadastroFuncionarios, "Cadastro de Funcionários", 2), (p.MnuUsuariosdosistema, "Cadastro de Usuários", 6),
            (p.ToolStripMenuItem5, "Feriados", 12), (p.Mnucadastroferias, "Férias / Licenças", 13),
            (p.SetoresDaEmpresaToolStripMenuItem, "Setores da Empresa", 7), (p.MotivosDeJustificativasOutrosToolStripMenuItem, "Motivos de Justificativas", 7),
            (p.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem, "Motivos de Ajuste do Ponto", 7), (p.MnucadastroEmpresas, "Cadastro de Empresas", 1),
            (p.COLETADEPONTOToolStripMenuItem, "Coleta de Ponto", 9),
            (p.CutToolStripMenuItem, "Intervalos Pré-assinalados", 14), (p.RedoToolStripMenuItem, "Turnos (CH)", 11), (p.Mnucadcargahoraria, "Escala Mensal", 10),
            (p.ToolStripMenuItem11, "Relatório Espelho de Ponto Eletrônico", 40), (p.Mnurrelatorioferias, "Férias / Licenças por Período", 41),
            (p.DadosDeFuncionáriosToolStripMenuItem, "|Dados de Funcionários", 43), (p.MnuRelatorioMarcacoesAjustadas, "Relatório de Ajustes", 41),
            (p.MnuRelatorioJornada, "Jornada de Trabalho", 0), (p.ToolStripMenuItem12, "Relatório Geral de Marcações por Período", 50),
            (p.ToolStripMenuItem6, "|Ajuste de Ponto", 15), (p.ApresentaçãoDeJustificativaToolStripMenuItem, "|Apresentação de Justificativa", 80),
            (p.mnuutilitarios, "|Utilitários", 131), (p.MnuGerarArquivoEJ, "|Arquivo Eletrônico de Jornada (AEJ)", 0),
            (p.MenuExportarAFD, "|Arquivo Fonte de Dados (AFD)", 0), (p.Mnuimportaafd, "|Importação de Marcações (AFD)", 131),
            (p.BancoDeHorasToolStripMenuItem, "|Banco de Horas", 136), (p.OptionsToolStripMenuItem, "|Ponto em Tempo Real", 39),
            (p.CmdDetectarSensorBiometrico, "Detectar Sensor Biométrico", 0), (p.ControleDePontoToolStripMenuItem, "Controle de Ponto", 24),
            (p.IndexToolStripMenuItem, "|Atualizar o Sistema", 0), (p.SearchToolStripMenuItem, "|Contactar o Suporte", 0),
            (p.LeitoresBiométricosCompatíveisToolStripMenuItem, "|Leitores Compatíveis", 0), (p.ContentsToolStripMenuItem, "|Sobre o Sistema", 0),
            (p.NewToolStripButton, "Cadastro de Funcionários", 2), (p.OpenToolStripButton, "Coleta de Ponto", 9),
            (p.PrintToolStripButton, "Escala Mensal", 10), (p.PrintPreviewToolStripButton, "|Ajuste de Ponto", 15),
            (p.Cmrelatoriodeponto, "Relatório Espelho de Ponto Eletrônico", 40)}
        ' The full permission list is saved once so that each case can start again from every
        ' permission after RetiraPermissao clears one.
        Dim todas As New List(Of String)(listapermissoesdousuario)
        For Each caso In casos
            caso.Item.PerformClick()
            Application.DoEvents()
            Dim abertas = JanelasAbertas()
            ' Exactly one screen may open. On failure the message names the item and describes
            ' every open window.
            Assert.True(abertas.Count = 1 AndAlso Descreve(abertas(0)).Contains(caso.Tela), caso.Item.Text & ": " & String.Join(" / ", abertas.Select(AddressOf Descreve)))
            ' The screen is closed here so that the next click again leaves a single open window.
            abertas(0).Close()
            If caso.Permissao = 0 Then Continue For
            RetiraPermissao(caso.Permissao)
            ' Modais collects the texts of message boxes shown while it is in scope. With the
            ' permission removed, the click must show only the refusal and open nothing.
            Using m As New Modais()
                caso.Item.PerformClick()
                Application.DoEvents()
                Assert.Equal({"FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!"}, m.Textos)
            End Using
            Assert.Empty(JanelasAbertas())
            ' A fresh copy is assigned so that the next RetiraPermissao does not change the saved
            ' list.
            listapermissoesdousuario = New List(Of String)(todas)
        Next
    End Sub

    <Fact>
    Public Sub Janelas_OrganizamEFecham()
        Sessao.Entrar()
        Principal.Show()
        Principal.MnucadastroEmpresas.PerformClick()
        Principal.MnuUsuariosdosistema.PerformClick()
        ' Tiling places the two child windows side by side, with the same top edge and different
        ' left edges. Cascading then offsets their tops.
        Principal.TileVerticalToolStripMenuItem.PerformClick()
        Dim filhas = Principal.MdiChildren
        Assert.Equal(filhas(0).Top, filhas(1).Top)
        Assert.NotEqual(filhas(0).Left, filhas(1).Left)
        Principal.CascadeToolStripMenuItem.PerformClick()
        Assert.NotEqual(filhas(0).Top, filhas(1).Top)
        Principal.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(Principal.MdiChildren)
    End Sub

    <Fact>
    Public Sub Exibir_EscondeEMostraBarraDeFerramentasEDeStatus()
        Sessao.Entrar()
        Principal.Show()
        Principal.ToolBarToolStripMenuItem.PerformClick()
        Principal.StatusBarToolStripMenuItem.PerformClick()
        Assert.False(Principal.BarraFerramentasPontoDigital.Visible)
        Assert.False(Principal.StatusStrip.Visible)
        Principal.ToolBarToolStripMenuItem.PerformClick()
        Assert.True(Principal.BarraFerramentasPontoDigital.Visible)
    End Sub

    <Fact>
    Public Sub ModoOffline_VoltarOnlineRecusadoPelaLicencaVoltaAoInicio()
        Sessao.Entrar()
        Dim janela = Principal
        janela.Show()
        ' The label is shown only in offline mode, so it is made visible before the click reaches
        ' it. The license refuses going back online, so the main window closes and the welcome
        ' window opens.
        janela.LblModoOFFLINE.Visible = True
        janela.LblModoOFFLINE.PerformClick()
        Application.DoEvents()
        Assert.True(janela.IsDisposed)
        Assert.True(Global.Carbon.My.MyProject.Forms.FrmBoasVindas.Visible)
    End Sub

    <Fact>
    Public Sub BarraDeStatus_CliqueAbreOCaminhoMostrado()
        Sessao.Entrar()
        ' O caminho mostrado é um programa que, aberto, deixa uma marca
        Dim marca = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim programa = marca & ".sh"
        ' The script creates the marker file when run, and chmod makes it executable.
        File.WriteAllText(programa, "#!/bin/sh" & vbLf & "touch " & marca & vbLf)
        Process.Start("chmod", "+x " & programa).WaitForExit()
        Principal.Show()
        ' The status text has the form used after a file is generated, and a click runs the path
        ' that follows "Caminho: ".
        Principal.StatusServidor.Text = "Arquivo Gerado! Caminho: " & programa
        Principal.StatusServidor.PerformClick()
        ' The script runs in its own process, so the marker may appear only after a delay.
        Espera(Function() File.Exists(marca))
        Assert.True(File.Exists(marca))
        File.Delete(marca)
        File.Delete(programa)
    End Sub

    ' Abre a janela principal com a opção 9011 (verificar atualização ao iniciar) dada
    Private Sub AbrePrincipalComOpcao9011(ligada As Boolean)
        ' The option is written to the program folder's settings before Show, because the update
        ' check is made when the main window opens.
        Configuracoes.Gravar_opcao_padrao("9011", ligada, App_Path())
        Principal.Show()
    End Sub

    <Fact>
    Public Sub Inicio_AvisaAtualizacaoQuandoAVersaoDoServidorDifere()
        Sessao.Entrar()
        AbrePrincipalComOpcao9011(True)
        ' O servidor de licenças (stand-in) não tem versão: difere da desta cópia
        Assert.True(Principal.Frameverificaatualizacao.Visible)
        ' The server reports no version, so the label is empty. The current-version label must
        ' show the same text as the About window.
        Assert.Equal("", Principal.lblversaoservidor.Text)
        Assert.Equal(Global.Carbon.My.MyProject.Forms.FrmSobre.lblversao.Text, Principal.lblversaoatual.Text)
        Assert.StartsWith("Carbon System - Ponto Digital.net (" & Sessao.CNPJ & ")", Principal.Text)
        ' "Agora não" hides the update frame. Outside the trial period the app frame must stay
        ' hidden as well.
        Principal.cmdagoranao.PerformClick()
        Assert.False(Principal.Frameverificaatualizacao.Visible)
        Assert.False(Principal.FrameGooglePlay.Visible)
    End Sub

    <Fact>
    Public Sub Inicio_EmPeriodoDeTestesMostraOAplicativoDePontoGPS()
        Sessao.Entrar()
        ' The trial flag is set only while the window opens and is cleared in Finally even if
        ' opening throws. The frame was already chosen at opening, so it stays visible after the
        ' flag is reset.
        periodoteste = True
        Try
            AbrePrincipalComOpcao9011(False)
        Finally
            periodoteste = False
        End Try
        Assert.True(Principal.FrameGooglePlay.Visible)
        Assert.False(Principal.Frameverificaatualizacao.Visible)
        Principal.Button2.PerformClick()
        Assert.False(Principal.FrameGooglePlay.Visible)
    End Sub

    Private Shared Function AbreEmpresas() As FrmCadEmpresas
        Principal.Show()
        Principal.MnucadastroEmpresas.PerformClick()
        Return DirectCast(Principal.ActiveMdiChild, FrmCadEmpresas)
    End Function

    Private Shared Function FotoGuardada(codigo As String, tipo As Integer, conexao As String) As Boolean
        ' Both a missing photo and an empty byte array count as not stored.
        Dim foto = New DadosFotos().RetornaFotoServidorAsByte(codigo, tipo, 2, conexao)
        Return foto IsNot Nothing AndAlso foto.Length > 0
    End Function

    <Fact>
    Public Sub Empresas_NovaSalvaOsCamposEModifica()
        Dim conexao = Sessao.Entrar()
        Dim empresa = AbreEmpresas()
        empresa.CmdNovo.PerformClick()
        ' Saving with an empty name only sets the error text on the name field and writes nothing.
        empresa.CmdSalvar.PerformClick()
        Assert.Equal("Preencha Nome ou Razão Social", empresa.epErro.GetError(empresa.txtrazaosocial))
        empresa.txtrazaosocial.Text = "PADARIA BOM PAO LTDA"
        empresa.txtfantasia.Text = "BOM-PAO"
        empresa.txtmunicipio.Text = "NITEROI"
        empresa.txtmunicipio1.Text = "MARICA"
        empresa.comboestado2.Text = "RJ"
        empresa.comboperfil.SelectedIndex = 1
        empresa.CmdSalvar.PerformClick()
        Assert.Equal("Empresa Cadastrada com Sucesso!", Principal.StatusServidor.Text)
        ' The session already holds company 1, so the new company gets code 2.
        Assert.Equal("2", empresa.lblcodigo.Text)
        Dim dados = New Dadosempresas().Retornadadosempresas("2", 2, conexao)
        ' The positions follow the Empresas read order: the trade name loses its hyphen, the CNPJ
        ' is the session's although none was typed, and position 57 receives the index chosen in
        ' comboperfil.
        Assert.Equal({"PADARIA BOM PAO LTDA", "BOMPAO", Sessao.CNPJ, "NITEROI", "MARICA", "RJ", "1"}, {dados(1), dados(5), dados(8), dados(17), dados(25), dados(47), dados(57)})

        empresa.CmdModificar.PerformClick()
        empresa.txtrazaosocial.Text = "PADARIA BOM PAO EIRELI"
        empresa.CmdSalvar.PerformClick()
        Assert.Equal("Registro de Empresa Alterado com Sucesso!", Principal.StatusServidor.Text)
        Assert.Equal("PADARIA BOM PAO EIRELI", New Dadosempresas().Retornadadosempresas("2", 2, conexao)(1))
        ' Num registro só de leitura, o primeiro Salvar só libera os campos
        empresa.CmdSalvar.PerformClick()
        Assert.Equal("Modificando Registro", empresa.Lblstatus.Text)
        Assert.False(empresa.txtrazaosocial.ReadOnly)
    End Sub

    <Fact>
    Public Sub Empresas_VoltaAvancaELocaliza()
        Dim conexao = Sessao.Entrar()
        Call New Dadosempresas().Gravarempresas(New Dadosempresas.empresasObj With {.codigo = 2, .razaosocial = "FILIAL"}, 2, conexao)
        Dim empresa = AbreEmpresas()
        ' From a new record, Voltar goes to the last company (2). The third Voltar stays on
        ' company 1 and reports that it is the first record.
        empresa.CmdVoltar.PerformClick()
        Assert.Equal("FILIAL", empresa.txtrazaosocial.Text)
        empresa.CmdVoltar.PerformClick()
        empresa.CmdVoltar.PerformClick()
        Assert.Equal("EMPRESA TESTE LTDA", empresa.txtrazaosocial.Text)
        Assert.Equal("Primeiro Registro!", Principal.StatusServidor.Text)
        empresa.CmdAvancar.PerformClick()
        empresa.CmdAvancar.PerformClick()
        Assert.Equal("FILIAL", empresa.txtrazaosocial.Text)
        Assert.Equal("Último Registro!", Principal.StatusServidor.Text)
        empresa.CmdLocalizar.PerformClick()
        Dim busca = DirectCast(Principal.ActiveMdiChild, FrmJanelaLocaliza)
        Assert.Equal(8, busca.tipobusca)
        ' A empresa escolhida na busca abre numa janela nova com os seus dados
        busca.CarbonFind1.Buscar()
        DirectCast(busca.CarbonFind1.Controls.Find("cmdselecionar", True)(0), Button).PerformClick()
        Dim aberta = Principal.MdiChildren.OfType(Of FrmCadEmpresas)().Last()
        Assert.NotSame(empresa, aberta)
        Assert.Equal({"1", "EMPRESA TESTE LTDA"}, {aberta.lblcodigo.Text, aberta.txtrazaosocial.Text})
    End Sub

    <Fact>
    Public Sub Empresas_ExcluiAEmpresaESuaLogoSoComConfirmacao()
        Dim conexao = Sessao.Entrar()
        ' Type 3 is the company logo and type 2 the employee photo, both stored under code "2", so
        ' the delete can be seen to remove only one of them.
        Call New Dadosempresas().Gravarempresas(New Dadosempresas.empresasObj With {.codigo = 2, .razaosocial = "FILIAL"}, 2, conexao)
        Call New DadosFotos().GravarfotosviaWEB(3, "2", {1, 2, 3}, 2, conexao)
        Call New DadosFotos().GravarfotosviaWEB(2, "2", {4, 5, 6}, 2, conexao)
        Dim empresa = AbreEmpresas()
        empresa.CmdVoltar.PerformClick()
        Using m As New Modais(DialogResult.No)
            empresa.CmdExcluir.PerformClick()
        End Using
        ' Reading with an empty code returns every company's fields in one flat list: 2 companies
        ' × 75 fields = 150. After the delete, 75 means one company remains.
        Assert.Equal(150, New Dadosempresas().Retornadadosempresas("", 2, conexao).Count)
        Using m As New Modais(DialogResult.Yes)
            empresa.CmdExcluir.PerformClick()
            ' The question joins the code and the company name with a carriage return.
            Assert.Equal({"Deseja Realmente Excluir o Registro 2 ?" & vbCr & "FILIAL"}, m.Textos)
        End Using
        Assert.Equal(75, New Dadosempresas().Retornadadosempresas("", 2, conexao).Count)
        Assert.False(FotoGuardada("2", 3, conexao))
        ' A foto do funcionário de mesmo código fica
        Assert.True(FotoGuardada("2", 2, conexao))
        ' Um cadastro novo, ainda não gravado, também se exclui: a janela fecha sem apagar nenhuma empresa
        empresa = DirectCast(Principal.ActiveMdiChild, FrmCadEmpresas)
        ' On a record that was never saved, a confirmed delete closes the form, and the company
        ' count stays at 75.
        empresa.CmdNovo.PerformClick()
        Using m As New Modais(DialogResult.Yes)
            empresa.CmdExcluir.PerformClick()
        End Using
        Assert.True(empresa.IsDisposed)
        Assert.Equal(75, New Dadosempresas().Retornadadosempresas("", 2, conexao).Count)
    End Sub

    <Fact>
    Public Sub Empresas_LogoDeArquivoGuardadaEExcluida()
        Dim conexao = Sessao.Entrar()
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg")
        Using imagem As New Drawing.Bitmap(8, 5)
            imagem.Save(arquivo, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim empresa = AbreEmpresas()
        ' Sem o nome a empresa não é gravada, e a captura não começa
        empresa.Piccapturafoto.PerformClick()
        Assert.False(empresa.MelnoRo1.Visible)
        empresa.txtrazaosocial.Text = "LOJA"
        ' With a name the company is saved as code 2 first. No capture device is found, so the
        ' panel opens offering the file option.
        empresa.Piccapturafoto.PerformClick()
        Assert.Equal("Dispositivo de Captura não encontrado! Utilize a opção Selecionar Arquivo!", Principal.StatusServidor.Text)
        Assert.True(empresa.MelnoRo1.Visible)
        EscolheArquivo(arquivo)
        DirectCast(empresa.MelnoRo1.Controls.Find("Piccarregafoto", True)(0), Button).PerformClick()
        Assert.Equal(New Drawing.Size(8, 5), empresa.picfoto.Image.Size)
        ' The file loaded through the panel is stored as the type 3 logo for company 2, at its 8×5
        ' size.
        Assert.True(FotoGuardada("2", 3, conexao))
        Using m As New Modais(DialogResult.Yes)
            empresa.Picexcluifoto.PerformClick()
        End Using
        Assert.False(FotoGuardada("2", 3, conexao))
        ' The local cache name is "C", then type 3, then code 2, giving C32.jpg, and it is removed
        ' together with the stored logo.
        Assert.False(File.Exists(App_Path() & "Fotos\C32.jpg"))
        File.Delete(arquivo)
    End Sub

    <Fact>
    Public Sub Empresas_CopiaOCNPJEF7TrocaPeloCampoDigitavel()
        Sessao.Entrar()
        Dim empresa = AbreEmpresas()
        empresa.CmdVoltar.PerformClick()
        empresa.lblcnpj.PerformClick()
        ' The label click copies the CNPJ as digits only.
        Assert.Equal("11222333000181", Clipboard.GetText())
        ' F7 reaches the form's KeyDown handler and swaps the CNPJ combo for the editable text
        ' box. That box may show a mask, so only its digits are compared.
        Dispara(empresa, "KeyDown", New KeyEventArgs(Keys.F7))
        Assert.False(empresa.combocnpj.Visible)
        Assert.True(empresa.txtcnpj.Visible)
        Assert.Equal("11222333000181", New String(empresa.txtcnpj.Text.Where(AddressOf Char.IsDigit).ToArray()))
    End Sub

    Private Shared Function AbreFuncionarios() As FrmCadFuncionarios
        Principal.Show()
        Principal.MnucadastroFuncionarios.PerformClick()
        Return DirectCast(Principal.ActiveMdiChild, FrmCadFuncionarios)
    End Function

    Private Shared Function DadosFuncionario(codigo As String, conexao As String) As List(Of String)
        Return New Dadosfuncionarios().Retornadadosfuncionarios(codigo, 2, conexao, False, False)
    End Function

    Private Shared Sub GravaFuncionario(codigo As Integer, nome As String, empresa As String, conexao As String)
        ' The barcode is set to the employee's code, so each employee gets a different one. The
        ' proximity-card test depends on employee 1 having barcode "1".
        Assert.Equal("1", New Dadosfuncionarios().Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = codigo, .nome = nome, .codempresa = empresa, .barras = CStr(codigo)}, 2, conexao))
    End Sub

    <Fact>
    Public Sub Funcionarios_NovoComOsCamposSalvoEMostradoDeVolta()
        Dim conexao = Sessao.Entrar()
        Dim ficha = AbreFuncionarios()
        ficha.CmdSalvar.PerformClick()
        ' Saving with no name only sets the error text on the name field.
        Assert.Equal("Digite ao menos o nome do Funcionário para salvar o registro!", ficha.epErro.GetError(ficha.txtnome))
        ficha.txtnome.Text = "JOANA SILVA"
        ficha.txtcpf.Text = "12345678909"
        ficha.txtnascimento.Text = "01021990"
        ficha.txtcargo.Text = "CAIXA"
        ficha.txtemail.Text = "joana@exemplo.com"
        ficha.chkenviaconfirmacao.Checked = True
        ficha.chkhe01.Checked = True
        ficha.txtpercentual01.Text = "50"
        ficha.OptSexoF.Checked = True
        ficha.optexperiencia2.Checked = True
        ficha.Comboescolaridade.SelectedIndex = 6
        ficha.opttiposalario2.Checked = True
        ' Typing the company code fills the company name straight away, before any save.
        ficha.txtcodempresa.Text = "1"
        Assert.Equal("EMPRESA TESTE LTDA", ficha.txtnomeempresa.Text)
        ficha.CmdSalvar.PerformClick()
        Assert.Equal("Funcionário Cadastrado com Sucesso!", Principal.StatusServidor.Text)
        ' Sem PIS nem código de barras, valem o código do funcionário
        Assert.Equal({"1", "1", "00000000001"}, {ficha.lblcodigo.Text, ficha.txtbarras.Text, ficha.txtPIS.Text})

        ficha.Close()
        ficha = AbreFuncionarios()
        ficha.CmdVoltar.PerformClick()
        ' When the record is reopened, the CPF and the birth date come back formatted. The stored
        ' e-mail also fills the confirmation field.
        Assert.Equal({"JOANA SILVA", "123.456.789-09", "01/02/1990", "CAIXA", "joana@exemplo.com", "50", "1"},
                     {ficha.txtnome.Text, ficha.txtcpf.Text, ficha.txtnascimento.Text, ficha.txtcargo.Text, ficha.txtconfirmaemail.Text, ficha.txtpercentual01.Text, ficha.txtcodempresa.Text})
        Assert.True(ficha.chkhe01.Checked AndAlso ficha.OptSexoF.Checked AndAlso ficha.optexperiencia2.Checked AndAlso ficha.opttiposalario2.Checked)
        Assert.Equal(6, ficha.Comboescolaridade.SelectedIndex)

        ' O mesmo CPF de novo: pergunta, e o Não deixa sem gravar
        ficha.CmdNovo.PerformClick()
        ficha.txtnome.Text = "OUTRA"
        ficha.txtcpf.Text = "12345678909"
        Using m As New Modais(DialogResult.No)
            ficha.CmdSalvar.PerformClick()
            Assert.Equal({"Existe(m) 1 registro(s) contendo o mesmo CPF!" & vbCrLf & "Deseja Continuar mesmo assim?"}, m.Textos)
        End Using
        ' Answering No to the duplicate-CPF question leaves employee 2 unwritten.
        Assert.Empty(DadosFuncionario("2", conexao))
    End Sub

    <Fact>
    Public Sub Funcionarios_ModificaEExcluiSoComAsPermissoes()
        Dim conexao = Sessao.Entrar()
        Dim todas As New List(Of String)(listapermissoesdousuario)
        GravaFuncionario(1, "ANA", "1", conexao)
        GravaFuncionario(2, "BRUNO", "2", conexao)
        Call New DadosFotos().GravarfotosviaWEB(2, "2", {1, 2, 3}, 2, conexao)
        ' A base offline que o login cria
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline("11222333000181", StrConexaoclientesuso(), False))
        Dim ficha = AbreFuncionarios()
        ' Voltar from a new record opens the last employee, code 2, who belongs to company 2.
        ficha.CmdVoltar.PerformClick()
        ' Sem a 127, só funcionários da empresa do usuário (1); sem a 60, nenhum
        RetiraPermissao(127)
        Using m As New Modais()
            ficha.CmdModificar.PerformClick()
            ficha.CmdExcluir.PerformClick()
            Assert.Equal(2, m.Textos.Count)
            Assert.All(m.Textos, Sub(texto) Assert.StartsWith("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!" & vbCr & "EMPRESA PERMITIDA", texto))
        End Using
        listapermissoesdousuario = New List(Of String)(todas)
        ' Without permission 60 only the delete is refused, and the record stays read-only.
        RetiraPermissao(60)
        Using m As New Modais()
            ficha.CmdExcluir.PerformClick()
            Assert.Equal({"FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!"}, m.Textos)
        End Using
        Assert.Equal("Somente Leitura", ficha.Lblstatusfunc.Text)
        listapermissoesdousuario = New List(Of String)(todas)

        ficha.CmdModificar.PerformClick()
        ficha.txtnome.Text = "BRUNO LIMA"
        ficha.CmdSalvar.PerformClick()
        Assert.Equal("BRUNO LIMA", DadosFuncionario("2", conexao)(3))
        ' A cópia offline do funcionário acompanha
        Assert.Equal(Drawing.Color.Green, Principal.StatusServidor.ForeColor)
        Assert.True(New CarbonOffline.DadosLocalDBLite().Verificasecodigofuncionarioexiste(Sessao.CNPJ, "2"))

        Using m As New Modais(DialogResult.Yes)
            ficha.CmdExcluir.PerformClick()
        End Using
        Assert.Empty(DadosFuncionario("2", conexao))
        ' The confirmed delete removes the type 2 photo together with the record and resets the
        ' form to a new record.
        Assert.False(FotoGuardada("2", 2, conexao))
        Assert.Equal("Foto e Registro Excluídos com Sucesso!", Principal.StatusServidor.Text)
        Assert.Equal("Novo Registro", ficha.lblcodigo.Text)
    End Sub

    ' Busca na CarbonFind como o usuário: digita, busca e escolhe o primeiro encontrado
    Private Shared Sub EscolheNaBusca(busca As CarbonFind.CarbonFind, texto As String)
        ' The controls are found by name anywhere inside the search control. Selecting takes the
        ' first result of the search.
        busca.Controls.Find("txtbusca", True)(0).Text = texto
        DirectCast(busca.Controls.Find("cmdbuscar", True)(0), Button).PerformClick()
        DirectCast(busca.Controls.Find("cmdselecionar", True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Funcionarios_VoltaAvancaELocalizaPeloNome()
        Dim conexao = Sessao.Entrar()
        GravaFuncionario(1, "ANA", "1", conexao)
        GravaFuncionario(2, "BRUNO", "1", conexao)
        Dim ficha = AbreFuncionarios()
        ' From a new record, the first Voltar shows employee 2 and the second shows employee 1.
        ' The third reports that the first record has been reached.
        ficha.CmdVoltar.PerformClick()
        ficha.CmdVoltar.PerformClick()
        Assert.Equal("ANA", ficha.txtnome.Text)
        ficha.CmdVoltar.PerformClick()
        Assert.Equal("Primeiro Registro!", Principal.StatusServidor.Text)
        ficha.CmdAvancar.PerformClick()
        ficha.CmdAvancar.PerformClick()
        Assert.Equal("BRUNO", ficha.txtnome.Text)
        Assert.Equal("Último Registro!", Principal.StatusServidor.Text)
        ficha.CmdLocalizar.PerformClick()
        EscolheNaBusca(DirectCast(Principal.ActiveMdiChild, FrmJanelaLocaliza).CarbonFind1, "ana")
        Dim achada = DirectCast(Principal.ActiveMdiChild, FrmCadFuncionarios)
        Assert.NotSame(ficha, achada)
        Assert.Equal("ANA", achada.txtnome.Text)
    End Sub

    <Fact>
    Public Sub Funcionarios_FotoDaCameraGuardadaRecarregadaEExcluida()
        Dim conexao = Sessao.Entrar()
        Dim amostra = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using imagem As New Drawing.Bitmap(12, 9)
            imagem.Save(amostra, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The variable is cleared in Finally as soon as the form has opened, yet the capture later
        ' still works, so the form reads the sample while it is being opened.
        Environment.SetEnvironmentVariable("CAMERA_SAMPLE", amostra)
        Dim ficha As FrmCadFuncionarios
        Try
            ficha = AbreFuncionarios()
        Finally
            Environment.SetEnvironmentVariable("CAMERA_SAMPLE", Nothing)
        End Try
        ' Sem o nome o funcionário não é gravado, e a captura não começa
        ficha.Piccapturafoto.PerformClick()
        Assert.False(ficha.MelnoRo1.Visible)
        ficha.txtnome.Text = "CARLA"
        ficha.Piccapturafoto.PerformClick()
        Assert.True(ficha.MelnoRo1.Visible)
        ' Capturing saves the employee as code 1, stores the image as the type 2 photo and closes
        ' the panel.
        DirectCast(ficha.MelnoRo1.Controls.Find("cmdcapturar", True)(0), Button).PerformClick()
        Assert.False(ficha.MelnoRo1.Visible)
        Assert.True(FotoGuardada("1", 2, conexao))
        ' The picture is cleared so that the reload must fetch the stored 12×9 image from the
        ' base.
        ficha.picfoto.Image = Nothing
        ficha.Piccarregafoto.PerformClick()
        Assert.Equal(New Drawing.Size(12, 9), ficha.picfoto.Image.Size)
        Using m As New Modais(DialogResult.Yes)
            ficha.Picexcluifoto.PerformClick()
        End Using
        Assert.False(FotoGuardada("1", 2, conexao))
        File.Delete(amostra)
    End Sub

    <Fact>
    Public Sub Funcionarios_EscalaEscolhidaAbertaEIndividualGerada()
        Dim conexao = Sessao.Entrar()
        Call New Dadoscargahorarias().Gravarcargahorarias(New Dadoscargahorarias.cargahorariasObj With {.codigo = 1, .nome = "COMERCIAL", .ativo = True, .datacadastro = "01/01/2024"}, 2, conexao)
        Dim ficha = AbreFuncionarios()
        ficha.txtnome.Text = "DANIEL"
        ficha.CmdcontroledeCargaHoraria.PerformClick()
        ' The name is typed but not saved. Choosing a schedule through the search saves employee 1
        ' with schedule 1 at read position 58.
        ficha.cmdselecionacargahoraria.PerformClick()
        EscolheNaBusca(ficha.CarbonFind1, "comercial")
        Assert.Equal("1", DadosFuncionario("1", conexao)(58))
        Assert.Equal("COMERCIAL", ficha.lbldescricaocarga.Text)
        ficha.cmdabrircargahoraria.PerformClick()
        Assert.Equal("COMERCIAL", DirectCast(Principal.ActiveMdiChild, FrmCadCargaHoraria).txtnome.Text)
        Principal.ActiveMdiChild.Close()
        ' The individual schedule is a new record, code 2, named after the employee. It is
        ' assigned to the employee and opened in its own window.
        ficha.cmdgeracargaindividual.PerformClick()
        Assert.Equal("2", DadosFuncionario("1", conexao)(58))
        Assert.Equal("DANIEL", New Dadoscargahorarias().Retornadadoscargahorarias("2", 2, conexao)(2))
        Assert.Equal("DANIEL", DirectCast(Principal.ActiveMdiChild, FrmCadCargaHoraria).txtnome.Text)
    End Sub

    <Fact>
    Public Sub Funcionarios_IntervaloPreAssinaladoEscolhidoEDispensado()
        Dim conexao = Sessao.Entrar()
        Call New Dadospreassinalados().Gravarassinalado(New Dadospreassinalados.preassinaladosObj With {.codigo = 3, .descricao = "ALMOCO", .saida = "12:00", .retorno = "13:00"}, 2, conexao)
        GravaFuncionario(1, "EVA", "1", conexao)
        Dim ficha = AbreFuncionarios()
        ficha.CmdVoltar.PerformClick()
        ' The break is chosen on tab 7, from a list of pre-set breaks that is shown on demand.
        ficha.tabdados.SelectedIndex = 7
        ficha.cmdselecionaintervalo.PerformClick()
        Assert.True(ficha.frameinterva.Visible)
        ficha.listviewintervalos.Items(0).Selected = True
        Clica(ficha.listviewintervalos, True)
        ' The chosen break, code 3, is saved at read position 59. Dispensing it writes "0".
        Assert.Equal("3", DadosFuncionario("1", conexao)(59))
        Assert.True(ficha.FramePreassinalado.Visible)
        Assert.Equal({"ALMOCO", "12:00", "13:00"}, {ficha.lbldescricao.Text, ficha.Lblhorariopre0.Text, ficha.Lblhorariopre1.Text})
        ficha.Cmdnaoutilizapreassinalado.PerformClick()
        Assert.Equal("0", DadosFuncionario("1", conexao)(59))
    End Sub

    <Fact>
    Public Sub Funcionarios_EmpresaPelaBuscaOuPeloCodigo()
        Dim conexao = Sessao.Entrar()
        Call New Dadosempresas().Gravarempresas(New Dadosempresas.empresasObj With {.codigo = 2, .razaosocial = "FILIAL CENTRO"}, 2, conexao)
        Dim ficha = AbreFuncionarios()
        ficha.tabdados.SelectedIndex = 2
        ficha.cmdbuscar.PerformClick()
        EscolheNaBusca(ficha.CarbonFind1, "filial")
        Assert.Equal({"2", "FILIAL CENTRO"}, {ficha.txtcodempresa.Text, ficha.txtnomeempresa.Text})
        ' Typing a code fills the company name. Code 9 matches no company, and the placeholder is
        ' shown instead.
        ficha.txtcodempresa.Text = "1"
        Assert.Equal("EMPRESA TESTE LTDA", ficha.txtnomeempresa.Text)
        ficha.txtcodempresa.Text = "9"
        Assert.Equal("SELECIONE A EMPRESA", ficha.txtnomeempresa.Text)
    End Sub

    ' O leitor escolhido na opção 02 e um dedo nele; o funcionário 1 aberto na ficha
    Private Function FichaComLeitor(leitor As Integer, conexao As String) As FrmCadFuncionarios
        ' Option "02" picks the fingerprint reader used by the form. The sample is 16 random bytes
        ' from a new Guid, so each run yields a different reading.
        Configuracoes.Gravar_opcaoint_padrao("02", CStr(leitor), App_Path())
        Dim dedo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        File.WriteAllBytes(dedo, Guid.NewGuid().ToByteArray())
        Environment.SetEnvironmentVariable("FINGERPRINT_SAMPLE", dedo)
        GravaFuncionario(1, "FABIO", "1", conexao)
        Dim ficha = AbreFuncionarios()
        ficha.CmdVoltar.PerformClick()
        Return ficha
    End Function

    <Fact>
    Public Sub Digital_Nitgen_CadastradaNaFichaENaBaseLocalEExcluida()
        Dim conexao = Sessao.Entrar()
        Dim ficha = FichaComLeitor(1, conexao)
        ' Every question is answered Yes, and no message text is expected. The template is then
        ' stored at read position 67.
        Using m As New Modais(DialogResult.Yes)
            ficha.cmdimpressaodigital.PerformClick()
            Assert.Empty(m.Textos)
        End Using
        Dim modelo = DadosFuncionario("1", conexao)(67)
        Assert.NotEqual("", modelo)
        Assert.True(ficha.piccapturada.Visible)
        ' A base local de impressões Nitgen, na pasta do programa (o código junta mais uma barra)
        Dim baselocal = App_Path() & "\basenitgenfuncionarios"
        ' The local print base must begin with employee code 1 followed by a tab.
        Assert.StartsWith("1" & vbTab, File.ReadAllText(baselocal & ".ISDB"))
        Using m As New Modais(DialogResult.Yes)
            Clica(ficha.picexcluiimpressao)
        End Using
        ' Removing the print empties position 67 again.
        Assert.Equal("", DadosFuncionario("1", conexao)(67))
        Assert.Equal("Impressão Digital removida com sucesso!", Principal.StatusServidor.Text)
    End Sub

    <Fact>
    Public Sub Digital_DigitalPersona_CadastradaAoConcluir()
        Dim conexao = Sessao.Entrar()
        Dim ficha = FichaComLeitor(2, conexao)
        ' Reader 2 opens the capture window. A finger is chosen by its button text, and the code
        ' waits for Concluir to become enabled before clicking it.
        ficha.cmdimpressaodigital.PerformClick()
        Dim captura = Global.Carbon.My.MyProject.Forms.frmcapturadigitalpersona
        Assert.True(captura.Visible)
        Dim dedo = EncontraBotao(captura, "Indicador direito")
        dedo.PerformClick()
        Dim concluir = EncontraBotao(captura, "&Concluir")
        Espera(Function() concluir.Enabled)
        concluir.PerformClick()
        ' The template saved for this reader begins with "<", and the capture window is disposed
        ' when it concludes.
        Assert.StartsWith("<", DadosFuncionario("1", conexao)(67))
        Assert.True(captura.IsDisposed)
    End Sub

    <Fact>
    Public Sub Digital_IDBio_CadastradaAoCapturar()
        Dim conexao = Sessao.Entrar()
        Dim ficha = FichaComLeitor(3, conexao)
        ' Reader 3 uses the same capture window, but its capture button is enabled at once. The
        ' code waits until the instruction label reports the capture.
        ficha.cmdimpressaodigital.PerformClick()
        Dim captura = Global.Carbon.My.MyProject.Forms.frmcapturadigitalpersona
        Dim capturar = DirectCast(captura.Controls.Find("cmdcapturar", True)(0), Button)
        Assert.True(capturar.Enabled)
        capturar.PerformClick()
        Espera(Function() captura.lblinstrucoes.Text.StartsWith("Capturado"))
        Assert.Equal("Capturado com Sucesso! Código: 1 - FABIO", captura.lblinstrucoes.Text)
        Assert.StartsWith("SUNSU", DadosFuncionario("1", conexao)(67))
    End Sub

    ''' <summary>
    ''' The search is depth-first and compares the full text, including the "&amp;" that marks the
    ''' accelerator key.
    ''' </summary>
    Private Shared Function EncontraBotao(onde As Control, texto As String) As Button
        For Each filho As Control In onde.Controls
            If TypeOf filho Is Button AndAlso filho.Text = texto Then Return DirectCast(filho, Button)
            Dim achado = EncontraBotao(filho, texto)
            If achado IsNot Nothing Then Return achado
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub CartaoDeProximidade_LidoDaPortaSerialViraCodigoDeBarras()
        ' O leitor é um par pty do socat (com ptymodem.so no LD_PRELOAD) na porta da opção 112: o
        ' teste escreve na outra ponta os três bytes do cartão 01 2A 03, que a ficha lê em decimal com o
        ' zero à esquerda de cada byte: 012A03, não 12A3 (4771)
        Dim conexao = Sessao.Entrar()
        Dim leitor = Path.Combine(Path.GetTempPath(), "leitor" & Guid.NewGuid().ToString("N"))
        ' socat links two pseudo-terminals. The form reads from end A, set in option 112, and the
        ' test writes to end B.
        Dim socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & leitor & "A pty,raw,echo=0,link=" & leitor & "B") With {.UseShellExecute = False})
        Try
            Espera(Function() File.Exists(leitor & "A") AndAlso File.Exists(leitor & "B"))
                Configuracoes.Gravar_opcaotexto_padrao("112", leitor & "A", App_Path())
            GravaFuncionario(1, "GABRIEL", "1", conexao)
            GravaFuncionario(2, "HELENA", "1", conexao)
            Dim ficha = AbreFuncionarios()
            ficha.CmdVoltar.PerformClick()
            ' After the click the code waits half a second so that the form has its port open
            ' before the three card bytes are written. It then waits until a message box appears.
            Dim aproxima = Sub(m As Modais)
                               ficha.cmdcartaoproximidade.PerformClick()
                               Threading.Thread.Sleep(500)
                               Using cartao = File.OpenWrite(leitor & "B")
                                   cartao.Write({&H1, &H2A, &H3}, 0, 3)
                               End Using
                               Espera(Function() m.Textos.Count > 0)
                           End Sub
            ' A ficha já tem código de barras: pergunta antes de trocar
            Using m As New Modais(DialogResult.Yes)
                aproxima(m)
                Assert.StartsWith("Deseja alterar o Código de Barras Atual", m.Textos.Single())
            End Using
            ' The byte string 012A03 read as a hexadecimal number is 1×65536 + 42×256 + 3 = 76291,
            ' which becomes the new barcode.
            Assert.Equal("76291", DadosFuncionario("2", conexao)(2))
            ' O mesmo cartão em outro funcionário é recusado
            ficha.CmdVoltar.PerformClick()
            Using m As New Modais()
                aproxima(m)
                Assert.StartsWith("Este Cartão pertence ao Funcionário Abaixo:" & vbCr & "Código:2", m.Textos.Single())
            End Using
            Assert.Equal("1", DadosFuncionario("1", conexao)(2))
        Finally
            ' socat is killed in Finally so that the pseudo-terminals do not outlive a failed
            ' test.
            socat.Kill()
            socat.WaitForExit()
        End Try
    End Sub

    Private Shared Function AbreUsuarios() As FrmCadUsuarios
        Principal.Show()
        Principal.MnuUsuariosdosistema.PerformClick()
        Return DirectCast(Principal.ActiveMdiChild, FrmCadUsuarios)
    End Function

    Private Shared Function DadosUsuario(codigo As String, conexao As String) As List(Of String)
        Return New Dadosusuarios().Retornadadosusuario(codigo, 2, conexao)
    End Function

    ' Um usuário 3 da empresa dada, sem permissões gravadas
    Private Shared Sub GravaUsuario(nome As String, empresa As String, conexao As String)
        ' The company code is carried in the expiracao field, which is read at position 7.
        Assert.Equal("1", New Dadosusuarios().Gravarusuario(New Dadosusuarios.usuariosObj With {.codigo = 3, .nome = nome, .ativo = True, .expiracao = empresa}, 2, conexao))
    End Sub

    <Fact>
    Public Sub Usuarios_NovoComSenha123ModificadoEExcluido()
        Dim conexao = Sessao.Entrar()
        ' Type 9 is the user photo and type 2 the employee photo, both stored under code "3".
        Call New DadosFotos().GravarfotosviaWEB(9, "3", {1, 2, 3}, 2, conexao)
        Call New DadosFotos().GravarfotosviaWEB(2, "3", {4, 5, 6}, 2, conexao)
        Dim usuario = AbreUsuarios()
        usuario.txtnome.Text = "MARTA"
        usuario.ComboEmpresas.SelectedIndex = 0
        Using m As New Modais()
            usuario.CmdSalvar.PerformClick()
            Assert.Equal({"Registro Gravado com Sucesso!" & Chr(13) & "Senha Inicial do Usuário: 123"}, m.Textos)
        End Using
        ' Positions 0, 1, 3, 7 and 8 are code, name, active, expiracao (the company chosen at
        ' combo index 0) and password. The new user's password starts as "123".
        Assert.Equal({"3", "MARTA", "1", "1", "123"}, DadosUsuario("3", conexao).Where(Function(x, i) {0, 1, 3, 7, 8}.Contains(i)))
        ' As permissões marcadas na tela (nenhuma) gravadas para o usuário novo
        Assert.Equal(151, New Dadosusuarios().Retornalistapermissoesdousuario("3", 2, conexao).Count \ 2)

        usuario.CmdModificar.PerformClick()
        usuario.txtnome.Text = "MARTA SOUZA"
        usuario.CmdSalvar.PerformClick()
        Assert.Equal("MARTA SOUZA", DadosUsuario("3", conexao)(1))

        Using m As New Modais(DialogResult.Yes)
            usuario.CmdExcluir.PerformClick()
        End Using
        ' A user that is not found is read as "NAOENCONTRADO" followed by the code that was asked
        ' for.
        Assert.Equal({"NAOENCONTRADO", "3"}, DadosUsuario("3", conexao))
        Assert.False(FotoGuardada("3", 9, conexao))
        ' A foto do funcionário de mesmo código fica
        Assert.True(FotoGuardada("3", 2, conexao))
        Assert.True(usuario.IsDisposed)
        Assert.IsType(Of FrmCadUsuarios)(Principal.ActiveMdiChild)
    End Sub

    <Fact>
    Public Sub Usuarios_PermissoesGravadasValemNoProximoLogin()
        Dim conexao = Sessao.Entrar()
        GravaUsuario("NINA", "1", conexao)
        Dim usuario = AbreUsuarios()
        usuario.CmdVoltar.PerformClick()
        Assert.Equal("NINA", usuario.txtnome.Text)
        usuario.cmdpermissoes.PerformClick()
        Assert.True(usuario.framepermissoes.Visible)
        ' Sem permissões gravadas, a tela mostra as do usuário logado: desmarca todas
        usuario.chkmarcachecks.Checked = True
        usuario.chkmarcachecks.Checked = False
        usuario.chkopcao2.Checked = True
        usuario.chkopcao54.Checked = True
        usuario.cmdsalvaacessos.PerformClick()
        Assert.False(usuario.framepermissoes.Visible)
        ' Reabertas e gravadas de novo sem mudança, ficam como estavam
        usuario.chkopcao54.Checked = False
        usuario.cmdpermissoes.PerformClick()
        Assert.True(usuario.chkopcao54.Checked AndAlso usuario.chkopcao2.Checked AndAlso Not usuario.chkopcao59.Checked)
        usuario.cmdsalvaacessos.PerformClick()
        ' Sem conexão com a base, nada é carregado e a tela diz por quê
        ConexaoClienteCrypt = conexao & "_fora"
        usuario.cmdpermissoes.PerformClick()
        ConexaoClienteCrypt = conexao
        Assert.Equal("Não foi Possível carregar Lista de Permissões de Acesso! Verifique sua Conexão...", Principal.StatusServidor.Text)
        Assert.False(usuario.framepermissoes.Visible)
        usuario.Close()

        ' O próximo login do usuário 3 carrega as permissões dele
        CodigoUsuarioLogado = "3"
        listapermissoesdousuario = New Dadosusuarios().Retornalistapermissoesdousuario("3", 2, conexao)
        Assert.True(verificaseusuariotempermissao(54))
        Principal.MnucadastroFuncionarios.PerformClick()
        Assert.IsType(Of FrmCadFuncionarios)(Principal.ActiveMdiChild)
        Using m As New Modais()
            Principal.MnuUsuariosdosistema.PerformClick()
            Assert.Equal({"FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!"}, m.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub Usuarios_SenhaAlteradaSoComAPermissao138()
        Dim conexao = Sessao.Entrar()
        GravaUsuario("OTAVIO", "1", conexao)
        Dim usuario = AbreUsuarios()
        usuario.CmdVoltar.PerformClick()
        usuario.cmdajustarsenhapasso1.PerformClick()
        Assert.True(usuario.framesenha.Visible)
        usuario.txtpass.Text = "s3nh@"
        Using m As New Modais()
            usuario.cmdajustasenha.PerformClick()
            Assert.Equal({"Senha Alterada Com Sucesso!"}, m.Textos)
        End Using
        ' The new password is read back as plain text at position 8.
        Assert.Equal("s3nh@", DadosUsuario("3", conexao)(8))
        RetiraPermissao(138)
        Using m As New Modais()
            usuario.cmdajustarsenhapasso1.PerformClick()
            Assert.Equal({"FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!"}, m.Textos)
        End Using
        ' When the permission is refused, the password frame is not opened.
        Assert.False(usuario.framesenha.Visible)
    End Sub

    <Fact>
    Public Sub Usuarios_VoltaAvancaLocalizaEFoto()
        Dim conexao = Sessao.Entrar()
        GravaUsuario("PAULO", "1", conexao)
        Assert.Equal("1", New Dadosusuarios().Gravarusuario(New Dadosusuarios.usuariosObj With {.codigo = 4, .nome = "QUITERIA", .ativo = True, .expiracao = "1"}, 2, conexao))
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg")
        Using imagem As New Drawing.Bitmap(7, 4)
            imagem.Save(arquivo, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim usuario = AbreUsuarios()
        ' From a new record, Voltar shows the last user, code 4, and then code 3. Two Avancar
        ' clicks come back to code 4 and report the last record.
        usuario.CmdVoltar.PerformClick()
        Assert.Equal("QUITERIA", usuario.txtnome.Text)
        usuario.CmdVoltar.PerformClick()
        Assert.Equal("PAULO", usuario.txtnome.Text)
        usuario.CmdAvancar.PerformClick()
        usuario.CmdAvancar.PerformClick()
        Assert.Equal("QUITERIA", usuario.txtnome.Text)
        Assert.Equal("Último Registro!", Principal.StatusServidor.Text)
        usuario.Piccapturafoto.PerformClick()
        EscolheArquivo(arquivo)
        DirectCast(usuario.MelnoRo1.Controls.Find("Piccarregafoto", True)(0), Button).PerformClick()
        ' The file loaded through the panel is stored as the type 9 photo for user 4.
        Assert.True(FotoGuardada("4", 9, conexao))
        usuario.picfoto.Image = Nothing
        usuario.Piccarregafoto.PerformClick()
        Assert.Equal(New Drawing.Size(7, 4), usuario.picfoto.Image.Size)
        usuario.CmdLocalizar.PerformClick()
        ' The user found by the search opens in a new form, not in the current one.
        EscolheNaBusca(DirectCast(Principal.ActiveMdiChild, FrmJanelaLocaliza).CarbonFind1, "paulo")
        Dim achado = DirectCast(Principal.ActiveMdiChild, FrmCadUsuarios)
        Assert.NotSame(usuario, achado)
        Assert.Equal("PAULO", achado.txtnome.Text)
        File.Delete(arquivo)
    End Sub

    <Fact>
    Public Sub SubCadastros_SetorIncluidoPeloMenuApareceNaFichaDoFuncionario()
        Dim conexao = Sessao.Entrar()
        Principal.Show()
        Principal.SetoresDaEmpresaToolStripMenuItem.PerformClick()
        Dim janela = DirectCast(Principal.ActiveMdiChild, FrmSubCadastros)
        ' The description typed in the sub-register control is included and the window is closed
        ' through the control's own buttons.
        janela.CarbonSubCadastros1.Controls.Find("txtdescricao", True)(0).Text = "EXPEDICAO"
        DirectCast(janela.CarbonSubCadastros1.Controls.Find("cmdincluir", True)(0), Button).PerformClick()
        DirectCast(janela.CarbonSubCadastros1.Controls.Find("cmdfechar", True)(0), Button).PerformClick()
        Assert.True(janela.IsDisposed)
        Dim ficha = AbreFuncionarios()
        ficha.tabdados.SelectedIndex = 2
        ' The sector list on tab 2 of the employee form is read when the form opens, so the sector
        ' included before must already be in it.
        Assert.Contains("EXPEDICAO", ficha.combosetor.Items.Cast(Of String))
    End Sub

End Class
