' Stand-in for the "3531" recorder SDK (lunLib.clsTxCam): playback and AVI export. The playback
' page plays the recorded range (RecStart..RecEnd of TxCam.xml): its frames are the generated
' pictures at the play time, which the play actions move once a second by Speed frames of 30 a
' second. The AVI export writes the pictures it draws, one AVI file (Motion-JPEG) a shown channel,
' in AviOutPath (its subfolder IV50 for EncodeType IV50).

Partial Public Class clsTxCam

    Private _PlayTime As Date
    Private _PlayAction As enumDvrPlayAction = enumDvrPlayAction.STOP
    Private _PlaySpeed As Integer = 30
    Private _HsbPlay As HScrollBar = Nothing
    Private _LblPlay As Label = Nothing
    Private _AviRec As enumAviRecState = enumAviRecState.AviStop
    Private _AviLbls() As Label = Nothing
    Private ReadOnly _AviFiles As New Dictionary(Of Integer, clsAviWriter)

    ''' <summary>The time of the pictures drawn now: the play time on the playback page.</summary>
    Private ReadOnly Property ShownTime() As Date
        Get
            If _Page = enumDvrPageInfo.PlayBack Then Return _PlayTime
            Return Now
        End Get
    End Property

    Private Sub PlayStart()
        _PlayTime = _State.RecStart
        _PlayAction = enumDvrPlayAction.STOP
    End Sub

    ''' <summary>Plays forward or backward, or stops; Speed is frames a second (255 the fastest).</summary>
    Public Sub SetDvrPlayAction(ByVal Action As enumDvrPlayAction, ByVal Speed As Integer)
        _PlayAction = Action
        _PlaySpeed = Speed
    End Sub

    ''' <summary>Moves the play time to SearchTime, within the recorded range and MinTime..MaxTime.</summary>
    Public Sub SetDvrTimeSearch(ByVal SearchTime As Date, ByVal MinTime As Date, ByVal MaxTime As Date)
        If _Page <> enumDvrPageInfo.PlayBack Then Exit Sub
        If SearchTime < MinTime Then SearchTime = MinTime
        If SearchTime > MaxTime Then SearchTime = MaxTime
        SetPlayTime(SearchTime)
    End Sub

    ''' <summary>Stops and moves one frame.</summary>
    Public Sub StepPlay(ByVal Direction As enumStepDirection)
        If _Page <> enumDvrPageInfo.PlayBack Then Exit Sub
        _PlayAction = enumDvrPlayAction.STOP
        SetPlayTime(_PlayTime.AddSeconds(IIf(Direction = enumStepDirection.NEXT, 1, -1) / 30))
    End Sub

    ''' <summary>The scroll bar over the recorded range (seconds) and the label of the play time; scrolling moves the play time.</summary>
    Public WriteOnly Property HsbPlayTime(ByVal lblTime As Label) As HScrollBar
        Set(ByVal value As HScrollBar)
            If Not IsNothing(_HsbPlay) Then RemoveHandler _HsbPlay.Scroll, AddressOf HsbPlay_Scroll
            _HsbPlay = value
            _LblPlay = lblTime
            If IsNothing(value) Then Exit Property
            value.Minimum = 0
            value.Maximum = CInt(_State.RecEnd.Subtract(_State.RecStart).TotalSeconds) + value.LargeChange - 1
            AddHandler value.Scroll, AddressOf HsbPlay_Scroll
            ShowPlayTime()
        End Set
    End Property

    Private Sub HsbPlay_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)
        SetPlayTime(_State.RecStart.AddSeconds(e.NewValue))
    End Sub

    Private Sub SetPlayTime(ByVal t As Date)
        If t < _State.RecStart Then t = _State.RecStart
        If t > _State.RecEnd Then t = _State.RecEnd
        _PlayTime = t
        ShowPlayTime()
        For Ch As Integer = 0 To _State.DvrInfo._TotCh - 1
            If Not IsNothing(_PicBox(Ch)) AndAlso _VideoSelect(Ch) <> enumVS.Hide Then DrawFrame(_PicBox(Ch), Ch, _PlayTime)
        Next
    End Sub

    Private Sub ShowPlayTime()
        If IsNothing(_HsbPlay) OrElse _Page <> enumDvrPageInfo.PlayBack Then Exit Sub
        Dim t As Date = _PlayTime
        UI(_HsbPlay, Sub()
                         _HsbPlay.Value = Math.Min(CInt(t.Subtract(_State.RecStart).TotalSeconds), _HsbPlay.Maximum)
                         _LblPlay.Text = t.ToString("yyyy/MM/dd HH:mm:ss.fff")
                     End Sub)
    End Sub

    ''' <summary>Runs a control change on the control's thread.</summary>
    Private Shared Sub UI(ByVal ctl As Control, ByVal a As Action)
        If ctl.IsHandleCreated AndAlso ctl.InvokeRequired Then
            ctl.BeginInvoke(a)
        Else
            a()
        End If
    End Sub

    ''' <summary>Once a second: the play action moves the play time; playback stops at either end.</summary>
    Private Sub PlayTick()
        If _Page <> enumDvrPageInfo.PlayBack OrElse _PlayAction = enumDvrPlayAction.STOP Then Exit Sub
        Dim Sec As Double = _PlaySpeed / 30
        If _PlayAction = enumDvrPlayAction.BACKWARD Then Sec = -Sec
        Dim t As Date = _PlayTime.AddSeconds(Sec)
        If t <= _State.RecStart OrElse t >= _State.RecEnd Then _PlayAction = enumDvrPlayAction.STOP
        If t < _State.RecStart Then t = _State.RecStart
        If t > _State.RecEnd Then t = _State.RecEnd
        _PlayTime = t
        ShowPlayTime()
    End Sub

    ''' <summary>
    ''' AviRec opens one file a shown channel (or goes on after a pause), AviPause keeps them open
    ''' without frames, AviStop closes them.
    ''' </summary>
    Public Property AviRec() As enumAviRecState
        Get
            Return _AviRec
        End Get
        Set(ByVal value As enumAviRecState)
            SyncLock _AviFiles
                _AviRec = value
                If value = enumAviRecState.AviRec AndAlso _AviFiles.Count = 0 Then
                    Dim Dir As String = AviOutPath
                    If EncodeType = enumEncodeType.IV50 Then Dir = Path.Combine(AviOutPath, "IV50")
                    Directory.CreateDirectory(Dir)
                    For Ch As Integer = 0 To _State.DvrInfo._TotCh - 1
                        If Not IsNothing(_PicBox(Ch)) AndAlso _VideoSelect(Ch) <> enumVS.Hide Then
                            _AviFiles.Add(Ch, New clsAviWriter(Path.Combine(Dir, String.Format("ch{0}_{1:yyyyMMddHHmmss}.avi", Ch + 1, ShownTime)), 352, 240, 1))
                        End If
                    Next
                ElseIf value = enumAviRecState.AviStop Then
                    For Each w As clsAviWriter In _AviFiles.Values
                        w.Dispose()
                    Next
                    _AviFiles.Clear()
                End If
            End SyncLock
            ShowAviStatus()
        End Set
    End Property

    ''' <summary>The export window's labels: free space, cameras, frames, status.</summary>
    Public WriteOnly Property SetAviStatusLbls() As Label()
        Set(ByVal value As Label())
            _AviLbls = value
            ShowAviStatus()
        End Set
    End Property

    ''' <summary>Once a second while recording: the pictures drawn go into the files.</summary>
    Private Sub AviTick()
        SyncLock _AviFiles
            If _AviRec <> enumAviRecState.AviRec Then Exit Sub
            For Each x As KeyValuePair(Of Integer, clsAviWriter) In _AviFiles
                Using bmp As Bitmap = FrameImage(x.Key, ShownTime, 352, 240)
                    x.Value.AddFrame(bmp)
                End Using
            Next
        End SyncLock
        ShowAviStatus()
    End Sub

    Private Sub ShowAviStatus()
        If IsNothing(_AviLbls) OrElse _AviLbls.Length < 4 Then Exit Sub
        Dim Free As String = ""
        Try
            Free = String.Format("{0:0.0} GB", New DriveInfo(Path.GetFullPath(AviOutPath)).AvailableFreeSpace / 1024 ^ 3)
        Catch ex As Exception
        End Try
        Dim Frames As Integer = 0
        SyncLock _AviFiles
            If _AviFiles.Count > 0 Then Frames = _AviFiles.Values.First.Frames
        End SyncLock
        Dim Texts() As String = {Free, _AviFiles.Count.ToString, Frames.ToString, _AviRec.ToString}
        Dim Lbls() As Label = _AviLbls
        UI(Lbls(0), Sub()
                        For i As Integer = 0 To 3
                            Lbls(i).Text = Texts(i)
                        Next
                    End Sub)
    End Sub

    ''' <summary>A generated picture of a channel at a time.</summary>
    Friend Function FrameImage(ByVal Ch As Integer, ByVal FrameTime As Date, ByVal w As Integer, ByVal h As Integer) As Bitmap
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(255, 20, 40, 60))
            g.DrawString(_State.DvrInfo._ChInfo(Ch)._Name & vbCrLf & FrameTime.ToString("yyyy/MM/dd HH:mm:ss"), SystemFonts.DefaultFont, Brushes.White, 4, 4)
        End Using
        Return bmp
    End Function
End Class
