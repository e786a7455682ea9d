Imports lunLib
Imports lunLib.clsCopyDataInfo

''' <summary>
''' The 3531 recorder's live and playback window: one picture a channel, handed to my3531 to draw.
''' In playback mode it also opens the play control (frmPlayCtrl) and, from its AVI button, the AVI
''' export (frmAviExpo).
''' </summary>
Public Class frmLive3531
    ''' <summary>
    ''' Shared, so one flag covers all instances. It is set once the form is shown and cleared at
    ''' closing.
    ''' </summary>
    Public Shared IsShow As Boolean = False

    Public Enum enumShowMode
        _LIVE
        _PLAYBACK
    End Enum

    Private _ShowMode As enumShowMode = enumShowMode._LIVE
    Private myPlayCtrl As frmPlayCtrl = Nothing
    Private WithEvents myAviExpo As frmAviExpo = Nothing

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal ShowMode As enumShowMode) As DialogResult
        _ShowMode = ShowMode
        If Type.GetType("Mono.Runtime") Is Nothing Then Return MyBase.ShowDialog(owner)

        ' Mono gives input only to the modal window itself, not to the play control and AVI export
        ' it opens. There the window keeps its own loop until closed, with the other windows
        ' disabled as a modal window has them.
        Dim Others As New List(Of Form)
        For Each frm As Form In Application.OpenForms
            If frm.Enabled Then Others.Add(frm)
        Next
        For Each frm As Form In Others
            frm.Enabled = False
        Next
        MyBase.Show(owner)
        Do While Me.Visible
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        For Each frm As Form In Others
            frm.Enabled = True
        Next
        Return Me.DialogResult
    End Function

    Private Sub btnAvi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAvi.Click
        ' Only one export window at a time. A second click while it is open does nothing.
        If IsNothing(my3531) = False AndAlso IsNothing(myAviExpo) Then
            myAviExpo = New frmAviExpo
            myAviExpo.Show(Me, False)
            If myPlayCtrl.Visible Then myAviExpo.SetLocation(New Rectangle(myPlayCtrl.Location, myPlayCtrl.Size))
        End If
    End Sub
    Private Sub myAviExpo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles myAviExpo.FormClosed
        myAviExpo = Nothing
    End Sub

    ''' <summary>A right click on a picture shows or hides the play control.</summary>
    Private Sub Pic_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> MouseButtons.Right Then Exit Sub
        If IsNothing(myPlayCtrl) = False Then
            myPlayCtrl.Visible = Not myPlayCtrl.Visible
        End If
    End Sub

    Private Sub frmLive3531_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        btnAvi.Visible = (_ShowMode = enumShowMode._PLAYBACK)
        If IsNothing(my3531) = False AndAlso my3531.IsConnected Then
            Me.Text = my3531.DevName(0)
            ' A square grid: 16 channels give 4 x 4.
            Dim TotCh As Integer = my3531.MaxCH
            tlpVideo.ColumnCount = Math.Max(1, Math.Ceiling(Math.Sqrt(TotCh)))
            tlpVideo.RowCount = Math.Max(1, Math.Ceiling(TotCh / tlpVideo.ColumnCount))
            For i As Integer = 0 To tlpVideo.ColumnCount - 1
                tlpVideo.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100 / tlpVideo.ColumnCount))
            Next
            For i As Integer = 0 To tlpVideo.RowCount - 1
                tlpVideo.RowStyles.Add(New RowStyle(SizeType.Percent, 100 / tlpVideo.RowCount))
            Next
            For Ch As Integer = 0 To TotCh - 1
                Dim pic As New PictureBox With {.Dock = DockStyle.Fill, .Margin = New Padding(1), .BackColor = Color.Black, .SizeMode = PictureBoxSizeMode.StretchImage}
                AddHandler pic.MouseClick, AddressOf Pic_MouseClick
                tlpVideo.Controls.Add(pic)
                my3531.PicBox(Ch) = pic
                my3531.VideoSelect(Ch) = clsTxCam.enumVS.Show
            Next

            If _ShowMode = enumShowMode._PLAYBACK Then
                SendUserAction(enumUserActionType.PlayBackOpen)
                If IsNothing(myPlayCtrl) Then myPlayCtrl = New frmPlayCtrl
                myPlayCtrl.Show(Me)
            Else
                SendUserAction(enumUserActionType.LiveViewOpen)
            End If
        End If

        IsShow = True
    End Sub

    Private Sub frmLive3531_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _ShowMode = enumShowMode._PLAYBACK Then
            SendUserAction(enumUserActionType.PlayBackClose)
        Else
            SendUserAction(enumUserActionType.LiveViewClose)
        End If
        ' Closing the export window stops its recording.
        If IsNothing(myAviExpo) = False Then
            myAviExpo.Close()
            myAviExpo = Nothing
        End If
        If IsNothing(myPlayCtrl) = False Then
            myPlayCtrl.Dispose()
            myPlayCtrl = Nothing
        End If
        ' The pictures go with this window; the recorder leaves its live or playback page.
        CloseDVR3531_AllVideoStream()
        If IsNothing(my3531) = False AndAlso my3531.IsConnected Then
            my3531.SelectDvrPage(clsTxCam.enumDvrPageInfo.Menu)
        End If
        ShowDVR3531_PanicVideoStream()

        IsShow = False
    End Sub
End Class
