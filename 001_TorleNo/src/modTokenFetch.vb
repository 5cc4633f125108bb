Option Strict Off
Option Explicit On
Partial Module modTokenFetch

Public Function GetNewLanguageFile(ByRef RemoteLibaryURL As String) As String
    GetNewLanguageFile = PostInfo(RemoteLibaryURL)
End Function

Public Sub FetchTokenUpdate(ByVal sApplication As String, ByVal sBase As String, ByVal sFile As String)
Dim sRemoteURL As String
Dim Res As Boolean

    sRemoteURL = "http://www.vendorsite.example/Tools/" & sApplication & "/bases/" & sBase & "/Languages/" & Replace(sFile, ".map", ".map")
    Res = GetTokenFiles(sFile, sRemoteURL, False)
    If Not Res Then
        MsgBox("Unable to fetch language token")
    End If
End Sub
End Module
