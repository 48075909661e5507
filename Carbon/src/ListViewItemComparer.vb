' Orders ListView items by the text of one subitem column, ascending by default; descending order
' comes from swapping the two items before String.Compare.
Imports System.Collections
Imports System.Windows.Forms

Public Class ListViewItemComparer
    Implements System.Collections.IComparer
    Private Coluna As Integer
    Private Ordem As SortOrder

    Public Sub New()

        Coluna = 0
        Ordem = SortOrder.Ascending

    End Sub

    Public Sub New(ByVal pColuna As Integer)

        Coluna = pColuna
        Ordem = SortOrder.Ascending

    End Sub

    Public Sub New(ByVal column As Integer, ByVal s As SortOrder)

        Coluna = column
        Ordem = s

    End Sub

    ''' <summary>
    ''' String.Compare compares text, not numbers, so in a numeric column "10" sorts before "9".
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim retval As Integer

        If Ordem = SortOrder.Ascending Then
            retval = String.Compare(CType(x, ListViewItem).SubItems(Coluna).Text, CType(y, ListViewItem).SubItems(Coluna).Text)

        Else
            retval = String.Compare(CType(y, ListViewItem).SubItems(Coluna).Text, CType(x, ListViewItem).SubItems(Coluna).Text)

        End If

        Return retval
    End Function

End Class
