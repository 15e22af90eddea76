Imports System.IO
Imports System.Reflection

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
        Dim said As String = Nothing
        Dim boxes As New List(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal AndAlso Not boxes.Contains(f) Then
                                           Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           said = If(text Is Nothing, f.Text, CStr(text.GetValue(f)))
                                           boxes.Add(f)
                                           f.DialogResult = answer
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            button.PerformClick()
        Finally
            timer.Dispose()
        End Try
        ' Disposed here: Mono's finalizer of an undisposed message box fails at process exit.
        boxes.ForEach(Sub(f) f.Dispose())
        Return said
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
