Partial Class FrmTelaPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTelaPrincipal))
        Me.MenuStripPontoDigital = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnucadastroFuncionarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuUsuariosdosistema = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnucadastroferias = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetoresDaEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MotivosDeJustificativasOutrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnucadastroEmpresas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COLETADEPONTOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnucadcargahoraria = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnurelatorios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnurrelatorioferias = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.DadosDeFuncionáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuRelatorioMarcacoesAjustadas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRelatorioJornada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioDetalhadoDeHorasExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApresentaçãoDeJustificativaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuutilitarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGerarArquivoEJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExportarAFD = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnuimportaafd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControladorDeAlertaDePontoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancoDeHorasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdDetectarSensorBiometrico = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControleDePontoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LeitoresBiométricosCompatíveisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PontoDigitalNaInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PONTODIGITALToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusServidor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusAlerta = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbltemporegressivo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuAgendamento = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDeFuncionáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDeTurmasDiasEHoráriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDaEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrocarDeUsuárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnuagendamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioDeAgendamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AGENDAONLINEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarraFerramentasAgendamentoOnline = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CmdCadastroServicos = New System.Windows.Forms.ToolStripButton()
        Me.CmdcontroleAgendamentos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.BarraFerramentasPontoDigital = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Cmrelatoriodeponto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cmdfecharsistema = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblModoOFFLINE = New System.Windows.Forms.ToolStripLabel()
        Me.PicSemFoto = New System.Windows.Forms.PictureBox()
        Me.Frameverificaatualizacao = New System.Windows.Forms.Panel()
        Me.cmdagoranao = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Chkverificatualizacao = New System.Windows.Forms.CheckBox()
        Me.lblversaoservidor = New System.Windows.Forms.Label()
        Me.lblversaoatual = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdatualiza = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tempoalerta = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.temporizadordispositivo = New System.Windows.Forms.Timer(Me.components)
        Me.temporegressivo = New System.Windows.Forms.Timer(Me.components)
        Me.FrameGooglePlay = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CmdAbreGooglePlay = New System.Windows.Forms.Button()
        Me.MenuStripPontoDigital.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.MenuAgendamento.SuspendLayout()
        Me.BarraFerramentasAgendamentoOnline.SuspendLayout()
        Me.BarraFerramentasPontoDigital.SuspendLayout()
        CType(Me.PicSemFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frameverificaatualizacao.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameGooglePlay.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStripPontoDigital
        '
        Me.MenuStripPontoDigital.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStripPontoDigital.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.COLETADEPONTOToolStripMenuItem, Me.EditMenu, Me.Mnurelatorios, Me.ToolsMenu, Me.WindowsMenu, Me.ViewMenu, Me.ConfiguraçõesToolStripMenuItem, Me.HelpMenu, Me.PONTODIGITALToolStripMenuItem})
        Me.MenuStripPontoDigital.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripPontoDigital.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStripPontoDigital.Name = "MenuStripPontoDigital"
        Me.MenuStripPontoDigital.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.MenuStripPontoDigital.Size = New System.Drawing.Size(1023, 30)
        Me.MenuStripPontoDigital.TabIndex = 0
        Me.MenuStripPontoDigital.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnucadastroFuncionarios, Me.MnuUsuariosdosistema, Me.ToolStripSeparator3, Me.ToolStripMenuItem5, Me.Mnucadastroferias, Me.ToolStripSeparator4, Me.PrintPreviewToolStripMenuItem, Me.MnucadastroEmpresas, Me.ToolStripSeparator5, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripSeparator7, Me.ExitToolStripMenuItem})
        Me.FileMenu.Image = CType(resources.GetObject("FileMenu.Image"), System.Drawing.Image)
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(95, 28)
        Me.FileMenu.Text = "&Cadastros"
        '
        'MnucadastroFuncionarios
        '
        Me.MnucadastroFuncionarios.Image = CType(resources.GetObject("MnucadastroFuncionarios.Image"), System.Drawing.Image)
        Me.MnucadastroFuncionarios.ImageTransparentColor = System.Drawing.Color.Black
        Me.MnucadastroFuncionarios.Name = "MnucadastroFuncionarios"
        Me.MnucadastroFuncionarios.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MnucadastroFuncionarios.Size = New System.Drawing.Size(284, 22)
        Me.MnucadastroFuncionarios.Text = "&Funcionários"
        '
        'MnuUsuariosdosistema
        '
        Me.MnuUsuariosdosistema.Image = CType(resources.GetObject("MnuUsuariosdosistema.Image"), System.Drawing.Image)
        Me.MnuUsuariosdosistema.ImageTransparentColor = System.Drawing.Color.Black
        Me.MnuUsuariosdosistema.Name = "MnuUsuariosdosistema"
        Me.MnuUsuariosdosistema.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.MnuUsuariosdosistema.Size = New System.Drawing.Size(284, 22)
        Me.MnuUsuariosdosistema.Text = "&Usuários do Sistema"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(281, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(284, 22)
        Me.ToolStripMenuItem5.Text = "&Feriados (Nacionais e Regionais)"
        '
        'Mnucadastroferias
        '
        Me.Mnucadastroferias.Image = CType(resources.GetObject("Mnucadastroferias.Image"), System.Drawing.Image)
        Me.Mnucadastroferias.ImageTransparentColor = System.Drawing.Color.Black
        Me.Mnucadastroferias.Name = "Mnucadastroferias"
        Me.Mnucadastroferias.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.Mnucadastroferias.Size = New System.Drawing.Size(284, 22)
        Me.Mnucadastroferias.Text = "&Férias / Licenças / Outros"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(281, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetoresDaEmpresaToolStripMenuItem, Me.MotivosDeJustificativasOutrosToolStripMenuItem, Me.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem})
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "&Sub-cadastros"
        '
        'SetoresDaEmpresaToolStripMenuItem
        '
        Me.SetoresDaEmpresaToolStripMenuItem.Image = CType(resources.GetObject("SetoresDaEmpresaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetoresDaEmpresaToolStripMenuItem.Name = "SetoresDaEmpresaToolStripMenuItem"
        Me.SetoresDaEmpresaToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.SetoresDaEmpresaToolStripMenuItem.Text = "Setores da Empresa"
        '
        'MotivosDeJustificativasOutrosToolStripMenuItem
        '
        Me.MotivosDeJustificativasOutrosToolStripMenuItem.Image = CType(resources.GetObject("MotivosDeJustificativasOutrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MotivosDeJustificativasOutrosToolStripMenuItem.Name = "MotivosDeJustificativasOutrosToolStripMenuItem"
        Me.MotivosDeJustificativasOutrosToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.MotivosDeJustificativasOutrosToolStripMenuItem.Text = "Motivos de Justificativas (Outros)"
        '
        'MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem
        '
        Me.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem.Image = CType(resources.GetObject("MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem.Name = "MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem"
        Me.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem.Text = "Motivos de Ajuste de Ponto (Incluir/Desconsiderar)"
        '
        'MnucadastroEmpresas
        '
        Me.MnucadastroEmpresas.Image = CType(resources.GetObject("MnucadastroEmpresas.Image"), System.Drawing.Image)
        Me.MnucadastroEmpresas.Name = "MnucadastroEmpresas"
        Me.MnucadastroEmpresas.Size = New System.Drawing.Size(284, 22)
        Me.MnucadastroEmpresas.Text = "Cadastro de Empresas ( Empregadores)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(281, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.PrintToolStripMenuItem.Text = "Controlar outra empresa"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(284, 22)
        Me.ToolStripMenuItem4.Text = "Trocar de Usuário"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(281, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ExitToolStripMenuItem.Text = "Sai&r"
        '
        'COLETADEPONTOToolStripMenuItem
        '
        Me.COLETADEPONTOToolStripMenuItem.Image = CType(resources.GetObject("COLETADEPONTOToolStripMenuItem.Image"), System.Drawing.Image)
        Me.COLETADEPONTOToolStripMenuItem.Name = "COLETADEPONTOToolStripMenuItem"
        Me.COLETADEPONTOToolStripMenuItem.Size = New System.Drawing.Size(128, 28)
        Me.COLETADEPONTOToolStripMenuItem.Text = "Coleta de Ponto"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.Mnucadcargahoraria})
        Me.EditMenu.Image = CType(resources.GetObject("EditMenu.Image"), System.Drawing.Image)
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(181, 28)
        Me.EditMenu.Text = "Controle de Carga Horária"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.CutToolStripMenuItem.Text = "Intervalos Pré-Assinalados"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.RedoToolStripMenuItem.Text = "Horários de Trabalho (Turnos)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(268, 6)
        '
        'Mnucadcargahoraria
        '
        Me.Mnucadcargahoraria.Image = CType(resources.GetObject("Mnucadcargahoraria.Image"), System.Drawing.Image)
        Me.Mnucadcargahoraria.ImageTransparentColor = System.Drawing.Color.Black
        Me.Mnucadcargahoraria.Name = "Mnucadcargahoraria"
        Me.Mnucadcargahoraria.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Mnucadcargahoraria.Size = New System.Drawing.Size(271, 22)
        Me.Mnucadcargahoraria.Text = "&Escala Mensal de Horários"
        '
        'Mnurelatorios
        '
        Me.Mnurelatorios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.Mnurrelatorioferias, Me.ToolStripSeparator20, Me.DadosDeFuncionáriosToolStripMenuItem, Me.ToolStripSeparator21, Me.RelatórioDetalhadoDeHorasExtrasToolStripMenuItem, Me.MnuRelatorioMarcacoesAjustadas, Me.MnuRelatorioJornada, Me.ToolStripMenuItem12})
        Me.Mnurelatorios.Image = CType(resources.GetObject("Mnurelatorios.Image"), System.Drawing.Image)
        Me.Mnurelatorios.Name = "Mnurelatorios"
        Me.Mnurelatorios.Size = New System.Drawing.Size(95, 28)
        Me.Mnurelatorios.Text = "&Relatórios"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(355, 30)
        Me.ToolStripMenuItem11.Text = "&Relatório Espelho de Ponto Eletrônico"
        '
        'Mnurrelatorioferias
        '
        Me.Mnurrelatorioferias.Image = CType(resources.GetObject("Mnurrelatorioferias.Image"), System.Drawing.Image)
        Me.Mnurrelatorioferias.Name = "Mnurrelatorioferias"
        Me.Mnurrelatorioferias.Size = New System.Drawing.Size(355, 30)
        Me.Mnurrelatorioferias.Text = "Férias/Licenças cadastradas por Período"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(352, 6)
        '
        'DadosDeFuncionáriosToolStripMenuItem
        '
        Me.DadosDeFuncionáriosToolStripMenuItem.Image = CType(resources.GetObject("DadosDeFuncionáriosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DadosDeFuncionáriosToolStripMenuItem.Name = "DadosDeFuncionáriosToolStripMenuItem"
        Me.DadosDeFuncionáriosToolStripMenuItem.Size = New System.Drawing.Size(355, 30)
        Me.DadosDeFuncionáriosToolStripMenuItem.Text = "Dados de Funcionários"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(352, 6)
        '
        'MnuRelatorioMarcacoesAjustadas
        '
        Me.MnuRelatorioMarcacoesAjustadas.Image = CType(resources.GetObject("MnuRelatorioMarcacoesAjustadas.Image"), System.Drawing.Image)
        Me.MnuRelatorioMarcacoesAjustadas.Name = "MnuRelatorioMarcacoesAjustadas"
        Me.MnuRelatorioMarcacoesAjustadas.Size = New System.Drawing.Size(355, 30)
        Me.MnuRelatorioMarcacoesAjustadas.Text = "Relatório de Marcações Ajustadas (Ponto Manual)"
        '
        'MnuRelatorioJornada
        '
        Me.MnuRelatorioJornada.Image = CType(resources.GetObject("MnuRelatorioJornada.Image"), System.Drawing.Image)
        Me.MnuRelatorioJornada.Name = "MnuRelatorioJornada"
        Me.MnuRelatorioJornada.Size = New System.Drawing.Size(355, 30)
        Me.MnuRelatorioJornada.Text = "Relatório de Jornada de Trabalho (24 Hrs)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem12.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(355, 30)
        Me.ToolStripMenuItem12.Text = "&Geral de Marcações (Todos os Funcionários)"
        '
        'RelatórioDetalhadoDeHorasExtrasToolStripMenuItem
        '
        Me.RelatórioDetalhadoDeHorasExtrasToolStripMenuItem.Image = CType(resources.GetObject("RelatórioDetalhadoDeHorasExtrasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatórioDetalhadoDeHorasExtrasToolStripMenuItem.Name = "RelatórioDetalhadoDeHorasExtrasToolStripMenuItem"
        Me.RelatórioDetalhadoDeHorasExtrasToolStripMenuItem.Size = New System.Drawing.Size(355, 30)
        Me.RelatórioDetalhadoDeHorasExtrasToolStripMenuItem.Text = "Relatório Detalhado de Horas Extras"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ApresentaçãoDeJustificativaToolStripMenuItem, Me.ToolStripSeparator17, Me.mnuutilitarios, Me.MnuGerarArquivoEJ, Me.MenuExportarAFD, Me.Mnuimportaafd, Me.ToolStripSeparator18, Me.ControladorDeAlertaDePontoToolStripMenuItem, Me.BancoDeHorasToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Image = CType(resources.GetObject("ToolsMenu.Image"), System.Drawing.Image)
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(108, 28)
        Me.ToolsMenu.Text = "&Ferramentas"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(359, 22)
        Me.ToolStripMenuItem6.Text = "&Ajuste de Ponto"
        '
        'ApresentaçãoDeJustificativaToolStripMenuItem
        '
        Me.ApresentaçãoDeJustificativaToolStripMenuItem.Image = CType(resources.GetObject("ApresentaçãoDeJustificativaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ApresentaçãoDeJustificativaToolStripMenuItem.Name = "ApresentaçãoDeJustificativaToolStripMenuItem"
        Me.ApresentaçãoDeJustificativaToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.ApresentaçãoDeJustificativaToolStripMenuItem.Text = "Apresentação de Justificativa"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(356, 6)
        '
        'mnuutilitarios
        '
        Me.mnuutilitarios.Image = CType(resources.GetObject("mnuutilitarios.Image"), System.Drawing.Image)
        Me.mnuutilitarios.Name = "mnuutilitarios"
        Me.mnuutilitarios.Size = New System.Drawing.Size(359, 22)
        Me.mnuutilitarios.Text = "Utilitários"
        '
        'MnuGerarArquivoEJ
        '
        Me.MnuGerarArquivoEJ.Image = CType(resources.GetObject("MnuGerarArquivoEJ.Image"), System.Drawing.Image)
        Me.MnuGerarArquivoEJ.Name = "MnuGerarArquivoEJ"
        Me.MnuGerarArquivoEJ.Size = New System.Drawing.Size(359, 22)
        Me.MnuGerarArquivoEJ.Text = "Gerar Arquivo Eletrônico de Jornada (AEJ)"
        '
        'MenuExportarAFD
        '
        Me.MenuExportarAFD.Image = CType(resources.GetObject("MenuExportarAFD.Image"), System.Drawing.Image)
        Me.MenuExportarAFD.Name = "MenuExportarAFD"
        Me.MenuExportarAFD.Size = New System.Drawing.Size(359, 22)
        Me.MenuExportarAFD.Text = "Gerar Arquivo Fonte de Dados (AFD)"
        '
        'Mnuimportaafd
        '
        Me.Mnuimportaafd.Image = CType(resources.GetObject("Mnuimportaafd.Image"), System.Drawing.Image)
        Me.Mnuimportaafd.Name = "Mnuimportaafd"
        Me.Mnuimportaafd.Size = New System.Drawing.Size(359, 22)
        Me.Mnuimportaafd.Text = "Importar Marcações de Arquivo Fonte de Dados (AFD)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(356, 6)
        '
        'ControladorDeAlertaDePontoToolStripMenuItem
        '
        Me.ControladorDeAlertaDePontoToolStripMenuItem.Image = CType(resources.GetObject("ControladorDeAlertaDePontoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ControladorDeAlertaDePontoToolStripMenuItem.Name = "ControladorDeAlertaDePontoToolStripMenuItem"
        Me.ControladorDeAlertaDePontoToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.ControladorDeAlertaDePontoToolStripMenuItem.Text = "Controlador de Alerta de Ponto"
        '
        'BancoDeHorasToolStripMenuItem
        '
        Me.BancoDeHorasToolStripMenuItem.Image = CType(resources.GetObject("BancoDeHorasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BancoDeHorasToolStripMenuItem.Name = "BancoDeHorasToolStripMenuItem"
        Me.BancoDeHorasToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.BancoDeHorasToolStripMenuItem.Text = "Banco de Horas"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.OptionsToolStripMenuItem.Text = "&Ponto em Tempo Real"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.ToolStripSeparator13, Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Image = CType(resources.GetObject("WindowsMenu.Image"), System.Drawing.Image)
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(80, 28)
        Me.WindowsMenu.Text = "&Janelas"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascata"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Empilhar &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Empilhar &Horizontal"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Organizar Ícones"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(176, 6)
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CloseAllToolStripMenuItem.Text = "Fechar &todos"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Image = CType(resources.GetObject("ViewMenu.Image"), System.Drawing.Image)
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(72, 28)
        Me.ViewMenu.Text = "E&xibir"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Barra de Ferramentas"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.StatusBarToolStripMenuItem.Text = "Barra de &Status"
        '
        'ConfiguraçõesToolStripMenuItem
        '
        Me.ConfiguraçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdDetectarSensorBiometrico, Me.ToolStripSeparator22, Me.ControleDePontoToolStripMenuItem})
        Me.ConfiguraçõesToolStripMenuItem.Image = CType(resources.GetObject("ConfiguraçõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConfiguraçõesToolStripMenuItem.Name = "ConfiguraçõesToolStripMenuItem"
        Me.ConfiguraçõesToolStripMenuItem.Size = New System.Drawing.Size(120, 28)
        Me.ConfiguraçõesToolStripMenuItem.Text = "Configurações"
        '
        'CmdDetectarSensorBiometrico
        '
        Me.CmdDetectarSensorBiometrico.Image = CType(resources.GetObject("CmdDetectarSensorBiometrico.Image"), System.Drawing.Image)
        Me.CmdDetectarSensorBiometrico.Name = "CmdDetectarSensorBiometrico"
        Me.CmdDetectarSensorBiometrico.Size = New System.Drawing.Size(217, 22)
        Me.CmdDetectarSensorBiometrico.Text = "Detectar Sensor &Biométrico"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(214, 6)
        '
        'ControleDePontoToolStripMenuItem
        '
        Me.ControleDePontoToolStripMenuItem.Image = CType(resources.GetObject("ControleDePontoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ControleDePontoToolStripMenuItem.Name = "ControleDePontoToolStripMenuItem"
        Me.ControleDePontoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ControleDePontoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ControleDePontoToolStripMenuItem.Text = "Controle de Ponto"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.LeitoresBiométricosCompatíveisToolStripMenuItem, Me.PontoDigitalNaInternetToolStripMenuItem, Me.ContentsToolStripMenuItem})
        Me.HelpMenu.Image = CType(resources.GetObject("HelpMenu.Image"), System.Drawing.Image)
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(74, 28)
        Me.HelpMenu.Text = "&Ajuda"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.IndexToolStripMenuItem.Text = "&Atualizar o Sistema"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SearchToolStripMenuItem.Text = "&Contactar o Suporte"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(247, 6)
        '
        'LeitoresBiométricosCompatíveisToolStripMenuItem
        '
        Me.LeitoresBiométricosCompatíveisToolStripMenuItem.Image = CType(resources.GetObject("LeitoresBiométricosCompatíveisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LeitoresBiométricosCompatíveisToolStripMenuItem.Name = "LeitoresBiométricosCompatíveisToolStripMenuItem"
        Me.LeitoresBiométricosCompatíveisToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.LeitoresBiométricosCompatíveisToolStripMenuItem.Text = "Leitores Biométricos Compatíveis"
        '
        'PontoDigitalNaInternetToolStripMenuItem
        '
        Me.PontoDigitalNaInternetToolStripMenuItem.Image = CType(resources.GetObject("PontoDigitalNaInternetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PontoDigitalNaInternetToolStripMenuItem.Name = "PontoDigitalNaInternetToolStripMenuItem"
        Me.PontoDigitalNaInternetToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.PontoDigitalNaInternetToolStripMenuItem.Text = "&Ponto Digital na Internet"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Image = CType(resources.GetObject("ContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ContentsToolStripMenuItem.Text = "&Sobre o Ponto Digital"
        '
        'PONTODIGITALToolStripMenuItem
        '
        Me.PONTODIGITALToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PONTODIGITALToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PONTODIGITALToolStripMenuItem.Name = "PONTODIGITALToolStripMenuItem"
        Me.PONTODIGITALToolStripMenuItem.Size = New System.Drawing.Size(108, 28)
        Me.PONTODIGITALToolStripMenuItem.Text = "PONTO DIGITAL"
        '
        'StatusStrip
        '
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusServidor, Me.StatusAlerta, Me.lbltemporegressivo})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1023, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'StatusServidor
        '
        Me.StatusServidor.Name = "StatusServidor"
        Me.StatusServidor.Size = New System.Drawing.Size(91, 17)
        Me.StatusServidor.Text = "Carbon Services"
        '
        'StatusAlerta
        '
        Me.StatusAlerta.Image = CType(resources.GetObject("StatusAlerta.Image"), System.Drawing.Image)
        Me.StatusAlerta.Name = "StatusAlerta"
        Me.StatusAlerta.Size = New System.Drawing.Size(157, 24)
        Me.StatusAlerta.Text = "Alerta de Ponto Ativado"
        Me.StatusAlerta.Visible = False
        '
        'lbltemporegressivo
        '
        Me.lbltemporegressivo.Name = "lbltemporegressivo"
        Me.lbltemporegressivo.Size = New System.Drawing.Size(0, 17)
        Me.lbltemporegressivo.Visible = False
        '
        'MenuAgendamento
        '
        Me.MenuAgendamento.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuAgendamento.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.Mnuagendamento, Me.ToolStripMenuItem14, Me.ToolStripMenuItem17, Me.ToolStripMenuItem19, Me.ToolStripMenuItem26, Me.AGENDAONLINEToolStripMenuItem})
        Me.MenuAgendamento.Location = New System.Drawing.Point(0, 30)
        Me.MenuAgendamento.MdiWindowListItem = Me.ToolStripMenuItem19
        Me.MenuAgendamento.Name = "MenuAgendamento"
        Me.MenuAgendamento.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.MenuAgendamento.Size = New System.Drawing.Size(856, 30)
        Me.MenuAgendamento.TabIndex = 9
        Me.MenuAgendamento.Text = "MenuStrip1"
        Me.MenuAgendamento.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.OpenToolStripMenuItem, Me.CadastroDeFuncionáriosToolStripMenuItem, Me.CadastroDeTurmasDiasEHoráriosToolStripMenuItem, Me.ToolStripSeparator9, Me.ToolStripMenuItem3, Me.CadastroDaEmpresaToolStripMenuItem, Me.ToolStripSeparator11, Me.TrocarDeUsuárioToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(95, 28)
        Me.ToolStripMenuItem1.Text = "&Cadastros"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(360, 22)
        Me.ToolStripMenuItem2.Text = "&Cadastro de Clientes"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.OpenToolStripMenuItem.Text = "&Cadastro de Serviços (Tipos de Agendamento)"
        '
        'CadastroDeFuncionáriosToolStripMenuItem
        '
        Me.CadastroDeFuncionáriosToolStripMenuItem.Image = CType(resources.GetObject("CadastroDeFuncionáriosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CadastroDeFuncionáriosToolStripMenuItem.Name = "CadastroDeFuncionáriosToolStripMenuItem"
        Me.CadastroDeFuncionáriosToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.CadastroDeFuncionáriosToolStripMenuItem.Text = "Cadastro de Funcionários"
        '
        'CadastroDeTurmasDiasEHoráriosToolStripMenuItem
        '
        Me.CadastroDeTurmasDiasEHoráriosToolStripMenuItem.Image = CType(resources.GetObject("CadastroDeTurmasDiasEHoráriosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CadastroDeTurmasDiasEHoráriosToolStripMenuItem.Name = "CadastroDeTurmasDiasEHoráriosToolStripMenuItem"
        Me.CadastroDeTurmasDiasEHoráriosToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.CadastroDeTurmasDiasEHoráriosToolStripMenuItem.Text = "Cadastro de Turmas (Dias e Horários)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(357, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(360, 22)
        Me.ToolStripMenuItem3.Text = "Cadastro de Usuários"
        '
        'CadastroDaEmpresaToolStripMenuItem
        '
        Me.CadastroDaEmpresaToolStripMenuItem.Image = CType(resources.GetObject("CadastroDaEmpresaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CadastroDaEmpresaToolStripMenuItem.Name = "CadastroDaEmpresaToolStripMenuItem"
        Me.CadastroDaEmpresaToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.CadastroDaEmpresaToolStripMenuItem.Text = "Cadastro da Empresa"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(357, 6)
        '
        'TrocarDeUsuárioToolStripMenuItem
        '
        Me.TrocarDeUsuárioToolStripMenuItem.Image = CType(resources.GetObject("TrocarDeUsuárioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TrocarDeUsuárioToolStripMenuItem.Name = "TrocarDeUsuárioToolStripMenuItem"
        Me.TrocarDeUsuárioToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.TrocarDeUsuárioToolStripMenuItem.Text = "Trocar de Usuário"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(360, 22)
        Me.ToolStripMenuItem7.Text = "Sai&r"
        '
        'Mnuagendamento
        '
        Me.Mnuagendamento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripSeparator12, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10})
        Me.Mnuagendamento.Image = CType(resources.GetObject("Mnuagendamento.Image"), System.Drawing.Image)
        Me.Mnuagendamento.Name = "Mnuagendamento"
        Me.Mnuagendamento.Size = New System.Drawing.Size(119, 28)
        Me.Mnuagendamento.Text = "&Agendamento"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.UndoToolStripMenuItem.Text = "Controle de Agendamentos"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(336, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(339, 22)
        Me.ToolStripMenuItem9.Text = "Link para Agendamento Online"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(339, 22)
        Me.ToolStripMenuItem10.Text = "Gerar QR CODE para Agendamento Online"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem15, Me.ToolStripMenuItem16})
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(72, 28)
        Me.ToolStripMenuItem14.Text = "E&xibir"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Checked = True
        Me.ToolStripMenuItem15.CheckOnClick = True
        Me.ToolStripMenuItem15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(185, 22)
        Me.ToolStripMenuItem15.Text = "&Barra de Ferramentas"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Checked = True
        Me.ToolStripMenuItem16.CheckOnClick = True
        Me.ToolStripMenuItem16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(185, 22)
        Me.ToolStripMenuItem16.Text = "Barra de &Status"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.RelatórioDeAgendamentosToolStripMenuItem})
        Me.ToolStripMenuItem17.Image = CType(resources.GetObject("ToolStripMenuItem17.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(108, 28)
        Me.ToolStripMenuItem17.Text = "&Ferramentas"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = CType(resources.GetObject("ToolStripMenuItem18.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItem18.Text = "&Configurações"
        '
        'RelatórioDeAgendamentosToolStripMenuItem
        '
        Me.RelatórioDeAgendamentosToolStripMenuItem.Image = CType(resources.GetObject("RelatórioDeAgendamentosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatórioDeAgendamentosToolStripMenuItem.Name = "RelatórioDeAgendamentosToolStripMenuItem"
        Me.RelatórioDeAgendamentosToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.RelatórioDeAgendamentosToolStripMenuItem.Text = "Relatórios de Agendamentos"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem25, Me.ToolStripMenuItem23, Me.ToolStripSeparator10, Me.ToolStripMenuItem24})
        Me.ToolStripMenuItem19.Image = CType(resources.GetObject("ToolStripMenuItem19.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripMenuItem19.Text = "&Janelas"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItem21.Text = "&Cascata"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItem22.Text = "Empilhar &Vertical"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItem25.Text = "&Organizar Ícones"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItem23.Text = "Empilhar &Horizontal"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(193, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItem24.Text = "Fechar &Todas as Janelas"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem27, Me.ToolStripMenuItem29, Me.ToolStripSeparator14, Me.ToolStripMenuItem30})
        Me.ToolStripMenuItem26.Image = CType(resources.GetObject("ToolStripMenuItem26.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripMenuItem26.Text = "&Ajuda"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem27.Text = "&Conteúdo"
        Me.ToolStripMenuItem27.Visible = False
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Image = CType(resources.GetObject("ToolStripMenuItem29.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem29.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem29.Text = "&Perguntas e Respostas (FAQ)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Image = CType(resources.GetObject("ToolStripMenuItem30.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem30.Text = "&Sobre ..."
        '
        'AGENDAONLINEToolStripMenuItem
        '
        Me.AGENDAONLINEToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AGENDAONLINEToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AGENDAONLINEToolStripMenuItem.Name = "AGENDAONLINEToolStripMenuItem"
        Me.AGENDAONLINEToolStripMenuItem.Size = New System.Drawing.Size(113, 28)
        Me.AGENDAONLINEToolStripMenuItem.Text = "AGENDA ONLINE"
        '
        'BarraFerramentasAgendamentoOnline
        '
        Me.BarraFerramentasAgendamentoOnline.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarraFerramentasAgendamentoOnline.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentasAgendamentoOnline.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.CmdCadastroServicos, Me.CmdcontroleAgendamentos, Me.ToolStripButton2, Me.ToolStripSeparator15, Me.ToolStripSeparator16, Me.ToolStripButton6})
        Me.BarraFerramentasAgendamentoOnline.Location = New System.Drawing.Point(0, 392)
        Me.BarraFerramentasAgendamentoOnline.Name = "BarraFerramentasAgendamentoOnline"
        Me.BarraFerramentasAgendamentoOnline.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.BarraFerramentasAgendamentoOnline.Size = New System.Drawing.Size(856, 39)
        Me.BarraFerramentasAgendamentoOnline.Stretch = True
        Me.BarraFerramentasAgendamentoOnline.TabIndex = 10
        Me.BarraFerramentasAgendamentoOnline.Text = "ToolStrip1"
        Me.BarraFerramentasAgendamentoOnline.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(151, 36)
        Me.ToolStripButton1.Text = "Cadastro de Clientes"
        '
        'CmdCadastroServicos
        '
        Me.CmdCadastroServicos.Image = CType(resources.GetObject("CmdCadastroServicos.Image"), System.Drawing.Image)
        Me.CmdCadastroServicos.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdCadastroServicos.Name = "CmdCadastroServicos"
        Me.CmdCadastroServicos.Size = New System.Drawing.Size(152, 36)
        Me.CmdCadastroServicos.Text = "Cadastro de Serviços"
        '
        'CmdcontroleAgendamentos
        '
        Me.CmdcontroleAgendamentos.Image = CType(resources.GetObject("CmdcontroleAgendamentos.Image"), System.Drawing.Image)
        Me.CmdcontroleAgendamentos.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdcontroleAgendamentos.Name = "CmdcontroleAgendamentos"
        Me.CmdcontroleAgendamentos.Size = New System.Drawing.Size(189, 36)
        Me.CmdcontroleAgendamentos.Text = "Controle de Agendamentos"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(161, 36)
        Me.ToolStripButton2.Text = "Agendamentos do Dia"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton6.Text = " &Sair"
        '
        'BarraFerramentasPontoDigital
        '
        Me.BarraFerramentasPontoDigital.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarraFerramentasPontoDigital.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentasPontoDigital.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.Cmrelatoriodeponto, Me.ToolStripSeparator19, Me.Cmdfecharsistema, Me.ToolStripSeparator2, Me.LblModoOFFLINE})
        Me.BarraFerramentasPontoDigital.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.BarraFerramentasPontoDigital.Location = New System.Drawing.Point(0, 392)
        Me.BarraFerramentasPontoDigital.Name = "BarraFerramentasPontoDigital"
        Me.BarraFerramentasPontoDigital.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.BarraFerramentasPontoDigital.Size = New System.Drawing.Size(1023, 39)
        Me.BarraFerramentasPontoDigital.Stretch = True
        Me.BarraFerramentasPontoDigital.TabIndex = 12
        Me.BarraFerramentasPontoDigital.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(177, 36)
        Me.NewToolStripButton.Text = "Cadastro de Funcionários"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(128, 36)
        Me.OpenToolStripButton.Text = "Coleta de Ponto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(181, 36)
        Me.PrintToolStripButton.Text = "Controle de Carga Horária"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(160, 36)
        Me.PrintPreviewToolStripButton.Text = "Ferramentas do Ponto"
        '
        'Cmrelatoriodeponto
        '
        Me.Cmrelatoriodeponto.Image = CType(resources.GetObject("Cmrelatoriodeponto.Image"), System.Drawing.Image)
        Me.Cmrelatoriodeponto.ImageTransparentColor = System.Drawing.Color.Black
        Me.Cmrelatoriodeponto.Name = "Cmrelatoriodeponto"
        Me.Cmrelatoriodeponto.Size = New System.Drawing.Size(141, 36)
        Me.Cmrelatoriodeponto.Text = "Relatório de Ponto"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 23)
        '
        'Cmdfecharsistema
        '
        Me.Cmdfecharsistema.Image = CType(resources.GetObject("Cmdfecharsistema.Image"), System.Drawing.Image)
        Me.Cmdfecharsistema.ImageTransparentColor = System.Drawing.Color.Black
        Me.Cmdfecharsistema.Name = "Cmdfecharsistema"
        Me.Cmdfecharsistema.Size = New System.Drawing.Size(65, 36)
        Me.Cmdfecharsistema.Text = " &Sair"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'LblModoOFFLINE
        '
        Me.LblModoOFFLINE.BackColor = System.Drawing.Color.White
        Me.LblModoOFFLINE.ForeColor = System.Drawing.Color.Red
        Me.LblModoOFFLINE.Image = CType(resources.GetObject("LblModoOFFLINE.Image"), System.Drawing.Image)
        Me.LblModoOFFLINE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblModoOFFLINE.Name = "LblModoOFFLINE"
        Me.LblModoOFFLINE.Size = New System.Drawing.Size(124, 32)
        Me.LblModoOFFLINE.Text = "MODO OFFLINE"
        Me.LblModoOFFLINE.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.LblModoOFFLINE.ToolTipText = "Clique para Alternar para Modo ONLINE"
        Me.LblModoOFFLINE.Visible = False
        '
        'PicSemFoto
        '
        Me.PicSemFoto.Image = CType(resources.GetObject("PicSemFoto.Image"), System.Drawing.Image)
        Me.PicSemFoto.Location = New System.Drawing.Point(0, 121)
        Me.PicSemFoto.Name = "PicSemFoto"
        Me.PicSemFoto.Size = New System.Drawing.Size(94, 94)
        Me.PicSemFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSemFoto.TabIndex = 14
        Me.PicSemFoto.TabStop = False
        Me.PicSemFoto.Visible = False
        '
        'Frameverificaatualizacao
        '
        Me.Frameverificaatualizacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Frameverificaatualizacao.Controls.Add(Me.cmdagoranao)
        Me.Frameverificaatualizacao.Controls.Add(Me.PictureBox1)
        Me.Frameverificaatualizacao.Controls.Add(Me.Chkverificatualizacao)
        Me.Frameverificaatualizacao.Controls.Add(Me.lblversaoservidor)
        Me.Frameverificaatualizacao.Controls.Add(Me.lblversaoatual)
        Me.Frameverificaatualizacao.Controls.Add(Me.Label10)
        Me.Frameverificaatualizacao.Controls.Add(Me.Label11)
        Me.Frameverificaatualizacao.Controls.Add(Me.cmdatualiza)
        Me.Frameverificaatualizacao.Controls.Add(Me.Label4)
        Me.Frameverificaatualizacao.Location = New System.Drawing.Point(100, 102)
        Me.Frameverificaatualizacao.Name = "Frameverificaatualizacao"
        Me.Frameverificaatualizacao.Size = New System.Drawing.Size(648, 230)
        Me.Frameverificaatualizacao.TabIndex = 16
        Me.Frameverificaatualizacao.Visible = False
        '
        'cmdagoranao
        '
        Me.cmdagoranao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdagoranao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdagoranao.Image = CType(resources.GetObject("cmdagoranao.Image"), System.Drawing.Image)
        Me.cmdagoranao.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdagoranao.Location = New System.Drawing.Point(547, 130)
        Me.cmdagoranao.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdagoranao.Name = "cmdagoranao"
        Me.cmdagoranao.Size = New System.Drawing.Size(97, 52)
        Me.cmdagoranao.TabIndex = 62
        Me.cmdagoranao.Text = "&Agora não!"
        Me.cmdagoranao.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdagoranao.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 77)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 61
        Me.PictureBox1.TabStop = False
        '
        'Chkverificatualizacao
        '
        Me.Chkverificatualizacao.AutoSize = True
        Me.Chkverificatualizacao.Location = New System.Drawing.Point(459, 197)
        Me.Chkverificatualizacao.Name = "Chkverificatualizacao"
        Me.Chkverificatualizacao.Size = New System.Drawing.Size(157, 17)
        Me.Chkverificatualizacao.TabIndex = 60
        Me.Chkverificatualizacao.Text = "Verificar ao Iniciar o sistema"
        Me.Chkverificatualizacao.UseVisualStyleBackColor = True
        '
        'lblversaoservidor
        '
        Me.lblversaoservidor.AutoSize = True
        Me.lblversaoservidor.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversaoservidor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblversaoservidor.Location = New System.Drawing.Point(499, 86)
        Me.lblversaoservidor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblversaoservidor.Name = "lblversaoservidor"
        Me.lblversaoservidor.Size = New System.Drawing.Size(44, 25)
        Me.lblversaoservidor.TabIndex = 59
        Me.lblversaoservidor.Text = "xxxx"
        '
        'lblversaoatual
        '
        Me.lblversaoatual.AutoSize = True
        Me.lblversaoatual.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversaoatual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblversaoatual.Location = New System.Drawing.Point(252, 86)
        Me.lblversaoatual.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblversaoatual.Name = "lblversaoatual"
        Me.lblversaoatual.Size = New System.Drawing.Size(57, 25)
        Me.lblversaoatual.TabIndex = 58
        Me.lblversaoatual.Text = "yyyyy"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(387, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Versão Servidor:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(174, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Versão Atual:"
        '
        'cmdatualiza
        '
        Me.cmdatualiza.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdatualiza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdatualiza.Image = CType(resources.GetObject("cmdatualiza.Image"), System.Drawing.Image)
        Me.cmdatualiza.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdatualiza.Location = New System.Drawing.Point(156, 130)
        Me.cmdatualiza.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdatualiza.Name = "cmdatualiza"
        Me.cmdatualiza.Size = New System.Drawing.Size(387, 52)
        Me.cmdatualiza.TabIndex = 55
        Me.cmdatualiza.Text = "&Clique se deseja atualizar agora!"
        Me.cmdatualiza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdatualiza.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(629, 37)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Boa Notícia! Temos uma nova atualização!"
        '
        'tempoalerta
        '
        Me.tempoalerta.Interval = 1000
        '
        'SerialPort1
        '
        '
        'temporizadordispositivo
        '
        Me.temporizadordispositivo.Interval = 1000
        '
        'temporegressivo
        '
        Me.temporegressivo.Interval = 1000
        '
        'FrameGooglePlay
        '
        Me.FrameGooglePlay.BackgroundImage = CType(resources.GetObject("FrameGooglePlay.BackgroundImage"), System.Drawing.Image)
        Me.FrameGooglePlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FrameGooglePlay.Controls.Add(Me.Button2)
        Me.FrameGooglePlay.Controls.Add(Me.CmdAbreGooglePlay)
        Me.FrameGooglePlay.Location = New System.Drawing.Point(78, 51)
        Me.FrameGooglePlay.Name = "FrameGooglePlay"
        Me.FrameGooglePlay.Size = New System.Drawing.Size(514, 434)
        Me.FrameGooglePlay.TabIndex = 18
        Me.FrameGooglePlay.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(413, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 21)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Fechar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'CmdAbreGooglePlay
        '
        Me.CmdAbreGooglePlay.BackColor = System.Drawing.Color.Transparent
        Me.CmdAbreGooglePlay.BackgroundImage = CType(resources.GetObject("CmdAbreGooglePlay.BackgroundImage"), System.Drawing.Image)
        Me.CmdAbreGooglePlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdAbreGooglePlay.Location = New System.Drawing.Point(234, 77)
        Me.CmdAbreGooglePlay.Name = "CmdAbreGooglePlay"
        Me.CmdAbreGooglePlay.Size = New System.Drawing.Size(227, 85)
        Me.CmdAbreGooglePlay.TabIndex = 0
        Me.CmdAbreGooglePlay.UseVisualStyleBackColor = False
        '
        'FrmTelaPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1023, 453)
        Me.Controls.Add(Me.FrameGooglePlay)
        Me.Controls.Add(Me.Frameverificaatualizacao)
        Me.Controls.Add(Me.PicSemFoto)
        Me.Controls.Add(Me.MenuAgendamento)
        Me.Controls.Add(Me.BarraFerramentasPontoDigital)
        Me.Controls.Add(Me.MenuStripPontoDigital)
        Me.Controls.Add(Me.BarraFerramentasAgendamentoOnline)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStripPontoDigital
        Me.Name = "FrmTelaPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carbon System"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStripPontoDigital.ResumeLayout(False)
        Me.MenuStripPontoDigital.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuAgendamento.ResumeLayout(False)
        Me.MenuAgendamento.PerformLayout()
        Me.BarraFerramentasAgendamentoOnline.ResumeLayout(False)
        Me.BarraFerramentasAgendamentoOnline.PerformLayout()
        Me.BarraFerramentasPontoDigital.ResumeLayout(False)
        Me.BarraFerramentasPontoDigital.PerformLayout()
        CType(Me.PicSemFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frameverificaatualizacao.ResumeLayout(False)
        Me.Frameverificaatualizacao.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameGooglePlay.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
