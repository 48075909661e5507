' The finger that the three fingerprint-reader stand-ins (DPUruNet, NITGEN.SDK.NBioBSP, ControliD)
' read. A reader is attached while the environment variable FINGERPRINT_SAMPLE is set, and a finger
' lies on it while the file that the variable names exists. Each capture reads that file as the
' finger. The template is the SHA-256 of its bytes, so two templates match when they are equal.
Imports System.Drawing
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading

Friend Module AmostraDigital

    Private Const VARIAVEL As String = "FINGERPRINT_SAMPLE"

    Friend Function CaminhoAmostra() As String
        Return Environment.GetEnvironmentVariable(VARIAVEL)
    End Function

    ''' <summary>
    ''' True while FINGERPRINT_SAMPLE is set, as while a reader is plugged in.
    ''' </summary>
    Friend Function LeitorConectado() As Boolean
        Return Not String.IsNullOrEmpty(CaminhoAmostra())
    End Function

    ''' <summary>
    ''' The finger's bytes, or Nothing while there is no reader or no finger on it.
    ''' </summary>
    Friend Function LerDedo() As Byte()
        If Not LeitorConectado() Then Return Nothing
        Try
            Return File.ReadAllBytes(CaminhoAmostra())
        Catch ex As IOException
            Return Nothing
        Catch ex As UnauthorizedAccessException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Waits up to tempoms milliseconds for a finger, looking every tenth of a second, and gives up
    ''' at once when the reader goes or cancelado answers True. Nothing means no finger came.
    ''' </summary>
    Friend Function AguardarDedo(tempoms As Integer, cancelado As Func(Of Boolean)) As Byte()
        Dim limite As DateTime = DateTime.Now.AddMilliseconds(tempoms)
        Do
            Dim dedo As Byte() = LerDedo()
            If dedo IsNot Nothing Then Return dedo
            If Not LeitorConectado() OrElse (cancelado IsNot Nothing AndAlso cancelado()) Then Return Nothing
            If DateTime.Now >= limite Then Return Nothing
            Thread.Sleep(100)
        Loop
    End Function

    Friend Function Modelo(dedo As Byte()) As Byte()
        Using sha As SHA256 = SHA256.Create()
            Return sha.ComputeHash(dedo)
        End Using
    End Function

    Friend Function MesmoModelo(a As Byte(), b As Byte()) As Boolean
        If a Is Nothing OrElse b Is Nothing OrElse a.Length <> b.Length Then Return False
        For i As Integer = 0 To a.Length - 1
            If a(i) <> b(i) Then Return False
        Next
        Return True
    End Function

    Friend Function ParaHex(dados As Byte()) As String
        Return BitConverter.ToString(dados).Replace("-", "")
    End Function

    ''' <summary>
    ''' Nothing when the text is not an even run of hexadecimal digits.
    ''' </summary>
    Friend Function DeHex(texto As String) As Byte()
        If texto Is Nothing OrElse texto.Length Mod 2 <> 0 Then Return Nothing
        Dim dados(texto.Length \ 2 - 1) As Byte
        For i As Integer = 0 To dados.Length - 1
            If Not Byte.TryParse(texto.Substring(i * 2, 2), Globalization.NumberStyles.HexNumber, Nothing, dados(i)) Then Return Nothing
        Next
        Return dados
    End Function

    ''' <summary>
    ''' The finger as a grey image, one byte a pixel, row after row. A file that is a picture gives
    ''' its pixels; any other file lays its own bytes out in a square.
    ''' </summary>
    Friend Function ImagemDoDedo(dedo As Byte(), ByRef largura As Integer, ByRef altura As Integer) As Byte()
        Try
            Using fluxo As New MemoryStream(dedo), figura As New Bitmap(fluxo)
                largura = figura.Width
                altura = figura.Height
                Dim cinza(largura * altura - 1) As Byte
                For y As Integer = 0 To altura - 1
                    For x As Integer = 0 To largura - 1
                        Dim cor As Color = figura.GetPixel(x, y)
                        cinza(y * largura + x) = CByte((CInt(cor.R) * 30 + CInt(cor.G) * 59 + CInt(cor.B) * 11) \ 100)
                    Next
                Next
                Return cinza
            End Using
        Catch ex As ArgumentException
            ' Not a picture.
        End Try
        largura = Math.Max(1, CInt(Math.Ceiling(Math.Sqrt(dedo.Length))))
        altura = Math.Max(1, (dedo.Length + largura - 1) \ largura)
        Dim bytes(largura * altura - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = If(i < dedo.Length, dedo(i), CByte(255))
        Next
        Return bytes
    End Function

End Module
