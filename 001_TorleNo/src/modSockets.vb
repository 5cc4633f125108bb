Option Strict Off
Option Explicit On
Module modSockets
' ====================================
' Winsock code
' ====================================
Public Const WS_VERSION_REQD As Short = &H101s
Public Const AF_INET As Short = 2
Public Const IPPROTO_TCP As Short = 6
Public Const SOCK_STREAM As Short = 1

'Win API definitions
Public Const FIONREAD As Integer = &H4004667F
''' <summary>
''' Returned as the failure result by bind, socketconnect and ioctlsocket; the reason is then read
''' with WSAGetLastError.
''' </summary>
Public Const SOCKET_ERROR As Short = -1

''' <summary>
''' WSAStartup fills this through its ByRef argument; VBFixedArray and Initialize size the byte
''' arrays by VB upper bound, so 256 gives 257 elements, 0 to 256.
''' </summary>
Public Structure WSADATA
    Dim Version As Short
    Dim HighVersion As Short
    <VBFixedArray(256)> Dim Description() As Byte
    <VBFixedArray(128)> Dim SystemStatus() As Byte
    Dim MaxSockets As Short
    Dim MaxUDPdg As Short
    Dim pVendorInfo As Integer

    Public Sub Initialize()
        ReDim Description(256)
        ReDim SystemStatus(128)
    End Sub
End Structure

Public Structure SOCKADDR_IN
    Dim sin_family As Short
    Dim sin_port As Short
    Dim sin_addr As Integer
    ''' <summary>
    ''' MarshalAs fixes sin_zero at eight characters passed inline, so the marshalled structure has
    ''' a fixed size to give as namelen.
    ''' </summary>
    <VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8)> Dim sin_zero() As Char
End Structure

Public Declare Function WSAGetLastError Lib "WSOCK32.DLL" () As Integer

Public Declare Function WSAStartup Lib "wsock32" (ByVal wVersionRequired As Integer, ByRef lpWSAData As WSADATA) As Integer

Public Declare Function WSACleanup Lib "wsock32" () As Integer

Public Declare Function Socket Lib "wsock32" Alias "socket" (ByVal af As Integer, ByVal s_type As Integer, ByVal Protocol As Integer) As Integer

Public Declare Function closesocket Lib "wsock32" (ByVal s As Integer) As Integer

''' <summary>
''' Puts a port into network byte order for sin_port; the Short result keeps the bit pattern, so
''' ports above 32767 read as negative.
''' </summary>
Public Declare Function htons Lib "wsock32" (ByVal hostshort As Integer) As Short

Public Declare Function bind Lib "wsock32" (ByVal s As Integer, ByRef addr As SOCKADDR_IN, ByVal namelen As Integer) As Integer

''' <summary>
''' Returns WSAStartup's code unchanged, zero on success; the filled WSADATA is dropped when the
''' function ends.
''' </summary>
Public Function WinsockStart() As Integer
Dim WSAData As WSADATA
    WinsockStart = WSAStartup(WS_VERSION_REQD, WSAData)
End Function

Public Declare Function inet_addr Lib "wsock32" (ByVal cp As String) As Integer

Public Declare Function socketconnect Lib "wsock32" Alias "connect" (ByVal s As Integer, ByRef addr As SOCKADDR_IN, ByVal namelen As Integer) As Integer

''' <summary>
''' With FIONREAD as cmd, argp receives the number of bytes waiting to be read.
''' </summary>
Public Declare Function ioctlsocket Lib "wsock32" (ByVal s As Integer, ByVal cmd As Integer, ByRef argp As Integer) As Short

End Module
