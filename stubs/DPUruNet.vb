' Stand-in for DigitalPersona's DPUruNet (U.are.U reader SDK), a device library that no registry serves.
' The reader and its finger come from FINGERPRINT_SAMPLE (see AmostraDigital.vb): GetReaders finds one
' reader while the variable is set and none otherwise. An Fmd holds the template made from the finger's
' bytes, and its XML form is the Fid document that RecepcaoBiometrica rebuilds from its offline file.
Imports System.Collections.ObjectModel
Imports System.Xml

Namespace DPUruNet

    Public NotInheritable Class Constants

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The codes this stand-in answers with. The callers also test &amp;H5BA000C and &amp;H5BA0014,
        ''' which it never gives.
        ''' </summary>
        Public Enum ResultCode
            DP_SUCCESS = 0
            DP_DEVICE_FAILURE = &H5BA0001
        End Enum

        Public Enum CapturePriority
            DP_PRIORITY_COOPERATIVE
            DP_PRIORITY_EXCLUSIVE
        End Enum

        ''' <summary>
        ''' Good when the finger was read, no finger when nothing was.
        ''' </summary>
        Public Enum CaptureQuality
            DP_QUALITY_GOOD = 0
            DP_QUALITY_NO_FINGER = 1
        End Enum

    End Class

    Public Class ReaderCollection
        Inherits ReadOnlyCollection(Of Reader)

        Private Sub New(leitores As IList(Of Reader))
            MyBase.New(leitores)
        End Sub

        ''' <summary>
        ''' One reader while FINGERPRINT_SAMPLE is set, none otherwise.
        ''' </summary>
        Public Shared Function GetReaders() As ReaderCollection
            Dim leitores As New List(Of Reader)
            If AmostraDigital.LeitorConectado() Then leitores.Add(New Reader(AmostraDigital.CaminhoAmostra()))
            Return New ReaderCollection(leitores)
        End Function

    End Class

    Public Class ReaderDescription

        Friend Sub New(nome As String, serie As String)
            Name = nome
            SerialNumber = serie
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property SerialNumber As String

    End Class

    Public Class Reader
        Implements IDisposable

        Private descartado As Boolean

        Friend Sub New(amostra As String)
            Description = New ReaderDescription("Leitor simulado (FINGERPRINT_SAMPLE)", amostra)
        End Sub

        Public ReadOnly Property Description As ReaderDescription

        Public Sub Dispose() Implements IDisposable.Dispose
            descartado = True
        End Sub

        ''' <summary>
        ''' One capture: the finger's bytes, or Nothing when the reader was disposed, is gone or has
        ''' no finger on it (falha then tells which).
        ''' </summary>
        Friend Function Capturar(ByRef falha As Boolean) As Byte()
            falha = descartado OrElse Not AmostraDigital.LeitorConectado()
            If falha Then Return Nothing
            Return AmostraDigital.LerDedo()
        End Function

    End Class

    Public Class Fmd

        Friend ReadOnly Bytes As Byte()

        Friend Sub New(bytes As Byte())
            Me.Bytes = bytes
        End Sub

        Friend Shared Function DoDedo(dedo As Byte()) As Fmd
            Return New Fmd(AmostraDigital.Modelo(dedo))
        End Function

        Friend Function Igual(outra As Fmd) As Boolean
            Return outra IsNot Nothing AndAlso AmostraDigital.MesmoModelo(Bytes, outra.Bytes)
        End Function

        ''' <summary>
        ''' The Fid document: Bytes (Base64) first, then Format and Version, as the offline file
        ''' rebuilds it.
        ''' </summary>
        Public Shared Function SerializeXml(fmd As Fmd) As String
            Return "<?xml version=""1.0"" encoding=""UTF-8""?><Fid><Bytes>" & Convert.ToBase64String(fmd.Bytes) &
                   "</Bytes><Format>1769473</Format><Version>1.0.0</Version></Fid>"
        End Function

        Public Shared Function DeserializeXml(xml As String) As Fmd
            Dim doc As New XmlDocument
            doc.LoadXml(xml)
            Return New Fmd(Convert.FromBase64String(doc.SelectSingleNode("Fid/Bytes").InnerText))
        End Function

    End Class

    Public Class Fid

        Friend Sub New(dedo As Byte())
            Dim largura, altura As Integer
            Dim imagem As Byte() = AmostraDigital.ImagemDoDedo(dedo, largura, altura)
            Views = New List(Of Fiv) From {New Fiv(imagem, largura, altura)}
        End Sub

        Public ReadOnly Property Views As List(Of Fiv)

        ''' <summary>
        ''' One view of the finger: grey pixels, one byte each, row after row.
        ''' </summary>
        Public Class Fiv

            Friend Sub New(imagem As Byte(), largura As Integer, altura As Integer)
                RawImage = imagem
                Width = largura
                Height = altura
            End Sub

            Public ReadOnly Property RawImage As Byte()
            Public ReadOnly Property Width As Integer
            Public ReadOnly Property Height As Integer

        End Class

    End Class

    Public Class CaptureResult

        Friend Sub New(resultado As Constants.ResultCode, dados As Fid)
            ResultCode = resultado
            Data = dados
            Quality = If(dados Is Nothing, Constants.CaptureQuality.DP_QUALITY_NO_FINGER, Constants.CaptureQuality.DP_QUALITY_GOOD)
        End Sub

        Public ReadOnly Property ResultCode As Constants.ResultCode
        Public ReadOnly Property Quality As Constants.CaptureQuality
        Public ReadOnly Property Data As Fid

    End Class

    Public Class DataResult(Of T)

        Friend Sub New(dados As T)
            Data = dados
        End Sub

        Public ReadOnly Property Data As T

    End Class

    Public Class IdentifyResult

        Friend Sub New(resultado As Constants.ResultCode, indices As Integer()())
            ResultCode = resultado
            Indexes = indices
        End Sub

        Public ReadOnly Property ResultCode As Constants.ResultCode

        ''' <summary>
        ''' One entry for each gallery template that matched, holding its position in the gallery.
        ''' Nothing when the capture failed.
        ''' </summary>
        Public ReadOnly Property Indexes As Integer()()

    End Class

End Namespace
