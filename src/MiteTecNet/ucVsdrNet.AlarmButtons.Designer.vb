Partial Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVsdrNet))
        '
        'picMotion16
        '
        Me.picMotion16.Name = "picMotion16"
        Me.picMotion16.Size = New System.Drawing.Size(13, 1)
        Me.picMotion16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMotion16.TabIndex = 34
        Me.picMotion16.TabStop = False
        Me.picMotion16.Visible = False
        '
        'picSensor31
        '
        Me.picSensor31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor31.Image = My.Resources.Resources.Event32
        Me.picSensor31.Location = New System.Drawing.Point(537, 178)
        Me.picSensor31.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor31.Name = "picSensor31"
        Me.picSensor31.Size = New System.Drawing.Size(13, 1)
        Me.picSensor31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor31.TabIndex = 34
        Me.picSensor31.TabStop = False
        Me.picSensor31.Visible = False
        '
        'picSensor30
        '
        Me.picSensor30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor30.Image = My.Resources.Resources.Event32
        Me.picSensor30.Location = New System.Drawing.Point(390, 178)
        Me.picSensor30.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor30.Name = "picSensor30"
        Me.picSensor30.Size = New System.Drawing.Size(13, 1)
        Me.picSensor30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor30.TabIndex = 34
        Me.picSensor30.TabStop = False
        Me.picSensor30.Visible = False
        '
        'picSensor29
        '
        Me.picSensor29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor29.Image = My.Resources.Resources.Event32
        Me.picSensor29.Location = New System.Drawing.Point(243, 178)
        Me.picSensor29.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor29.Name = "picSensor29"
        Me.picSensor29.Size = New System.Drawing.Size(13, 1)
        Me.picSensor29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor29.TabIndex = 34
        Me.picSensor29.TabStop = False
        Me.picSensor29.Visible = False
        '
        'picSensor28
        '
        Me.picSensor28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor28.Image = My.Resources.Resources.Event32
        Me.picSensor28.Location = New System.Drawing.Point(96, 178)
        Me.picSensor28.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor28.Name = "picSensor28"
        Me.picSensor28.Size = New System.Drawing.Size(13, 1)
        Me.picSensor28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor28.TabIndex = 34
        Me.picSensor28.TabStop = False
        Me.picSensor28.Visible = False
        '
        'picSensor27
        '
        Me.picSensor27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor27.Image = My.Resources.Resources.Event32
        Me.picSensor27.Location = New System.Drawing.Point(537, 178)
        Me.picSensor27.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor27.Name = "picSensor27"
        Me.picSensor27.Size = New System.Drawing.Size(13, 1)
        Me.picSensor27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor27.TabIndex = 34
        Me.picSensor27.TabStop = False
        Me.picSensor27.Visible = False
        '
        'picSensor26
        '
        Me.picSensor26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor26.Image = My.Resources.Resources.Event32
        Me.picSensor26.Location = New System.Drawing.Point(390, 178)
        Me.picSensor26.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor26.Name = "picSensor26"
        Me.picSensor26.Size = New System.Drawing.Size(13, 1)
        Me.picSensor26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor26.TabIndex = 34
        Me.picSensor26.TabStop = False
        Me.picSensor26.Visible = False
        '
        'picSensor25
        '
        Me.picSensor25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor25.Image = My.Resources.Resources.Event32
        Me.picSensor25.Location = New System.Drawing.Point(243, 178)
        Me.picSensor25.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor25.Name = "picSensor25"
        Me.picSensor25.Size = New System.Drawing.Size(13, 1)
        Me.picSensor25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor25.TabIndex = 34
        Me.picSensor25.TabStop = False
        Me.picSensor25.Visible = False
        '
        'picSensor24
        '
        Me.picSensor24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor24.Image = My.Resources.Resources.Event32
        Me.picSensor24.Location = New System.Drawing.Point(96, 178)
        Me.picSensor24.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor24.Name = "picSensor24"
        Me.picSensor24.Size = New System.Drawing.Size(13, 1)
        Me.picSensor24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor24.TabIndex = 34
        Me.picSensor24.TabStop = False
        Me.picSensor24.Visible = False
        '
        'picSensor23
        '
        Me.picSensor23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor23.Image = My.Resources.Resources.Event32
        Me.picSensor23.Location = New System.Drawing.Point(537, 178)
        Me.picSensor23.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor23.Name = "picSensor23"
        Me.picSensor23.Size = New System.Drawing.Size(13, 1)
        Me.picSensor23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor23.TabIndex = 34
        Me.picSensor23.TabStop = False
        Me.picSensor23.Visible = False
        '
        'picSensor22
        '
        Me.picSensor22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor22.Image = My.Resources.Resources.Event32
        Me.picSensor22.Location = New System.Drawing.Point(390, 178)
        Me.picSensor22.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor22.Name = "picSensor22"
        Me.picSensor22.Size = New System.Drawing.Size(13, 1)
        Me.picSensor22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor22.TabIndex = 34
        Me.picSensor22.TabStop = False
        Me.picSensor22.Visible = False
        '
        'picSensor21
        '
        Me.picSensor21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor21.Image = My.Resources.Resources.Event32
        Me.picSensor21.Location = New System.Drawing.Point(243, 178)
        Me.picSensor21.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor21.Name = "picSensor21"
        Me.picSensor21.Size = New System.Drawing.Size(13, 1)
        Me.picSensor21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor21.TabIndex = 34
        Me.picSensor21.TabStop = False
        Me.picSensor21.Visible = False
        '
        'picSensor20
        '
        Me.picSensor20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor20.Image = My.Resources.Resources.Event32
        Me.picSensor20.Location = New System.Drawing.Point(96, 178)
        Me.picSensor20.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor20.Name = "picSensor20"
        Me.picSensor20.Size = New System.Drawing.Size(13, 1)
        Me.picSensor20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor20.TabIndex = 34
        Me.picSensor20.TabStop = False
        Me.picSensor20.Visible = False
        '
        'picSensor19
        '
        Me.picSensor19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor19.Image = My.Resources.Resources.Event32
        Me.picSensor19.Location = New System.Drawing.Point(537, 178)
        Me.picSensor19.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor19.Name = "picSensor19"
        Me.picSensor19.Size = New System.Drawing.Size(13, 1)
        Me.picSensor19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor19.TabIndex = 34
        Me.picSensor19.TabStop = False
        Me.picSensor19.Visible = False
        '
        'picSensor18
        '
        Me.picSensor18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor18.Image = My.Resources.Resources.Event32
        Me.picSensor18.Location = New System.Drawing.Point(390, 178)
        Me.picSensor18.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor18.Name = "picSensor18"
        Me.picSensor18.Size = New System.Drawing.Size(13, 1)
        Me.picSensor18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor18.TabIndex = 34
        Me.picSensor18.TabStop = False
        Me.picSensor18.Visible = False
        '
        'picSensor17
        '
        Me.picSensor17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor17.Image = My.Resources.Resources.Event32
        Me.picSensor17.Location = New System.Drawing.Point(243, 178)
        Me.picSensor17.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor17.Name = "picSensor17"
        Me.picSensor17.Size = New System.Drawing.Size(13, 1)
        Me.picSensor17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor17.TabIndex = 34
        Me.picSensor17.TabStop = False
        Me.picSensor17.Visible = False
        '
        'picSensor16
        '
        Me.picSensor16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSensor16.Image = My.Resources.Resources.Event32
        Me.picSensor16.Location = New System.Drawing.Point(96, 178)
        Me.picSensor16.Margin = New System.Windows.Forms.Padding(0)
        Me.picSensor16.Name = "picSensor16"
        Me.picSensor16.Size = New System.Drawing.Size(13, 1)
        Me.picSensor16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSensor16.TabIndex = 33
        Me.picSensor16.TabStop = False
        Me.picSensor16.Visible = False
        '
        'btnAlarm31
        '
        Me.btnAlarm31.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm31.Location = New System.Drawing.Point(478, 179)
        Me.btnAlarm31.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm31.Name = "btnAlarm31"
        Me.btnAlarm31.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm31.TabIndex = 18
        Me.btnAlarm31.Text = "Alarm32"
        Me.btnAlarm31.UseVisualStyleBackColor = False
        Me.btnAlarm31.Visible = False
        '
        'btnAlarm30
        '
        Me.btnAlarm30.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm30.Location = New System.Drawing.Point(331, 179)
        Me.btnAlarm30.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm30.Name = "btnAlarm30"
        Me.btnAlarm30.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm30.TabIndex = 18
        Me.btnAlarm30.Text = "Alarm31"
        Me.btnAlarm30.UseVisualStyleBackColor = False
        Me.btnAlarm30.Visible = False
        '
        'btnAlarm29
        '
        Me.btnAlarm29.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm29.Location = New System.Drawing.Point(184, 179)
        Me.btnAlarm29.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm29.Name = "btnAlarm29"
        Me.btnAlarm29.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm29.TabIndex = 18
        Me.btnAlarm29.Text = "Alarm30"
        Me.btnAlarm29.UseVisualStyleBackColor = False
        Me.btnAlarm29.Visible = False
        '
        'btnAlarm28
        '
        Me.btnAlarm28.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm28.Location = New System.Drawing.Point(37, 179)
        Me.btnAlarm28.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm28.Name = "btnAlarm28"
        Me.btnAlarm28.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm28.TabIndex = 18
        Me.btnAlarm28.Text = "Alarm29"
        Me.btnAlarm28.UseVisualStyleBackColor = False
        Me.btnAlarm28.Visible = False
        '
        'btnAlarm27
        '
        Me.btnAlarm27.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm27.Location = New System.Drawing.Point(478, 179)
        Me.btnAlarm27.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm27.Name = "btnAlarm27"
        Me.btnAlarm27.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm27.TabIndex = 18
        Me.btnAlarm27.Text = "Alarm28"
        Me.btnAlarm27.UseVisualStyleBackColor = False
        Me.btnAlarm27.Visible = False
        '
        'btnAlarm26
        '
        Me.btnAlarm26.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm26.Location = New System.Drawing.Point(331, 179)
        Me.btnAlarm26.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm26.Name = "btnAlarm26"
        Me.btnAlarm26.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm26.TabIndex = 18
        Me.btnAlarm26.Text = "Alarm27"
        Me.btnAlarm26.UseVisualStyleBackColor = False
        Me.btnAlarm26.Visible = False
        '
        'btnAlarm25
        '
        Me.btnAlarm25.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm25.Location = New System.Drawing.Point(184, 179)
        Me.btnAlarm25.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm25.Name = "btnAlarm25"
        Me.btnAlarm25.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm25.TabIndex = 18
        Me.btnAlarm25.Text = "Alarm26"
        Me.btnAlarm25.UseVisualStyleBackColor = False
        Me.btnAlarm25.Visible = False
        '
        'btnAlarm24
        '
        Me.btnAlarm24.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm24.Location = New System.Drawing.Point(37, 179)
        Me.btnAlarm24.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm24.Name = "btnAlarm24"
        Me.btnAlarm24.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm24.TabIndex = 18
        Me.btnAlarm24.Text = "Alarm25"
        Me.btnAlarm24.UseVisualStyleBackColor = False
        Me.btnAlarm24.Visible = False
        '
        'btnAlarm23
        '
        Me.btnAlarm23.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm23.Location = New System.Drawing.Point(478, 179)
        Me.btnAlarm23.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm23.Name = "btnAlarm23"
        Me.btnAlarm23.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm23.TabIndex = 18
        Me.btnAlarm23.Text = "Alarm24"
        Me.btnAlarm23.UseVisualStyleBackColor = False
        Me.btnAlarm23.Visible = False
        '
        'btnAlarm22
        '
        Me.btnAlarm22.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm22.Location = New System.Drawing.Point(331, 179)
        Me.btnAlarm22.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm22.Name = "btnAlarm22"
        Me.btnAlarm22.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm22.TabIndex = 18
        Me.btnAlarm22.Text = "Alarm23"
        Me.btnAlarm22.UseVisualStyleBackColor = False
        Me.btnAlarm22.Visible = False
        '
        'btnAlarm21
        '
        Me.btnAlarm21.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm21.Location = New System.Drawing.Point(184, 179)
        Me.btnAlarm21.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm21.Name = "btnAlarm21"
        Me.btnAlarm21.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm21.TabIndex = 18
        Me.btnAlarm21.Text = "Alarm22"
        Me.btnAlarm21.UseVisualStyleBackColor = False
        Me.btnAlarm21.Visible = False
        '
        'btnAlarm20
        '
        Me.btnAlarm20.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm20.Location = New System.Drawing.Point(37, 179)
        Me.btnAlarm20.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm20.Name = "btnAlarm20"
        Me.btnAlarm20.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm20.TabIndex = 18
        Me.btnAlarm20.Text = "Alarm21"
        Me.btnAlarm20.UseVisualStyleBackColor = False
        Me.btnAlarm20.Visible = False
        '
        'btnAlarm19
        '
        Me.btnAlarm19.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm19.Location = New System.Drawing.Point(478, 179)
        Me.btnAlarm19.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm19.Name = "btnAlarm19"
        Me.btnAlarm19.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm19.TabIndex = 18
        Me.btnAlarm19.Text = "Alarm20"
        Me.btnAlarm19.UseVisualStyleBackColor = False
        Me.btnAlarm19.Visible = False
        '
        'btnAlarm18
        '
        Me.btnAlarm18.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm18.Location = New System.Drawing.Point(331, 179)
        Me.btnAlarm18.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm18.Name = "btnAlarm18"
        Me.btnAlarm18.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm18.TabIndex = 18
        Me.btnAlarm18.Text = "Alarm19"
        Me.btnAlarm18.UseVisualStyleBackColor = False
        Me.btnAlarm18.Visible = False
        '
        'btnAlarm17
        '
        Me.btnAlarm17.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm17.Location = New System.Drawing.Point(184, 179)
        Me.btnAlarm17.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm17.Name = "btnAlarm17"
        Me.btnAlarm17.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm17.TabIndex = 18
        Me.btnAlarm17.Text = "Alarm18"
        Me.btnAlarm17.UseVisualStyleBackColor = False
        Me.btnAlarm17.Visible = False
        '
        'btnAlarm16
        '
        Me.btnAlarm16.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm16.Location = New System.Drawing.Point(37, 179)
        Me.btnAlarm16.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm16.Name = "btnAlarm16"
        Me.btnAlarm16.Size = New System.Drawing.Size(58, 1)
        Me.btnAlarm16.TabIndex = 17
        Me.btnAlarm16.Text = "Alarm17"
        Me.btnAlarm16.UseVisualStyleBackColor = False
        Me.btnAlarm16.Visible = False
        '
        'picTampering15
        '
        Me.picTampering15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering15.Image = My.Resources.Resources.Tampering32
        Me.picTampering15.Location = New System.Drawing.Point(576, 136)
        Me.picTampering15.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering15.Name = "picTampering15"
        Me.picTampering15.Size = New System.Drawing.Size(13, 42)
        Me.picTampering15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering15.TabIndex = 33
        Me.picTampering15.TabStop = False
        Me.picTampering15.Visible = False
        '
        'picTampering14
        '
        Me.picTampering14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering14.Image = My.Resources.Resources.Tampering32
        Me.picTampering14.Location = New System.Drawing.Point(429, 136)
        Me.picTampering14.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering14.Name = "picTampering14"
        Me.picTampering14.Size = New System.Drawing.Size(13, 42)
        Me.picTampering14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering14.TabIndex = 34
        Me.picTampering14.TabStop = False
        Me.picTampering14.Visible = False
        '
        'picTampering13
        '
        Me.picTampering13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering13.Image = My.Resources.Resources.Tampering32
        Me.picTampering13.Location = New System.Drawing.Point(282, 136)
        Me.picTampering13.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering13.Name = "picTampering13"
        Me.picTampering13.Size = New System.Drawing.Size(13, 42)
        Me.picTampering13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering13.TabIndex = 34
        Me.picTampering13.TabStop = False
        Me.picTampering13.Visible = False
        '
        'picTampering12
        '
        Me.picTampering12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering12.Image = My.Resources.Resources.Tampering32
        Me.picTampering12.Location = New System.Drawing.Point(135, 136)
        Me.picTampering12.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering12.Name = "picTampering12"
        Me.picTampering12.Size = New System.Drawing.Size(13, 42)
        Me.picTampering12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering12.TabIndex = 34
        Me.picTampering12.TabStop = False
        Me.picTampering12.Visible = False
        '
        'picTampering11
        '
        Me.picTampering11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering11.Image = My.Resources.Resources.Tampering32
        Me.picTampering11.Location = New System.Drawing.Point(576, 94)
        Me.picTampering11.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering11.Name = "picTampering11"
        Me.picTampering11.Size = New System.Drawing.Size(13, 42)
        Me.picTampering11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering11.TabIndex = 34
        Me.picTampering11.TabStop = False
        Me.picTampering11.Visible = False
        '
        'picTampering10
        '
        Me.picTampering10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering10.Image = My.Resources.Resources.Tampering32
        Me.picTampering10.Location = New System.Drawing.Point(429, 94)
        Me.picTampering10.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering10.Name = "picTampering10"
        Me.picTampering10.Size = New System.Drawing.Size(13, 42)
        Me.picTampering10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering10.TabIndex = 34
        Me.picTampering10.TabStop = False
        Me.picTampering10.Visible = False
        '
        'picTampering9
        '
        Me.picTampering9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering9.Image = My.Resources.Resources.Tampering32
        Me.picTampering9.Location = New System.Drawing.Point(282, 94)
        Me.picTampering9.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering9.Name = "picTampering9"
        Me.picTampering9.Size = New System.Drawing.Size(13, 42)
        Me.picTampering9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering9.TabIndex = 34
        Me.picTampering9.TabStop = False
        Me.picTampering9.Visible = False
        '
        'picTampering8
        '
        Me.picTampering8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering8.Image = My.Resources.Resources.Tampering32
        Me.picTampering8.Location = New System.Drawing.Point(135, 94)
        Me.picTampering8.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering8.Name = "picTampering8"
        Me.picTampering8.Size = New System.Drawing.Size(13, 42)
        Me.picTampering8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering8.TabIndex = 34
        Me.picTampering8.TabStop = False
        Me.picTampering8.Visible = False
        '
        'picTampering7
        '
        Me.picTampering7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering7.Image = My.Resources.Resources.Tampering32
        Me.picTampering7.Location = New System.Drawing.Point(576, 52)
        Me.picTampering7.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering7.Name = "picTampering7"
        Me.picTampering7.Size = New System.Drawing.Size(13, 42)
        Me.picTampering7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering7.TabIndex = 34
        Me.picTampering7.TabStop = False
        Me.picTampering7.Visible = False
        '
        'picTampering6
        '
        Me.picTampering6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering6.Image = My.Resources.Resources.Tampering32
        Me.picTampering6.Location = New System.Drawing.Point(429, 52)
        Me.picTampering6.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering6.Name = "picTampering6"
        Me.picTampering6.Size = New System.Drawing.Size(13, 42)
        Me.picTampering6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering6.TabIndex = 34
        Me.picTampering6.TabStop = False
        Me.picTampering6.Visible = False
        '
        'picTampering5
        '
        Me.picTampering5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering5.Image = My.Resources.Resources.Tampering32
        Me.picTampering5.Location = New System.Drawing.Point(282, 52)
        Me.picTampering5.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering5.Name = "picTampering5"
        Me.picTampering5.Size = New System.Drawing.Size(13, 42)
        Me.picTampering5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering5.TabIndex = 34
        Me.picTampering5.TabStop = False
        Me.picTampering5.Visible = False
        '
        'picTampering4
        '
        Me.picTampering4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering4.Image = My.Resources.Resources.Tampering32
        Me.picTampering4.Location = New System.Drawing.Point(135, 52)
        Me.picTampering4.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering4.Name = "picTampering4"
        Me.picTampering4.Size = New System.Drawing.Size(13, 42)
        Me.picTampering4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering4.TabIndex = 34
        Me.picTampering4.TabStop = False
        Me.picTampering4.Visible = False
        '
        'picTampering3
        '
        Me.picTampering3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering3.Image = My.Resources.Resources.Tampering32
        Me.picTampering3.Location = New System.Drawing.Point(576, 10)
        Me.picTampering3.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering3.Name = "picTampering3"
        Me.picTampering3.Size = New System.Drawing.Size(13, 42)
        Me.picTampering3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering3.TabIndex = 34
        Me.picTampering3.TabStop = False
        Me.picTampering3.Visible = False
        '
        'picTampering2
        '
        Me.picTampering2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering2.Image = My.Resources.Resources.Tampering32
        Me.picTampering2.Location = New System.Drawing.Point(429, 10)
        Me.picTampering2.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering2.Name = "picTampering2"
        Me.picTampering2.Size = New System.Drawing.Size(13, 42)
        Me.picTampering2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering2.TabIndex = 34
        Me.picTampering2.TabStop = False
        Me.picTampering2.Visible = False
        '
        'picTampering1
        '
        Me.picTampering1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering1.Image = My.Resources.Resources.Tampering32
        Me.picTampering1.Location = New System.Drawing.Point(282, 10)
        Me.picTampering1.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering1.Name = "picTampering1"
        Me.picTampering1.Size = New System.Drawing.Size(13, 42)
        Me.picTampering1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering1.TabIndex = 34
        Me.picTampering1.TabStop = False
        Me.picTampering1.Visible = False
        '
        'picTampering0
        '
        Me.picTampering0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTampering0.Image = My.Resources.Resources.Tampering32
        Me.picTampering0.Location = New System.Drawing.Point(135, 10)
        Me.picTampering0.Margin = New System.Windows.Forms.Padding(0)
        Me.picTampering0.Name = "picTampering0"
        Me.picTampering0.Size = New System.Drawing.Size(13, 42)
        Me.picTampering0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTampering0.TabIndex = 34
        Me.picTampering0.TabStop = False
        Me.picTampering0.Visible = False
        '
        'picAlarm0
        '
        Me.picAlarm0.BackgroundImage = My.Resources.Resources.light_gray
        Me.picAlarm0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm0.Location = New System.Drawing.Point(2, 11)
        Me.picAlarm0.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm0.Name = "picAlarm0"
        Me.picAlarm0.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm0.TabIndex = 0
        Me.picAlarm0.TabStop = False
        '
        'picAlarm4
        '
        Me.picAlarm4.BackgroundImage = CType(resources.GetObject("picAlarm4.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm4.Location = New System.Drawing.Point(2, 53)
        Me.picAlarm4.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm4.Name = "picAlarm4"
        Me.picAlarm4.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm4.TabIndex = 1
        Me.picAlarm4.TabStop = False
        '
        'picAlarm8
        '
        Me.picAlarm8.BackgroundImage = CType(resources.GetObject("picAlarm8.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm8.Location = New System.Drawing.Point(2, 95)
        Me.picAlarm8.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm8.Name = "picAlarm8"
        Me.picAlarm8.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm8.TabIndex = 2
        Me.picAlarm8.TabStop = False
        '
        'picAlarm12
        '
        Me.picAlarm12.BackgroundImage = CType(resources.GetObject("picAlarm12.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm12.Location = New System.Drawing.Point(2, 137)
        Me.picAlarm12.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm12.Name = "picAlarm12"
        Me.picAlarm12.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm12.TabIndex = 3
        Me.picAlarm12.TabStop = False
        '
        'picAlarm1
        '
        Me.picAlarm1.BackgroundImage = CType(resources.GetObject("picAlarm1.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm1.Location = New System.Drawing.Point(149, 11)
        Me.picAlarm1.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm1.Name = "picAlarm1"
        Me.picAlarm1.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm1.TabIndex = 4
        Me.picAlarm1.TabStop = False
        '
        'picAlarm5
        '
        Me.picAlarm5.BackgroundImage = CType(resources.GetObject("picAlarm5.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm5.Location = New System.Drawing.Point(149, 53)
        Me.picAlarm5.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm5.Name = "picAlarm5"
        Me.picAlarm5.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm5.TabIndex = 5
        Me.picAlarm5.TabStop = False
        '
        'picAlarm9
        '
        Me.picAlarm9.BackgroundImage = CType(resources.GetObject("picAlarm9.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm9.Location = New System.Drawing.Point(149, 95)
        Me.picAlarm9.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm9.Name = "picAlarm9"
        Me.picAlarm9.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm9.TabIndex = 6
        Me.picAlarm9.TabStop = False
        '
        'picAlarm13
        '
        Me.picAlarm13.BackgroundImage = CType(resources.GetObject("picAlarm13.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm13.Location = New System.Drawing.Point(149, 137)
        Me.picAlarm13.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm13.Name = "picAlarm13"
        Me.picAlarm13.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm13.TabIndex = 7
        Me.picAlarm13.TabStop = False
        '
        'picAlarm2
        '
        Me.picAlarm2.BackgroundImage = CType(resources.GetObject("picAlarm2.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm2.Location = New System.Drawing.Point(296, 11)
        Me.picAlarm2.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm2.Name = "picAlarm2"
        Me.picAlarm2.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm2.TabIndex = 8
        Me.picAlarm2.TabStop = False
        '
        'picAlarm6
        '
        Me.picAlarm6.BackgroundImage = CType(resources.GetObject("picAlarm6.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm6.Location = New System.Drawing.Point(296, 53)
        Me.picAlarm6.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm6.Name = "picAlarm6"
        Me.picAlarm6.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm6.TabIndex = 9
        Me.picAlarm6.TabStop = False
        '
        'picAlarm10
        '
        Me.picAlarm10.BackgroundImage = CType(resources.GetObject("picAlarm10.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm10.Location = New System.Drawing.Point(296, 95)
        Me.picAlarm10.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm10.Name = "picAlarm10"
        Me.picAlarm10.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm10.TabIndex = 10
        Me.picAlarm10.TabStop = False
        '
        'picAlarm14
        '
        Me.picAlarm14.BackgroundImage = CType(resources.GetObject("picAlarm14.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm14.Location = New System.Drawing.Point(296, 137)
        Me.picAlarm14.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm14.Name = "picAlarm14"
        Me.picAlarm14.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm14.TabIndex = 11
        Me.picAlarm14.TabStop = False
        '
        'picAlarm3
        '
        Me.picAlarm3.BackgroundImage = CType(resources.GetObject("picAlarm3.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm3.Location = New System.Drawing.Point(443, 11)
        Me.picAlarm3.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm3.Name = "picAlarm3"
        Me.picAlarm3.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm3.TabIndex = 12
        Me.picAlarm3.TabStop = False
        '
        'picAlarm7
        '
        Me.picAlarm7.BackgroundImage = CType(resources.GetObject("picAlarm7.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm7.Location = New System.Drawing.Point(443, 53)
        Me.picAlarm7.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm7.Name = "picAlarm7"
        Me.picAlarm7.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm7.TabIndex = 13
        Me.picAlarm7.TabStop = False
        '
        'picAlarm11
        '
        Me.picAlarm11.BackgroundImage = CType(resources.GetObject("picAlarm11.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm11.Location = New System.Drawing.Point(443, 95)
        Me.picAlarm11.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm11.Name = "picAlarm11"
        Me.picAlarm11.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm11.TabIndex = 14
        Me.picAlarm11.TabStop = False
        '
        'picAlarm15
        '
        Me.picAlarm15.BackgroundImage = CType(resources.GetObject("picAlarm15.BackgroundImage"), System.Drawing.Image)
        Me.picAlarm15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picAlarm15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAlarm15.Location = New System.Drawing.Point(443, 137)
        Me.picAlarm15.Margin = New System.Windows.Forms.Padding(1)
        Me.picAlarm15.Name = "picAlarm15"
        Me.picAlarm15.Size = New System.Drawing.Size(33, 40)
        Me.picAlarm15.TabIndex = 15
        Me.picAlarm15.TabStop = False
        '
        'btnAlarm0
        '
        Me.btnAlarm0.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm0.Location = New System.Drawing.Point(37, 11)
        Me.btnAlarm0.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm0.Name = "btnAlarm0"
        Me.btnAlarm0.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm0.TabIndex = 16
        Me.btnAlarm0.Text = "Alarm1"
        Me.btnAlarm0.UseVisualStyleBackColor = False
        '
        'btnAlarm4
        '
        Me.btnAlarm4.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm4.Location = New System.Drawing.Point(37, 53)
        Me.btnAlarm4.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm4.Name = "btnAlarm4"
        Me.btnAlarm4.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm4.TabIndex = 17
        Me.btnAlarm4.Text = "Alarm5"
        Me.btnAlarm4.UseVisualStyleBackColor = False
        '
        'btnAlarm8
        '
        Me.btnAlarm8.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm8.Location = New System.Drawing.Point(37, 95)
        Me.btnAlarm8.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm8.Name = "btnAlarm8"
        Me.btnAlarm8.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm8.TabIndex = 18
        Me.btnAlarm8.Text = "Alarm9"
        Me.btnAlarm8.UseVisualStyleBackColor = False
        '
        'btnAlarm12
        '
        Me.btnAlarm12.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm12.Location = New System.Drawing.Point(37, 137)
        Me.btnAlarm12.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm12.Name = "btnAlarm12"
        Me.btnAlarm12.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm12.TabIndex = 19
        Me.btnAlarm12.Text = "Alarm13"
        Me.btnAlarm12.UseVisualStyleBackColor = False
        '
        'btnAlarm1
        '
        Me.btnAlarm1.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm1.Location = New System.Drawing.Point(184, 11)
        Me.btnAlarm1.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm1.Name = "btnAlarm1"
        Me.btnAlarm1.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm1.TabIndex = 20
        Me.btnAlarm1.Text = "Alarm2"
        Me.btnAlarm1.UseVisualStyleBackColor = False
        '
        'btnAlarm5
        '
        Me.btnAlarm5.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm5.Location = New System.Drawing.Point(184, 53)
        Me.btnAlarm5.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm5.Name = "btnAlarm5"
        Me.btnAlarm5.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm5.TabIndex = 21
        Me.btnAlarm5.Text = "Alarm6"
        Me.btnAlarm5.UseVisualStyleBackColor = False
        '
        'btnAlarm9
        '
        Me.btnAlarm9.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm9.Location = New System.Drawing.Point(184, 95)
        Me.btnAlarm9.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm9.Name = "btnAlarm9"
        Me.btnAlarm9.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm9.TabIndex = 22
        Me.btnAlarm9.Text = "Alarm10"
        Me.btnAlarm9.UseVisualStyleBackColor = False
        '
        'btnAlarm13
        '
        Me.btnAlarm13.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm13.Location = New System.Drawing.Point(184, 137)
        Me.btnAlarm13.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm13.Name = "btnAlarm13"
        Me.btnAlarm13.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm13.TabIndex = 23
        Me.btnAlarm13.Text = "Alarm14"
        Me.btnAlarm13.UseVisualStyleBackColor = False
        '
        'btnAlarm2
        '
        Me.btnAlarm2.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm2.Location = New System.Drawing.Point(331, 11)
        Me.btnAlarm2.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm2.Name = "btnAlarm2"
        Me.btnAlarm2.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm2.TabIndex = 24
        Me.btnAlarm2.Text = "Alarm3"
        Me.btnAlarm2.UseVisualStyleBackColor = False
        '
        'btnAlarm6
        '
        Me.btnAlarm6.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlarm6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarm6.Location = New System.Drawing.Point(331, 53)
        Me.btnAlarm6.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAlarm6.Name = "btnAlarm6"
        Me.btnAlarm6.Size = New System.Drawing.Size(58, 40)
        Me.btnAlarm6.TabIndex = 25
        Me.btnAlarm6.Text = "Alarm7"
        Me.btnAlarm6.UseVisualStyleBackColor = False
        '
        'btnAlarm10
        '
        Me.btnAlarm10.BackColor = System.Drawing.Color.Silver
        Me.btnAlarm10.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub


End Class
