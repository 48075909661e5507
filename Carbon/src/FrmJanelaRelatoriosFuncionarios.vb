' Declares, as fields of a designer-generated partial Windows Forms class, the controls of one
' form: a button, labels, two sets of three combo boxes, a list view with eleven column headers,
' check boxes, a combo box, two panels and a CarbonFind control. Each field is WithEvents, so a
' method can attach to its events through a Handles clause, and Friend, so code in the same
' assembly can reach it.
Imports zalratec
Imports CarbonFind
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-visual components; like every field here it is Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmdAnalisaDadosPontoManual As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Combodia7 As System.Windows.Forms.ComboBox
    Friend WithEvents Comboano7 As System.Windows.Forms.ComboBox
    Friend WithEvents Combomes7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Combodia6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboAno6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboMes6 As System.Windows.Forms.ComboBox
    Friend WithEvents listainseridos As System.Windows.Forms.ListView
    ''' <summary>
    ''' The numbers in these header names skip and restart, so the list view's column order comes
    ''' from the order they are added to its Columns collection, not from the names.
    ''' </summary>
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkFiltrasetor As System.Windows.Forms.CheckBox
    Friend WithEvents ComboSetorFiltragem As System.Windows.Forms.ComboBox
    Friend WithEvents ChkSinalizarAtraso As System.Windows.Forms.CheckBox
    Friend WithEvents FrameOpcoesrelatorio As System.Windows.Forms.Panel
    ''' <summary>
    ''' The type is written as CarbonFind.CarbonFind because the imported namespace and the control
    ''' class share one name.
    ''' </summary>
    Friend WithEvents CarbonFind2 As CarbonFind.CarbonFind
    Friend WithEvents frameanalisahe As System.Windows.Forms.Panel
    Friend WithEvents chkdescontahorasfaltas As System.Windows.Forms.CheckBox
    Friend WithEvents chkextracontratual As System.Windows.Forms.CheckBox
    Friend WithEvents chkocultadiassemevento As System.Windows.Forms.CheckBox
    Friend WithEvents chkexibesomentehe As System.Windows.Forms.CheckBox
    Friend WithEvents chkresumosomahoras2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkexibech2 As System.Windows.Forms.CheckBox

End Class
