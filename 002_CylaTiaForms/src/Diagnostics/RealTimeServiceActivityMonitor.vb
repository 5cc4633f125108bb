' A Windows Forms user control that shows the state of one Windows service and fills two list
' views from tab-delimited status files. UpdateConnections does the work and runs on load, when
' the control becomes visible, on each timer tick, on the title's refresh button, and when
' ServiceName or WindowsServiceID is set. It first sends a notification through the external
' NotifyRemote function and then reads the service state through a cached ServiceController. If
' the service can be queried and is not stopped, ProcessFile loads the active and "-TOP" files
' from the logging directory. Otherwise both lists are cleared. Expanding and collapsing switch
' the control height between 296 and 31 pixels.
Option Explicit On
Option Strict On
Imports System.IO
Imports System.ServiceProcess

Namespace Diagnostics

    Partial Public Class RealTimeServiceActivityMonitor
        Inherits System.Windows.Forms.UserControl

#Region "Monitor Service Notification"
        ''' <summary>
        ''' External notification entry point; UpdateConnections passes an empty computer name,
        ''' Protocol as the service name and a tab-separated message, and treats any nonzero return
        ''' as failure.
        ''' </summary>
        Private Declare Function NotifyRemote Lib "MEAINFY.DLL" _
        Alias "NotifyRemote" (ByVal ComputerName As String, ByVal ServiceName As String, ByVal Notification As String) As Int32

#End Region


#Region "Class Level Declarations"

        ''' <summary>
        ''' Base name of the status files read by ProcessFile, and the text sent after the tab in
        ''' each notification.
        ''' </summary>
        Private _ServiceName As String

        ''' <summary>
        ''' Passed as the service name argument of NotifyRemote, not to ServiceController.
        ''' </summary>
        Private _Protocol As String
        ''' <summary>
        ''' Name given to ServiceController; UpdateConnections does nothing until both this and
        ''' _ServiceName are non-empty.
        ''' </summary>
        Private _WindowsServiceID As String
        ''' <summary>
        ''' Starts empty so ServiceDisplayName falls back to ServiceName until a display name is
        ''' set.
        ''' </summary>
        Private _ServiceDisplayName As String = String.Empty

        Private _bIsExpanded As Boolean
        ''' <summary>
        ''' Row count of the active connections file from the last successful read, and zero-free
        ''' only while the list is enabled.
        ''' </summary>
        Private _Connections As Integer
        ''' <summary>
        ''' Lazily created and reused by the Controller property; cleared whenever WindowsServiceID
        ''' changes.
        ''' </summary>
        Private _Controller As ServiceProcess.ServiceController = Nothing

#End Region


#Region "Events"

        ''' <summary>
        ''' Raised only by ToggleExpansionState, so Expand and Contract change the height without
        ''' raising it.
        ''' </summary>
        Public Event ItemResized()

#End Region


#Region "Accessors"

        ''' <summary>
        ''' The name of the service that this monitor is monitoring
        ''' </summary>
        ''' <value>String.  Property to get or set the ServiceName</value>
        ''' <returns>String representation of the ServiceName</returns>
        Public Property ServiceName() As String
            Get
                Return _ServiceName
            End Get
            Set(ByVal ServiceNameValue As String)
                _ServiceName = ServiceNameValue
                ' Refreshes at once, which has no effect until WindowsServiceID is also set.
                UpdateConnections()
            End Set
        End Property

        Public Property ServiceDisplayName() As String
            Get
                ' For example, with ServiceName "Svc" and no display name set, the label shows
                ' "Svc".
                Return If(String.IsNullOrEmpty(_ServiceDisplayName), ServiceName, _ServiceDisplayName)
            End Get
            Set(ByVal value As String)
                _ServiceDisplayName = value
            End Set
        End Property

        ''' <summary>
        ''' The name of the protocol that the service is processing
        ''' </summary>
        ''' <value>String.   Property to Gets or sets the Protocol to be monitored</value>
        ''' <returns>String Representation of the Protocol</returns>
        Public Property Protocol() As String
            Get
                Return _Protocol
            End Get
            Set(ByVal ProtocolValue As String)
                _Protocol = ProtocolValue
            End Set
        End Property

        ''' <summary>
        ''' The current number of connections being processed by this monitor
        ''' </summary>
        ''' <value>Integer.   Property to Gets or sets the connections counter</value>
        ''' <returns>Integer representation of the number of current connections to be monitored, i.e. rows in the list</returns>
        Public Property Connections() As Integer
            Get
                Return _Connections
            End Get
            Set(ByVal ConnectionValue As Integer)
                ' Only the field changes; the title's connection count is overwritten by the next
                ' UpdateConnections.
                _Connections = ConnectionValue
            End Set
        End Property

        Public Property WindowsServiceID() As String
            Get
                Return _WindowsServiceID
            End Get

            Set(ByVal value As String)
                _WindowsServiceID = value
                ' A controller of the service named before is dropped.
                _Controller = Nothing
                ' Refreshes immediately so the status label reflects the new service.
                UpdateConnections()
            End Set
        End Property

        ''' <summary>
        ''' This indicates if the list should update automatically
        ''' </summary>
        ''' <value>Boolean. Property to Gets or sets the AutoUpdate flag</value>
        ''' <returns>Boolean. False when the list is not updating, True when it is.</returns>
        Public Property Updating() As Boolean
            Get
                Return UpdateTimer.Enabled
            End Get
            Set(ByVal Value As Boolean)
                ' The timer runs only when both the requested value and the auto-update box are
                ' true, so Updating = True with the box unchecked leaves polling off, and the box
                ' is then set to match the timer.
                UpdateTimer.Enabled = Value And MonitorTitle.AutoUpdateCheckbox.Checked
                MonitorTitle.AutoUpdateCheckbox.Checked = UpdateTimer.Enabled
            End Set
        End Property

        ''' <summary>
        ''' The box must be ticked before Updating is set, because the setter ANDs the value with
        ''' the box state.
        ''' </summary>
        Public Sub EnableAutomaticUpdating()
            MonitorTitle.AutoUpdateCheckbox.Checked = True
            updating = True
            UpdateConnections()
        End Sub

        ''' <summary>
        ''' This indicates if the monitor can expand/collapse on user clicks
        ''' </summary>
        ''' <value>Boolean. Property to Gets or sets the Collapsibile flag</value>
        ''' <returns>Boolean. True is collapsible, false is not.</returns>
        Public Property Collapsible() As Boolean
            Get
                Return MonitorTitle.Collapsible
            End Get
            Set(ByVal Value As Boolean)
                MonitorTitle.Collapsible = Value
            End Set
        End Property


        ''' <summary>
        ''' This indicates if the user refreshes the list
        ''' </summary>
        ''' <value>Boolean. Property to Gets or sets the ManualRefresh flag which indicates
        ''' if the user refreshes the list.  If manual refresh is true then the user must
        ''' refresh the list, when it is False, the list is refreshed automatically
        ''' </value>
        ''' <returns>Boolean when value is true the monitor will refresh automatically when false
        ''' it needs to be manually refreshed</returns>
        Public Property ManualRefresh() As Boolean
            Get
                Return MonitorTitle.ManualRefresh
            End Get
            Set(ByVal ManualRefreshValue As Boolean)
                MonitorTitle.ManualRefresh = ManualRefreshValue
            End Set
        End Property

        Public Property IsExpanded() As Boolean
            Get
                Return _bIsExpanded
            End Get
            Set(ByVal value As Boolean)
                _bIsExpanded = value
            End Set
        End Property

        ''' <summary>
        ''' Creates the controller on first use; later calls Refresh it so Status is current rather
        ''' than cached. A controller is kept only when the name the service reports equals
        ''' WindowsServiceID exactly. Otherwise, or when reading it throws (for instance when no
        ''' such service exists), Nothing is returned and the next call tries again.
        ''' </summary>
        Private ReadOnly Property Controller() As ServiceProcess.ServiceController
            Get
                Try
                    If _Controller Is Nothing And Not String.IsNullOrEmpty(WindowsServiceID) Then
                        _Controller = New ServiceProcess.ServiceController(WindowsServiceID)

                        If _Controller.ServiceName = WindowsServiceID Then
                        Else
                            _Controller = Nothing
                        End If
                    Else
                        If _Controller IsNot Nothing Then _Controller.Refresh()
                    End If
                Catch
                    _Controller = Nothing
                End Try

                Return _Controller
            End Get
        End Property

#End Region


#Region "Overrides"

        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)

            ' The label is set before the first refresh so the title shows a name even when
            ' UpdateConnections returns early.
            MonitorTitle.ServiceLabel.Text = ServiceDisplayName

            UpdateConnections()
            ' The refresh button is wired only once the control has loaded.
            AddHandler MonitorTitle.RefreshButtonClicked, AddressOf UpdateConnections
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
            MyBase.OnVisibleChanged(e)

            ' Polling stops while the monitor is hidden. Showing it restarts the timer, if its
            ' auto-update box is ticked, and refreshes at once.
            UpdateTimer.Enabled = Me.Visible And MonitorTitle.AutoUpdateCheckbox.Checked

            If Me.Visible Then UpdateConnections()
        End Sub

#End Region


#Region "Methods"

        ''' <summary>
        ''' Flips the split container's visibility and derives the height from the new state, 296
        ''' when shown and 31 when hidden. It does not change MonitorTitle.IsExpanded or
        ''' _bIsExpanded.
        ''' </summary>
        Private Sub ToggleExpansionState()
            ActivityDisplaySplitContainer.Visible = Not ActivityDisplaySplitContainer.Visible

            Me.Height = If(ActivityDisplaySplitContainer.Visible, 296, 31)

            ' Handlers are told the height has changed.
            RaiseEvent ItemResized()
        End Sub

        ''' <summary>
        ''' Sets an explicit state and keeps the title's expansion indicator in step, unlike the
        ''' toggle.
        ''' </summary>
        Public Sub Expand()
            ActivityDisplaySplitContainer.Visible = True
            MonitorTitle.IsExpanded = True

            Me.Height = 296
        End Sub

        Public Sub Contract()
            ActivityDisplaySplitContainer.Visible = False
            MonitorTitle.IsExpanded = False

            Me.Height = 31
        End Sub

        ''' <summary>
        ''' Performs three steps in order: it notifies the service, decides whether the lists are
        ''' usable from the notification result and the controller status, then reloads or clears
        ''' both lists. A failure at any step shows "Unknown" in the status label and an error text,
        ''' and leaves the lists disabled.
        ''' </summary>
        Private Sub UpdateConnections()
            If String.IsNullOrEmpty(ServiceName) = False And String.IsNullOrEmpty(WindowsServiceID) = False Then
                MonitorTitle.ServiceLabel.Text = ServiceDisplayName
                MonitorTitle.ErrorLabel.Hide()

                'Otherwise, get the current data
                Dim NotificationLibrary As String = Path.Combine(CylaTiaConfiguration.ApplicationDirectory.FullName, "MEAINFY.DLL")

                ' The library is looked for in the application directory; without it the
                ' notification is not attempted and the lists are cleared below.
                If File.Exists(NotificationLibrary) = False Then
                    ActiveConnectionsList.Enabled = False

                    MonitorTitle.StatusLabel.Text = "Unknown"
                    MonitorTitle.ErrorLabel.Text = "Notification library not found"
                    MonitorTitle.ErrorLabel.Show()
                Else
                    'Notify the service that I would like an update of what it is doing
                    Dim ComputerName As String = ""
                    Dim ServiceName As String = Protocol
                    ' Me.ServiceName is needed because the local ServiceName hides the property
                    ' here; the message is "[ME_STATUS]", a tab, then the monitored service name.
                    Dim Result As Integer = NotifyRemote(ComputerName, ServiceName, "[ME_STATUS]" & vbTab & Me.ServiceName)

                    Protocol = ServiceName

                    ' Any nonzero result is reported as the service not answering, whatever the
                    ' controller would say.
                    If Result <> 0 Then
                        ActiveConnectionsList.Enabled = False
                        MonitorTitle.StatusLabel.Text = "Unknown"
                        MonitorTitle.ErrorLabel.Text = "Failed to query service - please ensure it is running."
                        MonitorTitle.ErrorLabel.Show()
                    Else
                        Try
                            ' The lists stay enabled for every state except Stopped; Running,
                            ' Paused and pending states still read the files.
                            If Controller Is Nothing = False Then
                                MonitorTitle.StatusLabel.Text = Controller.Status.ToString
                                ActiveConnectionsList.Enabled = Controller.Status <> ServiceProcess.ServiceControllerStatus.Stopped
                            Else
                                MonitorTitle.StatusLabel.Text = "Unknown"
                                ActiveConnectionsList.Enabled = True
                            End If
                        Catch
                            ' The status could not be read: as when there is no controller.
                            MonitorTitle.StatusLabel.Text = "Unknown"
                            ActiveConnectionsList.Enabled = True
                        End Try
                    End If
                End If

                ' The top list always follows the active list, so both are either loaded or
                ' cleared together.
                RecentTopList.Enabled = ActiveConnectionsList.Enabled

                If ActiveConnectionsList.Enabled Then
                    ' With ServiceName "Svc" this reads Svc.TXT for active connections and
                    ' Svc-TOP.TXT for the top list, both in the logging directory.
                    _Connections = ProcessFile(ActiveConnectionsList, Me.ServiceName)

                    MonitorTitle.ConnectionsCount = _Connections

                    ' The row count of the top file is not used.
                    ProcessFile(Me.RecentTopList, Me.ServiceName & "-TOP")
                Else
                    ActiveConnectionsList.Columns.Clear()
                    ActiveConnectionsList.Items.Clear()

                    RecentTopList.Columns.Clear()
                    RecentTopList.Items.Clear()

                    MonitorTitle.TotalCurrentConnectionsLabel.Hide()
                End If

                ' The lower panel collapses whenever the top list has no rows, including after it
                ' was cleared.
                ActivityDisplaySplitContainer.Panel2Collapsed = (RecentTopList.Items.Count = 0)
            End If
        End Sub

        ''' <summary>
        ''' Loads a tab-delimited file into a list view. The first line gives the column headers and
        ''' each later line a row. Existing columns, items and subitems are reused and updated in
        ''' place, and any surplus is removed. The function returns the number of data lines. It
        ''' returns 0 and clears the list when there is no logging directory, when the file does not
        ''' exist or when reading fails.
        ''' </summary>
        Private Function ProcessFile(ByVal List As ListView, ByVal FileName As String) As Integer
            Dim ConnectionCount As Integer = 0

            If CylaTiaConfiguration.LoggingDirectory Is Nothing = False Then
                Dim StatusFile As FileInfo = New FileInfo(System.IO.Path.Combine(CylaTiaConfiguration.LoggingDirectory.FullName, FileName & ".TXT"))

                If StatusFile.Exists Then
                    Dim objFileReader As System.IO.StreamReader = Nothing
                    Try
                        ' FileShare.ReadWrite lets the file be read while another process still
                        ' has it open for writing.
                        objFileReader = New System.IO.StreamReader(StatusFile.Open(FileMode.Open, FileAccess.Read, FileShare.ReadWrite))

                        ' An empty file leaves the list exactly as it was and returns 0.
                        If objFileReader.EndOfStream = False Then
                            Dim CurrentLine As String = objFileReader.ReadLine()
                            Dim Fields() As String = CurrentLine.Split(vbTab.ToCharArray)

                            Dim colIndex As Integer = 0
                            For Each ColumnHeader As String In Fields

                                If List.Columns.Count <= colIndex Then
                                    ' New columns get a width of 100; reused columns keep the
                                    ' width they already have.
                                    List.Columns.Add(ColumnHeader, 100)
                                Else
                                    List.Columns(colIndex).Text = ColumnHeader
                                End If

                                colIndex = colIndex + 1
                            Next

                            ' Columns beyond the header count are from an earlier, wider file and
                            ' are removed.
                            While List.Columns.Count > colIndex
                                List.Columns.RemoveAt(colIndex)
                            End While

                            Dim rowIndex As Integer = 0
                            While objFileReader.EndOfStream = False
                                CurrentLine = objFileReader.ReadLine()

                                ' A blank line still splits into one empty field, so it becomes a
                                ' row with empty text.
                                Fields = CurrentLine.Split(vbTab.ToCharArray)

                                If Fields.Length > 0 Then
                                    Dim cells As New Queue(Of String)(Fields)

                                    Dim row As System.Windows.Forms.ListViewItem = Nothing

                                    ' The first field becomes the item text, which is subitem 0,
                                    ' so the remaining fields start at subitem index 1.
                                    Dim FirstCell As String = cells.Dequeue

                                    If List.Items.Count <= rowIndex Then
                                        row = List.Items.Add(FirstCell)
                                    Else
                                        row = List.Items.Item(rowIndex)
                                        row.Text = FirstCell
                                    End If

                                    Dim CellIndex As Integer = 1
                                    While cells.Count > 0
                                        Dim Cell As String = cells.Dequeue

                                        If (row.SubItems.Count <= CellIndex) Then
                                            row.SubItems.Add(Cell)
                                        Else
                                            row.SubItems(CellIndex).Text = Cell
                                        End If

                                        CellIndex = CellIndex + 1
                                    End While

                                    ' Subitems left over from a longer earlier row are removed so
                                    ' no stale cells remain.
                                    While row.SubItems.Count > CellIndex
                                        row.SubItems.RemoveAt(CellIndex)
                                    End While
                                End If

                                rowIndex = rowIndex + 1
                            End While

                            ' Every line after the header counts, blank ones included; a header
                            ' plus three lines gives 3.
                            ConnectionCount = rowIndex

                            ' Rows beyond this read are from an earlier, longer file and are
                            ' dropped.
                            While List.Items.Count > rowIndex
                                List.Items.RemoveAt(rowIndex)
                            End While
                        End If

                        objFileReader.Close()
                    Catch
                        If objFileReader IsNot Nothing Then objFileReader.Close()
                        List.Columns.Clear()
                        List.Items.Clear()
                    End Try
                Else
                    List.Columns.Clear()
                    List.Items.Clear()
                End If
            Else
                List.Columns.Clear()
                List.Items.Clear()
            End If

            Return ConnectionCount
        End Function

#End Region


#Region "Events"

        ''' <summary>
        ''' Fires only while Updating has enabled the timer, which the Updating setter and
        ''' OnVisibleChanged control.
        ''' </summary>
        Private Sub UpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
            UpdateConnections()
        End Sub

        ''' <summary>
        ''' Mirrors the checkbox into Updating, so unticking it stops the timer and ticking it
        ''' restarts it.
        ''' </summary>
        Private Sub AutoUpdateCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Updating = MonitorTitle.AutoUpdateCheckbox.Checked
        End Sub

        ''' <summary>
        ''' Clicks on the title's labels and panel all toggle expansion in the same way.
        ''' </summary>
        Private Sub ServiceLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ToggleExpansionState()
        End Sub

        Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ToggleExpansionState()
        End Sub

        Private Sub FlowLayoutPanel1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ToggleExpansionState()
        End Sub

        Private Sub StatusLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ToggleExpansionState()
        End Sub

        Private Sub ErrorLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ToggleExpansionState()
        End Sub

        Private Sub MonitorTitle_AutoUpdateCheckbox_Checked() Handles MonitorTitle.AutoUpdateCheckbox_Checked
            Updating = MonitorTitle.AutoUpdateCheckbox.Checked
        End Sub

        ''' <summary>
        ''' The Expanded argument is ignored; the toggle flips whatever the current visibility is.
        ''' </summary>
        Private Sub MonitorTitle_ExpansionButtonClick(ByVal Expanded As Boolean) Handles MonitorTitle.ExpansionButtonClick
            ToggleExpansionState()
        End Sub

        Private Sub ActiveConnectionsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveConnectionsList.SelectedIndexChanged
        End Sub

#End Region

    End Class

End Namespace
