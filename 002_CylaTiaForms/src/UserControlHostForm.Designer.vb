<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlHostForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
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
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.HostPanel = New System.Windows.Forms.Panel
        Me.CancelWindowButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.NoButton = New System.Windows.Forms.Button
        Me.YesButton = New System.Windows.Forms.Button
        Me.IgnoreButton = New System.Windows.Forms.Button
        Me.RetryButton = New System.Windows.Forms.Button
        Me.AbortButton = New System.Windows.Forms.Button
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 1)
        Me.RootLayout.Controls.Add(Me.HostPanel, 0, 0)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.RootLayout.Size = New System.Drawing.Size(577, 389)
        Me.RootLayout.TabIndex = 0
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Controls.Add(Me.CancelWindowButton)
        Me.ButtonsLayout.Controls.Add(Me.OKButton)
        Me.ButtonsLayout.Controls.Add(Me.NoButton)
        Me.ButtonsLayout.Controls.Add(Me.YesButton)
        Me.ButtonsLayout.Controls.Add(Me.IgnoreButton)
        Me.ButtonsLayout.Controls.Add(Me.RetryButton)
        Me.ButtonsLayout.Controls.Add(Me.AbortButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(3, 356)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(571, 30)
        Me.ButtonsLayout.TabIndex = 0
        '
        'HostPanel
        '
        Me.HostPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HostPanel.Location = New System.Drawing.Point(3, 3)
        Me.HostPanel.Name = "HostPanel"
        Me.HostPanel.Size = New System.Drawing.Size(571, 347)
        Me.HostPanel.TabIndex = 1
        '
        'CancelWindowButton
        '
        Me.CancelWindowButton.Location = New System.Drawing.Point(493, 3)
        Me.CancelWindowButton.Name = "CancelWindowButton"
        Me.CancelWindowButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelWindowButton.TabIndex = 0
        Me.CancelWindowButton.Text = "Cancel"
        Me.CancelWindowButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(412, 3)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'NoButton
        '
        Me.NoButton.Location = New System.Drawing.Point(331, 3)
        Me.NoButton.Name = "NoButton"
        Me.NoButton.Size = New System.Drawing.Size(75, 23)
        Me.NoButton.TabIndex = 2
        Me.NoButton.Text = "No"
        Me.NoButton.UseVisualStyleBackColor = True
        '
        'YesButton
        '
        Me.YesButton.Location = New System.Drawing.Point(250, 3)
        Me.YesButton.Name = "YesButton"
        Me.YesButton.Size = New System.Drawing.Size(75, 23)
        Me.YesButton.TabIndex = 3
        Me.YesButton.Text = "Yes"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'IgnoreButton
        '
        Me.IgnoreButton.Location = New System.Drawing.Point(169, 3)
        Me.IgnoreButton.Name = "IgnoreButton"
        Me.IgnoreButton.Size = New System.Drawing.Size(75, 23)
        Me.IgnoreButton.TabIndex = 4
        Me.IgnoreButton.Text = "Ignore"
        Me.IgnoreButton.UseVisualStyleBackColor = True
        '
        'RetryButton
        '
        Me.RetryButton.Location = New System.Drawing.Point(88, 3)
        Me.RetryButton.Name = "RetryButton"
        Me.RetryButton.Size = New System.Drawing.Size(75, 23)
        Me.RetryButton.TabIndex = 5
        Me.RetryButton.Text = "Retry"
        Me.RetryButton.UseVisualStyleBackColor = True
        '
        'AbortButton
        '
        Me.AbortButton.Location = New System.Drawing.Point(7, 3)
        Me.AbortButton.Name = "AbortButton"
        Me.AbortButton.Size = New System.Drawing.Size(75, 23)
        Me.AbortButton.TabIndex = 6
        Me.AbortButton.Text = "Abort"
        Me.AbortButton.UseVisualStyleBackColor = True
        '
        'UserControlHostForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 389)
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "UserControlHostForm"
        Me.Text = "UserControlHostForm"
        Me.RootLayout.ResumeLayout(False)
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents HostPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelWindowButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents NoButton As System.Windows.Forms.Button
    Friend WithEvents YesButton As System.Windows.Forms.Button
    Friend WithEvents IgnoreButton As System.Windows.Forms.Button
    Friend WithEvents RetryButton As System.Windows.Forms.Button
    Friend WithEvents AbortButton As System.Windows.Forms.Button
End Class
