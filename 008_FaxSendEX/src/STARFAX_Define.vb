''' <summary>
''' Holds the numeric codes the fax calls are checked against: Short return codes, where zero means
''' success and each failure is a distinct negative value, and status codes in the 500s that
''' describe what the line is doing. It also declares the kernel32 Sleep routine, which pauses the
''' calling thread for a given number of milliseconds.
''' </summary>
Module STARFAX_Define

'**************************************************************************************
'*                                                                                    *
'*  "STAR FAX v2.1" for Microsoft Visual Basic                                        *
'*  デファインファイル                                                                *
'*                                                                                    *
'**************************************************************************************

'==リターンコード==
Public Const SFWER_SUCCESS As Short = 0               '正常終了
''' <summary>
''' Every failure code is negative, so a result below zero marks failure. The codes fall in three
''' bands: general errors from -1 to -11, license errors at -20 and -21, and transmit-reservation
''' access errors from -30 to -35.
''' </summary>
Public Const SFWER_DLLLOADFAIL As Short = -1          'ＤＬＬのロードに失敗した
Public Const SFWER_PARAMETER As Short = -2            'パラメーターエラー
Public Const SFWER_ALREADY_EXEC As Short = -3         '既に起動中だった
Public Const SFWER_NOSUPPORT As Short = -4            'サポートしていない要求
Public Const SFWER_EXECFAIL As Short = -5             'SFWEXECでプログラムの実行に失敗した
Public Const SFWER_NODATA As Short = -6               '各種状態を捜したがなかった
Public Const SFWER_USED As Short = -7                 'ポートが使用中だった
Public Const SFWER_READFAIL As Short = -8             '読み込みに失敗した
Public Const SFWER_QUEFULL As Short = -9              '登録キューが満杯だった
Public Const SFWER_WRITEFAIL As Short = -10           '書き込みに失敗した
Public Const SFWER_NOMONITOR As Short = -11           'モニタープログラムが起動していなかった
Public Const SFWER_LICENSE As Short = -20             'VFX32のライセンスＩＮの際エラーが発生
Public Const SFWER_TRYLICENSE As Short = -21          'VFX32のライセンスが切れた
Public Const SFWER_TXCOPYSRC As Short = -30           '送信予約アクセスエラー
Public Const SFWER_TXCOPYDOC As Short = -31           '送信予約文書アクセスエラー
Public Const SFWER_TXCOPYLNKSRC As Short = -32        'エンドーサアクセスエラー
Public Const SFWER_TXCOPYLNKCVR As Short = -33        '送信予約エンドーサーカバーページアクセスエラー
Public Const SFWER_TXCOPYLNKDOC As Short = -34        '送信予約エンドーサー文書アクセスエラー
Public Const SFWER_TXCOPYLNK As Short = -35           '送信予約エンドーサー処理エラー
''' <summary>
''' This zero is a status value, not a return code, and it equals SFWER_SUCCESS numerically, so
''' compare it only against status results.
''' </summary>
Public Const MSG_NOMONITOR As Short = 0

'ＧｅｔＳＴＡＴＵＳリターンコード
Public Const MSG_INITIALIZE As Short = 500           '装置初期化中
''' <summary>
''' Status numbers are not contiguous, since 502, 503 and 511 to 517 are unused, so mapping a status
''' to text needs a fallback for unlisted values.
''' </summary>
Public Const MSG_WAIT As Short = 501                 '回線入力待ち
Public Const MSG_DIAL As Short = 504                 '発呼待機中
Public Const MSG_CONNECT As Short = 505              '標準化機能中
Public Const MSG_TX_FAX As Short = 506               'ファクス送信中
Public Const MSG_RX_FAX As Short = 507               'ファクス受信中
Public Const MSG_STOP As Short = 508                 '操作停止中
Public Const MSG_STOPED As Short = 509               '操作停止
Public Const MSG_RING As Short = 510                 '着信中
Public Const MSG_ERROR As Short = 518                'エラー停止中
Public Const MSG_TERM As Short = 519                 '回線切断中
Public Const MSG_END As Short = 520                  'ＦＡＸ完了

'/***************************** 関数宣言 ******************************/

Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Module
