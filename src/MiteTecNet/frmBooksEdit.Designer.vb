<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBooksEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnKeyboard = New System.Windows.Forms.Button()
        Me.txtAddrName = New System.Windows.Forms.TextBox()
        Me.txtAddrIpPort = New System.Windows.Forms.TextBox()
        Me.lblAddrName = New System.Windows.Forms.Label()
        Me.lblAddrIpPort = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Silver
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(186, 18)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(94, 36)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Silver
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(186, 60)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 36)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnKeyboard
        '
        Me.btnKeyboard.BackColor = System.Drawing.Color.Silver
        Me.btnKeyboard.Location = New System.Drawing.Point(186, 102)
        Me.btnKeyboard.Name = "btnKeyboard"
        Me.btnKeyboard.Size = New System.Drawing.Size(94, 36)
        Me.btnKeyboard.TabIndex = 2
        Me.btnKeyboard.Text = "Keyboard"
        Me.btnKeyboard.UseVisualStyleBackColor = False
        '
        'txtAddrName
        '
        Me.txtAddrName.Location = New System.Drawing.Point(12, 37)
        Me.txtAddrName.MaxLength = 50
        Me.txtAddrName.Name = "txtAddrName"
        Me.txtAddrName.Size = New System.Drawing.Size(146, 22)
        Me.txtAddrName.TabIndex = 3
        '
        'txtAddrIpPort
        '
        Me.txtAddrIpPort.Location = New System.Drawing.Point(12, 104)
        Me.txtAddrIpPort.MaxLength = 50
        Me.txtAddrIpPort.Name = "txtAddrIpPort"
        Me.txtAddrIpPort.Size = New System.Drawing.Size(146, 22)
        Me.txtAddrIpPort.TabIndex = 4
        '
        'lblAddrName
        '
        Me.lblAddrName.AutoSize = True
        Me.lblAddrName.ForeColor = System.Drawing.Color.White
        Me.lblAddrName.Location = New System.Drawing.Point(12, 18)
        Me.lblAddrName.Name = "lblAddrName"
        Me.lblAddrName.Size = New System.Drawing.Size(42, 16)
        Me.lblAddrName.TabIndex = 5
        Me.lblAddrName.Text = "Name"
        '
        'lblAddrIpPort
        '
        Me.lblAddrIpPort.AutoSize = True
        Me.lblAddrIpPort.ForeColor = System.Drawing.Color.White
        Me.lblAddrIpPort.Location = New System.Drawing.Point(12, 85)
        Me.lblAddrIpPort.Name = "lblAddrIpPort"
        Me.lblAddrIpPort.Size = New System.Drawing.Size(88, 16)
        Me.lblAddrIpPort.TabIndex = 6
        Me.lblAddrIpPort.Text = "Address: Port"
        '
        'frmBooksEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(292, 156)
        Me.Controls.Add(Me.lblAddrIpPort)
        Me.Controls.Add(Me.lblAddrName)
        Me.Controls.Add(Me.txtAddrIpPort)
        Me.Controls.Add(Me.txtAddrName)
        Me.Controls.Add(Me.btnKeyboard)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBooksEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Address Book Editor"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnKeyboard As System.Windows.Forms.Button
    Friend WithEvents txtAddrName As System.Windows.Forms.TextBox
    Friend WithEvents txtAddrIpPort As System.Windows.Forms.TextBox
    Friend WithEvents lblAddrName As System.Windows.Forms.Label
    Friend WithEvents lblAddrIpPort As System.Windows.Forms.Label
End Class
