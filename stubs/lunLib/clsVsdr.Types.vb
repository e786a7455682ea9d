' Stand-in for the VSDR recorder SDK (lunLib.clsVsdr): its nested types and enums, as the viewer's
' files use them. The viewer edits its own copy of the setup pages (GetSetupSetting); only
' SetCamPage and SetAdminPage send it to the recorder.
Partial Public Class clsVsdr

    Public Enum enumPlayMode As Byte
        Scan
        Playback
        RE_VIDEO
        PTZ
        DispOff
        LogMode
        VdoSeting
        SetupMode
    End Enum
    Public Enum enumPlayCtrl As Byte
        PLAY
        [STOP]
        forward
        Backward
        FastForward
        FastBackward
        Search
    End Enum
    Public Enum enumAviRecState As Byte
        AviStop
        AviRec
        AviPause
    End Enum
    Public Enum enumPtzCtrl As Byte
        ptzUp
        ptzDown
        ptzPanLeft
        ptzPanRight
        ptzZoomIn
        ptzZoomOut
        ptzFocusNear
        ptzFocusFar
        ptzIrisOpen
        ptzIrisClose
        ptzAutoFocus
        ptzAutoIris
        ptzAutoPan
        ptzOsdShow
    End Enum
    Public Enum enumRecMode As Byte
        Always
        Schedule
    End Enum
    Public Enum enumRecQuality As Byte
        Best
        Higher
        Heigh
        Good
        Normal
    End Enum

    ''' <summary>A channel's alarm input: its name and whether it is in alarm.</summary>
    Public Structure stAlarmState
        Public AlmName As String
        Public State As Boolean
    End Structure

    Public Class stCAMPAGE_INFO
        Public CheckCameraStatus As Integer
        Public Rate As Integer
    End Class
    Public Class stCAMPAGE_HEADER
        Public Info As New stCAMPAGE_INFO
    End Class
    ''' <summary>The camera page: common header and one setting per channel.</summary>
    Public Class stCAMPAGE
        Public Header As New stCAMPAGE_HEADER
        Public Setting() As stCAMSETTING = {}
    End Class

    Public Class stCAMINFO
        Public txtCamName As String = ""
        Public bCamName() As Byte = New Byte(23) {}
    End Class
    Public Class stSCHEDULE_HEADER
        Public NumOfBlocks As Integer
    End Class
    Public Class stSCHEDULE_BLOCK
        Public StartHour As Byte
        Public StartMinute As Byte
        Public EndHour As Byte
        Public EndMinute As Byte
    End Class
    Public Class stSCHEDULE
        Public Header As New stSCHEDULE_HEADER
        Public Block() As stSCHEDULE_BLOCK = {New stSCHEDULE_BLOCK, New stSCHEDULE_BLOCK, New stSCHEDULE_BLOCK, New stSCHEDULE_BLOCK}
        Public Weekday As Integer = 127
        Public Sub Clesr()
            Header.NumOfBlocks = 0
        End Sub
    End Class
    Public Class stRECSTATE
        Public Mode As enumRecMode = enumRecMode.Always
        Public Quality As enumRecQuality = enumRecQuality.Good
        Public Rate As Integer
    End Class
    Public Class stCOLOR
        Public Brightness As Integer = 50
        Public Contrast As Integer = 50
        Public Saturation As Integer = 50
        Public Hue As Integer = 50
    End Class
    ''' <summary>One channel's camera settings.</summary>
    Public Class stCAMSETTING
        Public Info As New stCAMINFO
        Public Schedule As New stSCHEDULE
        Public State() As stRECSTATE = {New stRECSTATE}
        Public Color As New stCOLOR
        Public _FLAG_PTZTYPE_CAMERA As Boolean
        Public _FLAG_PTZLINK_CAMERA As Integer = 1
        Public _FLAG_HIDDEN_CAMERA As Boolean
    End Class

    ''' <summary>The admin page: the three account passwords.</summary>
    Public Class clsADMINSETTING_PAGE
        Public txt_Admin_PWD As String = "99999999"
        Public txt_Maint_PWD As String = "22222222"
        Public txt_Op_PWD As String = "11111111"
    End Class
End Class
