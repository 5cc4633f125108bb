Public Class Form1

    ''' <summary>
    ''' Header and canonicalization options stay editable only while signing is on.
    ''' </summary>
    Private Sub SetOutgoingMessageControls(ByVal bActive As Boolean)
        chkHeaderNames.Enabled = bActive
        optNofws.Enabled = bActive
        optSimple.Enabled = bActive
    End Sub

    Private Sub chkSignOutgoing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSignOutgoing.CheckedChanged
        SetOutgoingMessageControls(chkSignOutgoing.Checked)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires only on later changes, so the constructor applies the starting state
    ''' itself.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SetOutgoingMessageControls(chkSignOutgoing.Checked)

    End Sub
End Class
