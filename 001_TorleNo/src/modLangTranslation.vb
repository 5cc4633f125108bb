' Checks whether a named web application is registered as an ASPX application by reading its
' ApplicationType under REG_KEY_CYLATIA; the constants name the applications that can be checked.
Option Strict Off
Option Explicit On 
Module modLangTranslation
	
	Public gApplication As String
	
	Public Const WEBMAIL As String = "WebMail"
	Public Const WEBADMIN As String = "WebAdmin"
	Public Const NET_WEBMAIL As String = "NETWebMail"
	Public Const NET_WEBADMIN As String = "NETWebAdmin"
	Public Const REG_KEY_CYLATIA As String = "SOFTWARE\CylaTia\CylaTia\"
	
	Public Function NETWebAppInstalled(ByVal sApp As String) As Boolean
		' The key ends in a backslash, so sApp such as NETWebMail is appended directly; an absent
		' value gives the empty default and False.
		If GetRegistryString(REG_KEY_CYLATIA & sApp, "ApplicationType", "") = "ASPX" Then
			Return True
		Else
			Return False
		End If
	End Function
End Module
