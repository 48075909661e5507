<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MelnoRo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MelnoRo))
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.Taborigemfoto = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.FrameCaptura = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.VideoSourcePlayer1 = New AForge.Controls.VideoSourcePlayer()
        Me.picfoto = New System.Windows.Forms.PictureBox()
        Me.cmdcancelawebcam = New System.Windows.Forms.Button()
        Me.cmdcapturar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboVideoSource = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Framecaminho = New System.Windows.Forms.Panel()
        Me.Cmdcancela2 = New System.Windows.Forms.Button()
        Me.Txtcaminhoimagem = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Piccarregafoto = New System.Windows.Forms.Button()
        Me.frameprincipal.SuspendLayout()
        Me.Taborigemfoto.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.FrameCaptura.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Framecaminho.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.Controls.Add(Me.Taborigemfoto)
        Me.frameprincipal.Location = New System.Drawing.Point(15, 5)
        Me.frameprincipal.Margin = New System.Windows.Forms.Padding(5)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(305, 202)
        Me.frameprincipal.TabIndex = 2
        '
        'Taborigemfoto
        '
        Me.Taborigemfoto.Controls.Add(Me.TabPage1)
        Me.Taborigemfoto.Controls.Add(Me.TabPage2)
        Me.Taborigemfoto.Location = New System.Drawing.Point(3, 3)
        Me.Taborigemfoto.Name = "Taborigemfoto"
        Me.Taborigemfoto.SelectedIndex = 0
        Me.Taborigemfoto.Size = New System.Drawing.Size(300, 195)
        Me.Taborigemfoto.TabIndex = 43
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FrameCaptura)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(292, 169)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Capturar Imagem"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FrameCaptura
        '
        Me.FrameCaptura.Controls.Add(Me.PictureBox1)
        Me.FrameCaptura.Controls.Add(Me.VideoSourcePlayer1)
        Me.FrameCaptura.Controls.Add(Me.picfoto)
        Me.FrameCaptura.Controls.Add(Me.cmdcancelawebcam)
        Me.FrameCaptura.Controls.Add(Me.cmdcapturar)
        Me.FrameCaptura.Controls.Add(Me.Label3)
        Me.FrameCaptura.Controls.Add(Me.cboVideoSource)
        Me.FrameCaptura.Location = New System.Drawing.Point(5, 3)
        Me.FrameCaptura.Name = "FrameCaptura"
        Me.FrameCaptura.Size = New System.Drawing.Size(291, 166)
        Me.FrameCaptura.TabIndex = 42
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(186, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(45, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'VideoSourcePlayer1
        '
        Me.VideoSourcePlayer1.Enabled = False
        Me.VideoSourcePlayer1.Location = New System.Drawing.Point(11, 0)
        Me.VideoSourcePlayer1.Name = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.Size = New System.Drawing.Size(133, 132)
        Me.VideoSourcePlayer1.TabIndex = 37
        Me.VideoSourcePlayer1.Text = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.VideoSource = Nothing
        '
        'picfoto
        '
        Me.picfoto.BackColor = System.Drawing.Color.White
        Me.picfoto.BackgroundImage = CType(resources.GetObject("picfoto.BackgroundImage"), System.Drawing.Image)
        Me.picfoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picfoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto.Image = CType(resources.GetObject("picfoto.Image"), System.Drawing.Image)
        Me.picfoto.Location = New System.Drawing.Point(11, 3)
        Me.picfoto.Name = "picfoto"
        Me.picfoto.Size = New System.Drawing.Size(133, 129)
        Me.picfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto.TabIndex = 5
        Me.picfoto.TabStop = False
        Me.picfoto.Visible = False
        '
        'cmdcancelawebcam
        '
        Me.cmdcancelawebcam.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdcancelawebcam.ForeColor = System.Drawing.Color.Black
        Me.cmdcancelawebcam.Image = CType(resources.GetObject("cmdcancelawebcam.Image"), System.Drawing.Image)
        Me.cmdcancelawebcam.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcancelawebcam.Location = New System.Drawing.Point(150, 36)
        Me.cmdcancelawebcam.Name = "cmdcancelawebcam"
        Me.cmdcancelawebcam.Size = New System.Drawing.Size(123, 30)
        Me.cmdcancelawebcam.TabIndex = 36
        Me.cmdcancelawebcam.Text = "&Voltar"
        Me.cmdcancelawebcam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcancelawebcam.UseVisualStyleBackColor = True
        '
        'cmdcapturar
        '
        Me.cmdcapturar.Enabled = False
        Me.cmdcapturar.ForeColor = System.Drawing.Color.Black
        Me.cmdcapturar.Image = CType(resources.GetObject("cmdcapturar.Image"), System.Drawing.Image)
        Me.cmdcapturar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcapturar.Location = New System.Drawing.Point(150, 3)
        Me.cmdcapturar.Name = "cmdcapturar"
        Me.cmdcapturar.Size = New System.Drawing.Size(123, 30)
        Me.cmdcapturar.TabIndex = 24
        Me.cmdcapturar.Text = "&Capturar"
        Me.cmdcapturar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcapturar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(150, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Dispositivo de Captura:"
        '
        'cboVideoSource
        '
        Me.cboVideoSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideoSource.FormattingEnabled = True
        Me.cboVideoSource.Location = New System.Drawing.Point(7, 138)
        Me.cboVideoSource.Name = "cboVideoSource"
        Me.cboVideoSource.Size = New System.Drawing.Size(266, 21)
        Me.cboVideoSource.TabIndex = 33
        Me.cboVideoSource.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Framecaminho)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(292, 169)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Selecionar Arquivo de Imagem"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Framecaminho
        '
        Me.Framecaminho.Controls.Add(Me.Cmdcancela2)
        Me.Framecaminho.Controls.Add(Me.Txtcaminhoimagem)
        Me.Framecaminho.Controls.Add(Me.Label5)
        Me.Framecaminho.Controls.Add(Me.Piccarregafoto)
        Me.Framecaminho.Location = New System.Drawing.Point(6, 26)
        Me.Framecaminho.Name = "Framecaminho"
        Me.Framecaminho.Size = New System.Drawing.Size(278, 123)
        Me.Framecaminho.TabIndex = 43
        '
        'Cmdcancela2
        '
        Me.Cmdcancela2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmdcancela2.ForeColor = System.Drawing.Color.Black
        Me.Cmdcancela2.Image = CType(resources.GetObject("Cmdcancela2.Image"), System.Drawing.Image)
        Me.Cmdcancela2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdcancela2.Location = New System.Drawing.Point(6, 90)
        Me.Cmdcancela2.Name = "Cmdcancela2"
        Me.Cmdcancela2.Size = New System.Drawing.Size(269, 30)
        Me.Cmdcancela2.TabIndex = 37
        Me.Cmdcancela2.Text = "&Voltar"
        Me.Cmdcancela2.UseVisualStyleBackColor = True
        '
        'Txtcaminhoimagem
        '
        Me.Txtcaminhoimagem.Location = New System.Drawing.Point(6, 27)
        Me.Txtcaminhoimagem.Name = "Txtcaminhoimagem"
        Me.Txtcaminhoimagem.Size = New System.Drawing.Size(269, 20)
        Me.Txtcaminhoimagem.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Caminho do Arquivo:"
        '
        'Piccarregafoto
        '
        Me.Piccarregafoto.Image = CType(resources.GetObject("Piccarregafoto.Image"), System.Drawing.Image)
        Me.Piccarregafoto.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Piccarregafoto.Location = New System.Drawing.Point(6, 53)
        Me.Piccarregafoto.Name = "Piccarregafoto"
        Me.Piccarregafoto.Size = New System.Drawing.Size(269, 31)
        Me.Piccarregafoto.TabIndex = 9
        Me.Piccarregafoto.Text = "Buscar Imagem no Computador"
        Me.Piccarregafoto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Piccarregafoto.UseVisualStyleBackColor = True
        '
        'MelnoRo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.frameprincipal)
        Me.Name = "MelnoRo"
        Me.Size = New System.Drawing.Size(327, 214)
        Me.frameprincipal.ResumeLayout(False)
        Me.Taborigemfoto.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.FrameCaptura.ResumeLayout(False)
        Me.FrameCaptura.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Framecaminho.ResumeLayout(False)
        Me.Framecaminho.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frameprincipal As System.Windows.Forms.Panel
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
    Friend WithEvents FrameCaptura As System.Windows.Forms.Panel
    Friend WithEvents cmdcancelawebcam As System.Windows.Forms.Button
    Friend WithEvents cmdcapturar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboVideoSource As System.Windows.Forms.ComboBox
    Friend WithEvents Framecaminho As System.Windows.Forms.Panel
    Friend WithEvents Txtcaminhoimagem As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Piccarregafoto As System.Windows.Forms.Button
    Friend WithEvents Taborigemfoto As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents VideoSourcePlayer1 As AForge.Controls.VideoSourcePlayer
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Cmdcancela2 As System.Windows.Forms.Button
End Class
