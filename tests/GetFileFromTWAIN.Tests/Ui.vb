Imports System.IO
Imports System.Reflection

''' <summary>
''' Test helper (linked also into ConvertStarFaxFile.Tests and ConvertFile.Tests): a form shown on a fresh
''' station folder; clicks whose handler opens a modal window (message box or file dialog), answered from
''' a timer as a user would; and the exit code of this test program run as a child process (its Main).
''' </summary>
Friend Module Ui

    Friend Function Shown(Of T As {Form, New})() As T
        Environment.SetEnvironmentVariable("SFW_STATION", Scratch())
        Shown = New T()
        Shown.Show()
        Application.DoEvents()
    End Function

    Friend Function Scratch() As String
        Scratch = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Scratch)
    End Function

    ''' <summary>Clicks the button; the modal window it opens is handed to answer. Returns the window's message (Nothing when none opened).</summary>
    Friend Function ClickAnswering(ByVal button As Button, ByVal answer As Action(Of Form)) As String
        Dim said As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal Then
                                           timer.Stop()
                                           Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           said = If(text Is Nothing, f.Text, CStr(text.GetValue(f)))
                                           answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        Return said
    End Function

    Friend Sub CloseIt(ByVal f As Form)
        f.Close()
    End Sub

    ''' <summary>Answers a file dialog: types the name and presses Open/Save.</summary>
    Friend Function Choose(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       If TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = name
                   Next
                   DirectCast(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Runs this test program (Main of the test class) as a child process; its exit code.</summary>
    Friend Function ChildExitCode() As Integer
        Dim child As Process = Process.Start(New ProcessStartInfo("mono", """" & New Uri(Assembly.GetExecutingAssembly().CodeBase).LocalPath & """") With {.UseShellExecute = False})
        If Not child.WaitForExit(60000) Then child.Kill()
        Return child.ExitCode
    End Function

End Module
