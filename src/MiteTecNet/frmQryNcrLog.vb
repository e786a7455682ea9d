''' <summary>
''' Turns a picked date and a period choice (day, week, month, quarter or year) into a first and
''' last day, kept in _StTime and _EndTime and shown in a label. A change to either the date picker
''' or the period list recomputes the range, then moves the picker to the range start.
''' </summary>
Public Class frmQryNcrLog

    Friend _StTime As DateTime = Now
    Friend _EndTime As DateTime = Now

    Private Sub frmQryNcrLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboQryLogType.SelectedIndex = 0
        dtpStTime.Value = Today

    End Sub

    Private Sub dtpStTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStTime.ValueChanged
        ShowTimeRange()

        ' Moving the picker to the range start raises ValueChanged once more, but recomputing from
        ' that start gives the same range and value, so it settles.
        dtpStTime.Value = _StTime
    End Sub

    Private Sub cboQryLogType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQryLogType.SelectedIndexChanged
        ShowTimeRange()

        dtpStTime.Value = _StTime
    End Sub

    ''' <summary>
    ''' The report's days from the picked date: that day, its week (from Sunday), month, quarter or
    ''' year; _StTime is the first day and _EndTime the last.
    ''' </summary>
    Private Sub ShowTimeRange()
        Dim d As DateTime = dtpStTime.Value.Date
        Select Case cboQryLogType.SelectedIndex
            Case 1
                ' DayOfWeek counts from Sunday as 0, so a Wednesday (3) steps back three days.
                _StTime = d.AddDays(-d.DayOfWeek)
                _EndTime = _StTime.AddDays(6)
            Case 2
                _StTime = New DateTime(d.Year, d.Month, 1)
                _EndTime = _StTime.AddMonths(1).AddDays(-1)
            Case 3
                ' Integer division finds the quarter's first month: August (8) gives (7 \ 3) * 3 +
                ' 1 = 7.
                _StTime = New DateTime(d.Year, ((d.Month - 1) \ 3) * 3 + 1, 1)
                _EndTime = _StTime.AddMonths(3).AddDays(-1)
            Case 4
                _StTime = New DateTime(d.Year, 1, 1)
                _EndTime = _StTime.AddYears(1).AddDays(-1)
            Case Else
                _StTime = d
                _EndTime = d
        End Select
        lblTimeRange.Text = String.Format("{0:yyyy/MM/dd} - {1:yyyy/MM/dd}", _StTime, _EndTime)
    End Sub

End Class
