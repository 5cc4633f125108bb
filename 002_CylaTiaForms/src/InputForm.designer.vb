<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputForm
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.OKAction = New System.Windows.Forms.Button()
        Me.CancelAction = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.AnswerField = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.OKAction)
        Me.FlowLayoutPanel1.Controls.Add(Me.CancelAction)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 107)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(391, 47)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'OKAction
        '
        Me.OKAction.Location = New System.Drawing.Point(293, 13)
        Me.OKAction.Name = "OKAction"
        Me.OKAction.Size = New System.Drawing.Size(75, 23)
        Me.OKAction.TabIndex = 1
        Me.OKAction.TabStop = False
        Me.OKAction.Text = "&OK"
        Me.OKAction.UseVisualStyleBackColor = True
        '
        'CancelAction
        '
        Me.CancelAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelAction.Location = New System.Drawing.Point(212, 13)
        Me.CancelAction.Name = "CancelAction"
        Me.CancelAction.Size = New System.Drawing.Size(75, 23)
        Me.CancelAction.TabIndex = 2
        Me.CancelAction.TabStop = False
        Me.CancelAction.Text = "&Cancel"
        Me.CancelAction.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PromptLabel)
        Me.Panel1.Controls.Add(Me.AnswerField)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel1.Size = New System.Drawing.Size(391, 107)
        Me.Panel1.TabIndex = 2
        '
        'PromptLabel
        '
        Me.PromptLabel.AutoSize = True
        Me.PromptLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.PromptLabel.Location = New System.Drawing.Point(20, 20)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.Size = New System.Drawing.Size(40, 13)
        Me.PromptLabel.TabIndex = 1
        Me.PromptLabel.Text = "Prompt"
        '
        'AnswerField
        '
        Me.AnswerField.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AnswerField.Location = New System.Drawing.Point(20, 67)
        Me.AnswerField.Name = "AnswerField"
        Me.AnswerField.Size = New System.Drawing.Size(351, 20)
        Me.AnswerField.TabIndex = 0
        '
        'InputForm
        '
        Me.AcceptButton = Me.OKAction
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelAction
        Me.ClientSize = New System.Drawing.Size(391, 154)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InputForm"
        Me.Text = "Title"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents OKAction As System.Windows.Forms.Button
    Friend WithEvents CancelAction As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PromptLabel As System.Windows.Forms.Label
    Friend WithEvents AnswerField As System.Windows.Forms.TextBox
End Class
