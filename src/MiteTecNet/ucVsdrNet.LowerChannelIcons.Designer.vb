Partial Public Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl

#Region " Windows 窗体设计器生成的代码 "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'btnAlarm10
        '
        Me.btnAlarm10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm10.Location = New System.Drawing.Point(331, 95)
        Me.btnAlarm10.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm10.Name = "btnAlarm10"
        Me.btnAlarm10.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm10.TabIndex = 26
        Me.btnAlarm10.Text = "Alarm11"
        Me.btnAlarm10.UseVisualStyleBackColor = False
        '
        'btnAlarm14
        '
        Me.btnAlarm14.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm14.Location = New System.Drawing.Point(331, 137)
        Me.btnAlarm14.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm14.Name = "btnAlarm14"
        Me.btnAlarm14.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm14.TabIndex = 27
        Me.btnAlarm14.Text = "Alarm15"
        Me.btnAlarm14.UseVisualStyleBackColor = False
        '
        'btnAlarm3
        '
        Me.btnAlarm3.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm3.Location = New System.Drawing.Point(478, 11)
        Me.btnAlarm3.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm3.Name = "btnAlarm3"
        Me.btnAlarm3.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm3.TabIndex = 28
        Me.btnAlarm3.Text = "Alarm4"
        Me.btnAlarm3.UseVisualStyleBackColor = False
        '
        'btnAlarm7
        '
        Me.btnAlarm7.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm7.Location = New System.Drawing.Point(478, 53)
        Me.btnAlarm7.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm7.Name = "btnAlarm7"
        Me.btnAlarm7.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm7.TabIndex = 29
        Me.btnAlarm7.Text = "Alarm8"
        Me.btnAlarm7.UseVisualStyleBackColor = False
        '
        'btnAlarm11
        '
        Me.btnAlarm11.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm11.Location = New System.Drawing.Point(478, 95)
        Me.btnAlarm11.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm11.Name = "btnAlarm11"
        Me.btnAlarm11.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm11.TabIndex = 30
        Me.btnAlarm11.Text = "Alarm12"
        Me.btnAlarm11.UseVisualStyleBackColor = False
        '
        'btnAlarm15
        '
        Me.btnAlarm15.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm15.Location = New System.Drawing.Point(478, 137)
        Me.btnAlarm15.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm15.Name = "btnAlarm15"
        Me.btnAlarm15.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm15.TabIndex = 31
        Me.btnAlarm15.Text = "Alarm16"
        Me.btnAlarm15.UseVisualStyleBackColor = False
        '
        'picSensor0
        '
        Me.picSensor0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor0.Image = My.Resources.Resources.Event32
        Me.picSensor0.Location = New System.Drawing.Point(96, 10)
        Me.picSensor0.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor0.Name = "picSensor0"
        Me.picSensor0.Size = New System.Drawing.Size(13, 42)
        Me.picSensor0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor0.TabIndex = 32
        Me.picSensor0.TabStop = False
        Me.picSensor0.Visible = False
        '
        'picMotion0
        '
        Me.picMotion0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion0.Image = My.Resources.Resources.motion32
        Me.picMotion0.Location = New System.Drawing.Point(109, 10)
        Me.picMotion0.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion0.Name = "picMotion0"
        Me.picMotion0.Size = New System.Drawing.Size(13, 42)
        Me.picMotion0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion0.TabIndex = 33
        Me.picMotion0.TabStop = False
        Me.picMotion0.Visible = False
        '
        'picVloss0
        '
        Me.picVloss0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss0.Image = My.Resources.Resources.vloss32
        Me.picVloss0.Location = New System.Drawing.Point(122, 10)
        Me.picVloss0.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss0.Name = "picVloss0"
        Me.picVloss0.Size = New System.Drawing.Size(13, 42)
        Me.picVloss0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss0.TabIndex = 34
        Me.picVloss0.TabStop = False
        Me.picVloss0.Visible = False
        '
        'picSensor4
        '
        Me.picSensor4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor4.Image = My.Resources.Resources.Event32
        Me.picSensor4.Location = New System.Drawing.Point(96, 52)
        Me.picSensor4.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor4.Name = "picSensor4"
        Me.picSensor4.Size = New System.Drawing.Size(13, 42)
        Me.picSensor4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor4.TabIndex = 35
        Me.picSensor4.TabStop = False
        Me.picSensor4.Visible = False
        '
        'picMotion4
        '
        Me.picMotion4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion4.Image = My.Resources.Resources.motion32
        Me.picMotion4.Location = New System.Drawing.Point(109, 52)
        Me.picMotion4.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion4.Name = "picMotion4"
        Me.picMotion4.Size = New System.Drawing.Size(13, 42)
        Me.picMotion4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion4.TabIndex = 36
        Me.picMotion4.TabStop = False
        Me.picMotion4.Visible = False
        '
        'picVloss4
        '
        Me.picVloss4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss4.Image = My.Resources.Resources.vloss32
        Me.picVloss4.Location = New System.Drawing.Point(122, 52)
        Me.picVloss4.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss4.Name = "picVloss4"
        Me.picVloss4.Size = New System.Drawing.Size(13, 42)
        Me.picVloss4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss4.TabIndex = 37
        Me.picVloss4.TabStop = False
        Me.picVloss4.Visible = False
        '
        'picSensor8
        '
        Me.picSensor8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor8.Image = My.Resources.Resources.Event32
        Me.picSensor8.Location = New System.Drawing.Point(96, 94)
        Me.picSensor8.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor8.Name = "picSensor8"
        Me.picSensor8.Size = New System.Drawing.Size(13, 42)
        Me.picSensor8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor8.TabIndex = 38
        Me.picSensor8.TabStop = False
        Me.picSensor8.Visible = False
        '
        'picMotion8
        '
        Me.picMotion8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion8.Image = My.Resources.Resources.motion32
        Me.picMotion8.Location = New System.Drawing.Point(109, 94)
        Me.picMotion8.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion8.Name = "picMotion8"
        Me.picMotion8.Size = New System.Drawing.Size(13, 42)
        Me.picMotion8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion8.TabIndex = 39
        Me.picMotion8.TabStop = False
        Me.picMotion8.Visible = False
        '
        'picVloss8
        '
        Me.picVloss8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss8.Image = My.Resources.Resources.vloss32
        Me.picVloss8.Location = New System.Drawing.Point(122, 94)
        Me.picVloss8.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss8.Name = "picVloss8"
        Me.picVloss8.Size = New System.Drawing.Size(13, 42)
        Me.picVloss8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss8.TabIndex = 40
        Me.picVloss8.TabStop = False
        Me.picVloss8.Visible = False
        '
        'picSensor12
        '
        Me.picSensor12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor12.Image = My.Resources.Resources.Event32
        Me.picSensor12.Location = New System.Drawing.Point(96, 136)
        Me.picSensor12.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor12.Name = "picSensor12"
        Me.picSensor12.Size = New System.Drawing.Size(13, 42)
        Me.picSensor12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor12.TabIndex = 41
        Me.picSensor12.TabStop = False
        Me.picSensor12.Visible = False
        '
        'picVloss12
        '
        Me.picVloss12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss12.Image = My.Resources.Resources.vloss32
        Me.picVloss12.Location = New System.Drawing.Point(122, 136)
        Me.picVloss12.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss12.Name = "picVloss12"
        Me.picVloss12.Size = New System.Drawing.Size(13, 42)
        Me.picVloss12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss12.TabIndex = 43
        Me.picVloss12.TabStop = False
        Me.picVloss12.Visible = False
        '
        'picMotion12
        '
        Me.picMotion12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion12.Image = My.Resources.Resources.motion32
        Me.picMotion12.Location = New System.Drawing.Point(109, 136)
        Me.picMotion12.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion12.Name = "picMotion12"
        Me.picMotion12.Size = New System.Drawing.Size(13, 42)
        Me.picMotion12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion12.TabIndex = 44
        Me.picMotion12.TabStop = False
        Me.picMotion12.Visible = False
        '
        'picSensor1
        '
        Me.picSensor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor1.Image = My.Resources.Resources.Event32
        Me.picSensor1.Location = New System.Drawing.Point(243, 10)
        Me.picSensor1.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor1.Name = "picSensor1"
        Me.picSensor1.Size = New System.Drawing.Size(13, 42)
        Me.picSensor1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor1.TabIndex = 45
        Me.picSensor1.TabStop = False
        Me.picSensor1.Visible = False
        '
        'picMotion1
        '
        Me.picMotion1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion1.Image = My.Resources.Resources.motion32
        Me.picMotion1.Location = New System.Drawing.Point(256, 10)
        Me.picMotion1.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion1.Name = "picMotion1"
        Me.picMotion1.Size = New System.Drawing.Size(13, 42)
        Me.picMotion1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion1.TabIndex = 46
        Me.picMotion1.TabStop = False
        Me.picMotion1.Visible = False
        '
        'picVloss1
        '
        Me.picVloss1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss1.Image = My.Resources.Resources.vloss32
        Me.picVloss1.Location = New System.Drawing.Point(269, 10)
        Me.picVloss1.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss1.Name = "picVloss1"
        Me.picVloss1.Size = New System.Drawing.Size(13, 42)
        Me.picVloss1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss1.TabIndex = 47
        Me.picVloss1.TabStop = False
        Me.picVloss1.Visible = False
        '
        'picSensor5
        '
        Me.picSensor5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor5.Image = My.Resources.Resources.Event32
        Me.picSensor5.Location = New System.Drawing.Point(243, 52)
        Me.picSensor5.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor5.Name = "picSensor5"
        Me.picSensor5.Size = New System.Drawing.Size(13, 42)
        Me.picSensor5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor5.TabIndex = 48
        Me.picSensor5.TabStop = False
        Me.picSensor5.Visible = False
        '
        'picMotion5
        '
        Me.picMotion5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion5.Image = My.Resources.Resources.motion32
        Me.picMotion5.Location = New System.Drawing.Point(256, 52)
        Me.picMotion5.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion5.Name = "picMotion5"
        Me.picMotion5.Size = New System.Drawing.Size(13, 42)
        Me.picMotion5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion5.TabIndex = 49
        Me.picMotion5.TabStop = False
        Me.picMotion5.Visible = False
        '
        'picVloss5
        '
        Me.picVloss5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss5.Image = My.Resources.Resources.vloss32
        Me.picVloss5.Location = New System.Drawing.Point(269, 52)
        Me.picVloss5.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss5.Name = "picVloss5"
        Me.picVloss5.Size = New System.Drawing.Size(13, 42)
        Me.picVloss5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss5.TabIndex = 50
        Me.picVloss5.TabStop = False
        Me.picVloss5.Visible = False
        '
        'picSensor9
        '
        Me.picSensor9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor9.Image = My.Resources.Resources.Event32
        Me.picSensor9.Location = New System.Drawing.Point(243, 94)
        Me.picSensor9.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor9.Name = "picSensor9"
        Me.picSensor9.Size = New System.Drawing.Size(13, 42)
        Me.picSensor9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor9.TabIndex = 51
        Me.picSensor9.TabStop = False
        Me.picSensor9.Visible = False
        '
        'picMotion9
        '
        Me.picMotion9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion9.Image = My.Resources.Resources.motion32
        Me.picMotion9.Location = New System.Drawing.Point(256, 94)
        Me.picMotion9.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion9.Name = "picMotion9"
        Me.picMotion9.Size = New System.Drawing.Size(13, 42)
        Me.picMotion9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion9.TabIndex = 52
        Me.picMotion9.TabStop = False
        Me.picMotion9.Visible = False
        '
        'picVloss9
        '
        Me.picVloss9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss9.Image = My.Resources.Resources.vloss32
        Me.picVloss9.Location = New System.Drawing.Point(269, 94)
        Me.picVloss9.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss9.Name = "picVloss9"
        Me.picVloss9.Size = New System.Drawing.Size(13, 42)
        Me.picVloss9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss9.TabIndex = 53
        Me.picVloss9.TabStop = False
        Me.picVloss9.Visible = False
        '
        'picSensor13
        '
        Me.picSensor13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor13.Image = My.Resources.Resources.Event32
        Me.picSensor13.Location = New System.Drawing.Point(243, 136)
        Me.picSensor13.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor13.Name = "picSensor13"
        Me.picSensor13.Size = New System.Drawing.Size(13, 42)
        Me.picSensor13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor13.TabIndex = 54
        Me.picSensor13.TabStop = False
        Me.picSensor13.Visible = False
        '
        'picMotion13
        '
        Me.picMotion13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion13.Image = My.Resources.Resources.motion32
        Me.picMotion13.Location = New System.Drawing.Point(256, 136)
        Me.picMotion13.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion13.Name = "picMotion13"
        Me.picMotion13.Size = New System.Drawing.Size(13, 42)
        Me.picMotion13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion13.TabIndex = 55
        Me.picMotion13.TabStop = False
        Me.picMotion13.Visible = False
        '
        'picVloss13
        '
        Me.picVloss13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss13.Image = My.Resources.Resources.vloss32
        Me.picVloss13.Location = New System.Drawing.Point(269, 136)
        Me.picVloss13.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss13.Name = "picVloss13"
        Me.picVloss13.Size = New System.Drawing.Size(13, 42)
        Me.picVloss13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss13.TabIndex = 56
        Me.picVloss13.TabStop = False
        Me.picVloss13.Visible = False
        '
        'picSensor2
        '
        Me.picSensor2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor2.Image = My.Resources.Resources.Event32
        Me.picSensor2.Location = New System.Drawing.Point(390, 10)
        Me.picSensor2.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor2.Name = "picSensor2"
        Me.picSensor2.Size = New System.Drawing.Size(13, 42)
        Me.picSensor2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor2.TabIndex = 57
        Me.picSensor2.TabStop = False
        Me.picSensor2.Visible = False
        '
        'picMotion2
        '
        Me.picMotion2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion2.Image = My.Resources.Resources.motion32
        Me.picMotion2.Location = New System.Drawing.Point(403, 10)
        Me.picMotion2.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion2.Name = "picMotion2"
        Me.picMotion2.Size = New System.Drawing.Size(13, 42)
        Me.picMotion2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion2.TabIndex = 58
        Me.picMotion2.TabStop = False
        Me.picMotion2.Visible = False
        '
        'picVloss2
        '
        Me.picVloss2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss2.Image = My.Resources.Resources.vloss32
        Me.picVloss2.Location = New System.Drawing.Point(416, 10)
        Me.picVloss2.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss2.Name = "picVloss2"
        Me.picVloss2.Size = New System.Drawing.Size(13, 42)
        Me.picVloss2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss2.TabIndex = 59
        Me.picVloss2.TabStop = False
        Me.picVloss2.Visible = False
        '
        'picSensor6
        '
        Me.picSensor6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor6.Image = My.Resources.Resources.Event32
        Me.picSensor6.Location = New System.Drawing.Point(390, 52)
        Me.picSensor6.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor6.Name = "picSensor6"
        Me.picSensor6.Size = New System.Drawing.Size(13, 42)
        Me.picSensor6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor6.TabIndex = 60
        Me.picSensor6.TabStop = False
        Me.picSensor6.Visible = False
        '
        'picMotion6
        '
        Me.picMotion6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion6.Image = My.Resources.Resources.motion32
        Me.picMotion6.Location = New System.Drawing.Point(403, 52)
        Me.picMotion6.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion6.Name = "picMotion6"
        Me.picMotion6.Size = New System.Drawing.Size(13, 42)
        Me.picMotion6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion6.TabIndex = 61
        Me.picMotion6.TabStop = False
        Me.picMotion6.Visible = False
        '
        'picVloss6
        '
        Me.picVloss6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss6.Image = My.Resources.Resources.vloss32
        Me.picVloss6.Location = New System.Drawing.Point(416, 52)
        Me.picVloss6.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss6.Name = "picVloss6"
        Me.picVloss6.Size = New System.Drawing.Size(13, 42)
        Me.picVloss6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss6.TabIndex = 62
        Me.picVloss6.TabStop = False
        Me.picVloss6.Visible = False
        '
        'picSensor10
        '
        Me.picSensor10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor10.Image = My.Resources.Resources.Event32
        Me.picSensor10.Location = New System.Drawing.Point(390, 94)
        Me.picSensor10.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor10.Name = "picSensor10"
        Me.picSensor10.Size = New System.Drawing.Size(13, 42)
        Me.picSensor10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor10.TabIndex = 63
        Me.picSensor10.TabStop = False
        Me.picSensor10.Visible = False
        '
        'picMotion10
        '
        Me.picMotion10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion10.Image = My.Resources.Resources.motion32
        Me.picMotion10.Location = New System.Drawing.Point(403, 94)
        Me.picMotion10.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion10.Name = "picMotion10"
        Me.picMotion10.Size = New System.Drawing.Size(13, 42)
        Me.picMotion10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion10.TabIndex = 64
        Me.picMotion10.TabStop = False
        Me.picMotion10.Visible = False
        '
        'picVloss10
        '
        Me.picVloss10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss10.Image = My.Resources.Resources.vloss32
        Me.picVloss10.Location = New System.Drawing.Point(416, 94)
        Me.picVloss10.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss10.Name = "picVloss10"
        Me.picVloss10.Size = New System.Drawing.Size(13, 42)
        Me.picVloss10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss10.TabIndex = 65
        Me.picVloss10.TabStop = False
        Me.picVloss10.Visible = False
        '
        'picSensor14
        '
        Me.picSensor14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor14.Image = My.Resources.Resources.Event32
        Me.picSensor14.Location = New System.Drawing.Point(390, 136)
        Me.picSensor14.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor14.Name = "picSensor14"
        Me.picSensor14.Size = New System.Drawing.Size(13, 42)
        Me.picSensor14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor14.TabIndex = 66
        Me.picSensor14.TabStop = False
        Me.picSensor14.Visible = False
        '
        'picMotion14
        '
        Me.picMotion14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion14.Image = My.Resources.Resources.motion32
        Me.picMotion14.Location = New System.Drawing.Point(403, 136)
        Me.picMotion14.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion14.Name = "picMotion14"
        Me.picMotion14.Size = New System.Drawing.Size(13, 42)
        Me.picMotion14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion14.TabIndex = 67
        Me.picMotion14.TabStop = False
        Me.picMotion14.Visible = False
        '
        'picVloss14
        '
        Me.picVloss14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss14.Image = My.Resources.Resources.vloss32
        Me.picVloss14.Location = New System.Drawing.Point(416, 136)
        Me.picVloss14.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss14.Name = "picVloss14"
        Me.picVloss14.Size = New System.Drawing.Size(13, 42)
        Me.picVloss14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss14.TabIndex = 68
        Me.picVloss14.TabStop = False
        Me.picVloss14.Visible = False
        '
        'picSensor3
        '
        Me.picSensor3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor3.Image = My.Resources.Resources.Event32
        Me.picSensor3.Location = New System.Drawing.Point(537, 10)
        Me.picSensor3.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor3.Name = "picSensor3"
        Me.picSensor3.Size = New System.Drawing.Size(13, 42)
        Me.picSensor3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor3.TabIndex = 69
        Me.picSensor3.TabStop = False
        Me.picSensor3.Visible = False
        '
        'picMotion3
        '
        Me.picMotion3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion3.Image = My.Resources.Resources.motion32
        Me.picMotion3.Location = New System.Drawing.Point(550, 10)
        Me.picMotion3.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion3.Name = "picMotion3"
        Me.picMotion3.Size = New System.Drawing.Size(13, 42)
        Me.picMotion3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion3.TabIndex = 70
        Me.picMotion3.TabStop = False
        Me.picMotion3.Visible = False
        '
        'picVloss3
        '
        Me.picVloss3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss3.Image = My.Resources.Resources.vloss32
        Me.picVloss3.Location = New System.Drawing.Point(563, 10)
        Me.picVloss3.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss3.Name = "picVloss3"
        Me.picVloss3.Size = New System.Drawing.Size(13, 42)
        Me.picVloss3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss3.TabIndex = 71
        Me.picVloss3.TabStop = False
        Me.picVloss3.Visible = False
        '
        'picSensor7
        '
        Me.picSensor7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor7.Image = My.Resources.Resources.Event32
        Me.picSensor7.Location = New System.Drawing.Point(537, 52)
        Me.picSensor7.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor7.Name = "picSensor7"
        Me.picSensor7.Size = New System.Drawing.Size(13, 42)
        Me.picSensor7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor7.TabIndex = 72
        Me.picSensor7.TabStop = False
        Me.picSensor7.Visible = False
        '
        'picMotion7
        '
        Me.picMotion7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion7.Image = My.Resources.Resources.motion32
        Me.picMotion7.Location = New System.Drawing.Point(550, 52)
        Me.picMotion7.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion7.Name = "picMotion7"
        Me.picMotion7.Size = New System.Drawing.Size(13, 42)
        Me.picMotion7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion7.TabIndex = 73
        Me.picMotion7.TabStop = False
        Me.picMotion7.Visible = False
        '
        'picVloss7
        '
        Me.picVloss7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss7.Image = My.Resources.Resources.vloss32
        Me.picVloss7.Location = New System.Drawing.Point(563, 52)
        Me.picVloss7.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss7.Name = "picVloss7"
        Me.picVloss7.Size = New System.Drawing.Size(13, 42)
        Me.picVloss7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss7.TabIndex = 74
        Me.picVloss7.TabStop = False
        Me.picVloss7.Visible = False
        '
        'picSensor11
        '
        Me.picSensor11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor11.Image = My.Resources.Resources.Event32
        Me.picSensor11.Location = New System.Drawing.Point(537, 94)
        Me.picSensor11.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor11.Name = "picSensor11"
        Me.picSensor11.Size = New System.Drawing.Size(13, 42)
        Me.picSensor11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor11.TabIndex = 75
        Me.picSensor11.TabStop = False
        Me.picSensor11.Visible = False
        '
        'picMotion11
        '
        Me.picMotion11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion11.Image = My.Resources.Resources.motion32
        Me.picMotion11.Location = New System.Drawing.Point(550, 94)
        Me.picMotion11.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion11.Name = "picMotion11"
        Me.picMotion11.Size = New System.Drawing.Size(13, 42)
        Me.picMotion11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion11.TabIndex = 76
        Me.picMotion11.TabStop = False
        Me.picMotion11.Visible = False
        '
        'picVloss11
        '
        Me.picVloss11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss11.Image = My.Resources.Resources.vloss32
        Me.picVloss11.Location = New System.Drawing.Point(563, 94)
        Me.picVloss11.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss11.Name = "picVloss11"
        Me.picVloss11.Size = New System.Drawing.Size(13, 42)
        Me.picVloss11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss11.TabIndex = 77
        Me.picVloss11.TabStop = False
        Me.picVloss11.Visible = False
        '
        'picSensor15
        '
        Me.picSensor15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor15.Image = My.Resources.Resources.Event32
        Me.picSensor15.Location = New System.Drawing.Point(537, 136)
        Me.picSensor15.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor15.Name = "picSensor15"
        Me.picSensor15.Size = New System.Drawing.Size(13, 42)
        Me.picSensor15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor15.TabIndex = 78
        Me.picSensor15.TabStop = False
        Me.picSensor15.Visible = False
        '
        'picMotion15
        '
        Me.picMotion15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion15.Image = My.Resources.Resources.motion32
        Me.picMotion15.Location = New System.Drawing.Point(550, 136)
        Me.picMotion15.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion15.Name = "picMotion15"
        Me.picMotion15.Size = New System.Drawing.Size(13, 42)
        Me.picMotion15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion15.TabIndex = 79
        Me.picMotion15.TabStop = False
        Me.picMotion15.Visible = False
        '
        'picVloss15
        '
        Me.picVloss15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss15.Image = My.Resources.Resources.vloss32
        Me.picVloss15.Location = New System.Drawing.Point(563, 136)
        Me.picVloss15.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss15.Name = "picVloss15"
        Me.picVloss15.Size = New System.Drawing.Size(13, 42)
        Me.picVloss15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss15.TabIndex = 80
        Me.picVloss15.TabStop = False
        Me.picVloss15.Visible = False
        '
        'picVloss18
        '
        Me.picVloss18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss18.Image = My.Resources.Resources.vloss32
        Me.picVloss18.Location = New System.Drawing.Point(416, 178)
        Me.picVloss18.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss18.Name = "picVloss18"
        Me.picVloss18.Size = New System.Drawing.Size(13, 1)
        Me.picVloss18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss18.TabIndex = 36
        Me.picVloss18.TabStop = False
        Me.picVloss18.Visible = False
        '
        'pnlHdd
        '
        Me.pnlHdd.BackColor = System.Drawing.Color.Gray
        Me.pnlHdd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlHdd.Controls.Add(Me.tlpHdd)
        Me.pnlHdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHdd.Location = New System.Drawing.Point(0, 340)
        Me.pnlHdd.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.pnlHdd.Name = "pnlHdd"
        Me.pnlHdd.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlHdd, 4)
        Me.pnlHdd.Size = New System.Drawing.Size(614, 76)
        Me.pnlHdd.TabIndex = 19
        Me.pnlHdd.Visible = False
        '
        'tlpHdd
        '
        Me.tlpHdd.BackColor = System.Drawing.Color.DarkGray
        Me.tlpHdd.ColumnCount = 9
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.457649!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.7559!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.57595!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.77395!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.5168!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.9539!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.965864!))
        Me.tlpHdd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpHdd.Controls.Add(Me.lblHddPercent1, 7, 4)
        Me.tlpHdd.Controls.Add(Me.lblHddState1, 5, 4)
        Me.tlpHdd.Controls.Add(Me.lblHddName1, 4, 4)
        Me.tlpHdd.Controls.Add(Me.lblHddUse1, 3, 4)
        Me.tlpHdd.Controls.Add(Me.lblHddSize1, 2, 4)
        Me.tlpHdd.Controls.Add(Me.lblHddPercent0, 7, 2)
        Me.tlpHdd.Controls.Add(Me.lblHddState0, 5, 2)
        Me.tlpHdd.Controls.Add(Me.lblHddName0, 4, 2)
        Me.tlpHdd.Controls.Add(Me.lblHddUse0, 3, 2)
        Me.tlpHdd.Controls.Add(Me.lblHddSize0, 2, 2)
        Me.tlpHdd.Controls.Add(Me.lblMsg4, 5, 1)
        Me.tlpHdd.Controls.Add(Me.pgbHddSpace0, 6, 2)
        Me.tlpHdd.Controls.Add(Me.lblMsg3, 4, 1)
        Me.tlpHdd.Controls.Add(Me.lblMsg2, 3, 1)
        Me.tlpHdd.Controls.Add(Me.lblMsg1, 2, 1)
        Me.tlpHdd.Controls.Add(Me.lblMsg0, 1, 1)
        Me.tlpHdd.Controls.Add(Me.pgbHddSpace1, 6, 4)
        Me.tlpHdd.Controls.Add(Me.lblHddId0, 1, 2)
        Me.tlpHdd.Controls.Add(Me.lblHddId1, 1, 4)
        Me.tlpHdd.Controls.Add(Me.lblMsg5, 6, 1)
        Me.tlpHdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHdd.Location = New System.Drawing.Point(3, 3)
        Me.tlpHdd.Name = "tlpHdd"
        Me.tlpHdd.RowCount = 6
        Me.tlpHdd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.tlpHdd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpHdd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHdd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.tlpHdd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHdd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.tlpHdd.Size = New System.Drawing.Size(604, 66)
        Me.tlpHdd.TabIndex = 6
        '
        'lblHddPercent1
        '
        Me.lblHddPercent1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddPercent1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddPercent1.Location = New System.Drawing.Point(534, 47)
        Me.lblHddPercent1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddPercent1.Name = "lblHddPercent1"
        Me.lblHddPercent1.Size = New System.Drawing.Size(37, 15)
        Me.lblHddPercent1.TabIndex = 21
        Me.lblHddPercent1.Text = "0.00%"
        Me.lblHddPercent1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddState1
        '
        Me.lblHddState1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddState1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddState1.Location = New System.Drawing.Point(353, 47)
        Me.lblHddState1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddState1.Name = "lblHddState1"
        Me.lblHddState1.Size = New System.Drawing.Size(62, 15)
        Me.lblHddState1.TabIndex = 21
        Me.lblHddState1.Text = "---"
        Me.lblHddState1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddName1
        '
        Me.lblHddName1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddName1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddName1.Location = New System.Drawing.Point(235, 47)
        Me.lblHddName1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddName1.Name = "lblHddName1"
        Me.lblHddName1.Size = New System.Drawing.Size(118, 15)
        Me.lblHddName1.TabIndex = 21
        Me.lblHddName1.Text = "---"
        Me.lblHddName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddUse1
        '
        Me.lblHddUse1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddUse1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddUse1.Location = New System.Drawing.Point(156, 47)
        Me.lblHddUse1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddUse1.Name = "lblHddUse1"
        Me.lblHddUse1.Size = New System.Drawing.Size(79, 15)
        Me.lblHddUse1.TabIndex = 21
        Me.lblHddUse1.Text = "---"
        Me.lblHddUse1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddSize1
        '
        Me.lblHddSize1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddSize1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddSize1.Location = New System.Drawing.Point(76, 47)
        Me.lblHddSize1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddSize1.Name = "lblHddSize1"
        Me.lblHddSize1.Size = New System.Drawing.Size(80, 15)
        Me.lblHddSize1.TabIndex = 21
        Me.lblHddSize1.Text = "---"
        Me.lblHddSize1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddPercent0
        '
        Me.lblHddPercent0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddPercent0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddPercent0.Location = New System.Drawing.Point(534, 30)
        Me.lblHddPercent0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddPercent0.Name = "lblHddPercent0"
        Me.lblHddPercent0.Size = New System.Drawing.Size(37, 15)
        Me.lblHddPercent0.TabIndex = 21
        Me.lblHddPercent0.Text = "0.00%"
        Me.lblHddPercent0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddState0
        '
        Me.lblHddState0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddState0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddState0.Location = New System.Drawing.Point(353, 30)
        Me.lblHddState0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddState0.Name = "lblHddState0"
        Me.lblHddState0.Size = New System.Drawing.Size(62, 15)
        Me.lblHddState0.TabIndex = 21
        Me.lblHddState0.Text = "---"
        Me.lblHddState0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddName0
        '
        Me.lblHddName0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddName0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddName0.Location = New System.Drawing.Point(235, 30)
        Me.lblHddName0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddName0.Name = "lblHddName0"
        Me.lblHddName0.Size = New System.Drawing.Size(118, 15)
        Me.lblHddName0.TabIndex = 20
        Me.lblHddName0.Text = "---"
        Me.lblHddName0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddUse0
        '
        Me.lblHddUse0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddUse0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddUse0.Location = New System.Drawing.Point(156, 30)
        Me.lblHddUse0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddUse0.Name = "lblHddUse0"
        Me.lblHddUse0.Size = New System.Drawing.Size(79, 15)
        Me.lblHddUse0.TabIndex = 22
        Me.lblHddUse0.Text = "---"
        Me.lblHddUse0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddSize0
        '
        Me.lblHddSize0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddSize0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddSize0.Location = New System.Drawing.Point(76, 30)
        Me.lblHddSize0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddSize0.Name = "lblHddSize0"
        Me.lblHddSize0.Size = New System.Drawing.Size(80, 15)
        Me.lblHddSize0.TabIndex = 21
        Me.lblHddSize0.Text = "---"
        Me.lblHddSize0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg4
        '
        Me.lblMsg4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg4.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsg4.Location = New System.Drawing.Point(353, 4)
        Me.lblMsg4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(62, 26)
        Me.lblMsg4.TabIndex = 21
        Me.lblMsg4.Text = "Status"
        Me.lblMsg4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgbHddSpace0
        '
        Me.pgbHddSpace0.BackColor = System.Drawing.Color.White
        Me.pgbHddSpace0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgbHddSpace0.ForeColor = System.Drawing.Color.Blue
        Me.pgbHddSpace0.Location = New System.Drawing.Point(417, 32)
        Me.pgbHddSpace0.Margin = New System.Windows.Forms.Padding(2)
        Me.pgbHddSpace0.Name = "pgbHddSpace0"
        Me.pgbHddSpace0.Size = New System.Drawing.Size(115, 11)
        Me.pgbHddSpace0.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbHddSpace0.TabIndex = 19
        '
        'lblMsg3
        '
        Me.lblMsg3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg3.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsg3.Location = New System.Drawing.Point(235, 4)
        Me.lblMsg3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(118, 26)
        Me.lblMsg3.TabIndex = 21
        Me.lblMsg3.Text = "Disk Name"
        Me.lblMsg3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg2
        '
        Me.lblMsg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsg2.Location = New System.Drawing.Point(156, 4)
        Me.lblMsg2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(79, 26)
        Me.lblMsg2.TabIndex = 21
        Me.lblMsg2.Text = "Hdd Used(MB)"
        Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg1
        '
        Me.lblMsg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsg1.Location = New System.Drawing.Point(76, 4)
        Me.lblMsg1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(80, 26)
        Me.lblMsg1.TabIndex = 21
        Me.lblMsg1.Text = "Hdd Size(MB)"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg0
        '
        Me.lblMsg0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg0.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsg0.Location = New System.Drawing.Point(30, 4)
        Me.lblMsg0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(46, 26)
        Me.lblMsg0.TabIndex = 21
    End Sub

#End Region

End Class
