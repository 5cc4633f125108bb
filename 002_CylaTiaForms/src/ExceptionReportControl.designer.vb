<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExceptionReportControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.ViewDetailsCheckBox = New System.Windows.Forms.CheckBox()
        Me.DetailsTextBox = New System.Windows.Forms.TextBox()
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.AutoSize = True
        Me.RootLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RootLayout.BackColor = System.Drawing.SystemColors.Control
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.MessageLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.ViewDetailsCheckBox, 0, 1)
        Me.RootLayout.Controls.Add(Me.DetailsTextBox, 0, 2)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.MinimumSize = New System.Drawing.Size(410, 50)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 3
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.Size = New System.Drawing.Size(413, 152)
        Me.RootLayout.TabIndex = 0
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(3, 5)
        Me.MessageLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(100, 13)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "Exception Message"
        '
        'ViewDetailsCheckBox
        '
        Me.ViewDetailsCheckBox.AutoSize = True
        Me.ViewDetailsCheckBox.Location = New System.Drawing.Point(3, 26)
        Me.ViewDetailsCheckBox.Name = "ViewDetailsCheckBox"
        Me.ViewDetailsCheckBox.Size = New System.Drawing.Size(84, 17)
        Me.ViewDetailsCheckBox.TabIndex = 1
        Me.ViewDetailsCheckBox.Text = "View Details"
        Me.ViewDetailsCheckBox.UseVisualStyleBackColor = True
        '
        'DetailsTextBox
        '
        Me.DetailsTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.DetailsTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsTextBox.Location = New System.Drawing.Point(3, 49)
        Me.DetailsTextBox.MinimumSize = New System.Drawing.Size(400, 1)
        Me.DetailsTextBox.Multiline = True
        Me.DetailsTextBox.Name = "DetailsTextBox"
        Me.DetailsTextBox.ReadOnly = True
        Me.DetailsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DetailsTextBox.Size = New System.Drawing.Size(407, 100)
        Me.DetailsTextBox.TabIndex = 2
        Me.DetailsTextBox.Text = "Exception Details"
        Me.DetailsTextBox.WordWrap = False
        '
        'ExceptionReportControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.RootLayout)
        Me.MinimumSize = New System.Drawing.Size(413, 50)
        Me.Name = "ExceptionReportControl"
        Me.Size = New System.Drawing.Size(413, 152)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents ViewDetailsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DetailsTextBox As System.Windows.Forms.TextBox

End Class
