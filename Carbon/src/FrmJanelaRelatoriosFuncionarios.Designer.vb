Partial Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form

    'OBSERVAÇĂO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Năo o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJanelaRelatoriosFuncionarios))
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabERelatorios = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.frameanalisahe = New System.Windows.Forms.Panel()
        Me.chkdescontahorasfaltas = New System.Windows.Forms.CheckBox()
        Me.chkextracontratual = New System.Windows.Forms.CheckBox()
        Me.chkocultadiassemevento = New System.Windows.Forms.CheckBox()
        Me.chkexibesomentehe = New System.Windows.Forms.CheckBox()
        Me.chkresumosomahoras2 = New System.Windows.Forms.CheckBox()
        Me.chkexibech2 = New System.Windows.Forms.CheckBox()
        Me.lblxatual = New System.Windows.Forms.Label()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.CmdEnviaImpressao = New System.Windows.Forms.Button()
        Me.Cmdabrecadastro = New System.Windows.Forms.Button()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.cmdsair = New System.Windows.Forms.Button()
        Me.cmdvisuallizatela = New System.Windows.Forms.Button()
        Me.cmdgeraimprime = New System.Windows.Forms.Button()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.frameperiodo = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.combodia1 = New System.Windows.Forms.ComboBox()
        Me.comboano1 = New System.Windows.Forms.ComboBox()
        Me.combomes1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.combodia0 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboano0 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.combomes0 = New System.Windows.Forms.ComboBox()
        Me.FrameFuncionariosAtivos = New System.Windows.Forms.Panel()
        Me.ChkFiltrasetor = New System.Windows.Forms.CheckBox()
        Me.ComboSetorFiltragem = New System.Windows.Forms.ComboBox()
        Me.lblinfolocalizar = New System.Windows.Forms.Label()
        Me.lblnumfuncionarios = New System.Windows.Forms.Label()
        Me.listafuncionarios = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnunome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkselecionatodos = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboempresas = New System.Windows.Forms.ComboBox()
        Me.lblinfoativos = New System.Windows.Forms.Label()
        Me.listafuncionariosfiltrada = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CarbonFind1 = New CarbonFind.CarbonFind()
        Me.frameopcoes01 = New System.Windows.Forms.Panel()
        Me.ChkSinalizarAtraso = New System.Windows.Forms.CheckBox()
        Me.Chkmodoresumidobanco = New System.Windows.Forms.CheckBox()
        Me.ComboTamanhofonte = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ChkAdicionalNoturno = New System.Windows.Forms.CheckBox()
        Me.chkdescontafalta = New System.Windows.Forms.CheckBox()
        Me.chkresumosomahoras = New System.Windows.Forms.CheckBox()
        Me.lbltempotolerancia = New System.Windows.Forms.Label()
        Me.chktolerancia = New System.Windows.Forms.CheckBox()
        Me.Chkbancodehoras = New System.Windows.Forms.CheckBox()
        Me.chkapresentacao = New System.Windows.Forms.CheckBox()
        Me.chksomadiaria = New System.Windows.Forms.CheckBox()
        Me.chkexibech = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChkcontroleHEeDevedora = New System.Windows.Forms.CheckBox()
        Me.lblpercentualextra50 = New System.Windows.Forms.Label()
        Me.ChkfolgasXferiados = New System.Windows.Forms.CheckBox()
        Me.lblpercentualextra100 = New System.Windows.Forms.Label()
        Me.chkdiferenciahe = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Cmdatualizarinformacoes = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Picfotoempresa = New System.Windows.Forms.PictureBox()
        Me.CmdAjustaPonto = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboEmpresas2 = New System.Windows.Forms.ComboBox()
        Me.frameperidogeral = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.combodia3 = New System.Windows.Forms.ComboBox()
        Me.comboano3 = New System.Windows.Forms.ComboBox()
        Me.combomes3 = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.combodia2 = New System.Windows.Forms.ComboBox()
        Me.comboano2 = New System.Windows.Forms.ComboBox()
        Me.combomes2 = New System.Windows.Forms.ComboBox()
        Me.lbldescricaorelatoriogeral = New System.Windows.Forms.Label()
        Me.cmdimprimerelatoriogeral = New System.Windows.Forms.Button()
        Me.ListaFuncionariosgeral = New System.Windows.Forms.ListView()
        Me.mnudatamodificada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnudata = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnudiasemana = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnucodigofuncionario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnunomefuncionario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuentrada01 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusaida01 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusentrada02 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusaida02 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuentrada03 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusaida03 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusomadia = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Colcodempresaf = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColCH = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.framerelatorioferiaspoeriodo = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Comboempresas3 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Chkdesconsidera = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Combodia5 = New System.Windows.Forms.ComboBox()
        Me.comboano5 = New System.Windows.Forms.ComboBox()
        Me.combomes5 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Combodia4 = New System.Windows.Forms.ComboBox()
        Me.comboano4 = New System.Windows.Forms.ComboBox()
        Me.combomes4 = New System.Windows.Forms.ComboBox()
        Me.cmdabreferias = New System.Windows.Forms.Button()
        Me.cmdvoltarelatorioferias = New System.Windows.Forms.Button()
        Me.cmdimprimerelatorioferias = New System.Windows.Forms.Button()
        Me.listaferias = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CmdAnalisaDadosPontoManual = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Combodia7 = New System.Windows.Forms.ComboBox()
        Me.Comboano7 = New System.Windows.Forms.ComboBox()
        Me.Combomes7 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Combodia6 = New System.Windows.Forms.ComboBox()
        Me.ComboAno6 = New System.Windows.Forms.ComboBox()
        Me.ComboMes6 = New System.Windows.Forms.ComboBox()
        Me.listainseridos = New System.Windows.Forms.ListView()
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Optopcaorelatoriodados5 = New System.Windows.Forms.RadioButton()
        Me.Optopcaorelatoriodados3 = New System.Windows.Forms.RadioButton()
        Me.Optopcaorelatoriodados4 = New System.Windows.Forms.RadioButton()
        Me.Optopcaorelatoriodados2 = New System.Windows.Forms.RadioButton()
        Me.Optopcaorelatoriodados1 = New System.Windows.Forms.RadioButton()
        Me.Optopcaorelatoriodados0 = New System.Windows.Forms.RadioButton()
        Me.CarbonFind2 = New CarbonFind.CarbonFind()
        Me.FrameOpcoesrelatorio = New System.Windows.Forms.Panel()
        Me.ChkHorarioResumido = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Combomesano = New System.Windows.Forms.Panel()
        Me.ComboAno = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Combomes = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Chkincluiturnoscargahoraria = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.opcaoordena2 = New System.Windows.Forms.RadioButton()
        Me.opcaoordena1 = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.opcaoordena0 = New System.Windows.Forms.RadioButton()
        Me.Frameopcoesdorelatorio = New System.Windows.Forms.Panel()
        Me.chkopcaodados13 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados2 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados10 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados3 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados11 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados1 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados4 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados7 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados8 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados9 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados5 = New System.Windows.Forms.CheckBox()
        Me.chkopcaodados6 = New System.Windows.Forms.CheckBox()
        Me.Cmdopcoes = New System.Windows.Forms.Button()
        Me.Frameescolhesetor = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Combosetor = New System.Windows.Forms.ComboBox()
        Me.chkopcaodados0 = New System.Windows.Forms.CheckBox()
        Me.chkincluifotos = New System.Windows.Forms.CheckBox()
        Me.Cmdrelatoriodedados = New System.Windows.Forms.Button()
        Me.Frameindivisual = New System.Windows.Forms.Panel()
        Me.Lblnomefuncionario = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdbuscar = New System.Windows.Forms.Button()
        Me.Txtcodfuncionario = New System.Windows.Forms.TextBox()
        Me.comboempresas5 = New System.Windows.Forms.ComboBox()
        Me.Frameempresa = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkopcaodados12 = New System.Windows.Forms.CheckBox()
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabERelatorios.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.frameprincipal.SuspendLayout()
        Me.frameanalisahe.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameperiodo.SuspendLayout()
        Me.FrameFuncionariosAtivos.SuspendLayout()
        Me.frameopcoes01.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.Picfotoempresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameperidogeral.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.framerelatorioferiaspoeriodo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.FrameOpcoesrelatorio.SuspendLayout()
        Me.Combomesano.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Frameopcoesdorelatorio.SuspendLayout()
        Me.Frameescolhesetor.SuspendLayout()
        Me.Frameindivisual.SuspendLayout()
        Me.Frameempresa.SuspendLayout()
        Me.SuspendLayout()
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'TabERelatorios
        '
        Me.TabERelatorios.Controls.Add(Me.TabPage5)
        Me.TabERelatorios.Controls.Add(Me.TabPage6)
        Me.TabERelatorios.Controls.Add(Me.TabPage7)
        Me.TabERelatorios.Controls.Add(Me.TabPage2)
        Me.TabERelatorios.Controls.Add(Me.TabPage1)
        Me.TabERelatorios.Location = New System.Drawing.Point(8, 8)
        Me.TabERelatorios.Name = "TabERelatorios"
        Me.TabERelatorios.SelectedIndex = 0
        Me.TabERelatorios.Size = New System.Drawing.Size(898, 536)
        Me.TabERelatorios.TabIndex = 3
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.frameprincipal)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(890, 510)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Relatório Espelho de Ponto Eletrônico"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'frameprincipal
        '
        Me.frameprincipal.AutoScroll = True
        Me.frameprincipal.BackColor = System.Drawing.Color.Transparent
        Me.frameprincipal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameprincipal.Controls.Add(Me.frameanalisahe)
        Me.frameprincipal.Controls.Add(Me.lblxatual)
        Me.frameprincipal.Controls.Add(Me.framecomandos)
        Me.frameprincipal.Controls.Add(Me.lbltipo)
        Me.frameprincipal.Controls.Add(Me.frameperiodo)
        Me.frameprincipal.Controls.Add(Me.FrameFuncionariosAtivos)
        Me.frameprincipal.Controls.Add(Me.CarbonFind1)
        Me.frameprincipal.Controls.Add(Me.frameopcoes01)
        Me.frameprincipal.Location = New System.Drawing.Point(8, 9)
        Me.frameprincipal.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(874, 492)
        Me.frameprincipal.TabIndex = 1
        Me.frameprincipal.Visible = False
        '
        'frameanalisahe
        '
        Me.frameanalisahe.BackgroundImage = CType(resources.GetObject("frameanalisahe.BackgroundImage"), System.Drawing.Image)
        Me.frameanalisahe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameanalisahe.Controls.Add(Me.chkdescontahorasfaltas)
        Me.frameanalisahe.Controls.Add(Me.chkextracontratual)
        Me.frameanalisahe.Controls.Add(Me.chkocultadiassemevento)
        Me.frameanalisahe.Controls.Add(Me.chkexibesomentehe)
        Me.frameanalisahe.Controls.Add(Me.chkresumosomahoras2)
        Me.frameanalisahe.Controls.Add(Me.chkexibech2)
        Me.frameanalisahe.Location = New System.Drawing.Point(481, 4)
        Me.frameanalisahe.Name = "frameanalisahe"
        Me.frameanalisahe.Size = New System.Drawing.Size(323, 161)
        Me.frameanalisahe.TabIndex = 4
        Me.frameanalisahe.Visible = False
        '
        'chkdescontahorasfaltas
        '
        Me.chkdescontahorasfaltas.AutoSize = True
        Me.chkdescontahorasfaltas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkdescontahorasfaltas.Location = New System.Drawing.Point(122, 133)
        Me.chkdescontahorasfaltas.Name = "chkdescontahorasfaltas"
        Me.chkdescontahorasfaltas.Size = New System.Drawing.Size(186, 17)
        Me.chkdescontahorasfaltas.TabIndex = 53
        Me.chkdescontahorasfaltas.Text = "Descontar Horas de dias em Falta"
        Me.chkdescontahorasfaltas.UseVisualStyleBackColor = True
        '
        'chkextracontratual
        '
        Me.chkextracontratual.AutoSize = True
        Me.chkextracontratual.ForeColor = System.Drawing.Color.Navy
        Me.chkextracontratual.Location = New System.Drawing.Point(122, 57)
        Me.chkextracontratual.Name = "chkextracontratual"
        Me.chkextracontratual.Size = New System.Drawing.Size(182, 17)
        Me.chkextracontratual.TabIndex = 52
        Me.chkextracontratual.Text = "Analisar Horas Extras Contratuais"
        Me.chkextracontratual.UseVisualStyleBackColor = True
        Me.chkextracontratual.Visible = False
        '
        'chkocultadiassemevento
        '
        Me.chkocultadiassemevento.AutoSize = True
        Me.chkocultadiassemevento.Checked = True
        Me.chkocultadiassemevento.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkocultadiassemevento.Location = New System.Drawing.Point(122, 110)
        Me.chkocultadiassemevento.Name = "chkocultadiassemevento"
        Me.chkocultadiassemevento.Size = New System.Drawing.Size(145, 17)
        Me.chkocultadiassemevento.TabIndex = 51
        Me.chkocultadiassemevento.Text = "Ocultar Dias Sem Evento"
        Me.chkocultadiassemevento.UseVisualStyleBackColor = True
        '
        'chkexibesomentehe
        '
        Me.chkexibesomentehe.AutoSize = True
        Me.chkexibesomentehe.Enabled = False
        Me.chkexibesomentehe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkexibesomentehe.Location = New System.Drawing.Point(122, 33)
        Me.chkexibesomentehe.Name = "chkexibesomentehe"
        Me.chkexibesomentehe.Size = New System.Drawing.Size(146, 17)
        Me.chkexibesomentehe.TabIndex = 50
        Me.chkexibesomentehe.Text = "Ocultar Horas Devedoras"
        Me.chkexibesomentehe.UseVisualStyleBackColor = True
        '
        'chkresumosomahoras2
        '
        Me.chkresumosomahoras2.AutoSize = True
        Me.chkresumosomahoras2.Checked = True
        Me.chkresumosomahoras2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkresumosomahoras2.Location = New System.Drawing.Point(122, 8)
        Me.chkresumosomahoras2.Name = "chkresumosomahoras2"
        Me.chkresumosomahoras2.Size = New System.Drawing.Size(184, 17)
        Me.chkresumosomahoras2.TabIndex = 49
        Me.chkresumosomahoras2.Text = "Exibir Resumo de Soma de Horas"
        Me.chkresumosomahoras2.UseVisualStyleBackColor = True
        '
        'chkexibech2
        '
        Me.chkexibech2.AutoSize = True
        Me.chkexibech2.Checked = True
        Me.chkexibech2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkexibech2.Location = New System.Drawing.Point(122, 85)
        Me.chkexibech2.Name = "chkexibech2"
        Me.chkexibech2.Size = New System.Drawing.Size(180, 17)
        Me.chkexibech2.TabIndex = 47
        Me.chkexibech2.Text = "Exibir Código Horário (CH) do dia"
        Me.chkexibech2.UseVisualStyleBackColor = True
        '
        'lblxatual
        '
        Me.lblxatual.AutoSize = True
        Me.lblxatual.Location = New System.Drawing.Point(136, 0)
        Me.lblxatual.Name = "lblxatual"
        Me.lblxatual.Size = New System.Drawing.Size(13, 13)
        Me.lblxatual.TabIndex = 43
        Me.lblxatual.Text = "1"
        Me.lblxatual.Visible = False
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.CmdEnviaImpressao)
        Me.framecomandos.Controls.Add(Me.Cmdabrecadastro)
        Me.framecomandos.Controls.Add(Me.picfoto)
        Me.framecomandos.Controls.Add(Me.cmdsair)
        Me.framecomandos.Controls.Add(Me.cmdvisuallizatela)
        Me.framecomandos.Controls.Add(Me.cmdgeraimprime)
        Me.framecomandos.Location = New System.Drawing.Point(417, 297)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(396, 188)
        Me.framecomandos.TabIndex = 42
        '
        'CmdEnviaImpressao
        '
        Me.CmdEnviaImpressao.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CmdEnviaImpressao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnviaImpressao.Image = CType(resources.GetObject("CmdEnviaImpressao.Image"), System.Drawing.Image)
        Me.CmdEnviaImpressao.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdEnviaImpressao.Location = New System.Drawing.Point(208, 94)
        Me.CmdEnviaImpressao.Name = "CmdEnviaImpressao"
        Me.CmdEnviaImpressao.Size = New System.Drawing.Size(179, 40)
        Me.CmdEnviaImpressao.TabIndex = 45
        Me.CmdEnviaImpressao.Text = "&Enviar diretamente para Impressora Padrão"
        Me.CmdEnviaImpressao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdEnviaImpressao.UseVisualStyleBackColor = False
        '
        'Cmdabrecadastro
        '
        Me.Cmdabrecadastro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdabrecadastro.Image = CType(resources.GetObject("Cmdabrecadastro.Image"), System.Drawing.Image)
        Me.Cmdabrecadastro.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdabrecadastro.Location = New System.Drawing.Point(17, 114)
        Me.Cmdabrecadastro.Name = "Cmdabrecadastro"
        Me.Cmdabrecadastro.Size = New System.Drawing.Size(99, 24)
        Me.Cmdabrecadastro.TabIndex = 42
        Me.Cmdabrecadastro.Text = "&Abrir Cadastro"
        Me.Cmdabrecadastro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdabrecadastro.UseVisualStyleBackColor = False
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(17, 23)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(99, 89)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 39
        Me.picfoto.TabStop = False
        '
        'cmdsair
        '
        Me.cmdsair.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdsair.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdsair.Image = CType(resources.GetObject("cmdsair.Image"), System.Drawing.Image)
        Me.cmdsair.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsair.Location = New System.Drawing.Point(207, 140)
        Me.cmdsair.Name = "cmdsair"
        Me.cmdsair.Size = New System.Drawing.Size(179, 40)
        Me.cmdsair.TabIndex = 38
        Me.cmdsair.Text = "&Sair"
        Me.cmdsair.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsair.UseVisualStyleBackColor = False
        '
        'cmdvisuallizatela
        '
        Me.cmdvisuallizatela.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdvisuallizatela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvisuallizatela.Image = CType(resources.GetObject("cmdvisuallizatela.Image"), System.Drawing.Image)
        Me.cmdvisuallizatela.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdvisuallizatela.Location = New System.Drawing.Point(208, 6)
        Me.cmdvisuallizatela.Name = "cmdvisuallizatela"
        Me.cmdvisuallizatela.Size = New System.Drawing.Size(179, 40)
        Me.cmdvisuallizatela.TabIndex = 36
        Me.cmdvisuallizatela.Text = "&Visualizar no Navegador"
        Me.cmdvisuallizatela.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvisuallizatela.UseVisualStyleBackColor = False
        '
        'cmdgeraimprime
        '
        Me.cmdgeraimprime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdgeraimprime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdgeraimprime.Image = CType(resources.GetObject("cmdgeraimprime.Image"), System.Drawing.Image)
        Me.cmdgeraimprime.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdgeraimprime.Location = New System.Drawing.Point(208, 49)
        Me.cmdgeraimprime.Name = "cmdgeraimprime"
        Me.cmdgeraimprime.Size = New System.Drawing.Size(179, 40)
        Me.cmdgeraimprime.TabIndex = 37
        Me.cmdgeraimprime.Text = "&Gerar em PDF"
        Me.cmdgeraimprime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdgeraimprime.UseVisualStyleBackColor = False
        '
        'lbltipo
        '
        Me.lbltipo.AutoSize = True
        Me.lbltipo.Location = New System.Drawing.Point(106, 0)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(13, 13)
        Me.lbltipo.TabIndex = 41
        Me.lbltipo.Text = "0"
        Me.lbltipo.Visible = False
        '
        'frameperiodo
        '
        Me.frameperiodo.BackColor = System.Drawing.Color.Transparent
        Me.frameperiodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameperiodo.Controls.Add(Me.Label8)
        Me.frameperiodo.Controls.Add(Me.Label7)
        Me.frameperiodo.Controls.Add(Me.combodia1)
        Me.frameperiodo.Controls.Add(Me.comboano1)
        Me.frameperiodo.Controls.Add(Me.combomes1)
        Me.frameperiodo.Controls.Add(Me.Label6)
        Me.frameperiodo.Controls.Add(Me.Label5)
        Me.frameperiodo.Controls.Add(Me.combodia0)
        Me.frameperiodo.Controls.Add(Me.Label4)
        Me.frameperiodo.Controls.Add(Me.comboano0)
        Me.frameperiodo.Controls.Add(Me.Label3)
        Me.frameperiodo.Controls.Add(Me.combomes0)
        Me.frameperiodo.Location = New System.Drawing.Point(420, 191)
        Me.frameperiodo.Name = "frameperiodo"
        Me.frameperiodo.Size = New System.Drawing.Size(432, 100)
        Me.frameperiodo.TabIndex = 40
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-1, -1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Selecione o Período"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Data Final:"
        '
        'combodia1
        '
        Me.combodia1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia1.FormattingEnabled = True
        Me.combodia1.Location = New System.Drawing.Point(81, 67)
        Me.combodia1.Name = "combodia1"
        Me.combodia1.Size = New System.Drawing.Size(64, 21)
        Me.combodia1.TabIndex = 3
        '
        'comboano1
        '
        Me.comboano1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano1.FormattingEnabled = True
        Me.comboano1.Location = New System.Drawing.Point(294, 67)
        Me.comboano1.Name = "comboano1"
        Me.comboano1.Size = New System.Drawing.Size(93, 21)
        Me.comboano1.TabIndex = 5
        '
        'combomes1
        '
        Me.combomes1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes1.FormattingEnabled = True
        Me.combomes1.Location = New System.Drawing.Point(151, 67)
        Me.combomes1.Name = "combomes1"
        Me.combomes1.Size = New System.Drawing.Size(137, 21)
        Me.combomes1.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Data Início:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(90, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Dia"
        '
        'combodia0
        '
        Me.combodia0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia0.FormattingEnabled = True
        Me.combodia0.Location = New System.Drawing.Point(81, 35)
        Me.combodia0.Name = "combodia0"
        Me.combodia0.Size = New System.Drawing.Size(64, 21)
        Me.combodia0.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(296, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Ano"
        '
        'comboano0
        '
        Me.comboano0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano0.FormattingEnabled = True
        Me.comboano0.Location = New System.Drawing.Point(294, 35)
        Me.comboano0.Name = "comboano0"
        Me.comboano0.Size = New System.Drawing.Size(93, 21)
        Me.comboano0.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(187, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Mês"
        '
        'combomes0
        '
        Me.combomes0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes0.FormattingEnabled = True
        Me.combomes0.Location = New System.Drawing.Point(151, 35)
        Me.combomes0.Name = "combomes0"
        Me.combomes0.Size = New System.Drawing.Size(137, 21)
        Me.combomes0.TabIndex = 1
        '
        'FrameFuncionariosAtivos
        '
        Me.FrameFuncionariosAtivos.BackColor = System.Drawing.Color.Transparent
        Me.FrameFuncionariosAtivos.Controls.Add(Me.ChkFiltrasetor)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.ComboSetorFiltragem)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.lblinfolocalizar)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.lblnumfuncionarios)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.listafuncionarios)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.chkselecionatodos)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.Label1)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.comboempresas)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.lblinfoativos)
        Me.FrameFuncionariosAtivos.Controls.Add(Me.listafuncionariosfiltrada)
        Me.FrameFuncionariosAtivos.Location = New System.Drawing.Point(5, 8)
        Me.FrameFuncionariosAtivos.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.FrameFuncionariosAtivos.Name = "FrameFuncionariosAtivos"
        Me.FrameFuncionariosAtivos.Size = New System.Drawing.Size(404, 477)
        Me.FrameFuncionariosAtivos.TabIndex = 0
        '
        'ChkFiltrasetor
        '
        Me.ChkFiltrasetor.AutoSize = True
        Me.ChkFiltrasetor.Location = New System.Drawing.Point(14, 442)
        Me.ChkFiltrasetor.Name = "ChkFiltrasetor"
        Me.ChkFiltrasetor.Size = New System.Drawing.Size(97, 17)
        Me.ChkFiltrasetor.TabIndex = 62
        Me.ChkFiltrasetor.Text = "Filtrar por Setor"
        Me.ChkFiltrasetor.UseVisualStyleBackColor = True
        '
        'ComboSetorFiltragem
        '
        Me.ComboSetorFiltragem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetorFiltragem.Enabled = False
        Me.ComboSetorFiltragem.FormattingEnabled = True
        Me.ComboSetorFiltragem.Location = New System.Drawing.Point(141, 440)
        Me.ComboSetorFiltragem.Name = "ComboSetorFiltragem"
        Me.ComboSetorFiltragem.Size = New System.Drawing.Size(243, 21)
        Me.ComboSetorFiltragem.TabIndex = 61
        '
        'lblinfolocalizar
        '
        Me.lblinfolocalizar.AutoSize = True
        Me.lblinfolocalizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblinfolocalizar.ForeColor = System.Drawing.Color.Navy
        Me.lblinfolocalizar.Location = New System.Drawing.Point(273, 365)
        Me.lblinfolocalizar.Name = "lblinfolocalizar"
        Me.lblinfolocalizar.Size = New System.Drawing.Size(128, 13)
        Me.lblinfolocalizar.TabIndex = 44
        Me.lblinfolocalizar.Text = "F3 - Localizar Funcionário"
        '
        'lblnumfuncionarios
        '
        Me.lblnumfuncionarios.AutoSize = True
        Me.lblnumfuncionarios.BackColor = System.Drawing.Color.Transparent
        Me.lblnumfuncionarios.ForeColor = System.Drawing.Color.Navy
        Me.lblnumfuncionarios.Location = New System.Drawing.Point(131, 4)
        Me.lblnumfuncionarios.Name = "lblnumfuncionarios"
        Me.lblnumfuncionarios.Size = New System.Drawing.Size(19, 13)
        Me.lblnumfuncionarios.TabIndex = 43
        Me.lblnumfuncionarios.Text = "00"
        Me.lblnumfuncionarios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'listafuncionarios
        '
        Me.listafuncionarios.CheckBoxes = True
        Me.listafuncionarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.mnunome})
        Me.listafuncionarios.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listafuncionarios.FullRowSelect = True
        Me.listafuncionarios.GridLines = True
        Me.listafuncionarios.HideSelection = False
        Me.listafuncionarios.Location = New System.Drawing.Point(6, 21)
        Me.listafuncionarios.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listafuncionarios.Name = "listafuncionarios"
        Me.listafuncionarios.Size = New System.Drawing.Size(364, 339)
        Me.listafuncionarios.TabIndex = 41
        Me.listafuncionarios.UseCompatibleStateImageBehavior = False
        Me.listafuncionarios.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        Me.ColumnHeader1.Width = 74
        '
        'mnunome
        '
        Me.mnunome.Text = "Nome"
        Me.mnunome.Width = 257
        '
        'chkselecionatodos
        '
        Me.chkselecionatodos.AutoSize = True
        Me.chkselecionatodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselecionatodos.Location = New System.Drawing.Point(14, 369)
        Me.chkselecionatodos.Name = "chkselecionatodos"
        Me.chkselecionatodos.Size = New System.Drawing.Size(151, 24)
        Me.chkselecionatodos.TabIndex = 40
        Me.chkselecionatodos.Text = "Selecionar Todos"
        Me.chkselecionatodos.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 397)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Empresa:"
        '
        'comboempresas
        '
        Me.comboempresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresas.FormattingEnabled = True
        Me.comboempresas.Location = New System.Drawing.Point(14, 413)
        Me.comboempresas.Name = "comboempresas"
        Me.comboempresas.Size = New System.Drawing.Size(370, 21)
        Me.comboempresas.TabIndex = 38
        '
        'lblinfoativos
        '
        Me.lblinfoativos.AutoSize = True
        Me.lblinfoativos.BackColor = System.Drawing.Color.Transparent
        Me.lblinfoativos.ForeColor = System.Drawing.Color.Navy
        Me.lblinfoativos.Location = New System.Drawing.Point(156, 4)
        Me.lblinfoativos.Name = "lblinfoativos"
        Me.lblinfoativos.Size = New System.Drawing.Size(99, 13)
        Me.lblinfoativos.TabIndex = 37
        Me.lblinfoativos.Text = "Funcionários Ativos"
        '
        'listafuncionariosfiltrada
        '
        Me.listafuncionariosfiltrada.CheckBoxes = True
        Me.listafuncionariosfiltrada.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17})
        Me.listafuncionariosfiltrada.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listafuncionariosfiltrada.FullRowSelect = True
        Me.listafuncionariosfiltrada.GridLines = True
        Me.listafuncionariosfiltrada.HideSelection = False
        Me.listafuncionariosfiltrada.Location = New System.Drawing.Point(6, 35)
        Me.listafuncionariosfiltrada.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listafuncionariosfiltrada.Name = "listafuncionariosfiltrada"
        Me.listafuncionariosfiltrada.Size = New System.Drawing.Size(364, 325)
        Me.listafuncionariosfiltrada.TabIndex = 42
        Me.listafuncionariosfiltrada.UseCompatibleStateImageBehavior = False
        Me.listafuncionariosfiltrada.View = System.Windows.Forms.View.Details
        Me.listafuncionariosfiltrada.Visible = False
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Código"
        Me.ColumnHeader16.Width = 74
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Nome"
        Me.ColumnHeader17.Width = 284
        '
        'CarbonFind1
        '
        Me.CarbonFind1.Location = New System.Drawing.Point(-5, -5)
        Me.CarbonFind1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CarbonFind1.Name = "CarbonFind1"
        Me.CarbonFind1.Size = New System.Drawing.Size(532, 266)
        Me.CarbonFind1.TabIndex = 3
        Me.CarbonFind1.Visible = False
        '
        'frameopcoes01
        '
        Me.frameopcoes01.BackColor = System.Drawing.Color.Transparent
        Me.frameopcoes01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameopcoes01.Controls.Add(Me.ChkSinalizarAtraso)
        Me.frameopcoes01.Controls.Add(Me.Chkmodoresumidobanco)
        Me.frameopcoes01.Controls.Add(Me.ComboTamanhofonte)
        Me.frameopcoes01.Controls.Add(Me.Label17)
        Me.frameopcoes01.Controls.Add(Me.ChkAdicionalNoturno)
        Me.frameopcoes01.Controls.Add(Me.chkdescontafalta)
        Me.frameopcoes01.Controls.Add(Me.chkresumosomahoras)
        Me.frameopcoes01.Controls.Add(Me.lbltempotolerancia)
        Me.frameopcoes01.Controls.Add(Me.chktolerancia)
        Me.frameopcoes01.Controls.Add(Me.Chkbancodehoras)
        Me.frameopcoes01.Controls.Add(Me.chkapresentacao)
        Me.frameopcoes01.Controls.Add(Me.chksomadiaria)
        Me.frameopcoes01.Controls.Add(Me.chkexibech)
        Me.frameopcoes01.Controls.Add(Me.Label2)
        Me.frameopcoes01.Controls.Add(Me.Panel2)
        Me.frameopcoes01.Location = New System.Drawing.Point(420, 7)
        Me.frameopcoes01.Name = "frameopcoes01"
        Me.frameopcoes01.Size = New System.Drawing.Size(454, 180)
        Me.frameopcoes01.TabIndex = 37
        '
        'ChkSinalizarAtraso
        '
        Me.ChkSinalizarAtraso.AutoSize = True
        Me.ChkSinalizarAtraso.Checked = True
        Me.ChkSinalizarAtraso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSinalizarAtraso.Location = New System.Drawing.Point(8, 155)
        Me.ChkSinalizarAtraso.Name = "ChkSinalizarAtraso"
        Me.ChkSinalizarAtraso.Size = New System.Drawing.Size(199, 17)
        Me.ChkSinalizarAtraso.TabIndex = 60
        Me.ChkSinalizarAtraso.Text = "Sinalizar em vermelho dias em atraso"
        Me.ChkSinalizarAtraso.UseVisualStyleBackColor = True
        '
        'Chkmodoresumidobanco
        '
        Me.Chkmodoresumidobanco.AutoSize = True
        Me.Chkmodoresumidobanco.Enabled = False
        Me.Chkmodoresumidobanco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Chkmodoresumidobanco.Location = New System.Drawing.Point(363, 98)
        Me.Chkmodoresumidobanco.Name = "Chkmodoresumidobanco"
        Me.Chkmodoresumidobanco.Size = New System.Drawing.Size(64, 17)
        Me.Chkmodoresumidobanco.TabIndex = 59
        Me.Chkmodoresumidobanco.Text = "Resumir"
        Me.Chkmodoresumidobanco.UseVisualStyleBackColor = True
        '
        'ComboTamanhofonte
        '
        Me.ComboTamanhofonte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTamanhofonte.FormattingEnabled = True
        Me.ComboTamanhofonte.Items.AddRange(New Object() {"Pequena", "Média", "Grande", "Gigante"})
        Me.ComboTamanhofonte.Location = New System.Drawing.Point(375, 137)
        Me.ComboTamanhofonte.Name = "ComboTamanhofonte"
        Me.ComboTamanhofonte.Size = New System.Drawing.Size(75, 21)
        Me.ComboTamanhofonte.TabIndex = 58
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(214, 140)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(155, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Tamanho da Fonte no relatório:"
        '
        'ChkAdicionalNoturno
        '
        Me.ChkAdicionalNoturno.AutoSize = True
        Me.ChkAdicionalNoturno.Checked = True
        Me.ChkAdicionalNoturno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAdicionalNoturno.Location = New System.Drawing.Point(217, 119)
        Me.ChkAdicionalNoturno.Name = "ChkAdicionalNoturno"
        Me.ChkAdicionalNoturno.Size = New System.Drawing.Size(110, 17)
        Me.ChkAdicionalNoturno.TabIndex = 56
        Me.ChkAdicionalNoturno.Text = "Adicional Noturno"
        Me.ChkAdicionalNoturno.UseVisualStyleBackColor = True
        '
        'chkdescontafalta
        '
        Me.chkdescontafalta.AutoSize = True
        Me.chkdescontafalta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkdescontafalta.Location = New System.Drawing.Point(7, 133)
        Me.chkdescontafalta.Name = "chkdescontafalta"
        Me.chkdescontafalta.Size = New System.Drawing.Size(200, 17)
        Me.chkdescontafalta.TabIndex = 47
        Me.chkdescontafalta.Text = "Descontar FALTA em modo temporal"
        Me.chkdescontafalta.UseVisualStyleBackColor = True
        '
        'chkresumosomahoras
        '
        Me.chkresumosomahoras.AutoSize = True
        Me.chkresumosomahoras.Checked = True
        Me.chkresumosomahoras.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkresumosomahoras.Location = New System.Drawing.Point(8, 67)
        Me.chkresumosomahoras.Name = "chkresumosomahoras"
        Me.chkresumosomahoras.Size = New System.Drawing.Size(156, 17)
        Me.chkresumosomahoras.TabIndex = 46
        Me.chkresumosomahoras.Text = "Resumo de Soma de Horas"
        Me.chkresumosomahoras.UseVisualStyleBackColor = True
        '
        'lbltempotolerancia
        '
        Me.lbltempotolerancia.AutoSize = True
        Me.lbltempotolerancia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltempotolerancia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltempotolerancia.Location = New System.Drawing.Point(123, 109)
        Me.lbltempotolerancia.Name = "lbltempotolerancia"
        Me.lbltempotolerancia.Size = New System.Drawing.Size(21, 16)
        Me.lbltempotolerancia.TabIndex = 45
        Me.lbltempotolerancia.Text = "15"
        '
        'chktolerancia
        '
        Me.chktolerancia.AutoSize = True
        Me.chktolerancia.ForeColor = System.Drawing.Color.DarkMagenta
        Me.chktolerancia.Location = New System.Drawing.Point(7, 110)
        Me.chktolerancia.Name = "chktolerancia"
        Me.chktolerancia.Size = New System.Drawing.Size(182, 17)
        Me.chktolerancia.TabIndex = 43
        Me.chktolerancia.Text = "Tolerância Diária de        Minutos"
        Me.chktolerancia.UseVisualStyleBackColor = True
        '
        'Chkbancodehoras
        '
        Me.Chkbancodehoras.AutoSize = True
        Me.Chkbancodehoras.ForeColor = System.Drawing.Color.DarkGreen
        Me.Chkbancodehoras.Location = New System.Drawing.Point(217, 98)
        Me.Chkbancodehoras.Name = "Chkbancodehoras"
        Me.Chkbancodehoras.Size = New System.Drawing.Size(148, 17)
        Me.Chkbancodehoras.TabIndex = 42
        Me.Chkbancodehoras.Text = "Saldo do Banco de Horas"
        Me.Chkbancodehoras.UseVisualStyleBackColor = True
        '
        'chkapresentacao
        '
        Me.chkapresentacao.AutoSize = True
        Me.chkapresentacao.Checked = True
        Me.chkapresentacao.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkapresentacao.Location = New System.Drawing.Point(7, 89)
        Me.chkapresentacao.Name = "chkapresentacao"
        Me.chkapresentacao.Size = New System.Drawing.Size(175, 17)
        Me.chkapresentacao.TabIndex = 41
        Me.chkapresentacao.Text = "Apresentações de Justificativas"
        Me.chkapresentacao.UseVisualStyleBackColor = True
        '
        'chksomadiaria
        '
        Me.chksomadiaria.AutoSize = True
        Me.chksomadiaria.Checked = True
        Me.chksomadiaria.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chksomadiaria.Location = New System.Drawing.Point(8, 44)
        Me.chksomadiaria.Name = "chksomadiaria"
        Me.chksomadiaria.Size = New System.Drawing.Size(196, 17)
        Me.chksomadiaria.TabIndex = 40
        Me.chksomadiaria.Text = "Soma de Horas Trabalhadas Diárias"
        Me.chksomadiaria.UseVisualStyleBackColor = True
        '
        'chkexibech
        '
        Me.chkexibech.AutoSize = True
        Me.chkexibech.Checked = True
        Me.chkexibech.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkexibech.Location = New System.Drawing.Point(8, 20)
        Me.chkexibech.Name = "chkexibech"
        Me.chkexibech.Size = New System.Drawing.Size(148, 17)
        Me.chkexibech.TabIndex = 39
        Me.chkexibech.Text = "Exibir Código Horário (CH)"
        Me.chkexibech.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Opções do Relatório"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ChkcontroleHEeDevedora)
        Me.Panel2.Controls.Add(Me.lblpercentualextra50)
        Me.Panel2.Controls.Add(Me.ChkfolgasXferiados)
        Me.Panel2.Controls.Add(Me.lblpercentualextra100)
        Me.Panel2.Controls.Add(Me.chkdiferenciahe)
        Me.Panel2.Location = New System.Drawing.Point(207, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(244, 75)
        Me.Panel2.TabIndex = 55
        '
        'ChkcontroleHEeDevedora
        '
        Me.ChkcontroleHEeDevedora.AutoSize = True
        Me.ChkcontroleHEeDevedora.Location = New System.Drawing.Point(9, 5)
        Me.ChkcontroleHEeDevedora.Name = "ChkcontroleHEeDevedora"
        Me.ChkcontroleHEeDevedora.Size = New System.Drawing.Size(207, 17)
        Me.ChkcontroleHEeDevedora.TabIndex = 54
        Me.ChkcontroleHEeDevedora.Text = "Controle de Horas Extras e Devedoras"
        Me.ChkcontroleHEeDevedora.UseVisualStyleBackColor = True
        '
        'lblpercentualextra50
        '
        Me.lblpercentualextra50.AutoSize = True
        Me.lblpercentualextra50.BackColor = System.Drawing.Color.Transparent
        Me.lblpercentualextra50.Location = New System.Drawing.Point(164, 31)
        Me.lblpercentualextra50.Name = "lblpercentualextra50"
        Me.lblpercentualextra50.Size = New System.Drawing.Size(19, 13)
        Me.lblpercentualextra50.TabIndex = 51
        Me.lblpercentualextra50.Text = "50"
        '
        'ChkfolgasXferiados
        '
        Me.ChkfolgasXferiados.AutoSize = True
        Me.ChkfolgasXferiados.Enabled = False
        Me.ChkfolgasXferiados.Location = New System.Drawing.Point(9, 54)
        Me.ChkfolgasXferiados.Name = "ChkfolgasXferiados"
        Me.ChkfolgasXferiados.Size = New System.Drawing.Size(164, 17)
        Me.ChkfolgasXferiados.TabIndex = 53
        Me.ChkfolgasXferiados.Text = "Diferenciar Folgas X Feriados"
        Me.ChkfolgasXferiados.UseVisualStyleBackColor = True
        '
        'lblpercentualextra100
        '
        Me.lblpercentualextra100.AutoSize = True
        Me.lblpercentualextra100.BackColor = System.Drawing.Color.Transparent
        Me.lblpercentualextra100.Location = New System.Drawing.Point(202, 31)
        Me.lblpercentualextra100.Name = "lblpercentualextra100"
        Me.lblpercentualextra100.Size = New System.Drawing.Size(25, 13)
        Me.lblpercentualextra100.TabIndex = 52
        Me.lblpercentualextra100.Text = "100"
        '
        'chkdiferenciahe
        '
        Me.chkdiferenciahe.AutoSize = True
        Me.chkdiferenciahe.Enabled = False
        Me.chkdiferenciahe.Location = New System.Drawing.Point(9, 29)
        Me.chkdiferenciahe.Name = "chkdiferenciahe"
        Me.chkdiferenciahe.Size = New System.Drawing.Size(236, 17)
        Me.chkdiferenciahe.TabIndex = 48
        Me.chkdiferenciahe.Text = "Horas Extras Diferenciadas (       %  e        %)"
        Me.chkdiferenciahe.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.Panel5)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.Panel4)
        Me.TabPage6.Controls.Add(Me.Label14)
        Me.TabPage6.Controls.Add(Me.Panel3)
        Me.TabPage6.Controls.Add(Me.Cmdatualizarinformacoes)
        Me.TabPage6.Controls.Add(Me.Button1)
        Me.TabPage6.Controls.Add(Me.Picfotoempresa)
        Me.TabPage6.Controls.Add(Me.CmdAjustaPonto)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.ComboEmpresas2)
        Me.TabPage6.Controls.Add(Me.frameperidogeral)
        Me.TabPage6.Controls.Add(Me.lbldescricaorelatoriogeral)
        Me.TabPage6.Controls.Add(Me.cmdimprimerelatoriogeral)
        Me.TabPage6.Controls.Add(Me.ListaFuncionariosgeral)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(890, 510)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Relatório Geral de Marcações por Período"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(744, 398)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 13)
        Me.Label16.TabIndex = 127
        Me.Label16.Text = "Justificativa Lançada"
        Me.Label16.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(718, 394)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(20, 20)
        Me.Panel5.TabIndex = 126
        Me.Panel5.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(744, 372)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 125
        Me.Label15.Text = "Folga (DSR)"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(718, 368)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(20, 20)
        Me.Panel4.TabIndex = 124
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(744, 346)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 13)
        Me.Label14.TabIndex = 123
        Me.Label14.Text = "Dias em Férias/Licença"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(718, 342)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(20, 20)
        Me.Panel3.TabIndex = 122
        '
        'Cmdatualizarinformacoes
        '
        Me.Cmdatualizarinformacoes.Image = CType(resources.GetObject("Cmdatualizarinformacoes.Image"), System.Drawing.Image)
        Me.Cmdatualizarinformacoes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdatualizarinformacoes.Location = New System.Drawing.Point(710, 76)
        Me.Cmdatualizarinformacoes.Name = "Cmdatualizarinformacoes"
        Me.Cmdatualizarinformacoes.Size = New System.Drawing.Size(159, 39)
        Me.Cmdatualizarinformacoes.TabIndex = 57
        Me.Cmdatualizarinformacoes.Text = "Atualizar Informações"
        Me.Cmdatualizarinformacoes.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(710, 283)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 40)
        Me.Button1.TabIndex = 121
        Me.Button1.Text = "&Sair"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Picfotoempresa
        '
        Me.Picfotoempresa.BackColor = System.Drawing.Color.White
        Me.Picfotoempresa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picfotoempresa.Image = CType(resources.GetObject("Picfotoempresa.Image"), System.Drawing.Image)
        Me.Picfotoempresa.Location = New System.Drawing.Point(759, 121)
        Me.Picfotoempresa.Name = "Picfotoempresa"
        Me.Picfotoempresa.Size = New System.Drawing.Size(60, 60)
        Me.Picfotoempresa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picfotoempresa.TabIndex = 120
        Me.Picfotoempresa.TabStop = False
        '
        'CmdAjustaPonto
        '
        Me.CmdAjustaPonto.Enabled = False
        Me.CmdAjustaPonto.Image = CType(resources.GetObject("CmdAjustaPonto.Image"), System.Drawing.Image)
        Me.CmdAjustaPonto.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAjustaPonto.Location = New System.Drawing.Point(710, 235)
        Me.CmdAjustaPonto.Name = "CmdAjustaPonto"
        Me.CmdAjustaPonto.Size = New System.Drawing.Size(159, 42)
        Me.CmdAjustaPonto.TabIndex = 71
        Me.CmdAjustaPonto.Text = "Ajustar Ponto"
        Me.CmdAjustaPonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAjustaPonto.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(6, 482)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "Empresa:"
        '
        'ComboEmpresas2
        '
        Me.ComboEmpresas2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmpresas2.FormattingEnabled = True
        Me.ComboEmpresas2.Location = New System.Drawing.Point(63, 479)
        Me.ComboEmpresas2.Name = "ComboEmpresas2"
        Me.ComboEmpresas2.Size = New System.Drawing.Size(625, 21)
        Me.ComboEmpresas2.TabIndex = 68
        '
        'frameperidogeral
        '
        Me.frameperidogeral.BackColor = System.Drawing.Color.Transparent
        Me.frameperidogeral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameperidogeral.Controls.Add(Me.Label31)
        Me.frameperidogeral.Controls.Add(Me.combodia3)
        Me.frameperidogeral.Controls.Add(Me.comboano3)
        Me.frameperidogeral.Controls.Add(Me.combomes3)
        Me.frameperidogeral.Controls.Add(Me.Label32)
        Me.frameperidogeral.Controls.Add(Me.combodia2)
        Me.frameperidogeral.Controls.Add(Me.comboano2)
        Me.frameperidogeral.Controls.Add(Me.combomes2)
        Me.frameperidogeral.Location = New System.Drawing.Point(3, 30)
        Me.frameperidogeral.Name = "frameperidogeral"
        Me.frameperidogeral.Size = New System.Drawing.Size(871, 40)
        Me.frameperidogeral.TabIndex = 66
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(354, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(26, 13)
        Me.Label31.TabIndex = 49
        Me.Label31.Text = "Fim:"
        '
        'combodia3
        '
        Me.combodia3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia3.FormattingEnabled = True
        Me.combodia3.Location = New System.Drawing.Point(395, 9)
        Me.combodia3.Name = "combodia3"
        Me.combodia3.Size = New System.Drawing.Size(64, 21)
        Me.combodia3.TabIndex = 48
        '
        'comboano3
        '
        Me.comboano3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano3.FormattingEnabled = True
        Me.comboano3.Location = New System.Drawing.Point(608, 9)
        Me.comboano3.Name = "comboano3"
        Me.comboano3.Size = New System.Drawing.Size(93, 21)
        Me.comboano3.TabIndex = 47
        '
        'combomes3
        '
        Me.combomes3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes3.FormattingEnabled = True
        Me.combomes3.Location = New System.Drawing.Point(465, 9)
        Me.combomes3.Name = "combomes3"
        Me.combomes3.Size = New System.Drawing.Size(137, 21)
        Me.combomes3.TabIndex = 46
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(2, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 13)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Início:"
        '
        'combodia2
        '
        Me.combodia2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia2.FormattingEnabled = True
        Me.combodia2.Location = New System.Drawing.Point(42, 9)
        Me.combodia2.Name = "combodia2"
        Me.combodia2.Size = New System.Drawing.Size(64, 21)
        Me.combodia2.TabIndex = 43
        '
        'comboano2
        '
        Me.comboano2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano2.FormattingEnabled = True
        Me.comboano2.Location = New System.Drawing.Point(255, 9)
        Me.comboano2.Name = "comboano2"
        Me.comboano2.Size = New System.Drawing.Size(93, 21)
        Me.comboano2.TabIndex = 41
        '
        'combomes2
        '
        Me.combomes2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes2.FormattingEnabled = True
        Me.combomes2.Location = New System.Drawing.Point(112, 9)
        Me.combomes2.Name = "combomes2"
        Me.combomes2.Size = New System.Drawing.Size(137, 21)
        Me.combomes2.TabIndex = 39
        '
        'lbldescricaorelatoriogeral
        '
        Me.lbldescricaorelatoriogeral.BackColor = System.Drawing.Color.Transparent
        Me.lbldescricaorelatoriogeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescricaorelatoriogeral.Location = New System.Drawing.Point(3, 3)
        Me.lbldescricaorelatoriogeral.Name = "lbldescricaorelatoriogeral"
        Me.lbldescricaorelatoriogeral.Size = New System.Drawing.Size(986, 34)
        Me.lbldescricaorelatoriogeral.TabIndex = 63
        Me.lbldescricaorelatoriogeral.Text = "Relatório de Marcações de Ponto de Funcionários Ativos"
        '
        'cmdimprimerelatoriogeral
        '
        Me.cmdimprimerelatoriogeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdimprimerelatoriogeral.Image = CType(resources.GetObject("cmdimprimerelatoriogeral.Image"), System.Drawing.Image)
        Me.cmdimprimerelatoriogeral.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdimprimerelatoriogeral.Location = New System.Drawing.Point(710, 187)
        Me.cmdimprimerelatoriogeral.Name = "cmdimprimerelatoriogeral"
        Me.cmdimprimerelatoriogeral.Size = New System.Drawing.Size(159, 42)
        Me.cmdimprimerelatoriogeral.TabIndex = 64
        Me.cmdimprimerelatoriogeral.Text = "&Imprimir"
        Me.cmdimprimerelatoriogeral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdimprimerelatoriogeral.UseVisualStyleBackColor = True
        '
        'ListaFuncionariosgeral
        '
        Me.ListaFuncionariosgeral.CheckBoxes = True
        Me.ListaFuncionariosgeral.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mnudatamodificada, Me.mnudata, Me.mnudiasemana, Me.mnucodigofuncionario, Me.mnunomefuncionario, Me.mnuentrada01, Me.mnusaida01, Me.mnusentrada02, Me.mnusaida02, Me.mnuentrada03, Me.mnusaida03, Me.mnusomadia, Me.Colcodempresaf, Me.ColCH})
        Me.ListaFuncionariosgeral.FullRowSelect = True
        Me.ListaFuncionariosgeral.GridLines = True
        Me.ListaFuncionariosgeral.HideSelection = False
        Me.ListaFuncionariosgeral.Location = New System.Drawing.Point(6, 76)
        Me.ListaFuncionariosgeral.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ListaFuncionariosgeral.Name = "ListaFuncionariosgeral"
        Me.ListaFuncionariosgeral.Size = New System.Drawing.Size(682, 400)
        Me.ListaFuncionariosgeral.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListaFuncionariosgeral.TabIndex = 67
        Me.ListaFuncionariosgeral.UseCompatibleStateImageBehavior = False
        Me.ListaFuncionariosgeral.View = System.Windows.Forms.View.Details
        '
        'mnudatamodificada
        '
        Me.mnudatamodificada.Text = ""
        Me.mnudatamodificada.Width = 0
        '
        'mnudata
        '
        Me.mnudata.Text = "Data"
        Me.mnudata.Width = 70
        '
        'mnudiasemana
        '
        Me.mnudiasemana.Text = "Dia"
        Me.mnudiasemana.Width = 40
        '
        'mnucodigofuncionario
        '
        Me.mnucodigofuncionario.Text = "Código Funcionário"
        Me.mnucodigofuncionario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mnucodigofuncionario.Width = 49
        '
        'mnunomefuncionario
        '
        Me.mnunomefuncionario.Text = "Nome do Funcionário"
        Me.mnunomefuncionario.Width = 191
        '
        'mnuentrada01
        '
        Me.mnuentrada01.Text = "Entrada01"
        Me.mnuentrada01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnuentrada01.Width = 50
        '
        'mnusaida01
        '
        Me.mnusaida01.Text = "Saída01"
        Me.mnusaida01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnusaida01.Width = 50
        '
        'mnusentrada02
        '
        Me.mnusentrada02.Text = "Entrada02"
        Me.mnusentrada02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnusentrada02.Width = 50
        '
        'mnusaida02
        '
        Me.mnusaida02.Text = "Saída02"
        Me.mnusaida02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnusaida02.Width = 50
        '
        'mnuentrada03
        '
        Me.mnuentrada03.Text = "Entrada03"
        Me.mnuentrada03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnuentrada03.Width = 50
        '
        'mnusaida03
        '
        Me.mnusaida03.Text = "Saída03"
        Me.mnusaida03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnusaida03.Width = 50
        '
        'mnusomadia
        '
        Me.mnusomadia.Text = "Soma Diária"
        Me.mnusomadia.Width = 0
        '
        'Colcodempresaf
        '
        Me.Colcodempresaf.Text = "Código Empresa"
        Me.Colcodempresaf.Width = 0
        '
        'ColCH
        '
        Me.ColCH.Text = "CH"
        Me.ColCH.Width = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.framerelatorioferiaspoeriodo)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(890, 510)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "Férias / Licenças por Período"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'framerelatorioferiaspoeriodo
        '
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.Label13)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.Label12)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.Comboempresas3)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.Panel1)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.cmdabreferias)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.cmdvoltarelatorioferias)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.cmdimprimerelatorioferias)
        Me.framerelatorioferiaspoeriodo.Controls.Add(Me.listaferias)
        Me.framerelatorioferiaspoeriodo.Location = New System.Drawing.Point(18, 14)
        Me.framerelatorioferiaspoeriodo.Name = "framerelatorioferiaspoeriodo"
        Me.framerelatorioferiaspoeriodo.Size = New System.Drawing.Size(869, 477)
        Me.framerelatorioferiaspoeriodo.TabIndex = 84
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(81, 374)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(219, 13)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Duplo clique para abrir o registro selecionado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(24, 397)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 105
        Me.Label12.Text = "Empresa:"
        '
        'Comboempresas3
        '
        Me.Comboempresas3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboempresas3.FormattingEnabled = True
        Me.Comboempresas3.Location = New System.Drawing.Point(81, 394)
        Me.Comboempresas3.Name = "Comboempresas3"
        Me.Comboempresas3.Size = New System.Drawing.Size(582, 21)
        Me.Comboempresas3.TabIndex = 104
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.Chkdesconsidera)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Combodia5)
        Me.Panel1.Controls.Add(Me.comboano5)
        Me.Panel1.Controls.Add(Me.combomes5)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Combodia4)
        Me.Panel1.Controls.Add(Me.comboano4)
        Me.Panel1.Controls.Add(Me.combomes4)
        Me.Panel1.Location = New System.Drawing.Point(5, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(712, 49)
        Me.Panel1.TabIndex = 103
        '
        'Chkdesconsidera
        '
        Me.Chkdesconsidera.AutoSize = True
        Me.Chkdesconsidera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chkdesconsidera.Location = New System.Drawing.Point(395, 32)
        Me.Chkdesconsidera.Name = "Chkdesconsidera"
        Me.Chkdesconsidera.Size = New System.Drawing.Size(195, 17)
        Me.Chkdesconsidera.TabIndex = 50
        Me.Chkdesconsidera.Text = "Desconsiderar data final do período"
        Me.Chkdesconsidera.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(354, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Fim:"
        '
        'Combodia5
        '
        Me.Combodia5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodia5.FormattingEnabled = True
        Me.Combodia5.Location = New System.Drawing.Point(395, 9)
        Me.Combodia5.Name = "Combodia5"
        Me.Combodia5.Size = New System.Drawing.Size(64, 21)
        Me.Combodia5.TabIndex = 48
        '
        'comboano5
        '
        Me.comboano5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano5.FormattingEnabled = True
        Me.comboano5.Location = New System.Drawing.Point(608, 9)
        Me.comboano5.Name = "comboano5"
        Me.comboano5.Size = New System.Drawing.Size(93, 21)
        Me.comboano5.TabIndex = 47
        '
        'combomes5
        '
        Me.combomes5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes5.FormattingEnabled = True
        Me.combomes5.Location = New System.Drawing.Point(465, 9)
        Me.combomes5.Name = "combomes5"
        Me.combomes5.Size = New System.Drawing.Size(137, 21)
        Me.combomes5.TabIndex = 46
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(2, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Início:"
        '
        'Combodia4
        '
        Me.Combodia4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodia4.FormattingEnabled = True
        Me.Combodia4.Location = New System.Drawing.Point(42, 9)
        Me.Combodia4.Name = "Combodia4"
        Me.Combodia4.Size = New System.Drawing.Size(64, 21)
        Me.Combodia4.TabIndex = 43
        '
        'comboano4
        '
        Me.comboano4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano4.FormattingEnabled = True
        Me.comboano4.Location = New System.Drawing.Point(255, 9)
        Me.comboano4.Name = "comboano4"
        Me.comboano4.Size = New System.Drawing.Size(93, 21)
        Me.comboano4.TabIndex = 41
        '
        'combomes4
        '
        Me.combomes4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes4.FormattingEnabled = True
        Me.combomes4.Location = New System.Drawing.Point(112, 9)
        Me.combomes4.Name = "combomes4"
        Me.combomes4.Size = New System.Drawing.Size(137, 21)
        Me.combomes4.TabIndex = 39
        '
        'cmdabreferias
        '
        Me.cmdabreferias.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdabreferias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdabreferias.Image = CType(resources.GetObject("cmdabreferias.Image"), System.Drawing.Image)
        Me.cmdabreferias.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdabreferias.Location = New System.Drawing.Point(735, 14)
        Me.cmdabreferias.Name = "cmdabreferias"
        Me.cmdabreferias.Size = New System.Drawing.Size(131, 44)
        Me.cmdabreferias.TabIndex = 81
        Me.cmdabreferias.Text = "&Analisar Registros"
        Me.cmdabreferias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdabreferias.UseVisualStyleBackColor = False
        '
        'cmdvoltarelatorioferias
        '
        Me.cmdvoltarelatorioferias.ForeColor = System.Drawing.Color.Black
        Me.cmdvoltarelatorioferias.Image = CType(resources.GetObject("cmdvoltarelatorioferias.Image"), System.Drawing.Image)
        Me.cmdvoltarelatorioferias.Location = New System.Drawing.Point(735, 222)
        Me.cmdvoltarelatorioferias.Name = "cmdvoltarelatorioferias"
        Me.cmdvoltarelatorioferias.Size = New System.Drawing.Size(131, 149)
        Me.cmdvoltarelatorioferias.TabIndex = 71
        Me.cmdvoltarelatorioferias.Text = "&Sair"
        Me.cmdvoltarelatorioferias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdvoltarelatorioferias.UseVisualStyleBackColor = True
        '
        'cmdimprimerelatorioferias
        '
        Me.cmdimprimerelatorioferias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdimprimerelatorioferias.Image = CType(resources.GetObject("cmdimprimerelatorioferias.Image"), System.Drawing.Image)
        Me.cmdimprimerelatorioferias.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdimprimerelatorioferias.Location = New System.Drawing.Point(735, 67)
        Me.cmdimprimerelatorioferias.Name = "cmdimprimerelatorioferias"
        Me.cmdimprimerelatorioferias.Size = New System.Drawing.Size(131, 149)
        Me.cmdimprimerelatorioferias.TabIndex = 70
        Me.cmdimprimerelatorioferias.Text = "&Imprimir"
        Me.cmdimprimerelatorioferias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdimprimerelatorioferias.UseVisualStyleBackColor = True
        '
        'listaferias
        '
        Me.listaferias.CheckBoxes = True
        Me.listaferias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader3, Me.ColumnHeader2, Me.ColumnHeader9, Me.ColumnHeader14, Me.ColumnHeader4, Me.ColumnHeader15, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.listaferias.FullRowSelect = True
        Me.listaferias.GridLines = True
        Me.listaferias.HideSelection = False
        Me.listaferias.Location = New System.Drawing.Point(22, 67)
        Me.listaferias.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listaferias.Name = "listaferias"
        Me.listaferias.Size = New System.Drawing.Size(695, 304)
        Me.listaferias.TabIndex = 11
        Me.listaferias.UseCompatibleStateImageBehavior = False
        Me.listaferias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "datamodificada"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Código"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Código Funcionário"
        Me.ColumnHeader3.Width = 54
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nome do Funcionário"
        Me.ColumnHeader2.Width = 192
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Data Início"
        Me.ColumnHeader9.Width = 121
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Data Final"
        Me.ColumnHeader14.Width = 105
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Tipo"
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Observações"
        Me.ColumnHeader15.Width = 140
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Data Cadastro"
        Me.ColumnHeader5.Width = 0
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Código Empresa"
        Me.ColumnHeader6.Width = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Controls.Add(Me.listainseridos)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(890, 510)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Relatório de Ajustes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(777, 104)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 42)
        Me.Button4.TabIndex = 70
        Me.Button4.Text = "&Imprimir"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.CmdAnalisaDadosPontoManual)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.Combodia7)
        Me.Panel6.Controls.Add(Me.Comboano7)
        Me.Panel6.Controls.Add(Me.Combomes7)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.Combodia6)
        Me.Panel6.Controls.Add(Me.ComboAno6)
        Me.Panel6.Controls.Add(Me.ComboMes6)
        Me.Panel6.Location = New System.Drawing.Point(10, 58)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(871, 40)
        Me.Panel6.TabIndex = 68
        '
        'CmdAnalisaDadosPontoManual
        '
        Me.CmdAnalisaDadosPontoManual.Image = CType(resources.GetObject("CmdAnalisaDadosPontoManual.Image"), System.Drawing.Image)
        Me.CmdAnalisaDadosPontoManual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAnalisaDadosPontoManual.Location = New System.Drawing.Point(712, 1)
        Me.CmdAnalisaDadosPontoManual.Name = "CmdAnalisaDadosPontoManual"
        Me.CmdAnalisaDadosPontoManual.Size = New System.Drawing.Size(159, 39)
        Me.CmdAnalisaDadosPontoManual.TabIndex = 58
        Me.CmdAnalisaDadosPontoManual.Text = "Analisar Dados..."
        Me.CmdAnalisaDadosPontoManual.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(354, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 13)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "Fim:"
        '
        'Combodia7
        '
        Me.Combodia7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodia7.FormattingEnabled = True
        Me.Combodia7.Location = New System.Drawing.Point(395, 9)
        Me.Combodia7.Name = "Combodia7"
        Me.Combodia7.Size = New System.Drawing.Size(64, 21)
        Me.Combodia7.TabIndex = 48
        '
        'Comboano7
        '
        Me.Comboano7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboano7.FormattingEnabled = True
        Me.Comboano7.Location = New System.Drawing.Point(608, 9)
        Me.Comboano7.Name = "Comboano7"
        Me.Comboano7.Size = New System.Drawing.Size(93, 21)
        Me.Comboano7.TabIndex = 47
        '
        'Combomes7
        '
        Me.Combomes7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combomes7.FormattingEnabled = True
        Me.Combomes7.Location = New System.Drawing.Point(465, 9)
        Me.Combomes7.Name = "Combomes7"
        Me.Combomes7.Size = New System.Drawing.Size(137, 21)
        Me.Combomes7.TabIndex = 46
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(2, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 13)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Início:"
        '
        'Combodia6
        '
        Me.Combodia6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodia6.FormattingEnabled = True
        Me.Combodia6.Location = New System.Drawing.Point(42, 9)
        Me.Combodia6.Name = "Combodia6"
        Me.Combodia6.Size = New System.Drawing.Size(64, 21)
        Me.Combodia6.TabIndex = 43
        '
        'ComboAno6
        '
        Me.ComboAno6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAno6.FormattingEnabled = True
        Me.ComboAno6.Location = New System.Drawing.Point(255, 9)
        Me.ComboAno6.Name = "ComboAno6"
        Me.ComboAno6.Size = New System.Drawing.Size(93, 21)
        Me.ComboAno6.TabIndex = 41
        '
        'ComboMes6
        '
        Me.ComboMes6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMes6.FormattingEnabled = True
        Me.ComboMes6.Location = New System.Drawing.Point(112, 9)
        Me.ComboMes6.Name = "ComboMes6"
        Me.ComboMes6.Size = New System.Drawing.Size(137, 21)
        Me.ComboMes6.TabIndex = 39
        '
        'listainseridos
        '
        Me.listainseridos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader28, Me.ColumnHeader10, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader36})
        Me.listainseridos.FullRowSelect = True
        Me.listainseridos.GridLines = True
        Me.listainseridos.HideSelection = False
        Me.listainseridos.Location = New System.Drawing.Point(13, 104)
        Me.listainseridos.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listainseridos.Name = "listainseridos"
        Me.listainseridos.Size = New System.Drawing.Size(756, 400)
        Me.listainseridos.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listainseridos.TabIndex = 69
        Me.listainseridos.UseCompatibleStateImageBehavior = False
        Me.listainseridos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "ID (Interno)"
        Me.ColumnHeader28.Width = 69
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Código Usuário"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Nome do Usuário"
        Me.ColumnHeader30.Width = 102
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Data Ajustada"
        Me.ColumnHeader31.Width = 82
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "Hora Ajustada"
        Me.ColumnHeader32.Width = 86
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Código Funcionário"
        Me.ColumnHeader33.Width = 0
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Nome do Funcionário"
        Me.ColumnHeader34.Width = 126
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Motivo do Ajuste"
        Me.ColumnHeader35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader35.Width = 174
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Origem"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Origem"
        Me.ColumnHeader12.Width = 80
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "Empresa"
        Me.ColumnHeader36.Width = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(12, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(454, 26)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Relatório de Ajustes de Ponto (Ponto Manual)"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Optopcaorelatoriodados5)
        Me.TabPage1.Controls.Add(Me.Optopcaorelatoriodados3)
        Me.TabPage1.Controls.Add(Me.Optopcaorelatoriodados4)
        Me.TabPage1.Controls.Add(Me.Optopcaorelatoriodados2)
        Me.TabPage1.Controls.Add(Me.Optopcaorelatoriodados1)
        Me.TabPage1.Controls.Add(Me.Optopcaorelatoriodados0)
        Me.TabPage1.Controls.Add(Me.CarbonFind2)
        Me.TabPage1.Controls.Add(Me.FrameOpcoesrelatorio)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(890, 510)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Dados de Funcionários"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Optopcaorelatoriodados5
        '
        Me.Optopcaorelatoriodados5.AutoSize = True
        Me.Optopcaorelatoriodados5.Location = New System.Drawing.Point(675, 20)
        Me.Optopcaorelatoriodados5.Name = "Optopcaorelatoriodados5"
        Me.Optopcaorelatoriodados5.Size = New System.Drawing.Size(103, 17)
        Me.Optopcaorelatoriodados5.TabIndex = 121
        Me.Optopcaorelatoriodados5.Text = "Setor e Empresa"
        Me.Optopcaorelatoriodados5.UseVisualStyleBackColor = True
        '
        'Optopcaorelatoriodados3
        '
        Me.Optopcaorelatoriodados3.AutoSize = True
        Me.Optopcaorelatoriodados3.Location = New System.Drawing.Point(401, 20)
        Me.Optopcaorelatoriodados3.Name = "Optopcaorelatoriodados3"
        Me.Optopcaorelatoriodados3.Size = New System.Drawing.Size(96, 17)
        Me.Optopcaorelatoriodados3.TabIndex = 63
        Me.Optopcaorelatoriodados3.Text = "Filtrar por Setor"
        Me.Optopcaorelatoriodados3.UseVisualStyleBackColor = True
        '
        'Optopcaorelatoriodados4
        '
        Me.Optopcaorelatoriodados4.AutoSize = True
        Me.Optopcaorelatoriodados4.Location = New System.Drawing.Point(503, 20)
        Me.Optopcaorelatoriodados4.Name = "Optopcaorelatoriodados4"
        Me.Optopcaorelatoriodados4.Size = New System.Drawing.Size(166, 17)
        Me.Optopcaorelatoriodados4.TabIndex = 3
        Me.Optopcaorelatoriodados4.Text = "Funcionários Ativos e Inativos"
        Me.Optopcaorelatoriodados4.UseVisualStyleBackColor = True
        '
        'Optopcaorelatoriodados2
        '
        Me.Optopcaorelatoriodados2.AutoSize = True
        Me.Optopcaorelatoriodados2.Location = New System.Drawing.Point(325, 20)
        Me.Optopcaorelatoriodados2.Name = "Optopcaorelatoriodados2"
        Me.Optopcaorelatoriodados2.Size = New System.Drawing.Size(70, 17)
        Me.Optopcaorelatoriodados2.TabIndex = 2
        Me.Optopcaorelatoriodados2.Text = "Individual"
        Me.Optopcaorelatoriodados2.UseVisualStyleBackColor = True
        '
        'Optopcaorelatoriodados1
        '
        Me.Optopcaorelatoriodados1.AutoSize = True
        Me.Optopcaorelatoriodados1.Location = New System.Drawing.Point(191, 20)
        Me.Optopcaorelatoriodados1.Name = "Optopcaorelatoriodados1"
        Me.Optopcaorelatoriodados1.Size = New System.Drawing.Size(112, 17)
        Me.Optopcaorelatoriodados1.TabIndex = 1
        Me.Optopcaorelatoriodados1.Text = "Filtrar por Empresa"
        Me.Optopcaorelatoriodados1.UseVisualStyleBackColor = True
        '
        'Optopcaorelatoriodados0
        '
        Me.Optopcaorelatoriodados0.AutoSize = True
        Me.Optopcaorelatoriodados0.Checked = True
        Me.Optopcaorelatoriodados0.Location = New System.Drawing.Point(37, 20)
        Me.Optopcaorelatoriodados0.Name = "Optopcaorelatoriodados0"
        Me.Optopcaorelatoriodados0.Size = New System.Drawing.Size(127, 17)
        Me.Optopcaorelatoriodados0.TabIndex = 0
        Me.Optopcaorelatoriodados0.TabStop = True
        Me.Optopcaorelatoriodados0.Text = "Funcionários ATIVOS"
        Me.Optopcaorelatoriodados0.UseVisualStyleBackColor = True
        '
        'CarbonFind2
        '
        Me.CarbonFind2.Location = New System.Drawing.Point(23, 41)
        Me.CarbonFind2.Name = "CarbonFind2"
        Me.CarbonFind2.Size = New System.Drawing.Size(700, 322)
        Me.CarbonFind2.TabIndex = 123
        Me.CarbonFind2.Visible = False
        '
        'FrameOpcoesrelatorio
        '
        Me.FrameOpcoesrelatorio.Controls.Add(Me.ChkHorarioResumido)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Button2)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Combomesano)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Chkincluiturnoscargahoraria)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Panel7)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Frameopcoesdorelatorio)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Cmdopcoes)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Frameescolhesetor)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.chkincluifotos)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Cmdrelatoriodedados)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Frameindivisual)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.comboempresas5)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.Frameempresa)
        Me.FrameOpcoesrelatorio.Controls.Add(Me.chkopcaodados12)
        Me.FrameOpcoesrelatorio.Location = New System.Drawing.Point(0, 45)
        Me.FrameOpcoesrelatorio.Name = "FrameOpcoesrelatorio"
        Me.FrameOpcoesrelatorio.Size = New System.Drawing.Size(686, 450)
        Me.FrameOpcoesrelatorio.TabIndex = 122
        '
        'ChkHorarioResumido
        '
        Me.ChkHorarioResumido.AutoSize = True
        Me.ChkHorarioResumido.Location = New System.Drawing.Point(22, 302)
        Me.ChkHorarioResumido.Name = "ChkHorarioResumido"
        Me.ChkHorarioResumido.Size = New System.Drawing.Size(161, 17)
        Me.ChkHorarioResumido.TabIndex = 120
        Me.ChkHorarioResumido.Text = "Horário Contratual Resumido"
        Me.ChkHorarioResumido.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(374, 346)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(264, 28)
        Me.Button2.TabIndex = 119
        Me.Button2.Text = "&Enviar Diretamente para impressão (Individual)"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Combomesano
        '
        Me.Combomesano.Controls.Add(Me.ComboAno)
        Me.Combomesano.Controls.Add(Me.Label22)
        Me.Combomesano.Controls.Add(Me.Combomes)
        Me.Combomesano.Controls.Add(Me.Label21)
        Me.Combomesano.Enabled = False
        Me.Combomesano.Location = New System.Drawing.Point(262, 264)
        Me.Combomesano.Name = "Combomesano"
        Me.Combomesano.Size = New System.Drawing.Size(333, 34)
        Me.Combomesano.TabIndex = 117
        '
        'ComboAno
        '
        Me.ComboAno.FormattingEnabled = True
        Me.ComboAno.Location = New System.Drawing.Point(212, 6)
        Me.ComboAno.MaxLength = 50
        Me.ComboAno.Name = "ComboAno"
        Me.ComboAno.Size = New System.Drawing.Size(83, 21)
        Me.ComboAno.TabIndex = 109
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(179, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 13)
        Me.Label22.TabIndex = 108
        Me.Label22.Text = "Ano:"
        '
        'Combomes
        '
        Me.Combomes.FormattingEnabled = True
        Me.Combomes.Location = New System.Drawing.Point(44, 6)
        Me.Combomes.MaxLength = 50
        Me.Combomes.Name = "Combomes"
        Me.Combomes.Size = New System.Drawing.Size(129, 21)
        Me.Combomes.TabIndex = 107
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Mês:"
        '
        'Chkincluiturnoscargahoraria
        '
        Me.Chkincluiturnoscargahoraria.AutoSize = True
        Me.Chkincluiturnoscargahoraria.Location = New System.Drawing.Point(22, 279)
        Me.Chkincluiturnoscargahoraria.Name = "Chkincluiturnoscargahoraria"
        Me.Chkincluiturnoscargahoraria.Size = New System.Drawing.Size(177, 17)
        Me.Chkincluiturnoscargahoraria.TabIndex = 65
        Me.Chkincluiturnoscargahoraria.Text = "Incluir Turnos da Escala Mensal"
        Me.Chkincluiturnoscargahoraria.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.opcaoordena2)
        Me.Panel7.Controls.Add(Me.opcaoordena1)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.opcaoordena0)
        Me.Panel7.Location = New System.Drawing.Point(16, 192)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(236, 72)
        Me.Panel7.TabIndex = 116
        '
        'opcaoordena2
        '
        Me.opcaoordena2.AutoSize = True
        Me.opcaoordena2.Location = New System.Drawing.Point(83, 52)
        Me.opcaoordena2.Name = "opcaoordena2"
        Me.opcaoordena2.Size = New System.Drawing.Size(53, 17)
        Me.opcaoordena2.TabIndex = 3
        Me.opcaoordena2.Text = "Cargo"
        Me.opcaoordena2.UseVisualStyleBackColor = True
        '
        'opcaoordena1
        '
        Me.opcaoordena1.AutoSize = True
        Me.opcaoordena1.Location = New System.Drawing.Point(82, 29)
        Me.opcaoordena1.Name = "opcaoordena1"
        Me.opcaoordena1.Size = New System.Drawing.Size(53, 17)
        Me.opcaoordena1.TabIndex = 2
        Me.opcaoordena1.Text = "Nome"
        Me.opcaoordena1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Ordenar por:"
        '
        'opcaoordena0
        '
        Me.opcaoordena0.AutoSize = True
        Me.opcaoordena0.Checked = True
        Me.opcaoordena0.Location = New System.Drawing.Point(82, 6)
        Me.opcaoordena0.Name = "opcaoordena0"
        Me.opcaoordena0.Size = New System.Drawing.Size(58, 17)
        Me.opcaoordena0.TabIndex = 0
        Me.opcaoordena0.TabStop = True
        Me.opcaoordena0.Text = "Código"
        Me.opcaoordena0.UseVisualStyleBackColor = True
        '
        'Frameopcoesdorelatorio
        '
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados13)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados2)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados10)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados3)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados11)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados1)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados4)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados7)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados8)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados9)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados5)
        Me.Frameopcoesdorelatorio.Controls.Add(Me.chkopcaodados6)
        Me.Frameopcoesdorelatorio.Location = New System.Drawing.Point(261, 159)
        Me.Frameopcoesdorelatorio.Name = "Frameopcoesdorelatorio"
        Me.Frameopcoesdorelatorio.Size = New System.Drawing.Size(347, 105)
        Me.Frameopcoesdorelatorio.TabIndex = 115
        Me.Frameopcoesdorelatorio.Visible = False
        '
        'chkopcaodados13
        '
        Me.chkopcaodados13.AutoSize = True
        Me.chkopcaodados13.Checked = True
        Me.chkopcaodados13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados13.Location = New System.Drawing.Point(14, 9)
        Me.chkopcaodados13.Name = "chkopcaodados13"
        Me.chkopcaodados13.Size = New System.Drawing.Size(51, 17)
        Me.chkopcaodados13.TabIndex = 65
        Me.chkopcaodados13.Text = "Setor"
        Me.chkopcaodados13.UseVisualStyleBackColor = True
        '
        'chkopcaodados2
        '
        Me.chkopcaodados2.AutoSize = True
        Me.chkopcaodados2.Checked = True
        Me.chkopcaodados2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados2.Location = New System.Drawing.Point(235, 9)
        Me.chkopcaodados2.Name = "chkopcaodados2"
        Me.chkopcaodados2.Size = New System.Drawing.Size(82, 17)
        Me.chkopcaodados2.TabIndex = 64
        Me.chkopcaodados2.Text = "Nascimento"
        Me.chkopcaodados2.UseVisualStyleBackColor = True
        '
        'chkopcaodados10
        '
        Me.chkopcaodados10.AutoSize = True
        Me.chkopcaodados10.Checked = True
        Me.chkopcaodados10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados10.Location = New System.Drawing.Point(120, 80)
        Me.chkopcaodados10.Name = "chkopcaodados10"
        Me.chkopcaodados10.Size = New System.Drawing.Size(72, 17)
        Me.chkopcaodados10.TabIndex = 63
        Me.chkopcaodados10.Text = "Demissão"
        Me.chkopcaodados10.UseVisualStyleBackColor = True
        '
        'chkopcaodados3
        '
        Me.chkopcaodados3.AutoSize = True
        Me.chkopcaodados3.Checked = True
        Me.chkopcaodados3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados3.Location = New System.Drawing.Point(14, 32)
        Me.chkopcaodados3.Name = "chkopcaodados3"
        Me.chkopcaodados3.Size = New System.Drawing.Size(71, 17)
        Me.chkopcaodados3.TabIndex = 62
        Me.chkopcaodados3.Text = "Admissão"
        Me.chkopcaodados3.UseVisualStyleBackColor = True
        '
        'chkopcaodados11
        '
        Me.chkopcaodados11.AutoSize = True
        Me.chkopcaodados11.Checked = True
        Me.chkopcaodados11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados11.Location = New System.Drawing.Point(235, 80)
        Me.chkopcaodados11.Name = "chkopcaodados11"
        Me.chkopcaodados11.Size = New System.Drawing.Size(91, 17)
        Me.chkopcaodados11.TabIndex = 61
        Me.chkopcaodados11.Text = "Carga Horária"
        Me.chkopcaodados11.UseVisualStyleBackColor = True
        '
        'chkopcaodados1
        '
        Me.chkopcaodados1.AutoSize = True
        Me.chkopcaodados1.Checked = True
        Me.chkopcaodados1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados1.Location = New System.Drawing.Point(120, 9)
        Me.chkopcaodados1.Name = "chkopcaodados1"
        Me.chkopcaodados1.Size = New System.Drawing.Size(72, 17)
        Me.chkopcaodados1.TabIndex = 53
        Me.chkopcaodados1.Text = "Endereço"
        Me.chkopcaodados1.UseVisualStyleBackColor = True
        '
        'chkopcaodados4
        '
        Me.chkopcaodados4.AutoSize = True
        Me.chkopcaodados4.Checked = True
        Me.chkopcaodados4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados4.Location = New System.Drawing.Point(120, 32)
        Me.chkopcaodados4.Name = "chkopcaodados4"
        Me.chkopcaodados4.Size = New System.Drawing.Size(68, 17)
        Me.chkopcaodados4.TabIndex = 54
        Me.chkopcaodados4.Text = "Telefone"
        Me.chkopcaodados4.UseVisualStyleBackColor = True
        '
        'chkopcaodados7
        '
        Me.chkopcaodados7.AutoSize = True
        Me.chkopcaodados7.Checked = True
        Me.chkopcaodados7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados7.Location = New System.Drawing.Point(120, 57)
        Me.chkopcaodados7.Name = "chkopcaodados7"
        Me.chkopcaodados7.Size = New System.Drawing.Size(54, 17)
        Me.chkopcaodados7.TabIndex = 55
        Me.chkopcaodados7.Text = "E-mail"
        Me.chkopcaodados7.UseVisualStyleBackColor = True
        '
        'chkopcaodados8
        '
        Me.chkopcaodados8.AutoSize = True
        Me.chkopcaodados8.Checked = True
        Me.chkopcaodados8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados8.Location = New System.Drawing.Point(235, 57)
        Me.chkopcaodados8.Name = "chkopcaodados8"
        Me.chkopcaodados8.Size = New System.Drawing.Size(107, 17)
        Me.chkopcaodados8.TabIndex = 60
        Me.chkopcaodados8.Text = "Código de Barras"
        Me.chkopcaodados8.UseVisualStyleBackColor = True
        '
        'chkopcaodados9
        '
        Me.chkopcaodados9.AutoSize = True
        Me.chkopcaodados9.Checked = True
        Me.chkopcaodados9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados9.Location = New System.Drawing.Point(15, 80)
        Me.chkopcaodados9.Name = "chkopcaodados9"
        Me.chkopcaodados9.Size = New System.Drawing.Size(43, 17)
        Me.chkopcaodados9.TabIndex = 56
        Me.chkopcaodados9.Text = "PIS"
        Me.chkopcaodados9.UseVisualStyleBackColor = True
        '
        'chkopcaodados5
        '
        Me.chkopcaodados5.AutoSize = True
        Me.chkopcaodados5.Checked = True
        Me.chkopcaodados5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados5.Location = New System.Drawing.Point(235, 34)
        Me.chkopcaodados5.Name = "chkopcaodados5"
        Me.chkopcaodados5.Size = New System.Drawing.Size(46, 17)
        Me.chkopcaodados5.TabIndex = 57
        Me.chkopcaodados5.Text = "CPF"
        Me.chkopcaodados5.UseVisualStyleBackColor = True
        '
        'chkopcaodados6
        '
        Me.chkopcaodados6.AutoSize = True
        Me.chkopcaodados6.Checked = True
        Me.chkopcaodados6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados6.Location = New System.Drawing.Point(14, 55)
        Me.chkopcaodados6.Name = "chkopcaodados6"
        Me.chkopcaodados6.Size = New System.Drawing.Size(54, 17)
        Me.chkopcaodados6.TabIndex = 58
        Me.chkopcaodados6.Text = "Cargo"
        Me.chkopcaodados6.UseVisualStyleBackColor = True
        '
        'Cmdopcoes
        '
        Me.Cmdopcoes.ForeColor = System.Drawing.Color.Black
        Me.Cmdopcoes.Image = CType(resources.GetObject("Cmdopcoes.Image"), System.Drawing.Image)
        Me.Cmdopcoes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdopcoes.Location = New System.Drawing.Point(181, 158)
        Me.Cmdopcoes.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmdopcoes.Name = "Cmdopcoes"
        Me.Cmdopcoes.Size = New System.Drawing.Size(71, 27)
        Me.Cmdopcoes.TabIndex = 114
        Me.Cmdopcoes.Text = "&Opções"
        Me.Cmdopcoes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdopcoes.UseVisualStyleBackColor = True
        '
        'Frameescolhesetor
        '
        Me.Frameescolhesetor.Controls.Add(Me.Label20)
        Me.Frameescolhesetor.Controls.Add(Me.Combosetor)
        Me.Frameescolhesetor.Controls.Add(Me.chkopcaodados0)
        Me.Frameescolhesetor.Enabled = False
        Me.Frameescolhesetor.Location = New System.Drawing.Point(14, 109)
        Me.Frameescolhesetor.Name = "Frameescolhesetor"
        Me.Frameescolhesetor.Size = New System.Drawing.Size(582, 37)
        Me.Frameescolhesetor.TabIndex = 113
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(5, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 107
        Me.Label20.Text = "Setor:"
        '
        'Combosetor
        '
        Me.Combosetor.FormattingEnabled = True
        Me.Combosetor.Location = New System.Drawing.Point(62, 9)
        Me.Combosetor.MaxLength = 50
        Me.Combosetor.Name = "Combosetor"
        Me.Combosetor.Size = New System.Drawing.Size(297, 21)
        Me.Combosetor.TabIndex = 106
        '
        'chkopcaodados0
        '
        Me.chkopcaodados0.AutoSize = True
        Me.chkopcaodados0.Checked = True
        Me.chkopcaodados0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkopcaodados0.Location = New System.Drawing.Point(489, 8)
        Me.chkopcaodados0.Name = "chkopcaodados0"
        Me.chkopcaodados0.Size = New System.Drawing.Size(59, 17)
        Me.chkopcaodados0.TabIndex = 59
        Me.chkopcaodados0.Text = "Código"
        Me.chkopcaodados0.UseVisualStyleBackColor = True
        Me.chkopcaodados0.Visible = False
        '
        'chkincluifotos
        '
        Me.chkincluifotos.AutoSize = True
        Me.chkincluifotos.Location = New System.Drawing.Point(22, 164)
        Me.chkincluifotos.Name = "chkincluifotos"
        Me.chkincluifotos.Size = New System.Drawing.Size(83, 17)
        Me.chkincluifotos.TabIndex = 112
        Me.chkincluifotos.Text = "Incluir Fotos"
        Me.chkincluifotos.UseVisualStyleBackColor = True
        '
        'Cmdrelatoriodedados
        '
        Me.Cmdrelatoriodedados.ForeColor = System.Drawing.Color.Black
        Me.Cmdrelatoriodedados.Image = CType(resources.GetObject("Cmdrelatoriodedados.Image"), System.Drawing.Image)
        Me.Cmdrelatoriodedados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdrelatoriodedados.Location = New System.Drawing.Point(23, 346)
        Me.Cmdrelatoriodedados.Name = "Cmdrelatoriodedados"
        Me.Cmdrelatoriodedados.Size = New System.Drawing.Size(345, 28)
        Me.Cmdrelatoriodedados.TabIndex = 110
        Me.Cmdrelatoriodedados.Text = "&Visualizar no navegador o relatório de dados de Funcionários"
        Me.Cmdrelatoriodedados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdrelatoriodedados.UseVisualStyleBackColor = True
        '
        'Frameindivisual
        '
        Me.Frameindivisual.Controls.Add(Me.Lblnomefuncionario)
        Me.Frameindivisual.Controls.Add(Me.Label18)
        Me.Frameindivisual.Controls.Add(Me.cmdbuscar)
        Me.Frameindivisual.Controls.Add(Me.Txtcodfuncionario)
        Me.Frameindivisual.Location = New System.Drawing.Point(14, 53)
        Me.Frameindivisual.Name = "Frameindivisual"
        Me.Frameindivisual.Size = New System.Drawing.Size(582, 50)
        Me.Frameindivisual.TabIndex = 62
        '
        'Lblnomefuncionario
        '
        Me.Lblnomefuncionario.AutoSize = True
        Me.Lblnomefuncionario.BackColor = System.Drawing.Color.Transparent
        Me.Lblnomefuncionario.Location = New System.Drawing.Point(170, 20)
        Me.Lblnomefuncionario.Name = "Lblnomefuncionario"
        Me.Lblnomefuncionario.Size = New System.Drawing.Size(251, 13)
        Me.Lblnomefuncionario.TabIndex = 62
        Me.Lblnomefuncionario.Text = "Digite o Código do Funcionário ou clique em Buscar"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(5, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Código:"
        '
        'cmdbuscar
        '
        Me.cmdbuscar.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscar.Image = CType(resources.GetObject("cmdbuscar.Image"), System.Drawing.Image)
        Me.cmdbuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscar.Location = New System.Drawing.Point(441, 13)
        Me.cmdbuscar.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdbuscar.Name = "cmdbuscar"
        Me.cmdbuscar.Size = New System.Drawing.Size(125, 27)
        Me.cmdbuscar.TabIndex = 109
        Me.cmdbuscar.Text = "&Buscar"
        Me.cmdbuscar.UseVisualStyleBackColor = True
        '
        'Txtcodfuncionario
        '
        Me.Txtcodfuncionario.Location = New System.Drawing.Point(62, 17)
        Me.Txtcodfuncionario.Name = "Txtcodfuncionario"
        Me.Txtcodfuncionario.Size = New System.Drawing.Size(76, 20)
        Me.Txtcodfuncionario.TabIndex = 0
        '
        'comboempresas5
        '
        Me.comboempresas5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresas5.FormattingEnabled = True
        Me.comboempresas5.Location = New System.Drawing.Point(76, 18)
        Me.comboempresas5.Name = "comboempresas5"
        Me.comboempresas5.Size = New System.Drawing.Size(504, 21)
        Me.comboempresas5.TabIndex = 59
        '
        'Frameempresa
        '
        Me.Frameempresa.Controls.Add(Me.Label36)
        Me.Frameempresa.Location = New System.Drawing.Point(14, 7)
        Me.Frameempresa.Name = "Frameempresa"
        Me.Frameempresa.Size = New System.Drawing.Size(582, 44)
        Me.Frameempresa.TabIndex = 61
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(5, 14)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 13)
        Me.Label36.TabIndex = 60
        Me.Label36.Text = "Empresa:"
        '
        'chkopcaodados12
        '
        Me.chkopcaodados12.AutoSize = True
        Me.chkopcaodados12.Location = New System.Drawing.Point(276, 302)
        Me.chkopcaodados12.Name = "chkopcaodados12"
        Me.chkopcaodados12.Size = New System.Drawing.Size(246, 17)
        Me.chkopcaodados12.TabIndex = 118
        Me.chkopcaodados12.Text = "Verificar se possui Impressão Digital Capturada"
        Me.chkopcaodados12.UseVisualStyleBackColor = True
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(6, 120)
        Me.CarbonCarregando1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(375, 181)
        Me.CarbonCarregando1.TabIndex = 4
        Me.CarbonCarregando1.Visible = False
        '
        'FrmJanelaRelatoriosFuncionarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(994, 641)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.Controls.Add(Me.TabERelatorios)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmJanelaRelatoriosFuncionarios"
        Me.Text = "Relatório de Funcionários"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabERelatorios.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.frameanalisahe.ResumeLayout(False)
        Me.frameanalisahe.PerformLayout()
        Me.framecomandos.ResumeLayout(False)
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameperiodo.ResumeLayout(False)
        Me.frameperiodo.PerformLayout()
        Me.FrameFuncionariosAtivos.ResumeLayout(False)
        Me.FrameFuncionariosAtivos.PerformLayout()
        Me.frameopcoes01.ResumeLayout(False)
        Me.frameopcoes01.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.Picfotoempresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameperidogeral.ResumeLayout(False)
        Me.frameperidogeral.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.framerelatorioferiaspoeriodo.ResumeLayout(False)
        Me.framerelatorioferiaspoeriodo.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.FrameOpcoesrelatorio.ResumeLayout(False)
        Me.FrameOpcoesrelatorio.PerformLayout()
        Me.Combomesano.ResumeLayout(False)
        Me.Combomesano.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Frameopcoesdorelatorio.ResumeLayout(False)
        Me.Frameopcoesdorelatorio.PerformLayout()
        Me.Frameescolhesetor.ResumeLayout(False)
        Me.Frameescolhesetor.PerformLayout()
        Me.Frameindivisual.ResumeLayout(False)
        Me.Frameindivisual.PerformLayout()
        Me.Frameempresa.ResumeLayout(False)
        Me.Frameempresa.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
