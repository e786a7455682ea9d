' Stand-in for the "3531" recorder SDK (lunLib.clsTxCam): its logs. The records are the lists
' SysLogs, AlarmLogs, EjLogs and MeetingLogs of the state file (TxCam.xml); each query is
' answered with its event from them.

Partial Public Class clsTxCam

    ''' <summary>The log page answers with the time range and count of all its records.</summary>
    Private Sub PageSelected(ByVal Page As enumDvrPageInfo)
        Select Case Page
            Case enumDvrPageInfo.enumLogPage
                Dim Times As New List(Of Date)
                Times.AddRange(_State.SysLogs.Select(Function(x) x.UtcTime))
                Times.AddRange(_State.AlarmLogs.Select(Function(x) x.UtcTime))
                Times.AddRange(_State.EjLogs.Select(Function(x) x.UtcTime))
                Times.AddRange(_State.MeetingLogs.Select(Function(x) x.UtcTime))
                Dim Range As New stDvrLogCount With {.TotalLogCount = Times.Count, .LogUtcStTime = Today, .LogUtcEndTime = Today}
                If Times.Count > 0 Then
                    Range.LogUtcStTime = Times.Min
                    Range.LogUtcEndTime = Times.Max
                End If
                ' Answered a moment later, as over the network: the page that asked is shown by then.
                Threading.ThreadPool.QueueUserWorkItem(Sub() RaiseEvent EvnDvrTotalLogRange(Me, Range))
            Case enumDvrPageInfo.PlayBack
                PlayStart()
        End Select
    End Sub

    ''' <summary>
    ''' The records of one log between the times that pass the filters: ChNo (from 1) and AlarmType
    ''' (1 sensor .. 4 tampering) for the alarm log, 0 meaning all; Keyword within the card number
    ''' or location of the card log. Each comes as its time and the record.
    ''' </summary>
    Private Function LogRecords(ByVal LogType As enumDvrLogType, ByVal StTime As Date, ByVal EndTime As Date, ByVal ChNo As Integer, ByVal AlarmType As Integer, ByVal Keyword As String) As List(Of KeyValuePair(Of Date, Object))
        Dim lst As New List(Of KeyValuePair(Of Date, Object))
        Select Case LogType
            Case enumDvrLogType.SysLog
                For Each x As stDvrSysLog In _State.SysLogs
                    lst.Add(New KeyValuePair(Of Date, Object)(x.UtcTime, x))
                Next
            Case enumDvrLogType.AlarmLog
                For Each x As stDvrAlarmLog In _State.AlarmLogs
                    If (ChNo = 0 OrElse x.ChNo = ChNo) AndAlso (AlarmType = 0 OrElse x.AlarmType = AlarmType) Then lst.Add(New KeyValuePair(Of Date, Object)(x.UtcTime, x))
                Next
            Case enumDvrLogType.EjLog
                For Each x As stDvrEjLog In _State.EjLogs
                    If Keyword = "" OrElse (x.CardNumber & vbTab & x.Location).Contains(Keyword) Then lst.Add(New KeyValuePair(Of Date, Object)(x.UtcTime, x))
                Next
            Case enumDvrLogType.MeetingLog
                For Each x As stDvrMeetingLog In _State.MeetingLogs
                    lst.Add(New KeyValuePair(Of Date, Object)(x.UtcTime, x))
                Next
        End Select
        lst.RemoveAll(Function(x) x.Key < StTime OrElse x.Key > EndTime)
        Return lst
    End Function

    ''' <summary>Counts the records of one log between the times; EvnDvrLogCount answers.</summary>
    Public Sub GetDvrLogCount(ByVal LogType As enumDvrLogType, ByVal StTime As Date, ByVal EndTime As Date, Optional ByVal ChNo As Integer = 0, Optional ByVal AlarmType As Integer = 0, Optional ByVal Keyword As String = "")
        If Not _IsLogin Then Exit Sub
        Dim Count As Integer = LogRecords(LogType, StTime, EndTime, ChNo, AlarmType, Keyword).Count
        RaiseEvent EvnDvrLogCount(Me, New stDvrLogCount With {.LogUtcStTime = StTime, .LogUtcEndTime = EndTime, .TotalLogCount = Count})
    End Sub

    ''' <summary>
    ''' Sends Count records of one log between the times, from the StartNo-th (from 1) in the order
    ''' Dir, with the log's own event.
    ''' </summary>
    Public Sub GetDvrLogByTimeRange(ByVal LogType As enumDvrLogType, ByVal StTime As Date, ByVal EndTime As Date, ByVal StartNo As Integer, ByVal Count As Integer, ByVal Dir As enumDvrLogDir, Optional ByVal ChNo As Integer = 0, Optional ByVal AlarmType As Integer = 0, Optional ByVal Keyword As String = "")
        If Not _IsLogin Then Exit Sub
        Dim lst As List(Of KeyValuePair(Of Date, Object)) = LogRecords(LogType, StTime, EndTime, ChNo, AlarmType, Keyword)
        Dim Ordered As IEnumerable(Of Object)
        If Dir = enumDvrLogDir.Desc Then
            Ordered = lst.OrderByDescending(Function(x) x.Key).Select(Function(x) x.Value)
        Else
            Ordered = lst.OrderBy(Function(x) x.Key).Select(Function(x) x.Value)
        End If
        Dim Page As List(Of Object) = Ordered.Skip(Math.Max(StartNo - 1, 0)).Take(Math.Max(Count, 0)).ToList
        Select Case LogType
            Case enumDvrLogType.SysLog
                RaiseEvent EvnDvrSysLog(Me, Page.Cast(Of stDvrSysLog).ToList)
            Case enumDvrLogType.AlarmLog
                RaiseEvent EvnDvrAlarmLog(Me, Page.Cast(Of stDvrAlarmLog).ToList)
            Case enumDvrLogType.EjLog
                RaiseEvent EvnDvrEjLog(Me, Page.Cast(Of stDvrEjLog).ToList)
            Case enumDvrLogType.MeetingLog
                RaiseEvent EvnDvrMeetingLog(Me, Page.Cast(Of stDvrMeetingLog).ToList)
        End Select
    End Sub
End Class
