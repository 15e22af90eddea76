Option Strict Off
Option Explicit On 

Module Util
    '   ------------------------
    '   Public Const
    '   ------------------------
    Private Const ISIZE As Short = 1024     ' Length of buffer

    ' =====================================================================
    ' "win.ini"の指定されたプロファイルの値を返すための「API」を宣言します。
    ' =====================================================================
    '   GetPrivateProfileString は、 str.incに記載されていた必要箇所を
    '   抜粋しました。
    Declare Function GetPrivateProfileString& Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName$, ByVal lpKeyName$, ByVal lpDefault$, ByVal lpReturnedString$, ByVal nSize&, ByVal lpFileName$)
    Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer

    '       Name            Utl_strThisIsWinDirName
    '       Parameter       IN
    '                       OUT     String
    '       Common          None
    '       Remark:         GetWindowsDirectoryで出力されるパスの長さで前方を
    '                       切り出して出力する。
    Public Function UTL_strThisIsWinDirName() As String
        Dim strTmp As String
        Dim strDir As String
        Dim lRet As Integer

        ' The 255-character buffer receives the path. The return value is the number of characters
        ' copied, so Left keeps only those, e.g. 10 for "C:\Windows".
        strTmp = Space(255)
        lRet = GetWindowsDirectory(strTmp, 255)        ' NULLが付加されいる。
        strDir = Left(strTmp, lRet)    ' 前方に切り分ける。

        UTL_strThisIsWinDirName = strDir

    End Function

    '    Name;                  UTL_strDriveLetter
    '
    '    Function Name(ParamName:ParamType;ParamName:ParamType):ResultType
    '    Parameter:
    '    ParamName:Function of the parameter
    '              ParamName:Function of the parameter
    '    Common:
    '    Remark:

    Public Function UTL_strDriveLetter(ByRef DriveType As Short) As String
        Dim i As Object
        Dim strTmp As String
        Dim sCnt As Short

        ' Codes 65 to 91 cover A to Z plus one more character. The first drive of the requested
        ' type wins.
        For i = 65 To 91
            strTmp = Chr(i) & ":"
            If GetDriveType(strTmp) = DriveType Then
                sCnt = i
                Exit For
            End If
        Next i
        ' When no drive matches, sCnt stays 0 and the result is empty.
        If sCnt = 0 Then UTL_strDriveLetter = "" Else UTL_strDriveLetter = Chr(sCnt) & ":\"

    End Function

End Module
