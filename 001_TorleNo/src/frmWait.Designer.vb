Partial Class frmWait
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblStatusMessage As System.Windows.Forms.Label
    Public WithEvents lblTimeMessage As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWait))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.lblStatusMessage = New System.Windows.Forms.Label
        Me.lblTimeMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "Please Wait ..."
        Me.ClientSize = New System.Drawing.Size(361, 71)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.ControlBox = False
        Me.Icon = CType(resources.GetObject("frmWait.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmWait"
        Me.lblStatusMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblStatusMessage.Text = "CylaTia setup is now processing your request."
        Me.lblStatusMessage.Size = New System.Drawing.Size(337, 33)
        Me.lblStatusMessage.Location = New System.Drawing.Point(8, 8)
        Me.lblStatusMessage.TabIndex = 1
        Me.lblStatusMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatusMessage.Enabled = True
        Me.lblStatusMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatusMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusMessage.UseMnemonic = True
        Me.lblStatusMessage.Visible = True
        Me.lblStatusMessage.AutoSize = False
        Me.lblStatusMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblStatusMessage.Name = "lblStatusMessage"
        Me.lblTimeMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTimeMessage.Text = "This process may take several minutes. Please wait..."
        Me.lblTimeMessage.Size = New System.Drawing.Size(337, 17)
        Me.lblTimeMessage.Location = New System.Drawing.Point(8, 48)
        Me.lblTimeMessage.TabIndex = 0
        Me.lblTimeMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeMessage.Enabled = True
        Me.lblTimeMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeMessage.UseMnemonic = True
        Me.lblTimeMessage.Visible = True
        Me.lblTimeMessage.AutoSize = False
        Me.lblTimeMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblTimeMessage.Name = "lblTimeMessage"
        Me.Controls.Add(lblStatusMessage)
        Me.Controls.Add(lblTimeMessage)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
