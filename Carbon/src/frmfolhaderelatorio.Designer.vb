<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfolhaderelatorio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmfolhaderelatorio))
        Me.relatorio = New System.Drawing.Printing.PrintDocument()
        Me.frameprincipal = New System.Windows.Forms.Panel()
        Me.lblnumnavegador = New System.Windows.Forms.Label()
        Me.lblcaminhoafd = New System.Windows.Forms.Label()
        Me.BarraFerramentas = New System.Windows.Forms.ToolStrip()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdabrir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdimprimir = New System.Windows.Forms.ToolStripButton()
        Me.cmdvisualizar = New System.Windows.Forms.ToolStripButton()
        Me.cmdeditar = New System.Windows.Forms.ToolStripButton()
        Me.cmdenviaemail = New System.Windows.Forms.ToolStripButton()
        Me.cmdnavega0 = New System.Windows.Forms.ToolStripButton()
        Me.cmdnavega1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsair = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.txtrelatorio = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblinforelatorios2 = New System.Windows.Forms.Label()
        Me.lblinforelatorios1 = New System.Windows.Forms.Label()
        Me.lblinforelatorios0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.salvaarquivo = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.abrearquivo = New System.Windows.Forms.OpenFileDialog()
        Me.frameprincipal.SuspendLayout()
        Me.BarraFerramentas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameprincipal
        '
        Me.frameprincipal.AutoScroll = True
        Me.frameprincipal.AutoSize = true
        Me.frameprincipal.Controls.Add(Me.lblnumnavegador)
        Me.frameprincipal.Controls.Add(Me.lblcaminhoafd)
        Me.frameprincipal.Controls.Add(Me.BarraFerramentas)
        Me.frameprincipal.Controls.Add(Me.PrintPreviewControl1)
        Me.frameprincipal.Controls.Add(Me.txtrelatorio)
        Me.frameprincipal.Controls.Add(Me.Panel1)
        Me.frameprincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frameprincipal.Location = New System.Drawing.Point(0, 0)
        Me.frameprincipal.Name = "frameprincipal"
        Me.frameprincipal.Size = New System.Drawing.Size(1173, 701)
        Me.frameprincipal.TabIndex = 2
        '
        'lblnumnavegador
        '
        Me.lblnumnavegador.AutoSize = true
        Me.lblnumnavegador.Location = New System.Drawing.Point(140, 147)
        Me.lblnumnavegador.Name = "lblnumnavegador"
        Me.lblnumnavegador.Size = New System.Drawing.Size(25, 25)
        Me.lblnumnavegador.TabIndex = 30
        Me.lblnumnavegador.Text = "0"
        Me.lblnumnavegador.Visible = false
        '
        'lblcaminhoafd
        '
        Me.lblcaminhoafd.AutoSize = true
        Me.lblcaminhoafd.Location = New System.Drawing.Point(9, 147)
        Me.lblcaminhoafd.Name = "lblcaminhoafd"
        Me.lblcaminhoafd.Size = New System.Drawing.Size(25, 25)
        Me.lblcaminhoafd.TabIndex = 25
        Me.lblcaminhoafd.Text = "0"
        Me.lblcaminhoafd.Visible = false
        '
        'BarraFerramentas
        '
        Me.BarraFerramentas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BarraFerramentas.Dock = System.Windows.Forms.DockStyle.None
        Me.BarraFerramentas.Font = New System.Drawing.Font("Carter One", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarraFerramentas.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BarraFerramentas.ImageScalingSize = New System.Drawing.Size(8, 8)
        Me.BarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdsalvar, Me.cmdabrir, Me.ToolStripSeparator1, Me.cmdimprimir, Me.cmdvisualizar, Me.cmdeditar, Me.cmdenviaemail, Me.cmdnavega0, Me.cmdnavega1, Me.ToolStripSeparator2, Me.cmdsair})
        Me.BarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFerramentas.Name = "BarraFerramentas"
        Me.BarraFerramentas.Size = New System.Drawing.Size(1080, 155)
        Me.BarraFerramentas.Stretch = true
        Me.BarraFerramentas.TabIndex = 23
        Me.BarraFerramentas.Text = "ToolStrip1"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Image = CType(resources.GetObject("cmdsalvar.Image"),System.Drawing.Image)
        Me.cmdsalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(132, 152)
        Me.cmdsalvar.Text = "&Salvar em Arquivo"
        Me.cmdsalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdabrir
        '
        Me.cmdabrir.Image = CType(resources.GetObject("cmdabrir.Image"),System.Drawing.Image)
        Me.cmdabrir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdabrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdabrir.Name = "cmdabrir"
        Me.cmdabrir.Size = New System.Drawing.Size(132, 152)
        Me.cmdabrir.Text = "&Abrir Arquivo"
        Me.cmdabrir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdabrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 155)
        '
        'cmdimprimir
        '
        Me.cmdimprimir.Image = CType(resources.GetObject("cmdimprimir.Image"),System.Drawing.Image)
        Me.cmdimprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdimprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdimprimir.Name = "cmdimprimir"
        Me.cmdimprimir.Size = New System.Drawing.Size(132, 152)
        Me.cmdimprimir.Text = "&Imprimir"
        Me.cmdimprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdvisualizar
        '
        Me.cmdvisualizar.Image = CType(resources.GetObject("cmdvisualizar.Image"),System.Drawing.Image)
        Me.cmdvisualizar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdvisualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdvisualizar.Name = "cmdvisualizar"
        Me.cmdvisualizar.Size = New System.Drawing.Size(141, 152)
        Me.cmdvisualizar.Text = "&Visualizar Impressão"
        Me.cmdvisualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdeditar
        '
        Me.cmdeditar.Image = CType(resources.GetObject("cmdeditar.Image"),System.Drawing.Image)
        Me.cmdeditar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdeditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdeditar.Name = "cmdeditar"
        Me.cmdeditar.Size = New System.Drawing.Size(132, 152)
        Me.cmdeditar.Text = "&Editar"
        Me.cmdeditar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdeditar.Visible = false
        '
        'cmdenviaemail
        '
        Me.cmdenviaemail.Image = CType(resources.GetObject("cmdenviaemail.Image"),System.Drawing.Image)
        Me.cmdenviaemail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdenviaemail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdenviaemail.Name = "cmdenviaemail"
        Me.cmdenviaemail.Size = New System.Drawing.Size(132, 152)
        Me.cmdenviaemail.Text = "&Enviar via E-mail"
        Me.cmdenviaemail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdenviaemail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdnavega0
        '
        Me.cmdnavega0.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdnavega0.Image = CType(resources.GetObject("cmdnavega0.Image"),System.Drawing.Image)
        Me.cmdnavega0.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdnavega0.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnavega0.Name = "cmdnavega0"
        Me.cmdnavega0.Size = New System.Drawing.Size(132, 152)
        Me.cmdnavega0.Text = "Zoom +"
        '
        'cmdnavega1
        '
        Me.cmdnavega1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdnavega1.Image = CType(resources.GetObject("cmdnavega1.Image"),System.Drawing.Image)
        Me.cmdnavega1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdnavega1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnavega1.Name = "cmdnavega1"
        Me.cmdnavega1.Size = New System.Drawing.Size(132, 132)
        Me.cmdnavega1.Text = "Zoom -"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 155)
        '
        'cmdsair
        '
        Me.cmdsair.AutoSize = false
        Me.cmdsair.Image = CType(resources.GetObject("cmdsair.Image"),System.Drawing.Image)
        Me.cmdsair.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsair.Name = "cmdsair"
        Me.cmdsair.Size = New System.Drawing.Size(132, 152)
        Me.cmdsair.Text = "&Sair"
        Me.cmdsair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(1173, 600)
        Me.PrintPreviewControl1.TabIndex = 32
        '
        'txtrelatorio
        '
        Me.txtrelatorio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtrelatorio.BackColor = System.Drawing.Color.White
        Me.txtrelatorio.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrelatorio.Location = New System.Drawing.Point(0, 157)
        Me.txtrelatorio.Name = "txtrelatorio"
        Me.txtrelatorio.ReadOnly = true
        Me.txtrelatorio.Size = New System.Drawing.Size(1146, 22)
        Me.txtrelatorio.TabIndex = 33
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblinforelatorios2)
        Me.Panel1.Controls.Add(Me.lblinforelatorios1)
        Me.Panel1.Controls.Add(Me.lblinforelatorios0)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 600)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1173, 101)
        Me.Panel1.TabIndex = 34
        Me.Panel1.Visible = false
        '
        'lblinforelatorios2
        '
        Me.lblinforelatorios2.Location = New System.Drawing.Point(226, 61)
        Me.lblinforelatorios2.Name = "lblinforelatorios2"
        Me.lblinforelatorios2.Size = New System.Drawing.Size(659, 25)
        Me.lblinforelatorios2.TabIndex = 31
        Me.lblinforelatorios2.Visible = false
        '
        'lblinforelatorios1
        '
        Me.lblinforelatorios1.Location = New System.Drawing.Point(226, 36)
        Me.lblinforelatorios1.Name = "lblinforelatorios1"
        Me.lblinforelatorios1.Size = New System.Drawing.Size(659, 25)
        Me.lblinforelatorios1.TabIndex = 29
        Me.lblinforelatorios1.Visible = false
        '
        'lblinforelatorios0
        '
        Me.lblinforelatorios0.Location = New System.Drawing.Point(226, 11)
        Me.lblinforelatorios0.Name = "lblinforelatorios0"
        Me.lblinforelatorios0.Size = New System.Drawing.Size(659, 25)
        Me.lblinforelatorios0.TabIndex = 28
        Me.lblinforelatorios0.Text = "Não Há Informações Disponíveis - MelviVex -"
        Me.lblinforelatorios0.Visible = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 25)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Informações do Relatório:"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = true
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "RelatorioMelviVex"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = true
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"),System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = false
        '
        'abrearquivo
        '
        Me.abrearquivo.FileName = "OpenFileDialog1"
        '
        'frmfolhaderelatorio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10!, 25!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.AutoSize = true
        Me.ClientSize = New System.Drawing.Size(1173, 701)
        Me.Controls.Add(Me.frameprincipal)
        Me.Font = New System.Drawing.Font("Carter One", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frmfolhaderelatorio"
        Me.Text = "Relatorios MelviVex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.frameprincipal.ResumeLayout(false)
        Me.frameprincipal.PerformLayout
        Me.BarraFerramentas.ResumeLayout(false)
        Me.BarraFerramentas.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents relatorio As System.Drawing.Printing.PrintDocument
    Friend WithEvents frameprincipal As System.Windows.Forms.Panel
    Friend WithEvents BarraFerramentas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdabrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdvisualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdenviaemail As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdnavega0 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdnavega1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsair As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblcaminhoafd As System.Windows.Forms.Label
    Friend WithEvents lblinforelatorios1 As System.Windows.Forms.Label
    Friend WithEvents lblinforelatorios0 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblinforelatorios2 As System.Windows.Forms.Label
    Friend WithEvents lblnumnavegador As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents cmdeditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents salvaarquivo As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtrelatorio As System.Windows.Forms.TextBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents abrearquivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
