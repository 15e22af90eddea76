Imports System.IO
Imports System.Reflection

''' <summary>
''' Test helper (linked also into ConvertStarFaxFile.Tests and ConvertFile.Tests): a form shown on a fresh
''' station folder; the answer to a file dialog (for Modal.Answering); and the exit code of this test
''' program run as a child process (its Main).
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
