Option Strict Off
Option Explicit On
Module modWININET
Public Function PostInfo(ByVal DocumentPath As String) As String
Dim request As System.Net.WebRequest
Dim MyData As System.Net.WebResponse
Dim sData As System.IO.Stream
Dim objReader As System.IO.StreamReader

    request = System.Net.WebRequest.Create(DocumentPath)
    MyData = request.GetResponse()
    sData = MyData.GetResponseStream()
    ' Token maps are UTF-8, as they are written.
    objReader = New System.IO.StreamReader(sData, System.Text.Encoding.UTF8)
    PostInfo = objReader.ReadToEnd()
    objReader.Close()
    MyData.Close()
End Function

End Module
