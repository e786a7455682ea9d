''' <summary>
''' The window opened for one channel on a panic alarm of the 3531 recorder. Declared here with
''' the members its callers use; the window itself is not built yet.
''' </summary>
Public Class frmPanicAlarm
    Inherits Form

    Public chNo As Integer

    Public Overloads Sub Show(ByVal owner As IWin32Window, ByVal dvr As lunLib.clsTxCam, ByVal chNo As Integer)
        Me.chNo = chNo
        MyBase.Show(owner)
    End Sub
End Class
