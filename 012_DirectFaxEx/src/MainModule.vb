' Holds the Win32 declarations for message polling, file drag-and-drop and win.ini reads, plus the
' Msg structure that the message calls fill, and the program's entry point. main only opens
' FormMain modally, so the process runs while that dialog is open and ends when it closes.
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars
Imports VB = Microsoft.VisualBasic

Module MainModule

	' Win API function constants
	Public Const WM_DROPFILES As Short = &H233
	' PeekMessage option
	Public Const PM_NOYIELD As Short = 2
	''' <summary>
	''' PM_REMOVE takes the message off the queue when PeekMessage returns it, and PM_NOYIELD (2)
	''' can be combined with it using Or.
	''' </summary>
	Public Const PM_REMOVE As Short = 1

	' タイトル
	Public Const g_cstTITLE As String = "ダイレクトFAX"

	'-------------------------------------------------------------------------
	'	Win32 API関数
	'-------------------------------------------------------------------------
	' Win API function's type
	Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	Declare Function GetProfileString Lib "kernel32" Alias "GetProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer) As Integer

	''' <summary>
	''' GetMessage waits until a message arrives and returns 0 for WM_QUIT or -1 on error, while
	''' PeekMessage returns at once.
	''' </summary>
	Declare Function GetMessage Lib "user32" Alias "GetMessageA" (ByRef lpMsg As Msg, ByVal hwnd As Integer, ByVal wMsgFilterMin As Integer, ByVal wMsgFilterMax As Integer) As Integer

	Declare Function PeekMessage Lib "user32" Alias "PeekMessageA" (ByRef lpMsg As Msg, ByVal hwnd As Integer, ByVal wMsgFilterMin As Integer, ByVal wMsgFilterMax As Integer, ByVal wRemoveMsg As Integer) As Integer

	Declare Sub DragAcceptFiles Lib "shell32.dll" (ByVal hwnd As Integer, ByVal fAccept As Integer)
	' drag & drop  0502
	Declare Function DragQueryFile Lib "shell32.dll" Alias "DragQueryFileA" (ByVal hDrop As Integer, ByVal UINT As Integer, ByVal lpStr As String, ByVal ch As Integer) As Integer
	''' <summary>
	''' DragFinish frees the drop handle delivered with WM_DROPFILES, so it must come after the last
	''' DragQueryFile call on that handle.
	''' </summary>
	Declare Sub DragFinish Lib "shell32.dll" (ByVal hDrop As Integer)

	Structure POINTAPI
		Dim X As Integer
		Dim Y As Integer
	End Structure
	' Message Structure for GetMessage and PeekMessage
	Structure Msg
		''' <summary>
		''' These fields must stay in this order and at 32-bit size to match the native MSG layout
		''' that GetMessage and PeekMessage write into.
		''' </summary>
		Dim hwnd As Integer
		Dim MESSAGE As Integer
		Dim wParam As Integer
		Dim lParam As Integer
		Dim time As Integer
		Dim pt As POINTAPI
	End Structure

	' Entry point
	Public Sub main()
		' メインフォームを表示.
		FormMain.ShowDialog()
	End Sub
End Module
