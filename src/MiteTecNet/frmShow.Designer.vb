<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShow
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
        Me.myVsdrShow = New MiteTec.Net.vsdrShow()
        Me.SuspendLayout()
        '
        'myVsdrShow
        '
        Me.myVsdrShow.BackColor = System.Drawing.Color.Gray
        Me.myVsdrShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myVsdrShow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.myVsdrShow.Location = New System.Drawing.Point(0, 0)
        Me.myVsdrShow.Name = "myVsdrShow"
        Me.myVsdrShow.Padding = New System.Windows.Forms.Padding(2)
        Me.myVsdrShow.Size = New System.Drawing.Size(800, 600)
        Me.myVsdrShow.SplitMode = MiteTec.Net.vsdrShow.enumSplitMode.SP16
        Me.myVsdrShow.TabIndex = 0
        Me.myVsdrShow.TotCh = CType(16, Byte)
        Me.myVsdrShow.VideoSelect = CType(65535, UInt32)
        Me.myVsdrShow.VsdrName = ""
        '
        'frmShow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.myVsdrShow)
        Me.Name = "frmShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents myVsdrShow As MiteTec.Net.vsdrShow
End Class
