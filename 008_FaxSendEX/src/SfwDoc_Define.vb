''' <summary>
''' Gathers the Short constants exchanged with the document control: file formats, TIFF compression,
''' colour depth, user-setting slots, cover-page options, save size, paper, fit and rotation
''' options, and result codes read back after a call. Each group has its own numbering, so the same
''' number means different things in different groups, and a value from one list cannot stand in for
''' another. Result codes are banded by tens according to the method that raised them, with zero as
''' success.
''' </summary>
Module SfwDoc_Define

'**************************************************************************************
'
'   SfwDocCom for Microsoft Visual Basic
'   デファインファイル
'
'   対象 : SfwDocCom.ocx
'
'**************************************************************************************

' ファイル形式
Public Const SFWDOC_FileType_NONE As Short = 0                      ' 未定義
''' <summary>
''' Formats run consecutively from 1 to 9, with 0 as undefined, though the name of 9 marks PDF as
''' usable only for saving.
''' </summary>
Public Const SFWDOC_FileType_BMP As Short = 1                       ' BMP形式
Public Const SFWDOC_FileType_TIF As Short = 2                       ' TIF形式
Public Const SFWDOC_FileType_PCX As Short = 3                       ' PCX形式
Public Const SFWDOC_FileType_FAX As Short = 4                       ' FAX形式
Public Const SFWDOC_FileType_DCX As Short = 5                       ' DCX形式
Public Const SFWDOC_FileType_LNK As Short = 6                       ' LNK形式
Public Const SFWDOC_FileType_JPG As Short = 7                       ' JPG形式
Public Const SFWDOC_FileType_TXT As Short = 8                       ' TXT形式
Public Const SFWDOC_FileType_PDF_SaveOnly As Short = 9              ' PDF形式(Save Only)

' FAXファイル・保存 - 圧縮形式
Public Const SFWDOC_TiffComp_NONE As Short = 1                      ' 圧縮なし
''' <summary>
''' Compression numbering starts at 1 with NONE, so unlike the file type and colour lists, zero is
''' not a named choice here.
''' </summary>
Public Const SFWDOC_TiffComp_MH As Short = 2                        ' ２値(MH)
Public Const SFWDOC_TiffComp_G3MH As Short = 3                      ' ２値(G3MH)
Public Const SFWDOC_TiffComp_G3MR As Short = 4                      ' ２値(G3MR)
Public Const SFWDOC_TiffComp_PACKBITS As Short = 5                  ' 16/256色(PACKBITS)/JPEG_Color_16bit
Public Const SFWDOC_TiffComp_CLASSF As Short = 6                    ' JPEG_Color_24bit
''' <summary>
''' The two-level codes are 2, 3, 4 and 7 and are not contiguous, so a test for binary compression
''' must list them rather than use a range.
''' </summary>
Public Const SFWDOC_TiffComp_G4 As Short = 7                        ' ２値(MMR)
Public Const SFWDOC_TiffComp_JPEG As Short = 8                      ' 256階調(JPEG)

' 色数指定
Public Const SFWDOC_Color_NO As Short = 0                           ' 指定なし
''' <summary>
''' Values 1 to 5 rise with colour count, but the grey modes 6 and 7 come after full colour, so
''' comparing numbers does not order modes by depth; 0 leaves the depth unspecified.
''' </summary>
Public Const SFWDOC_Color_MONO As Short = 1                         ' 白黒(２値)
Public Const SFWDOC_Color_COLOR8 As Short = 2                       ' ８色
Public Const SFWDOC_Color_COLOR16 As Short = 3                      ' １６色
Public Const SFWDOC_Color_COLOR256 As Short = 4                     ' ２５６色
Public Const SFWDOC_Color_COLOR1677 As Short = 5                    ' 約１６７７万色
Public Const SFWDOC_Color_GRAY16 As Short = 6                       ' 灰色１６
Public Const SFWDOC_Color_GRAY256 As Short = 7                      ' 灰色２５６

' ユーザー設定指定
Public Const SFWDOC_SFDoc_NG As Short = 0                           ' OFF
''' <summary>
''' Slots 1 to 6 pair up by target, with odd values monochrome and even values colour: 1 and 2 for
''' documents, 3 and 4 for covers, 5 and 6 for endorsers, so 4 is a colour cover.
''' </summary>
Public Const SFWDOC_SFDoc_DocMono As Short = 1                      ' ユーザー設定（白黒文書）
Public Const SFWDOC_SFDoc_DocColor As Short = 2                     ' ユーザー設定（カラー文書）
Public Const SFWDOC_SFDoc_CvrMono As Short = 3                      ' ユーザー設定（白黒カバー）
Public Const SFWDOC_SFDoc_CvrColor As Short = 4                     ' ユーザー設定（カラーカバー）
Public Const SFWDOC_SFDoc_LnkMono As Short = 5                      ' ユーザー設定（白黒エンドーサ）
Public Const SFWDOC_SFDoc_LnkColor As Short = 6                     ' ユーザー設定（カラーエンドーサ）

' 文書種別情報 - 画像の色数
Public Const SFWDOC_DocColMode_Mono As Short = 0                    ' 白黒
''' <summary>
''' Here colour is 1, while the cover-page colour list below uses 1 for monochrome, 2 for colour and
''' 0 for off, so these values cannot be reused there.
''' </summary>
Public Const SFWDOC_DocColMode_Color As Short = 1                  ' カラー

' カバーページ差し替え - カバーページの色数
Public Const SFWDOC_CvrChk_NG As Short = 0                          ' OFF
Public Const SFWDOC_CvrChk_Mono As Short = 1                        ' 白黒
Public Const SFWDOC_CvrChk_Color As Short = 2                       ' カラー

' カバーページ差し替え - カバーページの言語
Public Const SFWDOC_CvrChkLng_NG As Short = 0                       ' OFF
Public Const SFWDOC_CvrChkLng_Jp As Short = 1                       ' 日本語
Public Const SFWDOC_CvrChkLng_Uk As Short = 2                       ' 英語

' カバーページ差し替え - 文書の国モード
Public Const SFWDOC_CountryMode_Jp As Short = 0
''' <summary>
''' This list has no off value: 0 selects the Japanese mode, so a Short left at zero is still a real
''' choice.
''' </summary>
Public Const SFWDOC_CountryMode_For As Short = 1

' 保存オプション - サイズオプション
Public Const SFWDOC_SaveMode_NO As Short = 0                        ' 変更なし
''' <summary>
''' Zero keeps the page size unchanged, and 4 means a size is specified.
''' </summary>
Public Const SFWDOC_SaveMode_STDSIZE As Short = 1                   ' ／標準サイズ
Public Const SFWDOC_SaveMode_STDWIDTH As Short = 2                  ' ／標準幅
Public Const SFWDOC_SaveMode_A4WIDTH As Short = 3                   ' ／A4幅
Public Const SFWDOC_SaveMode_SET As Short = 4                       ' サイズ指定

' 保存オプション - 用紙
Public Const SFWDOC_Paper_A4 As Short = 0
''' <summary>
''' Codes 0 to 4 name the A and B sizes and 10 to 13 the sizes named by dimensions; 5 to 9 are
''' unassigned, so range checks must treat the two blocks separately.
''' </summary>
Public Const SFWDOC_Paper_B4 As Short = 1
Public Const SFWDOC_Paper_A3 As Short = 2
Public Const SFWDOC_Paper_A5 As Short = 3
Public Const SFWDOC_Paper_B5 As Short = 4
Public Const SFWDOC_Paper_11x17 As Short = 10
Public Const SFWDOC_Paper_85x14 As Short = 11
Public Const SFWDOC_Paper_85x11 As Short = 12
Public Const SFWDOC_Paper_55x85 As Short = 13

' 保存オプション - 用紙フィッとモード
Public Const SFWDOC_FitPage_FALSE As Short = 0                      '印字なし(return 0)
''' <summary>
''' Only 0 and 1 are defined, so pass these constants rather than a Boolean, because VB converts
''' True to -1, which is not in this list.
''' </summary>
Public Const SFWDOC_FitPage_TRUE As Short = 1                       '印字あり(return 1)

' 保存オプション - 用紙フィットモード回転
Public Const SFWDOC_RotateMode_NO As Short = 0
''' <summary>
''' Each code counts quarter turns, so degrees equal the value times 90; for example, 3 gives 270.
''' </summary>
Public Const SFWDOC_RotateMode_90 As Short = 1
Public Const SFWDOC_RotateMode_180 As Short = 2
Public Const SFWDOC_RotateMode_270 As Short = 3

' 保存オプション - ダイアログ表示(プレビュー動作)
Public Const SFWDOC_Dialog_FALSE As Short = 0                       '印字なし(return 0)
Public Const SFWDOC_Dialog_TRUE As Short = 1                        '印字あり(return 1)

' get_lastresult in the SFWDOC_SUCCESS and error
Public Const SFWDOC_SUCCESS As Short = 0                            ' 成功
''' <summary>
''' Result bands follow the method that failed: get_page in the tens, ConvertFaxFile in the
''' twenties, and so on up to GetFromTwain in the hundreds.
''' </summary>
Public Const SFWDOC_ERR_GP_BADPAGE As Short = 10                    ' get_pageが不正なページを指定した
Public Const SFWDOC_ERR_GP_BADFILE As Short = 11                    ' get_pageファイル指定エラー
Public Const SFWDOC_ERR_GP_OPENFILE As Short = 12                   ' get_pageファイル読み取りオープンエラー
Public Const SFWDOC_ERR_GP_READFILE As Short = 13                   ' get_pageファイル読み取り中にエラー発生

''' <summary>
''' Codes 26 to 28 are unused, and the user stop takes the last slot of the band, 29.
''' </summary>
Public Const SFWDOC_ERR_CSFF_CONVERT As Short = 20                  ' ConvertFaxFile失敗
Public Const SFWDOC_ERR_CSFF_BADPAGE As Short = 21                  ' ConvertFaxFileが不正なページ指定
Public Const SFWDOC_ERR_CSFF_BADFILE As Short = 22                  ' ConvertFaxFileファイル指定エラー
Public Const SFWDOC_ERR_CSFF_OPENFILE As Short = 23                 ' ConvertFaxFile読み取りオープンエラー
Public Const SFWDOC_ERR_CSFF_READFILE As Short = 24                 ' ConvertFaxFile読み取り中にエラー発生
Public Const SFWDOC_ERR_CSFF_WRITEFILE As Short = 25                ' ConvertFaxFile書き込み中にエラー発生
Public Const SFWDOC_ERR_CSFF_USERSTOP As Short = 29                 ' ConvertFaxFileユーザー中断

''' <summary>
''' OverlayAddFile repeats this layout 40 higher, so 30 maps to 70, 31 to 71, 32 to 72 and 39 to 79.
''' </summary>
Public Const SFWDOC_ERR_OSFF_NOLIST As Short = 30                   ' OverlayAddFaxが無効なIDを検出
Public Const SFWDOC_ERR_OSFF_MEMORY As Short = 31                   ' OverlayAddFaxがメモリー不足
Public Const SFWDOC_ERR_OSFF_COMBILE As Short = 32                  ' OverlayAddFaxが２値/多値の混在したものを合成しようとした
Public Const SFWDOC_ERR_OSFF_USERSTOP As Short = 39                 ' OverlayAddFaxのユーザー中断

Public Const SFWDOC_ERR_CTSF_MEMORY As Short = 40                   ' CreateTempSFFが作る元のカバーSFFがない
Public Const SFWDOC_ERR_CTSF_MAKECOVER As Short = 41                ' CreateTempSFFで貼り付けるカバーSFFが作れない

Public Const SFWDOC_ERR_MSFL_OPENFILE As Short = 50                 ' MakeSFFromList・不正なファイルを開こうとした

Public Const SFWDOC_ERR_CF_BADPAGE As Short = 60                    ' ConvertFileが不正なページを指定した
Public Const SFWDOC_ERR_CF_BADFILE As Short = 61                    ' ConvertFileファイル指定エラー
Public Const SFWDOC_ERR_CF_OPENFILE As Short = 62                   ' ConvertFileファイル読み取りオープンエラー
Public Const SFWDOC_ERR_CF_READFILE As Short = 63                   ' ConvertFileファイル読み取り中にエラー発生
Public Const SFWDOC_ERR_CF_WRITEFILE As Short = 64                  ' ConvertFileファイル書き込み中にエラー発生
Public Const SFWDOC_ERR_CF_CHGSIZE As Short = 65                    ' サイズ変換中にエラー発生
''' <summary>
''' Codes 65 to 67 name the size change, rotation and page-fit steps that the save options above
''' control, beyond the page and file failures of 60 to 64.
''' </summary>
Public Const SFWDOC_ERR_CF_ROTATE As Short = 66                     ' 回転中にエラー発生
Public Const SFWDOC_ERR_CF_FITPAGE As Short = 67                    ' 用紙フィット中にエラー発生
Public Const SFWDOC_ERR_CF_USERSTOP As Short = 69                   ' ConvertFileユーザー中断

Public Const SFWDOC_ERR_OF_NOLIST As Short = 70                     ' OverlayAddFileが無効なIDを検出
Public Const SFWDOC_ERR_OF_MEMORY As Short = 71                     ' OverlayAddFileがメモリー不足
Public Const SFWDOC_ERR_OF_COMBILE As Short = 72                    ' OverlayAddFileが２値/多値の混在したものを合成しようとした
Public Const SFWDOC_ERR_OF_USERSTOP As Short = 79                   ' OverlayAddFileのユーザー中断

''' <summary>
''' In the scanner bands the user stop is not in the ninth slot: it is 82 here and 91 and 102 below,
''' so stop detection must list each value.
''' </summary>
Public Const SFWDOC_ERR_GSFT_BUSY As Short = 80                     ' GetSFFromTwain・BUSY
Public Const SFWDOC_ERR_GSFT_MEMORY As Short = 81                   ' GetSFFromTwainがメモリー不足
Public Const SFWDOC_ERR_GSFT_STOP As Short = 82                     ' GetSFFromTwainのユーザー中断
Public Const SFWDOC_ERR_GSFT_PGMERROR As Short = 83                 ' GetSFFromTwainのプログラムエラー
Public Const SFWDOC_ERR_GSFT_TWAINERROR As Short = 84               ' GetSFFromTwainのＴＷＡＩＮエラー
Public Const SFWDOC_ERR_GSFT_WRITEFILE As Short = 85                ' GetSFFromTwainの書き込みエラー発生

''' <summary>
''' ScanToFile defines no memory or write-file code, so its four codes run from 90 to 93.
''' </summary>
Public Const SFWDOC_ERR_ST_BUSY As Short = 90                       ' ScanToFile・BUSY
Public Const SFWDOC_ERR_ST_STOP As Short = 91                       ' ScanToFileのユーザー中断
Public Const SFWDOC_ERR_ST_PGMERROR As Short = 92                   ' ScanToFileのプログラムエラー
Public Const SFWDOC_ERR_ST_TWAINERROR As Short = 93                 ' ScanToFileのＴＷＡＩＮエラー

''' <summary>
''' GetFromTwain mirrors GetSFFromTwain 20 higher, so 80 maps to 100 and 85 to 105, the highest
''' result code defined.
''' </summary>
Public Const SFWDOC_ERR_GFT_BUSY As Short = 100                     ' GetFromTwain・BUSY
Public Const SFWDOC_ERR_GFT_MEMORY As Short = 101                   ' GetFromTwainがメモリー不足
Public Const SFWDOC_ERR_GFT_STOP As Short = 102                     ' GetFromTwainのユーザー中断
Public Const SFWDOC_ERR_GFT_PGMERROR As Short = 103                 ' GetFromTwainのプログラムエラー
Public Const SFWDOC_ERR_GFT_TWAINERROR As Short = 104               ' GetFromTwainのＴＷＡＩＮエラー
Public Const SFWDOC_ERR_GFT_WRITEFILE As Short = 105                ' GetFromTwainの書き込みエラー発生

End Module
