Partial Class FrmMensagens
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMensagens))
        Me.FrameQRCODE = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Linkqrcode = New System.Windows.Forms.LinkLabel()
        Me.PICQR = New System.Windows.Forms.PictureBox()
        Me.FrameUtilitarios = New System.Windows.Forms.Panel()
        Me.FrameCNPJCertificado = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtCNPJCERTIFICADO = New System.Windows.Forms.TextBox()
        Me.TabUtilitarios = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.frameusuario = New System.Windows.Forms.Panel()
        Me.cmdexecutafuncao = New System.Windows.Forms.Button()
        Me.cmdbuscausuario = New System.Windows.Forms.Button()
        Me.txtnomeusuario = New System.Windows.Forms.TextBox()
        Me.txtcodusuario = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.framedata = New System.Windows.Forms.Panel()
        Me.txtdata = New System.Windows.Forms.MaskedTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmdexcluiapresentacoes = New System.Windows.Forms.Button()
        Me.CmdValidaCOmprovante = New System.Windows.Forms.Button()
        Me.Cmdsincronizaoffline = New System.Windows.Forms.Button()
        Me.cmdrestaurafuncionarioexcluido = New System.Windows.Forms.Button()
        Me.cmdatualizaoffline = New System.Windows.Forms.Button()
        Me.lbloquedeseja = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Cmdselecioneafd = New System.Windows.Forms.Button()
        Me.CMdinicianovaimportacao = New System.Windows.Forms.Button()
        Me.frameinicial = New System.Windows.Forms.Panel()
        Me.chkrealizacadastro = New System.Windows.Forms.CheckBox()
        Me.lblnomefuncionario = New System.Windows.Forms.Label()
        Me.Chkutilizamatricula = New System.Windows.Forms.CheckBox()
        Me.txtpis = New System.Windows.Forms.TextBox()
        Me.frameperiodo = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.combodia1 = New System.Windows.Forms.ComboBox()
        Me.comboano1 = New System.Windows.Forms.ComboBox()
        Me.combomes1 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.combodia = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.comboano = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.combomes = New System.Windows.Forms.ComboBox()
        Me.chkselecionaperiodo = New System.Windows.Forms.CheckBox()
        Me.chkselecionapis = New System.Windows.Forms.CheckBox()
        Me.resultados = New System.Windows.Forms.TreeView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ChkSomenteativos = New System.Windows.Forms.CheckBox()
        Me.CMdGerarArquivoEJ = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.comboempresas = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.combodia3 = New System.Windows.Forms.ComboBox()
        Me.comboano3 = New System.Windows.Forms.ComboBox()
        Me.combomes3 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Combodia2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.comboano2 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.combomes2 = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ChkSomenteAtivos1 = New System.Windows.Forms.CheckBox()
        Me.CmdGerarArquivoAFD = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.comboempresas0 = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.combodia5 = New System.Windows.Forms.ComboBox()
        Me.comboano5 = New System.Windows.Forms.ComboBox()
        Me.combomes5 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.combodia4 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.comboano4 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.combomes4 = New System.Windows.Forms.ComboBox()
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.FrameSensor = New System.Windows.Forms.Panel()
        Me.CmdSaiBio = New System.Windows.Forms.Button()
        Me.PicLeitorDetectado = New System.Windows.Forms.PictureBox()
        Me.lblleitordescrito = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmdAutoDetectaLeitor = New System.Windows.Forms.Button()
        Me.FrameQRCODE.SuspendLayout()
        CType(Me.PICQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameUtilitarios.SuspendLayout()
        Me.FrameCNPJCertificado.SuspendLayout()
        Me.TabUtilitarios.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.frameusuario.SuspendLayout()
        Me.framedata.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.frameinicial.SuspendLayout()
        Me.frameperiodo.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.FrameSensor.SuspendLayout()
        CType(Me.PicLeitorDetectado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameQRCODE
        '
        Me.FrameQRCODE.BackColor = System.Drawing.Color.White
        Me.FrameQRCODE.BackgroundImage = CType(resources.GetObject("FrameQRCODE.BackgroundImage"), System.Drawing.Image)
        Me.FrameQRCODE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FrameQRCODE.Controls.Add(Me.Label1)
        Me.FrameQRCODE.Controls.Add(Me.Linkqrcode)
        Me.FrameQRCODE.Controls.Add(Me.PICQR)
        Me.FrameQRCODE.Location = New System.Drawing.Point(12, 26)
        Me.FrameQRCODE.Name = "FrameQRCODE"
        Me.FrameQRCODE.Size = New System.Drawing.Size(674, 384)
        Me.FrameQRCODE.TabIndex = 4
        Me.FrameQRCODE.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(259, 218)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Aponte para Câmera do celular"
        '
        'Linkqrcode
        '
        Me.Linkqrcode.AutoSize = True
        Me.Linkqrcode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Linkqrcode.Location = New System.Drawing.Point(17, 262)
        Me.Linkqrcode.Name = "Linkqrcode"
        Me.Linkqrcode.Size = New System.Drawing.Size(69, 15)
        Me.Linkqrcode.TabIndex = 1
        Me.Linkqrcode.TabStop = True
        Me.Linkqrcode.Text = "LinkLabel1"
        '
        'PICQR
        '
        Me.PICQR.Location = New System.Drawing.Point(235, 27)
        Me.PICQR.Name = "PICQR"
        Me.PICQR.Size = New System.Drawing.Size(204, 188)
        Me.PICQR.TabIndex = 0
        Me.PICQR.TabStop = False
        '
        'FrameUtilitarios
        '
        Me.FrameUtilitarios.Controls.Add(Me.FrameCNPJCertificado)
        Me.FrameUtilitarios.Controls.Add(Me.TabUtilitarios)
        Me.FrameUtilitarios.Location = New System.Drawing.Point(6, 10)
        Me.FrameUtilitarios.Name = "FrameUtilitarios"
        Me.FrameUtilitarios.Size = New System.Drawing.Size(691, 494)
        Me.FrameUtilitarios.TabIndex = 5
        '
        'FrameCNPJCertificado
        '
        Me.FrameCNPJCertificado.Controls.Add(Me.Label19)
        Me.FrameCNPJCertificado.Controls.Add(Me.TxtCNPJCERTIFICADO)
        Me.FrameCNPJCertificado.Location = New System.Drawing.Point(42, 379)
        Me.FrameCNPJCertificado.Name = "FrameCNPJCertificado"
        Me.FrameCNPJCertificado.Size = New System.Drawing.Size(251, 49)
        Me.FrameCNPJCertificado.TabIndex = 61
        Me.FrameCNPJCertificado.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(137, 13)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "CNPJ do Certificado Digital:"
        '
        'TxtCNPJCERTIFICADO
        '
        Me.TxtCNPJCERTIFICADO.Location = New System.Drawing.Point(23, 23)
        Me.TxtCNPJCERTIFICADO.Name = "TxtCNPJCERTIFICADO"
        Me.TxtCNPJCERTIFICADO.Size = New System.Drawing.Size(170, 20)
        Me.TxtCNPJCERTIFICADO.TabIndex = 60
        '
        'TabUtilitarios
        '
        Me.TabUtilitarios.Controls.Add(Me.TabPage1)
        Me.TabUtilitarios.Controls.Add(Me.TabPage2)
        Me.TabUtilitarios.Controls.Add(Me.TabPage3)
        Me.TabUtilitarios.Controls.Add(Me.TabPage4)
        Me.TabUtilitarios.Location = New System.Drawing.Point(9, 10)
        Me.TabUtilitarios.Name = "TabUtilitarios"
        Me.TabUtilitarios.SelectedIndex = 0
        Me.TabUtilitarios.Size = New System.Drawing.Size(671, 364)
        Me.TabUtilitarios.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.frameusuario)
        Me.TabPage1.Controls.Add(Me.framedata)
        Me.TabPage1.Controls.Add(Me.cmdexcluiapresentacoes)
        Me.TabPage1.Controls.Add(Me.CmdValidaCOmprovante)
        Me.TabPage1.Controls.Add(Me.Cmdsincronizaoffline)
        Me.TabPage1.Controls.Add(Me.cmdrestaurafuncionarioexcluido)
        Me.TabPage1.Controls.Add(Me.cmdatualizaoffline)
        Me.TabPage1.Controls.Add(Me.lbloquedeseja)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(663, 338)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Utilitários"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'frameusuario
        '
        Me.frameusuario.BackColor = System.Drawing.Color.Transparent
        Me.frameusuario.Controls.Add(Me.cmdexecutafuncao)
        Me.frameusuario.Controls.Add(Me.cmdbuscausuario)
        Me.frameusuario.Controls.Add(Me.txtnomeusuario)
        Me.frameusuario.Controls.Add(Me.txtcodusuario)
        Me.frameusuario.Controls.Add(Me.Label21)
        Me.frameusuario.Location = New System.Drawing.Point(430, 145)
        Me.frameusuario.Name = "frameusuario"
        Me.frameusuario.Size = New System.Drawing.Size(230, 162)
        Me.frameusuario.TabIndex = 92
        Me.frameusuario.Visible = False
        '
        'cmdexecutafuncao
        '
        Me.cmdexecutafuncao.Image = CType(resources.GetObject("cmdexecutafuncao.Image"), System.Drawing.Image)
        Me.cmdexecutafuncao.Location = New System.Drawing.Point(8, 99)
        Me.cmdexecutafuncao.Name = "cmdexecutafuncao"
        Me.cmdexecutafuncao.Size = New System.Drawing.Size(217, 42)
        Me.cmdexecutafuncao.TabIndex = 88
        Me.cmdexecutafuncao.Text = "Executar Função"
        Me.cmdexecutafuncao.UseVisualStyleBackColor = True
        '
        'cmdbuscausuario
        '
        Me.cmdbuscausuario.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscausuario.Image = CType(resources.GetObject("cmdbuscausuario.Image"), System.Drawing.Image)
        Me.cmdbuscausuario.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscausuario.Location = New System.Drawing.Point(5, 57)
        Me.cmdbuscausuario.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdbuscausuario.Name = "cmdbuscausuario"
        Me.cmdbuscausuario.Size = New System.Drawing.Size(125, 27)
        Me.cmdbuscausuario.TabIndex = 1
        Me.cmdbuscausuario.Text = "&Buscar"
        Me.cmdbuscausuario.UseVisualStyleBackColor = True
        Me.cmdbuscausuario.Visible = False
        '
        'txtnomeusuario
        '
        Me.txtnomeusuario.Location = New System.Drawing.Point(5, 34)
        Me.txtnomeusuario.Margin = New System.Windows.Forms.Padding(5)
        Me.txtnomeusuario.Name = "txtnomeusuario"
        Me.txtnomeusuario.Size = New System.Drawing.Size(220, 20)
        Me.txtnomeusuario.TabIndex = 47
        '
        'txtcodusuario
        '
        Me.txtcodusuario.Location = New System.Drawing.Point(58, 10)
        Me.txtcodusuario.Margin = New System.Windows.Forms.Padding(5)
        Me.txtcodusuario.MaxLength = 8
        Me.txtcodusuario.Name = "txtcodusuario"
        Me.txtcodusuario.Size = New System.Drawing.Size(48, 20)
        Me.txtcodusuario.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(2, 13)
        Me.Label21.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Usuário:"
        '
        'framedata
        '
        Me.framedata.Controls.Add(Me.txtdata)
        Me.framedata.Controls.Add(Me.Label20)
        Me.framedata.Location = New System.Drawing.Point(430, 62)
        Me.framedata.Name = "framedata"
        Me.framedata.Size = New System.Drawing.Size(218, 77)
        Me.framedata.TabIndex = 99
        Me.framedata.Visible = False
        '
        'txtdata
        '
        Me.txtdata.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtdata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtdata.Location = New System.Drawing.Point(16, 32)
        Me.txtdata.Mask = "00/00/0000"
        Me.txtdata.Name = "txtdata"
        Me.txtdata.Size = New System.Drawing.Size(183, 20)
        Me.txtdata.TabIndex = 50
        Me.txtdata.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtdata.ValidatingType = GetType(Date)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(5, 16)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 49
        Me.Label20.Text = "Data do Cadastro:"
        '
        'cmdexcluiapresentacoes
        '
        Me.cmdexcluiapresentacoes.Image = CType(resources.GetObject("cmdexcluiapresentacoes.Image"), System.Drawing.Image)
        Me.cmdexcluiapresentacoes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdexcluiapresentacoes.Location = New System.Drawing.Point(13, 259)
        Me.cmdexcluiapresentacoes.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdexcluiapresentacoes.Name = "cmdexcluiapresentacoes"
        Me.cmdexcluiapresentacoes.Size = New System.Drawing.Size(389, 48)
        Me.cmdexcluiapresentacoes.TabIndex = 98
        Me.cmdexcluiapresentacoes.Text = "EXCLUIR Apresentações de Justificativa Realizadas pelo Usuário"
        Me.cmdexcluiapresentacoes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdexcluiapresentacoes.UseVisualStyleBackColor = True
        '
        'CmdValidaCOmprovante
        '
        Me.CmdValidaCOmprovante.Image = CType(resources.GetObject("CmdValidaCOmprovante.Image"), System.Drawing.Image)
        Me.CmdValidaCOmprovante.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdValidaCOmprovante.Location = New System.Drawing.Point(13, 208)
        Me.CmdValidaCOmprovante.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CmdValidaCOmprovante.Name = "CmdValidaCOmprovante"
        Me.CmdValidaCOmprovante.Size = New System.Drawing.Size(389, 39)
        Me.CmdValidaCOmprovante.TabIndex = 97
        Me.CmdValidaCOmprovante.Text = "Validar Comprovante de Registro Eletrônico de Ponto"
        Me.CmdValidaCOmprovante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdValidaCOmprovante.UseVisualStyleBackColor = True
        '
        'Cmdsincronizaoffline
        '
        Me.Cmdsincronizaoffline.Image = CType(resources.GetObject("Cmdsincronizaoffline.Image"), System.Drawing.Image)
        Me.Cmdsincronizaoffline.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdsincronizaoffline.Location = New System.Drawing.Point(13, 110)
        Me.Cmdsincronizaoffline.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Cmdsincronizaoffline.Name = "Cmdsincronizaoffline"
        Me.Cmdsincronizaoffline.Size = New System.Drawing.Size(389, 39)
        Me.Cmdsincronizaoffline.TabIndex = 96
        Me.Cmdsincronizaoffline.Text = "Sincronizar marcações realizadas em modo OFFLINE"
        Me.Cmdsincronizaoffline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdsincronizaoffline.UseVisualStyleBackColor = True
        '
        'cmdrestaurafuncionarioexcluido
        '
        Me.cmdrestaurafuncionarioexcluido.Image = CType(resources.GetObject("cmdrestaurafuncionarioexcluido.Image"), System.Drawing.Image)
        Me.cmdrestaurafuncionarioexcluido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdrestaurafuncionarioexcluido.Location = New System.Drawing.Point(13, 157)
        Me.cmdrestaurafuncionarioexcluido.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdrestaurafuncionarioexcluido.Name = "cmdrestaurafuncionarioexcluido"
        Me.cmdrestaurafuncionarioexcluido.Size = New System.Drawing.Size(389, 39)
        Me.cmdrestaurafuncionarioexcluido.TabIndex = 95
        Me.cmdrestaurafuncionarioexcluido.Text = "Restaurar Código de Registro Excluído"
        Me.cmdrestaurafuncionarioexcluido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdrestaurafuncionarioexcluido.UseVisualStyleBackColor = True
        '
        'cmdatualizaoffline
        '
        Me.cmdatualizaoffline.Image = CType(resources.GetObject("cmdatualizaoffline.Image"), System.Drawing.Image)
        Me.cmdatualizaoffline.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdatualizaoffline.Location = New System.Drawing.Point(13, 62)
        Me.cmdatualizaoffline.Name = "cmdatualizaoffline"
        Me.cmdatualizaoffline.Size = New System.Drawing.Size(389, 39)
        Me.cmdatualizaoffline.TabIndex = 1
        Me.cmdatualizaoffline.Text = "ATUALIZAR  base de dados de cadastros local para uso OFFLINE"
        Me.cmdatualizaoffline.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdatualizaoffline.UseVisualStyleBackColor = True
        '
        'lbloquedeseja
        '
        Me.lbloquedeseja.AutoSize = True
        Me.lbloquedeseja.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbloquedeseja.Location = New System.Drawing.Point(7, 15)
        Me.lbloquedeseja.Name = "lbloquedeseja"
        Me.lbloquedeseja.Size = New System.Drawing.Size(138, 31)
        Me.lbloquedeseja.TabIndex = 0
        Me.lbloquedeseja.Text = "Utilitários"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Cmdselecioneafd)
        Me.TabPage2.Controls.Add(Me.CMdinicianovaimportacao)
        Me.TabPage2.Controls.Add(Me.frameinicial)
        Me.TabPage2.Controls.Add(Me.resultados)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(663, 338)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Importação de Marcações (AFD)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(591, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Importar Marcações de Ponto (AFD - Arquivo Fonte de Dados)"
        '
        'Cmdselecioneafd
        '
        Me.Cmdselecioneafd.Image = CType(resources.GetObject("Cmdselecioneafd.Image"), System.Drawing.Image)
        Me.Cmdselecioneafd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdselecioneafd.Location = New System.Drawing.Point(131, 51)
        Me.Cmdselecioneafd.Name = "Cmdselecioneafd"
        Me.Cmdselecioneafd.Size = New System.Drawing.Size(306, 52)
        Me.Cmdselecioneafd.TabIndex = 51
        Me.Cmdselecioneafd.Text = "Selecionar Arquivo"
        Me.Cmdselecioneafd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdselecioneafd.UseVisualStyleBackColor = True
        '
        'CMdinicianovaimportacao
        '
        Me.CMdinicianovaimportacao.Image = CType(resources.GetObject("CMdinicianovaimportacao.Image"), System.Drawing.Image)
        Me.CMdinicianovaimportacao.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMdinicianovaimportacao.Location = New System.Drawing.Point(131, 51)
        Me.CMdinicianovaimportacao.Name = "CMdinicianovaimportacao"
        Me.CMdinicianovaimportacao.Size = New System.Drawing.Size(306, 52)
        Me.CMdinicianovaimportacao.TabIndex = 53
        Me.CMdinicianovaimportacao.Text = "Iniciar Nova Importação"
        Me.CMdinicianovaimportacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMdinicianovaimportacao.UseVisualStyleBackColor = True
        Me.CMdinicianovaimportacao.Visible = False
        '
        'frameinicial
        '
        Me.frameinicial.Controls.Add(Me.chkrealizacadastro)
        Me.frameinicial.Controls.Add(Me.lblnomefuncionario)
        Me.frameinicial.Controls.Add(Me.Chkutilizamatricula)
        Me.frameinicial.Controls.Add(Me.txtpis)
        Me.frameinicial.Controls.Add(Me.frameperiodo)
        Me.frameinicial.Controls.Add(Me.chkselecionaperiodo)
        Me.frameinicial.Controls.Add(Me.chkselecionapis)
        Me.frameinicial.Location = New System.Drawing.Point(11, 104)
        Me.frameinicial.Name = "frameinicial"
        Me.frameinicial.Size = New System.Drawing.Size(563, 207)
        Me.frameinicial.TabIndex = 50
        '
        'chkrealizacadastro
        '
        Me.chkrealizacadastro.AutoSize = True
        Me.chkrealizacadastro.Location = New System.Drawing.Point(10, 81)
        Me.chkrealizacadastro.Name = "chkrealizacadastro"
        Me.chkrealizacadastro.Size = New System.Drawing.Size(380, 17)
        Me.chkrealizacadastro.TabIndex = 60
        Me.chkrealizacadastro.Text = "Realizar Cadastro de Funcionário quando número do PIS não for localizado"
        Me.chkrealizacadastro.UseVisualStyleBackColor = True
        '
        'lblnomefuncionario
        '
        Me.lblnomefuncionario.Location = New System.Drawing.Point(222, 32)
        Me.lblnomefuncionario.Name = "lblnomefuncionario"
        Me.lblnomefuncionario.Size = New System.Drawing.Size(230, 26)
        Me.lblnomefuncionario.TabIndex = 1
        Me.lblnomefuncionario.Text = "Entre com PIS do Funcionário"
        '
        'Chkutilizamatricula
        '
        Me.Chkutilizamatricula.AutoSize = True
        Me.Chkutilizamatricula.Location = New System.Drawing.Point(10, 58)
        Me.Chkutilizamatricula.Name = "Chkutilizamatricula"
        Me.Chkutilizamatricula.Size = New System.Drawing.Size(311, 17)
        Me.Chkutilizamatricula.TabIndex = 59
        Me.Chkutilizamatricula.Text = "Utilizar campo ""Matrícula"" ao realizar Importação dos Dados"
        Me.Chkutilizamatricula.UseVisualStyleBackColor = True
        '
        'txtpis
        '
        Me.txtpis.Enabled = False
        Me.txtpis.Location = New System.Drawing.Point(225, 9)
        Me.txtpis.Name = "txtpis"
        Me.txtpis.Size = New System.Drawing.Size(227, 20)
        Me.txtpis.TabIndex = 0
        '
        'frameperiodo
        '
        Me.frameperiodo.BackColor = System.Drawing.Color.Transparent
        Me.frameperiodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameperiodo.Controls.Add(Me.Label25)
        Me.frameperiodo.Controls.Add(Me.combodia1)
        Me.frameperiodo.Controls.Add(Me.comboano1)
        Me.frameperiodo.Controls.Add(Me.combomes1)
        Me.frameperiodo.Controls.Add(Me.Label26)
        Me.frameperiodo.Controls.Add(Me.Label27)
        Me.frameperiodo.Controls.Add(Me.combodia)
        Me.frameperiodo.Controls.Add(Me.Label28)
        Me.frameperiodo.Controls.Add(Me.comboano)
        Me.frameperiodo.Controls.Add(Me.Label29)
        Me.frameperiodo.Controls.Add(Me.combomes)
        Me.frameperiodo.Enabled = False
        Me.frameperiodo.Location = New System.Drawing.Point(33, 130)
        Me.frameperiodo.Name = "frameperiodo"
        Me.frameperiodo.Size = New System.Drawing.Size(411, 65)
        Me.frameperiodo.TabIndex = 46
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 49
        Me.Label25.Text = "Final:"
        '
        'combodia1
        '
        Me.combodia1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia1.FormattingEnabled = True
        Me.combodia1.Location = New System.Drawing.Point(78, 40)
        Me.combodia1.Name = "combodia1"
        Me.combodia1.Size = New System.Drawing.Size(64, 21)
        Me.combodia1.TabIndex = 3
        '
        'comboano1
        '
        Me.comboano1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano1.FormattingEnabled = True
        Me.comboano1.Location = New System.Drawing.Point(291, 40)
        Me.comboano1.Name = "comboano1"
        Me.comboano1.Size = New System.Drawing.Size(93, 21)
        Me.comboano1.TabIndex = 5
        '
        'combomes1
        '
        Me.combomes1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes1.FormattingEnabled = True
        Me.combomes1.Location = New System.Drawing.Point(148, 40)
        Me.combomes1.Name = "combomes1"
        Me.combomes1.Size = New System.Drawing.Size(137, 21)
        Me.combomes1.TabIndex = 4
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 13)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Inicial:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(75, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 13)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Dia"
        '
        'combodia
        '
        Me.combodia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia.FormattingEnabled = True
        Me.combodia.Location = New System.Drawing.Point(78, 13)
        Me.combodia.Name = "combodia"
        Me.combodia.Size = New System.Drawing.Size(64, 21)
        Me.combodia.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(291, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(26, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Ano"
        '
        'comboano
        '
        Me.comboano.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano.FormattingEnabled = True
        Me.comboano.Location = New System.Drawing.Point(291, 13)
        Me.comboano.Name = "comboano"
        Me.comboano.Size = New System.Drawing.Size(93, 21)
        Me.comboano.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(148, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "Mês"
        '
        'combomes
        '
        Me.combomes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes.FormattingEnabled = True
        Me.combomes.Location = New System.Drawing.Point(148, 13)
        Me.combomes.Name = "combomes"
        Me.combomes.Size = New System.Drawing.Size(137, 21)
        Me.combomes.TabIndex = 1
        '
        'chkselecionaperiodo
        '
        Me.chkselecionaperiodo.AutoSize = True
        Me.chkselecionaperiodo.Location = New System.Drawing.Point(10, 107)
        Me.chkselecionaperiodo.Name = "chkselecionaperiodo"
        Me.chkselecionaperiodo.Size = New System.Drawing.Size(117, 17)
        Me.chkselecionaperiodo.TabIndex = 45
        Me.chkselecionaperiodo.Text = "Selecionar Período"
        Me.chkselecionaperiodo.UseVisualStyleBackColor = True
        '
        'chkselecionapis
        '
        Me.chkselecionapis.AutoSize = True
        Me.chkselecionapis.Location = New System.Drawing.Point(10, 14)
        Me.chkselecionapis.Name = "chkselecionapis"
        Me.chkselecionapis.Size = New System.Drawing.Size(209, 17)
        Me.chkselecionapis.TabIndex = 43
        Me.chkselecionapis.Text = "Filtrar dados para único número de PIS"
        Me.chkselecionapis.UseVisualStyleBackColor = True
        '
        'resultados
        '
        Me.resultados.Font = New System.Drawing.Font("Segoe Print", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.resultados.Location = New System.Drawing.Point(41, 135)
        Me.resultados.Name = "resultados"
        Me.resultados.Size = New System.Drawing.Size(497, 171)
        Me.resultados.TabIndex = 52
        Me.resultados.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ChkSomenteativos)
        Me.TabPage3.Controls.Add(Me.CMdGerarArquivoEJ)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.comboempresas)
        Me.TabPage3.Controls.Add(Me.PictureBox1)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(663, 338)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Arquivo Eletrônico de Jornada (AEJ)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ChkSomenteativos
        '
        Me.ChkSomenteativos.AutoSize = True
        Me.ChkSomenteativos.Checked = True
        Me.ChkSomenteativos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSomenteativos.Location = New System.Drawing.Point(24, 197)
        Me.ChkSomenteativos.Name = "ChkSomenteativos"
        Me.ChkSomenteativos.Size = New System.Drawing.Size(163, 17)
        Me.ChkSomenteativos.TabIndex = 53
        Me.ChkSomenteativos.Text = "Somente Funcionários Ativos"
        Me.ChkSomenteativos.UseVisualStyleBackColor = True
        '
        'CMdGerarArquivoEJ
        '
        Me.CMdGerarArquivoEJ.Image = CType(resources.GetObject("CMdGerarArquivoEJ.Image"), System.Drawing.Image)
        Me.CMdGerarArquivoEJ.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMdGerarArquivoEJ.Location = New System.Drawing.Point(24, 231)
        Me.CMdGerarArquivoEJ.Name = "CMdGerarArquivoEJ"
        Me.CMdGerarArquivoEJ.Size = New System.Drawing.Size(306, 52)
        Me.CMdGerarArquivoEJ.TabIndex = 52
        Me.CMdGerarArquivoEJ.Text = "Gerar Arquivo"
        Me.CMdGerarArquivoEJ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMdGerarArquivoEJ.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(21, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Empresa:"
        '
        'comboempresas
        '
        Me.comboempresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresas.FormattingEnabled = True
        Me.comboempresas.Location = New System.Drawing.Point(24, 155)
        Me.comboempresas.Name = "comboempresas"
        Me.comboempresas.Size = New System.Drawing.Size(370, 21)
        Me.comboempresas.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(497, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(71, 77)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(410, 24)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Gerar Arquivo Eletrônico de Jornada (AEJ)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.combodia3)
        Me.Panel1.Controls.Add(Me.comboano3)
        Me.Panel1.Controls.Add(Me.combomes3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Combodia2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.comboano2)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.combomes2)
        Me.Panel1.Location = New System.Drawing.Point(13, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(419, 80)
        Me.Panel1.TabIndex = 47
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Final:"
        '
        'combodia3
        '
        Me.combodia3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia3.FormattingEnabled = True
        Me.combodia3.Location = New System.Drawing.Point(78, 45)
        Me.combodia3.Name = "combodia3"
        Me.combodia3.Size = New System.Drawing.Size(64, 21)
        Me.combodia3.TabIndex = 3
        '
        'comboano3
        '
        Me.comboano3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano3.FormattingEnabled = True
        Me.comboano3.Location = New System.Drawing.Point(291, 45)
        Me.comboano3.Name = "comboano3"
        Me.comboano3.Size = New System.Drawing.Size(93, 21)
        Me.comboano3.TabIndex = 5
        '
        'combomes3
        '
        Me.combomes3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes3.FormattingEnabled = True
        Me.combomes3.Location = New System.Drawing.Point(148, 45)
        Me.combomes3.Name = "combomes3"
        Me.combomes3.Size = New System.Drawing.Size(137, 21)
        Me.combomes3.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Inicial:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(75, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Dia"
        '
        'Combodia2
        '
        Me.Combodia2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodia2.FormattingEnabled = True
        Me.Combodia2.Location = New System.Drawing.Point(78, 18)
        Me.Combodia2.Name = "Combodia2"
        Me.Combodia2.Size = New System.Drawing.Size(64, 21)
        Me.Combodia2.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(291, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Ano"
        '
        'comboano2
        '
        Me.comboano2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano2.FormattingEnabled = True
        Me.comboano2.Location = New System.Drawing.Point(291, 18)
        Me.comboano2.Name = "comboano2"
        Me.comboano2.Size = New System.Drawing.Size(93, 21)
        Me.comboano2.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(148, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Mês"
        '
        'combomes2
        '
        Me.combomes2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes2.FormattingEnabled = True
        Me.combomes2.Location = New System.Drawing.Point(148, 18)
        Me.combomes2.Name = "combomes2"
        Me.combomes2.Size = New System.Drawing.Size(137, 21)
        Me.combomes2.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ChkSomenteAtivos1)
        Me.TabPage4.Controls.Add(Me.CmdGerarArquivoAFD)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.comboempresas0)
        Me.TabPage4.Controls.Add(Me.PictureBox2)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(663, 338)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Arquivo Fonte de Dados (AFD)"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ChkSomenteAtivos1
        '
        Me.ChkSomenteAtivos1.AutoSize = True
        Me.ChkSomenteAtivos1.Checked = True
        Me.ChkSomenteAtivos1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSomenteAtivos1.Location = New System.Drawing.Point(41, 240)
        Me.ChkSomenteAtivos1.Name = "ChkSomenteAtivos1"
        Me.ChkSomenteAtivos1.Size = New System.Drawing.Size(163, 17)
        Me.ChkSomenteAtivos1.TabIndex = 59
        Me.ChkSomenteAtivos1.Text = "Somente Funcionários Ativos"
        Me.ChkSomenteAtivos1.UseVisualStyleBackColor = True
        '
        'CmdGerarArquivoAFD
        '
        Me.CmdGerarArquivoAFD.Image = CType(resources.GetObject("CmdGerarArquivoAFD.Image"), System.Drawing.Image)
        Me.CmdGerarArquivoAFD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdGerarArquivoAFD.Location = New System.Drawing.Point(40, 266)
        Me.CmdGerarArquivoAFD.Name = "CmdGerarArquivoAFD"
        Me.CmdGerarArquivoAFD.Size = New System.Drawing.Size(306, 52)
        Me.CmdGerarArquivoAFD.TabIndex = 58
        Me.CmdGerarArquivoAFD.Text = "Gerar Arquivo"
        Me.CmdGerarArquivoAFD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdGerarArquivoAFD.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(37, 174)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "Empresa:"
        '
        'comboempresas0
        '
        Me.comboempresas0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresas0.FormattingEnabled = True
        Me.comboempresas0.Location = New System.Drawing.Point(40, 190)
        Me.comboempresas0.Name = "comboempresas0"
        Me.comboempresas0.Size = New System.Drawing.Size(370, 21)
        Me.comboempresas0.TabIndex = 56
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(513, 46)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(71, 77)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 55
        Me.PictureBox2.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(36, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(383, 24)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Exportar Arquivo Fonte de Dados (AFD)"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.combodia5)
        Me.Panel2.Controls.Add(Me.comboano5)
        Me.Panel2.Controls.Add(Me.combomes5)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.combodia4)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.comboano4)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.combomes4)
        Me.Panel2.Location = New System.Drawing.Point(29, 79)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(419, 80)
        Me.Panel2.TabIndex = 53
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Final:"
        '
        'combodia5
        '
        Me.combodia5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia5.FormattingEnabled = True
        Me.combodia5.Location = New System.Drawing.Point(78, 45)
        Me.combodia5.Name = "combodia5"
        Me.combodia5.Size = New System.Drawing.Size(64, 21)
        Me.combodia5.TabIndex = 3
        '
        'comboano5
        '
        Me.comboano5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano5.FormattingEnabled = True
        Me.comboano5.Location = New System.Drawing.Point(291, 45)
        Me.comboano5.Name = "comboano5"
        Me.comboano5.Size = New System.Drawing.Size(93, 21)
        Me.comboano5.TabIndex = 5
        '
        'combomes5
        '
        Me.combomes5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes5.FormattingEnabled = True
        Me.combomes5.Location = New System.Drawing.Point(148, 45)
        Me.combomes5.Name = "combomes5"
        Me.combomes5.Size = New System.Drawing.Size(137, 21)
        Me.combomes5.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 13)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "Inicial:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(75, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Dia"
        '
        'combodia4
        '
        Me.combodia4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia4.FormattingEnabled = True
        Me.combodia4.Location = New System.Drawing.Point(78, 18)
        Me.combodia4.Name = "combodia4"
        Me.combodia4.Size = New System.Drawing.Size(64, 21)
        Me.combodia4.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(291, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Ano"
        '
        'comboano4
        '
        Me.comboano4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano4.FormattingEnabled = True
        Me.comboano4.Location = New System.Drawing.Point(291, 18)
        Me.comboano4.Name = "comboano4"
        Me.comboano4.Size = New System.Drawing.Size(93, 21)
        Me.comboano4.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(148, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "Mês"
        '
        'combomes4
        '
        Me.combomes4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes4.FormattingEnabled = True
        Me.combomes4.Location = New System.Drawing.Point(148, 18)
        Me.combomes4.Name = "combomes4"
        Me.combomes4.Size = New System.Drawing.Size(137, 21)
        Me.combomes4.TabIndex = 1
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(3, 80)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(371, 182)
        Me.CarbonCarregando1.TabIndex = 6
        Me.CarbonCarregando1.Visible = False
        '
        'FrameSensor
        '
        Me.FrameSensor.BackgroundImage = CType(resources.GetObject("FrameSensor.BackgroundImage"), System.Drawing.Image)
        Me.FrameSensor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FrameSensor.Controls.Add(Me.CmdSaiBio)
        Me.FrameSensor.Controls.Add(Me.PicLeitorDetectado)
        Me.FrameSensor.Controls.Add(Me.lblleitordescrito)
        Me.FrameSensor.Controls.Add(Me.Label11)
        Me.FrameSensor.Controls.Add(Me.CmdAutoDetectaLeitor)
        Me.FrameSensor.Location = New System.Drawing.Point(19, 3)
        Me.FrameSensor.Name = "FrameSensor"
        Me.FrameSensor.Size = New System.Drawing.Size(651, 299)
        Me.FrameSensor.TabIndex = 7
        Me.FrameSensor.Visible = False
        '
        'CmdSaiBio
        '
        Me.CmdSaiBio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSaiBio.Location = New System.Drawing.Point(547, 241)
        Me.CmdSaiBio.Name = "CmdSaiBio"
        Me.CmdSaiBio.Size = New System.Drawing.Size(81, 36)
        Me.CmdSaiBio.TabIndex = 140
        Me.CmdSaiBio.Text = "&Sair"
        Me.CmdSaiBio.UseVisualStyleBackColor = False
        '
        'PicLeitorDetectado
        '
        Me.PicLeitorDetectado.Location = New System.Drawing.Point(228, 84)
        Me.PicLeitorDetectado.Name = "PicLeitorDetectado"
        Me.PicLeitorDetectado.Size = New System.Drawing.Size(45, 45)
        Me.PicLeitorDetectado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLeitorDetectado.TabIndex = 139
        Me.PicLeitorDetectado.TabStop = False
        '
        'lblleitordescrito
        '
        Me.lblleitordescrito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblleitordescrito.ForeColor = System.Drawing.Color.Navy
        Me.lblleitordescrito.Location = New System.Drawing.Point(224, 143)
        Me.lblleitordescrito.Name = "lblleitordescrito"
        Me.lblleitordescrito.Size = New System.Drawing.Size(347, 76)
        Me.lblleitordescrito.TabIndex = 138
        Me.lblleitordescrito.Text = "Clique no botão acima para detectar o fabricante de seu equipamento"
        Me.lblleitordescrito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(222, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(344, 31)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Configurando a Biometria"
        '
        'CmdAutoDetectaLeitor
        '
        Me.CmdAutoDetectaLeitor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAutoDetectaLeitor.Location = New System.Drawing.Point(287, 77)
        Me.CmdAutoDetectaLeitor.Name = "CmdAutoDetectaLeitor"
        Me.CmdAutoDetectaLeitor.Size = New System.Drawing.Size(211, 52)
        Me.CmdAutoDetectaLeitor.TabIndex = 0
        Me.CmdAutoDetectaLeitor.Text = "Clique para &DETECTAR o sensor biométrico"
        Me.CmdAutoDetectaLeitor.UseVisualStyleBackColor = False
        '
        'FrmMensagens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 461)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.Controls.Add(Me.FrameUtilitarios)
        Me.Controls.Add(Me.FrameSensor)
        Me.Controls.Add(Me.FrameQRCODE)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmMensagens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FrameQRCODE.ResumeLayout(False)
        Me.FrameQRCODE.PerformLayout()
        CType(Me.PICQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameUtilitarios.ResumeLayout(False)
        Me.FrameCNPJCertificado.ResumeLayout(False)
        Me.FrameCNPJCertificado.PerformLayout()
        Me.TabUtilitarios.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.frameusuario.ResumeLayout(False)
        Me.frameusuario.PerformLayout()
        Me.framedata.ResumeLayout(False)
        Me.framedata.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.frameinicial.ResumeLayout(False)
        Me.frameinicial.PerformLayout()
        Me.frameperiodo.ResumeLayout(False)
        Me.frameperiodo.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FrameSensor.ResumeLayout(False)
        Me.FrameSensor.PerformLayout()
        CType(Me.PicLeitorDetectado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
