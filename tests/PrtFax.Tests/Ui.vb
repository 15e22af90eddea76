Imports System.IO

''' <summary>
''' Test helper: Form1 shown on a fresh station folder, and clicks whose handler shows a message
''' box, answered from a timer as a user would.
''' </summary>
Friend Module Ui

    Friend Function Shown() As Form1
        Environment.SetEnvironmentVariable("SFW_STATION", Scratch())
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Friend Function Scratch() As String
        Scratch = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Scratch)
    End Function

    Friend Function SendFolder() As String
        Return Path.Combine(Environment.GetEnvironmentVariable("SFW_STATION"), "send")
    End Function

    ''' <summary>Clicks the button; a message box it shows is answered with answer. Returns its text (Nothing when none showed).</summary>
    Friend Function Click(ByVal button As Button, Optional ByVal answer As DialogResult = DialogResult.OK) As String
        Return Answering(AddressOf button.PerformClick, Sub(f) f.DialogResult = answer)
    End Function

    ''' <summary>The exit test's child process: prints the document's path, then exits through 終了 (End stops it with code 0).</summary>
    Function Main() As Integer
        Dim form As Form1 = Shown()
        form.CommandPRINT.PerformClick()
        Console.WriteLine(form.TextFILE.Text)
        Console.Out.Flush()
        form.CommandCancel.PerformClick()
        Return 1
    End Function

End Module
