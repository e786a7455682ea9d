' Handles startup, shutdown and several editing events of the 3531 DVR setup form. On load it
' fills the language-dependent lists and the pre/post alarm choices, creates the motion manager
' over picSetup, adds the DVR handlers and, when my3531 is connected, sends a fixed series of
' GetDvrSetupInfo requests. Schedule, motion and sensitivity edits are written to my3531 for the
' channel in _LastCamChNo, and only when my3531 exists and _LastCamChNo is not -1; motion edits
' also need _JustShow to be false. On close it clears the motion manager, removes the handlers,
' closes the setup video streams and reports the hide action.
Imports timeSchedule
Imports lunLib.clsTxCam
Imports lunLib
Imports MiteTec.Net.basPublic

Partial Public Class frmSetup3531
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gets the weekday bit from the sending control's name, e.g. Sc3 gives 2^3 = 8, and removes
    ''' that normal-schedule slot for the current channel. StTime and EndTime must be "hour:minute"
    ''' text, and each part must fit in a Byte.
    ''' </summary>
    Private Sub Sc_CancelSchedule(ByVal sender As Object, ByVal StTime As String, ByVal EndTime As String) Handles Sc0.CancelSchedule, Sc1.CancelSchedule, Sc2.CancelSchedule, Sc3.CancelSchedule, Sc4.CancelSchedule, Sc5.CancelSchedule, Sc6.CancelSchedule
        If IsNothing(my3531) OrElse _LastCamChNo = -1 Then Exit Sub
        Dim tmpObj As timeSchedule.TimeScheduleControl = CType(sender, timeSchedule.TimeScheduleControl)
        Dim tmpWeek As Integer = Math.Pow(2, CInt(tmpObj.Name.Replace("Sc", "")))
        Console.WriteLine(" Sc_CancelSchedule week={0},StTime={1},EndTime={2}", tmpWeek, StTime, EndTime)
        Dim StTimeHour, StTimeMin, EndTimeHour, EndTimeMin As Byte
        Dim arrSpt() As String
        arrSpt = Split(StTime, ":")
        StTimeHour = arrSpt(0)
        StTimeMin = arrSpt(1)
        arrSpt = Split(EndTime, ":")
        EndTimeHour = arrSpt(0)
        EndTimeMin = arrSpt(1)
        my3531.DvrInfo.DelSchedule(clsTxCam.enumScType.Normal, _LastCamChNo, tmpWeek, StTimeHour, StTimeMin, EndTimeHour, EndTimeMin)
    End Sub

    ''' <summary>
    ''' Same as Sc_CancelSchedule, but for the ScAlm0 to ScAlm6 controls: "ScAlm" is stripped from
    ''' the name, e.g. ScAlm6 gives 64, and the slot is removed from the Alarm schedule.
    ''' </summary>
    Private Sub ScAlm_CancelSchedule(ByVal sender As Object, ByVal StTime As String, ByVal EndTime As String) Handles ScAlm0.CancelSchedule, ScAlm1.CancelSchedule, ScAlm2.CancelSchedule, ScAlm3.CancelSchedule, ScAlm4.CancelSchedule, ScAlm5.CancelSchedule, ScAlm6.CancelSchedule
        If IsNothing(my3531) OrElse _LastCamChNo = -1 Then Exit Sub
        Dim tmpObj As timeSchedule.TimeScheduleControl = CType(sender, timeSchedule.TimeScheduleControl)
        Dim tmpWeek As Integer = Math.Pow(2, CInt(tmpObj.Name.Replace("ScAlm", "")))
        Console.WriteLine(" ScAlm_CancelSchedule week={0},StTime={1},EndTime={2}", tmpWeek, StTime, EndTime)
        Dim StTimeHour, StTimeMin, EndTimeHour, EndTimeMin As Byte
        Dim arrSpt() As String
        arrSpt = Split(StTime, ":")
        StTimeHour = arrSpt(0)
        StTimeMin = arrSpt(1)
        arrSpt = Split(EndTime, ":")
        EndTimeHour = arrSpt(0)
        EndTimeMin = arrSpt(1)
        my3531.DvrInfo.DelSchedule(clsTxCam.enumScType.Alarm, _LastCamChNo, tmpWeek, StTimeHour, StTimeMin, EndTimeHour, EndTimeMin)
    End Sub

#Region "Motion Manager"
    ''' <summary>
    ''' Copies the selected rectangle into the slot given by its Index. The _JustShow check stops
    ''' values from being written back while the form is only showing them.
    ''' </summary>
    Private Sub _MotionMgr_MotionChanged(ByVal sender As MotionLabel) Handles _MotionMgr.MotionChanged
        Dim Item As MotionLabel = _MotionMgr.SelectedItem
        If Not IsNothing(Item) AndAlso _
            Not IsNothing(my3531) AndAlso _
            Not _JustShow AndAlso _
            _LastCamChNo <> -1 Then
            my3531.Motion(_LastCamChNo).Rect(Item.Index) = Item.Rect
        End If
    End Sub

    Private Sub btnMotionDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMotionDel.Click
        If IsNothing(_MotionMgr) Then Exit Sub
        Dim Item As MotionLabel = _MotionMgr.SelectedItem
        If IsNothing(Item) Then Exit Sub
        ' The rectangle leaves the on-screen list even when the guard below stops the device-side
        ' update.
        _MotionMgr.Remove(Item)
        If Not IsNothing(my3531) AndAlso _
            Not _JustShow AndAlso _
            _LastCamChNo <> -1 Then
            ' Rebuilds the channel's motion areas from scratch. All are cleared, then each
            ' remaining item is written back at its own Index, so both lists hold the same
            ' rectangles after a delete.
            my3531.Motion(_LastCamChNo).ClearMotions()
            If _MotionMgr.Count > 0 Then
                For lpX As Integer = 0 To _MotionMgr.Count - 1
                    Item = _MotionMgr.MotionControl(lpX)
                    my3531.Motion(_LastCamChNo).Rect(Item.Index) = Item.Rect
                Next lpX
            End If
        End If

    End Sub

    Private Sub chkMotionAdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMotionAdd.CheckedChanged
        If IsNothing(_MotionMgr) Then Exit Sub
        ' The same checkbox sets both the drawing mode and, when the guard passes, the channel's
        ' motion Enable flag.
        _MotionMgr.AddMode = chkMotionAdd.Checked
        If Not IsNothing(my3531) AndAlso _
            Not _JustShow AndAlso _
            _LastCamChNo <> -1 Then
            my3531.Motion(_LastCamChNo).Enable = chkMotionAdd.Checked
        End If
    End Sub

    Private Sub numSensitivity_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numSensitivity.ValueChanged
        Dim obj As NumericUpDown = CType(sender, NumericUpDown)
        ' Keeps the trackbar in step with the spin box. The value must lie within the trackbar's
        ' Minimum to Maximum, or the assignment throws.
        tbrSensitivity.Value = obj.Value
        If Not IsNothing(my3531) AndAlso _
            Not _JustShow AndAlso _
            _LastCamChNo <> -1 Then
            my3531.Motion(_LastCamChNo).Sense = obj.Value
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Set True in frmSetup3531_Load and False in frmSetup3531_FormClosing.
    ''' </summary>
    Public Shared IsShow As Boolean
    ''' <summary>
    ''' Places the IPCam and Tw2968 panels at the Rtsp panel's location, so all three sit in the
    ''' same spot.
    ''' </summary>
    Private Sub initChTypePanel()
        Me.pnlTypeIPCam.Location() = Me.pnlTypeRtsp.Location()
        Me.pnlTypeTw2968.Location() = Me.pnlTypeRtsp.Location()
    End Sub

    ''' <summary>
    ''' Order on close: clear and drop the motion manager, remove the DVR handlers, then close
    ''' streams, detach picture box 0 and show the panic stream. SendUserAction and IsShow = False
    ''' run even when my3531 is Nothing.
    ''' </summary>
    Private Sub frmSetup3531_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsNothing(_MotionMgr) Then
            _MotionMgr.Clear()
            _MotionMgr = Nothing
        End If
        DelDvr3531Handler()
        If Not IsNothing(my3531) Then
            CloseDVR3531_AllVideoStream()
            my3531.SetUpPicBox(0) = Nothing
            ShowDVR3531_PanicVideoStream()
        End If
        SendUserAction(lunLib.clsCopyDataInfo.enumUserActionType.Setup3531_Hide)
        frmSetup3531.IsShow = False
    End Sub

    Private Sub InitPreAlarmRange()
        cboPreSec.Items.Clear()
        cboPostSec.Items.Clear()
        ' Pre-alarm choices are "OFF" followed by 1 to 5, so item index n stands for n seconds.
        For lpX As Integer = 0 To 5
            If lpX = 0 Then
                cboPreSec.Items.Add("OFF")
            Else
                cboPreSec.Items.Add(lpX)
            End If
        Next lpX
        cboPreSec.SelectedIndex = 0
        'cboPostSec
        For lpX As Integer = 0 To 60 Step 10
            Select Case lpX
                Case 0
                    cboPostSec.Items.Add("OFF")
                Case Is > 9
                    cboPostSec.Items.Add(lpX)
            End Select
        Next
        cboPostSec.SelectedIndex = 0
    End Sub

    Private Sub InitItemsLang()
        '初始化語言相關之屬性
        cboFlip.Items.Clear()
        ' Items are built from label texts so they follow the loaded language; this relies on
        ' MultiLang.LoadLang running first. The fourth item joins the texts of lblMsg13 and
        ' lblMsg12.
        cboFlip.Items.AddRange(New String() {lblMsg14.Text, lblMsg13.Text, lblMsg12.Text, String.Format("{0} + {1}", lblMsg13.Text, lblMsg12.Text)})
        'cboPwdSet
        cboPwdSet.Items.Clear()
        cboPwdSet.Items.AddRange(New String() {lblLivePwd.Text, lblPlayPwd.Text, lblAdminPwd.Text})
        cboPwdSet.SelectedIndex = 0
        'lstAdmin
        lstAdmin.Items.Clear()
        lstAdmin.Items.AddRange(New String() {pgSysSet.Text, pgFileExport.Text, pgBackupSet.Text, pgHddSet.Text, pgPwdSet.Text, pgDateTimeSet.Text, pgFwUpdate.Text})
        'lstNetInfo
        lstNetInfo.Items.Clear()
        lstNetInfo.Items.AddRange(New String() {gbxNetInfo.Text, gbxDdnsInfo.Text, gbxMailInfo.Text})
    End Sub

    Private Sub frmSetup3531_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsShow = True
        ' Loads the language before InitItemsLang, which copies the label and page texts into the
        ' lists.
        MultiLang.LoadLang(Me)
        initChTypePanel()
        _pgNightHide = pgNight
        ' A height of 1 leaves the tab headers almost invisible; the page titles are instead
        ' listed in lstAdmin and lstNetInfo.
        tabNetInfo.ItemSize = New Size(0, 1)
        tabAdmin.ItemSize = New Size(0, 1)
        SendUserAction(clsCopyDataInfo.enumUserActionType.Setup3531_Show)
        InitItemsLang()
        If IsNothing(_MotionMgr) Then
            ' Created only once. If setting Checked changes the box, it raises
            ' chkMotionAdd_CheckedChanged, which turns on AddMode.
            _MotionMgr = New MotionManager(Me.picSetup, True, 4, False)
            chkMotionAdd.Checked = True
        End If
        InitPreAlarmRange()
        AddDvr3531Handler()
        '20121112,顯示 fw 版號
        GetDvrSetupInfo()
        If Not IsNothing(my3531) AndAlso _
            my3531.IsConnected Then
            ' The firmware version is shown only for a connected device.
            Me.lblFwVer.Text = String.Format("fw: {0}", my3531.GetFwVer)
        End If
        If Not IsNothing(my3531) Then
            ' IPCAM keeps pgCamColor and drops pgDayNightColor; every other type keeps
            ' pgDayNightColor instead.
            If my3531.Dvr3531Type = enumDvr3531Type.IPCAM Then
                tabCamInfo.TabPages.Remove(pgDayNightColor)
            Else
                tabCamInfo.TabPages.Remove(pgCamColor)
            End If
            ' For PCIECAP the channel type is locked to the first entry.
            If my3531.Dvr3531Type = enumDvr3531Type.PCIECAP Then
                cboChType.Enabled = False
                cboChType.SelectedIndex = 0
            Else
                cboChType.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless my3531 is connected. Channel settings are requested first, then network,
    ''' Row8, serial, motion, sensitivity, schedule, pre-alarm and Mature settings, each by its own
    ''' call.
    ''' </summary>
    Private Sub GetDvrSetupInfo()
        If Not IsNothing(my3531) AndAlso _
            my3531.IsConnected Then
            GetDvrChNoInfo()
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.IP_Addr)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.MASK_Addr)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.MAC_Addr)

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.Row8_Name)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.Row8_Name_Eng)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.Row8_Enable)

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.SN1)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.Motion)

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.SenseEnv)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.SenseEnvDefault)

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.SchedOn)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.SchedAlm)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.PreAlmRange)

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.Mature)
        End If
    End Sub

    Private Sub GetDvrChNoInfo()
        If Not IsNothing(my3531) AndAlso _
            my3531.IsConnected Then
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.CamSetEnabled)
            ' IPCAM requests EnBitFlag; other types request Type, Standard and Interface instead.
            ' The OSD and colour requests below are sent for every type.
            If my3531.Dvr3531Type = enumDvr3531Type.IPCAM Then
                my3531.GetDvrSetupInfo(enumDvrSetupInfo.EnBitFlag)
            Else
                my3531.GetDvrSetupInfo(enumDvrSetupInfo.Type)
                my3531.GetDvrSetupInfo(enumDvrSetupInfo.Standard)
                my3531.GetDvrSetupInfo(enumDvrSetupInfo.Interface)
            End If

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.OSDMode)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.OSDPosition)

            my3531.GetDvrSetupInfo(enumDvrSetupInfo.ColorBrightness)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.ColorContrast)
            my3531.GetDvrSetupInfo(enumDvrSetupInfo.ColorSaturation)

        End If
    End Sub

End Class
