<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCadServicos
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCadServicos))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.framedados = New System.Windows.Forms.Panel()
        Me.tabdados = New System.Windows.Forms.TabControl()
        Me.tabacesso = New System.Windows.Forms.TabPage()
        Me.CmdVerTurma = New System.Windows.Forms.Button()
        Me.CmdSelecionaTurma = New System.Windows.Forms.Button()
        Me.Txtnometurma = New System.Windows.Forms.TextBox()
        Me.txtcodex = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.framecontrolaturnos = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblhorafimturno3 = New System.Windows.Forms.Label()
        Me.lblhoraentradaturno1 = New System.Windows.Forms.Label()
        Me.lblhoraentradaturno3 = New System.Windows.Forms.Label()
        Me.lblhorafimturno1 = New System.Windows.Forms.Label()
        Me.lblhorafimturno2 = New System.Windows.Forms.Label()
        Me.lblhoraentradaturno2 = New System.Windows.Forms.Label()
        Me.chkturno1 = New System.Windows.Forms.CheckBox()
        Me.chkturno0 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkturno2 = New System.Windows.Forms.CheckBox()
        Me.tabdescricao = New System.Windows.Forms.TabPage()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.frameinformacoes = New System.Windows.Forms.TabPage()
        Me.txtsite = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txttipoitem = New System.Windows.Forms.TextBox()
        Me.txtgenero = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmercosul = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.frametributacao = New System.Windows.Forms.TabPage()
        Me.combotributacao = New System.Windows.Forms.ComboBox()
        Me.txtcodserv = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.comboippt = New System.Windows.Forms.ComboBox()
        Me.comboiat = New System.Windows.Forms.ComboBox()
        Me.comboaliquota = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.frameobs = New System.Windows.Forms.TabPage()
        Me.txtobs = New System.Windows.Forms.TextBox()
        Me.tabproposta = New System.Windows.Forms.TabPage()
        Me.txtproposta = New System.Windows.Forms.RichTextBox()
        Me.tabcontrato = New System.Windows.Forms.TabPage()
        Me.txtcontrato = New System.Windows.Forms.RichTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Picexcluifoto = New System.Windows.Forms.Button()
        Me.Piccapturafoto = New System.Windows.Forms.Button()
        Me.Piccarregafoto = New System.Windows.Forms.Button()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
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
        Me.opttipopagamento3 = New System.Windows.Forms.RadioButton()
        Me.cmdcriarpacote = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optativo1 = New System.Windows.Forms.RadioButton()
        Me.optativo0 = New System.Windows.Forms.RadioButton()
        Me.opttipopagamento0 = New System.Windows.Forms.RadioButton()
        Me.opttipopagamento2 = New System.Windows.Forms.RadioButton()
        Me.opttipopagamento1 = New System.Windows.Forms.RadioButton()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.txtvalor = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcodigodebarras = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.frameprincipal.SuspendLayout()
        Me.framedados.SuspendLayout()
        Me.tabdados.SuspendLayout()
        Me.tabacesso.SuspendLayout()
        Me.framecontrolaturnos.SuspendLayout()
        Me.tabdescricao.SuspendLayout()
        Me.frameinformacoes.SuspendLayout()
        Me.frametributacao.SuspendLayout()
        Me.frameobs.SuspendLayout()
        Me.tabproposta.SuspendLayout()
        Me.tabcontrato.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraFerramentas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameprincipal.AutoSize = True
        Me.frameprincipal.BackColor = System.Drawing.Color.Transparent
        Me.frameprincipal.Controls.Add(Me.framedados)
        Me.frameprincipal.Controls.Add(Me.Label13)
        Me.frameprincipal.Controls.Add(Me.Panel2)
        Me.frameprincipal.Controls.Add(Me.Label17)
        Me.frameprincipal.Controls.Add(Me.BarraFerramentas)
        Me.frameprincipal.Controls.Add(Me.opttipopagamento3)
        Me.frameprincipal.Controls.Add(Me.cmdcriarpacote)
        Me.frameprincipal.Controls.Add(Me.Panel1)
        Me.frameprincipal.Controls.Add(Me.opttipopagamento0)
        Me.frameprincipal.Controls.Add(Me.opttipopagamento2)
        Me.frameprincipal.Controls.Add(Me.opttipopagamento1)
        Me.frameprincipal.Controls.Add(Me.lblstatus)
        Me.frameprincipal.Controls.Add(Me.txtvalor)
        Me.frameprincipal.Controls.Add(Me.Label7)
        Me.frameprincipal.Controls.Add(Me.lbldatacadastro)
        Me.frameprincipal.Controls.Add(Me.Label6)
        Me.frameprincipal.Controls.Add(Me.txtcodigodebarras)
        Me.frameprincipal.Controls.Add(Me.Label4)
        Me.frameprincipal.Controls.Add(Me.txtnome)
        Me.frameprincipal.Controls.Add(Me.Label3)
        Me.frameprincipal.Controls.Add(Me.lblcodigo)
        Me.frameprincipal.Controls.Add(Me.Label1)
        Me.frameprincipal.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.frameprincipal.Location = New System.Drawing.Point(12, 13)
        Me.frameprincipal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(794, 360)
        Me.frameprincipal.TabIndex = 3
        '
        'framedados
        '
        Me.framedados.Controls.Add(Me.tabdados)
        Me.framedados.Location = New System.Drawing.Point(0, 165)
        Me.framedados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.framedados.Name = "framedados"
        Me.framedados.Size = New System.Drawing.Size(616, 181)
        Me.framedados.TabIndex = 25
        '
        'tabdados
        '
        Me.tabdados.Controls.Add(Me.tabacesso)
        Me.tabdados.Controls.Add(Me.tabdescricao)
        Me.tabdados.Controls.Add(Me.frameinformacoes)
        Me.tabdados.Controls.Add(Me.frametributacao)
        Me.tabdados.Controls.Add(Me.frameobs)
        Me.tabdados.Controls.Add(Me.tabproposta)
        Me.tabdados.Controls.Add(Me.tabcontrato)
        Me.tabdados.Location = New System.Drawing.Point(10, 4)
        Me.tabdados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabdados.Name = "tabdados"
        Me.tabdados.SelectedIndex = 0
        Me.tabdados.Size = New System.Drawing.Size(603, 173)
        Me.tabdados.TabIndex = 19
        '
        'tabacesso
        '
        Me.tabacesso.Controls.Add(Me.CmdVerTurma)
        Me.tabacesso.Controls.Add(Me.CmdSelecionaTurma)
        Me.tabacesso.Controls.Add(Me.Txtnometurma)
        Me.tabacesso.Controls.Add(Me.txtcodex)
        Me.tabacesso.Controls.Add(Me.Label9)
        Me.tabacesso.Controls.Add(Me.framecontrolaturnos)
        Me.tabacesso.Location = New System.Drawing.Point(4, 22)
        Me.tabacesso.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabacesso.Name = "tabacesso"
        Me.tabacesso.Size = New System.Drawing.Size(595, 147)
        Me.tabacesso.TabIndex = 7
        Me.tabacesso.Text = "Acesso"
        Me.tabacesso.UseVisualStyleBackColor = True
        '
        'CmdVerTurma
        '
        Me.CmdVerTurma.Image = CType(resources.GetObject("CmdVerTurma.Image"), System.Drawing.Image)
        Me.CmdVerTurma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdVerTurma.Location = New System.Drawing.Point(493, 78)
        Me.CmdVerTurma.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmdVerTurma.Name = "CmdVerTurma"
        Me.CmdVerTurma.Size = New System.Drawing.Size(89, 33)
        Me.CmdVerTurma.TabIndex = 48
        Me.CmdVerTurma.Text = "Ver Turma"
        Me.CmdVerTurma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdVerTurma.UseVisualStyleBackColor = True
        '
        'CmdSelecionaTurma
        '
        Me.CmdSelecionaTurma.Image = CType(resources.GetObject("CmdSelecionaTurma.Image"), System.Drawing.Image)
        Me.CmdSelecionaTurma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSelecionaTurma.Location = New System.Drawing.Point(374, 78)
        Me.CmdSelecionaTurma.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmdSelecionaTurma.Name = "CmdSelecionaTurma"
        Me.CmdSelecionaTurma.Size = New System.Drawing.Size(113, 33)
        Me.CmdSelecionaTurma.TabIndex = 47
        Me.CmdSelecionaTurma.Text = "Selecionar Turma"
        Me.CmdSelecionaTurma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSelecionaTurma.UseVisualStyleBackColor = True
        '
        'Txtnometurma
        '
        Me.Txtnometurma.Enabled = False
        Me.Txtnometurma.Location = New System.Drawing.Point(243, 120)
        Me.Txtnometurma.Name = "Txtnometurma"
        Me.Txtnometurma.Size = New System.Drawing.Size(339, 20)
        Me.Txtnometurma.TabIndex = 46
        '
        'txtcodex
        '
        Me.txtcodex.Location = New System.Drawing.Point(186, 120)
        Me.txtcodex.Name = "txtcodex"
        Me.txtcodex.Size = New System.Drawing.Size(51, 20)
        Me.txtcodex.TabIndex = 45
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(175, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Controle por Turma - Código Turma:"
        '
        'framecontrolaturnos
        '
        Me.framecontrolaturnos.Controls.Add(Me.Label47)
        Me.framecontrolaturnos.Controls.Add(Me.Label48)
        Me.framecontrolaturnos.Controls.Add(Me.lblhorafimturno3)
        Me.framecontrolaturnos.Controls.Add(Me.lblhoraentradaturno1)
        Me.framecontrolaturnos.Controls.Add(Me.lblhoraentradaturno3)
        Me.framecontrolaturnos.Controls.Add(Me.lblhorafimturno1)
        Me.framecontrolaturnos.Controls.Add(Me.lblhorafimturno2)
        Me.framecontrolaturnos.Controls.Add(Me.lblhoraentradaturno2)
        Me.framecontrolaturnos.Controls.Add(Me.chkturno1)
        Me.framecontrolaturnos.Controls.Add(Me.chkturno0)
        Me.framecontrolaturnos.Controls.Add(Me.Label11)
        Me.framecontrolaturnos.Controls.Add(Me.chkturno2)
        Me.framecontrolaturnos.Location = New System.Drawing.Point(8, 6)
        Me.framecontrolaturnos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.framecontrolaturnos.Name = "framecontrolaturnos"
        Me.framecontrolaturnos.Size = New System.Drawing.Size(360, 105)
        Me.framecontrolaturnos.TabIndex = 2
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DimGray
        Me.Label47.Location = New System.Drawing.Point(291, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(26, 16)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "Até:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.DimGray
        Me.Label48.Location = New System.Drawing.Point(161, 9)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(25, 16)
        Me.Label48.TabIndex = 22
        Me.Label48.Text = "De:"
        '
        'lblhorafimturno3
        '
        Me.lblhorafimturno3.AutoSize = True
        Me.lblhorafimturno3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblhorafimturno3.ForeColor = System.Drawing.Color.DimGray
        Me.lblhorafimturno3.Location = New System.Drawing.Point(285, 76)
        Me.lblhorafimturno3.Name = "lblhorafimturno3"
        Me.lblhorafimturno3.Size = New System.Drawing.Size(39, 16)
        Me.lblhorafimturno3.TabIndex = 21
        Me.lblhorafimturno3.Text = "00:00"
        '
        'lblhoraentradaturno1
        '
        Me.lblhoraentradaturno1.AutoSize = True
        Me.lblhoraentradaturno1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblhoraentradaturno1.ForeColor = System.Drawing.Color.DimGray
        Me.lblhoraentradaturno1.Location = New System.Drawing.Point(155, 37)
        Me.lblhoraentradaturno1.Name = "lblhoraentradaturno1"
        Me.lblhoraentradaturno1.Size = New System.Drawing.Size(39, 16)
        Me.lblhoraentradaturno1.TabIndex = 16
        Me.lblhoraentradaturno1.Text = "00:00"
        '
        'lblhoraentradaturno3
        '
        Me.lblhoraentradaturno3.AutoSize = True
        Me.lblhoraentradaturno3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblhoraentradaturno3.ForeColor = System.Drawing.Color.DimGray
        Me.lblhoraentradaturno3.Location = New System.Drawing.Point(155, 77)
        Me.lblhoraentradaturno3.Name = "lblhoraentradaturno3"
        Me.lblhoraentradaturno3.Size = New System.Drawing.Size(39, 16)
        Me.lblhoraentradaturno3.TabIndex = 20
        Me.lblhoraentradaturno3.Text = "00:00"
        '
        'lblhorafimturno1
        '
        Me.lblhorafimturno1.AutoSize = True
        Me.lblhorafimturno1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblhorafimturno1.ForeColor = System.Drawing.Color.DimGray
        Me.lblhorafimturno1.Location = New System.Drawing.Point(285, 37)
        Me.lblhorafimturno1.Name = "lblhorafimturno1"
        Me.lblhorafimturno1.Size = New System.Drawing.Size(39, 16)
        Me.lblhorafimturno1.TabIndex = 17
        Me.lblhorafimturno1.Text = "00:00"
        '
        'lblhorafimturno2
        '
        Me.lblhorafimturno2.AutoSize = True
        Me.lblhorafimturno2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblhorafimturno2.ForeColor = System.Drawing.Color.DimGray
        Me.lblhorafimturno2.Location = New System.Drawing.Point(285, 57)
        Me.lblhorafimturno2.Name = "lblhorafimturno2"
        Me.lblhorafimturno2.Size = New System.Drawing.Size(39, 16)
        Me.lblhorafimturno2.TabIndex = 19
        Me.lblhorafimturno2.Text = "00:00"
        '
        'lblhoraentradaturno2
        '
        Me.lblhoraentradaturno2.AutoSize = True
        Me.lblhoraentradaturno2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblhoraentradaturno2.ForeColor = System.Drawing.Color.DimGray
        Me.lblhoraentradaturno2.Location = New System.Drawing.Point(155, 57)
        Me.lblhoraentradaturno2.Name = "lblhoraentradaturno2"
        Me.lblhoraentradaturno2.Size = New System.Drawing.Size(39, 16)
        Me.lblhoraentradaturno2.TabIndex = 18
        Me.lblhoraentradaturno2.Text = "00:00"
        '
        'chkturno1
        '
        Me.chkturno1.AutoSize = True
        Me.chkturno1.Checked = True
        Me.chkturno1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkturno1.Location = New System.Drawing.Point(65, 55)
        Me.chkturno1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkturno1.Name = "chkturno1"
        Me.chkturno1.Size = New System.Drawing.Size(54, 17)
        Me.chkturno1.TabIndex = 3
        Me.chkturno1.Text = "Tarde"
        Me.chkturno1.UseVisualStyleBackColor = True
        '
        'chkturno0
        '
        Me.chkturno0.AutoSize = True
        Me.chkturno0.Checked = True
        Me.chkturno0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkturno0.Location = New System.Drawing.Point(65, 35)
        Me.chkturno0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkturno0.Name = "chkturno0"
        Me.chkturno0.Size = New System.Drawing.Size(59, 17)
        Me.chkturno0.TabIndex = 2
        Me.chkturno0.Text = "Manhã"
        Me.chkturno0.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(3, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Permitir Acesso por Turnos"
        '
        'chkturno2
        '
        Me.chkturno2.AutoSize = True
        Me.chkturno2.Checked = True
        Me.chkturno2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkturno2.Location = New System.Drawing.Point(65, 75)
        Me.chkturno2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkturno2.Name = "chkturno2"
        Me.chkturno2.Size = New System.Drawing.Size(51, 17)
        Me.chkturno2.TabIndex = 4
        Me.chkturno2.Text = "Noite"
        Me.chkturno2.UseVisualStyleBackColor = True
        '
        'tabdescricao
        '
        Me.tabdescricao.Controls.Add(Me.txtdescricao)
        Me.tabdescricao.Location = New System.Drawing.Point(4, 22)
        Me.tabdescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabdescricao.Name = "tabdescricao"
        Me.tabdescricao.Size = New System.Drawing.Size(595, 147)
        Me.tabdescricao.TabIndex = 6
        Me.tabdescricao.Text = "Descrição"
        Me.tabdescricao.UseVisualStyleBackColor = True
        '
        'txtdescricao
        '
        Me.txtdescricao.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescricao.Location = New System.Drawing.Point(3, 8)
        Me.txtdescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtdescricao.MaxLength = 300
        Me.txtdescricao.Multiline = True
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(579, 123)
        Me.txtdescricao.TabIndex = 24
        '
        'frameinformacoes
        '
        Me.frameinformacoes.Controls.Add(Me.txtsite)
        Me.frameinformacoes.Controls.Add(Me.Label12)
        Me.frameinformacoes.Controls.Add(Me.txttipoitem)
        Me.frameinformacoes.Controls.Add(Me.txtgenero)
        Me.frameinformacoes.Controls.Add(Me.Label5)
        Me.frameinformacoes.Controls.Add(Me.txtmercosul)
        Me.frameinformacoes.Controls.Add(Me.Label10)
        Me.frameinformacoes.Controls.Add(Me.Label37)
        Me.frameinformacoes.Location = New System.Drawing.Point(4, 22)
        Me.frameinformacoes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frameinformacoes.Name = "frameinformacoes"
        Me.frameinformacoes.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frameinformacoes.Size = New System.Drawing.Size(595, 147)
        Me.frameinformacoes.TabIndex = 1
        Me.frameinformacoes.Text = "Inf. Complementares"
        Me.frameinformacoes.UseVisualStyleBackColor = True
        '
        'txtsite
        '
        Me.txtsite.Location = New System.Drawing.Point(106, 70)
        Me.txtsite.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtsite.MaxLength = 300
        Me.txtsite.Name = "txtsite"
        Me.txtsite.Size = New System.Drawing.Size(307, 20)
        Me.txtsite.TabIndex = 48
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "Site (Link):"
        '
        'txttipoitem
        '
        Me.txttipoitem.Location = New System.Drawing.Point(347, 7)
        Me.txttipoitem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txttipoitem.MaxLength = 3
        Me.txttipoitem.Name = "txttipoitem"
        Me.txttipoitem.Size = New System.Drawing.Size(66, 20)
        Me.txttipoitem.TabIndex = 47
        '
        'txtgenero
        '
        Me.txtgenero.Location = New System.Drawing.Point(106, 14)
        Me.txtgenero.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtgenero.Name = "txtgenero"
        Me.txtgenero.Size = New System.Drawing.Size(81, 20)
        Me.txtgenero.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(229, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Tipo do Item(Receita):"
        '
        'txtmercosul
        '
        Me.txtmercosul.Location = New System.Drawing.Point(166, 42)
        Me.txtmercosul.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtmercosul.MaxLength = 8
        Me.txtmercosul.Name = "txtmercosul"
        Me.txtmercosul.Size = New System.Drawing.Size(127, 20)
        Me.txtmercosul.TabIndex = 11
        Me.txtmercosul.Text = "0,00"
        Me.txtmercosul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(198, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Comissão Usuário:                                %"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 45)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(157, 13)
        Me.Label37.TabIndex = 10
        Me.Label37.Text = "Desconto Até o Vencimento R$"
        '
        'frametributacao
        '
        Me.frametributacao.Controls.Add(Me.combotributacao)
        Me.frametributacao.Controls.Add(Me.txtcodserv)
        Me.frametributacao.Controls.Add(Me.Label2)
        Me.frametributacao.Controls.Add(Me.Label8)
        Me.frametributacao.Controls.Add(Me.comboippt)
        Me.frametributacao.Controls.Add(Me.comboiat)
        Me.frametributacao.Controls.Add(Me.comboaliquota)
        Me.frametributacao.Controls.Add(Me.Label34)
        Me.frametributacao.Controls.Add(Me.Label33)
        Me.frametributacao.Controls.Add(Me.Label30)
        Me.frametributacao.Location = New System.Drawing.Point(4, 22)
        Me.frametributacao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frametributacao.Name = "frametributacao"
        Me.frametributacao.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frametributacao.Size = New System.Drawing.Size(595, 147)
        Me.frametributacao.TabIndex = 0
        Me.frametributacao.Text = "Tributação"
        Me.frametributacao.UseVisualStyleBackColor = True
        '
        'combotributacao
        '
        Me.combotributacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combotributacao.FormattingEnabled = True
        Me.combotributacao.Location = New System.Drawing.Point(113, 9)
        Me.combotributacao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.combotributacao.Name = "combotributacao"
        Me.combotributacao.Size = New System.Drawing.Size(475, 21)
        Me.combotributacao.TabIndex = 37
        '
        'txtcodserv
        '
        Me.txtcodserv.Location = New System.Drawing.Point(476, 43)
        Me.txtcodserv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtcodserv.Name = "txtcodserv"
        Me.txtcodserv.Size = New System.Drawing.Size(112, 20)
        Me.txtcodserv.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Tipo de Tributação:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(342, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Código Serviço(Receita) :"
        '
        'comboippt
        '
        Me.comboippt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboippt.FormattingEnabled = True
        Me.comboippt.Location = New System.Drawing.Point(401, 77)
        Me.comboippt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.comboippt.Name = "comboippt"
        Me.comboippt.Size = New System.Drawing.Size(187, 21)
        Me.comboippt.Sorted = True
        Me.comboippt.TabIndex = 35
        '
        'comboiat
        '
        Me.comboiat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboiat.FormattingEnabled = True
        Me.comboiat.Location = New System.Drawing.Point(113, 76)
        Me.comboiat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.comboiat.Name = "comboiat"
        Me.comboiat.Size = New System.Drawing.Size(216, 21)
        Me.comboiat.Sorted = True
        Me.comboiat.TabIndex = 34
        '
        'comboaliquota
        '
        Me.comboaliquota.FormattingEnabled = True
        Me.comboaliquota.Location = New System.Drawing.Point(113, 43)
        Me.comboaliquota.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.comboaliquota.Name = "comboaliquota"
        Me.comboaliquota.Size = New System.Drawing.Size(216, 21)
        Me.comboaliquota.Sorted = True
        Me.comboaliquota.TabIndex = 33
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(342, 84)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(34, 13)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "IPPT:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 81)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "IAT:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 46)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "Alíquota:"
        '
        'frameobs
        '
        Me.frameobs.Controls.Add(Me.txtobs)
        Me.frameobs.Location = New System.Drawing.Point(4, 22)
        Me.frameobs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frameobs.Name = "frameobs"
        Me.frameobs.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frameobs.Size = New System.Drawing.Size(595, 147)
        Me.frameobs.TabIndex = 3
        Me.frameobs.Text = "Observações"
        Me.frameobs.UseVisualStyleBackColor = True
        '
        'txtobs
        '
        Me.txtobs.Location = New System.Drawing.Point(7, 8)
        Me.txtobs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtobs.Multiline = True
        Me.txtobs.Name = "txtobs"
        Me.txtobs.Size = New System.Drawing.Size(575, 131)
        Me.txtobs.TabIndex = 23
        '
        'tabproposta
        '
        Me.tabproposta.Controls.Add(Me.txtproposta)
        Me.tabproposta.Location = New System.Drawing.Point(4, 22)
        Me.tabproposta.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabproposta.Name = "tabproposta"
        Me.tabproposta.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabproposta.Size = New System.Drawing.Size(595, 147)
        Me.tabproposta.TabIndex = 4
        Me.tabproposta.Text = "Proposta Padrão"
        Me.tabproposta.UseVisualStyleBackColor = True
        '
        'txtproposta
        '
        Me.txtproposta.Location = New System.Drawing.Point(5, 8)
        Me.txtproposta.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtproposta.Name = "txtproposta"
        Me.txtproposta.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtproposta.Size = New System.Drawing.Size(567, 135)
        Me.txtproposta.TabIndex = 0
        Me.txtproposta.Text = ""
        '
        'tabcontrato
        '
        Me.tabcontrato.Controls.Add(Me.txtcontrato)
        Me.tabcontrato.Location = New System.Drawing.Point(4, 22)
        Me.tabcontrato.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabcontrato.Name = "tabcontrato"
        Me.tabcontrato.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabcontrato.Size = New System.Drawing.Size(595, 147)
        Me.tabcontrato.TabIndex = 5
        Me.tabcontrato.Text = "Contrato"
        Me.tabcontrato.UseVisualStyleBackColor = True
        '
        'txtcontrato
        '
        Me.txtcontrato.Location = New System.Drawing.Point(5, 6)
        Me.txtcontrato.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtcontrato.Name = "txtcontrato"
        Me.txtcontrato.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtcontrato.Size = New System.Drawing.Size(567, 137)
        Me.txtcontrato.TabIndex = 1
        Me.txtcontrato.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 142)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(137, 13)
        Me.Label13.TabIndex = 111
        Me.Label13.Text = "Modalidade de Pagamento:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Picexcluifoto)
        Me.Panel2.Controls.Add(Me.Piccapturafoto)
        Me.Panel2.Controls.Add(Me.Piccarregafoto)
        Me.Panel2.Controls.Add(Me.picfoto)
        Me.Panel2.Location = New System.Drawing.Point(622, 145)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(169, 201)
        Me.Panel2.TabIndex = 110
        Me.Panel2.Visible = False
        '
        'Picexcluifoto
        '
        Me.Picexcluifoto.Image = CType(resources.GetObject("Picexcluifoto.Image"), System.Drawing.Image)
        Me.Picexcluifoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Picexcluifoto.Location = New System.Drawing.Point(6, 177)
        Me.Picexcluifoto.Name = "Picexcluifoto"
        Me.Picexcluifoto.Size = New System.Drawing.Size(157, 20)
        Me.Picexcluifoto.TabIndex = 11
        Me.Picexcluifoto.Text = "Excluir Foto"
        Me.Picexcluifoto.UseVisualStyleBackColor = True
        '
        'Piccapturafoto
        '
        Me.Piccapturafoto.Image = CType(resources.GetObject("Piccapturafoto.Image"), System.Drawing.Image)
        Me.Piccapturafoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Piccapturafoto.Location = New System.Drawing.Point(5, 157)
        Me.Piccapturafoto.Name = "Piccapturafoto"
        Me.Piccapturafoto.Size = New System.Drawing.Size(158, 20)
        Me.Piccapturafoto.TabIndex = 10
        Me.Piccapturafoto.Text = "Carregar / Capturar Foto"
        Me.Piccapturafoto.UseVisualStyleBackColor = True
        '
        'Piccarregafoto
        '
        Me.Piccarregafoto.Image = CType(resources.GetObject("Piccarregafoto.Image"), System.Drawing.Image)
        Me.Piccarregafoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Piccarregafoto.Location = New System.Drawing.Point(5, 137)
        Me.Piccarregafoto.Name = "Piccarregafoto"
        Me.Piccarregafoto.Size = New System.Drawing.Size(158, 20)
        Me.Piccarregafoto.TabIndex = 9
        Me.Piccarregafoto.Text = "Atualizar Imagem"
        Me.Piccarregafoto.UseVisualStyleBackColor = True
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImage = CType(resources.GetObject("picfoto.BackgroundImage"), System.Drawing.Image)
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(5, 5)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(158, 131)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 5
        Me.picfoto.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(314, 33)
        Me.Label17.TabIndex = 109
        Me.Label17.Text = "Cadastro de Serviços"
        '
        'BarraFerramentas
        '
        Me.BarraFerramentas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar})
        Me.BarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFerramentas.Name = "BarraFerramentas"
        Me.BarraFerramentas.Size = New System.Drawing.Size(794, 39)
        Me.BarraFerramentas.Stretch = True
        Me.BarraFerramentas.TabIndex = 108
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
        'opttipopagamento3
        '
        Me.opttipopagamento3.AutoSize = True
        Me.opttipopagamento3.ForeColor = System.Drawing.Color.Navy
        Me.opttipopagamento3.Location = New System.Drawing.Point(419, 140)
        Me.opttipopagamento3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.opttipopagamento3.Name = "opttipopagamento3"
        Me.opttipopagamento3.Size = New System.Drawing.Size(48, 17)
        Me.opttipopagamento3.TabIndex = 33
        Me.opttipopagamento3.Text = "&Hora"
        Me.opttipopagamento3.UseVisualStyleBackColor = True
        '
        'cmdcriarpacote
        '
        Me.cmdcriarpacote.Image = CType(resources.GetObject("cmdcriarpacote.Image"), System.Drawing.Image)
        Me.cmdcriarpacote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcriarpacote.Location = New System.Drawing.Point(628, 107)
        Me.cmdcriarpacote.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdcriarpacote.Name = "cmdcriarpacote"
        Me.cmdcriarpacote.Size = New System.Drawing.Size(157, 33)
        Me.cmdcriarpacote.TabIndex = 31
        Me.cmdcriarpacote.Text = "Criar Pacote"
        Me.cmdcriarpacote.UseVisualStyleBackColor = True
        Me.cmdcriarpacote.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optativo1)
        Me.Panel1.Controls.Add(Me.optativo0)
        Me.Panel1.Location = New System.Drawing.Point(638, 76)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(135, 30)
        Me.Panel1.TabIndex = 30
        '
        'optativo1
        '
        Me.optativo1.AutoSize = True
        Me.optativo1.ForeColor = System.Drawing.Color.Firebrick
        Me.optativo1.Location = New System.Drawing.Point(70, 4)
        Me.optativo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optativo1.Name = "optativo1"
        Me.optativo1.Size = New System.Drawing.Size(57, 17)
        Me.optativo1.TabIndex = 23
        Me.optativo1.Text = "&Inativo"
        Me.optativo1.UseVisualStyleBackColor = True
        '
        'optativo0
        '
        Me.optativo0.AutoSize = True
        Me.optativo0.Checked = True
        Me.optativo0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optativo0.Location = New System.Drawing.Point(3, 4)
        Me.optativo0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optativo0.Name = "optativo0"
        Me.optativo0.Size = New System.Drawing.Size(49, 17)
        Me.optativo0.TabIndex = 22
        Me.optativo0.TabStop = True
        Me.optativo0.Text = "&Ativo"
        Me.optativo0.UseVisualStyleBackColor = True
        '
        'opttipopagamento0
        '
        Me.opttipopagamento0.AutoSize = True
        Me.opttipopagamento0.ForeColor = System.Drawing.Color.Navy
        Me.opttipopagamento0.Location = New System.Drawing.Point(180, 140)
        Me.opttipopagamento0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.opttipopagamento0.Name = "opttipopagamento0"
        Me.opttipopagamento0.Size = New System.Drawing.Size(110, 17)
        Me.opttipopagamento0.TabIndex = 29
        Me.opttipopagamento0.Text = "&Pagamento Único"
        Me.opttipopagamento0.UseVisualStyleBackColor = True
        '
        'opttipopagamento2
        '
        Me.opttipopagamento2.AutoSize = True
        Me.opttipopagamento2.ForeColor = System.Drawing.Color.Navy
        Me.opttipopagamento2.Location = New System.Drawing.Point(361, 140)
        Me.opttipopagamento2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.opttipopagamento2.Name = "opttipopagamento2"
        Me.opttipopagamento2.Size = New System.Drawing.Size(52, 17)
        Me.opttipopagamento2.TabIndex = 28
        Me.opttipopagamento2.Text = "&Anual"
        Me.opttipopagamento2.UseVisualStyleBackColor = True
        '
        'opttipopagamento1
        '
        Me.opttipopagamento1.AutoSize = True
        Me.opttipopagamento1.Checked = True
        Me.opttipopagamento1.ForeColor = System.Drawing.Color.Navy
        Me.opttipopagamento1.Location = New System.Drawing.Point(296, 140)
        Me.opttipopagamento1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.opttipopagamento1.Name = "opttipopagamento1"
        Me.opttipopagamento1.Size = New System.Drawing.Size(59, 17)
        Me.opttipopagamento1.TabIndex = 27
        Me.opttipopagamento1.TabStop = True
        Me.opttipopagamento1.Text = "&Mensal"
        Me.opttipopagamento1.UseVisualStyleBackColor = True
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblstatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatus.Location = New System.Drawing.Point(628, 52)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(157, 20)
        Me.lblstatus.TabIndex = 26
        Me.lblstatus.Text = "Novo Registro"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtvalor
        '
        Me.txtvalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalor.ForeColor = System.Drawing.Color.Navy
        Me.txtvalor.Location = New System.Drawing.Point(415, 109)
        Me.txtvalor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(181, 26)
        Me.txtvalor.TabIndex = 12
        Me.txtvalor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(328, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Valor R$:"
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.AutoSize = True
        Me.lbldatacadastro.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastro.Location = New System.Drawing.Point(560, 56)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(65, 13)
        Me.lbldatacadastro.TabIndex = 9
        Me.lbldatacadastro.Text = "00/00/0000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(461, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Data de Cadastro:"
        '
        'txtcodigodebarras
        '
        Me.txtcodigodebarras.ForeColor = System.Drawing.Color.Navy
        Me.txtcodigodebarras.Location = New System.Drawing.Point(110, 112)
        Me.txtcodigodebarras.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtcodigodebarras.Name = "txtcodigodebarras"
        Me.txtcodigodebarras.Size = New System.Drawing.Size(212, 20)
        Me.txtcodigodebarras.TabIndex = 7
        Me.txtcodigodebarras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Código de Barras:"
        '
        'txtnome
        '
        Me.txtnome.Location = New System.Drawing.Point(110, 81)
        Me.txtnome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(486, 20)
        Me.txtnome.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Nome do Serviço:"
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.ForeColor = System.Drawing.Color.Green
        Me.lblcodigo.Location = New System.Drawing.Point(380, 56)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(75, 13)
        Me.lblcodigo.TabIndex = 1
        Me.lblcodigo.Text = "Novo Registro"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(331, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FrmCadServicos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 385)
        Me.Controls.Add(Me.frameprincipal)
        Me.Name = "FrmCadServicos"
        Me.Text = "Cadastro de Serviços"
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.framedados.ResumeLayout(False)
        Me.tabdados.ResumeLayout(False)
        Me.tabacesso.ResumeLayout(False)
        Me.tabacesso.PerformLayout()
        Me.framecontrolaturnos.ResumeLayout(False)
        Me.framecontrolaturnos.PerformLayout()
        Me.tabdescricao.ResumeLayout(False)
        Me.tabdescricao.PerformLayout()
        Me.frameinformacoes.ResumeLayout(False)
        Me.frameinformacoes.PerformLayout()
        Me.frametributacao.ResumeLayout(False)
        Me.frametributacao.PerformLayout()
        Me.frameobs.ResumeLayout(False)
        Me.frameobs.PerformLayout()
        Me.tabproposta.ResumeLayout(False)
        Me.tabcontrato.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraFerramentas.ResumeLayout(False)
        Me.BarraFerramentas.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents frameprincipal As Panel
    Friend WithEvents opttipopagamento3 As RadioButton
    Friend WithEvents cmdcriarpacote As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents optativo1 As RadioButton
    Friend WithEvents optativo0 As RadioButton
    Friend WithEvents opttipopagamento0 As RadioButton
    Friend WithEvents opttipopagamento2 As RadioButton
    Friend WithEvents opttipopagamento1 As RadioButton
    Friend WithEvents lblstatus As Label
    Friend WithEvents txtvalor As MaskedTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents lbldatacadastro As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtcodigodebarras As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtnome As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblcodigo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents framedados As Panel
    Friend WithEvents tabdados As TabControl
    Friend WithEvents tabdescricao As TabPage
    Friend WithEvents txtdescricao As TextBox
    Friend WithEvents frameinformacoes As TabPage
    Friend WithEvents txtsite As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txttipoitem As TextBox
    Friend WithEvents txtgenero As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtmercosul As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents frametributacao As TabPage
    Friend WithEvents combotributacao As ComboBox
    Friend WithEvents txtcodserv As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents comboippt As ComboBox
    Friend WithEvents comboiat As ComboBox
    Friend WithEvents comboaliquota As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents frameobs As TabPage
    Friend WithEvents txtobs As TextBox
    Friend WithEvents tabacesso As TabPage
    Friend WithEvents CmdSelecionaTurma As Button
    Friend WithEvents Txtnometurma As TextBox
    Friend WithEvents txtcodex As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents framecontrolaturnos As Panel
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents lblhorafimturno3 As Label
    Friend WithEvents lblhoraentradaturno1 As Label
    Friend WithEvents lblhoraentradaturno3 As Label
    Friend WithEvents lblhorafimturno1 As Label
    Friend WithEvents lblhorafimturno2 As Label
    Friend WithEvents lblhoraentradaturno2 As Label
    Friend WithEvents chkturno1 As CheckBox
    Friend WithEvents chkturno0 As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents chkturno2 As CheckBox
    Friend WithEvents tabproposta As TabPage
    Friend WithEvents txtproposta As RichTextBox
    Friend WithEvents tabcontrato As TabPage
    Friend WithEvents txtcontrato As RichTextBox
    Friend WithEvents BarraFerramentas As ToolStrip
    Friend WithEvents CmdNovo As ToolStripButton
    Friend WithEvents CmdVoltar As ToolStripButton
    Friend WithEvents CmdAvancar As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CmdLocalizar As ToolStripButton
    Friend WithEvents CmdSalvar As ToolStripButton
    Friend WithEvents CmdModificar As ToolStripButton
    Friend WithEvents CmdExcluir As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents CmdFechar As ToolStripButton
    Friend WithEvents Label17 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Picexcluifoto As Button
    Friend WithEvents Piccapturafoto As Button
    Friend WithEvents Piccarregafoto As Button
    Friend WithEvents picfoto As PictureBox
    Friend WithEvents epErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents CmdVerTurma As Button
End Class
