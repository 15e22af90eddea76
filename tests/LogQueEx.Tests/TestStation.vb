Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh station folder (SFW_STATION) per test (the one before is removed), filled through AxSTARFAX on the fax station stand-in,
''' and the waiting and dialog closing that the form tests need.
''' </summary>
Friend Module TestStation

    Private strLastDir As String

    ''' <summary>
    ''' Points SFW_STATION at a new folder and queues two faxes (Sato, Ito) with the station stopped.
    ''' With blSent, two faxes (Tanaka, Suzuki) are first sent and one (Recv) received while it runs.
    ''' Returns the document file.
    ''' </summary>
    Friend Function NewStation(Optional ByVal blSent As Boolean = False) As String
        If strLastDir IsNot Nothing Then Directory.Delete(strLastDir, True)
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "LogQueEx" & Guid.NewGuid().ToString("N"))
        strLastDir = strDir
        Directory.CreateDirectory(Path.Combine(strDir, "inbox"))
        Environment.SetEnvironmentVariable("SFW_STATION", strDir)
        Dim strDoc As String = Path.Combine(strDir, "doc.tif")
        Using bmp As New Bitmap(64, 32)
            bmp.Save(strDoc, Imaging.ImageFormat.Tiff)
        End Using
        Using host As New Form, fax As New AxSFW95Lib.AxSTARFAX
            host.Controls.Add(fax)
            host.Show()
            If blSent Then
                fax.FaxSendEx("Tanaka", strDoc, "03-1111-2222", "")
                fax.FaxSendEx("Suzuki", strDoc, "06-3333-4444", "")
                File.Copy(strDoc, Path.Combine(strDir, "inbox", "Recv.tif"))
                fax.MonExec(1)
                Assert.True(WaitFor(Function() fax.LogCount() = 3))
                fax.MonExit()
            End If
            fax.FaxSendEx("Sato", strDoc, "011-555-6666", "")
            fax.FaxSendEx("Ito", strDoc, "092-777-8888", "")
        End Using
        Return strDoc
    End Function

    ''' <summary>Pumps the form's messages until the condition holds (true) or 15 seconds pass (false).</summary>
    Friend Function WaitFor(ByVal cond As Func(Of Boolean)) As Boolean
        Dim tEnd As Date = Now.AddSeconds(15)
        Do
            Application.DoEvents()
            If cond() Then Return True
            Thread.Sleep(50)
        Loop While Now < tEnd
        Return False
    End Function

End Module
