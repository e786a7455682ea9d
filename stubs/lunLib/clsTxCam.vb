' Stand-in for the "3531" recorder SDK (lunLib.clsTxCam): a plain recorder that runs in process.
' Its state (clsTxCamState) is loaded from TxCam.xml beside the program at Connect, again each
' second while the file changes, and saved back when the viewer writes settings. It answers only
' at the address and port named there; each call is answered with the events the real recorder
' sends, computed from that state. Live pictures are plain generated frames showing the channel
' name and the time. The viewer edits its own copy of the settings (DvrInfo, Motion), which the
' Set calls send to the recorder.
Imports System.Threading

Partial Public Class clsTxCam
    Implements IDisposable

    ''' <summary>Path of the recorder's state file.</summary>
    Public Shared StateFile As String = IO.Path.Combine(Application.StartupPath, "TxCam.xml")

    Public Event SOCK_CONNECT(ByRef sender As clsTxCam, ByVal Mac As String)
    Public Event SOCK_CLOSE(ByRef sender As clsTxCam, ByVal Mac As String, ByVal ErrInfo As String)
    Public Event LOGIN_STATE(ByRef sender As clsTxCam, ByVal Mac As String, ByVal LoginOk As Boolean)
    Public Event evnDvrFPS(ByRef sender As clsTxCam, ByVal dvrTotCh As Byte, ByRef ChInfo() As clsDvrChInfo)
    Public Event evnHddMgrInfo(ByRef sender As clsTxCam, ByVal HddMgrInfo() As stHddMgrInfo)
    Public Event evnDvrFanInfo(ByRef sender As clsTxCam, ByVal Temperature As Byte, ByVal RPM0 As Integer, ByVal RPM1 As Integer)
    Public Event evnDvrRecInfo(ByRef sender As clsTxCam, ByVal StTime As Date, ByVal EndTime As Date, ByVal freeSpace As Single)
    Public Event evnDvrRecTimeInfo(ByVal sender As clsTxCam, ByVal DvrRecTimeInfo As clsDvrRecTimeInfo)
    Public Event evnDvrResponsePagePwd(ByVal sender As clsTxCam, ByVal dvrPageInfo As enumDvrPageInfo, ByVal LoginState As enumDvrLoginState, ByVal PwdErrCount As Byte, ByVal CanUse As Boolean)
    Public Event EnvNotifyAlarmState(ByRef sender As clsTxCam, ByVal Mac As String, ByVal AlarmState As stNotifyAlarmState)
    Public Event EvnIvsAlarm(ByVal sender As clsTxCam, ByVal chNo As Integer, ByVal devMac As String, ByVal devIP As String, ByVal IsAlarm As Boolean, ByVal IvsType As String, ByVal PostTime As Date, ByVal Points()() As Point, ByVal ROI_index As Byte)
    Public Event evnDvrPlayBackUsing(ByRef sender As clsTxCam)
    Public Event EvnDvrPwdInfo(ByRef sender As clsTxCam, ByVal LivePwd As String, ByVal PlayPwd As String, ByVal AdminPwd As String)
    Public Event Wave_In(ByRef sender As clsTxCam, ByVal Mac As String, ByVal WaveData() As Byte, ByVal chNo As Integer)
    Public Event EvnDvrTotalLogRange(ByRef sender As clsTxCam, ByVal LogCount As stDvrLogCount)
    Public Event EvnDvrLogCount(ByRef sender As clsTxCam, ByVal LogCount As stDvrLogCount)
    Public Event EvnDvrSysLog(ByRef sender As clsTxCam, ByRef lstLog As List(Of stDvrSysLog))
    Public Event EvnDvrAlarmLog(ByRef sender As clsTxCam, ByRef lstLog As List(Of stDvrAlarmLog))
    Public Event EvnDvrEjLog(ByRef sender As clsTxCam, ByRef lstLog As List(Of stDvrEjLog))
    Public Event EvnDvrMeetingLog(ByRef sender As clsTxCam, ByRef lstLog As List(Of stDvrMeetingLog))
    Public Event EvnLogPlayResponse(ByVal sender As clsTxCam, ByVal logType As enumDvrLogType, ByVal LogNo As UInteger, ByVal recStart As Date, ByVal recEnd As Date, ByVal logTime As Date, ByVal NoVideoFile As enumNoVideoFile)

    Private _State As clsTxCamState = Nothing
    ''' <summary>When the state file was last read or written here.</summary>
    Private _FileTime As Date
    ''' <summary>The viewer's copy of the recorder's settings.</summary>
    Private _DvrInfo As clsDvrInfo = Nothing
    Private _Motions As List(Of clsMotion) = Nothing
    Private _IP As String = ""
    Private _Port As Integer
    Private _IsConnected As Boolean = False
    Private _IsLogin As Boolean = False
    Private _PwdErrCount As Byte = 0
    Private _Page As enumDvrPageInfo = enumDvrPageInfo.Menu
    Private _Timer As System.Threading.Timer = Nothing
    Private _PicBox(31) As PictureBox
    Private _VideoSelect(31) As enumVS
    Private _SetUpPicBox As PictureBox = Nothing
    Private _SetUpCh As Integer = 0

    Public AviOutPath As String = Application.StartupPath
    Public EncodeType As enumEncodeType = enumEncodeType.H264

    Public Sub New(ByVal TypeID As clsBkInfo.enumTypeID)
    End Sub

    ''' <summary>Dials the recorder; SOCK_CONNECT or SOCK_CLOSE tells the result.</summary>
    Public Sub Connect(ByVal IP As String, ByVal Port As Integer)
        _IP = IP
        _Port = Port
        StartWhenIdle(Sub() ConnectThread())
    End Sub

    ''' <summary>
    ''' Starts a dial's thread once the calling thread's message loop runs again, as an answer over
    ''' the network comes after the call has returned. Under Mono a window dialling in its Load is
    ''' still being created, its InvokeRequired False: an answer at once would run its handlers on
    ''' the stand-in's thread.
    ''' </summary>
    Friend Shared Sub StartWhenIdle(ByVal Work As ThreadStart)
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 1}
        AddHandler tmr.Tick, Sub()
                                 tmr.Dispose()
                                 Dim th As New Thread(Work)
                                 th.IsBackground = True
                                 th.Start()
                             End Sub
        tmr.Start()
    End Sub

    Private Sub ConnectThread()
        Dim st As clsTxCamState
        Try
            st = clsTxCamState.Load(StateFile)
            _FileTime = IO.File.GetLastWriteTimeUtc(StateFile)
        Catch ex As Exception
            RaiseEvent SOCK_CLOSE(Me, "", ex.Message)
            Exit Sub
        End Try
        If _Port = st.Port AndAlso SameHost(_IP, st.Host) Then
            _State = st
            _DvrInfo = CopyOf(st.DvrInfo)
            _Motions = CopyOf(st.Motions)
            _IsConnected = True
            RaiseEvent SOCK_CONNECT(Me, st.Mac)
        Else
            RaiseEvent SOCK_CLOSE(Me, "", String.Format("No connection could be made to {0}:{1}", _IP, _Port))
        End If
    End Sub

    ''' <summary>True when both names give one address.</summary>
    Friend Shared Function SameHost(ByVal Host1 As String, ByVal Host2 As String) As Boolean
        Try
            Dim a1() As Net.IPAddress = Net.Dns.GetHostAddresses(Host1)
            Dim a2() As Net.IPAddress = Net.Dns.GetHostAddresses(Host2)
            For Each x As Net.IPAddress In a1
                If Array.IndexOf(a2, x) >= 0 Then Return True
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function

    Public Sub LoginDevice(ByVal Uid As String, ByVal Pwd As String, ByVal IsRemote As enumIsRemote, ByVal AudioVideo As enum_LoginAudioVideo, ByVal Priority As enumLoginPriority)
        If Not _IsConnected Then Exit Sub
        _IsLogin = (Uid = _State.LoginUid AndAlso Pwd = _State.LoginPwd)
        RaiseEvent LOGIN_STATE(Me, _State.Mac, _IsLogin)
        If _IsLogin Then
            RaiseEvent EvnDvrPwdInfo(Me, _State.LivePwd, _State.PlayPwd, _State.AdminPwd)
            ' The tick runs on the viewer's thread: Mono's GDI+ can't draw the frames beside the viewer's own drawing.
            Dim ui As SynchronizationContext = SynchronizationContext.Current
            _Timer = New System.Threading.Timer(Sub(o) If IsNothing(ui) Then Tick(o) Else ui.Post(AddressOf Tick, o), Nothing, 0, 1000)
        End If
    End Sub

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return _IsConnected
        End Get
    End Property

    Public ReadOnly Property RemoteIP() As String
        Get
            Return _IP
        End Get
    End Property

    Public ReadOnly Property RemotePort() As Integer
        Get
            Return _Port
        End Get
    End Property

    ''' <summary>The recorder's name, known once connected.</summary>
    Public ReadOnly Property DevName(ByVal Index As Integer) As String
        Get
            If IsNothing(_State) Then Return ""
            Return _State.Name
        End Get
    End Property

    Public Function GetFwVer() As String
        If IsNothing(_State) Then Return ""
        Return _State.Firmware
    End Function

    Public ReadOnly Property Dvr3531Type() As enumDvr3531Type
        Get
            If IsNothing(_State) Then Return enumDvr3531Type.NORMAL
            Return _State.Dvr3531Type
        End Get
    End Property

    Public ReadOnly Property MaxCH() As Integer
        Get
            If IsNothing(_State) Then Return 0
            Return _State.DvrInfo._TotCh
        End Get
    End Property

    Public ReadOnly Property DvrInfo() As clsDvrInfo
        Get
            Return _DvrInfo
        End Get
    End Property

    ''' <summary>Answers a state request with its event.</summary>
    Public Sub GetDvr3531StateInfo(ByVal Info As enumDvrStateInfo)
        If Not _IsLogin Then Exit Sub
        With _State
            Select Case Info
                Case enumDvrStateInfo.Temperature, enumDvrStateInfo.FanRPM
                    RaiseFan()
                Case enumDvrStateInfo.hdd_mgr_info
                    RaiseEvent evnHddMgrInfo(Me, .Disks.ToArray)
                Case enumDvrStateInfo.Rec_time
                    RaiseEvent evnDvrRecInfo(Me, .RecStart, .RecEnd, .FreeSpace)
                Case enumDvrStateInfo.Rec_state
                    RaiseFPS()
                Case enumDvrStateInfo.Alarm_state
                    For Each alm As stNotifyAlarmState In .Alarms.ToArray
                        RaiseAlarm(alm)
                    Next
            End Select
        End With
    End Sub

    Private Sub RaiseAlarm(ByVal alm As stNotifyAlarmState)
        If alm.AlarmType = enumAlarmType.Tampering Then
            RaiseEvent EvnIvsAlarm(Me, alm.ChNo, _State.Mac, _IP, alm.IsAlarm, "Tampering", Now, Nothing, 0)
        Else
            RaiseEvent EnvNotifyAlarmState(Me, _State.Mac, alm)
        End If
    End Sub

    ''' <summary>The temperature with the offset set on the recorder added (a signed byte), and the fans.</summary>
    Private Shared Function FanInfo(ByVal st As clsTxCamState) As Integer()
        Return {(st.Temperature + st.DvrInfo._TemperOffset) And 255, st.FanRPM0, st.FanRPM1}
    End Function

    Private Sub RaiseFan()
        Dim f() As Integer = FanInfo(_State)
        RaiseEvent evnDvrFanInfo(Me, CByte(f(0)), f(1), f(2))
    End Sub

    ''' <summary>The alarms standing on a channel.</summary>
    Public ReadOnly Property LastAlarmState(ByVal ChNo As Integer) As stLastAlarmState
        Get
            Dim st As New stLastAlarmState
            If Not IsNothing(_State) Then st.HaveAlarm = _State.Alarms.Exists(Function(x) x.ChNo = ChNo AndAlso x.IsAlarm)
            Return st
        End Get
    End Property

    ''' <summary>Checks a page password; evnDvrResponsePagePwd answers.</summary>
    Public Sub GetDvrUserAccount(ByVal Page As enumDvrPageInfo, ByVal Pwd As String)
        If Not _IsLogin Then Exit Sub
        Dim PagePwd As String = _State.AdminPwd
        Select Case Page
            Case enumDvrPageInfo.LiveView : PagePwd = _State.LivePwd
            Case enumDvrPageInfo.PlayBack : PagePwd = _State.PlayPwd
        End Select
        If _PwdErrCount >= _State.PwdErrLimit Then
            RaiseEvent evnDvrResponsePagePwd(Me, Page, enumDvrLoginState.SysLock, _PwdErrCount, False)
        ElseIf Pwd = PagePwd Then
            _PwdErrCount = 0
            RaiseEvent evnDvrResponsePagePwd(Me, Page, enumDvrLoginState.CanUse, 0, True)
        Else
            _PwdErrCount += 1
            RaiseEvent evnDvrResponsePagePwd(Me, Page, IIf(_PwdErrCount >= _State.PwdErrLimit, enumDvrLoginState.SysLock, enumDvrLoginState.PwdErr), _PwdErrCount, False)
        End If
    End Sub

    ''' <summary>Switches the recorder's screen page; the playback page answers with the recorded range.</summary>
    Public Sub SelectDvrPage(ByVal Page As enumDvrPageInfo)
        If Not _IsLogin Then Exit Sub
        If Page = enumDvrPageInfo.PlayBack AndAlso _State.PlayBackInUse Then
            RaiseEvent evnDvrPlayBackUsing(Me)
            Exit Sub
        End If
        _Page = Page
        PageSelected(Page)
        If Page = enumDvrPageInfo.PlayBack Then
            RaiseEvent evnDvrRecTimeInfo(Me, New clsDvrRecTimeInfo With {.RecStTime = _State.RecStart, .RecEndTime = _State.RecEnd})
        End If
    End Sub

    Public Property PicBox(ByVal ChNo As Integer) As PictureBox
        Get
            Return _PicBox(ChNo)
        End Get
        Set(ByVal value As PictureBox)
            _PicBox(ChNo) = value
        End Set
    End Property

    Public Property VideoSelect(ByVal ChNo As Integer) As enumVS
        Get
            Return _VideoSelect(ChNo)
        End Get
        Set(ByVal value As enumVS)
            _VideoSelect(ChNo) = value
            If value = enumVS.Edit Then _SetUpCh = ChNo
        End Set
    End Property

    Public WriteOnly Property SetUpPicBox(ByVal ChNo As Integer) As PictureBox
        Set(ByVal value As PictureBox)
            _SetUpPicBox = value
            _SetUpCh = ChNo
        End Set
    End Property

    Public Property Motion(ByVal ChNo As Integer) As clsMotion
        Get
            Return _Motions(ChNo)
        End Get
        Set(ByVal value As clsMotion)
            _Motions(ChNo) = value
            _State.Motions(ChNo) = CopyOf(value)
            SaveState()
        End Set
    End Property

    ' Setting writes: each sends its settings, of every channel, from the viewer's DvrInfo to the recorder.
    Public Sub SetDvrCamName()
        Send("_Name")
    End Sub
    Public Sub SetDvrVinLIst()
        Send("_Enable", "_VinType", "_IPCamIP", "_RtspURL", "_RtspUid", "_RtspPwd")
    End Sub
    Public Sub SetDvrVideoSource()
        Send("_VideoSource")
    End Sub
    Public Sub SetDvrVideoBitrate()
        Send("_Bitrate", "_Gop", "_VoFrameRate", "_RcMode")
    End Sub
    Public Sub SetVideoAlarmControl()
        Send("osd_en", "vloss_alarm_en", "Tampering_en", "Recordd1format_en")
    End Sub
    Public Sub SetDvrMirrorFlip()
        Send("_MirrorFlip")
    End Sub
    Public Sub SetDvrVideoColor()
        Send("_Brightness", "_Contrast", "_Saturation", "_Hue")
    End Sub
    Public Sub SetDvrDayNightColor()
        Send("_day_brightness", "_day_contrast", "_day_saturation", "_day_hue", "_day_gamma", "_day_sharpness",
             "_night_brightness", "_night_contrast", "_night_saturation", "_night_hue", "_night_gamma", "_night_sharpness")
    End Sub
    Public Sub SetDvrRecSchedule(ByVal ScType As enumScType)
        Send(If(ScType = enumScType.Alarm, "_lstAlarmSC", "_lstRecSC"))
    End Sub

    ''' <summary>
    ''' Sends the named settings of the viewer's DvrInfo (a field of DvrInfo, or of each channel) to
    ''' the recorder, which takes its own copy of them and saves its state.
    ''' </summary>
    Private Sub Send(ByVal ParamArray Fields() As String)
        If IsNothing(_State) Then Exit Sub
        Dim v As clsDvrInfo = CopyOf(_DvrInfo)
        For Each f As String In Fields
            Dim fi As Reflection.FieldInfo = GetType(clsDvrInfo).GetField(f)
            If Not IsNothing(fi) Then
                fi.SetValue(_State.DvrInfo, fi.GetValue(v))
            Else
                fi = GetType(clsDvrChInfo).GetField(f)
                For Ch As Integer = 0 To _State.DvrInfo._TotCh - 1
                    fi.SetValue(_State.DvrInfo._ChInfo(Ch), fi.GetValue(v._ChInfo(Ch)))
                Next
            End If
        Next
        SaveState()
    End Sub

    ''' <summary>A deep copy, through the state file's XML form.</summary>
    Friend Shared Function CopyOf(Of T)(ByVal obj As T) As T
        Dim xs As New Xml.Serialization.XmlSerializer(GetType(T))
        Using ms As New IO.MemoryStream
            xs.Serialize(ms, obj)
            ms.Position = 0
            Return CType(xs.Deserialize(ms), T)
        End Using
    End Function

    Private Sub SaveState()
        If IsNothing(_State) Then Exit Sub
        SyncLock _State
            _State.Save(StateFile)
            _FileTime = IO.File.GetLastWriteTimeUtc(StateFile)
        End SyncLock
    End Sub

    ''' <summary>
    ''' When the state file has changed since it was read or written here, takes it as the
    ''' recorder's state and reports what changed, as a recorder does when it happens: alarms going
    ''' on or off, temperature and fans, disks. An address that is no longer the recorder's drops
    ''' the connection. False once dropped.
    ''' </summary>
    Private Function Reload() As Boolean
        Dim t As Date = IO.File.GetLastWriteTimeUtc(StateFile)
        If t = _FileTime Then Return True
        Dim Old As clsTxCamState = _State
        _State = clsTxCamState.Load(StateFile)
        _FileTime = t
        If _Port <> _State.Port OrElse Not SameHost(_IP, _State.Host) Then
            Dispose()
            RaiseEvent SOCK_CLOSE(Me, _State.Mac, String.Format("The connection to {0}:{1} was closed by the recorder", _IP, _Port))
            Return False
        End If
        Dim OnNow = _State.Alarms.Where(Function(x) x.IsAlarm), OnBefore = Old.Alarms.Where(Function(x) x.IsAlarm)
        For Each alm As stNotifyAlarmState In OnNow.Except(OnBefore)
            RaiseAlarm(alm)
        Next
        For Each alm As stNotifyAlarmState In OnBefore.Except(OnNow)
            alm.IsAlarm = False
            RaiseAlarm(alm)
        Next
        If Not FanInfo(Old).SequenceEqual(FanInfo(_State)) Then RaiseFan()
        If Not Old.Disks.SequenceEqual(_State.Disks) Then RaiseEvent evnHddMgrInfo(Me, _State.Disks.ToArray)
        Return True
    End Function

    ' Logs: clsTxCam.Logs.vb; playback and AVI export: clsTxCam.Play.vb.

    ''' <summary>Once a second while logged in: what changed in the state file, channel rates and live frames.</summary>
    Private Sub Tick(ByVal state As Object)
        If Not _IsLogin Then Exit Sub
        Try
            If Not Reload() Then Exit Sub
            RaiseFPS()
            PlayTick()
            For Ch As Integer = 0 To _State.DvrInfo._TotCh - 1
                If Not IsNothing(_PicBox(Ch)) AndAlso _VideoSelect(Ch) <> enumVS.Hide Then DrawFrame(_PicBox(Ch), Ch, ShownTime)
            Next
            AviTick()
            If Not IsNothing(_SetUpPicBox) Then DrawFrame(_SetUpPicBox, _SetUpCh, Now)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RaiseFPS()
        Dim ChInfo() As clsDvrChInfo = _DvrInfo._ChInfo
        For Ch As Integer = 0 To ChInfo.Length - 1
            With _State.DvrInfo._ChInfo(Ch)
                ChInfo(Ch)._FPS = IIf(._Enable, ._VoFrameRate, 0)
            End With
        Next
        RaiseEvent evnDvrFPS(Me, _State.DvrInfo._TotCh, ChInfo)
    End Sub

    ''' <summary>Draws a plain frame: the channel name and the time.</summary>
    Friend Sub DrawFrame(ByVal pic As PictureBox, ByVal Ch As Integer, ByVal FrameTime As Date)
        Dim w As Integer = Math.Max(pic.Width, 16), h As Integer = Math.Max(pic.Height, 16)
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(255, 20, 40, 60))
            g.DrawString(_State.DvrInfo._ChInfo(Ch)._Name & vbCrLf & FrameTime.ToString("yyyy/MM/dd HH:mm:ss"), SystemFonts.DefaultFont, Brushes.White, 4, 4)
        End Using
        bmp.Tag = FrameTime
        If pic.IsHandleCreated AndAlso pic.InvokeRequired Then
            pic.BeginInvoke(New Action(Sub() pic.Image = bmp))
        Else
            pic.Image = bmp
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _IsLogin = False
        _IsConnected = False
        If Not IsNothing(_Timer) Then
            _Timer.Dispose()
            _Timer = Nothing
        End If
    End Sub
End Class
