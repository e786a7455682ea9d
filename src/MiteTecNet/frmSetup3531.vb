' Declares the state and control fields of a designer-generated WinForms setup form, as one part
' of a Partial class whose other declarations merge with it. Most fields are Friend WithEvents
' control references, so methods marked with Handles bind to whatever control the field holds, and
' assigning a new object moves those handlers to it. The controls group into tab pages for
' cameras, administration, network information, a weekly recording schedule and a weekly alarm
' schedule, with further TabControls for network and admin settings. A few private fields hold a
' clsDvrInfo, an array of clsMotion, a MotionManager and flags that the form's members share. The
' Imports lines let members of lunLib.clsTxCam and types of timeSchedule be named without
' qualification.
Imports lunLib.clsTxCam
Imports timeSchedule

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetup3531
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A class-level Dim is Private, and this field stays Nothing until something assigns it, so a
    ''' member that reads it first gets a NullReferenceException on any member access.
    ''' </summary>
    Dim _dvrInfoClone As clsDvrInfo
    ''' <summary>
    ''' Declared without bounds, so the array itself is Nothing, not empty, until assigned; Length
    ''' or For Each on it before then throws instead of seeing zero motions.
    ''' </summary>
    Dim _DvrMotionClone() As clsMotion

    ''' <summary>
    ''' WithEvents on a non-control object lets Handles _MotionMgr.EventName clauses receive its
    ''' events; they only fire once an instance is assigned, and they switch to any new instance
    ''' that replaces it.
    ''' </summary>
    Friend WithEvents _MotionMgr As MotionManager
    ''' <summary>
    ''' The Boolean flags below start False and the Integer fields start at 0, but _LastCamChNo at -1
    ''' (no channel). Code that reads them before its first assignment sees those defaults.
    ''' </summary>
    Dim _JustShow As Boolean
    ''' <summary>
    ''' -1 is also what ListBox.SelectedIndex returns when nothing is selected, and it differs from
    ''' every real index from 0 up, so comparing it with a valid channel such as 0 yields not equal
    ''' (0 &lt;&gt; -1) until the field is set.
    ''' </summary>
    Dim _LastCamChNo As Integer = -1
    Dim _DontQry As Boolean
    Dim _DontCheckAlmAll As Boolean
    ''' <summary>
    ''' Starts at 0, which is also the first valid index of a TabControl or ListBox, so an unset
    ''' value looks the same as a real selection of the first entry.
    ''' </summary>
    Dim _LastAdminPgIndex As Integer
    ''' <summary>
    ''' A plain reference, not WithEvents, so no Handles clause can bind to this form's events; it
    ''' is Nothing until a frmIrSchedule is assigned.
    ''' </summary>
    Dim _frmIrSc As frmIrSchedule

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabSetup As System.Windows.Forms.TabControl
    Friend WithEvents pgCamera As System.Windows.Forms.TabPage
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents pnlCam As System.Windows.Forms.Panel
    Friend WithEvents lblRecFPS As System.Windows.Forms.Label
    Friend WithEvents cboRecFPS As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecBitrate As System.Windows.Forms.Label
    Friend WithEvents lblRecMode As System.Windows.Forms.Label
    Friend WithEvents cboRecMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblCamName As System.Windows.Forms.Label
    Friend WithEvents txtCamName As System.Windows.Forms.TextBox
    Friend WithEvents lstCam As System.Windows.Forms.ListBox
    Friend WithEvents pgAdmin As System.Windows.Forms.TabPage
    Friend WithEvents cboNtscPal As System.Windows.Forms.ComboBox
    Friend WithEvents lblNtscPal As System.Windows.Forms.Label
    ''' <summary>
    ''' Each TrackBar here pairs by name with a NumericUpDown (tbrSat with numSat, and so on);
    ''' setting either Value from code raises ValueChanged for WithEvents handlers, but only when
    ''' the new value differs from the current one.
    ''' </summary>
    Friend WithEvents tbrSat As System.Windows.Forms.TrackBar
    Friend WithEvents tbrHue As System.Windows.Forms.TrackBar
    Friend WithEvents tbrCon As System.Windows.Forms.TrackBar
    Friend WithEvents tbrBri As System.Windows.Forms.TrackBar
    Friend WithEvents picSetup As System.Windows.Forms.PictureBox
    Friend WithEvents cboFlip As System.Windows.Forms.ComboBox
    Friend WithEvents lblFlip As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is Decimal while TrackBar.Value is Integer, so copying between partners
    ''' needs a conversion, for example tbrSat.Value = CInt(numSat.Value), and a value outside the
    ''' target's Minimum to Maximum range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents numSat As System.Windows.Forms.NumericUpDown
    Friend WithEvents numHue As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCon As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBri As System.Windows.Forms.NumericUpDown
    Friend WithEvents pgNetInfo As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Sc0 to Sc6 are seven separate TimeScheduleControl fields, declared out of numeric order
    ''' beside seven weekday labels; since no array groups them, code working across days has to
    ''' name each field.
    ''' </summary>
    Friend WithEvents Sc2 As timeSchedule.TimeScheduleControl
    Friend WithEvents Sc1 As timeSchedule.TimeScheduleControl
    Friend WithEvents Sc0 As timeSchedule.TimeScheduleControl
    Friend WithEvents Sc6 As timeSchedule.TimeScheduleControl
    Friend WithEvents lblSat As System.Windows.Forms.Label
    Friend WithEvents lblFri As System.Windows.Forms.Label
    Friend WithEvents lblThu As System.Windows.Forms.Label
    Friend WithEvents lblWed As System.Windows.Forms.Label
    Friend WithEvents lblTue As System.Windows.Forms.Label
    Friend WithEvents lblMon As System.Windows.Forms.Label
    Friend WithEvents lblSun As System.Windows.Forms.Label
    Friend WithEvents Sc5 As timeSchedule.TimeScheduleControl
    Friend WithEvents Sc4 As timeSchedule.TimeScheduleControl
    Friend WithEvents Sc3 As timeSchedule.TimeScheduleControl
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg10 As System.Windows.Forms.Label
    Friend WithEvents lblMsg9 As System.Windows.Forms.Label
    Friend WithEvents lblMsg8 As System.Windows.Forms.Label
    Friend WithEvents lblMsg7 As System.Windows.Forms.Label
    Friend WithEvents lblMsg6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Five lunLib.IPTextBox fields hold the addresses, while txtPort is a plain TextBox, so the
    ''' port comes in as a string and must be parsed before numeric use, with empty or non-numeric
    ''' text handled.
    ''' </summary>
    Friend WithEvents ipbSlaveDNS As lunLib.IPTextBox
    Friend WithEvents ipbMasterDNS As lunLib.IPTextBox
    Friend WithEvents ipbGateway As lunLib.IPTextBox
    Friend WithEvents ipbSubMask As lunLib.IPTextBox
    Friend WithEvents ipbIPAddr As lunLib.IPTextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblMsg11 As System.Windows.Forms.Label
    Friend WithEvents btnMotionDel As System.Windows.Forms.Button
    Friend WithEvents chkMotionAdd As System.Windows.Forms.CheckBox
    Friend WithEvents lblSensitivity As System.Windows.Forms.Label
    Friend WithEvents numSensitivity As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbrSensitivity As System.Windows.Forms.TrackBar
    Friend WithEvents btnScAllDay As System.Windows.Forms.Button
    Friend WithEvents btnScApply As System.Windows.Forms.Button
    Friend WithEvents btnScClear As System.Windows.Forms.Button
    Friend WithEvents pnlNetTypeStatic As System.Windows.Forms.Panel
    Friend WithEvents btnDefColor As System.Windows.Forms.Button
    Friend WithEvents lblPostAlarm As System.Windows.Forms.Label
    Friend WithEvents lblPreAlarm As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg13 As System.Windows.Forms.Label
    Friend WithEvents lblMsg12 As System.Windows.Forms.Label
    Friend WithEvents lblMsg14 As System.Windows.Forms.Label
    Friend WithEvents pgRecSc As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstScCam As System.Windows.Forms.ListBox
    Friend WithEvents pgAlarmSc As System.Windows.Forms.TabPage
    ''' <summary>
    ''' ScAlm0 to ScAlm6 repeat the seven-field weekday schedule set for alarms, again as separate
    ''' fields in mixed order rather than an array.
    ''' </summary>
    Friend WithEvents ScAlm5 As timeSchedule.TimeScheduleControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ScAlm6 As timeSchedule.TimeScheduleControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnScAlmApply As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ScAlm0 As timeSchedule.TimeScheduleControl
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnScAlmClear As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ScAlm1 As timeSchedule.TimeScheduleControl
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnScAlmAllDay As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ScAlm2 As timeSchedule.TimeScheduleControl
    Friend WithEvents ScAlm4 As timeSchedule.TimeScheduleControl
    Friend WithEvents ScAlm3 As timeSchedule.TimeScheduleControl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstScAlmCam As System.Windows.Forms.ListBox
    ''' <summary>
    ''' chkScAlmAll sits with four per-kind alarm checkboxes; setting Checked from code raises
    ''' CheckedChanged just as a click does, so handlers on these boxes also run for programmatic
    ''' updates.
    ''' </summary>
    Friend WithEvents chkScAlmAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkScAlmCardInst As System.Windows.Forms.CheckBox
    Friend WithEvents chkScAlmVLoss As System.Windows.Forms.CheckBox
    Friend WithEvents chkScAlmMotion As System.Windows.Forms.CheckBox
    Friend WithEvents chkScAlmSensor As System.Windows.Forms.CheckBox
    Friend WithEvents lblRemoteBitrate As System.Windows.Forms.Label
    Friend WithEvents cboRemoteBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lstNetInfo As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A TabControl separate from tabSetup, with its own SelectedIndex, so switching pages here
    ''' does not change the outer control's selection.
    ''' </summary>
    Friend WithEvents tabNetInfo As System.Windows.Forms.TabControl
    Friend WithEvents pgDvrNet As System.Windows.Forms.TabPage
    Friend WithEvents pgDvrDDNS As System.Windows.Forms.TabPage
    Friend WithEvents pgDvrMail As System.Windows.Forms.TabPage
    Friend WithEvents gbxMailInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents gbxDdnsInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents chkDdnsEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtDdnsName As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnlDdnsEnable As System.Windows.Forms.Panel
    ''' <summary>
    ''' Another independent TabControl; _LastAdminPgIndex is a separate Integer, so it only matches
    ''' this control's SelectedIndex when code copies the value across.
    ''' </summary>
    Friend WithEvents tabAdmin As System.Windows.Forms.TabControl
    Friend WithEvents pgSysSet As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboDvrBeepSec As System.Windows.Forms.ComboBox
    Friend WithEvents pgFileExport As System.Windows.Forms.TabPage
    Friend WithEvents pgBackupSet As System.Windows.Forms.TabPage
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lstAdmin As System.Windows.Forms.ListBox
    Friend WithEvents btnDvrAdminCancel As System.Windows.Forms.Button
    Friend WithEvents btnDvrAdminSave As System.Windows.Forms.Button
    Friend WithEvents pgHddSet As System.Windows.Forms.TabPage
    Friend WithEvents pgPwdSet As System.Windows.Forms.TabPage
    Friend WithEvents pgDateTimeSet As System.Windows.Forms.TabPage
    Friend WithEvents pgFwUpdate As System.Windows.Forms.TabPage
    Friend WithEvents gbxPwSet As System.Windows.Forms.GroupBox
    Friend WithEvents lblAdminPwd As System.Windows.Forms.Label
    Friend WithEvents lblPlayPwd As System.Windows.Forms.Label
    Friend WithEvents lblLivePwd As System.Windows.Forms.Label
    Friend WithEvents cboPwdSet As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtNewPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtOldPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents numNightBri As System.Windows.Forms.NumericUpDown
    Friend WithEvents numNightCon As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsg23 As System.Windows.Forms.Label
    Friend WithEvents numNightHue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsg26 As System.Windows.Forms.Label
    Friend WithEvents lblMsg24 As System.Windows.Forms.Label
    Friend WithEvents btnIrSchedule As System.Windows.Forms.Button
    Friend WithEvents chkCamRecordD1Format As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Private and not WithEvents, unlike the surrounding control fields, so it is a bare TabPage
    ''' reference that Handles clauses cannot use; it is Nothing until assigned.
    ''' </summary>
    Private _pgNightHide As TabPage
    ''' <summary>
    ''' Like the other ComboBox fields, SelectedIndex reads -1 when no item is chosen, so code that
    ''' uses it as a list position has to handle that case.
    ''' </summary>
    Friend WithEvents cboVideoSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblVideoSize As System.Windows.Forms.Label

End Class
