Imports AxSFW95Lib

''' <summary>One station for the CSFFaxList tests: two sent, one received and two queued faxes.</summary>
Public Class StationFixture
    Implements IDisposable

    ''' <summary>
    ''' Taken from SFW_STATION right after NewStation sets it, so each test's constructor can point
    ''' the variable back at this station after other tests have moved it.
    ''' </summary>
    Friend ReadOnly strDir As String
    Friend ReadOnly Host As New Form
    Friend ReadOnly Fax As New AxSTARFAX
    Friend ReadOnly FaxOneMore As New AxOneMore

    Public Sub New()
        ' Must run before strDir is read, since NewStation is what sets SFW_STATION to the new
        ' folder.
        NewStation(True)
        strDir = Environment.GetEnvironmentVariable("SFW_STATION")
        ' Both controls are sited on a shown form so that their ActiveX handles exist before any
        ' test calls them.
        Host.Controls.Add(Fax)
        Host.Controls.Add(FaxOneMore)
        Host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the host form also disposes the two controls it holds.
        Host.Dispose()
    End Sub
End Class

''' <summary>The station as seen when an entry goes between the count and the read: one more is counted than can be read.</summary>
<AxHost.Clsid("{682ea883-92c3-11cf-85cd-0000e8cd7025}")>
Public Class AxOneMore
    Inherits AxSTARFAX

    ''' <summary>
    ''' One index past the last real entry is counted, and reading it comes back as -1, which the
    ''' lister is expected to skip rather than add.
    ''' </summary>
    Public Overrides Function LogCount() As Short
        Return MyBase.LogCount() + 1S
    End Function

    Public Overrides Function QueCount() As Short
        Return MyBase.QueCount() + 1S
    End Function
End Class

Public Class CSFFaxListTests
    Implements IClassFixture(Of StationFixture)

    Private ReadOnly st As StationFixture

    Public Sub New(ByVal f As StationFixture)
        st = f
        Environment.SetEnvironmentVariable("SFW_STATION", f.strDir)
    End Sub

    ''' <summary>
    ''' Joins the send names in list order with single spaces; Trim drops the trailing space, so an
    ''' empty list gives an empty string.
    ''' </summary>
    Private Shared Function Names(ByVal List As Collection) As String
        Dim strNames As String = ""
        For Each FaxItem As CSFFaxItem In List
            strNames &= FaxItem.strSendName & " "
        Next
        Return strNames.Trim()
    End Function

    <Fact>
    Public Sub LogListMinusOneTakesAllNewestFirstAndFiltersByLogType()
        Dim All As New Collection, Sent As New Collection, Recv As New Collection
        ' A marker of -1 takes every entry, and the return value is the id of the last entry read.
        Dim lLast As Long = CSFFaxList.GetNewLogList(st.Fax, -1, All)
        CSFFaxList.GetNewLogList(st.Fax, -1, Sent, CSFFaxList.LOG_TYPE_SEND)
        CSFFaxList.GetNewLogList(st.Fax, -1, Recv, CSFFaxList.LOG_TYPE_RECEIVE)

        ' Three log entries: Tanaka and Suzuki sent and Recv received; the two queued faxes are
        ' not in the log.
        Assert.Equal(3, All.Count)
        Assert.Equal(CLng(st.Fax.LogReadEx(0)), All(1).lJobID)
        Assert.Equal(All(3).lJobID, lLast)
        ' Suzuki was sent after Tanaka, so newest first puts Suzuki before Tanaka.
        Assert.Equal("Suzuki Tanaka", Names(Sent))
        Dim Item As CSFFaxItem = Recv(1)
        Assert.Equal({1, 0, "Recv", ""}, New Object() {Item.iLogType, Item.iResult, Item.strSendName, Item.strTelNumber})
        Assert.True(IO.File.Exists(Item.strFileName))
        Assert.Equal(0, CType(Sent(1), CSFFaxItem).iLogType)
        Assert.Equal("06-3333-4444", CType(Sent(1), CSFFaxItem).strTelNumber)
    End Sub

    <Fact>
    Public Sub LogListTakesOnlyTheEntriesAfterTheMarkerId()
        Dim lNewest As Long = st.Fax.LogReadEx(0)
        Dim After As New Collection, NotFound As New Collection

        ' With the marker at index 0, only indexes 1 and 2 follow it, in the same newest-first
        ' order.
        CSFFaxList.GetNewLogList(st.Fax, lNewest, After)
        ' A marker matching no entry yields an empty list, not the whole log.
        CSFFaxList.GetNewLogList(st.Fax, 999, NotFound)

        Assert.Equal(2, After.Count)
        Assert.Equal(CLng(st.Fax.LogReadEx(1)), After(1).lJobID)
        Assert.Equal(CLng(st.Fax.LogReadEx(2)), After(2).lJobID)
        Assert.Equal(0, NotFound.Count)
        ' Without a list only the last id read comes back.
        Assert.Equal(CLng(st.Fax.LogReadEx(2)), CSFFaxList.GetNewLogList(st.Fax, lNewest))
    End Sub

    <Fact>
    Public Sub QueListMinusOneTakesAllAndTheMarkerStartsTheRest()
        Dim All As New Collection, After As New Collection
        st.Fax.LogReadEx(0)
        CSFFaxList.GetNewQueList(st.Fax, -1, All)
        ' Ito, queued last, is read first; using its id as the marker leaves only Sato.
        CSFFaxList.GetNewQueList(st.Fax, All(1).lJobID, After)

        Assert.Equal("Ito Sato", Names(All))
        Dim Item As CSFFaxItem = All(1)
        ' Queue entries are of the queue's type, whatever log entry was read before.
        Assert.Equal({CInt(CSFFaxList.LOG_TYPE_QUE), 0, "092-777-8888"}, New Object() {Item.iLogType, Item.iResult, Item.strTelNumber})
        Assert.True(IO.File.Exists(Item.strFileName))
        Assert.Equal("Sato", Names(After))
    End Sub

    <Fact>
    Public Sub MinusOneReadIsSkipped()
        Dim Logs As New Collection, Ques As New Collection

        ' The extra counted index reads as -1, which is still returned as the last id read.
        Assert.Equal(-1L, CSFFaxList.GetNewLogList(st.FaxOneMore, -1, Logs))
        Assert.Equal(-1L, CSFFaxList.GetNewQueList(st.FaxOneMore, -1, Ques))

        Assert.Equal(3, Logs.Count)
        Assert.Equal(2, Ques.Count)
    End Sub
End Class
