Partial Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCadCargaHoraria))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.CmdBuscaEscala = New System.Windows.Forms.Button()
        Me.CmdRecarregalistaCH = New System.Windows.Forms.Button()
        Me.cmdimprimelistach = New System.Windows.Forms.Button()
        Me.cmdcalculach = New System.Windows.Forms.Button()
        Me.cmdchbaixo = New System.Windows.Forms.Button()
        Me.cmdchcima = New System.Windows.Forms.Button()
        Me.cmdfolga = New System.Windows.Forms.Button()
        Me.lblclique = New System.Windows.Forms.Label()
        Me.listach = New System.Windows.Forms.ListView()
        Me.mnucodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuch = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnucor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuentrada1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusaida1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuentrada2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnusaida2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optativo1 = New System.Windows.Forms.RadioButton()
        Me.optativo0 = New System.Windows.Forms.RadioButton()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.framemescarga = New System.Windows.Forms.Panel()
        Me.Cmdexcluescalames = New System.Windows.Forms.Button()
        Me.cmdcalculatempotrabalhoch = New System.Windows.Forms.Button()
        Me.cmdimprimeescala = New System.Windows.Forms.Button()
        Me.cmdassistente = New System.Windows.Forms.Button()
        Me.lblch = New System.Windows.Forms.Label()
        Me.piccor = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.calendario = New Pabo.Calendar.MonthCalendar()
        Me.lblcodigoescalapormes = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.Lblstatusescala = New System.Windows.Forms.ToolStripLabel()
        Me.framecadastroferias = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.CmdSalvaFerias = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Lblstatusferias = New System.Windows.Forms.ToolStripLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.framecodigointerno = New System.Windows.Forms.Panel()
        Me.lbldatacadastroferias = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblcodigoferias = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbldescricaojanela = New System.Windows.Forms.Label()
        Me.frameperiodoferias = New System.Windows.Forms.Panel()
        Me.frameselecionafuncionario = New System.Windows.Forms.Panel()
        Me.Cmdexibeferias = New System.Windows.Forms.Button()
        Me.txtcodfuncionario = New System.Windows.Forms.TextBox()
        Me.cmdbusca = New System.Windows.Forms.Button()
        Me.txtnomefuncionario = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.framecoletivas = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.frameescolhesetor = New System.Windows.Forms.Panel()
        Me.combosetor = New System.Windows.Forms.ComboBox()
        Me.chkescolhesetor = New System.Windows.Forms.CheckBox()
        Me.cmdverlista = New System.Windows.Forms.Button()
        Me.Optferiascoletivas = New System.Windows.Forms.RadioButton()
        Me.framecomandos1 = New System.Windows.Forms.Panel()
        Me.lbloutro = New System.Windows.Forms.Label()
        Me.txtobs = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.opttipo2 = New System.Windows.Forms.RadioButton()
        Me.opttipo1 = New System.Windows.Forms.RadioButton()
        Me.opttipo0 = New System.Windows.Forms.RadioButton()
        Me.framecomandos2 = New System.Windows.Forms.Panel()
        Me.cmdemitefuncionariosferias = New System.Windows.Forms.Button()
        Me.cmdsaijanelarelatferias = New System.Windows.Forms.Button()
        Me.Framecalendarios = New System.Windows.Forms.Panel()
        Me.lblperiodofinalferias = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblperiodoinicialferias = New System.Windows.Forms.Label()
        Me.calendarioinicial = New Pabo.Calendar.MonthCalendar()
        Me.calendariofinal = New Pabo.Calendar.MonthCalendar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CarbonFind1 = New CarbonFind.CarbonFind()
        Me.frameferiascadastradas = New System.Windows.Forms.Panel()
        Me.lblcodfunc = New System.Windows.Forms.Label()
        Me.cmdcancelafer = New System.Windows.Forms.Button()
        Me.cmdvisualizaferias = New System.Windows.Forms.Button()
        Me.lblnomefuncionario = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.listaferias = New System.Windows.Forms.ListView()
        Me.coldatamodificada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colcodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Colcodfuncferias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coldatainicio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coldatafim = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colobs = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coltipoferias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Coldatacada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.framelistafuncionarios = New System.Windows.Forms.Panel()
        Me.cmdvolta = New System.Windows.Forms.Button()
        Me.lblnumfuncionarios = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.chkselecionatodos = New System.Windows.Forms.CheckBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.comboempresas = New System.Windows.Forms.ComboBox()
        Me.listafuncionarios = New System.Windows.Forms.ListView()
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnunome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.framecadastroferiados = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.framenovoferiado = New System.Windows.Forms.Panel()
        Me.Cmdiniciarnovoferiado = New System.Windows.Forms.Button()
        Me.Lbldesc = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblcodigoferiado = New System.Windows.Forms.Label()
        Me.txtferiado = New System.Windows.Forms.MaskedTextBox()
        Me.chkrepetir = New System.Windows.Forms.CheckBox()
        Me.cmdlistaferiados = New System.Windows.Forms.Button()
        Me.calendario2 = New Pabo.Calendar.MonthCalendar()
        Me.txtmotivo = New System.Windows.Forms.TextBox()
        Me.cmdexcluiferiado = New System.Windows.Forms.Button()
        Me.cmdadicionaferiado = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.frameferiadoscadastrados = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdvoltalistaferiado = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Listaferiadoscadastrados = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdsai = New System.Windows.Forms.Button()
        Me.TabFerramentas = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FrameAssistenteCriacao = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ListaCH2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabassistente = New System.Windows.Forms.TabControl()
        Me.tabsemanal = New System.Windows.Forms.TabPage()
        Me.frameassistentecarga = New System.Windows.Forms.Panel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.comboano3 = New System.Windows.Forms.ComboBox()
        Me.combomes3 = New System.Windows.Forms.ComboBox()
        Me.lblcliquesemana1 = New System.Windows.Forms.Label()
        Me.lblcliquesemana7 = New System.Windows.Forms.Label()
        Me.lblcliquesemana6 = New System.Windows.Forms.Label()
        Me.lblcliquesemana5 = New System.Windows.Forms.Label()
        Me.lblcliquesemana4 = New System.Windows.Forms.Label()
        Me.lblcliquesemana3 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ctdnummes = New System.Windows.Forms.NumericUpDown()
        Me.piccor2 = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.picsemana7 = New System.Windows.Forms.PictureBox()
        Me.picsemana5 = New System.Windows.Forms.PictureBox()
        Me.picsemana4 = New System.Windows.Forms.PictureBox()
        Me.picsemana3 = New System.Windows.Forms.PictureBox()
        Me.picsemana1 = New System.Windows.Forms.PictureBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblchsemana1 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblchsemana7 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblchsemana2 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.picsemana6 = New System.Windows.Forms.PictureBox()
        Me.lblchsemana6 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblchsemana5 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblchsemana4 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmdcancela = New System.Windows.Forms.Button()
        Me.cmdgeraescala = New System.Windows.Forms.Button()
        Me.lblchsemana3 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblcliquesemana2 = New System.Windows.Forms.Label()
        Me.picsemana2 = New System.Windows.Forms.PictureBox()
        Me.tabdiafolga = New System.Windows.Forms.TabPage()
        Me.framecriaescala = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtdatafinal = New System.Windows.Forms.MaskedTextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtdatainicial = New System.Windows.Forms.MaskedTextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtdiastrabalho02 = New System.Windows.Forms.TextBox()
        Me.txtdiastrabalho01 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.picfator1 = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.lblcodigochescalafator1 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblcodigochescalafator2 = New System.Windows.Forms.Label()
        Me.cmdvoltaescala = New System.Windows.Forms.Button()
        Me.cmdgerarescallatrabalho = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdvoltarass = New System.Windows.Forms.Button()
        Me.combocargahoraria = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtnomenovacarga = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cmdselecionacargahoraria = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.framecadastroch = New System.Windows.Forms.Panel()
        Me.FrameCH = New System.Windows.Forms.Panel()
        Me.txtch = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Cmdnovocadastroturno = New System.Windows.Forms.ToolStripButton()
        Me.Cmdvoltarcadastroturno = New System.Windows.Forms.ToolStripButton()
        Me.cmdavancarcadastroturnos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdlocalizarturno = New System.Windows.Forms.ToolStripButton()
        Me.cmdsalvarturno = New System.Windows.Forms.ToolStripButton()
        Me.cmdmodificarturno = New System.Windows.Forms.ToolStripButton()
        Me.cmdexcluirturno = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.LblStatusturnos = New System.Windows.Forms.ToolStripLabel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtsaida1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtentrada1 = New System.Windows.Forms.MaskedTextBox()
        Me.frameentrada02 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtentrada2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtsaida2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmdselecionacor = New System.Windows.Forms.Button()
        Me.cmdcalculatempo = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblcodigoch = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Frameturnoscadastrados = New System.Windows.Forms.Panel()
        Me.Cmdvoltaturno = New System.Windows.Forms.Button()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.ListaTurnos = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.framepreassinalados = New System.Windows.Forms.Panel()
        Me.lbldescpre = New System.Windows.Forms.Label()
        Me.cmdlistaintervalos = New System.Windows.Forms.Button()
        Me.framecadinetrvalos = New System.Windows.Forms.Panel()
        Me.cmdadicionaintervalo = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cmdexcluiintervalos = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txthorafim = New System.Windows.Forms.MaskedTextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lblcodigoassinalados = New System.Windows.Forms.Label()
        Me.txthorainicio = New System.Windows.Forms.MaskedTextBox()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.framelistainstevalos = New System.Windows.Forms.Panel()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cmdvoltaassinalados = New System.Windows.Forms.Button()
        Me.listviewintervalos = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label59 = New System.Windows.Forms.Label()
        Me.frameprincipal.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.framemescarga.SuspendLayout()
        CType(Me.piccor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraFerramentas.SuspendLayout()
        Me.framecadastroferias.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.framecodigointerno.SuspendLayout()
        Me.frameperiodoferias.SuspendLayout()
        Me.frameselecionafuncionario.SuspendLayout()
        Me.framecoletivas.SuspendLayout()
        Me.frameescolhesetor.SuspendLayout()
        Me.framecomandos1.SuspendLayout()
        Me.framecomandos2.SuspendLayout()
        Me.Framecalendarios.SuspendLayout()
        Me.frameferiascadastradas.SuspendLayout()
        Me.framelistafuncionarios.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framecadastroferiados.SuspendLayout()
        Me.framenovoferiado.SuspendLayout()
        Me.frameferiadoscadastrados.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabFerramentas.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.FrameAssistenteCriacao.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tabassistente.SuspendLayout()
        Me.tabsemanal.SuspendLayout()
        Me.frameassistentecarga.SuspendLayout()
        CType(Me.ctdnummes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piccor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picsemana2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabdiafolga.SuspendLayout()
        Me.framecriaescala.SuspendLayout()
        CType(Me.picfator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.framecadastroch.SuspendLayout()
        Me.FrameCH.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.frameentrada02.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Frameturnoscadastrados.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.framepreassinalados.SuspendLayout()
        Me.framecadinetrvalos.SuspendLayout()
        Me.framelistainstevalos.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.AutoScroll = True
        Me.frameprincipal.AutoSize = True
        Me.frameprincipal.BackColor = System.Drawing.Color.Transparent
        Me.frameprincipal.Controls.Add(Me.framecomandos)
        Me.frameprincipal.Controls.Add(Me.Panel1)
        Me.frameprincipal.Controls.Add(Me.Label4)
        Me.frameprincipal.Controls.Add(Me.BarraFerramentas)
        Me.frameprincipal.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.frameprincipal.Location = New System.Drawing.Point(17, 6)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(1030, 373)
        Me.frameprincipal.TabIndex = 1
        '
        'framecomandos
        '
        Me.framecomandos.BackColor = System.Drawing.Color.Transparent
        Me.framecomandos.Controls.Add(Me.CmdBuscaEscala)
        Me.framecomandos.Controls.Add(Me.CmdRecarregalistaCH)
        Me.framecomandos.Controls.Add(Me.cmdimprimelistach)
        Me.framecomandos.Controls.Add(Me.cmdcalculach)
        Me.framecomandos.Controls.Add(Me.cmdchbaixo)
        Me.framecomandos.Controls.Add(Me.cmdchcima)
        Me.framecomandos.Controls.Add(Me.cmdfolga)
        Me.framecomandos.Controls.Add(Me.lblclique)
        Me.framecomandos.Controls.Add(Me.listach)
        Me.framecomandos.Controls.Add(Me.Label7)
        Me.framecomandos.Location = New System.Drawing.Point(608, 75)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(419, 282)
        Me.framecomandos.TabIndex = 24
        Me.framecomandos.Visible = False
        '
        'CmdBuscaEscala
        '
        Me.CmdBuscaEscala.Image = CType(resources.GetObject("CmdBuscaEscala.Image"), System.Drawing.Image)
        Me.CmdBuscaEscala.Location = New System.Drawing.Point(345, 79)
        Me.CmdBuscaEscala.Name = "CmdBuscaEscala"
        Me.CmdBuscaEscala.Size = New System.Drawing.Size(71, 38)
        Me.CmdBuscaEscala.TabIndex = 64
        Me.CmdBuscaEscala.UseVisualStyleBackColor = True
        '
        'CmdRecarregalistaCH
        '
        Me.CmdRecarregalistaCH.Image = CType(resources.GetObject("CmdRecarregalistaCH.Image"), System.Drawing.Image)
        Me.CmdRecarregalistaCH.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdRecarregalistaCH.Location = New System.Drawing.Point(345, 30)
        Me.CmdRecarregalistaCH.Name = "CmdRecarregalistaCH"
        Me.CmdRecarregalistaCH.Size = New System.Drawing.Size(71, 38)
        Me.CmdRecarregalistaCH.TabIndex = 63
        Me.CmdRecarregalistaCH.Text = "Recarregar"
        Me.CmdRecarregalistaCH.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRecarregalistaCH.UseVisualStyleBackColor = True
        '
        'cmdimprimelistach
        '
        Me.cmdimprimelistach.Image = CType(resources.GetObject("cmdimprimelistach.Image"), System.Drawing.Image)
        Me.cmdimprimelistach.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdimprimelistach.Location = New System.Drawing.Point(345, 240)
        Me.cmdimprimelistach.Name = "cmdimprimelistach"
        Me.cmdimprimelistach.Size = New System.Drawing.Size(71, 38)
        Me.cmdimprimelistach.TabIndex = 62
        Me.cmdimprimelistach.Text = "Imprimir"
        Me.cmdimprimelistach.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdimprimelistach.UseVisualStyleBackColor = True
        '
        'cmdcalculach
        '
        Me.cmdcalculach.Enabled = False
        Me.cmdcalculach.Image = CType(resources.GetObject("cmdcalculach.Image"), System.Drawing.Image)
        Me.cmdcalculach.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdcalculach.Location = New System.Drawing.Point(345, 200)
        Me.cmdcalculach.Name = "cmdcalculach"
        Me.cmdcalculach.Size = New System.Drawing.Size(71, 38)
        Me.cmdcalculach.TabIndex = 61
        Me.cmdcalculach.Text = "Calcular"
        Me.cmdcalculach.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdcalculach.UseVisualStyleBackColor = True
        '
        'cmdchbaixo
        '
        Me.cmdchbaixo.Image = CType(resources.GetObject("cmdchbaixo.Image"), System.Drawing.Image)
        Me.cmdchbaixo.Location = New System.Drawing.Point(345, 159)
        Me.cmdchbaixo.Name = "cmdchbaixo"
        Me.cmdchbaixo.Size = New System.Drawing.Size(71, 38)
        Me.cmdchbaixo.TabIndex = 44
        Me.cmdchbaixo.UseVisualStyleBackColor = True
        '
        'cmdchcima
        '
        Me.cmdchcima.Image = CType(resources.GetObject("cmdchcima.Image"), System.Drawing.Image)
        Me.cmdchcima.Location = New System.Drawing.Point(345, 119)
        Me.cmdchcima.Name = "cmdchcima"
        Me.cmdchcima.Size = New System.Drawing.Size(71, 38)
        Me.cmdchcima.TabIndex = 43
        Me.cmdchcima.UseVisualStyleBackColor = True
        '
        'cmdfolga
        '
        Me.cmdfolga.BackColor = System.Drawing.Color.Red
        Me.cmdfolga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdfolga.ForeColor = System.Drawing.Color.White
        Me.cmdfolga.Location = New System.Drawing.Point(8, 32)
        Me.cmdfolga.Name = "cmdfolga"
        Me.cmdfolga.Size = New System.Drawing.Size(329, 32)
        Me.cmdfolga.TabIndex = 42
        Me.cmdfolga.Text = "Clique para selecionar dias de FOLGA"
        Me.cmdfolga.UseVisualStyleBackColor = False
        '
        'lblclique
        '
        Me.lblclique.BackColor = System.Drawing.Color.Gray
        Me.lblclique.ForeColor = System.Drawing.Color.White
        Me.lblclique.Location = New System.Drawing.Point(8, 246)
        Me.lblclique.Name = "lblclique"
        Me.lblclique.Size = New System.Drawing.Size(329, 32)
        Me.lblclique.TabIndex = 41
        Me.lblclique.Text = "CLIQUE NA LISTA PARA SELECIONAR O TURNO (CH) DO DIA"
        Me.lblclique.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'listach
        '
        Me.listach.CheckBoxes = True
        Me.listach.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mnucodigo, Me.mnuch, Me.mnucor, Me.mnuentrada1, Me.mnusaida1, Me.mnuentrada2, Me.mnusaida2})
        Me.listach.FullRowSelect = True
        Me.listach.GridLines = True
        Me.listach.HideSelection = False
        Me.listach.Location = New System.Drawing.Point(8, 73)
        Me.listach.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listach.Name = "listach"
        Me.listach.Size = New System.Drawing.Size(329, 171)
        Me.listach.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listach.TabIndex = 10
        Me.listach.UseCompatibleStateImageBehavior = False
        Me.listach.View = System.Windows.Forms.View.Details
        '
        'mnucodigo
        '
        Me.mnucodigo.Text = "Código"
        Me.mnucodigo.Width = 0
        '
        'mnuch
        '
        Me.mnuch.Text = "CH"
        Me.mnuch.Width = 52
        '
        'mnucor
        '
        Me.mnucor.Text = "Cor"
        Me.mnucor.Width = 0
        '
        'mnuentrada1
        '
        Me.mnuentrada1.Text = "Entrada 01"
        Me.mnuentrada1.Width = 65
        '
        'mnusaida1
        '
        Me.mnusaida1.Text = "Saída 01"
        Me.mnusaida1.Width = 58
        '
        'mnuentrada2
        '
        Me.mnuentrada2.Text = "Entrada 02"
        Me.mnuentrada2.Width = 70
        '
        'mnusaida2
        '
        Me.mnusaida2.Text = "Saída 02"
        Me.mnusaida2.Width = 61
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(193, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Lista de Horários Cadastrados: (Turnos)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optativo1)
        Me.Panel1.Controls.Add(Me.optativo0)
        Me.Panel1.Controls.Add(Me.lblcodigo)
        Me.Panel1.Controls.Add(Me.txtnome)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbldatacadastro)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.framemescarga)
        Me.Panel1.Location = New System.Drawing.Point(8, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(594, 292)
        Me.Panel1.TabIndex = 43
        '
        'optativo1
        '
        Me.optativo1.AutoSize = True
        Me.optativo1.ForeColor = System.Drawing.Color.Firebrick
        Me.optativo1.Location = New System.Drawing.Point(502, 9)
        Me.optativo1.Name = "optativo1"
        Me.optativo1.Size = New System.Drawing.Size(57, 17)
        Me.optativo1.TabIndex = 32
        Me.optativo1.Text = "&Inativa"
        Me.optativo1.UseVisualStyleBackColor = True
        '
        'optativo0
        '
        Me.optativo0.AutoSize = True
        Me.optativo0.Checked = True
        Me.optativo0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optativo0.Location = New System.Drawing.Point(425, 9)
        Me.optativo0.Name = "optativo0"
        Me.optativo0.Size = New System.Drawing.Size(49, 17)
        Me.optativo0.TabIndex = 31
        Me.optativo0.TabStop = True
        Me.optativo0.Text = "&Ativa"
        Me.optativo0.UseVisualStyleBackColor = True
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.ForeColor = System.Drawing.Color.Green
        Me.lblcodigo.Location = New System.Drawing.Point(46, 13)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(78, 13)
        Me.lblcodigo.TabIndex = 1
        Me.lblcodigo.Text = "Novo Cadastro"
        '
        'txtnome
        '
        Me.txtnome.Location = New System.Drawing.Point(129, 36)
        Me.txtnome.MaxLength = 50
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(441, 20)
        Me.txtnome.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Nome para identificação:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.AutoSize = True
        Me.lbldatacadastro.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastro.Location = New System.Drawing.Point(289, 13)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(65, 13)
        Me.lbldatacadastro.TabIndex = 9
        Me.lbldatacadastro.Text = "00/00/0000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(187, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Data de Cadastro:"
        '
        'framemescarga
        '
        Me.framemescarga.BackColor = System.Drawing.Color.Transparent
        Me.framemescarga.Controls.Add(Me.Cmdexcluescalames)
        Me.framemescarga.Controls.Add(Me.cmdcalculatempotrabalhoch)
        Me.framemescarga.Controls.Add(Me.cmdimprimeescala)
        Me.framemescarga.Controls.Add(Me.cmdassistente)
        Me.framemescarga.Controls.Add(Me.lblch)
        Me.framemescarga.Controls.Add(Me.piccor)
        Me.framemescarga.Controls.Add(Me.Label2)
        Me.framemescarga.Controls.Add(Me.calendario)
        Me.framemescarga.Controls.Add(Me.lblcodigoescalapormes)
        Me.framemescarga.Location = New System.Drawing.Point(7, 62)
        Me.framemescarga.Name = "framemescarga"
        Me.framemescarga.Size = New System.Drawing.Size(581, 221)
        Me.framemescarga.TabIndex = 39
        Me.framemescarga.Visible = False
        '
        'Cmdexcluescalames
        '
        Me.Cmdexcluescalames.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmdexcluescalames.Image = CType(resources.GetObject("Cmdexcluescalames.Image"), System.Drawing.Image)
        Me.Cmdexcluescalames.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdexcluescalames.Location = New System.Drawing.Point(440, 122)
        Me.Cmdexcluescalames.Name = "Cmdexcluescalames"
        Me.Cmdexcluescalames.Size = New System.Drawing.Size(133, 31)
        Me.Cmdexcluescalames.TabIndex = 62
        Me.Cmdexcluescalames.Text = "&Excluir Escala Mês"
        Me.Cmdexcluescalames.UseVisualStyleBackColor = True
        '
        'cmdcalculatempotrabalhoch
        '
        Me.cmdcalculatempotrabalhoch.Image = CType(resources.GetObject("cmdcalculatempotrabalhoch.Image"), System.Drawing.Image)
        Me.cmdcalculatempotrabalhoch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcalculatempotrabalhoch.Location = New System.Drawing.Point(440, 50)
        Me.cmdcalculatempotrabalhoch.Name = "cmdcalculatempotrabalhoch"
        Me.cmdcalculatempotrabalhoch.Size = New System.Drawing.Size(133, 29)
        Me.cmdcalculatempotrabalhoch.TabIndex = 61
        Me.cmdcalculatempotrabalhoch.Text = "&Calcular"
        Me.cmdcalculatempotrabalhoch.UseVisualStyleBackColor = True
        '
        'cmdimprimeescala
        '
        Me.cmdimprimeescala.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdimprimeescala.Image = CType(resources.GetObject("cmdimprimeescala.Image"), System.Drawing.Image)
        Me.cmdimprimeescala.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdimprimeescala.Location = New System.Drawing.Point(439, 85)
        Me.cmdimprimeescala.Name = "cmdimprimeescala"
        Me.cmdimprimeescala.Size = New System.Drawing.Size(134, 31)
        Me.cmdimprimeescala.TabIndex = 47
        Me.cmdimprimeescala.Text = "&Imprimir Escala"
        Me.cmdimprimeescala.UseVisualStyleBackColor = True
        Me.cmdimprimeescala.Visible = False
        '
        'cmdassistente
        '
        Me.cmdassistente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdassistente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdassistente.Image = CType(resources.GetObject("cmdassistente.Image"), System.Drawing.Image)
        Me.cmdassistente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdassistente.Location = New System.Drawing.Point(307, 49)
        Me.cmdassistente.Name = "cmdassistente"
        Me.cmdassistente.Size = New System.Drawing.Size(124, 154)
        Me.cmdassistente.TabIndex = 41
        Me.cmdassistente.Text = "Assistente de Criação de Carga Horária"
        Me.cmdassistente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdassistente.UseVisualStyleBackColor = False
        '
        'lblch
        '
        Me.lblch.Location = New System.Drawing.Point(437, 13)
        Me.lblch.Name = "lblch"
        Me.lblch.Size = New System.Drawing.Size(76, 24)
        Me.lblch.TabIndex = 5
        Me.lblch.Text = "XXXX"
        Me.lblch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'piccor
        '
        Me.piccor.BackColor = System.Drawing.Color.White
        Me.piccor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.piccor.Location = New System.Drawing.Point(398, 9)
        Me.piccor.Name = "piccor"
        Me.piccor.Size = New System.Drawing.Size(33, 34)
        Me.piccor.TabIndex = 4
        Me.piccor.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(305, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "CH Selecionado:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'calendario
        '
        Me.calendario.ActiveMonth.Month = 2
        Me.calendario.ActiveMonth.Year = 2013
        Me.calendario.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.calendario.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendario.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendario.Header.TextColor = System.Drawing.Color.White
        Me.calendario.ImageList = Nothing
        Me.calendario.Location = New System.Drawing.Point(7, 3)
        Me.calendario.MaxDate = New Date(2099, 2, 20, 0, 0, 0, 0)
        Me.calendario.MinDate = New Date(2003, 2, 20, 11, 24, 1, 58)
        Me.calendario.Month.BackgroundImage = Nothing
        Me.calendario.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendario.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendario.Name = "calendario"
        Me.calendario.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calendario.SelectTrailingDates = False
        Me.calendario.ShowFooter = False
        Me.calendario.ShowTrailingDates = False
        Me.calendario.Size = New System.Drawing.Size(287, 200)
        Me.calendario.TabIndex = 0
        Me.calendario.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendario.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'lblcodigoescalapormes
        '
        Me.lblcodigoescalapormes.Location = New System.Drawing.Point(489, 1)
        Me.lblcodigoescalapormes.Name = "lblcodigoescalapormes"
        Me.lblcodigoescalapormes.Size = New System.Drawing.Size(115, 24)
        Me.lblcodigoescalapormes.TabIndex = 44
        Me.lblcodigoescalapormes.Text = "XXXX"
        Me.lblcodigoescalapormes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcodigoescalapormes.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 33)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Escala Mensal de Trabalho "
        '
        'BarraFerramentas
        '
        Me.BarraFerramentas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.Lblstatusescala})
        Me.BarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFerramentas.Name = "BarraFerramentas"
        Me.BarraFerramentas.Size = New System.Drawing.Size(1030, 39)
        Me.BarraFerramentas.Stretch = True
        Me.BarraFerramentas.TabIndex = 44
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
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(39, 36)
        Me.ToolStripLabel3.Text = "Status"
        '
        'Lblstatusescala
        '
        Me.Lblstatusescala.Name = "Lblstatusescala"
        Me.Lblstatusescala.Size = New System.Drawing.Size(82, 36)
        Me.Lblstatusescala.Text = "Novo Registro"
        '
        'framecadastroferias
        '
        Me.framecadastroferias.BackColor = System.Drawing.Color.Transparent
        Me.framecadastroferias.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framecadastroferias.Controls.Add(Me.ToolStrip)
        Me.framecadastroferias.Controls.Add(Me.Label5)
        Me.framecadastroferias.Controls.Add(Me.framecodigointerno)
        Me.framecadastroferias.Controls.Add(Me.lbldescricaojanela)
        Me.framecadastroferias.Controls.Add(Me.frameperiodoferias)
        Me.framecadastroferias.Controls.Add(Me.frameferiascadastradas)
        Me.framecadastroferias.Controls.Add(Me.framelistafuncionarios)
        Me.framecadastroferias.Location = New System.Drawing.Point(12, 8)
        Me.framecadastroferias.Name = "framecadastroferias"
        Me.framecadastroferias.Size = New System.Drawing.Size(1000, 554)
        Me.framecadastroferias.TabIndex = 4
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.CmdSalvaFerias, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator4, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.Lblstatusferias})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1000, 39)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 112
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(122, 36)
        Me.ToolStripButton1.Text = "&Novo Cadastro"
        Me.ToolStripButton1.ToolTipText = "Iniciar novo cadastro"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(73, 36)
        Me.ToolStripButton2.Text = "&Voltar"
        Me.ToolStripButton2.ToolTipText = "Voltar Registro"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(86, 36)
        Me.ToolStripButton3.Text = "&Avançar"
        Me.ToolStripButton3.ToolTipText = "Avançar Registro"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(89, 36)
        Me.ToolStripButton4.Text = "&Localizar"
        Me.ToolStripButton4.ToolTipText = "Localizar Cadastro"
        '
        'CmdSalvaFerias
        '
        Me.CmdSalvaFerias.Image = CType(resources.GetObject("CmdSalvaFerias.Image"), System.Drawing.Image)
        Me.CmdSalvaFerias.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdSalvaFerias.Name = "CmdSalvaFerias"
        Me.CmdSalvaFerias.Size = New System.Drawing.Size(74, 36)
        Me.CmdSalvaFerias.Text = "&Salvar"
        Me.CmdSalvaFerias.ToolTipText = "Salvar Alterações"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(94, 36)
        Me.ToolStripButton6.Text = "&Modificar"
        Me.ToolStripButton6.ToolTipText = "Modificar Registro"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(78, 36)
        Me.ToolStripButton7.Text = "&Excluir"
        Me.ToolStripButton7.ToolTipText = "Excluir Registro"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Green
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 36)
        Me.ToolStripLabel1.Text = "Status:"
        '
        'Lblstatusferias
        '
        Me.Lblstatusferias.BackColor = System.Drawing.Color.Green
        Me.Lblstatusferias.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Lblstatusferias.Name = "Lblstatusferias"
        Me.Lblstatusferias.Size = New System.Drawing.Size(82, 36)
        Me.Lblstatusferias.Text = "Novo Registro"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(412, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 111
        Me.Label5.Text = "(Longos Períodos)"
        '
        'framecodigointerno
        '
        Me.framecodigointerno.Controls.Add(Me.lbldatacadastroferias)
        Me.framecodigointerno.Controls.Add(Me.Label35)
        Me.framecodigointerno.Controls.Add(Me.lblcodigoferias)
        Me.framecodigointerno.Controls.Add(Me.Label21)
        Me.framecodigointerno.Location = New System.Drawing.Point(512, 57)
        Me.framecodigointerno.Name = "framecodigointerno"
        Me.framecodigointerno.Size = New System.Drawing.Size(455, 29)
        Me.framecodigointerno.TabIndex = 84
        '
        'lbldatacadastroferias
        '
        Me.lbldatacadastroferias.AutoSize = True
        Me.lbldatacadastroferias.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastroferias.Location = New System.Drawing.Point(264, 2)
        Me.lbldatacadastroferias.Name = "lbldatacadastroferias"
        Me.lbldatacadastroferias.Size = New System.Drawing.Size(37, 13)
        Me.lbldatacadastroferias.TabIndex = 81
        Me.lbldatacadastroferias.Text = "00000"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(185, 2)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(78, 13)
        Me.Label35.TabIndex = 80
        Me.Label35.Text = "Data Cadastro:"
        '
        'lblcodigoferias
        '
        Me.lblcodigoferias.AutoSize = True
        Me.lblcodigoferias.ForeColor = System.Drawing.Color.Green
        Me.lblcodigoferias.Location = New System.Drawing.Point(89, 2)
        Me.lblcodigoferias.Name = "lblcodigoferias"
        Me.lblcodigoferias.Size = New System.Drawing.Size(75, 13)
        Me.lblcodigoferias.TabIndex = 79
        Me.lblcodigoferias.Text = "Novo Registro"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(5, 2)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 13)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "Código Interno:"
        '
        'lbldescricaojanela
        '
        Me.lbldescricaojanela.AutoSize = True
        Me.lbldescricaojanela.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescricaojanela.ForeColor = System.Drawing.Color.Navy
        Me.lbldescricaojanela.Location = New System.Drawing.Point(12, 44)
        Me.lbldescricaojanela.Name = "lbldescricaojanela"
        Me.lbldescricaojanela.Size = New System.Drawing.Size(404, 31)
        Me.lbldescricaojanela.TabIndex = 80
        Me.lbldescricaojanela.Text = "Cadastro de Férias / Licenças"
        '
        'frameperiodoferias
        '
        Me.frameperiodoferias.BackColor = System.Drawing.Color.Transparent
        Me.frameperiodoferias.Controls.Add(Me.frameselecionafuncionario)
        Me.frameperiodoferias.Controls.Add(Me.framecoletivas)
        Me.frameperiodoferias.Controls.Add(Me.framecomandos1)
        Me.frameperiodoferias.Controls.Add(Me.framecomandos2)
        Me.frameperiodoferias.Controls.Add(Me.Framecalendarios)
        Me.frameperiodoferias.Controls.Add(Me.CarbonFind1)
        Me.frameperiodoferias.Location = New System.Drawing.Point(12, 92)
        Me.frameperiodoferias.Name = "frameperiodoferias"
        Me.frameperiodoferias.Size = New System.Drawing.Size(924, 447)
        Me.frameperiodoferias.TabIndex = 81
        '
        'frameselecionafuncionario
        '
        Me.frameselecionafuncionario.Controls.Add(Me.Cmdexibeferias)
        Me.frameselecionafuncionario.Controls.Add(Me.txtcodfuncionario)
        Me.frameselecionafuncionario.Controls.Add(Me.cmdbusca)
        Me.frameselecionafuncionario.Controls.Add(Me.txtnomefuncionario)
        Me.frameselecionafuncionario.Controls.Add(Me.Label15)
        Me.frameselecionafuncionario.Location = New System.Drawing.Point(6, 47)
        Me.frameselecionafuncionario.Name = "frameselecionafuncionario"
        Me.frameselecionafuncionario.Size = New System.Drawing.Size(913, 30)
        Me.frameselecionafuncionario.TabIndex = 98
        '
        'Cmdexibeferias
        '
        Me.Cmdexibeferias.Enabled = False
        Me.Cmdexibeferias.ForeColor = System.Drawing.Color.Black
        Me.Cmdexibeferias.Image = CType(resources.GetObject("Cmdexibeferias.Image"), System.Drawing.Image)
        Me.Cmdexibeferias.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdexibeferias.Location = New System.Drawing.Point(610, 4)
        Me.Cmdexibeferias.Name = "Cmdexibeferias"
        Me.Cmdexibeferias.Size = New System.Drawing.Size(295, 23)
        Me.Cmdexibeferias.TabIndex = 110
        Me.Cmdexibeferias.Text = "&Exibir Férias/Licenças cadastradas para este funcionário"
        Me.Cmdexibeferias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdexibeferias.UseVisualStyleBackColor = True
        '
        'txtcodfuncionario
        '
        Me.txtcodfuncionario.Location = New System.Drawing.Point(72, 7)
        Me.txtcodfuncionario.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtcodfuncionario.MaxLength = 8
        Me.txtcodfuncionario.Name = "txtcodfuncionario"
        Me.txtcodfuncionario.Size = New System.Drawing.Size(65, 20)
        Me.txtcodfuncionario.TabIndex = 88
        '
        'cmdbusca
        '
        Me.cmdbusca.ForeColor = System.Drawing.Color.Black
        Me.cmdbusca.Image = CType(resources.GetObject("cmdbusca.Image"), System.Drawing.Image)
        Me.cmdbusca.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbusca.Location = New System.Drawing.Point(460, 4)
        Me.cmdbusca.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdbusca.Name = "cmdbusca"
        Me.cmdbusca.Size = New System.Drawing.Size(140, 23)
        Me.cmdbusca.TabIndex = 89
        Me.cmdbusca.Text = "&Buscar"
        Me.cmdbusca.UseVisualStyleBackColor = True
        '
        'txtnomefuncionario
        '
        Me.txtnomefuncionario.Enabled = False
        Me.txtnomefuncionario.Location = New System.Drawing.Point(152, 7)
        Me.txtnomefuncionario.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtnomefuncionario.Name = "txtnomefuncionario"
        Me.txtnomefuncionario.Size = New System.Drawing.Size(302, 20)
        Me.txtnomefuncionario.TabIndex = 90
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 10)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 91
        Me.Label15.Text = "Funcionário:"
        '
        'framecoletivas
        '
        Me.framecoletivas.Controls.Add(Me.RadioButton2)
        Me.framecoletivas.Controls.Add(Me.frameescolhesetor)
        Me.framecoletivas.Controls.Add(Me.cmdverlista)
        Me.framecoletivas.Controls.Add(Me.Optferiascoletivas)
        Me.framecoletivas.Location = New System.Drawing.Point(6, 3)
        Me.framecoletivas.Name = "framecoletivas"
        Me.framecoletivas.Size = New System.Drawing.Size(913, 41)
        Me.framecoletivas.TabIndex = 110
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(18, 12)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton2.TabIndex = 111
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Individual"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'frameescolhesetor
        '
        Me.frameescolhesetor.Controls.Add(Me.combosetor)
        Me.frameescolhesetor.Controls.Add(Me.chkescolhesetor)
        Me.frameescolhesetor.Enabled = False
        Me.frameescolhesetor.Location = New System.Drawing.Point(204, 3)
        Me.frameescolhesetor.Name = "frameescolhesetor"
        Me.frameescolhesetor.Size = New System.Drawing.Size(494, 32)
        Me.frameescolhesetor.TabIndex = 105
        '
        'combosetor
        '
        Me.combosetor.FormattingEnabled = True
        Me.combosetor.Location = New System.Drawing.Point(145, 7)
        Me.combosetor.MaxLength = 50
        Me.combosetor.Name = "combosetor"
        Me.combosetor.Size = New System.Drawing.Size(332, 21)
        Me.combosetor.TabIndex = 106
        '
        'chkescolhesetor
        '
        Me.chkescolhesetor.AutoSize = True
        Me.chkescolhesetor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkescolhesetor.ForeColor = System.Drawing.Color.Navy
        Me.chkescolhesetor.Location = New System.Drawing.Point(21, 9)
        Me.chkescolhesetor.Name = "chkescolhesetor"
        Me.chkescolhesetor.Size = New System.Drawing.Size(95, 17)
        Me.chkescolhesetor.TabIndex = 105
        Me.chkescolhesetor.Text = "Escolher Setor"
        Me.chkescolhesetor.UseVisualStyleBackColor = True
        '
        'cmdverlista
        '
        Me.cmdverlista.Enabled = False
        Me.cmdverlista.ForeColor = System.Drawing.Color.Black
        Me.cmdverlista.Image = CType(resources.GetObject("cmdverlista.Image"), System.Drawing.Image)
        Me.cmdverlista.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdverlista.Location = New System.Drawing.Point(706, 5)
        Me.cmdverlista.Name = "cmdverlista"
        Me.cmdverlista.Size = New System.Drawing.Size(199, 30)
        Me.cmdverlista.TabIndex = 109
        Me.cmdverlista.Text = "&Exibir Lista de funcionários Ativos"
        Me.cmdverlista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdverlista.UseVisualStyleBackColor = True
        '
        'Optferiascoletivas
        '
        Me.Optferiascoletivas.AutoSize = True
        Me.Optferiascoletivas.Location = New System.Drawing.Point(98, 12)
        Me.Optferiascoletivas.Name = "Optferiascoletivas"
        Me.Optferiascoletivas.Size = New System.Drawing.Size(99, 17)
        Me.Optferiascoletivas.TabIndex = 110
        Me.Optferiascoletivas.Text = "Férias Coletivas"
        Me.Optferiascoletivas.UseVisualStyleBackColor = True
        '
        'framecomandos1
        '
        Me.framecomandos1.Controls.Add(Me.lbloutro)
        Me.framecomandos1.Controls.Add(Me.txtobs)
        Me.framecomandos1.Controls.Add(Me.Label17)
        Me.framecomandos1.Controls.Add(Me.Label22)
        Me.framecomandos1.Controls.Add(Me.opttipo2)
        Me.framecomandos1.Controls.Add(Me.opttipo1)
        Me.framecomandos1.Controls.Add(Me.opttipo0)
        Me.framecomandos1.Location = New System.Drawing.Point(9, 282)
        Me.framecomandos1.Name = "framecomandos1"
        Me.framecomandos1.Size = New System.Drawing.Size(902, 125)
        Me.framecomandos1.TabIndex = 99
        '
        'lbloutro
        '
        Me.lbloutro.ForeColor = System.Drawing.Color.Red
        Me.lbloutro.Location = New System.Drawing.Point(9, 40)
        Me.lbloutro.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbloutro.Name = "lbloutro"
        Me.lbloutro.Size = New System.Drawing.Size(148, 73)
        Me.lbloutro.TabIndex = 104
        Me.lbloutro.Text = "* Serão utilizados os 6 primeiros caracteres deste campo para exibição da opção """ &
    "Outro"" nos relatórios"
        Me.lbloutro.Visible = False
        '
        'txtobs
        '
        Me.txtobs.Location = New System.Drawing.Point(165, 3)
        Me.txtobs.Multiline = True
        Me.txtobs.Name = "txtobs"
        Me.txtobs.Size = New System.Drawing.Size(462, 104)
        Me.txtobs.TabIndex = 96
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(632, 3)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 24)
        Me.Label17.TabIndex = 102
        Me.Label17.Text = "Tipo:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 7)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(106, 20)
        Me.Label22.TabIndex = 97
        Me.Label22.Text = "Observações:"
        '
        'opttipo2
        '
        Me.opttipo2.AutoSize = True
        Me.opttipo2.Location = New System.Drawing.Point(632, 80)
        Me.opttipo2.Name = "opttipo2"
        Me.opttipo2.Size = New System.Drawing.Size(51, 17)
        Me.opttipo2.TabIndex = 95
        Me.opttipo2.Text = "Outro"
        Me.opttipo2.UseVisualStyleBackColor = True
        '
        'opttipo1
        '
        Me.opttipo1.AutoSize = True
        Me.opttipo1.Location = New System.Drawing.Point(633, 56)
        Me.opttipo1.Name = "opttipo1"
        Me.opttipo1.Size = New System.Drawing.Size(98, 17)
        Me.opttipo1.TabIndex = 94
        Me.opttipo1.Text = "Licença Prêmio"
        Me.opttipo1.UseVisualStyleBackColor = True
        '
        'opttipo0
        '
        Me.opttipo0.AutoSize = True
        Me.opttipo0.Checked = True
        Me.opttipo0.Location = New System.Drawing.Point(633, 33)
        Me.opttipo0.Name = "opttipo0"
        Me.opttipo0.Size = New System.Drawing.Size(53, 17)
        Me.opttipo0.TabIndex = 93
        Me.opttipo0.TabStop = True
        Me.opttipo0.Text = "Férias"
        Me.opttipo0.UseVisualStyleBackColor = True
        '
        'framecomandos2
        '
        Me.framecomandos2.Controls.Add(Me.cmdemitefuncionariosferias)
        Me.framecomandos2.Controls.Add(Me.cmdsaijanelarelatferias)
        Me.framecomandos2.Location = New System.Drawing.Point(6, 341)
        Me.framecomandos2.Name = "framecomandos2"
        Me.framecomandos2.Size = New System.Drawing.Size(688, 91)
        Me.framecomandos2.TabIndex = 100
        Me.framecomandos2.Visible = False
        '
        'cmdemitefuncionariosferias
        '
        Me.cmdemitefuncionariosferias.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdemitefuncionariosferias.ForeColor = System.Drawing.Color.Black
        Me.cmdemitefuncionariosferias.Image = CType(resources.GetObject("cmdemitefuncionariosferias.Image"), System.Drawing.Image)
        Me.cmdemitefuncionariosferias.Location = New System.Drawing.Point(12, 3)
        Me.cmdemitefuncionariosferias.Name = "cmdemitefuncionariosferias"
        Me.cmdemitefuncionariosferias.Size = New System.Drawing.Size(425, 85)
        Me.cmdemitefuncionariosferias.TabIndex = 71
        Me.cmdemitefuncionariosferias.Text = "&Emitir Funcionários em Férias no Período"
        Me.cmdemitefuncionariosferias.UseVisualStyleBackColor = True
        '
        'cmdsaijanelarelatferias
        '
        Me.cmdsaijanelarelatferias.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsaijanelarelatferias.ForeColor = System.Drawing.Color.White
        Me.cmdsaijanelarelatferias.Image = CType(resources.GetObject("cmdsaijanelarelatferias.Image"), System.Drawing.Image)
        Me.cmdsaijanelarelatferias.Location = New System.Drawing.Point(445, 6)
        Me.cmdsaijanelarelatferias.Name = "cmdsaijanelarelatferias"
        Me.cmdsaijanelarelatferias.Size = New System.Drawing.Size(202, 82)
        Me.cmdsaijanelarelatferias.TabIndex = 70
        Me.cmdsaijanelarelatferias.Text = "&Sair"
        Me.cmdsaijanelarelatferias.UseVisualStyleBackColor = True
        '
        'Framecalendarios
        '
        Me.Framecalendarios.Controls.Add(Me.lblperiodofinalferias)
        Me.Framecalendarios.Controls.Add(Me.Label47)
        Me.Framecalendarios.Controls.Add(Me.Label51)
        Me.Framecalendarios.Controls.Add(Me.lblperiodoinicialferias)
        Me.Framecalendarios.Controls.Add(Me.calendarioinicial)
        Me.Framecalendarios.Controls.Add(Me.calendariofinal)
        Me.Framecalendarios.Controls.Add(Me.Label9)
        Me.Framecalendarios.Controls.Add(Me.Label8)
        Me.Framecalendarios.Location = New System.Drawing.Point(10, 81)
        Me.Framecalendarios.Name = "Framecalendarios"
        Me.Framecalendarios.Size = New System.Drawing.Size(908, 197)
        Me.Framecalendarios.TabIndex = 113
        '
        'lblperiodofinalferias
        '
        Me.lblperiodofinalferias.AutoSize = True
        Me.lblperiodofinalferias.Location = New System.Drawing.Point(564, 169)
        Me.lblperiodofinalferias.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblperiodofinalferias.Name = "lblperiodofinalferias"
        Me.lblperiodofinalferias.Size = New System.Drawing.Size(65, 13)
        Me.lblperiodofinalferias.TabIndex = 103
        Me.lblperiodofinalferias.Text = "00/00/0000"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(407, 169)
        Me.Label47.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120, 13)
        Me.Label47.TabIndex = 101
        Me.Label47.Text = "Data Final Selecionada:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(23, 169)
        Me.Label51.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(125, 13)
        Me.Label51.TabIndex = 102
        Me.Label51.Text = "Data Inicial Selecionada:"
        '
        'lblperiodoinicialferias
        '
        Me.lblperiodoinicialferias.AutoSize = True
        Me.lblperiodoinicialferias.Location = New System.Drawing.Point(180, 169)
        Me.lblperiodoinicialferias.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblperiodoinicialferias.Name = "lblperiodoinicialferias"
        Me.lblperiodoinicialferias.Size = New System.Drawing.Size(65, 13)
        Me.lblperiodoinicialferias.TabIndex = 92
        Me.lblperiodoinicialferias.Text = "00/00/0000"
        '
        'calendarioinicial
        '
        Me.calendarioinicial.ActiveMonth.Month = 3
        Me.calendarioinicial.ActiveMonth.Year = 2021
        Me.calendarioinicial.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.calendarioinicial.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendarioinicial.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendarioinicial.Header.TextColor = System.Drawing.Color.White
        Me.calendarioinicial.ImageList = Nothing
        Me.calendarioinicial.Location = New System.Drawing.Point(47, 2)
        Me.calendarioinicial.MaxDate = New Date(2099, 2, 20, 11, 24, 1, 58)
        Me.calendarioinicial.MinDate = New Date(2003, 2, 20, 11, 24, 1, 58)
        Me.calendarioinicial.Month.BackgroundImage = Nothing
        Me.calendarioinicial.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendarioinicial.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendarioinicial.Name = "calendarioinicial"
        Me.calendarioinicial.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calendarioinicial.SelectTrailingDates = False
        Me.calendarioinicial.ShowFooter = False
        Me.calendarioinicial.ShowToday = False
        Me.calendarioinicial.Size = New System.Drawing.Size(269, 164)
        Me.calendarioinicial.TabIndex = 86
        Me.calendarioinicial.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendarioinicial.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calendariofinal
        '
        Me.calendariofinal.ActiveMonth.Month = 2
        Me.calendariofinal.ActiveMonth.Year = 2013
        Me.calendariofinal.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.calendariofinal.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendariofinal.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendariofinal.Header.TextColor = System.Drawing.Color.White
        Me.calendariofinal.ImageList = Nothing
        Me.calendariofinal.Location = New System.Drawing.Point(386, 4)
        Me.calendariofinal.MaxDate = New Date(2099, 2, 20, 11, 24, 1, 58)
        Me.calendariofinal.MinDate = New Date(2003, 2, 20, 11, 24, 1, 58)
        Me.calendariofinal.Month.BackgroundImage = Nothing
        Me.calendariofinal.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendariofinal.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendariofinal.Name = "calendariofinal"
        Me.calendariofinal.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calendariofinal.SelectTrailingDates = False
        Me.calendariofinal.ShowFooter = False
        Me.calendariofinal.ShowToday = False
        Me.calendariofinal.Size = New System.Drawing.Size(257, 162)
        Me.calendariofinal.TabIndex = 87
        Me.calendariofinal.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendariofinal.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(-2, 76)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 25)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "De:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(324, 76)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 25)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "Até:"
        '
        'CarbonFind1
        '
        Me.CarbonFind1.Location = New System.Drawing.Point(3, 97)
        Me.CarbonFind1.Name = "CarbonFind1"
        Me.CarbonFind1.Size = New System.Drawing.Size(754, 347)
        Me.CarbonFind1.TabIndex = 113
        Me.CarbonFind1.Visible = False
        '
        'frameferiascadastradas
        '
        Me.frameferiascadastradas.Controls.Add(Me.lblcodfunc)
        Me.frameferiascadastradas.Controls.Add(Me.cmdcancelafer)
        Me.frameferiascadastradas.Controls.Add(Me.cmdvisualizaferias)
        Me.frameferiascadastradas.Controls.Add(Me.lblnomefuncionario)
        Me.frameferiascadastradas.Controls.Add(Me.Label37)
        Me.frameferiascadastradas.Controls.Add(Me.listaferias)
        Me.frameferiascadastradas.Location = New System.Drawing.Point(30, 83)
        Me.frameferiascadastradas.Name = "frameferiascadastradas"
        Me.frameferiascadastradas.Size = New System.Drawing.Size(601, 367)
        Me.frameferiascadastradas.TabIndex = 82
        Me.frameferiascadastradas.Visible = False
        '
        'lblcodfunc
        '
        Me.lblcodfunc.AutoSize = True
        Me.lblcodfunc.ForeColor = System.Drawing.Color.Green
        Me.lblcodfunc.Location = New System.Drawing.Point(88, 17)
        Me.lblcodfunc.Name = "lblcodfunc"
        Me.lblcodfunc.Size = New System.Drawing.Size(37, 13)
        Me.lblcodfunc.TabIndex = 118
        Me.lblcodfunc.Text = "00000"
        '
        'cmdcancelafer
        '
        Me.cmdcancelafer.ForeColor = System.Drawing.Color.Black
        Me.cmdcancelafer.Image = CType(resources.GetObject("cmdcancelafer.Image"), System.Drawing.Image)
        Me.cmdcancelafer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcancelafer.Location = New System.Drawing.Point(385, 334)
        Me.cmdcancelafer.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdcancelafer.Name = "cmdcancelafer"
        Me.cmdcancelafer.Size = New System.Drawing.Size(173, 27)
        Me.cmdcancelafer.TabIndex = 117
        Me.cmdcancelafer.Text = "&Cancelar / Voltar"
        Me.cmdcancelafer.UseVisualStyleBackColor = True
        '
        'cmdvisualizaferias
        '
        Me.cmdvisualizaferias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdvisualizaferias.Image = CType(resources.GetObject("cmdvisualizaferias.Image"), System.Drawing.Image)
        Me.cmdvisualizaferias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvisualizaferias.Location = New System.Drawing.Point(20, 334)
        Me.cmdvisualizaferias.Name = "cmdvisualizaferias"
        Me.cmdvisualizaferias.Size = New System.Drawing.Size(224, 27)
        Me.cmdvisualizaferias.TabIndex = 82
        Me.cmdvisualizaferias.Text = "&Abrir Registro de Férias Selecionado"
        Me.cmdvisualizaferias.UseVisualStyleBackColor = True
        '
        'lblnomefuncionario
        '
        Me.lblnomefuncionario.AutoSize = True
        Me.lblnomefuncionario.ForeColor = System.Drawing.Color.Green
        Me.lblnomefuncionario.Location = New System.Drawing.Point(131, 17)
        Me.lblnomefuncionario.Name = "lblnomefuncionario"
        Me.lblnomefuncionario.Size = New System.Drawing.Size(37, 13)
        Me.lblnomefuncionario.TabIndex = 81
        Me.lblnomefuncionario.Text = "00000"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(15, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 13)
        Me.Label37.TabIndex = 80
        Me.Label37.Text = "Funcionário:"
        '
        'listaferias
        '
        Me.listaferias.CheckBoxes = True
        Me.listaferias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coldatamodificada, Me.colcodigo, Me.Colcodfuncferias, Me.coldatainicio, Me.coldatafim, Me.colobs, Me.coltipoferias, Me.Coldatacada})
        Me.listaferias.FullRowSelect = True
        Me.listaferias.GridLines = True
        Me.listaferias.HideSelection = False
        Me.listaferias.Location = New System.Drawing.Point(20, 57)
        Me.listaferias.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listaferias.Name = "listaferias"
        Me.listaferias.Size = New System.Drawing.Size(531, 265)
        Me.listaferias.TabIndex = 11
        Me.listaferias.UseCompatibleStateImageBehavior = False
        Me.listaferias.View = System.Windows.Forms.View.Details
        '
        'coldatamodificada
        '
        Me.coldatamodificada.Text = "datamodificada"
        Me.coldatamodificada.Width = 0
        '
        'colcodigo
        '
        Me.colcodigo.Text = "Código"
        Me.colcodigo.Width = 0
        '
        'Colcodfuncferias
        '
        Me.Colcodfuncferias.Text = "Cod Funcionario"
        Me.Colcodfuncferias.Width = 0
        '
        'coldatainicio
        '
        Me.coldatainicio.Text = "Data Início"
        Me.coldatainicio.Width = 149
        '
        'coldatafim
        '
        Me.coldatafim.Text = "Data Final"
        Me.coldatafim.Width = 155
        '
        'colobs
        '
        Me.colobs.Text = "Observações"
        Me.colobs.Width = 198
        '
        'coltipoferias
        '
        Me.coltipoferias.Text = "Tipo"
        Me.coltipoferias.Width = 0
        '
        'Coldatacada
        '
        Me.Coldatacada.Text = "Data Cadastro"
        Me.Coldatacada.Width = 0
        '
        'framelistafuncionarios
        '
        Me.framelistafuncionarios.Controls.Add(Me.cmdvolta)
        Me.framelistafuncionarios.Controls.Add(Me.lblnumfuncionarios)
        Me.framelistafuncionarios.Controls.Add(Me.Label57)
        Me.framelistafuncionarios.Controls.Add(Me.chkselecionatodos)
        Me.framelistafuncionarios.Controls.Add(Me.Label58)
        Me.framelistafuncionarios.Controls.Add(Me.comboempresas)
        Me.framelistafuncionarios.Controls.Add(Me.listafuncionarios)
        Me.framelistafuncionarios.Location = New System.Drawing.Point(3, 174)
        Me.framelistafuncionarios.Name = "framelistafuncionarios"
        Me.framelistafuncionarios.Size = New System.Drawing.Size(825, 362)
        Me.framelistafuncionarios.TabIndex = 110
        Me.framelistafuncionarios.Visible = False
        '
        'cmdvolta
        '
        Me.cmdvolta.ForeColor = System.Drawing.Color.Black
        Me.cmdvolta.Image = CType(resources.GetObject("cmdvolta.Image"), System.Drawing.Image)
        Me.cmdvolta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdvolta.Location = New System.Drawing.Point(535, 137)
        Me.cmdvolta.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdvolta.Name = "cmdvolta"
        Me.cmdvolta.Size = New System.Drawing.Size(187, 59)
        Me.cmdvolta.TabIndex = 55
        Me.cmdvolta.Text = "&Voltar"
        Me.cmdvolta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvolta.UseVisualStyleBackColor = True
        '
        'lblnumfuncionarios
        '
        Me.lblnumfuncionarios.AutoSize = True
        Me.lblnumfuncionarios.BackColor = System.Drawing.Color.Transparent
        Me.lblnumfuncionarios.ForeColor = System.Drawing.Color.Navy
        Me.lblnumfuncionarios.Location = New System.Drawing.Point(78, 15)
        Me.lblnumfuncionarios.Name = "lblnumfuncionarios"
        Me.lblnumfuncionarios.Size = New System.Drawing.Size(19, 13)
        Me.lblnumfuncionarios.TabIndex = 54
        Me.lblnumfuncionarios.Text = "00"
        Me.lblnumfuncionarios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.ForeColor = System.Drawing.Color.Navy
        Me.Label57.Location = New System.Drawing.Point(114, 15)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(99, 13)
        Me.Label57.TabIndex = 53
        Me.Label57.Text = "Funcionários Ativos"
        '
        'chkselecionatodos
        '
        Me.chkselecionatodos.AutoSize = True
        Me.chkselecionatodos.Checked = True
        Me.chkselecionatodos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkselecionatodos.Location = New System.Drawing.Point(476, 42)
        Me.chkselecionatodos.Name = "chkselecionatodos"
        Me.chkselecionatodos.Size = New System.Drawing.Size(109, 17)
        Me.chkselecionatodos.TabIndex = 52
        Me.chkselecionatodos.Text = "Selecionar Todos"
        Me.chkselecionatodos.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(463, 75)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(51, 13)
        Me.Label58.TabIndex = 51
        Me.Label58.Text = "Empresa:"
        '
        'comboempresas
        '
        Me.comboempresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresas.FormattingEnabled = True
        Me.comboempresas.Location = New System.Drawing.Point(463, 107)
        Me.comboempresas.Name = "comboempresas"
        Me.comboempresas.Size = New System.Drawing.Size(345, 21)
        Me.comboempresas.TabIndex = 50
        '
        'listafuncionarios
        '
        Me.listafuncionarios.CheckBoxes = True
        Me.listafuncionarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.mnunome})
        Me.listafuncionarios.FullRowSelect = True
        Me.listafuncionarios.GridLines = True
        Me.listafuncionarios.HideSelection = False
        Me.listafuncionarios.Location = New System.Drawing.Point(56, 35)
        Me.listafuncionarios.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listafuncionarios.Name = "listafuncionarios"
        Me.listafuncionarios.Size = New System.Drawing.Size(399, 235)
        Me.listafuncionarios.TabIndex = 42
        Me.listafuncionarios.UseCompatibleStateImageBehavior = False
        Me.listafuncionarios.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Código"
        Me.ColumnHeader17.Width = 74
        '
        'mnunome
        '
        Me.mnunome.Text = "Nome"
        Me.mnunome.Width = 284
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'framecadastroferiados
        '
        Me.framecadastroferiados.BackColor = System.Drawing.Color.Transparent
        Me.framecadastroferiados.BackgroundImage = CType(resources.GetObject("framecadastroferiados.BackgroundImage"), System.Drawing.Image)
        Me.framecadastroferiados.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framecadastroferiados.Controls.Add(Me.Label10)
        Me.framecadastroferiados.Controls.Add(Me.framenovoferiado)
        Me.framecadastroferiados.Controls.Add(Me.frameferiadoscadastrados)
        Me.framecadastroferiados.Location = New System.Drawing.Point(10, 6)
        Me.framecadastroferiados.Name = "framecadastroferiados"
        Me.framecadastroferiados.Size = New System.Drawing.Size(668, 471)
        Me.framecadastroferiados.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(138, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(487, 55)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "Cadastro de Feriados"
        '
        'framenovoferiado
        '
        Me.framenovoferiado.Controls.Add(Me.Cmdiniciarnovoferiado)
        Me.framenovoferiado.Controls.Add(Me.Lbldesc)
        Me.framenovoferiado.Controls.Add(Me.Label45)
        Me.framenovoferiado.Controls.Add(Me.lblcodigoferiado)
        Me.framenovoferiado.Controls.Add(Me.txtferiado)
        Me.framenovoferiado.Controls.Add(Me.chkrepetir)
        Me.framenovoferiado.Controls.Add(Me.cmdlistaferiados)
        Me.framenovoferiado.Controls.Add(Me.calendario2)
        Me.framenovoferiado.Controls.Add(Me.txtmotivo)
        Me.framenovoferiado.Controls.Add(Me.cmdexcluiferiado)
        Me.framenovoferiado.Controls.Add(Me.cmdadicionaferiado)
        Me.framenovoferiado.Controls.Add(Me.Label20)
        Me.framenovoferiado.Location = New System.Drawing.Point(18, 136)
        Me.framenovoferiado.Name = "framenovoferiado"
        Me.framenovoferiado.Size = New System.Drawing.Size(631, 309)
        Me.framenovoferiado.TabIndex = 59
        '
        'Cmdiniciarnovoferiado
        '
        Me.Cmdiniciarnovoferiado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmdiniciarnovoferiado.Image = CType(resources.GetObject("Cmdiniciarnovoferiado.Image"), System.Drawing.Image)
        Me.Cmdiniciarnovoferiado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmdiniciarnovoferiado.Location = New System.Drawing.Point(505, 19)
        Me.Cmdiniciarnovoferiado.Name = "Cmdiniciarnovoferiado"
        Me.Cmdiniciarnovoferiado.Size = New System.Drawing.Size(117, 41)
        Me.Cmdiniciarnovoferiado.TabIndex = 72
        Me.Cmdiniciarnovoferiado.Text = "&Iniciar novo cadastro"
        Me.Cmdiniciarnovoferiado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmdiniciarnovoferiado.UseVisualStyleBackColor = True
        '
        'Lbldesc
        '
        Me.Lbldesc.AutoSize = True
        Me.Lbldesc.ForeColor = System.Drawing.Color.Green
        Me.Lbldesc.Location = New System.Drawing.Point(349, 32)
        Me.Lbldesc.Name = "Lbldesc"
        Me.Lbldesc.Size = New System.Drawing.Size(43, 13)
        Me.Lbldesc.TabIndex = 71
        Me.Lbldesc.Text = "Código:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(3, 14)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(148, 13)
        Me.Label45.TabIndex = 70
        Me.Label45.Text = "Selecione a DATA do Feriado"
        Me.Label45.Visible = False
        '
        'lblcodigoferiado
        '
        Me.lblcodigoferiado.AutoSize = True
        Me.lblcodigoferiado.ForeColor = System.Drawing.Color.Green
        Me.lblcodigoferiado.Location = New System.Drawing.Point(398, 32)
        Me.lblcodigoferiado.Name = "lblcodigoferiado"
        Me.lblcodigoferiado.Size = New System.Drawing.Size(78, 13)
        Me.lblcodigoferiado.TabIndex = 45
        Me.lblcodigoferiado.Text = "Novo Cadastro"
        '
        'txtferiado
        '
        Me.txtferiado.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtferiado.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtferiado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtferiado.Location = New System.Drawing.Point(24, 32)
        Me.txtferiado.Mask = "00/00/0000"
        Me.txtferiado.Name = "txtferiado"
        Me.txtferiado.Size = New System.Drawing.Size(136, 28)
        Me.txtferiado.TabIndex = 0
        Me.txtferiado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtferiado.ValidatingType = GetType(Date)
        '
        'chkrepetir
        '
        Me.chkrepetir.AutoSize = True
        Me.chkrepetir.ForeColor = System.Drawing.Color.Green
        Me.chkrepetir.Location = New System.Drawing.Point(172, 36)
        Me.chkrepetir.Name = "chkrepetir"
        Me.chkrepetir.Size = New System.Drawing.Size(119, 17)
        Me.chkrepetir.TabIndex = 68
        Me.chkrepetir.Text = "Repetir Anualmente"
        Me.chkrepetir.UseVisualStyleBackColor = True
        '
        'cmdlistaferiados
        '
        Me.cmdlistaferiados.ForeColor = System.Drawing.Color.Black
        Me.cmdlistaferiados.Image = CType(resources.GetObject("cmdlistaferiados.Image"), System.Drawing.Image)
        Me.cmdlistaferiados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdlistaferiados.Location = New System.Drawing.Point(350, 221)
        Me.cmdlistaferiados.Name = "cmdlistaferiados"
        Me.cmdlistaferiados.Size = New System.Drawing.Size(272, 64)
        Me.cmdlistaferiados.TabIndex = 67
        Me.cmdlistaferiados.Text = "Listar &Feriados Cadastrados"
        Me.cmdlistaferiados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdlistaferiados.UseVisualStyleBackColor = True
        '
        'calendario2
        '
        Me.calendario2.ActiveMonth.Month = 2
        Me.calendario2.ActiveMonth.Year = 2013
        Me.calendario2.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.calendario2.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendario2.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendario2.Header.TextColor = System.Drawing.Color.White
        Me.calendario2.ImageList = Nothing
        Me.calendario2.Location = New System.Drawing.Point(17, 92)
        Me.calendario2.MaxDate = New Date(2099, 2, 20, 0, 0, 0, 0)
        Me.calendario2.MinDate = New Date(2003, 2, 20, 11, 24, 1, 58)
        Me.calendario2.Month.BackgroundImage = Nothing
        Me.calendario2.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendario2.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendario2.Name = "calendario2"
        Me.calendario2.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calendario2.SelectTrailingDates = False
        Me.calendario2.ShowFooter = False
        Me.calendario2.ShowToday = False
        Me.calendario2.ShowTrailingDates = False
        Me.calendario2.Size = New System.Drawing.Size(314, 199)
        Me.calendario2.TabIndex = 66
        Me.calendario2.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendario2.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'txtmotivo
        '
        Me.txtmotivo.Location = New System.Drawing.Point(90, 66)
        Me.txtmotivo.MaxLength = 50
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.Size = New System.Drawing.Size(241, 20)
        Me.txtmotivo.TabIndex = 63
        '
        'cmdexcluiferiado
        '
        Me.cmdexcluiferiado.ForeColor = System.Drawing.Color.Black
        Me.cmdexcluiferiado.Image = CType(resources.GetObject("cmdexcluiferiado.Image"), System.Drawing.Image)
        Me.cmdexcluiferiado.Location = New System.Drawing.Point(350, 153)
        Me.cmdexcluiferiado.Name = "cmdexcluiferiado"
        Me.cmdexcluiferiado.Size = New System.Drawing.Size(272, 64)
        Me.cmdexcluiferiado.TabIndex = 62
        Me.cmdexcluiferiado.Text = "&Excluir"
        Me.cmdexcluiferiado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdexcluiferiado.UseVisualStyleBackColor = True
        '
        'cmdadicionaferiado
        '
        Me.cmdadicionaferiado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdadicionaferiado.Image = CType(resources.GetObject("cmdadicionaferiado.Image"), System.Drawing.Image)
        Me.cmdadicionaferiado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdadicionaferiado.Location = New System.Drawing.Point(350, 82)
        Me.cmdadicionaferiado.Name = "cmdadicionaferiado"
        Me.cmdadicionaferiado.Size = New System.Drawing.Size(272, 64)
        Me.cmdadicionaferiado.TabIndex = 61
        Me.cmdadicionaferiado.Text = "&Salvar"
        Me.cmdadicionaferiado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdadicionaferiado.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(21, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 64
        Me.Label20.Text = "Motivo:"
        '
        'frameferiadoscadastrados
        '
        Me.frameferiadoscadastrados.Controls.Add(Me.Label19)
        Me.frameferiadoscadastrados.Controls.Add(Me.cmdvoltalistaferiado)
        Me.frameferiadoscadastrados.Controls.Add(Me.Button6)
        Me.frameferiadoscadastrados.Controls.Add(Me.Listaferiadoscadastrados)
        Me.frameferiadoscadastrados.Controls.Add(Me.Label16)
        Me.frameferiadoscadastrados.Location = New System.Drawing.Point(14, 136)
        Me.frameferiadoscadastrados.Name = "frameferiadoscadastrados"
        Me.frameferiadoscadastrados.Size = New System.Drawing.Size(635, 309)
        Me.frameferiadoscadastrados.TabIndex = 60
        Me.frameferiadoscadastrados.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(25, 279)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(189, 13)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "Duplo Clique para Visualizar o Registro"
        '
        'cmdvoltalistaferiado
        '
        Me.cmdvoltalistaferiado.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdvoltalistaferiado.ForeColor = System.Drawing.Color.White
        Me.cmdvoltalistaferiado.Image = CType(resources.GetObject("cmdvoltalistaferiado.Image"), System.Drawing.Image)
        Me.cmdvoltalistaferiado.Location = New System.Drawing.Point(521, 202)
        Me.cmdvoltalistaferiado.Name = "cmdvoltalistaferiado"
        Me.cmdvoltalistaferiado.Size = New System.Drawing.Size(105, 64)
        Me.cmdvoltalistaferiado.TabIndex = 67
        Me.cmdvoltalistaferiado.Text = "&Voltar"
        Me.cmdvoltalistaferiado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdvoltalistaferiado.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(21, 335)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(483, 62)
        Me.Button6.TabIndex = 66
        Me.Button6.Text = "&Voltar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Listaferiadoscadastrados
        '
        Me.Listaferiadoscadastrados.CheckBoxes = True
        Me.Listaferiadoscadastrados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader4})
        Me.Listaferiadoscadastrados.FullRowSelect = True
        Me.Listaferiadoscadastrados.GridLines = True
        Me.Listaferiadoscadastrados.HideSelection = False
        Me.Listaferiadoscadastrados.Location = New System.Drawing.Point(18, 51)
        Me.Listaferiadoscadastrados.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Listaferiadoscadastrados.Name = "Listaferiadoscadastrados"
        Me.Listaferiadoscadastrados.Size = New System.Drawing.Size(483, 213)
        Me.Listaferiadoscadastrados.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Listaferiadoscadastrados.TabIndex = 10
        Me.Listaferiadoscadastrados.UseCompatibleStateImageBehavior = False
        Me.Listaferiadoscadastrados.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "datamodificada"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "codigo"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 127
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.DisplayIndex = 4
        Me.ColumnHeader6.Text = "Repetir"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.DisplayIndex = 3
        Me.ColumnHeader4.Text = "Motivo"
        Me.ColumnHeader4.Width = 248
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(19, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(149, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Lista de Feriados Cadastrados"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdsai)
        Me.Panel2.Controls.Add(Me.TabFerramentas)
        Me.Panel2.Location = New System.Drawing.Point(12, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1492, 640)
        Me.Panel2.TabIndex = 6
        '
        'cmdsai
        '
        Me.cmdsai.ForeColor = System.Drawing.Color.Black
        Me.cmdsai.Image = CType(resources.GetObject("cmdsai.Image"), System.Drawing.Image)
        Me.cmdsai.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsai.Location = New System.Drawing.Point(656, 13)
        Me.cmdsai.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdsai.Name = "cmdsai"
        Me.cmdsai.Size = New System.Drawing.Size(335, 35)
        Me.cmdsai.TabIndex = 116
        Me.cmdsai.Text = "&Sair"
        Me.cmdsai.UseVisualStyleBackColor = True
        '
        'TabFerramentas
        '
        Me.TabFerramentas.Controls.Add(Me.TabPage2)
        Me.TabFerramentas.Controls.Add(Me.TabPage3)
        Me.TabFerramentas.Controls.Add(Me.TabPage4)
        Me.TabFerramentas.Controls.Add(Me.TabPage5)
        Me.TabFerramentas.Controls.Add(Me.TabPage6)
        Me.TabFerramentas.Location = New System.Drawing.Point(8, 30)
        Me.TabFerramentas.Name = "TabFerramentas"
        Me.TabFerramentas.SelectedIndex = 0
        Me.TabFerramentas.Size = New System.Drawing.Size(1058, 602)
        Me.TabFerramentas.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.frameprincipal)
        Me.TabPage2.Controls.Add(Me.FrameAssistenteCriacao)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1050, 576)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Escala Mensal"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FrameAssistenteCriacao
        '
        Me.FrameAssistenteCriacao.Controls.Add(Me.Panel5)
        Me.FrameAssistenteCriacao.Controls.Add(Me.Label24)
        Me.FrameAssistenteCriacao.Controls.Add(Me.tabassistente)
        Me.FrameAssistenteCriacao.Location = New System.Drawing.Point(9, 22)
        Me.FrameAssistenteCriacao.Name = "FrameAssistenteCriacao"
        Me.FrameAssistenteCriacao.Size = New System.Drawing.Size(1021, 403)
        Me.FrameAssistenteCriacao.TabIndex = 2
        Me.FrameAssistenteCriacao.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.ListaCH2)
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.Label68)
        Me.Panel5.Location = New System.Drawing.Point(610, 65)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(408, 322)
        Me.Panel5.TabIndex = 44
        '
        'ListaCH2
        '
        Me.ListaCH2.CheckBoxes = True
        Me.ListaCH2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25})
        Me.ListaCH2.FullRowSelect = True
        Me.ListaCH2.GridLines = True
        Me.ListaCH2.HideSelection = False
        Me.ListaCH2.Location = New System.Drawing.Point(14, 39)
        Me.ListaCH2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ListaCH2.Name = "ListaCH2"
        Me.ListaCH2.Size = New System.Drawing.Size(329, 253)
        Me.ListaCH2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListaCH2.TabIndex = 45
        Me.ListaCH2.UseCompatibleStateImageBehavior = False
        Me.ListaCH2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Código"
        Me.ColumnHeader19.Width = 0
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "CH"
        Me.ColumnHeader20.Width = 52
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Cor"
        Me.ColumnHeader21.Width = 0
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Entrada 01"
        Me.ColumnHeader22.Width = 65
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Saída 01"
        Me.ColumnHeader23.Width = 58
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Entrada 02"
        Me.ColumnHeader24.Width = 70
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Saída 02"
        Me.ColumnHeader25.Width = 61
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(367, 112)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 38)
        Me.Button4.TabIndex = 44
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(367, 73)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(26, 38)
        Me.Button5.TabIndex = 43
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(9, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(172, 13)
        Me.Label68.TabIndex = 9
        Me.Label68.Text = "Selecione o TURNO a ser utilizado"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(14, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(339, 24)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Assistente de Criação de Carga Horária"
        '
        'tabassistente
        '
        Me.tabassistente.Controls.Add(Me.tabsemanal)
        Me.tabassistente.Controls.Add(Me.tabdiafolga)
        Me.tabassistente.Controls.Add(Me.TabPage1)
        Me.tabassistente.Location = New System.Drawing.Point(14, 43)
        Me.tabassistente.Name = "tabassistente"
        Me.tabassistente.SelectedIndex = 0
        Me.tabassistente.Size = New System.Drawing.Size(592, 348)
        Me.tabassistente.TabIndex = 43
        '
        'tabsemanal
        '
        Me.tabsemanal.Controls.Add(Me.frameassistentecarga)
        Me.tabsemanal.Location = New System.Drawing.Point(4, 22)
        Me.tabsemanal.Name = "tabsemanal"
        Me.tabsemanal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabsemanal.Size = New System.Drawing.Size(584, 322)
        Me.tabsemanal.TabIndex = 0
        Me.tabsemanal.Text = "Escala Semanal"
        Me.tabsemanal.UseVisualStyleBackColor = True
        '
        'frameassistentecarga
        '
        Me.frameassistentecarga.BackgroundImage = CType(resources.GetObject("frameassistentecarga.BackgroundImage"), System.Drawing.Image)
        Me.frameassistentecarga.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameassistentecarga.Controls.Add(Me.Label75)
        Me.frameassistentecarga.Controls.Add(Me.Label74)
        Me.frameassistentecarga.Controls.Add(Me.comboano3)
        Me.frameassistentecarga.Controls.Add(Me.combomes3)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana1)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana7)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana6)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana5)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana4)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana3)
        Me.frameassistentecarga.Controls.Add(Me.Label33)
        Me.frameassistentecarga.Controls.Add(Me.ctdnummes)
        Me.frameassistentecarga.Controls.Add(Me.piccor2)
        Me.frameassistentecarga.Controls.Add(Me.Label31)
        Me.frameassistentecarga.Controls.Add(Me.Label30)
        Me.frameassistentecarga.Controls.Add(Me.picsemana7)
        Me.frameassistentecarga.Controls.Add(Me.picsemana5)
        Me.frameassistentecarga.Controls.Add(Me.picsemana4)
        Me.frameassistentecarga.Controls.Add(Me.picsemana3)
        Me.frameassistentecarga.Controls.Add(Me.picsemana1)
        Me.frameassistentecarga.Controls.Add(Me.Label44)
        Me.frameassistentecarga.Controls.Add(Me.Label43)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana1)
        Me.frameassistentecarga.Controls.Add(Me.Label42)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana7)
        Me.frameassistentecarga.Controls.Add(Me.Label40)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana2)
        Me.frameassistentecarga.Controls.Add(Me.Label38)
        Me.frameassistentecarga.Controls.Add(Me.picsemana6)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana6)
        Me.frameassistentecarga.Controls.Add(Me.Label36)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana5)
        Me.frameassistentecarga.Controls.Add(Me.Label34)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana4)
        Me.frameassistentecarga.Controls.Add(Me.Label32)
        Me.frameassistentecarga.Controls.Add(Me.cmdcancela)
        Me.frameassistentecarga.Controls.Add(Me.cmdgeraescala)
        Me.frameassistentecarga.Controls.Add(Me.lblchsemana3)
        Me.frameassistentecarga.Controls.Add(Me.Label29)
        Me.frameassistentecarga.Controls.Add(Me.Label25)
        Me.frameassistentecarga.Controls.Add(Me.lblcliquesemana2)
        Me.frameassistentecarga.Controls.Add(Me.picsemana2)
        Me.frameassistentecarga.Location = New System.Drawing.Point(6, 6)
        Me.frameassistentecarga.Name = "frameassistentecarga"
        Me.frameassistentecarga.Size = New System.Drawing.Size(580, 372)
        Me.frameassistentecarga.TabIndex = 40
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(449, 60)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(29, 13)
        Me.Label75.TabIndex = 91
        Me.Label75.Text = "Ano:"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(432, 14)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(88, 13)
        Me.Label74.TabIndex = 90
        Me.Label74.Text = "Iniciar a partir de:"
        '
        'comboano3
        '
        Me.comboano3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano3.FormattingEnabled = True
        Me.comboano3.Location = New System.Drawing.Point(479, 55)
        Me.comboano3.Name = "comboano3"
        Me.comboano3.Size = New System.Drawing.Size(93, 21)
        Me.comboano3.TabIndex = 89
        '
        'combomes3
        '
        Me.combomes3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes3.FormattingEnabled = True
        Me.combomes3.Location = New System.Drawing.Point(435, 30)
        Me.combomes3.Name = "combomes3"
        Me.combomes3.Size = New System.Drawing.Size(137, 21)
        Me.combomes3.TabIndex = 88
        '
        'lblcliquesemana1
        '
        Me.lblcliquesemana1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana1.Location = New System.Drawing.Point(168, 284)
        Me.lblcliquesemana1.Name = "lblcliquesemana1"
        Me.lblcliquesemana1.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana1.TabIndex = 87
        Me.lblcliquesemana1.Text = "Clique Aqui"
        Me.lblcliquesemana1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliquesemana7
        '
        Me.lblcliquesemana7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana7.Location = New System.Drawing.Point(168, 245)
        Me.lblcliquesemana7.Name = "lblcliquesemana7"
        Me.lblcliquesemana7.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana7.TabIndex = 86
        Me.lblcliquesemana7.Text = "Clique Aqui"
        Me.lblcliquesemana7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliquesemana6
        '
        Me.lblcliquesemana6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana6.Location = New System.Drawing.Point(171, 206)
        Me.lblcliquesemana6.Name = "lblcliquesemana6"
        Me.lblcliquesemana6.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana6.TabIndex = 85
        Me.lblcliquesemana6.Text = "Clique Aqui"
        Me.lblcliquesemana6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliquesemana5
        '
        Me.lblcliquesemana5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana5.Location = New System.Drawing.Point(171, 169)
        Me.lblcliquesemana5.Name = "lblcliquesemana5"
        Me.lblcliquesemana5.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana5.TabIndex = 84
        Me.lblcliquesemana5.Text = "Clique Aqui"
        Me.lblcliquesemana5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliquesemana4
        '
        Me.lblcliquesemana4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana4.Location = New System.Drawing.Point(171, 134)
        Me.lblcliquesemana4.Name = "lblcliquesemana4"
        Me.lblcliquesemana4.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana4.TabIndex = 83
        Me.lblcliquesemana4.Text = "Clique Aqui"
        Me.lblcliquesemana4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliquesemana3
        '
        Me.lblcliquesemana3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana3.Location = New System.Drawing.Point(168, 95)
        Me.lblcliquesemana3.Name = "lblcliquesemana3"
        Me.lblcliquesemana3.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana3.TabIndex = 82
        Me.lblcliquesemana3.Text = "Clique Aqui"
        Me.lblcliquesemana3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(355, 30)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(28, 13)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = " CH "
        '
        'ctdnummes
        '
        Me.ctdnummes.Location = New System.Drawing.Point(453, 108)
        Me.ctdnummes.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.ctdnummes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ctdnummes.Name = "ctdnummes"
        Me.ctdnummes.Size = New System.Drawing.Size(64, 20)
        Me.ctdnummes.TabIndex = 79
        Me.ctdnummes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctdnummes.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'piccor2
        '
        Me.piccor2.BackColor = System.Drawing.Color.White
        Me.piccor2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.piccor2.Location = New System.Drawing.Point(41, 198)
        Me.piccor2.Name = "piccor2"
        Me.piccor2.Size = New System.Drawing.Size(33, 34)
        Me.piccor2.TabIndex = 78
        Me.piccor2.TabStop = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(3, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(118, 50)
        Me.Label31.TabIndex = 77
        Me.Label31.Text = "CH Selecionado"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(3, 269)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 13)
        Me.Label30.TabIndex = 76
        Me.Label30.Text = "Duplo clique para FOLGA"
        '
        'picsemana7
        '
        Me.picsemana7.BackColor = System.Drawing.Color.White
        Me.picsemana7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana7.Location = New System.Drawing.Point(157, 237)
        Me.picsemana7.Name = "picsemana7"
        Me.picsemana7.Size = New System.Drawing.Size(81, 31)
        Me.picsemana7.TabIndex = 75
        Me.picsemana7.TabStop = False
        '
        'picsemana5
        '
        Me.picsemana5.BackColor = System.Drawing.Color.White
        Me.picsemana5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana5.Location = New System.Drawing.Point(157, 159)
        Me.picsemana5.Name = "picsemana5"
        Me.picsemana5.Size = New System.Drawing.Size(81, 31)
        Me.picsemana5.TabIndex = 74
        Me.picsemana5.TabStop = False
        '
        'picsemana4
        '
        Me.picsemana4.BackColor = System.Drawing.Color.White
        Me.picsemana4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana4.Location = New System.Drawing.Point(157, 123)
        Me.picsemana4.Name = "picsemana4"
        Me.picsemana4.Size = New System.Drawing.Size(81, 31)
        Me.picsemana4.TabIndex = 73
        Me.picsemana4.TabStop = False
        '
        'picsemana3
        '
        Me.picsemana3.BackColor = System.Drawing.Color.White
        Me.picsemana3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana3.Location = New System.Drawing.Point(157, 86)
        Me.picsemana3.Name = "picsemana3"
        Me.picsemana3.Size = New System.Drawing.Size(81, 31)
        Me.picsemana3.TabIndex = 72
        Me.picsemana3.TabStop = False
        '
        'picsemana1
        '
        Me.picsemana1.BackColor = System.Drawing.Color.White
        Me.picsemana1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana1.Location = New System.Drawing.Point(157, 279)
        Me.picsemana1.Name = "picsemana1"
        Me.picsemana1.Size = New System.Drawing.Size(81, 31)
        Me.picsemana1.TabIndex = 70
        Me.picsemana1.TabStop = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Green
        Me.Label44.Location = New System.Drawing.Point(523, 112)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(38, 13)
        Me.Label44.TabIndex = 68
        Me.Label44.Text = "Meses"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(450, 89)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(62, 13)
        Me.Label43.TabIndex = 66
        Me.Label43.Text = "Repetir por:"
        '
        'lblchsemana1
        '
        Me.lblchsemana1.AutoSize = True
        Me.lblchsemana1.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana1.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana1.Location = New System.Drawing.Point(354, 283)
        Me.lblchsemana1.Name = "lblchsemana1"
        Me.lblchsemana1.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana1.TabIndex = 65
        Me.lblchsemana1.Text = "XXXX"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(244, 285)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 13)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "Domingo"
        '
        'lblchsemana7
        '
        Me.lblchsemana7.AutoSize = True
        Me.lblchsemana7.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana7.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana7.Location = New System.Drawing.Point(354, 245)
        Me.lblchsemana7.Name = "lblchsemana7"
        Me.lblchsemana7.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana7.TabIndex = 62
        Me.lblchsemana7.Text = "XXXX"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(244, 246)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 13)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "Sábado"
        '
        'lblchsemana2
        '
        Me.lblchsemana2.AutoSize = True
        Me.lblchsemana2.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana2.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana2.Location = New System.Drawing.Point(355, 55)
        Me.lblchsemana2.Name = "lblchsemana2"
        Me.lblchsemana2.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana2.TabIndex = 59
        Me.lblchsemana2.Text = "XXXX"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(245, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(76, 13)
        Me.Label38.TabIndex = 58
        Me.Label38.Text = "Segunda-Feira"
        '
        'picsemana6
        '
        Me.picsemana6.BackColor = System.Drawing.Color.White
        Me.picsemana6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana6.Location = New System.Drawing.Point(157, 199)
        Me.picsemana6.Name = "picsemana6"
        Me.picsemana6.Size = New System.Drawing.Size(81, 31)
        Me.picsemana6.TabIndex = 57
        Me.picsemana6.TabStop = False
        '
        'lblchsemana6
        '
        Me.lblchsemana6.AutoSize = True
        Me.lblchsemana6.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana6.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana6.Location = New System.Drawing.Point(354, 208)
        Me.lblchsemana6.Name = "lblchsemana6"
        Me.lblchsemana6.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana6.TabIndex = 56
        Me.lblchsemana6.Text = "XXXX"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(244, 205)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(60, 13)
        Me.Label36.TabIndex = 55
        Me.Label36.Text = "Sexta-Feira"
        '
        'lblchsemana5
        '
        Me.lblchsemana5.AutoSize = True
        Me.lblchsemana5.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana5.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana5.Location = New System.Drawing.Point(354, 168)
        Me.lblchsemana5.Name = "lblchsemana5"
        Me.lblchsemana5.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana5.TabIndex = 53
        Me.lblchsemana5.Text = "XXXX"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(244, 165)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 13)
        Me.Label34.TabIndex = 52
        Me.Label34.Text = "Quinta-Feira"
        '
        'lblchsemana4
        '
        Me.lblchsemana4.AutoSize = True
        Me.lblchsemana4.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana4.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana4.Location = New System.Drawing.Point(355, 130)
        Me.lblchsemana4.Name = "lblchsemana4"
        Me.lblchsemana4.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana4.TabIndex = 50
        Me.lblchsemana4.Text = "XXXX"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(245, 127)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 13)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "Quarta-Feira"
        '
        'cmdcancela
        '
        Me.cmdcancela.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdcancela.ForeColor = System.Drawing.Color.Maroon
        Me.cmdcancela.Image = CType(resources.GetObject("cmdcancela.Image"), System.Drawing.Image)
        Me.cmdcancela.Location = New System.Drawing.Point(452, 232)
        Me.cmdcancela.Name = "cmdcancela"
        Me.cmdcancela.Size = New System.Drawing.Size(109, 66)
        Me.cmdcancela.TabIndex = 47
        Me.cmdcancela.Text = "&Voltar"
        Me.cmdcancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdcancela.UseVisualStyleBackColor = False
        '
        'cmdgeraescala
        '
        Me.cmdgeraescala.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdgeraescala.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdgeraescala.Image = CType(resources.GetObject("cmdgeraescala.Image"), System.Drawing.Image)
        Me.cmdgeraescala.Location = New System.Drawing.Point(452, 135)
        Me.cmdgeraescala.Name = "cmdgeraescala"
        Me.cmdgeraescala.Size = New System.Drawing.Size(109, 91)
        Me.cmdgeraescala.TabIndex = 46
        Me.cmdgeraescala.Text = "Gerar Escala"
        Me.cmdgeraescala.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdgeraescala.UseVisualStyleBackColor = False
        '
        'lblchsemana3
        '
        Me.lblchsemana3.AutoSize = True
        Me.lblchsemana3.BackColor = System.Drawing.Color.Transparent
        Me.lblchsemana3.ForeColor = System.Drawing.Color.Gray
        Me.lblchsemana3.Location = New System.Drawing.Point(354, 92)
        Me.lblchsemana3.Name = "lblchsemana3"
        Me.lblchsemana3.Size = New System.Drawing.Size(35, 13)
        Me.lblchsemana3.TabIndex = 4
        Me.lblchsemana3.Text = "XXXX"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(244, 89)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(61, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Terça-Feira"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(109, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(260, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Escolha o CH e Clique para escolher o Horário do Dia"
        '
        'lblcliquesemana2
        '
        Me.lblcliquesemana2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliquesemana2.Location = New System.Drawing.Point(168, 57)
        Me.lblcliquesemana2.Name = "lblcliquesemana2"
        Me.lblcliquesemana2.Size = New System.Drawing.Size(61, 16)
        Me.lblcliquesemana2.TabIndex = 81
        Me.lblcliquesemana2.Text = "Clique Aqui"
        Me.lblcliquesemana2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picsemana2
        '
        Me.picsemana2.BackColor = System.Drawing.Color.Transparent
        Me.picsemana2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picsemana2.Location = New System.Drawing.Point(157, 49)
        Me.picsemana2.Name = "picsemana2"
        Me.picsemana2.Size = New System.Drawing.Size(81, 31)
        Me.picsemana2.TabIndex = 71
        Me.picsemana2.TabStop = False
        '
        'tabdiafolga
        '
        Me.tabdiafolga.Controls.Add(Me.framecriaescala)
        Me.tabdiafolga.Location = New System.Drawing.Point(4, 22)
        Me.tabdiafolga.Name = "tabdiafolga"
        Me.tabdiafolga.Padding = New System.Windows.Forms.Padding(3)
        Me.tabdiafolga.Size = New System.Drawing.Size(584, 322)
        Me.tabdiafolga.TabIndex = 1
        Me.tabdiafolga.Text = "Escala Dias X Folgas"
        Me.tabdiafolga.UseVisualStyleBackColor = True
        '
        'framecriaescala
        '
        Me.framecriaescala.BackgroundImage = CType(resources.GetObject("framecriaescala.BackgroundImage"), System.Drawing.Image)
        Me.framecriaescala.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framecriaescala.Controls.Add(Me.Label46)
        Me.framecriaescala.Controls.Add(Me.txtdatafinal)
        Me.framecriaescala.Controls.Add(Me.Label52)
        Me.framecriaescala.Controls.Add(Me.Label50)
        Me.framecriaescala.Controls.Add(Me.txtdatainicial)
        Me.framecriaescala.Controls.Add(Me.Label49)
        Me.framecriaescala.Controls.Add(Me.txtdiastrabalho02)
        Me.framecriaescala.Controls.Add(Me.txtdiastrabalho01)
        Me.framecriaescala.Controls.Add(Me.Label18)
        Me.framecriaescala.Controls.Add(Me.picfator1)
        Me.framecriaescala.Controls.Add(Me.Label39)
        Me.framecriaescala.Controls.Add(Me.Label41)
        Me.framecriaescala.Controls.Add(Me.PictureBox7)
        Me.framecriaescala.Controls.Add(Me.lblcodigochescalafator1)
        Me.framecriaescala.Controls.Add(Me.Label48)
        Me.framecriaescala.Controls.Add(Me.lblcodigochescalafator2)
        Me.framecriaescala.Controls.Add(Me.cmdvoltaescala)
        Me.framecriaescala.Controls.Add(Me.cmdgerarescallatrabalho)
        Me.framecriaescala.Controls.Add(Me.Label61)
        Me.framecriaescala.Controls.Add(Me.Label62)
        Me.framecriaescala.Location = New System.Drawing.Point(8, 9)
        Me.framecriaescala.Name = "framecriaescala"
        Me.framecriaescala.Size = New System.Drawing.Size(562, 352)
        Me.framecriaescala.TabIndex = 41
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(138, 199)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(58, 13)
        Me.Label46.TabIndex = 88
        Me.Label46.Text = "Data Final:"
        '
        'txtdatafinal
        '
        Me.txtdatafinal.Location = New System.Drawing.Point(216, 196)
        Me.txtdatafinal.Mask = "00/00/0000"
        Me.txtdatafinal.Name = "txtdatafinal"
        Me.txtdatafinal.Size = New System.Drawing.Size(158, 20)
        Me.txtdatafinal.TabIndex = 3
        Me.txtdatafinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtdatafinal.ValidatingType = GetType(Date)
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Carter One", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Green
        Me.Label52.Location = New System.Drawing.Point(394, 166)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(157, 18)
        Me.Label52.TabIndex = 86
        Me.Label52.Text = "Primeiro dia de Trabalho"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(138, 161)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(63, 13)
        Me.Label50.TabIndex = 85
        Me.Label50.Text = "Data Inicial:"
        '
        'txtdatainicial
        '
        Me.txtdatainicial.Location = New System.Drawing.Point(217, 158)
        Me.txtdatainicial.Mask = "00/00/0000"
        Me.txtdatainicial.Name = "txtdatainicial"
        Me.txtdatainicial.Size = New System.Drawing.Size(158, 20)
        Me.txtdatainicial.TabIndex = 2
        Me.txtdatainicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtdatainicial.ValidatingType = GetType(Date)
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(373, 101)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(26, 13)
        Me.Label49.TabIndex = 83
        Me.Label49.Text = "dias"
        '
        'txtdiastrabalho02
        '
        Me.txtdiastrabalho02.Location = New System.Drawing.Point(329, 97)
        Me.txtdiastrabalho02.Name = "txtdiastrabalho02"
        Me.txtdiastrabalho02.Size = New System.Drawing.Size(36, 20)
        Me.txtdiastrabalho02.TabIndex = 1
        Me.txtdiastrabalho02.Text = "2"
        Me.txtdiastrabalho02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdiastrabalho01
        '
        Me.txtdiastrabalho01.Location = New System.Drawing.Point(240, 98)
        Me.txtdiastrabalho01.Name = "txtdiastrabalho01"
        Me.txtdiastrabalho01.Size = New System.Drawing.Size(36, 20)
        Me.txtdiastrabalho01.TabIndex = 0
        Me.txtdiastrabalho01.Text = "1"
        Me.txtdiastrabalho01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(141, 134)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 13)
        Me.Label18.TabIndex = 80
        Me.Label18.Text = " CH "
        '
        'picfator1
        '
        Me.picfator1.BackColor = System.Drawing.Color.White
        Me.picfator1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfator1.Location = New System.Drawing.Point(147, 97)
        Me.picfator1.Name = "picfator1"
        Me.picfator1.Size = New System.Drawing.Size(67, 34)
        Me.picfator1.TabIndex = 78
        Me.picfator1.TabStop = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(121, 72)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(118, 22)
        Me.Label39.TabIndex = 77
        Me.Label39.Text = "CH Selecionado:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(437, 133)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(45, 13)
        Me.Label41.TabIndex = 76
        Me.Label41.Text = " FOLGA"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.Location = New System.Drawing.Point(436, 100)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(81, 31)
        Me.PictureBox7.TabIndex = 70
        Me.PictureBox7.TabStop = False
        '
        'lblcodigochescalafator1
        '
        Me.lblcodigochescalafator1.AutoSize = True
        Me.lblcodigochescalafator1.BackColor = System.Drawing.Color.Transparent
        Me.lblcodigochescalafator1.ForeColor = System.Drawing.Color.Gray
        Me.lblcodigochescalafator1.Location = New System.Drawing.Point(177, 134)
        Me.lblcodigochescalafator1.Name = "lblcodigochescalafator1"
        Me.lblcodigochescalafator1.Size = New System.Drawing.Size(35, 13)
        Me.lblcodigochescalafator1.TabIndex = 65
        Me.lblcodigochescalafator1.Text = "XXXX"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(282, 102)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(36, 13)
        Me.Label48.TabIndex = 64
        Me.Label48.Text = "dias X"
        '
        'lblcodigochescalafator2
        '
        Me.lblcodigochescalafator2.AutoSize = True
        Me.lblcodigochescalafator2.BackColor = System.Drawing.Color.Transparent
        Me.lblcodigochescalafator2.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigochescalafator2.ForeColor = System.Drawing.Color.Gray
        Me.lblcodigochescalafator2.Location = New System.Drawing.Point(447, 77)
        Me.lblcodigochescalafator2.Name = "lblcodigochescalafator2"
        Me.lblcodigochescalafator2.Size = New System.Drawing.Size(49, 20)
        Me.lblcodigochescalafator2.TabIndex = 59
        Me.lblcodigochescalafator2.Text = "0000"
        Me.lblcodigochescalafator2.Visible = False
        '
        'cmdvoltaescala
        '
        Me.cmdvoltaescala.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdvoltaescala.Image = CType(resources.GetObject("cmdvoltaescala.Image"), System.Drawing.Image)
        Me.cmdvoltaescala.Location = New System.Drawing.Point(272, 245)
        Me.cmdvoltaescala.Name = "cmdvoltaescala"
        Me.cmdvoltaescala.Size = New System.Drawing.Size(126, 38)
        Me.cmdvoltaescala.TabIndex = 5
        Me.cmdvoltaescala.Text = "&Voltar"
        Me.cmdvoltaescala.UseVisualStyleBackColor = True
        '
        'cmdgerarescallatrabalho
        '
        Me.cmdgerarescallatrabalho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdgerarescallatrabalho.Image = CType(resources.GetObject("cmdgerarescallatrabalho.Image"), System.Drawing.Image)
        Me.cmdgerarescallatrabalho.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdgerarescallatrabalho.Location = New System.Drawing.Point(157, 244)
        Me.cmdgerarescallatrabalho.Name = "cmdgerarescallatrabalho"
        Me.cmdgerarescallatrabalho.Size = New System.Drawing.Size(109, 39)
        Me.cmdgerarescallatrabalho.TabIndex = 4
        Me.cmdgerarescallatrabalho.Text = "Gerar Escala"
        Me.cmdgerarescallatrabalho.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdgerarescallatrabalho.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Carter One", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Green
        Me.Label61.Location = New System.Drawing.Point(220, 36)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(183, 29)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = "Criação de Escalas"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Carter One", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Navy
        Me.Label62.Location = New System.Drawing.Point(118, 1)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(413, 32)
        Me.Label62.TabIndex = 0
        Me.Label62.Text = "Assistente de Criação de Carga Horária"
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.cmdvoltarass)
        Me.TabPage1.Controls.Add(Me.combocargahoraria)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.txtnomenovacarga)
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.cmdselecionacargahoraria)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(584, 322)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Duplicação"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdvoltarass
        '
        Me.cmdvoltarass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdvoltarass.Image = CType(resources.GetObject("cmdvoltarass.Image"), System.Drawing.Image)
        Me.cmdvoltarass.Location = New System.Drawing.Point(414, 264)
        Me.cmdvoltarass.Name = "cmdvoltarass"
        Me.cmdvoltarass.Size = New System.Drawing.Size(104, 38)
        Me.cmdvoltarass.TabIndex = 47
        Me.cmdvoltarass.Text = "&Voltar"
        Me.cmdvoltarass.UseVisualStyleBackColor = True
        '
        'combocargahoraria
        '
        Me.combocargahoraria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combocargahoraria.FormattingEnabled = True
        Me.combocargahoraria.Location = New System.Drawing.Point(19, 155)
        Me.combocargahoraria.Name = "combocargahoraria"
        Me.combocargahoraria.Size = New System.Drawing.Size(523, 21)
        Me.combocargahoraria.TabIndex = 46
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(15, 188)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(372, 25)
        Me.Label56.TabIndex = 45
        Me.Label56.Text = "Nome de Identificação da Nova Carga Horária:"
        '
        'txtnomenovacarga
        '
        Me.txtnomenovacarga.Location = New System.Drawing.Point(20, 232)
        Me.txtnomenovacarga.Name = "txtnomenovacarga"
        Me.txtnomenovacarga.Size = New System.Drawing.Size(523, 20)
        Me.txtnomenovacarga.TabIndex = 44
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Carter One", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(172, 71)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(308, 37)
        Me.Label55.TabIndex = 43
        Me.Label55.Text = "Duplicar Escala Existente"
        '
        'cmdselecionacargahoraria
        '
        Me.cmdselecionacargahoraria.ForeColor = System.Drawing.Color.Black
        Me.cmdselecionacargahoraria.Image = CType(resources.GetObject("cmdselecionacargahoraria.Image"), System.Drawing.Image)
        Me.cmdselecionacargahoraria.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdselecionacargahoraria.Location = New System.Drawing.Point(71, 264)
        Me.cmdselecionacargahoraria.Name = "cmdselecionacargahoraria"
        Me.cmdselecionacargahoraria.Size = New System.Drawing.Size(340, 38)
        Me.cmdselecionacargahoraria.TabIndex = 42
        Me.cmdselecionacargahoraria.Text = "Duplicar Carga Horária"
        Me.cmdselecionacargahoraria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdselecionacargahoraria.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(22, 120)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(302, 25)
        Me.Label54.TabIndex = 10
        Me.Label54.Text = "Selecione a Carga Horária de Origem:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Carter One", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Navy
        Me.Label53.Location = New System.Drawing.Point(108, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(469, 37)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "Assistente de Criação de Carga Horária"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.framecadastroch)
        Me.TabPage3.Controls.Add(Me.Frameturnoscadastrados)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1050, 576)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Turnos (CH)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'framecadastroch
        '
        Me.framecadastroch.BackColor = System.Drawing.Color.Transparent
        Me.framecadastroch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framecadastroch.Controls.Add(Me.FrameCH)
        Me.framecadastroch.Controls.Add(Me.ToolStrip1)
        Me.framecadastroch.Controls.Add(Me.Panel4)
        Me.framecadastroch.Controls.Add(Me.Label26)
        Me.framecadastroch.Controls.Add(Me.lblcodigoch)
        Me.framecadastroch.Controls.Add(Me.Label28)
        Me.framecadastroch.Location = New System.Drawing.Point(16, 6)
        Me.framecadastroch.Name = "framecadastroch"
        Me.framecadastroch.Size = New System.Drawing.Size(945, 564)
        Me.framecadastroch.TabIndex = 2
        '
        'FrameCH
        '
        Me.FrameCH.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrameCH.Controls.Add(Me.txtch)
        Me.FrameCH.Controls.Add(Me.Label27)
        Me.FrameCH.Location = New System.Drawing.Point(237, 102)
        Me.FrameCH.Name = "FrameCH"
        Me.FrameCH.Size = New System.Drawing.Size(228, 29)
        Me.FrameCH.TabIndex = 114
        Me.FrameCH.Visible = False
        '
        'txtch
        '
        Me.txtch.Location = New System.Drawing.Point(129, 5)
        Me.txtch.MaxLength = 4
        Me.txtch.Name = "txtch"
        Me.txtch.Size = New System.Drawing.Size(79, 20)
        Me.txtch.TabIndex = 0
        Me.txtch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(4, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 13)
        Me.Label27.TabIndex = 46
        Me.Label27.Text = "Código do Horário (CH):"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cmdnovocadastroturno, Me.Cmdvoltarcadastroturno, Me.cmdavancarcadastroturnos, Me.ToolStripSeparator6, Me.cmdlocalizarturno, Me.cmdsalvarturno, Me.cmdmodificarturno, Me.cmdexcluirturno, Me.ToolStripSeparator7, Me.ToolStripSeparator8, Me.ToolStripLabel2, Me.LblStatusturnos})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(945, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 113
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Cmdnovocadastroturno
        '
        Me.Cmdnovocadastroturno.Image = CType(resources.GetObject("Cmdnovocadastroturno.Image"), System.Drawing.Image)
        Me.Cmdnovocadastroturno.ImageTransparentColor = System.Drawing.Color.Black
        Me.Cmdnovocadastroturno.Name = "Cmdnovocadastroturno"
        Me.Cmdnovocadastroturno.Size = New System.Drawing.Size(122, 36)
        Me.Cmdnovocadastroturno.Text = "&Novo Cadastro"
        Me.Cmdnovocadastroturno.ToolTipText = "Iniciar novo cadastro"
        '
        'Cmdvoltarcadastroturno
        '
        Me.Cmdvoltarcadastroturno.Image = CType(resources.GetObject("Cmdvoltarcadastroturno.Image"), System.Drawing.Image)
        Me.Cmdvoltarcadastroturno.ImageTransparentColor = System.Drawing.Color.Black
        Me.Cmdvoltarcadastroturno.Name = "Cmdvoltarcadastroturno"
        Me.Cmdvoltarcadastroturno.Size = New System.Drawing.Size(73, 36)
        Me.Cmdvoltarcadastroturno.Text = "&Voltar"
        Me.Cmdvoltarcadastroturno.ToolTipText = "Voltar Registro"
        '
        'cmdavancarcadastroturnos
        '
        Me.cmdavancarcadastroturnos.Image = CType(resources.GetObject("cmdavancarcadastroturnos.Image"), System.Drawing.Image)
        Me.cmdavancarcadastroturnos.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdavancarcadastroturnos.Name = "cmdavancarcadastroturnos"
        Me.cmdavancarcadastroturnos.Size = New System.Drawing.Size(86, 36)
        Me.cmdavancarcadastroturnos.Text = "&Avançar"
        Me.cmdavancarcadastroturnos.ToolTipText = "Avançar Registro"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'cmdlocalizarturno
        '
        Me.cmdlocalizarturno.Image = CType(resources.GetObject("cmdlocalizarturno.Image"), System.Drawing.Image)
        Me.cmdlocalizarturno.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdlocalizarturno.Name = "cmdlocalizarturno"
        Me.cmdlocalizarturno.Size = New System.Drawing.Size(89, 36)
        Me.cmdlocalizarturno.Text = "&Localizar"
        Me.cmdlocalizarturno.ToolTipText = "Localizar Cadastro"
        '
        'cmdsalvarturno
        '
        Me.cmdsalvarturno.Image = CType(resources.GetObject("cmdsalvarturno.Image"), System.Drawing.Image)
        Me.cmdsalvarturno.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdsalvarturno.Name = "cmdsalvarturno"
        Me.cmdsalvarturno.Size = New System.Drawing.Size(74, 36)
        Me.cmdsalvarturno.Text = "&Salvar"
        Me.cmdsalvarturno.ToolTipText = "Salvar Alterações"
        '
        'cmdmodificarturno
        '
        Me.cmdmodificarturno.Image = CType(resources.GetObject("cmdmodificarturno.Image"), System.Drawing.Image)
        Me.cmdmodificarturno.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdmodificarturno.Name = "cmdmodificarturno"
        Me.cmdmodificarturno.Size = New System.Drawing.Size(94, 36)
        Me.cmdmodificarturno.Text = "&Modificar"
        Me.cmdmodificarturno.ToolTipText = "Modificar Registro"
        '
        'cmdexcluirturno
        '
        Me.cmdexcluirturno.Image = CType(resources.GetObject("cmdexcluirturno.Image"), System.Drawing.Image)
        Me.cmdexcluirturno.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdexcluirturno.Name = "cmdexcluirturno"
        Me.cmdexcluirturno.Size = New System.Drawing.Size(78, 36)
        Me.cmdexcluirturno.Text = "&Excluir"
        Me.cmdexcluirturno.ToolTipText = "Excluir Registro"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Green
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(42, 36)
        Me.ToolStripLabel2.Text = "Status:"
        '
        'LblStatusturnos
        '
        Me.LblStatusturnos.BackColor = System.Drawing.Color.Green
        Me.LblStatusturnos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LblStatusturnos.Name = "LblStatusturnos"
        Me.LblStatusturnos.Size = New System.Drawing.Size(82, 36)
        Me.LblStatusturnos.Text = "Novo Registro"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.txtsaida1)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.txtentrada1)
        Me.Panel4.Controls.Add(Me.frameentrada02)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Location = New System.Drawing.Point(16, 137)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(504, 271)
        Me.Panel4.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label72)
        Me.Panel8.Controls.Add(Me.Panel7)
        Me.Panel8.Controls.Add(Me.Label71)
        Me.Panel8.Controls.Add(Me.Panel6)
        Me.Panel8.Controls.Add(Me.Label70)
        Me.Panel8.Controls.Add(Me.Panel3)
        Me.Panel8.Controls.Add(Me.Label69)
        Me.Panel8.Location = New System.Drawing.Point(197, 191)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(304, 72)
        Me.Panel8.TabIndex = 69
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(156, 49)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(66, 13)
        Me.Label72.TabIndex = 68
        Me.Label72.Text = " = FERIADO"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Yellow
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(134, 48)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(15, 14)
        Me.Panel7.TabIndex = 67
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(156, 28)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(51, 13)
        Me.Label71.TabIndex = 66
        Me.Label71.Text = "= FOLGA"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Red
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(134, 27)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(15, 14)
        Me.Panel6.TabIndex = 65
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(155, 7)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(142, 13)
        Me.Label70.TabIndex = 64
        Me.Label70.Text = " = DIA NÃO SELECIONADO"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(134, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(15, 14)
        Me.Panel3.TabIndex = 63
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(21, 5)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(108, 13)
        Me.Label69.TabIndex = 62
        Me.Label69.Text = "Cores não permitidas:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(7, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Hora Saída 1 :"
        '
        'txtsaida1
        '
        Me.txtsaida1.BackColor = System.Drawing.Color.White
        Me.txtsaida1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida1.Location = New System.Drawing.Point(124, 38)
        Me.txtsaida1.Mask = "00:00"
        Me.txtsaida1.Name = "txtsaida1"
        Me.txtsaida1.Size = New System.Drawing.Size(79, 20)
        Me.txtsaida1.TabIndex = 1
        Me.txtsaida1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida1.ValidatingType = GetType(Date)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(7, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Hora Entrada 1 :"
        '
        'txtentrada1
        '
        Me.txtentrada1.BackColor = System.Drawing.Color.White
        Me.txtentrada1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada1.Location = New System.Drawing.Point(124, 12)
        Me.txtentrada1.Mask = "00:00"
        Me.txtentrada1.Name = "txtentrada1"
        Me.txtentrada1.Size = New System.Drawing.Size(79, 20)
        Me.txtentrada1.TabIndex = 0
        Me.txtentrada1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada1.ValidatingType = GetType(Date)
        '
        'frameentrada02
        '
        Me.frameentrada02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.frameentrada02.Controls.Add(Me.Label67)
        Me.frameentrada02.Controls.Add(Me.Label13)
        Me.frameentrada02.Controls.Add(Me.txtentrada2)
        Me.frameentrada02.Controls.Add(Me.Label14)
        Me.frameentrada02.Controls.Add(Me.txtsaida2)
        Me.frameentrada02.Location = New System.Drawing.Point(3, 64)
        Me.frameentrada02.Name = "frameentrada02"
        Me.frameentrada02.Size = New System.Drawing.Size(373, 69)
        Me.frameentrada02.TabIndex = 1
        '
        'Label67
        '
        Me.Label67.ForeColor = System.Drawing.Color.Maroon
        Me.Label67.Location = New System.Drawing.Point(212, 21)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(158, 29)
        Me.Label67.TabIndex = 57
        Me.Label67.Text = "* Deixe em branco caso não tenha segundo turno no dia."
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(5, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 13)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "Hora Entrada 2 :"
        '
        'txtentrada2
        '
        Me.txtentrada2.BackColor = System.Drawing.Color.White
        Me.txtentrada2.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada2.Location = New System.Drawing.Point(121, 8)
        Me.txtentrada2.Mask = "00:00"
        Me.txtentrada2.Name = "txtentrada2"
        Me.txtentrada2.Size = New System.Drawing.Size(79, 20)
        Me.txtentrada2.TabIndex = 0
        Me.txtentrada2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada2.ValidatingType = GetType(Date)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(5, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "Hora Saída 2 :"
        '
        'txtsaida2
        '
        Me.txtsaida2.BackColor = System.Drawing.Color.White
        Me.txtsaida2.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida2.Location = New System.Drawing.Point(121, 34)
        Me.txtsaida2.Mask = "00:00"
        Me.txtsaida2.Name = "txtsaida2"
        Me.txtsaida2.Size = New System.Drawing.Size(79, 20)
        Me.txtsaida2.TabIndex = 1
        Me.txtsaida2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida2.ValidatingType = GetType(Date)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(215, 149)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(236, 44)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "Selecione uma COR para identificação deste horário (Será utilizada ao gerar a esc" &
    "ala mensal)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.cmdselecionacor)
        Me.Panel9.Controls.Add(Me.cmdcalculatempo)
        Me.Panel9.Location = New System.Drawing.Point(24, 142)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(161, 126)
        Me.Panel9.TabIndex = 70
        '
        'cmdselecionacor
        '
        Me.cmdselecionacor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdselecionacor.Image = CType(resources.GetObject("cmdselecionacor.Image"), System.Drawing.Image)
        Me.cmdselecionacor.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdselecionacor.Location = New System.Drawing.Point(13, 7)
        Me.cmdselecionacor.Name = "cmdselecionacor"
        Me.cmdselecionacor.Size = New System.Drawing.Size(135, 76)
        Me.cmdselecionacor.TabIndex = 0
        Me.cmdselecionacor.Text = "Clique para Escolher a COR DE IDENTIFICAÇÃO"
        Me.cmdselecionacor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdselecionacor.UseVisualStyleBackColor = True
        '
        'cmdcalculatempo
        '
        Me.cmdcalculatempo.Image = CType(resources.GetObject("cmdcalculatempo.Image"), System.Drawing.Image)
        Me.cmdcalculatempo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcalculatempo.Location = New System.Drawing.Point(13, 89)
        Me.cmdcalculatempo.Name = "cmdcalculatempo"
        Me.cmdcalculatempo.Size = New System.Drawing.Size(135, 32)
        Me.cmdcalculatempo.TabIndex = 60
        Me.cmdcalculatempo.Text = "Calcular Horas"
        Me.cmdcalculatempo.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(12, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(556, 39)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Cadastro de Horários/Turnos  (CH)"
        '
        'lblcodigoch
        '
        Me.lblcodigoch.AutoSize = True
        Me.lblcodigoch.ForeColor = System.Drawing.Color.Green
        Me.lblcodigoch.Location = New System.Drawing.Point(144, 110)
        Me.lblcodigoch.Name = "lblcodigoch"
        Me.lblcodigoch.Size = New System.Drawing.Size(78, 13)
        Me.lblcodigoch.TabIndex = 45
        Me.lblcodigoch.Text = "Novo Cadastro"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(19, 110)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(79, 13)
        Me.Label28.TabIndex = 43
        Me.Label28.Text = "Código Interno:"
        '
        'Frameturnoscadastrados
        '
        Me.Frameturnoscadastrados.Controls.Add(Me.Cmdvoltaturno)
        Me.Frameturnoscadastrados.Controls.Add(Me.Label77)
        Me.Frameturnoscadastrados.Controls.Add(Me.ListaTurnos)
        Me.Frameturnoscadastrados.Controls.Add(Me.Label76)
        Me.Frameturnoscadastrados.Location = New System.Drawing.Point(4, 66)
        Me.Frameturnoscadastrados.Name = "Frameturnoscadastrados"
        Me.Frameturnoscadastrados.Size = New System.Drawing.Size(555, 355)
        Me.Frameturnoscadastrados.TabIndex = 3
        Me.Frameturnoscadastrados.Visible = False
        '
        'Cmdvoltaturno
        '
        Me.Cmdvoltaturno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmdvoltaturno.Image = CType(resources.GetObject("Cmdvoltaturno.Image"), System.Drawing.Image)
        Me.Cmdvoltaturno.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmdvoltaturno.Location = New System.Drawing.Point(406, 304)
        Me.Cmdvoltaturno.Name = "Cmdvoltaturno"
        Me.Cmdvoltaturno.Size = New System.Drawing.Size(117, 41)
        Me.Cmdvoltaturno.TabIndex = 73
        Me.Cmdvoltaturno.Text = "&Voltar"
        Me.Cmdvoltaturno.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmdvoltaturno.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Gray
        Me.Label77.ForeColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(128, 261)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(395, 32)
        Me.Label77.TabIndex = 42
        Me.Label77.Text = "CLIQUE NO TURNO NA LISTA PARA ABRIR O CADASTRO"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListaTurnos
        '
        Me.ListaTurnos.CheckBoxes = True
        Me.ListaTurnos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader11, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.ListaTurnos.FullRowSelect = True
        Me.ListaTurnos.GridLines = True
        Me.ListaTurnos.HideSelection = False
        Me.ListaTurnos.Location = New System.Drawing.Point(128, 83)
        Me.ListaTurnos.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ListaTurnos.Name = "ListaTurnos"
        Me.ListaTurnos.Size = New System.Drawing.Size(395, 171)
        Me.ListaTurnos.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListaTurnos.TabIndex = 11
        Me.ListaTurnos.UseCompatibleStateImageBehavior = False
        Me.ListaTurnos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Código"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "CH"
        Me.ColumnHeader7.Width = 52
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Cor"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Entrada 01"
        Me.ColumnHeader9.Width = 65
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Saída 01"
        Me.ColumnHeader11.Width = 58
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Entrada 02"
        Me.ColumnHeader14.Width = 70
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Saída 02"
        Me.ColumnHeader15.Width = 61
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(226, 37)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(207, 26)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Turnos Cadastrados"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.framecadastroferiados)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1050, 576)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Feriados"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.framecadastroferias)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1050, 576)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Férias / Licenças"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.framepreassinalados)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1050, 576)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "Intervalos Pré-assinalados"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'framepreassinalados
        '
        Me.framepreassinalados.BackColor = System.Drawing.Color.Transparent
        Me.framepreassinalados.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framepreassinalados.Controls.Add(Me.lbldescpre)
        Me.framepreassinalados.Controls.Add(Me.cmdlistaintervalos)
        Me.framepreassinalados.Controls.Add(Me.framecadinetrvalos)
        Me.framepreassinalados.Controls.Add(Me.framelistainstevalos)
        Me.framepreassinalados.Location = New System.Drawing.Point(6, 3)
        Me.framepreassinalados.Name = "framepreassinalados"
        Me.framepreassinalados.Size = New System.Drawing.Size(711, 303)
        Me.framepreassinalados.TabIndex = 5
        '
        'lbldescpre
        '
        Me.lbldescpre.AutoSize = True
        Me.lbldescpre.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescpre.ForeColor = System.Drawing.Color.Navy
        Me.lbldescpre.Location = New System.Drawing.Point(7, 19)
        Me.lbldescpre.Name = "lbldescpre"
        Me.lbldescpre.Size = New System.Drawing.Size(338, 31)
        Me.lbldescpre.TabIndex = 66
        Me.lbldescpre.Text = "Intervalos Pré-Assinalados"
        '
        'cmdlistaintervalos
        '
        Me.cmdlistaintervalos.ForeColor = System.Drawing.Color.Black
        Me.cmdlistaintervalos.Image = CType(resources.GetObject("cmdlistaintervalos.Image"), System.Drawing.Image)
        Me.cmdlistaintervalos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdlistaintervalos.Location = New System.Drawing.Point(537, 73)
        Me.cmdlistaintervalos.Name = "cmdlistaintervalos"
        Me.cmdlistaintervalos.Size = New System.Drawing.Size(154, 177)
        Me.cmdlistaintervalos.TabIndex = 76
        Me.cmdlistaintervalos.Text = "&Listar Intervalos Cadastrados"
        Me.cmdlistaintervalos.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdlistaintervalos.UseVisualStyleBackColor = True
        '
        'framecadinetrvalos
        '
        Me.framecadinetrvalos.BackColor = System.Drawing.Color.Transparent
        Me.framecadinetrvalos.Controls.Add(Me.cmdadicionaintervalo)
        Me.framecadinetrvalos.Controls.Add(Me.Label73)
        Me.framecadinetrvalos.Controls.Add(Me.cmdexcluiintervalos)
        Me.framecadinetrvalos.Controls.Add(Me.Label65)
        Me.framecadinetrvalos.Controls.Add(Me.Label60)
        Me.framecadinetrvalos.Controls.Add(Me.txthorafim)
        Me.framecadinetrvalos.Controls.Add(Me.Label63)
        Me.framecadinetrvalos.Controls.Add(Me.lblcodigoassinalados)
        Me.framecadinetrvalos.Controls.Add(Me.txthorainicio)
        Me.framecadinetrvalos.Controls.Add(Me.txtdescricao)
        Me.framecadinetrvalos.Controls.Add(Me.Label64)
        Me.framecadinetrvalos.Controls.Add(Me.Button1)
        Me.framecadinetrvalos.Location = New System.Drawing.Point(11, 71)
        Me.framecadinetrvalos.Name = "framecadinetrvalos"
        Me.framecadinetrvalos.Size = New System.Drawing.Size(520, 200)
        Me.framecadinetrvalos.TabIndex = 0
        '
        'cmdadicionaintervalo
        '
        Me.cmdadicionaintervalo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdadicionaintervalo.Image = CType(resources.GetObject("cmdadicionaintervalo.Image"), System.Drawing.Image)
        Me.cmdadicionaintervalo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdadicionaintervalo.Location = New System.Drawing.Point(363, 2)
        Me.cmdadicionaintervalo.Name = "cmdadicionaintervalo"
        Me.cmdadicionaintervalo.Size = New System.Drawing.Size(154, 177)
        Me.cmdadicionaintervalo.TabIndex = 3
        Me.cmdadicionaintervalo.Text = "&Salvar Intervalo"
        Me.cmdadicionaintervalo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdadicionaintervalo.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.Green
        Me.Label73.Location = New System.Drawing.Point(11, 15)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(43, 13)
        Me.Label73.TabIndex = 82
        Me.Label73.Text = "Código:"
        '
        'cmdexcluiintervalos
        '
        Me.cmdexcluiintervalos.Enabled = False
        Me.cmdexcluiintervalos.ForeColor = System.Drawing.Color.Black
        Me.cmdexcluiintervalos.Image = CType(resources.GetObject("cmdexcluiintervalos.Image"), System.Drawing.Image)
        Me.cmdexcluiintervalos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdexcluiintervalos.Location = New System.Drawing.Point(148, 144)
        Me.cmdexcluiintervalos.Name = "cmdexcluiintervalos"
        Me.cmdexcluiintervalos.Size = New System.Drawing.Size(119, 35)
        Me.cmdexcluiintervalos.TabIndex = 69
        Me.cmdexcluiintervalos.Text = "&Excluir"
        Me.cmdexcluiintervalos.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Gray
        Me.Label65.Location = New System.Drawing.Point(246, 70)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(88, 13)
        Me.Label65.TabIndex = 81
        Me.Label65.Text = "Exemplo: Almoço"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(11, 104)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(114, 13)
        Me.Label60.TabIndex = 80
        Me.Label60.Text = "Hora Final do Intevalo:"
        '
        'txthorafim
        '
        Me.txthorafim.Location = New System.Drawing.Point(136, 101)
        Me.txthorafim.Mask = "00:00"
        Me.txthorafim.Name = "txthorafim"
        Me.txthorafim.Size = New System.Drawing.Size(79, 20)
        Me.txthorafim.TabIndex = 2
        Me.txthorafim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorafim.ValidatingType = GetType(Date)
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(11, 76)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(119, 13)
        Me.Label63.TabIndex = 78
        Me.Label63.Text = "Hora Início do Intevalo:"
        '
        'lblcodigoassinalados
        '
        Me.lblcodigoassinalados.AutoSize = True
        Me.lblcodigoassinalados.ForeColor = System.Drawing.Color.Green
        Me.lblcodigoassinalados.Location = New System.Drawing.Point(60, 15)
        Me.lblcodigoassinalados.Name = "lblcodigoassinalados"
        Me.lblcodigoassinalados.Size = New System.Drawing.Size(78, 13)
        Me.lblcodigoassinalados.TabIndex = 65
        Me.lblcodigoassinalados.Text = "Novo Cadastro"
        '
        'txthorainicio
        '
        Me.txthorainicio.Location = New System.Drawing.Point(136, 73)
        Me.txthorainicio.Mask = "00:00"
        Me.txthorainicio.Name = "txthorainicio"
        Me.txthorainicio.Size = New System.Drawing.Size(79, 20)
        Me.txthorainicio.TabIndex = 1
        Me.txthorainicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorainicio.ValidatingType = GetType(Date)
        '
        'txtdescricao
        '
        Me.txtdescricao.Location = New System.Drawing.Point(136, 47)
        Me.txtdescricao.MaxLength = 50
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(147, 20)
        Me.txtdescricao.TabIndex = 0
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(13, 49)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(95, 13)
        Me.Label64.TabIndex = 76
        Me.Label64.Text = "Descrição/Motivo:"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(16, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 35)
        Me.Button1.TabIndex = 78
        Me.Button1.Text = "&Novo Cadastro"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'framelistainstevalos
        '
        Me.framelistainstevalos.BackColor = System.Drawing.Color.Transparent
        Me.framelistainstevalos.Controls.Add(Me.Label66)
        Me.framelistainstevalos.Controls.Add(Me.cmdvoltaassinalados)
        Me.framelistainstevalos.Controls.Add(Me.listviewintervalos)
        Me.framelistainstevalos.Controls.Add(Me.Label59)
        Me.framelistainstevalos.Location = New System.Drawing.Point(8, 59)
        Me.framelistainstevalos.Name = "framelistainstevalos"
        Me.framelistainstevalos.Size = New System.Drawing.Size(385, 212)
        Me.framelistainstevalos.TabIndex = 78
        Me.framelistainstevalos.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(16, 178)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(254, 13)
        Me.Label66.TabIndex = 77
        Me.Label66.Text = "* Duplo Clique para Visualizar o Intervalo cadastrado"
        '
        'cmdvoltaassinalados
        '
        Me.cmdvoltaassinalados.ForeColor = System.Drawing.Color.Black
        Me.cmdvoltaassinalados.Image = CType(resources.GetObject("cmdvoltaassinalados.Image"), System.Drawing.Image)
        Me.cmdvoltaassinalados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltaassinalados.Location = New System.Drawing.Point(276, 167)
        Me.cmdvoltaassinalados.Name = "cmdvoltaassinalados"
        Me.cmdvoltaassinalados.Size = New System.Drawing.Size(86, 34)
        Me.cmdvoltaassinalados.TabIndex = 76
        Me.cmdvoltaassinalados.Text = "&Voltar"
        Me.cmdvoltaassinalados.UseVisualStyleBackColor = True
        '
        'listviewintervalos
        '
        Me.listviewintervalos.CheckBoxes = True
        Me.listviewintervalos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader18})
        Me.listviewintervalos.FullRowSelect = True
        Me.listviewintervalos.GridLines = True
        Me.listviewintervalos.HideSelection = False
        Me.listviewintervalos.Location = New System.Drawing.Point(14, 27)
        Me.listviewintervalos.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listviewintervalos.Name = "listviewintervalos"
        Me.listviewintervalos.Size = New System.Drawing.Size(348, 131)
        Me.listviewintervalos.TabIndex = 67
        Me.listviewintervalos.UseCompatibleStateImageBehavior = False
        Me.listviewintervalos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Código"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Descrição"
        Me.ColumnHeader12.Width = 149
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Início"
        Me.ColumnHeader13.Width = 92
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Fim"
        Me.ColumnHeader18.Width = 80
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(14, 8)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(155, 13)
        Me.Label59.TabIndex = 66
        Me.Label59.Text = "Lista de Intervalos Cadastrados"
        '
        'FrmCadCargaHoraria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1284, 682)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCadCargaHoraria"
        Me.Text = "Cadastro de Carga Horária"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.framecomandos.ResumeLayout(False)
        Me.framecomandos.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.framemescarga.ResumeLayout(False)
        CType(Me.piccor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraFerramentas.ResumeLayout(False)
        Me.BarraFerramentas.PerformLayout()
        Me.framecadastroferias.ResumeLayout(False)
        Me.framecadastroferias.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.framecodigointerno.ResumeLayout(False)
        Me.framecodigointerno.PerformLayout()
        Me.frameperiodoferias.ResumeLayout(False)
        Me.frameselecionafuncionario.ResumeLayout(False)
        Me.frameselecionafuncionario.PerformLayout()
        Me.framecoletivas.ResumeLayout(False)
        Me.framecoletivas.PerformLayout()
        Me.frameescolhesetor.ResumeLayout(False)
        Me.frameescolhesetor.PerformLayout()
        Me.framecomandos1.ResumeLayout(False)
        Me.framecomandos1.PerformLayout()
        Me.framecomandos2.ResumeLayout(False)
        Me.Framecalendarios.ResumeLayout(False)
        Me.Framecalendarios.PerformLayout()
        Me.frameferiascadastradas.ResumeLayout(False)
        Me.frameferiascadastradas.PerformLayout()
        Me.framelistafuncionarios.ResumeLayout(False)
        Me.framelistafuncionarios.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framecadastroferiados.ResumeLayout(False)
        Me.framecadastroferiados.PerformLayout()
        Me.framenovoferiado.ResumeLayout(False)
        Me.framenovoferiado.PerformLayout()
        Me.frameferiadoscadastrados.ResumeLayout(False)
        Me.frameferiadoscadastrados.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabFerramentas.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.FrameAssistenteCriacao.ResumeLayout(False)
        Me.FrameAssistenteCriacao.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tabassistente.ResumeLayout(False)
        Me.tabsemanal.ResumeLayout(False)
        Me.frameassistentecarga.ResumeLayout(False)
        Me.frameassistentecarga.PerformLayout()
        CType(Me.ctdnummes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piccor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picsemana2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabdiafolga.ResumeLayout(False)
        Me.framecriaescala.ResumeLayout(False)
        Me.framecriaescala.PerformLayout()
        CType(Me.picfator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.framecadastroch.ResumeLayout(False)
        Me.framecadastroch.PerformLayout()
        Me.FrameCH.ResumeLayout(False)
        Me.FrameCH.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.frameentrada02.ResumeLayout(False)
        Me.frameentrada02.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Frameturnoscadastrados.ResumeLayout(False)
        Me.Frameturnoscadastrados.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.framepreassinalados.ResumeLayout(False)
        Me.framepreassinalados.PerformLayout()
        Me.framecadinetrvalos.ResumeLayout(False)
        Me.framecadinetrvalos.PerformLayout()
        Me.framelistainstevalos.ResumeLayout(False)
        Me.framelistainstevalos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
