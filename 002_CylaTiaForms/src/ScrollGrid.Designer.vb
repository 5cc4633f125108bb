<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollGrid
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' The redraw timer is not among the components: it stops with the control.
            If disposing Then RedrawTimer.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GraphDisplay = New System.Windows.Forms.PictureBox
        Me.GraphTitle = New System.Windows.Forms.Label
        Me.GraphMaxValue = New System.Windows.Forms.Label
        Me.GraphMinValue = New System.Windows.Forms.Label
        CType(Me.GraphDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GraphDisplay
        '
        Me.GraphDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GraphDisplay.Location = New System.Drawing.Point(0, 16)
        Me.GraphDisplay.Name = "GraphDisplay"
        Me.GraphDisplay.Size = New System.Drawing.Size(160, 116)
        Me.GraphDisplay.TabIndex = 0
        Me.GraphDisplay.TabStop = False
        '
        'GraphTitle
        '
        Me.GraphTitle.AutoSize = True
        Me.GraphTitle.Location = New System.Drawing.Point(0, 0)
        Me.GraphTitle.Name = "GraphTitle"
        Me.GraphTitle.Size = New System.Drawing.Size(27, 13)
        Me.GraphTitle.TabIndex = 1
        Me.GraphTitle.Text = "Title"
        '
        'GraphMaxValue
        '
        Me.GraphMaxValue.Location = New System.Drawing.Point(118, 0)
        Me.GraphMaxValue.Name = "GraphMaxValue"
        Me.GraphMaxValue.Size = New System.Drawing.Size(42, 13)
        Me.GraphMaxValue.TabIndex = 2
        Me.GraphMaxValue.Text = "100"
        Me.GraphMaxValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GraphMinValue
        '
        Me.GraphMinValue.AutoSize = True
        Me.GraphMinValue.Location = New System.Drawing.Point(147, 135)
        Me.GraphMinValue.Name = "GraphMinValue"
        Me.GraphMinValue.Size = New System.Drawing.Size(13, 13)
        Me.GraphMinValue.TabIndex = 3
        Me.GraphMinValue.Text = "0"
        Me.GraphMinValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScrollGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GraphMinValue)
        Me.Controls.Add(Me.GraphMaxValue)
        Me.Controls.Add(Me.GraphTitle)
        Me.Controls.Add(Me.GraphDisplay)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScrollGrid"
        Me.Size = New System.Drawing.Size(200, 179)
        CType(Me.GraphDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GraphDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents GraphTitle As System.Windows.Forms.Label
    Friend WithEvents GraphMaxValue As System.Windows.Forms.Label
    Friend WithEvents GraphMinValue As System.Windows.Forms.Label

End Class
