' Orders ListView rows by the text of one subitem column, using culture-sensitive string
' comparison and swapping the two arguments to sort descending.
Imports System.Collections

Public Class ListViewItemComparer
    Implements IComparer

    Dim Coluna As Int32 = 0
    Dim Ordem As SortOrder = SortOrder.Ascending

    Public Sub New()
    End Sub

    Public Sub New(ByVal pColuna As Int32)
        Coluna = pColuna
        Ordem = SortOrder.Ascending
    End Sub

    Public Sub New(ByVal column As Integer, ByVal s As SortOrder)
        Coluna = column
        Ordem = s
    End Sub

    ''' <summary>
    ''' Any Ordem other than Ascending, including None, sorts descending; either item not being a
    ''' ListViewItem, or lacking a subitem at Coluna, throws.
    ''' </summary>
    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        If Ordem = SortOrder.Ascending Then
            Return [String].Compare(DirectCast(x, ListViewItem).SubItems(Coluna).Text, DirectCast(y, ListViewItem).SubItems(Coluna).Text)
        Else
            Return [String].Compare(DirectCast(y, ListViewItem).SubItems(Coluna).Text, DirectCast(x, ListViewItem).SubItems(Coluna).Text)
        End If
    End Function
End Class
