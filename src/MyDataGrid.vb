''' <summary>
''' The DataGrid that Form1 shows its timing rows in, with scrolling to a given row.
''' </summary>
Public Class MyDataGrid
    Inherits DataGrid

    ''' <summary>
    ''' Mono's DataGrid keeps its row array empty when the first row is added to a list that was
    ''' already bound, and then throws in Select; it also keeps the old scroll offset when the list
    ''' is refilled with fewer rows, which leaves them out of sight. Binding the list anew makes the
    ''' grid take all the rows from the top before the row is selected and scrolled to.
    ''' </summary>
    Public Shadows Sub [Select](ByVal row As Integer)
        Dim source As Object = DataSource
        DataSource = Nothing
        DataSource = source
        MyBase.Select(row)
        ScrollToRow(row)
    End Sub

    ''' <summary>
    ''' Mono's DataGrid writes a cell without repainting it, so the grid is repainted after a write.
    ''' </summary>
    Default Public Shadows Property Item(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As Object
        Get
            Return MyBase.Item(rowIndex, columnIndex)
        End Get
        Set(ByVal value As Object)
            MyBase.Item(rowIndex, columnIndex) = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Scrolls the row as near the top as the scroll bar goes, so the last row ends at the bottom.
    ''' Without a scroll bar every row fits, and nothing is scrolled.
    ''' </summary>
    Public Sub ScrollToRow(ByVal row As Integer)
        If VertScrollBar.Visible Then
            Dim top As Integer = Math.Min(row, VertScrollBar.Maximum - VertScrollBar.LargeChange + 1)
            VertScrollBar.Value = top
            GridVScrolled(VertScrollBar, New ScrollEventArgs(ScrollEventType.ThumbPosition, top))
        End If
    End Sub
End Class
