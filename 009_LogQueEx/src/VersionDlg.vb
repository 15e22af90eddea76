''' <summary>
''' When the dialog loads, it reads the running assembly's version and writes it into Label1.
''' </summary>
Public Class VersionDlg

    Private Sub Load_Form(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------
        'バージョン表示を設定
        '
        Dim myVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
        Label1.Text = "FAX情報表示のバージョン情報 " & myVersion.ToString()
    End Sub

End Class
