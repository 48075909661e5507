''' <summary>
''' Two option buttons switch the form between a day-schedule panel and a filter panel, and a button
''' prints the schedule report. Before each print job posicao is set to 0, and every page the
''' printer requests calls RelatorioAgendamentos with listahorarios.
''' </summary>
Public Class FrmRelatoriosGerais

    Private Sub Opttiporelatorio1_CheckedChanged(sender As Object, e As EventArgs) Handles Opttiporelatorio1.CheckedChanged
        If Opttiporelatorio1.Checked = True Then
            Frameagendamentosdodia.Visible = False
            FrameFiltragem.Visible = True
        End If
    End Sub

    Private Sub Opttiporelatorio0_CheckedChanged(sender As Object, e As EventArgs) Handles Opttiporelatorio0.CheckedChanged
        If Opttiporelatorio0.Checked = True Then
            Frameagendamentosdodia.Visible = True
            ' The schedule panel is filled for the current date as soon as it becomes visible.
            DiaClicado(Now, listahorarios)
            FrameFiltragem.Visible = False
        End If

    End Sub

    Private Sub cmdsair_Click(sender As Object, e As EventArgs) Handles cmdsair.Click
        Me.Close()
    End Sub

    Private Sub CmdRelatagendamento_Click(sender As Object, e As EventArgs) Handles CmdRelatagendamento.Click
        DoEvents()
        posicao = 0
        Dim Doc2 As New System.Drawing.Printing.PrintDocument
        With Doc2
            ' The lambda ignores the sender and runs once per page.
            AddHandler Doc2.PrintPage, Sub(s, pagina) RelatorioAgendamentos(listahorarios, pagina)
            Dim p As New PrintDialog() With {
                .Document = Doc2,
                .AllowSelection = True,
                .AllowSomePages = True
            }
            ' Cancelling the dialog prints nothing.
            If p.ShowDialog = DialogResult.OK Then
                Doc2.Print()
            End If

        End With
    End Sub
End Class
