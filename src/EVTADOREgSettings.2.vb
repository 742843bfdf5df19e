Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module EVTADOREgSettings

    ''' <summary>
    ''' Win32 codes: the success results, the REG_SZ value type, the key access masks and the
    ''' dwPlatformId values that GetVersionEx reports.
    ''' </summary>
    Private Const NO_ERROR As Integer = 0
    Private Const ERROR_SUCCESS As Integer = 0
    Private Const REG_SZ As Integer = 1
    Private Const KEY_QUERY_VALUE As Integer = &H1
    Private Const KEY_ALL_ACCESS As Integer = &HF003F
    Private Const VER_PLATFORM_WIN32s As Integer = 0
    Private Const VER_PLATFORM_WIN32_WINDOWS As Integer = 1
    Private Const VER_PLATFORM_WIN32_NT As Integer = 2
    Private Const VER_PLATFORM_WIN32_CE As Integer = 3

    ''' <summary>
    ''' The layout follows Win32. dwOSVersionInfoSize must hold the structure's size before
    ''' GetVersionExA is called, and szCSDVersion is marshalled as an inline 128-character buffer.
    ''' </summary>
    Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Dim szCSDVersion As String
    End Structure

    ''' <summary>
    ''' The A aliases pass strings as ANSI, and key handles are passed as 32-bit Integer.
    ''' </summary>
    Private Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    Private Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
    Private Declare Function RegDeleteValueEx Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hKey As Integer, ByVal lpValueName As String) As Integer
    Private Declare Function GetVersionExA Lib "kernel32" (ByRef lpVersionInformation As OSVERSIONINFO) As Short

    ' Reads a string value under hKeyRoot (HKEY_LOCAL_MACHINE here); False when the key or value is missing.
    Public Function GetRegKeyValue(ByVal hKeyRoot As Integer, ByVal sKeyPath As String, ByVal sValueName As String, ByRef sValue As String) As Boolean
        Dim oKey As Microsoft.Win32.RegistryKey
        Dim oValue As Object
        On Error GoTo GetRegKeyValueError
        ' Any other root, not only HKEY_CURRENT_USER, reads the current user hive.
        If hKeyRoot = HKEY_LOCAL_MACHINE Then
            ' Opens the key read-only; a missing key gives Nothing rather than an error.
            oKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(sKeyPath)
        Else
            oKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(sKeyPath)
        End If
        If oKey Is Nothing Then Return False
        oValue = oKey.GetValue(sValueName)
        oKey.Close()
        If oValue Is Nothing Then Return False
        ' CStr also turns a DWORD value into text, for example 5 into "5". On every False path
        ' sValue keeps what the caller passed.
        sValue = CStr(oValue)
        Return True
' Errors such as denied access, or a value CStr cannot convert like a multi-string array, end here
' and return False.
GetRegKeyValueError:
        Return False
    End Function

End Module
