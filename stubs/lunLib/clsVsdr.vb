' Stand-in for the VSDR recorder SDK (lunLib.clsVsdr): a plain recorder that runs in process. Its
' state (clsVsdrState) is loaded from Vsdr.xml beside the program at Connect, again each second
' while the file changes, and saved back when the viewer writes settings. It answers only at the
' address and port named there; each call is answered with the events the real recorder sends,
' computed from that state. Pictures are plain generated frames showing the channel name and the
' time.
Imports System.Threading

Partial Public Class clsVsdr
    Implements IDisposable

    ''' <summary>Path of the recorder's state file.</summary>
    Public Shared StateFile As String = IO.Path.Combine(Application.StartupPath, "Vsdr.xml")

    Public Event SckTryConnect(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    Public Event SckConnect(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    Public Event SckClose(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer, ByVal VsdrName As String, ByVal RemoteBreak As Boolean)
    Public Event SckError(ByVal sender As clsVsdr, ByVal Description As String)
    Public Event LoginFail(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    Public Event RecRange(ByVal sender As clsVsdr, ByVal Ch As Byte, ByVal ScanRate As Double, ByVal RecStUtc As Date, ByVal RecEndUtc As Date, ByVal HddPresent As Single)
    Public Event Alarm(ByVal sender As clsVsdr, ByVal ch As Byte, ByVal Type As Byte, ByVal IsAlarm As Boolean)
    Public Event AlarmName(ByVal sender As clsVsdr, ByVal AlarmState() As stAlarmState)
    Public Event PlayBackUsing(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    Public Event VsdrInfo(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer, ByVal VsdrName As String, ByVal TotCh As UShort)
    Public Event NeedLogin(ByVal sender As clsVsdr)
    Public Event ShowVdoWindow(ByVal sender As clsVsdr, ByVal PlayMode As enumPlayMode)
    Public Event EvnCamPageResponse(ByVal sender As clsVsdr, ByRef CAMPAGE As stCAMPAGE)
    Public Event EvnAdminPageResponse(ByVal sender As clsVsdr, ByRef AdminPage As clsADMINSETTING_PAGE)

    Private _State As clsVsdrState = Nothing
    ''' <summary>When the state file was last read or written here.</summary>
    Private _FileTime As Date
    Private _IP As String = ""
    Private _PORT As Integer
    Private _Connected As Boolean = False
    Private _IsLogin As Boolean = False
    Private _PlayMode As enumPlayMode = enumPlayMode.Scan
    Private _CurSelCh As UInt32
    Private _ScanCh As Integer = -1
    Private _Timer As System.Threading.Timer = Nothing
    Private _Pics() As PictureBox = Nothing
    Private _Lbls() As Label = Nothing
    Private _PicFull As PictureBox = Nothing

    Public WaitShowDlg As Boolean = False
    Public IsFullMode As Boolean = False
    Public PTZFn As Boolean = True
    Public AviOutPath As String = Application.StartupPath

    ''' <summary>Dials the recorder; SckConnect, NeedLogin or SckError tells the result.</summary>
    Public Sub Connect(ByVal IP As String, ByVal PORT As Integer, ByVal Pwd As String)
        _IP = IP
        _PORT = PORT
        clsTxCam.StartWhenIdle(Sub() ConnectThread(Pwd))
    End Sub

    Private Sub ConnectThread(ByVal Pwd As String)
        RaiseEvent SckTryConnect(Me, _IP, _PORT)
        Dim st As clsVsdrState
        Try
            st = clsVsdrState.Load(StateFile)
            _FileTime = IO.File.GetLastWriteTimeUtc(StateFile)
        Catch ex As Exception
            RaiseEvent SckError(Me, ex.Message)
            Exit Sub
        End Try
        If _PORT <> st.Port OrElse Not clsTxCam.SameHost(_IP, st.Host) Then
            RaiseEvent SckError(Me, String.Format("No connection could be made to {0}:{1}", _IP, _PORT))
            Exit Sub
        End If
        _State = st
        _Connected = True
        If Pwd = _State.LoginPwd Then
            LoginOk()
        Else
            WaitShowDlg = True
            RaiseEvent NeedLogin(Me)
        End If
    End Sub

    ''' <summary>Answers a login password asked for by NeedLogin.</summary>
    Public Sub SendLoginPwd(ByVal Pwd As String)
        WaitShowDlg = False
        If Not _Connected Then Exit Sub
        If Pwd = _State.LoginPwd Then
            LoginOk()
        Else
            RaiseEvent LoginFail(Me, _IP, _PORT)
        End If
    End Sub

    Private Sub LoginOk()
        _IsLogin = True
        _CurSelCh = TotChBitMask
        RaiseEvent SckConnect(Me, _IP, _PORT)
        RaiseEvent VsdrInfo(Me, _IP, _PORT, _State.Name, _State.TotCh)
        RaiseEvent AlarmName(Me, _State.Alarms.ToArray)
        ' The tick runs on the viewer's thread: Mono's GDI+ can't draw the frames beside the viewer's own drawing.
        Dim ui As SynchronizationContext = SynchronizationContext.Current
        _Timer = New System.Threading.Timer(Sub(o) If IsNothing(ui) Then Tick(o) Else ui.Post(AddressOf Tick, o), Nothing, 0, 1000)
    End Sub

    Public ReadOnly Property Connected() As Boolean
        Get
            Return _Connected
        End Get
    End Property
    Public ReadOnly Property IP() As String
        Get
            Return _IP
        End Get
    End Property
    Public ReadOnly Property PORT() As Integer
        Get
            Return _PORT
        End Get
    End Property
    Public ReadOnly Property VsdrName() As String
        Get
            If IsNothing(_State) Then Return ""
            Return _State.Name
        End Get
    End Property
    Public ReadOnly Property TotCh() As UShort
        Get
            If IsNothing(_State) Then Return 0
            Return _State.TotCh
        End Get
    End Property
    Public ReadOnly Property TotChBitMask() As UInt32
        Get
            Return CUInt((1UL << TotCh) - 1UL)
        End Get
    End Property
    Public ReadOnly Property CurSelCh() As UInt32
        Get
            Return _CurSelCh
        End Get
    End Property

    ''' <summary>Asks the recorder for a mode; it answers ShowVdoWindow with the window to open.</summary>
    Public Property PlayMode() As enumPlayMode
        Get
            If _PlayMode = enumPlayMode.Scan AndAlso IsPtzView() Then Return enumPlayMode.PTZ
            Return _PlayMode
        End Get
        Set(ByVal value As enumPlayMode)
            If Not _IsLogin Then Exit Property
            Select Case value
                Case enumPlayMode.Playback
                    If _State.PlayBackInUse Then
                        RaiseEvent PlayBackUsing(Me, _IP, _PORT)
                        Exit Property
                    End If
                    _PlayMode = enumPlayMode.RE_VIDEO
                    StartPlayback()
                Case enumPlayMode.DispOff
                    _PlayMode = enumPlayMode.LogMode
                Case enumPlayMode.VdoSeting
                    _PlayMode = enumPlayMode.SetupMode
                Case Else
                    _PlayMode = value
            End Select
            RaiseEvent ShowVdoWindow(Me, _PlayMode)
        End Set
    End Property

    ''' <summary>The viewer's copies of the setup pages, taken at GetSetupSetting; only SetCamPage and SetAdminPage send them.</summary>
    Private _CamPage As stCAMPAGE = Nothing
    Private _AdminPage As clsADMINSETTING_PAGE = Nothing

    Public ReadOnly Property myCAMPAGE() As stCAMPAGE
        Get
            Return _CamPage
        End Get
    End Property
    Public ReadOnly Property myAdminPage() As clsADMINSETTING_PAGE
        Get
            Return _AdminPage
        End Get
    End Property

    ''' <summary>Sends the camera and admin pages: the viewer gets its own copy of the recorder's.</summary>
    Public Sub GetSetupSetting()
        If Not _IsLogin Then Exit Sub
        _CamPage = clsTxCam.CopyOf(_State.CamPage)
        _AdminPage = clsTxCam.CopyOf(_State.AdminPage)
        RaiseEvent EvnCamPageResponse(Me, _CamPage)
        RaiseEvent EvnAdminPageResponse(Me, _AdminPage)
    End Sub
    ''' <summary>The recorder takes a copy of the viewer's camera page and saves it.</summary>
    Public Sub SetCamPage()
        If IsNothing(_State) Then Exit Sub
        _State.CamPage = clsTxCam.CopyOf(_CamPage)
        SaveState()
    End Sub
    Public Sub SetAdminPage()
        If IsNothing(_State) Then Exit Sub
        _State.AdminPage = clsTxCam.CopyOf(_AdminPage)
        SaveState()
    End Sub
    Public Sub SetVsdrTime(ByVal t As Date)
        If IsNothing(_State) Then Exit Sub
        _State.ClockOffsetSec = t.Subtract(Now).TotalSeconds
        SaveState()
    End Sub

    Private Sub SaveState()
        If IsNothing(_State) Then Exit Sub
        SyncLock _State
            _State.Save(StateFile)
            _FileTime = IO.File.GetLastWriteTimeUtc(StateFile)
        End SyncLock
    End Sub

    ''' <summary>
    ''' When the state file has changed since it was read or written here, takes it as the
    ''' recorder's state and reports the alarm inputs that went on or off. An address that is no
    ''' longer the recorder's drops the connection, as the recorder going away does. False once dropped.
    ''' </summary>
    Private Function Reload() As Boolean
        Dim t As Date = IO.File.GetLastWriteTimeUtc(StateFile)
        If t = _FileTime Then Return True
        Dim Old As clsVsdrState = _State
        _State = clsVsdrState.Load(StateFile)
        _FileTime = t
        If _PORT <> _State.Port OrElse Not clsTxCam.SameHost(_IP, _State.Host) Then
            Dispose()
            RaiseEvent SckClose(Me, _IP, _PORT, _State.Name, True)
            Return False
        End If
        For Ch As Integer = 0 To _State.Alarms.Count - 1
            Dim Was As Boolean = Ch < Old.Alarms.Count AndAlso Old.Alarms(Ch).State
            If _State.Alarms(Ch).State <> Was Then RaiseEvent Alarm(Me, CByte(Ch), 0, _State.Alarms(Ch).State)
        Next
        Return True
    End Function

    ' Video.
    Public Sub VdoStart()
    End Sub
    Public Sub VideoSelect(ByVal SelCh As UInt32)
        _CurSelCh = SelCh
    End Sub
    Public WriteOnly Property SetPics() As PictureBox()
        Set(ByVal value As PictureBox())
            _Pics = value
        End Set
    End Property
    Public WriteOnly Property SetLbls() As Label()
        Set(ByVal value As Label())
            _Lbls = value
        End Set
    End Property
    Public WriteOnly Property SetPicFull() As PictureBox
        Set(ByVal value As PictureBox)
            _PicFull = value
        End Set
    End Property
    ''' <summary>True once no picture boxes are held.</summary>
    Public ReadOnly Property IsCloseVideo() As Boolean
        Get
            Return IsNothing(_Pics)
        End Get
    End Property
    ''' <summary>The current frame of a channel, its time in Tag; Nothing for a channel the recorder lacks.</summary>
    Public Function GetSnap(ByVal Ch As Integer) As Bitmap
        If Not _IsLogin OrElse Ch >= TotCh Then Return Nothing
        Return MakeFrame(Ch, 352, 240)
    End Function

    ''' <summary>Once a second: what changed in the state file, the next channel of the scan with the recorded range, and the frames.</summary>
    Private Sub Tick(ByVal o As Object)
        If Not _IsLogin Then Exit Sub
        Try
            If Not Reload() Then Exit Sub
            _ScanCh = (_ScanCh + 1) Mod _State.TotCh
            RaiseEvent RecRange(Me, CByte(_ScanCh), _State.ScanRate, _State.RecStart, _State.RecEnd, _State.HddPresent)
            Dim pics() As PictureBox = _Pics
            If Not IsNothing(pics) Then
                For Ch As Integer = 0 To Math.Min(pics.Length, _State.TotCh) - 1
                    If Not IsNothing(pics(Ch)) Then ShowFrame(pics(Ch), MakeFrame(Ch, Math.Max(pics(Ch).Width, 16), Math.Max(pics(Ch).Height, 16)))
                Next
            End If
            TickMore()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>A plain frame: the channel name, the frame's time (FrameTime) and the camera's PTZ position.</summary>
    Private Function MakeFrame(ByVal Ch As Integer, ByVal w As Integer, ByVal h As Integer) As Bitmap
        Dim t As Date = FrameTime()
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(255, 40, 40, 40))
            g.DrawString(_State.CamPage.Setting(Ch).Info.txtCamName & vbCrLf & t.ToString("yyyy/MM/dd HH:mm:ss") & PtzText(Ch), SystemFonts.DefaultFont, Brushes.White, 4, 4)
        End Using
        bmp.Tag = t
        Return bmp
    End Function

    Private Sub ShowFrame(ByVal pic As PictureBox, ByVal bmp As Bitmap)
        If pic.IsHandleCreated AndAlso pic.InvokeRequired Then
            pic.BeginInvoke(New Action(Sub() pic.Image = bmp))
        Else
            pic.Image = bmp
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _IsLogin = False
        _Connected = False
        _Pics = Nothing
        AviRec = enumAviRecState.AviStop
        If Not IsNothing(_Timer) Then
            _Timer.Dispose()
            _Timer = Nothing
        End If
    End Sub
End Class
