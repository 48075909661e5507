' Toggles between the report-options frame and the CarbonFind2 search control. The search button
' opens the search; the control then reports back through its Text: "CANCELA" returns to the
' options, and numeric text puts the found code into the employee code box.
Imports Newtonsoft.Json

Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form


    Private Sub Label17_Click(sender As Object, e As EventArgs) Handles Label17.Click

    End Sub


    Private Sub ChkSinalizarAtraso_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSinalizarAtraso.CheckedChanged

    End Sub
    Private Sub cmdbuscar_Click(sender As Object, e As EventArgs) Handles cmdbuscar.Click
        CarbonFind2.IniciaCarbonFind(5, True, tipobasedados, ConexaoClienteCrypt, 2)
        FrameOpcoesrelatorio.Visible = False
        CarbonFind2.Visible = True
    End Sub


    Private Sub CarbonFind2_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind2.TextChanged
        If CarbonFind2.Text = "" Then Exit Sub

        Select Case CarbonFind2.Text

            Case "CANCELA"
                CarbonFind2.Visible = False
                FrameOpcoesrelatorio.Visible = True
            Case Else
                If IsNumeric(CarbonFind2.Text) Then
                    Txtcodfuncionario.Text = CarbonFind2.codigolocalizado
                    CarbonFind2.Visible = False
                    FrameOpcoesrelatorio.Visible = True
                End If

        End Select
        ' Clearing Text raises this handler again, and the empty-text guard at the top ends it.
        CarbonFind2.Text = ""

    End Sub




End Class
