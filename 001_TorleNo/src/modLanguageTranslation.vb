Option Strict Off
Option Explicit On

Imports Scripting

Partial Module modLanguageTranslation
    ''' <summary>
    ''' These match the FileSystemObject open-mode and Tristate format values.
    ''' </summary>
    Public Const ForReading As Short = 1
    Public Const TristateTrue As Short = -1
    Public Const ForWriting As Short = 2
    Public Const ForAppending As Short = 8
    Public Const TristateUseDefault As Short = -2
    Public Const idx_PageName As Short = 1
    Public Const idx_StartDelimiter As Short = 2
    Public Const idx_EndDelimiter As Short = 3
    Public Const idx_ItemValue As Short = 4
    Public Const idx_ItemStatus As Short = 5

    Public AppInitializing As Boolean
    Public DocLoaded As Boolean
    Public MEStatsIsLicensed As Integer
    ' Global var used for keeping track of objects that have already been processed
    ' in the collection iteration .. thus solving the iterator bug in VB ..
    '
    Public ReplacementStats
    '
    '  Need to use API Sleep call in form, since VB Sleep relies on VB events suspended at the time of update
    '
    Public Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Matching ignores case. When nothing matches, 0 is returned, the same value as a match on
    ''' the first entry.
    ''' </summary>
    Public Function GetListIndex(ByRef oList As Object, ByVal ItemPattern As String) As Integer
        Dim Idx As Integer
        Dim I As Integer
        With oList
            For Idx = 0 To .ListCount - 1
                If UCase(oList.List(Idx)) = UCase(ItemPattern) Then
                    I = Idx
                    Exit For
                End If
            Next
        End With
        GetListIndex = I
    End Function

    Public Function ListLanguages(ByRef lstLanguages As Object) As Integer
        With lstLanguages
            .Clear()
            .AddItem("English")
            .ListIndex = 0
        End With

    End Function
    Public Function LoadConfiguration() As Integer

    End Function


    Public Function GetLanguageRootPath(ByVal ApplicationName As String, ByVal BaseName As String) As String

        Dim Lang_Root As String
        Dim Source_Root As String

        ' A set Source Root takes precedence; BaseName is then placed in the path as given,
        ' without checking it.
        Source_Root = GetRegistryString("SOFTWARE\CylaTia\CylaTia", "Source Root", "")
        If Source_Root = "" Then
            ' Here, we default back on using the application directory
            Source_Root = GetRegistryString("SOFTWARE\CylaTia\CylaTia", "Application Directory", "")
            ' Names are compared case-insensitively, and any application other than WEBMAIL
            ' takes the WebAdmin folders.
            If UCase(ApplicationName) = "WEBMAIL" Then
                ' Only these four skin names map to a folder here; for any other name no path
                ' is assigned.
                If UCase(BaseName) = "DEFAULT.NET" Then
                    Lang_Root = Source_Root & "\NETWebMail\default\lang"
                End If
                If UCase(BaseName) = "ENTERPRISE.NET" Then
                    Lang_Root = Source_Root & "\NETWebMail\Enterprise\lang"
                End If
                If UCase(BaseName) = "HOODOO.NET" Then
                    Lang_Root = Source_Root & "\NETWebMail\HooDoo\lang"
                End If
                If UCase(BaseName) = "MONDO.NET" Then
                    Lang_Root = Source_Root & "\NETWebMail\Mondo\lang"
                End If
            Else
                If UCase(BaseName) = "DEFAULT.NET" Then
                    Lang_Root = Source_Root & "\NETWebAdmin\default\lang"
                End If
                If UCase(BaseName) = "ENTERPRISE.NET" Then
                    Lang_Root = Source_Root & "\NETWebAdmin\enterprise\lang"
                End If
                If UCase(BaseName) = "HOODOO.NET" Then
                    Lang_Root = Source_Root & "\NETWebAdmin\HooDoo\lang"
                End If
                If UCase(BaseName) = "MONDO.NET" Then
                    Lang_Root = Source_Root & "\NETWebAdmin\Mondo\lang"
                End If
            End If

        Else
            If UCase(ApplicationName) = "WEBMAIL" Then

                Lang_Root = Source_Root & "\WebMail\base\" & BaseName & "\lang"
            Else
                Lang_Root = Source_Root & "\WebAdmin\base\" & BaseName & "\lang"
            End If

        End If
        GetLanguageRootPath = Lang_Root
    End Function

    Public Function LogToFile(ByRef Message As String)

        Dim objFSO As New FileSystemObject
        Dim objTextStream As TextStream

        ' Create a release file
        '
        'DEBUG OUTPUT
        Debug.Print(Message)
        ' The relative name resolves against the current working directory; the file is
        ' created if absent and written as ASCII.
        objTextStream = objFSO.OpenTextFile("LangPort.log", ForAppending, True, Tristate.TristateFalse)
        objTextStream.WriteLine(Now & vbTab & Message)
        ' Each message opens and closes the file, so every entry is on disk once the call
        ' returns.
        objTextStream.Close()
        objTextStream = Nothing

    End Function

    Public Function SystemLanguageRoot() As String

        ' Authoring versions above 1 use the SYS root; version 1 and below use EN.
        If GetAuthoringVersion() > 1 Then
            SystemLanguageRoot = "SYS"
        Else
            SystemLanguageRoot = "EN"
        End If

    End Function

    Public Function GetMapFileDirectory() As String
        Dim sDir As String
        sDir = GetRegistryString("SOFTWARE\CylaTia\CylaTia", "Application Directory", "")
        If Len(sDir) > 0 Then
            GetMapFileDirectory = sDir
        Else
            ' Used when the Application Directory registry value is missing or empty.
            GetMapFileDirectory = "C:\Program Files\CylaTia\BIN"
        End If
    End Function

    Public Function EscapeTokenToJS(ByVal sTokenVal As String) As String
        Dim tmp As String
        ' Backslashes are escaped first, then quotes, so the value can sit inside either a single-
        ' or double-quoted JavaScript literal: It's becomes It\'s.
        tmp = Replace(sTokenVal, "\", "\\")
        tmp = Replace(tmp, "'", "\'")
        tmp = Replace(tmp, """", "\""")
        EscapeTokenToJS = tmp
    End Function

    ''' <summary>
    ''' Returns the number of bytes written to bytUtf8, and 0 for an empty string, in which case
    ''' bytUtf8 is left as passed in.
    ''' </summary>
    Public Function Utf8Encode(ByRef strUnicode As String, ByRef bytUtf8() As Byte) As Integer
        Dim iLoop As Integer
        Dim iPosition As Integer
        Dim iCode As Integer
        Dim iLen As Integer

        ' ----------------------------------------------------------------
        ' Purpose : Converts all characters in the string from Unicode to
        '           UCS Transformation Format 8 (UTF-8).
        '           The UTF-8 output is boingy-boing, in that it varies
        '           in character width from 1 to 3 bytes
        ' ----------------------------------------------------------------

        ' Returns number of bytes in UTF-8 string

        ' Get the length of the Unicode string
        ' ------------------------------------
        iLen = Len(strUnicode)

        ' Exit if zero-length string
        ' --------------------------
        If iLen = 0 Then
            Exit Function
        End If

        ' Allocate enough space in the byte array for the
        ' maximum of 3 bytes per character conversion
        ' --------------------------------------------
        ReDim bytUtf8(0 To iLen * 3 - 1)

        ' Loop through each character in the Unicode string
        ' -------------------------------------------------
        iPosition = 0
        For iLoop = 1 To iLen

            ' Get the decimal value of the character
            ' --------------------------------------
            iCode = AscW(Mid$(strUnicode, iLoop, 1)) And &HFFFF

            ' Single byte
            ' Values 0x00000000 to 0x0000007F (0-127)
            '0xxxxxxx
            If iCode <= &H7F Then
                bytUtf8(iPosition) = CByte(iCode)
                iPosition = iPosition + 1

                ' Two bytes
                ' Values 0x00000080 to 0x000007FF (128-2047)
                '110xxxxx 10xxxxxx
            ElseIf iCode >= &H80 And iCode <= &H7FF Then
                ' Worked example: é is 233; 233 \ 64 = 3, Or &HC0 gives &HC3, and 233 And &H3F
                ' = 41, Or &H80 gives &HA9.
                bytUtf8(iPosition) = CByte((iCode \ 64) Or &HC0)
                bytUtf8(iPosition + 1) = CByte((iCode And &H3F) Or &H80)
                iPosition = iPosition + 2

                ' Three bytes
                ' Values 0x00000800 to 0x0000FFFF (2048-65535)
                ' 1110xxxx 10xxxxxx 10xxxxxx
            ElseIf iCode >= &H800 And iCode <= &HFFFF Then
                ' Worked example: € is &H20AC; this gives &HE2, then (&H20AC And 4032) \ 64 =
                ' 2, Or &H80 gives &H82, then &H2C Or &H80 gives &HAC.
                bytUtf8(iPosition) = CByte((iCode \ 4096) Or &HE0)
                bytUtf8(iPosition + 1) = CByte(((iCode And 4032) \ 64) Or &H80)
                bytUtf8(iPosition + 2) = CByte((iCode And &H3F) Or &H80)
                iPosition = iPosition + 3
            End If

        Next iLoop

        'Retain only the bytes with data in them
        ' ---------------------------------------
        If iPosition Then
            ' Trims the worst-case buffer down to the bytes actually written, so callers can
            ' use UBound + 1 as the length.
            ReDim Preserve bytUtf8(0 To iPosition - 1)
            Utf8Encode = iPosition
        End If

    End Function
    Public Function BatchMergeLanguageTokens(ByVal ApplicationName As String, ByVal BaseName As String, ByVal LangName As String) As Integer

        Dim ArrNames() As String
        Dim arrValues() As String
        Dim RtnVal As Boolean
        Dim Idx As Integer

        RtnVal = CreateLanguageRoot(ApplicationName, BaseName, LangName, 1)
        If RtnVal Then
            LoadLanguageTokensIntoArrays(ApplicationName, BaseName, LangName, ArrNames, arrValues)
            ' CHANGE TO LANGUAGE DIRECTORY BEFORE MERGING LANGUAGE ...
            Dim dirLang As Object
            ' The language folder is the skin's lang root plus the language ID, as in root\ID.
            dirLang = GetLanguageRootPath(ApplicationName, BaseName) & "\" & EnumerateLanguageID(ApplicationName, LangName, BaseName)
            ReplaceTokenArrayInChildren(ApplicationName, BaseName, LangName, dirLang, ArrNames, arrValues, True)
            If GetDebugMode() Then
                ' ReplacementStats is read with the same index as ArrNames, starting at 1, so
                ' the two must stay in step.
                For Idx = 1 To UBound(ArrNames)
                    LogActivity(0, ArrNames(Idx) & vbTab & ReplacementStats(Idx))
                Next Idx
            End If
        End If
    End Function

    Public Function GetLanguageFilePath(ByRef sBase As String) As String
        GetLanguageFilePath = GetApplicationDirectory() & "\" & gApplication & "-" & sBase & "-lang.txt"

    End Function

    ' Token maps hold one token a line, as frmAddToken writes it: three tabs, "[ME_TXT-<name>]", a
    ' tab and the value. The base's map is <application directory>\<application>-<base>-tokens.map,
    ' a language's map the same with "-<language ID>" before ".map".

    ''' <summary>
    ''' The lines of a map file; none when it is missing.
    ''' </summary>
    Private Function ReadMapLines(ByVal sMapFile As String) As List(Of String)
        ReadMapLines = New List(Of String)
        If System.IO.File.Exists(sMapFile) Then ReadMapLines.AddRange(System.IO.File.ReadAllLines(sMapFile))
    End Function

    Private Sub WriteMapLines(ByVal sMapFile As String, ByVal Lines As List(Of String))
        System.IO.File.WriteAllText(sMapFile, String.Join("", Lines.Select(Function(sLine) sLine & vbCrLf)))
    End Sub

    Private Function TokenLine(ByVal sName As String, ByVal sValue As String) As String
        TokenLine = vbTab & vbTab & vbTab & "[ME_TXT-" & sName & "]" & vbTab & sValue
    End Function

    Private Function IsTokenLine(ByVal sLine As String, ByVal sName As String) As Boolean
        IsTokenLine = InStr(1, sLine, "[ME_TXT-" & sName & "]", CompareMethod.Text) > 0
    End Function

    ''' <summary>
    ''' The tokens of a map file in file order: name and value.
    ''' </summary>
    Public Function ReadTokenMap(ByVal sMapFile As String) As List(Of KeyValuePair(Of String, String))
        ReadTokenMap = New List(Of KeyValuePair(Of String, String))
        For Each sLine As String In ReadMapLines(sMapFile)
            If InStr(sLine, "[ME_TXT-") > 0 Then
                ReadTokenMap.Add(New KeyValuePair(Of String, String)(GetSubString(sLine, "[ME_TXT-", "]"), Mid(sLine, InStr(InStr(sLine, "[ME_TXT-"), sLine, "]") + 2)))
            End If
        Next
    End Function

    ''' <summary>
    ''' Sets a token's translation in the language's map of the main window's application and
    ''' base. sTokenItem is an item of the token list, "name : value".
    ''' </summary>
    Public Sub UpdateLanguageToken(ByVal sLanguage As String, ByVal sTokenItem As String, ByVal sValue As String)
        Dim sName As String = Trim(Split(sTokenItem, ":")(0))
        Dim sBase As String = frmMain.lstBases.Text
        Dim sMapFile As String = GetApplicationDirectory() & "\" & gApplication & "-" & sBase & "-tokens-" & EnumerateLanguageID(gApplication, sLanguage, sBase) & ".map"
        Dim Lines As List(Of String) = ReadMapLines(sMapFile)
        Dim Idx As Integer = Lines.FindIndex(Function(sLine) IsTokenLine(sLine, sName))

        If Idx >= 0 Then
            Lines(Idx) = TokenLine(sName, sValue)
        Else
            Lines.Add(TokenLine(sName, sValue))
        End If
        WriteMapLines(sMapFile, Lines)
    End Sub

    Public Sub RemoveTokenFromMapFile(ByVal sMapFile As String, ByVal sName As String)
        Dim Lines As List(Of String) = ReadMapLines(sMapFile)
        Lines.RemoveAll(Function(sLine) IsTokenLine(sLine, sName))
        WriteMapLines(sMapFile, Lines)
    End Sub

    Public Sub RemoveTokenFromTranslatedFile(ByVal sMapFile As String, ByVal sName As String)
        RemoveTokenFromMapFile(sMapFile, sName)
    End Sub

    ''' <summary>
    ''' The languages of a base, name and ID, from its language file (GetLanguageFilePath): a
    ''' language a line, its name, a tab and its ID. gApplication, which that path is read from,
    ''' becomes sApplication.
    ''' </summary>
    Public Function ReadLanguages(ByVal sApplication As String, ByVal sBase As String) As List(Of KeyValuePair(Of String, String))
        ReadLanguages = New List(Of KeyValuePair(Of String, String))
        gApplication = sApplication
        For Each sLine As String In ReadMapLines(GetLanguageFilePath(sBase))
            If InStr(sLine, vbTab) > 0 Then
                ReadLanguages.Add(New KeyValuePair(Of String, String)(GetListItem(sLine, vbTab, 1), GetListItem(sLine, vbTab, 2)))
            End If
        Next
    End Function

    ''' <summary>
    ''' The ID of a base's language, found by its name in any case; "" when it has none.
    ''' </summary>
    Public Function EnumerateLanguageID(ByVal sApplication As String, ByVal sLangName As String, ByVal sBase As String) As String
        EnumerateLanguageID = ""
        For Each Language As KeyValuePair(Of String, String) In ReadLanguages(sApplication, sBase)
            If UCase(Language.Key) = UCase(sLangName) Then Return Language.Value
        Next
    End Function

    ''' <summary>
    ''' Adds a language, its name and ID, to a base's language file; "" is the base chosen in the
    ''' main window. With bRefresh the main window lists the languages again and chooses this one.
    ''' </summary>
    Public Sub AddLanguage(ByVal sBase As String, ByVal sLangName As String, ByVal sLangCode As String, ByVal bRefresh As Boolean)
        If sBase = "" Then sBase = frmMain.lstBases.Text
        System.IO.File.AppendAllText(GetLanguageFilePath(sBase), sLangName & vbTab & sLangCode & vbCrLf)
        If bRefresh Then
            frmMain.ListLanguages(gApplication)
            frmMain.lstLanguages.SelectedItem = sLangName
        End If
    End Sub

    ''' <summary>
    ''' Makes the language's pages folder, GetLanguageRootPath\<language ID>, from the source pages
    ''' beside it (SystemLanguageRoot), copied over the pages there when iOverwrite is 1. False
    ''' when the language has no ID or there are no source pages.
    ''' </summary>
    Public Function CreateLanguageRoot(ByVal ApplicationName As String, ByVal BaseName As String, ByVal LangName As String, ByVal iOverwrite As Integer) As Boolean
        Dim sLangID As String = EnumerateLanguageID(ApplicationName, LangName, BaseName)
        Dim sRoot As String = GetLanguageRootPath(ApplicationName, BaseName)
        Dim sSource As String = sRoot & "\" & SystemLanguageRoot()

        If sLangID = "" Or Not System.IO.Directory.Exists(sSource) Then Return False
        My.Computer.FileSystem.CopyDirectory(sSource, sRoot & "\" & sLangID, iOverwrite = 1)
        CreateLanguageRoot = True
    End Function

    ''' <summary>
    ''' Loads the tokens as pages carry them, "[ME_TXT-name]", into 1-based arrays (index 0 is
    ''' unused) with their values: the language's translation, else the base's English value.
    ''' </summary>
    Public Sub LoadLanguageTokensIntoArrays(ByVal ApplicationName As String, ByVal BaseName As String, ByVal LangName As String, ByRef ArrNames() As String, ByRef arrValues() As String)
        Dim Values As New Dictionary(Of String, String)
        Dim sMapFile As String = GetApplicationDirectory() & "\" & ApplicationName & "-" & BaseName & "-tokens"
        Dim Idx As Integer

        For Each Token As KeyValuePair(Of String, String) In ReadTokenMap(sMapFile & ".map").Concat(ReadTokenMap(sMapFile & "-" & EnumerateLanguageID(ApplicationName, LangName, BaseName) & ".map"))
            Values("[ME_TXT-" & Token.Key & "]") = Token.Value
        Next

        ReDim ArrNames(Values.Count)
        ReDim arrValues(Values.Count)
        For Each Token As KeyValuePair(Of String, String) In Values
            Idx = Idx + 1
            ArrNames(Idx) = Token.Key
            arrValues(Idx) = Token.Value
        Next
    End Sub

    ''' <summary>
    ''' Replaces each token of ArrNames by its value in the pages of dirLang and, with bChildren,
    ''' of its subfolders. ReplacementStats(i) counts the replacements of ArrNames(i).
    ''' </summary>
    Public Sub ReplaceTokenArrayInChildren(ByVal ApplicationName As String, ByVal BaseName As String, ByVal LangName As String, ByVal dirLang As String, ByVal ArrNames() As String, ByVal arrValues() As String, ByVal bChildren As Boolean)
        ReplacementStats = New Integer(UBound(ArrNames)) {}
        ReplaceTokensInFolder(dirLang, ArrNames, arrValues, bChildren)
    End Sub

    Private Sub ReplaceTokensInFolder(ByVal sFolder As String, ByVal ArrNames() As String, ByVal arrValues() As String, ByVal bChildren As Boolean)
        Dim sContent As String
        Dim Idx As Integer

        For Each sPage As String In System.IO.Directory.GetFiles(sFolder)
            sContent = System.IO.File.ReadAllText(sPage)
            For Idx = 1 To UBound(ArrNames)
                ReplacementStats(Idx) = ReplacementStats(Idx) + UBound(Split(sContent, ArrNames(Idx)))
                sContent = sContent.Replace(ArrNames(Idx), arrValues(Idx))
            Next
            System.IO.File.WriteAllText(sPage, sContent)
        Next
        If bChildren Then
            For Each sChild As String In System.IO.Directory.GetDirectories(sFolder)
                ReplaceTokensInFolder(sChild, ArrNames, arrValues, bChildren)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Records a language in the web application's language list, <application
    ''' directory>\<application>-languages.txt: a language a line, its name, a tab and its ID, once.
    ''' </summary>
    Public Sub AddToWebAppLanguageList(ByVal ApplicationName As String, ByVal LangName As String, ByVal LangID As String)
        Dim sListFile As String = GetApplicationDirectory() & "\" & ApplicationName & "-languages.txt"
        Dim Lines As List(Of String) = ReadMapLines(sListFile)

        If Not Lines.Contains(LangName & vbTab & LangID) Then
            Lines.Add(LangName & vbTab & LangID)
            WriteMapLines(sListFile, Lines)
        End If
    End Sub

    Public Function GetDebugMode() As Boolean
        GetDebugMode = GetRegistryLong("SOFTWARE\CylaTia\CylaTia", "Debug Mode") <> 0
    End Function

    Public Sub LogActivity(ByVal iLevel As Integer, ByVal sMessage As String)
        LogToFile(sMessage)
    End Sub

    ''' <summary>
    ''' The version of the pages' authoring, which picks their source folder (SystemLanguageRoot).
    ''' </summary>
    Public Function GetAuthoringVersion() As Integer
        GetAuthoringVersion = GetRegistryLong("SOFTWARE\CylaTia\CylaTia", "Authoring Version")
    End Function

End Module
