Imports System.IO
Imports Microsoft.Win32

Namespace Global.CylaTia.Core

    ''' <summary>
    ''' The product's folders, as its installer records them under
    ''' HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia.
    ''' </summary>
    Public NotInheritable Class CylaTiaConfiguration

        Private Const ConfigurationKey As String = "SOFTWARE\CylaTia\CylaTia"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The folder of the product's binaries; Nothing when it is not recorded.
        ''' </summary>
        Public Shared ReadOnly Property ApplicationDirectory() As DirectoryInfo
            Get
                Return ReadDirectory("Application Directory")
            End Get
        End Property

        ''' <summary>
        ''' The folder where the services write their logs and status files; Nothing when it is
        ''' not recorded.
        ''' </summary>
        Public Shared ReadOnly Property LoggingDirectory() As DirectoryInfo
            Get
                Return ReadDirectory("Logging Directory")
            End Get
        End Property

        Private Shared Function ReadDirectory(ByVal ValueName As String) As DirectoryInfo
            Dim Folder As String = TryCast(Registry.GetValue("HKEY_LOCAL_MACHINE\" & ConfigurationKey, ValueName, Nothing), String)
            If String.IsNullOrEmpty(Folder) Then Return Nothing
            Return New DirectoryInfo(Folder)
        End Function

    End Class

End Namespace
