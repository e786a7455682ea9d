''' <summary>
''' Changes one of three stored passwords, chosen by role, after checking the old password and that
''' the new entry matches its confirmation. The overloaded ShowDialog sets the role and resets the
''' result before showing the form modally, then returns what the button handlers recorded. On
''' success the new value is written into the shared admin page object; Cancel, a wrong old password
''' or closing the window leave the result at Cancel.
''' </summary>
Public Class frmPwdSet

    Enum enumUser
        Admin
        Maint
        Op
    End Enum

    Private _Usr As enumUser = enumUser.Admin
    Private _Result As DialogResult = Windows.Forms.DialogResult.Cancel

    Public Overloads Function ShowDialog(ByVal Usr As enumUser) As DialogResult
        _Usr = Usr
        _Result = Windows.Forms.DialogResult.Cancel
        ' ShowDialog blocks until the form closes, so _Result then holds what the button handlers
        ' set; the reset above stops an earlier OK from carrying over.
        Call ShowDialog()
        Return _Result
    End Function


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Select Case _Usr
            Case enumUser.Admin
                If txtOldPwd.Text = myVsdr.myAdminPage.txt_Admin_PWD Then
                    ' If the new entry and its confirmation differ, nothing happens and the form
                    ' stays open for another try.
                    If txtNewPwd.Text = txtPwdConfirm.Text Then
                        myVsdr.myAdminPage.txt_Admin_PWD = txtNewPwd.Text
                        _Result = Windows.Forms.DialogResult.OK
                        MsgBox(lblMsg0.Text, MsgBoxStyle.Information)
                        Me.Close()
                    End If
                Else
                    ' A wrong old password closes the form with the result still Cancel.
                    MsgBox(lblPwdErr.Text, MsgBoxStyle.Critical)
                    Me.Close()
                End If
            Case enumUser.Maint
                If txtOldPwd.Text = myVsdr.myAdminPage.txt_Maint_PWD Then
                    If txtNewPwd.Text = txtPwdConfirm.Text Then
                        myVsdr.myAdminPage.txt_Maint_PWD = txtNewPwd.Text
                        _Result = Windows.Forms.DialogResult.OK
                        MsgBox(lblMsg0.Text, MsgBoxStyle.Information)
                        Me.Close()
                    End If
                Else
                    MsgBox(lblPwdErr.Text, MsgBoxStyle.Critical)
                    Me.Close()
                End If
            Case enumUser.Op
                If txtOldPwd.Text = myVsdr.myAdminPage.txt_Op_PWD Then
                    If txtNewPwd.Text = txtPwdConfirm.Text Then
                        myVsdr.myAdminPage.txt_Op_PWD = txtNewPwd.Text
                        _Result = Windows.Forms.DialogResult.OK
                        MsgBox(lblMsg0.Text, MsgBoxStyle.Information)
                        Me.Close()
                    End If
                Else
                    MsgBox(lblPwdErr.Text, MsgBoxStyle.Critical)
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        _Result = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmPwdSet_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        MultiLang.LoadLang(Me)
    End Sub
End Class
