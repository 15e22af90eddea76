' Hosts a fax log viewer: a tree of categories (tags 0 to 3) picks what the list shows, and the
' fax control AxSTARFAX1 supplies queue and log entries. When the control raises QueRenewal or
' LogRenewal, the handlers post WM_APP to the form's own window, and WndProc then rebuilds the
' list for the selected node. The window handle used for posting is captured in WndProc, so events
' must not be posted before the form has received a message. The list shows either child category
' names or six data columns; the send, delete and viewer menus read fixed column indices from the
' selected rows.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Public Class MainFrame
#Region "STARFAXライブラリーの イベントをキャッチする処理"
    ''' <summary>
    ''' Value of WM_APP, the start of the message range free for an application's own use; posted
    ''' here only as a "refresh list" signal.
    ''' </summary>
    Public Const WM_APP As Long = &H8000
    ''' <summary>
    ''' Handle that renewal events post to; zero until WndProc first runs.
    ''' </summary>
    Dim s_hPostWnd As Long = 0
    ''' <summary>
    ''' Tree node tags: 0 is the log category overview, 1 the unsent queue, 2 sent log, 3 received
    ''' log.
    ''' </summary>
    Public Const TREE_SELECT_TYPE_LOG As Short = 0
    Public Const TREE_SELECT_TYPE_SEND_BEFORE As Short = 1
    Public Const TREE_SELECT_TYPE_SEND_AFTER As Short = 2
    Public Const TREE_SELECT_TYPE_RECEIVE As Short = 3

    ' 引数は、順に、
    ' メッセージを送るウィンドウの ウィンドウ ハンドル
    ' 送りたい メッセージ の ID
    ' メッセージの wparam に渡されるパラメータ。仕様なしの場合、0
    ' メッセージの lparam に渡されるパラメータ。

    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" ( _
             ByVal hwnd As Integer, _
             ByVal wMsg As Integer, _
             ByVal wParam As Integer, _
             ByVal lParam As IntPtr) As Integer

    Private Sub MainFrame_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'メニューの表示
        TreeLogType.ExpandAll()
        ' Selecting the first node raises AfterSelect, so the list is filled before event checking
        ' starts.
        TreeLogType.SelectedNode = TreeLogType.Nodes(0)

        'イベントチェックの開始
        AxSTARFAX1.EventCheckStart()
    End Sub

    ''' <summary>
    ''' Stops the event checking that MainFrame_Load started; EndApp reaches this through Close.
    ''' </summary>
    Private Sub MainFrame_UnLoad(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'イベントチェックの終了
        AxSTARFAX1.EventCheckEnd()
    End Sub
    ' OnCreate()をよんだあとに呼ばれる。
    ' 終わり際に、表示方法を変えている。
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler runs first so normal form processing is not delayed by the refresh
        ' below.
        MyBase.WndProc(m)

        ' Keeps the handle from the first message the form receives, so later posts reach this
        ' form's queue.
        If (s_hPostWnd = 0) Then
            'ADD START 2011/06/10 ﾏｲｸﾛSTARFAX障害No65
            s_hPostWnd = m.HWnd
            'ADD END 2011/06/10 ﾏｲｸﾛSTARFAX障害No65
        End If

        If (m.Msg = WM_APP) Then
            ' Rebuilds whatever category is currently selected, so a renewal event refreshes only
            ' the visible view.
            Call SetLogList(TreeLogType.SelectedNode.Tag)        '## MOD 2011/04/08 ﾏｲｸﾛSTARFAX障害No13 ログ更新
        End If
    End Sub
    'プレビューの更新
    Private Sub STARFAX1_QueRenewal(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxSTARFAX1.QueRenewal
        ' Posting instead of calling SetLogList directly defers the rebuild until the event
        ' handler has returned and the form's message loop picks up WM_APP.
        PostMessage(s_hPostWnd, WM_APP, 0, IntPtr.Zero)
    End Sub

    'プレビューの更新
    Private Sub STARFAX1_LogRenewal(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxSTARFAX1.LogRenewal
        PostMessage(s_hPostWnd, WM_APP, 0, IntPtr.Zero)
    End Sub
#End Region
    ''' <summary>
    ''' Only writes a trace line to the console; it changes no state.
    ''' </summary>
    Private Sub LogList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Console.WriteLine("List Sel Change")
    End Sub
    Private Sub TreeLogType_AfterSelect( _
            ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeLogType.AfterSelect

        'リストの再表示
        Call SetLogList(TreeLogType.SelectedNode.Tag)
    End Sub
    'FAX情報表示の初期表示
    Public Sub SetLogTypeLit()
        Dim Cnt As Integer

        ' Runs after SetLogList has cleared the items; leaves exactly one column, so
        ' InitLogColHeader will rebuild the six data columns next time.
        ToolStripStatusLabel1.Text = ""
        'リストのClear
        LogList.Columns.Clear()
        LogList.Columns.Add("名前", 200)
        For Cnt = 1 To TreeLogType.SelectedNode.Nodes.Count
            ' Child nodes are zero-based, hence Cnt - 1; each row uses image 2.
            LogList.Items.Add(TreeLogType.SelectedNode.Nodes(Cnt - 1).Text, 2)
        Next
    End Sub
    'リストのヘッダを作ってから行を追加するとズレが発生する
    Public Sub InitLogColHeader()
        ' More than one column means the six data columns are already in place, so rebuilding them
        ' would only cause the misalignment noted above.
        If (LogList.Columns.Count > 1) Then
            '既にヘッダが確定している場合は何もしない
            Exit Sub
        End If
        LogList.Columns.Clear()
        ' Column order fixes the SubItems indices used elsewhere: 2 name, 3 fax number, 4 file
        ' name, 5 job ID.
        LogList.Columns.Add("通信結果", 80)
        LogList.Columns.Add("日付時刻", 140)
        LogList.Columns.Add("相手先", 120)
        LogList.Columns.Add("FAX", 100)
        LogList.Columns.Add("ファイル名", 200)
        LogList.Columns.Add("ドキュメントID", 80)
    End Sub

    'リストの表示処理
    '引数：LogType
    ' 0:ログ, 1:未送信, 2:送信済み, 3:受信
    Public Sub SetLogList(ByVal LogType As Short)
        Dim FaxLog As CSFFaxItem
        Dim List2 As New Collection
        Dim LogKb As Short
        Dim Cnt2 As Integer
        Dim InsertItem As ListViewItem


        ' Items are cleared before the branch, so the overview path also starts from an empty
        ' list.
        LogList.Items.Clear()

        '指定された種別を判断する 
        LogKb = 0
        ' Tree tags map as 1 to the queue, 2 to the send log and 3 to the receive log; 0 or any
        ' other tag shows the category overview instead.
        If LogType = TREE_SELECT_TYPE_SEND_BEFORE Then
            '未送信
            LogKb = CSFFaxList.LOG_TYPE_QUE
        ElseIf LogType = TREE_SELECT_TYPE_SEND_AFTER Then
            '送信済み
            LogKb = CSFFaxList.LOG_TYPE_SEND
        ElseIf LogType = TREE_SELECT_TYPE_RECEIVE Then
            '受信
            LogKb = CSFFaxList.LOG_TYPE_RECEIVE
        Else
            'ログの初期表示
            'リストの再表示
            Call SetLogTypeLit()
            Exit Sub
        End If

        If LogKb = CSFFaxList.LOG_TYPE_QUE Then
            ' -1 is passed as the control's other argument; List2 is then read as the source of
            ' rows.
            Call CSFFaxList.GetNewQueList(AxSTARFAX1, -1, List2)
        Else

            Call CSFFaxList.GetNewLogList(AxSTARFAX1, -1, List2, LogKb)
        End If

        Call InitLogColHeader()
        LogList.UseWaitCursor = True
        ToolStripStatusLabel1.Text = "ログ件数:0"

        ' The Collection is one-based, so the loop runs from 1 to Count.
        For Cnt2 = 1 To List2.Count
            FaxLog = List2(Cnt2)
            ' Empty entries are skipped and not counted, e.g. three entries with one Nothing end
            ' as "ログ件数:2".
            If (IsNothing(FaxLog) = False) Then
                '通信の成否に応じて表示するアイコンを変える
                InsertItem = New ListViewItem(New String() {FaxLog.iResult.ToString, FaxLog.strDateTime, FaxLog.strSendName, _
                                FaxLog.strTelNumber, FaxLog.strFileName, FaxLog.lJobID.ToString}, -1)
                ' Result 0 shows image 3; any other result shows image 4.
                If (FaxLog.iResult = 0) Then
                    InsertItem.ImageIndex = 3
                Else
                    InsertItem.ImageIndex = 4
                End If

                LogList.Items.Add(InsertItem)
            End If
            'ログ件数の表示
            ToolStripStatusLabel1.Text = "ログ件数:" & LogList.Items.Count.ToString
        Next
        LogList.UseWaitCursor = False
    End Sub

    'リストに対する操作・処理
    '即時送信処理
    Private Sub SendNow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NowReSendToolStripMenuItem.Click
        Dim i As Short

        Dim strTelNo As String
        Dim strSendName As String
        Dim strFileName As String
        Dim NewItem As ListViewItem
        Dim NewItems As ListView.SelectedListViewItemCollection

        ' Nothing is sent when the list is empty.
        If (LogList.Items.Count = 0) Then
            Exit Sub
        End If
        NewItems = LogList.SelectedItems

        For Each NewItem In NewItems
            strSendName = NewItem.SubItems(2).Text
            strFileName = NewItem.SubItems(4).Text
            strTelNo = NewItem.SubItems(3).Text
            '送信処理
            ' ユーザーズガイド Page:64
            '「納期」を指定して送信予約をするには : 
            '「納期」を指定すると、指定した納期の時間になったときに送信を開始します。
            'また、納期をキャンセルすると、送信が行われなくなります。なお、納期が指定されていない場合、
            '即時に送信が開始されます。
            i = AxSTARFAX1.FaxSendEx(strSendName, strFileName, strTelNo, "")
            If (i <> 0) Then
                If (i = -21) Then
                    MsgBox("体験期間が終了している為、FAX送信できません", MsgBoxStyle.Critical, Me.Text)
                ElseIf (i = -20) Then
                    MsgBox("有効なライセンスキーがない為、FAX送信できません", MsgBoxStyle.Critical, Me.Text)
                Else
                    MsgBox("エラーが発生した為、FAX送信できません", MsgBoxStyle.Critical, Me.Text)
                End If
                ' The first failure stops the loop; rows already sent stay sent and later selected
                ' rows are not tried.
                Exit Sub
            End If

        Next
    End Sub
    '終了メニュー選択時処理
    Private Sub EndApp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndAppToolStripMenuItem.Click

        ' Closing raises FormClosed, which ends event checking.
        Me.Close()
    End Sub
    '指定されたログ、キューを削除するメニュー処理
    Private Sub DeleteItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除DToolStripMenuItem.Click
        Dim iLogType As Short

        ' Tag 0, the overview, matches neither branch, so no deletion happens there.
        iLogType = CShort(TreeLogType.SelectedNode.Tag)
        If iLogType = TREE_SELECT_TYPE_SEND_BEFORE Then
            Call DeleteQueItem()
        ElseIf iLogType = TREE_SELECT_TYPE_SEND_AFTER Or iLogType = TREE_SELECT_TYPE_RECEIVE Then
            Call DeleteLogItem()
        End If
    End Sub

    Private Sub DeleteQueItem()
        Dim i As Short
        Dim iItemNO As Integer
        Dim strItemNO As String
        Dim NewItem As ListViewItem
        Dim NewItems As ListView.SelectedListViewItemCollection

        If (LogList.Items.Count = 0) Then
            Exit Sub
        End If
        NewItems = LogList.SelectedItems

        For Each NewItem In NewItems
            strItemNO = NewItem.SubItems(5).Text
            ' Val turns non-numeric text into 0, which is then passed as the job ID.
            iItemNO = Val(strItemNO)
            i = AxSTARFAX1.QueDeleteEx(iItemNO)
            If (i <> SFWER_SUCCESS) Then
                MsgBox("選択された未送信情報を削除できませんでした", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            ' A row leaves the list only after the control reports success, so the list keeps
            ' matching the queue.
            NewItem.Remove()
        Next
    End Sub
    Private Sub DeleteLogItem()
        Dim i As Short
        Dim iItemNO As Integer
        Dim strItemNO As String
        Dim NewItem As ListViewItem
        Dim NewItems As ListView.SelectedListViewItemCollection

        If (LogList.Items.Count = 0) Then
            Exit Sub
        End If
        NewItems = LogList.SelectedItems

        For Each NewItem In NewItems
            strItemNO = NewItem.SubItems(5).Text
            iItemNO = Val(strItemNO)
            ' Used for both sent and received logs; the job ID comes from column 5 as in
            ' DeleteQueItem.
            i = AxSTARFAX1.LogDeleteEx(iItemNO)
            If (i <> SFWER_SUCCESS) Then
                MsgBox("選択された送信情報を削除できませんでした", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            NewItem.Remove()
        Next
    End Sub
    '指定されたフォルダの値（添付ファイル格納先フォルダ名）をレジストリから取得して返す
    Public Function ReadStarfaxFolder() As String
        Dim i As Integer
        Dim strVal As String
        Dim val_len As Integer
        Dim hKey As Integer
        Dim strValueName As String
        Dim strKeyName32 As String
        Dim strSubName As String
        Dim lBaseHKEY As Integer

        strVal = ""
        lBaseHKEY = HKEY_LOCAL_MACHINE
        strSubName = "Software\MEGASOFT\STARFAX 17"
        strKeyName32 = "Software\WOW6432Node\MEGASOFT\STARFAX 17"
        strValueName = "STARFAX Folder"
        ' The native key is tried first, then the 32-bit view under WOW6432Node.
        i = sfWinAPI.RegOpenKeyEx(lBaseHKEY, strSubName, 0, KEY_READ, hKey)
        If (i <> ERROR_SUCCESS) Then
            i = sfWinAPI.RegOpenKeyEx(lBaseHKEY, strKeyName32, 0, KEY_READ, hKey)
        End If
        If (i = ERROR_SUCCESS) Then
            ' 261 characters leaves room for a 260-character value plus its terminating null.
            strVal = New String(vbNullChar, 261)

            ' レジストリキーの下にある 添付ファイル格納先フォルダを返します。
            val_len = 260
            i = sfWinAPI.RegQueryValueExREG_SZ(hKey, strValueName, 0, 0, strVal, val_len)
            ' Without the value, or with one longer than the buffer, nothing is kept, as for an
            ' empty value.
            If (i <> ERROR_SUCCESS) Then val_len = 1

            ' The returned length is treated as including the terminating null, so one character
            ' is dropped. For example, a value "C:\Fax\" returns 8, giving Substring(0, 7) =
            ' "C:\Fax\".
            strVal = strVal.Substring(0, val_len - 1)
            '対象レジストリに' \'が格納されている場合それを削除する
            val_len = val_len - 1
            sfWinAPI.RegCloseKey(hKey)
        End If
        ' If neither key opens, or the value can't be read, an empty string is returned.
        If (strVal <> "") Then
            ' "C:\Fax\" ends in "\" at index 6 and becomes "C:\Fax".
            If (strVal.Chars(val_len - 1) = "\") Then
                strVal = strVal.Substring(0, val_len - 1)
            End If
        End If
        Return strVal
    End Function
    'FAXビューアー起動処理
    Private Sub ExecViewer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ビューToolStripMenuItem.Click
        Dim strFileName As String
        Dim strViewerPath As String

        Dim NewItems As ListView.SelectedListViewItemCollection
        NewItems = LogList.SelectedItems
        ' With no row selected nothing is launched.
        If (NewItems.Count = 0) Then
            Exit Sub
        End If
        ' The folder from the registry is assumed to hold the viewer program; when it is empty,
        ' nothing is launched.
        strViewerPath = Me.ReadStarfaxFolder()
        If (strViewerPath <> "") Then
            '　引数にセットする場合、ファイル名が含まれることに注意
            If (strViewerPath.Chars(strViewerPath.Length - 1) <> "\") Then
                strViewerPath &= "\"
            End If
            ' Only the first selected row is opened, using its file name column.
            strFileName = NewItems.Item(0).SubItems(4).Text
            Dim strViewerExe As String = "SfwVw20.exe"
            ' Both the program path and the file name are quoted so paths containing spaces
            ' survive as single arguments.
            Shell("""" & strViewerPath & strViewerExe & """ """ & strFileName & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub ShowVersion(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報VToolStripMenuItem.Click
        ' Shown modally, so the main form waits until the dialog closes.
        VersionDlg.ShowDialog()
    End Sub

End Class
