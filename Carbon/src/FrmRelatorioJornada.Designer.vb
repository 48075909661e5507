Partial Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private listach As New System.Windows.Forms.ListView
    Private classebuscaapresentacoes As New zalratec.Dadosapresentacoes
    Private classebuscaferias As New zalratec.Dadosferias
    Private classebuscaferiados As New zalratec.Dadosferiados
    Private classebuscadesconsiderados As New zalratec.Dadosdesconsiderados
    Private classebuscafuncionarios As New zalratec.Dadosfuncionarios
    Private classebuscaoriginals As New zalratec.Dadosinseridos
    Private classebuscacargapormes As New zalratec.Dadoscargapormes
    Private classebuscahorarios As New zalratec.Dadoshorarios
    Private classebuscaempresas As New zalratec.Dadosempresas

    Private classebuscapreassinalados As New zalratec.Dadospreassinalados


    Private Relatorios As New zalratec.Relatorios

    Private Utilitarios As New zalratec.Utilitarios
    Public dt(2) As DateTime

    Private listaintervalos As New ListView
    Private totalmodfaltas As Integer = 15
End Class
