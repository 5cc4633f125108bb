Imports CylaTia.Forms.Diagnostics
Imports Microsoft.Win32

Public Class MonitorTests

    ''' <summary>
    ''' Each test instance has its own logging folder. Install points the registry's logging
    ''' directory at it, and WriteStatus writes its files there.
    ''' </summary>
    Private ReadOnly Logging As String = NewFolder()

    ''' <summary>
    ''' Points the product's configuration at a new application folder, with or without the
    ''' notification library, and at this test's logging folder.
    ''' </summary>
    Private Sub Install(ByVal WithNotificationLibrary As Boolean)
        ' A fresh application folder is made on each call. With WithNotificationLibrary False it
        ' stays empty, which the missing-library test relies on.
        Dim Application As String = NewFolder()
        If WithNotificationLibrary Then
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MEAINFY.DLL"), Path.Combine(Application, "MEAINFY.DLL"))
        End If
        ' Both folders are stored under HKEY_LOCAL_MACHINE, so the test process needs write access
        ' to that key.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia", "Application Directory", Application)
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia", "Logging Directory", Logging)
    End Sub

    Private Sub WriteStatus(ByVal Name As String, ByVal ParamArray Lines() As String)
        ' Callers pass tab-separated lines, the first holding the column headers. A service's top
        ' list is read from a second file, named with a -TOP suffix.
        File.WriteAllLines(Path.Combine(Logging, Name & ".TXT"), Lines)
    End Sub

    Private Shared Function Watch(ByVal Service As String) As RealTimeServiceActivityMonitor
        ' ServiceName is set after Protocol and WindowsServiceID. Setting it, both here and again
        ' in the refresh test, makes the monitor read its status files.
        Dim Monitor As New RealTimeServiceActivityMonitor With {.Protocol = Service, .WindowsServiceID = Service}
        Monitor.ServiceName = Service
        Return Monitor
    End Function

    <Fact>
    Public Sub ShowsTheStatusFilesRowsAndCount()
        Install(True)
        ' The file holds a header and three rows, and the last row has only two fields. The list
        ' shows three items, and that short row keeps two subitems rather than being padded to
        ' three.
        WriteStatus("SMTP", "Time" & vbTab & "From" & vbTab & "To", "10:00" & vbTab & "a@x.org" & vbTab & "b@y.org", "10:01" & vbTab & "c@x.org" & vbTab & "d@y.org", "10:02" & vbTab & "e@x.org")
        ' A -TOP file with a data row fills the top list and keeps the split container's second
        ' panel shown.
        WriteStatus("SMTP-TOP", "Sender" & vbTab & "Count", "a@x.org" & vbTab & "12")

        Dim Monitor As RealTimeServiceActivityMonitor = Watch("SMTP")

        Assert.Equal({"Time", "From", "To"}, Monitor.ActiveConnectionsList.Columns.Cast(Of ColumnHeader).Select(Function(Column) Column.Text).ToArray)
        Assert.Equal(3, Monitor.ActiveConnectionsList.Items.Count)
        Assert.Equal("d@y.org", Monitor.ActiveConnectionsList.Items(1).SubItems(2).Text)
        Assert.Equal(2, Monitor.ActiveConnectionsList.Items(2).SubItems.Count)
        ' Connections counts data rows only, with the header left out: three rows give 3 and the
        ' label "3 current connections".
        Assert.Equal(3, Monitor.Connections)
        Assert.Equal("3 current connections", Monitor.MonitorTitle.TotalCurrentConnectionsLabel.Text)
        Assert.Equal("12", Monitor.RecentTopList.Items(0).SubItems(1).Text)
        Assert.False(Monitor.ActivityDisplaySplitContainer.Panel2Collapsed)
        Assert.Equal("SMTP", Monitor.MonitorTitle.ServiceLabel.Text)
    End Sub

    <Fact>
    Public Sub ARefreshDropsColumnsAndRowsThatAreGoneAndHidesAnEmptyTopList()
        Install(True)
        WriteStatus("POP3", "Time" & vbTab & "From" & vbTab & "To", "1" & vbTab & "2" & vbTab & "3", "4" & vbTab & "5" & vbTab & "6")
        WriteStatus("POP3-TOP", "Sender", "a@x.org")
        Dim Monitor As RealTimeServiceActivityMonitor = Watch("POP3")

        ' The status file shrinks to two columns and one row, and the top file is deleted.
        ' Reassigning the same ServiceName re-reads both files. That drops the third column and
        ' the old rows, and collapses the panel of the now empty top list.
        WriteStatus("POP3", "Time" & vbTab & "User", "7" & vbTab & "8")
        File.Delete(Path.Combine(Logging, "POP3-TOP.TXT"))
        Monitor.ServiceName = "POP3"

        Assert.Equal(2, Monitor.ActiveConnectionsList.Columns.Count)
        Assert.Equal(1, Monitor.ActiveConnectionsList.Items.Count)
        Assert.Equal("8", Monitor.ActiveConnectionsList.Items(0).SubItems(1).Text)
        Assert.Equal(1, Monitor.Connections)
        Assert.Equal(0, Monitor.RecentTopList.Items.Count)
        Assert.True(Monitor.ActivityDisplaySplitContainer.Panel2Collapsed)
    End Sub

    <Fact>
    Public Sub WithoutTheNotificationLibraryItSaysSoAndClearsTheLists()
        Install(False)
        WriteStatus("SMTP", "Time", "10:00")

        Dim Monitor As RealTimeServiceActivityMonitor = Watch("SMTP")

        ' Even though a status file exists, a missing library gives this error, an Unknown status
        ' and a disabled, empty connections list.
        Assert.Equal("Notification library not found", Monitor.MonitorTitle.ErrorLabel.Text)
        Assert.Equal("Unknown", Monitor.MonitorTitle.StatusLabel.Text)
        Assert.False(Monitor.ActiveConnectionsList.Enabled)
        Assert.Equal(0, Monitor.ActiveConnectionsList.Items.Count)
    End Sub

    <Fact>
    Public Sub TheTitleExpandsCollapsesAndSwitchesAutoUpdate()
        Install(True)
        Dim Monitor As RealTimeServiceActivityMonitor = Watch("SMTP")
        Dim Resized As Integer
        AddHandler Monitor.ItemResized, Sub() Resized += 1
        Dim Window As New Form
        Window.Controls.Add(Monitor)
        Window.Show()
        ' Shown, it re-reads by itself with its box ticked, and its lists show with a "-".
        Assert.True(Monitor.Updating And Monitor.MonitorTitle.AutoUpdateCheckbox.Checked)
        Assert.Equal("-", Monitor.MonitorTitle.ExpansionButton.Text)

        ' Contract and Expand set the heights directly, to 31 and 296. Neither raises ItemResized,
        ' since the counter is still 0 before the click below.
        Monitor.Contract()
        Assert.Equal(31, Monitor.Height)
        Monitor.Expand()
        Assert.Equal(296, Monitor.Height)

        ' With Collapsible set, clicking the button while expanded contracts the monitor to 31,
        ' shows "+" and raises ItemResized exactly once.
        Monitor.Collapsible = True
        Monitor.MonitorTitle.ExpansionButton.PerformClick()
        Assert.Equal(31, Monitor.Height)
        Assert.Equal("+", Monitor.MonitorTitle.ExpansionButton.Text)
        Assert.Equal(1, Resized)

        Monitor.EnableAutomaticUpdating()
        Assert.True(Monitor.Updating)
        ' Unticking the box turns Updating off, so the box and the monitor's own updating stay in
        ' step.
        Monitor.MonitorTitle.AutoUpdateCheckbox.Checked = False
        Assert.False(Monitor.Updating)
    End Sub

End Class
