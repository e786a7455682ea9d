Imports timeSchedule
Imports lunLib.clsTxCam
Imports MiteTec.Net.basPublic

Partial Public Class frmSetup3531

#Region "Recorder answers"
    Private Sub AddDvr3531Handler()
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        ' The recorder answers with its saved settings, which the viewer's copy takes before the
        ' saved copies that the Chk*Diff functions compare with and Cancel restores from are taken.
        my3531.GetDvrSetupInfo(enumDvrSetupInfo.IP_Addr)
        AddHandler my3531.evnDvrSetupInfo, AddressOf my3531_evnDvrSetupInfo
        _dvrInfoClone = CopyOf(my3531.DvrInfo)
        ReDim _DvrMotionClone(my3531.MaxCH - 1)
        For i As Integer = 0 To my3531.MaxCH - 1
            _DvrMotionClone(i) = CopyOf(my3531.Motion(i))
        Next
        For Each lst As ListBox In New ListBox() {lstCam, lstScCam, lstScAlmCam}
            lst.Items.Clear()
            For i As Integer = 0 To my3531.MaxCH - 1
                lst.Items.Add(my3531.DvrInfo._ChInfo(i)._Name)
            Next
        Next
        If my3531.MaxCH > 0 Then lstCam.SelectedIndex = 0
    End Sub

    Private Sub DelDvr3531Handler()
        If IsNothing(my3531) Then Exit Sub
        RemoveHandler my3531.evnDvrSetupInfo, AddressOf my3531_evnDvrSetupInfo
    End Sub

    ''' <summary>A deep copy, through the recorder's own XML form.</summary>
    Private Shared Function CopyOf(Of T)(ByVal obj As T) As T
        Dim xs As New Xml.Serialization.XmlSerializer(GetType(T))
        Using ms As New IO.MemoryStream
            xs.Serialize(ms, obj)
            ms.Position = 0
            Return CType(xs.Deserialize(ms), T)
        End Using
    End Function

    Private Shared Function XmlOf(ByVal obj As Object) As String
        Dim xs As New Xml.Serialization.XmlSerializer(obj.GetType)
        Using sw As New IO.StringWriter
            xs.Serialize(sw, obj)
            Return sw.ToString
        End Using
    End Function

    Private Delegate Sub ivk_evnDvrSetupInfo(ByVal sender As clsTxCam, ByVal Info As enumDvrSetupInfo, ByVal chNo As Integer)
    Private Sub my3531_evnDvrSetupInfo(ByVal sender As clsTxCam, ByVal Info As enumDvrSetupInfo, ByVal chNo As Integer)
        Try
            If Me.InvokeRequired = True Then
                Me.Invoke(New ivk_evnDvrSetupInfo(AddressOf my3531_evnDvrSetupInfo), New Object() {sender, Info, chNo})
                Return
            End If
            Dim wasJustShow As Boolean = _JustShow
            _JustShow = True
            Select Case Info
                Case enumDvrSetupInfo.IP_Addr, enumDvrSetupInfo.MASK_Addr, enumDvrSetupInfo.MAC_Addr
                    ShowDvrNetInfo()
                    ShowDvrTimeInfo()
                Case enumDvrSetupInfo.Motion
                    If chNo = _LastCamChNo Then ShowDvrMotionSet(CType(chNo, Byte))
                Case Else
                    ' Only the channel on screen is shown.
                    If chNo = _LastCamChNo Then ShowChValue(Info, chNo)
            End Select
            _JustShow = wasJustShow
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub
#End Region

#Region "Schedules"
    Private Sub ScheduleClear(ByVal Prefix As String, ByVal Page As TabPage)
        For i As Integer = 0 To 6
            CType(Page.Controls(Prefix & i.ToString), TimeScheduleControl).Clear()
        Next
    End Sub

    Private Sub Sc_SureSchedule(ByVal sender As Object, ByVal StTime As String, ByVal EndTime As String) Handles Sc0.SureSchedule, Sc1.SureSchedule, Sc2.SureSchedule, Sc3.SureSchedule, Sc4.SureSchedule, Sc5.SureSchedule, Sc6.SureSchedule
        If IsNothing(my3531) OrElse _LastCamChNo = -1 Then Exit Sub
        Dim tmpObj As TimeScheduleControl = CType(sender, TimeScheduleControl)
        AddSchedule(enumScType.Normal, Math.Pow(2, CInt(tmpObj.Name.Replace("Sc", ""))), StTime, EndTime)
    End Sub

    Private Sub ScAlm_SureSchedule(ByVal sender As Object, ByVal StTime As String, ByVal EndTime As String) Handles ScAlm0.SureSchedule, ScAlm1.SureSchedule, ScAlm2.SureSchedule, ScAlm3.SureSchedule, ScAlm4.SureSchedule, ScAlm5.SureSchedule, ScAlm6.SureSchedule
        If IsNothing(my3531) OrElse _LastCamChNo = -1 Then Exit Sub
        Dim tmpObj As TimeScheduleControl = CType(sender, TimeScheduleControl)
        AddSchedule(enumScType.Alarm, Math.Pow(2, CInt(tmpObj.Name.Replace("ScAlm", ""))), StTime, EndTime)
    End Sub

    ''' <summary>Adds a drawn period ("H:M" to "H:M") of one week day to the channel's schedule.</summary>
    Private Sub AddSchedule(ByVal ScType As enumScType, ByVal Week As Integer, ByVal StTime As String, ByVal EndTime As String)
        Dim arrSt() As String = Split(StTime, ":")
        Dim arrEnd() As String = Split(EndTime, ":")
        my3531.DvrInfo.AddSchedule(ScType, CType(_LastCamChNo, Byte), CType(Week, Byte), CByte(arrSt(0)), CByte(arrSt(1)), CByte(arrEnd(0)), CByte(arrEnd(1)))
    End Sub

    Private Sub btnDvrRecInfoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDvrRecInfoCancel.Click
        If _LastCamChNo = -1 OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._lstRecSC.Clear()
            ._lstRecSC.AddRange(_dvrInfoClone._ChInfo(_LastCamChNo)._lstRecSC)
            ShowDvrRecSchedule(._lstRecSC, enumScType.BaseSc)
        End With
    End Sub

    Private Sub cboPreSec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPreSec.SelectedIndexChanged, cboPostSec.SelectedIndexChanged
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _LastCamChNo = -1 Then Exit Sub
        ' "OFF" is 0 seconds.
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            If sender.Equals(cboPreSec) Then
                ._PreSec = CInt(Val(cboPreSec.Text))
            Else
                ._PostSec = CInt(Val(cboPostSec.Text))
            End If
        End With
    End Sub

    Private Function ChkDvrPrePostSecDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(_dvrInfoClone) OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Return False
        With my3531.DvrInfo._ChInfo(chNo)
            If ._PreSec <> _dvrInfoClone._ChInfo(chNo)._PreSec Then Return True
            If ._PostSec <> _dvrInfoClone._ChInfo(chNo)._PostSec Then Return True
        End With
    End Function

    Private Sub ShowDvrRecordingAlarmType(ByVal chNo As Byte)
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        Dim AlarmType As enumDvrRecAlarmType = my3531.DvrInfo._ChInfo(chNo)._RecAlarmType
        chkScAlmSensor.Checked = (AlarmType And enumDvrRecAlarmType.Sensor) <> 0
        chkScAlmMotion.Checked = (AlarmType And enumDvrRecAlarmType.Motion) <> 0
        chkScAlmVLoss.Checked = (AlarmType And enumDvrRecAlarmType.VLoss) <> 0
        chkScAlmCardInst.Checked = (AlarmType And enumDvrRecAlarmType.CardInst) <> 0
    End Sub

    Private Sub chkScAlmAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScAlmAll.CheckedChanged
        If _DontCheckAlmAll Then Exit Sub
        _DontCheckAlmAll = True
        chkScAlmSensor.Checked = chkScAlmAll.Checked
        chkScAlmMotion.Checked = chkScAlmAll.Checked
        chkScAlmVLoss.Checked = chkScAlmAll.Checked
        chkScAlmCardInst.Checked = chkScAlmAll.Checked
        _DontCheckAlmAll = False
    End Sub

    Private Sub chkScAlmType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScAlmSensor.CheckedChanged, chkScAlmMotion.CheckedChanged, chkScAlmVLoss.CheckedChanged, chkScAlmCardInst.CheckedChanged
        If Not _DontCheckAlmAll Then
            _DontCheckAlmAll = True
            chkScAlmAll.Checked = chkScAlmSensor.Checked AndAlso chkScAlmMotion.Checked AndAlso chkScAlmVLoss.Checked AndAlso chkScAlmCardInst.Checked
            _DontCheckAlmAll = False
        End If
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _LastCamChNo = -1 Then Exit Sub
        Dim AlarmType As enumDvrRecAlarmType = 0
        If chkScAlmSensor.Checked Then AlarmType = AlarmType Or enumDvrRecAlarmType.Sensor
        If chkScAlmMotion.Checked Then AlarmType = AlarmType Or enumDvrRecAlarmType.Motion
        If chkScAlmVLoss.Checked Then AlarmType = AlarmType Or enumDvrRecAlarmType.VLoss
        If chkScAlmCardInst.Checked Then AlarmType = AlarmType Or enumDvrRecAlarmType.CardInst
        my3531.DvrInfo._ChInfo(_LastCamChNo)._RecAlarmType = AlarmType
    End Sub

    Private Function ChkDvrScAlarmTypeDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(_dvrInfoClone) OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Return False
        Return my3531.DvrInfo._ChInfo(chNo)._RecAlarmType <> _dvrInfoClone._ChInfo(chNo)._RecAlarmType
    End Function

    Private Sub btnDvrAlmRecInfoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDvrAlmRecInfoSave.Click
        If _LastCamChNo = -1 OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        Dim chNo As Byte = CType(_LastCamChNo, Byte)
        With my3531.DvrInfo._ChInfo(chNo)
            If ChkDvrRecScDiff(chNo, enumScType.AlarmSc) Then
                _dvrInfoClone._ChInfo(chNo)._lstAlarmSC.Clear()
                _dvrInfoClone._ChInfo(chNo)._lstAlarmSC.AddRange(._lstAlarmSC)
                my3531.SetDvrRecSchedule(enumScType.AlarmSc)
            End If
            If ChkDvrPrePostSecDiff(chNo) Then
                _dvrInfoClone._ChInfo(chNo)._PreSec = ._PreSec
                _dvrInfoClone._ChInfo(chNo)._PostSec = ._PostSec
                my3531.SetDvrPreAlarmSec()
            End If
            If ChkDvrScAlarmTypeDiff(chNo) Then
                _dvrInfoClone._ChInfo(chNo)._RecAlarmType = ._RecAlarmType
                my3531.SetDvrRecAlarmType()
            End If
        End With
    End Sub

    Private Sub btnDvrAlmRecInfoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDvrAlmRecInfoCancel.Click
        If _LastCamChNo = -1 OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        _JustShow = True
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._lstAlarmSC.Clear()
            ._lstAlarmSC.AddRange(_dvrInfoClone._ChInfo(_LastCamChNo)._lstAlarmSC)
            ._PreSec = _dvrInfoClone._ChInfo(_LastCamChNo)._PreSec
            ._PostSec = _dvrInfoClone._ChInfo(_LastCamChNo)._PostSec
            ._RecAlarmType = _dvrInfoClone._ChInfo(_LastCamChNo)._RecAlarmType
        End With
        ShowChValue(enumDvrSetupInfo.DvrRecordAlarmSchedule, _LastCamChNo)
        ShowChValue(enumDvrSetupInfo.DvrPreSec, _LastCamChNo)
        ShowChValue(enumDvrSetupInfo.DvrAlarmTypeChange, _LastCamChNo)
        _JustShow = False
    End Sub
#End Region

#Region "IR schedule"
    Private Sub btnIrSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIrSchedule.Click
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _LastCamChNo = -1 Then Exit Sub
        _frmIrSc = New frmIrSchedule
        If _frmIrSc.ShowDialog(Me, _LastCamChNo) = Windows.Forms.DialogResult.OK Then
            With my3531.DvrInfo._ChInfo(_LastCamChNo)
                .ir_cut_on = CInt(_frmIrSc.num_ir_cut_on.Value)
                .ir_cut_off = CInt(_frmIrSc.num_ir_cut_off.Value)
                .ir_cut_duty_cycle = CInt(_frmIrSc.num_ir_cut_duty_cycle.Value)
                .ir_cut_delay = CInt(_frmIrSc.num_ir_cut_delay.Value)
                .ir_schedule_start_time = CInt(_frmIrSc.dtp_ir_schedule_start_time.Value.TimeOfDay.TotalSeconds)
                .ir_schedule_end_time = CInt(_frmIrSc.dtp_ir_schedule_end_time.Value.TimeOfDay.TotalSeconds)
                If Not IsNothing(_frmIrSc.cboIrScMode.SelectedItem) Then
                    .irsc_mode = CType(_frmIrSc.cboIrScMode.SelectedItem, frmIrSchedule.clsIrSc_SupportedMode).irsc_mode
                End If
            End With
            my3531.SetDvrIrSchedule()
        End If
        _frmIrSc.Dispose()
        _frmIrSc = Nothing
    End Sub
#End Region

#Region "Network"
    Private Sub ShowDvrNetInfo()
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        With my3531.DvrInfo._NetInfo
            rdoNetTypeStatic.Checked = (._NetType = enumDvrNetType.Static)
            rdoNetTypeDHCP.Checked = (._NetType = enumDvrNetType.DHCP)
            rdoNetTypePPPoE.Checked = (._NetType = enumDvrNetType.PPPoE)
            ipbIPAddr.IPAddr = ._IPAddr
            ipbSubMask.IPAddr = ._SubMask
            ipbGateway.IPAddr = ._Gateway
            chkAutoDNS.Checked = ._AutoDNS
            ipbMasterDNS.IPAddr = ._MasterDNS
            ipbSlaveDNS.IPAddr = ._SlaveDNS
            txtPort.Text = ._Port.ToString
            chkUpnpEnable.Checked = ._Upnp
            txtPPPoEUid.Text = ._PPPoEUid
            txtPPPoEPwd.Text = ._PPPoEPwd
        End With
    End Sub

    Private Sub rdoNetType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNetTypeStatic.CheckedChanged, rdoNetTypeDHCP.CheckedChanged, rdoNetTypePPPoE.CheckedChanged
        ' Addresses are typed only for a static address, user and password only for PPPoE.
        pnlNetTypeStatic.Enabled = rdoNetTypeStatic.Checked
        pnlNetTypePPPoE.Enabled = rdoNetTypePPPoE.Checked
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        With my3531.DvrInfo._NetInfo
            If sender.Equals(rdoNetTypeStatic) Then ._NetType = enumDvrNetType.Static
            If sender.Equals(rdoNetTypeDHCP) Then ._NetType = enumDvrNetType.DHCP
            If sender.Equals(rdoNetTypePPPoE) Then ._NetType = enumDvrNetType.PPPoE
        End With
    End Sub

    Private Sub chkAutoDNS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoDNS.CheckedChanged
        pnlAutoDNS.Enabled = Not chkAutoDNS.Checked
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        my3531.DvrInfo._NetInfo._AutoDNS = chkAutoDNS.Checked
    End Sub

    Private Sub chkUpnpEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUpnpEnable.CheckedChanged
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        my3531.DvrInfo._NetInfo._Upnp = chkUpnpEnable.Checked
    End Sub

    Private Sub txtPPPoE_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPPPoEUid.Validated, txtPPPoEPwd.Validated
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        With my3531.DvrInfo._NetInfo
            If sender.Equals(txtPPPoEUid) Then ._PPPoEUid = txtPPPoEUid.Text
            If sender.Equals(txtPPPoEPwd) Then ._PPPoEPwd = txtPPPoEPwd.Text
        End With
    End Sub

    Private Function ChkDvrNetInfoDiff() As Boolean
        If IsNothing(_dvrInfoClone) OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Return False
        Return XmlOf(my3531.DvrInfo._NetInfo) <> XmlOf(_dvrInfoClone._NetInfo)
    End Function

    Private Sub btnDvrNetInfoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDvrNetInfoSave.Click
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        With my3531.DvrInfo._NetInfo
            ._IPAddr = ipbIPAddr.IPAddr
            ._SubMask = ipbSubMask.IPAddr
            ._Gateway = ipbGateway.IPAddr
            ._MasterDNS = ipbMasterDNS.IPAddr
            ._SlaveDNS = ipbSlaveDNS.IPAddr
            ._Port = CInt(Val(txtPort.Text))
        End With
        If Not ChkDvrNetInfoDiff() Then Exit Sub
        _dvrInfoClone._NetInfo = CopyOf(my3531.DvrInfo._NetInfo)
        my3531.SetDvrNetInfo()
    End Sub

    Private Sub btnDvrNetInfoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDvrNetInfoCancel.Click
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        my3531.DvrInfo._NetInfo = CopyOf(_dvrInfoClone._NetInfo)
        _JustShow = True
        ShowDvrNetInfo()
        _JustShow = False
    End Sub

    Private Sub lstNetInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNetInfo.SelectedIndexChanged
        If lstNetInfo.SelectedIndex <> -1 Then tabNetInfo.SelectedIndex = lstNetInfo.SelectedIndex
    End Sub
#End Region

#Region "Admin"
    Private Sub ShowDvrTimeInfo()
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        Dim t As Date = my3531.DvrTime
        dtpDvrDate.Value = t
        dtpDvrTime.Value = t
        With my3531.DvrInfo
            cboUtcOffset.SelectedIndex = ._UtcOffset
            chkTimeSrvEnable.Checked = ._TimeSrvEnable
            txtTimeSrvName.Text = ._TimeSrvName
            nudTemperOffset.Value = ._TemperOffset
        End With
    End Sub

    Private Sub dtpDvrDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDvrDate.ValueChanged, dtpDvrTime.ValueChanged
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        ' The date comes from the date picker and the time of day from the time picker.
        Dim s As Date = dtpDvrDate.Value
        Dim t As New DateTime(s.Year, s.Month, s.Day, dtpDvrTime.Value.Hour, dtpDvrTime.Value.Minute, dtpDvrTime.Value.Second)
        my3531.SetDvrTime(t)
    End Sub

    Private Sub cboUtcOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUtcOffset.SelectedIndexChanged
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected OrElse cboUtcOffset.SelectedIndex = -1 Then Exit Sub
        my3531.DvrInfo._UtcOffset = cboUtcOffset.SelectedIndex
        my3531.SetDvrTimeZone()
    End Sub

    Private Sub chkTimeSrvEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTimeSrvEnable.CheckedChanged
        txtTimeSrvName.Enabled = chkTimeSrvEnable.Checked
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        my3531.DvrInfo._TimeSrvEnable = chkTimeSrvEnable.Checked
        my3531.SetDvrTimeServer()
    End Sub

    Private Sub txtTimeSrvName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeSrvName.TextChanged
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        my3531.DvrInfo._TimeSrvName = txtTimeSrvName.Text
        my3531.SetDvrTimeServer()
    End Sub

    Private Sub nudTemperOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTemperOffset.ValueChanged
        If _JustShow OrElse IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        my3531.DvrInfo._TemperOffset = CInt(nudTemperOffset.Value)
        my3531.SetDvrTemperOffset()
    End Sub

    Private Sub lstAdmin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAdmin.SelectedIndexChanged
        If lstAdmin.SelectedIndex = -1 Then Exit Sub
        _LastAdminPgIndex = lstAdmin.SelectedIndex
        tabAdmin.SelectedIndex = _LastAdminPgIndex
    End Sub
#End Region

End Class
