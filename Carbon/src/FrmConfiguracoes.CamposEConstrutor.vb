' Builds the settings form. After the designer setup, the constructor creates the NITGEN biometric
' API and then an index search on that API. Any failure writes the error to the main form's status
' text and sets erroleitor. The buttons close the form or save through salvaconfiguracoes(True).
Imports zalratec
Imports ControliD
Imports DPUruNet
Imports Newtonsoft.Json
Imports System.Net.WebRequestMethods
Imports Zen.Barcode

Partial Public Class FrmConfiguracoes
    Inherits System.Windows.Forms.Form

    Private classeconfiguracoes As New Dadosconfiguracoes
    Private classebuscasubcadastros As New Dadossubcadastros
    '禢禣禢Declara禸靘 das classes禣禢


    Dim idbio As New CIDBio
    Dim portaproximidade As String = "COM4"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            m_NBioAPI = New NITGEN.SDK.NBioBSP.NBioAPI

            ' The index search is built on the API instance created above, so that instance must
            ' exist first.
            m_IndexSearch = New NITGEN.SDK.NBioBSP.NBioAPI.IndexSearch(m_NBioAPI)

        Catch ex As Exception

            Dim Erro As String = Err.Description
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar Biblioteca do Leitor Biométrico Nitgen!" & Erro
            erroleitor = True
        End Try
    End Sub

    Private Sub cmdsair_Click(sender As Object, e As EventArgs) Handles cmdsair.Click
        Me.Close()
    End Sub


    Private Sub cmdsalvaconfig_Click(sender As Object, e As EventArgs) Handles cmdsalvaconfig.Click
        salvaconfiguracoes(True)
    End Sub

End Class
