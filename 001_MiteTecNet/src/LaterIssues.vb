' Members the forms call that are written with their jobs in later issues (frmQryNcrLog: the NCR
' log). Declared here, empty, so that the library builds; each issue moves its members beside the
' form's own code.
Partial Public Class frmQryNcrLog
    Private Sub ShowTimeRange()
    End Sub
End Class
