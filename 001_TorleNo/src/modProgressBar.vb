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

    ''' <summary>
    ''' Keeps the form whose window handle is hWnd above other windows, or lets it go back.
    ''' </summary>
    Public Sub SetTopMostWindow(ByVal hWnd As Integer, ByVal bTopMost As Boolean)
        Dim oForm As Form = TryCast(Control.FromHandle(New IntPtr(hWnd)), Form)
        If oForm IsNot Nothing Then oForm.TopMost = bTopMost
    End Sub
End Module
