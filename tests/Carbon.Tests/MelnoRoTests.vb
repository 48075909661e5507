Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Public Class MelnoRoTests
    Implements IDisposable

    Private janela As New Form()

    ' O controle numa janela aberta, como nos cadastros; a câmera é lida ao criá-lo
    Private Function AbreControle(amostracamera As String) As MelnoRo.MelnoRo
        ' The control reads CAMERA_SAMPLE only in its constructor, so the variable is set just for
        ' construction. The Finally clears it even if the constructor throws, so one test's sample
        ' never reaches the next control.
        Environment.SetEnvironmentVariable("CAMERA_SAMPLE", amostracamera)
        Dim foto As MelnoRo.MelnoRo
        Try
            foto = New MelnoRo.MelnoRo()
        Finally
            Environment.SetEnvironmentVariable("CAMERA_SAMPLE", Nothing)
        End Try
        janela.Controls.Add(foto)
        janela.Show()
        Return foto
    End Function

    Private Sub Clica(foto As MelnoRo.MelnoRo, botao As String)
        ' Find searches nested children by name and (0) takes the first match. A name that is
        ' absent throws IndexOutOfRangeException, and a match that is not a Button throws
        ' InvalidCastException.
        CType(foto.Controls.Find(botao, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub SemCamera_ArquivoEscolhidoVaiParaFotosENaPasta()
        Dim conexao = BancoDeTeste.NovaBase()
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg")
        Using imagem As New Bitmap(10, 6)
            imagem.Save(arquivo, Imaging.ImageFormat.Jpeg)
        End Using
        Dim foto = AbreControle(Nothing)

        ' With no camera sample, initialisation returns False and the control switches its origin
        ' tab control to index 1.
        Assert.False(foto.IniciaComponentecapturafoto(3, "7", "2", conexao))
        Assert.Equal(1, CType(foto.Controls.Find("Taborigemfoto", True)(0), TabControl).SelectedIndex)
        EscolheArquivo(arquivo)
        Clica(foto, "Piccarregafoto")

        Assert.Equal("OK", foto.Text)
        Assert.Equal(New Size(10, 6), foto.Picture.Image.Size)
        ' The file name under Fotos is asserted as a literal for the arguments (3, "7", "2"). The
        ' camera test expects B241 for (2, "41", "2").
        Dim napasta = File.ReadAllBytes(foto.App_Path() & "Fotos\C37.jpg")
        Dim nabase = New zalratec.DadosFotos().RetornaFotoServidorAsByte("7", 3, 2, conexao)
        ' Only the first napasta.Length stored bytes are compared. The database value may run
        ' longer than the file, but it must begin with the file's bytes.
        Assert.Equal(napasta, nabase.Take(napasta.Length))
    End Sub

    <Fact>
    Public Sub ComCamera_CapturaGuardaAImagemDaAmostra()
        Dim conexao = BancoDeTeste.NovaBase()
        Dim amostra = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using imagem As New Bitmap(12, 9)
            Graphics.FromImage(imagem).Clear(Color.Red)
            imagem.Save(amostra, Imaging.ImageFormat.Png)
        End Using
        Dim foto = AbreControle(amostra)

        Assert.True(foto.IniciaComponentecapturafoto(2, "41", "2", conexao))
        Clica(foto, "cmdcapturar")

        Assert.Equal("OK", foto.Text)
        ' A foto capturada aparece no próprio controle
        Dim mostrada = CType(foto.Controls.Find("picfoto", True)(0), PictureBox)
        Assert.True(mostrada.Visible AndAlso mostrada.Image.Size = New Size(12, 9))
        Assert.True(File.Exists(foto.App_Path() & "Fotos\B241.jpg"))
        Dim nabase = New zalratec.DadosFotos().RetornaFotoServidorAsByte("41", 2, 2, conexao)
        Using guardada As New Bitmap(New MemoryStream(nabase))
            Assert.Equal(New Size(12, 9), guardada.Size)
            ' The sample was solid red, but the stored image may be re-encoded lossily. So the
            ' centre pixel is checked against thresholds rather than an exact colour.
            Assert.True(guardada.GetPixel(6, 4).R > 200 AndAlso guardada.GetPixel(6, 4).G < 50)
        End Using
    End Sub

    <Fact>
    Public Sub ArquivoNaoEscolhido_NadaGravadoEVoltarCancela()
        Dim conexao = BancoDeTeste.NovaBase()
        Dim foto = AbreControle(Nothing)
        ' The return value is ignored here because this test only follows the file-choice path.
        foto.IniciaComponentecapturafoto(9, "5", "2", conexao)

        EscolheArquivo(Nothing)
        Clica(foto, "Piccarregafoto")
        ' A cancelled choice leaves Text empty, and the database query returns Nothing because no
        ' row was written.
        Assert.Equal("", foto.Text)
        Assert.Null(New zalratec.DadosFotos().RetornaFotoServidorAsByte("5", 9, 2, conexao))

        ' Um arquivo que não é imagem (filtro "Todos os Formatos"): erro no Text, nada gravado
        Dim texto = Path.GetTempFileName()
        File.WriteAllText(texto, "texto")
        EscolheArquivo(texto)
        Clica(foto, "Piccarregafoto")
        Assert.StartsWith("ERRO:", foto.Text)
        Assert.Null(New zalratec.DadosFotos().RetornaFotoServidorAsByte("5", 9, 2, conexao))
        File.Delete(texto)

        ' Cancelling after a failed load replaces the earlier "ERRO:" text with "CANCELA".
        Clica(foto, "Cmdcancela2")
        Assert.Equal("CANCELA", foto.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        janela.Close()
    End Sub

End Class
