' Declares the Windows Sleep call and the numeric return codes and status message values used with
' the STARFAX library. Return codes are 0 for success and negative for failure, grouped by tens:
' -1 to -11 for system errors, -20 and -21 for licensing, and -30 to -35 for document copying.
Option Explicit On

'============================================================================================================
'
'   ファイル名   : STARFAX_DEFINE.BAS
'   機能         : ステータスモニタユーティリティBASICファイル
'   解説         : VB用定数群STARFAXライブラリの定数定義
'
'============================================================================================================

Module STARFAX_Define

	''' <summary>
	''' Sleep suspends the calling thread for the given number of milliseconds, so when called on
	''' the UI thread the form neither repaints nor responds until it returns.
	''' </summary>
	Public Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)
	'----------------------------------------------------------------------------
	'   戻り値定数(基本)
	'----------------------------------------------------------------------------
	Public Const SFWER_SUCCESS As Short = 0				'	成功
	'----------------------------------------------------------------------------
	'   戻り値定数(システム系)
	'----------------------------------------------------------------------------
	Public Const SFWER_DLLLOADFAIL As Short = -1			'	ＤＬＬロードエラー
	''' <summary>
	''' The system codes run from -1 to -11 in unbroken steps of one.
	''' </summary>
	Public Const SFWER_PARAMETER As Short = -2			'	引数エラー
	Public Const SFWER_ALREADY_EXEC As Short = -3			'	２重起動エラー
	Public Const SFWER_NOSUPPORT As Short = -4			'	サポートしていない
	Public Const SFWER_EXECFAIL As Short = -5			'	実行不可能
	Public Const SFWER_NODATA As Short = -6				'	データなし
	Public Const SFWER_USED As Short = -7					'	使用中
	Public Const SFWER_READFAIL As Short = -8			'	読込み失敗
	Public Const SFWER_QUEFULL As Short = -9				'	キュー満杯
	Public Const SFWER_WRITEFAIL As Short = -10			'	ファイル作成失敗(120629)
	Public Const SFWER_NOMONITOR As Short = -11			'	STAEFAXソフトウェアが起動していない(モニタがｲﾆｼｬﾗｲｻﾞが呼ばれていない)
	''' <summary>
	''' No codes are defined from -12 to -19, so licensing errors begin at -20.
	''' </summary>
	Public Const SFWER_LICENSE As Short = -20			'	ライセンス取得失敗
	Public Const SFWER_TRYLICENSE As Short = -21			'	お試し期間が終了
	'----------------------------------------------------------------------------
	'   戻り値定数(コピー系)
	'----------------------------------------------------------------------------
	Public Const SFWER_TXCOPYSRC As Short = -30			'	送信原本コピーエラー
	Public Const SFWER_TXCOPYDOC As Short = -31			'	文書コピーエラー
	''' <summary>
	''' -32 and -34 repeat -30 and -31 for linked documents, with -33 for the linked cover and -35
	''' for making the link file.
	''' </summary>
	Public Const SFWER_TXCOPYLNKSRC As Short = -32		'	送信原本コピーエラー(リンク文書)(120914追加)
	Public Const SFWER_TXCOPYLNKCVR As Short = -33		'	表紙既要エラー(リンク文書)(120914追加)
	Public Const SFWER_TXCOPYLNKDOC As Short = -34		'	文書コピーエラー(リンク文書)(120914追加)
	Public Const SFWER_TXCOPYLNK As Short = -35			'	リンクファイル作成エラー(120914追加)
	'----------------------------------------------------------------------------
	'   メッセージ定数
	'----------------------------------------------------------------------------
	Public Const MSG_NOMONITOR As Short = 0				'	STARFAXモニタが起動していない
	''' <summary>
	''' Apart from 0, the status values lie between 500 and 520 with gaps: 502, 503 and 511 to 517
	''' have no constant here.
	''' </summary>
	Public Const MSG_INITIALIZE As Short = 500			'	初期化
	Public Const MSG_WAIT As Short = 501					'	待機中
	Public Const MSG_DIAL As Short = 504					'	ダイアル中
	Public Const MSG_CONNECT As Short = 505				'	接続中
	Public Const MSG_TX_FAX As Short = 506				'	送信中
	Public Const MSG_RX_FAX As Short = 507				'	受信中
	Public Const MSG_STOP As Short = 508					'	キャンセル
	Public Const MSG_STOPED As Short = 509				'	キャンセル完了
	Public Const MSG_RING As Short = 510					'	着信
	Public Const MSG_ERROR As Short = 518				'	エラー
	Public Const MSG_TERM As Short = 519					'	モニタウィンドウクローズ
	Public Const MSG_END As Short = 520					'	処理終了

End Module
