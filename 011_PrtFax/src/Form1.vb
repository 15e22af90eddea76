' Builds a fax document as a TIFF image by printing text through a printer that the fax control
' directs to a file, then lets the user view it or send it to a fax number. The print button picks
' a file name, sets up the printer, prints, waits for the file and stores its path in
' s_strTIFFFILE. The view and send buttons both need that path to be set. Sending and closing the
' form both delete the file and clear the path, so each document is used once. Only one instance
' may run at a time.
Option Strict Off
Option Explicit On

Public Class Form1
#Region "Class Constants"
	Private Const s_cstTITLE As String = "ＴＩＦＦファイルの作成とＦＡＸ送信"
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Set to True only after the single-instance check passes, so procEnd does nothing in an
    ''' instance that is shutting down at once.
    ''' </summary>
    Private s_bPgmRun As Boolean
    Private s_strOutFolder As String
    ''' <summary>
    ''' Full path of the current document, or empty when there is none; print, view, send and close
    ''' all read or clear it.
    ''' </summary>
    Private s_strTIFFFILE As String
    ''' <summary>
    ''' 0 for an automatic name, 1 for the name typed in TextNAMESET; the two option buttons set it.
    ''' </summary>
    Private s_lTiffFileNameMode As Integer

#End Region

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        s_bPgmRun = False
        '同時に二重起動を許可しない
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            MsgBox("すでに「ＴＩＦＦファイルの作成とＦＡＸ送信」は起動されています。", MsgBoxStyle.Critical, s_cstTITLE)
            Me.Close()
            End
        End If
        s_bPgmRun = True

        s_strOutFolder = ""
        s_strTIFFFILE = ""
        s_lTiffFileNameMode = 0

        '------------------------------------------------------------------
        '原稿の出力先となる SEND フォルダの取得
        '------------------------------------------------------------------
        Dim strApplyFolder As String
        ' A 261-character buffer of nulls for the control to write the folder path into.
        strApplyFolder = New String(Chr(0), 261)
        AxSfwDoc1.GetStarFaxSendFolder(strApplyFolder)

        ' Falls back to the temp folder below the directory that UTL_strThisIsWinDirName returns.
        If strApplyFolder = "" Then
            strApplyFolder = UTL_strThisIsWinDirName() & "\temp"
        End If
        '原稿の出力先となるフォルダを設定
        s_strOutFolder = strApplyFolder

        ' Automatic naming is the default, so the name box starts disabled.
        OptionNAMEAUTO.Checked = True
        OptionNAMESET.Checked = False
        TextNAMESET.Text = "得意先１御中"
        TextNAMESET.Enabled = False
        LabelNAMESET.Enabled = False
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        procEnd()

    End Sub

    Private Sub CommandCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandCancel.Click
        ' FormClosed cleans up (procEnd); closing the main form ends the application.
        Close()
    End Sub

    Private Sub procEnd()
        ' Deletes a document that was printed but never sent, so unsent files are not left in the
        ' output folder.
        If s_bPgmRun Then
            If s_strTIFFFILE <> "" Then
                Kill(s_strTIFFFILE)
                s_strTIFFFILE = ""
                TextFILE.Text = ""
            End If
        End If
    End Sub

    Private Sub CommandPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandPRINT.Click

        Dim iStatus As Short
        Dim lRV As Integer
        Dim tLimit As Date

        Dim strFILE As String
        Dim strPath As String
        strFILE = ""

        If s_lTiffFileNameMode = 1 Then
            strFILE = TextNAMESET.Text
            If strFILE = "" Then
                MsgBox("TIFFファイル名を指定してください", MsgBoxStyle.Critical, s_cstTITLE)
                Exit Sub
            End If
            strFILE = strFILE & ".TIF"
            strPath = s_strOutFolder & "\" & strFILE
            If Dir(strPath) <> "" Then
                iStatus = MsgBox("指定されたTIFFファイルは既に存在します。" & vbCrLf & _
                                 "上書きしてよろしいですか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, s_cstTITLE)
                If iStatus <> MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
        Else
            ' The stamp has twelve digits, from the two-digit year to the second, so two prints
            ' within the same second get the same name and the later one overwrites the earlier.
            strFILE = "TEST" & Format(Now, "yyMMddHHmmss")
            strFILE = strFILE & ".TIF"
            strPath = s_strOutFolder & "\" & strFILE
        End If
        ' The path becomes the current document only once the overwrite question has passed.
        s_strTIFFFILE = strPath

        ' Printer output goes to this path. Any existing file there is then deleted, so the poll
        ' below sees only the file this print writes; this is also how an approved overwrite takes
        ' effect.
        lRV = AxSTARFAX1.SetupPrinter(s_strTIFFFILE, "")
        If Dir(s_strTIFFFILE) <> "" Then
            Kill(s_strTIFFFILE)
        End If
        If lRV <> 0 Then
            MsgBox("SetupPrinterに失敗しました", MsgBoxStyle.Critical, s_cstTITLE)
            s_strTIFFFILE = ""
            TextFILE.Text = ""
            Exit Sub
        End If

        Application.DoEvents()
        Cursor = Cursors.WaitCursor
        SamplePrint.PROC_SamplePrint((TextTEXT.Text))
        Cursor = Cursors.Default

        Cursor = Cursors.WaitCursor
        ' Polls until the printer driver has written the file, pumping messages so the window
        ' keeps repainting and sleeping a little each pass; it waits 30 seconds at most.
        tLimit = Now.AddSeconds(30)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop While Dir(s_strTIFFFILE) = "" And Now < tLimit

        ' Retried until TerminatePrinter returns 0, within the same time.
        Do
            ' The loop body runs at least once, so termination is tried even when the wait for the
            ' file has already used up the 30 seconds.
            lRV = AxSTARFAX1.TerminatePrinter()
            If lRV <> 0 Then Threading.Thread.Sleep(50)
        Loop While lRV <> 0 And Now < tLimit
        If lRV <> 0 Then
            Cursor = Cursors.Default
            MsgBox("TerminatePrinterに失敗しました", MsgBoxStyle.Critical, s_cstTITLE)
            s_strTIFFFILE = ""
            TextFILE.Text = ""
            Exit Sub
        End If

        ' The path reaches the screen only after the printer has been terminated; on any failure
        ' both the field and the text box are cleared.
        TextFILE.Text = s_strTIFFFILE
        Cursor = Cursors.Default

    End Sub

    Private Function ReadStarfaxFolder() As String
        Dim hKey As Integer
        Dim sValue As String
        Dim lValue As Integer
        Dim lRV As Integer
        Dim strpath1 As String
        Dim strpath2 As String
        sValue = ""
        strpath1 = "Software\MEGASOFT\STARFAX 17"
        strpath2 = "Software\WOW6432Node\MEGASOFT\STARFAX 17"
        Dim strValueName As String = "STARFAX Folder"
        ' The first key path is tried, and the second only if the first cannot be opened.
        lRV = RegOpenKeyEx(HKEY_LOCAL_MACHINE, strpath1, 0, KEY_READ, hKey)
        If lRV <> ERROR_SUCCESS Then
            lRV = RegOpenKeyEx(HKEY_LOCAL_MACHINE, strpath2, 0, KEY_READ, hKey)
        End If

        If (lRV = ERROR_SUCCESS) Then
            sValue = New String(Chr(0), 261)
            ' The query reports the length it wrote, counting the terminating null. For a stored
            ' "C:\Fax\" it returns 8, the substring keeps 7 characters, and lValue becomes 7.
            lValue = Len(sValue) - 1
            lRV = RegQueryValueExREG_SZ(hKey, strValueName, 0, 0, sValue, lValue)
            ' Without the value, or with one longer than the buffer, nothing is kept.
            If lRV <> ERROR_SUCCESS Then lValue = 1
            sValue = sValue.Substring(0, lValue - 1)
            lValue = lValue - 1
            RegCloseKey(hKey)
        End If

        If sValue <> "" Then
            ' Continuing that example, index 6 holds the trailing backslash, which is removed to
            ' give "C:\Fax", so callers can append "\" and a file name.
            If sValue(lValue - 1) = "\" Then
                sValue = sValue.Substring(0, lValue - 1)
            End If
        End If

        ' Empty when neither registry key could be opened or the value could not be read.
        ReadStarfaxFolder = sValue
    End Function

    Private Sub CommandVIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandVIEW.Click
        Dim strCurFolder As String
        Dim strStarFaxFolderDlg As String

        If s_strTIFFFILE <> "" Then
            '原稿の出力先となる STARFAX ビューアの取得
            strCurFolder = ReadStarfaxFolder()
            ' Quotes around both the viewer path and the document path stop spaces in either from
            ' splitting the command line; the viewer title option sits between them.
            strStarFaxFolderDlg = """" & strCurFolder & "\SfwVw20.exe" & """" & _
                " " & "/Tビューア" & " " & _
                """" & s_strTIFFFILE & """"
            Shell(strStarFaxFolderDlg, AppWinStyle.NormalFocus)
        Else
            MsgBox("[①　ＦＡＸ原稿の作成] を行ってください", MsgBoxStyle.Exclamation, s_cstTITLE)
        End If
    End Sub

    Private Sub CommandOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandOK.Click
        Dim lRV As Integer


        If TextFAX.Text = "" Then
            MsgBox("FAX番号を指定してください", MsgBoxStyle.Exclamation, s_cstTITLE)
            Exit Sub
        End If
        If s_strTIFFFILE = "" Then
            MsgBox("[①　ＦＡＸ原稿の作成] を行ってください", MsgBoxStyle.Exclamation, s_cstTITLE)
            Exit Sub
        End If

        '実行中のプログラムをオンラインに
        AxSTARFAX1.MonExec(1)

        ' *** STARFAXにタスクを発行する ***
        lRV = AxSTARFAX1.FaxSendEx("サンプルプログラムから送信", s_strTIFFFILE, TextFAX.Text, "")
        If lRV <> 0 Then
            ' -21 means the trial period has ended and -20 that no valid license key is
            ' registered, as the messages say; any other nonzero value gets a generic message.
            If (lRV = -21) Then
                MsgBox("体験期間が終了しています。" & vbLf & " 製品版ライセンスをご購入ください。", MsgBoxStyle.Critical, s_cstTITLE)
            ElseIf (lRV = -20) Then
                MsgBox("有効なライセンスキーが未登録です。" & vbLf & " ライセンスをご確認ください。", MsgBoxStyle.Critical, s_cstTITLE)
            Else
                MsgBox("エラーが発生しました。" & vbLf & _
                    "「FaxSendExの戻り値」をご確認ください。", MsgBoxStyle.Critical, s_cstTITLE)
            End If
        End If

        'SEND フォルダの TIFFファイルの削除
        TextFAX.Text = ""
        ' The document is deleted and the fax number cleared whether or not the send succeeded, so
        ' a failed send needs a new print.
        Kill(s_strTIFFFILE)
        s_strTIFFFILE = ""
        TextFILE.Text = ""

    End Sub

    Private Sub OptionNAMEAUTO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionNAMEAUTO.CheckedChanged
        ' sender is late-bound here, which Option Strict Off permits. Each handler acts only when
        ' its button becomes checked, so the button being unchecked does not reset the mode.
        If sender.Checked Then
            s_lTiffFileNameMode = 0
            TextNAMESET.Enabled = False
            LabelNAMESET.Enabled = False
        End If
    End Sub

    Private Sub OptionNAMESET_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionNAMESET.CheckedChanged
        If sender.Checked Then
            s_lTiffFileNameMode = 1
            TextNAMESET.Enabled = True
            LabelNAMESET.Enabled = True
        End If
    End Sub
End Class
