' Manages the motion, color and recording-schedule settings of one DVR channel on the setup form.
' Each area keeps two copies of its values. The live values sit in my3531, and a baseline sits in
' _DvrMotionClone or _dvrInfoClone. The Set and Save routines copy live values into the baseline,
' the Cancel routines copy the baseline back into the live values and the controls, and the
' Chk*Diff functions decide whether either step is needed. Each TrackBar is paired with a
' NumericUpDown, and the numeric box's ValueChanged handler both moves the trackbar and sends the
' change to the device. _JustShow stops that send while code fills the controls in bulk, and
' _LastCamChNo = -1 makes the handlers exit because no channel is selected.
Imports MiteTec.Net.basPublic
Imports vbTimeSchedule
Imports vbTimeSchedule.ucOneDay.enumScShowMode
Imports lunLib.clsTxCam

Partial Public Class frmSetup3531
    Inherits System.Windows.Forms.Form

#Region "==== Private 方法及副程式 for setup ===="

#Region "== MOTION Related Sub and Functions"
    ''' <summary> 顯示 DVR 的移動偵測設定內容 (顯示線程) </summary>
    ''' <param name="chNo">多頻道分割時,要顯示的頻道</param>
    Private Sub ShowDvrMotionSet(ByVal chNo As Byte)
        ' Without the region manager there is nothing to draw the rectangles into, so the
        ' sensitivity and enable controls are not refreshed either.
        If IsNothing(_MotionMgr) Then Exit Sub

        Dim oItem = my3531.Motion(chNo)
        Dim i As Int32

        '== part 1. 處理顯示的數值內容
        _MotionMgr.Clear()
        ' A slot with zero width or zero height is an unused slot and is not drawn. For example, a
        ' rect 0 wide and 40 high is skipped, while one 30 by 40 is added.
        For i = 0 To oItem.Rect.Length - 1
            If Not oItem.Rect(i).Width = 0 AndAlso Not oItem.Rect(i).Height = 0 Then
                _MotionMgr.Add(oItem.Rect(i))
            End If
        Next
        ' numSensitivity is not among the controls that numSat_ValueChanged handles, so filling it
        ' here sends nothing to the device.
        numSensitivity.Value = oItem.Sense
        '== part 2. 處理顯示的介面內容
        chkMotionAdd.Checked = oItem.Enable
        oItem = Nothing
    End Sub
    ''' <summary>將目前畫面上的設定同步到真正記憶體內 ( setAll 時使用 )</summary>
    ''' <param name="chNo">多頻道分割時,要顯示的頻道</param>
    ''' <remarks> 不立即送出指令或立即設定 hard-ware </remarks>
    Private Sub SetDvrMotion(ByVal chNo As Byte)
        ' Nothing is copied when ChkDvrMotionDiff reports no change for this channel, so the
        ' baseline is only rewritten when the live settings differ.
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse Not ChkDvrMotionDiff(chNo) Then Exit Sub
        Dim motionNew As clsMotion = my3531.Motion(chNo)
        ' The baseline receives the live values and becomes what CancelDvrMotion restores later.
        ' Rect.Clone gives the baseline its own array, so later writes to slots of the live array
        ' do not reach it.
        Dim motionClone As clsMotion = _DvrMotionClone(chNo)
        '== 這邊要作同步..
        With motionClone
            .Enable = motionNew.Enable
            .Sense = motionNew.Sense
            .Rect = motionNew.Rect.Clone
        End With
        my3531.Motion(chNo) = motionNew
    End Sub
    ''' <summary>
    ''' Does the reverse of SetDvrMotion by copying the baseline back into the live motion object
    ''' and then redrawing the display.
    ''' </summary>
    Private Sub CancelDvrMotion(ByVal chNo As Byte)
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        Dim motionNew As clsMotion = my3531.Motion(chNo)
        motionNew.Enable = _DvrMotionClone(chNo).Enable
        motionNew.Sense = _DvrMotionClone(chNo).Sense
        ' Slots are written into the existing live array rather than replacing it. The loop runs
        ' over the live array's length, so the baseline array must have at least as many slots.
        For i = 0 To motionNew.Rect.Length - 1
            motionNew.Rect(i) = _DvrMotionClone(chNo).Rect(i)
        Next
        ' Redraws the region manager, sensitivity box and enable check box from the values just
        ' restored.
        ShowDvrMotionSet(chNo)
    End Sub
#End Region

#Region "== COLOR Related Sub and Functions"
    ''' <summary>
    ''' A released trackbar only updates its paired NumericUpDown. That box's ValueChanged handler
    ''' then sends the value, so within this file a value reaches the device on mouse release and
    ''' not on each drag step. The sensitivity trackbar feeds numSensitivity, which no color handler
    ''' here processes.
    ''' </summary>
    Private Sub tbrSat_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tbrSat.MouseUp, tbrBri.MouseUp, tbrCon.MouseUp, tbrHue.MouseUp, tbrSensitivity.MouseUp
        '== 處理開機時的設定影像參數 1.Color
        Dim tbrItem As TrackBar = DirectCast(sender, TrackBar)
        Select Case tbrItem.Name
            Case tbrSat.Name
                ' The assignment is skipped when the box already holds the trackbar value, so an
                ' unchanged release does not start a second update.
                If numSat.Value <> tbrItem.Value Then numSat.Value = tbrItem.Value
            Case tbrBri.Name
                If numBri.Value <> tbrItem.Value Then numBri.Value = tbrItem.Value
            Case tbrCon.Name
                If numCon.Value <> tbrItem.Value Then numCon.Value = tbrItem.Value
            Case tbrHue.Name
                If numHue.Value <> tbrItem.Value Then numHue.Value = tbrItem.Value
            Case tbrSensitivity.Name
                If numSensitivity.Value <> tbrItem.Value Then numSensitivity.Value = tbrItem.Value
        End Select
    End Sub
    ''' <summary>
    ''' The numeric box is the single entry point for a color change. It moves the trackbar first
    ''' and then writes the channel field from the trackbar value.
    ''' </summary>
    Private Sub numSat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numSat.ValueChanged, numBri.ValueChanged, numCon.ValueChanged, numHue.ValueChanged
        '== 連動 TrackBar
        Dim numItem As NumericUpDown = DirectCast(sender, NumericUpDown)
        Select Case numItem.Name
            Case numSat.Name
                tbrSat.Value = numItem.Value
            Case numBri.Name
                tbrBri.Value = numItem.Value
            Case numCon.Name
                tbrCon.Value = numItem.Value
            Case numHue.Name
                tbrHue.Value = numItem.Value
        End Select
        ' The trackbar is kept in step even when nothing is sent. Sending is skipped when
        ' disconnected, when no channel is selected (-1), or while _JustShow is set by code that
        ' fills several boxes and sends once itself.
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _JustShow OrElse _LastCamChNo = -1 Then Exit Sub
        ' Only the field that belongs to the box that raised the event is changed; the other three
        ' keep their current values.
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Select Case numItem.Name
                Case numSat.Name
                    ._Saturation = tbrSat.Value
                Case numBri.Name
                    ._Brightness = tbrBri.Value
                Case numCon.Name
                    ._Contrast = tbrCon.Value
                Case numHue.Name
                    ._Hue = tbrHue.Value
            End Select
        End With
        ' One device update follows each single color change.
        my3531.SetDvrVideoColor()
    End Sub
    ''' <summary> 色彩 - 使用預設值按鈕事件 </summary>
    Private Sub btnDefColor_Click(sender As System.Object, e As System.EventArgs) Handles btnDefColor.Click
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _LastCamChNo = -1 Then Exit Sub
        ' With _JustShow set, the four box assignments below move their trackbars but cause no
        ' device sends. Without it, this click would send four separate color updates.
        _JustShow = True
        numSat.Value = 50
        numBri.Value = 50
        numCon.Value = 50
        numHue.Value = 50
        ' The fields are written here because the ValueChanged handler skipped them while
        ' _JustShow was True.
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ._Saturation = 50
            ._Brightness = 50
            ._Contrast = 50
            ._Hue = 50
        End With
        ' A single device update carries all four defaults.
        my3531.SetDvrVideoColor()
        ' Clearing the flag lets later edits by the user reach the device again.
        _JustShow = False
    End Sub
    ''' <summary> 日夜間參數 - 使用預設值按鈕事件 </summary>
    Private Sub btnDefDayNightColor_Click(sender As System.Object, e As System.EventArgs) Handles btnDefDayNightColor.Click
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            ' Only the set shown on the visible tab, Day or Night, is requested for the channel.
            ' Any other tab name requests nothing.
            Select Case tabDayNight.SelectedTab.Name
                Case pgDay.Name
                    my3531.GetDvrDayNightDefColor(enumDayOrNight.Day, _LastCamChNo)
                Case pgNight.Name
                    my3531.GetDvrDayNightDefColor(enumDayOrNight.Night, _LastCamChNo)
            End Select
        End With
    End Sub
    ''' <summary> 複製一份  </summary>
    ''' <param name="chNo">多頻道分割時,要顯示的頻道</param>
    Private Sub SetDvrColorSet(ByVal chNo As Byte)
        ' Copies the channel's live color values into _dvrInfoClone, which CancelDvrColorSet later
        ' restores from and against which the channel's color changes are compared.
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub

        With my3531.DvrInfo._ChInfo(chNo)
            ' The device type decides which fields are used. The Color type keeps four single
            ' values; any other type keeps six day and six night values. Only the set for the
            ' current type is copied, and the other set in the baseline keeps whatever it held.
            If my3531.Dvr3531Type = enumDvr3531Type.Color Then
                _dvrInfoClone._ChInfo(chNo)._Saturation = ._Saturation
                _dvrInfoClone._ChInfo(chNo)._Brightness = ._Brightness
                _dvrInfoClone._ChInfo(chNo)._Contrast = ._Contrast
                _dvrInfoClone._ChInfo(chNo)._Hue = ._Hue
            Else
                _dvrInfoClone._ChInfo(chNo)._day_saturation = ._day_saturation
                _dvrInfoClone._ChInfo(chNo)._day_brightness = ._day_brightness
                _dvrInfoClone._ChInfo(chNo)._day_contrast = ._day_contrast
                _dvrInfoClone._ChInfo(chNo)._day_hue = ._day_hue
                _dvrInfoClone._ChInfo(chNo)._day_sharpness = ._day_sharpness
                _dvrInfoClone._ChInfo(chNo)._day_gamma = ._day_gamma
                _dvrInfoClone._ChInfo(chNo)._night_saturation = ._night_saturation
                _dvrInfoClone._ChInfo(chNo)._night_brightness = ._night_brightness
                _dvrInfoClone._ChInfo(chNo)._night_contrast = ._night_contrast
                _dvrInfoClone._ChInfo(chNo)._night_hue = ._night_hue
                _dvrInfoClone._ChInfo(chNo)._night_sharpness = ._night_sharpness
                _dvrInfoClone._ChInfo(chNo)._night_gamma = ._night_gamma
            End If
        End With
    End Sub
    ''' <summary>將目前畫面上的設定 取消變更,設回回原先的</summary>
    ''' <param name="chNo">多頻道分割時,要顯示的頻道</param>
    Private Sub CancelDvrColorSet(ByVal chNo As Byte)
        ' Exits without touching the controls when ChkDvrColorDiff finds nothing to undo.
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse Not ChkDvrColorDiff(chNo) Then Exit Sub
        '- 色彩型態
        _JustShow = True

        ' _JustShow is already True at this point, so each box assignment below moves its trackbar
        ' without sending anything on its own.
        If my3531.Dvr3531Type = enumDvr3531Type.Color Then
            With my3531.DvrInfo._ChInfo(chNo)
                ._Saturation = _dvrInfoClone._ChInfo(chNo)._Saturation
                ._Brightness = _dvrInfoClone._ChInfo(chNo)._Brightness
                ._Contrast = _dvrInfoClone._ChInfo(chNo)._Contrast
                ._Hue = _dvrInfoClone._ChInfo(chNo)._Hue
                ' The boxes are set after the fields so the screen matches the restored values.
                ' The device is then updated once, just after this block.
                numSat.Value = ._Saturation
                numBri.Value = ._Brightness
                numCon.Value = ._Contrast
                numHue.Value = ._Hue
            End With
            my3531.SetDvrVideoColor()
        Else
            With my3531.DvrInfo._ChInfo(chNo)
                ' Each day or night value is restored only when it lies within the channel's range
                ' for that property. For example, if brightnessRange is 0 to 100, a baseline
                ' brightness of 120 is skipped, and both the live field and its box keep their
                ' current values.
                If _dvrInfoClone._ChInfo(chNo)._day_brightness >= .brightnessRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._day_brightness <= .brightnessRange.Max Then
                    ._day_brightness = _dvrInfoClone._ChInfo(chNo)._day_brightness
                    numDayBri.Value = ._day_brightness
                End If
                If _dvrInfoClone._ChInfo(chNo)._day_contrast >= .contrastRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._day_contrast <= .contrastRange.Max Then
                    ._day_contrast = _dvrInfoClone._ChInfo(chNo)._day_contrast
                    numDayCon.Value = ._day_contrast
                End If
                If _dvrInfoClone._ChInfo(chNo)._day_hue >= .hueRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._day_hue <= .hueRange.Max Then
                    ._day_hue = _dvrInfoClone._ChInfo(chNo)._day_hue
                    numDayHue.Value = ._day_hue
                End If
                If _dvrInfoClone._ChInfo(chNo)._day_saturation >= .saturationRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._day_saturation <= .saturationRange.Max Then
                    ._day_saturation = _dvrInfoClone._ChInfo(chNo)._day_saturation
                    numDaySat.Value = ._day_saturation
                End If
                If _dvrInfoClone._ChInfo(chNo)._day_sharpness >= .sharpnessRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._day_sharpness <= .sharpnessRange.Max Then
                    ._day_sharpness = _dvrInfoClone._ChInfo(chNo)._day_sharpness
                    numDaySha.Value = ._day_sharpness
                End If
                If _dvrInfoClone._ChInfo(chNo)._day_gamma >= .gammaRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._day_gamma <= .gammaRange.Max Then
                    ._day_gamma = _dvrInfoClone._ChInfo(chNo)._day_gamma
                    numDayGam.Value = ._day_gamma
                End If

                ' Night values are checked against the same ranges as the day values.
                If _dvrInfoClone._ChInfo(chNo)._night_brightness >= .brightnessRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._night_brightness <= .brightnessRange.Max Then
                    ._night_brightness = _dvrInfoClone._ChInfo(chNo)._night_brightness
                    numNightBri.Value = ._night_brightness
                End If
                If _dvrInfoClone._ChInfo(chNo)._night_contrast >= .contrastRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._night_contrast <= .contrastRange.Max Then
                    ._night_contrast = _dvrInfoClone._ChInfo(chNo)._night_contrast
                    numNightCon.Value = ._night_contrast
                End If
                If _dvrInfoClone._ChInfo(chNo)._night_hue >= .hueRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._night_hue <= .hueRange.Max Then
                    ._night_hue = _dvrInfoClone._ChInfo(chNo)._night_hue
                    numNightHue.Value = ._night_hue
                End If
                If _dvrInfoClone._ChInfo(chNo)._night_saturation >= .saturationRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._night_saturation <= .saturationRange.Max Then
                    ._night_saturation = _dvrInfoClone._ChInfo(chNo)._night_saturation
                    numNightSat.Value = ._night_saturation
                End If
                If _dvrInfoClone._ChInfo(chNo)._night_sharpness >= .sharpnessRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._night_sharpness <= .sharpnessRange.Max Then
                    ._night_sharpness = _dvrInfoClone._ChInfo(chNo)._night_sharpness
                    numNightSha.Value = ._night_sharpness
                End If
                If _dvrInfoClone._ChInfo(chNo)._night_gamma >= .gammaRange.Min AndAlso _dvrInfoClone._ChInfo(chNo)._night_gamma <= .gammaRange.Max Then
                    ._night_gamma = _dvrInfoClone._ChInfo(chNo)._night_gamma
                    numNightGam.Value = ._night_gamma
                End If
            End With
            ' One day/night device update is sent after all twelve fields have been checked.
            my3531.SetDvrDayNightColor()
        End If
        '- 這沒有另外開地方放的原因是怕可能分割時佔用太多地方了
        _JustShow = False

    End Sub
    ''' <summary>
    ''' The day/night counterpart of tbrSat_MouseUp: a released trackbar updates its paired box, and
    ''' that box's ValueChanged handler does the sending.
    ''' </summary>
    Private Sub tbrDayNight_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tbrDayGam.MouseUp, tbrDaySha.MouseUp, tbrDayHue.MouseUp, tbrDayCon.MouseUp, tbrDayBri.MouseUp, tbrDaySat.MouseUp, _
        tbrNightGam.MouseUp, tbrNightSha.MouseUp, tbrNightHue.MouseUp, tbrNightCon.MouseUp, tbrNightBri.MouseUp, tbrNightSat.MouseUp
        '== 處理開機時的設定影像參數 2.DayNightColor
        Dim tbrItem As TrackBar = DirectCast(sender, TrackBar)
        Select Case tbrItem.Name
            Case tbrDaySat.Name
                If numDaySat.Value <> tbrItem.Value Then numDaySat.Value = tbrItem.Value
            Case tbrDayBri.Name
                If numDayBri.Value <> tbrItem.Value Then numDayBri.Value = tbrItem.Value
            Case tbrDayCon.Name
                If numDayCon.Value <> tbrItem.Value Then numDayCon.Value = tbrItem.Value
            Case tbrDayHue.Name
                If numDayHue.Value <> tbrItem.Value Then numDayHue.Value = tbrItem.Value
            Case tbrDaySha.Name
                If numDaySha.Value <> tbrItem.Value Then numDaySha.Value = tbrItem.Value
            Case tbrDayGam.Name
                If numDayGam.Value <> tbrItem.Value Then numDayGam.Value = tbrItem.Value

            Case tbrNightSat.Name
                If numNightSat.Value <> tbrItem.Value Then numNightSat.Value = tbrItem.Value
            Case tbrNightBri.Name
                If numNightBri.Value <> tbrItem.Value Then numNightBri.Value = tbrItem.Value
            Case tbrNightCon.Name
                If numNightCon.Value <> tbrItem.Value Then numNightCon.Value = tbrItem.Value
            Case tbrNightHue.Name
                If numNightHue.Value <> tbrItem.Value Then numNightHue.Value = tbrItem.Value
            Case tbrNightSha.Name
                If numNightSha.Value <> tbrItem.Value Then numNightSha.Value = tbrItem.Value
            Case tbrNightGam.Name
                If numNightGam.Value <> tbrItem.Value Then numNightGam.Value = tbrItem.Value
        End Select
    End Sub
    ''' <summary>
    ''' The day/night counterpart of numSat_ValueChanged: it mirrors the box into its trackbar and
    ''' then writes the matching day or night field of the selected channel.
    ''' </summary>
    Private Sub numDayNight_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numDaySha.ValueChanged, numDayGam.ValueChanged, numDaySat.ValueChanged, _
        numDayBri.ValueChanged, numDayCon.ValueChanged, numDayHue.ValueChanged, numNightSha.ValueChanged, numNightGam.ValueChanged, numNightSat.ValueChanged, _
        numNightBri.ValueChanged, numNightCon.ValueChanged, numNightHue.ValueChanged
        '== 連動 TrackBar
        Dim numItem As NumericUpDown = DirectCast(sender, NumericUpDown)
        Select Case numItem.Name
            Case numDaySat.Name
                tbrDaySat.Value = numItem.Value
            Case numDayBri.Name
                tbrDayBri.Value = numItem.Value
            Case numDayCon.Name
                tbrDayCon.Value = numItem.Value
            Case numDayHue.Name
                tbrDayHue.Value = numItem.Value
            Case numDaySha.Name
                tbrDaySha.Value = numItem.Value
            Case numDayGam.Name
                tbrDayGam.Value = numItem.Value

            Case numNightSat.Name
                tbrNightSat.Value = numItem.Value
            Case numNightBri.Name
                tbrNightBri.Value = numItem.Value
            Case numNightCon.Name
                tbrNightCon.Value = numItem.Value
            Case numNightHue.Name
                tbrNightHue.Value = numItem.Value
            Case numNightSha.Name
                tbrNightSha.Value = numItem.Value
            Case numNightGam.Name
                tbrNightGam.Value = numItem.Value
        End Select
        ' Uses the same guard as the single-color handler, so bulk fills under _JustShow and the
        ' no-channel state (-1) only move the trackbar.
        If IsNothing(my3531) OrElse Not my3531.IsConnected OrElse _JustShow OrElse _LastCamChNo = -1 Then Exit Sub
        With my3531.DvrInfo._ChInfo(_LastCamChNo)
            Select Case numItem.Name
                Case numDaySat.Name
                    ._day_saturation = tbrDaySat.Value
                Case numDayBri.Name
                    ._day_brightness = tbrDayBri.Value
                Case numDayCon.Name
                    ._day_contrast = tbrDayCon.Value
                Case numDayHue.Name
                    ._day_hue = tbrDayHue.Value
                Case numDaySha.Name
                    ._day_sharpness = tbrDaySha.Value
                Case numDayGam.Name
                    ._day_gamma = tbrDayGam.Value
                Case numNightSat.Name
                    ._night_saturation = tbrNightSat.Value
                Case numNightBri.Name
                    ._night_brightness = tbrNightBri.Value
                Case numNightCon.Name
                    ._night_contrast = tbrNightCon.Value
                Case numNightHue.Name
                    ._night_hue = tbrNightHue.Value
                Case numNightSha.Name
                    ._night_sharpness = tbrNightSha.Value
                Case numNightGam.Name
                    ._night_gamma = tbrNightGam.Value
            End Select
        End With
        ' Each single day or night change sends one day/night update.
        my3531.SetDvrDayNightColor()
    End Sub
#End Region

#Region "== SCHEDULE REC Related Sub and Functions"
    ''' <summary> 顯示班表 </summary>
    Private Sub ShowDvrRecSchedule(ByVal lstRecSC As List(Of clsTxCam.clsDvrRecSchedule), ScType As enumScType)
        '- 首先要先清空班表 recplay/alarm 要分別處理
        Select Case ScType
            ' The page's day controls are cleared before drawing, so periods from a previously
            ' shown channel do not remain. The prefix names the control group on that page.
            Case clsTxCam.enumScType.BaseSc
                ScheduleClear("Sc", pgRecSc)
            Case clsTxCam.enumScType.AlarmSc
                ScheduleClear("ScAlm", pgAlarmSc)
        End Select

        ' With a missing or empty list, the schedule is left cleared.
        If IsNothing(lstRecSC) OrElse lstRecSC.Count <= 0 Then
            Exit Sub
        End If

        Dim i As Int32

        '- 顯示畫面

        For i = 0 To lstRecSC.Count - 1
            Dim period = lstRecSC(i)
            ' Hour and minute are joined without zero padding. For example, 8 and 5 give "8:5",
            ' and 23 and 30 give "23:30". AddSchedule receives the text as built.
            Dim stTime As String = period._StHour.ToString & ":" & period._StMinute.ToString
            Dim endTime As String = period._EndHour.ToString & ":" & period._EndMinute.ToString
            ' Every period is logged, including any that the switch below does not draw.
            Console.WriteLine(" SC week({0}) = {1}-{2}", period._RecWeek, stTime, endTime)

            Select Case ScType
                Case clsTxCam.enumScType.BaseSc
                    ' _RecWeek is read as a single-bit day flag, with 1, 2, 4, 8, 16, 32 and 64
                    ' selecting Sc0 through Sc6. A value with more than one bit set, such as 3,
                    ' matches no case and is not drawn.
                    Select Case period._RecWeek
                        Case 1
                            Sc0.AddSchedule(stTime, endTime)
                        Case 2
                            Sc1.AddSchedule(stTime, endTime)
                        Case 4
                            Sc2.AddSchedule(stTime, endTime)
                        Case 8
                            Sc3.AddSchedule(stTime, endTime)
                        Case 16
                            Sc4.AddSchedule(stTime, endTime)
                        Case 32
                            Sc5.AddSchedule(stTime, endTime)
                        Case 64
                            Sc6.AddSchedule(stTime, endTime)
                    End Select

                Case clsTxCam.enumScType.AlarmSc
                    ' The alarm schedule uses the same bit-to-control mapping, with ScAlm0 through
                    ' ScAlm6.
                    Select Case period._RecWeek
                        Case 1
                            ScAlm0.AddSchedule(stTime, endTime)
                        Case 2
                            ScAlm1.AddSchedule(stTime, endTime)
                        Case 4
                            ScAlm2.AddSchedule(stTime, endTime)
                        Case 8
                            ScAlm3.AddSchedule(stTime, endTime)
                        Case 16
                            ScAlm4.AddSchedule(stTime, endTime)
                        Case 32
                            ScAlm5.AddSchedule(stTime, endTime)
                        Case 64
                            ScAlm6.AddSchedule(stTime, endTime)
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>將目前畫面上的設定 與設定記憶體比較是否有變更</summary>
    Private Function ChkDvrRecScDiff(ByVal chNo As Byte, ScType As enumScType) As Boolean
        ' With no baseline or no connection, the function reports no change, so the save handler
        ' does nothing.
        If IsNothing(_dvrInfoClone) Then Return False
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Return False
        Dim i As Int32
        With my3531.DvrInfo._ChInfo(chNo)
            Select Case ScType
                Case enumScType.BaseSc
                    ' A different number of periods counts as a change without the items being
                    ' compared.
                    If ._lstRecSC.Count <> _dvrInfoClone._ChInfo(chNo)._lstRecSC.Count Then Return True

                    ' Items are compared in pairs by position, so the same periods in a different
                    ' order count as a change. When every check passes, or ScType matches neither
                    ' case, the function ends without a Return and gives the default False.
                    For i = 0 To ._lstRecSC.Count - 1
                        If ._lstRecSC(i)._StHour <> _dvrInfoClone._ChInfo(chNo)._lstRecSC(i)._StHour Then Return True
                        If ._lstRecSC(i)._StMinute <> _dvrInfoClone._ChInfo(chNo)._lstRecSC(i)._StMinute Then Return True
                        If ._lstRecSC(i)._EndHour <> _dvrInfoClone._ChInfo(chNo)._lstRecSC(i)._EndHour Then Return True
                        If ._lstRecSC(i)._EndMinute <> _dvrInfoClone._ChInfo(chNo)._lstRecSC(i)._EndMinute Then Return True
                        If ._lstRecSC(i)._RecWeek <> _dvrInfoClone._ChInfo(chNo)._lstRecSC(i)._RecWeek Then Return True
                    Next
                Case enumScType.AlarmSc
                    If ._lstAlarmSC.Count <> _dvrInfoClone._ChInfo(chNo)._lstAlarmSC.Count Then Return True

                    For i = 0 To ._lstAlarmSC.Count - 1
                        If ._lstAlarmSC(i)._StHour <> _dvrInfoClone._ChInfo(chNo)._lstAlarmSC(i)._StHour Then Return True
                        If ._lstAlarmSC(i)._StMinute <> _dvrInfoClone._ChInfo(chNo)._lstAlarmSC(i)._StMinute Then Return True
                        If ._lstAlarmSC(i)._EndHour <> _dvrInfoClone._ChInfo(chNo)._lstAlarmSC(i)._EndHour Then Return True
                        If ._lstAlarmSC(i)._EndMinute <> _dvrInfoClone._ChInfo(chNo)._lstAlarmSC(i)._EndMinute Then Return True
                        If ._lstAlarmSC(i)._RecWeek <> _dvrInfoClone._ChInfo(chNo)._lstAlarmSC(i)._RecWeek Then Return True
                    Next
            End Select

        End With
    End Function

    ''' <summary>將目前畫面上的設定同步到真正記憶體內</summary>
    Private Sub btnDvrRecInfoSave_Click(sender As System.Object, e As System.EventArgs) Handles btnDvrRecInfoSave.Click
        ' Saving happens only for a selected, connected channel whose base recording schedule
        ' differs from the baseline.
        If _LastCamChNo = -1 OrElse IsNothing(my3531) OrElse Not my3531.IsConnected OrElse Not ChkDvrRecScDiff(_LastCamChNo, enumScType.BaseSc) Then Exit Sub

        ' The upper bound is Count - 1, so 3 periods give indices 0 to 2. An empty list gives an
        ' empty array, and the baseline list is then also left empty.
        Dim lstClone(my3531.DvrInfo._ChInfo(_LastCamChNo)._lstRecSC.Count - 1) As clsTxCam.clsDvrRecSchedule
        my3531.DvrInfo._ChInfo(_LastCamChNo)._lstRecSC.CopyTo(lstClone)
        ' The baseline list is refilled in the live list's order, so the next ChkDvrRecScDiff
        ' finds no change.
        _dvrInfoClone._ChInfo(_LastCamChNo)._lstRecSC.Clear()
        _dvrInfoClone._ChInfo(_LastCamChNo)._lstRecSC.AddRange(lstClone)
        ' The baseline is updated before the send, and only the base schedule is sent. The alarm
        ' schedule is not sent by this handler.
        my3531.SetDvrRecSchedule(clsTxCam.enumScType.BaseSc)
    End Sub
#End Region

#End Region

End Class
