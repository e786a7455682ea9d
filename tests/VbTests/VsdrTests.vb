Imports MiteTec.Net
Imports lunLib

''' <summary>
''' The VSDR recorder's jobs from the main screen's buttons, against the stand-in: live view, playback,
''' PTZ, snapshots, AVI export, setup, NCR log and login. The program's windows are modal: a timer
''' works each one while it is open.
''' </summary>
Public Class VsdrTests
    Implements IDisposable

    Private ReadOnly _Dir As String = FreshState("vsdrVsdrTests")
    Private ReadOnly _Forms As New List(Of Form)
    Private ReadOnly _Errors As New List(Of Exception)
    ''' <summary>The timers that work windows: one left waiting would work the next test's window.</summary>
    Private ReadOnly _Timers As New List(Of Timer)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each tmr As Timer In _Timers
            tmr.Dispose()
        Next
        For Each frm As Form In _Forms
            frm.Dispose()
        Next
    End Sub

    Private Shared Sub Pause(ByVal ms As Integer)
        WaitFor(Function() False, ms / 1000)
    End Sub

    Private Shared Function State() As clsVsdrState
        Return clsVsdrState.Load(clsVsdr.StateFile)
    End Function

    ''' <summary>The main control on a shown form, dialled to the VSDR recorder (a bare host).</summary>
    Private Function Connected(Optional ByVal Pwd As String = Nothing) As ucVsdrNet
        Dim host As New Form
        Dim uc As New ucVsdrNet
        host.Controls.Add(uc)
        _Forms.Add(host)
        host.Show()
        If Not IsNothing(Pwd) Then OnForm(Of frmPwd)(Sub(f)
                                                         f.txtPwd.Text = Pwd
                                                         f.btnOK.PerformClick()
                                                     End Sub)
        uc.btn_MouseUp(uc.btnConnect, Nothing)
        Dim pb As frmPhoneBook = Application.OpenForms.OfType(Of frmPhoneBook).Last
        pb.txtIP.Text = "127.0.0.1"
        pb.btnConnect.PerformClick()
        WaitFor(Function() uc.lblVsdrInfo.Text.Contains("VSDR-16") OrElse uc.lblVsdrInfo.Text.Contains("Login fail"))
        Return uc
    End Function

    ''' <summary>Works the first shown form of type T from a timer (it may be modal), then closes it.</summary>
    Private Sub OnForm(Of T As Form)(ByVal Body As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        _Timers.Add(tmr)
        AddHandler tmr.Tick, Sub()
                                 Dim f As T = Application.OpenForms.OfType(Of T).LastOrDefault(Function(x) x.Visible)
                                 If IsNothing(f) Then Exit Sub
                                 tmr.Stop()
                                 Try
                                     Body(f)
                                 Catch ex As Exception
                                     _Errors.Add(ex)
                                 End Try
                                 If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Closes the next message box and adds its text to Msgs.</summary>
    Private Sub OnMsgBox(ByVal Msgs As List(Of String))
        Dim tmr As New Timer With {.Interval = 50}
        _Timers.Add(tmr)
        AddHandler tmr.Tick, Sub()
                                 Dim f As Form = Application.OpenForms.OfType(Of Form).LastOrDefault(Function(x) x.GetType.Name = "MessageBoxForm" AndAlso x.Visible)
                                 If IsNothing(f) Then Exit Sub
                                 tmr.Stop()
                                 Msgs.Add(MessageText(f))
                                 f.Close()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Presses a main screen button and waits until the window it opens has been worked and closed.</summary>
    Private Sub Press(Of T As Form)(ByVal uc As ucVsdrNet, ByVal btn As Button, ByVal Body As Action(Of T))
        Dim done As Boolean = False
        OnForm(Of T)(Sub(f)
                         Body(f)
                         done = True
                     End Sub)
        uc.btn_MouseUp(btn, Nothing)
        Dim closed As Boolean = WaitFor(Function() (done OrElse _Errors.Count > 0) AndAlso Not Application.OpenForms.OfType(Of T).Any(Function(x) x.Visible), 30)
        If _Errors.Count > 0 Then Throw New Exception("in " & GetType(T).Name, _Errors(0))
        Assert.True(closed AndAlso done, GetType(T).Name & " not worked")
    End Sub

    Private Shared Function Invoke(ByVal obj As Object, ByVal Name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType.GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obj, args)
    End Function

    Private Shared Function FrameTime(ByVal Ch As Integer) As Date
        Return CDate(basPublic.myVsdr.GetSnap(Ch).Tag)
    End Function

    <Fact>
    Public Sub LiveView_SplitChannelAndFullScreen_AreRemembered()
        Dim uc As ucVsdrNet = Connected()

        Press(Of frmShow)(uc, uc.btnLive, Sub(f)
                                              Dim vs As vsdrShow = f.myVsdrShow
                                              Assert.True(WaitFor(Function() Not IsNothing(vs.Pics(15).Image) AndAlso vs.Lbls(15).Text = "16.CAM16"), "frames")
                                              vs.btnSplit(1).PerformClick()
                                              vs.btnCh(0).PerformClick()
                                              Assert.Equal(&HFFFEUI, basPublic.myVsdr.CurSelCh)
                                              Assert.False(vs.Pics(0).Parent.Visible)
                                              Assert.True(vs.Pics(4).Parent.Visible)
                                              Assert.False(vs.Pics(5).Parent.Visible)
                                              vs.Pic_DoubleClick(vs.Pics(2), EventArgs.Empty)
                                              Assert.True(basPublic.myVsdr.IsFullMode)
                                              Assert.Equal(4UI, basPublic.myVsdr.CurSelCh)
                                              vs.picFull.Image = Nothing
                                              Assert.True(WaitFor(Function() Not IsNothing(vs.picFull.Image)), "full frame")
                                              vs.Pic_DoubleClick(vs.picFull, EventArgs.Empty)
                                              Assert.False(basPublic.myVsdr.IsFullMode)
                                              vs.btnExit.PerformClick()
                                          End Sub)
        Assert.Equal(vsdrShow.enumSplitMode.SP4, clsAppIni.VsdrLastSplit)
        Assert.Equal(&HFFFEUI, clsAppIni.VsdrLastVdoSel)

        Press(Of frmShow)(uc, uc.btnLive, Sub(f)
                                              Assert.True(WaitFor(Function() frmShow.IsShow))
                                              Assert.Equal(vsdrShow.enumSplitMode.SP4, f.myVsdrShow.SplitMode)
                                              Assert.Equal(&HFFFEUI, f.myVsdrShow.VideoSelect)
                                          End Sub)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Playback_ButtonsSpeedAndSearch_MoveThePlayTime()
        Dim uc As ucVsdrNet = Connected()
        Dim mid As Date = Today.AddDays(-1).AddHours(12)

        Press(Of frmShow)(uc, uc.btnPlayBack, Sub(f)
                                                  Dim pc As frmPlayCtrl = Nothing
                                                  Assert.True(WaitFor(Function()
                                                                          pc = Application.OpenForms.OfType(Of frmPlayCtrl).FirstOrDefault
                                                                          Return Not IsNothing(pc)
                                                                      End Function))
                                                  ' It takes the mouse: Mono's modal grid has not disabled its window with the others.
                                                  Assert.True(GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {pc.Handle}).Enabled, "play control disabled")
                                                  Assert.Equal(Today.AddDays(-3), FrameTime(0))
                                                  pc.dtpQryTime.Value = mid
                                                  pc.btnSearch.PerformClick()
                                                  Assert.Equal(mid, FrameTime(0))
                                                  pc.btnForward.PerformClick()
                                                  Pause(300)
                                                  Dim t As Date = FrameTime(0)
                                                  Assert.InRange(t.Subtract(mid).TotalSeconds, 0.2, 2)
                                                  pc.btnFastBackward.PerformClick()
                                                  Pause(300)
                                                  Assert.InRange(FrameTime(0).Subtract(t).TotalSeconds, -20, -1.5)
                                                  pc.btnStop.PerformClick()
                                                  t = FrameTime(0)
                                                  Pause(200)
                                                  Assert.Equal(t, FrameTime(0))
                                                  ' 1 frame a second is a thirtieth of real time.
                                                  pc.cboSpeed.SelectedIndex = 0
                                                  Assert.Equal(30, basPublic.myVsdr.PlaySpeed)
                                                  pc.btnFastForward.PerformClick()
                                                  Pause(300)
                                                  Assert.InRange(FrameTime(0).Subtract(t).TotalSeconds, 0.01, 0.5)
                                                  Assert.Equal(Color.FromArgb(0, 192, 192), pc.btnFastForward.BackColor)
                                              End Sub)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Ptz_RightClickOnFullPtzCamera_MovesTheSelectedCamera()
        Dim st As clsVsdrState = State()
        st.CamPage.Setting(2)._FLAG_PTZTYPE_CAMERA = True
        st.Save(clsVsdr.StateFile)
        Dim uc As ucVsdrNet = Connected()

        Press(Of frmShow)(uc, uc.btnLive, Sub(f)
                                              Dim vs As vsdrShow = f.myVsdrShow
                                              Dim right As New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)
                                              vs.Pic_MouseClick(vs.Pics(1), right)
                                              Assert.Empty(Application.OpenForms.OfType(Of frmPtzCtrl))
                                              vs.Pic_DoubleClick(vs.Pics(2), EventArgs.Empty)
                                              Assert.Equal(clsVsdr.enumPlayMode.PTZ, basPublic.myVsdr.PlayMode)
                                              vs.Pic_MouseClick(vs.picFull, right)
                                              Dim ptz As frmPtzCtrl = Application.OpenForms.OfType(Of frmPtzCtrl).Single
                                              Dim btn As Button = ptz.btnPanRight
                                              Invoke(ptz, "btnPtzCtrl_MouseDown", btn, New MouseEventArgs(MouseButtons.Left, 1, btn.Width, 1, 0))
                                              Pause(250)
                                              Invoke(ptz, "btnPtzCtrl_MouseUp", btn, New MouseEventArgs(MouseButtons.Left, 1, btn.Width, 1, 0))
                                              ptz.cboCtrlCh.SelectedIndex = 4
                                              btn = ptz.btnZoomIn
                                              Invoke(ptz, "btnPtzCtrl_MouseDown", btn, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                                              Invoke(ptz, "btnPtzCtrl_MouseUp", btn, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                                          End Sub)
        st = State()
        Assert.InRange(st.PtzPos(2).Pan, 2, 10)
        Assert.Equal(0, st.PtzPos(2).Zoom)
        Assert.Equal(1, st.PtzPos(4).Zoom)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Snapshot_GivesEachChannelsFrame_AndSavesTheCheckedOnesAdjusted()
        Dim st As clsVsdrState = State()
        st.TotCh = 4
        st.Save(clsVsdr.StateFile)
        Dim uc As ucVsdrNet = Connected()
        Dim msgs As New List(Of String)

        Press(Of frmShow)(uc, uc.btnLive, Sub(f)
                                              f.myVsdrShow.btnSnap.PerformClick()
                                              Dim cap As frmCapture = Application.OpenForms.OfType(Of frmCapture).Single
                                              Assert.Equal(16, cap.lsvRecFile.Items.Count)
                                              Dim name As String = cap.lsvRecFile.Items(0).Text
                                              Assert.Matches("^ch1_\d{14}\.JPG$", name)
                                              Assert.InRange(Date.ParseExact(name.Substring(4, 14), "yyyyMMddHHmmss", Nothing), Now.AddSeconds(-5), Now)
                                              Assert.Equal("", cap.lsvRecFile.Items(4).Text & "")
                                              ' A slot without a picture takes the adjust and default buttons without harm.
                                              cap.lsvRecFile.Items(4).Selected = True
                                              Invoke(cap, "hscSaturation_Scroll", cap.hscBrightness, New ScrollEventArgs(ScrollEventType.EndScroll, 0))
                                              cap.btnDefault.PerformClick()
                                              cap.lsvRecFile.Items(4).Selected = False
                                              ' The first channel's picture is made brighter.
                                              cap.lsvRecFile.Items(0).Selected = True
                                              cap.hscBrightness.Value = 100
                                              Invoke(cap, "hscSaturation_Scroll", cap.hscBrightness, New ScrollEventArgs(ScrollEventType.EndScroll, 100))
                                              cap.txtExportPath.Text = _Dir
                                              cap.chkSelAll.Checked = True
                                              OnMsgBox(msgs)
                                              cap.btnOK.PerformClick()
                                              Assert.True(cap.IsDisposed)
                                              f.Close()
                                          End Sub)
        Assert.Equal({"Complete"}, msgs)
        Dim files() As String = IO.Directory.GetFiles(_Dir, "*.JPG").Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(p) p).ToArray
        Assert.Equal(4, files.Length)
        Using a As New Bitmap(IO.Path.Combine(_Dir, files(0))), b As New Bitmap(IO.Path.Combine(_Dir, files(1)))
            Assert.Equal(352, a.Width)
            Assert.True(a.GetPixel(300, 200).GetBrightness > b.GetPixel(300, 200).GetBrightness + 0.2)
        End Using
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub AviExport_RecPauseClose_WritesAviFilesAndPlayer()
        Dim uc As ucVsdrNet = Connected()
        basPublic.myVsdr.AviOutPath = _Dir

        Press(Of frmShow)(uc, uc.btnLive, Sub(f)
                                              f.myVsdrShow.VideoSelect = 3
                                              f.myVsdrShow.btnAvi.PerformClick()
                                              Dim avi As frmAviExpo = Application.OpenForms.OfType(Of frmAviExpo).Single
                                              Assert.Equal(_Dir, avi.txtAviOutPath.Text)
                                              avi.btnAviRec.PerformClick()
                                              Assert.Equal("2", avi.lblAviCameras.Text)
                                              Assert.True(WaitFor(Function() avi.lblAviFrames.Text = "2"), "frames " & avi.lblAviFrames.Text)
                                              avi.btnAviPause.PerformClick()
                                              Pause(1500)
                                              Assert.Equal("2", avi.lblAviFrames.Text)
                                              Assert.Equal("AviPause", avi.lblAviStatus.Text)
                                              avi.btnAviClose.PerformClick()
                                              f.Close()
                                          End Sub)
        Dim files() As String = IO.Directory.GetFiles(_Dir, "*.avi").Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(p) p).ToArray
        Assert.Equal(2, files.Length)
        Assert.StartsWith("ch1_", files(0))
        Assert.StartsWith("ch2_", files(1))
        Dim data() As Byte = IO.File.ReadAllBytes(IO.Path.Combine(_Dir, files(0)))
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(data, 0, 4))
        Assert.Equal(data.Length - 8, BitConverter.ToInt32(data, 4))
        Assert.Equal("AVI ", Text.Encoding.ASCII.GetString(data, 8, 4))
        Assert.Equal(2, BitConverter.ToInt32(data, 48))
        Assert.True(IO.File.Exists(IO.Path.Combine(_Dir, "AviPlayr.exe")))
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Setup_FillsCameraAndAdminTabs_CancelDropsTheChanges_AndOkKeepsThem()
        Dim st As clsVsdrState = State()
        st.LoginPwd = "1234"
        st.AdminPage.txt_Admin_PWD = "1234"
        With st.CamPage.Setting(0)
            .Schedule.Header.NumOfBlocks = 1
            .Schedule.Block(0).StartHour = 8
            .Schedule.Block(0).EndHour = 17
            .Schedule.Block(0).EndMinute = 30
            .Schedule.Weekday = 5
            .State(0).Mode = clsVsdr.enumRecMode.Schedule
            .State(0).Quality = clsVsdr.enumRecQuality.Best
            .State(0).Rate = 100
            ._FLAG_PTZTYPE_CAMERA = True
            .Color.Brightness = 100
        End With
        st.Save(clsVsdr.StateFile)
        Dim uc As ucVsdrNet = Connected("1234")
        Dim msgs As New List(Of String)

        Press(Of frmSetup)(uc, uc.btnSetup, Sub(f)
                                                Assert.True(WaitFor(Function() f.tabSetup.TabPages.Contains(f.pgAdmin)), "admin tab")
                                                f.txtCamName.Text = "Unsaved1"
                                                f.btnCancel.PerformClick()
                                            End Sub)
        Press(Of frmSetup)(uc, uc.btnSetup, Sub(f)
                                                Assert.True(WaitFor(Function() f.tabSetup.TabPages.Contains(f.pgAdmin)), "admin tab")
                                                Assert.Equal("01.CAM01", f.lstCam.Items(0))
                                                Assert.Equal("08:00-17:30", f.txtRecSchedule.Text)
                                                Assert.Equal("0,2", f.txtRecWeek.Text)
                                                Assert.Equal(0, f.cboRecMode.SelectedIndex)
                                                Assert.Equal(0, f.cboRecQuality.SelectedIndex)
                                                Assert.Equal("10 fps", f.cboRecSpeed.SelectedItem)
                                                Assert.Equal(Color.Lime, f.lblPtz.BackColor)
                                                Assert.Equal(100, f.udBri.SelectedItem)
                                                f.txtCamName.Text = "Gate"
                                                f.txtRecWeek.Text = "1,3"
                                                Invoke(f, "txtRecWeek_Validated", f.txtRecWeek, EventArgs.Empty)
                                                ' 220 fps is 4 ms a frame, which gives back 250 fps, beyond the list.
                                                f.cboAllRecSpeed.SelectedItem = "220 fps"
                                                Assert.Equal("200 fps", f.cboAllRecSpeed.SelectedItem)
                                                OnMsgBox(msgs)
                                                f.btnOK.PerformClick()
                                            End Sub)
        Assert.Single(msgs)
        st = State()
        Assert.Equal("Gate", st.CamPage.Setting(0).Info.txtCamName)
        Assert.Equal(10, st.CamPage.Setting(0).Schedule.Weekday)
        Assert.Equal(5, st.CamPage.Header.Info.Rate)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Setup_PasswordChangeChecksOldAndConfirm_AndSetTimeSendsTheTime()
        Dim st As clsVsdrState = State()
        st.LoginPwd = "1234"
        st.AdminPage.txt_Admin_PWD = "1234"
        st.Save(clsVsdr.StateFile)
        Dim uc As ucVsdrNet = Connected("1234")
        Dim msgs As New List(Of String)
        Dim stillOpen As Boolean

        Press(Of frmSetup)(uc, uc.btnSetup, Sub(f)
                                                Assert.True(WaitFor(Function() f.tabSetup.TabPages.Contains(f.pgAdmin)), "admin tab")
                                                f.tabSetup.SelectedTab = f.pgAdmin
                                                f.lstAdmin.SelectedIndex = 0
                                                OnForm(Of frmPwdSet)(Sub(p)
                                                                         p.txtOldPwd.Text = "0000"
                                                                         OnMsgBox(msgs)
                                                                         p.btnOK.PerformClick()
                                                                     End Sub)
                                                f.btnAdminRun.PerformClick()
                                                OnForm(Of frmPwdSet)(Sub(p)
                                                                         p.txtOldPwd.Text = "1234"
                                                                         p.txtNewPwd.Text = "5678"
                                                                         p.txtPwdConfirm.Text = "5679"
                                                                         p.btnOK.PerformClick()
                                                                         stillOpen = p.Visible
                                                                         p.txtPwdConfirm.Text = "5678"
                                                                         OnMsgBox(msgs)
                                                                         p.btnOK.PerformClick()
                                                                     End Sub)
                                                f.btnAdminRun.PerformClick()
                                                f.lstAdmin.SelectedIndex = 3
                                                OnForm(Of frmSetTime)(Sub(t)
                                                                          t.dtpVsdrDate.Value = Today.AddDays(1)
                                                                          t.dtpVsdrTime.Value = Now
                                                                          OnMsgBox(msgs)
                                                                          t.btnOK.PerformClick()
                                                                      End Sub)
                                                f.btnAdminRun.PerformClick()
                                                OnMsgBox(msgs)
                                                f.btnOK.PerformClick()
                                            End Sub)
        Assert.Equal({"舊密碼錯誤", "設定完成", "設定完成", "設定完成"}, msgs)
        Assert.True(stillOpen)
        st = State()
        Assert.Equal("5678", st.AdminPage.txt_Admin_PWD)
        Assert.InRange(st.ClockOffsetSec, 86390, 86401)
        Assert.InRange(FrameTime(0).Subtract(Now.AddDays(1)).TotalSeconds, -10, 1)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub NcrLog_QueryListsTheRecordsOfTheRangeAndCard()
        Dim st As clsVsdrState = State()
        For Each r As String() In {New String() {"0", "4000123456", "withdraw 100"}, New String() {"1", "4000999999", "deposit"}, New String() {"-400", "4000123456", "balance"}}
            st.NcrLogs.Add(New clsVsdr.stNcrLog With {.LogTime = Today.AddDays(CInt(r(0))).AddHours(1), .CardNo = r(1), .Info = r(2)})
        Next
        st.Save(clsVsdr.StateFile)
        Dim uc As ucVsdrNet = Connected()

        Press(Of frmNcrLog)(uc, uc.btnNcrLog, Sub(f)
                                                  OnForm(Of frmQryNcrLog)(Sub(q)
                                                                              q.cboQryLogType.SelectedIndex = 4
                                                                              q.txtNcrCardText.Text = "123"
                                                                              q.chkFuzzyComp.Checked = True
                                                                              q.btnOk.PerformClick()
                                                                          End Sub)
                                                  f.btnQry.PerformClick()
                                                  Assert.Equal(1, f.lsvLog.Items.Count)
                                                  Assert.Equal("withdraw 100", f.lsvLog.Items(0).SubItems(2).Text)
                                                  OnForm(Of frmQryNcrLog)(Sub(q)
                                                                              q.cboQryLogType.SelectedIndex = 4
                                                                              q.txtNcrCardText.Text = "123"
                                                                              q.btnOk.PerformClick()
                                                                          End Sub)
                                                  f.btnQry.PerformClick()
                                                  Assert.Equal(0, f.lsvLog.Items.Count)
                                              End Sub)
        Assert.False(frmNcrLog.IsShow)
        Assert.True(uc.btnNcrLog.Enabled)
        uc.Dispose()
    End Sub

    ''' <summary>The report types give the day, its week from Sunday, month, quarter and year.</summary>
    <Fact>
    Public Sub NcrLogQuery_ReportTypeSetsTheRange()
        Dim q As New frmQryNcrLog
        _Forms.Add(q)
        q.Show()
        Dim want() As String = {"2026/05/14 - 2026/05/14", "2026/05/10 - 2026/05/16", "2026/05/01 - 2026/05/31", "2026/04/01 - 2026/06/30", "2026/01/01 - 2026/12/31"}
        For i As Integer = 0 To 4
            q.cboQryLogType.SelectedIndex = i
            q.dtpStTime.Value = New Date(2026, 5, 14, 10, 0, 0)
            Assert.Equal(want(i), q.lblTimeRange.Text)
        Next
        Assert.Equal(New Date(2026, 1, 1), q.dtpStTime.Value)
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_ShowsLoginFail()
        Dim st As clsVsdrState = State()
        st.LoginPwd = "1234"
        st.Save(clsVsdr.StateFile)
        Dim msgs As New List(Of String)
        OnMsgBox(msgs)
        Dim uc As ucVsdrNet = Connected("0000")

        Assert.True(WaitFor(Function() msgs.Count = 1))
        Assert.Contains("Login fail, [ 127.0.0.1:6716 ]", msgs(0))
        Assert.Equal(msgs(0), uc.lblVsdrInfo.Text)
        uc.Dispose()
    End Sub
End Class
