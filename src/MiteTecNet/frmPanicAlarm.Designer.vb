<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPanicAlarm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picPanic = New System.Windows.Forms.PictureBox()
        CType(Me.picPanic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picPanic
        '
        Me.picPanic.BackColor = System.Drawing.Color.Black
        Me.picPanic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPanic.Location = New System.Drawing.Point(0, 0)
        Me.picPanic.Name = "picPanic"
        Me.picPanic.Size = New System.Drawing.Size(352, 240)
        Me.picPanic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPanic.TabIndex = 0
        Me.picPanic.TabStop = False
        '
        'frmPanicAlarm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(352, 240)
        Me.Controls.Add(Me.picPanic)
        Me.Name = "frmPanicAlarm"
        Me.Text = "PANIC"
        Me.TopMost = True
        CType(Me.picPanic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picPanic As System.Windows.Forms.PictureBox
End Class
