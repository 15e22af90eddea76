''' <summary>
''' Gathers file-conversion settings from the form's text boxes, combo boxes and check box and
''' passes them, with input and output paths, to the ConvertFile method of AxSfwDoc1. It then shows
''' the returned code by name in LabelRet. The two browse buttons fill the path boxes from file
''' dialogs. The Load handler preselects every combo used by the OK handler.
''' </summary>
Public Class Form1

	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

	End Sub

    Private Sub CommandCansel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandCansel.Click
		Close()
	End Sub

	Private Sub CommandFB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandFB1.Click

		' Clearing first means an empty name after the dialog signals that nothing was chosen, so
		' the box keeps its previous path.
		OpenFileDialog1.FileName = ""
		OpenFileDialog1.ShowDialog()
		If StrComp(OpenFileDialog1.FileName, "", CompareMethod.Text) <> 0 Then
			FileIn1.Text = OpenFileDialog1.FileName
		End If

	End Sub

	Private Sub CommandFBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandFBO.Click

		SaveFileDialog1.FileName = ""
		SaveFileDialog1.ShowDialog()
		If StrComp(SaveFileDialog1.FileName, "", CompareMethod.Text) <> 0 Then
			FileOut.Text = SaveFileDialog1.FileName
		End If

	End Sub

	Private Sub CommandOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandOK.Click
		Dim FileInS As String, FileOutS As String
        Dim PageNo As Integer, FileType As Integer, CompType As Integer, ColType As Integer
		Dim JpegRate As Integer, FileMode As Integer, SizeType As Integer, FitType As Integer, RotateType As Integer
		Dim W As Long, H As Long
		Dim ResoX As Long, ResoY As Long, DlgType As Integer

		LabelRet.Text = ""
		' Only emptiness is checked here; whether the files exist is left to ConvertFile.
		If FileIn1.Text = "" Then
			MsgBox("変換元ファイルを入力して下さい", MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		If FileOut.Text = "" Then
			MsgBox("変換先ファイルを入力して下さい", MsgBoxStyle.Exclamation)
			Exit Sub
		End If

		' Both paths are passed with a terminating null character appended.
		FileInS = FileIn1.Text & vbNullChar
		FileOutS = FileOut.Text & vbNullChar
		' Val reads only the leading number, so "3a" gives 3 and empty or non-numeric text gives
		' 0.
		PageNo = Val(TextPage.Text)

		' The default 2 remains when no item is selected (index -1). Indexes 5 and 6 send 7 and 9,
		' so codes 6 and 8 are never sent.
		FileType = 2
		Select Case ComboType.SelectedIndex
			Case 0
				FileType = 1
			Case 1
				FileType = 2
			Case 2
				FileType = 3
			Case 3
				FileType = 4
			Case 4
				FileType = 5
			Case 5
				FileType = 7
			Case 6
				FileType = 9
		End Select

		' Listed indexes map one-to-one; any other index keeps the default set just before.
		CompType = 1
		Select Case ComboComp.SelectedIndex
			Case 0
				CompType = 1
			Case 1
				CompType = 2
			Case 2
				CompType = 3
			Case 3
				CompType = 4
			Case 4
				CompType = 5
			Case 5
				CompType = 6
			Case 6
				CompType = 7
			Case 7
				CompType = 8
		End Select

		ColType = 0
		Select Case ComboCol.SelectedIndex
			Case 0
				ColType = 0
			Case 1
				ColType = 1
			Case 2
				ColType = 2
			Case 3
				ColType = 3
			Case 4
				ColType = 4
			Case 5
				ColType = 5
			Case 6
				ColType = 6
			Case 7
				ColType = 7
		End Select

		JpegRate = Val(TextJpeg.Text)

		FileMode = 0
		Select Case ComboMode.SelectedIndex
			Case 0
				FileMode = 0
			Case 1
				FileMode = 1
			Case 2
				FileMode = 2
			Case 3
				FileMode = 3
			Case 4
				FileMode = 4
		End Select

		' Indexes 5 to 8 jump to codes 10 to 13 (index 5 sends 10), so codes 5 to 9 are never
		' sent.
		SizeType = 0
		Select Case ComboSize.SelectedIndex
			Case 0
				SizeType = 0
			Case 1
				SizeType = 1
			Case 2
				SizeType = 2
			Case 3
				SizeType = 3
			Case 4
				SizeType = 4
			Case 5
				SizeType = 10
			Case 6
				SizeType = 11
			Case 7
				SizeType = 12
			Case 8
				SizeType = 13
		End Select

		FitType = 0
		Select Case ComboFit.SelectedIndex
			Case 0
				FitType = 0
			Case 1
				FitType = 1
		End Select

		RotateType = 0
		Select Case ComboRotate.SelectedIndex
			Case 0
				RotateType = 0
			Case 1
				RotateType = 1
			Case 2
				RotateType = 2
			Case 3
				RotateType = 3
		End Select

		' Val returns a Double that is rounded to a whole number when stored in these Long
		' variables.
		W = Val(TextW.Text)
		H = Val(TextH.Text)

		ResoX = Val(TextResoX.Text)
		ResoY = Val(TextResoY.Text)

		DlgType = 1
		Select Case CheckDlg.Checked
			Case False
				DlgType = 0
			Case True
				DlgType = 1
		End Select

		Dim Ret As Long
		' The sixteen arguments follow this fixed order.
		Ret = AxSfwDoc1.ConvertFile(FileInS, FileOutS, PageNo, FileType, CompType, ColType, JpegRate, FileMode, SizeType, FitType, RotateType, W, H, ResoX, ResoY, DlgType)
		' Only the listed codes get a name; any other return leaves LabelRet empty, since it was
		' cleared at the start.
		Select Case Ret
			Case 0
				LabelRet.Text = "SFWDOC_SUCCESS"
			Case 60
				LabelRet.Text = "SFWDOC_ERR_CF_BADPAGE"
			Case 61
				LabelRet.Text = "SFWDOC_ERR_CF_BADFILE"
			Case 62
				LabelRet.Text = "SFWDOC_ERR_CF_OPENFILE"
			Case 63
				LabelRet.Text = "SFWDOC_ERR_CF_READFILE"
			Case 64
				LabelRet.Text = "SFWDOC_ERR_CF_WRITEFILE"
			Case 65
				LabelRet.Text = "SFWDOC_ERR_CF_CHGSIZE"
			Case 66
				LabelRet.Text = "SFWDOC_ERR_CF_ROTATE"
			Case 67
				LabelRet.Text = "SFWDOC_ERR_CF_FITPAGE"
			Case 69
				LabelRet.Text = "SFWDOC_ERR_CF_USERSTOP"
		End Select


	End Sub

	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Index 1 matches the FileType default of 2 in the OK handler.
		ComboType.SelectedIndex = 1
		ComboComp.SelectedIndex = 0
		ComboCol.SelectedIndex = 0
		ComboMode.SelectedIndex = 0
		ComboSize.SelectedIndex = 0
		ComboFit.SelectedIndex = 0
		ComboRotate.SelectedIndex = 0
	End Sub
End Class
