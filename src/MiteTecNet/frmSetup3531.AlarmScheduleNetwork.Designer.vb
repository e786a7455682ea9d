Partial Class frmSetup3531
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        'Sc4
        '
        Me.Sc4.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc4.Name = "Sc4"
        Me.Sc4.Size = New System.Drawing.Size(480, 40)
        Me.Sc4.TabIndex = 43
        '
        'Sc3
        '
        Me.Sc3.BackColor = System.Drawing.SystemColors.Control
        Me.Sc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc3.Location = New System.Drawing.Point(280, 224)
        Me.Sc3.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc3.Name = "Sc3"
        Me.Sc3.Size = New System.Drawing.Size(480, 40)
        Me.Sc3.TabIndex = 42
        '
        'btnScApply
        '
        Me.btnScApply.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScApply.Image = My.Resources.Resources.apply24
        Me.btnScApply.Location = New System.Drawing.Point(637, 34)
        Me.btnScApply.Margin = New System.Windows.Forms.Padding(1)
        Me.btnScApply.Name = "btnScApply"
        Me.btnScApply.Size = New System.Drawing.Size(123, 30)
        Me.btnScApply.TabIndex = 112
        Me.btnScApply.Text = "套用"
        Me.btnScApply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScApply.UseVisualStyleBackColor = True
        '
        'btnScClear
        '
        Me.btnScClear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScClear.Image = My.Resources.Resources.clear24
        Me.btnScClear.Location = New System.Drawing.Point(514, 34)
        Me.btnScClear.Margin = New System.Windows.Forms.Padding(1)
        Me.btnScClear.Name = "btnScClear"
        Me.btnScClear.Size = New System.Drawing.Size(123, 30)
        Me.btnScClear.TabIndex = 111
        Me.btnScClear.Text = "清除排程"
        Me.btnScClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScClear.UseVisualStyleBackColor = True
        '
        'btnScAllDay
        '
        Me.btnScAllDay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScAllDay.Image = My.Resources.Resources.recycle24
        Me.btnScAllDay.Location = New System.Drawing.Point(391, 34)
        Me.btnScAllDay.Margin = New System.Windows.Forms.Padding(1)
        Me.btnScAllDay.Name = "btnScAllDay"
        Me.btnScAllDay.Size = New System.Drawing.Size(123, 30)
        Me.btnScAllDay.TabIndex = 110
        Me.btnScAllDay.Text = "每天錄影"
        Me.btnScAllDay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScAllDay.UseVisualStyleBackColor = True
        '
        'pgAlarmSc
        '
        Me.pgAlarmSc.Controls.Add(Me.btnDvrAlmRecInfoCancel)
        Me.pgAlarmSc.Controls.Add(Me.btnDvrAlmRecInfoSave)
        Me.pgAlarmSc.Controls.Add(Me.cboPostSec)
        Me.pgAlarmSc.Controls.Add(Me.cboPreSec)
        Me.pgAlarmSc.Controls.Add(Me.chkScAlmCardInst)
        Me.pgAlarmSc.Controls.Add(Me.chkScAlmVLoss)
        Me.pgAlarmSc.Controls.Add(Me.chkScAlmMotion)
        Me.pgAlarmSc.Controls.Add(Me.chkScAlmSensor)
        Me.pgAlarmSc.Controls.Add(Me.chkScAlmAll)
        Me.pgAlarmSc.Controls.Add(Me.Label10)
        Me.pgAlarmSc.Controls.Add(Me.lstScAlmCam)
        Me.pgAlarmSc.Controls.Add(Me.Label2)
        Me.pgAlarmSc.Controls.Add(Me.Label3)
        Me.pgAlarmSc.Controls.Add(Me.lblPostAlarm)
        Me.pgAlarmSc.Controls.Add(Me.Label4)
        Me.pgAlarmSc.Controls.Add(Me.lblPreAlarm)
        Me.pgAlarmSc.Controls.Add(Me.Label5)
        Me.pgAlarmSc.Controls.Add(Me.Label6)
        Me.pgAlarmSc.Controls.Add(Me.Label7)
        Me.pgAlarmSc.Controls.Add(Me.Label8)
        Me.pgAlarmSc.Controls.Add(Me.Label9)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm5)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm6)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm0)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm1)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm2)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm4)
        Me.pgAlarmSc.Controls.Add(Me.ScAlm3)
        Me.pgAlarmSc.Controls.Add(Me.btnScAlmApply)
        Me.pgAlarmSc.Controls.Add(Me.btnScAlmClear)
        Me.pgAlarmSc.Controls.Add(Me.btnScAlmAllDay)
        Me.pgAlarmSc.Location = New System.Drawing.Point(4, 22)
        Me.pgAlarmSc.Name = "pgAlarmSc"
        Me.pgAlarmSc.Size = New System.Drawing.Size(777, 572)
        Me.pgAlarmSc.TabIndex = 4
        Me.pgAlarmSc.Text = "警報排程"
        Me.pgAlarmSc.UseVisualStyleBackColor = True
        '
        'btnDvrAlmRecInfoCancel
        '
        Me.btnDvrAlmRecInfoCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDvrAlmRecInfoCancel.ForeColor = System.Drawing.Color.Black
        Me.btnDvrAlmRecInfoCancel.Image = My.Resources.Resources.cancel24
        Me.btnDvrAlmRecInfoCancel.Location = New System.Drawing.Point(665, 509)
        Me.btnDvrAlmRecInfoCancel.Name = "btnDvrAlmRecInfoCancel"
        Me.btnDvrAlmRecInfoCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrAlmRecInfoCancel.TabIndex = 141
        Me.btnDvrAlmRecInfoCancel.Text = "取消"
        Me.btnDvrAlmRecInfoCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrAlmRecInfoCancel.UseVisualStyleBackColor = False
        '
        'btnDvrAlmRecInfoSave
        '
        Me.btnDvrAlmRecInfoSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDvrAlmRecInfoSave.ForeColor = System.Drawing.Color.Black
        Me.btnDvrAlmRecInfoSave.Image = My.Resources.Resources.save24
        Me.btnDvrAlmRecInfoSave.Location = New System.Drawing.Point(571, 509)
        Me.btnDvrAlmRecInfoSave.Name = "btnDvrAlmRecInfoSave"
        Me.btnDvrAlmRecInfoSave.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrAlmRecInfoSave.TabIndex = 140
        Me.btnDvrAlmRecInfoSave.Text = "儲存"
        Me.btnDvrAlmRecInfoSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrAlmRecInfoSave.UseVisualStyleBackColor = False
        '
        'cboPostSec
        '
        Me.cboPostSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPostSec.FormattingEnabled = True
        Me.cboPostSec.Location = New System.Drawing.Point(671, 427)
        Me.cboPostSec.Name = "cboPostSec"
        Me.cboPostSec.Size = New System.Drawing.Size(91, 23)
        Me.cboPostSec.TabIndex = 139
        '
        'cboPreSec
        '
        Me.cboPreSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreSec.FormattingEnabled = True
        Me.cboPreSec.Location = New System.Drawing.Point(466, 427)
        Me.cboPreSec.Name = "cboPreSec"
        Me.cboPreSec.Size = New System.Drawing.Size(91, 23)
        Me.cboPreSec.TabIndex = 138
        '
        'chkScAlmCardInst
        '
        Me.chkScAlmCardInst.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkScAlmCardInst.Location = New System.Drawing.Point(403, 486)
        Me.chkScAlmCardInst.Margin = New System.Windows.Forms.Padding(1)
        Me.chkScAlmCardInst.Name = "chkScAlmCardInst"
        Me.chkScAlmCardInst.Size = New System.Drawing.Size(120, 20)
        Me.chkScAlmCardInst.TabIndex = 137
        Me.chkScAlmCardInst.Text = "卡片插入"
        Me.chkScAlmCardInst.UseVisualStyleBackColor = True
        '
        'chkScAlmVLoss
        '
        Me.chkScAlmVLoss.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkScAlmVLoss.Location = New System.Drawing.Point(281, 486)
        Me.chkScAlmVLoss.Margin = New System.Windows.Forms.Padding(1)
        Me.chkScAlmVLoss.Name = "chkScAlmVLoss"
        Me.chkScAlmVLoss.Size = New System.Drawing.Size(120, 20)
        Me.chkScAlmVLoss.TabIndex = 136
        Me.chkScAlmVLoss.Text = "攝影機斷訊"
        Me.chkScAlmVLoss.UseVisualStyleBackColor = True
        '
        'chkScAlmMotion
        '
        Me.chkScAlmMotion.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkScAlmMotion.Location = New System.Drawing.Point(403, 460)
        Me.chkScAlmMotion.Margin = New System.Windows.Forms.Padding(1)
        Me.chkScAlmMotion.Name = "chkScAlmMotion"
        Me.chkScAlmMotion.Size = New System.Drawing.Size(120, 20)
        Me.chkScAlmMotion.TabIndex = 135
        Me.chkScAlmMotion.Text = "動態偵測"
        Me.chkScAlmMotion.UseVisualStyleBackColor = True
        '
        'chkScAlmSensor
        '
        Me.chkScAlmSensor.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkScAlmSensor.Location = New System.Drawing.Point(281, 460)
        Me.chkScAlmSensor.Margin = New System.Windows.Forms.Padding(1)
        Me.chkScAlmSensor.Name = "chkScAlmSensor"
        Me.chkScAlmSensor.Size = New System.Drawing.Size(120, 20)
        Me.chkScAlmSensor.TabIndex = 134
        Me.chkScAlmSensor.Text = "感應器偵測"
        Me.chkScAlmSensor.UseVisualStyleBackColor = True
        '
        'chkScAlmAll
        '
        Me.chkScAlmAll.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkScAlmAll.Location = New System.Drawing.Point(281, 428)
        Me.chkScAlmAll.Margin = New System.Windows.Forms.Padding(1)
        Me.chkScAlmAll.Name = "chkScAlmAll"
        Me.chkScAlmAll.Size = New System.Drawing.Size(79, 20)
        Me.chkScAlmAll.TabIndex = 133
        Me.chkScAlmAll.Text = "全部"
        Me.chkScAlmAll.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(6, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 132
        Me.Label10.Text = "攝影機列表"
        '
        'lstScAlmCam
        '
        Me.lstScAlmCam.BackColor = System.Drawing.Color.White
        Me.lstScAlmCam.FormattingEnabled = True
        Me.lstScAlmCam.ItemHeight = 15
        Me.lstScAlmCam.Location = New System.Drawing.Point(9, 45)
        Me.lstScAlmCam.Name = "lstScAlmCam"
        Me.lstScAlmCam.Size = New System.Drawing.Size(174, 514)
        Me.lstScAlmCam.TabIndex = 131
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(194, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 22)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "錄影設定"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(194, 286)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 28)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "星期五"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPostAlarm
        '
        Me.lblPostAlarm.BackColor = System.Drawing.Color.Transparent
        Me.lblPostAlarm.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblPostAlarm.Location = New System.Drawing.Point(560, 425)
        Me.lblPostAlarm.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPostAlarm.Name = "lblPostAlarm"
        Me.lblPostAlarm.Size = New System.Drawing.Size(105, 25)
        Me.lblPostAlarm.TabIndex = 117
        Me.lblPostAlarm.Text = "Post Alarm"
        Me.lblPostAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(194, 236)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 28)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "星期四"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPreAlarm
        '
        Me.lblPreAlarm.BackColor = System.Drawing.Color.Transparent
        Me.lblPreAlarm.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblPreAlarm.Location = New System.Drawing.Point(355, 425)
        Me.lblPreAlarm.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPreAlarm.Name = "lblPreAlarm"
        Me.lblPreAlarm.Size = New System.Drawing.Size(105, 25)
        Me.lblPreAlarm.TabIndex = 116
        Me.lblPreAlarm.Text = "Pre Alarm"
        Me.lblPreAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(194, 336)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 28)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "星期六"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(194, 186)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 28)
        Me.Label6.TabIndex = 123
        Me.Label6.Text = "星期三"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(194, 136)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 28)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "星期二"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(194, 86)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 28)
        Me.Label8.TabIndex = 121
        Me.Label8.Text = "星期一"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(194, 386)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 28)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "星期日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScAlm5
        '
        Me.ScAlm5.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm5.Location = New System.Drawing.Point(280, 324)
        Me.ScAlm5.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm5.Name = "ScAlm5"
        Me.ScAlm5.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm5.TabIndex = 119
        '
        'ScAlm6
        '
        Me.ScAlm6.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm6.Location = New System.Drawing.Point(280, 374)
        Me.ScAlm6.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm6.Name = "ScAlm6"
        Me.ScAlm6.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm6.TabIndex = 113
        '
        'ScAlm0
        '
        Me.ScAlm0.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm0.Location = New System.Drawing.Point(280, 74)
        Me.ScAlm0.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm0.Name = "ScAlm0"
        Me.ScAlm0.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm0.TabIndex = 114
        '
        'ScAlm1
        '
        Me.ScAlm1.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm1.Location = New System.Drawing.Point(280, 124)
        Me.ScAlm1.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm1.Name = "ScAlm1"
        Me.ScAlm1.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm1.TabIndex = 115
        '
        'ScAlm2
        '
        Me.ScAlm2.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm2.Location = New System.Drawing.Point(280, 174)
        Me.ScAlm2.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm2.Name = "ScAlm2"
        Me.ScAlm2.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm2.TabIndex = 116
        '
        'ScAlm4
        '
        Me.ScAlm4.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm4.Location = New System.Drawing.Point(280, 274)
        Me.ScAlm4.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm4.Name = "ScAlm4"
        Me.ScAlm4.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm4.TabIndex = 118
        '
        'ScAlm3
        '
        Me.ScAlm3.BackColor = System.Drawing.SystemColors.Control
        Me.ScAlm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScAlm3.Location = New System.Drawing.Point(280, 224)
        Me.ScAlm3.Margin = New System.Windows.Forms.Padding(5)
        Me.ScAlm3.Name = "ScAlm3"
        Me.ScAlm3.Size = New System.Drawing.Size(480, 40)
        Me.ScAlm3.TabIndex = 117
        '
        'btnScAlmApply
        '
        Me.btnScAlmApply.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScAlmApply.Image = My.Resources.Resources.apply24
        Me.btnScAlmApply.Location = New System.Drawing.Point(637, 34)
        Me.btnScAlmApply.Margin = New System.Windows.Forms.Padding(1)
        Me.btnScAlmApply.Name = "btnScAlmApply"
        Me.btnScAlmApply.Size = New System.Drawing.Size(123, 30)
        Me.btnScAlmApply.TabIndex = 130
        Me.btnScAlmApply.Text = "套用"
        Me.btnScAlmApply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScAlmApply.UseVisualStyleBackColor = True
        '
        'btnScAlmClear
        '
        Me.btnScAlmClear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScAlmClear.Image = My.Resources.Resources.clear24
        Me.btnScAlmClear.Location = New System.Drawing.Point(514, 34)
        Me.btnScAlmClear.Margin = New System.Windows.Forms.Padding(1)
        Me.btnScAlmClear.Name = "btnScAlmClear"
        Me.btnScAlmClear.Size = New System.Drawing.Size(123, 30)
        Me.btnScAlmClear.TabIndex = 129
        Me.btnScAlmClear.Text = "清除排程"
        Me.btnScAlmClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScAlmClear.UseVisualStyleBackColor = True
        '
        'btnScAlmAllDay
        '
        Me.btnScAlmAllDay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScAlmAllDay.Image = My.Resources.Resources.recycle24
        Me.btnScAlmAllDay.Location = New System.Drawing.Point(391, 34)
        Me.btnScAlmAllDay.Margin = New System.Windows.Forms.Padding(1)
        Me.btnScAlmAllDay.Name = "btnScAlmAllDay"
        Me.btnScAlmAllDay.Size = New System.Drawing.Size(123, 30)
        Me.btnScAlmAllDay.TabIndex = 128
        Me.btnScAlmAllDay.Text = "每天錄影"
        Me.btnScAlmAllDay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScAlmAllDay.UseVisualStyleBackColor = True
        '
        'pgNetInfo
        '
        Me.pgNetInfo.BackColor = System.Drawing.SystemColors.Control
        Me.pgNetInfo.Controls.Add(Me.tabNetInfo)
        Me.pgNetInfo.Controls.Add(Me.Label12)
        Me.pgNetInfo.Controls.Add(Me.btnDvrNetInfoCancel)
        Me.pgNetInfo.Controls.Add(Me.btnDvrNetInfoSave)
        Me.pgNetInfo.Controls.Add(Me.lstNetInfo)
        Me.pgNetInfo.Location = New System.Drawing.Point(4, 22)
        Me.pgNetInfo.Name = "pgNetInfo"
        Me.pgNetInfo.Size = New System.Drawing.Size(777, 572)
        Me.pgNetInfo.TabIndex = 2
        Me.pgNetInfo.Text = "網路設定"
        '
        'tabNetInfo
        '
        Me.tabNetInfo.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabNetInfo.Controls.Add(Me.pgDvrNet)
        Me.tabNetInfo.Controls.Add(Me.pgDvrDDNS)
        Me.tabNetInfo.Controls.Add(Me.pgDvrMail)
        Me.tabNetInfo.ItemSize = New System.Drawing.Size(96, 20)
        Me.tabNetInfo.Location = New System.Drawing.Point(192, 22)
        Me.tabNetInfo.Name = "tabNetInfo"
        Me.tabNetInfo.SelectedIndex = 0
        Me.tabNetInfo.Size = New System.Drawing.Size(572, 484)
        Me.tabNetInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabNetInfo.TabIndex = 145
        '
        'pgDvrNet
        '
        Me.pgDvrNet.AutoScroll = True
        Me.pgDvrNet.BackColor = System.Drawing.Color.White
        Me.pgDvrNet.Controls.Add(Me.gbxNetInfo)
        Me.pgDvrNet.Location = New System.Drawing.Point(4, 24)
        Me.pgDvrNet.Margin = New System.Windows.Forms.Padding(1)
        Me.pgDvrNet.Name = "pgDvrNet"
        Me.pgDvrNet.Padding = New System.Windows.Forms.Padding(1)
        Me.pgDvrNet.Size = New System.Drawing.Size(564, 456)
        Me.pgDvrNet.TabIndex = 0
        Me.pgDvrNet.Text = "pgDvrNet"
        '
        'gbxNetInfo
        '
        Me.gbxNetInfo.BackColor = System.Drawing.Color.White
        Me.gbxNetInfo.Controls.Add(Me.pnlAutoDNS)
        Me.gbxNetInfo.Controls.Add(Me.chkAutoDNS)
        Me.gbxNetInfo.Controls.Add(Me.chkUpnpEnable)
        Me.gbxNetInfo.Controls.Add(Me.Panel1)
        Me.gbxNetInfo.Controls.Add(Me.txtPort)
        Me.gbxNetInfo.Controls.Add(Me.lblRemoteBitrate)
        Me.gbxNetInfo.Controls.Add(Me.lblMsg11)
        Me.gbxNetInfo.Controls.Add(Me.cboRemoteBitrate)
        Me.gbxNetInfo.Controls.Add(Me.Label11)
        Me.gbxNetInfo.Location = New System.Drawing.Point(5, 2)
        Me.gbxNetInfo.Name = "gbxNetInfo"
        Me.gbxNetInfo.Size = New System.Drawing.Size(525, 467)
        Me.gbxNetInfo.TabIndex = 144
        Me.gbxNetInfo.TabStop = False
        Me.gbxNetInfo.Text = "對外網路設定"
        '
        'pnlAutoDNS
        '
        Me.pnlAutoDNS.Controls.Add(Me.lblMsg9)
        Me.pnlAutoDNS.Controls.Add(Me.ipbMasterDNS)
        Me.pnlAutoDNS.Controls.Add(Me.ipbSlaveDNS)
        Me.pnlAutoDNS.Controls.Add(Me.lblMsg10)
        Me.pnlAutoDNS.Enabled = False
        Me.pnlAutoDNS.Location = New System.Drawing.Point(55, 361)
        Me.pnlAutoDNS.Name = "pnlAutoDNS"
        Me.pnlAutoDNS.Size = New System.Drawing.Size(355, 55)
        Me.pnlAutoDNS.TabIndex = 35
        '
        'lblMsg9
        '
        Me.lblMsg9.Location = New System.Drawing.Point(16, 2)
        Me.lblMsg9.Name = "lblMsg9"
        Me.lblMsg9.Size = New System.Drawing.Size(126, 21)
        Me.lblMsg9.TabIndex = 16
        Me.lblMsg9.Text = "主要DNS伺服器"
        Me.lblMsg9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ipbMasterDNS
        '
        Me.ipbMasterDNS.BackColor = System.Drawing.Color.Black
        Me.ipbMasterDNS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipbMasterDNS.IPAddr = ""
        Me.ipbMasterDNS.Location = New System.Drawing.Point(148, 3)
        Me.ipbMasterDNS.MaximumSize = New System.Drawing.Size(300, 20)
        Me.ipbMasterDNS.MinimumSize = New System.Drawing.Size(180, 20)
        Me.ipbMasterDNS.Name = "ipbMasterDNS"
        Me.ipbMasterDNS.Padding = New System.Windows.Forms.Padding(1)
        Me.ipbMasterDNS.Size = New System.Drawing.Size(180, 20)
        Me.ipbMasterDNS.TabIndex = 23
        '
        'ipbSlaveDNS
        '
        Me.ipbSlaveDNS.BackColor = System.Drawing.Color.Black
        Me.ipbSlaveDNS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipbSlaveDNS.IPAddr = ""
        Me.ipbSlaveDNS.Location = New System.Drawing.Point(148, 31)
        Me.ipbSlaveDNS.MaximumSize = New System.Drawing.Size(300, 20)
        Me.ipbSlaveDNS.MinimumSize = New System.Drawing.Size(180, 20)
        Me.ipbSlaveDNS.Name = "ipbSlaveDNS"
        Me.ipbSlaveDNS.Padding = New System.Windows.Forms.Padding(1)
        Me.ipbSlaveDNS.Size = New System.Drawing.Size(180, 20)
        Me.ipbSlaveDNS.TabIndex = 24
        '
        'lblMsg10
        '
        Me.lblMsg10.Location = New System.Drawing.Point(16, 30)
        Me.lblMsg10.Name = "lblMsg10"
        Me.lblMsg10.Size = New System.Drawing.Size(126, 21)
        Me.lblMsg10.TabIndex = 18
        Me.lblMsg10.Text = "其他DNS伺服器"
        Me.lblMsg10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAutoDNS
        '
        Me.chkAutoDNS.AutoSize = True
        Me.chkAutoDNS.Location = New System.Drawing.Point(56, 338)
        Me.chkAutoDNS.Name = "chkAutoDNS"
        Me.chkAutoDNS.Size = New System.Drawing.Size(76, 19)
        Me.chkAutoDNS.TabIndex = 34
        Me.chkAutoDNS.Text = "自動DNS"
        Me.chkAutoDNS.UseVisualStyleBackColor = True
        '
        'chkUpnpEnable
        '
        Me.chkUpnpEnable.AutoSize = True
        Me.chkUpnpEnable.Location = New System.Drawing.Point(55, 279)
        Me.chkUpnpEnable.Name = "chkUpnpEnable"
        Me.chkUpnpEnable.Size = New System.Drawing.Size(100, 19)
        Me.chkUpnpEnable.TabIndex = 33
        Me.chkUpnpEnable.Text = "UPnP Enable"
        Me.chkUpnpEnable.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoNetTypePPPoE)
        Me.Panel1.Controls.Add(Me.pnlNetTypePPPoE)
        Me.Panel1.Controls.Add(Me.rdoNetTypeStatic)
        Me.Panel1.Controls.Add(Me.rdoNetTypeDHCP)
        Me.Panel1.Controls.Add(Me.pnlNetTypeStatic)
        Me.Panel1.Location = New System.Drawing.Point(36, 21)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(484, 254)
        Me.Panel1.TabIndex = 32
        '
        'rdoNetTypePPPoE
        '
        Me.rdoNetTypePPPoE.AutoSize = True
        Me.rdoNetTypePPPoE.Location = New System.Drawing.Point(19, 153)
        Me.rdoNetTypePPPoE.Name = "rdoNetTypePPPoE"
        Me.rdoNetTypePPPoE.Size = New System.Drawing.Size(64, 19)
        Me.rdoNetTypePPPoE.TabIndex = 28
        Me.rdoNetTypePPPoE.TabStop = True
        Me.rdoNetTypePPPoE.Text = "PPPoE"
        Me.rdoNetTypePPPoE.UseVisualStyleBackColor = True
        '
        'pnlNetTypePPPoE
        '
        Me.pnlNetTypePPPoE.Controls.Add(Me.txtPPPoEPwd)
        Me.pnlNetTypePPPoE.Controls.Add(Me.txtPPPoEUid)
        Me.pnlNetTypePPPoE.Controls.Add(Me.Label13)
        Me.pnlNetTypePPPoE.Controls.Add(Me.Label15)
        Me.pnlNetTypePPPoE.Enabled = False
        Me.pnlNetTypePPPoE.Location = New System.Drawing.Point(20, 176)
        Me.pnlNetTypePPPoE.Name = "pnlNetTypePPPoE"
        Me.pnlNetTypePPPoE.Size = New System.Drawing.Size(355, 71)
        Me.pnlNetTypePPPoE.TabIndex = 29
        '
        'txtPPPoEPwd
        '
        Me.txtPPPoEPwd.Location = New System.Drawing.Point(149, 38)
        Me.txtPPPoEPwd.MaxLength = 50
        Me.txtPPPoEPwd.Name = "txtPPPoEPwd"
        Me.txtPPPoEPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPPPoEPwd.Size = New System.Drawing.Size(180, 21)
        Me.txtPPPoEPwd.TabIndex = 14
        '
        'txtPPPoEUid
        '
        Me.txtPPPoEUid.Location = New System.Drawing.Point(149, 10)
        Me.txtPPPoEUid.MaxLength = 50
        Me.txtPPPoEUid.Name = "txtPPPoEUid"
        Me.txtPPPoEUid.Size = New System.Drawing.Size(180, 21)
        Me.txtPPPoEUid.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(17, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 21)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "使用者名稱"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(17, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 21)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "密碼"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoNetTypeStatic
        '
        Me.rdoNetTypeStatic.AutoSize = True
        Me.rdoNetTypeStatic.Location = New System.Drawing.Point(19, 25)
        Me.rdoNetTypeStatic.Name = "rdoNetTypeStatic"
        Me.rdoNetTypeStatic.Size = New System.Drawing.Size(84, 19)
        Me.rdoNetTypeStatic.TabIndex = 1
        Me.rdoNetTypeStatic.TabStop = True
        Me.rdoNetTypeStatic.Text = "固定IP配置"
        Me.rdoNetTypeStatic.UseVisualStyleBackColor = True
        '
        'rdoNetTypeDHCP
        '
        Me.rdoNetTypeDHCP.AutoSize = True
        Me.rdoNetTypeDHCP.Location = New System.Drawing.Point(19, 4)
        Me.rdoNetTypeDHCP.Name = "rdoNetTypeDHCP"
        Me.rdoNetTypeDHCP.Size = New System.Drawing.Size(84, 19)
        Me.rdoNetTypeDHCP.TabIndex = 0
        Me.rdoNetTypeDHCP.TabStop = True
        Me.rdoNetTypeDHCP.Text = "動態IP配置"
        Me.rdoNetTypeDHCP.UseVisualStyleBackColor = True
        '
        'pnlNetTypeStatic
        '
        Me.pnlNetTypeStatic.Controls.Add(Me.lblMsg6)
        Me.pnlNetTypeStatic.Controls.Add(Me.ipbIPAddr)
        Me.pnlNetTypeStatic.Controls.Add(Me.ipbSubMask)
        Me.pnlNetTypeStatic.Controls.Add(Me.ipbGateway)
        Me.pnlNetTypeStatic.Controls.Add(Me.lblMsg8)
        Me.pnlNetTypeStatic.Controls.Add(Me.lblMsg7)
        Me.pnlNetTypeStatic.Enabled = False
        Me.pnlNetTypeStatic.Location = New System.Drawing.Point(20, 48)
        Me.pnlNetTypeStatic.Name = "pnlNetTypeStatic"
        Me.pnlNetTypeStatic.Size = New System.Drawing.Size(355, 97)
        Me.pnlNetTypeStatic.TabIndex = 27
        '
        'lblMsg6
        '
        Me.lblMsg6.Location = New System.Drawing.Point(17, 10)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(126, 21)
        Me.lblMsg6.TabIndex = 10
        Me.lblMsg6.Text = "IP 位址"
        Me.lblMsg6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ipbIPAddr
        '
        Me.ipbIPAddr.BackColor = System.Drawing.Color.Black
        Me.ipbIPAddr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipbIPAddr.IPAddr = ""
        Me.ipbIPAddr.Location = New System.Drawing.Point(149, 11)
        Me.ipbIPAddr.MaximumSize = New System.Drawing.Size(300, 20)
        Me.ipbIPAddr.MinimumSize = New System.Drawing.Size(180, 20)
        Me.ipbIPAddr.Name = "ipbIPAddr"
        Me.ipbIPAddr.Padding = New System.Windows.Forms.Padding(1)
        Me.ipbIPAddr.Size = New System.Drawing.Size(180, 20)
        Me.ipbIPAddr.TabIndex = 20
        '
        'ipbSubMask
        '
        Me.ipbSubMask.BackColor = System.Drawing.Color.Black
        Me.ipbSubMask.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipbSubMask.IPAddr = ""
        Me.ipbSubMask.Location = New System.Drawing.Point(149, 39)
        Me.ipbSubMask.MaximumSize = New System.Drawing.Size(300, 20)
        Me.ipbSubMask.MinimumSize = New System.Drawing.Size(180, 20)
        Me.ipbSubMask.Name = "ipbSubMask"
        Me.ipbSubMask.Padding = New System.Windows.Forms.Padding(1)
        Me.ipbSubMask.Size = New System.Drawing.Size(180, 20)
        Me.ipbSubMask.TabIndex = 21
        '
        'ipbGateway
        '
        Me.ipbGateway.BackColor = System.Drawing.Color.Black
        Me.ipbGateway.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipbGateway.IPAddr = ""
        Me.ipbGateway.Location = New System.Drawing.Point(149, 67)
        Me.ipbGateway.MaximumSize = New System.Drawing.Size(300, 20)
        Me.ipbGateway.MinimumSize = New System.Drawing.Size(180, 20)
        Me.ipbGateway.Name = "ipbGateway"
        Me.ipbGateway.Padding = New System.Windows.Forms.Padding(1)
        Me.ipbGateway.Size = New System.Drawing.Size(180, 20)
        Me.ipbGateway.TabIndex = 22
        '
        'lblMsg8
        '
        Me.lblMsg8.Location = New System.Drawing.Point(17, 66)
        Me.lblMsg8.Name = "lblMsg8"
        Me.lblMsg8.Size = New System.Drawing.Size(126, 21)
        Me.lblMsg8.TabIndex = 14
        Me.lblMsg8.Text = "預設閘道"
        Me.lblMsg8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg7
        '
        Me.lblMsg7.Location = New System.Drawing.Point(17, 38)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(126, 21)
        Me.lblMsg7.TabIndex = 12
        Me.lblMsg7.Text = "子網路遮罩"
        Me.lblMsg7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(205, 301)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(111, 21)
        Me.txtPort.TabIndex = 26
        Me.txtPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRemoteBitrate
        '
        Me.lblRemoteBitrate.AutoSize = True
        Me.lblRemoteBitrate.Location = New System.Drawing.Point(52, 432)
        Me.lblRemoteBitrate.Name = "lblRemoteBitrate"
        Me.lblRemoteBitrate.Size = New System.Drawing.Size(101, 15)
        Me.lblRemoteBitrate.TabIndex = 30
        Me.lblRemoteBitrate.Text = "Optimized Speed"
        '
        'lblMsg11
        '
        Me.lblMsg11.Location = New System.Drawing.Point(53, 301)
        Me.lblMsg11.Name = "lblMsg11"
        Me.lblMsg11.Size = New System.Drawing.Size(144, 21)
        Me.lblMsg11.TabIndex = 25
        Me.lblMsg11.Text = "對外連接埠"
        Me.lblMsg11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRemoteBitrate
        '
        Me.cboRemoteBitrate.BackColor = System.Drawing.Color.White
        Me.cboRemoteBitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRemoteBitrate.FormattingEnabled = True
        Me.cboRemoteBitrate.Items.AddRange(New Object() {"32", "48", "64", "128", "256"})
        Me.cboRemoteBitrate.Location = New System.Drawing.Point(203, 429)
        Me.cboRemoteBitrate.Name = "cboRemoteBitrate"
        Me.cboRemoteBitrate.Size = New System.Drawing.Size(134, 23)
        Me.cboRemoteBitrate.TabIndex = 29
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(343, 432)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 15)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "K(bps) per CH"
        '
        'pgDvrDDNS
        '
        Me.pgDvrDDNS.AutoScroll = True
        Me.pgDvrDDNS.BackColor = System.Drawing.Color.White
        Me.pgDvrDDNS.Controls.Add(Me.gbxDdnsInfo)
        Me.pgDvrDDNS.Location = New System.Drawing.Point(4, 24)
        Me.pgDvrDDNS.Margin = New System.Windows.Forms.Padding(1)
        Me.pgDvrDDNS.Name = "pgDvrDDNS"
        Me.pgDvrDDNS.Padding = New System.Windows.Forms.Padding(1)
        Me.pgDvrDDNS.Size = New System.Drawing.Size(564, 456)
        Me.pgDvrDDNS.TabIndex = 1
        Me.pgDvrDDNS.Text = "pgDvrDDNS"
        '
        'gbxDdnsInfo
        '
        Me.gbxDdnsInfo.BackColor = System.Drawing.Color.White
        Me.gbxDdnsInfo.Controls.Add(Me.pnlDdnsEnable)
        Me.gbxDdnsInfo.Controls.Add(Me.chkDdnsEnable)
        Me.gbxDdnsInfo.Location = New System.Drawing.Point(5, 2)
        Me.gbxDdnsInfo.Name = "gbxDdnsInfo"
        Me.gbxDdnsInfo.Size = New System.Drawing.Size(525, 450)
        Me.gbxDdnsInfo.TabIndex = 146
        Me.gbxDdnsInfo.TabStop = False
        Me.gbxDdnsInfo.Text = "DDNS"
        '
        'pnlDdnsEnable
        '
        Me.pnlDdnsEnable.Controls.Add(Me.Label21)
        Me.pnlDdnsEnable.Controls.Add(Me.ComboBox1)
        Me.pnlDdnsEnable.Controls.Add(Me.Label28)
        Me.pnlDdnsEnable.Controls.Add(Me.txtDdnsName)
        Me.pnlDdnsEnable.Controls.Add(Me.TextBox12)
        Me.pnlDdnsEnable.Controls.Add(Me.Label27)
        Me.pnlDdnsEnable.Controls.Add(Me.Label26)
        Me.pnlDdnsEnable.Controls.Add(Me.TextBox13)
        Me.pnlDdnsEnable.Enabled = False
        Me.pnlDdnsEnable.Location = New System.Drawing.Point(24, 65)
        Me.pnlDdnsEnable.Name = "pnlDdnsEnable"
        Me.pnlDdnsEnable.Size = New System.Drawing.Size(486, 167)
        Me.pnlDdnsEnable.TabIndex = 141
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label21.Location = New System.Drawing.Point(11, 5)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 21)
        Me.Label21.TabIndex = 139
        Me.Label21.Text = "DDNS伺服器"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(159, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(302, 23)
        Me.ComboBox1.TabIndex = 140
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(11, 34)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(144, 21)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "主機名稱"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDdnsName
        '
        Me.txtDdnsName.BackColor = System.Drawing.Color.White
        Me.txtDdnsName.Location = New System.Drawing.Point(159, 34)
        Me.txtDdnsName.MaxLength = 128
        Me.txtDdnsName.Name = "txtDdnsName"
        Me.txtDdnsName.ReadOnly = True
        Me.txtDdnsName.Size = New System.Drawing.Size(302, 21)
        Me.txtDdnsName.TabIndex = 26
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.Location = New System.Drawing.Point(159, 88)
        Me.TextBox12.MaxLength = 128
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(302, 21)
        Me.TextBox12.TabIndex = 40
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(11, 61)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(144, 21)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "使用者名稱"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(11, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 21)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "密碼"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.Location = New System.Drawing.Point(159, 61)
        Me.TextBox13.MaxLength = 128
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(302, 21)
        Me.TextBox13.TabIndex = 38
        '
        'chkDdnsEnable
        '
        Me.chkDdnsEnable.Location = New System.Drawing.Point(24, 40)
        Me.chkDdnsEnable.Name = "chkDdnsEnable"
        Me.chkDdnsEnable.Size = New System.Drawing.Size(142, 19)
        Me.chkDdnsEnable.TabIndex = 35
        Me.chkDdnsEnable.Text = "啟用"
        Me.chkDdnsEnable.UseVisualStyleBackColor = True
        '
        'pgDvrMail
        '
        Me.pgDvrMail.AutoScroll = True
        Me.pgDvrMail.BackColor = System.Drawing.Color.White
        Me.pgDvrMail.Controls.Add(Me.gbxMailInfo)
        Me.pgDvrMail.Location = New System.Drawing.Point(4, 24)
        Me.pgDvrMail.Margin = New System.Windows.Forms.Padding(1)
        Me.pgDvrMail.Name = "pgDvrMail"
        Me.pgDvrMail.Padding = New System.Windows.Forms.Padding(1)
        Me.pgDvrMail.Size = New System.Drawing.Size(564, 456)
        Me.pgDvrMail.TabIndex = 2
        Me.pgDvrMail.Text = "pgDvrMail"
        '
        'gbxMailInfo
        '
        Me.gbxMailInfo.BackColor = System.Drawing.Color.White
        Me.gbxMailInfo.Controls.Add(Me.Button1)
        Me.gbxMailInfo.Controls.Add(Me.GroupBox3)
        Me.gbxMailInfo.Controls.Add(Me.GroupBox2)
        Me.gbxMailInfo.Controls.Add(Me.Panel4)
        Me.gbxMailInfo.Controls.Add(Me.TextBox2)
        Me.gbxMailInfo.Controls.Add(Me.Label18)
        Me.gbxMailInfo.Controls.Add(Me.TextBox1)
        Me.gbxMailInfo.Controls.Add(Me.Label17)
        Me.gbxMailInfo.Controls.Add(Me.GroupBox1)
        Me.gbxMailInfo.Controls.Add(Me.Panel3)
        Me.gbxMailInfo.Controls.Add(Me.TextBox3)
        Me.gbxMailInfo.Controls.Add(Me.Label23)
        Me.gbxMailInfo.Location = New System.Drawing.Point(5, 2)
        Me.gbxMailInfo.Name = "gbxMailInfo"
        Me.gbxMailInfo.Size = New System.Drawing.Size(525, 534)
        Me.gbxMailInfo.TabIndex = 145
        Me.gbxMailInfo.TabStop = False
        Me.gbxMailInfo.Text = "郵件設定"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.email32
        Me.Button1.Location = New System.Drawing.Point(22, 481)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(181, 38)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "寄送測試電子郵件"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox6)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(22, 390)
        Me.GroupBox3.Name = "GroupBox3"
    End Sub
End Class
