Imports System.IO

Public Class Form1Tests

    ''' <summary>
    ''' Each test instance works in its own fresh scratch folder, so files written by one test never
    ''' reach another.
    ''' </summary>
    Private ReadOnly folder As String = Scratch()

    ''' <summary>Runs 実行 on the given names in the scratch folder ("" stays empty).</summary>
    Private Function Convert(ByVal form As Form1, ByVal source As String, ByVal page As String, ByVal target As String) As String
        Using image As New Bitmap(200, 300)
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 20, 20, 160, 100)
            End Using
            image.Save(Path.Combine(folder, "page.png"), Imaging.ImageFormat.Png)
        End Using
        ' An empty name is kept empty rather than combined with the folder, which would make it
        ' the folder path and non-blank.
        form.FileIn1.Text = If(source = "", "", Path.Combine(folder, source))
        form.FileOut.Text = If(target = "", "", Path.Combine(folder, target))
        ' The page field is set on every call; the rows meant to succeed pass "0".
        form.TextPage.Text = page
        Return Answering(AddressOf form.CommandOK.PerformClick)
    End Function

    <Fact>
    Public Sub ConvertWritesTheSendFile()
        Using form As Form1 = Shown(Of Form1)()
            ' Nothing is returned, so no message box appeared. The 200×300 PNG must come back as a
            ' TIFF of the same pixel size.
            Assert.Null(Convert(form, "page.png", "0", "send.tif"))
            Assert.Equal("SFWDOC_SUCCESS", form.LabelRet.Text)
            Using image As Image = Image.FromFile(Path.Combine(folder, "send.tif"))
                Assert.Equal(Imaging.ImageFormat.Tiff, image.RawFormat)
                Assert.Equal(New Size(200, 300), image.Size)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Each row fails at a different step: the source file does not exist; page 2 lies past the
    ''' one-page source; and the folder "none" is never created in scratch, so the target cannot be
    ''' written.
    ''' </summary>
    <Theory>
    <InlineData("missing.png", "0", "send.tif", "SFWDOC_ERR_CSFF_BADFILE")>
    <InlineData("page.png", "2", "send.tif", "SFWDOC_ERR_CSFF_BADPAGE")>
    <InlineData("page.png", "0", "none/send.tif", "SFWDOC_ERR_CSFF_WRITEFILE")>
    Public Sub ConvertShowsTheError(ByVal source As String, ByVal page As String, ByVal target As String, ByVal label As String)
        Using form As Form1 = Shown(Of Form1)()
            Convert(form, source, page, target)
            Assert.Equal(label, form.LabelRet.Text)
        End Using
    End Sub

    ' Were the component called, LabelRet would show BADFILE or WRITEFILE.
    <Theory>
    <InlineData("", "send.tif", "変換元ファイルを入力して下さい")>
    <InlineData("page.png", "", "変換ファイルを入力して下さい")>
    Public Sub ConvertWithoutANameCallsNothing(ByVal source As String, ByVal target As String, ByVal message As String)
        Using form As Form1 = Shown(Of Form1)()
            ' The page is "0" here, so only the missing name can stop the run.
            Assert.Equal(message, Convert(form, source, "0", target))
            Assert.Equal("", form.LabelRet.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChooseFillsTheFileNames()
        ' Both files are created before their dialogs open, so each chosen name refers to an
        ' existing file.
        Dim source As String = Path.Combine(folder, "in.tif"), target As String = Path.Combine(folder, "out.tif")
        File.WriteAllText(source, "")
        File.WriteAllText(target, "")
        Using form As Form1 = Shown(Of Form1)()
            Answering(AddressOf form.CommandFB1.PerformClick, Choose(source))
            Answering(AddressOf form.CommandFBO.PerformClick, Choose(target))
            Assert.Equal(source, form.FileIn1.Text)
            Assert.Equal(target, form.FileOut.Text)
        End Using
    End Sub

    ''' <summary>The child process of the next test: キャンセル after the message box of 実行 with no names.</summary>
    Shared Function Main() As Integer
        ' Child process entry point: 実行 with empty names shows a message, then キャンセル must end the
        ' program so this returns.
        Return RunProgram(Of Form1)(Sub(form)
                                        Answering(AddressOf form.CommandOK.PerformClick)
                                        form.CommandCancel.PerformClick()
                                    End Sub)
    End Function

    <Fact>
    Public Sub ProgramStartsAndExitAfterAMessageEndsIt()
        ' The child's exit code must match Returned. A child killed after 60 seconds would not
        ' match.
        Assert.Equal(Returned, ChildExitCode())
    End Sub

End Class
