Partial Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRelatorioJornada))
        Me.framefuncionariosnoturno = New System.Windows.Forms.Panel()
        Me.CarbonFind2 = New CarbonFind.CarbonFind()
        Me.frameescolhesetor = New System.Windows.Forms.Panel()
        Me.combosetor = New System.Windows.Forms.ComboBox()
        Me.chkescolhesetor = New System.Windows.Forms.CheckBox()
        Me.chkgeraimpressao = New System.Windows.Forms.CheckBox()
        Me.listadatasch = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.frameescolhefuncionario = New System.Windows.Forms.Panel()
        Me.cmdbuscafunc = New System.Windows.Forms.Button()
        Me.txtnomefuncionario2 = New System.Windows.Forms.TextBox()
        Me.txtcodfuncionario2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chkgeratodosfuncionarios = New System.Windows.Forms.CheckBox()
        Me.framecomandosfuncionarios = New System.Windows.Forms.Panel()
        Me.TabOpcoes = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chktolerancia = New System.Windows.Forms.CheckBox()
        Me.chkcalculanoturno = New System.Windows.Forms.CheckBox()
        Me.txtlimitetempo = New System.Windows.Forms.MaskedTextBox()
        Me.chkintervalos = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkinseridos = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkdesconsiderados = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkoriginal = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ChkExibecargo = New System.Windows.Forms.CheckBox()
        Me.chklistadiasfolga = New System.Windows.Forms.CheckBox()
        Me.chkimprimemarcacoes = New System.Windows.Forms.CheckBox()
        Me.chkconsideraferiado = New System.Windows.Forms.CheckBox()
        Me.chkapresentacao = New System.Windows.Forms.CheckBox()
        Me.chkjuntatempos = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Chkexibetempofaltas = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboImpressoras = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Opt4marcacoes = New System.Windows.Forms.RadioButton()
        Me.Opt2marcacoes = New System.Windows.Forms.RadioButton()
        Me.chkverificaferias = New System.Windows.Forms.CheckBox()
        Me.chkresumohoraextra = New System.Windows.Forms.CheckBox()
        Me.chkhorasextrasparcial = New System.Windows.Forms.CheckBox()
        Me.chkexibediasfalta = New System.Windows.Forms.CheckBox()
        Me.chkexibeadiconalnoturno = New System.Windows.Forms.CheckBox()
        Me.chkexibefolgaeferiado = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Framelistafuncionarios = New System.Windows.Forms.Panel()
        Me.chkselecionatodos = New System.Windows.Forms.CheckBox()
        Me.cmdcarregalistaativos = New System.Windows.Forms.Button()
        Me.NovaListafuncionariosAtivos = New System.Windows.Forms.ListView()
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader37 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabdetalhes = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.listahorasmarcadas = New System.Windows.Forms.ListView()
        Me.coludatamodificada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colucodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coludata = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coluhora = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colutipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdajustadata = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdretrair = New System.Windows.Forms.Button()
        Me.cmdexpande = New System.Windows.Forms.Button()
        Me.listaresumo = New System.Windows.Forms.ListView()
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.coljornada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCH = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colnoturno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.comboempresas2 = New System.Windows.Forms.ComboBox()
        Me.listaapresentacoes = New System.Windows.Forms.ListView()
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colinserido = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdvoltar = New System.Windows.Forms.Button()
        Me.frameatalhos = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmdimprimenoturno = New System.Windows.Forms.Button()
        Me.frametotais = New System.Windows.Forms.Panel()
        Me.lbltempoasertrabalhado = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lbltotaltrabalhado = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmdsaiferramentanoturno = New System.Windows.Forms.Button()
        Me.cmdanalisaperiodo = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.combodia7 = New System.Windows.Forms.ComboBox()
        Me.comboano7 = New System.Windows.Forms.ComboBox()
        Me.combomes7 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.combodia6 = New System.Windows.Forms.ComboBox()
        Me.comboano6 = New System.Windows.Forms.ComboBox()
        Me.combomes6 = New System.Windows.Forms.ComboBox()
        Me.frametotalizadores = New System.Windows.Forms.Panel()
        Me.frameadicionalnoturno = New System.Windows.Forms.Panel()
        Me.lbladicionalnoturno = New System.Windows.Forms.Label()
        Me.lbltiponoturno = New System.Windows.Forms.Label()
        Me.framefolgaeferiado = New System.Windows.Forms.Panel()
        Me.lblfolgaseferiados = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lbltotalhorasdevedoras = New System.Windows.Forms.Label()
        Me.lbltipohd = New System.Windows.Forms.Label()
        Me.lblhoraextraconvencional = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lbltipohe = New System.Windows.Forms.Label()
        Me.framefalta = New System.Windows.Forms.Panel()
        Me.lbltempodiafalta = New System.Windows.Forms.Label()
        Me.lbldiasemfalta = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.framehorasextrasparcial = New System.Windows.Forms.Panel()
        Me.lblhorasextrasparcial = New System.Windows.Forms.Label()
        Me.lbltempoextraparcial = New System.Windows.Forms.Label()
        Me.frameresumotodosfuncionarios = New System.Windows.Forms.Panel()
        Me.cmdexportaarquivoeventos = New System.Windows.Forms.Button()
        Me.cmdimprimeresumo = New System.Windows.Forms.Button()
        Me.cmdvoltaresumo = New System.Windows.Forms.Button()
        Me.lblresunodesc = New System.Windows.Forms.Label()
        Me.listaresumofuncionarios = New System.Windows.Forms.ListView()
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colhorasextrasparcial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.framefuncionariosnoturno.SuspendLayout()
        Me.frameescolhesetor.SuspendLayout()
        Me.frameescolhefuncionario.SuspendLayout()
        Me.framecomandosfuncionarios.SuspendLayout()
        Me.TabOpcoes.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Framelistafuncionarios.SuspendLayout()
        Me.tabdetalhes.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.frameatalhos.SuspendLayout()
        Me.frametotais.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.frametotalizadores.SuspendLayout()
        Me.frameadicionalnoturno.SuspendLayout()
        Me.framefolgaeferiado.SuspendLayout()
        Me.framefalta.SuspendLayout()
        Me.framehorasextrasparcial.SuspendLayout()
        Me.frameresumotodosfuncionarios.SuspendLayout()
        Me.SuspendLayout()
        '
        'framefuncionariosnoturno
        '
        Me.framefuncionariosnoturno.AutoScroll = True
        Me.framefuncionariosnoturno.BackColor = System.Drawing.Color.Transparent
        Me.framefuncionariosnoturno.BackgroundImage = CType(resources.GetObject("framefuncionariosnoturno.BackgroundImage"), System.Drawing.Image)
        Me.framefuncionariosnoturno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framefuncionariosnoturno.Controls.Add(Me.CarbonFind2)
        Me.framefuncionariosnoturno.Controls.Add(Me.frameescolhesetor)
        Me.framefuncionariosnoturno.Controls.Add(Me.chkgeraimpressao)
        Me.framefuncionariosnoturno.Controls.Add(Me.listadatasch)
        Me.framefuncionariosnoturno.Controls.Add(Me.frameescolhefuncionario)
        Me.framefuncionariosnoturno.Controls.Add(Me.Label39)
        Me.framefuncionariosnoturno.Controls.Add(Me.chkgeratodosfuncionarios)
        Me.framefuncionariosnoturno.Controls.Add(Me.framecomandosfuncionarios)
        Me.framefuncionariosnoturno.Controls.Add(Me.frameresumotodosfuncionarios)
        Me.framefuncionariosnoturno.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.framefuncionariosnoturno.Location = New System.Drawing.Point(11, 11)
        Me.framefuncionariosnoturno.Margin = New System.Windows.Forms.Padding(2)
        Me.framefuncionariosnoturno.Name = "framefuncionariosnoturno"
        Me.framefuncionariosnoturno.Size = New System.Drawing.Size(1333, 535)
        Me.framefuncionariosnoturno.TabIndex = 104
        '
        'CarbonFind2
        '
        Me.CarbonFind2.AutoSize = True
        Me.CarbonFind2.Location = New System.Drawing.Point(73, 63)
        Me.CarbonFind2.Margin = New System.Windows.Forms.Padding(22, 13, 22, 13)
        Me.CarbonFind2.Name = "CarbonFind2"
        Me.CarbonFind2.Size = New System.Drawing.Size(851, 384)
        Me.CarbonFind2.TabIndex = 113
        Me.CarbonFind2.Visible = False
        '
        'frameescolhesetor
        '
        Me.frameescolhesetor.Controls.Add(Me.combosetor)
        Me.frameescolhesetor.Controls.Add(Me.chkescolhesetor)
        Me.frameescolhesetor.Location = New System.Drawing.Point(765, 68)
        Me.frameescolhesetor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frameescolhesetor.Name = "frameescolhesetor"
        Me.frameescolhesetor.Size = New System.Drawing.Size(434, 28)
        Me.frameescolhesetor.TabIndex = 112
        Me.frameescolhesetor.Visible = False
        '
        'combosetor
        '
        Me.combosetor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combosetor.FormattingEnabled = True
        Me.combosetor.Location = New System.Drawing.Point(138, 3)
        Me.combosetor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.combosetor.MaxLength = 50
        Me.combosetor.Name = "combosetor"
        Me.combosetor.Size = New System.Drawing.Size(296, 24)
        Me.combosetor.TabIndex = 106
        Me.combosetor.Visible = False
        '
        'chkescolhesetor
        '
        Me.chkescolhesetor.AutoSize = True
        Me.chkescolhesetor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkescolhesetor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkescolhesetor.ForeColor = System.Drawing.Color.Navy
        Me.chkescolhesetor.Location = New System.Drawing.Point(9, 6)
        Me.chkescolhesetor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkescolhesetor.Name = "chkescolhesetor"
        Me.chkescolhesetor.Size = New System.Drawing.Size(118, 20)
        Me.chkescolhesetor.TabIndex = 105
        Me.chkescolhesetor.Text = "Escolher Setor"
        Me.chkescolhesetor.UseVisualStyleBackColor = True
        '
        'chkgeraimpressao
        '
        Me.chkgeraimpressao.AutoSize = True
        Me.chkgeraimpressao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkgeraimpressao.Location = New System.Drawing.Point(764, 44)
        Me.chkgeraimpressao.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkgeraimpressao.Name = "chkgeraimpressao"
        Me.chkgeraimpressao.Size = New System.Drawing.Size(427, 23)
        Me.chkgeraimpressao.TabIndex = 111
        Me.chkgeraimpressao.Text = "Gerar Relatórios INDIVIDUALMENTE para Impressão"
        Me.chkgeraimpressao.UseVisualStyleBackColor = True
        Me.chkgeraimpressao.Visible = False
        '
        'listadatasch
        '
        Me.listadatasch.CheckBoxes = True
        Me.listadatasch.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader22})
        Me.listadatasch.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listadatasch.FullRowSelect = True
        Me.listadatasch.GridLines = True
        Me.listadatasch.HideSelection = False
        Me.listadatasch.Location = New System.Drawing.Point(1140, 5)
        Me.listadatasch.Margin = New System.Windows.Forms.Padding(5)
        Me.listadatasch.Name = "listadatasch"
        Me.listadatasch.Size = New System.Drawing.Size(152, 63)
        Me.listadatasch.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listadatasch.TabIndex = 104
        Me.listadatasch.UseCompatibleStateImageBehavior = False
        Me.listadatasch.View = System.Windows.Forms.View.Details
        Me.listadatasch.Visible = False
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Data"
        Me.ColumnHeader21.Width = 65
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "CH"
        Me.ColumnHeader22.Width = 61
        '
        'frameescolhefuncionario
        '
        Me.frameescolhefuncionario.BackColor = System.Drawing.Color.Transparent
        Me.frameescolhefuncionario.Controls.Add(Me.cmdbuscafunc)
        Me.frameescolhefuncionario.Controls.Add(Me.txtnomefuncionario2)
        Me.frameescolhefuncionario.Controls.Add(Me.txtcodfuncionario2)
        Me.frameescolhefuncionario.Controls.Add(Me.Label42)
        Me.frameescolhefuncionario.Location = New System.Drawing.Point(108, 50)
        Me.frameescolhefuncionario.Margin = New System.Windows.Forms.Padding(2)
        Me.frameescolhefuncionario.Name = "frameescolhefuncionario"
        Me.frameescolhefuncionario.Size = New System.Drawing.Size(642, 36)
        Me.frameescolhefuncionario.TabIndex = 86
        '
        'cmdbuscafunc
        '
        Me.cmdbuscafunc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbuscafunc.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscafunc.Image = CType(resources.GetObject("cmdbuscafunc.Image"), System.Drawing.Image)
        Me.cmdbuscafunc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscafunc.Location = New System.Drawing.Point(512, 5)
        Me.cmdbuscafunc.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmdbuscafunc.Name = "cmdbuscafunc"
        Me.cmdbuscafunc.Size = New System.Drawing.Size(125, 27)
        Me.cmdbuscafunc.TabIndex = 1
        Me.cmdbuscafunc.Text = "&Buscar"
        Me.cmdbuscafunc.UseVisualStyleBackColor = True
        '
        'txtnomefuncionario2
        '
        Me.txtnomefuncionario2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomefuncionario2.Location = New System.Drawing.Point(190, 6)
        Me.txtnomefuncionario2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtnomefuncionario2.Name = "txtnomefuncionario2"
        Me.txtnomefuncionario2.Size = New System.Drawing.Size(316, 26)
        Me.txtnomefuncionario2.TabIndex = 47
        '
        'txtcodfuncionario2
        '
        Me.txtcodfuncionario2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodfuncionario2.Location = New System.Drawing.Point(114, 6)
        Me.txtcodfuncionario2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtcodfuncionario2.MaxLength = 8
        Me.txtcodfuncionario2.Name = "txtcodfuncionario2"
        Me.txtcodfuncionario2.Size = New System.Drawing.Size(66, 26)
        Me.txtcodfuncionario2.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label42.Location = New System.Drawing.Point(2, 9)
        Me.Label42.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 19)
        Me.Label42.TabIndex = 48
        Me.Label42.Text = "Funcionário:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Carter One", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(138, 14)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(602, 42)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Relatório Detalhado de Jornada de Trabalho"
        '
        'chkgeratodosfuncionarios
        '
        Me.chkgeratodosfuncionarios.AutoSize = True
        Me.chkgeratodosfuncionarios.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkgeratodosfuncionarios.Location = New System.Drawing.Point(766, 19)
        Me.chkgeratodosfuncionarios.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkgeratodosfuncionarios.Name = "chkgeratodosfuncionarios"
        Me.chkgeratodosfuncionarios.Size = New System.Drawing.Size(348, 23)
        Me.chkgeratodosfuncionarios.TabIndex = 105
        Me.chkgeratodosfuncionarios.Text = "Gerar para Grupos de Funcionários Ativos"
        Me.chkgeratodosfuncionarios.UseVisualStyleBackColor = True
        '
        'framecomandosfuncionarios
        '
        Me.framecomandosfuncionarios.Controls.Add(Me.TabOpcoes)
        Me.framecomandosfuncionarios.Controls.Add(Me.tabdetalhes)
        Me.framecomandosfuncionarios.Controls.Add(Me.comboempresas2)
        Me.framecomandosfuncionarios.Controls.Add(Me.listaapresentacoes)
        Me.framecomandosfuncionarios.Controls.Add(Me.cmdvoltar)
        Me.framecomandosfuncionarios.Controls.Add(Me.frameatalhos)
        Me.framecomandosfuncionarios.Controls.Add(Me.cmdimprimenoturno)
        Me.framecomandosfuncionarios.Controls.Add(Me.frametotais)
        Me.framecomandosfuncionarios.Controls.Add(Me.cmdsaiferramentanoturno)
        Me.framecomandosfuncionarios.Controls.Add(Me.cmdanalisaperiodo)
        Me.framecomandosfuncionarios.Controls.Add(Me.Panel3)
        Me.framecomandosfuncionarios.Controls.Add(Me.frametotalizadores)
        Me.framecomandosfuncionarios.Location = New System.Drawing.Point(8, 100)
        Me.framecomandosfuncionarios.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.framecomandosfuncionarios.Name = "framecomandosfuncionarios"
        Me.framecomandosfuncionarios.Size = New System.Drawing.Size(1268, 418)
        Me.framecomandosfuncionarios.TabIndex = 106
        '
        'TabOpcoes
        '
        Me.TabOpcoes.Controls.Add(Me.TabPage3)
        Me.TabOpcoes.Controls.Add(Me.TabPage4)
        Me.TabOpcoes.Controls.Add(Me.TabPage5)
        Me.TabOpcoes.Controls.Add(Me.TabPage6)
        Me.TabOpcoes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabOpcoes.Location = New System.Drawing.Point(865, 137)
        Me.TabOpcoes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabOpcoes.Name = "TabOpcoes"
        Me.TabOpcoes.SelectedIndex = 0
        Me.TabOpcoes.Size = New System.Drawing.Size(399, 239)
        Me.TabOpcoes.TabIndex = 110
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = CType(resources.GetObject("TabPage3.BackgroundImage"), System.Drawing.Image)
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.chktolerancia)
        Me.TabPage3.Controls.Add(Me.chkcalculanoturno)
        Me.TabPage3.Controls.Add(Me.txtlimitetempo)
        Me.TabPage3.Controls.Add(Me.chkintervalos)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.chkinseridos)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.chkdesconsiderados)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.chkoriginal)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage3.Size = New System.Drawing.Size(391, 210)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Opções"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chktolerancia
        '
        Me.chktolerancia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chktolerancia.Location = New System.Drawing.Point(166, 103)
        Me.chktolerancia.Margin = New System.Windows.Forms.Padding(2)
        Me.chktolerancia.Name = "chktolerancia"
        Me.chktolerancia.Size = New System.Drawing.Size(157, 52)
        Me.chktolerancia.TabIndex = 105
        Me.chktolerancia.Text = "Aplicar Tolerâncias ao Calcular Extras e Devedoras"
        Me.chktolerancia.UseVisualStyleBackColor = True
        Me.chktolerancia.Visible = False
        '
        'chkcalculanoturno
        '
        Me.chkcalculanoturno.AutoSize = True
        Me.chkcalculanoturno.Checked = True
        Me.chkcalculanoturno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcalculanoturno.ForeColor = System.Drawing.Color.Black
        Me.chkcalculanoturno.Location = New System.Drawing.Point(27, 67)
        Me.chkcalculanoturno.Margin = New System.Windows.Forms.Padding(2)
        Me.chkcalculanoturno.Name = "chkcalculanoturno"
        Me.chkcalculanoturno.Size = New System.Drawing.Size(197, 20)
        Me.chkcalculanoturno.TabIndex = 106
        Me.chkcalculanoturno.Text = "Calcular Adicional Noturno"
        Me.chkcalculanoturno.UseVisualStyleBackColor = True
        '
        'txtlimitetempo
        '
        Me.txtlimitetempo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtlimitetempo.Location = New System.Drawing.Point(257, 19)
        Me.txtlimitetempo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtlimitetempo.Mask = "00:00"
        Me.txtlimitetempo.Name = "txtlimitetempo"
        Me.txtlimitetempo.Size = New System.Drawing.Size(76, 22)
        Me.txtlimitetempo.TabIndex = 1
        Me.txtlimitetempo.Text = "0300"
        Me.txtlimitetempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkintervalos
        '
        Me.chkintervalos.AutoSize = True
        Me.chkintervalos.Checked = True
        Me.chkintervalos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkintervalos.ForeColor = System.Drawing.Color.Olive
        Me.chkintervalos.Location = New System.Drawing.Point(166, 154)
        Me.chkintervalos.Margin = New System.Windows.Forms.Padding(2)
        Me.chkintervalos.Name = "chkintervalos"
        Me.chkintervalos.Size = New System.Drawing.Size(193, 20)
        Me.chkintervalos.TabIndex = 6
        Me.chkintervalos.Text = "Intervalos Pré-Assinalados"
        Me.chkintervalos.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(6, 94)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 14)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Exibir:"
        '
        'chkinseridos
        '
        Me.chkinseridos.AutoSize = True
        Me.chkinseridos.Checked = True
        Me.chkinseridos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkinseridos.ForeColor = System.Drawing.Color.Green
        Me.chkinseridos.Location = New System.Drawing.Point(27, 136)
        Me.chkinseridos.Margin = New System.Windows.Forms.Padding(2)
        Me.chkinseridos.Name = "chkinseridos"
        Me.chkinseridos.Size = New System.Drawing.Size(83, 20)
        Me.chkinseridos.TabIndex = 4
        Me.chkinseridos.Text = "Inseridos"
        Me.chkinseridos.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(22, 2)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(331, 34)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Exibir alerta em vermelho, no resumo, quando o Tempo total da jornada ultrapassar" & _
    ":"
        '
        'chkdesconsiderados
        '
        Me.chkdesconsiderados.AutoSize = True
        Me.chkdesconsiderados.Checked = True
        Me.chkdesconsiderados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdesconsiderados.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkdesconsiderados.Location = New System.Drawing.Point(27, 154)
        Me.chkdesconsiderados.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdesconsiderados.Name = "chkdesconsiderados"
        Me.chkdesconsiderados.Size = New System.Drawing.Size(133, 20)
        Me.chkdesconsiderados.TabIndex = 5
        Me.chkdesconsiderados.Text = "Desconsiderados"
        Me.chkdesconsiderados.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(24, 41)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(271, 14)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "do tempo total cadastrado no CH do dia."
        '
        'chkoriginal
        '
        Me.chkoriginal.AutoSize = True
        Me.chkoriginal.Checked = True
        Me.chkoriginal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkoriginal.ForeColor = System.Drawing.Color.Green
        Me.chkoriginal.Location = New System.Drawing.Point(27, 116)
        Me.chkoriginal.Margin = New System.Windows.Forms.Padding(2)
        Me.chkoriginal.Name = "chkoriginal"
        Me.chkoriginal.Size = New System.Drawing.Size(121, 20)
        Me.chkoriginal.TabIndex = 3
        Me.chkoriginal.Text = "Originais (REP)"
        Me.chkoriginal.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage4.Size = New System.Drawing.Size(391, 210)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Ferramentas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.ChkExibecargo)
        Me.Panel4.Controls.Add(Me.chklistadiasfolga)
        Me.Panel4.Controls.Add(Me.chkimprimemarcacoes)
        Me.Panel4.Controls.Add(Me.chkconsideraferiado)
        Me.Panel4.Controls.Add(Me.chkapresentacao)
        Me.Panel4.Controls.Add(Me.chkjuntatempos)
        Me.Panel4.Location = New System.Drawing.Point(6, 3)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(371, 184)
        Me.Panel4.TabIndex = 109
        '
        'ChkExibecargo
        '
        Me.ChkExibecargo.AutoSize = True
        Me.ChkExibecargo.Checked = True
        Me.ChkExibecargo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkExibecargo.ForeColor = System.Drawing.Color.Teal
        Me.ChkExibecargo.Location = New System.Drawing.Point(16, 148)
        Me.ChkExibecargo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkExibecargo.Name = "ChkExibecargo"
        Me.ChkExibecargo.Size = New System.Drawing.Size(205, 20)
        Me.ChkExibecargo.TabIndex = 111
        Me.ChkExibecargo.Text = "Exibir Cargo do Funcionário"
        Me.ChkExibecargo.UseVisualStyleBackColor = True
        '
        'chklistadiasfolga
        '
        Me.chklistadiasfolga.AutoSize = True
        Me.chklistadiasfolga.Checked = True
        Me.chklistadiasfolga.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chklistadiasfolga.ForeColor = System.Drawing.Color.Teal
        Me.chklistadiasfolga.Location = New System.Drawing.Point(16, 124)
        Me.chklistadiasfolga.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chklistadiasfolga.Name = "chklistadiasfolga"
        Me.chklistadiasfolga.Size = New System.Drawing.Size(278, 20)
        Me.chklistadiasfolga.TabIndex = 110
        Me.chklistadiasfolga.Text = "Exibir lista de dias em Folga e Feriados"
        Me.chklistadiasfolga.UseVisualStyleBackColor = True
        '
        'chkimprimemarcacoes
        '
        Me.chkimprimemarcacoes.AutoSize = True
        Me.chkimprimemarcacoes.Checked = True
        Me.chkimprimemarcacoes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkimprimemarcacoes.ForeColor = System.Drawing.Color.Green
        Me.chkimprimemarcacoes.Location = New System.Drawing.Point(16, 32)
        Me.chkimprimemarcacoes.Margin = New System.Windows.Forms.Padding(2)
        Me.chkimprimemarcacoes.Name = "chkimprimemarcacoes"
        Me.chkimprimemarcacoes.Size = New System.Drawing.Size(254, 20)
        Me.chkimprimemarcacoes.TabIndex = 103
        Me.chkimprimemarcacoes.Text = "Aplicar Ajuste ao Imprimir Relatório"
        Me.chkimprimemarcacoes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkimprimemarcacoes.UseVisualStyleBackColor = True
        '
        'chkconsideraferiado
        '
        Me.chkconsideraferiado.AutoSize = True
        Me.chkconsideraferiado.Checked = True
        Me.chkconsideraferiado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkconsideraferiado.ForeColor = System.Drawing.Color.Teal
        Me.chkconsideraferiado.Location = New System.Drawing.Point(17, 100)
        Me.chkconsideraferiado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkconsideraferiado.Name = "chkconsideraferiado"
        Me.chkconsideraferiado.Size = New System.Drawing.Size(340, 20)
        Me.chkconsideraferiado.TabIndex = 107
        Me.chkconsideraferiado.Text = "Atribuir Dia de Folga a todos os Feriados e Férias"
        Me.chkconsideraferiado.UseVisualStyleBackColor = True
        '
        'chkapresentacao
        '
        Me.chkapresentacao.AutoSize = True
        Me.chkapresentacao.Checked = True
        Me.chkapresentacao.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkapresentacao.ForeColor = System.Drawing.Color.Green
        Me.chkapresentacao.Location = New System.Drawing.Point(16, 53)
        Me.chkapresentacao.Margin = New System.Windows.Forms.Padding(2)
        Me.chkapresentacao.Name = "chkapresentacao"
        Me.chkapresentacao.Size = New System.Drawing.Size(259, 20)
        Me.chkapresentacao.TabIndex = 105
        Me.chkapresentacao.Text = "Emitir Apresentações de Justificativa"
        Me.chkapresentacao.UseVisualStyleBackColor = True
        '
        'chkjuntatempos
        '
        Me.chkjuntatempos.AutoSize = True
        Me.chkjuntatempos.Checked = True
        Me.chkjuntatempos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkjuntatempos.ForeColor = System.Drawing.Color.Teal
        Me.chkjuntatempos.Location = New System.Drawing.Point(17, 77)
        Me.chkjuntatempos.Margin = New System.Windows.Forms.Padding(2)
        Me.chkjuntatempos.Name = "chkjuntatempos"
        Me.chkjuntatempos.Size = New System.Drawing.Size(321, 20)
        Me.chkjuntatempos.TabIndex = 106
        Me.chkjuntatempos.Text = "Reduzir Tempo Falta do Total a ser trabalhado"
        Me.chkjuntatempos.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage5.Controls.Add(Me.Chkexibetempofaltas)
        Me.TabPage5.Controls.Add(Me.Label34)
        Me.TabPage5.Controls.Add(Me.ComboImpressoras)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.Opt4marcacoes)
        Me.TabPage5.Controls.Add(Me.Opt2marcacoes)
        Me.TabPage5.Controls.Add(Me.chkverificaferias)
        Me.TabPage5.Controls.Add(Me.chkresumohoraextra)
        Me.TabPage5.Controls.Add(Me.chkhorasextrasparcial)
        Me.TabPage5.Controls.Add(Me.chkexibediasfalta)
        Me.TabPage5.Controls.Add(Me.chkexibeadiconalnoturno)
        Me.TabPage5.Controls.Add(Me.chkexibefolgaeferiado)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(391, 210)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Impressão"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Chkexibetempofaltas
        '
        Me.Chkexibetempofaltas.AutoSize = True
        Me.Chkexibetempofaltas.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkexibetempofaltas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Chkexibetempofaltas.Location = New System.Drawing.Point(199, 50)
        Me.Chkexibetempofaltas.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Chkexibetempofaltas.Name = "Chkexibetempofaltas"
        Me.Chkexibetempofaltas.Size = New System.Drawing.Size(184, 20)
        Me.Chkexibetempofaltas.TabIndex = 119
        Me.Chkexibetempofaltas.Text = "Tempo em Dias em Falta"
        Me.Chkexibetempofaltas.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 99)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 16)
        Me.Label34.TabIndex = 118
        Me.Label34.Text = "Impressora:"
        '
        'ComboImpressoras
        '
        Me.ComboImpressoras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImpressoras.FormattingEnabled = True
        Me.ComboImpressoras.Location = New System.Drawing.Point(12, 121)
        Me.ComboImpressoras.Name = "ComboImpressoras"
        Me.ComboImpressoras.Size = New System.Drawing.Size(365, 24)
        Me.ComboImpressoras.TabIndex = 117
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(9, 162)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 16)
        Me.Label22.TabIndex = 116
        Me.Label22.Text = "Padrão de Exibição"
        '
        'Opt4marcacoes
        '
        Me.Opt4marcacoes.AutoSize = True
        Me.Opt4marcacoes.Location = New System.Drawing.Point(180, 179)
        Me.Opt4marcacoes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Opt4marcacoes.Name = "Opt4marcacoes"
        Me.Opt4marcacoes.Size = New System.Drawing.Size(169, 20)
        Me.Opt4marcacoes.TabIndex = 115
        Me.Opt4marcacoes.Text = "4 Marcações por Linha"
        Me.Opt4marcacoes.UseVisualStyleBackColor = True
        '
        'Opt2marcacoes
        '
        Me.Opt2marcacoes.AutoSize = True
        Me.Opt2marcacoes.Checked = True
        Me.Opt2marcacoes.Location = New System.Drawing.Point(13, 179)
        Me.Opt2marcacoes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Opt2marcacoes.Name = "Opt2marcacoes"
        Me.Opt2marcacoes.Size = New System.Drawing.Size(169, 20)
        Me.Opt2marcacoes.TabIndex = 114
        Me.Opt2marcacoes.TabStop = True
        Me.Opt2marcacoes.Text = "2 Marcações por Linha"
        Me.Opt2marcacoes.UseVisualStyleBackColor = True
        '
        'chkverificaferias
        '
        Me.chkverificaferias.AutoSize = True
        Me.chkverificaferias.Checked = True
        Me.chkverificaferias.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkverificaferias.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkverificaferias.ForeColor = System.Drawing.Color.Teal
        Me.chkverificaferias.Location = New System.Drawing.Point(3, 75)
        Me.chkverificaferias.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkverificaferias.Name = "chkverificaferias"
        Me.chkverificaferias.Size = New System.Drawing.Size(214, 20)
        Me.chkverificaferias.TabIndex = 108
        Me.chkverificaferias.Text = "Exibir dias em Férias/Licença"
        Me.chkverificaferias.UseVisualStyleBackColor = True
        '
        'chkresumohoraextra
        '
        Me.chkresumohoraextra.AutoSize = True
        Me.chkresumohoraextra.Checked = True
        Me.chkresumohoraextra.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkresumohoraextra.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkresumohoraextra.ForeColor = System.Drawing.Color.Green
        Me.chkresumohoraextra.Location = New System.Drawing.Point(3, 6)
        Me.chkresumohoraextra.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkresumohoraextra.Name = "chkresumohoraextra"
        Me.chkresumohoraextra.Size = New System.Drawing.Size(180, 20)
        Me.chkresumohoraextra.TabIndex = 113
        Me.chkresumohoraextra.Text = "Resumo de Horas Extras"
        Me.chkresumohoraextra.UseVisualStyleBackColor = True
        '
        'chkhorasextrasparcial
        '
        Me.chkhorasextrasparcial.AutoSize = True
        Me.chkhorasextrasparcial.Checked = True
        Me.chkhorasextrasparcial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkhorasextrasparcial.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhorasextrasparcial.ForeColor = System.Drawing.Color.Green
        Me.chkhorasextrasparcial.Location = New System.Drawing.Point(199, 6)
        Me.chkhorasextrasparcial.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkhorasextrasparcial.Name = "chkhorasextrasparcial"
        Me.chkhorasextrasparcial.Size = New System.Drawing.Size(105, 20)
        Me.chkhorasextrasparcial.TabIndex = 112
        Me.chkhorasextrasparcial.Text = "Horas Extras"
        Me.chkhorasextrasparcial.UseVisualStyleBackColor = True
        '
        'chkexibediasfalta
        '
        Me.chkexibediasfalta.AutoSize = True
        Me.chkexibediasfalta.Checked = True
        Me.chkexibediasfalta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkexibediasfalta.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexibediasfalta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkexibediasfalta.Location = New System.Drawing.Point(199, 28)
        Me.chkexibediasfalta.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkexibediasfalta.Name = "chkexibediasfalta"
        Me.chkexibediasfalta.Size = New System.Drawing.Size(154, 20)
        Me.chkexibediasfalta.TabIndex = 111
        Me.chkexibediasfalta.Text = "Exibir Dias em Falta"
        Me.chkexibediasfalta.UseVisualStyleBackColor = True
        '
        'chkexibeadiconalnoturno
        '
        Me.chkexibeadiconalnoturno.AutoSize = True
        Me.chkexibeadiconalnoturno.Checked = True
        Me.chkexibeadiconalnoturno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkexibeadiconalnoturno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexibeadiconalnoturno.ForeColor = System.Drawing.Color.Black
        Me.chkexibeadiconalnoturno.Location = New System.Drawing.Point(3, 51)
        Me.chkexibeadiconalnoturno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkexibeadiconalnoturno.Name = "chkexibeadiconalnoturno"
        Me.chkexibeadiconalnoturno.Size = New System.Drawing.Size(181, 20)
        Me.chkexibeadiconalnoturno.TabIndex = 110
        Me.chkexibeadiconalnoturno.Text = "Exibir Adicional Noturno"
        Me.chkexibeadiconalnoturno.UseVisualStyleBackColor = True
        '
        'chkexibefolgaeferiado
        '
        Me.chkexibefolgaeferiado.AutoSize = True
        Me.chkexibefolgaeferiado.Checked = True
        Me.chkexibefolgaeferiado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkexibefolgaeferiado.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexibefolgaeferiado.ForeColor = System.Drawing.Color.Green
        Me.chkexibefolgaeferiado.Location = New System.Drawing.Point(3, 28)
        Me.chkexibefolgaeferiado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkexibefolgaeferiado.Name = "chkexibefolgaeferiado"
        Me.chkexibefolgaeferiado.Size = New System.Drawing.Size(180, 20)
        Me.chkexibefolgaeferiado.TabIndex = 109
        Me.chkexibefolgaeferiado.Text = "Exibir Folgas e Feriados"
        Me.chkexibefolgaeferiado.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Framelistafuncionarios)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(391, 210)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Funcionários"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Framelistafuncionarios
        '
        Me.Framelistafuncionarios.Controls.Add(Me.chkselecionatodos)
        Me.Framelistafuncionarios.Controls.Add(Me.cmdcarregalistaativos)
        Me.Framelistafuncionarios.Controls.Add(Me.NovaListafuncionariosAtivos)
        Me.Framelistafuncionarios.Enabled = False
        Me.Framelistafuncionarios.Location = New System.Drawing.Point(0, 3)
        Me.Framelistafuncionarios.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Framelistafuncionarios.Name = "Framelistafuncionarios"
        Me.Framelistafuncionarios.Size = New System.Drawing.Size(359, 188)
        Me.Framelistafuncionarios.TabIndex = 45
        '
        'chkselecionatodos
        '
        Me.chkselecionatodos.AutoSize = True
        Me.chkselecionatodos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselecionatodos.Location = New System.Drawing.Point(5, 157)
        Me.chkselecionatodos.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkselecionatodos.Name = "chkselecionatodos"
        Me.chkselecionatodos.Size = New System.Drawing.Size(121, 18)
        Me.chkselecionatodos.TabIndex = 44
        Me.chkselecionatodos.Text = "Selecionar Todos"
        Me.chkselecionatodos.UseVisualStyleBackColor = True
        '
        'cmdcarregalistaativos
        '
        Me.cmdcarregalistaativos.ForeColor = System.Drawing.Color.Black
        Me.cmdcarregalistaativos.Image = CType(resources.GetObject("cmdcarregalistaativos.Image"), System.Drawing.Image)
        Me.cmdcarregalistaativos.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcarregalistaativos.Location = New System.Drawing.Point(128, 154)
        Me.cmdcarregalistaativos.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmdcarregalistaativos.Name = "cmdcarregalistaativos"
        Me.cmdcarregalistaativos.Size = New System.Drawing.Size(228, 30)
        Me.cmdcarregalistaativos.TabIndex = 43
        Me.cmdcarregalistaativos.Text = "&Carregar Lista de Funcionários Ativos"
        Me.cmdcarregalistaativos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcarregalistaativos.UseVisualStyleBackColor = True
        '
        'NovaListafuncionariosAtivos
        '
        Me.NovaListafuncionariosAtivos.CheckBoxes = True
        Me.NovaListafuncionariosAtivos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader37})
        Me.NovaListafuncionariosAtivos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NovaListafuncionariosAtivos.FullRowSelect = True
        Me.NovaListafuncionariosAtivos.GridLines = True
        Me.NovaListafuncionariosAtivos.HideSelection = False
        Me.NovaListafuncionariosAtivos.Location = New System.Drawing.Point(5, 2)
        Me.NovaListafuncionariosAtivos.Margin = New System.Windows.Forms.Padding(5)
        Me.NovaListafuncionariosAtivos.Name = "NovaListafuncionariosAtivos"
        Me.NovaListafuncionariosAtivos.Size = New System.Drawing.Size(351, 152)
        Me.NovaListafuncionariosAtivos.TabIndex = 42
        Me.NovaListafuncionariosAtivos.UseCompatibleStateImageBehavior = False
        Me.NovaListafuncionariosAtivos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Código"
        Me.ColumnHeader18.Width = 74
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "Nome"
        Me.ColumnHeader37.Width = 239
        '
        'tabdetalhes
        '
        Me.tabdetalhes.Controls.Add(Me.TabPage1)
        Me.tabdetalhes.Controls.Add(Me.TabPage2)
        Me.tabdetalhes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabdetalhes.Location = New System.Drawing.Point(4, 2)
        Me.tabdetalhes.Margin = New System.Windows.Forms.Padding(2)
        Me.tabdetalhes.Name = "tabdetalhes"
        Me.tabdetalhes.SelectedIndex = 0
        Me.tabdetalhes.Size = New System.Drawing.Size(320, 407)
        Me.tabdetalhes.TabIndex = 92
        Me.tabdetalhes.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.listahorasmarcadas)
        Me.TabPage1.Controls.Add(Me.cmdajustadata)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(312, 378)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Marcações do Período"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(8, 312)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 16)
        Me.Label30.TabIndex = 113
        Me.Label30.Text = "Legenda:"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(192, 316)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(15, 10)
        Me.Panel5.TabIndex = 109
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(123, 314)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(62, 16)
        Me.Label33.TabIndex = 112
        Me.Label33.Text = "Entradas"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(103, 316)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(15, 10)
        Me.Panel6.TabIndex = 111
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(208, 314)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 16)
        Me.Label32.TabIndex = 110
        Me.Label32.Text = "Saídas"
        '
        'listahorasmarcadas
        '
        Me.listahorasmarcadas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coludatamodificada, Me.colucodigo, Me.coludata, Me.coluhora, Me.colutipo})
        Me.listahorasmarcadas.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listahorasmarcadas.FullRowSelect = True
        Me.listahorasmarcadas.GridLines = True
        Me.listahorasmarcadas.HideSelection = False
        Me.listahorasmarcadas.Location = New System.Drawing.Point(7, 6)
        Me.listahorasmarcadas.Margin = New System.Windows.Forms.Padding(5)
        Me.listahorasmarcadas.Name = "listahorasmarcadas"
        Me.listahorasmarcadas.Size = New System.Drawing.Size(259, 294)
        Me.listahorasmarcadas.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listahorasmarcadas.TabIndex = 49
        Me.listahorasmarcadas.UseCompatibleStateImageBehavior = False
        Me.listahorasmarcadas.View = System.Windows.Forms.View.Details
        '
        'coludatamodificada
        '
        Me.coludatamodificada.Text = "datamodificada"
        Me.coludatamodificada.Width = 0
        '
        'colucodigo
        '
        Me.colucodigo.Text = "Código Marcação"
        Me.colucodigo.Width = 0
        '
        'coludata
        '
        Me.coludata.Text = "Data"
        Me.coludata.Width = 119
        '
        'coluhora
        '
        Me.coluhora.Text = "Hora"
        Me.coluhora.Width = 101
        '
        'colutipo
        '
        Me.colutipo.Text = "Tipo"
        Me.colutipo.Width = 0
        '
        'cmdajustadata
        '
        Me.cmdajustadata.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdajustadata.ForeColor = System.Drawing.Color.Black
        Me.cmdajustadata.Image = CType(resources.GetObject("cmdajustadata.Image"), System.Drawing.Image)
        Me.cmdajustadata.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdajustadata.Location = New System.Drawing.Point(11, 332)
        Me.cmdajustadata.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdajustadata.Name = "cmdajustadata"
        Me.cmdajustadata.Size = New System.Drawing.Size(259, 42)
        Me.cmdajustadata.TabIndex = 48
        Me.cmdajustadata.Text = "&Ajustar Data Selecionada"
        Me.cmdajustadata.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdajustadata.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmdretrair)
        Me.TabPage2.Controls.Add(Me.cmdexpande)
        Me.TabPage2.Controls.Add(Me.listaresumo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(312, 378)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Resumo de Jornadas"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmdretrair
        '
        Me.cmdretrair.Location = New System.Drawing.Point(532, 4)
        Me.cmdretrair.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdretrair.Name = "cmdretrair"
        Me.cmdretrair.Size = New System.Drawing.Size(37, 21)
        Me.cmdretrair.TabIndex = 51
        Me.cmdretrair.Text = "<<"
        Me.cmdretrair.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdretrair.UseVisualStyleBackColor = True
        '
        'cmdexpande
        '
        Me.cmdexpande.ForeColor = System.Drawing.Color.Green
        Me.cmdexpande.Location = New System.Drawing.Point(232, 3)
        Me.cmdexpande.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdexpande.Name = "cmdexpande"
        Me.cmdexpande.Size = New System.Drawing.Size(37, 21)
        Me.cmdexpande.TabIndex = 50
        Me.cmdexpande.Text = ">>"
        Me.cmdexpande.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdexpande.UseVisualStyleBackColor = True
        '
        'listaresumo
        '
        Me.listaresumo.CheckBoxes = True
        Me.listaresumo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader16, Me.ColumnHeader17, Me.coljornada, Me.colCH, Me.colnoturno})
        Me.listaresumo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listaresumo.FullRowSelect = True
        Me.listaresumo.GridLines = True
        Me.listaresumo.HideSelection = False
        Me.listaresumo.Location = New System.Drawing.Point(10, 4)
        Me.listaresumo.Margin = New System.Windows.Forms.Padding(5)
        Me.listaresumo.Name = "listaresumo"
        Me.listaresumo.Size = New System.Drawing.Size(259, 325)
        Me.listaresumo.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listaresumo.TabIndex = 92
        Me.listaresumo.UseCompatibleStateImageBehavior = False
        Me.listaresumo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "datamodificada"
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Código Marcação"
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Data"
        Me.ColumnHeader16.Width = 124
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Soma"
        Me.ColumnHeader17.Width = 100
        '
        'coljornada
        '
        Me.coljornada.Text = "Jornada"
        Me.coljornada.Width = 0
        '
        'colCH
        '
        Me.colCH.Text = "CH"
        '
        'colnoturno
        '
        Me.colnoturno.Text = "Noturno"
        '
        'comboempresas2
        '
        Me.comboempresas2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresas2.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboempresas2.FormattingEnabled = True
        Me.comboempresas2.Location = New System.Drawing.Point(765, 3)
        Me.comboempresas2.Margin = New System.Windows.Forms.Padding(2)
        Me.comboempresas2.Name = "comboempresas2"
        Me.comboempresas2.Size = New System.Drawing.Size(434, 33)
        Me.comboempresas2.TabIndex = 108
        Me.comboempresas2.Visible = False
        '
        'listaapresentacoes
        '
        Me.listaapresentacoes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.colinserido, Me.ColumnHeader36})
        Me.listaapresentacoes.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listaapresentacoes.GridLines = True
        Me.listaapresentacoes.HideSelection = False
        Me.listaapresentacoes.Location = New System.Drawing.Point(1206, 32)
        Me.listaapresentacoes.Margin = New System.Windows.Forms.Padding(5)
        Me.listaapresentacoes.Name = "listaapresentacoes"
        Me.listaapresentacoes.Size = New System.Drawing.Size(350, 94)
        Me.listaapresentacoes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listaapresentacoes.TabIndex = 108
        Me.listaapresentacoes.UseCompatibleStateImageBehavior = False
        Me.listaapresentacoes.View = System.Windows.Forms.View.Details
        Me.listaapresentacoes.Visible = False
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "datamodificada"
        Me.ColumnHeader30.Width = 0
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Código"
        Me.ColumnHeader31.Width = 0
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "Data Inicial"
        Me.ColumnHeader32.Width = 141
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Data Final"
        Me.ColumnHeader33.Width = 158
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Descrição"
        Me.ColumnHeader34.Width = 278
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Tipo"
        Me.ColumnHeader35.Width = 0
        '
        'colinserido
        '
        Me.colinserido.Text = "Marcações Inseridas"
        Me.colinserido.Width = 0
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "usuariologado"
        Me.ColumnHeader36.Width = 0
        '
        'cmdvoltar
        '
        Me.cmdvoltar.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdvoltar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvoltar.Image = CType(resources.GetObject("cmdvoltar.Image"), System.Drawing.Image)
        Me.cmdvoltar.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdvoltar.Location = New System.Drawing.Point(642, 271)
        Me.cmdvoltar.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdvoltar.Name = "cmdvoltar"
        Me.cmdvoltar.Size = New System.Drawing.Size(207, 49)
        Me.cmdvoltar.TabIndex = 97
        Me.cmdvoltar.Text = "Iniciar &Nova Consulta"
        Me.cmdvoltar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltar.UseVisualStyleBackColor = True
        '
        'frameatalhos
        '
        Me.frameatalhos.Controls.Add(Me.Label29)
        Me.frameatalhos.Controls.Add(Me.Label28)
        Me.frameatalhos.Controls.Add(Me.Label27)
        Me.frameatalhos.Controls.Add(Me.Label26)
        Me.frameatalhos.Controls.Add(Me.Label23)
        Me.frameatalhos.Location = New System.Drawing.Point(964, 41)
        Me.frameatalhos.Margin = New System.Windows.Forms.Padding(2)
        Me.frameatalhos.Name = "frameatalhos"
        Me.frameatalhos.Size = New System.Drawing.Size(235, 85)
        Me.frameatalhos.TabIndex = 102
        Me.frameatalhos.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(7, 3)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(125, 14)
        Me.Label29.TabIndex = 104
        Me.Label29.Text = "Atalhos para Ajustes:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Teal
        Me.Label28.Location = New System.Drawing.Point(7, 67)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(199, 16)
        Me.Label28.TabIndex = 101
        Me.Label28.Text = "(F4) - Ocultar Última Marcação"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(7, 52)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(213, 16)
        Me.Label27.TabIndex = 100
        Me.Label27.Text = "(F3) - Ocultar Primeira Marcação"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(7, 36)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(159, 16)
        Me.Label26.TabIndex = 99
        Me.Label26.Text = "(F2) - Incluir Saída Final"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(7, 21)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(199, 16)
        Me.Label23.TabIndex = 98
        Me.Label23.Text = "(F1) - Adicionar Entrada Inicial"
        '
        'cmdimprimenoturno
        '
        Me.cmdimprimenoturno.Enabled = False
        Me.cmdimprimenoturno.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdimprimenoturno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdimprimenoturno.Image = CType(resources.GetObject("cmdimprimenoturno.Image"), System.Drawing.Image)
        Me.cmdimprimenoturno.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdimprimenoturno.Location = New System.Drawing.Point(643, 220)
        Me.cmdimprimenoturno.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdimprimenoturno.Name = "cmdimprimenoturno"
        Me.cmdimprimenoturno.Size = New System.Drawing.Size(208, 49)
        Me.cmdimprimenoturno.TabIndex = 46
        Me.cmdimprimenoturno.Text = "&Imprimir"
        Me.cmdimprimenoturno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdimprimenoturno.UseVisualStyleBackColor = True
        '
        'frametotais
        '
        Me.frametotais.Controls.Add(Me.lbltempoasertrabalhado)
        Me.frametotais.Controls.Add(Me.Label25)
        Me.frametotais.Controls.Add(Me.lbltotaltrabalhado)
        Me.frametotais.Controls.Add(Me.Label24)
        Me.frametotais.Location = New System.Drawing.Point(641, 127)
        Me.frametotais.Margin = New System.Windows.Forms.Padding(2)
        Me.frametotais.Name = "frametotais"
        Me.frametotais.Size = New System.Drawing.Size(219, 90)
        Me.frametotais.TabIndex = 93
        Me.frametotais.Visible = False
        '
        'lbltempoasertrabalhado
        '
        Me.lbltempoasertrabalhado.AutoSize = True
        Me.lbltempoasertrabalhado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltempoasertrabalhado.Location = New System.Drawing.Point(81, 65)
        Me.lbltempoasertrabalhado.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltempoasertrabalhado.Name = "lbltempoasertrabalhado"
        Me.lbltempoasertrabalhado.Size = New System.Drawing.Size(51, 19)
        Me.lbltempoasertrabalhado.TabIndex = 100
        Me.lbltempoasertrabalhado.Text = "00:00"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(7, 44)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(192, 19)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "Tempo à ser Trabalhado"
        '
        'lbltotaltrabalhado
        '
        Me.lbltotaltrabalhado.AutoSize = True
        Me.lbltotaltrabalhado.ForeColor = System.Drawing.Color.Navy
        Me.lbltotaltrabalhado.Location = New System.Drawing.Point(81, 22)
        Me.lbltotaltrabalhado.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltotaltrabalhado.Name = "lbltotaltrabalhado"
        Me.lbltotaltrabalhado.Size = New System.Drawing.Size(51, 19)
        Me.lbltotaltrabalhado.TabIndex = 98
        Me.lbltotaltrabalhado.Text = "00:00"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(2, 2)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(192, 19)
        Me.Label24.TabIndex = 97
        Me.Label24.Text = "Tempo Total Trabalhado"
        '
        'cmdsaiferramentanoturno
        '
        Me.cmdsaiferramentanoturno.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsaiferramentanoturno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdsaiferramentanoturno.Image = CType(resources.GetObject("cmdsaiferramentanoturno.Image"), System.Drawing.Image)
        Me.cmdsaiferramentanoturno.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsaiferramentanoturno.Location = New System.Drawing.Point(641, 324)
        Me.cmdsaiferramentanoturno.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdsaiferramentanoturno.Name = "cmdsaiferramentanoturno"
        Me.cmdsaiferramentanoturno.Size = New System.Drawing.Size(208, 52)
        Me.cmdsaiferramentanoturno.TabIndex = 45
        Me.cmdsaiferramentanoturno.Text = "&Sair"
        Me.cmdsaiferramentanoturno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsaiferramentanoturno.UseVisualStyleBackColor = True
        '
        'cmdanalisaperiodo
        '
        Me.cmdanalisaperiodo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdanalisaperiodo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdanalisaperiodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdanalisaperiodo.Image = CType(resources.GetObject("cmdanalisaperiodo.Image"), System.Drawing.Image)
        Me.cmdanalisaperiodo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdanalisaperiodo.Location = New System.Drawing.Point(705, 41)
        Me.cmdanalisaperiodo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdanalisaperiodo.Name = "cmdanalisaperiodo"
        Me.cmdanalisaperiodo.Size = New System.Drawing.Size(255, 79)
        Me.cmdanalisaperiodo.TabIndex = 90
        Me.cmdanalisaperiodo.Text = "&Analisar Marcações do Período"
        Me.cmdanalisaperiodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdanalisaperiodo.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.Label55)
        Me.Panel3.Controls.Add(Me.Label56)
        Me.Panel3.Controls.Add(Me.combodia7)
        Me.Panel3.Controls.Add(Me.comboano7)
        Me.Panel3.Controls.Add(Me.combomes7)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Controls.Add(Me.combodia6)
        Me.Panel3.Controls.Add(Me.comboano6)
        Me.Panel3.Controls.Add(Me.combomes6)
        Me.Panel3.Location = New System.Drawing.Point(329, 7)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(361, 93)
        Me.Panel3.TabIndex = 89
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label55.ForeColor = System.Drawing.Color.Gray
        Me.Label55.Location = New System.Drawing.Point(2, 1)
        Me.Label55.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(162, 19)
        Me.Label55.TabIndex = 50
        Me.Label55.Text = "Selecione o Período"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label56.Location = New System.Drawing.Point(4, 28)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(36, 19)
        Me.Label56.TabIndex = 49
        Me.Label56.Text = "De:"
        '
        'combodia7
        '
        Me.combodia7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia7.FormattingEnabled = True
        Me.combodia7.Location = New System.Drawing.Point(45, 59)
        Me.combodia7.Margin = New System.Windows.Forms.Padding(2)
        Me.combodia7.Name = "combodia7"
        Me.combodia7.Size = New System.Drawing.Size(64, 27)
        Me.combodia7.TabIndex = 3
        '
        'comboano7
        '
        Me.comboano7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano7.FormattingEnabled = True
        Me.comboano7.Location = New System.Drawing.Point(256, 60)
        Me.comboano7.Margin = New System.Windows.Forms.Padding(2)
        Me.comboano7.Name = "comboano7"
        Me.comboano7.Size = New System.Drawing.Size(93, 27)
        Me.comboano7.TabIndex = 5
        '
        'combomes7
        '
        Me.combomes7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes7.FormattingEnabled = True
        Me.combomes7.Location = New System.Drawing.Point(112, 59)
        Me.combomes7.Margin = New System.Windows.Forms.Padding(2)
        Me.combomes7.Name = "combomes7"
        Me.combomes7.Size = New System.Drawing.Size(136, 27)
        Me.combomes7.TabIndex = 4
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label57.Location = New System.Drawing.Point(4, 60)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(40, 19)
        Me.Label57.TabIndex = 45
        Me.Label57.Text = "Até:"
        '
        'combodia6
        '
        Me.combodia6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combodia6.FormattingEnabled = True
        Me.combodia6.Location = New System.Drawing.Point(45, 27)
        Me.combodia6.Margin = New System.Windows.Forms.Padding(2)
        Me.combodia6.Name = "combodia6"
        Me.combodia6.Size = New System.Drawing.Size(64, 27)
        Me.combodia6.TabIndex = 0
        '
        'comboano6
        '
        Me.comboano6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano6.FormattingEnabled = True
        Me.comboano6.Location = New System.Drawing.Point(256, 27)
        Me.comboano6.Margin = New System.Windows.Forms.Padding(2)
        Me.comboano6.Name = "comboano6"
        Me.comboano6.Size = New System.Drawing.Size(93, 27)
        Me.comboano6.TabIndex = 2
        '
        'combomes6
        '
        Me.combomes6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes6.FormattingEnabled = True
        Me.combomes6.Location = New System.Drawing.Point(112, 27)
        Me.combomes6.Margin = New System.Windows.Forms.Padding(2)
        Me.combomes6.Name = "combomes6"
        Me.combomes6.Size = New System.Drawing.Size(136, 27)
        Me.combomes6.TabIndex = 1
        '
        'frametotalizadores
        '
        Me.frametotalizadores.BackgroundImage = CType(resources.GetObject("frametotalizadores.BackgroundImage"), System.Drawing.Image)
        Me.frametotalizadores.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frametotalizadores.Controls.Add(Me.frameadicionalnoturno)
        Me.frametotalizadores.Controls.Add(Me.framefolgaeferiado)
        Me.frametotalizadores.Controls.Add(Me.lbltotalhorasdevedoras)
        Me.frametotalizadores.Controls.Add(Me.lbltipohd)
        Me.frametotalizadores.Controls.Add(Me.lblhoraextraconvencional)
        Me.frametotalizadores.Controls.Add(Me.Label44)
        Me.frametotalizadores.Controls.Add(Me.lbltipohe)
        Me.frametotalizadores.Controls.Add(Me.framefalta)
        Me.frametotalizadores.Controls.Add(Me.framehorasextrasparcial)
        Me.frametotalizadores.Location = New System.Drawing.Point(335, 104)
        Me.frametotalizadores.Margin = New System.Windows.Forms.Padding(2)
        Me.frametotalizadores.Name = "frametotalizadores"
        Me.frametotalizadores.Size = New System.Drawing.Size(302, 297)
        Me.frametotalizadores.TabIndex = 88
        Me.frametotalizadores.Visible = False
        '
        'frameadicionalnoturno
        '
        Me.frameadicionalnoturno.Controls.Add(Me.lbladicionalnoturno)
        Me.frameadicionalnoturno.Controls.Add(Me.lbltiponoturno)
        Me.frameadicionalnoturno.Location = New System.Drawing.Point(130, 70)
        Me.frameadicionalnoturno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frameadicionalnoturno.Name = "frameadicionalnoturno"
        Me.frameadicionalnoturno.Size = New System.Drawing.Size(164, 43)
        Me.frameadicionalnoturno.TabIndex = 100
        '
        'lbladicionalnoturno
        '
        Me.lbladicionalnoturno.AutoSize = True
        Me.lbladicionalnoturno.Location = New System.Drawing.Point(43, 22)
        Me.lbladicionalnoturno.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbladicionalnoturno.Name = "lbladicionalnoturno"
        Me.lbladicionalnoturno.Size = New System.Drawing.Size(51, 19)
        Me.lbladicionalnoturno.TabIndex = 91
        Me.lbladicionalnoturno.Text = "00:00"
        '
        'lbltiponoturno
        '
        Me.lbltiponoturno.AutoSize = True
        Me.lbltiponoturno.Location = New System.Drawing.Point(2, 1)
        Me.lbltiponoturno.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltiponoturno.Name = "lbltiponoturno"
        Me.lbltiponoturno.Size = New System.Drawing.Size(147, 19)
        Me.lbltiponoturno.TabIndex = 87
        Me.lbltiponoturno.Text = "Adicional Noturno"
        '
        'framefolgaeferiado
        '
        Me.framefolgaeferiado.Controls.Add(Me.lblfolgaseferiados)
        Me.framefolgaeferiado.Controls.Add(Me.Label45)
        Me.framefolgaeferiado.Location = New System.Drawing.Point(130, 114)
        Me.framefolgaeferiado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.framefolgaeferiado.Name = "framefolgaeferiado"
        Me.framefolgaeferiado.Size = New System.Drawing.Size(164, 48)
        Me.framefolgaeferiado.TabIndex = 99
        '
        'lblfolgaseferiados
        '
        Me.lblfolgaseferiados.AutoSize = True
        Me.lblfolgaseferiados.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblfolgaseferiados.Location = New System.Drawing.Point(45, 25)
        Me.lblfolgaseferiados.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblfolgaseferiados.Name = "lblfolgaseferiados"
        Me.lblfolgaseferiados.Size = New System.Drawing.Size(51, 19)
        Me.lblfolgaseferiados.TabIndex = 90
        Me.lblfolgaseferiados.Text = "00:00"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(5, 2)
        Me.Label45.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(145, 19)
        Me.Label45.TabIndex = 89
        Me.Label45.Text = "Folgas e Feriados"
        '
        'lbltotalhorasdevedoras
        '
        Me.lbltotalhorasdevedoras.AutoSize = True
        Me.lbltotalhorasdevedoras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltotalhorasdevedoras.Location = New System.Drawing.Point(208, 169)
        Me.lbltotalhorasdevedoras.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltotalhorasdevedoras.Name = "lbltotalhorasdevedoras"
        Me.lbltotalhorasdevedoras.Size = New System.Drawing.Size(51, 19)
        Me.lbltotalhorasdevedoras.TabIndex = 94
        Me.lbltotalhorasdevedoras.Text = "00:00"
        '
        'lbltipohd
        '
        Me.lbltipohd.AutoSize = True
        Me.lbltipohd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltipohd.Location = New System.Drawing.Point(19, 169)
        Me.lbltipohd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltipohd.Name = "lbltipohd"
        Me.lbltipohd.Size = New System.Drawing.Size(142, 19)
        Me.lbltipohd.TabIndex = 93
        Me.lbltipohd.Text = "Horas Devedoras"
        '
        'lblhoraextraconvencional
        '
        Me.lblhoraextraconvencional.AutoSize = True
        Me.lblhoraextraconvencional.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblhoraextraconvencional.Location = New System.Drawing.Point(194, 46)
        Me.lblhoraextraconvencional.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblhoraextraconvencional.Name = "lblhoraextraconvencional"
        Me.lblhoraextraconvencional.Size = New System.Drawing.Size(51, 19)
        Me.lblhoraextraconvencional.TabIndex = 92
        Me.lblhoraextraconvencional.Text = "00:00"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Gray
        Me.Label44.Location = New System.Drawing.Point(103, 6)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(143, 14)
        Me.Label44.TabIndex = 88
        Me.Label44.Text = "Totalizadores Temporais"
        '
        'lbltipohe
        '
        Me.lbltipohe.AutoSize = True
        Me.lbltipohe.BackColor = System.Drawing.Color.Transparent
        Me.lbltipohe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipohe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltipohe.Location = New System.Drawing.Point(126, 23)
        Me.lbltipohe.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltipohe.Name = "lbltipohe"
        Me.lbltipohe.Size = New System.Drawing.Size(165, 16)
        Me.lbltipohe.TabIndex = 47
        Me.lbltipohe.Text = "Hora Extra Convencional"
        '
        'framefalta
        '
        Me.framefalta.Controls.Add(Me.lbltempodiafalta)
        Me.framefalta.Controls.Add(Me.lbldiasemfalta)
        Me.framefalta.Controls.Add(Me.Label53)
        Me.framefalta.Location = New System.Drawing.Point(14, 223)
        Me.framefalta.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.framefalta.Name = "framefalta"
        Me.framefalta.Size = New System.Drawing.Size(280, 27)
        Me.framefalta.TabIndex = 101
        '
        'lbltempodiafalta
        '
        Me.lbltempodiafalta.AutoSize = True
        Me.lbltempodiafalta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltempodiafalta.Location = New System.Drawing.Point(183, 3)
        Me.lbltempodiafalta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltempodiafalta.Name = "lbltempodiafalta"
        Me.lbltempodiafalta.Size = New System.Drawing.Size(27, 19)
        Me.lbltempodiafalta.TabIndex = 98
        Me.lbltempodiafalta.Text = "00"
        '
        'lbldiasemfalta
        '
        Me.lbldiasemfalta.AutoSize = True
        Me.lbldiasemfalta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbldiasemfalta.Location = New System.Drawing.Point(121, 3)
        Me.lbldiasemfalta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbldiasemfalta.Name = "lbldiasemfalta"
        Me.lbldiasemfalta.Size = New System.Drawing.Size(27, 19)
        Me.lbldiasemfalta.TabIndex = 96
        Me.lbldiasemfalta.Text = "00"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(2, 3)
        Me.Label53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(117, 19)
        Me.Label53.TabIndex = 95
        Me.Label53.Text = "Dias em Falta:"
        '
        'framehorasextrasparcial
        '
        Me.framehorasextrasparcial.Controls.Add(Me.lblhorasextrasparcial)
        Me.framehorasextrasparcial.Controls.Add(Me.lbltempoextraparcial)
        Me.framehorasextrasparcial.Location = New System.Drawing.Point(12, 191)
        Me.framehorasextrasparcial.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.framehorasextrasparcial.Name = "framehorasextrasparcial"
        Me.framehorasextrasparcial.Size = New System.Drawing.Size(282, 30)
        Me.framehorasextrasparcial.TabIndex = 99
        Me.framehorasextrasparcial.Visible = False
        '
        'lblhorasextrasparcial
        '
        Me.lblhorasextrasparcial.AutoSize = True
        Me.lblhorasextrasparcial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblhorasextrasparcial.Location = New System.Drawing.Point(4, 6)
        Me.lblhorasextrasparcial.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblhorasextrasparcial.Name = "lblhorasextrasparcial"
        Me.lblhorasextrasparcial.Size = New System.Drawing.Size(52, 19)
        Me.lblhorasextrasparcial.TabIndex = 103
        Me.lblhorasextrasparcial.Text = "HE %"
        '
        'lbltempoextraparcial
        '
        Me.lbltempoextraparcial.AutoSize = True
        Me.lbltempoextraparcial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltempoextraparcial.Location = New System.Drawing.Point(196, 6)
        Me.lbltempoextraparcial.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltempoextraparcial.Name = "lbltempoextraparcial"
        Me.lbltempoextraparcial.Size = New System.Drawing.Size(51, 19)
        Me.lbltempoextraparcial.TabIndex = 102
        Me.lbltempoextraparcial.Text = "00:00"
        '
        'frameresumotodosfuncionarios
        '
        Me.frameresumotodosfuncionarios.BackgroundImage = CType(resources.GetObject("frameresumotodosfuncionarios.BackgroundImage"), System.Drawing.Image)
        Me.frameresumotodosfuncionarios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameresumotodosfuncionarios.Controls.Add(Me.cmdexportaarquivoeventos)
        Me.frameresumotodosfuncionarios.Controls.Add(Me.cmdimprimeresumo)
        Me.frameresumotodosfuncionarios.Controls.Add(Me.cmdvoltaresumo)
        Me.frameresumotodosfuncionarios.Controls.Add(Me.lblresunodesc)
        Me.frameresumotodosfuncionarios.Controls.Add(Me.listaresumofuncionarios)
        Me.frameresumotodosfuncionarios.Location = New System.Drawing.Point(4, 97)
        Me.frameresumotodosfuncionarios.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frameresumotodosfuncionarios.Name = "frameresumotodosfuncionarios"
        Me.frameresumotodosfuncionarios.Size = New System.Drawing.Size(1297, 434)
        Me.frameresumotodosfuncionarios.TabIndex = 107
        Me.frameresumotodosfuncionarios.Visible = False
        '
        'cmdexportaarquivoeventos
        '
        Me.cmdexportaarquivoeventos.ForeColor = System.Drawing.Color.Black
        Me.cmdexportaarquivoeventos.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdexportaarquivoeventos.Location = New System.Drawing.Point(1089, 97)
        Me.cmdexportaarquivoeventos.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdexportaarquivoeventos.Name = "cmdexportaarquivoeventos"
        Me.cmdexportaarquivoeventos.Size = New System.Drawing.Size(169, 55)
        Me.cmdexportaarquivoeventos.TabIndex = 83
        Me.cmdexportaarquivoeventos.Text = "&Exportar Arquivo de Eventos"
        Me.cmdexportaarquivoeventos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdexportaarquivoeventos.UseVisualStyleBackColor = True
        '
        'cmdimprimeresumo
        '
        Me.cmdimprimeresumo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdimprimeresumo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdimprimeresumo.Location = New System.Drawing.Point(1089, 40)
        Me.cmdimprimeresumo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdimprimeresumo.Name = "cmdimprimeresumo"
        Me.cmdimprimeresumo.Size = New System.Drawing.Size(169, 56)
        Me.cmdimprimeresumo.TabIndex = 48
        Me.cmdimprimeresumo.Text = "&Imprimir"
        Me.cmdimprimeresumo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdimprimeresumo.UseVisualStyleBackColor = True
        '
        'cmdvoltaresumo
        '
        Me.cmdvoltaresumo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvoltaresumo.Image = CType(resources.GetObject("cmdvoltaresumo.Image"), System.Drawing.Image)
        Me.cmdvoltaresumo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdvoltaresumo.Location = New System.Drawing.Point(1089, 155)
        Me.cmdvoltaresumo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdvoltaresumo.Name = "cmdvoltaresumo"
        Me.cmdvoltaresumo.Size = New System.Drawing.Size(169, 56)
        Me.cmdvoltaresumo.TabIndex = 47
        Me.cmdvoltaresumo.Text = "&Voltar"
        Me.cmdvoltaresumo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltaresumo.UseVisualStyleBackColor = True
        '
        'lblresunodesc
        '
        Me.lblresunodesc.AutoSize = True
        Me.lblresunodesc.Location = New System.Drawing.Point(115, 12)
        Me.lblresunodesc.Name = "lblresunodesc"
        Me.lblresunodesc.Size = New System.Drawing.Size(472, 19)
        Me.lblresunodesc.TabIndex = 44
        Me.lblresunodesc.Text = "Resumo do controle de Jornada para Todos os Funcionários"
        '
        'listaresumofuncionarios
        '
        Me.listaresumofuncionarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader29, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.colhorasextrasparcial})
        Me.listaresumofuncionarios.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listaresumofuncionarios.FullRowSelect = True
        Me.listaresumofuncionarios.GridLines = True
        Me.listaresumofuncionarios.HideSelection = False
        Me.listaresumofuncionarios.Location = New System.Drawing.Point(5, 39)
        Me.listaresumofuncionarios.Margin = New System.Windows.Forms.Padding(5)
        Me.listaresumofuncionarios.Name = "listaresumofuncionarios"
        Me.listaresumofuncionarios.Size = New System.Drawing.Size(1077, 334)
        Me.listaresumofuncionarios.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listaresumofuncionarios.TabIndex = 43
        Me.listaresumofuncionarios.UseCompatibleStateImageBehavior = False
        Me.listaresumofuncionarios.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Nome"
        Me.ColumnHeader19.Width = 190
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Código"
        Me.ColumnHeader20.Width = 0
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Total Trabalhado"
        Me.ColumnHeader29.Width = 123
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Hora Extra"
        Me.ColumnHeader23.Width = 99
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Hora Devedora"
        Me.ColumnHeader24.Width = 121
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Folga/Feriado"
        Me.ColumnHeader25.Width = 106
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Adicional Noturno"
        Me.ColumnHeader26.Width = 134
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Faltas"
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Tempo Falta"
        Me.ColumnHeader28.Width = 93
        '
        'colhorasextrasparcial
        '
        Me.colhorasextrasparcial.Text = "Horas Extras 50%"
        Me.colhorasextrasparcial.Width = 124
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(16, 100)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(390, 192)
        Me.CarbonCarregando1.TabIndex = 105
        '
        'FrmRelatorioJornada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 611)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.Controls.Add(Me.framefuncionariosnoturno)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmRelatorioJornada"
        Me.Text = "Relatório de Jornada de Trabalho"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.framefuncionariosnoturno.ResumeLayout(False)
        Me.framefuncionariosnoturno.PerformLayout()
        Me.frameescolhesetor.ResumeLayout(False)
        Me.frameescolhesetor.PerformLayout()
        Me.frameescolhefuncionario.ResumeLayout(False)
        Me.frameescolhefuncionario.PerformLayout()
        Me.framecomandosfuncionarios.ResumeLayout(False)
        Me.TabOpcoes.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Framelistafuncionarios.ResumeLayout(False)
        Me.Framelistafuncionarios.PerformLayout()
        Me.tabdetalhes.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.frameatalhos.ResumeLayout(False)
        Me.frameatalhos.PerformLayout()
        Me.frametotais.ResumeLayout(False)
        Me.frametotais.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.frametotalizadores.ResumeLayout(False)
        Me.frametotalizadores.PerformLayout()
        Me.frameadicionalnoturno.ResumeLayout(False)
        Me.frameadicionalnoturno.PerformLayout()
        Me.framefolgaeferiado.ResumeLayout(False)
        Me.framefolgaeferiado.PerformLayout()
        Me.framefalta.ResumeLayout(False)
        Me.framefalta.PerformLayout()
        Me.framehorasextrasparcial.ResumeLayout(False)
        Me.framehorasextrasparcial.PerformLayout()
        Me.frameresumotodosfuncionarios.ResumeLayout(False)
        Me.frameresumotodosfuncionarios.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
