' Stand-in for the scripting runtime's FileSystemObject (Scripting), a COM library that cannot be
' had here: the members its callers use, handing on to System.IO. It takes the Windows paths that
' its callers build, with backslashes, and turns them into paths of this system.
Imports System.IO
Imports System.Text
Imports System.Collections.Generic

Namespace Scripting

    Public Enum IOMode
        ForReading = 1
        ForWriting = 2
        ForAppending = 8
    End Enum

    Public Enum Tristate
        TristateTrue = -1
        TristateFalse = 0
        TristateUseDefault = -2
        TristateMixed = -2
    End Enum

    Public Class FileSystemObject

        Friend Shared Function LocalPath(ByVal FilePath As String) As String
            Return FilePath.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>
        ''' Opens a text file to read, write (emptied first) or append to; a missing file is made
        ''' only when Create is True. Format TristateTrue means Unicode, else the system's code page.
        ''' </summary>
        Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As IOMode = IOMode.ForReading, Optional ByVal Create As Boolean = False, Optional ByVal Format As Tristate = Tristate.TristateFalse) As TextStream
            Dim FilePath As String = LocalPath(FileName)
            If Not System.IO.File.Exists(FilePath) And (IOMode = IOMode.ForReading Or Not Create) Then
                Throw New FileNotFoundException("File not found", FileName)
            End If
            Dim Encoding As Encoding = If(Format = Tristate.TristateTrue, Encoding.Unicode, Encoding.Default)
            If IOMode = IOMode.ForReading Then Return New TextStream(New StreamReader(FilePath, Encoding))
            Return New TextStream(New StreamWriter(FilePath, IOMode = IOMode.ForAppending, Encoding))
        End Function

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return System.IO.File.Exists(LocalPath(FileSpec))
        End Function

        ''' <summary>
        ''' The file at a path, which is not checked here.
        ''' </summary>
        Public Function GetFile(ByVal FilePath As String) As File
            Return New File(LocalPath(FilePath))
        End Function

        ''' <summary>
        ''' The last part of a path, e.g. "C:\Bin\a.map" gives "a.map".
        ''' </summary>
        Public Function GetFileName(ByVal PathSpec As String) As String
            Return System.IO.Path.GetFileName(LocalPath(PathSpec))
        End Function

    End Class

    Public Class TextStream
        Private ReadOnly Reader As TextReader
        Private ReadOnly Writer As TextWriter

        Friend Sub New(ByVal Reader As TextReader)
            Me.Reader = Reader
        End Sub

        Friend Sub New(ByVal Writer As TextWriter)
            Me.Writer = Writer
        End Sub

        Public Function ReadAll() As String
            Return Reader.ReadToEnd()
        End Function

        ''' <summary>
        ''' Writes the text and a CR LF line end.
        ''' </summary>
        Public Sub WriteLine(Optional ByVal Text As String = "")
            Writer.Write(Text & ControlChars.CrLf)
        End Sub

        Public Sub Close()
            If Reader IsNot Nothing Then Reader.Close()
            If Writer IsNot Nothing Then Writer.Close()
        End Sub
    End Class

    Public Class File
        Private ReadOnly FilePath As String

        Friend Sub New(ByVal FilePath As String)
            Me.FilePath = FilePath
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return System.IO.Path.GetFileName(FilePath)
            End Get
        End Property

        Public ReadOnly Property Path() As String
            Get
                Return FilePath
            End Get
        End Property

        Public ReadOnly Property ParentFolder() As Folder
            Get
                Return New Folder(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(FilePath)))
            End Get
        End Property
    End Class

    Public Class Folder
        Private ReadOnly FolderPath As String

        Friend Sub New(ByVal FolderPath As String)
            Me.FolderPath = FolderPath
        End Sub

        ''' <summary>
        ''' The files in the folder (not in its subfolders).
        ''' </summary>
        Public ReadOnly Property Files() As IEnumerable(Of File)
            Get
                Return Directory.GetFiles(FolderPath).Select(Function(FilePath) New File(FilePath)).ToList
            End Get
        End Property
    End Class

End Namespace
