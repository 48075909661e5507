' Stand-in for AForge.NET's AForge.Video.DirectShow: the list of the PC's cameras and a camera.
' A camera is a device, so this is a plain stand-in: there is one camera when the environment
' variable CAMERA_SAMPLE names an image file, and each of its frames is that image; without it
' the list is empty, as on a PC without a camera.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.IO
Imports AForge.Video

Namespace AForge.Video.DirectShow

    Public Class FilterCategory
        ' A categoria dos dispositivos de entrada de vídeo (as câmeras)
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class FilterInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String

        Public Sub New(nome As String, moniker As String)
            Name = nome
            MonikerString = moniker
        End Sub
    End Class

    Public Class FilterInfoCollection
        Inherits ReadOnlyCollection(Of FilterInfo)

        Public Sub New(categoria As Guid)
            MyBase.New(Listar(categoria))
        End Sub

        ' A câmera é o arquivo de imagem de CAMERA_SAMPLE, quando existe
        Private Shared Function Listar(categoria As Guid) As List(Of FilterInfo)
            Dim lista As New List(Of FilterInfo)
            Dim amostra As String = Environment.GetEnvironmentVariable("CAMERA_SAMPLE")
            If categoria = FilterCategory.VideoInputDevice AndAlso Not String.IsNullOrEmpty(amostra) AndAlso File.Exists(amostra) Then
                lista.Add(New FilterInfo("Câmera (" & Path.GetFileName(amostra) & ")", Path.GetFullPath(amostra)))
            End If
            Return lista
        End Function
    End Class

    Public Class VideoCaptureDevice
        Implements IVideoSource

        Private ReadOnly arquivo As String
        Private rodando As Boolean

        Public Sub New(monikerString As String)
            arquivo = monikerString
        End Sub

        Public ReadOnly Property IsRunning As Boolean Implements IVideoSource.IsRunning
            Get
                Return rodando
            End Get
        End Property

        Public Sub Start() Implements IVideoSource.Start
            rodando = True
        End Sub

        Public Sub SignalToStop() Implements IVideoSource.SignalToStop
            rodando = False
        End Sub

        Public Sub WaitForStop() Implements IVideoSource.WaitForStop
            rodando = False
        End Sub

        ' Cada quadro é uma cópia nova da imagem, lida sem prender o arquivo
        Public Function QuadroAtual() As Bitmap Implements IVideoSource.QuadroAtual
            If Not rodando Then Return Nothing
            Using imagem As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(arquivo)))
                Return New Bitmap(imagem)
            End Using
        End Function
    End Class

End Namespace
