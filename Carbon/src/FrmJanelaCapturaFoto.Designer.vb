Imports AForge
Imports AForge.Video
Imports AForge.Video.DirectShow


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJanelaCapturaFoto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJanelaCapturaFoto))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.Framefoto = New System.Windows.Forms.Panel()
        Me.Picexcluifoto = New System.Windows.Forms.Button()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.cmdconfirmabusca = New System.Windows.Forms.Button()
        Me.cmdsair = New System.Windows.Forms.Button()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblnome = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Frameopcoes = New System.Windows.Forms.Panel()
        Me.Framecaminho = New System.Windows.Forms.Panel()
        Me.Txtcaminhoimagem = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Piccarregafoto = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Optviaarquivo = New System.Windows.Forms.RadioButton()
        Me.OptviaWebcam = New System.Windows.Forms.RadioButton()
        Me.FrameCaptura = New System.Windows.Forms.Panel()
        Me.cmdcancelawebcam = New System.Windows.Forms.Button()
        Me.VideoSourcePlayer1 = New AForge.Controls.VideoSourcePlayer()
        Me.cmdcapturar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboVideoSource = New System.Windows.Forms.ComboBox()
        Me.cmdwebcam = New System.Windows.Forms.Button()
        Me.frameprincipal.SuspendLayout()
        Me.Framefoto.SuspendLayout()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frameopcoes.SuspendLayout()
        Me.Framecaminho.SuspendLayout()
        Me.FrameCaptura.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.Controls.Add(Me.Framefoto)
        Me.frameprincipal.Controls.Add(Me.cmdconfirmabusca)
        Me.frameprincipal.Controls.Add(Me.cmdsair)
        Me.frameprincipal.Controls.Add(Me.lbltipo)
        Me.frameprincipal.Controls.Add(Me.Label2)
        Me.frameprincipal.Controls.Add(Me.lblnome)
        Me.frameprincipal.Controls.Add(Me.Label1)
        Me.frameprincipal.Controls.Add(Me.lblcodigo)
        Me.frameprincipal.Controls.Add(Me.FrameCaptura)
        Me.frameprincipal.Controls.Add(Me.Frameopcoes)
        Me.frameprincipal.Location = New System.Drawing.Point(5, 4)
        Me.frameprincipal.Margin = New System.Windows.Forms.Padding(5)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(731, 257)
        Me.frameprincipal.TabIndex = 1
        '
        'Framefoto
        '
        Me.Framefoto.Controls.Add(Me.Picexcluifoto)
        Me.Framefoto.Controls.Add(Me.picfoto)
        Me.Framefoto.Location = New System.Drawing.Point(493, 79)
        Me.Framefoto.Name = "Framefoto"
        Me.Framefoto.Size = New System.Drawing.Size(152, 171)
        Me.Framefoto.TabIndex = 40
        '
        'Picexcluifoto
        '
        Me.Picexcluifoto.Image = CType(resources.GetObject("Picexcluifoto.Image"), System.Drawing.Image)
        Me.Picexcluifoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Picexcluifoto.Location = New System.Drawing.Point(5, 132)
        Me.Picexcluifoto.Name = "Picexcluifoto"
        Me.Picexcluifoto.Size = New System.Drawing.Size(134, 20)
        Me.Picexcluifoto.TabIndex = 11
        Me.Picexcluifoto.Text = "Excluir Foto"
        Me.Picexcluifoto.UseVisualStyleBackColor = True
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImage = CType(resources.GetObject("picfoto.BackgroundImage"), System.Drawing.Image)
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(5, 16)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(134, 113)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 5
        Me.picfoto.TabStop = False
        '
        'cmdconfirmabusca
        '
        Me.cmdconfirmabusca.ForeColor = System.Drawing.Color.Black
        Me.cmdconfirmabusca.Image = CType(resources.GetObject("cmdconfirmabusca.Image"), System.Drawing.Image)
        Me.cmdconfirmabusca.Location = New System.Drawing.Point(473, 21)
        Me.cmdconfirmabusca.Name = "cmdconfirmabusca"
        Me.cmdconfirmabusca.Size = New System.Drawing.Size(88, 48)
        Me.cmdconfirmabusca.TabIndex = 19
        Me.cmdconfirmabusca.Text = "&Salvar"
        Me.cmdconfirmabusca.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdconfirmabusca.UseVisualStyleBackColor = True
        '
        'cmdsair
        '
        Me.cmdsair.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdsair.ForeColor = System.Drawing.Color.Black
        Me.cmdsair.Image = CType(resources.GetObject("cmdsair.Image"), System.Drawing.Image)
        Me.cmdsair.Location = New System.Drawing.Point(567, 22)
        Me.cmdsair.Name = "cmdsair"
        Me.cmdsair.Size = New System.Drawing.Size(88, 47)
        Me.cmdsair.TabIndex = 20
        Me.cmdsair.Text = "&Sair"
        Me.cmdsair.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdsair.UseVisualStyleBackColor = True
        '
        'lbltipo
        '
        Me.lbltipo.AutoSize = True
        Me.lbltipo.Location = New System.Drawing.Point(385, 21)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(13, 13)
        Me.lbltipo.TabIndex = 26
        Me.lbltipo.Text = "1"
        Me.lbltipo.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(67, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 23)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "-"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblnome
        '
        Me.lblnome.AutoSize = True
        Me.lblnome.Location = New System.Drawing.Point(83, 237)
        Me.lblnome.Name = "lblnome"
        Me.lblnome.Size = New System.Drawing.Size(13, 13)
        Me.lblnome.TabIndex = 29
        Me.lblnome.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 29)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Capturar Imagem"
        '
        'lblcodigo
        '
        Me.lblcodigo.Location = New System.Drawing.Point(17, 231)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(60, 25)
        Me.lblcodigo.TabIndex = 28
        Me.lblcodigo.Text = "1"
        Me.lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frameopcoes
        '
        Me.Frameopcoes.Controls.Add(Me.Framecaminho)
        Me.Frameopcoes.Controls.Add(Me.Label4)
        Me.Frameopcoes.Controls.Add(Me.Optviaarquivo)
        Me.Frameopcoes.Controls.Add(Me.OptviaWebcam)
        Me.Frameopcoes.Location = New System.Drawing.Point(24, 37)
        Me.Frameopcoes.Name = "Frameopcoes"
        Me.Frameopcoes.Size = New System.Drawing.Size(432, 119)
        Me.Frameopcoes.TabIndex = 42
        '
        'Framecaminho
        '
        Me.Framecaminho.Controls.Add(Me.Txtcaminhoimagem)
        Me.Framecaminho.Controls.Add(Me.Label5)
        Me.Framecaminho.Controls.Add(Me.Piccarregafoto)
        Me.Framecaminho.Location = New System.Drawing.Point(6, 71)
        Me.Framecaminho.Name = "Framecaminho"
        Me.Framecaminho.Size = New System.Drawing.Size(423, 39)
        Me.Framecaminho.TabIndex = 43
        '
        'Txtcaminhoimagem
        '
        Me.Txtcaminhoimagem.Location = New System.Drawing.Point(60, 8)
        Me.Txtcaminhoimagem.Name = "Txtcaminhoimagem"
        Me.Txtcaminhoimagem.Size = New System.Drawing.Size(235, 20)
        Me.Txtcaminhoimagem.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Caminho:"
        '
        'Piccarregafoto
        '
        Me.Piccarregafoto.Image = CType(resources.GetObject("Piccarregafoto.Image"), System.Drawing.Image)
        Me.Piccarregafoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Piccarregafoto.Location = New System.Drawing.Point(301, 8)
        Me.Piccarregafoto.Name = "Piccarregafoto"
        Me.Piccarregafoto.Size = New System.Drawing.Size(105, 20)
        Me.Piccarregafoto.TabIndex = 9
        Me.Piccarregafoto.Text = "Buscar Imagem"
        Me.Piccarregafoto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Piccarregafoto.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(156, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Selecione a Origem do Arquivo:"
        '
        'Optviaarquivo
        '
        Me.Optviaarquivo.AutoSize = True
        Me.Optviaarquivo.Checked = True
        Me.Optviaarquivo.Location = New System.Drawing.Point(13, 25)
        Me.Optviaarquivo.Name = "Optviaarquivo"
        Me.Optviaarquivo.Size = New System.Drawing.Size(181, 17)
        Me.Optviaarquivo.TabIndex = 37
        Me.Optviaarquivo.TabStop = True
        Me.Optviaarquivo.Text = "Selecioar arquivo no computador"
        Me.Optviaarquivo.UseVisualStyleBackColor = True
        '
        'OptviaWebcam
        '
        Me.OptviaWebcam.AutoSize = True
        Me.OptviaWebcam.Location = New System.Drawing.Point(13, 48)
        Me.OptviaWebcam.Name = "OptviaWebcam"
        Me.OptviaWebcam.Size = New System.Drawing.Size(131, 17)
        Me.OptviaWebcam.TabIndex = 38
        Me.OptviaWebcam.Text = "Tirar foto via WebCam"
        Me.OptviaWebcam.UseVisualStyleBackColor = True
        '
        'FrameCaptura
        '
        Me.FrameCaptura.Controls.Add(Me.cmdcancelawebcam)
        Me.FrameCaptura.Controls.Add(Me.VideoSourcePlayer1)
        Me.FrameCaptura.Controls.Add(Me.cmdcapturar)
        Me.FrameCaptura.Controls.Add(Me.Label3)
        Me.FrameCaptura.Controls.Add(Me.cboVideoSource)
        Me.FrameCaptura.Location = New System.Drawing.Point(13, 42)
        Me.FrameCaptura.Name = "FrameCaptura"
        Me.FrameCaptura.Size = New System.Drawing.Size(456, 190)
        Me.FrameCaptura.TabIndex = 42
        Me.FrameCaptura.Visible = False
        '
        'cmdcancelawebcam
        '
        Me.cmdcancelawebcam.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdcancelawebcam.ForeColor = System.Drawing.Color.Black
        Me.cmdcancelawebcam.Image = CType(resources.GetObject("cmdcancelawebcam.Image"), System.Drawing.Image)
        Me.cmdcancelawebcam.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcancelawebcam.Location = New System.Drawing.Point(140, 120)
        Me.cmdcancelawebcam.Name = "cmdcancelawebcam"
        Me.cmdcancelawebcam.Size = New System.Drawing.Size(88, 30)
        Me.cmdcancelawebcam.TabIndex = 36
        Me.cmdcancelawebcam.Text = "&Cancelar"
        Me.cmdcancelawebcam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcancelawebcam.UseVisualStyleBackColor = True
        '
        'VideoSourcePlayer1
        '
        Me.VideoSourcePlayer1.Enabled = False
        Me.VideoSourcePlayer1.Location = New System.Drawing.Point(268, 18)
        Me.VideoSourcePlayer1.Name = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.Size = New System.Drawing.Size(133, 132)
        Me.VideoSourcePlayer1.TabIndex = 35
        Me.VideoSourcePlayer1.Text = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.VideoSource = Nothing
        '
        'cmdcapturar
        '
        Me.cmdcapturar.Enabled = False
        Me.cmdcapturar.ForeColor = System.Drawing.Color.Black
        Me.cmdcapturar.Image = CType(resources.GetObject("cmdcapturar.Image"), System.Drawing.Image)
        Me.cmdcapturar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcapturar.Location = New System.Drawing.Point(11, 120)
        Me.cmdcapturar.Name = "cmdcapturar"
        Me.cmdcapturar.Size = New System.Drawing.Size(123, 30)
        Me.cmdcapturar.TabIndex = 24
        Me.cmdcapturar.Text = "&Capturar"
        Me.cmdcapturar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcapturar.UseVisualStyleBackColor = True
        Me.cmdcapturar.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Origem:"
        '
        'cboVideoSource
        '
        Me.cboVideoSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideoSource.FormattingEnabled = True
        Me.cboVideoSource.Location = New System.Drawing.Point(11, 168)
        Me.cboVideoSource.Name = "cboVideoSource"
        Me.cboVideoSource.Size = New System.Drawing.Size(432, 21)
        Me.cboVideoSource.TabIndex = 33
        Me.cboVideoSource.Visible = False
        '
        'cmdwebcam
        '
        Me.cmdwebcam.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdwebcam.ForeColor = System.Drawing.Color.Black
        Me.cmdwebcam.Image = CType(resources.GetObject("cmdwebcam.Image"), System.Drawing.Image)
        Me.cmdwebcam.Location = New System.Drawing.Point(615, 79)
        Me.cmdwebcam.Name = "cmdwebcam"
        Me.cmdwebcam.Size = New System.Drawing.Size(114, 117)
        Me.cmdwebcam.TabIndex = 21
        Me.cmdwebcam.Text = "&WebCam"
        Me.cmdwebcam.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdwebcam.UseVisualStyleBackColor = True
        '
        'FrmJanelaCapturaFoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 267)
        Me.Controls.Add(Me.frameprincipal)
        Me.Controls.Add(Me.cmdwebcam)
        Me.Name = "FrmJanelaCapturaFoto"
        Me.Text = "Capturar Imagem"
        Me.frameprincipal.ResumeLayout(False)
        Me.frameprincipal.PerformLayout()
        Me.Framefoto.ResumeLayout(False)
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frameopcoes.ResumeLayout(False)
        Me.Frameopcoes.PerformLayout()
        Me.Framecaminho.ResumeLayout(False)
        Me.Framecaminho.PerformLayout()
        Me.FrameCaptura.ResumeLayout(False)
        Me.FrameCaptura.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frameprincipal As System.Windows.Forms.Panel
    Friend WithEvents cboVideoSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblnome As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents cmdcapturar As System.Windows.Forms.Button
    Friend WithEvents cmdwebcam As System.Windows.Forms.Button
    Friend WithEvents cmdsair As System.Windows.Forms.Button
    Friend WithEvents cmdconfirmabusca As System.Windows.Forms.Button
    Friend WithEvents OptviaWebcam As System.Windows.Forms.RadioButton
    Friend WithEvents Optviaarquivo As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Framefoto As System.Windows.Forms.Panel
    Friend WithEvents Picexcluifoto As System.Windows.Forms.Button
    Friend WithEvents Piccarregafoto As System.Windows.Forms.Button
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
    Friend WithEvents Framecaminho As System.Windows.Forms.Panel
    Friend WithEvents Txtcaminhoimagem As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FrameCaptura As System.Windows.Forms.Panel
    Friend WithEvents Frameopcoes As System.Windows.Forms.Panel
    Friend WithEvents VideoSourcePlayer1 As AForge.Controls.VideoSourcePlayer
    Friend WithEvents cmdcancelawebcam As System.Windows.Forms.Button
End Class
