<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSobre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSobre))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Nitgen Hamster DX", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Digital Persona 4500U", 1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Control ID BIO PRO", 2)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Nitgen Hamster III", 3)
        Me.frameabout = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Framegravaconfiguracoes = New System.Windows.Forms.Panel()
        Me.Txtversaoemissor = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txtvalorporfuncionario = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdgravaversaoservidor = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblversao = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblnomeaplicativo = New System.Windows.Forms.Label()
        Me.Tabopcoesajuda = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.frameatualiza = New System.Windows.Forms.Panel()
        Me.Chkverificatualizacao = New System.Windows.Forms.CheckBox()
        Me.chkgravarestauraconfiguracoes = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblversaoservidor = New System.Windows.Forms.Label()
        Me.lblversaoatual = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdatualiza = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtzap = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Combomotivo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cmdenviamensagem = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txtnome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txtemail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtmensagem = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ListaLeitoresCompativeis = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.epErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.frameabout.SuspendLayout()
        Me.Framegravaconfiguracoes.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabopcoesajuda.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.frameatualiza.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameabout
        '
        Me.frameabout.Controls.Add(Me.Label18)
        Me.frameabout.Controls.Add(Me.Framegravaconfiguracoes)
        Me.frameabout.Controls.Add(Me.Label7)
        Me.frameabout.Controls.Add(Me.Label8)
        Me.frameabout.Controls.Add(Me.lblversao)
        Me.frameabout.Controls.Add(Me.PictureBox2)
        Me.frameabout.Controls.Add(Me.LinkLabel1)
        Me.frameabout.Controls.Add(Me.Label1)
        Me.frameabout.Controls.Add(Me.Label17)
        Me.frameabout.Controls.Add(Me.lblnomeaplicativo)
        Me.frameabout.Location = New System.Drawing.Point(8, 2)
        Me.frameabout.Margin = New System.Windows.Forms.Padding(5, 7, 5, 7)
        Me.frameabout.Name = "frameabout"
        Me.frameabout.Size = New System.Drawing.Size(500, 328)
        Me.frameabout.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(393, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "(User)"
        Me.Label18.Visible = False
        '
        'Framegravaconfiguracoes
        '
        Me.Framegravaconfiguracoes.Controls.Add(Me.Txtversaoemissor)
        Me.Framegravaconfiguracoes.Controls.Add(Me.Label16)
        Me.Framegravaconfiguracoes.Controls.Add(Me.Txtvalorporfuncionario)
        Me.Framegravaconfiguracoes.Controls.Add(Me.Label13)
        Me.Framegravaconfiguracoes.Controls.Add(Me.cmdgravaversaoservidor)
        Me.Framegravaconfiguracoes.Location = New System.Drawing.Point(264, 74)
        Me.Framegravaconfiguracoes.Name = "Framegravaconfiguracoes"
        Me.Framegravaconfiguracoes.Size = New System.Drawing.Size(235, 124)
        Me.Framegravaconfiguracoes.TabIndex = 50
        Me.Framegravaconfiguracoes.Visible = False
        '
        'Txtversaoemissor
        '
        Me.Txtversaoemissor.Location = New System.Drawing.Point(172, 30)
        Me.Txtversaoemissor.Name = "Txtversaoemissor"
        Me.Txtversaoemissor.Size = New System.Drawing.Size(60, 20)
        Me.Txtversaoemissor.TabIndex = 53
        Me.Txtversaoemissor.Text = "4.00"
        Me.Txtversaoemissor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 13)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "Versão do Emissor de Nota Fiscal:"
        '
        'Txtvalorporfuncionario
        '
        Me.Txtvalorporfuncionario.Location = New System.Drawing.Point(141, 6)
        Me.Txtvalorporfuncionario.Name = "Txtvalorporfuncionario"
        Me.Txtvalorporfuncionario.Size = New System.Drawing.Size(91, 20)
        Me.Txtvalorporfuncionario.TabIndex = 51
        Me.Txtvalorporfuncionario.Text = "0,00"
        Me.Txtvalorporfuncionario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 13)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "Valor por Funcionário:  R$"
        '
        'cmdgravaversaoservidor
        '
        Me.cmdgravaversaoservidor.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdgravaversaoservidor.Image = CType(resources.GetObject("cmdgravaversaoservidor.Image"), System.Drawing.Image)
        Me.cmdgravaversaoservidor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdgravaversaoservidor.Location = New System.Drawing.Point(2, 86)
        Me.cmdgravaversaoservidor.Name = "cmdgravaversaoservidor"
        Me.cmdgravaversaoservidor.Size = New System.Drawing.Size(231, 28)
        Me.cmdgravaversaoservidor.TabIndex = 49
        Me.cmdgravaversaoservidor.Text = "Gravar Versão e Valor no Servidor"
        Me.cmdgravaversaoservidor.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(268, 13)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Versão do Sistema:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(280, 575)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(164, 20)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Pressione [ESC] para Sair"
        '
        'lblversao
        '
        Me.lblversao.AutoSize = True
        Me.lblversao.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversao.ForeColor = System.Drawing.Color.Green
        Me.lblversao.Location = New System.Drawing.Point(287, 38)
        Me.lblversao.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblversao.Name = "lblversao"
        Me.lblversao.Size = New System.Drawing.Size(88, 24)
        Me.lblversao.TabIndex = 41
        Me.lblversao.Text = "10.2.2.1"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 13)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(5, 7, 5, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(248, 111)
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(90, 279)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.suporte-sistema.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(45, 224)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(431, 45)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Mistral", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(434, 1)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 76)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "X"
        '
        'lblnomeaplicativo
        '
        Me.lblnomeaplicativo.BackColor = System.Drawing.Color.Transparent
        Me.lblnomeaplicativo.Font = New System.Drawing.Font("Carter One", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomeaplicativo.ForeColor = System.Drawing.Color.Green
        Me.lblnomeaplicativo.Location = New System.Drawing.Point(22, 142)
        Me.lblnomeaplicativo.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblnomeaplicativo.Name = "lblnomeaplicativo"
        Me.lblnomeaplicativo.Size = New System.Drawing.Size(429, 71)
        Me.lblnomeaplicativo.TabIndex = 42
        Me.lblnomeaplicativo.Text = "Carbon Services"
        '
        'Tabopcoesajuda
        '
        Me.Tabopcoesajuda.Controls.Add(Me.TabPage1)
        Me.Tabopcoesajuda.Controls.Add(Me.TabPage2)
        Me.Tabopcoesajuda.Controls.Add(Me.TabPage3)
        Me.Tabopcoesajuda.Controls.Add(Me.TabPage4)
        Me.Tabopcoesajuda.Location = New System.Drawing.Point(16, 4)
        Me.Tabopcoesajuda.Name = "Tabopcoesajuda"
        Me.Tabopcoesajuda.SelectedIndex = 0
        Me.Tabopcoesajuda.Size = New System.Drawing.Size(556, 352)
        Me.Tabopcoesajuda.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.frameabout)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(548, 326)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sobre o Sistema"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.frameatualiza)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(548, 326)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Atualizar o Sistema"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frameatualiza
        '
        Me.frameatualiza.BackgroundImage = CType(resources.GetObject("frameatualiza.BackgroundImage"), System.Drawing.Image)
        Me.frameatualiza.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameatualiza.Controls.Add(Me.Chkverificatualizacao)
        Me.frameatualiza.Controls.Add(Me.chkgravarestauraconfiguracoes)
        Me.frameatualiza.Controls.Add(Me.ProgressBar1)
        Me.frameatualiza.Controls.Add(Me.lblversaoservidor)
        Me.frameatualiza.Controls.Add(Me.lblversaoatual)
        Me.frameatualiza.Controls.Add(Me.Label10)
        Me.frameatualiza.Controls.Add(Me.Label11)
        Me.frameatualiza.Controls.Add(Me.cmdatualiza)
        Me.frameatualiza.Controls.Add(Me.Label12)
        Me.frameatualiza.Location = New System.Drawing.Point(29, 7)
        Me.frameatualiza.Margin = New System.Windows.Forms.Padding(5, 7, 5, 7)
        Me.frameatualiza.Name = "frameatualiza"
        Me.frameatualiza.Size = New System.Drawing.Size(475, 301)
        Me.frameatualiza.TabIndex = 2
        '
        'Chkverificatualizacao
        '
        Me.Chkverificatualizacao.AutoSize = True
        Me.Chkverificatualizacao.Location = New System.Drawing.Point(235, 198)
        Me.Chkverificatualizacao.Name = "Chkverificatualizacao"
        Me.Chkverificatualizacao.Size = New System.Drawing.Size(220, 17)
        Me.Chkverificatualizacao.TabIndex = 61
        Me.Chkverificatualizacao.Text = "Verificar Atualizações ao Iniciar o sistema"
        Me.Chkverificatualizacao.UseVisualStyleBackColor = True
        '
        'chkgravarestauraconfiguracoes
        '
        Me.chkgravarestauraconfiguracoes.AutoSize = True
        Me.chkgravarestauraconfiguracoes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkgravarestauraconfiguracoes.Location = New System.Drawing.Point(18, 198)
        Me.chkgravarestauraconfiguracoes.Name = "chkgravarestauraconfiguracoes"
        Me.chkgravarestauraconfiguracoes.Size = New System.Drawing.Size(219, 17)
        Me.chkgravarestauraconfiguracoes.TabIndex = 56
        Me.chkgravarestauraconfiguracoes.Text = "Gravar e Restaurar Configurações Atuais"
        Me.chkgravarestauraconfiguracoes.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 166)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(437, 26)
        Me.ProgressBar1.TabIndex = 55
        '
        'lblversaoservidor
        '
        Me.lblversaoservidor.AutoSize = True
        Me.lblversaoservidor.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversaoservidor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblversaoservidor.Location = New System.Drawing.Point(296, 118)
        Me.lblversaoservidor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblversaoservidor.Name = "lblversaoservidor"
        Me.lblversaoservidor.Size = New System.Drawing.Size(44, 25)
        Me.lblversaoservidor.TabIndex = 54
        Me.lblversaoservidor.Text = "xxxx"
        '
        'lblversaoatual
        '
        Me.lblversaoatual.AutoSize = True
        Me.lblversaoatual.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversaoatual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblversaoatual.Location = New System.Drawing.Point(293, 86)
        Me.lblversaoatual.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblversaoatual.Name = "lblversaoatual"
        Me.lblversaoatual.Size = New System.Drawing.Size(57, 25)
        Me.lblversaoatual.TabIndex = 53
        Me.lblversaoatual.Text = "yyyyy"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(135, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "Versão Servidor:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(134, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Versão Atual:"
        '
        'cmdatualiza
        '
        Me.cmdatualiza.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdatualiza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdatualiza.Image = CType(resources.GetObject("cmdatualiza.Image"), System.Drawing.Image)
        Me.cmdatualiza.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdatualiza.Location = New System.Drawing.Point(18, 221)
        Me.cmdatualiza.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdatualiza.Name = "cmdatualiza"
        Me.cmdatualiza.Size = New System.Drawing.Size(437, 74)
        Me.cmdatualiza.TabIndex = 48
        Me.cmdatualiza.Text = "&Atualizar"
        Me.cmdatualiza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdatualiza.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Carter One", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(132, 45)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(319, 42)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Atualização de Sistema"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtzap)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Combomotivo)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Cmdenviamensagem)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Txtnome)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Txtemail)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Txtmensagem)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(548, 326)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Contactar o Suporte"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtzap
        '
        Me.txtzap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtzap.Location = New System.Drawing.Point(386, 65)
        Me.txtzap.Mask = "(99)0 0000-0000"
        Me.txtzap.Name = "txtzap"
        Me.txtzap.Size = New System.Drawing.Size(132, 20)
        Me.txtzap.TabIndex = 2
        Me.txtzap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(271, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Número do WhatsApp:"
        '
        'Combomotivo
        '
        Me.Combomotivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combomotivo.FormattingEnabled = True
        Me.Combomotivo.Items.AddRange(New Object() {"DÚVIDAS OPERACIONAIS", "SOLICITAR CORREÇÃO", "FALE COM O DESENVOLVEDOR", "COMENTÁRIOS E SUGESTÕES", "RECLAMAÇÃO", "CANCELAMENTO", "OUTROS"})
        Me.Combomotivo.Location = New System.Drawing.Point(53, 65)
        Me.Combomotivo.Name = "Combomotivo"
        Me.Combomotivo.Size = New System.Drawing.Size(212, 21)
        Me.Combomotivo.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Motivo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(249, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "SUPORTE CARBON SYSTEM"
        '
        'Cmdenviamensagem
        '
        Me.Cmdenviamensagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdenviamensagem.Image = CType(resources.GetObject("Cmdenviamensagem.Image"), System.Drawing.Image)
        Me.Cmdenviamensagem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdenviamensagem.Location = New System.Drawing.Point(8, 290)
        Me.Cmdenviamensagem.Name = "Cmdenviamensagem"
        Me.Cmdenviamensagem.Size = New System.Drawing.Size(520, 29)
        Me.Cmdenviamensagem.TabIndex = 5
        Me.Cmdenviamensagem.Text = "&ENVIAR MENSAGEM"
        Me.Cmdenviamensagem.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Mensagem:"
        '
        'Txtnome
        '
        Me.Txtnome.Location = New System.Drawing.Point(99, 38)
        Me.Txtnome.Name = "Txtnome"
        Me.Txtnome.Size = New System.Drawing.Size(419, 20)
        Me.Txtnome.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Digite seu Nome:"
        '
        'Txtemail
        '
        Me.Txtemail.Location = New System.Drawing.Point(129, 265)
        Me.Txtemail.Name = "Txtemail"
        Me.Txtemail.Size = New System.Drawing.Size(389, 20)
        Me.Txtemail.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 268)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Responder no E-mail:"
        '
        'Txtmensagem
        '
        Me.Txtmensagem.Location = New System.Drawing.Point(8, 114)
        Me.Txtmensagem.Multiline = True
        Me.Txtmensagem.Name = "Txtmensagem"
        Me.Txtmensagem.Size = New System.Drawing.Size(510, 137)
        Me.Txtmensagem.TabIndex = 3
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.ListaLeitoresCompativeis)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(548, 326)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Leitores Compatíveis"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(130, 287)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(245, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Clique para visitar o site do Fabricante/Fornecedor"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(98, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(331, 25)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Leitores Biométricos Compatíveis"
        '
        'ListaLeitoresCompativeis
        '
        Me.ListaLeitoresCompativeis.HideSelection = False
        Me.ListaLeitoresCompativeis.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4})
        Me.ListaLeitoresCompativeis.LargeImageList = Me.ImageList1
        Me.ListaLeitoresCompativeis.Location = New System.Drawing.Point(135, 53)
        Me.ListaLeitoresCompativeis.Name = "ListaLeitoresCompativeis"
        Me.ListaLeitoresCompativeis.Size = New System.Drawing.Size(237, 224)
        Me.ListaLeitoresCompativeis.TabIndex = 0
        Me.ListaLeitoresCompativeis.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "about-01.jpg")
        Me.ImageList1.Images.SetKeyName(1, "about-02.jpg")
        Me.ImageList1.Images.SetKeyName(2, "about-03.jpg")
        Me.ImageList1.Images.SetKeyName(3, "about-04.jpg")
        '
        'epErro
        '
        Me.epErro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epErro.ContainerControl = Me
        '
        'FrmSobre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(576, 362)
        Me.Controls.Add(Me.Tabopcoesajuda)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSobre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sobre o ..."
        Me.frameabout.ResumeLayout(False)
        Me.frameabout.PerformLayout()
        Me.Framegravaconfiguracoes.ResumeLayout(False)
        Me.Framegravaconfiguracoes.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabopcoesajuda.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.frameatualiza.ResumeLayout(False)
        Me.frameatualiza.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.epErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frameabout As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblnomeaplicativo As Label
    Friend WithEvents lblversao As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents Tabopcoesajuda As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label5 As Label
    Friend WithEvents Cmdenviamensagem As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Txtnome As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Txtemail As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Txtmensagem As TextBox
    Friend WithEvents Combomotivo As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtzap As MaskedTextBox
    Friend WithEvents epErro As ErrorProvider
    Friend WithEvents frameatualiza As Panel
    Friend WithEvents chkgravarestauraconfiguracoes As CheckBox
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lblversaoservidor As Label
    Friend WithEvents lblversaoatual As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents cmdatualiza As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents cmdgravaversaoservidor As Button
    Friend WithEvents Framegravaconfiguracoes As Panel
    Friend WithEvents Txtvalorporfuncionario As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents ListaLeitoresCompativeis As ListView
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Txtversaoemissor As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Chkverificatualizacao As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
End Class
