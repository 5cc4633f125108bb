' Provides the program's entry point and shared helpers for building mail messages. The helpers
' remove duplicate addresses from a list, build MIME boundary strings from a new GUID, format a
' timestamp with the local UTC offset, and reduce HTML to plain text or to text with <BR> breaks.
' Main chooses the mode: command-line text sends control through ProcessCommands to a batch token
' merge and then ends the process, while an empty command line opens the main form. The Win32
' structures hold fixed-size arrays that must be allocated through Initialize before they are
' passed to the API calls.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Module modMain

    Private Const k_bytEqualSign As Byte = &H3D  '"="
    Private Const k_bytMask1 As Byte = &H3       '00000011
    Private Const k_bytMask2 As Byte = &HF       '00001111
    Private Const k_bytMask3 As Byte = &H3F      '00111111
    Private Const k_bytMask4 As Byte = &HC0      '11000000
    Private Const k_bytMask5 As Byte = &HF0      '11110000
    Private Const k_bytMask6 As Byte = &HFC      '11111100
    ''' <summary>
    ''' Shift amounts are stored as multipliers: 4, 16 and 64 equal shifts of 2, 4 and 6 bits.
    ''' </summary>
    Private Const k_bytShift2 As Byte = 4
    Private Const k_bytShift4 As Byte = 16
    Private Const k_bytShift6 As Byte = 64
    Private Const k_lMaxBytesPerLine As Integer = 152
    Private Const S_OK As Short = 0
    Private m_bytIndex(63) As Byte
    Private m_bytReverseIndex(255) As Byte

    Private Structure tFile
        Dim bytChar As Byte
    End Structure

    ''' <summary>
    ''' Field order and Short widths follow the Win32 SYSTEMTIME layout, because the structure is
    ''' embedded in TIME_ZONE_INFORMATION and marshalled by position.
    ''' </summary>
    Public Structure SYSTEMTIME
        Dim wYear As Short
        Dim wMonth As Short
        Dim wDayOfWeek As Short
        Dim wDay As Short
        Dim wHour As Short
        Dim wMinute As Short
        Dim wSecond As Short
        Dim wMilliseconds As Short
    End Structure
    ''' <summary>
    ''' GetTimeZoneInformation fills this by reference; Bias, StandardBias and DaylightBias are
    ''' minutes, where UTC equals local time plus the bias.
    ''' </summary>
    Public Structure TIME_ZONE_INFORMATION
        Dim Bias As Integer
        <VBFixedArray(31), MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> Dim StandardName() As Short
        Dim StandardDate As SYSTEMTIME
        Dim StandardBias As Integer
        <VBFixedArray(31), MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> Dim DaylightName() As Short
        Dim DaylightDate As SYSTEMTIME
        Dim DaylightBias As Integer

        ''' <summary>
        ''' ReDim 31 creates 32 elements, matching SizeConst, so this must run before the structure
        ''' is passed to the API.
        ''' </summary>
        Public Sub Initialize()
            ReDim StandardName(31)
            ReDim DaylightName(31)
        End Sub
    End Structure
    Private Structure GUID
        Dim Data1 As Integer
        Dim Data2 As Short
        Dim Data3 As Short
        <VBFixedArray(7), MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim Data4() As Byte

        ''' <summary>
        ''' Sizes Data4 to the eight bytes the marshalled layout declares; GetBoundary calls this
        ''' before CoCreateGuid.
        ''' </summary>
        Public Sub Initialize()
            ReDim Data4(7)
        End Sub
    End Structure

    Public Declare Function GetTimeZoneInformation Lib "kernel32" (ByRef lpTimeZoneInformation As TIME_ZONE_INFORMATION) As Integer
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As Integer, ByVal Source As Integer, ByVal Length As Integer)
    Private Declare Function CoCreateGuid Lib "OLE32.DLL" (ByRef pGuid As GUID) As Integer

    ''' <summary>
    ''' Returns the list with repeated addresses dropped, keeping the first occurrence in its
    ''' original order and the list's own delimiter.
    ''' </summary>
    Public Function GetUniqueAddressList(ByRef AddressList As String) As String
        Dim strAddress As String
        Dim strDelimiter As String
        Dim vNumItems As Object
        Dim vIndex As Object
        Dim strOutput As String

        ' AddressList is ByRef, so the caller's string is lowercased too, which makes the
        ' duplicate test effectively case-insensitive.
        AddressList = LCase(AddressList)
        ' A single semicolon anywhere makes the whole list semicolon-separated; otherwise commas
        ' are assumed.
        If InStr(1, AddressList, ";") > 0 Then
            strDelimiter = ";"
        Else
            strDelimiter = ","
        End If

        ' find out how many addresses we have
        vNumItems = GetFieldCount(AddressList, strDelimiter)

        For vIndex = 1 To vNumItems
            strAddress = GetListItem(AddressList, strDelimiter, vIndex)
            ' The output is wrapped in delimiters, so the first and last addresses are matched
            ' whole too.
            If Not InStr(1, strDelimiter & strOutput & strDelimiter, strDelimiter & strAddress & strDelimiter, CompareMethod.Text) >= 1 Then
                ' The first kept address goes in without a leading delimiter, so the result never
                ' starts or ends with one.
                If Len(strOutput) <= 0 Then
                    strOutput = strAddress
                Else
                    strOutput = strOutput & strDelimiter & strAddress
                End If
            End If
        Next vIndex

        GetUniqueAddressList = strOutput
    End Function

    ''' <summary>
    ''' Builds a MIME boundary from a new GUID and falls back to a fixed boundary when GUID creation
    ''' fails or raises an error.
    ''' </summary>
    Public Function GetBoundary() As String
        Dim myGUID As GUID
        Dim lResult As Integer
        Dim strBoundary As String
        Dim strData1 As String
        Dim strData2 As String
        Dim strData3 As String
        Dim intLen As Short
        Dim intExpected As Short
        Dim intSize As Short

        myGUID = New GUID()
        ' The GUID's array must exist before CoCreateGuid fills the structure.
        myGUID.Initialize()

        On Error GoTo getboundary_error

        lResult = CoCreateGuid(myGUID)
        If lResult = S_OK Then
            strData1 = Hex(myGUID.Data1)
            intLen = Len(strData1)
            ' Len gives the byte size, so the width is 8 hex digits for the Integer and 4 for each
            ' Short. For example, Hex of &HA1B is "A1B": length 3, expected 8, so the prefix is
            ' built from 8 and 3.
            intSize = Len(myGUID.Data1)
            intExpected = 2 * intSize
            strData1 = LeadingZeros(intExpected, intLen) & strData1
            strData2 = Hex(myGUID.Data2)
            intLen = Len(strData2)
            intSize = Len(myGUID.Data2)
            intExpected = 2 * intSize
            strData2 = LeadingZeros(intExpected, intLen) & Trim(strData2)
            strData3 = Hex(myGUID.Data3)
            intLen = Len(strData3)
            intSize = Len(myGUID.Data3)
            intExpected = 2 * intSize
            strData3 = LeadingZeros(intExpected, intLen) & Trim(strData3)
            ' Only Data1 to Data3 are used: Data1, a dot, then Data2 and Data3 joined.
            strBoundary = "--=_NextPart_000_000B_" & strData1 & "." & strData2 & strData3
        Else
            ' A non-S_OK result from CoCreateGuid takes the same fixed boundary as the error
            ' handler below.
            strBoundary = "--=_NextPart_000_000B_01C0D501.82E05F40"
        End If

        GetBoundary = strBoundary
        Exit Function

getboundary_error:
        GetBoundary = "--=_NextPart_000_000B_01C0D501.82E05F40"
        Exit Function

    End Function

    Public Function GetWeekDay(ByRef InDate As Date) As String
        ' Weekday with Sunday as the first day returns 1 to 7, so subtracting 1 yields 0 for
        ' Sunday up to 6 for Saturday.
        Select Case Weekday(InDate, FirstDayOfWeek.Sunday) - 1
            Case 0 ' sunday
                GetWeekDay = "Sun"
            Case 1 ' monday
                GetWeekDay = "Mon"
            Case 2 ' tuesday
                GetWeekDay = "Tue"
            Case 3 ' wednesday
                GetWeekDay = "Wed"
            Case 4 ' thursday
                GetWeekDay = "Thu"
            Case 5 ' friday
                GetWeekDay = "Fri"
            Case 6 ' saturday
                GetWeekDay = "Sat"
            Case Else
                GetWeekDay = "Sun"
        End Select
    End Function
    Public Function GetMonth(ByRef InDate As Date) As String
        ' Month returns 1 to 12, shifted here to 0 to 11; any other value maps to "Jan".
        Select Case Month(InDate) - 1
            Case 0 ' january
                GetMonth = "Jan"
            Case 1 ' february
                GetMonth = "Feb"
            Case 2 ' march
                GetMonth = "Mar"
            Case 3 ' april
                GetMonth = "Apr"
            Case 4 ' may
                GetMonth = "May"
            Case 5 ' june
                GetMonth = "Jun"
            Case 6 ' july
                GetMonth = "Jul"
            Case 7 ' august
                GetMonth = "Aug"
            Case 8 ' september
                GetMonth = "Sep"
            Case 9 ' october
                GetMonth = "Oct"
            Case 10 ' november
                GetMonth = "Nov"
            Case 11 ' december
                GetMonth = "Dec"
            Case Else
                GetMonth = "Jan"
        End Select
    End Function

    ''' <summary>
    ''' Builds "Ddd, d Mmm yyyy hh:mm:ss" plus a signed hhmm UTC offset. The day is not zero-padded,
    ''' but the time fields are.
    ''' </summary>
    Public Function FormatMailTime(ByRef CurrentDateTime As Object) As Object
        Dim nBias As Integer
        Dim lRetVal As Integer
        Dim mytimezone As TIME_ZONE_INFORMATION

        mytimezone = New TIME_ZONE_INFORMATION()
        mytimezone.Initialize()

        ' Return value 0 means no daylight information, 1 standard time and 2 daylight time, and
        ' it selects which extra bias is added.
        lRetVal = GetTimeZoneInformation(mytimezone)
        nBias = mytimezone.Bias
        Select Case lRetVal
            Case 0
                ' system unable to find any daylight savings information
                nBias = nBias
            Case 1
                ' standard time
                nBias = nBias + mytimezone.StandardBias
            Case 2
                ' daylight savings time
                nBias = nBias + mytimezone.DaylightBias
        End Select
        ' Negating turns minutes to add to local time into the offset from UTC, e.g. Bias -60 with
        ' StandardBias 0 gives +60.
        nBias = -1 * nBias
        ' Example: an offset of 60 formats as " +" & "01" & "00", giving "+0100".
        If nBias >= 0 Then
            FormatMailTime = GetWeekDay(CurrentDateTime) & ", " & _
                    CStr(DateAndTime.Day(CurrentDateTime)) & " " & _
                    GetMonth(CurrentDateTime) & " " & _
                    CStr(Year(CurrentDateTime)) & " " & _
                    VB6.Format(Hour(CurrentDateTime), "00") & _
                    ":" & VB6.Format(Minute(CurrentDateTime), "00") & _
                    ":" & VB6.Format(Second(CurrentDateTime), "00") & _
                    " +" & VB6.Format(nBias \ 60, "00") & VB6.Format(nBias Mod 60, "00")
        Else
            ' Format of a negative quotient already carries the minus sign. For example, -330
            ' gives -330 \ 60 = -5 as "-05" and Abs(-330 Mod 60) = 30, producing "-0530".
            FormatMailTime = GetWeekDay(CurrentDateTime) & ", " & _
                    CStr(DateAndTime.Day(CurrentDateTime)) & " " & _
                    GetMonth(CurrentDateTime) & " " & _
                    CStr(Year(CurrentDateTime)) & " " & _
                    VB6.Format(Hour(CurrentDateTime), "00") & _
                    ":" & VB6.Format(Minute(CurrentDateTime), "00") & _
                    ":" & VB6.Format(Second(CurrentDateTime), "00") & _
                    " " & VB6.Format(nBias \ 60, "00") & VB6.Format(Math.Abs(nBias Mod 60), "00")
        End If
    End Function

    Public Function GetUniqueMessageID() As String
        ' The identifier is whatever GetGUID returns with ".MAI" appended.
        GetUniqueMessageID = GetGUID() & ".MAI"
    End Function

    ''' <summary>
    ''' Flattens HTML to text. Removed CR+LF pairs are replaced by breaks from &lt;BR&gt;, &lt;TD,
    ''' &lt;DIV and &lt;LI tags, and other tags are deleted; bNoHTML chooses plain line breaks or
    ''' &lt;BR&gt; in the result.
    ''' </summary>
    Public Function StripTags(ByRef InBuffer As String, ByRef bNoHTML As Boolean) As String
        Dim intPosition As Integer
        Dim intTagEnd As Integer
        Dim blnEndOfTags As Boolean
        Dim strOutBuffer As String

        ' first, remove carriage returns and linefeeds
        strOutBuffer = Replace(InBuffer, vbCr & vbLf, "", , , CompareMethod.Text)

        ' next remove anything contained in <title></title>
        intPosition = 1
        ' Only the first "<title>" is located, matched case-insensitively.
        intPosition = InStr(intPosition, strOutBuffer, "<title>", CompareMethod.Text)
        If intPosition > 0 Then
            ' Searching for ">" from just past "<title>" finds the end of the closing tag. For
            ' example, "<title>Hi</title>" at position 1 finds ">" at 17, so 17 characters are
            ' removed.
            intTagEnd = InStr((intPosition + 7), strOutBuffer, ">", CompareMethod.Binary)
            If intTagEnd > intPosition Then
                ' Replace deletes every identical copy of that text, not only the one at
                ' intPosition.
                strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 1), "", , , CompareMethod.Text)
            End If
        End If
        intPosition = 1

        ' next remove anything contained in style tags
        intPosition = InStr(intPosition, strOutBuffer, "<style", CompareMethod.Text)
        If intPosition > 0 Then
            ' The opening tag matches in any case, but "</style>" matches only as lowercase; the
            ' +8 length includes the whole closing tag.
            intTagEnd = InStr((intPosition + 7), strOutBuffer, "</style>", CompareMethod.Binary)
            If intTagEnd > intPosition Then
                strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 8), "", , , CompareMethod.Text)
            End If
        End If
        intPosition = 1

        ' next remove anything contained in script tags
        intPosition = InStr(intPosition, strOutBuffer, "<script", CompareMethod.Text)
        If intPosition > 0 Then
            intTagEnd = InStr((intPosition + 7), strOutBuffer, "</script>", CompareMethod.Binary)
            If intTagEnd > intPosition Then
                ' The +9 length covers the nine characters of "</script>".
                strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 9), "", , , CompareMethod.Text)
            End If
        End If

        ' replace <BR> with carriage returns and linefeeds
        strOutBuffer = Replace(strOutBuffer, "<BR>", vbCr & vbLf, , , CompareMethod.Text)

        ' replace &nbsp; with space
        strOutBuffer = Replace(strOutBuffer, "&nbsp;", " ", , , CompareMethod.Text)

        ' parse thru strOutBuffer and remove any <tags> </tags>
        intPosition = 1
        ' intPosition never advances. Each pass removes the tag at that position, so the next
        ' search resumes at the text that followed it. The loop ends because every pass deletes at
        ' least that "<".
        blnEndOfTags = False
        While Not blnEndOfTags
            intPosition = InStr(intPosition, strOutBuffer, "<", CompareMethod.Binary)
            If intPosition > 0 Then
                intTagEnd = InStr(intPosition, strOutBuffer, ">", CompareMethod.Binary)
                If intTagEnd > intPosition Then
                    ' sometimes we have sequential <TD> tags which fouls up things a bit
                    If UCase(Mid(strOutBuffer, intPosition, 3)) = "<TD" Then
                        ' These prefix tests ignore case, so "<td>", "<TD>" and any tag starting
                        ' with "<LI" or "<DIV" become a CR+LF, while closing tags such as "</td>"
                        ' begin with "</" and are deleted.
                        strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 1), vbCr & vbLf, , , CompareMethod.Text)
                    ElseIf UCase(Mid(strOutBuffer, intPosition, 4)) = "<DIV" Then
                        strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 1), vbCr & vbLf, , , CompareMethod.Text)
                    ElseIf UCase(Mid(strOutBuffer, intPosition, 3)) = "<LI" Then
                        ' this is more like an carriage return/linefeed
                        strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 1), vbCr & vbLf, , , CompareMethod.Text)
                    Else
                        strOutBuffer = Replace(strOutBuffer, Mid(strOutBuffer, intPosition, intTagEnd - intPosition + 1), "", , , CompareMethod.Text)
                    End If

                Else
                    ' A "<" with no ">" after it ends the scan and is left in the text.
                    blnEndOfTags = True
                End If
            Else
                blnEndOfTags = True
            End If
        End While

        ' return a completely HTML-free string
        If bNoHTML Then
            ' When bNoHTML is False, every CR+LF produced above is turned back into <BR>.
            StripTags = strOutBuffer
        Else
            ' replace CR+LF with <BR> tags
            StripTags = Replace(strOutBuffer, vbCr & vbLf, "<BR>", , , CompareMethod.Binary)
        End If
    End Function

    Public Sub ProcessCommands()
        ' now act on the commands supplied
        Dim strLang1 As String

        Dim strLang2 As String
        Dim strStringsOnly As String
        ' The command line is split on spaces: two language arguments are required, and a third
        ' argument is passed through even when empty.
        strLang1 = GetListItemEx(VB.Interaction.Command, " ", 1)
        strLang2 = GetListItemEx(VB.Interaction.Command, " ", 2)
        strStringsOnly = GetListItemEx(VB.Interaction.Command, " ", 3)
        If (Len(strLang1) > 0 And Len(strLang2) > 0) Then
            ' start the batchmergetoken operation
            BatchMergeLanguageTokens(strLang1, strLang2, strStringsOnly)
        Else
            MsgBox("Invalid arguments")
        End If
    End Sub
    <STAThread()> Public Sub Main()
        ' Any command-line text runs the batch merge and then ends the process without showing a
        ' form; an empty command line opens frmMain modally.
        If Len(VB.Interaction.Command) > 0 Then
            ProcessCommands()
            End
        Else
            frmMain.ShowDialog()
        End If

    End Sub


End Module
