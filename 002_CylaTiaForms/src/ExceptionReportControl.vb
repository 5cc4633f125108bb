Public Class ExceptionReportControl
    Public Property Exception As Exception
        Get
            Return mo_Exception
        End Get
        Set(value As Exception)
            mo_Exception = value
            ' PrepareReport reads the value back through the property, so the field is set first;
            ' assigning Nothing makes it throw.
            PrepareReport()
        End Set
    End Property

    Private mo_Exception As Exception

    'Presents the Message, Type and Stack if any on screen
    Private Sub PrepareReport()
        MessageLabel.Text = Exception.Message
        DetailsTextBox.Text = Exception.ToString()
    End Sub

    'Details are only visible while View Details is checked
    Private Sub UpdateControls()
        DetailsTextBox.Visible = ViewDetailsCheckBox.Checked
    End Sub

    Sub New(Exception As Exception)
        InitializeComponent()
        Me.Exception = Exception
        ' Starts with details hidden, since the check box is unchecked.
        UpdateControls()
    End Sub

    Private Sub ViewDetailsCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ViewDetailsCheckBox.CheckedChanged
        UpdateControls()
    End Sub
End Class
