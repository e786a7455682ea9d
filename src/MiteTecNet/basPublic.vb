' Shared application state lives here: the camera/DVR objects, window flags, host identity, and a
' dictionary of open panic-alarm forms keyed by channel number. AddPanicCH creates and shows at
' most one form per channel and hooks its FormClosed event, so closing a form removes its entry.
' CloseDVR3531_AllVideoStream detaches every channel's picture box, and
' ShowDVR3531_PanicVideoStream later reattaches the channels that still have a panic form open.
' SendUserAction serializes a user-action record and posts it as copy-data to the main window of
' the host process whose id is in _APP_PID.
Imports lunLib
Imports lunLibCs

Module basPublic

    Public _frmShow As frmShow = Nothing

    Public WinFullMode As Boolean = True
    Public showIP As String = ""
    Public showPORT As Integer = 0
    Public MultiLang As New clsMultiLang

    Public my3531 As clsTxCam = Nothing '保存DVR的實體
    Public myVsdr As clsVsdr = Nothing
    Public mySndSnd As clsSndSnd = Nothing
    Public ShowVdoWindowFlag As Boolean = False
    Public ShowSetupWindowFlag As Boolean = False
    Public ShowLogWindowFlag As Boolean = False
    Public txtScanRate As String = "0.0"
    Public txtRecTime As String = "" '錄影時間
    Public LastPwd As String = ""   '進入密碼設定前所切換的密碼
    Public SysLogo As Bitmap = Nothing
    Public IsDvr3531PlayBackUsing As Boolean = False
    Public ISDVR3531_PLAYBACK_USING As Boolean = False
    Public _APP_PID As Integer = 0
    Public _AtmId As String = ""
    Public _AtmName As String = ""

    '暫不播放影像, 以便事後回放; 關閉回放時, 重新播放影像
    Public Sub CloseDVR3531_AllVideoStream()
        If Not IsNothing(my3531) Then
            If my3531.IsConnected Then
                ' Each channel from 0 to MaxCH-1 loses its picture target and is hidden, so no
                ' channel keeps drawing while playback owns the display.
                For i As Integer = 0 To my3531.MaxCH - 1
                    my3531.PicBox(i) = Nothing
                    my3531.VideoSelect(i) = clsTxCam.enumVS.Hide
                Next
            End If
        End If
    End Sub

    ''' <summary>The open panic windows take their channels' pictures back, once a window that took them all closes.</summary>
    Public Sub ShowDVR3531_PanicVideoStream()
        If IsNothing(my3531) OrElse Not my3531.IsConnected Then Exit Sub
        For Each frm As frmPanicAlarm In dicPanicCH.Values
            my3531.PicBox(frm.chNo) = frm.picPanic
            my3531.VideoSelect(frm.chNo) = clsTxCam.enumVS.Show
        Next
    End Sub

    Public Sub SendUserAction(ByVal _LogType As clsCopyDataInfo.enumUserActionType)
        ' A zero _APP_PID means no host process is known, and nothing is sent.
        If (_APP_PID <> 0) Then
            Try
                ' GetProcessById throws if the process has exited; the empty Catch below then
                ' drops the action without any report.
                Dim hostProcess As Process = Process.GetProcessById(_APP_PID)
                Dim hWnd As IntPtr = hostProcess.MainWindowHandle
                ' Mono gives every process a zero main window handle: there the copy-data channel is
                ' keyed by the host's process id.
                If hWnd = IntPtr.Zero AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then hWnd = New IntPtr(_APP_PID)
                If (hWnd <> IntPtr.Zero) Then
                    Dim _info As New clsCopyDataInfo.stUserActionInfo
                    _info.AtmId = _AtmId
                    _info.AtmName = _AtmName
                    _info.LogTime = Now
                    _info.LogType = _LogType
                    ' The binary-serialized struct is the payload, and the NcrState wParam tells
                    ' the receiver how to read it.
                    Dim work() As Byte = clsSerialize.Serialize(_info, clsSerialize.enumSerialType.Binary)
                    clsAPI.SendCopyDataStruct(hWnd, clsAPI.enumWParam.NcrState, work)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' There is one panic form per channel number; AddPanicCH and DelFrmPanicEvents keep entries in
    ''' step with the open forms.
    ''' </summary>
    Public dicPanicCH As New Dictionary(Of Integer, frmPanicAlarm)

    Private Sub AddFrmPanicEvents(ByVal frm As frmPanicAlarm)
        AddHandler frm.FormClosed, AddressOf frmPanic_FormClosed
    End Sub

    Private Sub DelFrmPanicEvents(ByVal frm As frmPanicAlarm)
        SyncLock dicPanicCH
            ' The key check makes a repeated removal for the same channel a no-op.
            If (dicPanicCH.ContainsKey(frm.chNo)) Then
                RemoveHandler frm.FormClosed, AddressOf frmPanic_FormClosed
                dicPanicCH.Remove(frm.chNo)
            End If
        End SyncLock
    End Sub

    Private Sub frmPanic_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Dim frmPanic As frmPanicAlarm = CType(sender, frmPanicAlarm)
        DelFrmPanicEvents(frmPanic)
    End Sub

    ''' <summary>
    ''' Returns True only when a new form was shown; if the channel already has a form, the function
    ''' falls through and returns the Boolean default, False.
    ''' </summary>
    Public Function AddPanicCH(ByVal owner As IWin32Window, ByVal dvr3531 As clsTxCam, ByVal chNo As Integer) As Boolean
        If Not (dicPanicCH.ContainsKey(chNo)) Then
            Dim frm As New frmPanicAlarm
            ' The entry and its close handler are in place before Show, so a form that closes at
            ' once still removes its own entry.
            dicPanicCH.Add(chNo, frm)
            AddFrmPanicEvents(frm)
            frm.Show(owner, dvr3531, chNo)
            Return True
        End If
    End Function

    Public Sub ChangePanicLang()
        If (dicPanicCH.Values.Count > 0) Then
            ' Copying the values into an array first means the loop walks a snapshot rather than
            ' the live dictionary.
            Dim forms(dicPanicCH.Values.Count - 1) As frmPanicAlarm
            dicPanicCH.Values.CopyTo(forms, 0)
            Dim frm As frmPanicAlarm
            For Each frm In forms
                MultiLang.LoadLang(frm)
            Next
        End If
    End Sub

End Module
