' Declares, as one part of a partial Windows Forms class, the controls the form uses and the
' fingerprint reader state it keeps between calls. Control fields are declared WithEvents, so
' handler methods elsewhere in the class can attach to their events with Handles clauses. Two
' reader libraries are set up side by side: DPUruNet reader objects and NITGEN NBioBSP API
' objects. Every field starts as Nothing or zero until code assigns it.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Web

Imports zalratec.Mensagens
imports zalratec.Dadoscargahorarias
Imports zalratec.Dadosconfiguracoes
Imports zalratec.Dadosbtp
Imports zalratec.Dadospreassinalados
Imports zalratec.Dadosempresas
Imports zalratec.Trilhasauditoria
Imports zalratec.Layoutrecibo
Imports zalratec.Dadoscliente
Imports zalratec.Dadosautorizacao
Imports zalratec.Criptografia

Imports zalratec.formatacaodados

Imports DPUruNet

Imports System.IO.Ports

Imports Zen.Barcode

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports AForge
Imports AForge.Video
Imports System.Timers
Imports [Select].HtmlToPdf
Imports System.Runtime.InteropServices
Imports System.Threading.Thread

Imports MySqlConnector

Imports  Newtonsoft.Json 
Imports Newtonsoft.Json.JsonConvert
Imports Newtonsoft.Json.Linq


Imports ZalraTec.UsuarioLogadoSingleton

Imports ZalraTec.Perfis

Imports NovaFoto = MelnoRo.FaceRecognitionResult
Imports ZalraTec.Papeletas
imports ZalraTec

Imports System.Web.HttpUtility


Imports ZalraTec.Enumeradores
Imports ZalraTec.Camera


IMPORTS ZalraTec.LeitorBiometricoSingleton


imports NITGEN.SDK
imports NITGEN.SDK.NBioBSP
imports NITGEN.SDK.NBioBSP.NBioAPI



Imports carbonfind

Imports zalratec.Dadossetores
Imports ZalraTec.Cargos

Imports ZalraTec.NotificationViaEmail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCadFuncionarios
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents re-binds any Handles-clause handlers whenever a new control is assigned to the
    ''' field, so replacing a control keeps its handlers attached.
    ''' </summary>
    Friend WithEvents cmdselecionaintervalo As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Piccarregafoto As System.Windows.Forms.Button
    Friend WithEvents Picexcluifoto As System.Windows.Forms.Button
    Friend WithEvents Piccapturafoto As System.Windows.Forms.Button
    Friend WithEvents frameproximidade As System.Windows.Forms.Panel
    Friend WithEvents cmdcartaoproximidade As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ErrorProvider shows its icon beside a control only while SetError has given that control
    ''' non-empty text, and clears it when the text is set back to empty.
    ''' </summary>
    Friend WithEvents epErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lblstatusfunc As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CmdVolta As Button
    Friend WithEvents txtpercentual04 As TextBox
    Friend WithEvents chkhe04 As CheckBox
    Friend WithEvents Cmdnaoutilizapreassinalado As Button
    Friend WithEvents Lblhorariopre1 As Label
    Friend WithEvents Lblhorariopre0 As Label
    Friend WithEvents frameinterva As Panel
    Friend WithEvents Label66 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents listviewintervalos As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader18 As ColumnHeader
    Friend WithEvents Label34 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents MelnoRo1 As MelnoRo.MelnoRo
    Friend WithEvents cmdbuscar As Button
    Friend WithEvents CarbonFind1 As CarbonFind.CarbonFind
    Friend WithEvents Frameindica As Panel
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch controls directly; ProgressChanged
    ''' and RunWorkerCompleted return to the UI thread when the worker is started from it.
    ''' </summary>
    Friend WithEvents proximidadesegundoplano As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' DataReceived is raised on a secondary thread, so handlers must marshal through Invoke before
    ''' updating controls such as picfoto or the labels.
    ''' </summary>
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents picfoto As PictureBox


#Region "Variaveis Controle - Biometria - Leitor"






    ''' <summary>
    ''' Both stay Nothing until assigned, so code that reads CurrentReader must check for Nothing
    ''' before opening or capturing.
    ''' </summary>
    Private _readers As ReaderCollection
    Private CurrentReader As Reader


    ''' <summary>
    ''' m_hNewFIR, m_textFIR and m_biFIR hold a FIR in the three forms the API offers: handle, text
    ''' encoding and binary structure.
    ''' </summary>
    Private m_IndexSearch As IndexSearch
    Private m_NBioAPI As NBioAPI
    Private m_OpenedDeviceID As Short
    Private m_hNewFIR As NBioAPI.Type.HFIR
    Private m_textFIR As NBioAPI.Type.FIR_TEXTENCODE
    Private m_biFIR As NBioAPI.Type.FIR


#End Region

End Class ' FrmCadFuncionarios
