<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAtivarUso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAtivarUso))
        Me.FrameAtiva = New System.Windows.Forms.Panel()
        Me.PicLogoEmpresa = New System.Windows.Forms.PictureBox()
        Me.Comboplataforma = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Framecontinua02 = New System.Windows.Forms.Panel()
        Me.CmdVoltar = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Linkemaildaempresa = New System.Windows.Forms.LinkLabel()
        Me.CMdconcluir = New System.Windows.Forms.Button()
        Me.Txtcodigoconfirma = New System.Windows.Forms.TextBox()
        Me.Lblstatus = New System.Windows.Forms.Label()
        Me.LBLINFO = New System.Windows.Forms.Label()
        Me.FramePagina01 = New System.Windows.Forms.Panel()
        Me.FramedadosCNPJ = New System.Windows.Forms.Panel()
        Me.txttel3 = New System.Windows.Forms.MaskedTextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.txttelefone = New System.Windows.Forms.MaskedTextBox()
        Me.Chkconcordatermos = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblemail2 = New System.Windows.Forms.Label()
        Me.txtbairro = New System.Windows.Forms.TextBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.comboestado = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtmunicipio = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtcomplemento = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtcep = New System.Windows.Forms.MaskedTextBox()
        Me.txtlogradouro = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CMDCOntinuaativacao = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChkIsento = New System.Windows.Forms.CheckBox()
        Me.txtie = New System.Windows.Forms.TextBox()
        Me.txtresponsavel = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblie = New System.Windows.Forms.Label()
        Me.txtfantasia = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtrazaosocial = New System.Windows.Forms.TextBox()
        Me.lblrazaosocial = New System.Windows.Forms.Label()
        Me.Lbltempocontador = New System.Windows.Forms.Label()
        Me.LblmensagemCNPJ = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.Linkerroativacao = New System.Windows.Forms.LinkLabel()
        Me.Tempocontador = New System.Windows.Forms.Timer(Me.components)
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FramePagamento = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CmdContinuar = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LblValorpacote = New System.Windows.Forms.Label()
        Me.LblValorpacote2 = New System.Windows.Forms.Label()
        Me.LblValorpacote1 = New System.Windows.Forms.Label()
        Me.LblValorpacote0 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.FramePagamentoatendimentoonline = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CMDGerapagamentoAgendamento = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Optpacoteagendamento3 = New System.Windows.Forms.RadioButton()
        Me.Optpacoteagendamento2 = New System.Windows.Forms.RadioButton()
        Me.Optpacoteagendamento1 = New System.Windows.Forms.RadioButton()
        Me.Optpacoteagendamento0 = New System.Windows.Forms.RadioButton()
        Me.FrameassinapontoX = New System.Windows.Forms.Panel()
        Me.Framesolicitarboleto = New System.Windows.Forms.Panel()
        Me.CMDPIX = New System.Windows.Forms.Button()
        Me.Frameplanoscomlimites = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lBLopcaopontoate1000 = New System.Windows.Forms.Label()
        Me.lBLopcaopontoate100 = New System.Windows.Forms.Label()
        Me.lBLopcaopontoate50 = New System.Windows.Forms.Label()
        Me.lBLopcaopontoate20 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.optopcaopontoate1000 = New System.Windows.Forms.RadioButton()
        Me.optopcaopontoate100 = New System.Windows.Forms.RadioButton()
        Me.optopcaopontoate50 = New System.Windows.Forms.RadioButton()
        Me.optopcaopontoate20 = New System.Windows.Forms.RadioButton()
        Me.Cmdcancelasolictacao = New System.Windows.Forms.Button()
        Me.Cmdsolicitaboleto = New System.Windows.Forms.Button()
        Me.Frameporfuncionario = New System.Windows.Forms.Panel()
        Me.lblpacoteminimo = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblvalorporfuncionario = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Lbltotalfunccad = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.FramePIX = New System.Windows.Forms.Panel()
        Me.PicPIX = New System.Windows.Forms.PictureBox()
        Me.Cmdcancelapix = New System.Windows.Forms.Button()
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.FrameAtiva.SuspendLayout()
        CType(Me.PicLogoEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Framecontinua02.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePagina01.SuspendLayout()
        Me.FramedadosCNPJ.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePagamento.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePagamentoatendimentoonline.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameassinapontoX.SuspendLayout()
        Me.Framesolicitarboleto.SuspendLayout()
        Me.Frameplanoscomlimites.SuspendLayout()
        Me.Frameporfuncionario.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePIX.SuspendLayout()
        CType(Me.PicPIX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameAtiva
        '
        Me.FrameAtiva.BackColor = System.Drawing.Color.White
        Me.FrameAtiva.Controls.Add(Me.PicLogoEmpresa)
        Me.FrameAtiva.Controls.Add(Me.Comboplataforma)
        Me.FrameAtiva.Controls.Add(Me.Label1)
        Me.FrameAtiva.Controls.Add(Me.Label2)
        Me.FrameAtiva.Controls.Add(Me.Framecontinua02)
        Me.FrameAtiva.Controls.Add(Me.FramePagina01)
        Me.FrameAtiva.Location = New System.Drawing.Point(15, 9)
        Me.FrameAtiva.Name = "FrameAtiva"
        Me.FrameAtiva.Size = New System.Drawing.Size(649, 535)
        Me.FrameAtiva.TabIndex = 0
        '
        'PicLogoEmpresa
        '
        Me.PicLogoEmpresa.Image = CType(resources.GetObject("PicLogoEmpresa.Image"), System.Drawing.Image)
        Me.PicLogoEmpresa.Location = New System.Drawing.Point(465, 9)
        Me.PicLogoEmpresa.Name = "PicLogoEmpresa"
        Me.PicLogoEmpresa.Size = New System.Drawing.Size(162, 67)
        Me.PicLogoEmpresa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoEmpresa.TabIndex = 74
        Me.PicLogoEmpresa.TabStop = False
        '
        'Comboplataforma
        '
        Me.Comboplataforma.Enabled = False
        Me.Comboplataforma.FormattingEnabled = True
        Me.Comboplataforma.Items.AddRange(New Object() {"Ponto Digital X", "Agenda Online", "Ponto Digital", "Carbon Club", "Nota na Nuvem"})
        Me.Comboplataforma.Location = New System.Drawing.Point(78, 60)
        Me.Comboplataforma.Name = "Comboplataforma"
        Me.Comboplataforma.Size = New System.Drawing.Size(142, 21)
        Me.Comboplataforma.TabIndex = 72
        Me.Comboplataforma.Text = "Ponto Digital X"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Plataforma:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 33)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ativação de Sistema"
        '
        'Framecontinua02
        '
        Me.Framecontinua02.Controls.Add(Me.CmdVoltar)
        Me.Framecontinua02.Controls.Add(Me.PictureBox2)
        Me.Framecontinua02.Controls.Add(Me.Linkemaildaempresa)
        Me.Framecontinua02.Controls.Add(Me.CMdconcluir)
        Me.Framecontinua02.Controls.Add(Me.Txtcodigoconfirma)
        Me.Framecontinua02.Controls.Add(Me.Lblstatus)
        Me.Framecontinua02.Controls.Add(Me.LBLINFO)
        Me.Framecontinua02.Location = New System.Drawing.Point(18, 174)
        Me.Framecontinua02.Name = "Framecontinua02"
        Me.Framecontinua02.Size = New System.Drawing.Size(628, 327)
        Me.Framecontinua02.TabIndex = 71
        Me.Framecontinua02.Visible = False
        '
        'CmdVoltar
        '
        Me.CmdVoltar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdVoltar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdVoltar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmdVoltar.Image = CType(resources.GetObject("CmdVoltar.Image"), System.Drawing.Image)
        Me.CmdVoltar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdVoltar.Location = New System.Drawing.Point(6, 282)
        Me.CmdVoltar.Name = "CmdVoltar"
        Me.CmdVoltar.Size = New System.Drawing.Size(104, 42)
        Me.CmdVoltar.TabIndex = 73
        Me.CmdVoltar.Text = "&VOLTAR"
        Me.CmdVoltar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdVoltar.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(419, 125)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(203, 194)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 72
        Me.PictureBox2.TabStop = False
        '
        'Linkemaildaempresa
        '
        Me.Linkemaildaempresa.AutoSize = True
        Me.Linkemaildaempresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Linkemaildaempresa.Location = New System.Drawing.Point(130, 58)
        Me.Linkemaildaempresa.Name = "Linkemaildaempresa"
        Me.Linkemaildaempresa.Size = New System.Drawing.Size(170, 25)
        Me.Linkemaildaempresa.TabIndex = 71
        Me.Linkemaildaempresa.TabStop = True
        Me.Linkemaildaempresa.Text = "emaildaempresa"
        '
        'CMdconcluir
        '
        Me.CMdconcluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CMdconcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMdconcluir.ForeColor = System.Drawing.Color.Green
        Me.CMdconcluir.Image = CType(resources.GetObject("CMdconcluir.Image"), System.Drawing.Image)
        Me.CMdconcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMdconcluir.Location = New System.Drawing.Point(208, 201)
        Me.CMdconcluir.Name = "CMdconcluir"
        Me.CMdconcluir.Size = New System.Drawing.Size(171, 66)
        Me.CMdconcluir.TabIndex = 70
        Me.CMdconcluir.Text = "&CONCLUIR"
        Me.CMdconcluir.UseVisualStyleBackColor = True
        '
        'Txtcodigoconfirma
        '
        Me.Txtcodigoconfirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcodigoconfirma.Location = New System.Drawing.Point(208, 139)
        Me.Txtcodigoconfirma.Name = "Txtcodigoconfirma"
        Me.Txtcodigoconfirma.Size = New System.Drawing.Size(171, 47)
        Me.Txtcodigoconfirma.TabIndex = 69
        Me.Txtcodigoconfirma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lblstatus
        '
        Me.Lblstatus.AutoSize = True
        Me.Lblstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatus.Location = New System.Drawing.Point(17, 99)
        Me.Lblstatus.Name = "Lblstatus"
        Me.Lblstatus.Size = New System.Drawing.Size(513, 16)
        Me.Lblstatus.TabIndex = 68
        Me.Lblstatus.Text = "Digite o código recebido no e-mail para concluir o processo de ativação!"
        '
        'LBLINFO
        '
        Me.LBLINFO.AutoSize = True
        Me.LBLINFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLINFO.Location = New System.Drawing.Point(25, 20)
        Me.LBLINFO.Name = "LBLINFO"
        Me.LBLINFO.Size = New System.Drawing.Size(430, 25)
        Me.LBLINFO.TabIndex = 67
        Me.LBLINFO.Text = "Foi enviado um código ao email abaixo:"
        '
        'FramePagina01
        '
        Me.FramePagina01.Controls.Add(Me.FramedadosCNPJ)
        Me.FramePagina01.Controls.Add(Me.Lbltempocontador)
        Me.FramePagina01.Controls.Add(Me.LblmensagemCNPJ)
        Me.FramePagina01.Controls.Add(Me.Label3)
        Me.FramePagina01.Controls.Add(Me.TxtCNPJ)
        Me.FramePagina01.Controls.Add(Me.CmdConsultar)
        Me.FramePagina01.Controls.Add(Me.Linkerroativacao)
        Me.FramePagina01.Location = New System.Drawing.Point(5, 90)
        Me.FramePagina01.Name = "FramePagina01"
        Me.FramePagina01.Size = New System.Drawing.Size(635, 433)
        Me.FramePagina01.TabIndex = 70
        '
        'FramedadosCNPJ
        '
        Me.FramedadosCNPJ.Controls.Add(Me.txttel3)
        Me.FramedadosCNPJ.Controls.Add(Me.LinkLabel2)
        Me.FramedadosCNPJ.Controls.Add(Me.txttelefone)
        Me.FramedadosCNPJ.Controls.Add(Me.Chkconcordatermos)
        Me.FramedadosCNPJ.Controls.Add(Me.Panel2)
        Me.FramedadosCNPJ.Controls.Add(Me.CMDCOntinuaativacao)
        Me.FramedadosCNPJ.Controls.Add(Me.Label6)
        Me.FramedadosCNPJ.Controls.Add(Me.Label5)
        Me.FramedadosCNPJ.Controls.Add(Me.ChkIsento)
        Me.FramedadosCNPJ.Controls.Add(Me.txtie)
        Me.FramedadosCNPJ.Controls.Add(Me.txtresponsavel)
        Me.FramedadosCNPJ.Controls.Add(Me.Label10)
        Me.FramedadosCNPJ.Controls.Add(Me.lblie)
        Me.FramedadosCNPJ.Controls.Add(Me.txtfantasia)
        Me.FramedadosCNPJ.Controls.Add(Me.Label4)
        Me.FramedadosCNPJ.Controls.Add(Me.txtrazaosocial)
        Me.FramedadosCNPJ.Controls.Add(Me.lblrazaosocial)
        Me.FramedadosCNPJ.Location = New System.Drawing.Point(5, 39)
        Me.FramedadosCNPJ.Name = "FramedadosCNPJ"
        Me.FramedadosCNPJ.Size = New System.Drawing.Size(623, 370)
        Me.FramedadosCNPJ.TabIndex = 1
        Me.FramedadosCNPJ.Visible = False
        '
        'txttel3
        '
        Me.txttel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txttel3.Location = New System.Drawing.Point(89, 64)
        Me.txttel3.Mask = "(99)0 0000-0000"
        Me.txttel3.Name = "txttel3"
        Me.txttel3.Size = New System.Drawing.Size(172, 20)
        Me.txttel3.TabIndex = 2
        Me.txttel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(502, 291)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel2.TabIndex = 69
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "ver licença"
        '
        'txttelefone
        '
        Me.txttelefone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txttelefone.Location = New System.Drawing.Point(385, 61)
        Me.txttelefone.Mask = "(99)0 0000-0000"
        Me.txttelefone.Name = "txttelefone"
        Me.txttelefone.Size = New System.Drawing.Size(162, 20)
        Me.txttelefone.TabIndex = 3
        Me.txttelefone.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Chkconcordatermos
        '
        Me.Chkconcordatermos.AutoSize = True
        Me.Chkconcordatermos.Location = New System.Drawing.Point(89, 291)
        Me.Chkconcordatermos.Name = "Chkconcordatermos"
        Me.Chkconcordatermos.Size = New System.Drawing.Size(388, 17)
        Me.Chkconcordatermos.TabIndex = 8
        Me.Chkconcordatermos.Text = "Declaro ter lido e concordo com as condições da licença de uso do software"
        Me.Chkconcordatermos.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblemail2)
        Me.Panel2.Controls.Add(Me.txtbairro)
        Me.Panel2.Controls.Add(Me.txtemail)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtnumero)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.comboestado)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtmunicipio)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtcomplemento)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.txtcep)
        Me.Panel2.Controls.Add(Me.txtlogradouro)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Location = New System.Drawing.Point(7, 116)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(612, 157)
        Me.Panel2.TabIndex = 100
        '
        'lblemail2
        '
        Me.lblemail2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblemail2.AutoSize = True
        Me.lblemail2.Location = New System.Drawing.Point(257, 9)
        Me.lblemail2.Name = "lblemail2"
        Me.lblemail2.Size = New System.Drawing.Size(0, 13)
        Me.lblemail2.TabIndex = 73
        Me.lblemail2.Visible = False
        '
        'txtbairro
        '
        Me.txtbairro.Location = New System.Drawing.Point(341, 108)
        Me.txtbairro.MaxLength = 150
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(199, 20)
        Me.txtbairro.TabIndex = 6
        '
        'txtemail
        '
        Me.txtemail.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtemail.Location = New System.Drawing.Point(82, 133)
        Me.txtemail.MaxLength = 200
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(457, 20)
        Me.txtemail.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(287, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Bairro:"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "E-mail:"
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(428, 81)
        Me.txtnumero.MaxLength = 15
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(112, 20)
        Me.txtnumero.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(374, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Número:"
        '
        'comboestado
        '
        Me.comboestado.FormattingEnabled = True
        Me.comboestado.Location = New System.Drawing.Point(341, 29)
        Me.comboestado.Name = "comboestado"
        Me.comboestado.Size = New System.Drawing.Size(199, 21)
        Me.comboestado.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(287, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Estado:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 20)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "ENDEREÇO"
        '
        'txtmunicipio
        '
        Me.txtmunicipio.Location = New System.Drawing.Point(82, 107)
        Me.txtmunicipio.MaxLength = 150
        Me.txtmunicipio.Name = "txtmunicipio"
        Me.txtmunicipio.Size = New System.Drawing.Size(172, 20)
        Me.txtmunicipio.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 111)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Município:"
        '
        'txtcomplemento
        '
        Me.txtcomplemento.Location = New System.Drawing.Point(82, 81)
        Me.txtcomplemento.MaxLength = 30
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(263, 20)
        Me.txtcomplemento.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Complemento:"
        '
        'txtcep
        '
        Me.txtcep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtcep.Location = New System.Drawing.Point(82, 29)
        Me.txtcep.Mask = "00,000-000"
        Me.txtcep.Name = "txtcep"
        Me.txtcep.Size = New System.Drawing.Size(172, 20)
        Me.txtcep.TabIndex = 0
        Me.txtcep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtlogradouro
        '
        Me.txtlogradouro.Location = New System.Drawing.Point(82, 55)
        Me.txtlogradouro.MaxLength = 200
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(458, 20)
        Me.txtlogradouro.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Logradouro:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "CEP.:"
        '
        'CMDCOntinuaativacao
        '
        Me.CMDCOntinuaativacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.CMDCOntinuaativacao.ForeColor = System.Drawing.Color.Green
        Me.CMDCOntinuaativacao.Image = CType(resources.GetObject("CMDCOntinuaativacao.Image"), System.Drawing.Image)
        Me.CMDCOntinuaativacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDCOntinuaativacao.Location = New System.Drawing.Point(89, 317)
        Me.CMDCOntinuaativacao.Name = "CMDCOntinuaativacao"
        Me.CMDCOntinuaativacao.Size = New System.Drawing.Size(198, 43)
        Me.CMDCOntinuaativacao.TabIndex = 9
        Me.CMDCOntinuaativacao.Text = "Continuar"
        Me.CMDCOntinuaativacao.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(291, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Telefone:"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Whattsapp:"
        '
        'ChkIsento
        '
        Me.ChkIsento.AutoSize = True
        Me.ChkIsento.Checked = True
        Me.ChkIsento.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkIsento.Location = New System.Drawing.Point(553, 93)
        Me.ChkIsento.Name = "ChkIsento"
        Me.ChkIsento.Size = New System.Drawing.Size(66, 17)
        Me.ChkIsento.TabIndex = 54
        Me.ChkIsento.Text = "ISENTO"
        Me.ChkIsento.UseVisualStyleBackColor = True
        '
        'txtie
        '
        Me.txtie.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtie.Location = New System.Drawing.Point(386, 91)
        Me.txtie.MaxLength = 30
        Me.txtie.Name = "txtie"
        Me.txtie.Size = New System.Drawing.Size(161, 20)
        Me.txtie.TabIndex = 5
        Me.txtie.Text = "ISENTO"
        Me.txtie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtresponsavel
        '
        Me.txtresponsavel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtresponsavel.Location = New System.Drawing.Point(89, 90)
        Me.txtresponsavel.MaxLength = 200
        Me.txtresponsavel.Name = "txtresponsavel"
        Me.txtresponsavel.Size = New System.Drawing.Size(172, 20)
        Me.txtresponsavel.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Responsável:"
        '
        'lblie
        '
        Me.lblie.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblie.AutoSize = True
        Me.lblie.Location = New System.Drawing.Point(290, 93)
        Me.lblie.Name = "lblie"
        Me.lblie.Size = New System.Drawing.Size(97, 13)
        Me.lblie.TabIndex = 50
        Me.lblie.Text = "Inscrição Estadual:"
        '
        'txtfantasia
        '
        Me.txtfantasia.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtfantasia.Location = New System.Drawing.Point(89, 35)
        Me.txtfantasia.MaxLength = 100
        Me.txtfantasia.Name = "txtfantasia"
        Me.txtfantasia.Size = New System.Drawing.Size(458, 20)
        Me.txtfantasia.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Fantasia:"
        '
        'txtrazaosocial
        '
        Me.txtrazaosocial.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtrazaosocial.Location = New System.Drawing.Point(89, 3)
        Me.txtrazaosocial.MaxLength = 200
        Me.txtrazaosocial.Name = "txtrazaosocial"
        Me.txtrazaosocial.Size = New System.Drawing.Size(457, 20)
        Me.txtrazaosocial.TabIndex = 0
        '
        'lblrazaosocial
        '
        Me.lblrazaosocial.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblrazaosocial.AutoSize = True
        Me.lblrazaosocial.Location = New System.Drawing.Point(10, 6)
        Me.lblrazaosocial.Name = "lblrazaosocial"
        Me.lblrazaosocial.Size = New System.Drawing.Size(73, 13)
        Me.lblrazaosocial.TabIndex = 44
        Me.lblrazaosocial.Text = "Razão Social:"
        '
        'Lbltempocontador
        '
        Me.Lbltempocontador.AutoSize = True
        Me.Lbltempocontador.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltempocontador.Location = New System.Drawing.Point(427, 7)
        Me.Lbltempocontador.Name = "Lbltempocontador"
        Me.Lbltempocontador.Size = New System.Drawing.Size(203, 20)
        Me.Lbltempocontador.TabIndex = 66
        Me.Lbltempocontador.Text = "Aguarde 00 Segundos..."
        Me.Lbltempocontador.Visible = False
        '
        'LblmensagemCNPJ
        '
        Me.LblmensagemCNPJ.AutoSize = True
        Me.LblmensagemCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblmensagemCNPJ.Location = New System.Drawing.Point(427, 7)
        Me.LblmensagemCNPJ.Name = "LblmensagemCNPJ"
        Me.LblmensagemCNPJ.Size = New System.Drawing.Size(162, 24)
        Me.LblmensagemCNPJ.TabIndex = 64
        Me.LblmensagemCNPJ.Text = "CNPJ INVÁLIDO"
        Me.LblmensagemCNPJ.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "CNPJ.:"
        '
        'TxtCNPJ
        '
        Me.TxtCNPJ.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TxtCNPJ.ForeColor = System.Drawing.Color.Navy
        Me.TxtCNPJ.Location = New System.Drawing.Point(94, 12)
        Me.TxtCNPJ.Mask = "00,000,000/0000-00"
        Me.TxtCNPJ.Name = "TxtCNPJ"
        Me.TxtCNPJ.Size = New System.Drawing.Size(215, 20)
        Me.TxtCNPJ.TabIndex = 0
        Me.TxtCNPJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdConsultar
        '
        Me.CmdConsultar.Location = New System.Drawing.Point(315, 10)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(96, 23)
        Me.CmdConsultar.TabIndex = 1
        Me.CmdConsultar.Text = "&Consultar"
        Me.CmdConsultar.UseVisualStyleBackColor = True
        '
        'Linkerroativacao
        '
        Me.Linkerroativacao.AutoSize = True
        Me.Linkerroativacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Linkerroativacao.LinkColor = System.Drawing.Color.Red
        Me.Linkerroativacao.Location = New System.Drawing.Point(13, 412)
        Me.Linkerroativacao.Name = "Linkerroativacao"
        Me.Linkerroativacao.Size = New System.Drawing.Size(420, 15)
        Me.Linkerroativacao.TabIndex = 6
        Me.Linkerroativacao.TabStop = True
        Me.Linkerroativacao.Text = "Problemas com a Ativação ? Clique aqui para solicitar via e-mail"
        Me.Linkerroativacao.Visible = False
        '
        'Tempocontador
        '
        Me.Tempocontador.Interval = 1000
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FramePagamento
        '
        Me.FramePagamento.Controls.Add(Me.Button1)
        Me.FramePagamento.Controls.Add(Me.CmdContinuar)
        Me.FramePagamento.Controls.Add(Me.Label24)
        Me.FramePagamento.Controls.Add(Me.Label23)
        Me.FramePagamento.Controls.Add(Me.Label22)
        Me.FramePagamento.Controls.Add(Me.LblValorpacote)
        Me.FramePagamento.Controls.Add(Me.LblValorpacote2)
        Me.FramePagamento.Controls.Add(Me.LblValorpacote1)
        Me.FramePagamento.Controls.Add(Me.LblValorpacote0)
        Me.FramePagamento.Controls.Add(Me.Label21)
        Me.FramePagamento.Controls.Add(Me.Label20)
        Me.FramePagamento.Controls.Add(Me.RadioButton4)
        Me.FramePagamento.Controls.Add(Me.RadioButton3)
        Me.FramePagamento.Controls.Add(Me.RadioButton2)
        Me.FramePagamento.Controls.Add(Me.RadioButton1)
        Me.FramePagamento.Controls.Add(Me.PictureBox3)
        Me.FramePagamento.Controls.Add(Me.Label12)
        Me.FramePagamento.Location = New System.Drawing.Point(7, 96)
        Me.FramePagamento.Name = "FramePagamento"
        Me.FramePagamento.Size = New System.Drawing.Size(668, 370)
        Me.FramePagamento.TabIndex = 1
        Me.FramePagamento.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(437, 281)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(198, 43)
        Me.Button1.TabIndex = 88
        Me.Button1.Text = "Cancelar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CmdContinuar
        '
        Me.CmdContinuar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.CmdContinuar.ForeColor = System.Drawing.Color.Green
        Me.CmdContinuar.Image = CType(resources.GetObject("CmdContinuar.Image"), System.Drawing.Image)
        Me.CmdContinuar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdContinuar.Location = New System.Drawing.Point(108, 282)
        Me.CmdContinuar.Name = "CmdContinuar"
        Me.CmdContinuar.Size = New System.Drawing.Size(198, 43)
        Me.CmdContinuar.TabIndex = 87
        Me.CmdContinuar.Text = "Gerar Boleto"
        Me.CmdContinuar.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(539, 232)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(91, 13)
        Me.Label24.TabIndex = 86
        Me.Label24.Text = "Desconto de 15%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(539, 200)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 13)
        Me.Label23.TabIndex = 85
        Me.Label23.Text = "Desconto de 10%"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(539, 165)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 13)
        Me.Label22.TabIndex = 84
        Me.Label22.Text = "Desconto de 5%"
        '
        'LblValorpacote
        '
        Me.LblValorpacote.AutoSize = True
        Me.LblValorpacote.Location = New System.Drawing.Point(465, 232)
        Me.LblValorpacote.Name = "LblValorpacote"
        Me.LblValorpacote.Size = New System.Drawing.Size(63, 13)
        Me.LblValorpacote.TabIndex = 83
        Me.LblValorpacote.Text = "R$ 1018,98"
        '
        'LblValorpacote2
        '
        Me.LblValorpacote2.AutoSize = True
        Me.LblValorpacote2.Location = New System.Drawing.Point(464, 200)
        Me.LblValorpacote2.Name = "LblValorpacote2"
        Me.LblValorpacote2.Size = New System.Drawing.Size(51, 13)
        Me.LblValorpacote2.TabIndex = 82
        Me.LblValorpacote2.Text = "R$ 99,90"
        '
        'LblValorpacote1
        '
        Me.LblValorpacote1.AutoSize = True
        Me.LblValorpacote1.Location = New System.Drawing.Point(464, 165)
        Me.LblValorpacote1.Name = "LblValorpacote1"
        Me.LblValorpacote1.Size = New System.Drawing.Size(51, 13)
        Me.LblValorpacote1.TabIndex = 81
        Me.LblValorpacote1.Text = "R$ 99,90"
        '
        'LblValorpacote0
        '
        Me.LblValorpacote0.AutoSize = True
        Me.LblValorpacote0.Location = New System.Drawing.Point(464, 135)
        Me.LblValorpacote0.Name = "LblValorpacote0"
        Me.LblValorpacote0.Size = New System.Drawing.Size(51, 13)
        Me.LblValorpacote0.TabIndex = 80
        Me.LblValorpacote0.Text = "R$ 99,90"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(460, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 79
        Me.Label21.Text = "Valores"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(83, 102)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 13)
        Me.Label20.TabIndex = 78
        Me.Label20.Text = "Planos"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(83, 230)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(265, 17)
        Me.RadioButton4.TabIndex = 77
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Assinatura Anual do Sistema Ponto Digital ( 1 Ano )"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(84, 198)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(332, 17)
        Me.RadioButton3.TabIndex = 76
        Me.RadioButton3.Text = "Assinatura por (6)seis Meses do Sistema Ponto Digital ( 6 Meses )"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(84, 165)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(295, 17)
        Me.RadioButton2.TabIndex = 75
        Me.RadioButton2.Text = "Assinatura Trimestral do Sistema Ponto Digital ( 3 Meses )"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(84, 133)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(273, 17)
        Me.RadioButton1.TabIndex = 74
        Me.RadioButton1.Text = "Assinatura Mensal do Sistema Ponto Digital ( 1 Mês )"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(169, 71)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 73
        Me.PictureBox3.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(231, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(393, 33)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Assinatura do Ponto Digital"
        '
        'FramePagamentoatendimentoonline
        '
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Button2)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.CMDGerapagamentoAgendamento)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label11)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label25)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label26)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label31)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label32)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.PictureBox4)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label33)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label27)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label28)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label29)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Label30)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Optpacoteagendamento3)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Optpacoteagendamento2)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Optpacoteagendamento1)
        Me.FramePagamentoatendimentoonline.Controls.Add(Me.Optpacoteagendamento0)
        Me.FramePagamentoatendimentoonline.Location = New System.Drawing.Point(7, 53)
        Me.FramePagamentoatendimentoonline.Name = "FramePagamentoatendimentoonline"
        Me.FramePagamentoatendimentoonline.Size = New System.Drawing.Size(668, 370)
        Me.FramePagamentoatendimentoonline.TabIndex = 2
        Me.FramePagamentoatendimentoonline.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(466, 320)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(198, 43)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "Cancelar"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CMDGerapagamentoAgendamento
        '
        Me.CMDGerapagamentoAgendamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.CMDGerapagamentoAgendamento.ForeColor = System.Drawing.Color.Green
        Me.CMDGerapagamentoAgendamento.Image = CType(resources.GetObject("CMDGerapagamentoAgendamento.Image"), System.Drawing.Image)
        Me.CMDGerapagamentoAgendamento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDGerapagamentoAgendamento.Location = New System.Drawing.Point(107, 269)
        Me.CMDGerapagamentoAgendamento.Name = "CMDGerapagamentoAgendamento"
        Me.CMDGerapagamentoAgendamento.Size = New System.Drawing.Size(271, 43)
        Me.CMDGerapagamentoAgendamento.TabIndex = 87
        Me.CMDGerapagamentoAgendamento.Text = "Realizar Pagamento"
        Me.CMDGerapagamentoAgendamento.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(539, 232)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(91, 13)
        Me.Label11.TabIndex = 86
        Me.Label11.Text = "Desconto de 20%"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(539, 200)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 13)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "Desconto de 10%"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(539, 165)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 13)
        Me.Label26.TabIndex = 84
        Me.Label26.Text = "Desconto de 5%"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(460, 108)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 13)
        Me.Label31.TabIndex = 79
        Me.Label31.Text = "Valores"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(83, 108)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(39, 13)
        Me.Label32.TabIndex = 78
        Me.Label32.Text = "Planos"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(266, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(150, 62)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 73
        Me.PictureBox4.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(78, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(445, 25)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Assinatura do Aplicativo ""Agenda Online"""
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(465, 232)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 13)
        Me.Label27.TabIndex = 83
        Me.Label27.Text = "R$ 575,00"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(464, 200)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(57, 13)
        Me.Label28.TabIndex = 82
        Me.Label28.Text = "R$ 323,00"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(464, 165)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 13)
        Me.Label29.TabIndex = 81
        Me.Label29.Text = "R$ 170,00"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(464, 135)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(51, 13)
        Me.Label30.TabIndex = 80
        Me.Label30.Text = "R$ 59,90"
        '
        'Optpacoteagendamento3
        '
        Me.Optpacoteagendamento3.AutoSize = True
        Me.Optpacoteagendamento3.Checked = True
        Me.Optpacoteagendamento3.Location = New System.Drawing.Point(83, 230)
        Me.Optpacoteagendamento3.Name = "Optpacoteagendamento3"
        Me.Optpacoteagendamento3.Size = New System.Drawing.Size(304, 17)
        Me.Optpacoteagendamento3.TabIndex = 77
        Me.Optpacoteagendamento3.TabStop = True
        Me.Optpacoteagendamento3.Text = "Assinatura Anual do Sistema Agendamento Online ( 1 Ano )"
        Me.Optpacoteagendamento3.UseVisualStyleBackColor = True
        '
        'Optpacoteagendamento2
        '
        Me.Optpacoteagendamento2.AutoSize = True
        Me.Optpacoteagendamento2.Location = New System.Drawing.Point(84, 198)
        Me.Optpacoteagendamento2.Name = "Optpacoteagendamento2"
        Me.Optpacoteagendamento2.Size = New System.Drawing.Size(371, 17)
        Me.Optpacoteagendamento2.TabIndex = 76
        Me.Optpacoteagendamento2.Text = "Assinatura por (6)seis Meses do Sistema Agendamento Online ( 6 Meses )"
        Me.Optpacoteagendamento2.UseVisualStyleBackColor = True
        '
        'Optpacoteagendamento1
        '
        Me.Optpacoteagendamento1.AutoSize = True
        Me.Optpacoteagendamento1.Location = New System.Drawing.Point(84, 165)
        Me.Optpacoteagendamento1.Name = "Optpacoteagendamento1"
        Me.Optpacoteagendamento1.Size = New System.Drawing.Size(334, 17)
        Me.Optpacoteagendamento1.TabIndex = 75
        Me.Optpacoteagendamento1.Text = "Assinatura Trimestral do Sistema Agendamento Online ( 3 Meses )"
        Me.Optpacoteagendamento1.UseVisualStyleBackColor = True
        '
        'Optpacoteagendamento0
        '
        Me.Optpacoteagendamento0.AutoSize = True
        Me.Optpacoteagendamento0.Location = New System.Drawing.Point(84, 133)
        Me.Optpacoteagendamento0.Name = "Optpacoteagendamento0"
        Me.Optpacoteagendamento0.Size = New System.Drawing.Size(312, 17)
        Me.Optpacoteagendamento0.TabIndex = 74
        Me.Optpacoteagendamento0.Text = "Assinatura Mensal do Sistema Agendamento Online ( 1 Mês )"
        Me.Optpacoteagendamento0.UseVisualStyleBackColor = True
        '
        'FrameassinapontoX
        '
        Me.FrameassinapontoX.Controls.Add(Me.Framesolicitarboleto)
        Me.FrameassinapontoX.Controls.Add(Me.PictureBox1)
        Me.FrameassinapontoX.Controls.Add(Me.Label43)
        Me.FrameassinapontoX.Location = New System.Drawing.Point(3, 69)
        Me.FrameassinapontoX.Name = "FrameassinapontoX"
        Me.FrameassinapontoX.Size = New System.Drawing.Size(668, 370)
        Me.FrameassinapontoX.TabIndex = 5
        Me.FrameassinapontoX.Visible = False
        '
        'Framesolicitarboleto
        '
        Me.Framesolicitarboleto.Controls.Add(Me.CMDPIX)
        Me.Framesolicitarboleto.Controls.Add(Me.Frameplanoscomlimites)
        Me.Framesolicitarboleto.Controls.Add(Me.Cmdcancelasolictacao)
        Me.Framesolicitarboleto.Controls.Add(Me.Cmdsolicitaboleto)
        Me.Framesolicitarboleto.Controls.Add(Me.Frameporfuncionario)
        Me.Framesolicitarboleto.Location = New System.Drawing.Point(30, 95)
        Me.Framesolicitarboleto.Name = "Framesolicitarboleto"
        Me.Framesolicitarboleto.Size = New System.Drawing.Size(614, 251)
        Me.Framesolicitarboleto.TabIndex = 89
        Me.Framesolicitarboleto.Visible = False
        '
        'CMDPIX
        '
        Me.CMDPIX.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.CMDPIX.ForeColor = System.Drawing.Color.Green
        Me.CMDPIX.Image = CType(resources.GetObject("CMDPIX.Image"), System.Drawing.Image)
        Me.CMDPIX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDPIX.Location = New System.Drawing.Point(19, 202)
        Me.CMDPIX.Name = "CMDPIX"
        Me.CMDPIX.Size = New System.Drawing.Size(234, 43)
        Me.CMDPIX.TabIndex = 96
        Me.CMDPIX.Text = "Pagar com PIX"
        Me.CMDPIX.UseVisualStyleBackColor = True
        '
        'Frameplanoscomlimites
        '
        Me.Frameplanoscomlimites.Controls.Add(Me.Label41)
        Me.Frameplanoscomlimites.Controls.Add(Me.lBLopcaopontoate1000)
        Me.Frameplanoscomlimites.Controls.Add(Me.lBLopcaopontoate100)
        Me.Frameplanoscomlimites.Controls.Add(Me.lBLopcaopontoate50)
        Me.Frameplanoscomlimites.Controls.Add(Me.lBLopcaopontoate20)
        Me.Frameplanoscomlimites.Controls.Add(Me.Label39)
        Me.Frameplanoscomlimites.Controls.Add(Me.Label40)
        Me.Frameplanoscomlimites.Controls.Add(Me.optopcaopontoate1000)
        Me.Frameplanoscomlimites.Controls.Add(Me.optopcaopontoate100)
        Me.Frameplanoscomlimites.Controls.Add(Me.optopcaopontoate50)
        Me.Frameplanoscomlimites.Controls.Add(Me.optopcaopontoate20)
        Me.Frameplanoscomlimites.Location = New System.Drawing.Point(19, 6)
        Me.Frameplanoscomlimites.Name = "Frameplanoscomlimites"
        Me.Frameplanoscomlimites.Size = New System.Drawing.Size(592, 189)
        Me.Frameplanoscomlimites.TabIndex = 95
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(3, 144)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(575, 41)
        Me.Label41.TabIndex = 94
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'lBLopcaopontoate1000
        '
        Me.lBLopcaopontoate1000.AutoSize = True
        Me.lBLopcaopontoate1000.Location = New System.Drawing.Point(411, 120)
        Me.lBLopcaopontoate1000.Name = "lBLopcaopontoate1000"
        Me.lBLopcaopontoate1000.Size = New System.Drawing.Size(57, 13)
        Me.lBLopcaopontoate1000.TabIndex = 93
        Me.lBLopcaopontoate1000.Text = "R$ 499,90"
        '
        'lBLopcaopontoate100
        '
        Me.lBLopcaopontoate100.AutoSize = True
        Me.lBLopcaopontoate100.Location = New System.Drawing.Point(410, 88)
        Me.lBLopcaopontoate100.Name = "lBLopcaopontoate100"
        Me.lBLopcaopontoate100.Size = New System.Drawing.Size(57, 13)
        Me.lBLopcaopontoate100.TabIndex = 92
        Me.lBLopcaopontoate100.Text = "R$ 159,90"
        '
        'lBLopcaopontoate50
        '
        Me.lBLopcaopontoate50.AutoSize = True
        Me.lBLopcaopontoate50.Location = New System.Drawing.Point(410, 53)
        Me.lBLopcaopontoate50.Name = "lBLopcaopontoate50"
        Me.lBLopcaopontoate50.Size = New System.Drawing.Size(51, 13)
        Me.lBLopcaopontoate50.TabIndex = 91
        Me.lBLopcaopontoate50.Text = "R$ 99,90"
        '
        'lBLopcaopontoate20
        '
        Me.lBLopcaopontoate20.AutoSize = True
        Me.lBLopcaopontoate20.Location = New System.Drawing.Point(410, 23)
        Me.lBLopcaopontoate20.Name = "lBLopcaopontoate20"
        Me.lBLopcaopontoate20.Size = New System.Drawing.Size(51, 13)
        Me.lBLopcaopontoate20.TabIndex = 90
        Me.lBLopcaopontoate20.Text = "R$ 59,90"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(405, 2)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(42, 13)
        Me.Label39.TabIndex = 89
        Me.Label39.Text = "Valores"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(28, 1)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(39, 13)
        Me.Label40.TabIndex = 88
        Me.Label40.Text = "Planos"
        '
        'optopcaopontoate1000
        '
        Me.optopcaopontoate1000.AutoSize = True
        Me.optopcaopontoate1000.Location = New System.Drawing.Point(29, 118)
        Me.optopcaopontoate1000.Name = "optopcaopontoate1000"
        Me.optopcaopontoate1000.Size = New System.Drawing.Size(201, 17)
        Me.optopcaopontoate1000.TabIndex = 87
        Me.optopcaopontoate1000.Text = "Controle até 1000 funcionários Ativos"
        Me.optopcaopontoate1000.UseVisualStyleBackColor = True
        '
        'optopcaopontoate100
        '
        Me.optopcaopontoate100.AutoSize = True
        Me.optopcaopontoate100.Location = New System.Drawing.Point(30, 86)
        Me.optopcaopontoate100.Name = "optopcaopontoate100"
        Me.optopcaopontoate100.Size = New System.Drawing.Size(199, 17)
        Me.optopcaopontoate100.TabIndex = 86
        Me.optopcaopontoate100.Text = "Controlar Até 100 funcionários Ativos"
        Me.optopcaopontoate100.UseVisualStyleBackColor = True
        '
        'optopcaopontoate50
        '
        Me.optopcaopontoate50.AutoSize = True
        Me.optopcaopontoate50.Location = New System.Drawing.Point(30, 53)
        Me.optopcaopontoate50.Name = "optopcaopontoate50"
        Me.optopcaopontoate50.Size = New System.Drawing.Size(192, 17)
        Me.optopcaopontoate50.TabIndex = 85
        Me.optopcaopontoate50.Text = "Controlar até 50 funcionários Ativos"
        Me.optopcaopontoate50.UseVisualStyleBackColor = True
        '
        'optopcaopontoate20
        '
        Me.optopcaopontoate20.AutoSize = True
        Me.optopcaopontoate20.Checked = True
        Me.optopcaopontoate20.Location = New System.Drawing.Point(30, 21)
        Me.optopcaopontoate20.Name = "optopcaopontoate20"
        Me.optopcaopontoate20.Size = New System.Drawing.Size(195, 17)
        Me.optopcaopontoate20.TabIndex = 84
        Me.optopcaopontoate20.TabStop = True
        Me.optopcaopontoate20.Text = "Controlar até 20 Funcionários Ativos"
        Me.optopcaopontoate20.UseVisualStyleBackColor = True
        '
        'Cmdcancelasolictacao
        '
        Me.Cmdcancelasolictacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Cmdcancelasolictacao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmdcancelasolictacao.Image = CType(resources.GetObject("Cmdcancelasolictacao.Image"), System.Drawing.Image)
        Me.Cmdcancelasolictacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdcancelasolictacao.Location = New System.Drawing.Point(447, 201)
        Me.Cmdcancelasolictacao.Name = "Cmdcancelasolictacao"
        Me.Cmdcancelasolictacao.Size = New System.Drawing.Size(162, 43)
        Me.Cmdcancelasolictacao.TabIndex = 88
        Me.Cmdcancelasolictacao.Text = "Cancelar"
        Me.Cmdcancelasolictacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdcancelasolictacao.UseVisualStyleBackColor = True
        '
        'Cmdsolicitaboleto
        '
        Me.Cmdsolicitaboleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Cmdsolicitaboleto.ForeColor = System.Drawing.Color.Green
        Me.Cmdsolicitaboleto.Image = CType(resources.GetObject("Cmdsolicitaboleto.Image"), System.Drawing.Image)
        Me.Cmdsolicitaboleto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdsolicitaboleto.Location = New System.Drawing.Point(257, 201)
        Me.Cmdsolicitaboleto.Name = "Cmdsolicitaboleto"
        Me.Cmdsolicitaboleto.Size = New System.Drawing.Size(185, 43)
        Me.Cmdsolicitaboleto.TabIndex = 87
        Me.Cmdsolicitaboleto.Text = "Solicitar Boleto"
        Me.Cmdsolicitaboleto.UseVisualStyleBackColor = True
        '
        'Frameporfuncionario
        '
        Me.Frameporfuncionario.Controls.Add(Me.lblpacoteminimo)
        Me.Frameporfuncionario.Controls.Add(Me.lbltotal)
        Me.Frameporfuncionario.Controls.Add(Me.Label36)
        Me.Frameporfuncionario.Controls.Add(Me.lblvalorporfuncionario)
        Me.Frameporfuncionario.Controls.Add(Me.Label34)
        Me.Frameporfuncionario.Controls.Add(Me.Lbltotalfunccad)
        Me.Frameporfuncionario.Controls.Add(Me.Label42)
        Me.Frameporfuncionario.Location = New System.Drawing.Point(24, 17)
        Me.Frameporfuncionario.Name = "Frameporfuncionario"
        Me.Frameporfuncionario.Size = New System.Drawing.Size(573, 126)
        Me.Frameporfuncionario.TabIndex = 94
        Me.Frameporfuncionario.Visible = False
        '
        'lblpacoteminimo
        '
        Me.lblpacoteminimo.AutoSize = True
        Me.lblpacoteminimo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblpacoteminimo.Location = New System.Drawing.Point(216, 110)
        Me.lblpacoteminimo.Name = "lblpacoteminimo"
        Me.lblpacoteminimo.Size = New System.Drawing.Size(261, 13)
        Me.lblpacoteminimo.TabIndex = 93
        Me.lblpacoteminimo.Text = "* Pacote mínimo para cadastro de até 10 funcionários"
        Me.lblpacoteminimo.Visible = False
        '
        'lbltotal
        '
        Me.lbltotal.AutoSize = True
        Me.lbltotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(207, 82)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(30, 24)
        Me.lbltotal.TabIndex = 92
        Me.lbltotal.Text = "00"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(22, 82)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(179, 24)
        Me.Label36.TabIndex = 91
        Me.Label36.Text = "Total a ser Pago: R$"
        '
        'lblvalorporfuncionario
        '
        Me.lblvalorporfuncionario.AutoSize = True
        Me.lblvalorporfuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalorporfuncionario.Location = New System.Drawing.Point(245, 47)
        Me.lblvalorporfuncionario.Name = "lblvalorporfuncionario"
        Me.lblvalorporfuncionario.Size = New System.Drawing.Size(30, 24)
        Me.lblvalorporfuncionario.TabIndex = 90
        Me.lblvalorporfuncionario.Text = "00"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(21, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(218, 24)
        Me.Label34.TabIndex = 89
        Me.Label34.Text = "Valor por funcionário: R$"
        '
        'Lbltotalfunccad
        '
        Me.Lbltotalfunccad.AutoSize = True
        Me.Lbltotalfunccad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltotalfunccad.Location = New System.Drawing.Point(335, 16)
        Me.Lbltotalfunccad.Name = "Lbltotalfunccad"
        Me.Lbltotalfunccad.Size = New System.Drawing.Size(30, 24)
        Me.Lbltotalfunccad.TabIndex = 79
        Me.Lbltotalfunccad.Text = "00"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(22, 15)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(307, 24)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Total de Funcionários Cadastrados:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(169, 71)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 73
        Me.PictureBox1.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(208, 40)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(431, 33)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "Assinatura do Ponto Digital  X"
        '
        'FramePIX
        '
        Me.FramePIX.Controls.Add(Me.PicPIX)
        Me.FramePIX.Controls.Add(Me.Cmdcancelapix)
        Me.FramePIX.Location = New System.Drawing.Point(147, 3)
        Me.FramePIX.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.FramePIX.Name = "FramePIX"
        Me.FramePIX.Size = New System.Drawing.Size(370, 447)
        Me.FramePIX.TabIndex = 96
        Me.FramePIX.Visible = False
        '
        'PicPIX
        '
        Me.PicPIX.Location = New System.Drawing.Point(55, 9)
        Me.PicPIX.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicPIX.Name = "PicPIX"
        Me.PicPIX.Size = New System.Drawing.Size(281, 379)
        Me.PicPIX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPIX.TabIndex = 90
        Me.PicPIX.TabStop = False
        '
        'Cmdcancelapix
        '
        Me.Cmdcancelapix.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Cmdcancelapix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmdcancelapix.Image = CType(resources.GetObject("Cmdcancelapix.Image"), System.Drawing.Image)
        Me.Cmdcancelapix.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdcancelapix.Location = New System.Drawing.Point(55, 393)
        Me.Cmdcancelapix.Name = "Cmdcancelapix"
        Me.Cmdcancelapix.Size = New System.Drawing.Size(281, 43)
        Me.Cmdcancelapix.TabIndex = 89
        Me.Cmdcancelapix.Text = "Cancelar"
        Me.Cmdcancelapix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdcancelapix.UseVisualStyleBackColor = True
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(140, 216)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(371, 184)
        Me.CarbonCarregando1.TabIndex = 90
        Me.CarbonCarregando1.Visible = False
        '
        'FrmAtivarUso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(683, 600)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.Controls.Add(Me.FramePIX)
        Me.Controls.Add(Me.FrameassinapontoX)
        Me.Controls.Add(Me.FramePagamentoatendimentoonline)
        Me.Controls.Add(Me.FramePagamento)
        Me.Controls.Add(Me.FrameAtiva)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmAtivarUso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ativando o Aplicativo - Carbon Services"
        Me.FrameAtiva.ResumeLayout(False)
        Me.FrameAtiva.PerformLayout()
        CType(Me.PicLogoEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Framecontinua02.ResumeLayout(False)
        Me.Framecontinua02.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePagina01.ResumeLayout(False)
        Me.FramePagina01.PerformLayout()
        Me.FramedadosCNPJ.ResumeLayout(False)
        Me.FramedadosCNPJ.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePagamento.ResumeLayout(False)
        Me.FramePagamento.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePagamentoatendimentoonline.ResumeLayout(False)
        Me.FramePagamentoatendimentoonline.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameassinapontoX.ResumeLayout(False)
        Me.FrameassinapontoX.PerformLayout()
        Me.Framesolicitarboleto.ResumeLayout(False)
        Me.Frameplanoscomlimites.ResumeLayout(False)
        Me.Frameplanoscomlimites.PerformLayout()
        Me.Frameporfuncionario.ResumeLayout(False)
        Me.Frameporfuncionario.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePIX.ResumeLayout(False)
        CType(Me.PicPIX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameAtiva As Panel
    Friend WithEvents Linkerroativacao As LinkLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents CmdConsultar As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtie As TextBox
    Friend WithEvents txtresponsavel As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents lblie As Label
    Friend WithEvents TxtCNPJ As MaskedTextBox
    Friend WithEvents txtfantasia As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtrazaosocial As TextBox
    Friend WithEvents lblrazaosocial As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ChkIsento As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents txtmunicipio As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtcomplemento As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtcep As MaskedTextBox
    Friend WithEvents txtlogradouro As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtbairro As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtnumero As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents comboestado As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtemail As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txttel3 As MaskedTextBox
    Friend WithEvents txttelefone As MaskedTextBox
    Friend WithEvents LblmensagemCNPJ As Label
    Friend WithEvents FramedadosCNPJ As Panel
    Friend WithEvents Lbltempocontador As Label
    Friend WithEvents Tempocontador As Timer
    Friend WithEvents CMDCOntinuaativacao As Button
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Chkconcordatermos As CheckBox
    Friend WithEvents FramePagina01 As Panel
    Friend WithEvents Framecontinua02 As Panel
    Friend WithEvents Linkemaildaempresa As LinkLabel
    Friend WithEvents CMdconcluir As Button
    Friend WithEvents Txtcodigoconfirma As TextBox
    Friend WithEvents Lblstatus As Label
    Friend WithEvents LBLINFO As Label
    Friend WithEvents epErro As ErrorProvider
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lblemail2 As Label
    Friend WithEvents FramePagamento As Panel
    Friend WithEvents CmdContinuar As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents LblValorpacote As Label
    Friend WithEvents LblValorpacote2 As Label
    Friend WithEvents LblValorpacote1 As Label
    Friend WithEvents LblValorpacote0 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents CmdVoltar As Button
    Friend WithEvents FramePagamentoatendimentoonline As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents CMDGerapagamentoAgendamento As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Optpacoteagendamento3 As RadioButton
    Friend WithEvents Optpacoteagendamento2 As RadioButton
    Friend WithEvents Optpacoteagendamento1 As RadioButton
    Friend WithEvents Optpacoteagendamento0 As RadioButton
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label33 As Label
    Friend WithEvents PicLogoEmpresa As PictureBox
    Friend WithEvents Comboplataforma As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents FrameassinapontoX As Panel
    Friend WithEvents Cmdcancelasolictacao As Button
    Friend WithEvents Cmdsolicitaboleto As Button
    Friend WithEvents Lbltotalfunccad As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Framesolicitarboleto As Panel
    Friend WithEvents lblpacoteminimo As Label
    Friend WithEvents lbltotal As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents lblvalorporfuncionario As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Frameplanoscomlimites As Panel
    Friend WithEvents lBLopcaopontoate1000 As Label
    Friend WithEvents lBLopcaopontoate100 As Label
    Friend WithEvents lBLopcaopontoate50 As Label
    Friend WithEvents lBLopcaopontoate20 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents optopcaopontoate1000 As RadioButton
    Friend WithEvents optopcaopontoate100 As RadioButton
    Friend WithEvents optopcaopontoate50 As RadioButton
    Friend WithEvents optopcaopontoate20 As RadioButton
    Friend WithEvents Frameporfuncionario As Panel
    Friend WithEvents Label41 As Label
    Friend WithEvents CarbonCarregando1 As CarbonFind.CarbonCarregando
    Friend WithEvents FramePIX As Panel
    Friend WithEvents PicPIX As PictureBox
    Friend WithEvents Cmdcancelapix As Button
    Friend WithEvents CMDPIX As Button
End Class
