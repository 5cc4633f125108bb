' Modal dialog that collects a language name and its abbreviation. A caller invokes AddLanguage,
' which clears the form-level fields, shows the form modally and disposes it. cmdOK copies the
' text boxes into those fields and cmdQuit blanks them. AddLanguage then returns the values
' through its ByRef arguments.
Option Strict Off
Option Explicit On
Partial Friend Class frmAddLanguage
    ' ******************************************************************************
    '       Filename: frmAddLanguage.frm
    '    Description: Dialog for adding a language
    '   Change Dates: 11/02/01  v1.3	Creation
    ' ******************************************************************************

    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

  'Form-level variables.
    Dim msLanguage As String
    Dim msAbbrev As String

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        msLanguage = txtLanguage.Text
        msAbbrev = txtAbbrev.Text
        Me.Close()

    End Sub

    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click

        msLanguage = ""
        msAbbrev = ""
        Me.Close()

    End Sub

    Public Function AddLanguage(ByRef sLanguage As String, ByRef sAbbrev As String) As Boolean

        ' Cleared first, so closing the window any way other than OK yields False.
        msLanguage = ""
        msAbbrev = ""

        Me.ShowDialog()
        ' After disposal this instance cannot be shown again, but the string fields remain
        ' readable.
        Me.Dispose()

        ' Only the name decides success; an empty abbreviation is still accepted, while a blank
        ' name leaves both arguments untouched.
        If Len(msLanguage) > 0 Then
            sLanguage = msLanguage
            sAbbrev = msAbbrev
            AddLanguage = True
        Else
            AddLanguage = False
        End If

    End Function

    Private Sub frmAddLanguage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
