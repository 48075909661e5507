' Sorts the shift and workload list views by a clicked column, and shows time totals for the
' schedule code held in a label. Each column-click handler flips the list's sort order and then
' installs a new ListViewItemComparer for that column and order. The time button splits the label
' text into two parts, passes them with the full text, database type and connection to Relatorios,
' and joins the two results into one message.
Imports DPUruNet
Imports System.Net.Mail
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json


Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

#Region "Ordena Listview"

    Private Sub ListaTurnos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListaTurnos.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The Sorting property must be flipped before the comparer is built, because the comparer
    ''' receives the new order. Any order other than Ascending, including None on the first click,
    ''' becomes Ascending.
    ''' </summary>
    Private Sub ListaTurnos_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListaTurnos.ColumnClick
        ' Determina se a lista está ordenada crescente/decrescente então alterna
        If ListaTurnos.Sorting = SortOrder.Ascending Then
            ListaTurnos.Sorting = SortOrder.Descending
        Else
            ListaTurnos.Sorting = SortOrder.Ascending
        End If

        ' Define o item que será ordenado (column number)
        ListaTurnos.ListViewItemSorter = New ListViewItemComparer(e.Column, ListaTurnos.Sorting)
    End Sub

    ''' <summary>
    ''' Same toggle as the shift list, applied to ListaCH2.
    ''' </summary>
    Private Sub ListaCH2_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListaCH2.ColumnClick
        ' Determina se a lista está ordenada crescente/decrescente então alterna
        If ListaCH2.Sorting = SortOrder.Ascending Then
            ListaCH2.Sorting = SortOrder.Descending
        Else
            ListaCH2.Sorting = SortOrder.Ascending
        End If

        ' Define o item que será ordenado (column number)
        ListaCH2.ListViewItemSorter = New ListViewItemComparer(e.Column, ListaCH2.Sorting)
    End Sub

#End Region




    Private Sub cmdcalculatempotrabalhoch_Click(sender As Object, e As EventArgs) Handles cmdcalculatempotrabalhoch.Click
        ' Mid is 1-based, so a label text "ABCDEFG" gives "AB" (characters 1–2) and "CDEF"
        ' (characters 3–6).
        Dim strtempo As String = Relatorios.RetornaTempoTotalDoMes(Mid(lblcodigoescalapormes.Text, 1, 2), Mid(lblcodigoescalapormes.Text, 3, 4), lblcodigoescalapormes.Text, tipobasedados, ConexaoClienteCrypt)
        ' Chr(13) puts the week result on its own line under the month result.
        strtempo = strtempo & Chr(13) & Relatorios.RetornaTempoTotalDaSemana(Mid(lblcodigoescalapormes.Text, 1, 2), Mid(lblcodigoescalapormes.Text, 3, 4), lblcodigoescalapormes.Text, tipobasedados, ConexaoClienteCrypt)

        MsgBox("Tempo Total do Mês: " & strtempo, MsgBoxStyle.Information, nomeaplicativo)

    End Sub

    Private Sub cmdimprimeescala_Click(sender As Object, e As EventArgs) Handles cmdimprimeescala.Click


    End Sub


End Class
