Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports DirectFaxEx

''' <summary>
''' FormMain as the program shows it: its default instance, which the modules drive, on a fresh
''' station folder.
''' </summary>
Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' A random temp folder for each test instance. Dispose deletes it, together with the station
    ''' folder beneath it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As FormMain

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' The station variable is set before the form is touched and points at folder\station. The
        ' send tests look for leftovers in its send subfolder.
        Environment.SetEnvironmentVariable("SFW_STATION", Path.Combine(folder, "station"))
        ' My.Forms returns the default instance and makes a new one once the previous instance has
        ' been disposed. Because Dispose closes the form, each test starts on a fresh form, and
        ' this is the same form the SubModule routines reach.
        form = Global.DirectFaxEx.My.MyProject.Forms.FormMain
        form.Show()
        ' One message pump lets the newly shown form settle before a test acts on it.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing a shown, non-modal form disposes it, so the next access to the default instance
        ' builds a new one.
        form.Close()
        Directory.Delete(folder, True)
    End Sub

    Private Function Items() As String()
        ' The list holds only path strings, so casting each item to String succeeds.
        Return form.ListSendFile.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>An image file and a text file; returns their names.</summary>
    Private Function TwoFiles() As String()
        ' One image file and one text file, so a send has to handle both kinds of input.
        Dim image As String = Path.Combine(folder, "photo.jpg"), text As String = Path.Combine(folder, "memo.txt")
        Using picture As New Bitmap(200, 100)
            Graphics.FromImage(picture).FillEllipse(Brushes.Red, 10, 10, 150, 80)
            picture.Save(image, ImageFormat.Jpeg)
        End Using
        File.WriteAllText(text, "DirectFax test" & vbCrLf)
        Return {image, text}
    End Function

    <Fact>
    Public Sub Load_ListsTheFilesOnTheCommandLine()
        ' Load listed the test runner's own argument string, split at each space. The test depends
        ' on that string not being empty.
        Assert.NotEqual("", Command())
        Assert.Equal(Split(Command(), " "), Items())
        Assert.True(form.CommandAllRemove.Enabled)
    End Sub

    <Fact>
    Public Sub CommandLine_EachSpaceEndsOneEntry()
        ' The list is cleared first because Load may already have filled it from the command line.
        form.CommandAllRemove.PerformClick()
        SubModule.SUB_CommandLineTreatment("a.tif b.txt c.jpg")
        Assert.Equal({"a.tif", "b.txt", "c.jpg"}, Items())
    End Sub

    <Fact>
    Public Sub Send_IsEnabledOnlyWithFilesAndANumber()
        form.CommandAllRemove.PerformClick()
        form.ComboFaxNo.Text = "03-1234-5678"
        ' Each step changes one side only. A number alone, and then a file alone, must both leave
        ' Send off; only both together turn it on, and removing the number turns it off again.
        Assert.False(form.CommandSend.Enabled)
        form.ComboFaxNo.Text = ""
        SubModule.SUB_iAddListSendFileItems("a.tif")
        Assert.False(form.CommandSend.Enabled)
        form.ComboFaxNo.Text = "03-1234-5678"
        Assert.True(form.CommandSend.Enabled)
        form.ComboFaxNo.Text = ""
        Assert.False(form.CommandSend.Enabled)
    End Sub

    <Fact>
    Public Sub DroppedFiles_AreListed()
        form.CommandAllRemove.PerformClick()
        form.ComboFaxNo.Text = "0312345678"
        Dim files As String() = TwoFiles()
        Dim data As New DataObject(DataFormats.FileDrop, files)
        Dim e As New DragEventArgs(data, 0, 10, 10, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        ' OnDragEnter and OnDragDrop are protected on Control, so reflection calls them on the
        ' list box. This raises the same events FormMain handles for ListSendFile, with Copy and
        ' Move both allowed.
        Dim raise As Action(Of String) = Sub(name) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ListSendFile, {e})
        raise("OnDragEnter")
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        raise("OnDragDrop")
        Assert.Equal(files, Items())
        Assert.True(form.CommandSend.Enabled And form.CommandAllRemove.Enabled)
    End Sub

    <Fact>
    Public Sub Send_QueuesOneFaxOfBothFiles()
        form.CommandAllRemove.PerformClick()
        ' The paths are joined with spaces because the command-line routine splits at each space.
        ' A temp path containing a space would break into extra entries.
        SubModule.SUB_CommandLineTreatment(Join(TwoFiles(), " "))
        form.ComboFaxNo.Text = "03-1234-5678"
        Assert.Null(Answering(AddressOf form.CommandSend.PerformClick))
        ' There is one queue entry, and its file has two pages: one for the JPEG and one for the
        ' short text file.
        Assert.Equal(1, form.AxSTARFAX1.QueCount())
        form.AxSTARFAX1.QueReadEx(0)
        Assert.Equal("03-1234-5678", form.AxSTARFAX1.QueTelNumber)
        Using fax As Image = Image.FromFile(form.AxSTARFAX1.QueFileName)
            Assert.Equal(2, fax.GetFrameCount(FrameDimension.Page))
        End Using
        ' The send folder is empty afterwards because CommandSend_Click deletes its .$$$ page
        ' files and the .TIF after queueing.
        Assert.Empty(Directory.GetFiles(Path.Combine(folder, "station", "send")))
    End Sub

    <Fact>
    Public Sub Send_StopsAtAFileThatCannotBePrinted()
        form.CommandAllRemove.PerformClick()
        ' The second path is never created. Page building must stop with a message naming it, and
        ' nothing must be queued.
        SubModule.SUB_CommandLineTreatment(TwoFiles()(1) & " " & Path.Combine(folder, "gone.txt"))
        form.ComboFaxNo.Text = "03-1234-5678"
        Assert.Contains("gone.txt", Answering(AddressOf form.CommandSend.PerformClick))
        Assert.Equal(0, form.AxSTARFAX1.QueCount())
        Assert.Empty(Directory.GetFiles(Path.Combine(folder, "station", "send")))
    End Sub

    <Fact>
    Public Sub Send_RefusedByTheStation_ShowsTheError()
        form.CommandAllRemove.PerformClick()
        SubModule.SUB_CommandLineTreatment(TwoFiles()(0))
        ' A number the station refuses: building the pages succeeds, but the send shows the error
        ' message and queues nothing.
        form.ComboFaxNo.Text = "no number"
        Assert.StartsWith("エラーが発生しました。", Answering(AddressOf form.CommandSend.PerformClick))
        Assert.Equal(0, form.AxSTARFAX1.QueCount())
    End Sub

    <Fact>
    Public Sub MakeTiffFiles_WithAnEmptyList_AsksForFiles()
        Dim result As Short
        ' A count of 0 is rejected before any file is touched, so the folder-based paths here are
        ' never used.
        Assert.Equal("ファイルを選択して下さい。", Answering(Sub() result = SubModule.SUB_iMakeTiffFiles(0, folder, folder & "\x.tif")))
        Assert.Equal(-1S, result)
    End Sub

    <Fact>
    Public Sub AllRemove_EmptiesTheListAndDisablesTheButtons()
        ' One file and a number would enable Send. Remove All must still turn off both buttons.
        SubModule.SUB_iAddListSendFileItems("a.tif")
        form.ComboFaxNo.Text = "0312345678"
        form.CommandAllRemove.PerformClick()
        Assert.Empty(Items())
        Assert.False(form.CommandSend.Enabled Or form.CommandAllRemove.Enabled)
    End Sub

End Class
