Imports zalratec
Imports Pabo.Calendar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so a Handles clause naming it stays attached to
    ''' whichever control the field holds, even after the field is reassigned. Friend scope lets any
    ''' code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Cmdiniciarnovoferiado As System.Windows.Forms.Button
    Friend WithEvents Label73 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other fields, this control's type comes from the CarbonFind namespace rather than
    ''' System.Windows.Forms, so its events and members are defined there.
    ''' </summary>
    Friend WithEvents CarbonFind1 As CarbonFind.CarbonFind
    Friend WithEvents Cmdexibeferias As System.Windows.Forms.Button
    Friend WithEvents Colcodfuncferias As System.Windows.Forms.ColumnHeader
    Friend WithEvents coltipoferias As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents comboano3 As System.Windows.Forms.ComboBox
    Friend WithEvents combomes3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblcodfunc As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButton2 and Optferiascoletivas follow the same rule. Exclusivity comes from the shared
    ''' parent, not from the field names.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Optferiascoletivas As System.Windows.Forms.RadioButton
    Friend WithEvents Cmdexcluescalames As System.Windows.Forms.Button
    Friend WithEvents CmdBuscaEscala As System.Windows.Forms.Button
    ''' <summary>
    ''' Framecalendarios and Frameturnoscadastrados are Panels, which act as containers. Controls
    ''' placed inside one are moved, hidden and disabled together with it.
    ''' </summary>
    Friend WithEvents Framecalendarios As System.Windows.Forms.Panel
    Friend WithEvents Frameturnoscadastrados As System.Windows.Forms.Panel
    Friend WithEvents ListaTurnos As System.Windows.Forms.ListView
    ''' <summary>
    ''' A ColumnHeader is shown only once it is added to a ListView's Columns collection. Declaring
    ''' it here does not attach it to any list.
    ''' </summary>
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Cmdvoltaturno As System.Windows.Forms.Button

End Class
