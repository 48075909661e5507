Partial Class FrmCadEmpresas
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é necessário para o Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCadEmpresas))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Picexcluifoto = New System.Windows.Forms.Button()
        Me.Piccapturafoto = New System.Windows.Forms.Button()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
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
        Me.framedados = New System.Windows.Forms.Panel()
        Me.tabdados = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtcodmunicipio = New System.Windows.Forms.TextBox()
        Me.txtmunicipio = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtbairro = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtcomplemento = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtcep = New System.Windows.Forms.MaskedTextBox()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtlogradouro = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.comboestado = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtmunicipio1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtbairro1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtcomplemento1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtcep1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtnumero1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtlogradouro1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.comboestado1 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.framecontato = New System.Windows.Forms.TabPage()
        Me.txtemail2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txttel3 = New System.Windows.Forms.MaskedTextBox()
        Me.txttel1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtemail1 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txttel2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.MaskedTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.framereferencias = New System.Windows.Forms.TabPage()
        Me.txtcrccontador = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtbanco = New System.Windows.Forms.TextBox()
        Me.txtsuframa = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtcei = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtfundacao = New System.Windows.Forms.MaskedTextBox()
        Me.txtcodpais = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtpais = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.framefinanceiro = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtnumero2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtcodmunicipio1 = New System.Windows.Forms.TextBox()
        Me.txtconvenio = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtdigitocedente = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtdigitoconta = New System.Windows.Forms.TextBox()
        Me.txtdigitoagencia = New System.Windows.Forms.TextBox()
        Me.txtcodcedente = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtoperacao = New System.Windows.Forms.TextBox()
        Me.txtconta = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtcomplemento2 = New System.Windows.Forms.TextBox()
        Me.txtagencia = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtcodbanco = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.framecontabilidade = New System.Windows.Forms.TabPage()
        Me.txtcpfcontador = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txttel5 = New System.Windows.Forms.TextBox()
        Me.txttel4 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtnomecontador = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtemail3 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtbairro2 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtmunicipio2 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtcep2 = New System.Windows.Forms.MaskedTextBox()
        Me.comboestado2 = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtcnpjcontador = New System.Windows.Forms.MaskedTextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtlogradouro2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.frameinfoadicional = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Combooptantesimples = New System.Windows.Forms.ComboBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txticms = New System.Windows.Forms.TextBox()
        Me.lblicms = New System.Windows.Forms.Label()
        Me.chksimples = New System.Windows.Forms.CheckBox()
        Me.txtconfins = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtpis = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.comboatividade = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.comboperfil = New System.Windows.Forms.ComboBox()
        Me.txtcodrec = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtcsticms = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.frameobs = New System.Windows.Forms.TabPage()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtchave = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtobs = New System.Windows.Forms.TextBox()
        Me.txtcodmunicipio2 = New System.Windows.Forms.TextBox()
        Me.MelnoRo1 = New MelnoRo.MelnoRo()
        Me.Framedadosempresa = New System.Windows.Forms.Panel()
        Me.lblcnpj = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.optativo1 = New System.Windows.Forms.RadioButton()
        Me.optativo0 = New System.Windows.Forms.RadioButton()
        Me.txtim = New System.Windows.Forms.TextBox()
        Me.txtie = New System.Windows.Forms.TextBox()
        Me.txtresponsavel = New System.Windows.Forms.TextBox()
        Me.txtcodexterno = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtfantasia = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtrazaosocial = New System.Windows.Forms.TextBox()
        Me.opttipopessoa1 = New System.Windows.Forms.RadioButton()
        Me.opttipopessoa0 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.combocnpj = New System.Windows.Forms.ComboBox()
        Me.txtcnpj = New System.Windows.Forms.MaskedTextBox()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.frameprincipal.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.framedados.SuspendLayout()
        Me.tabdados.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.framecontato.SuspendLayout()
        Me.framereferencias.SuspendLayout()
        Me.framefinanceiro.SuspendLayout()
        Me.framecontabilidade.SuspendLayout()
        Me.frameinfoadicional.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frameobs.SuspendLayout()
        Me.Framedadosempresa.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.frameprincipal.Controls.Add(Me.Panel3)
        Me.frameprincipal.Controls.Add(Me.Label71)
        Me.frameprincipal.Controls.Add(Me.ToolStrip)
        Me.frameprincipal.Controls.Add(Me.framedados)
        Me.frameprincipal.Controls.Add(Me.MelnoRo1)
        Me.frameprincipal.Controls.Add(Me.Framedadosempresa)
        Me.frameprincipal.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.frameprincipal.Location = New System.Drawing.Point(12, 12)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(1087, 490)
        Me.frameprincipal.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Picexcluifoto)
        Me.Panel3.Controls.Add(Me.Piccapturafoto)
        Me.Panel3.Controls.Add(Me.picfoto)
        Me.Panel3.Location = New System.Drawing.Point(793, 51)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(169, 186)
        Me.Panel3.TabIndex = 113
        '
        'Picexcluifoto
        '
        Me.Picexcluifoto.Image = CType(resources.GetObject("Picexcluifoto.Image"), System.Drawing.Image)
        Me.Picexcluifoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Picexcluifoto.Location = New System.Drawing.Point(5, 160)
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
        Me.Piccapturafoto.Location = New System.Drawing.Point(5, 140)
        Me.Piccapturafoto.Name = "Piccapturafoto"
        Me.Piccapturafoto.Size = New System.Drawing.Size(158, 20)
        Me.Piccapturafoto.TabIndex = 10
        Me.Piccapturafoto.Text = "Carregar / Capturar Foto"
        Me.Piccapturafoto.UseVisualStyleBackColor = True
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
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
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(3, 51)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(333, 33)
        Me.Label71.TabIndex = 111
        Me.Label71.Text = "Cadastro de Empresas"
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.Lblstatus})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1087, 39)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 71
        Me.ToolStrip.Text = "ToolStrip"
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
        Me.Lblstatus.Size = New System.Drawing.Size(86, 36)
        Me.Lblstatus.Text = "Novo Cadastro"
        '
        'framedados
        '
        Me.framedados.Controls.Add(Me.tabdados)
        Me.framedados.Location = New System.Drawing.Point(9, 228)
        Me.framedados.Name = "framedados"
        Me.framedados.Size = New System.Drawing.Size(826, 250)
        Me.framedados.TabIndex = 25
        '
        'tabdados
        '
        Me.tabdados.Controls.Add(Me.TabPage1)
        Me.tabdados.Controls.Add(Me.TabPage2)
        Me.tabdados.Controls.Add(Me.framecontato)
        Me.tabdados.Controls.Add(Me.framereferencias)
        Me.tabdados.Controls.Add(Me.framefinanceiro)
        Me.tabdados.Controls.Add(Me.framecontabilidade)
        Me.tabdados.Controls.Add(Me.frameinfoadicional)
        Me.tabdados.Controls.Add(Me.frameobs)
        Me.tabdados.Location = New System.Drawing.Point(8, 15)
        Me.tabdados.Name = "tabdados"
        Me.tabdados.SelectedIndex = 0
        Me.tabdados.Size = New System.Drawing.Size(815, 232)
        Me.tabdados.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtcodmunicipio)
        Me.TabPage1.Controls.Add(Me.txtmunicipio)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtbairro)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtcomplemento)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtcep)
        Me.TabPage1.Controls.Add(Me.txtnumero)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtlogradouro)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.comboestado)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(807, 206)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "Endereço"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtcodmunicipio
        '
        Me.txtcodmunicipio.Location = New System.Drawing.Point(530, 87)
        Me.txtcodmunicipio.MaxLength = 7
        Me.txtcodmunicipio.Name = "txtcodmunicipio"
        Me.txtcodmunicipio.Size = New System.Drawing.Size(82, 20)
        Me.txtcodmunicipio.TabIndex = 38
        '
        'txtmunicipio
        '
        Me.txtmunicipio.Location = New System.Drawing.Point(108, 87)
        Me.txtmunicipio.MaxLength = 150
        Me.txtmunicipio.Name = "txtmunicipio"
        Me.txtmunicipio.Size = New System.Drawing.Size(269, 20)
        Me.txtmunicipio.TabIndex = 37
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 89)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Município:"
        '
        'txtbairro
        '
        Me.txtbairro.Location = New System.Drawing.Point(348, 61)
        Me.txtbairro.MaxLength = 150
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(264, 20)
        Me.txtbairro.TabIndex = 35
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(305, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Bairro:"
        '
        'txtcomplemento
        '
        Me.txtcomplemento.Location = New System.Drawing.Point(107, 61)
        Me.txtcomplemento.MaxLength = 30
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(185, 20)
        Me.txtcomplemento.TabIndex = 33
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Complemento:"
        '
        'txtcep
        '
        Me.txtcep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtcep.Location = New System.Drawing.Point(108, 9)
        Me.txtcep.Mask = "00,000-000"
        Me.txtcep.Name = "txtcep"
        Me.txtcep.Size = New System.Drawing.Size(184, 20)
        Me.txtcep.TabIndex = 31
        Me.txtcep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(530, 35)
        Me.txtnumero.MaxLength = 15
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(82, 20)
        Me.txtnumero.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(477, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Número:"
        '
        'txtlogradouro
        '
        Me.txtlogradouro.Location = New System.Drawing.Point(108, 36)
        Me.txtlogradouro.MaxLength = 200
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(363, 20)
        Me.txtlogradouro.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Logradouro:"
        '
        'comboestado
        '
        Me.comboestado.FormattingEnabled = True
        Me.comboestado.Location = New System.Drawing.Point(348, 9)
        Me.comboestado.Name = "comboestado"
        Me.comboestado.Size = New System.Drawing.Size(264, 21)
        Me.comboestado.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(299, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Estado:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "CEP.:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(397, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(127, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Código Município (IBGE):"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtmunicipio1)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtbairro1)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.txtcomplemento1)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtcep1)
        Me.TabPage2.Controls.Add(Me.txtnumero1)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.txtlogradouro1)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.comboestado1)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(807, 206)
        Me.TabPage2.TabIndex = 8
        Me.TabPage2.Text = "Correspondência"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtmunicipio1
        '
        Me.txtmunicipio1.Location = New System.Drawing.Point(82, 91)
        Me.txtmunicipio1.MaxLength = 200
        Me.txtmunicipio1.Name = "txtmunicipio1"
        Me.txtmunicipio1.Size = New System.Drawing.Size(363, 20)
        Me.txtmunicipio1.TabIndex = 53
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 94)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "Município:"
        '
        'txtbairro1
        '
        Me.txtbairro1.Location = New System.Drawing.Point(343, 67)
        Me.txtbairro1.MaxLength = 150
        Me.txtbairro1.Name = "txtbairro1"
        Me.txtbairro1.Size = New System.Drawing.Size(332, 20)
        Me.txtbairro1.TabIndex = 51
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(278, 67)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Bairro:"
        '
        'txtcomplemento1
        '
        Me.txtcomplemento1.Location = New System.Drawing.Point(82, 64)
        Me.txtcomplemento1.MaxLength = 30
        Me.txtcomplemento1.Name = "txtcomplemento1"
        Me.txtcomplemento1.Size = New System.Drawing.Size(185, 20)
        Me.txtcomplemento1.TabIndex = 49
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 67)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 13)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Complemento:"
        '
        'txtcep1
        '
        Me.txtcep1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtcep1.Location = New System.Drawing.Point(82, 10)
        Me.txtcep1.Mask = "00,000-000"
        Me.txtcep1.Name = "txtcep1"
        Me.txtcep1.Size = New System.Drawing.Size(184, 20)
        Me.txtcep1.TabIndex = 47
        Me.txtcep1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtnumero1
        '
        Me.txtnumero1.Location = New System.Drawing.Point(523, 37)
        Me.txtnumero1.MaxLength = 15
        Me.txtnumero1.Name = "txtnumero1"
        Me.txtnumero1.Size = New System.Drawing.Size(152, 20)
        Me.txtnumero1.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(451, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Número:"
        '
        'txtlogradouro1
        '
        Me.txtlogradouro1.Location = New System.Drawing.Point(82, 37)
        Me.txtlogradouro1.MaxLength = 200
        Me.txtlogradouro1.Name = "txtlogradouro1"
        Me.txtlogradouro1.Size = New System.Drawing.Size(363, 20)
        Me.txtlogradouro1.TabIndex = 44
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 13)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "Logradouro:"
        '
        'comboestado1
        '
        Me.comboestado1.FormattingEnabled = True
        Me.comboestado1.Location = New System.Drawing.Point(343, 9)
        Me.comboestado1.Name = "comboestado1"
        Me.comboestado1.Size = New System.Drawing.Size(332, 21)
        Me.comboestado1.TabIndex = 42
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(285, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Estado:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(9, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "CEP.:"
        '
        'framecontato
        '
        Me.framecontato.Controls.Add(Me.txtemail2)
        Me.framecontato.Controls.Add(Me.Label45)
        Me.framecontato.Controls.Add(Me.txttel3)
        Me.framecontato.Controls.Add(Me.txttel1)
        Me.framecontato.Controls.Add(Me.txtemail1)
        Me.framecontato.Controls.Add(Me.Label35)
        Me.framecontato.Controls.Add(Me.txttel2)
        Me.framecontato.Controls.Add(Me.txtemail)
        Me.framecontato.Controls.Add(Me.Label34)
        Me.framecontato.Controls.Add(Me.Label32)
        Me.framecontato.Controls.Add(Me.Label33)
        Me.framecontato.Controls.Add(Me.Label31)
        Me.framecontato.Controls.Add(Me.txttel)
        Me.framecontato.Controls.Add(Me.Label30)
        Me.framecontato.Location = New System.Drawing.Point(4, 22)
        Me.framecontato.Name = "framecontato"
        Me.framecontato.Padding = New System.Windows.Forms.Padding(3)
        Me.framecontato.Size = New System.Drawing.Size(807, 206)
        Me.framecontato.TabIndex = 0
        Me.framecontato.Text = "Contato"
        Me.framecontato.UseVisualStyleBackColor = True
        '
        'txtemail2
        '
        Me.txtemail2.Location = New System.Drawing.Point(168, 120)
        Me.txtemail2.MaxLength = 250
        Me.txtemail2.Name = "txtemail2"
        Me.txtemail2.Size = New System.Drawing.Size(469, 20)
        Me.txtemail2.TabIndex = 34
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 120)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 13)
        Me.Label45.TabIndex = 33
        Me.Label45.Text = "E-mail Financeiro:"
        '
        'txttel3
        '
        Me.txttel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txttel3.Location = New System.Drawing.Point(472, 38)
        Me.txttel3.Mask = "(99)0 0000-0000"
        Me.txttel3.Name = "txttel3"
        Me.txttel3.Size = New System.Drawing.Size(165, 20)
        Me.txttel3.TabIndex = 32
        Me.txttel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txttel1
        '
        Me.txttel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txttel1.Location = New System.Drawing.Point(472, 11)
        Me.txttel1.Mask = "(99)0 0000-0000"
        Me.txttel1.Name = "txttel1"
        Me.txttel1.Size = New System.Drawing.Size(165, 20)
        Me.txttel1.TabIndex = 31
        Me.txttel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtemail1
        '
        Me.txtemail1.Location = New System.Drawing.Point(168, 90)
        Me.txtemail1.MaxLength = 250
        Me.txtemail1.Name = "txtemail1"
        Me.txtemail1.Size = New System.Drawing.Size(469, 20)
        Me.txtemail1.TabIndex = 30
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(103, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "E-mail Responsável:"
        '
        'txttel2
        '
        Me.txttel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txttel2.Location = New System.Drawing.Point(168, 38)
        Me.txttel2.Mask = "(99)0 0000-0000"
        Me.txttel2.Name = "txttel2"
        Me.txttel2.Size = New System.Drawing.Size(165, 20)
        Me.txttel2.TabIndex = 28
        Me.txttel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(168, 64)
        Me.txtemail.MaxLength = 250
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(469, 20)
        Me.txtemail.TabIndex = 27
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 72)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 13)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "E-mail Principal:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(339, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 13)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "Celular:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 13)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Fax ou Pabx:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(335, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Tel. Comercial:"
        '
        'txttel
        '
        Me.txttel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txttel.Location = New System.Drawing.Point(168, 11)
        Me.txttel.Mask = "(99)0 0000-0000"
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(165, 20)
        Me.txttel.TabIndex = 19
        Me.txttel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "Tel. Principal:"
        '
        'framereferencias
        '
        Me.framereferencias.Controls.Add(Me.txtcrccontador)
        Me.framereferencias.Controls.Add(Me.Label47)
        Me.framereferencias.Controls.Add(Me.Label68)
        Me.framereferencias.Controls.Add(Me.txtbanco)
        Me.framereferencias.Controls.Add(Me.txtsuframa)
        Me.framereferencias.Controls.Add(Me.Label37)
        Me.framereferencias.Controls.Add(Me.txtcei)
        Me.framereferencias.Controls.Add(Me.Label44)
        Me.framereferencias.Controls.Add(Me.txtfundacao)
        Me.framereferencias.Controls.Add(Me.txtcodpais)
        Me.framereferencias.Controls.Add(Me.Label39)
        Me.framereferencias.Controls.Add(Me.txtpais)
        Me.framereferencias.Controls.Add(Me.Label38)
        Me.framereferencias.Controls.Add(Me.Label36)
        Me.framereferencias.Location = New System.Drawing.Point(4, 22)
        Me.framereferencias.Name = "framereferencias"
        Me.framereferencias.Padding = New System.Windows.Forms.Padding(3)
        Me.framereferencias.Size = New System.Drawing.Size(807, 206)
        Me.framereferencias.TabIndex = 1
        Me.framereferencias.Text = "Referências"
        Me.framereferencias.UseVisualStyleBackColor = True
        '
        'txtcrccontador
        '
        Me.txtcrccontador.Location = New System.Drawing.Point(151, 117)
        Me.txtcrccontador.MaxLength = 15
        Me.txtcrccontador.Name = "txtcrccontador"
        Me.txtcrccontador.Size = New System.Drawing.Size(148, 20)
        Me.txtcrccontador.TabIndex = 41
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(8, 120)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(66, 13)
        Me.Label47.TabIndex = 40
        Me.Label47.Text = "CRC / CNO:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(305, 53)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(28, 13)
        Me.Label68.TabIndex = 37
        Me.Label68.Text = "Site:"
        '
        'txtbanco
        '
        Me.txtbanco.Location = New System.Drawing.Point(375, 50)
        Me.txtbanco.MaxLength = 150
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(426, 20)
        Me.txtbanco.TabIndex = 36
        '
        'txtsuframa
        '
        Me.txtsuframa.Location = New System.Drawing.Point(153, 50)
        Me.txtsuframa.MaxLength = 10
        Me.txtsuframa.Name = "txtsuframa"
        Me.txtsuframa.Size = New System.Drawing.Size(146, 20)
        Me.txtsuframa.TabIndex = 35
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 53)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(85, 13)
        Me.Label37.TabIndex = 34
        Me.Label37.Text = "Código Suframa:"
        '
        'txtcei
        '
        Me.txtcei.Location = New System.Drawing.Point(375, 20)
        Me.txtcei.MaxLength = 14
        Me.txtcei.Name = "txtcei"
        Me.txtcei.Size = New System.Drawing.Size(221, 20)
        Me.txtcei.TabIndex = 27
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(305, 23)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 13)
        Me.Label44.TabIndex = 26
        Me.Label44.Text = "CEI / CAPF:"
        '
        'txtfundacao
        '
        Me.txtfundacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtfundacao.Location = New System.Drawing.Point(151, 20)
        Me.txtfundacao.Mask = "00/00/0000"
        Me.txtfundacao.Name = "txtfundacao"
        Me.txtfundacao.Size = New System.Drawing.Size(148, 20)
        Me.txtfundacao.TabIndex = 20
        Me.txtfundacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtfundacao.ValidatingType = GetType(Date)
        '
        'txtcodpais
        '
        Me.txtcodpais.Location = New System.Drawing.Point(394, 85)
        Me.txtcodpais.MaxLength = 6
        Me.txtcodpais.Name = "txtcodpais"
        Me.txtcodpais.Size = New System.Drawing.Size(53, 20)
        Me.txtcodpais.TabIndex = 15
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(305, 89)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 13)
        Me.Label39.TabIndex = 14
        Me.Label39.Text = "Código do País:"
        '
        'txtpais
        '
        Me.txtpais.Location = New System.Drawing.Point(153, 82)
        Me.txtpais.MaxLength = 50
        Me.txtpais.Name = "txtpais"
        Me.txtpais.Size = New System.Drawing.Size(146, 20)
        Me.txtpais.TabIndex = 13
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 85)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 13)
        Me.Label38.TabIndex = 12
        Me.Label38.Text = "País Origem:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(84, 13)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "Data Fundação:"
        '
        'framefinanceiro
        '
        Me.framefinanceiro.Controls.Add(Me.Label12)
        Me.framefinanceiro.Controls.Add(Me.txtnumero2)
        Me.framefinanceiro.Controls.Add(Me.Label54)
        Me.framefinanceiro.Controls.Add(Me.txtcodmunicipio1)
        Me.framefinanceiro.Controls.Add(Me.txtconvenio)
        Me.framefinanceiro.Controls.Add(Me.Label69)
        Me.framefinanceiro.Controls.Add(Me.txtdigitocedente)
        Me.framefinanceiro.Controls.Add(Me.Label46)
        Me.framefinanceiro.Controls.Add(Me.txtdigitoconta)
        Me.framefinanceiro.Controls.Add(Me.txtdigitoagencia)
        Me.framefinanceiro.Controls.Add(Me.txtcodcedente)
        Me.framefinanceiro.Controls.Add(Me.Label7)
        Me.framefinanceiro.Controls.Add(Me.txtoperacao)
        Me.framefinanceiro.Controls.Add(Me.txtconta)
        Me.framefinanceiro.Controls.Add(Me.Label28)
        Me.framefinanceiro.Controls.Add(Me.Label43)
        Me.framefinanceiro.Controls.Add(Me.txtcomplemento2)
        Me.framefinanceiro.Controls.Add(Me.txtagencia)
        Me.framefinanceiro.Controls.Add(Me.Label42)
        Me.framefinanceiro.Controls.Add(Me.txtcodbanco)
        Me.framefinanceiro.Controls.Add(Me.Label41)
        Me.framefinanceiro.Location = New System.Drawing.Point(4, 22)
        Me.framefinanceiro.Name = "framefinanceiro"
        Me.framefinanceiro.Padding = New System.Windows.Forms.Padding(3)
        Me.framefinanceiro.Size = New System.Drawing.Size(807, 206)
        Me.framefinanceiro.TabIndex = 2
        Me.framefinanceiro.Text = "Cobrança"
        Me.framefinanceiro.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(372, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 13)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "Código da Última Remessa:"
        '
        'txtnumero2
        '
        Me.txtnumero2.Location = New System.Drawing.Point(635, 102)
        Me.txtnumero2.MaxLength = 15
        Me.txtnumero2.Name = "txtnumero2"
        Me.txtnumero2.Size = New System.Drawing.Size(153, 20)
        Me.txtnumero2.TabIndex = 57
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(372, 107)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(134, 13)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "Lote Atual de Envio (NSA):"
        '
        'txtcodmunicipio1
        '
        Me.txtcodmunicipio1.Location = New System.Drawing.Point(204, 104)
        Me.txtcodmunicipio1.MaxLength = 6
        Me.txtcodmunicipio1.Name = "txtcodmunicipio1"
        Me.txtcodmunicipio1.Size = New System.Drawing.Size(164, 20)
        Me.txtcodmunicipio1.TabIndex = 54
        '
        'txtconvenio
        '
        Me.txtconvenio.Location = New System.Drawing.Point(635, 70)
        Me.txtconvenio.MaxLength = 6
        Me.txtconvenio.Name = "txtconvenio"
        Me.txtconvenio.Size = New System.Drawing.Size(153, 20)
        Me.txtconvenio.TabIndex = 39
        Me.txtconvenio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(372, 75)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(145, 13)
        Me.Label69.TabIndex = 38
        Me.Label69.Text = "Código do Convênio (Boleto):"
        '
        'txtdigitocedente
        '
        Me.txtdigitocedente.Location = New System.Drawing.Point(331, 73)
        Me.txtdigitocedente.MaxLength = 1
        Me.txtdigitocedente.Name = "txtdigitocedente"
        Me.txtdigitocedente.Size = New System.Drawing.Size(37, 20)
        Me.txtdigitocedente.TabIndex = 37
        Me.txtdigitocedente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(621, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(57, 13)
        Me.Label46.TabIndex = 36
        Me.Label46.Text = "Operação:"
        '
        'txtdigitoconta
        '
        Me.txtdigitoconta.Location = New System.Drawing.Point(331, 42)
        Me.txtdigitoconta.MaxLength = 1
        Me.txtdigitoconta.Name = "txtdigitoconta"
        Me.txtdigitoconta.Size = New System.Drawing.Size(37, 20)
        Me.txtdigitoconta.TabIndex = 35
        Me.txtdigitoconta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdigitoagencia
        '
        Me.txtdigitoagencia.Location = New System.Drawing.Point(578, 41)
        Me.txtdigitoagencia.MaxLength = 1
        Me.txtdigitoagencia.Name = "txtdigitoagencia"
        Me.txtdigitoagencia.Size = New System.Drawing.Size(37, 20)
        Me.txtdigitoagencia.TabIndex = 34
        Me.txtdigitoagencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtcodcedente
        '
        Me.txtcodcedente.Location = New System.Drawing.Point(174, 73)
        Me.txtcodcedente.MaxLength = 10
        Me.txtcodcedente.Name = "txtcodcedente"
        Me.txtcodcedente.Size = New System.Drawing.Size(151, 20)
        Me.txtcodcedente.TabIndex = 33
        Me.txtcodcedente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Código do Cedente:"
        '
        'txtoperacao
        '
        Me.txtoperacao.Location = New System.Drawing.Point(716, 41)
        Me.txtoperacao.MaxLength = 3
        Me.txtoperacao.Name = "txtoperacao"
        Me.txtoperacao.Size = New System.Drawing.Size(72, 20)
        Me.txtoperacao.TabIndex = 23
        Me.txtoperacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtconta
        '
        Me.txtconta.Location = New System.Drawing.Point(174, 42)
        Me.txtconta.MaxLength = 15
        Me.txtconta.Name = "txtconta"
        Me.txtconta.Size = New System.Drawing.Size(151, 20)
        Me.txtconta.TabIndex = 21
        Me.txtconta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 107)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(116, 13)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "Codigo do Beneficiário:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 45)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(78, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "Número Conta:"
        '
        'txtcomplemento2
        '
        Me.txtcomplemento2.Location = New System.Drawing.Point(635, 133)
        Me.txtcomplemento2.MaxLength = 30
        Me.txtcomplemento2.Name = "txtcomplemento2"
        Me.txtcomplemento2.Size = New System.Drawing.Size(153, 20)
        Me.txtcomplemento2.TabIndex = 44
        '
        'txtagencia
        '
        Me.txtagencia.Location = New System.Drawing.Point(462, 41)
        Me.txtagencia.MaxLength = 10
        Me.txtagencia.Name = "txtagencia"
        Me.txtagencia.Size = New System.Drawing.Size(110, 20)
        Me.txtagencia.TabIndex = 19
        Me.txtagencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(374, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 13)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "Agência:"
        '
        'txtcodbanco
        '
        Me.txtcodbanco.Location = New System.Drawing.Point(174, 13)
        Me.txtcodbanco.MaxLength = 200
        Me.txtcodbanco.Name = "txtcodbanco"
        Me.txtcodbanco.Size = New System.Drawing.Size(614, 20)
        Me.txtcodbanco.TabIndex = 17
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(41, 13)
        Me.Label41.TabIndex = 16
        Me.Label41.Text = "Banco:"
        '
        'framecontabilidade
        '
        Me.framecontabilidade.Controls.Add(Me.Label49)
        Me.framecontabilidade.Controls.Add(Me.txttel5)
        Me.framecontabilidade.Controls.Add(Me.txttel4)
        Me.framecontabilidade.Controls.Add(Me.Label48)
        Me.framecontabilidade.Controls.Add(Me.txtnomecontador)
        Me.framecontabilidade.Controls.Add(Me.Label5)
        Me.framecontabilidade.Controls.Add(Me.txtemail3)
        Me.framecontabilidade.Controls.Add(Me.Label50)
        Me.framecontabilidade.Controls.Add(Me.txtbairro2)
        Me.framecontabilidade.Controls.Add(Me.Label51)
        Me.framecontabilidade.Controls.Add(Me.txtmunicipio2)
        Me.framecontabilidade.Controls.Add(Me.Label53)
        Me.framecontabilidade.Controls.Add(Me.txtcep2)
        Me.framecontabilidade.Controls.Add(Me.comboestado2)
        Me.framecontabilidade.Controls.Add(Me.Label58)
        Me.framecontabilidade.Controls.Add(Me.Label59)
        Me.framecontabilidade.Controls.Add(Me.txtcnpjcontador)
        Me.framecontabilidade.Controls.Add(Me.Label57)
        Me.framecontabilidade.Controls.Add(Me.txtlogradouro2)
        Me.framecontabilidade.Controls.Add(Me.Label55)
        Me.framecontabilidade.Location = New System.Drawing.Point(4, 22)
        Me.framecontabilidade.Name = "framecontabilidade"
        Me.framecontabilidade.Padding = New System.Windows.Forms.Padding(3)
        Me.framecontabilidade.Size = New System.Drawing.Size(807, 206)
        Me.framecontabilidade.TabIndex = 5
        Me.framecontabilidade.Text = "Contabilidade"
        Me.framecontabilidade.UseVisualStyleBackColor = True
        '
        'txtcpfcontador
        '
        Me.txtcpfcontador.Location = New System.Drawing.Point(257, 118)
        Me.txtcpfcontador.MaxLength = 15
        Me.txtcpfcontador.Name = "txtcpfcontador"
        Me.txtcpfcontador.Size = New System.Drawing.Size(110, 20)
        Me.txtcpfcontador.TabIndex = 66
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(218, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "CPF.:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(373, 116)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(42, 13)
        Me.Label49.TabIndex = 63
        Me.Label49.Text = "Celular:"
        '
        'txttel5
        '
        Me.txttel5.Location = New System.Drawing.Point(438, 116)
        Me.txttel5.MaxLength = 15
        Me.txttel5.Name = "txttel5"
        Me.txttel5.Size = New System.Drawing.Size(212, 20)
        Me.txttel5.TabIndex = 64
        '
        'txttel4
        '
        Me.txttel4.Location = New System.Drawing.Point(110, 109)
        Me.txttel4.MaxLength = 15
        Me.txttel4.Name = "txttel4"
        Me.txttel4.Size = New System.Drawing.Size(248, 20)
        Me.txttel4.TabIndex = 62
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(12, 112)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "Telefone:"
        '
        'txtnomecontador
        '
        Me.txtnomecontador.Location = New System.Drawing.Point(110, 44)
        Me.txtnomecontador.MaxLength = 100
        Me.txtnomecontador.Name = "txtnomecontador"
        Me.txtnomecontador.Size = New System.Drawing.Size(245, 20)
        Me.txtnomecontador.TabIndex = 60
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Nome do Contador:"
        '
        'txtemail3
        '
        Me.txtemail3.Location = New System.Drawing.Point(109, 142)
        Me.txtemail3.MaxLength = 250
        Me.txtemail3.Name = "txtemail3"
        Me.txtemail3.Size = New System.Drawing.Size(249, 20)
        Me.txtemail3.TabIndex = 58
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(12, 145)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(39, 13)
        Me.Label50.TabIndex = 57
        Me.Label50.Text = "E-Mail:"
        '
        'txtbairro2
        '
        Me.txtbairro2.Location = New System.Drawing.Point(110, 74)
        Me.txtbairro2.MaxLength = 150
        Me.txtbairro2.Name = "txtbairro2"
        Me.txtbairro2.Size = New System.Drawing.Size(171, 20)
        Me.txtbairro2.TabIndex = 56
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(12, 81)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(37, 13)
        Me.Label51.TabIndex = 55
        Me.Label51.Text = "Bairro:"
        '
        'txtmunicipio2
        '
        Me.txtmunicipio2.Location = New System.Drawing.Point(361, 74)
        Me.txtmunicipio2.MaxLength = 150
        Me.txtmunicipio2.Name = "txtmunicipio2"
        Me.txtmunicipio2.Size = New System.Drawing.Size(181, 20)
        Me.txtmunicipio2.TabIndex = 54
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(298, 77)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 13)
        Me.Label53.TabIndex = 53
        Me.Label53.Text = "Município:"
        '
        'txtcep2
        '
        Me.txtcep2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtcep2.Location = New System.Drawing.Point(438, 12)
        Me.txtcep2.Mask = "00,000-000"
        Me.txtcep2.Name = "txtcep2"
        Me.txtcep2.Size = New System.Drawing.Size(191, 20)
        Me.txtcep2.TabIndex = 52
        Me.txtcep2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboestado2
        '
        Me.comboestado2.FormattingEnabled = True
        Me.comboestado2.Location = New System.Drawing.Point(601, 74)
        Me.comboestado2.Name = "comboestado2"
        Me.comboestado2.Size = New System.Drawing.Size(121, 21)
        Me.comboestado2.TabIndex = 51
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(548, 77)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(43, 13)
        Me.Label58.TabIndex = 50
        Me.Label58.Text = "Estado:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(376, 19)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(34, 13)
        Me.Label59.TabIndex = 49
        Me.Label59.Text = "CEP.:"
        '
        'txtcnpjcontador
        '
        Me.txtcnpjcontador.ForeColor = System.Drawing.Color.Black
        Me.txtcnpjcontador.Location = New System.Drawing.Point(110, 12)
        Me.txtcnpjcontador.Mask = "000,000,000/0000-00"
        Me.txtcnpjcontador.Name = "txtcnpjcontador"
        Me.txtcnpjcontador.Size = New System.Drawing.Size(248, 20)
        Me.txtcnpjcontador.TabIndex = 48
        Me.txtcnpjcontador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(9, 17)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 13)
        Me.Label57.TabIndex = 47
        Me.Label57.Text = "CNPJ:"
        '
        'txtlogradouro2
        '
        Me.txtlogradouro2.Location = New System.Drawing.Point(438, 44)
        Me.txtlogradouro2.MaxLength = 200
        Me.txtlogradouro2.Name = "txtlogradouro2"
        Me.txtlogradouro2.Size = New System.Drawing.Size(284, 20)
        Me.txtlogradouro2.TabIndex = 38
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(373, 47)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(56, 13)
        Me.Label55.TabIndex = 37
        Me.Label55.Text = "Endereço:"
        '
        'frameinfoadicional
        '
        Me.frameinfoadicional.Controls.Add(Me.Label40)
        Me.frameinfoadicional.Controls.Add(Me.Combooptantesimples)
        Me.frameinfoadicional.Controls.Add(Me.Label104)
        Me.frameinfoadicional.Controls.Add(Me.Panel1)
        Me.frameinfoadicional.Controls.Add(Me.comboatividade)
        Me.frameinfoadicional.Controls.Add(Me.Label64)
        Me.frameinfoadicional.Controls.Add(Me.comboperfil)
        Me.frameinfoadicional.Controls.Add(Me.txtcodrec)
        Me.frameinfoadicional.Controls.Add(Me.Label62)
        Me.frameinfoadicional.Controls.Add(Me.txtcsticms)
        Me.frameinfoadicional.Controls.Add(Me.Label61)
        Me.frameinfoadicional.Location = New System.Drawing.Point(4, 22)
        Me.frameinfoadicional.Name = "frameinfoadicional"
        Me.frameinfoadicional.Padding = New System.Windows.Forms.Padding(3)
        Me.frameinfoadicional.Size = New System.Drawing.Size(807, 206)
        Me.frameinfoadicional.TabIndex = 6
        Me.frameinfoadicional.Text = "Informações Adicionais"
        Me.frameinfoadicional.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(376, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(148, 16)
        Me.Label40.TabIndex = 137
        Me.Label40.Text = "Optante pelo Simples:"
        '
        'Combooptantesimples
        '
        Me.Combooptantesimples.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combooptantesimples.FormattingEnabled = True
        Me.Combooptantesimples.Items.AddRange(New Object() {"0 = Não-Optante pelo Simples Federal nem Municipal", "1 = Optante p/ Simples Federal (Alíquota de 1,0%)", "2 = Optante p/ Simples Federal (Alíquota de 0,5%)", "3 = Optante p/ Simples Municipal", "4 = Optante p/ Simples Nacional"})
        Me.Combooptantesimples.Location = New System.Drawing.Point(538, 83)
        Me.Combooptantesimples.Name = "Combooptantesimples"
        Me.Combooptantesimples.Size = New System.Drawing.Size(260, 21)
        Me.Combooptantesimples.TabIndex = 136
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(10, 15)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(151, 16)
        Me.Label104.TabIndex = 135
        Me.Label104.Text = "Regime de Tributação:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txticms)
        Me.Panel1.Controls.Add(Me.lblicms)
        Me.Panel1.Controls.Add(Me.chksimples)
        Me.Panel1.Controls.Add(Me.txtconfins)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.txtpis)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Location = New System.Drawing.Point(13, 122)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(788, 72)
        Me.Panel1.TabIndex = 42
        '
        'txticms
        '
        Me.txticms.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txticms.Location = New System.Drawing.Point(511, 28)
        Me.txticms.MaxLength = 5
        Me.txticms.Name = "txticms"
        Me.txticms.Size = New System.Drawing.Size(73, 22)
        Me.txticms.TabIndex = 37
        '
        'lblicms
        '
        Me.lblicms.AutoSize = True
        Me.lblicms.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblicms.Location = New System.Drawing.Point(322, 31)
        Me.lblicms.Name = "lblicms"
        Me.lblicms.Size = New System.Drawing.Size(447, 16)
        Me.lblicms.TabIndex = 38
        Me.lblicms.Text = " Permite Crédito ICMS de                             %  (art. 23 da LC 123/2006" &
    ")"
        '
        'chksimples
        '
        Me.chksimples.AutoSize = True
        Me.chksimples.Checked = True
        Me.chksimples.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chksimples.ForeColor = System.Drawing.Color.Green
        Me.chksimples.Location = New System.Drawing.Point(524, 0)
        Me.chksimples.Name = "chksimples"
        Me.chksimples.Size = New System.Drawing.Size(140, 17)
        Me.chksimples.TabIndex = 36
        Me.chksimples.Text = "Antigo Simples Nacional"
        Me.chksimples.UseVisualStyleBackColor = True
        Me.chksimples.Visible = False
        '
        'txtconfins
        '
        Me.txtconfins.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtconfins.Location = New System.Drawing.Point(244, 28)
        Me.txtconfins.MaxLength = 5
        Me.txtconfins.Name = "txtconfins"
        Me.txtconfins.Size = New System.Drawing.Size(72, 22)
        Me.txtconfins.TabIndex = 25
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(161, 31)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(134, 16)
        Me.Label66.TabIndex = 24
        Me.Label66.Text = "COFINS.:               %"
        '
        'txtpis
        '
        Me.txtpis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpis.Location = New System.Drawing.Point(49, 30)
        Me.txtpis.MaxLength = 5
        Me.txtpis.Name = "txtpis"
        Me.txtpis.Size = New System.Drawing.Size(72, 22)
        Me.txtpis.TabIndex = 23
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(3, 33)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(107, 16)
        Me.Label65.TabIndex = 22
        Me.Label65.Text = "PIS.:               %"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(116, 16)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "Bases de Cálculo"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'comboatividade
        '
        Me.comboatividade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboatividade.FormattingEnabled = True
        Me.comboatividade.Location = New System.Drawing.Point(168, 43)
        Me.comboatividade.Name = "comboatividade"
        Me.comboatividade.Size = New System.Drawing.Size(631, 21)
        Me.comboatividade.TabIndex = 41
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(11, 48)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(103, 16)
        Me.Label64.TabIndex = 40
        Me.Label64.Text = "Tipo Atividade:"
        '
        'comboperfil
        '
        Me.comboperfil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboperfil.FormattingEnabled = True
        Me.comboperfil.Items.AddRange(New Object() {"1 - Simples Nacional", "2 - Simples Nacional - Excesso de sublimite de receita bruta", "3 - Regime Normal"})
        Me.comboperfil.Location = New System.Drawing.Point(168, 10)
        Me.comboperfil.Name = "comboperfil"
        Me.comboperfil.Size = New System.Drawing.Size(630, 21)
        Me.comboperfil.TabIndex = 39
        '
        'txtcodrec
        '
        Me.txtcodrec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodrec.Location = New System.Drawing.Point(270, 85)
        Me.txtcodrec.MaxLength = 6
        Me.txtcodrec.Name = "txtcodrec"
        Me.txtcodrec.Size = New System.Drawing.Size(100, 22)
        Me.txtcodrec.TabIndex = 25
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(191, 88)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(72, 16)
        Me.Label62.TabIndex = 24
        Me.Label62.Text = "COD_REC:"
        '
        'txtcsticms
        '
        Me.txtcsticms.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcsticms.Location = New System.Drawing.Point(85, 85)
        Me.txtcsticms.MaxLength = 4
        Me.txtcsticms.Name = "txtcsticms"
        Me.txtcsticms.Size = New System.Drawing.Size(100, 22)
        Me.txtcsticms.TabIndex = 21
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(10, 88)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(77, 16)
        Me.Label61.TabIndex = 20
        Me.Label61.Text = "CST_ICMS:"
        '
        'frameobs
        '
        Me.frameobs.Controls.Add(Me.Label63)
        Me.frameobs.Controls.Add(Me.txtchave)
        Me.frameobs.Controls.Add(Me.Label70)
        Me.frameobs.Controls.Add(Me.txtobs)
        Me.frameobs.Controls.Add(Me.txtcodmunicipio2)
        Me.frameobs.Location = New System.Drawing.Point(4, 22)
        Me.frameobs.Name = "frameobs"
        Me.frameobs.Padding = New System.Windows.Forms.Padding(3)
        Me.frameobs.Size = New System.Drawing.Size(807, 206)
        Me.frameobs.TabIndex = 3
        Me.frameobs.Text = "Observações"
        Me.frameobs.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(6, 174)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(133, 13)
        Me.Label63.TabIndex = 37
        Me.Label63.Text = "Último Lote Enviado RPS :"
        '
        'txtchave
        '
        Me.txtchave.Location = New System.Drawing.Point(174, 139)
        Me.txtchave.MaxLength = 128
        Me.txtchave.Name = "txtchave"
        Me.txtchave.Size = New System.Drawing.Size(613, 20)
        Me.txtchave.TabIndex = 25
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(5, 142)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(105, 13)
        Me.Label70.TabIndex = 24
        Me.Label70.Text = "Licença ""FlexDocs"":"
        '
        'txtobs
        '
        Me.txtobs.Font = New System.Drawing.Font("Segoe Print", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobs.Location = New System.Drawing.Point(6, 8)
        Me.txtobs.Multiline = True
        Me.txtobs.Name = "txtobs"
        Me.txtobs.Size = New System.Drawing.Size(661, 125)
        Me.txtobs.TabIndex = 23
        '
        'txtcodmunicipio2
        '
        Me.txtcodmunicipio2.Location = New System.Drawing.Point(223, 171)
        Me.txtcodmunicipio2.MaxLength = 6
        Me.txtcodmunicipio2.Name = "txtcodmunicipio2"
        Me.txtcodmunicipio2.Size = New System.Drawing.Size(106, 20)
        Me.txtcodmunicipio2.TabIndex = 36
        Me.txtcodmunicipio2.Text = "0"
        Me.txtcodmunicipio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MelnoRo1
        '
        Me.MelnoRo1.Location = New System.Drawing.Point(441, 62)
        Me.MelnoRo1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MelnoRo1.Name = "MelnoRo1"
        Me.MelnoRo1.Size = New System.Drawing.Size(329, 209)
        Me.MelnoRo1.TabIndex = 114
        Me.MelnoRo1.Visible = False
        '
        'Framedadosempresa
        '
        Me.Framedadosempresa.Controls.Add(Me.lblcnpj)
        Me.Framedadosempresa.Controls.Add(Me.Label2)
        Me.Framedadosempresa.Controls.Add(Me.Panel2)
        Me.Framedadosempresa.Controls.Add(Me.txtim)
        Me.Framedadosempresa.Controls.Add(Me.txtie)
        Me.Framedadosempresa.Controls.Add(Me.txtresponsavel)
        Me.Framedadosempresa.Controls.Add(Me.txtcodexterno)
        Me.Framedadosempresa.Controls.Add(Me.Label11)
        Me.Framedadosempresa.Controls.Add(Me.Label10)
        Me.Framedadosempresa.Controls.Add(Me.Label9)
        Me.Framedadosempresa.Controls.Add(Me.Label8)
        Me.Framedadosempresa.Controls.Add(Me.lbldatacadastro)
        Me.Framedadosempresa.Controls.Add(Me.Label6)
        Me.Framedadosempresa.Controls.Add(Me.txtfantasia)
        Me.Framedadosempresa.Controls.Add(Me.Label4)
        Me.Framedadosempresa.Controls.Add(Me.txtrazaosocial)
        Me.Framedadosempresa.Controls.Add(Me.opttipopessoa1)
        Me.Framedadosempresa.Controls.Add(Me.opttipopessoa0)
        Me.Framedadosempresa.Controls.Add(Me.Label3)
        Me.Framedadosempresa.Controls.Add(Me.lblcodigo)
        Me.Framedadosempresa.Controls.Add(Me.Label1)
        Me.Framedadosempresa.Controls.Add(Me.combocnpj)
        Me.Framedadosempresa.Controls.Add(Me.txtcnpj)
        Me.Framedadosempresa.Controls.Add(Me.txtcpfcontador)
        Me.Framedadosempresa.Location = New System.Drawing.Point(9, 86)
        Me.Framedadosempresa.Margin = New System.Windows.Forms.Padding(2)
        Me.Framedadosempresa.Name = "Framedadosempresa"
        Me.Framedadosempresa.Size = New System.Drawing.Size(776, 136)
        Me.Framedadosempresa.TabIndex = 115
        '
        'lblcnpj
        '
        Me.lblcnpj.ForeColor = System.Drawing.Color.Navy
        Me.lblcnpj.Location = New System.Drawing.Point(431, 64)
        Me.lblcnpj.Name = "lblcnpj"
        Me.lblcnpj.Size = New System.Drawing.Size(50, 21)
        Me.lblcnpj.TabIndex = 67
        Me.lblcnpj.Text = "CNPJ:"
        Me.lblcnpj.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.optativo1)
        Me.Panel2.Controls.Add(Me.optativo0)
        Me.Panel2.Location = New System.Drawing.Point(551, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(183, 32)
        Me.Panel2.TabIndex = 42
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(3, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 16)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "Status"
        '
        'optativo1
        '
        Me.optativo1.AutoSize = True
        Me.optativo1.ForeColor = System.Drawing.Color.Firebrick
        Me.optativo1.Location = New System.Drawing.Point(116, 5)
        Me.optativo1.Name = "optativo1"
        Me.optativo1.Size = New System.Drawing.Size(57, 17)
        Me.optativo1.TabIndex = 23
        Me.optativo1.Text = "&Inativo"
        Me.optativo1.UseVisualStyleBackColor = True
        '
        'optativo0
        '
        Me.optativo0.AutoSize = True
        Me.optativo0.Checked = True
        Me.optativo0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optativo0.Location = New System.Drawing.Point(61, 5)
        Me.optativo0.Name = "optativo0"
        Me.optativo0.Size = New System.Drawing.Size(49, 17)
        Me.optativo0.TabIndex = 22
        Me.optativo0.TabStop = True
        Me.optativo0.Text = "&Ativo"
        Me.optativo0.UseVisualStyleBackColor = True
        '
        'txtim
        '
        Me.txtim.Location = New System.Drawing.Point(487, 90)
        Me.txtim.MaxLength = 30
        Me.txtim.Name = "txtim"
        Me.txtim.Size = New System.Drawing.Size(266, 20)
        Me.txtim.TabIndex = 23
        '
        'txtie
        '
        Me.txtie.Location = New System.Drawing.Point(87, 90)
        Me.txtie.MaxLength = 30
        Me.txtie.Name = "txtie"
        Me.txtie.Size = New System.Drawing.Size(281, 20)
        Me.txtie.TabIndex = 22
        '
        'txtresponsavel
        '
        Me.txtresponsavel.Location = New System.Drawing.Point(87, 116)
        Me.txtresponsavel.MaxLength = 200
        Me.txtresponsavel.Name = "txtresponsavel"
        Me.txtresponsavel.Size = New System.Drawing.Size(125, 20)
        Me.txtresponsavel.TabIndex = 17
        '
        'txtcodexterno
        '
        Me.txtcodexterno.Location = New System.Drawing.Point(487, 114)
        Me.txtcodexterno.MaxLength = 20
        Me.txtcodexterno.Name = "txtcodexterno"
        Me.txtcodexterno.Size = New System.Drawing.Size(266, 20)
        Me.txtcodexterno.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(377, 118)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Código Externo:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Responsável:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(377, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Insc.Municipal:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Insc. Estadual:"
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.AutoSize = True
        Me.lbldatacadastro.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastro.Location = New System.Drawing.Point(238, 10)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(65, 13)
        Me.lbldatacadastro.TabIndex = 9
        Me.lbldatacadastro.Text = "00/00/0000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(139, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Data de Cadastro:"
        '
        'txtfantasia
        '
        Me.txtfantasia.Location = New System.Drawing.Point(87, 64)
        Me.txtfantasia.MaxLength = 100
        Me.txtfantasia.Name = "txtfantasia"
        Me.txtfantasia.Size = New System.Drawing.Size(339, 20)
        Me.txtfantasia.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Fantasia:"
        '
        'txtrazaosocial
        '
        Me.txtrazaosocial.Location = New System.Drawing.Point(87, 38)
        Me.txtrazaosocial.MaxLength = 200
        Me.txtrazaosocial.Name = "txtrazaosocial"
        Me.txtrazaosocial.Size = New System.Drawing.Size(665, 20)
        Me.txtrazaosocial.TabIndex = 0
        '
        'opttipopessoa1
        '
        Me.opttipopessoa1.AutoSize = True
        Me.opttipopessoa1.Location = New System.Drawing.Point(437, 10)
        Me.opttipopessoa1.Name = "opttipopessoa1"
        Me.opttipopessoa1.Size = New System.Drawing.Size(92, 17)
        Me.opttipopessoa1.TabIndex = 4
        Me.opttipopessoa1.Text = "Pessoa &Física"
        Me.opttipopessoa1.UseVisualStyleBackColor = True
        '
        'opttipopessoa0
        '
        Me.opttipopessoa0.AutoSize = True
        Me.opttipopessoa0.Checked = True
        Me.opttipopessoa0.Location = New System.Drawing.Point(321, 10)
        Me.opttipopessoa0.Name = "opttipopessoa0"
        Me.opttipopessoa0.Size = New System.Drawing.Size(101, 17)
        Me.opttipopessoa0.TabIndex = 3
        Me.opttipopessoa0.TabStop = True
        Me.opttipopessoa0.Text = "Pessoa &Jurídica"
        Me.opttipopessoa0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Razão Social:"
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.ForeColor = System.Drawing.Color.Green
        Me.lblcodigo.Location = New System.Drawing.Point(50, 10)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(78, 13)
        Me.lblcodigo.TabIndex = 1
        Me.lblcodigo.Text = "Novo Cadastro"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'combocnpj
        '
        Me.combocnpj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combocnpj.FormattingEnabled = True
        Me.combocnpj.Location = New System.Drawing.Point(487, 64)
        Me.combocnpj.Name = "combocnpj"
        Me.combocnpj.Size = New System.Drawing.Size(266, 21)
        Me.combocnpj.Sorted = True
        Me.combocnpj.TabIndex = 40
        '
        'txtcnpj
        '
        Me.txtcnpj.ForeColor = System.Drawing.Color.Navy
        Me.txtcnpj.Location = New System.Drawing.Point(487, 64)
        Me.txtcnpj.Mask = "000,000,000/0000-00"
        Me.txtcnpj.Name = "txtcnpj"
        Me.txtcnpj.Size = New System.Drawing.Size(266, 20)
        Me.txtcnpj.TabIndex = 41
        Me.txtcnpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtcnpj.Visible = False
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FrmCadEmpresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 456)
        Me.Controls.Add(Me.frameprincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmCadEmpresas"
        Me.Text = "Cadastro de Empresas"
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.framedados.ResumeLayout(False)
        Me.tabdados.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.framecontato.ResumeLayout(False)
        Me.framecontato.PerformLayout()
        Me.framereferencias.ResumeLayout(False)
        Me.framereferencias.PerformLayout()
        Me.framefinanceiro.ResumeLayout(False)
        Me.framefinanceiro.PerformLayout()
        Me.framecontabilidade.ResumeLayout(False)
        Me.framecontabilidade.PerformLayout()
        Me.frameinfoadicional.ResumeLayout(False)
        Me.frameinfoadicional.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frameobs.ResumeLayout(False)
        Me.frameobs.PerformLayout()
        Me.Framedadosempresa.ResumeLayout(False)
        Me.Framedadosempresa.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
