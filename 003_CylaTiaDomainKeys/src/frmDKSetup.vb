' Edits the DKIM signing setup for one domain. The setup lives in a value table file with one
' Options row and one row per selector, plus an RSA key file per selector made by running
' openssl.exe. On load the user picks a domain; the Options row then fills the signing controls
' and every row with a SELECTORNAME fills the selector list. Picking a selector parses its stored
' DNS-TXT string into the selector fields and shows the full TXT record with the public key, and
' Update writes those fields back and stores the active selector. Each table access opens the
' file, works on it, then closes and frees the handle; OK writes the Options row.
Imports CylaTia.Administration
Imports CylaTia.Administration.ValueTable

Public Class frmDKSetup

    'This form supports an arbitrary number of selectors. Each selector has the following options:
    '   SELECTORNAME - this is the name of the selector

    Public g_postoffice As String = ""
    ''' <summary>
    ''' Domain whose files are edited; every config and key file name the form builds is derived
    ''' from it.
    ''' </summary>
    Public g_currentDomain As String = ""
    ''' <summary>
    ''' Public key from the latest key generation, as returned by GetPublicKey with the PEM header,
    ''' footer and line feeds removed.
    ''' </summary>
    Dim g_publicKey As String
    ''' <summary>
    ''' Key size as text, set from a new selector's chosen size or from a k= tag found by
    ''' ParseSelectorString.
    ''' </summary>
    Dim g_keySize As String
    ''' <summary>
    ''' Active selector held in memory; empty means none. It reaches the file only through Update
    ''' (ACTIVESELECTOR and KEYFILE) or a deletion, so ticking chkActiveSelector alone stores
    ''' nothing.
    ''' </summary>
    Dim g_activeSelector As String = ""

    Public Sub New()
        InitializeComponent()
        ' Load is wired here rather than with Handles, so the domain prompt runs when the form
        ' loads.
        AddHandler Load, AddressOf frmDKSetup_Load
    End Sub

    Private Sub frmDKSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' frmDomainSelect sets g_currentDomain on OK; without a domain there is nothing to set up.
        If frmDomainSelect.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            ' Closing from Load leaves the form with no settings read or written.
            Close()
            Exit Sub
        End If

        LoadSettings(g_postoffice, g_currentDomain)
    End Sub

    Function GetConfigFileName(ByVal domain As String) As String
        ' Domain example.com gives DKIM-example.com.SYS; every table operation in this form opens
        ' this name.
        Return "DKIM-" & domain & ".SYS"
    End Function

    ''' <summary>
    ''' Writes the general options from the controls into the Options row, creating that row when no
    ''' row has TYPE=Options. Selector rows and the active selector are not touched here. A return
    ''' of 1 counts as success for table calls, and only the open and row lookup results are acted
    ''' on.
    ''' </summary>
    Private Sub SaveSettings(ByVal postoffice As String, ByVal domain As String)
        Dim hTable As Int64
        Dim lError As Int64
        Dim pszValue As String = ""

        'Open the global option file
        lError = ValueTable_OpenConfigFile(GetConfigFileName(domain), hTable)
        If lError <> 1 Then
            MsgBox("Error opening option value table.")
            Exit Sub
        End If

        'Set the row by the table name
        lError = ValueTable_SetRowByPropValue("TYPE", "Options", hTable)
        If lError <> 1 Then
            ' The appended row becomes current and is tagged, so later lookups by TYPE find it.
            lError = ValueTable_AddRow(hTable)
            lError = ValueTable_SetStringProperty("TYPE", "Options", hTable)
        End If

        If chkSignOutgoing.Checked Then
            pszValue = "1"
        Else
            pszValue = "0"
        End If
        lError = ValueTable_SetStringProperty("SIGN", pszValue, hTable)

        pszValue = lstEncryptAlgorithm.SelectedItem
        lError = ValueTable_SetStringProperty("HASHALGORITHM", pszValue, hTable)

        If optHeaderRelaxed.Checked Then
            pszValue = "relaxed"
        Else
            pszValue = "simple"
        End If
        lError = ValueTable_SetStringProperty("HEADERCANONICALIZATION", pszValue, hTable)

        If optBodyRelaxed.Checked Then
            pszValue = "relaxed"
        Else
            pszValue = "simple"
        End If
        lError = ValueTable_SetStringProperty("BODYCANONICALIZATION", pszValue, hTable)

        If chkBodyLength.Checked Then
            pszValue = numBodyLengthLimit.Value.ToString()
        Else
            ' -1 marks no limit and LoadSettings reads it back by unticking chkBodyLength; a limit
            ' of 2048 is stored as "2048".
            pszValue = "-1"
        End If
        lError = ValueTable_SetStringProperty("LIMITBODYHASHLENGTH", pszValue, hTable)

        If chkUserIdentity.Checked Then
            pszValue = "1"
        Else
            pszValue = "0"
        End If
        lError = ValueTable_SetStringProperty("INCLUDEUSERIDENTITY", pszValue, hTable)

        ' Saved before closing, then the handle is freed; the editing methods all end in this
        ' order.
        lError = ValueTable_Save(hTable)
        lError = ValueTable_Close(hTable)
        lError = ValueTable_Free(hTable)
    End Sub

    ''' <summary>
    ''' Fills the controls from the Options row, then lists every selector row. The table is only
    ''' read here, so it is closed without saving.
    ''' </summary>
    Private Sub LoadSettings(ByVal postoffice As String, ByVal domain As String)
        Dim hTable As Int64
        Dim lError As Int64
        Dim pszValue As String = ""

        'Open the global option file
        lError = ValueTable_OpenConfigFile(GetConfigFileName(domain), hTable)
        If lError <> 1 Then
            MsgBox("Error opening option value table.")
            Exit Sub
        End If

        'Set the row by the table name
        lError = ValueTable_SetRowByPropValue("TYPE", "Options", hTable)
        ' With no Options row, for example on a domain never saved, the controls keep their
        ' designer defaults and the selector list stays empty.
        If lError <> 1 Then
            lError = ValueTable_Close(hTable)
            lError = ValueTable_Free(hTable)
            Exit Sub
        End If

        lError = ValueTable_GetStringProperty("SIGN", pszValue, False, hTable)
        ' Any value other than "1", including a missing one, unticks signing.
        chkSignOutgoing.Checked = (pszValue = "1")

        lError = ValueTable_GetStringProperty("HASHALGORITHM", pszValue, False, hTable)
        If pszValue.Length > 0 Then
            lstEncryptAlgorithm.SelectedItem = pszValue
        End If ' Not setting is valid, so dont check it.

        lError = ValueTable_GetStringProperty("HEADERCANONICALIZATION", pszValue, False, hTable)
        ' Anything but "relaxed" selects simple, so a missing value falls back to simple
        ' canonicalization.
        optHeaderRelaxed.Checked = (pszValue = "relaxed")
        optHeaderSimple.Checked = Not optHeaderRelaxed.Checked

        lError = ValueTable_GetStringProperty("BODYCANONICALIZATION", pszValue, False, hTable)
        optBodyRelaxed.Checked = (pszValue = "relaxed")
        optBodySimple.Checked = Not optBodyRelaxed.Checked

        lError = ValueTable_GetStringProperty("LIMITBODYHASHLENGTH", pszValue, False, hTable)
        ' Unlike the other reads, this one is tested against 0 rather than 1; on 0 the checkbox
        ' and limit keep their current state.
        If lError <> 0 Then
            chkBodyLength.Checked = Not (pszValue = "-1")

            If chkBodyLength.Checked Then
                ' "2048" becomes 2048; "-1" never gets here because it unticks the box.
                numBodyLengthLimit.Value = CDec(pszValue)
            End If
        End If

        lError = ValueTable_GetStringProperty("INCLUDEUSERIDENTITY", pszValue, False, hTable)
        chkUserIdentity.Checked = (pszValue = "1")

        lError = ValueTable_GetStringProperty("ACTIVESELECTOR", pszValue, False, hTable)
        ' Read while the Options row is current, before the loop below moves the row.
        SetActiveSelector(pszValue)

        'load selectors
        lError = ValueTable_FindFirstRow(hTable)
        While (lError = 1)
            lError = ValueTable_GetStringProperty("SELECTORNAME", pszValue, False, hTable)
            If lError = 1 Then
                lstSelectors.Items.Add(pszValue)
            End If

            lError = ValueTable_FindNextRow(hTable)
        End While

        ' Applied after the list is filled, so the selector fields are set against the new list's
        ' selection.
        EnableSignControls(chkSignOutgoing.Checked)

        lError = ValueTable_Close(hTable)
        lError = ValueTable_Free(hTable)

    End Sub

    ''' <summary>
    ''' Reads the selector's DNS-TXT from a table the caller has opened, fills the selector fields
    ''' and shows the complete TXT record in txtOutput. The caller owns hTable and must save, close
    ''' and free it; the selector row is left current.
    ''' </summary>
    Private Sub LoadSelectorSettings(ByVal postoffice As String, ByVal domain As String, ByVal selector As String, ByVal hTable As Int64)
        Dim pszValue As String = ""
        Dim lError As Integer

        'Set the row by the table name
        ValueTable_SetRowByPropValue("SELECTORNAME", selector, hTable)

        'load selector dns data string
        lError = ValueTable_GetStringProperty("DNS-TXT", pszValue, False, hTable)

        Dim selectorString As String = pszValue ' This string will look something like "v=DKIM1; p=<public key here>
        ParseSelectorString(selectorString)
        ' Update stores the record without a p= tag, so on every load the key is read again from
        ' the key file and appended for display only, e.g. "v=DKIM1; t=y; " becomes "v=DKIM1; t=y;
        ' p=<base64 key>;".
        If Not selectorString.Contains("; p=") Then
            selectorString = selectorString & "p=" & GetPublicKey(selector) & ";"
        End If

        txtOutput.Text = selectorString

    End Sub

    ''' <summary>
    ''' Splits the tag list on semicolons and each tag on '='. Only g, n, k and t are acted on; v, p
    ''' and any others are ignored. The fields are cleared first so that tags absent from the string
    ''' don't keep the previous selector's values. Example: "v=DKIM1; t=y; g=user; " turns test mode
    ''' on and sets granularity to "user"; the empty trailing piece has no '=' and is skipped.
    ''' </summary>
    Private Sub ParseSelectorString(ByVal selectorStr As String)
        txtGranularity.Text = ""
        txtNotes.Text = ""
        chkTestMode.Checked = False

        Dim CurrentStr As String
        For Each CurrentStr In selectorStr.Split(";")
            CurrentStr = CurrentStr.Trim(" ")

            ' The value is only the text up to the next '=', so a note containing '=' keeps just
            ' its first part.
            If CurrentStr.Split("=").Length >= 2 Then

                Select Case CurrentStr.Split("=")(0)
                    Case "g"
                        txtGranularity.Text = CurrentStr.Split("=")(1)
                    Case "n"
                        txtNotes.Text = CurrentStr.Split("=")(1)
                    Case "k"
                        g_keySize = CurrentStr.Split("=")(1)
                    Case "t"
                        ' Test mode is on only for exactly y.
                        chkTestMode.Checked = CurrentStr.Split("=")(1) = "y"
                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets every control in the sign panel to bEnabled.
    ''' </summary>
    Private Sub EnableSignControls(ByVal bEnabled As Boolean)
        Dim i As Integer
        For i = 0 To (pnlSignControls.Controls.Count - 1)
            pnlSignControls.Controls(i).Enabled = bEnabled
        Next

        ' The selector fields then follow the list selection rather than bEnabled.
        EnableSelectorControls(Not lstSelectors.SelectedItem = Nothing)
    End Sub

    Private Sub chkSignOutgoing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSignOutgoing.CheckedChanged
        'Enable the controls
        EnableSignControls(chkSignOutgoing.Checked)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Stops OK while signing is on and no selector is active. The message depends on
        ' chkActiveSelector: if it is ticked, a selector was marked but Update wasn't clicked, so
        ' g_activeSelector is still empty.
        If g_activeSelector IsNot Nothing AndAlso g_activeSelector.Length = 0 And chkSignOutgoing.Checked Then
            If chkActiveSelector.Checked Then
                MsgBox("One selector must be made active before outgoing messages can be signed. (Note: the ""Update"" button must be clicked to apply selector changes)", MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
            Else
                MsgBox("One selector must be made active before outgoing messages can be signed.", MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
            End If
        End If

        ' Only the Options fields are written here; selector changes must already have gone
        ' through Update.
        SaveSettings(g_postoffice, g_currentDomain)
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub EnableSelectorControls(ByVal bEnable As Boolean)
        chkTestMode.Enabled = bEnable
        txtGranularity.Enabled = bEnable
        txtNotes.Enabled = bEnable
        chkActiveSelector.Enabled = bEnable
    End Sub
    ''' <summary>
    ''' Opens the table on each selection change to refresh the selector fields, then saves it back.
    ''' The active tick compares the selection with the selector held in memory, not with the file.
    ''' </summary>
    Private Sub lstSelectors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelectors.SelectedIndexChanged
        Dim lError As Int64
        Dim hTable As Int64

        'Open the global option file
        lError = ValueTable_OpenConfigFile(GetConfigFileName(g_currentDomain), hTable)
        If lError <> 1 Then
            MsgBox("Error opening option value table.")
            Exit Sub
        End If

        If Not lstSelectors.SelectedItem = Nothing Then
            LoadSelectorSettings(g_postoffice, g_currentDomain, lstSelectors.SelectedItem, hTable)
            chkActiveSelector.Checked = (lstSelectors.SelectedItem = g_activeSelector)
        End If

        lError = ValueTable_Save(hTable)
        lError = ValueTable_Close(hTable)
        lError = ValueTable_Free(hTable)

        ' Runs even when nothing is selected, e.g. after a deletion, and then disables the
        ' selector fields.
        EnableSelectorControls(Not lstSelectors.SelectedItem = Nothing)
    End Sub

    Private Function GetKeyFileName(ByVal selector As String) As String
        ' Selector mail on example.com gives mail-example.com.key, so the selector name becomes
        ' part of a file path.
        Return selector & "-" & g_currentDomain & ".key"
    End Function

    ''' <summary>
    ''' Returns the DKIM folder under the mail config directory with a trailing backslash, so
    ''' callers append the file name directly.
    ''' </summary>
    Private Function GetKeyPath(Optional ByVal keyname As String = "") As String
        'Generate the directory path
        Return Common.GetMailConfigDirectory() & "\DKIM\"
    End Function

    ''' <summary>
    ''' Creates a selector in this order: private key file through openssl genrsa, public key read
    ''' back, a TYPE=Selector row in the table, then the list entry and an Update so the row gets a
    ''' DNS-TXT value.
    ''' </summary>
    Private Sub cmdNewSelector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSelector.Click
        Dim newSel As New NewSelector
        If newSel.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A quote would break the quoted key path in the openssl argument string.
            If newSel.txtSelectorName.Text.Contains("""") Then
                MsgBox("The selector name may not contain quotation marks.", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            'Create the actual key file and parse out the public key

            Dim keyFilename As String = GetKeyFileName(newSel.txtSelectorName.Text)
            If Not FileIO.FileSystem.DirectoryExists(GetKeyPath(keyFilename)) Then
                FileIO.FileSystem.CreateDirectory(GetKeyPath(keyFilename))
            End If

            Dim openSSL As New System.Diagnostics.Process
            Try
                openSSL.StartInfo.FileName = Common.GetApplicationDirectory & "\openssl.exe"
                ' e.g. genrsa -out "<config dir>\DKIM\mail-example.com.key" 1024, with the chosen
                ' size as the last argument.
                openSSL.StartInfo.Arguments = "genrsa -out """ & GetKeyPath(keyFilename) & keyFilename & """ " & newSel.optKeySize.SelectedItem
                openSSL.StartInfo.UseShellExecute = False
                openSSL.StartInfo.CreateNoWindow = True
                openSSL.Start()
                ' Waits so the key file exists before GetPublicKey reads it.
                openSSL.WaitForExit()
            Catch ex As Exception
                MsgBox("Error running openssl.exe. " & ex.Message, MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try

            g_publicKey = GetPublicKey(newSel.txtSelectorName.Text)
            g_keySize = newSel.optKeySize.SelectedItem

            Dim lError As Int64
            Dim hTable As Int64

            'Open the global option file
            lError = ValueTable_OpenConfigFile(GetConfigFileName(g_currentDomain), hTable)
            If lError <> 1 Then
                MsgBox("Error opening option value table.")
                Exit Sub
            End If
            ' The new row becomes current, so the two properties below land on it.
            ValueTable_AddRow(hTable)
            lError = ValueTable_SetStringProperty("SELECTORNAME", newSel.txtSelectorName.Text, hTable)
            lError = ValueTable_SetStringProperty("TYPE", "Selector", hTable)
            lError = ValueTable_Save(hTable)
            lError = ValueTable_Close(hTable)
            lError = ValueTable_Free(hTable)

            ' Listed once its key and row are made.
            lstSelectors.Items.Add(newSel.txtSelectorName.Text)
            lstSelectors.SetSelected(lstSelectors.Items.Count - 1, True)    'The ListBox control won't fire the SelectedIndexChanged event if the selection doesn't change "novel enough" - we need to call the handler for it manually to set the test mode check value manually
            ' Update writes the new row's DNS-TXT from the selector fields and refreshes
            ' txtOutput.
            cmdUpdate.PerformClick()
            ' Selecting again runs the load path, so the fields and the active tick match what
            ' Update stored.
            lstSelectors.SetSelected(lstSelectors.Items.Count - 1, True)
        End If
    End Sub

    ''' <summary>
    ''' Runs openssl rsa on the selector's key file to get the public key in PEM form, then strips
    ''' it down to the base64 body used in the p= tag.
    ''' </summary>
    Private Function GetPublicKey(ByVal selector As String) As String

        Dim openSSL As New System.Diagnostics.Process
        Dim key As String = ""
        Dim keyFileName As String = GetKeyFileName(selector)
        Try
            openSSL.StartInfo.RedirectStandardOutput = True
            openSSL.StartInfo.UseShellExecute = False
            openSSL.StartInfo.CreateNoWindow = True
            openSSL.StartInfo.FileName = Common.GetApplicationDirectory & "\openssl.exe"
            openSSL.StartInfo.Arguments = "rsa -in """ & GetKeyPath(keyFileName) & keyFileName & """ -pubout -outform PEM"
            openSSL.Start()
            ' Output is read before WaitForExit, so a full output pipe can't stall the child
            ' process.
            key = openSSL.StandardOutput.ReadToEnd()
            openSSL.WaitForExit()
        Catch ex As Exception
            MsgBox("Error running openssl.exe. " & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try

        If key.Length > 0 Then
            ' 27 and 25 match the PEM lines "-----BEGIN PUBLIC KEY-----" and "-----END PUBLIC
            ' KEY-----", each with its trailing line feed.
            key = key.Remove(0, 27) ' Take off the header
            key = key.Remove(key.Length - 25, 25) ' Take off the footer
            key = key.Replace(vbLf, "") ' Remove the line breaks

        Else
            ' An empty string is still returned, so LoadSelectorSettings then shows "p=;".
            MsgBox("There was an error generating the public key for this selector", MsgBoxStyle.OkOnly, "Error")
        End If

        Return key
    End Function

    ''' <summary>
    ''' Stores the selected selector's DNS-TXT and the active selector, then shows the full record.
    ''' Does nothing when no selector is selected.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        Dim lError As Int64
        Dim hTable As Int64
        Dim pszValue As String
        pszValue = ""

        If lstSelectors.SelectedItem Is Nothing Then Exit Sub
        'Open the global option file
        lError = ValueTable_OpenConfigFile(GetConfigFileName(g_currentDomain), hTable)
        If lError <> 1 Then
            MsgBox("Error opening option value table.")
            Exit Sub
        End If

        ' Test mode on with granularity "user" and no notes gives "v=DKIM1; t=y; g=user; ".
        Dim selectorStr As String = "v=DKIM1; "

        If chkTestMode.Checked Then selectorStr = selectorStr & "t=y; "
        If txtGranularity.Text.Length > 0 Then selectorStr = selectorStr & "g=" & txtGranularity.Text & "; "
        If txtNotes.Text.Length > 0 Then selectorStr = selectorStr & "n=" & txtNotes.Text & "; "

        pszValue = selectorStr
        lError = ValueTable_SetRowByPropValue("SELECTORNAME", lstSelectors.SelectedItem, hTable)
        lError = ValueTable_SetStringProperty("DNS-TXT", pszValue, hTable)
        ' Ticked makes this selector active; unticked clears the active selector only when it is
        ' this one.
        If chkActiveSelector.Checked Then
            SetActiveSelector(lstSelectors.SelectedItem)
        ElseIf lstSelectors.SelectedItem = g_activeSelector Then
            SetActiveSelector("")
        End If

        'Update the options info (a new domain's file has no Options row yet: add it, as SaveSettings does)
        If ValueTable_SetRowByPropValue("TYPE", "Options", hTable) <> 1 Then
            lError = ValueTable_AddRow(hTable)
            lError = ValueTable_SetStringProperty("TYPE", "Options", hTable)
        End If

        'Update the active selector info (in case the user changed the selector without clicking update)
        pszValue = GetKeyFileName(g_activeSelector)
        lError = ValueTable_SetStringProperty("KEYFILE", pszValue, hTable)
        pszValue = g_activeSelector
        lError = ValueTable_SetStringProperty("ACTIVESELECTOR", pszValue, hTable)

        ' Makes the selector row current again and refreshes txtOutput from the DNS-TXT just
        ' written, before it is saved.
        LoadSelectorSettings(g_postoffice, g_currentDomain, lstSelectors.SelectedItem, hTable)

        lError = ValueTable_Save(hTable)
        lError = ValueTable_Close(hTable)
        lError = ValueTable_Free(hTable)


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected selector's key file and table row, clears the active selector if it was
    ''' this one, and then removes the list entry.
    ''' </summary>
    Private Sub cmdDeleteSelector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSelector.Click

        If lstSelectors.SelectedItems.Count <= 0 Then Exit Sub
        'If the selector is currently in use, its config file will need to be updated.

        Dim nReturn As Integer
        nReturn = MsgBox("Are you sure you want to delete this selector?", MsgBoxStyle.YesNo, "Warning")
        If nReturn <> MsgBoxResult.Yes Then Exit Sub

        'If we get this far, then the user has signalled yes. Do as asked, and remove the entry.
        Try
            ' A missing or locked key file is ignored, so the row and list entry are still
            ' removed.
            FileIO.FileSystem.DeleteFile(GetKeyPath() & GetKeyFileName(lstSelectors.SelectedItem))
        Catch ex As Exception
        End Try

        'We have removed the selector. Next, check if this is the active selector for the current domain
        'if it is, we should then make some attempt at setting another as the default.
        If lstSelectors.SelectedItem = g_activeSelector Then SetActiveSelector("")

        'Now we have done some basic processing, see if we need to update the default selector value
        Dim lError As Int64
        Dim hTable As Int64

        'Open the global option file
        lError = ValueTable_OpenConfigFile(GetConfigFileName(g_currentDomain), hTable)
        If lError <> 1 Then
            MsgBox("Error opening option value table.")
            Exit Sub
        End If

        ' Makes the selector's row current so the delete removes it.
        lError = ValueTable_SetRowByPropValue("SELECTORNAME", lstSelectors.SelectedItem, hTable)
        lError = ValueTable_DeleteRow(hTable)
        ' The stored options no longer name a deleted active selector.
        If g_activeSelector.Length = 0 AndAlso ValueTable_SetRowByPropValue("TYPE", "Options", hTable) = 1 Then
            lError = ValueTable_SetStringProperty("KEYFILE", "", hTable)
            lError = ValueTable_SetStringProperty("ACTIVESELECTOR", "", hTable)
        End If
        lError = ValueTable_Save(hTable)
        lError = ValueTable_Close(hTable)
        lError = ValueTable_Free(hTable)

        ' Removed last because the steps above use SelectedItem to find the row and the key file.
        lstSelectors.Items.Remove(lstSelectors.SelectedItem)

    End Sub

    Private Sub cmdChooseDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmDomainSelect.ShowDialog()
    End Sub

    Private Sub chkBodyLength_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBodyLength.CheckedChanged
        numBodyLengthLimit.Enabled = chkBodyLength.Checked
    End Sub

    Private Sub SetActiveSelector(ByVal selector As String)
        ' Changes only the value in memory; Update and deletion write it to the file.
        g_activeSelector = selector
    End Sub

    Private Sub txtOutput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOutput.TextChanged

        'Set the mouseover text
        If txtOutput.TextLength > 0 Then
            ' Selector mail on example.com names the record mail._domainkey.example.com.
            ToolTip1.SetToolTip(txtOutput, "Copy this text into the DNS text record " & lstSelectors.SelectedItem & "._domainkey." & g_currentDomain)
        Else
            ToolTip1.SetToolTip(txtOutput, "")
        End If
    End Sub
End Class
