''' <summary>
''' Collects scan settings from combo boxes and text fields and turns each selection into a numeric
''' code. Those codes and a null-terminated output path go to SfwDoc1.GetFileFromTWAIN. The name of
''' the returned code is shown in LabelRet. A separate button calls SfwDoc1.SelectTWAIN to pick the
''' device, and the load handler sets the default selections that the OK handler later reads.
''' </summary>
Public Class Form1

#Region "アプリケーション終了処理"
    ''' <summary>
    ''' Closing the main form ends the application.
    ''' </summary>
    Private Sub CommandCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandCancel.Click
        Close()
    End Sub
#End Region

#Region "保存ファイル名選択"
    ''' <summary>
    ''' FileName is cleared before the dialog opens, so an empty name afterwards means nothing was
    ''' chosen and FileOut keeps its current text.
    ''' </summary>
    Private Sub CommandFBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandFBO.Click
        OpenFileDialog.FileName = ""
        OpenFileDialog.ShowDialog()
        If StrComp(OpenFileDialog.FileName, "", CompareMethod.Text) <> 0 Then
            FileOut.Text = OpenFileDialog.FileName
        End If
    End Sub
#End Region

#Region "実行"
    Private Sub CommandOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandOK.Click

        Dim file_name As String
        Dim color As Short
        Dim jpeg As Short
        Dim comp As Short
        Dim paper_size As Short
        Dim resoX As Integer
        Dim resoY As Integer
        Dim file_type As Short
        Dim mode As Short
        Dim retc As Integer

        ' The result label is cleared first so an earlier result does not stay visible after a
        ' validation exit or an unlisted return code.
        LabelRet.Text = ""
        If FileOut.Text = "" Then
            MsgBox("保存ファイルを入力して下さい", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' A null character is appended, so the path passed on ends with an explicit terminator.
        file_name = FileOut.Text & vbNullChar

        ' ファイル種類
        file_type = 2
        ' If nothing is selected (SelectedIndex -1), the default of 2 set just above stays.
        ' Indices 0–4 map to 1–5, but 5 and 6 skip ahead: index 5 gives 7 and index 6 gives 9.
        Select Case ComboType.SelectedIndex
            Case 0
                file_type = 1
            Case 1
                file_type = 2
            Case 2
                file_type = 3
            Case 3
                file_type = 4
            Case 4
                file_type = 5
            Case 5
                file_type = 7
            Case 6
                file_type = 9
        End Select

        ' 圧縮形式
        comp = 1
        ' Each index maps to itself plus one, for example index 3 gives 4. With no selection the
        ' preset 1 is kept.
        Select Case ComboComp.SelectedIndex
            Case 0
                comp = 1
            Case 1
                comp = 2
            Case 2
                comp = 3
            Case 3
                comp = 4
            Case 4
                comp = 5
            Case 5
                comp = 6
            Case 6
                comp = 7
            Case 7
                comp = 8
        End Select

        ' 色種類
        color = 0
        ' The colour code equals the selected index, and 0 is kept when nothing is selected.
        Select Case ComboCol.SelectedIndex
            Case 0
                color = 0
            Case 1
                color = 1
            Case 2
                color = 2
            Case 3
                color = 3
            Case 4
                color = 4
            Case 5
                color = 5
            Case 6
                color = 6
            Case 7
                color = 7
        End Select

        ' JPEG 品質
        jpeg = CShort(Val(TextJpeg.Text))

        ' 保存モード
        mode = 0
        ' The mode code equals the selected index from 0 to 3, defaulting to 0.
        Select Case ComboMode.SelectedIndex
            Case 0
                mode = 0
            Case 1
                mode = 1
            Case 2
                mode = 2
            Case 3
                mode = 3
        End Select

        ' 用紙サイズ
        paper_size = 0
        ' Indices 0–4 pass through unchanged, while 5–8 map to 10–13, for example index 6 gives
        ' 11.
        Select Case ComboSize.SelectedIndex
            Case 0
                paper_size = 0
            Case 1
                paper_size = 1
            Case 2
                paper_size = 2
            Case 3
                paper_size = 3
            Case 4
                paper_size = 4
            Case 5
                paper_size = 10
            Case 6
                paper_size = 11
            Case 7
                paper_size = 12
            Case 8
                paper_size = 13
        End Select

        ' X 解像度
        resoX = CInt(Val(TextResoX.Text))
        ' Y 解像度
        resoY = CInt(Val(TextResoY.Text))

        ' Val reads only the leading numeric part of the JPEG and resolution fields and yields 0
        ' for non-numeric text. CShort and CInt throw if that value falls outside the target
        ' range.
        retc = SfwDoc1.GetFileFromTWAIN(file_name, file_type, comp, color, jpeg, mode, paper_size, resoX, resoY)
        ' 0=SFWDOC_SUCCESS 成功
        ' 100=SFWDOC_ERR_GFT_BUSY 【システムビジー】
        ' 101=SFWDOC_ERR_GFT_MEMORY 【メモリー不足】
        ' 102=SFWDOC_ERR_GFT_STOP 【イベント中】
        ' 104=SFWDOC_ERR_GFT_TWAINERROR 【TWAIN関連エラー】
        ' 105=SFWDOC_ERR_GFT_WRITEFILE 【ファイルアクセスエラー】
        Select Case retc
            ' Codes not listed here leave LabelRet empty.
            Case 0
                LabelRet.Text = "SFWDOC_SUCCESS"
            Case 100
                LabelRet.Text = "SFWDOC_ERR_GFT_BUSY"
            Case 101
                LabelRet.Text = "SFWDOC_ERR_GFT_MEMORY"
            Case 102
                LabelRet.Text = "SFWDOC_ERR_GFT_STOP"
            Case 104
                LabelRet.Text = "SFWDOC_ERR_GFT_TWAINERROR"
            Case 105
                LabelRet.Text = "SFWDOC_ERR_GFT_WRITEFILE"
        End Select
    End Sub
#End Region

#Region "TWAIN機器選択"
    Private Sub CommandSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandSelect.Click
        Dim retc As Integer

        LabelRet.Text = ""
        ' Opens device selection; the chosen device is then used by GetFileFromTWAIN.
        retc = SfwDoc1.SelectTWAIN()
        ' 0=SFWDOC_SUCCESS 成功
        ' 90=SFWDOC_ERR_ST_BUSY 【システムビジー】
        ' 91=SFWDOC_ERR_ST_STOP 【イベント中】
        ' 92=SFWDOC_ERR_ST_PGMERROR 【内容エラー】
        ' 93=SFWDOC_ERR_ST_TWAINERROR 【TWAIN関連エラー】
        Select Case retc
            ' Only 0 and 90–93 are named; any other code leaves the label blank.
            Case 0
                LabelRet.Text = "SFWDOC_SUCCESS"
            Case 90
                LabelRet.Text = "SFWDOC_ERR_ST_BUSY"
            Case 91
                LabelRet.Text = "SFWDOC_ERR_ST_STOP"
            Case 92
                LabelRet.Text = "SFWDOC_ERR_ST_PGMERROR"
            Case 93
                LabelRet.Text = "SFWDOC_ERR_ST_TWAINERROR"
        End Select
    End Sub
#End Region

#Region "フォームの初期化処理"
    ''' <summary>
    ''' ComboType index 1 matches the fallback file type 2 in the OK handler; the other combos start
    ''' at index 0.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboType.SelectedIndex = 1
        ComboComp.SelectedIndex = 0
        ComboCol.SelectedIndex = 0
        ComboMode.SelectedIndex = 0
        ComboSize.SelectedIndex = 0
    End Sub
#End Region

End Class
