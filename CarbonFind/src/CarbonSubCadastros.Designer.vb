<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarbonSubCadastros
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
        Me.listasubcadastros = New System.Windows.Forms.ListView()
        Me.colcodigo = New System.Windows.Forms.ColumnHeader()
        Me.coldescricao = New System.Windows.Forms.ColumnHeader()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.frameedicao = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.lblmensagem = New System.Windows.Forms.Label()
        Me.cmdincluir = New System.Windows.Forms.Button()
        Me.cmdalterar = New System.Windows.Forms.Button()
        Me.cmdexcluir = New System.Windows.Forms.Button()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.frameedicao.SuspendLayout()
        Me.SuspendLayout()
        '
        'listasubcadastros
        '
        Me.listasubcadastros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colcodigo, Me.coldescricao})
        Me.listasubcadastros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listasubcadastros.FullRowSelect = True
        Me.listasubcadastros.GridLines = True
        Me.listasubcadastros.HideSelection = False
        Me.listasubcadastros.Location = New System.Drawing.Point(0, 28)
        Me.listasubcadastros.MultiSelect = False
        Me.listasubcadastros.Name = "listasubcadastros"
        Me.listasubcadastros.Size = New System.Drawing.Size(564, 208)
        Me.listasubcadastros.TabIndex = 1
        Me.listasubcadastros.UseCompatibleStateImageBehavior = False
        Me.listasubcadastros.View = System.Windows.Forms.View.Details
        '
        'colcodigo
        '
        Me.colcodigo.Text = "Código"
        Me.colcodigo.Width = 80
        '
        'coldescricao
        '
        Me.coldescricao.Text = "Descrição"
        Me.coldescricao.Width = 380
        '
        'lbltitulo
        '
        Me.lbltitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltitulo.Location = New System.Drawing.Point(0, 0)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(564, 28)
        Me.lbltitulo.TabIndex = 0
        Me.lbltitulo.Text = "Sub-cadastros"
        Me.lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frameedicao
        '
        Me.frameedicao.Controls.Add(Me.Label1)
        Me.frameedicao.Controls.Add(Me.txtdescricao)
        Me.frameedicao.Controls.Add(Me.lblmensagem)
        Me.frameedicao.Controls.Add(Me.cmdincluir)
        Me.frameedicao.Controls.Add(Me.cmdalterar)
        Me.frameedicao.Controls.Add(Me.cmdexcluir)
        Me.frameedicao.Controls.Add(Me.cmdfechar)
        Me.frameedicao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.frameedicao.Location = New System.Drawing.Point(0, 236)
        Me.frameedicao.Name = "frameedicao"
        Me.frameedicao.Size = New System.Drawing.Size(564, 70)
        Me.frameedicao.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrição:"
        '
        'txtdescricao
        '
        Me.txtdescricao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdescricao.Location = New System.Drawing.Point(70, 6)
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(488, 20)
        Me.txtdescricao.TabIndex = 1
        '
        'lblmensagem
        '
        Me.lblmensagem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmensagem.Location = New System.Drawing.Point(6, 42)
        Me.lblmensagem.Name = "lblmensagem"
        Me.lblmensagem.Size = New System.Drawing.Size(212, 16)
        Me.lblmensagem.TabIndex = 2
        '
        'cmdincluir
        '
        Me.cmdincluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdincluir.Location = New System.Drawing.Point(224, 36)
        Me.cmdincluir.Name = "cmdincluir"
        Me.cmdincluir.Size = New System.Drawing.Size(80, 26)
        Me.cmdincluir.TabIndex = 3
        Me.cmdincluir.Text = "Incluir"
        Me.cmdincluir.UseVisualStyleBackColor = True
        '
        'cmdalterar
        '
        Me.cmdalterar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdalterar.Location = New System.Drawing.Point(310, 36)
        Me.cmdalterar.Name = "cmdalterar"
        Me.cmdalterar.Size = New System.Drawing.Size(80, 26)
        Me.cmdalterar.TabIndex = 4
        Me.cmdalterar.Text = "Alterar"
        Me.cmdalterar.UseVisualStyleBackColor = True
        '
        'cmdexcluir
        '
        Me.cmdexcluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdexcluir.Location = New System.Drawing.Point(396, 36)
        Me.cmdexcluir.Name = "cmdexcluir"
        Me.cmdexcluir.Size = New System.Drawing.Size(80, 26)
        Me.cmdexcluir.TabIndex = 5
        Me.cmdexcluir.Text = "Excluir"
        Me.cmdexcluir.UseVisualStyleBackColor = True
        '
        'cmdfechar
        '
        Me.cmdfechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdfechar.Location = New System.Drawing.Point(482, 36)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(76, 26)
        Me.cmdfechar.TabIndex = 6
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'CarbonSubCadastros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.listasubcadastros)
        Me.Controls.Add(Me.frameedicao)
        Me.Controls.Add(Me.lbltitulo)
        Me.Name = "CarbonSubCadastros"
        Me.Size = New System.Drawing.Size(564, 306)
        Me.frameedicao.ResumeLayout(False)
        Me.frameedicao.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents listasubcadastros As System.Windows.Forms.ListView
    Friend WithEvents colcodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents coldescricao As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents frameedicao As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents lblmensagem As System.Windows.Forms.Label
    Friend WithEvents cmdincluir As System.Windows.Forms.Button
    Friend WithEvents cmdalterar As System.Windows.Forms.Button
    Friend WithEvents cmdexcluir As System.Windows.Forms.Button
    Friend WithEvents cmdfechar As System.Windows.Forms.Button
End Class
