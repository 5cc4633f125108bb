' Hosts any control inside a dialog window, sizes the window to fit it, and shows a configurable
' row of buttons beneath it. Setting HostedControl swaps the control into HostPanel and sizes the
' window to the control plus the surrounding frame. It also subscribes to the control's Layout
' event, so later layout changes resize the window again; that subscription is suspended while the
' user drags the window edge. If the control implements IAppliable, OK and Cancel are shown and
' OK's enabled state follows CanApplyChanged. OK validates an IValidatable control first and calls
' Apply only when validation passes; the other buttons just set DialogResult and close.
Imports System.ComponentModel
Imports System.ServiceProcess
Imports CylaTia.Core

Public Class UserControlHostForm


    Private _HostedControl As Control
    Public Property HostedControl() As Control
        Get
            HostedControl = _HostedControl
        End Get
        Set(ByVal value As Control)
            ' Handlers are removed before the field is reassigned because AppliableHostedControl
            ' reads the field; after the assignment it would point at the new control instead of
            ' the old one.
            If Not _HostedControl Is Nothing Then
                RemoveHandler _HostedControl.Layout, AddressOf HandleHostedControlResize

                If Not AppliableHostedControl Is Nothing Then
                    RemoveHandler AppliableHostedControl.CanApplyChanged, AddressOf SetApplyButtonStatus
                End If
            End If

            _HostedControl = value

            ' Clearing detaches the previous control from the panel, so assigning Nothing leaves
            ' an empty panel with no handlers attached.
            HostPanel.Controls.Clear()

            If Not _HostedControl Is Nothing Then

                HostPanel.Controls.Add(_HostedControl)

                ' Sizing runs before Dock is set to Fill, so the control's own size is measured
                ' before docking stretches it to the panel.
                ResizeWindowToControl(_HostedControl)

                _HostedControl.Dock = DockStyle.Fill
                If Not AppliableHostedControl Is Nothing Then
                    AddHandler AppliableHostedControl.CanApplyChanged, AddressOf SetApplyButtonStatus
                End If

                ' The Layout handler is attached last, so the adding, sizing and docking steps
                ' above cannot re-enter ResizeWindowToControl.
                AddHandler _HostedControl.Layout, AddressOf HandleHostedControlResize
            End If
        End Set
    End Property

    ''' <summary>
    ''' TryCast yields Nothing when the control lacks the interface; callers treat that as "nothing
    ''' to validate" or "nothing to apply".
    ''' </summary>
    Private ReadOnly Property ValidatableHostedControl() As IValidatable
        Get
            Return TryCast(HostedControl, IValidatable)
        End Get
    End Property

    Private ReadOnly Property AppliableHostedControl() As IAppliable
        Get
            Return TryCast(HostedControl, IAppliable)
        End Get
    End Property

    Public Sub New(ByVal UserControl As Control, ByVal Title As String)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.HostedControl = UserControl
        Me.Text = Title

        ' A control without IAppliable gets a collapsed button row; one with it gets OK and
        ' Cancel.
        If AppliableHostedControl Is Nothing Then
            HideButtons()
        Else
            ShowButtons(MessageBoxButtons.OKCancel)
        End If
    End Sub


    ''' <summary>
    ''' The delegated constructor runs first, so this button set replaces the default chosen there,
    ''' even for a control that is not IAppliable.
    ''' </summary>
    Public Sub New(ByVal UserControl As Control, ByVal Title As String, ByVal Buttons As MessageBoxButtons)
        Call Me.New(UserControl, Title)
        Me.ShowButtons(Buttons)
    End Sub

    Public Function AddButton(ByVal Text As String, ByVal ClickAction As EventHandler, ByVal DialogResult As DialogResult) As Button
        Dim NewButton As Button = AddButton(Text, ClickAction)
        NewButton.DialogResult = DialogResult
        Return NewButton
    End Function

    Public Function AddButton(ByVal Text As String, ByVal ClickAction As EventHandler) As Button
        Dim NewButton As Button = AddButton(Text)
        AddHandler NewButton.Click, ClickAction
        Return NewButton
    End Function

    Public Function AddButton(ByVal Text As String, ByVal DialogResult As DialogResult) As Button
        Dim NewButton As Button = AddButton(Text)
        NewButton.DialogResult = DialogResult
        Return NewButton
    End Function

    ''' <summary>
    ''' Each AddButton overload funnels into this one. Because ShowButtons() hides every predefined
    ''' button, adding a custom button after construction leaves only the custom buttons visible.
    ''' </summary>
    Public Function AddButton(ByVal Text As String) As Button
        Dim NewButton As New Button
        NewButton.Text = Text
        NewButton.AutoSize = True

        ButtonsLayout.Controls.Add(NewButton)

        ShowButtons()

        Return NewButton
    End Function

    ''' <summary>
    ''' Example: a 400x300 window with a 380x220 panel gives a trimming of 20x80, so a control
    ''' preferring 250x150 yields a 270x230 window. The minimum size adds the same trimming to the
    ''' control's MinimumSize.
    ''' </summary>
    Private Sub ResizeWindowToControl(ByVal UserControl As Control)
        Dim WindowSizeWithoutHostedControl As Size = TrimmingSize

        ' An empty PreferredSize (0x0) falls back to the control's current Size.
        Dim ControlSize As Size = If(UserControl.PreferredSize.IsEmpty, UserControl.Size, UserControl.PreferredSize)

        Me.Size = ControlSize + WindowSizeWithoutHostedControl

        Me.MinimumSize = UserControl.MinimumSize + WindowSizeWithoutHostedControl
    End Sub

    ''' <summary>
    ''' While the user drags, panel resizes relayout the hosted control; without detaching, each
    ''' relayout would snap the window back to the control's preferred size.
    ''' </summary>
    Protected Overrides Sub OnResizeBegin(ByVal e As System.EventArgs)
        MyBase.OnResizeBegin(e)
        If Not HostedControl Is Nothing Then
            RemoveHandler HostedControl.Layout, AddressOf HandleHostedControlResize
        End If
    End Sub

    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
        If Not HostedControl Is Nothing Then
            AddHandler HostedControl.Layout, AddressOf HandleHostedControlResize
        End If
    End Sub

    ''' <summary>
    ''' Window size minus panel size is the space used by the frame and the button row, measured at
    ''' whatever row height is current when called.
    ''' </summary>
    Private ReadOnly Property TrimmingSize() As Size
        Get
            Return Me.Size - HostPanel.Size
        End Get
    End Property

    Private Sub HandleHostedControlResize(ByVal sender As Object, ByVal e As EventArgs)
        ResizeWindowToControl(HostedControl)
    End Sub

    ''' <summary>
    ''' Calling ShowButtons() first clears every predefined button, so only this set stays visible.
    ''' A value not listed leaves the row expanded with no standard buttons.
    ''' </summary>
    Private Sub ShowButtons(ByVal Buttons As MessageBoxButtons)
        ShowButtons()
        Select Case Buttons
            Case MessageBoxButtons.AbortRetryIgnore
                AbortButton.Visible = True
                RetryButton.Visible = True
                IgnoreButton.Visible = True
            Case MessageBoxButtons.OK
                OKButton.Visible = True
            Case MessageBoxButtons.OKCancel
                OKButton.Visible = True
                CancelWindowButton.Visible = True
            Case MessageBoxButtons.RetryCancel
                RetryButton.Visible = True
                CancelWindowButton.Visible = True
            Case MessageBoxButtons.YesNo
                YesButton.Visible = True
                NoButton.Visible = True
            Case MessageBoxButtons.YesNoCancel
                YesButton.Visible = True
                NoButton.Visible = True
                CancelWindowButton.Visible = True
        End Select
    End Sub

    Private Sub ShowButtons()
        HideButtons()
        ButtonsRowStyle.Height = 36
    End Sub

    Private Sub HideButtons()
        ButtonsRowStyle.Height = 0
        YesButton.Visible = False
        NoButton.Visible = False
        CancelWindowButton.Visible = False
        OKButton.Visible = False
        AbortButton.Visible = False
        RetryButton.Visible = False
        IgnoreButton.Visible = False
    End Sub

    ''' <summary>
    ''' Row 1 of RootLayout holds the buttons; hiding sets its height to 0 instead of removing the
    ''' row.
    ''' </summary>
    Private ReadOnly Property ButtonsRowStyle() As RowStyle
        Get
            Return RootLayout.RowStyles(1)
        End Get
    End Property

    ''' <summary>
    ''' Controls without IValidatable always pass. A failure shows the returned message and returns
    ''' False.
    ''' </summary>
    Private Function CheckHostedControlValidity() As Boolean
        Dim HostControlValid As Boolean = True

        If Not ValidatableHostedControl Is Nothing Then

            Dim Message As String = String.Empty
            HostControlValid = ValidatableHostedControl.Validate(Message)
            If Not HostControlValid Then
                'this is an invalid data situation, no an exception
                MessageBox.Show(Message, "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        Return HostControlValid
    End Function

    Private Sub ApplyHostedControl()
        If Not AppliableHostedControl Is Nothing Then
            AppliableHostedControl.Apply()
        End If
    End Sub

    ''' <summary>
    ''' OK's enabled state is left untouched when the control is not IAppliable.
    ''' </summary>
    Private Sub SetApplyButtonStatus()
        If Not AppliableHostedControl Is Nothing Then
            OKButton.Enabled = AppliableHostedControl.CanApply
        End If
    End Sub


    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' Syncs OK with CanApply before any CanApplyChanged event has fired.
        SetApplyButtonStatus()

    End Sub

    Private Sub CancelWindowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelWindowButton.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Invalid data keeps the window open; Apply runs only after validation succeeds.
        If CheckHostedControlValidity() Then
            ApplyHostedControl()
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub


    ''' <summary>
    ''' These result buttons only set DialogResult and close; they neither validate nor apply.
    ''' </summary>
    Private Sub NoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoButton.Click
        DialogResult = DialogResult.No
        Close()
    End Sub

    Private Sub YesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesButton.Click
        DialogResult = DialogResult.Yes
        Close()
    End Sub

    Private Sub IgnoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgnoreButton.Click
        DialogResult = DialogResult.Ignore
        Close()
    End Sub

    Private Sub RetryButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetryButton.Click
        DialogResult = DialogResult.Retry
        Close()
    End Sub

    Private Sub AbortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbortButton.Click
        DialogResult = DialogResult.Abort
        Close()
    End Sub

End Class
