' Password prompt form: its text is localized on load, and clicking OK, or pressing Enter, records
' OK in the private result.
Option Strict Off

Public Class frmPwd

    ''' <summary>
    ''' Stays Cancel unless the OK button is clicked.
    ''' </summary>
    Private _DialogResult As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel

    Private Sub frmPwd_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        MultiLang.LoadLang(Me)

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        _DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub frmPwd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnOK.PerformClick()
        End If

    End Sub


End Class
