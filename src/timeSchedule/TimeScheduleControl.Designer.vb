<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeScheduleControl
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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
    '請不要使用原始程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlDrawTime = New System.Windows.Forms.Panel
        Me.btnFocus = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'pnlDrawTime
        '
        Me.pnlDrawTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlDrawTime.Location = New System.Drawing.Point(27, 15)
        Me.pnlDrawTime.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlDrawTime.Name = "pnlDrawTime"
        Me.pnlDrawTime.Size = New System.Drawing.Size(184, 38)
        Me.pnlDrawTime.TabIndex = 3
        '
        'btnFocus
        '
        Me.btnFocus.Location = New System.Drawing.Point(246, 69)
        Me.btnFocus.Name = "btnFocus"
        Me.btnFocus.Size = New System.Drawing.Size(46, 25)
        Me.btnFocus.TabIndex = 4
        Me.btnFocus.Text = "Focus"
        Me.btnFocus.UseVisualStyleBackColor = True
        '
        'TimeScheduleControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btnFocus)
        Me.Controls.Add(Me.pnlDrawTime)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "TimeScheduleControl"
        Me.Size = New System.Drawing.Size(336, 97)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDrawTime As System.Windows.Forms.Panel
    Friend WithEvents btnFocus As System.Windows.Forms.Button

End Class
