Partial Class FrmCadFuncionarios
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CarbonFind1 = New CarbonFind.CarbonFind()
        Me.MelnoRo1 = New MelnoRo.MelnoRo()
        Me.framedadosfuncionarios = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcpf = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPIS = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtnascimento = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtbarras = New System.Windows.Forms.TextBox()
        Me.Lblcargo01 = New System.Windows.Forms.Label()
        Me.txtcargo = New System.Windows.Forms.TextBox()
        Me.framecargahoraria = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.frameescolhecarga = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblcodigocarga = New System.Windows.Forms.Label()
        Me.lbldescricaocarga = New System.Windows.Forms.Label()
        Me.cmdselecionacargahoraria = New System.Windows.Forms.Button()
        Me.cmdabrircargahoraria = New System.Windows.Forms.Button()
        Me.cmdgeracargaindividual = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.CmdVolta = New System.Windows.Forms.Button()
        Me.frameendereco = New System.Windows.Forms.Panel()
        Me.tabdados = New System.Windows.Forms.TabControl()
        Me.paginaendereco01 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtcep = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comboestado = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtlogradouro = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtcomplemento = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtbairro = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtmunicipio = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtcodmunicipio = New System.Windows.Forms.TextBox()
        Me.tabrh = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txttelefone = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtcelular = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.OptSexoM = New System.Windows.Forms.RadioButton()
        Me.OptSexoF = New System.Windows.Forms.RadioButton()
        Me.OptSexoO = New System.Windows.Forms.RadioButton()
        Me.txtiniciohe04 = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Comboescolaridade = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.frameexperiencia = New System.Windows.Forms.Panel()
        Me.optexperiencia0 = New System.Windows.Forms.RadioButton()
        Me.optexperiencia1 = New System.Windows.Forms.RadioButton()
        Me.optexperiencia2 = New System.Windows.Forms.RadioButton()
        Me.optexperiencia3 = New System.Windows.Forms.RadioButton()
        Me.txtfimhe04 = New System.Windows.Forms.MaskedTextBox()
        Me.Cmdemitecarteirinha = New System.Windows.Forms.Button()
        Me.tabindicadores = New System.Windows.Forms.TabPage()
        Me.Frameindica = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtcodempresa = New System.Windows.Forms.TextBox()
        Me.cmdbuscar = New System.Windows.Forms.Button()
        Me.txtnomeempresa = New System.Windows.Forms.TextBox()
        Me.Lblsetor = New System.Windows.Forms.Label()
        Me.combosetor = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtrg = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtctps = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtcodexterno = New System.Windows.Forms.MaskedTextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtjornada = New System.Windows.Forms.MaskedTextBox()
        Me.chkdemitido = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtdatademitido = New System.Windows.Forms.MaskedTextBox()
        Me.chkafastado = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtdataafastado = New System.Windows.Forms.MaskedTextBox()
        Me.framemotivo = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtmotivo = New System.Windows.Forms.TextBox()
        Me.tabcorrespondencia = New System.Windows.Forms.TabPage()
        Me.framedadosfinanceiro = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtsalario = New System.Windows.Forms.TextBox()
        Me.linkinss = New System.Windows.Forms.LinkLabel()
        Me.opttiposalario0 = New System.Windows.Forms.RadioButton()
        Me.opttiposalario1 = New System.Windows.Forms.RadioButton()
        Me.opttiposalario2 = New System.Windows.Forms.RadioButton()
        Me.opttiposalario3 = New System.Windows.Forms.RadioButton()
        Me.opttiposalario4 = New System.Windows.Forms.RadioButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtpericulosidade = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtinsalubridade = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtfolga = New System.Windows.Forms.TextBox()
        Me.chkvale = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtbanco = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtcodbanco = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtagencia = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtconta = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtoperacao = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtPASEP = New System.Windows.Forms.TextBox()
        Me.tabhoraextra = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.framehe01 = New System.Windows.Forms.Panel()
        Me.chkhe01 = New System.Windows.Forms.CheckBox()
        Me.txtiniciohe01 = New System.Windows.Forms.MaskedTextBox()
        Me.txtfimhe01 = New System.Windows.Forms.MaskedTextBox()
        Me.txtpercentual01 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.framehe02 = New System.Windows.Forms.Panel()
        Me.chkhe02 = New System.Windows.Forms.CheckBox()
        Me.txtiniciohe02 = New System.Windows.Forms.MaskedTextBox()
        Me.txtfimhe02 = New System.Windows.Forms.MaskedTextBox()
        Me.txtpercentual02 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkhe03 = New System.Windows.Forms.CheckBox()
        Me.framehe03 = New System.Windows.Forms.Panel()
        Me.txtiniciohe03 = New System.Windows.Forms.MaskedTextBox()
        Me.txtfimhe03 = New System.Windows.Forms.MaskedTextBox()
        Me.txtpercentual03 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.chkhe04 = New System.Windows.Forms.CheckBox()
        Me.txtpercentual04 = New System.Windows.Forms.TextBox()
        Me.Tabfuncoes = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkenviaconfirmacao = New System.Windows.Forms.CheckBox()
        Me.frameemailconfirmacao = New System.Windows.Forms.Panel()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtconfirmaemail = New System.Windows.Forms.TextBox()
        Me.tabobs = New System.Windows.Forms.TabPage()
        Me.txtimpressaodigital = New System.Windows.Forms.TextBox()
        Me.Frameconjuge = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtconjuge = New System.Windows.Forms.TextBox()
        Me.Lblnacimento = New System.Windows.Forms.Label()
        Me.txtnascimento2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtfilhos = New System.Windows.Forms.TextBox()
        Me.lblnomefilho = New System.Windows.Forms.Label()
        Me.txtnomefilho = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtobs = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmdselecionaintervalo = New System.Windows.Forms.Button()
        Me.Cmdnaoutilizapreassinalado = New System.Windows.Forms.Button()
        Me.frameinterva = New System.Windows.Forms.Panel()
        Me.listviewintervalos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FramePreassinalado = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblcodigoassinalados = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lbldescricao = New System.Windows.Forms.Label()
        Me.lblhorainicio = New System.Windows.Forms.Label()
        Me.Lblhorariopre0 = New System.Windows.Forms.Label()
        Me.lblhorafim = New System.Windows.Forms.Label()
        Me.Lblhorariopre1 = New System.Windows.Forms.Label()
        Me.framelistainstevalos = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.listaintervalos = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdintervaloselecionado = New System.Windows.Forms.Button()
        Me.cmdvoltaassinalados = New System.Windows.Forms.Button()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Piccapturafoto = New System.Windows.Forms.Button()
        Me.Piccarregafoto = New System.Windows.Forms.Button()
        Me.Picexcluifoto = New System.Windows.Forms.Button()
        Me.optativo0 = New System.Windows.Forms.RadioButton()
        Me.optativo1 = New System.Windows.Forms.RadioButton()
        Me.CmdcontroledeCargaHoraria = New System.Windows.Forms.Button()
        Me.Frameimpressaodigital = New System.Windows.Forms.Panel()
        Me.cmdimpressaodigital = New System.Windows.Forms.Button()
        Me.piccapturada = New System.Windows.Forms.PictureBox()
        Me.picnaocapturada = New System.Windows.Forms.PictureBox()
        Me.picexcluiimpressao = New System.Windows.Forms.PictureBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.listSearchDB = New System.Windows.Forms.ListView()
        Me.columnUserID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnFpID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnSampleNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.frameproximidade = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmdcartaoproximidade = New System.Windows.Forms.Button()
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
        Me.Lblstatusfunc = New System.Windows.Forms.ToolStripLabel()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.proximidadesegundoplano = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.framedadosfuncionarios.SuspendLayout()
        Me.framecargahoraria.SuspendLayout()
        Me.frameescolhecarga.SuspendLayout()
        Me.frameendereco.SuspendLayout()
        Me.tabdados.SuspendLayout()
        Me.paginaendereco01.SuspendLayout()
        Me.tabrh.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.frameexperiencia.SuspendLayout()
        Me.tabindicadores.SuspendLayout()
        Me.Frameindica.SuspendLayout()
        Me.framemotivo.SuspendLayout()
        Me.tabcorrespondencia.SuspendLayout()
        Me.framedadosfinanceiro.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.tabhoraextra.SuspendLayout()
        Me.framehe01.SuspendLayout()
        Me.framehe02.SuspendLayout()
        Me.framehe03.SuspendLayout()
        Me.Tabfuncoes.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.frameemailconfirmacao.SuspendLayout()
        Me.tabobs.SuspendLayout()
        Me.Frameconjuge.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.frameinterva.SuspendLayout()
        Me.FramePreassinalado.SuspendLayout()
        Me.framelistainstevalos.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frameimpressaodigital.SuspendLayout()
        CType(Me.piccapturada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picnaocapturada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picexcluiimpressao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameproximidade.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.CarbonFind1)
        Me.Panel1.Controls.Add(Me.MelnoRo1)
        Me.Panel1.Controls.Add(Me.framedadosfuncionarios)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(858, 470)
        Me.Panel1.TabIndex = 0
        '
        'CarbonFind1
        '
        Me.CarbonFind1.Location = New System.Drawing.Point(12, 12)
        Me.CarbonFind1.Name = "CarbonFind1"
        Me.CarbonFind1.Size = New System.Drawing.Size(526, 265)
        Me.CarbonFind1.TabIndex = 0
        Me.CarbonFind1.Visible = False
        '
        'MelnoRo1
        '
        Me.MelnoRo1.Location = New System.Drawing.Point(12, 12)
        Me.MelnoRo1.Name = "MelnoRo1"
        Me.MelnoRo1.Size = New System.Drawing.Size(327, 214)
        Me.MelnoRo1.TabIndex = 1
        Me.MelnoRo1.Visible = False
        '
        'framedadosfuncionarios
        '
        Me.framedadosfuncionarios.Controls.Add(Me.Label1)
        Me.framedadosfuncionarios.Controls.Add(Me.lblcodigo)
        Me.framedadosfuncionarios.Controls.Add(Me.Label6)
        Me.framedadosfuncionarios.Controls.Add(Me.lbldatacadastro)
        Me.framedadosfuncionarios.Controls.Add(Me.Label3)
        Me.framedadosfuncionarios.Controls.Add(Me.txtnome)
        Me.framedadosfuncionarios.Controls.Add(Me.Label7)
        Me.framedadosfuncionarios.Controls.Add(Me.txtcpf)
        Me.framedadosfuncionarios.Controls.Add(Me.Label23)
        Me.framedadosfuncionarios.Controls.Add(Me.txtPIS)
        Me.framedadosfuncionarios.Controls.Add(Me.Label27)
        Me.framedadosfuncionarios.Controls.Add(Me.txtnascimento)
        Me.framedadosfuncionarios.Controls.Add(Me.Label2)
        Me.framedadosfuncionarios.Controls.Add(Me.txtbarras)
        Me.framedadosfuncionarios.Controls.Add(Me.Lblcargo01)
        Me.framedadosfuncionarios.Controls.Add(Me.txtcargo)
        Me.framedadosfuncionarios.Controls.Add(Me.framecargahoraria)
        Me.framedadosfuncionarios.Controls.Add(Me.frameendereco)
        Me.framedadosfuncionarios.Controls.Add(Me.framecomandos)
        Me.framedadosfuncionarios.Location = New System.Drawing.Point(3, 3)
        Me.framedadosfuncionarios.Name = "framedadosfuncionarios"
        Me.framedadosfuncionarios.Size = New System.Drawing.Size(852, 464)
        Me.framedadosfuncionarios.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'lblcodigo
        '
        Me.lblcodigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigo.ForeColor = System.Drawing.Color.Navy
        Me.lblcodigo.Location = New System.Drawing.Point(110, 8)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(120, 20)
        Me.lblcodigo.TabIndex = 1
        Me.lblcodigo.Text = "Novo Registro"
        Me.lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(250, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Data de Cadastro:"
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldatacadastro.Location = New System.Drawing.Point(355, 8)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(90, 20)
        Me.lbldatacadastro.TabIndex = 3
        Me.lbldatacadastro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nome:"
        '
        'txtnome
        '
        Me.txtnome.Location = New System.Drawing.Point(110, 36)
        Me.txtnome.MaxLength = 150
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(540, 20)
        Me.txtnome.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "CPF:"
        '
        'txtcpf
        '
        Me.txtcpf.Location = New System.Drawing.Point(110, 62)
        Me.txtcpf.Mask = "000,000,000-00"
        Me.txtcpf.Name = "txtcpf"
        Me.txtcpf.Size = New System.Drawing.Size(120, 20)
        Me.txtcpf.TabIndex = 7
        Me.txtcpf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(250, 65)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "PIS/NIS:"
        '
        'txtPIS
        '
        Me.txtPIS.Location = New System.Drawing.Point(310, 62)
        Me.txtPIS.MaxLength = 14
        Me.txtPIS.Name = "txtPIS"
        Me.txtPIS.Size = New System.Drawing.Size(120, 20)
        Me.txtPIS.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(445, 65)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Data de Nascimento:"
        '
        'txtnascimento
        '
        Me.txtnascimento.Location = New System.Drawing.Point(560, 62)
        Me.txtnascimento.Mask = "00/00/0000"
        Me.txtnascimento.Name = "txtnascimento"
        Me.txtnascimento.Size = New System.Drawing.Size(90, 20)
        Me.txtnascimento.TabIndex = 11
        Me.txtnascimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Cód. Barras/Crachá:"
        '
        'txtbarras
        '
        Me.txtbarras.Location = New System.Drawing.Point(110, 88)
        Me.txtbarras.MaxLength = 30
        Me.txtbarras.Name = "txtbarras"
        Me.txtbarras.Size = New System.Drawing.Size(120, 20)
        Me.txtbarras.TabIndex = 13
        '
        'Lblcargo01
        '
        Me.Lblcargo01.AutoSize = True
        Me.Lblcargo01.Location = New System.Drawing.Point(250, 91)
        Me.Lblcargo01.Name = "Lblcargo01"
        Me.Lblcargo01.Size = New System.Drawing.Size(40, 13)
        Me.Lblcargo01.TabIndex = 14
        Me.Lblcargo01.Text = "Cargo:"
        '
        'txtcargo
        '
        Me.txtcargo.Location = New System.Drawing.Point(310, 88)
        Me.txtcargo.MaxLength = 100
        Me.txtcargo.Name = "txtcargo"
        Me.txtcargo.Size = New System.Drawing.Size(340, 20)
        Me.txtcargo.TabIndex = 15
        '
        'framecargahoraria
        '
        Me.framecargahoraria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framecargahoraria.Controls.Add(Me.Label33)
        Me.framecargahoraria.Controls.Add(Me.frameescolhecarga)
        Me.framecargahoraria.Controls.Add(Me.CmdVolta)
        Me.framecargahoraria.Location = New System.Drawing.Point(3, 116)
        Me.framecargahoraria.Name = "framecargahoraria"
        Me.framecargahoraria.Size = New System.Drawing.Size(655, 346)
        Me.framecargahoraria.TabIndex = 16
        Me.framecargahoraria.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(390, 20)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Escala Mensal (Carga Horária) do Funcionário"
        '
        'frameescolhecarga
        '
        Me.frameescolhecarga.Controls.Add(Me.Label36)
        Me.frameescolhecarga.Controls.Add(Me.lblcodigocarga)
        Me.frameescolhecarga.Controls.Add(Me.lbldescricaocarga)
        Me.frameescolhecarga.Controls.Add(Me.cmdselecionacargahoraria)
        Me.frameescolhecarga.Controls.Add(Me.cmdabrircargahoraria)
        Me.frameescolhecarga.Controls.Add(Me.cmdgeracargaindividual)
        Me.frameescolhecarga.Controls.Add(Me.Label62)
        Me.frameescolhecarga.Location = New System.Drawing.Point(5, 40)
        Me.frameescolhecarga.Name = "frameescolhecarga"
        Me.frameescolhecarga.Size = New System.Drawing.Size(643, 140)
        Me.frameescolhecarga.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(88, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Escala Mensal:"
        '
        'lblcodigocarga
        '
        Me.lblcodigocarga.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigocarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigocarga.Location = New System.Drawing.Point(90, 5)
        Me.lblcodigocarga.Name = "lblcodigocarga"
        Me.lblcodigocarga.Size = New System.Drawing.Size(60, 21)
        Me.lblcodigocarga.TabIndex = 1
        Me.lblcodigocarga.Text = "0"
        Me.lblcodigocarga.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldescricaocarga
        '
        Me.lbldescricaocarga.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldescricaocarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescricaocarga.Location = New System.Drawing.Point(155, 5)
        Me.lbldescricaocarga.Name = "lbldescricaocarga"
        Me.lbldescricaocarga.Size = New System.Drawing.Size(483, 21)
        Me.lbldescricaocarga.TabIndex = 2
        Me.lbldescricaocarga.Text = "ESCALA MENSAL NÃO SELECIONADA"
        Me.lbldescricaocarga.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdselecionacargahoraria
        '
        Me.cmdselecionacargahoraria.Location = New System.Drawing.Point(3, 40)
        Me.cmdselecionacargahoraria.Name = "cmdselecionacargahoraria"
        Me.cmdselecionacargahoraria.Size = New System.Drawing.Size(205, 35)
        Me.cmdselecionacargahoraria.TabIndex = 3
        Me.cmdselecionacargahoraria.Text = "&Selecionar Escala Cadastrada"
        Me.cmdselecionacargahoraria.UseVisualStyleBackColor = True
        '
        'cmdabrircargahoraria
        '
        Me.cmdabrircargahoraria.Location = New System.Drawing.Point(215, 40)
        Me.cmdabrircargahoraria.Name = "cmdabrircargahoraria"
        Me.cmdabrircargahoraria.Size = New System.Drawing.Size(205, 35)
        Me.cmdabrircargahoraria.TabIndex = 4
        Me.cmdabrircargahoraria.Text = "&Abrir Escala do Funcionário"
        Me.cmdabrircargahoraria.UseVisualStyleBackColor = True
        '
        'cmdgeracargaindividual
        '
        Me.cmdgeracargaindividual.Location = New System.Drawing.Point(427, 40)
        Me.cmdgeracargaindividual.Name = "cmdgeracargaindividual"
        Me.cmdgeracargaindividual.Size = New System.Drawing.Size(211, 35)
        Me.cmdgeracargaindividual.TabIndex = 5
        Me.cmdgeracargaindividual.Text = "&Gerar Escala Individual"
        Me.cmdgeracargaindividual.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label62.Location = New System.Drawing.Point(3, 85)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(635, 45)
        Me.Label62.TabIndex = 6
        Me.Label62.Text = "Selecione uma escala mensal já cadastrada, abra a escala do funcionário para ajustá-la ou gere uma escala individual com o nome do funcionário. O registro do funcionário é salvo com a escala escolhida."
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'CmdVolta
        '
        Me.CmdVolta.Location = New System.Drawing.Point(10, 190)
        Me.CmdVolta.Name = "CmdVolta"
        Me.CmdVolta.Size = New System.Drawing.Size(150, 35)
        Me.CmdVolta.TabIndex = 2
        Me.CmdVolta.Text = "&Voltar aos Dados"
        Me.CmdVolta.UseVisualStyleBackColor = True
        '
        'frameendereco
        '
        Me.frameendereco.Controls.Add(Me.tabdados)
        Me.frameendereco.Location = New System.Drawing.Point(3, 116)
        Me.frameendereco.Name = "frameendereco"
        Me.frameendereco.Size = New System.Drawing.Size(655, 346)
        Me.frameendereco.TabIndex = 17
        '
        'tabdados
        '
        Me.tabdados.Controls.Add(Me.paginaendereco01)
        Me.tabdados.Controls.Add(Me.tabrh)
        Me.tabdados.Controls.Add(Me.tabindicadores)
        Me.tabdados.Controls.Add(Me.tabcorrespondencia)
        Me.tabdados.Controls.Add(Me.tabhoraextra)
        Me.tabdados.Controls.Add(Me.Tabfuncoes)
        Me.tabdados.Controls.Add(Me.tabobs)
        Me.tabdados.Controls.Add(Me.TabPage1)
        Me.tabdados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabdados.Location = New System.Drawing.Point(0, 0)
        Me.tabdados.Name = "tabdados"
        Me.tabdados.SelectedIndex = 0
        Me.tabdados.Size = New System.Drawing.Size(655, 346)
        Me.tabdados.TabIndex = 0
        '
        'paginaendereco01
        '
        Me.paginaendereco01.Controls.Add(Me.Label13)
        Me.paginaendereco01.Controls.Add(Me.txtcep)
        Me.paginaendereco01.Controls.Add(Me.Label14)
        Me.paginaendereco01.Controls.Add(Me.comboestado)
        Me.paginaendereco01.Controls.Add(Me.Label15)
        Me.paginaendereco01.Controls.Add(Me.txtlogradouro)
        Me.paginaendereco01.Controls.Add(Me.Label16)
        Me.paginaendereco01.Controls.Add(Me.txtnumero)
        Me.paginaendereco01.Controls.Add(Me.Label17)
        Me.paginaendereco01.Controls.Add(Me.txtcomplemento)
        Me.paginaendereco01.Controls.Add(Me.Label18)
        Me.paginaendereco01.Controls.Add(Me.txtbairro)
        Me.paginaendereco01.Controls.Add(Me.Label19)
        Me.paginaendereco01.Controls.Add(Me.txtmunicipio)
        Me.paginaendereco01.Controls.Add(Me.Label21)
        Me.paginaendereco01.Controls.Add(Me.txtcodmunicipio)
        Me.paginaendereco01.Location = New System.Drawing.Point(4, 22)
        Me.paginaendereco01.Name = "paginaendereco01"
        Me.paginaendereco01.Padding = New System.Windows.Forms.Padding(3)
        Me.paginaendereco01.Size = New System.Drawing.Size(647, 320)
        Me.paginaendereco01.TabIndex = 0
        Me.paginaendereco01.Text = "Endereço"
        Me.paginaendereco01.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "CEP:"
        '
        'txtcep
        '
        Me.txtcep.Location = New System.Drawing.Point(110, 9)
        Me.txtcep.Mask = "00,000-000"
        Me.txtcep.Name = "txtcep"
        Me.txtcep.Size = New System.Drawing.Size(110, 20)
        Me.txtcep.TabIndex = 1
        Me.txtcep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(240, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Estado:"
        '
        'comboestado
        '
        Me.comboestado.FormattingEnabled = True
        Me.comboestado.Items.AddRange(New Object() {"AC - Acre", "AL - Alagoas", "AM - Amazonas", "AP - Amapá", "BA - Bahia", "CE - Ceará", "DF - Distrito Federal", "ES - Espírito Santo", "GO - Goiás", "MA - Maranhão", "MG - Minas Gerais", "MS - Mato Grosso do Sul", "MT - Mato Grosso", "PA - Pará", "PB - Paraíba", "PE - Pernambuco", "PI - Piauí", "PR - Paraná", "RJ - Rio de Janeiro", "RN - Rio Grande do Norte", "RO - Rondônia", "RR - Roraima", "RS - Rio Grande do Sul", "SC - Santa Catarina", "SE - Sergipe", "SP - São Paulo", "TO - Tocantins"})
        Me.comboestado.Location = New System.Drawing.Point(290, 9)
        Me.comboestado.MaxLength = 50
        Me.comboestado.Name = "comboestado"
        Me.comboestado.Size = New System.Drawing.Size(220, 21)
        Me.comboestado.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Logradouro:"
        '
        'txtlogradouro
        '
        Me.txtlogradouro.Location = New System.Drawing.Point(110, 37)
        Me.txtlogradouro.MaxLength = 200
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(340, 20)
        Me.txtlogradouro.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(460, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Número:"
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(510, 37)
        Me.txtnumero.MaxLength = 15
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(80, 20)
        Me.txtnumero.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Complemento:"
        '
        'txtcomplemento
        '
        Me.txtcomplemento.Location = New System.Drawing.Point(110, 64)
        Me.txtcomplemento.MaxLength = 60
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(180, 20)
        Me.txtcomplemento.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(300, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Bairro:"
        '
        'txtbairro
        '
        Me.txtbairro.Location = New System.Drawing.Point(350, 64)
        Me.txtbairro.MaxLength = 150
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(240, 20)
        Me.txtbairro.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 94)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Município:"
        '
        'txtmunicipio
        '
        Me.txtmunicipio.Location = New System.Drawing.Point(110, 91)
        Me.txtmunicipio.MaxLength = 150
        Me.txtmunicipio.Name = "txtmunicipio"
        Me.txtmunicipio.Size = New System.Drawing.Size(240, 20)
        Me.txtmunicipio.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(360, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(148, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Código Município (IBGE):"
        '
        'txtcodmunicipio
        '
        Me.txtcodmunicipio.Location = New System.Drawing.Point(510, 91)
        Me.txtcodmunicipio.MaxLength = 7
        Me.txtcodmunicipio.Name = "txtcodmunicipio"
        Me.txtcodmunicipio.Size = New System.Drawing.Size(80, 20)
        Me.txtcodmunicipio.TabIndex = 15
        '
        'tabrh
        '
        Me.tabrh.Controls.Add(Me.Panel4)
        Me.tabrh.Controls.Add(Me.Label53)
        Me.tabrh.Controls.Add(Me.Panel6)
        Me.tabrh.Controls.Add(Me.txtiniciohe04)
        Me.tabrh.Controls.Add(Me.Label5)
        Me.tabrh.Controls.Add(Me.Comboescolaridade)
        Me.tabrh.Controls.Add(Me.Label8)
        Me.tabrh.Controls.Add(Me.frameexperiencia)
        Me.tabrh.Controls.Add(Me.txtfimhe04)
        Me.tabrh.Controls.Add(Me.Cmdemitecarteirinha)
        Me.tabrh.Location = New System.Drawing.Point(4, 22)
        Me.tabrh.Name = "tabrh"
        Me.tabrh.Padding = New System.Windows.Forms.Padding(3)
        Me.tabrh.Size = New System.Drawing.Size(647, 320)
        Me.tabrh.TabIndex = 1
        Me.tabrh.Text = "Dados Pessoais"
        Me.tabrh.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.txttelefone)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.Controls.Add(Me.txtcelular)
        Me.Panel4.Controls.Add(Me.Label46)
        Me.Panel4.Controls.Add(Me.txtemail)
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(640, 60)
        Me.Panel4.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Telefone:"
        '
        'txttelefone
        '
        Me.txttelefone.Location = New System.Drawing.Point(130, 6)
        Me.txttelefone.MaxLength = 20
        Me.txttelefone.Name = "txttelefone"
        Me.txttelefone.Size = New System.Drawing.Size(150, 20)
        Me.txttelefone.TabIndex = 1
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(300, 9)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(52, 13)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "Celular:"
        '
        'txtcelular
        '
        Me.txtcelular.Location = New System.Drawing.Point(350, 6)
        Me.txtcelular.MaxLength = 20
        Me.txtcelular.Name = "txtcelular"
        Me.txtcelular.Size = New System.Drawing.Size(150, 20)
        Me.txtcelular.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(5, 35)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(46, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "E-mail:"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(130, 32)
        Me.txtemail.MaxLength = 150
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(370, 20)
        Me.txtemail.TabIndex = 5
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 78)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(34, 13)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "Sexo:"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.OptSexoM)
        Me.Panel6.Controls.Add(Me.OptSexoF)
        Me.Panel6.Controls.Add(Me.OptSexoO)
        Me.Panel6.Location = New System.Drawing.Point(130, 72)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(290, 26)
        Me.Panel6.TabIndex = 2
        '
        'OptSexoM
        '
        Me.OptSexoM.AutoSize = True
        Me.OptSexoM.Checked = True
        Me.OptSexoM.Location = New System.Drawing.Point(3, 4)
        Me.OptSexoM.Name = "OptSexoM"
        Me.OptSexoM.Size = New System.Drawing.Size(76, 17)
        Me.OptSexoM.TabIndex = 0
        Me.OptSexoM.Text = "Masculino"
        Me.OptSexoM.UseVisualStyleBackColor = True
        '
        'OptSexoF
        '
        Me.OptSexoF.AutoSize = True
        Me.OptSexoF.Location = New System.Drawing.Point(100, 4)
        Me.OptSexoF.Name = "OptSexoF"
        Me.OptSexoF.Size = New System.Drawing.Size(70, 17)
        Me.OptSexoF.TabIndex = 1
        Me.OptSexoF.Text = "Feminino"
        Me.OptSexoF.UseVisualStyleBackColor = True
        '
        'OptSexoO
        '
        Me.OptSexoO.AutoSize = True
        Me.OptSexoO.Location = New System.Drawing.Point(200, 4)
        Me.OptSexoO.Name = "OptSexoO"
        Me.OptSexoO.Size = New System.Drawing.Size(52, 17)
        Me.OptSexoO.TabIndex = 2
        Me.OptSexoO.Text = "Outro"
        Me.OptSexoO.UseVisualStyleBackColor = True
        '
        'txtiniciohe04
        '
        Me.txtiniciohe04.Location = New System.Drawing.Point(430, 75)
        Me.txtiniciohe04.Name = "txtiniciohe04"
        Me.txtiniciohe04.Size = New System.Drawing.Size(30, 20)
        Me.txtiniciohe04.TabIndex = 3
        Me.txtiniciohe04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Escolaridade:"
        '
        'Comboescolaridade
        '
        Me.Comboescolaridade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboescolaridade.FormattingEnabled = True
        Me.Comboescolaridade.Items.AddRange(New Object() {"Analfabeto", "Até o 5º ano incompleto do Ensino Fundamental", "5º ano completo do Ensino Fundamental", "Do 6º ao 9º ano incompleto do Ensino Fundamental", "Ensino Fundamental completo", "Ensino Médio incompleto", "Ensino Médio completo", "Educação Superior incompleta", "Educação Superior completa", "Pós-Graduação completa", "Mestrado completo", "Doutorado completo"})
        Me.Comboescolaridade.Location = New System.Drawing.Point(133, 107)
        Me.Comboescolaridade.Name = "Comboescolaridade"
        Me.Comboescolaridade.Size = New System.Drawing.Size(330, 21)
        Me.Comboescolaridade.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 142)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Contrato de Experiência:"
        '
        'frameexperiencia
        '
        Me.frameexperiencia.Controls.Add(Me.optexperiencia0)
        Me.frameexperiencia.Controls.Add(Me.optexperiencia1)
        Me.frameexperiencia.Controls.Add(Me.optexperiencia2)
        Me.frameexperiencia.Controls.Add(Me.optexperiencia3)
        Me.frameexperiencia.Location = New System.Drawing.Point(130, 136)
        Me.frameexperiencia.Name = "frameexperiencia"
        Me.frameexperiencia.Size = New System.Drawing.Size(290, 26)
        Me.frameexperiencia.TabIndex = 7
        '
        'optexperiencia0
        '
        Me.optexperiencia0.AutoSize = True
        Me.optexperiencia0.Checked = True
        Me.optexperiencia0.Location = New System.Drawing.Point(3, 4)
        Me.optexperiencia0.Name = "optexperiencia0"
        Me.optexperiencia0.Size = New System.Drawing.Size(40, 17)
        Me.optexperiencia0.TabIndex = 0
        Me.optexperiencia0.Text = "Não"
        Me.optexperiencia0.UseVisualStyleBackColor = True
        '
        'optexperiencia1
        '
        Me.optexperiencia1.AutoSize = True
        Me.optexperiencia1.Location = New System.Drawing.Point(70, 4)
        Me.optexperiencia1.Name = "optexperiencia1"
        Me.optexperiencia1.Size = New System.Drawing.Size(64, 17)
        Me.optexperiencia1.TabIndex = 1
        Me.optexperiencia1.Text = "30 dias"
        Me.optexperiencia1.UseVisualStyleBackColor = True
        '
        'optexperiencia2
        '
        Me.optexperiencia2.AutoSize = True
        Me.optexperiencia2.Location = New System.Drawing.Point(145, 4)
        Me.optexperiencia2.Name = "optexperiencia2"
        Me.optexperiencia2.Size = New System.Drawing.Size(64, 17)
        Me.optexperiencia2.TabIndex = 2
        Me.optexperiencia2.Text = "45 dias"
        Me.optexperiencia2.UseVisualStyleBackColor = True
        '
        'optexperiencia3
        '
        Me.optexperiencia3.AutoSize = True
        Me.optexperiencia3.Location = New System.Drawing.Point(220, 4)
        Me.optexperiencia3.Name = "optexperiencia3"
        Me.optexperiencia3.Size = New System.Drawing.Size(64, 17)
        Me.optexperiencia3.TabIndex = 3
        Me.optexperiencia3.Text = "90 dias"
        Me.optexperiencia3.UseVisualStyleBackColor = True
        '
        'txtfimhe04
        '
        Me.txtfimhe04.Location = New System.Drawing.Point(430, 139)
        Me.txtfimhe04.Name = "txtfimhe04"
        Me.txtfimhe04.Size = New System.Drawing.Size(30, 20)
        Me.txtfimhe04.TabIndex = 8
        Me.txtfimhe04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cmdemitecarteirinha
        '
        Me.Cmdemitecarteirinha.Location = New System.Drawing.Point(8, 180)
        Me.Cmdemitecarteirinha.Name = "Cmdemitecarteirinha"
        Me.Cmdemitecarteirinha.Size = New System.Drawing.Size(170, 30)
        Me.Cmdemitecarteirinha.TabIndex = 9
        Me.Cmdemitecarteirinha.Text = "Emitir &Carteirinha"
        Me.Cmdemitecarteirinha.UseVisualStyleBackColor = True
        '
        'tabindicadores
        '
        Me.tabindicadores.Controls.Add(Me.Frameindica)
        Me.tabindicadores.Controls.Add(Me.Lblsetor)
        Me.tabindicadores.Controls.Add(Me.combosetor)
        Me.tabindicadores.Controls.Add(Me.Label4)
        Me.tabindicadores.Controls.Add(Me.txtrg)
        Me.tabindicadores.Controls.Add(Me.Label11)
        Me.tabindicadores.Controls.Add(Me.txtctps)
        Me.tabindicadores.Controls.Add(Me.Label20)
        Me.tabindicadores.Controls.Add(Me.txtcodexterno)
        Me.tabindicadores.Controls.Add(Me.Label58)
        Me.tabindicadores.Controls.Add(Me.txtjornada)
        Me.tabindicadores.Controls.Add(Me.chkdemitido)
        Me.tabindicadores.Controls.Add(Me.Label28)
        Me.tabindicadores.Controls.Add(Me.txtdatademitido)
        Me.tabindicadores.Controls.Add(Me.chkafastado)
        Me.tabindicadores.Controls.Add(Me.Label32)
        Me.tabindicadores.Controls.Add(Me.txtdataafastado)
        Me.tabindicadores.Controls.Add(Me.framemotivo)
        Me.tabindicadores.Location = New System.Drawing.Point(4, 22)
        Me.tabindicadores.Name = "tabindicadores"
        Me.tabindicadores.Padding = New System.Windows.Forms.Padding(3)
        Me.tabindicadores.Size = New System.Drawing.Size(647, 320)
        Me.tabindicadores.TabIndex = 2
        Me.tabindicadores.Text = "Dados Funcionais"
        Me.tabindicadores.UseVisualStyleBackColor = True
        '
        'Frameindica
        '
        Me.Frameindica.Controls.Add(Me.Label52)
        Me.Frameindica.Controls.Add(Me.txtcodempresa)
        Me.Frameindica.Controls.Add(Me.cmdbuscar)
        Me.Frameindica.Controls.Add(Me.txtnomeempresa)
        Me.Frameindica.Location = New System.Drawing.Point(3, 3)
        Me.Frameindica.Name = "Frameindica"
        Me.Frameindica.Size = New System.Drawing.Size(640, 32)
        Me.Frameindica.TabIndex = 0
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(5, 9)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(52, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Empresa:"
        '
        'txtcodempresa
        '
        Me.txtcodempresa.Location = New System.Drawing.Point(127, 6)
        Me.txtcodempresa.MaxLength = 10
        Me.txtcodempresa.Name = "txtcodempresa"
        Me.txtcodempresa.Size = New System.Drawing.Size(60, 20)
        Me.txtcodempresa.TabIndex = 1
        Me.txtcodempresa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdbuscar
        '
        Me.cmdbuscar.Location = New System.Drawing.Point(192, 4)
        Me.cmdbuscar.Name = "cmdbuscar"
        Me.cmdbuscar.Size = New System.Drawing.Size(70, 24)
        Me.cmdbuscar.TabIndex = 2
        Me.cmdbuscar.Text = "&Buscar"
        Me.cmdbuscar.UseVisualStyleBackColor = True
        '
        'txtnomeempresa
        '
        Me.txtnomeempresa.Location = New System.Drawing.Point(267, 6)
        Me.txtnomeempresa.MaxLength = 150
        Me.txtnomeempresa.Name = "txtnomeempresa"
        Me.txtnomeempresa.Size = New System.Drawing.Size(365, 20)
        Me.txtnomeempresa.TabIndex = 3
        Me.txtnomeempresa.TabStop = False
        Me.txtnomeempresa.Text = "SELECIONE A EMPRESA"
        '
        'Lblsetor
        '
        Me.Lblsetor.AutoSize = True
        Me.Lblsetor.Location = New System.Drawing.Point(8, 48)
        Me.Lblsetor.Name = "Lblsetor"
        Me.Lblsetor.Size = New System.Drawing.Size(40, 13)
        Me.Lblsetor.TabIndex = 1
        Me.Lblsetor.Text = "Setor:"
        '
        'combosetor
        '
        Me.combosetor.FormattingEnabled = True
        Me.combosetor.Location = New System.Drawing.Point(130, 45)
        Me.combosetor.MaxLength = 50
        Me.combosetor.Name = "combosetor"
        Me.combosetor.Size = New System.Drawing.Size(330, 21)
        Me.combosetor.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "RG:"
        '
        'txtrg
        '
        Me.txtrg.Location = New System.Drawing.Point(130, 73)
        Me.txtrg.MaxLength = 20
        Me.txtrg.Name = "txtrg"
        Me.txtrg.Size = New System.Drawing.Size(150, 20)
        Me.txtrg.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(300, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "CTPS:"
        '
        'txtctps
        '
        Me.txtctps.Location = New System.Drawing.Point(345, 73)
        Me.txtctps.MaxLength = 30
        Me.txtctps.Name = "txtctps"
        Me.txtctps.Size = New System.Drawing.Size(150, 20)
        Me.txtctps.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Data de Admissão:"
        '
        'txtcodexterno
        '
        Me.txtcodexterno.Location = New System.Drawing.Point(130, 101)
        Me.txtcodexterno.Mask = "00/00/0000"
        Me.txtcodexterno.Name = "txtcodexterno"
        Me.txtcodexterno.Size = New System.Drawing.Size(90, 20)
        Me.txtcodexterno.TabIndex = 8
        Me.txtcodexterno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(300, 104)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(100, 13)
        Me.Label58.TabIndex = 9
        Me.Label58.Text = "Jornada (horas):"
        '
        'txtjornada
        '
        Me.txtjornada.Location = New System.Drawing.Point(395, 101)
        Me.txtjornada.Mask = "00:00"
        Me.txtjornada.Name = "txtjornada"
        Me.txtjornada.Size = New System.Drawing.Size(60, 20)
        Me.txtjornada.TabIndex = 10
        Me.txtjornada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkdemitido
        '
        Me.chkdemitido.AutoSize = True
        Me.chkdemitido.Location = New System.Drawing.Point(8, 132)
        Me.chkdemitido.Name = "chkdemitido"
        Me.chkdemitido.Size = New System.Drawing.Size(70, 17)
        Me.chkdemitido.TabIndex = 11
        Me.chkdemitido.Text = "Demitido"
        Me.chkdemitido.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(130, 133)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(106, 13)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "Data de Demissão:"
        '
        'txtdatademitido
        '
        Me.txtdatademitido.Location = New System.Drawing.Point(245, 130)
        Me.txtdatademitido.Mask = "00/00/0000"
        Me.txtdatademitido.Name = "txtdatademitido"
        Me.txtdatademitido.Size = New System.Drawing.Size(90, 20)
        Me.txtdatademitido.TabIndex = 13
        Me.txtdatademitido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkafastado
        '
        Me.chkafastado.AutoSize = True
        Me.chkafastado.Location = New System.Drawing.Point(8, 160)
        Me.chkafastado.Name = "chkafastado"
        Me.chkafastado.Size = New System.Drawing.Size(70, 17)
        Me.chkafastado.TabIndex = 14
        Me.chkafastado.Text = "Afastado"
        Me.chkafastado.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(130, 161)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "Data de Afastamento:"
        '
        'txtdataafastado
        '
        Me.txtdataafastado.Location = New System.Drawing.Point(245, 158)
        Me.txtdataafastado.Mask = "00/00/0000"
        Me.txtdataafastado.Name = "txtdataafastado"
        Me.txtdataafastado.Size = New System.Drawing.Size(90, 20)
        Me.txtdataafastado.TabIndex = 16
        Me.txtdataafastado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'framemotivo
        '
        Me.framemotivo.Controls.Add(Me.Label31)
        Me.framemotivo.Controls.Add(Me.txtmotivo)
        Me.framemotivo.Location = New System.Drawing.Point(3, 185)
        Me.framemotivo.Name = "framemotivo"
        Me.framemotivo.Size = New System.Drawing.Size(640, 32)
        Me.framemotivo.TabIndex = 17
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 9)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(136, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Motivo do Afastamento:"
        '
        'txtmotivo
        '
        Me.txtmotivo.Location = New System.Drawing.Point(127, 6)
        Me.txtmotivo.MaxLength = 200
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.Size = New System.Drawing.Size(505, 20)
        Me.txtmotivo.TabIndex = 1
        '
        'tabcorrespondencia
        '
        Me.tabcorrespondencia.Controls.Add(Me.framedadosfinanceiro)
        Me.tabcorrespondencia.Controls.Add(Me.Panel7)
        Me.tabcorrespondencia.Controls.Add(Me.Label24)
        Me.tabcorrespondencia.Controls.Add(Me.Label22)
        Me.tabcorrespondencia.Controls.Add(Me.txtbanco)
        Me.tabcorrespondencia.Controls.Add(Me.Label63)
        Me.tabcorrespondencia.Controls.Add(Me.txtcodbanco)
        Me.tabcorrespondencia.Controls.Add(Me.Label12)
        Me.tabcorrespondencia.Controls.Add(Me.txtagencia)
        Me.tabcorrespondencia.Controls.Add(Me.Label9)
        Me.tabcorrespondencia.Controls.Add(Me.txtconta)
        Me.tabcorrespondencia.Controls.Add(Me.Label39)
        Me.tabcorrespondencia.Controls.Add(Me.txtoperacao)
        Me.tabcorrespondencia.Controls.Add(Me.Label47)
        Me.tabcorrespondencia.Controls.Add(Me.txtPASEP)
        Me.tabcorrespondencia.Location = New System.Drawing.Point(4, 22)
        Me.tabcorrespondencia.Name = "tabcorrespondencia"
        Me.tabcorrespondencia.Padding = New System.Windows.Forms.Padding(3)
        Me.tabcorrespondencia.Size = New System.Drawing.Size(647, 320)
        Me.tabcorrespondencia.TabIndex = 3
        Me.tabcorrespondencia.Text = "Financeiro"
        Me.tabcorrespondencia.UseVisualStyleBackColor = True
        '
        'framedadosfinanceiro
        '
        Me.framedadosfinanceiro.Controls.Add(Me.Label61)
        Me.framedadosfinanceiro.Controls.Add(Me.txtsalario)
        Me.framedadosfinanceiro.Controls.Add(Me.linkinss)
        Me.framedadosfinanceiro.Controls.Add(Me.opttiposalario0)
        Me.framedadosfinanceiro.Controls.Add(Me.opttiposalario1)
        Me.framedadosfinanceiro.Controls.Add(Me.opttiposalario2)
        Me.framedadosfinanceiro.Controls.Add(Me.opttiposalario3)
        Me.framedadosfinanceiro.Controls.Add(Me.opttiposalario4)
        Me.framedadosfinanceiro.Location = New System.Drawing.Point(3, 3)
        Me.framedadosfinanceiro.Name = "framedadosfinanceiro"
        Me.framedadosfinanceiro.Size = New System.Drawing.Size(640, 60)
        Me.framedadosfinanceiro.TabIndex = 0
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(5, 9)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(82, 13)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Salário (R$):"
        '
        'txtsalario
        '
        Me.txtsalario.Location = New System.Drawing.Point(127, 6)
        Me.txtsalario.MaxLength = 20
        Me.txtsalario.Name = "txtsalario"
        Me.txtsalario.Size = New System.Drawing.Size(120, 20)
        Me.txtsalario.TabIndex = 1
        Me.txtsalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'linkinss
        '
        Me.linkinss.AutoSize = True
        Me.linkinss.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.linkinss.Location = New System.Drawing.Point(5, 37)
        Me.linkinss.Name = "linkinss"
        Me.linkinss.Size = New System.Drawing.Size(90, 13)
        Me.linkinss.TabIndex = 2
        Me.linkinss.Text = "Tipo de Salário:"
        '
        'opttiposalario0
        '
        Me.opttiposalario0.AutoSize = True
        Me.opttiposalario0.Checked = True
        Me.opttiposalario0.Location = New System.Drawing.Point(127, 35)
        Me.opttiposalario0.Name = "opttiposalario0"
        Me.opttiposalario0.Size = New System.Drawing.Size(82, 17)
        Me.opttiposalario0.TabIndex = 3
        Me.opttiposalario0.Text = "Mensalista"
        Me.opttiposalario0.UseVisualStyleBackColor = True
        '
        'opttiposalario1
        '
        Me.opttiposalario1.AutoSize = True
        Me.opttiposalario1.Location = New System.Drawing.Point(227, 35)
        Me.opttiposalario1.Name = "opttiposalario1"
        Me.opttiposalario1.Size = New System.Drawing.Size(100, 17)
        Me.opttiposalario1.TabIndex = 4
        Me.opttiposalario1.Text = "Quinzenalista"
        Me.opttiposalario1.UseVisualStyleBackColor = True
        '
        'opttiposalario2
        '
        Me.opttiposalario2.AutoSize = True
        Me.opttiposalario2.Location = New System.Drawing.Point(337, 35)
        Me.opttiposalario2.Name = "opttiposalario2"
        Me.opttiposalario2.Size = New System.Drawing.Size(88, 17)
        Me.opttiposalario2.TabIndex = 5
        Me.opttiposalario2.Text = "Semanalista"
        Me.opttiposalario2.UseVisualStyleBackColor = True
        '
        'opttiposalario3
        '
        Me.opttiposalario3.AutoSize = True
        Me.opttiposalario3.Location = New System.Drawing.Point(442, 35)
        Me.opttiposalario3.Name = "opttiposalario3"
        Me.opttiposalario3.Size = New System.Drawing.Size(70, 17)
        Me.opttiposalario3.TabIndex = 6
        Me.opttiposalario3.Text = "Diarista"
        Me.opttiposalario3.UseVisualStyleBackColor = True
        '
        'opttiposalario4
        '
        Me.opttiposalario4.AutoSize = True
        Me.opttiposalario4.Location = New System.Drawing.Point(527, 35)
        Me.opttiposalario4.Name = "opttiposalario4"
        Me.opttiposalario4.Size = New System.Drawing.Size(64, 17)
        Me.opttiposalario4.TabIndex = 7
        Me.opttiposalario4.Text = "Horista"
        Me.opttiposalario4.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Controls.Add(Me.Label54)
        Me.Panel7.Controls.Add(Me.txtpericulosidade)
        Me.Panel7.Controls.Add(Me.Label55)
        Me.Panel7.Controls.Add(Me.txtinsalubridade)
        Me.Panel7.Controls.Add(Me.Label56)
        Me.Panel7.Controls.Add(Me.txtfolga)
        Me.Panel7.Controls.Add(Me.chkvale)
        Me.Panel7.Location = New System.Drawing.Point(3, 68)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(640, 72)
        Me.Panel7.TabIndex = 1
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(5, 3)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(142, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Adicionais e Benefícios"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(5, 26)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Periculosidade (%):"
        '
        'txtpericulosidade
        '
        Me.txtpericulosidade.Location = New System.Drawing.Point(127, 23)
        Me.txtpericulosidade.MaxLength = 10
        Me.txtpericulosidade.Name = "txtpericulosidade"
        Me.txtpericulosidade.Size = New System.Drawing.Size(60, 20)
        Me.txtpericulosidade.TabIndex = 2
        Me.txtpericulosidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(205, 26)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(112, 13)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "Insalubridade (%):"
        '
        'txtinsalubridade
        '
        Me.txtinsalubridade.Location = New System.Drawing.Point(310, 23)
        Me.txtinsalubridade.MaxLength = 10
        Me.txtinsalubridade.Name = "txtinsalubridade"
        Me.txtinsalubridade.Size = New System.Drawing.Size(60, 20)
        Me.txtinsalubridade.TabIndex = 4
        Me.txtinsalubridade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(390, 26)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(40, 13)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "Folga:"
        '
        'txtfolga
        '
        Me.txtfolga.Location = New System.Drawing.Point(430, 23)
        Me.txtfolga.MaxLength = 30
        Me.txtfolga.Name = "txtfolga"
        Me.txtfolga.Size = New System.Drawing.Size(120, 20)
        Me.txtfolga.TabIndex = 6
        '
        'chkvale
        '
        Me.chkvale.AutoSize = True
        Me.chkvale.Location = New System.Drawing.Point(8, 50)
        Me.chkvale.Name = "chkvale"
        Me.chkvale.Size = New System.Drawing.Size(154, 17)
        Me.chkvale.TabIndex = 7
        Me.chkvale.Text = "Recebe Vale-Transporte"
        Me.chkvale.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 150)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(94, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Dados Bancários"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 175)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Banco:"
        '
        'txtbanco
        '
        Me.txtbanco.Location = New System.Drawing.Point(130, 172)
        Me.txtbanco.MaxLength = 60
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(250, 20)
        Me.txtbanco.TabIndex = 4
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(400, 175)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(100, 13)
        Me.Label63.TabIndex = 5
        Me.Label63.Text = "Código do Banco:"
        '
        'txtcodbanco
        '
        Me.txtcodbanco.Location = New System.Drawing.Point(500, 172)
        Me.txtcodbanco.MaxLength = 5
        Me.txtcodbanco.Name = "txtcodbanco"
        Me.txtcodbanco.Size = New System.Drawing.Size(60, 20)
        Me.txtcodbanco.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 201)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Agência:"
        '
        'txtagencia
        '
        Me.txtagencia.Location = New System.Drawing.Point(130, 198)
        Me.txtagencia.MaxLength = 10
        Me.txtagencia.Name = "txtagencia"
        Me.txtagencia.Size = New System.Drawing.Size(100, 20)
        Me.txtagencia.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(245, 201)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Conta:"
        '
        'txtconta
        '
        Me.txtconta.Location = New System.Drawing.Point(285, 198)
        Me.txtconta.MaxLength = 20
        Me.txtconta.Name = "txtconta"
        Me.txtconta.Size = New System.Drawing.Size(120, 20)
        Me.txtconta.TabIndex = 10
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(420, 201)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(58, 13)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "Operação:"
        '
        'txtoperacao
        '
        Me.txtoperacao.Location = New System.Drawing.Point(480, 198)
        Me.txtoperacao.MaxLength = 5
        Me.txtoperacao.Name = "txtoperacao"
        Me.txtoperacao.Size = New System.Drawing.Size(80, 20)
        Me.txtoperacao.TabIndex = 12
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(8, 227)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 13)
        Me.Label47.TabIndex = 13
        Me.Label47.Text = "PASEP:"
        '
        'txtPASEP
        '
        Me.txtPASEP.Location = New System.Drawing.Point(130, 224)
        Me.txtPASEP.MaxLength = 20
        Me.txtPASEP.Name = "txtPASEP"
        Me.txtPASEP.Size = New System.Drawing.Size(130, 20)
        Me.txtPASEP.TabIndex = 14
        '
        'tabhoraextra
        '
        Me.tabhoraextra.Controls.Add(Me.Label29)
        Me.tabhoraextra.Controls.Add(Me.Label30)
        Me.tabhoraextra.Controls.Add(Me.Label35)
        Me.tabhoraextra.Controls.Add(Me.framehe01)
        Me.tabhoraextra.Controls.Add(Me.framehe02)
        Me.tabhoraextra.Controls.Add(Me.chkhe03)
        Me.tabhoraextra.Controls.Add(Me.framehe03)
        Me.tabhoraextra.Controls.Add(Me.chkhe04)
        Me.tabhoraextra.Controls.Add(Me.txtpercentual04)
        Me.tabhoraextra.Location = New System.Drawing.Point(4, 22)
        Me.tabhoraextra.Name = "tabhoraextra"
        Me.tabhoraextra.Padding = New System.Windows.Forms.Padding(3)
        Me.tabhoraextra.Size = New System.Drawing.Size(647, 320)
        Me.tabhoraextra.TabIndex = 4
        Me.tabhoraextra.Text = "Horas Extras"
        Me.tabhoraextra.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(155, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(40, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Início"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(235, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(22, 13)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Fim"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(310, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(64, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Percentual"
        '
        'framehe01
        '
        Me.framehe01.Controls.Add(Me.chkhe01)
        Me.framehe01.Controls.Add(Me.txtiniciohe01)
        Me.framehe01.Controls.Add(Me.txtfimhe01)
        Me.framehe01.Controls.Add(Me.txtpercentual01)
        Me.framehe01.Controls.Add(Me.Label44)
        Me.framehe01.Location = New System.Drawing.Point(3, 26)
        Me.framehe01.Name = "framehe01"
        Me.framehe01.Size = New System.Drawing.Size(420, 28)
        Me.framehe01.TabIndex = 3
        '
        'chkhe01
        '
        Me.chkhe01.AutoSize = True
        Me.chkhe01.Location = New System.Drawing.Point(5, 5)
        Me.chkhe01.Name = "chkhe01"
        Me.chkhe01.Size = New System.Drawing.Size(166, 17)
        Me.chkhe01.TabIndex = 0
        Me.chkhe01.Text = "1ª Faixa de Horas Extras"
        Me.chkhe01.UseVisualStyleBackColor = True
        '
        'txtiniciohe01
        '
        Me.txtiniciohe01.Location = New System.Drawing.Point(150, 3)
        Me.txtiniciohe01.Mask = "00:00"
        Me.txtiniciohe01.Name = "txtiniciohe01"
        Me.txtiniciohe01.Size = New System.Drawing.Size(60, 20)
        Me.txtiniciohe01.TabIndex = 1
        Me.txtiniciohe01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtfimhe01
        '
        Me.txtfimhe01.Location = New System.Drawing.Point(230, 3)
        Me.txtfimhe01.Mask = "00:00"
        Me.txtfimhe01.Name = "txtfimhe01"
        Me.txtfimhe01.Size = New System.Drawing.Size(60, 20)
        Me.txtfimhe01.TabIndex = 2
        Me.txtfimhe01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtpercentual01
        '
        Me.txtpercentual01.Location = New System.Drawing.Point(307, 3)
        Me.txtpercentual01.MaxLength = 6
        Me.txtpercentual01.Name = "txtpercentual01"
        Me.txtpercentual01.Size = New System.Drawing.Size(50, 20)
        Me.txtpercentual01.TabIndex = 3
        Me.txtpercentual01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(360, 6)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(10, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "%"
        '
        'framehe02
        '
        Me.framehe02.Controls.Add(Me.chkhe02)
        Me.framehe02.Controls.Add(Me.txtiniciohe02)
        Me.framehe02.Controls.Add(Me.txtfimhe02)
        Me.framehe02.Controls.Add(Me.txtpercentual02)
        Me.framehe02.Controls.Add(Me.Label59)
        Me.framehe02.Location = New System.Drawing.Point(3, 56)
        Me.framehe02.Name = "framehe02"
        Me.framehe02.Size = New System.Drawing.Size(420, 28)
        Me.framehe02.TabIndex = 4
        '
        'chkhe02
        '
        Me.chkhe02.AutoSize = True
        Me.chkhe02.Location = New System.Drawing.Point(5, 5)
        Me.chkhe02.Name = "chkhe02"
        Me.chkhe02.Size = New System.Drawing.Size(166, 17)
        Me.chkhe02.TabIndex = 0
        Me.chkhe02.Text = "2ª Faixa de Horas Extras"
        Me.chkhe02.UseVisualStyleBackColor = True
        '
        'txtiniciohe02
        '
        Me.txtiniciohe02.Location = New System.Drawing.Point(150, 3)
        Me.txtiniciohe02.Mask = "00:00"
        Me.txtiniciohe02.Name = "txtiniciohe02"
        Me.txtiniciohe02.Size = New System.Drawing.Size(60, 20)
        Me.txtiniciohe02.TabIndex = 1
        Me.txtiniciohe02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtfimhe02
        '
        Me.txtfimhe02.Location = New System.Drawing.Point(230, 3)
        Me.txtfimhe02.Mask = "00:00"
        Me.txtfimhe02.Name = "txtfimhe02"
        Me.txtfimhe02.Size = New System.Drawing.Size(60, 20)
        Me.txtfimhe02.TabIndex = 2
        Me.txtfimhe02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtpercentual02
        '
        Me.txtpercentual02.Location = New System.Drawing.Point(307, 3)
        Me.txtpercentual02.MaxLength = 6
        Me.txtpercentual02.Name = "txtpercentual02"
        Me.txtpercentual02.Size = New System.Drawing.Size(50, 20)
        Me.txtpercentual02.TabIndex = 3
        Me.txtpercentual02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(360, 6)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(10, 13)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "%"
        '
        'chkhe03
        '
        Me.chkhe03.AutoSize = True
        Me.chkhe03.Location = New System.Drawing.Point(8, 91)
        Me.chkhe03.Name = "chkhe03"
        Me.chkhe03.Size = New System.Drawing.Size(166, 17)
        Me.chkhe03.TabIndex = 5
        Me.chkhe03.Text = "3ª Faixa de Horas Extras"
        Me.chkhe03.UseVisualStyleBackColor = True
        '
        'framehe03
        '
        Me.framehe03.Controls.Add(Me.txtiniciohe03)
        Me.framehe03.Controls.Add(Me.txtfimhe03)
        Me.framehe03.Controls.Add(Me.txtpercentual03)
        Me.framehe03.Controls.Add(Me.Label51)
        Me.framehe03.Location = New System.Drawing.Point(148, 86)
        Me.framehe03.Name = "framehe03"
        Me.framehe03.Size = New System.Drawing.Size(275, 28)
        Me.framehe03.TabIndex = 6
        '
        'txtiniciohe03
        '
        Me.txtiniciohe03.Location = New System.Drawing.Point(5, 3)
        Me.txtiniciohe03.Mask = "00:00"
        Me.txtiniciohe03.Name = "txtiniciohe03"
        Me.txtiniciohe03.Size = New System.Drawing.Size(60, 20)
        Me.txtiniciohe03.TabIndex = 0
        Me.txtiniciohe03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtfimhe03
        '
        Me.txtfimhe03.Location = New System.Drawing.Point(85, 3)
        Me.txtfimhe03.Mask = "00:00"
        Me.txtfimhe03.Name = "txtfimhe03"
        Me.txtfimhe03.Size = New System.Drawing.Size(60, 20)
        Me.txtfimhe03.TabIndex = 1
        Me.txtfimhe03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtpercentual03
        '
        Me.txtpercentual03.Location = New System.Drawing.Point(162, 3)
        Me.txtpercentual03.MaxLength = 6
        Me.txtpercentual03.Name = "txtpercentual03"
        Me.txtpercentual03.Size = New System.Drawing.Size(50, 20)
        Me.txtpercentual03.TabIndex = 2
        Me.txtpercentual03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(215, 6)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(10, 13)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "%"
        '
        'chkhe04
        '
        Me.chkhe04.AutoSize = True
        Me.chkhe04.Location = New System.Drawing.Point(8, 121)
        Me.chkhe04.Name = "chkhe04"
        Me.chkhe04.Size = New System.Drawing.Size(160, 17)
        Me.chkhe04.TabIndex = 7
        Me.chkhe04.Text = "4ª Faixa (demais horas)"
        Me.chkhe04.UseVisualStyleBackColor = True
        '
        'txtpercentual04
        '
        Me.txtpercentual04.Location = New System.Drawing.Point(310, 118)
        Me.txtpercentual04.MaxLength = 6
        Me.txtpercentual04.Name = "txtpercentual04"
        Me.txtpercentual04.Size = New System.Drawing.Size(50, 20)
        Me.txtpercentual04.TabIndex = 8
        Me.txtpercentual04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tabfuncoes
        '
        Me.Tabfuncoes.Controls.Add(Me.Panel5)
        Me.Tabfuncoes.Location = New System.Drawing.Point(4, 22)
        Me.Tabfuncoes.Name = "Tabfuncoes"
        Me.Tabfuncoes.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabfuncoes.Size = New System.Drawing.Size(647, 320)
        Me.Tabfuncoes.TabIndex = 5
        Me.Tabfuncoes.Text = "Confirmação"
        Me.Tabfuncoes.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.chkenviaconfirmacao)
        Me.Panel5.Controls.Add(Me.frameemailconfirmacao)
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(640, 70)
        Me.Panel5.TabIndex = 0
        '
        'chkenviaconfirmacao
        '
        Me.chkenviaconfirmacao.AutoSize = True
        Me.chkenviaconfirmacao.Location = New System.Drawing.Point(5, 6)
        Me.chkenviaconfirmacao.Name = "chkenviaconfirmacao"
        Me.chkenviaconfirmacao.Size = New System.Drawing.Size(454, 17)
        Me.chkenviaconfirmacao.TabIndex = 0
        Me.chkenviaconfirmacao.Text = "Enviar por e-mail a confirmação de cada marcação de ponto do funcionário"
        Me.chkenviaconfirmacao.UseVisualStyleBackColor = True
        '
        'frameemailconfirmacao
        '
        Me.frameemailconfirmacao.Controls.Add(Me.Label60)
        Me.frameemailconfirmacao.Controls.Add(Me.txtconfirmaemail)
        Me.frameemailconfirmacao.Location = New System.Drawing.Point(3, 30)
        Me.frameemailconfirmacao.Name = "frameemailconfirmacao"
        Me.frameemailconfirmacao.Size = New System.Drawing.Size(634, 32)
        Me.frameemailconfirmacao.TabIndex = 1
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(3, 9)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(148, 13)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "E-mail para Confirmação:"
        '
        'txtconfirmaemail
        '
        Me.txtconfirmaemail.Location = New System.Drawing.Point(140, 6)
        Me.txtconfirmaemail.MaxLength = 150
        Me.txtconfirmaemail.Name = "txtconfirmaemail"
        Me.txtconfirmaemail.Size = New System.Drawing.Size(380, 20)
        Me.txtconfirmaemail.TabIndex = 1
        '
        'tabobs
        '
        Me.tabobs.Controls.Add(Me.txtimpressaodigital)
        Me.tabobs.Controls.Add(Me.Frameconjuge)
        Me.tabobs.Controls.Add(Me.Label45)
        Me.tabobs.Controls.Add(Me.txtobs)
        Me.tabobs.Location = New System.Drawing.Point(4, 22)
        Me.tabobs.Name = "tabobs"
        Me.tabobs.Padding = New System.Windows.Forms.Padding(3)
        Me.tabobs.Size = New System.Drawing.Size(647, 320)
        Me.tabobs.TabIndex = 6
        Me.tabobs.Text = "Observações"
        Me.tabobs.UseVisualStyleBackColor = True
        '
        'txtimpressaodigital
        '
        Me.txtimpressaodigital.Location = New System.Drawing.Point(3, 3)
        Me.txtimpressaodigital.MaxLength = 0
        Me.txtimpressaodigital.Multiline = True
        Me.txtimpressaodigital.Name = "txtimpressaodigital"
        Me.txtimpressaodigital.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtimpressaodigital.Size = New System.Drawing.Size(640, 88)
        Me.txtimpressaodigital.TabIndex = 0
        Me.txtimpressaodigital.Visible = False
        '
        'Frameconjuge
        '
        Me.Frameconjuge.Controls.Add(Me.Label10)
        Me.Frameconjuge.Controls.Add(Me.txtconjuge)
        Me.Frameconjuge.Controls.Add(Me.Lblnacimento)
        Me.Frameconjuge.Controls.Add(Me.txtnascimento2)
        Me.Frameconjuge.Controls.Add(Me.Label25)
        Me.Frameconjuge.Controls.Add(Me.txtfilhos)
        Me.Frameconjuge.Controls.Add(Me.lblnomefilho)
        Me.Frameconjuge.Controls.Add(Me.txtnomefilho)
        Me.Frameconjuge.Location = New System.Drawing.Point(3, 3)
        Me.Frameconjuge.Name = "Frameconjuge"
        Me.Frameconjuge.Size = New System.Drawing.Size(640, 88)
        Me.Frameconjuge.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Cônjuge:"
        '
        'txtconjuge
        '
        Me.txtconjuge.Location = New System.Drawing.Point(127, 6)
        Me.txtconjuge.MaxLength = 150
        Me.txtconjuge.Name = "txtconjuge"
        Me.txtconjuge.Size = New System.Drawing.Size(250, 20)
        Me.txtconjuge.TabIndex = 1
        '
        'Lblnacimento
        '
        Me.Lblnacimento.AutoSize = True
        Me.Lblnacimento.Location = New System.Drawing.Point(390, 9)
        Me.Lblnacimento.Name = "Lblnacimento"
        Me.Lblnacimento.Size = New System.Drawing.Size(136, 13)
        Me.Lblnacimento.TabIndex = 2
        Me.Lblnacimento.Text = "Nascimento do Cônjuge:"
        '
        'txtnascimento2
        '
        Me.txtnascimento2.Location = New System.Drawing.Point(525, 6)
        Me.txtnascimento2.Mask = "00/00/0000"
        Me.txtnascimento2.Name = "txtnascimento2"
        Me.txtnascimento2.Size = New System.Drawing.Size(90, 20)
        Me.txtnascimento2.TabIndex = 3
        Me.txtnascimento2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 35)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(106, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Número de Filhos:"
        '
        'txtfilhos
        '
        Me.txtfilhos.Location = New System.Drawing.Point(127, 32)
        Me.txtfilhos.MaxLength = 3
        Me.txtfilhos.Name = "txtfilhos"
        Me.txtfilhos.Size = New System.Drawing.Size(50, 20)
        Me.txtfilhos.TabIndex = 5
        '
        'lblnomefilho
        '
        Me.lblnomefilho.AutoSize = True
        Me.lblnomefilho.Location = New System.Drawing.Point(5, 61)
        Me.lblnomefilho.Name = "lblnomefilho"
        Me.lblnomefilho.Size = New System.Drawing.Size(100, 13)
        Me.lblnomefilho.TabIndex = 6
        Me.lblnomefilho.Text = "Nome dos Filhos:"
        '
        'txtnomefilho
        '
        Me.txtnomefilho.Location = New System.Drawing.Point(127, 58)
        Me.txtnomefilho.MaxLength = 255
        Me.txtnomefilho.Name = "txtnomefilho"
        Me.txtnomefilho.Size = New System.Drawing.Size(488, 20)
        Me.txtnomefilho.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 98)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(76, 13)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Observações:"
        '
        'txtobs
        '
        Me.txtobs.Location = New System.Drawing.Point(8, 115)
        Me.txtobs.MaxLength = 4000
        Me.txtobs.Multiline = True
        Me.txtobs.Name = "txtobs"
        Me.txtobs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs.Size = New System.Drawing.Size(630, 180)
        Me.txtobs.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.cmdselecionaintervalo)
        Me.TabPage1.Controls.Add(Me.Cmdnaoutilizapreassinalado)
        Me.TabPage1.Controls.Add(Me.frameinterva)
        Me.TabPage1.Controls.Add(Me.FramePreassinalado)
        Me.TabPage1.Controls.Add(Me.framelistainstevalos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(647, 320)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "Intervalo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 10)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(556, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Intervalo pré-assinalado (marcações de intervalo já anotadas) usado no ponto do funcionário:"
        '
        'cmdselecionaintervalo
        '
        Me.cmdselecionaintervalo.Location = New System.Drawing.Point(8, 30)
        Me.cmdselecionaintervalo.Name = "cmdselecionaintervalo"
        Me.cmdselecionaintervalo.Size = New System.Drawing.Size(200, 32)
        Me.cmdselecionaintervalo.TabIndex = 1
        Me.cmdselecionaintervalo.Text = "Selecionar &Intervalo"
        Me.cmdselecionaintervalo.UseVisualStyleBackColor = True
        '
        'Cmdnaoutilizapreassinalado
        '
        Me.Cmdnaoutilizapreassinalado.Location = New System.Drawing.Point(215, 30)
        Me.Cmdnaoutilizapreassinalado.Name = "Cmdnaoutilizapreassinalado"
        Me.Cmdnaoutilizapreassinalado.Size = New System.Drawing.Size(200, 32)
        Me.Cmdnaoutilizapreassinalado.TabIndex = 2
        Me.Cmdnaoutilizapreassinalado.Text = "&Não Utiliza Intervalo"
        Me.Cmdnaoutilizapreassinalado.UseVisualStyleBackColor = True
        '
        'frameinterva
        '
        Me.frameinterva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frameinterva.Controls.Add(Me.listviewintervalos)
        Me.frameinterva.Controls.Add(Me.Label66)
        Me.frameinterva.Controls.Add(Me.Button2)
        Me.frameinterva.Location = New System.Drawing.Point(8, 70)
        Me.frameinterva.Name = "frameinterva"
        Me.frameinterva.Size = New System.Drawing.Size(500, 220)
        Me.frameinterva.TabIndex = 3
        Me.frameinterva.Visible = False
        '
        'listviewintervalos
        '
        Me.listviewintervalos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader18})
        Me.listviewintervalos.FullRowSelect = True
        Me.listviewintervalos.GridLines = True
        Me.listviewintervalos.HideSelection = False
        Me.listviewintervalos.Location = New System.Drawing.Point(3, 3)
        Me.listviewintervalos.MultiSelect = False
        Me.listviewintervalos.Name = "listviewintervalos"
        Me.listviewintervalos.Size = New System.Drawing.Size(492, 170)
        Me.listviewintervalos.TabIndex = 0
        Me.listviewintervalos.UseCompatibleStateImageBehavior = False
        Me.listviewintervalos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        Me.ColumnHeader1.Width = 60
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Descrição"
        Me.ColumnHeader2.Width = 240
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Início"
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Fim"
        Me.ColumnHeader18.Width = 80
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(3, 186)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(274, 13)
        Me.Label66.TabIndex = 1
        Me.Label66.Text = "* Duplo clique no intervalo para selecioná-lo"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(405, 178)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 32)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Fechar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FramePreassinalado
        '
        Me.FramePreassinalado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FramePreassinalado.Controls.Add(Me.Label42)
        Me.FramePreassinalado.Controls.Add(Me.Label40)
        Me.FramePreassinalado.Controls.Add(Me.lblcodigoassinalados)
        Me.FramePreassinalado.Controls.Add(Me.Label41)
        Me.FramePreassinalado.Controls.Add(Me.lbldescricao)
        Me.FramePreassinalado.Controls.Add(Me.lblhorainicio)
        Me.FramePreassinalado.Controls.Add(Me.Lblhorariopre0)
        Me.FramePreassinalado.Controls.Add(Me.lblhorafim)
        Me.FramePreassinalado.Controls.Add(Me.Lblhorariopre1)
        Me.FramePreassinalado.Location = New System.Drawing.Point(8, 70)
        Me.FramePreassinalado.Name = "FramePreassinalado"
        Me.FramePreassinalado.Size = New System.Drawing.Size(500, 95)
        Me.FramePreassinalado.TabIndex = 4
        Me.FramePreassinalado.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(5, 5)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(238, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Intervalo Pré-Assinalado do Funcionário"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(46, 13)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Código:"
        '
        'lblcodigoassinalados
        '
        Me.lblcodigoassinalados.AutoSize = True
        Me.lblcodigoassinalados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigoassinalados.ForeColor = System.Drawing.Color.Green
        Me.lblcodigoassinalados.Location = New System.Drawing.Point(80, 27)
        Me.lblcodigoassinalados.Name = "lblcodigoassinalados"
        Me.lblcodigoassinalados.Size = New System.Drawing.Size(4, 13)
        Me.lblcodigoassinalados.TabIndex = 2
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(5, 49)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(64, 13)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "Descrição:"
        '
        'lbldescricao
        '
        Me.lbldescricao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbldescricao.Location = New System.Drawing.Point(80, 46)
        Me.lbldescricao.Name = "lbldescricao"
        Me.lbldescricao.Size = New System.Drawing.Size(410, 19)
        Me.lbldescricao.TabIndex = 4
        Me.lbldescricao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblhorainicio
        '
        Me.lblhorainicio.AutoSize = True
        Me.lblhorainicio.Location = New System.Drawing.Point(5, 71)
        Me.lblhorainicio.Name = "lblhorainicio"
        Me.lblhorainicio.Size = New System.Drawing.Size(46, 13)
        Me.lblhorainicio.TabIndex = 5
        Me.lblhorainicio.Text = "Início:"
        '
        'Lblhorariopre0
        '
        Me.Lblhorariopre0.AutoSize = True
        Me.Lblhorariopre0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblhorariopre0.Location = New System.Drawing.Point(80, 71)
        Me.Lblhorariopre0.Name = "Lblhorariopre0"
        Me.Lblhorariopre0.Size = New System.Drawing.Size(34, 13)
        Me.Lblhorariopre0.TabIndex = 6
        Me.Lblhorariopre0.Text = "00:00"
        '
        'lblhorafim
        '
        Me.lblhorafim.AutoSize = True
        Me.lblhorafim.Location = New System.Drawing.Point(160, 71)
        Me.lblhorafim.Name = "lblhorafim"
        Me.lblhorafim.Size = New System.Drawing.Size(28, 13)
        Me.lblhorafim.TabIndex = 7
        Me.lblhorafim.Text = "Fim:"
        '
        'Lblhorariopre1
        '
        Me.Lblhorariopre1.AutoSize = True
        Me.Lblhorariopre1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblhorariopre1.Location = New System.Drawing.Point(200, 71)
        Me.Lblhorariopre1.Name = "Lblhorariopre1"
        Me.Lblhorariopre1.Size = New System.Drawing.Size(34, 13)
        Me.Lblhorariopre1.TabIndex = 8
        Me.Lblhorariopre1.Text = "00:00"
        '
        'framelistainstevalos
        '
        Me.framelistainstevalos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framelistainstevalos.Controls.Add(Me.Label43)
        Me.framelistainstevalos.Controls.Add(Me.listaintervalos)
        Me.framelistainstevalos.Controls.Add(Me.cmdintervaloselecionado)
        Me.framelistainstevalos.Controls.Add(Me.cmdvoltaassinalados)
        Me.framelistainstevalos.Location = New System.Drawing.Point(8, 70)
        Me.framelistainstevalos.Name = "framelistainstevalos"
        Me.framelistainstevalos.Size = New System.Drawing.Size(500, 220)
        Me.framelistainstevalos.TabIndex = 5
        Me.framelistainstevalos.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(190, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Lista de Intervalos Cadastrados"
        '
        'listaintervalos
        '
        Me.listaintervalos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader6, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.listaintervalos.FullRowSelect = True
        Me.listaintervalos.GridLines = True
        Me.listaintervalos.HideSelection = False
        Me.listaintervalos.Location = New System.Drawing.Point(3, 22)
        Me.listaintervalos.Name = "listaintervalos"
        Me.listaintervalos.Size = New System.Drawing.Size(492, 150)
        Me.listaintervalos.TabIndex = 1
        Me.listaintervalos.UseCompatibleStateImageBehavior = False
        Me.listaintervalos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Código"
        Me.ColumnHeader10.Width = 60
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Descrição"
        Me.ColumnHeader6.Width = 240
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Início"
        Me.ColumnHeader12.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Fim"
        Me.ColumnHeader13.Width = 80
        '
        'cmdintervaloselecionado
        '
        Me.cmdintervaloselecionado.Location = New System.Drawing.Point(270, 180)
        Me.cmdintervaloselecionado.Name = "cmdintervaloselecionado"
        Me.cmdintervaloselecionado.Size = New System.Drawing.Size(110, 32)
        Me.cmdintervaloselecionado.TabIndex = 2
        Me.cmdintervaloselecionado.Text = "Selecionar"
        Me.cmdintervaloselecionado.UseVisualStyleBackColor = True
        '
        'cmdvoltaassinalados
        '
        Me.cmdvoltaassinalados.Location = New System.Drawing.Point(385, 180)
        Me.cmdvoltaassinalados.Name = "cmdvoltaassinalados"
        Me.cmdvoltaassinalados.Size = New System.Drawing.Size(110, 32)
        Me.cmdvoltaassinalados.TabIndex = 3
        Me.cmdvoltaassinalados.Text = "&Voltar"
        Me.cmdvoltaassinalados.UseVisualStyleBackColor = True
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.Panel2)
        Me.framecomandos.Controls.Add(Me.optativo0)
        Me.framecomandos.Controls.Add(Me.optativo1)
        Me.framecomandos.Controls.Add(Me.CmdcontroledeCargaHoraria)
        Me.framecomandos.Controls.Add(Me.Frameimpressaodigital)
        Me.framecomandos.Controls.Add(Me.frameproximidade)
        Me.framecomandos.Location = New System.Drawing.Point(661, 3)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(190, 459)
        Me.framecomandos.TabIndex = 18
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.picfoto)
        Me.Panel2.Controls.Add(Me.Piccapturafoto)
        Me.Panel2.Controls.Add(Me.Piccarregafoto)
        Me.Panel2.Controls.Add(Me.Picexcluifoto)
        Me.Panel2.Location = New System.Drawing.Point(1, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 202)
        Me.Panel2.TabIndex = 0
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Location = New System.Drawing.Point(9, 3)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(168, 128)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 0
        Me.picfoto.TabStop = False
        '
        'Piccapturafoto
        '
        Me.Piccapturafoto.Location = New System.Drawing.Point(9, 133)
        Me.Piccapturafoto.Name = "Piccapturafoto"
        Me.Piccapturafoto.Size = New System.Drawing.Size(168, 21)
        Me.Piccapturafoto.TabIndex = 1
        Me.Piccapturafoto.Text = "Capturar / Selecionar Foto"
        Me.Piccapturafoto.UseVisualStyleBackColor = True
        '
        'Piccarregafoto
        '
        Me.Piccarregafoto.Location = New System.Drawing.Point(9, 155)
        Me.Piccarregafoto.Name = "Piccarregafoto"
        Me.Piccarregafoto.Size = New System.Drawing.Size(168, 21)
        Me.Piccarregafoto.TabIndex = 2
        Me.Piccarregafoto.Text = "Carregar Foto"
        Me.Piccarregafoto.UseVisualStyleBackColor = True
        '
        'Picexcluifoto
        '
        Me.Picexcluifoto.Location = New System.Drawing.Point(9, 177)
        Me.Picexcluifoto.Name = "Picexcluifoto"
        Me.Picexcluifoto.Size = New System.Drawing.Size(168, 21)
        Me.Picexcluifoto.TabIndex = 3
        Me.Picexcluifoto.Text = "Excluir Foto"
        Me.Picexcluifoto.UseVisualStyleBackColor = True
        '
        'optativo0
        '
        Me.optativo0.AutoSize = True
        Me.optativo0.Checked = True
        Me.optativo0.Location = New System.Drawing.Point(12, 211)
        Me.optativo0.Name = "optativo0"
        Me.optativo0.Size = New System.Drawing.Size(52, 17)
        Me.optativo0.TabIndex = 1
        Me.optativo0.Text = "Ativo"
        Me.optativo0.UseVisualStyleBackColor = True
        '
        'optativo1
        '
        Me.optativo1.AutoSize = True
        Me.optativo1.Location = New System.Drawing.Point(100, 211)
        Me.optativo1.Name = "optativo1"
        Me.optativo1.Size = New System.Drawing.Size(64, 17)
        Me.optativo1.TabIndex = 2
        Me.optativo1.Text = "Inativo"
        Me.optativo1.UseVisualStyleBackColor = True
        '
        'CmdcontroledeCargaHoraria
        '
        Me.CmdcontroledeCargaHoraria.Location = New System.Drawing.Point(1, 234)
        Me.CmdcontroledeCargaHoraria.Name = "CmdcontroledeCargaHoraria"
        Me.CmdcontroledeCargaHoraria.Size = New System.Drawing.Size(188, 32)
        Me.CmdcontroledeCargaHoraria.TabIndex = 3
        Me.CmdcontroledeCargaHoraria.Text = "Escala Mensal (Carga Horária)"
        Me.CmdcontroledeCargaHoraria.UseVisualStyleBackColor = True
        '
        'Frameimpressaodigital
        '
        Me.Frameimpressaodigital.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Frameimpressaodigital.Controls.Add(Me.cmdimpressaodigital)
        Me.Frameimpressaodigital.Controls.Add(Me.piccapturada)
        Me.Frameimpressaodigital.Controls.Add(Me.picnaocapturada)
        Me.Frameimpressaodigital.Controls.Add(Me.picexcluiimpressao)
        Me.Frameimpressaodigital.Controls.Add(Me.Label37)
        Me.Frameimpressaodigital.Controls.Add(Me.listSearchDB)
        Me.Frameimpressaodigital.Location = New System.Drawing.Point(1, 272)
        Me.Frameimpressaodigital.Name = "Frameimpressaodigital"
        Me.Frameimpressaodigital.Size = New System.Drawing.Size(188, 112)
        Me.Frameimpressaodigital.TabIndex = 4
        '
        'cmdimpressaodigital
        '
        Me.cmdimpressaodigital.Location = New System.Drawing.Point(5, 5)
        Me.cmdimpressaodigital.Name = "cmdimpressaodigital"
        Me.cmdimpressaodigital.Size = New System.Drawing.Size(140, 32)
        Me.cmdimpressaodigital.TabIndex = 0
        Me.cmdimpressaodigital.Text = "Capturar Impressão Digital"
        Me.cmdimpressaodigital.UseVisualStyleBackColor = True
        '
        'piccapturada
        '
        Me.piccapturada.BackColor = System.Drawing.Color.LimeGreen
        Me.piccapturada.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.piccapturada.Location = New System.Drawing.Point(155, 11)
        Me.piccapturada.Name = "piccapturada"
        Me.piccapturada.Size = New System.Drawing.Size(20, 20)
        Me.piccapturada.TabIndex = 1
        Me.piccapturada.TabStop = False
        Me.piccapturada.Visible = False
        '
        'picnaocapturada
        '
        Me.picnaocapturada.BackColor = System.Drawing.Color.Red
        Me.picnaocapturada.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picnaocapturada.Location = New System.Drawing.Point(155, 11)
        Me.picnaocapturada.Name = "picnaocapturada"
        Me.picnaocapturada.Size = New System.Drawing.Size(20, 20)
        Me.picnaocapturada.TabIndex = 2
        Me.picnaocapturada.TabStop = False
        '
        'picexcluiimpressao
        '
        Me.picexcluiimpressao.BackColor = System.Drawing.Color.DimGray
        Me.picexcluiimpressao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picexcluiimpressao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picexcluiimpressao.Location = New System.Drawing.Point(155, 45)
        Me.picexcluiimpressao.Name = "picexcluiimpressao"
        Me.picexcluiimpressao.Size = New System.Drawing.Size(20, 20)
        Me.picexcluiimpressao.TabIndex = 3
        Me.picexcluiimpressao.TabStop = False
        Me.picexcluiimpressao.Visible = False
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label37.Location = New System.Drawing.Point(3, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(148, 64)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Impressão digital: verde = capturada, vermelho = não capturada. Clique no quadro cinza para excluí-la."
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'listSearchDB
        '
        Me.listSearchDB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnUserID, Me.columnFpID, Me.columnSampleNo})
        Me.listSearchDB.FullRowSelect = True
        Me.listSearchDB.HideSelection = False
        Me.listSearchDB.Location = New System.Drawing.Point(5, 42)
        Me.listSearchDB.Name = "listSearchDB"
        Me.listSearchDB.Size = New System.Drawing.Size(145, 64)
        Me.listSearchDB.TabIndex = 5
        Me.listSearchDB.UseCompatibleStateImageBehavior = False
        Me.listSearchDB.View = System.Windows.Forms.View.Details
        Me.listSearchDB.Visible = False
        '
        'columnUserID
        '
        Me.columnUserID.Text = "Código"
        Me.columnUserID.Width = 50
        '
        'columnFpID
        '
        Me.columnFpID.Text = "Dedo"
        Me.columnFpID.Width = 40
        '
        'columnSampleNo
        '
        Me.columnSampleNo.Text = "Amostra"
        Me.columnSampleNo.Width = 45
        '
        'frameproximidade
        '
        Me.frameproximidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frameproximidade.Controls.Add(Me.Label38)
        Me.frameproximidade.Controls.Add(Me.cmdcartaoproximidade)
        Me.frameproximidade.Location = New System.Drawing.Point(1, 390)
        Me.frameproximidade.Name = "frameproximidade"
        Me.frameproximidade.Size = New System.Drawing.Size(188, 58)
        Me.frameproximidade.TabIndex = 5
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(3, 3)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(130, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Cartão de Proximidade"
        '
        'cmdcartaoproximidade
        '
        Me.cmdcartaoproximidade.BackColor = System.Drawing.Color.White
        Me.cmdcartaoproximidade.Location = New System.Drawing.Point(5, 20)
        Me.cmdcartaoproximidade.Name = "cmdcartaoproximidade"
        Me.cmdcartaoproximidade.Size = New System.Drawing.Size(176, 30)
        Me.cmdcartaoproximidade.TabIndex = 1
        Me.cmdcartaoproximidade.Text = "Ler Cartão no Sensor"
        Me.cmdcartaoproximidade.UseVisualStyleBackColor = False
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.Lblstatusfunc})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(858, 25)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "ToolStrip"
        '
        'CmdNovo
        '
        Me.CmdNovo.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdNovo.Name = "CmdNovo"
        Me.CmdNovo.Text = "&Novo Cadastro"
        Me.CmdNovo.ToolTipText = "Iniciar novo cadastro"
        '
        'CmdVoltar
        '
        Me.CmdVoltar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdVoltar.Name = "CmdVoltar"
        Me.CmdVoltar.Text = "&Voltar"
        Me.CmdVoltar.ToolTipText = "Voltar Registro"
        '
        'CmdAvancar
        '
        Me.CmdAvancar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdAvancar.Name = "CmdAvancar"
        Me.CmdAvancar.Text = "&Avançar"
        Me.CmdAvancar.ToolTipText = "Avançar Registro"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'CmdLocalizar
        '
        Me.CmdLocalizar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdLocalizar.Name = "CmdLocalizar"
        Me.CmdLocalizar.Text = "&Localizar"
        Me.CmdLocalizar.ToolTipText = "Localizar Cadastro"
        '
        'CmdSalvar
        '
        Me.CmdSalvar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdSalvar.Name = "CmdSalvar"
        Me.CmdSalvar.Text = "&Salvar"
        Me.CmdSalvar.ToolTipText = "Salvar Alterações"
        '
        'CmdModificar
        '
        Me.CmdModificar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.ToolTipText = "Modificar Registro"
        '
        'CmdExcluir
        '
        Me.CmdExcluir.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdExcluir.Name = "CmdExcluir"
        Me.CmdExcluir.Text = "&Excluir"
        Me.CmdExcluir.ToolTipText = "Excluir Registro"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'CmdFechar
        '
        Me.CmdFechar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdFechar.Name = "CmdFechar"
        Me.CmdFechar.Text = "&Fechar"
        Me.CmdFechar.ToolTipText = "Fechar o Cadastro de Funcionários"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Status:"
        '
        'Lblstatusfunc
        '
        Me.Lblstatusfunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatusfunc.Name = "Lblstatusfunc"
        Me.Lblstatusfunc.Text = "Novo Registro"
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FrmCadFuncionarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(858, 495)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "FrmCadFuncionarios"
        Me.Text = "Cadastro de Funcionários"
        Me.Panel1.ResumeLayout(False)
        Me.framedadosfuncionarios.ResumeLayout(False)
        Me.framedadosfuncionarios.PerformLayout()
        Me.framecargahoraria.ResumeLayout(False)
        Me.framecargahoraria.PerformLayout()
        Me.frameescolhecarga.ResumeLayout(False)
        Me.frameescolhecarga.PerformLayout()
        Me.frameendereco.ResumeLayout(False)
        Me.tabdados.ResumeLayout(False)
        Me.paginaendereco01.ResumeLayout(False)
        Me.paginaendereco01.PerformLayout()
        Me.tabrh.ResumeLayout(False)
        Me.tabrh.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.frameexperiencia.ResumeLayout(False)
        Me.frameexperiencia.PerformLayout()
        Me.tabindicadores.ResumeLayout(False)
        Me.tabindicadores.PerformLayout()
        Me.Frameindica.ResumeLayout(False)
        Me.Frameindica.PerformLayout()
        Me.framemotivo.ResumeLayout(False)
        Me.framemotivo.PerformLayout()
        Me.tabcorrespondencia.ResumeLayout(False)
        Me.tabcorrespondencia.PerformLayout()
        Me.framedadosfinanceiro.ResumeLayout(False)
        Me.framedadosfinanceiro.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.tabhoraextra.ResumeLayout(False)
        Me.tabhoraextra.PerformLayout()
        Me.framehe01.ResumeLayout(False)
        Me.framehe01.PerformLayout()
        Me.framehe02.ResumeLayout(False)
        Me.framehe02.PerformLayout()
        Me.framehe03.ResumeLayout(False)
        Me.framehe03.PerformLayout()
        Me.Tabfuncoes.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.frameemailconfirmacao.ResumeLayout(False)
        Me.frameemailconfirmacao.PerformLayout()
        Me.tabobs.ResumeLayout(False)
        Me.tabobs.PerformLayout()
        Me.Frameconjuge.ResumeLayout(False)
        Me.Frameconjuge.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.frameinterva.ResumeLayout(False)
        Me.frameinterva.PerformLayout()
        Me.FramePreassinalado.ResumeLayout(False)
        Me.FramePreassinalado.PerformLayout()
        Me.framelistainstevalos.ResumeLayout(False)
        Me.framelistainstevalos.PerformLayout()
        Me.framecomandos.ResumeLayout(False)
        Me.framecomandos.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frameimpressaodigital.ResumeLayout(False)
        Me.Frameimpressaodigital.PerformLayout()
        CType(Me.piccapturada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picnaocapturada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picexcluiimpressao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameproximidade.ResumeLayout(False)
        Me.frameproximidade.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents CmdNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdVoltar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdAvancar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents framedadosfuncionarios As System.Windows.Forms.Panel
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtbanco As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents framecomandos As System.Windows.Forms.Panel
    Friend WithEvents optativo1 As System.Windows.Forms.RadioButton
    Friend WithEvents optativo0 As System.Windows.Forms.RadioButton
    Friend WithEvents CmdcontroledeCargaHoraria As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Frameimpressaodigital As System.Windows.Forms.Panel
    Friend WithEvents picexcluiimpressao As System.Windows.Forms.PictureBox
    Friend WithEvents picnaocapturada As System.Windows.Forms.PictureBox
    Friend WithEvents piccapturada As System.Windows.Forms.PictureBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmdimpressaodigital As System.Windows.Forms.Button
    Friend WithEvents listSearchDB As System.Windows.Forms.ListView
    Friend WithEvents columnUserID As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnFpID As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnSampleNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPIS As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtnascimento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents combosetor As System.Windows.Forms.ComboBox
    Friend WithEvents Lblsetor As System.Windows.Forms.Label
    Friend WithEvents txtbarras As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcargo As System.Windows.Forms.TextBox
    Friend WithEvents Lblcargo01 As System.Windows.Forms.Label
    Friend WithEvents txtcpf As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbldatacadastro As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtnome As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frameendereco As System.Windows.Forms.Panel
    Friend WithEvents tabdados As System.Windows.Forms.TabControl
    Friend WithEvents paginaendereco01 As System.Windows.Forms.TabPage
    Friend WithEvents txtcodmunicipio As System.Windows.Forms.TextBox
    Friend WithEvents txtmunicipio As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtbairro As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtcomplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtcep As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtlogradouro As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents comboestado As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class
