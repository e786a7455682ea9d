Imports lunLib

''' <summary>
''' The window opened for one channel on a panic alarm of the 3531 recorder: it shows the channel's
''' live picture, drawn by the recorder. basPublic keeps one a channel and forgets it at closing.
''' </summary>
Public Class frmPanicAlarm
    Public chNo As Integer
    Private _Dvr As clsTxCam = Nothing

    Public Overloads Sub Show(ByVal owner As IWin32Window, ByVal dvr As clsTxCam, ByVal chNo As Integer)
        Me.chNo = chNo
        _Dvr = dvr
        Me.Text = String.Format("PANIC  CH{0}  {1}", chNo + 1, dvr.DvrInfo._ChInfo(chNo)._Name)
        dvr.PicBox(chNo) = picPanic
        dvr.VideoSelect(chNo) = clsTxCam.enumVS.Show
        MyBase.Show(owner)
    End Sub

    Private Sub frmPanicAlarm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The channel's picture is given back only if it is still this window's.
        If IsNothing(_Dvr) = False AndAlso _Dvr.PicBox(chNo) Is picPanic Then
            _Dvr.PicBox(chNo) = Nothing
            _Dvr.VideoSelect(chNo) = clsTxCam.enumVS.Hide
        End If
    End Sub
End Class
