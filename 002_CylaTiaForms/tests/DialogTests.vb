''' <summary>
''' Checks the library's dialogs by driving them as a user would: InputForm.Prompt on OK and Cancel,
''' UserControlHostForm validating, applying and enabling OK for a hosted control, its standard and
''' added buttons, and the text message and exception report views. Modal dialogs are answered with
''' Ui.Answer and message boxes with AnswerMessage, each set up before the click that opens them.
''' The private Settings control lets a test decide validity and whether applying is allowed, and
''' records whether Apply ran.
''' </summary>
Public Class DialogTests

    Private Class Settings
        Inherits UserControl
        Implements IValidatable, IAppliable

        ''' <summary>
        ''' Chosen by the test; Validate reports it and always sets the message Not valid.
        ''' </summary>
        Public Valid As Boolean
        Public Applied As Boolean
        Private _CanApply As Boolean = True

        Public Event CanApplyChanged() Implements IAppliable.CanApplyChanged

        Public Function Validate(ByRef ErrorMessage As String) As Boolean Implements IValidatable.Validate
            ErrorMessage = "Not valid"
            Return Valid
        End Function

        Public Sub Apply() Implements IAppliable.Apply
            Applied = True
        End Sub

        Public Property CanApply() As Boolean Implements IAppliable.CanApply
            Get
                Return _CanApply
            End Get
            Set(ByVal value As Boolean)
                _CanApply = value
                ' Raised on every set, even an unchanged value, so the host re-reads CanApply each
                ' time.
                RaiseEvent CanApplyChanged()
            End Set
        End Property
    End Class

    <Fact>
    Public Sub PromptReturnsTheAnswerOnOKAndFalseOnCancel()
        Dim Answer As String = "unchanged"
        Ui.Answer(Function(Open) TypeOf Open Is InputForm,
                  Sub(Open)
                      DirectCast(Open, InputForm).AnswerField.Text = "Ada"
                      DirectCast(Open, InputForm).OKAction.PerformClick()
                  End Sub)
        Assert.True(InputForm.Prompt("Name", "Your name:", Answer))
        Assert.Equal("Ada", Answer)

        Ui.Answer(Function(Open) TypeOf Open Is InputForm, Sub(Open) DirectCast(Open, InputForm).CancelAction.PerformClick())
        ' Bob only fills the field beforehand; Cancel returns False and leaves Answer as Ada.
        Assert.False(InputForm.Prompt("Name", "Your name:", Answer, "Bob"))
        Assert.Equal("Ada", Answer)
    End Sub

    <Fact>
    Public Sub OKKeepsAnInvalidControlOpenAndAppliesAValidOne()
        Dim Hosted As New Settings
        Dim Host As New UserControlHostForm(Hosted, "Settings")
        Host.Show()

        Dim Shown As Func(Of String) = AnswerMessage(DialogResult.OK)
        ' An invalid control shows its message, skips Apply and keeps the host open.
        Host.OKButton.PerformClick()
        Assert.Equal("Not valid", Shown())
        Assert.False(Hosted.Applied)
        Assert.True(Host.Visible)

        Hosted.Valid = True
        Host.OKButton.PerformClick()
        Assert.True(Hosted.Applied)
        Assert.Equal(DialogResult.OK, Host.DialogResult)
    End Sub

    <Fact>
    Public Sub CanApplyChangedEnablesAndDisablesOK()
        Dim Hosted As New Settings
        Dim Host As New UserControlHostForm(Hosted, "Settings")
        Host.Show()

        Hosted.CanApply = False
        Assert.False(Host.OKButton.Enabled)
        Hosted.CanApply = True
        Assert.True(Host.OKButton.Enabled)
    End Sub

    <Fact>
    Public Sub TheHostShowsStandardOrAddedButtons()
        Dim Host As New UserControlHostForm(New Label, "Plain")
        Host.Show()
        ' With no buttons argument the button row gets zero height.
        Assert.Equal(0.0F, Host.RootLayout.RowStyles(1).Height)

        Host = New UserControlHostForm(New Label, "Question", MessageBoxButtons.YesNo)
        Host.Show()
        Assert.True(Host.YesButton.Visible And Host.NoButton.Visible)
        Assert.False(Host.OKButton.Visible)

        Dim Clicked As Boolean
        Dim Added As Button = Host.AddButton("Extra", Sub() Clicked = True, DialogResult.Retry)
        ' Adding a button hides the standard Yes button; the handler runs on click.
        Assert.False(Host.YesButton.Visible)
        Added.PerformClick()
        Assert.True(Clicked)
    End Sub

    <Fact>
    Public Sub TextMessageDialogShowsTheTextReadOnly()
        Dim Dialog As New TextMessageDialog("Log", "line one" & vbCrLf & "line two", New Size(300, 200))
        ' The hosted control holds exactly one TextBox, which Single enforces.
        Dim Text As TextBox = Dialog.HostedControl.Controls.OfType(Of TextBox).Single

        Assert.Equal("line one" & vbCrLf & "line two", Text.Text)
        Assert.True(Text.ReadOnly)
        Assert.Equal("Log", Dialog.Text)
    End Sub

    <Fact>
    Public Sub ExceptionReportShowsTheMessageAndDetailsOnDemand()
        Dim Report As New ExceptionReportControl(New InvalidOperationException("It broke"))
        Dim Host As New UserControlHostForm(Report, "Error", MessageBoxButtons.OK)
        Host.Show()

        Assert.Equal("It broke", Report.MessageLabel.Text)
        Assert.Contains("InvalidOperationException", Report.DetailsTextBox.Text)
        ' The details are filled at once but hidden until the check box is ticked.
        Assert.False(Report.DetailsTextBox.Visible)

        Report.ViewDetailsCheckBox.Checked = True
        Assert.True(Report.DetailsTextBox.Visible)
    End Sub

End Class
