Imports System.IO

Public Class Form1Tests

    ''' <summary>A scanner source image of 200×300 pixels.</summary>
    Private Shared Function Source() As String
        ' Each call makes a new scratch folder holding a fresh page.png.
        Source = Path.Combine(Scratch(), "page.png")
        Using page As New Bitmap(200, 300)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                ' A red disc of 160×160 on a white 200×300 page, so the size checks below can tell
                ' the scan's own size from a chosen paper size.
                g.FillEllipse(Brushes.Red, 20, 20, 160, 160)
            End Using
            page.Save(Source, Imaging.ImageFormat.Png)
        End Using
    End Function

    <Fact>
    Public Sub SelectShowsWhetherASourceIsSet()
        Using form As Form1 = Shown(Of Form1)()
            ' SFW_TWAIN_SOURCE names the image the scanner source returns. With it set, selecting
            ' succeeds; with it cleared, the label shows the TWAIN error.
            Environment.SetEnvironmentVariable("SFW_TWAIN_SOURCE", Source())
            form.CommandSelect.PerformClick()
            Assert.Equal("SFWDOC_SUCCESS", form.LabelRet.Text)
            Environment.SetEnvironmentVariable("SFW_TWAIN_SOURCE", Nothing)
            form.CommandSelect.PerformClick()
            Assert.Equal("SFWDOC_ERR_ST_TWAINERROR", form.LabelRet.Text)
        End Using
    End Sub

    ' ComboType 5 is JPEG (7) and ComboSize 5 is 11×17 inches (10): 1100×1700 pixels at 100 dpi.
    <Theory>
    <InlineData(0, 0, 0, "", "BM", 200, 300)>
    <InlineData(1, 0, 0, "", "II*", 200, 300)>
    <InlineData(5, 0, 0, "", ChrW(&HFF) & ChrW(&HD8), 200, 300)>
    <InlineData(0, 1, 5, "100", "BM", 1100, 1700)>
    Public Sub ScanWritesTheChosenType(ByVal type As Integer, ByVal mode As Integer, ByVal size As Integer, ByVal reso As String, ByVal magic As String, ByVal width As Integer, ByVal height As Integer)
        Using form As Form1 = Shown(Of Form1)()
            Environment.SetEnvironmentVariable("SFW_TWAIN_SOURCE", Source())
            ' The output name has no extension, so the written format depends only on ComboType,
            ' which the magic bytes confirm.
            form.FileOut.Text = Path.Combine(Scratch(), "scan")
            form.ComboType.SelectedIndex = type
            form.ComboMode.SelectedIndex = mode
            form.ComboSize.SelectedIndex = size
            form.TextResoX.Text = reso
            form.TextResoY.Text = reso
            ' This is a plain click rather than Answering: a successful scan shows no message box,
            ' and one appearing would block the click.
            form.CommandOK.PerformClick()
            Assert.Equal("SFWDOC_SUCCESS", form.LabelRet.Text)
            Dim data As Byte() = File.ReadAllBytes(form.FileOut.Text)
            Assert.Equal(magic, Text.Encoding.GetEncoding(28591).GetString(data, 0, magic.Length))
            ' Rows with types 0, 1 and 5 keep the source's 200×300 size. Mode 1 with size 5 at 100
            ' dpi gives 11 × 100 = 1100 by 17 × 100 = 1700.
            Using image As Image = Image.FromStream(New MemoryStream(data))
                Assert.Equal(New Size(width, height), image.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ScanWithoutANameCallsNothing()
        Using form As Form1 = Shown(Of Form1)()
            ' The source is cleared too, so a scanner call would have left the TWAIN error in
            ' LabelRet instead of an empty label.
            Environment.SetEnvironmentVariable("SFW_TWAIN_SOURCE", Nothing)
            Assert.Equal("保存ファイルを入力して下さい", Answering(AddressOf form.CommandOK.PerformClick))
            Assert.Equal("", form.LabelRet.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChooseFillsTheFileName()
        Dim name As String = Path.Combine(Scratch(), "chosen.tif")
        ' The chosen file is created first, so the dialog is answered with an existing name.
        File.WriteAllText(name, "")
        Using form As Form1 = Shown(Of Form1)()
            Answering(AddressOf form.CommandFBO.PerformClick, Choose(name))
            Assert.Equal(name, form.FileOut.Text)
        End Using
    End Sub

    ''' <summary>The child process of the next test: キャンセル after the message box of 実行 with no name.</summary>
    Shared Function Main() As Integer
        ' Child process entry point: 実行 with no name shows a message, then キャンセル must end the
        ' program so this returns.
        Return RunProgram(Of Form1)(Sub(form)
                                        Answering(AddressOf form.CommandOK.PerformClick)
                                        form.CommandCancel.PerformClick()
                                    End Sub)
    End Function

    <Fact>
    Public Sub ProgramStartsAndExitAfterAMessageEndsIt()
        ' The exit code must equal Returned. A child left running is killed after 60 seconds and
        ' does not match.
        Assert.Equal(Returned, ChildExitCode())
    End Sub

End Class
