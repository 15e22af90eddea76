<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents FileIn1 As System.Windows.Forms.TextBox
	Public WithEvents CommandFB1 As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents FileOut As System.Windows.Forms.TextBox
	Public WithEvents CommandFBO As System.Windows.Forms.Button
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents TextPage As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents ComboType As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents ComboComp As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents ComboCol As System.Windows.Forms.ComboBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents TextJpeg As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents ComboMode As System.Windows.Forms.ComboBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents ComboSize As System.Windows.Forms.ComboBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents ComboFit As System.Windows.Forms.ComboBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents ComboRotate As System.Windows.Forms.ComboBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents TextW As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents TextH As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents TextResoX As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents TextResoY As System.Windows.Forms.TextBox
	Public WithEvents CheckDlg As System.Windows.Forms.CheckBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents LabelRet As System.Windows.Forms.Label
	Public WithEvents CommandOK As System.Windows.Forms.Button
	Public WithEvents CommandCansel As System.Windows.Forms.Button
	Friend WithEvents AxSfwDoc1 As AxSFWDOCLib.AxSfwDoc
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    'メモ: 以下のプロシージャは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.FileIn1 = New System.Windows.Forms.TextBox
        Me.CommandFB1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.FileOut = New System.Windows.Forms.TextBox
        Me.CommandFBO = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextPage = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboType = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboComp = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboCol = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextJpeg = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboMode = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboSize = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboFit = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ComboRotate = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextW = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextH = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextResoX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextResoY = New System.Windows.Forms.TextBox
        Me.CheckDlg = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabelRet = New System.Windows.Forms.Label
        Me.CommandOK = New System.Windows.Forms.Button
        Me.CommandCansel = New System.Windows.Forms.Button
        Me.AxSfwDoc1 = New AxSFWDOCLib.AxSfwDoc
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "変換元ファイル(&F)"
        '
        'FileIn1
        '
        Me.FileIn1.AcceptsReturn = True
        Me.FileIn1.BackColor = System.Drawing.SystemColors.Window
        Me.FileIn1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FileIn1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileIn1.Location = New System.Drawing.Point(119, 7)
        Me.FileIn1.MaxLength = 0
        Me.FileIn1.Name = "FileIn1"
        Me.FileIn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileIn1.Size = New System.Drawing.Size(249, 19)
        Me.FileIn1.TabIndex = 2
        '
        'CommandFB1
        '
        Me.CommandFB1.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFB1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFB1.Location = New System.Drawing.Point(378, 7)
        Me.CommandFB1.Name = "CommandFB1"
        Me.CommandFB1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFB1.Size = New System.Drawing.Size(17, 17)
        Me.CommandFB1.TabIndex = 3
        Me.CommandFB1.Text = "..."
        Me.CommandFB1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "変換ファイル(&O)"
        '
        'FileOut
        '
        Me.FileOut.AcceptsReturn = True
        Me.FileOut.BackColor = System.Drawing.SystemColors.Window
        Me.FileOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FileOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileOut.Location = New System.Drawing.Point(119, 30)
        Me.FileOut.MaxLength = 0
        Me.FileOut.Name = "FileOut"
        Me.FileOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileOut.Size = New System.Drawing.Size(249, 19)
        Me.FileOut.TabIndex = 10
        '
        'CommandFBO
        '
        Me.CommandFBO.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFBO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFBO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFBO.Location = New System.Drawing.Point(378, 32)
        Me.CommandFBO.Name = "CommandFBO"
        Me.CommandFBO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFBO.Size = New System.Drawing.Size(17, 17)
        Me.CommandFBO.TabIndex = 25
        Me.CommandFBO.Text = "..."
        Me.CommandFBO.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(105, 17)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "ページ(&P)"
        '
        'TextPage
        '
        Me.TextPage.AcceptsReturn = True
        Me.TextPage.BackColor = System.Drawing.SystemColors.Window
        Me.TextPage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextPage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPage.Location = New System.Drawing.Point(119, 55)
        Me.TextPage.MaxLength = 0
        Me.TextPage.Name = "TextPage"
        Me.TextPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextPage.Size = New System.Drawing.Size(57, 19)
        Me.TextPage.TabIndex = 29
        Me.TextPage.Text = "0"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "ファイル形式(&T)"
        '
        'ComboType
        '
        Me.ComboType.BackColor = System.Drawing.SystemColors.Window
        Me.ComboType.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboType.Items.AddRange(New Object() {"ビットマップ", "ＴＩＦＦ", "ＰＣＸ", "ＦＡＸ", "ＤＣＸ", "ＪＰＥＧ", "ＰＤＦ"})
        Me.ComboType.Location = New System.Drawing.Point(119, 79)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboType.Size = New System.Drawing.Size(161, 20)
        Me.ComboType.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(105, 17)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "圧縮形式(&C)"
        '
        'ComboComp
        '
        Me.ComboComp.BackColor = System.Drawing.SystemColors.Window
        Me.ComboComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboComp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboComp.Items.AddRange(New Object() {"圧縮なし", "修正ＣＣＩＴＴ ＭＨ 圧縮", "ＣＣＩＴＴ Ｇ３ ＭＨ 圧縮", "ＣＣＩＴＴ Ｇ３ ＭＲ 圧縮", "ＰａｃｋＢｉｔｓ 圧縮", "Ｃｌａｓｓ Ｆ 圧縮", "Ｇ４ 圧縮", "ＪＰＥＧ 圧縮"})
        Me.ComboComp.Location = New System.Drawing.Point(119, 104)
        Me.ComboComp.Name = "ComboComp"
        Me.ComboComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboComp.Size = New System.Drawing.Size(161, 20)
        Me.ComboComp.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "色種類(&L)"
        '
        'ComboCol
        '
        Me.ComboCol.BackColor = System.Drawing.SystemColors.Window
        Me.ComboCol.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboCol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboCol.Items.AddRange(New Object() {"色変換をしない", "白黒", "カラー８色", "カラー１６色", "カラー２５６色", "カラー１６７７万色", "グレースケール１６階調", "グレースケール２５６階調"})
        Me.ComboCol.Location = New System.Drawing.Point(119, 130)
        Me.ComboCol.Name = "ComboCol"
        Me.ComboCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboCol.Size = New System.Drawing.Size(161, 20)
        Me.ComboCol.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 17)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "JPEG品質(&J)"
        '
        'TextJpeg
        '
        Me.TextJpeg.AcceptsReturn = True
        Me.TextJpeg.BackColor = System.Drawing.SystemColors.Window
        Me.TextJpeg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextJpeg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextJpeg.Location = New System.Drawing.Point(119, 156)
        Me.TextJpeg.MaxLength = 0
        Me.TextJpeg.Name = "TextJpeg"
        Me.TextJpeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextJpeg.Size = New System.Drawing.Size(57, 19)
        Me.TextJpeg.TabIndex = 37
        Me.TextJpeg.Text = "0"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 17)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "保存モード(&M)"
        '
        'ComboMode
        '
        Me.ComboMode.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMode.Items.AddRange(New Object() {"サイズを変更しない", "用紙サイズ指定", "自動で A4,B4,A3 に幅を合わせる(ページ毎)", "幅をA4に合わせる", "任意設定"})
        Me.ComboMode.Location = New System.Drawing.Point(119, 181)
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMode.Size = New System.Drawing.Size(161, 20)
        Me.ComboMode.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 17)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "用紙サイズ(&S)"
        '
        'ComboSize
        '
        Me.ComboSize.BackColor = System.Drawing.SystemColors.Window
        Me.ComboSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboSize.Items.AddRange(New Object() {"Ａ４", "Ｂ４", "Ａ３", "Ａ５", "Ｂ５", "１１×１７インチ", "８．５×１４インチ", "８．５×１１インチ", "５．５×８．５インチ"})
        Me.ComboSize.Location = New System.Drawing.Point(119, 207)
        Me.ComboSize.Name = "ComboSize"
        Me.ComboSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboSize.Size = New System.Drawing.Size(161, 20)
        Me.ComboSize.TabIndex = 41
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 236)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(105, 17)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "白紙部分カット(&I)"
        '
        'ComboFit
        '
        Me.ComboFit.BackColor = System.Drawing.SystemColors.Window
        Me.ComboFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboFit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboFit.Items.AddRange(New Object() {"白紙部分カットしない", "白紙部分カット"})
        Me.ComboFit.Location = New System.Drawing.Point(119, 233)
        Me.ComboFit.Name = "ComboFit"
        Me.ComboFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFit.Size = New System.Drawing.Size(161, 20)
        Me.ComboFit.TabIndex = 43
        Me.ComboFit.Text = "ComboFit"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 262)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(105, 17)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "回転(&R)"
        '
        'ComboRotate
        '
        Me.ComboRotate.BackColor = System.Drawing.SystemColors.Window
        Me.ComboRotate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboRotate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboRotate.Items.AddRange(New Object() {"回転しない", "右90度", "右180度", "右270度"})
        Me.ComboRotate.Location = New System.Drawing.Point(119, 259)
        Me.ComboRotate.Name = "ComboRotate"
        Me.ComboRotate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboRotate.Size = New System.Drawing.Size(161, 20)
        Me.ComboRotate.TabIndex = 45
        Me.ComboRotate.Text = "ComboRotate"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(105, 17)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "幅(&W)"
        '
        'TextW
        '
        Me.TextW.AcceptsReturn = True
        Me.TextW.BackColor = System.Drawing.SystemColors.Window
        Me.TextW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextW.Location = New System.Drawing.Point(119, 285)
        Me.TextW.MaxLength = 0
        Me.TextW.Name = "TextW"
        Me.TextW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextW.Size = New System.Drawing.Size(57, 19)
        Me.TextW.TabIndex = 47
        Me.TextW.Text = "0"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 313)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(105, 17)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "高さ(&H)"
        '
        'TextH
        '
        Me.TextH.AcceptsReturn = True
        Me.TextH.BackColor = System.Drawing.SystemColors.Window
        Me.TextH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextH.Location = New System.Drawing.Point(119, 310)
        Me.TextH.MaxLength = 0
        Me.TextH.Name = "TextH"
        Me.TextH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextH.Size = New System.Drawing.Size(57, 19)
        Me.TextH.TabIndex = 49
        Me.TextH.Text = "0"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 338)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "X解像度(&X)"
        '
        'TextResoX
        '
        Me.TextResoX.AcceptsReturn = True
        Me.TextResoX.BackColor = System.Drawing.SystemColors.Window
        Me.TextResoX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextResoX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextResoX.Location = New System.Drawing.Point(119, 335)
        Me.TextResoX.MaxLength = 0
        Me.TextResoX.Name = "TextResoX"
        Me.TextResoX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextResoX.Size = New System.Drawing.Size(57, 19)
        Me.TextResoX.TabIndex = 51
        Me.TextResoX.Text = "0"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 363)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 17)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Y解像度(&Y)"
        '
        'TextResoY
        '
        Me.TextResoY.AcceptsReturn = True
        Me.TextResoY.BackColor = System.Drawing.SystemColors.Window
        Me.TextResoY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextResoY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextResoY.Location = New System.Drawing.Point(119, 360)
        Me.TextResoY.MaxLength = 0
        Me.TextResoY.Name = "TextResoY"
        Me.TextResoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextResoY.Size = New System.Drawing.Size(57, 19)
        Me.TextResoY.TabIndex = 53
        Me.TextResoY.Text = "0"
        '
        'CheckDlg
        '
        Me.CheckDlg.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDlg.Checked = True
        Me.CheckDlg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckDlg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDlg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDlg.Location = New System.Drawing.Point(10, 385)
        Me.CheckDlg.Name = "CheckDlg"
        Me.CheckDlg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDlg.Size = New System.Drawing.Size(249, 17)
        Me.CheckDlg.TabIndex = 54
        Me.CheckDlg.Text = "経過表示付き中断ダイアログ表示(&D)"
        Me.CheckDlg.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 406)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(105, 17)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "戻り値"
        '
        'LabelRet
        '
        Me.LabelRet.BackColor = System.Drawing.SystemColors.Control
        Me.LabelRet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRet.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRet.Location = New System.Drawing.Point(119, 405)
        Me.LabelRet.Name = "LabelRet"
        Me.LabelRet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRet.Size = New System.Drawing.Size(249, 17)
        Me.LabelRet.TabIndex = 56
        '
        'CommandOK
        '
        Me.CommandOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommandOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandOK.Location = New System.Drawing.Point(96, 435)
        Me.CommandOK.Name = "CommandOK"
        Me.CommandOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandOK.Size = New System.Drawing.Size(89, 25)
        Me.CommandOK.TabIndex = 57
        Me.CommandOK.Text = "実行(&E)"
        Me.CommandOK.UseVisualStyleBackColor = False
        '
        'CommandCansel
        '
        Me.CommandCansel.BackColor = System.Drawing.SystemColors.Control
        Me.CommandCansel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCansel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCansel.Location = New System.Drawing.Point(221, 435)
        Me.CommandCansel.Name = "CommandCansel"
        Me.CommandCansel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCansel.Size = New System.Drawing.Size(89, 25)
        Me.CommandCansel.TabIndex = 58
        Me.CommandCansel.Text = "キャンセル"
        Me.CommandCansel.UseVisualStyleBackColor = False
        '
        'AxSfwDoc1
        '
        Me.AxSfwDoc1.Enabled = True
        Me.AxSfwDoc1.Location = New System.Drawing.Point(336, 363)
        Me.AxSfwDoc1.Name = "AxSfwDoc1"
        Me.AxSfwDoc1.OcxState = CType(resources.GetObject("AxSfwDoc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSfwDoc1.Size = New System.Drawing.Size(32, 32)
        Me.AxSfwDoc1.TabIndex = 59
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(400, 467)
        Me.Controls.Add(Me.AxSfwDoc1)
        Me.Controls.Add(Me.CommandCansel)
        Me.Controls.Add(Me.CommandOK)
        Me.Controls.Add(Me.LabelRet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CheckDlg)
        Me.Controls.Add(Me.TextResoY)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextResoX)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextH)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextW)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ComboRotate)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ComboFit)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboSize)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboMode)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextJpeg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboCol)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboComp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextPage)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CommandFBO)
        Me.Controls.Add(Me.FileOut)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CommandFB1)
        Me.Controls.Add(Me.FileIn1)
        Me.Controls.Add(Me.Label1)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form1"
        Me.Text = "ファイル変換"
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
End Class
