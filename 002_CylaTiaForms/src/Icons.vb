' Loads images and icons embedded as manifest resources in a given assembly, building each
' resource name from a namespace and a file name. Both public loaders share one private helper
' that opens the stream, and each returns Nothing when no resource matches.
#Region " Imports "

Imports System.Drawing
Imports System.IO
Imports System.Reflection

#End Region

Public Class Icons

	''' <summary>
	''' Joins namespace and resource name with a dot, so "CylaTia.Forms" and "mail.png" give
	''' "CylaTia.Forms.mail.png". Returns Nothing when no resource has that name.
	''' </summary>
	Private Shared Function OpenImageStream(SourceAssembly As Assembly, IconResourceName As String, ContainingNamespace As String) As Stream
		Dim manifestResourceName = String.Format("{0}.{1}", ContainingNamespace, IconResourceName)

		Return SourceAssembly.GetManifestResourceStream(manifestResourceName)
	End Function

	Public Shared Function LoadImage(SourceAssembly As Assembly, IconResourceName As String, ContainingNamespace As String) As Image
		Dim userImage As Image = Nothing


		' Using accepts a Nothing stream, so a missing resource skips disposal and the If leaves
		' the result as Nothing.
		Using imageStream As Stream = OpenImageStream(SourceAssembly, IconResourceName, ContainingNamespace)
			If imageStream IsNot Nothing Then
				userImage = Image.FromStream(imageStream)
			End If
		End Using

		Return userImage
	End Function


	Public Shared Function LoadIcon(SourceAssembly As Assembly, IconResourceName As String, ContainingNamespace As String) As Icon
		Dim icon As Icon = Nothing

		' This follows the LoadImage pattern; a stream that is not valid icon data makes the Icon
		' constructor throw instead of returning Nothing.
		Using iconStream As Stream = OpenImageStream(SourceAssembly, IconResourceName, ContainingNamespace)
			If iconStream IsNot Nothing Then
				icon = New Icon(iconStream)
			End If
		End Using

		Return icon
	End Function

End Class
