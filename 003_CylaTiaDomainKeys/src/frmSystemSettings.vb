''' <summary>
''' Dialog whose OK and Cancel buttons both just close it. Its Load handler is empty, so no settings
''' are read or saved here.
''' </summary>
Public Class frmSystemSettings

    Private Sub frmSystemSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()
    End Sub

End Class
