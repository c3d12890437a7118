''' <summary>
''' ListViewItemSorter for a column click: compares the texts of one column, as numbers when both
''' are numbers, in the given order.
''' </summary>
Public Class clsListviewSorter
    Implements IComparer

    Private _Column As Integer
    Private _Order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        _Column = column
        _Order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CellText(x), b As String = CellText(y)
        Dim res As Integer
        If IsNumeric(a) AndAlso IsNumeric(b) Then
            res = CDbl(a).CompareTo(CDbl(b))
        Else
            res = String.Compare(a, b)
        End If
        Return IIf(_Order = SortOrder.Descending, -res, res)
    End Function

    Private Function CellText(ByVal item As ListViewItem) As String
        If _Column < item.SubItems.Count Then Return item.SubItems(_Column).Text
        Return ""
    End Function
End Class
