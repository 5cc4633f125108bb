Module modProgressBar
    ''' <summary>
    ''' Nonzero enables the wait form; while it is zero, BeginActivity, ShowActivity and EndActivity
    ''' do nothing.
    ''' </summary>
    Public gShowProgress As Integer
    Public Sub BeginActivity(ByRef Title As String)
        If gShowProgress <> 0 Then
            ' do progress bar stuff
            frmWait.Show()
        End If
    End Sub
    Public Sub ShowActivity(ByRef Message As String)
        If gShowProgress <> 0 Then
            frmWait.lblStatusMessage.Text = Message
            frmWait.Refresh()
        End If
    End Sub
    Public Sub EndActivity()
        If gShowProgress <> 0 Then
            frmWait.Hide()
            frmWait.Close()
        End If
    End Sub
End Module
