Partial Public Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.tlpAlarm.Controls.Add(Me.picSensor17, 9, 5)
        Me.tlpAlarm.Controls.Add(Me.picSensor16, 3, 5)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm31, 20, 8)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm30, 14, 8)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm29, 8, 8)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm28, 2, 8)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm27, 20, 7)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm26, 14, 7)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm25, 8, 7)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm24, 2, 7)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm23, 20, 6)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm22, 14, 6)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm21, 8, 6)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm20, 2, 6)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm19, 20, 5)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm18, 14, 5)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm17, 8, 5)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm16, 2, 5)
        Me.tlpAlarm.Controls.Add(Me.picTampering15, 24, 4)
        Me.tlpAlarm.Controls.Add(Me.picTampering14, 18, 4)
        Me.tlpAlarm.Controls.Add(Me.picTampering13, 12, 4)
        Me.tlpAlarm.Controls.Add(Me.picTampering12, 6, 4)
        Me.tlpAlarm.Controls.Add(Me.picTampering11, 24, 3)
        Me.tlpAlarm.Controls.Add(Me.picTampering10, 18, 3)
        Me.tlpAlarm.Controls.Add(Me.picTampering9, 12, 3)
        Me.tlpAlarm.Controls.Add(Me.picTampering8, 6, 3)
        Me.tlpAlarm.Controls.Add(Me.picTampering7, 24, 2)
        Me.tlpAlarm.Controls.Add(Me.picTampering6, 18, 2)
        Me.tlpAlarm.Controls.Add(Me.picTampering5, 12, 2)
        Me.tlpAlarm.Controls.Add(Me.picTampering4, 6, 2)
        Me.tlpAlarm.Controls.Add(Me.picTampering3, 24, 1)
        Me.tlpAlarm.Controls.Add(Me.picTampering2, 18, 1)
        Me.tlpAlarm.Controls.Add(Me.picTampering1, 12, 1)
        Me.tlpAlarm.Controls.Add(Me.picTampering0, 6, 1)
        Me.tlpAlarm.Controls.Add(Me.picAlarm0, 1, 1)
        Me.tlpAlarm.Controls.Add(Me.picAlarm4, 1, 2)
        Me.tlpAlarm.Controls.Add(Me.picAlarm8, 1, 3)
        Me.tlpAlarm.Controls.Add(Me.picAlarm12, 1, 4)
        Me.tlpAlarm.Controls.Add(Me.picAlarm1, 7, 1)
        Me.tlpAlarm.Controls.Add(Me.picAlarm5, 7, 2)
        Me.tlpAlarm.Controls.Add(Me.picAlarm9, 7, 3)
        Me.tlpAlarm.Controls.Add(Me.picAlarm13, 7, 4)
        Me.tlpAlarm.Controls.Add(Me.picAlarm2, 13, 1)
        Me.tlpAlarm.Controls.Add(Me.picAlarm6, 13, 2)
        Me.tlpAlarm.Controls.Add(Me.picAlarm10, 13, 3)
        Me.tlpAlarm.Controls.Add(Me.picAlarm14, 13, 4)
        Me.tlpAlarm.Controls.Add(Me.picAlarm3, 19, 1)
        Me.tlpAlarm.Controls.Add(Me.picAlarm7, 19, 2)
        Me.tlpAlarm.Controls.Add(Me.picAlarm11, 19, 3)
        Me.tlpAlarm.Controls.Add(Me.picAlarm15, 19, 4)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm0, 2, 1)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm4, 2, 2)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm8, 2, 3)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm12, 2, 4)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm1, 8, 1)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm5, 8, 2)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm9, 8, 3)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm13, 8, 4)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm2, 14, 1)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm6, 14, 2)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm10, 14, 3)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm14, 14, 4)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm3, 20, 1)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm7, 20, 2)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm11, 20, 3)
        Me.tlpAlarm.Controls.Add(Me.btnAlarm15, 20, 4)
        Me.tlpAlarm.Controls.Add(Me.picSensor0, 3, 1)
        Me.tlpAlarm.Controls.Add(Me.picMotion0, 4, 1)
        Me.tlpAlarm.Controls.Add(Me.picVloss0, 5, 1)
        Me.tlpAlarm.Controls.Add(Me.picSensor4, 3, 2)
        Me.tlpAlarm.Controls.Add(Me.picMotion4, 4, 2)
        Me.tlpAlarm.Controls.Add(Me.picVloss4, 5, 2)
        Me.tlpAlarm.Controls.Add(Me.picSensor8, 3, 3)
        Me.tlpAlarm.Controls.Add(Me.picMotion8, 4, 3)
        Me.tlpAlarm.Controls.Add(Me.picVloss8, 5, 3)
        Me.tlpAlarm.Controls.Add(Me.picSensor12, 3, 4)
        Me.tlpAlarm.Controls.Add(Me.picVloss12, 5, 4)
        Me.tlpAlarm.Controls.Add(Me.picMotion12, 4, 4)
        Me.tlpAlarm.Controls.Add(Me.picSensor1, 9, 1)
        Me.tlpAlarm.Controls.Add(Me.picMotion1, 10, 1)
        Me.tlpAlarm.Controls.Add(Me.picVloss1, 11, 1)
        Me.tlpAlarm.Controls.Add(Me.picSensor5, 9, 2)
        Me.tlpAlarm.Controls.Add(Me.picMotion5, 10, 2)
        Me.tlpAlarm.Controls.Add(Me.picVloss5, 11, 2)
        Me.tlpAlarm.Controls.Add(Me.picSensor9, 9, 3)
        Me.tlpAlarm.Controls.Add(Me.picMotion9, 10, 3)
        Me.tlpAlarm.Controls.Add(Me.picVloss9, 11, 3)
        Me.tlpAlarm.Controls.Add(Me.picSensor13, 9, 4)
        Me.tlpAlarm.Controls.Add(Me.picMotion13, 10, 4)
        Me.tlpAlarm.Controls.Add(Me.picVloss13, 11, 4)
        Me.tlpAlarm.Controls.Add(Me.picSensor2, 15, 1)
        Me.tlpAlarm.Controls.Add(Me.picMotion2, 16, 1)
        Me.tlpAlarm.Controls.Add(Me.picVloss2, 17, 1)
        Me.tlpAlarm.Controls.Add(Me.picSensor6, 15, 2)
        Me.tlpAlarm.Controls.Add(Me.picMotion6, 16, 2)
        Me.tlpAlarm.Controls.Add(Me.picVloss6, 17, 2)
        Me.tlpAlarm.Controls.Add(Me.picSensor10, 15, 3)
        Me.tlpAlarm.Controls.Add(Me.picMotion10, 16, 3)
        Me.tlpAlarm.Controls.Add(Me.picVloss10, 17, 3)
        Me.tlpAlarm.Controls.Add(Me.picSensor14, 15, 4)
        Me.tlpAlarm.Controls.Add(Me.picMotion14, 16, 4)
        Me.tlpAlarm.Controls.Add(Me.picVloss14, 17, 4)
        Me.tlpAlarm.Controls.Add(Me.picSensor3, 21, 1)
        Me.tlpAlarm.Controls.Add(Me.picMotion3, 22, 1)
        Me.tlpAlarm.Controls.Add(Me.picVloss3, 23, 1)
        Me.tlpAlarm.Controls.Add(Me.picSensor7, 21, 2)
        Me.tlpAlarm.Controls.Add(Me.picMotion7, 22, 2)
        Me.tlpAlarm.Controls.Add(Me.picVloss7, 23, 2)
        Me.tlpAlarm.Controls.Add(Me.picSensor11, 21, 3)
        Me.tlpAlarm.Controls.Add(Me.picMotion11, 22, 3)
        Me.tlpAlarm.Controls.Add(Me.picVloss11, 23, 3)
        Me.tlpAlarm.Controls.Add(Me.picSensor15, 21, 4)
        Me.tlpAlarm.Controls.Add(Me.picMotion15, 22, 4)
        Me.tlpAlarm.Controls.Add(Me.picVloss15, 23, 4)
        Me.tlpAlarm.Controls.Add(Me.picVloss18, 17, 5)
        Me.tlpAlarm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAlarm.Location = New System.Drawing.Point(3, 3)
        Me.tlpAlarm.Name = "tlpAlarm"
        Me.tlpAlarm.RowCount = 10
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.tlpAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpAlarm.Size = New System.Drawing.Size(604, 190)
        Me.tlpAlarm.TabIndex = 0
        '
        'picAlarm31
        '
        Me.picAlarm31.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm31.Location = New System.Drawing.Point(443, 179)
        Me.picAlarm31.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm31.Name = "picAlarm31"
        Me.picAlarm31.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm31.TabIndex = 2
        Me.picAlarm31.TabStop = False
        '
        'picAlarm30
        '
        Me.picAlarm30.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm30.Location = New System.Drawing.Point(296, 179)
        Me.picAlarm30.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm30.Name = "picAlarm30"
        Me.picAlarm30.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm30.TabIndex = 2
        Me.picAlarm30.TabStop = False
        '
        'picAlarm29
        '
        Me.picAlarm29.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm29.Location = New System.Drawing.Point(149, 179)
        Me.picAlarm29.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm29.Name = "picAlarm29"
        Me.picAlarm29.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm29.TabIndex = 2
        Me.picAlarm29.TabStop = False
        '
        'picAlarm28
        '
        Me.picAlarm28.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm28.Location = New System.Drawing.Point(2, 179)
        Me.picAlarm28.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm28.Name = "picAlarm28"
        Me.picAlarm28.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm28.TabIndex = 2
        Me.picAlarm28.TabStop = False
        '
        'picAlarm27
        '
        Me.picAlarm27.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm27.Location = New System.Drawing.Point(443, 179)
        Me.picAlarm27.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm27.Name = "picAlarm27"
        Me.picAlarm27.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm27.TabIndex = 2
        Me.picAlarm27.TabStop = False
        '
        'picAlarm26
        '
        Me.picAlarm26.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm26.Location = New System.Drawing.Point(296, 179)
        Me.picAlarm26.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm26.Name = "picAlarm26"
        Me.picAlarm26.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm26.TabIndex = 2
        Me.picAlarm26.TabStop = False
        '
        'picAlarm25
        '
        Me.picAlarm25.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm25.Location = New System.Drawing.Point(149, 179)
        Me.picAlarm25.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm25.Name = "picAlarm25"
        Me.picAlarm25.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm25.TabIndex = 2
        Me.picAlarm25.TabStop = False
        '
        'picAlarm24
        '
        Me.picAlarm24.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm24.Location = New System.Drawing.Point(2, 179)
        Me.picAlarm24.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm24.Name = "picAlarm24"
        Me.picAlarm24.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm24.TabIndex = 2
        Me.picAlarm24.TabStop = False
        '
        'picAlarm23
        '
        Me.picAlarm23.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm23.Location = New System.Drawing.Point(443, 179)
        Me.picAlarm23.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm23.Name = "picAlarm23"
        Me.picAlarm23.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm23.TabIndex = 2
        Me.picAlarm23.TabStop = False
        '
        'picAlarm22
        '
        Me.picAlarm22.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm22.Location = New System.Drawing.Point(296, 179)
        Me.picAlarm22.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm22.Name = "picAlarm22"
        Me.picAlarm22.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm22.TabIndex = 2
        Me.picAlarm22.TabStop = False
        '
        'picAlarm21
        '
        Me.picAlarm21.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm21.Location = New System.Drawing.Point(149, 179)
        Me.picAlarm21.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm21.Name = "picAlarm21"
        Me.picAlarm21.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm21.TabIndex = 2
        Me.picAlarm21.TabStop = False
        '
        'picAlarm20
        '
        Me.picAlarm20.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm20.Location = New System.Drawing.Point(2, 179)
        Me.picAlarm20.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm20.Name = "picAlarm20"
        Me.picAlarm20.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm20.TabIndex = 2
        Me.picAlarm20.TabStop = False
        '
        'picAlarm19
        '
        Me.picAlarm19.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm19.Location = New System.Drawing.Point(443, 179)
        Me.picAlarm19.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm19.Name = "picAlarm19"
        Me.picAlarm19.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm19.TabIndex = 2
        Me.picAlarm19.TabStop = False
        '
        'picAlarm18
        '
        Me.picAlarm18.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm18.Location = New System.Drawing.Point(296, 179)
        Me.picAlarm18.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm18.Name = "picAlarm18"
        Me.picAlarm18.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm18.TabIndex = 2
        Me.picAlarm18.TabStop = False
        '
        'picAlarm17
        '
        Me.picAlarm17.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm17.Location = New System.Drawing.Point(149, 179)
        Me.picAlarm17.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm17.Name = "picAlarm17"
        Me.picAlarm17.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm17.TabIndex = 2
        Me.picAlarm17.TabStop = False
        '
        'picAlarm16
        '
        Me.picAlarm16.BackgroundImage = Global.MiteTec.Net.My.Resources.Resources.light_gray
        Me.picAlarm16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm16.Location = New System.Drawing.Point(2, 179)
        Me.picAlarm16.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm16.Name = "picAlarm16"
        Me.picAlarm16.Size = New System.Drawing.Size(33, 1)
        Me.picAlarm16.TabIndex = 1
        Me.picAlarm16.TabStop = False
        '
        'picTampering31
        '
        Me.picTampering31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering31.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering31.Location = New System.Drawing.Point(576, 178)
        Me.picTampering31.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering31.Name = "picTampering31"
        Me.picTampering31.Size = New System.Drawing.Size(13, 1)
        Me.picTampering31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering31.TabIndex = 36
        Me.picTampering31.TabStop = False
        Me.picTampering31.Visible = False
        '
        'picTampering30
        '
        Me.picTampering30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering30.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering30.Location = New System.Drawing.Point(429, 178)
        Me.picTampering30.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering30.Name = "picTampering30"
        Me.picTampering30.Size = New System.Drawing.Size(13, 1)
        Me.picTampering30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering30.TabIndex = 36
        Me.picTampering30.TabStop = False
        Me.picTampering30.Visible = False
        '
        'picTampering29
        '
        Me.picTampering29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering29.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering29.Location = New System.Drawing.Point(282, 178)
        Me.picTampering29.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering29.Name = "picTampering29"
        Me.picTampering29.Size = New System.Drawing.Size(13, 1)
        Me.picTampering29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering29.TabIndex = 36
        Me.picTampering29.TabStop = False
        Me.picTampering29.Visible = False
        '
        'picTampering28
        '
        Me.picTampering28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering28.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering28.Location = New System.Drawing.Point(135, 178)
        Me.picTampering28.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering28.Name = "picTampering28"
        Me.picTampering28.Size = New System.Drawing.Size(13, 1)
        Me.picTampering28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering28.TabIndex = 36
        Me.picTampering28.TabStop = False
        Me.picTampering28.Visible = False
        '
        'picTampering27
        '
        Me.picTampering27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering27.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering27.Location = New System.Drawing.Point(576, 178)
        Me.picTampering27.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering27.Name = "picTampering27"
        Me.picTampering27.Size = New System.Drawing.Size(13, 1)
        Me.picTampering27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering27.TabIndex = 36
        Me.picTampering27.TabStop = False
        Me.picTampering27.Visible = False
        '
        'picTampering26
        '
        Me.picTampering26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering26.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering26.Location = New System.Drawing.Point(429, 178)
        Me.picTampering26.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering26.Name = "picTampering26"
        Me.picTampering26.Size = New System.Drawing.Size(13, 1)
        Me.picTampering26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering26.TabIndex = 36
        Me.picTampering26.TabStop = False
        Me.picTampering26.Visible = False
        '
        'picTampering25
        '
        Me.picTampering25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering25.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering25.Location = New System.Drawing.Point(282, 178)
        Me.picTampering25.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering25.Name = "picTampering25"
        Me.picTampering25.Size = New System.Drawing.Size(13, 1)
        Me.picTampering25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering25.TabIndex = 36
        Me.picTampering25.TabStop = False
        Me.picTampering25.Visible = False
        '
        'picTampering24
        '
        Me.picTampering24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering24.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering24.Location = New System.Drawing.Point(135, 178)
        Me.picTampering24.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering24.Name = "picTampering24"
        Me.picTampering24.Size = New System.Drawing.Size(13, 1)
        Me.picTampering24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering24.TabIndex = 36
        Me.picTampering24.TabStop = False
        Me.picTampering24.Visible = False
        '
        'picTampering23
        '
        Me.picTampering23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering23.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering23.Location = New System.Drawing.Point(576, 178)
        Me.picTampering23.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering23.Name = "picTampering23"
        Me.picTampering23.Size = New System.Drawing.Size(13, 1)
        Me.picTampering23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering23.TabIndex = 36
        Me.picTampering23.TabStop = False
        Me.picTampering23.Visible = False
        '
        'picTampering22
        '
        Me.picTampering22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering22.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering22.Location = New System.Drawing.Point(429, 178)
        Me.picTampering22.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering22.Name = "picTampering22"
        Me.picTampering22.Size = New System.Drawing.Size(13, 1)
        Me.picTampering22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering22.TabIndex = 36
        Me.picTampering22.TabStop = False
        Me.picTampering22.Visible = False
        '
        'picTampering21
        '
        Me.picTampering21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering21.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering21.Location = New System.Drawing.Point(282, 178)
        Me.picTampering21.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering21.Name = "picTampering21"
        Me.picTampering21.Size = New System.Drawing.Size(13, 1)
        Me.picTampering21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering21.TabIndex = 36
        Me.picTampering21.TabStop = False
        Me.picTampering21.Visible = False
        '
        'picTampering20
        '
        Me.picTampering20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering20.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering20.Location = New System.Drawing.Point(135, 178)
        Me.picTampering20.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering20.Name = "picTampering20"
        Me.picTampering20.Size = New System.Drawing.Size(13, 1)
        Me.picTampering20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering20.TabIndex = 36
        Me.picTampering20.TabStop = False
        Me.picTampering20.Visible = False
        '
        'picTampering19
        '
        Me.picTampering19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering19.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering19.Location = New System.Drawing.Point(576, 178)
        Me.picTampering19.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering19.Name = "picTampering19"
        Me.picTampering19.Size = New System.Drawing.Size(13, 1)
        Me.picTampering19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering19.TabIndex = 36
        Me.picTampering19.TabStop = False
        Me.picTampering19.Visible = False
        '
        'picTampering18
        '
        Me.picTampering18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering18.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering18.Location = New System.Drawing.Point(429, 178)
        Me.picTampering18.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering18.Name = "picTampering18"
        Me.picTampering18.Size = New System.Drawing.Size(13, 1)
        Me.picTampering18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering18.TabIndex = 36
        Me.picTampering18.TabStop = False
        Me.picTampering18.Visible = False
        '
        'picTampering17
        '
        Me.picTampering17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering17.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering17.Location = New System.Drawing.Point(282, 178)
        Me.picTampering17.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering17.Name = "picTampering17"
        Me.picTampering17.Size = New System.Drawing.Size(13, 1)
        Me.picTampering17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering17.TabIndex = 36
        Me.picTampering17.TabStop = False
        Me.picTampering17.Visible = False
        '
        'picTampering16
        '
        Me.picTampering16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering16.Image = Global.MiteTec.Net.My.Resources.Resources.Tampering32
        Me.picTampering16.Location = New System.Drawing.Point(135, 178)
        Me.picTampering16.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering16.Name = "picTampering16"
        Me.picTampering16.Size = New System.Drawing.Size(13, 1)
        Me.picTampering16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering16.TabIndex = 35
        Me.picTampering16.TabStop = False
        Me.picTampering16.Visible = False
        '
        'picVloss31
        '
        Me.picVloss31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss31.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss31.Location = New System.Drawing.Point(563, 178)
        Me.picVloss31.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss31.Name = "picVloss31"
        Me.picVloss31.Size = New System.Drawing.Size(13, 1)
        Me.picVloss31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss31.TabIndex = 36
        Me.picVloss31.TabStop = False
        Me.picVloss31.Visible = False
        '
        'picVloss30
        '
        Me.picVloss30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss30.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss30.Location = New System.Drawing.Point(416, 178)
        Me.picVloss30.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss30.Name = "picVloss30"
        Me.picVloss30.Size = New System.Drawing.Size(13, 1)
        Me.picVloss30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss30.TabIndex = 36
        Me.picVloss30.TabStop = False
        Me.picVloss30.Visible = False
        '
        'picVloss29
        '
        Me.picVloss29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss29.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss29.Location = New System.Drawing.Point(269, 178)
        Me.picVloss29.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss29.Name = "picVloss29"
        Me.picVloss29.Size = New System.Drawing.Size(13, 1)
        Me.picVloss29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss29.TabIndex = 36
        Me.picVloss29.TabStop = False
        Me.picVloss29.Visible = False
        '
        'picVloss28
        '
        Me.picVloss28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss28.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss28.Location = New System.Drawing.Point(122, 178)
        Me.picVloss28.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss28.Name = "picVloss28"
        Me.picVloss28.Size = New System.Drawing.Size(13, 1)
        Me.picVloss28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss28.TabIndex = 36
        Me.picVloss28.TabStop = False
        Me.picVloss28.Visible = False
        '
        'picVloss27
        '
        Me.picVloss27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss27.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss27.Location = New System.Drawing.Point(563, 178)
        Me.picVloss27.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss27.Name = "picVloss27"
        Me.picVloss27.Size = New System.Drawing.Size(13, 1)
        Me.picVloss27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss27.TabIndex = 36
        Me.picVloss27.TabStop = False
        Me.picVloss27.Visible = False
        '
        'picVloss26
        '
        Me.picVloss26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss26.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss26.Location = New System.Drawing.Point(416, 178)
        Me.picVloss26.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss26.Name = "picVloss26"
        Me.picVloss26.Size = New System.Drawing.Size(13, 1)
        Me.picVloss26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss26.TabIndex = 36
        Me.picVloss26.TabStop = False
        Me.picVloss26.Visible = False
        '
        'picVloss25
        '
        Me.picVloss25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss25.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss25.Location = New System.Drawing.Point(269, 178)
        Me.picVloss25.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss25.Name = "picVloss25"
        Me.picVloss25.Size = New System.Drawing.Size(13, 1)
        Me.picVloss25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss25.TabIndex = 36
        Me.picVloss25.TabStop = False
        Me.picVloss25.Visible = False
        '
        'picVloss24
        '
        Me.picVloss24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss24.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss24.Location = New System.Drawing.Point(122, 178)
        Me.picVloss24.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss24.Name = "picVloss24"
        Me.picVloss24.Size = New System.Drawing.Size(13, 1)
        Me.picVloss24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss24.TabIndex = 36
        Me.picVloss24.TabStop = False
        Me.picVloss24.Visible = False
        '
        'picVloss23
        '
        Me.picVloss23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss23.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss23.Location = New System.Drawing.Point(563, 178)
        Me.picVloss23.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss23.Name = "picVloss23"
        Me.picVloss23.Size = New System.Drawing.Size(13, 1)
        Me.picVloss23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss23.TabIndex = 36
        Me.picVloss23.TabStop = False
        Me.picVloss23.Visible = False
        '
        'picVloss22
        '
        Me.picVloss22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss22.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss22.Location = New System.Drawing.Point(416, 178)
        Me.picVloss22.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss22.Name = "picVloss22"
        Me.picVloss22.Size = New System.Drawing.Size(13, 1)
        Me.picVloss22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss22.TabIndex = 36
        Me.picVloss22.TabStop = False
        Me.picVloss22.Visible = False
        '
        'picVloss21
        '
        Me.picVloss21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss21.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss21.Location = New System.Drawing.Point(269, 178)
        Me.picVloss21.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss21.Name = "picVloss21"
        Me.picVloss21.Size = New System.Drawing.Size(13, 1)
        Me.picVloss21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss21.TabIndex = 36
        Me.picVloss21.TabStop = False
        Me.picVloss21.Visible = False
        '
        'picVloss20
        '
        Me.picVloss20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss20.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss20.Location = New System.Drawing.Point(122, 178)
        Me.picVloss20.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss20.Name = "picVloss20"
        Me.picVloss20.Size = New System.Drawing.Size(13, 1)
        Me.picVloss20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss20.TabIndex = 36
        Me.picVloss20.TabStop = False
        Me.picVloss20.Visible = False
        '
        'picVloss19
        '
        Me.picVloss19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss19.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss19.Location = New System.Drawing.Point(563, 178)
        Me.picVloss19.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss19.Name = "picVloss19"
        Me.picVloss19.Size = New System.Drawing.Size(13, 1)
        Me.picVloss19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss19.TabIndex = 36
        Me.picVloss19.TabStop = False
        Me.picVloss19.Visible = False
        '
        'picVloss17
        '
        Me.picVloss17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss17.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss17.Location = New System.Drawing.Point(269, 178)
        Me.picVloss17.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss17.Name = "picVloss17"
        Me.picVloss17.Size = New System.Drawing.Size(13, 1)
        Me.picVloss17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss17.TabIndex = 36
        Me.picVloss17.TabStop = False
        Me.picVloss17.Visible = False
        '
        'picVloss16
        '
        Me.picVloss16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picVloss16.Image = Global.MiteTec.Net.My.Resources.Resources.vloss32
        Me.picVloss16.Location = New System.Drawing.Point(122, 178)
        Me.picVloss16.Margin = New System.Windows.Forms.Padding(0)
        Me.picVloss16.Name = "picVloss16"
        Me.picVloss16.Size = New System.Drawing.Size(13, 1)
        Me.picVloss16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVloss16.TabIndex = 35
        Me.picVloss16.TabStop = False
        Me.picVloss16.Visible = False
        '
        'picMotion31
        '
        Me.picMotion31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion31.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion31.Location = New System.Drawing.Point(550, 178)
        Me.picMotion31.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion31.Name = "picMotion31"
        Me.picMotion31.Size = New System.Drawing.Size(13, 1)
        Me.picMotion31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion31.TabIndex = 35
        Me.picMotion31.TabStop = False
        Me.picMotion31.Visible = False
        '
        'picMotion30
        '
        Me.picMotion30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion30.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion30.Location = New System.Drawing.Point(403, 178)
        Me.picMotion30.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion30.Name = "picMotion30"
        Me.picMotion30.Size = New System.Drawing.Size(13, 1)
        Me.picMotion30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion30.TabIndex = 35
        Me.picMotion30.TabStop = False
        Me.picMotion30.Visible = False
        '
        'picMotion29
        '
        Me.picMotion29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion29.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion29.Location = New System.Drawing.Point(256, 178)
        Me.picMotion29.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion29.Name = "picMotion29"
        Me.picMotion29.Size = New System.Drawing.Size(13, 1)
        Me.picMotion29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion29.TabIndex = 35
        Me.picMotion29.TabStop = False
        Me.picMotion29.Visible = False
        '
        'picMotion28
        '
        Me.picMotion28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion28.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion28.Location = New System.Drawing.Point(109, 178)
        Me.picMotion28.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion28.Name = "picMotion28"
        Me.picMotion28.Size = New System.Drawing.Size(13, 1)
        Me.picMotion28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion28.TabIndex = 35
        Me.picMotion28.TabStop = False
        Me.picMotion28.Visible = False
        '
        'picMotion27
        '
        Me.picMotion27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion27.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion27.Location = New System.Drawing.Point(550, 178)
        Me.picMotion27.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion27.Name = "picMotion27"
        Me.picMotion27.Size = New System.Drawing.Size(13, 1)
        Me.picMotion27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion27.TabIndex = 35
        Me.picMotion27.TabStop = False
        Me.picMotion27.Visible = False
        '
        'picMotion26
        '
        Me.picMotion26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion26.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion26.Location = New System.Drawing.Point(403, 178)
        Me.picMotion26.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion26.Name = "picMotion26"
        Me.picMotion26.Size = New System.Drawing.Size(13, 1)
        Me.picMotion26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion26.TabIndex = 35
        Me.picMotion26.TabStop = False
        Me.picMotion26.Visible = False
        '
        'picMotion25
        '
        Me.picMotion25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion25.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion25.Location = New System.Drawing.Point(256, 178)
        Me.picMotion25.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion25.Name = "picMotion25"
        Me.picMotion25.Size = New System.Drawing.Size(13, 1)
        Me.picMotion25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion25.TabIndex = 35
        Me.picMotion25.TabStop = False
        Me.picMotion25.Visible = False
        '
        'picMotion24
        '
        Me.picMotion24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion24.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion24.Location = New System.Drawing.Point(109, 178)
        Me.picMotion24.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion24.Name = "picMotion24"
        Me.picMotion24.Size = New System.Drawing.Size(13, 1)
        Me.picMotion24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion24.TabIndex = 35
        Me.picMotion24.TabStop = False
        Me.picMotion24.Visible = False
        '
        'picMotion23
        '
        Me.picMotion23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion23.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion23.Location = New System.Drawing.Point(550, 178)
        Me.picMotion23.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion23.Name = "picMotion23"
        Me.picMotion23.Size = New System.Drawing.Size(13, 1)
        Me.picMotion23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion23.TabIndex = 35
        Me.picMotion23.TabStop = False
        Me.picMotion23.Visible = False
        '
        'picMotion22
        '
        Me.picMotion22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion22.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion22.Location = New System.Drawing.Point(403, 178)
        Me.picMotion22.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion22.Name = "picMotion22"
        Me.picMotion22.Size = New System.Drawing.Size(13, 1)
        Me.picMotion22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion22.TabIndex = 35
        Me.picMotion22.TabStop = False
        Me.picMotion22.Visible = False
        '
        'picMotion21
        '
        Me.picMotion21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion21.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion21.Location = New System.Drawing.Point(256, 178)
        Me.picMotion21.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion21.Name = "picMotion21"
        Me.picMotion21.Size = New System.Drawing.Size(13, 1)
        Me.picMotion21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion21.TabIndex = 35
        Me.picMotion21.TabStop = False
        Me.picMotion21.Visible = False
        '
        'picMotion20
        '
        Me.picMotion20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion20.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion20.Location = New System.Drawing.Point(109, 178)
        Me.picMotion20.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion20.Name = "picMotion20"
        Me.picMotion20.Size = New System.Drawing.Size(13, 1)
        Me.picMotion20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion20.TabIndex = 35
        Me.picMotion20.TabStop = False
        Me.picMotion20.Visible = False
        '
        'picMotion19
        '
        Me.picMotion19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion19.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion19.Location = New System.Drawing.Point(550, 178)
        Me.picMotion19.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion19.Name = "picMotion19"
        Me.picMotion19.Size = New System.Drawing.Size(13, 1)
        Me.picMotion19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion19.TabIndex = 35
        Me.picMotion19.TabStop = False
        Me.picMotion19.Visible = False
        '
        'picMotion18
        '
        Me.picMotion18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion18.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion18.Location = New System.Drawing.Point(403, 178)
        Me.picMotion18.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion18.Name = "picMotion18"
        Me.picMotion18.Size = New System.Drawing.Size(13, 1)
        Me.picMotion18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion18.TabIndex = 35
        Me.picMotion18.TabStop = False
        Me.picMotion18.Visible = False
        '
        'picMotion17
        '
        Me.picMotion17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion17.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion17.Location = New System.Drawing.Point(256, 178)
        Me.picMotion17.Margin = New System.Windows.Forms.Padding(0)
        Me.picMotion17.Name = "picMotion17"
        Me.picMotion17.Size = New System.Drawing.Size(13, 1)
        Me.picMotion17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion17.TabIndex = 35
        Me.picMotion17.TabStop = False
        Me.picMotion17.Visible = False
        '
        'picMotion16
        '
        Me.picMotion16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMotion16.Image = Global.MiteTec.Net.My.Resources.Resources.motion32
        Me.picMotion16.Location = New System.Drawing.Point(109, 178)
        Me.picMotion16.Margin = New System.Windows.Forms.Padding(0)
    End Sub

End Class
