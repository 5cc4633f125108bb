Namespace Diagnostics
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RealTimeServiceActivityMonitor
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RealTimeServiceActivityMonitor))
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ActivityDisplaySplitContainer = New System.Windows.Forms.SplitContainer()
        Me.ActiveConnectionsList = New System.Windows.Forms.ListView()
        Me.RecentTopList = New System.Windows.Forms.ListView()
        Me.MonitorTitle = New CylaTia.Forms.Title()
        Me.ActivityDisplaySplitContainer.Panel1.SuspendLayout()
        Me.ActivityDisplaySplitContainer.Panel2.SuspendLayout()
        Me.ActivityDisplaySplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Interval = 5000
        '
        'ActivityDisplaySplitContainer
        '
        Me.ActivityDisplaySplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActivityDisplaySplitContainer.Location = New System.Drawing.Point(0, 31)
        Me.ActivityDisplaySplitContainer.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.ActivityDisplaySplitContainer.Name = "ActivityDisplaySplitContainer"
        '
        'ActivityDisplaySplitContainer.Panel1
        '
        Me.ActivityDisplaySplitContainer.Panel1.Controls.Add(Me.ActiveConnectionsList)
        '
        'ActivityDisplaySplitContainer.Panel2
        '
        Me.ActivityDisplaySplitContainer.Panel2.Controls.Add(Me.RecentTopList)
        Me.ActivityDisplaySplitContainer.Size = New System.Drawing.Size(900, 435)
        Me.ActivityDisplaySplitContainer.SplitterDistance = 600
        Me.ActivityDisplaySplitContainer.TabIndex = 1
        '
        'ActiveConnectionsList
        '
        Me.ActiveConnectionsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActiveConnectionsList.Location = New System.Drawing.Point(0, 0)
        Me.ActiveConnectionsList.Name = "ActiveConnectionsList"
        Me.ActiveConnectionsList.Size = New System.Drawing.Size(600, 435)
        Me.ActiveConnectionsList.TabIndex = 0
        Me.ActiveConnectionsList.UseCompatibleStateImageBehavior = False
        Me.ActiveConnectionsList.View = System.Windows.Forms.View.Details
        '
        'RecentTopList
        '
        Me.RecentTopList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecentTopList.Location = New System.Drawing.Point(0, 0)
        Me.RecentTopList.Name = "RecentTopList"
        Me.RecentTopList.Size = New System.Drawing.Size(296, 435)
        Me.RecentTopList.TabIndex = 0
        Me.RecentTopList.UseCompatibleStateImageBehavior = False
        Me.RecentTopList.View = System.Windows.Forms.View.Details
        '
        'MonitorTitle
        '
        Me.MonitorTitle.BackgroundImage = CType(resources.GetObject("MonitorTitle.BackgroundImage"), System.Drawing.Image)
        Me.MonitorTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.MonitorTitle.IsExpanded = True
        Me.MonitorTitle.Location = New System.Drawing.Point(0, 0)
        Me.MonitorTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.MonitorTitle.MinimumSize = New System.Drawing.Size(200, 0)
        Me.MonitorTitle.Name = "MonitorTitle"
        Me.MonitorTitle.Size = New System.Drawing.Size(900, 31)
        Me.MonitorTitle.TabIndex = 0
        '
        'RealTimeServiceActivityMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Controls.Add(Me.ActivityDisplaySplitContainer)
        Me.Controls.Add(Me.MonitorTitle)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "RealTimeServiceActivityMonitor"
        Me.Size = New System.Drawing.Size(900, 466)
        Me.ActivityDisplaySplitContainer.Panel1.ResumeLayout(False)
        Me.ActivityDisplaySplitContainer.Panel2.ResumeLayout(False)
        Me.ActivityDisplaySplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents MonitorTitle As CylaTia.Forms.Title
    Friend WithEvents ActivityDisplaySplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents ActiveConnectionsList As System.Windows.Forms.ListView
    Friend WithEvents RecentTopList As System.Windows.Forms.ListView

End Class
End Namespace
