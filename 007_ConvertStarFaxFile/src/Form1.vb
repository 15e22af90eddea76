''' <summary>
''' Takes an input path, an output path, a page number, a colour choice, the TextJpeg value and a
''' dialog flag from the form. It passes them to SfwDoc1.ConvertStarFaxFile and shows the returned
''' code by name in LabelRet. Both browse buttons fill their text boxes through the same
''' OpenFileDialog.
''' </summary>
Public Class Form1
	Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

	Public Sub New()
		MyBase.New()

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。

	End Sub

#End Region

    Private Sub CommandCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandCancel.Click
        Close()
    End Sub

    Private Sub CommandFB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandFB1.Click

        ' Clearing the name first means a cancelled dialog leaves it empty, so the text box keeps
        ' its earlier path.
        OpenFileDialog.FileName = ""
        OpenFileDialog.ShowDialog()

        If StrComp(OpenFileDialog.FileName, "", vbTextCompare) <> 0 Then

            FileIn1.Text = OpenFileDialog.FileName
        End If


    End Sub

    Private Sub CommandFBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandFBO.Click

        ' This reuses the open dialog, so picking the output file also shows an open-file dialog.
        OpenFileDialog.FileName = ""
        OpenFileDialog.ShowDialog()

        If StrComp(OpenFileDialog.FileName, "", vbTextCompare) <> 0 Then

            FileOut.Text = OpenFileDialog.FileName
        End If

    End Sub

    Private Sub CommandOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandOK.Click
        Dim FName1 As String
        Dim FOut As String
        Dim Col As Short
        Dim kouhin As Short
        Dim page As Short
        Dim Ret As Integer
        Dim oDlg As Short

        LabelRet.Text = ""

        If FileIn1.Text = "" Then
            MsgBox("変換元ファイルを入力して下さい", vbExclamation)
            Return
        End If

        If FileOut.Text = "" Then
            MsgBox("変換ファイルを入力して下さい", vbExclamation)
            Return
        End If

        ' A NUL character is appended to each path before it goes to ConvertStarFaxFile.
        FName1 = FileIn1.Text + vbNullChar
        FOut = FileOut.Text + vbNullChar
        ' Val reads leading digits only, so "3abc" gives 3 and empty text gives 0. CShort throws
        ' an OverflowException above 32767.
        page = CShort(Val(TextPage.Text))
        Col = 0
        ' Any index other than 1, including -1 for no selection, leaves Col at 0.
        Select Case ComboCol.SelectedIndex
            Case 0
                Col = 0
            Case 1
                Col = 1
        End Select

        kouhin = CShort(Val(TextJpeg.Text))
        oDlg = 1
        ' The Indeterminate state keeps the default of 1.
        Select Case CheckDlg.CheckState
            Case CheckState.Unchecked
                oDlg = 0
            Case CheckState.Checked
                oDlg = 1
        End Select

        Ret = SfwDoc1.ConvertStarFaxFile(FName1, FOut, Col, page, kouhin, oDlg)

        ' A code not listed here leaves LabelRet blank, because it was cleared at the start.
        Select Case Ret
            Case 0
                LabelRet.Text = "SFWDOC_SUCCESS"
            Case 20
                LabelRet.Text = "SFWDOC_ERR_CSFF_CONVERT"
            Case 21
                LabelRet.Text = "SFWDOC_ERR_CSFF_BADPAGE"
            Case 22
                LabelRet.Text = "SFWDOC_ERR_CSFF_BADFILE"
            Case 23
                LabelRet.Text = "SFWDOC_ERR_CSFF_OPENFILE"
            Case 24
                LabelRet.Text = "SFWDOC_ERR_CSFF_READFILE"
            Case 25
                LabelRet.Text = "SFWDOC_ERR_CSFF_WRITEFILE"
            Case 29
                LabelRet.Text = "SFWDOC_ERR_CSFF_USERSTOP"

        End Select


    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This selects the first entry, so Col starts at 0.
        ComboCol.SelectedIndex = 0

    End Sub
End Class
