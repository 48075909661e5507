Imports zalratec

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCadClientes
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmdSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Picexcluifoto As System.Windows.Forms.Button
    Friend WithEvents Piccapturafoto As System.Windows.Forms.Button
    Friend WithEvents Piccarregafoto As System.Windows.Forms.Button
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous one, so an image loaded
    ''' from a file or stream keeps its resources until it is disposed separately.
    ''' </summary>
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ErrorProvider keeps one message per control. Calling SetError with an empty string clears
    ''' the icon and message for that control.
    ''' </summary>
    Friend WithEvents epErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents opttipopessoa0 As System.Windows.Forms.RadioButton
    Friend WithEvents LblCNPJ As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared with Dim at class level, so this field is Private. Without WithEvents, no Handles
    ''' clause can bind to its events.
    ''' </summary>
    Dim classebuscaclientes As New Dadosclientes
    ''' <summary>
    ''' Same rule as the field above: Private.
    ''' </summary>
    Dim classebuscafotos As New DadosFotos

End Class
