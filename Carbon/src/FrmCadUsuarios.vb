' Declares the controls of a Windows Forms form and three private data objects; the controls are
' WithEvents fields so that event handlers in other parts of this partial class can attach to them
' with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmCadUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If any WithEvents field is assigned a new instance, Handles-bound handlers move to that new
    ''' instance and detach from the old one.
    ''' </summary>
    Friend WithEvents Piccarregafoto As System.Windows.Forms.Button
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
    Friend WithEvents cmdpermissoes As System.Windows.Forms.Button
    Friend WithEvents cmdajustarsenhapasso1 As System.Windows.Forms.Button
    ''' <summary>
    ''' If both radio buttons share one container, checking one clears the other, so only one of the
    ''' two values can be chosen at a time.
    ''' </summary>
    Friend WithEvents optativo1 As System.Windows.Forms.RadioButton
    Friend WithEvents optativo0 As System.Windows.Forms.RadioButton
    Friend WithEvents lbldatacadastro As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Framedadosusuarios As System.Windows.Forms.Panel
    ''' <summary>
    ''' An ErrorProvider shows an error icon beside the control passed to its SetError method.
    ''' </summary>
    Friend WithEvents epErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lblstatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Frameselecioneempresa As System.Windows.Forms.Panel
    Friend WithEvents CarbonFind1 As CarbonFind.CarbonFind
    Friend WithEvents MelnoRo1 As MelnoRo.MelnoRo
    Friend WithEvents CarbonCarregando1 As CarbonFind.CarbonCarregando
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Private and not WithEvents, so no Handles clause can bind to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents FramePontoGPS As System.Windows.Forms.Panel
    Friend WithEvents FrameBritelixCaixa As System.Windows.Forms.Panel
    Friend WithEvents FrameDRCarbon As System.Windows.Forms.Panel
    Friend WithEvents FrameCasadoEmprego As System.Windows.Forms.Panel
    Friend WithEvents ComboEmpresas As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level declares Private fields, and these three are not WithEvents, so no
    ''' Handles clause can bind to their events.
    ''' </summary>
    Dim classebuscausuarios As New zalratec.Dadosusuarios
    Dim classebuscafotos As New zalratec.DadosFotos
    Dim classebuscaempresas As New zalratec.Dadosempresas

End Class
