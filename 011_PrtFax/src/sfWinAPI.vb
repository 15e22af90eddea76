''' <summary>
''' Win32 declarations and constants for the registry, profile strings, ShellExecute, OS version
''' queries, broadcast messages, temporary file names and directory change notifications. There is
''' no logic here, only entry points and values for other code to call. Several declarations bind
''' the same native export under different names so that one argument can be passed as either a
''' String buffer or an Integer.
''' </summary>
Module sfWinAPI
    ''' <summary>
    ''' Untyped hex literals with the high bit set are Integers, so &amp;H80000000 is -2147483648
    ''' and fits the Integer hKey parameters.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT = &H80000000
    Public Const HKEY_CURRENT_USER = &H80000001
    Public Const HKEY_LOCAL_MACHINE = &H80000002
    Public Const HKEY_USERS = &H80000003

    Public Const REG_OPTION_NON_VOLATILE = 0           ' Parameter is not passed (ignored) under Win95.

    Public Const KEY_QUERY_VALUE = &H1
    Public Const KEY_ENUMERATE_SUB_KEYS = &H8
    Public Const KEY_NOTIFY = &H10
    Public Const KEY_CREATE_SUB_KEY = &H4
    Public Const KEY_CREATE_LINK = &H20
    Public Const KEY_SET_VALUE = &H2
    Public Const KEY_ALL_ACCESS = &H3F
    ''' <summary>
    ''' 25 is 8 + 16 + 1 and 6 is 4 + 2, the flag sums named in the trailing comments.
    ''' </summary>
    Public Const KEY_READ = 25  '(KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY Or KEY_QUERY_VALUE)
    Public Const KEY_WRITE = 6  '(KEY_CREATE_SUB_KEY Or KEY_SET_VALUE)

    ''' <summary>
    ''' These values are the registry type codes returned through lpType.
    ''' </summary>
    Public Enum RegType
        REG_SZ = 1             ' String Value
        REG_DWORD = 4          ' Dword Value (32Bit Integer)
    End Enum

    Public Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

    Public Declare Function RegQueryValue Lib "advapi32.dll" Alias "RegQueryValueA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal lpValue As String, ByRef lpcbValue As Integer) As Integer
    ''' <summary>
    ''' Because lpData is a ByRef Integer, this form suits 4-byte DWORD values. lpcbData carries the
    ''' buffer size in and the byte count out.
    ''' </summary>
    Public Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer

    ''' <summary>
    ''' This is the same export with lpData as a String buffer. The caller must pre-size the string
    ''' and pass its length in lpcbData. Because lpType is ByVal, passing 0 skips the type output.
    ''' </summary>
    Public Declare Function RegQueryValueExREG_SZ Lib "ADVAPI32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByVal lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer 'Registry情報取り込み用

    ''' <summary>
    ''' lpReturnedString must already hold nSize characters. The return value is the number of
    ''' characters copied.
    ''' </summary>
    Public Declare Function GetProfileString Lib "kernel32" Alias "GetProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer) As Integer
    Public Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" (ByVal lpszSection As String, ByVal lpszKeyName As String, ByVal lpszString As String) As Integer

    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Public Const ERROR_SUCCESS As Short = 0

    'OSInfo(Win9x,WinNT)
    Public Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
    Public Const VER_PLATFORM_WIN32_NT As Short = 2

    ''' <summary>
    ''' dwOSVersionInfoSize must be set before GetVersionEx is called: 5 Integers plus 128 fixed
    ''' characters gives 148 bytes in the ANSI form.
    ''' </summary>
    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer

        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public szCSDVersion As String
    End Structure

    Public Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer
    ''' <summary>
    ''' Both names bind SendMessageTimeoutA and differ only in the lParam type, String here and
    ''' Integer below.
    ''' </summary>
    Public Declare Function SendMessageTimeout_WINDOWS Lib "user32" Alias "SendMessageTimeoutA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal Param As String, ByVal fuFlags As Integer, ByVal uTimeout As Integer, ByRef lpdwResult As Integer) As Integer
    Public Declare Function SendMessageTimeout_NT Lib "user32" Alias "SendMessageTimeoutA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal Param As Integer, ByVal fuFlags As Integer, ByVal uTimeout As Integer, ByRef lpdwResult As Integer) As Integer

    ''' <summary>
    ''' The S suffix types each literal as Short; &amp;H1A is 26.
    ''' </summary>
    Public Const WM_WININICHANGE As Short = &H1AS                            ' WM_SETTINGCHANGE
    Public Const HWND_BROADCAST As Short = &HFFFFS
    Public Const SMTO_NORMAL As Short = 0
    ''' <summary>
    ''' These show-command values are for nShowCmd. Several names share a value, such as SW_NORMAL =
    ''' SW_SHOWNORMAL = 1 and SW_MAX = SW_FORCEMINIMIZE = 11.
    ''' </summary>
    Public Const SW_HIDE As Short = 0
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

    ''' <summary>
    ''' nLength must hold the structure size, 12 bytes for these three Integers.
    ''' </summary>
    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    ''' <summary>
    ''' lpTempFileName must be pre-sized to receive the path. With wUnique 0, the function picks a
    ''' unique name and creates the file.
    ''' </summary>
    Public Declare Function GetTempFileName Lib "kernel32" Alias "GetTempFileNameA" (ByVal lpszPath As String, ByVal lpPrefixString As String, ByVal wUnique As Integer, ByVal lpTempFileName As String) As Integer

    'Win32API Notify
    Public Declare Function FindFirstChangeNotification Lib "kernel32" Alias "FindFirstChangeNotificationA" (ByVal PathName As String, ByVal WatchSubTree As Integer, ByVal FilterFlags As Integer) As Integer
    Public Declare Function FindCloseChangeNotification Lib "kernel32" (ByVal hNotify As Integer) As Integer

    ''' <summary>
    ''' Separate bits, so they can be combined with Or for FilterFlags.
    ''' </summary>
    Public Const FILE_NOTIFY_CHANGE_FILE_NAME = &H1
    Public Const FILE_NOTIFY_CHANGE_DIR_NAME = &H2
    Public Const FILE_NOTIFY_CHANGE_ATTRIBUTES = &H4
    Public Const FILE_NOTIFY_CHANGE_SIZE = &H8
    Public Const FILE_NOTIFY_CHANGE_LAST_WRITE = &H10
    Public Const FILE_NOTIFY_CHANGE_SECURITY = &H100
    Public Const INVALID_HANDLE_VALUE = -1

End Module
