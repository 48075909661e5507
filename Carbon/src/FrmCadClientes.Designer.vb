Partial Class FrmCadClientes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()
    End Sub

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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.frameprincipal = New System.Windows.Forms.Panel()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbldatacadastro = New System.Windows.Forms.Label()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.Lbltempocontador = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.opttipopessoa1 = New System.Windows.Forms.RadioButton()
        Me.opttipopessoa0 = New System.Windows.Forms.RadioButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboSituacaoICMS = New System.Windows.Forms.ComboBox()
        Me.lblrazaosocial = New System.Windows.Forms.Label()
        Me.txtrazaosocial = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtfantasia = New System.Windows.Forms.TextBox()
        Me.LblCNPJ = New System.Windows.Forms.Label()
        Me.txtcnpj = New System.Windows.Forms.MaskedTextBox()
        Me.cmdalternacnpj = New System.Windows.Forms.Button()
        Me.lblie = New System.Windows.Forms.Label()
        Me.txtie = New System.Windows.Forms.TextBox()
        Me.cmdieisento = New System.Windows.Forms.Button()
        Me.lblim = New System.Windows.Forms.Label()
        Me.txtim = New System.Windows.Forms.TextBox()
        Me.lblfundacao = New System.Windows.Forms.Label()
        Me.txtfundacao = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtresponsavel = New System.Windows.Forms.TextBox()
        Me.lblcodigobarras = New System.Windows.Forms.Label()
        Me.txtbarras = New System.Windows.Forms.TextBox()
        Me.CmdGerarCodigodeBarras = New System.Windows.Forms.Button()
        Me.CmdChecarcodigodebarras = New System.Windows.Forms.Button()
        Me.frameendereco = New System.Windows.Forms.Panel()
        Me.tabprincipal = New System.Windows.Forms.TabControl()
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
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtcep1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.comboestado1 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtlogradouro1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtnumero1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtcomplemento1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtbairro1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtmunicipio1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcodmunicipio1 = New System.Windows.Forms.TextBox()
        Me.tabcontato = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.MaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txttel1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txttel2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txttel3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtemail1 = New System.Windows.Forms.TextBox()
        Me.cmdenviaremail = New System.Windows.Forms.Button()
        Me.tabreferencias = New System.Windows.Forms.TabPage()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtpais = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtcodpais = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtsuframa = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.optsexo = New System.Windows.Forms.RadioButton()
        Me.optsexo1 = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtcodempresa = New System.Windows.Forms.TextBox()
        Me.txtnomeempresa = New System.Windows.Forms.TextBox()
        Me.cmdbuscaempresas = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcodrevendedor = New System.Windows.Forms.TextBox()
        Me.txtnomerevendedor = New System.Windows.Forms.TextBox()
        Me.cmdbuscarevenda = New System.Windows.Forms.Button()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtnomemensalista = New System.Windows.Forms.TextBox()
        Me.cmdbuscamensalista = New System.Windows.Forms.Button()
        Me.tabfinanceiro = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtbanco = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtcodbanco = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtagencia = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtconta = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtlimcred = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtemail2 = New System.Windows.Forms.TextBox()
        Me.cmdverificapendencias = New System.Windows.Forms.Button()
        Me.tabmensalista = New System.Windows.Forms.TabPage()
        Me.frameopcoesmensalista = New System.Windows.Forms.Panel()
        Me.lblstatuscontrato = New System.Windows.Forms.Label()
        Me.cmdtornarmensalista = New System.Windows.Forms.Button()
        Me.cmdrecebemensalidade = New System.Windows.Forms.Button()
        Me.chkacessolivre = New System.Windows.Forms.CheckBox()
        Me.framemensalista = New System.Windows.Forms.Panel()
        Me.framedadosmensalista = New System.Windows.Forms.Panel()
        Me.framecodmensalista = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.lblcodmensalista = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtcodservico = New System.Windows.Forms.TextBox()
        Me.txtnomeservico = New System.Windows.Forms.TextBox()
        Me.cmdbuscaservico = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lblvalornormalservico = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtvalormensal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.comboday = New System.Windows.Forms.ComboBox()
        Me.cmdvisualizacadastromensalista = New System.Windows.Forms.Button()
        Me.cmdsalvamensalista = New System.Windows.Forms.Button()
        Me.tabenviaemail = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optemailprincipal0 = New System.Windows.Forms.RadioButton()
        Me.optemailprincipal1 = New System.Windows.Forms.RadioButton()
        Me.optemailprincipal2 = New System.Windows.Forms.RadioButton()
        Me.optemailprincipal3 = New System.Windows.Forms.RadioButton()
        Me.optemailprincipal4 = New System.Windows.Forms.RadioButton()
        Me.txtoutroemail = New System.Windows.Forms.TextBox()
        Me.cmdanexar = New System.Windows.Forms.Button()
        Me.cmdenviaemail = New System.Windows.Forms.Button()
        Me.framemensagem = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtassunto = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtmensagem = New System.Windows.Forms.RichTextBox()
        Me.chkcorpohtml = New System.Windows.Forms.CheckBox()
        Me.frameanexararquivo = New System.Windows.Forms.Panel()
        Me.listaanexos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.cmdadicionar = New System.Windows.Forms.Button()
        Me.cmdremover = New System.Windows.Forms.Button()
        Me.tabfrete = New System.Windows.Forms.TabPage()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtceporigem = New System.Windows.Forms.MaskedTextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtcepdestino = New System.Windows.Forms.MaskedTextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.comboservicos = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtpeso = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtcomprimento = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtlargura = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtaltura = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.chkmaopropria = New System.Windows.Forms.CheckBox()
        Me.chkar = New System.Windows.Forms.CheckBox()
        Me.chkcartaregistrada = New System.Windows.Forms.CheckBox()
        Me.cmdcalculafrete = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.tabferramentas = New System.Windows.Forms.TabPage()
        Me.Cmdlistadependentes = New System.Windows.Forms.Button()
        Me.cmdverificaveiculosdocliente = New System.Windows.Forms.Button()
        Me.cmdcomprasrealizadas = New System.Windows.Forms.Button()
        Me.cmdreenviaultimanota = New System.Windows.Forms.Button()
        Me.cmdgerarboleto = New System.Windows.Forms.Button()
        Me.cmdemiteetiqueta = New System.Windows.Forms.Button()
        Me.tabobs = New System.Windows.Forms.TabPage()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtsite = New System.Windows.Forms.TextBox()
        Me.cmdabresite = New System.Windows.Forms.Button()
        Me.cmdchamaskype = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.combogrupo = New System.Windows.Forms.ComboBox()
        Me.chkemiterps = New System.Windows.Forms.CheckBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtobs = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.Piccarregafoto = New System.Windows.Forms.Button()
        Me.Piccapturafoto = New System.Windows.Forms.Button()
        Me.Picexcluifoto = New System.Windows.Forms.Button()
        Me.optativo0 = New System.Windows.Forms.RadioButton()
        Me.optativo1 = New System.Windows.Forms.RadioButton()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.frameproximidade = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdcartaoproximidade = New System.Windows.Forms.Button()
        Me.Frameimpressao = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.piccapturada = New System.Windows.Forms.PictureBox()
        Me.picnaocapturada = New System.Windows.Forms.PictureBox()
        Me.picexcluiimpressao = New System.Windows.Forms.PictureBox()
        Me.txtimpressaodigital = New System.Windows.Forms.TextBox()
        Me.cmdimpressaodigital = New System.Windows.Forms.Button()
        Me.listSearchDB = New System.Windows.Forms.ListView()
        Me.columnUserID = New System.Windows.Forms.ColumnHeader()
        Me.columnFpID = New System.Windows.Forms.ColumnHeader()
        Me.columnSampleNo = New System.Windows.Forms.ColumnHeader()
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.frameprincipal.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.frameendereco.SuspendLayout()
        Me.tabprincipal.SuspendLayout()
        Me.paginaendereco01.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabcontato.SuspendLayout()
        Me.tabreferencias.SuspendLayout()
        Me.tabfinanceiro.SuspendLayout()
        Me.tabmensalista.SuspendLayout()
        Me.frameopcoesmensalista.SuspendLayout()
        Me.framemensalista.SuspendLayout()
        Me.framedadosmensalista.SuspendLayout()
        Me.framecodmensalista.SuspendLayout()
        Me.tabenviaemail.SuspendLayout()
        Me.framemensagem.SuspendLayout()
        Me.frameanexararquivo.SuspendLayout()
        Me.tabfrete.SuspendLayout()
        Me.tabferramentas.SuspendLayout()
        Me.tabobs.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framecomandos.SuspendLayout()
        Me.frameproximidade.SuspendLayout()
        Me.Frameimpressao.SuspendLayout()
        CType(Me.piccapturada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picnaocapturada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picexcluiimpressao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.Controls.Add(Me.ToolStrip)
        Me.frameprincipal.Controls.Add(Me.Label1)
        Me.frameprincipal.Controls.Add(Me.lblcodigo)
        Me.frameprincipal.Controls.Add(Me.Label6)
        Me.frameprincipal.Controls.Add(Me.lbldatacadastro)
        Me.frameprincipal.Controls.Add(Me.lblstatus)
        Me.frameprincipal.Controls.Add(Me.Lbltempocontador)
        Me.frameprincipal.Controls.Add(Me.Label64)
        Me.frameprincipal.Controls.Add(Me.opttipopessoa1)
        Me.frameprincipal.Controls.Add(Me.opttipopessoa0)
        Me.frameprincipal.Controls.Add(Me.Label36)
        Me.frameprincipal.Controls.Add(Me.ComboSituacaoICMS)
        Me.frameprincipal.Controls.Add(Me.lblrazaosocial)
        Me.frameprincipal.Controls.Add(Me.txtrazaosocial)
        Me.frameprincipal.Controls.Add(Me.Label4)
        Me.frameprincipal.Controls.Add(Me.txtfantasia)
        Me.frameprincipal.Controls.Add(Me.LblCNPJ)
        Me.frameprincipal.Controls.Add(Me.txtcnpj)
        Me.frameprincipal.Controls.Add(Me.cmdalternacnpj)
        Me.frameprincipal.Controls.Add(Me.lblie)
        Me.frameprincipal.Controls.Add(Me.txtie)
        Me.frameprincipal.Controls.Add(Me.cmdieisento)
        Me.frameprincipal.Controls.Add(Me.lblim)
        Me.frameprincipal.Controls.Add(Me.txtim)
        Me.frameprincipal.Controls.Add(Me.lblfundacao)
        Me.frameprincipal.Controls.Add(Me.txtfundacao)
        Me.frameprincipal.Controls.Add(Me.Label10)
        Me.frameprincipal.Controls.Add(Me.txtresponsavel)
        Me.frameprincipal.Controls.Add(Me.lblcodigobarras)
        Me.frameprincipal.Controls.Add(Me.txtbarras)
        Me.frameprincipal.Controls.Add(Me.CmdGerarCodigodeBarras)
        Me.frameprincipal.Controls.Add(Me.CmdChecarcodigodebarras)
        Me.frameprincipal.Controls.Add(Me.frameendereco)
        Me.frameprincipal.Controls.Add(Me.Panel2)
        Me.frameprincipal.Controls.Add(Me.framecomandos)
        Me.frameprincipal.AutoScroll = True
        Me.frameprincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frameprincipal.Location = New System.Drawing.Point(0, 0)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(860, 520)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNovo, Me.CmdVoltar, Me.CmdAvancar, Me.ToolStripSeparator1, Me.CmdLocalizar, Me.CmdSalvar, Me.CmdModificar, Me.CmdExcluir, Me.ToolStripSeparator2, Me.CmdFechar})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(860, 25)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "ToolStrip"
        '
        'CmdNovo
        '
        Me.CmdNovo.Name = "CmdNovo"
        Me.CmdNovo.Text = "&Novo Cadastro"
        Me.CmdNovo.ToolTipText = "Iniciar novo cadastro"
        '
        'CmdVoltar
        '
        Me.CmdVoltar.Name = "CmdVoltar"
        Me.CmdVoltar.Text = "&Voltar"
        Me.CmdVoltar.ToolTipText = "Voltar Registro"
        '
        'CmdAvancar
        '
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
        Me.CmdLocalizar.Name = "CmdLocalizar"
        Me.CmdLocalizar.Text = "&Localizar"
        Me.CmdLocalizar.ToolTipText = "Localizar Cadastro"
        '
        'CmdSalvar
        '
        Me.CmdSalvar.Name = "CmdSalvar"
        Me.CmdSalvar.Text = "&Salvar"
        Me.CmdSalvar.ToolTipText = "Salvar Alterações"
        '
        'CmdModificar
        '
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.ToolTipText = "Modificar Registro"
        '
        'CmdExcluir
        '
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
        Me.CmdFechar.Name = "CmdFechar"
        Me.CmdFechar.Text = " &Fechar"
        Me.CmdFechar.ToolTipText = "Fechar a Janela"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código:"
        Me.Label1.TabIndex = 1
        '
        'lblcodigo
        '
        Me.lblcodigo.ForeColor = System.Drawing.Color.Navy
        Me.lblcodigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigo.Location = New System.Drawing.Point(100, 34)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(100, 20)
        Me.lblcodigo.TabIndex = 2
        Me.lblcodigo.Text = "Novo Cadastro"
        Me.lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(215, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Data de Cadastro:"
        Me.Label6.TabIndex = 3
        '
        'lbldatacadastro
        '
        Me.lbldatacadastro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldatacadastro.Location = New System.Drawing.Point(315, 34)
        Me.lbldatacadastro.Name = "lbldatacadastro"
        Me.lbldatacadastro.Size = New System.Drawing.Size(80, 20)
        Me.lbldatacadastro.TabIndex = 4
        Me.lbldatacadastro.Text = "00/00/0000"
        Me.lbldatacadastro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblstatus
        '
        Me.lblstatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatus.Location = New System.Drawing.Point(405, 34)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(140, 20)
        Me.lblstatus.TabIndex = 5
        Me.lblstatus.Text = "Novo Registro"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbltempocontador
        '
        Me.Lbltempocontador.Location = New System.Drawing.Point(550, 34)
        Me.Lbltempocontador.Name = "Lbltempocontador"
        Me.Lbltempocontador.Size = New System.Drawing.Size(118, 20)
        Me.Lbltempocontador.TabIndex = 6
        Me.Lbltempocontador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 64)
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "Tipo de Pessoa:"
        Me.Label64.TabIndex = 7
        '
        'opttipopessoa1
        '
        Me.opttipopessoa1.Checked = True
        Me.opttipopessoa1.Location = New System.Drawing.Point(100, 62)
        Me.opttipopessoa1.Name = "opttipopessoa1"
        Me.opttipopessoa1.Size = New System.Drawing.Size(105, 20)
        Me.opttipopessoa1.TabIndex = 8
        Me.opttipopessoa1.Text = "Pessoa &Física"
        Me.opttipopessoa1.UseVisualStyleBackColor = True
        '
        'opttipopessoa0
        '
        Me.opttipopessoa0.Location = New System.Drawing.Point(210, 62)
        Me.opttipopessoa0.Name = "opttipopessoa0"
        Me.opttipopessoa0.Size = New System.Drawing.Size(120, 20)
        Me.opttipopessoa0.TabIndex = 9
        Me.opttipopessoa0.Text = "Pessoa &Jurídica"
        Me.opttipopessoa0.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(370, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Situação ICMS:"
        Me.Label36.TabIndex = 10
        '
        'ComboSituacaoICMS
        '
        Me.ComboSituacaoICMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSituacaoICMS.FormattingEnabled = True
        Me.ComboSituacaoICMS.Items.AddRange(New Object() {"Não Contribuinte", "Contribuinte ICMS", "Contribuinte Isento"})
        Me.ComboSituacaoICMS.Location = New System.Drawing.Point(470, 60)
        Me.ComboSituacaoICMS.Name = "ComboSituacaoICMS"
        Me.ComboSituacaoICMS.Size = New System.Drawing.Size(198, 21)
        Me.ComboSituacaoICMS.TabIndex = 11
        '
        'lblrazaosocial
        '
        Me.lblrazaosocial.AutoSize = True
        Me.lblrazaosocial.Location = New System.Drawing.Point(8, 90)
        Me.lblrazaosocial.Name = "lblrazaosocial"
        Me.lblrazaosocial.Text = "Nome:"
        Me.lblrazaosocial.TabIndex = 12
        '
        'txtrazaosocial
        '
        Me.txtrazaosocial.Location = New System.Drawing.Point(100, 87)
        Me.txtrazaosocial.Name = "txtrazaosocial"
        Me.txtrazaosocial.Size = New System.Drawing.Size(568, 20)
        Me.txtrazaosocial.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Nome Fantasia:"
        Me.Label4.TabIndex = 14
        '
        'txtfantasia
        '
        Me.txtfantasia.Location = New System.Drawing.Point(100, 113)
        Me.txtfantasia.Name = "txtfantasia"
        Me.txtfantasia.Size = New System.Drawing.Size(568, 20)
        Me.txtfantasia.TabIndex = 15
        '
        'LblCNPJ
        '
        Me.LblCNPJ.AutoSize = True
        Me.LblCNPJ.Location = New System.Drawing.Point(8, 142)
        Me.LblCNPJ.Name = "LblCNPJ"
        Me.LblCNPJ.Text = "CPF:"
        Me.LblCNPJ.TabIndex = 16
        '
        'txtcnpj
        '
        Me.txtcnpj.Location = New System.Drawing.Point(100, 139)
        Me.txtcnpj.Mask = "000,000,000-00"
        Me.txtcnpj.Name = "txtcnpj"
        Me.txtcnpj.Size = New System.Drawing.Size(140, 20)
        Me.txtcnpj.TabIndex = 17
        Me.txtcnpj.ForeColor = System.Drawing.Color.Navy
        Me.txtcnpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdalternacnpj
        '
        Me.cmdalternacnpj.Location = New System.Drawing.Point(243, 138)
        Me.cmdalternacnpj.Name = "cmdalternacnpj"
        Me.cmdalternacnpj.Size = New System.Drawing.Size(80, 23)
        Me.cmdalternacnpj.TabIndex = 18
        Me.cmdalternacnpj.Text = "CPF / CNPJ"
        Me.cmdalternacnpj.UseVisualStyleBackColor = True
        '
        'lblie
        '
        Me.lblie.AutoSize = True
        Me.lblie.Location = New System.Drawing.Point(370, 142)
        Me.lblie.Name = "lblie"
        Me.lblie.Text = "RG:"
        Me.lblie.TabIndex = 19
        '
        'txtie
        '
        Me.txtie.Location = New System.Drawing.Point(470, 139)
        Me.txtie.Name = "txtie"
        Me.txtie.Size = New System.Drawing.Size(120, 20)
        Me.txtie.TabIndex = 20
        '
        'cmdieisento
        '
        Me.cmdieisento.Location = New System.Drawing.Point(593, 138)
        Me.cmdieisento.Name = "cmdieisento"
        Me.cmdieisento.Size = New System.Drawing.Size(75, 23)
        Me.cmdieisento.TabIndex = 21
        Me.cmdieisento.Text = "Isento"
        Me.cmdieisento.UseVisualStyleBackColor = True
        '
        'lblim
        '
        Me.lblim.AutoSize = True
        Me.lblim.Location = New System.Drawing.Point(8, 168)
        Me.lblim.Name = "lblim"
        Me.lblim.Text = "Matrícula:"
        Me.lblim.TabIndex = 22
        '
        'txtim
        '
        Me.txtim.Location = New System.Drawing.Point(100, 165)
        Me.txtim.Name = "txtim"
        Me.txtim.Size = New System.Drawing.Size(140, 20)
        Me.txtim.TabIndex = 23
        '
        'lblfundacao
        '
        Me.lblfundacao.AutoSize = True
        Me.lblfundacao.Location = New System.Drawing.Point(370, 168)
        Me.lblfundacao.Name = "lblfundacao"
        Me.lblfundacao.Text = "Nascimento:"
        Me.lblfundacao.TabIndex = 24
        '
        'txtfundacao
        '
        Me.txtfundacao.Location = New System.Drawing.Point(470, 165)
        Me.txtfundacao.Mask = "00/00/0000"
        Me.txtfundacao.Name = "txtfundacao"
        Me.txtfundacao.Size = New System.Drawing.Size(90, 20)
        Me.txtfundacao.TabIndex = 25
        Me.txtfundacao.ValidatingType = GetType(Date)
        Me.txtfundacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 194)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Responsável:"
        Me.Label10.TabIndex = 26
        '
        'txtresponsavel
        '
        Me.txtresponsavel.Location = New System.Drawing.Point(100, 191)
        Me.txtresponsavel.Name = "txtresponsavel"
        Me.txtresponsavel.Size = New System.Drawing.Size(260, 20)
        Me.txtresponsavel.TabIndex = 27
        '
        'lblcodigobarras
        '
        Me.lblcodigobarras.AutoSize = True
        Me.lblcodigobarras.Location = New System.Drawing.Point(370, 194)
        Me.lblcodigobarras.Name = "lblcodigobarras"
        Me.lblcodigobarras.Text = "Código de Barras:"
        Me.lblcodigobarras.TabIndex = 28
        '
        'txtbarras
        '
        Me.txtbarras.Location = New System.Drawing.Point(470, 191)
        Me.txtbarras.Name = "txtbarras"
        Me.txtbarras.Size = New System.Drawing.Size(95, 20)
        Me.txtbarras.TabIndex = 29
        '
        'CmdGerarCodigodeBarras
        '
        Me.CmdGerarCodigodeBarras.Location = New System.Drawing.Point(568, 190)
        Me.CmdGerarCodigodeBarras.Name = "CmdGerarCodigodeBarras"
        Me.CmdGerarCodigodeBarras.Size = New System.Drawing.Size(50, 23)
        Me.CmdGerarCodigodeBarras.TabIndex = 30
        Me.CmdGerarCodigodeBarras.Text = "Gerar"
        Me.CmdGerarCodigodeBarras.UseVisualStyleBackColor = True
        '
        'CmdChecarcodigodebarras
        '
        Me.CmdChecarcodigodebarras.Location = New System.Drawing.Point(620, 190)
        Me.CmdChecarcodigodebarras.Name = "CmdChecarcodigodebarras"
        Me.CmdChecarcodigodebarras.Size = New System.Drawing.Size(48, 23)
        Me.CmdChecarcodigodebarras.TabIndex = 31
        Me.CmdChecarcodigodebarras.Text = "Checar"
        Me.CmdChecarcodigodebarras.UseVisualStyleBackColor = True
        '
        'frameendereco
        '
        Me.frameendereco.Controls.Add(Me.tabprincipal)
        Me.frameendereco.Location = New System.Drawing.Point(4, 218)
        Me.frameendereco.Name = "frameendereco"
        Me.frameendereco.Size = New System.Drawing.Size(668, 298)
        Me.frameendereco.TabIndex = 32
        '
        'tabprincipal
        '
        Me.tabprincipal.Controls.Add(Me.paginaendereco01)
        Me.tabprincipal.Controls.Add(Me.TabPage2)
        Me.tabprincipal.Controls.Add(Me.tabcontato)
        Me.tabprincipal.Controls.Add(Me.tabreferencias)
        Me.tabprincipal.Controls.Add(Me.tabfinanceiro)
        Me.tabprincipal.Controls.Add(Me.tabmensalista)
        Me.tabprincipal.Controls.Add(Me.tabenviaemail)
        Me.tabprincipal.Controls.Add(Me.tabfrete)
        Me.tabprincipal.Controls.Add(Me.tabferramentas)
        Me.tabprincipal.Controls.Add(Me.tabobs)
        Me.tabprincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabprincipal.Location = New System.Drawing.Point(0, 0)
        Me.tabprincipal.Name = "tabprincipal"
        Me.tabprincipal.SelectedIndex = 0
        Me.tabprincipal.Size = New System.Drawing.Size(668, 298)
        Me.tabprincipal.TabIndex = 0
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
        Me.paginaendereco01.Size = New System.Drawing.Size(660, 272)
        Me.paginaendereco01.TabIndex = 0
        Me.paginaendereco01.Text = "Endereço"
        Me.paginaendereco01.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "CEP.:"
        Me.Label13.TabIndex = 0
        '
        'txtcep
        '
        Me.txtcep.Location = New System.Drawing.Point(110, 12)
        Me.txtcep.Mask = "00,000-000"
        Me.txtcep.Name = "txtcep"
        Me.txtcep.Size = New System.Drawing.Size(90, 20)
        Me.txtcep.TabIndex = 1
        Me.txtcep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(220, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Estado:"
        Me.Label14.TabIndex = 2
        '
        'comboestado
        '
        Me.comboestado.FormattingEnabled = True
        Me.comboestado.Items.AddRange(New Object() {"AC - Acre", "AL - Alagoas", "AM - Amazonas", "AP - Amapá", "BA - Bahia", "CE - Ceará", "DF - Distrito Federal", "ES - Espírito Santo", "GO - Goiás", "MA - Maranhão", "MG - Minas Gerais", "MS - Mato Grosso do Sul", "MT - Mato Grosso", "PA - Pará", "PB - Paraíba", "PE - Pernambuco", "PI - Piauí", "PR - Paraná", "RJ - Rio de Janeiro", "RN - Rio Grande do Norte", "RO - Rondônia", "RR - Roraima", "RS - Rio Grande do Sul", "SC - Santa Catarina", "SE - Sergipe", "SP - São Paulo", "TO - Tocantins"})
        Me.comboestado.Location = New System.Drawing.Point(270, 11)
        Me.comboestado.Name = "comboestado"
        Me.comboestado.Size = New System.Drawing.Size(200, 21)
        Me.comboestado.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Logradouro:"
        Me.Label15.TabIndex = 4
        '
        'txtlogradouro
        '
        Me.txtlogradouro.Location = New System.Drawing.Point(110, 38)
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(330, 20)
        Me.txtlogradouro.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(455, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Número:"
        Me.Label16.TabIndex = 6
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(510, 38)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(80, 20)
        Me.txtnumero.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Complemento:"
        Me.Label17.TabIndex = 8
        '
        'txtcomplemento
        '
        Me.txtcomplemento.Location = New System.Drawing.Point(110, 64)
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(180, 20)
        Me.txtcomplemento.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(300, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Bairro:"
        Me.Label18.TabIndex = 10
        '
        'txtbairro
        '
        Me.txtbairro.Location = New System.Drawing.Point(345, 64)
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(245, 20)
        Me.txtbairro.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Município:"
        Me.Label19.TabIndex = 12
        '
        'txtmunicipio
        '
        Me.txtmunicipio.Location = New System.Drawing.Point(110, 90)
        Me.txtmunicipio.Name = "txtmunicipio"
        Me.txtmunicipio.Size = New System.Drawing.Size(230, 20)
        Me.txtmunicipio.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(355, 93)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Código Município (IBGE):"
        Me.Label21.TabIndex = 14
        '
        'txtcodmunicipio
        '
        Me.txtcodmunicipio.Location = New System.Drawing.Point(510, 90)
        Me.txtcodmunicipio.Name = "txtcodmunicipio"
        Me.txtcodmunicipio.Size = New System.Drawing.Size(80, 20)
        Me.txtcodmunicipio.TabIndex = 15
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtcep1)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.comboestado1)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtlogradouro1)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.txtnumero1)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtcomplemento1)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.txtbairro1)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtmunicipio1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtcodmunicipio1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(660, 272)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Correspondência"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "CEP.:"
        Me.Label27.TabIndex = 0
        '
        'txtcep1
        '
        Me.txtcep1.Location = New System.Drawing.Point(110, 12)
        Me.txtcep1.Mask = "00,000-000"
        Me.txtcep1.Name = "txtcep1"
        Me.txtcep1.Size = New System.Drawing.Size(90, 20)
        Me.txtcep1.TabIndex = 1
        Me.txtcep1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(220, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Estado:"
        Me.Label26.TabIndex = 2
        '
        'comboestado1
        '
        Me.comboestado1.FormattingEnabled = True
        Me.comboestado1.Items.AddRange(New Object() {"AC - Acre", "AL - Alagoas", "AM - Amazonas", "AP - Amapá", "BA - Bahia", "CE - Ceará", "DF - Distrito Federal", "ES - Espírito Santo", "GO - Goiás", "MA - Maranhão", "MG - Minas Gerais", "MS - Mato Grosso do Sul", "MT - Mato Grosso", "PA - Pará", "PB - Paraíba", "PE - Pernambuco", "PI - Piauí", "PR - Paraná", "RJ - Rio de Janeiro", "RN - Rio Grande do Norte", "RO - Rondônia", "RR - Roraima", "RS - Rio Grande do Sul", "SC - Santa Catarina", "SE - Sergipe", "SP - São Paulo", "TO - Tocantins"})
        Me.comboestado1.Location = New System.Drawing.Point(270, 11)
        Me.comboestado1.Name = "comboestado1"
        Me.comboestado1.Size = New System.Drawing.Size(200, 21)
        Me.comboestado1.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Logradouro:"
        Me.Label25.TabIndex = 4
        '
        'txtlogradouro1
        '
        Me.txtlogradouro1.Location = New System.Drawing.Point(110, 38)
        Me.txtlogradouro1.Name = "txtlogradouro1"
        Me.txtlogradouro1.Size = New System.Drawing.Size(330, 20)
        Me.txtlogradouro1.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(455, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Número:"
        Me.Label24.TabIndex = 6
        '
        'txtnumero1
        '
        Me.txtnumero1.Location = New System.Drawing.Point(510, 38)
        Me.txtnumero1.Name = "txtnumero1"
        Me.txtnumero1.Size = New System.Drawing.Size(80, 20)
        Me.txtnumero1.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 67)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Complemento:"
        Me.Label23.TabIndex = 8
        '
        'txtcomplemento1
        '
        Me.txtcomplemento1.Location = New System.Drawing.Point(110, 64)
        Me.txtcomplemento1.Name = "txtcomplemento1"
        Me.txtcomplemento1.Size = New System.Drawing.Size(180, 20)
        Me.txtcomplemento1.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(300, 67)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Bairro:"
        Me.Label22.TabIndex = 10
        '
        'txtbairro1
        '
        Me.txtbairro1.Location = New System.Drawing.Point(345, 64)
        Me.txtbairro1.Name = "txtbairro1"
        Me.txtbairro1.Size = New System.Drawing.Size(245, 20)
        Me.txtbairro1.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 93)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Município:"
        Me.Label20.TabIndex = 12
        '
        'txtmunicipio1
        '
        Me.txtmunicipio1.Location = New System.Drawing.Point(110, 90)
        Me.txtmunicipio1.Name = "txtmunicipio1"
        Me.txtmunicipio1.Size = New System.Drawing.Size(230, 20)
        Me.txtmunicipio1.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(355, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Código Município (IBGE):"
        Me.Label12.TabIndex = 14
        '
        'txtcodmunicipio1
        '
        Me.txtcodmunicipio1.Location = New System.Drawing.Point(510, 90)
        Me.txtcodmunicipio1.Name = "txtcodmunicipio1"
        Me.txtcodmunicipio1.Size = New System.Drawing.Size(80, 20)
        Me.txtcodmunicipio1.TabIndex = 15
        '
        'tabcontato
        '
        Me.tabcontato.Controls.Add(Me.Label30)
        Me.tabcontato.Controls.Add(Me.txttel)
        Me.tabcontato.Controls.Add(Me.Label31)
        Me.tabcontato.Controls.Add(Me.txttel1)
        Me.tabcontato.Controls.Add(Me.Label33)
        Me.tabcontato.Controls.Add(Me.txttel2)
        Me.tabcontato.Controls.Add(Me.Label32)
        Me.tabcontato.Controls.Add(Me.txttel3)
        Me.tabcontato.Controls.Add(Me.Label34)
        Me.tabcontato.Controls.Add(Me.txtemail)
        Me.tabcontato.Controls.Add(Me.Label35)
        Me.tabcontato.Controls.Add(Me.txtemail1)
        Me.tabcontato.Controls.Add(Me.cmdenviaremail)
        Me.tabcontato.Location = New System.Drawing.Point(4, 22)
        Me.tabcontato.Name = "tabcontato"
        Me.tabcontato.Padding = New System.Windows.Forms.Padding(3)
        Me.tabcontato.Size = New System.Drawing.Size(660, 272)
        Me.tabcontato.TabIndex = 2
        Me.tabcontato.Text = "Contato"
        Me.tabcontato.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Tel. Principal:"
        Me.Label30.TabIndex = 0
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(130, 12)
        Me.txttel.Mask = "(99)0 0000-0000"
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(140, 20)
        Me.txttel.TabIndex = 1
        Me.txttel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(290, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Tel. Comercial:"
        Me.Label31.TabIndex = 2
        '
        'txttel1
        '
        Me.txttel1.Location = New System.Drawing.Point(380, 12)
        Me.txttel1.Mask = "(99)0 0000-0000"
        Me.txttel1.Name = "txttel1"
        Me.txttel1.Size = New System.Drawing.Size(140, 20)
        Me.txttel1.TabIndex = 3
        Me.txttel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 41)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Fax ou Pabx:"
        Me.Label33.TabIndex = 4
        '
        'txttel2
        '
        Me.txttel2.Location = New System.Drawing.Point(130, 38)
        Me.txttel2.Mask = "(99)0 0000-0000"
        Me.txttel2.Name = "txttel2"
        Me.txttel2.Size = New System.Drawing.Size(140, 20)
        Me.txttel2.TabIndex = 5
        Me.txttel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(290, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Celular:"
        Me.Label32.TabIndex = 6
        '
        'txttel3
        '
        Me.txttel3.Location = New System.Drawing.Point(380, 38)
        Me.txttel3.Mask = "(99)0 0000-0000"
        Me.txttel3.Name = "txttel3"
        Me.txttel3.Size = New System.Drawing.Size(140, 20)
        Me.txttel3.TabIndex = 7
        Me.txttel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 67)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "E-mail Principal:"
        Me.Label34.TabIndex = 8
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(130, 64)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(390, 20)
        Me.txtemail.TabIndex = 9
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 93)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "E-mail Responsável:"
        Me.Label35.TabIndex = 10
        '
        'txtemail1
        '
        Me.txtemail1.Location = New System.Drawing.Point(130, 90)
        Me.txtemail1.Name = "txtemail1"
        Me.txtemail1.Size = New System.Drawing.Size(390, 20)
        Me.txtemail1.TabIndex = 11
        '
        'cmdenviaremail
        '
        Me.cmdenviaremail.Location = New System.Drawing.Point(130, 118)
        Me.cmdenviaremail.Name = "cmdenviaremail"
        Me.cmdenviaremail.Size = New System.Drawing.Size(150, 23)
        Me.cmdenviaremail.TabIndex = 12
        Me.cmdenviaremail.Text = "Enviar E-mail"
        Me.cmdenviaremail.UseVisualStyleBackColor = True
        '
        'tabreferencias
        '
        Me.tabreferencias.Controls.Add(Me.Label38)
        Me.tabreferencias.Controls.Add(Me.txtpais)
        Me.tabreferencias.Controls.Add(Me.Label39)
        Me.tabreferencias.Controls.Add(Me.txtcodpais)
        Me.tabreferencias.Controls.Add(Me.Label37)
        Me.tabreferencias.Controls.Add(Me.txtsuframa)
        Me.tabreferencias.Controls.Add(Me.Label8)
        Me.tabreferencias.Controls.Add(Me.optsexo)
        Me.tabreferencias.Controls.Add(Me.optsexo1)
        Me.tabreferencias.Controls.Add(Me.Label57)
        Me.tabreferencias.Controls.Add(Me.txtcodempresa)
        Me.tabreferencias.Controls.Add(Me.txtnomeempresa)
        Me.tabreferencias.Controls.Add(Me.cmdbuscaempresas)
        Me.tabreferencias.Controls.Add(Me.Label7)
        Me.tabreferencias.Controls.Add(Me.txtcodrevendedor)
        Me.tabreferencias.Controls.Add(Me.txtnomerevendedor)
        Me.tabreferencias.Controls.Add(Me.cmdbuscarevenda)
        Me.tabreferencias.Controls.Add(Me.Label63)
        Me.tabreferencias.Controls.Add(Me.txtnomemensalista)
        Me.tabreferencias.Controls.Add(Me.cmdbuscamensalista)
        Me.tabreferencias.Location = New System.Drawing.Point(4, 22)
        Me.tabreferencias.Name = "tabreferencias"
        Me.tabreferencias.Padding = New System.Windows.Forms.Padding(3)
        Me.tabreferencias.Size = New System.Drawing.Size(660, 272)
        Me.tabreferencias.TabIndex = 3
        Me.tabreferencias.Text = "Referências"
        Me.tabreferencias.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 15)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "País:"
        Me.Label38.TabIndex = 0
        '
        'txtpais
        '
        Me.txtpais.Location = New System.Drawing.Point(130, 12)
        Me.txtpais.Name = "txtpais"
        Me.txtpais.Size = New System.Drawing.Size(180, 20)
        Me.txtpais.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(330, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Código do País:"
        Me.Label39.TabIndex = 2
        '
        'txtcodpais
        '
        Me.txtcodpais.Location = New System.Drawing.Point(440, 12)
        Me.txtcodpais.Name = "txtcodpais"
        Me.txtcodpais.Size = New System.Drawing.Size(70, 20)
        Me.txtcodpais.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 41)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Código Suframa:"
        Me.Label37.TabIndex = 4
        '
        'txtsuframa
        '
        Me.txtsuframa.Location = New System.Drawing.Point(130, 38)
        Me.txtsuframa.Name = "txtsuframa"
        Me.txtsuframa.Size = New System.Drawing.Size(180, 20)
        Me.txtsuframa.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Cliente Bloqueado:"
        Me.Label8.TabIndex = 6
        '
        'optsexo
        '
        Me.optsexo.Location = New System.Drawing.Point(440, 39)
        Me.optsexo.Name = "optsexo"
        Me.optsexo.Size = New System.Drawing.Size(55, 20)
        Me.optsexo.TabIndex = 7
        Me.optsexo.Text = "&Sim"
        Me.optsexo.UseVisualStyleBackColor = True
        '
        'optsexo1
        '
        Me.optsexo1.Checked = True
        Me.optsexo1.Location = New System.Drawing.Point(500, 39)
        Me.optsexo1.Name = "optsexo1"
        Me.optsexo1.Size = New System.Drawing.Size(55, 20)
        Me.optsexo1.TabIndex = 8
        Me.optsexo1.Text = "&Não"
        Me.optsexo1.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(8, 67)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "Empresa:"
        Me.Label57.TabIndex = 9
        '
        'txtcodempresa
        '
        Me.txtcodempresa.Location = New System.Drawing.Point(130, 64)
        Me.txtcodempresa.Name = "txtcodempresa"
        Me.txtcodempresa.Size = New System.Drawing.Size(50, 20)
        Me.txtcodempresa.TabIndex = 10
        '
        'txtnomeempresa
        '
        Me.txtnomeempresa.Location = New System.Drawing.Point(185, 64)
        Me.txtnomeempresa.Name = "txtnomeempresa"
        Me.txtnomeempresa.Size = New System.Drawing.Size(330, 20)
        Me.txtnomeempresa.TabIndex = 11
        '
        'cmdbuscaempresas
        '
        Me.cmdbuscaempresas.Location = New System.Drawing.Point(520, 63)
        Me.cmdbuscaempresas.Name = "cmdbuscaempresas"
        Me.cmdbuscaempresas.Size = New System.Drawing.Size(60, 23)
        Me.cmdbuscaempresas.TabIndex = 12
        Me.cmdbuscaempresas.Text = "Buscar"
        Me.cmdbuscaempresas.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Revendedor:"
        Me.Label7.TabIndex = 13
        '
        'txtcodrevendedor
        '
        Me.txtcodrevendedor.Location = New System.Drawing.Point(130, 90)
        Me.txtcodrevendedor.Name = "txtcodrevendedor"
        Me.txtcodrevendedor.Size = New System.Drawing.Size(50, 20)
        Me.txtcodrevendedor.TabIndex = 14
        '
        'txtnomerevendedor
        '
        Me.txtnomerevendedor.Location = New System.Drawing.Point(185, 90)
        Me.txtnomerevendedor.Name = "txtnomerevendedor"
        Me.txtnomerevendedor.Size = New System.Drawing.Size(330, 20)
        Me.txtnomerevendedor.TabIndex = 15
        '
        'cmdbuscarevenda
        '
        Me.cmdbuscarevenda.Location = New System.Drawing.Point(520, 89)
        Me.cmdbuscarevenda.Name = "cmdbuscarevenda"
        Me.cmdbuscarevenda.Size = New System.Drawing.Size(60, 23)
        Me.cmdbuscarevenda.TabIndex = 16
        Me.cmdbuscarevenda.Text = "Buscar"
        Me.cmdbuscarevenda.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(8, 119)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Mensalista:"
        Me.Label63.TabIndex = 17
        '
        'txtnomemensalista
        '
        Me.txtnomemensalista.Location = New System.Drawing.Point(130, 116)
        Me.txtnomemensalista.Name = "txtnomemensalista"
        Me.txtnomemensalista.Size = New System.Drawing.Size(385, 20)
        Me.txtnomemensalista.TabIndex = 18
        '
        'cmdbuscamensalista
        '
        Me.cmdbuscamensalista.Location = New System.Drawing.Point(520, 115)
        Me.cmdbuscamensalista.Name = "cmdbuscamensalista"
        Me.cmdbuscamensalista.Size = New System.Drawing.Size(60, 23)
        Me.cmdbuscamensalista.TabIndex = 19
        Me.cmdbuscamensalista.Text = "Buscar"
        Me.cmdbuscamensalista.UseVisualStyleBackColor = True
        '
        'tabfinanceiro
        '
        Me.tabfinanceiro.Controls.Add(Me.Label40)
        Me.tabfinanceiro.Controls.Add(Me.txtbanco)
        Me.tabfinanceiro.Controls.Add(Me.Label41)
        Me.tabfinanceiro.Controls.Add(Me.txtcodbanco)
        Me.tabfinanceiro.Controls.Add(Me.Label42)
        Me.tabfinanceiro.Controls.Add(Me.txtagencia)
        Me.tabfinanceiro.Controls.Add(Me.Label43)
        Me.tabfinanceiro.Controls.Add(Me.txtconta)
        Me.tabfinanceiro.Controls.Add(Me.Label44)
        Me.tabfinanceiro.Controls.Add(Me.txtlimcred)
        Me.tabfinanceiro.Controls.Add(Me.Label45)
        Me.tabfinanceiro.Controls.Add(Me.txtemail2)
        Me.tabfinanceiro.Controls.Add(Me.cmdverificapendencias)
        Me.tabfinanceiro.Location = New System.Drawing.Point(4, 22)
        Me.tabfinanceiro.Name = "tabfinanceiro"
        Me.tabfinanceiro.Padding = New System.Windows.Forms.Padding(3)
        Me.tabfinanceiro.Size = New System.Drawing.Size(660, 272)
        Me.tabfinanceiro.TabIndex = 4
        Me.tabfinanceiro.Text = "Financeiro"
        Me.tabfinanceiro.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 15)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Banco:"
        Me.Label40.TabIndex = 0
        '
        'txtbanco
        '
        Me.txtbanco.Location = New System.Drawing.Point(130, 12)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(250, 20)
        Me.txtbanco.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(395, 15)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Código do Banco:"
        Me.Label41.TabIndex = 2
        '
        'txtcodbanco
        '
        Me.txtcodbanco.Location = New System.Drawing.Point(495, 12)
        Me.txtcodbanco.Name = "txtcodbanco"
        Me.txtcodbanco.Size = New System.Drawing.Size(70, 20)
        Me.txtcodbanco.TabIndex = 3
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Agência:"
        Me.Label42.TabIndex = 4
        '
        'txtagencia
        '
        Me.txtagencia.Location = New System.Drawing.Point(130, 38)
        Me.txtagencia.Name = "txtagencia"
        Me.txtagencia.Size = New System.Drawing.Size(100, 20)
        Me.txtagencia.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(250, 41)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Número Conta:"
        Me.Label43.TabIndex = 6
        '
        'txtconta
        '
        Me.txtconta.Location = New System.Drawing.Point(340, 38)
        Me.txtconta.Name = "txtconta"
        Me.txtconta.Size = New System.Drawing.Size(110, 20)
        Me.txtconta.TabIndex = 7
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 67)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Limite de Crédito:"
        Me.Label44.TabIndex = 8
        '
        'txtlimcred
        '
        Me.txtlimcred.Location = New System.Drawing.Point(130, 64)
        Me.txtlimcred.Name = "txtlimcred"
        Me.txtlimcred.Size = New System.Drawing.Size(100, 20)
        Me.txtlimcred.TabIndex = 9
        Me.txtlimcred.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 93)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "E-mail Financeiro:"
        Me.Label45.TabIndex = 10
        '
        'txtemail2
        '
        Me.txtemail2.Location = New System.Drawing.Point(130, 90)
        Me.txtemail2.Name = "txtemail2"
        Me.txtemail2.Size = New System.Drawing.Size(390, 20)
        Me.txtemail2.TabIndex = 11
        '
        'cmdverificapendencias
        '
        Me.cmdverificapendencias.Location = New System.Drawing.Point(130, 118)
        Me.cmdverificapendencias.Name = "cmdverificapendencias"
        Me.cmdverificapendencias.Size = New System.Drawing.Size(180, 23)
        Me.cmdverificapendencias.TabIndex = 12
        Me.cmdverificapendencias.Text = "Verificar Pendências"
        Me.cmdverificapendencias.UseVisualStyleBackColor = True
        '
        'tabmensalista
        '
        Me.tabmensalista.Controls.Add(Me.frameopcoesmensalista)
        Me.tabmensalista.Controls.Add(Me.framemensalista)
        Me.tabmensalista.Location = New System.Drawing.Point(4, 22)
        Me.tabmensalista.Name = "tabmensalista"
        Me.tabmensalista.Padding = New System.Windows.Forms.Padding(3)
        Me.tabmensalista.Size = New System.Drawing.Size(660, 272)
        Me.tabmensalista.TabIndex = 5
        Me.tabmensalista.Text = "Mensalista"
        Me.tabmensalista.UseVisualStyleBackColor = True
        '
        'frameopcoesmensalista
        '
        Me.frameopcoesmensalista.Controls.Add(Me.lblstatuscontrato)
        Me.frameopcoesmensalista.Controls.Add(Me.cmdtornarmensalista)
        Me.frameopcoesmensalista.Controls.Add(Me.cmdrecebemensalidade)
        Me.frameopcoesmensalista.Controls.Add(Me.chkacessolivre)
        Me.frameopcoesmensalista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frameopcoesmensalista.Location = New System.Drawing.Point(6, 6)
        Me.frameopcoesmensalista.Name = "frameopcoesmensalista"
        Me.frameopcoesmensalista.Size = New System.Drawing.Size(648, 34)
        Me.frameopcoesmensalista.TabIndex = 0
        '
        'lblstatuscontrato
        '
        Me.lblstatuscontrato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatuscontrato.Location = New System.Drawing.Point(4, 6)
        Me.lblstatuscontrato.Name = "lblstatuscontrato"
        Me.lblstatuscontrato.Size = New System.Drawing.Size(200, 20)
        Me.lblstatuscontrato.TabIndex = 0
        Me.lblstatuscontrato.Text = "Situação do Contrato"
        Me.lblstatuscontrato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdtornarmensalista
        '
        Me.cmdtornarmensalista.Location = New System.Drawing.Point(208, 4)
        Me.cmdtornarmensalista.Name = "cmdtornarmensalista"
        Me.cmdtornarmensalista.Size = New System.Drawing.Size(140, 24)
        Me.cmdtornarmensalista.TabIndex = 1
        Me.cmdtornarmensalista.Text = "Tornar Mensalista"
        Me.cmdtornarmensalista.UseVisualStyleBackColor = True
        '
        'cmdrecebemensalidade
        '
        Me.cmdrecebemensalidade.Location = New System.Drawing.Point(352, 4)
        Me.cmdrecebemensalidade.Name = "cmdrecebemensalidade"
        Me.cmdrecebemensalidade.Size = New System.Drawing.Size(140, 24)
        Me.cmdrecebemensalidade.TabIndex = 2
        Me.cmdrecebemensalidade.Text = "Receber Mensalidade"
        Me.cmdrecebemensalidade.UseVisualStyleBackColor = True
        '
        'chkacessolivre
        '
        Me.chkacessolivre.Location = New System.Drawing.Point(500, 7)
        Me.chkacessolivre.Name = "chkacessolivre"
        Me.chkacessolivre.Size = New System.Drawing.Size(120, 20)
        Me.chkacessolivre.TabIndex = 3
        Me.chkacessolivre.Text = "Acesso Livre"
        Me.chkacessolivre.UseVisualStyleBackColor = True
        '
        'framemensalista
        '
        Me.framemensalista.Controls.Add(Me.framedadosmensalista)
        Me.framemensalista.Controls.Add(Me.cmdvisualizacadastromensalista)
        Me.framemensalista.Controls.Add(Me.cmdsalvamensalista)
        Me.framemensalista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framemensalista.Location = New System.Drawing.Point(6, 46)
        Me.framemensalista.Name = "framemensalista"
        Me.framemensalista.Size = New System.Drawing.Size(648, 196)
        Me.framemensalista.TabIndex = 1
        '
        'framedadosmensalista
        '
        Me.framedadosmensalista.Controls.Add(Me.framecodmensalista)
        Me.framedadosmensalista.Controls.Add(Me.Label59)
        Me.framedadosmensalista.Controls.Add(Me.txtcodservico)
        Me.framedadosmensalista.Controls.Add(Me.txtnomeservico)
        Me.framedadosmensalista.Controls.Add(Me.cmdbuscaservico)
        Me.framedadosmensalista.Controls.Add(Me.Label60)
        Me.framedadosmensalista.Controls.Add(Me.lblvalornormalservico)
        Me.framedadosmensalista.Controls.Add(Me.Label61)
        Me.framedadosmensalista.Controls.Add(Me.txtvalormensal)
        Me.framedadosmensalista.Controls.Add(Me.Label9)
        Me.framedadosmensalista.Controls.Add(Me.comboday)
        Me.framedadosmensalista.Location = New System.Drawing.Point(4, 4)
        Me.framedadosmensalista.Name = "framedadosmensalista"
        Me.framedadosmensalista.Size = New System.Drawing.Size(638, 146)
        Me.framedadosmensalista.TabIndex = 0
        '
        'framecodmensalista
        '
        Me.framecodmensalista.Controls.Add(Me.Label62)
        Me.framecodmensalista.Controls.Add(Me.lblcodmensalista)
        Me.framecodmensalista.Location = New System.Drawing.Point(0, 0)
        Me.framecodmensalista.Name = "framecodmensalista"
        Me.framecodmensalista.Size = New System.Drawing.Size(636, 28)
        Me.framecodmensalista.TabIndex = 0
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(4, 7)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Código do Mensalista:"
        Me.Label62.TabIndex = 0
        '
        'lblcodmensalista
        '
        Me.lblcodmensalista.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodmensalista.Location = New System.Drawing.Point(150, 4)
        Me.lblcodmensalista.Name = "lblcodmensalista"
        Me.lblcodmensalista.Size = New System.Drawing.Size(90, 20)
        Me.lblcodmensalista.TabIndex = 1
        Me.lblcodmensalista.Text = ""
        Me.lblcodmensalista.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(4, 37)
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Serviço:"
        Me.Label59.TabIndex = 1
        '
        'txtcodservico
        '
        Me.txtcodservico.Location = New System.Drawing.Point(150, 34)
        Me.txtcodservico.Name = "txtcodservico"
        Me.txtcodservico.Size = New System.Drawing.Size(60, 20)
        Me.txtcodservico.TabIndex = 2
        '
        'txtnomeservico
        '
        Me.txtnomeservico.Location = New System.Drawing.Point(215, 34)
        Me.txtnomeservico.Name = "txtnomeservico"
        Me.txtnomeservico.Size = New System.Drawing.Size(300, 20)
        Me.txtnomeservico.TabIndex = 3
        '
        'cmdbuscaservico
        '
        Me.cmdbuscaservico.Location = New System.Drawing.Point(520, 33)
        Me.cmdbuscaservico.Name = "cmdbuscaservico"
        Me.cmdbuscaservico.Size = New System.Drawing.Size(60, 23)
        Me.cmdbuscaservico.TabIndex = 4
        Me.cmdbuscaservico.Text = "Buscar"
        Me.cmdbuscaservico.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(4, 63)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Valor Normal do Serviço:"
        Me.Label60.TabIndex = 5
        '
        'lblvalornormalservico
        '
        Me.lblvalornormalservico.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblvalornormalservico.Location = New System.Drawing.Point(150, 60)
        Me.lblvalornormalservico.Name = "lblvalornormalservico"
        Me.lblvalornormalservico.Size = New System.Drawing.Size(100, 20)
        Me.lblvalornormalservico.TabIndex = 6
        Me.lblvalornormalservico.Text = ""
        Me.lblvalornormalservico.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(4, 89)
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "Valor Mensal:"
        Me.Label61.TabIndex = 7
        '
        'txtvalormensal
        '
        Me.txtvalormensal.Location = New System.Drawing.Point(150, 86)
        Me.txtvalormensal.Name = "txtvalormensal"
        Me.txtvalormensal.Size = New System.Drawing.Size(100, 20)
        Me.txtvalormensal.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Dia de Vencimento:"
        Me.Label9.TabIndex = 9
        '
        'comboday
        '
        Me.comboday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboday.FormattingEnabled = True
        Me.comboday.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.comboday.Location = New System.Drawing.Point(150, 112)
        Me.comboday.Name = "comboday"
        Me.comboday.Size = New System.Drawing.Size(60, 21)
        Me.comboday.TabIndex = 10
        '
        'cmdvisualizacadastromensalista
        '
        Me.cmdvisualizacadastromensalista.Location = New System.Drawing.Point(4, 158)
        Me.cmdvisualizacadastromensalista.Name = "cmdvisualizacadastromensalista"
        Me.cmdvisualizacadastromensalista.Size = New System.Drawing.Size(220, 26)
        Me.cmdvisualizacadastromensalista.TabIndex = 1
        Me.cmdvisualizacadastromensalista.Text = "Visualizar Cadastro do Mensalista"
        Me.cmdvisualizacadastromensalista.UseVisualStyleBackColor = True
        '
        'cmdsalvamensalista
        '
        Me.cmdsalvamensalista.Location = New System.Drawing.Point(230, 158)
        Me.cmdsalvamensalista.Name = "cmdsalvamensalista"
        Me.cmdsalvamensalista.Size = New System.Drawing.Size(150, 26)
        Me.cmdsalvamensalista.TabIndex = 2
        Me.cmdsalvamensalista.Text = "Salvar Mensalista"
        Me.cmdsalvamensalista.UseVisualStyleBackColor = True
        '
        'tabenviaemail
        '
        Me.tabenviaemail.Controls.Add(Me.Label2)
        Me.tabenviaemail.Controls.Add(Me.optemailprincipal0)
        Me.tabenviaemail.Controls.Add(Me.optemailprincipal1)
        Me.tabenviaemail.Controls.Add(Me.optemailprincipal2)
        Me.tabenviaemail.Controls.Add(Me.optemailprincipal3)
        Me.tabenviaemail.Controls.Add(Me.optemailprincipal4)
        Me.tabenviaemail.Controls.Add(Me.txtoutroemail)
        Me.tabenviaemail.Controls.Add(Me.cmdanexar)
        Me.tabenviaemail.Controls.Add(Me.cmdenviaemail)
        Me.tabenviaemail.Controls.Add(Me.framemensagem)
        Me.tabenviaemail.Controls.Add(Me.frameanexararquivo)
        Me.tabenviaemail.Location = New System.Drawing.Point(4, 22)
        Me.tabenviaemail.Name = "tabenviaemail"
        Me.tabenviaemail.Padding = New System.Windows.Forms.Padding(3)
        Me.tabenviaemail.Size = New System.Drawing.Size(660, 272)
        Me.tabenviaemail.TabIndex = 6
        Me.tabenviaemail.Text = "Enviar E-mail"
        Me.tabenviaemail.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Enviar para:"
        Me.Label2.TabIndex = 0
        '
        'optemailprincipal0
        '
        Me.optemailprincipal0.Checked = True
        Me.optemailprincipal0.Location = New System.Drawing.Point(8, 26)
        Me.optemailprincipal0.Name = "optemailprincipal0"
        Me.optemailprincipal0.Size = New System.Drawing.Size(190, 20)
        Me.optemailprincipal0.TabIndex = 1
        Me.optemailprincipal0.Text = "E-mail Principal"
        Me.optemailprincipal0.UseVisualStyleBackColor = True
        '
        'optemailprincipal1
        '
        Me.optemailprincipal1.Location = New System.Drawing.Point(8, 50)
        Me.optemailprincipal1.Name = "optemailprincipal1"
        Me.optemailprincipal1.Size = New System.Drawing.Size(190, 20)
        Me.optemailprincipal1.TabIndex = 2
        Me.optemailprincipal1.Text = "E-mail Responsável"
        Me.optemailprincipal1.UseVisualStyleBackColor = True
        '
        'optemailprincipal2
        '
        Me.optemailprincipal2.Location = New System.Drawing.Point(8, 74)
        Me.optemailprincipal2.Name = "optemailprincipal2"
        Me.optemailprincipal2.Size = New System.Drawing.Size(190, 20)
        Me.optemailprincipal2.TabIndex = 3
        Me.optemailprincipal2.Text = "E-mail Financeiro"
        Me.optemailprincipal2.UseVisualStyleBackColor = True
        '
        'optemailprincipal3
        '
        Me.optemailprincipal3.Location = New System.Drawing.Point(8, 98)
        Me.optemailprincipal3.Name = "optemailprincipal3"
        Me.optemailprincipal3.Size = New System.Drawing.Size(190, 20)
        Me.optemailprincipal3.TabIndex = 4
        Me.optemailprincipal3.Text = "Todos os E-mails"
        Me.optemailprincipal3.UseVisualStyleBackColor = True
        '
        'optemailprincipal4
        '
        Me.optemailprincipal4.Location = New System.Drawing.Point(8, 122)
        Me.optemailprincipal4.Name = "optemailprincipal4"
        Me.optemailprincipal4.Size = New System.Drawing.Size(190, 20)
        Me.optemailprincipal4.TabIndex = 5
        Me.optemailprincipal4.Text = "Outro E-mail:"
        Me.optemailprincipal4.UseVisualStyleBackColor = True
        '
        'txtoutroemail
        '
        Me.txtoutroemail.Location = New System.Drawing.Point(8, 146)
        Me.txtoutroemail.Name = "txtoutroemail"
        Me.txtoutroemail.Size = New System.Drawing.Size(190, 20)
        Me.txtoutroemail.TabIndex = 6
        '
        'cmdanexar
        '
        Me.cmdanexar.Location = New System.Drawing.Point(8, 176)
        Me.cmdanexar.Name = "cmdanexar"
        Me.cmdanexar.Size = New System.Drawing.Size(190, 24)
        Me.cmdanexar.TabIndex = 7
        Me.cmdanexar.Text = "Anexar Arquivos"
        Me.cmdanexar.UseVisualStyleBackColor = True
        '
        'cmdenviaemail
        '
        Me.cmdenviaemail.Location = New System.Drawing.Point(8, 206)
        Me.cmdenviaemail.Name = "cmdenviaemail"
        Me.cmdenviaemail.Size = New System.Drawing.Size(190, 30)
        Me.cmdenviaemail.TabIndex = 8
        Me.cmdenviaemail.Text = "Enviar E-mail"
        Me.cmdenviaemail.UseVisualStyleBackColor = True
        '
        'framemensagem
        '
        Me.framemensagem.Controls.Add(Me.Label5)
        Me.framemensagem.Controls.Add(Me.txtassunto)
        Me.framemensagem.Controls.Add(Me.Label46)
        Me.framemensagem.Controls.Add(Me.txtmensagem)
        Me.framemensagem.Controls.Add(Me.chkcorpohtml)
        Me.framemensagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framemensagem.Location = New System.Drawing.Point(206, 4)
        Me.framemensagem.Name = "framemensagem"
        Me.framemensagem.Size = New System.Drawing.Size(448, 176)
        Me.framemensagem.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Assunto:"
        Me.Label5.TabIndex = 0
        '
        'txtassunto
        '
        Me.txtassunto.Location = New System.Drawing.Point(70, 4)
        Me.txtassunto.Name = "txtassunto"
        Me.txtassunto.Size = New System.Drawing.Size(370, 20)
        Me.txtassunto.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(4, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Mensagem:"
        Me.Label46.TabIndex = 2
        '
        'txtmensagem
        '
        Me.txtmensagem.Location = New System.Drawing.Point(70, 30)
        Me.txtmensagem.Name = "txtmensagem"
        Me.txtmensagem.Size = New System.Drawing.Size(370, 116)
        Me.txtmensagem.TabIndex = 3
        Me.txtmensagem.Text = ""
        '
        'chkcorpohtml
        '
        Me.chkcorpohtml.Location = New System.Drawing.Point(70, 150)
        Me.chkcorpohtml.Name = "chkcorpohtml"
        Me.chkcorpohtml.Size = New System.Drawing.Size(250, 20)
        Me.chkcorpohtml.TabIndex = 4
        Me.chkcorpohtml.Text = "Corpo da Mensagem em HTML"
        Me.chkcorpohtml.UseVisualStyleBackColor = True
        '
        'frameanexararquivo
        '
        Me.frameanexararquivo.Controls.Add(Me.listaanexos)
        Me.frameanexararquivo.Controls.Add(Me.cmdadicionar)
        Me.frameanexararquivo.Controls.Add(Me.cmdremover)
        Me.frameanexararquivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frameanexararquivo.Location = New System.Drawing.Point(206, 184)
        Me.frameanexararquivo.Name = "frameanexararquivo"
        Me.frameanexararquivo.Size = New System.Drawing.Size(448, 80)
        Me.frameanexararquivo.TabIndex = 10
        '
        'listaanexos
        '
        Me.listaanexos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listaanexos.FullRowSelect = True
        Me.listaanexos.HideSelection = False
        Me.listaanexos.Location = New System.Drawing.Point(4, 4)
        Me.listaanexos.Name = "listaanexos"
        Me.listaanexos.Size = New System.Drawing.Size(346, 70)
        Me.listaanexos.TabIndex = 0
        Me.listaanexos.UseCompatibleStateImageBehavior = False
        Me.listaanexos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Arquivos Anexados"
        Me.ColumnHeader1.Width = 380
        '
        'cmdadicionar
        '
        Me.cmdadicionar.Location = New System.Drawing.Point(356, 4)
        Me.cmdadicionar.Name = "cmdadicionar"
        Me.cmdadicionar.Size = New System.Drawing.Size(86, 24)
        Me.cmdadicionar.TabIndex = 1
        Me.cmdadicionar.Text = "Adicionar"
        Me.cmdadicionar.UseVisualStyleBackColor = True
        '
        'cmdremover
        '
        Me.cmdremover.Location = New System.Drawing.Point(356, 32)
        Me.cmdremover.Name = "cmdremover"
        Me.cmdremover.Size = New System.Drawing.Size(86, 24)
        Me.cmdremover.TabIndex = 2
        Me.cmdremover.Text = "Remover"
        Me.cmdremover.UseVisualStyleBackColor = True
        '
        'tabfrete
        '
        Me.tabfrete.Controls.Add(Me.Label47)
        Me.tabfrete.Controls.Add(Me.txtceporigem)
        Me.tabfrete.Controls.Add(Me.Label48)
        Me.tabfrete.Controls.Add(Me.txtcepdestino)
        Me.tabfrete.Controls.Add(Me.Label49)
        Me.tabfrete.Controls.Add(Me.comboservicos)
        Me.tabfrete.Controls.Add(Me.Label50)
        Me.tabfrete.Controls.Add(Me.txtpeso)
        Me.tabfrete.Controls.Add(Me.Label51)
        Me.tabfrete.Controls.Add(Me.txtcomprimento)
        Me.tabfrete.Controls.Add(Me.Label52)
        Me.tabfrete.Controls.Add(Me.txtlargura)
        Me.tabfrete.Controls.Add(Me.Label53)
        Me.tabfrete.Controls.Add(Me.txtaltura)
        Me.tabfrete.Controls.Add(Me.Label56)
        Me.tabfrete.Controls.Add(Me.chkmaopropria)
        Me.tabfrete.Controls.Add(Me.chkar)
        Me.tabfrete.Controls.Add(Me.chkcartaregistrada)
        Me.tabfrete.Controls.Add(Me.cmdcalculafrete)
        Me.tabfrete.Controls.Add(Me.Label54)
        Me.tabfrete.Controls.Add(Me.Label55)
        Me.tabfrete.Location = New System.Drawing.Point(4, 22)
        Me.tabfrete.Name = "tabfrete"
        Me.tabfrete.Padding = New System.Windows.Forms.Padding(3)
        Me.tabfrete.Size = New System.Drawing.Size(660, 272)
        Me.tabfrete.TabIndex = 7
        Me.tabfrete.Text = "Frete"
        Me.tabfrete.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(8, 15)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "CEP de Origem:"
        Me.Label47.TabIndex = 0
        '
        'txtceporigem
        '
        Me.txtceporigem.Location = New System.Drawing.Point(130, 12)
        Me.txtceporigem.Mask = "00,000-000"
        Me.txtceporigem.Name = "txtceporigem"
        Me.txtceporigem.Size = New System.Drawing.Size(100, 20)
        Me.txtceporigem.TabIndex = 1
        Me.txtceporigem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(250, 15)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "CEP de Destino:"
        Me.Label48.TabIndex = 2
        '
        'txtcepdestino
        '
        Me.txtcepdestino.Location = New System.Drawing.Point(350, 12)
        Me.txtcepdestino.Mask = "00,000-000"
        Me.txtcepdestino.Name = "txtcepdestino"
        Me.txtcepdestino.Size = New System.Drawing.Size(100, 20)
        Me.txtcepdestino.TabIndex = 3
        Me.txtcepdestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(8, 41)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Serviço:"
        Me.Label49.TabIndex = 4
        '
        'comboservicos
        '
        Me.comboservicos.FormattingEnabled = True
        Me.comboservicos.Items.AddRange(New Object() {"SEDEX", "PAC", "SEDEX 10"})
        Me.comboservicos.Location = New System.Drawing.Point(130, 38)
        Me.comboservicos.Name = "comboservicos"
        Me.comboservicos.Size = New System.Drawing.Size(320, 21)
        Me.comboservicos.TabIndex = 5
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(8, 67)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Peso (kg):"
        Me.Label50.TabIndex = 6
        '
        'txtpeso
        '
        Me.txtpeso.Location = New System.Drawing.Point(130, 64)
        Me.txtpeso.Name = "txtpeso"
        Me.txtpeso.Size = New System.Drawing.Size(100, 20)
        Me.txtpeso.TabIndex = 7
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(250, 67)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Comprimento (cm):"
        Me.Label51.TabIndex = 8
        '
        'txtcomprimento
        '
        Me.txtcomprimento.Location = New System.Drawing.Point(350, 64)
        Me.txtcomprimento.Name = "txtcomprimento"
        Me.txtcomprimento.Size = New System.Drawing.Size(100, 20)
        Me.txtcomprimento.TabIndex = 9
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(8, 93)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Largura (cm):"
        Me.Label52.TabIndex = 10
        '
        'txtlargura
        '
        Me.txtlargura.Location = New System.Drawing.Point(130, 90)
        Me.txtlargura.Name = "txtlargura"
        Me.txtlargura.Size = New System.Drawing.Size(100, 20)
        Me.txtlargura.TabIndex = 11
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(250, 93)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "Altura (cm):"
        Me.Label53.TabIndex = 12
        '
        'txtaltura
        '
        Me.txtaltura.Location = New System.Drawing.Point(350, 90)
        Me.txtaltura.Name = "txtaltura"
        Me.txtaltura.Size = New System.Drawing.Size(100, 20)
        Me.txtaltura.TabIndex = 13
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(8, 120)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "Serviços Adicionais:"
        Me.Label56.TabIndex = 14
        '
        'chkmaopropria
        '
        Me.chkmaopropria.Location = New System.Drawing.Point(130, 118)
        Me.chkmaopropria.Name = "chkmaopropria"
        Me.chkmaopropria.Size = New System.Drawing.Size(100, 20)
        Me.chkmaopropria.TabIndex = 15
        Me.chkmaopropria.Text = "Mão Própria"
        Me.chkmaopropria.UseVisualStyleBackColor = True
        '
        'chkar
        '
        Me.chkar.Location = New System.Drawing.Point(235, 118)
        Me.chkar.Name = "chkar"
        Me.chkar.Size = New System.Drawing.Size(150, 20)
        Me.chkar.TabIndex = 16
        Me.chkar.Text = "Aviso de Recebimento"
        Me.chkar.UseVisualStyleBackColor = True
        '
        'chkcartaregistrada
        '
        Me.chkcartaregistrada.Location = New System.Drawing.Point(390, 118)
        Me.chkcartaregistrada.Name = "chkcartaregistrada"
        Me.chkcartaregistrada.Size = New System.Drawing.Size(130, 20)
        Me.chkcartaregistrada.TabIndex = 17
        Me.chkcartaregistrada.Text = "Carta Registrada"
        Me.chkcartaregistrada.UseVisualStyleBackColor = True
        '
        'cmdcalculafrete
        '
        Me.cmdcalculafrete.Location = New System.Drawing.Point(130, 146)
        Me.cmdcalculafrete.Name = "cmdcalculafrete"
        Me.cmdcalculafrete.Size = New System.Drawing.Size(150, 26)
        Me.cmdcalculafrete.TabIndex = 18
        Me.cmdcalculafrete.Text = "Calcular Frete"
        Me.cmdcalculafrete.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(8, 185)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Valor do Frete:"
        Me.Label54.TabIndex = 19
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(8, 207)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "Prazo de Entrega:"
        Me.Label55.TabIndex = 20
        '
        'tabferramentas
        '
        Me.tabferramentas.Controls.Add(Me.Cmdlistadependentes)
        Me.tabferramentas.Controls.Add(Me.cmdverificaveiculosdocliente)
        Me.tabferramentas.Controls.Add(Me.cmdcomprasrealizadas)
        Me.tabferramentas.Controls.Add(Me.cmdreenviaultimanota)
        Me.tabferramentas.Controls.Add(Me.cmdgerarboleto)
        Me.tabferramentas.Controls.Add(Me.cmdemiteetiqueta)
        Me.tabferramentas.Location = New System.Drawing.Point(4, 22)
        Me.tabferramentas.Name = "tabferramentas"
        Me.tabferramentas.Padding = New System.Windows.Forms.Padding(3)
        Me.tabferramentas.Size = New System.Drawing.Size(660, 272)
        Me.tabferramentas.TabIndex = 8
        Me.tabferramentas.Text = "Ferramentas"
        Me.tabferramentas.UseVisualStyleBackColor = True
        '
        'Cmdlistadependentes
        '
        Me.Cmdlistadependentes.Location = New System.Drawing.Point(10, 12)
        Me.Cmdlistadependentes.Name = "Cmdlistadependentes"
        Me.Cmdlistadependentes.Size = New System.Drawing.Size(220, 30)
        Me.Cmdlistadependentes.TabIndex = 0
        Me.Cmdlistadependentes.Text = "Listar Dependentes"
        Me.Cmdlistadependentes.UseVisualStyleBackColor = True
        '
        'cmdverificaveiculosdocliente
        '
        Me.cmdverificaveiculosdocliente.Location = New System.Drawing.Point(240, 12)
        Me.cmdverificaveiculosdocliente.Name = "cmdverificaveiculosdocliente"
        Me.cmdverificaveiculosdocliente.Size = New System.Drawing.Size(220, 30)
        Me.cmdverificaveiculosdocliente.TabIndex = 1
        Me.cmdverificaveiculosdocliente.Text = "Veículos do Cliente"
        Me.cmdverificaveiculosdocliente.UseVisualStyleBackColor = True
        '
        'cmdcomprasrealizadas
        '
        Me.cmdcomprasrealizadas.Location = New System.Drawing.Point(10, 48)
        Me.cmdcomprasrealizadas.Name = "cmdcomprasrealizadas"
        Me.cmdcomprasrealizadas.Size = New System.Drawing.Size(220, 30)
        Me.cmdcomprasrealizadas.TabIndex = 2
        Me.cmdcomprasrealizadas.Text = "Compras Realizadas"
        Me.cmdcomprasrealizadas.UseVisualStyleBackColor = True
        '
        'cmdreenviaultimanota
        '
        Me.cmdreenviaultimanota.Location = New System.Drawing.Point(240, 48)
        Me.cmdreenviaultimanota.Name = "cmdreenviaultimanota"
        Me.cmdreenviaultimanota.Size = New System.Drawing.Size(220, 30)
        Me.cmdreenviaultimanota.TabIndex = 3
        Me.cmdreenviaultimanota.Text = "Reenviar Última Nota"
        Me.cmdreenviaultimanota.UseVisualStyleBackColor = True
        '
        'cmdgerarboleto
        '
        Me.cmdgerarboleto.Location = New System.Drawing.Point(10, 84)
        Me.cmdgerarboleto.Name = "cmdgerarboleto"
        Me.cmdgerarboleto.Size = New System.Drawing.Size(220, 30)
        Me.cmdgerarboleto.TabIndex = 4
        Me.cmdgerarboleto.Text = "Gerar Boleto"
        Me.cmdgerarboleto.UseVisualStyleBackColor = True
        '
        'cmdemiteetiqueta
        '
        Me.cmdemiteetiqueta.Location = New System.Drawing.Point(240, 84)
        Me.cmdemiteetiqueta.Name = "cmdemiteetiqueta"
        Me.cmdemiteetiqueta.Size = New System.Drawing.Size(220, 30)
        Me.cmdemiteetiqueta.TabIndex = 5
        Me.cmdemiteetiqueta.Text = "Emitir Etiqueta"
        Me.cmdemiteetiqueta.UseVisualStyleBackColor = True
        '
        'tabobs
        '
        Me.tabobs.Controls.Add(Me.Label28)
        Me.tabobs.Controls.Add(Me.txtsite)
        Me.tabobs.Controls.Add(Me.cmdabresite)
        Me.tabobs.Controls.Add(Me.cmdchamaskype)
        Me.tabobs.Controls.Add(Me.Label29)
        Me.tabobs.Controls.Add(Me.combogrupo)
        Me.tabobs.Controls.Add(Me.chkemiterps)
        Me.tabobs.Controls.Add(Me.Label58)
        Me.tabobs.Controls.Add(Me.txtobs)
        Me.tabobs.Location = New System.Drawing.Point(4, 22)
        Me.tabobs.Name = "tabobs"
        Me.tabobs.Padding = New System.Windows.Forms.Padding(3)
        Me.tabobs.Size = New System.Drawing.Size(660, 272)
        Me.tabobs.TabIndex = 9
        Me.tabobs.Text = "Observações"
        Me.tabobs.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Site:"
        Me.Label28.TabIndex = 0
        '
        'txtsite
        '
        Me.txtsite.Location = New System.Drawing.Point(90, 12)
        Me.txtsite.Name = "txtsite"
        Me.txtsite.Size = New System.Drawing.Size(330, 20)
        Me.txtsite.TabIndex = 1
        '
        'cmdabresite
        '
        Me.cmdabresite.Location = New System.Drawing.Point(425, 11)
        Me.cmdabresite.Name = "cmdabresite"
        Me.cmdabresite.Size = New System.Drawing.Size(90, 22)
        Me.cmdabresite.TabIndex = 2
        Me.cmdabresite.Text = "Abrir Site"
        Me.cmdabresite.UseVisualStyleBackColor = True
        '
        'cmdchamaskype
        '
        Me.cmdchamaskype.Location = New System.Drawing.Point(520, 11)
        Me.cmdchamaskype.Name = "cmdchamaskype"
        Me.cmdchamaskype.Size = New System.Drawing.Size(90, 22)
        Me.cmdchamaskype.TabIndex = 3
        Me.cmdchamaskype.Text = "Skype"
        Me.cmdchamaskype.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 41)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Grupo:"
        Me.Label29.TabIndex = 4
        '
        'combogrupo
        '
        Me.combogrupo.FormattingEnabled = True
        Me.combogrupo.Location = New System.Drawing.Point(90, 38)
        Me.combogrupo.Name = "combogrupo"
        Me.combogrupo.Size = New System.Drawing.Size(220, 21)
        Me.combogrupo.TabIndex = 5
        '
        'chkemiterps
        '
        Me.chkemiterps.Location = New System.Drawing.Point(330, 39)
        Me.chkemiterps.Name = "chkemiterps"
        Me.chkemiterps.Size = New System.Drawing.Size(160, 20)
        Me.chkemiterps.TabIndex = 6
        Me.chkemiterps.Text = "Emitir RPS (NFS-e)"
        Me.chkemiterps.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(8, 66)
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "Observações:"
        Me.Label58.TabIndex = 7
        '
        'txtobs
        '
        Me.txtobs.Location = New System.Drawing.Point(90, 64)
        Me.txtobs.Multiline = True
        Me.txtobs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs.Name = "txtobs"
        Me.txtobs.Size = New System.Drawing.Size(560, 196)
        Me.txtobs.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.picfoto)
        Me.Panel2.Controls.Add(Me.Piccarregafoto)
        Me.Panel2.Controls.Add(Me.Piccapturafoto)
        Me.Panel2.Controls.Add(Me.Picexcluifoto)
        Me.Panel2.Controls.Add(Me.optativo0)
        Me.Panel2.Controls.Add(Me.optativo1)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(678, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(178, 240)
        Me.Panel2.TabIndex = 33
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Location = New System.Drawing.Point(29, 4)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(120, 130)
        Me.picfoto.TabIndex = 0
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabStop = False
        '
        'Piccarregafoto
        '
        Me.Piccarregafoto.Location = New System.Drawing.Point(4, 138)
        Me.Piccarregafoto.Name = "Piccarregafoto"
        Me.Piccarregafoto.Size = New System.Drawing.Size(168, 22)
        Me.Piccarregafoto.TabIndex = 1
        Me.Piccarregafoto.Text = "Carregar Foto"
        Me.Piccarregafoto.UseVisualStyleBackColor = True
        '
        'Piccapturafoto
        '
        Me.Piccapturafoto.Location = New System.Drawing.Point(4, 161)
        Me.Piccapturafoto.Name = "Piccapturafoto"
        Me.Piccapturafoto.Size = New System.Drawing.Size(168, 22)
        Me.Piccapturafoto.TabIndex = 2
        Me.Piccapturafoto.Text = "Capturar Foto"
        Me.Piccapturafoto.UseVisualStyleBackColor = True
        '
        'Picexcluifoto
        '
        Me.Picexcluifoto.Location = New System.Drawing.Point(4, 184)
        Me.Picexcluifoto.Name = "Picexcluifoto"
        Me.Picexcluifoto.Size = New System.Drawing.Size(168, 22)
        Me.Picexcluifoto.TabIndex = 3
        Me.Picexcluifoto.Text = "Excluir Foto"
        Me.Picexcluifoto.UseVisualStyleBackColor = True
        '
        'optativo0
        '
        Me.optativo0.Checked = True
        Me.optativo0.Location = New System.Drawing.Point(8, 212)
        Me.optativo0.Name = "optativo0"
        Me.optativo0.Size = New System.Drawing.Size(75, 20)
        Me.optativo0.TabIndex = 4
        Me.optativo0.Text = "&Ativo"
        Me.optativo0.UseVisualStyleBackColor = True
        '
        'optativo1
        '
        Me.optativo1.Location = New System.Drawing.Point(88, 212)
        Me.optativo1.Name = "optativo1"
        Me.optativo1.Size = New System.Drawing.Size(80, 20)
        Me.optativo1.TabIndex = 5
        Me.optativo1.Text = "&Inativo"
        Me.optativo1.UseVisualStyleBackColor = True
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.frameproximidade)
        Me.framecomandos.Controls.Add(Me.Frameimpressao)
        Me.framecomandos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framecomandos.Location = New System.Drawing.Point(678, 278)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(178, 238)
        Me.framecomandos.TabIndex = 34
        '
        'frameproximidade
        '
        Me.frameproximidade.Controls.Add(Me.Label11)
        Me.frameproximidade.Controls.Add(Me.cmdcartaoproximidade)
        Me.frameproximidade.Location = New System.Drawing.Point(2, 2)
        Me.frameproximidade.Name = "frameproximidade"
        Me.frameproximidade.Size = New System.Drawing.Size(172, 48)
        Me.frameproximidade.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Cartão de Proximidade:"
        Me.Label11.TabIndex = 0
        '
        'cmdcartaoproximidade
        '
        Me.cmdcartaoproximidade.Location = New System.Drawing.Point(3, 21)
        Me.cmdcartaoproximidade.Name = "cmdcartaoproximidade"
        Me.cmdcartaoproximidade.Size = New System.Drawing.Size(164, 23)
        Me.cmdcartaoproximidade.TabIndex = 1
        Me.cmdcartaoproximidade.Text = "Cadastrar Cartão"
        Me.cmdcartaoproximidade.UseVisualStyleBackColor = True
        '
        'Frameimpressao
        '
        Me.Frameimpressao.Controls.Add(Me.Label3)
        Me.Frameimpressao.Controls.Add(Me.piccapturada)
        Me.Frameimpressao.Controls.Add(Me.picnaocapturada)
        Me.Frameimpressao.Controls.Add(Me.picexcluiimpressao)
        Me.Frameimpressao.Controls.Add(Me.txtimpressaodigital)
        Me.Frameimpressao.Controls.Add(Me.cmdimpressaodigital)
        Me.Frameimpressao.Controls.Add(Me.listSearchDB)
        Me.Frameimpressao.Location = New System.Drawing.Point(2, 52)
        Me.Frameimpressao.Name = "Frameimpressao"
        Me.Frameimpressao.Size = New System.Drawing.Size(172, 182)
        Me.Frameimpressao.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Impressão Digital:"
        Me.Label3.TabIndex = 0
        '
        'piccapturada
        '
        Me.piccapturada.Location = New System.Drawing.Point(116, 2)
        Me.piccapturada.Name = "piccapturada"
        Me.piccapturada.Size = New System.Drawing.Size(16, 16)
        Me.piccapturada.TabIndex = 1
        Me.piccapturada.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.piccapturada.TabStop = False
        '
        'picnaocapturada
        '
        Me.picnaocapturada.Location = New System.Drawing.Point(134, 2)
        Me.picnaocapturada.Name = "picnaocapturada"
        Me.picnaocapturada.Size = New System.Drawing.Size(16, 16)
        Me.picnaocapturada.TabIndex = 2
        Me.picnaocapturada.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picnaocapturada.TabStop = False
        '
        'picexcluiimpressao
        '
        Me.picexcluiimpressao.Location = New System.Drawing.Point(152, 2)
        Me.picexcluiimpressao.Name = "picexcluiimpressao"
        Me.picexcluiimpressao.Size = New System.Drawing.Size(16, 16)
        Me.picexcluiimpressao.TabIndex = 3
        Me.picexcluiimpressao.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picexcluiimpressao.TabStop = False
        '
        'txtimpressaodigital
        '
        Me.txtimpressaodigital.Location = New System.Drawing.Point(3, 22)
        Me.txtimpressaodigital.Name = "txtimpressaodigital"
        Me.txtimpressaodigital.Size = New System.Drawing.Size(164, 20)
        Me.txtimpressaodigital.TabIndex = 4
        '
        'cmdimpressaodigital
        '
        Me.cmdimpressaodigital.Location = New System.Drawing.Point(3, 46)
        Me.cmdimpressaodigital.Name = "cmdimpressaodigital"
        Me.cmdimpressaodigital.Size = New System.Drawing.Size(164, 23)
        Me.cmdimpressaodigital.TabIndex = 5
        Me.cmdimpressaodigital.Text = "Capturar Impressão Digital"
        Me.cmdimpressaodigital.UseVisualStyleBackColor = True
        '
        'listSearchDB
        '
        Me.listSearchDB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnUserID, Me.columnFpID, Me.columnSampleNo})
        Me.listSearchDB.FullRowSelect = True
        Me.listSearchDB.HideSelection = False
        Me.listSearchDB.Location = New System.Drawing.Point(3, 73)
        Me.listSearchDB.Name = "listSearchDB"
        Me.listSearchDB.Size = New System.Drawing.Size(164, 104)
        Me.listSearchDB.TabIndex = 6
        Me.listSearchDB.UseCompatibleStateImageBehavior = False
        Me.listSearchDB.View = System.Windows.Forms.View.Details
        '
        'columnUserID
        '
        Me.columnUserID.Text = "Código"
        Me.columnUserID.Width = 55
        '
        'columnFpID
        '
        Me.columnFpID.Text = "Dedo"
        Me.columnFpID.Width = 45
        '
        'columnSampleNo
        '
        Me.columnSampleNo.Text = "Amostra"
        Me.columnSampleNo.Width = 55
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FrmCadClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 520)
        Me.Controls.Add(Me.frameprincipal)
        Me.Name = "FrmCadClientes"
        Me.Text = "Cadastro de Clientes"
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.frameendereco.ResumeLayout(False)
        Me.frameendereco.PerformLayout()
        Me.tabprincipal.ResumeLayout(False)
        Me.paginaendereco01.ResumeLayout(False)
        Me.paginaendereco01.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tabcontato.ResumeLayout(False)
        Me.tabcontato.PerformLayout()
        Me.tabreferencias.ResumeLayout(False)
        Me.tabreferencias.PerformLayout()
        Me.tabfinanceiro.ResumeLayout(False)
        Me.tabfinanceiro.PerformLayout()
        Me.tabmensalista.ResumeLayout(False)
        Me.tabmensalista.PerformLayout()
        Me.frameopcoesmensalista.ResumeLayout(False)
        Me.frameopcoesmensalista.PerformLayout()
        Me.framemensalista.ResumeLayout(False)
        Me.framemensalista.PerformLayout()
        Me.framedadosmensalista.ResumeLayout(False)
        Me.framedadosmensalista.PerformLayout()
        Me.framecodmensalista.ResumeLayout(False)
        Me.framecodmensalista.PerformLayout()
        Me.tabenviaemail.ResumeLayout(False)
        Me.tabenviaemail.PerformLayout()
        Me.framemensagem.ResumeLayout(False)
        Me.framemensagem.PerformLayout()
        Me.frameanexararquivo.ResumeLayout(False)
        Me.frameanexararquivo.PerformLayout()
        Me.tabfrete.ResumeLayout(False)
        Me.tabfrete.PerformLayout()
        Me.tabferramentas.ResumeLayout(False)
        Me.tabferramentas.PerformLayout()
        Me.tabobs.ResumeLayout(False)
        Me.tabobs.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framecomandos.ResumeLayout(False)
        Me.framecomandos.PerformLayout()
        Me.frameproximidade.ResumeLayout(False)
        Me.frameproximidade.PerformLayout()
        Me.Frameimpressao.ResumeLayout(False)
        Me.Frameimpressao.PerformLayout()
        CType(Me.piccapturada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picnaocapturada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picexcluiimpressao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frameprincipal As Panel
    Friend WithEvents Lbltempocontador As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents ComboSituacaoICMS As ComboBox
    Friend WithEvents cmdieisento As Button
    Friend WithEvents framecomandos As Panel
    Friend WithEvents frameproximidade As Panel
    Friend WithEvents cmdcartaoproximidade As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Frameimpressao As Panel
    Friend WithEvents picexcluiimpressao As PictureBox
    Friend WithEvents picnaocapturada As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdimpressaodigital As Button
    Friend WithEvents piccapturada As PictureBox
    Friend WithEvents listSearchDB As ListView
    Friend WithEvents columnUserID As ColumnHeader
    Friend WithEvents columnFpID As ColumnHeader
    Friend WithEvents columnSampleNo As ColumnHeader
    Friend WithEvents optativo1 As RadioButton
    Friend WithEvents optativo0 As RadioButton
    Friend WithEvents lblstatus As Label
    Friend WithEvents txtie As TextBox
    Friend WithEvents txtbarras As TextBox
    Friend WithEvents lblcodigobarras As Label
    Friend WithEvents txtresponsavel As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents lblie As Label
    Friend WithEvents txtcnpj As MaskedTextBox
    Friend WithEvents lbldatacadastro As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtfantasia As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtrazaosocial As TextBox
    Friend WithEvents opttipopessoa1 As RadioButton
    Friend WithEvents lblrazaosocial As Label
    Friend WithEvents lblcodigo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdalternacnpj As Button
    Friend WithEvents frameendereco As Panel
    Friend WithEvents tabprincipal As TabControl
    Friend WithEvents paginaendereco01 As TabPage
    Friend WithEvents txtcodmunicipio As TextBox
    Friend WithEvents txtmunicipio As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtbairro As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtcomplemento As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtcep As MaskedTextBox
    Friend WithEvents txtnumero As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtlogradouro As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents comboestado As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents tabreferencias As TabPage
    Friend WithEvents Label42 As Label
    Friend WithEvents txtagencia As TextBox
    Friend WithEvents txtcodpais As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtpais As TextBox
    Friend WithEvents optsexo1 As RadioButton
    Friend WithEvents optsexo As RadioButton
    Friend WithEvents txtfundacao As MaskedTextBox
    Friend WithEvents cmdbuscamensalista As Button
    Friend WithEvents cmdbuscarevenda As Button
End Class
