<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarbonCarregando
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
        Me.lblmensagem = New System.Windows.Forms.Label()
        Me.picimagem = New System.Windows.Forms.PictureBox()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.cmdcancelar = New System.Windows.Forms.Button()
        CType(Me.picimagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framecomandos.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblmensagem
        '
        Me.lblmensagem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmensagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblmensagem.Location = New System.Drawing.Point(110, 0)
        Me.lblmensagem.Name = "lblmensagem"
        Me.lblmensagem.Size = New System.Drawing.Size(260, 150)
        Me.lblmensagem.TabIndex = 0
        Me.lblmensagem.Text = "Carregando..."
        Me.lblmensagem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picimagem
        '
        Me.picimagem.Dock = System.Windows.Forms.DockStyle.Left
        Me.picimagem.Location = New System.Drawing.Point(0, 0)
        Me.picimagem.Name = "picimagem"
        Me.picimagem.Size = New System.Drawing.Size(110, 150)
        Me.picimagem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picimagem.TabIndex = 1
        Me.picimagem.TabStop = False
        Me.picimagem.Visible = False
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.cmdcancelar)
        Me.framecomandos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.framecomandos.Location = New System.Drawing.Point(0, 150)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(370, 34)
        Me.framecomandos.TabIndex = 2
        '
        'cmdcancelar
        '
        Me.cmdcancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdcancelar.Location = New System.Drawing.Point(284, 5)
        Me.cmdcancelar.Name = "cmdcancelar"
        Me.cmdcancelar.Size = New System.Drawing.Size(80, 24)
        Me.cmdcancelar.TabIndex = 0
        Me.cmdcancelar.Text = "Cancelar"
        Me.cmdcancelar.UseVisualStyleBackColor = True
        '
        'CarbonCarregando
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblmensagem)
        Me.Controls.Add(Me.picimagem)
        Me.Controls.Add(Me.framecomandos)
        Me.Name = "CarbonCarregando"
        Me.Size = New System.Drawing.Size(370, 184)
        CType(Me.picimagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framecomandos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblmensagem As System.Windows.Forms.Label
    Friend WithEvents picimagem As System.Windows.Forms.PictureBox
    Friend WithEvents framecomandos As System.Windows.Forms.Panel
    Friend WithEvents cmdcancelar As System.Windows.Forms.Button
End Class
