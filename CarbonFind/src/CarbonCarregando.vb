Imports System.IO

''' <summary>
''' Aviso de "carregando" que os formulários do Carbon mostram durante tarefas longas. O Text é a
''' mensagem exibida; o botão Cancelar põe "CANCELA" no Text.
''' </summary>
Public Class CarbonCarregando
    Dim caminhoimagematual As String = ""

    ''' <summary>
    ''' Mostra a imagem animada (nenhuma quando o arquivo falta ou não abre) e o texto.
    ''' </summary>
    Public Sub IniciaTelaCarregando(caminhoimagem As String, texto As String)
        ' Callers start it again at every step of a long job: the image already shown is kept.
        If caminhoimagem <> caminhoimagematual Then
            caminhoimagematual = caminhoimagem
            If picimagem.Image IsNot Nothing Then picimagem.Image.Dispose()
            picimagem.Image = Nothing
            Try
                If File.Exists(caminhoimagem) Then picimagem.Image = System.Drawing.Image.FromFile(caminhoimagem)
            Catch ex As Exception
                picimagem.Image = Nothing
            End Try
            picimagem.Visible = picimagem.Image IsNot Nothing
        End If
        Me.Text = texto
    End Sub

    ''' <summary>
    ''' The message keeps its line breaks whether they come as vbCr, vbLf or vbCrLf.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(e As EventArgs)
        If Me.Text <> "CANCELA" Then
            lblmensagem.Text = Replace(Replace(Replace(Me.Text, vbCrLf, vbLf), vbCr, vbLf), vbLf, vbCrLf)
            lblmensagem.Refresh()
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Private Sub cmdcancelar_Click(sender As Object, e As EventArgs) Handles cmdcancelar.Click
        Me.Text = "CANCELA"
    End Sub
End Class
