Partial Class frmSetup3531
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.tbrDayCon.AutoSize = False
        Me.tbrDayCon.BackColor = System.Drawing.Color.Gray
        Me.tbrDayCon.Location = New System.Drawing.Point(127, 27)
        Me.tbrDayCon.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrDayCon.Maximum = 100
        Me.tbrDayCon.Name = "tbrDayCon"
        Me.tbrDayCon.Size = New System.Drawing.Size(112, 21)
        Me.tbrDayCon.TabIndex = 44
        Me.tbrDayCon.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrDayCon.Value = 50
        '
        'tbrDayBri
        '
        Me.tbrDayBri.AutoSize = False
        Me.tbrDayBri.BackColor = System.Drawing.Color.Gray
        Me.tbrDayBri.Location = New System.Drawing.Point(127, 4)
        Me.tbrDayBri.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrDayBri.Maximum = 100
        Me.tbrDayBri.Name = "tbrDayBri"
        Me.tbrDayBri.Size = New System.Drawing.Size(112, 21)
        Me.tbrDayBri.TabIndex = 43
        Me.tbrDayBri.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrDayBri.Value = 50
        '
        'lblMsg19
        '
        Me.lblMsg19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg19.Location = New System.Drawing.Point(4, 52)
        Me.lblMsg19.Name = "lblMsg19"
        Me.lblMsg19.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg19.TabIndex = 38
        Me.lblMsg19.Text = "色調"
        Me.lblMsg19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbrDaySat
        '
        Me.tbrDaySat.AutoSize = False
        Me.tbrDaySat.BackColor = System.Drawing.Color.Gray
        Me.tbrDaySat.Location = New System.Drawing.Point(127, 73)
        Me.tbrDaySat.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrDaySat.Maximum = 100
        Me.tbrDaySat.Name = "tbrDaySat"
        Me.tbrDaySat.Size = New System.Drawing.Size(112, 21)
        Me.tbrDaySat.TabIndex = 42
        Me.tbrDaySat.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrDaySat.Value = 50
        '
        'numDaySat
        '
        Me.numDaySat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDaySat.Location = New System.Drawing.Point(75, 73)
        Me.numDaySat.Margin = New System.Windows.Forms.Padding(0)
        Me.numDaySat.Name = "numDaySat"
        Me.numDaySat.Size = New System.Drawing.Size(50, 21)
        Me.numDaySat.TabIndex = 46
        Me.numDaySat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDaySat.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numDayBri
        '
        Me.numDayBri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDayBri.Location = New System.Drawing.Point(75, 4)
        Me.numDayBri.Margin = New System.Windows.Forms.Padding(0)
        Me.numDayBri.Name = "numDayBri"
        Me.numDayBri.Size = New System.Drawing.Size(50, 21)
        Me.numDayBri.TabIndex = 47
        Me.numDayBri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDayBri.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numDayCon
        '
        Me.numDayCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDayCon.Location = New System.Drawing.Point(75, 27)
        Me.numDayCon.Margin = New System.Windows.Forms.Padding(0)
        Me.numDayCon.Name = "numDayCon"
        Me.numDayCon.Size = New System.Drawing.Size(50, 21)
        Me.numDayCon.TabIndex = 48
        Me.numDayCon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDayCon.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblMsg17
        '
        Me.lblMsg17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg17.Location = New System.Drawing.Point(4, 6)
        Me.lblMsg17.Name = "lblMsg17"
        Me.lblMsg17.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg17.TabIndex = 41
        Me.lblMsg17.Text = "亮度"
        Me.lblMsg17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numDayHue
        '
        Me.numDayHue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDayHue.Location = New System.Drawing.Point(75, 50)
        Me.numDayHue.Margin = New System.Windows.Forms.Padding(0)
        Me.numDayHue.Name = "numDayHue"
        Me.numDayHue.Size = New System.Drawing.Size(50, 21)
        Me.numDayHue.TabIndex = 49
        Me.numDayHue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDayHue.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblMsg20
        '
        Me.lblMsg20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg20.Location = New System.Drawing.Point(4, 75)
        Me.lblMsg20.Name = "lblMsg20"
        Me.lblMsg20.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg20.TabIndex = 39
        Me.lblMsg20.Text = "顏色"
        Me.lblMsg20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg18
        '
        Me.lblMsg18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg18.Location = New System.Drawing.Point(4, 29)
        Me.lblMsg18.Name = "lblMsg18"
        Me.lblMsg18.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg18.TabIndex = 40
        Me.lblMsg18.Text = "對比"
        Me.lblMsg18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pgNight
        '
        Me.pgNight.Controls.Add(Me.tbrNightGam)
        Me.pgNight.Controls.Add(Me.tbrNightSha)
        Me.pgNight.Controls.Add(Me.lblMsg28)
        Me.pgNight.Controls.Add(Me.numNightSha)
        Me.pgNight.Controls.Add(Me.numNightGam)
        Me.pgNight.Controls.Add(Me.lblMsg27)
        Me.pgNight.Controls.Add(Me.tbrNightHue)
        Me.pgNight.Controls.Add(Me.tbrNightCon)
        Me.pgNight.Controls.Add(Me.tbrNightBri)
        Me.pgNight.Controls.Add(Me.lblMsg25)
        Me.pgNight.Controls.Add(Me.tbrNightSat)
        Me.pgNight.Controls.Add(Me.numNightSat)
        Me.pgNight.Controls.Add(Me.numNightBri)
        Me.pgNight.Controls.Add(Me.numNightCon)
        Me.pgNight.Controls.Add(Me.lblMsg23)
        Me.pgNight.Controls.Add(Me.numNightHue)
        Me.pgNight.Controls.Add(Me.lblMsg26)
        Me.pgNight.Controls.Add(Me.lblMsg24)
        Me.pgNight.Location = New System.Drawing.Point(22, 4)
        Me.pgNight.Name = "pgNight"
        Me.pgNight.Padding = New System.Windows.Forms.Padding(3)
        Me.pgNight.Size = New System.Drawing.Size(246, 144)
        Me.pgNight.TabIndex = 1
        Me.pgNight.Text = "晚上"
        Me.pgNight.UseVisualStyleBackColor = True
        '
        'tbrNightGam
        '
        Me.tbrNightGam.AutoSize = False
        Me.tbrNightGam.BackColor = System.Drawing.Color.Gray
        Me.tbrNightGam.LargeChange = 1
        Me.tbrNightGam.Location = New System.Drawing.Point(127, 119)
        Me.tbrNightGam.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrNightGam.Maximum = 4
        Me.tbrNightGam.Name = "tbrNightGam"
        Me.tbrNightGam.Size = New System.Drawing.Size(112, 21)
        Me.tbrNightGam.TabIndex = 71
        Me.tbrNightGam.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrNightGam.Value = 3
        '
        'tbrNightSha
        '
        Me.tbrNightSha.AutoSize = False
        Me.tbrNightSha.BackColor = System.Drawing.Color.Gray
        Me.tbrNightSha.Location = New System.Drawing.Point(127, 96)
        Me.tbrNightSha.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrNightSha.Maximum = 255
        Me.tbrNightSha.Name = "tbrNightSha"
        Me.tbrNightSha.Size = New System.Drawing.Size(112, 21)
        Me.tbrNightSha.TabIndex = 70
        Me.tbrNightSha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrNightSha.Value = 50
        '
        'lblMsg28
        '
        Me.lblMsg28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg28.Location = New System.Drawing.Point(4, 121)
        Me.lblMsg28.Name = "lblMsg28"
        Me.lblMsg28.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg28.TabIndex = 68
        Me.lblMsg28.Text = "Gamma"
        Me.lblMsg28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numNightSha
        '
        Me.numNightSha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numNightSha.Location = New System.Drawing.Point(75, 96)
        Me.numNightSha.Margin = New System.Windows.Forms.Padding(0)
        Me.numNightSha.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numNightSha.Name = "numNightSha"
        Me.numNightSha.Size = New System.Drawing.Size(50, 21)
        Me.numNightSha.TabIndex = 72
        Me.numNightSha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNightSha.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numNightGam
        '
        Me.numNightGam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numNightGam.Location = New System.Drawing.Point(75, 119)
        Me.numNightGam.Margin = New System.Windows.Forms.Padding(0)
        Me.numNightGam.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numNightGam.Name = "numNightGam"
        Me.numNightGam.Size = New System.Drawing.Size(50, 21)
        Me.numNightGam.TabIndex = 73
        Me.numNightGam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNightGam.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblMsg27
        '
        Me.lblMsg27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg27.Location = New System.Drawing.Point(4, 98)
        Me.lblMsg27.Name = "lblMsg27"
        Me.lblMsg27.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg27.TabIndex = 69
        Me.lblMsg27.Text = "銳度"
        Me.lblMsg27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbrNightHue
        '
        Me.tbrNightHue.AutoSize = False
        Me.tbrNightHue.BackColor = System.Drawing.Color.Gray
        Me.tbrNightHue.Location = New System.Drawing.Point(127, 50)
        Me.tbrNightHue.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrNightHue.Maximum = 100
        Me.tbrNightHue.Name = "tbrNightHue"
        Me.tbrNightHue.Size = New System.Drawing.Size(112, 21)
        Me.tbrNightHue.TabIndex = 63
        Me.tbrNightHue.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrNightHue.Value = 50
        '
        'tbrNightCon
        '
        Me.tbrNightCon.AutoSize = False
        Me.tbrNightCon.BackColor = System.Drawing.Color.Gray
        Me.tbrNightCon.Location = New System.Drawing.Point(127, 27)
        Me.tbrNightCon.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrNightCon.Maximum = 100
        Me.tbrNightCon.Name = "tbrNightCon"
        Me.tbrNightCon.Size = New System.Drawing.Size(112, 21)
        Me.tbrNightCon.TabIndex = 62
        Me.tbrNightCon.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrNightCon.Value = 50
        '
        'tbrNightBri
        '
        Me.tbrNightBri.AutoSize = False
        Me.tbrNightBri.BackColor = System.Drawing.Color.Gray
        Me.tbrNightBri.Location = New System.Drawing.Point(127, 4)
        Me.tbrNightBri.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrNightBri.Maximum = 100
        Me.tbrNightBri.Name = "tbrNightBri"
        Me.tbrNightBri.Size = New System.Drawing.Size(112, 21)
        Me.tbrNightBri.TabIndex = 61
        Me.tbrNightBri.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrNightBri.Value = 50
        '
        'lblMsg25
        '
        Me.lblMsg25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg25.Location = New System.Drawing.Point(4, 52)
        Me.lblMsg25.Name = "lblMsg25"
        Me.lblMsg25.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg25.TabIndex = 56
        Me.lblMsg25.Text = "色調"
        Me.lblMsg25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbrNightSat
        '
        Me.tbrNightSat.AutoSize = False
        Me.tbrNightSat.BackColor = System.Drawing.Color.Gray
        Me.tbrNightSat.Location = New System.Drawing.Point(127, 73)
        Me.tbrNightSat.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrNightSat.Maximum = 100
        Me.tbrNightSat.Name = "tbrNightSat"
        Me.tbrNightSat.Size = New System.Drawing.Size(112, 21)
        Me.tbrNightSat.TabIndex = 60
        Me.tbrNightSat.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrNightSat.Value = 50
        '
        'numNightSat
        '
        Me.numNightSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numNightSat.Location = New System.Drawing.Point(75, 73)
        Me.numNightSat.Margin = New System.Windows.Forms.Padding(0)
        Me.numNightSat.Name = "numNightSat"
        Me.numNightSat.Size = New System.Drawing.Size(50, 21)
        Me.numNightSat.TabIndex = 64
        Me.numNightSat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNightSat.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numNightBri
        '
        Me.numNightBri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numNightBri.Location = New System.Drawing.Point(75, 4)
        Me.numNightBri.Margin = New System.Windows.Forms.Padding(0)
        Me.numNightBri.Name = "numNightBri"
        Me.numNightBri.Size = New System.Drawing.Size(50, 21)
        Me.numNightBri.TabIndex = 65
        Me.numNightBri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNightBri.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numNightCon
        '
        Me.numNightCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numNightCon.Location = New System.Drawing.Point(75, 27)
        Me.numNightCon.Margin = New System.Windows.Forms.Padding(0)
        Me.numNightCon.Name = "numNightCon"
        Me.numNightCon.Size = New System.Drawing.Size(50, 21)
        Me.numNightCon.TabIndex = 66
        Me.numNightCon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNightCon.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblMsg23
        '
        Me.lblMsg23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg23.Location = New System.Drawing.Point(4, 6)
        Me.lblMsg23.Name = "lblMsg23"
        Me.lblMsg23.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg23.TabIndex = 59
        Me.lblMsg23.Text = "亮度"
        Me.lblMsg23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numNightHue
        '
        Me.numNightHue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numNightHue.Location = New System.Drawing.Point(75, 50)
        Me.numNightHue.Margin = New System.Windows.Forms.Padding(0)
        Me.numNightHue.Name = "numNightHue"
        Me.numNightHue.Size = New System.Drawing.Size(50, 21)
        Me.numNightHue.TabIndex = 67
        Me.numNightHue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNightHue.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblMsg26
        '
        Me.lblMsg26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg26.Location = New System.Drawing.Point(4, 75)
        Me.lblMsg26.Name = "lblMsg26"
        Me.lblMsg26.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg26.TabIndex = 57
        Me.lblMsg26.Text = "顏色"
        Me.lblMsg26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg24
        '
        Me.lblMsg24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg24.Location = New System.Drawing.Point(4, 29)
        Me.lblMsg24.Name = "lblMsg24"
        Me.lblMsg24.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg24.TabIndex = 58
        Me.lblMsg24.Text = "對比"
        Me.lblMsg24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDefDayNightColor
        '
        Me.btnDefDayNightColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDefDayNightColor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefDayNightColor.Location = New System.Drawing.Point(151, 156)
        Me.btnDefDayNightColor.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDefDayNightColor.Name = "btnDefDayNightColor"
        Me.btnDefDayNightColor.Size = New System.Drawing.Size(112, 33)
        Me.btnDefDayNightColor.TabIndex = 126
        Me.btnDefDayNightColor.Text = "使用預設值"
        Me.btnDefDayNightColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDefDayNightColor.UseVisualStyleBackColor = False
        '
        'pgCamCtrl
        '
        Me.pgCamCtrl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pgCamCtrl.Controls.Add(Me.cboVideoSize)
        Me.pgCamCtrl.Controls.Add(Me.lblVideoSize)
        Me.pgCamCtrl.Controls.Add(Me.cboRecBitrate)
        Me.pgCamCtrl.Controls.Add(Me.lblRecGop)
        Me.pgCamCtrl.Controls.Add(Me.cboRecGop)
        Me.pgCamCtrl.Controls.Add(Me.lblRecBitrate)
        Me.pgCamCtrl.Controls.Add(Me.lblFlip)
        Me.pgCamCtrl.Controls.Add(Me.cboFlip)
        Me.pgCamCtrl.Controls.Add(Me.cboNtscPal)
        Me.pgCamCtrl.Controls.Add(Me.cboRecMode)
        Me.pgCamCtrl.Controls.Add(Me.lblNtscPal)
        Me.pgCamCtrl.Controls.Add(Me.lblRecFPS)
        Me.pgCamCtrl.Controls.Add(Me.lblRecMode)
        Me.pgCamCtrl.Controls.Add(Me.cboRecFPS)
        Me.pgCamCtrl.Location = New System.Drawing.Point(4, 29)
        Me.pgCamCtrl.Name = "pgCamCtrl"
        Me.pgCamCtrl.Padding = New System.Windows.Forms.Padding(3)
        Me.pgCamCtrl.Size = New System.Drawing.Size(280, 193)
        Me.pgCamCtrl.TabIndex = 1
        Me.pgCamCtrl.Text = "控制"
        Me.pgCamCtrl.UseVisualStyleBackColor = True
        '
        'cboVideoSize
        '
        Me.cboVideoSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideoSize.FormattingEnabled = True
        Me.cboVideoSize.Location = New System.Drawing.Point(133, 8)
        Me.cboVideoSize.Margin = New System.Windows.Forms.Padding(0)
        Me.cboVideoSize.Name = "cboVideoSize"
        Me.cboVideoSize.Size = New System.Drawing.Size(112, 23)
        Me.cboVideoSize.TabIndex = 58
        '
        'lblVideoSize
        '
        Me.lblVideoSize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoSize.Location = New System.Drawing.Point(18, 11)
        Me.lblVideoSize.Name = "lblVideoSize"
        Me.lblVideoSize.Size = New System.Drawing.Size(111, 16)
        Me.lblVideoSize.TabIndex = 57
        Me.lblVideoSize.Text = "影像大小"
        Me.lblVideoSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRecBitrate
        '
        Me.cboRecBitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecBitrate.FormattingEnabled = True
        Me.cboRecBitrate.Items.AddRange(New Object() {"32", "64", "128", "194", "256", "320", "384", "448", "512", "1024", "1536", "2048", "2560", "3072", "3584", "4096", "4608", "5120", "5632", "6144"})
        Me.cboRecBitrate.Location = New System.Drawing.Point(133, 58)
        Me.cboRecBitrate.Margin = New System.Windows.Forms.Padding(0)
        Me.cboRecBitrate.Name = "cboRecBitrate"
        Me.cboRecBitrate.Size = New System.Drawing.Size(112, 23)
        Me.cboRecBitrate.TabIndex = 56
        '
        'lblRecGop
        '
        Me.lblRecGop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecGop.Location = New System.Drawing.Point(18, 86)
        Me.lblRecGop.Name = "lblRecGop"
        Me.lblRecGop.Size = New System.Drawing.Size(111, 16)
        Me.lblRecGop.TabIndex = 55
        Me.lblRecGop.Text = "IFrame間隔"
        Me.lblRecGop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRecGop
        '
        Me.cboRecGop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecGop.FormattingEnabled = True
        Me.cboRecGop.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboRecGop.Location = New System.Drawing.Point(133, 83)
        Me.cboRecGop.Margin = New System.Windows.Forms.Padding(0)
        Me.cboRecGop.Name = "cboRecGop"
        Me.cboRecGop.Size = New System.Drawing.Size(112, 23)
        Me.cboRecGop.TabIndex = 54
        '
        'lblRecBitrate
        '
        Me.lblRecBitrate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecBitrate.Location = New System.Drawing.Point(18, 61)
        Me.lblRecBitrate.Name = "lblRecBitrate"
        Me.lblRecBitrate.Size = New System.Drawing.Size(111, 16)
        Me.lblRecBitrate.TabIndex = 15
        Me.lblRecBitrate.Text = "壓縮率"
        Me.lblRecBitrate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFlip
        '
        Me.lblFlip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlip.Location = New System.Drawing.Point(18, 161)
        Me.lblFlip.Name = "lblFlip"
        Me.lblFlip.Size = New System.Drawing.Size(111, 16)
        Me.lblFlip.TabIndex = 32
        Me.lblFlip.Text = "鏡像反轉"
        Me.lblFlip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboFlip
        '
        Me.cboFlip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFlip.FormattingEnabled = True
        Me.cboFlip.Items.AddRange(New Object() {"Normal", "Flip", "Rotate", "Flip+Rotate"})
        Me.cboFlip.Location = New System.Drawing.Point(133, 158)
        Me.cboFlip.Margin = New System.Windows.Forms.Padding(0)
        Me.cboFlip.Name = "cboFlip"
        Me.cboFlip.Size = New System.Drawing.Size(112, 23)
        Me.cboFlip.TabIndex = 33
        '
        'cboNtscPal
        '
        Me.cboNtscPal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNtscPal.FormattingEnabled = True
        Me.cboNtscPal.Items.AddRange(New Object() {"NTSC", "PAL"})
        Me.cboNtscPal.Location = New System.Drawing.Point(133, 33)
        Me.cboNtscPal.Margin = New System.Windows.Forms.Padding(0)
        Me.cboNtscPal.Name = "cboNtscPal"
        Me.cboNtscPal.Size = New System.Drawing.Size(112, 23)
        Me.cboNtscPal.TabIndex = 26
        '
        'cboRecMode
        '
        Me.cboRecMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecMode.FormattingEnabled = True
        Me.cboRecMode.Items.AddRange(New Object() {"CBR", "VBR"})
        Me.cboRecMode.Location = New System.Drawing.Point(133, 133)
        Me.cboRecMode.Margin = New System.Windows.Forms.Padding(0)
        Me.cboRecMode.Name = "cboRecMode"
        Me.cboRecMode.Size = New System.Drawing.Size(112, 23)
        Me.cboRecMode.TabIndex = 12
        '
        'lblNtscPal
        '
        Me.lblNtscPal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNtscPal.Location = New System.Drawing.Point(18, 36)
        Me.lblNtscPal.Name = "lblNtscPal"
        Me.lblNtscPal.Size = New System.Drawing.Size(111, 16)
        Me.lblNtscPal.TabIndex = 25
        Me.lblNtscPal.Text = "影像來源"
        Me.lblNtscPal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRecFPS
        '
        Me.lblRecFPS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecFPS.Location = New System.Drawing.Point(18, 111)
        Me.lblRecFPS.Name = "lblRecFPS"
        Me.lblRecFPS.Size = New System.Drawing.Size(111, 16)
        Me.lblRecFPS.TabIndex = 17
        Me.lblRecFPS.Text = "錄影張數"
        Me.lblRecFPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRecMode
        '
        Me.lblRecMode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecMode.Location = New System.Drawing.Point(18, 138)
        Me.lblRecMode.Name = "lblRecMode"
        Me.lblRecMode.Size = New System.Drawing.Size(111, 16)
        Me.lblRecMode.TabIndex = 13
        Me.lblRecMode.Text = "錄影模式"
        Me.lblRecMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRecFPS
        '
        Me.cboRecFPS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecFPS.FormattingEnabled = True
        Me.cboRecFPS.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboRecFPS.Location = New System.Drawing.Point(133, 108)
        Me.cboRecFPS.Margin = New System.Windows.Forms.Padding(0)
        Me.cboRecFPS.Name = "cboRecFPS"
        Me.cboRecFPS.Size = New System.Drawing.Size(112, 23)
        Me.cboRecFPS.TabIndex = 16
        '
        'pgCamOther
        '
        Me.pgCamOther.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pgCamOther.Controls.Add(Me.chkCamRecordD1Format)
        Me.pgCamOther.Controls.Add(Me.chkCamShield)
        Me.pgCamOther.Controls.Add(Me.chkVlossAlarm)
        Me.pgCamOther.Controls.Add(Me.chkOsdDisplay)
        Me.pgCamOther.Location = New System.Drawing.Point(4, 29)
        Me.pgCamOther.Name = "pgCamOther"
        Me.pgCamOther.Padding = New System.Windows.Forms.Padding(3)
        Me.pgCamOther.Size = New System.Drawing.Size(280, 193)
        Me.pgCamOther.TabIndex = 2
        Me.pgCamOther.Text = "其他"
        Me.pgCamOther.UseVisualStyleBackColor = True
        '
        'chkCamRecordD1Format
        '
        Me.chkCamRecordD1Format.AutoSize = True
        Me.chkCamRecordD1Format.Enabled = False
        Me.chkCamRecordD1Format.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkCamRecordD1Format.Location = New System.Drawing.Point(21, 113)
        Me.chkCamRecordD1Format.Name = "chkCamRecordD1Format"
        Me.chkCamRecordD1Format.Size = New System.Drawing.Size(78, 19)
        Me.chkCamRecordD1Format.TabIndex = 119
        Me.chkCamRecordD1Format.Text = "錄D1格式"
        Me.chkCamRecordD1Format.UseVisualStyleBackColor = True
        '
        'chkCamShield
        '
        Me.chkCamShield.AutoSize = True
        Me.chkCamShield.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkCamShield.Location = New System.Drawing.Point(21, 87)
        Me.chkCamShield.Name = "chkCamShield"
        Me.chkCamShield.Size = New System.Drawing.Size(110, 19)
        Me.chkCamShield.TabIndex = 118
        Me.chkCamShield.Text = "攝影機遮蔽偵測"
        Me.chkCamShield.UseVisualStyleBackColor = True
        '
        'chkVlossAlarm
        '
        Me.chkVlossAlarm.AutoSize = True
        Me.chkVlossAlarm.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkVlossAlarm.Location = New System.Drawing.Point(21, 36)
        Me.chkVlossAlarm.Name = "chkVlossAlarm"
        Me.chkVlossAlarm.Size = New System.Drawing.Size(98, 19)
        Me.chkVlossAlarm.TabIndex = 116
        Me.chkVlossAlarm.Text = "影像斷訊警報"
        Me.chkVlossAlarm.UseVisualStyleBackColor = True
        '
        'chkOsdDisplay
        '
        Me.chkOsdDisplay.AutoSize = True
        Me.chkOsdDisplay.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkOsdDisplay.Location = New System.Drawing.Point(21, 62)
        Me.chkOsdDisplay.Name = "chkOsdDisplay"
        Me.chkOsdDisplay.Size = New System.Drawing.Size(76, 19)
        Me.chkOsdDisplay.TabIndex = 117
        Me.chkOsdDisplay.Text = "OSD顯示"
        Me.chkOsdDisplay.UseVisualStyleBackColor = True
        '
        'pnlTypeRtsp
        '
        Me.pnlTypeRtsp.Controls.Add(Me.lblRtspPwd)
        Me.pnlTypeRtsp.Controls.Add(Me.txtRtspPwd)
        Me.pnlTypeRtsp.Controls.Add(Me.lblRtspUid)
        Me.pnlTypeRtsp.Controls.Add(Me.txtRtspUid)
        Me.pnlTypeRtsp.Controls.Add(Me.lblRtspUrl)
        Me.pnlTypeRtsp.Controls.Add(Me.txtRtspUrl)
        Me.pnlTypeRtsp.Location = New System.Drawing.Point(14, 69)
        Me.pnlTypeRtsp.Name = "pnlTypeRtsp"
        Me.pnlTypeRtsp.Size = New System.Drawing.Size(205, 138)
        Me.pnlTypeRtsp.TabIndex = 121
        Me.pnlTypeRtsp.Visible = False
        '
        'lblRtspPwd
        '
        Me.lblRtspPwd.Location = New System.Drawing.Point(7, 90)
        Me.lblRtspPwd.Name = "lblRtspPwd"
        Me.lblRtspPwd.Size = New System.Drawing.Size(111, 16)
        Me.lblRtspPwd.TabIndex = 13
        Me.lblRtspPwd.Text = "密碼"
        Me.lblRtspPwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRtspPwd
        '
        Me.txtRtspPwd.Location = New System.Drawing.Point(8, 109)
        Me.txtRtspPwd.MaxLength = 24
        Me.txtRtspPwd.Name = "txtRtspPwd"
        Me.txtRtspPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRtspPwd.Size = New System.Drawing.Size(192, 21)
        Me.txtRtspPwd.TabIndex = 12
        '
        'lblRtspUid
        '
        Me.lblRtspUid.Location = New System.Drawing.Point(5, 47)
        Me.lblRtspUid.Name = "lblRtspUid"
        Me.lblRtspUid.Size = New System.Drawing.Size(111, 16)
        Me.lblRtspUid.TabIndex = 11
        Me.lblRtspUid.Text = "帳號"
        Me.lblRtspUid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRtspUid
        '
        Me.txtRtspUid.Location = New System.Drawing.Point(8, 66)
        Me.txtRtspUid.MaxLength = 24
        Me.txtRtspUid.Name = "txtRtspUid"
        Me.txtRtspUid.Size = New System.Drawing.Size(192, 21)
        Me.txtRtspUid.TabIndex = 10
        '
        'lblRtspUrl
        '
        Me.lblRtspUrl.Location = New System.Drawing.Point(7, 4)
        Me.lblRtspUrl.Name = "lblRtspUrl"
        Me.lblRtspUrl.Size = New System.Drawing.Size(111, 16)
        Me.lblRtspUrl.TabIndex = 9
        Me.lblRtspUrl.Text = "網址"
        Me.lblRtspUrl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRtspUrl
        '
        Me.txtRtspUrl.Location = New System.Drawing.Point(8, 23)
        Me.txtRtspUrl.MaxLength = 150
        Me.txtRtspUrl.Name = "txtRtspUrl"
        Me.txtRtspUrl.Size = New System.Drawing.Size(192, 21)
        Me.txtRtspUrl.TabIndex = 8
        '
        'picSetup
        '
        Me.picSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSetup.BackColor = System.Drawing.Color.Black
        Me.picSetup.Location = New System.Drawing.Point(242, 12)
        Me.picSetup.Name = "picSetup"
        Me.picSetup.Size = New System.Drawing.Size(320, 240)
        Me.picSetup.TabIndex = 31
        Me.picSetup.TabStop = False
        '
        'lblCamName
        '
        Me.lblCamName.Location = New System.Drawing.Point(19, 210)
        Me.lblCamName.Name = "lblCamName"
        Me.lblCamName.Size = New System.Drawing.Size(111, 16)
        Me.lblCamName.TabIndex = 7
        Me.lblCamName.Text = "攝影機名稱"
        Me.lblCamName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCamName
        '
        Me.txtCamName.Location = New System.Drawing.Point(22, 229)
        Me.txtCamName.MaxLength = 24
        Me.txtCamName.Name = "txtCamName"
        Me.txtCamName.Size = New System.Drawing.Size(192, 21)
        Me.txtCamName.TabIndex = 6
        '
        'lstCam
        '
        Me.lstCam.BackColor = System.Drawing.Color.White
        Me.lstCam.FormattingEnabled = True
        Me.lstCam.ItemHeight = 15
        Me.lstCam.Location = New System.Drawing.Point(9, 45)
        Me.lstCam.Name = "lstCam"
        Me.lstCam.Size = New System.Drawing.Size(174, 514)
        Me.lstCam.TabIndex = 0
        '
        'pgRecSc
        '
        Me.pgRecSc.Controls.Add(Me.btnDvrRecInfoCancel)
        Me.pgRecSc.Controls.Add(Me.btnDvrRecInfoSave)
        Me.pgRecSc.Controls.Add(Me.Label1)
        Me.pgRecSc.Controls.Add(Me.lstScCam)
        Me.pgRecSc.Controls.Add(Me.lblMsg5)
        Me.pgRecSc.Controls.Add(Me.lblFri)
        Me.pgRecSc.Controls.Add(Me.lblThu)
        Me.pgRecSc.Controls.Add(Me.lblSat)
        Me.pgRecSc.Controls.Add(Me.lblWed)
        Me.pgRecSc.Controls.Add(Me.lblTue)
        Me.pgRecSc.Controls.Add(Me.lblMon)
        Me.pgRecSc.Controls.Add(Me.lblSun)
        Me.pgRecSc.Controls.Add(Me.Sc5)
        Me.pgRecSc.Controls.Add(Me.Sc6)
        Me.pgRecSc.Controls.Add(Me.Sc0)
        Me.pgRecSc.Controls.Add(Me.Sc1)
        Me.pgRecSc.Controls.Add(Me.Sc2)
        Me.pgRecSc.Controls.Add(Me.Sc4)
        Me.pgRecSc.Controls.Add(Me.Sc3)
        Me.pgRecSc.Controls.Add(Me.btnScApply)
        Me.pgRecSc.Controls.Add(Me.btnScClear)
        Me.pgRecSc.Controls.Add(Me.btnScAllDay)
        Me.pgRecSc.Location = New System.Drawing.Point(4, 22)
        Me.pgRecSc.Name = "pgRecSc"
        Me.pgRecSc.Size = New System.Drawing.Size(777, 572)
        Me.pgRecSc.TabIndex = 3
        Me.pgRecSc.Text = "錄影排程"
        Me.pgRecSc.UseVisualStyleBackColor = True
        '
        'btnDvrRecInfoCancel
        '
        Me.btnDvrRecInfoCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDvrRecInfoCancel.ForeColor = System.Drawing.Color.Black
        Me.btnDvrRecInfoCancel.Image = My.Resources.Resources.cancel24
        Me.btnDvrRecInfoCancel.Location = New System.Drawing.Point(665, 509)
        Me.btnDvrRecInfoCancel.Name = "btnDvrRecInfoCancel"
        Me.btnDvrRecInfoCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrRecInfoCancel.TabIndex = 128
        Me.btnDvrRecInfoCancel.Text = "取消"
        Me.btnDvrRecInfoCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrRecInfoCancel.UseVisualStyleBackColor = False
        '
        'btnDvrRecInfoSave
        '
        Me.btnDvrRecInfoSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDvrRecInfoSave.ForeColor = System.Drawing.Color.Black
        Me.btnDvrRecInfoSave.Image = My.Resources.Resources.save24
        Me.btnDvrRecInfoSave.Location = New System.Drawing.Point(571, 509)
        Me.btnDvrRecInfoSave.Name = "btnDvrRecInfoSave"
        Me.btnDvrRecInfoSave.Size = New System.Drawing.Size(88, 40)
        Me.btnDvrRecInfoSave.TabIndex = 127
        Me.btnDvrRecInfoSave.Text = "儲存"
        Me.btnDvrRecInfoSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDvrRecInfoSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "攝影機列表"
        '
        'lstScCam
        '
        Me.lstScCam.BackColor = System.Drawing.Color.White
        Me.lstScCam.FormattingEnabled = True
        Me.lstScCam.ItemHeight = 15
        Me.lstScCam.Location = New System.Drawing.Point(9, 45)
        Me.lstScCam.Name = "lstScCam"
        Me.lstScCam.Size = New System.Drawing.Size(174, 514)
        Me.lstScCam.TabIndex = 7
        '
        'lblMsg5
        '
        Me.lblMsg5.Location = New System.Drawing.Point(194, 48)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(111, 22)
        Me.lblMsg5.TabIndex = 52
        Me.lblMsg5.Text = "錄影設定"
        Me.lblMsg5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFri
        '
        Me.lblFri.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblFri.Location = New System.Drawing.Point(194, 286)
        Me.lblFri.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFri.Name = "lblFri"
        Me.lblFri.Size = New System.Drawing.Size(81, 28)
        Me.lblFri.TabIndex = 50
        Me.lblFri.Text = "Fri"
        Me.lblFri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblThu
        '
        Me.lblThu.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblThu.Location = New System.Drawing.Point(194, 236)
        Me.lblThu.Margin = New System.Windows.Forms.Padding(0)
        Me.lblThu.Name = "lblThu"
        Me.lblThu.Size = New System.Drawing.Size(81, 28)
        Me.lblThu.TabIndex = 49
        Me.lblThu.Text = "Thu"
        Me.lblThu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSat
        '
        Me.lblSat.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblSat.Location = New System.Drawing.Point(194, 336)
        Me.lblSat.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSat.Name = "lblSat"
        Me.lblSat.Size = New System.Drawing.Size(81, 28)
        Me.lblSat.TabIndex = 51
        Me.lblSat.Text = "Sat"
        Me.lblSat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWed
        '
        Me.lblWed.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblWed.Location = New System.Drawing.Point(194, 186)
        Me.lblWed.Margin = New System.Windows.Forms.Padding(0)
        Me.lblWed.Name = "lblWed"
        Me.lblWed.Size = New System.Drawing.Size(81, 28)
        Me.lblWed.TabIndex = 48
        Me.lblWed.Text = "Wed"
        Me.lblWed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTue
        '
        Me.lblTue.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblTue.Location = New System.Drawing.Point(194, 136)
        Me.lblTue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTue.Name = "lblTue"
        Me.lblTue.Size = New System.Drawing.Size(81, 28)
        Me.lblTue.TabIndex = 47
        Me.lblTue.Text = "Tue"
        Me.lblTue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMon
        '
        Me.lblMon.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblMon.Location = New System.Drawing.Point(194, 86)
        Me.lblMon.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMon.Name = "lblMon"
        Me.lblMon.Size = New System.Drawing.Size(81, 28)
        Me.lblMon.TabIndex = 46
        Me.lblMon.Text = "Mon"
        Me.lblMon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSun
        '
        Me.lblSun.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblSun.Location = New System.Drawing.Point(194, 386)
        Me.lblSun.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSun.Name = "lblSun"
        Me.lblSun.Size = New System.Drawing.Size(81, 28)
        Me.lblSun.TabIndex = 45
        Me.lblSun.Text = "Sun"
        Me.lblSun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Sc5
        '
        Me.Sc5.BackColor = System.Drawing.SystemColors.Control
        Me.Sc5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc5.Location = New System.Drawing.Point(280, 324)
        Me.Sc5.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc5.Name = "Sc5"
        Me.Sc5.Size = New System.Drawing.Size(480, 40)
        Me.Sc5.TabIndex = 44
        '
        'Sc6
        '
        Me.Sc6.BackColor = System.Drawing.SystemColors.Control
        Me.Sc6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc6.Location = New System.Drawing.Point(280, 374)
        Me.Sc6.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc6.Name = "Sc6"
        Me.Sc6.Size = New System.Drawing.Size(480, 40)
        Me.Sc6.TabIndex = 38
        '
        'Sc0
        '
        Me.Sc0.BackColor = System.Drawing.SystemColors.Control
        Me.Sc0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc0.Location = New System.Drawing.Point(280, 74)
        Me.Sc0.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc0.Name = "Sc0"
        Me.Sc0.Size = New System.Drawing.Size(480, 40)
        Me.Sc0.TabIndex = 39
        '
        'Sc1
        '
        Me.Sc1.BackColor = System.Drawing.SystemColors.Control
        Me.Sc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc1.Location = New System.Drawing.Point(280, 124)
        Me.Sc1.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc1.Name = "Sc1"
        Me.Sc1.Size = New System.Drawing.Size(480, 40)
        Me.Sc1.TabIndex = 40
        '
        'Sc2
        '
        Me.Sc2.BackColor = System.Drawing.SystemColors.Control
        Me.Sc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc2.Location = New System.Drawing.Point(280, 174)
        Me.Sc2.Margin = New System.Windows.Forms.Padding(5)
        Me.Sc2.Name = "Sc2"
        Me.Sc2.Size = New System.Drawing.Size(480, 40)
        Me.Sc2.TabIndex = 41
        '
        'Sc4
        '
        Me.Sc4.BackColor = System.Drawing.SystemColors.Control
        Me.Sc4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sc4.Location = New System.Drawing.Point(280, 274)
    End Sub

End Class
