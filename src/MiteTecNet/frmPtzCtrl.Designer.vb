<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPtzCtrl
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
        Me.btnFocusNear = New System.Windows.Forms.Button
        Me.btnTitlUp = New System.Windows.Forms.Button
        Me.btnFocusFar = New System.Windows.Forms.Button
        Me.btnPanLeft = New System.Windows.Forms.Button
        Me.btnPanRight = New System.Windows.Forms.Button
        Me.btnAutoFocus = New System.Windows.Forms.Button
        Me.btnTitlDown = New System.Windows.Forms.Button
        Me.btnAutoIris = New System.Windows.Forms.Button
        Me.btnZoomIn = New System.Windows.Forms.Button
        Me.btnZoomOut = New System.Windows.Forms.Button
        Me.btnIrisClose = New System.Windows.Forms.Button
        Me.btnIrisOpen = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCtrlCh = New System.Windows.Forms.ComboBox
        Me.labPtzState = New System.Windows.Forms.Label
        Me.btnAutoPan = New System.Windows.Forms.Button
        Me.btnOsdShow = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnFocusNear
        '
        Me.btnFocusNear.Location = New System.Drawing.Point(0, 0)
        Me.btnFocusNear.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFocusNear.Name = "btnFocusNear"
        Me.btnFocusNear.Size = New System.Drawing.Size(48, 48)
        Me.btnFocusNear.TabIndex = 0
        Me.btnFocusNear.Text = "Near"
        Me.btnFocusNear.UseVisualStyleBackColor = True
        '
        'btnTitlUp
        '
        Me.btnTitlUp.Image = My.Resources.Resources.UP32
        Me.btnTitlUp.Location = New System.Drawing.Point(50, 0)
        Me.btnTitlUp.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTitlUp.Name = "btnTitlUp"
        Me.btnTitlUp.Size = New System.Drawing.Size(48, 48)
        Me.btnTitlUp.TabIndex = 1
        Me.btnTitlUp.UseVisualStyleBackColor = True
        '
        'btnFocusFar
        '
        Me.btnFocusFar.Location = New System.Drawing.Point(100, 0)
        Me.btnFocusFar.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFocusFar.Name = "btnFocusFar"
        Me.btnFocusFar.Size = New System.Drawing.Size(48, 48)
        Me.btnFocusFar.TabIndex = 2
        Me.btnFocusFar.Text = "Far"
        Me.btnFocusFar.UseVisualStyleBackColor = True
        '
        'btnPanLeft
        '
        Me.btnPanLeft.Image = My.Resources.Resources.Left32
        Me.btnPanLeft.Location = New System.Drawing.Point(0, 50)
        Me.btnPanLeft.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPanLeft.Name = "btnPanLeft"
        Me.btnPanLeft.Size = New System.Drawing.Size(48, 48)
        Me.btnPanLeft.TabIndex = 3
        Me.btnPanLeft.UseVisualStyleBackColor = True
        '
        'btnPanRight
        '
        Me.btnPanRight.Image = My.Resources.Resources.Right32
        Me.btnPanRight.Location = New System.Drawing.Point(100, 50)
        Me.btnPanRight.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPanRight.Name = "btnPanRight"
        Me.btnPanRight.Size = New System.Drawing.Size(48, 48)
        Me.btnPanRight.TabIndex = 4
        Me.btnPanRight.UseVisualStyleBackColor = True
        '
        'btnAutoFocus
        '
        Me.btnAutoFocus.Location = New System.Drawing.Point(0, 100)
        Me.btnAutoFocus.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAutoFocus.Name = "btnAutoFocus"
        Me.btnAutoFocus.Size = New System.Drawing.Size(48, 24)
        Me.btnAutoFocus.TabIndex = 5
        Me.btnAutoFocus.Text = "A.F."
        Me.btnAutoFocus.UseVisualStyleBackColor = True
        '
        'btnTitlDown
        '
        Me.btnTitlDown.Image = My.Resources.Resources.Down32
        Me.btnTitlDown.Location = New System.Drawing.Point(50, 100)
        Me.btnTitlDown.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTitlDown.Name = "btnTitlDown"
        Me.btnTitlDown.Size = New System.Drawing.Size(48, 48)
        Me.btnTitlDown.TabIndex = 6
        Me.btnTitlDown.UseVisualStyleBackColor = True
        '
        'btnAutoIris
        '
        Me.btnAutoIris.Location = New System.Drawing.Point(100, 100)
        Me.btnAutoIris.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAutoIris.Name = "btnAutoIris"
        Me.btnAutoIris.Size = New System.Drawing.Size(48, 24)
        Me.btnAutoIris.TabIndex = 7
        Me.btnAutoIris.Text = "A.I."
        Me.btnAutoIris.UseVisualStyleBackColor = True
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Image = My.Resources.Resources.BigPic16
        Me.btnZoomIn.Location = New System.Drawing.Point(50, 50)
        Me.btnZoomIn.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(24, 24)
        Me.btnZoomIn.TabIndex = 8
        Me.btnZoomIn.UseVisualStyleBackColor = True
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Image = My.Resources.Resources.SmPic16
        Me.btnZoomOut.Location = New System.Drawing.Point(74, 50)
        Me.btnZoomOut.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(24, 24)
        Me.btnZoomOut.TabIndex = 9
        Me.btnZoomOut.UseVisualStyleBackColor = True
        '
        'btnIrisClose
        '
        Me.btnIrisClose.Image = My.Resources.Resources.Iris_Dec16
        Me.btnIrisClose.Location = New System.Drawing.Point(74, 74)
        Me.btnIrisClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnIrisClose.Name = "btnIrisClose"
        Me.btnIrisClose.Size = New System.Drawing.Size(24, 24)
        Me.btnIrisClose.TabIndex = 11
        Me.btnIrisClose.UseVisualStyleBackColor = True
        '
        'btnIrisOpen
        '
        Me.btnIrisOpen.Image = My.Resources.Resources.Iris_Add16
        Me.btnIrisOpen.Location = New System.Drawing.Point(50, 74)
        Me.btnIrisOpen.Margin = New System.Windows.Forms.Padding(0)
        Me.btnIrisOpen.Name = "btnIrisOpen"
        Me.btnIrisOpen.Size = New System.Drawing.Size(24, 24)
        Me.btnIrisOpen.TabIndex = 10
        Me.btnIrisOpen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ch"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCtrlCh
        '
        Me.cboCtrlCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCtrlCh.FormattingEnabled = True
        Me.cboCtrlCh.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", ""})
        Me.cboCtrlCh.Location = New System.Drawing.Point(50, 152)
        Me.cboCtrlCh.Name = "cboCtrlCh"
        Me.cboCtrlCh.Size = New System.Drawing.Size(98, 23)
        Me.cboCtrlCh.TabIndex = 13
        '
        'labPtzState
        '
        Me.labPtzState.Location = New System.Drawing.Point(0, 178)
        Me.labPtzState.Name = "labPtzState"
        Me.labPtzState.Size = New System.Drawing.Size(148, 21)
        Me.labPtzState.TabIndex = 14
        Me.labPtzState.Text = "----"
        Me.labPtzState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAutoPan
        '
        Me.btnAutoPan.Location = New System.Drawing.Point(0, 124)
        Me.btnAutoPan.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAutoPan.Name = "btnAutoPan"
        Me.btnAutoPan.Size = New System.Drawing.Size(48, 24)
        Me.btnAutoPan.TabIndex = 15
        Me.btnAutoPan.Text = "A.P."
        Me.btnAutoPan.UseVisualStyleBackColor = True
        '
        'btnOsdShow
        '
        Me.btnOsdShow.Location = New System.Drawing.Point(100, 124)
        Me.btnOsdShow.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOsdShow.Name = "btnOsdShow"
        Me.btnOsdShow.Size = New System.Drawing.Size(48, 24)
        Me.btnOsdShow.TabIndex = 16
        Me.btnOsdShow.Text = "OSD"
        Me.btnOsdShow.UseVisualStyleBackColor = True
        '
        'frmPtzCtrl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(148, 198)
        Me.Controls.Add(Me.btnOsdShow)
        Me.Controls.Add(Me.btnAutoPan)
        Me.Controls.Add(Me.labPtzState)
        Me.Controls.Add(Me.cboCtrlCh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnIrisClose)
        Me.Controls.Add(Me.btnIrisOpen)
        Me.Controls.Add(Me.btnZoomOut)
        Me.Controls.Add(Me.btnZoomIn)
        Me.Controls.Add(Me.btnAutoIris)
        Me.Controls.Add(Me.btnTitlDown)
        Me.Controls.Add(Me.btnAutoFocus)
        Me.Controls.Add(Me.btnPanRight)
        Me.Controls.Add(Me.btnPanLeft)
        Me.Controls.Add(Me.btnFocusFar)
        Me.Controls.Add(Me.btnTitlUp)
        Me.Controls.Add(Me.btnFocusNear)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPtzCtrl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PTZ Contrrol"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFocusNear As System.Windows.Forms.Button
    Friend WithEvents btnTitlUp As System.Windows.Forms.Button
    Friend WithEvents btnFocusFar As System.Windows.Forms.Button
    Friend WithEvents btnPanLeft As System.Windows.Forms.Button
    Friend WithEvents btnPanRight As System.Windows.Forms.Button
    Friend WithEvents btnAutoFocus As System.Windows.Forms.Button
    Friend WithEvents btnTitlDown As System.Windows.Forms.Button
    Friend WithEvents btnAutoIris As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents btnIrisClose As System.Windows.Forms.Button
    Friend WithEvents btnIrisOpen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCtrlCh As System.Windows.Forms.ComboBox
    Friend WithEvents labPtzState As System.Windows.Forms.Label
    Friend WithEvents btnAutoPan As System.Windows.Forms.Button
    Friend WithEvents btnOsdShow As System.Windows.Forms.Button
End Class
