''' <summary>
''' The VSDR recorder's video grid hosted by frmShow. Declared here with the members its callers
''' use; the grid itself is not built yet.
''' </summary>
Public Class vsdrShow
    Inherits UserControl

    Public Enum enumSplitMode
        SP16
    End Enum

    Public Event _evnAviClick(ByVal sender As vsdrShow)
    Public Event _evnSnapClick(ByVal sender As vsdrShow)
    Public Event _evnExit(ByVal sender As vsdrShow)
    Public Event _evnVdoSel(ByVal sender As vsdrShow, ByVal SelCh As UInteger)
    Public Event _evnVdoSplit(ByVal sender As vsdrShow, ByVal Pics() As PictureBox, ByVal Lbls() As Label, ByVal SplitMode As enumSplitMode)
    Public Event _evnMouseClick(ByVal sender As vsdrShow, ByVal Obj As PictureBox, ByVal e As MouseEventArgs)
    Public Event _evnFullMode(ByVal sender As vsdrShow, ByVal SelCh As UInt32, ByVal IsFull As Boolean)

    Public Property SplitMode As enumSplitMode
    Public Property TotCh As Byte
    Public Property VideoSelect As UInt32
    Public Property VsdrName As String
    Public picFull As PictureBox
    Public Pics() As PictureBox
    Public Lbls() As Label
End Class
