<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJanelaAgendamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJanelaAgendamento))
        Me.FrameFerramentasAgendamento = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblstatus = New System.Windows.Forms.Label()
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
        Me.CmdFechar = New System.Windows.Forms.ToolStripButton()
        Me.optstatus2 = New System.Windows.Forms.RadioButton()
        Me.lblnomeusuario = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Txtcodservico = New System.Windows.Forms.TextBox()
        Me.Cmdbuscaservico = New System.Windows.Forms.Button()
        Me.Txtnomeservico = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtcodcliente = New System.Windows.Forms.TextBox()
        Me.cmdbuscaclientes = New System.Windows.Forms.Button()
        Me.txtnomecliente = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.frameselecionefuncionario = New System.Windows.Forms.Panel()
        Me.cmdbuscar = New System.Windows.Forms.Button()
        Me.txtnomefuncionario = New System.Windows.Forms.TextBox()
        Me.txtcodfuncionario = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblfuncdesc = New System.Windows.Forms.Label()
        Me.lblcodusuario = New System.Windows.Forms.Label()
        Me.optstatus1 = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.optstatus0 = New System.Windows.Forms.RadioButton()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.frameconvenio = New System.Windows.Forms.Panel()
        Me.cmdbuscaconvenio = New System.Windows.Forms.Button()
        Me.txtnomeconvenio = New System.Windows.Forms.TextBox()
        Me.txtcodconvenio = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txthorafim = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txthorario = New System.Windows.Forms.MaskedTextBox()
        Me.chkconvenio = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.calendarioinicial = New Pabo.Calendar.MonthCalendar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.framehorarios = New System.Windows.Forms.Panel()
        Me.listahorarios = New System.Windows.Forms.ListView()
        Me.coldatamoficada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnucodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colhorario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnucodcliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colnomecliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colcodfuncionario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colnomefuncionario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblnomefuncionario = New System.Windows.Forms.Label()
        Me.lbldataconsulta = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.combotipoconsulta = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Cmdatualizar = New System.Windows.Forms.Button()
        Me.FrameFerramentasAgendamento.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.frameprincipal.SuspendLayout()
        Me.BarraFerramentas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.frameselecionefuncionario.SuspendLayout()
        Me.frameconvenio.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.framehorarios.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameFerramentasAgendamento
        '
        Me.FrameFerramentasAgendamento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameFerramentasAgendamento.Controls.Add(Me.Panel2)
        Me.FrameFerramentasAgendamento.Controls.Add(Me.TableLayoutPanel1)
        Me.FrameFerramentasAgendamento.Location = New System.Drawing.Point(12, 76)
        Me.FrameFerramentasAgendamento.Name = "FrameFerramentasAgendamento"
        Me.FrameFerramentasAgendamento.Size = New System.Drawing.Size(393, 460)
        Me.FrameFerramentasAgendamento.TabIndex = 0
        Me.FrameFerramentasAgendamento.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(399, 109)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(340, 334)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Próximos Atendimentos:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(27, 109)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(323, 228)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(164, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Turmas e Horários"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(164, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Atendimentos do dia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Agendamentos (Cadastros)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Cadastro de Clientes"
        '
        'frameprincipal
        '
        Me.frameprincipal.BackColor = System.Drawing.Color.Transparent
        Me.frameprincipal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameprincipal.Controls.Add(Me.lbldatacadastro)
        Me.frameprincipal.Controls.Add(Me.Label14)
        Me.frameprincipal.Controls.Add(Me.lblstatus)
        Me.frameprincipal.Controls.Add(Me.BarraFerramentas)
        Me.frameprincipal.Controls.Add(Me.optstatus2)
        Me.frameprincipal.Controls.Add(Me.lblnomeusuario)
        Me.frameprincipal.Controls.Add(Me.Panel1)
        Me.frameprincipal.Controls.Add(Me.lblfuncdesc)
        Me.frameprincipal.Controls.Add(Me.lblcodusuario)
        Me.frameprincipal.Controls.Add(Me.optstatus1)
        Me.frameprincipal.Controls.Add(Me.Label11)
        Me.frameprincipal.Controls.Add(Me.optstatus0)
        Me.frameprincipal.Controls.Add(Me.lblcodigo)
        Me.frameprincipal.Controls.Add(Me.frameconvenio)
        Me.frameprincipal.Controls.Add(Me.Label13)
        Me.frameprincipal.Controls.Add(Me.txthorafim)
        Me.frameprincipal.Controls.Add(Me.Label15)
        Me.frameprincipal.Controls.Add(Me.txthorario)
        Me.frameprincipal.Controls.Add(Me.chkconvenio)
        Me.frameprincipal.Controls.Add(Me.Panel4)
        Me.frameprincipal.Controls.Add(Me.Label17)
        Me.frameprincipal.Location = New System.Drawing.Point(15, 12)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(766, 594)
        Me.frameprincipal.TabIndex = 1
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.AutoSize = True
        Me.lbldatacadastro.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastro.Location = New System.Drawing.Point(505, 61)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(65, 13)
        Me.lbldatacadastro.TabIndex = 94
        Me.lbldatacadastro.Text = "00/00/0000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(406, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 93
        Me.Label14.Text = "Data de Cadastro:"
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblstatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatus.Location = New System.Drawing.Point(575, 57)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(163, 21)
        Me.lblstatus.TabIndex = 103
        Me.lblstatus.Text = "Status do Registro"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BarraFerramentas
        '
        Me.BarraFerramentas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar})
        Me.BarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFerramentas.Name = "BarraFerramentas"
        Me.BarraFerramentas.Size = New System.Drawing.Size(766, 39)
        Me.BarraFerramentas.Stretch = True
        Me.BarraFerramentas.TabIndex = 107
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
        'CmdFechar
        '
        Me.CmdFechar.Image = CType(resources.GetObject("CmdFechar.Image"), System.Drawing.Image)
        Me.CmdFechar.ImageTransparentColor = System.Drawing.Color.Black
        Me.CmdFechar.Name = "CmdFechar"
        Me.CmdFechar.Size = New System.Drawing.Size(81, 36)
        Me.CmdFechar.Text = " &Fechar"
        '
        'optstatus2
        '
        Me.optstatus2.AutoSize = True
        Me.optstatus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optstatus2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optstatus2.Location = New System.Drawing.Point(643, 382)
        Me.optstatus2.Name = "optstatus2"
        Me.optstatus2.Size = New System.Drawing.Size(112, 24)
        Me.optstatus2.TabIndex = 47
        Me.optstatus2.Text = "Cancelada"
        Me.optstatus2.UseVisualStyleBackColor = True
        '
        'lblnomeusuario
        '
        Me.lblnomeusuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomeusuario.ForeColor = System.Drawing.Color.Navy
        Me.lblnomeusuario.Location = New System.Drawing.Point(250, 572)
        Me.lblnomeusuario.Name = "lblnomeusuario"
        Me.lblnomeusuario.Size = New System.Drawing.Size(169, 20)
        Me.lblnomeusuario.TabIndex = 97
        Me.lblnomeusuario.Text = "0000"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.frameselecionefuncionario)
        Me.Panel1.Location = New System.Drawing.Point(15, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(737, 122)
        Me.Panel1.TabIndex = 106
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Txtcodservico)
        Me.Panel5.Controls.Add(Me.Cmdbuscaservico)
        Me.Panel5.Controls.Add(Me.Txtnomeservico)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Location = New System.Drawing.Point(54, 87)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(677, 29)
        Me.Panel5.TabIndex = 104
        '
        'Txtcodservico
        '
        Me.Txtcodservico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcodservico.Location = New System.Drawing.Point(128, 3)
        Me.Txtcodservico.Margin = New System.Windows.Forms.Padding(5)
        Me.Txtcodservico.MaxLength = 8
        Me.Txtcodservico.Name = "Txtcodservico"
        Me.Txtcodservico.Size = New System.Drawing.Size(81, 22)
        Me.Txtcodservico.TabIndex = 0
        '
        'Cmdbuscaservico
        '
        Me.Cmdbuscaservico.ForeColor = System.Drawing.Color.Black
        Me.Cmdbuscaservico.Image = CType(resources.GetObject("Cmdbuscaservico.Image"), System.Drawing.Image)
        Me.Cmdbuscaservico.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdbuscaservico.Location = New System.Drawing.Point(559, 3)
        Me.Cmdbuscaservico.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmdbuscaservico.Name = "Cmdbuscaservico"
        Me.Cmdbuscaservico.Size = New System.Drawing.Size(110, 22)
        Me.Cmdbuscaservico.TabIndex = 1
        Me.Cmdbuscaservico.Text = "&Buscar"
        Me.Cmdbuscaservico.UseVisualStyleBackColor = True
        '
        'Txtnomeservico
        '
        Me.Txtnomeservico.Enabled = False
        Me.Txtnomeservico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtnomeservico.Location = New System.Drawing.Point(227, 3)
        Me.Txtnomeservico.Margin = New System.Windows.Forms.Padding(5)
        Me.Txtnomeservico.Name = "Txtnomeservico"
        Me.Txtnomeservico.Size = New System.Drawing.Size(322, 22)
        Me.Txtnomeservico.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 6)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 16)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Serviço:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtcodcliente)
        Me.Panel3.Controls.Add(Me.cmdbuscaclientes)
        Me.Panel3.Controls.Add(Me.txtnomecliente)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(54, 49)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(677, 32)
        Me.Panel3.TabIndex = 103
        '
        'txtcodcliente
        '
        Me.txtcodcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodcliente.Location = New System.Drawing.Point(129, 5)
        Me.txtcodcliente.Margin = New System.Windows.Forms.Padding(5)
        Me.txtcodcliente.MaxLength = 8
        Me.txtcodcliente.Name = "txtcodcliente"
        Me.txtcodcliente.Size = New System.Drawing.Size(81, 22)
        Me.txtcodcliente.TabIndex = 0
        '
        'cmdbuscaclientes
        '
        Me.cmdbuscaclientes.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscaclientes.Image = CType(resources.GetObject("cmdbuscaclientes.Image"), System.Drawing.Image)
        Me.cmdbuscaclientes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscaclientes.Location = New System.Drawing.Point(559, 3)
        Me.cmdbuscaclientes.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdbuscaclientes.Name = "cmdbuscaclientes"
        Me.cmdbuscaclientes.Size = New System.Drawing.Size(110, 23)
        Me.cmdbuscaclientes.TabIndex = 1
        Me.cmdbuscaclientes.Text = "&Buscar"
        Me.cmdbuscaclientes.UseVisualStyleBackColor = True
        '
        'txtnomecliente
        '
        Me.txtnomecliente.Enabled = False
        Me.txtnomecliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomecliente.Location = New System.Drawing.Point(228, 5)
        Me.txtnomecliente.Margin = New System.Windows.Forms.Padding(5)
        Me.txtnomecliente.Name = "txtnomecliente"
        Me.txtnomecliente.Size = New System.Drawing.Size(321, 22)
        Me.txtnomecliente.TabIndex = 42
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 8)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Cliente:"
        '
        'frameselecionefuncionario
        '
        Me.frameselecionefuncionario.BackColor = System.Drawing.Color.Transparent
        Me.frameselecionefuncionario.Controls.Add(Me.cmdbuscar)
        Me.frameselecionefuncionario.Controls.Add(Me.txtnomefuncionario)
        Me.frameselecionefuncionario.Controls.Add(Me.txtcodfuncionario)
        Me.frameselecionefuncionario.Controls.Add(Me.Label20)
        Me.frameselecionefuncionario.Location = New System.Drawing.Point(3, 9)
        Me.frameselecionefuncionario.Margin = New System.Windows.Forms.Padding(2)
        Me.frameselecionefuncionario.Name = "frameselecionefuncionario"
        Me.frameselecionefuncionario.Size = New System.Drawing.Size(728, 36)
        Me.frameselecionefuncionario.TabIndex = 2
        '
        'cmdbuscar
        '
        Me.cmdbuscar.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscar.Image = CType(resources.GetObject("cmdbuscar.Image"), System.Drawing.Image)
        Me.cmdbuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscar.Location = New System.Drawing.Point(610, 6)
        Me.cmdbuscar.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdbuscar.Name = "cmdbuscar"
        Me.cmdbuscar.Size = New System.Drawing.Size(110, 24)
        Me.cmdbuscar.TabIndex = 1
        Me.cmdbuscar.Text = "&Buscar"
        Me.cmdbuscar.UseVisualStyleBackColor = True
        '
        'txtnomefuncionario
        '
        Me.txtnomefuncionario.Enabled = False
        Me.txtnomefuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomefuncionario.Location = New System.Drawing.Point(278, 6)
        Me.txtnomefuncionario.Margin = New System.Windows.Forms.Padding(5)
        Me.txtnomefuncionario.Name = "txtnomefuncionario"
        Me.txtnomefuncionario.Size = New System.Drawing.Size(322, 22)
        Me.txtnomefuncionario.TabIndex = 47
        '
        'txtcodfuncionario
        '
        Me.txtcodfuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodfuncionario.Location = New System.Drawing.Point(179, 6)
        Me.txtcodfuncionario.Margin = New System.Windows.Forms.Padding(5)
        Me.txtcodfuncionario.MaxLength = 8
        Me.txtcodfuncionario.Name = "txtcodfuncionario"
        Me.txtcodfuncionario.Size = New System.Drawing.Size(81, 22)
        Me.txtcodfuncionario.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 6)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(165, 16)
        Me.Label20.TabIndex = 48
        Me.Label20.Text = "Funcionário Responsável:"
        '
        'lblfuncdesc
        '
        Me.lblfuncdesc.AutoSize = True
        Me.lblfuncdesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfuncdesc.Location = New System.Drawing.Point(144, 571)
        Me.lblfuncdesc.Name = "lblfuncdesc"
        Me.lblfuncdesc.Size = New System.Drawing.Size(58, 16)
        Me.lblfuncdesc.TabIndex = 96
        Me.lblfuncdesc.Text = "Usuário:"
        '
        'lblcodusuario
        '
        Me.lblcodusuario.AutoSize = True
        Me.lblcodusuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodusuario.ForeColor = System.Drawing.Color.Navy
        Me.lblcodusuario.Location = New System.Drawing.Point(208, 572)
        Me.lblcodusuario.Name = "lblcodusuario"
        Me.lblcodusuario.Size = New System.Drawing.Size(36, 16)
        Me.lblcodusuario.TabIndex = 95
        Me.lblcodusuario.Text = "0000"
        '
        'optstatus1
        '
        Me.optstatus1.AutoSize = True
        Me.optstatus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optstatus1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optstatus1.Location = New System.Drawing.Point(643, 361)
        Me.optstatus1.Name = "optstatus1"
        Me.optstatus1.Size = New System.Drawing.Size(107, 24)
        Me.optstatus1.TabIndex = 46
        Me.optstatus1.Text = "Realizada"
        Me.optstatus1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(327, 353)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 31)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "Hora Fim:"
        '
        'optstatus0
        '
        Me.optstatus0.AutoSize = True
        Me.optstatus0.Checked = True
        Me.optstatus0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optstatus0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optstatus0.Location = New System.Drawing.Point(643, 340)
        Me.optstatus0.Name = "optstatus0"
        Me.optstatus0.Size = New System.Drawing.Size(109, 24)
        Me.optstatus0.TabIndex = 45
        Me.optstatus0.TabStop = True
        Me.optstatus0.Text = "Agendada"
        Me.optstatus0.UseVisualStyleBackColor = True
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigo.ForeColor = System.Drawing.Color.Green
        Me.lblcodigo.Location = New System.Drawing.Point(305, 59)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(95, 16)
        Me.lblcodigo.TabIndex = 99
        Me.lblcodigo.Text = "Novo Registro"
        '
        'frameconvenio
        '
        Me.frameconvenio.Controls.Add(Me.cmdbuscaconvenio)
        Me.frameconvenio.Controls.Add(Me.txtnomeconvenio)
        Me.frameconvenio.Controls.Add(Me.txtcodconvenio)
        Me.frameconvenio.Location = New System.Drawing.Point(141, 532)
        Me.frameconvenio.Name = "frameconvenio"
        Me.frameconvenio.Size = New System.Drawing.Size(611, 36)
        Me.frameconvenio.TabIndex = 4
        Me.frameconvenio.Visible = False
        '
        'cmdbuscaconvenio
        '
        Me.cmdbuscaconvenio.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscaconvenio.Image = CType(resources.GetObject("cmdbuscaconvenio.Image"), System.Drawing.Image)
        Me.cmdbuscaconvenio.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscaconvenio.Location = New System.Drawing.Point(487, 4)
        Me.cmdbuscaconvenio.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdbuscaconvenio.Name = "cmdbuscaconvenio"
        Me.cmdbuscaconvenio.Size = New System.Drawing.Size(109, 22)
        Me.cmdbuscaconvenio.TabIndex = 1
        Me.cmdbuscaconvenio.Text = "&Buscar"
        Me.cmdbuscaconvenio.UseVisualStyleBackColor = True
        '
        'txtnomeconvenio
        '
        Me.txtnomeconvenio.Enabled = False
        Me.txtnomeconvenio.Location = New System.Drawing.Point(154, 6)
        Me.txtnomeconvenio.Margin = New System.Windows.Forms.Padding(5)
        Me.txtnomeconvenio.Name = "txtnomeconvenio"
        Me.txtnomeconvenio.Size = New System.Drawing.Size(323, 20)
        Me.txtnomeconvenio.TabIndex = 61
        '
        'txtcodconvenio
        '
        Me.txtcodconvenio.Location = New System.Drawing.Point(57, 7)
        Me.txtcodconvenio.Margin = New System.Windows.Forms.Padding(5)
        Me.txtcodconvenio.MaxLength = 8
        Me.txtcodconvenio.Name = "txtcodconvenio"
        Me.txtcodconvenio.Size = New System.Drawing.Size(80, 20)
        Me.txtcodconvenio.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Location = New System.Drawing.Point(237, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 16)
        Me.Label13.TabIndex = 98
        Me.Label13.Text = "Registro:"
        '
        'txthorafim
        '
        Me.txthorafim.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthorafim.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthorafim.Location = New System.Drawing.Point(466, 350)
        Me.txthorafim.Mask = "00:00"
        Me.txthorafim.Name = "txthorafim"
        Me.txthorafim.Size = New System.Drawing.Size(151, 38)
        Me.txthorafim.TabIndex = 104
        Me.txthorafim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorafim.ValidatingType = GetType(Date)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label15.Location = New System.Drawing.Point(7, 353)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(152, 31)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "Hora Início:"
        '
        'txthorario
        '
        Me.txthorario.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txthorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthorario.ForeColor = System.Drawing.Color.DarkGreen
        Me.txthorario.Location = New System.Drawing.Point(165, 350)
        Me.txthorario.Mask = "00:00"
        Me.txthorario.Name = "txthorario"
        Me.txthorario.Size = New System.Drawing.Size(151, 38)
        Me.txthorario.TabIndex = 6
        Me.txthorario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txthorario.ValidatingType = GetType(Date)
        '
        'chkconvenio
        '
        Me.chkconvenio.AutoSize = True
        Me.chkconvenio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkconvenio.Location = New System.Drawing.Point(64, 541)
        Me.chkconvenio.Name = "chkconvenio"
        Me.chkconvenio.Size = New System.Drawing.Size(71, 17)
        Me.chkconvenio.TabIndex = 3
        Me.chkconvenio.Text = "Convênio"
        Me.chkconvenio.UseVisualStyleBackColor = True
        Me.chkconvenio.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.calendarioinicial)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.framehorarios)
        Me.Panel4.Location = New System.Drawing.Point(9, 99)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(746, 241)
        Me.Panel4.TabIndex = 5
        '
        'calendarioinicial
        '
        Me.calendarioinicial.ActiveMonth.Month = 2
        Me.calendarioinicial.ActiveMonth.Year = 2013
        Me.calendarioinicial.Culture = New System.Globalization.CultureInfo("pt-BR")
        Me.calendarioinicial.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendarioinicial.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calendarioinicial.Header.TextColor = System.Drawing.Color.White
        Me.calendarioinicial.ImageList = Nothing
        Me.calendarioinicial.Location = New System.Drawing.Point(4, 26)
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
        Me.calendarioinicial.Size = New System.Drawing.Size(314, 199)
        Me.calendarioinicial.TabIndex = 0
        Me.calendarioinicial.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calendarioinicial.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(97, 10)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Selecione a Data:"
        '
        'framehorarios
        '
        Me.framehorarios.Controls.Add(Me.Cmdatualizar)
        Me.framehorarios.Controls.Add(Me.listahorarios)
        Me.framehorarios.Controls.Add(Me.lblnomefuncionario)
        Me.framehorarios.Controls.Add(Me.lbldataconsulta)
        Me.framehorarios.Controls.Add(Me.Label8)
        Me.framehorarios.Controls.Add(Me.Label9)
        Me.framehorarios.Controls.Add(Me.combotipoconsulta)
        Me.framehorarios.Controls.Add(Me.Label16)
        Me.framehorarios.Location = New System.Drawing.Point(324, 16)
        Me.framehorarios.Name = "framehorarios"
        Me.framehorarios.Size = New System.Drawing.Size(404, 219)
        Me.framehorarios.TabIndex = 90
        '
        'listahorarios
        '
        Me.listahorarios.CheckBoxes = True
        Me.listahorarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coldatamoficada, Me.mnucodigo, Me.colhorario, Me.mnucodcliente, Me.colnomecliente, Me.colcodfuncionario, Me.colnomefuncionario, Me.status})
        Me.listahorarios.FullRowSelect = True
        Me.listahorarios.GridLines = True
        Me.listahorarios.HideSelection = False
        Me.listahorarios.Location = New System.Drawing.Point(11, 40)
        Me.listahorarios.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listahorarios.Name = "listahorarios"
        Me.listahorarios.Size = New System.Drawing.Size(391, 166)
        Me.listahorarios.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listahorarios.TabIndex = 45
        Me.listahorarios.UseCompatibleStateImageBehavior = False
        Me.listahorarios.View = System.Windows.Forms.View.Details
        '
        'coldatamoficada
        '
        Me.coldatamoficada.Text = ""
        Me.coldatamoficada.Width = 0
        '
        'mnucodigo
        '
        Me.mnucodigo.Text = "Código"
        Me.mnucodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnucodigo.Width = 0
        '
        'colhorario
        '
        Me.colhorario.Text = "Horário"
        Me.colhorario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colhorario.Width = 83
        '
        'mnucodcliente
        '
        Me.mnucodcliente.Text = "Código Cliente"
        Me.mnucodcliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mnucodcliente.Width = 0
        '
        'colnomecliente
        '
        Me.colnomecliente.Text = "Nome Cliente"
        Me.colnomecliente.Width = 282
        '
        'colcodfuncionario
        '
        Me.colcodfuncionario.Width = 0
        '
        'colnomefuncionario
        '
        Me.colnomefuncionario.Width = 0
        '
        'status
        '
        Me.status.Width = 0
        '
        'lblnomefuncionario
        '
        Me.lblnomefuncionario.AutoSize = True
        Me.lblnomefuncionario.BackColor = System.Drawing.Color.Transparent
        Me.lblnomefuncionario.Location = New System.Drawing.Point(20, 259)
        Me.lblnomefuncionario.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblnomefuncionario.Name = "lblnomefuncionario"
        Me.lblnomefuncionario.Size = New System.Drawing.Size(114, 13)
        Me.lblnomefuncionario.TabIndex = 93
        Me.lblnomefuncionario.Text = "Todos os Funcionários"
        '
        'lbldataconsulta
        '
        Me.lbldataconsulta.AutoSize = True
        Me.lbldataconsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldataconsulta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldataconsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldataconsulta.Location = New System.Drawing.Point(163, 8)
        Me.lbldataconsulta.Name = "lbldataconsulta"
        Me.lbldataconsulta.Size = New System.Drawing.Size(122, 27)
        Me.lbldataconsulta.TabIndex = 36
        Me.lbldataconsulta.Text = "07/10/1981"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Horários Agendados na data:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Carter One", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(75, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(291, 42)
        Me.Label9.TabIndex = 92
        Me.Label9.Text = "SEM AGENDAMENTOS"
        '
        'combotipoconsulta
        '
        Me.combotipoconsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combotipoconsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combotipoconsulta.FormattingEnabled = True
        Me.combotipoconsulta.Location = New System.Drawing.Point(33, 86)
        Me.combotipoconsulta.Name = "combotipoconsulta"
        Me.combotipoconsulta.Size = New System.Drawing.Size(333, 24)
        Me.combotipoconsulta.TabIndex = 33
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(20, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(146, 16)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Tipo de Agendamento:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(222, 33)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Agendamentos"
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'Cmdatualizar
        '
        Me.Cmdatualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdatualizar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmdatualizar.Image = CType(resources.GetObject("Cmdatualizar.Image"), System.Drawing.Image)
        Me.Cmdatualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdatualizar.Location = New System.Drawing.Point(295, 9)
        Me.Cmdatualizar.Name = "Cmdatualizar"
        Me.Cmdatualizar.Size = New System.Drawing.Size(93, 26)
        Me.Cmdatualizar.TabIndex = 94
        Me.Cmdatualizar.Text = "&Atualizar"
        Me.Cmdatualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdatualizar.UseVisualStyleBackColor = True
        '
        'FrmJanelaAgendamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 612)
        Me.Controls.Add(Me.frameprincipal)
        Me.Controls.Add(Me.FrameFerramentasAgendamento)
        Me.Name = "FrmJanelaAgendamento"
        Me.Text = "Cadastro de Agendamentos"
        Me.FrameFerramentasAgendamento.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.BarraFerramentas.ResumeLayout(False)
        Me.BarraFerramentas.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.frameselecionefuncionario.ResumeLayout(False)
        Me.frameselecionefuncionario.PerformLayout()
        Me.frameconvenio.ResumeLayout(False)
        Me.frameconvenio.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.framehorarios.ResumeLayout(False)
        Me.framehorarios.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameFerramentasAgendamento As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents frameprincipal As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Txtcodservico As System.Windows.Forms.TextBox
    Friend WithEvents Cmdbuscaservico As System.Windows.Forms.Button
    Friend WithEvents Txtnomeservico As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtcodcliente As System.Windows.Forms.TextBox
    Friend WithEvents cmdbuscaclientes As System.Windows.Forms.Button
    Friend WithEvents txtnomecliente As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents frameselecionefuncionario As System.Windows.Forms.Panel
    Friend WithEvents cmdbuscar As System.Windows.Forms.Button
    Friend WithEvents txtnomefuncionario As System.Windows.Forms.TextBox
    Friend WithEvents txtcodfuncionario As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents frameconvenio As System.Windows.Forms.Panel
    Friend WithEvents cmdbuscaconvenio As System.Windows.Forms.Button
    Friend WithEvents txtnomeconvenio As System.Windows.Forms.TextBox
    Friend WithEvents txtcodconvenio As System.Windows.Forms.TextBox
    Friend WithEvents txthorafim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkconvenio As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents calendarioinicial As Pabo.Calendar.MonthCalendar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents framehorarios As System.Windows.Forms.Panel
    Friend WithEvents lblnomefuncionario As System.Windows.Forms.Label
    Friend WithEvents listahorarios As System.Windows.Forms.ListView
    Friend WithEvents coldatamoficada As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnucodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhorario As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnucodcliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colnomecliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colcodfuncionario As System.Windows.Forms.ColumnHeader
    Friend WithEvents colnomefuncionario As System.Windows.Forms.ColumnHeader
    Friend WithEvents status As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbldataconsulta As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txthorario As System.Windows.Forms.MaskedTextBox
    Friend WithEvents combotipoconsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents optstatus2 As System.Windows.Forms.RadioButton
    Friend WithEvents optstatus1 As System.Windows.Forms.RadioButton
    Friend WithEvents optstatus0 As System.Windows.Forms.RadioButton
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblnomeusuario As System.Windows.Forms.Label
    Friend WithEvents lblfuncdesc As System.Windows.Forms.Label
    Friend WithEvents lblcodusuario As System.Windows.Forms.Label
    Friend WithEvents lbldatacadastro As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BarraFerramentas As System.Windows.Forms.ToolStrip
    Friend WithEvents CmdNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdVoltar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdAvancar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents epErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents Cmdatualizar As System.Windows.Forms.Button

End Class
