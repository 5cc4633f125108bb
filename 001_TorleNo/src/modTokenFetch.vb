Option Strict Off
Option Explicit On
Partial Module modTokenFetch

Public Function GetNewLanguageFile(ByRef RemoteLibraryURL As String) As String
    GetNewLanguageFile = GetDocument(RemoteLibraryURL)
End Function

Public Sub FetchTokenUpdate(ByVal sApplication As String, ByVal sBase As String, ByVal sFile As String)
Dim sRemoteURL As String
Dim Res As Boolean

    sRemoteURL = GetRegistryString("SOFTWARE\CylaTia\CylaTia", "Token Update URL", "http://www.vendorsite.example/Tools/") & sApplication & "/bases/" & sBase & "/Languages/" & sFile
    Res = GetTokenFiles(sFile, sRemoteURL, False)
    If Not Res Then
        MsgBox("Unable to fetch language token")
    End If
End Sub

''' <summary>
''' Downloads a token map and writes it as sFile into the application directory, replacing the
''' local one. False when the download or the write fails. Its callers pass False for the last
''' argument, which is not used.
''' </summary>
Public Function GetTokenFiles(ByVal sFile As String, ByVal sURL As String, ByVal bFlag As Boolean) As Boolean
Dim sContent As String

    Try
        sContent = GetNewLanguageFile(sURL)
        System.IO.File.WriteAllText(GetApplicationDirectory() & "\" & sFile, sContent)
        GetTokenFiles = True
    Catch ex As Exception
        GetTokenFiles = False
    End Try
End Function
End Module
