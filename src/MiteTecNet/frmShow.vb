' Hosts the video view control myVsdrShow and forwards its events to the myVsdr object. The Shown
' handler starts video, binds the view's picture boxes and labels to myVsdr, and restores the last
' split and selection saved in clsAppIni. Play-control, PTZ, AVI-export and capture windows are
' created when first needed, and later clicks reuse or toggle them. Closing reports the user
' action and detaches the pictures. It then polls up to 15 seconds for IsCloseVideo, detaches the
' labels and releases the helper windows.
Imports lunLib.clsVsdr
Imports lunLib.clsVdoFmt
Imports lunLib.clsVideoInfo
Imports lunLib.clsCopyDataInfo

Public Class frmShow
    ''' <summary>
    ''' Shared so other code can read it; it becomes True at the end of the Shown handler and False
    ''' at the end of the FormClosing handler.
    ''' </summary>
    Public Shared IsShow As Boolean = False

    Private myPlayCtrl As frmPlayCtrl = Nothing
    Private myPtzCtrl As frmPtzCtrl = Nothing
    ''' <summary>
    ''' WithEvents so the FormClosed handler below can clear this field.
    ''' </summary>
    Private WithEvents myAviExpo As frmAviExpo = Nothing

    ''' <summary>
    ''' The IsNothing(myAviExpo) guard allows only one export window at a time. In playback it sends
    ''' PLAY with DateTime.MinValue and, when the play control is visible, places the export window
    ''' over the play control's rectangle.
    ''' </summary>
    Private Sub myVsdrShow__evnAviClick(ByVal sender As vsdrShow) Handles myVsdrShow._evnAviClick
        If IsNothing(myVsdr) = False AndAlso IsNothing(myAviExpo) Then
            myAviExpo = New frmAviExpo
            myAviExpo.Show(Me, True)
            If myVsdr.PlayMode = enumPlayMode.RE_VIDEO Then
                myVsdr.cmdPlayCtrl(enumPlayCtrl.PLAY, DateTime.MinValue)
                If myPlayCtrl.Visible Then
                    Dim _Rect As New Rectangle(myPlayCtrl.Location, myPlayCtrl.Size)
                    Console.WriteLine("_Rect={0}", _Rect)
                    myAviExpo.SetLocation(_Rect)
                End If
            End If
        End If
    End Sub
    Private Sub myAviExpo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles myAviExpo.FormClosed
        ' Clearing the field lets the next AVI click open a new window; then the same PLAY command
        ' is sent again.
        If IsNothing(myAviExpo) = False Then myAviExpo = Nothing
        If IsNothing(myVsdr) = False Then myVsdr.cmdPlayCtrl(enumPlayCtrl.PLAY, DateTime.MinValue)
    End Sub

    Private WithEvents myCapture As frmCapture = Nothing
    Private Sub myCapture_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles myCapture.FormClosed
        If IsNothing(myCapture) = False Then myCapture = Nothing
    End Sub
    ''' <summary>
    ''' A capture window that is already open is reused, and the new snapshots are added to it.
    ''' </summary>
    Private Sub myVsdrShow__evnSnapClick(ByVal sender As vsdrShow) Handles myVsdrShow._evnSnapClick
        If IsNothing(myVsdr) Then Exit Sub
        If IsNothing(myCapture) Then myCapture = New frmCapture

        ' A VB upper bound of 15 gives 16 channel slots, indexes 0 to 15.
        Dim myStCapture(15) As frmCapture.stCapture
        For Ch As Integer = 0 To myStCapture.Length - 1
            myStCapture(Ch) = New frmCapture.stCapture
            With myStCapture(Ch)
                .Pic = myVsdr.GetSnap(Ch)
                ' The file name uses a 1-based channel number, so index 2 gives "ch3_" plus the
                ' picture's Tag in yyyyMMddHHmmss format. Slots with no snapshot get no file name.
                If IsNothing(.Pic) = False Then _
                    .FileName = String.Format("ch{0}_{1:yyyyMMddHHmmss}.JPG", Ch + 1, .Pic.Tag)
            End With
        Next
        myCapture.AddPic(myStCapture)
        myCapture.Show()
        myCapture.BringToFront()
    End Sub

    Private Sub myVsdrShow__evnExit(ByVal sender As vsdrShow) Handles myVsdrShow._evnExit
        Me.Close()
    End Sub

    Private Sub myVsdrShow__evnVdoSel(ByVal sender As vsdrShow, ByVal SelCh As UInteger) Handles myVsdrShow._evnVdoSel
        If IsNothing(myVsdr) Then Exit Sub

        myVsdr.VideoSelect(SelCh)
        ' Saved so the next Shown restores this selection.
        clsAppIni.VsdrLastVdoSel = SelCh
    End Sub

    Private Sub myVsdrShow__evnVdoSplit(ByVal sender As vsdrShow, _
                                        ByVal Pics() As System.Windows.Forms.PictureBox, _
                                        ByVal Lbls() As System.Windows.Forms.Label, _
                                        ByVal SplitMode As vsdrShow.enumSplitMode) Handles myVsdrShow._evnVdoSplit
        If IsNothing(myVsdr) Then Exit Sub

        myVsdr.SetPics = Pics
        myVsdr.SetLbls = Lbls
        ' Saved so the next Shown restores this split mode.
        clsAppIni.VsdrLastSplit = SplitMode
    End Sub

    Private Sub myVsdrShow__evnMouseClick(ByVal sender As vsdrShow, _
                                          ByVal Obj As System.Windows.Forms.PictureBox, _
                                          ByVal e As System.Windows.Forms.MouseEventArgs) Handles myVsdrShow._evnMouseClick
        ' Only right clicks act. In PTZ mode (and only if PTZFn is set), the first click creates
        ' the PTZ window and later clicks toggle its visibility. In playback, the play control is
        ' toggled only if it already exists.
        If e.Button <> MouseButtons.Right Then Exit Sub
        If IsNothing(myVsdr) Then Exit Sub

        Select Case myVsdr.PlayMode
            Case lunLib.clsVsdr.enumPlayMode.PTZ
                If myVsdr.PTZFn = False Then Exit Select
                If IsNothing(myPtzCtrl) Then
                    myPtzCtrl = New frmPtzCtrl
                    myPtzCtrl.Show()
                Else
                    myPtzCtrl.Visible = Not myPtzCtrl.Visible
                End If

            Case enumPlayMode.RE_VIDEO
                If IsNothing(myPlayCtrl) = False Then
                    myPlayCtrl.Visible = Not myPlayCtrl.Visible
                End If

        End Select
    End Sub

    Private Sub myVsdrShow__evnFullMode(ByVal sender As vsdrShow, _
                                        ByVal SelCh As System.UInt32, _
                                        ByVal IsFull As Boolean) Handles myVsdrShow._evnFullMode
        If IsNothing(myVsdr) Then Exit Sub

        ' The channel is selected before full mode is set, so full mode applies to SelCh.
        myVsdr.VideoSelect(SelCh)
        myVsdr.IsFullMode = IsFull
    End Sub

    Private Sub frmShow_FormClosing(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Taken before SendUserAction, so the 15-second budget includes that call.
        Dim waitStart As DateTime = Now
        If IsNothing(myVsdr) = False Then
            If myVsdr.PlayMode = enumPlayMode.RE_VIDEO Then
                SendUserAction(enumUserActionType.PlayBackClose)
            Else
                SendUserAction(enumUserActionType.LiveViewClose)
            End If

            myVsdr.IsFullMode = False
            myVsdr.SetPics = Nothing        ' must be called before other Set Control

            ' DoEvents keeps window messages flowing while polling. The loop ends when
            ' IsCloseVideo turns True or after 15 seconds, so closing goes on even if it never
            ' does.
            Do     ' waiting until transfer finished.
                If myVsdr.IsCloseVideo = True Then Exit Do
                Application.DoEvents()
                If Now.Subtract(waitStart).TotalSeconds > 15 Then Exit Do
            Loop

            myVsdr.SetLbls = Nothing
        End If

        If IsNothing(myPlayCtrl) = False Then
            myPlayCtrl.Dispose()
            myPlayCtrl = Nothing
        End If
        If IsNothing(myPtzCtrl) = False Then
            myPtzCtrl.Dispose()
            myPtzCtrl = Nothing
        End If
        ' Closing the export window runs its FormClosed handler, which also sends PLAY to myVsdr.
        If IsNothing(myAviExpo) = False Then
            myAviExpo.Close()
            myAviExpo = Nothing
        End If

        IsShow = False
    End Sub

    ''' <summary>
    ''' The saved split and selection are read before VdoStart. Picture boxes and labels are bound
    ''' after it, and the view's split and selection are restored last.
    ''' </summary>
    Private Sub frmShow_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If IsNothing(myVsdr) = False Then
            Dim LastSplit As vsdrShow.enumSplitMode = clsAppIni.VsdrLastSplit
            Dim LastVdoSel As UInt32 = clsAppIni.VsdrLastVdoSel

            myVsdr.VdoStart()

            myVsdrShow.TotCh = myVsdr.TotCh
            myVsdrShow.VsdrName = Nothing
            ' When the current selection equals TotChBitMask, it is passed to VideoSelect again.
            If myVsdr.CurSelCh = myVsdr.TotChBitMask Then
                myVsdr.VideoSelect(myVsdr.CurSelCh)
            End If
            myVsdr.SetPicFull = myVsdrShow.picFull
            myVsdr.SetPics = myVsdrShow.Pics
            myVsdr.SetLbls = myVsdrShow.Lbls

            myVsdrShow.SplitMode = LastSplit
            myVsdrShow.VideoSelect = LastVdoSel

            If myVsdr.PlayMode = enumPlayMode.RE_VIDEO Then
                SendUserAction(enumUserActionType.PlayBackOpen)
                If IsNothing(myPlayCtrl) Then myPlayCtrl = New frmPlayCtrl
                ' Shown once the modal loop runs: Mono raises Shown before it disables the other
                ' windows for ShowDialog, and would disable the play control with them.
                BeginInvoke(New MethodInvoker(Sub() myPlayCtrl.Show(Me)))
            Else
                SendUserAction(enumUserActionType.LiveViewOpen)
            End If
        End If

        ' Set even when myVsdr is Nothing.
        IsShow = True
    End Sub

End Class
