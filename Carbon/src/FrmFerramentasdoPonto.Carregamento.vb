' Prepares the time-tools form when it loads. It fills the date labels and calendar with today's
' date, selects the all-companies entry, ticks chkfaltabanco when option "99" is set, and shows
' the tolerance labels only for a positive value. It then hides each frame the user lacks
' permission for.
Imports DPUruNet
Imports DPCtlUruNet
Imports CarbonFind
Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web
Imports NITGEN.SDK.NBioBSP
Imports System.Data.SqlClient
Imports MonthCalendar
Imports DPUruNet.Constants

Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    Private Sub FrmFerramentasdoPonto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lbldataatual.Text = Now.ToLongDateString
        NovocadastroApresentacao()
        calendario.SelectDate(Now)
        lbldata.Text = Format(Now, "dd/MM/yyyy")
        ' Set to one day before today, in the same dd/MM/yyyy format as the other date labels.
        Txtdatalimite.Text = Format((Now.Date).AddDays(-1), "dd/MM/yyyy")
        lbldatacadastroevento.Text = Format(Now, "dd/MM/yyyy")

        comboempresas2.Items.Add("TODAS AS EMPRESAS CADASTRADAS")
        comboempresas2.Text = "TODAS AS EMPRESAS CADASTRADAS"


        If FuncoesGerais.Configuracoes.Retorna_opcao_padrao("99", FuncoesGerais.App_Path) = True Then
            chkfaltabanco.Checked = True
        End If

        Verificausatolerancia()

        ' When both permissions are missing, the second check overwrites StatusServidor, so only
        ' the justification message remains.
        If FuncoesGerais.verificaseusuariotempermissao(15) = False Then
            frameajusteprincipal.Visible = False
            FrmTelaPrincipal.StatusServidor.Text = "FUNÇÃO AJUSTE DE PONTO NÃO PERMITIDA À ESTE USUÁRIO!"
        End If
        If FuncoesGerais.verificaseusuariotempermissao(80) = False Then
            frameprincipal.Visible = False
            FrmTelaPrincipal.StatusServidor.Text = "FUNÇÃO APRESENTAÇÃO DE JUSTIFICATIVA NÃO PERMITIDA À ESTE USUÁRIO!"
        End If

    End Sub
    Private Sub Verificausatolerancia()
        Lblminutostoleranciabancodehoras.Text = FuncoesGerais.Configuracoes.Retorna_opcaotexto_padrao("03", FuncoesGerais.App_Path)
        If (Lblminutostoleranciabancodehoras.Text = "") Then
            ' The 0 becomes the text "0", which passes IsNumeric below and then hides both labels.
            Lblminutostoleranciabancodehoras.Text = 0
        End If
        If IsNumeric(Lblminutostoleranciabancodehoras.Text) Then
            ' Int floors the parsed number, so "0.5" gives 0 and hides the labels, while "5" shows
            ' them; negative values also hide them.
            If Int(Lblminutostoleranciabancodehoras.Text) > 0 Then
                Lblinfotolerancia.Visible = True
                Lblminutostoleranciabancodehoras.Visible = True
            Else
                Lblinfotolerancia.Visible = False
                Lblminutostoleranciabancodehoras.Visible = False
            End If
        Else
            Lblinfotolerancia.Visible = False
            Lblminutostoleranciabancodehoras.Visible = False
            ' Non-numeric text is replaced with "0", so the label never keeps an unusable value.
            Lblminutostoleranciabancodehoras.Text = 0
        End If
    End Sub

End Class
