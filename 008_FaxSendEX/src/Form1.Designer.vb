<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタは使用しないでください。
    Friend WithEvents AxSTARFAX1 As AxSFW95Lib.AxSTARFAX
    Friend WithEvents AxSfwDoc1 As AxSFWDOCLib.AxSfwDoc
    Public WithEvents TextMEMO As System.Windows.Forms.TextBox
    Public WithEvents TextNAME As System.Windows.Forms.TextBox
    Public WithEvents TextCOMPANY As System.Windows.Forms.TextBox
    Public WithEvents CheckCOLOR As System.Windows.Forms.CheckBox
    Public WithEvents CommandBROCVR As System.Windows.Forms.Button
    Public WithEvents TextCVR As System.Windows.Forms.TextBox
    Public WithEvents CommandBRODOC As System.Windows.Forms.Button
    Public WithEvents OptionCVRDOC As System.Windows.Forms.RadioButton
    Public WithEvents OptionCVR As System.Windows.Forms.RadioButton
    Public WithEvents OptionDOC As System.Windows.Forms.RadioButton
    Public WithEvents ListStatus As System.Windows.Forms.ListBox
    Public WithEvents TextDOC As System.Windows.Forms.TextBox
    Public WithEvents TextFAXNUM As System.Windows.Forms.TextBox
    Public WithEvents CommandFaxSendEx As System.Windows.Forms.Button
    Public WithEvents CommandStatusClear As System.Windows.Forms.Button
    Public WithEvents CommandFaxBreak_MonExit As System.Windows.Forms.Button
    Public WithEvents CommandMonExit As System.Windows.Forms.Button
    Public WithEvents CommandFaxBreak As System.Windows.Forms.Button
    Public WithEvents CommandMonExec As System.Windows.Forms.Button
    Public WithEvents CommandExit As System.Windows.Forms.Button
    Public WithEvents LabelMEMO As System.Windows.Forms.Label
    Public WithEvents LabelNAME As System.Windows.Forms.Label
    Public WithEvents LabelCOMPANY As System.Windows.Forms.Label
    Public WithEvents LabelGUICVR As System.Windows.Forms.Label
    Public WithEvents LabelCVR As System.Windows.Forms.Label
    Public WithEvents LabelGUIDOC As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Line4 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents LabelDOC As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AxSTARFAX1 = New AxSFW95Lib.AxSTARFAX
        Me.AxSfwDoc1 = New AxSFWDOCLib.AxSfwDoc
        Me.TextMEMO = New System.Windows.Forms.TextBox
        Me.TextNAME = New System.Windows.Forms.TextBox
        Me.TextCOMPANY = New System.Windows.Forms.TextBox
        Me.CheckCOLOR = New System.Windows.Forms.CheckBox
        Me.CommandBROCVR = New System.Windows.Forms.Button
        Me.TextCVR = New System.Windows.Forms.TextBox
        Me.CommandBRODOC = New System.Windows.Forms.Button
        Me.OptionCVRDOC = New System.Windows.Forms.RadioButton
        Me.OptionCVR = New System.Windows.Forms.RadioButton
        Me.OptionDOC = New System.Windows.Forms.RadioButton
        Me.ListStatus = New System.Windows.Forms.ListBox
        Me.TextDOC = New System.Windows.Forms.TextBox
        Me.TextFAXNUM = New System.Windows.Forms.TextBox
        Me.CommandFaxSendEx = New System.Windows.Forms.Button
        Me.CommandStatusClear = New System.Windows.Forms.Button
        Me.CommandFaxBreak_MonExit = New System.Windows.Forms.Button
        Me.CommandMonExit = New System.Windows.Forms.Button
        Me.CommandFaxBreak = New System.Windows.Forms.Button
        Me.CommandMonExec = New System.Windows.Forms.Button
        Me.CommandExit = New System.Windows.Forms.Button
        Me.LabelMEMO = New System.Windows.Forms.Label
        Me.LabelNAME = New System.Windows.Forms.Label
        Me.LabelCOMPANY = New System.Windows.Forms.Label
        Me.LabelGUICVR = New System.Windows.Forms.Label
        Me.LabelCVR = New System.Windows.Forms.Label
        Me.LabelGUIDOC = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Line4 = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.LabelDOC = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxSTARFAX1
        '
        Me.AxSTARFAX1.Enabled = True
        Me.AxSTARFAX1.Location = New System.Drawing.Point(420, 522)
        Me.AxSTARFAX1.Name = "AxSTARFAX1"
        Me.AxSTARFAX1.OcxState = CType(resources.GetObject("AxSTARFAX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSTARFAX1.Size = New System.Drawing.Size(32, 32)
        Me.AxSTARFAX1.TabIndex = 0
        '
        'AxSfwDoc1
        '
        Me.AxSfwDoc1.Enabled = True
        Me.AxSfwDoc1.Location = New System.Drawing.Point(458, 522)
        Me.AxSfwDoc1.Name = "AxSfwDoc1"
        Me.AxSfwDoc1.OcxState = CType(resources.GetObject("AxSfwDoc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSfwDoc1.Size = New System.Drawing.Size(32, 32)
        Me.AxSfwDoc1.TabIndex = 1
        '
        'TextMEMO
        '
        Me.TextMEMO.AcceptsReturn = True
        Me.TextMEMO.BackColor = System.Drawing.SystemColors.Window
        Me.TextMEMO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMEMO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMEMO.Location = New System.Drawing.Point(162, 364)
        Me.TextMEMO.MaxLength = 0
        Me.TextMEMO.Name = "TextMEMO"
        Me.TextMEMO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMEMO.Size = New System.Drawing.Size(129, 19)
        Me.TextMEMO.TabIndex = 60
        '
        'TextNAME
        '
        Me.TextNAME.AcceptsReturn = True
        Me.TextNAME.BackColor = System.Drawing.SystemColors.Window
        Me.TextNAME.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextNAME.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextNAME.Location = New System.Drawing.Point(362, 332)
        Me.TextNAME.MaxLength = 0
        Me.TextNAME.Name = "TextNAME"
        Me.TextNAME.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextNAME.Size = New System.Drawing.Size(129, 19)
        Me.TextNAME.TabIndex = 58
        '
        'TextCOMPANY
        '
        Me.TextCOMPANY.AcceptsReturn = True
        Me.TextCOMPANY.BackColor = System.Drawing.SystemColors.Window
        Me.TextCOMPANY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCOMPANY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCOMPANY.Location = New System.Drawing.Point(162, 332)
        Me.TextCOMPANY.MaxLength = 0
        Me.TextCOMPANY.Name = "TextCOMPANY"
        Me.TextCOMPANY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCOMPANY.Size = New System.Drawing.Size(129, 19)
        Me.TextCOMPANY.TabIndex = 56
        '
        'CheckCOLOR
        '
        Me.CheckCOLOR.BackColor = System.Drawing.SystemColors.Control
        Me.CheckCOLOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCOLOR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckCOLOR.Location = New System.Drawing.Point(98, 252)
        Me.CheckCOLOR.Name = "CheckCOLOR"
        Me.CheckCOLOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckCOLOR.Size = New System.Drawing.Size(121, 17)
        Me.CheckCOLOR.TabIndex = 50
        Me.CheckCOLOR.Text = "カラー送信する"
        Me.CheckCOLOR.UseVisualStyleBackColor = False
        '
        'CommandBROCVR
        '
        Me.CommandBROCVR.BackColor = System.Drawing.SystemColors.Control
        Me.CommandBROCVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandBROCVR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandBROCVR.Location = New System.Drawing.Point(402, 276)
        Me.CommandBROCVR.Name = "CommandBROCVR"
        Me.CommandBROCVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandBROCVR.Size = New System.Drawing.Size(89, 25)
        Me.CommandBROCVR.TabIndex = 53
        Me.CommandBROCVR.Text = "参照..."
        Me.CommandBROCVR.UseVisualStyleBackColor = False
        '
        'TextCVR
        '
        Me.TextCVR.AcceptsReturn = True
        Me.TextCVR.BackColor = System.Drawing.SystemColors.Window
        Me.TextCVR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCVR.Location = New System.Drawing.Point(98, 276)
        Me.TextCVR.MaxLength = 0
        Me.TextCVR.Name = "TextCVR"
        Me.TextCVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCVR.Size = New System.Drawing.Size(296, 19)
        Me.TextCVR.TabIndex = 52
        '
        'CommandBRODOC
        '
        Me.CommandBRODOC.BackColor = System.Drawing.SystemColors.Control
        Me.CommandBRODOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandBRODOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandBRODOC.Location = New System.Drawing.Point(402, 204)
        Me.CommandBRODOC.Name = "CommandBRODOC"
        Me.CommandBRODOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandBRODOC.Size = New System.Drawing.Size(89, 25)
        Me.CommandBRODOC.TabIndex = 48
        Me.CommandBRODOC.Text = "参照..."
        Me.CommandBRODOC.UseVisualStyleBackColor = False
        '
        'OptionCVRDOC
        '
        Me.OptionCVRDOC.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptionCVRDOC.BackColor = System.Drawing.SystemColors.Control
        Me.OptionCVRDOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionCVRDOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionCVRDOC.Location = New System.Drawing.Point(338, 172)
        Me.OptionCVRDOC.Name = "OptionCVRDOC"
        Me.OptionCVRDOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionCVRDOC.Size = New System.Drawing.Size(153, 25)
        Me.OptionCVRDOC.TabIndex = 45
        Me.OptionCVRDOC.TabStop = True
        Me.OptionCVRDOC.Text = "送付状と送信ファイル指定"
        Me.OptionCVRDOC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OptionCVRDOC.UseVisualStyleBackColor = False
        '
        'OptionCVR
        '
        Me.OptionCVR.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptionCVR.BackColor = System.Drawing.SystemColors.Control
        Me.OptionCVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionCVR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionCVR.Location = New System.Drawing.Point(178, 172)
        Me.OptionCVR.Name = "OptionCVR"
        Me.OptionCVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionCVR.Size = New System.Drawing.Size(153, 25)
        Me.OptionCVR.TabIndex = 44
        Me.OptionCVR.TabStop = True
        Me.OptionCVR.Text = "送付状指定"
        Me.OptionCVR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OptionCVR.UseVisualStyleBackColor = False
        '
        'OptionDOC
        '
        Me.OptionDOC.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptionDOC.BackColor = System.Drawing.SystemColors.Control
        Me.OptionDOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionDOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionDOC.Location = New System.Drawing.Point(18, 172)
        Me.OptionDOC.Name = "OptionDOC"
        Me.OptionDOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionDOC.Size = New System.Drawing.Size(153, 25)
        Me.OptionDOC.TabIndex = 43
        Me.OptionDOC.TabStop = True
        Me.OptionDOC.Text = "送信ファイル指定"
        Me.OptionDOC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OptionDOC.UseVisualStyleBackColor = False
        '
        'ListStatus
        '
        Me.ListStatus.BackColor = System.Drawing.SystemColors.Window
        Me.ListStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListStatus.ItemHeight = 12
        Me.ListStatus.Location = New System.Drawing.Point(19, 433)
        Me.ListStatus.Name = "ListStatus"
        Me.ListStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListStatus.Size = New System.Drawing.Size(471, 76)
        Me.ListStatus.TabIndex = 63
        '
        'TextDOC
        '
        Me.TextDOC.AcceptsReturn = True
        Me.TextDOC.BackColor = System.Drawing.SystemColors.Window
        Me.TextDOC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDOC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDOC.Location = New System.Drawing.Point(98, 204)
        Me.TextDOC.MaxLength = 0
        Me.TextDOC.Name = "TextDOC"
        Me.TextDOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDOC.Size = New System.Drawing.Size(296, 19)
        Me.TextDOC.TabIndex = 47
        '
        'TextFAXNUM
        '
        Me.TextFAXNUM.AcceptsReturn = True
        Me.TextFAXNUM.BackColor = System.Drawing.SystemColors.Window
        Me.TextFAXNUM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFAXNUM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFAXNUM.Location = New System.Drawing.Point(82, 124)
        Me.TextFAXNUM.MaxLength = 0
        Me.TextFAXNUM.Name = "TextFAXNUM"
        Me.TextFAXNUM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFAXNUM.Size = New System.Drawing.Size(161, 19)
        Me.TextFAXNUM.TabIndex = 40
        '
        'CommandFaxSendEx
        '
        Me.CommandFaxSendEx.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFaxSendEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFaxSendEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFaxSendEx.Location = New System.Drawing.Point(258, 124)
        Me.CommandFaxSendEx.Name = "CommandFaxSendEx"
        Me.CommandFaxSendEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFaxSendEx.Size = New System.Drawing.Size(233, 25)
        Me.CommandFaxSendEx.TabIndex = 41
        Me.CommandFaxSendEx.Text = "FaxSendEx(): FAX送信"
        Me.CommandFaxSendEx.UseVisualStyleBackColor = False
        '
        'CommandStatusClear
        '
        Me.CommandStatusClear.BackColor = System.Drawing.SystemColors.Control
        Me.CommandStatusClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandStatusClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandStatusClear.Location = New System.Drawing.Point(378, 404)
        Me.CommandStatusClear.Name = "CommandStatusClear"
        Me.CommandStatusClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandStatusClear.Size = New System.Drawing.Size(114, 25)
        Me.CommandStatusClear.TabIndex = 62
        Me.CommandStatusClear.Text = "ステータスクリア"
        Me.CommandStatusClear.UseVisualStyleBackColor = False
        '
        'CommandFaxBreak_MonExit
        '
        Me.CommandFaxBreak_MonExit.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFaxBreak_MonExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFaxBreak_MonExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFaxBreak_MonExit.Location = New System.Drawing.Point(258, 84)
        Me.CommandFaxBreak_MonExit.Name = "CommandFaxBreak_MonExit"
        Me.CommandFaxBreak_MonExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFaxBreak_MonExit.Size = New System.Drawing.Size(233, 25)
        Me.CommandFaxBreak_MonExit.TabIndex = 38
        Me.CommandFaxBreak_MonExit.Text = "FaxBreak() && MonExit()"
        Me.CommandFaxBreak_MonExit.UseVisualStyleBackColor = False
        '
        'CommandMonExit
        '
        Me.CommandMonExit.BackColor = System.Drawing.SystemColors.Control
        Me.CommandMonExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandMonExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandMonExit.Location = New System.Drawing.Point(258, 52)
        Me.CommandMonExit.Name = "CommandMonExit"
        Me.CommandMonExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandMonExit.Size = New System.Drawing.Size(233, 25)
        Me.CommandMonExit.TabIndex = 36
        Me.CommandMonExit.Text = "MonExit(): STARFAXステーション終了"
        Me.CommandMonExit.UseVisualStyleBackColor = False
        '
        'CommandFaxBreak
        '
        Me.CommandFaxBreak.BackColor = System.Drawing.SystemColors.Control
        Me.CommandFaxBreak.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandFaxBreak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandFaxBreak.Location = New System.Drawing.Point(18, 84)
        Me.CommandFaxBreak.Name = "CommandFaxBreak"
        Me.CommandFaxBreak.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandFaxBreak.Size = New System.Drawing.Size(233, 25)
        Me.CommandFaxBreak.TabIndex = 37
        Me.CommandFaxBreak.Text = "FaxBreak(): 通信中断"
        Me.CommandFaxBreak.UseVisualStyleBackColor = False
        '
        'CommandMonExec
        '
        Me.CommandMonExec.BackColor = System.Drawing.SystemColors.Control
        Me.CommandMonExec.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandMonExec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandMonExec.Location = New System.Drawing.Point(18, 52)
        Me.CommandMonExec.Name = "CommandMonExec"
        Me.CommandMonExec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandMonExec.Size = New System.Drawing.Size(233, 25)
        Me.CommandMonExec.TabIndex = 34
        Me.CommandMonExec.Text = "MonExec(): STARFAXステーション起動"
        Me.CommandMonExec.UseVisualStyleBackColor = False
        '
        'CommandExit
        '
        Me.CommandExit.BackColor = System.Drawing.SystemColors.Control
        Me.CommandExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandExit.Location = New System.Drawing.Point(402, 12)
        Me.CommandExit.Name = "CommandExit"
        Me.CommandExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandExit.Size = New System.Drawing.Size(89, 25)
        Me.CommandExit.TabIndex = 64
        Me.CommandExit.Text = "終了"
        Me.CommandExit.UseVisualStyleBackColor = False
        '
        'LabelMEMO
        '
        Me.LabelMEMO.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMEMO.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMEMO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMEMO.Location = New System.Drawing.Point(98, 364)
        Me.LabelMEMO.Name = "LabelMEMO"
        Me.LabelMEMO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMEMO.Size = New System.Drawing.Size(49, 17)
        Me.LabelMEMO.TabIndex = 59
        Me.LabelMEMO.Text = "メモ"
        '
        'LabelNAME
        '
        Me.LabelNAME.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNAME.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNAME.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNAME.Location = New System.Drawing.Point(306, 332)
        Me.LabelNAME.Name = "LabelNAME"
        Me.LabelNAME.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNAME.Size = New System.Drawing.Size(49, 17)
        Me.LabelNAME.TabIndex = 57
        Me.LabelNAME.Text = "氏名:"
        '
        'LabelCOMPANY
        '
        Me.LabelCOMPANY.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCOMPANY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCOMPANY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCOMPANY.Location = New System.Drawing.Point(98, 332)
        Me.LabelCOMPANY.Name = "LabelCOMPANY"
        Me.LabelCOMPANY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCOMPANY.Size = New System.Drawing.Size(49, 17)
        Me.LabelCOMPANY.TabIndex = 55
        Me.LabelCOMPANY.Text = "会社名:"
        '
        'LabelGUICVR
        '
        Me.LabelGUICVR.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGUICVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGUICVR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGUICVR.Location = New System.Drawing.Point(98, 308)
        Me.LabelGUICVR.Name = "LabelGUICVR"
        Me.LabelGUICVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGUICVR.Size = New System.Drawing.Size(297, 17)
        Me.LabelGUICVR.TabIndex = 54
        Me.LabelGUICVR.Text = "↑ ( STARFAX送付状( .SFO )ファイル を指定します。 )"
        '
        'LabelCVR
        '
        Me.LabelCVR.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCVR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCVR.Location = New System.Drawing.Point(18, 276)
        Me.LabelCVR.Name = "LabelCVR"
        Me.LabelCVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCVR.Size = New System.Drawing.Size(71, 19)
        Me.LabelCVR.TabIndex = 51
        Me.LabelCVR.Text = "送付状:"
        '
        'LabelGUIDOC
        '
        Me.LabelGUIDOC.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGUIDOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGUIDOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGUIDOC.Location = New System.Drawing.Point(98, 236)
        Me.LabelGUIDOC.Name = "LabelGUIDOC"
        Me.LabelGUIDOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGUIDOC.Size = New System.Drawing.Size(297, 17)
        Me.LabelGUIDOC.TabIndex = 49
        Me.LabelGUIDOC.Text = "↑ ( .SFD, .SFE, .TIF, .BMP, .JPG, .TXT 等を指定します。 )"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(82, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(161, 17)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "↑ ( 例: 03-1234-5678 )"
        '
        'Line4
        '
        Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line4.Location = New System.Drawing.Point(18, 44)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(473, 1)
        Me.Line4.TabIndex = 66
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(18, 396)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(473, 1)
        Me.Line2.TabIndex = 67
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(18, 116)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(473, 1)
        Me.Line1.TabIndex = 68
        '
        'LabelDOC
        '
        Me.LabelDOC.BackColor = System.Drawing.SystemColors.Control
        Me.LabelDOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDOC.Location = New System.Drawing.Point(18, 212)
        Me.LabelDOC.Name = "LabelDOC"
        Me.LabelDOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDOC.Size = New System.Drawing.Size(71, 19)
        Me.LabelDOC.TabIndex = 46
        Me.LabelDOC.Text = "送信ファイル:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(58, 19)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "FAX番号.:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(22, 412)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "ステータス:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 568)
        Me.Controls.Add(Me.TextMEMO)
        Me.Controls.Add(Me.TextNAME)
        Me.Controls.Add(Me.TextCOMPANY)
        Me.Controls.Add(Me.CheckCOLOR)
        Me.Controls.Add(Me.CommandBROCVR)
        Me.Controls.Add(Me.TextCVR)
        Me.Controls.Add(Me.CommandBRODOC)
        Me.Controls.Add(Me.OptionCVRDOC)
        Me.Controls.Add(Me.OptionCVR)
        Me.Controls.Add(Me.OptionDOC)
        Me.Controls.Add(Me.ListStatus)
        Me.Controls.Add(Me.TextDOC)
        Me.Controls.Add(Me.TextFAXNUM)
        Me.Controls.Add(Me.CommandFaxSendEx)
        Me.Controls.Add(Me.CommandStatusClear)
        Me.Controls.Add(Me.CommandFaxBreak_MonExit)
        Me.Controls.Add(Me.CommandMonExit)
        Me.Controls.Add(Me.CommandFaxBreak)
        Me.Controls.Add(Me.CommandMonExec)
        Me.Controls.Add(Me.CommandExit)
        Me.Controls.Add(Me.LabelMEMO)
        Me.Controls.Add(Me.LabelNAME)
        Me.Controls.Add(Me.LabelCOMPANY)
        Me.Controls.Add(Me.LabelGUICVR)
        Me.Controls.Add(Me.LabelCVR)
        Me.Controls.Add(Me.LabelGUIDOC)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Line4)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.LabelDOC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AxSfwDoc1)
        Me.Controls.Add(Me.AxSTARFAX1)
        Me.Name = "Form1"
        Me.Text = "FaxSendEX"
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
