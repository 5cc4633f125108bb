''' <summary>
''' Asks the user for one line of text in a modal dialog: Prompt builds the form, shows it, copies
''' the typed answer back only when the dialog ends with OK, then disposes it.
''' </summary>
Public Class InputForm
    Public Property Answer As String
        Get
            Return AnswerField.Text
        End Get
        Set(value As String)
            AnswerField.Text = value
        End Set
    End Property

    Sub New(ByVal Title As String, ByVal Message As String, Optional ByVal DefaultAnswer As String = "")
        InitializeComponent()
        Answer = DefaultAnswer
        Text = Title
        PromptLabel.Text = Message

        AnswerField.Focus()
    End Sub

    Public Shared Function Prompt(ByVal Title As String, ByVal Message As String, ByRef Answer As String, _
                               Optional ByVal DefaultAnswer As String = "") As Boolean
        Dim Form As New InputForm(Title, Message, DefaultAnswer)

        Prompt = Form.ShowDialog = DialogResult.OK
        ' Any other way of closing leaves the caller's Answer unchanged and returns False.
        If Prompt Then Answer = Form.Answer
        Form.Dispose()
    End Function


    Private Sub OKAction_Click(sender As Object, e As EventArgs) Handles OKAction.Click
        ' Setting DialogResult closes the modal dialog and makes Prompt return True.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
