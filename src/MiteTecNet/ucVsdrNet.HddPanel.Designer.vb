Partial Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl

    '注: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'lblMsg0
        '
        Me.lblMsg0.Text = "No."
        Me.lblMsg0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgbHddSpace1
        '
        Me.pgbHddSpace1.BackColor = System.Drawing.Color.White
        Me.pgbHddSpace1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgbHddSpace1.ForeColor = System.Drawing.Color.Blue
        Me.pgbHddSpace1.Location = New System.Drawing.Point(417, 49)
        Me.pgbHddSpace1.Margin = New System.Windows.Forms.Padding(2)
        Me.pgbHddSpace1.Name = "pgbHddSpace1"
        Me.pgbHddSpace1.Size = New System.Drawing.Size(115, 11)
        Me.pgbHddSpace1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbHddSpace1.TabIndex = 21
        '
        'lblHddId0
        '
        Me.lblHddId0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddId0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddId0.Location = New System.Drawing.Point(30, 30)
        Me.lblHddId0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddId0.Name = "lblHddId0"
        Me.lblHddId0.Size = New System.Drawing.Size(46, 15)
        Me.lblHddId0.TabIndex = 21
        Me.lblHddId0.Text = "---"
        Me.lblHddId0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHddId1
        '
        Me.lblHddId1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHddId1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHddId1.Location = New System.Drawing.Point(30, 47)
        Me.lblHddId1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHddId1.Name = "lblHddId1"
        Me.lblHddId1.Size = New System.Drawing.Size(46, 15)
        Me.lblHddId1.TabIndex = 21
        Me.lblHddId1.Text = "---"
        Me.lblHddId1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg5
        '
        Me.tlpHdd.SetColumnSpan(Me.lblMsg5, 2)
        Me.lblMsg5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg5.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsg5.Location = New System.Drawing.Point(415, 4)
        Me.lblMsg5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(156, 26)
        Me.lblMsg5.TabIndex = 21
        Me.lblMsg5.Text = "Free Space Percent (%)"
        Me.lblMsg5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(215, 128)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 40)
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'tlpDoc
        '
        Me.tlpDoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.tlpDoc.ColumnCount = 2
        Me.tlpMain.SetColumnSpan(Me.tlpDoc, 3)
        Me.tlpDoc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpDoc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDoc.Controls.Add(Me.picCntState, 0, 0)
        Me.tlpDoc.Controls.Add(Me.lblVsdrInfo, 1, 0)
        Me.tlpDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDoc.Location = New System.Drawing.Point(215, 737)
        Me.tlpDoc.Name = "tlpDoc"
        Me.tlpDoc.RowCount = 1
        Me.tlpDoc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDoc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpDoc.Size = New System.Drawing.Size(540, 28)
        Me.tlpDoc.TabIndex = 27
        '
        'picCntState
        '
        Me.picCntState.BackgroundImage = My.Resources.Resources.Disconnect_32
        Me.picCntState.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picCntState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCntState.Location = New System.Drawing.Point(0, 0)
        Me.picCntState.Margin = New System.Windows.Forms.Padding(0)
        Me.picCntState.Name = "picCntState"
        Me.picCntState.Size = New System.Drawing.Size(28, 28)
        Me.picCntState.TabIndex = 1
        Me.picCntState.TabStop = False
        '
        'lblVsdrInfo
        '
        Me.lblVsdrInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.lblVsdrInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVsdrInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVsdrInfo.ForeColor = System.Drawing.Color.White
        Me.lblVsdrInfo.Location = New System.Drawing.Point(28, 0)
        Me.lblVsdrInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVsdrInfo.Name = "lblVsdrInfo"
        Me.lblVsdrInfo.Size = New System.Drawing.Size(512, 28)
        Me.lblVsdrInfo.TabIndex = 0
        Me.lblVsdrInfo.Text = "0123456789"
        Me.lblVsdrInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucVsdrNet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucVsdrNet"
        Me.Size = New System.Drawing.Size(1024, 768)
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLocalName.ResumeLayout(False)
        Me.pnlLocalIP.ResumeLayout(False)
        Me.pnlErrInfo.ResumeLayout(False)
        Me.pnlTime.ResumeLayout(False)
        Me.tlpCmd.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlFanInfo.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.picFan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFan0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTemper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlScan.ResumeLayout(False)
        Me.tlpLight.ResumeLayout(False)
        Me.pnlAlarm.ResumeLayout(False)
        Me.tlpAlarm.ResumeLayout(False)
        CType(Me.picAlarm31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTampering0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSensor15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMotion15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVloss18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHdd.ResumeLayout(False)
        Me.tlpHdd.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpDoc.ResumeLayout(False)
        CType(Me.picCntState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
