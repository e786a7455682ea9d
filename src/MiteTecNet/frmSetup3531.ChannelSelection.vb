' Fills the per-channel camera, recording-schedule and alarm-schedule pages of the 3531 setup form
' from the stored channel data in my3531.DvrInfo._ChInfo, and handles the channel lists and
' schedule buttons on those pages. The three channel-list handlers share one field, _LastCamChNo,
' which holds the channel whose values are on screen. When the selection moves, they first check
' that channel for unsaved edits and then refill the controls through ShowChValue. _DontQry
' suppresses the unsaved-edit prompt while a handler puts the old selection back, and _JustShow is
' raised only while stored values are copied into controls. The schedule buttons rewrite the
' stored lists and the on-screen TimeScheduleControls together.
Imports lunLib
Imports lunLib.clsTxCam
Imports timeSchedule
Partial Public Class frmSetup3531
    Inherits System.Windows.Forms.Form


#Region "Utilities"


    ''' <summary>
    ''' Copies one group of values, picked by valueType, from channel chNo's stored info into the
    ''' form's controls. Nothing happens without a connected my3531, and several groups are skipped
    ''' on the HD6_10x model. Most branches write a control only when it does not already show the
    ''' stored value, so a refill that changes nothing leaves the controls as they are.
    ''' </summary>
    Private Sub ShowChValue(ByVal valueType As enumDvrSetupInfo, ByVal chNo As Integer)
        Dim chInfo As clsDvrChInfo
        If IsNothing(my3531) OrElse my3531.IsConnected = False Then Return
        chInfo = my3531.DvrInfo._ChInfo(chNo)
        With chInfo
            Select Case valueType
                Case enumDvrSetupInfo.Camera_Picture_Change
                    ' The HD6_10x model has no video size selection, so lstCam hides cboVideoSize
                    ' for it and this group is skipped.
                    If my3531.Dvr3531Type = enumDvr3531Type.HD6_10x Then Exit Sub
                    .ShowCurCamSize(Me.cboVideoSize)
                Case enumDvrSetupInfo.DvrSetupFlag
                    If my3531.Dvr3531Type = enumDvr3531Type.HD6_10x Then Exit Sub
                    ' The UI_ flags come from the channel's stored capabilities and only enable or
                    ' disable the matching controls here; their checked state is set by the
                    ' DvrSwitchFlag group.
                    Me.cboNtscPal.Enabled = .UI_NTSC_Adjust
                    Me.chkVlossAlarm.Enabled = .UI_VideoLossDetection
                    Me.chkOsdDisplay.Enabled = .UI_ScreenDisplay
                    Me.chkCamShield.Enabled = .UI_Tampering
                    Me.chkCamRecordD1Format.Enabled = .UI_RecordD1Format
                    Me.cboVideoSize.Enabled = .UI_VideoSizeAdjust
                    ' UI_Gamma_Adjust controls the sharpness sliders as well as the gamma sliders,
                    ' for both day and night, together with their number boxes and labels.
                    If .UI_Gamma_Adjust = True Then
                        tbrDaySha.Visible = True : numDaySha.Visible = True
                        lblMsg21.Visible = True : tbrDayGam.Visible = True
                        numDayGam.Visible = True : lblMsg22.Visible = True
                        tbrNightSha.Visible = True : numNightSha.Visible = True
                        lblMsg27.Visible = True : tbrNightGam.Visible = True
                        numNightGam.Visible = True : lblMsg28.Visible = True
                    Else
                        tbrDaySha.Visible = False : numDaySha.Visible = False
                        lblMsg21.Visible = False : tbrDayGam.Visible = False
                        numDayGam.Visible = False : lblMsg22.Visible = False
                        tbrNightSha.Visible = False : numNightSha.Visible = False
                        lblMsg27.Visible = False : tbrNightGam.Visible = False
                        numNightGam.Visible = False : lblMsg28.Visible = False
                    End If

                    ' The night tab page is held in _pgNightHide while it is removed, so it can be
                    ' put back later. The Contains checks stop a second insert or a remove of a
                    ' page that is not there. Insert(1, …) puts it back as the second tab.
                    If .UI_DayNightSetting = True Then

                        If Me.tabDayNight.TabPages.Contains(_pgNightHide) = False Then
                            Me.tabDayNight.TabPages.Insert(1, _pgNightHide)
                        End If
                        Me.btnIrSchedule.Visible = True
                    Else
                        If Me.tabDayNight.TabPages.Contains(_pgNightHide) = True Then
                            Me.tabDayNight.TabPages.Remove(_pgNightHide)
                        End If
                        Me.btnIrSchedule.Visible = False
                    End If

                Case enumDvrSetupInfo.DvrSwitchFlag
                    Me.chkVlossAlarm.Checked = .vloss_alarm_en
                    Me.chkOsdDisplay.Checked = .osd_en
                    Me.chkCamShield.Checked = .Tampering_en
                    Me.chkCamRecordD1Format.Checked = .Recordd1format_en
                Case enumDvrSetupInfo.DvrVinType
                    Me.chkChEnable.Checked = ._Enable

                    ' cboChType items are expected in the order HDIP, RTSP, other. Only the RTSP
                    ' case hides the motion panel and camera-info tab and fills the URL and
                    ' credential boxes; the other cases show only the IP address or the input
                    ' number.
                    Select Case ._VinType
                        Case enumDvrVinType.HDIP
                            Me.pnlCamMotionSet.Visible = True
                            Me.tabCamInfo.Visible = True
                            Me.cboChType.SelectedIndex = 0
                            Me.ipxIPCamIP.IPAddr = ._IPCamIP
                        Case enumDvrVinType.RtspIP
                            Me.pnlCamMotionSet.Visible = False
                            Me.tabCamInfo.Visible = False
                            Me.cboChType.SelectedIndex = 1
                            Me.txtRtspUrl.Text = ._RtspURL
                            Me.txtRtspUid.Text = ._RtspUid
                            Me.txtRtspPwd.Text = ._RtspPwd
                        Case Else
                            Me.pnlCamMotionSet.Visible = True
                            Me.tabCamInfo.Visible = True
                            Me.cboChType.SelectedIndex = 2
                            ' _VinNo is zero-based but displayed one-based, so input 0 shows as
                            ' "1" and input 3 shows as "4".
                            Me.txtTw2968ChNo.Text = (._VinNo + 1).ToString
                    End Select

                Case enumDvrSetupInfo.DvrRecordSchedule
                    Call ShowDvrRecSchedule(._lstRecSC, enumScType.DvrRec)
                Case enumDvrSetupInfo.DvrRecordAlarmSchedule
                    Call ShowDvrRecSchedule(._lstAlarmSC, enumScType.DvrAlarm)
                Case enumDvrSetupInfo.CameraQualityAdjust
                    ' Each value is written only inside 0 to 100, so an out-of-range reading
                    ' cannot make NumericUpDown.Value throw. For example, a stored saturation of
                    ' 120 leaves numSat at its previous value, while 45 sets it to 45.
                    If ._Saturation >= 0 AndAlso ._Saturation <= 100 Then
                        If Me.numSat.Value <> ._Saturation Then Me.numSat.Value = CType(._Saturation, Integer)
                    End If
                    If ._Brightness >= 0 AndAlso ._Brightness <= 100 Then
                        If Me.numBri.Value <> ._Brightness Then Me.numBri.Value = CType(._Brightness, Integer)
                    End If
                    If ._Contrast >= 0 AndAlso ._Contrast <= 100 Then
                        If Me.numCon.Value <> ._Contrast Then Me.numCon.Value = CType(._Contrast, Integer)
                    End If
                    If ._Hue >= 0 AndAlso ._Hue <= 100 Then
                        If Me.numHue.Value <> ._Hue Then Me.numHue.Value = CType(._Hue, Integer)
                    End If
                Case enumDvrSetupInfo.CameraAdvancedAdjust_3531
                    If my3531.Dvr3531Type = enumDvr3531Type.HD6_10x Then Exit Sub
                    ' The day and night sliders and number boxes share one range per property, and
                    ' each range is copied only when the day slider's bound differs. Bounds are
                    ' set before values, so the range check on the values below tests against the
                    ' new limits. For example, brightnessRange 0..255 with day brightness 200
                    ' first widens every bound to 0..255 and then sets numDayBri to 200.
                    If Me.tbrDayBri.Minimum <> .brightnessRange.Min Then
                        Me.tbrDayBri.Minimum = .brightnessRange.Min : Me.tbrNightBri.Minimum = .brightnessRange.Min
                        Me.numDayBri.Minimum = .brightnessRange.Min : Me.numNightBri.Minimum = .brightnessRange.Min
                    End If
                    If Me.tbrDayBri.Maximum <> .brightnessRange.Max Then
                        Me.tbrDayBri.Maximum = .brightnessRange.Max : Me.tbrNightBri.Maximum = .brightnessRange.Max
                        Me.numDayBri.Maximum = .brightnessRange.Max : Me.numNightBri.Maximum = .brightnessRange.Max
                    End If
                    If Me.numDayBri.Value <> ._day_brightness Then
                        ' A stored value outside the range the device reported is not written,
                        ' which keeps NumericUpDown.Value from throwing
                        ' ArgumentOutOfRangeException; the box keeps its old value.
                        If Me.numDayBri.Minimum <= CType(._day_brightness, Integer) AndAlso _
                            Me.numDayBri.Maximum >= CType(._day_brightness, Integer) Then
                            Me.numDayBri.Value = CType(._day_brightness, Integer)
                        End If
                    End If
                    If Me.numNightBri.Value <> ._night_brightness Then
                        If Me.numNightBri.Minimum <= CType(._night_brightness, Integer) AndAlso _
                            Me.numNightBri.Maximum >= CType(._night_brightness, Integer) Then
                            Me.numNightBri.Value = CType(._night_brightness, Integer)
                        End If
                    End If


                    If Me.tbrDayCon.Minimum <> .contrastRange.Min Then
                        Me.tbrDayCon.Minimum = .contrastRange.Min : Me.tbrNightCon.Minimum = .contrastRange.Min
                        Me.numDayCon.Minimum = .contrastRange.Min : Me.numNightCon.Minimum = .contrastRange.Min
                    End If
                    If Me.tbrDayCon.Maximum <> .contrastRange.Max Then
                        Me.tbrDayCon.Maximum = .contrastRange.Max : Me.tbrNightCon.Maximum = .contrastRange.Max
                        Me.numDayCon.Maximum = .contrastRange.Max : Me.numNightCon.Maximum = .contrastRange.Max
                    End If
                    If Me.numDayCon.Value <> ._day_contrast Then
                        If Me.numDayCon.Minimum <= CType(._day_contrast, Integer) AndAlso _
                            Me.numDayCon.Maximum >= CType(._day_contrast, Integer) Then
                            Me.numDayCon.Value = CType(._day_contrast, Integer)
                        End If
                    End If
                    If Me.numNightCon.Value <> ._night_contrast Then
                        If Me.numNightCon.Minimum <= CType(._night_contrast, Integer) AndAlso _
                            Me.numNightCon.Maximum >= CType(._night_contrast, Integer) Then
                            Me.numNightCon.Value = CType(._night_contrast, Integer)
                        End If
                    End If

                    If Me.tbrDayHue.Minimum <> .hueRange.Min Then
                        Me.tbrDayHue.Minimum = .hueRange.Min : Me.numDayHue.Minimum = .hueRange.Min
                        Me.tbrNightHue.Minimum = .hueRange.Min : Me.numNightHue.Minimum = .hueRange.Min
                    End If
                    If Me.tbrDayHue.Maximum <> .hueRange.Max Then
                        Me.tbrDayHue.Maximum = .hueRange.Max : Me.numDayHue.Maximum = .hueRange.Max
                        Me.tbrNightHue.Maximum = .hueRange.Max : Me.numNightHue.Maximum = .hueRange.Max
                    End If
                    If Me.numDayHue.Value <> ._day_hue Then
                        If Me.numDayHue.Minimum <= CType(._day_hue, Integer) AndAlso _
                            Me.numDayHue.Maximum >= CType(._day_hue, Integer) Then
                            Me.numDayHue.Value = CType(._day_hue, Integer)
                        End If
                    End If
                    If Me.numNightHue.Value <> ._night_hue Then
                        If Me.numNightHue.Minimum <= CType(._night_hue, Integer) AndAlso _
                            Me.numNightHue.Maximum >= CType(._night_hue, Integer) Then
                            Me.numNightHue.Value = CType(._night_hue, Integer)
                        End If
                    End If


                    If Me.tbrDaySat.Minimum <> .saturationRange.Min Then
                        Me.tbrDaySat.Minimum = .saturationRange.Min : Me.tbrNightSat.Minimum = .saturationRange.Min
                        Me.numDaySat.Minimum = .saturationRange.Min : Me.numNightSat.Minimum = .saturationRange.Min
                    End If
                    If Me.tbrDaySat.Maximum <> .saturationRange.Max Then
                        Me.tbrDaySat.Maximum = .saturationRange.Max : Me.tbrNightSat.Maximum = .saturationRange.Max
                        Me.numDaySat.Maximum = .saturationRange.Max : Me.numNightSat.Maximum = .saturationRange.Max
                    End If
                    If Me.numDaySat.Value <> ._day_saturation Then
                        If Me.numDaySat.Minimum <= CType(._day_saturation, Integer) AndAlso _
                            Me.numDaySat.Maximum >= CType(._day_saturation, Integer) Then
                            Me.numDaySat.Value = CType(._day_saturation, Integer)
                        End If
                    End If
                    If Me.numNightSat.Value <> ._night_saturation Then
                        If Me.numNightSat.Minimum <= CType(._night_saturation, Integer) AndAlso _
                            Me.numNightSat.Maximum >= CType(._night_saturation, Integer) Then
                            Me.numNightSat.Value = CType(._night_saturation, Integer)
                        End If
                    End If

                    ' Sharpness and gamma bounds and values are loaded even while UI_Gamma_Adjust
                    ' has hidden those controls, so they are already correct if the controls are
                    ' shown again.
                    If Me.tbrDaySha.Minimum <> .sharpnessRange.Min Then
                        Me.tbrDaySha.Minimum = .sharpnessRange.Min : Me.numDaySha.Minimum = .sharpnessRange.Min
                        Me.tbrNightSha.Minimum = .sharpnessRange.Min : Me.numNightSha.Minimum = .sharpnessRange.Min
                    End If
                    If Me.tbrDaySha.Maximum <> .sharpnessRange.Max Then
                        Me.tbrDaySha.Maximum = .sharpnessRange.Max : Me.numDaySha.Maximum = .sharpnessRange.Max
                        Me.tbrNightSha.Maximum = .sharpnessRange.Max : Me.numNightSha.Maximum = .sharpnessRange.Max
                    End If
                    If Me.numDaySha.Value <> ._day_sharpness Then
                        If Me.numDaySha.Minimum <= CType(._day_sharpness, Integer) AndAlso _
                           Me.numDaySha.Maximum >= CType(._day_sharpness, Integer) Then
                            Me.numDaySha.Value = CType(._day_sharpness, Integer)
                        End If
                    End If
                    If Me.numNightSha.Value <> ._night_sharpness Then
                        If Me.numNightSha.Minimum <= CType(._night_sharpness, Integer) AndAlso _
                           Me.numNightSha.Maximum >= CType(._night_sharpness, Integer) Then
                            Me.numNightSha.Value = CType(._night_sharpness, Integer)
                        End If
                    End If

                    If Me.tbrDayGam.Minimum <> .gammaRange.Min Then
                        Me.tbrDayGam.Minimum = .gammaRange.Min : Me.numDayGam.Minimum = .gammaRange.Min
                        Me.tbrNightGam.Minimum = .gammaRange.Min : Me.numNightGam.Minimum = .gammaRange.Min
                    End If
                    If Me.tbrDayGam.Maximum <> .gammaRange.Max Then
                        Me.tbrDayGam.Maximum = .gammaRange.Max : Me.numDayGam.Maximum = .gammaRange.Max
                        Me.tbrNightGam.Maximum = .gammaRange.Max : Me.numNightGam.Maximum = .gammaRange.Max
                    End If
                    If Me.numDayGam.Value <> ._day_gamma Then
                        If Me.numDayGam.Minimum <= CType(._day_gamma, Integer) AndAlso _
                           Me.numDayGam.Maximum >= CType(._day_gamma, Integer) Then
                            Me.numDayGam.Value = CType(._day_gamma, Integer)
                        End If
                    End If
                    If Me.numNightGam.Value <> ._night_gamma Then
                        If Me.numNightGam.Minimum <= CType(._night_gamma, Integer) AndAlso _
                           Me.numNightGam.Maximum >= CType(._night_gamma, Integer) Then
                            Me.numNightGam.Value = CType(._night_gamma, Integer)
                        End If
                    End If
                Case enumDvrSetupInfo.DvrDayNightSchedule
                    ' The day/night schedule lives in the separate _frmIrSc form, which refreshes
                    ' itself only if it has been created.
                    If IsNothing(_frmIrSc) = False Then _frmIrSc.UpdateValue()

                Case enumDvrSetupInfo.DvrRecBitrate
                    ' The bitrate list is rebuilt from the channel's supported values on every
                    ' refill, so switching channels never leaves another channel's choices in it.
                    ' Bitrates are added as integers, but GOP and frame rate are matched as
                    ' trimmed strings, so cboRecGop and cboRecFPS must hold string items in that
                    ' form.
                    Me.cboRecBitrate.Items.Clear()
                    Dim tmpBitrate As Integer
                    For Each tmpBitrate In .lstSupportBitrate
                        Me.cboRecBitrate.Items.Add(tmpBitrate)
                    Next
                    If Me.cboRecBitrate.SelectedItem <> ._Bitrate Then Me.cboRecBitrate.SelectedItem = ._Bitrate
                    If Me.cboRecGop.SelectedItem <> ._Gop.ToString.Trim Then Me.cboRecGop.SelectedItem = ._Gop.ToString.Trim
                    If Me.cboRecFPS.SelectedItem <> ._VoFrameRate.ToString.Trim Then Me.cboRecFPS.SelectedItem = ._VoFrameRate.ToString.Trim
                    ' Any other mode leaves the previous selection.
                    Select Case ._RcMode
                        Case clsTxCam.enumDvrRcMode.CBR
                            If Me.cboRecMode.SelectedItem <> "CBR" Then Me.cboRecMode.SelectedItem = "CBR"
                        Case clsTxCam.enumDvrRcMode.VBR
                            If Me.cboRecMode.SelectedItem <> "VBR" Then Me.cboRecMode.SelectedItem = "VBR"
                    End Select
                Case enumDvrSetupInfo.DvrSdVideoSource
                    ' Only NTSC and PAL are mapped; any other source value leaves cboNtscPal as it
                    ' was.
                    Select Case ._VideoSource
                        Case clsTxCam.enumVideoSource.NTSC
                            If Me.cboNtscPal.SelectedItem <> "NTSC" Then
                                Me.cboNtscPal.SelectedItem = "NTSC"
                            End If
                        Case clsTxCam.enumVideoSource.PAL
                            If Me.cboNtscPal.SelectedItem <> "PAL" Then
                                Me.cboNtscPal.SelectedItem = "PAL"
                            End If
                    End Select
                Case enumDvrSetupInfo.DvrFlip
                    ' _MirrorFlip is used directly as the list index, so it is applied only while
                    ' it is below the item count. With four items, 3 selects the last item and 4
                    ' is ignored.
                    If Me.cboFlip.Items.Count > ._MirrorFlip Then
                        If Me.cboFlip.SelectedIndex <> ._MirrorFlip Then Me.cboFlip.SelectedIndex = ._MirrorFlip
                    End If
                Case enumDvrSetupInfo.DvrPreSec
                    If Me.cboPreSec.Text <> ._PreSec.ToString Then
                        ' Zero seconds is shown as the text "OFF" instead of "0"; any other count
                        ' is shown as its number, so 5 shows as "5".
                        If ._PreSec = 0 Then
                            Me.cboPreSec.Text = "OFF"
                        Else
                            Me.cboPreSec.Text = ._PreSec.ToString
                        End If
                    End If
                    If Me.cboPostSec.Text <> ._PostSec.ToString Then
                        If ._PostSec = 0 Then
                            Me.cboPostSec.Text = "OFF"
                        Else
                            Me.cboPostSec.Text = ._PostSec.ToString
                        End If
                    End If
                Case enumDvrSetupInfo.DvrAlarmTypeChange
                    ' The alarm-type display is handled by a separate routine that takes the
                    ' channel number as a Byte.
                    Call ShowDvrRecordingAlarmType(CType(chNo, Byte))
            End Select
        End With
    End Sub

#End Region


#Region "[3531] CH Basic Begin"

    ''' <summary>
    ''' Runs when the camera list selection changes. If the channel being left has unsaved camera
    ''' edits, the user is asked whether to save (Yes, which clicks the save button), discard (No,
    ''' which clicks the cancel button) or stay (Cancel). Cancel puts the old index back with
    ''' _DontQry set, so the nested call to this handler skips the prompt, reloads the old channel
    ''' and keeps _LastCamChNo on it. The outer call then returns.
    ''' </summary>
    Private Sub lstCam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCam.SelectedIndexChanged
        If _DontQry = False Then
            If _LastCamChNo <> -1 Then
                If ChkDvrCamInfoDiff(CType(_LastCamChNo, Byte)) = True Then
                    Select Case System.Windows.Forms.MessageBox.Show(Me.lblMsg16.Text, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case Windows.Forms.DialogResult.Yes
                            Me.btnCamInfoSave.PerformClick()
                        Case Windows.Forms.DialogResult.No
                            Me.btnCamInfoCancel.PerformClick()
                        Case Windows.Forms.DialogResult.Cancel
                            _DontQry = True
                            Me.lstCam.SelectedIndex = _LastCamChNo
                            _DontQry = False
                            Return
                    End Select
                End If
            End If
        End If
        ' The new index is recorded even when not connected, so the next change compares against
        ' this channel.
        _LastCamChNo = lstCam.SelectedIndex
        If IsNothing(my3531) = False AndAlso my3531.IsConnected = True Then
            ' All streams are closed before the preview box is bound to the chosen channel, and a
            ' deselection (-1) stops after the close, so it leaves no preview running.
            Call CloseDVR3531_AllVideoStream()
            If _LastCamChNo = -1 Then Exit Sub

            picSetup.Image = Nothing
            my3531.SetUpPicBox(_LastCamChNo) = picSetup

            ' Puts the chosen channel's stream into edit mode so picSetup, which was just cleared
            ' and bound to this channel, shows its picture.
            my3531.VideoSelect(CType(_LastCamChNo, Byte)) = clsTxCam.enumVS.Edit
            Me.txtCamName.Text = my3531.DvrInfo._ChInfo(_LastCamChNo)._Name

            _JustShow = True
            ' The input-type group runs first because it sets the channel type and shows or hides
            ' the motion panel and camera-info tab before the other groups fill them.
            Call ShowChValue(enumDvrSetupInfo.DvrVinType, _LastCamChNo)

            ' HD6_10x uses only the basic 0–100 quality settings. Other models apply DvrSetupFlag
            ' first, so controls are enabled and shown, then load the ranged day/night values,
            ' then the video size.
            If my3531.Dvr3531Type = enumDvr3531Type.HD6_10x Then
                Me.lblVideoSize.Visible = False
                Me.cboVideoSize.Visible = False

                Call ShowChValue(enumDvrSetupInfo.CameraQualityAdjust, _LastCamChNo)
            Else
                Me.lblVideoSize.Visible = True
                Me.cboVideoSize.Visible = True

                Call ShowChValue(enumDvrSetupInfo.DvrSetupFlag, _LastCamChNo)
                Call ShowChValue(enumDvrSetupInfo.CameraAdvancedAdjust_3531, _LastCamChNo)
                Call ShowChValue(enumDvrSetupInfo.Camera_Picture_Change, _LastCamChNo)
            End If

            Call ShowChValue(enumDvrSetupInfo.DvrSwitchFlag, _LastCamChNo)
            Call ShowChValue(enumDvrSetupInfo.DvrRecBitrate, _LastCamChNo)
            Call ShowChValue(enumDvrSetupInfo.DvrSdVideoSource, _LastCamChNo)
            Call ShowChValue(enumDvrSetupInfo.DvrFlip, _LastCamChNo)

            _JustShow = False
            ' These requests run only after _JustShow is cleared, so they are not part of the fill
            ' of stored values.
            Call GetDvrChNoInfo()
            Call my3531.GetMotionCH(CType(_LastCamChNo, Byte))
        End If
    End Sub

    ''' <summary>
    ''' Same save/discard/stay prompt as the camera list, checking only the recording schedule of
    ''' the channel being left. Once a channel is chosen it reloads just that channel's recording
    ''' schedule, and ShowChValue skips it when not connected.
    ''' </summary>
    Private Sub lstScCam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstScCam.SelectedIndexChanged
        If _DontQry = False AndAlso _LastCamChNo <> -1 Then

            If ChkDvrRecScDiff(CType(_LastCamChNo, Byte), clsTxCam.enumScType.DvrRec) Then

                Select Case System.Windows.Forms.MessageBox.Show(Me.lblMsg16.Text, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        Me.btnDvrRecInfoSave.PerformClick()
                    Case Windows.Forms.DialogResult.No
                        Me.btnDvrRecInfoCancel.PerformClick()
                    Case Windows.Forms.DialogResult.Cancel
                        _DontQry = True
                        Me.lstScCam.SelectedIndex = _LastCamChNo
                        _DontQry = False
                        Return
                End Select
            End If

        End If
        _LastCamChNo = Me.lstScCam.SelectedIndex

        If _LastCamChNo <> -1 Then
            _JustShow = True
            Call ShowChValue(enumDvrSetupInfo.DvrRecordSchedule, _LastCamChNo)
            _JustShow = False
        End If
    End Sub

    Private Sub lstScAlmCam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstScAlmCam.SelectedIndexChanged
        If _DontQry = False AndAlso _LastCamChNo <> -1 Then

            ' Any of three kinds of unsaved change raises the prompt: alarm schedule, pre/post
            ' seconds or alarm type. OrElse stops at the first check that reports a change.
            If ChkDvrRecScDiff(CType(_LastCamChNo, Byte), clsTxCam.enumScType.DvrAlarm) = True OrElse _
                ChkDvrPrePostSecDiff(CType(_LastCamChNo, Byte)) = True OrElse _
                ChkDvrScAlarmTypeDiff(CType(_LastCamChNo, Byte)) = True Then

                Select Case System.Windows.Forms.MessageBox.Show(Me.lblMsg16.Text, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        Me.btnDvrAlmRecInfoSave.PerformClick()
                    Case Windows.Forms.DialogResult.No
                        Me.btnDvrAlmRecInfoCancel.PerformClick()
                    Case Windows.Forms.DialogResult.Cancel
                        _DontQry = True
                        Me.lstScAlmCam.SelectedIndex = _LastCamChNo
                        _DontQry = False
                        Return
                End Select
            End If

        End If
        _LastCamChNo = Me.lstScAlmCam.SelectedIndex

        If _LastCamChNo <> -1 Then
            _JustShow = True
            ' The alarm page shows three groups for the chosen channel: its alarm schedule, its
            ' pre/post recording seconds and its alarm type.
            Call ShowChValue(enumDvrSetupInfo.DvrRecordAlarmSchedule, _LastCamChNo)
            Call ShowChValue(enumDvrSetupInfo.DvrPreSec, _LastCamChNo)
            Call ShowChValue(enumDvrSetupInfo.DvrAlarmTypeChange, _LastCamChNo)
            _JustShow = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces the current channel's recording schedule with full-day entries for every weekday.
    ''' It changes both the stored list and the seven on-screen controls so they agree; writing to
    ''' the device is left to the page's save button.
    ''' </summary>
    Private Sub btnScAllDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScAllDay.Click
        If IsNothing(my3531) Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Dim SH As Byte = 0, SM As Byte = 0, EH As Byte = 24, EM As Byte = 0
            Dim day As Integer
            Dim daySchedule As timeSchedule.TimeScheduleControl
            Dim dayBit As Integer
            ' The stored list is emptied first, so the seven AddSchedule calls below leave exactly
            ' one full-day entry per weekday.
            ._lstRecSC.Clear()
            SH = 0 : SM = 0 : EH = 24 : EM = 0
            For day = 0 To 6
                ' pgRecSc must hold controls named Sc0 to Sc6 of type TimeScheduleControl, one per weekday,
                ' matching the bit used below.
                daySchedule = CType(pgRecSc.Controls("Sc" & day.ToString.Trim), timeSchedule.TimeScheduleControl)
                daySchedule.Clear()
                daySchedule.AddSchedule("00:00", "24:00")
                ' Each weekday is one bit of a Byte mask: day 0 gives 1, day 3 gives 8 and day 6
                ' gives 64, so all seven fit. The end time 24:00 (EH 24, EM 0) marks the end of
                ' the day, matching the "24:00" drawn in the control.
                dayBit = CInt(System.Math.Pow(2, day))
                With my3531.DvrInfo
                    .AddSchedule(enumScType.DvrRec, CType(_LastCamChNo, Byte), CType(dayBit, Byte) _
                    , SH, SM, EH, EM)
                End With

            Next
        End With
    End Sub

    ''' <summary>
    ''' Same as the recording all-day button, but for the alarm schedule. It uses controls ScAlm0 to
    ''' ScAlm6 on pgAlarmSc and the DvrAlarm schedule type.
    ''' </summary>
    Private Sub btnScAlmAllDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScAlmAllDay.Click
        If IsNothing(my3531) Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Dim SH As Byte = 0, SM As Byte = 0, EH As Byte = 24, EM As Byte = 0
            Dim day As Integer
            Dim daySchedule As timeSchedule.TimeScheduleControl
            Dim dayBit As Integer
            ._lstAlarmSC.Clear()
            SH = 0 : SM = 0 : EH = 24 : EM = 0
            For day = 0 To 6
                daySchedule = CType(pgAlarmSc.Controls("ScAlm" & day.ToString.Trim), timeSchedule.TimeScheduleControl)
                daySchedule.Clear()
                daySchedule.AddSchedule("00:00", "24:00")
                dayBit = CInt(System.Math.Pow(2, day))
                With my3531.DvrInfo
                    .AddSchedule(enumScType.DvrAlarm, CType(_LastCamChNo, Byte), CType(dayBit, Byte) _
                    , SH, SM, EH, EM)
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Empties the current channel's stored recording schedule and clears the matching Sc controls
    ''' on pgRecSc, so stored data and display stay in step.
    ''' </summary>
    Private Sub btnScClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScClear.Click
        If IsNothing(my3531) Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._lstRecSC.Clear()
            Call ScheduleClear("Sc", pgRecSc)
        End With
    End Sub

    ''' <summary>
    ''' Alarm-schedule counterpart of the clear button, using the ScAlm controls on pgAlarmSc.
    ''' </summary>
    Private Sub btnScAlmClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScAlmClear.Click
        If IsNothing(my3531) Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._lstAlarmSC.Clear()
            Call ScheduleClear("ScAlm", pgAlarmSc)
        End With
    End Sub

    
    ''' <summary>
    ''' Lets the user pick other channels in frmApply, built from the schedule list with the current
    ''' channel passed in, and copies the current recording schedule to each checked channel.
    ''' Nothing is copied unless the dialog returns OK. The dialog is disposed on both paths because
    ''' a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub btnScApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScApply.Click
        If IsNothing(my3531) Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        Dim tmpInt As Integer
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Dim frmA As frmApply = New frmApply()
            If frmA.ShowDialog(Me, Me.lstScCam, _LastCamChNo) = Windows.Forms.DialogResult.OK Then
                For tmpInt = 0 To frmA.lstApply.Length - 1
                    If frmA.lstApply(tmpInt).IsCheck = True Then
                        Call ApplySchedule(enumScType.DvrRec, _LastCamChNo, frmA.lstApply(tmpInt).ChIndex)
                    End If
                Next
            End If
            frmA.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Alarm-schedule counterpart of the apply button: it copies the current channel's alarm
    ''' schedule to every channel checked in frmApply.
    ''' </summary>
    Private Sub btnScAlmApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScAlmApply.Click
        If IsNothing(my3531) Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub
        Dim tmpInt As Integer
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Dim frmA As frmApply = New frmApply()
            If frmA.ShowDialog(Me, Me.lstScAlmCam, _LastCamChNo) = Windows.Forms.DialogResult.OK Then
                For tmpInt = 0 To frmA.lstApply.Length - 1
                    If frmA.lstApply(tmpInt).IsCheck = True Then
                        Call ApplySchedule(enumScType.DvrAlarm, _LastCamChNo, frmA.lstApply(tmpInt).ChIndex)
                    End If
                Next
            End If
            frmA.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Replaces the destination channel's stored schedule list with the source channel's entries.
    ''' Any type other than DvrRec is handled as the alarm list. The destination is cleared first,
    ''' so an empty source leaves the destination empty, and only the stored lists change here.
    ''' </summary>
    Private Sub ApplySchedule(ByVal ScType As enumScType, ByVal SrcIndex As Integer, ByVal DstIndex As Integer)
        If IsNothing(my3531) Then Exit Sub
        With my3531.DvrInfo
            If ScType = enumScType.DvrRec Then
                ._ChInfo(DstIndex)._lstRecSC.Clear()
                If ._ChInfo(SrcIndex)._lstRecSC.Count > 0 Then
                    ' ToArray takes a snapshot of the source list before AddRange appends its
                    ' entries to the destination.
                    ._ChInfo(DstIndex)._lstRecSC.AddRange(._ChInfo(SrcIndex)._lstRecSC.ToArray)
                End If
            Else
                ._ChInfo(DstIndex)._lstAlarmSC.Clear()
                If ._ChInfo(SrcIndex)._lstAlarmSC.Count > 0 Then
                    ._ChInfo(DstIndex)._lstAlarmSC.AddRange(._ChInfo(SrcIndex)._lstAlarmSC.ToArray)
                End If
            End If
        End With
    End Sub

#End Region


End Class
