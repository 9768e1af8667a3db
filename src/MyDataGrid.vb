''' <summary>
''' The DataGrid that Form1 shows its timing rows in, with scrolling to a given row.
''' </summary>
Public Class MyDataGrid
    Inherits DataGrid

    Public Sub New()
        AddHandler VertScrollBar.VisibleChanged, AddressOf VertScrollBar_VisibleChanged
    End Sub

    ''' <summary>
    ''' Mono's DataGrid keeps its row array empty when the first row is added to a list that was
    ''' already bound, and then throws in Select. Binding the list anew makes the grid take the rows.
    ''' </summary>
    Public Shadows Sub [Select](ByVal row As Integer)
        BindAnew()
        MyBase.Select(row)
    End Sub

    ''' <summary>
    ''' Mono keeps the old scroll offset when rows are removed until they all fit, which leaves the
    ''' first rows out of sight with no scroll bar to bring them back. Binding the list anew shows
    ''' them from the top.
    ''' </summary>
    Private Sub VertScrollBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not VertScrollBar.Visible Then BindAnew()
    End Sub

    Private Sub BindAnew()
        Dim source As Object = DataSource
        DataSource = Nothing
        DataSource = source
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
