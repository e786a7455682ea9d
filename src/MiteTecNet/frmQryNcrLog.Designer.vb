<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQryNcrLog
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpStTime = New System.Windows.Forms.DateTimePicker()
        Me.lblTimeRange = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboQryLogType = New System.Windows.Forms.ComboBox()
        Me.chkFuzzyComp = New System.Windows.Forms.CheckBox()
        Me.txtNcrCardText = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboQryLogType)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblTimeRange)
        Me.GroupBox1.Controls.Add(Me.dtpStTime)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(403, 98)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "時間"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "從"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpStTime
        '
        Me.dtpStTime.Location = New System.Drawing.Point(55, 30)
        Me.dtpStTime.Name = "dtpStTime"
        Me.dtpStTime.Size = New System.Drawing.Size(166, 25)
        Me.dtpStTime.TabIndex = 1
        '
        'lblTimeRange
        '
        Me.lblTimeRange.Location = New System.Drawing.Point(21, 68)
        Me.lblTimeRange.Name = "lblTimeRange"
        Me.lblTimeRange.Size = New System.Drawing.Size(200, 19)
        Me.lblTimeRange.TabIndex = 2
        Me.lblTimeRange.Text = "2000/01/01 - 2000/01/31"
        Me.lblTimeRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(243, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "長度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboQryLogType
        '
        Me.cboQryLogType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQryLogType.FormattingEnabled = True
        Me.cboQryLogType.Items.AddRange(New Object() {"日報表", "周報表", "月報表", "季報表", "年報表"})
        Me.cboQryLogType.Location = New System.Drawing.Point(283, 30)
        Me.cboQryLogType.Name = "cboQryLogType"
        Me.cboQryLogType.Size = New System.Drawing.Size(103, 25)
        Me.cboQryLogType.TabIndex = 4
        '
        'chkFuzzyComp
        '
        Me.chkFuzzyComp.AutoSize = True
        Me.chkFuzzyComp.Location = New System.Drawing.Point(74, 126)
        Me.chkFuzzyComp.Name = "chkFuzzyComp"
        Me.chkFuzzyComp.Size = New System.Drawing.Size(79, 21)
        Me.chkFuzzyComp.TabIndex = 1
        Me.chkFuzzyComp.Text = "相似搜尋"
        Me.chkFuzzyComp.UseVisualStyleBackColor = True
        '
        'txtNcrCardText
        '
        Me.txtNcrCardText.Location = New System.Drawing.Point(67, 150)
        Me.txtNcrCardText.Name = "txtNcrCardText"
        Me.txtNcrCardText.Size = New System.Drawing.Size(331, 25)
        Me.txtNcrCardText.TabIndex = 2
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Silver
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(74, 192)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(111, 31)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "確定"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Silver
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(242, 192)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(111, 31)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "卡號"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmQryNcrLog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(428, 235)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtNcrCardText)
        Me.Controls.Add(Me.chkFuzzyComp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQryNcrLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "條件設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpStTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboQryLogType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTimeRange As System.Windows.Forms.Label
    Friend WithEvents chkFuzzyComp As System.Windows.Forms.CheckBox
    Friend WithEvents txtNcrCardText As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
