<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayCtrl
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayCtrl))
        Me.dtpQryTime = New System.Windows.Forms.DateTimePicker
        Me.cboSpeed = New System.Windows.Forms.ComboBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.lblMsg0 = New System.Windows.Forms.Label
        Me.hsbTime = New System.Windows.Forms.HScrollBar
        Me.lblFrameTime = New System.Windows.Forms.Label
        Me.btnNextFrame = New System.Windows.Forms.Button
        Me.btnPreFrame = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnFastForward = New System.Windows.Forms.Button
        Me.btnForward = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnBackward = New System.Windows.Forms.Button
        Me.btnFastBackward = New System.Windows.Forms.Button
        Me.lblMsg2 = New System.Windows.Forms.Label
        Me.lblMsg3 = New System.Windows.Forms.Label
        Me.lblMsg4 = New System.Windows.Forms.Label
        Me.lblMsg5 = New System.Windows.Forms.Label
        Me.lblMsg6 = New System.Windows.Forms.Label
        Me.lblMsg7 = New System.Windows.Forms.Label
        Me.tipInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpQryTime
        '
        Me.dtpQryTime.CustomFormat = "MM/dd/yyyy HH:mm:ss"
        Me.dtpQryTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpQryTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpQryTime.Location = New System.Drawing.Point(1, 29)
        Me.dtpQryTime.Margin = New System.Windows.Forms.Padding(1)
        Me.dtpQryTime.Name = "dtpQryTime"
        Me.dtpQryTime.Size = New System.Drawing.Size(186, 21)
        Me.dtpQryTime.TabIndex = 6
        '
        'cboSpeed
        '
        Me.cboSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpeed.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cboSpeed.FormattingEnabled = True
        Me.cboSpeed.Location = New System.Drawing.Point(238, 29)
        Me.cboSpeed.Name = "cboSpeed"
        Me.cboSpeed.Size = New System.Drawing.Size(90, 22)
        Me.cboSpeed.TabIndex = 7
        '
        'lblSpeed
        '
        Me.lblSpeed.ForeColor = System.Drawing.Color.White
        Me.lblSpeed.Location = New System.Drawing.Point(238, 1)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(90, 28)
        Me.lblSpeed.TabIndex = 8
        Me.lblSpeed.Text = "速度"
        Me.lblSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Controls.Add(Me.lblMsg7)
        Me.Panel1.Controls.Add(Me.lblMsg6)
        Me.Panel1.Controls.Add(Me.lblMsg5)
        Me.Panel1.Controls.Add(Me.lblMsg4)
        Me.Panel1.Controls.Add(Me.lblMsg3)
        Me.Panel1.Controls.Add(Me.lblMsg2)
        Me.Panel1.Controls.Add(Me.lblMsg1)
        Me.Panel1.Controls.Add(Me.lblMsg0)
        Me.Panel1.Location = New System.Drawing.Point(5, 138)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(126, 172)
        Me.Panel1.TabIndex = 18
        Me.Panel1.Visible = False
        '
        'lblMsg1
        '
        Me.lblMsg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg1.Location = New System.Drawing.Point(3, 24)
        Me.lblMsg1.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg1.TabIndex = 1
        Me.lblMsg1.Text = "最快"
        '
        'lblMsg0
        '
        Me.lblMsg0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg0.Location = New System.Drawing.Point(3, 4)
        Me.lblMsg0.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg0.TabIndex = 0
        Me.lblMsg0.Text = "張/秒"
        '
        'hsbTime
        '
        Me.hsbTime.Location = New System.Drawing.Point(39, 85)
        Me.hsbTime.Name = "hsbTime"
        Me.hsbTime.Size = New System.Drawing.Size(255, 20)
        Me.hsbTime.TabIndex = 19
        '
        'lblFrameTime
        '
        Me.lblFrameTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrameTime.ForeColor = System.Drawing.Color.White
        Me.lblFrameTime.Location = New System.Drawing.Point(39, 60)
        Me.lblFrameTime.Margin = New System.Windows.Forms.Padding(1)
        Me.lblFrameTime.Name = "lblFrameTime"
        Me.lblFrameTime.Size = New System.Drawing.Size(255, 24)
        Me.lblFrameTime.TabIndex = 22
        Me.lblFrameTime.Text = "1970/1/1 12:00:00"
        Me.lblFrameTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNextFrame
        '
        Me.btnNextFrame.BackColor = System.Drawing.Color.LightGray
        Me.btnNextFrame.BackgroundImage = My.Resources.Resources.PF
        Me.btnNextFrame.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNextFrame.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnNextFrame.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Blue
        Me.btnNextFrame.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNextFrame.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNextFrame.Location = New System.Drawing.Point(295, 84)
        Me.btnNextFrame.Margin = New System.Windows.Forms.Padding(1)
        Me.btnNextFrame.Name = "btnNextFrame"
        Me.btnNextFrame.Size = New System.Drawing.Size(33, 22)
        Me.btnNextFrame.TabIndex = 21
        Me.btnNextFrame.UseVisualStyleBackColor = False
        '
        'btnPreFrame
        '
        Me.btnPreFrame.BackColor = System.Drawing.Color.LightGray
        Me.btnPreFrame.BackgroundImage = My.Resources.Resources.PBACK
        Me.btnPreFrame.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPreFrame.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnPreFrame.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Blue
        Me.btnPreFrame.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPreFrame.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreFrame.Location = New System.Drawing.Point(5, 84)
        Me.btnPreFrame.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPreFrame.Name = "btnPreFrame"
        Me.btnPreFrame.Size = New System.Drawing.Size(33, 22)
        Me.btnPreFrame.TabIndex = 20
        Me.btnPreFrame.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = My.Resources.Resources.S_24
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSearch.Location = New System.Drawing.Point(189, 28)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(45, 28)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnFastForward
        '
        Me.btnFastForward.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFastForward.BackgroundImage = My.Resources.Resources.PFF
        Me.btnFastForward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFastForward.Location = New System.Drawing.Point(189, 1)
        Me.btnFastForward.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFastForward.Name = "btnFastForward"
        Me.btnFastForward.Size = New System.Drawing.Size(45, 26)
        Me.btnFastForward.TabIndex = 4
        Me.btnFastForward.UseVisualStyleBackColor = False
        '
        'btnForward
        '
        Me.btnForward.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnForward.BackgroundImage = My.Resources.Resources.PF
        Me.btnForward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnForward.Location = New System.Drawing.Point(142, 1)
        Me.btnForward.Margin = New System.Windows.Forms.Padding(1)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(45, 26)
        Me.btnForward.TabIndex = 3
        Me.btnForward.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStop.BackgroundImage = My.Resources.Resources._STOP
        Me.btnStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStop.Location = New System.Drawing.Point(95, 1)
        Me.btnStop.Margin = New System.Windows.Forms.Padding(1)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(45, 26)
        Me.btnStop.TabIndex = 2
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'btnBackward
        '
        Me.btnBackward.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnBackward.BackgroundImage = My.Resources.Resources.PBACK
        Me.btnBackward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBackward.Location = New System.Drawing.Point(48, 1)
        Me.btnBackward.Margin = New System.Windows.Forms.Padding(1)
        Me.btnBackward.Name = "btnBackward"
        Me.btnBackward.Size = New System.Drawing.Size(45, 26)
        Me.btnBackward.TabIndex = 1
        Me.btnBackward.UseVisualStyleBackColor = False
        '
        'btnFastBackward
        '
        Me.btnFastBackward.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFastBackward.BackgroundImage = My.Resources.Resources.PFB
        Me.btnFastBackward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFastBackward.Location = New System.Drawing.Point(1, 1)
        Me.btnFastBackward.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFastBackward.Name = "btnFastBackward"
        Me.btnFastBackward.Size = New System.Drawing.Size(45, 26)
        Me.btnFastBackward.TabIndex = 0
        Me.btnFastBackward.UseVisualStyleBackColor = False
        '
        'lblMsg2
        '
        Me.lblMsg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg2.Location = New System.Drawing.Point(3, 44)
        Me.lblMsg2.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg2.TabIndex = 2
        Me.lblMsg2.Text = "正播快轉"
        '
        'lblMsg3
        '
        Me.lblMsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg3.Location = New System.Drawing.Point(3, 64)
        Me.lblMsg3.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg3.TabIndex = 3
        Me.lblMsg3.Text = "正播"
        '
        'lblMsg4
        '
        Me.lblMsg4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg4.Location = New System.Drawing.Point(3, 84)
        Me.lblMsg4.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg4.TabIndex = 4
        Me.lblMsg4.Text = "停止"
        '
        'lblMsg5
        '
        Me.lblMsg5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg5.Location = New System.Drawing.Point(3, 104)
        Me.lblMsg5.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg5.TabIndex = 5
        Me.lblMsg5.Text = "倒播"
        '
        'lblMsg6
        '
        Me.lblMsg6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg6.Location = New System.Drawing.Point(3, 124)
        Me.lblMsg6.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg6.TabIndex = 6
        Me.lblMsg6.Text = "倒播快轉"
        '
        'lblMsg7
        '
        Me.lblMsg7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg7.Location = New System.Drawing.Point(3, 144)
        Me.lblMsg7.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg7.TabIndex = 7
        Me.lblMsg7.Text = "時間搜尋"
        '
        'frmPlayCtrl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(333, 186)
        Me.Controls.Add(Me.lblFrameTime)
        Me.Controls.Add(Me.btnNextFrame)
        Me.Controls.Add(Me.btnPreFrame)
        Me.Controls.Add(Me.hsbTime)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.cboSpeed)
        Me.Controls.Add(Me.dtpQryTime)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnFastForward)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnBackward)
        Me.Controls.Add(Me.btnFastBackward)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayCtrl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFastBackward As System.Windows.Forms.Button
    Friend WithEvents btnBackward As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents btnFastForward As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dtpQryTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
    Friend WithEvents hsbTime As System.Windows.Forms.HScrollBar
    Friend WithEvents btnPreFrame As System.Windows.Forms.Button
    Friend WithEvents btnNextFrame As System.Windows.Forms.Button
    Friend WithEvents lblFrameTime As System.Windows.Forms.Label
    Friend WithEvents lblMsg7 As System.Windows.Forms.Label
    Friend WithEvents lblMsg6 As System.Windows.Forms.Label
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents tipInfo As System.Windows.Forms.ToolTip
End Class
