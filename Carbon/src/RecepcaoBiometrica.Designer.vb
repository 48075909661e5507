<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecepcaoBiometrica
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecepcaoBiometrica))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblhorario = New System.Windows.Forms.Label()
        Me.cmdsair = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.framelocalizado = New System.Windows.Forms.Panel()
        Me.cmdcancela = New System.Windows.Forms.Button()
        Me.LblMensagemAtraso = New System.Windows.Forms.Label()
        Me.lblsenharep = New System.Windows.Forms.Label()
        Me.lblusuariorep = New System.Windows.Forms.Label()
        Me.lblportarep = New System.Windows.Forms.Label()
        Me.lbliprep = New System.Windows.Forms.Label()
        Me.lblorigem = New System.Windows.Forms.Label()
        Me.lblmotivo = New System.Windows.Forms.Label()
        Me.lbllocalizado = New System.Windows.Forms.Label()
        Me.lblmensagem = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblhora = New System.Windows.Forms.Label()
        Me.lblnome = New System.Windows.Forms.Label()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.frameitens = New System.Windows.Forms.Panel()
        Me.framebiometrico = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.progressIdentify = New System.Windows.Forms.ProgressBar()
        Me.Picproximidade = New System.Windows.Forms.PictureBox()
        Me.chkproximidade = New System.Windows.Forms.CheckBox()
        Me.lbltemporeinicio = New System.Windows.Forms.Label()
        Me.lblajuste = New System.Windows.Forms.Label()
        Me.picfundonunvem = New System.Windows.Forms.PictureBox()
        Me.picfundo = New System.Windows.Forms.PictureBox()
        Me.cmdacionadispositivo = New System.Windows.Forms.Button()
        Me.listSearchDB = New System.Windows.Forms.ListView()
        Me.columnUserID = New System.Windows.Forms.ColumnHeader()
        Me.columnFpID = New System.Windows.Forms.ColumnHeader()
        Me.columnSampleNo = New System.Windows.Forms.ColumnHeader()
        Me.framecodigodebarras = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcodigodebarras = New System.Windows.Forms.TextBox()
        Me.lblleitor = New System.Windows.Forms.Label()
        Me.tempohora = New System.Windows.Forms.Timer(Me.components)
        Me.tempolimpatela = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblhoraservidor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lblpressioneesc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tempoconfirma = New System.Windows.Forms.Timer(Me.components)
        Me.Printcomprovante = New System.Drawing.Printing.PrintDocument()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.temporeiniciaBIOID = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundPontoOffline = New System.ComponentModel.BackgroundWorker()
        Me.proximidadesegundoplano = New System.ComponentModel.BackgroundWorker()
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Backgroundleituranitgen = New System.ComponentModel.BackgroundWorker()
        Me.tempoleitura = New System.Windows.Forms.Timer(Me.components)
        Me.Temporenovabiometria = New System.Windows.Forms.Timer(Me.components)
        Me.tempoverificaleitor = New System.Windows.Forms.Timer(Me.components)
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.CmdDetectaSensor = New System.Windows.Forms.Button()
        Me.frameprincipal.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framelocalizado.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameitens.SuspendLayout()
        Me.framebiometrico.SuspendLayout()
        CType(Me.Picproximidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfundonunvem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfundo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framecodigodebarras.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.frameprincipal.AutoSize = True
        Me.frameprincipal.BackColor = System.Drawing.Color.Transparent
        Me.frameprincipal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.frameprincipal.Controls.Add(Me.Label2)
        Me.frameprincipal.Controls.Add(Me.lblhorario)
        Me.frameprincipal.Controls.Add(Me.cmdsair)
        Me.frameprincipal.Controls.Add(Me.Label6)
        Me.frameprincipal.Controls.Add(Me.lblstatus)
        Me.frameprincipal.Controls.Add(Me.PictureBox1)
        Me.frameprincipal.Controls.Add(Me.framelocalizado)
        Me.frameprincipal.Controls.Add(Me.frameitens)
        Me.frameprincipal.Location = New System.Drawing.Point(14, 5)
        Me.frameprincipal.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(728, 480)
        Me.frameprincipal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Carter One", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(248, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 45)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Coleta de Ponto"
        '
        'lblhorario
        '
        Me.lblhorario.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.lblhorario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhorario.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhorario.ForeColor = System.Drawing.Color.White
        Me.lblhorario.Location = New System.Drawing.Point(593, 7)
        Me.lblhorario.Name = "lblhorario"
        Me.lblhorario.Size = New System.Drawing.Size(125, 32)
        Me.lblhorario.TabIndex = 15
        Me.lblhorario.Text = "XX:XX:XX"
        Me.lblhorario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdsair
        '
        Me.cmdsair.ForeColor = System.Drawing.Color.Black
        Me.cmdsair.Image = CType(resources.GetObject("cmdsair.Image"), System.Drawing.Image)
        Me.cmdsair.Location = New System.Drawing.Point(593, 42)
        Me.cmdsair.Name = "cmdsair"
        Me.cmdsair.Size = New System.Drawing.Size(125, 72)
        Me.cmdsair.TabIndex = 44
        Me.cmdsair.Text = "&Sair"
        Me.cmdsair.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdsair.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(351, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Status"
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.White
        Me.lblstatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatus.Location = New System.Drawing.Point(208, 76)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(322, 26)
        Me.lblstatus.TabIndex = 10
        Me.lblstatus.Text = "Sem Status Disponível"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(146, 63)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'framelocalizado
        '
        Me.framelocalizado.BackColor = System.Drawing.Color.Transparent
        Me.framelocalizado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.framelocalizado.Controls.Add(Me.cmdcancela)
        Me.framelocalizado.Controls.Add(Me.LblMensagemAtraso)
        Me.framelocalizado.Controls.Add(Me.lblsenharep)
        Me.framelocalizado.Controls.Add(Me.lblusuariorep)
        Me.framelocalizado.Controls.Add(Me.lblportarep)
        Me.framelocalizado.Controls.Add(Me.lbliprep)
        Me.framelocalizado.Controls.Add(Me.lblorigem)
        Me.framelocalizado.Controls.Add(Me.lblmotivo)
        Me.framelocalizado.Controls.Add(Me.lbllocalizado)
        Me.framelocalizado.Controls.Add(Me.lblmensagem)
        Me.framelocalizado.Controls.Add(Me.Label4)
        Me.framelocalizado.Controls.Add(Me.lblhora)
        Me.framelocalizado.Controls.Add(Me.lblnome)
        Me.framelocalizado.Controls.Add(Me.picfoto)
        Me.framelocalizado.Controls.Add(Me.Label1)
        Me.framelocalizado.Controls.Add(Me.Label7)
        Me.framelocalizado.Location = New System.Drawing.Point(20, 120)
        Me.framelocalizado.Name = "framelocalizado"
        Me.framelocalizado.Size = New System.Drawing.Size(698, 357)
        Me.framelocalizado.TabIndex = 1
        Me.framelocalizado.Visible = False
        '
        'cmdcancela
        '
        Me.cmdcancela.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdcancela.Font = New System.Drawing.Font("Carter One", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancela.Image = CType(resources.GetObject("cmdcancela.Image"), System.Drawing.Image)
        Me.cmdcancela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcancela.Location = New System.Drawing.Point(49, 237)
        Me.cmdcancela.Name = "cmdcancela"
        Me.cmdcancela.Size = New System.Drawing.Size(309, 85)
        Me.cmdcancela.TabIndex = 13
        Me.cmdcancela.Text = "CLIQUE PARA CANCELAR (05)"
        Me.cmdcancela.UseVisualStyleBackColor = False
        Me.cmdcancela.Visible = False
        '
        'LblMensagemAtraso
        '
        Me.LblMensagemAtraso.BackColor = System.Drawing.Color.Red
        Me.LblMensagemAtraso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMensagemAtraso.ForeColor = System.Drawing.Color.White
        Me.LblMensagemAtraso.Location = New System.Drawing.Point(11, 205)
        Me.LblMensagemAtraso.Name = "LblMensagemAtraso"
        Me.LblMensagemAtraso.Size = New System.Drawing.Size(369, 27)
        Me.LblMensagemAtraso.TabIndex = 22
        Me.LblMensagemAtraso.Text = "VOCÊ ESTÁ ATRASADO(A)"
        Me.LblMensagemAtraso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMensagemAtraso.Visible = False
        '
        'lblsenharep
        '
        Me.lblsenharep.AutoSize = True
        Me.lblsenharep.Location = New System.Drawing.Point(516, 325)
        Me.lblsenharep.Name = "lblsenharep"
        Me.lblsenharep.Size = New System.Drawing.Size(13, 13)
        Me.lblsenharep.TabIndex = 21
        Me.lblsenharep.Text = "0"
        Me.lblsenharep.Visible = False
        '
        'lblusuariorep
        '
        Me.lblusuariorep.AutoSize = True
        Me.lblusuariorep.Location = New System.Drawing.Point(485, 325)
        Me.lblusuariorep.Name = "lblusuariorep"
        Me.lblusuariorep.Size = New System.Drawing.Size(13, 13)
        Me.lblusuariorep.TabIndex = 20
        Me.lblusuariorep.Text = "0"
        Me.lblusuariorep.Visible = False
        '
        'lblportarep
        '
        Me.lblportarep.AutoSize = True
        Me.lblportarep.Location = New System.Drawing.Point(446, 325)
        Me.lblportarep.Name = "lblportarep"
        Me.lblportarep.Size = New System.Drawing.Size(13, 13)
        Me.lblportarep.TabIndex = 19
        Me.lblportarep.Text = "0"
        Me.lblportarep.Visible = False
        '
        'lbliprep
        '
        Me.lbliprep.AutoSize = True
        Me.lbliprep.Location = New System.Drawing.Point(405, 325)
        Me.lbliprep.Name = "lbliprep"
        Me.lbliprep.Size = New System.Drawing.Size(13, 13)
        Me.lbliprep.TabIndex = 18
        Me.lbliprep.Text = "0"
        Me.lbliprep.Visible = False
        '
        'lblorigem
        '
        Me.lblorigem.AutoSize = True
        Me.lblorigem.Location = New System.Drawing.Point(431, 0)
        Me.lblorigem.Name = "lblorigem"
        Me.lblorigem.Size = New System.Drawing.Size(13, 13)
        Me.lblorigem.TabIndex = 16
        Me.lblorigem.Text = "0"
        Me.lblorigem.Visible = False
        '
        'lblmotivo
        '
        Me.lblmotivo.AutoSize = True
        Me.lblmotivo.Location = New System.Drawing.Point(368, 0)
        Me.lblmotivo.Name = "lblmotivo"
        Me.lblmotivo.Size = New System.Drawing.Size(13, 13)
        Me.lblmotivo.TabIndex = 15
        Me.lblmotivo.Text = "0"
        Me.lblmotivo.Visible = False
        '
        'lbllocalizado
        '
        Me.lbllocalizado.AutoSize = True
        Me.lbllocalizado.Location = New System.Drawing.Point(307, 0)
        Me.lbllocalizado.Name = "lbllocalizado"
        Me.lbllocalizado.Size = New System.Drawing.Size(13, 13)
        Me.lbllocalizado.TabIndex = 14
        Me.lbllocalizado.Text = "0"
        Me.lbllocalizado.Visible = False
        '
        'lblmensagem
        '
        Me.lblmensagem.Font = New System.Drawing.Font("Carter One", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmensagem.ForeColor = System.Drawing.Color.Navy
        Me.lblmensagem.Location = New System.Drawing.Point(8, 269)
        Me.lblmensagem.Name = "lblmensagem"
        Me.lblmensagem.Size = New System.Drawing.Size(376, 53)
        Me.lblmensagem.TabIndex = 11
        Me.lblmensagem.Text = "XX:XX"
        Me.lblmensagem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(151, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 25)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Horário"
        '
        'lblhora
        '
        Me.lblhora.BackColor = System.Drawing.Color.White
        Me.lblhora.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblhora.Font = New System.Drawing.Font("Carter One", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhora.ForeColor = System.Drawing.Color.Green
        Me.lblhora.Location = New System.Drawing.Point(89, 127)
        Me.lblhora.Name = "lblhora"
        Me.lblhora.Size = New System.Drawing.Size(209, 71)
        Me.lblhora.TabIndex = 9
        Me.lblhora.Text = "XX:XX"
        Me.lblhora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblnome
        '
        Me.lblnome.BackColor = System.Drawing.Color.White
        Me.lblnome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblnome.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnome.Location = New System.Drawing.Point(3, 38)
        Me.lblnome.Name = "lblnome"
        Me.lblnome.Size = New System.Drawing.Size(692, 42)
        Me.lblnome.TabIndex = 8
        Me.lblnome.Text = "Xxxxxxxxx xxxxxxxxxx xxxxxxxx xxxxxxx Xxxxxxxx"
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImage = CType(resources.GetObject("picfoto.BackgroundImage"), System.Drawing.Image)
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Location = New System.Drawing.Point(390, 95)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(265, 227)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 6
        Me.picfoto.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 25)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nome"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(151, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 25)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Mensagem"
        '
        'frameitens
        '
        Me.frameitens.BackColor = System.Drawing.Color.Transparent
        Me.frameitens.Controls.Add(Me.framebiometrico)
        Me.frameitens.Controls.Add(Me.Picproximidade)
        Me.frameitens.Controls.Add(Me.chkproximidade)
        Me.frameitens.Controls.Add(Me.lbltemporeinicio)
        Me.frameitens.Controls.Add(Me.lblajuste)
        Me.frameitens.Controls.Add(Me.picfundonunvem)
        Me.frameitens.Controls.Add(Me.picfundo)
        Me.frameitens.Controls.Add(Me.cmdacionadispositivo)
        Me.frameitens.Controls.Add(Me.listSearchDB)
        Me.frameitens.Controls.Add(Me.framecodigodebarras)
        Me.frameitens.Controls.Add(Me.lblleitor)
        Me.frameitens.Location = New System.Drawing.Point(27, 131)
        Me.frameitens.Name = "frameitens"
        Me.frameitens.Size = New System.Drawing.Size(698, 339)
        Me.frameitens.TabIndex = 13
        '
        'framebiometrico
        '
        Me.framebiometrico.Controls.Add(Me.Label10)
        Me.framebiometrico.Controls.Add(Me.progressIdentify)
        Me.framebiometrico.Location = New System.Drawing.Point(178, 195)
        Me.framebiometrico.Name = "framebiometrico"
        Me.framebiometrico.Size = New System.Drawing.Size(329, 69)
        Me.framebiometrico.TabIndex = 138
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(104, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Identificação Biométrica"
        '
        'progressIdentify
        '
        Me.progressIdentify.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.progressIdentify.Location = New System.Drawing.Point(23, 41)
        Me.progressIdentify.Name = "progressIdentify"
        Me.progressIdentify.Size = New System.Drawing.Size(280, 8)
        Me.progressIdentify.TabIndex = 3
        '
        'Picproximidade
        '
        Me.Picproximidade.BackColor = System.Drawing.Color.White
        Me.Picproximidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picproximidade.Image = CType(resources.GetObject("Picproximidade.Image"), System.Drawing.Image)
        Me.Picproximidade.Location = New System.Drawing.Point(644, 84)
        Me.Picproximidade.Name = "Picproximidade"
        Me.Picproximidade.Size = New System.Drawing.Size(44, 30)
        Me.Picproximidade.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picproximidade.TabIndex = 137
        Me.Picproximidade.TabStop = False
        Me.Picproximidade.Visible = False
        '
        'chkproximidade
        '
        Me.chkproximidade.AutoSize = True
        Me.chkproximidade.Location = New System.Drawing.Point(514, 303)
        Me.chkproximidade.Name = "chkproximidade"
        Me.chkproximidade.Size = New System.Drawing.Size(96, 17)
        Me.chkproximidade.TabIndex = 110
        Me.chkproximidade.Text = "C. Proximidade"
        Me.chkproximidade.UseVisualStyleBackColor = True
        Me.chkproximidade.Visible = False
        '
        'lbltemporeinicio
        '
        Me.lbltemporeinicio.AutoSize = True
        Me.lbltemporeinicio.Location = New System.Drawing.Point(485, 78)
        Me.lbltemporeinicio.Name = "lbltemporeinicio"
        Me.lbltemporeinicio.Size = New System.Drawing.Size(31, 13)
        Me.lbltemporeinicio.TabIndex = 109
        Me.lbltemporeinicio.Text = "5000"
        Me.lbltemporeinicio.Visible = False
        '
        'lblajuste
        '
        Me.lblajuste.AutoSize = True
        Me.lblajuste.Location = New System.Drawing.Point(507, 26)
        Me.lblajuste.Name = "lblajuste"
        Me.lblajuste.Size = New System.Drawing.Size(13, 13)
        Me.lblajuste.TabIndex = 108
        Me.lblajuste.Text = "0"
        Me.lblajuste.Visible = False
        '
        'picfundonunvem
        '
        Me.picfundonunvem.BackColor = System.Drawing.Color.White
        Me.picfundonunvem.Image = CType(resources.GetObject("picfundonunvem.Image"), System.Drawing.Image)
        Me.picfundonunvem.Location = New System.Drawing.Point(9, 146)
        Me.picfundonunvem.Name = "picfundonunvem"
        Me.picfundonunvem.Size = New System.Drawing.Size(101, 97)
        Me.picfundonunvem.TabIndex = 107
        Me.picfundonunvem.TabStop = False
        Me.picfundonunvem.Visible = False
        '
        'picfundo
        '
        Me.picfundo.BackColor = System.Drawing.Color.White
        Me.picfundo.Location = New System.Drawing.Point(9, 249)
        Me.picfundo.Name = "picfundo"
        Me.picfundo.Size = New System.Drawing.Size(101, 97)
        Me.picfundo.TabIndex = 103
        Me.picfundo.TabStop = False
        Me.picfundo.Visible = False
        '
        'cmdacionadispositivo
        '
        Me.cmdacionadispositivo.ForeColor = System.Drawing.Color.Green
        Me.cmdacionadispositivo.Image = CType(resources.GetObject("cmdacionadispositivo.Image"), System.Drawing.Image)
        Me.cmdacionadispositivo.Location = New System.Drawing.Point(578, 6)
        Me.cmdacionadispositivo.Name = "cmdacionadispositivo"
        Me.cmdacionadispositivo.Size = New System.Drawing.Size(113, 72)
        Me.cmdacionadispositivo.TabIndex = 63
        Me.cmdacionadispositivo.Text = "&Acionar Dispositivo Elétrico"
        Me.cmdacionadispositivo.UseVisualStyleBackColor = True
        Me.cmdacionadispositivo.Visible = False
        '
        'listSearchDB
        '
        Me.listSearchDB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnUserID, Me.columnFpID, Me.columnSampleNo})
        Me.listSearchDB.FullRowSelect = True
        Me.listSearchDB.GridLines = True
        Me.listSearchDB.HideSelection = False
        Me.listSearchDB.Location = New System.Drawing.Point(3, 3)
        Me.listSearchDB.Name = "listSearchDB"
        Me.listSearchDB.Size = New System.Drawing.Size(335, 102)
        Me.listSearchDB.TabIndex = 43
        Me.listSearchDB.UseCompatibleStateImageBehavior = False
        Me.listSearchDB.View = System.Windows.Forms.View.Details
        Me.listSearchDB.Visible = False
        '
        'columnUserID
        '
        Me.columnUserID.Text = "User ID"
        Me.columnUserID.Width = 93
        '
        'columnFpID
        '
        Me.columnFpID.Text = "Fp ID"
        Me.columnFpID.Width = 101
        '
        'columnSampleNo
        '
        Me.columnSampleNo.Text = "Sample No."
        Me.columnSampleNo.Width = 93
        '
        'framecodigodebarras
        '
        Me.framecodigodebarras.Controls.Add(Me.Label9)
        Me.framecodigodebarras.Controls.Add(Me.txtcodigodebarras)
        Me.framecodigodebarras.Location = New System.Drawing.Point(178, 111)
        Me.framecodigodebarras.Name = "framecodigodebarras"
        Me.framecodigodebarras.Size = New System.Drawing.Size(328, 78)
        Me.framecodigodebarras.TabIndex = 42
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(92, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Entre com o Código de Barras"
        '
        'txtcodigodebarras
        '
        Me.txtcodigodebarras.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodigodebarras.Location = New System.Drawing.Point(3, 38)
        Me.txtcodigodebarras.MaxLength = 14
        Me.txtcodigodebarras.Name = "txtcodigodebarras"
        Me.txtcodigodebarras.Size = New System.Drawing.Size(322, 38)
        Me.txtcodigodebarras.TabIndex = 16
        Me.txtcodigodebarras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblleitor
        '
        Me.lblleitor.AutoSize = True
        Me.lblleitor.Location = New System.Drawing.Point(37, 13)
        Me.lblleitor.Name = "lblleitor"
        Me.lblleitor.Size = New System.Drawing.Size(13, 13)
        Me.lblleitor.TabIndex = 41
        Me.lblleitor.Text = "0"
        Me.lblleitor.Visible = False
        '
        'tempohora
        '
        Me.tempohora.Interval = 1000
        '
        'tempolimpatela
        '
        Me.tempolimpatela.Interval = 5000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblhoraservidor, Me.Lblpressioneesc, Me.ToolStripStatusLabel1, Me.LblIP})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(763, 24)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblhoraservidor
        '
        Me.lblhoraservidor.Name = "lblhoraservidor"
        Me.lblhoraservidor.Size = New System.Drawing.Size(49, 19)
        Me.lblhoraservidor.Text = "00:00:00"
        '
        'Lblpressioneesc
        '
        Me.Lblpressioneesc.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.Lblpressioneesc.Name = "Lblpressioneesc"
        Me.Lblpressioneesc.Size = New System.Drawing.Size(209, 19)
        Me.Lblpressioneesc.Text = "Pressione ESC para minimizar a janela"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(20, 19)
        Me.ToolStripStatusLabel1.Text = "IP:"
        '
        'LblIP
        '
        Me.LblIP.Name = "LblIP"
        Me.LblIP.Size = New System.Drawing.Size(17, 19)
        Me.LblIP.Text = "IP"
        '
        'tempoconfirma
        '
        Me.tempoconfirma.Interval = 1000
        '
        'Printcomprovante
        '
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "Coleta de Ponto"
        Me.NotifyIcon1.BalloonTipTitle = "Coleta de Ponto"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Coleta de Ponto"
        Me.NotifyIcon1.Visible = True
        '
        'temporeiniciaBIOID
        '
        Me.temporeiniciaBIOID.Interval = 1000
        '
        'BackgroundPontoOffline
        '
        '
        'proximidadesegundoplano
        '
        '
        'Backgroundleituranitgen
        '
        Me.Backgroundleituranitgen.WorkerReportsProgress = True
        Me.Backgroundleituranitgen.WorkerSupportsCancellation = True
        '
        'tempoleitura
        '
        Me.tempoleitura.Interval = 1000
        '
        'Temporenovabiometria
        '
        Me.Temporenovabiometria.Interval = 1000
        '
        'tempoverificaleitor
        '
        Me.tempoverificaleitor.Interval = 2000
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(189, 113)
        Me.CarbonCarregando1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(381, 186)
        Me.CarbonCarregando1.TabIndex = 3
        Me.CarbonCarregando1.Visible = False
        '
        'CmdDetectaSensor
        '
        Me.CmdDetectaSensor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdDetectaSensor.BackColor = System.Drawing.Color.Green
        Me.CmdDetectaSensor.BackgroundImage = CType(resources.GetObject("CmdDetectaSensor.BackgroundImage"), System.Drawing.Image)
        Me.CmdDetectaSensor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdDetectaSensor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDetectaSensor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdDetectaSensor.Location = New System.Drawing.Point(636, 516)
        Me.CmdDetectaSensor.Name = "CmdDetectaSensor"
        Me.CmdDetectaSensor.Size = New System.Drawing.Size(115, 57)
        Me.CmdDetectaSensor.TabIndex = 14
        Me.CmdDetectaSensor.Text = "DETECTAR SENSOR BIOMÉTRICO"
        Me.CmdDetectaSensor.UseVisualStyleBackColor = False
        '
        'RecepcaoBiometrica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(763, 602)
        Me.Controls.Add(Me.CmdDetectaSensor)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.Controls.Add(Me.frameprincipal)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "RecepcaoBiometrica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framelocalizado.ResumeLayout(False)
        Me.framelocalizado.PerformLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameitens.ResumeLayout(False)
        Me.frameitens.PerformLayout()
        Me.framebiometrico.ResumeLayout(False)
        Me.framebiometrico.PerformLayout()
        CType(Me.Picproximidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfundonunvem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfundo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framecodigodebarras.ResumeLayout(False)
        Me.framecodigodebarras.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents frameprincipal As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblhorario As System.Windows.Forms.Label
    Friend WithEvents cmdsair As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents frameitens As System.Windows.Forms.Panel
    Friend WithEvents chkproximidade As System.Windows.Forms.CheckBox
    Friend WithEvents lbltemporeinicio As System.Windows.Forms.Label
    Friend WithEvents lblajuste As System.Windows.Forms.Label
    Friend WithEvents picfundonunvem As System.Windows.Forms.PictureBox
    Friend WithEvents picfundo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdacionadispositivo As System.Windows.Forms.Button
    Friend WithEvents listSearchDB As System.Windows.Forms.ListView
    Friend WithEvents columnUserID As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnFpID As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnSampleNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents framecodigodebarras As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcodigodebarras As System.Windows.Forms.TextBox
    Friend WithEvents lblleitor As System.Windows.Forms.Label
    Friend WithEvents framelocalizado As System.Windows.Forms.Panel
    Friend WithEvents lblsenharep As System.Windows.Forms.Label
    Friend WithEvents lblusuariorep As System.Windows.Forms.Label
    Friend WithEvents lblportarep As System.Windows.Forms.Label
    Friend WithEvents lbliprep As System.Windows.Forms.Label
    Friend WithEvents lblorigem As System.Windows.Forms.Label
    Friend WithEvents lblmotivo As System.Windows.Forms.Label
    Friend WithEvents lbllocalizado As System.Windows.Forms.Label
    Friend WithEvents cmdcancela As System.Windows.Forms.Button
    Friend WithEvents lblmensagem As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblhora As System.Windows.Forms.Label
    Friend WithEvents lblnome As System.Windows.Forms.Label
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tempohora As System.Windows.Forms.Timer
    Friend WithEvents tempolimpatela As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblhoraservidor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tempoconfirma As System.Windows.Forms.Timer
    Friend WithEvents Lblpressioneesc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Printcomprovante As System.Drawing.Printing.PrintDocument
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents LblIP As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents temporeiniciaBIOID As System.Windows.Forms.Timer
    Friend WithEvents BackgroundPontoOffline As System.ComponentModel.BackgroundWorker
    Friend WithEvents CarbonCarregando1 As CarbonFind.CarbonCarregando
    Friend WithEvents LblMensagemAtraso As System.Windows.Forms.Label
    Friend WithEvents proximidadesegundoplano As System.ComponentModel.BackgroundWorker
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents Picproximidade As System.Windows.Forms.PictureBox
    Friend WithEvents Backgroundleituranitgen As System.ComponentModel.BackgroundWorker
    Friend WithEvents framebiometrico As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents progressIdentify As System.Windows.Forms.ProgressBar
    Friend WithEvents tempoleitura As System.Windows.Forms.Timer
    Friend WithEvents Temporenovabiometria As System.Windows.Forms.Timer
    Friend WithEvents tempoverificaleitor As System.Windows.Forms.Timer
    Friend WithEvents CmdDetectaSensor As System.Windows.Forms.Button
End Class
