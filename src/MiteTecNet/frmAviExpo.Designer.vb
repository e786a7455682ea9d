<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAviExpo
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblAviHddFreeSpace = New System.Windows.Forms.Label
        Me.lblAviCameras = New System.Windows.Forms.Label
        Me.lblAviFrames = New System.Windows.Forms.Label
        Me.lblAviStatus = New System.Windows.Forms.Label
        Me.btnAviRec = New System.Windows.Forms.Button
        Me.btnAviPause = New System.Windows.Forms.Button
        Me.btnAviClose = New System.Windows.Forms.Button
        Me.btnSelPath = New System.Windows.Forms.Button
        Me.txtAviOutPath = New System.Windows.Forms.TextBox
        Me.pnlCompress = New System.Windows.Forms.Panel
        Me.rdoIV50 = New System.Windows.Forms.RadioButton
        Me.rdoH264 = New System.Windows.Forms.RadioButton
        Me.lblCompress = New System.Windows.Forms.Label
        Me.pnlCompress.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(-5, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Destination"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-5, 32)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Remaining"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(-5, 55)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Cameras"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(-5, 78)
        Me.Label4.Margin = New System.Windows.Forms.Padding(1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 21)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Frames"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(-5, 101)
        Me.Label5.Margin = New System.Windows.Forms.Padding(1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 21)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Status"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAviHddFreeSpace
        '
        Me.lblAviHddFreeSpace.Location = New System.Drawing.Point(108, 32)
        Me.lblAviHddFreeSpace.Margin = New System.Windows.Forms.Padding(1)
        Me.lblAviHddFreeSpace.Name = "lblAviHddFreeSpace"
        Me.lblAviHddFreeSpace.Size = New System.Drawing.Size(183, 21)
        Me.lblAviHddFreeSpace.TabIndex = 7
        Me.lblAviHddFreeSpace.Text = "0.00 MB"
        Me.lblAviHddFreeSpace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAviCameras
        '
        Me.lblAviCameras.Location = New System.Drawing.Point(108, 55)
        Me.lblAviCameras.Margin = New System.Windows.Forms.Padding(1)
        Me.lblAviCameras.Name = "lblAviCameras"
        Me.lblAviCameras.Size = New System.Drawing.Size(183, 21)
        Me.lblAviCameras.TabIndex = 8
        Me.lblAviCameras.Text = "16"
        Me.lblAviCameras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAviFrames
        '
        Me.lblAviFrames.Location = New System.Drawing.Point(108, 78)
        Me.lblAviFrames.Margin = New System.Windows.Forms.Padding(1)
        Me.lblAviFrames.Name = "lblAviFrames"
        Me.lblAviFrames.Size = New System.Drawing.Size(183, 21)
        Me.lblAviFrames.TabIndex = 9
        Me.lblAviFrames.Text = "0"
        Me.lblAviFrames.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAviStatus
        '
        Me.lblAviStatus.Location = New System.Drawing.Point(108, 101)
        Me.lblAviStatus.Margin = New System.Windows.Forms.Padding(1)
        Me.lblAviStatus.Name = "lblAviStatus"
        Me.lblAviStatus.Size = New System.Drawing.Size(183, 21)
        Me.lblAviStatus.TabIndex = 10
        Me.lblAviStatus.Text = "Ready"
        Me.lblAviStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAviRec
        '
        Me.btnAviRec.BackColor = System.Drawing.Color.Silver
        Me.btnAviRec.Image = My.Resources.Resources.rec16
        Me.btnAviRec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAviRec.Location = New System.Drawing.Point(37, 172)
        Me.btnAviRec.Name = "btnAviRec"
        Me.btnAviRec.Size = New System.Drawing.Size(82, 30)
        Me.btnAviRec.TabIndex = 12
        Me.btnAviRec.Text = "REC"
        Me.btnAviRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAviRec.UseVisualStyleBackColor = False
        '
        'btnAviPause
        '
        Me.btnAviPause.BackColor = System.Drawing.Color.Silver
        Me.btnAviPause.Image = My.Resources.Resources.PAUSE
        Me.btnAviPause.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAviPause.Location = New System.Drawing.Point(132, 172)
        Me.btnAviPause.Name = "btnAviPause"
        Me.btnAviPause.Size = New System.Drawing.Size(82, 30)
        Me.btnAviPause.TabIndex = 11
        Me.btnAviPause.Text = "PAUSE"
        Me.btnAviPause.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAviPause.UseVisualStyleBackColor = False
        '
        'btnAviClose
        '
        Me.btnAviClose.BackColor = System.Drawing.Color.Silver
        Me.btnAviClose.Image = My.Resources.Resources.emblem_unreadable
        Me.btnAviClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAviClose.Location = New System.Drawing.Point(227, 172)
        Me.btnAviClose.Name = "btnAviClose"
        Me.btnAviClose.Size = New System.Drawing.Size(82, 30)
        Me.btnAviClose.TabIndex = 5
        Me.btnAviClose.Text = "CLOSE"
        Me.btnAviClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAviClose.UseVisualStyleBackColor = False
        '
        'btnSelPath
        '
        Me.btnSelPath.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelPath.Location = New System.Drawing.Point(285, 10)
        Me.btnSelPath.Name = "btnSelPath"
        Me.btnSelPath.Size = New System.Drawing.Size(25, 20)
        Me.btnSelPath.TabIndex = 13
        Me.btnSelPath.Text = ".."
        Me.btnSelPath.UseVisualStyleBackColor = True
        '
        'txtAviOutPath
        '
        Me.txtAviOutPath.BackColor = System.Drawing.Color.White
        Me.txtAviOutPath.Location = New System.Drawing.Point(101, 10)
        Me.txtAviOutPath.Name = "txtAviOutPath"
        Me.txtAviOutPath.ReadOnly = True
        Me.txtAviOutPath.Size = New System.Drawing.Size(178, 25)
        Me.txtAviOutPath.TabIndex = 14
        '
        'pnlCompress
        '
        Me.pnlCompress.Controls.Add(Me.rdoIV50)
        Me.pnlCompress.Controls.Add(Me.rdoH264)
        Me.pnlCompress.Location = New System.Drawing.Point(101, 126)
        Me.pnlCompress.Name = "pnlCompress"
        Me.pnlCompress.Size = New System.Drawing.Size(242, 28)
        Me.pnlCompress.TabIndex = 15
        '
        'rdoIV50
        '
        Me.rdoIV50.Location = New System.Drawing.Point(76, 4)
        Me.rdoIV50.Name = "rdoIV50"
        Me.rdoIV50.Size = New System.Drawing.Size(166, 21)
        Me.rdoIV50.TabIndex = 1
        Me.rdoIV50.Text = "IV50 (with AviPlayer)"
        Me.rdoIV50.UseVisualStyleBackColor = True
        '
        'rdoH264
        '
        Me.rdoH264.AutoSize = True
        Me.rdoH264.Checked = True
        Me.rdoH264.Location = New System.Drawing.Point(10, 4)
        Me.rdoH264.Name = "rdoH264"
        Me.rdoH264.Size = New System.Drawing.Size(63, 21)
        Me.rdoH264.TabIndex = 0
        Me.rdoH264.TabStop = True
        Me.rdoH264.Text = "H264"
        Me.rdoH264.UseVisualStyleBackColor = True
        '
        'lblCompress
        '
        Me.lblCompress.Location = New System.Drawing.Point(-5, 128)
        Me.lblCompress.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCompress.Name = "lblCompress"
        Me.lblCompress.Size = New System.Drawing.Size(102, 21)
        Me.lblCompress.TabIndex = 16
        Me.lblCompress.Text = "Compression"
        Me.lblCompress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAviExpo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(340, 212)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCompress)
        Me.Controls.Add(Me.pnlCompress)
        Me.Controls.Add(Me.txtAviOutPath)
        Me.Controls.Add(Me.btnSelPath)
        Me.Controls.Add(Me.btnAviRec)
        Me.Controls.Add(Me.btnAviPause)
        Me.Controls.Add(Me.lblAviStatus)
        Me.Controls.Add(Me.lblAviFrames)
        Me.Controls.Add(Me.lblAviCameras)
        Me.Controls.Add(Me.lblAviHddFreeSpace)
        Me.Controls.Add(Me.btnAviClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAviExpo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AVI Export"
        Me.TopMost = True
        Me.pnlCompress.ResumeLayout(False)
        Me.pnlCompress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAviClose As System.Windows.Forms.Button
    Friend WithEvents lblAviHddFreeSpace As System.Windows.Forms.Label
    Friend WithEvents lblAviCameras As System.Windows.Forms.Label
    Friend WithEvents lblAviFrames As System.Windows.Forms.Label
    Friend WithEvents lblAviStatus As System.Windows.Forms.Label
    Friend WithEvents btnAviPause As System.Windows.Forms.Button
    Friend WithEvents btnAviRec As System.Windows.Forms.Button
    Friend WithEvents btnSelPath As System.Windows.Forms.Button
    Friend WithEvents txtAviOutPath As System.Windows.Forms.TextBox
    Friend WithEvents pnlCompress As System.Windows.Forms.Panel
    Friend WithEvents lblCompress As System.Windows.Forms.Label
    Friend WithEvents rdoIV50 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoH264 As System.Windows.Forms.RadioButton

End Class
