<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapture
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
        Me.lsvRecFile = New System.Windows.Forms.ListView()
        Me.colRecFile = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnExportPath = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtExportPath = New System.Windows.Forms.TextBox()
        Me.picShow = New System.Windows.Forms.PictureBox()
        Me.chkSelAll = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picBrightness = New System.Windows.Forms.PictureBox()
        Me.picContrast = New System.Windows.Forms.PictureBox()
        Me.picSaturation = New System.Windows.Forms.PictureBox()
        Me.hscBrightness = New System.Windows.Forms.HScrollBar()
        Me.hscContrast = New System.Windows.Forms.HScrollBar()
        Me.hscSaturation = New System.Windows.Forms.HScrollBar()
        Me.lblBrightness = New System.Windows.Forms.Label()
        Me.lblContrast = New System.Windows.Forms.Label()
        Me.lblSaturation = New System.Windows.Forms.Label()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pgsInfo = New System.Windows.Forms.ProgressBar()
        CType(Me.picShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSaturation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lsvRecFile
        '
        Me.lsvRecFile.CheckBoxes = True
        Me.lsvRecFile.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colRecFile})
        Me.lsvRecFile.FullRowSelect = True
        Me.lsvRecFile.HideSelection = False
        Me.lsvRecFile.Location = New System.Drawing.Point(15, 27)
        Me.lsvRecFile.MultiSelect = False
        Me.lsvRecFile.Name = "lsvRecFile"
        Me.lsvRecFile.Size = New System.Drawing.Size(229, 242)
        Me.lsvRecFile.TabIndex = 16
        Me.lsvRecFile.UseCompatibleStateImageBehavior = False
        Me.lsvRecFile.View = System.Windows.Forms.View.Details
        '
        'colRecFile
        '
        Me.colRecFile.Text = "Video file location"
        Me.colRecFile.Width = 190
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(350, 331)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 43)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(266, 331)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 43)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnExportPath
        '
        Me.btnExportPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnExportPath.ForeColor = System.Drawing.Color.White
        Me.btnExportPath.Location = New System.Drawing.Point(401, 302)
        Me.btnExportPath.Name = "btnExportPath"
        Me.btnExportPath.Size = New System.Drawing.Size(27, 21)
        Me.btnExportPath.TabIndex = 21
        Me.btnExportPath.Text = "..."
        Me.btnExportPath.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 284)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 15)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Output location"
        '
        'txtExportPath
        '
        Me.txtExportPath.BackColor = System.Drawing.Color.White
        Me.txtExportPath.Location = New System.Drawing.Point(15, 302)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.ReadOnly = True
        Me.txtExportPath.Size = New System.Drawing.Size(380, 21)
        Me.txtExportPath.TabIndex = 19
        '
        'picShow
        '
        Me.picShow.BackColor = System.Drawing.Color.Black
        Me.picShow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picShow.Location = New System.Drawing.Point(250, 27)
        Me.picShow.Name = "picShow"
        Me.picShow.Size = New System.Drawing.Size(178, 128)
        Me.picShow.TabIndex = 22
        Me.picShow.TabStop = False
        '
        'chkSelAll
        '
        Me.chkSelAll.AutoSize = True
        Me.chkSelAll.ForeColor = System.Drawing.Color.White
        Me.chkSelAll.Location = New System.Drawing.Point(170, 8)
        Me.chkSelAll.Name = "chkSelAll"
        Me.chkSelAll.Size = New System.Drawing.Size(75, 19)
        Me.chkSelAll.TabIndex = 24
        Me.chkSelAll.Text = "Select All"
        Me.chkSelAll.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Picture List"
        '
        'picBrightness
        '
        Me.picBrightness.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.picBrightness.BackgroundImage = My.Resources.Resources.Brightness16
        Me.picBrightness.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picBrightness.Location = New System.Drawing.Point(250, 174)
        Me.picBrightness.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.picBrightness.Name = "picBrightness"
        Me.picBrightness.Size = New System.Drawing.Size(30, 18)
        Me.picBrightness.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBrightness.TabIndex = 31
        Me.picBrightness.TabStop = False
        '
        'picContrast
        '
        Me.picContrast.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.picContrast.BackgroundImage = My.Resources.Resources.Contrast16
        Me.picContrast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picContrast.Location = New System.Drawing.Point(250, 194)
        Me.picContrast.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.picContrast.Name = "picContrast"
        Me.picContrast.Size = New System.Drawing.Size(30, 18)
        Me.picContrast.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picContrast.TabIndex = 32
        Me.picContrast.TabStop = False
        '
        'picSaturation
        '
        Me.picSaturation.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.picSaturation.BackgroundImage = My.Resources.Resources.Saturation16
        Me.picSaturation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picSaturation.Location = New System.Drawing.Point(250, 214)
        Me.picSaturation.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.picSaturation.Name = "picSaturation"
        Me.picSaturation.Size = New System.Drawing.Size(30, 18)
        Me.picSaturation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSaturation.TabIndex = 33
        Me.picSaturation.TabStop = False
        '
        'hscBrightness
        '
        Me.hscBrightness.LargeChange = 1
        Me.hscBrightness.Location = New System.Drawing.Point(314, 175)
        Me.hscBrightness.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.hscBrightness.Maximum = 255
        Me.hscBrightness.Minimum = -255
        Me.hscBrightness.Name = "hscBrightness"
        Me.hscBrightness.Size = New System.Drawing.Size(114, 16)
        Me.hscBrightness.TabIndex = 28
        '
        'hscContrast
        '
        Me.hscContrast.LargeChange = 1
        Me.hscContrast.Location = New System.Drawing.Point(314, 195)
        Me.hscContrast.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.hscContrast.Maximum = 255
        Me.hscContrast.Minimum = -255
        Me.hscContrast.Name = "hscContrast"
        Me.hscContrast.Size = New System.Drawing.Size(114, 16)
        Me.hscContrast.TabIndex = 30
        '
        'hscSaturation
        '
        Me.hscSaturation.LargeChange = 1
        Me.hscSaturation.Location = New System.Drawing.Point(314, 215)
        Me.hscSaturation.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.hscSaturation.Maximum = 255
        Me.hscSaturation.Minimum = -255
        Me.hscSaturation.Name = "hscSaturation"
        Me.hscSaturation.Size = New System.Drawing.Size(114, 16)
        Me.hscSaturation.TabIndex = 29
        '
        'lblBrightness
        '
        Me.lblBrightness.ForeColor = System.Drawing.Color.White
        Me.lblBrightness.Location = New System.Drawing.Point(281, 174)
        Me.lblBrightness.Margin = New System.Windows.Forms.Padding(1)
        Me.lblBrightness.Name = "lblBrightness"
        Me.lblBrightness.Size = New System.Drawing.Size(30, 18)
        Me.lblBrightness.TabIndex = 34
        Me.lblBrightness.Text = "0"
        Me.lblBrightness.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblContrast
        '
        Me.lblContrast.ForeColor = System.Drawing.Color.White
        Me.lblContrast.Location = New System.Drawing.Point(281, 194)
        Me.lblContrast.Margin = New System.Windows.Forms.Padding(1)
        Me.lblContrast.Name = "lblContrast"
        Me.lblContrast.Size = New System.Drawing.Size(30, 18)
        Me.lblContrast.TabIndex = 35
        Me.lblContrast.Text = "0"
        Me.lblContrast.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaturation
        '
        Me.lblSaturation.ForeColor = System.Drawing.Color.White
        Me.lblSaturation.Location = New System.Drawing.Point(281, 214)
        Me.lblSaturation.Margin = New System.Windows.Forms.Padding(1)
        Me.lblSaturation.Name = "lblSaturation"
        Me.lblSaturation.Size = New System.Drawing.Size(30, 18)
        Me.lblSaturation.TabIndex = 36
        Me.lblSaturation.Text = "0"
        Me.lblSaturation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDefault
        '
        Me.btnDefault.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnDefault.ForeColor = System.Drawing.Color.White
        Me.btnDefault.Location = New System.Drawing.Point(314, 244)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(114, 25)
        Me.btnDefault.TabIndex = 37
        Me.btnDefault.Text = "Default"
        Me.btnDefault.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(12, 331)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 15)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Output progress"
        '
        'pgsInfo
        '
        Me.pgsInfo.BackColor = System.Drawing.Color.DimGray
        Me.pgsInfo.Location = New System.Drawing.Point(15, 349)
        Me.pgsInfo.Name = "pgsInfo"
        Me.pgsInfo.Size = New System.Drawing.Size(214, 19)
        Me.pgsInfo.TabIndex = 38
        '
        'frmCapture
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(444, 378)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.pgsInfo)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.picBrightness)
        Me.Controls.Add(Me.picContrast)
        Me.Controls.Add(Me.picSaturation)
        Me.Controls.Add(Me.hscBrightness)
        Me.Controls.Add(Me.hscContrast)
        Me.Controls.Add(Me.hscSaturation)
        Me.Controls.Add(Me.lblBrightness)
        Me.Controls.Add(Me.lblContrast)
        Me.Controls.Add(Me.lblSaturation)
        Me.Controls.Add(Me.chkSelAll)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picShow)
        Me.Controls.Add(Me.btnExportPath)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtExportPath)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lsvRecFile)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCapture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    "
        Me.TopMost = True
        CType(Me.picShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picContrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSaturation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsvRecFile As System.Windows.Forms.ListView
    Friend WithEvents colRecFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnExportPath As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtExportPath As System.Windows.Forms.TextBox
    Friend WithEvents picShow As System.Windows.Forms.PictureBox
    Friend WithEvents chkSelAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picBrightness As System.Windows.Forms.PictureBox
    Friend WithEvents picContrast As System.Windows.Forms.PictureBox
    Friend WithEvents picSaturation As System.Windows.Forms.PictureBox
    Friend WithEvents hscBrightness As System.Windows.Forms.HScrollBar
    Friend WithEvents hscContrast As System.Windows.Forms.HScrollBar
    Friend WithEvents hscSaturation As System.Windows.Forms.HScrollBar
    Friend WithEvents lblBrightness As System.Windows.Forms.Label
    Friend WithEvents lblContrast As System.Windows.Forms.Label
    Friend WithEvents lblSaturation As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pgsInfo As System.Windows.Forms.ProgressBar
End Class
