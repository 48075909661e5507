Imports System.Media

''' <summary>
''' Plays the sound file the user chose (alerts, marked punch) in the background until Stop.
''' The file is read before playing starts, so one that can't be read plays nothing and
''' raises nothing, as when the callers find no file.
''' </summary>
Public Class AudioFile
    Private tocador As SoundPlayer

    Public Sub New(caminho As String)
        tocador = New SoundPlayer(caminho)
    End Sub

    Public Sub Play()
        Try
            tocador.Load()
            tocador.Play()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub [Stop]()
        tocador.Stop()
    End Sub
End Class
