Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmAddToken
    Inherits System.Windows.Forms.Form
    Dim oFSO As Scripting.FileSystemObject
    Dim gTokenFilePath As String
    Dim sAction As String
    Private Const ACTION_ADD As String = "Add"
    Private Const ACTION_REMOVE As String = "Remove"

    ''' <summary> This function performs a file update action one way or the other
    ''' </summary>
    ''' <remarks> Called from same control after screen load
    ''' </remarks>
    Private Sub cmdAction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAction.Click

        Dim oFile As Scripting.File
        Dim sContents As String = ""
        If sAction = ACTION_ADD Then

            'check if we need to add a CR-LF to the end of the last line
            Dim oTokens As Scripting.TextStream
            If oFSO.FileExists(gTokenFilePath) = True Then

                oTokens = oFSO.OpenTextFile(gTokenFilePath, Scripting.IOMode.ForReading)
                sContents = oTokens.ReadAll
                oTokens.Close()

                ' The whole file is read and closed before it is reopened for appending, because
                ' the trailing-CR-LF check needs its contents.
                oTokens = oFSO.OpenTextFile(gTokenFilePath, Scripting.IOMode.ForAppending)

            Else
                oTokens = oFSO.OpenTextFile(gTokenFilePath, Scripting.IOMode.ForWriting, True)
            End If

            ' A new or empty file needs no separator; an existing file whose last line lacks a
            ' CR-LF gets one first, so the new token starts on its own line.
            If VB.Right(sContents, 2) = vbCrLf Or sContents = "" Then
                oTokens.WriteLine(vbTab & vbTab & vbTab & "[ME_TXT-" & txtTokenName.Text & "]" & vbTab & txtTokenValue.Text)
            Else
                oTokens.WriteLine(vbCrLf & vbTab & vbTab & vbTab & "[ME_TXT-" & txtTokenName.Text & "]" & vbTab & txtTokenValue.Text)
            End If
            oTokens.Close()

        ElseIf sAction = ACTION_REMOVE Then
            'confirm that we want to remove the token from all template files
            Dim lRes As Short
            ' Cancel removes nothing, but the form still closes below.
            lRes = MsgBox("Also remove this token from all translated language files?", MsgBoxStyle.YesNoCancel, "Confirm Removal")
            If lRes = MsgBoxResult.Yes Then

                'remove the token without confirmation
                RemoveTokenFromMapFile(gTokenFilePath, txtTokenName.Text)

                'get access to the folder
                Dim oFolder As Scripting.Folder
                oFolder = oFSO.GetFile(gTokenFilePath).ParentFolder

                'parse the filename
                Dim aFilePath() As String
                aFilePath = Split(oFSO.GetFileName(gTokenFilePath), "-")
                Dim sFilterTo As String
                ' The map file name must contain at least two "-" parts, or this throws. For
                ' example, "ab-cd-ef.map" gives the filter "ab-cd-tokens-".
                sFilterTo = aFilePath(0) & "-" & aFilePath(1) & "-tokens-"

                'loop through all the map files
                For Each oFile In oFolder.Files

                    ' Like here compares binary unless Option Compare Text is set, so a file
                    ' differing only in letter case is skipped.
                    If oFile.Name Like sFilterTo & "*.map" Then
                        'remove from this file
                        RemoveTokenFromTranslatedFile(oFile.Path, txtTokenName.Text)
                    End If

                Next oFile

            ElseIf lRes = MsgBoxResult.No Then
                'only remove the token from the source template file
                RemoveTokenFromMapFile(gTokenFilePath, txtTokenName.Text)
            Else
                'cancel was chosen
            End If

        End If

        'close the form
        Me.Close()

    End Sub

    ''' <summary> This function just closes the form if the user cancels the operation
    ''' </summary>
    ''' <remarks> Called from same control after screen load
    ''' </remarks>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    ''' <summary> This function prepares the form for adding an item to the token file
    ''' </summary>
    ''' <param name="sTokenFile">The token file to which the token is added</param>
    Public Sub AddToken(ByVal sTokenFile As String)

        Me.Text = "Add New Token"
        cmdAction.Text = ACTION_ADD
        sAction = ACTION_ADD

        gTokenFilePath = sTokenFile

        Me.ShowDialog()
        ' A closed dialog is disposed, so its next use starts from a new default instance.
        Me.Dispose()

    End Sub

    ''' <summary> This function prepares the form for removing an item from the token file
    ''' </summary>
    ''' <param name="sTokenFile">The token file from which the token is removed</param>
    ''' <param name="sTokenName">The token name of the token to remove</param>
    Public Sub RemoveToken(ByVal sTokenFile As String, ByVal sTokenName As String)

        Me.Text = "Remove Token"
        gTokenFilePath = sTokenFile
        cmdAction.Text = ACTION_REMOVE
        sAction = ACTION_REMOVE

        txtTokenName.ReadOnly = True
        txtTokenValue.ReadOnly = True
        Dim sTokenParts() As String
        sTokenParts = Split(sTokenName, ":")
        txtTokenName.Text = Trim(sTokenParts(0))
        ' sTokenName must contain ":" or this index throws. Only the text between the first and
        ' second colon becomes the value.
        txtTokenValue.Text = Trim(sTokenParts(1))

        Me.ShowDialog()
        Me.Dispose()

    End Sub

    Private Sub frmAddToken_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Load runs inside ShowDialog, so the object exists before any button click. AddToken and
        ' RemoveToken set their fields before calling ShowDialog.
        oFSO = CreateObject("Scripting.FileSystemObject")

    End Sub
End Class
