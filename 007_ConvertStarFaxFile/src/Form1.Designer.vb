<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents CommandFB1 As System.Windows.Forms.Button
    Public WithEvents FileIn1 As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents LabelRet As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TextPage As System.Windows.Forms.TextBox
    Public WithEvents CommandFBO As System.Windows.Forms.Button
    Public WithEvents CommandCancel As System.Windows.Forms.Button
    Public WithEvents CommandOK As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CheckDlg As System.Windows.Forms.CheckBox
    Public WithEvents TextJpeg As System.Windows.Forms.TextBox
    Public WithEvents ComboCol As System.Windows.Forms.ComboBox
    Public WithEvents FileOut As System.Windows.Forms.TextBox
    Public WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SfwDoc1 As AxSFWDOCLib.AxSfwDoc

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更してください。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CommandFB1 = New System.Windows.Forms.Button()
        Me.FileIn1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelRet = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextPage = New System.Windows.Forms.TextBox()
        Me.CommandFBO = New System.Windows.Forms.Button()
        Me.CommandCancel = New System.Windows.Forms.Button()
        Me.CommandOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckDlg = New System.Windows.Forms.CheckBox()
        Me.TextJpeg = New System.Windows.Forms.TextBox()
        Me.ComboCol = New System.Windows.Forms.ComboBox()
        Me.FileOut = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SfwDoc1 = New AxSFWDOCLib.AxSfwDoc()
        CType(Me.SfwDoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandFB1
        '
        Me.CommandFB1.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFB1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFB1.Location = New System.Drawing.Point(376, 9)
        Me.CommandFB1.Name = "CommandFB1"
        Me.CommandFB1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFB1.Size = New System.Drawing.Size(17, 17)
        Me.CommandFB1.TabIndex = 19
        Me.CommandFB1.Text = "..."
        Me.CommandFB1.UseVisualStyleBackColor = False
        '
        'FileIn1
        '
        Me.FileIn1.AcceptsReturn = True
        Me.FileIn1.BackColor = System.Drawing.SystemColors.Window
        Me.FileIn1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FileIn1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileIn1.Location = New System.Drawing.Point(120, 9)
        Me.FileIn1.MaxLength = 0
        Me.FileIn1.Name = "FileIn1"
        Me.FileIn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileIn1.Size = New System.Drawing.Size(249, 19)
        Me.FileIn1.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(105, 17)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "ページ(&P)"
        '
        'LabelRet
        '
        Me.LabelRet.BackColor = System.Drawing.SystemColors.Control
        Me.LabelRet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRet.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRet.Location = New System.Drawing.Point(120, 185)
        Me.LabelRet.Name = "LabelRet"
        Me.LabelRet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRet.Size = New System.Drawing.Size(249, 17)
        Me.LabelRet.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 193)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(105, 17)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "戻り値"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 17)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "JPEG品質(&J)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "変換ファイル(&O)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "色モード(&L)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "変換元ファイル(&F)"
        '
        'TextPage
        '
        Me.TextPage.AcceptsReturn = True
        Me.TextPage.BackColor = System.Drawing.SystemColors.Window
        Me.TextPage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextPage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPage.Location = New System.Drawing.Point(120, 65)
        Me.TextPage.MaxLength = 0
        Me.TextPage.Name = "TextPage"
        Me.TextPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextPage.Size = New System.Drawing.Size(57, 19)
        Me.TextPage.TabIndex = 33
        Me.TextPage.Text = "0"
        '
        'CommandFBO
        '
        Me.CommandFBO.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFBO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFBO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFBO.Location = New System.Drawing.Point(376, 33)
        Me.CommandFBO.Name = "CommandFBO"
        Me.CommandFBO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFBO.Size = New System.Drawing.Size(17, 17)
        Me.CommandFBO.TabIndex = 29
        Me.CommandFBO.Text = "..."
        Me.CommandFBO.UseVisualStyleBackColor = False
        '
        'CommandCancel
        '
        Me.CommandCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommandCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCancel.Location = New System.Drawing.Point(216, 217)
        Me.CommandCancel.Name = "CommandCancel"
        Me.CommandCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCancel.Size = New System.Drawing.Size(89, 25)
        Me.CommandCancel.TabIndex = 28
        Me.CommandCancel.Text = "キャンセル"
        Me.CommandCancel.UseVisualStyleBackColor = False
        '
        'CommandOK
        '
        Me.CommandOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommandOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandOK.Location = New System.Drawing.Point(96, 217)
        Me.CommandOK.Name = "CommandOK"
        Me.CommandOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandOK.Size = New System.Drawing.Size(89, 25)
        Me.CommandOK.TabIndex = 27
        Me.CommandOK.Text = "実行(&E)"
        Me.CommandOK.UseVisualStyleBackColor = False
        '
        'CheckDlg
        '
        Me.CheckDlg.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDlg.Checked = True
        Me.CheckDlg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckDlg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDlg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDlg.Location = New System.Drawing.Point(8, 161)
        Me.CheckDlg.Name = "CheckDlg"
        Me.CheckDlg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDlg.Size = New System.Drawing.Size(249, 17)
        Me.CheckDlg.TabIndex = 26
        Me.CheckDlg.Text = "経過表示付き中断ダイアログ表示(&D)"
        Me.CheckDlg.UseVisualStyleBackColor = False
        '
        'TextJpeg
        '
        Me.TextJpeg.AcceptsReturn = True
        Me.TextJpeg.BackColor = System.Drawing.SystemColors.Window
        Me.TextJpeg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextJpeg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextJpeg.Location = New System.Drawing.Point(120, 129)
        Me.TextJpeg.MaxLength = 0
        Me.TextJpeg.Name = "TextJpeg"
        Me.TextJpeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextJpeg.Size = New System.Drawing.Size(57, 19)
        Me.TextJpeg.TabIndex = 25
        Me.TextJpeg.Text = "0"
        '
        'ComboCol
        '
        Me.ComboCol.BackColor = System.Drawing.SystemColors.Window
        Me.ComboCol.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboCol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboCol.Items.AddRange(New Object() {"モノクロ", "カラー"})
        Me.ComboCol.Location = New System.Drawing.Point(120, 97)
        Me.ComboCol.Name = "ComboCol"
        Me.ComboCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboCol.Size = New System.Drawing.Size(161, 20)
        Me.ComboCol.TabIndex = 23
        '
        'FileOut
        '
        Me.FileOut.AcceptsReturn = True
        Me.FileOut.BackColor = System.Drawing.SystemColors.Window
        Me.FileOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FileOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileOut.Location = New System.Drawing.Point(120, 33)
        Me.FileOut.MaxLength = 0
        Me.FileOut.Name = "FileOut"
        Me.FileOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileOut.Size = New System.Drawing.Size(249, 19)
        Me.FileOut.TabIndex = 22
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'SfwDoc1
        '
        Me.SfwDoc1.Enabled = True
        Me.SfwDoc1.Location = New System.Drawing.Point(356, 210)
        Me.SfwDoc1.Name = "SfwDoc1"
        Me.SfwDoc1.OcxState = CType(resources.GetObject("SfwDoc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SfwDoc1.Size = New System.Drawing.Size(32, 32)
        Me.SfwDoc1.TabIndex = 34
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.Controls.Add(Me.SfwDoc1)
        Me.Controls.Add(Me.CommandFB1)
        Me.Controls.Add(Me.FileIn1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LabelRet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextPage)
        Me.Controls.Add(Me.CommandFBO)
        Me.Controls.Add(Me.CommandCancel)
        Me.Controls.Add(Me.CommandOK)
        Me.Controls.Add(Me.CheckDlg)
        Me.Controls.Add(Me.TextJpeg)
        Me.Controls.Add(Me.ComboCol)
        Me.Controls.Add(Me.FileOut)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form1"
        Me.Text = "STARFAX ファイル変換"
        CType(Me.SfwDoc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
