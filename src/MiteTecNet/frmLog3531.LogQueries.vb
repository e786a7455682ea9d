' Shows a device's system, alarm, EJ and meeting logs page by page in one tabbed form, working
' with the device object my3531 through request calls and the events it raises. Selecting a tab
' resets the count and selects the device's log page. The range event sets that tab's date pickers
' and clicks its query button; the query asks for a count, and the count event works out the page
' total and clicks the Pre button. The Pre/Next handlers then request one page, whose rows arrive
' in a per-type event that refills the grid. The count, current page, page total and rows-per-page
' fields are shared by all tabs, so they describe only the selected tab.
Imports System.Windows.Forms

Partial Public Class frmLog3531
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared across every instance of the form; FormClosed sets it back to False.
    ''' </summary>
    Public Shared IsShow As Boolean = False

    ''' <summary>
    ''' 此事件发生代表查询所有日志时间范围事件
    ''' </summary>
    Private Sub my3531_EvnDvrTotalLogRange(ByRef sender As lunLib.clsTxCam, ByVal LogCount As lunLib.clsTxCam.stDvrLogCount)
        Try
            ' Device events can arrive off the UI thread, so the handler re-runs itself through
            ' Invoke before touching controls. It borrows the count delegate type because both
            ' handlers share one signature.
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_my3531_EvnDvrLogCount(AddressOf my3531_EvnDvrTotalLogRange), New Object() {sender, LogCount})
                Return
            End If
            ' If the device reports an end before the start, the end becomes 23:59:59 today (or of
            ' the start day, if that is later), i.e. midnight of the next day minus one second.
            If LogCount.LogUtcEndTime < LogCount.LogUtcStTime Then
                Dim lastDay As DateTime = If(LogCount.LogUtcStTime.Date > DateTime.Today, LogCount.LogUtcStTime.Date, DateTime.Today)
                LogCount.LogUtcEndTime = lastDay.AddDays(1).AddSeconds(-1)
            End If
            ' Only the selected tab's pickers are changed, and only these four tab pages are
            ' handled; any other tab leaves the range unused.
            Select Case tabLog.SelectedTab.Name
                Case pgSysLog.Name
                    ' The bounds are set before Value because a DateTimePicker rejects a Value
                    ' outside MinDate..MaxDate.
                    dtpSysLogStTime.MinDate = LogCount.LogUtcStTime
                    dtpSysLogStTime.MaxDate = LogCount.LogUtcEndTime
                    dtpSysLogStTime.Value = LogCount.LogUtcStTime
                    dtpSysLogEndTime.MinDate = LogCount.LogUtcStTime
                    dtpSysLogEndTime.MaxDate = LogCount.LogUtcEndTime
                    dtpSysLogEndTime.Value = LogCount.LogUtcEndTime
                    ' Clicking the query button chains straight into a count request over the new
                    ' full range, so the first page appears without user input.
                    btnSysLogQry.PerformClick()
                Case pgAlarmLog.Name
                    dtpAlarmStTime.MinDate = LogCount.LogUtcStTime
                    dtpAlarmStTime.MaxDate = LogCount.LogUtcEndTime
                    dtpAlarmStTime.Value = LogCount.LogUtcStTime
                    dtpAlarmEndTime.MinDate = LogCount.LogUtcStTime
                    dtpAlarmEndTime.MaxDate = LogCount.LogUtcEndTime
                    dtpAlarmEndTime.Value = LogCount.LogUtcEndTime
                    btnAlarmQry.PerformClick()
                Case pgEjLog.Name
                    dtpEjLogStTime.MinDate = LogCount.LogUtcStTime
                    dtpEjLogStTime.MaxDate = LogCount.LogUtcEndTime
                    dtpEjLogStTime.Value = LogCount.LogUtcStTime
                    dtpEjLogEndTime.MinDate = LogCount.LogUtcStTime
                    dtpEjLogEndTime.MaxDate = LogCount.LogUtcEndTime
                    dtpEjLogEndTime.Value = LogCount.LogUtcEndTime
                    btnEjLogQry.PerformClick()
                Case pgMeetingLog.Name
                    dtpMeetingLogStTime.MinDate = LogCount.LogUtcStTime
                    dtpMeetingLogStTime.MaxDate = LogCount.LogUtcEndTime
                    dtpMeetingLogStTime.Value = LogCount.LogUtcStTime
                    dtpMeetingLogEndTime.MinDate = LogCount.LogUtcStTime
                    dtpMeetingLogEndTime.MaxDate = LogCount.LogUtcEndTime
                    dtpMeetingLogEndTime.Value = LogCount.LogUtcEndTime
                    btnMeetingLogQry.PerformClick()
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 此事件发生代表查询某个时间段的日志总数完成
    ''' </summary>
    Private Sub my3531_EvnDvrLogCount(ByRef sender As lunLib.clsTxCam, ByVal LogCount As lunLib.clsTxCam.stDvrLogCount)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_my3531_EvnDvrLogCount(AddressOf my3531_EvnDvrLogCount), New Object() {sender, LogCount})
                Return
            End If
            ' The count is stored before ChangePageCount, which reads it to size the pages.
            _LogCount = LogCount
            ChangePageCount()
            ' Pre is clicked rather than Next because the query has just set the page to 0, and
            ' Pre clamps at 0, so this loads the first page. With no logs, no page is requested
            ' and the grid stays as the query left it.
            If _LogCount.TotalLogCount > 0 Then
                Select Case tabLog.SelectedTab.Name
                    Case pgSysLog.Name
                        btnSysLogPre.PerformClick()
                    Case pgAlarmLog.Name
                        btnAlarmPre.PerformClick()
                    Case pgEjLog.Name
                        btnEjLogPre.PerformClick()
                    Case pgMeetingLog.Name
                        btnMeetingLogPre.PerformClick()
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 根据DataGridView的显示行数和日志总数，算出日志显示需要的总页数
    ''' </summary>
    Private Sub ChangePageCount()
        ' Without a held count there is nothing to page, and the labels are left as they are.
        If IsNothing(_LogCount) Then
            Return
        End If
        ' Reset first so a zero total leaves a page total of 0 for the labels and buttons that
        ' read it.
        _TotDispLogPage = 0
        Select Case tabLog.SelectedTab.Name
            Case pgSysLog.Name
                ' Rows that fit on a page equal the grid's display height less the header and one
                ' reserved row, divided by the row height. For example, a height of 250, a header
                ' of 25 and rows of 25 give (250-25-25)/25 = 8 rows.
                _DisplayedRowCount = (dgvSysLog.DisplayRectangle.Height - dgvSysLog.ColumnHeadersHeight - dgvSysLog.RowTemplate.Height) / dgvSysLog.RowTemplate.Height
                If _LogCount.TotalLogCount > 0 Then
                    ' Full pages plus one, e.g. 17 logs at 8 rows: 17\8 = 2, +1 = 3, and 17 Mod 8
                    ' = 1, so 3 pages stand.
                    _TotDispLogPage = _LogCount.TotalLogCount \ _DisplayedRowCount + 1
                    '恰好整除处理，如总行数是8行，每页显示4行，如果不处理，总页数为3，但实际
                    '应为2页，即8/4是恰好整除，需要减1
                    Dim dividesEvenly As Boolean = (_LogCount.TotalLogCount Mod _DisplayedRowCount = 0)
                    If dividesEvenly Then
                        _TotDispLogPage = _TotDispLogPage - 1
                    End If
                End If
                If _LogCount.TotalLogCount > 0 Then
                    ' Keeps the current page inside the new total, e.g. when a taller grid leaves
                    ' fewer pages. With 3 pages and the index at 4, it drops to 2 and the label
                    ' reads "3/3".
                    If _CurLogPage + 1 > _TotDispLogPage Then
                        _CurLogPage = _TotDispLogPage - 1
                    End If
                    lblSysLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
                Else
                    ' No logs reads "0/0" instead of "1/0".
                    lblSysLogCurPage.Text = "0/0"
                End If
            Case pgAlarmLog.Name
                _DisplayedRowCount = (dgvAlarmLog.DisplayRectangle.Height - dgvAlarmLog.ColumnHeadersHeight - dgvAlarmLog.RowTemplate.Height) / dgvAlarmLog.RowTemplate.Height
                If _LogCount.TotalLogCount > 0 Then
                    _TotDispLogPage = _LogCount.TotalLogCount \ _DisplayedRowCount + 1
                    '恰好整除处理，如总行数是8行，每页显示4行，如果不处理，总页数为3，但实际
                    '应为2页，即8/4是恰好整除，需要减1
                    Dim dividesEvenly As Boolean = (_LogCount.TotalLogCount Mod _DisplayedRowCount = 0)
                    If dividesEvenly Then
                        _TotDispLogPage = _TotDispLogPage - 1
                    End If
                End If
                If _LogCount.TotalLogCount > 0 Then
                    If _CurLogPage + 1 > _TotDispLogPage Then
                        _CurLogPage = _TotDispLogPage - 1
                    End If
                    lblAlarmLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage.ToString())
                Else
                    lblAlarmLogCurPage.Text = "0/0"
                End If
            Case pgEjLog.Name
                _DisplayedRowCount = (dgvEjLog.DisplayRectangle.Height - dgvEjLog.ColumnHeadersHeight - dgvEjLog.RowTemplate.Height) / dgvEjLog.RowTemplate.Height
                If _LogCount.TotalLogCount > 0 Then
                    _TotDispLogPage = _LogCount.TotalLogCount \ _DisplayedRowCount + 1
                    '恰好整除处理，如总行数是8行，每页显示4行，如果不处理，总页数为3，但实际
                    '应为2页，即8/4是恰好整除，需要减1
                    Dim dividesEvenly As Boolean = (_LogCount.TotalLogCount Mod _DisplayedRowCount = 0)
                    If dividesEvenly Then
                        _TotDispLogPage = _TotDispLogPage - 1
                    End If
                End If
                If _LogCount.TotalLogCount > 0 Then
                    If _CurLogPage + 1 > _TotDispLogPage Then
                        _CurLogPage = _TotDispLogPage - 1
                    End If
                    lblEjLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
                Else
                    lblEjLogCurPage.Text = "0/0"
                End If
            Case pgMeetingLog.Name
                _DisplayedRowCount = (dgvMeetingLog.DisplayRectangle.Height - dgvMeetingLog.ColumnHeadersHeight - dgvMeetingLog.RowTemplate.Height) / dgvMeetingLog.RowTemplate.Height
                If _LogCount.TotalLogCount > 0 Then
                    _TotDispLogPage = _LogCount.TotalLogCount \ _DisplayedRowCount + 1
                    '恰好整除处理，如总行数是8行，每页显示4行，如果不处理，总页数为3，但实际
                    '应为2页，即8/4是恰好整除，需要减1
                    Dim dividesEvenly As Boolean = (_LogCount.TotalLogCount Mod _DisplayedRowCount = 0)
                    If dividesEvenly Then
                        _TotDispLogPage = _TotDispLogPage - 1
                    End If
                End If
                If _LogCount.TotalLogCount > 0 Then
                    If _CurLogPage + 1 > _TotDispLogPage Then
                        _CurLogPage = _TotDispLogPage - 1
                    End If
                    lblMeetingLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
                Else
                    lblMeetingLogCurPage.Text = "0/0"
                End If
        End Select
    End Sub

    Private Sub btnSysLogQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSysLogQry.Click
        ' The grid is cleared before the connection check, so old rows vanish even when no request
        ' can be sent.
        dgvSysLog.Rows.Clear()
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        Dim dtStTime As DateTime, dtEndTime As DateTime
        dtStTime = dtpSysLogStTime.Value
        dtEndTime = dtpSysLogEndTime.Value
        ' A new query always restarts at the first page. The label keeps the previous page total
        ' until the count event recomputes it.
        _CurLogPage = 0
        lblSysLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
        ' Counting comes first; my3531_EvnDvrLogCount takes the reply, computes pages and requests
        ' the first page.
        my3531.GetDvrLogCount(lunLib.clsTxCam.enumDvrLogType.SysLog, dtStTime, dtEndTime)
    End Sub

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the sender's Name.
    ''' </summary>
    Private Sub btnSysLogNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSysLogNext.Click, btnSysLogPre.Click
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        Dim dtStTime As DateTime, dtEndTime As DateTime
        ' The pickers are read again here, so the page request uses whatever range they now show,
        ' while the page total still comes from the last count.
        dtStTime = dtpSysLogStTime.Value
        dtEndTime = dtpSysLogEndTime.Value
        Dim btn As Button
        btn = sender
        Select Case btn.Name
            Case btnSysLogPre.Name
                _CurLogPage -= 1
                If _CurLogPage < 0 Then
                    _CurLogPage = 0
                End If
                lblSysLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage.ToString())
                ' The start index is 1-based, e.g. page index 2 with 8 rows starts at 2*8+1 = 17.
                ' Desc asks the device for newest-first order.
                my3531.GetDvrLogByTimeRange(lunLib.clsTxCam.enumDvrLogType.SysLog, dtStTime, dtEndTime, _CurLogPage * _DisplayedRowCount + 1, _DisplayedRowCount, lunLib.clsTxCam.enumDvrLogDir.Desc)
            Case btnSysLogNext.Name
                _CurLogPage += 1
                ' Moves back when the new page would start at or past the total, e.g. 17 logs at 8
                ' rows: index 2 starts at 16 < 17 and stays, while index 3 starts at 24 and
                ' reverts to 2. The last page is then fetched again.
                If _CurLogPage * _DisplayedRowCount >= _LogCount.TotalLogCount Then
                    _CurLogPage -= 1
                End If
                lblSysLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage.ToString())
                my3531.GetDvrLogByTimeRange(lunLib.clsTxCam.enumDvrLogType.SysLog, dtStTime, dtEndTime, _CurLogPage * _DisplayedRowCount + 1, _DisplayedRowCount, lunLib.clsTxCam.enumDvrLogDir.Desc)
        End Select
    End Sub

    Private Sub my3531_EvnDvrSysLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As System.Collections.Generic.List(Of lunLib.clsTxCam.stDvrSysLog))
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_my3531_EvnDvrSysLog(AddressOf my3531_EvnDvrSysLog), New Object() {sender, lstLog})
                Return
            End If
            Dim i As Integer
            ' Each page replaces the grid's rows instead of adding to them.
            dgvSysLog.Rows.Clear()
            For i = 0 To lstLog.Count - 1
                ' Rows.Add() returns the new row's index, which gives the row whose cells are
                ' filled by column index.
                Dim DgRow As DataGridViewRow = dgvSysLog.Rows(dgvSysLog.Rows.Add())
                DgRow.Cells(colSysLogNo.Index).Value = lstLog.Item(i).LogNo
                DgRow.Cells(colSysLogTime.Index).Value = lstLog.Item(i).UtcTime.ToString("yyyy/MM/dd HH:mm:ss")
                DgRow.Cells(colSysLogUid.Index).Value = lstLog.Item(i).UserId
                DgRow.Cells(colSysLogEventId.Index).Value = lstLog.Item(i).EventId.ToString()
                DgRow.Cells(colSysLogActionId.Index).Value = lstLog.Item(i).ActionId.ToString()
                DgRow.Cells(colSysLogStateId.Index).Value = lstLog.Item(i).StateId.ToString()
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadLang()
        ' The grid headers and tab names take the texts of the hidden lblMsg labels.
        MultiLang.LoadLang(Me)
        ' lblMsg8 names the number column in the system, alarm and EJ grids. lblMsg14 and lblMsg15
        ' serve as start and end time in both the alarm and EJ grids.
        colSysLogNo.HeaderText = lblMsg8.Text
        colSysLogTime.HeaderText = lblMsg9.Text
        colSysLogUid.HeaderText = lblMsg10.Text
        colSysLogEventId.HeaderText = lblMsg11.Text
        colSysLogActionId.HeaderText = lblMsg12.Text
        colSysLogStateId.HeaderText = lblMsg13.Text
        colAlarmLogNo.HeaderText = lblMsg8.Text
        colAlarmStTime.HeaderText = lblMsg14.Text
        colAlarmType.HeaderText = lblMsg19.Text
        colAlarmCh.HeaderText = lblMsg20.Text
        colAlarmText.HeaderText = lblMsg21.Text
        colAlarmEndTime.HeaderText = lblMsg15.Text
        colAlarmConfirmTime.HeaderText = lblMsg22.Text
        colEjLogNo.HeaderText = lblMsg8.Text
        colEjStTime.HeaderText = lblMsg14.Text
        colEjEndTime.HeaderText = lblMsg15.Text
        colEjCardNumber.HeaderText = lblMsg23.Text
        colEjLocation.HeaderText = lblMsg24.Text
        pgSysLog.Text = lblMsg16.Text
        pgAlarmLog.Text = lblMsg17.Text
        pgEjLog.Text = lblMsg18.Text
    End Sub

    ''' <summary>
    ''' Must run before any request, or the replies have no handler; DelDvrLogEvents removes this
    ''' same set.
    ''' </summary>
    Private Sub AddDvrLogEvents()
        AddHandler my3531.EvnDvrTotalLogRange, AddressOf my3531_EvnDvrTotalLogRange
        AddHandler my3531.EvnDvrLogCount, AddressOf my3531_EvnDvrLogCount
        AddHandler my3531.EvnDvrSysLog, AddressOf my3531_EvnDvrSysLog
        AddHandler my3531.EvnDvrAlarmLog, AddressOf my3531_EvnDvrAlarmLog
        AddHandler my3531.EvnDvrEjLog, AddressOf my3531_EvnDvrEjLog
        AddHandler my3531.EvnDvrMeetingLog, AddressOf my3531_EvnDvrMeetingLog
    End Sub

    Private Sub DelDvrLogEvents()
        ' RemoveHandler needs the same AddressOf targets as AddDvrLogEvents to detach them, so the
        ' device no longer calls back into a closed form.
        RemoveHandler my3531.EvnDvrTotalLogRange, AddressOf my3531_EvnDvrTotalLogRange
        RemoveHandler my3531.EvnDvrLogCount, AddressOf my3531_EvnDvrLogCount
        RemoveHandler my3531.EvnDvrSysLog, AddressOf my3531_EvnDvrSysLog
        RemoveHandler my3531.EvnDvrAlarmLog, AddressOf my3531_EvnDvrAlarmLog
        RemoveHandler my3531.EvnDvrEjLog, AddressOf my3531_EvnDvrEjLog
        RemoveHandler my3531.EvnDvrMeetingLog, AddressOf my3531_EvnDvrMeetingLog
    End Sub

    Private Sub frmLog3531_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The close is reported before the connection check, so it is sent whether or not the
        ' device is connected.
        SendUserAction(lunLib.clsCopyDataInfo.enumUserActionType.osCloseDvrLog)
        If IsNothing(my3531) = False AndAlso my3531.IsConnected = True Then
            ' Mirrors AddDvrLogEvents in Load.
            DelDvrLogEvents()
            ' Puts the device back on its menu page after leaving the log page.
            my3531.SelectDvrPage(lunLib.clsTxCam.enumDvrPageInfo.Menu)
        End If
        IsShow = False
    End Sub

    ''' <summary>
    ''' The paging fields are shared by the tabs, so a newly shown tab asks for the log range
    ''' again; the range event sets that tab's times and starts its query.
    ''' </summary>
    Private Sub tabLog_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabLog.Selected
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) Then
            Exit Sub
        End If
        ' A fresh count with a zero total makes ChangePageCount show "0/0" on the new tab until
        ' the device replies.
        _LogCount = New lunLib.clsTxCam.stDvrLogCount
        ChangePageCount()
        ' No query is sent here; the range reply drives the rest of the chain.
        my3531.SelectDvrPage(lunLib.clsTxCam.enumDvrPageInfo.enumLogPage)
    End Sub

    Private Sub btnAlarmQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlarmQry.Click
        dgvAlarmLog.Rows.Clear()
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        ' Same reset as the system-log query, but the pickers are passed directly instead of
        ' through locals.
        _CurLogPage = 0
        lblAlarmLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
        ' Channel and type pass as their list index: 0 is ALL.
        my3531.GetDvrLogCount(lunLib.clsTxCam.enumDvrLogType.AlarmLog, dtpAlarmStTime.Value, dtpAlarmEndTime.Value, cboAlarmCh.SelectedIndex, cboAlarmType.SelectedIndex)
    End Sub

    Private Sub btnAlarmNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlarmNext.Click, btnAlarmPre.Click
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        ' A reference test on the sender picks the direction: Next gives True, and Pre gives
        ' False.
        NextPage(sender Is btnAlarmNext)
        lblAlarmLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage.ToString())
        ' Channel and type must match those of the count query, since the page total came from
        ' that count; changing the combos without querying again mixes filters.
        my3531.GetDvrLogByTimeRange(lunLib.clsTxCam.enumDvrLogType.AlarmLog, dtpAlarmStTime.Value, dtpAlarmEndTime.Value, _CurLogPage * _DisplayedRowCount + 1, _DisplayedRowCount, lunLib.clsTxCam.enumDvrLogDir.Desc, cboAlarmCh.SelectedIndex, cboAlarmType.SelectedIndex)
    End Sub

    Private Sub btnEjLogQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEjLogQry.Click
        dgvEjLog.Rows.Clear()
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        _CurLogPage = 0
        lblEjLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
        ' Only the EJ count is filtered by keyword, trimmed of surrounding spaces.
        ' btnEjLogNext_Click sends the same trimmed text so its pages match this count.
        my3531.GetDvrLogCount(lunLib.clsTxCam.enumDvrLogType.EjLog, dtpEjLogStTime.Value, dtpEjLogEndTime.Value, Keyword:=txtKeyword.Text.Trim)
    End Sub

    Private Sub btnEjLogNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEjLogNext.Click, btnEjLogPre.Click
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        NextPage(sender Is btnEjLogNext)
        lblEjLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage.ToString())
        ' Paging reuses the keyword box as it stands now, so editing it without querying again
        ' pages a different filter against the old total.
        my3531.GetDvrLogByTimeRange(lunLib.clsTxCam.enumDvrLogType.EjLog, dtpEjLogStTime.Value, dtpEjLogEndTime.Value, _CurLogPage * _DisplayedRowCount + 1, _DisplayedRowCount, lunLib.clsTxCam.enumDvrLogDir.Desc, Keyword:=txtKeyword.Text.Trim)
    End Sub

    Private Sub btnMeetingLogQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMeetingLogQry.Click
        dgvMeetingLog.Rows.Clear()
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        _CurLogPage = 0
        lblMeetingLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage)
        ' The meeting query sends no extra filter, only the type and the two picker times.
        my3531.GetDvrLogCount(lunLib.clsTxCam.enumDvrLogType.MeetingLog, dtpMeetingLogStTime.Value, dtpMeetingLogEndTime.Value)
    End Sub

    Private Sub btnMeetingLogNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMeetingLogNext.Click, btnMeetingLogPre.Click
        If IsNothing(my3531) OrElse (Not my3531.IsConnected) OrElse IsNothing(_LogCount) Then
            Exit Sub
        End If
        NextPage(sender Is btnMeetingLogNext)
        lblMeetingLogCurPage.Text = String.Format("{0}/{1}", _CurLogPage + 1, _TotDispLogPage.ToString())
        my3531.GetDvrLogByTimeRange(lunLib.clsTxCam.enumDvrLogType.MeetingLog, dtpMeetingLogStTime.Value, dtpMeetingLogEndTime.Value, _CurLogPage * _DisplayedRowCount + 1, _DisplayedRowCount, lunLib.clsTxCam.enumDvrLogDir.Desc)
    End Sub

    ''' <summary>
    ''' Steps the shared page index as btnSysLogNext_Click does: Pre stops at the first page, Next
    ''' steps back when the page would start at or past the total.
    ''' </summary>
    Private Sub NextPage(ByVal IsNext As Boolean)
        ' Next needs a held count, since the bound reads _LogCount.TotalLogCount; Pre needs only
        ' the page index.
        If IsNext Then
            _CurLogPage += 1
            If _CurLogPage * _DisplayedRowCount >= _LogCount.TotalLogCount Then
                _CurLogPage -= 1
            End If
        Else
            _CurLogPage -= 1
            If _CurLogPage < 0 Then
                _CurLogPage = 0
            End If
        End If
    End Sub

    Private Sub my3531_EvnDvrAlarmLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As System.Collections.Generic.List(Of lunLib.clsTxCam.stDvrAlarmLog))
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_my3531_EvnDvrAlarmLog(AddressOf my3531_EvnDvrAlarmLog), New Object() {sender, lstLog})
                Return
            End If
            ' Each page replaces the alarm grid's rows instead of adding to them.
            dgvAlarmLog.Rows.Clear()
            For i As Integer = 0 To lstLog.Count - 1
                Dim DgRow As DataGridViewRow = dgvAlarmLog.Rows(dgvAlarmLog.Rows.Add())
                With lstLog.Item(i)
                    DgRow.Cells(colAlarmLogNo.Index).Value = .LogNo
                    DgRow.Cells(colAlarmStTime.Index).Value = .UtcTime.ToString("yyyy/MM/dd HH:mm:ss")
                    ' The type code is its place in the type list (1 SENSOR .. 4 TAMPERING).
                    DgRow.Cells(colAlarmType.Index).Value = cboAlarmType.Items(.AlarmType).ToString
                    DgRow.Cells(colAlarmCh.Index).Value = .ChNo.ToString
                    DgRow.Cells(colAlarmText.Index).Value = .AlarmText
                    ' End and confirm times use the same fixed "yyyy/MM/dd HH:mm:ss" pattern as
                    ' the start, so all three columns line up as text.
                    DgRow.Cells(colAlarmEndTime.Index).Value = .EndTime.ToString("yyyy/MM/dd HH:mm:ss")
                    DgRow.Cells(colAlarmConfirmTime.Index).Value = .ConfirmTime.ToString("yyyy/MM/dd HH:mm:ss")
                End With
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub my3531_EvnDvrEjLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As System.Collections.Generic.List(Of lunLib.clsTxCam.stDvrEjLog))
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_my3531_EvnDvrEjLog(AddressOf my3531_EvnDvrEjLog), New Object() {sender, lstLog})
                Return
            End If
            ' Each page replaces the EJ grid's rows instead of adding to them.
            dgvEjLog.Rows.Clear()
            For i As Integer = 0 To lstLog.Count - 1
                Dim DgRow As DataGridViewRow = dgvEjLog.Rows(dgvEjLog.Rows.Add())
                With lstLog.Item(i)
                    DgRow.Cells(colEjLogNo.Index).Value = .LogNo
                    DgRow.Cells(colEjStTime.Index).Value = .UtcTime.ToString("yyyy/MM/dd HH:mm:ss")
                    DgRow.Cells(colEjEndTime.Index).Value = .EndTime.ToString("yyyy/MM/dd HH:mm:ss")
                    ' Card number and location are copied into the cells unformatted.
                    DgRow.Cells(colEjCardNumber.Index).Value = .CardNumber
                    DgRow.Cells(colEjLocation.Index).Value = .Location
                End With
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub my3531_EvnDvrMeetingLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As System.Collections.Generic.List(Of lunLib.clsTxCam.stDvrMeetingLog))
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_my3531_EvnDvrMeetingLog(AddressOf my3531_EvnDvrMeetingLog), New Object() {sender, lstLog})
                Return
            End If
            ' Each page replaces the meeting grid's rows instead of adding to them.
            dgvMeetingLog.Rows.Clear()
            For i As Integer = 0 To lstLog.Count - 1
                Dim DgRow As DataGridViewRow = dgvMeetingLog.Rows(dgvMeetingLog.Rows.Add())
                With lstLog.Item(i)
                    DgRow.Cells(colMeetingLogNo.Index).Value = .LogNo
                    DgRow.Cells(colMeetingLogConferenceName.Index).Value = .ConferenceName
                    DgRow.Cells(colMeetingLogChairman.Index).Value = .Chairman
                    DgRow.Cells(colMeetingLogStTime.Index).Value = .UtcTime.ToString("yyyy/MM/dd HH:mm:ss")
                    DgRow.Cells(colMeetingLogEndTime.Index).Value = .EndTime.ToString("yyyy/MM/dd HH:mm:ss")
                    ' Total time is end minus start as a TimeSpan in its default text, e.g.
                    ' 09:00:00 to 10:30:15 gives "01:30:15". A span over a day gains a "d."
                    ' prefix, and an end before the start gives a leading minus.
                    DgRow.Cells(colMeetingLogTotalTime.Index).Value = .EndTime.Subtract(.UtcTime).ToString
                    DgRow.Cells(colMeetingLogParticipants.Index).Value = .Participants
                End With
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
