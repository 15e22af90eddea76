' Reads and changes the Windows default printer through the device entry in the [windows] section
' of win.ini. PRN_strCurrentPrinter returns that entry as stored. PRN_iChangeCurrentPrinter builds
' a new value: either the name as given or, when bSTARFAX is True, the name joined by a comma to
' its string from the Devices list, read from win.ini on Windows 9x and from HKEY_CURRENT_USER on
' NT. It then writes the entry and broadcasts WM_WININICHANGE so that other windows reread it.
Option Explicit On

Imports Microsoft.VisualBasic

'*************************************************************************
'	タイトル	：プリンタ関連ルーチン
'	ファイル名	：PrinterRoutines.BAS
'-------------------------------------------------------------------------
'	解説	：
'				カレントプリンタ :PRN_strCurrentPrinter()
'				変更カレントプリ :PRN_iChangeCurrentPrinter(strPrName, bSTARFAX)
'-------------------------------------------------------------------------

Module PrinterRoutines

	Structure OSVERSIONINFO
		Dim dwOSVersionInfoSize As Integer
		Dim dwMajorVersion As Integer
		Dim dwMinorVersion As Integer
		Dim dwBuildNumber As Integer
		Dim dwPlatformId As Integer
		''' <summary>
		''' ByValTStr with SizeConst 128 embeds the service-pack text as a fixed 128-character
		''' buffer inside the structure, matching the native layout that GetVersionEx expects.
		''' </summary>
		<VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public szCSDVersion As String
	End Structure

	Structure PTRDWORD
		Dim dwVal As Integer
	End Structure

	Enum RegType
		REG_SZ = 1
		REG_DWORD = 4
	End Enum

	Private Structure SECURITY_ATTRIBUTES
		Dim nLength As Integer
		Dim lpSecurityDescriptor As Integer
		Dim bInheritHandle As Integer
	End Structure

	Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
	Public Const HKEY_CURRENT_USER As Integer = &H80000001
	Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Public Const HKEY_USERS As Integer = &H80000003

	Private Const REG_OPTION_NON_VOLATILE As Integer = 0
	Private Const KEY_QUERY_VALUE As Integer = &H1
	Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
	Private Const KEY_NOTIFY As Integer = &H10
	Private Const KEY_CREATE_SUB_KEY As Integer = &H4
	Private Const KEY_CREATE_LINK As Integer = &H20
	Private Const KEY_SET_VALUE As Integer = &H2
	Private Const KEY_ALL_ACCESS As Integer = &H3F

	''' <summary>
	''' Works out to &amp;H19 (query, enumerate, notify), and the And Not KEY_SET_VALUE step removes
	''' nothing because bit 2 was never set.
	''' </summary>
	Private Const KEY_READ As Integer = ((KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And (Not KEY_SET_VALUE))
	Private Const KEY_WRITE As Integer = ((KEY_SET_VALUE Or KEY_CREATE_SUB_KEY) And (Not (KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY Or KEY_CREATE_LINK)))

	'=== Win95/98用 ===
	Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
	Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

	Declare Function RegQueryValue Lib "advapi32.dll" Alias "RegQueryValueA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal lpValue As String, ByRef lpcbValue As Integer) As Integer
	Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
	''' <summary>
	''' This second alias of RegQueryValueExA passes lpType as ByVal 0 so no type comes back, and it
	''' takes lpData as a preallocated String. lpcbData goes in as the buffer size and returns the
	''' bytes written, terminator included.
	''' </summary>
	Declare Function RegQueryValueExREG_SZ Lib "ADVAPI32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByVal lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	Public Const ERROR_SUCCESS As Short = 0

	Declare Function RegCloseKey Lib "advapi32.dll" Alias "RegCloseKey" (ByVal hKey As Integer) As Integer

	Declare Function GetProfileString Lib "kernel32" Alias "GetProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer) As Integer
	Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" (ByVal lpszSection As String, ByVal lpszKeyName As String, ByVal lpszString As String) As Integer
	Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer
	Private Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
	Private Const VER_PLATFORM_WIN32_NT As Short = 2

	Private Const WM_WININICHANGE As Short = &H1A
	Private Const HWND_BROADCAST As Short = &HFFFFS
	Private Const SMTO_NORMAL As Short = &H0
	'=== Win95/98/NT用 ===
	Declare Function SendMessageTimeout_WINDOWS Lib "user32" Alias "SendMessageTimeoutA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal Param As String, ByVal fuFlags As Integer, ByVal uTimeout As Integer, ByRef lpdwResult As Integer) As Integer
	''' <summary>
	''' Both SendMessageTimeout aliases call the same function and differ only in lParam: a String
	''' on 9x so that a section name can be sent, an Integer on NT so that 0 can be passed.
	''' </summary>
	Declare Function SendMessageTimeout_NT Lib "user32" Alias "SendMessageTimeoutA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal Param As Integer, ByVal fuFlags As Integer, ByVal uTimeout As Integer, ByRef lpdwResult As Integer) As Integer

	'*************************************************************************
	'	関数名		: PRN_strCurrentPrinter()
	'	機能		: カレントプリンタの取り出し
	'	解説		: ＷＩＮＩファイルではなく、レジストリから取得
	'	戻り値		: 長さはわかんない
	'*************************************************************************
	Function PRN_strCurrentPrinter() As String
		Dim len_Renamed As Integer
		Dim strDeviceName As String

		' GetProfileString fills the 255-space buffer and returns the number of characters copied,
		' so Left keeps only the value. With no device entry the default is empty, the count is 0
		' and the result is an empty string.
		strDeviceName = Space(255)
		len_Renamed = GetProfileString("Windows", "device", "", strDeviceName, Len(strDeviceName))

		PRN_strCurrentPrinter = Left(strDeviceName, len_Renamed)

	End Function

	'*************************************************************************
	'	関数名		: PRN_iChangeCurrentPrinter()
	'	機能		: カレントプリンタの切り替え
	'	戻り値		: iRetStatus	0 ：正常終了
	'							-1 ：カレントプリンタ取得エラー
	'*************************************************************************
	Function PRN_iChangeCurrentPrinter(ByRef strPrName As String, ByRef bSTARFAX As Boolean) As Short

		Dim lResult As Integer
		Dim lResult2 As Integer
		Dim lResult3 As Integer
		Dim lDummy As Integer

		Dim strDeviceName As String
		Dim strRet As String
		Dim strSection As String
		Dim strKey As String
		Dim strValue As String
		Dim strShutUpDamn As String

		Dim phkResult As Integer
		Dim lpSubKey As String

		' strRet stays empty unless a lookup succeeds or a plain name is given, and an empty
		' strRet later becomes the -1 result.
		strRet = ""
		If (bSTARFAX = True) Then
			strDeviceName = New String(vbNullChar, 250)

			Select Case Environment.OSVersion.Platform

				Case PlatformID.Win32Windows
					'Window95/98の場合,[Devices]セクションのキーを検索
					strSection = "Devices"
					' A missing key returns the empty default and a count of 0, which leaves
					' strRet empty.
					lResult2 = GetProfileString(strSection, strPrName, "", strDeviceName, Len(strDeviceName))
					If lResult2 > 0 Then strRet = strPrName & "," & strDeviceName

				Case PlatformID.Win32NT
					lpSubKey = "Software\Microsoft\Windows NT\CurrentVersion\Devices"
					' If the Devices key cannot be opened, the NT branch leaves strRet empty.
					lResult2 = RegOpenKeyEx(HKEY_CURRENT_USER, lpSubKey, 0, KEY_READ, phkResult)
					If lResult2 = ERROR_SUCCESS Then
						lDummy = 250
						lResult2 = RegQueryValueExREG_SZ(phkResult, strPrName, 0, 0, strDeviceName, lDummy)
						' lDummy comes back as the byte count including the terminating null, so
						' one is subtracted: for a 14-byte single-byte value lDummy is 15 and Left
						' keeps 14.
						strDeviceName = Left(strDeviceName, lDummy - 1)
						'オープンしたキーのクローズ
						lResult3 = RegCloseKey(phkResult)
						' The key is closed before the query result is tested, so the handle is
						' released whether or not the value was found.
						If lResult2 = ERROR_SUCCESS Then strRet = strPrName & "," & strDeviceName
					End If

				Case Else
					'無し
			End Select
		Else
			' Without bSTARFAX no lookup is made, and strPrName becomes the whole device value
			' unchanged.
			strRet = strPrName
		End If

		If (strRet <> "") Then

			'レジストリ/WININIにカレントプリンタの設定
			strSection = "windows"
			strKey = "device"
			strValue = strRet
			' On NT the system maps the [windows] section of win.ini to the registry, so the same
			' call serves both platforms.
			lResult3 = WriteProfileString(strSection, strKey, strValue)

			'変更の通知
			strShutUpDamn = "windows"

			Select Case Environment.OSVersion.Platform
				Case PlatformID.Win32Windows
					' Each top-level window gets up to 1000 ms to handle the broadcast before the
					' call moves on.
					lResult2 = SendMessageTimeout_WINDOWS(HWND_BROADCAST, WM_WININICHANGE, 0, strShutUpDamn, SMTO_NORMAL, 1000, 0)
				Case PlatformID.Win32NT
					lResult2 = SendMessageTimeout_NT(HWND_BROADCAST, WM_WININICHANGE, 0, 0, SMTO_NORMAL, 1000, 0)
			End Select
			' 0 is returned whenever strRet was set, whatever the write and broadcast calls
			' returned.
			PRN_iChangeCurrentPrinter = 0
		Else
			' 登録プリンタリストに見つからないエラー
			PRN_iChangeCurrentPrinter = -1
		End If

	End Function
End Module
