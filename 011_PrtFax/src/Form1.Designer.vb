<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents TextNAMESET As System.Windows.Forms.TextBox
    Public WithEvents OptionNAMESET As System.Windows.Forms.RadioButton
    Public WithEvents OptionNAMEAUTO As System.Windows.Forms.RadioButton
    Public WithEvents TextTEXT As System.Windows.Forms.TextBox
    Public WithEvents CommandPRINT As System.Windows.Forms.Button
    Public WithEvents TextFAX As System.Windows.Forms.TextBox
    Public WithEvents TextFILE As System.Windows.Forms.TextBox
    Public WithEvents CommandVIEW As System.Windows.Forms.Button
    Public WithEvents CommandCancel As System.Windows.Forms.Button
    Public WithEvents CommandOK As System.Windows.Forms.Button
    Public WithEvents LabelNAMESET As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label

    '注: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextNAMESET = New System.Windows.Forms.TextBox
        Me.OptionNAMESET = New System.Windows.Forms.RadioButton
        Me.OptionNAMEAUTO = New System.Windows.Forms.RadioButton
        Me.TextTEXT = New System.Windows.Forms.TextBox
        Me.CommandPRINT = New System.Windows.Forms.Button
        Me.TextFAX = New System.Windows.Forms.TextBox
        Me.TextFILE = New System.Windows.Forms.TextBox
        Me.CommandVIEW = New System.Windows.Forms.Button
        Me.CommandCancel = New System.Windows.Forms.Button
        Me.CommandOK = New System.Windows.Forms.Button
        Me.LabelNAMESET = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.AxSTARFAX1 = New AxSFW95Lib.AxSTARFAX
        Me.AxSfwDoc1 = New AxSFWDOCLib.AxSfwDoc
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextNAMESET
        '
        Me.TextNAMESET.AcceptsReturn = True
        Me.TextNAMESET.BackColor = System.Drawing.SystemColors.Window
        Me.TextNAMESET.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextNAMESET.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextNAMESET.Location = New System.Drawing.Point(240, 232)
        Me.TextNAMESET.MaxLength = 0
        Me.TextNAMESET.Name = "TextNAMESET"
        Me.TextNAMESET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextNAMESET.Size = New System.Drawing.Size(89, 19)
        Me.TextNAMESET.TabIndex = 6
        '
        'OptionNAMESET
        '
        Me.OptionNAMESET.BackColor = System.Drawing.SystemColors.Control
        Me.OptionNAMESET.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionNAMESET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionNAMESET.Location = New System.Drawing.Point(176, 232)
        Me.OptionNAMESET.Name = "OptionNAMESET"
        Me.OptionNAMESET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionNAMESET.Size = New System.Drawing.Size(65, 17)
        Me.OptionNAMESET.TabIndex = 5
        Me.OptionNAMESET.TabStop = True
        Me.OptionNAMESET.Text = "指定(E):"
        Me.OptionNAMESET.UseVisualStyleBackColor = False
        '
        'OptionNAMEAUTO
        '
        Me.OptionNAMEAUTO.BackColor = System.Drawing.SystemColors.Control
        Me.OptionNAMEAUTO.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionNAMEAUTO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionNAMEAUTO.Location = New System.Drawing.Point(104, 232)
        Me.OptionNAMEAUTO.Name = "OptionNAMEAUTO"
        Me.OptionNAMEAUTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionNAMEAUTO.Size = New System.Drawing.Size(65, 17)
        Me.OptionNAMEAUTO.TabIndex = 4
        Me.OptionNAMEAUTO.TabStop = True
        Me.OptionNAMEAUTO.Text = "自動(A)"
        Me.OptionNAMEAUTO.UseVisualStyleBackColor = False
        '
        'TextTEXT
        '
        Me.TextTEXT.AcceptsReturn = True
        Me.TextTEXT.BackColor = System.Drawing.SystemColors.Window
        Me.TextTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTEXT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTEXT.Location = New System.Drawing.Point(8, 160)
        Me.TextTEXT.MaxLength = 0
        Me.TextTEXT.Multiline = True
        Me.TextTEXT.Name = "TextTEXT"
        Me.TextTEXT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTEXT.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextTEXT.Size = New System.Drawing.Size(513, 65)
        Me.TextTEXT.TabIndex = 2
        Me.TextTEXT.WordWrap = False
        '
        'CommandPRINT
        '
        Me.CommandPRINT.BackColor = System.Drawing.SystemColors.Control
        Me.CommandPRINT.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandPRINT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandPRINT.Location = New System.Drawing.Point(368, 232)
        Me.CommandPRINT.Name = "CommandPRINT"
        Me.CommandPRINT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandPRINT.Size = New System.Drawing.Size(153, 25)
        Me.CommandPRINT.TabIndex = 8
        Me.CommandPRINT.Text = "①　ＦＡＸ原稿の作成(&M)"
        Me.CommandPRINT.UseVisualStyleBackColor = False
        '
        'TextFAX
        '
        Me.TextFAX.AcceptsReturn = True
        Me.TextFAX.BackColor = System.Drawing.SystemColors.Window
        Me.TextFAX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFAX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFAX.Location = New System.Drawing.Point(8, 384)
        Me.TextFAX.MaxLength = 0
        Me.TextFAX.Name = "TextFAX"
        Me.TextFAX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFAX.Size = New System.Drawing.Size(513, 19)
        Me.TextFAX.TabIndex = 13
        '
        'TextFILE
        '
        Me.TextFILE.AcceptsReturn = True
        Me.TextFILE.BackColor = System.Drawing.SystemColors.Control
        Me.TextFILE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFILE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFILE.Location = New System.Drawing.Point(8, 296)
        Me.TextFILE.MaxLength = 0
        Me.TextFILE.Name = "TextFILE"
        Me.TextFILE.ReadOnly = True
        Me.TextFILE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFILE.Size = New System.Drawing.Size(513, 19)
        Me.TextFILE.TabIndex = 10
        '
        'CommandVIEW
        '
        Me.CommandVIEW.BackColor = System.Drawing.SystemColors.Control
        Me.CommandVIEW.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandVIEW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandVIEW.Location = New System.Drawing.Point(368, 320)
        Me.CommandVIEW.Name = "CommandVIEW"
        Me.CommandVIEW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandVIEW.Size = New System.Drawing.Size(153, 25)
        Me.CommandVIEW.TabIndex = 11
        Me.CommandVIEW.Text = "②　ＦＡＸ原稿の表示(&V)"
        Me.CommandVIEW.UseVisualStyleBackColor = False
        '
        'CommandCancel
        '
        Me.CommandCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommandCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCancel.Location = New System.Drawing.Point(216, 448)
        Me.CommandCancel.Name = "CommandCancel"
        Me.CommandCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCancel.Size = New System.Drawing.Size(89, 25)
        Me.CommandCancel.TabIndex = 15
        Me.CommandCancel.Text = "終了(&E)"
        Me.CommandCancel.UseVisualStyleBackColor = False
        '
        'CommandOK
        '
        Me.CommandOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommandOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandOK.Location = New System.Drawing.Point(368, 408)
        Me.CommandOK.Name = "CommandOK"
        Me.CommandOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandOK.Size = New System.Drawing.Size(153, 25)
        Me.CommandOK.TabIndex = 14
        Me.CommandOK.Text = "③　ＦＡＸ送信スタート(&S)"
        Me.CommandOK.UseVisualStyleBackColor = False
        '
        'LabelNAMESET
        '
        Me.LabelNAMESET.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNAMESET.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNAMESET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNAMESET.Location = New System.Drawing.Point(336, 232)
        Me.LabelNAMESET.Name = "LabelNAMESET"
        Me.LabelNAMESET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNAMESET.Size = New System.Drawing.Size(25, 18)
        Me.LabelNAMESET.TabIndex = 7
        Me.LabelNAMESET.Text = ".TIF"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ＴＩＦＦファイル名:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 352)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(513, 24)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "操作３　送信先のＦＡＸ番号( xx-xxxx-xxxx ) を入力して、ＦＡＸを送信します。"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(513, 24)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "操作２　操作１で作成したＦＡＸ原稿( ＴＩＦＦファイル )をビューアで表示します。"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(513, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "操作１　ＦＡＸ原稿に表示させる文字を入力します。"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(465, 97)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "STARFAX をご検討いただき、まことにありがとうございます、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このサンプルプログラムは、次の３つの機能をもっています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　①　入力した文字を送信用のレポートに反" & _
            "映して、ＦＡＸ送信用のＴＩＦＦファイルを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　②　作成したＴＩＦＦファイルを、STARFAXビューアで表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　③　入力したＦ" & _
            "ＡＸ番号に送信します。"
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(8, 120)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(512, 1)
        Me.Line2.TabIndex = 16
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(8, 440)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(512, 1)
        Me.Line1.TabIndex = 17
        '
        'AxSTARFAX1
        '
        Me.AxSTARFAX1.Enabled = True
        Me.AxSTARFAX1.Location = New System.Drawing.Point(28, 447)
        Me.AxSTARFAX1.Name = "AxSTARFAX1"
        Me.AxSTARFAX1.OcxState = CType(resources.GetObject("AxSTARFAX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSTARFAX1.Size = New System.Drawing.Size(32, 32)
        Me.AxSTARFAX1.TabIndex = 18
        '
        'AxSfwDoc1
        '
        Me.AxSfwDoc1.Enabled = True
        Me.AxSfwDoc1.Location = New System.Drawing.Point(66, 448)
        Me.AxSfwDoc1.Name = "AxSfwDoc1"
        Me.AxSfwDoc1.OcxState = CType(resources.GetObject("AxSfwDoc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSfwDoc1.Size = New System.Drawing.Size(32, 32)
        Me.AxSfwDoc1.TabIndex = 19
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(530, 482)
        Me.Controls.Add(Me.AxSfwDoc1)
        Me.Controls.Add(Me.AxSTARFAX1)
        Me.Controls.Add(Me.TextNAMESET)
        Me.Controls.Add(Me.OptionNAMESET)
        Me.Controls.Add(Me.OptionNAMEAUTO)
        Me.Controls.Add(Me.TextTEXT)
        Me.Controls.Add(Me.CommandPRINT)
        Me.Controls.Add(Me.TextFAX)
        Me.Controls.Add(Me.TextFILE)
        Me.Controls.Add(Me.CommandVIEW)
        Me.Controls.Add(Me.CommandCancel)
        Me.Controls.Add(Me.CommandOK)
        Me.Controls.Add(Me.LabelNAMESET)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.Line1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "ＴＩＦＦファイルの作成とＦＡＸ送信"
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxSTARFAX1 As AxSFW95Lib.AxSTARFAX
    Friend WithEvents AxSfwDoc1 As AxSFWDOCLib.AxSfwDoc

End Class
