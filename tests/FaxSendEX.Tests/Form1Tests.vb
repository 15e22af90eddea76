Imports System.IO
Imports System.Linq

' Each job of FaxSendEX through Form1 as the program builds it, against the stand-ins in a fresh station folder.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A GUID folder gives each test instance its own station, so queues and work files never cross
    ''' between tests.
    ''' </summary>
    Private ReadOnly station As String = Path.Combine(Path.GetTempPath(), "fsx" & Guid.NewGuid().ToString("N"))
    Private form As FaxSendEX.Form1

    Public Sub New()
        ' The station variable, the send folder and a stale SFD work file all exist before the
        ' form is built, so the Load test can see Load delete that file.
        Environment.SetEnvironmentVariable("SFW_STATION", station)
        Directory.CreateDirectory(Path.Combine(station, "send"))
        File.WriteAllText(SendFile("SFD"), "stale")
        form = New FaxSendEX.Form1()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Event checking and monitoring are stopped while the station control is still alive,
        ' before the form is disposed along with it.
        form.AxSTARFAX1.EventCheckEnd()
        form.AxSTARFAX1.MonExit()
        form.Dispose()
        ' The station component's line timer stops when the component is finalized.
        form = Nothing
        ' Collect, then wait for the finalizers, so the station's timer has stopped before the
        ' folder is deleted.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' An IOException from a file still held leaves the folder behind instead of failing a test
        ' that has already passed.
        Try
            Directory.Delete(station, True)
        Catch ex As IOException
        End Try
    End Sub

    Private Function SendFile(ByVal ext As String) As String
        ' The work files share the base name FAXSENDEX. The tests expect SFD for a document, SFQ
        ' for a cover and SFS for a cover linked with a document.
        Return Path.Combine(station, "send", "FAXSENDEX." & ext)
    End Function

    Private Function Status() As String()
        Return form.ListStatus.Items.Cast(Of String)().ToArray()
    End Function

    ' A page written by the test: white, with a coloured band when colour is given.
    Private Function Page(ByVal name As String, ByVal band As Color) As String
        Dim file As String = Path.Combine(station, name)
        ' A 240×320 24-bit white page with a 220×40 band drawn at (10, 10), saved as BMP under the
        ' station folder.
        Using bmp As New Bitmap(240, 320, Imaging.PixelFormat.Format24bppRgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(New SolidBrush(band), 10, 10, 220, 40)
            End Using
            bmp.Save(file, Imaging.ImageFormat.Bmp)
        End Using
        Return file
    End Function

    Private Sub PumpUntil(ByVal done As Func(Of Boolean))
        ' Messages are pumped every 50 ms for up to 10 seconds so station events can reach the
        ' form. On timeout the loop just ends, and the caller's assertion reports the failure.
        Dim limit As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Private Sub Send(ByVal doc As String, ByVal cover As String)
        ' Monitoring is started first because a send without it only logs "Please MonExec". Every
        ' field a send reads is filled in.
        form.CommandMonExec.PerformClick()
        form.TextFAXNUM.Text = "03-1234-5678"
        form.TextDOC.Text = doc
        form.TextCVR.Text = cover
        form.TextCOMPANY.Text = "Acme"
        form.CommandFaxSendEx.PerformClick()
    End Sub

    <Fact>
    Public Sub Load_ClearsWorkFilesInSendFolderAndShowsDocMode()
        Assert.False(File.Exists(SendFile("SFD")))
        Assert.True(form.OptionDOC.Checked)
        Assert.True(form.TextDOC.Visible)
        Assert.False(form.TextCVR.Visible)
    End Sub

    <Fact>
    Public Sub MonExecFaxBreakMonExit_ShowResultsAndDriveStation()
        form.CommandMonExec.PerformClick()
        ' MonStatus reads 501 while monitoring and 0 once stopped. FaxBreak, with nothing being
        ' sent, logs -6.
        Assert.Equal(501, form.AxSTARFAX1.MonStatus())
        form.CommandFaxBreak.PerformClick()
        form.CommandMonExit.PerformClick()
        Assert.Equal(0, form.AxSTARFAX1.MonStatus())
        Assert.Equal({"MonExec: 0", "FaxBreak: -6", "MonExit: 0"}, Status())
    End Sub

    <Fact>
    Public Sub FaxBreakMonExit_WaitsForReadyThenStops()
        form.CommandMonExec.PerformClick()
        form.CommandFaxBreak_MonExit.PerformClick()
        ' The combined button logs both steps under one label, break first and exit second.
        Assert.Equal({"MonExec: 0", "FaxBreak & MonExit: FaxBreak -6", "FaxBreak & MonExit: MonExit 0"}, Status())
        Assert.Equal(0, form.AxSTARFAX1.MonStatus())
    End Sub

    ' The button's own timeout takes six 10-second waits; WaitSfReady's branches are checked directly.
    <Fact>
    Public Sub WaitSfReady_TrueWhenIdle_FalseAfterTimeout()
        ' Before monitoring starts, a zero wait gives False at once. After MonExec(0), the station
        ' is idle and WaitSfReady returns True within 10.
        Assert.False(form.WaitSfReady(0))
        form.AxSTARFAX1.MonExec(0)
        Assert.True(form.WaitSfReady(10))
    End Sub

    ' A text document of 120 lines fills three fax pages (53 lines a page).
    <Fact>
    Public Sub SendDoc_ConvertsAndQueues()
        Dim doc As String = Path.Combine(station, "doc.txt")
        ' 120 lines at 53 a page give 53 + 53 + 14, which is three pages.
        File.WriteAllLines(doc, Enumerable.Range(1, 120).Select(Function(i) "line " & i))
        Send(doc, "")
        Assert.Equal({"MonExec: 0", "ConvertStarFaxFile: 0", "FaxSendEx: 0"}, Status())
        Assert.True(form.AxSTARFAX1.QueReadEx(0) > 0)
        Assert.Equal("03-1234-5678", form.AxSTARFAX1.QueTelNumber)
        Assert.EndsWith("FAXSENDEX.SFD", form.AxSTARFAX1.QueFileName)
        ' The page count is read back from the queued SFD file itself.
        Assert.Equal(3, form.AxSfwDoc1.GetFilePageCnt(form.AxSTARFAX1.QueFileName))
    End Sub

    <Fact>
    Public Sub SendCover_ColourCoverQueued()
        form.OptionCVR.PerformClick()
        Send("", Page("cover.bmp", Color.Navy))
        ' In cover mode the document is skipped: only the cover is made and queued as SFQ.
        Assert.Equal({"MonExec: 0", "CoverToSendFile: 0", "FaxSendEx: 0"}, Status())
        form.AxSTARFAX1.QueReadEx(0)
        Assert.EndsWith("FAXSENDEX.SFQ", form.AxSTARFAX1.QueFileName)
    End Sub

    <Fact>
    Public Sub SendCoverAndDoc_QueuesLinkOfBoth()
        form.OptionCVRDOC.PerformClick()
        Send(Page("doc.bmp", Color.Black), Page("cover.bmp", Color.Gray))
        ' The document and the cover are each converted, then linked into one SFS. One page each
        ' gives two pages.
        Assert.Equal({"MonExec: 0", "ConvertStarFaxFile: 0", "CoverToSendFile: 0", "MakeStarFaxLnkFile: 0", "FaxSendEx: 0"}, Status())
        form.AxSTARFAX1.QueReadEx(0)
        Assert.EndsWith("FAXSENDEX.SFS", form.AxSTARFAX1.QueFileName)
        Assert.Equal(2, form.AxSfwDoc1.GetFilePageCnt(form.AxSTARFAX1.QueFileName))
    End Sub

    <Fact>
    Public Sub EndConnection_ShownWhenStationHasSent()
        Send(Page("doc.bmp", Color.Black), "")
        ' EndConnection arrives later from the station, so the test pumps messages until it shows
        ' up.
        PumpUntil(Function() Status().Contains("EndConnection: 0"))
        Assert.Contains("EndConnection: 0", Status())
    End Sub

    <Fact>
    Public Sub InputChecks_StopBeforeSending()
        ' Four stops in order: a number without monitoring; no document; a document without a
        ' number; cover mode with an empty cover. None of them may queue anything.
        form.TextFAXNUM.Text = "0311112222"
        form.CommandFaxSendEx.PerformClick()
        form.CommandMonExec.PerformClick()
        form.CommandFaxSendEx.PerformClick()
        form.TextFAXNUM.Text = ""
        form.TextDOC.Text = Page("doc.bmp", Color.Black)
        form.CommandFaxSendEx.PerformClick()
        form.TextFAXNUM.Text = "0311112222"
        form.OptionCVR.PerformClick()
        form.CommandFaxSendEx.PerformClick()
        Assert.Equal({"FaxSendEx: Please MonExec", "MonExec: 0", "FaxSendEx: Please input data",
                      "FaxSendEx: Please input data", "FaxSendEx: Please input data"}, Status())
        Assert.Equal(0, form.AxSTARFAX1.QueCount())
    End Sub

    <Fact>
    Public Sub ModeButtons_ShowTheirFields()
        form.OptionCVR.PerformClick()
        ' The fields are listed as document, colour, cover and memo. Cover mode shows only the
        ' cover fields, both modes show all four, and document mode shows only the document
        ' fields.
        Assert.Equal({False, False, True, True}, {form.TextDOC.Visible, form.CheckCOLOR.Visible, form.TextCVR.Visible, form.TextMEMO.Visible})
        form.OptionCVRDOC.PerformClick()
        Assert.Equal({True, True, True, True}, {form.TextDOC.Visible, form.CheckCOLOR.Visible, form.TextCVR.Visible, form.TextMEMO.Visible})
        form.OptionDOC.PerformClick()
        Assert.Equal({True, True, False, False}, {form.TextDOC.Visible, form.CheckCOLOR.Visible, form.TextCVR.Visible, form.TextMEMO.Visible})
    End Sub

    ' Answers the open dialog from a timer: the file name into its name box, then its Open button.
    Private Sub Browse(ByVal button As Button, ByVal file As String)
        ' The dialog is modal, so PerformClick blocks until it closes. The timer ticks inside the
        ' dialog's own message loop on this thread and answers it, and is disposed once the click
        ' returns.
        Dim answer As New Timer With {.Interval = 300}
        AddHandler answer.Tick, Sub()
                                    answer.Stop()
                                    ' The dialog is taken to be the visible open form that is not
                                    ' the main form.
                                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f IsNot form AndAlso f.Visible)
                                    ' The dialog's name box is its one combo box whose style is
                                    ' DropDown.
                                    dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                    CType(dialog.AcceptButton, Button).PerformClick()
                                End Sub
        answer.Start()
        button.PerformClick()
        answer.Dispose()
    End Sub

    <Fact>
    Public Sub BrowseButtons_FillTheirBoxes()
        Dim doc As String = Page("doc.bmp", Color.Black)
        Dim cover As String = Page("cover.bmp", Color.Navy)
        form.OptionCVRDOC.PerformClick()
        Browse(form.CommandBRODOC, doc)
        Browse(form.CommandBROCVR, cover)
        Assert.Equal({doc, cover}, {form.TextDOC.Text, form.TextCVR.Text})
    End Sub

    ' The form starts on a control with a window (an Ax one has none here, and keys would reach nothing). A character
    ' that the focused button does not take makes the form ask every control, the Ax ones too, for a mnemonic.
    <Fact>
    Public Sub Keys_StartOnAButton_ACharacterThereLeavesTheFormUp()
        Assert.Same(form.CommandMonExec, form.ActiveControl)
        ' &H102 is WM_CHAR, carrying "a" to the focused button. PreProcessMessage returns False
        ' because no control takes it as a mnemonic, and the form must survive the search.
        Dim key As Message = Message.Create(form.CommandMonExec.Handle, &H102, New IntPtr(AscW("a"c)), IntPtr.Zero)
        Assert.False(form.CommandMonExec.PreProcessMessage(key))
        Assert.False(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub StatusClear_EmptiesList()
        form.CommandMonExec.PerformClick()
        ' Clear empties a list that already has the MonExec line.
        form.CommandStatusClear.PerformClick()
        Assert.Empty(Status())
    End Sub

    ' The exit button cleans up and closes the main form, which ends the program.
    <Fact>
    Public Sub Exit_DeletesWorkFilesEndsEventsAndCloses()
        ' The send leaves the SFD work file. Exit must delete it, dispose the form, leave one
        ' station log entry after pumping, and add no EndConnection line.
        Send(Page("doc.bmp", Color.Black), "")
        Assert.True(File.Exists(SendFile("SFD")))
        form.CommandExit.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.False(File.Exists(SendFile("SFD")))
        PumpUntil(Function() form.AxSTARFAX1.LogCount() > 0)
        Application.DoEvents()
        Assert.Equal(1, form.AxSTARFAX1.LogCount())
        Assert.DoesNotContain("EndConnection: 0", Status())
    End Sub
End Class
