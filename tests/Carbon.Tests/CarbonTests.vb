Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices

Public Class CarbonTests

    ' Opens the start that the application framework runs before its message loop.
    Private Class InicioCarbon
        Inherits Global.Carbon.My.MyApplication

        ''' <summary>
        ''' Calling OnCreateMainForm directly sets MainForm without starting the message loop that
        ''' Run would enter.
        ''' </summary>
        Public Function JanelaInicial() As Form
            OnCreateMainForm()
            Return MainForm
        End Function

        Public Function Encerramento() As ShutdownMode
            ' ShutdownStyle is protected on the base class; this exposes it to the test.
            Return ShutdownStyle
        End Function
    End Class

    <Fact>
    Public Sub Inicio_AbreBoasVindasESoEncerraQuandoTodasAsJanelasFecham()
        Dim inicio As New InicioCarbon
        Assert.IsType(Of FrmBoasVindas)(inicio.JanelaInicial())
        ' FrmBoasVindas closes itself when it opens FrmTelaPrincipal, which goes back to it.
        Assert.Equal(ShutdownMode.AfterAllFormsClose, inicio.Encerramento())
    End Sub

    <Fact>
    Public Sub AudioFile_ArquivoQueSumiuNaoTocaNemInterrompeQuemChama()
        ' The callers go on (e-mail, receipt, status text) right after Play.
        Dim som As New AudioFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".wav"))
        ' The test has no assertion: it passes only if neither Play nor Stop throws for a file
        ' that does not exist.
        som.Play()
        som.Stop()
    End Sub

    <Fact>
    Public Sub RelatorioNegado_DeixaOFiltroPorEmpresaDoRelatorioAbertoFuncionando()
        Dim conexao = Sessao.Entrar()
        Dim funcionarios As New zalratec.Dadosfuncionarios
        ' Two active employees in different companies, codes 1 and 2, so the company filter must
        ' drop one of them.
        funcionarios.Gravarfuncionarios(New zalratec.Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .ativo = True}, 2, conexao)
        funcionarios.Gravarfuncionarios(New zalratec.Dadosfuncionarios.funcionariosObj With {.codigo = 2, .nome = "BRUNO", .codempresa = "2", .ativo = True}, 2, conexao)
        Principal.Show()
        Try
            ' The report window is opened first, so the refused menu entry below happens while it
            ' is already open.
            Principal.Cmrelatoriodeponto.PerformClick()
            Dim espelho = Principal.MdiChildren.OfType(Of FrmJanelaRelatoriosFuncionarios)().Single()
            ' The permission list holds code and value pairs: codes at even indexes, their values
            ' right after. Setting the value of "41" to "0" makes the next menu entry be refused.
            For i = 0 To listapermissoesdousuario.Count - 1 Step 2
                If listapermissoesdousuario(i) = "41" Then listapermissoesdousuario(i + 1) = "0"
            Next
            Using New Modais()
                Principal.MnuRelatorioMarcacoesAjustadas.PerformClick()
            End Using
            ' Choosing company 1 must leave only employee code "1" listed, even after the refusal.
            espelho.comboempresas.Text = "EMPRESA TESTE LTDA - 1"
            Assert.Equal({"1"}, espelho.listafuncionarios.Items.Cast(Of ListViewItem).Select(Function(f) f.Text))
        Finally
            ' Runs from Finally, so windows are closed even when an assertion throws.
            FechaJanelas()
        End Try
    End Sub
End Class
