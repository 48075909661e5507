<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlertadePonto
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlertadePonto))
        Me.framecontrolador = New System.Windows.Forms.Panel()
        Me.picdesabilitado = New System.Windows.Forms.PictureBox()
        Me.pichabilitado = New System.Windows.Forms.PictureBox()
        Me.frameopcoesalerta = New System.Windows.Forms.Panel()
        Me.cmdsalvaconfiguracoesdispositivo = New System.Windows.Forms.Button()
        Me.cmdvoltaframeopcoes = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabAlerta = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.framehorariosalerta = New System.Windows.Forms.Panel()
        Me.listahorarios = New System.Windows.Forms.ListView()
        Me.mnuhorariosmodificados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuhorarios = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.cmdremovehorario = New System.Windows.Forms.Button()
        Me.cmdsaijanela = New System.Windows.Forms.Button()
        Me.cmdinserehorario = New System.Windows.Forms.Button()
        Me.frameinserehorario = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmdvoltanovohorario = New System.Windows.Forms.Button()
        Me.cmdinserenovohorario = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtnovoalerta = New System.Windows.Forms.MaskedTextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkopcaobiometrica = New System.Windows.Forms.CheckBox()
        Me.chkhabilitadispositivo = New System.Windows.Forms.CheckBox()
        Me.chkopcaosom = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.framecaminhopadrao = New System.Windows.Forms.Panel()
        Me.cmdbuscasom = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcaminhosom = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TXTtempodispositivo = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdacionadispositivo = New System.Windows.Forms.Button()
        Me.comboporta = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.optsaida02 = New System.Windows.Forms.RadioButton()
        Me.optsaida01 = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkhabilitar = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.temporizadordispositivo = New System.Windows.Forms.Timer(Me.components)
        Me.Chkopcaofinalizacoleta = New System.Windows.Forms.CheckBox()
        Me.framecontrolador.SuspendLayout()
        CType(Me.picdesabilitado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pichabilitado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameopcoesalerta.SuspendLayout()
        Me.TabAlerta.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.framehorariosalerta.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        Me.frameinserehorario.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.framecaminhopadrao.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TXTtempodispositivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'framecontrolador
        '
        Me.framecontrolador.BackColor = System.Drawing.Color.Transparent
        Me.framecontrolador.BackgroundImage = CType(resources.GetObject("framecontrolador.BackgroundImage"), System.Drawing.Image)
        Me.framecontrolador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framecontrolador.Controls.Add(Me.picdesabilitado)
        Me.framecontrolador.Controls.Add(Me.pichabilitado)
        Me.framecontrolador.Controls.Add(Me.frameopcoesalerta)
        Me.framecontrolador.Location = New System.Drawing.Point(12, 5)
        Me.framecontrolador.Name = "framecontrolador"
        Me.framecontrolador.Size = New System.Drawing.Size(519, 387)
        Me.framecontrolador.TabIndex = 2
        '
        'picdesabilitado
        '
        Me.picdesabilitado.Image = CType(resources.GetObject("picdesabilitado.Image"), System.Drawing.Image)
        Me.picdesabilitado.Location = New System.Drawing.Point(559, 6)
        Me.picdesabilitado.Name = "picdesabilitado"
        Me.picdesabilitado.Size = New System.Drawing.Size(49, 36)
        Me.picdesabilitado.TabIndex = 60
        Me.picdesabilitado.TabStop = False
        Me.picdesabilitado.Visible = False
        '
        'pichabilitado
        '
        Me.pichabilitado.Image = CType(resources.GetObject("pichabilitado.Image"), System.Drawing.Image)
        Me.pichabilitado.Location = New System.Drawing.Point(559, 44)
        Me.pichabilitado.Name = "pichabilitado"
        Me.pichabilitado.Size = New System.Drawing.Size(49, 36)
        Me.pichabilitado.TabIndex = 59
        Me.pichabilitado.TabStop = False
        Me.pichabilitado.Visible = False
        '
        'frameopcoesalerta
        '
        Me.frameopcoesalerta.Controls.Add(Me.cmdsalvaconfiguracoesdispositivo)
        Me.frameopcoesalerta.Controls.Add(Me.cmdvoltaframeopcoes)
        Me.frameopcoesalerta.Controls.Add(Me.Label2)
        Me.frameopcoesalerta.Controls.Add(Me.TabAlerta)
        Me.frameopcoesalerta.Controls.Add(Me.chkhabilitar)
        Me.frameopcoesalerta.Location = New System.Drawing.Point(14, 6)
        Me.frameopcoesalerta.Name = "frameopcoesalerta"
        Me.frameopcoesalerta.Size = New System.Drawing.Size(494, 371)
        Me.frameopcoesalerta.TabIndex = 57
        '
        'cmdsalvaconfiguracoesdispositivo
        '
        Me.cmdsalvaconfiguracoesdispositivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdsalvaconfiguracoesdispositivo.ForeColor = System.Drawing.Color.Black
        Me.cmdsalvaconfiguracoesdispositivo.Image = CType(resources.GetObject("cmdsalvaconfiguracoesdispositivo.Image"), System.Drawing.Image)
        Me.cmdsalvaconfiguracoesdispositivo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsalvaconfiguracoesdispositivo.Location = New System.Drawing.Point(24, 307)
        Me.cmdsalvaconfiguracoesdispositivo.Name = "cmdsalvaconfiguracoesdispositivo"
        Me.cmdsalvaconfiguracoesdispositivo.Size = New System.Drawing.Size(254, 56)
        Me.cmdsalvaconfiguracoesdispositivo.TabIndex = 62
        Me.cmdsalvaconfiguracoesdispositivo.Text = "&Salvar Opções"
        Me.cmdsalvaconfiguracoesdispositivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsalvaconfiguracoesdispositivo.UseVisualStyleBackColor = False
        '
        'cmdvoltaframeopcoes
        '
        Me.cmdvoltaframeopcoes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdvoltaframeopcoes.ForeColor = System.Drawing.Color.Black
        Me.cmdvoltaframeopcoes.Image = CType(resources.GetObject("cmdvoltaframeopcoes.Image"), System.Drawing.Image)
        Me.cmdvoltaframeopcoes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdvoltaframeopcoes.Location = New System.Drawing.Point(284, 307)
        Me.cmdvoltaframeopcoes.Name = "cmdvoltaframeopcoes"
        Me.cmdvoltaframeopcoes.Size = New System.Drawing.Size(154, 56)
        Me.cmdvoltaframeopcoes.TabIndex = 54
        Me.cmdvoltaframeopcoes.Text = "&Sair"
        Me.cmdvoltaframeopcoes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltaframeopcoes.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(101, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(308, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Controlador de Alerta de Ponto"
        '
        'TabAlerta
        '
        Me.TabAlerta.Controls.Add(Me.TabPage3)
        Me.TabAlerta.Controls.Add(Me.TabPage1)
        Me.TabAlerta.Controls.Add(Me.TabPage2)
        Me.TabAlerta.Location = New System.Drawing.Point(23, 107)
        Me.TabAlerta.Name = "TabAlerta"
        Me.TabAlerta.SelectedIndex = 0
        Me.TabAlerta.Size = New System.Drawing.Size(422, 198)
        Me.TabAlerta.TabIndex = 64
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.framehorariosalerta)
        Me.TabPage3.Controls.Add(Me.frameinserehorario)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(414, 172)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Horários de execução"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'framehorariosalerta
        '
        Me.framehorariosalerta.Controls.Add(Me.listahorarios)
        Me.framehorariosalerta.Controls.Add(Me.framecomandos)
        Me.framehorariosalerta.Location = New System.Drawing.Point(3, 3)
        Me.framehorariosalerta.Name = "framehorariosalerta"
        Me.framehorariosalerta.Size = New System.Drawing.Size(408, 157)
        Me.framehorariosalerta.TabIndex = 56
        '
        'listahorarios
        '
        Me.listahorarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mnuhorariosmodificados, Me.mnuhorarios})
        Me.listahorarios.FullRowSelect = True
        Me.listahorarios.GridLines = True
        Me.listahorarios.HideSelection = False
        Me.listahorarios.Location = New System.Drawing.Point(5, 8)
        Me.listahorarios.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listahorarios.Name = "listahorarios"
        Me.listahorarios.Size = New System.Drawing.Size(174, 141)
        Me.listahorarios.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listahorarios.TabIndex = 51
        Me.listahorarios.UseCompatibleStateImageBehavior = False
        Me.listahorarios.View = System.Windows.Forms.View.Details
        '
        'mnuhorariosmodificados
        '
        Me.mnuhorariosmodificados.Text = "horamodificada"
        Me.mnuhorariosmodificados.Width = 0
        '
        'mnuhorarios
        '
        Me.mnuhorarios.Text = "Horários de Alertas"
        Me.mnuhorarios.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnuhorarios.Width = 144
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.cmdremovehorario)
        Me.framecomandos.Controls.Add(Me.cmdsaijanela)
        Me.framecomandos.Controls.Add(Me.cmdinserehorario)
        Me.framecomandos.Location = New System.Drawing.Point(196, 14)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(209, 122)
        Me.framecomandos.TabIndex = 56
        '
        'cmdremovehorario
        '
        Me.cmdremovehorario.Enabled = False
        Me.cmdremovehorario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdremovehorario.Image = CType(resources.GetObject("cmdremovehorario.Image"), System.Drawing.Image)
        Me.cmdremovehorario.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdremovehorario.Location = New System.Drawing.Point(7, 62)
        Me.cmdremovehorario.Name = "cmdremovehorario"
        Me.cmdremovehorario.Size = New System.Drawing.Size(187, 55)
        Me.cmdremovehorario.TabIndex = 54
        Me.cmdremovehorario.Text = "&Remover Horário"
        Me.cmdremovehorario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdremovehorario.UseVisualStyleBackColor = True
        '
        'cmdsaijanela
        '
        Me.cmdsaijanela.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsaijanela.ForeColor = System.Drawing.Color.Black
        Me.cmdsaijanela.Image = CType(resources.GetObject("cmdsaijanela.Image"), System.Drawing.Image)
        Me.cmdsaijanela.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsaijanela.Location = New System.Drawing.Point(7, 197)
        Me.cmdsaijanela.Name = "cmdsaijanela"
        Me.cmdsaijanela.Size = New System.Drawing.Size(270, 90)
        Me.cmdsaijanela.TabIndex = 53
        Me.cmdsaijanela.Text = "&Sair"
        Me.cmdsaijanela.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsaijanela.UseVisualStyleBackColor = True
        '
        'cmdinserehorario
        '
        Me.cmdinserehorario.ForeColor = System.Drawing.Color.Navy
        Me.cmdinserehorario.Image = CType(resources.GetObject("cmdinserehorario.Image"), System.Drawing.Image)
        Me.cmdinserehorario.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdinserehorario.Location = New System.Drawing.Point(7, 4)
        Me.cmdinserehorario.Name = "cmdinserehorario"
        Me.cmdinserehorario.Size = New System.Drawing.Size(187, 55)
        Me.cmdinserehorario.TabIndex = 52
        Me.cmdinserehorario.Text = "&Inserir Horário"
        Me.cmdinserehorario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdinserehorario.UseVisualStyleBackColor = True
        '
        'frameinserehorario
        '
        Me.frameinserehorario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameinserehorario.Controls.Add(Me.Label32)
        Me.frameinserehorario.Controls.Add(Me.cmdvoltanovohorario)
        Me.frameinserehorario.Controls.Add(Me.cmdinserenovohorario)
        Me.frameinserehorario.Controls.Add(Me.Label10)
        Me.frameinserehorario.Controls.Add(Me.txtnovoalerta)
        Me.frameinserehorario.Location = New System.Drawing.Point(0, 3)
        Me.frameinserehorario.Name = "frameinserehorario"
        Me.frameinserehorario.Size = New System.Drawing.Size(393, 136)
        Me.frameinserehorario.TabIndex = 55
        Me.frameinserehorario.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(25, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 24)
        Me.Label32.TabIndex = 56
        Me.Label32.Text = "Hora:"
        '
        'cmdvoltanovohorario
        '
        Me.cmdvoltanovohorario.ForeColor = System.Drawing.Color.Maroon
        Me.cmdvoltanovohorario.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdvoltanovohorario.Location = New System.Drawing.Point(272, 91)
        Me.cmdvoltanovohorario.Name = "cmdvoltanovohorario"
        Me.cmdvoltanovohorario.Size = New System.Drawing.Size(110, 29)
        Me.cmdvoltanovohorario.TabIndex = 55
        Me.cmdvoltanovohorario.Text = "&Cancelar"
        Me.cmdvoltanovohorario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltanovohorario.UseVisualStyleBackColor = True
        '
        'cmdinserenovohorario
        '
        Me.cmdinserenovohorario.ForeColor = System.Drawing.Color.Navy
        Me.cmdinserenovohorario.Image = CType(resources.GetObject("cmdinserenovohorario.Image"), System.Drawing.Image)
        Me.cmdinserenovohorario.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdinserenovohorario.Location = New System.Drawing.Point(29, 91)
        Me.cmdinserenovohorario.Name = "cmdinserenovohorario"
        Me.cmdinserenovohorario.Size = New System.Drawing.Size(234, 29)
        Me.cmdinserenovohorario.TabIndex = 54
        Me.cmdinserenovohorario.Text = "&Inserir Horário"
        Me.cmdinserenovohorario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdinserenovohorario.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(215, 20)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Incluir Novo Horário de Alerta"
        '
        'txtnovoalerta
        '
        Me.txtnovoalerta.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtnovoalerta.Font = New System.Drawing.Font("Carter One", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnovoalerta.Location = New System.Drawing.Point(123, 36)
        Me.txtnovoalerta.Mask = "00:00"
        Me.txtnovoalerta.Name = "txtnovoalerta"
        Me.txtnovoalerta.Size = New System.Drawing.Size(140, 49)
        Me.txtnovoalerta.TabIndex = 51
        Me.txtnovoalerta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtnovoalerta.ValidatingType = GetType(Date)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Chkopcaofinalizacoleta)
        Me.TabPage1.Controls.Add(Me.chkopcaobiometrica)
        Me.TabPage1.Controls.Add(Me.chkhabilitadispositivo)
        Me.TabPage1.Controls.Add(Me.chkopcaosom)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(414, 172)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Opções"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkopcaobiometrica
        '
        Me.chkopcaobiometrica.AutoSize = True
        Me.chkopcaobiometrica.ForeColor = System.Drawing.Color.Navy
        Me.chkopcaobiometrica.Location = New System.Drawing.Point(18, 22)
        Me.chkopcaobiometrica.Name = "chkopcaobiometrica"
        Me.chkopcaobiometrica.Size = New System.Drawing.Size(126, 17)
        Me.chkopcaobiometrica.TabIndex = 60
        Me.chkopcaobiometrica.Text = "Abrir Coleta de Ponto"
        Me.chkopcaobiometrica.UseVisualStyleBackColor = True
        '
        'chkhabilitadispositivo
        '
        Me.chkhabilitadispositivo.AutoSize = True
        Me.chkhabilitadispositivo.ForeColor = System.Drawing.Color.Green
        Me.chkhabilitadispositivo.Location = New System.Drawing.Point(18, 68)
        Me.chkhabilitadispositivo.Name = "chkhabilitadispositivo"
        Me.chkhabilitadispositivo.Size = New System.Drawing.Size(338, 17)
        Me.chkhabilitadispositivo.TabIndex = 56
        Me.chkhabilitadispositivo.Text = "Acionar Dispositivo Elétrico Via USB (Sirenes, Fechaduras, outros)"
        Me.chkhabilitadispositivo.UseVisualStyleBackColor = True
        '
        'chkopcaosom
        '
        Me.chkopcaosom.AutoSize = True
        Me.chkopcaosom.ForeColor = System.Drawing.Color.Navy
        Me.chkopcaosom.Location = New System.Drawing.Point(18, 45)
        Me.chkopcaosom.Name = "chkopcaosom"
        Me.chkopcaosom.Size = New System.Drawing.Size(220, 17)
        Me.chkopcaosom.TabIndex = 59
        Me.chkopcaosom.Text = "Executar Arquivo de Som (MP3 ou WAV)"
        Me.chkopcaosom.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.framecaminhopadrao)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(414, 172)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configurações"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'framecaminhopadrao
        '
        Me.framecaminhopadrao.Controls.Add(Me.cmdbuscasom)
        Me.framecaminhopadrao.Controls.Add(Me.Label9)
        Me.framecaminhopadrao.Controls.Add(Me.txtcaminhosom)
        Me.framecaminhopadrao.Location = New System.Drawing.Point(6, 16)
        Me.framecaminhopadrao.Name = "framecaminhopadrao"
        Me.framecaminhopadrao.Size = New System.Drawing.Size(394, 57)
        Me.framecaminhopadrao.TabIndex = 54
        '
        'cmdbuscasom
        '
        Me.cmdbuscasom.ForeColor = System.Drawing.Color.Navy
        Me.cmdbuscasom.Image = CType(resources.GetObject("cmdbuscasom.Image"), System.Drawing.Image)
        Me.cmdbuscasom.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscasom.Location = New System.Drawing.Point(278, 17)
        Me.cmdbuscasom.Name = "cmdbuscasom"
        Me.cmdbuscasom.Size = New System.Drawing.Size(99, 26)
        Me.cmdbuscasom.TabIndex = 63
        Me.cmdbuscasom.Text = "&Buscar"
        Me.cmdbuscasom.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Caminho do Arquivo para Reprodução de Som:"
        '
        'txtcaminhosom
        '
        Me.txtcaminhosom.Location = New System.Drawing.Point(10, 20)
        Me.txtcaminhosom.Name = "txtcaminhosom"
        Me.txtcaminhosom.Size = New System.Drawing.Size(251, 20)
        Me.txtcaminhosom.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.TXTtempodispositivo)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cmdacionadispositivo)
        Me.Panel3.Controls.Add(Me.comboporta)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.optsaida02)
        Me.Panel3.Controls.Add(Me.optsaida01)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Location = New System.Drawing.Point(6, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(402, 86)
        Me.Panel3.TabIndex = 58
        '
        'TXTtempodispositivo
        '
        Me.TXTtempodispositivo.Location = New System.Drawing.Point(154, 58)
        Me.TXTtempodispositivo.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.TXTtempodispositivo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TXTtempodispositivo.Name = "TXTtempodispositivo"
        Me.TXTtempodispositivo.Size = New System.Drawing.Size(61, 20)
        Me.TXTtempodispositivo.TabIndex = 64
        Me.TXTtempodispositivo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(385, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Configuração do Acionador de Dispositivos elétricos (Sirenes) USB ONE RELAY"
        '
        'cmdacionadispositivo
        '
        Me.cmdacionadispositivo.ForeColor = System.Drawing.Color.Green
        Me.cmdacionadispositivo.Location = New System.Drawing.Point(137, 25)
        Me.cmdacionadispositivo.Name = "cmdacionadispositivo"
        Me.cmdacionadispositivo.Size = New System.Drawing.Size(90, 26)
        Me.cmdacionadispositivo.TabIndex = 62
        Me.cmdacionadispositivo.Text = "&Testar"
        Me.cmdacionadispositivo.UseVisualStyleBackColor = True
        '
        'comboporta
        '
        Me.comboporta.FormattingEnabled = True
        Me.comboporta.Location = New System.Drawing.Point(48, 28)
        Me.comboporta.Name = "comboporta"
        Me.comboporta.Size = New System.Drawing.Size(83, 21)
        Me.comboporta.TabIndex = 61
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(7, 31)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 13)
        Me.Label44.TabIndex = 60
        Me.Label44.Text = "Porta:"
        '
        'optsaida02
        '
        Me.optsaida02.AutoSize = True
        Me.optsaida02.ForeColor = System.Drawing.Color.Green
        Me.optsaida02.Location = New System.Drawing.Point(325, 30)
        Me.optsaida02.Name = "optsaida02"
        Me.optsaida02.Size = New System.Drawing.Size(69, 17)
        Me.optsaida02.TabIndex = 59
        Me.optsaida02.Text = "Saída 02"
        Me.optsaida02.UseVisualStyleBackColor = True
        '
        'optsaida01
        '
        Me.optsaida01.AutoSize = True
        Me.optsaida01.Checked = True
        Me.optsaida01.ForeColor = System.Drawing.Color.Green
        Me.optsaida01.Location = New System.Drawing.Point(240, 30)
        Me.optsaida01.Name = "optsaida01"
        Me.optsaida01.Size = New System.Drawing.Size(69, 17)
        Me.optsaida01.TabIndex = 58
        Me.optsaida01.TabStop = True
        Me.optsaida01.Text = "Saída 01"
        Me.optsaida01.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Segoe Print", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(9, 57)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(139, 19)
        Me.Label43.TabIndex = 57
        Me.Label43.Text = "Tempo de acionamento:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Segoe Print", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(221, 58)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(60, 19)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "Segundos"
        '
        'chkhabilitar
        '
        Me.chkhabilitar.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhabilitar.ForeColor = System.Drawing.Color.Navy
        Me.chkhabilitar.Image = CType(resources.GetObject("chkhabilitar.Image"), System.Drawing.Image)
        Me.chkhabilitar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkhabilitar.Location = New System.Drawing.Point(211, 38)
        Me.chkhabilitar.Name = "chkhabilitar"
        Me.chkhabilitar.Size = New System.Drawing.Size(270, 63)
        Me.chkhabilitar.TabIndex = 58
        Me.chkhabilitar.Text = "CLIQUE PARA ATIVAR"
        Me.chkhabilitar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkhabilitar.UseVisualStyleBackColor = True
        '
        'temporizadordispositivo
        '
        Me.temporizadordispositivo.Interval = 1000
        '
        'Chkopcaofinalizacoleta
        '
        Me.Chkopcaofinalizacoleta.AutoSize = True
        Me.Chkopcaofinalizacoleta.ForeColor = System.Drawing.Color.Navy
        Me.Chkopcaofinalizacoleta.Location = New System.Drawing.Point(18, 91)
        Me.Chkopcaofinalizacoleta.Name = "Chkopcaofinalizacoleta"
        Me.Chkopcaofinalizacoleta.Size = New System.Drawing.Size(160, 17)
        Me.Chkopcaofinalizacoleta.TabIndex = 61
        Me.Chkopcaofinalizacoleta.Text = "FINALIZAR Coleta de Ponto"
        Me.Chkopcaofinalizacoleta.UseVisualStyleBackColor = True
        '
        'AlertadePonto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 398)
        Me.Controls.Add(Me.framecontrolador)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AlertadePonto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Controlador Alerta de Ponto"
        Me.framecontrolador.ResumeLayout(False)
        CType(Me.picdesabilitado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pichabilitado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameopcoesalerta.ResumeLayout(False)
        Me.frameopcoesalerta.PerformLayout()
        Me.TabAlerta.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.framehorariosalerta.ResumeLayout(False)
        Me.framecomandos.ResumeLayout(False)
        Me.frameinserehorario.ResumeLayout(False)
        Me.frameinserehorario.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.framecaminhopadrao.ResumeLayout(False)
        Me.framecaminhopadrao.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TXTtempodispositivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents framecontrolador As Panel
    Friend WithEvents frameopcoesalerta As Panel
    Friend WithEvents cmdsalvaconfiguracoesdispositivo As Button
    Friend WithEvents framecaminhopadrao As Panel
    Friend WithEvents cmdbuscasom As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents txtcaminhosom As TextBox
    Friend WithEvents chkopcaobiometrica As CheckBox
    Friend WithEvents chkopcaosom As CheckBox
    Friend WithEvents cmdvoltaframeopcoes As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents cmdacionadispositivo As Button
    Friend WithEvents comboporta As ComboBox
    Friend WithEvents Label44 As Label
    Friend WithEvents optsaida02 As RadioButton
    Friend WithEvents optsaida01 As RadioButton
    Friend WithEvents Label43 As Label
    Friend WithEvents chkhabilitadispositivo As CheckBox
    Friend WithEvents Label42 As Label
    Friend WithEvents picdesabilitado As PictureBox
    Friend WithEvents pichabilitado As PictureBox
    Friend WithEvents chkhabilitar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents frameinserehorario As Panel
    Friend WithEvents Label32 As Label
    Friend WithEvents cmdvoltanovohorario As Button
    Friend WithEvents cmdinserenovohorario As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents txtnovoalerta As MaskedTextBox
    Friend WithEvents framehorariosalerta As Panel
    Friend WithEvents framecomandos As Panel
    Friend WithEvents cmdremovehorario As Button
    Friend WithEvents cmdsaijanela As Button
    Friend WithEvents cmdinserehorario As Button
    Friend WithEvents listahorarios As ListView
    Friend WithEvents mnuhorariosmodificados As ColumnHeader
    Friend WithEvents mnuhorarios As ColumnHeader
    Friend WithEvents TabAlerta As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TXTtempodispositivo As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents temporizadordispositivo As Timer
    Friend WithEvents Chkopcaofinalizacoleta As CheckBox
End Class
