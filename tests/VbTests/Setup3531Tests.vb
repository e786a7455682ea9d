Imports MiteTec.Net
Imports lunLib

''' <summary>
''' The 3531 recorder's setup screen (frmSetup3531) against the recorder stand-in, opened as the
''' phone book opens it once the SETUP page password is accepted; each tab's jobs, and what the
''' recorder keeps in its state file.
''' </summary>
Public Class Setup3531Tests
    Implements IDisposable

    Private ReadOnly _Dir As String = FreshState("vsdrSetup3531Tests")
    Private ReadOnly _Forms As New List(Of Form)
    Private _Uc As ucVsdrNet

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In _Forms
            frm.Dispose()
        Next
        If Not IsNothing(_Uc) Then _Uc.Dispose()
    End Sub

    ''' <summary>Connects the viewer to the 3531 stand-in and opens the setup screen.</summary>
    Private Function OpenSetup(Optional ByVal Edit As Action(Of clsTxCamState) = Nothing) As frmSetup3531
        Dim st As clsTxCamState = clsTxCamState.Load(clsTxCam.StateFile)
        If Not IsNothing(Edit) Then Edit(st)
        st.Save(clsTxCam.StateFile)
        Dim host As New Form
        _Uc = New ucVsdrNet
        host.Controls.Add(_Uc)
        _Forms.Add(host)
        host.Show()
        _Uc.btn_MouseUp(_Uc.btnConnect, Nothing)
        Dim pb As frmPhoneBook = CType(GetType(ucVsdrNet).GetProperty("_PhoneBook", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(_Uc, Nothing), frmPhoneBook)
        pb.txtIP.Text = "127.0.0.1:34000"
        pb.btnConnect.PerformClick()
        Assert.True(WaitFor(Function() _Uc.lblVsdrInfo.Text.Contains("Successful connection")))
        Dim frm As New frmSetup3531
        _Forms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Saved() As clsTxCamState
        Return clsTxCamState.Load(clsTxCam.StateFile)
    End Function

    Private Shared Function Calls(ByVal frm As frmSetup3531, ByVal Name As String, ParamArray args() As Object) As Object
        Return GetType(frmSetup3531).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, args)
    End Function

    <Fact>
    Public Sub Open_ListsChannels_AndShowsTheFirst()
        Dim frm As frmSetup3531 = OpenSetup()
        Assert.Equal(16, frm.lstCam.Items.Count)
        Assert.Equal("CH01", frm.lstCam.Items(0))
        Assert.Equal(0, frm.lstCam.SelectedIndex)
        Assert.Equal("CH01", frm.txtCamName.Text)
        ' Opening writes nothing to the recorder.
        Assert.Equal(5, Saved().Motions(0).Sense)
        Assert.Equal(50, Saved().DvrInfo._ChInfo(0)._Saturation)
    End Sub

    ''' <summary>Confirms the modal dialog of type T once it shows: Fill sets it up and presses OK.</summary>
    Private Shared Function Confirm(Of T As Form)(ByVal Fill As Action(Of T)) As Timer
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T Then
                                         tmr.Stop()
                                         Fill(CType(f, T))
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    <Fact>
    Public Sub CameraTab_SaveSendsAndRecorderKeeps_CancelRestores_SwitchingAsks()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.lstCam.SelectedIndex = 2
        frm.chkChEnable.Checked = False
        frm.cboChType.SelectedIndex = 1
        frm.txtRtspUrl.Text = "rtsp://127.0.0.1/ch3"
        Calls(frm, "txtRtspInfo_Validated", frm.txtRtspUrl, EventArgs.Empty)
        frm.txtCamName.Text = "Door"
        Calls(frm, "txtCamName_Validated", frm.txtCamName, EventArgs.Empty)
        frm.cboNtscPal.SelectedItem = "PAL"
        frm.cboRecBitrate.SelectedItem = 4096
        frm.cboRecGop.SelectedItem = "15"
        frm.cboRecFPS.SelectedItem = "10"
        frm.cboRecMode.SelectedItem = "VBR"
        frm.chkVlossAlarm.Checked = False
        frm.chkOsdDisplay.Checked = False
        frm.chkCamShield.Checked = True
        frm.chkCamRecordD1Format.Checked = True
        ' Unsaved changes: picking another channel asks first.
        Assert.True(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(2))))
        Assert.Equal("CH03", Saved().DvrInfo._ChInfo(2)._Name)

        frm.btnCamInfoSave.PerformClick()
        Assert.False(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(2))))
        With Saved().DvrInfo._ChInfo(2)
            Assert.False(._Enable)
            Assert.Equal(clsTxCam.enumDvrVinType.eRTSPCAM, ._VinType)
            Assert.Equal("rtsp://127.0.0.1/ch3", ._RtspURL)
            Assert.Equal("Door", ._Name)
            Assert.Equal(clsTxCam.enumVideoSource.PAL, ._VideoSource)
            Assert.Equal(4096, ._Bitrate)
            Assert.Equal(15, ._Gop)
            Assert.Equal(10, ._VoFrameRate)
            Assert.Equal(clsTxCam.enumDvrRcMode.VBR, ._RcMode)
            Assert.False(.vloss_alarm_en)
            Assert.False(.osd_en)
            Assert.True(.Tampering_en)
            Assert.True(.Recordd1format_en)
        End With

        frm.txtCamName.Text = "Gate"
        Calls(frm, "txtCamName_Validated", frm.txtCamName, EventArgs.Empty)
        frm.cboNtscPal.SelectedItem = "NTSC"
        frm.cboRecBitrate.SelectedItem = 512
        frm.chkChEnable.Checked = True
        ' Mirror/flip goes to the recorder at once, and only it: the unsaved edits stay with the viewer.
        frm.cboFlip.SelectedIndex = 3
        With Saved().DvrInfo._ChInfo(2)
            Assert.Equal(3, ._MirrorFlip)
            Assert.Equal(4096, ._Bitrate)
            Assert.Equal(clsTxCam.enumVideoSource.PAL, ._VideoSource)
        End With
        frm.btnCamInfoCancel.PerformClick()
        Assert.Equal("Door", frm.txtCamName.Text)
        Assert.Equal("PAL", frm.cboNtscPal.SelectedItem)
        Assert.Equal(4096, frm.cboRecBitrate.SelectedItem)
        Assert.False(frm.chkChEnable.Checked)
        Assert.False(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(2))))
        Assert.Equal("Door", Saved().DvrInfo._ChInfo(2)._Name)

        ' Another channel shows its own values.
        frm.lstCam.SelectedIndex = 0
        Assert.Equal("CH01", frm.txtCamName.Text)
        Assert.Equal("NTSC", frm.cboNtscPal.SelectedItem)
        Assert.Equal(2048, frm.cboRecBitrate.SelectedItem)
        Assert.Equal("CBR", frm.cboRecMode.SelectedItem)
    End Sub

    <Fact>
    Public Sub CameraCancel_RestoresRecordD1Format()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.chkCamRecordD1Format.Checked = True
        frm.btnCamInfoCancel.PerformClick()
        Assert.False(frm.chkCamRecordD1Format.Checked)
        Assert.False(basPublic.my3531.DvrInfo._ChInfo(0).Recordd1format_en)
        Assert.False(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(0))))
    End Sub

    <Fact>
    Public Sub Colour_SentAtOnce_DefaultsAndCancel()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.numSat.Value = 70
        Assert.Equal(70, frm.tbrSat.Value)
        Assert.Equal(70, Saved().DvrInfo._ChInfo(0)._Saturation)
        frm.numBri.Value = 20
        frm.btnDefColor.PerformClick()
        Assert.Equal(50, frm.numBri.Value)
        Assert.Equal(50, Saved().DvrInfo._ChInfo(0)._Brightness)
        Assert.Equal(50, Saved().DvrInfo._ChInfo(0)._Saturation)

        frm.numHue.Value = 80
        Assert.True(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(0))))
        frm.btnCamInfoCancel.PerformClick()
        Assert.Equal(50, frm.numHue.Value)
        Assert.Equal(50, Saved().DvrInfo._ChInfo(0)._Hue)
    End Sub

    <Fact>
    Public Sub NightBrightnessContrastHue_ReachTheRecorder()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.numNightBri.Value = 61
        frm.numNightCon.Value = 62
        frm.numNightHue.Value = 63
        Assert.Equal(61, frm.tbrNightBri.Value)
        With Saved().DvrInfo._ChInfo(0)
            Assert.Equal(61, ._night_brightness)
            Assert.Equal(62, ._night_contrast)
            Assert.Equal(63, ._night_hue)
        End With
    End Sub

    <Fact>
    Public Sub DayNightColour_DefaultsFromTheRecorder_AndCancel()
        Dim frm As frmSetup3531 = OpenSetup(Sub(st) st.Dvr3531Type = clsTxCam.enumDvr3531Type.PCIECAP)
        frm.numNightSat.Value = 90
        frm.tabDayNight.SelectedTab = frm.pgNight
        Calls(frm, "btnDefDayNightColor_Click", frm.btnDefDayNightColor, EventArgs.Empty)
        Assert.Equal(50, frm.numNightSat.Value)
        Assert.Equal(50, Saved().DvrInfo._ChInfo(0)._night_saturation)

        frm.numDayGam.Value = 10
        Assert.Equal(10, Saved().DvrInfo._ChInfo(0)._day_gamma)
        frm.btnCamInfoCancel.PerformClick()
        Assert.Equal(50, frm.numDayGam.Value)
        Assert.Equal(50, Saved().DvrInfo._ChInfo(0)._day_gamma)
    End Sub

    <Fact>
    Public Sub NightPage_HiddenForAChannelWithoutDayNight_AndPutBack()
        Dim frm As frmSetup3531 = OpenSetup(Sub(st) st.DvrInfo._ChInfo(1).UI_DayNightSetting = False)
        Assert.True(frm.tabDayNight.TabPages.Contains(frm.pgNight))
        frm.lstCam.SelectedIndex = 1
        Assert.False(frm.tabDayNight.TabPages.Contains(frm.pgNight))
        frm.lstCam.SelectedIndex = 0
        Assert.Same(frm.pgNight, frm.tabDayNight.TabPages(1))
    End Sub

    <Fact>
    Public Sub MotionZones_ShowAndSaveWithSensitivity()
        Dim frm As frmSetup3531 = OpenSetup(Sub(st)
                                                st.Motions(0).Enable = True
                                                st.Motions(0).Rect(1) = New Rectangle(10, 10, 40, 30)
                                            End Sub)
        ' An unmasked zone is drawn as a frame with its number.
        Calls(frm, "ShowDvrMotionSet", CByte(0))
        Assert.Equal(1, frm._MotionMgr.Count)
        Assert.True(frm.chkMotionAdd.Checked)

        frm.numSensitivity.Value = 8
        Assert.Equal(8, frm.tbrSensitivity.Value)
        Assert.True(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(0))))
        frm.btnCamInfoSave.PerformClick()
        Assert.Equal(8, Saved().Motions(0).Sense)

        frm._MotionMgr.SelectedItem = frm._MotionMgr.MotionControl(0)
        frm.btnMotionDel.PerformClick()
        Assert.Equal(0, frm._MotionMgr.Count)
        Assert.True(basPublic.my3531.Motion(0).Rect(1).IsEmpty)
        frm.btnCamInfoCancel.PerformClick()
        Assert.Equal(1, frm._MotionMgr.Count)
        Assert.Equal(New Rectangle(10, 10, 40, 30), basPublic.my3531.Motion(0).Rect(1))
    End Sub

    Private Shared Sub Drag(ByVal sc As timeSchedule.TimeScheduleControl, ByVal fromX As Integer, ByVal toX As Integer)
        Dim mi As Func(Of String, Reflection.MethodInfo) = Function(n) GetType(Control).GetMethod(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        mi("OnMouseDown").Invoke(sc, {New MouseEventArgs(MouseButtons.Left, 1, fromX, 10, 0)})
        mi("OnMouseMove").Invoke(sc, {New MouseEventArgs(MouseButtons.Left, 0, toX, 10, 0)})
        mi("OnMouseUp").Invoke(sc, {New MouseEventArgs(MouseButtons.Left, 1, toX, 10, 0)})
    End Sub

    <Fact>
    Public Sub RecordingSchedule_DrawAllDayClearCopy_SaveAndCancel()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.tabSetup.SelectedTab = frm.pgRecSc
        frm.lstScCam.SelectedIndex = 1
        Drag(frm.Sc2, 100, 200)
        Dim lst As List(Of clsTxCam.clsDvrRecSchedule) = basPublic.my3531.DvrInfo._ChInfo(1)._lstRecSC
        Assert.Equal(1, lst.Count)
        Assert.Equal(4, lst(0)._RecWeek)
        Assert.True(CBool(Calls(frm, "ChkDvrRecScDiff", CByte(1), clsTxCam.enumScType.BaseSc)))
        frm.btnDvrRecInfoSave.PerformClick()
        Assert.Equal(1, Saved().DvrInfo._ChInfo(1)._lstRecSC.Count)
        Assert.False(CBool(Calls(frm, "ChkDvrRecScDiff", CByte(1), clsTxCam.enumScType.BaseSc)))

        ' Removing the drawn period takes it out of the channel's schedule.
        frm.Sc2.delSchedule(String.Format("{0:00}:{1:00}", lst(0)._StHour, lst(0)._StMinute), String.Format("{0:00}:{1:00}", lst(0)._EndHour, lst(0)._EndMinute))
        Assert.Equal(0, lst.Count)
        frm.btnScAllDay.PerformClick()
        Assert.Equal(7, basPublic.my3531.DvrInfo._ChInfo(1)._lstRecSC.Count)
        frm.btnDvrRecInfoCancel.PerformClick()
        Assert.Equal(1, basPublic.my3531.DvrInfo._ChInfo(1)._lstRecSC.Count)

        ' Copy to the other channels: the channel dialog is confirmed with all ticked but channel 4.
        Dim tmr As Timer = Confirm(Of frmApply)(Sub(f)
                                                    f.chkApply.SetItemChecked(2, False)
                                                    f.btnOK.PerformClick()
                                                End Sub)
        frm.btnScApply.PerformClick()
        tmr.Dispose()
        Assert.Equal(4, basPublic.my3531.DvrInfo._ChInfo(0)._lstRecSC(0)._RecWeek)
        Assert.Equal(0, basPublic.my3531.DvrInfo._ChInfo(3)._lstRecSC.Count)
        Assert.Equal(1, basPublic.my3531.DvrInfo._ChInfo(15)._lstRecSC.Count)

        frm.btnScClear.PerformClick()
        Assert.Equal(0, basPublic.my3531.DvrInfo._ChInfo(1)._lstRecSC.Count)
        frm.btnDvrRecInfoSave.PerformClick()
        Assert.Equal(0, Saved().DvrInfo._ChInfo(1)._lstRecSC.Count)
    End Sub

    <Fact>
    Public Sub AlarmSchedule_PrePostSecondsAndTypes_SaveAndCancel()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.tabSetup.SelectedTab = frm.pgAlarmSc
        frm.lstScAlmCam.SelectedIndex = 1
        Assert.Equal("5", frm.cboPreSec.Text)
        Assert.Equal("10", frm.cboPostSec.Text)
        frm.btnScAlmAllDay.PerformClick()
        frm.cboPreSec.SelectedIndex = 3
        frm.cboPostSec.SelectedIndex = 3
        frm.chkScAlmAll.Checked = True
        Assert.True(frm.chkScAlmCardInst.Checked)
        ' Unsaved changes: picking another channel asks first.
        Assert.True(CBool(Calls(frm, "ChkDvrPrePostSecDiff", CByte(1))))
        Assert.True(CBool(Calls(frm, "ChkDvrScAlarmTypeDiff", CByte(1))))
        frm.btnDvrAlmRecInfoSave.PerformClick()
        Assert.False(CBool(Calls(frm, "ChkDvrPrePostSecDiff", CByte(1))))
        Assert.False(CBool(Calls(frm, "ChkDvrScAlarmTypeDiff", CByte(1))))
        With Saved().DvrInfo._ChInfo(1)
            Assert.Equal(7, ._lstAlarmSC.Count)
            Assert.Equal(3, ._PreSec)
            Assert.Equal(30, ._PostSec)
            Assert.Equal(clsTxCam.enumDvrRecAlarmType.Sensor Or clsTxCam.enumDvrRecAlarmType.Motion Or clsTxCam.enumDvrRecAlarmType.VLoss Or clsTxCam.enumDvrRecAlarmType.CardInst, ._RecAlarmType)
        End With

        frm.cboPreSec.SelectedIndex = 0
        frm.chkScAlmVLoss.Checked = False
        Assert.False(frm.chkScAlmAll.Checked)
        frm.btnScAlmClear.PerformClick()
        frm.btnDvrAlmRecInfoCancel.PerformClick()
        Assert.Equal("3", frm.cboPreSec.Text)
        Assert.True(frm.chkScAlmAll.Checked)
        Assert.Equal(7, basPublic.my3531.DvrInfo._ChInfo(1)._lstAlarmSC.Count)
        Assert.False(CBool(Calls(frm, "ChkDvrPrePostSecDiff", CByte(1))))
    End Sub

    <Fact>
    Public Sub Network_StaticDhcpPppoe_DnsUpnp_SaveAndCancel()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.tabSetup.SelectedTab = frm.pgNetInfo
        Assert.True(frm.rdoNetTypeStatic.Checked)
        Assert.Equal("127.0.0.1", frm.ipbIPAddr.IPAddr)
        Assert.Equal("34000", frm.txtPort.Text)
        Assert.True(frm.pnlNetTypeStatic.Enabled)
        frm.ipbIPAddr.IPAddr = "127.0.0.2"
        frm.btnDvrNetInfoSave.PerformClick()
        Assert.Equal("127.0.0.2", Saved().DvrInfo._NetInfo._IPAddr)

        frm.rdoNetTypePPPoE.Checked = True
        Assert.True(frm.pnlNetTypePPPoE.Enabled)
        Assert.False(frm.pnlNetTypeStatic.Enabled)
        frm.txtPPPoEUid.Text = "user"
        Calls(frm, "txtPPPoE_Validated", frm.txtPPPoEUid, EventArgs.Empty)
        frm.chkAutoDNS.Checked = False
        Assert.True(frm.pnlAutoDNS.Enabled)
        frm.ipbMasterDNS.IPAddr = "127.0.0.53"
        frm.chkUpnpEnable.Checked = True
        frm.btnDvrNetInfoSave.PerformClick()
        With Saved().DvrInfo._NetInfo
            Assert.Equal(clsTxCam.enumDvrNetType.PPPoE, ._NetType)
            Assert.Equal("user", ._PPPoEUid)
            Assert.False(._AutoDNS)
            Assert.Equal("127.0.0.53", ._MasterDNS)
            Assert.True(._Upnp)
        End With

        frm.rdoNetTypeDHCP.Checked = True
        frm.chkUpnpEnable.Checked = False
        frm.btnDvrNetInfoCancel.PerformClick()
        Assert.True(frm.rdoNetTypePPPoE.Checked)
        Assert.True(frm.chkUpnpEnable.Checked)
        Assert.Equal(clsTxCam.enumDvrNetType.PPPoE, basPublic.my3531.DvrInfo._NetInfo._NetType)
    End Sub

    <Fact>
    Public Sub Admin_DateTimeUtcTimeServerAndTemperatureOffset()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.tabSetup.SelectedTab = frm.pgAdmin
        frm.lstAdmin.SelectedIndex = 5
        Assert.Same(frm.pgDateTimeSet, frm.tabAdmin.SelectedTab)
        Assert.Equal(13, frm.cboUtcOffset.SelectedIndex)

        frm.dtpDvrDate.Value = New Date(2030, 1, 2)
        frm.dtpDvrTime.Value = New Date(2030, 1, 2, 10, 20, 30)
        Dim t As Date = basPublic.my3531.DvrTime
        Assert.Equal(New Date(2030, 1, 2, 10, 20, 0), New Date(t.Year, t.Month, t.Day, t.Hour, t.Minute, 0))
        Assert.Equal(Math.Round(basPublic.my3531.DvrInfo._TimeOffsetSec), Math.Round(Saved().DvrInfo._TimeOffsetSec))
        frm.cboUtcOffset.SelectedIndex = 25
        frm.chkTimeSrvEnable.Checked = True
        frm.txtTimeSrvName.Text = "127.0.0.1"
        frm.nudTemperOffset.Value = -3
        Assert.Equal("35 (℃)", _Uc.lblTemper.Text)
        With Saved().DvrInfo
            Assert.Equal(25, ._UtcOffset)
            Assert.True(._TimeSrvEnable)
            Assert.Equal("127.0.0.1", ._TimeSrvName)
            Assert.Equal(-3, ._TemperOffset)
        End With
    End Sub

    <Fact>
    Public Sub IrSchedule_OkWritesBack()
        Dim frm As frmSetup3531 = OpenSetup()
        Dim tmr As Timer = Confirm(Of frmIrSchedule)(Sub(f)
                                                         f.num_ir_cut_on.Value = 20
                                                         f.num_ir_cut_delay.Value = 9
                                                         f.cboIrScMode.SelectedIndex = 2
                                                         f.dtp_ir_schedule_start_time.Value = Today.AddHours(19)
                                                         f.btnOK.PerformClick()
                                                     End Sub)
        Calls(frm, "btnIrSchedule_Click", frm.btnIrSchedule, EventArgs.Empty)
        tmr.Dispose()
        With Saved().DvrInfo._ChInfo(0)
            Assert.Equal(20, .ir_cut_on)
            Assert.Equal(9, .ir_cut_delay)
            Assert.Equal(clsTxCam.enum_irsc_mode.Schedule, .irsc_mode)
            Assert.Equal(19 * 3600, .ir_schedule_start_time)
        End With
    End Sub

    <Fact>
    Public Sub Closing_LetsGoOfTheRecorder()
        Dim frm As frmSetup3531 = OpenSetup()
        Assert.True(frmSetup3531.IsShow)
        frm.Close()
        Assert.False(frmSetup3531.IsShow)
        basPublic.my3531.DvrInfo._ChInfo(0)._Enable = False
        basPublic.my3531.GetDvrSetupInfo(clsTxCam.enumDvrSetupInfo.CamSetEnabled)
        Assert.True(frm.chkChEnable.Checked)
    End Sub

    <Fact>
    Public Sub Reopened_ShowsTheSavedValues_AndAnEditLeftByClosingIsNeverSent()
        Dim frm As frmSetup3531 = OpenSetup()
        frm.cboRecBitrate.SelectedItem = 4096
        frm.Close()
        frm = New frmSetup3531
        _Forms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Assert.Equal(2048, frm.cboRecBitrate.SelectedItem)
        Assert.False(CBool(Calls(frm, "ChkDvrCamInfoDiff", CByte(0))))
        frm.lstCam.SelectedIndex = 1
        frm.cboRecBitrate.SelectedItem = 1024
        frm.btnCamInfoSave.PerformClick()
        Assert.Equal(2048, Saved().DvrInfo._ChInfo(0)._Bitrate)
        Assert.Equal(1024, Saved().DvrInfo._ChInfo(1)._Bitrate)
    End Sub
End Class
