Public Class frmQryNcrLog

    Dim _StTime As DateTime = Now
    Dim _EndTime As DateTime = Now

    Private Sub frmQryNcrLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the index raises SelectedIndexChanged before the picker is set to Today.
        cboQryLogType.SelectedIndex = 0
        dtpStTime.Value = Today

    End Sub

    Private Sub dtpStTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStTime.ValueChanged
        ShowTimeRange()

        ' Writing Value raises ValueChanged again only if _StTime differs, so the picker ends on
        ' _StTime.
        dtpStTime.Value = _StTime
    End Sub

    Private Sub cboQryLogType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQryLogType.SelectedIndexChanged
        ShowTimeRange()

        dtpStTime.Value = _StTime
    End Sub

End Class
