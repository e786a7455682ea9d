''' <summary>
''' Shows each channel's frames per second, as the 3531 recorder reports them, on the main
''' screen's channel lights: a channel that sends pictures is lit and shows its rate.
''' </summary>
Public Class clsDvr3531ShowFPS
    Implements IDisposable

    Private _ucMain As ucVsdrNet = Nothing

    Public Sub New(ByVal frm As Form, ByVal dvr As lunLib.clsTxCam, ByVal totCh As Byte, ByVal chInfo() As lunLib.clsTxCam.clsDvrChInfo, ByVal ucMain As ucVsdrNet)
        _ucMain = ucMain
        UpdateFPS(frm, dvr, totCh, chInfo)
    End Sub

    Public Sub UpdateFPS(ByVal frm As Form, ByVal dvr As lunLib.clsTxCam, ByVal totCh As Byte, ByVal chInfo() As lunLib.clsTxCam.clsDvrChInfo)
        If IsNothing(_ucMain) Then Exit Sub
        For Ch As Integer = 0 To totCh - 1
            Dim btnLight As Button = CType(_ucMain.tlpLight.Controls("btnLight" & Ch.ToString), Button)
            If IsNothing(btnLight) OrElse IsNothing(chInfo) OrElse Ch >= chInfo.Length OrElse IsNothing(chInfo(Ch)) Then Continue For
            If chInfo(Ch)._FPS > 0 Then
                btnLight.BackColor = Color.Lime
                btnLight.Text = chInfo(Ch)._FPS.ToString
            Else
                btnLight.BackColor = Color.FromArgb(255, 0, 64, 0)
                btnLight.Text = (Ch + 1).ToString
            End If
        Next
    End Sub

    ''' <summary>Puts the lights back to dark, numbered by channel.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If IsNothing(_ucMain) Then Exit Sub
        For Each c As Control In _ucMain.tlpLight.Controls
            If c.Name.StartsWith("btnLight") Then
                c.BackColor = Color.FromArgb(255, 0, 64, 0)
                c.Text = (CInt(c.Name.Substring(8)) + 1).ToString
            End If
        Next
        _ucMain = Nothing
    End Sub
End Class
