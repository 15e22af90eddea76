Imports System.IO

Public Class Form1Tests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own fresh random temp
    ''' folder from Scratch.
    ''' </summary>
    Private ReadOnly folder As String = Scratch()

    ''' <summary>Runs 実行 on a 200×300 white page holding a 160×100 black box at (20, 20); "" names stay empty.</summary>
    Private Function Convert(ByVal form As Form1, ByVal source As String, ByVal target As String) As String
        ' The page is redrawn and saved on every call, so a second conversion within a test still
        ' finds page.png unchanged.
        Using image As New Bitmap(200, 300)
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 20, 20, 160, 100)
            End Using
            image.Save(Path.Combine(folder, "page.png"), Imaging.ImageFormat.Png)
        End Using
        ' An empty name stays empty instead of being combined with the folder. Path.Combine with
        ' "" would return the folder itself, and then the field would no longer be blank.
        form.FileIn1.Text = If(source = "", "", Path.Combine(folder, source))
        form.FileOut.Text = If(target = "", "", Path.Combine(folder, target))
        ' The tests compare this result with message box text. A run that shows no box gives
        ' Nothing.
        Return Answering(AddressOf form.CommandOK.PerformClick)
    End Function

    ' ComboType 5 is JPEG (7) and ComboSize 5 is 11×17 inches (10): 1100×1700 pixels at 100 dpi. ComboMode 4
    ' takes W×H, ComboFit 1 cuts the white around the box, ComboRotate 1 turns the page a quarter.
    <Theory>
    <InlineData(0, 0, 0, 0, 0, "0", "0", "BM", 200, 300)>
    <InlineData(5, 0, 0, 0, 0, "0", "0", ChrW(&HFF) & ChrW(&HD8), 200, 300)>
    <InlineData(1, 1, 5, 0, 0, "0", "100", "II*", 1100, 1700)>
    <InlineData(1, 4, 0, 0, 0, "50", "0", "II*", 50, 80)>
    <InlineData(1, 0, 0, 1, 0, "0", "0", "II*", 160, 100)>
    <InlineData(1, 0, 0, 0, 1, "0", "0", "II*", 300, 200)>
    Public Sub ConvertWritesTheChosenPage(ByVal type As Integer, ByVal mode As Integer, ByVal size As Integer, ByVal fit As Integer, ByVal rotate As Integer,
                                          ByVal w As String, ByVal reso As String, ByVal magic As String, ByVal width As Integer, ByVal height As Integer)
        Using form As Form1 = Shown(Of Form1)()
            form.ComboType.SelectedIndex = type
            form.ComboMode.SelectedIndex = mode
            form.ComboSize.SelectedIndex = size
            form.ComboFit.SelectedIndex = fit
            form.ComboRotate.SelectedIndex = rotate
            form.TextW.Text = w
            ' TextH follows TextW. With "0", both stay zero; any other width is paired with a
            ' height of 80, so the row with W "50" in mode 4 expects a 50×80 page.
            form.TextH.Text = If(w = "0", "0", "80")
            form.TextResoX.Text = reso
            form.TextResoY.Text = reso
            Assert.Null(Convert(form, "page.png", "out"))
            Assert.Equal("SFWDOC_SUCCESS", form.LabelRet.Text)
            Dim data As Byte() = File.ReadAllBytes(Path.Combine(folder, "out"))
            ' Code page 28591 maps each byte to the character with the same value, so the leading
            ' bytes can be matched against "BM" (BMP), "II*" (little-endian TIFF) or FF D8 (JPEG).
            Assert.Equal(magic, Text.Encoding.GetEncoding(28591).GetString(data, 0, magic.Length))
            ' Reading from the bytes already in memory means the image is decoded without opening
            ' out a second time.
            Using image As Image = Image.FromStream(New MemoryStream(data))
                Assert.Equal(New Size(width, height), image.Size)
            End Using
        End Using
    End Sub

    ' A BMP written at 200 dpi converts on at 200 dpi: its header's 7874 pixels per metre (libgdiplus reads no BMP
    ' resolution), rounded in the TIFF.
    <Fact>
    Public Sub ConvertKeepsTheResolutionOfABmp()
        ' The first pass (type 0) writes a 200 dpi BMP. The second pass (type 1, resolution 0)
        ' must take the resolution from that BMP: 7874 pixels per metre × 0.0254 = 199.9996, which
        ' is stored as 200.
        Using form As Form1 = Shown(Of Form1)()
            form.ComboType.SelectedIndex = 0
            form.TextResoX.Text = "200"
            form.TextResoY.Text = "200"
            Convert(form, "page.png", "page.bmp")
            form.ComboType.SelectedIndex = 1
            form.TextResoX.Text = "0"
            form.TextResoY.Text = "0"
            Convert(form, "page.bmp", "out.tif")
            Using image As Image = Image.FromFile(Path.Combine(folder, "out.tif"))
                Assert.Equal({200.0F, 200.0F}, {image.HorizontalResolution, image.VerticalResolution})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ConvertPastTheLastPageShowsBadPage()
        Using form As Form1 = Shown(Of Form1)()
            ' The source holds a single page, so 2 lies past its end.
            form.TextPage.Text = "2"
            Convert(form, "page.png", "out.tif")
            Assert.Equal("SFWDOC_ERR_CF_BADPAGE", form.LabelRet.Text)
        End Using
    End Sub

    ' Were the component called, LabelRet would show BADFILE or WRITEFILE.
    <Theory>
    <InlineData("", "out.tif", "変換元ファイルを入力して下さい")>
    <InlineData("page.png", "", "変換先ファイルを入力して下さい")>
    Public Sub ConvertWithoutANameCallsNothing(ByVal source As String, ByVal target As String, ByVal message As String)
        Using form As Form1 = Shown(Of Form1)()
            Assert.Equal(message, Convert(form, source, target))
            ' LabelRet is still empty, which shows the name check stopped 実行 before any conversion
            ' call.
            Assert.Equal("", form.LabelRet.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChooseFillsTheFileNames()
        ' Only the source is created. The target is a new name chosen through the save dialog.
        Dim source As String = Path.Combine(folder, "in.tif"), target As String = Path.Combine(folder, "new.tif")
        File.WriteAllText(source, "")
        Using form As Form1 = Shown(Of Form1)()
            ' Choose types the name into the dialog and presses its accept button. Answering
            ' applies it to the dialog that the click opens.
            Answering(AddressOf form.CommandFB1.PerformClick, Choose(source))
            Answering(AddressOf form.CommandFBO.PerformClick, Choose(target))
            Assert.Equal(source, form.FileIn1.Text)
            Assert.Equal(target, form.FileOut.Text)
        End Using
    End Sub

    ''' <summary>The child process of the next test: キャンセル after the message box of 実行 with no names.</summary>
    Shared Function Main() As Integer
        ' This entry point runs in the child process started by the next test. The form must close
        ' after the message box and キャンセル, so the child can return.
        Return RunProgram(Of Form1)(Sub(form)
                                        Answering(AddressOf form.CommandOK.PerformClick)
                                        form.CommandCansel.PerformClick()
                                    End Sub)
    End Function

    <Fact>
    Public Sub ProgramStartsAndExitAfterAMessageEndsIt()
        ' ChildExitCode starts this assembly under mono and kills it after 60 seconds. A form left
        ' open therefore gives a wrong exit code instead of hanging the run.
        Assert.Equal(Returned, ChildExitCode())
    End Sub

End Class
