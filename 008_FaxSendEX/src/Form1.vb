''' <summary>
''' Windows Forms front end that turns a chosen document, a cover page, or both into fax work files
''' and submits the result through AxSTARFAX1.FaxSendEx. Form1_Load asks AxSfwDoc1 for the send
''' folder and builds six work-file paths from it, as mono and color variants of a document, cover
''' and link file. Every conversion writes to these paths, and SUB_ClearSendFile deletes them before
''' each send and at exit. s_iSendMode, set by the three option buttons, decides which inputs are
''' checked, which files are built, which controls DispSendMode shows and which file is sent. The
''' other buttons start, stop or break the monitor, and DispListStatus appends each outcome to
''' ListStatus.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    '******************************************************************
    'Program Name   :   FaxSendEx
    'Version        :   1.0
    'Date           :   2002.03.01
    '******************************************************************

#Region "変数宣言"

    ''' <summary>
    ''' Win32 Sleep blocks the UI thread, so WaitSfReady calls DoEvents before each sleep to keep
    ''' the form responsive while it polls.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Const s_cstTITLE As String = "FaxSendEx"

    ''' <summary>
    ''' Only the three option-button handlers set this; CommandFaxSendEx_Click and DispSendMode read
    ''' it.
    ''' </summary>
    Dim s_iSendMode As Short             '0:DOC 1:CVR 2:DOC&CVR
    ''' <summary>
    ''' These six paths are set once in Form1_Load. The Mono or Col variant is then chosen by the
    ''' color flag of each send.
    ''' </summary>
    Dim s_strMonoDocFile As String
    Dim s_strMonoCvrFile As String
    Dim s_strMonoLnkFile As String
    Dim s_strColDocFile As String
    Dim s_strColCvrFile As String
    Dim s_strColLnkFile As String

#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化 (InitializeComponent() 呼び出しの後で追加)

    End Sub

#End Region

#Region "Form_Load, Form_Terminate"

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim pathName As String
        ' A buffer of 261 NUL characters gives GetStarFaxSendFolder room to write the folder path
        ' into the ByRef string.
        pathName = New String(Chr(0), 261)
        Call AxSfwDoc1.GetStarFaxSendFolder(pathName) ' ユーザーのSENDフォルダを取得

        ' Without a folder no work-file path can be built, so the error is shown and End stops the
        ' process at once.
        If pathName = "" Then
            Call MsgBox("送信作業ファイル名を作成できませんでした。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, s_cstTITLE)
            Close()
            End
        End If
        ' A single trailing backslash lets the file names below be appended directly, so C:\Send
        ' becomes C:\Send\ and then C:\Send\FAXSENDEX.SFD.
        If Microsoft.VisualBasic.Right(pathName, 1) <> "\" Then
            pathName = pathName & "\"
        End If

        ' Each of the six files has its own extension, so mono and color sets can coexist and
        ' SUB_ClearSendFile can remove them all by name.
        s_strMonoDocFile = pathName & "FAXSENDEX.SFD"
        s_strMonoCvrFile = pathName & "FAXSENDEX.SFP"
        s_strMonoLnkFile = pathName & "FAXSENDEX.SFS"
        s_strColDocFile = pathName & "FAXSENDEX.SFE"
        s_strColCvrFile = pathName & "FAXSENDEX.SFQ"
        s_strColLnkFile = pathName & "FAXSENDEX.SFU"

        ' Leftover work files from an earlier run are removed before anything new is created.
        Call SUB_ClearSendFile()

        'イベント用関数の登録
        Call AxSTARFAX1.EventCheckStart()

        'コンボボックスの初期表示
        Me.OptionDOC.Checked = True
        ' If OptionDOC was already checked, setting Checked raises no event. The direct call makes
        ' sure s_iSendMode is 0 and the controls are laid out either way.
        Call OptionDOC_CheckedChanged(OptionDOC, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Counterpart of Form1_Load: it deletes the work files and ends the event registration that
    ''' EventCheckStart began. Only CommandExit_Click calls it.
    ''' </summary>
    Private Sub Form_Terminate_Renamed()
        '送信作業ファイル削除
        Call SUB_ClearSendFile()
        'イベント用関数の登録を削除
        Call AxSTARFAX1.EventCheckEnd()
    End Sub

#End Region

#Region "終了ボタン"
    Private Sub CommandExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandExit.Click

        ' Closing the main form ends the application; no form event cleans up, so the work files
        ' and the event registration are cleaned up before it.
        Call Form_Terminate_Renamed()
        Close()
    End Sub
#End Region

#Region "MonExecボタン"
    Private Sub CommandMonExec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandMonExec.Click

        ' Each monitor button passes the control's raw return value to the status list without
        ' interpreting it.
        Call DispListStatus("MonExec:", AxSTARFAX1.MonExec(0))
    End Sub
#End Region

#Region "MonExitボタン"
    Private Sub CommandMonExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandMonExit.Click

        Call DispListStatus("MonExit:", AxSTARFAX1.MonExit())
    End Sub
#End Region

#Region "FaxBreakボタン"
    Private Sub CommandFaxBreak_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandFaxBreak.Click

        Call DispListStatus("FaxBreak:", AxSTARFAX1.FaxBreak())
    End Sub
#End Region

#Region "FaxBreak,MonExitボタン"
    ''' <summary>
    ''' Calls FaxBreak and then waits up to 10 seconds for a ready status, repeating until
    ''' WaitSfReady succeeds. iCount is raised before the check, so FaxBreak runs at most 6 times.
    ''' On the seventh pass the handler reports a timeout and returns without calling MonExit.
    ''' </summary>
    Private Sub CommandFaxBreak_MonExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandFaxBreak_MonExit.Click

        Dim RetCode As Short
        Dim iCount As Integer = 0
        Do
            iCount = iCount + 1
            If iCount > 6 Then 'Limit 1min 0000/06/12
                Call DispListStatus("FaxBreak & MonExit:", "FaxBreak TimeOut(1min)")
                Exit Sub
            End If
            RetCode = AxSTARFAX1.FaxBreak()
            Call DispListStatus("FaxBreak & MonExit:", "FaxBreak " & CStr(RetCode))
            '0000/06/12 When the MonExit is executed, the status must be checked.
        Loop While Me.WaitSfReady(10) = False '10sec TimeOut 
        ' This is reached only after WaitSfReady returned True.
        Call DispListStatus("FaxBreak & MonExit:", "MonExit " & CStr(AxSTARFAX1.MonExit()))

    End Sub
#End Region

#Region "FaxSendExボタン"
    ''' <summary>
    ''' Order: clear the work files, check the monitor and the inputs, decide color, convert the
    ''' document, convert the cover with the page count, link both in mode 2, pick the file and
    ''' send. Any failure exits early, and files already written stay until the next clear.
    ''' </summary>
    Private Sub CommandFaxSendEx_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandFaxSendEx.Click

        Dim bColor As Boolean
        Dim iPage As Short
        Dim RetCode As Short
        Dim strDocFile As String
        Dim strLnkFile As String
        Dim strCvrFile As String
        Dim strSndFile As String
        Dim RetInt As Integer
        Dim strCvrCv As String
        Dim strLnkCv As String
        Dim strDocCv As String

        strDocFile = ""
        strCvrFile = ""
        strLnkFile = ""
        bColor = False
        iPage = 0

        '作業ファイルの削除
        Call SUB_ClearSendFile()

        ' A status of MSG_NOMONITOR is treated as the station not running, and nothing is converted or sent.
        If AxSTARFAX1.MonStatus() = MSG_NOMONITOR Then
            Call DispListStatus("FaxSendEx:", "Please MonExec")
            Exit Sub
        End If

        ' Only emptiness is checked; the number text is passed to FaxSendEx as typed.
        If Me.TextFAXNUM.Text = "" Then
            Call DispListStatus("FaxSendEx:", "Please input data")
            Exit Sub
        End If

        '送信ファイルの指定チェック
        If s_iSendMode = 0 Or s_iSendMode = 2 Then
            If Me.TextDOC.Text = "" Then
                Call DispListStatus("FaxSendEx:", "Please input data")
                Exit Sub
            End If
        End If

        If s_iSendMode = 1 Or s_iSendMode = 2 Then
            If Me.TextCVR.Text = "" Then
                Call DispListStatus("FaxSendEx:", "Please input data")
                Exit Sub
            End If
        End If

        'カラー判定
        If s_iSendMode = 1 Then
            ' In cover-only mode the cover file itself decides color. The checkbox is hidden there
            ' by DispSendMode and is not read.
            If AxSfwDoc1.IsCoverColor(Me.TextCVR.Text) = SFWDOC_CvrChk_Color Then
                bColor = True
            End If
        Else
            If Me.CheckCOLOR.CheckState = System.Windows.Forms.CheckState.Checked Then
                bColor = True
            End If
        End If

        'ファイルの準備
        '送信ファイルを準備
        If s_iSendMode = 0 Or s_iSendMode = 2 Then
            If bColor Then
                strDocFile = s_strColDocFile
            Else
                strDocFile = s_strMonoDocFile
            End If
            If SUB_MakeDocFile((Me.TextDOC.Text), strDocFile, bColor) = False Then
                Exit Sub
            End If
            ' The converted document's page count is the base for the total page number printed on
            ' the cover.
            iPage = AxSfwDoc1.GetFilePageCnt(strDocFile)
        End If
        'カバーページを準備
        If s_iSendMode = 1 Or s_iSendMode = 2 Then
            If bColor Then
                strCvrFile = s_strColCvrFile
            Else
                strCvrFile = s_strMonoCvrFile
            End If
            ' The cover counts as one more page: a 3-page document in mode 2 gives 4, and a cover
            ' alone gives 1.
            iPage = iPage + 1
            If SUB_MakeCoverFile((Me.TextCVR.Text), strCvrFile, bColor, iPage) = False Then
                Exit Sub
            End If
        End If

        ' Stays empty outside mode 2 and is used as the send file only in mode 2.
        strLnkCv = ""
        If s_iSendMode = 2 Then '両方なら
            If bColor Then '送付状とDOCを結合
                strLnkFile = s_strColLnkFile
            Else
                strLnkFile = s_strMonoLnkFile
            End If

            ' NUL-terminated copies for the control. strLnkCv keeps its NUL when it becomes
            ' strSndFile, while modes 0 and 1 send the plain paths.
            strCvrCv = strCvrFile & Chr(0)
            strDocCv = strDocFile & Chr(0)
            strLnkCv = strLnkFile & Chr(0)

            'Link作成
            RetInt = AxSfwDoc1.MakeStarFaxLnkFile(strCvrCv, strDocCv, strLnkCv)
            Call DispListStatus("MakeStarFaxLnkFile:", RetInt)
            ' Any result but SFWDOC_SUCCESS stops here, before anything is sent.
            If RetInt <> SFWDOC_SUCCESS Then
                Exit Sub
            End If
        End If

        'ファイル名の格納
        '送付状ありならカバーファイル
        '送付状なしなら送信ファイル
        If s_iSendMode = 0 Then
            strSndFile = strDocFile
        ElseIf s_iSendMode = 1 Then
            strSndFile = strCvrFile
        Else
            strSndFile = strLnkCv
        End If

        '送信ファイルを指定してFaxSendEx実行
        RetCode = AxSTARFAX1.FaxSendEx(s_cstTITLE, strSndFile, Me.TextFAXNUM.Text, "")
        ' Only the immediate return code is logged here; EndConnection events add their own lines
        ' to the list.
        Call DispListStatus("FaxSendEx:", RetCode)

    End Sub
#End Region

#Region "ステータスクリアボタン"
    Private Sub CommandStatusClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandStatusClear.Click
        ListStatus.Items.Clear()
    End Sub
#End Region

#Region "送信形式指定"
    Private Sub OptionDOC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionDOC.CheckedChanged
        ' eventSender is an Object, so Checked is late-bound. Unchecking the old button also
        ' raises CheckedChanged, and this guard lets only the newly checked button set the mode.
        If eventSender.Checked Then
            s_iSendMode = 0
            DispSendMode()
        End If
    End Sub
    Private Sub OptionCVR_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionCVR.CheckedChanged
        If eventSender.Checked Then
            s_iSendMode = 1
            DispSendMode()
        End If
    End Sub
    Private Sub OptionCVRDOC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionCVRDOC.CheckedChanged
        If eventSender.Checked Then
            s_iSendMode = 2
            DispSendMode()
        End If
    End Sub
#End Region

#Region "参照ボタン"
    Private Sub CommandBRODOC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandBRODOC.Click
        ' Text is a property passed ByRef, so VB copies it in and writes it back after the call.
        ' The box therefore changes only when the dialog returns OK with a name.
        Call GetOpenFileName(Me.TextDOC.Text)
    End Sub

    Private Sub CommandBROCVR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandBROCVR.Click
        Call GetOpenFileName(Me.TextCVR.Text)
    End Sub
    '0000/07/10 call the common dialog
    Private Function GetOpenFileName(ByRef fileName As String) As Boolean
        Dim Result As DialogResult
        ' Cleared so that an earlier choice is neither shown nor returned again.
        OpenFileDialog1.FileName = ""
        Result = OpenFileDialog1.ShowDialog()
        GetOpenFileName = False
        ' StrComp gives a nonzero value when the name differs from "", which converts to True. A
        ' name is taken only on OK with a non-empty file name.
        If Result = Windows.Forms.DialogResult.OK And StrComp(OpenFileDialog1.FileName, "", vbTextCompare) Then
            fileName = OpenFileDialog1.FileName
            GetOpenFileName = True
        End If
    End Function
#End Region

#Region "STARFAXサーバーからの情報取得を通知するイベント"
    ' サーバからの情報取得を通知するイベント
    Private Sub STARFAX1_EndConnection(ByVal eventSender As System.Object, ByVal eventArgs As AxSFW95Lib._DSFW95Events_EndConnectionEvent) Handles AxSTARFAX1.EndConnection
        ' Logs the nRetCode carried by the control's EndConnection event.
        Call DispListStatus("EndConnection:", eventArgs.nRetCode)
    End Sub
#End Region

#Region "その他関数"

    ''' <summary>
    ''' Polls MonStatus every 100 ms until one of three statuses appears or TimeOut*10 polls pass.
    ''' With TimeOut 10, iCount must exceed 100, so up to 101 sleeps (about 10.1 seconds) happen
    ''' before giving up.
    ''' </summary>
    Public Function WaitSfReady(ByRef TimeOut As Integer) As Boolean
        Dim ConnectionStatus As Integer
        Dim iCount As Integer = 0

        'かならずFalseでスタート
        WaitSfReady = False

        Do
            ConnectionStatus = AxSTARFAX1.MonStatus()
            Select Case ConnectionStatus
                Case MSG_WAIT '501   STARFAXステーション起動中
                    Exit Do
                Case MSG_STOPED '509    STARFAXステーション起動中(OPERLOCK)
                    Exit Do
                Case MSG_TERM '519   ユーザー使用中状態
                    Exit Do
                Case Else 'Others
                    'Wait
            End Select

            'ウエイト(0.1sec)
            Call System.Windows.Forms.Application.DoEvents()
            ' DoEvents first lets the form process pending window messages, so the UI does not
            ' freeze during the wait.
            Call Sleep(100)
            iCount = iCount + 1
            If iCount > (TimeOut * 10) Then
                Exit Do
            End If
        Loop
        ' The result depends only on the last status read, so a timeout returns False unless that
        ' final reading was one of the three.
        If ConnectionStatus = MSG_WAIT Or ConnectionStatus = MSG_STOPED Or ConnectionStatus = MSG_TERM Then
            WaitSfReady = True
        End If
    End Function

    ''' <summary>
    ''' Mode 0 shows the document controls and the color checkbox. Mode 1 shows the cover and
    ''' recipient fields and hides the checkbox. Any other value shows everything.
    ''' </summary>
    Public Sub DispSendMode()
        If s_iSendMode = 0 Then
            Me.LabelDOC.Visible = True
            Me.TextDOC.Visible = True
            Me.CommandBRODOC.Visible = True
            Me.LabelGUIDOC.Visible = True
            Me.CheckCOLOR.Visible = True

            Me.LabelCVR.Visible = False
            Me.TextCVR.Visible = False
            Me.CommandBROCVR.Visible = False
            Me.LabelGUICVR.Visible = False
            Me.LabelCOMPANY.Visible = False
            Me.TextCOMPANY.Visible = False
            Me.LabelNAME.Visible = False
            Me.TextNAME.Visible = False
            Me.LabelMEMO.Visible = False
            Me.TextMEMO.Visible = False
        ElseIf s_iSendMode = 1 Then
            Me.LabelDOC.Visible = False
            Me.TextDOC.Visible = False
            Me.CommandBRODOC.Visible = False
            Me.LabelGUIDOC.Visible = False
            Me.CheckCOLOR.Visible = False

            Me.LabelCVR.Visible = True
            Me.TextCVR.Visible = True
            Me.CommandBROCVR.Visible = True
            Me.LabelGUICVR.Visible = True
            Me.LabelCOMPANY.Visible = True
            Me.TextCOMPANY.Visible = True
            Me.LabelNAME.Visible = True
            Me.TextNAME.Visible = True
            Me.LabelMEMO.Visible = True
            Me.TextMEMO.Visible = True
        Else
            Me.LabelDOC.Visible = True
            Me.TextDOC.Visible = True
            Me.CommandBRODOC.Visible = True
            Me.LabelGUIDOC.Visible = True
            Me.CheckCOLOR.Visible = True

            Me.LabelCVR.Visible = True
            Me.TextCVR.Visible = True
            Me.CommandBROCVR.Visible = True
            Me.LabelGUICVR.Visible = True
            Me.LabelCOMPANY.Visible = True
            Me.TextCOMPANY.Visible = True
            Me.LabelNAME.Visible = True
            Me.TextNAME.Visible = True
            Me.LabelMEMO.Visible = True
            Me.TextMEMO.Visible = True
        End If
    End Sub
#End Region

#Region "ステータス表示"
    Public Sub DispListStatus(ByRef Sttl As Object, ByRef Snum As Object)
        ' Both parameters are Object, so & joins numbers and strings alike; ("FaxSendEx:", 0) adds
        ' the line "FaxSendEx: 0".
        ListStatus.Items.Add(Sttl & " " & Snum)
    End Sub
#End Region

#Region " 送信作業ファイル削除"
    ''' <summary>
    ''' Dir returns "" when no file matches, so Kill runs only on files that exist. All six paths
    ''' are checked whatever the current mode or color.
    ''' </summary>
    Public Sub SUB_ClearSendFile()
        If Dir(s_strMonoDocFile) <> "" Then
            Kill(s_strMonoDocFile)
        End If
        If Dir(s_strMonoCvrFile) <> "" Then
            Kill(s_strMonoCvrFile)
        End If
        If Dir(s_strMonoLnkFile) <> "" Then
            Kill(s_strMonoLnkFile)
        End If
        If Dir(s_strColDocFile) <> "" Then
            Kill(s_strColDocFile)
        End If
        If Dir(s_strColCvrFile) <> "" Then
            Kill(s_strColCvrFile)
        End If
        If Dir(s_strColLnkFile) <> "" Then
            Kill(s_strColLnkFile)
        End If
    End Sub
#End Region

#Region " 送信作業ファイルの生成(文書)"
    ''' <summary>
    ''' Converts strSrcFile into strDisFile with the mono or color mode, passing 0 for page and
    ''' quality and SFWDOC_Dialog_FALSE for the dialog flag. Every result is logged, and only
    ''' SFWDOC_SUCCESS returns True.
    ''' </summary>
    Public Function SUB_MakeDocFile(ByRef strSrcFile As String, ByRef strDisFile As String, ByRef bColor As Boolean) As Boolean
        Dim strSrcCv As String
        Dim strDisCv As String
        Dim iColor As Short
        Dim RetInt As Integer
        Dim iPage As Short
        Dim iJquality As Short
        Dim iDlg As Short

        'ファイル名にナル文例追加
        strSrcCv = strSrcFile & Chr(0)
        ' Only these local copies get the NUL; the caller's ByRef paths stay unchanged for later
        ' use such as GetFilePageCnt.
        strDisCv = strDisFile & Chr(0)
        'オプションの設定
        iPage = 0
        iColor = SFWDOC_DocColMode_Mono
        If bColor Then iColor = SFWDOC_DocColMode_Color
        iJquality = 0
        iDlg = SFWDOC_Dialog_FALSE

        'DOCからSFDへ変換する
        RetInt = AxSfwDoc1.ConvertStarFaxFile(strSrcCv, strDisCv, iColor, iPage, iJquality, iDlg)
        Call DispListStatus("ConvertStarFaxFile:", RetInt)
        If RetInt = SFWDOC_SUCCESS Then
            SUB_MakeDocFile = True
        Else
            SUB_MakeDocFile = False
        End If
    End Function
#End Region

#Region " 送信作業ファイルの生成(送付状)"
    ''' <summary>
    ''' Builds the cover send file. Sender data comes from the stored user info, picked by the
    ''' cover's language. Recipient company, name and memo come from the text boxes, and the page
    ''' count comes from iPage.
    ''' </summary>
    Public Function SUB_MakeCoverFile(ByRef strSrcFile As String, ByRef strDisFile As String, ByRef bColor As Boolean, ByRef iPage As Short) As Boolean

        Dim strSrcCv As String
        Dim strDisCv As String
        Dim iColor As Short
        Dim iLangMode As Integer
        Dim RetInt As Integer
        Dim strTEL1 As String
        Dim strFAX1 As String
        Dim strCOMPANY1 As String
        Dim strPOST1 As String
        Dim strADDRESS1 As String
        Dim strDEPARTMENT1 As String
        Dim strTITLE1 As String
        Dim strNAME1 As String
        Dim strLEADER1 As String
        Dim strPOSITION1 As String
        Dim strTEL2 As String
        Dim strFAX2 As String
        Dim strCOMPANY2 As String
        Dim strPOST2 As String
        Dim strADDRESS2 As String
        Dim strDEPARTMENT2 As String
        Dim strTITLE2 As String
        Dim strNAME2 As String
        Dim strLEADER2 As String
        Dim strADDRESS4 As String
        Dim strPAGECNT2 As String
        Dim strMEMO2 As String
        Dim iLangMode2 As Short

        'ファイル名にナル文例追加
        strSrcCv = strSrcFile & Chr(0)
        strDisCv = strDisFile & Chr(0)
        'オプションの設定
        iColor = SFWDOC_DocColMode_Mono
        If bColor = True Then iColor = SFWDOC_DocColMode_Color
        ' 129-character NUL buffers for GetStarFaxUserInfo to fill. They are then passed unchanged
        ' to SetUserInfoForCover.
        strTEL1 = New String(Chr(0), 129)
        strFAX1 = New String(Chr(0), 129)
        strCOMPANY1 = New String(Chr(0), 129)
        strPOST1 = New String(Chr(0), 129)
        strADDRESS1 = New String(Chr(0), 129)
        strDEPARTMENT1 = New String(Chr(0), 129)
        strTITLE1 = New String(Chr(0), 129)
        strNAME1 = New String(Chr(0), 129)
        strLEADER1 = New String(Chr(0), 129)
        strPOSITION1 = New String(Chr(0), 129)

        'カバータイプの取得(漢字カバーと英文カバーの判定)
        iLangMode = AxSfwDoc1.GetCoverLangMode(strSrcCv)
        ' A Japanese cover reads the Japanese sender info and every other cover the foreign one.
        If iLangMode = SFWDOC_CvrChkLng_Jp Then
            iLangMode2 = SFWDOC_CountryMode_Jp
        Else
            iLangMode2 = SFWDOC_CountryMode_For
        End If
        Call AxSfwDoc1.GetStarFaxUserInfo(iLangMode2, strTEL1, strFAX1, strCOMPANY1, strPOST1, strADDRESS1, strDEPARTMENT1, strTITLE1, strNAME1, strLEADER1, strPOSITION1)
        ' ResetUserInfoForCover runs before SetUserInfoForCover on every cover conversion, so each
        ' cover is filled from the values just read.
        Call AxSfwDoc1.ResetUserInfoForCover()
        Call AxSfwDoc1.SetUserInfoForCover(strTEL1, strFAX1, strCOMPANY1, strPOST1, strADDRESS1, strDEPARTMENT1, strTITLE1, strNAME1, strLEADER1, strPOSITION1)

        ' Only company, name, memo and page count carry user input; the other recipient fields go
        ' in as empty strings.
        strCOMPANY2 = Me.TextCOMPANY.Text & Chr(0)
        strPOST2 = ""
        strADDRESS2 = ""
        strNAME2 = Me.TextNAME.Text & Chr(0)
        strADDRESS4 = ""
        strDEPARTMENT2 = ""
        strTEL2 = ""
        strFAX2 = ""
        strTITLE2 = ""
        strLEADER2 = ""
        ' Str puts a leading space before non-negative numbers, so iPage 4 becomes " 4" followed
        ' by a NUL.
        strPAGECNT2 = Str(iPage) & Chr(0)
        strMEMO2 = Me.TextMEMO.Text & Chr(0)
        'SFO/SFQからSFP/SFSへ変換する
        RetInt = AxSfwDoc1.CoverToSendFile(strSrcCv, strDisCv, iColor, _
                                            strCOMPANY2, strPOST2, _
                                            strADDRESS2, strNAME2, _
                                            strADDRESS4, strDEPARTMENT2, _
                                            strTEL2, strFAX2, _
                                            strTITLE2, strLEADER2, _
                                            strPAGECNT2, strMEMO2)
        Call DispListStatus("CoverToSendFile:", RetInt)
        ' As with the document, every result is logged, and only SFWDOC_SUCCESS lets the send
        ' continue.
        If RetInt = SFWDOC_SUCCESS Then
            SUB_MakeCoverFile = True
        Else
            SUB_MakeCoverFile = False
        End If
    End Function

#End Region

End Class
