' Stand-in for the mail server's administration library (CylaTia.Administration), which cannot be
' had here: the members its callers use, keeping the data in plain files in the configuration
' directory (registry value "Configuration Directory"):
'   POSTOFFICES.TAB  one postoffice a line: its name, then its domains, separated by tabs.
'   <table file>     a value table, one row a line: NAME=value pairs separated by tabs.
Imports Microsoft.Win32

Namespace CylaTia.Administration

    Friend Module Configuration

        Function ConfigurationFile(ByVal Name As String) As String
            Dim Folder As String = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia", "Configuration Directory", ""))
            Return Path.Combine(If(Folder, ""), Name)
        End Function

        ''' <summary>
        ''' The postoffices and their domains, each line split on tabs.
        ''' </summary>
        Function ReadPostoffices() As List(Of String())
            Dim FileName As String = ConfigurationFile("POSTOFFICES.TAB")
            If Not File.Exists(FileName) Then Return New List(Of String())
            Return File.ReadAllLines(FileName).Where(Function(Line) Line.Trim.Length > 0).Select(Function(Line) Line.Split(ControlChars.Tab)).ToList
        End Function

    End Module

    ''' <summary>
    ''' Enumerates the postoffices: FindFirstPostoffice / FindNextPostoffice return 1 and fill Name
    ''' while one is found.
    ''' </summary>
    Public Class Postoffice
        Public Account As String = ""
        Public Host As String = ""
        Public Name As String = ""
        Public Status As Integer

        Private Found As List(Of String())
        Private Position As Integer

        Public Function FindFirstPostoffice() As Integer
            Found = ReadPostoffices()
            Position = -1
            Return FindNextPostoffice()
        End Function

        Public Function FindNextPostoffice() As Integer
            Position += 1
            If Found Is Nothing OrElse Position >= Found.Count Then Return 0
            Name = Found(Position)(0)
            Return 1
        End Function
    End Class

    ''' <summary>
    ''' Enumerates the domains of the postoffice named by AccountName: FindFirstDomain /
    ''' FindNextDomain return 1 and fill DomainName while one is found.
    ''' </summary>
    Public Class Domain
        Public AccountName As String = ""
        Public Host As String = ""
        Public DomainName As String = ""
        Public AliasName As String = ""
        Public Status As Integer
        Public DomainRedirectionStatus As Integer
        Public DomainRedirectionHosts As String = ""

        Private Found As List(Of String)
        Private Position As Integer

        Public Function FindFirstDomain() As Integer
            Found = ReadPostoffices().Where(Function(Office) Office(0) = AccountName).SelectMany(Function(Office) Office.Skip(1)).Where(Function(Name) Name.Length > 0).ToList
            Position = -1
            Return FindNextDomain()
        End Function

        Public Function FindNextDomain() As Integer
            Position += 1
            If Found Is Nothing OrElse Position >= Found.Count Then Return 0
            DomainName = Found(Position)
            Return 1
        End Function
    End Class

    ''' <summary>
    ''' Tables of rows of named string properties, each kept in a file of the configuration
    ''' directory and reached through a handle. Changes reach the file on Save, so that a handle
    ''' opened later sees them; a handle closed unsaved loses them. Property names are not
    ''' case-sensitive. The functions return 1 on success.
    ''' </summary>
    Public Class ValueTable

        Private Class Table
            Public FileName As String
            Public Rows As New List(Of Dictionary(Of String, String))
            Public Current As Integer = -1

            Public ReadOnly Property Row() As Dictionary(Of String, String)
                Get
                    If Current < 0 OrElse Current >= Rows.Count Then Return Nothing
                    Return Rows(Current)
                End Get
            End Property

            Public Sub Write()
                File.WriteAllLines(FileName, Rows.Select(Function(Properties) String.Join(ControlChars.Tab, Properties.Select(Function(Pair) Pair.Key & "=" & Pair.Value))))
            End Sub
        End Class

        Private Shared ReadOnly Tables As New Dictionary(Of Long, Table)
        Private Shared LastHandle As Long

        Private Shared Function NewRow() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        End Function

        Public Shared Function ValueTable_OpenConfigFile(ByVal FileName As String, ByRef Handle As Long) As Integer
            Dim Opened As New Table With {.FileName = ConfigurationFile(FileName)}
            Try
                If File.Exists(Opened.FileName) Then
                    For Each Line As String In File.ReadAllLines(Opened.FileName)
                        Dim Row As Dictionary(Of String, String) = NewRow()
                        For Each Pair As String In Line.Split(ControlChars.Tab)
                            Dim Equals As Integer = Pair.IndexOf("="c)
                            If Equals > 0 Then Row(Pair.Substring(0, Equals)) = Pair.Substring(Equals + 1)
                        Next
                        Opened.Rows.Add(Row)
                    Next
                End If
            Catch ex As IOException
                Return 0
            End Try
            LastHandle += 1
            Handle = LastHandle
            Tables(Handle) = Opened
            Return 1
        End Function

        Public Shared Function ValueTable_SetRowByPropValue(ByVal PropertyName As String, ByVal Value As String, ByVal Handle As Long) As Integer
            Dim Opened As Table = Tables(Handle)
            For Index As Integer = 0 To Opened.Rows.Count - 1
                Dim Found As String = Nothing
                If Opened.Rows(Index).TryGetValue(PropertyName, Found) AndAlso Found = Value Then
                    Opened.Current = Index
                    Return 1
                End If
            Next
            Return 0
        End Function

        Public Shared Function ValueTable_AddRow(ByVal Handle As Long) As Integer
            Dim Opened As Table = Tables(Handle)
            Opened.Rows.Add(NewRow())
            Opened.Current = Opened.Rows.Count - 1
            Return 1
        End Function

        ''' <summary>
        ''' Reads a property of the current row into Value (empty when the row lacks it). The flag
        ''' is passed as False by every caller and not used here.
        ''' </summary>
        Public Shared Function ValueTable_GetStringProperty(ByVal PropertyName As String, ByRef Value As String, ByVal Flag As Boolean, ByVal Handle As Long) As Integer
            Dim Row As Dictionary(Of String, String) = Tables(Handle).Row
            If Row IsNot Nothing AndAlso Row.TryGetValue(PropertyName, Value) Then Return 1
            Value = ""
            Return 0
        End Function

        Public Shared Function ValueTable_SetStringProperty(ByVal PropertyName As String, ByVal Value As String, ByVal Handle As Long) As Integer
            Dim Opened As Table = Tables(Handle)
            If Opened.Row Is Nothing Then Return 0
            Opened.Row(PropertyName) = Value
            Return 1
        End Function

        Public Shared Function ValueTable_FindFirstRow(ByVal Handle As Long) As Integer
            Tables(Handle).Current = -1
            Return ValueTable_FindNextRow(Handle)
        End Function

        Public Shared Function ValueTable_FindNextRow(ByVal Handle As Long) As Integer
            Dim Opened As Table = Tables(Handle)
            Opened.Current += 1
            Return If(Opened.Row Is Nothing, 0, 1)
        End Function

        Public Shared Function ValueTable_DeleteRow(ByVal Handle As Long) As Integer
            Dim Opened As Table = Tables(Handle)
            If Opened.Row Is Nothing Then Return 0
            Opened.Rows.RemoveAt(Opened.Current)
            Opened.Current = -1
            Return 1
        End Function

        Public Shared Function ValueTable_Save(ByVal Handle As Long) As Integer
            Tables(Handle).Write()
            Return 1
        End Function

        Public Shared Function ValueTable_Close(ByVal Handle As Long) As Integer
            Return If(Tables.Remove(Handle), 1, 0)
        End Function

        ''' <summary>
        ''' Releases the handle; Close has already forgotten the table.
        ''' </summary>
        Public Shared Function ValueTable_Free(ByVal Handle As Long) As Integer
            Return 1
        End Function

    End Class

End Namespace
