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

    ''' <summary>The exit test's child process: ① (the document's path printed), ③ with no number (a message), then 終了.</summary>
    Function Main() As Integer
        Return RunProgram(Of Form1)(Sub(form)
                                        Click(form.CommandPRINT)
                                        Console.WriteLine(form.TextFILE.Text)
                                        Console.Out.Flush()
                                        Click(form.CommandOK)
                                        form.CommandCancel.PerformClick()
                                    End Sub)
    End Function

End Module
