' Supplies shared configuration for the mail programs: the .TAB file names, the product name,
' directories read from the registry, the computer name, the CPU count, long path names and
' feature checks. Each directory getter builds a key under SOFTWARE\CylaTia\CylaTia from
' GetAppCompanyName and GetClientLibraryName. It reads that key through GetRegistryString and
' turns any raised error into a fixed fallback. FeatureEnabled reads the registration product code
' through GetRegistryLong and also compares the shared TalneVel field, so that field's value at
' call time decides three of the feature ids. GetRegistryString and GetRegistryLong read through
' Microsoft.Win32.Registry under HKEY_LOCAL_MACHINE rather than through the declared advapi32
' functions.
Imports VB = Microsoft.VisualBasic
Module modConfig
	
	'Security Attributes for RegCreateKeyEx
	Private Structure SECURITY_ATTRIBUTES
		''' <summary>
		''' The descriptor pointer is held as a 32-bit Integer, matching the layout a 32-bit process
		''' passes to RegCreateKeyEx.
		''' </summary>
		Dim nLength As Integer
		Dim lpSecurityDescriptor As Integer
		Dim bInheritHandle As Boolean
	End Structure
	
	'System info for number of CPU calls
	Private Structure SYSTEM_INFO
		''' <summary>
		''' Fields must stay in this order because GetSystemInfo fills the structure by position;
		''' the address fields are 32-bit Integers, and GetNumCPUs reads only dwNumberOfProcessors.
		''' </summary>
		Dim dwOemID As Integer
		Dim dwPageSize As Integer
		Dim lpMinimumApplicationAddress As Integer
		Dim lpMaximumApplicationAddress As Integer
		Dim dwActiveProcessorMask As Integer
		Dim dwNumberOfProcessors As Integer
		Dim dwProcessorType As Integer
		Dim dwAllocationGranularity As Integer
		Dim dwReserved As Integer
	End Structure
	
	'=== Win API Functions ====================================
	Private Declare Function GetComputerName Lib "kernel32"  Alias "GetComputerNameA"(ByVal lpBuffer As String, ByRef nSize As Integer) As Integer
	
	'*************************
	'These are the Registry constants used by the registry function calls
	'*************************
	Private Const KEY_READ As Integer = &H20019
	Private Const KEY_ALL_ACCESS As Integer = &H3F
	Private Const S_OK As Short = 0
	Private Const REG_DWORD As Short = 4
	Public Const REG_SZ As Short = 1
	Public Const REG_EXPAND_SZ As Short = 2
	
	Private Const REG_OPTION_NON_VOLATILE As Short = 0
	Private Const READ_CONTROL As Integer = &H20000
	Private Const KEY_QUERY_VALUE As Integer = &H1
	Private Const KEY_SET_VALUE As Integer = &H2
	Private Const KEY_CREATE_SUB_KEY As Integer = &H4
	Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
	Private Const KEY_NOTIFY As Integer = &H10
	Private Const KEY_CREATE_LINK As Integer = &H20
	Private Const KEY_WRITE As Single = 131078
	Private Const KEY_EXECUTE As Integer = &H20019
	
	'Reg Key ROOT Types...which hive are you using?
	Private Const HKEY_CLASSES_ROOT As Integer = &H80000000
	Private Const HKEY_CURRENT_USER As Integer = &H80000001
	Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Private Const HKEY_USERS As Integer = &H80000003
	Private Const HKEY_PERFORMANCE_DATA As Integer = &H80000004
	
	'Error codes returned by RegOpenKeyEx()
	Private Const ERROR_NONE As Short = 0
	Private Const ERROR_BADKEY As Short = 2
	Private Const ERROR_ACCESS_DENIED As Short = 8
	Private Const ERROR_SUCCESS As Short = 0
	
	' Constants specifying if you're looking for ANY feature, or a
	' particular feature.  Making this nice and flexible.
	Public Const gFeature_Any As Short = 0
	Public Const gFeature_IIS As Short = 1
	Public Const gFeature_FTP As Short = 2
	Public Const gFeature_HTMLReports As Short = 3
	
	Private Declare Function RegOpenKeyEx Lib "advapi32.dll"  Alias "RegOpenKeyExA"(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
	''' <summary>
	''' The same RegQueryValueExA entry is declared three ways so that lpData can be passed in
	''' different forms: as a raw pointer value (ByVal Integer, for example 0 to ask only for the
	''' size in lpcbData), as an ANSI string buffer, or by reference to an Integer that receives a
	''' DWORD.
	''' </summary>
	Private Declare Function RegQueryValueExNULL Lib "advapi32.dll"  Alias "RegQueryValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
	Private Declare Function RegQueryValueExString Lib "advapi32.dll"  Alias "RegQueryValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	Private Declare Function RegCloseKey Lib "advapi32.dll"  Alias "RegCloseKey"(ByVal hKey As Integer) As Integer
	Private Declare Function RegQueryValueExLong Lib "advapi32.dll"  Alias "RegQueryValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
	Private Declare Sub GetSystemInfo Lib "kernel32"  Alias "GetSystemInfo"(ByRef lpSystemInfo As SYSTEM_INFO)
	Private Declare Function RegCreateKeyEx Lib "Advapi32"  Alias "RegCreateKeyExA"(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
	''' <summary>
	''' RegSetValueExA is likewise declared twice: here the data is an ANSI string passed by value,
	''' and below it is an Integer passed by reference, with cbData giving the byte count of the
	''' data in each case.
	''' </summary>
	Private Declare Function RegSetValueEx Lib "Advapi32"  Alias "RegSetValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpData As String, ByVal cbData As Integer) As Integer
	Private Declare Function RegSetValueExLong Lib "advapi32.dll"  Alias "RegSetValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer
	Public Declare Function RegDeleteKey Lib "advapi32.dll"  Alias "RegDeleteKeyA"(ByVal hKey As Integer, ByVal lpSubKey As String) As Integer
	Public Declare Function RegDeleteValue Lib "advapi32.dll"  Alias "RegDeleteValueA"(ByVal hKey As Integer, ByVal lpValueName As String) As Integer
	'*******************************************************************************
	
	' API Calls, as well as CylaTia general type routines.
	' Contains the following main areas of functionality:
	'   - Registry API Calls
	'   - Registry Helper routines  (functions to read and update keys)
	
	Public gDebug As Integer
	''' <summary>
	''' Bare file names without a directory part.
	''' </summary>
	Public Const gMailBoxRedirFileName As String = "MAILBOX-REDIR.TAB"
	Public Const gAddressMapFileName As String = "ALIASES.TAB"
	Public Const gSMTPDomainsFileName As String = "SMTPDOMAINS.TAB"
	Public Const gSMTPAccessFileName As String = "SMTPACCESS.TAB"
	Public Const gPOPAccountsFileName As String = "POPAccounts.TAB"
	Public Const gSMTPBlockSenderFileName As String = "SMTP-BLOCK.TAB"
	Public Const gDomainRedirFileName As String = "DOMAIN-REDIR.TAB"
	
	Public gInDebugMode As Boolean
	
	Public Const gSendNewMessagesImmediately As Boolean = True
	
	Function SetRegistryString(ByVal sKeyName As String, ByVal szValueName As String, ByVal szValue As String) As Integer
		
		Dim lCreateKeyReturn As Integer
		GoTo ExitRoutine
		
ExitRoutine: 
		SetRegistryString = lCreateKeyReturn
	End Function
	
	'*****************************************************************************
	' Client library name.
	'*****************************************************************************
	Public Function GetClientLibraryName() As String
		
		GetClientLibraryName = "CylaTia"
	End Function
	
	'*****************************************************************************
	' Retrieves the path of the outgoing message queue.
	'*****************************************************************************
	Public Function GetOutgoingMessageQueue() As String
		On Error GoTo ErrorTrap
		' Both name functions return CylaTia, so the key read is SOFTWARE\CylaTia\CylaTia. Any
		' error from the read is caught and replaced by the fallback below.
		GetOutgoingMessageQueue = GetRegistryString("SOFTWARE\" & GetAppCompanyName() & "\" & GetClientLibraryName(), "SMTPOutgoingMessageQueue", "")
Exit Function
ErrorTrap: 
		Err.Clear()
		' Reached only when the read raises an error; a key or value that simply does not exist
		' returns the empty default given to GetRegistryString, not this text.
		GetOutgoingMessageQueue = "Default Value"
	End Function
	
	'*****************************************************************************
	' Retrieves the configuration directory.
	'*****************************************************************************
	Public Function GetMailConfigDirectory() As String
		On Error GoTo ErrorTrap
		GetMailConfigDirectory = GetRegistryString("SOFTWARE\" & GetAppCompanyName() & "\" & GetClientLibraryName(), "Configuration Directory", "")
Exit Function
ErrorTrap: 
		Err.Clear()
		' Same error fallback as the queue getter, so an empty result means the value was absent
		' while this literal means the read failed.
		GetMailConfigDirectory = "Default Value"
	End Function
	
	'*****************************************************************************
	' Retrieves the application path for the binaries.
	'*****************************************************************************
	Public Function GetApplicationDirectory() As String
		On Error GoTo ErrorTrap
		GetApplicationDirectory = GetRegistryString("SOFTWARE\" & GetAppCompanyName() & "\" & GetClientLibraryName(), "Application Directory", "")
Exit Function
ErrorTrap: 
		Err.Clear()
		' Unlike the getters above, the error fallback here is a usable install path; an absent
		' value still comes back empty.
		GetApplicationDirectory = "C:\Program Files\CylaTia\Bin"
	End Function
	
	'*****************************************************************************
	' Retrieves the data directory.
	'*****************************************************************************
	Public Function GetDataDirectory() As String
		On Error GoTo ErrorTrap
		GetDataDirectory = GetRegistryString("SOFTWARE\" & GetAppCompanyName() & "\" & GetClientLibraryName(), "Data Directory", "")
Exit Function
ErrorTrap: 
		Err.Clear()
		' This fallback is the parent of the binaries fallback in GetApplicationDirectory.
		GetDataDirectory = "C:\Program Files\CylaTia"
	End Function
	
	'*****************************************************************************
	' Retrieves the connector root directory.
	'*****************************************************************************
	Public Function GetConnectorRootDirectory() As String
		On Error GoTo ErrorTrap
		' Reads from the Connectors subkey, one level below the other settings; its error fallback
		' is empty, so callers cannot tell a failed read from an absent value.
		GetConnectorRootDirectory = GetRegistryString("SOFTWARE\" & GetAppCompanyName() & "\" & GetClientLibraryName() & "\Connectors", "Connector Root Directory", "")
Exit Function
ErrorTrap: 
		Err.Clear()
		GetConnectorRootDirectory = ""
	End Function
	
	'*****************************************************************************
	' Retrieves the name of this computer.
	'*****************************************************************************
	Public Function GetNodeName() As String
		Dim lNodeLen As Integer
		Dim sNodeBuffer As String
		' 41 spaces serve as the output buffer, and its length goes to GetComputerName as the
		' capacity.
		sNodeBuffer = VB.Space(41)
		lNodeLen = Len(sNodeBuffer)
		
		' lNodeLen is passed by reference: it enters as 41 and comes back as the number of
		' characters written, so for an 8-character name Left keeps 8 and drops the padding; a
		' zero return means failure and gives an empty name.
		If GetComputerName(sNodeBuffer, lNodeLen) Then
			GetNodeName = Left(sNodeBuffer, lNodeLen)
		Else
			GetNodeName = ""
		End If
		
	End Function
	
	'  Backward compatibility and for legacy reasons only.
	Public Function GetAppCompanyName() As String
		
		GetAppCompanyName = "CylaTia"
	End Function
	
	'*****************************************************************************
	' Translate an 8.3 filename into a long file name.
	'*****************************************************************************
	Public Function GetLongFilename(ByVal sShortName As String) As String
		Dim iSlash As Short
		Dim sPart As String
		
		GetLongFilename = ""
		
		' Appending a slash makes the last component end with one like the others; the search
		' starts at position 4 to skip the root slash of a drive path such as C:\, so the input is
		' expected in drive-letter form.
		sShortName = sShortName & "\"
		iSlash = InStr(4, sShortName, "\")
		
		' InStr returns 0 when no slash remains, which While treats as False and ends the loop.
		While iSlash
			' Dir on the path up to each slash returns the long name of its last component, and
			' the hidden, system and directory attributes let folders be found. For
			' C:\PROGRA~1\CYLATIA the first pass looks up C:\PROGRA~1 (slash at 12) and the second
			' C:\PROGRA~1\CYLATIA (slash at 20), giving \Program Files and then \CylaTia.
			sPart = Dir(Left(sShortName, iSlash - 1), VB.FileAttribute.Hidden Or VB.FileAttribute.System Or VB.FileAttribute.Directory)
			' Any component that can't be found makes the whole result empty rather than a partial
			' path.
			If sPart = "" Then
				GetLongFilename = ""
				Exit Function
			End If
			
			GetLongFilename = GetLongFilename & "\" & sPart
			iSlash = InStr(iSlash + 1, sShortName, "\")
		End While
		
		' This puts back the drive letter and colon that the loop skipped, giving C: followed by
		' \Program Files\CylaTia in the example above.
		GetLongFilename = Left(sShortName, 2) & GetLongFilename
	End Function
	
	''' <summary>
	''' No return type is declared, so the count comes back as an Object holding an Integer.
	''' </summary>
	Public Function GetNumCPUs()
		Dim objSys As SYSTEM_INFO
		
		GetSystemInfo(objSys)
		GetNumCPUs = objSys.dwNumberOfProcessors
		
	End Function
	
	Public Function FeatureEnabled(ByVal FeatureId As Integer) As Boolean
		Dim ProductCode As Integer
		
		' A missing key or value gives 0, which falls to the False branch for gFeature_Any.
		ProductCode = GetRegistryLong("SOFTWARE\CylaTia\CylaTia\Registration", "Product Code")
		
		'check which feature is being checked
		Select Case FeatureId
			'IIS functionality
			Case gFeature_IIS
				' The IIS, FTP and HTML report ids ignore ProductCode and are enabled only when
				' TalneVel equals 1; the second = is a comparison whose Boolean result is
				' assigned.
				FeatureEnabled = TalneVel = 1
				'FTP functionality
			Case gFeature_FTP
				FeatureEnabled = TalneVel = 1
				'HTML Reports functionality
			Case gFeature_HTMLReports
				FeatureEnabled = TalneVel = 1
				'Any functionality
			Case gFeature_Any
				' Only product codes 200 and 300 enable the Any check; for example, a code of 0
				' from an absent value returns False.
				If ProductCode = 200 Then
					FeatureEnabled = True
				ElseIf ProductCode = 300 Then 
					FeatureEnabled = True
				Else
					FeatureEnabled = False
				End If
				'Invalid feature passed in... assume it is available
			Case Else
				' Any id not listed, such as 7, is reported as enabled.
				FeatureEnabled = True
		End Select
	End Function
	
	'*****************************************************************************
	' Feature level of the product's registration, compared with 1 by FeatureEnabled.
	'*****************************************************************************
	Public TalneVel As Integer
	
	'*****************************************************************************
	' Reads a string value under HKEY_LOCAL_MACHINE; sDefault when it is absent.
	'*****************************************************************************
	Public Function GetRegistryString(ByVal sKeyName As String, ByVal szValueName As String, ByVal sDefault As String) As String
		GetRegistryString = CStr(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\" & sKeyName, szValueName, sDefault))
		' Registry.GetValue returns sDefault when only the value is missing, but Nothing when the
		' key itself does not exist; CStr keeps Nothing, so this line gives sDefault in both
		' cases.
		If GetRegistryString Is Nothing Then GetRegistryString = sDefault
	End Function
	
	'*****************************************************************************
	' Reads a number under HKEY_LOCAL_MACHINE; 0 when it is absent.
	'*****************************************************************************
	Public Function GetRegistryLong(ByVal sKeyName As String, ByVal szValueName As String) As Integer
		' A missing key makes GetValue return Nothing, which CInt also turns into 0, so a missing
		' key and a missing value give the same result.
		GetRegistryLong = CInt(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\" & sKeyName, szValueName, 0))
	End Function
End Module
