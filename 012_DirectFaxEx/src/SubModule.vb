' Builds and sends a fax from a list of files held in FormMain's list box, which every routine
' here reads or changes. Command-line paths are split on spaces and added to that list. When
' sending, SUB_iMakeTiffFiles prints each file of type NONE or TXT through its associated
' application into a numbered temporary image. It then merges every file the document control can
' read into strSfp. SUB_iFaxSendMain must run afterwards to pass strSfp to FaxSendEx.
Option Strict Off
Option Explicit On

Module SubModule
    
    ''' <summary>
    ''' Splits on single spaces. For "a.doc b.pdf", ia is 6, so "a.doc" is added and the rest
    ''' becomes "b.pdf". Then ia is 0, so "b.pdf" is added and the loop stops.
    ''' </summary>
    Sub SUB_CommandLineTreatment(ByRef strCommandLine As String)

        Dim strWork As String
        Dim ia As Short
        Dim lLone As Object

        strWork = strCommandLine

        Do
            ia = InStr(strWork, " ")
            If ia > 0 Then
                lLone = Left(strWork, ia - 1)
            Else
                lLone = strWork        ' 最後の行の時はそのまま
            End If
            SUB_iAddListSendFileItems(lLone)       ' ファイルリストを追加

            strWork = Mid(strWork, ia + 1)
        Loop Until ia = 0

    End Sub

    ''' <summary>
    ''' Returns -1 after a message when the list is empty or a file can't be printed, and 0
    ''' otherwise. Files that can be printed are turned into numbered temporary images, and all
    ''' usable files are merged into strSfp.
    ''' </summary>
    Function SUB_iMakeTiffFiles(ByRef iListCnt As Short, ByRef strTempPath As String, ByRef strSfp As String) As Short
        Dim sSubType As Short
        Dim nCnt As Short
        Dim iRet As Short
        Dim iJpegQuality As Short
        Dim iColorMode As Short
        Dim R_strListItem As Object
        Dim ExFlg As Boolean
        Dim lRet As Integer
        Dim strWork As Object
        Dim strDrive As String
        Dim strListItem As Object

        ExFlg = False

        'カラーモード
        If FormMain.CheckColor.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ' Mono sends a JPEG quality of 0, while colour uses 50; both values go to
            ' CombineStarFaxFile.
            iColorMode = SFWDOC_DocColMode_Mono
            iJpegQuality = 0
        Else
            iColorMode = SFWDOC_DocColMode_Color
            iJpegQuality = 50
        End If

        ' GetDriveType code 3 means a fixed disk, so this is the first fixed drive from A: upward,
        ' or "" if there is none.
        strDrive = UTL_strDriveLetter(3)

        If iListCnt > 0 Then
            ' Clears the merge list so that files from an earlier send are not combined again.
            FormMain.AxSfwDoc1.ResetCombineStarFaxList()
            nCnt = 0
            For Each R_strListItem In FormMain.ListSendFile.Items

                strListItem = FormMain.ListSendFile.GetItemText(R_strListItem)
                '入力形式のチェック
                iRet = FormMain.AxSfwDoc1.GetFileType(strListItem, sSubType)
                'テンプレートファイル以外の特定の実体ファイルを対象に関連アプリケーションを
                'ShellExecuteで起動して、AccessDA APIを使ってTiff作成する
                If iRet = SFWDOC_FileType_NONE Or iRet = SFWDOC_FileType_TXT Then
                    ' Str adds a leading space that Trim removes, so with strTempPath "C:\t\" and
                    ' nCnt 0 the name is "C:\t\0.$$$".
                    strWork = strTempPath & Trim(Str(nCnt)) & ".$$$"

                    nCnt = nCnt + 1

                    ' Any nonzero result stops the whole build and returns -1, so nothing is
                    ' combined.
                    SUB_iMakeTiffFiles = INS_iDoShellExecute(strListItem, strWork, strDrive)
                    If SUB_iMakeTiffFiles <> 0 Then Exit Function
                Else
                    'ほかはそのまま
                    strWork = strListItem
                End If

                '取り扱えるファイルかどうか
                iRet = FormMain.AxSfwDoc1.GetFileType(strWork, sSubType)
                ' The type is checked again because the printed image may not have appeared before
                ' the wait ran out; files still of type NONE are left out.
                If iRet <> SFWDOC_FileType_NONE Then

                    FormMain.AxSfwDoc1.AddCombineStarFaxList(strWork)

                    ExFlg = True
                End If

            Next R_strListItem

            ' The merge runs only when at least one file was added to the list.
            If ExFlg Then
                lRet = FormMain.AxSfwDoc1.CombineStarFaxFile(strSfp, iColorMode, iJpegQuality, SFWDOC_Dialog_TRUE)
            End If

        Else
            MsgBox("ファイルを選択して下さい。", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "ダイレクトFAX")
            SUB_iMakeTiffFiles = -1
            Exit Function
        End If
        ' Returns 0 even when no file was usable and nothing was combined.
        SUB_iMakeTiffFiles = 0

    End Function

    ''' <summary>
    ''' Returns -1 after a message if printer setup, the launch or the printer reset fails.
    ''' Otherwise it returns 0, because a Short function's default value is 0.
    ''' </summary>
    Function INS_iDoShellExecute(ByVal strFilename As String, ByVal strTiffName As String, ByVal strDriveLetter As String) As Short
        Dim lRet As Integer
        Dim lTermRet As Integer
        Dim tLimit As Date

        ' AccessDA APIで用紙サイズを設定するために、TiffNameで空のTiffをプリンタに設定
        lRet = FormMain.AxSTARFAX1.SetupPrinter(strTiffName, "")
        ' DirectAccessAPIでtiffＤＩＲ配下のTiffを使用するためではなく、ステータスのチェックだけ行う
        If Dir(strTiffName) <> "" Then Kill(strTiffName)

        ' The application is not launched, so no printer reset is needed here.
        If (lRet <> 0) Then
            '一時ファイル作成に失敗
            'アプリ起動せず
            MsgBox("一時ファイルが作成できません", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ダイレクトFAX")
            INS_iDoShellExecute = -1
            Exit Function
        End If

        'プリンタのセットアップを行った後にアプリケーションにってTiffを出力する
        '  制作したTiffファイルの生成タイミング・作成元ファイルとスケジュールTiffサイズを
        '      関連つけるために1ファイルごとにTiffを作成する
        Console.WriteLine("ShellExecute Start")
        ' Asks the file's associated application to print it with the "print" verb and a hidden
        ' window. As with any ShellExecute call, a result of 32 or less is an error code.
        lRet = MainModule.ShellExecute(1, "print", strFilename, "", "", 0)
        Console.WriteLine("ShellExecute End")
        If lRet <= 32 Then
            ' The printer is reset, as after a print.
            FormMain.AxSTARFAX1.TerminatePrinter()
            Call INS_ExecError(lRet, strFilename)
            INS_iDoShellExecute = -1
            Exit Function
        End If

        ' プレビュー表示ウィンドウを開くのと同じタイミングでアプリケーションにTiff作成指示が出される
        '    つまり、文書アプリケーションがプレビューウィンドウを開いた時点で、
        '            ＤＩＲ配下のTiffを使用可能になる。なので、Sleep処理は不要とする。
        tLimit = Now.AddSeconds(60)
        ' The deadline set above covers both this wait and the reset loop below. If the image
        ' never appears, the function can still return 0.
        Do
            ' DoEvents keeps the form responsive while waiting for the driver to create the image,
            ' and a short sleep each pass spares the processor; it waits 60 seconds at most.
            System.Windows.Forms.Application.DoEvents()
            Sleep(50)
        Loop While Dir(strTiffName) = "" And Now < tLimit

        '一時ファイル削除　指定プリンタの戻し処理
        'ただし、2003版はPrinterのセットアップが必ず成功するとは限らない
        Do
            ' Repeated until TerminatePrinter reports 0, within the same time.
            lTermRet = FormMain.AxSTARFAX1.TerminatePrinter()
            If lTermRet <> 0 Then Sleep(50)
        Loop Until lTermRet = 0 Or Now >= tLimit
        ' The reset code is reported through the same message as a launch error.
        If lTermRet <> 0 Then
            Call INS_ExecError(lTermRet, strFilename)
            INS_iDoShellExecute = -1
        End If
    End Function

    ''' <summary>
    ''' Maps a code to a reason string using the ShellExecute error list. Any code not on that list
    ''' leaves the reason blank.
    ''' </summary>
    Sub INS_ExecError(ByVal lRet As Integer, ByVal strFilename As String)

        Dim strPart As String
        Dim strMsg As String

        Select Case lRet
            Case 0
                strPart = "システムに､ メモリまたはリソースが足りません。"
            Case 2
                strPart = "指定されたファイルが見つかりませんでした｡"
            Case 3
                strPart = "指定されたパスが見つかりませんでした｡"
            Case 11
                strPart = ".EXEファイルが無効です(Win32 .EXEではないか､ .EXEイメージ内のエラーです)。"
            Case 26
                strPart = "共有違反が発生しました｡"
            Case 27
                strPart = "ファイル名の関連付けが不完全､または無効です。"
            Case 28
                strPart = "要求タイムアウトのためにDDEトランザクションを完了できませんでした｡"
            Case 29
                strPart = "DDEトランザクションが失敗しました｡"
            Case 30
                strPart = "ほかのDDEトランザクションが処理されているために､DDEトランザクションを完了できませんでした。"
            Case 31
                strPart = "指定されたファイル名拡張子には､ アプリケーションが関連付けられていません。"
            Case Else
                strPart = ""
        End Select

        ' Chr(13) puts the reason on a new line below the file name.
        strMsg = "ファイル" & strFilename & "は送信ファイルが作成できません" & Chr(13) & "理由 ：　"
        MsgBox(strMsg & strPart, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ダイレクトFAX")

    End Sub

    ''' <summary>
    ''' Returns 0 only when FaxSendEx returns 0. Codes -21 and -20 give licence messages, and any
    ''' other code gives a general error; each of these returns -1.
    ''' </summary>
    Function SUB_iFaxSendMain(ByRef strFaxNo As String, ByRef strName As String, ByRef strSfp As String) As Short
        Dim retcode As Short

        retcode = FormMain.AxSTARFAX1.FaxSendEx(strName, strSfp, strFaxNo, "")

        Select Case retcode
            Case 0
                SUB_iFaxSendMain = 0
                'ファックス送信成功
            Case -21
                MsgBox("体験期間が終了しています。" & vbLf & " 製品版ライセンスをご購入ください。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ダイレクトFAX")
                SUB_iFaxSendMain = -1
                ' 体験期間の終了　または　有効期間の終了
            Case -20
                ' 有効なライセンスキーが未登録の場合、体験版になるので、未登録を発見する必要あり。
                MsgBox("有効なライセンスキーが未登録です。" & vbLf & " ライセンスをご確認ください。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ダイレクトFAX")
                SUB_iFaxSendMain = -1
            Case Else
                MsgBox("エラーが発生しました。" & vbLf & "「FaxSendExの戻り値」をご確認ください。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ダイレクトFAX")
                SUB_iFaxSendMain = -1

        End Select

    End Function

    ''' <summary>
    ''' Remove All is enabled on every add. Send is enabled only when a fax number is already
    ''' entered. The return value is the new item count.
    ''' </summary>
    Function SUB_iAddListSendFileItems(ByVal strName As String) As Short
        FormMain.CommandAllRemove.Enabled = True
        FormMain.ListSendFile.Items.Add(strName)
        If FormMain.ComboFaxNo.Text <> "" Then
            FormMain.CommandSend.Enabled = True
        End If

        SUB_iAddListSendFileItems = FormMain.ListSendFile.Items.Count()
    End Function

End Module
