Imports lunLib.clsFile
Imports lunLibCs.clsFileCs
Imports lunLibCs.clsCommonCs
Partial Class frmSetup3531
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents nudTemperOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents gbxTimeSet As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtTimeSrvName As System.Windows.Forms.TextBox
    Friend WithEvents cboUtcOffset As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDvrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDvrTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTimeSrvEnable As System.Windows.Forms.CheckBox
    Friend WithEvents ipxIPCamIP As lunLib.IPTextBox
    Friend WithEvents pgDayNightColor As System.Windows.Forms.TabPage
    Friend WithEvents btnDefDayNightColor As System.Windows.Forms.Button
    Friend WithEvents tabDayNight As System.Windows.Forms.TabControl
    Friend WithEvents pgDay As System.Windows.Forms.TabPage
    Friend WithEvents pgNight As System.Windows.Forms.TabPage
    Friend WithEvents tbrDayGam As System.Windows.Forms.TrackBar
    Friend WithEvents tbrDaySha As System.Windows.Forms.TrackBar
    Friend WithEvents lblMsg22 As System.Windows.Forms.Label
    Friend WithEvents numDaySha As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDayGam As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsg21 As System.Windows.Forms.Label
    Friend WithEvents tbrDayHue As System.Windows.Forms.TrackBar
    Friend WithEvents tbrDayCon As System.Windows.Forms.TrackBar
    Friend WithEvents tbrDayBri As System.Windows.Forms.TrackBar
    Friend WithEvents lblMsg19 As System.Windows.Forms.Label
    Friend WithEvents tbrDaySat As System.Windows.Forms.TrackBar
    Friend WithEvents numDaySat As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDayBri As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDayCon As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsg17 As System.Windows.Forms.Label
    Friend WithEvents numDayHue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsg20 As System.Windows.Forms.Label
    Friend WithEvents lblMsg18 As System.Windows.Forms.Label
    Friend WithEvents tbrNightGam As System.Windows.Forms.TrackBar
    Friend WithEvents tbrNightSha As System.Windows.Forms.TrackBar
    Friend WithEvents lblMsg28 As System.Windows.Forms.Label
    Friend WithEvents numNightSha As System.Windows.Forms.NumericUpDown
    Friend WithEvents numNightGam As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsg27 As System.Windows.Forms.Label
    Friend WithEvents tbrNightHue As System.Windows.Forms.TrackBar
    Friend WithEvents tbrNightCon As System.Windows.Forms.TrackBar
    Friend WithEvents tbrNightBri As System.Windows.Forms.TrackBar
    Friend WithEvents lblMsg25 As System.Windows.Forms.Label
    Friend WithEvents tbrNightSat As System.Windows.Forms.TrackBar
    Friend WithEvents numNightSat As System.Windows.Forms.NumericUpDown
End Class
