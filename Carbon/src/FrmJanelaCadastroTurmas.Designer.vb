<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJanelaCadastroTurmas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJanelaCadastroTurmas))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.frameclientesturmas = New System.Windows.Forms.Panel()
        Me.frameadicionacliente = New System.Windows.Forms.Panel()
        Me.txtcodcliente = New System.Windows.Forms.TextBox()
        Me.cmdbuscaclientes = New System.Windows.Forms.Button()
        Me.txtnomecliente = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdvoltar = New System.Windows.Forms.Button()
        Me.cmdaddcliente = New System.Windows.Forms.Button()
        Me.frameclientesturma = New System.Windows.Forms.Panel()
        Me.cmdmaladireta = New System.Windows.Forms.Button()
        Me.lbltotalclientes = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.listaturma = New System.Windows.Forms.ListView()
        Me.codcadastro = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.codaluno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.nomealuno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ultimopagamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valorultimopagamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdimprimir = New System.Windows.Forms.Button()
        Me.cmvisualizacadastro = New System.Windows.Forms.Button()
        Me.cmdadicionaclientelista = New System.Windows.Forms.Button()
        Me.cmdremoveclientelista = New System.Windows.Forms.Button()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.tabhorarios = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtsaida2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtentrada8 = New System.Windows.Forms.MaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtsaida8 = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtentrada7 = New System.Windows.Forms.MaskedTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtsaida7 = New System.Windows.Forms.MaskedTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtentrada6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtsaida6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtentrada5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtsaida5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtentrada4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtsaida4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtentrada3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtsaida3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtentrada2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtsaida1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtentrada1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtsaida0 = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtentrada0 = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtsaida = New System.Windows.Forms.MaskedTextBox()
        Me.txttotalclientes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtentrada = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkdiasemana6 = New System.Windows.Forms.CheckBox()
        Me.chkdiasemana0 = New System.Windows.Forms.CheckBox()
        Me.chkdiasemana5 = New System.Windows.Forms.CheckBox()
        Me.chkdiasemana4 = New System.Windows.Forms.CheckBox()
        Me.chkdiasemana3 = New System.Windows.Forms.CheckBox()
        Me.chkdiasemana2 = New System.Windows.Forms.CheckBox()
        Me.chkdiasemana1 = New System.Windows.Forms.CheckBox()
        Me.frameescolhefuncionario = New System.Windows.Forms.Panel()
        Me.cmdbuscafunc = New System.Windows.Forms.Button()
        Me.txtnomefuncionario = New System.Windows.Forms.TextBox()
        Me.txtcodfuncionario = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.lblrazaosocial = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.framemaladireta = New System.Windows.Forms.Panel()
        Me.frameanexararquivo = New System.Windows.Forms.Panel()
        Me.cmdremover = New System.Windows.Forms.Button()
        Me.cmdadicionar = New System.Windows.Forms.Button()
        Me.listaanexos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.optdestino2 = New System.Windows.Forms.RadioButton()
        Me.cmdanexar = New System.Windows.Forms.Button()
        Me.optdestino1 = New System.Windows.Forms.RadioButton()
        Me.optdestino0 = New System.Windows.Forms.RadioButton()
        Me.lblcaminhoimagem = New System.Windows.Forms.Label()
        Me.cmdvoltamaladireta = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtassunto = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdbuscacaminhoacesso = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtmensagem = New System.Windows.Forms.TextBox()
        Me.cmdenviamaladireta = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BarraFerramentas = New System.Windows.Forms.ToolStrip()
        Me.CmdNovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CmdAvancar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.CmdSalvar = New System.Windows.Forms.ToolStripButton()
        Me.CmdModificar = New System.Windows.Forms.ToolStripButton()
        Me.CmdExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.frameprincipal.SuspendLayout()
        Me.frameclientesturmas.SuspendLayout()
        Me.frameadicionacliente.SuspendLayout()
        Me.frameclientesturma.SuspendLayout()
        Me.tabhorarios.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.frameescolhefuncionario.SuspendLayout()
        Me.framemaladireta.SuspendLayout()
        Me.frameanexararquivo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraFerramentas.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.BackColor = System.Drawing.Color.Transparent
        Me.frameprincipal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameprincipal.Controls.Add(Me.Label34)
        Me.frameprincipal.Controls.Add(Me.BarraFerramentas)
        Me.frameprincipal.Controls.Add(Me.frameclientesturmas)
        Me.frameprincipal.Controls.Add(Me.lblstatus)
        Me.frameprincipal.Controls.Add(Me.tabhorarios)
        Me.frameprincipal.Controls.Add(Me.frameescolhefuncionario)
        Me.frameprincipal.Controls.Add(Me.lbldatacadastro)
        Me.frameprincipal.Controls.Add(Me.Label6)
        Me.frameprincipal.Controls.Add(Me.txtdescricao)
        Me.frameprincipal.Controls.Add(Me.lblrazaosocial)
        Me.frameprincipal.Controls.Add(Me.lblcodigo)
        Me.frameprincipal.Controls.Add(Me.Label1)
        Me.frameprincipal.Controls.Add(Me.Label13)
        Me.frameprincipal.Controls.Add(Me.framemaladireta)
        Me.frameprincipal.Location = New System.Drawing.Point(27, 17)
        Me.frameprincipal.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(1230, 617)
        Me.frameprincipal.TabIndex = 6
        Me.frameprincipal.Visible = False
        '
        'frameclientesturmas
        '
        Me.frameclientesturmas.Controls.Add(Me.frameadicionacliente)
        Me.frameclientesturmas.Controls.Add(Me.frameclientesturma)
        Me.frameclientesturmas.Location = New System.Drawing.Point(14, 185)
        Me.frameclientesturmas.Name = "frameclientesturmas"
        Me.frameclientesturmas.Size = New System.Drawing.Size(730, 345)
        Me.frameclientesturmas.TabIndex = 98
        '
        'frameadicionacliente
        '
        Me.frameadicionacliente.Controls.Add(Me.txtcodcliente)
        Me.frameadicionacliente.Controls.Add(Me.cmdbuscaclientes)
        Me.frameadicionacliente.Controls.Add(Me.txtnomecliente)
        Me.frameadicionacliente.Controls.Add(Me.Label8)
        Me.frameadicionacliente.Controls.Add(Me.Label7)
        Me.frameadicionacliente.Controls.Add(Me.cmdvoltar)
        Me.frameadicionacliente.Controls.Add(Me.cmdaddcliente)
        Me.frameadicionacliente.Location = New System.Drawing.Point(3, 54)
        Me.frameadicionacliente.Name = "frameadicionacliente"
        Me.frameadicionacliente.Size = New System.Drawing.Size(712, 162)
        Me.frameadicionacliente.TabIndex = 105
        Me.frameadicionacliente.Visible = False
        '
        'txtcodcliente
        '
        Me.txtcodcliente.Location = New System.Drawing.Point(93, 47)
        Me.txtcodcliente.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtcodcliente.MaxLength = 8
        Me.txtcodcliente.Name = "txtcodcliente"
        Me.txtcodcliente.Size = New System.Drawing.Size(81, 20)
        Me.txtcodcliente.TabIndex = 106
        '
        'cmdbuscaclientes
        '
        Me.cmdbuscaclientes.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscaclientes.Image = CType(resources.GetObject("cmdbuscaclientes.Image"), System.Drawing.Image)
        Me.cmdbuscaclientes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscaclientes.Location = New System.Drawing.Point(551, 41)
        Me.cmdbuscaclientes.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdbuscaclientes.Name = "cmdbuscaclientes"
        Me.cmdbuscaclientes.Size = New System.Drawing.Size(140, 36)
        Me.cmdbuscaclientes.TabIndex = 107
        Me.cmdbuscaclientes.Text = "&Buscar"
        Me.cmdbuscaclientes.UseVisualStyleBackColor = True
        '
        'txtnomecliente
        '
        Me.txtnomecliente.Location = New System.Drawing.Point(184, 47)
        Me.txtnomecliente.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtnomecliente.MaxLength = 150
        Me.txtnomecliente.Name = "txtnomecliente"
        Me.txtnomecliente.Size = New System.Drawing.Size(349, 20)
        Me.txtnomecliente.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 50)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Cliente:"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 8)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 13)
        Me.Label7.TabIndex = 105
        Me.Label7.Text = "Adicionar Cliente na Turma"
        '
        'cmdvoltar
        '
        Me.cmdvoltar.ForeColor = System.Drawing.Color.Black
        Me.cmdvoltar.Image = CType(resources.GetObject("cmdvoltar.Image"), System.Drawing.Image)
        Me.cmdvoltar.Location = New System.Drawing.Point(394, 88)
        Me.cmdvoltar.Name = "cmdvoltar"
        Me.cmdvoltar.Size = New System.Drawing.Size(139, 51)
        Me.cmdvoltar.TabIndex = 104
        Me.cmdvoltar.Text = "&Voltar"
        Me.cmdvoltar.UseVisualStyleBackColor = True
        '
        'cmdaddcliente
        '
        Me.cmdaddcliente.ForeColor = System.Drawing.Color.Black
        Me.cmdaddcliente.Image = CType(resources.GetObject("cmdaddcliente.Image"), System.Drawing.Image)
        Me.cmdaddcliente.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdaddcliente.Location = New System.Drawing.Point(93, 89)
        Me.cmdaddcliente.Name = "cmdaddcliente"
        Me.cmdaddcliente.Size = New System.Drawing.Size(295, 51)
        Me.cmdaddcliente.TabIndex = 103
        Me.cmdaddcliente.Text = "&Adicionar Cliente"
        Me.cmdaddcliente.UseVisualStyleBackColor = True
        '
        'frameclientesturma
        '
        Me.frameclientesturma.Controls.Add(Me.cmdmaladireta)
        Me.frameclientesturma.Controls.Add(Me.lbltotalclientes)
        Me.frameclientesturma.Controls.Add(Me.Label9)
        Me.frameclientesturma.Controls.Add(Me.listaturma)
        Me.frameclientesturma.Controls.Add(Me.Label5)
        Me.frameclientesturma.Controls.Add(Me.cmdimprimir)
        Me.frameclientesturma.Controls.Add(Me.cmvisualizacadastro)
        Me.frameclientesturma.Controls.Add(Me.cmdadicionaclientelista)
        Me.frameclientesturma.Controls.Add(Me.cmdremoveclientelista)
        Me.frameclientesturma.Location = New System.Drawing.Point(16, 19)
        Me.frameclientesturma.Name = "frameclientesturma"
        Me.frameclientesturma.Size = New System.Drawing.Size(678, 323)
        Me.frameclientesturma.TabIndex = 106
        '
        'cmdmaladireta
        '
        Me.cmdmaladireta.ForeColor = System.Drawing.Color.Red
        Me.cmdmaladireta.Image = CType(resources.GetObject("cmdmaladireta.Image"), System.Drawing.Image)
        Me.cmdmaladireta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdmaladireta.Location = New System.Drawing.Point(450, 270)
        Me.cmdmaladireta.Name = "cmdmaladireta"
        Me.cmdmaladireta.Size = New System.Drawing.Size(206, 51)
        Me.cmdmaladireta.TabIndex = 105
        Me.cmdmaladireta.Text = "&Mala Direta"
        Me.cmdmaladireta.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdmaladireta.UseVisualStyleBackColor = True
        '
        'lbltotalclientes
        '
        Me.lbltotalclientes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbltotalclientes.AutoSize = True
        Me.lbltotalclientes.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalclientes.Location = New System.Drawing.Point(232, 297)
        Me.lbltotalclientes.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbltotalclientes.Name = "lbltotalclientes"
        Me.lbltotalclientes.Size = New System.Drawing.Size(38, 25)
        Me.lbltotalclientes.TabIndex = 106
        Me.lbltotalclientes.Text = "00"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(-1, 297)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 25)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Total de Clientes na Turma:"
        '
        'listaturma
        '
        Me.listaturma.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.codcadastro, Me.codaluno, Me.nomealuno, Me.status, Me.ultimopagamento, Me.valorultimopagamento})
        Me.listaturma.FullRowSelect = True
        Me.listaturma.GridLines = True
        Me.listaturma.HideSelection = False
        Me.listaturma.Location = New System.Drawing.Point(5, 43)
        Me.listaturma.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listaturma.Name = "listaturma"
        Me.listaturma.Size = New System.Drawing.Size(395, 248)
        Me.listaturma.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listaturma.TabIndex = 44
        Me.listaturma.UseCompatibleStateImageBehavior = False
        Me.listaturma.View = System.Windows.Forms.View.Details
        '
        'codcadastro
        '
        Me.codcadastro.Width = 0
        '
        'codaluno
        '
        Me.codaluno.Text = "Código"
        Me.codaluno.Width = 67
        '
        'nomealuno
        '
        Me.nomealuno.Text = "Nome"
        Me.nomealuno.Width = 292
        '
        'status
        '
        Me.status.Text = "Status"
        Me.status.Width = 0
        '
        'ultimopagamento
        '
        Me.ultimopagamento.Text = "Último Pagamento"
        Me.ultimopagamento.Width = 0
        '
        'valorultimopagamento
        '
        Me.valorultimopagamento.Width = 0
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(311, 25)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Clientes Adicionados na Turma"
        '
        'cmdimprimir
        '
        Me.cmdimprimir.Image = CType(resources.GetObject("cmdimprimir.Image"), System.Drawing.Image)
        Me.cmdimprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdimprimir.Location = New System.Drawing.Point(450, 214)
        Me.cmdimprimir.Name = "cmdimprimir"
        Me.cmdimprimir.Size = New System.Drawing.Size(206, 51)
        Me.cmdimprimir.TabIndex = 104
        Me.cmdimprimir.Text = "&Imprimir"
        Me.cmdimprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdimprimir.UseVisualStyleBackColor = True
        '
        'cmvisualizacadastro
        '
        Me.cmvisualizacadastro.Enabled = False
        Me.cmvisualizacadastro.ForeColor = System.Drawing.Color.Black
        Me.cmvisualizacadastro.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmvisualizacadastro.Location = New System.Drawing.Point(450, 157)
        Me.cmvisualizacadastro.Name = "cmvisualizacadastro"
        Me.cmvisualizacadastro.Size = New System.Drawing.Size(206, 51)
        Me.cmvisualizacadastro.TabIndex = 103
        Me.cmvisualizacadastro.Text = "&Visualizar Cadastro do Cliente"
        Me.cmvisualizacadastro.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmvisualizacadastro.UseVisualStyleBackColor = True
        '
        'cmdadicionaclientelista
        '
        Me.cmdadicionaclientelista.ForeColor = System.Drawing.Color.Black
        Me.cmdadicionaclientelista.Image = CType(resources.GetObject("cmdadicionaclientelista.Image"), System.Drawing.Image)
        Me.cmdadicionaclientelista.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdadicionaclientelista.Location = New System.Drawing.Point(450, 43)
        Me.cmdadicionaclientelista.Name = "cmdadicionaclientelista"
        Me.cmdadicionaclientelista.Size = New System.Drawing.Size(206, 51)
        Me.cmdadicionaclientelista.TabIndex = 101
        Me.cmdadicionaclientelista.Text = "&Adicionar Cliente na Lista"
        Me.cmdadicionaclientelista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdadicionaclientelista.UseVisualStyleBackColor = True
        '
        'cmdremoveclientelista
        '
        Me.cmdremoveclientelista.Enabled = False
        Me.cmdremoveclientelista.ForeColor = System.Drawing.Color.Black
        Me.cmdremoveclientelista.Location = New System.Drawing.Point(450, 100)
        Me.cmdremoveclientelista.Name = "cmdremoveclientelista"
        Me.cmdremoveclientelista.Size = New System.Drawing.Size(206, 51)
        Me.cmdremoveclientelista.TabIndex = 102
        Me.cmdremoveclientelista.Text = "&Remover Cliente"
        Me.cmdremoveclientelista.UseVisualStyleBackColor = True
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblstatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatus.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(874, 66)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(206, 32)
        Me.lblstatus.TabIndex = 99
        Me.lblstatus.Text = "Novo Registro"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabhorarios
        '
        Me.tabhorarios.Controls.Add(Me.TabPage1)
        Me.tabhorarios.Controls.Add(Me.TabPage2)
        Me.tabhorarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabhorarios.Location = New System.Drawing.Point(750, 93)
        Me.tabhorarios.Name = "tabhorarios"
        Me.tabhorarios.SelectedIndex = 0
        Me.tabhorarios.Size = New System.Drawing.Size(357, 437)
        Me.tabhorarios.TabIndex = 52
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtsaida2)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.txtentrada8)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.txtsaida8)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.txtentrada7)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtsaida7)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txtentrada6)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtsaida6)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.txtentrada5)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.txtsaida5)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtentrada4)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtsaida4)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtentrada3)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtsaida3)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtentrada2)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txtsaida1)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtentrada1)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtsaida0)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtentrada0)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtsaida)
        Me.TabPage1.Controls.Add(Me.txttotalclientes)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtentrada)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(349, 404)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Horário"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtsaida2
        '
        Me.txtsaida2.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida2.Location = New System.Drawing.Point(195, 119)
        Me.txtsaida2.Mask = "00:00"
        Me.txtsaida2.Name = "txtsaida2"
        Me.txtsaida2.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida2.TabIndex = 135
        Me.txtsaida2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida2.ValidatingType = GetType(Date)
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 313)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 20)
        Me.Label30.TabIndex = 134
        Me.Label30.Text = "De:"
        '
        'txtentrada8
        '
        Me.txtentrada8.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada8.Location = New System.Drawing.Point(53, 310)
        Me.txtentrada8.Mask = "00:00"
        Me.txtentrada8.Name = "txtentrada8"
        Me.txtentrada8.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada8.TabIndex = 133
        Me.txtentrada8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada8.ValidatingType = GetType(Date)
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(138, 281)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 20)
        Me.Label31.TabIndex = 136
        Me.Label31.Text = "Ás:"
        '
        'txtsaida8
        '
        Me.txtsaida8.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida8.Location = New System.Drawing.Point(199, 310)
        Me.txtsaida8.Mask = "00:00"
        Me.txtsaida8.Name = "txtsaida8"
        Me.txtsaida8.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida8.TabIndex = 131
        Me.txtsaida8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida8.ValidatingType = GetType(Date)
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(11, 281)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 20)
        Me.Label32.TabIndex = 130
        Me.Label32.Text = "De:"
        '
        'txtentrada7
        '
        Me.txtentrada7.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada7.Location = New System.Drawing.Point(51, 278)
        Me.txtentrada7.Mask = "00:00"
        Me.txtentrada7.Name = "txtentrada7"
        Me.txtentrada7.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada7.TabIndex = 129
        Me.txtentrada7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada7.ValidatingType = GetType(Date)
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(138, 313)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 20)
        Me.Label33.TabIndex = 132
        Me.Label33.Text = "Ás:"
        '
        'txtsaida7
        '
        Me.txtsaida7.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida7.Location = New System.Drawing.Point(199, 278)
        Me.txtsaida7.Mask = "00:00"
        Me.txtsaida7.Name = "txtsaida7"
        Me.txtsaida7.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida7.TabIndex = 127
        Me.txtsaida7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida7.ValidatingType = GetType(Date)
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(11, 252)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 20)
        Me.Label28.TabIndex = 126
        Me.Label28.Text = "De:"
        '
        'txtentrada6
        '
        Me.txtentrada6.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada6.Location = New System.Drawing.Point(51, 246)
        Me.txtentrada6.Mask = "00:00"
        Me.txtentrada6.Name = "txtentrada6"
        Me.txtentrada6.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada6.TabIndex = 125
        Me.txtentrada6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada6.ValidatingType = GetType(Date)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(138, 249)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 20)
        Me.Label29.TabIndex = 128
        Me.Label29.Text = "Ás:"
        '
        'txtsaida6
        '
        Me.txtsaida6.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida6.Location = New System.Drawing.Point(198, 247)
        Me.txtsaida6.Mask = "00:00"
        Me.txtsaida6.Name = "txtsaida6"
        Me.txtsaida6.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida6.TabIndex = 123
        Me.txtsaida6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida6.ValidatingType = GetType(Date)
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 219)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 20)
        Me.Label26.TabIndex = 122
        Me.Label26.Text = "De:"
        '
        'txtentrada5
        '
        Me.txtentrada5.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada5.Location = New System.Drawing.Point(51, 215)
        Me.txtentrada5.Mask = "00:00"
        Me.txtentrada5.Name = "txtentrada5"
        Me.txtentrada5.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada5.TabIndex = 121
        Me.txtentrada5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada5.ValidatingType = GetType(Date)
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(138, 218)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 20)
        Me.Label27.TabIndex = 124
        Me.Label27.Text = "Ás:"
        '
        'txtsaida5
        '
        Me.txtsaida5.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida5.Location = New System.Drawing.Point(198, 215)
        Me.txtsaida5.Mask = "00:00"
        Me.txtsaida5.Name = "txtsaida5"
        Me.txtsaida5.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida5.TabIndex = 119
        Me.txtsaida5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida5.ValidatingType = GetType(Date)
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 186)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 20)
        Me.Label24.TabIndex = 118
        Me.Label24.Text = "De:"
        '
        'txtentrada4
        '
        Me.txtentrada4.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada4.Location = New System.Drawing.Point(50, 183)
        Me.txtentrada4.Mask = "00:00"
        Me.txtentrada4.Name = "txtentrada4"
        Me.txtentrada4.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada4.TabIndex = 117
        Me.txtentrada4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada4.ValidatingType = GetType(Date)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 186)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 20)
        Me.Label25.TabIndex = 120
        Me.Label25.Text = "Ás:"
        '
        'txtsaida4
        '
        Me.txtsaida4.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida4.Location = New System.Drawing.Point(196, 183)
        Me.txtsaida4.Mask = "00:00"
        Me.txtsaida4.Name = "txtsaida4"
        Me.txtsaida4.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida4.TabIndex = 115
        Me.txtsaida4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida4.ValidatingType = GetType(Date)
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 154)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 20)
        Me.Label22.TabIndex = 114
        Me.Label22.Text = "De:"
        '
        'txtentrada3
        '
        Me.txtentrada3.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada3.Location = New System.Drawing.Point(50, 151)
        Me.txtentrada3.Mask = "00:00"
        Me.txtentrada3.Name = "txtentrada3"
        Me.txtentrada3.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada3.TabIndex = 113
        Me.txtentrada3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada3.ValidatingType = GetType(Date)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(138, 154)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 20)
        Me.Label23.TabIndex = 116
        Me.Label23.Text = "Ás:"
        '
        'txtsaida3
        '
        Me.txtsaida3.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida3.Location = New System.Drawing.Point(195, 151)
        Me.txtsaida3.Mask = "00:00"
        Me.txtsaida3.Name = "txtsaida3"
        Me.txtsaida3.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida3.TabIndex = 111
        Me.txtsaida3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida3.ValidatingType = GetType(Date)
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 122)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 20)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "De:"
        '
        'txtentrada2
        '
        Me.txtentrada2.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada2.Location = New System.Drawing.Point(50, 119)
        Me.txtentrada2.Mask = "00:00"
        Me.txtentrada2.Name = "txtentrada2"
        Me.txtentrada2.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada2.TabIndex = 109
        Me.txtentrada2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada2.ValidatingType = GetType(Date)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(138, 122)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 20)
        Me.Label21.TabIndex = 112
        Me.Label21.Text = "Ás:"
        '
        'txtsaida1
        '
        Me.txtsaida1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida1.Location = New System.Drawing.Point(195, 87)
        Me.txtsaida1.Mask = "00:00"
        Me.txtsaida1.Name = "txtsaida1"
        Me.txtsaida1.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida1.TabIndex = 107
        Me.txtsaida1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida1.ValidatingType = GetType(Date)
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 91)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 20)
        Me.Label18.TabIndex = 106
        Me.Label18.Text = "De:"
        '
        'txtentrada1
        '
        Me.txtentrada1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada1.Location = New System.Drawing.Point(50, 87)
        Me.txtentrada1.Mask = "00:00"
        Me.txtentrada1.Name = "txtentrada1"
        Me.txtentrada1.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada1.TabIndex = 105
        Me.txtentrada1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada1.ValidatingType = GetType(Date)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(135, 91)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 20)
        Me.Label19.TabIndex = 108
        Me.Label19.Text = "Ás:"
        '
        'txtsaida0
        '
        Me.txtsaida0.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida0.Location = New System.Drawing.Point(196, 55)
        Me.txtsaida0.Mask = "00:00"
        Me.txtsaida0.Name = "txtsaida0"
        Me.txtsaida0.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida0.TabIndex = 103
        Me.txtsaida0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida0.ValidatingType = GetType(Date)
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 58)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 20)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "De:"
        '
        'txtentrada0
        '
        Me.txtentrada0.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada0.Location = New System.Drawing.Point(50, 55)
        Me.txtentrada0.Mask = "00:00"
        Me.txtentrada0.Name = "txtentrada0"
        Me.txtentrada0.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada0.TabIndex = 101
        Me.txtentrada0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada0.ValidatingType = GetType(Date)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(138, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 20)
        Me.Label17.TabIndex = 104
        Me.Label17.Text = "Ás:"
        '
        'txtsaida
        '
        Me.txtsaida.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtsaida.Location = New System.Drawing.Point(196, 23)
        Me.txtsaida.Mask = "00:00"
        Me.txtsaida.Name = "txtsaida"
        Me.txtsaida.Size = New System.Drawing.Size(79, 26)
        Me.txtsaida.TabIndex = 96
        Me.txtsaida.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsaida.ValidatingType = GetType(Date)
        '
        'txttotalclientes
        '
        Me.txttotalclientes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txttotalclientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotalclientes.Location = New System.Drawing.Point(283, 361)
        Me.txttotalclientes.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txttotalclientes.MaxLength = 200
        Me.txttotalclientes.Name = "txttotalclientes"
        Me.txttotalclientes.Size = New System.Drawing.Size(58, 26)
        Me.txttotalclientes.TabIndex = 100
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 20)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "De:"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 364)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(277, 20)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Limite Total de Clientes por aula: "
        '
        'txtentrada
        '
        Me.txtentrada.Culture = New System.Globalization.CultureInfo("en-US")
        Me.txtentrada.Location = New System.Drawing.Point(51, 23)
        Me.txtentrada.Mask = "00:00"
        Me.txtentrada.Name = "txtentrada"
        Me.txtentrada.Size = New System.Drawing.Size(79, 26)
        Me.txtentrada.TabIndex = 6
        Me.txtentrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtentrada.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(138, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 20)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Ás:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkdiasemana6)
        Me.TabPage2.Controls.Add(Me.chkdiasemana0)
        Me.TabPage2.Controls.Add(Me.chkdiasemana5)
        Me.TabPage2.Controls.Add(Me.chkdiasemana4)
        Me.TabPage2.Controls.Add(Me.chkdiasemana3)
        Me.TabPage2.Controls.Add(Me.chkdiasemana2)
        Me.TabPage2.Controls.Add(Me.chkdiasemana1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(349, 404)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dias"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkdiasemana6
        '
        Me.chkdiasemana6.AutoSize = True
        Me.chkdiasemana6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkdiasemana6.Location = New System.Drawing.Point(13, 76)
        Me.chkdiasemana6.Name = "chkdiasemana6"
        Me.chkdiasemana6.Size = New System.Drawing.Size(84, 24)
        Me.chkdiasemana6.TabIndex = 7
        Me.chkdiasemana6.Text = "Sábado"
        Me.chkdiasemana6.UseVisualStyleBackColor = True
        '
        'chkdiasemana0
        '
        Me.chkdiasemana0.AutoSize = True
        Me.chkdiasemana0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkdiasemana0.Location = New System.Drawing.Point(116, 76)
        Me.chkdiasemana0.Name = "chkdiasemana0"
        Me.chkdiasemana0.Size = New System.Drawing.Size(92, 24)
        Me.chkdiasemana0.TabIndex = 6
        Me.chkdiasemana0.Text = "Domingo"
        Me.chkdiasemana0.UseVisualStyleBackColor = True
        '
        'chkdiasemana5
        '
        Me.chkdiasemana5.AutoSize = True
        Me.chkdiasemana5.Checked = True
        Me.chkdiasemana5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdiasemana5.ForeColor = System.Drawing.Color.Green
        Me.chkdiasemana5.Location = New System.Drawing.Point(116, 47)
        Me.chkdiasemana5.Name = "chkdiasemana5"
        Me.chkdiasemana5.Size = New System.Drawing.Size(69, 24)
        Me.chkdiasemana5.TabIndex = 5
        Me.chkdiasemana5.Text = "Sexta"
        Me.chkdiasemana5.UseVisualStyleBackColor = True
        '
        'chkdiasemana4
        '
        Me.chkdiasemana4.AutoSize = True
        Me.chkdiasemana4.Checked = True
        Me.chkdiasemana4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdiasemana4.ForeColor = System.Drawing.Color.Green
        Me.chkdiasemana4.Location = New System.Drawing.Point(13, 47)
        Me.chkdiasemana4.Name = "chkdiasemana4"
        Me.chkdiasemana4.Size = New System.Drawing.Size(75, 24)
        Me.chkdiasemana4.TabIndex = 3
        Me.chkdiasemana4.Text = "Quinta"
        Me.chkdiasemana4.UseVisualStyleBackColor = True
        '
        'chkdiasemana3
        '
        Me.chkdiasemana3.AutoSize = True
        Me.chkdiasemana3.Checked = True
        Me.chkdiasemana3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdiasemana3.ForeColor = System.Drawing.Color.Green
        Me.chkdiasemana3.Location = New System.Drawing.Point(216, 14)
        Me.chkdiasemana3.Name = "chkdiasemana3"
        Me.chkdiasemana3.Size = New System.Drawing.Size(77, 24)
        Me.chkdiasemana3.TabIndex = 2
        Me.chkdiasemana3.Text = "Quarta"
        Me.chkdiasemana3.UseVisualStyleBackColor = True
        '
        'chkdiasemana2
        '
        Me.chkdiasemana2.AutoSize = True
        Me.chkdiasemana2.Checked = True
        Me.chkdiasemana2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdiasemana2.ForeColor = System.Drawing.Color.Green
        Me.chkdiasemana2.Location = New System.Drawing.Point(118, 15)
        Me.chkdiasemana2.Name = "chkdiasemana2"
        Me.chkdiasemana2.Size = New System.Drawing.Size(68, 24)
        Me.chkdiasemana2.TabIndex = 1
        Me.chkdiasemana2.Text = "Terça"
        Me.chkdiasemana2.UseVisualStyleBackColor = True
        '
        'chkdiasemana1
        '
        Me.chkdiasemana1.AutoSize = True
        Me.chkdiasemana1.Checked = True
        Me.chkdiasemana1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdiasemana1.ForeColor = System.Drawing.Color.Green
        Me.chkdiasemana1.Location = New System.Drawing.Point(13, 15)
        Me.chkdiasemana1.Name = "chkdiasemana1"
        Me.chkdiasemana1.Size = New System.Drawing.Size(93, 24)
        Me.chkdiasemana1.TabIndex = 0
        Me.chkdiasemana1.Text = "Segunda"
        Me.chkdiasemana1.UseVisualStyleBackColor = True
        '
        'frameescolhefuncionario
        '
        Me.frameescolhefuncionario.BackColor = System.Drawing.Color.Transparent
        Me.frameescolhefuncionario.Controls.Add(Me.cmdbuscafunc)
        Me.frameescolhefuncionario.Controls.Add(Me.txtnomefuncionario)
        Me.frameescolhefuncionario.Controls.Add(Me.txtcodfuncionario)
        Me.frameescolhefuncionario.Controls.Add(Me.Label42)
        Me.frameescolhefuncionario.Location = New System.Drawing.Point(14, 135)
        Me.frameescolhefuncionario.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frameescolhefuncionario.Name = "frameescolhefuncionario"
        Me.frameescolhefuncionario.Size = New System.Drawing.Size(723, 41)
        Me.frameescolhefuncionario.TabIndex = 87
        '
        'cmdbuscafunc
        '
        Me.cmdbuscafunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbuscafunc.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscafunc.Image = CType(resources.GetObject("cmdbuscafunc.Image"), System.Drawing.Image)
        Me.cmdbuscafunc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscafunc.Location = New System.Drawing.Point(593, 9)
        Me.cmdbuscafunc.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.cmdbuscafunc.Name = "cmdbuscafunc"
        Me.cmdbuscafunc.Size = New System.Drawing.Size(122, 27)
        Me.cmdbuscafunc.TabIndex = 1
        Me.cmdbuscafunc.Text = "&Buscar"
        Me.cmdbuscafunc.UseVisualStyleBackColor = True
        '
        'txtnomefuncionario
        '
        Me.txtnomefuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomefuncionario.Location = New System.Drawing.Point(246, 9)
        Me.txtnomefuncionario.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.txtnomefuncionario.Name = "txtnomefuncionario"
        Me.txtnomefuncionario.Size = New System.Drawing.Size(340, 26)
        Me.txtnomefuncionario.TabIndex = 47
        '
        'txtcodfuncionario
        '
        Me.txtcodfuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodfuncionario.Location = New System.Drawing.Point(123, 9)
        Me.txtcodfuncionario.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.txtcodfuncionario.MaxLength = 8
        Me.txtcodfuncionario.Name = "txtcodfuncionario"
        Me.txtcodfuncionario.Size = New System.Drawing.Size(107, 26)
        Me.txtcodfuncionario.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(14, 13)
        Me.Label42.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 20)
        Me.Label42.TabIndex = 48
        Me.Label42.Text = "Funcionário:"
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbldatacadastro.AutoSize = True
        Me.lbldatacadastro.BackColor = System.Drawing.Color.Transparent
        Me.lbldatacadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatacadastro.ForeColor = System.Drawing.Color.Green
        Me.lbldatacadastro.Location = New System.Drawing.Point(643, 62)
        Me.lbldatacadastro.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(89, 20)
        Me.lbldatacadastro.TabIndex = 93
        Me.lbldatacadastro.Text = "00/00/0000"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(482, 62)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 20)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "Data de Cadastro:"
        '
        'txtdescricao
        '
        Me.txtdescricao.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtdescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescricao.Location = New System.Drawing.Point(137, 92)
        Me.txtdescricao.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtdescricao.MaxLength = 200
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(463, 26)
        Me.txtdescricao.TabIndex = 89
        '
        'lblrazaosocial
        '
        Me.lblrazaosocial.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblrazaosocial.AutoSize = True
        Me.lblrazaosocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrazaosocial.Location = New System.Drawing.Point(18, 190)
        Me.lblrazaosocial.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblrazaosocial.Name = "lblrazaosocial"
        Me.lblrazaosocial.Size = New System.Drawing.Size(84, 20)
        Me.lblrazaosocial.TabIndex = 91
        Me.lblrazaosocial.Text = "Descrição:"
        '
        'lblcodigo
        '
        Me.lblcodigo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.BackColor = System.Drawing.Color.Transparent
        Me.lblcodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigo.ForeColor = System.Drawing.Color.Green
        Me.lblcodigo.Location = New System.Drawing.Point(406, 62)
        Me.lblcodigo.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(54, 20)
        Me.lblcodigo.TabIndex = 90
        Me.lblcodigo.Text = "00000"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(324, 62)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Código:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 49)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(301, 37)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Controle de Turmas"
        '
        'framemaladireta
        '
        Me.framemaladireta.BackgroundImage = CType(resources.GetObject("framemaladireta.BackgroundImage"), System.Drawing.Image)
        Me.framemaladireta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.framemaladireta.Controls.Add(Me.frameanexararquivo)
        Me.framemaladireta.Controls.Add(Me.Label15)
        Me.framemaladireta.Controls.Add(Me.optdestino2)
        Me.framemaladireta.Controls.Add(Me.cmdanexar)
        Me.framemaladireta.Controls.Add(Me.optdestino1)
        Me.framemaladireta.Controls.Add(Me.optdestino0)
        Me.framemaladireta.Controls.Add(Me.lblcaminhoimagem)
        Me.framemaladireta.Controls.Add(Me.cmdvoltamaladireta)
        Me.framemaladireta.Controls.Add(Me.Label14)
        Me.framemaladireta.Controls.Add(Me.txtassunto)
        Me.framemaladireta.Controls.Add(Me.Label12)
        Me.framemaladireta.Controls.Add(Me.PictureBox1)
        Me.framemaladireta.Controls.Add(Me.cmdbuscacaminhoacesso)
        Me.framemaladireta.Controls.Add(Me.Label11)
        Me.framemaladireta.Controls.Add(Me.txtmensagem)
        Me.framemaladireta.Controls.Add(Me.cmdenviamaladireta)
        Me.framemaladireta.Controls.Add(Me.Label10)
        Me.framemaladireta.Location = New System.Drawing.Point(51, 129)
        Me.framemaladireta.Name = "framemaladireta"
        Me.framemaladireta.Size = New System.Drawing.Size(914, 462)
        Me.framemaladireta.TabIndex = 107
        Me.framemaladireta.Visible = False
        '
        'frameanexararquivo
        '
        Me.frameanexararquivo.Controls.Add(Me.cmdremover)
        Me.frameanexararquivo.Controls.Add(Me.cmdadicionar)
        Me.frameanexararquivo.Controls.Add(Me.listaanexos)
        Me.frameanexararquivo.Location = New System.Drawing.Point(122, 129)
        Me.frameanexararquivo.Name = "frameanexararquivo"
        Me.frameanexararquivo.Size = New System.Drawing.Size(614, 156)
        Me.frameanexararquivo.TabIndex = 119
        Me.frameanexararquivo.Visible = False
        '
        'cmdremover
        '
        Me.cmdremover.Enabled = False
        Me.cmdremover.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdremover.ForeColor = System.Drawing.Color.Black
        Me.cmdremover.Image = CType(resources.GetObject("cmdremover.Image"), System.Drawing.Image)
        Me.cmdremover.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdremover.Location = New System.Drawing.Point(519, 72)
        Me.cmdremover.Name = "cmdremover"
        Me.cmdremover.Size = New System.Drawing.Size(84, 45)
        Me.cmdremover.TabIndex = 23
        Me.cmdremover.Text = "Remover"
        Me.cmdremover.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdremover.UseVisualStyleBackColor = True
        '
        'cmdadicionar
        '
        Me.cmdadicionar.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadicionar.ForeColor = System.Drawing.Color.Black
        Me.cmdadicionar.Image = CType(resources.GetObject("cmdadicionar.Image"), System.Drawing.Image)
        Me.cmdadicionar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdadicionar.Location = New System.Drawing.Point(519, 22)
        Me.cmdadicionar.Name = "cmdadicionar"
        Me.cmdadicionar.Size = New System.Drawing.Size(81, 45)
        Me.cmdadicionar.TabIndex = 22
        Me.cmdadicionar.Text = "Adicionar"
        Me.cmdadicionar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdadicionar.UseVisualStyleBackColor = True
        '
        'listaanexos
        '
        Me.listaanexos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listaanexos.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listaanexos.GridLines = True
        Me.listaanexos.HideSelection = False
        Me.listaanexos.Location = New System.Drawing.Point(5, 11)
        Me.listaanexos.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listaanexos.Name = "listaanexos"
        Me.listaanexos.Size = New System.Drawing.Size(496, 128)
        Me.listaanexos.TabIndex = 11
        Me.listaanexos.UseCompatibleStateImageBehavior = False
        Me.listaanexos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Arquivos Anexados:"
        Me.ColumnHeader1.Width = 462
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(752, 236)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 20)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "E-mail de Destino:"
        '
        'optdestino2
        '
        Me.optdestino2.AutoSize = True
        Me.optdestino2.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optdestino2.Location = New System.Drawing.Point(755, 321)
        Me.optdestino2.Name = "optdestino2"
        Me.optdestino2.Size = New System.Drawing.Size(95, 24)
        Me.optdestino2.TabIndex = 120
        Me.optdestino2.Text = "Financeiro"
        Me.optdestino2.UseVisualStyleBackColor = True
        '
        'cmdanexar
        '
        Me.cmdanexar.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdanexar.ForeColor = System.Drawing.Color.Black
        Me.cmdanexar.Image = CType(resources.GetObject("cmdanexar.Image"), System.Drawing.Image)
        Me.cmdanexar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdanexar.Location = New System.Drawing.Point(756, 91)
        Me.cmdanexar.Name = "cmdanexar"
        Me.cmdanexar.Size = New System.Drawing.Size(139, 56)
        Me.cmdanexar.TabIndex = 118
        Me.cmdanexar.Text = "&Anexar"
        Me.cmdanexar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdanexar.UseVisualStyleBackColor = True
        '
        'optdestino1
        '
        Me.optdestino1.AutoSize = True
        Me.optdestino1.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optdestino1.Location = New System.Drawing.Point(756, 291)
        Me.optdestino1.Name = "optdestino1"
        Me.optdestino1.Size = New System.Drawing.Size(104, 24)
        Me.optdestino1.TabIndex = 117
        Me.optdestino1.Text = "Responsável"
        Me.optdestino1.UseVisualStyleBackColor = True
        '
        'optdestino0
        '
        Me.optdestino0.AutoSize = True
        Me.optdestino0.Checked = True
        Me.optdestino0.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optdestino0.Location = New System.Drawing.Point(756, 262)
        Me.optdestino0.Name = "optdestino0"
        Me.optdestino0.Size = New System.Drawing.Size(85, 24)
        Me.optdestino0.TabIndex = 116
        Me.optdestino0.TabStop = True
        Me.optdestino0.Text = "Principal"
        Me.optdestino0.UseVisualStyleBackColor = True
        '
        'lblcaminhoimagem
        '
        Me.lblcaminhoimagem.AutoSize = True
        Me.lblcaminhoimagem.Location = New System.Drawing.Point(236, 292)
        Me.lblcaminhoimagem.Name = "lblcaminhoimagem"
        Me.lblcaminhoimagem.Size = New System.Drawing.Size(83, 13)
        Me.lblcaminhoimagem.TabIndex = 115
        Me.lblcaminhoimagem.Text = "caminhoimagem"
        Me.lblcaminhoimagem.Visible = False
        '
        'cmdvoltamaladireta
        '
        Me.cmdvoltamaladireta.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdvoltamaladireta.ForeColor = System.Drawing.Color.Black
        Me.cmdvoltamaladireta.Image = CType(resources.GetObject("cmdvoltamaladireta.Image"), System.Drawing.Image)
        Me.cmdvoltamaladireta.Location = New System.Drawing.Point(756, 158)
        Me.cmdvoltamaladireta.Name = "cmdvoltamaladireta"
        Me.cmdvoltamaladireta.Size = New System.Drawing.Size(139, 57)
        Me.cmdvoltamaladireta.TabIndex = 114
        Me.cmdvoltamaladireta.Text = "&Voltar"
        Me.cmdvoltamaladireta.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Carter One", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(133, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(185, 45)
        Me.Label14.TabIndex = 113
        Me.Label14.Text = "Mala Direta"
        '
        'txtassunto
        '
        Me.txtassunto.Location = New System.Drawing.Point(125, 92)
        Me.txtassunto.Name = "txtassunto"
        Me.txtassunto.Size = New System.Drawing.Size(603, 20)
        Me.txtassunto.TabIndex = 112
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(120, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Assunto:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(20, 329)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(716, 68)
        Me.PictureBox1.TabIndex = 110
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdbuscacaminhoacesso
        '
        Me.cmdbuscacaminhoacesso.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbuscacaminhoacesso.ForeColor = System.Drawing.Color.Navy
        Me.cmdbuscacaminhoacesso.Image = CType(resources.GetObject("cmdbuscacaminhoacesso.Image"), System.Drawing.Image)
        Me.cmdbuscacaminhoacesso.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscacaminhoacesso.Location = New System.Drawing.Point(122, 291)
        Me.cmdbuscacaminhoacesso.Name = "cmdbuscacaminhoacesso"
        Me.cmdbuscacaminhoacesso.Size = New System.Drawing.Size(99, 26)
        Me.cmdbuscacaminhoacesso.TabIndex = 109
        Me.cmdbuscacaminhoacesso.Text = "&Buscar"
        Me.cmdbuscacaminhoacesso.UseVisualStyleBackColor = True
        Me.cmdbuscacaminhoacesso.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 292)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "Imagem:"
        Me.Label11.Visible = False
        '
        'txtmensagem
        '
        Me.txtmensagem.Location = New System.Drawing.Point(122, 155)
        Me.txtmensagem.Multiline = True
        Me.txtmensagem.Name = "txtmensagem"
        Me.txtmensagem.Size = New System.Drawing.Size(603, 130)
        Me.txtmensagem.TabIndex = 107
        '
        'cmdenviamaladireta
        '
        Me.cmdenviamaladireta.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdenviamaladireta.ForeColor = System.Drawing.Color.Black
        Me.cmdenviamaladireta.Image = CType(resources.GetObject("cmdenviamaladireta.Image"), System.Drawing.Image)
        Me.cmdenviamaladireta.Location = New System.Drawing.Point(756, 22)
        Me.cmdenviamaladireta.Name = "cmdenviamaladireta"
        Me.cmdenviamaladireta.Size = New System.Drawing.Size(139, 56)
        Me.cmdenviamaladireta.TabIndex = 105
        Me.cmdenviamaladireta.Text = "&Enviar"
        Me.cmdenviamaladireta.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(120, 127)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "Mensagem:"
        '
        'BarraFerramentas
        '
        Me.BarraFerramentas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.ToolStripButton1, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar})
        Me.BarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFerramentas.Name = "BarraFerramentas"
        Me.BarraFerramentas.Size = New System.Drawing.Size(1230, 39)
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(73, 36)
        Me.ToolStripButton1.Text = "&Voltar"
        Me.ToolStripButton1.ToolTipText = "Voltar Registro"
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
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 95)
        Me.Label34.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 20)
        Me.Label34.TabIndex = 109
        Me.Label34.Text = "Nome da Turma:"
        '
        'FrmJanelaCadastroTurmas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 649)
        Me.Controls.Add(Me.frameprincipal)
        Me.Name = "FrmJanelaCadastroTurmas"
        Me.Text = "FrmJanelaCadastroTurmas"
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.frameclientesturmas.ResumeLayout(False)
        Me.frameadicionacliente.ResumeLayout(False)
        Me.frameadicionacliente.PerformLayout()
        Me.frameclientesturma.ResumeLayout(False)
        Me.frameclientesturma.PerformLayout()
        Me.tabhorarios.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.frameescolhefuncionario.ResumeLayout(False)
        Me.frameescolhefuncionario.PerformLayout()
        Me.framemaladireta.ResumeLayout(False)
        Me.framemaladireta.PerformLayout()
        Me.frameanexararquivo.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraFerramentas.ResumeLayout(False)
        Me.BarraFerramentas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frameprincipal As System.Windows.Forms.Panel
    Friend WithEvents frameclientesturmas As System.Windows.Forms.Panel
    Friend WithEvents frameadicionacliente As System.Windows.Forms.Panel
    Friend WithEvents txtcodcliente As System.Windows.Forms.TextBox
    Friend WithEvents cmdbuscaclientes As System.Windows.Forms.Button
    Friend WithEvents txtnomecliente As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdvoltar As System.Windows.Forms.Button
    Friend WithEvents cmdaddcliente As System.Windows.Forms.Button
    Friend WithEvents frameclientesturma As System.Windows.Forms.Panel
    Friend WithEvents cmdmaladireta As System.Windows.Forms.Button
    Friend WithEvents lbltotalclientes As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents listaturma As System.Windows.Forms.ListView
    Friend WithEvents codcadastro As System.Windows.Forms.ColumnHeader
    Friend WithEvents codaluno As System.Windows.Forms.ColumnHeader
    Friend WithEvents nomealuno As System.Windows.Forms.ColumnHeader
    Friend WithEvents status As System.Windows.Forms.ColumnHeader
    Friend WithEvents ultimopagamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents valorultimopagamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdimprimir As System.Windows.Forms.Button
    Friend WithEvents cmvisualizacadastro As System.Windows.Forms.Button
    Friend WithEvents cmdadicionaclientelista As System.Windows.Forms.Button
    Friend WithEvents cmdremoveclientelista As System.Windows.Forms.Button
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents tabhorarios As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtsaida2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtentrada8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtsaida8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtentrada7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtsaida7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtentrada6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtsaida6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtentrada5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtsaida5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtentrada4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtsaida4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtentrada3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtsaida3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtentrada2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtsaida1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtentrada1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtsaida0 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtentrada0 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtsaida As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txttotalclientes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtentrada As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkdiasemana6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdiasemana0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdiasemana5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdiasemana4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdiasemana3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdiasemana2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdiasemana1 As System.Windows.Forms.CheckBox
    Friend WithEvents frameescolhefuncionario As System.Windows.Forms.Panel
    Friend WithEvents cmdbuscafunc As System.Windows.Forms.Button
    Friend WithEvents txtnomefuncionario As System.Windows.Forms.TextBox
    Friend WithEvents txtcodfuncionario As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lbldatacadastro As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents lblrazaosocial As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents framemaladireta As System.Windows.Forms.Panel
    Friend WithEvents frameanexararquivo As System.Windows.Forms.Panel
    Friend WithEvents cmdremover As System.Windows.Forms.Button
    Friend WithEvents cmdadicionar As System.Windows.Forms.Button
    Friend WithEvents listaanexos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents optdestino2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdanexar As System.Windows.Forms.Button
    Friend WithEvents optdestino1 As System.Windows.Forms.RadioButton
    Friend WithEvents optdestino0 As System.Windows.Forms.RadioButton
    Friend WithEvents lblcaminhoimagem As System.Windows.Forms.Label
    Friend WithEvents cmdvoltamaladireta As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtassunto As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdbuscacaminhoacesso As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtmensagem As System.Windows.Forms.TextBox
    Friend WithEvents cmdenviamaladireta As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents BarraFerramentas As System.Windows.Forms.ToolStrip
    Friend WithEvents CmdNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdAvancar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdFechar As System.Windows.Forms.ToolStripButton
End Class
