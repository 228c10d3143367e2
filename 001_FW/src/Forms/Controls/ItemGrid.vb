Namespace Forms.Controls
''' <summary>A panel drawn as ColumnCount x RowCount equal cells outlined in GridColor (children keep their Location); one column and/or row can be highlighted.</summary>
Public Class ItemGrid
    Inherits Panel

    Private _gridColor As Color = SystemColors.ControlDark
    Private _highlightColor As Color = SystemColors.Info
    ''' <summary>
    ''' Nothing highlights no column. An index outside the grid matches no cell and highlights
    ''' nothing.
    ''' </summary>
    Private _highlightColumn As Integer?
    Private _highlightRow As Integer?

    Public Sub New()
        ' Cell bounds depend on the client size, so ResizeRedraw repaints everything on each
        ' resize.
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
    End Sub

    ''' <summary>
    ''' Plain auto properties that do not invalidate. Values below 1 are painted as 1.
    ''' </summary>
    Public Property ColumnCount As Integer = 1
    Public Property RowCount As Integer = 1

    Public Property GridColor As Color
        Get
            Return _gridColor
        End Get
        Set(value As Color)
            _gridColor = value
            Me.Invalidate()
        End Set
    End Property

    Public Property HighlightColor As Color
        Get
            Return _highlightColor
        End Get
        Set(value As Color)
            _highlightColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Index of the highlighted column; Nothing for none.</summary>
    Public Property HighlightColumn As Integer?
        Get
            Return _highlightColumn
        End Get
        Set(value As Integer?)
            _highlightColumn = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Index of the highlighted row; Nothing for none.</summary>
    Public Property HighlightRow As Integer?
        Get
            Return _highlightRow
        End Get
        Set(value As Integer?)
            _highlightRow = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim cols = Math.Max(1, ColumnCount), rows = Math.Max(1, RowCount)
        For c = 0 To cols - 1
            For r = 0 To rows - 1
                ' Multiplying before dividing spreads rounding over the cells and ends the last
                ' cell exactly at the edge. A width of 100 with 3 columns gives edges at 0, 33, 66
                ' and 100, so the widths are 33, 33 and 34.
                Dim x = c * Me.ClientSize.Width \ cols, y = r * Me.ClientSize.Height \ rows
                Dim cell As New Rectangle(x, y, (c + 1) * Me.ClientSize.Width \ cols - x, (r + 1) * Me.ClientSize.Height \ rows - y)
                ' A cell is filled if it is in the highlighted column or the highlighted row.
                ' Setting both paints a cross.
                If (_highlightColumn.HasValue AndAlso _highlightColumn.Value = c) OrElse (_highlightRow.HasValue AndAlso _highlightRow.Value = r) Then
                    Using b As New SolidBrush(_highlightColor)
                        e.Graphics.FillRectangle(b, cell)
                    End Using
                End If
                Using p As New Pen(_gridColor)
                    ' Width - 1 puts the outline on the cell's last pixel. Neighbouring cells
                    ' therefore show two-pixel lines between them, against one-pixel outer edges.
                    e.Graphics.DrawRectangle(p, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                End Using
            Next
        Next
    End Sub
End Class
End Namespace
