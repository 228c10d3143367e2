Namespace Forms.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VerticalTabPage
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing Then
                If _watermarkImage IsNot Nothing Then
                    _watermarkImage.Dispose()
                End If
                If _watermarkImageProcessed IsNot Nothing Then
                    _watermarkImageProcessed.Dispose()
                End If
                If _imageCold IsNot Nothing Then
                    _imageCold.Dispose()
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
        'VerticalTabPage
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "VerticalTabPage"
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
