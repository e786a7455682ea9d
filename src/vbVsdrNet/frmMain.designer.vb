<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.myUcVsdrNet = New MiteTec.Net.ucVsdrNet()
        Me.SuspendLayout()
        '
        'myUcVsdrNet
        '
        Me.myUcVsdrNet.APP_PID = 0
        Me.myUcVsdrNet.AtmId = ""
        Me.myUcVsdrNet.AtmName = ""
        Me.myUcVsdrNet.BackColor = System.Drawing.Color.Gray
        Me.myUcVsdrNet.ConnectVisible = True
        Me.myUcVsdrNet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myUcVsdrNet.EJLOG = False
        Me.myUcVsdrNet.ExitVisible = True
        Me.myUcVsdrNet.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.myUcVsdrNet.FullMode = True
        Me.myUcVsdrNet.IPAddres = ""
        Me.myUcVsdrNet.IPPort = 0
        Me.myUcVsdrNet.Location = New System.Drawing.Point(0, 0)
        Me.myUcVsdrNet.LogoType = MiteTec.Net.ucVsdrNet.enumLogoType.NoLogo
        Me.myUcVsdrNet.Margin = New System.Windows.Forms.Padding(0)
        Me.myUcVsdrNet.Name = "myUcVsdrNet"
        Me.myUcVsdrNet.Size = New System.Drawing.Size(1024, 768)
        Me.myUcVsdrNet.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.myUcVsdrNet)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents myUcVsdrNet As MiteTec.Net.ucVsdrNet
End Class
