' Hosts a sequence of WizardPage controls in a form, showing one at a time inside PageHost and
' moving between them through Navigate, which both the navigation buttons and automatically
' advancing pages call. CurrentPageIndex is the shared state: it is -1 until OnLoad navigates to
' the first page, and it is kept pointing at the displayed page as pages are inserted or removed.
' Forward moves ask the current page CanAdvance and call its OnPageAdvance before leaving it.
' Showing a page lays it out, updates the title, description, progress text and buttons, then
' calls OnPageShown. The window is sized from the largest page plus padding, the splash image and
' the description and button areas, and is recomputed whenever the pages, padding or image change.
Imports System.ComponentModel

Public Class Wizard

    ''' <summary>
    ''' Starting at None reserves no splash image space until Image or ImagePosition is set.
    ''' </summary>
    Private _ImagePosition As WizardImagePosition = WizardImagePosition.None
    Private _Image As Image
    Private _PageBorderColor As Color = Color.Black
    Private _Context As Object
    Private _Pages As List(Of WizardPage)
    ''' <summary>
    ''' The largest page size plus padding, floored at PageHost.MinimumSize; its setter resizes the
    ''' window each time it is assigned.
    ''' </summary>
    Private _MinimumRequiredPageHostSize As Size

    ''' <summary>
    ''' Setting Pages gives each page this wizard and computes the minimum host size, which resizes
    ''' the window; no page is shown until OnLoad.
    ''' </summary>
    Public Sub New(ByVal Title As String, ByVal Pages As List(Of WizardPage))
        InitializeComponent()

        Text = Title
        Me.Pages = Pages

        AddHandler PageHost.Paint, AddressOf PaintPageBorders
        AddHandler ContentPanel.Paint, AddressOf PaintImageBorder
    End Sub


    ''' <summary>
    ''' The ReadyToAdvance handler is detached first so it is never attached twice; further down it
    ''' is reattached to whichever page ends up current, if that page advances automatically.
    ''' </summary>
    Public Sub Navigate(ByVal Destination As WizardNavigation)
        If CurrentPage IsNot Nothing Then
            RemoveHandler CurrentPage.ReadyToAdvance, AddressOf AutomaticallyAdvance
        End If

        Dim NewPageIndex As Integer = -1
        Select Case Destination
            Case WizardNavigation.FirstPage
                NewPageIndex = 0
            Case WizardNavigation.PreviousPage
                If CurrentPageIndex > 0 Then NewPageIndex = CurrentPageIndex - 1
            Case WizardNavigation.NextPage
                NewPageIndex = CurrentPageIndex + 1
            Case WizardNavigation.LastPage
                NewPageIndex = Pages.Count - 1
        End Select

        ' Only forward moves from a displayed page are gated. At index 1, a move to LastPage
        ' (index 4) asks CanAdvance once; if it is false, NewPageIndex falls back to 1 and nothing
        ' changes. Moving back never consults the page.
        If NewPageIndex > CurrentPageIndex And CurrentPageIndex >= 0 Then
            If CurrentPage.CanAdvance Then
                CurrentPage.OnPageAdvance()
            Else
                NewPageIndex = CurrentPageIndex
            End If
        End If

        ' The handler is attached before DisplayCurrentPage, so a ReadyToAdvance raised during
        ' OnPageShown is already caught.
        If NewPageIndex <> CurrentPageIndex Then
            CurrentPageIndex = NewPageIndex
            If CurrentPage.AdvancesAutomatically Then AddHandler CurrentPage.ReadyToAdvance, AddressOf AutomaticallyAdvance
            DisplayCurrentPage()
        ElseIf CurrentPage IsNot Nothing AndAlso CurrentPage.AdvancesAutomatically Then
            ' The page stays, so it keeps advancing the wizard when it is ready.
            AddHandler CurrentPage.ReadyToAdvance, AddressOf AutomaticallyAdvance
        End If
    End Sub

    ''' <summary>
    ''' On the last page this finishes the wizard directly, without asking CanAdvance. Otherwise
    ''' Navigate still checks CanAdvance before moving on.
    ''' </summary>
    Private Sub AutomaticallyAdvance(ByVal Sender As Object)
        If AtEnd Then
            FinishWizard()
        Else
            Navigate(WizardNavigation.NextPage)
        End If
    End Sub


    ' Wizard properties

    <Category("Wizard")> _
    <Description("Controls whether the wizard window will allow user resizing.")> _
    Public Property AllowResize() As Boolean
        Get
            Return MaximizeBox
        End Get
        Set(ByVal value As Boolean)
            MaximizeBox = value
            ' IIf evaluates both branches and returns Object, which is converted back to the enum
            ' on assignment.
            SizeGripStyle = IIf(value, Windows.Forms.SizeGripStyle.Auto, Windows.Forms.SizeGripStyle.Hide)
            FormBorderStyle = IIf(value, Windows.Forms.FormBorderStyle.Sizable, Windows.Forms.FormBorderStyle.FixedDialog)

        End Set
    End Property

    <Category("Wizard")> _
    <Description("The position of the wizard splash image.")> _
    Public Property ImagePosition() As WizardImagePosition
        Get
            Return _ImagePosition
        End Get
        Set(ByVal value As WizardImagePosition)
            _ImagePosition = value
            ' The host takes the image size again because ResizeWindowToContents reads its width
            ' when docked left and its height when docked top.
            If Image IsNot Nothing Then ImageHost.Size = Image.Size
            ' None only hides the host; Dock keeps its previous value.
            ImageHost.Visible = _ImagePosition <> WizardImagePosition.None
            If _ImagePosition = WizardImagePosition.Left Then
                ImageHost.Dock = DockStyle.Left
            ElseIf _ImagePosition = WizardImagePosition.Top Then
                ImageHost.Dock = DockStyle.Top
            End If
            ResizeWindowToContents()
        End Set
    End Property

    <Category("Wizard")> _
    <Description("A splash image that is displayed down the left or across the top of the wizard window.")> _
    Public Property Image() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            _Image = value
            ImageHost.Image = Image
            ImageHost.Size = Image.Size
            ' The side is chosen from the image's shape. A 150x400 image is narrower than it is
            ' tall, so it goes Left; 500x60 goes Top; a square image also goes Top. Assigning
            ' ImagePosition here already resizes the window.
            ImagePosition = IIf(Image.Size.Width < Image.Size.Height, WizardImagePosition.Left, WizardImagePosition.Top)

            ' This must run after ImagePosition is set, because the colour is only applied when
            ' the position is not None.
            ApplyImageBackColorAutomatically()

            ResizeWindowToContents()
        End Set
    End Property

    Private Sub ApplyImageBackColorAutomatically()
        ' Only an image whose exact runtime type is Bitmap qualifies. A Transparent result leaves
        ' the current back colour in place.
        If (ImagePosition <> WizardImagePosition.None) And (Image.GetType Is GetType(Bitmap)) Then
            Dim Colour As Color
            Dim Bitmap = DirectCast(Image, Bitmap)

            Colour = Bitmap.GetBackgroundColour

            If Colour <> Color.Transparent Then
                ImageBackColor = Colour
            End If
        End If
    End Sub

    <Category("Wizard")> _
    <Description("The background colour behind the wizard splash image.")> _
    Public Property ImageBackColor() As Color
        Get
            Return ImageHost.BackColor
        End Get
        Set(ByVal value As Color)
            ImageHost.BackColor = value
        End Set
    End Property

    <Category("Wizard")> _
    <Description("The background colour behind the desciprtion of the current page in the wizard sequence at the top of the window.")> _
    Public Property PageDescriptionBackColor() As Color
        Get
            Return PageDescriptionPanel.BackColor
        End Get
        Set(ByVal value As Color)
            PageDescriptionPanel.BackColor = value
        End Set
    End Property

    <Category("Wizard")> _
    <Description("Specifies whether the wizard will display progress in the top right corner of the page description area, in the form ""Step X of Y"".")> _
    Public Property ShowProgress() As Boolean
        Get
            Return WizardProgressDisplay.Visible
        End Get
        Set(ByVal value As Boolean)
            WizardProgressDisplay.Visible = value
        End Set
    End Property

    <Category("Wizard")> _
    <Description("The colour for the borders around the wizard page, which separate it from the page description at the top and the navigation buttons at the bottom, and the splash image to the left.")> _
    Public Property PageBorderColor() As Color
        Get
            Return _PageBorderColor
        End Get
        Set(ByVal value As Color)
            _PageBorderColor = value
            ' Both bordered panels are repainted so the new colour shows immediately.
            InvalidatePageBorders()
        End Set
    End Property

    <Category("Wizard")> _
    <Description("The padding around the wizard pages.")> _
    Public Property PagePadding() As Padding
        Get
            Return PageHost.Padding
        End Get
        Set(ByVal value As Padding)
            PageHost.Padding = value
            ' Padding is part of each page's required size, so the minimum is recomputed before
            ' the window is resized.
            CalculateMinimumRequiredPageHostSize()
            ResizeWindowToContents()
        End Set
    End Property


    ' Page Display

    Private Sub DisplayPage(ByVal Page As WizardPage)
        ' Clearing first keeps exactly one page as a child of PageHost.
        PageHost.Controls.Clear()
        PageHost.Controls.Add(Page)

        Dim Left, Top As Integer
        ' For example, a host 500 wide with 10 padding on each side and a page 300 wide gives Left
        ' = 10 + (500 - 20 - 300) / 2 = 100. The "/" yields a Double, which is rounded when stored
        ' in the Integer.
        Top = PageHost.Padding.Top + (PageHost.Height - PageHost.Padding.Vertical - Page.Height) / 2
        Left = PageHost.Padding.Left + (PageHost.Width - PageHost.Padding.Horizontal - Page.Width) / 2

        Select Case Page.Position
            Case WizardPagePosition.Centre
                Page.Location = New Point(Left, Top)
                ' With no anchors, the page keeps its relative position, so it stays centred as
                ' the host resizes.
                Page.Anchor = AnchorStyles.None
            Case WizardPagePosition.CentreVertically
                Page.Location = New Point(PageHost.Padding.Left, Top)
                Page.Width = PageHost.Width - PageHost.Padding.Horizontal
                ' The page stretches with the host's width, while its vertical position stays
                ' proportional.
                Page.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            Case WizardPagePosition.CentreHorizontally
                Page.Location = New Point(Left, PageHost.Padding.Top)
                Page.Height = PageHost.Height - PageHost.Padding.Vertical
                Page.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom
            Case WizardPagePosition.Fill
                ' Docked pages ignore the computed Left and Top.
                Page.Dock = DockStyle.Fill
        End Select

        PageTitle.Text = Page.Title
        PageDescription.Text = Page.Description
        ' Progress is one-based: index 2 of 5 pages reads "Step 3 of 5".
        WizardProgressDisplay.Text = String.Format("Step {0} of {1}", CurrentPageIndex + 1, Pages.Count)

        ' Button state is read from CurrentPageIndex and CurrentPage, so the index must already
        ' point at Page.
        SetButtonsStatus()

        ' OnPageShown runs last, once the page is hosted and the buttons reflect it.
        Page.OnPageShown()
    End Sub

    Private Sub DisplayCurrentPage()
        DisplayPage(CurrentPage)
    End Sub


    ''' <summary>
    ''' Draws lines along the page host's top and bottom edges; a Transparent colour skips all
    ''' drawing.
    ''' </summary>
    Private Sub PaintPageBorders(ByVal Sender As Object, ByVal Args As PaintEventArgs)
        If PageBorderColor <> Color.Transparent Then
            Using Pen As New Pen(PageBorderColor)
                Dim Panel = DirectCast(Sender, Panel)

                ' Top and bottom border lines
                Dim FromTopLeft As New Point(Panel.ClientRectangle.Left, Panel.ClientRectangle.Top)
                Dim FromTopRight As New Point(Panel.ClientRectangle.Right, Panel.ClientRectangle.Top)
                ' Bottom is one past the last pixel row, so the line is drawn at Bottom - 1 to
                ' stay visible.
                Dim FromBottomLeft As New Point(Panel.ClientRectangle.Left, Panel.ClientRectangle.Bottom - 1)
                Dim FromBottomRight As New Point(Panel.ClientRectangle.Right, Panel.ClientRectangle.Bottom - 1)

                Args.Graphics.DrawLine(Pen, FromTopLeft, FromTopRight)
                Args.Graphics.DrawLine(Pen, FromBottomLeft, FromBottomRight)
            End Using
        End If
    End Sub

    Private Sub PaintImageBorder(ByVal Sender As Object, ByVal Args As PaintEventArgs)
        ' The vertical line at the content panel's left edge separates it from a left-docked
        ' splash image.
        If ImagePosition = WizardImagePosition.Left And PageBorderColor <> Color.Transparent Then
            Dim Panel = DirectCast(Sender, Panel)

            ' Ensure the window edges are drawn correctly, if the padding has dropped to zero on the splash image side
            If Panel.Padding.Left = 0 Then
                Panel.Padding = New Padding(1, Panel.Padding.Top, Panel.Padding.Right, Panel.Padding.Bottom)
            End If

            Using Pen As New Pen(PageBorderColor)

                Dim FromTopLeft As New Point(Panel.ClientRectangle.Left, Panel.ClientRectangle.Top)
                Dim FromBottomLeft As New Point(Panel.ClientRectangle.Left, Panel.ClientRectangle.Bottom)

                Args.Graphics.DrawLine(Pen, FromTopLeft, FromBottomLeft)
            End Using
        End If
    End Sub

    Private Sub ResizeWindowToContents()
        ' Splash space is added only on the side the image occupies. For example, a 400x300
        ' minimum host, a left image 150 wide, a 60-high description panel, 40-high buttons and a
        ' 16x39 border give a window of 566x439.
        Dim PageContentWidth As Integer = MinimumRequiredPageHostSize.Width + IIf(ImagePosition = WizardImagePosition.Left, ImageHost.Width, 0)
        Dim PageContentHeight As Integer = MinimumRequiredPageHostSize.Height + IIf(ImagePosition = WizardImagePosition.Top, ImageHost.Height, 0)
        Dim UtilityHeight As Integer = PageDescriptionPanel.Height + ButtonsLayout.Height
        ' The difference between the form and RootPanel covers the frame, the title bar and
        ' anything outside RootPanel.
        Dim BorderSize As Size = Size - RootPanel.Size

        Width = PageContentWidth + BorderSize.Width
        Height = PageContentHeight + UtilityHeight + BorderSize.Height
    End Sub

    Private Sub SetButtonsStatus()
        ' Back is disabled on the first page, on automatically advancing pages, and where the page
        ' forbids reverse navigation. With And, every operand is evaluated, so CurrentPage must
        ' not be Nothing here.
        ReturnToPreviousPageInWizardButton.Enabled = Not AtStart And Not CurrentPage.AdvancesAutomatically And CurrentPage.AllowReverseNavigation
        ' Next and Finish share a slot: Finish shows only on the last page.
        AdvanceToNextPageInWizardButton.Visible = Not AtEnd
        FinishWizardButton.Visible = AtEnd
        AdvanceToNextPageInWizardButton.Enabled = Not CurrentPage.AdvancesAutomatically
        FinishWizardButton.Enabled = Not CurrentPage.AdvancesAutomatically
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' The first page is shown on load rather than in the constructor, so CurrentPageIndex
        ' stays -1 until then.
        Navigate(WizardNavigation.FirstPage)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Borders are drawn from the client rectangle, so they must be repainted at the new size.
        InvalidatePageBorders()
    End Sub

    Private Sub InvalidatePageBorders()
        ContentPanel.Invalidate()
        PageHost.Invalidate()
    End Sub


    ' Wizard Pages

    Public Property Context() As Object
        Get
            Return _Context
        End Get
        Set(ByVal value As Object)
            _Context = value
        End Set
    End Property

    Private Property Pages() As List(Of WizardPage)
        Get
            Return _Pages
        End Get
        Set(ByVal value As List(Of WizardPage))
            _Pages = value
            ' Each page in the new list is given this wizard as its owner.
            For Each Page In _Pages
                Page.Wizard = Me
            Next
            CalculateMinimumRequiredPageHostSize()
        End Set
    End Property

    ''' <summary>
    ''' Appending after every existing page never shifts CurrentPageIndex.
    ''' </summary>
    Public Sub AppendPage(ByVal Page As WizardPage)
        Pages.Add(Page)
        Page.Wizard = Me
        CalculateMinimumRequiredPageHostSize()
    End Sub

    Public Sub InsertPage(ByVal Index As Integer, ByVal Page As WizardPage)
        Pages.Insert(Index, Page)
        Page.Wizard = Me
        ' Shifting the index keeps CurrentPage on the displayed page. Showing index 2 and
        ' inserting at 0 or 2 moves it to 3.
        If Index <= CurrentPageIndex Then CurrentPageIndex += 1
        CalculateMinimumRequiredPageHostSize()
    End Sub

    Public Sub InsertPages(ByVal Index As Integer, ByVal Pages As List(Of WizardPage))
        Me.Pages.InsertRange(Index, Pages)
        For Each Page In Pages
            Page.Wizard = Me
        Next

        ' For example, when showing index 2, inserting 3 pages at index 1 moves the current index
        ' to 5.
        If Index <= CurrentPageIndex Then CurrentPageIndex += Pages.Count

        CalculateMinimumRequiredPageHostSize()
    End Sub

    Public Sub RemovePage(ByVal Page As WizardPage)
        Dim Index As Integer = Pages.IndexOf(Page)
        ' A page that is not in the list is ignored.
        If Index >= 0 Then
            RemovePage(Index)
        End If
    End Sub

    Public Sub RemovePage(ByVal Index As Integer)
        ' The handler is detached before removal, while CurrentPage still resolves to the page
        ' being removed.
        If Index = CurrentPageIndex Then RemoveHandler CurrentPage.ReadyToAdvance, AddressOf AutomaticallyAdvance
        Pages.RemoveAt(Index)
        ' Removing a page before the current one moves the index back to keep CurrentPage on the
        ' same page; removing the current one shows the page in its place.
        If Index < CurrentPageIndex Then
            CurrentPageIndex -= 1
        ElseIf Index = CurrentPageIndex Then
            ShowPageInPlaceOfRemoved(Index)
        End If
        CalculateMinimumRequiredPageHostSize()
    End Sub

    Public Sub RemovePages(ByVal Index As Integer, ByVal Count As Integer)
        ' For example, Index 2 with Count 3 removes indices 2 to 4: a current index of 4 is held
        ' in the range, while a current index of 5 becomes 2.
        Dim HoldsCurrentPage As Boolean = Index <= CurrentPageIndex And CurrentPageIndex < Index + Count
        If HoldsCurrentPage Then RemoveHandler CurrentPage.ReadyToAdvance, AddressOf AutomaticallyAdvance
        Pages.RemoveRange(Index, Count)
        If HoldsCurrentPage Then
            ShowPageInPlaceOfRemoved(Index)
        ElseIf Index < CurrentPageIndex Then
            CurrentPageIndex -= Count
        End If
        CalculateMinimumRequiredPageHostSize()
    End Sub

    ''' <summary>
    ''' The page shown was removed: the page now at Index, else the last page, is shown.
    ''' </summary>
    Private Sub ShowPageInPlaceOfRemoved(ByVal Index As Integer)
        ' For example, with 4 pages, removing the current index 3 leaves 3 pages, and Min(3, 2)
        ' shows the new last page. An emptied list gives -1, so nothing is displayed.
        CurrentPageIndex = Math.Min(Index, Pages.Count - 1)
        If CurrentPage Is Nothing Then Exit Sub
        If CurrentPage.AdvancesAutomatically Then AddHandler CurrentPage.ReadyToAdvance, AddressOf AutomaticallyAdvance
        DisplayCurrentPage()
    End Sub


    ''' <summary>
    ''' -1 means no page is displayed, and CurrentPage then returns Nothing.
    ''' </summary>
    Private CurrentPageIndex As Integer = -1

    Private ReadOnly Property CurrentPage() As WizardPage
        Get
            Dim Page As WizardPage = Nothing
            If CurrentPageIndex >= 0 Then
                Page = Pages(CurrentPageIndex)
            End If
            Return Page
        End Get
    End Property


    Private Property MinimumRequiredPageHostSize() As Size
        Get
            Return _MinimumRequiredPageHostSize
        End Get
        Set(ByVal value As Size)
            _MinimumRequiredPageHostSize = value
            ResizeWindowToContents()
        End Set
    End Property

    Private Sub CalculateMinimumRequiredPageHostSize()
        ' PageHost.MinimumSize is the floor. With a 300x200 minimum, 10 padding on each side and
        ' pages of 280x150 and 350x180, the result is 370x200.
        Dim MaxWidth As Integer = PageHost.MinimumSize.Width
        Dim MaxHeight As Integer = PageHost.MinimumSize.Height
        For Each Page In _Pages
            MaxWidth = Math.Max(Page.Width + PagePadding.Horizontal, MaxWidth)
            MaxHeight = Math.Max(Page.Height + PagePadding.Vertical, MaxHeight)
        Next

        MinimumRequiredPageHostSize = New Size(MaxWidth, MaxHeight)
    End Sub

    Private ReadOnly Property AtStart() As Boolean
        Get
            ' Also true at -1, before any page is shown.
            Return CurrentPageIndex <= 0
        End Get
    End Property

    Private ReadOnly Property AtEnd() As Boolean
        Get
            ' With an empty list, Count - 1 is -1, so an index of -1 counts as at the end.
            Return CurrentPageIndex >= Pages.Count - 1
        End Get
    End Property

    Private Sub FinishWizard()
        ' The last page gets OnPageAdvance just as pages do when moving forward, before the dialog
        ' closes with OK.
        CurrentPage.OnPageAdvance()
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub CancelWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelWizardButton.Click
        ' Cancelling neither consults CanAdvance nor calls OnPageAdvance.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub FinishWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinishWizardButton.Click
        ' The Finish button respects CanAdvance; the automatic path in AutomaticallyAdvance does
        ' not.
        If CurrentPage.CanAdvance Then FinishWizard()
    End Sub

    Private Sub AdvanceToNextPageInWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvanceToNextPageInWizardButton.Click
        Navigate(WizardNavigation.NextPage)
    End Sub

    Private Sub ReturnToPreviousPageInWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnToPreviousPageInWizardButton.Click
        Navigate(WizardNavigation.PreviousPage)
    End Sub

End Class
