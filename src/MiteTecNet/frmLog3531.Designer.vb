Partial Class frmLog3531
    Inherits System.Windows.Forms.Form

    'Windows Form Designer 會使用到這段程序
    '您可以使用 Windows Form Designer 修改它。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLog3531))
        Me.tabLog = New System.Windows.Forms.TabControl()
        Me.pgSysLog = New System.Windows.Forms.TabPage()
        Me.tlpSysLog = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSysLog = New System.Windows.Forms.DataGridView()
        Me.colSysLogNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSysLogTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSysLogUid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSysLogEventId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSysLogActionId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSysLogStateId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSysLog = New System.Windows.Forms.Panel()
        Me.lblSysLogCurPage = New System.Windows.Forms.Label()
        Me.lblMsg5 = New System.Windows.Forms.Label()
        Me.lblMsg4 = New System.Windows.Forms.Label()
        Me.btnSysLogQry = New System.Windows.Forms.Button()
        Me.dtpSysLogEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpSysLogStTime = New System.Windows.Forms.DateTimePicker()
        Me.pgAlarmLog = New System.Windows.Forms.TabPage()
        Me.tlpAlarmLog = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvAlarmLog = New System.Windows.Forms.DataGridView()
        Me.colAlarmLogNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlarmStTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlarmType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlarmCh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlarmText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlarmEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlarmConfirmTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlAlarmLog = New System.Windows.Forms.Panel()
        Me.lblAlarmLogCurPage = New System.Windows.Forms.Label()
        Me.lblMsg3 = New System.Windows.Forms.Label()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.lblMsg0 = New System.Windows.Forms.Label()
        Me.btnAlarmQry = New System.Windows.Forms.Button()
        Me.dtpAlarmEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpAlarmStTime = New System.Windows.Forms.DateTimePicker()
        Me.cboAlarmType = New System.Windows.Forms.ComboBox()
        Me.cboAlarmCh = New System.Windows.Forms.ComboBox()
        Me.pgEjLog = New System.Windows.Forms.TabPage()
        Me.tlpEjLog = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvEjLog = New System.Windows.Forms.DataGridView()
        Me.colEjLogNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEjStTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEjEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEjCardNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEjLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlEjLog = New System.Windows.Forms.Panel()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.lblKeyword = New System.Windows.Forms.Label()
        Me.lblEjLogCurPage = New System.Windows.Forms.Label()
        Me.lblMsg7 = New System.Windows.Forms.Label()
        Me.lblMsg6 = New System.Windows.Forms.Label()
        Me.btnEjLogQry = New System.Windows.Forms.Button()
        Me.dtpEjLogEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpEjLogStTime = New System.Windows.Forms.DateTimePicker()
        Me.pgMeetingLog = New System.Windows.Forms.TabPage()
        Me.tlpMeetingLog = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvMeetingLog = New System.Windows.Forms.DataGridView()
        Me.colMeetingLogNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeetingLogConferenceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeetingLogChairman = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeetingLogStTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeetingLogEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeetingLogTotalTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeetingLogParticipants = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblMeetingLogCurPage = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnMeetingLogQry = New System.Windows.Forms.Button()
        Me.dtpMeetingLogEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpMeetingLogStTime = New System.Windows.Forms.DateTimePicker()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMsg24 = New System.Windows.Forms.Label()
        Me.lblMsg23 = New System.Windows.Forms.Label()
        Me.lblMsg22 = New System.Windows.Forms.Label()
        Me.lblMsg21 = New System.Windows.Forms.Label()
        Me.lblMsg20 = New System.Windows.Forms.Label()
        Me.lblMsg19 = New System.Windows.Forms.Label()
        Me.lblMsg18 = New System.Windows.Forms.Label()
        Me.lblMsg17 = New System.Windows.Forms.Label()
        Me.lblMsg16 = New System.Windows.Forms.Label()
        Me.lblMsg15 = New System.Windows.Forms.Label()
        Me.lblMsg14 = New System.Windows.Forms.Label()
        Me.lblMsg13 = New System.Windows.Forms.Label()
        Me.lblMsg12 = New System.Windows.Forms.Label()
        Me.lblMsg11 = New System.Windows.Forms.Label()
        Me.lblMsg10 = New System.Windows.Forms.Label()
        Me.lblMsg9 = New System.Windows.Forms.Label()
        Me.lblMsg8 = New System.Windows.Forms.Label()
        Me.btnSysLogNext = New System.Windows.Forms.Button()
        Me.btnSysLogPre = New System.Windows.Forms.Button()
        Me.btnAlarmNext = New System.Windows.Forms.Button()
        Me.btnAlarmPre = New System.Windows.Forms.Button()
        Me.btnEjLogNext = New System.Windows.Forms.Button()
        Me.btnEjLogPre = New System.Windows.Forms.Button()
        Me.btnMeetingLogNext = New System.Windows.Forms.Button()
        Me.btnMeetingLogPre = New System.Windows.Forms.Button()
        Me.tabLog.SuspendLayout()
        Me.pgSysLog.SuspendLayout()
        Me.tlpSysLog.SuspendLayout()
        CType(Me.dgvSysLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSysLog.SuspendLayout()
        Me.pgAlarmLog.SuspendLayout()
        Me.tlpAlarmLog.SuspendLayout()
        CType(Me.dgvAlarmLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlarmLog.SuspendLayout()
        Me.pgEjLog.SuspendLayout()
        Me.tlpEjLog.SuspendLayout()
        CType(Me.dgvEjLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEjLog.SuspendLayout()
        Me.pgMeetingLog.SuspendLayout()
        Me.tlpMeetingLog.SuspendLayout()
        CType(Me.dgvMeetingLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabLog
        '
        Me.tabLog.Controls.Add(Me.pgSysLog)
        Me.tabLog.Controls.Add(Me.pgAlarmLog)
        Me.tabLog.Controls.Add(Me.pgEjLog)
        Me.tabLog.Controls.Add(Me.pgMeetingLog)
        Me.tabLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabLog.ImageList = Me.imgLst
        Me.tabLog.ItemSize = New System.Drawing.Size(150, 35)
        Me.tabLog.Location = New System.Drawing.Point(0, 0)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.SelectedIndex = 0
        Me.tabLog.Size = New System.Drawing.Size(967, 600)
        Me.tabLog.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabLog.TabIndex = 0
        '
        'pgSysLog
        '
        Me.pgSysLog.BackColor = System.Drawing.Color.Silver
        Me.pgSysLog.Controls.Add(Me.tlpSysLog)
        Me.pgSysLog.ImageIndex = 0
        Me.pgSysLog.Location = New System.Drawing.Point(4, 39)
        Me.pgSysLog.Name = "pgSysLog"
        Me.pgSysLog.Padding = New System.Windows.Forms.Padding(3)
        Me.pgSysLog.Size = New System.Drawing.Size(959, 557)
        Me.pgSysLog.TabIndex = 0
        Me.pgSysLog.Text = "System Log"
        Me.pgSysLog.UseVisualStyleBackColor = True
        '
        'tlpSysLog
        '
        Me.tlpSysLog.BackColor = System.Drawing.Color.White
        Me.tlpSysLog.ColumnCount = 1
        Me.tlpSysLog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSysLog.Controls.Add(Me.dgvSysLog, 0, 1)
        Me.tlpSysLog.Controls.Add(Me.pnlSysLog, 0, 0)
        Me.tlpSysLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSysLog.Location = New System.Drawing.Point(3, 3)
        Me.tlpSysLog.Name = "tlpSysLog"
        Me.tlpSysLog.RowCount = 2
        Me.tlpSysLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpSysLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSysLog.Size = New System.Drawing.Size(953, 551)
        Me.tlpSysLog.TabIndex = 1
        '
        'dgvSysLog
        '
        Me.dgvSysLog.AllowUserToAddRows = False
        Me.dgvSysLog.AllowUserToDeleteRows = False
        Me.dgvSysLog.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvSysLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSysLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSysLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSysLogNo, Me.colSysLogTime, Me.colSysLogUid, Me.colSysLogEventId, Me.colSysLogActionId, Me.colSysLogStateId})
        Me.dgvSysLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSysLog.Location = New System.Drawing.Point(1, 81)
        Me.dgvSysLog.Margin = New System.Windows.Forms.Padding(1)
        Me.dgvSysLog.Name = "dgvSysLog"
        Me.dgvSysLog.RowHeadersVisible = False
        Me.dgvSysLog.RowTemplate.Height = 24
        Me.dgvSysLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSysLog.Size = New System.Drawing.Size(951, 469)
        Me.dgvSysLog.TabIndex = 1
        '
        'colSysLogNo
        '
        Me.colSysLogNo.HeaderText = "Log No"
        Me.colSysLogNo.MaxInputLength = 20
        Me.colSysLogNo.Name = "colSysLogNo"
        Me.colSysLogNo.ReadOnly = True
        '
        'colSysLogTime
        '
        Me.colSysLogTime.HeaderText = "Log Time"
        Me.colSysLogTime.MaxInputLength = 50
        Me.colSysLogTime.Name = "colSysLogTime"
        Me.colSysLogTime.ReadOnly = True
        Me.colSysLogTime.Width = 150
        '
        'colSysLogUid
        '
        Me.colSysLogUid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSysLogUid.HeaderText = "User Id"
        Me.colSysLogUid.MaxInputLength = 50
        Me.colSysLogUid.Name = "colSysLogUid"
        Me.colSysLogUid.ReadOnly = True
        '
        'colSysLogEventId
        '
        Me.colSysLogEventId.HeaderText = "Event Id"
        Me.colSysLogEventId.MaxInputLength = 50
        Me.colSysLogEventId.Name = "colSysLogEventId"
        Me.colSysLogEventId.ReadOnly = True
        Me.colSysLogEventId.Width = 150
        '
        'colSysLogActionId
        '
        Me.colSysLogActionId.HeaderText = "Action Id"
        Me.colSysLogActionId.MaxInputLength = 50
        Me.colSysLogActionId.Name = "colSysLogActionId"
        Me.colSysLogActionId.ReadOnly = True
        Me.colSysLogActionId.Width = 250
        '
        'colSysLogStateId
        '
        Me.colSysLogStateId.HeaderText = "State Id"
        Me.colSysLogStateId.Name = "colSysLogStateId"
        Me.colSysLogStateId.ReadOnly = True
        Me.colSysLogStateId.Width = 150
        '
        'pnlSysLog
        '
        Me.pnlSysLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSysLog.Controls.Add(Me.lblSysLogCurPage)
        Me.pnlSysLog.Controls.Add(Me.lblMsg5)
        Me.pnlSysLog.Controls.Add(Me.lblMsg4)
        Me.pnlSysLog.Controls.Add(Me.btnSysLogQry)
        Me.pnlSysLog.Controls.Add(Me.btnSysLogNext)
        Me.pnlSysLog.Controls.Add(Me.btnSysLogPre)
        Me.pnlSysLog.Controls.Add(Me.dtpSysLogEndTime)
        Me.pnlSysLog.Controls.Add(Me.dtpSysLogStTime)
        Me.pnlSysLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSysLog.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.pnlSysLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlSysLog.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSysLog.Name = "pnlSysLog"
        Me.pnlSysLog.Size = New System.Drawing.Size(953, 80)
        Me.pnlSysLog.TabIndex = 0
        '
        'lblSysLogCurPage
        '
        Me.lblSysLogCurPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSysLogCurPage.Location = New System.Drawing.Point(803, 59)
        Me.lblSysLogCurPage.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSysLogCurPage.Name = "lblSysLogCurPage"
        Me.lblSysLogCurPage.Size = New System.Drawing.Size(107, 16)
        Me.lblSysLogCurPage.TabIndex = 13
        Me.lblSysLogCurPage.Text = "0/0"
        Me.lblSysLogCurPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg5
        '
        Me.lblMsg5.Location = New System.Drawing.Point(476, 30)
        Me.lblMsg5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(180, 17)
        Me.lblMsg5.TabIndex = 10
        Me.lblMsg5.Text = "End Time"
        Me.lblMsg5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg4
        '
        Me.lblMsg4.Location = New System.Drawing.Point(288, 30)
        Me.lblMsg4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(183, 17)
        Me.lblMsg4.TabIndex = 9
        Me.lblMsg4.Text = "Start Time"
        Me.lblMsg4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSysLogQry
        '
        Me.btnSysLogQry.Location = New System.Drawing.Point(684, 41)
        Me.btnSysLogQry.Name = "btnSysLogQry"
        Me.btnSysLogQry.Size = New System.Drawing.Size(105, 33)
        Me.btnSysLogQry.TabIndex = 6
        Me.btnSysLogQry.Text = "Search"
        Me.btnSysLogQry.UseVisualStyleBackColor = True
        '
        'dtpSysLogEndTime
        '
        Me.dtpSysLogEndTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpSysLogEndTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpSysLogEndTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpSysLogEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSysLogEndTime.Location = New System.Drawing.Point(476, 49)
        Me.dtpSysLogEndTime.Name = "dtpSysLogEndTime"
        Me.dtpSysLogEndTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpSysLogEndTime.TabIndex = 3
        '
        'dtpSysLogStTime
        '
        Me.dtpSysLogStTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpSysLogStTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpSysLogStTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpSysLogStTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSysLogStTime.Location = New System.Drawing.Point(290, 49)
        Me.dtpSysLogStTime.Name = "dtpSysLogStTime"
        Me.dtpSysLogStTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpSysLogStTime.TabIndex = 2
        '
        'pgAlarmLog
        '
        Me.pgAlarmLog.BackColor = System.Drawing.Color.Silver
        Me.pgAlarmLog.Controls.Add(Me.tlpAlarmLog)
        Me.pgAlarmLog.ImageIndex = 1
        Me.pgAlarmLog.Location = New System.Drawing.Point(4, 39)
        Me.pgAlarmLog.Name = "pgAlarmLog"
        Me.pgAlarmLog.Padding = New System.Windows.Forms.Padding(3)
        Me.pgAlarmLog.Size = New System.Drawing.Size(959, 557)
        Me.pgAlarmLog.TabIndex = 1
        Me.pgAlarmLog.Text = "Alarm Log"
        Me.pgAlarmLog.UseVisualStyleBackColor = True
        '
        'tlpAlarmLog
        '
        Me.tlpAlarmLog.BackColor = System.Drawing.Color.White
        Me.tlpAlarmLog.ColumnCount = 1
        Me.tlpAlarmLog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAlarmLog.Controls.Add(Me.dgvAlarmLog, 0, 1)
        Me.tlpAlarmLog.Controls.Add(Me.pnlAlarmLog, 0, 0)
        Me.tlpAlarmLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAlarmLog.Location = New System.Drawing.Point(3, 3)
        Me.tlpAlarmLog.Name = "tlpAlarmLog"
        Me.tlpAlarmLog.RowCount = 2
        Me.tlpAlarmLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpAlarmLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAlarmLog.Size = New System.Drawing.Size(953, 551)
        Me.tlpAlarmLog.TabIndex = 0
        '
        'dgvAlarmLog
        '
        Me.dgvAlarmLog.AllowUserToAddRows = False
        Me.dgvAlarmLog.AllowUserToDeleteRows = False
        Me.dgvAlarmLog.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvAlarmLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAlarmLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAlarmLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAlarmLogNo, Me.colAlarmStTime, Me.colAlarmType, Me.colAlarmCh, Me.colAlarmText, Me.colAlarmEndTime, Me.colAlarmConfirmTime})
        Me.dgvAlarmLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAlarmLog.Location = New System.Drawing.Point(1, 81)
        Me.dgvAlarmLog.Margin = New System.Windows.Forms.Padding(1)
        Me.dgvAlarmLog.Name = "dgvAlarmLog"
        Me.dgvAlarmLog.RowHeadersVisible = False
        Me.dgvAlarmLog.RowTemplate.Height = 24
        Me.dgvAlarmLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAlarmLog.Size = New System.Drawing.Size(951, 469)
        Me.dgvAlarmLog.TabIndex = 2
        '
        'colAlarmLogNo
        '
        Me.colAlarmLogNo.HeaderText = "Log No"
        Me.colAlarmLogNo.MaxInputLength = 20
        Me.colAlarmLogNo.Name = "colAlarmLogNo"
        Me.colAlarmLogNo.ReadOnly = True
        '
        'colAlarmStTime
        '
        Me.colAlarmStTime.HeaderText = "Start Time"
        Me.colAlarmStTime.MaxInputLength = 50
        Me.colAlarmStTime.Name = "colAlarmStTime"
        Me.colAlarmStTime.ReadOnly = True
        Me.colAlarmStTime.Width = 150
        '
        'colAlarmType
        '
        Me.colAlarmType.HeaderText = "Type"
        Me.colAlarmType.MaxInputLength = 50
        Me.colAlarmType.Name = "colAlarmType"
        Me.colAlarmType.ReadOnly = True
        Me.colAlarmType.Width = 150
        '
        'colAlarmCh
        '
        Me.colAlarmCh.HeaderText = "CH"
        Me.colAlarmCh.MaxInputLength = 50
        Me.colAlarmCh.Name = "colAlarmCh"
        Me.colAlarmCh.ReadOnly = True
        Me.colAlarmCh.Width = 70
        '
        'colAlarmText
        '
        Me.colAlarmText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colAlarmText.HeaderText = "Alarm Descriptor"
        Me.colAlarmText.MaxInputLength = 50
        Me.colAlarmText.Name = "colAlarmText"
        Me.colAlarmText.ReadOnly = True
        '
        'colAlarmEndTime
        '
        Me.colAlarmEndTime.HeaderText = "End Time"
        Me.colAlarmEndTime.Name = "colAlarmEndTime"
        Me.colAlarmEndTime.ReadOnly = True
        Me.colAlarmEndTime.Width = 150
        '
        'colAlarmConfirmTime
        '
        Me.colAlarmConfirmTime.HeaderText = "Confirm Time"
        Me.colAlarmConfirmTime.Name = "colAlarmConfirmTime"
        Me.colAlarmConfirmTime.ReadOnly = True
        Me.colAlarmConfirmTime.Width = 150
        '
        'pnlAlarmLog
        '
        Me.pnlAlarmLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlAlarmLog.Controls.Add(Me.lblAlarmLogCurPage)
        Me.pnlAlarmLog.Controls.Add(Me.lblMsg3)
        Me.pnlAlarmLog.Controls.Add(Me.lblMsg2)
        Me.pnlAlarmLog.Controls.Add(Me.lblMsg1)
        Me.pnlAlarmLog.Controls.Add(Me.lblMsg0)
        Me.pnlAlarmLog.Controls.Add(Me.btnAlarmQry)
        Me.pnlAlarmLog.Controls.Add(Me.btnAlarmNext)
        Me.pnlAlarmLog.Controls.Add(Me.btnAlarmPre)
        Me.pnlAlarmLog.Controls.Add(Me.dtpAlarmEndTime)
        Me.pnlAlarmLog.Controls.Add(Me.dtpAlarmStTime)
        Me.pnlAlarmLog.Controls.Add(Me.cboAlarmType)
        Me.pnlAlarmLog.Controls.Add(Me.cboAlarmCh)
        Me.pnlAlarmLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAlarmLog.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.pnlAlarmLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlAlarmLog.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlAlarmLog.Name = "pnlAlarmLog"
        Me.pnlAlarmLog.Size = New System.Drawing.Size(953, 80)
        Me.pnlAlarmLog.TabIndex = 0
        '
        'lblAlarmLogCurPage
        '
        Me.lblAlarmLogCurPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlarmLogCurPage.Location = New System.Drawing.Point(803, 59)
        Me.lblAlarmLogCurPage.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAlarmLogCurPage.Name = "lblAlarmLogCurPage"
        Me.lblAlarmLogCurPage.Size = New System.Drawing.Size(107, 16)
        Me.lblAlarmLogCurPage.TabIndex = 14
        Me.lblAlarmLogCurPage.Text = "0/0"
        Me.lblAlarmLogCurPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg3
        '
        Me.lblMsg3.Location = New System.Drawing.Point(476, 30)
        Me.lblMsg3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(180, 17)
        Me.lblMsg3.TabIndex = 10
        Me.lblMsg3.Text = "End Time"
        Me.lblMsg3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg2
        '
        Me.lblMsg2.Location = New System.Drawing.Point(290, 30)
        Me.lblMsg2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(180, 17)
        Me.lblMsg2.TabIndex = 9
        Me.lblMsg2.Text = "Start Time"
        Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg1
        '
        Me.lblMsg1.Location = New System.Drawing.Point(127, 27)
        Me.lblMsg1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(118, 20)
        Me.lblMsg1.TabIndex = 8
        Me.lblMsg1.Text = "警報類型"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg0
        '
        Me.lblMsg0.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblMsg0.Location = New System.Drawing.Point(26, 27)
        Me.lblMsg0.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(79, 20)
        Me.lblMsg0.TabIndex = 7
        Me.lblMsg0.Text = "頻道"
        Me.lblMsg0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAlarmQry
        '
        Me.btnAlarmQry.Location = New System.Drawing.Point(684, 41)
        Me.btnAlarmQry.Name = "btnAlarmQry"
        Me.btnAlarmQry.Size = New System.Drawing.Size(105, 33)
        Me.btnAlarmQry.TabIndex = 6
        Me.btnAlarmQry.Text = "Search"
        Me.btnAlarmQry.UseVisualStyleBackColor = True
        '
        'dtpAlarmEndTime
        '
        Me.dtpAlarmEndTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAlarmEndTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpAlarmEndTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAlarmEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAlarmEndTime.Location = New System.Drawing.Point(476, 49)
        Me.dtpAlarmEndTime.Name = "dtpAlarmEndTime"
        Me.dtpAlarmEndTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpAlarmEndTime.TabIndex = 3
        '
        'dtpAlarmStTime
        '
        Me.dtpAlarmStTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAlarmStTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpAlarmStTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAlarmStTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAlarmStTime.Location = New System.Drawing.Point(290, 49)
        Me.dtpAlarmStTime.Name = "dtpAlarmStTime"
        Me.dtpAlarmStTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpAlarmStTime.TabIndex = 2
        '
        'cboAlarmType
        '
        Me.cboAlarmType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlarmType.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cboAlarmType.FormattingEnabled = True
        Me.cboAlarmType.Items.AddRange(New Object() {"ALL", "SENSOR", "MOTION", "VLOSS", "TAMPERING"})
        Me.cboAlarmType.Location = New System.Drawing.Point(130, 48)
        Me.cboAlarmType.Name = "cboAlarmType"
        Me.cboAlarmType.Size = New System.Drawing.Size(115, 22)
        Me.cboAlarmType.TabIndex = 1
        '
        'cboAlarmCh
        '
        Me.cboAlarmCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlarmCh.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cboAlarmCh.FormattingEnabled = True
        Me.cboAlarmCh.Location = New System.Drawing.Point(26, 48)
        Me.cboAlarmCh.Name = "cboAlarmCh"
        Me.cboAlarmCh.Size = New System.Drawing.Size(79, 22)
        Me.cboAlarmCh.TabIndex = 0
        '
        'pgEjLog
        '
        Me.pgEjLog.BackColor = System.Drawing.Color.Silver
        Me.pgEjLog.Controls.Add(Me.tlpEjLog)
        Me.pgEjLog.ImageIndex = 2
        Me.pgEjLog.Location = New System.Drawing.Point(4, 39)
        Me.pgEjLog.Name = "pgEjLog"
        Me.pgEjLog.Padding = New System.Windows.Forms.Padding(3)
        Me.pgEjLog.Size = New System.Drawing.Size(959, 557)
        Me.pgEjLog.TabIndex = 2
        Me.pgEjLog.Text = "Card Log"
        Me.pgEjLog.UseVisualStyleBackColor = True
        '
        'tlpEjLog
        '
        Me.tlpEjLog.BackColor = System.Drawing.Color.White
        Me.tlpEjLog.ColumnCount = 1
        Me.tlpEjLog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEjLog.Controls.Add(Me.dgvEjLog, 0, 1)
        Me.tlpEjLog.Controls.Add(Me.pnlEjLog, 0, 0)
        Me.tlpEjLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpEjLog.Location = New System.Drawing.Point(3, 3)
        Me.tlpEjLog.Name = "tlpEjLog"
        Me.tlpEjLog.RowCount = 2
        Me.tlpEjLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpEjLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEjLog.Size = New System.Drawing.Size(953, 551)
        Me.tlpEjLog.TabIndex = 1
        '
        'dgvEjLog
        '
        Me.dgvEjLog.AllowUserToAddRows = False
        Me.dgvEjLog.AllowUserToDeleteRows = False
        Me.dgvEjLog.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvEjLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEjLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEjLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEjLogNo, Me.colEjStTime, Me.colEjEndTime, Me.colEjCardNumber, Me.colEjLocation})
        Me.dgvEjLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEjLog.Location = New System.Drawing.Point(1, 81)
        Me.dgvEjLog.Margin = New System.Windows.Forms.Padding(1)
        Me.dgvEjLog.Name = "dgvEjLog"
        Me.dgvEjLog.RowHeadersVisible = False
        Me.dgvEjLog.RowTemplate.Height = 24
        Me.dgvEjLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEjLog.Size = New System.Drawing.Size(951, 469)
        Me.dgvEjLog.TabIndex = 2
        '
        'colEjLogNo
        '
        Me.colEjLogNo.HeaderText = "Log No"
        Me.colEjLogNo.MaxInputLength = 20
        Me.colEjLogNo.Name = "colEjLogNo"
        Me.colEjLogNo.ReadOnly = True
        '
        'colEjStTime
        '
        Me.colEjStTime.HeaderText = "Start Time"
        Me.colEjStTime.MaxInputLength = 50
        Me.colEjStTime.Name = "colEjStTime"
        Me.colEjStTime.ReadOnly = True
        Me.colEjStTime.Width = 150
        '
        'colEjEndTime
        '
        Me.colEjEndTime.HeaderText = "End Time"
        Me.colEjEndTime.Name = "colEjEndTime"
        Me.colEjEndTime.ReadOnly = True
        Me.colEjEndTime.Width = 150
        '
        'colEjCardNumber
        '
        Me.colEjCardNumber.HeaderText = "Card Number"
        Me.colEjCardNumber.MaxInputLength = 50
        Me.colEjCardNumber.Name = "colEjCardNumber"
        Me.colEjCardNumber.ReadOnly = True
        Me.colEjCardNumber.Width = 200
        '
        'colEjLocation
        '
        Me.colEjLocation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEjLocation.HeaderText = "Location"
        Me.colEjLocation.MaxInputLength = 50
        Me.colEjLocation.Name = "colEjLocation"
        Me.colEjLocation.ReadOnly = True
        '
        'pnlEjLog
        '
        Me.pnlEjLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlEjLog.Controls.Add(Me.txtKeyword)
        Me.pnlEjLog.Controls.Add(Me.lblKeyword)
        Me.pnlEjLog.Controls.Add(Me.lblEjLogCurPage)
        Me.pnlEjLog.Controls.Add(Me.lblMsg7)
        Me.pnlEjLog.Controls.Add(Me.lblMsg6)
        Me.pnlEjLog.Controls.Add(Me.btnEjLogQry)
        Me.pnlEjLog.Controls.Add(Me.btnEjLogNext)
        Me.pnlEjLog.Controls.Add(Me.btnEjLogPre)
        Me.pnlEjLog.Controls.Add(Me.dtpEjLogEndTime)
        Me.pnlEjLog.Controls.Add(Me.dtpEjLogStTime)
        Me.pnlEjLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEjLog.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.pnlEjLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlEjLog.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlEjLog.Name = "pnlEjLog"
        Me.pnlEjLog.Size = New System.Drawing.Size(953, 80)
        Me.pnlEjLog.TabIndex = 0
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(18, 48)
        Me.txtKeyword.MaxLength = 50
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(221, 21)
        Me.txtKeyword.TabIndex = 16
        '
        'lblKeyword
        '
        Me.lblKeyword.Location = New System.Drawing.Point(18, 26)
        Me.lblKeyword.Name = "lblKeyword"
        Me.lblKeyword.Size = New System.Drawing.Size(221, 20)
        Me.lblKeyword.TabIndex = 15
        Me.lblKeyword.Text = "卡號搜尋"
        Me.lblKeyword.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEjLogCurPage
        '
        Me.lblEjLogCurPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEjLogCurPage.Location = New System.Drawing.Point(803, 59)
        Me.lblEjLogCurPage.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEjLogCurPage.Name = "lblEjLogCurPage"
        Me.lblEjLogCurPage.Size = New System.Drawing.Size(107, 16)
        Me.lblEjLogCurPage.TabIndex = 14
        Me.lblEjLogCurPage.Text = "0/0"
        Me.lblEjLogCurPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg7
        '
        Me.lblMsg7.Location = New System.Drawing.Point(476, 30)
        Me.lblMsg7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(180, 17)
        Me.lblMsg7.TabIndex = 10
        Me.lblMsg7.Text = "End Time"
        Me.lblMsg7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg6
        '
        Me.lblMsg6.Location = New System.Drawing.Point(290, 30)
        Me.lblMsg6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(180, 17)
        Me.lblMsg6.TabIndex = 9
        Me.lblMsg6.Text = "Start Time"
        Me.lblMsg6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEjLogQry
        '
        Me.btnEjLogQry.Location = New System.Drawing.Point(684, 41)
        Me.btnEjLogQry.Name = "btnEjLogQry"
        Me.btnEjLogQry.Size = New System.Drawing.Size(105, 33)
        Me.btnEjLogQry.TabIndex = 6
        Me.btnEjLogQry.Text = "Search"
        Me.btnEjLogQry.UseVisualStyleBackColor = True
        '
        'dtpEjLogEndTime
        '
        Me.dtpEjLogEndTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEjLogEndTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpEjLogEndTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEjLogEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEjLogEndTime.Location = New System.Drawing.Point(476, 49)
        Me.dtpEjLogEndTime.Name = "dtpEjLogEndTime"
        Me.dtpEjLogEndTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpEjLogEndTime.TabIndex = 3
        '
        'dtpEjLogStTime
        '
        Me.dtpEjLogStTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEjLogStTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpEjLogStTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEjLogStTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEjLogStTime.Location = New System.Drawing.Point(290, 49)
        Me.dtpEjLogStTime.Name = "dtpEjLogStTime"
        Me.dtpEjLogStTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpEjLogStTime.TabIndex = 2
        '
        'pgMeetingLog
        '
        Me.pgMeetingLog.Controls.Add(Me.tlpMeetingLog)
        Me.pgMeetingLog.ImageIndex = 3
        Me.pgMeetingLog.Location = New System.Drawing.Point(4, 39)
        Me.pgMeetingLog.Name = "pgMeetingLog"
        Me.pgMeetingLog.Padding = New System.Windows.Forms.Padding(3)
        Me.pgMeetingLog.Size = New System.Drawing.Size(959, 557)
        Me.pgMeetingLog.TabIndex = 3
        Me.pgMeetingLog.Text = "Meeting Log"
        Me.pgMeetingLog.UseVisualStyleBackColor = True
        '
        'tlpMeetingLog
        '
        Me.tlpMeetingLog.BackColor = System.Drawing.Color.White
        Me.tlpMeetingLog.ColumnCount = 1
        Me.tlpMeetingLog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMeetingLog.Controls.Add(Me.dgvMeetingLog, 0, 1)
        Me.tlpMeetingLog.Controls.Add(Me.Panel1, 0, 0)
        Me.tlpMeetingLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMeetingLog.Location = New System.Drawing.Point(3, 3)
        Me.tlpMeetingLog.Name = "tlpMeetingLog"
        Me.tlpMeetingLog.RowCount = 2
        Me.tlpMeetingLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpMeetingLog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMeetingLog.Size = New System.Drawing.Size(953, 551)
        Me.tlpMeetingLog.TabIndex = 1
        '
        'dgvMeetingLog
        '
        Me.dgvMeetingLog.AllowUserToAddRows = False
        Me.dgvMeetingLog.AllowUserToDeleteRows = False
        Me.dgvMeetingLog.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMeetingLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMeetingLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMeetingLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMeetingLogNo, Me.colMeetingLogConferenceName, Me.colMeetingLogChairman, Me.colMeetingLogStTime, Me.colMeetingLogEndTime, Me.colMeetingLogTotalTime, Me.colMeetingLogParticipants})
        Me.dgvMeetingLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMeetingLog.Location = New System.Drawing.Point(1, 81)
        Me.dgvMeetingLog.Margin = New System.Windows.Forms.Padding(1)
        Me.dgvMeetingLog.Name = "dgvMeetingLog"
        Me.dgvMeetingLog.RowHeadersVisible = False
        Me.dgvMeetingLog.RowTemplate.Height = 24
        Me.dgvMeetingLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMeetingLog.Size = New System.Drawing.Size(951, 469)
        Me.dgvMeetingLog.TabIndex = 2
        '
        'colMeetingLogNo
        '
        Me.colMeetingLogNo.HeaderText = "Log No"
        Me.colMeetingLogNo.MaxInputLength = 20
        Me.colMeetingLogNo.Name = "colMeetingLogNo"
        Me.colMeetingLogNo.ReadOnly = True
        '
        'colMeetingLogConferenceName
        '
        Me.colMeetingLogConferenceName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMeetingLogConferenceName.HeaderText = "ConferenceName"
        Me.colMeetingLogConferenceName.MaxInputLength = 50
        Me.colMeetingLogConferenceName.Name = "colMeetingLogConferenceName"
        Me.colMeetingLogConferenceName.ReadOnly = True
        '
        'colMeetingLogChairman
        '
        Me.colMeetingLogChairman.HeaderText = "Chairman"
        Me.colMeetingLogChairman.Name = "colMeetingLogChairman"
        '
        'colMeetingLogStTime
        '
        Me.colMeetingLogStTime.HeaderText = "Start Time"
        Me.colMeetingLogStTime.MaxInputLength = 50
        Me.colMeetingLogStTime.Name = "colMeetingLogStTime"
        Me.colMeetingLogStTime.ReadOnly = True
        Me.colMeetingLogStTime.Width = 150
        '
        'colMeetingLogEndTime
        '
        Me.colMeetingLogEndTime.HeaderText = "End Time"
        Me.colMeetingLogEndTime.Name = "colMeetingLogEndTime"
        Me.colMeetingLogEndTime.ReadOnly = True
        Me.colMeetingLogEndTime.Width = 150
        '
        'colMeetingLogTotalTime
        '
        Me.colMeetingLogTotalTime.HeaderText = "TotalTime"
        Me.colMeetingLogTotalTime.Name = "colMeetingLogTotalTime"
        '
        'colMeetingLogParticipants
        '
        Me.colMeetingLogParticipants.HeaderText = "Participants"
        Me.colMeetingLogParticipants.Name = "colMeetingLogParticipants"
        Me.colMeetingLogParticipants.ReadOnly = True
        Me.colMeetingLogParticipants.Width = 150
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblMeetingLogCurPage)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnMeetingLogQry)
        Me.Panel1.Controls.Add(Me.btnMeetingLogNext)
        Me.Panel1.Controls.Add(Me.btnMeetingLogPre)
        Me.Panel1.Controls.Add(Me.dtpMeetingLogEndTime)
        Me.Panel1.Controls.Add(Me.dtpMeetingLogStTime)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(953, 80)
        Me.Panel1.TabIndex = 0
        '
        'lblMeetingLogCurPage
        '
        Me.lblMeetingLogCurPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMeetingLogCurPage.Location = New System.Drawing.Point(803, 59)
        Me.lblMeetingLogCurPage.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMeetingLogCurPage.Name = "lblMeetingLogCurPage"
        Me.lblMeetingLogCurPage.Size = New System.Drawing.Size(107, 16)
        Me.lblMeetingLogCurPage.TabIndex = 14
        Me.lblMeetingLogCurPage.Text = "0/0"
        Me.lblMeetingLogCurPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(476, 30)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "End Time"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(290, 30)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Start Time"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMeetingLogQry
        '
        Me.btnMeetingLogQry.Location = New System.Drawing.Point(684, 41)
        Me.btnMeetingLogQry.Name = "btnMeetingLogQry"
        Me.btnMeetingLogQry.Size = New System.Drawing.Size(105, 33)
        Me.btnMeetingLogQry.TabIndex = 6
        Me.btnMeetingLogQry.Text = "Search"
        Me.btnMeetingLogQry.UseVisualStyleBackColor = True
        '
        'dtpMeetingLogEndTime
        '
        Me.dtpMeetingLogEndTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMeetingLogEndTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpMeetingLogEndTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMeetingLogEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMeetingLogEndTime.Location = New System.Drawing.Point(476, 49)
        Me.dtpMeetingLogEndTime.Name = "dtpMeetingLogEndTime"
        Me.dtpMeetingLogEndTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpMeetingLogEndTime.TabIndex = 3
        '
        'dtpMeetingLogStTime
        '
        Me.dtpMeetingLogStTime.CalendarFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMeetingLogStTime.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpMeetingLogStTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMeetingLogStTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMeetingLogStTime.Location = New System.Drawing.Point(290, 49)
        Me.dtpMeetingLogStTime.Name = "dtpMeetingLogStTime"
        Me.dtpMeetingLogStTime.Size = New System.Drawing.Size(180, 21)
        Me.dtpMeetingLogStTime.TabIndex = 2
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "SysLog32.png")
        Me.imgLst.Images.SetKeyName(1, "AlarmLog32.png")
        Me.imgLst.Images.SetKeyName(2, "EjLog32.png")
        Me.imgLst.Images.SetKeyName(3, "meeting32.png")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.lblMsg24)
        Me.Panel2.Controls.Add(Me.lblMsg23)
        Me.Panel2.Controls.Add(Me.lblMsg22)
        Me.Panel2.Controls.Add(Me.lblMsg21)
        Me.Panel2.Controls.Add(Me.lblMsg20)
        Me.Panel2.Controls.Add(Me.lblMsg19)
        Me.Panel2.Controls.Add(Me.lblMsg18)
        Me.Panel2.Controls.Add(Me.lblMsg17)
        Me.Panel2.Controls.Add(Me.lblMsg16)
        Me.Panel2.Controls.Add(Me.lblMsg15)
        Me.Panel2.Controls.Add(Me.lblMsg14)
        Me.Panel2.Controls.Add(Me.lblMsg13)
        Me.Panel2.Controls.Add(Me.lblMsg12)
        Me.Panel2.Controls.Add(Me.lblMsg11)
        Me.Panel2.Controls.Add(Me.lblMsg10)
        Me.Panel2.Controls.Add(Me.lblMsg9)
        Me.Panel2.Controls.Add(Me.lblMsg8)
        Me.Panel2.Location = New System.Drawing.Point(326, 205)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(315, 190)
        Me.Panel2.TabIndex = 19
        Me.Panel2.Visible = False
        '
        'lblMsg24
        '
        Me.lblMsg24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg24.Location = New System.Drawing.Point(94, 144)
        Me.lblMsg24.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg24.Name = "lblMsg24"
        Me.lblMsg24.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg24.TabIndex = 16
        Me.lblMsg24.Text = "地點"
        '
        'lblMsg23
        '
        Me.lblMsg23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg23.Location = New System.Drawing.Point(94, 124)
        Me.lblMsg23.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg23.Name = "lblMsg23"
        Me.lblMsg23.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg23.TabIndex = 15
        Me.lblMsg23.Text = "卡號"
        '
        'lblMsg22
        '
        Me.lblMsg22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg22.Location = New System.Drawing.Point(94, 104)
        Me.lblMsg22.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg22.Name = "lblMsg22"
        Me.lblMsg22.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg22.TabIndex = 14
        Me.lblMsg22.Text = "確認時間"
        '
        'lblMsg21
        '
        Me.lblMsg21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg21.Location = New System.Drawing.Point(94, 84)
        Me.lblMsg21.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg21.Name = "lblMsg21"
        Me.lblMsg21.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg21.TabIndex = 13
        Me.lblMsg21.Text = "警報描述"
        '
        'lblMsg20
        '
        Me.lblMsg20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg20.Location = New System.Drawing.Point(94, 64)
        Me.lblMsg20.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg20.Name = "lblMsg20"
        Me.lblMsg20.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg20.TabIndex = 12
        Me.lblMsg20.Text = "頻道"
        '
        'lblMsg19
        '
        Me.lblMsg19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg19.Location = New System.Drawing.Point(94, 44)
        Me.lblMsg19.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg19.Name = "lblMsg19"
        Me.lblMsg19.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg19.TabIndex = 11
        Me.lblMsg19.Text = "種類"
        '
        'lblMsg18
        '
        Me.lblMsg18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg18.Location = New System.Drawing.Point(94, 24)
        Me.lblMsg18.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg18.Name = "lblMsg18"
        Me.lblMsg18.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg18.TabIndex = 10
        Me.lblMsg18.Text = "卡號記錄"
        '
        'lblMsg17
        '
        Me.lblMsg17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg17.Location = New System.Drawing.Point(94, 4)
        Me.lblMsg17.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg17.Name = "lblMsg17"
        Me.lblMsg17.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg17.TabIndex = 9
        Me.lblMsg17.Text = "警報記錄"
        '
        'lblMsg16
        '
        Me.lblMsg16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg16.Location = New System.Drawing.Point(3, 164)
        Me.lblMsg16.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg16.Name = "lblMsg16"
        Me.lblMsg16.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg16.TabIndex = 8
        Me.lblMsg16.Text = "系統記錄"
        '
        'lblMsg15
        '
        Me.lblMsg15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg15.Location = New System.Drawing.Point(3, 144)
        Me.lblMsg15.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg15.Name = "lblMsg15"
        Me.lblMsg15.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg15.TabIndex = 7
        Me.lblMsg15.Text = "結束時間"
        '
        'lblMsg14
        '
        Me.lblMsg14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg14.Location = New System.Drawing.Point(3, 124)
        Me.lblMsg14.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg14.Name = "lblMsg14"
        Me.lblMsg14.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg14.TabIndex = 6
        Me.lblMsg14.Text = "開始時間"
        '
        'lblMsg13
        '
        Me.lblMsg13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg13.Location = New System.Drawing.Point(3, 104)
        Me.lblMsg13.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg13.Name = "lblMsg13"
        Me.lblMsg13.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg13.TabIndex = 5
        Me.lblMsg13.Text = "狀態"
        '
        'lblMsg12
        '
        Me.lblMsg12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg12.Location = New System.Drawing.Point(3, 84)
        Me.lblMsg12.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg12.Name = "lblMsg12"
        Me.lblMsg12.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg12.TabIndex = 4
        Me.lblMsg12.Text = "處置"
        '
        'lblMsg11
        '
        Me.lblMsg11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg11.Location = New System.Drawing.Point(3, 64)
        Me.lblMsg11.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg11.Name = "lblMsg11"
        Me.lblMsg11.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg11.TabIndex = 3
        Me.lblMsg11.Text = "事件類型"
        '
        'lblMsg10
        '
        Me.lblMsg10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg10.Location = New System.Drawing.Point(3, 44)
        Me.lblMsg10.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg10.Name = "lblMsg10"
        Me.lblMsg10.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg10.TabIndex = 2
        Me.lblMsg10.Text = "使用者代號"
        '
        'lblMsg9
        '
        Me.lblMsg9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg9.Location = New System.Drawing.Point(3, 24)
        Me.lblMsg9.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg9.Name = "lblMsg9"
        Me.lblMsg9.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg9.TabIndex = 1
        Me.lblMsg9.Text = "時間"
        '
        'lblMsg8
        '
        Me.lblMsg8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg8.Location = New System.Drawing.Point(3, 4)
        Me.lblMsg8.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg8.Name = "lblMsg8"
        Me.lblMsg8.Size = New System.Drawing.Size(89, 18)
        Me.lblMsg8.TabIndex = 0
        Me.lblMsg8.Text = "編號"
        '
        'btnSysLogNext
        '
        Me.btnSysLogNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSysLogNext.BackgroundImage = My.Resources.Resources.Down32
        Me.btnSysLogNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSysLogNext.Location = New System.Drawing.Point(910, 39)
        Me.btnSysLogNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSysLogNext.Name = "btnSysLogNext"
        Me.btnSysLogNext.Size = New System.Drawing.Size(32, 38)
        Me.btnSysLogNext.TabIndex = 5
        Me.btnSysLogNext.UseVisualStyleBackColor = True
        '
        'btnSysLogPre
        '
        Me.btnSysLogPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSysLogPre.BackgroundImage = My.Resources.Resources.UP32
        Me.btnSysLogPre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSysLogPre.Location = New System.Drawing.Point(910, 2)
        Me.btnSysLogPre.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSysLogPre.Name = "btnSysLogPre"
        Me.btnSysLogPre.Size = New System.Drawing.Size(32, 38)
        Me.btnSysLogPre.TabIndex = 4
        Me.btnSysLogPre.UseVisualStyleBackColor = True
        '
        'btnAlarmNext
        '
        Me.btnAlarmNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAlarmNext.BackgroundImage = My.Resources.Resources.Down32
        Me.btnAlarmNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAlarmNext.Location = New System.Drawing.Point(910, 39)
        Me.btnAlarmNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAlarmNext.Name = "btnAlarmNext"
        Me.btnAlarmNext.Size = New System.Drawing.Size(32, 38)
        Me.btnAlarmNext.TabIndex = 5
        Me.btnAlarmNext.UseVisualStyleBackColor = True
        '
        'btnAlarmPre
        '
        Me.btnAlarmPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAlarmPre.BackgroundImage = My.Resources.Resources.UP32
        Me.btnAlarmPre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAlarmPre.Location = New System.Drawing.Point(910, 2)
        Me.btnAlarmPre.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAlarmPre.Name = "btnAlarmPre"
        Me.btnAlarmPre.Size = New System.Drawing.Size(32, 38)
        Me.btnAlarmPre.TabIndex = 4
        Me.btnAlarmPre.UseVisualStyleBackColor = True
        '
        'btnEjLogNext
        '
        Me.btnEjLogNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEjLogNext.BackgroundImage = My.Resources.Resources.Down32
        Me.btnEjLogNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEjLogNext.Location = New System.Drawing.Point(910, 39)
        Me.btnEjLogNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnEjLogNext.Name = "btnEjLogNext"
        Me.btnEjLogNext.Size = New System.Drawing.Size(32, 38)
        Me.btnEjLogNext.TabIndex = 5
        Me.btnEjLogNext.UseVisualStyleBackColor = True
        '
        'btnEjLogPre
        '
        Me.btnEjLogPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEjLogPre.BackgroundImage = My.Resources.Resources.UP32
        Me.btnEjLogPre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEjLogPre.Location = New System.Drawing.Point(910, 2)
        Me.btnEjLogPre.Margin = New System.Windows.Forms.Padding(0)
        Me.btnEjLogPre.Name = "btnEjLogPre"
        Me.btnEjLogPre.Size = New System.Drawing.Size(32, 38)
        Me.btnEjLogPre.TabIndex = 4
        Me.btnEjLogPre.UseVisualStyleBackColor = True
        '
        'btnMeetingLogNext
        '
        Me.btnMeetingLogNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMeetingLogNext.BackgroundImage = My.Resources.Resources.Down32
        Me.btnMeetingLogNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMeetingLogNext.Location = New System.Drawing.Point(910, 39)
        Me.btnMeetingLogNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMeetingLogNext.Name = "btnMeetingLogNext"
        Me.btnMeetingLogNext.Size = New System.Drawing.Size(32, 38)
        Me.btnMeetingLogNext.TabIndex = 5
        Me.btnMeetingLogNext.UseVisualStyleBackColor = True
        '
        'btnMeetingLogPre
        '
        Me.btnMeetingLogPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMeetingLogPre.BackgroundImage = My.Resources.Resources.UP32
        Me.btnMeetingLogPre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMeetingLogPre.Location = New System.Drawing.Point(910, 2)
        Me.btnMeetingLogPre.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMeetingLogPre.Name = "btnMeetingLogPre"
        Me.btnMeetingLogPre.Size = New System.Drawing.Size(32, 38)
        Me.btnMeetingLogPre.TabIndex = 4
        Me.btnMeetingLogPre.UseVisualStyleBackColor = True
        '
        'frmLog3531
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(967, 600)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tabLog)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "frmLog3531"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tabLog.ResumeLayout(False)
        Me.pgSysLog.ResumeLayout(False)
        Me.tlpSysLog.ResumeLayout(False)
        CType(Me.dgvSysLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSysLog.ResumeLayout(False)
        Me.pgAlarmLog.ResumeLayout(False)
        Me.tlpAlarmLog.ResumeLayout(False)
        CType(Me.dgvAlarmLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlarmLog.ResumeLayout(False)
        Me.pgEjLog.ResumeLayout(False)
        Me.tlpEjLog.ResumeLayout(False)
        CType(Me.dgvEjLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEjLog.ResumeLayout(False)
        Me.pnlEjLog.PerformLayout()
        Me.pgMeetingLog.ResumeLayout(False)
        Me.tlpMeetingLog.ResumeLayout(False)
        CType(Me.dgvMeetingLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
