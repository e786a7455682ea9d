' Sets up the device-log form: on load it reports the open action, marks the form shown and loads
' the language, then, only if a connected device object exists, subscribes to log events, switches
' the device to its log page and fills the channel and alarm-type filters. Each resize
' recalculates the page count, and delegate types matching the log callbacks are declared at the
' end.
Option Strict On
Option Explicit On
Partial Public Class frmLog3531
    Inherits System.Windows.Forms.Form

    Private Sub frmLog3531_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SendUserAction(lunLib.clsCopyDataInfo.enumUserActionType.osOpenDvrLog)
        IsShow = True

        LoadLang()

        ' AndAlso skips IsConnected when my3531 is Nothing; if there is no connection, none of the
        ' filter setup runs.
        If IsNothing(my3531) = False AndAlso my3531.IsConnected = True Then
            AddDvrLogEvents()
            my3531.SelectDvrPage(lunLib.clsTxCam.enumDvrPageInfo.enumLogPage)

            ' Clearing first keeps the list from doubling on reload; index 0 is "ALL", so index n
            ' is channel n (_TotCh = 4 gives five items).
            cboAlarmCh.Items.Clear()
            cboAlarmCh.Items.Add("ALL")
            For Ch As Integer = 1 To my3531.DvrInfo._TotCh
                cboAlarmCh.Items.Add(Ch)
            Next
            cboAlarmCh.SelectedIndex = 0

            ' This needs at least one item already in the combo, or setting the index throws.
            cboAlarmType.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmLog3531_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Runs on every size change.
        ChangePageCount()
    End Sub

    ''' <summary>
    ''' ByRef list parameters let a handler invoked through these delegates see the caller's list
    ''' variable.
    ''' </summary>
    Private Delegate Sub ivk_my3531_EvnDvrAlarmLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As List(Of lunLib.clsTxCam.stDvrAlarmLog))
    Private Delegate Sub ivk_my3531_EvnDvrEjLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As List(Of lunLib.clsTxCam.stDvrEjLog))
    Private Delegate Sub ivk_my3531_EvnDvrLogCount(ByRef sender As lunLib.clsTxCam, ByVal LogCount As lunLib.clsTxCam.stDvrLogCount)
    Private Delegate Sub ivk_my3531_EvnDvrMeetingLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As List(Of lunLib.clsTxCam.stDvrMeetingLog))
    Private Delegate Sub ivk_my3531_EvnDvrSysLog(ByRef sender As lunLib.clsTxCam, ByRef lstLog As List(Of lunLib.clsTxCam.stDvrSysLog))
    Private Delegate Sub ivk_my3531_EvnLogPlayResponse(ByVal sender As lunLib.clsTxCam, ByVal logType As lunLib.clsTxCam.enumDvrLogType, ByVal LogNo As UInteger, ByVal recStart As Date, ByVal recEnd As Date, ByVal logTime As Date, ByVal NoVideoFile As lunLib.clsTxCam.enumNoVideoFile)

End Class
