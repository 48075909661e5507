' Windows form for registering employees. The constructor starts the NITGEN NBioBSP fingerprint
' engine. If that fails, it shows a status message and sets erroleitor, but the form still opens.
' Both opening the form and the New button call Novoregistrofuncionario, which resets every field
' to a blank record. The Back button gets the list of stored employee codes, picks the previous
' code with VoltarRegistro and loads that record with Carregadadosfuncionario.
Imports System.Web
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Partial Public Class FrmCadFuncionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Data-access instances are created once per form and shared by its handlers.
    ''' </summary>
    Dim classebuscafuncionarios As New zalratec.Dadosfuncionarios
    Dim classebuscafotos As New zalratec.DadosFotos
    Dim Classebuscaconfiguracoes As New zalratec.Dadosconfiguracoes
    Dim classebuscacargahorarias As New zalratec.Dadoscargahorarias
    Dim classebuscaempresas As New zalratec.Dadosempresas
    Dim classebuscapreassinalados As New zalratec.Dadospreassinalados
    Dim listadadoscarga As New List(Of String)
    Dim retornoproximidade As String = String.Empty
    Dim leitoriniciado As Boolean = False
    Dim tipobusca As Integer = 0
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Any exception from creating the biometric objects is caught here, so the form can still
        ' be used without the fingerprint reader.
        Try

            m_NBioAPI = New NITGEN.SDK.NBioBSP.NBioAPI
            ' The index search is built on the NBioAPI instance created just above, so the two
            ' lines must stay in this order.
            m_IndexSearch = New NITGEN.SDK.NBioBSP.NBioAPI.IndexSearch(m_NBioAPI)

        Catch ex As Exception

            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar Biblioteca do Leitor Biométrico Nitgen! Tente: Menu ferramentas>>Utilitários ...>>Ajustar Biblioteca do Leitor..."
            erroleitor = True

        End Try


        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub chkvale_CheckedChanged(sender As Object, e As EventArgs) Handles chkvale.CheckedChanged

    End Sub

    Private Sub Label24_Click(sender As Object, e As EventArgs) Handles Label24.Click

    End Sub

    Private Sub txtsalario_TextChanged(sender As Object, e As EventArgs) Handles txtsalario.TextChanged

    End Sub

    Private Sub Label47_Click(sender As Object, e As EventArgs) Handles Label47.Click

    End Sub

    Private Sub txtPASEP_TextChanged(sender As Object, e As EventArgs) Handles txtPASEP.TextChanged

    End Sub

    Private Sub FrmCadFuncionarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Novoregistrofuncionario()


    End Sub

    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        Novoregistrofuncionario()
    End Sub
    ''' <summary>
    ''' The form's Load event and the New button both call this reset.
    ''' </summary>
    Public Sub Novoregistrofuncionario()
        DesTravarTxts(Me)
        picfoto.Image = FrmTelaPrincipal.PicSemFoto.Image
        Lblstatusfunc.Text = "Novo Registro"
        lblcodigo.Text = "Novo Registro"
        Limpar(Me)
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
        txtnome.Focus()
        lblcodigocarga.Text = "0"
        lbldescricao.Text = "SELECIONE A ESCALA MENSAL DO FUNCIONÁRIO"
        txttelefone.Text = ""
        txtcep.Text = ""
        txtnascimento.Text = ""
        txtnascimento2.Text = ""
        txtdataafastado.Text = ""
        txtdatademitido.Text = ""
        txtcpf.Text = ""
        txtcodexterno.Text = Format(Now, "dd/MM/yyyy")

    End Sub

    Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click
        Dim ultimoregistro As String = lblcodigo.Text
        Dim valorcompara As String = ultimoregistro
        Dim listacadastrosfuncionarios As New List(Of String)
        ' Besides codes, this list can hold a single non-numeric item that carries a status
        ' message.
        listacadastrosfuncionarios = classebuscafuncionarios.Retornalistadecodigoscadastradosfuncionarios(tipobasedados, ConexaoClienteCrypt, False, "")
        ' A single entry that is not a number is treated as a message, not a code. "NAOENCONTRADO"
        ' gets its own text, and any other message is shown as it stands.
        If listacadastrosfuncionarios.Count = 1 AndAlso IsNumeric(listacadastrosfuncionarios.Item(0)) = False Then
            If listacadastrosfuncionarios.Item(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = listacadastrosfuncionarios.Item(0)
            End If
            Exit Sub
        Else
            ultimoregistro = VoltarRegistro(listacadastrosfuncionarios, ultimoregistro)
            ' The record is loaded before the check below, so reaching the first record still
            ' reloads it.
            Carregadadosfuncionario(Int(ultimoregistro))
        End If
        ' If VoltarRegistro returns the same code that was on screen, there is no earlier record.
        If valorcompara = ultimoregistro Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"

            Exit Sub
        End If


    End Sub

End Class
