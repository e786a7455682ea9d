<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIrSchedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.num_ir_cut_on = New System.Windows.Forms.NumericUpDown
        Me.num_ir_cut_off = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.num_ir_cut_duty_cycle = New System.Windows.Forms.NumericUpDown
        Me.lbl_ir_cut_duty_cycle = New System.Windows.Forms.Label
        Me.num_ir_cut_delay = New System.Windows.Forms.NumericUpDown
        Me.lbl_ir_cut_delay = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cboIrScMode = New System.Windows.Forms.ComboBox
        Me.dtp_ir_schedule_start_time = New System.Windows.Forms.DateTimePicker
        Me.dtp_ir_schedule_end_time = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlScMode = New System.Windows.Forms.Panel
        CType(Me.num_ir_cut_on, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ir_cut_off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ir_cut_duty_cycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ir_cut_delay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlScMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IR Cut On When Level <="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'num_ir_cut_on
        '
        Me.num_ir_cut_on.Location = New System.Drawing.Point(166, 28)
        Me.num_ir_cut_on.Name = "num_ir_cut_on"
        Me.num_ir_cut_on.Size = New System.Drawing.Size(54, 21)
        Me.num_ir_cut_on.TabIndex = 1
        Me.num_ir_cut_on.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'num_ir_cut_off
        '
        Me.num_ir_cut_off.Location = New System.Drawing.Point(166, 62)
        Me.num_ir_cut_off.Name = "num_ir_cut_off"
        Me.num_ir_cut_off.Size = New System.Drawing.Size(54, 21)
        Me.num_ir_cut_off.TabIndex = 3
        Me.num_ir_cut_off.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(14, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 27)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "IR Cut On When Level <="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'num_ir_cut_duty_cycle
        '
        Me.num_ir_cut_duty_cycle.Location = New System.Drawing.Point(317, 28)
        Me.num_ir_cut_duty_cycle.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.num_ir_cut_duty_cycle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_ir_cut_duty_cycle.Name = "num_ir_cut_duty_cycle"
        Me.num_ir_cut_duty_cycle.Size = New System.Drawing.Size(54, 21)
        Me.num_ir_cut_duty_cycle.TabIndex = 5
        Me.num_ir_cut_duty_cycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_ir_cut_duty_cycle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_ir_cut_duty_cycle
        '
        Me.lbl_ir_cut_duty_cycle.BackColor = System.Drawing.Color.Silver
        Me.lbl_ir_cut_duty_cycle.Location = New System.Drawing.Point(232, 24)
        Me.lbl_ir_cut_duty_cycle.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_ir_cut_duty_cycle.Name = "lbl_ir_cut_duty_cycle"
        Me.lbl_ir_cut_duty_cycle.Size = New System.Drawing.Size(82, 27)
        Me.lbl_ir_cut_duty_cycle.TabIndex = 4
        Me.lbl_ir_cut_duty_cycle.Text = "Duty Cycle ="
        Me.lbl_ir_cut_duty_cycle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'num_ir_cut_delay
        '
        Me.num_ir_cut_delay.Location = New System.Drawing.Point(317, 62)
        Me.num_ir_cut_delay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_ir_cut_delay.Name = "num_ir_cut_delay"
        Me.num_ir_cut_delay.Size = New System.Drawing.Size(54, 21)
        Me.num_ir_cut_delay.TabIndex = 7
        Me.num_ir_cut_delay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_ir_cut_delay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_ir_cut_delay
        '
        Me.lbl_ir_cut_delay.BackColor = System.Drawing.Color.Silver
        Me.lbl_ir_cut_delay.Location = New System.Drawing.Point(232, 58)
        Me.lbl_ir_cut_delay.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_ir_cut_delay.Name = "lbl_ir_cut_delay"
        Me.lbl_ir_cut_delay.Size = New System.Drawing.Size(82, 27)
        Me.lbl_ir_cut_delay.TabIndex = 6
        Me.lbl_ir_cut_delay.Text = "Delay(Sec) ="
        Me.lbl_ir_cut_delay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Location = New System.Drawing.Point(14, 91)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 27)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Mode :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(81, 145)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 43)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(196, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 43)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'cboIrScMode
        '
        Me.cboIrScMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIrScMode.FormattingEnabled = True
        Me.cboIrScMode.Location = New System.Drawing.Point(71, 94)
        Me.cboIrScMode.Name = "cboIrScMode"
        Me.cboIrScMode.Size = New System.Drawing.Size(132, 23)
        Me.cboIrScMode.TabIndex = 11
        '
        'dtp_ir_schedule_start_time
        '
        Me.dtp_ir_schedule_start_time.CustomFormat = "HH:mm"
        Me.dtp_ir_schedule_start_time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ir_schedule_start_time.Location = New System.Drawing.Point(3, 3)
        Me.dtp_ir_schedule_start_time.Name = "dtp_ir_schedule_start_time"
        Me.dtp_ir_schedule_start_time.ShowUpDown = True
        Me.dtp_ir_schedule_start_time.Size = New System.Drawing.Size(56, 21)
        Me.dtp_ir_schedule_start_time.TabIndex = 12
        Me.dtp_ir_schedule_start_time.Value = New Date(2018, 2, 7, 0, 0, 0, 0)
        '
        'dtp_ir_schedule_end_time
        '
        Me.dtp_ir_schedule_end_time.CustomFormat = "HH:mm"
        Me.dtp_ir_schedule_end_time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ir_schedule_end_time.Location = New System.Drawing.Point(84, 3)
        Me.dtp_ir_schedule_end_time.Name = "dtp_ir_schedule_end_time"
        Me.dtp_ir_schedule_end_time.ShowUpDown = True
        Me.dtp_ir_schedule_end_time.Size = New System.Drawing.Size(56, 21)
        Me.dtp_ir_schedule_end_time.TabIndex = 13
        Me.dtp_ir_schedule_end_time.Value = New Date(2018, 2, 7, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(62, 1)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 25)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "-"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlScMode
        '
        Me.pnlScMode.Controls.Add(Me.dtp_ir_schedule_start_time)
        Me.pnlScMode.Controls.Add(Me.Label6)
        Me.pnlScMode.Controls.Add(Me.dtp_ir_schedule_end_time)
        Me.pnlScMode.Location = New System.Drawing.Point(213, 91)
        Me.pnlScMode.Name = "pnlScMode"
        Me.pnlScMode.Size = New System.Drawing.Size(145, 34)
        Me.pnlScMode.TabIndex = 15
        Me.pnlScMode.Visible = False
        '
        'frmIrSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(386, 200)
        Me.Controls.Add(Me.pnlScMode)
        Me.Controls.Add(Me.cboIrScMode)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.num_ir_cut_delay)
        Me.Controls.Add(Me.lbl_ir_cut_delay)
        Me.Controls.Add(Me.num_ir_cut_duty_cycle)
        Me.Controls.Add(Me.lbl_ir_cut_duty_cycle)
        Me.Controls.Add(Me.num_ir_cut_off)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.num_ir_cut_on)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIrSchedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "IR Schecule"
        CType(Me.num_ir_cut_on, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ir_cut_off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ir_cut_duty_cycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ir_cut_delay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlScMode.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents num_ir_cut_on As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_ir_cut_off As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num_ir_cut_duty_cycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ir_cut_duty_cycle As System.Windows.Forms.Label
    Friend WithEvents num_ir_cut_delay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ir_cut_delay As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cboIrScMode As System.Windows.Forms.ComboBox
    Friend WithEvents dtp_ir_schedule_start_time As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_ir_schedule_end_time As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlScMode As System.Windows.Forms.Panel
End Class
