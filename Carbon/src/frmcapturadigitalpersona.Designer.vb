<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcapturadigitalpersona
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcapturadigitalpersona))
        Me.pbFingerprint = New System.Windows.Forms.PictureBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtimpressaodigital = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblinstrucoes = New System.Windows.Forms.Label()
        Me.lblmarcaleitor = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdsaitelacaptura = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblnome = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdconcluir = New System.Windows.Forms.Button()
        Me.lblinstrucoes2 = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.cmdcapturar = New System.Windows.Forms.Button()
        CType(Me.pbFingerprint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbFingerprint
        '
        Me.pbFingerprint.Location = New System.Drawing.Point(487, 0)
        Me.pbFingerprint.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.pbFingerprint.Name = "pbFingerprint"
        Me.pbFingerprint.Size = New System.Drawing.Size(174, 157)
        Me.pbFingerprint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbFingerprint.TabIndex = 2
        Me.pbFingerprint.TabStop = False
        '
        'txtMessage
        '
        Me.txtMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtMessage.Location = New System.Drawing.Point(883, 458)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(457, 329)
        Me.txtMessage.TabIndex = 3
        Me.txtMessage.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Enabled = False
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.Location = New System.Drawing.Point(487, 160)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(174, 63)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancelar Captura"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtimpressaodigital
        '
        Me.txtimpressaodigital.Location = New System.Drawing.Point(120, 361)
        Me.txtimpressaodigital.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtimpressaodigital.Name = "txtimpressaodigital"
        Me.txtimpressaodigital.Size = New System.Drawing.Size(547, 32)
        Me.txtimpressaodigital.TabIndex = 6
        Me.txtimpressaodigital.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblinstrucoes)
        Me.Panel1.Controls.Add(Me.lblmarcaleitor)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(489, 129)
        Me.Panel1.TabIndex = 7
        '
        'lblinstrucoes
        '
        Me.lblinstrucoes.BackColor = System.Drawing.Color.Transparent
        Me.lblinstrucoes.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinstrucoes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblinstrucoes.Location = New System.Drawing.Point(113, 46)
        Me.lblinstrucoes.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblinstrucoes.Name = "lblinstrucoes"
        Me.lblinstrucoes.Size = New System.Drawing.Size(341, 66)
        Me.lblinstrucoes.TabIndex = 11
        Me.lblinstrucoes.Text = "Instruções:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selecione um dedo na imagem abaixo para iniciar a capt" &
    "ura da impressão digital."
        Me.lblinstrucoes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmarcaleitor
        '
        Me.lblmarcaleitor.AutoSize = True
        Me.lblmarcaleitor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmarcaleitor.Location = New System.Drawing.Point(331, 15)
        Me.lblmarcaleitor.Name = "lblmarcaleitor"
        Me.lblmarcaleitor.Size = New System.Drawing.Size(145, 25)
        Me.lblmarcaleitor.TabIndex = 9
        Me.lblmarcaleitor.Text = "(Digital Persona)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 15)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 89)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(100, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Capturar Impressão Digital"
        '
        'cmdsaitelacaptura
        '
        Me.cmdsaitelacaptura.Image = CType(resources.GetObject("cmdsaitelacaptura.Image"), System.Drawing.Image)
        Me.cmdsaitelacaptura.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsaitelacaptura.Location = New System.Drawing.Point(487, 296)
        Me.cmdsaitelacaptura.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdsaitelacaptura.Name = "cmdsaitelacaptura"
        Me.cmdsaitelacaptura.Size = New System.Drawing.Size(174, 63)
        Me.cmdsaitelacaptura.TabIndex = 8
        Me.cmdsaitelacaptura.Text = "&Sair"
        Me.cmdsaitelacaptura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(13, 347)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 25)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Nome:"
        '
        'lblnome
        '
        Me.lblnome.AutoSize = True
        Me.lblnome.BackColor = System.Drawing.Color.Transparent
        Me.lblnome.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnome.ForeColor = System.Drawing.Color.Navy
        Me.lblnome.Location = New System.Drawing.Point(85, 347)
        Me.lblnome.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblnome.Name = "lblnome"
        Me.lblnome.Size = New System.Drawing.Size(168, 25)
        Me.lblnome.TabIndex = 10
        Me.lblnome.Text = "nomedofuncionario"
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.BackColor = System.Drawing.Color.Transparent
        Me.lblcodigo.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigo.ForeColor = System.Drawing.Color.Navy
        Me.lblcodigo.Location = New System.Drawing.Point(419, 315)
        Me.lblcodigo.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(29, 20)
        Me.lblcodigo.TabIndex = 12
        Me.lblcodigo.Text = "00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(353, 315)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Código:"
        '
        'cmdconcluir
        '
        Me.cmdconcluir.Enabled = False
        Me.cmdconcluir.ForeColor = System.Drawing.Color.Green
        Me.cmdconcluir.Image = CType(resources.GetObject("cmdconcluir.Image"), System.Drawing.Image)
        Me.cmdconcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdconcluir.Location = New System.Drawing.Point(487, 225)
        Me.cmdconcluir.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdconcluir.Name = "cmdconcluir"
        Me.cmdconcluir.Size = New System.Drawing.Size(174, 63)
        Me.cmdconcluir.TabIndex = 13
        Me.cmdconcluir.Text = "&Concluir"
        Me.cmdconcluir.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'lblinstrucoes2
        '
        Me.lblinstrucoes2.BackColor = System.Drawing.Color.White
        Me.lblinstrucoes2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinstrucoes2.Location = New System.Drawing.Point(211, 258)
        Me.lblinstrucoes2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblinstrucoes2.Name = "lblinstrucoes2"
        Me.lblinstrucoes2.Size = New System.Drawing.Size(266, 57)
        Me.lblinstrucoes2.TabIndex = 14
        Me.lblinstrucoes2.Text = "Coloque e Remova o MESMO DEDO para concluir a captura..."
        Me.lblinstrucoes2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblinstrucoes2.Visible = False
        '
        'lbltipo
        '
        Me.lbltipo.AutoSize = True
        Me.lbltipo.BackColor = System.Drawing.Color.Transparent
        Me.lbltipo.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipo.ForeColor = System.Drawing.Color.Navy
        Me.lbltipo.Location = New System.Drawing.Point(297, 335)
        Me.lbltipo.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(29, 20)
        Me.lbltipo.TabIndex = 15
        Me.lbltipo.Text = "00"
        Me.lbltipo.Visible = False
        '
        'cmdcapturar
        '
        Me.cmdcapturar.Enabled = False
        Me.cmdcapturar.ForeColor = System.Drawing.Color.Green
        Me.cmdcapturar.Image = CType(resources.GetObject("cmdcapturar.Image"), System.Drawing.Image)
        Me.cmdcapturar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcapturar.Location = New System.Drawing.Point(487, 225)
        Me.cmdcapturar.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmdcapturar.Name = "cmdcapturar"
        Me.cmdcapturar.Size = New System.Drawing.Size(174, 64)
        Me.cmdcapturar.TabIndex = 16
        Me.cmdcapturar.Text = "&Capturar"
        Me.cmdcapturar.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdcapturar.Visible = False
        '
        'frmcapturadigitalpersona
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(670, 381)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdcapturar)
        Me.Controls.Add(Me.lbltipo)
        Me.Controls.Add(Me.lblinstrucoes2)
        Me.Controls.Add(Me.lblcodigo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblnome)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdsaitelacaptura)
        Me.Controls.Add(Me.txtimpressaodigital)
        Me.Controls.Add(Me.pbFingerprint)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmdconcluir)
        Me.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Name = "frmcapturadigitalpersona"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capturar Impressão Digital"
        CType(Me.pbFingerprint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pbFingerprint As PictureBox
    Private WithEvents txtMessage As TextBox
    Private WithEvents btnCancel As Button
    Friend WithEvents txtimpressaodigital As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents lblmarcaleitor As Label
    Friend WithEvents PictureBox1 As PictureBox
    Private WithEvents cmdsaitelacaptura As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblnome As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblinstrucoes As System.Windows.Forms.Label
    Private WithEvents cmdconcluir As System.Windows.Forms.Button
    Friend WithEvents lblinstrucoes2 As Label
    Friend WithEvents lbltipo As Label
    Private WithEvents cmdcapturar As System.Windows.Forms.Button
End Class
