Public Module ListViewExtensions
    ''' <summary>
    ''' Marks the sort direction on one column's header with ▲ or ▼ and takes the mark off the
    ''' others. Only the header text changes, so no Win32 call is needed.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Sub SetSortIcon(ByVal listView As ListView, ByVal columnIndex As Integer, ByVal order As SortOrder)
        For i As Integer = 0 To listView.Columns.Count - 1
            Dim column As ColumnHeader = listView.Columns(i)
            column.Text = column.Text.TrimEnd("▲"c, "▼"c, " "c)
            If i = columnIndex AndAlso order = SortOrder.Ascending Then
                column.Text &= " ▲"
            ElseIf i = columnIndex AndAlso order = SortOrder.Descending Then
                column.Text &= " ▼"
            End If
        Next
    End Sub
End Module
