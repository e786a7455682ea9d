<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPwdSet
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblOldPwd = New System.Windows.Forms.Label()
        Me.txtOldPwd = New System.Windows.Forms.TextBox()
        Me.txtNewPwd = New System.Windows.Forms.TextBox()
        Me.txtPwdConfirm = New System.Windows.Forms.TextBox()
        Me.lblNewPwd = New System.Windows.Forms.Label()
        Me.lblPwdConfirm = New System.Windows.Forms.Label()
        Me.lblPwdErr = New System.Windows.Forms.Label()
        Me.lblMsg0 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(156, 121)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 30)
        Me.btnCancel.TabIndex = 24
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(79, 121)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(66, 30)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "確定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblOldPwd
        '
        Me.lblOldPwd.Location = New System.Drawing.Point(12, 23)
        Me.lblOldPwd.Name = "lblOldPwd"
        Me.lblOldPwd.Size = New System.Drawing.Size(109, 22)
        Me.lblOldPwd.TabIndex = 25
        Me.lblOldPwd.Text = "舊密碼"
        Me.lblOldPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOldPwd
        '
        Me.txtOldPwd.Location = New System.Drawing.Point(127, 23)
        Me.txtOldPwd.MaxLength = 20
        Me.txtOldPwd.Name = "txtOldPwd"
        Me.txtOldPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPwd.Size = New System.Drawing.Size(161, 22)
        Me.txtOldPwd.TabIndex = 26
        '
        'txtNewPwd
        '
        Me.txtNewPwd.Location = New System.Drawing.Point(127, 51)
        Me.txtNewPwd.MaxLength = 20
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.txtNewPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPwd.Size = New System.Drawing.Size(161, 22)
        Me.txtNewPwd.TabIndex = 27
        '
        'txtPwdConfirm
        '
        Me.txtPwdConfirm.Location = New System.Drawing.Point(127, 79)
        Me.txtPwdConfirm.MaxLength = 20
        Me.txtPwdConfirm.Name = "txtPwdConfirm"
        Me.txtPwdConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwdConfirm.Size = New System.Drawing.Size(161, 22)
        Me.txtPwdConfirm.TabIndex = 28
        '
        'lblNewPwd
        '
        Me.lblNewPwd.Location = New System.Drawing.Point(12, 51)
        Me.lblNewPwd.Name = "lblNewPwd"
        Me.lblNewPwd.Size = New System.Drawing.Size(109, 22)
        Me.lblNewPwd.TabIndex = 29
        Me.lblNewPwd.Text = "新密碼"
        Me.lblNewPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPwdConfirm
        '
        Me.lblPwdConfirm.Location = New System.Drawing.Point(12, 79)
        Me.lblPwdConfirm.Name = "lblPwdConfirm"
        Me.lblPwdConfirm.Size = New System.Drawing.Size(109, 22)
        Me.lblPwdConfirm.TabIndex = 30
        Me.lblPwdConfirm.Text = "驗證新密碼"
        Me.lblPwdConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPwdErr
        '
        Me.lblPwdErr.Location = New System.Drawing.Point(12, -2)
        Me.lblPwdErr.Name = "lblPwdErr"
        Me.lblPwdErr.Size = New System.Drawing.Size(107, 22)
        Me.lblPwdErr.TabIndex = 31
        Me.lblPwdErr.Text = "舊密碼錯誤"
        Me.lblPwdErr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPwdErr.Visible = False
        '
        'lblMsg0
        '
        Me.lblMsg0.Location = New System.Drawing.Point(115, -2)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(107, 22)
        Me.lblMsg0.TabIndex = 32
        Me.lblMsg0.Text = "設定完成"
        Me.lblMsg0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMsg0.Visible = False
        '
        'frmPwdSet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 163)
        Me.Controls.Add(Me.lblMsg0)
        Me.Controls.Add(Me.lblPwdErr)
        Me.Controls.Add(Me.lblPwdConfirm)
        Me.Controls.Add(Me.lblNewPwd)
        Me.Controls.Add(Me.txtPwdConfirm)
        Me.Controls.Add(Me.txtNewPwd)
        Me.Controls.Add(Me.txtOldPwd)
        Me.Controls.Add(Me.lblOldPwd)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPwdSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "變更密碼"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblOldPwd As System.Windows.Forms.Label
    Friend WithEvents txtOldPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtPwdConfirm As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPwd As System.Windows.Forms.Label
    Friend WithEvents lblPwdConfirm As System.Windows.Forms.Label
    Friend WithEvents lblPwdErr As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
End Class
