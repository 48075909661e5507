Partial Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é necessário para o Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.TabFerramentas = New System.Windows.Forms.TabControl()
        Me.TabPtemporeal = New System.Windows.Forms.TabPage()
        Me.TabAjustedePonto = New System.Windows.Forms.TabPage()
        Me.TabApresentacoes = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.FramePontoTempoReal = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbldataatual = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.comboempresas2 = New System.Windows.Forms.ComboBox()
        Me.Cmdatualizarinformacoes = New System.Windows.Forms.Button()
        Me.LBLMODOOFFLINE = New System.Windows.Forms.Label()
        Me.listatemporeal = New System.Windows.Forms.ListView()
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Picfoto2 = New System.Windows.Forms.PictureBox()
        Me.cmdimprimerelatoriogeral = New System.Windows.Forms.Button()
        Me.cmdsai = New System.Windows.Forms.Button()
        Me.frameajusteprincipal = New System.Windows.Forms.Panel()
        Me.Frameselecionafuncionario = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcodfuncionario = New System.Windows.Forms.TextBox()
        Me.cmdbusca = New System.Windows.Forms.Button()
        Me.txtnomefuncionario = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.calendario = New Pabo.Calendar.MonthCalendar()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbldata = New System.Windows.Forms.Label()
        Me.cmdcarregamarcacoes = New System.Windows.Forms.Button()
        Me.cmdincluimarcacao = New System.Windows.Forms.Button()
        Me.cmddesconsiderar = New System.Windows.Forms.Button()
        Me.Frameinformacoes = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblcodigocarga = New System.Windows.Forms.Label()
        Me.Cmdabrecargahoraria = New System.Windows.Forms.Button()
        Me.framemarcacoesvalidas = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.listamarcacoes = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdexcluiselecionado = New System.Windows.Forms.Button()
        Me.cmdemitejustificativa = New System.Windows.Forms.Button()
        Me.cmdreenviaconfirmacao = New System.Windows.Forms.Button()
        Me.cmdmarcacoes = New System.Windows.Forms.Button()
        Me.Picfotoempresa = New System.Windows.Forms.PictureBox()
        Me.Framechdodia = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblchdadata = New System.Windows.Forms.Label()
        Me.piccor = New System.Windows.Forms.PictureBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblentrada01 = New System.Windows.Forms.Label()
        Me.lblsaida01 = New System.Windows.Forms.Label()
        Me.lblentrada02 = New System.Windows.Forms.Label()
        Me.lblsaida02 = New System.Windows.Forms.Label()
        Me.FramePreassinalado = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lblcodpreassinalado = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbldescricao = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Lblhorariopre0 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Lblhorariopre1 = New System.Windows.Forms.Label()
        Me.frameincluimarcacao = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txthoraincluir = New System.Windows.Forms.MaskedTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txthoraincluir02 = New System.Windows.Forms.MaskedTextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Txthoraincluir3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Txthoraincluir4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.combootivoinclui = New System.Windows.Forms.ComboBox()
        Me.cmdincluir = New System.Windows.Forms.Button()
        Me.cmdvoltainclui = New System.Windows.Forms.Button()
        Me.framedesconsidera = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.listadesconsiderar = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtdesconsidera = New System.Windows.Forms.MaskedTextBox()
        Me.cmdmanual = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.combomotivodesconsidera = New System.Windows.Forms.ComboBox()
        Me.cmddesconsideraponto = New System.Windows.Forms.Button()
        Me.cmdvoltadesconsidera = New System.Windows.Forms.Button()
        Me.CarbonFind2 = New CarbonFind.CarbonFind()
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.CmdNovo = New System.Windows.Forms.ToolStripButton()
        Me.CmdVoltaapresentacao = New System.Windows.Forms.ToolStripButton()
        Me.Cmdavancaapresentacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdLocalizarApresentacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdSalvar = New System.Windows.Forms.ToolStripButton()
        Me.CmdModificar = New System.Windows.Forms.ToolStripButton()
        Me.CmdExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.LblStatus = New System.Windows.Forms.ToolStripLabel()
        Me.framecadastroapresentacoes = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Lbldatacadastro = New System.Windows.Forms.Label()
        Me.lblfuncdesc = New System.Windows.Forms.Label()
        Me.lblcodusuario = New System.Windows.Forms.Label()
        Me.lblnomeusuario = New System.Windows.Forms.Label()
        Me.lbltipoatestado = New System.Windows.Forms.Label()
        Me.FrameAtestado = New System.Windows.Forms.Panel()
        Me.frameselecionefuncionario = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtcodfuncionario2 = New System.Windows.Forms.TextBox()
        Me.cmdbuscar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txtnomefuncionario2 = New System.Windows.Forms.TextBox()
        Me.Cmdabrecadastro = New System.Windows.Forms.Button()
        Me.Cmdexibejustificativas = New System.Windows.Forms.Button()
        Me.chktodososfuncionarios = New System.Windows.Forms.CheckBox()
        Me.frameescolhesetor = New System.Windows.Forms.Panel()
        Me.chkescolhesetor = New System.Windows.Forms.CheckBox()
        Me.combosetor = New System.Windows.Forms.ComboBox()
        Me.cmdverlista = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optdiaunico = New System.Windows.Forms.RadioButton()
        Me.optperiodo = New System.Windows.Forms.RadioButton()
        Me.Framediaunico = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtdataapresentacao = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Calendarioapresentacao = New Pabo.Calendar.MonthCalendar()
        Me.frameperiodo = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.combodia = New System.Windows.Forms.ComboBox()
        Me.combomes = New System.Windows.Forms.ComboBox()
        Me.comboano = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.combodia1 = New System.Windows.Forms.ComboBox()
        Me.combomes1 = New System.Windows.Forms.ComboBox()
        Me.comboano1 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.optopcaoatestado7 = New System.Windows.Forms.RadioButton()
        Me.optopcaoatestado9 = New System.Windows.Forms.RadioButton()
        Me.optopcaoatestado10 = New System.Windows.Forms.RadioButton()
        Me.optopcaoatestado6 = New System.Windows.Forms.RadioButton()
        Me.optopcaoatestado8 = New System.Windows.Forms.RadioButton()
        Me.combomotivoopcao = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Txtmotivo = New System.Windows.Forms.ComboBox()
        Me.chkabonadia = New System.Windows.Forms.CheckBox()
        Me.lblinfoinsere = New System.Windows.Forms.Label()
        Me.CarbonFind1 = New CarbonFind.CarbonFind()
        Me.framelistafuncionarios = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.comboempresas = New System.Windows.Forms.ComboBox()
        Me.chkselecionatodos = New System.Windows.Forms.CheckBox()
        Me.listafuncionarios = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnunome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblnumfuncionarios = New System.Windows.Forms.Label()
        Me.Cmdvolta01 = New System.Windows.Forms.Button()
        Me.framelocalizaapresentacao = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtdatabusca = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtbuscafinal = New System.Windows.Forms.MaskedTextBox()
        Me.cmdlistaapresentacoes = New System.Windows.Forms.Button()
        Me.listaapresentacoes = New System.Windows.Forms.ListView()
        Me.coldatamodificada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colcodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coldatainicio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coldatafim = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colinserido = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colusuariologado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdbreapresentacao = New System.Windows.Forms.Button()
        Me.cmdimprimir = New System.Windows.Forms.Button()
        Me.cmdsaiapresentacao = New System.Windows.Forms.Button()
        Me.Framelocalizaapresantacoes = New System.Windows.Forms.Panel()
        Me.CarbonFind4 = New CarbonFind.CarbonFind()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Txtcodfuncionario3 = New System.Windows.Forms.TextBox()
        Me.Cmdbuscafunc = New System.Windows.Forms.Button()
        Me.Txtnomefuncionario3 = New System.Windows.Forms.TextBox()
        Me.Cmdabrecadastrofuncionario = New System.Windows.Forms.Button()
        Me.Lbldataadmissaodescrita = New System.Windows.Forms.Label()
        Me.Lbldataadmissao = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Cmdalteradatainicial = New System.Windows.Forms.Button()
        Me.Chkeventoparatodos = New System.Windows.Forms.CheckBox()
        Me.Lblutilizandodatacadastro = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Txtdatalimite = New System.Windows.Forms.MaskedTextBox()
        Me.chkfaltabanco = New System.Windows.Forms.CheckBox()
        Me.Lblinfotolerancia = New System.Windows.Forms.Label()
        Me.Lblminutostoleranciabancodehoras = New System.Windows.Forms.Label()
        Me.Cmdanalisar = New System.Windows.Forms.Button()
        Me.Cmdimprimebancodehoras = New System.Windows.Forms.Button()
        Me.TabBancodehoras = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.listabancodehoras = New System.Windows.Forms.ListView()
        Me.Coldatamodificadabanco = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Colcodevento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coldatacadastro = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Coldataevento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colmotivo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coltipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coltempo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colorigem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Columusuarioevento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColCH = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.framesaldoatual = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblsaldoatual = New System.Windows.Forms.Label()
        Me.lblstatussaldo = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblhorasextras = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblhorasdevedoras = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Cmdinserenovoevento = New System.Windows.Forms.Button()
        Me.Cmdlancafalta = New System.Windows.Forms.Button()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtcodeventoabre = New System.Windows.Forms.TextBox()
        Me.Cmdabreevento = New System.Windows.Forms.Button()
        Me.framecadastrobancodehoras = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Lblcodigobanco = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lbldatacadastroevento = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtDatadoevento = New System.Windows.Forms.MaskedTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txthoras = New System.Windows.Forms.MaskedTextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.optsaldopositivo = New System.Windows.Forms.RadioButton()
        Me.optsaldonegativo = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Txtdescricaobanco = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblcodusuariologado = New System.Windows.Forms.Label()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.cmdincluibancodehoras = New System.Windows.Forms.Button()
        Me.cmdexcluirbancodehoras = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Chklancainicial = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Txtdataeventonicial = New System.Windows.Forms.MaskedTextBox()
        Me.Chkemitetela = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GerarBancodehorasparatodos = New System.Windows.Forms.Button()
        Me.CarbonFind3 = New CarbonFind.CarbonFind()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabFerramentas.SuspendLayout()
        Me.TabPtemporeal.SuspendLayout()
        Me.TabAjustedePonto.SuspendLayout()
        Me.TabApresentacoes.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.FramePontoTempoReal.SuspendLayout()
        CType(Me.Picfoto2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameajusteprincipal.SuspendLayout()
        Me.Frameselecionafuncionario.SuspendLayout()
        Me.Frameinformacoes.SuspendLayout()
        Me.framemarcacoesvalidas.SuspendLayout()
        CType(Me.Picfotoempresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Framechdodia.SuspendLayout()
        CType(Me.piccor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePreassinalado.SuspendLayout()
        Me.frameincluimarcacao.SuspendLayout()
        Me.framedesconsidera.SuspendLayout()
        Me.frameprincipal.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.framecadastroapresentacoes.SuspendLayout()
        Me.FrameAtestado.SuspendLayout()
        Me.frameselecionefuncionario.SuspendLayout()
        Me.frameescolhesetor.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Framediaunico.SuspendLayout()
        Me.frameperiodo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.framelistafuncionarios.SuspendLayout()
        Me.framelocalizaapresentacao.SuspendLayout()
        Me.Framelocalizaapresantacoes.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabBancodehoras.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.framesaldoatual.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.framecadastrobancodehoras.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(245, 193)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(370, 184)
        Me.CarbonCarregando1.TabIndex = 0
        Me.CarbonCarregando1.Visible = False
        '
        'TabFerramentas
        '
        Me.TabFerramentas.Controls.Add(Me.TabPtemporeal)
        Me.TabFerramentas.Controls.Add(Me.TabAjustedePonto)
        Me.TabFerramentas.Controls.Add(Me.TabApresentacoes)
        Me.TabFerramentas.Controls.Add(Me.TabPage1)
        Me.TabFerramentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.TabFerramentas.Name = "TabFerramentas"
        Me.TabFerramentas.SelectedIndex = 0
        Me.TabFerramentas.Size = New System.Drawing.Size(860, 570)
        Me.TabFerramentas.TabIndex = 1
        '
        'TabPtemporeal
        '
        Me.TabPtemporeal.Controls.Add(Me.FramePontoTempoReal)
        Me.TabPtemporeal.AutoScroll = True
        Me.TabPtemporeal.Location = New System.Drawing.Point(4, 22)
        Me.TabPtemporeal.Name = "TabPtemporeal"
        Me.TabPtemporeal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPtemporeal.Size = New System.Drawing.Size(852, 544)
        Me.TabPtemporeal.TabIndex = 0
        Me.TabPtemporeal.Text = "Ponto em Tempo Real"
        Me.TabPtemporeal.UseVisualStyleBackColor = True
        '
        'TabAjustedePonto
        '
        Me.TabAjustedePonto.Controls.Add(Me.frameajusteprincipal)
        Me.TabAjustedePonto.Controls.Add(Me.frameincluimarcacao)
        Me.TabAjustedePonto.Controls.Add(Me.framedesconsidera)
        Me.TabAjustedePonto.Controls.Add(Me.CarbonFind2)
        Me.TabAjustedePonto.AutoScroll = True
        Me.TabAjustedePonto.Location = New System.Drawing.Point(4, 22)
        Me.TabAjustedePonto.Name = "TabAjustedePonto"
        Me.TabAjustedePonto.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAjustedePonto.Size = New System.Drawing.Size(852, 544)
        Me.TabAjustedePonto.TabIndex = 1
        Me.TabAjustedePonto.Text = "Ajuste de Ponto"
        Me.TabAjustedePonto.UseVisualStyleBackColor = True
        '
        'TabApresentacoes
        '
        Me.TabApresentacoes.Controls.Add(Me.frameprincipal)
        Me.TabApresentacoes.AutoScroll = True
        Me.TabApresentacoes.Location = New System.Drawing.Point(4, 22)
        Me.TabApresentacoes.Name = "TabApresentacoes"
        Me.TabApresentacoes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabApresentacoes.Size = New System.Drawing.Size(852, 544)
        Me.TabApresentacoes.TabIndex = 2
        Me.TabApresentacoes.Text = "Apresentação de Justificativa"
        Me.TabApresentacoes.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.TabBancodehoras)
        Me.TabPage1.Controls.Add(Me.CarbonFind3)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(852, 544)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Banco de Horas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FramePontoTempoReal
        '
        Me.FramePontoTempoReal.Controls.Add(Me.Label1)
        Me.FramePontoTempoReal.Controls.Add(Me.lbldataatual)
        Me.FramePontoTempoReal.Controls.Add(Me.Label36)
        Me.FramePontoTempoReal.Controls.Add(Me.comboempresas2)
        Me.FramePontoTempoReal.Controls.Add(Me.Cmdatualizarinformacoes)
        Me.FramePontoTempoReal.Controls.Add(Me.LBLMODOOFFLINE)
        Me.FramePontoTempoReal.Controls.Add(Me.listatemporeal)
        Me.FramePontoTempoReal.Controls.Add(Me.Picfoto2)
        Me.FramePontoTempoReal.Controls.Add(Me.cmdimprimerelatoriogeral)
        Me.FramePontoTempoReal.Controls.Add(Me.cmdsai)
        Me.FramePontoTempoReal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FramePontoTempoReal.Location = New System.Drawing.Point(3, 3)
        Me.FramePontoTempoReal.Name = "FramePontoTempoReal"
        Me.FramePontoTempoReal.Size = New System.Drawing.Size(846, 538)
        Me.FramePontoTempoReal.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ponto em Tempo Real - Marcações de Hoje"
        '
        'lbldataatual
        '
        Me.lbldataatual.AutoSize = True
        Me.lbldataatual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldataatual.ForeColor = System.Drawing.Color.Blue
        Me.lbldataatual.Location = New System.Drawing.Point(10, 32)
        Me.lbldataatual.Name = "lbldataatual"
        Me.lbldataatual.Size = New System.Drawing.Size(200, 13)
        Me.lbldataatual.TabIndex = 1
        Me.lbldataatual.Text = "Data Atual"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(350, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Empresa:"
        '
        'comboempresas2
        '
        Me.comboempresas2.FormattingEnabled = True
        Me.comboempresas2.Location = New System.Drawing.Point(405, 9)
        Me.comboempresas2.Name = "comboempresas2"
        Me.comboempresas2.Size = New System.Drawing.Size(240, 21)
        Me.comboempresas2.TabIndex = 3
        '
        'Cmdatualizarinformacoes
        '
        Me.Cmdatualizarinformacoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmdatualizarinformacoes.Location = New System.Drawing.Point(653, 6)
        Me.Cmdatualizarinformacoes.Name = "Cmdatualizarinformacoes"
        Me.Cmdatualizarinformacoes.Size = New System.Drawing.Size(187, 28)
        Me.Cmdatualizarinformacoes.TabIndex = 4
        Me.Cmdatualizarinformacoes.Text = "Atualizar Informações"
        Me.Cmdatualizarinformacoes.UseVisualStyleBackColor = True
        '
        'LBLMODOOFFLINE
        '
        Me.LBLMODOOFFLINE.AutoSize = True
        Me.LBLMODOOFFLINE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLMODOOFFLINE.ForeColor = System.Drawing.Color.Red
        Me.LBLMODOOFFLINE.Location = New System.Drawing.Point(350, 36)
        Me.LBLMODOOFFLINE.Name = "LBLMODOOFFLINE"
        Me.LBLMODOOFFLINE.Size = New System.Drawing.Size(260, 13)
        Me.LBLMODOOFFLINE.TabIndex = 5
        Me.LBLMODOOFFLINE.Text = "MODO OFFLINE - Marcações da base local"
        Me.LBLMODOOFFLINE.Visible = False
        '
        'listatemporeal
        '
        Me.listatemporeal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35})
        Me.listatemporeal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listatemporeal.FullRowSelect = True
        Me.listatemporeal.GridLines = True
        Me.listatemporeal.HideSelection = False
        Me.listatemporeal.Location = New System.Drawing.Point(8, 58)
        Me.listatemporeal.Name = "listatemporeal"
        Me.listatemporeal.Size = New System.Drawing.Size(632, 472)
        Me.listatemporeal.TabIndex = 6
        Me.listatemporeal.UseCompatibleStateImageBehavior = False
        Me.listatemporeal.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Ordem"
        Me.ColumnHeader20.Width = 0
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Data"
        Me.ColumnHeader21.Width = 70
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Código"
        Me.ColumnHeader22.Width = 50
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Funcionário"
        Me.ColumnHeader23.Width = 180
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "1ª Marcação"
        Me.ColumnHeader24.Width = 75
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Registro 1"
        Me.ColumnHeader25.Width = 80
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "2ª Marcação"
        Me.ColumnHeader26.Width = 75
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Registro 2"
        Me.ColumnHeader27.Width = 80
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "3ª Marcação"
        Me.ColumnHeader28.Width = 75
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Registro 3"
        Me.ColumnHeader29.Width = 80
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "4ª Marcação"
        Me.ColumnHeader30.Width = 75
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Registro 4"
        Me.ColumnHeader31.Width = 80
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "5ª Marcação"
        Me.ColumnHeader32.Width = 75
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Registro 5"
        Me.ColumnHeader33.Width = 80
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "6ª Marcação"
        Me.ColumnHeader34.Width = 75
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Registro 6"
        Me.ColumnHeader35.Width = 80
        '
        'Picfoto2
        '
        Me.Picfoto2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picfoto2.BackColor = System.Drawing.Color.White
        Me.Picfoto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picfoto2.Location = New System.Drawing.Point(653, 58)
        Me.Picfoto2.Name = "Picfoto2"
        Me.Picfoto2.Size = New System.Drawing.Size(187, 170)
        Me.Picfoto2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picfoto2.TabIndex = 7
        Me.Picfoto2.TabStop = False
        '
        'cmdimprimerelatoriogeral
        '
        Me.cmdimprimerelatoriogeral.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdimprimerelatoriogeral.Location = New System.Drawing.Point(653, 236)
        Me.cmdimprimerelatoriogeral.Name = "cmdimprimerelatoriogeral"
        Me.cmdimprimerelatoriogeral.Size = New System.Drawing.Size(187, 28)
        Me.cmdimprimerelatoriogeral.TabIndex = 8
        Me.cmdimprimerelatoriogeral.Text = "Imprimir Lista"
        Me.cmdimprimerelatoriogeral.UseVisualStyleBackColor = True
        '
        'cmdsai
        '
        Me.cmdsai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdsai.Location = New System.Drawing.Point(653, 502)
        Me.cmdsai.Name = "cmdsai"
        Me.cmdsai.Size = New System.Drawing.Size(187, 28)
        Me.cmdsai.TabIndex = 9
        Me.cmdsai.Text = "Sair"
        Me.cmdsai.UseVisualStyleBackColor = True
        '
        'frameajusteprincipal
        '
        Me.frameajusteprincipal.Controls.Add(Me.Frameselecionafuncionario)
        Me.frameajusteprincipal.Controls.Add(Me.Label11)
        Me.frameajusteprincipal.Controls.Add(Me.calendario)
        Me.frameajusteprincipal.Controls.Add(Me.Label12)
        Me.frameajusteprincipal.Controls.Add(Me.lbldata)
        Me.frameajusteprincipal.Controls.Add(Me.cmdcarregamarcacoes)
        Me.frameajusteprincipal.Controls.Add(Me.cmdincluimarcacao)
        Me.frameajusteprincipal.Controls.Add(Me.cmddesconsiderar)
        Me.frameajusteprincipal.Controls.Add(Me.Frameinformacoes)
        Me.frameajusteprincipal.Controls.Add(Me.framemarcacoesvalidas)
        Me.frameajusteprincipal.Controls.Add(Me.Picfotoempresa)
        Me.frameajusteprincipal.Controls.Add(Me.Framechdodia)
        Me.frameajusteprincipal.Controls.Add(Me.FramePreassinalado)
        Me.frameajusteprincipal.Location = New System.Drawing.Point(3, 3)
        Me.frameajusteprincipal.Name = "frameajusteprincipal"
        Me.frameajusteprincipal.Size = New System.Drawing.Size(846, 496)
        Me.frameajusteprincipal.TabIndex = 0
        '
        'Frameselecionafuncionario
        '
        Me.Frameselecionafuncionario.Controls.Add(Me.Label10)
        Me.Frameselecionafuncionario.Controls.Add(Me.txtcodfuncionario)
        Me.Frameselecionafuncionario.Controls.Add(Me.cmdbusca)
        Me.Frameselecionafuncionario.Controls.Add(Me.txtnomefuncionario)
        Me.Frameselecionafuncionario.Location = New System.Drawing.Point(3, 3)
        Me.Frameselecionafuncionario.Name = "Frameselecionafuncionario"
        Me.Frameselecionafuncionario.Size = New System.Drawing.Size(840, 50)
        Me.Frameselecionafuncionario.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Código do Funcionário:"
        '
        'txtcodfuncionario
        '
        Me.txtcodfuncionario.Location = New System.Drawing.Point(3, 21)
        Me.txtcodfuncionario.Name = "txtcodfuncionario"
        Me.txtcodfuncionario.Size = New System.Drawing.Size(90, 20)
        Me.txtcodfuncionario.TabIndex = 1
        '
        'cmdbusca
        '
        Me.cmdbusca.Location = New System.Drawing.Point(98, 19)
        Me.cmdbusca.Name = "cmdbusca"
        Me.cmdbusca.Size = New System.Drawing.Size(90, 24)
        Me.cmdbusca.TabIndex = 2
        Me.cmdbusca.Text = "Localizar"
        Me.cmdbusca.UseVisualStyleBackColor = True
        '
        'txtnomefuncionario
        '
        Me.txtnomefuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomefuncionario.Location = New System.Drawing.Point(194, 21)
        Me.txtnomefuncionario.Name = "txtnomefuncionario"
        Me.txtnomefuncionario.Size = New System.Drawing.Size(420, 20)
        Me.txtnomefuncionario.TabIndex = 3
        Me.txtnomefuncionario.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(195, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Selecione a data no calendário:"
        '
        'calendario
        '
        Me.calendario.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.calendario.Location = New System.Drawing.Point(3, 78)
        Me.calendario.Name = "calendario"
        Me.calendario.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calendario.Size = New System.Drawing.Size(290, 215)
        Me.calendario.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 303)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Data Selecionada:"
        '
        'lbldata
        '
        Me.lbldata.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldata.Location = New System.Drawing.Point(105, 299)
        Me.lbldata.Name = "lbldata"
        Me.lbldata.Size = New System.Drawing.Size(100, 20)
        Me.lbldata.TabIndex = 4
        Me.lbldata.Text = ""
        Me.lbldata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdcarregamarcacoes
        '
        Me.cmdcarregamarcacoes.Enabled = False
        Me.cmdcarregamarcacoes.Location = New System.Drawing.Point(3, 326)
        Me.cmdcarregamarcacoes.Name = "cmdcarregamarcacoes"
        Me.cmdcarregamarcacoes.Size = New System.Drawing.Size(290, 28)
        Me.cmdcarregamarcacoes.TabIndex = 5
        Me.cmdcarregamarcacoes.Text = "Carregar Marcações do Dia"
        Me.cmdcarregamarcacoes.UseVisualStyleBackColor = True
        '
        'cmdincluimarcacao
        '
        Me.cmdincluimarcacao.Enabled = False
        Me.cmdincluimarcacao.Location = New System.Drawing.Point(3, 358)
        Me.cmdincluimarcacao.Name = "cmdincluimarcacao"
        Me.cmdincluimarcacao.Size = New System.Drawing.Size(290, 28)
        Me.cmdincluimarcacao.TabIndex = 6
        Me.cmdincluimarcacao.Text = "Incluir Marcação"
        Me.cmdincluimarcacao.UseVisualStyleBackColor = True
        '
        'cmddesconsiderar
        '
        Me.cmddesconsiderar.Enabled = False
        Me.cmddesconsiderar.Location = New System.Drawing.Point(3, 390)
        Me.cmddesconsiderar.Name = "cmddesconsiderar"
        Me.cmddesconsiderar.Size = New System.Drawing.Size(290, 28)
        Me.cmddesconsiderar.TabIndex = 7
        Me.cmddesconsiderar.Text = "Desconsiderar Marcação"
        Me.cmddesconsiderar.UseVisualStyleBackColor = True
        '
        'Frameinformacoes
        '
        Me.Frameinformacoes.Controls.Add(Me.Label33)
        Me.Frameinformacoes.Controls.Add(Me.lblcodigocarga)
        Me.Frameinformacoes.Controls.Add(Me.Cmdabrecargahoraria)
        Me.Frameinformacoes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Frameinformacoes.Location = New System.Drawing.Point(3, 424)
        Me.Frameinformacoes.Name = "Frameinformacoes"
        Me.Frameinformacoes.Size = New System.Drawing.Size(290, 56)
        Me.Frameinformacoes.TabIndex = 8
        Me.Frameinformacoes.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 4)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(182, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Escala Mensal do Funcionário:"
        '
        'lblcodigocarga
        '
        Me.lblcodigocarga.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigocarga.Location = New System.Drawing.Point(3, 23)
        Me.lblcodigocarga.Name = "lblcodigocarga"
        Me.lblcodigocarga.Size = New System.Drawing.Size(180, 20)
        Me.lblcodigocarga.TabIndex = 1
        Me.lblcodigocarga.Text = ""
        Me.lblcodigocarga.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmdabrecargahoraria
        '
        Me.Cmdabrecargahoraria.Location = New System.Drawing.Point(190, 21)
        Me.Cmdabrecargahoraria.Name = "Cmdabrecargahoraria"
        Me.Cmdabrecargahoraria.Size = New System.Drawing.Size(94, 24)
        Me.Cmdabrecargahoraria.TabIndex = 2
        Me.Cmdabrecargahoraria.Text = "Abrir Escala"
        Me.Cmdabrecargahoraria.UseVisualStyleBackColor = True
        '
        'framemarcacoesvalidas
        '
        Me.framemarcacoesvalidas.Controls.Add(Me.Label16)
        Me.framemarcacoesvalidas.Controls.Add(Me.listamarcacoes)
        Me.framemarcacoesvalidas.Controls.Add(Me.cmdexcluiselecionado)
        Me.framemarcacoesvalidas.Controls.Add(Me.cmdemitejustificativa)
        Me.framemarcacoesvalidas.Controls.Add(Me.cmdreenviaconfirmacao)
        Me.framemarcacoesvalidas.Controls.Add(Me.cmdmarcacoes)
        Me.framemarcacoesvalidas.Location = New System.Drawing.Point(300, 60)
        Me.framemarcacoesvalidas.Name = "framemarcacoesvalidas"
        Me.framemarcacoesvalidas.Size = New System.Drawing.Size(390, 430)
        Me.framemarcacoesvalidas.TabIndex = 9
        Me.framemarcacoesvalidas.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(300, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Marcações do Dia (em vermelho: desconsideradas)"
        '
        'listamarcacoes
        '
        Me.listamarcacoes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader15, Me.ColumnHeader14, Me.ColumnHeader16})
        Me.listamarcacoes.FullRowSelect = True
        Me.listamarcacoes.GridLines = True
        Me.listamarcacoes.HideSelection = False
        Me.listamarcacoes.Location = New System.Drawing.Point(0, 18)
        Me.listamarcacoes.MultiSelect = False
        Me.listamarcacoes.Name = "listamarcacoes"
        Me.listamarcacoes.Size = New System.Drawing.Size(390, 338)
        Me.listamarcacoes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listamarcacoes.TabIndex = 1
        Me.listamarcacoes.UseCompatibleStateImageBehavior = False
        Me.listamarcacoes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Ordem"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Hora"
        Me.ColumnHeader8.Width = 50
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Origem"
        Me.ColumnHeader9.Width = 140
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Tipo"
        Me.ColumnHeader15.Width = 35
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Código"
        Me.ColumnHeader14.Width = 55
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Informação"
        Me.ColumnHeader16.Width = 100
        '
        'cmdexcluiselecionado
        '
        Me.cmdexcluiselecionado.Enabled = False
        Me.cmdexcluiselecionado.Location = New System.Drawing.Point(0, 362)
        Me.cmdexcluiselecionado.Name = "cmdexcluiselecionado"
        Me.cmdexcluiselecionado.Size = New System.Drawing.Size(193, 28)
        Me.cmdexcluiselecionado.TabIndex = 2
        Me.cmdexcluiselecionado.Text = "Excluir / Reconsiderar"
        Me.cmdexcluiselecionado.UseVisualStyleBackColor = True
        '
        'cmdemitejustificativa
        '
        Me.cmdemitejustificativa.Enabled = False
        Me.cmdemitejustificativa.Location = New System.Drawing.Point(197, 362)
        Me.cmdemitejustificativa.Name = "cmdemitejustificativa"
        Me.cmdemitejustificativa.Size = New System.Drawing.Size(193, 28)
        Me.cmdemitejustificativa.TabIndex = 3
        Me.cmdemitejustificativa.Text = "Emitir Justificativa"
        Me.cmdemitejustificativa.UseVisualStyleBackColor = True
        '
        'cmdreenviaconfirmacao
        '
        Me.cmdreenviaconfirmacao.Enabled = False
        Me.cmdreenviaconfirmacao.Location = New System.Drawing.Point(0, 394)
        Me.cmdreenviaconfirmacao.Name = "cmdreenviaconfirmacao"
        Me.cmdreenviaconfirmacao.Size = New System.Drawing.Size(193, 28)
        Me.cmdreenviaconfirmacao.TabIndex = 4
        Me.cmdreenviaconfirmacao.Text = "Reenviar Confirmação"
        Me.cmdreenviaconfirmacao.UseVisualStyleBackColor = True
        '
        'cmdmarcacoes
        '
        Me.cmdmarcacoes.Location = New System.Drawing.Point(197, 394)
        Me.cmdmarcacoes.Name = "cmdmarcacoes"
        Me.cmdmarcacoes.Size = New System.Drawing.Size(193, 28)
        Me.cmdmarcacoes.TabIndex = 5
        Me.cmdmarcacoes.Text = "Exibir as Desconsideradas"
        Me.cmdmarcacoes.UseVisualStyleBackColor = True
        '
        'Picfotoempresa
        '
        Me.Picfotoempresa.BackColor = System.Drawing.Color.White
        Me.Picfotoempresa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picfotoempresa.Location = New System.Drawing.Point(696, 60)
        Me.Picfotoempresa.Name = "Picfotoempresa"
        Me.Picfotoempresa.Size = New System.Drawing.Size(147, 130)
        Me.Picfotoempresa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picfotoempresa.TabIndex = 10
        Me.Picfotoempresa.TabStop = False
        '
        'Framechdodia
        '
        Me.Framechdodia.Controls.Add(Me.Label32)
        Me.Framechdodia.Controls.Add(Me.lblchdadata)
        Me.Framechdodia.Controls.Add(Me.piccor)
        Me.Framechdodia.Controls.Add(Me.Label34)
        Me.Framechdodia.Controls.Add(Me.lblentrada01)
        Me.Framechdodia.Controls.Add(Me.lblsaida01)
        Me.Framechdodia.Controls.Add(Me.lblentrada02)
        Me.Framechdodia.Controls.Add(Me.lblsaida02)
        Me.Framechdodia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Framechdodia.Location = New System.Drawing.Point(696, 196)
        Me.Framechdodia.Name = "Framechdodia"
        Me.Framechdodia.Size = New System.Drawing.Size(147, 118)
        Me.Framechdodia.TabIndex = 11
        Me.Framechdodia.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(127, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Horário do Dia (CH):"
        '
        'lblchdadata
        '
        Me.lblchdadata.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblchdadata.Location = New System.Drawing.Point(3, 21)
        Me.lblchdadata.Name = "lblchdadata"
        Me.lblchdadata.Size = New System.Drawing.Size(90, 20)
        Me.lblchdadata.TabIndex = 1
        Me.lblchdadata.Text = ""
        Me.lblchdadata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'piccor
        '
        Me.piccor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.piccor.Location = New System.Drawing.Point(98, 21)
        Me.piccor.Name = "piccor"
        Me.piccor.Size = New System.Drawing.Size(42, 20)
        Me.piccor.TabIndex = 2
        Me.piccor.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 46)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(102, 13)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "Entrada / Saída:"
        '
        'lblentrada01
        '
        Me.lblentrada01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblentrada01.Location = New System.Drawing.Point(3, 63)
        Me.lblentrada01.Name = "lblentrada01"
        Me.lblentrada01.Size = New System.Drawing.Size(66, 20)
        Me.lblentrada01.TabIndex = 4
        Me.lblentrada01.Text = "XX:XX"
        Me.lblentrada01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblsaida01
        '
        Me.lblsaida01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsaida01.Location = New System.Drawing.Point(74, 63)
        Me.lblsaida01.Name = "lblsaida01"
        Me.lblsaida01.Size = New System.Drawing.Size(66, 20)
        Me.lblsaida01.TabIndex = 5
        Me.lblsaida01.Text = "XX:XX"
        Me.lblsaida01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblentrada02
        '
        Me.lblentrada02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblentrada02.Location = New System.Drawing.Point(3, 89)
        Me.lblentrada02.Name = "lblentrada02"
        Me.lblentrada02.Size = New System.Drawing.Size(66, 20)
        Me.lblentrada02.TabIndex = 6
        Me.lblentrada02.Text = "XX:XX"
        Me.lblentrada02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblsaida02
        '
        Me.lblsaida02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsaida02.Location = New System.Drawing.Point(74, 89)
        Me.lblsaida02.Name = "lblsaida02"
        Me.lblsaida02.Size = New System.Drawing.Size(66, 20)
        Me.lblsaida02.TabIndex = 7
        Me.lblsaida02.Text = "XX:XX"
        Me.lblsaida02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FramePreassinalado
        '
        Me.FramePreassinalado.Controls.Add(Me.Label5)
        Me.FramePreassinalado.Controls.Add(Me.Lblcodpreassinalado)
        Me.FramePreassinalado.Controls.Add(Me.Label6)
        Me.FramePreassinalado.Controls.Add(Me.lbldescricao)
        Me.FramePreassinalado.Controls.Add(Me.Label29)
        Me.FramePreassinalado.Controls.Add(Me.Lblhorariopre0)
        Me.FramePreassinalado.Controls.Add(Me.Label30)
        Me.FramePreassinalado.Controls.Add(Me.Lblhorariopre1)
        Me.FramePreassinalado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FramePreassinalado.Location = New System.Drawing.Point(696, 320)
        Me.FramePreassinalado.Name = "FramePreassinalado"
        Me.FramePreassinalado.Size = New System.Drawing.Size(147, 140)
        Me.FramePreassinalado.TabIndex = 12
        Me.FramePreassinalado.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Pré-Assinalado:"
        '
        'Lblcodpreassinalado
        '
        Me.Lblcodpreassinalado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblcodpreassinalado.Location = New System.Drawing.Point(3, 21)
        Me.Lblcodpreassinalado.Name = "Lblcodpreassinalado"
        Me.Lblcodpreassinalado.Size = New System.Drawing.Size(70, 20)
        Me.Lblcodpreassinalado.TabIndex = 1
        Me.Lblcodpreassinalado.Text = ""
        Me.Lblcodpreassinalado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Descrição:"
        '
        'lbldescricao
        '
        Me.lbldescricao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldescricao.Location = New System.Drawing.Point(3, 63)
        Me.lbldescricao.Name = "lbldescricao"
        Me.lbldescricao.Size = New System.Drawing.Size(137, 20)
        Me.lbldescricao.TabIndex = 3
        Me.lbldescricao.Text = ""
        Me.lbldescricao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 90)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Início:"
        '
        'Lblhorariopre0
        '
        Me.Lblhorariopre0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblhorariopre0.Location = New System.Drawing.Point(3, 107)
        Me.Lblhorariopre0.Name = "Lblhorariopre0"
        Me.Lblhorariopre0.Size = New System.Drawing.Size(66, 20)
        Me.Lblhorariopre0.TabIndex = 5
        Me.Lblhorariopre0.Text = "00:00"
        Me.Lblhorariopre0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(74, 90)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Fim:"
        '
        'Lblhorariopre1
        '
        Me.Lblhorariopre1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblhorariopre1.Location = New System.Drawing.Point(74, 107)
        Me.Lblhorariopre1.Name = "Lblhorariopre1"
        Me.Lblhorariopre1.Size = New System.Drawing.Size(66, 20)
        Me.Lblhorariopre1.TabIndex = 7
        Me.Lblhorariopre1.Text = "00:00"
        Me.Lblhorariopre1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frameincluimarcacao
        '
        Me.frameincluimarcacao.Controls.Add(Me.Label17)
        Me.frameincluimarcacao.Controls.Add(Me.Label9)
        Me.frameincluimarcacao.Controls.Add(Me.Label18)
        Me.frameincluimarcacao.Controls.Add(Me.txthoraincluir)
        Me.frameincluimarcacao.Controls.Add(Me.Label35)
        Me.frameincluimarcacao.Controls.Add(Me.txthoraincluir02)
        Me.frameincluimarcacao.Controls.Add(Me.Label49)
        Me.frameincluimarcacao.Controls.Add(Me.Txthoraincluir3)
        Me.frameincluimarcacao.Controls.Add(Me.Label48)
        Me.frameincluimarcacao.Controls.Add(Me.Txthoraincluir4)
        Me.frameincluimarcacao.Controls.Add(Me.Label19)
        Me.frameincluimarcacao.Controls.Add(Me.Label61)
        Me.frameincluimarcacao.Controls.Add(Me.combootivoinclui)
        Me.frameincluimarcacao.Controls.Add(Me.cmdincluir)
        Me.frameincluimarcacao.Controls.Add(Me.cmdvoltainclui)
        Me.frameincluimarcacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frameincluimarcacao.Location = New System.Drawing.Point(3, 3)
        Me.frameincluimarcacao.Name = "frameincluimarcacao"
        Me.frameincluimarcacao.Size = New System.Drawing.Size(520, 240)
        Me.frameincluimarcacao.TabIndex = 1
        Me.frameincluimarcacao.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(220, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Incluir Marcações Manuais"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(393, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "As marcações serão incluídas na data selecionada no calendário."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Entrada 1:"
        '
        'txthoraincluir
        '
        Me.txthoraincluir.Location = New System.Drawing.Point(80, 65)
        Me.txthoraincluir.Mask = "00:00"
        Me.txthoraincluir.Name = "txthoraincluir"
        Me.txthoraincluir.Size = New System.Drawing.Size(60, 20)
        Me.txthoraincluir.TabIndex = 3
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(170, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Saída 1:"
        '
        'txthoraincluir02
        '
        Me.txthoraincluir02.Location = New System.Drawing.Point(230, 65)
        Me.txthoraincluir02.Mask = "00:00"
        Me.txthoraincluir02.Name = "txthoraincluir02"
        Me.txthoraincluir02.Size = New System.Drawing.Size(60, 20)
        Me.txthoraincluir02.TabIndex = 5
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(8, 98)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 13)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Entrada 2:"
        '
        'Txthoraincluir3
        '
        Me.Txthoraincluir3.Location = New System.Drawing.Point(80, 95)
        Me.Txthoraincluir3.Mask = "00:00"
        Me.Txthoraincluir3.Name = "Txthoraincluir3"
        Me.Txthoraincluir3.Size = New System.Drawing.Size(60, 20)
        Me.Txthoraincluir3.TabIndex = 7
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(170, 98)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 8
        Me.Label48.Text = "Saída 2:"
        '
        'Txthoraincluir4
        '
        Me.Txthoraincluir4.Location = New System.Drawing.Point(230, 95)
        Me.Txthoraincluir4.Mask = "00:00"
        Me.Txthoraincluir4.Name = "Txthoraincluir4"
        Me.Txthoraincluir4.Size = New System.Drawing.Size(60, 20)
        Me.Txthoraincluir4.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(310, 83)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(151, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "(horas no formato HH:MM)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(8, 130)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(120, 13)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "Motivo da Inclusão:"
        '
        'combootivoinclui
        '
        Me.combootivoinclui.FormattingEnabled = True
        Me.combootivoinclui.Location = New System.Drawing.Point(8, 147)
        Me.combootivoinclui.Name = "combootivoinclui"
        Me.combootivoinclui.Size = New System.Drawing.Size(500, 21)
        Me.combootivoinclui.TabIndex = 12
        '
        'cmdincluir
        '
        Me.cmdincluir.Location = New System.Drawing.Point(8, 186)
        Me.cmdincluir.Name = "cmdincluir"
        Me.cmdincluir.Size = New System.Drawing.Size(170, 30)
        Me.cmdincluir.TabIndex = 13
        Me.cmdincluir.Text = "Incluir Marcações"
        Me.cmdincluir.UseVisualStyleBackColor = True
        '
        'cmdvoltainclui
        '
        Me.cmdvoltainclui.Location = New System.Drawing.Point(188, 186)
        Me.cmdvoltainclui.Name = "cmdvoltainclui"
        Me.cmdvoltainclui.Size = New System.Drawing.Size(150, 30)
        Me.cmdvoltainclui.TabIndex = 14
        Me.cmdvoltainclui.Text = "Voltar"
        Me.cmdvoltainclui.UseVisualStyleBackColor = True
        '
        'framedesconsidera
        '
        Me.framedesconsidera.Controls.Add(Me.Label15)
        Me.framedesconsidera.Controls.Add(Me.Label14)
        Me.framedesconsidera.Controls.Add(Me.listadesconsiderar)
        Me.framedesconsidera.Controls.Add(Me.txtdesconsidera)
        Me.framedesconsidera.Controls.Add(Me.cmdmanual)
        Me.framedesconsidera.Controls.Add(Me.Label13)
        Me.framedesconsidera.Controls.Add(Me.combomotivodesconsidera)
        Me.framedesconsidera.Controls.Add(Me.cmddesconsideraponto)
        Me.framedesconsidera.Controls.Add(Me.cmdvoltadesconsidera)
        Me.framedesconsidera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framedesconsidera.Location = New System.Drawing.Point(3, 3)
        Me.framedesconsidera.Name = "framedesconsidera"
        Me.framedesconsidera.Size = New System.Drawing.Size(520, 360)
        Me.framedesconsidera.TabIndex = 2
        Me.framedesconsidera.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Desconsiderar Marcação"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(319, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Selecione na lista a marcação a ser desconsiderada:"
        '
        'listadesconsiderar
        '
        Me.listadesconsiderar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.listadesconsiderar.FullRowSelect = True
        Me.listadesconsiderar.GridLines = True
        Me.listadesconsiderar.HideSelection = False
        Me.listadesconsiderar.Location = New System.Drawing.Point(8, 54)
        Me.listadesconsiderar.MultiSelect = False
        Me.listadesconsiderar.Name = "listadesconsiderar"
        Me.listadesconsiderar.Size = New System.Drawing.Size(300, 200)
        Me.listadesconsiderar.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listadesconsiderar.TabIndex = 2
        Me.listadesconsiderar.UseCompatibleStateImageBehavior = False
        Me.listadesconsiderar.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Ordem"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Hora"
        Me.ColumnHeader12.Width = 70
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Origem"
        Me.ColumnHeader13.Width = 200
        '
        'txtdesconsidera
        '
        Me.txtdesconsidera.Location = New System.Drawing.Point(8, 54)
        Me.txtdesconsidera.Mask = "00:00"
        Me.txtdesconsidera.Name = "txtdesconsidera"
        Me.txtdesconsidera.Size = New System.Drawing.Size(60, 20)
        Me.txtdesconsidera.TabIndex = 3
        Me.txtdesconsidera.Visible = False
        '
        'cmdmanual
        '
        Me.cmdmanual.Location = New System.Drawing.Point(318, 54)
        Me.cmdmanual.Name = "cmdmanual"
        Me.cmdmanual.Size = New System.Drawing.Size(190, 28)
        Me.cmdmanual.TabIndex = 4
        Me.cmdmanual.Text = "Digitar a Hora Manualmente"
        Me.cmdmanual.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Motivo:"
        '
        'combomotivodesconsidera
        '
        Me.combomotivodesconsidera.FormattingEnabled = True
        Me.combomotivodesconsidera.Location = New System.Drawing.Point(8, 281)
        Me.combomotivodesconsidera.Name = "combomotivodesconsidera"
        Me.combomotivodesconsidera.Size = New System.Drawing.Size(500, 21)
        Me.combomotivodesconsidera.TabIndex = 6
        '
        'cmddesconsideraponto
        '
        Me.cmddesconsideraponto.Location = New System.Drawing.Point(8, 316)
        Me.cmddesconsideraponto.Name = "cmddesconsideraponto"
        Me.cmddesconsideraponto.Size = New System.Drawing.Size(190, 30)
        Me.cmddesconsideraponto.TabIndex = 7
        Me.cmddesconsideraponto.Text = "Desconsiderar Marcação"
        Me.cmddesconsideraponto.UseVisualStyleBackColor = True
        '
        'cmdvoltadesconsidera
        '
        Me.cmdvoltadesconsidera.Location = New System.Drawing.Point(208, 316)
        Me.cmdvoltadesconsidera.Name = "cmdvoltadesconsidera"
        Me.cmdvoltadesconsidera.Size = New System.Drawing.Size(150, 30)
        Me.cmdvoltadesconsidera.TabIndex = 8
        Me.cmdvoltadesconsidera.Text = "Voltar"
        Me.cmdvoltadesconsidera.UseVisualStyleBackColor = True
        '
        'CarbonFind2
        '
        Me.CarbonFind2.Location = New System.Drawing.Point(3, 3)
        Me.CarbonFind2.Name = "CarbonFind2"
        Me.CarbonFind2.Size = New System.Drawing.Size(754, 347)
        Me.CarbonFind2.TabIndex = 3
        Me.CarbonFind2.Visible = False
        '
        'frameprincipal
        '
        Me.frameprincipal.Controls.Add(Me.ToolStrip)
        Me.frameprincipal.Controls.Add(Me.framecadastroapresentacoes)
        Me.frameprincipal.Controls.Add(Me.framelistafuncionarios)
        Me.frameprincipal.Controls.Add(Me.framelocalizaapresentacao)
        Me.frameprincipal.Controls.Add(Me.Framelocalizaapresantacoes)
        Me.frameprincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frameprincipal.Location = New System.Drawing.Point(3, 3)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(846, 538)
        Me.frameprincipal.TabIndex = 0
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltaapresentacao, Me.Cmdavancaapresentacao, Me.ToolStripSeparator1, Me.CmdLocalizarApresentacao, Me.ToolStripSeparator2, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.LblStatus})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(846, 25)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "ToolStrip"
        '
        'CmdNovo
        '
        Me.CmdNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CmdNovo.Name = "CmdNovo"
        Me.CmdNovo.Size = New System.Drawing.Size(40, 22)
        Me.CmdNovo.Text = "&Novo"
        Me.CmdNovo.ToolTipText = "Nova justificativa"
        '
        'CmdVoltaapresentacao
        '
        Me.CmdVoltaapresentacao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CmdVoltaapresentacao.Name = "CmdVoltaapresentacao"
        Me.CmdVoltaapresentacao.Size = New System.Drawing.Size(43, 22)
        Me.CmdVoltaapresentacao.Text = "&Voltar"
        Me.CmdVoltaapresentacao.ToolTipText = "Voltar registro"
        '
        'Cmdavancaapresentacao
        '
        Me.Cmdavancaapresentacao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Cmdavancaapresentacao.Name = "Cmdavancaapresentacao"
        Me.Cmdavancaapresentacao.Size = New System.Drawing.Size(52, 22)
        Me.Cmdavancaapresentacao.Text = "&Avançar"
        Me.Cmdavancaapresentacao.ToolTipText = "Avançar registro"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'CmdLocalizarApresentacao
        '
        Me.CmdLocalizarApresentacao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CmdLocalizarApresentacao.Name = "CmdLocalizarApresentacao"
        Me.CmdLocalizarApresentacao.Size = New System.Drawing.Size(60, 22)
        Me.CmdLocalizarApresentacao.Text = "&Localizar"
        Me.CmdLocalizarApresentacao.ToolTipText = "Localizar justificativa"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CmdSalvar
        '
        Me.CmdSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CmdSalvar.Name = "CmdSalvar"
        Me.CmdSalvar.Size = New System.Drawing.Size(42, 22)
        Me.CmdSalvar.Text = "&Salvar"
        Me.CmdSalvar.ToolTipText = "Salvar justificativa"
        '
        'CmdModificar
        '
        Me.CmdModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(63, 22)
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.ToolTipText = "Modificar justificativa"
        '
        'CmdExcluir
        '
        Me.CmdExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CmdExcluir.Name = "CmdExcluir"
        Me.CmdExcluir.Size = New System.Drawing.Size(45, 22)
        Me.CmdExcluir.Text = "&Excluir"
        Me.CmdExcluir.ToolTipText = "Excluir justificativa"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "Status:"
        '
        'LblStatus
        '
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(90, 22)
        Me.LblStatus.Text = "Novo Registro"
        '
        'framecadastroapresentacoes
        '
        Me.framecadastroapresentacoes.Controls.Add(Me.Label21)
        Me.framecadastroapresentacoes.Controls.Add(Me.lblcodigo)
        Me.framecadastroapresentacoes.Controls.Add(Me.Label22)
        Me.framecadastroapresentacoes.Controls.Add(Me.Lbldatacadastro)
        Me.framecadastroapresentacoes.Controls.Add(Me.lblfuncdesc)
        Me.framecadastroapresentacoes.Controls.Add(Me.lblcodusuario)
        Me.framecadastroapresentacoes.Controls.Add(Me.lblnomeusuario)
        Me.framecadastroapresentacoes.Controls.Add(Me.lbltipoatestado)
        Me.framecadastroapresentacoes.Controls.Add(Me.FrameAtestado)
        Me.framecadastroapresentacoes.Controls.Add(Me.CarbonFind1)
        Me.framecadastroapresentacoes.Location = New System.Drawing.Point(0, 28)
        Me.framecadastroapresentacoes.Name = "framecadastroapresentacoes"
        Me.framecadastroapresentacoes.Size = New System.Drawing.Size(846, 505)
        Me.framecadastroapresentacoes.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(5, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Código:"
        '
        'lblcodigo
        '
        Me.lblcodigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigo.Location = New System.Drawing.Point(55, 4)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(100, 20)
        Me.lblcodigo.TabIndex = 1
        Me.lblcodigo.Text = "Novo Cadastro"
        Me.lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(170, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Data de Cadastro:"
        '
        'Lbldatacadastro
        '
        Me.Lbldatacadastro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbldatacadastro.Location = New System.Drawing.Point(268, 4)
        Me.Lbldatacadastro.Name = "Lbldatacadastro"
        Me.Lbldatacadastro.Size = New System.Drawing.Size(80, 20)
        Me.Lbldatacadastro.TabIndex = 3
        Me.Lbldatacadastro.Text = ""
        Me.Lbldatacadastro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfuncdesc
        '
        Me.lblfuncdesc.AutoSize = True
        Me.lblfuncdesc.Location = New System.Drawing.Point(365, 8)
        Me.lblfuncdesc.Name = "lblfuncdesc"
        Me.lblfuncdesc.Size = New System.Drawing.Size(96, 13)
        Me.lblfuncdesc.TabIndex = 4
        Me.lblfuncdesc.Text = "Cadastrado por:"
        '
        'lblcodusuario
        '
        Me.lblcodusuario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodusuario.Location = New System.Drawing.Point(452, 4)
        Me.lblcodusuario.Name = "lblcodusuario"
        Me.lblcodusuario.Size = New System.Drawing.Size(50, 20)
        Me.lblcodusuario.TabIndex = 5
        Me.lblcodusuario.Text = ""
        Me.lblcodusuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnomeusuario
        '
        Me.lblnomeusuario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnomeusuario.Location = New System.Drawing.Point(507, 4)
        Me.lblnomeusuario.Name = "lblnomeusuario"
        Me.lblnomeusuario.Size = New System.Drawing.Size(200, 20)
        Me.lblnomeusuario.TabIndex = 6
        Me.lblnomeusuario.Text = ""
        Me.lblnomeusuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltipoatestado
        '
        Me.lbltipoatestado.AutoSize = True
        Me.lbltipoatestado.Location = New System.Drawing.Point(720, 8)
        Me.lbltipoatestado.Name = "lbltipoatestado"
        Me.lbltipoatestado.Size = New System.Drawing.Size(10, 13)
        Me.lbltipoatestado.TabIndex = 7
        Me.lbltipoatestado.Text = "0"
        Me.lbltipoatestado.Visible = False
        '
        'FrameAtestado
        '
        Me.FrameAtestado.Controls.Add(Me.frameselecionefuncionario)
        Me.FrameAtestado.Controls.Add(Me.Cmdexibejustificativas)
        Me.FrameAtestado.Controls.Add(Me.chktodososfuncionarios)
        Me.FrameAtestado.Controls.Add(Me.frameescolhesetor)
        Me.FrameAtestado.Controls.Add(Me.cmdverlista)
        Me.FrameAtestado.Controls.Add(Me.Panel2)
        Me.FrameAtestado.Controls.Add(Me.Framediaunico)
        Me.FrameAtestado.Controls.Add(Me.frameperiodo)
        Me.FrameAtestado.Controls.Add(Me.Panel1)
        Me.FrameAtestado.Controls.Add(Me.Label28)
        Me.FrameAtestado.Controls.Add(Me.Txtmotivo)
        Me.FrameAtestado.Controls.Add(Me.chkabonadia)
        Me.FrameAtestado.Controls.Add(Me.lblinfoinsere)
        Me.FrameAtestado.Location = New System.Drawing.Point(0, 30)
        Me.FrameAtestado.Name = "FrameAtestado"
        Me.FrameAtestado.Size = New System.Drawing.Size(846, 470)
        Me.FrameAtestado.TabIndex = 8
        '
        'frameselecionefuncionario
        '
        Me.frameselecionefuncionario.Controls.Add(Me.Label20)
        Me.frameselecionefuncionario.Controls.Add(Me.txtcodfuncionario2)
        Me.frameselecionefuncionario.Controls.Add(Me.cmdbuscar)
        Me.frameselecionefuncionario.Controls.Add(Me.Label7)
        Me.frameselecionefuncionario.Controls.Add(Me.Txtnomefuncionario2)
        Me.frameselecionefuncionario.Controls.Add(Me.Cmdabrecadastro)
        Me.frameselecionefuncionario.Location = New System.Drawing.Point(5, 0)
        Me.frameselecionefuncionario.Name = "frameselecionefuncionario"
        Me.frameselecionefuncionario.Size = New System.Drawing.Size(620, 48)
        Me.frameselecionefuncionario.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(0, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(139, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Código do Funcionário:"
        '
        'txtcodfuncionario2
        '
        Me.txtcodfuncionario2.Location = New System.Drawing.Point(0, 20)
        Me.txtcodfuncionario2.Name = "txtcodfuncionario2"
        Me.txtcodfuncionario2.Size = New System.Drawing.Size(90, 20)
        Me.txtcodfuncionario2.TabIndex = 1
        '
        'cmdbuscar
        '
        Me.cmdbuscar.Location = New System.Drawing.Point(95, 18)
        Me.cmdbuscar.Name = "cmdbuscar"
        Me.cmdbuscar.Size = New System.Drawing.Size(90, 24)
        Me.cmdbuscar.TabIndex = 2
        Me.cmdbuscar.Text = "Localizar"
        Me.cmdbuscar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(190, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Nome do Funcionário:"
        '
        'Txtnomefuncionario2
        '
        Me.Txtnomefuncionario2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtnomefuncionario2.Location = New System.Drawing.Point(190, 20)
        Me.Txtnomefuncionario2.Name = "Txtnomefuncionario2"
        Me.Txtnomefuncionario2.Size = New System.Drawing.Size(300, 20)
        Me.Txtnomefuncionario2.TabIndex = 4
        Me.Txtnomefuncionario2.TabStop = False
        '
        'Cmdabrecadastro
        '
        Me.Cmdabrecadastro.Enabled = False
        Me.Cmdabrecadastro.Location = New System.Drawing.Point(495, 18)
        Me.Cmdabrecadastro.Name = "Cmdabrecadastro"
        Me.Cmdabrecadastro.Size = New System.Drawing.Size(120, 24)
        Me.Cmdabrecadastro.TabIndex = 5
        Me.Cmdabrecadastro.Text = "Abrir Cadastro"
        Me.Cmdabrecadastro.UseVisualStyleBackColor = True
        '
        'Cmdexibejustificativas
        '
        Me.Cmdexibejustificativas.Location = New System.Drawing.Point(630, 18)
        Me.Cmdexibejustificativas.Name = "Cmdexibejustificativas"
        Me.Cmdexibejustificativas.Size = New System.Drawing.Size(210, 24)
        Me.Cmdexibejustificativas.TabIndex = 1
        Me.Cmdexibejustificativas.Text = "Justificativas Cadastradas"
        Me.Cmdexibejustificativas.UseVisualStyleBackColor = True
        '
        'chktodososfuncionarios
        '
        Me.chktodososfuncionarios.AutoSize = True
        Me.chktodososfuncionarios.Location = New System.Drawing.Point(5, 54)
        Me.chktodososfuncionarios.Name = "chktodososfuncionarios"
        Me.chktodososfuncionarios.Size = New System.Drawing.Size(365, 17)
        Me.chktodososfuncionarios.TabIndex = 2
        Me.chktodososfuncionarios.Text = "Lançar para vários funcionários (selecionados na lista)"
        Me.chktodososfuncionarios.UseVisualStyleBackColor = True
        '
        'frameescolhesetor
        '
        Me.frameescolhesetor.Controls.Add(Me.chkescolhesetor)
        Me.frameescolhesetor.Controls.Add(Me.combosetor)
        Me.frameescolhesetor.Enabled = False
        Me.frameescolhesetor.Location = New System.Drawing.Point(5, 76)
        Me.frameescolhesetor.Name = "frameescolhesetor"
        Me.frameescolhesetor.Size = New System.Drawing.Size(460, 28)
        Me.frameescolhesetor.TabIndex = 3
        '
        'chkescolhesetor
        '
        Me.chkescolhesetor.AutoSize = True
        Me.chkescolhesetor.Location = New System.Drawing.Point(0, 5)
        Me.chkescolhesetor.Name = "chkescolhesetor"
        Me.chkescolhesetor.Size = New System.Drawing.Size(141, 17)
        Me.chkescolhesetor.TabIndex = 0
        Me.chkescolhesetor.Text = "Filtrar pelo setor:"
        Me.chkescolhesetor.UseVisualStyleBackColor = True
        '
        'combosetor
        '
        Me.combosetor.FormattingEnabled = True
        Me.combosetor.Location = New System.Drawing.Point(130, 3)
        Me.combosetor.Name = "combosetor"
        Me.combosetor.Size = New System.Drawing.Size(320, 21)
        Me.combosetor.TabIndex = 1
        '
        'cmdverlista
        '
        Me.cmdverlista.Enabled = False
        Me.cmdverlista.Location = New System.Drawing.Point(475, 77)
        Me.cmdverlista.Name = "cmdverlista"
        Me.cmdverlista.Size = New System.Drawing.Size(230, 26)
        Me.cmdverlista.TabIndex = 4
        Me.cmdverlista.Text = "Selecionar Funcionários na Lista"
        Me.cmdverlista.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optdiaunico)
        Me.Panel2.Controls.Add(Me.optperiodo)
        Me.Panel2.Location = New System.Drawing.Point(5, 112)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(300, 26)
        Me.Panel2.TabIndex = 5
        '
        'optdiaunico
        '
        Me.optdiaunico.AutoSize = True
        Me.optdiaunico.Checked = True
        Me.optdiaunico.Location = New System.Drawing.Point(0, 4)
        Me.optdiaunico.Name = "optdiaunico"
        Me.optdiaunico.Size = New System.Drawing.Size(79, 17)
        Me.optdiaunico.TabIndex = 0
        Me.optdiaunico.TabStop = True
        Me.optdiaunico.Text = "Dia Único"
        Me.optdiaunico.UseVisualStyleBackColor = True
        '
        'optperiodo
        '
        Me.optperiodo.AutoSize = True
        Me.optperiodo.Location = New System.Drawing.Point(110, 4)
        Me.optperiodo.Name = "optperiodo"
        Me.optperiodo.Size = New System.Drawing.Size(67, 17)
        Me.optperiodo.TabIndex = 1
        Me.optperiodo.Text = "Período"
        Me.optperiodo.UseVisualStyleBackColor = True
        '
        'Framediaunico
        '
        Me.Framediaunico.Controls.Add(Me.Label27)
        Me.Framediaunico.Controls.Add(Me.txtdataapresentacao)
        Me.Framediaunico.Controls.Add(Me.Label2)
        Me.Framediaunico.Controls.Add(Me.Calendarioapresentacao)
        Me.Framediaunico.Location = New System.Drawing.Point(5, 142)
        Me.Framediaunico.Name = "Framediaunico"
        Me.Framediaunico.Size = New System.Drawing.Size(300, 290)
        Me.Framediaunico.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(0, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Data:"
        '
        'txtdataapresentacao
        '
        Me.txtdataapresentacao.Location = New System.Drawing.Point(40, 1)
        Me.txtdataapresentacao.Mask = "00/00/0000"
        Me.txtdataapresentacao.Name = "txtdataapresentacao"
        Me.txtdataapresentacao.Size = New System.Drawing.Size(80, 20)
        Me.txtdataapresentacao.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(213, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ou selecione a data no calendário:"
        '
        'Calendarioapresentacao
        '
        Me.Calendarioapresentacao.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.Calendarioapresentacao.Location = New System.Drawing.Point(0, 46)
        Me.Calendarioapresentacao.Name = "Calendarioapresentacao"
        Me.Calendarioapresentacao.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.Calendarioapresentacao.Size = New System.Drawing.Size(290, 215)
        Me.Calendarioapresentacao.TabIndex = 3
        '
        'frameperiodo
        '
        Me.frameperiodo.Controls.Add(Me.Label3)
        Me.frameperiodo.Controls.Add(Me.combodia)
        Me.frameperiodo.Controls.Add(Me.combomes)
        Me.frameperiodo.Controls.Add(Me.comboano)
        Me.frameperiodo.Controls.Add(Me.Label4)
        Me.frameperiodo.Controls.Add(Me.combodia1)
        Me.frameperiodo.Controls.Add(Me.combomes1)
        Me.frameperiodo.Controls.Add(Me.comboano1)
        Me.frameperiodo.Location = New System.Drawing.Point(5, 142)
        Me.frameperiodo.Name = "frameperiodo"
        Me.frameperiodo.Size = New System.Drawing.Size(300, 120)
        Me.frameperiodo.TabIndex = 7
        Me.frameperiodo.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Data Inicial (dia / mês / ano):"
        '
        'combodia
        '
        Me.combodia.FormattingEnabled = True
        Me.combodia.Location = New System.Drawing.Point(0, 21)
        Me.combodia.Name = "combodia"
        Me.combodia.Size = New System.Drawing.Size(45, 21)
        Me.combodia.TabIndex = 1
        '
        'combomes
        '
        Me.combomes.FormattingEnabled = True
        Me.combomes.Location = New System.Drawing.Point(50, 21)
        Me.combomes.Name = "combomes"
        Me.combomes.Size = New System.Drawing.Size(110, 21)
        Me.combomes.TabIndex = 2
        '
        'comboano
        '
        Me.comboano.FormattingEnabled = True
        Me.comboano.Location = New System.Drawing.Point(165, 21)
        Me.comboano.Name = "comboano"
        Me.comboano.Size = New System.Drawing.Size(65, 21)
        Me.comboano.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Data Final (dia / mês / ano):"
        '
        'combodia1
        '
        Me.combodia1.FormattingEnabled = True
        Me.combodia1.Location = New System.Drawing.Point(0, 69)
        Me.combodia1.Name = "combodia1"
        Me.combodia1.Size = New System.Drawing.Size(45, 21)
        Me.combodia1.TabIndex = 5
        '
        'combomes1
        '
        Me.combomes1.FormattingEnabled = True
        Me.combomes1.Location = New System.Drawing.Point(50, 69)
        Me.combomes1.Name = "combomes1"
        Me.combomes1.Size = New System.Drawing.Size(110, 21)
        Me.combomes1.TabIndex = 6
        '
        'comboano1
        '
        Me.comboano1.FormattingEnabled = True
        Me.comboano1.Location = New System.Drawing.Point(165, 69)
        Me.comboano1.Name = "comboano1"
        Me.comboano1.Size = New System.Drawing.Size(65, 21)
        Me.comboano1.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.optopcaoatestado7)
        Me.Panel1.Controls.Add(Me.optopcaoatestado9)
        Me.Panel1.Controls.Add(Me.optopcaoatestado10)
        Me.Panel1.Controls.Add(Me.optopcaoatestado6)
        Me.Panel1.Controls.Add(Me.optopcaoatestado8)
        Me.Panel1.Controls.Add(Me.combomotivoopcao)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(315, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(528, 152)
        Me.Panel1.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Tipo de Justificativa:"
        '
        'optopcaoatestado7
        '
        Me.optopcaoatestado7.AutoSize = True
        Me.optopcaoatestado7.Checked = True
        Me.optopcaoatestado7.Location = New System.Drawing.Point(10, 26)
        Me.optopcaoatestado7.Name = "optopcaoatestado7"
        Me.optopcaoatestado7.Size = New System.Drawing.Size(117, 17)
        Me.optopcaoatestado7.TabIndex = 1
        Me.optopcaoatestado7.TabStop = True
        Me.optopcaoatestado7.Text = "Atestado Médico"
        Me.optopcaoatestado7.UseVisualStyleBackColor = True
        '
        'optopcaoatestado9
        '
        Me.optopcaoatestado9.AutoSize = True
        Me.optopcaoatestado9.Location = New System.Drawing.Point(10, 50)
        Me.optopcaoatestado9.Name = "optopcaoatestado9"
        Me.optopcaoatestado9.Size = New System.Drawing.Size(55, 17)
        Me.optopcaoatestado9.TabIndex = 2
        Me.optopcaoatestado9.Text = "Falta"
        Me.optopcaoatestado9.UseVisualStyleBackColor = True
        '
        'optopcaoatestado10
        '
        Me.optopcaoatestado10.AutoSize = True
        Me.optopcaoatestado10.Location = New System.Drawing.Point(10, 74)
        Me.optopcaoatestado10.Name = "optopcaoatestado10"
        Me.optopcaoatestado10.Size = New System.Drawing.Size(61, 17)
        Me.optopcaoatestado10.TabIndex = 3
        Me.optopcaoatestado10.Text = "Atraso"
        Me.optopcaoatestado10.UseVisualStyleBackColor = True
        '
        'optopcaoatestado6
        '
        Me.optopcaoatestado6.AutoSize = True
        Me.optopcaoatestado6.Location = New System.Drawing.Point(10, 98)
        Me.optopcaoatestado6.Name = "optopcaoatestado6"
        Me.optopcaoatestado6.Size = New System.Drawing.Size(197, 17)
        Me.optopcaoatestado6.TabIndex = 4
        Me.optopcaoatestado6.Text = "Banco de Horas (compensação)"
        Me.optopcaoatestado6.UseVisualStyleBackColor = True
        '
        'optopcaoatestado8
        '
        Me.optopcaoatestado8.AutoSize = True
        Me.optopcaoatestado8.Location = New System.Drawing.Point(10, 122)
        Me.optopcaoatestado8.Name = "optopcaoatestado8"
        Me.optopcaoatestado8.Size = New System.Drawing.Size(117, 17)
        Me.optopcaoatestado8.TabIndex = 5
        Me.optopcaoatestado8.Text = "Outros Motivos:"
        Me.optopcaoatestado8.UseVisualStyleBackColor = True
        '
        'combomotivoopcao
        '
        Me.combomotivoopcao.Enabled = False
        Me.combomotivoopcao.FormattingEnabled = True
        Me.combomotivoopcao.Location = New System.Drawing.Point(130, 120)
        Me.combomotivoopcao.Name = "combomotivoopcao"
        Me.combomotivoopcao.Size = New System.Drawing.Size(385, 21)
        Me.combomotivoopcao.TabIndex = 6
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(315, 274)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(145, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Descrição / Observação:"
        '
        'Txtmotivo
        '
        Me.Txtmotivo.FormattingEnabled = True
        Me.Txtmotivo.Location = New System.Drawing.Point(315, 291)
        Me.Txtmotivo.Name = "Txtmotivo"
        Me.Txtmotivo.Size = New System.Drawing.Size(528, 21)
        Me.Txtmotivo.TabIndex = 10
        '
        'chkabonadia
        '
        Me.chkabonadia.AutoSize = True
        Me.chkabonadia.Location = New System.Drawing.Point(315, 324)
        Me.chkabonadia.Name = "chkabonadia"
        Me.chkabonadia.Size = New System.Drawing.Size(377, 17)
        Me.chkabonadia.TabIndex = 11
        Me.chkabonadia.Text = "Desejo que a JORNADA de trabalho do dia seja ABONADA     "
        Me.chkabonadia.UseVisualStyleBackColor = True
        '
        'lblinfoinsere
        '
        Me.lblinfoinsere.ForeColor = System.Drawing.Color.Blue
        Me.lblinfoinsere.Location = New System.Drawing.Point(315, 348)
        Me.lblinfoinsere.Name = "lblinfoinsere"
        Me.lblinfoinsere.Size = New System.Drawing.Size(528, 32)
        Me.lblinfoinsere.TabIndex = 12
        Me.lblinfoinsere.Text = "As marcações da jornada de trabalho serão consideradas EFETUADAS (abono) na data ou período da justificativa."
        Me.lblinfoinsere.Visible = False
        '
        'CarbonFind1
        '
        Me.CarbonFind1.Location = New System.Drawing.Point(0, 30)
        Me.CarbonFind1.Name = "CarbonFind1"
        Me.CarbonFind1.Size = New System.Drawing.Size(754, 347)
        Me.CarbonFind1.TabIndex = 9
        Me.CarbonFind1.Visible = False
        '
        'framelistafuncionarios
        '
        Me.framelistafuncionarios.Controls.Add(Me.Label31)
        Me.framelistafuncionarios.Controls.Add(Me.Label23)
        Me.framelistafuncionarios.Controls.Add(Me.comboempresas)
        Me.framelistafuncionarios.Controls.Add(Me.chkselecionatodos)
        Me.framelistafuncionarios.Controls.Add(Me.listafuncionarios)
        Me.framelistafuncionarios.Controls.Add(Me.Label38)
        Me.framelistafuncionarios.Controls.Add(Me.lblnumfuncionarios)
        Me.framelistafuncionarios.Controls.Add(Me.Cmdvolta01)
        Me.framelistafuncionarios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framelistafuncionarios.Location = New System.Drawing.Point(0, 28)
        Me.framelistafuncionarios.Name = "framelistafuncionarios"
        Me.framelistafuncionarios.Size = New System.Drawing.Size(620, 460)
        Me.framelistafuncionarios.TabIndex = 2
        Me.framelistafuncionarios.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(5, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(210, 20)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Selecione os Funcionários"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Empresa:"
        '
        'comboempresas
        '
        Me.comboempresas.FormattingEnabled = True
        Me.comboempresas.Location = New System.Drawing.Point(65, 32)
        Me.comboempresas.Name = "comboempresas"
        Me.comboempresas.Size = New System.Drawing.Size(350, 21)
        Me.comboempresas.TabIndex = 2
        '
        'chkselecionatodos
        '
        Me.chkselecionatodos.AutoSize = True
        Me.chkselecionatodos.Location = New System.Drawing.Point(430, 34)
        Me.chkselecionatodos.Name = "chkselecionatodos"
        Me.chkselecionatodos.Size = New System.Drawing.Size(123, 17)
        Me.chkselecionatodos.TabIndex = 3
        Me.chkselecionatodos.Text = "Selecionar Todos"
        Me.chkselecionatodos.UseVisualStyleBackColor = True
        '
        'listafuncionarios
        '
        Me.listafuncionarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.mnunome, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.listafuncionarios.CheckBoxes = True
        Me.listafuncionarios.FullRowSelect = True
        Me.listafuncionarios.GridLines = True
        Me.listafuncionarios.HideSelection = False
        Me.listafuncionarios.Location = New System.Drawing.Point(5, 60)
        Me.listafuncionarios.Name = "listafuncionarios"
        Me.listafuncionarios.Size = New System.Drawing.Size(605, 350)
        Me.listafuncionarios.TabIndex = 4
        Me.listafuncionarios.UseCompatibleStateImageBehavior = False
        Me.listafuncionarios.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Código"
        Me.ColumnHeader3.Width = 60
        '
        'mnunome
        '
        Me.mnunome.Text = "Nome"
        Me.mnunome.Width = 280
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Setor"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Empresa"
        Me.ColumnHeader2.Width = 80
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(5, 424)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(139, 13)
        Me.Label38.TabIndex = 5
        Me.Label38.Text = "Funcionários listados:"
        '
        'lblnumfuncionarios
        '
        Me.lblnumfuncionarios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnumfuncionarios.Location = New System.Drawing.Point(125, 420)
        Me.lblnumfuncionarios.Name = "lblnumfuncionarios"
        Me.lblnumfuncionarios.Size = New System.Drawing.Size(60, 20)
        Me.lblnumfuncionarios.TabIndex = 6
        Me.lblnumfuncionarios.Text = "0"
        Me.lblnumfuncionarios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmdvolta01
        '
        Me.Cmdvolta01.Location = New System.Drawing.Point(460, 418)
        Me.Cmdvolta01.Name = "Cmdvolta01"
        Me.Cmdvolta01.Size = New System.Drawing.Size(150, 28)
        Me.Cmdvolta01.TabIndex = 7
        Me.Cmdvolta01.Text = "Voltar"
        Me.Cmdvolta01.UseVisualStyleBackColor = True
        '
        'framelocalizaapresentacao
        '
        Me.framelocalizaapresentacao.Controls.Add(Me.Label24)
        Me.framelocalizaapresentacao.Controls.Add(Me.Label25)
        Me.framelocalizaapresentacao.Controls.Add(Me.txtdatabusca)
        Me.framelocalizaapresentacao.Controls.Add(Me.Label26)
        Me.framelocalizaapresentacao.Controls.Add(Me.txtbuscafinal)
        Me.framelocalizaapresentacao.Controls.Add(Me.cmdlistaapresentacoes)
        Me.framelocalizaapresentacao.Controls.Add(Me.listaapresentacoes)
        Me.framelocalizaapresentacao.Controls.Add(Me.cmdbreapresentacao)
        Me.framelocalizaapresentacao.Controls.Add(Me.cmdimprimir)
        Me.framelocalizaapresentacao.Controls.Add(Me.cmdsaiapresentacao)
        Me.framelocalizaapresentacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framelocalizaapresentacao.Location = New System.Drawing.Point(0, 28)
        Me.framelocalizaapresentacao.Name = "framelocalizaapresentacao"
        Me.framelocalizaapresentacao.Size = New System.Drawing.Size(846, 470)
        Me.framelocalizaapresentacao.TabIndex = 3
        Me.framelocalizaapresentacao.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(215, 20)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Justificativas Cadastradas"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 35)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Data Inicial:"
        '
        'txtdatabusca
        '
        Me.txtdatabusca.Location = New System.Drawing.Point(75, 32)
        Me.txtdatabusca.Mask = "00/00/0000"
        Me.txtdatabusca.Name = "txtdatabusca"
        Me.txtdatabusca.Size = New System.Drawing.Size(80, 20)
        Me.txtdatabusca.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(170, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Data Final:"
        '
        'txtbuscafinal
        '
        Me.txtbuscafinal.Location = New System.Drawing.Point(233, 32)
        Me.txtbuscafinal.Mask = "00/00/0000"
        Me.txtbuscafinal.Name = "txtbuscafinal"
        Me.txtbuscafinal.Size = New System.Drawing.Size(80, 20)
        Me.txtbuscafinal.TabIndex = 4
        '
        'cmdlistaapresentacoes
        '
        Me.cmdlistaapresentacoes.Location = New System.Drawing.Point(328, 30)
        Me.cmdlistaapresentacoes.Name = "cmdlistaapresentacoes"
        Me.cmdlistaapresentacoes.Size = New System.Drawing.Size(120, 26)
        Me.cmdlistaapresentacoes.TabIndex = 5
        Me.cmdlistaapresentacoes.Text = "Listar"
        Me.cmdlistaapresentacoes.UseVisualStyleBackColor = True
        '
        'listaapresentacoes
        '
        Me.listaapresentacoes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coldatamodificada, Me.colcodigo, Me.coldatainicio, Me.coldatafim, Me.ColumnHeader4, Me.ColumnHeader5, Me.colinserido, Me.colusuariologado, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader17})
        Me.listaapresentacoes.FullRowSelect = True
        Me.listaapresentacoes.GridLines = True
        Me.listaapresentacoes.HideSelection = False
        Me.listaapresentacoes.Location = New System.Drawing.Point(5, 62)
        Me.listaapresentacoes.MultiSelect = False
        Me.listaapresentacoes.Name = "listaapresentacoes"
        Me.listaapresentacoes.Size = New System.Drawing.Size(834, 360)
        Me.listaapresentacoes.TabIndex = 6
        Me.listaapresentacoes.UseCompatibleStateImageBehavior = False
        Me.listaapresentacoes.View = System.Windows.Forms.View.Details
        '
        'coldatamodificada
        '
        Me.coldatamodificada.Text = "Ordem"
        Me.coldatamodificada.Width = 0
        '
        'colcodigo
        '
        Me.colcodigo.Text = "Código"
        Me.colcodigo.Width = 50
        '
        'coldatainicio
        '
        Me.coldatainicio.Text = "Data Início"
        Me.coldatainicio.Width = 75
        '
        'coldatafim
        '
        Me.coldatafim.Text = "Data Fim"
        Me.coldatafim.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Descrição"
        Me.ColumnHeader4.Width = 150
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Tipo"
        Me.ColumnHeader5.Width = 120
        '
        'colinserido
        '
        Me.colinserido.Text = "Abonado"
        Me.colinserido.Width = 60
        '
        'colusuariologado
        '
        Me.colusuariologado.Text = "Usuário"
        Me.colusuariologado.Width = 55
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Cód. Func."
        Me.ColumnHeader6.Width = 65
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Funcionário"
        Me.ColumnHeader7.Width = 140
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Opção"
        Me.ColumnHeader17.Width = 50
        '
        'cmdbreapresentacao
        '
        Me.cmdbreapresentacao.Location = New System.Drawing.Point(5, 430)
        Me.cmdbreapresentacao.Name = "cmdbreapresentacao"
        Me.cmdbreapresentacao.Size = New System.Drawing.Size(200, 28)
        Me.cmdbreapresentacao.TabIndex = 7
        Me.cmdbreapresentacao.Text = "Abrir Selecionada"
        Me.cmdbreapresentacao.UseVisualStyleBackColor = True
        '
        'cmdimprimir
        '
        Me.cmdimprimir.Location = New System.Drawing.Point(215, 430)
        Me.cmdimprimir.Name = "cmdimprimir"
        Me.cmdimprimir.Size = New System.Drawing.Size(150, 28)
        Me.cmdimprimir.TabIndex = 8
        Me.cmdimprimir.Text = "Imprimir Lista"
        Me.cmdimprimir.UseVisualStyleBackColor = True
        '
        'cmdsaiapresentacao
        '
        Me.cmdsaiapresentacao.Location = New System.Drawing.Point(375, 430)
        Me.cmdsaiapresentacao.Name = "cmdsaiapresentacao"
        Me.cmdsaiapresentacao.Size = New System.Drawing.Size(150, 28)
        Me.cmdsaiapresentacao.TabIndex = 9
        Me.cmdsaiapresentacao.Text = "Voltar"
        Me.cmdsaiapresentacao.UseVisualStyleBackColor = True
        '
        'Framelocalizaapresantacoes
        '
        Me.Framelocalizaapresantacoes.Controls.Add(Me.CarbonFind4)
        Me.Framelocalizaapresantacoes.Location = New System.Drawing.Point(0, 28)
        Me.Framelocalizaapresantacoes.Name = "Framelocalizaapresantacoes"
        Me.Framelocalizaapresantacoes.Size = New System.Drawing.Size(760, 355)
        Me.Framelocalizaapresantacoes.TabIndex = 4
        Me.Framelocalizaapresantacoes.Visible = False
        '
        'CarbonFind4
        '
        Me.CarbonFind4.Location = New System.Drawing.Point(3, 3)
        Me.CarbonFind4.Name = "CarbonFind4"
        Me.CarbonFind4.Size = New System.Drawing.Size(754, 347)
        Me.CarbonFind4.TabIndex = 0
        Me.CarbonFind4.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.Txtcodfuncionario3)
        Me.Panel3.Controls.Add(Me.Cmdbuscafunc)
        Me.Panel3.Controls.Add(Me.Txtnomefuncionario3)
        Me.Panel3.Controls.Add(Me.Cmdabrecadastrofuncionario)
        Me.Panel3.Controls.Add(Me.Lbldataadmissaodescrita)
        Me.Panel3.Controls.Add(Me.Lbldataadmissao)
        Me.Panel3.Controls.Add(Me.Label45)
        Me.Panel3.Controls.Add(Me.Cmdalteradatainicial)
        Me.Panel3.Controls.Add(Me.Chkeventoparatodos)
        Me.Panel3.Controls.Add(Me.Lblutilizandodatacadastro)
        Me.Panel3.Controls.Add(Me.Label53)
        Me.Panel3.Controls.Add(Me.Txtdatalimite)
        Me.Panel3.Controls.Add(Me.chkfaltabanco)
        Me.Panel3.Controls.Add(Me.Lblinfotolerancia)
        Me.Panel3.Controls.Add(Me.Lblminutostoleranciabancodehoras)
        Me.Panel3.Controls.Add(Me.Cmdanalisar)
        Me.Panel3.Controls.Add(Me.Cmdimprimebancodehoras)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(846, 118)
        Me.Panel3.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(5, 5)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(139, 13)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Código do Funcionário:"
        '
        'Txtcodfuncionario3
        '
        Me.Txtcodfuncionario3.Location = New System.Drawing.Point(5, 22)
        Me.Txtcodfuncionario3.Name = "Txtcodfuncionario3"
        Me.Txtcodfuncionario3.Size = New System.Drawing.Size(90, 20)
        Me.Txtcodfuncionario3.TabIndex = 1
        '
        'Cmdbuscafunc
        '
        Me.Cmdbuscafunc.Location = New System.Drawing.Point(100, 20)
        Me.Cmdbuscafunc.Name = "Cmdbuscafunc"
        Me.Cmdbuscafunc.Size = New System.Drawing.Size(90, 24)
        Me.Cmdbuscafunc.TabIndex = 2
        Me.Cmdbuscafunc.Text = "Localizar"
        Me.Cmdbuscafunc.UseVisualStyleBackColor = True
        '
        'Txtnomefuncionario3
        '
        Me.Txtnomefuncionario3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtnomefuncionario3.Location = New System.Drawing.Point(196, 22)
        Me.Txtnomefuncionario3.Name = "Txtnomefuncionario3"
        Me.Txtnomefuncionario3.Size = New System.Drawing.Size(330, 20)
        Me.Txtnomefuncionario3.TabIndex = 3
        Me.Txtnomefuncionario3.TabStop = False
        '
        'Cmdabrecadastrofuncionario
        '
        Me.Cmdabrecadastrofuncionario.Enabled = False
        Me.Cmdabrecadastrofuncionario.Location = New System.Drawing.Point(532, 20)
        Me.Cmdabrecadastrofuncionario.Name = "Cmdabrecadastrofuncionario"
        Me.Cmdabrecadastrofuncionario.Size = New System.Drawing.Size(110, 24)
        Me.Cmdabrecadastrofuncionario.TabIndex = 4
        Me.Cmdabrecadastrofuncionario.Text = "Abrir Cadastro"
        Me.Cmdabrecadastrofuncionario.UseVisualStyleBackColor = True
        '
        'Lbldataadmissaodescrita
        '
        Me.Lbldataadmissaodescrita.AutoSize = True
        Me.Lbldataadmissaodescrita.Location = New System.Drawing.Point(5, 53)
        Me.Lbldataadmissaodescrita.Name = "Lbldataadmissaodescrita"
        Me.Lbldataadmissaodescrita.Size = New System.Drawing.Size(151, 13)
        Me.Lbldataadmissaodescrita.TabIndex = 5
        Me.Lbldataadmissaodescrita.Text = "Data Inicial da Análise:"
        '
        'Lbldataadmissao
        '
        Me.Lbldataadmissao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbldataadmissao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbldataadmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldataadmissao.Location = New System.Drawing.Point(132, 49)
        Me.Lbldataadmissao.Name = "Lbldataadmissao"
        Me.Lbldataadmissao.Size = New System.Drawing.Size(80, 20)
        Me.Lbldataadmissao.TabIndex = 6
        Me.Lbldataadmissao.Text = "00/00/0000"
        Me.Lbldataadmissao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(5, 73)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(269, 13)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "(clique na data ou no botão para alterá-la)"
        '
        'Cmdalteradatainicial
        '
        Me.Cmdalteradatainicial.Location = New System.Drawing.Point(218, 47)
        Me.Cmdalteradatainicial.Name = "Cmdalteradatainicial"
        Me.Cmdalteradatainicial.Size = New System.Drawing.Size(130, 24)
        Me.Cmdalteradatainicial.TabIndex = 8
        Me.Cmdalteradatainicial.Text = "Alterar Data Inicial"
        Me.Cmdalteradatainicial.UseVisualStyleBackColor = True
        '
        'Chkeventoparatodos
        '
        Me.Chkeventoparatodos.AutoSize = True
        Me.Chkeventoparatodos.Location = New System.Drawing.Point(356, 51)
        Me.Chkeventoparatodos.Name = "Chkeventoparatodos"
        Me.Chkeventoparatodos.Size = New System.Drawing.Size(234, 17)
        Me.Chkeventoparatodos.TabIndex = 9
        Me.Chkeventoparatodos.Text = "Alterar para todos os funcionários"
        Me.Chkeventoparatodos.UseVisualStyleBackColor = True
        '
        'Lblutilizandodatacadastro
        '
        Me.Lblutilizandodatacadastro.AutoSize = True
        Me.Lblutilizandodatacadastro.ForeColor = System.Drawing.Color.Red
        Me.Lblutilizandodatacadastro.Location = New System.Drawing.Point(260, 73)
        Me.Lblutilizandodatacadastro.Name = "Lblutilizandodatacadastro"
        Me.Lblutilizandodatacadastro.Size = New System.Drawing.Size(275, 13)
        Me.Lblutilizandodatacadastro.TabIndex = 10
        Me.Lblutilizandodatacadastro.Text = "* Utilizando data de admissão do funcionário"
        Me.Lblutilizandodatacadastro.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(5, 95)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(145, 13)
        Me.Label53.TabIndex = 11
        Me.Label53.Text = "Data Limite da Análise:"
        '
        'Txtdatalimite
        '
        Me.Txtdatalimite.Location = New System.Drawing.Point(132, 92)
        Me.Txtdatalimite.Mask = "00/00/0000"
        Me.Txtdatalimite.Name = "Txtdatalimite"
        Me.Txtdatalimite.Size = New System.Drawing.Size(80, 20)
        Me.Txtdatalimite.TabIndex = 12
        '
        'chkfaltabanco
        '
        Me.chkfaltabanco.AutoSize = True
        Me.chkfaltabanco.Location = New System.Drawing.Point(222, 94)
        Me.chkfaltabanco.Name = "chkfaltabanco"
        Me.chkfaltabanco.Size = New System.Drawing.Size(234, 17)
        Me.chkfaltabanco.TabIndex = 13
        Me.chkfaltabanco.Text = "Sinalizar faltas no banco de horas"
        Me.chkfaltabanco.UseVisualStyleBackColor = True
        '
        'Lblinfotolerancia
        '
        Me.Lblinfotolerancia.AutoSize = True
        Me.Lblinfotolerancia.Location = New System.Drawing.Point(460, 95)
        Me.Lblinfotolerancia.Name = "Lblinfotolerancia"
        Me.Lblinfotolerancia.Size = New System.Drawing.Size(133, 13)
        Me.Lblinfotolerancia.TabIndex = 14
        Me.Lblinfotolerancia.Text = "Tolerância (minutos):"
        '
        'Lblminutostoleranciabancodehoras
        '
        Me.Lblminutostoleranciabancodehoras.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblminutostoleranciabancodehoras.Location = New System.Drawing.Point(582, 91)
        Me.Lblminutostoleranciabancodehoras.Name = "Lblminutostoleranciabancodehoras"
        Me.Lblminutostoleranciabancodehoras.Size = New System.Drawing.Size(40, 20)
        Me.Lblminutostoleranciabancodehoras.TabIndex = 15
        Me.Lblminutostoleranciabancodehoras.Text = "0"
        Me.Lblminutostoleranciabancodehoras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmdanalisar
        '
        Me.Cmdanalisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdanalisar.Location = New System.Drawing.Point(648, 5)
        Me.Cmdanalisar.Name = "Cmdanalisar"
        Me.Cmdanalisar.Size = New System.Drawing.Size(192, 32)
        Me.Cmdanalisar.TabIndex = 16
        Me.Cmdanalisar.Text = "Analisar Banco de Horas"
        Me.Cmdanalisar.UseVisualStyleBackColor = True
        '
        'Cmdimprimebancodehoras
        '
        Me.Cmdimprimebancodehoras.Location = New System.Drawing.Point(648, 41)
        Me.Cmdimprimebancodehoras.Name = "Cmdimprimebancodehoras"
        Me.Cmdimprimebancodehoras.Size = New System.Drawing.Size(192, 28)
        Me.Cmdimprimebancodehoras.TabIndex = 17
        Me.Cmdimprimebancodehoras.Text = "Imprimir Banco de Horas"
        Me.Cmdimprimebancodehoras.UseVisualStyleBackColor = True
        '
        'TabBancodehoras
        '
        Me.TabBancodehoras.Controls.Add(Me.TabPage2)
        Me.TabBancodehoras.Controls.Add(Me.TabPage3)
        Me.TabBancodehoras.Controls.Add(Me.TabPage4)
        Me.TabBancodehoras.Location = New System.Drawing.Point(3, 124)
        Me.TabBancodehoras.Name = "TabBancodehoras"
        Me.TabBancodehoras.SelectedIndex = 0
        Me.TabBancodehoras.Size = New System.Drawing.Size(846, 400)
        Me.TabBancodehoras.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.listabancodehoras)
        Me.TabPage2.Controls.Add(Me.framesaldoatual)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(838, 374)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Saldo e Eventos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.framecadastrobancodehoras)
        Me.TabPage3.Controls.Add(Me.framecomandos)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(838, 374)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Cadastro de Evento"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel5)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(838, 374)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Gerar para Todos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'listabancodehoras
        '
        Me.listabancodehoras.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Coldatamodificadabanco, Me.Colcodevento, Me.coldatacadastro, Me.Coldataevento, Me.colmotivo, Me.coltipo, Me.coltempo, Me.colorigem, Me.Columusuarioevento, Me.ColCH})
        Me.listabancodehoras.FullRowSelect = True
        Me.listabancodehoras.GridLines = True
        Me.listabancodehoras.HideSelection = False
        Me.listabancodehoras.Location = New System.Drawing.Point(3, 3)
        Me.listabancodehoras.MultiSelect = False
        Me.listabancodehoras.Name = "listabancodehoras"
        Me.listabancodehoras.Size = New System.Drawing.Size(830, 272)
        Me.listabancodehoras.TabIndex = 0
        Me.listabancodehoras.UseCompatibleStateImageBehavior = False
        Me.listabancodehoras.View = System.Windows.Forms.View.Details
        '
        'Coldatamodificadabanco
        '
        Me.Coldatamodificadabanco.Text = "Ordem"
        Me.Coldatamodificadabanco.Width = 0
        '
        'Colcodevento
        '
        Me.Colcodevento.Text = "Código"
        Me.Colcodevento.Width = 55
        '
        'coldatacadastro
        '
        Me.coldatacadastro.Text = "Cadastro"
        Me.coldatacadastro.Width = 70
        '
        'Coldataevento
        '
        Me.Coldataevento.Text = "Data"
        Me.Coldataevento.Width = 70
        '
        'colmotivo
        '
        Me.colmotivo.Text = "Descrição"
        Me.colmotivo.Width = 260
        '
        'coltipo
        '
        Me.coltipo.Text = "Tipo"
        Me.coltipo.Width = 40
        '
        'coltempo
        '
        Me.coltempo.Text = "Horas"
        Me.coltempo.Width = 70
        '
        'colorigem
        '
        Me.colorigem.Text = "Origem"
        Me.colorigem.Width = 110
        '
        'Columusuarioevento
        '
        Me.Columusuarioevento.Text = "Usuário"
        Me.Columusuarioevento.Width = 60
        '
        'ColCH
        '
        Me.ColCH.Text = "CH"
        Me.ColCH.Width = 50
        '
        'framesaldoatual
        '
        Me.framesaldoatual.Controls.Add(Me.Label37)
        Me.framesaldoatual.Controls.Add(Me.lblsaldoatual)
        Me.framesaldoatual.Controls.Add(Me.lblstatussaldo)
        Me.framesaldoatual.Controls.Add(Me.Label40)
        Me.framesaldoatual.Controls.Add(Me.lblhorasextras)
        Me.framesaldoatual.Controls.Add(Me.Label39)
        Me.framesaldoatual.Controls.Add(Me.lblhorasdevedoras)
        Me.framesaldoatual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framesaldoatual.Location = New System.Drawing.Point(3, 280)
        Me.framesaldoatual.Name = "framesaldoatual"
        Me.framesaldoatual.Size = New System.Drawing.Size(420, 90)
        Me.framesaldoatual.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(5, 7)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Saldo Atual:"
        '
        'lblsaldoatual
        '
        Me.lblsaldoatual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsaldoatual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldoatual.Location = New System.Drawing.Point(105, 3)
        Me.lblsaldoatual.Name = "lblsaldoatual"
        Me.lblsaldoatual.Size = New System.Drawing.Size(100, 22)
        Me.lblsaldoatual.TabIndex = 1
        Me.lblsaldoatual.Text = "00:00:00"
        Me.lblsaldoatual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblstatussaldo
        '
        Me.lblstatussaldo.AutoSize = True
        Me.lblstatussaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatussaldo.Location = New System.Drawing.Point(215, 7)
        Me.lblstatussaldo.Name = "lblstatussaldo"
        Me.lblstatussaldo.Size = New System.Drawing.Size(114, 13)
        Me.lblstatussaldo.TabIndex = 2
        Me.lblstatussaldo.Text = "Clique em Analisar"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 37)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(83, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Horas Extras:"
        '
        'lblhorasextras
        '
        Me.lblhorasextras.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhorasextras.ForeColor = System.Drawing.Color.Green
        Me.lblhorasextras.Location = New System.Drawing.Point(105, 33)
        Me.lblhorasextras.Name = "lblhorasextras"
        Me.lblhorasextras.Size = New System.Drawing.Size(100, 20)
        Me.lblhorasextras.TabIndex = 4
        Me.lblhorasextras.Text = "00:00:00"
        Me.lblhorasextras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(5, 63)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(102, 13)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "Horas Devedoras:"
        '
        'lblhorasdevedoras
        '
        Me.lblhorasdevedoras.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhorasdevedoras.ForeColor = System.Drawing.Color.Red
        Me.lblhorasdevedoras.Location = New System.Drawing.Point(105, 59)
        Me.lblhorasdevedoras.Name = "lblhorasdevedoras"
        Me.lblhorasdevedoras.Size = New System.Drawing.Size(100, 20)
        Me.lblhorasdevedoras.TabIndex = 6
        Me.lblhorasdevedoras.Text = "00:00:00"
        Me.lblhorasdevedoras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Cmdinserenovoevento)
        Me.Panel4.Controls.Add(Me.Cmdlancafalta)
        Me.Panel4.Controls.Add(Me.Label59)
        Me.Panel4.Controls.Add(Me.txtcodeventoabre)
        Me.Panel4.Controls.Add(Me.Cmdabreevento)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(428, 280)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(405, 90)
        Me.Panel4.TabIndex = 2
        '
        'Cmdinserenovoevento
        '
        Me.Cmdinserenovoevento.Location = New System.Drawing.Point(5, 5)
        Me.Cmdinserenovoevento.Name = "Cmdinserenovoevento"
        Me.Cmdinserenovoevento.Size = New System.Drawing.Size(190, 28)
        Me.Cmdinserenovoevento.TabIndex = 0
        Me.Cmdinserenovoevento.Text = "Novo Evento"
        Me.Cmdinserenovoevento.UseVisualStyleBackColor = True
        '
        'Cmdlancafalta
        '
        Me.Cmdlancafalta.Enabled = False
        Me.Cmdlancafalta.Location = New System.Drawing.Point(205, 5)
        Me.Cmdlancafalta.Name = "Cmdlancafalta"
        Me.Cmdlancafalta.Size = New System.Drawing.Size(195, 28)
        Me.Cmdlancafalta.TabIndex = 1
        Me.Cmdlancafalta.Text = "Lançar Falta como Compensação"
        Me.Cmdlancafalta.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(5, 47)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(102, 13)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Abrir evento nº:"
        '
        'txtcodeventoabre
        '
        Me.txtcodeventoabre.Location = New System.Drawing.Point(95, 44)
        Me.txtcodeventoabre.Name = "txtcodeventoabre"
        Me.txtcodeventoabre.Size = New System.Drawing.Size(70, 20)
        Me.txtcodeventoabre.TabIndex = 3
        '
        'Cmdabreevento
        '
        Me.Cmdabreevento.Location = New System.Drawing.Point(172, 42)
        Me.Cmdabreevento.Name = "Cmdabreevento"
        Me.Cmdabreevento.Size = New System.Drawing.Size(110, 24)
        Me.Cmdabreevento.TabIndex = 4
        Me.Cmdabreevento.Text = "Abrir Evento"
        Me.Cmdabreevento.UseVisualStyleBackColor = True
        '
        'framecadastrobancodehoras
        '
        Me.framecadastrobancodehoras.Controls.Add(Me.Label55)
        Me.framecadastrobancodehoras.Controls.Add(Me.Lblcodigobanco)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label44)
        Me.framecadastrobancodehoras.Controls.Add(Me.lbldatacadastroevento)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label46)
        Me.framecadastrobancodehoras.Controls.Add(Me.TxtDatadoevento)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label41)
        Me.framecadastrobancodehoras.Controls.Add(Me.txthoras)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label52)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label42)
        Me.framecadastrobancodehoras.Controls.Add(Me.optsaldopositivo)
        Me.framecadastrobancodehoras.Controls.Add(Me.optsaldonegativo)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label43)
        Me.framecadastrobancodehoras.Controls.Add(Me.Txtdescricaobanco)
        Me.framecadastrobancodehoras.Controls.Add(Me.Label51)
        Me.framecadastrobancodehoras.Controls.Add(Me.lblcodusuariologado)
        Me.framecadastrobancodehoras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framecadastrobancodehoras.Location = New System.Drawing.Point(3, 3)
        Me.framecadastrobancodehoras.Name = "framecadastrobancodehoras"
        Me.framecadastrobancodehoras.Size = New System.Drawing.Size(600, 190)
        Me.framecadastrobancodehoras.TabIndex = 0
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(10, 10)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(108, 13)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "Código do Evento:"
        '
        'Lblcodigobanco
        '
        Me.Lblcodigobanco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblcodigobanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblcodigobanco.Location = New System.Drawing.Point(140, 6)
        Me.Lblcodigobanco.Name = "Lblcodigobanco"
        Me.Lblcodigobanco.Size = New System.Drawing.Size(100, 20)
        Me.Lblcodigobanco.TabIndex = 1
        Me.Lblcodigobanco.Text = "Novo Cadastro"
        Me.Lblcodigobanco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(255, 10)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(108, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Data de Cadastro:"
        '
        'lbldatacadastroevento
        '
        Me.lbldatacadastroevento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldatacadastroevento.Location = New System.Drawing.Point(355, 6)
        Me.lbldatacadastroevento.Name = "lbldatacadastroevento"
        Me.lbldatacadastroevento.Size = New System.Drawing.Size(80, 20)
        Me.lbldatacadastroevento.TabIndex = 3
        Me.lbldatacadastroevento.Text = ""
        Me.lbldatacadastroevento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(10, 40)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(96, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Data do Evento:"
        '
        'TxtDatadoevento
        '
        Me.TxtDatadoevento.Location = New System.Drawing.Point(140, 37)
        Me.TxtDatadoevento.Mask = "00/00/0000"
        Me.TxtDatadoevento.Name = "TxtDatadoevento"
        Me.TxtDatadoevento.Size = New System.Drawing.Size(80, 20)
        Me.TxtDatadoevento.TabIndex = 5
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 70)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 6
        Me.Label41.Text = "Horas:"
        '
        'txthoras
        '
        Me.txthoras.Location = New System.Drawing.Point(140, 67)
        Me.txthoras.Mask = "00:00:00"
        Me.txthoras.Name = "txthoras"
        Me.txthoras.Size = New System.Drawing.Size(80, 20)
        Me.txthoras.TabIndex = 7
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(228, 70)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 13)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "(HH:MM:SS)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 100)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 13)
        Me.Label42.TabIndex = 9
        Me.Label42.Text = "Tipo do Evento:"
        '
        'optsaldopositivo
        '
        Me.optsaldopositivo.AutoSize = True
        Me.optsaldopositivo.Checked = True
        Me.optsaldopositivo.Location = New System.Drawing.Point(140, 98)
        Me.optsaldopositivo.Name = "optsaldopositivo"
        Me.optsaldopositivo.Size = New System.Drawing.Size(172, 17)
        Me.optsaldopositivo.TabIndex = 10
        Me.optsaldopositivo.TabStop = True
        Me.optsaldopositivo.Text = "Crédito (+) horas extras"
        Me.optsaldopositivo.UseVisualStyleBackColor = True
        '
        'optsaldonegativo
        '
        Me.optsaldonegativo.AutoSize = True
        Me.optsaldonegativo.Location = New System.Drawing.Point(310, 98)
        Me.optsaldonegativo.Name = "optsaldonegativo"
        Me.optsaldonegativo.Size = New System.Drawing.Size(185, 17)
        Me.optsaldonegativo.TabIndex = 11
        Me.optsaldonegativo.Text = "Débito (-) horas devedoras"
        Me.optsaldonegativo.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 130)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 13)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "Descrição:"
        '
        'Txtdescricaobanco
        '
        Me.Txtdescricaobanco.Location = New System.Drawing.Point(140, 127)
        Me.Txtdescricaobanco.Name = "Txtdescricaobanco"
        Me.Txtdescricaobanco.Size = New System.Drawing.Size(450, 20)
        Me.Txtdescricaobanco.TabIndex = 13
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(10, 160)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(139, 13)
        Me.Label51.TabIndex = 14
        Me.Label51.Text = "Usuário que cadastrou:"
        '
        'lblcodusuariologado
        '
        Me.lblcodusuariologado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodusuariologado.Location = New System.Drawing.Point(140, 156)
        Me.lblcodusuariologado.Name = "lblcodusuariologado"
        Me.lblcodusuariologado.Size = New System.Drawing.Size(60, 20)
        Me.lblcodusuariologado.TabIndex = 15
        Me.lblcodusuariologado.Text = ""
        Me.lblcodusuariologado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.cmdincluibancodehoras)
        Me.framecomandos.Controls.Add(Me.cmdexcluirbancodehoras)
        Me.framecomandos.Location = New System.Drawing.Point(3, 199)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(600, 40)
        Me.framecomandos.TabIndex = 1
        '
        'cmdincluibancodehoras
        '
        Me.cmdincluibancodehoras.Location = New System.Drawing.Point(0, 4)
        Me.cmdincluibancodehoras.Name = "cmdincluibancodehoras"
        Me.cmdincluibancodehoras.Size = New System.Drawing.Size(180, 30)
        Me.cmdincluibancodehoras.TabIndex = 0
        Me.cmdincluibancodehoras.Text = "Salvar Evento"
        Me.cmdincluibancodehoras.UseVisualStyleBackColor = True
        '
        'cmdexcluirbancodehoras
        '
        Me.cmdexcluirbancodehoras.Enabled = False
        Me.cmdexcluirbancodehoras.Location = New System.Drawing.Point(190, 4)
        Me.cmdexcluirbancodehoras.Name = "cmdexcluirbancodehoras"
        Me.cmdexcluirbancodehoras.Size = New System.Drawing.Size(180, 30)
        Me.cmdexcluirbancodehoras.TabIndex = 1
        Me.cmdexcluirbancodehoras.Text = "Excluir Evento"
        Me.cmdexcluirbancodehoras.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label58)
        Me.Panel5.Controls.Add(Me.Label50)
        Me.Panel5.Controls.Add(Me.Label54)
        Me.Panel5.Controls.Add(Me.Chklancainicial)
        Me.Panel5.Controls.Add(Me.Label57)
        Me.Panel5.Controls.Add(Me.Txtdataeventonicial)
        Me.Panel5.Controls.Add(Me.Chkemitetela)
        Me.Panel5.Controls.Add(Me.Label56)
        Me.Panel5.Controls.Add(Me.GerarBancodehorasparatodos)
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(700, 240)
        Me.Panel5.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(10, 10)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(400, 16)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Gerar Banco de Horas de Todos os Funcionários Ativos"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(10, 36)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(505, 13)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Data limite, sinalização de faltas e tolerância: as informadas acima, na análise."
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(10, 56)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(213, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Tecle ESC para cancelar a emissão."
        '
        'Chklancainicial
        '
        Me.Chklancainicial.AutoSize = True
        Me.Chklancainicial.Location = New System.Drawing.Point(10, 84)
        Me.Chklancainicial.Name = "Chklancainicial"
        Me.Chklancainicial.Size = New System.Drawing.Size(458, 17)
        Me.Chklancainicial.TabIndex = 3
        Me.Chklancainicial.Text = "Lançar evento de início de contagem para todos, na data inicial abaixo"
        Me.Chklancainicial.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(30, 111)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 13)
        Me.Label57.TabIndex = 4
        Me.Label57.Text = "Data Inicial:"
        '
        'Txtdataeventonicial
        '
        Me.Txtdataeventonicial.Location = New System.Drawing.Point(105, 108)
        Me.Txtdataeventonicial.Mask = "00/00/0000"
        Me.Txtdataeventonicial.Name = "Txtdataeventonicial"
        Me.Txtdataeventonicial.Size = New System.Drawing.Size(80, 20)
        Me.Txtdataeventonicial.TabIndex = 5
        '
        'Chkemitetela
        '
        Me.Chkemitetela.AutoSize = True
        Me.Chkemitetela.Location = New System.Drawing.Point(10, 140)
        Me.Chkemitetela.Name = "Chkemitetela"
        Me.Chkemitetela.Size = New System.Drawing.Size(309, 17)
        Me.Chkemitetela.TabIndex = 6
        Me.Chkemitetela.Text = "Emitir o relatório de cada funcionário na tela"
        Me.Chkemitetela.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(30, 160)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(344, 13)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "(desmarcado: um só relatório com todos os funcionários)"
        '
        'GerarBancodehorasparatodos
        '
        Me.GerarBancodehorasparatodos.Location = New System.Drawing.Point(10, 188)
        Me.GerarBancodehorasparatodos.Name = "GerarBancodehorasparatodos"
        Me.GerarBancodehorasparatodos.Size = New System.Drawing.Size(300, 32)
        Me.GerarBancodehorasparatodos.TabIndex = 8
        Me.GerarBancodehorasparatodos.Text = "Gerar Banco de Horas para Todos"
        Me.GerarBancodehorasparatodos.UseVisualStyleBackColor = True
        '
        'CarbonFind3
        '
        Me.CarbonFind3.Location = New System.Drawing.Point(3, 124)
        Me.CarbonFind3.Name = "CarbonFind3"
        Me.CarbonFind3.Size = New System.Drawing.Size(754, 347)
        Me.CarbonFind3.TabIndex = 2
        Me.CarbonFind3.Visible = False
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FrmFerramentasdoPonto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 570)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.Controls.Add(Me.TabFerramentas)
        Me.KeyPreview = True
        Me.Name = "FrmFerramentasdoPonto"
        Me.Text = "Ferramentas do Ponto"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabFerramentas.ResumeLayout(False)
        Me.TabPtemporeal.ResumeLayout(False)
        Me.TabPtemporeal.PerformLayout()
        Me.TabAjustedePonto.ResumeLayout(False)
        Me.TabAjustedePonto.PerformLayout()
        Me.TabApresentacoes.ResumeLayout(False)
        Me.TabApresentacoes.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.FramePontoTempoReal.ResumeLayout(False)
        Me.FramePontoTempoReal.PerformLayout()
        CType(Me.Picfoto2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameajusteprincipal.ResumeLayout(False)
        Me.frameajusteprincipal.PerformLayout()
        Me.Frameselecionafuncionario.ResumeLayout(False)
        Me.Frameselecionafuncionario.PerformLayout()
        Me.Frameinformacoes.ResumeLayout(False)
        Me.Frameinformacoes.PerformLayout()
        Me.framemarcacoesvalidas.ResumeLayout(False)
        Me.framemarcacoesvalidas.PerformLayout()
        CType(Me.Picfotoempresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Framechdodia.ResumeLayout(False)
        Me.Framechdodia.PerformLayout()
        CType(Me.piccor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePreassinalado.ResumeLayout(False)
        Me.FramePreassinalado.PerformLayout()
        Me.frameincluimarcacao.ResumeLayout(False)
        Me.frameincluimarcacao.PerformLayout()
        Me.framedesconsidera.ResumeLayout(False)
        Me.framedesconsidera.PerformLayout()
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.framecadastroapresentacoes.ResumeLayout(False)
        Me.framecadastroapresentacoes.PerformLayout()
        Me.FrameAtestado.ResumeLayout(False)
        Me.FrameAtestado.PerformLayout()
        Me.frameselecionefuncionario.ResumeLayout(False)
        Me.frameselecionefuncionario.PerformLayout()
        Me.frameescolhesetor.ResumeLayout(False)
        Me.frameescolhesetor.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Framediaunico.ResumeLayout(False)
        Me.Framediaunico.PerformLayout()
        Me.frameperiodo.ResumeLayout(False)
        Me.frameperiodo.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.framelistafuncionarios.ResumeLayout(False)
        Me.framelistafuncionarios.PerformLayout()
        Me.framelocalizaapresentacao.ResumeLayout(False)
        Me.framelocalizaapresentacao.PerformLayout()
        Me.Framelocalizaapresantacoes.ResumeLayout(False)
        Me.Framelocalizaapresantacoes.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabBancodehoras.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.framesaldoatual.ResumeLayout(False)
        Me.framesaldoatual.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.framecadastrobancodehoras.ResumeLayout(False)
        Me.framecadastrobancodehoras.PerformLayout()
        Me.framecomandos.ResumeLayout(False)
        Me.framecomandos.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FramePontoTempoReal As Panel
    Friend WithEvents TabFerramentas As TabControl
    Friend WithEvents TabPtemporeal As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents TabAjustedePonto As TabPage
    Friend WithEvents listatemporeal As ListView
    Friend WithEvents ColumnHeader20 As ColumnHeader
    Friend WithEvents ColumnHeader21 As ColumnHeader
    Friend WithEvents ColumnHeader22 As ColumnHeader
    Friend WithEvents ColumnHeader23 As ColumnHeader
    Friend WithEvents ColumnHeader24 As ColumnHeader
    Friend WithEvents ColumnHeader25 As ColumnHeader
    Friend WithEvents ColumnHeader26 As ColumnHeader
    Friend WithEvents ColumnHeader27 As ColumnHeader
    Friend WithEvents ColumnHeader28 As ColumnHeader
    Friend WithEvents ColumnHeader29 As ColumnHeader
    Friend WithEvents ColumnHeader30 As ColumnHeader
    Friend WithEvents ColumnHeader31 As ColumnHeader
    Friend WithEvents ColumnHeader32 As ColumnHeader
    Friend WithEvents ColumnHeader33 As ColumnHeader
    Friend WithEvents ColumnHeader34 As ColumnHeader
    Friend WithEvents ColumnHeader35 As ColumnHeader
    Friend WithEvents Cmdatualizarinformacoes As Button
    Friend WithEvents lbldataatual As Label
    Friend WithEvents TabApresentacoes As TabPage
    Friend WithEvents Label36 As Label
    Friend WithEvents comboempresas2 As ComboBox
    Friend WithEvents cmdsai As Button
    Friend WithEvents frameajusteprincipal As Panel
    Friend WithEvents framemarcacoesvalidas As Panel
    Friend WithEvents cmdemitejustificativa As Button
    Friend WithEvents cmdreenviaconfirmacao As Button
    Friend WithEvents cmdmarcacoes As Button
    Friend WithEvents cmdexcluiselecionado As Button
    Friend WithEvents listamarcacoes As ListView
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents ColumnHeader15 As ColumnHeader
    Friend WithEvents lbldata As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmdincluimarcacao As Button
    Friend WithEvents cmddesconsiderar As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents cmdcarregamarcacoes As Button
    Friend WithEvents txtcodfuncionario As TextBox
    Friend WithEvents cmdbusca As Button
    Friend WithEvents txtnomefuncionario As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents calendario As Pabo.Calendar.MonthCalendar
    Friend WithEvents Label11 As Label
    Friend WithEvents framedesconsidera As Panel
    Friend WithEvents combomotivodesconsidera As ComboBox
    Friend WithEvents txtdesconsidera As MaskedTextBox
    Friend WithEvents cmdmanual As Button
    Friend WithEvents cmdvoltadesconsidera As Button
End Class
