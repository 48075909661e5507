''' <summary>
''' Hosts CarbonSubCadastros1: JanelaSubcadastros starts it with tipo, tipobasedados and
''' ConexaoClienteCrypt, and the form closes once the control's Text becomes "CANCELA".
''' </summary>
Public Class FrmSubCadastros
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles FrameSubCaadstros.Paint

    End Sub
    Private Sub FrmSubCadastros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    Sub JanelaSubcadastros(tipo As Integer)
        CarbonSubCadastros1.IniciaJanelaSubCadastros(tipo, tipobasedados, ConexaoClienteCrypt)
    End Sub

    Private Sub CarbonSubCadastros1_TextChanged(sender As Object, e As EventArgs) Handles CarbonSubCadastros1.TextChanged

        ' The control's Text is read as a signal: only the exact, case-sensitive value "CANCELA"
        ' closes the form, and any other text is ignored.
        Select Case Me.CarbonSubCadastros1.Text
            Case "CANCELA"
                Me.Close()
        End Select


    End Sub
End Class
