<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLive3531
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
        Me.tlpVideo = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlCmd = New System.Windows.Forms.Panel()
        Me.btnAvi = New System.Windows.Forms.Button()
        Me.pnlCmd.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpVideo
        '
        Me.tlpVideo.BackColor = System.Drawing.Color.Black
        Me.tlpVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpVideo.Location = New System.Drawing.Point(0, 0)
        Me.tlpVideo.Name = "tlpVideo"
        Me.tlpVideo.Size = New System.Drawing.Size(800, 570)
        Me.tlpVideo.TabIndex = 0
        '
        'pnlCmd
        '
        Me.pnlCmd.Controls.Add(Me.btnAvi)
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCmd.Location = New System.Drawing.Point(0, 570)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(800, 30)
        Me.pnlCmd.TabIndex = 1
        '
        'btnAvi
        '
        Me.btnAvi.Location = New System.Drawing.Point(3, 3)
        Me.btnAvi.Name = "btnAvi"
        Me.btnAvi.Size = New System.Drawing.Size(75, 24)
        Me.btnAvi.TabIndex = 0
        Me.btnAvi.Text = "AVI"
        Me.btnAvi.UseVisualStyleBackColor = True
        '
        'frmLive3531
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.tlpVideo)
        Me.Controls.Add(Me.pnlCmd)
        Me.Name = "frmLive3531"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLive3531"
        Me.pnlCmd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpVideo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlCmd As System.Windows.Forms.Panel
    Friend WithEvents btnAvi As System.Windows.Forms.Button
End Class
