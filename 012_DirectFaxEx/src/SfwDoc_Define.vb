' Gives names to the numeric option and result codes of the StarFax document component: file
' types, TIFF compression, colour depth, document and cover kinds, cover language, size, paper,
' fit, rotation and dialog switches, and return codes. A return of 0 means success, and each
' function's errors use their own block of ten, from 10 for GetPageInfo up to 100 for
' GetScanToDocument. In four of those blocks (the 20s, 30s, 60s and 70s) the user-cancel code ends
' in 9.
Option Explicit On

'============================================================================================================
'
'   ファイル名   : SfwDoc_Define.BAS
'   機能         : ユーティリティBASICファイル
'   解説         : StarFaxコンポーネントライブラリの定数定義
'
'============================================================================================================

Module SfwDoc_Define

	'----------------------------------------------------------------------------
	'   画像ファイルタイプ定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_FileType_NONE As Short = 0			'	非圧縮
	''' <summary>
	''' File type codes run from 0 to 9 with no gaps.
	''' </summary>
	Public Const SFWDOC_FileType_BMP As Short = 1			'	ビットマップ
	Public Const SFWDOC_FileType_TIF As Short = 2			'	TIF/CCITT準拠形式
	Public Const SFWDOC_FileType_PCX As Short = 3			'	PC Paintbrush
	Public Const SFWDOC_FileType_FAX As Short = 4			'	フリーソフトFAXビュワー
	Public Const SFWDOC_FileType_DCX As Short = 5			'	DCX
	Public Const SFWDOC_FileType_LNK As Short = 6			'	120914追加
	Public Const SFWDOC_FileType_JPG As Short = 7			'	ＪＰＥＧ
	Public Const SFWDOC_FileType_TXT As Short = 8			'	３００２２９
	Public Const SFWDOC_FileType_PDF_SaveOnly As Short = 9	'	ＰＤＦ（データファイルへの保存専用）
	'----------------------------------------------------------------------------
	'   TIF/CCITT圧縮形式定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_TiffComp_NONE As Short = 1			'	非圧縮
	''' <summary>
	''' Compression codes start at 1 rather than 0, unlike the file type and colour codes, and no
	''' name here maps to 0.
	''' </summary>
	Public Const SFWDOC_TiffComp_MH As Short = 2			'	MH(G3AD)
	''' <summary>
	''' There are two MH codes, 2 and 3, told apart only by the G3AD and G3BD labels.
	''' </summary>
	Public Const SFWDOC_TiffComp_G3MH As Short = 3			'	MH(G3BD)
	Public Const SFWDOC_TiffComp_G3MR As Short = 4			'	MR
	Public Const SFWDOC_TiffComp_PACKBITS As Short = 5		'	VBA未対応
	Public Const SFWDOC_TiffComp_CLASSF As Short = 6		'	VBA未対応
	Public Const SFWDOC_TiffComp_G4 As Short = 7			'	FAX4(MMR)
	Public Const SFWDOC_TiffComp_JPEG As Short = 8			'	ＪＰＥＧ	'14454
	'----------------------------------------------------------------------------
	'   色数定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_Color_NO As Short = 0				'	指定無し
	''' <summary>
	''' 0 means not specified, 1 to 5 rise in colour count from 1-bit up to full colour, and the two
	''' grayscale settings follow at 6 and 7.
	''' </summary>
	Public Const SFWDOC_Color_MONO As Short = 1				'	白黒(1bit)
	Public Const SFWDOC_Color_COLOR8 As Short = 2			'	カラー(8色)
	Public Const SFWDOC_Color_COLOR16 As Short = 3			'	カラー(16色)
	Public Const SFWDOC_Color_COLOR256 As Short = 4			'	カラー(256色)
	Public Const SFWDOC_Color_COLOR1677 As Short = 5		'	カラー(1677万色)
	Public Const SFWDOC_Color_GRAY16 As Short = 6			'	グレースケール(16階調)
	Public Const SFWDOC_Color_GRAY256 As Short = 7			'	グレースケール(256階調)
	'----------------------------------------------------------------------------
	'   DIB/TIF形式定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_SFDoc_NG As Short = 0				'	DIB/TIF形式では無い
	''' <summary>
	''' Apart from 0, these kinds come in pairs with the mono variant odd and the colour variant
	''' even: 1 and 2 for body, 3 and 4 for cover, 5 and 6 for link.
	''' </summary>
	Public Const SFWDOC_SFDoc_DocMono As Short = 1			'	白黒本文
	Public Const SFWDOC_SFDoc_DocColor As Short = 2			'	原稿１ページ目(カラー形式)
	Public Const SFWDOC_SFDoc_CvrMono As Short = 3			'	白黒表紙イメージ(分割)
	Public Const SFWDOC_SFDoc_CvrColor As Short = 4			'	カラー表紙イメージ
	Public Const SFWDOC_SFDoc_LnkMono As Short = 5			'	120914追加
	Public Const SFWDOC_SFDoc_LnkColor As Short = 6			'	120914追加
	'----------------------------------------------------------------------------
	'   文書カラー変換モード定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_DocColMode_Mono As Short = 0		'	白黒最適
	''' <summary>
	''' 0 and 1 here stand for mono and colour, the same order as the cover check results below,
	''' which are shifted up by one because 0 there means not a cover.
	''' </summary>
	Public Const SFWDOC_DocColMode_Color As Short = 1		'	カラー
	'----------------------------------------------------------------------------
	'   表紙カラー形式チェック結果定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_CvrChk_NG As Short = 0				'	カバーページデータではない
	Public Const SFWDOC_CvrChk_Mono As Short = 1			'	カバーページ(白黒)
	Public Const SFWDOC_CvrChk_Color As Short = 2			'	カバーページ(カラー)
	'----------------------------------------------------------------------------
	'   表紙言語形式チェック結果定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_CvrChkLng_NG As Short = 0			'	カバーページデータではない
	''' <summary>
	''' The language check result for a language is one higher than its CountryMode value below:
	''' Japanese is 1 here and 0 there, other languages 2 here and 1 there.
	''' </summary>
	Public Const SFWDOC_CvrChkLng_Jp As Short = 1			'	カバーページ(日本語:Ver1.0フォーマット)
	Public Const SFWDOC_CvrChkLng_Uk As Short = 2			'	カバーページ(各国語:Ver1.1フォーマット)
	'----------------------------------------------------------------------------
	'   表紙言語モード定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_CountryMode_Jp As Short = 0			'	日本語
	Public Const SFWDOC_CountryMode_For As Short = 1		'	各国語
	'----------------------------------------------------------------------------
	'   サイズ変換（Equal）モード定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_SaveMode_NO As Short = 0			'	指定無し
	''' <summary>
	''' Only mode 4 names an explicit paper size, while 1 to 3 each fix the width by their own rule.
	''' </summary>
	Public Const SFWDOC_SaveMode_STDSIZE As Short = 1		'	A4デバイス幅最大
	Public Const SFWDOC_SaveMode_STDWIDTH As Short = 2		'	A3/A4(ファックスサイズ)デバイス幅最大
	Public Const SFWDOC_SaveMode_A4WIDTH As Short = 3		'	全てA4サイズデバイス幅最大
	Public Const SFWDOC_SaveMode_SET As Short = 4			'	用紙サイズ指定
	'----------------------------------------------------------------------------
	'   用紙サイズ定数(バイト等にした場合)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_Paper_A4 As Short = 0				'	Ａ４
	''' <summary>
	''' Metric sizes use 0 to 4 and inch sizes 10 to 13, and 5 to 9 have no constant, so codes
	''' between the two groups are undefined.
	''' </summary>
	Public Const SFWDOC_Paper_B4 As Short = 1				'	Ｂ４
	Public Const SFWDOC_Paper_A3 As Short = 2				'	Ａ３
	Public Const SFWDOC_Paper_A5 As Short = 3				'	Ａ５
	Public Const SFWDOC_Paper_B5 As Short = 4				'	Ｂ５
	Public Const SFWDOC_Paper_11x17 As Short = 10			'	11x17
	Public Const SFWDOC_Paper_85x14 As Short = 11			'	8.5x14
	Public Const SFWDOC_Paper_85x11 As Short = 12			'	8.5x11
	Public Const SFWDOC_Paper_55x85 As Short = 13			'	5.5x8.5
	'----------------------------------------------------------------------------
	'   フィットページ定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_FitPage_FALSE As Short = 0			'	変換なし
	''' <summary>
	''' The fit page and dialog switches are Short 0 or 1, and a VB Boolean True converts to -1, so
	''' pass these constants rather than a Boolean.
	''' </summary>
	Public Const SFWDOC_FitPage_TRUE As Short = 1			'	フィットページ変換	
	'----------------------------------------------------------------------------
	'   回転定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_RotateMode_NO As Short = 0			'	指定無し
	''' <summary>
	''' Each step turns the page 90 degrees clockwise, so 3 (270 degrees clockwise) is the same as
	''' 90 degrees counter-clockwise.
	''' </summary>
	Public Const SFWDOC_RotateMode_90 As Short = 1			'	右に90度回転
	Public Const SFWDOC_RotateMode_180 As Short = 2			'	右に180度回転
	Public Const SFWDOC_RotateMode_270 As Short = 3			'	左に90度回転
	'----------------------------------------------------------------------------
	'   ダイアログ定数
	'----------------------------------------------------------------------------
	Public Const SFWDOC_Dialog_FALSE As Short = 0			'	使用しない
	Public Const SFWDOC_Dialog_TRUE As Short = 1			'	使用する
	'----------------------------------------------------------------------------
	'   戻り値定数(基本)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_SUCCESS As Short = 0				'	成功
	'----------------------------------------------------------------------------
	'   戻り値定数(GetPageInfo)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_GP_BADPAGE As Short = 10		'	ページ指定誤り
	''' <summary>
	''' GetPageInfo errors use 10 to 13 in the order bad page, bad file, open failed, read failed,
	''' and the same order returns at 21 to 24 and at 60 to 63.
	''' </summary>
	Public Const SFWDOC_ERR_GP_BADFILE As Short = 11		'	ファイル指定誤り
	Public Const SFWDOC_ERR_GP_OPENFILE As Short = 12		'	ファイルオープン失敗
	Public Const SFWDOC_ERR_GP_READFILE As Short = 13		'	ファイルリード失敗
	'----------------------------------------------------------------------------
	'   戻り値定数(ChangeSaveFileFormat)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_CSFF_CONVERT As Short = 20		'	ファイル変換処理エラー
	Public Const SFWDOC_ERR_CSFF_BADPAGE As Short = 21		'	ファイル内ページ数誤り
	Public Const SFWDOC_ERR_CSFF_BADFILE As Short = 22		'	ファイル指定誤り
	Public Const SFWDOC_ERR_CSFF_OPENFILE As Short = 23		'	ファイルオープン失敗
	Public Const SFWDOC_ERR_CSFF_READFILE As Short = 24		'	ファイルリード失敗
	''' <summary>
	''' Write failure follows read failure here at 25 and again at 64.
	''' </summary>
	Public Const SFWDOC_ERR_CSFF_WRITEFILE As Short = 25	'	ファイルライト失敗
	''' <summary>
	''' 26 to 28 are unassigned, which leaves 29 for user cancel as the last code of the block.
	''' </summary>
	Public Const SFWDOC_ERR_CSFF_USERSTOP As Short = 29		'	ユーザー作業中止
	'----------------------------------------------------------------------------
	'   戻り値定数(ChangeSaveFileFormatList)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_OSFF_NOLIST As Short = 30		'	リスト指定誤り
	''' <summary>
	''' These codes repeat 40 higher at 70 to 72 and 79 for OutputSaveFile: no list, memory, combine
	''' error and user cancel.
	''' </summary>
	Public Const SFWDOC_ERR_OSFF_MEMORY As Short = 31		'	メモリー確保失敗
	Public Const SFWDOC_ERR_OSFF_COMBILE As Short = 32		'	結合処理エラー
	Public Const SFWDOC_ERR_OSFF_USERSTOP As Short = 39		'	ユーザー作業中止
	'----------------------------------------------------------------------------
	'   戻り値定数(ChangeTiffToSFFile)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_CTSF_MEMORY As Short = 40		'	メモリー確保失敗
	''' <summary>
	''' ChangeTiffToSFFile lists only memory and cover creation failures, at 40 and 41.
	''' </summary>
	Public Const SFWDOC_ERR_CTSF_MAKECOVER As Short = 41	'	表紙作成失敗
	'----------------------------------------------------------------------------
	'   戻り値定数(SetMessageFileList)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_MSFL_OPENFILE As Short = 50		'	ファイルカウント失敗
	'----------------------------------------------------------------------------
	'   戻り値定数(ChangeSaveFile)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_CF_BADPAGE As Short = 60		'	ページ指定誤り
	Public Const SFWDOC_ERR_CF_BADFILE As Short = 61		'	ファイル指定誤り
	Public Const SFWDOC_ERR_CF_OPENFILE As Short = 62		'	ファイルオープン失敗
	Public Const SFWDOC_ERR_CF_READFILE As Short = 63		'	ファイルリード失敗
	Public Const SFWDOC_ERR_CF_WRITEFILE As Short = 64		'	ファイル書き込み失敗
	''' <summary>
	''' 65 to 67 are failures of the resize, rotate and fit-page steps, named after the same
	''' operations as the SaveMode, RotateMode and FitPage constants.
	''' </summary>
	Public Const SFWDOC_ERR_CF_CHGSIZE As Short = 65		'	画像サイズ変更失敗
	Public Const SFWDOC_ERR_CF_ROTATE As Short = 66			'	画像回転失敗
	Public Const SFWDOC_ERR_CF_FITPAGE As Short = 67		'	フィットページ失敗
	''' <summary>
	''' 69 again closes its block as user cancel, after 68, which has no constant.
	''' </summary>
	Public Const SFWDOC_ERR_CF_USERSTOP As Short = 69		'	ユーザー作業中止
	'----------------------------------------------------------------------------
	'   戻り値定数(OutputSaveFile)
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_OF_NOLIST As Short = 70			'	リスト指定誤り
	Public Const SFWDOC_ERR_OF_MEMORY As Short = 71			'	メモリー確保失敗
	Public Const SFWDOC_ERR_OF_COMBILE As Short = 72		'	結合処理エラー
	Public Const SFWDOC_ERR_OF_USERSTOP As Short = 79		'	ユーザー作業中止
	'----------------------------------------------------------------------------
	'   戻り値定数(GetScanToScanDoc)
	'============================================================================
	'	'70228
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_GSFT_BUSY As Short = 80			'	BUSY（処理中）
	''' <summary>
	''' Scan codes in the 80s cover busy, memory, stop, program and TWAIN errors and write failure,
	''' and 100 to 105 repeat the same six names in the same order, 20 higher.
	''' </summary>
	Public Const SFWDOC_ERR_GSFT_MEMORY As Short = 81		'	ワークメモリー確保失敗		//openを使用
	Public Const SFWDOC_ERR_GSFT_STOP As Short = 82			'	ユーザー作業中止
	Public Const SFWDOC_ERR_GSFT_PGMERROR As Short = 83		'	プログラムエラー
	Public Const SFWDOC_ERR_GSFT_TWAINERROR As Short = 84	'	TWAINエラー
	Public Const SFWDOC_ERR_GSFT_WRITEFILE As Short = 85	'	ファイル書込み失敗
	'============================================================================
	'	'70228
	'----------------------------------------------------------------------------
	'   戻り値定数(ScanToStarFax)
	'============================================================================
	'	'70222
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_ST_BUSY As Short = 90			'	BUSY（処理中）
	''' <summary>
	''' ScanToStarFax has no memory or write-file codes, so its block holds only four codes, 90 to
	''' 93.
	''' </summary>
	Public Const SFWDOC_ERR_ST_STOP As Short = 91			'	ユーザー作業中止
	Public Const SFWDOC_ERR_ST_PGMERROR As Short = 92		'	プログラムエラー
	''' <summary>
	''' TWAIN is the standard scanner interface, so 84, 93 and 104 each report a failure coming from
	''' the scanner source.
	''' </summary>
	Public Const SFWDOC_ERR_ST_TWAINERROR As Short = 93		'	TWAINエラー
	'============================================================================
	'	'70222
	'----------------------------------------------------------------------------
	'   戻り値定数(GetScanToDocument)　従来検討-2
	'============================================================================
	'----------------------------------------------------------------------------
	Public Const SFWDOC_ERR_GFT_BUSY As Short = 100			'	BUSY（処理中）
	Public Const SFWDOC_ERR_GFT_MEMORY As Short = 101		'	ワークメモリー確保失敗
	Public Const SFWDOC_ERR_GFT_STOP As Short = 102			'	ユーザー作業中止
	Public Const SFWDOC_ERR_GFT_PGMERROR As Short = 103		'	プログラムエラー
	Public Const SFWDOC_ERR_GFT_TWAINERROR As Short = 104	'	TWAINエラー
	Public Const SFWDOC_ERR_GFT_WRITEFILE As Short = 105	'	ファイル書込み失敗
	'============================================================================
	'	従来検討-2
	'----------------------------------------------------------------------------

End Module
