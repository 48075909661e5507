Partial Class FrmConfiguracoes
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfiguracoes))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Cmdgravaconfiguracoesservidor = New System.Windows.Forms.Button()
        Me.cmdsair = New System.Windows.Forms.Button()
        Me.cmdresturaconfiguracoes = New System.Windows.Forms.Button()
        Me.cmdrestaurar = New System.Windows.Forms.Button()
        Me.cmdsalvaconfig = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.FrameControledePonto = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtIdentificadorREP = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Chkiniciacomwindows = New System.Windows.Forms.CheckBox()
        Me.chkhabilitaemissaoponto = New System.Windows.Forms.CheckBox()
        Me.Chkenviaemailconfirmarep = New System.Windows.Forms.CheckBox()
        Me.chkcabecalho = New System.Windows.Forms.CheckBox()
        Me.Chkpreeenchecomcep = New System.Windows.Forms.CheckBox()
        Me.Chkrestaurabaseofflinefuncionarios = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Chkocultajanela = New System.Windows.Forms.CheckBox()
        Me.ChkModocoletaauto = New System.Windows.Forms.CheckBox()
        Me.lblleitor = New System.Windows.Forms.Label()
        Me.Chksolicitaconfirmacao = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.LblStatusProximidade = New System.Windows.Forms.Label()
        Me.frameprox = New System.Windows.Forms.Panel()
        Me.cmdtestaproximidade = New System.Windows.Forms.Button()
        Me.Label229 = New System.Windows.Forms.Label()
        Me.comboporta3 = New System.Windows.Forms.ComboBox()
        Me.PicLeitorDetectado = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.CHKCartaoproximidade = New System.Windows.Forms.CheckBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Chkocultacaracter = New System.Windows.Forms.CheckBox()
        Me.ChkDigitacaoeBarras = New System.Windows.Forms.CheckBox()
        Me.cmddetectaleito = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblleitordescrito = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txttolerancia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txtminutosbancodehoras = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkfaltabanco = New System.Windows.Forms.CheckBox()
        Me.Chkselecionaimpressora = New System.Windows.Forms.CheckBox()
        Me.Chkincluisetorconvencional = New System.Windows.Forms.CheckBox()
        Me.chkrodaperelatorio = New System.Windows.Forms.CheckBox()
        Me.Chkimprimelogorelatorio = New System.Windows.Forms.CheckBox()
        Me.Chkincluicargo = New System.Windows.Forms.CheckBox()
        Me.txtpercentualfolga = New System.Windows.Forms.TextBox()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtinicionoturno = New System.Windows.Forms.MaskedTextBox()
        Me.txtfimnoturno = New System.Windows.Forms.MaskedTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtpercentualnoturno = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtpercentualferiado = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtpercentualhe2 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Chkatribuidiafolgaferiado = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Chkmsgatrasado = New System.Windows.Forms.CheckBox()
        Me.Chkincluiespacocomprovante = New System.Windows.Forms.CheckBox()
        Me.chkenviaemaildeponto = New System.Windows.Forms.CheckBox()
        Me.chkimprimecomprovante = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.framecaminhosom = New System.Windows.Forms.Panel()
        Me.cmdbuscasom = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtcaminhosom = New System.Windows.Forms.TextBox()
        Me.chkemitesom = New System.Windows.Forms.CheckBox()
        Me.Lblnomeestacao = New System.Windows.Forms.Label()
        Me.Chkidentificaestacao = New System.Windows.Forms.CheckBox()
        Me.txttempoexibicao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtIntervalo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FrameTolerancia = New System.Windows.Forms.Panel()
        Me.Chknotificaemailatraso = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txttempotoleranciaatrasoretorno = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txttempotoleranciaatraso = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtemailremetente = New System.Windows.Forms.TextBox()
        Me.Label218 = New System.Windows.Forms.Label()
        Me.chkutilizaremetentesmtp = New System.Windows.Forms.CheckBox()
        Me.cmdpreencheautomatico = New System.Windows.Forms.Button()
        Me.chkenviacopia = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtportasmtp = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtusuariosmtp = New System.Windows.Forms.TextBox()
        Me.txtsenhasmtp = New System.Windows.Forms.TextBox()
        Me.txtservidorsmtp = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Cmdabrepastasistema = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TxthorarioSincroniza = New System.Windows.Forms.MaskedTextBox()
        Me.ChkSincroniza = New System.Windows.Forms.CheckBox()
        Me.Chkiniciaoffline = New System.Windows.Forms.CheckBox()
        Me.Cmdbuscarpasta = New System.Windows.Forms.Button()
        Me.txtcaminhopadrao = New System.Windows.Forms.TextBox()
        Me.ChkUtilizarCaminhopadrao = New System.Windows.Forms.CheckBox()
        Me.chkbloquearmultiplasaberturas = New System.Windows.Forms.CheckBox()
        Me.chkproxy = New System.Windows.Forms.CheckBox()
        Me.Framehoraservidor = New System.Windows.Forms.Panel()
        Me.LblHoraservidor = New System.Windows.Forms.Label()
        Me.TxtAjuste = New System.Windows.Forms.TextBox()
        Me.lbltp = New System.Windows.Forms.Label()
        Me.ComboUTC = New System.Windows.Forms.ComboBox()
        Me.chkhoramundial = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.chkgeralistasetores = New System.Windows.Forms.CheckBox()
        Me.chknaopermitesetoresdiferentes = New System.Windows.Forms.CheckBox()
        Me.framesetores = New System.Windows.Forms.Panel()
        Me.framesetorescadastrados = New System.Windows.Forms.Panel()
        Me.cmdvoltasetorescadastrados = New System.Windows.Forms.Button()
        Me.cmdadicionasetor = New System.Windows.Forms.Button()
        Me.combosetor = New System.Windows.Forms.ComboBox()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.listasetores = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdadicionasetorlista = New System.Windows.Forms.Button()
        Me.cmdremovesetorlista = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.framesinteticoespecial = New System.Windows.Forms.Panel()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtpercentualsintetico = New System.Windows.Forms.MaskedTextBox()
        Me.txttemposintetico = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.optanalisasintetico1 = New System.Windows.Forms.RadioButton()
        Me.optanalisasintetico0 = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Frameagendaonline = New System.Windows.Forms.Panel()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.txthoraentradaturno3 = New System.Windows.Forms.MaskedTextBox()
        Me.txthorafimturno3 = New System.Windows.Forms.MaskedTextBox()
        Me.txthoraentradaturno2 = New System.Windows.Forms.MaskedTextBox()
        Me.txthorafimturno2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.txthoraentradaturno1 = New System.Windows.Forms.MaskedTextBox()
        Me.txthorafimturno1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Chkpermitecadastrocliente = New System.Windows.Forms.CheckBox()
        Me.TempoHora = New System.Windows.Forms.Timer(Me.components)
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.proximidadesegundoplano = New System.ComponentModel.BackgroundWorker()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.PicVersenha = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.FrameControledePonto.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.frameprox.SuspendLayout()
        CType(Me.PicLeitorDetectado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.framecaminhosom.SuspendLayout()
        Me.FrameTolerancia.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Framehoraservidor.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.framesetores.SuspendLayout()
        Me.framesetorescadastrados.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.framesinteticoespecial.SuspendLayout()
        Me.Frameagendaonline.SuspendLayout()
        Me.Panel36.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicVersenha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Cmdgravaconfiguracoesservidor)
        Me.Panel1.Controls.Add(Me.cmdsair)
        Me.Panel1.Controls.Add(Me.cmdresturaconfiguracoes)
        Me.Panel1.Controls.Add(Me.cmdrestaurar)
        Me.Panel1.Controls.Add(Me.cmdsalvaconfig)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.FrameControledePonto)
        Me.Panel1.Controls.Add(Me.Frameagendaonline)
        Me.Panel1.Location = New System.Drawing.Point(26, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(725, 525)
        Me.Panel1.TabIndex = 0
        '
        'Cmdgravaconfiguracoesservidor
        '
        Me.Cmdgravaconfiguracoesservidor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdgravaconfiguracoesservidor.ForeColor = System.Drawing.Color.Green
        Me.Cmdgravaconfiguracoesservidor.Image = CType(resources.GetObject("Cmdgravaconfiguracoesservidor.Image"), System.Drawing.Image)
        Me.Cmdgravaconfiguracoesservidor.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Cmdgravaconfiguracoesservidor.Location = New System.Drawing.Point(509, 151)
        Me.Cmdgravaconfiguracoesservidor.Name = "Cmdgravaconfiguracoesservidor"
        Me.Cmdgravaconfiguracoesservidor.Size = New System.Drawing.Size(168, 60)
        Me.Cmdgravaconfiguracoesservidor.TabIndex = 120
        Me.Cmdgravaconfiguracoesservidor.Text = "&Gravar configurações atuais no servidor"
        Me.Cmdgravaconfiguracoesservidor.UseVisualStyleBackColor = True
        '
        'cmdsair
        '
        Me.cmdsair.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsair.ForeColor = System.Drawing.Color.Red
        Me.cmdsair.Image = CType(resources.GetObject("cmdsair.Image"), System.Drawing.Image)
        Me.cmdsair.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsair.Location = New System.Drawing.Point(509, 343)
        Me.cmdsair.Name = "cmdsair"
        Me.cmdsair.Size = New System.Drawing.Size(168, 57)
        Me.cmdsair.TabIndex = 117
        Me.cmdsair.Text = "&Sair"
        Me.cmdsair.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsair.UseVisualStyleBackColor = True
        '
        'cmdresturaconfiguracoes
        '
        Me.cmdresturaconfiguracoes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdresturaconfiguracoes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdresturaconfiguracoes.Image = CType(resources.GetObject("cmdresturaconfiguracoes.Image"), System.Drawing.Image)
        Me.cmdresturaconfiguracoes.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdresturaconfiguracoes.Location = New System.Drawing.Point(509, 217)
        Me.cmdresturaconfiguracoes.Name = "cmdresturaconfiguracoes"
        Me.cmdresturaconfiguracoes.Size = New System.Drawing.Size(168, 60)
        Me.cmdresturaconfiguracoes.TabIndex = 118
        Me.cmdresturaconfiguracoes.Text = "&Restaurar Padrões Gravados no Servidor"
        Me.cmdresturaconfiguracoes.UseVisualStyleBackColor = True
        '
        'cmdrestaurar
        '
        Me.cmdrestaurar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdrestaurar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdrestaurar.ForeColor = System.Drawing.Color.Black
        Me.cmdrestaurar.Image = CType(resources.GetObject("cmdrestaurar.Image"), System.Drawing.Image)
        Me.cmdrestaurar.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdrestaurar.Location = New System.Drawing.Point(509, 281)
        Me.cmdrestaurar.Name = "cmdrestaurar"
        Me.cmdrestaurar.Size = New System.Drawing.Size(168, 58)
        Me.cmdrestaurar.TabIndex = 116
        Me.cmdrestaurar.Text = "&Restaurar Padrões Fábrica"
        Me.cmdrestaurar.UseVisualStyleBackColor = False
        '
        'cmdsalvaconfig
        '
        Me.cmdsalvaconfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdsalvaconfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsalvaconfig.ForeColor = System.Drawing.Color.Green
        Me.cmdsalvaconfig.Image = CType(resources.GetObject("cmdsalvaconfig.Image"), System.Drawing.Image)
        Me.cmdsalvaconfig.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdsalvaconfig.Location = New System.Drawing.Point(509, 80)
        Me.cmdsalvaconfig.Name = "cmdsalvaconfig"
        Me.cmdsalvaconfig.Size = New System.Drawing.Size(168, 65)
        Me.cmdsalvaconfig.TabIndex = 115
        Me.cmdsalvaconfig.Text = "&Salvar Configurações"
        Me.cmdsalvaconfig.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(14, 10)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(216, 33)
        Me.Label64.TabIndex = 111
        Me.Label64.Text = "Configurações"
        '
        'FrameControledePonto
        '
        Me.FrameControledePonto.Controls.Add(Me.TabControl1)
        Me.FrameControledePonto.Controls.Add(Me.Label8)
        Me.FrameControledePonto.Location = New System.Drawing.Point(26, 55)
        Me.FrameControledePonto.Name = "FrameControledePonto"
        Me.FrameControledePonto.Size = New System.Drawing.Size(477, 379)
        Me.FrameControledePonto.TabIndex = 119
        Me.FrameControledePonto.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(15, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(448, 319)
        Me.TabControl1.TabIndex = 114
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TxtIdentificadorREP)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Chkiniciacomwindows)
        Me.TabPage1.Controls.Add(Me.chkhabilitaemissaoponto)
        Me.TabPage1.Controls.Add(Me.Chkenviaemailconfirmarep)
        Me.TabPage1.Controls.Add(Me.chkcabecalho)
        Me.TabPage1.Controls.Add(Me.Chkpreeenchecomcep)
        Me.TabPage1.Controls.Add(Me.Chkrestaurabaseofflinefuncionarios)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Chksolicitaconfirmacao)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(440, 293)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Geral"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TxtIdentificadorREP
        '
        Me.TxtIdentificadorREP.Location = New System.Drawing.Point(164, 250)
        Me.TxtIdentificadorREP.Name = "TxtIdentificadorREP"
        Me.TxtIdentificadorREP.Size = New System.Drawing.Size(100, 20)
        Me.TxtIdentificadorREP.TabIndex = 159
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(40, 253)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 13)
        Me.Label16.TabIndex = 158
        Me.Label16.Text = "Identificador do REP-C:"
        '
        'Chkiniciacomwindows
        '
        Me.Chkiniciacomwindows.AutoSize = True
        Me.Chkiniciacomwindows.BackColor = System.Drawing.Color.White
        Me.Chkiniciacomwindows.ForeColor = System.Drawing.Color.Navy
        Me.Chkiniciacomwindows.Location = New System.Drawing.Point(9, 219)
        Me.Chkiniciacomwindows.Name = "Chkiniciacomwindows"
        Me.Chkiniciacomwindows.Size = New System.Drawing.Size(193, 17)
        Me.Chkiniciacomwindows.TabIndex = 157
        Me.Chkiniciacomwindows.Text = "Iniciar sistema ao iniciar o Windows"
        Me.Chkiniciacomwindows.UseVisualStyleBackColor = False
        '
        'chkhabilitaemissaoponto
        '
        Me.chkhabilitaemissaoponto.AutoSize = True
        Me.chkhabilitaemissaoponto.BackColor = System.Drawing.Color.White
        Me.chkhabilitaemissaoponto.ForeColor = System.Drawing.Color.Navy
        Me.chkhabilitaemissaoponto.Location = New System.Drawing.Point(9, 87)
        Me.chkhabilitaemissaoponto.Name = "chkhabilitaemissaoponto"
        Me.chkhabilitaemissaoponto.Size = New System.Drawing.Size(217, 17)
        Me.chkhabilitaemissaoponto.TabIndex = 156
        Me.chkhabilitaemissaoponto.Text = "Iniciar sistema no modo relatório por CPF"
        Me.chkhabilitaemissaoponto.UseVisualStyleBackColor = False
        '
        'Chkenviaemailconfirmarep
        '
        Me.Chkenviaemailconfirmarep.AutoSize = True
        Me.Chkenviaemailconfirmarep.Location = New System.Drawing.Point(9, 196)
        Me.Chkenviaemailconfirmarep.Name = "Chkenviaemailconfirmarep"
        Me.Chkenviaemailconfirmarep.Size = New System.Drawing.Size(386, 17)
        Me.Chkenviaemailconfirmarep.TabIndex = 155
        Me.Chkenviaemailconfirmarep.Text = "Enviar e-mail de Confirmação de Ponto Realizados via REP ao Importar AFD"
        Me.Chkenviaemailconfirmarep.UseVisualStyleBackColor = True
        '
        'chkcabecalho
        '
        Me.chkcabecalho.AutoSize = True
        Me.chkcabecalho.Checked = True
        Me.chkcabecalho.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcabecalho.Location = New System.Drawing.Point(9, 173)
        Me.chkcabecalho.Name = "chkcabecalho"
        Me.chkcabecalho.Size = New System.Drawing.Size(300, 17)
        Me.chkcabecalho.TabIndex = 154
        Me.chkcabecalho.Text = "Inverter Cabeçalho da Empresa (Fantasia X Razão Social)"
        Me.chkcabecalho.UseVisualStyleBackColor = True
        '
        'Chkpreeenchecomcep
        '
        Me.Chkpreeenchecomcep.AutoSize = True
        Me.Chkpreeenchecomcep.ForeColor = System.Drawing.Color.Green
        Me.Chkpreeenchecomcep.Location = New System.Drawing.Point(9, 151)
        Me.Chkpreeenchecomcep.Name = "Chkpreeenchecomcep"
        Me.Chkpreeenchecomcep.Size = New System.Drawing.Size(212, 17)
        Me.Chkpreeenchecomcep.TabIndex = 153
        Me.Chkpreeenchecomcep.Text = "Preencher Endereço ao completar CEP"
        Me.Chkpreeenchecomcep.UseVisualStyleBackColor = True
        '
        'Chkrestaurabaseofflinefuncionarios
        '
        Me.Chkrestaurabaseofflinefuncionarios.AutoSize = True
        Me.Chkrestaurabaseofflinefuncionarios.BackColor = System.Drawing.Color.White
        Me.Chkrestaurabaseofflinefuncionarios.Checked = True
        Me.Chkrestaurabaseofflinefuncionarios.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkrestaurabaseofflinefuncionarios.ForeColor = System.Drawing.Color.Navy
        Me.Chkrestaurabaseofflinefuncionarios.Location = New System.Drawing.Point(9, 128)
        Me.Chkrestaurabaseofflinefuncionarios.Name = "Chkrestaurabaseofflinefuncionarios"
        Me.Chkrestaurabaseofflinefuncionarios.Size = New System.Drawing.Size(417, 17)
        Me.Chkrestaurabaseofflinefuncionarios.TabIndex = 131
        Me.Chkrestaurabaseofflinefuncionarios.Text = "Restaurar base de dados de FUNCIONÁRIOS ao instalar o sistema (Uso OFFLINE)"
        Me.Chkrestaurabaseofflinefuncionarios.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Chkocultajanela)
        Me.Panel2.Controls.Add(Me.ChkModocoletaauto)
        Me.Panel2.Controls.Add(Me.lblleitor)
        Me.Panel2.Location = New System.Drawing.Point(3, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(427, 52)
        Me.Panel2.TabIndex = 130
        '
        'Chkocultajanela
        '
        Me.Chkocultajanela.AutoSize = True
        Me.Chkocultajanela.BackColor = System.Drawing.Color.White
        Me.Chkocultajanela.Enabled = False
        Me.Chkocultajanela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chkocultajanela.Location = New System.Drawing.Point(55, 28)
        Me.Chkocultajanela.Name = "Chkocultajanela"
        Me.Chkocultajanela.Size = New System.Drawing.Size(138, 17)
        Me.Chkocultajanela.TabIndex = 129
        Me.Chkocultajanela.Text = "Ocultar janela de coleta"
        Me.Chkocultajanela.UseVisualStyleBackColor = False
        '
        'ChkModocoletaauto
        '
        Me.ChkModocoletaauto.AutoSize = True
        Me.ChkModocoletaauto.BackColor = System.Drawing.Color.White
        Me.ChkModocoletaauto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkModocoletaauto.ForeColor = System.Drawing.Color.Navy
        Me.ChkModocoletaauto.Location = New System.Drawing.Point(5, 1)
        Me.ChkModocoletaauto.Name = "ChkModocoletaauto"
        Me.ChkModocoletaauto.Size = New System.Drawing.Size(380, 28)
        Me.ChkModocoletaauto.TabIndex = 124
        Me.ChkModocoletaauto.Text = "Iniciar em modo COLETA DE PONTO"
        Me.ChkModocoletaauto.UseVisualStyleBackColor = False
        '
        'lblleitor
        '
        Me.lblleitor.AutoSize = True
        Me.lblleitor.Location = New System.Drawing.Point(385, 36)
        Me.lblleitor.Name = "lblleitor"
        Me.lblleitor.Size = New System.Drawing.Size(13, 13)
        Me.lblleitor.TabIndex = 65
        Me.lblleitor.Text = "0"
        Me.lblleitor.Visible = False
        '
        'Chksolicitaconfirmacao
        '
        Me.Chksolicitaconfirmacao.AutoSize = True
        Me.Chksolicitaconfirmacao.BackColor = System.Drawing.Color.White
        Me.Chksolicitaconfirmacao.ForeColor = System.Drawing.Color.Navy
        Me.Chksolicitaconfirmacao.Location = New System.Drawing.Point(9, 107)
        Me.Chksolicitaconfirmacao.Name = "Chksolicitaconfirmacao"
        Me.Chksolicitaconfirmacao.Size = New System.Drawing.Size(198, 17)
        Me.Chksolicitaconfirmacao.TabIndex = 123
        Me.Chksolicitaconfirmacao.Text = "Solicitar confirmação após identificar"
        Me.Chksolicitaconfirmacao.UseVisualStyleBackColor = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.LblStatusProximidade)
        Me.TabPage7.Controls.Add(Me.frameprox)
        Me.TabPage7.Controls.Add(Me.PicLeitorDetectado)
        Me.TabPage7.Controls.Add(Me.PictureBox11)
        Me.TabPage7.Controls.Add(Me.CHKCartaoproximidade)
        Me.TabPage7.Controls.Add(Me.PictureBox5)
        Me.TabPage7.Controls.Add(Me.Chkocultacaracter)
        Me.TabPage7.Controls.Add(Me.ChkDigitacaoeBarras)
        Me.TabPage7.Controls.Add(Me.cmddetectaleito)
        Me.TabPage7.Controls.Add(Me.Label6)
        Me.TabPage7.Controls.Add(Me.lblleitordescrito)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(440, 293)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Leitores/Sensores"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'LblStatusProximidade
        '
        Me.LblStatusProximidade.AutoSize = True
        Me.LblStatusProximidade.ForeColor = System.Drawing.Color.Navy
        Me.LblStatusProximidade.Location = New System.Drawing.Point(27, 149)
        Me.LblStatusProximidade.Name = "LblStatusProximidade"
        Me.LblStatusProximidade.Size = New System.Drawing.Size(108, 13)
        Me.LblStatusProximidade.TabIndex = 139
        Me.LblStatusProximidade.Text = "LblStatusProximidade"
        Me.LblStatusProximidade.Visible = False
        '
        'frameprox
        '
        Me.frameprox.Controls.Add(Me.cmdtestaproximidade)
        Me.frameprox.Controls.Add(Me.Label229)
        Me.frameprox.Controls.Add(Me.comboporta3)
        Me.frameprox.Enabled = False
        Me.frameprox.Location = New System.Drawing.Point(230, 114)
        Me.frameprox.Name = "frameprox"
        Me.frameprox.Size = New System.Drawing.Size(207, 30)
        Me.frameprox.TabIndex = 138
        '
        'cmdtestaproximidade
        '
        Me.cmdtestaproximidade.ForeColor = System.Drawing.Color.Green
        Me.cmdtestaproximidade.Location = New System.Drawing.Point(131, 1)
        Me.cmdtestaproximidade.Name = "cmdtestaproximidade"
        Me.cmdtestaproximidade.Size = New System.Drawing.Size(68, 22)
        Me.cmdtestaproximidade.TabIndex = 67
        Me.cmdtestaproximidade.Text = "&Testar"
        Me.cmdtestaproximidade.UseVisualStyleBackColor = True
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.ForeColor = System.Drawing.Color.Navy
        Me.Label229.Location = New System.Drawing.Point(3, 5)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(35, 13)
        Me.Label229.TabIndex = 79
        Me.Label229.Text = "Porta:"
        '
        'comboporta3
        '
        Me.comboporta3.FormattingEnabled = True
        Me.comboporta3.Location = New System.Drawing.Point(42, 2)
        Me.comboporta3.Name = "comboporta3"
        Me.comboporta3.Size = New System.Drawing.Size(83, 21)
        Me.comboporta3.TabIndex = 61
        '
        'PicLeitorDetectado
        '
        Me.PicLeitorDetectado.Location = New System.Drawing.Point(11, 17)
        Me.PicLeitorDetectado.Name = "PicLeitorDetectado"
        Me.PicLeitorDetectado.Size = New System.Drawing.Size(45, 45)
        Me.PicLeitorDetectado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLeitorDetectado.TabIndex = 137
        Me.PicLeitorDetectado.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(185, 113)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(44, 30)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 136
        Me.PictureBox11.TabStop = False
        '
        'CHKCartaoproximidade
        '
        Me.CHKCartaoproximidade.AutoSize = True
        Me.CHKCartaoproximidade.Location = New System.Drawing.Point(11, 118)
        Me.CHKCartaoproximidade.Name = "CHKCartaoproximidade"
        Me.CHKCartaoproximidade.Size = New System.Drawing.Size(168, 17)
        Me.CHKCartaoproximidade.TabIndex = 135
        Me.CHKCartaoproximidade.Text = "Sensor Cartão de Proximidade"
        Me.CHKCartaoproximidade.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(325, 69)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(44, 30)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 134
        Me.PictureBox5.TabStop = False
        '
        'Chkocultacaracter
        '
        Me.Chkocultacaracter.AutoSize = True
        Me.Chkocultacaracter.BackColor = System.Drawing.Color.White
        Me.Chkocultacaracter.Checked = True
        Me.Chkocultacaracter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkocultacaracter.ForeColor = System.Drawing.Color.Navy
        Me.Chkocultacaracter.Location = New System.Drawing.Point(192, 88)
        Me.Chkocultacaracter.Name = "Chkocultacaracter"
        Me.Chkocultacaracter.Size = New System.Drawing.Size(127, 17)
        Me.Chkocultacaracter.TabIndex = 133
        Me.Chkocultacaracter.Text = "Ocultar Caracteres (*)"
        Me.Chkocultacaracter.UseVisualStyleBackColor = False
        '
        'ChkDigitacaoeBarras
        '
        Me.ChkDigitacaoeBarras.AutoSize = True
        Me.ChkDigitacaoeBarras.BackColor = System.Drawing.Color.White
        Me.ChkDigitacaoeBarras.Checked = True
        Me.ChkDigitacaoeBarras.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDigitacaoeBarras.ForeColor = System.Drawing.Color.Navy
        Me.ChkDigitacaoeBarras.Location = New System.Drawing.Point(13, 69)
        Me.ChkDigitacaoeBarras.Name = "ChkDigitacaoeBarras"
        Me.ChkDigitacaoeBarras.Size = New System.Drawing.Size(303, 17)
        Me.ChkDigitacaoeBarras.TabIndex = 132
        Me.ChkDigitacaoeBarras.Text = "Habilitar Digitação de Senha / Leitura de Código de Barras"
        Me.ChkDigitacaoeBarras.UseVisualStyleBackColor = False
        '
        'cmddetectaleito
        '
        Me.cmddetectaleito.Image = CType(resources.GetObject("cmddetectaleito.Image"), System.Drawing.Image)
        Me.cmddetectaleito.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmddetectaleito.Location = New System.Drawing.Point(325, 22)
        Me.cmddetectaleito.Name = "cmddetectaleito"
        Me.cmddetectaleito.Size = New System.Drawing.Size(100, 33)
        Me.cmddetectaleito.TabIndex = 67
        Me.cmddetectaleito.Text = "Detectar (F2)"
        Me.cmddetectaleito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmddetectaleito.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(3, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "Leitor Biométrico:"
        '
        'lblleitordescrito
        '
        Me.lblleitordescrito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblleitordescrito.ForeColor = System.Drawing.Color.Navy
        Me.lblleitordescrito.Location = New System.Drawing.Point(59, 27)
        Me.lblleitordescrito.Name = "lblleitordescrito"
        Me.lblleitordescrito.Size = New System.Drawing.Size(260, 28)
        Me.lblleitordescrito.TabIndex = 66
        Me.lblleitordescrito.Text = "  Clique em [Detectar] >>"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Txttolerancia)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.Chkselecionaimpressora)
        Me.TabPage2.Controls.Add(Me.Chkincluisetorconvencional)
        Me.TabPage2.Controls.Add(Me.chkrodaperelatorio)
        Me.TabPage2.Controls.Add(Me.Chkimprimelogorelatorio)
        Me.TabPage2.Controls.Add(Me.Chkincluicargo)
        Me.TabPage2.Controls.Add(Me.txtpercentualfolga)
        Me.TabPage2.Controls.Add(Me.Label216)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.txtinicionoturno)
        Me.TabPage2.Controls.Add(Me.txtfimnoturno)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtpercentualnoturno)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtpercentualferiado)
        Me.TabPage2.Controls.Add(Me.Label125)
        Me.TabPage2.Controls.Add(Me.txtpercentualhe2)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Chkatribuidiafolgaferiado)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(440, 293)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Relatórios"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(393, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 150
        Me.Label11.Text = "Minutos"
        '
        'Txttolerancia
        '
        Me.Txttolerancia.Location = New System.Drawing.Point(360, 206)
        Me.Txttolerancia.MaxLength = 3
        Me.Txttolerancia.Name = "Txttolerancia"
        Me.Txttolerancia.Size = New System.Drawing.Size(31, 20)
        Me.Txttolerancia.TabIndex = 149
        Me.Txttolerancia.Text = "00"
        Me.Txttolerancia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(9, 209)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(352, 13)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Função Tolerância deve considerar como hora extra acima ou abaixo de "
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Txtminutosbancodehoras)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.chkfaltabanco)
        Me.Panel4.Location = New System.Drawing.Point(7, 237)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(431, 50)
        Me.Panel4.TabIndex = 147
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(343, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 151
        Me.Label12.Text = "Minutos"
        '
        'Txtminutosbancodehoras
        '
        Me.Txtminutosbancodehoras.Location = New System.Drawing.Point(292, 2)
        Me.Txtminutosbancodehoras.MaxLength = 3
        Me.Txtminutosbancodehoras.Name = "Txtminutosbancodehoras"
        Me.Txtminutosbancodehoras.Size = New System.Drawing.Size(45, 20)
        Me.Txtminutosbancodehoras.TabIndex = 127
        Me.Txtminutosbancodehoras.Text = "00"
        Me.Txtminutosbancodehoras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(288, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Tolerância para considerar eventos no BANCO DE HORAS"
        '
        'chkfaltabanco
        '
        Me.chkfaltabanco.AutoSize = True
        Me.chkfaltabanco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkfaltabanco.Location = New System.Drawing.Point(4, 28)
        Me.chkfaltabanco.Name = "chkfaltabanco"
        Me.chkfaltabanco.Size = New System.Drawing.Size(347, 17)
        Me.chkfaltabanco.TabIndex = 143
        Me.chkfaltabanco.Text = "NÃO DESCONTAR dias em FALTA ao analisar BANCO DE HORAS"
        Me.chkfaltabanco.UseVisualStyleBackColor = True
        '
        'Chkselecionaimpressora
        '
        Me.Chkselecionaimpressora.AutoSize = True
        Me.Chkselecionaimpressora.Location = New System.Drawing.Point(189, 159)
        Me.Chkselecionaimpressora.Name = "Chkselecionaimpressora"
        Me.Chkselecionaimpressora.Size = New System.Drawing.Size(318, 17)
        Me.Chkselecionaimpressora.TabIndex = 146
        Me.Chkselecionaimpressora.Text = "Selecionar Impressora (Relatório Espelho de Ponto Eletrônico)"
        Me.Chkselecionaimpressora.UseVisualStyleBackColor = True
        '
        'Chkincluisetorconvencional
        '
        Me.Chkincluisetorconvencional.AutoSize = True
        Me.Chkincluisetorconvencional.ForeColor = System.Drawing.Color.Green
        Me.Chkincluisetorconvencional.Location = New System.Drawing.Point(189, 140)
        Me.Chkincluisetorconvencional.Name = "Chkincluisetorconvencional"
        Me.Chkincluisetorconvencional.Size = New System.Drawing.Size(155, 17)
        Me.Chkincluisetorconvencional.TabIndex = 145
        Me.Chkincluisetorconvencional.Text = "Incluir Setor do Funcionário"
        Me.Chkincluisetorconvencional.UseVisualStyleBackColor = True
        '
        'chkrodaperelatorio
        '
        Me.chkrodaperelatorio.AutoSize = True
        Me.chkrodaperelatorio.BackColor = System.Drawing.Color.Transparent
        Me.chkrodaperelatorio.Location = New System.Drawing.Point(6, 181)
        Me.chkrodaperelatorio.Name = "chkrodaperelatorio"
        Me.chkrodaperelatorio.Size = New System.Drawing.Size(300, 17)
        Me.chkrodaperelatorio.TabIndex = 144
        Me.chkrodaperelatorio.Text = "Incluir data de emissão e numeração de página no rodapé"
        Me.chkrodaperelatorio.UseVisualStyleBackColor = False
        '
        'Chkimprimelogorelatorio
        '
        Me.Chkimprimelogorelatorio.AutoSize = True
        Me.Chkimprimelogorelatorio.BackColor = System.Drawing.Color.Transparent
        Me.Chkimprimelogorelatorio.Location = New System.Drawing.Point(6, 159)
        Me.Chkimprimelogorelatorio.Name = "Chkimprimelogorelatorio"
        Me.Chkimprimelogorelatorio.Size = New System.Drawing.Size(169, 17)
        Me.Chkimprimelogorelatorio.TabIndex = 142
        Me.Chkimprimelogorelatorio.Text = "Incluir Logomarca da Empresa"
        Me.Chkimprimelogorelatorio.UseVisualStyleBackColor = False
        '
        'Chkincluicargo
        '
        Me.Chkincluicargo.AutoSize = True
        Me.Chkincluicargo.BackColor = System.Drawing.Color.Transparent
        Me.Chkincluicargo.Location = New System.Drawing.Point(6, 140)
        Me.Chkincluicargo.Name = "Chkincluicargo"
        Me.Chkincluicargo.Size = New System.Drawing.Size(158, 17)
        Me.Chkincluicargo.TabIndex = 141
        Me.Chkincluicargo.Text = "Incluir Cargo do Funcionário"
        Me.Chkincluicargo.UseVisualStyleBackColor = False
        '
        'txtpercentualfolga
        '
        Me.txtpercentualfolga.Location = New System.Drawing.Point(251, 77)
        Me.txtpercentualfolga.Name = "txtpercentualfolga"
        Me.txtpercentualfolga.Size = New System.Drawing.Size(42, 20)
        Me.txtpercentualfolga.TabIndex = 140
        Me.txtpercentualfolga.Text = "100"
        Me.txtpercentualfolga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.BackColor = System.Drawing.Color.Transparent
        Me.Label216.Location = New System.Drawing.Point(6, 77)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(316, 13)
        Me.Label216.TabIndex = 139
        Me.Label216.Text = "Percentual Adicional Hora Extra FOLGA  (DSR)                          %"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(360, 124)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(55, 13)
        Me.Label30.TabIndex = 136
        Me.Label30.Text = "Hora Final"
        '
        'txtinicionoturno
        '
        Me.txtinicionoturno.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtinicionoturno.ForeColor = System.Drawing.Color.Green
        Me.txtinicionoturno.Location = New System.Drawing.Point(251, 103)
        Me.txtinicionoturno.Mask = "00:00"
        Me.txtinicionoturno.Name = "txtinicionoturno"
        Me.txtinicionoturno.Size = New System.Drawing.Size(92, 20)
        Me.txtinicionoturno.TabIndex = 137
        Me.txtinicionoturno.Text = "2200"
        Me.txtinicionoturno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtinicionoturno.ValidatingType = GetType(Date)
        '
        'txtfimnoturno
        '
        Me.txtfimnoturno.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtfimnoturno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtfimnoturno.Location = New System.Drawing.Point(347, 103)
        Me.txtfimnoturno.Mask = "00:00"
        Me.txtfimnoturno.Name = "txtfimnoturno"
        Me.txtfimnoturno.Size = New System.Drawing.Size(90, 20)
        Me.txtfimnoturno.TabIndex = 138
        Me.txtfimnoturno.Text = "0500"
        Me.txtfimnoturno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtfimnoturno.ValidatingType = GetType(Date)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(271, 123)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 13)
        Me.Label29.TabIndex = 135
        Me.Label29.Text = "Hora Inicio"
        '
        'txtpercentualnoturno
        '
        Me.txtpercentualnoturno.Location = New System.Drawing.Point(171, 103)
        Me.txtpercentualnoturno.Name = "txtpercentualnoturno"
        Me.txtpercentualnoturno.Size = New System.Drawing.Size(37, 20)
        Me.txtpercentualnoturno.TabIndex = 134
        Me.txtpercentualnoturno.Text = "120"
        Me.txtpercentualnoturno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(222, 13)
        Me.Label13.TabIndex = 133
        Me.Label13.Text = "Percentual do Adicional Noturno                  %"
        '
        'txtpercentualferiado
        '
        Me.txtpercentualferiado.Location = New System.Drawing.Point(251, 54)
        Me.txtpercentualferiado.Name = "txtpercentualferiado"
        Me.txtpercentualferiado.Size = New System.Drawing.Size(42, 20)
        Me.txtpercentualferiado.TabIndex = 132
        Me.txtpercentualferiado.Text = "100"
        Me.txtpercentualferiado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Location = New System.Drawing.Point(6, 56)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(320, 13)
        Me.Label125.TabIndex = 131
        Me.Label125.Text = "Percentual Adicional Hora Extra FERIADO                                   %"
        '
        'txtpercentualhe2
        '
        Me.txtpercentualhe2.Location = New System.Drawing.Point(251, 30)
        Me.txtpercentualhe2.Name = "txtpercentualhe2"
        Me.txtpercentualhe2.Size = New System.Drawing.Size(42, 20)
        Me.txtpercentualhe2.TabIndex = 130
        Me.txtpercentualhe2.Text = "50"
        Me.txtpercentualhe2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(6, 33)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(315, 13)
        Me.Label58.TabIndex = 129
        Me.Label58.Text = "Percentual Adicional Hora Extra Não Extraordinária                    %"
        '
        'Chkatribuidiafolgaferiado
        '
        Me.Chkatribuidiafolgaferiado.AutoSize = True
        Me.Chkatribuidiafolgaferiado.BackColor = System.Drawing.Color.White
        Me.Chkatribuidiafolgaferiado.Checked = True
        Me.Chkatribuidiafolgaferiado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkatribuidiafolgaferiado.ForeColor = System.Drawing.Color.Navy
        Me.Chkatribuidiafolgaferiado.Location = New System.Drawing.Point(6, 9)
        Me.Chkatribuidiafolgaferiado.Name = "Chkatribuidiafolgaferiado"
        Me.Chkatribuidiafolgaferiado.Size = New System.Drawing.Size(252, 17)
        Me.Chkatribuidiafolgaferiado.TabIndex = 128
        Me.Chkatribuidiafolgaferiado.Text = "Atribuir dia de FOLGA para todos os FERIADOS"
        Me.Chkatribuidiafolgaferiado.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Chkmsgatrasado)
        Me.TabPage3.Controls.Add(Me.Chkincluiespacocomprovante)
        Me.TabPage3.Controls.Add(Me.chkenviaemaildeponto)
        Me.TabPage3.Controls.Add(Me.chkimprimecomprovante)
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Controls.Add(Me.Lblnomeestacao)
        Me.TabPage3.Controls.Add(Me.Chkidentificaestacao)
        Me.TabPage3.Controls.Add(Me.txttempoexibicao)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.TxtIntervalo)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.FrameTolerancia)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(440, 293)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Coleta de Ponto"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(233, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 13)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "* 0 (zero) = Desativado"
        '
        'Chkmsgatrasado
        '
        Me.Chkmsgatrasado.AutoSize = True
        Me.Chkmsgatrasado.ForeColor = System.Drawing.Color.Navy
        Me.Chkmsgatrasado.Location = New System.Drawing.Point(9, 161)
        Me.Chkmsgatrasado.Name = "Chkmsgatrasado"
        Me.Chkmsgatrasado.Size = New System.Drawing.Size(208, 17)
        Me.Chkmsgatrasado.TabIndex = 135
        Me.Chkmsgatrasado.Text = "Exibir avisos ao marcar ponto (Atrasos)"
        Me.Chkmsgatrasado.UseVisualStyleBackColor = True
        '
        'Chkincluiespacocomprovante
        '
        Me.Chkincluiespacocomprovante.AutoSize = True
        Me.Chkincluiespacocomprovante.ForeColor = System.Drawing.Color.Gray
        Me.Chkincluiespacocomprovante.Location = New System.Drawing.Point(282, 99)
        Me.Chkincluiespacocomprovante.Name = "Chkincluiespacocomprovante"
        Me.Chkincluiespacocomprovante.Size = New System.Drawing.Size(158, 17)
        Me.Chkincluiespacocomprovante.TabIndex = 134
        Me.Chkincluiespacocomprovante.Text = "Incluir espaçamento ao final"
        Me.Chkincluiespacocomprovante.UseVisualStyleBackColor = True
        '
        'chkenviaemaildeponto
        '
        Me.chkenviaemaildeponto.AutoSize = True
        Me.chkenviaemaildeponto.ForeColor = System.Drawing.Color.Navy
        Me.chkenviaemaildeponto.Location = New System.Drawing.Point(9, 120)
        Me.chkenviaemaildeponto.Name = "chkenviaemaildeponto"
        Me.chkenviaemaildeponto.Size = New System.Drawing.Size(332, 17)
        Me.chkenviaemaildeponto.TabIndex = 133
        Me.chkenviaemaildeponto.Text = "ENVIAR COMPROVANTE de marcação ao e-mail do funcionário"
        Me.chkenviaemaildeponto.UseVisualStyleBackColor = True
        '
        'chkimprimecomprovante
        '
        Me.chkimprimecomprovante.AutoSize = True
        Me.chkimprimecomprovante.ForeColor = System.Drawing.Color.Navy
        Me.chkimprimecomprovante.Location = New System.Drawing.Point(9, 99)
        Me.chkimprimecomprovante.Name = "chkimprimecomprovante"
        Me.chkimprimecomprovante.Size = New System.Drawing.Size(272, 17)
        Me.chkimprimecomprovante.TabIndex = 132
        Me.chkimprimecomprovante.Text = "IMPRIMIR COMPROVANTE de marcação de ponto"
        Me.chkimprimecomprovante.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.framecaminhosom)
        Me.Panel5.Controls.Add(Me.chkemitesom)
        Me.Panel5.Location = New System.Drawing.Point(6, 252)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(427, 31)
        Me.Panel5.TabIndex = 120
        '
        'framecaminhosom
        '
        Me.framecaminhosom.BackColor = System.Drawing.Color.Transparent
        Me.framecaminhosom.Controls.Add(Me.cmdbuscasom)
        Me.framecaminhosom.Controls.Add(Me.Label45)
        Me.framecaminhosom.Controls.Add(Me.txtcaminhosom)
        Me.framecaminhosom.Enabled = False
        Me.framecaminhosom.Location = New System.Drawing.Point(157, 0)
        Me.framecaminhosom.Name = "framecaminhosom"
        Me.framecaminhosom.Size = New System.Drawing.Size(267, 27)
        Me.framecaminhosom.TabIndex = 65
        '
        'cmdbuscasom
        '
        Me.cmdbuscasom.ForeColor = System.Drawing.Color.Navy
        Me.cmdbuscasom.Image = CType(resources.GetObject("cmdbuscasom.Image"), System.Drawing.Image)
        Me.cmdbuscasom.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscasom.Location = New System.Drawing.Point(185, 2)
        Me.cmdbuscasom.Name = "cmdbuscasom"
        Me.cmdbuscasom.Size = New System.Drawing.Size(73, 20)
        Me.cmdbuscasom.TabIndex = 63
        Me.cmdbuscasom.Text = "&Buscar"
        Me.cmdbuscasom.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(3, 5)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Caminho:"
        '
        'txtcaminhosom
        '
        Me.txtcaminhosom.Location = New System.Drawing.Point(60, 3)
        Me.txtcaminhosom.Name = "txtcaminhosom"
        Me.txtcaminhosom.Size = New System.Drawing.Size(119, 20)
        Me.txtcaminhosom.TabIndex = 0
        '
        'chkemitesom
        '
        Me.chkemitesom.AutoSize = True
        Me.chkemitesom.BackColor = System.Drawing.Color.Transparent
        Me.chkemitesom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkemitesom.ForeColor = System.Drawing.Color.Navy
        Me.chkemitesom.Location = New System.Drawing.Point(3, 3)
        Me.chkemitesom.Name = "chkemitesom"
        Me.chkemitesom.Size = New System.Drawing.Size(157, 17)
        Me.chkemitesom.TabIndex = 64
        Me.chkemitesom.Text = "Emitir Som ao Marcar Ponto"
        Me.chkemitesom.UseVisualStyleBackColor = False
        '
        'Lblnomeestacao
        '
        Me.Lblnomeestacao.AutoSize = True
        Me.Lblnomeestacao.ForeColor = System.Drawing.Color.Gray
        Me.Lblnomeestacao.Location = New System.Drawing.Point(225, 114)
        Me.Lblnomeestacao.Name = "Lblnomeestacao"
        Me.Lblnomeestacao.Size = New System.Drawing.Size(0, 13)
        Me.Lblnomeestacao.TabIndex = 130
        '
        'Chkidentificaestacao
        '
        Me.Chkidentificaestacao.AutoSize = True
        Me.Chkidentificaestacao.ForeColor = System.Drawing.Color.Navy
        Me.Chkidentificaestacao.Location = New System.Drawing.Point(9, 140)
        Me.Chkidentificaestacao.Name = "Chkidentificaestacao"
        Me.Chkidentificaestacao.Size = New System.Drawing.Size(205, 17)
        Me.Chkidentificaestacao.TabIndex = 129
        Me.Chkidentificaestacao.Text = "Identificar Estação ao Marcar o Ponto"
        Me.Chkidentificaestacao.UseVisualStyleBackColor = True
        '
        'txttempoexibicao
        '
        Me.txttempoexibicao.Location = New System.Drawing.Point(206, 44)
        Me.txttempoexibicao.MaxLength = 3
        Me.txttempoexibicao.Name = "txttempoexibicao"
        Me.txttempoexibicao.Size = New System.Drawing.Size(45, 20)
        Me.txttempoexibicao.TabIndex = 126
        Me.txttempoexibicao.Text = "00"
        Me.txttempoexibicao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(3, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(310, 13)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "Tempo de EXIBIÇÃO AO IDENTIFICAR:                      segundos"
        '
        'TxtIntervalo
        '
        Me.TxtIntervalo.Location = New System.Drawing.Point(135, 11)
        Me.TxtIntervalo.MaxLength = 3
        Me.TxtIntervalo.Name = "TxtIntervalo"
        Me.TxtIntervalo.Size = New System.Drawing.Size(45, 20)
        Me.TxtIntervalo.TabIndex = 124
        Me.TxtIntervalo.Text = "00"
        Me.TxtIntervalo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(4, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(223, 13)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Intervalo entre marcações                   minutos"
        '
        'FrameTolerancia
        '
        Me.FrameTolerancia.Controls.Add(Me.Chknotificaemailatraso)
        Me.FrameTolerancia.Controls.Add(Me.Label15)
        Me.FrameTolerancia.Controls.Add(Me.Txttempotoleranciaatrasoretorno)
        Me.FrameTolerancia.Controls.Add(Me.Label14)
        Me.FrameTolerancia.Controls.Add(Me.Txttempotoleranciaatraso)
        Me.FrameTolerancia.Controls.Add(Me.Label4)
        Me.FrameTolerancia.Enabled = False
        Me.FrameTolerancia.Location = New System.Drawing.Point(218, 159)
        Me.FrameTolerancia.Name = "FrameTolerancia"
        Me.FrameTolerancia.Size = New System.Drawing.Size(216, 70)
        Me.FrameTolerancia.TabIndex = 136
        '
        'Chknotificaemailatraso
        '
        Me.Chknotificaemailatraso.AutoSize = True
        Me.Chknotificaemailatraso.ForeColor = System.Drawing.Color.Navy
        Me.Chknotificaemailatraso.Location = New System.Drawing.Point(9, 50)
        Me.Chknotificaemailatraso.Name = "Chknotificaemailatraso"
        Me.Chknotificaemailatraso.Size = New System.Drawing.Size(155, 17)
        Me.Chknotificaemailatraso.TabIndex = 139
        Me.Chknotificaemailatraso.Text = "Notificar empresa via e-mail"
        Me.Chknotificaemailatraso.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(173, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "Minutos"
        '
        'Txttempotoleranciaatrasoretorno
        '
        Me.Txttempotoleranciaatrasoretorno.Location = New System.Drawing.Point(127, 24)
        Me.Txttempotoleranciaatrasoretorno.MaxLength = 3
        Me.Txttempotoleranciaatrasoretorno.Name = "Txttempotoleranciaatrasoretorno"
        Me.Txttempotoleranciaatrasoretorno.Size = New System.Drawing.Size(45, 20)
        Me.Txttempotoleranciaatrasoretorno.TabIndex = 129
        Me.Txttempotoleranciaatrasoretorno.Text = "00"
        Me.Txttempotoleranciaatrasoretorno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 128
        Me.Label14.Text = "Tolerância no Retorno:"
        '
        'Txttempotoleranciaatraso
        '
        Me.Txttempotoleranciaatraso.Location = New System.Drawing.Point(127, 2)
        Me.Txttempotoleranciaatraso.MaxLength = 3
        Me.Txttempotoleranciaatraso.Name = "Txttempotoleranciaatraso"
        Me.Txttempotoleranciaatraso.Size = New System.Drawing.Size(45, 20)
        Me.Txttempotoleranciaatraso.TabIndex = 127
        Me.Txttempotoleranciaatraso.Text = "00"
        Me.Txttempotoleranciaatraso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tolerância na Entrada:"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel9)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(440, 293)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Envio de E-mail"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel9.Controls.Add(Me.PicVersenha)
        Me.Panel9.Controls.Add(Me.txtemailremetente)
        Me.Panel9.Controls.Add(Me.Label218)
        Me.Panel9.Controls.Add(Me.chkutilizaremetentesmtp)
        Me.Panel9.Controls.Add(Me.cmdpreencheautomatico)
        Me.Panel9.Controls.Add(Me.chkenviacopia)
        Me.Panel9.Controls.Add(Me.Label74)
        Me.Panel9.Controls.Add(Me.Label73)
        Me.Panel9.Controls.Add(Me.txtportasmtp)
        Me.Panel9.Controls.Add(Me.Label72)
        Me.Panel9.Controls.Add(Me.txtusuariosmtp)
        Me.Panel9.Controls.Add(Me.txtsenhasmtp)
        Me.Panel9.Controls.Add(Me.txtservidorsmtp)
        Me.Panel9.Controls.Add(Me.Label69)
        Me.Panel9.Controls.Add(Me.Label70)
        Me.Panel9.Controls.Add(Me.Label71)
        Me.Panel9.Location = New System.Drawing.Point(3, 9)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(437, 195)
        Me.Panel9.TabIndex = 109
        '
        'txtemailremetente
        '
        Me.txtemailremetente.Enabled = False
        Me.txtemailremetente.Location = New System.Drawing.Point(58, 147)
        Me.txtemailremetente.Name = "txtemailremetente"
        Me.txtemailremetente.Size = New System.Drawing.Size(274, 20)
        Me.txtemailremetente.TabIndex = 115
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.BackColor = System.Drawing.Color.Transparent
        Me.Label218.Location = New System.Drawing.Point(3, 150)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(39, 13)
        Me.Label218.TabIndex = 114
        Me.Label218.Text = "E-Mail:"
        '
        'chkutilizaremetentesmtp
        '
        Me.chkutilizaremetentesmtp.Location = New System.Drawing.Point(6, 121)
        Me.chkutilizaremetentesmtp.Name = "chkutilizaremetentesmtp"
        Me.chkutilizaremetentesmtp.Size = New System.Drawing.Size(149, 26)
        Me.chkutilizaremetentesmtp.TabIndex = 113
        Me.chkutilizaremetentesmtp.Text = "Utilizar Remetente"
        Me.chkutilizaremetentesmtp.UseVisualStyleBackColor = True
        '
        'cmdpreencheautomatico
        '
        Me.cmdpreencheautomatico.Image = CType(resources.GetObject("cmdpreencheautomatico.Image"), System.Drawing.Image)
        Me.cmdpreencheautomatico.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdpreencheautomatico.Location = New System.Drawing.Point(341, 12)
        Me.cmdpreencheautomatico.Name = "cmdpreencheautomatico"
        Me.cmdpreencheautomatico.Size = New System.Drawing.Size(93, 71)
        Me.cmdpreencheautomatico.TabIndex = 112
        Me.cmdpreencheautomatico.Text = "Preenchimento Automático"
        Me.cmdpreencheautomatico.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdpreencheautomatico.UseVisualStyleBackColor = True
        '
        'chkenviacopia
        '
        Me.chkenviacopia.Location = New System.Drawing.Point(6, 67)
        Me.chkenviacopia.Name = "chkenviacopia"
        Me.chkenviacopia.Size = New System.Drawing.Size(323, 27)
        Me.chkenviacopia.TabIndex = 111
        Me.chkenviacopia.Text = "Enviar cópia dos e-mails enviados ao usuário acima"
        Me.chkenviacopia.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Gray
        Me.Label74.Location = New System.Drawing.Point(365, 99)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(65, 13)
        Me.Label74.TabIndex = 110
        Me.Label74.Text = "Padrão: 587"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.ForeColor = System.Drawing.Color.Navy
        Me.Label73.Location = New System.Drawing.Point(3, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(177, 13)
        Me.Label73.TabIndex = 109
        Me.Label73.Text = "Envio de E-mails via Servidor SMTP"
        '
        'txtportasmtp
        '
        Me.txtportasmtp.Location = New System.Drawing.Point(302, 96)
        Me.txtportasmtp.Name = "txtportasmtp"
        Me.txtportasmtp.Size = New System.Drawing.Size(59, 20)
        Me.txtportasmtp.TabIndex = 108
        Me.txtportasmtp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(266, 98)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(35, 13)
        Me.Label72.TabIndex = 107
        Me.Label72.Text = "Porta:"
        '
        'txtusuariosmtp
        '
        Me.txtusuariosmtp.Location = New System.Drawing.Point(58, 44)
        Me.txtusuariosmtp.Name = "txtusuariosmtp"
        Me.txtusuariosmtp.Size = New System.Drawing.Size(274, 20)
        Me.txtusuariosmtp.TabIndex = 106
        '
        'txtsenhasmtp
        '
        Me.txtsenhasmtp.Location = New System.Drawing.Point(58, 95)
        Me.txtsenhasmtp.Name = "txtsenhasmtp"
        Me.txtsenhasmtp.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhasmtp.Size = New System.Drawing.Size(168, 20)
        Me.txtsenhasmtp.TabIndex = 105
        '
        'txtservidorsmtp
        '
        Me.txtservidorsmtp.Location = New System.Drawing.Point(58, 18)
        Me.txtservidorsmtp.Name = "txtservidorsmtp"
        Me.txtservidorsmtp.Size = New System.Drawing.Size(274, 20)
        Me.txtservidorsmtp.TabIndex = 104
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(5, 99)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 13)
        Me.Label69.TabIndex = 103
        Me.Label69.Text = "Senha:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(3, 47)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(46, 13)
        Me.Label70.TabIndex = 102
        Me.Label70.Text = "Usuário:"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(3, 21)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(49, 13)
        Me.Label71.TabIndex = 101
        Me.Label71.Text = "Servidor:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Cmdabrepastasistema)
        Me.TabPage4.Controls.Add(Me.Panel6)
        Me.TabPage4.Controls.Add(Me.Cmdbuscarpasta)
        Me.TabPage4.Controls.Add(Me.txtcaminhopadrao)
        Me.TabPage4.Controls.Add(Me.ChkUtilizarCaminhopadrao)
        Me.TabPage4.Controls.Add(Me.chkbloquearmultiplasaberturas)
        Me.TabPage4.Controls.Add(Me.chkproxy)
        Me.TabPage4.Controls.Add(Me.Framehoraservidor)
        Me.TabPage4.Controls.Add(Me.chkhoramundial)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(440, 293)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Segurança"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Cmdabrepastasistema
        '
        Me.Cmdabrepastasistema.ForeColor = System.Drawing.Color.Green
        Me.Cmdabrepastasistema.Image = CType(resources.GetObject("Cmdabrepastasistema.Image"), System.Drawing.Image)
        Me.Cmdabrepastasistema.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Cmdabrepastasistema.Location = New System.Drawing.Point(11, 205)
        Me.Cmdabrepastasistema.Name = "Cmdabrepastasistema"
        Me.Cmdabrepastasistema.Size = New System.Drawing.Size(317, 20)
        Me.Cmdabrepastasistema.TabIndex = 127
        Me.Cmdabrepastasistema.Text = "&Abrir pasta de instalação da plataforma"
        Me.Cmdabrepastasistema.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TxthorarioSincroniza)
        Me.Panel6.Controls.Add(Me.ChkSincroniza)
        Me.Panel6.Controls.Add(Me.Chkiniciaoffline)
        Me.Panel6.Location = New System.Drawing.Point(3, 233)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(424, 55)
        Me.Panel6.TabIndex = 126
        '
        'TxthorarioSincroniza
        '
        Me.TxthorarioSincroniza.Culture = New System.Globalization.CultureInfo("en-US")
        Me.TxthorarioSincroniza.Enabled = False
        Me.TxthorarioSincroniza.Location = New System.Drawing.Point(263, 27)
        Me.TxthorarioSincroniza.Mask = "00:00"
        Me.TxthorarioSincroniza.Name = "TxthorarioSincroniza"
        Me.TxthorarioSincroniza.Size = New System.Drawing.Size(69, 20)
        Me.TxthorarioSincroniza.TabIndex = 116
        Me.TxthorarioSincroniza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxthorarioSincroniza.ValidatingType = GetType(Date)
        '
        'ChkSincroniza
        '
        Me.ChkSincroniza.AutoSize = True
        Me.ChkSincroniza.Location = New System.Drawing.Point(6, 29)
        Me.ChkSincroniza.Name = "ChkSincroniza"
        Me.ChkSincroniza.Size = New System.Drawing.Size(243, 17)
        Me.ChkSincroniza.TabIndex = 1
        Me.ChkSincroniza.Text = "Sincronizar marcações em horário pré-definido"
        Me.ChkSincroniza.UseVisualStyleBackColor = True
        '
        'Chkiniciaoffline
        '
        Me.Chkiniciaoffline.AutoSize = True
        Me.Chkiniciaoffline.ForeColor = System.Drawing.Color.Red
        Me.Chkiniciaoffline.Location = New System.Drawing.Point(6, 6)
        Me.Chkiniciaoffline.Name = "Chkiniciaoffline"
        Me.Chkiniciaoffline.Size = New System.Drawing.Size(147, 17)
        Me.Chkiniciaoffline.TabIndex = 0
        Me.Chkiniciaoffline.Text = "Iniciar em modo OFFLINE"
        Me.Chkiniciaoffline.UseVisualStyleBackColor = True
        '
        'Cmdbuscarpasta
        '
        Me.Cmdbuscarpasta.ForeColor = System.Drawing.Color.Green
        Me.Cmdbuscarpasta.Image = CType(resources.GetObject("Cmdbuscarpasta.Image"), System.Drawing.Image)
        Me.Cmdbuscarpasta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Cmdbuscarpasta.Location = New System.Drawing.Point(333, 182)
        Me.Cmdbuscarpasta.Name = "Cmdbuscarpasta"
        Me.Cmdbuscarpasta.Size = New System.Drawing.Size(93, 20)
        Me.Cmdbuscarpasta.TabIndex = 125
        Me.Cmdbuscarpasta.Text = "&Buscar"
        Me.Cmdbuscarpasta.UseVisualStyleBackColor = True
        '
        'txtcaminhopadrao
        '
        Me.txtcaminhopadrao.Location = New System.Drawing.Point(11, 182)
        Me.txtcaminhopadrao.Name = "txtcaminhopadrao"
        Me.txtcaminhopadrao.Size = New System.Drawing.Size(319, 20)
        Me.txtcaminhopadrao.TabIndex = 124
        '
        'ChkUtilizarCaminhopadrao
        '
        Me.ChkUtilizarCaminhopadrao.AutoSize = True
        Me.ChkUtilizarCaminhopadrao.Location = New System.Drawing.Point(9, 163)
        Me.ChkUtilizarCaminhopadrao.Name = "ChkUtilizarCaminhopadrao"
        Me.ChkUtilizarCaminhopadrao.Size = New System.Drawing.Size(222, 17)
        Me.ChkUtilizarCaminhopadrao.TabIndex = 123
        Me.ChkUtilizarCaminhopadrao.Text = "Utilizar caminho padrão para dados locais"
        Me.ChkUtilizarCaminhopadrao.UseVisualStyleBackColor = True
        '
        'chkbloquearmultiplasaberturas
        '
        Me.chkbloquearmultiplasaberturas.AutoSize = True
        Me.chkbloquearmultiplasaberturas.BackColor = System.Drawing.Color.White
        Me.chkbloquearmultiplasaberturas.ForeColor = System.Drawing.Color.Navy
        Me.chkbloquearmultiplasaberturas.Location = New System.Drawing.Point(9, 139)
        Me.chkbloquearmultiplasaberturas.Name = "chkbloquearmultiplasaberturas"
        Me.chkbloquearmultiplasaberturas.Size = New System.Drawing.Size(211, 17)
        Me.chkbloquearmultiplasaberturas.TabIndex = 122
        Me.chkbloquearmultiplasaberturas.Text = "Bloquear múltiplas aberturas do sistema"
        Me.chkbloquearmultiplasaberturas.UseVisualStyleBackColor = False
        '
        'chkproxy
        '
        Me.chkproxy.AutoSize = True
        Me.chkproxy.BackColor = System.Drawing.Color.White
        Me.chkproxy.ForeColor = System.Drawing.Color.Navy
        Me.chkproxy.Location = New System.Drawing.Point(9, 116)
        Me.chkproxy.Name = "chkproxy"
        Me.chkproxy.Size = New System.Drawing.Size(229, 17)
        Me.chkproxy.TabIndex = 121
        Me.chkproxy.Text = "Auto-detectar PROXY ao realizar consultas"
        Me.chkproxy.UseVisualStyleBackColor = False
        '
        'Framehoraservidor
        '
        Me.Framehoraservidor.BackColor = System.Drawing.Color.Transparent
        Me.Framehoraservidor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Framehoraservidor.Controls.Add(Me.LblHoraservidor)
        Me.Framehoraservidor.Controls.Add(Me.TxtAjuste)
        Me.Framehoraservidor.Controls.Add(Me.lbltp)
        Me.Framehoraservidor.Controls.Add(Me.ComboUTC)
        Me.Framehoraservidor.Enabled = False
        Me.Framehoraservidor.Location = New System.Drawing.Point(11, 43)
        Me.Framehoraservidor.Name = "Framehoraservidor"
        Me.Framehoraservidor.Size = New System.Drawing.Size(426, 58)
        Me.Framehoraservidor.TabIndex = 120
        '
        'LblHoraservidor
        '
        Me.LblHoraservidor.AutoSize = True
        Me.LblHoraservidor.Location = New System.Drawing.Point(275, 8)
        Me.LblHoraservidor.Name = "LblHoraservidor"
        Me.LblHoraservidor.Size = New System.Drawing.Size(49, 13)
        Me.LblHoraservidor.TabIndex = 121
        Me.LblHoraservidor.Text = "00:00:00"
        '
        'TxtAjuste
        '
        Me.TxtAjuste.Location = New System.Drawing.Point(89, 30)
        Me.TxtAjuste.MaxLength = 3
        Me.TxtAjuste.Name = "TxtAjuste"
        Me.TxtAjuste.Size = New System.Drawing.Size(45, 20)
        Me.TxtAjuste.TabIndex = 64
        Me.TxtAjuste.Text = "00"
        Me.TxtAjuste.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbltp
        '
        Me.lbltp.AutoSize = True
        Me.lbltp.ForeColor = System.Drawing.Color.Navy
        Me.lbltp.Location = New System.Drawing.Point(13, 33)
        Me.lbltp.Name = "lbltp"
        Me.lbltp.Size = New System.Drawing.Size(171, 13)
        Me.lbltp.TabIndex = 63
        Me.lbltp.Text = "Ajuste Manual                    Minutos"
        '
        'ComboUTC
        '
        Me.ComboUTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUTC.Enabled = False
        Me.ComboUTC.FormattingEnabled = True
        Me.ComboUTC.Items.AddRange(New Object() {"UTC -3  (Brasília/Rio de Janeiro/São Paulo)", "UTC -2  (Ferando de Noronha)", "UTC -4  (Boa Vista/Santiago)", "UTC -5  (La Paz/Lima)", "UTC +0 (Irlanda/Reino Unido)", "UTC +1 (Alemanha/Angola/Argélia)", "UTC +2 (Rússia/Grécia/Egito)", "UTC +3 (Arábia Saudita/Madagascar)"})
        Me.ComboUTC.Location = New System.Drawing.Point(16, 4)
        Me.ComboUTC.Name = "ComboUTC"
        Me.ComboUTC.Size = New System.Drawing.Size(241, 21)
        Me.ComboUTC.TabIndex = 58
        '
        'chkhoramundial
        '
        Me.chkhoramundial.AutoSize = True
        Me.chkhoramundial.BackColor = System.Drawing.Color.White
        Me.chkhoramundial.ForeColor = System.Drawing.Color.Navy
        Me.chkhoramundial.Location = New System.Drawing.Point(9, 18)
        Me.chkhoramundial.Name = "chkhoramundial"
        Me.chkhoramundial.Size = New System.Drawing.Size(151, 17)
        Me.chkhoramundial.TabIndex = 57
        Me.chkhoramundial.Text = "Utilizar Horário do Servidor"
        Me.chkhoramundial.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.chkgeralistasetores)
        Me.TabPage5.Controls.Add(Me.chknaopermitesetoresdiferentes)
        Me.TabPage5.Controls.Add(Me.framesetores)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(440, 293)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Controle de Acesso"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'chkgeralistasetores
        '
        Me.chkgeralistasetores.AutoSize = True
        Me.chkgeralistasetores.Location = New System.Drawing.Point(8, 7)
        Me.chkgeralistasetores.Name = "chkgeralistasetores"
        Me.chkgeralistasetores.Size = New System.Drawing.Size(293, 17)
        Me.chkgeralistasetores.TabIndex = 120
        Me.chkgeralistasetores.Text = "Gerar Lista de Impressões Digitais por Setores Permitidos"
        Me.chkgeralistasetores.UseVisualStyleBackColor = True
        '
        'chknaopermitesetoresdiferentes
        '
        Me.chknaopermitesetoresdiferentes.AutoSize = True
        Me.chknaopermitesetoresdiferentes.Location = New System.Drawing.Point(8, 28)
        Me.chknaopermitesetoresdiferentes.Name = "chknaopermitesetoresdiferentes"
        Me.chknaopermitesetoresdiferentes.Size = New System.Drawing.Size(239, 17)
        Me.chknaopermitesetoresdiferentes.TabIndex = 122
        Me.chknaopermitesetoresdiferentes.Text = "Não Permitir Marcação de Diferentes Setores"
        Me.chknaopermitesetoresdiferentes.UseVisualStyleBackColor = True
        '
        'framesetores
        '
        Me.framesetores.Controls.Add(Me.framesetorescadastrados)
        Me.framesetores.Controls.Add(Me.listasetores)
        Me.framesetores.Controls.Add(Me.cmdadicionasetorlista)
        Me.framesetores.Controls.Add(Me.cmdremovesetorlista)
        Me.framesetores.Enabled = False
        Me.framesetores.Location = New System.Drawing.Point(5, 48)
        Me.framesetores.Name = "framesetores"
        Me.framesetores.Size = New System.Drawing.Size(432, 161)
        Me.framesetores.TabIndex = 121
        '
        'framesetorescadastrados
        '
        Me.framesetorescadastrados.Controls.Add(Me.cmdvoltasetorescadastrados)
        Me.framesetorescadastrados.Controls.Add(Me.cmdadicionasetor)
        Me.framesetorescadastrados.Controls.Add(Me.combosetor)
        Me.framesetorescadastrados.Controls.Add(Me.Label191)
        Me.framesetorescadastrados.Location = New System.Drawing.Point(3, 21)
        Me.framesetorescadastrados.Name = "framesetorescadastrados"
        Me.framesetorescadastrados.Size = New System.Drawing.Size(322, 117)
        Me.framesetorescadastrados.TabIndex = 107
        Me.framesetorescadastrados.Visible = False
        '
        'cmdvoltasetorescadastrados
        '
        Me.cmdvoltasetorescadastrados.Enabled = False
        Me.cmdvoltasetorescadastrados.ForeColor = System.Drawing.Color.Black
        Me.cmdvoltasetorescadastrados.Image = CType(resources.GetObject("cmdvoltasetorescadastrados.Image"), System.Drawing.Image)
        Me.cmdvoltasetorescadastrados.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdvoltasetorescadastrados.Location = New System.Drawing.Point(226, 53)
        Me.cmdvoltasetorescadastrados.Name = "cmdvoltasetorescadastrados"
        Me.cmdvoltasetorescadastrados.Size = New System.Drawing.Size(78, 51)
        Me.cmdvoltasetorescadastrados.TabIndex = 107
        Me.cmdvoltasetorescadastrados.Text = "&Voltar"
        Me.cmdvoltasetorescadastrados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltasetorescadastrados.UseVisualStyleBackColor = True
        '
        'cmdadicionasetor
        '
        Me.cmdadicionasetor.ForeColor = System.Drawing.Color.Black
        Me.cmdadicionasetor.Image = CType(resources.GetObject("cmdadicionasetor.Image"), System.Drawing.Image)
        Me.cmdadicionasetor.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdadicionasetor.Location = New System.Drawing.Point(9, 53)
        Me.cmdadicionasetor.Name = "cmdadicionasetor"
        Me.cmdadicionasetor.Size = New System.Drawing.Size(209, 51)
        Me.cmdadicionasetor.TabIndex = 106
        Me.cmdadicionasetor.Text = "&Adicionar Setor"
        Me.cmdadicionasetor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdadicionasetor.UseVisualStyleBackColor = True
        '
        'combosetor
        '
        Me.combosetor.FormattingEnabled = True
        Me.combosetor.Location = New System.Drawing.Point(8, 26)
        Me.combosetor.MaxLength = 50
        Me.combosetor.Name = "combosetor"
        Me.combosetor.Size = New System.Drawing.Size(296, 21)
        Me.combosetor.TabIndex = 31
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(10, 10)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(108, 13)
        Me.Label191.TabIndex = 0
        Me.Label191.Text = "Setores Cadastrados:"
        '
        'listasetores
        '
        Me.listasetores.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listasetores.FullRowSelect = True
        Me.listasetores.GridLines = True
        Me.listasetores.HideSelection = False
        Me.listasetores.Location = New System.Drawing.Point(12, 6)
        Me.listasetores.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listasetores.Name = "listasetores"
        Me.listasetores.Size = New System.Drawing.Size(321, 146)
        Me.listasetores.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listasetores.TabIndex = 103
        Me.listasetores.UseCompatibleStateImageBehavior = False
        Me.listasetores.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Setores Permitidos:"
        Me.ColumnHeader1.Width = 294
        '
        'cmdadicionasetorlista
        '
        Me.cmdadicionasetorlista.ForeColor = System.Drawing.Color.Black
        Me.cmdadicionasetorlista.Image = CType(resources.GetObject("cmdadicionasetorlista.Image"), System.Drawing.Image)
        Me.cmdadicionasetorlista.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdadicionasetorlista.Location = New System.Drawing.Point(336, 11)
        Me.cmdadicionasetorlista.Name = "cmdadicionasetorlista"
        Me.cmdadicionasetorlista.Size = New System.Drawing.Size(96, 56)
        Me.cmdadicionasetorlista.TabIndex = 105
        Me.cmdadicionasetorlista.Text = "&Adicionar Setor"
        Me.cmdadicionasetorlista.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdadicionasetorlista.UseVisualStyleBackColor = True
        '
        'cmdremovesetorlista
        '
        Me.cmdremovesetorlista.ForeColor = System.Drawing.Color.Black
        Me.cmdremovesetorlista.Image = CType(resources.GetObject("cmdremovesetorlista.Image"), System.Drawing.Image)
        Me.cmdremovesetorlista.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdremovesetorlista.Location = New System.Drawing.Point(336, 73)
        Me.cmdremovesetorlista.Name = "cmdremovesetorlista"
        Me.cmdremovesetorlista.Size = New System.Drawing.Size(96, 51)
        Me.cmdremovesetorlista.TabIndex = 106
        Me.cmdremovesetorlista.Text = "&Remover Setor"
        Me.cmdremovesetorlista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdremovesetorlista.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.framesinteticoespecial)
        Me.TabPage8.Controls.Add(Me.Label9)
        Me.TabPage8.Controls.Add(Me.optanalisasintetico1)
        Me.TabPage8.Controls.Add(Me.optanalisasintetico0)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(440, 293)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Funções Personalizadas"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'framesinteticoespecial
        '
        Me.framesinteticoespecial.Controls.Add(Me.Label129)
        Me.framesinteticoespecial.Controls.Add(Me.Label130)
        Me.framesinteticoespecial.Controls.Add(Me.txtpercentualsintetico)
        Me.framesinteticoespecial.Controls.Add(Me.txttemposintetico)
        Me.framesinteticoespecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.framesinteticoespecial.Location = New System.Drawing.Point(3, 53)
        Me.framesinteticoespecial.Name = "framesinteticoespecial"
        Me.framesinteticoespecial.Size = New System.Drawing.Size(311, 63)
        Me.framesinteticoespecial.TabIndex = 125
        Me.framesinteticoespecial.Visible = False
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.ForeColor = System.Drawing.Color.Green
        Me.Label129.Location = New System.Drawing.Point(8, 31)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(209, 13)
        Me.Label129.TabIndex = 94
        Me.Label129.Text = "Quando total diário trabalhado utltrapassar:"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.ForeColor = System.Drawing.Color.Green
        Me.Label130.Location = New System.Drawing.Point(7, 8)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(150, 13)
        Me.Label130.TabIndex = 92
        Me.Label130.Text = "Percentual a Ser considerado:"
        '
        'txtpercentualsintetico
        '
        Me.txtpercentualsintetico.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtpercentualsintetico.ForeColor = System.Drawing.Color.Green
        Me.txtpercentualsintetico.Location = New System.Drawing.Point(223, 5)
        Me.txtpercentualsintetico.Mask = "999"
        Me.txtpercentualsintetico.Name = "txtpercentualsintetico"
        Me.txtpercentualsintetico.Size = New System.Drawing.Size(54, 20)
        Me.txtpercentualsintetico.TabIndex = 93
        Me.txtpercentualsintetico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtpercentualsintetico.ValidatingType = GetType(Date)
        '
        'txttemposintetico
        '
        Me.txttemposintetico.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txttemposintetico.ForeColor = System.Drawing.Color.Green
        Me.txttemposintetico.Location = New System.Drawing.Point(223, 28)
        Me.txttemposintetico.Mask = "00:00"
        Me.txttemposintetico.Name = "txttemposintetico"
        Me.txttemposintetico.Size = New System.Drawing.Size(78, 20)
        Me.txttemposintetico.TabIndex = 100
        Me.txttemposintetico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txttemposintetico.ValidatingType = GetType(Date)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(252, 13)
        Me.Label9.TabIndex = 125
        Me.Label9.Text = "Horas Extras Diferenciadas (Convenção Trabahista)"
        '
        'optanalisasintetico1
        '
        Me.optanalisasintetico1.AutoSize = True
        Me.optanalisasintetico1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optanalisasintetico1.Location = New System.Drawing.Point(109, 30)
        Me.optanalisasintetico1.Name = "optanalisasintetico1"
        Me.optanalisasintetico1.Size = New System.Drawing.Size(89, 17)
        Me.optanalisasintetico1.TabIndex = 121
        Me.optanalisasintetico1.Text = "Análise Diária"
        Me.optanalisasintetico1.UseVisualStyleBackColor = True
        '
        'optanalisasintetico0
        '
        Me.optanalisasintetico0.AutoSize = True
        Me.optanalisasintetico0.Checked = True
        Me.optanalisasintetico0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optanalisasintetico0.Location = New System.Drawing.Point(18, 30)
        Me.optanalisasintetico0.Name = "optanalisasintetico0"
        Me.optanalisasintetico0.Size = New System.Drawing.Size(85, 17)
        Me.optanalisasintetico0.TabIndex = 124
        Me.optanalisasintetico0.TabStop = True
        Me.optanalisasintetico0.Text = "Não Analisar"
        Me.optanalisasintetico0.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(84, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(265, 33)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Controle de Ponto"
        '
        'Frameagendaonline
        '
        Me.Frameagendaonline.Controls.Add(Me.Panel36)
        Me.Frameagendaonline.Controls.Add(Me.Label1)
        Me.Frameagendaonline.Controls.Add(Me.Chkpermitecadastrocliente)
        Me.Frameagendaonline.Location = New System.Drawing.Point(20, 64)
        Me.Frameagendaonline.Name = "Frameagendaonline"
        Me.Frameagendaonline.Size = New System.Drawing.Size(440, 278)
        Me.Frameagendaonline.TabIndex = 114
        Me.Frameagendaonline.Visible = False
        '
        'Panel36
        '
        Me.Panel36.BackgroundImage = CType(resources.GetObject("Panel36.BackgroundImage"), System.Drawing.Image)
        Me.Panel36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel36.Controls.Add(Me.Label163)
        Me.Panel36.Controls.Add(Me.Label162)
        Me.Panel36.Controls.Add(Me.txthoraentradaturno3)
        Me.Panel36.Controls.Add(Me.txthorafimturno3)
        Me.Panel36.Controls.Add(Me.txthoraentradaturno2)
        Me.Panel36.Controls.Add(Me.txthorafimturno2)
        Me.Panel36.Controls.Add(Me.Label160)
        Me.Panel36.Controls.Add(Me.txthoraentradaturno1)
        Me.Panel36.Controls.Add(Me.txthorafimturno1)
        Me.Panel36.Controls.Add(Me.Label161)
        Me.Panel36.Controls.Add(Me.Label159)
        Me.Panel36.Controls.Add(Me.Label51)
        Me.Panel36.Location = New System.Drawing.Point(3, 81)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(434, 164)
        Me.Panel36.TabIndex = 114
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(119, 116)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(35, 13)
        Me.Label163.TabIndex = 119
        Me.Label163.Text = "Noite:"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(119, 77)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(38, 13)
        Me.Label162.TabIndex = 118
        Me.Label162.Text = "Tarde:"
        '
        'txthoraentradaturno3
        '
        Me.txthoraentradaturno3.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthoraentradaturno3.ForeColor = System.Drawing.Color.Green
        Me.txthoraentradaturno3.Location = New System.Drawing.Point(200, 111)
        Me.txthoraentradaturno3.Mask = "00:00"
        Me.txthoraentradaturno3.Name = "txthoraentradaturno3"
        Me.txthoraentradaturno3.Size = New System.Drawing.Size(100, 20)
        Me.txthoraentradaturno3.TabIndex = 116
        Me.txthoraentradaturno3.Text = "1731"
        Me.txthoraentradaturno3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthoraentradaturno3.ValidatingType = GetType(Date)
        '
        'txthorafimturno3
        '
        Me.txthorafimturno3.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthorafimturno3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txthorafimturno3.Location = New System.Drawing.Point(305, 111)
        Me.txthorafimturno3.Mask = "00:00"
        Me.txthorafimturno3.Name = "txthorafimturno3"
        Me.txthorafimturno3.Size = New System.Drawing.Size(100, 20)
        Me.txthorafimturno3.TabIndex = 117
        Me.txthorafimturno3.Text = "2330"
        Me.txthorafimturno3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorafimturno3.ValidatingType = GetType(Date)
        '
        'txthoraentradaturno2
        '
        Me.txthoraentradaturno2.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthoraentradaturno2.ForeColor = System.Drawing.Color.Green
        Me.txthoraentradaturno2.Location = New System.Drawing.Point(200, 73)
        Me.txthoraentradaturno2.Mask = "00:00"
        Me.txthoraentradaturno2.Name = "txthoraentradaturno2"
        Me.txthoraentradaturno2.Size = New System.Drawing.Size(100, 20)
        Me.txthoraentradaturno2.TabIndex = 114
        Me.txthoraentradaturno2.Text = "1231"
        Me.txthoraentradaturno2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthoraentradaturno2.ValidatingType = GetType(Date)
        '
        'txthorafimturno2
        '
        Me.txthorafimturno2.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthorafimturno2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txthorafimturno2.Location = New System.Drawing.Point(305, 73)
        Me.txthorafimturno2.Mask = "00:00"
        Me.txthorafimturno2.Name = "txthorafimturno2"
        Me.txthorafimturno2.Size = New System.Drawing.Size(100, 20)
        Me.txthorafimturno2.TabIndex = 115
        Me.txthorafimturno2.Text = "1730"
        Me.txthorafimturno2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorafimturno2.ValidatingType = GetType(Date)
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Location = New System.Drawing.Point(321, 18)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(75, 20)
        Me.Label160.TabIndex = 111
        Me.Label160.Text = "Hora Final"
        '
        'txthoraentradaturno1
        '
        Me.txthoraentradaturno1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthoraentradaturno1.ForeColor = System.Drawing.Color.Green
        Me.txthoraentradaturno1.Location = New System.Drawing.Point(200, 39)
        Me.txthoraentradaturno1.Mask = "00:00"
        Me.txthoraentradaturno1.Name = "txthoraentradaturno1"
        Me.txthoraentradaturno1.Size = New System.Drawing.Size(100, 20)
        Me.txthoraentradaturno1.TabIndex = 112
        Me.txthoraentradaturno1.Text = "0530"
        Me.txthoraentradaturno1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthoraentradaturno1.ValidatingType = GetType(Date)
        '
        'txthorafimturno1
        '
        Me.txthorafimturno1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthorafimturno1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txthorafimturno1.Location = New System.Drawing.Point(305, 39)
        Me.txthorafimturno1.Mask = "00:00"
        Me.txthorafimturno1.Name = "txthorafimturno1"
        Me.txthorafimturno1.Size = New System.Drawing.Size(100, 20)
        Me.txthorafimturno1.TabIndex = 113
        Me.txthorafimturno1.Text = "1230"
        Me.txthorafimturno1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorafimturno1.ValidatingType = GetType(Date)
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.Color.Green
        Me.Label161.Location = New System.Drawing.Point(207, 16)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(79, 20)
        Me.Label161.TabIndex = 110
        Me.Label161.Text = "Hora Inicio"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(116, 38)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(43, 13)
        Me.Label159.TabIndex = 1
        Me.Label159.Text = "Manhã:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Navy
        Me.Label51.Location = New System.Drawing.Point(15, 125)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Turnos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(102, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 33)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Agenda Online"
        '
        'Chkpermitecadastrocliente
        '
        Me.Chkpermitecadastrocliente.AutoSize = True
        Me.Chkpermitecadastrocliente.Location = New System.Drawing.Point(21, 58)
        Me.Chkpermitecadastrocliente.Name = "Chkpermitecadastrocliente"
        Me.Chkpermitecadastrocliente.Size = New System.Drawing.Size(200, 17)
        Me.Chkpermitecadastrocliente.TabIndex = 112
        Me.Chkpermitecadastrocliente.Text = "&Permitir Cadastro de Cliente via WEB"
        Me.Chkpermitecadastrocliente.UseVisualStyleBackColor = True
        Me.Chkpermitecadastrocliente.Visible = False
        '
        'TempoHora
        '
        Me.TempoHora.Interval = 1000
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'PicVersenha
        '
        Me.PicVersenha.Image = CType(resources.GetObject("PicVersenha.Image"), System.Drawing.Image)
        Me.PicVersenha.Location = New System.Drawing.Point(233, 100)
        Me.PicVersenha.Name = "PicVersenha"
        Me.PicVersenha.Size = New System.Drawing.Size(18, 11)
        Me.PicVersenha.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicVersenha.TabIndex = 116
        Me.PicVersenha.TabStop = False
        '
        'FrmConfiguracoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 456)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "FrmConfiguracoes"
        Me.Text = "Configurações do Sistema"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FrameControledePonto.ResumeLayout(False)
        Me.FrameControledePonto.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.frameprox.ResumeLayout(False)
        Me.frameprox.PerformLayout()
        CType(Me.PicLeitorDetectado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.framecaminhosom.ResumeLayout(False)
        Me.framecaminhosom.PerformLayout()
        Me.FrameTolerancia.ResumeLayout(False)
        Me.FrameTolerancia.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Framehoraservidor.ResumeLayout(False)
        Me.Framehoraservidor.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.framesetores.ResumeLayout(False)
        Me.framesetorescadastrados.ResumeLayout(False)
        Me.framesetorescadastrados.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.framesinteticoespecial.ResumeLayout(False)
        Me.framesinteticoespecial.PerformLayout()
        Me.Frameagendaonline.ResumeLayout(False)
        Me.Frameagendaonline.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicVersenha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
