''' <summary>
''' Test helper linked into the test programs whose exit test runs them as a child process: the program
''' through its own entry point (My.Application, its startup form). Scratch() is the project's own (Ui.vb).
''' </summary>
Friend Module ChildProgram

    ''' <summary>The child's exit code once the program's entry point has come back (End would stop it with 0 first).</summary>
    Friend Const Returned As Integer = 3

    ''' <summary>Runs the program on a fresh station folder; once its startup form is up, hands it to use. Returns Returned.</summary>
    Friend Function RunProgram(Of T As Form)(ByVal use As Action(Of T)) As Integer
        Environment.SetEnvironmentVariable("SFW_STATION", Scratch())
        Dim started As EventHandler = Nothing
        started = Sub()
                      RemoveHandler Application.Idle, started
                      use(DirectCast(Application.OpenForms(0), T))
                  End Sub
        AddHandler Application.Idle, started
        GetType(T).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        Return Returned
    End Function

End Module
