' Stand-in for the "3531" recorder SDK (lunLib.clsTxCam): what the setup screen (frmSetup3531)
' calls. Each setup request is answered with evnDvrSetupInfo, once for each channel where the value
' belongs to a channel; the network, time and temperature settings are kept in DvrInfo with the
' channels, and each write sends them to the recorder, which saves its state (TxCam.xml).
Partial Public Class clsTxCam

    ''' <summary>The answer to a setup request: which value, and of which channel (-1: the recorder's).</summary>
    Public Event evnDvrSetupInfo(ByVal sender As clsTxCam, ByVal Info As enumDvrSetupInfo, ByVal chNo As Integer)

    Public Enum enumDvrNetType As Byte
        [Static]
        DHCP
        PPPoE
    End Enum

    ''' <summary>Alarm types that start an alarm recording, one bit each.</summary>
    <Flags()> Public Enum enumDvrRecAlarmType As Byte
        Sensor = 1
        Motion = 2
        VLoss = 4
        CardInst = 8
    End Enum

    ''' <summary>The recorder's network settings.</summary>
    Public Class clsDvrNetInfo
        Public _NetType As enumDvrNetType = enumDvrNetType.Static
        Public _IPAddr As String = "127.0.0.1"
        Public _SubMask As String = "255.0.0.0"
        Public _Gateway As String = "127.0.0.1"
        Public _AutoDNS As Boolean = True
        Public _MasterDNS As String = "127.0.0.1"
        Public _SlaveDNS As String = "127.0.0.1"
        Public _Port As Integer = 34000
        Public _Upnp As Boolean
        Public _PPPoEUid As String = ""
        Public _PPPoEPwd As String = ""
    End Class

    Partial Public Class clsDvrInfo
        Public _NetInfo As New clsDvrNetInfo
        ''' <summary>The recorder's clock, as seconds ahead of this machine's.</summary>
        Public _TimeOffsetSec As Double
        ''' <summary>Index of the time zone in the list "(GMT-12:00)" .. "(GMT+12:00)"; 13 is GMT.</summary>
        Public _UtcOffset As Integer = 13
        Public _TimeSrvEnable As Boolean
        Public _TimeSrvName As String = ""
        ''' <summary>Added to the measured temperature.</summary>
        Public _TemperOffset As Integer
    End Class

    Partial Public Class clsDvrChInfo
        Public _RecAlarmType As enumDvrRecAlarmType = enumDvrRecAlarmType.Sensor Or enumDvrRecAlarmType.Motion
    End Class

    ''' <summary>
    ''' Asks for a setup value; evnDvrSetupInfo answers. The network request, made only as setup opens,
    ''' is answered with all of the recorder's saved settings, which the viewer's copy takes, so edits
    ''' left unsaved are gone; the camera values asked again when a channel is picked leave the copy as
    ''' it is.
    ''' </summary>
    Public Sub GetDvrSetupInfo(ByVal Info As enumDvrSetupInfo)
        If Not _IsLogin Then Exit Sub
        Dim Answer As enumDvrSetupInfo = Info
        Select Case Info
            Case enumDvrSetupInfo.CamSetEnabled, enumDvrSetupInfo.EnBitFlag, enumDvrSetupInfo.Type, enumDvrSetupInfo.Interface
                Answer = enumDvrSetupInfo.DvrVinType
            Case enumDvrSetupInfo.Standard
                Answer = enumDvrSetupInfo.DvrSdVideoSource
            Case enumDvrSetupInfo.OSDMode, enumDvrSetupInfo.OSDPosition
                Answer = enumDvrSetupInfo.DvrSwitchFlag
            Case enumDvrSetupInfo.ColorBrightness, enumDvrSetupInfo.ColorContrast, enumDvrSetupInfo.ColorSaturation
                Answer = enumDvrSetupInfo.CameraQualityAdjust
            Case enumDvrSetupInfo.SchedOn
                Answer = enumDvrSetupInfo.DvrRecordSchedule
            Case enumDvrSetupInfo.SchedAlm
                Answer = enumDvrSetupInfo.DvrRecordAlarmSchedule
            Case enumDvrSetupInfo.PreAlmRange
                Answer = enumDvrSetupInfo.DvrPreSec
            Case enumDvrSetupInfo.IP_Addr, enumDvrSetupInfo.MASK_Addr, enumDvrSetupInfo.MAC_Addr
                If Info = enumDvrSetupInfo.IP_Addr Then
                    _DvrInfo = CopyOf(_State.DvrInfo)
                    _Motions = CopyOf(_State.Motions)
                End If
                RaiseEvent evnDvrSetupInfo(Me, Info, -1)
                Exit Sub
        End Select
        For Ch As Integer = 0 To _State.DvrInfo._TotCh - 1
            RaiseEvent evnDvrSetupInfo(Me, Answer, Ch)
        Next
    End Sub

    ''' <summary>Asks for a channel's motion zones; evnDvrSetupInfo answers with Motion.</summary>
    Public Sub GetMotionCH(ByVal ChNo As Byte)
        If Not _IsLogin Then Exit Sub
        RaiseEvent evnDvrSetupInfo(Me, enumDvrSetupInfo.Motion, ChNo)
    End Sub

    ''' <summary>The recorder sets the channel's day or night colour to its defaults (the middle of
    ''' each range) and answers with the channel's colour values, which the viewer's copy takes.</summary>
    Public Sub GetDvrDayNightDefColor(ByVal DayOrNight As enumDayOrNight, ByVal ChNo As Integer)
        If Not _IsLogin Then Exit Sub
        For Each ChInfo As clsDvrChInfo In {_State.DvrInfo._ChInfo(ChNo), _DvrInfo._ChInfo(ChNo)}
            With ChInfo
                If DayOrNight = enumDayOrNight.Day Then
                    ._day_brightness = MidOf(.brightnessRange) : ._day_contrast = MidOf(.contrastRange)
                    ._day_saturation = MidOf(.saturationRange) : ._day_hue = MidOf(.hueRange)
                    ._day_sharpness = MidOf(.sharpnessRange) : ._day_gamma = MidOf(.gammaRange)
                Else
                    ._night_brightness = MidOf(.brightnessRange) : ._night_contrast = MidOf(.contrastRange)
                    ._night_saturation = MidOf(.saturationRange) : ._night_hue = MidOf(.hueRange)
                    ._night_sharpness = MidOf(.sharpnessRange) : ._night_gamma = MidOf(.gammaRange)
                End If
            End With
        Next
        SaveState()
        RaiseEvent evnDvrSetupInfo(Me, enumDvrSetupInfo.CameraAdvancedAdjust_3531, ChNo)
    End Sub

    Private Shared Function MidOf(ByVal Range As stRange) As Integer
        Return (Range.Min + Range.Max) \ 2
    End Function

    ''' <summary>The recorder's clock now.</summary>
    Public ReadOnly Property DvrTime() As Date
        Get
            If IsNothing(_State) Then Return Now
            Return Now.AddSeconds(_State.DvrInfo._TimeOffsetSec)
        End Get
    End Property

    Public Sub SetDvrNetInfo()
        Send("_NetInfo")
    End Sub
    Public Sub SetDvrRecAlarmType()
        Send("_RecAlarmType")
    End Sub
    Public Sub SetDvrPreAlarmSec()
        Send("_PreSec", "_PostSec")
    End Sub
    Public Sub SetDvrIrSchedule()
        Send("ir_cut_on", "ir_cut_off", "ir_cut_duty_cycle", "ir_cut_delay", "ir_schedule_start_time", "ir_schedule_end_time", "irsc_mode")
    End Sub
    ''' <summary>Sets the recorder's clock.</summary>
    Public Sub SetDvrTime(ByVal DvrTime As Date)
        If IsNothing(_State) Then Exit Sub
        _DvrInfo._TimeOffsetSec = DvrTime.Subtract(Now).TotalSeconds
        Send("_TimeOffsetSec")
    End Sub
    Public Sub SetDvrTimeZone()
        Send("_UtcOffset")
    End Sub
    Public Sub SetDvrTimeServer()
        Send("_TimeSrvEnable", "_TimeSrvName")
    End Sub
    ''' <summary>Sets the offset added to the measured temperature; the recorder reports its temperature with it.</summary>
    Public Sub SetDvrTemperOffset()
        Send("_TemperOffset")
        RaiseFan()
    End Sub
End Class
