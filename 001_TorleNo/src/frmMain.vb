' Lets the user pick an application, a base and a language, browse the tokens in the matching
' token map file, and edit their translations. Applications are two fixed entries. Bases are the
' base folders found under the application directory, and languages come from ReadLanguages for
' the chosen base. Each list's selection change refills the lists below it, so a language
' selection ends in ListTokens. The token file path is built from the current application and base
' selections, and gApplication is kept in step with the application list for the apply and
' translated-file paths. Menu items fetch a default translation table, add a language and submit
' map files.
Option Strict Off
Option Explicit On
Imports Scripting
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created late-bound from the Scripting COM class in frmMain_Load.
    ''' </summary>
    Dim oFSO As FileSystemObject

    Private Sub cmdAddToken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddToken.Click
        ' The list is rebuilt after the dialog so an added token shows at once.
        frmAddToken.AddToken(GetTokenFilePath)
        ListTokens()
    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        Dim sValue As String

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Tokens are merged into the pages first; the language is then registered in the web app's
        ' list only when a language ID is found for it.
        BatchMergeLanguageTokens(gApplication, lstBases.Text, lstLanguages.Text)
        sValue = EnumerateLanguageID(gApplication, lstLanguages.Text, lstBases.Text)

        If Not (sValue = "") Then
            Call AddToWebAppLanguageList(gApplication, lstLanguages.Text, sValue)
        End If

        ' The cursor is reset before the modal message box so the box is not shown with the wait
        ' cursor.
        Windows.Forms.Cursor.Current = Cursors.Arrow
        MsgBox("Translated web pages were generated sucessfully for " & lstLanguages.Text & " language.", MsgBoxStyle.Information, "Language Generation")
        Windows.Forms.Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub cmdRemoveToken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveToken.Click
        If lbxTokens.SelectedIndex >= 0 Then
            ' The whole selected entry, "name : value", is passed, not only the token name.
            frmAddToken.RemoveToken(GetTokenFilePath(), lbxTokens.Text)
            ListTokens()
        End If
    End Sub

    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        ' Passes the selected list entry as shown, in "name : value" form.
        UpdateLanguageToken(lstLanguages.Text, lbxTokens.Text, txtTranslation.Text)
    End Sub

    ''' <summary>
    ''' Joins lines with CRLF and adds no trailing CRLF. Because an empty result counts as "nothing
    ''' yet", leading blank lines are dropped: lines "", "", "abc" give "abc".
    ''' </summary>
    Private Function GetFileDataAsText(ByVal TextFileName As String) As String
        Dim sLine As String
        Dim iFile As Object

        Dim sContent As String

        ' FreeFile gives an unused file number, which FileClose below releases.
        iFile = FreeFile()
        FileOpen(iFile, TextFileName, OpenMode.Input)

        sContent = ""

        Do While Not EOF(iFile)
            sLine = LineInput(iFile)
            If Len(sContent) <= 0 Then
                sContent = sLine
            Else
                sContent = sContent & vbCrLf & sLine
            End If
        Loop

        FileClose(iFile)

        GetFileDataAsText = sContent
    End Function

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        oFSO = CreateObject("Scripting.FileSystemObject")
        lstApplication.Items.Clear()
        lstApplication.Items.Add("WebMail")
        lstApplication.Items.Add("WebAdmin")
        ' Setting SelectedIndex raises lstApplication_SelectedIndexChanged while the base list is
        ' still empty; the lines below then set gApplication again and fill bases and languages.
        lstApplication.SelectedIndex = 0
        gApplication = GetItemString(lstApplication, lstApplication.SelectedIndex)
        ' Bases are looked up under "netwebmail" here, whatever application is selected.
        ListBases("netwebmail")
        ListLanguages(gApplication)
    End Sub

    ''' <summary>
    ''' The untyped ByRef parameters are Object under Option Strict Off.
    ''' </summary>
    Function BaseExists(ByRef sApplication, ByRef sBase) As Boolean
        Dim sValue As String

        ' Dir$ with the Directory attribute also matches a plain file of that name, so such a file
        ' counts as a base too.
        sValue = Dir$(GetApplicationDirectory() & "\" & sApplication & "\" & sBase, FileAttribute.Directory)
        If sValue <> "" Then
            BaseExists = True
        Else
            BaseExists = False
        End If
    End Function

    ''' <summary>
    ''' Four fixed folder names are checked in order, and each is listed with a ".net" suffix, so
    ''' folder "default" shows as "default.net".
    ''' </summary>
    Private Sub ListBases(Optional ByRef sApplication As String = "netwebmail")


        Dim iValue As Short

        lstBases.Items.Clear()

        If BaseExists(sApplication, "default") = True Then
            lstBases.Items.Add("default.net")
            iValue = iValue + 1
        End If

        If BaseExists(sApplication, "enterprise") = True Then
            iValue = iValue + 1
            lstBases.Items.Add("enterprise.net")
        End If

        If BaseExists(sApplication, "hoodoo") = True Then
            iValue = iValue + 1
            lstBases.Items.Add("hoodoo.net")
        End If

        If BaseExists(sApplication, "mondo") = True Then
            iValue = iValue + 1
            lstBases.Items.Add("mondo.net")
        End If

        ' iValue rises once for each item added, so the warning shows exactly when the list is
        ' empty.
        If iValue <= 0 Then
            MsgBox("Error: No web applications wewre detected", MsgBoxStyle.Critical, "Setup Issue")
        End If

        If lstBases.Items.Count > 0 Then
            ' Selecting the first base raises lstBases_SelectedIndexChanged, which relists
            ' languages.
            lstBases.SelectedIndex = 0
        End If
    End Sub

    Private Function GetTokenFilePath() As String
        ' Gives the form "<app dir>\<application>-<base>-tokens.map", with the base as returned by
        ' GetItemString.
        GetTokenFilePath = GetApplicationDirectory() & "\" & lstApplication.Text & "-" & GetItemString(lstBases, lstBases.SelectedIndex) & "-tokens.map"
    End Function

    Private Function ItemExists(ByRef ItemValue As String) As Boolean

        Dim bValue As Boolean
        Dim I As Integer

        ' Linear scan with a binary, case-sensitive "=", so ListTokens does this scan once for
        ' each token it reads.
        For I = 0 To lbxTokens.Items.Count - 1
            If GetItemString(lbxTokens, I) = ItemValue Then
                bValue = True
                Exit For
            End If
        Next

        ItemExists = bValue
    End Function

    Private Function GetMapFilePath() As String
        ' Same shape as GetTokenFilePath but uses the base list's text; for WebMail and
        ' default.net it gives "<app dir>\WebMail-default.net-tokens.map".
        GetMapFilePath = GetApplicationDirectory() & "\" & lstApplication.Text & "-" & lstBases.Text & "-tokens.map"

    End Function


    Private Function GetTranslatedFilePath() As String

        ' Adds "-<language ID>" before ".map", so ID "fr" gives "...-default.net-tokens-fr.map";
        ' the ID is looked up again on every call.
        GetTranslatedFilePath = GetApplicationDirectory() & "\" & gApplication & "-" & lstBases.Text & "-tokens-" & EnumerateLanguageID(gApplication, lstLanguages.Text, lstBases.Text) & ".map"
    End Function


    Private Sub lstApplication_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstApplication.SelectedIndexChanged
        ' Keeps gApplication in step with the selection, since Apply and GetTranslatedFilePath
        ' read it.
        gApplication = lstApplication.Text
        ListTokens()
        ListLanguages(GetItemString(lstApplication, lstApplication.SelectedIndex))
    End Sub

    Private Sub lstBases_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBases.SelectedIndexChanged
        ' Languages depend on the base, and choosing the first language then relists the tokens.
        ListLanguages(GetItemString(lstApplication, lstApplication.SelectedIndex))
    End Sub

    Private Sub lstLanguages_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstLanguages.SelectedIndexChanged
        ListTokens()
    End Sub

    Public Sub mnuFetchDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFetchDefault.Click
        Dim sResult As String
        Dim sLang As String
        Dim sServerFileName As String

        sResult = "You have requested to download the default/current " & _
        lstLanguages.Text & " translation table for " & _
        lstApplication.Text & "[" & lstBases.Text & "] from the CylaTia web site." & vbCrLf & vbCrLf & _
        "This will overwrite any previous modifications you have made to the this language." & vbCrLf & vbCrLf & _
        "Do you wish to continue?"

        ' Choosing No leaves before any download.
        If MsgBox(sResult, vbYesNo + vbQuestion, "Update Language File: " & lstApplication.Text & "[" & lstBases.Text & "]") = MsgBoxResult.No Then
            Exit Sub
        End If

        sLang = EnumerateLanguageID(lstApplication.Text, lstLanguages.Text, lstBases.Text)

        If sLang = "" Then
            MsgBox("Language Symbol not found", MsgBoxStyle.Exclamation, "Warning")
        End If

        ' Same name pattern as the translated map file but without a directory, e.g.
        ' "WebMail-default.net-tokens-fr.map".
        sServerFileName = lstApplication.Text & "-" & lstBases.Text & "-tokens" & "-" & sLang & ".map"

        FetchTokenUpdate(lstApplication.Text, lstBases.Text, sServerFileName)

    End Sub

    Public Sub mnuNewLanguage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewLanguage.Click
        Dim sLangCode As String = ""
        Dim sLangName As String = ""

        ' The dialog title is set before it is shown so it names the current application and base.
        frmAddLanguage.Text = "Add Language: " & Me.lstApplication.Text & "[" & Me.lstBases.Text & "]"

        ' The language is added only when the dialog returns True.
        If frmAddLanguage.AddLanguage(sLangName, sLangCode) = True Then
            AddLanguage("", sLangName, sLangCode, True)
        End If
    End Sub

    Public Sub mnuSubmitActive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSubmitActive.Click
        ' Sends both the token map of the current base and the translated map of the selected
        ' language.
        Call frmSend.SubmitFile(GetMapFilePath(), GetTranslatedFilePath(), lstApplication.Text, lstLanguages.Text, lstBases.Text)
    End Sub

    Public Sub menuSubmitAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menuSubmitAll.Click
        Call frmSend.SubmitAllFiles(GetMapFilePath(), lstApplication.Text, lstBases.Text)
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        MsgBox("CylaTia Language Translation Utility (Version 3.0)", MsgBoxStyle.Information, "Help About..")
    End Sub

    Private Sub MainMenu1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked

    End Sub

    ''' <summary>
    ''' Lists the base's tokens as "name : value", each once.
    ''' </summary>
    Private Sub ListTokens()
        Dim sItem As String

        ' The details and translation box are cleared too, so no earlier selection stays on
        ' screen.
        lbxTokens.Items.Clear()
        lvwTokenDetails.Items.Clear()
        txtTranslation.Text = ""
        For Each Token As KeyValuePair(Of String, String) In ReadTokenMap(GetTokenFilePath())
            sItem = Token.Key & " : " & Token.Value
            ' Duplicates are judged on the whole pair: two "Hi : Hello" entries show once, but "Hi
            ' : Hello" and "Hi : Hey" both show.
            If Not ItemExists(sItem) Then lbxTokens.Items.Add(sItem)
        Next
    End Sub

    ''' <summary>
    ''' Shows the selected token's name and English value, and its translation for the chosen
    ''' language.
    ''' </summary>
    Private Sub lbxTokens_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim sName As String

        lvwTokenDetails.Items.Clear()
        txtTranslation.Text = ""
        If lbxTokens.SelectedIndex < 0 Then Exit Sub

        ' The name is the trimmed text before the first colon and the value is everything after
        ' it, so "Title : Time: 5" gives name "Title" and value "Time: 5".
        sName = Trim(Split(lbxTokens.Text, ":")(0))
        lvwTokenDetails.Items.Add(sName).SubItems.Add(Trim(Mid(lbxTokens.Text, InStr(lbxTokens.Text, ":") + 1)))
        For Each Token As KeyValuePair(Of String, String) In ReadTokenMap(GetTranslatedFilePath())
            ' Names match case-insensitively, and the loop does not stop at a match, so the last
            ' match wins; with none the box stays empty.
            If UCase(Token.Key) = UCase(sName) Then txtTranslation.Text = Token.Value
        Next
    End Sub

    ''' <summary>
    ''' Lists the languages of the chosen base of sApplication and chooses the first, which lists
    ''' the tokens; without languages the tokens are listed here.
    ''' </summary>
    Public Sub ListLanguages(ByVal sApplication As String)
        lstLanguages.Items.Clear()
        For Each Language As KeyValuePair(Of String, String) In ReadLanguages(sApplication, lstBases.Text)
            ' Only the keys of the language pairs are listed.
            lstLanguages.Items.Add(Language.Key)
        Next

        If lstLanguages.Items.Count > 0 Then
            ' After Clear the index is -1, so setting 0 always raises the change event and lists
            ' the tokens.
            lstLanguages.SelectedIndex = 0
        Else
            ListTokens()
        End If
    End Sub

    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        ' Closes the form as Quit does.
        Me.Close()
    End Sub
End Class
