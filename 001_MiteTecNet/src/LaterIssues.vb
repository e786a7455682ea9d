' Members the forms call that are written with their jobs in later issues (frmLog3531: the 3531
' logs; frmSetup3531: the 3531 setup screen; frmQryNcrLog: the NCR log). Declared here, empty,
' so that the library builds; each issue moves its members beside the form's own code.
Partial Public Class frmLog3531
    Private Sub LoadLang()
    End Sub
    Private Sub AddDvrLogEvents()
    End Sub
End Class

Partial Public Class frmSetup3531
    Private Sub AddDvr3531Handler()
    End Sub
    Private Sub DelDvr3531Handler()
    End Sub
    Private Sub ShowDvrRecordingAlarmType(ByVal chNo As Byte)
    End Sub
    Private Function ChkDvrPrePostSecDiff(ByVal chNo As Byte) As Boolean
        Return False
    End Function
    Private Function ChkDvrScAlarmTypeDiff(ByVal chNo As Byte) As Boolean
        Return False
    End Function
    Private Sub ScheduleClear(ByVal Prefix As String, ByVal Page As TabPage)
    End Sub
End Class
