' Declares the controls and private working state of a Windows Forms form, then builds and tears
' it down. Field initializers create two ListView instances, three data classes and a Criptografia
' object before the constructor body runs. Dispose releases the components container and then the
' base form.
Imports Carbon.funcoes
Imports zalratec.Validacoes
Imports zalratec.funcoes
Imports zalratec.GravaLog
Imports System.Security.Cryptography
Imports CarbonFind

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMensagens
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents means any handler tied to these fields with a Handles clause is unhooked
    ''' and rehooked whenever the field is assigned a new control.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents comboempresas0 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents combodia5 As System.Windows.Forms.ComboBox
    Friend WithEvents comboano5 As System.Windows.Forms.ComboBox
    Friend WithEvents combomes5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents combodia4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents comboano4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents combomes4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmdValidaCOmprovante As System.Windows.Forms.Button
    Friend WithEvents ChkSomenteativos As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSomenteAtivos1 As System.Windows.Forms.CheckBox
    Friend WithEvents FrameCNPJCertificado As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtCNPJCERTIFICADO As System.Windows.Forms.TextBox
    Friend WithEvents cmdexcluiapresentacoes As System.Windows.Forms.Button
    Friend WithEvents framedata As System.Windows.Forms.Panel
    Friend WithEvents txtdata As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents frameusuario As System.Windows.Forms.Panel
    Friend WithEvents cmdbuscausuario As System.Windows.Forms.Button
    Friend WithEvents txtnomeusuario As System.Windows.Forms.TextBox
    Friend WithEvents txtcodusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmdexecutafuncao As System.Windows.Forms.Button

    ''' <summary>
    ''' Created with the form, so listalida and listatratada are never Nothing when first read.
    ''' </summary>
    Private listalida As New ListView
    Private caminhoafd As String
    Private listatratada As New ListView
    ''' <summary>
    ''' Public, so other code can set or read this flag; as an uninitialized Boolean it starts
    ''' False.
    ''' </summary>
    Public relatoriocancelado As Boolean
    Private classebuscafuncionarios As New zalratec.Dadosfuncionarios
    Private gravacaocancelada As Boolean = False
    Private classebuscaempresas As New zalratec.Dadosempresas
    Private classeconfiguracoes As New zalratec.Dadosconfiguracoes
    ''' <summary>
    ''' Dim at class level declares a Private field, like the ones above.
    ''' </summary>
    Dim Crip As New CarbonOffline.Criptografia

    ''' <summary>
    ''' Field initializers run before this body, so those objects already exist when
    ''' InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if components.Dispose throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components may also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
