Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmAddLanguage
#Region "Windows Form Designer generated code "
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
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    Public WithEvents txtAbbrev As System.Windows.Forms.TextBox
    Public WithEvents txtLanguage As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.txtAbbrev = New System.Windows.Forms.TextBox
        Me.txtLanguage = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(8, 112)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(97, 25)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(176, 112)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(97, 25)
        Me.cmdQuit.TabIndex = 3
        Me.cmdQuit.Text = "Cancel"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'txtAbbrev
        '
        Me.txtAbbrev.AcceptsReturn = True
        Me.txtAbbrev.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbbrev.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbbrev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAbbrev.Location = New System.Drawing.Point(8, 80)
        Me.txtAbbrev.MaxLength = 0
        Me.txtAbbrev.Name = "txtAbbrev"
        Me.txtAbbrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbbrev.Size = New System.Drawing.Size(161, 19)
        Me.txtAbbrev.TabIndex = 1
        '
        'txtLanguage
        '
        Me.txtLanguage.AcceptsReturn = True
        Me.txtLanguage.BackColor = System.Drawing.SystemColors.Window
        Me.txtLanguage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLanguage.Location = New System.Drawing.Point(8, 32)
        Me.txtLanguage.MaxLength = 0
        Me.txtLanguage.Name = "txtLanguage"
        Me.txtLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLanguage.Size = New System.Drawing.Size(257, 19)
        Me.txtLanguage.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(257, 18)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Enter abbreviation for language (e.g. EN):"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Enter language name:"
        '
        'frmAddLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdQuit
        Me.ClientSize = New System.Drawing.Size(291, 146)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.txtAbbrev)
        Me.Controls.Add(Me.txtLanguage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddLanguage"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Language"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
