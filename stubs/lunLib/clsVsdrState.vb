' Stand-in for the VSDR recorder: the recorder's state, kept in Vsdr.xml beside the program. The
' file is written with its defaults when it is missing; edit it to give the recorder other input,
' also while the viewer is connected: the recorder reports the changes. Settings the viewer writes
' are saved back to it.
Imports System.Xml.Serialization

Public Class clsVsdrState
    ''' <summary>The only address at which the recorder answers, and its port.</summary>
    Public Host As String = "127.0.0.1"
    Public Port As Integer = 6716
    ''' <summary>The login password; the admin page's passwords are the accounts' own.</summary>
    Public LoginPwd As String = "99999999"
    Public Name As String = "VSDR-16"
    Public TotCh As UShort = 16
    Public ScanRate As Double = 25.0
    Public RecStart As Date = Today.AddDays(-3)
    Public RecEnd As Date = Today
    ''' <summary>Disk share in use, in percent.</summary>
    Public HddPresent As Single = 40
    ''' <summary>True while another viewer plays back: a playback request is refused.</summary>
    Public PlayBackInUse As Boolean = False
    ''' <summary>One alarm input per channel, by index.</summary>
    Public Alarms As New List(Of clsVsdr.stAlarmState)
    Public CamPage As New clsVsdr.stCAMPAGE
    Public AdminPage As New clsVsdr.clsADMINSETTING_PAGE
    ''' <summary>The NCR (cash machine) log records.</summary>
    Public NcrLogs As New List(Of clsVsdr.stNcrLog)
    ''' <summary>Each camera's PTZ position, by channel.</summary>
    Public PtzPos As New List(Of clsVsdr.stPtzPos)
    ''' <summary>Offset of the recorder's clock from this machine's.</summary>
    Public ClockOffsetSec As Double = 0

    Public Shared Function Load(ByVal FileName As String) As clsVsdrState
        Dim xs As New XmlSerializer(GetType(clsVsdrState))
        If IO.File.Exists(FileName) Then
            Using fs As IO.FileStream = IO.File.OpenRead(FileName)
                Return CType(xs.Deserialize(fs), clsVsdrState)
            End Using
        End If
        Dim st As New clsVsdrState
        ReDim st.CamPage.Setting(st.TotCh - 1)
        For i As Integer = 0 To st.TotCh - 1
            st.Alarms.Add(New clsVsdr.stAlarmState With {.AlmName = String.Format("ALM{0}", i + 1), .State = False})
            st.CamPage.Setting(i) = New clsVsdr.stCAMSETTING
            st.CamPage.Setting(i).Info.txtCamName = String.Format("CAM{0:00}", i + 1)
        Next
        st.Save(FileName)
        Return st
    End Function

    Public Sub Save(ByVal FileName As String)
        Dim xs As New XmlSerializer(GetType(clsVsdrState))
        Using fs As IO.FileStream = IO.File.Create(FileName)
            xs.Serialize(fs, Me)
        End Using
    End Sub
End Class
