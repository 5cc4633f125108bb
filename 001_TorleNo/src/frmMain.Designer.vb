Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
	Inherits System.Windows.Forms.Form
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
		AddHandler lbxTokens.SelectedIndexChanged, AddressOf lbxTokens_SelectedIndexChanged
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Friend WithEvents txtTranslation As System.Windows.Forms.TextBox
	Public WithEvents cmdRemoveToken As System.Windows.Forms.Button
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public WithEvents cmdAddToken As System.Windows.Forms.Button
	Public WithEvents _lvwTokenDetails_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwTokenDetails_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvwTokenDetails As System.Windows.Forms.ListView
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lbxTokens As System.Windows.Forms.ListBox
	Public WithEvents lstLanguages As System.Windows.Forms.ComboBox
	Public WithEvents lstBases As System.Windows.Forms.ComboBox
	Public WithEvents lstApplication As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents mnuFetchDefault As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNewLanguage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuBlank As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSubmitActive As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menuSubmitAll As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSubmit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFetchDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlank = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubmit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubmitActive = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSubmitAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdRemoveToken = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdAddToken = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtTranslation = New System.Windows.Forms.TextBox()
        Me.lvwTokenDetails = New System.Windows.Forms.ListView()
        Me._lvwTokenDetails_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lvwTokenDetails_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbxTokens = New System.Windows.Forms.ListBox()
        Me.lstLanguages = New System.Windows.Forms.ComboBox()
        Me.lstBases = New System.Windows.Forms.ComboBox()
        Me.lstApplication = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSubmit, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(630, 24)
        Me.MainMenu1.TabIndex = 19
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFetchDefault, Me.mnuNewLanguage, Me.mnuBlank, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFetchDefault
        '
        Me.mnuFetchDefault.Name = "mnuFetchDefault"
        Me.mnuFetchDefault.Size = New System.Drawing.Size(206, 22)
        Me.mnuFetchDefault.Text = "&Fetch Default Translation"
        '
        'mnuNewLanguage
        '
        Me.mnuNewLanguage.Name = "mnuNewLanguage"
        Me.mnuNewLanguage.Size = New System.Drawing.Size(206, 22)
        Me.mnuNewLanguage.Text = "&Add New Language..."
        '
        'mnuBlank
        '
        Me.mnuBlank.Name = "mnuBlank"
        Me.mnuBlank.Size = New System.Drawing.Size(203, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(206, 22)
        Me.mnuFileExit.Text = "&Exit"
        '
        'mnuSubmit
        '
        Me.mnuSubmit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubmitActive, Me.menuSubmitAll})
        Me.mnuSubmit.Name = "mnuSubmit"
        Me.mnuSubmit.Size = New System.Drawing.Size(51, 20)
        Me.mnuSubmit.Text = "&Submit"
        '
        'mnuSubmitActive
        '
        Me.mnuSubmitActive.Name = "mnuSubmitActive"
        Me.mnuSubmitActive.Size = New System.Drawing.Size(206, 22)
        Me.mnuSubmitActive.Text = "S&ubmit Active Translation"
        '
        'menuSubmitAll
        '
        Me.menuSubmitAll.Name = "menuSubmitAll"
        Me.menuSubmitAll.Size = New System.Drawing.Size(206, 22)
        Me.menuSubmitAll.Text = "Submit &All Translations"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(122, 22)
        Me.mnuHelpAbout.Text = "&About.."
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(374, 429)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(133, 25)
        Me.cmdApply.TabIndex = 16
        Me.cmdApply.Text = "Apply Translation"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cmdRemoveToken
        '
        Me.cmdRemoveToken.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveToken.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveToken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveToken.Location = New System.Drawing.Point(12, 429)
        Me.cmdRemoveToken.Name = "cmdRemoveToken"
        Me.cmdRemoveToken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveToken.Size = New System.Drawing.Size(125, 25)
        Me.cmdRemoveToken.TabIndex = 5
        Me.cmdRemoveToken.Text = "Remove Token..."
        Me.cmdRemoveToken.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(513, 429)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(105, 25)
        Me.cmdQuit.TabIndex = 9
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'cmdAddToken
        '
        Me.cmdAddToken.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddToken.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddToken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddToken.Location = New System.Drawing.Point(141, 429)
        Me.cmdAddToken.Name = "cmdAddToken"
        Me.cmdAddToken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddToken.Size = New System.Drawing.Size(125, 25)
        Me.cmdAddToken.TabIndex = 4
        Me.cmdAddToken.Text = "Add Token..."
        Me.cmdAddToken.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtTranslation)
        Me.Frame1.Controls.Add(Me.lvwTokenDetails)
        Me.Frame1.Controls.Add(Me.cmdUpdate)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(272, 71)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(346, 353)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Token Details"
        '
        'txtTranslation
        '
        Me.txtTranslation.Location = New System.Drawing.Point(8, 232)
        Me.txtTranslation.Name = "txtTranslation"
        Me.txtTranslation.Size = New System.Drawing.Size(326, 20)
        Me.txtTranslation.TabIndex = 16
        '
        'lvwTokenDetails
        '
        Me.lvwTokenDetails.BackColor = System.Drawing.SystemColors.Window
        Me.lvwTokenDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwTokenDetails_ColumnHeader_1, Me._lvwTokenDetails_ColumnHeader_2})
        Me.lvwTokenDetails.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwTokenDetails.FullRowSelect = True
        Me.lvwTokenDetails.Location = New System.Drawing.Point(8, 41)
        Me.lvwTokenDetails.Name = "lvwTokenDetails"
        Me.lvwTokenDetails.Size = New System.Drawing.Size(326, 112)
        Me.lvwTokenDetails.TabIndex = 6
        Me.lvwTokenDetails.UseCompatibleStateImageBehavior = False
        Me.lvwTokenDetails.View = System.Windows.Forms.View.Details
        '
        '_lvwTokenDetails_ColumnHeader_1
        '
        Me._lvwTokenDetails_ColumnHeader_1.Text = "Token Name"
        Me._lvwTokenDetails_ColumnHeader_1.Width = 236
        '
        '_lvwTokenDetails_ColumnHeader_2
        '
        Me._lvwTokenDetails_ColumnHeader_2.Text = "English Value"
        Me._lvwTokenDetails_ColumnHeader_2.Width = 1764
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(261, 319)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(73, 25)
        Me.cmdUpdate.TabIndex = 8
        Me.cmdUpdate.Text = "Update File"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Original Token:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(216, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Translated Token Value:"
        '
        'lbxTokens
        '
        Me.lbxTokens.BackColor = System.Drawing.SystemColors.Window
        Me.lbxTokens.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbxTokens.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbxTokens.Location = New System.Drawing.Point(12, 160)
        Me.lbxTokens.Name = "lbxTokens"
        Me.lbxTokens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbxTokens.Size = New System.Drawing.Size(254, 264)
        Me.lbxTokens.Sorted = True
        Me.lbxTokens.TabIndex = 3
        '
        'lstLanguages
        '
        Me.lstLanguages.BackColor = System.Drawing.SystemColors.Window
        Me.lstLanguages.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstLanguages.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstLanguages.Location = New System.Drawing.Point(123, 117)
        Me.lstLanguages.Name = "lstLanguages"
        Me.lstLanguages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstLanguages.Size = New System.Drawing.Size(143, 21)
        Me.lstLanguages.TabIndex = 2
        '
        'lstBases
        '
        Me.lstBases.BackColor = System.Drawing.SystemColors.Window
        Me.lstBases.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstBases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstBases.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstBases.Location = New System.Drawing.Point(123, 94)
        Me.lstBases.Name = "lstBases"
        Me.lstBases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstBases.Size = New System.Drawing.Size(143, 21)
        Me.lstBases.Sorted = True
        Me.lstBases.TabIndex = 1
        '
        'lstApplication
        '
        Me.lstApplication.BackColor = System.Drawing.SystemColors.Window
        Me.lstApplication.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstApplication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstApplication.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstApplication.Location = New System.Drawing.Point(123, 71)
        Me.lstApplication.Name = "lstApplication"
        Me.lstApplication.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstApplication.Size = New System.Drawing.Size(143, 21)
        Me.lstApplication.Sorted = True
        Me.lstApplication.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(7, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(611, 35)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(110, 17)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Tokens:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(111, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Target Language:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(111, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Application Base:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(111, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Current Application:"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(630, 460)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdRemoveToken)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdAddToken)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.lbxTokens)
        Me.Controls.Add(Me.lstLanguages)
        Me.Controls.Add(Me.lstBases)
        Me.Controls.Add(Me.lstApplication)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 48)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CylaTia Language Translation Tool"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
