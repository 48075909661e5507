<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmprint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmprint))
        Me.framerecibocarbonclub = New System.Windows.Forms.Panel()
        Me.framevencimento = New System.Windows.Forms.Panel()
        Me.lbldiavencimento = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbldata0 = New System.Windows.Forms.Label()
        Me.lblusuario0 = New System.Windows.Forms.Label()
        Me.lblvalorextenso0 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblcodigogerado0 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblcodcliente0 = New System.Windows.Forms.Label()
        Me.lblmatriculadesc0 = New System.Windows.Forms.Label()
        Me.lblvalor0 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblnomecliente0 = New System.Windows.Forms.Label()
        Me.Lblrecebemosde0 = New System.Windows.Forms.Label()
        Me.lblemail0 = New System.Windows.Forms.LinkLabel()
        Me.lbltel0 = New System.Windows.Forms.Label()
        Me.lbltelescrito0 = New System.Windows.Forms.Label()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.lblrazaosocial0 = New System.Windows.Forms.Label()
        Me.lblfantasia0 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbldescricao0 = New System.Windows.Forms.Label()
        Me.framecomando = New System.Windows.Forms.Panel()
        Me.cmdcancela = New System.Windows.Forms.Button()
        Me.cmdimprimir = New System.Windows.Forms.Button()
        Me.framesegundavia = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbldata1 = New System.Windows.Forms.Label()
        Me.lblusuario1 = New System.Windows.Forms.Label()
        Me.lblvalorextenso1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblcodigogerado1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblcodcliente1 = New System.Windows.Forms.Label()
        Me.lblmatriculadesc1 = New System.Windows.Forms.Label()
        Me.lblvalor1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblnomecliente1 = New System.Windows.Forms.Label()
        Me.Lblrecebemosde1 = New System.Windows.Forms.Label()
        Me.lblemail1 = New System.Windows.Forms.LinkLabel()
        Me.lbltel1 = New System.Windows.Forms.Label()
        Me.lbltelescrito1 = New System.Windows.Forms.Label()
        Me.lblrazaosocial1 = New System.Windows.Forms.Label()
        Me.lblfantasia1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lbldescricao1 = New System.Windows.Forms.Label()
        Me.framejustificativaponto = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblcnpjempresa = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbljustificativa = New System.Windows.Forms.Label()
        Me.lbldataemissaoextenso = New System.Windows.Forms.Label()
        Me.lblfuncionario = New System.Windows.Forms.Label()
        Me.lbldatajustificativa = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblcidadecliente = New System.Windows.Forms.Label()
        Me.lblhorario = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblnomefuncionario = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbltel2 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.picfoto2 = New System.Windows.Forms.PictureBox()
        Me.lblrazaosocial2 = New System.Windows.Forms.Label()
        Me.lblfantasia2 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.framelicencacarbonsystem = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcontrato = New System.Windows.Forms.RichTextBox()
        Me.framecartaoidentificacao = New System.Windows.Forms.Panel()
        Me.Lbllink = New System.Windows.Forms.Label()
        Me.LblSetor = New System.Windows.Forms.Label()
        Me.lblCodBarra = New System.Windows.Forms.Label()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.PICLOGO = New System.Windows.Forms.PictureBox()
        Me.lblnomecartao = New System.Windows.Forms.Label()
        Me.lbltelefonecartao = New System.Windows.Forms.Label()
        Me.lblrazaocartao = New System.Windows.Forms.Label()
        Me.lblfantasiacartao = New System.Windows.Forms.Label()
        Me.picfotocartao = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.framerecibocarbonclub.SuspendLayout()
        Me.framevencimento.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framecomando.SuspendLayout()
        Me.framesegundavia.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framejustificativaponto.SuspendLayout()
        CType(Me.picfoto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framelicencacarbonsystem.SuspendLayout()
        Me.framecartaoidentificacao.SuspendLayout()
        CType(Me.PICLOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfotocartao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'framerecibocarbonclub
        '
        Me.framerecibocarbonclub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framerecibocarbonclub.Controls.Add(Me.framevencimento)
        Me.framerecibocarbonclub.Controls.Add(Me.lbldata0)
        Me.framerecibocarbonclub.Controls.Add(Me.lblusuario0)
        Me.framerecibocarbonclub.Controls.Add(Me.lblvalorextenso0)
        Me.framerecibocarbonclub.Controls.Add(Me.Label12)
        Me.framerecibocarbonclub.Controls.Add(Me.lblcodigogerado0)
        Me.framerecibocarbonclub.Controls.Add(Me.Label11)
        Me.framerecibocarbonclub.Controls.Add(Me.lblcodcliente0)
        Me.framerecibocarbonclub.Controls.Add(Me.lblmatriculadesc0)
        Me.framerecibocarbonclub.Controls.Add(Me.lblvalor0)
        Me.framerecibocarbonclub.Controls.Add(Me.Label5)
        Me.framerecibocarbonclub.Controls.Add(Me.lblnomecliente0)
        Me.framerecibocarbonclub.Controls.Add(Me.Lblrecebemosde0)
        Me.framerecibocarbonclub.Controls.Add(Me.lblemail0)
        Me.framerecibocarbonclub.Controls.Add(Me.lbltel0)
        Me.framerecibocarbonclub.Controls.Add(Me.lbltelescrito0)
        Me.framerecibocarbonclub.Controls.Add(Me.picfoto)
        Me.framerecibocarbonclub.Controls.Add(Me.lblrazaosocial0)
        Me.framerecibocarbonclub.Controls.Add(Me.lblfantasia0)
        Me.framerecibocarbonclub.Controls.Add(Me.Label8)
        Me.framerecibocarbonclub.Controls.Add(Me.Label7)
        Me.framerecibocarbonclub.Controls.Add(Me.PictureBox2)
        Me.framerecibocarbonclub.Controls.Add(Me.Label13)
        Me.framerecibocarbonclub.Controls.Add(Me.lbldescricao0)
        Me.framerecibocarbonclub.Location = New System.Drawing.Point(12, 9)
        Me.framerecibocarbonclub.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.framerecibocarbonclub.Name = "framerecibocarbonclub"
        Me.framerecibocarbonclub.Size = New System.Drawing.Size(362, 304)
        Me.framerecibocarbonclub.TabIndex = 0
        '
        'framevencimento
        '
        Me.framevencimento.Controls.Add(Me.lbldiavencimento)
        Me.framevencimento.Controls.Add(Me.Label2)
        Me.framevencimento.Location = New System.Drawing.Point(174, 124)
        Me.framevencimento.Name = "framevencimento"
        Me.framevencimento.Size = New System.Drawing.Size(183, 19)
        Me.framevencimento.TabIndex = 24
        Me.framevencimento.Visible = False
        '
        'lbldiavencimento
        '
        Me.lbldiavencimento.AutoSize = True
        Me.lbldiavencimento.BackColor = System.Drawing.Color.Transparent
        Me.lbldiavencimento.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiavencimento.ForeColor = System.Drawing.Color.Navy
        Me.lbldiavencimento.Location = New System.Drawing.Point(137, 0)
        Me.lbldiavencimento.Name = "lbldiavencimento"
        Me.lbldiavencimento.Size = New System.Drawing.Size(29, 20)
        Me.lbldiavencimento.TabIndex = 17
        Me.lbldiavencimento.Text = "00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(-2, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Dia do Vencimento: "
        '
        'lbldata0
        '
        Me.lbldata0.AutoSize = True
        Me.lbldata0.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldata0.ForeColor = System.Drawing.Color.Green
        Me.lbldata0.Location = New System.Drawing.Point(186, 235)
        Me.lbldata0.Name = "lbldata0"
        Me.lbldata0.Size = New System.Drawing.Size(81, 19)
        Me.lbldata0.TabIndex = 23
        Me.lbldata0.Text = "00/00/0000"
        '
        'lblusuario0
        '
        Me.lblusuario0.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblusuario0.ForeColor = System.Drawing.Color.Navy
        Me.lblusuario0.Location = New System.Drawing.Point(4, 254)
        Me.lblusuario0.Name = "lblusuario0"
        Me.lblusuario0.Size = New System.Drawing.Size(268, 20)
        Me.lblusuario0.TabIndex = 22
        Me.lblusuario0.Text = "lblfuncionario lblfuncionario lblfuncionario"
        Me.lblusuario0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblvalorextenso0
        '
        Me.lblvalorextenso0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalorextenso0.ForeColor = System.Drawing.Color.Green
        Me.lblvalorextenso0.Location = New System.Drawing.Point(4, 146)
        Me.lblvalorextenso0.Name = "lblvalorextenso0"
        Me.lblvalorextenso0.Size = New System.Drawing.Size(353, 24)
        Me.lblvalorextenso0.TabIndex = 21
        Me.lblvalorextenso0.Text = "(lblvalorporextenso)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 169)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 17)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Referente à:"
        '
        'lblcodigogerado0
        '
        Me.lblcodigogerado0.AutoSize = True
        Me.lblcodigogerado0.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigogerado0.Location = New System.Drawing.Point(3, 279)
        Me.lblcodigogerado0.Name = "lblcodigogerado0"
        Me.lblcodigogerado0.Size = New System.Drawing.Size(79, 16)
        Me.lblcodigogerado0.TabIndex = 17
        Me.lblcodigogerado0.Text = "000000000"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(3, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(157, 20)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "RECIBO   1° Via - Cliente"
        '
        'lblcodcliente0
        '
        Me.lblcodcliente0.AutoSize = True
        Me.lblcodcliente0.BackColor = System.Drawing.Color.Transparent
        Me.lblcodcliente0.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodcliente0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblcodcliente0.Location = New System.Drawing.Point(267, 71)
        Me.lblcodcliente0.Name = "lblcodcliente0"
        Me.lblcodcliente0.Size = New System.Drawing.Size(59, 20)
        Me.lblcodcliente0.TabIndex = 15
        Me.lblcodcliente0.Text = "00000"
        '
        'lblmatriculadesc0
        '
        Me.lblmatriculadesc0.AutoSize = True
        Me.lblmatriculadesc0.BackColor = System.Drawing.Color.Transparent
        Me.lblmatriculadesc0.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmatriculadesc0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmatriculadesc0.Location = New System.Drawing.Point(186, 71)
        Me.lblmatriculadesc0.Name = "lblmatriculadesc0"
        Me.lblmatriculadesc0.Size = New System.Drawing.Size(75, 20)
        Me.lblmatriculadesc0.TabIndex = 14
        Me.lblmatriculadesc0.Text = "Matrícula:"
        '
        'lblvalor0
        '
        Me.lblvalor0.AutoSize = True
        Me.lblvalor0.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor0.ForeColor = System.Drawing.Color.Green
        Me.lblvalor0.Location = New System.Drawing.Point(61, 126)
        Me.lblvalor0.Name = "lblvalor0"
        Me.lblvalor0.Size = New System.Drawing.Size(93, 19)
        Me.lblvalor0.TabIndex = 10
        Me.lblvalor0.Text = "00000000,00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Valor R$"
        '
        'lblnomecliente0
        '
        Me.lblnomecliente0.BackColor = System.Drawing.Color.Transparent
        Me.lblnomecliente0.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomecliente0.Location = New System.Drawing.Point(3, 94)
        Me.lblnomecliente0.Name = "lblnomecliente0"
        Me.lblnomecliente0.Size = New System.Drawing.Size(354, 32)
        Me.lblnomecliente0.TabIndex = 8
        Me.lblnomecliente0.Text = "lblnomecliente"
        '
        'Lblrecebemosde0
        '
        Me.Lblrecebemosde0.AutoSize = True
        Me.Lblrecebemosde0.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblrecebemosde0.Location = New System.Drawing.Point(3, 74)
        Me.Lblrecebemosde0.Name = "Lblrecebemosde0"
        Me.Lblrecebemosde0.Size = New System.Drawing.Size(89, 17)
        Me.Lblrecebemosde0.TabIndex = 7
        Me.Lblrecebemosde0.Text = "Recebemos de:"
        '
        'lblemail0
        '
        Me.lblemail0.BackColor = System.Drawing.Color.Transparent
        Me.lblemail0.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail0.Location = New System.Drawing.Point(187, 55)
        Me.lblemail0.Name = "lblemail0"
        Me.lblemail0.Size = New System.Drawing.Size(170, 15)
        Me.lblemail0.TabIndex = 5
        Me.lblemail0.TabStop = True
        Me.lblemail0.Text = "LinkLabel1"
        '
        'lbltel0
        '
        Me.lbltel0.AutoSize = True
        Me.lbltel0.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltel0.Location = New System.Drawing.Point(99, 56)
        Me.lbltel0.Name = "lbltel0"
        Me.lbltel0.Size = New System.Drawing.Size(82, 13)
        Me.lbltel0.TabIndex = 4
        Me.lbltel0.Text = "(00) 0000-0000"
        '
        'lbltelescrito0
        '
        Me.lbltelescrito0.AutoSize = True
        Me.lbltelescrito0.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltelescrito0.Location = New System.Drawing.Point(69, 55)
        Me.lbltelescrito0.Name = "lbltelescrito0"
        Me.lbltelescrito0.Size = New System.Drawing.Size(29, 13)
        Me.lbltelescrito0.TabIndex = 3
        Me.lbltelescrito0.Text = "Tel.:"
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picfoto.Location = New System.Drawing.Point(3, 9)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(61, 57)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 2
        Me.picfoto.TabStop = False
        '
        'lblrazaosocial0
        '
        Me.lblrazaosocial0.BackColor = System.Drawing.Color.Transparent
        Me.lblrazaosocial0.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrazaosocial0.Location = New System.Drawing.Point(70, 32)
        Me.lblrazaosocial0.Name = "lblrazaosocial0"
        Me.lblrazaosocial0.Size = New System.Drawing.Size(287, 25)
        Me.lblrazaosocial0.TabIndex = 1
        Me.lblrazaosocial0.Text = "Razão Social Empresa"
        '
        'lblfantasia0
        '
        Me.lblfantasia0.BackColor = System.Drawing.Color.Transparent
        Me.lblfantasia0.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfantasia0.Location = New System.Drawing.Point(70, 7)
        Me.lblfantasia0.Name = "lblfantasia0"
        Me.lblfantasia0.Size = New System.Drawing.Size(287, 25)
        Me.lblfantasia0.TabIndex = 0
        Me.lblfantasia0.Text = "Fantasia Empresa"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(306, 279)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Services"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(257, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Carbon"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(278, 234)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(52, 50)
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Courier New", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(258, 294)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 8)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "*Sem valor Fiscal"
        '
        'lbldescricao0
        '
        Me.lbldescricao0.BackColor = System.Drawing.Color.Transparent
        Me.lbldescricao0.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescricao0.Location = New System.Drawing.Point(79, 170)
        Me.lbldescricao0.Name = "lbldescricao0"
        Me.lbldescricao0.Size = New System.Drawing.Size(278, 65)
        Me.lbldescricao0.TabIndex = 20
        Me.lbldescricao0.Text = "xxxxxxxxxxxx xxxxxxx   xxxxxx"
        '
        'framecomando
        '
        Me.framecomando.Controls.Add(Me.cmdcancela)
        Me.framecomando.Controls.Add(Me.cmdimprimir)
        Me.framecomando.Location = New System.Drawing.Point(359, 1)
        Me.framecomando.Name = "framecomando"
        Me.framecomando.Size = New System.Drawing.Size(120, 196)
        Me.framecomando.TabIndex = 24
        '
        'cmdcancela
        '
        Me.cmdcancela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdcancela.Image = CType(resources.GetObject("cmdcancela.Image"), System.Drawing.Image)
        Me.cmdcancela.Location = New System.Drawing.Point(12, 98)
        Me.cmdcancela.Name = "cmdcancela"
        Me.cmdcancela.Size = New System.Drawing.Size(96, 81)
        Me.cmdcancela.TabIndex = 1
        Me.cmdcancela.Text = "  Cancelar"
        Me.cmdcancela.UseVisualStyleBackColor = True
        '
        'cmdimprimir
        '
        Me.cmdimprimir.Image = CType(resources.GetObject("cmdimprimir.Image"), System.Drawing.Image)
        Me.cmdimprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdimprimir.Location = New System.Drawing.Point(12, 14)
        Me.cmdimprimir.Name = "cmdimprimir"
        Me.cmdimprimir.Size = New System.Drawing.Size(96, 81)
        Me.cmdimprimir.TabIndex = 0
        Me.cmdimprimir.Text = "Imprimir"
        Me.cmdimprimir.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdimprimir.UseVisualStyleBackColor = True
        '
        'framesegundavia
        '
        Me.framesegundavia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framesegundavia.Controls.Add(Me.Label9)
        Me.framesegundavia.Controls.Add(Me.Label16)
        Me.framesegundavia.Controls.Add(Me.lbldata1)
        Me.framesegundavia.Controls.Add(Me.lblusuario1)
        Me.framesegundavia.Controls.Add(Me.lblvalorextenso1)
        Me.framesegundavia.Controls.Add(Me.Label14)
        Me.framesegundavia.Controls.Add(Me.Label15)
        Me.framesegundavia.Controls.Add(Me.lblcodigogerado1)
        Me.framesegundavia.Controls.Add(Me.Label17)
        Me.framesegundavia.Controls.Add(Me.lblcodcliente1)
        Me.framesegundavia.Controls.Add(Me.lblmatriculadesc1)
        Me.framesegundavia.Controls.Add(Me.lblvalor1)
        Me.framesegundavia.Controls.Add(Me.Label21)
        Me.framesegundavia.Controls.Add(Me.lblnomecliente1)
        Me.framesegundavia.Controls.Add(Me.Lblrecebemosde1)
        Me.framesegundavia.Controls.Add(Me.lblemail1)
        Me.framesegundavia.Controls.Add(Me.lbltel1)
        Me.framesegundavia.Controls.Add(Me.lbltelescrito1)
        Me.framesegundavia.Controls.Add(Me.lblrazaosocial1)
        Me.framesegundavia.Controls.Add(Me.lblfantasia1)
        Me.framesegundavia.Controls.Add(Me.PictureBox3)
        Me.framesegundavia.Controls.Add(Me.lbldescricao1)
        Me.framesegundavia.Location = New System.Drawing.Point(380, 8)
        Me.framesegundavia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.framesegundavia.Name = "framesegundavia"
        Me.framesegundavia.Size = New System.Drawing.Size(362, 305)
        Me.framesegundavia.TabIndex = 25
        Me.framesegundavia.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(305, 280)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 17)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Services"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(256, 280)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 17)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Carbon"
        '
        'lbldata1
        '
        Me.lbldata1.AutoSize = True
        Me.lbldata1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldata1.ForeColor = System.Drawing.Color.Green
        Me.lbldata1.Location = New System.Drawing.Point(186, 236)
        Me.lbldata1.Name = "lbldata1"
        Me.lbldata1.Size = New System.Drawing.Size(81, 19)
        Me.lbldata1.TabIndex = 23
        Me.lbldata1.Text = "00/00/0000"
        '
        'lblusuario1
        '
        Me.lblusuario1.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblusuario1.ForeColor = System.Drawing.Color.Navy
        Me.lblusuario1.Location = New System.Drawing.Point(4, 255)
        Me.lblusuario1.Name = "lblusuario1"
        Me.lblusuario1.Size = New System.Drawing.Size(268, 20)
        Me.lblusuario1.TabIndex = 22
        Me.lblusuario1.Text = "lblfuncionario lblfuncionario lblfuncionario"
        Me.lblusuario1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblvalorextenso1
        '
        Me.lblvalorextenso1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalorextenso1.ForeColor = System.Drawing.Color.Green
        Me.lblvalorextenso1.Location = New System.Drawing.Point(4, 146)
        Me.lblvalorextenso1.Name = "lblvalorextenso1"
        Me.lblvalorextenso1.Size = New System.Drawing.Size(353, 24)
        Me.lblvalorextenso1.TabIndex = 21
        Me.lblvalorextenso1.Text = "(lblvalorporextenso)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Courier New", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(263, 295)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 8)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "*Sem valor Fiscal"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 17)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Referente à:"
        '
        'lblcodigogerado1
        '
        Me.lblcodigogerado1.AutoSize = True
        Me.lblcodigogerado1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigogerado1.Location = New System.Drawing.Point(6, 281)
        Me.lblcodigogerado1.Name = "lblcodigogerado1"
        Me.lblcodigogerado1.Size = New System.Drawing.Size(79, 16)
        Me.lblcodigogerado1.TabIndex = 17
        Me.lblcodigogerado1.Text = "000000000"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(3, 235)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(171, 20)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "RECIBO   2° Via - Controle"
        '
        'lblcodcliente1
        '
        Me.lblcodcliente1.AutoSize = True
        Me.lblcodcliente1.BackColor = System.Drawing.Color.Transparent
        Me.lblcodcliente1.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodcliente1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblcodcliente1.Location = New System.Drawing.Point(267, 71)
        Me.lblcodcliente1.Name = "lblcodcliente1"
        Me.lblcodcliente1.Size = New System.Drawing.Size(59, 20)
        Me.lblcodcliente1.TabIndex = 15
        Me.lblcodcliente1.Text = "00000"
        '
        'lblmatriculadesc1
        '
        Me.lblmatriculadesc1.AutoSize = True
        Me.lblmatriculadesc1.BackColor = System.Drawing.Color.Transparent
        Me.lblmatriculadesc1.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmatriculadesc1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmatriculadesc1.Location = New System.Drawing.Point(186, 71)
        Me.lblmatriculadesc1.Name = "lblmatriculadesc1"
        Me.lblmatriculadesc1.Size = New System.Drawing.Size(75, 20)
        Me.lblmatriculadesc1.TabIndex = 14
        Me.lblmatriculadesc1.Text = "Matrícula:"
        '
        'lblvalor1
        '
        Me.lblvalor1.AutoSize = True
        Me.lblvalor1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor1.ForeColor = System.Drawing.Color.Green
        Me.lblvalor1.Location = New System.Drawing.Point(61, 126)
        Me.lblvalor1.Name = "lblvalor1"
        Me.lblvalor1.Size = New System.Drawing.Size(93, 19)
        Me.lblvalor1.TabIndex = 10
        Me.lblvalor1.Text = "00000000,00"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 126)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 17)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Valor R$"
        '
        'lblnomecliente1
        '
        Me.lblnomecliente1.BackColor = System.Drawing.Color.Transparent
        Me.lblnomecliente1.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomecliente1.Location = New System.Drawing.Point(3, 94)
        Me.lblnomecliente1.Name = "lblnomecliente1"
        Me.lblnomecliente1.Size = New System.Drawing.Size(354, 32)
        Me.lblnomecliente1.TabIndex = 8
        Me.lblnomecliente1.Text = "lblnomecliente"
        '
        'Lblrecebemosde1
        '
        Me.Lblrecebemosde1.AutoSize = True
        Me.Lblrecebemosde1.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblrecebemosde1.Location = New System.Drawing.Point(3, 74)
        Me.Lblrecebemosde1.Name = "Lblrecebemosde1"
        Me.Lblrecebemosde1.Size = New System.Drawing.Size(89, 17)
        Me.Lblrecebemosde1.TabIndex = 7
        Me.Lblrecebemosde1.Text = "Recebemos de:"
        '
        'lblemail1
        '
        Me.lblemail1.BackColor = System.Drawing.Color.Transparent
        Me.lblemail1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail1.Location = New System.Drawing.Point(187, 55)
        Me.lblemail1.Name = "lblemail1"
        Me.lblemail1.Size = New System.Drawing.Size(170, 15)
        Me.lblemail1.TabIndex = 5
        Me.lblemail1.TabStop = True
        Me.lblemail1.Text = "LinkLabel1"
        '
        'lbltel1
        '
        Me.lbltel1.AutoSize = True
        Me.lbltel1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltel1.Location = New System.Drawing.Point(99, 56)
        Me.lbltel1.Name = "lbltel1"
        Me.lbltel1.Size = New System.Drawing.Size(82, 13)
        Me.lbltel1.TabIndex = 4
        Me.lbltel1.Text = "(00) 0000-0000"
        '
        'lbltelescrito1
        '
        Me.lbltelescrito1.AutoSize = True
        Me.lbltelescrito1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltelescrito1.Location = New System.Drawing.Point(69, 55)
        Me.lbltelescrito1.Name = "lbltelescrito1"
        Me.lbltelescrito1.Size = New System.Drawing.Size(29, 13)
        Me.lbltelescrito1.TabIndex = 3
        Me.lbltelescrito1.Text = "Tel.:"
        '
        'lblrazaosocial1
        '
        Me.lblrazaosocial1.BackColor = System.Drawing.Color.Transparent
        Me.lblrazaosocial1.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrazaosocial1.Location = New System.Drawing.Point(70, 32)
        Me.lblrazaosocial1.Name = "lblrazaosocial1"
        Me.lblrazaosocial1.Size = New System.Drawing.Size(287, 25)
        Me.lblrazaosocial1.TabIndex = 1
        Me.lblrazaosocial1.Text = "Razão Social Empresa"
        '
        'lblfantasia1
        '
        Me.lblfantasia1.BackColor = System.Drawing.Color.Transparent
        Me.lblfantasia1.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfantasia1.Location = New System.Drawing.Point(70, 7)
        Me.lblfantasia1.Name = "lblfantasia1"
        Me.lblfantasia1.Size = New System.Drawing.Size(287, 25)
        Me.lblfantasia1.TabIndex = 0
        Me.lblfantasia1.Text = "Fantasia Empresa"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(278, 235)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(52, 50)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'lbldescricao1
        '
        Me.lbldescricao1.BackColor = System.Drawing.Color.Transparent
        Me.lbldescricao1.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescricao1.Location = New System.Drawing.Point(79, 170)
        Me.lbldescricao1.Name = "lbldescricao1"
        Me.lbldescricao1.Size = New System.Drawing.Size(278, 62)
        Me.lbldescricao1.TabIndex = 20
        Me.lbldescricao1.Text = "xxxxxxxxxxxx xxxxxxx   xxxxxx"
        '
        'framejustificativaponto
        '
        Me.framejustificativaponto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framejustificativaponto.Controls.Add(Me.Label4)
        Me.framejustificativaponto.Controls.Add(Me.lblcnpjempresa)
        Me.framejustificativaponto.Controls.Add(Me.Label6)
        Me.framejustificativaponto.Controls.Add(Me.Label1)
        Me.framejustificativaponto.Controls.Add(Me.lbljustificativa)
        Me.framejustificativaponto.Controls.Add(Me.lbldataemissaoextenso)
        Me.framejustificativaponto.Controls.Add(Me.lblfuncionario)
        Me.framejustificativaponto.Controls.Add(Me.lbldatajustificativa)
        Me.framejustificativaponto.Controls.Add(Me.Label18)
        Me.framejustificativaponto.Controls.Add(Me.lblcidadecliente)
        Me.framejustificativaponto.Controls.Add(Me.lblhorario)
        Me.framejustificativaponto.Controls.Add(Me.Label31)
        Me.framejustificativaponto.Controls.Add(Me.lblnomefuncionario)
        Me.framejustificativaponto.Controls.Add(Me.Label33)
        Me.framejustificativaponto.Controls.Add(Me.lbltel2)
        Me.framejustificativaponto.Controls.Add(Me.Label35)
        Me.framejustificativaponto.Controls.Add(Me.picfoto2)
        Me.framejustificativaponto.Controls.Add(Me.lblrazaosocial2)
        Me.framejustificativaponto.Controls.Add(Me.lblfantasia2)
        Me.framejustificativaponto.Controls.Add(Me.Label38)
        Me.framejustificativaponto.Controls.Add(Me.Label39)
        Me.framejustificativaponto.Controls.Add(Me.PictureBox4)
        Me.framejustificativaponto.Location = New System.Drawing.Point(33, 16)
        Me.framejustificativaponto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.framejustificativaponto.Name = "framejustificativaponto"
        Me.framejustificativaponto.Size = New System.Drawing.Size(705, 287)
        Me.framejustificativaponto.TabIndex = 26
        Me.framejustificativaponto.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(154, 237)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(350, 17)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "_________________________________________________________"
        '
        'lblcnpjempresa
        '
        Me.lblcnpjempresa.AutoSize = True
        Me.lblcnpjempresa.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcnpjempresa.Location = New System.Drawing.Point(254, 56)
        Me.lblcnpjempresa.Name = "lblcnpjempresa"
        Me.lblcnpjempresa.Size = New System.Drawing.Size(82, 13)
        Me.lblcnpjempresa.TabIndex = 26
        Me.lblcnpjempresa.Text = "(00) 0000-0000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(207, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "CNPJ:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(643, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "SENDO DE MINHA RESPONSABILIDADE A AUSÊNCIA DA MARCAÇÃO DE ACORDO COM A JUSTIFICATIV" &
    "A ABAIXO:"
        '
        'lbljustificativa
        '
        Me.lbljustificativa.AutoSize = True
        Me.lbljustificativa.BackColor = System.Drawing.Color.Transparent
        Me.lbljustificativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbljustificativa.ForeColor = System.Drawing.Color.Navy
        Me.lbljustificativa.Location = New System.Drawing.Point(6, 172)
        Me.lbljustificativa.Name = "lbljustificativa"
        Me.lbljustificativa.Size = New System.Drawing.Size(79, 15)
        Me.lbljustificativa.TabIndex = 16
        Me.lbljustificativa.Text = "lbljustificativa"
        '
        'lbldataemissaoextenso
        '
        Me.lbldataemissaoextenso.AutoSize = True
        Me.lbldataemissaoextenso.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldataemissaoextenso.ForeColor = System.Drawing.Color.Green
        Me.lbldataemissaoextenso.Location = New System.Drawing.Point(145, 207)
        Me.lbldataemissaoextenso.Name = "lbldataemissaoextenso"
        Me.lbldataemissaoextenso.Size = New System.Drawing.Size(144, 19)
        Me.lbldataemissaoextenso.TabIndex = 23
        Me.lbldataemissaoextenso.Text = "dataemissaoextenso"
        '
        'lblfuncionario
        '
        Me.lblfuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfuncionario.ForeColor = System.Drawing.Color.Navy
        Me.lblfuncionario.Location = New System.Drawing.Point(177, 251)
        Me.lblfuncionario.Name = "lblfuncionario"
        Me.lblfuncionario.Size = New System.Drawing.Size(268, 20)
        Me.lblfuncionario.TabIndex = 22
        Me.lblfuncionario.Text = "lblfuncionario lblfuncionario lblfuncionario"
        Me.lblfuncionario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldatajustificativa
        '
        Me.lbldatajustificativa.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatajustificativa.ForeColor = System.Drawing.Color.Green
        Me.lbldatajustificativa.Location = New System.Drawing.Point(139, 128)
        Me.lbldatajustificativa.Name = "lbldatajustificativa"
        Me.lbldatajustificativa.Size = New System.Drawing.Size(93, 15)
        Me.lbldatajustificativa.TabIndex = 21
        Me.lbldatajustificativa.Text = "00/00/0000"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 128)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(127, 15)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "NA SEGUINTE DATA:"
        '
        'lblcidadecliente
        '
        Me.lblcidadecliente.AutoSize = True
        Me.lblcidadecliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcidadecliente.ForeColor = System.Drawing.Color.Navy
        Me.lblcidadecliente.Location = New System.Drawing.Point(6, 207)
        Me.lblcidadecliente.Name = "lblcidadecliente"
        Me.lblcidadecliente.Size = New System.Drawing.Size(94, 15)
        Me.lblcidadecliente.TabIndex = 16
        Me.lblcidadecliente.Text = "cidadedocliente"
        '
        'lblhorario
        '
        Me.lblhorario.AutoSize = True
        Me.lblhorario.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhorario.ForeColor = System.Drawing.Color.Green
        Me.lblhorario.Location = New System.Drawing.Point(634, 103)
        Me.lblhorario.Name = "lblhorario"
        Me.lblhorario.Size = New System.Drawing.Size(46, 19)
        Me.lblhorario.TabIndex = 10
        Me.lblhorario.Text = "00:00"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 104)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(625, 15)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = " AUTORIZO A EMPRESA ACIMA CITADA, A REGISTRAR NO SISTEMA DE PONTO BIOMÉTRICO, O HO" &
    "RÁRIO DE:"
        '
        'lblnomefuncionario
        '
        Me.lblnomefuncionario.BackColor = System.Drawing.Color.Transparent
        Me.lblnomefuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomefuncionario.Location = New System.Drawing.Point(28, 79)
        Me.lblnomefuncionario.Name = "lblnomefuncionario"
        Me.lblnomefuncionario.Size = New System.Drawing.Size(387, 15)
        Me.lblnomefuncionario.TabIndex = 8
        Me.lblnomefuncionario.Text = "lblnomefuncionario"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 79)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(674, 15)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "EU, "
        '
        'lbltel2
        '
        Me.lbltel2.AutoSize = True
        Me.lbltel2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltel2.Location = New System.Drawing.Point(99, 56)
        Me.lbltel2.Name = "lbltel2"
        Me.lbltel2.Size = New System.Drawing.Size(82, 13)
        Me.lbltel2.TabIndex = 4
        Me.lbltel2.Text = "(00) 0000-0000"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(69, 55)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Tel.:"
        '
        'picfoto2
        '
        Me.picfoto2.BackColor = System.Drawing.Color.White
        Me.picfoto2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picfoto2.Location = New System.Drawing.Point(3, 9)
        Me.picfoto2.Name = "picfoto2"
        Me.picfoto2.Size = New System.Drawing.Size(61, 57)
        Me.picfoto2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto2.TabIndex = 2
        Me.picfoto2.TabStop = False
        '
        'lblrazaosocial2
        '
        Me.lblrazaosocial2.BackColor = System.Drawing.Color.Transparent
        Me.lblrazaosocial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrazaosocial2.Location = New System.Drawing.Point(70, 32)
        Me.lblrazaosocial2.Name = "lblrazaosocial2"
        Me.lblrazaosocial2.Size = New System.Drawing.Size(431, 23)
        Me.lblrazaosocial2.TabIndex = 1
        Me.lblrazaosocial2.Text = "Razão Social Empresa"
        '
        'lblfantasia2
        '
        Me.lblfantasia2.BackColor = System.Drawing.Color.Transparent
        Me.lblfantasia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfantasia2.Location = New System.Drawing.Point(70, 7)
        Me.lblfantasia2.Name = "lblfantasia2"
        Me.lblfantasia2.Size = New System.Drawing.Size(401, 25)
        Me.lblfantasia2.TabIndex = 0
        Me.lblfantasia2.Text = "Fantasia Empresa"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(618, 258)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(75, 25)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Services"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(553, 258)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(69, 25)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Carbon"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(599, 205)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(52, 50)
        Me.PictureBox4.TabIndex = 11
        Me.PictureBox4.TabStop = False
        '
        'framelicencacarbonsystem
        '
        Me.framelicencacarbonsystem.BackgroundImage = CType(resources.GetObject("framelicencacarbonsystem.BackgroundImage"), System.Drawing.Image)
        Me.framelicencacarbonsystem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framelicencacarbonsystem.Controls.Add(Me.Label10)
        Me.framelicencacarbonsystem.Controls.Add(Me.txtcontrato)
        Me.framelicencacarbonsystem.Location = New System.Drawing.Point(12, 20)
        Me.framelicencacarbonsystem.Name = "framelicencacarbonsystem"
        Me.framelicencacarbonsystem.Size = New System.Drawing.Size(773, 788)
        Me.framelicencacarbonsystem.TabIndex = 27
        Me.framelicencacarbonsystem.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(118, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(523, 31)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Licença de Uso de Aplicativo Carbon System"
        '
        'txtcontrato
        '
        Me.txtcontrato.Location = New System.Drawing.Point(15, 75)
        Me.txtcontrato.Name = "txtcontrato"
        Me.txtcontrato.Size = New System.Drawing.Size(738, 526)
        Me.txtcontrato.TabIndex = 25
        Me.txtcontrato.Text = ""
        '
        'framecartaoidentificacao
        '
        Me.framecartaoidentificacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.framecartaoidentificacao.Controls.Add(Me.Lbllink)
        Me.framecartaoidentificacao.Controls.Add(Me.LblSetor)
        Me.framecartaoidentificacao.Controls.Add(Me.lblCodBarra)
        Me.framecartaoidentificacao.Controls.Add(Me.lblNumero)
        Me.framecartaoidentificacao.Controls.Add(Me.PICLOGO)
        Me.framecartaoidentificacao.Controls.Add(Me.lblnomecartao)
        Me.framecartaoidentificacao.Controls.Add(Me.lbltelefonecartao)
        Me.framecartaoidentificacao.Controls.Add(Me.lblrazaocartao)
        Me.framecartaoidentificacao.Controls.Add(Me.lblfantasiacartao)
        Me.framecartaoidentificacao.Controls.Add(Me.picfotocartao)
        Me.framecartaoidentificacao.Location = New System.Drawing.Point(12, 4)
        Me.framecartaoidentificacao.Name = "framecartaoidentificacao"
        Me.framecartaoidentificacao.Size = New System.Drawing.Size(442, 247)
        Me.framecartaoidentificacao.TabIndex = 28
        Me.framecartaoidentificacao.Visible = False
        '
        'Lbllink
        '
        Me.Lbllink.AutoSize = True
        Me.Lbllink.Font = New System.Drawing.Font("Courier New", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbllink.Location = New System.Drawing.Point(280, 232)
        Me.Lbllink.Name = "Lbllink"
        Me.Lbllink.Size = New System.Drawing.Size(119, 8)
        Me.Lbllink.TabIndex = 49
        Me.Lbllink.Text = "www.sistemaponto.example"
        '
        'LblSetor
        '
        Me.LblSetor.AutoSize = True
        Me.LblSetor.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSetor.Location = New System.Drawing.Point(17, 175)
        Me.LblSetor.Name = "LblSetor"
        Me.LblSetor.Size = New System.Drawing.Size(39, 13)
        Me.LblSetor.TabIndex = 48
        Me.LblSetor.Text = "Setor:"
        '
        'lblCodBarra
        '
        Me.lblCodBarra.AutoSize = True
        Me.lblCodBarra.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodBarra.Location = New System.Drawing.Point(220, 118)
        Me.lblCodBarra.Name = "lblCodBarra"
        Me.lblCodBarra.Size = New System.Drawing.Size(19, 15)
        Me.lblCodBarra.TabIndex = 47
        Me.lblCodBarra.Text = "00"
        '
        'lblNumero
        '
        Me.lblNumero.AutoSize = True
        Me.lblNumero.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.Location = New System.Drawing.Point(24, 191)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(196, 31)
        Me.lblNumero.TabIndex = 46
        Me.lblNumero.Text = "0000000000000"
        '
        'PICLOGO
        '
        Me.PICLOGO.Image = CType(resources.GetObject("PICLOGO.Image"), System.Drawing.Image)
        Me.PICLOGO.Location = New System.Drawing.Point(326, 177)
        Me.PICLOGO.Name = "PICLOGO"
        Me.PICLOGO.Size = New System.Drawing.Size(52, 50)
        Me.PICLOGO.TabIndex = 45
        Me.PICLOGO.TabStop = False
        '
        'lblnomecartao
        '
        Me.lblnomecartao.Font = New System.Drawing.Font("Carter One", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomecartao.ForeColor = System.Drawing.Color.Navy
        Me.lblnomecartao.Location = New System.Drawing.Point(3, 141)
        Me.lblnomecartao.Name = "lblnomecartao"
        Me.lblnomecartao.Size = New System.Drawing.Size(444, 33)
        Me.lblnomecartao.TabIndex = 44
        Me.lblnomecartao.Text = "lblfuncionario lblfuncionario lblfuncionario"
        Me.lblnomecartao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltelefonecartao
        '
        Me.lbltelefonecartao.AutoSize = True
        Me.lbltelefonecartao.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltelefonecartao.Location = New System.Drawing.Point(167, 74)
        Me.lbltelefonecartao.Name = "lbltelefonecartao"
        Me.lbltelefonecartao.Size = New System.Drawing.Size(82, 13)
        Me.lbltelefonecartao.TabIndex = 43
        Me.lbltelefonecartao.Text = "(00) 0000-0000"
        '
        'lblrazaocartao
        '
        Me.lblrazaocartao.BackColor = System.Drawing.Color.Transparent
        Me.lblrazaocartao.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrazaocartao.Location = New System.Drawing.Point(162, 44)
        Me.lblrazaocartao.Name = "lblrazaocartao"
        Me.lblrazaocartao.Size = New System.Drawing.Size(271, 25)
        Me.lblrazaocartao.TabIndex = 42
        Me.lblrazaocartao.Text = "Razão Social Empresa"
        '
        'lblfantasiacartao
        '
        Me.lblfantasiacartao.BackColor = System.Drawing.Color.Transparent
        Me.lblfantasiacartao.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfantasiacartao.Location = New System.Drawing.Point(161, 15)
        Me.lblfantasiacartao.Name = "lblfantasiacartao"
        Me.lblfantasiacartao.Size = New System.Drawing.Size(271, 25)
        Me.lblfantasiacartao.TabIndex = 41
        Me.lblfantasiacartao.Text = "Fantasia Empresa"
        '
        'picfotocartao
        '
        Me.picfotocartao.BackColor = System.Drawing.Color.White
        Me.picfotocartao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfotocartao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfotocartao.Location = New System.Drawing.Point(12, 7)
        Me.picfotocartao.Name = "picfotocartao"
        Me.picfotocartao.Size = New System.Drawing.Size(134, 133)
        Me.picfotocartao.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfotocartao.TabIndex = 40
        Me.picfotocartao.TabStop = False
        '
        'PrintDocument1
        '
        '
        'frmprint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(821, 367)
        Me.Controls.Add(Me.framecomando)
        Me.Controls.Add(Me.framejustificativaponto)
        Me.Controls.Add(Me.framelicencacarbonsystem)
        Me.Controls.Add(Me.framecartaoidentificacao)
        Me.Controls.Add(Me.framerecibocarbonclub)
        Me.Controls.Add(Me.framesegundavia)
        Me.Font = New System.Drawing.Font("Carter One", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmprint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressão Carbon Services"
        Me.framerecibocarbonclub.ResumeLayout(False)
        Me.framerecibocarbonclub.PerformLayout()
        Me.framevencimento.ResumeLayout(False)
        Me.framevencimento.PerformLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framecomando.ResumeLayout(False)
        Me.framesegundavia.ResumeLayout(False)
        Me.framesegundavia.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framejustificativaponto.ResumeLayout(False)
        Me.framejustificativaponto.PerformLayout()
        CType(Me.picfoto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framelicencacarbonsystem.ResumeLayout(False)
        Me.framelicencacarbonsystem.PerformLayout()
        Me.framecartaoidentificacao.ResumeLayout(False)
        Me.framecartaoidentificacao.PerformLayout()
        CType(Me.PICLOGO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfotocartao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents framerecibocarbonclub As Panel
    Friend WithEvents lblrazaosocial0 As Label
    Friend WithEvents lblfantasia0 As Label
    Friend WithEvents lblemail0 As LinkLabel
    Friend WithEvents lbltel0 As Label
    Friend WithEvents lbltelescrito0 As Label
    Friend WithEvents lblvalor0 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblnomecliente0 As Label
    Friend WithEvents Lblrecebemosde0 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblcodcliente0 As Label
    Friend WithEvents lblmatriculadesc0 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblcodigogerado0 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents lbldata0 As Label
    Friend WithEvents lblusuario0 As Label
    Friend WithEvents lblvalorextenso0 As Label
    Friend WithEvents lbldescricao0 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents picfoto As PictureBox
    Friend WithEvents framecomando As Panel
    Friend WithEvents cmdcancela As Button
    Friend WithEvents cmdimprimir As Button
    Friend WithEvents framesegundavia As Panel
    Friend WithEvents lbldata1 As Label
    Friend WithEvents lblusuario1 As Label
    Friend WithEvents lblvalorextenso1 As Label
    Friend WithEvents lbldescricao1 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lblcodigogerado1 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lblcodcliente1 As Label
    Friend WithEvents lblmatriculadesc1 As Label
    Friend WithEvents lblvalor1 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents lblnomecliente1 As Label
    Friend WithEvents Lblrecebemosde1 As Label
    Friend WithEvents lblemail1 As LinkLabel
    Friend WithEvents lbltel1 As Label
    Friend WithEvents lbltelescrito1 As Label
    Friend WithEvents lblrazaosocial1 As Label
    Friend WithEvents lblfantasia1 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents framevencimento As Panel
    Friend WithEvents lbldiavencimento As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents framejustificativaponto As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents lbljustificativa As Label
    Friend WithEvents lbldataemissaoextenso As Label
    Friend WithEvents lblfuncionario As Label
    Friend WithEvents lbldatajustificativa As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents lblcidadecliente As Label
    Friend WithEvents lblhorario As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lblnomefuncionario As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents lbltel2 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents picfoto2 As PictureBox
    Friend WithEvents lblrazaosocial2 As Label
    Friend WithEvents lblfantasia2 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents lblcnpjempresa As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents framelicencacarbonsystem As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents txtcontrato As RichTextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents framecartaoidentificacao As Panel
    Friend WithEvents PICLOGO As PictureBox
    Friend WithEvents lblnomecartao As Label
    Friend WithEvents lbltelefonecartao As Label
    Friend WithEvents lblrazaocartao As Label
    Friend WithEvents lblfantasiacartao As Label
    Friend WithEvents picfotocartao As PictureBox
    Friend WithEvents lblCodBarra As Label
    Friend WithEvents lblNumero As Label
    Friend WithEvents LblSetor As Label
    Friend WithEvents Lbllink As Label
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
End Class
