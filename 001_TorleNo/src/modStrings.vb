Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module modStrings
Private Const S_OK As Short = 0

'Windows API would go here
Private Declare Function CoCreateGuid Lib "OLE32.DLL" (ByRef pGuid As GUID) As Integer

''' <summary>
''' Mirrors the native 16-byte GUID layout: one 4-byte field, two 2-byte fields, then 8 bytes kept
''' as an array.
''' </summary>
Private Structure GUID
    Dim Data1 As Integer
    Dim Data2 As Short
    Dim Data3 As Short
    <VBFixedArray(7), MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim Data4() As Byte

    Public Sub Initialize()
        ReDim Data4(7)
    End Sub
End Structure

Public Function GetGUID() As String

Dim GuidValue As GUID
Dim Ret As Integer
Dim strN1 As String
Dim strN2 As String
Dim strN3 As String
Dim strN4 As String
Dim strSingleField As String
Dim strGUID As String
Dim idx As Short
Dim Temp As String
Dim ActualLen As Short
Dim ExpectedLen As Short

    On Error GoTo GUIDError
    ' Data4 must be allocated to its 8 bytes before the call, matching the fixed array size given
    ' for marshalling.
    GuidValue.Initialize()
    Ret = CoCreateGuid(GuidValue)
    If Ret = S_OK Then
        strGUID = ""
        strN1 = Hex(GuidValue.Data1)
        ActualLen = Len(strN1)
        ' Len of a variable gives its size in bytes, and each byte needs two hex digits, so 4
        ' bytes give 8 digits; a Hex result such as "1A2B3" gets "000" in front.
        ExpectedLen = 2 * Len(GuidValue.Data1)
        strN1 = LeadingZeros(ExpectedLen, ActualLen) & strN1

        strN2 = Hex(GuidValue.Data2)
        ActualLen = Len(strN2)
        ExpectedLen = 2 * Len(GuidValue.Data2)
        strN2 = LeadingZeros(ExpectedLen, ActualLen) & Trim$(strN2)

        strN3 = Hex(GuidValue.Data3)
        ActualLen = Len(strN3)
        ExpectedLen = 2 * Len(GuidValue.Data3)
        strN3 = LeadingZeros(ExpectedLen, ActualLen) & Trim$(strN3)
        strSingleField = strN1 & strN2 & strN3

        ' Each byte is padded to two digits, so 0x5 becomes "05"; with the three fields above this
        ' makes 32 hex digits without dashes.
        For idx = 0 To 7
            Temp = Hex(GuidValue.Data4(idx))
            strN4 = strN4 & Right("0" & Temp, 2)
        Next

        strGUID = strSingleField & strN4
    Else
        ' A failed call here, or any error via the handler, gives an 8-character run of zeros
        ' rather than 32 digits.
        strGUID = "00000000"
    End If
    GetGUID = strGUID
    Exit Function
GUIDError:
    GetGUID = "00000000"
End Function

Public Function LeadingZeros(ByRef ExpectedLen As Short, ByRef ActualLen As Short) As String
Dim NumberOfZeros As Short

    ' Pads by the difference, e.g. expected 4 and actual 1 gives "000".
    NumberOfZeros = ExpectedLen - ActualLen
    LeadingZeros = New String("0", NumberOfZeros)
End Function

Public Function SetSubStringValue(ByVal Data As String, ByVal StartTag As String, ByVal EndTag As String, ByVal Value As String) As String
Dim Location As Short
Dim StartLocation As Short
Dim Result As String
Dim ReturnValue As String
Dim OldTagValue As String

    ReturnValue = ""
    'Find the location of the start tag
    Location = InStr(1, Data, StartTag, CompareMethod.Text)
    If Location = 0 Then
        Result = Data
    Else
        'Calculate where the value should begin
        StartLocation = Location + Len(StartTag)
        ' The old value's length decides how much text after the start tag is dropped:
        ' "<a>old</a>" with tags "<a>" and "</a>" and value "new" keeps "<a>", adds "new", then
        ' resumes at position 7 to keep "</a>".
        OldTagValue = GetSubString(Data, StartTag, EndTag)
        ReturnValue = Left(Data, StartLocation - 1)
        ReturnValue = ReturnValue & Value
        ReturnValue = ReturnValue & Mid(Data, StartLocation + Len(OldTagValue))
        Result = ReturnValue
    End If
    SetSubStringValue = Result
End Function


Public Function GetFieldCount(ByRef InString As String, ByRef FieldDelimiter As String) As Integer
Dim idxStart As Integer
Dim Results As Integer

    Results = 0
    idxStart = 0
    Do
        ' Each pass finds the next delimiter case-sensitively and counts one field: "a;b;c" with
        ' ";" finds positions 2 and 4, then none, giving 3. Text without the delimiter counts as
        ' one field, and counting stops at 50.
        idxStart = InStr(idxStart + 1, InString, FieldDelimiter, CompareMethod.Binary)
        Results = Results + 1
    Loop While ((idxStart > 0) And (Results < 50))
    GetFieldCount = Results
End Function

''' <summary>
''' The 1-based item of a delimited string: "a;b;c" with ";" and 2 gives "b". An item past the
''' end gives "".
''' </summary>
Public Function GetListItem(ByVal InString As String, ByVal Delimiter As String, ByVal Index As Integer) As String
Dim Items() As String

    Items = Split(InString, Delimiter)
    ' Index is 1-based, so valid values run from 1 to the number of split items.
    If Index >= 1 And Index <= UBound(Items) + 1 Then
        GetListItem = Items(Index - 1)
    Else
        GetListItem = ""
    End If
End Function

''' <summary>
''' As GetListItem, but runs of delimiters count as one, so "a  b" with " " and 2 gives "b".
''' </summary>
Public Function GetListItemEx(ByVal InString As String, ByVal Delimiter As String, ByVal Index As Integer) As String
Dim Items As New List(Of String)

    For Each Item As String In Split(InString, Delimiter)
        If Len(Item) > 0 Then Items.Add(Item)
    Next
    ' Dropping empty pieces and rejoining them with single delimiters lets GetListItem index the
    ' collapsed list; leading and trailing delimiters are ignored as well.
    GetListItemEx = GetListItem(Join(Items.ToArray(), Delimiter), Delimiter, Index)
End Function

''' <summary>
''' The text between the first StartTag (any case) and the EndTag after it, or to the end when
''' there is no EndTag; "" without a StartTag.
''' </summary>
Public Function GetSubString(ByVal Data As String, ByVal StartTag As String, ByVal EndTag As String) As String
Dim StartLocation As Integer
Dim EndLocation As Integer

    GetSubString = ""
    StartLocation = InStr(1, Data, StartTag, CompareMethod.Text)
    If StartLocation > 0 Then
        StartLocation = StartLocation + Len(StartTag)
        ' The end tag is searched for only after the start tag, and its case is ignored too.
        EndLocation = InStr(StartLocation, Data, EndTag, CompareMethod.Text)
        If EndLocation = 0 Then EndLocation = Len(Data) + 1
        GetSubString = Mid(Data, StartLocation, EndLocation - StartLocation)
    End If
End Function

End Module
