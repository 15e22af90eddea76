Imports System.IO

''' <summary>One test per job of MainFrame, run as a user would through its tree, list and menus.</summary>
Public Class MainFrameTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance per test, so each test gets its own MainFrame, which Dispose then
    ''' disposes.
    ''' </summary>
    Private ReadOnly frm As New MainFrame

    ''' <summary>Shows the form on a station made first.</summary>
    Private Sub Open(Optional ByVal blSent As Boolean = False)
        ' The station is built before the form is shown, so the form opens on the new folder and
        ' its entries.
        NewStation(blSent)
        frm.Show()
    End Sub

    Private Sub SelectNode(ByVal strName As String)
        ' Looks the node up by key among the root's children; setting SelectedNode raises the
        ' tree's selection events, which refill the list.
        frm.TreeLogType.SelectedNode = frm.TreeLogType.Nodes(0).Nodes(strName)
    End Sub

    Private Function Cell(ByVal iRow As Integer, ByVal iCol As Integer) As String
        Return frm.LogList.Items(iRow).SubItems(iCol).Text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub TreeListsTheQueueTheSendLogAndTheReceiveLog()
        Open(True)
        SelectNode("SendBefore")
        ' Two queued faxes, with Ito's on top as the newer; column 2 holds the name and column 3
        ' the number.
        Assert.Equal({2, "Ito", "092-777-8888"}, New Object() {frm.LogList.Items.Count, Cell(0, 2), Cell(0, 3)})
        Assert.Equal("ログ件数:2", frm.ToolStripStatusLabel1.Text)
        ' Column 5 holds the queue job id, matched here against the entry at index 0.
        Assert.Equal(CStr(frm.AxSTARFAX1.QueReadEx(0)), Cell(0, 5))

        SelectNode("SendAfter")
        ' The sent log lists Suzuki above Tanaka, and column 0 of the top row reads 0.
        Assert.Equal({2, "0", "Suzuki", "Tanaka"}, New Object() {frm.LogList.Items.Count, Cell(0, 0), Cell(0, 2), Cell(1, 2)})
        Assert.Equal(6, frm.LogList.Columns.Count)

        SelectNode("Receive")
        Assert.Equal({1, "Recv"}, New Object() {frm.LogList.Items.Count, Cell(0, 2)})
        Assert.True(File.Exists(Cell(0, 4)))

        ' Selecting the root shows the overview: a single column with three rows.
        frm.TreeLogType.SelectedNode = frm.TreeLogType.Nodes(0)
        Assert.Equal({1, 3, "受信"}, New Object() {frm.LogList.Columns.Count, frm.LogList.Items.Count, Cell(2, 0)})
    End Sub

    <Fact>
    Public Sub ListRefreshesItselfWhenAnotherProgramChangesTheQueueOrALog()
        Open()
        SelectNode("SendBefore")
        ' A second AxSTARFAX on its own form plays the other program, changing the station while
        ' the form is open.
        Using other As New Form, fax As New AxSFW95Lib.AxSTARFAX
            other.Controls.Add(fax)
            other.Show()
            fax.FaxSendEx("Kato", Cell(0, 4), "045-000-1111", "")
            ' WaitFor pumps messages, so the form can react to the change and relist with Kato on
            ' top.
            Assert.True(WaitFor(Function() frm.LogList.Items.Count = 3 AndAlso Cell(0, 2) = "Kato"))

            SelectNode("SendAfter")
            Assert.Equal({0, "ログ件数:0"}, New Object() {frm.LogList.Items.Count, frm.ToolStripStatusLabel1.Text})
            ' Running the station sends the queued faxes, which then show up in the send log.
            fax.MonExec(1)
            Assert.True(WaitFor(Function() frm.LogList.Items.Count > 0))
            fax.MonExit()
        End Using
    End Sub

    <Fact>
    Public Sub AtStartTheOverviewStaysThroughDeleteAndAStationEvent()
        Open()
        ' At start the overview is showing and nothing is selected, so Delete must leave both
        ' queued faxes in place.
        frm.削除DToolStripMenuItem.PerformClick()
        Assert.Equal(2, frm.AxSTARFAX1.QueCount())
        ' Keeping the first item lets the check below see that the list was rebuilt, which a row
        ' count alone would miss because the overview keeps three rows.
        Dim Shown As ListViewItem = frm.LogList.Items(0)
        frm.AxSTARFAX1.FaxSendEx("Kato", Path.Combine(Environment.GetEnvironmentVariable("SFW_STATION"), "doc.tif"), "045-000-1111", "")
        Assert.True(WaitFor(Function() frm.LogList.Items(0) IsNot Shown))
        Assert.Equal({1, 3, "受信"}, New Object() {frm.LogList.Columns.Count, frm.LogList.Items.Count, Cell(2, 0)})
    End Sub

    <Fact>
    Public Sub ResendQueuesTheSelectedEntriesAgain()
        Open()
        SelectNode("SendBefore")
        frm.LogList.Items(0).Selected = True
        frm.LogList.Items(1).Selected = True
        ' Both selected entries, Ito and then Sato, are queued again, taking the queue from 2 to
        ' 4.
        frm.NowReSendToolStripMenuItem.PerformClick()

        Assert.Equal(4, frm.AxSTARFAX1.QueCount())
        Assert.True(WaitFor(Function() frm.LogList.Items.Count = 4))
        ' The newer copy of Sato sits on top, so the entries were queued again in list order.
        Assert.Equal({"Sato", "011-555-6666", "Ito"}, New Object() {Cell(0, 2), Cell(0, 3), Cell(1, 2)})
    End Sub

    <Fact>
    Public Sub ResendShowsTheErrorWhenTheFaxCannotBeSent()
        Open()
        SelectNode("SendBefore")
        ' Removing Ito's image file makes the resend fail, and the queue count below stays at 2.
        File.Delete(Cell(0, 4))
        frm.LogList.Items(0).Selected = True

        Dim strSeen As String = Answering(AddressOf frm.NowReSendToolStripMenuItem.PerformClick)

        Assert.Contains("エラーが発生した為、FAX送信できません", strSeen)
        Assert.Equal(2, frm.AxSTARFAX1.QueCount())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedEntriesFromTheQueueAndTheLogs()
        Open(True)
        SelectNode("SendBefore")
        frm.LogList.Items(0).Selected = True
        frm.削除DToolStripMenuItem.PerformClick()
        Assert.Equal({1, "Sato"}, New Object() {frm.LogList.Items.Count, Cell(0, 2)})
        Assert.Equal(1, frm.AxSTARFAX1.QueCount())

        SelectNode("Receive")
        frm.LogList.Items(0).Selected = True
        ' Deletes the one received entry; the log drops from 3 to the 2 sends.
        frm.削除DToolStripMenuItem.PerformClick()
        Assert.Equal(0, frm.LogList.Items.Count)
        Dim Left As New Collection
        ' Rereads the receive log straight from the station, so the check does not rest on the
        ' form's list.
        CSFFaxList.GetNewLogList(frm.AxSTARFAX1, -1, Left, CSFFaxList.LOG_TYPE_RECEIVE)
        Assert.Equal(0, Left.Count)
        Assert.Equal(2, frm.AxSTARFAX1.LogCount())
    End Sub

    <Fact>
    Public Sub DeleteShowsTheFailureForAnEntryAlreadyGone()
        Open()
        SelectNode("SendBefore")
        ' The job behind the top row is removed directly by its id from column 5, so the form's
        ' own delete finds nothing to remove.
        frm.AxSTARFAX1.QueDeleteEx(CInt(Cell(0, 5)))
        frm.LogList.Items(0).Selected = True

        Dim strSeen As String = Answering(AddressOf frm.削除DToolStripMenuItem.PerformClick)

        Assert.Contains("選択された未送信情報を削除できませんでした", strSeen)
    End Sub

    <Fact>
    Public Sub ViewerOpensTheSelectedFax()
        Open()
        SelectNode("SendBefore")
        frm.LogList.Items(1).Selected = True
        Dim strFile As String = Cell(1, 4)
        ' Ids of the processes running before the click, so that only a viewer started by the
        ' click is taken.
        Dim Before As New List(Of Integer)(Array.ConvertAll(Process.GetProcesses(), Function(p) p.Id))

        frm.ビューToolStripMenuItem.PerformClick()

        Dim Viewer As Process = Nothing
        Assert.True(WaitFor(Function()
                                For Each p As Process In Process.GetProcesses()
                                    Dim strCmd As String = ""
                                    Try
                                        ' A process may end between listing and reading its /proc
                                        ' entry; the IOException is ignored and that process is
                                        ' skipped.
                                        strCmd = File.ReadAllText("/proc/" & p.Id & "/cmdline")
                                    Catch ex As IOException
                                    End Try
                                    If Not Before.Contains(p.Id) AndAlso strCmd.Contains("SfwVw20.exe") AndAlso strCmd.Contains(strFile) Then
                                        Viewer = p
                                    End If
                                Next
                                Return Viewer IsNot Nothing
                            End Function))
        ' The viewer is killed so it does not outlive the test.
        Viewer.Kill()
    End Sub

    <Fact>
    Public Sub VersionShowsTheVersionDialog()
        Open()
        Dim strSeen As String = Answering(AddressOf frm.バージョン情報VToolStripMenuItem.PerformClick)

        Assert.Contains("FAX情報表示のバージョン情報 " & GetType(MainFrame).Assembly.GetName().Version.ToString(), strSeen)
    End Sub

    <Fact>
    Public Sub EndClosesTheWindow()
        Open()
        frm.EndAppToolStripMenuItem.PerformClick()

        ' Closing a modeless form disposes it, so IsDisposed shows the window really closed.
        Assert.True(frm.IsDisposed)
    End Sub
End Class
