' Provides a playback control panel that drives whichever of two players is present, checking
' myVsdr first and falling back to my3531. Each button click is dispatched by comparing the
' sender's name, sends the matching command, and then calls SetBtnColor to highlight the button.
' For my3531, SetBtnColor also records the chosen action in _CurPlayAction, so a later speed
' change in cboSpeed can resend that action at the new speed. The speed list is filled once on
' load, with _ShowOnly suppressing the change handler, and closing by the user only hides the
' form.
Imports System.Windows.Forms
Imports lunLib
Public Class frmPlayCtrl
    ''' <summary>
    ''' Last direction sent to my3531. It starts as STOP and is reused whenever only the speed
    ''' changes.
    ''' </summary>
    Private _CurPlayAction As clsTxCam.enumDvrPlayAction = clsTxCam.enumDvrPlayAction.STOP
    ''' <summary>
    ''' Resets all five transport buttons to the off colour, then lights the given one. Fast and
    ''' normal buttons map to the same recorded direction, because my3531 expresses fast play
    ''' through speed alone.
    ''' </summary>
    Private Sub SetBtnColor(ByVal btn As Button)
        btnFastBackward.BackColor = _OffColor
        btnBackward.BackColor = _OffColor
        btnStop.BackColor = _OffColor
        btnForward.BackColor = _OffColor
        btnFastForward.BackColor = _OffColor

        btn.BackColor = _OnColor
        If IsNothing(my3531) = False Then
            With btn.Name
                If .Equals(btnBackward.Name) OrElse .Equals(btnFastBackward.Name) Then
                    _CurPlayAction = clsTxCam.enumDvrPlayAction.BACKWARD
                ElseIf .Equals(btnStop.Name) Then
                    _CurPlayAction = clsTxCam.enumDvrPlayAction.STOP
                ElseIf .Equals(btnForward.Name) OrElse .Equals(btnFastForward.Name) Then
                    _CurPlayAction = clsTxCam.enumDvrPlayAction.FORWARD
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' One handler serves every button. myVsdr takes precedence when both players exist, and my3531
    ''' is the only one that receives frame-step commands.
    ''' </summary>
    Private Sub btnFastBackward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFastBackward.Click, btnBackward.Click, btnStop.Click, btnForward.Click, btnFastForward.Click, btnSearch.Click, btnPreFrame.Click, btnNextFrame.Click
        Dim c As Button = sender

        If IsNothing(myVsdr) = False Then
            With c.Name
                If .Equals(btnFastBackward.Name) Then
                    ' Date.MinValue is passed because only Search uses the time argument.
                    myVsdr.cmdPlayCtrl(clsVsdr.enumPlayCtrl.FastBackward, Date.MinValue)
                    SetBtnColor(btnFastBackward)
                ElseIf .Equals(btnBackward.Name) Then
                    myVsdr.cmdPlayCtrl(clsVsdr.enumPlayCtrl.Backward, Date.MinValue)
                    SetBtnColor(btnBackward)
                ElseIf .Equals(btnStop.Name) Then
                    myVsdr.cmdPlayCtrl(clsVsdr.enumPlayCtrl.STOP, Date.MinValue)
                    SetBtnColor(btnStop)
                ElseIf .Equals(btnForward.Name) Then
                    myVsdr.cmdPlayCtrl(clsVsdr.enumPlayCtrl.forward, Date.MinValue)
                    SetBtnColor(btnForward)
                ElseIf .Equals(btnFastForward.Name) Then
                    myVsdr.cmdPlayCtrl(clsVsdr.enumPlayCtrl.FastForward, Date.MinValue)
                    SetBtnColor(btnFastForward)
                ElseIf .Equals(btnSearch.Name) Then
                    myVsdr.cmdPlayCtrl(clsVsdr.enumPlayCtrl.Search, dtpQryTime.Value)
                End If
            End With
        ElseIf IsNothing(my3531) = False Then
            ' The value 255 is sent to my3531 for the last speed entry.
            Dim fastestSpeed As Byte = 255
            With c.Name
                If .Equals(btnFastBackward.Name) Then
                    ' If this changes the index, SelectedIndexChanged fires first and sends the
                    ' previously recorded _CurPlayAction at 255, before the explicit call below.
                    cboSpeed.SelectedIndex = cboSpeed.Items.Count - 1
                    my3531.SetDvrPlayAction(clsTxCam.enumDvrPlayAction.BACKWARD, fastestSpeed)
                    SetBtnColor(btnFastBackward)
                ElseIf .Equals(btnBackward.Name) Then
                    ' Maps list position to speed. For example, index 4 gives 5, while the last
                    ' index (30) gives 31, which equals Count and is replaced by 255. With no
                    ' selection (-1), the speed would be 0.
                    Dim xSpeed As Byte = cboSpeed.SelectedIndex + 1
                    If xSpeed = cboSpeed.Items.Count Then
                        xSpeed = fastestSpeed
                    End If
                    my3531.SetDvrPlayAction(clsTxCam.enumDvrPlayAction.BACKWARD, xSpeed)
                    SetBtnColor(btnBackward)
                ElseIf .Equals(btnStop.Name) Then
                    Dim xSpeed As Byte = cboSpeed.SelectedIndex + 1
                    If xSpeed = cboSpeed.Items.Count Then
                        xSpeed = fastestSpeed
                    End If
                    my3531.SetDvrPlayAction(clsTxCam.enumDvrPlayAction.STOP, xSpeed)
                    SetBtnColor(btnStop)
                ElseIf .Equals(btnForward.Name) Then
                    Dim xSpeed As Byte = cboSpeed.SelectedIndex + 1
                    If xSpeed = cboSpeed.Items.Count Then
                        xSpeed = fastestSpeed
                    End If
                    my3531.SetDvrPlayAction(clsTxCam.enumDvrPlayAction.FORWARD, xSpeed)
                    SetBtnColor(btnForward)
                ElseIf .Equals(btnFastForward.Name) Then
                    cboSpeed.SelectedIndex = cboSpeed.Items.Count - 1
                    my3531.SetDvrPlayAction(clsTxCam.enumDvrPlayAction.FORWARD, fastestSpeed)
                    SetBtnColor(btnFastForward)
                ElseIf .Equals(btnSearch.Name) Then
                    ' Sends the chosen time together with the picker's allowed range.
                    my3531.SetDvrTimeSearch(dtpQryTime.Value, dtpQryTime.MinDate, dtpQryTime.MaxDate)
                ElseIf .Equals(btnPreFrame.Name) Then
                    my3531.StepPlay(clsTxCam.enumStepDirection.PRE)
                ElseIf .Equals(btnNextFrame.Name) Then
                    my3531.StepPlay(clsTxCam.enumStepDirection.NEXT)
                End If
            End With
        End If


    End Sub

    ''' <summary>
    ''' Closing by the user only hides the window, so the same instance and its state are reused
    ''' the next time it is shown.
    ''' </summary>
    Private Sub frmPlayCtrl_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Returns the highest _FPS across my3531's channels, or -1 when there is no player, no
    ''' DvrInfo, or _TotCh is 0.
    ''' </summary>
    Private Function GetDvr3531MaxFPS() As Integer
        Dim RetVal As Integer = -1
        If IsNothing(my3531) = False AndAlso IsNothing(my3531.DvrInfo) = False Then
            For i = 0 To my3531.DvrInfo._TotCh - 1
                If RetVal < my3531.DvrInfo._ChInfo(i)._FPS Then
                    RetVal = my3531.DvrInfo._ChInfo(i)._FPS
                End If
            Next
        End If
        Return RetVal
    End Function
    ''' <summary>
    ''' Builds 31 entries: 30 numbered ones, each suffixed with lblMsg0's text, plus a final entry
    ''' taken from lblMsg1. _ShowOnly is set for the duration so that assigning SelectedIndex here
    ''' sends nothing to the player.
    ''' </summary>
    Private Sub InitCboSpeed()
        _ShowOnly = True
        cboSpeed.Items.Clear()
        For i = 1 To 30
            cboSpeed.Items.Add(i & lblMsg0.Text)
        Next
        cboSpeed.Items.Add(lblMsg1.Text)
        If IsNothing(myVsdr) = False Then
            ' Inverse of the myVsdr mapping in the change handler. For example, a PlaySpeed of 30
            ' selects index 0, and a PlaySpeed of 1 selects index 29.
            cboSpeed.SelectedIndex = 30 - myVsdr.PlaySpeed
            Me.Height = 95
        ElseIf IsNothing(my3531) = False Then
            ' Count-2 is index 29, which corresponds to speed 30.
            cboSpeed.SelectedIndex = cboSpeed.Items.Count - 2
            ' Passes hsbTime and lblFrameTime to my3531 through its HsbPlayTime property, and the
            ' form is made taller to show them.
            my3531.HsbPlayTime(lblFrameTime) = hsbTime
            Me.Height = 150
        End If
        _ShowOnly = False
    End Sub
    Private _ShowOnly As Boolean = False
    Private Sub cboSpeed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpeed.SelectedIndexChanged
        If _ShowOnly = True Then Exit Sub
        If IsNothing(myVsdr) = False Then
            ' For example, index 0 gives a PlaySpeed of 30, and the last index (30) gives 0.
            myVsdr.PlaySpeed = 30 - cboSpeed.SelectedIndex
        ElseIf IsNothing(my3531) = False Then
            If cboSpeed.SelectedIndex = cboSpeed.Items.Count - 1 Then
                ' The last entry always maps to 255 and reuses the current direction.
                my3531.SetDvrPlayAction(_CurPlayAction, 255)
            Else
                Dim speed As Byte = cboSpeed.SelectedIndex + 1
                my3531.SetDvrPlayAction(_CurPlayAction, speed)
            End If
        End If
    End Sub
    Private Sub SetToolTip()
        tipInfo.RemoveAll()
        tipInfo.SetToolTip(btnFastForward, lblMsg2.Text)
        tipInfo.SetToolTip(btnForward, lblMsg3.Text)
        tipInfo.SetToolTip(btnStop, lblMsg4.Text)
        tipInfo.SetToolTip(btnBackward, lblMsg5.Text)
        tipInfo.SetToolTip(btnFastBackward, lblMsg6.Text)
        tipInfo.SetToolTip(btnSearch, lblMsg7.Text)
    End Sub
    ''' <summary>
    ''' Language text is loaded first, since InitCboSpeed and SetToolTip read the lblMsg labels'
    ''' text.
    ''' </summary>
    Private Sub frmPlayCtrl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MultiLang.LoadLang(Me)
        InitCboSpeed()
        SetToolTip()
    End Sub

    Private _OffColor As System.Drawing.Color = Color.FromArgb(255, 224, 224, 224)
    Private _OnColor As System.Drawing.Color = Color.FromArgb(255, 0, 192, 192)

    Public Overloads Sub Show(ByVal Owner As System.Windows.Forms.IWin32Window)
        MyBase.Show(Owner)
    End Sub

End Class
