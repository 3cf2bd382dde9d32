''' <summary>
''' Compares two ListView items by the text of the column SortColumn, without regard to case.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Public Property SortColumn As Integer = 0
    Public Property Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(SortColumn).Text, CType(y, ListViewItem).SubItems(SortColumn).Text, True)
        If Order = SortOrder.Ascending Then
            Return result
        ElseIf Order = SortOrder.Descending Then
            Return -result
        End If
        Return 0
    End Function
End Class
