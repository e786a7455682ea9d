' Stand-in for the "3531" recorder SDK (lunLib.clsTxCam): its nested types and enums, as the
' viewer's files use them. Where the files use two names for one value, both name that value.
Imports System.Xml.Serialization

Partial Public Class clsTxCam

    Public Enum enumDvrPageInfo As Byte
        Menu = 0
        LiveView = 1
        Vdo = LiveView
        PlayBack = 2
        Collect = PlayBack
        SearchLog = 3
        EventInfo = SearchLog
        SysLog = 4
        enumLogPage = 5
        Setup = 6
    End Enum
    Public Enum enumDvrLoginState As Byte
        CanUse = 0
        NoUse = 1
        PwdErr = 2
        SysLock = 3
    End Enum
    Public Enum enumScType As Byte
        Normal = 0
        DvrRec = Normal
        BaseSc = Normal
        Alarm = 1
        DvrAlarm = Alarm
        AlarmSc = Alarm
    End Enum
    Public Enum enumDvrVinType As Byte
        HDIP = 0
        IP_CAM = HDIP
        RtspIP = 1
        eRTSPCAM = RtspIP
        TW2968 = 2
    End Enum
    Public Enum enumDvr3531Type As Byte
        NORMAL = 0
        Color = NORMAL
        HD6_10x = 1
        IPCAM = 2
        PCIECAP = 3
    End Enum
    Public Enum enumAlarmType As Byte
        Sensor = 0
        MotionDection = 1
        VLOSS = 2
        Panic = 3
        Tampering = 4
    End Enum
    Public Enum enumDvrStateInfo As Byte
        Temperature
        FanRPM
        hdd_mgr_info
        Rec_time
        Rec_state
        Alarm_state
    End Enum
    Public Enum enumDvrSetupInfo
        StandaloneName
        IO_NAME
        IP_Addr
        MASK_Addr
        MAC_Addr
        Row8_Name
        Row8_Name_Eng
        Row8_Enable
        SN1
        Motion
        SenseEnv
        SenseEnvDefault
        SchedOn
        SchedAlm
        PreAlmRange
        Mature
        CamSetEnabled
        EnBitFlag
        Type
        Standard
        [Interface]
        OSDMode
        OSDPosition
        ColorBrightness
        ColorContrast
        ColorSaturation
        CameraAdvancedAdjust_3531
        CameraQualityAdjust
        Camera_Picture_Change
        DvrAlarmTypeChange
        DvrDayNightSchedule
        DvrFlip
        DvrPreSec
        DvrRecBitrate
        DvrRecordAlarmSchedule
        DvrRecordSchedule
        DvrSdVideoSource
        DvrSetupFlag
        DvrSwitchFlag
        DvrVinType
    End Enum
    Public Enum enumIsRemote As Byte
        Local = 0
        Remote = 1
    End Enum
    Public Enum enum_LoginAudioVideo As Byte
        Video = 0
        Audio = 1
    End Enum
    Public Enum enumLoginPriority As Byte
        Administrator = 0
        User = 1
    End Enum
    Public Enum enumVS As Byte
        Hide = 0
        Show = 1
        Edit = 2
    End Enum
    Public Enum enumAviRecState As Byte
        AviStop
        AviRec
        AviPause
    End Enum
    Public Enum enumEncodeType As Byte
        H264
        IV50
    End Enum
    Public Enum enumDvrPlayAction As Byte
        [STOP]
        FORWARD
        BACKWARD
    End Enum
    Public Enum enumStepDirection As Byte
        PRE
        [NEXT]
    End Enum
    Public Enum enumDvrRcMode As Byte
        CBR = 1
        VBR = 2
    End Enum
    Public Enum enumVideoSource As Byte
        NTSC
        PAL
    End Enum
    Public Enum enumDayOrNight As Byte
        Day
        Night
    End Enum
    Public Enum enum_irsc_mode As Byte
        lightsensor
        YDC
        Schedule
        External
    End Enum
    Public Enum enumDvrLogType As Byte
        SysLog
        AlarmLog
        EjLog
        MeetingLog
    End Enum
    Public Enum enumDvrLogDir As Byte
        Asc
        Desc
    End Enum
    Public Enum enumNoVideoFile As Byte
        HaveFile
        NoFile
    End Enum

    ''' <summary>One recording period of a channel: the week days (one bit a day) and the times.</summary>
    Public Class clsDvrRecSchedule
        Public _RecWeek As Byte
        Public _StHour As Byte
        Public _StMinute As Byte
        Public _EndHour As Byte
        Public _EndMinute As Byte
    End Class

    ''' <summary>The settings of one channel; _FPS is the rate the channel now sends.</summary>
    Partial Public Class clsDvrChInfo
        Public _Name As String = ""
        Public _Enable As Boolean = True
        Public _VinType As enumDvrVinType = enumDvrVinType.TW2968
        Public _IPCamIP As String = ""
        Public _RtspURL As String = ""
        Public _RtspUid As String = ""
        Public _RtspPwd As String = ""
        Public _VideoSource As enumVideoSource = enumVideoSource.NTSC
        Public _Bitrate As Integer = 2048
        Public _Gop As Integer = 30
        Public _VoFrameRate As Integer = 30
        Public _FPS As Integer
        Public _RcMode As enumDvrRcMode = enumDvrRcMode.CBR
        Public _MirrorFlip As Integer
        Public _Brightness As Integer = 50
        Public _Contrast As Integer = 50
        Public _Saturation As Integer = 50
        Public _Hue As Integer = 50
        Public _day_brightness As Integer = 50
        Public _day_contrast As Integer = 50
        Public _day_saturation As Integer = 50
        Public _day_hue As Integer = 50
        Public _day_gamma As Integer = 50
        Public _day_sharpness As Integer = 50
        Public _night_brightness As Integer = 50
        Public _night_contrast As Integer = 50
        Public _night_saturation As Integer = 50
        Public _night_hue As Integer = 50
        Public _night_gamma As Integer = 50
        Public _night_sharpness As Integer = 50
        Public osd_en As Boolean = True
        Public vloss_alarm_en As Boolean = True
        Public Tampering_en As Boolean
        Public Recordd1format_en As Boolean
        Public _lstRecSC As New List(Of clsDvrRecSchedule)
        Public _lstAlarmSC As New List(Of clsDvrRecSchedule)
        Public _VinNo As Integer
        Public _PreSec As Integer = 5
        Public _PostSec As Integer = 10
        Public _VideoSize As String = "1920x1080"
        Public lstSupportBitrate() As Integer = {512, 1024, 2048, 4096}
        Public brightnessRange As New stRange
        Public contrastRange As New stRange
        Public saturationRange As New stRange
        Public hueRange As New stRange
        Public gammaRange As New stRange
        Public sharpnessRange As New stRange
        Public UI_NTSC_Adjust As Boolean = True
        Public UI_VideoLossDetection As Boolean = True
        Public UI_ScreenDisplay As Boolean = True
        Public UI_Tampering As Boolean = True
        Public UI_RecordD1Format As Boolean = True
        Public UI_VideoSizeAdjust As Boolean = False
        Public UI_Gamma_Adjust As Boolean = True
        Public UI_DayNightSetting As Boolean = True
        ''' <summary>IR cut: supported modes (one bit each), duty cycle, delay and schedule (seconds of the day).</summary>
        Public supported_mode As Byte = 15
        Public supported_dutycycle As Byte = 1
        Public supported_delaytime As Byte = 1
        Public ir_cut_delay_min As Integer = 0
        Public ir_cut_delay_max As Integer = 60
        Public ir_cut_on As Integer = 30
        Public ir_cut_off As Integer = 70
        Public ir_cut_duty_cycle As Integer = 4
        Public ir_cut_delay As Integer = 5
        Public ir_schedule_start_time As Integer = 18 * 3600
        Public ir_schedule_end_time As Integer = 6 * 3600
        Public irsc_mode As enum_irsc_mode = enum_irsc_mode.lightsensor

        ''' <summary>Shows the channel's picture size in the box.</summary>
        Public Sub ShowCurCamSize(ByVal cbo As ComboBox)
            cbo.Items.Clear()
            cbo.Items.Add(_VideoSize)
            cbo.SelectedIndex = 0
        End Sub
    End Class

    ''' <summary>The range a colour value may take.</summary>
    Public Class stRange
        Public Min As Integer = 0
        Public Max As Integer = 100
    End Class

    ''' <summary>The recorder's channels and their settings.</summary>
    Partial Public Class clsDvrInfo
        Public _TotCh As Byte
        Public _ChInfo() As clsDvrChInfo = {}

        Private Function ScList(ByVal ScType As enumScType, ByVal ChNo As Integer) As List(Of clsDvrRecSchedule)
            If ScType = enumScType.Alarm Then Return _ChInfo(ChNo)._lstAlarmSC
            Return _ChInfo(ChNo)._lstRecSC
        End Function

        Public Sub AddSchedule(ByVal ScType As enumScType, ByVal ChNo As Byte, ByVal Week As Byte, ByVal StHour As Byte, ByVal StMin As Byte, ByVal EndHour As Byte, ByVal EndMin As Byte)
            ScList(ScType, ChNo).Add(New clsDvrRecSchedule With {._RecWeek = Week, ._StHour = StHour, ._StMinute = StMin, ._EndHour = EndHour, ._EndMinute = EndMin})
        End Sub

        Public Sub DelSchedule(ByVal ScType As enumScType, ByVal ChNo As Integer, ByVal Week As Integer, ByVal StHour As Byte, ByVal StMin As Byte, ByVal EndHour As Byte, ByVal EndMin As Byte)
            ScList(ScType, ChNo).RemoveAll(Function(x) x._RecWeek = Week AndAlso x._StHour = StHour AndAlso x._StMinute = StMin AndAlso x._EndHour = EndHour AndAlso x._EndMinute = EndMin)
        End Sub
    End Class

    ''' <summary>A channel's motion zones and sensitivity.</summary>
    Public Class clsMotion
        Public Enable As Boolean
        Public Sense As Integer = 5
        Public Rect() As Rectangle = New Rectangle(3) {}

        Public Sub ClearMotions()
            For i As Integer = 0 To Rect.Length - 1
                Rect(i) = Rectangle.Empty
            Next
        End Sub
    End Class

    ''' <summary>The recorded range sent when the playback page opens.</summary>
    Public Class clsDvrRecTimeInfo
        Public RecStTime As Date
        Public RecEndTime As Date
    End Class

    Public Structure stHddMgrInfo
        Public HD_ID As Integer
        Public Disk_ID As String
        Public SizeGB As Integer
        Public UsedGB As Integer
        Public HddStatus As String
    End Structure

    ''' <summary>One alarm of a channel, as the recorder notifies it.</summary>
    Public Structure stNotifyAlarmState
        Public ChNo As Integer
        Public AlarmType As enumAlarmType
        Public IsAlarm As Boolean
    End Structure

    ''' <summary>The alarms still standing on one channel.</summary>
    Public Class stLastAlarmState
        Public HaveAlarm As Boolean
    End Class

    Public Structure stDvrLogCount
        Public LogUtcStTime As Date
        Public LogUtcEndTime As Date
        Public TotalLogCount As Integer
    End Structure

    Public Structure stDvrSysLog
        Public LogNo As UInteger
        Public UtcTime As Date
        Public UserId As String
        Public EventId As Integer
        Public ActionId As Integer
        Public StateId As Integer
    End Structure
    ''' <summary>An alarm record: AlarmType 1 sensor, 2 motion, 3 video loss, 4 tampering; ChNo from 1.</summary>
    Public Structure stDvrAlarmLog
        Public LogNo As UInteger
        Public UtcTime As Date
        Public AlarmType As Byte
        Public ChNo As Byte
        Public AlarmText As String
        Public EndTime As Date
        Public ConfirmTime As Date
    End Structure
    ''' <summary>A card access record.</summary>
    Public Structure stDvrEjLog
        Public LogNo As UInteger
        Public UtcTime As Date
        Public EndTime As Date
        Public CardNumber As String
        Public Location As String
    End Structure
    Public Structure stDvrMeetingLog
        Public LogNo As UInteger
        Public UtcTime As Date
        Public EndTime As Date
        Public ConferenceName As String
        Public Chairman As String
        Public Participants As String
    End Structure
End Class
