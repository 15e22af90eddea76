Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection

''' <summary>
''' Each test opens Form1 through Shown, which points SFW_STATION at a fresh scratch folder, so no
''' test sees another's documents or jobs.
''' </summary>
Public Class Form1Tests

    ''' <summary>Dark pixels in a band of the printed page (sampled every other pixel).</summary>
    Private Shared Function Ink(ByVal page As Bitmap, ByVal area As Rectangle) As Integer
        ' Both loop bounds are inclusive and step by 2: for FromLTRB(100, 408, 1400, 412) that
        ' gives rows 408, 410 and 412 and 651 columns, up to 1953 samples, and a pixel counts as
        ' ink when its brightness is below 0.5.
        Ink = 0
        For y As Integer = area.Top To area.Bottom Step 2
            For x As Integer = area.Left To area.Right Step 2
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then Ink += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub Create_automatic_name_prints_the_sample_page_into_the_send_folder()
        Using form As Form1 = Shown()
            form.TextTEXT.Text = "Thank you for your order."
            ' Nothing means no message box came up, so the print went through.
            Assert.Null(Click(form.CommandPRINT))
            Dim doc As String = form.TextFILE.Text
            Assert.Matches("^TEST\d{12}\.TIF$", Path.GetFileName(doc))
            ' The form's path uses backslashes; turning them into slashes lets Path split it on
            ' this platform.
            Assert.Equal(SendFolder(), Path.GetDirectoryName(doc.Replace("\", "/")))
            Using page As New Bitmap(doc.Replace("\", "/"))
                Assert.Equal(1, page.GetFrameCount(FrameDimension.Page))
                Assert.NotEqual(0, Ink(page, Rectangle.FromLTRB(100, 408, 1400, 412)))  ' the body frame
                Assert.NotEqual(0, Ink(page, Rectangle.FromLTRB(50, 430, 800, 470)))    ' the user's text
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Create_typed_name_asks_before_overwriting()
        Using form As Form1 = Shown()
            Click(form.CommandPRINT)
            Dim current As String = form.TextFILE.Text
            ' Choosing a typed name enables its box; choosing the automatic name further down
            ' disables it again.
            form.OptionNAMESET.Checked = True
            Assert.True(form.TextNAMESET.Enabled)
            form.TextNAMESET.Text = "得意先"
            Dim doc As String = Path.Combine(SendFolder(), "得意先.TIF")
            ' A file already under the typed name makes the form ask before overwriting.
            File.WriteAllText(doc, "old")
            Assert.Contains("上書き", Click(form.CommandPRINT, DialogResult.Cancel))
            ' Cancelled, the document current before stays current: ③ sends and removes it, not the kept file.
            form.TextFAX.Text = "03-1234-5678"
            Assert.Null(Click(form.CommandOK))
            Assert.False(File.Exists(current))
            ' The kept file still holds its old text after both the cancel and the send.
            Assert.Equal("old", File.ReadAllText(doc))
            ' Answering OK overwrites it with the printed page, which now loads as a one-page
            ' image.
            Click(form.CommandPRINT, DialogResult.OK)
            Using page As Image = Image.FromFile(doc)
                Assert.Equal(1, page.GetFrameCount(FrameDimension.Page))
            End Using
            form.OptionNAMEAUTO.Checked = True
            Assert.False(form.TextNAMESET.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Create_shows_SetupPrinter_failing_and_leaves_no_document()
        Using form As Form1 = Shown()
            ' The send folder must be empty for this non-recursive delete to succeed, and without
            ' the folder SetupPrinter fails.
            Directory.Delete(SendFolder())
            Assert.Equal("SetupPrinterに失敗しました", Click(form.CommandPRINT))
            ' After the failure no document is recorded, so View asks for step ① first.
            Assert.Equal("[①　ＦＡＸ原稿の作成] を行ってください", Click(form.CommandVIEW))
        End Using
    End Sub

    <Fact>
    Public Sub Create_gives_up_when_the_printer_makes_no_document()
        Using form As Form1 = Shown()
            form.OptionNAMESET.Checked = True
            form.TextNAMESET.Text = "注文"
            Dim doc As String = Path.Combine(SendFolder(), "注文.TIF")
            Directory.CreateDirectory(doc)  ' a folder of that name: the printer can't write the document
            ' A WinForms timer ticks only while messages are pumped on this thread, so it can fire
            ' only while the click's handler is still waiting.
            Using late As New Timer With {.Interval = 40000}
                ' Past the program's wait, the document comes after all, so that a wait without end ends here.
                AddHandler late.Tick, Sub()
                                          late.Stop()
                                          Directory.Delete(doc)
                                          File.WriteAllText(doc, "")
                                      End Sub
                late.Start()
                Assert.Equal("TerminatePrinterに失敗しました", Click(form.CommandPRINT))
            End Using
            Assert.Equal("", form.TextFILE.Text)
            Assert.Equal("[①　ＦＡＸ原稿の作成] を行ってください", Click(form.CommandVIEW))
        End Using
    End Sub

    <Fact>
    Public Sub View_opens_the_document_in_the_viewer_of_the_install_folder()
        Using form As Form1 = Shown()
            Assert.Equal("[①　ＦＡＸ原稿の作成] を行ってください", Click(form.CommandVIEW))
            Dim viewer As String = Scratch()
            ' Writes a shell script under the viewer's file name that saves the arguments it
            ' receives into a file named args.
            File.WriteAllText(Path.Combine(viewer, "SfwVw20.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & viewer & "/args""" & vbLf)
            ' The script must be executable for the form to start it.
            Process.Start("chmod", "+x " & viewer & "/SfwVw20.exe").WaitForExit()
            Environment.SetEnvironmentVariable("SFW_VIEWER_DIR", viewer)
            Click(form.CommandPRINT)
            Assert.Null(Click(form.CommandVIEW))
            Dim args As String = Path.Combine(viewer, "args")
            ' Polls up to 100 times at 100 ms, about 10 seconds, for the script to write its
            ' arguments.
            For i As Integer = 1 To 100
                If File.Exists(args) AndAlso File.ReadAllText(args) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' echo joins the arguments with spaces and adds a newline, which TrimEnd removes.
            Assert.Equal("/Tビューア " & form.TextFILE.Text, File.ReadAllText(args).TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub Send_queues_the_document_at_the_station()
        Using form As Form1 = Shown()
            Click(form.CommandPRINT)
            Dim doc As String = form.TextFILE.Text
            form.TextFAX.Text = "03-1234-5678"
            Assert.Null(Click(form.CommandOK))
            Assert.False(File.Exists(doc))
            Assert.Equal("", form.TextFILE.Text)
            Assert.Equal(0, CInt(form.AxSTARFAX1.MonExit()))  ' the station ran; stopped, the job stays where it is
            ' Depending on timing, the job was either sent into the log or is still queued; either
            ' way exactly one entry exists.
            Dim sent As Boolean = form.AxSTARFAX1.QueCount() = 0
            Assert.Equal(1, If(sent, form.AxSTARFAX1.LogCount(), form.AxSTARFAX1.QueCount()))
            ' Reading index 0 makes that entry current, so the number property below refers to it.
            If sent Then form.AxSTARFAX1.LogReadEx(0) Else form.AxSTARFAX1.QueReadEx(0)
            Assert.Equal("03-1234-5678", If(sent, form.AxSTARFAX1.LogTelNumber, form.AxSTARFAX1.QueTelNumber))
        End Using
    End Sub

    <Fact>
    Public Sub Send_checks_number_and_document_and_shows_an_error_code()
        Using form As Form1 = Shown()
            ' The checks come in turn: an empty number is refused first, then a number with no
            ' document, then a number the station rejects with an error code.
            Assert.Equal("FAX番号を指定してください", Click(form.CommandOK))
            form.TextFAX.Text = "abc"
            Assert.Equal("[①　ＦＡＸ原稿の作成] を行ってください", Click(form.CommandOK))
            Click(form.CommandPRINT)
            Assert.StartsWith("エラーが発生しました。", Click(form.CommandOK))
            Assert.Equal(0, form.AxSTARFAX1.QueCount() + form.AxSTARFAX1.LogCount())
        End Using
    End Sub

    <Fact>
    Public Sub Closing_the_window_deletes_the_document()
        ' No Using here, because Close disposes a modeless form itself.
        Dim form As Form1 = Shown()
        Click(form.CommandPRINT)
        Dim doc As String = form.TextFILE.Text
        Assert.True(File.Exists(doc))
        form.Close()
        Assert.False(File.Exists(doc))
    End Sub

    <Fact>
    Public Sub Exit_after_a_message_deletes_the_document_and_ends_the_program()
        ' Runs this test assembly under mono as a child process, whose Main drives Form1 through
        ' the program's own entry point; the path is quoted in case it holds spaces.
        Dim child As New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly().Location & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using run As Process = Process.Start(child)
            Dim ended As Boolean = run.WaitForExit(60000)
            ' A hung child is killed before the assert, so it does not outlive the test run.
            If Not ended Then run.Kill()
            Assert.True(ended)
            ' The first line of output is the document path the child printed after ①.
            Dim doc As String = run.StandardOutput.ReadLine()
            ' The exit code equals Returned only when the program's entry point came back after
            ' 終了.
            Assert.Equal(Returned, run.ExitCode)
            Assert.EndsWith(".TIF", doc)
            Assert.False(File.Exists(doc))
        End Using
    End Sub

End Class
