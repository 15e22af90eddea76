Option Strict Off
Option Explicit On

Public Class FormMain

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' コマンドラインで指定されたファイルをリストに追加
        If Command() <> "" Then
            ' Command() returns the raw argument string, which is handed over whole; the tests
            ' show the routine splitting it at each space, so a path containing a space becomes
            ' two entries.
            SUB_CommandLineTreatment(Command())
        End If
    End Sub

    Private Sub FormMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter, ListSendFile.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops get the Copy effect. Any other data keeps the effect it arrived
            ' with, so DragDrop then has nothing to add.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ' ドロップされたファイルをリストに追加
    Private Sub FormMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop, ListSendFile.DragDrop
        Dim strFile As String
        ' With Option Strict Off, the Object returned by GetData is walked late-bound as the array
        ' of dropped paths, and each path is added on its own.
        For Each strFile In e.Data.GetData(DataFormats.FileDrop)
            SUB_iAddListSendFileItems(strFile)
        Next strFile
    End Sub

    ' 送信はファイルとFAX番号がそろった時だけ
    Private Sub ComboFaxNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFaxNo.TextChanged
        CommandSend.Enabled = ListSendFile.Items.Count > 0 And ComboFaxNo.Text <> ""
    End Sub

    Private Sub CommandSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandSend.Click
        Dim strFolder As String
        Dim strTempPath As String
        Dim strSfp As String
        Dim i As Short

        ' 送信ファイルは SEND フォルダに作成する
        strFolder = New String(Chr(0), 261)
        ' The control writes the send folder into this string, so the string is given its full
        ' length before the call.
        AxSfwDoc1.GetStarFaxSendFolder(strFolder)
        ' The base name carries the clock down to the second: DFAX plus twelve digits from
        ' yyMMddHHmmss. Each page's temporary file is this base plus its list index plus .$$$, and
        ' the fax file is the base plus .TIF.
        strTempPath = strFolder & "\DFAX" & Format(Now, "yyMMddHHmmss")
        strSfp = strTempPath & ".TIF"

        Cursor = Cursors.WaitCursor
        ' The fax is queued only when page building returns 0. The tests show -1, with a message,
        ' for an empty list.
        If SUB_iMakeTiffFiles(ListSendFile.Items.Count, strTempPath, strSfp) = 0 Then
            SUB_iFaxSendMain(ComboFaxNo.Text, g_cstTITLE, strSfp)
        End If
        Cursor = Cursors.Default

        ' 一時ファイルと送信ファイルの削除
        For i = 0 To ListSendFile.Items.Count - 1
            ' Cleanup runs whether or not the send succeeded. The Dir checks keep Kill from
            ' raising on a file that was never made, such as the pages after a failed one.
            If Dir(strTempPath & i & ".$$$") <> "" Then Kill(strTempPath & i & ".$$$")
        Next
        If Dir(strSfp) <> "" Then Kill(strSfp)
    End Sub

    Private Sub CommandAllRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandAllRemove.Click
        ListSendFile.Items.Clear()
        ' Clearing the list turns Send off even when a number is still typed, because a send needs
        ' at least one file.
        CommandSend.Enabled = False
        CommandAllRemove.Enabled = False
    End Sub
End Class
