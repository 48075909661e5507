Imports CarbonFind

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSubCadastros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSubCadastros))
        Me.FrameSubCaadstros = New System.Windows.Forms.Panel()
        Me.CarbonSubCadastros1 = New CarbonFind.CarbonSubCadastros()
        Me.FrameSubCaadstros.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameSubCaadstros
        '
        Me.FrameSubCaadstros.Controls.Add(Me.CarbonSubCadastros1)
        Me.FrameSubCaadstros.Location = New System.Drawing.Point(0, 2)
        Me.FrameSubCaadstros.Name = "FrameSubCaadstros"
        Me.FrameSubCaadstros.Size = New System.Drawing.Size(564, 315)
        Me.FrameSubCaadstros.TabIndex = 0
        '
        'CarbonSubCadastros1
        '
        Me.CarbonSubCadastros1.Location = New System.Drawing.Point(4, 11)
        Me.CarbonSubCadastros1.Name = "CarbonSubCadastros1"
        Me.CarbonSubCadastros1.Size = New System.Drawing.Size(564, 306)
        Me.CarbonSubCadastros1.TabIndex = 0
        '
        'FrmSubCadastros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 324)
        Me.Controls.Add(Me.FrameSubCaadstros)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSubCadastros"
        Me.Text = "Sub-cadastros"
        Me.FrameSubCaadstros.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FrameSubCaadstros As Panel
    Friend WithEvents CarbonSubCadastros1 As CarbonSubCadastros
End Class
