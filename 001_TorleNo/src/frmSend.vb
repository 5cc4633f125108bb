' Builds and sends an email that carries translated token map files as attachments. A caller uses
' SubmitFile for one map and language pair, or SubmitAllFiles for every matching map in a folder.
' Each of these creates a new oMessage, attaches the files, fills in the fields through FillFields
' and then shows the form modally. The send button checks the addresses, asks for confirmation,
' copies the text boxes into oMessage and sends it over SMTP. oMessage must be built by one of the
' two entry points before the send button is used.
Option Strict Off
Option Explicit On
Imports System.Net.Mail
Friend Class frmSend
	Inherits System.Windows.Forms.Form
	
	Private gMapFilename As String
	Private gLangFilename As String
	
	Private oFSO As Scripting.FileSystemObject
	Private gMapFilePath As String
	Private gLangFilePath As String
	
	Private oMessage As MailMessage
	
	'handles cancel button
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	'handles send button
	Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        Try
            If ValidateFields Then
                ' MsgBox returns a MsgBoxResult, which is stored in a Short here and compared
                ' against Yes.
                Dim prompt As Short = MsgBox("Send the translated token file(s) to CylaTia?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Submit Language File")
                If prompt = MsgBoxResult.Yes Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    With oMessage
                        .From = New MailAddress(Me.txtFrom.Text)
                        ' Clearing the recipients first stops a second attempt after a failure
                        ' from adding the address twice.
                        .To.Clear()
                        .To.Add(Me.txtTo.Text)
                        .Subject = Me.txtSubject.Text
                        .Body = Me.txtBody.Text
                    End With
                    ' Passes a registry key path, a value name and a fallback host to
                    ' GetRegistryString to choose the SMTP host.
                    Dim oMailClient As New SmtpClient(GetRegistryString("SOFTWARE\CylaTia\CylaTia", "Submission SMTP Server", "mail.cylatia.com"))
                    oMailClient.Send(oMessage)
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
                    oFSO = Nothing
                    MsgBox("Language token file(s) submitted successfully to CylaTia", MsgBoxStyle.OkOnly, "Language Token File(s) Sent")
                    ' Closing the form ends ShowDialog in the calling entry point, which then
                    ' releases the attachments.
                    Me.Close()
                End If
            End If
        Catch smtpError As Exception
            ' A malformed From address (MailAddress throws) or a send failure ends up here.
            ' Me.Close is skipped, so the dialog stays open for another try.
            MsgBox("Could not send email: " & smtpError.Message)
        End Try
	End Sub
	
	'fills the fields so they don't have to be filled out manually by user
	Private Sub FillFields(ByVal sApp As String, ByVal sBase As String, Optional ByVal sLanguage As String = "All Languages")
		txtTo.Text = "suggest@cylatia.com"
		' For example, app "Editor", base "Main" and the default language give the subject
		' "[Language Token File Submission]: Editor - Main (All Languages)".
		txtSubject.Text = "[Language Token File Submission]: " & sApp & " - " & sBase & " (" & sLanguage & ")"
		txtBody.Text = "Dear Support Team," & vbNewLine & vbNewLine & "I have attached the language token files for the following: " & vbNewLine & vbNewLine & "Application: " & vbTab & sApp & vbNewLine & "Base: " & vbTab & vbTab & sBase & vbNewLine & "Language: " & vbTab & vbTab & sLanguage & vbNewLine & vbNewLine & "Regards," & vbNewLine
	End Sub
	
	'this builds the message and prompts the user to send the email
	Public Sub SubmitFile(ByVal sMapFilePath As String, ByVal sLangFilePath As String, ByVal sApp As String, ByVal sLanguage As String, ByVal sBase As String)
		
		oFSO = CreateObject("Scripting.FileSystemObject")
		
		gMapFilename = oFSO.GetFileName(sMapFilePath)
		gLangFilename = oFSO.GetFileName(sLangFilePath)
		gMapFilePath = sMapFilePath
		gLangFilePath = sLangFilePath
		
        Call FillFields(sApp, sBase, sLanguage)
		
		' The box lists both names even when a file is missing, although only files that exist get
		' attached.
		Me.txtAttachments.Text = Me.gMapFilename
		Me.txtAttachments.Text = Me.txtAttachments.Text & ", " & Me.gLangFilename
		oMessage = New MailMessage
		If System.IO.File.Exists(gMapFilePath) Then
			oMessage.Attachments.Add(New Attachment(gMapFilePath))
		End If
		If System.IO.File.Exists(gLangFilePath) Then
			oMessage.Attachments.Add(New Attachment(gLangFilePath))
		End If
		
		' Blocks until Cancel or a successful send closes the form.
		Me.ShowDialog()
		' Releases the attached files, so the maps can be written again, and the closed dialog, so
		' its next use starts from a new default instance.
		oMessage.Attachments.Dispose()
		Me.Dispose()
		
	End Sub
	
	'this builds the message and prompts the user to send the email
	Public Sub SubmitAllFiles(ByVal sMapFilePath As String, ByVal sApp As String, ByVal sBase As String)
		
		oMessage = New MailMessage
		oFSO = CreateObject("Scripting.FileSystemObject")
		
		gMapFilename = oFSO.GetFileName(sMapFilePath)
		
        Call FillFields(sApp, sBase)
		
		' With Like, the "*" matches any run of characters. For app "Editor" and base "Main", this
		' matches "Editor-Main-tokens.map" and "Editor-Main-tokens-fr.map".
		Dim sPattern As String = sApp & "-" & sBase & "-tokens*.map"
		
		For Each oFile As Scripting.File In oFSO.GetFile(sMapFilePath).ParentFolder.Files
			If oFile.Name Like sPattern Then
				If System.IO.File.Exists(oFile.Path) Then
					oMessage.Attachments.Add(New Attachment(oFile.Path))
					' Every name gets a trailing ", ", and the last one is trimmed after the loop.
					Me.txtAttachments.Text = Me.txtAttachments.Text & oFile.Name & ", "
				End If
			End If
		Next 
		
		If Len(Me.txtAttachments.Text) > 0 Then
			' Drops the final ", ". For example, "a.map, b.map, " becomes "a.map, b.map".
			Me.txtAttachments.Text = Strings.Left(Me.txtAttachments.Text, Len(Me.txtAttachments.Text) - 2)
			Me.ShowDialog()
			oMessage.Attachments.Dispose()
			Me.Dispose()
		Else
			' When nothing matches, the dialog is never shown and nothing is sent.
			MsgBox("No translated files for the " & sBase & " base were available to send.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Send Error")
		End If
		
	End Sub
	
	''' <summary>
	''' Returns True only when both addresses are non-empty, contain "@" and have at least one
	''' character after the first "@". "x@y" passes, while "x@" and "xy" fail.
	''' </summary>
	Private Function ValidateFields() As Boolean
		
		'(pretty basic)
		Dim bValidFields As Boolean
		If Len(Me.txtTo.Text) > 0 Then
			Dim lAt As Short
			lAt = InStr(1, Me.txtTo.Text, "@", CompareMethod.Text)
			If lAt > 0 Then
				If Len(Mid(Me.txtTo.Text, lAt + 1)) > 0 Then
					bValidFields = True
				Else
					MsgBox("Invalid recipient address. Please specify a valid email address for the 'To' field.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Address")
					bValidFields = False
					Me.txtTo.Focus()
					Me.txtTo.SelectionStart = 0
					Me.txtTo.SelectionLength = Len(Me.txtTo.Text)
					' A bad To address returns False at once, so the From field is not checked and
					' the user sees only one message.
					Exit Function
				End If
			Else
				MsgBox("Invalid recipient address. Please specify a valid email address for the 'To' field.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Address")
				bValidFields = False
				Me.txtTo.Focus()
				Me.txtTo.SelectionStart = 0
				Me.txtTo.SelectionLength = Len(Me.txtTo.Text)
				Exit Function
			End If
		Else
			MsgBox("Please specify a valid email address for the 'To' field.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Address")
			bValidFields = False
			Me.txtTo.Focus()
			Exit Function
		End If
		
		Dim lAt2 As Short = 0
		
		' Unlike the To checks, a bad From address does not exit early. It sets the flag to False
		' and falls through to the final assignment.
		If Len(Me.txtFrom.Text) > 0 Then
			lAt2 = InStr(1, Me.txtFrom.Text, "@", CompareMethod.Binary)
			If lAt2 > 0 Then
				If Len(Mid(Me.txtFrom.Text, lAt2 + 1)) > 0 Then
					bValidFields = True
				Else
					MsgBox("Invalid sender address. Please specify a valid email address for the 'From' field.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Address")
					bValidFields = False
					Me.txtFrom.Focus()
					Me.txtFrom.SelectionStart = 0
					Me.txtFrom.SelectionLength = Len(Me.txtFrom.Text)
				End If
			Else
				MsgBox("Invalid sender address. Please specify a valid email address for the 'From' field.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Address")
				bValidFields = False
				Me.txtFrom.Focus()
				Me.txtFrom.SelectionStart = 0
				Me.txtFrom.SelectionLength = Len(Me.txtFrom.Text)
			End If
		Else
			MsgBox("Please specify a valid email address for the 'From' field.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Address")
			bValidFields = False
			Me.txtFrom.Focus()
		End If
		
		' Reaching this line after a passing To check means the From result alone decides the
		' outcome.
		ValidateFields = bValidFields
		
	End Function
End Class
