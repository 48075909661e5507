' Declares the WithEvents controls and the private reader and device fields for this partial form
' class, so that Handles clauses elsewhere in the class can bind to them and share their state.
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports zalratec
Imports DPUruNet
Imports ControliD

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmConfiguracoes
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses need a WithEvents field, so renaming or redeclaring one of these without
    ''' WithEvents detaches its handlers.
    ''' </summary>
    Friend WithEvents CHKCartaoproximidade As CheckBox
    Friend WithEvents PicLeitorDetectado As PictureBox
    Friend WithEvents frameprox As Panel
    Friend WithEvents cmdtestaproximidade As Button
    Friend WithEvents Label229 As Label
    Friend WithEvents comboporta3 As ComboBox
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so its handler must reach controls through
    ''' ReportProgress, RunWorkerCompleted or Invoke.
    ''' </summary>
    Friend WithEvents proximidadesegundoplano As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' If DataReceived is handled, it is raised on a secondary thread, not the UI thread.
    ''' </summary>
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents LblStatusProximidade As Label
    Friend WithEvents ChkUtilizarCaminhopadrao As CheckBox
    Friend WithEvents Cmdbuscarpasta As Button
    Friend WithEvents txtcaminhopadrao As TextBox
    Friend WithEvents Chkselecionaimpressora As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Txtminutosbancodehoras As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Chkiniciacomwindows As CheckBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents ChkSincroniza As CheckBox
    Friend WithEvents Chkiniciaoffline As CheckBox
    Friend WithEvents TxthorarioSincroniza As MaskedTextBox
    Friend WithEvents framesinteticoespecial As Panel
    Friend WithEvents Label129 As Label
    Friend WithEvents Label130 As Label
    Friend WithEvents txtpercentualsintetico As MaskedTextBox
    Friend WithEvents txttemposintetico As MaskedTextBox
    Friend WithEvents optanalisasintetico0 As RadioButton
    Friend WithEvents optanalisasintetico1 As RadioButton
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents Label9 As Label
    Friend WithEvents Cmdabrepastasistema As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Txttolerancia As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Txttempotoleranciaatrasoretorno As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Chknotificaemailatraso As CheckBox
    Friend WithEvents TxtIdentificadorREP As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents PicVersenha As PictureBox

    ''' <summary>
    ''' These reference fields start as Nothing, so any method must check them before use.
    ''' </summary>
    Private _readers As ReaderCollection
    Private CurrentReader As Reader
    ''' <summary>
    ''' Dim at class level makes these Private, like the fields above.
    ''' </summary>
    Dim m_IndexSearch As NITGEN.SDK.NBioBSP.NBioAPI.IndexSearch
    Dim m_NBioAPI As NITGEN.SDK.NBioBSP.NBioAPI

    ''' <summary>
    ''' This is Public and Nothing until assigned, so code outside the form can read it.
    ''' </summary>
    Public retornoproximidade As String

End Class
