<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBoasVindas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBoasVindas))
        Me.FrameEntrada = New System.Windows.Forms.Panel()
        Me.Piclogocarbon = New System.Windows.Forms.PictureBox()
        Me.LblPeriodoTeste = New System.Windows.Forms.Label()
        Me.LblNomesoftware = New System.Windows.Forms.Label()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.LinkCOntrateagora = New System.Windows.Forms.LinkLabel()
        Me.BarraStatus = New System.Windows.Forms.StatusStrip()
        Me.Statusservidor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatusServidor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FrameIdentificaEmpregador = New System.Windows.Forms.Panel()
        Me.Frameidentifica = New System.Windows.Forms.Panel()
        Me.Lbltipocnpj = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OptpessoaJuridica = New System.Windows.Forms.RadioButton()
        Me.OptPessoaFisica = New System.Windows.Forms.RadioButton()
        Me.CmdVerificaEmpregador = New System.Windows.Forms.Button()
        Me.Framereailzarteste = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmdRealizaTeste = New System.Windows.Forms.Button()
        Me.txtcnpj = New System.Windows.Forms.MaskedTextBox()
        Me.Framedadosempresa = New System.Windows.Forms.Panel()
        Me.Lnkentraremcontato = New System.Windows.Forms.LinkLabel()
        Me.lblcnpjencontrado = New System.Windows.Forms.Label()
        Me.Lbldesccnpj = New System.Windows.Forms.Label()
        Me.Lblstatuslicenca = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lblrazaosocial = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cmdativasistema = New System.Windows.Forms.Button()
        Me.Frameselecionarempresa = New System.Windows.Forms.Panel()
        Me.CmdCancelar = New System.Windows.Forms.Button()
        Me.CMDENTRARCNPJ = New System.Windows.Forms.Button()
        Me.comboempresacnpjcodigo = New System.Windows.Forms.ComboBox()
        Me.Cmdincluinovaempresa = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.framecoletaauto = New System.Windows.Forms.Panel()
        Me.cmdesccancelar = New System.Windows.Forms.Label()
        Me.lbltempo = New System.Windows.Forms.Label()
        Me.lblpontinhos = New System.Windows.Forms.Label()
        Me.Lblmodocoleta = New System.Windows.Forms.Label()
        Me.Frameusuarios = New System.Windows.Forms.Panel()
        Me.CmdColetadePontoOFFLINE = New System.Windows.Forms.Button()
        Me.Chklembrarsenha = New System.Windows.Forms.CheckBox()
        Me.cmdentrar = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.combousuarios = New System.Windows.Forms.ComboBox()
        Me.Txtsenha = New System.Windows.Forms.TextBox()
        Me.frameemiterelatorioponto = New System.Windows.Forms.Panel()
        Me.cmdtrocar = New System.Windows.Forms.Button()
        Me.cmdlimpar = New System.Windows.Forms.Button()
        Me.lblcodfuncionario = New System.Windows.Forms.Label()
        Me.lblnomefuncionario = New System.Windows.Forms.Label()
        Me.txtcpf = New System.Windows.Forms.MaskedTextBox()
        Me.Frameperiodo = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.combodia1 = New System.Windows.Forms.ComboBox()
        Me.comboano1 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.combomes1 = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.combodia = New System.Windows.Forms.ComboBox()
        Me.comboano = New System.Windows.Forms.ComboBox()
        Me.combomes = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmdemiterelatoriodeponto = New System.Windows.Forms.Button()
        Me.cmdvoltarelatorio = New System.Windows.Forms.Button()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lblcnpj = New System.Windows.Forms.Label()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Tempousuarios = New System.Windows.Forms.Timer(Me.components)
        Me.tempocoletaauto = New System.Windows.Forms.Timer(Me.components)
        Me.CarbonCarregando1 = New CarbonFind.CarbonCarregando()
        Me.FrameEntrada.SuspendLayout()
        CType(Me.Piclogocarbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraStatus.SuspendLayout()
        Me.FrameIdentificaEmpregador.SuspendLayout()
        Me.Frameidentifica.SuspendLayout()
        Me.Framereailzarteste.SuspendLayout()
        Me.Framedadosempresa.SuspendLayout()
        Me.Frameselecionarempresa.SuspendLayout()
        Me.framecoletaauto.SuspendLayout()
        Me.Frameusuarios.SuspendLayout()
        Me.frameemiterelatorioponto.SuspendLayout()
        Me.Frameperiodo.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameEntrada
        '
        Me.FrameEntrada.BackColor = System.Drawing.Color.White
        Me.FrameEntrada.BackgroundImage = CType(resources.GetObject("FrameEntrada.BackgroundImage"), System.Drawing.Image)
        Me.FrameEntrada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FrameEntrada.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameEntrada.Controls.Add(Me.Frameusuarios)
        Me.FrameEntrada.Controls.Add(Me.Piclogocarbon)
        Me.FrameEntrada.Controls.Add(Me.LblPeriodoTeste)
        Me.FrameEntrada.Controls.Add(Me.LblNomesoftware)
        Me.FrameEntrada.Controls.Add(Me.PicFoto)
        Me.FrameEntrada.Controls.Add(Me.LinkCOntrateagora)
        Me.FrameEntrada.Controls.Add(Me.BarraStatus)
        Me.FrameEntrada.Controls.Add(Me.Frameselecionarempresa)
        Me.FrameEntrada.Controls.Add(Me.framecoletaauto)
        Me.FrameEntrada.Controls.Add(Me.frameemiterelatorioponto)
        Me.FrameEntrada.Controls.Add(Me.FrameIdentificaEmpregador)
        Me.FrameEntrada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameEntrada.Location = New System.Drawing.Point(0, 0)
        Me.FrameEntrada.Margin = New System.Windows.Forms.Padding(2)
        Me.FrameEntrada.Name = "FrameEntrada"
        Me.FrameEntrada.Size = New System.Drawing.Size(377, 468)
        Me.FrameEntrada.TabIndex = 0
        '
        'Piclogocarbon
        '
        Me.Piclogocarbon.BackColor = System.Drawing.Color.Transparent
        Me.Piclogocarbon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Piclogocarbon.Image = CType(resources.GetObject("Piclogocarbon.Image"), System.Drawing.Image)
        Me.Piclogocarbon.Location = New System.Drawing.Point(233, 41)
        Me.Piclogocarbon.Margin = New System.Windows.Forms.Padding(2)
        Me.Piclogocarbon.Name = "Piclogocarbon"
        Me.Piclogocarbon.Size = New System.Drawing.Size(95, 87)
        Me.Piclogocarbon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Piclogocarbon.TabIndex = 48
        Me.Piclogocarbon.TabStop = False
        Me.Piclogocarbon.Visible = False
        '
        'LblPeriodoTeste
        '
        Me.LblPeriodoTeste.BackColor = System.Drawing.Color.Red
        Me.LblPeriodoTeste.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblPeriodoTeste.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPeriodoTeste.ForeColor = System.Drawing.Color.White
        Me.LblPeriodoTeste.Location = New System.Drawing.Point(0, 0)
        Me.LblPeriodoTeste.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblPeriodoTeste.Name = "LblPeriodoTeste"
        Me.LblPeriodoTeste.Size = New System.Drawing.Size(375, 28)
        Me.LblPeriodoTeste.TabIndex = 12
        Me.LblPeriodoTeste.Text = "Período de Testes - Faltam  xx dias"
        Me.LblPeriodoTeste.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblPeriodoTeste.Visible = False
        '
        'LblNomesoftware
        '
        Me.LblNomesoftware.BackColor = System.Drawing.Color.Transparent
        Me.LblNomesoftware.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNomesoftware.ForeColor = System.Drawing.Color.Navy
        Me.LblNomesoftware.Location = New System.Drawing.Point(2, 130)
        Me.LblNomesoftware.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNomesoftware.Name = "LblNomesoftware"
        Me.LblNomesoftware.Size = New System.Drawing.Size(371, 43)
        Me.LblNomesoftware.TabIndex = 1
        Me.LblNomesoftware.Text = "Configurando o Sistema"
        Me.LblNomesoftware.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicFoto
        '
        Me.PicFoto.BackColor = System.Drawing.Color.Transparent
        Me.PicFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFoto.Image = CType(resources.GetObject("PicFoto.Image"), System.Drawing.Image)
        Me.PicFoto.Location = New System.Drawing.Point(139, 41)
        Me.PicFoto.Margin = New System.Windows.Forms.Padding(2)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(95, 87)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 0
        Me.PicFoto.TabStop = False
        '
        'LinkCOntrateagora
        '
        Me.LinkCOntrateagora.AutoSize = True
        Me.LinkCOntrateagora.BackColor = System.Drawing.Color.Transparent
        Me.LinkCOntrateagora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkCOntrateagora.Image = CType(resources.GetObject("LinkCOntrateagora.Image"), System.Drawing.Image)
        Me.LinkCOntrateagora.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkCOntrateagora.LinkColor = System.Drawing.Color.Navy
        Me.LinkCOntrateagora.Location = New System.Drawing.Point(4, 427)
        Me.LinkCOntrateagora.Name = "LinkCOntrateagora"
        Me.LinkCOntrateagora.Size = New System.Drawing.Size(186, 16)
        Me.LinkCOntrateagora.TabIndex = 18
        Me.LinkCOntrateagora.TabStop = True
        Me.LinkCOntrateagora.Text = "CONTRATAR AGORA!      "
        Me.LinkCOntrateagora.Visible = False
        '
        'BarraStatus
        '
        Me.BarraStatus.BackColor = System.Drawing.Color.Transparent
        Me.BarraStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Statusservidor, Me.LblStatusServidor, Me.LblStatus})
        Me.BarraStatus.Location = New System.Drawing.Point(0, 444)
        Me.BarraStatus.Name = "BarraStatus"
        Me.BarraStatus.Size = New System.Drawing.Size(375, 22)
        Me.BarraStatus.SizingGrip = False
        Me.BarraStatus.TabIndex = 9
        Me.BarraStatus.Text = "StatusStrip1"
        '
        'Statusservidor
        '
        Me.Statusservidor.Name = "Statusservidor"
        Me.Statusservidor.Size = New System.Drawing.Size(0, 17)
        '
        'LblStatusServidor
        '
        Me.LblStatusServidor.Name = "LblStatusServidor"
        Me.LblStatusServidor.Size = New System.Drawing.Size(0, 17)
        '
        'LblStatus
        '
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(134, 17)
        Me.LblStatus.Text = "Aplicativos Empresariais"
        '
        'FrameIdentificaEmpregador
        '
        Me.FrameIdentificaEmpregador.BackgroundImage = CType(resources.GetObject("FrameIdentificaEmpregador.BackgroundImage"), System.Drawing.Image)
        Me.FrameIdentificaEmpregador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameIdentificaEmpregador.Controls.Add(Me.Frameidentifica)
        Me.FrameIdentificaEmpregador.Controls.Add(Me.Framedadosempresa)
        Me.FrameIdentificaEmpregador.Location = New System.Drawing.Point(40, 176)
        Me.FrameIdentificaEmpregador.Name = "FrameIdentificaEmpregador"
        Me.FrameIdentificaEmpregador.Size = New System.Drawing.Size(293, 248)
        Me.FrameIdentificaEmpregador.TabIndex = 8
        Me.FrameIdentificaEmpregador.Visible = False
        '
        'Frameidentifica
        '
        Me.Frameidentifica.BackColor = System.Drawing.Color.Transparent
        Me.Frameidentifica.Controls.Add(Me.Lbltipocnpj)
        Me.Frameidentifica.Controls.Add(Me.Label2)
        Me.Frameidentifica.Controls.Add(Me.OptpessoaJuridica)
        Me.Frameidentifica.Controls.Add(Me.OptPessoaFisica)
        Me.Frameidentifica.Controls.Add(Me.CmdVerificaEmpregador)
        Me.Frameidentifica.Controls.Add(Me.Framereailzarteste)
        Me.Frameidentifica.Controls.Add(Me.txtcnpj)
        Me.Frameidentifica.Location = New System.Drawing.Point(8, 9)
        Me.Frameidentifica.Name = "Frameidentifica"
        Me.Frameidentifica.Size = New System.Drawing.Size(275, 235)
        Me.Frameidentifica.TabIndex = 13
        '
        'Lbltipocnpj
        '
        Me.Lbltipocnpj.AutoSize = True
        Me.Lbltipocnpj.BackColor = System.Drawing.Color.Transparent
        Me.Lbltipocnpj.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltipocnpj.Location = New System.Drawing.Point(13, 78)
        Me.Lbltipocnpj.Name = "Lbltipocnpj"
        Me.Lbltipocnpj.Size = New System.Drawing.Size(63, 20)
        Me.Lbltipocnpj.TabIndex = 9
        Me.Lbltipocnpj.Text = "CNPJ :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(49, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Identifique o Empregador"
        '
        'OptpessoaJuridica
        '
        Me.OptpessoaJuridica.AutoSize = True
        Me.OptpessoaJuridica.BackColor = System.Drawing.Color.Transparent
        Me.OptpessoaJuridica.Checked = True
        Me.OptpessoaJuridica.Location = New System.Drawing.Point(44, 51)
        Me.OptpessoaJuridica.Name = "OptpessoaJuridica"
        Me.OptpessoaJuridica.Size = New System.Drawing.Size(101, 17)
        Me.OptpessoaJuridica.TabIndex = 7
        Me.OptpessoaJuridica.TabStop = True
        Me.OptpessoaJuridica.Text = "Pessoa Jurídica"
        Me.OptpessoaJuridica.UseVisualStyleBackColor = False
        '
        'OptPessoaFisica
        '
        Me.OptPessoaFisica.AutoSize = True
        Me.OptPessoaFisica.BackColor = System.Drawing.Color.Transparent
        Me.OptPessoaFisica.Location = New System.Drawing.Point(153, 51)
        Me.OptPessoaFisica.Name = "OptPessoaFisica"
        Me.OptPessoaFisica.Size = New System.Drawing.Size(92, 17)
        Me.OptPessoaFisica.TabIndex = 6
        Me.OptPessoaFisica.Text = "Pessoa Física"
        Me.OptPessoaFisica.UseVisualStyleBackColor = False
        '
        'CmdVerificaEmpregador
        '
        Me.CmdVerificaEmpregador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdVerificaEmpregador.ForeColor = System.Drawing.Color.Green
        Me.CmdVerificaEmpregador.Image = CType(resources.GetObject("CmdVerificaEmpregador.Image"), System.Drawing.Image)
        Me.CmdVerificaEmpregador.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdVerificaEmpregador.Location = New System.Drawing.Point(8, 127)
        Me.CmdVerificaEmpregador.Name = "CmdVerificaEmpregador"
        Me.CmdVerificaEmpregador.Size = New System.Drawing.Size(259, 26)
        Me.CmdVerificaEmpregador.TabIndex = 10
        Me.CmdVerificaEmpregador.Text = "Verificar"
        Me.CmdVerificaEmpregador.UseVisualStyleBackColor = True
        '
        'Framereailzarteste
        '
        Me.Framereailzarteste.Controls.Add(Me.Label9)
        Me.Framereailzarteste.Controls.Add(Me.CmdRealizaTeste)
        Me.Framereailzarteste.Location = New System.Drawing.Point(8, 162)
        Me.Framereailzarteste.Name = "Framereailzarteste"
        Me.Framereailzarteste.Size = New System.Drawing.Size(265, 68)
        Me.Framereailzarteste.TabIndex = 13
        Me.Framereailzarteste.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(229, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "EMPRESA NÃO ENCONTRADA!"
        '
        'CmdRealizaTeste
        '
        Me.CmdRealizaTeste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRealizaTeste.Image = CType(resources.GetObject("CmdRealizaTeste.Image"), System.Drawing.Image)
        Me.CmdRealizaTeste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRealizaTeste.Location = New System.Drawing.Point(3, 37)
        Me.CmdRealizaTeste.Name = "CmdRealizaTeste"
        Me.CmdRealizaTeste.Size = New System.Drawing.Size(256, 26)
        Me.CmdRealizaTeste.TabIndex = 14
        Me.CmdRealizaTeste.Text = "REALIZAR TESTES POR 7 DIAS"
        Me.CmdRealizaTeste.UseVisualStyleBackColor = True
        '
        'txtcnpj
        '
        Me.txtcnpj.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtcnpj.ForeColor = System.Drawing.Color.Navy
        Me.txtcnpj.Location = New System.Drawing.Point(8, 101)
        Me.txtcnpj.Mask = "00,000,000/0000-00"
        Me.txtcnpj.Name = "txtcnpj"
        Me.txtcnpj.Size = New System.Drawing.Size(259, 20)
        Me.txtcnpj.TabIndex = 5
        Me.txtcnpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Framedadosempresa
        '
        Me.Framedadosempresa.BackColor = System.Drawing.Color.Transparent
        Me.Framedadosempresa.Controls.Add(Me.Lnkentraremcontato)
        Me.Framedadosempresa.Controls.Add(Me.lblcnpjencontrado)
        Me.Framedadosempresa.Controls.Add(Me.Lbldesccnpj)
        Me.Framedadosempresa.Controls.Add(Me.Lblstatuslicenca)
        Me.Framedadosempresa.Controls.Add(Me.Label6)
        Me.Framedadosempresa.Controls.Add(Me.Lblrazaosocial)
        Me.Framedadosempresa.Controls.Add(Me.Label4)
        Me.Framedadosempresa.Controls.Add(Me.Cmdativasistema)
        Me.Framedadosempresa.Location = New System.Drawing.Point(13, 12)
        Me.Framedadosempresa.Name = "Framedadosempresa"
        Me.Framedadosempresa.Size = New System.Drawing.Size(271, 222)
        Me.Framedadosempresa.TabIndex = 11
        Me.Framedadosempresa.Visible = False
        '
        'Lnkentraremcontato
        '
        Me.Lnkentraremcontato.AutoSize = True
        Me.Lnkentraremcontato.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lnkentraremcontato.Location = New System.Drawing.Point(53, 171)
        Me.Lnkentraremcontato.Name = "Lnkentraremcontato"
        Me.Lnkentraremcontato.Size = New System.Drawing.Size(157, 20)
        Me.Lnkentraremcontato.TabIndex = 17
        Me.Lnkentraremcontato.TabStop = True
        Me.Lnkentraremcontato.Text = "Entrar em Contato"
        Me.Lnkentraremcontato.Visible = False
        '
        'lblcnpjencontrado
        '
        Me.lblcnpjencontrado.AutoSize = True
        Me.lblcnpjencontrado.Location = New System.Drawing.Point(9, 198)
        Me.lblcnpjencontrado.Name = "lblcnpjencontrado"
        Me.lblcnpjencontrado.Size = New System.Drawing.Size(46, 13)
        Me.lblcnpjencontrado.TabIndex = 16
        Me.lblcnpjencontrado.Text = "000.000"
        Me.lblcnpjencontrado.Visible = False
        '
        'Lbldesccnpj
        '
        Me.Lbldesccnpj.AutoSize = True
        Me.Lbldesccnpj.BackColor = System.Drawing.Color.Transparent
        Me.Lbldesccnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbldesccnpj.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldesccnpj.ForeColor = System.Drawing.Color.Green
        Me.Lbldesccnpj.Location = New System.Drawing.Point(45, 8)
        Me.Lbldesccnpj.Name = "Lbldesccnpj"
        Me.Lbldesccnpj.Size = New System.Drawing.Size(187, 22)
        Me.Lbldesccnpj.TabIndex = 15
        Me.Lbldesccnpj.Text = "CNPJ ENCONTRADO!"
        '
        'Lblstatuslicenca
        '
        Me.Lblstatuslicenca.AutoSize = True
        Me.Lblstatuslicenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatuslicenca.Location = New System.Drawing.Point(9, 111)
        Me.Lblstatuslicenca.Name = "Lblstatuslicenca"
        Me.Lblstatuslicenca.Size = New System.Drawing.Size(154, 16)
        Me.Lblstatuslicenca.TabIndex = 13
        Me.Lblstatuslicenca.Text = "PERÍODO DE TESTE"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Status da Licença:"
        '
        'Lblrazaosocial
        '
        Me.Lblrazaosocial.AutoSize = True
        Me.Lblrazaosocial.Location = New System.Drawing.Point(6, 66)
        Me.Lblrazaosocial.Name = "Lblrazaosocial"
        Me.Lblrazaosocial.Size = New System.Drawing.Size(142, 13)
        Me.Lblrazaosocial.TabIndex = 11
        Me.Lblrazaosocial.Text = "------------- --------------- ---------------"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Razão Social:"
        '
        'Cmdativasistema
        '
        Me.Cmdativasistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdativasistema.ForeColor = System.Drawing.Color.Green
        Me.Cmdativasistema.Image = CType(resources.GetObject("Cmdativasistema.Image"), System.Drawing.Image)
        Me.Cmdativasistema.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdativasistema.Location = New System.Drawing.Point(53, 139)
        Me.Cmdativasistema.Name = "Cmdativasistema"
        Me.Cmdativasistema.Size = New System.Drawing.Size(184, 26)
        Me.Cmdativasistema.TabIndex = 14
        Me.Cmdativasistema.Text = "Ativar Sistema"
        Me.Cmdativasistema.UseVisualStyleBackColor = True
        '
        'Frameselecionarempresa
        '
        Me.Frameselecionarempresa.BackColor = System.Drawing.Color.Transparent
        Me.Frameselecionarempresa.Controls.Add(Me.CmdCancelar)
        Me.Frameselecionarempresa.Controls.Add(Me.CMDENTRARCNPJ)
        Me.Frameselecionarempresa.Controls.Add(Me.comboempresacnpjcodigo)
        Me.Frameselecionarempresa.Controls.Add(Me.Cmdincluinovaempresa)
        Me.Frameselecionarempresa.Controls.Add(Me.Label10)
        Me.Frameselecionarempresa.Location = New System.Drawing.Point(32, 196)
        Me.Frameselecionarempresa.Name = "Frameselecionarempresa"
        Me.Frameselecionarempresa.Size = New System.Drawing.Size(307, 218)
        Me.Frameselecionarempresa.TabIndex = 11
        Me.Frameselecionarempresa.Visible = False
        '
        'CmdCancelar
        '
        Me.CmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancelar.ForeColor = System.Drawing.Color.Red
        Me.CmdCancelar.Image = CType(resources.GetObject("CmdCancelar.Image"), System.Drawing.Image)
        Me.CmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdCancelar.Location = New System.Drawing.Point(9, 164)
        Me.CmdCancelar.Name = "CmdCancelar"
        Me.CmdCancelar.Size = New System.Drawing.Size(293, 32)
        Me.CmdCancelar.TabIndex = 49
        Me.CmdCancelar.Text = "&CANCELAR"
        Me.CmdCancelar.UseVisualStyleBackColor = True
        '
        'CMDENTRARCNPJ
        '
        Me.CMDENTRARCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDENTRARCNPJ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CMDENTRARCNPJ.Image = CType(resources.GetObject("CMDENTRARCNPJ.Image"), System.Drawing.Image)
        Me.CMDENTRARCNPJ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDENTRARCNPJ.Location = New System.Drawing.Point(9, 129)
        Me.CMDENTRARCNPJ.Name = "CMDENTRARCNPJ"
        Me.CMDENTRARCNPJ.Size = New System.Drawing.Size(293, 32)
        Me.CMDENTRARCNPJ.TabIndex = 48
        Me.CMDENTRARCNPJ.Text = "&ENTRAR"
        Me.CMDENTRARCNPJ.UseVisualStyleBackColor = True
        '
        'comboempresacnpjcodigo
        '
        Me.comboempresacnpjcodigo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboempresacnpjcodigo.FormattingEnabled = True
        Me.comboempresacnpjcodigo.Location = New System.Drawing.Point(8, 82)
        Me.comboempresacnpjcodigo.Name = "comboempresacnpjcodigo"
        Me.comboempresacnpjcodigo.Size = New System.Drawing.Size(294, 21)
        Me.comboempresacnpjcodigo.Sorted = True
        Me.comboempresacnpjcodigo.TabIndex = 47
        '
        'Cmdincluinovaempresa
        '
        Me.Cmdincluinovaempresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdincluinovaempresa.Image = CType(resources.GetObject("Cmdincluinovaempresa.Image"), System.Drawing.Image)
        Me.Cmdincluinovaempresa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdincluinovaempresa.Location = New System.Drawing.Point(8, 13)
        Me.Cmdincluinovaempresa.Name = "Cmdincluinovaempresa"
        Me.Cmdincluinovaempresa.Size = New System.Drawing.Size(294, 26)
        Me.Cmdincluinovaempresa.TabIndex = 15
        Me.Cmdincluinovaempresa.Text = "&Incluir Nova Empresa"
        Me.Cmdincluinovaempresa.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(231, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Selecionar Empresa Utilizadora:"
        '
        'framecoletaauto
        '
        Me.framecoletaauto.BackColor = System.Drawing.Color.Transparent
        Me.framecoletaauto.Controls.Add(Me.cmdesccancelar)
        Me.framecoletaauto.Controls.Add(Me.lbltempo)
        Me.framecoletaauto.Controls.Add(Me.lblpontinhos)
        Me.framecoletaauto.Controls.Add(Me.Lblmodocoleta)
        Me.framecoletaauto.Location = New System.Drawing.Point(18, 177)
        Me.framecoletaauto.Name = "framecoletaauto"
        Me.framecoletaauto.Size = New System.Drawing.Size(340, 199)
        Me.framecoletaauto.TabIndex = 47
        Me.framecoletaauto.Visible = False
        '
        'cmdesccancelar
        '
        Me.cmdesccancelar.BackColor = System.Drawing.Color.Transparent
        Me.cmdesccancelar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdesccancelar.Location = New System.Drawing.Point(25, 138)
        Me.cmdesccancelar.Name = "cmdesccancelar"
        Me.cmdesccancelar.Size = New System.Drawing.Size(287, 58)
        Me.cmdesccancelar.TabIndex = 45
        Me.cmdesccancelar.Text = "Pressione [ESC]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ou" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "clique aqui " & _
    "para CANCELAR o modo coleta"
        Me.cmdesccancelar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltempo
        '
        Me.lbltempo.BackColor = System.Drawing.Color.Transparent
        Me.lbltempo.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltempo.ForeColor = System.Drawing.Color.Navy
        Me.lbltempo.Location = New System.Drawing.Point(0, 58)
        Me.lbltempo.Name = "lbltempo"
        Me.lbltempo.Size = New System.Drawing.Size(340, 75)
        Me.lbltempo.TabIndex = 44
        Me.lbltempo.Text = "9"
        Me.lbltempo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblpontinhos
        '
        Me.lblpontinhos.AutoSize = True
        Me.lblpontinhos.BackColor = System.Drawing.Color.Transparent
        Me.lblpontinhos.Font = New System.Drawing.Font("Carter One", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpontinhos.ForeColor = System.Drawing.Color.Navy
        Me.lblpontinhos.Location = New System.Drawing.Point(491, 15)
        Me.lblpontinhos.Name = "lblpontinhos"
        Me.lblpontinhos.Size = New System.Drawing.Size(44, 45)
        Me.lblpontinhos.TabIndex = 43
        Me.lblpontinhos.Text = "..."
        '
        'Lblmodocoleta
        '
        Me.Lblmodocoleta.AutoSize = True
        Me.Lblmodocoleta.BackColor = System.Drawing.Color.Transparent
        Me.Lblmodocoleta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblmodocoleta.ForeColor = System.Drawing.Color.Navy
        Me.Lblmodocoleta.Location = New System.Drawing.Point(1, 20)
        Me.Lblmodocoleta.Name = "Lblmodocoleta"
        Me.Lblmodocoleta.Size = New System.Drawing.Size(338, 22)
        Me.Lblmodocoleta.TabIndex = 42
        Me.Lblmodocoleta.Text = "Iniciando em Modo Coleta de Ponto"
        '
        'Frameusuarios
        '
        Me.Frameusuarios.BackColor = System.Drawing.Color.Transparent
        Me.Frameusuarios.Controls.Add(Me.CmdColetadePontoOFFLINE)
        Me.Frameusuarios.Controls.Add(Me.Chklembrarsenha)
        Me.Frameusuarios.Controls.Add(Me.cmdentrar)
        Me.Frameusuarios.Controls.Add(Me.Label8)
        Me.Frameusuarios.Controls.Add(Me.Label7)
        Me.Frameusuarios.Controls.Add(Me.combousuarios)
        Me.Frameusuarios.Controls.Add(Me.Txtsenha)
        Me.Frameusuarios.Location = New System.Drawing.Point(4, 186)
        Me.Frameusuarios.Name = "Frameusuarios"
        Me.Frameusuarios.Size = New System.Drawing.Size(368, 210)
        Me.Frameusuarios.TabIndex = 0
        Me.Frameusuarios.Visible = False
        '
        'CmdColetadePontoOFFLINE
        '
        Me.CmdColetadePontoOFFLINE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdColetadePontoOFFLINE.ForeColor = System.Drawing.Color.Navy
        Me.CmdColetadePontoOFFLINE.Image = CType(resources.GetObject("CmdColetadePontoOFFLINE.Image"), System.Drawing.Image)
        Me.CmdColetadePontoOFFLINE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdColetadePontoOFFLINE.Location = New System.Drawing.Point(14, 174)
        Me.CmdColetadePontoOFFLINE.Name = "CmdColetadePontoOFFLINE"
        Me.CmdColetadePontoOFFLINE.Size = New System.Drawing.Size(337, 32)
        Me.CmdColetadePontoOFFLINE.TabIndex = 6
        Me.CmdColetadePontoOFFLINE.Text = "&COLETA DE PONTO"
        Me.CmdColetadePontoOFFLINE.UseVisualStyleBackColor = True
        Me.CmdColetadePontoOFFLINE.Visible = False
        '
        'Chklembrarsenha
        '
        Me.Chklembrarsenha.AutoSize = True
        Me.Chklembrarsenha.Location = New System.Drawing.Point(255, 114)
        Me.Chklembrarsenha.Name = "Chklembrarsenha"
        Me.Chklembrarsenha.Size = New System.Drawing.Size(96, 17)
        Me.Chklembrarsenha.TabIndex = 3
        Me.Chklembrarsenha.Text = "Lembrar senha"
        Me.Chklembrarsenha.UseVisualStyleBackColor = True
        '
        'cmdentrar
        '
        Me.cmdentrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdentrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdentrar.Image = CType(resources.GetObject("cmdentrar.Image"), System.Drawing.Image)
        Me.cmdentrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdentrar.Location = New System.Drawing.Point(14, 137)
        Me.cmdentrar.Name = "cmdentrar"
        Me.cmdentrar.Size = New System.Drawing.Size(337, 32)
        Me.cmdentrar.TabIndex = 2
        Me.cmdentrar.Text = "&ENTRAR"
        Me.cmdentrar.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(188, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Digite a senha de acesso:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Selecione o Usuário:"
        '
        'combousuarios
        '
        Me.combousuarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combousuarios.FormattingEnabled = True
        Me.combousuarios.Location = New System.Drawing.Point(14, 43)
        Me.combousuarios.Name = "combousuarios"
        Me.combousuarios.Size = New System.Drawing.Size(337, 21)
        Me.combousuarios.Sorted = True
        Me.combousuarios.TabIndex = 0
        '
        'Txtsenha
        '
        Me.Txtsenha.Location = New System.Drawing.Point(14, 87)
        Me.Txtsenha.Name = "Txtsenha"
        Me.Txtsenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txtsenha.Size = New System.Drawing.Size(337, 20)
        Me.Txtsenha.TabIndex = 1
        Me.Txtsenha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frameemiterelatorioponto
        '
        Me.frameemiterelatorioponto.BackColor = System.Drawing.Color.Transparent
        Me.frameemiterelatorioponto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameemiterelatorioponto.Controls.Add(Me.cmdtrocar)
        Me.frameemiterelatorioponto.Controls.Add(Me.cmdlimpar)
        Me.frameemiterelatorioponto.Controls.Add(Me.lblcodfuncionario)
        Me.frameemiterelatorioponto.Controls.Add(Me.lblnomefuncionario)
        Me.frameemiterelatorioponto.Controls.Add(Me.txtcpf)
        Me.frameemiterelatorioponto.Controls.Add(Me.Frameperiodo)
        Me.frameemiterelatorioponto.Controls.Add(Me.cmdemiterelatoriodeponto)
        Me.frameemiterelatorioponto.Controls.Add(Me.cmdvoltarelatorio)
        Me.frameemiterelatorioponto.Controls.Add(Me.Label66)
        Me.frameemiterelatorioponto.Controls.Add(Me.lblcnpj)
        Me.frameemiterelatorioponto.Location = New System.Drawing.Point(8, 180)
        Me.frameemiterelatorioponto.Name = "frameemiterelatorioponto"
        Me.frameemiterelatorioponto.Size = New System.Drawing.Size(355, 263)
        Me.frameemiterelatorioponto.TabIndex = 49
        Me.frameemiterelatorioponto.Visible = False
        '
        'cmdtrocar
        '
        Me.cmdtrocar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdtrocar.Location = New System.Drawing.Point(251, 82)
        Me.cmdtrocar.Name = "cmdtrocar"
        Me.cmdtrocar.Size = New System.Drawing.Size(69, 26)
        Me.cmdtrocar.TabIndex = 54
        Me.cmdtrocar.Text = "&TROCAR"
        Me.cmdtrocar.UseVisualStyleBackColor = True
        Me.cmdtrocar.Visible = False
        '
        'cmdlimpar
        '
        Me.cmdlimpar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdlimpar.Location = New System.Drawing.Point(251, 53)
        Me.cmdlimpar.Name = "cmdlimpar"
        Me.cmdlimpar.Size = New System.Drawing.Size(69, 26)
        Me.cmdlimpar.TabIndex = 53
        Me.cmdlimpar.Text = "&LIMPAR"
        Me.cmdlimpar.UseVisualStyleBackColor = True
        '
        'lblcodfuncionario
        '
        Me.lblcodfuncionario.AutoSize = True
        Me.lblcodfuncionario.Font = New System.Drawing.Font("Carter One", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodfuncionario.ForeColor = System.Drawing.Color.Navy
        Me.lblcodfuncionario.Location = New System.Drawing.Point(328, 87)
        Me.lblcodfuncionario.Name = "lblcodfuncionario"
        Me.lblcodfuncionario.Size = New System.Drawing.Size(0, 18)
        Me.lblcodfuncionario.TabIndex = 52
        '
        'lblnomefuncionario
        '
        Me.lblnomefuncionario.ForeColor = System.Drawing.Color.Navy
        Me.lblnomefuncionario.Location = New System.Drawing.Point(3, 82)
        Me.lblnomefuncionario.Name = "lblnomefuncionario"
        Me.lblnomefuncionario.Size = New System.Drawing.Size(242, 32)
        Me.lblnomefuncionario.TabIndex = 51
        Me.lblnomefuncionario.Text = "lblnomefuncionario"
        '
        'txtcpf
        '
        Me.txtcpf.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtcpf.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcpf.ForeColor = System.Drawing.Color.Navy
        Me.txtcpf.Location = New System.Drawing.Point(13, 53)
        Me.txtcpf.Mask = "999.999.999-99"
        Me.txtcpf.Name = "txtcpf"
        Me.txtcpf.Size = New System.Drawing.Size(234, 26)
        Me.txtcpf.TabIndex = 28
        Me.txtcpf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frameperiodo
        '
        Me.Frameperiodo.BackColor = System.Drawing.Color.Transparent
        Me.Frameperiodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Frameperiodo.Controls.Add(Me.Label59)
        Me.Frameperiodo.Controls.Add(Me.combodia1)
        Me.Frameperiodo.Controls.Add(Me.comboano1)
        Me.Frameperiodo.Controls.Add(Me.Label60)
        Me.Frameperiodo.Controls.Add(Me.combomes1)
        Me.Frameperiodo.Controls.Add(Me.Label62)
        Me.Frameperiodo.Controls.Add(Me.combodia)
        Me.Frameperiodo.Controls.Add(Me.comboano)
        Me.Frameperiodo.Controls.Add(Me.combomes)
        Me.Frameperiodo.Controls.Add(Me.Label63)
        Me.Frameperiodo.Controls.Add(Me.Label64)
        Me.Frameperiodo.Controls.Add(Me.Label65)
        Me.Frameperiodo.Location = New System.Drawing.Point(3, 117)
        Me.Frameperiodo.Name = "Frameperiodo"
        Me.Frameperiodo.Size = New System.Drawing.Size(334, 95)
        Me.Frameperiodo.TabIndex = 43
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(4, 68)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(52, 19)
        Me.Label59.TabIndex = 49
        Me.Label59.Text = "Final:"
        '
        'combodia1
        '
        Me.combodia1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia1.FormattingEnabled = True
        Me.combodia1.Location = New System.Drawing.Point(72, 66)
        Me.combodia1.Name = "combodia1"
        Me.combodia1.Size = New System.Drawing.Size(51, 21)
        Me.combodia1.TabIndex = 3
        '
        'comboano1
        '
        Me.comboano1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano1.FormattingEnabled = True
        Me.comboano1.Location = New System.Drawing.Point(250, 67)
        Me.comboano1.Name = "comboano1"
        Me.comboano1.Size = New System.Drawing.Size(68, 21)
        Me.comboano1.TabIndex = 5
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(3, 2)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(127, 16)
        Me.Label60.TabIndex = 50
        Me.Label60.Text = "Selecione o Período:"
        '
        'combomes1
        '
        Me.combomes1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes1.FormattingEnabled = True
        Me.combomes1.Location = New System.Drawing.Point(129, 66)
        Me.combomes1.Name = "combomes1"
        Me.combomes1.Size = New System.Drawing.Size(115, 21)
        Me.combomes1.TabIndex = 4
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(4, 42)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(59, 19)
        Me.Label62.TabIndex = 45
        Me.Label62.Text = "Inicial:"
        '
        'combodia
        '
        Me.combodia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combodia.FormattingEnabled = True
        Me.combodia.Location = New System.Drawing.Point(72, 40)
        Me.combodia.Name = "combodia"
        Me.combodia.Size = New System.Drawing.Size(51, 21)
        Me.combodia.TabIndex = 0
        '
        'comboano
        '
        Me.comboano.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboano.FormattingEnabled = True
        Me.comboano.Location = New System.Drawing.Point(250, 40)
        Me.comboano.Name = "comboano"
        Me.comboano.Size = New System.Drawing.Size(69, 21)
        Me.comboano.TabIndex = 2
        '
        'combomes
        '
        Me.combomes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combomes.FormattingEnabled = True
        Me.combomes.Location = New System.Drawing.Point(129, 40)
        Me.combomes.Name = "combomes"
        Me.combomes.Size = New System.Drawing.Size(115, 21)
        Me.combomes.TabIndex = 1
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(75, 22)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(28, 16)
        Me.Label63.TabIndex = 44
        Me.Label63.Text = "Dia"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(140, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(32, 16)
        Me.Label64.TabIndex = 40
        Me.Label64.Text = "Mês"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(246, 22)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(32, 16)
        Me.Label65.TabIndex = 42
        Me.Label65.Text = "Ano"
        '
        'cmdemiterelatoriodeponto
        '
        Me.cmdemiterelatoriodeponto.Enabled = False
        Me.cmdemiterelatoriodeponto.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdemiterelatoriodeponto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdemiterelatoriodeponto.Image = CType(resources.GetObject("cmdemiterelatoriodeponto.Image"), System.Drawing.Image)
        Me.cmdemiterelatoriodeponto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdemiterelatoriodeponto.Location = New System.Drawing.Point(6, 215)
        Me.cmdemiterelatoriodeponto.Name = "cmdemiterelatoriodeponto"
        Me.cmdemiterelatoriodeponto.Size = New System.Drawing.Size(197, 34)
        Me.cmdemiterelatoriodeponto.TabIndex = 40
        Me.cmdemiterelatoriodeponto.Text = "&EMITIR"
        Me.cmdemiterelatoriodeponto.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdemiterelatoriodeponto.UseVisualStyleBackColor = True
        '
        'cmdvoltarelatorio
        '
        Me.cmdvoltarelatorio.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdvoltarelatorio.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdvoltarelatorio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdvoltarelatorio.Image = CType(resources.GetObject("cmdvoltarelatorio.Image"), System.Drawing.Image)
        Me.cmdvoltarelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdvoltarelatorio.Location = New System.Drawing.Point(209, 215)
        Me.cmdvoltarelatorio.Name = "cmdvoltarelatorio"
        Me.cmdvoltarelatorio.Size = New System.Drawing.Size(128, 34)
        Me.cmdvoltarelatorio.TabIndex = 41
        Me.cmdvoltarelatorio.Text = "&VOLTAR"
        Me.cmdvoltarelatorio.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdvoltarelatorio.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(3, 2)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(299, 24)
        Me.Label66.TabIndex = 30
        Me.Label66.Text = "Relatório de Ponto por Período"
        '
        'lblcnpj
        '
        Me.lblcnpj.AutoSize = True
        Me.lblcnpj.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcnpj.ForeColor = System.Drawing.Color.Navy
        Me.lblcnpj.Location = New System.Drawing.Point(9, 31)
        Me.lblcnpj.Name = "lblcnpj"
        Me.lblcnpj.Size = New System.Drawing.Size(146, 19)
        Me.lblcnpj.TabIndex = 29
        Me.lblcnpj.Text = "INFORME O CPF :"
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'Tempousuarios
        '
        Me.Tempousuarios.Interval = 1000
        '
        'tempocoletaauto
        '
        Me.tempocoletaauto.Interval = 1000
        '
        'CarbonCarregando1
        '
        Me.CarbonCarregando1.BackColor = System.Drawing.Color.White
        Me.CarbonCarregando1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CarbonCarregando1.Location = New System.Drawing.Point(3, 144)
        Me.CarbonCarregando1.Name = "CarbonCarregando1"
        Me.CarbonCarregando1.Size = New System.Drawing.Size(370, 180)
        Me.CarbonCarregando1.TabIndex = 4
        Me.CarbonCarregando1.Visible = False
        '
        'FrmBoasVindas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 468)
        Me.Controls.Add(Me.FrameEntrada)
        Me.Controls.Add(Me.CarbonCarregando1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmBoasVindas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carbon System"
        Me.FrameEntrada.ResumeLayout(False)
        Me.FrameEntrada.PerformLayout()
        CType(Me.Piclogocarbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraStatus.ResumeLayout(False)
        Me.BarraStatus.PerformLayout()
        Me.FrameIdentificaEmpregador.ResumeLayout(False)
        Me.Frameidentifica.ResumeLayout(False)
        Me.Frameidentifica.PerformLayout()
        Me.Framereailzarteste.ResumeLayout(False)
        Me.Framereailzarteste.PerformLayout()
        Me.Framedadosempresa.ResumeLayout(False)
        Me.Framedadosempresa.PerformLayout()
        Me.Frameselecionarempresa.ResumeLayout(False)
        Me.Frameselecionarempresa.PerformLayout()
        Me.framecoletaauto.ResumeLayout(False)
        Me.framecoletaauto.PerformLayout()
        Me.Frameusuarios.ResumeLayout(False)
        Me.Frameusuarios.PerformLayout()
        Me.frameemiterelatorioponto.ResumeLayout(False)
        Me.frameemiterelatorioponto.PerformLayout()
        Me.Frameperiodo.ResumeLayout(False)
        Me.Frameperiodo.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameEntrada As System.Windows.Forms.Panel
    Friend WithEvents LblNomesoftware As System.Windows.Forms.Label
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents FrameIdentificaEmpregador As System.Windows.Forms.Panel
    Friend WithEvents Framedadosempresa As System.Windows.Forms.Panel
    Friend WithEvents CmdVerificaEmpregador As System.Windows.Forms.Button
    Friend WithEvents Lbltipocnpj As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OptpessoaJuridica As System.Windows.Forms.RadioButton
    Friend WithEvents OptPessoaFisica As System.Windows.Forms.RadioButton
    Friend WithEvents txtcnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lblstatuslicenca As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lblrazaosocial As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cmdativasistema As System.Windows.Forms.Button
    Friend WithEvents BarraStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents Statusservidor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lbldesccnpj As System.Windows.Forms.Label
    Friend WithEvents lblcnpjencontrado As System.Windows.Forms.Label
    Friend WithEvents Frameusuarios As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents combousuarios As System.Windows.Forms.ComboBox
    Friend WithEvents Txtsenha As System.Windows.Forms.TextBox
    Friend WithEvents cmdentrar As System.Windows.Forms.Button
    Friend WithEvents Frameselecionarempresa As System.Windows.Forms.Panel
    Friend WithEvents Cmdincluinovaempresa As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents comboempresacnpjcodigo As System.Windows.Forms.ComboBox
    Friend WithEvents CmdCancelar As System.Windows.Forms.Button
    Friend WithEvents CMDENTRARCNPJ As System.Windows.Forms.Button
    Friend WithEvents Frameidentifica As System.Windows.Forms.Panel
    Friend WithEvents Framereailzarteste As System.Windows.Forms.Panel
    Friend WithEvents CmdRealizaTeste As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblStatusServidor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lnkentraremcontato As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCOntrateagora As System.Windows.Forms.LinkLabel
    Friend WithEvents epErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents LblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Chklembrarsenha As System.Windows.Forms.CheckBox
    Friend WithEvents Tempousuarios As System.Windows.Forms.Timer
    Friend WithEvents LblPeriodoTeste As System.Windows.Forms.Label
    Friend WithEvents framecoletaauto As System.Windows.Forms.Panel
    Friend WithEvents cmdesccancelar As System.Windows.Forms.Label
    Friend WithEvents lbltempo As System.Windows.Forms.Label
    Friend WithEvents lblpontinhos As System.Windows.Forms.Label
    Friend WithEvents Lblmodocoleta As System.Windows.Forms.Label
    Friend WithEvents tempocoletaauto As System.Windows.Forms.Timer
    Friend WithEvents CmdColetadePontoOFFLINE As System.Windows.Forms.Button
    Friend WithEvents Piclogocarbon As System.Windows.Forms.PictureBox
    Friend WithEvents CarbonCarregando1 As CarbonFind.CarbonCarregando
    Friend WithEvents frameemiterelatorioponto As System.Windows.Forms.Panel
    Friend WithEvents cmdtrocar As System.Windows.Forms.Button
    Friend WithEvents cmdlimpar As System.Windows.Forms.Button
    Friend WithEvents lblcodfuncionario As System.Windows.Forms.Label
    Friend WithEvents lblnomefuncionario As System.Windows.Forms.Label
    Friend WithEvents txtcpf As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Frameperiodo As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents combodia1 As System.Windows.Forms.ComboBox
    Friend WithEvents comboano1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents combomes1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents combodia As System.Windows.Forms.ComboBox
    Friend WithEvents comboano As System.Windows.Forms.ComboBox
    Friend WithEvents combomes As System.Windows.Forms.ComboBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cmdemiterelatoriodeponto As System.Windows.Forms.Button
    Friend WithEvents cmdvoltarelatorio As System.Windows.Forms.Button
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents lblcnpj As System.Windows.Forms.Label


End Class
