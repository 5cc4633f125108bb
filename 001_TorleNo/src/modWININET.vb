Option Strict Off
Option Explicit On
Module modWININET
Public Function GetDocument(ByVal DocumentPath As String) As String
Dim request As System.Net.WebRequest
Dim response As System.Net.WebResponse
Dim sData As System.IO.Stream
Dim objReader As System.IO.StreamReader

    ' Failures from creating or sending the request are not caught here and reach the caller.
    request = System.Net.WebRequest.Create(DocumentPath)
    response = request.GetResponse()
    sData = response.GetResponseStream()
    ' Token maps are UTF-8, as they are written.
    objReader = New System.IO.StreamReader(sData, System.Text.Encoding.UTF8)
    GetDocument = objReader.ReadToEnd()
    ' Closing the reader closes the response stream as well; closing the response then releases
    ' it.
    objReader.Close()
    response.Close()
End Function

End Module
