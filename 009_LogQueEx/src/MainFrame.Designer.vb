<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrame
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。      
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrame))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("未送信", 2, 2)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("送信", 2, 2)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("受信", 2, 2)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ログ", 0, 1, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.操作ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NowReSendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EndAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.削除DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ツールTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ビューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.AxSTARFAX1 = New AxSFW95Lib.AxSTARFAX
        Me.TreeLogType = New System.Windows.Forms.TreeView
        Me.LogList = New System.Windows.Forms.ListView
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.操作ToolStripMenuItem, Me.編集EToolStripMenuItem, Me.ツールTToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(721, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '操作ToolStripMenuItem
        '
        Me.操作ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NowReSendToolStripMenuItem, Me.EndAppToolStripMenuItem})
        Me.操作ToolStripMenuItem.Name = "操作ToolStripMenuItem"
        Me.操作ToolStripMenuItem.Size = New System.Drawing.Size(62, 22)
        Me.操作ToolStripMenuItem.Text = "操作(&A)"
        '
        'NowReSendToolStripMenuItem
        '
        Me.NowReSendToolStripMenuItem.Name = "NowReSendToolStripMenuItem"
        Me.NowReSendToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NowReSendToolStripMenuItem.Text = "即時再送信(&F)"
        '
        'EndAppToolStripMenuItem
        '
        Me.EndAppToolStripMenuItem.Name = "EndAppToolStripMenuItem"
        Me.EndAppToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EndAppToolStripMenuItem.Text = "FAX情報表示の終了(&X)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.削除DToolStripMenuItem})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(61, 22)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        '削除DToolStripMenuItem
        '
        Me.削除DToolStripMenuItem.Name = "削除DToolStripMenuItem"
        Me.削除DToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.削除DToolStripMenuItem.Text = "削除(&D)"
        '
        'ツールTToolStripMenuItem
        '
        Me.ツールTToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ビューToolStripMenuItem})
        Me.ツールTToolStripMenuItem.Name = "ツールTToolStripMenuItem"
        Me.ツールTToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ツールTToolStripMenuItem.Text = "ツール(&T)"
        '
        'ビューToolStripMenuItem
        '
        Me.ビューToolStripMenuItem.Name = "ビューToolStripMenuItem"
        Me.ビューToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ビューToolStripMenuItem.Text = "ビューアー(&V)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報VToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'バージョン情報VToolStripMenuItem
        '
        Me.バージョン情報VToolStripMenuItem.Name = "バージョン情報VToolStripMenuItem"
        Me.バージョン情報VToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.バージョン情報VToolStripMenuItem.Text = "バージョン情報(&A)..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 406)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(721, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "TreeItem3.bmp")
        Me.ImageList1.Images.SetKeyName(1, "TreeItem2.bmp")
        Me.ImageList1.Images.SetKeyName(2, "TreeItem1.bmp")
        Me.ImageList1.Images.SetKeyName(3, "LogList1.bmp")
        Me.ImageList1.Images.SetKeyName(4, "LogList2.bmp")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 26)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.AxSTARFAX1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeLogType)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.LogList)
        Me.SplitContainer1.Size = New System.Drawing.Size(721, 380)
        Me.SplitContainer1.SplitterDistance = 130
        Me.SplitContainer1.TabIndex = 3
        '
        'AxSTARFAX1
        '
        Me.AxSTARFAX1.Enabled = True
        Me.AxSTARFAX1.Location = New System.Drawing.Point(8, 8)
        Me.AxSTARFAX1.Name = "AxSTARFAX1"
        Me.AxSTARFAX1.OcxState = CType(resources.GetObject("AxSTARFAX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSTARFAX1.Size = New System.Drawing.Size(32, 32)
        Me.AxSTARFAX1.TabIndex = 1
        '
        'TreeLogType
        '
        Me.TreeLogType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeLogType.ImageIndex = 0
        Me.TreeLogType.ImageList = Me.ImageList1
        Me.TreeLogType.Indent = 16
        Me.TreeLogType.ItemHeight = 16
        Me.TreeLogType.Location = New System.Drawing.Point(0, 0)
        Me.TreeLogType.Name = "TreeLogType"
        TreeNode1.ImageIndex = 2
        TreeNode1.Name = "SendBefore"
        TreeNode1.SelectedImageIndex = 2
        TreeNode1.Tag = "1"
        TreeNode1.Text = "未送信"
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "SendAfter"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Tag = "2"
        TreeNode2.Text = "送信"
        TreeNode3.ImageIndex = 2
        TreeNode3.Name = "Receive"
        TreeNode3.SelectedImageIndex = 2
        TreeNode3.Tag = "3"
        TreeNode3.Text = "受信"
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = "root"
        TreeNode4.SelectedImageIndex = 1
        TreeNode4.Tag = "0"
        TreeNode4.Text = "ログ"
        Me.TreeLogType.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.TreeLogType.SelectedImageIndex = 0
        Me.TreeLogType.ShowRootLines = False
        Me.TreeLogType.Size = New System.Drawing.Size(130, 380)
        Me.TreeLogType.TabIndex = 0
        '
        'LogList
        '
        Me.LogList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogList.FullRowSelect = True
        Me.LogList.Location = New System.Drawing.Point(0, 0)
        Me.LogList.Name = "LogList"
        Me.LogList.Size = New System.Drawing.Size(587, 380)
        Me.LogList.SmallImageList = Me.ImageList1
        Me.LogList.TabIndex = 0
        Me.LogList.UseCompatibleStateImageBehavior = False
        Me.LogList.View = System.Windows.Forms.View.Details
        '
        'MainFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 428)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainFrame"
        Me.Text = "FAX情報表示"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.AxSTARFAX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 操作ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NowReSendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 編集EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツールTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents AxSTARFAX1 As AxSFW95Lib.AxSTARFAX
    Friend WithEvents TreeLogType As System.Windows.Forms.TreeView
    Friend WithEvents LogList As System.Windows.Forms.ListView
    Friend WithEvents 削除DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
