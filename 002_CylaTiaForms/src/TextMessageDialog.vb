' Shows read-only multiline text in a host form with only an OK button.
Imports System.Windows.Forms

Public Class TextMessageDialog
	Inherits UserControlHostForm

	Public Sub New(ByVal Title As String, ByVal Message As String, ByVal Size As Size, Optional ByVal WordWrap As Boolean = False)
		MyBase.New(Nothing, Title, MessageBoxButtons.OK)

		Dim tb As New TextBox
		tb.Text = Message
		tb.ReadOnly = True
		tb.Multiline = True
		' Wrapped text needs no horizontal scrolling, so only the vertical bar appears.
		tb.ScrollBars = If(WordWrap, ScrollBars.Vertical, ScrollBars.Both)
		tb.WordWrap = WordWrap
		tb.Dock = DockStyle.Fill

		Dim p As New Panel
		p.Controls.Add(tb)
		' The docked TextBox fills the panel, so this sets the text area's size.
		p.Size = Size

		Me.HostedControl = p
	End Sub

End Class
