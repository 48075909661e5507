Partial Class FrmCadUsuarios
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCadUsuarios))
        Me.BarraFerramentas = New System.Windows.Forms.ToolStrip()
        Me.CmdNovo = New System.Windows.Forms.ToolStripButton()
        Me.CmdVoltar = New System.Windows.Forms.ToolStripButton()
        Me.CmdAvancar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.CmdSalvar = New System.Windows.Forms.ToolStripButton()
        Me.CmdModificar = New System.Windows.Forms.ToolStripButton()
        Me.CmdExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdFechar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Lblstatus = New System.Windows.Forms.ToolStripLabel()
        Me.FramePrincipal = New System.Windows.Forms.Panel()
        Me.optativo1 = New System.Windows.Forms.RadioButton()
        Me.optativo0 = New System.Windows.Forms.RadioButton()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnascimento = New System.Windows.Forms.MaskedTextBox()
        Me.txtcodexterno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcpf = New System.Windows.Forms.MaskedTextBox()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.cmdpermissoes = New System.Windows.Forms.Button()
        Me.cmdajustarsenhapasso1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Picexcluifoto = New System.Windows.Forms.Button()
        Me.Piccapturafoto = New System.Windows.Forms.Button()
        Me.Piccarregafoto = New System.Windows.Forms.Button()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Framedadosusuarios = New System.Windows.Forms.Panel()
        Me.framepermissoes = New System.Windows.Forms.Panel()
        Me.cmdcancelapermissoes = New System.Windows.Forms.Button()
        Me.chkmarcachecks = New System.Windows.Forms.CheckBox()
        Me.cmdsalvaacessos = New System.Windows.Forms.Button()
        Me.tabacessos = New System.Windows.Forms.TabControl()
        Me.tabjanelas = New System.Windows.Forms.TabPage()
        Me.Chkopcao139 = New System.Windows.Forms.CheckBox()
        Me.Chkopcao138 = New System.Windows.Forms.CheckBox()
        Me.paineloculta01 = New System.Windows.Forms.Panel()
        Me.chkopcao107 = New System.Windows.Forms.CheckBox()
        Me.chkopcao105 = New System.Windows.Forms.CheckBox()
        Me.chkopcao96 = New System.Windows.Forms.CheckBox()
        Me.chkopcao63 = New System.Windows.Forms.CheckBox()
        Me.chkopcao3 = New System.Windows.Forms.CheckBox()
        Me.chkopcao55 = New System.Windows.Forms.CheckBox()
        Me.chkopcao4 = New System.Windows.Forms.CheckBox()
        Me.chkopcao5 = New System.Windows.Forms.CheckBox()
        Me.chkopcao7 = New System.Windows.Forms.CheckBox()
        Me.chkopcao6 = New System.Windows.Forms.CheckBox()
        Me.chkopcao1 = New System.Windows.Forms.CheckBox()
        Me.tabseguranca = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkopcao108 = New System.Windows.Forms.CheckBox()
        Me.chkopcao74 = New System.Windows.Forms.CheckBox()
        Me.chkopcao72 = New System.Windows.Forms.CheckBox()
        Me.chkopcao73 = New System.Windows.Forms.CheckBox()
        Me.chkopcao62 = New System.Windows.Forms.CheckBox()
        Me.chkopcao56 = New System.Windows.Forms.CheckBox()
        Me.chkopcao89 = New System.Windows.Forms.CheckBox()
        Me.chkopcao24 = New System.Windows.Forms.CheckBox()
        Me.chkopcao78 = New System.Windows.Forms.CheckBox()
        Me.chkopcao79 = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkopcao127 = New System.Windows.Forms.CheckBox()
        Me.paineloculta03 = New System.Windows.Forms.Panel()
        Me.chkopcao118 = New System.Windows.Forms.CheckBox()
        Me.chkopcao119 = New System.Windows.Forms.CheckBox()
        Me.chkopcao117 = New System.Windows.Forms.CheckBox()
        Me.chkopcao116 = New System.Windows.Forms.CheckBox()
        Me.chkopcao114 = New System.Windows.Forms.CheckBox()
        Me.chkopcao115 = New System.Windows.Forms.CheckBox()
        Me.chkopcao113 = New System.Windows.Forms.CheckBox()
        Me.chkopcao45 = New System.Windows.Forms.CheckBox()
        Me.chkopcao60 = New System.Windows.Forms.CheckBox()
        Me.tabcontroledeponto = New System.Windows.Forms.TabPage()
        Me.chkopcao131 = New System.Windows.Forms.CheckBox()
        Me.chkopcao90 = New System.Windows.Forms.CheckBox()
        Me.chkopcao2 = New System.Windows.Forms.CheckBox()
        Me.chkopcao136 = New System.Windows.Forms.CheckBox()
        Me.chkopcao83 = New System.Windows.Forms.CheckBox()
        Me.chkopcao80 = New System.Windows.Forms.CheckBox()
        Me.chkopcao53 = New System.Windows.Forms.CheckBox()
        Me.chkopcao18 = New System.Windows.Forms.CheckBox()
        Me.chkopcao38 = New System.Windows.Forms.CheckBox()
        Me.chkopcao12 = New System.Windows.Forms.CheckBox()
        Me.chkopcao17 = New System.Windows.Forms.CheckBox()
        Me.chkopcao15 = New System.Windows.Forms.CheckBox()
        Me.chkopcao14 = New System.Windows.Forms.CheckBox()
        Me.chkopcao13 = New System.Windows.Forms.CheckBox()
        Me.chkopcao11 = New System.Windows.Forms.CheckBox()
        Me.chkopcao10 = New System.Windows.Forms.CheckBox()
        Me.chkopcao9 = New System.Windows.Forms.CheckBox()
        Me.chkopcao8 = New System.Windows.Forms.CheckBox()
        Me.chkopcao37 = New System.Windows.Forms.CheckBox()
        Me.tabrelatorios = New System.Windows.Forms.TabPage()
        Me.paineloculta02 = New System.Windows.Forms.Panel()
        Me.chkopcao130 = New System.Windows.Forms.CheckBox()
        Me.chkopcao129 = New System.Windows.Forms.CheckBox()
        Me.chkopcao109 = New System.Windows.Forms.CheckBox()
        Me.chkopcao106 = New System.Windows.Forms.CheckBox()
        Me.chkopcao82 = New System.Windows.Forms.CheckBox()
        Me.chkopcao100 = New System.Windows.Forms.CheckBox()
        Me.chkopcao85 = New System.Windows.Forms.CheckBox()
        Me.chkopcao77 = New System.Windows.Forms.CheckBox()
        Me.chkopcao125 = New System.Windows.Forms.CheckBox()
        Me.chkopcao137 = New System.Windows.Forms.CheckBox()
        Me.chkopcao112 = New System.Windows.Forms.CheckBox()
        Me.chkopcao97 = New System.Windows.Forms.CheckBox()
        Me.chkopcao43 = New System.Windows.Forms.CheckBox()
        Me.chkopcao50 = New System.Windows.Forms.CheckBox()
        Me.chkopcao42 = New System.Windows.Forms.CheckBox()
        Me.chkopcao41 = New System.Windows.Forms.CheckBox()
        Me.chkopcao40 = New System.Windows.Forms.CheckBox()
        Me.tabferramentas = New System.Windows.Forms.TabPage()
        Me.chkopcao52 = New System.Windows.Forms.CheckBox()
        Me.chkopcao51 = New System.Windows.Forms.CheckBox()
        Me.chkopcao36 = New System.Windows.Forms.CheckBox()
        Me.chkopcao35 = New System.Windows.Forms.CheckBox()
        Me.chkopcao39 = New System.Windows.Forms.CheckBox()
        Me.framecarbonservices = New System.Windows.Forms.Panel()
        Me.chkopcao66 = New System.Windows.Forms.CheckBox()
        Me.chkopcao65 = New System.Windows.Forms.CheckBox()
        Me.frametarefas = New System.Windows.Forms.Panel()
        Me.chkopcao104 = New System.Windows.Forms.CheckBox()
        Me.chkopcao103 = New System.Windows.Forms.CheckBox()
        Me.chkopcao102 = New System.Windows.Forms.CheckBox()
        Me.tabvendas = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkopcao98 = New System.Windows.Forms.CheckBox()
        Me.chkopcao92 = New System.Windows.Forms.CheckBox()
        Me.chkopcao94 = New System.Windows.Forms.CheckBox()
        Me.chkopcao93 = New System.Windows.Forms.CheckBox()
        Me.chkopcao46 = New System.Windows.Forms.CheckBox()
        Me.chkopcao86 = New System.Windows.Forms.CheckBox()
        Me.chkopcao23 = New System.Windows.Forms.CheckBox()
        Me.chkopcao76 = New System.Windows.Forms.CheckBox()
        Me.chkopcao64 = New System.Windows.Forms.CheckBox()
        Me.chkopcao59 = New System.Windows.Forms.CheckBox()
        Me.chkopcao21 = New System.Windows.Forms.CheckBox()
        Me.chkopcao22 = New System.Windows.Forms.CheckBox()
        Me.tabfinanceiro = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkopcao141 = New System.Windows.Forms.CheckBox()
        Me.chkopcao140 = New System.Windows.Forms.CheckBox()
        Me.chkopcao110 = New System.Windows.Forms.CheckBox()
        Me.chkopcao88 = New System.Windows.Forms.CheckBox()
        Me.chkopcao87 = New System.Windows.Forms.CheckBox()
        Me.chkopcao75 = New System.Windows.Forms.CheckBox()
        Me.chkopcao67 = New System.Windows.Forms.CheckBox()
        Me.chkopcao54 = New System.Windows.Forms.CheckBox()
        Me.chkopcao49 = New System.Windows.Forms.CheckBox()
        Me.chkopcao19 = New System.Windows.Forms.CheckBox()
        Me.tabcarbonclub = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Chkopcao142 = New System.Windows.Forms.CheckBox()
        Me.chkopcao128 = New System.Windows.Forms.CheckBox()
        Me.chkopcao111 = New System.Windows.Forms.CheckBox()
        Me.chkopcao101 = New System.Windows.Forms.CheckBox()
        Me.chkopcao95 = New System.Windows.Forms.CheckBox()
        Me.chkopcao91 = New System.Windows.Forms.CheckBox()
        Me.chkopcao84 = New System.Windows.Forms.CheckBox()
        Me.chkopcao81 = New System.Windows.Forms.CheckBox()
        Me.chkopcao61 = New System.Windows.Forms.CheckBox()
        Me.chkopcao20 = New System.Windows.Forms.CheckBox()
        Me.chkopcao44 = New System.Windows.Forms.CheckBox()
        Me.chkopcao16 = New System.Windows.Forms.CheckBox()
        Me.tabcontas = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.chkopcao28 = New System.Windows.Forms.CheckBox()
        Me.chkopcao27 = New System.Windows.Forms.CheckBox()
        Me.chkopcao26 = New System.Windows.Forms.CheckBox()
        Me.chkopcao25 = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.chkopcao126 = New System.Windows.Forms.CheckBox()
        Me.chkopcao99 = New System.Windows.Forms.CheckBox()
        Me.chkopcao71 = New System.Windows.Forms.CheckBox()
        Me.chkopcao70 = New System.Windows.Forms.CheckBox()
        Me.chkopcao58 = New System.Windows.Forms.CheckBox()
        Me.chkopcao69 = New System.Windows.Forms.CheckBox()
        Me.chkopcao68 = New System.Windows.Forms.CheckBox()
        Me.chkopcao57 = New System.Windows.Forms.CheckBox()
        Me.chkopcao48 = New System.Windows.Forms.CheckBox()
        Me.chkopcao47 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.FramePontoGPS = New System.Windows.Forms.Panel()
        Me.chkopcao34 = New System.Windows.Forms.CheckBox()
        Me.chkopcao33 = New System.Windows.Forms.CheckBox()
        Me.chkopcao32 = New System.Windows.Forms.CheckBox()
        Me.chkopcao31 = New System.Windows.Forms.CheckBox()
        Me.chkopcao30 = New System.Windows.Forms.CheckBox()
        Me.chkopcao29 = New System.Windows.Forms.CheckBox()
        Me.FrameBritelixCaixa = New System.Windows.Forms.Panel()
        Me.chkopcao121 = New System.Windows.Forms.CheckBox()
        Me.chkopcao122 = New System.Windows.Forms.CheckBox()
        Me.chkopcao124 = New System.Windows.Forms.CheckBox()
        Me.chkopcao123 = New System.Windows.Forms.CheckBox()
        Me.chkopcao120 = New System.Windows.Forms.CheckBox()
        Me.FrameDRCarbon = New System.Windows.Forms.Panel()
        Me.chkopcao145 = New System.Windows.Forms.CheckBox()
        Me.chkopcao143 = New System.Windows.Forms.CheckBox()
        Me.chkopcao144 = New System.Windows.Forms.CheckBox()
        Me.chkopcao135 = New System.Windows.Forms.CheckBox()
        Me.chkopcao134 = New System.Windows.Forms.CheckBox()
        Me.chkopcao133 = New System.Windows.Forms.CheckBox()
        Me.chkopcao132 = New System.Windows.Forms.CheckBox()
        Me.FrameCasadoEmprego = New System.Windows.Forms.Panel()
        Me.Chkopcao151 = New System.Windows.Forms.CheckBox()
        Me.Chkopcao150 = New System.Windows.Forms.CheckBox()
        Me.Chkopcao149 = New System.Windows.Forms.CheckBox()
        Me.Chkopcao148 = New System.Windows.Forms.CheckBox()
        Me.Chkopcao147 = New System.Windows.Forms.CheckBox()
        Me.Chkopcao146 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblcnpj = New System.Windows.Forms.Label()
        Me.framesenha = New System.Windows.Forms.Panel()
        Me.chkocultasenha = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.textUserID = New System.Windows.Forms.TextBox()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.cmdajustasenha = New System.Windows.Forms.Button()
        Me.lblsenha = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frameselecioneempresa = New System.Windows.Forms.Panel()
        Me.ComboEmpresas = New System.Windows.Forms.ComboBox()
        Me.CarbonFind1 = New CarbonFind.CarbonFind()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.MelnoRo1 = New MelnoRo.MelnoRo()
        Me.BarraFerramentas.SuspendLayout()
        Me.FramePrincipal.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Framedadosusuarios.SuspendLayout()
        Me.framepermissoes.SuspendLayout()
        Me.tabacessos.SuspendLayout()
        Me.tabjanelas.SuspendLayout()
        Me.paineloculta01.SuspendLayout()
        Me.tabseguranca.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.paineloculta03.SuspendLayout()
        Me.tabcontroledeponto.SuspendLayout()
        Me.tabrelatorios.SuspendLayout()
        Me.paineloculta02.SuspendLayout()
        Me.tabferramentas.SuspendLayout()
        Me.framecarbonservices.SuspendLayout()
        Me.frametarefas.SuspendLayout()
        Me.tabvendas.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabfinanceiro.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tabcarbonclub.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tabcontas.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.FramePontoGPS.SuspendLayout()
        Me.FrameBritelixCaixa.SuspendLayout()
        Me.FrameDRCarbon.SuspendLayout()
        Me.FrameCasadoEmprego.SuspendLayout()
        Me.framesenha.SuspendLayout()
        Me.Frameselecioneempresa.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarraFerramentas
        '
        Me.BarraFerramentas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.Lblstatus})
        Me.BarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFerramentas.Name = "BarraFerramentas"
        Me.BarraFerramentas.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.BarraFerramentas.Size = New System.Drawing.Size(1014, 39)
        Me.BarraFerramentas.Stretch = True
        Me.BarraFerramentas.TabIndex = 8
        Me.BarraFerramentas.Text = "ToolStrip"
        '
        'CmdNovo
        '
        Me.CmdNovo.Image = CType(resources.GetObject("CmdNovo.Image"), System.Drawing.Image)
        Me.CmdNovo.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdNovo.Name = "CmdNovo"
        Me.CmdNovo.Size = New System.Drawing.Size(122, 36)
        Me.CmdNovo.Text = "&Novo Cadastro"
        Me.CmdNovo.ToolTipText = "Iniciar novo cadastro"
        '
        'CmdVoltar
        '
        Me.CmdVoltar.Image = CType(resources.GetObject("CmdVoltar.Image"), System.Drawing.Image)
        Me.CmdVoltar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdVoltar.Name = "CmdVoltar"
        Me.CmdVoltar.Size = New System.Drawing.Size(73, 36)
        Me.CmdVoltar.Text = "&Voltar"
        Me.CmdVoltar.ToolTipText = "Voltar Registro"
        '
        'CmdAvancar
        '
        Me.CmdAvancar.Image = CType(resources.GetObject("CmdAvancar.Image"), System.Drawing.Image)
        Me.CmdAvancar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdAvancar.Name = "CmdAvancar"
        Me.CmdAvancar.Size = New System.Drawing.Size(86, 36)
        Me.CmdAvancar.Text = "&Avançar"
        Me.CmdAvancar.ToolTipText = "Avançar Registro"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'CmdLocalizar
        '
        Me.CmdLocalizar.Image = CType(resources.GetObject("CmdLocalizar.Image"), System.Drawing.Image)
        Me.CmdLocalizar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdLocalizar.Name = "CmdLocalizar"
        Me.CmdLocalizar.Size = New System.Drawing.Size(89, 36)
        Me.CmdLocalizar.Text = "&Localizar"
        Me.CmdLocalizar.ToolTipText = "Localizar Cadastro"
        '
        'CmdSalvar
        '
        Me.CmdSalvar.Image = CType(resources.GetObject("CmdSalvar.Image"), System.Drawing.Image)
        Me.CmdSalvar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdSalvar.Name = "CmdSalvar"
        Me.CmdSalvar.Size = New System.Drawing.Size(74, 36)
        Me.CmdSalvar.Text = "&Salvar"
        Me.CmdSalvar.ToolTipText = "Salvar Alterações"
        '
        'CmdModificar
        '
        Me.CmdModificar.Image = CType(resources.GetObject("CmdModificar.Image"), System.Drawing.Image)
        Me.CmdModificar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(94, 36)
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.ToolTipText = "Modificar Registro"
        '
        'CmdExcluir
        '
        Me.CmdExcluir.Image = CType(resources.GetObject("CmdExcluir.Image"), System.Drawing.Image)
        Me.CmdExcluir.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdExcluir.Name = "CmdExcluir"
        Me.CmdExcluir.Size = New System.Drawing.Size(78, 36)
        Me.CmdExcluir.Text = "&Excluir"
        Me.CmdExcluir.ToolTipText = "Excluir Registro"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'CmdFechar
        '
        Me.CmdFechar.Image = CType(resources.GetObject("CmdFechar.Image"), System.Drawing.Image)
        Me.CmdFechar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdFechar.Name = "CmdFechar"
        Me.CmdFechar.Size = New System.Drawing.Size(81, 36)
        Me.CmdFechar.Text = " &Fechar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(39, 36)
        Me.ToolStripLabel1.Text = "Status"
        '
        'Lblstatus
        '
        Me.Lblstatus.Name = "Lblstatus"
        Me.Lblstatus.Size = New System.Drawing.Size(82, 36)
        Me.Lblstatus.Text = "Novo Registro"
        '
        'FramePrincipal
        '
        Me.FramePrincipal.Controls.Add(Me.CarbonCarregando1)
        Me.FramePrincipal.Controls.Add(Me.optativo1)
        Me.FramePrincipal.Controls.Add(Me.optativo0)
        Me.FramePrincipal.Controls.Add(Me.lbldatacadastro)
        Me.FramePrincipal.Controls.Add(Me.Label6)
        Me.FramePrincipal.Controls.Add(Me.lblcodigo)
        Me.FramePrincipal.Controls.Add(Me.Label4)
        Me.FramePrincipal.Controls.Add(Me.txtnascimento)
        Me.FramePrincipal.Controls.Add(Me.txtcodexterno)
        Me.FramePrincipal.Controls.Add(Me.Label10)
        Me.FramePrincipal.Controls.Add(Me.txtcpf)
        Me.FramePrincipal.Controls.Add(Me.txtnome)
        Me.FramePrincipal.Controls.Add(Me.Label3)
        Me.FramePrincipal.Controls.Add(Me.Label63)
        Me.FramePrincipal.Controls.Add(Me.framecomandos)
        Me.FramePrincipal.Controls.Add(Me.Framedadosusuarios)
        Me.FramePrincipal.Location = New System.Drawing.Point(6, 49)
        Me.FramePrincipal.Name = "FramePrincipal"
        Me.FramePrincipal.Size = New System.Drawing.Size(919, 434)
        Me.FramePrincipal.TabIndex = 9
        '
        'optativo1
        '
        Me.optativo1.AutoSize = True
        Me.optativo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optativo1.ForeColor = System.Drawing.Color.Firebrick
        Me.optativo1.Location = New System.Drawing.Point(300, 26)
        Me.optativo1.Name = "optativo1"
        Me.optativo1.Size = New System.Drawing.Size(81, 24)
        Me.optativo1.TabIndex = 78
        Me.optativo1.Text = "&Inativo"
        Me.optativo1.UseVisualStyleBackColor = True
        '
        'optativo0
        '
        Me.optativo0.AutoSize = True
        Me.optativo0.Checked = True
        Me.optativo0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optativo0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optativo0.Location = New System.Drawing.Point(227, 26)
        Me.optativo0.Name = "optativo0"
        Me.optativo0.Size = New System.Drawing.Size(67, 24)
        Me.optativo0.TabIndex = 77
        Me.optativo0.TabStop = True
        Me.optativo0.Text = "&Ativo"
        Me.optativo0.UseVisualStyleBackColor = True
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.AutoSize = True
        Me.lbldatacadastro.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastro.Location = New System.Drawing.Point(287, 8)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(65, 13)
        Me.lbldatacadastro.TabIndex = 76
        Me.lbldatacadastro.Text = "00/00/0000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(188, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Data de Cadastro:"
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.ForeColor = System.Drawing.Color.Green
        Me.lblcodigo.Location = New System.Drawing.Point(70, 8)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(78, 13)
        Me.lblcodigo.TabIndex = 74
        Me.lblcodigo.Text = "Novo Cadastro"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "Código:"
        '
        'txtnascimento
        '
        Me.txtnascimento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtnascimento.Location = New System.Drawing.Point(493, 32)
        Me.txtnascimento.Mask = "00/00/0000"
        Me.txtnascimento.Name = "txtnascimento"
        Me.txtnascimento.Size = New System.Drawing.Size(226, 20)
        Me.txtnascimento.TabIndex = 57
        Me.txtnascimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtnascimento.ValidatingType = GetType(Date)
        '
        'txtcodexterno
        '
        Me.txtcodexterno.Location = New System.Drawing.Point(493, 82)
        Me.txtcodexterno.MaxLength = 20
        Me.txtcodexterno.Name = "txtcodexterno"
        Me.txtcodexterno.Size = New System.Drawing.Size(226, 20)
        Me.txtcodexterno.TabIndex = 56
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(549, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Data de Nascimento"
        '
        'txtcpf
        '
        Me.txtcpf.ForeColor = System.Drawing.Color.Navy
        Me.txtcpf.Location = New System.Drawing.Point(85, 82)
        Me.txtcpf.Mask = "000,000,000-00"
        Me.txtcpf.Name = "txtcpf"
        Me.txtcpf.Size = New System.Drawing.Size(226, 20)
        Me.txtcpf.TabIndex = 54
        Me.txtcpf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtnome
        '
        Me.txtnome.Location = New System.Drawing.Point(85, 56)
        Me.txtnome.MaxLength = 150
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(634, 20)
        Me.txtnome.TabIndex = 52
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Nome:"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label63.Location = New System.Drawing.Point(12, 30)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(163, 20)
        Me.Label63.TabIndex = 81
        Me.Label63.Text = "Cadastro de Usuários"
        '
        'framecomandos
        '
        Me.framecomandos.BackColor = System.Drawing.Color.Transparent
        Me.framecomandos.Controls.Add(Me.cmdpermissoes)
        Me.framecomandos.Controls.Add(Me.cmdajustarsenhapasso1)
        Me.framecomandos.Controls.Add(Me.Panel2)
        Me.framecomandos.Location = New System.Drawing.Point(735, 3)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(180, 354)
        Me.framecomandos.TabIndex = 72
        '
        'cmdpermissoes
        '
        Me.cmdpermissoes.ForeColor = System.Drawing.Color.Black
        Me.cmdpermissoes.Image = CType(resources.GetObject("cmdpermissoes.Image"), System.Drawing.Image)
        Me.cmdpermissoes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdpermissoes.Location = New System.Drawing.Point(9, 278)
        Me.cmdpermissoes.Name = "cmdpermissoes"
        Me.cmdpermissoes.Size = New System.Drawing.Size(159, 64)
        Me.cmdpermissoes.TabIndex = 28
        Me.cmdpermissoes.Text = "&Permissões de Acesso                           (Segurança)"
        Me.cmdpermissoes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdpermissoes.UseVisualStyleBackColor = True
        '
        'cmdajustarsenhapasso1
        '
        Me.cmdajustarsenhapasso1.ForeColor = System.Drawing.Color.Black
        Me.cmdajustarsenhapasso1.Image = CType(resources.GetObject("cmdajustarsenhapasso1.Image"), System.Drawing.Image)
        Me.cmdajustarsenhapasso1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdajustarsenhapasso1.Location = New System.Drawing.Point(9, 208)
        Me.cmdajustarsenhapasso1.Name = "cmdajustarsenhapasso1"
        Me.cmdajustarsenhapasso1.Size = New System.Drawing.Size(157, 64)
        Me.cmdajustarsenhapasso1.TabIndex = 27
        Me.cmdajustarsenhapasso1.Text = "&Ajustar/Alterar  Senha"
        Me.cmdajustarsenhapasso1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Picexcluifoto)
        Me.Panel2.Controls.Add(Me.Piccapturafoto)
        Me.Panel2.Controls.Add(Me.Piccarregafoto)
        Me.Panel2.Controls.Add(Me.picfoto)
        Me.Panel2.Location = New System.Drawing.Point(3, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(169, 201)
        Me.Panel2.TabIndex = 0
        '
        'Picexcluifoto
        '
        Me.Picexcluifoto.Image = CType(resources.GetObject("Picexcluifoto.Image"), System.Drawing.Image)
        Me.Picexcluifoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Picexcluifoto.Location = New System.Drawing.Point(6, 177)
        Me.Picexcluifoto.Name = "Picexcluifoto"
        Me.Picexcluifoto.Size = New System.Drawing.Size(157, 20)
        Me.Picexcluifoto.TabIndex = 11
        Me.Picexcluifoto.Text = "Excluir Foto"
        Me.Picexcluifoto.UseVisualStyleBackColor = True
        '
        'Piccapturafoto
        '
        Me.Piccapturafoto.Image = CType(resources.GetObject("Piccapturafoto.Image"), System.Drawing.Image)
        Me.Piccapturafoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Piccapturafoto.Location = New System.Drawing.Point(5, 157)
        Me.Piccapturafoto.Name = "Piccapturafoto"
        Me.Piccapturafoto.Size = New System.Drawing.Size(158, 20)
        Me.Piccapturafoto.TabIndex = 10
        Me.Piccapturafoto.Text = "Carregar / Capturar Foto"
        Me.Piccapturafoto.UseVisualStyleBackColor = True
        '
        'Piccarregafoto
        '
        Me.Piccarregafoto.Image = CType(resources.GetObject("Piccarregafoto.Image"), System.Drawing.Image)
        Me.Piccarregafoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Piccarregafoto.Location = New System.Drawing.Point(5, 137)
        Me.Piccarregafoto.Name = "Piccarregafoto"
        Me.Piccarregafoto.Size = New System.Drawing.Size(158, 20)
        Me.Piccarregafoto.TabIndex = 9
        Me.Piccarregafoto.Text = "Atualizar Imagem"
        Me.Piccarregafoto.UseVisualStyleBackColor = True
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImage = CType(resources.GetObject("picfoto.BackgroundImage"), System.Drawing.Image)
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(5, 5)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(158, 131)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 5
        Me.picfoto.TabStop = False
        '
        'Framedadosusuarios
        '
        Me.Framedadosusuarios.Controls.Add(Me.framepermissoes)
        Me.Framedadosusuarios.Controls.Add(Me.Label11)
        Me.Framedadosusuarios.Controls.Add(Me.lblcnpj)
        Me.Framedadosusuarios.Controls.Add(Me.framesenha)
        Me.Framedadosusuarios.Controls.Add(Me.Frameselecioneempresa)
        Me.Framedadosusuarios.Location = New System.Drawing.Point(8, 83)
        Me.Framedadosusuarios.Name = "Framedadosusuarios"
        Me.Framedadosusuarios.Size = New System.Drawing.Size(724, 309)
        Me.Framedadosusuarios.TabIndex = 82
        '
        'framepermissoes
        '
        Me.framepermissoes.Controls.Add(Me.cmdcancelapermissoes)
        Me.framepermissoes.Controls.Add(Me.chkmarcachecks)
        Me.framepermissoes.Controls.Add(Me.cmdsalvaacessos)
        Me.framepermissoes.Controls.Add(Me.tabacessos)
        Me.framepermissoes.Controls.Add(Me.Label12)
        Me.framepermissoes.Location = New System.Drawing.Point(8, 58)
        Me.framepermissoes.Name = "framepermissoes"
        Me.framepermissoes.Size = New System.Drawing.Size(713, 220)
        Me.framepermissoes.TabIndex = 63
        Me.framepermissoes.Visible = False
        '
        'cmdcancelapermissoes
        '
        Me.cmdcancelapermissoes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdcancelapermissoes.Image = CType(resources.GetObject("cmdcancelapermissoes.Image"), System.Drawing.Image)
        Me.cmdcancelapermissoes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdcancelapermissoes.Location = New System.Drawing.Point(613, 154)
        Me.cmdcancelapermissoes.Name = "cmdcancelapermissoes"
        Me.cmdcancelapermissoes.Size = New System.Drawing.Size(90, 50)
        Me.cmdcancelapermissoes.TabIndex = 37
        Me.cmdcancelapermissoes.Text = "&Cancelar"
        Me.cmdcancelapermissoes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdcancelapermissoes.UseVisualStyleBackColor = True
        '
        'chkmarcachecks
        '
        Me.chkmarcachecks.AutoSize = True
        Me.chkmarcachecks.ForeColor = System.Drawing.Color.Navy
        Me.chkmarcachecks.Location = New System.Drawing.Point(128, 9)
        Me.chkmarcachecks.Name = "chkmarcachecks"
        Me.chkmarcachecks.Size = New System.Drawing.Size(371, 17)
        Me.chkmarcachecks.TabIndex = 20
        Me.chkmarcachecks.Text = "CLIQUE PARA MARCAR TODAS AS PERMISSÕES PARA O USUÁRIO"
        Me.chkmarcachecks.UseVisualStyleBackColor = True
        '
        'cmdsalvaacessos
        '
        Me.cmdsalvaacessos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdsalvaacessos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsalvaacessos.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmdsalvaacessos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdsalvaacessos.Location = New System.Drawing.Point(613, 5)
        Me.cmdsalvaacessos.Name = "cmdsalvaacessos"
        Me.cmdsalvaacessos.Size = New System.Drawing.Size(91, 143)
        Me.cmdsalvaacessos.TabIndex = 19
        Me.cmdsalvaacessos.Text = "Salvar Permissões de Acesso"
        Me.cmdsalvaacessos.UseVisualStyleBackColor = False
        '
        'tabacessos
        '
        Me.tabacessos.Controls.Add(Me.tabjanelas)
        Me.tabacessos.Controls.Add(Me.tabseguranca)
        Me.tabacessos.Controls.Add(Me.TabPage2)
        Me.tabacessos.Controls.Add(Me.tabcontroledeponto)
        Me.tabacessos.Controls.Add(Me.tabrelatorios)
        Me.tabacessos.Controls.Add(Me.tabferramentas)
        Me.tabacessos.Controls.Add(Me.tabvendas)
        Me.tabacessos.Controls.Add(Me.tabfinanceiro)
        Me.tabacessos.Controls.Add(Me.tabcarbonclub)
        Me.tabacessos.Controls.Add(Me.tabcontas)
        Me.tabacessos.Controls.Add(Me.TabPage4)
        Me.tabacessos.Location = New System.Drawing.Point(11, 31)
        Me.tabacessos.Name = "tabacessos"
        Me.tabacessos.SelectedIndex = 0
        Me.tabacessos.Size = New System.Drawing.Size(598, 184)
        Me.tabacessos.TabIndex = 18
        '
        'tabjanelas
        '
        Me.tabjanelas.Controls.Add(Me.Chkopcao139)
        Me.tabjanelas.Controls.Add(Me.Chkopcao138)
        Me.tabjanelas.Controls.Add(Me.paineloculta01)
        Me.tabjanelas.Controls.Add(Me.chkopcao7)
        Me.tabjanelas.Controls.Add(Me.chkopcao6)
        Me.tabjanelas.Controls.Add(Me.chkopcao1)
        Me.tabjanelas.Location = New System.Drawing.Point(4, 22)
        Me.tabjanelas.Name = "tabjanelas"
        Me.tabjanelas.Padding = New System.Windows.Forms.Padding(3)
        Me.tabjanelas.Size = New System.Drawing.Size(590, 158)
        Me.tabjanelas.TabIndex = 0
        Me.tabjanelas.Text = "Janelas"
        Me.tabjanelas.UseVisualStyleBackColor = True
        '
        'Chkopcao139
        '
        Me.Chkopcao139.AutoSize = True
        Me.Chkopcao139.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Chkopcao139.Location = New System.Drawing.Point(295, 8)
        Me.Chkopcao139.Name = "Chkopcao139"
        Me.Chkopcao139.Size = New System.Drawing.Size(166, 17)
        Me.Chkopcao139.TabIndex = 27
        Me.Chkopcao139.Text = "Alterar Permissões do Usuário"
        Me.Chkopcao139.UseVisualStyleBackColor = False
        '
        'Chkopcao138
        '
        Me.Chkopcao138.AutoSize = True
        Me.Chkopcao138.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Chkopcao138.Location = New System.Drawing.Point(145, 8)
        Me.Chkopcao138.Name = "Chkopcao138"
        Me.Chkopcao138.Size = New System.Drawing.Size(144, 17)
        Me.Chkopcao138.TabIndex = 26
        Me.Chkopcao138.Text = "Alterar Senha do Usuário"
        Me.Chkopcao138.UseVisualStyleBackColor = False
        '
        'paineloculta01
        '
        Me.paineloculta01.Controls.Add(Me.chkopcao107)
        Me.paineloculta01.Controls.Add(Me.chkopcao105)
        Me.paineloculta01.Controls.Add(Me.chkopcao96)
        Me.paineloculta01.Controls.Add(Me.chkopcao63)
        Me.paineloculta01.Controls.Add(Me.chkopcao3)
        Me.paineloculta01.Controls.Add(Me.chkopcao55)
        Me.paineloculta01.Controls.Add(Me.chkopcao4)
        Me.paineloculta01.Controls.Add(Me.chkopcao5)
        Me.paineloculta01.Location = New System.Drawing.Point(5, 56)
        Me.paineloculta01.Name = "paineloculta01"
        Me.paineloculta01.Size = New System.Drawing.Size(702, 86)
        Me.paineloculta01.TabIndex = 25
        Me.paineloculta01.Visible = False
        '
        'chkopcao107
        '
        Me.chkopcao107.AutoSize = True
        Me.chkopcao107.Location = New System.Drawing.Point(290, 5)
        Me.chkopcao107.Name = "chkopcao107"
        Me.chkopcao107.Size = New System.Drawing.Size(150, 17)
        Me.chkopcao107.TabIndex = 17
        Me.chkopcao107.Text = "Painel de Funcionalidades"
        Me.chkopcao107.UseVisualStyleBackColor = True
        '
        'chkopcao105
        '
        Me.chkopcao105.AutoSize = True
        Me.chkopcao105.Location = New System.Drawing.Point(138, 45)
        Me.chkopcao105.Name = "chkopcao105"
        Me.chkopcao105.Size = New System.Drawing.Size(163, 17)
        Me.chkopcao105.TabIndex = 16
        Me.chkopcao105.Text = "Cadastro de Transportadoras"
        Me.chkopcao105.UseVisualStyleBackColor = True
        '
        'chkopcao96
        '
        Me.chkopcao96.AutoSize = True
        Me.chkopcao96.Location = New System.Drawing.Point(5, 26)
        Me.chkopcao96.Name = "chkopcao96"
        Me.chkopcao96.Size = New System.Drawing.Size(128, 17)
        Me.chkopcao96.TabIndex = 15
        Me.chkopcao96.Text = "Cadastro de Produtos"
        Me.chkopcao96.UseVisualStyleBackColor = True
        '
        'chkopcao63
        '
        Me.chkopcao63.AutoSize = True
        Me.chkopcao63.Location = New System.Drawing.Point(140, 5)
        Me.chkopcao63.Name = "chkopcao63"
        Me.chkopcao63.Size = New System.Drawing.Size(128, 17)
        Me.chkopcao63.TabIndex = 14
        Me.chkopcao63.Text = "Cadastro de Veículos"
        Me.chkopcao63.UseVisualStyleBackColor = True
        '
        'chkopcao3
        '
        Me.chkopcao3.AutoSize = True
        Me.chkopcao3.Location = New System.Drawing.Point(5, 5)
        Me.chkopcao3.Name = "chkopcao3"
        Me.chkopcao3.Size = New System.Drawing.Size(123, 17)
        Me.chkopcao3.TabIndex = 2
        Me.chkopcao3.Text = "Cadastro de Clientes"
        Me.chkopcao3.UseVisualStyleBackColor = True
        '
        'chkopcao55
        '
        Me.chkopcao55.AutoSize = True
        Me.chkopcao55.Location = New System.Drawing.Point(289, 26)
        Me.chkopcao55.Name = "chkopcao55"
        Me.chkopcao55.Size = New System.Drawing.Size(136, 17)
        Me.chkopcao55.TabIndex = 16
        Me.chkopcao55.Text = "Cadastro de Convênios"
        Me.chkopcao55.UseVisualStyleBackColor = True
        '
        'chkopcao4
        '
        Me.chkopcao4.AutoSize = True
        Me.chkopcao4.Location = New System.Drawing.Point(140, 26)
        Me.chkopcao4.Name = "chkopcao4"
        Me.chkopcao4.Size = New System.Drawing.Size(143, 17)
        Me.chkopcao4.TabIndex = 6
        Me.chkopcao4.Text = "Cadastro de Vendedores"
        Me.chkopcao4.UseVisualStyleBackColor = True
        '
        'chkopcao5
        '
        Me.chkopcao5.AutoSize = True
        Me.chkopcao5.Location = New System.Drawing.Point(5, 45)
        Me.chkopcao5.Name = "chkopcao5"
        Me.chkopcao5.Size = New System.Drawing.Size(127, 17)
        Me.chkopcao5.TabIndex = 7
        Me.chkopcao5.Text = "Cadastro de Serviços"
        Me.chkopcao5.UseVisualStyleBackColor = True
        '
        'chkopcao7
        '
        Me.chkopcao7.AutoSize = True
        Me.chkopcao7.Location = New System.Drawing.Point(10, 28)
        Me.chkopcao7.Name = "chkopcao7"
        Me.chkopcao7.Size = New System.Drawing.Size(95, 17)
        Me.chkopcao7.TabIndex = 9
        Me.chkopcao7.Text = "Sub-Cadastros"
        Me.chkopcao7.UseVisualStyleBackColor = True
        '
        'chkopcao6
        '
        Me.chkopcao6.AutoSize = True
        Me.chkopcao6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkopcao6.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao6.Location = New System.Drawing.Point(10, 8)
        Me.chkopcao6.Name = "chkopcao6"
        Me.chkopcao6.Size = New System.Drawing.Size(127, 17)
        Me.chkopcao6.TabIndex = 8
        Me.chkopcao6.Text = "Cadastro de Usuários"
        Me.chkopcao6.UseVisualStyleBackColor = False
        '
        'chkopcao1
        '
        Me.chkopcao1.AutoSize = True
        Me.chkopcao1.Location = New System.Drawing.Point(145, 28)
        Me.chkopcao1.Name = "chkopcao1"
        Me.chkopcao1.Size = New System.Drawing.Size(132, 17)
        Me.chkopcao1.TabIndex = 0
        Me.chkopcao1.Text = "Cadastro de Empresas"
        Me.chkopcao1.UseVisualStyleBackColor = True
        '
        'tabseguranca
        '
        Me.tabseguranca.Controls.Add(Me.Panel1)
        Me.tabseguranca.Controls.Add(Me.chkopcao89)
        Me.tabseguranca.Controls.Add(Me.chkopcao24)
        Me.tabseguranca.Controls.Add(Me.chkopcao78)
        Me.tabseguranca.Controls.Add(Me.chkopcao79)
        Me.tabseguranca.Location = New System.Drawing.Point(4, 22)
        Me.tabseguranca.Name = "tabseguranca"
        Me.tabseguranca.Size = New System.Drawing.Size(590, 158)
        Me.tabseguranca.TabIndex = 11
        Me.tabseguranca.Text = "Segurança"
        Me.tabseguranca.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkopcao108)
        Me.Panel1.Controls.Add(Me.chkopcao74)
        Me.Panel1.Controls.Add(Me.chkopcao72)
        Me.Panel1.Controls.Add(Me.chkopcao73)
        Me.Panel1.Controls.Add(Me.chkopcao62)
        Me.Panel1.Controls.Add(Me.chkopcao56)
        Me.Panel1.Location = New System.Drawing.Point(281, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 150)
        Me.Panel1.TabIndex = 26
        Me.Panel1.Visible = False
        '
        'chkopcao108
        '
        Me.chkopcao108.AutoSize = True
        Me.chkopcao108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao108.Location = New System.Drawing.Point(17, 5)
        Me.chkopcao108.Name = "chkopcao108"
        Me.chkopcao108.Size = New System.Drawing.Size(144, 17)
        Me.chkopcao108.TabIndex = 25
        Me.chkopcao108.Text = "Estornar Vendas no PDV"
        Me.chkopcao108.UseVisualStyleBackColor = True
        '
        'chkopcao74
        '
        Me.chkopcao74.AutoSize = True
        Me.chkopcao74.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao74.Location = New System.Drawing.Point(17, 71)
        Me.chkopcao74.Name = "chkopcao74"
        Me.chkopcao74.Size = New System.Drawing.Size(170, 17)
        Me.chkopcao74.TabIndex = 24
        Me.chkopcao74.Text = "Configurações do Carbon Club"
        Me.chkopcao74.UseVisualStyleBackColor = True
        '
        'chkopcao72
        '
        Me.chkopcao72.AutoSize = True
        Me.chkopcao72.Location = New System.Drawing.Point(17, 115)
        Me.chkopcao72.Name = "chkopcao72"
        Me.chkopcao72.Size = New System.Drawing.Size(251, 17)
        Me.chkopcao72.TabIndex = 16
        Me.chkopcao72.Text = "Permite Alterar Condição de Pagamento Padrão"
        Me.chkopcao72.UseVisualStyleBackColor = True
        '
        'chkopcao73
        '
        Me.chkopcao73.AutoSize = True
        Me.chkopcao73.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao73.Location = New System.Drawing.Point(17, 93)
        Me.chkopcao73.Name = "chkopcao73"
        Me.chkopcao73.Size = New System.Drawing.Size(187, 17)
        Me.chkopcao73.TabIndex = 23
        Me.chkopcao73.Text = "Configurações do Nota na Nuvem"
        Me.chkopcao73.UseVisualStyleBackColor = True
        '
        'chkopcao62
        '
        Me.chkopcao62.AutoSize = True
        Me.chkopcao62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao62.Location = New System.Drawing.Point(17, 27)
        Me.chkopcao62.Name = "chkopcao62"
        Me.chkopcao62.Size = New System.Drawing.Size(136, 17)
        Me.chkopcao62.TabIndex = 13
        Me.chkopcao62.Text = "Excluir Vendas no PDV"
        Me.chkopcao62.UseVisualStyleBackColor = True
        '
        'chkopcao56
        '
        Me.chkopcao56.AutoSize = True
        Me.chkopcao56.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao56.Location = New System.Drawing.Point(17, 49)
        Me.chkopcao56.Name = "chkopcao56"
        Me.chkopcao56.Size = New System.Drawing.Size(220, 17)
        Me.chkopcao56.TabIndex = 12
        Me.chkopcao56.Text = "Permite Alterar Usuário no Fluxo de Caixa"
        Me.chkopcao56.UseVisualStyleBackColor = True
        '
        'chkopcao89
        '
        Me.chkopcao89.AutoSize = True
        Me.chkopcao89.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao89.Location = New System.Drawing.Point(11, 52)
        Me.chkopcao89.Name = "chkopcao89"
        Me.chkopcao89.Size = New System.Drawing.Size(206, 17)
        Me.chkopcao89.TabIndex = 17
        Me.chkopcao89.Text = "Desabilitar Uso de Horário do Servidor"
        Me.chkopcao89.UseVisualStyleBackColor = True
        '
        'chkopcao24
        '
        Me.chkopcao24.AutoSize = True
        Me.chkopcao24.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao24.Location = New System.Drawing.Point(11, 74)
        Me.chkopcao24.Name = "chkopcao24"
        Me.chkopcao24.Size = New System.Drawing.Size(181, 17)
        Me.chkopcao24.TabIndex = 22
        Me.chkopcao24.Text = "Configuração Padrão do Sistema"
        Me.chkopcao24.UseVisualStyleBackColor = True
        '
        'chkopcao78
        '
        Me.chkopcao78.AutoSize = True
        Me.chkopcao78.Location = New System.Drawing.Point(11, 30)
        Me.chkopcao78.Name = "chkopcao78"
        Me.chkopcao78.Size = New System.Drawing.Size(200, 17)
        Me.chkopcao78.TabIndex = 15
        Me.chkopcao78.Text = "Restaurar Configurações do Servidor"
        Me.chkopcao78.UseVisualStyleBackColor = True
        '
        'chkopcao79
        '
        Me.chkopcao79.AutoSize = True
        Me.chkopcao79.Location = New System.Drawing.Point(11, 8)
        Me.chkopcao79.Name = "chkopcao79"
        Me.chkopcao79.Size = New System.Drawing.Size(186, 17)
        Me.chkopcao79.TabIndex = 16
        Me.chkopcao79.Text = "Gravar Configurações no Servidor"
        Me.chkopcao79.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkopcao127)
        Me.TabPage2.Controls.Add(Me.paineloculta03)
        Me.TabPage2.Controls.Add(Me.chkopcao60)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(590, 158)
        Me.TabPage2.TabIndex = 13
        Me.TabPage2.Text = "Segurança II"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkopcao127
        '
        Me.chkopcao127.AutoSize = True
        Me.chkopcao127.ForeColor = System.Drawing.Color.Red
        Me.chkopcao127.Location = New System.Drawing.Point(298, 12)
        Me.chkopcao127.Name = "chkopcao127"
        Me.chkopcao127.Size = New System.Drawing.Size(219, 17)
        Me.chkopcao127.TabIndex = 15
        Me.chkopcao127.Text = "Visualizar Dados de Empresas Diferentes"
        Me.chkopcao127.UseVisualStyleBackColor = True
        '
        'paineloculta03
        '
        Me.paineloculta03.Controls.Add(Me.chkopcao118)
        Me.paineloculta03.Controls.Add(Me.chkopcao119)
        Me.paineloculta03.Controls.Add(Me.chkopcao117)
        Me.paineloculta03.Controls.Add(Me.chkopcao116)
        Me.paineloculta03.Controls.Add(Me.chkopcao114)
        Me.paineloculta03.Controls.Add(Me.chkopcao115)
        Me.paineloculta03.Controls.Add(Me.chkopcao113)
        Me.paineloculta03.Controls.Add(Me.chkopcao45)
        Me.paineloculta03.Location = New System.Drawing.Point(0, 41)
        Me.paineloculta03.Name = "paineloculta03"
        Me.paineloculta03.Size = New System.Drawing.Size(690, 126)
        Me.paineloculta03.TabIndex = 14
        Me.paineloculta03.Visible = False
        '
        'chkopcao118
        '
        Me.chkopcao118.AutoSize = True
        Me.chkopcao118.Location = New System.Drawing.Point(298, 58)
        Me.chkopcao118.Name = "chkopcao118"
        Me.chkopcao118.Size = New System.Drawing.Size(158, 17)
        Me.chkopcao118.TabIndex = 17
        Me.chkopcao118.Text = "Excluir Registro de Serviços"
        Me.chkopcao118.UseVisualStyleBackColor = True
        '
        'chkopcao119
        '
        Me.chkopcao119.AutoSize = True
        Me.chkopcao119.Location = New System.Drawing.Point(298, 87)
        Me.chkopcao119.Name = "chkopcao119"
        Me.chkopcao119.Size = New System.Drawing.Size(159, 17)
        Me.chkopcao119.TabIndex = 16
        Me.chkopcao119.Text = "Excluir Registro de Produtos"
        Me.chkopcao119.UseVisualStyleBackColor = True
        '
        'chkopcao117
        '
        Me.chkopcao117.AutoSize = True
        Me.chkopcao117.Location = New System.Drawing.Point(298, 32)
        Me.chkopcao117.Name = "chkopcao117"
        Me.chkopcao117.Size = New System.Drawing.Size(154, 17)
        Me.chkopcao117.TabIndex = 15
        Me.chkopcao117.Text = "Excluir Registro de Clientes"
        Me.chkopcao117.UseVisualStyleBackColor = True
        '
        'chkopcao116
        '
        Me.chkopcao116.AutoSize = True
        Me.chkopcao116.Location = New System.Drawing.Point(298, 5)
        Me.chkopcao116.Name = "chkopcao116"
        Me.chkopcao116.Size = New System.Drawing.Size(172, 17)
        Me.chkopcao116.TabIndex = 14
        Me.chkopcao116.Text = "Excluir Registro de Mensalistas"
        Me.chkopcao116.UseVisualStyleBackColor = True
        '
        'chkopcao114
        '
        Me.chkopcao114.AutoSize = True
        Me.chkopcao114.Location = New System.Drawing.Point(14, 58)
        Me.chkopcao114.Name = "chkopcao114"
        Me.chkopcao114.Size = New System.Drawing.Size(157, 17)
        Me.chkopcao114.TabIndex = 13
        Me.chkopcao114.Text = "Alterar Registro de Serviços"
        Me.chkopcao114.UseVisualStyleBackColor = True
        '
        'chkopcao115
        '
        Me.chkopcao115.AutoSize = True
        Me.chkopcao115.Location = New System.Drawing.Point(14, 87)
        Me.chkopcao115.Name = "chkopcao115"
        Me.chkopcao115.Size = New System.Drawing.Size(158, 17)
        Me.chkopcao115.TabIndex = 12
        Me.chkopcao115.Text = "Alterar Registro de Produtos"
        Me.chkopcao115.UseVisualStyleBackColor = True
        '
        'chkopcao113
        '
        Me.chkopcao113.AutoSize = True
        Me.chkopcao113.Location = New System.Drawing.Point(14, 32)
        Me.chkopcao113.Name = "chkopcao113"
        Me.chkopcao113.Size = New System.Drawing.Size(153, 17)
        Me.chkopcao113.TabIndex = 11
        Me.chkopcao113.Text = "Alterar Registro de Clientes"
        Me.chkopcao113.UseVisualStyleBackColor = True
        '
        'chkopcao45
        '
        Me.chkopcao45.AutoSize = True
        Me.chkopcao45.Location = New System.Drawing.Point(14, 5)
        Me.chkopcao45.Name = "chkopcao45"
        Me.chkopcao45.Size = New System.Drawing.Size(171, 17)
        Me.chkopcao45.TabIndex = 10
        Me.chkopcao45.Text = "Alterar Registro de Mensalistas"
        Me.chkopcao45.UseVisualStyleBackColor = True
        '
        'chkopcao60
        '
        Me.chkopcao60.AutoSize = True
        Me.chkopcao60.Location = New System.Drawing.Point(14, 12)
        Me.chkopcao60.Name = "chkopcao60"
        Me.chkopcao60.Size = New System.Drawing.Size(181, 17)
        Me.chkopcao60.TabIndex = 2
        Me.chkopcao60.Text = "Alterar Registros de Funcionários"
        Me.chkopcao60.UseVisualStyleBackColor = True
        '
        'tabcontroledeponto
        '
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao131)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao90)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao2)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao136)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao83)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao80)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao53)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao18)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao38)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao12)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao17)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao15)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao14)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao13)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao11)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao10)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao9)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao8)
        Me.tabcontroledeponto.Controls.Add(Me.chkopcao37)
        Me.tabcontroledeponto.Location = New System.Drawing.Point(4, 22)
        Me.tabcontroledeponto.Name = "tabcontroledeponto"
        Me.tabcontroledeponto.Padding = New System.Windows.Forms.Padding(3)
        Me.tabcontroledeponto.Size = New System.Drawing.Size(590, 158)
        Me.tabcontroledeponto.TabIndex = 2
        Me.tabcontroledeponto.Text = "Controle de Ponto"
        Me.tabcontroledeponto.UseVisualStyleBackColor = True
        '
        'chkopcao131
        '
        Me.chkopcao131.AutoSize = True
        Me.chkopcao131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao131.Location = New System.Drawing.Point(5, 137)
        Me.chkopcao131.Name = "chkopcao131"
        Me.chkopcao131.Size = New System.Drawing.Size(68, 17)
        Me.chkopcao131.TabIndex = 5
        Me.chkopcao131.Text = "Utilitários"
        Me.chkopcao131.UseVisualStyleBackColor = True
        '
        'chkopcao90
        '
        Me.chkopcao90.AutoSize = True
        Me.chkopcao90.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao90.Location = New System.Drawing.Point(5, 115)
        Me.chkopcao90.Name = "chkopcao90"
        Me.chkopcao90.Size = New System.Drawing.Size(149, 17)
        Me.chkopcao90.TabIndex = 3
        Me.chkopcao90.Text = "Capturar Impressão Digital"
        Me.chkopcao90.UseVisualStyleBackColor = True
        '
        'chkopcao2
        '
        Me.chkopcao2.AutoSize = True
        Me.chkopcao2.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao2.Location = New System.Drawing.Point(197, 73)
        Me.chkopcao2.Name = "chkopcao2"
        Me.chkopcao2.Size = New System.Drawing.Size(146, 17)
        Me.chkopcao2.TabIndex = 1
        Me.chkopcao2.Text = "Cadastro de Funcionários"
        Me.chkopcao2.UseVisualStyleBackColor = True
        '
        'chkopcao136
        '
        Me.chkopcao136.AutoSize = True
        Me.chkopcao136.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao136.Location = New System.Drawing.Point(401, 70)
        Me.chkopcao136.Name = "chkopcao136"
        Me.chkopcao136.Size = New System.Drawing.Size(103, 17)
        Me.chkopcao136.TabIndex = 26
        Me.chkopcao136.Text = "Banco de Horas"
        Me.chkopcao136.UseVisualStyleBackColor = True
        '
        'chkopcao83
        '
        Me.chkopcao83.AutoSize = True
        Me.chkopcao83.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao83.Location = New System.Drawing.Point(401, 114)
        Me.chkopcao83.Name = "chkopcao83"
        Me.chkopcao83.Size = New System.Drawing.Size(138, 17)
        Me.chkopcao83.TabIndex = 23
        Me.chkopcao83.Text = "Ajustar Banco de Horas"
        Me.chkopcao83.UseVisualStyleBackColor = True
        '
        'chkopcao80
        '
        Me.chkopcao80.AutoSize = True
        Me.chkopcao80.Location = New System.Drawing.Point(198, 30)
        Me.chkopcao80.Name = "chkopcao80"
        Me.chkopcao80.Size = New System.Drawing.Size(165, 17)
        Me.chkopcao80.TabIndex = 22
        Me.chkopcao80.Text = "Apresentação de Justificativa"
        Me.chkopcao80.UseVisualStyleBackColor = True
        '
        'chkopcao53
        '
        Me.chkopcao53.AutoSize = True
        Me.chkopcao53.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao53.Location = New System.Drawing.Point(198, 114)
        Me.chkopcao53.Name = "chkopcao53"
        Me.chkopcao53.Size = New System.Drawing.Size(147, 17)
        Me.chkopcao53.TabIndex = 10
        Me.chkopcao53.Text = "Reiniciar Banco de Horas"
        Me.chkopcao53.UseVisualStyleBackColor = True
        Me.chkopcao53.Visible = False
        '
        'chkopcao18
        '
        Me.chkopcao18.AutoSize = True
        Me.chkopcao18.Location = New System.Drawing.Point(401, 28)
        Me.chkopcao18.Name = "chkopcao18"
        Me.chkopcao18.Size = New System.Drawing.Size(109, 17)
        Me.chkopcao18.TabIndex = 21
        Me.chkopcao18.Text = "Conectar ao REP"
        Me.chkopcao18.UseVisualStyleBackColor = True
        Me.chkopcao18.Visible = False
        '
        'chkopcao38
        '
        Me.chkopcao38.AutoSize = True
        Me.chkopcao38.Location = New System.Drawing.Point(198, 53)
        Me.chkopcao38.Name = "chkopcao38"
        Me.chkopcao38.Size = New System.Drawing.Size(153, 17)
        Me.chkopcao38.TabIndex = 8
        Me.chkopcao38.Text = "Verificar Marcações Offline"
        Me.chkopcao38.UseVisualStyleBackColor = True
        '
        'chkopcao12
        '
        Me.chkopcao12.AutoSize = True
        Me.chkopcao12.Location = New System.Drawing.Point(6, 31)
        Me.chkopcao12.Name = "chkopcao12"
        Me.chkopcao12.Size = New System.Drawing.Size(126, 17)
        Me.chkopcao12.TabIndex = 15
        Me.chkopcao12.Text = "Cadastro de Feriados"
        Me.chkopcao12.UseVisualStyleBackColor = True
        '
        'chkopcao17
        '
        Me.chkopcao17.AutoSize = True
        Me.chkopcao17.Location = New System.Drawing.Point(401, 92)
        Me.chkopcao17.Name = "chkopcao17"
        Me.chkopcao17.Size = New System.Drawing.Size(88, 17)
        Me.chkopcao17.TabIndex = 20
        Me.chkopcao17.Text = "Importar AFD"
        Me.chkopcao17.UseVisualStyleBackColor = True
        '
        'chkopcao15
        '
        Me.chkopcao15.AutoSize = True
        Me.chkopcao15.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao15.Location = New System.Drawing.Point(401, 6)
        Me.chkopcao15.Name = "chkopcao15"
        Me.chkopcao15.Size = New System.Drawing.Size(101, 17)
        Me.chkopcao15.TabIndex = 18
        Me.chkopcao15.Text = "Ajuste de Ponto"
        Me.chkopcao15.UseVisualStyleBackColor = True
        '
        'chkopcao14
        '
        Me.chkopcao14.AutoSize = True
        Me.chkopcao14.Location = New System.Drawing.Point(5, 95)
        Me.chkopcao14.Name = "chkopcao14"
        Me.chkopcao14.Size = New System.Drawing.Size(150, 17)
        Me.chkopcao14.TabIndex = 17
        Me.chkopcao14.Text = "Intervalos Pré-Assinalados"
        Me.chkopcao14.UseVisualStyleBackColor = True
        '
        'chkopcao13
        '
        Me.chkopcao13.AutoSize = True
        Me.chkopcao13.Location = New System.Drawing.Point(6, 75)
        Me.chkopcao13.Name = "chkopcao13"
        Me.chkopcao13.Size = New System.Drawing.Size(114, 17)
        Me.chkopcao13.TabIndex = 16
        Me.chkopcao13.Text = "Cadastro de Férias"
        Me.chkopcao13.UseVisualStyleBackColor = True
        '
        'chkopcao11
        '
        Me.chkopcao11.AutoSize = True
        Me.chkopcao11.Location = New System.Drawing.Point(5, 53)
        Me.chkopcao11.Name = "chkopcao11"
        Me.chkopcao11.Size = New System.Drawing.Size(143, 17)
        Me.chkopcao11.TabIndex = 14
        Me.chkopcao11.Text = "Cadastro de Turnos (CH)"
        Me.chkopcao11.UseVisualStyleBackColor = True
        '
        'chkopcao10
        '
        Me.chkopcao10.AutoSize = True
        Me.chkopcao10.Location = New System.Drawing.Point(6, 8)
        Me.chkopcao10.Name = "chkopcao10"
        Me.chkopcao10.Size = New System.Drawing.Size(151, 17)
        Me.chkopcao10.TabIndex = 13
        Me.chkopcao10.Text = "Cadastro de Carga Horária"
        Me.chkopcao10.UseVisualStyleBackColor = True
        '
        'chkopcao9
        '
        Me.chkopcao9.AutoSize = True
        Me.chkopcao9.Location = New System.Drawing.Point(198, 8)
        Me.chkopcao9.Name = "chkopcao9"
        Me.chkopcao9.Size = New System.Drawing.Size(102, 17)
        Me.chkopcao9.TabIndex = 12
        Me.chkopcao9.Text = "Coleta de Ponto"
        Me.chkopcao9.UseVisualStyleBackColor = True
        '
        'chkopcao8
        '
        Me.chkopcao8.AutoSize = True
        Me.chkopcao8.ForeColor = System.Drawing.Color.Green
        Me.chkopcao8.Image = CType(resources.GetObject("chkopcao8.Image"), System.Drawing.Image)
        Me.chkopcao8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkopcao8.Location = New System.Drawing.Point(401, 50)
        Me.chkopcao8.Name = "chkopcao8"
        Me.chkopcao8.Size = New System.Drawing.Size(126, 17)
        Me.chkopcao8.TabIndex = 11
        Me.chkopcao8.Text = "Coleta Biométrica      "
        Me.chkopcao8.UseVisualStyleBackColor = True
        '
        'chkopcao37
        '
        Me.chkopcao37.AutoSize = True
        Me.chkopcao37.Location = New System.Drawing.Point(198, 95)
        Me.chkopcao37.Name = "chkopcao37"
        Me.chkopcao37.Size = New System.Drawing.Size(176, 17)
        Me.chkopcao37.TabIndex = 7
        Me.chkopcao37.Text = "Controlador de Alertas de Ponto"
        Me.chkopcao37.UseVisualStyleBackColor = True
        '
        'tabrelatorios
        '
        Me.tabrelatorios.Controls.Add(Me.paineloculta02)
        Me.tabrelatorios.Controls.Add(Me.chkopcao125)
        Me.tabrelatorios.Controls.Add(Me.chkopcao137)
        Me.tabrelatorios.Controls.Add(Me.chkopcao112)
        Me.tabrelatorios.Controls.Add(Me.chkopcao97)
        Me.tabrelatorios.Controls.Add(Me.chkopcao43)
        Me.tabrelatorios.Controls.Add(Me.chkopcao50)
        Me.tabrelatorios.Controls.Add(Me.chkopcao42)
        Me.tabrelatorios.Controls.Add(Me.chkopcao41)
        Me.tabrelatorios.Controls.Add(Me.chkopcao40)
        Me.tabrelatorios.Location = New System.Drawing.Point(4, 22)
        Me.tabrelatorios.Name = "tabrelatorios"
        Me.tabrelatorios.Size = New System.Drawing.Size(590, 158)
        Me.tabrelatorios.TabIndex = 6
        Me.tabrelatorios.Text = "Relatórios"
        Me.tabrelatorios.UseVisualStyleBackColor = True
        '
        'paineloculta02
        '
        Me.paineloculta02.Controls.Add(Me.chkopcao130)
        Me.paineloculta02.Controls.Add(Me.chkopcao129)
        Me.paineloculta02.Controls.Add(Me.chkopcao109)
        Me.paineloculta02.Controls.Add(Me.chkopcao106)
        Me.paineloculta02.Controls.Add(Me.chkopcao82)
        Me.paineloculta02.Controls.Add(Me.chkopcao100)
        Me.paineloculta02.Controls.Add(Me.chkopcao85)
        Me.paineloculta02.Controls.Add(Me.chkopcao77)
        Me.paineloculta02.Location = New System.Drawing.Point(0, 72)
        Me.paineloculta02.Name = "paineloculta02"
        Me.paineloculta02.Size = New System.Drawing.Size(585, 88)
        Me.paineloculta02.TabIndex = 25
        Me.paineloculta02.Visible = False
        '
        'chkopcao130
        '
        Me.chkopcao130.AutoSize = True
        Me.chkopcao130.Location = New System.Drawing.Point(223, 64)
        Me.chkopcao130.Name = "chkopcao130"
        Me.chkopcao130.Size = New System.Drawing.Size(193, 17)
        Me.chkopcao130.TabIndex = 29
        Me.chkopcao130.Text = "Fechamentos de Caixa por Período"
        Me.chkopcao130.UseVisualStyleBackColor = True
        '
        'chkopcao129
        '
        Me.chkopcao129.AutoSize = True
        Me.chkopcao129.Location = New System.Drawing.Point(223, 42)
        Me.chkopcao129.Name = "chkopcao129"
        Me.chkopcao129.Size = New System.Drawing.Size(151, 17)
        Me.chkopcao129.TabIndex = 28
        Me.chkopcao129.Text = "Relatório de Produtividade"
        Me.chkopcao129.UseVisualStyleBackColor = True
        '
        'chkopcao109
        '
        Me.chkopcao109.AutoSize = True
        Me.chkopcao109.Location = New System.Drawing.Point(13, 64)
        Me.chkopcao109.Name = "chkopcao109"
        Me.chkopcao109.Size = New System.Drawing.Size(207, 17)
        Me.chkopcao109.TabIndex = 27
        Me.chkopcao109.Text = " Relatório de Acesso Geral de Clientes"
        Me.chkopcao109.UseVisualStyleBackColor = True
        '
        'chkopcao106
        '
        Me.chkopcao106.AutoSize = True
        Me.chkopcao106.Location = New System.Drawing.Point(13, 42)
        Me.chkopcao106.Name = "chkopcao106"
        Me.chkopcao106.Size = New System.Drawing.Size(214, 17)
        Me.chkopcao106.TabIndex = 26
        Me.chkopcao106.Text = "Relatório de Oportunidades por Período"
        Me.chkopcao106.UseVisualStyleBackColor = True
        '
        'chkopcao82
        '
        Me.chkopcao82.AutoSize = True
        Me.chkopcao82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao82.Location = New System.Drawing.Point(223, 22)
        Me.chkopcao82.Name = "chkopcao82"
        Me.chkopcao82.Size = New System.Drawing.Size(203, 17)
        Me.chkopcao82.TabIndex = 24
        Me.chkopcao82.Text = "Relatórios de Recebimentos no Caixa"
        Me.chkopcao82.UseVisualStyleBackColor = True
        '
        'chkopcao100
        '
        Me.chkopcao100.AutoSize = True
        Me.chkopcao100.Location = New System.Drawing.Point(13, 22)
        Me.chkopcao100.Name = "chkopcao100"
        Me.chkopcao100.Size = New System.Drawing.Size(159, 17)
        Me.chkopcao100.TabIndex = 25
        Me.chkopcao100.Text = "Relatório de Contas à Pagar"
        Me.chkopcao100.UseVisualStyleBackColor = True
        '
        'chkopcao85
        '
        Me.chkopcao85.AutoSize = True
        Me.chkopcao85.Location = New System.Drawing.Point(223, 4)
        Me.chkopcao85.Name = "chkopcao85"
        Me.chkopcao85.Size = New System.Drawing.Size(175, 17)
        Me.chkopcao85.TabIndex = 24
        Me.chkopcao85.Text = "Relatório de Vendas por Cliente"
        Me.chkopcao85.UseVisualStyleBackColor = True
        '
        'chkopcao77
        '
        Me.chkopcao77.AutoSize = True
        Me.chkopcao77.Location = New System.Drawing.Point(13, 4)
        Me.chkopcao77.Name = "chkopcao77"
        Me.chkopcao77.Size = New System.Drawing.Size(209, 17)
        Me.chkopcao77.TabIndex = 18
        Me.chkopcao77.Text = "Histórico de Estoque(Entrada X Saída)"
        Me.chkopcao77.UseVisualStyleBackColor = True
        '
        'chkopcao125
        '
        Me.chkopcao125.AutoSize = True
        Me.chkopcao125.Location = New System.Drawing.Point(14, 27)
        Me.chkopcao125.Name = "chkopcao125"
        Me.chkopcao125.Size = New System.Drawing.Size(176, 17)
        Me.chkopcao125.TabIndex = 26
        Me.chkopcao125.Text = "Relatório de Dados de Usuários"
        Me.chkopcao125.UseVisualStyleBackColor = True
        '
        'chkopcao137
        '
        Me.chkopcao137.AutoSize = True
        Me.chkopcao137.Location = New System.Drawing.Point(205, 8)
        Me.chkopcao137.Name = "chkopcao137"
        Me.chkopcao137.Size = New System.Drawing.Size(216, 17)
        Me.chkopcao137.TabIndex = 25
        Me.chkopcao137.Text = "Visualizar/Escolher Opções do Relatório"
        Me.chkopcao137.UseVisualStyleBackColor = True
        '
        'chkopcao112
        '
        Me.chkopcao112.AutoSize = True
        Me.chkopcao112.Location = New System.Drawing.Point(421, 49)
        Me.chkopcao112.Name = "chkopcao112"
        Me.chkopcao112.Size = New System.Drawing.Size(239, 17)
        Me.chkopcao112.TabIndex = 24
        Me.chkopcao112.Text = " Relatório Detalhado de Jornada de Trabalho"
        Me.chkopcao112.UseVisualStyleBackColor = True
        Me.chkopcao112.Visible = False
        '
        'chkopcao97
        '
        Me.chkopcao97.AutoSize = True
        Me.chkopcao97.Location = New System.Drawing.Point(421, 30)
        Me.chkopcao97.Name = "chkopcao97"
        Me.chkopcao97.Size = New System.Drawing.Size(180, 17)
        Me.chkopcao97.TabIndex = 16
        Me.chkopcao97.Text = "Relatório de Anomalias de Ponto"
        Me.chkopcao97.UseVisualStyleBackColor = True
        Me.chkopcao97.Visible = False
        '
        'chkopcao43
        '
        Me.chkopcao43.AutoSize = True
        Me.chkopcao43.Location = New System.Drawing.Point(205, 30)
        Me.chkopcao43.Name = "chkopcao43"
        Me.chkopcao43.Size = New System.Drawing.Size(195, 17)
        Me.chkopcao43.TabIndex = 4
        Me.chkopcao43.Text = "Relatório de Dados de Funcionários"
        Me.chkopcao43.UseVisualStyleBackColor = True
        '
        'chkopcao50
        '
        Me.chkopcao50.AutoSize = True
        Me.chkopcao50.Location = New System.Drawing.Point(205, 49)
        Me.chkopcao50.Name = "chkopcao50"
        Me.chkopcao50.Size = New System.Drawing.Size(206, 17)
        Me.chkopcao50.TabIndex = 23
        Me.chkopcao50.Text = "Relatório Geral de Marcações (Todos)"
        Me.chkopcao50.UseVisualStyleBackColor = True
        '
        'chkopcao42
        '
        Me.chkopcao42.AutoSize = True
        Me.chkopcao42.Location = New System.Drawing.Point(14, 49)
        Me.chkopcao42.Name = "chkopcao42"
        Me.chkopcao42.Size = New System.Drawing.Size(188, 17)
        Me.chkopcao42.TabIndex = 3
        Me.chkopcao42.Text = "Relatório Espelho de Ponto (1510)"
        Me.chkopcao42.UseVisualStyleBackColor = True
        '
        'chkopcao41
        '
        Me.chkopcao41.AutoSize = True
        Me.chkopcao41.Location = New System.Drawing.Point(421, 9)
        Me.chkopcao41.Name = "chkopcao41"
        Me.chkopcao41.Size = New System.Drawing.Size(173, 17)
        Me.chkopcao41.TabIndex = 2
        Me.chkopcao41.Text = "Relatório de Férias por Período"
        Me.chkopcao41.UseVisualStyleBackColor = True
        '
        'chkopcao40
        '
        Me.chkopcao40.AutoSize = True
        Me.chkopcao40.Location = New System.Drawing.Point(14, 8)
        Me.chkopcao40.Name = "chkopcao40"
        Me.chkopcao40.Size = New System.Drawing.Size(185, 17)
        Me.chkopcao40.TabIndex = 1
        Me.chkopcao40.Text = "Relatório Espelho de Ponto Eletrônico"
        Me.chkopcao40.UseVisualStyleBackColor = True
        '
        'tabferramentas
        '
        Me.tabferramentas.Controls.Add(Me.chkopcao52)
        Me.tabferramentas.Controls.Add(Me.chkopcao51)
        Me.tabferramentas.Controls.Add(Me.chkopcao36)
        Me.tabferramentas.Controls.Add(Me.chkopcao35)
        Me.tabferramentas.Controls.Add(Me.chkopcao39)
        Me.tabferramentas.Controls.Add(Me.framecarbonservices)
        Me.tabferramentas.Controls.Add(Me.frametarefas)
        Me.tabferramentas.Location = New System.Drawing.Point(4, 22)
        Me.tabferramentas.Name = "tabferramentas"
        Me.tabferramentas.Padding = New System.Windows.Forms.Padding(3)
        Me.tabferramentas.Size = New System.Drawing.Size(590, 158)
        Me.tabferramentas.TabIndex = 1
        Me.tabferramentas.Text = "Ferramentas"
        Me.tabferramentas.UseVisualStyleBackColor = True
        '
        'chkopcao52
        '
        Me.chkopcao52.AutoSize = True
        Me.chkopcao52.Location = New System.Drawing.Point(216, 28)
        Me.chkopcao52.Name = "chkopcao52"
        Me.chkopcao52.Size = New System.Drawing.Size(301, 17)
        Me.chkopcao52.TabIndex = 11
        Me.chkopcao52.Text = "Excluir Apresentações de Justificativas por Usuário e Data"
        Me.chkopcao52.UseVisualStyleBackColor = True
        '
        'chkopcao51
        '
        Me.chkopcao51.AutoSize = True
        Me.chkopcao51.Location = New System.Drawing.Point(216, 8)
        Me.chkopcao51.Name = "chkopcao51"
        Me.chkopcao51.Size = New System.Drawing.Size(263, 17)
        Me.chkopcao51.TabIndex = 9
        Me.chkopcao51.Text = "Funções de Banco de Dados de Impressão Digital"
        Me.chkopcao51.UseVisualStyleBackColor = True
        Me.chkopcao51.Visible = False
        '
        'chkopcao36
        '
        Me.chkopcao36.AutoSize = True
        Me.chkopcao36.Location = New System.Drawing.Point(5, 28)
        Me.chkopcao36.Name = "chkopcao36"
        Me.chkopcao36.Size = New System.Drawing.Size(122, 17)
        Me.chkopcao36.TabIndex = 6
        Me.chkopcao36.Text = "Gerar Arquivos MTE"
        Me.chkopcao36.UseVisualStyleBackColor = True
        '
        'chkopcao35
        '
        Me.chkopcao35.AutoSize = True
        Me.chkopcao35.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao35.Location = New System.Drawing.Point(5, 49)
        Me.chkopcao35.Name = "chkopcao35"
        Me.chkopcao35.Size = New System.Drawing.Size(158, 17)
        Me.chkopcao35.TabIndex = 5
        Me.chkopcao35.Text = "Ferramentas Personalizadas"
        Me.chkopcao35.UseVisualStyleBackColor = True
        '
        'chkopcao39
        '
        Me.chkopcao39.AutoSize = True
        Me.chkopcao39.Location = New System.Drawing.Point(6, 6)
        Me.chkopcao39.Name = "chkopcao39"
        Me.chkopcao39.Size = New System.Drawing.Size(132, 17)
        Me.chkopcao39.TabIndex = 4
        Me.chkopcao39.Text = "Ponto em Tempo Real"
        Me.chkopcao39.UseVisualStyleBackColor = True
        '
        'framecarbonservices
        '
        Me.framecarbonservices.Controls.Add(Me.chkopcao66)
        Me.framecarbonservices.Controls.Add(Me.chkopcao65)
        Me.framecarbonservices.Location = New System.Drawing.Point(377, 95)
        Me.framecarbonservices.Name = "framecarbonservices"
        Me.framecarbonservices.Size = New System.Drawing.Size(202, 64)
        Me.framecarbonservices.TabIndex = 14
        Me.framecarbonservices.Visible = False
        '
        'chkopcao66
        '
        Me.chkopcao66.AutoSize = True
        Me.chkopcao66.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao66.Location = New System.Drawing.Point(16, 28)
        Me.chkopcao66.Name = "chkopcao66"
        Me.chkopcao66.Size = New System.Drawing.Size(188, 17)
        Me.chkopcao66.TabIndex = 13
        Me.chkopcao66.Text = "Emissão de Seriais Carbon System"
        Me.chkopcao66.UseVisualStyleBackColor = True
        '
        'chkopcao65
        '
        Me.chkopcao65.AutoSize = True
        Me.chkopcao65.ForeColor = System.Drawing.Color.Maroon
        Me.chkopcao65.Location = New System.Drawing.Point(16, 0)
        Me.chkopcao65.Name = "chkopcao65"
        Me.chkopcao65.Size = New System.Drawing.Size(156, 17)
        Me.chkopcao65.TabIndex = 12
        Me.chkopcao65.Text = "Controle de Base de Dados"
        Me.chkopcao65.UseVisualStyleBackColor = True
        '
        'frametarefas
        '
        Me.frametarefas.Controls.Add(Me.chkopcao104)
        Me.frametarefas.Controls.Add(Me.chkopcao103)
        Me.frametarefas.Controls.Add(Me.chkopcao102)
        Me.frametarefas.Location = New System.Drawing.Point(0, 68)
        Me.frametarefas.Name = "frametarefas"
        Me.frametarefas.Size = New System.Drawing.Size(365, 90)
        Me.frametarefas.TabIndex = 18
        Me.frametarefas.Visible = False
        '
        'chkopcao104
        '
        Me.chkopcao104.AutoSize = True
        Me.chkopcao104.ForeColor = System.Drawing.Color.Olive
        Me.chkopcao104.Location = New System.Drawing.Point(6, 58)
        Me.chkopcao104.Name = "chkopcao104"
        Me.chkopcao104.Size = New System.Drawing.Size(226, 17)
        Me.chkopcao104.TabIndex = 17
        Me.chkopcao104.Text = "Alterar Usuário na Visualização de Tarefas"
        Me.chkopcao104.UseVisualStyleBackColor = True
        '
        'chkopcao103
        '
        Me.chkopcao103.AutoSize = True
        Me.chkopcao103.ForeColor = System.Drawing.Color.Olive
        Me.chkopcao103.Location = New System.Drawing.Point(6, 31)
        Me.chkopcao103.Name = "chkopcao103"
        Me.chkopcao103.Size = New System.Drawing.Size(171, 17)
        Me.chkopcao103.TabIndex = 16
        Me.chkopcao103.Text = "Alterar Informações de Tarefas"
        Me.chkopcao103.UseVisualStyleBackColor = True
        '
        'chkopcao102
        '
        Me.chkopcao102.AutoSize = True
        Me.chkopcao102.ForeColor = System.Drawing.Color.Olive
        Me.chkopcao102.Location = New System.Drawing.Point(6, 3)
        Me.chkopcao102.Name = "chkopcao102"
        Me.chkopcao102.Size = New System.Drawing.Size(146, 17)
        Me.chkopcao102.TabIndex = 15
        Me.chkopcao102.Text = "Gerencimento de Tarefas"
        Me.chkopcao102.UseVisualStyleBackColor = True
        '
        'tabvendas
        '
        Me.tabvendas.Controls.Add(Me.Panel3)
        Me.tabvendas.Location = New System.Drawing.Point(4, 22)
        Me.tabvendas.Name = "tabvendas"
        Me.tabvendas.Size = New System.Drawing.Size(590, 158)
        Me.tabvendas.TabIndex = 3
        Me.tabvendas.Text = "Vendas"
        Me.tabvendas.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkopcao98)
        Me.Panel3.Controls.Add(Me.chkopcao92)
        Me.Panel3.Controls.Add(Me.chkopcao94)
        Me.Panel3.Controls.Add(Me.chkopcao93)
        Me.Panel3.Controls.Add(Me.chkopcao46)
        Me.Panel3.Controls.Add(Me.chkopcao86)
        Me.Panel3.Controls.Add(Me.chkopcao23)
        Me.Panel3.Controls.Add(Me.chkopcao76)
        Me.Panel3.Controls.Add(Me.chkopcao64)
        Me.Panel3.Controls.Add(Me.chkopcao59)
        Me.Panel3.Controls.Add(Me.chkopcao21)
        Me.Panel3.Controls.Add(Me.chkopcao22)
        Me.Panel3.Location = New System.Drawing.Point(6, 5)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(572, 148)
        Me.Panel3.TabIndex = 24
        Me.Panel3.Visible = False
        '
        'chkopcao98
        '
        Me.chkopcao98.AutoSize = True
        Me.chkopcao98.Location = New System.Drawing.Point(181, 117)
        Me.chkopcao98.Name = "chkopcao98"
        Me.chkopcao98.Size = New System.Drawing.Size(136, 17)
        Me.chkopcao98.TabIndex = 23
        Me.chkopcao98.Text = "Ajustar Estoque(Salvar)"
        Me.chkopcao98.UseVisualStyleBackColor = True
        '
        'chkopcao92
        '
        Me.chkopcao92.AutoSize = True
        Me.chkopcao92.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao92.Location = New System.Drawing.Point(7, 3)
        Me.chkopcao92.Name = "chkopcao92"
        Me.chkopcao92.Size = New System.Drawing.Size(126, 17)
        Me.chkopcao92.TabIndex = 22
        Me.chkopcao92.Text = "Cadastro de Cotação"
        Me.chkopcao92.UseVisualStyleBackColor = True
        '
        'chkopcao94
        '
        Me.chkopcao94.AutoSize = True
        Me.chkopcao94.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao94.Location = New System.Drawing.Point(7, 58)
        Me.chkopcao94.Name = "chkopcao94"
        Me.chkopcao94.Size = New System.Drawing.Size(111, 17)
        Me.chkopcao94.TabIndex = 21
        Me.chkopcao94.Text = "Ordem de Compra"
        Me.chkopcao94.UseVisualStyleBackColor = True
        '
        'chkopcao93
        '
        Me.chkopcao93.AutoSize = True
        Me.chkopcao93.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao93.Location = New System.Drawing.Point(7, 31)
        Me.chkopcao93.Name = "chkopcao93"
        Me.chkopcao93.Size = New System.Drawing.Size(113, 17)
        Me.chkopcao93.TabIndex = 20
        Me.chkopcao93.Text = "Pedido de Compra"
        Me.chkopcao93.UseVisualStyleBackColor = True
        '
        'chkopcao46
        '
        Me.chkopcao46.AutoSize = True
        Me.chkopcao46.Location = New System.Drawing.Point(396, 6)
        Me.chkopcao46.Name = "chkopcao46"
        Me.chkopcao46.Size = New System.Drawing.Size(102, 17)
        Me.chkopcao46.TabIndex = 11
        Me.chkopcao46.Text = "Emissor de RPS"
        Me.chkopcao46.UseVisualStyleBackColor = True
        '
        'chkopcao86
        '
        Me.chkopcao86.AutoSize = True
        Me.chkopcao86.ForeColor = System.Drawing.Color.Green
        Me.chkopcao86.Location = New System.Drawing.Point(181, 31)
        Me.chkopcao86.Name = "chkopcao86"
        Me.chkopcao86.Size = New System.Drawing.Size(136, 17)
        Me.chkopcao86.TabIndex = 19
        Me.chkopcao86.Text = "Visualizador de Vendas"
        Me.chkopcao86.UseVisualStyleBackColor = True
        '
        'chkopcao23
        '
        Me.chkopcao23.AutoSize = True
        Me.chkopcao23.Location = New System.Drawing.Point(7, 117)
        Me.chkopcao23.Name = "chkopcao23"
        Me.chkopcao23.Size = New System.Drawing.Size(140, 17)
        Me.chkopcao23.TabIndex = 15
        Me.chkopcao23.Text = "Emissão de Orçamentos"
        Me.chkopcao23.UseVisualStyleBackColor = True
        '
        'chkopcao76
        '
        Me.chkopcao76.AutoSize = True
        Me.chkopcao76.Location = New System.Drawing.Point(181, 86)
        Me.chkopcao76.Name = "chkopcao76"
        Me.chkopcao76.Size = New System.Drawing.Size(156, 17)
        Me.chkopcao76.TabIndex = 17
        Me.chkopcao76.Text = "Janela Cadasro de Estoque"
        Me.chkopcao76.UseVisualStyleBackColor = True
        '
        'chkopcao64
        '
        Me.chkopcao64.AutoSize = True
        Me.chkopcao64.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao64.Location = New System.Drawing.Point(181, 57)
        Me.chkopcao64.Name = "chkopcao64"
        Me.chkopcao64.Size = New System.Drawing.Size(169, 17)
        Me.chkopcao64.TabIndex = 15
        Me.chkopcao64.Text = "Cadastro de Notas de Entrada"
        Me.chkopcao64.UseVisualStyleBackColor = True
        '
        'chkopcao59
        '
        Me.chkopcao59.AutoSize = True
        Me.chkopcao59.ForeColor = System.Drawing.Color.Green
        Me.chkopcao59.Location = New System.Drawing.Point(181, 6)
        Me.chkopcao59.Name = "chkopcao59"
        Me.chkopcao59.Size = New System.Drawing.Size(201, 17)
        Me.chkopcao59.TabIndex = 12
        Me.chkopcao59.Text = "Venda de Produtos e Serviços (PDV)"
        Me.chkopcao59.UseVisualStyleBackColor = True
        '
        'chkopcao21
        '
        Me.chkopcao21.AutoSize = True
        Me.chkopcao21.Location = New System.Drawing.Point(396, 32)
        Me.chkopcao21.Name = "chkopcao21"
        Me.chkopcao21.Size = New System.Drawing.Size(118, 17)
        Me.chkopcao21.TabIndex = 8
        Me.chkopcao21.Text = "Emissão de Boletos"
        Me.chkopcao21.UseVisualStyleBackColor = True
        '
        'chkopcao22
        '
        Me.chkopcao22.AutoSize = True
        Me.chkopcao22.Location = New System.Drawing.Point(7, 86)
        Me.chkopcao22.Name = "chkopcao22"
        Me.chkopcao22.Size = New System.Drawing.Size(130, 17)
        Me.chkopcao22.TabIndex = 14
        Me.chkopcao22.Text = "Emissão de Propostas"
        Me.chkopcao22.UseVisualStyleBackColor = True
        '
        'tabfinanceiro
        '
        Me.tabfinanceiro.Controls.Add(Me.Panel4)
        Me.tabfinanceiro.Location = New System.Drawing.Point(4, 22)
        Me.tabfinanceiro.Name = "tabfinanceiro"
        Me.tabfinanceiro.Padding = New System.Windows.Forms.Padding(3)
        Me.tabfinanceiro.Size = New System.Drawing.Size(590, 158)
        Me.tabfinanceiro.TabIndex = 7
        Me.tabfinanceiro.Text = "Financeiro"
        Me.tabfinanceiro.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.chkopcao141)
        Me.Panel4.Controls.Add(Me.chkopcao140)
        Me.Panel4.Controls.Add(Me.chkopcao110)
        Me.Panel4.Controls.Add(Me.chkopcao88)
        Me.Panel4.Controls.Add(Me.chkopcao87)
        Me.Panel4.Controls.Add(Me.chkopcao75)
        Me.Panel4.Controls.Add(Me.chkopcao67)
        Me.Panel4.Controls.Add(Me.chkopcao54)
        Me.Panel4.Controls.Add(Me.chkopcao49)
        Me.Panel4.Controls.Add(Me.chkopcao19)
        Me.Panel4.Location = New System.Drawing.Point(6, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(583, 158)
        Me.Panel4.TabIndex = 28
        Me.Panel4.Visible = False
        '
        'chkopcao141
        '
        Me.chkopcao141.AutoSize = True
        Me.chkopcao141.Location = New System.Drawing.Point(342, 125)
        Me.chkopcao141.Name = "chkopcao141"
        Me.chkopcao141.Size = New System.Drawing.Size(210, 17)
        Me.chkopcao141.TabIndex = 27
        Me.chkopcao141.Text = "Movimentação Bancária (Incluir/Editar)"
        Me.chkopcao141.UseVisualStyleBackColor = True
        '
        'chkopcao140
        '
        Me.chkopcao140.AutoSize = True
        Me.chkopcao140.Location = New System.Drawing.Point(1, 125)
        Me.chkopcao140.Name = "chkopcao140"
        Me.chkopcao140.Size = New System.Drawing.Size(194, 17)
        Me.chkopcao140.TabIndex = 26
        Me.chkopcao140.Text = "Movimentação Bancária (Visualizar)"
        Me.chkopcao140.UseVisualStyleBackColor = True
        '
        'chkopcao110
        '
        Me.chkopcao110.AutoSize = True
        Me.chkopcao110.Location = New System.Drawing.Point(342, 65)
        Me.chkopcao110.Name = "chkopcao110"
        Me.chkopcao110.Size = New System.Drawing.Size(150, 17)
        Me.chkopcao110.TabIndex = 25
        Me.chkopcao110.Text = "Alterar e Salvar Custo Fixo"
        Me.chkopcao110.UseVisualStyleBackColor = True
        '
        'chkopcao88
        '
        Me.chkopcao88.AutoSize = True
        Me.chkopcao88.Location = New System.Drawing.Point(342, 38)
        Me.chkopcao88.Name = "chkopcao88"
        Me.chkopcao88.Size = New System.Drawing.Size(159, 17)
        Me.chkopcao88.TabIndex = 18
        Me.chkopcao88.Text = "Visualizador de Custos Fixos"
        Me.chkopcao88.UseVisualStyleBackColor = True
        '
        'chkopcao87
        '
        Me.chkopcao87.AutoSize = True
        Me.chkopcao87.Location = New System.Drawing.Point(0, 37)
        Me.chkopcao87.Name = "chkopcao87"
        Me.chkopcao87.Size = New System.Drawing.Size(145, 17)
        Me.chkopcao87.TabIndex = 17
        Me.chkopcao87.Text = "Cadastro de Custos Fixos"
        Me.chkopcao87.UseVisualStyleBackColor = True
        '
        'chkopcao75
        '
        Me.chkopcao75.AutoSize = True
        Me.chkopcao75.Location = New System.Drawing.Point(1, 96)
        Me.chkopcao75.Name = "chkopcao75"
        Me.chkopcao75.Size = New System.Drawing.Size(137, 17)
        Me.chkopcao75.TabIndex = 5
        Me.chkopcao75.Text = "Gráfico de Faturamento"
        Me.chkopcao75.UseVisualStyleBackColor = True
        '
        'chkopcao67
        '
        Me.chkopcao67.AutoSize = True
        Me.chkopcao67.Location = New System.Drawing.Point(1, 67)
        Me.chkopcao67.Name = "chkopcao67"
        Me.chkopcao67.Size = New System.Drawing.Size(151, 17)
        Me.chkopcao67.TabIndex = 16
        Me.chkopcao67.Text = "Cadastro de Fornecedores"
        Me.chkopcao67.UseVisualStyleBackColor = True
        '
        'chkopcao54
        '
        Me.chkopcao54.AutoSize = True
        Me.chkopcao54.Location = New System.Drawing.Point(342, 96)
        Me.chkopcao54.Name = "chkopcao54"
        Me.chkopcao54.Size = New System.Drawing.Size(203, 17)
        Me.chkopcao54.TabIndex = 15
        Me.chkopcao54.Text = "Cadastro de Condição de Pagamento"
        Me.chkopcao54.UseVisualStyleBackColor = True
        '
        'chkopcao49
        '
        Me.chkopcao49.AutoSize = True
        Me.chkopcao49.Location = New System.Drawing.Point(342, 10)
        Me.chkopcao49.Name = "chkopcao49"
        Me.chkopcao49.Size = New System.Drawing.Size(229, 17)
        Me.chkopcao49.TabIndex = 11
        Me.chkopcao49.Text = "Tratamento de Retorno de Boleto Bancário"
        Me.chkopcao49.UseVisualStyleBackColor = True
        '
        'chkopcao19
        '
        Me.chkopcao19.AutoSize = True
        Me.chkopcao19.Location = New System.Drawing.Point(0, 9)
        Me.chkopcao19.Name = "chkopcao19"
        Me.chkopcao19.Size = New System.Drawing.Size(95, 17)
        Me.chkopcao19.TabIndex = 7
        Me.chkopcao19.Text = "Fluxo de Caixa"
        Me.chkopcao19.UseVisualStyleBackColor = True
        '
        'tabcarbonclub
        '
        Me.tabcarbonclub.Controls.Add(Me.Panel5)
        Me.tabcarbonclub.Location = New System.Drawing.Point(4, 22)
        Me.tabcarbonclub.Name = "tabcarbonclub"
        Me.tabcarbonclub.Size = New System.Drawing.Size(590, 158)
        Me.tabcarbonclub.TabIndex = 8
        Me.tabcarbonclub.Text = "Carbon Club"
        Me.tabcarbonclub.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Chkopcao142)
        Me.Panel5.Controls.Add(Me.chkopcao128)
        Me.Panel5.Controls.Add(Me.chkopcao111)
        Me.Panel5.Controls.Add(Me.chkopcao101)
        Me.Panel5.Controls.Add(Me.chkopcao95)
        Me.Panel5.Controls.Add(Me.chkopcao91)
        Me.Panel5.Controls.Add(Me.chkopcao84)
        Me.Panel5.Controls.Add(Me.chkopcao81)
        Me.Panel5.Controls.Add(Me.chkopcao61)
        Me.Panel5.Controls.Add(Me.chkopcao20)
        Me.Panel5.Controls.Add(Me.chkopcao44)
        Me.Panel5.Controls.Add(Me.chkopcao16)
        Me.Panel5.Location = New System.Drawing.Point(6, 6)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(582, 154)
        Me.Panel5.TabIndex = 32
        Me.Panel5.Visible = False
        '
        'Chkopcao142
        '
        Me.Chkopcao142.AutoSize = True
        Me.Chkopcao142.Location = New System.Drawing.Point(236, 23)
        Me.Chkopcao142.Name = "Chkopcao142"
        Me.Chkopcao142.Size = New System.Drawing.Size(271, 17)
        Me.Chkopcao142.TabIndex = 31
        Me.Chkopcao142.Text = "Gerar RPS de Mensalistas por Mês de Competência"
        Me.Chkopcao142.UseVisualStyleBackColor = True
        '
        'chkopcao128
        '
        Me.chkopcao128.AutoSize = True
        Me.chkopcao128.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao128.Location = New System.Drawing.Point(236, 44)
        Me.chkopcao128.Name = "chkopcao128"
        Me.chkopcao128.Size = New System.Drawing.Size(183, 17)
        Me.chkopcao128.TabIndex = 30
        Me.chkopcao128.Text = "Alterar Vencimento do Mensalista"
        Me.chkopcao128.UseVisualStyleBackColor = True
        '
        'chkopcao111
        '
        Me.chkopcao111.AutoSize = True
        Me.chkopcao111.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao111.Location = New System.Drawing.Point(7, 68)
        Me.chkopcao111.Name = "chkopcao111"
        Me.chkopcao111.Size = New System.Drawing.Size(105, 17)
        Me.chkopcao111.TabIndex = 29
        Me.chkopcao111.Text = "Avaliação Física"
        Me.chkopcao111.UseVisualStyleBackColor = True
        '
        'chkopcao101
        '
        Me.chkopcao101.AutoSize = True
        Me.chkopcao101.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao101.Location = New System.Drawing.Point(236, 114)
        Me.chkopcao101.Name = "chkopcao101"
        Me.chkopcao101.Size = New System.Drawing.Size(128, 17)
        Me.chkopcao101.TabIndex = 28
        Me.chkopcao101.Text = "Estornar Mensalidade"
        Me.chkopcao101.UseVisualStyleBackColor = True
        '
        'chkopcao95
        '
        Me.chkopcao95.AutoSize = True
        Me.chkopcao95.Location = New System.Drawing.Point(236, 3)
        Me.chkopcao95.Name = "chkopcao95"
        Me.chkopcao95.Size = New System.Drawing.Size(222, 17)
        Me.chkopcao95.TabIndex = 27
        Me.chkopcao95.Text = "Gerar Próxima Mensalidade Manualmente"
        Me.chkopcao95.UseVisualStyleBackColor = True
        '
        'chkopcao91
        '
        Me.chkopcao91.AutoSize = True
        Me.chkopcao91.Location = New System.Drawing.Point(7, 90)
        Me.chkopcao91.Name = "chkopcao91"
        Me.chkopcao91.Size = New System.Drawing.Size(209, 17)
        Me.chkopcao91.TabIndex = 26
        Me.chkopcao91.Text = "Ferramentas Especiais em Orçamentos"
        Me.chkopcao91.UseVisualStyleBackColor = True
        '
        'chkopcao84
        '
        Me.chkopcao84.AutoSize = True
        Me.chkopcao84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao84.Location = New System.Drawing.Point(7, 114)
        Me.chkopcao84.Name = "chkopcao84"
        Me.chkopcao84.Size = New System.Drawing.Size(149, 17)
        Me.chkopcao84.TabIndex = 25
        Me.chkopcao84.Text = "Permite Excluir Recebidas"
        Me.chkopcao84.UseVisualStyleBackColor = True
        '
        'chkopcao81
        '
        Me.chkopcao81.AutoSize = True
        Me.chkopcao81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao81.Location = New System.Drawing.Point(236, 90)
        Me.chkopcao81.Name = "chkopcao81"
        Me.chkopcao81.Size = New System.Drawing.Size(158, 17)
        Me.chkopcao81.TabIndex = 17
        Me.chkopcao81.Text = "Excluir Mensalidade Gerada"
        Me.chkopcao81.UseVisualStyleBackColor = True
        '
        'chkopcao61
        '
        Me.chkopcao61.AutoSize = True
        Me.chkopcao61.Location = New System.Drawing.Point(7, 1)
        Me.chkopcao61.Name = "chkopcao61"
        Me.chkopcao61.Size = New System.Drawing.Size(118, 17)
        Me.chkopcao61.TabIndex = 2
        Me.chkopcao61.Text = "Controle de Turmas"
        Me.chkopcao61.UseVisualStyleBackColor = True
        '
        'chkopcao20
        '
        Me.chkopcao20.AutoSize = True
        Me.chkopcao20.Location = New System.Drawing.Point(7, 44)
        Me.chkopcao20.Name = "chkopcao20"
        Me.chkopcao20.Size = New System.Drawing.Size(172, 17)
        Me.chkopcao20.TabIndex = 5
        Me.chkopcao20.Text = "Recebimento de Mensalidades"
        Me.chkopcao20.UseVisualStyleBackColor = True
        '
        'chkopcao44
        '
        Me.chkopcao44.AutoSize = True
        Me.chkopcao44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao44.Location = New System.Drawing.Point(236, 68)
        Me.chkopcao44.Name = "chkopcao44"
        Me.chkopcao44.Size = New System.Drawing.Size(334, 17)
        Me.chkopcao44.TabIndex = 9
        Me.chkopcao44.Text = "Receber Mensalidade com valor MENOR que o valor COBRADO"
        Me.chkopcao44.UseVisualStyleBackColor = True
        '
        'chkopcao16
        '
        Me.chkopcao16.AutoSize = True
        Me.chkopcao16.Location = New System.Drawing.Point(7, 21)
        Me.chkopcao16.Name = "chkopcao16"
        Me.chkopcao16.Size = New System.Drawing.Size(141, 17)
        Me.chkopcao16.TabIndex = 3
        Me.chkopcao16.Text = "Cadastro de Mensalistas"
        Me.chkopcao16.UseVisualStyleBackColor = True
        '
        'tabcontas
        '
        Me.tabcontas.Controls.Add(Me.Panel8)
        Me.tabcontas.Controls.Add(Me.Panel6)
        Me.tabcontas.Location = New System.Drawing.Point(4, 22)
        Me.tabcontas.Name = "tabcontas"
        Me.tabcontas.Size = New System.Drawing.Size(590, 158)
        Me.tabcontas.TabIndex = 9
        Me.tabcontas.Text = "Contas"
        Me.tabcontas.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.chkopcao28)
        Me.Panel8.Controls.Add(Me.chkopcao27)
        Me.Panel8.Controls.Add(Me.chkopcao26)
        Me.Panel8.Controls.Add(Me.chkopcao25)
        Me.Panel8.Location = New System.Drawing.Point(7, 109)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(585, 42)
        Me.Panel8.TabIndex = 14
        '
        'chkopcao28
        '
        Me.chkopcao28.AutoSize = True
        Me.chkopcao28.Location = New System.Drawing.Point(420, 6)
        Me.chkopcao28.Name = "chkopcao28"
        Me.chkopcao28.Size = New System.Drawing.Size(159, 17)
        Me.chkopcao28.TabIndex = 13
        Me.chkopcao28.Text = "Localizar Registros de Folha"
        Me.chkopcao28.UseVisualStyleBackColor = True
        '
        'chkopcao27
        '
        Me.chkopcao27.AutoSize = True
        Me.chkopcao27.Location = New System.Drawing.Point(287, 6)
        Me.chkopcao27.Name = "chkopcao27"
        Me.chkopcao27.Size = New System.Drawing.Size(129, 17)
        Me.chkopcao27.TabIndex = 12
        Me.chkopcao27.Text = "Cadastrar Indicadores"
        Me.chkopcao27.UseVisualStyleBackColor = True
        '
        'chkopcao26
        '
        Me.chkopcao26.AutoSize = True
        Me.chkopcao26.Location = New System.Drawing.Point(129, 6)
        Me.chkopcao26.Name = "chkopcao26"
        Me.chkopcao26.Size = New System.Drawing.Size(153, 17)
        Me.chkopcao26.TabIndex = 11
        Me.chkopcao26.Text = "Gerar Folha de Pagamento"
        Me.chkopcao26.UseVisualStyleBackColor = True
        '
        'chkopcao25
        '
        Me.chkopcao25.AutoSize = True
        Me.chkopcao25.Location = New System.Drawing.Point(6, 8)
        Me.chkopcao25.Name = "chkopcao25"
        Me.chkopcao25.Size = New System.Drawing.Size(123, 17)
        Me.chkopcao25.TabIndex = 10
        Me.chkopcao25.Text = "Parâmetros de Folha"
        Me.chkopcao25.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.chkopcao126)
        Me.Panel6.Controls.Add(Me.chkopcao99)
        Me.Panel6.Controls.Add(Me.chkopcao71)
        Me.Panel6.Controls.Add(Me.chkopcao70)
        Me.Panel6.Controls.Add(Me.chkopcao58)
        Me.Panel6.Controls.Add(Me.chkopcao69)
        Me.Panel6.Controls.Add(Me.chkopcao68)
        Me.Panel6.Controls.Add(Me.chkopcao57)
        Me.Panel6.Controls.Add(Me.chkopcao48)
        Me.Panel6.Controls.Add(Me.chkopcao47)
        Me.Panel6.Location = New System.Drawing.Point(8, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(579, 105)
        Me.Panel6.TabIndex = 19
        Me.Panel6.Visible = False
        '
        'chkopcao126
        '
        Me.chkopcao126.AutoSize = True
        Me.chkopcao126.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao126.Location = New System.Drawing.Point(322, 83)
        Me.chkopcao126.Name = "chkopcao126"
        Me.chkopcao126.Size = New System.Drawing.Size(145, 17)
        Me.chkopcao126.TabIndex = 18
        Me.chkopcao126.Text = "Estornar Conta Recebida"
        Me.chkopcao126.UseVisualStyleBackColor = True
        '
        'chkopcao99
        '
        Me.chkopcao99.AutoSize = True
        Me.chkopcao99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao99.Location = New System.Drawing.Point(11, 83)
        Me.chkopcao99.Name = "chkopcao99"
        Me.chkopcao99.Size = New System.Drawing.Size(124, 17)
        Me.chkopcao99.TabIndex = 17
        Me.chkopcao99.Text = "Estornar Conta Paga"
        Me.chkopcao99.UseVisualStyleBackColor = True
        '
        'chkopcao71
        '
        Me.chkopcao71.AutoSize = True
        Me.chkopcao71.ForeColor = System.Drawing.Color.Navy
        Me.chkopcao71.Location = New System.Drawing.Point(11, 3)
        Me.chkopcao71.Name = "chkopcao71"
        Me.chkopcao71.Size = New System.Drawing.Size(90, 17)
        Me.chkopcao71.TabIndex = 16
        Me.chkopcao71.Text = "Pagar Contas"
        Me.chkopcao71.UseVisualStyleBackColor = True
        '
        'chkopcao70
        '
        Me.chkopcao70.AutoSize = True
        Me.chkopcao70.Location = New System.Drawing.Point(11, 20)
        Me.chkopcao70.Name = "chkopcao70"
        Me.chkopcao70.Size = New System.Drawing.Size(189, 17)
        Me.chkopcao70.TabIndex = 15
        Me.chkopcao70.Text = "Alterar Registro de Contas à Pagar"
        Me.chkopcao70.UseVisualStyleBackColor = True
        '
        'chkopcao58
        '
        Me.chkopcao58.AutoSize = True
        Me.chkopcao58.Location = New System.Drawing.Point(322, 62)
        Me.chkopcao58.Name = "chkopcao58"
        Me.chkopcao58.Size = New System.Drawing.Size(186, 17)
        Me.chkopcao58.TabIndex = 14
        Me.chkopcao58.Text = "Visualizador de Contas à Receber"
        Me.chkopcao58.UseVisualStyleBackColor = True
        '
        'chkopcao69
        '
        Me.chkopcao69.AutoSize = True
        Me.chkopcao69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao69.Location = New System.Drawing.Point(323, 3)
        Me.chkopcao69.Name = "chkopcao69"
        Me.chkopcao69.Size = New System.Drawing.Size(103, 17)
        Me.chkopcao69.TabIndex = 14
        Me.chkopcao69.Text = "Receber Contas"
        Me.chkopcao69.UseVisualStyleBackColor = True
        '
        'chkopcao68
        '
        Me.chkopcao68.AutoSize = True
        Me.chkopcao68.Location = New System.Drawing.Point(322, 20)
        Me.chkopcao68.Name = "chkopcao68"
        Me.chkopcao68.Size = New System.Drawing.Size(202, 17)
        Me.chkopcao68.TabIndex = 13
        Me.chkopcao68.Text = "Alterar Registro de Contas à Receber"
        Me.chkopcao68.UseVisualStyleBackColor = True
        '
        'chkopcao57
        '
        Me.chkopcao57.AutoSize = True
        Me.chkopcao57.Location = New System.Drawing.Point(322, 40)
        Me.chkopcao57.Name = "chkopcao57"
        Me.chkopcao57.Size = New System.Drawing.Size(172, 17)
        Me.chkopcao57.TabIndex = 13
        Me.chkopcao57.Text = "Cadastro de Contas à Receber"
        Me.chkopcao57.UseVisualStyleBackColor = True
        '
        'chkopcao48
        '
        Me.chkopcao48.AutoSize = True
        Me.chkopcao48.Location = New System.Drawing.Point(11, 62)
        Me.chkopcao48.Name = "chkopcao48"
        Me.chkopcao48.Size = New System.Drawing.Size(173, 17)
        Me.chkopcao48.TabIndex = 10
        Me.chkopcao48.Text = "Visualizador de Contas à Pagar"
        Me.chkopcao48.UseVisualStyleBackColor = True
        '
        'chkopcao47
        '
        Me.chkopcao47.AutoSize = True
        Me.chkopcao47.Location = New System.Drawing.Point(11, 40)
        Me.chkopcao47.Name = "chkopcao47"
        Me.chkopcao47.Size = New System.Drawing.Size(159, 17)
        Me.chkopcao47.TabIndex = 9
        Me.chkopcao47.Text = "Cadastro de Contas à Pagar"
        Me.chkopcao47.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.FramePontoGPS)
        Me.TabPage4.Controls.Add(Me.FrameBritelixCaixa)
        Me.TabPage4.Controls.Add(Me.FrameDRCarbon)
        Me.TabPage4.Controls.Add(Me.FrameCasadoEmprego)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(590, 158)
        Me.TabPage4.TabIndex = 16
        Me.TabPage4.Text = "Outros Projetos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'FramePontoGPS
        '
        Me.FramePontoGPS.Controls.Add(Me.chkopcao34)
        Me.FramePontoGPS.Controls.Add(Me.chkopcao33)
        Me.FramePontoGPS.Controls.Add(Me.chkopcao32)
        Me.FramePontoGPS.Controls.Add(Me.chkopcao31)
        Me.FramePontoGPS.Controls.Add(Me.chkopcao30)
        Me.FramePontoGPS.Controls.Add(Me.chkopcao29)
        Me.FramePontoGPS.Location = New System.Drawing.Point(409, 2)
        Me.FramePontoGPS.Margin = New System.Windows.Forms.Padding(2)
        Me.FramePontoGPS.Name = "FramePontoGPS"
        Me.FramePontoGPS.Size = New System.Drawing.Size(396, 64)
        Me.FramePontoGPS.TabIndex = 9
        Me.FramePontoGPS.Visible = False
        '
        'chkopcao34
        '
        Me.chkopcao34.AutoSize = True
        Me.chkopcao34.Location = New System.Drawing.Point(166, 27)
        Me.chkopcao34.Name = "chkopcao34"
        Me.chkopcao34.Size = New System.Drawing.Size(152, 17)
        Me.chkopcao34.TabIndex = 8
        Me.chkopcao34.Text = "Relatório de Rastreamento"
        Me.chkopcao34.UseVisualStyleBackColor = True
        '
        'chkopcao33
        '
        Me.chkopcao33.AutoSize = True
        Me.chkopcao33.Location = New System.Drawing.Point(166, 8)
        Me.chkopcao33.Name = "chkopcao33"
        Me.chkopcao33.Size = New System.Drawing.Size(212, 17)
        Me.chkopcao33.TabIndex = 7
        Me.chkopcao33.Text = "Relatório de Marcações via Ponto GPS"
        Me.chkopcao33.UseVisualStyleBackColor = True
        '
        'chkopcao32
        '
        Me.chkopcao32.AutoSize = True
        Me.chkopcao32.Location = New System.Drawing.Point(166, 45)
        Me.chkopcao32.Name = "chkopcao32"
        Me.chkopcao32.Size = New System.Drawing.Size(188, 17)
        Me.chkopcao32.TabIndex = 6
        Me.chkopcao32.Text = "Verificação Manual de Marcações"
        Me.chkopcao32.UseVisualStyleBackColor = True
        '
        'chkopcao31
        '
        Me.chkopcao31.AutoSize = True
        Me.chkopcao31.Location = New System.Drawing.Point(12, 44)
        Me.chkopcao31.Name = "chkopcao31"
        Me.chkopcao31.Size = New System.Drawing.Size(153, 17)
        Me.chkopcao31.TabIndex = 5
        Me.chkopcao31.Text = "Iniciar Modo Rastreamento"
        Me.chkopcao31.UseVisualStyleBackColor = True
        '
        'chkopcao30
        '
        Me.chkopcao30.AutoSize = True
        Me.chkopcao30.Location = New System.Drawing.Point(12, 27)
        Me.chkopcao30.Name = "chkopcao30"
        Me.chkopcao30.Size = New System.Drawing.Size(149, 17)
        Me.chkopcao30.TabIndex = 4
        Me.chkopcao30.Text = "Parar Servidor Ponto GPS"
        Me.chkopcao30.UseVisualStyleBackColor = True
        '
        'chkopcao29
        '
        Me.chkopcao29.AutoSize = True
        Me.chkopcao29.Location = New System.Drawing.Point(12, 8)
        Me.chkopcao29.Name = "chkopcao29"
        Me.chkopcao29.Size = New System.Drawing.Size(152, 17)
        Me.chkopcao29.TabIndex = 3
        Me.chkopcao29.Text = "Iniciar Servidor Ponto GPS"
        Me.chkopcao29.UseVisualStyleBackColor = True
        '
        'FrameBritelixCaixa
        '
        Me.FrameBritelixCaixa.Controls.Add(Me.chkopcao121)
        Me.FrameBritelixCaixa.Controls.Add(Me.chkopcao122)
        Me.FrameBritelixCaixa.Controls.Add(Me.chkopcao124)
        Me.FrameBritelixCaixa.Controls.Add(Me.chkopcao123)
        Me.FrameBritelixCaixa.Controls.Add(Me.chkopcao120)
        Me.FrameBritelixCaixa.Location = New System.Drawing.Point(319, 61)
        Me.FrameBritelixCaixa.Margin = New System.Windows.Forms.Padding(2)
        Me.FrameBritelixCaixa.Name = "FrameBritelixCaixa"
        Me.FrameBritelixCaixa.Size = New System.Drawing.Size(273, 66)
        Me.FrameBritelixCaixa.TabIndex = 32
        Me.FrameBritelixCaixa.Visible = False
        '
        'chkopcao121
        '
        Me.chkopcao121.AutoSize = True
        Me.chkopcao121.Location = New System.Drawing.Point(7, 24)
        Me.chkopcao121.Name = "chkopcao121"
        Me.chkopcao121.Size = New System.Drawing.Size(128, 17)
        Me.chkopcao121.TabIndex = 31
        Me.chkopcao121.Text = "Modificar Autorização"
        Me.chkopcao121.UseVisualStyleBackColor = True
        '
        'chkopcao122
        '
        Me.chkopcao122.AutoSize = True
        Me.chkopcao122.Location = New System.Drawing.Point(138, 45)
        Me.chkopcao122.Name = "chkopcao122"
        Me.chkopcao122.Size = New System.Drawing.Size(123, 17)
        Me.chkopcao122.TabIndex = 30
        Me.chkopcao122.Text = "Finalizar Autorização"
        Me.chkopcao122.UseVisualStyleBackColor = True
        '
        'chkopcao124
        '
        Me.chkopcao124.AutoSize = True
        Me.chkopcao124.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao124.Location = New System.Drawing.Point(138, 23)
        Me.chkopcao124.Name = "chkopcao124"
        Me.chkopcao124.Size = New System.Drawing.Size(116, 17)
        Me.chkopcao124.TabIndex = 29
        Me.chkopcao124.Text = "Excluir Autorização"
        Me.chkopcao124.UseVisualStyleBackColor = True
        '
        'chkopcao123
        '
        Me.chkopcao123.AutoSize = True
        Me.chkopcao123.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkopcao123.Location = New System.Drawing.Point(7, 44)
        Me.chkopcao123.Name = "chkopcao123"
        Me.chkopcao123.Size = New System.Drawing.Size(127, 17)
        Me.chkopcao123.TabIndex = 28
        Me.chkopcao123.Text = "Cancelar Autorização"
        Me.chkopcao123.UseVisualStyleBackColor = True
        '
        'chkopcao120
        '
        Me.chkopcao120.AutoSize = True
        Me.chkopcao120.Location = New System.Drawing.Point(7, 5)
        Me.chkopcao120.Name = "chkopcao120"
        Me.chkopcao120.Size = New System.Drawing.Size(264, 17)
        Me.chkopcao120.TabIndex = 27
        Me.chkopcao120.Text = "Janela de Cadastro de Autorização de Publicidade"
        Me.chkopcao120.UseVisualStyleBackColor = True
        '
        'FrameDRCarbon
        '
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao145)
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao143)
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao144)
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao135)
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao134)
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao133)
        Me.FrameDRCarbon.Controls.Add(Me.chkopcao132)
        Me.FrameDRCarbon.Location = New System.Drawing.Point(9, 61)
        Me.FrameDRCarbon.Margin = New System.Windows.Forms.Padding(2)
        Me.FrameDRCarbon.Name = "FrameDRCarbon"
        Me.FrameDRCarbon.Size = New System.Drawing.Size(309, 93)
        Me.FrameDRCarbon.TabIndex = 35
        Me.FrameDRCarbon.Visible = False
        '
        'chkopcao145
        '
        Me.chkopcao145.AutoSize = True
        Me.chkopcao145.Location = New System.Drawing.Point(172, 49)
        Me.chkopcao145.Name = "chkopcao145"
        Me.chkopcao145.Size = New System.Drawing.Size(106, 17)
        Me.chkopcao145.TabIndex = 34
        Me.chkopcao145.Text = "Alterar Prioridade"
        Me.chkopcao145.UseVisualStyleBackColor = True
        '
        'chkopcao143
        '
        Me.chkopcao143.AutoSize = True
        Me.chkopcao143.Location = New System.Drawing.Point(172, 70)
        Me.chkopcao143.Name = "chkopcao143"
        Me.chkopcao143.Size = New System.Drawing.Size(141, 17)
        Me.chkopcao143.TabIndex = 33
        Me.chkopcao143.Text = "Recepção de Pacientes"
        Me.chkopcao143.UseVisualStyleBackColor = True
        '
        'chkopcao144
        '
        Me.chkopcao144.AutoSize = True
        Me.chkopcao144.Location = New System.Drawing.Point(172, 27)
        Me.chkopcao144.Name = "chkopcao144"
        Me.chkopcao144.Size = New System.Drawing.Size(136, 17)
        Me.chkopcao144.TabIndex = 32
        Me.chkopcao144.Text = "Chamada de Pacientes"
        Me.chkopcao144.UseVisualStyleBackColor = True
        '
        'chkopcao135
        '
        Me.chkopcao135.AutoSize = True
        Me.chkopcao135.Location = New System.Drawing.Point(13, 70)
        Me.chkopcao135.Name = "chkopcao135"
        Me.chkopcao135.Size = New System.Drawing.Size(156, 17)
        Me.chkopcao135.TabIndex = 31
        Me.chkopcao135.Text = "Agendamento de Consultas"
        Me.chkopcao135.UseVisualStyleBackColor = True
        '
        'chkopcao134
        '
        Me.chkopcao134.AutoSize = True
        Me.chkopcao134.Location = New System.Drawing.Point(13, 49)
        Me.chkopcao134.Name = "chkopcao134"
        Me.chkopcao134.Size = New System.Drawing.Size(118, 17)
        Me.chkopcao134.TabIndex = 30
        Me.chkopcao134.Text = "Receituário Médico"
        Me.chkopcao134.UseVisualStyleBackColor = True
        '
        'chkopcao133
        '
        Me.chkopcao133.AutoSize = True
        Me.chkopcao133.Location = New System.Drawing.Point(13, 27)
        Me.chkopcao133.Name = "chkopcao133"
        Me.chkopcao133.Size = New System.Drawing.Size(155, 17)
        Me.chkopcao133.TabIndex = 29
        Me.chkopcao133.Text = "Cadastro de Medicamentos"
        Me.chkopcao133.UseVisualStyleBackColor = True
        '
        'chkopcao132
        '
        Me.chkopcao132.AutoSize = True
        Me.chkopcao132.Location = New System.Drawing.Point(15, 8)
        Me.chkopcao132.Name = "chkopcao132"
        Me.chkopcao132.Size = New System.Drawing.Size(279, 17)
        Me.chkopcao132.TabIndex = 28
        Me.chkopcao132.Text = "Visualizar Histórico de Consulta ao Navegar Registros"
        Me.chkopcao132.UseVisualStyleBackColor = True
        '
        'FrameCasadoEmprego
        '
        Me.FrameCasadoEmprego.Controls.Add(Me.Chkopcao151)
        Me.FrameCasadoEmprego.Controls.Add(Me.Chkopcao150)
        Me.FrameCasadoEmprego.Controls.Add(Me.Chkopcao149)
        Me.FrameCasadoEmprego.Controls.Add(Me.Chkopcao148)
        Me.FrameCasadoEmprego.Controls.Add(Me.Chkopcao147)
        Me.FrameCasadoEmprego.Controls.Add(Me.Chkopcao146)
        Me.FrameCasadoEmprego.Location = New System.Drawing.Point(9, 0)
        Me.FrameCasadoEmprego.Margin = New System.Windows.Forms.Padding(2)
        Me.FrameCasadoEmprego.Name = "FrameCasadoEmprego"
        Me.FrameCasadoEmprego.Size = New System.Drawing.Size(397, 57)
        Me.FrameCasadoEmprego.TabIndex = 13
        Me.FrameCasadoEmprego.Visible = False
        '
        'Chkopcao151
        '
        Me.Chkopcao151.AutoSize = True
        Me.Chkopcao151.Location = New System.Drawing.Point(188, 7)
        Me.Chkopcao151.Name = "Chkopcao151"
        Me.Chkopcao151.Size = New System.Drawing.Size(101, 17)
        Me.Chkopcao151.TabIndex = 12
        Me.Chkopcao151.Text = "Emitir Relatórios"
        Me.Chkopcao151.UseVisualStyleBackColor = True
        '
        'Chkopcao150
        '
        Me.Chkopcao150.AutoSize = True
        Me.Chkopcao150.Location = New System.Drawing.Point(189, 38)
        Me.Chkopcao150.Name = "Chkopcao150"
        Me.Chkopcao150.Size = New System.Drawing.Size(207, 17)
        Me.Chkopcao150.TabIndex = 11
        Me.Chkopcao150.Text = "Retorno de Carta de Encaminhamento"
        Me.Chkopcao150.UseVisualStyleBackColor = True
        '
        'Chkopcao149
        '
        Me.Chkopcao149.AutoSize = True
        Me.Chkopcao149.Location = New System.Drawing.Point(189, 23)
        Me.Chkopcao149.Name = "Chkopcao149"
        Me.Chkopcao149.Size = New System.Drawing.Size(179, 17)
        Me.Chkopcao149.TabIndex = 10
        Me.Chkopcao149.Text = "Enviar E-mails de Oportunidades"
        Me.Chkopcao149.UseVisualStyleBackColor = True
        '
        'Chkopcao148
        '
        Me.Chkopcao148.AutoSize = True
        Me.Chkopcao148.Location = New System.Drawing.Point(8, 40)
        Me.Chkopcao148.Name = "Chkopcao148"
        Me.Chkopcao148.Size = New System.Drawing.Size(179, 17)
        Me.Chkopcao148.TabIndex = 9
        Me.Chkopcao148.Text = "Emitir Carta de Encaminhamento"
        Me.Chkopcao148.UseVisualStyleBackColor = True
        '
        'Chkopcao147
        '
        Me.Chkopcao147.AutoSize = True
        Me.Chkopcao147.Location = New System.Drawing.Point(8, 22)
        Me.Chkopcao147.Name = "Chkopcao147"
        Me.Chkopcao147.Size = New System.Drawing.Size(159, 17)
        Me.Chkopcao147.TabIndex = 8
        Me.Chkopcao147.Text = "Cadastrar Vaga de Emprego"
        Me.Chkopcao147.UseVisualStyleBackColor = True
        '
        'Chkopcao146
        '
        Me.Chkopcao146.AutoSize = True
        Me.Chkopcao146.Location = New System.Drawing.Point(9, 7)
        Me.Chkopcao146.Name = "Chkopcao146"
        Me.Chkopcao146.Size = New System.Drawing.Size(173, 17)
        Me.Chkopcao146.TabIndex = 7
        Me.Chkopcao146.Text = "Excluir Vaga com Carta Emitida"
        Me.Chkopcao146.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Green
        Me.Label12.Location = New System.Drawing.Point(-1, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Permissões de Acesso"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(327, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Código Externo / Matrícula:"
        '
        'lblcnpj
        '
        Me.lblcnpj.AutoSize = True
        Me.lblcnpj.ForeColor = System.Drawing.Color.Navy
        Me.lblcnpj.Location = New System.Drawing.Point(13, 6)
        Me.lblcnpj.Name = "lblcnpj"
        Me.lblcnpj.Size = New System.Drawing.Size(33, 13)
        Me.lblcnpj.TabIndex = 60
        Me.lblcnpj.Text = "CPF.:"
        '
        'framesenha
        '
        Me.framesenha.BackColor = System.Drawing.Color.Transparent
        Me.framesenha.BackgroundImage = CType(resources.GetObject("framesenha.BackgroundImage"), System.Drawing.Image)
        Me.framesenha.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framesenha.Controls.Add(Me.chkocultasenha)
        Me.framesenha.Controls.Add(Me.Button1)
        Me.framesenha.Controls.Add(Me.Label8)
        Me.framesenha.Controls.Add(Me.textUserID)
        Me.framesenha.Controls.Add(Me.txtpass)
        Me.framesenha.Controls.Add(Me.cmdajustasenha)
        Me.framesenha.Controls.Add(Me.lblsenha)
        Me.framesenha.Controls.Add(Me.Label2)
        Me.framesenha.Location = New System.Drawing.Point(16, 53)
        Me.framesenha.Name = "framesenha"
        Me.framesenha.Size = New System.Drawing.Size(696, 256)
        Me.framesenha.TabIndex = 64
        Me.framesenha.Visible = False
        '
        'chkocultasenha
        '
        Me.chkocultasenha.AutoSize = True
        Me.chkocultasenha.Checked = True
        Me.chkocultasenha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkocultasenha.Location = New System.Drawing.Point(303, 126)
        Me.chkocultasenha.Name = "chkocultasenha"
        Me.chkocultasenha.Size = New System.Drawing.Size(94, 17)
        Me.chkocultasenha.TabIndex = 37
        Me.chkocultasenha.Text = "Ocultar Senha"
        Me.chkocultasenha.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(134, 187)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(442, 41)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "&Cancelar / Voltar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(115, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 25)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Nova Senha:"
        '
        'textUserID
        '
        Me.textUserID.Location = New System.Drawing.Point(620, 0)
        Me.textUserID.Name = "textUserID"
        Me.textUserID.Size = New System.Drawing.Size(88, 20)
        Me.textUserID.TabIndex = 21
        Me.textUserID.Visible = False
        '
        'txtpass
        '
        Me.txtpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpass.Location = New System.Drawing.Point(257, 85)
        Me.txtpass.MaxLength = 50
        Me.txtpass.Name = "txtpass"
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpass.Size = New System.Drawing.Size(230, 31)
        Me.txtpass.TabIndex = 5
        Me.txtpass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdajustasenha
        '
        Me.cmdajustasenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdajustasenha.ForeColor = System.Drawing.Color.Black
        Me.cmdajustasenha.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdajustasenha.Location = New System.Drawing.Point(134, 147)
        Me.cmdajustasenha.Name = "cmdajustasenha"
        Me.cmdajustasenha.Size = New System.Drawing.Size(442, 34)
        Me.cmdajustasenha.TabIndex = 6
        Me.cmdajustasenha.Text = "&Confirmar Alteração de Senha"
        Me.cmdajustasenha.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdajustasenha.UseVisualStyleBackColor = True
        '
        'lblsenha
        '
        Me.lblsenha.AutoSize = True
        Me.lblsenha.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsenha.Location = New System.Drawing.Point(455, 25)
        Me.lblsenha.Name = "lblsenha"
        Me.lblsenha.Size = New System.Drawing.Size(35, 25)
        Me.lblsenha.TabIndex = 67
        Me.lblsenha.Text = "123"
        Me.lblsenha.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(143, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Ajustar Senha de Acesso"
        '
        'Frameselecioneempresa
        '
        Me.Frameselecioneempresa.Controls.Add(Me.ComboEmpresas)
        Me.Frameselecioneempresa.Controls.Add(Me.CarbonFind1)
        Me.Frameselecioneempresa.Controls.Add(Me.Label52)
        Me.Frameselecioneempresa.Location = New System.Drawing.Point(6, 22)
        Me.Frameselecioneempresa.Name = "Frameselecioneempresa"
        Me.Frameselecioneempresa.Size = New System.Drawing.Size(714, 30)
        Me.Frameselecioneempresa.TabIndex = 72
        '
        'ComboEmpresas
        '
        Me.ComboEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmpresas.FormattingEnabled = True
        Me.ComboEmpresas.Location = New System.Drawing.Point(71, 7)
        Me.ComboEmpresas.Name = "ComboEmpresas"
        Me.ComboEmpresas.Size = New System.Drawing.Size(634, 21)
        Me.ComboEmpresas.TabIndex = 73
        '
        'CarbonFind1
        '
        Me.CarbonFind1.Location = New System.Drawing.Point(5, 33)
        Me.CarbonFind1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CarbonFind1.Name = "CarbonFind1"
        Me.CarbonFind1.Size = New System.Drawing.Size(547, 254)
        Me.CarbonFind1.TabIndex = 72
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(7, 10)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(51, 13)
        Me.Label52.TabIndex = 68
        Me.Label52.Text = "Empresa:"
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(-3, 130)
        Me.CarbonCarregando1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(374, 184)
        Me.CarbonCarregando1.TabIndex = 116
        Me.CarbonCarregando1.Visible = False
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'MelnoRo1
        '
        Me.MelnoRo1.Location = New System.Drawing.Point(402, 38)
        Me.MelnoRo1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MelnoRo1.Name = "MelnoRo1"
        Me.MelnoRo1.Size = New System.Drawing.Size(329, 209)
        Me.MelnoRo1.TabIndex = 115
        Me.MelnoRo1.Visible = False
        '
        'FrmCadUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 587)
        Me.Controls.Add(Me.BarraFerramentas)
        Me.Controls.Add(Me.FramePrincipal)
        Me.Controls.Add(Me.MelnoRo1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCadUsuarios"
        Me.Text = "Casdastro de Usuários"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.BarraFerramentas.ResumeLayout(False)
        Me.BarraFerramentas.PerformLayout()
        Me.FramePrincipal.ResumeLayout(False)
        Me.FramePrincipal.PerformLayout()
        Me.framecomandos.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Framedadosusuarios.ResumeLayout(False)
        Me.Framedadosusuarios.PerformLayout()
        Me.framepermissoes.ResumeLayout(False)
        Me.framepermissoes.PerformLayout()
        Me.tabacessos.ResumeLayout(False)
        Me.tabjanelas.ResumeLayout(False)
        Me.tabjanelas.PerformLayout()
        Me.paineloculta01.ResumeLayout(False)
        Me.paineloculta01.PerformLayout()
        Me.tabseguranca.ResumeLayout(False)
        Me.tabseguranca.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.paineloculta03.ResumeLayout(False)
        Me.paineloculta03.PerformLayout()
        Me.tabcontroledeponto.ResumeLayout(False)
        Me.tabcontroledeponto.PerformLayout()
        Me.tabrelatorios.ResumeLayout(False)
        Me.tabrelatorios.PerformLayout()
        Me.paineloculta02.ResumeLayout(False)
        Me.paineloculta02.PerformLayout()
        Me.tabferramentas.ResumeLayout(False)
        Me.tabferramentas.PerformLayout()
        Me.framecarbonservices.ResumeLayout(False)
        Me.framecarbonservices.PerformLayout()
        Me.frametarefas.ResumeLayout(False)
        Me.frametarefas.PerformLayout()
        Me.tabvendas.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tabfinanceiro.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tabcarbonclub.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tabcontas.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.FramePontoGPS.ResumeLayout(False)
        Me.FramePontoGPS.PerformLayout()
        Me.FrameBritelixCaixa.ResumeLayout(False)
        Me.FrameBritelixCaixa.PerformLayout()
        Me.FrameDRCarbon.ResumeLayout(False)
        Me.FrameDRCarbon.PerformLayout()
        Me.FrameCasadoEmprego.ResumeLayout(False)
        Me.FrameCasadoEmprego.PerformLayout()
        Me.framesenha.ResumeLayout(False)
        Me.framesenha.PerformLayout()
        Me.Frameselecioneempresa.ResumeLayout(False)
        Me.Frameselecioneempresa.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
