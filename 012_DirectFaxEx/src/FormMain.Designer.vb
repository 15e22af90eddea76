<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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

    Public WithEvents ListSendFile As System.Windows.Forms.ListBox
    Public WithEvents ComboFaxNo As System.Windows.Forms.ComboBox
    Public WithEvents CheckColor As System.Windows.Forms.CheckBox
    Public WithEvents CommandSend As System.Windows.Forms.Button
    Public WithEvents CommandAllRemove As System.Windows.Forms.Button

    '注: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ListSendFile = New System.Windows.Forms.ListBox
        Me.ComboFaxNo = New System.Windows.Forms.ComboBox
        Me.CheckColor = New System.Windows.Forms.CheckBox
        Me.CommandSend = New System.Windows.Forms.Button
        Me.CommandAllRemove = New System.Windows.Forms.Button
        Me.AxSTARFAX1 = New AxSFW95Lib.AxSTARFAX
        Me.AxSfwDoc1 = New AxSFWDOCLib.AxSfwDoc
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListSendFile
        '
        Me.ListSendFile.AllowDrop = True
        Me.ListSendFile.BackColor = System.Drawing.SystemColors.Window
        Me.ListSendFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListSendFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListSendFile.HorizontalScrollbar = True
        Me.ListSendFile.Location = New System.Drawing.Point(8, 8)
        Me.ListSendFile.Name = "ListSendFile"
        Me.ListSendFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListSendFile.Size = New System.Drawing.Size(393, 160)
        Me.ListSendFile.TabIndex = 0
        '
        'ComboFaxNo
        '
        Me.ComboFaxNo.BackColor = System.Drawing.SystemColors.Window
        Me.ComboFaxNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboFaxNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboFaxNo.Location = New System.Drawing.Point(8, 176)
        Me.ComboFaxNo.Name = "ComboFaxNo"
        Me.ComboFaxNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFaxNo.Size = New System.Drawing.Size(233, 20)
        Me.ComboFaxNo.TabIndex = 1
        '
        'CheckColor
        '
        Me.CheckColor.BackColor = System.Drawing.SystemColors.Control
        Me.CheckColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckColor.Location = New System.Drawing.Point(256, 176)
        Me.CheckColor.Name = "CheckColor"
        Me.CheckColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckColor.Size = New System.Drawing.Size(145, 20)
        Me.CheckColor.TabIndex = 2
        Me.CheckColor.Text = "カラーで送信(&C)"
        Me.CheckColor.UseVisualStyleBackColor = False
        '
        'CommandSend
        '
        Me.CommandSend.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSend.Enabled = False
        Me.CommandSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSend.Location = New System.Drawing.Point(192, 208)
        Me.CommandSend.Name = "CommandSend"
        Me.CommandSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSend.Size = New System.Drawing.Size(97, 25)
        Me.CommandSend.TabIndex = 3
        Me.CommandSend.Text = "送信(&S)"
        Me.CommandSend.UseVisualStyleBackColor = False
        '
        'CommandAllRemove
        '
        Me.CommandAllRemove.BackColor = System.Drawing.SystemColors.Control
        Me.CommandAllRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandAllRemove.Enabled = False
        Me.CommandAllRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandAllRemove.Location = New System.Drawing.Point(304, 208)
        Me.CommandAllRemove.Name = "CommandAllRemove"
        Me.CommandAllRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandAllRemove.Size = New System.Drawing.Size(97, 25)
        Me.CommandAllRemove.TabIndex = 4
        Me.CommandAllRemove.Text = "全削除(&R)"
        Me.CommandAllRemove.UseVisualStyleBackColor = False
        '
        'AxSTARFAX1
        '
        Me.AxSTARFAX1.Enabled = True
        Me.AxSTARFAX1.Location = New System.Drawing.Point(8, 205)
        Me.AxSTARFAX1.Name = "AxSTARFAX1"
        Me.AxSTARFAX1.OcxState = CType(resources.GetObject("AxSTARFAX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSTARFAX1.Size = New System.Drawing.Size(32, 32)
        Me.AxSTARFAX1.TabIndex = 5
        '
        'AxSfwDoc1
        '
        Me.AxSfwDoc1.Enabled = True
        Me.AxSfwDoc1.Location = New System.Drawing.Point(46, 205)
        Me.AxSfwDoc1.Name = "AxSfwDoc1"
        Me.AxSfwDoc1.OcxState = CType(resources.GetObject("AxSfwDoc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSfwDoc1.Size = New System.Drawing.Size(32, 32)
        Me.AxSfwDoc1.TabIndex = 6
        '
        'FormMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(410, 242)
        Me.Controls.Add(Me.AxSfwDoc1)
        Me.Controls.Add(Me.AxSTARFAX1)
        Me.Controls.Add(Me.ListSendFile)
        Me.Controls.Add(Me.ComboFaxNo)
        Me.Controls.Add(Me.CheckColor)
        Me.Controls.Add(Me.CommandSend)
        Me.Controls.Add(Me.CommandAllRemove)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "ダイレクトFAX"
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSfwDoc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxSTARFAX1 As AxSFW95Lib.AxSTARFAX
    Friend WithEvents AxSfwDoc1 As AxSFWDOCLib.AxSfwDoc

End Class
