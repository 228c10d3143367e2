Imports System.ComponentModel

Namespace Forms.Controls.ToolStripItems
''' <summary>A <see cref="ComboBoxEx"/> on a tool strip.</summary>
Public Class ToolStripComboBoxEx
    Inherits ToolStripControlHost

    ''' <summary>
    ''' The combo box's event is re-raised with the host as sender and the same arguments.
    ''' </summary>
    Public Event SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs)

    Public Sub New()
        ' The host owns one ComboBoxEx created here; the ComboBox property reads it back from
        ' Control.
        MyBase.New(New ComboBoxEx())
        ' Subscribed for the host's whole lifetime, since the hosted combo box never changes.
        AddHandler ComboBox.SelectedItemChanged, Sub(s, e) RaiseEvent SelectedItemChanged(Me, e)
    End Sub

    <Browsable(False)>
    Public ReadOnly Property ComboBox As ComboBoxEx
        Get
            ' The cast holds because the constructor passes a ComboBoxEx as the hosted control.
            Return DirectCast(Me.Control, ComboBoxEx)
        End Get
    End Property

    ''' <summary>
    ''' This and the next two properties keep no state in the host; they read and write the combo
    ''' box directly.
    ''' </summary>
    Public Property BorderMetro As ComboBoxEx.MetroBorder
        Get
            Return ComboBox.BorderMetro
        End Get
        Set(value As ComboBoxEx.MetroBorder)
            ComboBox.BorderMetro = value
        End Set
    End Property

    Public Property ComboBoxStyle As ComboBoxEx.ComboBoxStyleFlag
        Get
            Return ComboBox.ComboBoxStyle
        End Get
        Set(value As ComboBoxEx.ComboBoxStyleFlag)
            ComboBox.ComboBoxStyle = value
        End Set
    End Property

    Public Property HighlightStyle As ComboBoxEx.HighlightStyleFlag
        Get
            Return ComboBox.HighlightStyle
        End Get
        Set(value As ComboBoxEx.HighlightStyleFlag)
            ComboBox.HighlightStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid; the selection is meant to be set at run time only.
    ''' </summary>
    <Browsable(False)>
    Public Property SelectedItem As Object
        Get
            Return ComboBox.SelectedItem
        End Get
        Set(value As Object)
            ComboBox.SelectedItem = value
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property SelectedItemData As Object
        Get
            Return ComboBox.SelectedItemData
        End Get
    End Property

    ''' <summary>
    ''' Hidden serialization keeps the designer from writing items through the host.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Items As ComboBoxEx.ComboBoxExItemCollection
        Get
            Return ComboBox.Items
        End Get
    End Property

    ''' <summary>
    ''' Forwarded to the combo box; callers pair it with EndUpdate around batches of changes to
    ''' Items.
    ''' </summary>
    Public Sub BeginUpdate()
        ComboBox.BeginUpdate()
    End Sub

    Public Sub EndUpdate()
        ComboBox.EndUpdate()
    End Sub

    Public Sub RemoveSelectedItem()
        ComboBox.RemoveSelectedItem()
    End Sub

    Public Sub SelectLastItem()
        ComboBox.SelectLastItem()
    End Sub

    ''' <summary>Repaints the item and the hosted combo box (whose item text or image may have changed).</summary>
    Public Shadows Sub Invalidate()
        ' Shadows only applies through this type. A call made through a ToolStripItem reference
        ' runs the base Invalidate alone and leaves the combo box unrepainted.
        ComboBox.Invalidate()
        MyBase.Invalidate()
    End Sub
End Class
End Namespace
