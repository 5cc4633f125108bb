<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Title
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
        Me.TitleLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.ExpansionButton = New System.Windows.Forms.Button()
        Me.ServiceLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.TotalCurrentConnectionsLabel = New System.Windows.Forms.Label()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.AutoUpdateCheckbox = New System.Windows.Forms.CheckBox()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.TitleLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLayout
        '
        Me.TitleLayout.Controls.Add(Me.ExpansionButton)
        Me.TitleLayout.Controls.Add(Me.ServiceLabel)
        Me.TitleLayout.Controls.Add(Me.StatusLabel)
        Me.TitleLayout.Controls.Add(Me.TotalCurrentConnectionsLabel)
        Me.TitleLayout.Controls.Add(Me.ErrorLabel)
        Me.TitleLayout.Controls.Add(Me.AutoUpdateCheckbox)
        Me.TitleLayout.Controls.Add(Me.RefreshButton)
        Me.TitleLayout.BackColor = System.Drawing.Color.Transparent
        Me.TitleLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleLayout.Name = "TitleLayout"
        Me.TitleLayout.WrapContents = False
        '
        'ExpansionButton
        '
        Me.ExpansionButton.Name = "ExpansionButton"
        Me.ExpansionButton.Size = New System.Drawing.Size(23, 23)
        Me.ExpansionButton.Text = "+"
        '
        'ServiceLabel
        '
        Me.ServiceLabel.AutoSize = True
        Me.ServiceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ServiceLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.ServiceLabel.Name = "ServiceLabel"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'TotalCurrentConnectionsLabel
        '
        Me.TotalCurrentConnectionsLabel.AutoSize = True
        Me.TotalCurrentConnectionsLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.TotalCurrentConnectionsLabel.Name = "TotalCurrentConnectionsLabel"
        '
        'ErrorLabel
        '
        Me.ErrorLabel.AutoSize = True
        Me.ErrorLabel.ForeColor = System.Drawing.Color.Red
        Me.ErrorLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.ErrorLabel.Name = "ErrorLabel"
        Me.ErrorLabel.Visible = False
        '
        'AutoUpdateCheckbox
        '
        Me.AutoUpdateCheckbox.AutoSize = True
        Me.AutoUpdateCheckbox.Checked = True
        Me.AutoUpdateCheckbox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.AutoUpdateCheckbox.Name = "AutoUpdateCheckbox"
        Me.AutoUpdateCheckbox.Text = "Auto update"
        '
        'RefreshButton
        '
        Me.RefreshButton.AutoSize = True
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Text = "Refresh"
        Me.RefreshButton.Visible = False
        '
        'Title
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TitleLayout)
        Me.Name = "Title"
        Me.Size = New System.Drawing.Size(600, 31)
        Me.TitleLayout.ResumeLayout(False)
        Me.TitleLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitleLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ExpansionButton As System.Windows.Forms.Button
    Friend WithEvents ServiceLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCurrentConnectionsLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents AutoUpdateCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents RefreshButton As System.Windows.Forms.Button

End Class
