Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices

Public Class CarbonTests

    ' Opens the start that the application framework runs before its message loop.
    Private Class InicioCarbon
        Inherits Global.Carbon.My.MyApplication

        Public Function JanelaInicial() As Form
            OnCreateMainForm()
            Return MainForm
        End Function

        Public Function Encerramento() As ShutdownMode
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
        som.Play()
        som.Stop()
    End Sub
End Class
