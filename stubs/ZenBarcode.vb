' Stand-in for Zen.Barcode (Zen.Barcode.Core), the barcode library whose QR code FrmMensagens shows,
' which no registry serves. It hands the drawing on to ZXing.Net.
Imports System.Drawing
Imports ZXing
Imports ZXing.QrCode

Namespace Zen.Barcode

    Public NotInheritable Class BarcodeDrawFactory

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property CodeQr As New CodeQrBarcodeDraw

    End Class

    Public Class CodeQrBarcodeDraw

        ''' <summary>
        ''' The QR code of the text in a square image altura pixels high; a code that needs more
        ''' pixels than that is drawn at its smallest size.
        ''' </summary>
        Public Function Draw(text As String, altura As Integer) As Image
            Dim escritor As New BarcodeWriter With {
                .Format = BarcodeFormat.QR_CODE,
                .Options = New QrCodeEncodingOptions With {.Width = altura, .Height = altura, .CharacterSet = "UTF-8"}
            }
            Return escritor.Write(text)
        End Function

    End Class

End Namespace
