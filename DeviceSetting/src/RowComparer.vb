''' <summary>
''' Sorts frmFwUpdate's grid rows by the text of one column, ascending.
''' </summary>
Public Class RowComparer
    Implements IComparer

    Private _ColumnIndex As Integer

    Public Sub New(ByVal columnIndex As Integer)
        _ColumnIndex = columnIndex
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As Object = CType(x, DataGridViewRow).Cells(_ColumnIndex).Value
        Dim b As Object = CType(y, DataGridViewRow).Cells(_ColumnIndex).Value
        Return String.Compare(If(a Is Nothing, "", a.ToString), If(b Is Nothing, "", b.ToString))
    End Function
End Class
