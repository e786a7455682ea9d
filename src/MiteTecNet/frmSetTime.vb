''' <summary>
''' On load, hands the form to MultiLang.LoadLang; it has no other code.
''' </summary>
Public Class frmSetTime

    Private Sub frmSetTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MultiLang.LoadLang(Me)
    End Sub
End Class
