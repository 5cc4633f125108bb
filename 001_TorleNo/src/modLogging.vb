Option Strict Off
Option Explicit On


Module modLogging
    Public LogFileName As String

    Public Sub LogDebugEvent(ByVal Description As String, ByRef lType As Integer)
        ' Any failure while logging is swallowed so a logging error never reaches the caller
        ' or triggers further logging.
        On Error GoTo ErrorHandler
        If gInDebugMode Then
            'Save the information to the Registry
        End If
        My.Application.Log.WriteEntry(Now & "-" & Description, lType)
        Debug.Print(Now & "-" & Description & vbCrLf)

        Exit Sub
ErrorHandler:
        'Do Nothing on error LogEvent ...We dont want too many nested
        'recursive loops
    End Sub
    Public Sub LogW3CEvent()
    End Sub

End Module
