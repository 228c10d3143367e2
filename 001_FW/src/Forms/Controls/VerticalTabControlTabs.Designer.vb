Namespace Forms.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VerticalTabControlTabs
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing Then
                If _backBrush IsNot Nothing Then
                    _backBrush.Dispose()
                End If
                If _borderPen IsNot Nothing Then
                    _borderPen.Dispose()
                End If
                If _foreBrush IsNot Nothing Then
                    _foreBrush.Dispose()
                End If
                If _selectedTabBrush IsNot Nothing Then
                    _selectedTabBrush.Dispose()
                End If
                If _unselectedTextForeBrush IsNot Nothing Then
                    _unselectedTextForeBrush.Dispose()
                End If
                If components IsNot Nothing Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'VerticalTabControlTabs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "VerticalTabControlTabs"
        Me.Size = New System.Drawing.Size(175, 173)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
