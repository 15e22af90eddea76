Imports AxSFW95Lib

Public Class CSFFaxItem
    Public iLogType As Integer
    Public iResult As Integer
    Public strDateTime As String
    Public strSendName As String
    Public strTelNumber As String
    Public strFileName As String
    Public lJobID As Long
End Class


Public Class CSFFaxList
    Public Const LOG_TYPE_SEND As Short = 0
    Public Const LOG_TYPE_RECEIVE As Short = 1
    Public Const LOG_TYPE_QUE As Short = 9

    ''' <summary>
    ''' Adds to ItemArray each entry after the one whose job id equals lLastLogID, and only those of
    ''' LogType unless it is -1. Without ItemArray it only returns the id.
    ''' </summary>
    Public Shared Function GetNewLogList(ByVal StarFax As AxSTARFAX, ByVal lLastLogID As Long, Optional ByRef ItemArray As Collection = Nothing, _
        Optional ByVal LogType As Integer = -1) As Long

        Dim blAdded As Boolean
        Dim lJobID As Long
        Dim FaxItem As CSFFaxItem
        Dim i As Integer

        blAdded = False
        ' -1 takes every entry. An id that is never found adds nothing.
        If lLastLogID = -1 Then
            blAdded = True
        End If

        For i = 0 To (StarFax.LogCount - 1)
            lJobID = StarFax.LogReadEx(i)

            ' A read that returns -1 is skipped and does not count as the marker.
            If lJobID <> -1 Then
                If blAdded Then
                    'Create new log item object
                    FaxItem = New CSFFaxItem

                    If LogType = -1 Or LogType = StarFax.LogType Then
                        'Add fax status data to log item object
                        FaxItem.iLogType = StarFax.LogType
                        FaxItem.iResult = StarFax.LogResult
                        FaxItem.strDateTime = StarFax.LogDateTime
                        FaxItem.strSendName = StarFax.LogSendName
                        FaxItem.strTelNumber = StarFax.LogTelNumber
                        FaxItem.strFileName = StarFax.LogFileName
                        FaxItem.lJobID = lJobID

                        'Add new log item object to arraylist
                        If Not IsNothing(ItemArray) Then
                            ItemArray.Add(FaxItem)
                        End If
                    End If
                End If

                'Start adding any later logs (logs are only read in most recent to oldest order)
                If lJobID = lLastLogID Then
                    ' The marker entry itself is not added, because this is set only after the add
                    ' check.
                    blAdded = True
                End If
            End If
        Next i

        ' This is the id read at the last index. It is 0 for an empty log, and -1 if that last
        ' read returned -1.
        Return lJobID
    End Function

    Public Shared Function GetNewQueList(ByVal StarFax As AxSTARFAX, ByVal lLastLogID As Long, Optional ByRef ItemArray As Collection = Nothing) As Long
        Dim blAdded As Boolean
        Dim lJobID As Long
        Dim FaxItem As CSFFaxItem
        Dim i As Integer

        blAdded = False
        If lLastLogID = -1 Then
            blAdded = True
        End If

        For i = 0 To (StarFax.QueCount - 1)
            lJobID = StarFax.QueReadEx(i)

            If lJobID <> -1 Then
                If blAdded Then
                    'Create new queue item object
                    FaxItem = New CSFFaxItem

                    'Add fax status data to queue item object
                    FaxItem.iLogType = LOG_TYPE_QUE
                    ' Queue entries carry no result, so 0 is stored.
                    FaxItem.iResult = 0
                    FaxItem.strDateTime = StarFax.QueDateTime
                    FaxItem.strSendName = StarFax.QueSendName
                    FaxItem.strTelNumber = StarFax.QueTelNumber
                    FaxItem.strFileName = StarFax.QueFileName
                    FaxItem.lJobID = lJobID

                    'Add new queue item object to arraylist
                    If Not IsNothing(ItemArray) Then
                        ItemArray.Add(FaxItem)
                    End If
                End If

                'Start adding any later logs (logs are only read in most recent to oldest order)
                If lJobID = lLastLogID Then
                    blAdded = True
                End If
            End If
        Next i

        Return lJobID
    End Function
End Class
