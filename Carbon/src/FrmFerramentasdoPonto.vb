Imports zalratec

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, and WithEvents lets
    ''' methods bind to it with Handles clauses; assigning a different control to one of these
    ''' fields moves those handlers to the new control and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Cmdabrecadastrofuncionario As System.Windows.Forms.Button
    Friend WithEvents Cmdbuscafunc As System.Windows.Forms.Button
    Friend WithEvents Txtnomefuncionario3 As System.Windows.Forms.TextBox
    Friend WithEvents Txtcodfuncionario3 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Lblutilizandodatacadastro As System.Windows.Forms.Label
    Friend WithEvents Lbldataadmissao As System.Windows.Forms.Label
    Friend WithEvents Lbldataadmissaodescrita As System.Windows.Forms.Label
    Friend WithEvents CarbonCarregando1 As CarbonFind.CarbonCarregando
    Friend WithEvents Cmdanalisar As System.Windows.Forms.Button
    ''' <summary>
    ''' A MaskedTextBox can return text even when the user has not filled every required mask
    ''' position, so MaskCompleted is the property that reports whether the entry is complete before
    ''' its Text is parsed as a time or date.
    ''' </summary>
    Friend WithEvents Txthoraincluir4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Txthoraincluir3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents CarbonFind3 As CarbonFind.CarbonFind
    Friend WithEvents Cmdimprimebancodehoras As System.Windows.Forms.Button
    Friend WithEvents Cmdalteradatainicial As System.Windows.Forms.Button
    Friend WithEvents Cmdinserenovoevento As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Chkeventoparatodos As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ColumnHeader's position in its ListView's Columns collection, not the field name, decides
    ''' which SubItems index it shows, so reordering columns shifts which data appears under each
    ''' header.
    ''' </summary>
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Controls on a TabPage exist and keep their values while another page is selected, so code
    ''' can read or set them whether or not this page is showing.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Txtdatalimite As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FrameAtestado As System.Windows.Forms.Panel
    ''' <summary>
    ''' RadioButtons that share a parent container are checked exclusively of one another, so the
    ''' container each is added to decides which options compete; moving one out of FrameAtestado
    ''' would let it be checked alongside the others.
    ''' </summary>
    Friend WithEvents optopcaoatestado7 As System.Windows.Forms.RadioButton
    Friend WithEvents optopcaoatestado6 As System.Windows.Forms.RadioButton
    Friend WithEvents Chklancainicial As System.Windows.Forms.CheckBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Txtdataeventonicial As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Any Handles clause for this button must use this exact field name, because a renamed field
    ''' no longer matches and the handler stops receiving the event.
    ''' </summary>
    Friend WithEvents GerarBancodehorasparatodos As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Cmdlancafalta As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Chkemitetela As System.Windows.Forms.CheckBox
    Friend WithEvents ColCH As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtcodeventoabre As System.Windows.Forms.TextBox
    Friend WithEvents Cmdabreevento As System.Windows.Forms.Button
    Friend WithEvents Lblminutostoleranciabancodehoras As System.Windows.Forms.Label
    Friend WithEvents Lblinfotolerancia As System.Windows.Forms.Label
    Friend WithEvents Framelocalizaapresantacoes As System.Windows.Forms.Panel
    ''' <summary>
    ''' CarbonFind4 shares its type with CarbonFind3, and each field refers to its own separate
    ''' control.
    ''' </summary>
    Friend WithEvents CarbonFind4 As CarbonFind.CarbonFind
    ''' <summary>
    ''' Unlike the fields above, these two use unqualified type names. They resolve through the
    ''' imports in effect for this file and project rather than through a full System.Windows.Forms
    ''' name.
    ''' </summary>
    Friend WithEvents chkfaltabanco As CheckBox
    Friend WithEvents Cmdvolta01 As Button

    ''' <summary>
    ''' Dim at class level makes these Private. As Strings they start as Nothing, so calling a
    ''' member such as Length on them before assignment throws.
    ''' </summary>
    Dim codempresatmp As String
End Class
