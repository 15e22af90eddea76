' Constants shared with the STARFAX programming interface: result codes, status message numbers,
' the registry locations and value name where the product records its install folder, and a
' kernel32 Sleep import for pausing. The module holds no state and no logic. Callers compare the
' Short codes and message numbers they get back against these values. The two registry paths pair
' with the value name STARFAX_KEY_INSTALL.
Option Explicit On

Module STARFAX_Define

    ' STARFAX Define file
    ' Windows 3.1/95/98/ME/NT4.0/2000/XP/2003

    ' Error Code
    Public Const SFWER_SUCCESS As Short = 0        '正常終了
    ''' <summary>
    ''' Zero means success and every failure code is negative, so a sign check separates success
    ''' from failure. Codes are grouped in blocks: general faults from -1 to -11, licensing at -20
    ''' and -21, and faults copying transmission material from -30 to -35.
    ''' </summary>
    Public Const SFWER_DLLLOADFAIL As Short = -1   'ＤＬＬロードエラー
    Public Const SFWER_PARAMETER As Short = -2     'パラメータエラー
    Public Const SFWER_ALREADY_EXEC As Short = -3  '既に実行中
    Public Const SFWER_NOSUPPORT As Short = -4     '対応していない
    Public Const SFWER_EXECFAIL As Short = -5      '実行できなかった
    Public Const SFWER_NODATA As Short = -6        'データがない
    Public Const SFWER_USED As Short = -7          '使用中
    Public Const SFWER_READFAIL As Short = -8      '読み込みエラー
    Public Const SFWER_QUEFULL As Short = -9       'キューがいっぱい
    Public Const SFWER_WRITEFAIL As Short = -10    '書き込みエラー
    Public Const SFWER_NOMONITOR As Short = -11    'STARFAXが起動していない

    Public Const SFWER_LICENSE As Short = -20      'ライセンスが取得されていない
    Public Const SFWER_TRYLICENSE As Short = -21   'トライアル版のライセンスが無い

    Public Const SFWER_TXCOPYSRC As Short = -30    '送信原稿の複製に失敗
    Public Const SFWER_TXCOPYDOC As Short = -31    '送信文書ファイルの複製に失敗
    Public Const SFWER_TXCOPYLNKSRC As Short = -32 'リンクファイルがあるといけない
    Public Const SFWER_TXCOPYLNKCVR As Short = -33 '表紙にリンクファイルあるといけない
    Public Const SFWER_TXCOPYLNKDOC As Short = -34 '文書にリンクファイルあるといけない
    Public Const SFWER_TXCOPYLNK As Short = -35    'リンクファイルの実態が得られない

    ' MsgNo
    Public Const MSG_NOMONITOR As Short = 0
    ''' <summary>
    ''' Apart from MSG_NOMONITOR at 0, status numbers fall between 500 and 520. Some numbers in that
    ''' range, such as 502, 503 and 511 to 517, have no constant here.
    ''' </summary>
    Public Const MSG_INITIALIZE As Short = 500
    Public Const MSG_WAIT As Short = 501
    Public Const MSG_DIAL As Short = 504
    Public Const MSG_CONNECT As Short = 505
    Public Const MSG_TX_FAX As Short = 506
    Public Const MSG_RX_FAX As Short = 507
    Public Const MSG_STOP As Short = 508
    Public Const MSG_STOPED As Short = 509
    Public Const MSG_RING As Short = 510
    Public Const MSG_ERROR As Short = 518
    Public Const MSG_TERM As Short = 519
    Public Const MSG_END As Short = 520

    ' STARFAX Initialized registry key
    Public Const STARFAX_LMKEY_STARFAX As String = "Software\TALVINO\STARFAX 17"
    ''' <summary>
    ''' Same path with the WOW6432Node segment added, which is where 64-bit Windows places the keys
    ''' of 32-bit programs.
    ''' </summary>
    Public Const STARFAX_LMKEY_STARFAX_64 As String = "Software\WOW6432Node\TALVINO\STARFAX 17"

    ' STARFAX Install registry key value
    Public Const STARFAX_KEY_INSTALL As String = "STARFAX Folder"

    ' Win32-API
    Public Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)

End Module
