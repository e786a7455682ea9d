' Stand-in for the "3531" recorder: the recorder's state, kept in TxCam.xml beside the program.
' The file is written with its defaults when it is missing; edit it to give the recorder other
' input (address, name, disks, alarms, ...), also while the viewer is connected: the recorder
' reports the changes. Settings the viewer writes are saved back to it.
Imports System.Xml.Serialization

Public Class clsTxCamState
    ''' <summary>The only address and port at which the recorder answers.</summary>
    Public Host As String = "127.0.0.1"
    Public Port As Integer = 34000
    Public LoginUid As String = "admin"
    Public LoginPwd As String = "99999999"
    Public Mac As String = "00:1A:2B:3C:4D:5E"
    Public Name As String = "DVR-3531"
    Public Firmware As String = "1.0.3.5"
    Public Dvr3531Type As clsTxCam.enumDvr3531Type = clsTxCam.enumDvr3531Type.NORMAL
    Public LivePwd As String = "1111"
    Public PlayPwd As String = "2222"
    Public AdminPwd As String = "8888"
    ''' <summary>Wrong page passwords in a row after which the recorder locks.</summary>
    Public PwdErrLimit As Byte = 3
    Public Temperature As Byte = 38
    Public FanRPM0 As Integer = 2400
    Public FanRPM1 As Integer = 2350
    Public RecStart As Date = Today.AddDays(-7)
    Public RecEnd As Date = Today
    Public FreeSpace As Single = 62.5
    ''' <summary>True while another client plays back: a playback request is refused.</summary>
    Public PlayBackInUse As Boolean = False
    Public Disks As New List(Of clsTxCam.stHddMgrInfo)
    Public DvrInfo As New clsTxCam.clsDvrInfo
    Public Motions As New List(Of clsTxCam.clsMotion)
    ''' <summary>Alarms standing now; AlarmType Tampering is sent as an IVS alarm.</summary>
    Public Alarms As New List(Of clsTxCam.stNotifyAlarmState)
    Public SysLogs As New List(Of clsTxCam.stDvrSysLog)
    Public AlarmLogs As New List(Of clsTxCam.stDvrAlarmLog)
    Public EjLogs As New List(Of clsTxCam.stDvrEjLog)
    Public MeetingLogs As New List(Of clsTxCam.stDvrMeetingLog)

    Public Shared Function Load(ByVal FileName As String) As clsTxCamState
        Dim xs As New XmlSerializer(GetType(clsTxCamState))
        If IO.File.Exists(FileName) Then
            Using fs As IO.FileStream = IO.File.OpenRead(FileName)
                Return CType(xs.Deserialize(fs), clsTxCamState)
            End Using
        End If
        Dim st As New clsTxCamState
        st.Disks.Add(New clsTxCam.stHddMgrInfo With {.HD_ID = 0, .Disk_ID = "SATA-0", .SizeGB = 1000, .UsedGB = 250, .HddStatus = "OK"})
        st.Disks.Add(New clsTxCam.stHddMgrInfo With {.HD_ID = 1, .Disk_ID = "SATA-1", .SizeGB = 2000, .UsedGB = 1500, .HddStatus = "OK"})
        st.DvrInfo._TotCh = 16
        ReDim st.DvrInfo._ChInfo(15)
        For i As Integer = 0 To 15
            st.DvrInfo._ChInfo(i) = New clsTxCam.clsDvrChInfo With {._Name = String.Format("CH{0:00}", i + 1)}
            st.Motions.Add(New clsTxCam.clsMotion)
        Next
        For i As Integer = 1 To 30
            Dim t As Date = st.RecEnd.AddHours(-5 * i)
            st.SysLogs.Add(New clsTxCam.stDvrSysLog With {.LogNo = i, .UtcTime = t, .UserId = "admin", .EventId = i Mod 4, .ActionId = 1, .StateId = 0})
            st.AlarmLogs.Add(New clsTxCam.stDvrAlarmLog With {.LogNo = i, .UtcTime = t, .AlarmType = 1 + i Mod 4, .ChNo = 1 + i Mod 16, .AlarmText = "Alarm " & i, .EndTime = t.AddMinutes(1), .ConfirmTime = t.AddMinutes(2)})
            st.EjLogs.Add(New clsTxCam.stDvrEjLog With {.LogNo = i, .UtcTime = t, .EndTime = t.AddMinutes(3), .CardNumber = (4000123400000000 + i).ToString, .Location = "Lobby"})
            st.MeetingLogs.Add(New clsTxCam.stDvrMeetingLog With {.LogNo = i, .UtcTime = t, .EndTime = t.AddHours(1), .ConferenceName = "Meeting " & i, .Chairman = "Chair", .Participants = "A, B"})
        Next
        st.Save(FileName)
        Return st
    End Function

    Public Sub Save(ByVal FileName As String)
        Dim xs As New XmlSerializer(GetType(clsTxCamState))
        Using fs As IO.FileStream = IO.File.Create(FileName)
            xs.Serialize(fs, Me)
        End Using
    End Sub
End Class
