' Declares the designer half of a Windows Forms form: a toolbar of buttons and labels, panels of
' text boxes, a photo box with two buttons, an error provider, and two data-class instances
' created along with the form. Each control is Friend WithEvents, so handlers in the class can
' attach to it through Handles clauses, and other code in the same assembly can reach it.
Imports zalratec

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCadEmpresas
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label70 As Label
    Friend WithEvents txtobs As TextBox
    Friend WithEvents txtcodmunicipio2 As TextBox
    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents CmdNovo As ToolStripButton
    Friend WithEvents CmdVoltar As ToolStripButton
    Friend WithEvents CmdAvancar As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CmdLocalizar As ToolStripButton
    Friend WithEvents CmdSalvar As ToolStripButton
    Friend WithEvents CmdModificar As ToolStripButton
    Friend WithEvents CmdExcluir As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents CmdFechar As ToolStripButton
    Friend WithEvents Label71 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Picexcluifoto As Button
    Friend WithEvents Piccapturafoto As Button
    Friend WithEvents picfoto As PictureBox
    ''' <summary>
    ''' An ErrorProvider shows an icon beside a control once an error message is set for that
    ''' control, which suits flagging invalid input.
    ''' </summary>
    Friend WithEvents epErro As ErrorProvider
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Lblstatus As ToolStripLabel
    Friend WithEvents MelnoRo1 As Global.MelnoRo.MelnoRo
    Friend WithEvents Framedadosempresa As Panel
    Friend WithEvents txtcpfcontador As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtemail2 As TextBox
    Friend WithEvents Label45 As Label

    ''' <summary>
    ''' These two fields are Private and not WithEvents.
    ''' </summary>
    Dim classebuscaempresas As New Dadosempresas
    ''' <summary>
    ''' Both initializers run when the form is constructed, so each form instance gets its own
    ''' separate pair of objects.
    ''' </summary>
    Dim classebuscafotos As New DadosFotos
End Class
