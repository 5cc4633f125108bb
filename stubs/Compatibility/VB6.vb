' Stand-in for the Visual Basic 6 compatibility library (Microsoft.VisualBasic.Compatibility), which
' cannot be had here: the two members its callers use, handing on to Visual Basic's run-time
' library and to Windows Forms.
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Public Module Support

        ''' <summary>
        ''' Formats a value with a VB6 format string, e.g. 5 with "00" gives "05".
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Global.Microsoft.VisualBasic.Strings.Format(Expression, Style)
        End Function

        ''' <summary>
        ''' The text of a list's item at Index; empty when there is no such item.
        ''' </summary>
        Public Function GetItemString(ByVal List As ListBox, ByVal Index As Integer) As String
            If Index < 0 OrElse Index >= List.Items.Count Then Return ""
            Return List.GetItemText(List.Items(Index))
        End Function

        Public Function GetItemString(ByVal List As ComboBox, ByVal Index As Integer) As String
            If Index < 0 OrElse Index >= List.Items.Count Then Return ""
            Return List.GetItemText(List.Items(Index))
        End Function

    End Module

End Namespace
