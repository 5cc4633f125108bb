''' <summary>
''' The title bar of a service monitor: the service name and status, an error text, the number of
''' current connections, an auto-update check box and the refresh and expand buttons.
''' </summary>
Public Class Title

    Private _IsExpanded As Boolean

    Public Event RefreshButtonClicked()
    Public Event AutoUpdateCheckbox_Checked()
    Public Event ExpansionButtonClick(ByVal Expanded As Boolean)

    ''' <summary>
    ''' Showing a count also shows its label, which the monitor hides while the service cannot be
    ''' queried.
    ''' </summary>
    Public WriteOnly Property ConnectionsCount() As Integer
        Set(ByVal value As Integer)
            TotalCurrentConnectionsLabel.Text = value & " current connections"
            TotalCurrentConnectionsLabel.Show()
        End Set
    End Property

    ''' <summary>
    ''' Whether the expand button is offered.
    ''' </summary>
    Public Property Collapsible() As Boolean
        Get
            Return ExpansionButton.Visible
        End Get
        Set(ByVal value As Boolean)
            ExpansionButton.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the user refreshes the list with the refresh button.
    ''' </summary>
    Public Property ManualRefresh() As Boolean
        Get
            Return RefreshButton.Visible
        End Get
        Set(ByVal value As Boolean)
            RefreshButton.Visible = value
        End Set
    End Property

    Public Property IsExpanded() As Boolean
        Get
            Return _IsExpanded
        End Get
        Set(ByVal value As Boolean)
            _IsExpanded = value
            ExpansionButton.Text = If(value, "-", "+")
        End Set
    End Property

    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshButton.Click
        RaiseEvent RefreshButtonClicked()
    End Sub

    Private Sub AutoUpdateCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AutoUpdateCheckbox.CheckedChanged
        RaiseEvent AutoUpdateCheckbox_Checked()
    End Sub

    Private Sub ExpansionButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExpansionButton.Click
        IsExpanded = Not IsExpanded
        RaiseEvent ExpansionButtonClick(IsExpanded)
    End Sub

End Class
