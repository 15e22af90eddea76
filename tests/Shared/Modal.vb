Imports System.Reflection

''' <summary>
''' Test helper linked into the VB test projects: runs a click or call whose handler opens modal windows
''' (message boxes, dialogs) and answers each from a timer, as a user would.
''' </summary>
Friend Module Modal

    ''' <summary>
    ''' Runs the action; each modal window it opens is handed to answer (by default closed). Returns the
    ''' first one's message: a message box's text, else the window's title and its controls' texts
    ''' (Nothing when none opened).
    ''' </summary>
    Friend Function Answering(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As String
        Dim said As String = Nothing
        Dim seen As New List(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms
                                           If f.Modal AndAlso Not seen.Contains(f) Then
                                               seen.Add(f)
                                               If said Is Nothing Then said = Message(f)
                                               If answer Is Nothing Then f.Close() Else answer(f)
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        ' Message boxes are disposed here: Mono's finalizer of an undisposed one fails at process exit.
        seen.FindAll(Function(f) MessageField(f) IsNot Nothing).ForEach(Sub(f) f.Dispose())
        Return said
    End Function

    Private Function Message(ByVal f As Form) As String
        Dim text As FieldInfo = MessageField(f)
        If text IsNot Nothing Then Return CStr(text.GetValue(f))
        Message = f.Text
        For Each c As Control In f.Controls
            Message &= vbLf & c.Text
        Next
    End Function

    Private Function MessageField(ByVal f As Form) As FieldInfo
        Return f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

End Module
