' Orders ListView rows by the text of one subitem column, for use as an IComparer. The column and
' the direction are fixed when the object is built, and the default is column 0 ascending. Text is
' compared with culture rules, so "10" sorts before "9".
Imports System.Windows.Forms
Imports System.Collections

Public Class ListViewItemComparer
    Implements IComparer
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
        Me.Coluna = column
        Me.Ordem = s
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        ' Any order other than Ascending, None included, sorts descending. It does this by
        ' swapping the operands.
        If Ordem = SortOrder.Ascending Then
            Return [String].Compare(CType(x, ListViewItem).SubItems(Coluna).Text, CType(y, ListViewItem).SubItems(Coluna).Text)
        Else
            Return [String].Compare(CType(y, ListViewItem).SubItems(Coluna).Text, CType(x, ListViewItem).SubItems(Coluna).Text)
        End If
    End Function
End Class
