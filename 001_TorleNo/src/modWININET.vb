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
    objReader = New System.IO.StreamReader(sData, System.Text.Encoding.ASCII)
    PostInfo = objReader.ReadToEnd()
End Function

End Module
