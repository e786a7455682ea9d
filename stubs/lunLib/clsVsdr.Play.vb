' Stand-in for the VSDR recorder SDK (lunLib.clsVsdr): playback, PTZ, full screen, AVI export and
' the NCR log. Playback moves a play time through the recorded range at the asked speed and
' direction; the frames then show that time. Each camera keeps its PTZ position (shown in its
' frame, kept in the state file); a single PTZ camera shown full screen puts live view in PTZ mode. AVI export writes one
' AVI file a selected channel into AviOutPath, a frame each second while recording. The NCR log
' records are NcrLogs in the state file.
Partial Public Class clsVsdr

    ''' <summary>One NCR (cash machine) log record.</summary>
    Public Class stNcrLog
        Public LogTime As Date
        Public CardNo As String = ""
        Public Info As String = ""
    End Class

    ''' <summary>A camera's PTZ position and its auto and OSD settings.</summary>
    Public Class stPtzPos
        Public Pan, Tilt, Zoom, Focus, Iris As Integer
        Public AutoFocus, AutoIris, AutoPan, Osd As Boolean
    End Class

    Private _PlayPos As Date
    Private _PlayAt As Date
    Private _PlayDir As Integer = 0
    Private _PlaySpeed As Integer = 1
    Private _PtzCh As Integer = -1
    Private _PtzCtl As enumPtzCtrl
    Private _PtzSpeed As Integer
    Private _PtzAt As Date = Date.MinValue
    Private _AviRec As enumAviRecState = enumAviRecState.AviStop
    Private _Avi As New Dictionary(Of Integer, clsAviWriter)
    Private _AviLbls() As Label = Nothing

    ''' <summary>Playback speed code: 1 to 30 plays at 31 - PlaySpeed frames a second (1 is real time), 0 the fastest.</summary>
    Public Property PlaySpeed() As Integer
        Get
            Return _PlaySpeed
        End Get
        Set(ByVal value As Integer)
            _PlayPos = PlayTime()
            _PlayAt = Now
            _PlaySpeed = value
        End Set
    End Property

    Private Sub StartPlayback()
        _PlayPos = _State.RecStart
        _PlayAt = Now
        _PlayDir = 0
    End Sub

    ''' <summary>The play time now, kept within the recorded range.</summary>
    Private Function PlayTime() As Date
        If IsNothing(_State) Then Return _PlayPos
        Dim t As Date = _PlayPos.AddSeconds(_PlayDir * (31 - _PlaySpeed) / 30 * Now.Subtract(_PlayAt).TotalSeconds)
        If t < _State.RecStart Then t = _State.RecStart
        If t > _State.RecEnd Then t = _State.RecEnd
        Return t
    End Function

    ''' <summary>The time a frame shows: the play time in playback, else the recorder's clock.</summary>
    Private Function FrameTime() As Date
        If _PlayMode = enumPlayMode.RE_VIDEO Then Return PlayTime()
        Return Now.AddSeconds(_State.ClockOffsetSec)
    End Function

    ''' <summary>Playback: direction and speed (fast is eight times), or a jump to SearchTime.</summary>
    Public Sub cmdPlayCtrl(ByVal Ctrl As enumPlayCtrl, ByVal SearchTime As Date)
        If _PlayMode <> enumPlayMode.RE_VIDEO Then Exit Sub
        _PlayPos = PlayTime()
        _PlayAt = Now
        Select Case Ctrl
            Case enumPlayCtrl.PLAY, enumPlayCtrl.forward
                _PlayDir = 1
            Case enumPlayCtrl.FastForward
                _PlayDir = 8
            Case enumPlayCtrl.Backward
                _PlayDir = -1
            Case enumPlayCtrl.FastBackward
                _PlayDir = -8
            Case enumPlayCtrl.STOP
                _PlayDir = 0
            Case enumPlayCtrl.Search
                _PlayPos = SearchTime
                _PlayPos = PlayTime()
        End Select
    End Sub

    ''' <summary>The channel shown full screen, or -1.</summary>
    Private Function FullCh() As Integer
        If Not IsFullMode OrElse IsNothing(_State) Then Return -1
        For Ch As Integer = 0 To _State.TotCh - 1
            If (_CurSelCh And (1UI << Ch)) <> 0 Then Return Ch
        Next
        Return -1
    End Function

    Private Function IsPtzView() As Boolean
        Dim Ch As Integer = FullCh()
        Return PTZFn AndAlso Ch >= 0 AndAlso _State.CamPage.Setting(Ch)._FLAG_PTZTYPE_CAMERA
    End Function

    Private Function PtzPos(ByVal Ch As Integer) As stPtzPos
        Do While _State.PtzPos.Count <= Ch
            _State.PtzPos.Add(New stPtzPos)
        Loop
        Return _State.PtzPos(Ch)
    End Function

    Private Function PtzText(ByVal Ch As Integer) As String
        If Ch >= _State.PtzPos.Count Then Return ""
        With _State.PtzPos(Ch)
            Return String.Format("{0}P{1} T{2} Z{3} F{4} I{5}{6}{7}{8}", vbCrLf, .Pan, .Tilt, .Zoom, .Focus, .Iris, _
                                 IIf(.AutoFocus, " AF", ""), IIf(.AutoIris, " AI", ""), IIf(.AutoPan, " AP", ""))
        End With
    End Function

    ''' <summary>The camera PTZ commands go to; index TotCh and above (the blank item) keeps the full-screen one.</summary>
    Public Sub cmdPtzChSelect(ByVal Ch As Byte)
        _PtzCh = IIf(Ch < TotCh, CInt(Ch), -1)
    End Sub

    ''' <summary>A press starts a move, its release ends it: the position moves by speed and time held.</summary>
    Public Sub cmdPtzCtl(ByVal Ctl As enumPtzCtrl, ByVal Speed As Integer, ByVal IsPress As Boolean)
        Dim Ch As Integer = IIf(_PtzCh >= 0, _PtzCh, FullCh())
        If Not _IsLogin OrElse Ch < 0 Then Exit Sub
        Dim p As stPtzPos = PtzPos(Ch)
        If IsPress Then
            _PtzCtl = Ctl
            _PtzSpeed = Speed
            _PtzAt = Now
            Select Case Ctl
                Case enumPtzCtrl.ptzAutoFocus : p.AutoFocus = Not p.AutoFocus
                Case enumPtzCtrl.ptzAutoIris : p.AutoIris = Not p.AutoIris
                Case enumPtzCtrl.ptzAutoPan : p.AutoPan = Not p.AutoPan
                Case enumPtzCtrl.ptzOsdShow : p.Osd = Not p.Osd
            End Select
            SaveState()
            Exit Sub
        End If
        If _PtzAt = Date.MinValue OrElse Ctl <> _PtzCtl Then Exit Sub
        Dim d As Integer = Math.Max(1, CInt(Math.Max(_PtzSpeed, 10) * Now.Subtract(_PtzAt).TotalSeconds / 10))
        _PtzAt = Date.MinValue
        Select Case Ctl
            Case enumPtzCtrl.ptzUp : p.Tilt += d
            Case enumPtzCtrl.ptzDown : p.Tilt -= d
            Case enumPtzCtrl.ptzPanLeft : p.Pan -= d
            Case enumPtzCtrl.ptzPanRight : p.Pan += d
            Case enumPtzCtrl.ptzZoomIn : p.Zoom += d
            Case enumPtzCtrl.ptzZoomOut : p.Zoom -= d
            Case enumPtzCtrl.ptzFocusNear : p.Focus -= d : p.AutoFocus = False
            Case enumPtzCtrl.ptzFocusFar : p.Focus += d : p.AutoFocus = False
            Case enumPtzCtrl.ptzIrisOpen : p.Iris += d : p.AutoIris = False
            Case enumPtzCtrl.ptzIrisClose : p.Iris -= d : p.AutoIris = False
        End Select
        SaveState()
    End Sub

    ''' <summary>REC opens one AVI file a selected channel (on the first REC) and adds frames; PAUSE stops adding; STOP closes them.</summary>
    Public Property AviRec() As enumAviRecState
        Get
            Return _AviRec
        End Get
        Set(ByVal value As enumAviRecState)
            SyncLock _Avi
                If value = enumAviRecState.AviRec AndAlso _Avi.Count = 0 AndAlso _IsLogin Then
                    Dim stamp As String = FrameTime().ToString("yyyyMMddHHmmss")
                    For Ch As Integer = 0 To TotCh - 1
                        If (_CurSelCh And (1UI << Ch)) <> 0 Then
                            _Avi(Ch) = New clsAviWriter(IO.Path.Combine(AviOutPath, String.Format("ch{0}_{1}.avi", Ch + 1, stamp)), 352, 240, 1)
                        End If
                    Next
                ElseIf value = enumAviRecState.AviStop Then
                    For Each avi As clsAviWriter In _Avi.Values
                        avi.Dispose()
                    Next
                    _Avi.Clear()
                End If
                _AviRec = value
            End SyncLock
            ShowAviStatus()
        End Set
    End Property

    ''' <summary>Labels for free disk space, cameras, frames and state, in that order.</summary>
    Public WriteOnly Property SetAviStatusLbls() As Label()
        Set(ByVal value As Label())
            _AviLbls = value
            ShowAviStatus()
        End Set
    End Property

    Private Sub ShowAviStatus()
        Dim lbls() As Label = _AviLbls
        If IsNothing(lbls) Then Exit Sub
        Dim txt() As String = {"", _Avi.Count.ToString, "0", _AviRec.ToString}
        Try
            txt(0) = String.Format("{0:0.0} GB", New IO.DriveInfo(IO.Path.GetFullPath(AviOutPath)).AvailableFreeSpace / 1024 ^ 3)
        Catch ex As Exception
        End Try
        For Each avi As clsAviWriter In _Avi.Values
            txt(2) = avi.Frames.ToString
        Next
        For i As Integer = 0 To Math.Min(lbls.Length, txt.Length) - 1
            Dim lbl As Label = lbls(i), s As String = txt(i)
            If lbl.IsHandleCreated AndAlso lbl.InvokeRequired Then
                lbl.BeginInvoke(New Action(Sub() lbl.Text = s))
            Else
                lbl.Text = s
            End If
        Next
    End Sub

    ''' <summary>Each second: the full-screen frame, the channel names and the AVI frames.</summary>
    Private Sub TickMore()
        Dim Ch As Integer = FullCh()
        If Ch >= 0 AndAlso Not IsNothing(_PicFull) AndAlso Not IsNothing(_Pics) Then
            ShowFrame(_PicFull, MakeFrame(Ch, Math.Max(_PicFull.Width, 16), Math.Max(_PicFull.Height, 16)))
        End If
        Dim lbls() As Label = _Lbls
        If Not IsNothing(lbls) Then
            For i As Integer = 0 To Math.Min(lbls.Length, _State.TotCh) - 1
                Dim lbl As Label = lbls(i), s As String = String.Format("{0:00}.{1}", i + 1, _State.CamPage.Setting(i).Info.txtCamName)
                If lbl.Text <> s Then
                    If lbl.IsHandleCreated AndAlso lbl.InvokeRequired Then lbl.BeginInvoke(New Action(Sub() lbl.Text = s)) Else lbl.Text = s
                End If
            Next
        End If
        If _AviRec = enumAviRecState.AviRec Then
            SyncLock _Avi
                For Each kv As KeyValuePair(Of Integer, clsAviWriter) In _Avi
                    Using bmp As Bitmap = MakeFrame(kv.Key, 352, 240)
                        kv.Value.AddFrame(bmp)
                    End Using
                Next
            End SyncLock
            ShowAviStatus()
        End If
    End Sub

    ''' <summary>The NCR log records from StTime up to (not including) EndTime, oldest first.</summary>
    Public Function GetNcrLog(ByVal StTime As Date, ByVal EndTime As Date) As stNcrLog()
        If Not _IsLogin Then Return New stNcrLog() {}
        Dim recs As New List(Of stNcrLog)
        For Each r As stNcrLog In _State.NcrLogs
            If r.LogTime >= StTime AndAlso r.LogTime < EndTime Then recs.Add(r)
        Next
        recs.Sort(Function(x, y) x.LogTime.CompareTo(y.LogTime))
        Return recs.ToArray
    End Function
End Class
