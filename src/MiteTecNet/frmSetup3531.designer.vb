Partial Class frmSetup3531
    Inherits System.Windows.Forms.Form

    'Windows Form 設計工具所需的
    'NOTE: 以下的程序為 Windows Form 設計工具所需的
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabSetup = New System.Windows.Forms.TabControl
        Me.pgCamera = New System.Windows.Forms.TabPage
        Me.lblMsg4 = New System.Windows.Forms.Label
        Me.pnlCam = New System.Windows.Forms.Panel
        Me.btnCamInfoCancel = New System.Windows.Forms.Button
        Me.btnCamInfoSave = New System.Windows.Forms.Button
        Me.pnlCamMotionSet = New System.Windows.Forms.Panel
        Me.lblSensitivity = New System.Windows.Forms.Label
        Me.chkMotionAdd = New System.Windows.Forms.CheckBox
        Me.btnMotionDel = New System.Windows.Forms.Button
        Me.tbrSensitivity = New System.Windows.Forms.TrackBar
        Me.numSensitivity = New System.Windows.Forms.NumericUpDown
        Me.lblChType = New System.Windows.Forms.Label
        Me.cboChType = New System.Windows.Forms.ComboBox
        Me.chkChEnable = New System.Windows.Forms.CheckBox
        Me.pnlTypeTw2968 = New System.Windows.Forms.Panel
        Me.txtTw2968ChNo = New System.Windows.Forms.TextBox
        Me.lblTw2968ChNo = New System.Windows.Forms.Label
        Me.pnlTypeIPCam = New System.Windows.Forms.Panel
        Me.ipxIPCamIP = New lunLib.IPTextBox
        Me.lblIPCamIP = New System.Windows.Forms.Label
        Me.tabCamInfo = New System.Windows.Forms.TabControl
        Me.pgCamColor = New System.Windows.Forms.TabPage
        Me.btnDefColor = New System.Windows.Forms.Button
        Me.tbrHue = New System.Windows.Forms.TrackBar
        Me.tbrCon = New System.Windows.Forms.TrackBar
        Me.tbrBri = New System.Windows.Forms.TrackBar
        Me.lblMsg3 = New System.Windows.Forms.Label
        Me.tbrSat = New System.Windows.Forms.TrackBar
        Me.numSat = New System.Windows.Forms.NumericUpDown
        Me.numBri = New System.Windows.Forms.NumericUpDown
        Me.numCon = New System.Windows.Forms.NumericUpDown
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.numHue = New System.Windows.Forms.NumericUpDown
        Me.lblMsg0 = New System.Windows.Forms.Label
        Me.lblMsg2 = New System.Windows.Forms.Label
        Me.pgDayNightColor = New System.Windows.Forms.TabPage
        Me.btnIrSchedule = New System.Windows.Forms.Button
        Me.tabDayNight = New System.Windows.Forms.TabControl
        Me.pgDay = New System.Windows.Forms.TabPage
        Me.tbrDayGam = New System.Windows.Forms.TrackBar
        Me.tbrDaySha = New System.Windows.Forms.TrackBar
        Me.lblMsg22 = New System.Windows.Forms.Label
        Me.numDaySha = New System.Windows.Forms.NumericUpDown
        Me.numDayGam = New System.Windows.Forms.NumericUpDown
        Me.lblMsg21 = New System.Windows.Forms.Label
        Me.tbrDayHue = New System.Windows.Forms.TrackBar
        Me.tbrDayCon = New System.Windows.Forms.TrackBar
        Me.tbrDayBri = New System.Windows.Forms.TrackBar
        Me.lblMsg19 = New System.Windows.Forms.Label
        Me.tbrDaySat = New System.Windows.Forms.TrackBar
        Me.numDaySat = New System.Windows.Forms.NumericUpDown
        Me.numDayBri = New System.Windows.Forms.NumericUpDown
        Me.numDayCon = New System.Windows.Forms.NumericUpDown
        Me.lblMsg17 = New System.Windows.Forms.Label
        Me.numDayHue = New System.Windows.Forms.NumericUpDown
        Me.lblMsg20 = New System.Windows.Forms.Label
        Me.lblMsg18 = New System.Windows.Forms.Label
        Me.pgNight = New System.Windows.Forms.TabPage
        Me.tbrNightGam = New System.Windows.Forms.TrackBar
        Me.tbrNightSha = New System.Windows.Forms.TrackBar
        Me.lblMsg28 = New System.Windows.Forms.Label
        Me.numNightSha = New System.Windows.Forms.NumericUpDown
        Me.numNightGam = New System.Windows.Forms.NumericUpDown
        Me.lblMsg27 = New System.Windows.Forms.Label
        Me.tbrNightHue = New System.Windows.Forms.TrackBar
        Me.tbrNightCon = New System.Windows.Forms.TrackBar
        Me.tbrNightBri = New System.Windows.Forms.TrackBar
        Me.lblMsg25 = New System.Windows.Forms.Label
        Me.tbrNightSat = New System.Windows.Forms.TrackBar
        Me.numNightSat = New System.Windows.Forms.NumericUpDown
        Me.numNightBri = New System.Windows.Forms.NumericUpDown
        Me.numNightCon = New System.Windows.Forms.NumericUpDown
        Me.lblMsg23 = New System.Windows.Forms.Label
        Me.numNightHue = New System.Windows.Forms.NumericUpDown
        Me.lblMsg26 = New System.Windows.Forms.Label
        Me.lblMsg24 = New System.Windows.Forms.Label
        Me.btnDefDayNightColor = New System.Windows.Forms.Button
        Me.pgCamCtrl = New System.Windows.Forms.TabPage
        Me.cboVideoSize = New System.Windows.Forms.ComboBox
        Me.lblVideoSize = New System.Windows.Forms.Label
        Me.cboRecBitrate = New System.Windows.Forms.ComboBox
        Me.lblRecGop = New System.Windows.Forms.Label
        Me.cboRecGop = New System.Windows.Forms.ComboBox
        Me.lblRecBitrate = New System.Windows.Forms.Label
        Me.lblFlip = New System.Windows.Forms.Label
        Me.cboFlip = New System.Windows.Forms.ComboBox
        Me.cboNtscPal = New System.Windows.Forms.ComboBox
        Me.cboRecMode = New System.Windows.Forms.ComboBox
        Me.lblNtscPal = New System.Windows.Forms.Label
        Me.lblRecFPS = New System.Windows.Forms.Label
        Me.lblRecMode = New System.Windows.Forms.Label
        Me.cboRecFPS = New System.Windows.Forms.ComboBox
        Me.pgCamOther = New System.Windows.Forms.TabPage
        Me.chkCamRecordD1Format = New System.Windows.Forms.CheckBox
        Me.chkCamShield = New System.Windows.Forms.CheckBox
        Me.chkVlossAlarm = New System.Windows.Forms.CheckBox
        Me.chkOsdDisplay = New System.Windows.Forms.CheckBox
        Me.pnlTypeRtsp = New System.Windows.Forms.Panel
        Me.lblRtspPwd = New System.Windows.Forms.Label
        Me.txtRtspPwd = New System.Windows.Forms.TextBox
        Me.lblRtspUid = New System.Windows.Forms.Label
        Me.txtRtspUid = New System.Windows.Forms.TextBox
        Me.lblRtspUrl = New System.Windows.Forms.Label
        Me.txtRtspUrl = New System.Windows.Forms.TextBox
        Me.picSetup = New System.Windows.Forms.PictureBox
        Me.lblCamName = New System.Windows.Forms.Label
        Me.txtCamName = New System.Windows.Forms.TextBox
        Me.lstCam = New System.Windows.Forms.ListBox
        Me.pgRecSc = New System.Windows.Forms.TabPage
        Me.btnDvrRecInfoCancel = New System.Windows.Forms.Button
        Me.btnDvrRecInfoSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstScCam = New System.Windows.Forms.ListBox
        Me.lblMsg5 = New System.Windows.Forms.Label
        Me.lblFri = New System.Windows.Forms.Label
        Me.lblThu = New System.Windows.Forms.Label
        Me.lblSat = New System.Windows.Forms.Label
        Me.lblWed = New System.Windows.Forms.Label
        Me.lblTue = New System.Windows.Forms.Label
        Me.lblMon = New System.Windows.Forms.Label
        Me.lblSun = New System.Windows.Forms.Label
        Me.Sc5 = New timeSchedule.TimeScheduleControl
        Me.Sc6 = New timeSchedule.TimeScheduleControl
        Me.Sc0 = New timeSchedule.TimeScheduleControl
        Me.Sc1 = New timeSchedule.TimeScheduleControl
        Me.Sc2 = New timeSchedule.TimeScheduleControl
        Me.Sc4 = New timeSchedule.TimeScheduleControl
        Me.Sc3 = New timeSchedule.TimeScheduleControl
        Me.btnScApply = New System.Windows.Forms.Button
        Me.btnScClear = New System.Windows.Forms.Button
        Me.btnScAllDay = New System.Windows.Forms.Button
        Me.pgAlarmSc = New System.Windows.Forms.TabPage
        Me.btnDvrAlmRecInfoCancel = New System.Windows.Forms.Button
        Me.btnDvrAlmRecInfoSave = New System.Windows.Forms.Button
        Me.cboPostSec = New System.Windows.Forms.ComboBox
        Me.cboPreSec = New System.Windows.Forms.ComboBox
        Me.chkScAlmCardInst = New System.Windows.Forms.CheckBox
        Me.chkScAlmVLoss = New System.Windows.Forms.CheckBox
        Me.chkScAlmMotion = New System.Windows.Forms.CheckBox
        Me.chkScAlmSensor = New System.Windows.Forms.CheckBox
        Me.chkScAlmAll = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstScAlmCam = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblPostAlarm = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPreAlarm = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ScAlm5 = New timeSchedule.TimeScheduleControl
        Me.ScAlm6 = New timeSchedule.TimeScheduleControl
        Me.ScAlm0 = New timeSchedule.TimeScheduleControl
        Me.ScAlm1 = New timeSchedule.TimeScheduleControl
        Me.ScAlm2 = New timeSchedule.TimeScheduleControl
        Me.ScAlm4 = New timeSchedule.TimeScheduleControl
        Me.ScAlm3 = New timeSchedule.TimeScheduleControl
        Me.btnScAlmApply = New System.Windows.Forms.Button
        Me.btnScAlmClear = New System.Windows.Forms.Button
        Me.btnScAlmAllDay = New System.Windows.Forms.Button
        Me.pgNetInfo = New System.Windows.Forms.TabPage
        Me.tabNetInfo = New System.Windows.Forms.TabControl
        Me.pgDvrNet = New System.Windows.Forms.TabPage
        Me.gbxNetInfo = New System.Windows.Forms.GroupBox
        Me.pnlAutoDNS = New System.Windows.Forms.Panel
        Me.lblMsg9 = New System.Windows.Forms.Label
        Me.ipbMasterDNS = New lunLib.IPTextBox
        Me.ipbSlaveDNS = New lunLib.IPTextBox
        Me.lblMsg10 = New System.Windows.Forms.Label
        Me.chkAutoDNS = New System.Windows.Forms.CheckBox
        Me.chkUpnpEnable = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdoNetTypePPPoE = New System.Windows.Forms.RadioButton
        Me.pnlNetTypePPPoE = New System.Windows.Forms.Panel
        Me.txtPPPoEPwd = New System.Windows.Forms.TextBox
        Me.txtPPPoEUid = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.rdoNetTypeStatic = New System.Windows.Forms.RadioButton
        Me.rdoNetTypeDHCP = New System.Windows.Forms.RadioButton
        Me.pnlNetTypeStatic = New System.Windows.Forms.Panel
        Me.lblMsg6 = New System.Windows.Forms.Label
        Me.ipbIPAddr = New lunLib.IPTextBox
        Me.ipbSubMask = New lunLib.IPTextBox
        Me.ipbGateway = New lunLib.IPTextBox
        Me.lblMsg8 = New System.Windows.Forms.Label
        Me.lblMsg7 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.lblRemoteBitrate = New System.Windows.Forms.Label
        Me.lblMsg11 = New System.Windows.Forms.Label
        Me.cboRemoteBitrate = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.pgDvrDDNS = New System.Windows.Forms.TabPage
        Me.gbxDdnsInfo = New System.Windows.Forms.GroupBox
        Me.pnlDdnsEnable = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDdnsName = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.chkDdnsEnable = New System.Windows.Forms.CheckBox
        Me.pgDvrMail = New System.Windows.Forms.TabPage
        Me.gbxMailInfo = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnDvrNetInfoCancel = New System.Windows.Forms.Button
        Me.btnDvrNetInfoSave = New System.Windows.Forms.Button
        Me.lstNetInfo = New System.Windows.Forms.ListBox
        Me.pgAdmin = New System.Windows.Forms.TabPage
        Me.btnDvrAdminCancel = New System.Windows.Forms.Button
        Me.btnDvrAdminSave = New System.Windows.Forms.Button
        Me.tabAdmin = New System.Windows.Forms.TabControl
        Me.pgSysSet = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.nudTemperOffset = New System.Windows.Forms.NumericUpDown
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboDvrBeepSec = New System.Windows.Forms.ComboBox
        Me.pgFileExport = New System.Windows.Forms.TabPage
        Me.pgBackupSet = New System.Windows.Forms.TabPage
        Me.pgHddSet = New System.Windows.Forms.TabPage
        Me.pgPwdSet = New System.Windows.Forms.TabPage
        Me.gbxPwSet = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtConfirmPwd = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtNewPwd = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtOldPwd = New System.Windows.Forms.TextBox
        Me.cboPwdSet = New System.Windows.Forms.ComboBox
        Me.pgDateTimeSet = New System.Windows.Forms.TabPage
        Me.gbxTimeSet = New System.Windows.Forms.GroupBox
        Me.chkTimeSrvEnable = New System.Windows.Forms.CheckBox
        Me.dtpDvrTime = New System.Windows.Forms.DateTimePicker
        Me.dtpDvrDate = New System.Windows.Forms.DateTimePicker
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtTimeSrvName = New System.Windows.Forms.TextBox
        Me.cboUtcOffset = New System.Windows.Forms.ComboBox
        Me.pgFwUpdate = New System.Windows.Forms.TabPage
        Me.Label47 = New System.Windows.Forms.Label
        Me.lstAdmin = New System.Windows.Forms.ListBox
        Me.lblFwVer = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblMsg16 = New System.Windows.Forms.Label
        Me.lblMsg15 = New System.Windows.Forms.Label
        Me.lblAdminPwd = New System.Windows.Forms.Label
        Me.lblMsg14 = New System.Windows.Forms.Label
        Me.lblMsg13 = New System.Windows.Forms.Label
        Me.lblPlayPwd = New System.Windows.Forms.Label
        Me.lblMsg12 = New System.Windows.Forms.Label
        Me.lblLivePwd = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.picKeyboard = New System.Windows.Forms.PictureBox
        Me.tabSetup.SuspendLayout()
        Me.pgCamera.SuspendLayout()
        Me.pnlCam.SuspendLayout()
        Me.pnlCamMotionSet.SuspendLayout()
        CType(Me.tbrSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTypeTw2968.SuspendLayout()
        Me.pnlTypeIPCam.SuspendLayout()
        Me.tabCamInfo.SuspendLayout()
        Me.pgCamColor.SuspendLayout()
        CType(Me.tbrHue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrBri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrSat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgDayNightColor.SuspendLayout()
        Me.tabDayNight.SuspendLayout()
        Me.pgDay.SuspendLayout()
        CType(Me.tbrDayGam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrDaySha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDaySha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDayGam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrDayHue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrDayCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrDayBri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrDaySat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDaySat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDayBri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDayCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDayHue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgNight.SuspendLayout()
        CType(Me.tbrNightGam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrNightSha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNightSha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNightGam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrNightHue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrNightCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrNightBri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrNightSat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNightSat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNightBri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNightCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNightHue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgCamCtrl.SuspendLayout()
        Me.pgCamOther.SuspendLayout()
        Me.pnlTypeRtsp.SuspendLayout()
        CType(Me.picSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgRecSc.SuspendLayout()
        Me.pgAlarmSc.SuspendLayout()
        Me.pgNetInfo.SuspendLayout()
        Me.tabNetInfo.SuspendLayout()
        Me.pgDvrNet.SuspendLayout()
        Me.gbxNetInfo.SuspendLayout()
        Me.pnlAutoDNS.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlNetTypePPPoE.SuspendLayout()
        Me.pnlNetTypeStatic.SuspendLayout()
        Me.pgDvrDDNS.SuspendLayout()
        Me.gbxDdnsInfo.SuspendLayout()
        Me.pnlDdnsEnable.SuspendLayout()
        Me.pgDvrMail.SuspendLayout()
        Me.gbxMailInfo.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pgAdmin.SuspendLayout()
        Me.tabAdmin.SuspendLayout()
        Me.pgSysSet.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudTemperOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.pgPwdSet.SuspendLayout()
        Me.gbxPwSet.SuspendLayout()
        Me.pgDateTimeSet.SuspendLayout()
        Me.gbxTimeSet.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.picKeyboard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSetup
        '
        Me.tabSetup.Controls.Add(Me.pgCamera)
        Me.tabSetup.Controls.Add(Me.pgRecSc)
        Me.tabSetup.Controls.Add(Me.pgAlarmSc)
        Me.tabSetup.Controls.Add(Me.pgNetInfo)
        Me.tabSetup.Controls.Add(Me.pgAdmin)
        Me.tabSetup.Location = New System.Drawing.Point(12, 12)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.SelectedIndex = 0
        Me.tabSetup.Size = New System.Drawing.Size(785, 598)
        Me.tabSetup.TabIndex = 18
        '
        'pgCamera
        '
        Me.pgCamera.BackColor = System.Drawing.Color.LightGray
        Me.pgCamera.Controls.Add(Me.lblMsg4)
        Me.pgCamera.Controls.Add(Me.pnlCam)
        Me.pgCamera.Controls.Add(Me.lstCam)
        Me.pgCamera.Location = New System.Drawing.Point(4, 24)
        Me.pgCamera.Name = "pgCamera"
        Me.pgCamera.Padding = New System.Windows.Forms.Padding(3)
        Me.pgCamera.Size = New System.Drawing.Size(777, 570)
        Me.pgCamera.TabIndex = 0
        Me.pgCamera.Text = "攝影機"
        Me.pgCamera.UseVisualStyleBackColor = True
        '
        'lblMsg4
        '
        Me.lblMsg4.AutoSize = True
        Me.lblMsg4.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblMsg4.Location = New System.Drawing.Point(6, 19)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(67, 15)
        Me.lblMsg4.TabIndex = 6
        Me.lblMsg4.Text = "攝影機列表"
        '
        'pnlCam
        '
        Me.pnlCam.BackColor = System.Drawing.Color.Silver
        Me.pnlCam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCam.Controls.Add(Me.btnCamInfoCancel)
        Me.pnlCam.Controls.Add(Me.btnCamInfoSave)
        Me.pnlCam.Controls.Add(Me.pnlCamMotionSet)
        Me.pnlCam.Controls.Add(Me.lblChType)
        Me.pnlCam.Controls.Add(Me.cboChType)
        Me.pnlCam.Controls.Add(Me.chkChEnable)
        Me.pnlCam.Controls.Add(Me.pnlTypeTw2968)
        Me.pnlCam.Controls.Add(Me.pnlTypeIPCam)
        Me.pnlCam.Controls.Add(Me.tabCamInfo)
        Me.pnlCam.Controls.Add(Me.pnlTypeRtsp)
        Me.pnlCam.Controls.Add(Me.picSetup)
        Me.pnlCam.Controls.Add(Me.lblCamName)
        Me.pnlCam.Controls.Add(Me.txtCamName)
        Me.pnlCam.Location = New System.Drawing.Point(189, 19)
        Me.pnlCam.Name = "pnlCam"
        Me.pnlCam.Size = New System.Drawing.Size(575, 542)
        Me.pnlCam.TabIndex = 1
        '
        'btnCamInfoCancel
        '
        Me.btnCamInfoCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCamInfoCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCamInfoCancel.Image = My.Resources.Resources.cancel24
        Me.btnCamInfoCancel.Location = New System.Drawing.Point(475, 489)
        Me.btnCamInfoCancel.Name = "btnCamInfoCancel"
        Me.btnCamInfoCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnCamInfoCancel.TabIndex = 126
        Me.btnCamInfoCancel.Text = "取消"
        Me.btnCamInfoCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCamInfoCancel.UseVisualStyleBackColor = False
        '
        'btnCamInfoSave
        '
        Me.btnCamInfoSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCamInfoSave.ForeColor = System.Drawing.Color.Black
        Me.btnCamInfoSave.Image = My.Resources.Resources.save24
        Me.btnCamInfoSave.Location = New System.Drawing.Point(381, 489)
        Me.btnCamInfoSave.Name = "btnCamInfoSave"
        Me.btnCamInfoSave.Size = New System.Drawing.Size(88, 40)
        Me.btnCamInfoSave.TabIndex = 125
        Me.btnCamInfoSave.Text = "儲存"
        Me.btnCamInfoSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCamInfoSave.UseVisualStyleBackColor = False
        '
        'pnlCamMotionSet
        '
        Me.pnlCamMotionSet.Controls.Add(Me.lblSensitivity)
        Me.pnlCamMotionSet.Controls.Add(Me.chkMotionAdd)
        Me.pnlCamMotionSet.Controls.Add(Me.btnMotionDel)
        Me.pnlCamMotionSet.Controls.Add(Me.tbrSensitivity)
        Me.pnlCamMotionSet.Controls.Add(Me.numSensitivity)
        Me.pnlCamMotionSet.Location = New System.Drawing.Point(236, 254)
        Me.pnlCamMotionSet.Name = "pnlCamMotionSet"
        Me.pnlCamMotionSet.Size = New System.Drawing.Size(327, 39)
        Me.pnlCamMotionSet.TabIndex = 124
        '
        'lblSensitivity
        '
        Me.lblSensitivity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSensitivity.ForeColor = System.Drawing.Color.Black
        Me.lblSensitivity.Location = New System.Drawing.Point(3, 9)
        Me.lblSensitivity.Name = "lblSensitivity"
        Me.lblSensitivity.Size = New System.Drawing.Size(80, 19)
        Me.lblSensitivity.TabIndex = 106
        Me.lblSensitivity.Text = "靈敏度"
        Me.lblSensitivity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkMotionAdd
        '
        Me.chkMotionAdd.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMotionAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkMotionAdd.BackgroundImage = My.Resources.Resources.MotionAdd
        Me.chkMotionAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.chkMotionAdd.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMotionAdd.FlatAppearance.CheckedBackColor = System.Drawing.Color.Yellow
        Me.chkMotionAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMotionAdd.ForeColor = System.Drawing.Color.Gray
        Me.chkMotionAdd.Location = New System.Drawing.Point(260, 2)
        Me.chkMotionAdd.Margin = New System.Windows.Forms.Padding(1)
        Me.chkMotionAdd.Name = "chkMotionAdd"
        Me.chkMotionAdd.Size = New System.Drawing.Size(32, 32)
        Me.chkMotionAdd.TabIndex = 105
        Me.chkMotionAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMotionAdd.UseVisualStyleBackColor = True
        '
        'btnMotionDel
        '
        Me.btnMotionDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnMotionDel.BackgroundImage = My.Resources.Resources.MotionDel
        Me.btnMotionDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMotionDel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.btnMotionDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMotionDel.ForeColor = System.Drawing.Color.Gray
        Me.btnMotionDel.Location = New System.Drawing.Point(294, 2)
        Me.btnMotionDel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnMotionDel.Name = "btnMotionDel"
        Me.btnMotionDel.Size = New System.Drawing.Size(32, 32)
        Me.btnMotionDel.TabIndex = 107
        Me.btnMotionDel.UseVisualStyleBackColor = False
        '
        'tbrSensitivity
        '
        Me.tbrSensitivity.AutoSize = False
        Me.tbrSensitivity.BackColor = System.Drawing.Color.Gray
        Me.tbrSensitivity.LargeChange = 1
        Me.tbrSensitivity.Location = New System.Drawing.Point(128, 8)
        Me.tbrSensitivity.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrSensitivity.Maximum = 9
        Me.tbrSensitivity.Minimum = 1
        Me.tbrSensitivity.Name = "tbrSensitivity"
        Me.tbrSensitivity.Size = New System.Drawing.Size(130, 21)
        Me.tbrSensitivity.TabIndex = 108
        Me.tbrSensitivity.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrSensitivity.Value = 4
        '
        'numSensitivity
        '
        Me.numSensitivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numSensitivity.Location = New System.Drawing.Point(89, 8)
        Me.numSensitivity.Margin = New System.Windows.Forms.Padding(0)
        Me.numSensitivity.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.numSensitivity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSensitivity.Name = "numSensitivity"
        Me.numSensitivity.Size = New System.Drawing.Size(38, 21)
        Me.numSensitivity.TabIndex = 109
        Me.numSensitivity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSensitivity.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblChType
        '
        Me.lblChType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChType.Location = New System.Drawing.Point(32, 23)
        Me.lblChType.Name = "lblChType"
        Me.lblChType.Size = New System.Drawing.Size(185, 16)
        Me.lblChType.TabIndex = 123
        Me.lblChType.Text = "影像頻道設定"
        Me.lblChType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboChType
        '
        Me.cboChType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChType.FormattingEnabled = True
        Me.cboChType.Items.AddRange(New Object() {"IP攝影機", "RTSP", "類比"})
        Me.cboChType.Location = New System.Drawing.Point(107, 41)
        Me.cboChType.Margin = New System.Windows.Forms.Padding(0)
        Me.cboChType.Name = "cboChType"
        Me.cboChType.Size = New System.Drawing.Size(107, 23)
        Me.cboChType.TabIndex = 119
        '
        'chkChEnable
        '
        Me.chkChEnable.AutoSize = True
        Me.chkChEnable.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkChEnable.Location = New System.Drawing.Point(31, 44)
        Me.chkChEnable.Name = "chkChEnable"
        Me.chkChEnable.Size = New System.Drawing.Size(50, 19)
        Me.chkChEnable.TabIndex = 118
        Me.chkChEnable.Text = "啟用"
        Me.chkChEnable.UseVisualStyleBackColor = True
        '
        'pnlTypeTw2968
        '
        Me.pnlTypeTw2968.Controls.Add(Me.txtTw2968ChNo)
        Me.pnlTypeTw2968.Controls.Add(Me.lblTw2968ChNo)
        Me.pnlTypeTw2968.Location = New System.Drawing.Point(326, 376)
        Me.pnlTypeTw2968.Name = "pnlTypeTw2968"
        Me.pnlTypeTw2968.Size = New System.Drawing.Size(205, 59)
        Me.pnlTypeTw2968.TabIndex = 122
        Me.pnlTypeTw2968.Visible = False
        '
        'txtTw2968ChNo
        '
        Me.txtTw2968ChNo.Location = New System.Drawing.Point(8, 23)
        Me.txtTw2968ChNo.MaxLength = 24
        Me.txtTw2968ChNo.Name = "txtTw2968ChNo"
        Me.txtTw2968ChNo.ReadOnly = True
        Me.txtTw2968ChNo.Size = New System.Drawing.Size(192, 21)
        Me.txtTw2968ChNo.TabIndex = 12
        '
        'lblTw2968ChNo
        '
        Me.lblTw2968ChNo.Location = New System.Drawing.Point(7, 4)
        Me.lblTw2968ChNo.Name = "lblTw2968ChNo"
        Me.lblTw2968ChNo.Size = New System.Drawing.Size(111, 16)
        Me.lblTw2968ChNo.TabIndex = 11
        Me.lblTw2968ChNo.Text = "CH#"
        Me.lblTw2968ChNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTypeIPCam
        '
        Me.pnlTypeIPCam.Controls.Add(Me.ipxIPCamIP)
        Me.pnlTypeIPCam.Controls.Add(Me.lblIPCamIP)
        Me.pnlTypeIPCam.Location = New System.Drawing.Point(326, 299)
        Me.pnlTypeIPCam.Name = "pnlTypeIPCam"
        Me.pnlTypeIPCam.Size = New System.Drawing.Size(205, 61)
        Me.pnlTypeIPCam.TabIndex = 120
        Me.pnlTypeIPCam.Visible = False
        '
        'ipxIPCamIP
        '
        Me.ipxIPCamIP.BackColor = System.Drawing.Color.Black
        Me.ipxIPCamIP.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ipxIPCamIP.IPAddr = ""
        Me.ipxIPCamIP.Location = New System.Drawing.Point(8, 28)
        Me.ipxIPCamIP.MaximumSize = New System.Drawing.Size(300, 80)
        Me.ipxIPCamIP.MinimumSize = New System.Drawing.Size(120, 20)
        Me.ipxIPCamIP.Name = "ipxIPCamIP"
        Me.ipxIPCamIP.Padding = New System.Windows.Forms.Padding(1)
        Me.ipxIPCamIP.Size = New System.Drawing.Size(192, 21)
        Me.ipxIPCamIP.TabIndex = 12
        '
        'lblIPCamIP
        '
        Me.lblIPCamIP.Location = New System.Drawing.Point(7, 4)
        Me.lblIPCamIP.Name = "lblIPCamIP"
        Me.lblIPCamIP.Size = New System.Drawing.Size(111, 16)
        Me.lblIPCamIP.TabIndex = 11
        Me.lblIPCamIP.Text = "網址"
        Me.lblIPCamIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabCamInfo
        '
        Me.tabCamInfo.Controls.Add(Me.pgCamColor)
        Me.tabCamInfo.Controls.Add(Me.pgDayNightColor)
        Me.tabCamInfo.Controls.Add(Me.pgCamCtrl)
        Me.tabCamInfo.Controls.Add(Me.pgCamOther)
        Me.tabCamInfo.HotTrack = True
        Me.tabCamInfo.ItemSize = New System.Drawing.Size(70, 25)
        Me.tabCamInfo.Location = New System.Drawing.Point(9, 298)
        Me.tabCamInfo.Name = "tabCamInfo"
        Me.tabCamInfo.SelectedIndex = 0
        Me.tabCamInfo.Size = New System.Drawing.Size(288, 226)
        Me.tabCamInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabCamInfo.TabIndex = 118
        '
        'pgCamColor
        '
        Me.pgCamColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pgCamColor.Controls.Add(Me.btnDefColor)
        Me.pgCamColor.Controls.Add(Me.tbrHue)
        Me.pgCamColor.Controls.Add(Me.tbrCon)
        Me.pgCamColor.Controls.Add(Me.tbrBri)
        Me.pgCamColor.Controls.Add(Me.lblMsg3)
        Me.pgCamColor.Controls.Add(Me.tbrSat)
        Me.pgCamColor.Controls.Add(Me.numSat)
        Me.pgCamColor.Controls.Add(Me.numBri)
        Me.pgCamColor.Controls.Add(Me.numCon)
        Me.pgCamColor.Controls.Add(Me.lblMsg1)
        Me.pgCamColor.Controls.Add(Me.numHue)
        Me.pgCamColor.Controls.Add(Me.lblMsg0)
        Me.pgCamColor.Controls.Add(Me.lblMsg2)
        Me.pgCamColor.Location = New System.Drawing.Point(4, 29)
        Me.pgCamColor.Name = "pgCamColor"
        Me.pgCamColor.Padding = New System.Windows.Forms.Padding(3)
        Me.pgCamColor.Size = New System.Drawing.Size(280, 193)
        Me.pgCamColor.TabIndex = 0
        Me.pgCamColor.Text = "品質"
        Me.pgCamColor.UseVisualStyleBackColor = True
        '
        'btnDefColor
        '
        Me.btnDefColor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefColor.Location = New System.Drawing.Point(138, 147)
        Me.btnDefColor.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDefColor.Name = "btnDefColor"
        Me.btnDefColor.Size = New System.Drawing.Size(112, 33)
        Me.btnDefColor.TabIndex = 113
        Me.btnDefColor.Text = "使用預設值"
        Me.btnDefColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDefColor.UseVisualStyleBackColor = True
        '
        'tbrHue
        '
        Me.tbrHue.AutoSize = False
        Me.tbrHue.BackColor = System.Drawing.Color.Gray
        Me.tbrHue.Location = New System.Drawing.Point(142, 78)
        Me.tbrHue.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrHue.Maximum = 100
        Me.tbrHue.Name = "tbrHue"
        Me.tbrHue.Size = New System.Drawing.Size(112, 21)
        Me.tbrHue.TabIndex = 30
        Me.tbrHue.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrHue.Value = 50
        '
        'tbrCon
        '
        Me.tbrCon.AutoSize = False
        Me.tbrCon.BackColor = System.Drawing.Color.Gray
        Me.tbrCon.Location = New System.Drawing.Point(142, 55)
        Me.tbrCon.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrCon.Maximum = 100
        Me.tbrCon.Name = "tbrCon"
        Me.tbrCon.Size = New System.Drawing.Size(112, 21)
        Me.tbrCon.TabIndex = 29
        Me.tbrCon.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrCon.Value = 50
        '
        'tbrBri
        '
        Me.tbrBri.AutoSize = False
        Me.tbrBri.BackColor = System.Drawing.Color.Gray
        Me.tbrBri.Location = New System.Drawing.Point(142, 32)
        Me.tbrBri.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrBri.Maximum = 100
        Me.tbrBri.Name = "tbrBri"
        Me.tbrBri.Size = New System.Drawing.Size(112, 21)
        Me.tbrBri.TabIndex = 28
        Me.tbrBri.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrBri.Value = 50
        '
        'lblMsg3
        '
        Me.lblMsg3.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg3.Location = New System.Drawing.Point(11, 80)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(74, 16)
        Me.lblMsg3.TabIndex = 9
        Me.lblMsg3.Text = "色調"
        Me.lblMsg3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbrSat
        '
        Me.tbrSat.AutoSize = False
        Me.tbrSat.BackColor = System.Drawing.Color.Gray
        Me.tbrSat.Location = New System.Drawing.Point(142, 101)
        Me.tbrSat.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrSat.Maximum = 100
        Me.tbrSat.Name = "tbrSat"
        Me.tbrSat.Size = New System.Drawing.Size(112, 21)
        Me.tbrSat.TabIndex = 27
        Me.tbrSat.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrSat.Value = 50
        '
        'numSat
        '
        Me.numSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numSat.Location = New System.Drawing.Point(89, 101)
        Me.numSat.Margin = New System.Windows.Forms.Padding(0)
        Me.numSat.Name = "numSat"
        Me.numSat.Size = New System.Drawing.Size(50, 21)
        Me.numSat.TabIndex = 34
        Me.numSat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSat.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numBri
        '
        Me.numBri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numBri.Location = New System.Drawing.Point(89, 32)
        Me.numBri.Margin = New System.Windows.Forms.Padding(0)
        Me.numBri.Name = "numBri"
        Me.numBri.Size = New System.Drawing.Size(50, 21)
        Me.numBri.TabIndex = 35
        Me.numBri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBri.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numCon
        '
        Me.numCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCon.Location = New System.Drawing.Point(89, 55)
        Me.numCon.Margin = New System.Windows.Forms.Padding(0)
        Me.numCon.Name = "numCon"
        Me.numCon.Size = New System.Drawing.Size(50, 21)
        Me.numCon.TabIndex = 36
        Me.numCon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCon.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblMsg1
        '
        Me.lblMsg1.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(11, 34)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(74, 16)
        Me.lblMsg1.TabIndex = 15
        Me.lblMsg1.Text = "亮度"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numHue
        '
        Me.numHue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numHue.Location = New System.Drawing.Point(89, 78)
        Me.numHue.Margin = New System.Windows.Forms.Padding(0)
        Me.numHue.Name = "numHue"
        Me.numHue.Size = New System.Drawing.Size(50, 21)
        Me.numHue.TabIndex = 37
        Me.numHue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numHue.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblMsg0
        '
        Me.lblMsg0.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg0.Location = New System.Drawing.Point(11, 103)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(74, 16)
        Me.lblMsg0.TabIndex = 11
        Me.lblMsg0.Text = "顏色"
        Me.lblMsg0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg2
        '
        Me.lblMsg2.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg2.Location = New System.Drawing.Point(11, 57)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(74, 16)
        Me.lblMsg2.TabIndex = 13
        Me.lblMsg2.Text = "對比"
        Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pgDayNightColor
        '
        Me.pgDayNightColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pgDayNightColor.Controls.Add(Me.btnIrSchedule)
        Me.pgDayNightColor.Controls.Add(Me.tabDayNight)
        Me.pgDayNightColor.Controls.Add(Me.btnDefDayNightColor)
        Me.pgDayNightColor.Location = New System.Drawing.Point(4, 29)
        Me.pgDayNightColor.Name = "pgDayNightColor"
        Me.pgDayNightColor.Padding = New System.Windows.Forms.Padding(3)
        Me.pgDayNightColor.Size = New System.Drawing.Size(280, 193)
        Me.pgDayNightColor.TabIndex = 3
        Me.pgDayNightColor.Text = "品質"
        Me.pgDayNightColor.UseVisualStyleBackColor = True
        '
        'btnIrSchedule
        '
        Me.btnIrSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnIrSchedule.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIrSchedule.Location = New System.Drawing.Point(27, 156)
        Me.btnIrSchedule.Margin = New System.Windows.Forms.Padding(1)
        Me.btnIrSchedule.Name = "btnIrSchedule"
        Me.btnIrSchedule.Size = New System.Drawing.Size(112, 33)
        Me.btnIrSchedule.TabIndex = 128
        Me.btnIrSchedule.Text = "IR Schedule"
        Me.btnIrSchedule.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIrSchedule.UseVisualStyleBackColor = False
        '
        'tabDayNight
        '
        Me.tabDayNight.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tabDayNight.Controls.Add(Me.pgDay)
        Me.tabDayNight.Controls.Add(Me.pgNight)
        Me.tabDayNight.Location = New System.Drawing.Point(3, 1)
        Me.tabDayNight.Multiline = True
        Me.tabDayNight.Name = "tabDayNight"
        Me.tabDayNight.SelectedIndex = 0
        Me.tabDayNight.Size = New System.Drawing.Size(272, 152)
        Me.tabDayNight.TabIndex = 127
        '
        'pgDay
        '
        Me.pgDay.Controls.Add(Me.tbrDayGam)
        Me.pgDay.Controls.Add(Me.tbrDaySha)
        Me.pgDay.Controls.Add(Me.lblMsg22)
        Me.pgDay.Controls.Add(Me.numDaySha)
        Me.pgDay.Controls.Add(Me.numDayGam)
        Me.pgDay.Controls.Add(Me.lblMsg21)
        Me.pgDay.Controls.Add(Me.tbrDayHue)
        Me.pgDay.Controls.Add(Me.tbrDayCon)
        Me.pgDay.Controls.Add(Me.tbrDayBri)
        Me.pgDay.Controls.Add(Me.lblMsg19)
        Me.pgDay.Controls.Add(Me.tbrDaySat)
        Me.pgDay.Controls.Add(Me.numDaySat)
        Me.pgDay.Controls.Add(Me.numDayBri)
        Me.pgDay.Controls.Add(Me.numDayCon)
        Me.pgDay.Controls.Add(Me.lblMsg17)
        Me.pgDay.Controls.Add(Me.numDayHue)
        Me.pgDay.Controls.Add(Me.lblMsg20)
        Me.pgDay.Controls.Add(Me.lblMsg18)
        Me.pgDay.Location = New System.Drawing.Point(24, 4)
        Me.pgDay.Name = "pgDay"
        Me.pgDay.Padding = New System.Windows.Forms.Padding(3)
        Me.pgDay.Size = New System.Drawing.Size(244, 144)
        Me.pgDay.TabIndex = 0
        Me.pgDay.Text = "白天"
        Me.pgDay.UseVisualStyleBackColor = True
        '
        'tbrDayGam
        '
        Me.tbrDayGam.AutoSize = False
        Me.tbrDayGam.BackColor = System.Drawing.Color.Gray
        Me.tbrDayGam.LargeChange = 1
        Me.tbrDayGam.Location = New System.Drawing.Point(127, 119)
        Me.tbrDayGam.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrDayGam.Maximum = 4
        Me.tbrDayGam.Name = "tbrDayGam"
        Me.tbrDayGam.Size = New System.Drawing.Size(112, 21)
        Me.tbrDayGam.TabIndex = 53
        Me.tbrDayGam.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrDayGam.Value = 3
        '
        'tbrDaySha
        '
        Me.tbrDaySha.AutoSize = False
        Me.tbrDaySha.BackColor = System.Drawing.Color.Gray
        Me.tbrDaySha.Location = New System.Drawing.Point(127, 96)
        Me.tbrDaySha.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrDaySha.Maximum = 255
        Me.tbrDaySha.Name = "tbrDaySha"
        Me.tbrDaySha.Size = New System.Drawing.Size(112, 21)
        Me.tbrDaySha.TabIndex = 52
        Me.tbrDaySha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrDaySha.Value = 50
        '
        'lblMsg22
        '
        Me.lblMsg22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg22.Location = New System.Drawing.Point(4, 121)
        Me.lblMsg22.Name = "lblMsg22"
        Me.lblMsg22.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg22.TabIndex = 50
        Me.lblMsg22.Text = "Gamma"
        Me.lblMsg22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numDaySha
        '
        Me.numDaySha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDaySha.Location = New System.Drawing.Point(75, 96)
        Me.numDaySha.Margin = New System.Windows.Forms.Padding(0)
        Me.numDaySha.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numDaySha.Name = "numDaySha"
        Me.numDaySha.Size = New System.Drawing.Size(50, 21)
        Me.numDaySha.TabIndex = 54
        Me.numDaySha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDaySha.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numDayGam
        '
        Me.numDayGam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDayGam.Location = New System.Drawing.Point(75, 119)
        Me.numDayGam.Margin = New System.Windows.Forms.Padding(0)
        Me.numDayGam.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numDayGam.Name = "numDayGam"
        Me.numDayGam.Size = New System.Drawing.Size(50, 21)
        Me.numDayGam.TabIndex = 55
        Me.numDayGam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDayGam.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblMsg21
        '
        Me.lblMsg21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg21.Location = New System.Drawing.Point(4, 98)
        Me.lblMsg21.Name = "lblMsg21"
        Me.lblMsg21.Size = New System.Drawing.Size(70, 16)
        Me.lblMsg21.TabIndex = 51
        Me.lblMsg21.Text = "銳度"
        Me.lblMsg21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbrDayHue
        '
        Me.tbrDayHue.AutoSize = False
        Me.tbrDayHue.BackColor = System.Drawing.Color.Gray
        Me.tbrDayHue.Location = New System.Drawing.Point(127, 50)
        Me.tbrDayHue.Margin = New System.Windows.Forms.Padding(1)
        Me.tbrDayHue.Maximum = 100
        Me.tbrDayHue.Name = "tbrDayHue"
        Me.tbrDayHue.Size = New System.Drawing.Size(112, 21)
        Me.tbrDayHue.TabIndex = 45
        Me.tbrDayHue.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrDayHue.Value = 50
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
