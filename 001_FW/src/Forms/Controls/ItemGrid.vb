Namespace Forms.Controls
''' <summary>A table whose cells are outlined in GridColor; one column and/or row can be highlighted.</summary>
Public Class ItemGrid
    Inherits TableLayoutPanel

    Private _gridColor As Color = SystemColors.ControlDark
    Private _highlightColor As Color = SystemColors.Info
    Private _highlightColumn As Integer?
    Private _highlightRow As Integer?

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub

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

    Protected Overrides Sub OnCellPaint(e As TableLayoutCellPaintEventArgs)
        If (_highlightColumn.HasValue AndAlso _highlightColumn.Value = e.Column) OrElse (_highlightRow.HasValue AndAlso _highlightRow.Value = e.Row) Then
            Using b As New SolidBrush(_highlightColor)
                e.Graphics.FillRectangle(b, e.CellBounds)
            End Using
        End If
        Using p As New Pen(_gridColor)
            e.Graphics.DrawRectangle(p, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
        End Using
        MyBase.OnCellPaint(e)
    End Sub
End Class
End Namespace
