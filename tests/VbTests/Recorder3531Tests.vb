Imports MiteTec.Net
Imports lunLib

''' <summary>
''' The 3531 recorder's jobs from the main screen against the stand-in (clsTxCam): page passwords,
''' the four log tabs, live view and playback with the play control, AVI export, panic alarms.
''' Modal windows are driven by a timer that ticks inside their loops.
''' </summary>
Public Class Recorder3531Tests
    Implements IDisposable

    Private ReadOnly _Dir As String = FreshState("vsdr3531Tests")
    Private ReadOnly _Forms As New List(Of Form)
    Private _Uc As ucVsdrNet

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not IsNothing(_Uc) Then _Uc.Dispose()
        For Each frm As Form In _Forms
            frm.Dispose()
        Next
        IO.Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>The main screen connected to the stand-in through the phone book, as a user dials it.</summary>
    Private Sub Connect(Optional ByVal st As clsTxCamState = Nothing)
        If Not IsNothing(st) Then st.Save(clsTxCam.StateFile)
        Dim host As New Form
        _Uc = New ucVsdrNet
        host.Controls.Add(_Uc)
        _Forms.Add(host)
        host.Show()
        _Uc.btn_MouseUp(_Uc.btnConnect, Nothing)
        Dim pb As frmPhoneBook = Application.OpenForms.OfType(Of frmPhoneBook).First
        pb.txtIP.Text = "127.0.0.1:34000"
        pb.btnConnect.PerformClick()
        Assert.True(WaitFor(Function() _Uc.lblVsdrInfo.Text.Contains("Successful connection")))
    End Sub

    Private Shared Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault
    End Function

    ''' <summary>
    ''' Runs start (which may open modal windows) while a timer calls tick until it returns True;
    ''' the timer gives up after 20 seconds and closes the windows it was driving.
    ''' </summary>
    Private Shared Function Drive(ByVal start As Action, ByVal tick As Func(Of Boolean)) As Boolean
        Dim done As Boolean = False, st As Date = Now
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 If done Then Exit Sub
                                 If tick() Then
                                     done = True
                                 ElseIf Now.Subtract(st).TotalSeconds > 20 Then
                                     For Each f As Form In Application.OpenForms.OfType(Of Form).Where(Function(x) TypeOf x Is frmLive3531 OrElse TypeOf x Is frmLog3531 OrElse TypeOf x Is frmSetup3531 OrElse TypeOf x Is frmPwd).ToList
                                         f.Close()
                                     Next
                                 End If
                             End Sub
        tmr.Start()
        start()
        WaitFor(Function() done, 25)
        tmr.Dispose()
        Return done
    End Function

    ''' <summary>The password prompt of a main screen button, answered with Pwd.</summary>
    Private Sub PressWithPwd(ByVal btn As Button, ByVal Pwd As String)
        Dim answered As Boolean = False
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim p As frmPwd = Open(Of frmPwd)()
                                 If IsNothing(p) OrElse answered Then Exit Sub
                                 answered = True
                                 tmr.Stop()
                                 p.txtPwd.Text = Pwd
                                 p.btnOK.PerformClick()
                             End Sub
        tmr.Start()
        _Uc.btn_MouseUp(btn, Nothing)
        tmr.Dispose()
    End Sub

    ''' <summary>The text of an open message box (Mono's MessageBoxForm), which is then closed.</summary>
    Private Shared Function TakeMessage() As String
        Dim box As Form = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "MessageBoxForm")
        If IsNothing(box) Then Return Nothing
        Dim txt As String = MessageText(box)
        box.Close()
        Return txt
    End Function

    <Fact>
    Public Sub PagePassword_GoodOpensLiveAndLog_WrongShowsMessageSendsLoginFailed_ThenLocks()
        Connect()
        Dim frames As Boolean = False, wasShown As Boolean = False
        Assert.True(Drive(Sub() PressWithPwd(_Uc.btnLive, "1111"),
                          Function()
                              Dim live As frmLive3531 = Open(Of frmLive3531)()
                              If IsNothing(live) Then Return False
                              wasShown = frmLive3531.IsShow
                              Dim pics = live.tlpVideo.Controls.OfType(Of PictureBox).ToList
                              If pics.Count <> 16 OrElse pics.Any(Function(p) IsNothing(p.Image)) Then Return False
                              frames = CDate(pics(0).Image.Tag) > Now.AddSeconds(-5)
                              live.Close()
                              Return True
                          End Function))
        Assert.True(wasShown)
        Assert.True(frames, "live frames")
        Assert.False(frmLive3531.IsShow)
        Assert.Null(basPublic.my3531.PicBox(0))
        Assert.True(Drive(Sub() PressWithPwd(_Uc.btnNcrLog, "8888"),
                          Function()
                              Dim frm As frmLog3531 = Open(Of frmLog3531)()
                              If IsNothing(frm) OrElse frm.dgvSysLog.Rows.Count = 0 Then Return False
                              frm.Close()
                              Return True
                          End Function), "log window")

        basPublic._APP_PID = Process.GetCurrentProcess().Id
        Dim inbox As String = IO.Path.Combine(clsAPI.CopyDataFolder, basPublic._APP_PID.ToString)
        If IO.Directory.Exists(inbox) Then IO.Directory.Delete(inbox, True)
        Dim msgs As New List(Of String)
        For i As Integer = 1 To 3
            Assert.True(Drive(Sub() PressWithPwd(_Uc.btnPlayBack, "0000"),
                              Function()
                                  Dim m As String = TakeMessage()
                                  If IsNothing(m) Then Return False
                                  msgs.Add(m)
                                  Return True
                              End Function))
        Next
        basPublic._APP_PID = 0
        Assert.Equal({"Password Failed, ErrCount(1)", "Password Failed, ErrCount(2)", "System Ban, ErrCount(3)"}, msgs.ToArray)
        Assert.Null(Open(Of frmLive3531)())
        Dim info As clsCopyDataInfo.stUserActionInfo
        Using fs As IO.FileStream = IO.File.OpenRead(IO.Directory.GetFiles(inbox, "*.cds").OrderBy(Function(f) f).First)
            info = CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), clsCopyDataInfo.stUserActionInfo)
        End Using
        Assert.Equal(clsCopyDataInfo.enumUserActionType.LoginFailed, info.LogType)
    End Sub

    ''' <summary>Each tab: its query fills the first page (newest first), Next the rest; filters narrow the alarm and card logs.</summary>
    <Fact>
    Public Sub LogTabs_QueryAndPage_WithFilters()
        Connect()
        Dim frm As New frmLog3531
        _Forms.Add(frm)
        frm.Show()
        Dim tabs = {New With {.Pg = frm.pgSysLog, .Dgv = frm.dgvSysLog, .Lbl = frm.lblSysLogCurPage, .NextBtn = frm.btnSysLogNext},
                    New With {.Pg = frm.pgAlarmLog, .Dgv = frm.dgvAlarmLog, .Lbl = frm.lblAlarmLogCurPage, .NextBtn = frm.btnAlarmNext},
                    New With {.Pg = frm.pgEjLog, .Dgv = frm.dgvEjLog, .Lbl = frm.lblEjLogCurPage, .NextBtn = frm.btnEjLogNext},
                    New With {.Pg = frm.pgMeetingLog, .Dgv = frm.dgvMeetingLog, .Lbl = frm.lblMeetingLogCurPage, .NextBtn = frm.btnMeetingLogNext}}
        For Each t In tabs
            frm.tabLog.SelectedTab = t.Pg
            Assert.True(WaitFor(Function() t.Dgv.Rows.Count > 0), t.Pg.Name)
            Dim n1 As Integer = t.Dgv.Rows.Count
            Assert.True(n1 < 30)
            Assert.Equal("1/2", t.Lbl.Text)
            Assert.Equal("1", t.Dgv.Rows(0).Cells(0).Value.ToString)
            t.NextBtn.PerformClick()
            Assert.Equal("2/2", t.Lbl.Text)
            Assert.Equal(30 - n1, t.Dgv.Rows.Count)
            Assert.Equal((n1 + 1).ToString, t.Dgv.Rows(0).Cells(0).Value.ToString)
        Next

        frm.tabLog.SelectedTab = frm.pgAlarmLog
        Assert.True(WaitFor(Function() frm.lblAlarmLogCurPage.Text = "1/2"))
        frm.cboAlarmCh.SelectedIndex = 2
        frm.btnAlarmQry.PerformClick()
        Assert.Equal({"1", "17"}, frm.dgvAlarmLog.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).ToArray)
        Assert.Equal("MOTION", frm.dgvAlarmLog.Rows(0).Cells(frm.colAlarmType.Index).Value)
        frm.cboAlarmCh.SelectedIndex = 0
        frm.cboAlarmType.SelectedIndex = 4
        frm.btnAlarmQry.PerformClick()
        Assert.Equal("1/1", frm.lblAlarmLogCurPage.Text)
        Assert.True(frm.dgvAlarmLog.Rows.Cast(Of DataGridViewRow).All(Function(r) r.Cells(frm.colAlarmType.Index).Value = "TAMPERING"))
        Assert.Equal(7, frm.dgvAlarmLog.Rows.Count)

        frm.tabLog.SelectedTab = frm.pgEjLog
        Assert.True(WaitFor(Function() frm.lblEjLogCurPage.Text = "1/2"))
        frm.txtKeyword.Text = "4000123400000007"
        frm.btnEjLogQry.PerformClick()
        Assert.Equal(1, frm.dgvEjLog.Rows.Count)
        Assert.Equal("7", frm.dgvEjLog.Rows(0).Cells(0).Value.ToString)

        frm.Close()
        Assert.False(frmLog3531.IsShow)
    End Sub

    ''' <summary>
    ''' PLAY BACK opens the playback window and its play control at the start of the recorded range;
    ''' forward play, a frame step and a time search move the pictures' time.
    ''' </summary>
    <Fact>
    Public Sub Playback_OpensWithPlayControl_AndPlayActionsMoveTheTime()
        Dim st As clsTxCamState = clsTxCamState.Load(clsTxCam.StateFile)
        Connect()
        Dim times As New List(Of String), step_ As Integer = 0, t0 As Date
        Dim ok As Boolean = Drive(Sub() PressWithPwd(_Uc.btnPlayBack, "2222"),
                                  Function()
                                      Dim pc As frmPlayCtrl = Open(Of frmPlayCtrl)()
                                      Dim live As frmLive3531 = Open(Of frmLive3531)()
                                      If IsNothing(pc) OrElse IsNothing(live) Then Return False
                                      Select Case step_
                                          Case 0
                                              times.Add(pc.lblFrameTime.Text)
                                              t0 = Now
                                              pc.btnForward.PerformClick()
                                              step_ = 1
                                          Case 1
                                              If pc.lblFrameTime.Text = times(0) Then Return False
                                              pc.btnStop.PerformClick()
                                              step_ = 2
                                          Case 2
                                              times.Add(pc.lblFrameTime.Text)
                                              pc.btnNextFrame.PerformClick()
                                              times.Add(pc.lblFrameTime.Text)
                                              pc.dtpQryTime.Value = st.RecStart.AddHours(5)
                                              pc.btnSearch.PerformClick()
                                              times.Add(pc.lblFrameTime.Text)
                                              step_ = 3
                                          Case 3
                                              Dim pic As PictureBox = live.tlpVideo.Controls.OfType(Of PictureBox).First
                                              If IsNothing(pic.Image) OrElse CDate(pic.Image.Tag) <> st.RecStart.AddHours(5) Then Return False
                                              live.Close()
                                              Return True
                                      End Select
                                      Return False
                                  End Function)
        Assert.True(ok, String.Join(" | ", times))
        Dim fmt As String = "yyyy/MM/dd HH:mm:ss.fff"
        Assert.Equal(st.RecStart.ToString(fmt), times(0))
        Dim played As Date = Date.ParseExact(times(1), fmt, Nothing)
        Assert.True(played > st.RecStart AndAlso played <= st.RecStart.AddSeconds(Now.Subtract(t0).TotalSeconds + 1), times(1))
        Assert.Equal(played.AddSeconds(1 / 30).ToString(fmt), times(2))
        Assert.Equal(st.RecStart.AddHours(5).ToString(fmt), times(3))
        Assert.Null(Open(Of frmPlayCtrl)())
    End Sub

    ''' <summary>REC, wait, CLOSE in the playback window's AVI export: one Motion-JPEG AVI a channel; IV50 adds the player.</summary>
    <Fact>
    Public Sub AviExport_WritesAnAviPerChannel_AndIV50ThePlayer()
        Connect()
        basPublic.my3531.AviOutPath = _Dir
        Dim camerasAndStatus As String = "", step_ As Integer = 0
        Dim ok As Boolean = Drive(Sub() PressWithPwd(_Uc.btnPlayBack, "2222"),
                                  Function()
                                      Dim live As frmLive3531 = Open(Of frmLive3531)()
                                      If IsNothing(live) OrElse Not frmLive3531.IsShow Then Return False
                                      Dim avi As frmAviExpo = Open(Of frmAviExpo)()
                                      Select Case step_
                                          Case 0
                                              live.btnAvi.PerformClick()
                                              avi = Open(Of frmAviExpo)()
                                              avi.rdoIV50.Checked = True
                                              avi.btnAviRec.PerformClick()
                                              step_ = 1
                                          Case 1
                                              Dim n As Integer
                                              If Not Integer.TryParse(avi.lblAviFrames.Text, n) OrElse n < 2 Then Return False
                                              camerasAndStatus = avi.lblAviCameras.Text & " " & avi.lblAviStatus.Text
                                              avi.btnAviClose.PerformClick()
                                              live.Close()
                                              Return True
                                      End Select
                                      Return False
                                  End Function)
        Assert.True(ok)
        Assert.Equal("16 AviRec", camerasAndStatus)
        Dim files() As String = IO.Directory.GetFiles(IO.Path.Combine(_Dir, "IV50"), "*.avi")
        Assert.Equal(16, files.Length)
        Assert.True(IO.File.Exists(IO.Path.Combine(_Dir, "IV50", "AviPlayr.exe")))
        Dim data() As Byte = IO.File.ReadAllBytes(files.OrderBy(Function(f) f).First)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(data, 0, 4))
        Assert.Equal(data.Length - 8, BitConverter.ToInt32(data, 4))
        Assert.Equal("AVI ", Text.Encoding.ASCII.GetString(data, 8, 4))
        Assert.True(BitConverter.ToInt32(data, 48) >= 2, "frames in avih")
        Assert.Contains("idx1", Text.Encoding.ASCII.GetString(data))
    End Sub

    ''' <summary>Panic alarms on two channels open one window each with the channel's picture, kept after LIVE and SETUP; closing frees the channel.</summary>
    <Fact>
    Public Sub PanicAlarm_OpensOneWindowPerChannel()
        Dim st As clsTxCamState = clsTxCamState.Load(clsTxCam.StateFile)
        st.Alarms.Add(New clsTxCam.stNotifyAlarmState With {.ChNo = 1, .AlarmType = clsTxCam.enumAlarmType.Panic, .IsAlarm = True})
        st.Alarms.Add(New clsTxCam.stNotifyAlarmState With {.ChNo = 3, .AlarmType = clsTxCam.enumAlarmType.Panic, .IsAlarm = True})
        st.Alarms.Add(New clsTxCam.stNotifyAlarmState With {.ChNo = 3, .AlarmType = clsTxCam.enumAlarmType.Panic, .IsAlarm = True})
        Connect(st)
        Assert.True(WaitFor(Function() basPublic.dicPanicCH.Count = 2))
        Dim frm As frmPanicAlarm = basPublic.dicPanicCH(3)
        Assert.True(frm.Visible)
        Assert.Contains("CH4", frm.Text)
        Assert.True(WaitFor(Function() Not IsNothing(frm.picPanic.Image)))
        Assert.Same(frm.picPanic, basPublic.my3531.PicBox(3))
        ' LIVE and SETUP take every channel's picture; closing them gives the panic windows theirs back.
        For Each btn As Button In {_Uc.btnLive, _Uc.btnSetup}
            Assert.True(Drive(Sub() PressWithPwd(btn, If(btn Is _Uc.btnLive, "1111", "8888")),
                              Function()
                                  If Not frmLive3531.IsShow AndAlso Not frmSetup3531.IsShow Then Return False
                                  Application.OpenForms.OfType(Of Form).First(Function(x) TypeOf x Is frmLive3531 OrElse TypeOf x Is frmSetup3531).Close()
                                  Return True
                              End Function))
            frm.picPanic.Image = Nothing
            Assert.True(WaitFor(Function() Not IsNothing(frm.picPanic.Image)), "panic picture after " & btn.Name)
        Next
        frm.Close()
        Assert.False(basPublic.dicPanicCH.ContainsKey(3))
        Assert.Null(basPublic.my3531.PicBox(3))
        basPublic.dicPanicCH(1).Close()
        Assert.Empty(basPublic.dicPanicCH)
    End Sub

    ''' <summary>
    ''' The recorder's changes while connected reach the main screen: alarms on (a panic opens its
    ''' window) and off, temperature, disks; playback in use refuses PLAY BACK; a new port drops the connection.
    ''' </summary>
    <Fact>
    Public Sub StateFileChanges_WhileConnected_ReachTheViewer()
        Connect()
        Dim st As clsTxCamState = clsTxCamState.Load(clsTxCam.StateFile)
        st.Alarms.Add(New clsTxCam.stNotifyAlarmState With {.ChNo = 2, .AlarmType = clsTxCam.enumAlarmType.Panic, .IsAlarm = True})
        st.Alarms.Add(New clsTxCam.stNotifyAlarmState With {.ChNo = 5, .AlarmType = clsTxCam.enumAlarmType.Sensor, .IsAlarm = True})
        st.Temperature = 45
        st.Disks(1) = New clsTxCam.stHddMgrInfo With {.HD_ID = 1, .Disk_ID = "SATA-1", .SizeGB = 2000, .UsedGB = 1500, .HddStatus = "FAIL"}
        st.PlayBackInUse = True
        st.Save(clsTxCam.StateFile)
        Assert.True(WaitFor(Function() basPublic.dicPanicCH.ContainsKey(2) AndAlso _Uc.picSensor5.Visible AndAlso _Uc.lblTemper.Text = "45 (℃)" AndAlso _Uc.lblHddState1.Text = "FAIL"))
        basPublic.dicPanicCH(2).Close()
        Assert.Equal(Color.Red, _Uc.btnAlarm5.BackColor)

        Dim msg As String = Nothing
        Assert.True(Drive(Sub() PressWithPwd(_Uc.btnPlayBack, "2222"), Function()
                                                                           msg = TakeMessage()
                                                                           Return Not IsNothing(msg)
                                                                       End Function))
        Assert.Equal("Local Playback is currently in use", msg)
        Assert.Null(Open(Of frmLive3531)())

        st.Alarms.RemoveAt(1)
        st.Save(clsTxCam.StateFile)
        Assert.True(WaitFor(Function() Not _Uc.picSensor5.Visible))
        Assert.Equal(Color.Silver, _Uc.btnAlarm5.BackColor)
        st.Port = 34001
        st.Save(clsTxCam.StateFile)
        Assert.True(WaitFor(Function() IsNothing(basPublic.my3531)))
        Assert.Contains("Disconnect, DVR-3531", _Uc.lblVsdrInfo.Text)
    End Sub
End Class
