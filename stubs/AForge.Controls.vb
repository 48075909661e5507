' Stand-in for AForge.NET's AForge.Controls.VideoSourcePlayer: the control that shows the frames
' of a video source (AForge.Video.IVideoSource) and hands out the current one.
Imports System.Drawing
Imports System.Windows.Forms
Imports AForge.Video

Namespace AForge.Controls

    Public Class VideoSourcePlayer
        Inherits Control

        Private quadro As Bitmap

        Public Property VideoSource As IVideoSource

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return VideoSource IsNot Nothing AndAlso VideoSource.IsRunning
            End Get
        End Property

        Public Sub Start()
            If VideoSource Is Nothing Then Exit Sub
            VideoSource.Start()
            GetCurrentVideoFrame()
        End Sub

        Public Sub SignalToStop()
            If VideoSource IsNot Nothing Then VideoSource.SignalToStop()
        End Sub

        Public Sub WaitForStop()
            If VideoSource IsNot Nothing Then VideoSource.WaitForStop()
        End Sub

        ' Uma cópia do quadro atual da fonte, que o controle também mostra; a cópia é de quem chama
        Public Function GetCurrentVideoFrame() As Bitmap
            If IsRunning Then
                quadro = VideoSource.QuadroAtual()
                Invalidate()
            End If
            Return If(quadro Is Nothing, Nothing, CType(quadro.Clone(), Bitmap))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If quadro IsNot Nothing Then e.Graphics.DrawImage(quadro, ClientRectangle)
        End Sub
    End Class

End Namespace
