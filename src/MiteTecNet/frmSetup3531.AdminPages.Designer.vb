Partial Class frmSetup3531
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.GroupBox3.Size = New System.Drawing.Size(473, 82)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "收件者"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(127, 47)
        Me.TextBox6.MaxLength = 128
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(337, 21)
        Me.TextBox6.TabIndex = 42
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(23, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 21)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "名稱"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(127, 20)
        Me.TextBox7.MaxLength = 128
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(337, 21)
        Me.TextBox7.TabIndex = 40
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(23, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 21)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "電子郵件"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 302)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(473, 82)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "寄件者"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(127, 47)
        Me.TextBox4.MaxLength = 128
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(337, 21)
        Me.TextBox4.TabIndex = 42
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(23, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 21)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "名稱"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(127, 20)
        Me.TextBox5.MaxLength = 128
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(337, 21)
        Me.TextBox5.TabIndex = 40
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(23, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 21)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "電子郵件"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(36, 290)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(458, 1)
        Me.Panel4.TabIndex = 41
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(193, 195)
        Me.TextBox2.MaxLength = 128
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(302, 21)
        Me.TextBox2.TabIndex = 40
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(41, 195)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(144, 21)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "密碼"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(193, 168)
        Me.TextBox1.MaxLength = 128
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 21)
        Me.TextBox1.TabIndex = 38
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(41, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 21)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "電子郵件使用者名稱"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox6)
        Me.GroupBox1.Controls.Add(Me.CheckBox5)
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(473, 90)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "警報通知"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(322, 24)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(142, 19)
        Me.CheckBox6.TabIndex = 38
        Me.CheckBox6.Text = "攝影機斷訊"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(172, 24)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(142, 19)
        Me.CheckBox5.TabIndex = 37
        Me.CheckBox5.Text = "動態偵測"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(22, 57)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(142, 19)
        Me.CheckBox4.TabIndex = 36
        Me.CheckBox4.Text = "硬碟狀態"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(22, 24)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(142, 19)
        Me.CheckBox3.TabIndex = 35
        Me.CheckBox3.Text = "感應器警報"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Location = New System.Drawing.Point(36, 222)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(459, 58)
        Me.Panel3.TabIndex = 35
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(12, 32)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(288, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "使用安全性密碼驗證登入"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(12, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(288, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "使用純文字驗證登入"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(193, 141)
        Me.TextBox3.MaxLength = 128
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(302, 21)
        Me.TextBox3.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(41, 141)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(144, 21)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "外寄郵件(SMTP)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(6, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 134
        Me.Label12.Text = "項目"
        '
        'btnDvrNetInfoCancel
        '
        Me.btnDvrNetInfoCancel.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnDvrNetInfoCancel.ForeColor = System.Drawing.Color.Black
        Me.btnDvrNetInfoCancel.Image = My.Resources.Resources.cancel24
        Me.btnDvrNetInfoCancel.Location = New System.Drawing.Point(665, 509)
        Me.btnDvrNetInfoCancel.Name = "btnDvrNetInfoCancel"
        Me.btnDvrNetInfoCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrNetInfoCancel.TabIndex = 143
        Me.btnDvrNetInfoCancel.Text = "取消"
        Me.btnDvrNetInfoCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrNetInfoCancel.UseVisualStyleBackColor = False
        '
        'btnDvrNetInfoSave
        '
        Me.btnDvrNetInfoSave.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnDvrNetInfoSave.ForeColor = System.Drawing.Color.Black
        Me.btnDvrNetInfoSave.Image = My.Resources.Resources.save24
        Me.btnDvrNetInfoSave.Location = New System.Drawing.Point(571, 509)
        Me.btnDvrNetInfoSave.Name = "btnDvrNetInfoSave"
        Me.btnDvrNetInfoSave.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrNetInfoSave.TabIndex = 142
        Me.btnDvrNetInfoSave.Text = "儲存"
        Me.btnDvrNetInfoSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrNetInfoSave.UseVisualStyleBackColor = False
        '
        'lstNetInfo
        '
        Me.lstNetInfo.BackColor = System.Drawing.Color.White
        Me.lstNetInfo.FormattingEnabled = True
        Me.lstNetInfo.ItemHeight = 15
        Me.lstNetInfo.Location = New System.Drawing.Point(9, 45)
        Me.lstNetInfo.Name = "lstNetInfo"
        Me.lstNetInfo.Size = New System.Drawing.Size(174, 514)
        Me.lstNetInfo.TabIndex = 133
        '
        'pgAdmin
        '
        Me.pgAdmin.BackColor = System.Drawing.SystemColors.Control
        Me.pgAdmin.Controls.Add(Me.btnDvrAdminCancel)
        Me.pgAdmin.Controls.Add(Me.btnDvrAdminSave)
        Me.pgAdmin.Controls.Add(Me.tabAdmin)
        Me.pgAdmin.Controls.Add(Me.Label47)
        Me.pgAdmin.Controls.Add(Me.lstAdmin)
        Me.pgAdmin.Location = New System.Drawing.Point(4, 22)
        Me.pgAdmin.Name = "pgAdmin"
        Me.pgAdmin.Padding = New System.Windows.Forms.Padding(3)
        Me.pgAdmin.Size = New System.Drawing.Size(777, 572)
        Me.pgAdmin.TabIndex = 1
        Me.pgAdmin.Text = "系統管理"
        '
        'btnDvrAdminCancel
        '
        Me.btnDvrAdminCancel.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnDvrAdminCancel.ForeColor = System.Drawing.Color.Black
        Me.btnDvrAdminCancel.Image = My.Resources.Resources.cancel24
        Me.btnDvrAdminCancel.Location = New System.Drawing.Point(665, 509)
        Me.btnDvrAdminCancel.Name = "btnDvrAdminCancel"
        Me.btnDvrAdminCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrAdminCancel.TabIndex = 150
        Me.btnDvrAdminCancel.Text = "取消"
        Me.btnDvrAdminCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrAdminCancel.UseVisualStyleBackColor = False
        '
        'btnDvrAdminSave
        '
        Me.btnDvrAdminSave.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnDvrAdminSave.ForeColor = System.Drawing.Color.Black
        Me.btnDvrAdminSave.Image = My.Resources.Resources.save24
        Me.btnDvrAdminSave.Location = New System.Drawing.Point(571, 509)
        Me.btnDvrAdminSave.Name = "btnDvrAdminSave"
        Me.btnDvrAdminSave.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrAdminSave.TabIndex = 149
        Me.btnDvrAdminSave.Text = "儲存"
        Me.btnDvrAdminSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrAdminSave.UseVisualStyleBackColor = False
        '
        'tabAdmin
        '
        Me.tabAdmin.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabAdmin.Controls.Add(Me.pgSysSet)
        Me.tabAdmin.Controls.Add(Me.pgFileExport)
        Me.tabAdmin.Controls.Add(Me.pgBackupSet)
        Me.tabAdmin.Controls.Add(Me.pgHddSet)
        Me.tabAdmin.Controls.Add(Me.pgPwdSet)
        Me.tabAdmin.Controls.Add(Me.pgDateTimeSet)
        Me.tabAdmin.Controls.Add(Me.pgFwUpdate)
        Me.tabAdmin.ItemSize = New System.Drawing.Size(75, 20)
        Me.tabAdmin.Location = New System.Drawing.Point(192, 22)
        Me.tabAdmin.Name = "tabAdmin"
        Me.tabAdmin.SelectedIndex = 0
        Me.tabAdmin.Size = New System.Drawing.Size(572, 484)
        Me.tabAdmin.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabAdmin.TabIndex = 148
        '
        'pgSysSet
        '
        Me.pgSysSet.BackColor = System.Drawing.Color.White
        Me.pgSysSet.Controls.Add(Me.GroupBox6)
        Me.pgSysSet.Controls.Add(Me.GroupBox4)
        Me.pgSysSet.Location = New System.Drawing.Point(4, 24)
        Me.pgSysSet.Name = "pgSysSet"
        Me.pgSysSet.Padding = New System.Windows.Forms.Padding(3)
        Me.pgSysSet.Size = New System.Drawing.Size(564, 456)
        Me.pgSysSet.TabIndex = 0
        Me.pgSysSet.Text = "系統設定"
        Me.pgSysSet.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.nudTemperOffset)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(525, 77)
        Me.GroupBox6.TabIndex = 145
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "溫度校正"
        '
        'nudTemperOffset
        '
        Me.nudTemperOffset.Location = New System.Drawing.Point(161, 31)
        Me.nudTemperOffset.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudTemperOffset.Minimum = New Decimal(New Integer() {128, 0, 0, -2147483648})
        Me.nudTemperOffset.Name = "nudTemperOffset"
        Me.nudTemperOffset.Size = New System.Drawing.Size(133, 21)
        Me.nudTemperOffset.TabIndex = 146
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(301, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 15)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "(攝氏)"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(29, 33)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 15)
        Me.Label35.TabIndex = 30
        Me.Label35.Text = "校正偏移"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.cboDvrBeepSec)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(525, 77)
        Me.GroupBox4.TabIndex = 144
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "蜂鳴器蜂鳴聲秒數"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(301, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(126, 15)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "在警報發生後"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(29, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(126, 15)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "發出蜂鳴聲"
        '
        'cboDvrBeepSec
        '
        Me.cboDvrBeepSec.BackColor = System.Drawing.Color.White
        Me.cboDvrBeepSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDvrBeepSec.FormattingEnabled = True
        Me.cboDvrBeepSec.Items.AddRange(New Object() {"OFF", "5(s)", "10(s)", "20(s)", "30(s)", "60(s)", "REPEAT"})
        Me.cboDvrBeepSec.Location = New System.Drawing.Point(161, 30)
        Me.cboDvrBeepSec.Name = "cboDvrBeepSec"
        Me.cboDvrBeepSec.Size = New System.Drawing.Size(134, 23)
        Me.cboDvrBeepSec.TabIndex = 29
        '
        'pgFileExport
        '
        Me.pgFileExport.BackColor = System.Drawing.Color.White
        Me.pgFileExport.Location = New System.Drawing.Point(4, 24)
        Me.pgFileExport.Name = "pgFileExport"
        Me.pgFileExport.Padding = New System.Windows.Forms.Padding(3)
        Me.pgFileExport.Size = New System.Drawing.Size(564, 456)
        Me.pgFileExport.TabIndex = 1
        Me.pgFileExport.Text = "檔案輸出"
        Me.pgFileExport.UseVisualStyleBackColor = True
        '
        'pgBackupSet
        '
        Me.pgBackupSet.BackColor = System.Drawing.Color.White
        Me.pgBackupSet.Location = New System.Drawing.Point(4, 24)
        Me.pgBackupSet.Name = "pgBackupSet"
        Me.pgBackupSet.Padding = New System.Windows.Forms.Padding(3)
        Me.pgBackupSet.Size = New System.Drawing.Size(564, 456)
        Me.pgBackupSet.TabIndex = 2
        Me.pgBackupSet.Text = "備份設定"
        Me.pgBackupSet.UseVisualStyleBackColor = True
        '
        'pgHddSet
        '
        Me.pgHddSet.BackColor = System.Drawing.Color.White
        Me.pgHddSet.Location = New System.Drawing.Point(4, 24)
        Me.pgHddSet.Name = "pgHddSet"
        Me.pgHddSet.Padding = New System.Windows.Forms.Padding(3)
        Me.pgHddSet.Size = New System.Drawing.Size(564, 456)
        Me.pgHddSet.TabIndex = 3
        Me.pgHddSet.Text = "硬碟設定"
        Me.pgHddSet.UseVisualStyleBackColor = True
        '
        'pgPwdSet
        '
        Me.pgPwdSet.BackColor = System.Drawing.Color.White
        Me.pgPwdSet.Controls.Add(Me.gbxPwSet)
        Me.pgPwdSet.Location = New System.Drawing.Point(4, 24)
        Me.pgPwdSet.Name = "pgPwdSet"
        Me.pgPwdSet.Padding = New System.Windows.Forms.Padding(3)
        Me.pgPwdSet.Size = New System.Drawing.Size(564, 456)
        Me.pgPwdSet.TabIndex = 4
        Me.pgPwdSet.Text = "密碼設定"
        Me.pgPwdSet.UseVisualStyleBackColor = True
        '
        'gbxPwSet
        '
        Me.gbxPwSet.Controls.Add(Me.Label29)
        Me.gbxPwSet.Controls.Add(Me.Label25)
        Me.gbxPwSet.Controls.Add(Me.txtConfirmPwd)
        Me.gbxPwSet.Controls.Add(Me.Label24)
        Me.gbxPwSet.Controls.Add(Me.txtNewPwd)
        Me.gbxPwSet.Controls.Add(Me.Label22)
        Me.gbxPwSet.Controls.Add(Me.txtOldPwd)
        Me.gbxPwSet.Controls.Add(Me.cboPwdSet)
        Me.gbxPwSet.Location = New System.Drawing.Point(6, 6)
        Me.gbxPwSet.Name = "gbxPwSet"
        Me.gbxPwSet.Size = New System.Drawing.Size(551, 444)
        Me.gbxPwSet.TabIndex = 0
        Me.gbxPwSet.TabStop = False
        Me.gbxPwSet.Text = "密碼設定"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(60, 66)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(350, 21)
        Me.Label29.TabIndex = 37
        Me.Label29.Text = "請輸入英文大小寫或數字(最多8字元)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(66, 163)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(99, 21)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "確認密碼"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConfirmPwd
        '
        Me.txtConfirmPwd.Location = New System.Drawing.Point(171, 163)
        Me.txtConfirmPwd.MaxLength = 8
        Me.txtConfirmPwd.Name = "txtConfirmPwd"
        Me.txtConfirmPwd.PasswordChar = "*"c
        Me.txtConfirmPwd.Size = New System.Drawing.Size(239, 21)
        Me.txtConfirmPwd.TabIndex = 35
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(66, 136)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 21)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "新密碼"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewPwd
        '
        Me.txtNewPwd.Location = New System.Drawing.Point(171, 136)
        Me.txtNewPwd.MaxLength = 8
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.txtNewPwd.PasswordChar = "*"c
        Me.txtNewPwd.Size = New System.Drawing.Size(239, 21)
        Me.txtNewPwd.TabIndex = 33
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(66, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, 21)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "舊密碼"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOldPwd
        '
        Me.txtOldPwd.Location = New System.Drawing.Point(171, 109)
        Me.txtOldPwd.MaxLength = 8
        Me.txtOldPwd.Name = "txtOldPwd"
        Me.txtOldPwd.PasswordChar = "*"c
        Me.txtOldPwd.Size = New System.Drawing.Size(239, 21)
        Me.txtOldPwd.TabIndex = 31
        '
        'cboPwdSet
        '
        Me.cboPwdSet.BackColor = System.Drawing.Color.White
        Me.cboPwdSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPwdSet.FormattingEnabled = True
        Me.cboPwdSet.Location = New System.Drawing.Point(60, 40)
        Me.cboPwdSet.Name = "cboPwdSet"
        Me.cboPwdSet.Size = New System.Drawing.Size(350, 23)
        Me.cboPwdSet.TabIndex = 30
        '
        'pgDateTimeSet
        '
        Me.pgDateTimeSet.BackColor = System.Drawing.Color.White
        Me.pgDateTimeSet.Controls.Add(Me.gbxTimeSet)
        Me.pgDateTimeSet.Location = New System.Drawing.Point(4, 24)
        Me.pgDateTimeSet.Name = "pgDateTimeSet"
        Me.pgDateTimeSet.Padding = New System.Windows.Forms.Padding(3)
        Me.pgDateTimeSet.Size = New System.Drawing.Size(564, 456)
        Me.pgDateTimeSet.TabIndex = 5
        Me.pgDateTimeSet.Text = "時間設定"
        Me.pgDateTimeSet.UseVisualStyleBackColor = True
        '
        'gbxTimeSet
        '
        Me.gbxTimeSet.Controls.Add(Me.chkTimeSrvEnable)
        Me.gbxTimeSet.Controls.Add(Me.dtpDvrTime)
        Me.gbxTimeSet.Controls.Add(Me.dtpDvrDate)
        Me.gbxTimeSet.Controls.Add(Me.Label39)
        Me.gbxTimeSet.Controls.Add(Me.Label40)
        Me.gbxTimeSet.Controls.Add(Me.Label41)
        Me.gbxTimeSet.Controls.Add(Me.txtTimeSrvName)
        Me.gbxTimeSet.Controls.Add(Me.cboUtcOffset)
        Me.gbxTimeSet.Location = New System.Drawing.Point(6, 6)
        Me.gbxTimeSet.Name = "gbxTimeSet"
        Me.gbxTimeSet.Size = New System.Drawing.Size(551, 444)
        Me.gbxTimeSet.TabIndex = 1
        Me.gbxTimeSet.TabStop = False
        Me.gbxTimeSet.Text = "時間設定"
        '
        'chkTimeSrvEnable
        '
        Me.chkTimeSrvEnable.Location = New System.Drawing.Point(51, 143)
        Me.chkTimeSrvEnable.Name = "chkTimeSrvEnable"
        Me.chkTimeSrvEnable.Size = New System.Drawing.Size(244, 21)
        Me.chkTimeSrvEnable.TabIndex = 39
        Me.chkTimeSrvEnable.Text = "網際網路時間伺服器同步"
        Me.chkTimeSrvEnable.UseVisualStyleBackColor = True
        '
        'dtpDvrTime
        '
        Me.dtpDvrTime.CustomFormat = "HH:mm:ss"
        Me.dtpDvrTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDvrTime.Location = New System.Drawing.Point(153, 71)
        Me.dtpDvrTime.Name = "dtpDvrTime"
        Me.dtpDvrTime.ShowUpDown = True
        Me.dtpDvrTime.Size = New System.Drawing.Size(142, 21)
        Me.dtpDvrTime.TabIndex = 38
        '
        'dtpDvrDate
        '
        Me.dtpDvrDate.CustomFormat = "yyyy/MM/dd"
        Me.dtpDvrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDvrDate.Location = New System.Drawing.Point(153, 44)
        Me.dtpDvrDate.Name = "dtpDvrDate"
        Me.dtpDvrDate.Size = New System.Drawing.Size(142, 21)
        Me.dtpDvrDate.TabIndex = 37
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(48, 98)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(99, 21)
        Me.Label39.TabIndex = 36
        Me.Label39.Text = "時區:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(48, 73)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(99, 21)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "時間:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(48, 46)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(99, 21)
        Me.Label41.TabIndex = 32
        Me.Label41.Text = "日期:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeSrvName
        '
        Me.txtTimeSrvName.Location = New System.Drawing.Point(51, 170)
        Me.txtTimeSrvName.MaxLength = 128
        Me.txtTimeSrvName.Name = "txtTimeSrvName"
        Me.txtTimeSrvName.Size = New System.Drawing.Size(367, 21)
        Me.txtTimeSrvName.TabIndex = 31
        '
        'cboUtcOffset
        '
        Me.cboUtcOffset.BackColor = System.Drawing.Color.White
        Me.cboUtcOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUtcOffset.Font = New System.Drawing.Font("細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUtcOffset.FormattingEnabled = True
        Me.cboUtcOffset.Items.AddRange(New Object() {"(GMT-12:00)", "(GMT-11:00)", "(GMT-10:00)", "(GMT-09:00)", "(GMT-08:00)", "(GMT-07:00)", "(GMT-06:00)", "(GMT-05:00)", "(GMT-04:00)", "(GMT-03:30)", "(GMT-03:00)", "(GMT-02:00)", "(GMT-01:00)", "(GMT 00:00)", "(GMT+01:00)", "(GMT+02:00)", "(GMT+03:00)", "(GMT+03:30)", "(GMT+04:00)", "(GMT+04:30)", "(GMT+05:00)", "(GMT+05:30)", "(GMT+06:00)", "(GMT+06:30)", "(GMT+07:00)", "(GMT+08:00)", "(GMT+09:00)", "(GMT+09:30)", "(GMT+10:00)", "(GMT+11:00)", "(GMT+12:00)"})
        Me.cboUtcOffset.Location = New System.Drawing.Point(153, 98)
        Me.cboUtcOffset.Name = "cboUtcOffset"
        Me.cboUtcOffset.Size = New System.Drawing.Size(142, 21)
        Me.cboUtcOffset.TabIndex = 30
        '
        'pgFwUpdate
        '
        Me.pgFwUpdate.BackColor = System.Drawing.Color.White
        Me.pgFwUpdate.Location = New System.Drawing.Point(4, 24)
        Me.pgFwUpdate.Name = "pgFwUpdate"
        Me.pgFwUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.pgFwUpdate.Size = New System.Drawing.Size(564, 456)
        Me.pgFwUpdate.TabIndex = 6
        Me.pgFwUpdate.Text = "系統更新"
        Me.pgFwUpdate.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(6, 19)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(31, 15)
        Me.Label47.TabIndex = 147
        Me.Label47.Text = "項目"
        '
        'lstAdmin
        '
        Me.lstAdmin.BackColor = System.Drawing.Color.White
        Me.lstAdmin.FormattingEnabled = True
        Me.lstAdmin.ItemHeight = 15
        Me.lstAdmin.Location = New System.Drawing.Point(9, 45)
        Me.lstAdmin.Name = "lstAdmin"
        Me.lstAdmin.Size = New System.Drawing.Size(174, 514)
        Me.lstAdmin.TabIndex = 146
        '
        'lblFwVer
        '
        Me.lblFwVer.ForeColor = System.Drawing.Color.White
        Me.lblFwVer.Location = New System.Drawing.Point(513, 11)
        Me.lblFwVer.Name = "lblFwVer"
        Me.lblFwVer.Size = New System.Drawing.Size(223, 15)
        Me.lblFwVer.TabIndex = 115
        Me.lblFwVer.Text = "fw: 0.0.0.0"
        Me.lblFwVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.lblMsg16)
        Me.Panel2.Controls.Add(Me.lblMsg15)
        Me.Panel2.Controls.Add(Me.lblAdminPwd)
        Me.Panel2.Controls.Add(Me.lblMsg14)
        Me.Panel2.Controls.Add(Me.lblMsg13)
        Me.Panel2.Controls.Add(Me.lblPlayPwd)
        Me.Panel2.Controls.Add(Me.lblMsg12)
        Me.Panel2.Controls.Add(Me.lblLivePwd)
        Me.Panel2.Location = New System.Drawing.Point(41, 320)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 335)
        Me.Panel2.TabIndex = 22
        Me.Panel2.Visible = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.Location = New System.Drawing.Point(3, 177)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(89, 18)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "密碼不同"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Location = New System.Drawing.Point(3, 159)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 18)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "密碼錯誤"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg16
        '
        Me.lblMsg16.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblMsg16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg16.Location = New System.Drawing.Point(3, 86)
        Me.lblMsg16.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg16.Name = "lblMsg16"
        Me.lblMsg16.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg16.TabIndex = 8
        Me.lblMsg16.Text = "設定被修改過，要儲存設定嗎?"
        '
        'lblMsg15
        '
        Me.lblMsg15.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblMsg15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg15.Location = New System.Drawing.Point(3, 66)
        Me.lblMsg15.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg15.Name = "lblMsg15"
        Me.lblMsg15.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg15.TabIndex = 7
        Me.lblMsg15.Text = "錄影排程已滿"
        '
        'lblAdminPwd
        '
        Me.lblAdminPwd.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblAdminPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdminPwd.Location = New System.Drawing.Point(3, 141)
        Me.lblAdminPwd.Name = "lblAdminPwd"
        Me.lblAdminPwd.Size = New System.Drawing.Size(89, 18)
        Me.lblAdminPwd.TabIndex = 18
        Me.lblAdminPwd.Text = "系統管理員密碼"
        Me.lblAdminPwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg14
        '
        Me.lblMsg14.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblMsg14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg14.Location = New System.Drawing.Point(3, 46)
        Me.lblMsg14.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg14.Name = "lblMsg14"
        Me.lblMsg14.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg14.TabIndex = 6
        Me.lblMsg14.Text = "正常"
        '
        'lblMsg13
        '
        Me.lblMsg13.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblMsg13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg13.Location = New System.Drawing.Point(3, 26)
        Me.lblMsg13.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg13.Name = "lblMsg13"
        Me.lblMsg13.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg13.TabIndex = 5
        Me.lblMsg13.Text = "反轉"
        '
        'lblPlayPwd
        '
        Me.lblPlayPwd.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblPlayPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayPwd.Location = New System.Drawing.Point(3, 123)
        Me.lblPlayPwd.Name = "lblPlayPwd"
        Me.lblPlayPwd.Size = New System.Drawing.Size(89, 18)
        Me.lblPlayPwd.TabIndex = 16
        Me.lblPlayPwd.Text = "進階操作員密碼"
        Me.lblPlayPwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg12
        '
        Me.lblMsg12.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblMsg12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg12.Location = New System.Drawing.Point(3, 6)
        Me.lblMsg12.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg12.Name = "lblMsg12"
        Me.lblMsg12.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg12.TabIndex = 4
        Me.lblMsg12.Text = "鏡像"
        '
        'lblLivePwd
        '
        Me.lblLivePwd.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.lblLivePwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLivePwd.Location = New System.Drawing.Point(3, 105)
        Me.lblLivePwd.Name = "lblLivePwd"
        Me.lblLivePwd.Size = New System.Drawing.Size(89, 18)
        Me.lblLivePwd.TabIndex = 14
        Me.lblLivePwd.Text = "操作員密碼"
        Me.lblLivePwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.White
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.ComboBox2)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(525, 77)
        Me.GroupBox5.TabIndex = 144
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "蜂鳴器蜂鳴聲秒數"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(301, 33)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(126, 15)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "在警報發生後"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(29, 33)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(126, 15)
        Me.Label32.TabIndex = 30
        Me.Label32.Text = "發出蜂鳴聲"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.White
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"OFF", "5(s)", "10(s)", "20(s)", "30(s)", "60(s)", "REPEAT"})
        Me.ComboBox2.Location = New System.Drawing.Point(161, 30)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(134, 20)
        Me.ComboBox2.TabIndex = 29
        '
        'picKeyboard
        '
        Me.picKeyboard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picKeyboard.Image = My.Resources.Resources.keyboard32
        Me.picKeyboard.Location = New System.Drawing.Point(755, 0)
        Me.picKeyboard.Name = "picKeyboard"
        Me.picKeyboard.Size = New System.Drawing.Size(35, 35)
        Me.picKeyboard.TabIndex = 116
        Me.picKeyboard.TabStop = False
        '
        'frmSetup3531
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(50, 50, 50)
        Me.ClientSize = New System.Drawing.Size(810, 618)
        Me.Controls.Add(Me.picKeyboard)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblFwVer)
        Me.Controls.Add(Me.tabSetup)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup3531"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Digital Recorder Setup"
        Me.tabSetup.ResumeLayout(False)
        Me.pgCamera.ResumeLayout(False)
        Me.pgCamera.PerformLayout()
        Me.pnlCam.ResumeLayout(False)
        Me.pnlCam.PerformLayout()
        Me.pnlCamMotionSet.ResumeLayout(False)
        CType(Me.tbrSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTypeTw2968.ResumeLayout(False)
        Me.pnlTypeTw2968.PerformLayout()
        Me.pnlTypeIPCam.ResumeLayout(False)
        Me.tabCamInfo.ResumeLayout(False)
        Me.pgCamColor.ResumeLayout(False)
        CType(Me.tbrHue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrBri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrSat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgDayNightColor.ResumeLayout(False)
        Me.tabDayNight.ResumeLayout(False)
        Me.pgDay.ResumeLayout(False)
        CType(Me.tbrDayGam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrDaySha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDaySha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDayGam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrDayHue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrDayCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrDayBri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrDaySat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDaySat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDayBri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDayCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDayHue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgNight.ResumeLayout(False)
        CType(Me.tbrNightGam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrNightSha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNightSha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNightGam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrNightHue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrNightCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrNightBri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrNightSat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNightSat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNightBri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNightCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNightHue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgCamCtrl.ResumeLayout(False)
        Me.pgCamOther.ResumeLayout(False)
        Me.pgCamOther.PerformLayout()
        Me.pnlTypeRtsp.ResumeLayout(False)
        Me.pnlTypeRtsp.PerformLayout()
        CType(Me.picSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgRecSc.ResumeLayout(False)
        Me.pgRecSc.PerformLayout()
        Me.pgAlarmSc.ResumeLayout(False)
        Me.pgAlarmSc.PerformLayout()
        Me.pgNetInfo.ResumeLayout(False)
        Me.pgNetInfo.PerformLayout()
        Me.tabNetInfo.ResumeLayout(False)
        Me.pgDvrNet.ResumeLayout(False)
        Me.gbxNetInfo.ResumeLayout(False)
        Me.gbxNetInfo.PerformLayout()
        Me.pnlAutoDNS.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlNetTypePPPoE.ResumeLayout(False)
        Me.pnlNetTypePPPoE.PerformLayout()
        Me.pnlNetTypeStatic.ResumeLayout(False)
        Me.pgDvrDDNS.ResumeLayout(False)
        Me.gbxDdnsInfo.ResumeLayout(False)
        Me.pnlDdnsEnable.ResumeLayout(False)
        Me.pnlDdnsEnable.PerformLayout()
        Me.pgDvrMail.ResumeLayout(False)
        Me.gbxMailInfo.ResumeLayout(False)
        Me.gbxMailInfo.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pgAdmin.ResumeLayout(False)
        Me.pgAdmin.PerformLayout()
        Me.tabAdmin.ResumeLayout(False)
        Me.pgSysSet.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nudTemperOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.pgPwdSet.ResumeLayout(False)
        Me.gbxPwSet.ResumeLayout(False)
        Me.gbxPwSet.PerformLayout()
        Me.pgDateTimeSet.ResumeLayout(False)
        Me.gbxTimeSet.ResumeLayout(False)
        Me.gbxTimeSet.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.picKeyboard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
