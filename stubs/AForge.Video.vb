' Stand-in for AForge.NET's AForge.Video: the video source that MelnoRo and Carbon's
' FrmJanelaCapturaFoto hand to the player (AForge.Controls.VideoSourcePlayer). The camera itself is
' in AForge.Video.DirectShow.vb.
Imports System.Drawing

Namespace AForge.Video

    Public Interface IVideoSource
        ReadOnly Property IsRunning As Boolean
        Sub Start()
        Sub SignalToStop()
        Sub WaitForStop()
        ' O quadro que a fonte fornece agora; Nothing quando parada
        Function QuadroAtual() As Bitmap
    End Interface

End Namespace
