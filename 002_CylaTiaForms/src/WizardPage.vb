''' <summary>
''' Subclasses override Title, Description, Position and ValidatePage. CanAdvance is the check to
''' make before moving on.
''' </summary>
Public Class WizardPage
    Inherits System.Windows.Forms.UserControl

    Private _Wizard As Wizard

    Private _Feedback As System.Windows.Forms.ErrorProvider

    Public Sub New()
        MyBase.New()

        ' Passing Me makes this page the provider's container, so each page keeps its own error
        ' icons.
        _Feedback = New System.Windows.Forms.ErrorProvider(Me)
    End Sub

    ''' <summary>
    ''' The title of the page.
    ''' </summary>
    Public Overridable ReadOnly Property Title() As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' The description of the page. This text will be displayed in the pagers area
    ''' </summary>
    Public Overridable ReadOnly Property Description() As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Returns the position this page should be displayed.
    ''' </summary>
    Public Overridable ReadOnly Property Position() As WizardPagePosition
        Get
            Return WizardPagePosition.Centre
        End Get
    End Property

    ''' <summary>
    ''' A reference to the wizard object that owns the page
    ''' </summary>
    Public Property Wizard() As Wizard
        Get
            Return _Wizard
        End Get
        Set(ByVal Value As Wizard)
            _Wizard = Value
        End Set
    End Property

    ''' <summary>
    ''' Triggers when the page is shown.
    ''' </summary>
    Public Overridable Sub OnPageShown()

    End Sub


    ''' <summary>
    ''' Gets a value indicating whether this page automatically advances the wizard.
    ''' </summary>
    Public Overridable ReadOnly Property AdvancesAutomatically() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' A wizard page should raise this to indicate to the wizard the user has completed this page.
    ''' </summary>
    Public Event ReadyToAdvance(ByVal Sender As Object)

    ''' <summary>
    ''' Raises the <see cref="ReadyToAdvance"/> event.
    ''' </summary>
    Protected Sub RaiseReadyToAdvance()
        ' Sender is always this page, so one handler can serve several pages.
        RaiseEvent ReadyToAdvance(Me)
    End Sub

    ''' <summary>
    ''' Indicates whether the navigation back through the wizard is allowed.
    ''' </summary>
    Public Overridable ReadOnly Property AllowReverseNavigation() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns a value indicating whether advancing to the next page in the wizard is pemitted. If True, the
    ''' wizard will advance.
    ''' </summary>
    Public Function CanAdvance() As Boolean
        ' Errors from the previous attempt are cleared first, so only the ones ValidatePage sets
        ' now stay visible.
        Feedback.Clear()

        Return ValidatePage()
    End Function

    ''' <summary>
    ''' Provides validation feedback from a page, override to supply your own feedback
    ''' before advancing to the next page
    ''' </summary>
    Protected Overridable Function ValidatePage() As Boolean
        ' The base page always passes. Overrides report faults through ProvideErrorFeedback and
        ' return False.
        Return True
    End Function

    ''' <summary>
    ''' Custom processess that occur when advancing to the next page should be done in
    ''' an override to this metod.
    ''' </summary>
    Public Overridable Sub OnPageAdvance()

    End Sub

    ''' <summary>
    ''' Displays the <paramref name="Message"></paramref> on this page.
    ''' </summary>
    Protected Sub ProvideErrorFeedback(ByVal Control As Control, ByVal Message As String)
        ' Control must have a parent. If less than 20 pixels remain to the right of the control,
        ' the icon is pulled back over it. For example, a parent width of 300 and a control right
        ' of 290 leave 10, so padding becomes -20.
        If (Control.Parent.Width - Control.Right) < 20 Then
            Feedback.SetIconPadding(Control, -20)
        End If

        Feedback.SetError(Control, Message)
    End Sub

    ''' <summary>
    ''' Provides access to the feedback control used to display error messages.
    ''' </summary>
    Protected ReadOnly Property Feedback() As System.Windows.Forms.ErrorProvider
        Get
            Return _Feedback
        End Get
    End Property

End Class
