<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkSignOutgoing = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.optNofws = New System.Windows.Forms.RadioButton
        Me.optSimple = New System.Windows.Forms.RadioButton
        Me.chkHeaderNames = New System.Windows.Forms.CheckBox
        Me.chkVerifyIncoming = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.txtReportAddress = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.chkTestMode = New System.Windows.Forms.CheckBox
        Me.cmdDeleteSelector = New System.Windows.Forms.Button
        Me.cmdNewSelector = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstSelectors = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstDomains = New System.Windows.Forms.ListBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(14, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(438, 33)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "All selectors listed for a domain will be available for verification, but only th" & _
            "e active selector will be used for signing."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(475, 483)
        Me.TabControl1.TabIndex = 20
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkSignOutgoing)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.optNofws)
        Me.TabPage1.Controls.Add(Me.optSimple)
        Me.TabPage1.Controls.Add(Me.chkHeaderNames)
        Me.TabPage1.Controls.Add(Me.chkVerifyIncoming)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(467, 457)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Policy"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkSignOutgoing
        '
        Me.chkSignOutgoing.AutoSize = True
        Me.chkSignOutgoing.Location = New System.Drawing.Point(21, 85)
        Me.chkSignOutgoing.Name = "chkSignOutgoing"
        Me.chkSignOutgoing.Size = New System.Drawing.Size(141, 17)
        Me.chkSignOutgoing.TabIndex = 20
        Me.chkSignOutgoing.Text = "Sign outgoing messages"
        Me.chkSignOutgoing.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(274, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Canonicalization algorithm:"
        '
        'optNofws
        '
        Me.optNofws.AutoSize = True
        Me.optNofws.Location = New System.Drawing.Point(353, 133)
        Me.optNofws.Name = "optNofws"
        Me.optNofws.Size = New System.Drawing.Size(53, 17)
        Me.optNofws.TabIndex = 9
        Me.optNofws.TabStop = True
        Me.optNofws.Text = "nofws"
        Me.optNofws.UseVisualStyleBackColor = True
        '
        'optSimple
        '
        Me.optSimple.AutoSize = True
        Me.optSimple.Location = New System.Drawing.Point(293, 133)
        Me.optSimple.Name = "optSimple"
        Me.optSimple.Size = New System.Drawing.Size(54, 17)
        Me.optSimple.TabIndex = 8
        Me.optSimple.TabStop = True
        Me.optSimple.Text = "simple"
        Me.optSimple.UseVisualStyleBackColor = True
        '
        'chkHeaderNames
        '
        Me.chkHeaderNames.AutoSize = True
        Me.chkHeaderNames.Location = New System.Drawing.Point(49, 113)
        Me.chkHeaderNames.Name = "chkHeaderNames"
        Me.chkHeaderNames.Size = New System.Drawing.Size(180, 17)
        Me.chkHeaderNames.TabIndex = 7
        Me.chkHeaderNames.Text = "Include list of header field names"
        Me.chkHeaderNames.UseVisualStyleBackColor = True
        '
        'chkVerifyIncoming
        '
        Me.chkVerifyIncoming.AutoSize = True
        Me.chkVerifyIncoming.Location = New System.Drawing.Point(21, 17)
        Me.chkVerifyIncoming.Name = "chkVerifyIncoming"
        Me.chkVerifyIncoming.Size = New System.Drawing.Size(147, 17)
        Me.chkVerifyIncoming.TabIndex = 6
        Me.chkVerifyIncoming.Text = "Verify incoming messages"
        Me.chkVerifyIncoming.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.cmdUpdate)
        Me.TabPage2.Controls.Add(Me.txtReportAddress)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtNotes)
        Me.TabPage2.Controls.Add(Me.chkTestMode)
        Me.TabPage2.Controls.Add(Me.cmdDeleteSelector)
        Me.TabPage2.Controls.Add(Me.cmdNewSelector)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.lstSelectors)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.lstDomains)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(467, 457)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Selectors"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(312, 145)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(140, 20)
        Me.TextBox1.TabIndex = 34
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(309, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Granularity:"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(377, 264)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(75, 23)
        Me.cmdUpdate.TabIndex = 31
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'txtReportAddress
        '
        Me.txtReportAddress.Location = New System.Drawing.Point(312, 223)
        Me.txtReportAddress.Name = "txtReportAddress"
        Me.txtReportAddress.Size = New System.Drawing.Size(140, 20)
        Me.txtReportAddress.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(308, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Reporting e-mail address:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(308, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(312, 184)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(140, 20)
        Me.txtNotes.TabIndex = 27
        '
        'chkTestMode
        '
        Me.chkTestMode.AutoSize = True
        Me.chkTestMode.Location = New System.Drawing.Point(311, 104)
        Me.chkTestMode.Name = "chkTestMode"
        Me.chkTestMode.Size = New System.Drawing.Size(76, 17)
        Me.chkTestMode.TabIndex = 26
        Me.chkTestMode.Text = "Test mode"
        Me.chkTestMode.UseVisualStyleBackColor = True
        '
        'cmdDeleteSelector
        '
        Me.cmdDeleteSelector.Location = New System.Drawing.Point(311, 75)
        Me.cmdDeleteSelector.Name = "cmdDeleteSelector"
        Me.cmdDeleteSelector.Size = New System.Drawing.Size(141, 23)
        Me.cmdDeleteSelector.TabIndex = 25
        Me.cmdDeleteSelector.Text = "Delete"
        Me.cmdDeleteSelector.UseVisualStyleBackColor = True
        '
        'cmdNewSelector
        '
        Me.cmdNewSelector.Location = New System.Drawing.Point(164, 75)
        Me.cmdNewSelector.Name = "cmdNewSelector"
        Me.cmdNewSelector.Size = New System.Drawing.Size(141, 23)
        Me.cmdNewSelector.TabIndex = 24
        Me.cmdNewSelector.Text = "New"
        Me.cmdNewSelector.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(161, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Selectors:"
        '
        'lstSelectors
        '
        Me.lstSelectors.FormattingEnabled = True
        Me.lstSelectors.Location = New System.Drawing.Point(164, 101)
        Me.lstSelectors.Name = "lstSelectors"
        Me.lstSelectors.Size = New System.Drawing.Size(141, 186)
        Me.lstSelectors.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Domains:"
        '
        'lstDomains
        '
        Me.lstDomains.FormattingEnabled = True
        Me.lstDomains.Location = New System.Drawing.Point(17, 75)
        Me.lstDomains.Name = "lstDomains"
        Me.lstDomains.Size = New System.Drawing.Size(141, 212)
        Me.lstDomains.TabIndex = 20
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 524)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optNofws As System.Windows.Forms.RadioButton
    Friend WithEvents optSimple As System.Windows.Forms.RadioButton
    Friend WithEvents chkHeaderNames As System.Windows.Forms.CheckBox
    Friend WithEvents chkVerifyIncoming As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents txtReportAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents chkTestMode As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDeleteSelector As System.Windows.Forms.Button
    Friend WithEvents cmdNewSelector As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstSelectors As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstDomains As System.Windows.Forms.ListBox
    Friend WithEvents chkSignOutgoing As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
