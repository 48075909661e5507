' On the button click, starts the loading overlay sized to this form, then calls
' GerandoRelatorioConvencional with only its third flag set True.
Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form

    Private Sub cmdvisuallizatela_Click(sender As Object, e As EventArgs) Handles cmdvisuallizatela.Click
        FuncoesGerais.IniciaCarbonCarregando(CarbonCarregando1, "Gerando Relatórios..." & vbCr & "Aguarde...", Me.Height, Me.Width)
        Me.GerandoRelatorioConvencional(False, False, True, False)
    End Sub

End Class
