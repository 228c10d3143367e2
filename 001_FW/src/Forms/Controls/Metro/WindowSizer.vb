Imports System.ComponentModel

Namespace Forms.Controls.Metro

    ''' <summary>
    ''' Strip that resizes its form when dragged. Auto moves the form edges the strip lies along
    ''' (left, right, bottom, or right and bottom in a corner); All moves the right and bottom edges.
    ''' Nothing happens on a MetroForm that is not Sizable.
    ''' </summary>
    Public Class WindowSizer
        Inherits Control

        Public Enum SizingDirectionFlag
            Auto = 0
            All = 1
        End Enum

        ''' <summary>
        ''' Set only by OnMouseDown when a drag may start and cleared by OnMouseUp; OnMouseMove does
        ''' nothing while it is False.
        ''' </summary>
        Private dragging As Boolean
        ''' <summary>
        ''' Screen coordinates from MousePosition, so moving the form under the strip does not
        ''' change the measured delta.
        ''' </summary>
        Private dragStart As Point
        ''' <summary>
        ''' Form bounds at the press. Every move rebuilds the bounds from these plus the total mouse
        ''' delta, so no error builds up between moves.
        ''' </summary>
        Private startBounds As Rectangle
        ''' <summary>
        ''' Captured at the press, so the edges stay the same even if the strip moves during the
        ''' drag.
        ''' </summary>
        Private dragEdges As AnchorStyles
        Private _showSizingGrip As Boolean = True

        Public Sub New()
            ' SupportsTransparentBackColor must be on before BackColor is set to Transparent,
            ' otherwise the BackColor setter throws. ResizeRedraw repaints the grip whenever the
            ' strip is resized.
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
            Size = New Size(18, 18)
        End Sub

        <DefaultValue(GetType(SizingDirectionFlag), "Auto")>
        Public Property SizingDirection As SizingDirectionFlag

        ''' <summary>Draws a size grip on a corner strip (Auto, sizing right and bottom).</summary>
        <DefaultValue(True)>
        Public Property ShowSizingGrip As Boolean
            Get
                Return _showSizingGrip
            End Get
            Set(value As Boolean)
                _showSizingGrip = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The form edges a drag moves.</summary>
        Friend Function Edges() As AnchorStyles
            ' All ignores where the strip sits.
            If SizingDirection = SizingDirectionFlag.All Then Return AnchorStyles.Right Or AnchorStyles.Bottom
            If Parent Is Nothing Then Return AnchorStyles.None
            ' Uses the strip's centre against thirds of the parent's client area. Example: parent
            ' 300x300 and strip 18x18 at (282, 282) gives cx = cy = 291, which is over 200, so the
            ' result is Right Or Bottom.
            Dim cx = Left + Width / 2, cy = Top + Height / 2, pw = Parent.ClientSize.Width, ph = Parent.ClientSize.Height
            Dim result = AnchorStyles.None
            ' Left is tested first, so a strip gets at most one of Left and Right. A centre in the
            ' middle third gets neither.
            If cx < pw / 3 Then result = AnchorStyles.Left Else If cx > pw * 2 / 3 Then result = AnchorStyles.Right
            ' Top is never produced, so a strip in the upper two thirds and middle third yields
            ' None, and a drag then moves nothing.
            If cy > ph * 2 / 3 Then result = result Or AnchorStyles.Bottom
            Return result
        End Function

        Protected Overrides ReadOnly Property DefaultCursor As Cursor
            Get
                ' Edges is re-evaluated on each read, so the cursor follows the strip if it is
                ' moved or the parent is resized.
                Select Case Edges()
                    Case AnchorStyles.Left, AnchorStyles.Right : Return Cursors.SizeWE
                    Case AnchorStyles.Bottom : Return Cursors.SizeNS
                    Case AnchorStyles.Right Or AnchorStyles.Bottom : Return Cursors.SizeNWSE
                    Case AnchorStyles.Left Or AnchorStyles.Bottom : Return Cursors.SizeNESW
                    Case Else : Return Cursors.Default
                End Select
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim form = FindForm()
            ' Only a left-button press starts a drag, and only on a form in Normal state;
            ' maximized and minimized forms are left alone.
            If e.Button <> MouseButtons.Left OrElse form Is Nothing OrElse form.WindowState <> FormWindowState.Normal Then Return
            ' Forms that are not MetroForm are resized regardless.
            If TypeOf form Is MetroForm AndAlso Not DirectCast(form, MetroForm).Sizable Then Return
            dragging = True
            dragStart = MousePosition
            startBounds = form.Bounds
            dragEdges = Edges()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim form = FindForm()
            If Not dragging OrElse form Is Nothing Then Return
            Dim dx = MousePosition.X - dragStart.X, dy = MousePosition.Y - dragStart.Y
            Dim b = startBounds
            ' Sizes never drop below 20 pixels, even when MinimumSize is zero.
            Dim minW = Math.Max(form.MinimumSize.Width, 20), minH = Math.Max(form.MinimumSize.Height, 20)
            If dragEdges.HasFlag(AnchorStyles.Left) Then
                ' Left edge: the right edge stays fixed. Example: X 100, width 400 (right 500), dx
                ' +50 gives w 350 and X 150. Dragging +450 clamps w to 20 and X to 480.
                Dim w = Math.Max(minW, b.Width - dx)
                b = New Rectangle(b.Right - w, b.Y, w, b.Height)
            ElseIf dragEdges.HasFlag(AnchorStyles.Right) Then
                ' Reached only without Left, so Left wins if both are set.
                b.Width = Math.Max(minW, b.Width + dx)
            End If
            ' Only the height changes; the top edge stays put.
            If dragEdges.HasFlag(AnchorStyles.Bottom) Then b.Height = Math.Max(minH, b.Height + dy)
            form.Bounds = b
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' Any button release ends the drag.
            dragging = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _showSizingGrip AndAlso SizingDirection = SizingDirectionFlag.Auto AndAlso Edges() = (AnchorStyles.Right Or AnchorStyles.Bottom) Then
                ' A transparent strip passes the parent's colour, so the grip's shading is derived
                ' from a solid colour that matches what shows through.
                Dim back = If(BackColor.A = 0 AndAlso Parent IsNot Nothing, Parent.BackColor, BackColor)
                ControlPaint.DrawSizeGrip(e.Graphics, back, ClientRectangle)
            End If
        End Sub

    End Class

End Namespace
