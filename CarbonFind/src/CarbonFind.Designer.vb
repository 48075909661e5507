<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarbonFind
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
        Me.listaresultado = New System.Windows.Forms.ListView()
        Me.framebusca = New System.Windows.Forms.Panel()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.combocampo = New System.Windows.Forms.ComboBox()
        Me.txtbusca = New System.Windows.Forms.TextBox()
        Me.cmdbuscar = New System.Windows.Forms.Button()
        Me.framecomandos = New System.Windows.Forms.Panel()
        Me.lblmensagem = New System.Windows.Forms.Label()
        Me.cmdselecionar = New System.Windows.Forms.Button()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.framebusca.SuspendLayout()
        Me.framecomandos.SuspendLayout()
        Me.SuspendLayout()
        '
        'listaresultado
        '
        Me.listaresultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listaresultado.FullRowSelect = True
        Me.listaresultado.GridLines = True
        Me.listaresultado.HideSelection = False
        Me.listaresultado.Location = New System.Drawing.Point(0, 60)
        Me.listaresultado.MultiSelect = False
        Me.listaresultado.Name = "listaresultado"
        Me.listaresultado.Size = New System.Drawing.Size(526, 171)
        Me.listaresultado.TabIndex = 1
        Me.listaresultado.UseCompatibleStateImageBehavior = False
        Me.listaresultado.View = System.Windows.Forms.View.Details
        '
        'framebusca
        '
        Me.framebusca.Controls.Add(Me.lbltitulo)
        Me.framebusca.Controls.Add(Me.combocampo)
        Me.framebusca.Controls.Add(Me.txtbusca)
        Me.framebusca.Controls.Add(Me.cmdbuscar)
        Me.framebusca.Dock = System.Windows.Forms.DockStyle.Top
        Me.framebusca.Location = New System.Drawing.Point(0, 0)
        Me.framebusca.Name = "framebusca"
        Me.framebusca.Size = New System.Drawing.Size(526, 60)
        Me.framebusca.TabIndex = 0
        '
        'lbltitulo
        '
        Me.lbltitulo.AutoSize = True
        Me.lbltitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltitulo.Location = New System.Drawing.Point(6, 6)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(134, 16)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Localizar Registros"
        '
        'combocampo
        '
        Me.combocampo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combocampo.Location = New System.Drawing.Point(6, 30)
        Me.combocampo.Name = "combocampo"
        Me.combocampo.Size = New System.Drawing.Size(130, 21)
        Me.combocampo.TabIndex = 2
        '
        'txtbusca
        '
        Me.txtbusca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbusca.Location = New System.Drawing.Point(142, 30)
        Me.txtbusca.Name = "txtbusca"
        Me.txtbusca.Size = New System.Drawing.Size(292, 20)
        Me.txtbusca.TabIndex = 0
        '
        'cmdbuscar
        '
        Me.cmdbuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdbuscar.Location = New System.Drawing.Point(440, 28)
        Me.cmdbuscar.Name = "cmdbuscar"
        Me.cmdbuscar.Size = New System.Drawing.Size(80, 24)
        Me.cmdbuscar.TabIndex = 1
        Me.cmdbuscar.Text = "Buscar"
        Me.cmdbuscar.UseVisualStyleBackColor = True
        '
        'framecomandos
        '
        Me.framecomandos.Controls.Add(Me.lblmensagem)
        Me.framecomandos.Controls.Add(Me.cmdselecionar)
        Me.framecomandos.Controls.Add(Me.cmdfechar)
        Me.framecomandos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.framecomandos.Location = New System.Drawing.Point(0, 231)
        Me.framecomandos.Name = "framecomandos"
        Me.framecomandos.Size = New System.Drawing.Size(526, 34)
        Me.framecomandos.TabIndex = 2
        '
        'lblmensagem
        '
        Me.lblmensagem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmensagem.Location = New System.Drawing.Point(6, 10)
        Me.lblmensagem.Name = "lblmensagem"
        Me.lblmensagem.Size = New System.Drawing.Size(342, 16)
        Me.lblmensagem.TabIndex = 0
        '
        'cmdselecionar
        '
        Me.cmdselecionar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdselecionar.Location = New System.Drawing.Point(354, 5)
        Me.cmdselecionar.Name = "cmdselecionar"
        Me.cmdselecionar.Size = New System.Drawing.Size(80, 24)
        Me.cmdselecionar.TabIndex = 1
        Me.cmdselecionar.Text = "Selecionar"
        Me.cmdselecionar.UseVisualStyleBackColor = True
        '
        'cmdfechar
        '
        Me.cmdfechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdfechar.Location = New System.Drawing.Point(440, 5)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(80, 24)
        Me.cmdfechar.TabIndex = 2
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'CarbonFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.listaresultado)
        Me.Controls.Add(Me.framecomandos)
        Me.Controls.Add(Me.framebusca)
        Me.Name = "CarbonFind"
        Me.Size = New System.Drawing.Size(526, 265)
        Me.framebusca.ResumeLayout(False)
        Me.framebusca.PerformLayout()
        Me.framecomandos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents listaresultado As System.Windows.Forms.ListView
    Friend WithEvents framebusca As System.Windows.Forms.Panel
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents combocampo As System.Windows.Forms.ComboBox
    Friend WithEvents txtbusca As System.Windows.Forms.TextBox
    Friend WithEvents cmdbuscar As System.Windows.Forms.Button
    Friend WithEvents framecomandos As System.Windows.Forms.Panel
    Friend WithEvents lblmensagem As System.Windows.Forms.Label
    Friend WithEvents cmdselecionar As System.Windows.Forms.Button
    Friend WithEvents cmdfechar As System.Windows.Forms.Button
End Class
