' Declares Win32 constants, structures and advapi32, kernel32, shell32 and user32 imports for
' registry reads, profile strings, launching documents, OS version checks, settings-change
' broadcasts and folder change notifications. The module keeps no state, and each import binds to
' an ANSI (A-suffixed) entry point, so strings are marshaled as ANSI. Registry access runs open
' key, then query value, then close key: the handle from RegOpenKey or RegOpenKeyEx is passed to
' the query functions and finally to RegCloseKey. FindFirstChangeNotification reports failure as
' INVALID_HANDLE_VALUE, and a valid handle is released with FindCloseChangeNotification.
Option Explicit On 

Module sfWinAPI
    ' Win32-API Approximately
    ' Modified for Visual Basic 7.0
    '
    ' Win32-API Registry Access
    '
    ' HKEY_CLASSES_ROOT                             (&H80000000)
    ' HKEY_CURRENT_USER                             (&H80000001)
    ' HKEY_LOCAL_MACHINE                            (&H80000002)
    ' HKEY_USERS                                    (&H80000003)
    '
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    ''' <summary>
    ''' In VB, hex literals above &amp;H7FFFFFFF are negative Integers, so these root handles carry
    ''' the exact 32-bit pattern the API expects; for example, &amp;H80000002 is -2147483646.
    ''' </summary>
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_USERS As Integer = &H80000003
    '
    Public Const REG_OPTION_NON_VOLATILE As Integer = 0
    '
    ' REGSAM Values
    '
    Public Const KEY_QUERY_VALUE As Integer = &H1
    ''' <summary>
    ''' Access rights are single bits combined with Or. KEY_ALL_ACCESS below adds up to
    ''' 1+2+4+8+16+32 = &amp;H3F, which covers only these six key-specific bits.
    ''' </summary>
    Public Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Public Const KEY_NOTIFY As Integer = &H10
    Public Const KEY_CREATE_SUB_KEY As Integer = &H4
    Public Const KEY_CREATE_LINK As Integer = &H20
    Public Const KEY_SET_VALUE As Integer = &H2
    Public Const KEY_ALL_ACCESS As Integer = KEY_QUERY_VALUE Or KEY_SET_VALUE Or _
                                             KEY_CREATE_SUB_KEY Or KEY_ENUMERATE_SUB_KEYS Or _
                                             KEY_NOTIFY Or KEY_CREATE_LINK               ' KEY_QUERY_VALUE, KEY_SET_VALUE, ...
    '
    ' KEY_READ = ((STANDARD_RIGHTS_READ | KEY_QUERY_VALUE | KEY_ENUMERATE_SUB_KEYS | KEY_NOTIFY) & (~SYNCHRONIZE))
    '
    Public Const KEY_READ As Integer = &H19
    '
    ' KEY_WRITE = ((STANDARD_RIGHTS_WRITE | KEY_SET_VALUE | KEY_CREATE_SUB_KEY) & (~SYNCHRONIZE))
    '
    ' Modified as per win32.inc
    '
    Public Const KEY_WRITE As Integer = &H6
    '
    Public Const ERROR_SUCCESS As Short = 0
    '
    Public Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
    ''' <summary>
    ''' Values of dwPlatformId returned in OSVERSIONINFO: 1 for the Windows 95 family and 2 for the
    ''' NT family.
    ''' </summary>
    Public Const VER_PLATFORM_WIN32_NT As Short = 2
    '
    Public Const WM_WININICHANGE As Short = &H1A
    Public Const HWND_BROADCAST As Short = &HFFFFS
    ''' <summary>
    ''' Value for the fuFlags parameter of SendMessageTimeout; zero selects no extra SMTO options.
    ''' </summary>
    Public Const SMTO_NORMAL As Short = &H0
    '
    Public Const SW_HIDE As Short = 0
    ''' <summary>
    ''' Show-window codes for the nShowCmd parameter of ShellExecute. Several names share a value:
    ''' SW_NORMAL and SW_SHOWNORMAL are both 1, and SW_MAXIMIZE and SW_SHOWMAXIMIZED are both 3.
    ''' SW_MAX marks the highest code, 11.
    ''' </summary>
    Public Const SW_SHOWNORMAL As Short = 1
    Public Const SW_NORMAL As Short = 1
    Public Const SW_SHOWMINIMIZED As Short = 2
    Public Const SW_SHOWMAXIMIZED As Short = 3
    Public Const SW_MAXIMIZE As Short = 3
    Public Const SW_SHOWNOACTIVATE As Short = 4
    Public Const SW_SHOW As Short = 5
    Public Const SW_MINIMIZE As Short = 6
    Public Const SW_SHOWMINNOACTIVE As Short = 7
    Public Const SW_SHOWNA As Short = 8
    Public Const SW_RESTORE As Short = 9
    Public Const SW_SHOWDEFAULT As Short = 10
    Public Const SW_FORCEMINIMIZE As Short = 11
    Public Const SW_MAX As Short = 11
    '
    ' Win32-API for hannodir
    '
    Public Const FILE_NOTIFY_CHANGE_FILE_NAME As Integer = &H1
    ''' <summary>
    ''' Filter bits for the FilterFlags parameter of FindFirstChangeNotification, combined with Or;
    ''' for example, watching name and last-write changes together gives &amp;H1 Or &amp;H10 =
    ''' &amp;H11.
    ''' </summary>
    Public Const FILE_NOTIFY_CHANGE_DIR_NAME As Integer = &H2
    Public Const FILE_NOTIFY_CHANGE_ATTRIBUTES As Integer = &H4
    Public Const FILE_NOTIFY_CHANGE_SIZE As Integer = &H8
    Public Const FILE_NOTIFY_CHANGE_LAST_WRITE As Integer = &H10
    Public Const FILE_NOTIFY_CHANGE_SECURITY As Integer = &H100
    '
    Public Const INVALID_HANDLE_VALUE As Integer = -1
    '
    ' Win32-API Registry Access
    '
    ' RegOpenKey  (htmlhelp.ocx)
    '
    Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" ( _
        ByVal hKey As Integer, _
        ByVal lpSubKey As String, _
        ByRef phkResult As Integer) As Integer
    '
    ' RegOpenKeyEx  (WINDOWS)
    '
    Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" ( _
        ByVal hKey As Integer, _
        ByVal lpSubKey As String, _
        ByVal ulOptions As Integer, _
        ByVal samDesired As Integer, _
        ByRef phkResult As Integer) As Integer
    '
    ' RegQueryValue  (htmlhelp.ocx)
    '
    Declare Function RegQueryValue Lib "advapi32.dll" Alias "RegQueryValueA" ( _
        ByVal hKey As Integer, _
        ByVal lpSubKey As String, _
        ByVal lpValue As String, _
        ByRef lpcbValue As Integer) As Integer
    '
    ' RegQueryValueEx (DWORD)
    '
    Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" ( _
        ByVal hKey As Integer, _
        ByVal lpValueName As String, _
        ByVal lpReserved As Integer, _
        ByRef lpType As Integer, _
        ByRef lpData As Integer, _
        ByRef lpcbData As Integer) As Integer
    '
    ' RegCloseKey  (htmlhelp.ocx)
    '
    Declare Function RegCloseKey Lib "advapi32.dll" Alias "RegCloseKey" ( _
        ByVal hKey As Integer) As Integer
    '
    ' RegQueryValueEx (STRING)
    '
    Declare Function RegQueryValueExREG_SZ Lib "ADVAPI32" Alias "RegQueryValueExA" ( _
        ByVal hKey As Integer, _
        ByVal lpValueName As String, _
        ByVal lpReserved As Integer, _
        ByVal lpType As Integer, _
        ByVal lpData As String, _
        ByRef lpcbData As Integer) As Integer
    '
    Enum RegType
        ''' <summary>
        ''' Registry data types as reported in lpType. REG_DWORD data is read through
        ''' RegQueryValueEx into an Integer, with lpcbData set to 4. REG_SZ data goes through
        ''' RegQueryValueExREG_SZ, which needs a string already padded to the buffer size and
        ''' lpcbData set to that length. The API writes into the caller's buffer and updates
        ''' lpcbData with the bytes written, including the terminator.
        ''' </summary>
        REG_SZ = 1
        REG_DWORD = 4
    End Enum
    '
    ' Win32-API Structure
    '
    Structure OSVERSIONINFO
        ''' <summary>
        ''' The layout must match the native structure. dwOSVersionInfoSize has to be set to the
        ''' marshaled size before GetVersionEx is called, or the call fails.
        ''' </summary>
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        ''' <summary>
        ''' ByValTStr with SizeConst 128 embeds a fixed 128-character buffer inline. With ANSI
        ''' characters the marshaled size is 5 × 4 + 128 = 148 bytes.
        ''' </summary>
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> _
        Dim szCSDVersion As String
    End Structure
    '
    Structure SECURITY_ATTRIBUTES
        ''' <summary>
        ''' Three 4-byte fields make the structure 12 bytes, which is the size nLength carries.
        ''' lpSecurityDescriptor is a raw pointer held as Integer, and bInheritHandle is a Win32
        ''' BOOL, where nonzero means child processes inherit the handle.
        ''' </summary>
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure
    '
    ' Win32-API Misc.
    '
    Declare Function GetProfileString Lib "kernel32" Alias "GetProfileStringA" ( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As String, _
        ByVal nSize As Integer) As Integer
    '
    Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" ( _
        ByVal lpszSection As String, _
        ByVal lpszKeyName As String, _
        ByVal lpszString As String) As Integer
    '
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" ( _
        ByVal hwnd As Integer, _
        ByVal lpOperation As String, _
        ByVal lpFile As String, _
        ByVal lpParameters As String, _
        ByVal lpDirectory As String, _
        ByVal nShowCmd As Integer) As Integer
    '
    Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" ( _
        ByRef lpVersionInformation As OSVERSIONINFO) As Integer
    '
    Declare Function SendMessageTimeout_WINDOWS Lib "user32" Alias "SendMessageTimeoutA" ( _
        ByVal hwnd As Integer, _
        ByVal wMsg As Integer, _
        ByVal wParam As Integer, _
        ByVal Param As String, _
        ByVal fuFlags As Integer, _
        ByVal uTimeout As Integer, _
        ByRef lpdwResult As Integer) As Integer
    '
    Declare Function SendMessageTimeout_NT Lib "user32" Alias "SendMessageTimeoutA" ( _
        ByVal hwnd As Integer, _
        ByVal wMsg As Integer, _
        ByVal wParam As Integer, _
        ByVal Param As Integer, _
        ByVal fuFlags As Integer, _
        ByVal uTimeout As Integer, _
        ByRef lpdwResult As Integer) As Integer
    '
    ' Win32-API for hannodir
    '
    Declare Function GetTempFileName Lib "kernel32" Alias "GetTempFileNameA" ( _
        ByVal lpszPath As String, _
        ByVal lpPrefixString As String, _
        ByVal wUnique As Integer, _
        ByVal lpTempFileName As String) As Integer
    '
    Declare Function FindFirstChangeNotification Lib "kernel32" Alias "FindFirstChangeNotificationA" ( _
        ByVal PathName As String, _
        ByVal WatchSubTree As Integer, _
        ByVal FilterFlags As Integer) As Integer
    '
    Declare Function FindCloseChangeNotification Lib "kernel32" ( _
        ByVal hNotify As Integer) As Integer

End Module
