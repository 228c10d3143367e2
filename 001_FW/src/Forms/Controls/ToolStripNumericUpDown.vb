Imports System.ComponentModel

Namespace Forms.Controls.ToolStripItems
''' <summary>A <see cref="NumericUpDown"/> on a tool strip.</summary>
Public Class ToolStripNumericUpDown
    Inherits ToolStripControlHost

    Public Sub New()
        MyBase.New(New NumericUpDown())
        ' AutoSize is turned off so the host keeps whatever Size the form assigns, and
        ' GetPreferredSize below reports that Size back to the tool strip.
        AutoSize = False
    End Sub

    ''' <summary>Keeps the size the form gives (Mono otherwise shrinks the box to its spinner).</summary>
    Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
        ' While AutoSize is False the current Size is the preferred size, so the tool strip layout
        ' does not resize the box. Turning AutoSize on hands measuring back to the base host.
        Return If(AutoSize, MyBase.GetPreferredSize(constrainingSize), Size)
    End Function

    <Browsable(False)>
    Public ReadOnly Property NumericUpDown As NumericUpDown
        Get
            ' The hosted control is the NumericUpDown passed to the base constructor, so this cast
            ' holds.
            Return DirectCast(Me.Control, NumericUpDown)
        End Get
    End Property

    ''' <summary>
    ''' Increment, Maximum, Minimum and Value pass straight through to the hosted control, so its
    ''' own range checks apply when they are set.
    ''' </summary>
    Public Property Increment As Decimal
        Get
            Return NumericUpDown.Increment
        End Get
        Set(value As Decimal)
            NumericUpDown.Increment = value
        End Set
    End Property

    Public Property Maximum As Decimal
        Get
            Return NumericUpDown.Maximum
        End Get
        Set(value As Decimal)
            NumericUpDown.Maximum = value
        End Set
    End Property

    Public Property Minimum As Decimal
        Get
            Return NumericUpDown.Minimum
        End Get
        Set(value As Decimal)
            NumericUpDown.Minimum = value
        End Set
    End Property

    Public Property Value As Decimal
        Get
            Return NumericUpDown.Value
        End Get
        Set(value As Decimal)
            NumericUpDown.Value = value
        End Set
    End Property
End Class
End Namespace
