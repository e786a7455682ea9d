<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Me.tabSetup = New System.Windows.Forms.TabControl()
        Me.pgCamera = New System.Windows.Forms.TabPage()
        Me.btnDefColor = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.udBri = New System.Windows.Forms.DomainUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.udCon = New System.Windows.Forms.DomainUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.udSat = New System.Windows.Forms.DomainUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.udHue = New System.Windows.Forms.DomainUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSrvName = New System.Windows.Forms.Label()
        Me.txtSrvName = New System.Windows.Forms.TextBox()
        Me.lblAllRecSpeed = New System.Windows.Forms.Label()
        Me.cboAllRecSpeed = New System.Windows.Forms.ComboBox()
        Me.pnlCam = New System.Windows.Forms.Panel()
        Me.cboPtz = New System.Windows.Forms.ComboBox()
        Me.lblPtz = New System.Windows.Forms.Label()
        Me.btnPtz = New System.Windows.Forms.Button()
        Me.lblChkCamState = New System.Windows.Forms.Label()
        Me.btnChkCamState = New System.Windows.Forms.Button()
        Me.lblCamHidden = New System.Windows.Forms.Label()
        Me.btnCamHidden = New System.Windows.Forms.Button()
        Me.lblRecSpeed = New System.Windows.Forms.Label()
        Me.cboRecSpeed = New System.Windows.Forms.ComboBox()
        Me.lblRecQuality = New System.Windows.Forms.Label()
        Me.cboRecQuality = New System.Windows.Forms.ComboBox()
        Me.lblRecMode = New System.Windows.Forms.Label()
        Me.cboRecMode = New System.Windows.Forms.ComboBox()
        Me.lblRecWeek = New System.Windows.Forms.Label()
        Me.txtRecWeek = New System.Windows.Forms.TextBox()
        Me.lblRecSchedule = New System.Windows.Forms.Label()
        Me.txtRecSchedule = New System.Windows.Forms.TextBox()
        Me.lblCamName = New System.Windows.Forms.Label()
        Me.txtCamName = New System.Windows.Forms.TextBox()
        Me.lstCam = New System.Windows.Forms.ListBox()
        Me.pgAdmin = New System.Windows.Forms.TabPage()
        Me.lblWorkList = New System.Windows.Forms.Label()
        Me.btnAdminRun = New System.Windows.Forms.Button()
        Me.lstAdmin = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblMsg13 = New System.Windows.Forms.Label()
        Me.lblMsg12 = New System.Windows.Forms.Label()
        Me.lblMsg11 = New System.Windows.Forms.Label()
        Me.lblMsg10 = New System.Windows.Forms.Label()
        Me.lblMsg9 = New System.Windows.Forms.Label()
        Me.lblMsg8 = New System.Windows.Forms.Label()
        Me.lblMsg7 = New System.Windows.Forms.Label()
        Me.lblMsg6 = New System.Windows.Forms.Label()
        Me.lblMsg5 = New System.Windows.Forms.Label()
        Me.lblMsg4 = New System.Windows.Forms.Label()
        Me.lblMsg3 = New System.Windows.Forms.Label()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.lblMsg0 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnKeyboard = New System.Windows.Forms.Button()
        Me.tabSetup.SuspendLayout
        Me.pgCamera.SuspendLayout
        Me.pnlCam.SuspendLayout
        Me.pgAdmin.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'tabSetup
        '
        Me.tabSetup.Controls.Add(Me.pgCamera)
        Me.tabSetup.Controls.Add(Me.pgAdmin)
        Me.tabSetup.Location = New System.Drawing.Point(12, 12)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.SelectedIndex = 0
        Me.tabSetup.Size = New System.Drawing.Size(766, 501)
        Me.tabSetup.TabIndex = 0
        '
        'pgCamera
        '
        Me.pgCamera.BackColor = System.Drawing.Color.LightGray
        Me.pgCamera.Controls.Add(Me.btnDefColor)
        Me.pgCamera.Controls.Add(Me.Label12)
        Me.pgCamera.Controls.Add(Me.udBri)
        Me.pgCamera.Controls.Add(Me.Label11)
        Me.pgCamera.Controls.Add(Me.udCon)
        Me.pgCamera.Controls.Add(Me.Label10)
        Me.pgCamera.Controls.Add(Me.udSat)
        Me.pgCamera.Controls.Add(Me.Label9)
        Me.pgCamera.Controls.Add(Me.udHue)
        Me.pgCamera.Controls.Add(Me.Label3)
        Me.pgCamera.Controls.Add(Me.lblSrvName)
        Me.pgCamera.Controls.Add(Me.txtSrvName)
        Me.pgCamera.Controls.Add(Me.lblAllRecSpeed)
        Me.pgCamera.Controls.Add(Me.cboAllRecSpeed)
        Me.pgCamera.Controls.Add(Me.pnlCam)
        Me.pgCamera.Controls.Add(Me.lstCam)
        Me.pgCamera.Location = New System.Drawing.Point(4, 25)
        Me.pgCamera.Name = "pgCamera"
        Me.pgCamera.Padding = New System.Windows.Forms.Padding(3)
        Me.pgCamera.Size = New System.Drawing.Size(758, 472)
        Me.pgCamera.TabIndex = 0
        Me.pgCamera.Text = "攝影機"
        '
        'btnDefColor
        '
        Me.btnDefColor.Location = New System.Drawing.Point(612, 213)
        Me.btnDefColor.Name = "btnDefColor"
        Me.btnDefColor.Size = New System.Drawing.Size(128, 40)
        Me.btnDefColor.TabIndex = 16
        Me.btnDefColor.Text = "預設值"
        Me.btnDefColor.UseVisualStyleBackColor = true
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(595, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "亮度"
        '
        'udBri
        '
        Me.udBri.BackColor = System.Drawing.Color.White
        Me.udBri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.udBri.Items.Add("0")
        Me.udBri.Items.Add("1")
        Me.udBri.Items.Add("2")
        Me.udBri.Items.Add("3")
        Me.udBri.Items.Add("128")
        Me.udBri.Location = New System.Drawing.Point(684, 93)
        Me.udBri.Name = "udBri"
        Me.udBri.ReadOnly = true
        Me.udBri.Size = New System.Drawing.Size(68, 22)
        Me.udBri.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(595, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "對比"
        '
        'udCon
        '
        Me.udCon.BackColor = System.Drawing.Color.White
        Me.udCon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.udCon.Location = New System.Drawing.Point(684, 121)
        Me.udCon.Name = "udCon"
        Me.udCon.ReadOnly = true
        Me.udCon.Size = New System.Drawing.Size(68, 22)
        Me.udCon.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(595, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 16)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "顏色"
        '
        'udSat
        '
        Me.udSat.BackColor = System.Drawing.Color.White
        Me.udSat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.udSat.Location = New System.Drawing.Point(684, 177)
        Me.udSat.Name = "udSat"
        Me.udSat.ReadOnly = true
        Me.udSat.Size = New System.Drawing.Size(68, 22)
        Me.udSat.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(595, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "色調"
        '
        'udHue
        '
        Me.udHue.BackColor = System.Drawing.Color.White
        Me.udHue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.udHue.Location = New System.Drawing.Point(684, 149)
        Me.udHue.Name = "udHue"
        Me.udHue.ReadOnly = true
        Me.udHue.Size = New System.Drawing.Size(68, 22)
        Me.udHue.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(37, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "攝影機列表:"
        '
        'lblSrvName
        '
        Me.lblSrvName.AutoSize = true
        Me.lblSrvName.Location = New System.Drawing.Point(216, 20)
        Me.lblSrvName.Name = "lblSrvName"
        Me.lblSrvName.Size = New System.Drawing.Size(72, 16)
        Me.lblSrvName.TabIndex = 5
        Me.lblSrvName.Text = "主機名稱"
        '
        'txtSrvName
        '
        Me.txtSrvName.Location = New System.Drawing.Point(294, 17)
        Me.txtSrvName.Name = "txtSrvName"
        Me.txtSrvName.Size = New System.Drawing.Size(281, 22)
        Me.txtSrvName.TabIndex = 4
        '
        'lblAllRecSpeed
        '
        Me.lblAllRecSpeed.AutoSize = true
        Me.lblAllRecSpeed.Location = New System.Drawing.Point(248, 48)
        Me.lblAllRecSpeed.Name = "lblAllRecSpeed"
        Me.lblAllRecSpeed.Size = New System.Drawing.Size(40, 16)
        Me.lblAllRecSpeed.TabIndex = 3
        Me.lblAllRecSpeed.Text = "速度"
        '
        'cboAllRecSpeed
        '
        Me.cboAllRecSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllRecSpeed.FormattingEnabled = true
        Me.cboAllRecSpeed.Location = New System.Drawing.Point(294, 45)
        Me.cboAllRecSpeed.Name = "cboAllRecSpeed"
        Me.cboAllRecSpeed.Size = New System.Drawing.Size(200, 24)
        Me.cboAllRecSpeed.TabIndex = 2
        '
        'pnlCam
        '
        Me.pnlCam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCam.Controls.Add(Me.cboPtz)
        Me.pnlCam.Controls.Add(Me.lblPtz)
        Me.pnlCam.Controls.Add(Me.btnPtz)
        Me.pnlCam.Controls.Add(Me.lblChkCamState)
        Me.pnlCam.Controls.Add(Me.btnChkCamState)
        Me.pnlCam.Controls.Add(Me.lblCamHidden)
        Me.pnlCam.Controls.Add(Me.btnCamHidden)
        Me.pnlCam.Controls.Add(Me.lblRecSpeed)
        Me.pnlCam.Controls.Add(Me.cboRecSpeed)
        Me.pnlCam.Controls.Add(Me.lblRecQuality)
        Me.pnlCam.Controls.Add(Me.cboRecQuality)
        Me.pnlCam.Controls.Add(Me.lblRecMode)
        Me.pnlCam.Controls.Add(Me.cboRecMode)
        Me.pnlCam.Controls.Add(Me.lblRecWeek)
        Me.pnlCam.Controls.Add(Me.txtRecWeek)
        Me.pnlCam.Controls.Add(Me.lblRecSchedule)
        Me.pnlCam.Controls.Add(Me.txtRecSchedule)
        Me.pnlCam.Controls.Add(Me.lblCamName)
        Me.pnlCam.Controls.Add(Me.txtCamName)
        Me.pnlCam.Location = New System.Drawing.Point(209, 77)
        Me.pnlCam.Name = "pnlCam"
        Me.pnlCam.Size = New System.Drawing.Size(380, 340)
        Me.pnlCam.TabIndex = 1
        '
        'cboPtz
        '
        Me.cboPtz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtz.FormattingEnabled = true
        Me.cboPtz.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.cboPtz.Location = New System.Drawing.Point(126, 192)
        Me.cboPtz.Name = "cboPtz"
        Me.cboPtz.Size = New System.Drawing.Size(158, 24)
        Me.cboPtz.TabIndex = 25
        '
        'lblPtz
        '
        Me.lblPtz.BackColor = System.Drawing.Color.LightGray
        Me.lblPtz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPtz.Location = New System.Drawing.Point(18, 196)
        Me.lblPtz.Name = "lblPtz"
        Me.lblPtz.Size = New System.Drawing.Size(16, 16)
        Me.lblPtz.TabIndex = 24
        '
        'btnPtz
        '
        Me.btnPtz.Location = New System.Drawing.Point(12, 189)
        Me.btnPtz.Name = "btnPtz"
        Me.btnPtz.Size = New System.Drawing.Size(94, 31)
        Me.btnPtz.TabIndex = 23
        Me.btnPtz.Text = "PTZ"
        Me.btnPtz.UseVisualStyleBackColor = true
        '
        'lblChkCamState
        '
        Me.lblChkCamState.BackColor = System.Drawing.Color.LightGray
        Me.lblChkCamState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblChkCamState.Location = New System.Drawing.Point(146, 283)
        Me.lblChkCamState.Name = "lblChkCamState"
        Me.lblChkCamState.Size = New System.Drawing.Size(16, 16)
        Me.lblChkCamState.TabIndex = 21
        '
        'btnChkCamState
        '
        Me.btnChkCamState.Location = New System.Drawing.Point(141, 276)
        Me.btnChkCamState.Name = "btnChkCamState"
        Me.btnChkCamState.Size = New System.Drawing.Size(202, 31)
        Me.btnChkCamState.TabIndex = 22
        Me.btnChkCamState.Text = "檢查攝影機信號"
        Me.btnChkCamState.UseVisualStyleBackColor = true
        '
        'lblCamHidden
        '
        Me.lblCamHidden.BackColor = System.Drawing.Color.LightGray
        Me.lblCamHidden.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCamHidden.Location = New System.Drawing.Point(32, 283)
        Me.lblCamHidden.Name = "lblCamHidden"
        Me.lblCamHidden.Size = New System.Drawing.Size(16, 16)
        Me.lblCamHidden.TabIndex = 20
        '
        'btnCamHidden
        '
        Me.btnCamHidden.Location = New System.Drawing.Point(26, 276)
        Me.btnCamHidden.Name = "btnCamHidden"
        Me.btnCamHidden.Size = New System.Drawing.Size(94, 31)
        Me.btnCamHidden.TabIndex = 19
        Me.btnCamHidden.Text = "隱藏"
        Me.btnCamHidden.UseVisualStyleBackColor = true
        '
        'lblRecSpeed
        '
        Me.lblRecSpeed.Location = New System.Drawing.Point(9, 165)
        Me.lblRecSpeed.Name = "lblRecSpeed"
        Me.lblRecSpeed.Size = New System.Drawing.Size(111, 16)
        Me.lblRecSpeed.TabIndex = 17
        Me.lblRecSpeed.Text = "速度"
        Me.lblRecSpeed.Visible = false
        '
        'cboRecSpeed
        '
        Me.cboRecSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecSpeed.FormattingEnabled = true
        Me.cboRecSpeed.Location = New System.Drawing.Point(126, 162)
        Me.cboRecSpeed.Name = "cboRecSpeed"
        Me.cboRecSpeed.Size = New System.Drawing.Size(158, 24)
        Me.cboRecSpeed.TabIndex = 16
        Me.cboRecSpeed.Visible = false
        '
        'lblRecQuality
        '
        Me.lblRecQuality.Location = New System.Drawing.Point(9, 135)
        Me.lblRecQuality.Name = "lblRecQuality"
        Me.lblRecQuality.Size = New System.Drawing.Size(111, 16)
        Me.lblRecQuality.TabIndex = 15
        Me.lblRecQuality.Text = "錄影品質"
        '
        'cboRecQuality
        '
        Me.cboRecQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecQuality.FormattingEnabled = true
        Me.cboRecQuality.Location = New System.Drawing.Point(126, 132)
        Me.cboRecQuality.Name = "cboRecQuality"
        Me.cboRecQuality.Size = New System.Drawing.Size(158, 24)
        Me.cboRecQuality.TabIndex = 14
        '
        'lblRecMode
        '
        Me.lblRecMode.Location = New System.Drawing.Point(9, 105)
        Me.lblRecMode.Name = "lblRecMode"
        Me.lblRecMode.Size = New System.Drawing.Size(111, 16)
        Me.lblRecMode.TabIndex = 13
        Me.lblRecMode.Text = "錄影模式"
        '
        'cboRecMode
        '
        Me.cboRecMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecMode.FormattingEnabled = true
        Me.cboRecMode.Location = New System.Drawing.Point(126, 102)
        Me.cboRecMode.Name = "cboRecMode"
        Me.cboRecMode.Size = New System.Drawing.Size(158, 24)
        Me.cboRecMode.TabIndex = 12
        '
        'lblRecWeek
        '
        Me.lblRecWeek.Location = New System.Drawing.Point(9, 77)
        Me.lblRecWeek.Name = "lblRecWeek"
        Me.lblRecWeek.Size = New System.Drawing.Size(111, 16)
        Me.lblRecWeek.TabIndex = 11
        Me.lblRecWeek.Text = "星期"
        '
        'txtRecWeek
        '
        Me.txtRecWeek.Location = New System.Drawing.Point(126, 74)
        Me.txtRecWeek.MaxLength = 100
        Me.txtRecWeek.Name = "txtRecWeek"
        Me.txtRecWeek.Size = New System.Drawing.Size(239, 22)
        Me.txtRecWeek.TabIndex = 10
        '
        'lblRecSchedule
        '
        Me.lblRecSchedule.Location = New System.Drawing.Point(9, 49)
        Me.lblRecSchedule.Name = "lblRecSchedule"
        Me.lblRecSchedule.Size = New System.Drawing.Size(111, 16)
        Me.lblRecSchedule.TabIndex = 9
        Me.lblRecSchedule.Text = "定時錄影"
        '
        'txtRecSchedule
        '
        Me.txtRecSchedule.Location = New System.Drawing.Point(126, 46)
        Me.txtRecSchedule.MaxLength = 100
        Me.txtRecSchedule.Name = "txtRecSchedule"
        Me.txtRecSchedule.Size = New System.Drawing.Size(239, 22)
        Me.txtRecSchedule.TabIndex = 8
        '
        'lblCamName
        '
        Me.lblCamName.Location = New System.Drawing.Point(9, 21)
        Me.lblCamName.Name = "lblCamName"
        Me.lblCamName.Size = New System.Drawing.Size(111, 16)
        Me.lblCamName.TabIndex = 7
        Me.lblCamName.Text = "名稱"
        '
        'txtCamName
        '
        Me.txtCamName.Location = New System.Drawing.Point(126, 18)
        Me.txtCamName.MaxLength = 24
        Me.txtCamName.Name = "txtCamName"
        Me.txtCamName.Size = New System.Drawing.Size(239, 22)
        Me.txtCamName.TabIndex = 6
        '
        'lstCam
        '
        Me.lstCam.FormattingEnabled = true
        Me.lstCam.ItemHeight = 16
        Me.lstCam.Location = New System.Drawing.Point(29, 77)
        Me.lstCam.Name = "lstCam"
        Me.lstCam.Size = New System.Drawing.Size(174, 340)
        Me.lstCam.TabIndex = 0
        '
        'pgAdmin
        '
        Me.pgAdmin.BackColor = System.Drawing.Color.LightGray
        Me.pgAdmin.Controls.Add(Me.lblWorkList)
        Me.pgAdmin.Controls.Add(Me.btnAdminRun)
        Me.pgAdmin.Controls.Add(Me.lstAdmin)
        Me.pgAdmin.Location = New System.Drawing.Point(4, 22)
        Me.pgAdmin.Name = "pgAdmin"
        Me.pgAdmin.Padding = New System.Windows.Forms.Padding(3)
        Me.pgAdmin.Size = New System.Drawing.Size(758, 475)
        Me.pgAdmin.TabIndex = 1
        Me.pgAdmin.Text = "系統管理"
        '
        'lblWorkList
        '
        Me.lblWorkList.AutoSize = true
        Me.lblWorkList.Location = New System.Drawing.Point(87, 49)
        Me.lblWorkList.Name = "lblWorkList"
        Me.lblWorkList.Size = New System.Drawing.Size(76, 16)
        Me.lblWorkList.TabIndex = 7
        Me.lblWorkList.Text = "工作項目:"
        '
        'btnAdminRun
        '
        Me.btnAdminRun.Location = New System.Drawing.Point(560, 168)
        Me.btnAdminRun.Name = "btnAdminRun"
        Me.btnAdminRun.Size = New System.Drawing.Size(128, 40)
        Me.btnAdminRun.TabIndex = 2
        Me.btnAdminRun.Text = "執行"
        Me.btnAdminRun.UseVisualStyleBackColor = true
        '
        'lstAdmin
        '
        Me.lstAdmin.FormattingEnabled = true
        Me.lstAdmin.ItemHeight = 16
        Me.lstAdmin.Location = New System.Drawing.Point(88, 80)
        Me.lstAdmin.Name = "lstAdmin"
        Me.lstAdmin.Size = New System.Drawing.Size(424, 228)
        Me.lstAdmin.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblMsg13)
        Me.Panel1.Controls.Add(Me.lblMsg12)
        Me.Panel1.Controls.Add(Me.lblMsg11)
        Me.Panel1.Controls.Add(Me.lblMsg10)
        Me.Panel1.Controls.Add(Me.lblMsg9)
        Me.Panel1.Controls.Add(Me.lblMsg8)
        Me.Panel1.Controls.Add(Me.lblMsg7)
        Me.Panel1.Controls.Add(Me.lblMsg6)
        Me.Panel1.Controls.Add(Me.lblMsg5)
        Me.Panel1.Controls.Add(Me.lblMsg4)
        Me.Panel1.Controls.Add(Me.lblMsg3)
        Me.Panel1.Controls.Add(Me.lblMsg2)
        Me.Panel1.Controls.Add(Me.lblMsg1)
        Me.Panel1.Controls.Add(Me.lblMsg0)
        Me.Panel1.Location = New System.Drawing.Point(2, 356)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(315, 190)
        Me.Panel1.TabIndex = 17
        Me.Panel1.Visible = false
        '
        'lblMsg13
        '
        Me.lblMsg13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg13.Location = New System.Drawing.Point(102, 84)
        Me.lblMsg13.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg13.Name = "lblMsg13"
        Me.lblMsg13.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg13.TabIndex = 13
        Me.lblMsg13.Text = "設定完成"
        '
        'lblMsg12
        '
        Me.lblMsg12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg12.Location = New System.Drawing.Point(102, 64)
        Me.lblMsg12.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg12.Name = "lblMsg12"
        Me.lblMsg12.Size = New System.Drawing.Size(191, 18)
        Me.lblMsg12.TabIndex = 12
        Me.lblMsg12.Text = "4. 變更日期/時間"
        '
        'lblMsg11
        '
        Me.lblMsg11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg11.Location = New System.Drawing.Point(102, 44)
        Me.lblMsg11.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg11.Name = "lblMsg11"
        Me.lblMsg11.Size = New System.Drawing.Size(191, 18)
        Me.lblMsg11.TabIndex = 11
        Me.lblMsg11.Text = "3. 變更密碼 - 操作員"
        '
        'lblMsg10
        '
        Me.lblMsg10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg10.Location = New System.Drawing.Point(102, 24)
        Me.lblMsg10.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg10.Name = "lblMsg10"
        Me.lblMsg10.Size = New System.Drawing.Size(191, 18)
        Me.lblMsg10.TabIndex = 10
        Me.lblMsg10.Text = "2. 變更密碼 - 系統操作員"
        '
        'lblMsg9
        '
        Me.lblMsg9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg9.Location = New System.Drawing.Point(102, 4)
        Me.lblMsg9.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg9.Name = "lblMsg9"
        Me.lblMsg9.Size = New System.Drawing.Size(191, 18)
        Me.lblMsg9.TabIndex = 9
        Me.lblMsg9.Text = "1. 變更密碼 - 系統管理者"
        '
        'lblMsg8
        '
        Me.lblMsg8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg8.Location = New System.Drawing.Point(3, 164)
        Me.lblMsg8.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg8.Name = "lblMsg8"
        Me.lblMsg8.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg8.TabIndex = 8
        Me.lblMsg8.Text = "尚可"
        '
        'lblMsg7
        '
        Me.lblMsg7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg7.Location = New System.Drawing.Point(3, 144)
        Me.lblMsg7.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg7.TabIndex = 7
        Me.lblMsg7.Text = "普通"
        '
        'lblMsg6
        '
        Me.lblMsg6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg6.Location = New System.Drawing.Point(3, 124)
        Me.lblMsg6.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg6.TabIndex = 6
        Me.lblMsg6.Text = "好"
        '
        'lblMsg5
        '
        Me.lblMsg5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg5.Location = New System.Drawing.Point(3, 104)
        Me.lblMsg5.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg5.TabIndex = 5
        Me.lblMsg5.Text = "很好"
        '
        'lblMsg4
        '
        Me.lblMsg4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg4.Location = New System.Drawing.Point(3, 84)
        Me.lblMsg4.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg4.TabIndex = 4
        Me.lblMsg4.Text = "最好"
        '
        'lblMsg3
        '
        Me.lblMsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg3.Location = New System.Drawing.Point(3, 64)
        Me.lblMsg3.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg3.TabIndex = 3
        Me.lblMsg3.Text = "長時間"
        '
        'lblMsg2
        '
        Me.lblMsg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg2.Location = New System.Drawing.Point(3, 44)
        Me.lblMsg2.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg2.TabIndex = 2
        Me.lblMsg2.Text = "高畫質"
        '
        'lblMsg1
        '
        Me.lblMsg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg1.Location = New System.Drawing.Point(3, 24)
        Me.lblMsg1.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg1.TabIndex = 1
        Me.lblMsg1.Text = "最快"
        '
        'lblMsg0
        '
        Me.lblMsg0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg0.Location = New System.Drawing.Point(3, 4)
        Me.lblMsg0.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg0.TabIndex = 0
        Me.lblMsg0.Text = "個別設定"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(382, 519)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(128, 40)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "確定"
        Me.btnOK.UseVisualStyleBackColor = true
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(516, 519)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(128, 40)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'btnKeyboard
        '
        Me.btnKeyboard.Location = New System.Drawing.Point(650, 519)
        Me.btnKeyboard.Name = "btnKeyboard"
        Me.btnKeyboard.Size = New System.Drawing.Size(128, 40)
        Me.btnKeyboard.TabIndex = 3
        Me.btnKeyboard.Text = "鍵盤"
        Me.btnKeyboard.UseVisualStyleBackColor = true
        '
        'frmSetup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(790, 571)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnKeyboard)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabSetup)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Digital Recorder Setup"
        Me.tabSetup.ResumeLayout(false)
        Me.pgCamera.ResumeLayout(false)
        Me.pgCamera.PerformLayout
        Me.pnlCam.ResumeLayout(false)
        Me.pnlCam.PerformLayout
        Me.pgAdmin.ResumeLayout(false)
        Me.pgAdmin.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents tabSetup As System.Windows.Forms.TabControl
    Friend WithEvents pgCamera As System.Windows.Forms.TabPage
    Friend WithEvents lstCam As System.Windows.Forms.ListBox
    Friend WithEvents pgAdmin As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnKeyboard As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSrvName As System.Windows.Forms.Label
    Friend WithEvents txtSrvName As System.Windows.Forms.TextBox
    Friend WithEvents lblAllRecSpeed As System.Windows.Forms.Label
    Friend WithEvents cboAllRecSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCam As System.Windows.Forms.Panel
    Friend WithEvents lblRecQuality As System.Windows.Forms.Label
    Friend WithEvents cboRecQuality As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecMode As System.Windows.Forms.Label
    Friend WithEvents cboRecMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecWeek As System.Windows.Forms.Label
    Friend WithEvents txtRecWeek As System.Windows.Forms.TextBox
    Friend WithEvents lblRecSchedule As System.Windows.Forms.Label
    Friend WithEvents txtRecSchedule As System.Windows.Forms.TextBox
    Friend WithEvents lblCamName As System.Windows.Forms.Label
    Friend WithEvents txtCamName As System.Windows.Forms.TextBox
    Friend WithEvents udHue As System.Windows.Forms.DomainUpDown
    Friend WithEvents btnDefColor As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents udBri As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents udCon As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents udSat As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblRecSpeed As System.Windows.Forms.Label
    Friend WithEvents cboRecSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents lblCamHidden As System.Windows.Forms.Label
    Friend WithEvents btnCamHidden As System.Windows.Forms.Button
    Friend WithEvents lblChkCamState As System.Windows.Forms.Label
    Friend WithEvents btnChkCamState As System.Windows.Forms.Button
    Friend WithEvents lblPtz As System.Windows.Forms.Label
    Friend WithEvents btnPtz As System.Windows.Forms.Button
    Friend WithEvents cboPtz As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
    Friend WithEvents lblMsg8 As System.Windows.Forms.Label
    Friend WithEvents lblMsg7 As System.Windows.Forms.Label
    Friend WithEvents lblMsg6 As System.Windows.Forms.Label
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblWorkList As System.Windows.Forms.Label
    Friend WithEvents btnAdminRun As System.Windows.Forms.Button
    Friend WithEvents lstAdmin As System.Windows.Forms.ListBox
    Friend WithEvents lblMsg11 As System.Windows.Forms.Label
    Friend WithEvents lblMsg10 As System.Windows.Forms.Label
    Friend WithEvents lblMsg9 As System.Windows.Forms.Label
    Friend WithEvents lblMsg12 As System.Windows.Forms.Label
    Friend WithEvents lblMsg13 As System.Windows.Forms.Label
End Class
