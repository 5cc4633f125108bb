''' <summary>
''' Drives a Wizard form through its pages and checks its step display, its buttons and its dialog
''' result. Two page subclasses let the tests steer the wizard. CheckedPage lets a test switch the
''' outcome of ValidatePage and counts OnPageAdvance calls. SelfAdvancingPage moves the wizard when
''' a test calls Done. The tests navigate by clicking buttons or calling Navigate, and they add and
''' remove pages while a page is shown to check which page stays shown. Filled builds single-colour
''' bitmaps for the splash-image checks.
''' </summary>
Public Class WizardTests

    Private Class CheckedPage
        Inherits WizardPage

        ''' <summary>
        ''' Valid is what ValidatePage returns. Advanced counts OnPageAdvance calls, which the tests
        ''' expect once per accepted move off the page, Finish included.
        ''' </summary>
        Public Valid As Boolean = True
        Public Advanced As Integer

        Protected Overrides Function ValidatePage() As Boolean
            Return Valid
        End Function

        Public Overrides Sub OnPageAdvance()
            Advanced += 1
        End Sub
    End Class

    Private Class SelfAdvancingPage
        Inherits WizardPage

        Public Valid As Boolean = True

        Protected Overrides Function ValidatePage() As Boolean
            Return Valid
        End Function

        ''' <summary>
        ''' Returning True makes the wizard disable Next while this page is shown, so the page moves
        ''' on only when Done is called.
        ''' </summary>
        Public Overrides ReadOnly Property AdvancesAutomatically() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Done raises the ready signal, but the wizard still calls ValidatePage and stays on the
        ''' page if that returns False.
        ''' </summary>
        Public Sub Done()
            RaiseReadyToAdvance()
        End Sub
    End Class

    Private Shared Function Progress(ByVal Wizard As Wizard) As String
        Return Wizard.WizardProgressDisplay.Text
    End Function

    <Fact>
    Public Sub NextBackAndFinishShowThePagesInOrder()
        Dim Last As New CheckedPage
        Dim Wizard As New Wizard("Test", New List(Of WizardPage) From {New WizardMessagePage("One", "The first page", "Hello"), Last})
        Wizard.Show()

        Assert.Equal("One", Wizard.PageTitle.Text)
        Assert.Equal("The first page", Wizard.PageDescription.Text)
        Assert.Equal("Step 1 of 2", Progress(Wizard))
        Assert.False(Wizard.ReturnToPreviousPageInWizardButton.Enabled)

        Wizard.AdvanceToNextPageInWizardButton.PerformClick()
        Assert.Equal("Step 2 of 2", Progress(Wizard))
        Assert.True(Wizard.FinishWizardButton.Visible)
        Assert.False(Wizard.AdvanceToNextPageInWizardButton.Visible)

        Wizard.ReturnToPreviousPageInWizardButton.PerformClick()
        Assert.Equal("Step 1 of 2", Progress(Wizard))

        ' LastPage jumps straight to the last page. Finish then sets DialogResult to OK and calls
        ' the last page's OnPageAdvance once.
        Wizard.Navigate(WizardNavigation.LastPage)
        Wizard.FinishWizardButton.PerformClick()
        Assert.Equal(DialogResult.OK, Wizard.DialogResult)
        Assert.Equal(1, Last.Advanced)
    End Sub

    <Fact>
    Public Sub APageThatFailsValidationStaysAndCancelClosesWithoutAdvancing()
        Dim Checked As New CheckedPage With {.Valid = False}
        Dim Wizard As New Wizard("Test", New List(Of WizardPage) From {Checked, New CheckedPage})
        Wizard.Show()

        ' While the page is invalid the wizard stays on step 1 and OnPageAdvance is not called.
        ' Once the page is valid, Navigate(NextPage) moves on just as the button does.
        Wizard.AdvanceToNextPageInWizardButton.PerformClick()
        Assert.Equal("Step 1 of 2", Progress(Wizard))
        Assert.Equal(0, Checked.Advanced)

        Checked.Valid = True
        Wizard.Navigate(WizardNavigation.NextPage)
        Assert.Equal("Step 2 of 2", Progress(Wizard))
        Assert.Equal(1, Checked.Advanced)

        Wizard.CancelWizardButton.PerformClick()
        Assert.Equal(DialogResult.Cancel, Wizard.DialogResult)
    End Sub

    <Fact>
    Public Sub APageThatAdvancesByItselfMovesOnAndFinishesOnTheLastPage()
        Dim First As New SelfAdvancingPage, Last As New SelfAdvancingPage
        Dim Wizard As New Wizard("Test", New List(Of WizardPage) From {First, Last})
        Wizard.Show()

        Assert.False(Wizard.AdvanceToNextPageInWizardButton.Enabled)
        ' Not valid yet, it stays, and moves on when it is ready again.
        First.Valid = False
        First.Done()
        Assert.Equal("Step 1 of 2", Progress(Wizard))
        First.Valid = True
        First.Done()
        Assert.Equal("Step 2 of 2", Progress(Wizard))
        ' After the automatic advance, Back is disabled on step 2, unlike after Next in the first
        ' test.
        Assert.False(Wizard.ReturnToPreviousPageInWizardButton.Enabled)

        ' The page left behind no longer moves the wizard.
        First.Done()
        Assert.Equal("Step 2 of 2", Progress(Wizard))

        ' Done on the last page finishes the wizard as Finish would, with DialogResult OK.
        Last.Done()
        Assert.Equal(DialogResult.OK, Wizard.DialogResult)
    End Sub

    <Fact>
    Public Sub PagesAddedInsertedAndRemovedKeepTheCurrentPage()
        Dim A As New WizardMessagePage("A", "", ""), B As New WizardMessagePage("B", "", ""), C As New WizardMessagePage("C", "", "")
        Dim Wizard As New Wizard("Test", New List(Of WizardPage) From {A, B, C})
        Wizard.Show()
        Wizard.Navigate(WizardNavigation.NextPage)

        Dim Inserted As New WizardMessagePage("X", "", "")
        ' Trace: B is shown as 2 of 3. X at index 0 goes before it, making B 3 of 4, so Next shows
        ' C as 4 of 4.
        Wizard.InsertPage(0, Inserted)
        Wizard.Navigate(WizardNavigation.NextPage)
        Assert.Equal("C", Wizard.PageTitle.Text)
        Assert.Equal("Step 4 of 4", Progress(Wizard))

        ' Without X, C is 3 of 3, and Previous shows B as 2 of 3.
        Wizard.RemovePage(Inserted)
        Wizard.Navigate(WizardNavigation.PreviousPage)
        Assert.Equal("B", Wizard.PageTitle.Text)
        Assert.Equal("Step 2 of 3", Progress(Wizard))

        Wizard.AppendPage(New WizardMessagePage("D", "", ""))
        Wizard.Navigate(WizardNavigation.LastPage)
        Assert.Equal("D", Wizard.PageTitle.Text)
        Assert.Equal("Step 4 of 4", Progress(Wizard))

        ' Pages inserted at the page shown go before it.
        Wizard.InsertPage(3, New WizardMessagePage("Y", "", ""))
        ' Y at index 3 pushes the shown D to 5 of 5 without changing the page shown, so Previous
        ' shows Y.
        Wizard.Navigate(WizardNavigation.PreviousPage)
        Assert.Equal("Y", Wizard.PageTitle.Text)
        ' P and Q at index 3 go before the shown Y, giving A, B, C, P, Q, Y, D with Y at 6 of 7.
        ' Next then shows D as 7 of 7.
        Wizard.InsertPages(3, New List(Of WizardPage) From {New WizardMessagePage("P", "", ""), New WizardMessagePage("Q", "", "")})
        Wizard.Navigate(WizardNavigation.NextPage)
        Assert.Equal("Step 7 of 7", Progress(Wizard))

        ' Removing the page shown shows the one in its place, else the last one.
        Wizard.RemovePage(6)
        ' Removing index 6, the shown D, leaves no page in its place, so the new last page Y is
        ' shown as 6 of 6.
        Assert.Equal("Y", Wizard.PageTitle.Text)
        Assert.Equal("Step 6 of 6", Progress(Wizard))
        ' Four pages from index 2 are removed (C, P, Q and the shown Y). That leaves A and B, with
        ' B shown as the last page.
        Wizard.RemovePages(2, 4)
        Assert.Equal("B", Wizard.PageTitle.Text)
        Assert.Equal("Step 2 of 2", Progress(Wizard))
    End Sub

    <Fact>
    Public Sub TheSplashImageGoesLeftOrTopWithItsBackgroundColour()
        Dim Wizard As New Wizard("Test", New List(Of WizardPage) From {New WizardMessagePage("A", "", "")})

        ' A bitmap taller than it is wide docks left, and a wider one docks top. Either way,
        ' ImageBackColor takes the image's single fill colour.
        Wizard.Image = Filled(100, 300, Color.Navy)
        Assert.Equal(WizardImagePosition.Left, Wizard.ImagePosition)
        Assert.Equal(DockStyle.Left, Wizard.ImageHost.Dock)
        Assert.Equal(Color.Navy.ToArgb, Wizard.ImageBackColor.ToArgb)

        Wizard.Image = Filled(300, 100, Color.Olive)
        Assert.Equal(WizardImagePosition.Top, Wizard.ImagePosition)
        Assert.Equal(DockStyle.Top, Wizard.ImageHost.Dock)
        Assert.Equal(Color.Olive.ToArgb, Wizard.ImageBackColor.ToArgb)
    End Sub

    <Fact>
    Public Sub AMessagePageShowsItsMessage()
        Dim Page As New WizardMessagePage("Title", "Description", "The message")
        Assert.Equal("The message", Page.MessageLabel.Text)
        Page.Message = "Another"
        Assert.Equal("Another", Page.MessageLabel.Text)
    End Sub

    ''' <summary>
    ''' Shared and Friend so the image tests can build their bitmaps with it too. Clear fills every
    ''' pixel with Colour.
    ''' </summary>
    Friend Shared Function Filled(ByVal Width As Integer, ByVal Height As Integer, ByVal Colour As Color) As Bitmap
        Dim Image As New Bitmap(Width, Height)
        Using Canvas As Graphics = Graphics.FromImage(Image)
            Canvas.Clear(Colour)
        End Using
        Return Image
    End Function

End Class
