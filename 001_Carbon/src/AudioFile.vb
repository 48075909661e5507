Imports System.Media

''' <summary>
''' Plays the sound file the user chose (alerts, marked punch) in the background until Stop.
''' A file that can't be opened or played plays nothing, as when the callers find no file.
''' </summary>
Public Class AudioFile
    Private tocador As SoundPlayer

    Public Sub New(caminho As String)
        tocador = New SoundPlayer(caminho)
    End Sub

    Public Sub Play()
        Try
            tocador.Play()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub [Stop]()
        tocador.Stop()
    End Sub
End Class
