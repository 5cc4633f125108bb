''' <summary>
''' Dialog that accepts a new selector name only if its characters are allowed, a key size is
''' picked, and the current domain's config value table has no row with that SelectorName. It opens
''' the table, looks up the name, then closes and frees it before returning OK.
''' </summary>
Public Class NewSelector

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim lError As Long
        Dim lValueTable As Long

        ' Matches any filename-illegal character or a semicolon, or whitespace at either end;
        ' "key1 " matches through \s$.
        Dim rxBadCharacters As New System.Text.RegularExpressions.Regex("[""<>|?:\\/*;]|(\s$)|(^\s)")

        If txtSelectorName.Text.Length = 0 Then
            MsgBox("Please enter a name for the selector")
            Exit Sub
        End If

        ' Check for selector name characters that are not permitted
        If rxBadCharacters.IsMatch(txtSelectorName.Text) = True Then
            MsgBox("The selector name must be a valid filename without semi-colons or leading/trailing spaces.")
            Exit Sub
        End If

        If optKeySize.SelectedItem = Nothing Then
            MsgBox("Please choose a key size")
            Exit Sub
        End If

        Dim sConfigFile As String

        sConfigFile = frmDKSetup.GetConfigFileName(frmDKSetup.g_currentDomain)

        ' Only a return of 1 counts as opened; any other value stops before the lookup.
        lError = Administration.ValueTable.ValueTable_OpenConfigFile(sConfigFile, lValueTable)
        If lError <> 1 Then
            MsgBox("Error opening option value table.")
            Exit Sub
        End If

        ' A return of 1 means a row with this name exists, so the name is rejected.
        lError = Administration.ValueTable.ValueTable_SetRowByPropValue("SelectorName", txtSelectorName.Text, lValueTable)
        If lError = 1 Then
            MsgBox("That selector already exists: please choose a different name.")
            lError = Administration.ValueTable.ValueTable_Close(lValueTable)
            lError = Administration.ValueTable.ValueTable_Free(lValueTable)
            Exit Sub
        End If

        ' The name is new, so the table is released and the dialog returns OK.
        lError = Administration.ValueTable.ValueTable_Close(lValueTable)
        lError = Administration.ValueTable.ValueTable_Free(lValueTable)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
