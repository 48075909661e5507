' Declares part of the designer-generated main form: menu-item fields that raise events through
' WithEvents, a zalratec.Dadosusuarios instance created along with the form, and fields holding
' alert state and an integer.
Imports System.Windows.Forms.DialogResult
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Environment
Imports zalratec.dadosgerais
Imports zalratec.configdadoempregador
Imports ZalraTec.TelaCarbon
Imports ZalraTec.Mensagens
Imports System.Net.Mail
Imports Carbon.TelaLogin
Imports zalratec.dadosacesso
Imports Carbon.TelaTrocadeUsuario


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTelaPrincipal

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods in this partial class attach to these menu items through
    ''' Handles clauses, and assigning a new item to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents MnuRelatorioMarcacoesAjustadas As ToolStripMenuItem
    Friend WithEvents MnuGerarArquivoEJ As ToolStripMenuItem
    Friend WithEvents CmdDetectarSensorBiometrico As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents MenuExportarAFD As ToolStripMenuItem
    Friend WithEvents RelatórioDetalhadoDeHorasExtrasToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes this field Private.
    ''' </summary>
    Dim classebuscausuarios As New zalratec.Dadosusuarios
    ''' <summary>
    ''' Public, so code outside the form can read or set it, and it is False until assigned.
    ''' </summary>
    Public alertaativado As Boolean
    Private proximoalerta As String
    ''' <summary>
    ''' Starts at zero, like any Integer field, until code assigns it.
    ''' </summary>
    Private m_ChildFormNumber As Integer

End Class
