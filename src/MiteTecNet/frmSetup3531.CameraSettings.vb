' Handles the camera tab of the 3531 setup form, where each channel's settings are edited live and
' then saved or rolled back as a whole. Control handlers write each edit straight into the live
' record my3531.DvrInfo._ChInfo for the channel held in _LastCamChNo. _dvrInfoClone (and
' _DvrMotionClone for motion) holds the last saved values. The Chk...Diff functions compare the
' live record with that snapshot one setting group at a time. On Save, each Set... routine copies
' the live group into the snapshot and calls the matching device method. On Cancel, each Cancel...
' routine copies the snapshot back into the live record and repaints the controls. Almost every
' handler does nothing unless my3531 exists, is connected and a channel is selected.
Imports MiteTec.Net.clsDefinition
Imports lunLib.clsEventsInfo
Imports lunLib
Imports lunLibCs

Partial Public Class frmSetup3531
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the user switches tabs, the camera, record-schedule and alarm-schedule lists all select
    ''' the shared _LastCamChNo, so these three tabs show the same channel. The network-info list
    ''' keeps its own selection and falls back to the first entry only when nothing is selected. The
    ''' admin list always goes back to its first entry.
    ''' </summary>
    Private Sub tabSetup_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabSetup.Selected
        Select Case e.TabPage.Name
            Case pgCamera.Name
                lstCam.SelectedIndex = _LastCamChNo
            Case pgRecSc.Name
                lstScCam.SelectedIndex = _LastCamChNo
            Case pgAlarmSc.Name
                lstScAlmCam.SelectedIndex = _LastCamChNo
            Case pgNetInfo.Name
                If lstNetInfo.SelectedIndex = -1 Then
                    lstNetInfo.SelectedIndex = 0
                End If
            Case pgAdmin.Name
                lstAdmin.SelectedIndex = 0
        End Select
    End Sub

    Private Sub picKeyboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picKeyboard.Click
        clsOSK.StartOsk()
    End Sub

    ''' <summary>
    ''' Save and Cancel share this handler, and sender decides which one ran. Both branches work
    ''' only on the currently selected channel and go through every setting group in a fixed order.
    ''' On Save, most Set routines check their own diff first and reach the device only for a
    ''' changed group. Cancel writes back into the controls, which fires their change handlers
    ''' again. Those handlers rewrite the same restored values into the live record.
    ''' </summary>
    Private Sub btnCamInfoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCamInfoSave.Click, btnCamInfoCancel.Click
        If _LastCamChNo = -1 Then Exit Sub

        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If sender.Equals(btnCamInfoSave) Then
            SetDvrVinList(_LastCamChNo)
            SetDvrMotion(_LastCamChNo)
            SetDvrCamName(_LastCamChNo)
            SetDvrVideoSource(_LastCamChNo)
            SetDvrBitrate(_LastCamChNo)
            SetVideoAlarmControl(_LastCamChNo)
            SetDvrColorSet(_LastCamChNo)
            SetDvrMirrorFlip(_LastCamChNo)
        Else
            CancelDvrVinList(_LastCamChNo)
            CancelDvrMotion(_LastCamChNo)
            CancelDvrCamName(_LastCamChNo)
            CancelDvrVideoSource(_LastCamChNo)
            CancelDvrBitrate(_LastCamChNo)
            CancelVideoAlarmControl(_LastCamChNo)
            CancelDvrColorSet(_LastCamChNo)
            CancelDvrMirrorFlip(_LastCamChNo)
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first field that differs from the snapshot. Otherwise it reaches End
    ''' Function and returns the default False, which also happens when the device is absent or
    ''' disconnected.
    ''' </summary>
    Private Function ChkDvrVinListDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            If ._Enable <> _dvrInfoClone._ChInfo(chNo)._Enable Then Return True
            If ._VinType <> _dvrInfoClone._ChInfo(chNo)._VinType Then Return True

            ' Which address fields are compared depends on the combo's current index, not on the
            ' stored _VinType. Index 0 compares the IP camera address and index 1 the RTSP URL,
            ' user and password. Index 2 and no selection compare only the enable flag and the
            ' type.
            Select Case cboChType.SelectedIndex
                Case 0
                    If ._IPCamIP <> _dvrInfoClone._ChInfo(chNo)._IPCamIP Then Return True
                Case 1
                    If ._RtspURL <> _dvrInfoClone._ChInfo(chNo)._RtspURL Then Return True
                    If ._RtspUid <> _dvrInfoClone._ChInfo(chNo)._RtspUid Then Return True
                    If ._RtspPwd <> _dvrInfoClone._ChInfo(chNo)._RtspPwd Then Return True

            End Select
        End With
    End Function

    ''' <summary>
    ''' Same pattern as the other diff checks: True only when the channel name differs from the
    ''' snapshot, otherwise False by default.
    ''' </summary>
    Private Function ChkDvrCamNameDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            If ._Name <> _dvrInfoClone._ChInfo(chNo)._Name Then Return True
        End With
    End Function

    ''' <summary>
    ''' True only when the PAL/NTSC setting differs from the snapshot.
    ''' </summary>
    Private Function ChkDvrVideoSourceDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            If ._VideoSource <> _dvrInfoClone._ChInfo(chNo)._VideoSource Then Return True
        End With
    End Function

    ''' <summary>
    ''' Bitrate, GOP, frame rate and rate-control mode are checked together because SetDvrBitrate
    ''' saves and sends them as one group.
    ''' </summary>
    Private Function ChkDvrBitrateDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            If ._Bitrate <> _dvrInfoClone._ChInfo(chNo)._Bitrate Then Return True
            If ._Gop <> _dvrInfoClone._ChInfo(chNo)._Gop Then Return True
            If ._VoFrameRate <> _dvrInfoClone._ChInfo(chNo)._VoFrameRate Then Return True
            If ._RcMode <> _dvrInfoClone._ChInfo(chNo)._RcMode Then Return True
        End With
    End Function

    ''' <summary>
    ''' These four flags form one group, matching what SetVideoAlarmControl copies and sends.
    ''' </summary>
    Private Function ChkVideoAlarmControlDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            If .vloss_alarm_en <> _dvrInfoClone._ChInfo(chNo).vloss_alarm_en Then Return True
            If .osd_en <> _dvrInfoClone._ChInfo(chNo).osd_en Then Return True
            If .Tampering_en <> _dvrInfoClone._ChInfo(chNo).Tampering_en Then Return True
            If .Recordd1format_en <> _dvrInfoClone._ChInfo(chNo).Recordd1format_en Then Return True
        End With
    End Function

    Private Function ChkDvrColorDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            ' The fields compared depend on the device type. A NORMAL unit compares four colour
            ' values. Any other type compares separate day and night sets of six values each,
            ' twelve fields in all.
            If my3531.Dvr3531Type = clsTxCam.enumDvr3531Type.NORMAL Then
                If ._Saturation <> _dvrInfoClone._ChInfo(chNo)._Saturation Then Return True
                If ._Brightness <> _dvrInfoClone._ChInfo(chNo)._Brightness Then Return True
                If ._Contrast <> _dvrInfoClone._ChInfo(chNo)._Contrast Then Return True
                If ._Hue <> _dvrInfoClone._ChInfo(chNo)._Hue Then Return True
            Else
                If ._day_saturation <> _dvrInfoClone._ChInfo(chNo)._day_saturation Then Return True
                If ._day_brightness <> _dvrInfoClone._ChInfo(chNo)._day_brightness Then Return True
                If ._day_contrast <> _dvrInfoClone._ChInfo(chNo)._day_contrast Then Return True
                If ._day_hue <> _dvrInfoClone._ChInfo(chNo)._day_hue Then Return True
                If ._day_sharpness <> _dvrInfoClone._ChInfo(chNo)._day_sharpness Then Return True
                If ._day_gamma <> _dvrInfoClone._ChInfo(chNo)._day_gamma Then Return True

                If ._night_saturation <> _dvrInfoClone._ChInfo(chNo)._night_saturation Then Return True
                If ._night_brightness <> _dvrInfoClone._ChInfo(chNo)._night_brightness Then Return True
                If ._night_contrast <> _dvrInfoClone._ChInfo(chNo)._night_contrast Then Return True
                If ._night_hue <> _dvrInfoClone._ChInfo(chNo)._night_hue Then Return True
                If ._night_sharpness <> _dvrInfoClone._ChInfo(chNo)._night_sharpness Then Return True
                If ._night_gamma <> _dvrInfoClone._ChInfo(chNo)._night_gamma Then Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' True when the mirror/flip value differs from the snapshot.
    ''' </summary>
    Private Function ChkDvrMirrorFlipDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        With my3531.DvrInfo._ChInfo(chNo)
            If ._MirrorFlip <> _dvrInfoClone._ChInfo(chNo)._MirrorFlip Then Return True
        End With
    End Function

    ''' <summary>
    ''' Combines every group check and stops at the first change, with motion checked last. The
    ''' guard tests _LastCamChNo rather than chNo, so with no channel selected it returns False
    ''' whatever chNo is.
    ''' </summary>
    Private Function ChkDvrCamInfoDiff(ByVal chNo As Byte) As Boolean
        If _LastCamChNo = -1 Then Exit Function

        If ChkDvrVinListDiff(chNo) Then Return True
        If ChkDvrCamNameDiff(chNo) Then Return True
        If ChkDvrVideoSourceDiff(chNo) Then Return True
        If ChkDvrBitrateDiff(chNo) Then Return True
        If ChkVideoAlarmControlDiff(chNo) Then Return True
        If ChkDvrColorDiff(chNo) Then Return True
        If ChkDvrMirrorFlipDiff(chNo) Then Return True
        If ChkDvrMotionDiff(chNo) Then Return True
    End Function

    ''' <summary>
    ''' Like the other edit handlers, this changes only the live record. Nothing reaches the device
    ''' until Save.
    ''' </summary>
    Private Sub chkChEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChEnable.CheckedChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._Enable = chkChEnable.Checked
        End With
    End Sub

    Private Sub cboChType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChType.SelectedIndexChanged
        ' The panels are switched before the connection guards, so the layout follows the combo
        ' even when offline. Index 0 shows the IP panel, 1 the RTSP panel and 2 the TW2968 panel.
        ' Any other index, such as -1, leaves all three hidden.
        pnlTypeIPCam.Visible = False : pnlTypeRtsp.Visible = False : pnlTypeTw2968.Visible = False

        Select Case cboChType.SelectedIndex
            Case 0 : pnlTypeIPCam.Visible = True
            Case 1 : pnlTypeRtsp.Visible = True
            Case 2 : pnlTypeTw2968.Visible = True
        End Select

        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        ' Stores the chosen input type in the live record. For RTSP it also reloads the three text
        ' boxes from the record, so they show this channel's stored URL and credentials instead of
        ' whatever was typed before.
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Select Case cboChType.SelectedIndex
                Case 0 : ._VinType = clsTxCam.enumDvrVinType.IP_CAM
                Case 1
                    ._VinType = clsTxCam.enumDvrVinType.eRTSPCAM
                    txtRtspUrl.Text = ._RtspURL
                    txtRtspUid.Text = ._RtspUid
                    txtRtspPwd.Text = ._RtspPwd
                Case 2 : ._VinType = clsTxCam.enumDvrVinType.TW2968

            End Select
        End With

    End Sub

    ''' <summary>
    ''' Runs when the IP box loses focus after validation. The address is stored only while the
    ''' record's type is IP_CAM, so an address entered under another type is discarded.
    ''' </summary>
    Private Sub ipxIPCamIP_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipxIPCamIP.Validated
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            If ._VinType = clsTxCam.enumDvrVinType.IP_CAM Then
                ._IPCamIP = ipxIPCamIP.IPAddr
            End If
        End With
    End Sub

    ''' <summary>
    ''' One handler serves all three RTSP boxes, and sender picks the field. Values are kept only
    ''' while the record's type is eRTSPCAM.
    ''' </summary>
    Private Sub txtRtspInfo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRtspPwd.Validated, txtRtspUid.Validated, txtRtspUrl.Validated
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            If ._VinType = clsTxCam.enumDvrVinType.eRTSPCAM Then
                If sender.Equals(txtRtspUrl) Then ._RtspURL = txtRtspUrl.Text
                If sender.Equals(txtRtspUid) Then ._RtspUid = txtRtspUid.Text
                If sender.Equals(txtRtspPwd) Then ._RtspPwd = txtRtspPwd.Text
            End If
        End With
    End Sub


    ''' <summary>
    ''' Exits early when nothing in the group changed, so an unchanged channel causes no device
    ''' traffic. The snapshot is updated before the send, so the diff check reads False afterwards.
    ''' </summary>
    Private Sub SetDvrVinList(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If Not ChkDvrVinListDiff(chNo) Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            _dvrInfoClone._ChInfo(chNo)._Enable = ._Enable
            _dvrInfoClone._ChInfo(chNo)._VinType = ._VinType

            ' Only the address fields of the current type are copied to the snapshot. For example,
            ' after switching a channel from IP_CAM to RTSP and saving, the snapshot gets the RTSP
            ' fields and keeps its old _IPCamIP.
            Select Case ._VinType
                Case clsTxCam.enumDvrVinType.IP_CAM
                    _dvrInfoClone._ChInfo(chNo)._IPCamIP = ._IPCamIP
                Case clsTxCam.enumDvrVinType.eRTSPCAM
                    _dvrInfoClone._ChInfo(chNo)._RtspURL = ._RtspURL
                    _dvrInfoClone._ChInfo(chNo)._RtspUid = ._RtspUid
                    _dvrInfoClone._ChInfo(chNo)._RtspPwd = ._RtspPwd

            End Select
        End With

        ' This call takes no channel number, so the device method works from my3531's own data.
        my3531.SetDvrVinLIst()

    End Sub

    ''' <summary>
    ''' Restores the enable flag and type first, then restores only the addresses of the restored
    ''' type. TW2968 has no address fields to restore.
    ''' </summary>
    Private Sub CancelDvrVinList(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            ._Enable = _dvrInfoClone._ChInfo(chNo)._Enable
            ._VinType = _dvrInfoClone._ChInfo(chNo)._VinType

            Select Case ._VinType
                Case clsTxCam.enumDvrVinType.IP_CAM
                    ._IPCamIP = _dvrInfoClone._ChInfo(chNo)._IPCamIP

                Case clsTxCam.enumDvrVinType.eRTSPCAM
                    ._RtspURL = _dvrInfoClone._ChInfo(chNo)._RtspURL
                    ._RtspUid = _dvrInfoClone._ChInfo(chNo)._RtspUid
                    ._RtspPwd = _dvrInfoClone._ChInfo(chNo)._RtspPwd

            End Select

            ' Each control assignment below fires that control's change handler. The handler
            ' writes back a value equal to the one just restored. Setting cboChType also switches
            ' the visible panel.
            chkChEnable.Checked = ._Enable

            Select Case ._VinType
                Case clsTxCam.enumDvrVinType.IP_CAM
                    cboChType.SelectedIndex = 0
                    ipxIPCamIP.IPAddr = ._IPCamIP

                Case clsTxCam.enumDvrVinType.eRTSPCAM
                    cboChType.SelectedIndex = 1
                    txtRtspUrl.Text = ._RtspURL
                    txtRtspUid.Text = ._RtspUid
                    txtRtspPwd.Text = ._RtspPwd

                Case clsTxCam.enumDvrVinType.TW2968
                    cboChType.SelectedIndex = 2

            End Select

        End With
    End Sub

    ''' <summary>
    ''' Stores the typed name in the live record when the box loses focus after validation.
    ''' </summary>
    Private Sub txtCamName_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCamName.Validated
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._Name = txtCamName.Text
        End With
    End Sub

    ''' <summary>
    ''' Sends the name only when it differs from the snapshot, after copying it into the snapshot.
    ''' </summary>
    Private Sub SetDvrCamName(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If Not ChkDvrCamNameDiff(chNo) Then Exit Sub
        If chNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            _dvrInfoClone._ChInfo(chNo)._Name = ._Name
        End With

        my3531.SetDvrCamName()
    End Sub

    ''' <summary>
    ''' Puts the saved name back into the live record and the text box.
    ''' </summary>
    Private Sub CancelDvrCamName(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If chNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            ._Name = _dvrInfoClone._ChInfo(chNo)._Name
            txtCamName.Text = ._Name
        End With
    End Sub

    Private Sub cboNtscPal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNtscPal.SelectedIndexChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ' The item is compared with the text "PAL". Any other item, or no selection, is stored
            ' as NTSC.
            If cboNtscPal.SelectedItem = "PAL" Then
                ._VideoSource = clsTxCam.enumVideoSource.PAL
            Else
                ._VideoSource = clsTxCam.enumVideoSource.NTSC
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same save pattern: compare, copy the live value into the snapshot, then send.
    ''' </summary>
    Private Sub SetDvrVideoSource(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If Not ChkDvrVideoSourceDiff(chNo) Then Exit Sub

        _dvrInfoClone._ChInfo(chNo)._VideoSource = my3531.DvrInfo._ChInfo(chNo)._VideoSource
        my3531.SetDvrVideoSource()
    End Sub

    Private Sub CancelDvrVideoSource(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If chNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            ._VideoSource = _dvrInfoClone._ChInfo(chNo)._VideoSource

            ' Maps the restored value back to the combo text, the reverse of
            ' cboNtscPal_SelectedIndexChanged.
            If ._VideoSource = clsTxCam.enumVideoSource.PAL Then
                cboNtscPal.SelectedItem = "PAL"
            Else
                cboNtscPal.SelectedItem = "NTSC"
            End If
        End With
    End Sub

    Private Sub cboRecBitrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecBitrate.SelectedIndexChanged
        ' While _JustShow is set the form is only filling controls, so this change must not
        ' overwrite the record. Only this handler and cboFlip check the flag.
        If _JustShow Then Exit Sub
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._Bitrate = cboRecBitrate.SelectedItem
        End With
    End Sub

    Private Sub cboRecGop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecGop.SelectedIndexChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ' The selected item is converted implicitly to the field's type when assigned.
            ._Gop = cboRecGop.SelectedItem
        End With
    End Sub

    Private Sub cboRecFPS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecFPS.SelectedIndexChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._VoFrameRate = cboRecFPS.SelectedItem
        End With
    End Sub

    Private Sub cboRecMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecMode.SelectedIndexChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ' "CBR" maps to CBR. Any other item, or no selection, is stored as VBR.
            If cboRecMode.SelectedItem = "CBR" Then
                ._RcMode = clsTxCam.enumDvrRcMode.CBR
            Else
                ._RcMode = clsTxCam.enumDvrRcMode.VBR
            End If
        End With
    End Sub

    ''' <summary>
    ''' The four bitrate fields are copied and sent together with one device call.
    ''' </summary>
    Private Sub SetDvrBitrate(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If Not ChkDvrBitrateDiff(chNo) Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            _dvrInfoClone._ChInfo(chNo)._Bitrate = ._Bitrate
            _dvrInfoClone._ChInfo(chNo)._Gop = ._Gop
            _dvrInfoClone._ChInfo(chNo)._VoFrameRate = ._VoFrameRate
            _dvrInfoClone._ChInfo(chNo)._RcMode = ._RcMode
        End With

        my3531.SetDvrVideoBitrate()
    End Sub

    Private Sub CancelDvrBitrate(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            ._Bitrate = _dvrInfoClone._ChInfo(chNo)._Bitrate
            ._Gop = _dvrInfoClone._ChInfo(chNo)._Gop
            ._VoFrameRate = _dvrInfoClone._ChInfo(chNo)._VoFrameRate
            ._RcMode = _dvrInfoClone._ChInfo(chNo)._RcMode

            ' Bitrate is selected by its raw value, while GOP and frame rate are first converted
            ' to text to match the combo items.
            cboRecBitrate.SelectedItem = ._Bitrate
            cboRecGop.SelectedItem = ._Gop.ToString
            cboRecFPS.SelectedItem = ._VoFrameRate.ToString
            If ._RcMode = clsTxCam.enumDvrRcMode.CBR Then
                cboRecMode.SelectedItem = "CBR"
            Else
                cboRecMode.SelectedItem = "VBR"
            End If
        End With
    End Sub

    ''' <summary>
    ''' The four checkbox handlers below each set one flag in the live record. The flags are sent as
    ''' a group by SetVideoAlarmControl.
    ''' </summary>
    Private Sub chkVlossAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVlossAlarm.CheckedChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            .vloss_alarm_en = chkVlossAlarm.Checked
        End With
    End Sub

    Private Sub chkOsdDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOsdDisplay.CheckedChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            .osd_en = chkOsdDisplay.Checked
        End With
    End Sub

    Private Sub chkCamShield_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCamShield.CheckedChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            .Tampering_en = chkCamShield.Checked
        End With
    End Sub

    Private Sub chkCamRecordD1Format_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCamRecordD1Format.CheckedChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            .Recordd1format_en = chkCamRecordD1Format.Checked
        End With
    End Sub

    ''' <summary>
    ''' Same save pattern as the other groups, for the four video alarm/display flags.
    ''' </summary>
    Private Sub SetVideoAlarmControl(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If Not ChkVideoAlarmControlDiff(chNo) Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            _dvrInfoClone._ChInfo(chNo).vloss_alarm_en = .vloss_alarm_en
            _dvrInfoClone._ChInfo(chNo).osd_en = .osd_en
            _dvrInfoClone._ChInfo(chNo).Tampering_en = .Tampering_en
            _dvrInfoClone._ChInfo(chNo).Recordd1format_en = .Recordd1format_en
        End With

        my3531.SetVideoAlarmControl()
    End Sub

    ''' <summary>
    ''' Restores the four flags, then the checkboxes. Their CheckedChanged handlers write the same
    ''' values back.
    ''' </summary>
    Private Sub CancelVideoAlarmControl(ByVal chNo As Byte)

        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            .vloss_alarm_en = _dvrInfoClone._ChInfo(chNo).vloss_alarm_en
            .osd_en = _dvrInfoClone._ChInfo(chNo).osd_en
            .Tampering_en = _dvrInfoClone._ChInfo(chNo).Tampering_en
            .Recordd1format_en = _dvrInfoClone._ChInfo(chNo).Recordd1format_en

            chkVlossAlarm.Checked = .vloss_alarm_en
            chkOsdDisplay.Checked = .osd_en
            chkCamShield.Checked = .Tampering_en
            chkCamRecordD1Format.Checked = .Recordd1format_en
        End With
    End Sub

    ''' <summary>
    ''' Unlike the other settings, mirror/flip is written to the record and sent to the device at
    ''' once. The combo index (0, 1, 2 and so on) is stored as a byte. _JustShow stops a send while
    ''' the form is only filling the combo.
    ''' </summary>
    Private Sub cboFlip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFlip.SelectedIndexChanged
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If _JustShow Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        my3531.DvrInfo._ChInfo(_LastCamChNo)._MirrorFlip = CByte(cboFlip.SelectedIndex)
        my3531.SetDvrMirrorFlip()
    End Sub

    ''' <summary>
    ''' Has no diff check and makes no device call, because the change was already sent by cboFlip.
    ''' Save only brings the snapshot up to date.
    ''' </summary>
    Private Sub SetDvrMirrorFlip(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            _dvrInfoClone._ChInfo(chNo)._MirrorFlip = ._MirrorFlip
        End With
    End Sub

    ''' <summary>
    ''' Runs only when the value differs from the snapshot.
    ''' </summary>
    Private Sub CancelDvrMirrorFlip(ByVal chNo As Byte)
        If IsNothing(my3531) Then Exit Sub
        If Not my3531.IsConnected Then Exit Sub
        If Not ChkDvrMirrorFlipDiff(chNo) Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            ._MirrorFlip = _dvrInfoClone._ChInfo(chNo)._MirrorFlip
            ' Changing the index fires cboFlip_SelectedIndexChanged. Unless _JustShow is set, that
            ' handler sends the restored value to the device, so Cancel undoes the flip there as
            ' well.
            cboFlip.SelectedIndex = ._MirrorFlip
        End With
    End Sub

    ''' <summary>
    ''' Compares the device's current motion settings with the motion snapshot: enable, sensitivity,
    ''' rectangle count, then each rectangle's position and size by index. The same two rectangles
    ''' stored in swapped order count as a change. The count check comes first so the loop never
    ''' indexes past curMotion.Rect.
    ''' </summary>
    Private Function ChkDvrMotionDiff(ByVal chNo As Byte) As Boolean
        If IsNothing(my3531) Then Exit Function
        If Not my3531.IsConnected Then Exit Function

        Dim curMotion As clsTxCam.clsMotion = my3531.Motion(chNo)
        Dim j As Integer
        With _DvrMotionClone(chNo)
            If .Enable <> curMotion.Enable Then Return True
            If .Sense <> curMotion.Sense Then Return True

            If .Rect.Length <> curMotion.Rect.Length Then Return True

            For j = 0 To .Rect.Length - 1
                If .Rect(j).Location <> curMotion.Rect(j).Location Then Return True
                If .Rect(j).Size <> curMotion.Rect(j).Size Then Return True
            Next
        End With

    End Function
End Class
