''' <summary>
''' Defines a wizard page that displays a message
''' </summary>
Public Class WizardMessagePage
	Inherits WizardPage

	Private _Title As String
	Private _Description As String
	Private _Position As WizardPagePosition
	''' <summary>
	''' Back navigation is allowed unless the constructor turns it off.
	''' </summary>
	Private _AllowReverseNavigation As Boolean = True

	Public Sub New(ByVal Title As String, ByVal Description As String, ByVal Message As String, Optional ByVal Position As WizardPagePosition = WizardPagePosition.Fill, Optional ByVal AllowReverseNavigation As Boolean = True)
		MyBase.New()
		InitializeComponent()
		_Title = Title
		_Description = Description
		' The message lives only in the label's text, so InitializeComponent must run first to
		' create MessageLabel.
		Me.Message = Message
		_Position = Position
		_AllowReverseNavigation = AllowReverseNavigation
	End Sub

	''' <summary>
	''' Title, Description, Position and reverse navigation are fixed at construction, and these
	''' overrides just return the stored fields.
	''' </summary>
	Public Overrides ReadOnly Property Title() As String
		Get
			Return _Title
		End Get
	End Property

	Public Overrides ReadOnly Property Description() As String
		Get
			Return _Description
		End Get
	End Property

	''' <summary>
	''' With no backing field, reads and writes go straight to MessageLabel, so a change shows on
	''' the page at once.
	''' </summary>
	Public Property Message As String
		Get
			Return MessageLabel.Text
		End Get
		Set(value As String)
			MessageLabel.Text = value
		End Set
	End Property

	Public Overrides ReadOnly Property Position() As WizardPagePosition
		Get
			Return _Position
		End Get
	End Property

	Public Overrides ReadOnly Property AllowReverseNavigation() As Boolean
		Get
			Return _AllowReverseNavigation
		End Get
	End Property
End Class
