''' <summary>
''' The 3531 recorder's live and playback window. Declared here with the members its callers use;
''' the window itself is not built yet.
''' </summary>
Public Class frmLive3531
    Inherits Form

    Public Shared IsShow As Boolean = False

    Public Enum enumShowMode
        _LIVE
        _PLAYBACK
    End Enum

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal ShowMode As enumShowMode) As DialogResult
        Return MyBase.ShowDialog(owner)
    End Function
End Class
