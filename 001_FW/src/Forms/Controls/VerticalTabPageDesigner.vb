Imports System.Windows.Forms.Design

Namespace Forms.Controls
''' <summary>Lets a <see cref="VerticalTabPage"/> take child controls in the designer.</summary>
Public Class VerticalTabPageDesigner
    Inherits ParentControlDesigner

    Public Overrides ReadOnly Property SelectionRules As SelectionRules
        Get
            ' The tab control places its pages; they cannot be moved or sized by hand.
            Return SelectionRules.Visible Or SelectionRules.Locked
        End Get
    End Property
End Class
End Namespace
