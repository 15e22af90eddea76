<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ComboType = New System.Windows.Forms.ComboBox
        Me.LabelRet = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboComp = New System.Windows.Forms.ComboBox
        Me.CommandSelect = New System.Windows.Forms.Button
        Me.CommandFBO = New System.Windows.Forms.Button
        Me.CommandCancel = New System.Windows.Forms.Button
        Me.CommandOK = New System.Windows.Forms.Button
        Me.TextResoY = New System.Windows.Forms.TextBox
        Me.TextResoX = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboSize = New System.Windows.Forms.ComboBox
        Me.ComboMode = New System.Windows.Forms.ComboBox
        Me.TextJpeg = New System.Windows.Forms.TextBox
        Me.ComboCol = New System.Windows.Forms.ComboBox
        Me.FileOut = New System.Windows.Forms.TextBox
        Me.SfwDoc1 = New AxSFWDOCLib.AxSfwDoc
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        CType(Me.SfwDoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboType
        '
        Me.ComboType.BackColor = System.Drawing.SystemColors.Window
        Me.ComboType.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboType.Items.AddRange(New Object() {"ビットマップ", "ＴＩＦＦ", "ＰＣＸ", "ＦＡＸ", "ＤＣＸ", "ＪＰＥＧ", "ＰＤＦ"})
        Me.ComboType.Location = New System.Drawing.Point(120, 81)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboType.Size = New System.Drawing.Size(161, 20)
        Me.ComboType.TabIndex = 25
        '
        'LabelRet
        '
        Me.LabelRet.BackColor = System.Drawing.SystemColors.Control
        Me.LabelRet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRet.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRet.Location = New System.Drawing.Point(120, 337)
        Me.LabelRet.Name = "LabelRet"
        Me.LabelRet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRet.Size = New System.Drawing.Size(249, 17)
        Me.LabelRet.TabIndex = 46
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 337)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(105, 17)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "戻り値"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 305)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 17)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Y解像度(&Y)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 273)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "X解像度(&X)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 17)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "用紙サイズ(&S)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 17)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "保存モード(&M)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 17)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "JPEG品質(&J)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "保存ファイル(&O)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "色種類(&L)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(105, 17)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "圧縮形式(&C)"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "ファイル形式(&T)"
        '
        'ComboComp
        '
        Me.ComboComp.BackColor = System.Drawing.SystemColors.Window
        Me.ComboComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboComp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboComp.Items.AddRange(New Object() {"圧縮なし", "修正ＣＣＩＴＴ ＭＨ 圧縮", "ＣＣＩＴＴ Ｇ３ ＭＨ 圧縮", "ＣＣＩＴＴ Ｇ３ ＭＲ 圧縮", "ＰａｃｋＢｉｔｓ 圧縮", "Ｃｌａｓｓ Ｆ 圧縮", "Ｇ４ 圧縮", "ＪＰＥＧ 圧縮"})
        Me.ComboComp.Location = New System.Drawing.Point(120, 113)
        Me.ComboComp.Name = "ComboComp"
        Me.ComboComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboComp.Size = New System.Drawing.Size(161, 20)
        Me.ComboComp.TabIndex = 27
        '
        'CommandSelect
        '
        Me.CommandSelect.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSelect.Location = New System.Drawing.Point(8, 9)
        Me.CommandSelect.Name = "CommandSelect"
        Me.CommandSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSelect.Size = New System.Drawing.Size(121, 25)
        Me.CommandSelect.TabIndex = 47
        Me.CommandSelect.Text = "TWAIN機器選択(&L)"
        Me.CommandSelect.UseVisualStyleBackColor = False
        '
        'CommandFBO
        '
        Me.CommandFBO.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFBO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFBO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFBO.Location = New System.Drawing.Point(376, 49)
        Me.CommandFBO.Name = "CommandFBO"
        Me.CommandFBO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFBO.Size = New System.Drawing.Size(17, 17)
        Me.CommandFBO.TabIndex = 44
        Me.CommandFBO.Text = "..."
        Me.CommandFBO.UseVisualStyleBackColor = False
        '
        'CommandCancel
        '
        Me.CommandCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommandCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCancel.Location = New System.Drawing.Point(216, 369)
        Me.CommandCancel.Name = "CommandCancel"
        Me.CommandCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCancel.Size = New System.Drawing.Size(89, 25)
        Me.CommandCancel.TabIndex = 43
        Me.CommandCancel.Text = "キャンセル"
        Me.CommandCancel.UseVisualStyleBackColor = False
        '
        'CommandOK
        '
        Me.CommandOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommandOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandOK.Location = New System.Drawing.Point(96, 369)
        Me.CommandOK.Name = "CommandOK"
        Me.CommandOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandOK.Size = New System.Drawing.Size(89, 25)
        Me.CommandOK.TabIndex = 42
        Me.CommandOK.Text = "実行(&E)"
        Me.CommandOK.UseVisualStyleBackColor = False
        '
        'TextResoY
        '
        Me.TextResoY.AcceptsReturn = True
        Me.TextResoY.BackColor = System.Drawing.SystemColors.Window
        Me.TextResoY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextResoY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextResoY.Location = New System.Drawing.Point(120, 305)
        Me.TextResoY.MaxLength = 0
        Me.TextResoY.Name = "TextResoY"
        Me.TextResoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextResoY.Size = New System.Drawing.Size(57, 19)
        Me.TextResoY.TabIndex = 41
        Me.TextResoY.Text = "0"
        '
        'TextResoX
        '
        Me.TextResoX.AcceptsReturn = True
        Me.TextResoX.BackColor = System.Drawing.SystemColors.Window
        Me.TextResoX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextResoX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextResoX.Location = New System.Drawing.Point(120, 273)
        Me.TextResoX.MaxLength = 0
        Me.TextResoX.Name = "TextResoX"
        Me.TextResoX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextResoX.Size = New System.Drawing.Size(57, 19)
        Me.TextResoX.TabIndex = 39
        Me.TextResoX.Text = "0"
        '
        'ComboSize
        '
        Me.ComboSize.BackColor = System.Drawing.SystemColors.Window
        Me.ComboSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboSize.Items.AddRange(New Object() {"Ａ４", "Ｂ４", "Ａ３", "Ａ５", "Ｂ５", "１１×１７インチ", "８．５×１４インチ", "８．５×１１インチ", "５．５×８．５インチ"})
        Me.ComboSize.Location = New System.Drawing.Point(120, 241)
        Me.ComboSize.Name = "ComboSize"
        Me.ComboSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboSize.Size = New System.Drawing.Size(161, 20)
        Me.ComboSize.TabIndex = 37
        '
        'ComboMode
        '
        Me.ComboMode.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMode.Items.AddRange(New Object() {"サイズを変更しない", "用紙サイズ指定", "自動で A4,B4,A3 に幅を合わせる(ページ毎)", "幅をA4に合わせる"})
        Me.ComboMode.Location = New System.Drawing.Point(120, 209)
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMode.Size = New System.Drawing.Size(161, 20)
        Me.ComboMode.TabIndex = 35
        '
        'TextJpeg
        '
        Me.TextJpeg.AcceptsReturn = True
        Me.TextJpeg.BackColor = System.Drawing.SystemColors.Window
        Me.TextJpeg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextJpeg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextJpeg.Location = New System.Drawing.Point(120, 177)
        Me.TextJpeg.MaxLength = 0
        Me.TextJpeg.Name = "TextJpeg"
        Me.TextJpeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextJpeg.Size = New System.Drawing.Size(57, 19)
        Me.TextJpeg.TabIndex = 33
        Me.TextJpeg.Text = "0"
        '
        'ComboCol
        '
        Me.ComboCol.BackColor = System.Drawing.SystemColors.Window
        Me.ComboCol.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboCol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboCol.Items.AddRange(New Object() {"色変換をしない", "白黒", "カラー８色", "カラー１６色", "カラー２５６色", "カラー１６７７万色", "グレースケール１６階調", "グレースケール２５６階調"})
        Me.ComboCol.Location = New System.Drawing.Point(120, 145)
        Me.ComboCol.Name = "ComboCol"
        Me.ComboCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboCol.Size = New System.Drawing.Size(161, 20)
        Me.ComboCol.TabIndex = 31
        '
        'FileOut
        '
        Me.FileOut.AcceptsReturn = True
        Me.FileOut.BackColor = System.Drawing.SystemColors.Window
        Me.FileOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FileOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileOut.Location = New System.Drawing.Point(120, 49)
        Me.FileOut.MaxLength = 0
        Me.FileOut.Name = "FileOut"
        Me.FileOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileOut.Size = New System.Drawing.Size(249, 19)
        Me.FileOut.TabIndex = 30
        '
        'SfwDoc1
        '
        Me.SfwDoc1.Enabled = True
        Me.SfwDoc1.Location = New System.Drawing.Point(356, 290)
        Me.SfwDoc1.Name = "SfwDoc1"
        Me.SfwDoc1.OcxState = CType(resources.GetObject("SfwDoc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SfwDoc1.Size = New System.Drawing.Size(32, 32)
        Me.SfwDoc1.TabIndex = 48
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(400, 403)
        Me.Controls.Add(Me.SfwDoc1)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.LabelRet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboComp)
        Me.Controls.Add(Me.CommandSelect)
        Me.Controls.Add(Me.CommandFBO)
        Me.Controls.Add(Me.CommandCancel)
        Me.Controls.Add(Me.CommandOK)
        Me.Controls.Add(Me.TextResoY)
        Me.Controls.Add(Me.TextResoX)
        Me.Controls.Add(Me.ComboSize)
        Me.Controls.Add(Me.ComboMode)
        Me.Controls.Add(Me.TextJpeg)
        Me.Controls.Add(Me.ComboCol)
        Me.Controls.Add(Me.FileOut)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form1"
        Me.Text = "TWAIN取得データをファイルに保存"
        CType(Me.SfwDoc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ComboType As System.Windows.Forms.ComboBox
    Public WithEvents LabelRet As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ComboComp As System.Windows.Forms.ComboBox
    Public WithEvents CommandSelect As System.Windows.Forms.Button
    Public WithEvents CommandFBO As System.Windows.Forms.Button
    Public WithEvents CommandCancel As System.Windows.Forms.Button
    Public WithEvents CommandOK As System.Windows.Forms.Button
    Public WithEvents TextResoY As System.Windows.Forms.TextBox
    Public WithEvents TextResoX As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ComboSize As System.Windows.Forms.ComboBox
    Public WithEvents ComboMode As System.Windows.Forms.ComboBox
    Public WithEvents TextJpeg As System.Windows.Forms.TextBox
    Public WithEvents ComboCol As System.Windows.Forms.ComboBox
    Public WithEvents FileOut As System.Windows.Forms.TextBox
    Friend WithEvents SfwDoc1 As AxSFWDOCLib.AxSfwDoc
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog

End Class
