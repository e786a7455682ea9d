Partial Public Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'pnlFanInfo
        '
        Me.pnlFanInfo.Location = New System.Drawing.Point(0, 424)
        Me.pnlFanInfo.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.pnlFanInfo.Name = "pnlFanInfo"
        Me.pnlFanInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlFanInfo, 2)
        Me.pnlFanInfo.Size = New System.Drawing.Size(614, 36)
        Me.pnlFanInfo.TabIndex = 21
        Me.pnlFanInfo.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.picFan1, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.picFan0, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.picTemper, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFan1, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFan0, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTemper, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(604, 26)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'picFan1
        '
        Me.picFan1.BackgroundImage = My.Resources.Resources.Fan24
        Me.picFan1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picFan1.Location = New System.Drawing.Point(366, 1)
        Me.picFan1.Margin = New System.Windows.Forms.Padding(0)
        Me.picFan1.Name = "picFan1"
        Me.picFan1.Size = New System.Drawing.Size(44, 24)
        Me.picFan1.TabIndex = 1
        Me.picFan1.TabStop = False
        '
        'picFan0
        '
        Me.picFan0.BackgroundImage = My.Resources.Resources.Fan24
        Me.picFan0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFan0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picFan0.Location = New System.Drawing.Point(233, 1)
        Me.picFan0.Margin = New System.Windows.Forms.Padding(0)
        Me.picFan0.Name = "picFan0"
        Me.picFan0.Size = New System.Drawing.Size(44, 24)
        Me.picFan0.TabIndex = 1
        Me.picFan0.TabStop = False
        '
        'picTemper
        '
        Me.picTemper.BackgroundImage = My.Resources.Resources.Temper24
        Me.picTemper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picTemper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTemper.Location = New System.Drawing.Point(100, 1)
        Me.picTemper.Margin = New System.Windows.Forms.Padding(0)
        Me.picTemper.Name = "picTemper"
        Me.picTemper.Size = New System.Drawing.Size(44, 24)
        Me.picTemper.TabIndex = 0
        Me.picTemper.TabStop = False
        '
        'lblFan1
        '
        Me.lblFan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFan1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFan1.Location = New System.Drawing.Point(410, 1)
        Me.lblFan1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFan1.Name = "lblFan1"
        Me.lblFan1.Size = New System.Drawing.Size(89, 24)
        Me.lblFan1.TabIndex = 23
        Me.lblFan1.Text = "---"
        Me.lblFan1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFan0
        '
        Me.lblFan0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFan0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFan0.Location = New System.Drawing.Point(277, 1)
        Me.lblFan0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFan0.Name = "lblFan0"
        Me.lblFan0.Size = New System.Drawing.Size(89, 24)
        Me.lblFan0.TabIndex = 23
        Me.lblFan0.Text = "---"
        Me.lblFan0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTemper
        '
        Me.lblTemper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTemper.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTemper.Location = New System.Drawing.Point(144, 1)
        Me.lblTemper.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTemper.Name = "lblTemper"
        Me.lblTemper.Size = New System.Drawing.Size(89, 24)
        Me.lblTemper.TabIndex = 22
        Me.lblTemper.Text = "---"
        Me.lblTemper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlScan
        '
        Me.pnlScan.BackColor = System.Drawing.Color.Gray
        Me.pnlScan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlScan.Controls.Add(Me.tlpLight)
        Me.pnlScan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlScan.Location = New System.Drawing.Point(0, 0)
        Me.pnlScan.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScan.Name = "pnlScan"
        Me.pnlScan.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlScan, 5)
        Me.pnlScan.Size = New System.Drawing.Size(614, 100)
        Me.pnlScan.TabIndex = 17
        '
        'tlpLight
        '
        Me.tlpLight.BackColor = System.Drawing.Color.DarkGray
        Me.tlpLight.ColumnCount = 18
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpLight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.tlpLight.Controls.Add(Me.btnLight31, 16, 2)
        Me.tlpLight.Controls.Add(Me.btnLight30, 15, 2)
        Me.tlpLight.Controls.Add(Me.btnLight29, 14, 2)
        Me.tlpLight.Controls.Add(Me.btnLight28, 13, 2)
        Me.tlpLight.Controls.Add(Me.btnLight27, 12, 2)
        Me.tlpLight.Controls.Add(Me.btnLight26, 11, 2)
        Me.tlpLight.Controls.Add(Me.btnLight25, 10, 2)
        Me.tlpLight.Controls.Add(Me.btnLight24, 9, 2)
        Me.tlpLight.Controls.Add(Me.btnLight23, 8, 2)
        Me.tlpLight.Controls.Add(Me.btnLight22, 7, 2)
        Me.tlpLight.Controls.Add(Me.btnLight21, 6, 2)
        Me.tlpLight.Controls.Add(Me.btnLight20, 5, 2)
        Me.tlpLight.Controls.Add(Me.btnLight19, 4, 2)
        Me.tlpLight.Controls.Add(Me.btnLight18, 3, 2)
        Me.tlpLight.Controls.Add(Me.btnLight17, 2, 2)
        Me.tlpLight.Controls.Add(Me.btnLight16, 1, 2)
        Me.tlpLight.Controls.Add(Me.lblRecTime, 1, 3)
        Me.tlpLight.Controls.Add(Me.lblRate, 17, 1)
        Me.tlpLight.Controls.Add(Me.btnLight0, 1, 1)
        Me.tlpLight.Controls.Add(Me.btnLight1, 2, 1)
        Me.tlpLight.Controls.Add(Me.btnLight2, 3, 1)
        Me.tlpLight.Controls.Add(Me.btnLight3, 4, 1)
        Me.tlpLight.Controls.Add(Me.btnLight4, 5, 1)
        Me.tlpLight.Controls.Add(Me.btnLight5, 6, 1)
        Me.tlpLight.Controls.Add(Me.btnLight6, 7, 1)
        Me.tlpLight.Controls.Add(Me.btnLight7, 8, 1)
        Me.tlpLight.Controls.Add(Me.btnLight8, 9, 1)
        Me.tlpLight.Controls.Add(Me.btnLight9, 10, 1)
        Me.tlpLight.Controls.Add(Me.btnLight10, 11, 1)
        Me.tlpLight.Controls.Add(Me.btnLight11, 12, 1)
        Me.tlpLight.Controls.Add(Me.btnLight12, 13, 1)
        Me.tlpLight.Controls.Add(Me.btnLight13, 14, 1)
        Me.tlpLight.Controls.Add(Me.btnLight14, 15, 1)
        Me.tlpLight.Controls.Add(Me.btnLight15, 16, 1)
        Me.tlpLight.Controls.Add(Me.lblRecRange, 17, 3)
        Me.tlpLight.Controls.Add(Me.pgbRecRange, 10, 3)
        Me.tlpLight.Controls.Add(Me.lblTxtRec, 0, 3)
        Me.tlpLight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLight.Location = New System.Drawing.Point(3, 3)
        Me.tlpLight.Name = "tlpLight"
        Me.tlpLight.RowCount = 5
        Me.tlpLight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tlpLight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpLight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.tlpLight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.tlpLight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpLight.Size = New System.Drawing.Size(604, 90)
        Me.tlpLight.TabIndex = 6
        '
        'btnLight31
        '
        Me.btnLight31.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight31.Enabled = False
        Me.btnLight31.FlatAppearance.BorderSize = 0
        Me.btnLight31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight31.ForeColor = System.Drawing.Color.White
        Me.btnLight31.Location = New System.Drawing.Point(517, 46)
        Me.btnLight31.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight31.Name = "btnLight31"
        Me.btnLight31.Size = New System.Drawing.Size(27, 1)
        Me.btnLight31.TabIndex = 2
        Me.btnLight31.Text = "32"
        Me.btnLight31.UseVisualStyleBackColor = False
        Me.btnLight31.Visible = False
        '
        'btnLight30
        '
        Me.btnLight30.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight30.Enabled = False
        Me.btnLight30.FlatAppearance.BorderSize = 0
        Me.btnLight30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight30.ForeColor = System.Drawing.Color.White
        Me.btnLight30.Location = New System.Drawing.Point(486, 46)
        Me.btnLight30.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight30.Name = "btnLight30"
        Me.btnLight30.Size = New System.Drawing.Size(27, 1)
        Me.btnLight30.TabIndex = 2
        Me.btnLight30.Text = "31"
        Me.btnLight30.UseVisualStyleBackColor = False
        Me.btnLight30.Visible = False
        '
        'btnLight29
        '
        Me.btnLight29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight29.Enabled = False
        Me.btnLight29.FlatAppearance.BorderSize = 0
        Me.btnLight29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight29.ForeColor = System.Drawing.Color.White
        Me.btnLight29.Location = New System.Drawing.Point(455, 46)
        Me.btnLight29.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight29.Name = "btnLight29"
        Me.btnLight29.Size = New System.Drawing.Size(27, 1)
        Me.btnLight29.TabIndex = 2
        Me.btnLight29.Text = "30"
        Me.btnLight29.UseVisualStyleBackColor = False
        Me.btnLight29.Visible = False
        '
        'btnLight28
        '
        Me.btnLight28.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight28.Enabled = False
        Me.btnLight28.FlatAppearance.BorderSize = 0
        Me.btnLight28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight28.ForeColor = System.Drawing.Color.White
        Me.btnLight28.Location = New System.Drawing.Point(424, 46)
        Me.btnLight28.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight28.Name = "btnLight28"
        Me.btnLight28.Size = New System.Drawing.Size(27, 1)
        Me.btnLight28.TabIndex = 2
        Me.btnLight28.Text = "29"
        Me.btnLight28.UseVisualStyleBackColor = False
        Me.btnLight28.Visible = False
        '
        'btnLight27
        '
        Me.btnLight27.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight27.Enabled = False
        Me.btnLight27.FlatAppearance.BorderSize = 0
        Me.btnLight27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight27.ForeColor = System.Drawing.Color.White
        Me.btnLight27.Location = New System.Drawing.Point(393, 46)
        Me.btnLight27.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight27.Name = "btnLight27"
        Me.btnLight27.Size = New System.Drawing.Size(27, 1)
        Me.btnLight27.TabIndex = 2
        Me.btnLight27.Text = "28"
        Me.btnLight27.UseVisualStyleBackColor = False
        Me.btnLight27.Visible = False
        '
        'btnLight26
        '
        Me.btnLight26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight26.Enabled = False
        Me.btnLight26.FlatAppearance.BorderSize = 0
        Me.btnLight26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight26.ForeColor = System.Drawing.Color.White
        Me.btnLight26.Location = New System.Drawing.Point(362, 46)
        Me.btnLight26.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight26.Name = "btnLight26"
        Me.btnLight26.Size = New System.Drawing.Size(27, 1)
        Me.btnLight26.TabIndex = 2
        Me.btnLight26.Text = "27"
        Me.btnLight26.UseVisualStyleBackColor = False
        Me.btnLight26.Visible = False
        '
        'btnLight25
        '
        Me.btnLight25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight25.Enabled = False
        Me.btnLight25.FlatAppearance.BorderSize = 0
        Me.btnLight25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight25.ForeColor = System.Drawing.Color.White
        Me.btnLight25.Location = New System.Drawing.Point(331, 46)
        Me.btnLight25.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight25.Name = "btnLight25"
        Me.btnLight25.Size = New System.Drawing.Size(27, 1)
        Me.btnLight25.TabIndex = 2
        Me.btnLight25.Text = "26"
        Me.btnLight25.UseVisualStyleBackColor = False
        Me.btnLight25.Visible = False
        '
        'btnLight24
        '
        Me.btnLight24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight24.Enabled = False
        Me.btnLight24.FlatAppearance.BorderSize = 0
        Me.btnLight24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight24.ForeColor = System.Drawing.Color.White
        Me.btnLight24.Location = New System.Drawing.Point(300, 46)
        Me.btnLight24.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight24.Name = "btnLight24"
        Me.btnLight24.Size = New System.Drawing.Size(27, 1)
        Me.btnLight24.TabIndex = 2
        Me.btnLight24.Text = "25"
        Me.btnLight24.UseVisualStyleBackColor = False
        Me.btnLight24.Visible = False
        '
        'btnLight23
        '
        Me.btnLight23.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight23.Enabled = False
        Me.btnLight23.FlatAppearance.BorderSize = 0
        Me.btnLight23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight23.ForeColor = System.Drawing.Color.White
        Me.btnLight23.Location = New System.Drawing.Point(269, 46)
        Me.btnLight23.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight23.Name = "btnLight23"
        Me.btnLight23.Size = New System.Drawing.Size(27, 1)
        Me.btnLight23.TabIndex = 2
        Me.btnLight23.Text = "24"
        Me.btnLight23.UseVisualStyleBackColor = False
        Me.btnLight23.Visible = False
        '
        'btnLight22
        '
        Me.btnLight22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight22.Enabled = False
        Me.btnLight22.FlatAppearance.BorderSize = 0
        Me.btnLight22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight22.ForeColor = System.Drawing.Color.White
        Me.btnLight22.Location = New System.Drawing.Point(238, 46)
        Me.btnLight22.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight22.Name = "btnLight22"
        Me.btnLight22.Size = New System.Drawing.Size(27, 1)
        Me.btnLight22.TabIndex = 2
        Me.btnLight22.Text = "23"
        Me.btnLight22.UseVisualStyleBackColor = False
        Me.btnLight22.Visible = False
        '
        'btnLight21
        '
        Me.btnLight21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight21.Enabled = False
        Me.btnLight21.FlatAppearance.BorderSize = 0
        Me.btnLight21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight21.ForeColor = System.Drawing.Color.White
        Me.btnLight21.Location = New System.Drawing.Point(207, 46)
        Me.btnLight21.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight21.Name = "btnLight21"
        Me.btnLight21.Size = New System.Drawing.Size(27, 1)
        Me.btnLight21.TabIndex = 2
        Me.btnLight21.Text = "22"
        Me.btnLight21.UseVisualStyleBackColor = False
        Me.btnLight21.Visible = False
        '
        'btnLight20
        '
        Me.btnLight20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight20.Enabled = False
        Me.btnLight20.FlatAppearance.BorderSize = 0
        Me.btnLight20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight20.ForeColor = System.Drawing.Color.White
        Me.btnLight20.Location = New System.Drawing.Point(176, 46)
        Me.btnLight20.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight20.Name = "btnLight20"
        Me.btnLight20.Size = New System.Drawing.Size(27, 1)
        Me.btnLight20.TabIndex = 2
        Me.btnLight20.Text = "21"
        Me.btnLight20.UseVisualStyleBackColor = False
        Me.btnLight20.Visible = False
        '
        'btnLight19
        '
        Me.btnLight19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight19.Enabled = False
        Me.btnLight19.FlatAppearance.BorderSize = 0
        Me.btnLight19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight19.ForeColor = System.Drawing.Color.White
        Me.btnLight19.Location = New System.Drawing.Point(145, 46)
        Me.btnLight19.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight19.Name = "btnLight19"
        Me.btnLight19.Size = New System.Drawing.Size(27, 1)
        Me.btnLight19.TabIndex = 2
        Me.btnLight19.Text = "20"
        Me.btnLight19.UseVisualStyleBackColor = False
        Me.btnLight19.Visible = False
        '
        'btnLight18
        '
        Me.btnLight18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight18.Enabled = False
        Me.btnLight18.FlatAppearance.BorderSize = 0
        Me.btnLight18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight18.ForeColor = System.Drawing.Color.White
        Me.btnLight18.Location = New System.Drawing.Point(114, 46)
        Me.btnLight18.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight18.Name = "btnLight18"
        Me.btnLight18.Size = New System.Drawing.Size(27, 1)
        Me.btnLight18.TabIndex = 2
        Me.btnLight18.Text = "19"
        Me.btnLight18.UseVisualStyleBackColor = False
        Me.btnLight18.Visible = False
        '
        'btnLight17
        '
        Me.btnLight17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight17.Enabled = False
        Me.btnLight17.FlatAppearance.BorderSize = 0
        Me.btnLight17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight17.ForeColor = System.Drawing.Color.White
        Me.btnLight17.Location = New System.Drawing.Point(83, 46)
        Me.btnLight17.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight17.Name = "btnLight17"
        Me.btnLight17.Size = New System.Drawing.Size(27, 1)
        Me.btnLight17.TabIndex = 2
        Me.btnLight17.Text = "18"
        Me.btnLight17.UseVisualStyleBackColor = False
        Me.btnLight17.Visible = False
        '
        'btnLight16
        '
        Me.btnLight16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight16.Enabled = False
        Me.btnLight16.FlatAppearance.BorderSize = 0
        Me.btnLight16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight16.ForeColor = System.Drawing.Color.White
        Me.btnLight16.Location = New System.Drawing.Point(52, 46)
        Me.btnLight16.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight16.Name = "btnLight16"
        Me.btnLight16.Size = New System.Drawing.Size(27, 1)
        Me.btnLight16.TabIndex = 1
        Me.btnLight16.Text = "17"
        Me.btnLight16.UseVisualStyleBackColor = False
        Me.btnLight16.Visible = False
        '
        'lblRecTime
        '
        Me.tlpLight.SetColumnSpan(Me.lblRecTime, 9)
        Me.lblRecTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRecTime.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecTime.Location = New System.Drawing.Point(53, 47)
        Me.lblRecTime.Margin = New System.Windows.Forms.Padding(3)
        Me.lblRecTime.Name = "lblRecTime"
        Me.lblRecTime.Size = New System.Drawing.Size(273, 29)
        Me.lblRecTime.TabIndex = 18
        Me.lblRecTime.Text = "1/1/1970 00:00:00 - 12/31/1970 00:00:00"
        Me.lblRecTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRate
        '
        Me.lblRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblRate.Location = New System.Drawing.Point(549, 18)
        Me.lblRate.Margin = New System.Windows.Forms.Padding(3)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(52, 23)
        Me.lblRate.TabIndex = 16
        Me.lblRate.Text = "0.0"
        Me.lblRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLight0
        '
        Me.btnLight0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight0.Enabled = False
        Me.btnLight0.FlatAppearance.BorderSize = 0
        Me.btnLight0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight0.ForeColor = System.Drawing.Color.White
        Me.btnLight0.Location = New System.Drawing.Point(52, 17)
        Me.btnLight0.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight0.Name = "btnLight0"
        Me.btnLight0.Size = New System.Drawing.Size(27, 25)
        Me.btnLight0.TabIndex = 0
        Me.btnLight0.Text = "1"
        Me.btnLight0.UseVisualStyleBackColor = False
        '
        'btnLight1
        '
        Me.btnLight1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight1.Enabled = False
        Me.btnLight1.FlatAppearance.BorderSize = 0
        Me.btnLight1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight1.ForeColor = System.Drawing.Color.White
        Me.btnLight1.Location = New System.Drawing.Point(83, 17)
        Me.btnLight1.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight1.Name = "btnLight1"
        Me.btnLight1.Size = New System.Drawing.Size(27, 25)
        Me.btnLight1.TabIndex = 1
        Me.btnLight1.Text = "2"
        Me.btnLight1.UseVisualStyleBackColor = False
        '
        'btnLight2
        '
        Me.btnLight2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight2.Enabled = False
        Me.btnLight2.FlatAppearance.BorderSize = 0
        Me.btnLight2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight2.ForeColor = System.Drawing.Color.White
        Me.btnLight2.Location = New System.Drawing.Point(114, 17)
        Me.btnLight2.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight2.Name = "btnLight2"
        Me.btnLight2.Size = New System.Drawing.Size(27, 25)
        Me.btnLight2.TabIndex = 2
        Me.btnLight2.Text = "3"
        Me.btnLight2.UseVisualStyleBackColor = False
        '
        'btnLight3
        '
        Me.btnLight3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight3.Enabled = False
        Me.btnLight3.FlatAppearance.BorderSize = 0
        Me.btnLight3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight3.ForeColor = System.Drawing.Color.White
        Me.btnLight3.Location = New System.Drawing.Point(145, 17)
        Me.btnLight3.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight3.Name = "btnLight3"
        Me.btnLight3.Size = New System.Drawing.Size(27, 25)
        Me.btnLight3.TabIndex = 3
        Me.btnLight3.Text = "4"
        Me.btnLight3.UseVisualStyleBackColor = False
        '
        'btnLight4
        '
        Me.btnLight4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight4.Enabled = False
        Me.btnLight4.FlatAppearance.BorderSize = 0
        Me.btnLight4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight4.ForeColor = System.Drawing.Color.White
        Me.btnLight4.Location = New System.Drawing.Point(176, 17)
        Me.btnLight4.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight4.Name = "btnLight4"
        Me.btnLight4.Size = New System.Drawing.Size(27, 25)
        Me.btnLight4.TabIndex = 4
        Me.btnLight4.Text = "5"
        Me.btnLight4.UseVisualStyleBackColor = False
        '
        'btnLight5
        '
        Me.btnLight5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight5.Enabled = False
        Me.btnLight5.FlatAppearance.BorderSize = 0
        Me.btnLight5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight5.ForeColor = System.Drawing.Color.White
        Me.btnLight5.Location = New System.Drawing.Point(207, 17)
        Me.btnLight5.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight5.Name = "btnLight5"
        Me.btnLight5.Size = New System.Drawing.Size(27, 25)
        Me.btnLight5.TabIndex = 5
        Me.btnLight5.Text = "6"
        Me.btnLight5.UseVisualStyleBackColor = False
        '
        'btnLight6
        '
        Me.btnLight6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight6.Enabled = False
        Me.btnLight6.FlatAppearance.BorderSize = 0
        Me.btnLight6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight6.ForeColor = System.Drawing.Color.White
        Me.btnLight6.Location = New System.Drawing.Point(238, 17)
        Me.btnLight6.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight6.Name = "btnLight6"
        Me.btnLight6.Size = New System.Drawing.Size(27, 25)
        Me.btnLight6.TabIndex = 6
        Me.btnLight6.Text = "7"
        Me.btnLight6.UseVisualStyleBackColor = False
        '
        'btnLight7
        '
        Me.btnLight7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight7.Enabled = False
        Me.btnLight7.FlatAppearance.BorderSize = 0
        Me.btnLight7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight7.ForeColor = System.Drawing.Color.White
        Me.btnLight7.Location = New System.Drawing.Point(269, 17)
        Me.btnLight7.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight7.Name = "btnLight7"
        Me.btnLight7.Size = New System.Drawing.Size(27, 25)
        Me.btnLight7.TabIndex = 7
        Me.btnLight7.Text = "8"
        Me.btnLight7.UseVisualStyleBackColor = False
        '
        'btnLight8
        '
        Me.btnLight8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight8.Enabled = False
        Me.btnLight8.FlatAppearance.BorderSize = 0
        Me.btnLight8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight8.ForeColor = System.Drawing.Color.White
        Me.btnLight8.Location = New System.Drawing.Point(300, 17)
        Me.btnLight8.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight8.Name = "btnLight8"
        Me.btnLight8.Size = New System.Drawing.Size(27, 25)
        Me.btnLight8.TabIndex = 8
        Me.btnLight8.Text = "9"
        Me.btnLight8.UseVisualStyleBackColor = False
        '
        'btnLight9
        '
        Me.btnLight9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight9.Enabled = False
        Me.btnLight9.FlatAppearance.BorderSize = 0
        Me.btnLight9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight9.ForeColor = System.Drawing.Color.White
        Me.btnLight9.Location = New System.Drawing.Point(331, 17)
        Me.btnLight9.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight9.Name = "btnLight9"
        Me.btnLight9.Size = New System.Drawing.Size(27, 25)
        Me.btnLight9.TabIndex = 9
        Me.btnLight9.Text = "10"
        Me.btnLight9.UseVisualStyleBackColor = False
        '
        'btnLight10
        '
        Me.btnLight10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight10.Enabled = False
        Me.btnLight10.FlatAppearance.BorderSize = 0
        Me.btnLight10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight10.ForeColor = System.Drawing.Color.White
        Me.btnLight10.Location = New System.Drawing.Point(362, 17)
        Me.btnLight10.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight10.Name = "btnLight10"
        Me.btnLight10.Size = New System.Drawing.Size(27, 25)
        Me.btnLight10.TabIndex = 10
        Me.btnLight10.Text = "11"
        Me.btnLight10.UseVisualStyleBackColor = False
        '
        'btnLight11
        '
        Me.btnLight11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight11.Enabled = False
        Me.btnLight11.FlatAppearance.BorderSize = 0
        Me.btnLight11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight11.ForeColor = System.Drawing.Color.White
        Me.btnLight11.Location = New System.Drawing.Point(393, 17)
        Me.btnLight11.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight11.Name = "btnLight11"
        Me.btnLight11.Size = New System.Drawing.Size(27, 25)
        Me.btnLight11.TabIndex = 11
        Me.btnLight11.Text = "12"
        Me.btnLight11.UseVisualStyleBackColor = False
        '
        'btnLight12
        '
        Me.btnLight12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight12.Enabled = False
        Me.btnLight12.FlatAppearance.BorderSize = 0
        Me.btnLight12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight12.ForeColor = System.Drawing.Color.White
        Me.btnLight12.Location = New System.Drawing.Point(424, 17)
        Me.btnLight12.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight12.Name = "btnLight12"
        Me.btnLight12.Size = New System.Drawing.Size(27, 25)
        Me.btnLight12.TabIndex = 12
        Me.btnLight12.Text = "13"
        Me.btnLight12.UseVisualStyleBackColor = False
        '
        'btnLight13
        '
        Me.btnLight13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight13.Enabled = False
        Me.btnLight13.FlatAppearance.BorderSize = 0
        Me.btnLight13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight13.ForeColor = System.Drawing.Color.White
        Me.btnLight13.Location = New System.Drawing.Point(455, 17)
        Me.btnLight13.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight13.Name = "btnLight13"
        Me.btnLight13.Size = New System.Drawing.Size(27, 25)
        Me.btnLight13.TabIndex = 13
        Me.btnLight13.Text = "14"
        Me.btnLight13.UseVisualStyleBackColor = False
        '
        'btnLight14
        '
        Me.btnLight14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight14.Enabled = False
        Me.btnLight14.FlatAppearance.BorderSize = 0
        Me.btnLight14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight14.ForeColor = System.Drawing.Color.White
        Me.btnLight14.Location = New System.Drawing.Point(486, 17)
        Me.btnLight14.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight14.Name = "btnLight14"
        Me.btnLight14.Size = New System.Drawing.Size(27, 25)
        Me.btnLight14.TabIndex = 14
        Me.btnLight14.Text = "15"
        Me.btnLight14.UseVisualStyleBackColor = False
        '
        'btnLight15
        '
        Me.btnLight15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLight15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLight15.Enabled = False
        Me.btnLight15.FlatAppearance.BorderSize = 0
        Me.btnLight15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLight15.ForeColor = System.Drawing.Color.White
        Me.btnLight15.Location = New System.Drawing.Point(517, 17)
        Me.btnLight15.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLight15.Name = "btnLight15"
        Me.btnLight15.Size = New System.Drawing.Size(27, 25)
        Me.btnLight15.TabIndex = 15
        Me.btnLight15.Text = "16"
        Me.btnLight15.UseVisualStyleBackColor = False
        '
        'lblRecRange
        '
        Me.lblRecRange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRecRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblRecRange.Location = New System.Drawing.Point(549, 44)
        Me.lblRecRange.Name = "lblRecRange"
        Me.lblRecRange.Size = New System.Drawing.Size(52, 35)
        Me.lblRecRange.TabIndex = 17
        Me.lblRecRange.Text = "0.00%"
        Me.lblRecRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgbRecRange
        '
        Me.pgbRecRange.BackColor = System.Drawing.Color.White
        Me.tlpLight.SetColumnSpan(Me.pgbRecRange, 7)
        Me.pgbRecRange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgbRecRange.ForeColor = System.Drawing.Color.Blue
        Me.pgbRecRange.Location = New System.Drawing.Point(332, 51)
        Me.pgbRecRange.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.pgbRecRange.Name = "pgbRecRange"
        Me.pgbRecRange.Size = New System.Drawing.Size(211, 21)
        Me.pgbRecRange.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbRecRange.TabIndex = 19
        '
        'lblTxtRec
        '
        Me.lblTxtRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTxtRec.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTxtRec.Location = New System.Drawing.Point(0, 44)
        Me.lblTxtRec.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTxtRec.Name = "lblTxtRec"
        Me.lblTxtRec.Size = New System.Drawing.Size(50, 35)
        Me.lblTxtRec.TabIndex = 20
        Me.lblTxtRec.Text = "錄影"
        Me.lblTxtRec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAlarm
        '
        Me.pnlAlarm.BackColor = System.Drawing.Color.Gray
        Me.pnlAlarm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAlarm.Controls.Add(Me.tlpAlarm)
        Me.pnlAlarm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAlarm.Location = New System.Drawing.Point(0, 120)
        Me.pnlAlarm.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlAlarm.Name = "pnlAlarm"
        Me.pnlAlarm.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlAlarm, 10)
        Me.pnlAlarm.Size = New System.Drawing.Size(614, 200)
        Me.pnlAlarm.TabIndex = 16
        '
        'tlpAlarm
        '
        Me.tlpAlarm.BackColor = System.Drawing.Color.DarkGray
        Me.tlpAlarm.ColumnCount = 26
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.tlpAlarm.Controls.Add(Me.picAlarm31, 19, 8)
        Me.tlpAlarm.Controls.Add(Me.picAlarm30, 13, 8)
        Me.tlpAlarm.Controls.Add(Me.picAlarm29, 7, 8)
        Me.tlpAlarm.Controls.Add(Me.picAlarm28, 1, 8)
        Me.tlpAlarm.Controls.Add(Me.picAlarm27, 19, 7)
        Me.tlpAlarm.Controls.Add(Me.picAlarm26, 13, 7)
        Me.tlpAlarm.Controls.Add(Me.picAlarm25, 7, 7)
        Me.tlpAlarm.Controls.Add(Me.picAlarm24, 1, 7)
        Me.tlpAlarm.Controls.Add(Me.picAlarm23, 19, 6)
        Me.tlpAlarm.Controls.Add(Me.picAlarm22, 13, 6)
        Me.tlpAlarm.Controls.Add(Me.picAlarm21, 7, 6)
        Me.tlpAlarm.Controls.Add(Me.picAlarm20, 1, 6)
        Me.tlpAlarm.Controls.Add(Me.picAlarm19, 19, 5)
        Me.tlpAlarm.Controls.Add(Me.picAlarm18, 13, 5)
        Me.tlpAlarm.Controls.Add(Me.picAlarm17, 7, 5)
        Me.tlpAlarm.Controls.Add(Me.picAlarm16, 1, 5)
        Me.tlpAlarm.Controls.Add(Me.picTampering31, 24, 8)
        Me.tlpAlarm.Controls.Add(Me.picTampering30, 18, 8)
        Me.tlpAlarm.Controls.Add(Me.picTampering29, 12, 8)
        Me.tlpAlarm.Controls.Add(Me.picTampering28, 6, 8)
        Me.tlpAlarm.Controls.Add(Me.picTampering27, 24, 7)
        Me.tlpAlarm.Controls.Add(Me.picTampering26, 18, 7)
        Me.tlpAlarm.Controls.Add(Me.picTampering25, 12, 7)
        Me.tlpAlarm.Controls.Add(Me.picTampering24, 6, 7)
        Me.tlpAlarm.Controls.Add(Me.picTampering23, 24, 6)
        Me.tlpAlarm.Controls.Add(Me.picTampering22, 18, 6)
        Me.tlpAlarm.Controls.Add(Me.picTampering21, 12, 6)
        Me.tlpAlarm.Controls.Add(Me.picTampering20, 6, 6)
        Me.tlpAlarm.Controls.Add(Me.picTampering19, 24, 5)
        Me.tlpAlarm.Controls.Add(Me.picTampering18, 18, 5)
        Me.tlpAlarm.Controls.Add(Me.picTampering17, 12, 5)
        Me.tlpAlarm.Controls.Add(Me.picTampering16, 6, 5)
        Me.tlpAlarm.Controls.Add(Me.picVloss31, 23, 8)
        Me.tlpAlarm.Controls.Add(Me.picVloss30, 17, 8)
        Me.tlpAlarm.Controls.Add(Me.picVloss29, 11, 8)
        Me.tlpAlarm.Controls.Add(Me.picVloss28, 5, 8)
        Me.tlpAlarm.Controls.Add(Me.picVloss27, 23, 7)
        Me.tlpAlarm.Controls.Add(Me.picVloss26, 17, 7)
        Me.tlpAlarm.Controls.Add(Me.picVloss25, 11, 7)
        Me.tlpAlarm.Controls.Add(Me.picVloss24, 5, 7)
        Me.tlpAlarm.Controls.Add(Me.picVloss23, 23, 6)
        Me.tlpAlarm.Controls.Add(Me.picVloss22, 17, 6)
        Me.tlpAlarm.Controls.Add(Me.picVloss21, 11, 6)
        Me.tlpAlarm.Controls.Add(Me.picVloss20, 5, 6)
        Me.tlpAlarm.Controls.Add(Me.picVloss19, 23, 5)
        Me.tlpAlarm.Controls.Add(Me.picVloss17, 11, 5)
        Me.tlpAlarm.Controls.Add(Me.picVloss16, 5, 5)
        Me.tlpAlarm.Controls.Add(Me.picMotion31, 22, 8)
        Me.tlpAlarm.Controls.Add(Me.picMotion30, 16, 8)
        Me.tlpAlarm.Controls.Add(Me.picMotion29, 10, 8)
        Me.tlpAlarm.Controls.Add(Me.picMotion28, 4, 8)
        Me.tlpAlarm.Controls.Add(Me.picMotion27, 22, 7)
        Me.tlpAlarm.Controls.Add(Me.picMotion26, 16, 7)
        Me.tlpAlarm.Controls.Add(Me.picMotion25, 10, 7)
        Me.tlpAlarm.Controls.Add(Me.picMotion24, 4, 7)
        Me.tlpAlarm.Controls.Add(Me.picMotion23, 22, 6)
        Me.tlpAlarm.Controls.Add(Me.picMotion22, 16, 6)
        Me.tlpAlarm.Controls.Add(Me.picMotion21, 10, 6)
        Me.tlpAlarm.Controls.Add(Me.picMotion20, 4, 6)
        Me.tlpAlarm.Controls.Add(Me.picMotion19, 22, 5)
        Me.tlpAlarm.Controls.Add(Me.picMotion18, 16, 5)
        Me.tlpAlarm.Controls.Add(Me.picMotion17, 10, 5)
        Me.tlpAlarm.Controls.Add(Me.picMotion16, 4, 5)
        Me.tlpAlarm.Controls.Add(Me.picSensor31, 21, 8)
        Me.tlpAlarm.Controls.Add(Me.picSensor30, 15, 8)
        Me.tlpAlarm.Controls.Add(Me.picSensor29, 9, 8)
        Me.tlpAlarm.Controls.Add(Me.picSensor28, 3, 8)
        Me.tlpAlarm.Controls.Add(Me.picSensor27, 21, 7)
        Me.tlpAlarm.Controls.Add(Me.picSensor26, 15, 7)
        Me.tlpAlarm.Controls.Add(Me.picSensor25, 9, 7)
        Me.tlpAlarm.Controls.Add(Me.picSensor24, 3, 7)
        Me.tlpAlarm.Controls.Add(Me.picSensor23, 21, 6)
        Me.tlpAlarm.Controls.Add(Me.picSensor22, 15, 6)
        Me.tlpAlarm.Controls.Add(Me.picSensor21, 9, 6)
        Me.tlpAlarm.Controls.Add(Me.picSensor20, 3, 6)
        Me.tlpAlarm.Controls.Add(Me.picSensor19, 21, 5)
        Me.tlpAlarm.Controls.Add(Me.picSensor18, 15, 5)
    End Sub
End Class
