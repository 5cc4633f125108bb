Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDomainSelect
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDomainSelect))
        Me.lstPostoffice = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstDomains = New System.Windows.Forms.ComboBox
        Me.cmdOkay = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblExplanation = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lstPostoffice
        '
        Me.lstPostoffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPostoffice.FormattingEnabled = True
        Me.lstPostoffice.Location = New System.Drawing.Point(15, 45)
        Me.lstPostoffice.Name = "lstPostoffice"
        Me.lstPostoffice.Size = New System.Drawing.Size(144, 21)
        Me.lstPostoffice.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.lstPostoffice, "Choosing a postoffice will narrow the Domain list down to domains in the currentl" & _
                "y selected postoffice")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "Postoffice:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(162, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Domain:"
        '
        'lstDomains
        '
        Me.lstDomains.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDomains.FormattingEnabled = True
        Me.lstDomains.Location = New System.Drawing.Point(165, 45)
        Me.lstDomains.Name = "lstDomains"
        Me.lstDomains.Size = New System.Drawing.Size(141, 21)
        Me.lstDomains.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.lstDomains, "Choose the domain for which to configure DKIM")
        '
        'cmdOkay
        '
        Me.cmdOkay.Location = New System.Drawing.Point(180, 72)
        Me.cmdOkay.Name = "cmdOkay"
        Me.cmdOkay.Size = New System.Drawing.Size(60, 23)
        Me.cmdOkay.TabIndex = 52
        Me.cmdOkay.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.cmdOkay, "Set domain-specific settings for the currently selected domain")
        Me.cmdOkay.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(246, 72)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(60, 23)
        Me.cmdCancel.TabIndex = 53
        Me.cmdCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Exit")
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblExplanation
        '
        Me.lblExplanation.Location = New System.Drawing.Point(12, 9)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(318, 19)
        Me.lblExplanation.TabIndex = 54
        Me.lblExplanation.Text = "Select the domain for which you wish to configure DomainKeys"
        '
        'frmDomainSelect
        '
        Me.AcceptButton = Me.cmdOkay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(327, 104)
        Me.Controls.Add(Me.lblExplanation)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOkay)
        Me.Controls.Add(Me.lstPostoffice)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstDomains)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDomainSelect"
        Me.ShowInTaskbar = False
        Me.Text = "Domain Selection and Global Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstPostoffice As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstDomains As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOkay As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
