<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhoneBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhoneBook))
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnDisConnect = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnKey12 = New System.Windows.Forms.Button
        Me.btnKey1 = New System.Windows.Forms.Button
        Me.btnKey3 = New System.Windows.Forms.Button
        Me.btnKey2 = New System.Windows.Forms.Button
        Me.btnKey6 = New System.Windows.Forms.Button
        Me.btnKey5 = New System.Windows.Forms.Button
        Me.btnKey4 = New System.Windows.Forms.Button
        Me.btnKey13 = New System.Windows.Forms.Button
        Me.btnKey9 = New System.Windows.Forms.Button
        Me.btnKey8 = New System.Windows.Forms.Button
        Me.btnKey7 = New System.Windows.Forms.Button
        Me.btnKey14 = New System.Windows.Forms.Button
        Me.btnKey11 = New System.Windows.Forms.Button
        Me.btnKey0 = New System.Windows.Forms.Button
        Me.btnKey10 = New System.Windows.Forms.Button
        Me.btnKey15 = New System.Windows.Forms.Button
        Me.cboPhoneBook = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBackspace = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMsg7 = New System.Windows.Forms.Label
        Me.lblMsg6 = New System.Windows.Forms.Label
        Me.lblMsg4 = New System.Windows.Forms.Label
        Me.lblMsg3 = New System.Windows.Forms.Label
        Me.lblMsg2 = New System.Windows.Forms.Label
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.lblMsg0 = New System.Windows.Forms.Label
        Me.lblMsg5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(12, 12)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(178, 22)
        Me.txtIP.TabIndex = 0
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.Color.Silver
        Me.btnConnect.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnConnect.Location = New System.Drawing.Point(12, 40)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(76, 30)
        Me.btnConnect.TabIndex = 1
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = False
        '
        'btnDisConnect
        '
        Me.btnDisConnect.BackColor = System.Drawing.Color.Silver
        Me.btnDisConnect.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnDisConnect.Location = New System.Drawing.Point(12, 72)
        Me.btnDisConnect.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnDisConnect.Name = "btnDisConnect"
        Me.btnDisConnect.Size = New System.Drawing.Size(76, 30)
        Me.btnDisConnect.TabIndex = 2
        Me.btnDisConnect.Text = "Hang Up"
        Me.btnDisConnect.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Silver
        Me.btnClear.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnClear.Location = New System.Drawing.Point(12, 104)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(76, 30)
        Me.btnClear.TabIndex = 3
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Silver
        Me.btnExit.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnExit.Location = New System.Drawing.Point(12, 136)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(76, 30)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnKey12
        '
        Me.btnKey12.BackColor = System.Drawing.Color.Silver
        Me.btnKey12.Location = New System.Drawing.Point(96, 40)
        Me.btnKey12.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey12.Name = "btnKey12"
        Me.btnKey12.Size = New System.Drawing.Size(30, 30)
        Me.btnKey12.TabIndex = 5
        Me.btnKey12.Text = ","
        Me.btnKey12.UseVisualStyleBackColor = False
        '
        'btnKey1
        '
        Me.btnKey1.BackColor = System.Drawing.Color.Silver
        Me.btnKey1.Location = New System.Drawing.Point(128, 40)
        Me.btnKey1.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey1.Name = "btnKey1"
        Me.btnKey1.Size = New System.Drawing.Size(30, 30)
        Me.btnKey1.TabIndex = 6
        Me.btnKey1.Text = "1"
        Me.btnKey1.UseVisualStyleBackColor = False
        '
        'btnKey3
        '
        Me.btnKey3.BackColor = System.Drawing.Color.Silver
        Me.btnKey3.Location = New System.Drawing.Point(192, 40)
        Me.btnKey3.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey3.Name = "btnKey3"
        Me.btnKey3.Size = New System.Drawing.Size(30, 30)
        Me.btnKey3.TabIndex = 8
        Me.btnKey3.Text = "3"
        Me.btnKey3.UseVisualStyleBackColor = False
        '
        'btnKey2
        '
        Me.btnKey2.BackColor = System.Drawing.Color.Silver
        Me.btnKey2.Location = New System.Drawing.Point(160, 40)
        Me.btnKey2.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey2.Name = "btnKey2"
        Me.btnKey2.Size = New System.Drawing.Size(30, 30)
        Me.btnKey2.TabIndex = 7
        Me.btnKey2.Text = "2"
        Me.btnKey2.UseVisualStyleBackColor = False
        '
        'btnKey6
        '
        Me.btnKey6.BackColor = System.Drawing.Color.Silver
        Me.btnKey6.Location = New System.Drawing.Point(192, 72)
        Me.btnKey6.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey6.Name = "btnKey6"
        Me.btnKey6.Size = New System.Drawing.Size(30, 30)
        Me.btnKey6.TabIndex = 12
        Me.btnKey6.Text = "6"
        Me.btnKey6.UseVisualStyleBackColor = False
        '
        'btnKey5
        '
        Me.btnKey5.BackColor = System.Drawing.Color.Silver
        Me.btnKey5.Location = New System.Drawing.Point(160, 72)
        Me.btnKey5.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey5.Name = "btnKey5"
        Me.btnKey5.Size = New System.Drawing.Size(30, 30)
        Me.btnKey5.TabIndex = 11
        Me.btnKey5.Text = "5"
        Me.btnKey5.UseVisualStyleBackColor = False
        '
        'btnKey4
        '
        Me.btnKey4.BackColor = System.Drawing.Color.Silver
        Me.btnKey4.Location = New System.Drawing.Point(128, 72)
        Me.btnKey4.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey4.Name = "btnKey4"
        Me.btnKey4.Size = New System.Drawing.Size(30, 30)
        Me.btnKey4.TabIndex = 10
        Me.btnKey4.Text = "4"
        Me.btnKey4.UseVisualStyleBackColor = False
        '
        'btnKey13
        '
        Me.btnKey13.BackColor = System.Drawing.Color.Silver
        Me.btnKey13.Location = New System.Drawing.Point(96, 72)
        Me.btnKey13.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey13.Name = "btnKey13"
        Me.btnKey13.Size = New System.Drawing.Size(30, 30)
        Me.btnKey13.TabIndex = 9
        Me.btnKey13.Text = "."
        Me.btnKey13.UseVisualStyleBackColor = False
        '
        'btnKey9
        '
        Me.btnKey9.BackColor = System.Drawing.Color.Silver
        Me.btnKey9.Location = New System.Drawing.Point(192, 104)
        Me.btnKey9.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey9.Name = "btnKey9"
        Me.btnKey9.Size = New System.Drawing.Size(30, 30)
        Me.btnKey9.TabIndex = 16
        Me.btnKey9.Text = "9"
        Me.btnKey9.UseVisualStyleBackColor = False
        '
        'btnKey8
        '
        Me.btnKey8.BackColor = System.Drawing.Color.Silver
        Me.btnKey8.Location = New System.Drawing.Point(160, 104)
        Me.btnKey8.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey8.Name = "btnKey8"
        Me.btnKey8.Size = New System.Drawing.Size(30, 30)
        Me.btnKey8.TabIndex = 15
        Me.btnKey8.Text = "8"
        Me.btnKey8.UseVisualStyleBackColor = False
        '
        'btnKey7
        '
        Me.btnKey7.BackColor = System.Drawing.Color.Silver
        Me.btnKey7.Location = New System.Drawing.Point(128, 104)
        Me.btnKey7.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey7.Name = "btnKey7"
        Me.btnKey7.Size = New System.Drawing.Size(30, 30)
        Me.btnKey7.TabIndex = 14
        Me.btnKey7.Text = "7"
        Me.btnKey7.UseVisualStyleBackColor = False
        '
        'btnKey14
        '
        Me.btnKey14.BackColor = System.Drawing.Color.Silver
        Me.btnKey14.Location = New System.Drawing.Point(96, 104)
        Me.btnKey14.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey14.Name = "btnKey14"
        Me.btnKey14.Size = New System.Drawing.Size(30, 30)
        Me.btnKey14.TabIndex = 13
        Me.btnKey14.Text = "+"
        Me.btnKey14.UseVisualStyleBackColor = False
        '
        'btnKey11
        '
        Me.btnKey11.BackColor = System.Drawing.Color.Silver
        Me.btnKey11.Location = New System.Drawing.Point(192, 136)
        Me.btnKey11.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey11.Name = "btnKey11"
        Me.btnKey11.Size = New System.Drawing.Size(30, 30)
        Me.btnKey11.TabIndex = 20
        Me.btnKey11.Text = "#"
        Me.btnKey11.UseVisualStyleBackColor = False
        '
        'btnKey0
        '
        Me.btnKey0.BackColor = System.Drawing.Color.Silver
        Me.btnKey0.Location = New System.Drawing.Point(160, 136)
        Me.btnKey0.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey0.Name = "btnKey0"
        Me.btnKey0.Size = New System.Drawing.Size(30, 30)
        Me.btnKey0.TabIndex = 19
        Me.btnKey0.Text = "0"
        Me.btnKey0.UseVisualStyleBackColor = False
        '
        'btnKey10
        '
        Me.btnKey10.BackColor = System.Drawing.Color.Silver
        Me.btnKey10.Location = New System.Drawing.Point(128, 136)
        Me.btnKey10.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey10.Name = "btnKey10"
        Me.btnKey10.Size = New System.Drawing.Size(30, 30)
        Me.btnKey10.TabIndex = 18
        Me.btnKey10.Text = "*"
        Me.btnKey10.UseVisualStyleBackColor = False
        '
        'btnKey15
        '
        Me.btnKey15.BackColor = System.Drawing.Color.Silver
        Me.btnKey15.Location = New System.Drawing.Point(96, 136)
        Me.btnKey15.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKey15.Name = "btnKey15"
        Me.btnKey15.Size = New System.Drawing.Size(30, 30)
        Me.btnKey15.TabIndex = 17
        Me.btnKey15.Text = ":"
        Me.btnKey15.UseVisualStyleBackColor = False
        '
        'cboPhoneBook
        '
        Me.cboPhoneBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhoneBook.FormattingEnabled = True
        Me.cboPhoneBook.Location = New System.Drawing.Point(12, 218)
        Me.cboPhoneBook.Name = "cboPhoneBook"
        Me.cboPhoneBook.Size = New System.Drawing.Size(210, 24)
        Me.cboPhoneBook.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Address Book"
        '
        'btnBackspace
        '
        Me.btnBackspace.BackColor = System.Drawing.Color.Silver
        Me.btnBackspace.BackgroundImage = My.Resources.Resources.bs16
        Me.btnBackspace.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBackspace.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackspace.Location = New System.Drawing.Point(192, 11)
        Me.btnBackspace.Name = "btnBackspace"
        Me.btnBackspace.Size = New System.Drawing.Size(30, 25)
        Me.btnBackspace.TabIndex = 24
        Me.btnBackspace.UseVisualStyleBackColor = False
        '
        'btnAddNew
        '
        Me.btnAddNew.BackColor = System.Drawing.Color.Silver
        Me.btnAddNew.BackgroundImage = My.Resources.Resources.new16
        Me.btnAddNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAddNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.Location = New System.Drawing.Point(192, 192)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(30, 25)
        Me.btnAddNew.TabIndex = 23
        Me.btnAddNew.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblMsg7)
        Me.Panel1.Controls.Add(Me.lblMsg6)
        Me.Panel1.Controls.Add(Me.lblMsg4)
        Me.Panel1.Controls.Add(Me.lblMsg3)
        Me.Panel1.Controls.Add(Me.lblMsg2)
        Me.Panel1.Controls.Add(Me.lblMsg1)
        Me.Panel1.Controls.Add(Me.lblMsg0)
        Me.Panel1.Controls.Add(Me.lblMsg5)
        Me.Panel1.Location = New System.Drawing.Point(12, 258)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(210, 228)
        Me.Panel1.TabIndex = 25
        Me.Panel1.Visible = False
        '
        'lblMsg7
        '
        Me.lblMsg7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg7.Location = New System.Drawing.Point(6, 120)
        Me.lblMsg7.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg7.TabIndex = 15
        Me.lblMsg7.Text = "Local Playback is currently in use"
        '
        'lblMsg6
        '
        Me.lblMsg6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg6.Location = New System.Drawing.Point(6, 103)
        Me.lblMsg6.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg6.TabIndex = 14
        Me.lblMsg6.Text = "Password"
        '
        'lblMsg4
        '
        Me.lblMsg4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg4.Location = New System.Drawing.Point(5, 69)
        Me.lblMsg4.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg4.TabIndex = 13
        Me.lblMsg4.Text = "Remote playback are using"
        '
        'lblMsg3
        '
        Me.lblMsg3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg3.Location = New System.Drawing.Point(5, 52)
        Me.lblMsg3.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg3.TabIndex = 8
        Me.lblMsg3.Text = "Login fail"
        '
        'lblMsg2
        '
        Me.lblMsg2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg2.Location = New System.Drawing.Point(5, 35)
        Me.lblMsg2.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg2.TabIndex = 7
        Me.lblMsg2.Text = "Network error"
        '
        'lblMsg1
        '
        Me.lblMsg1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(5, 18)
        Me.lblMsg1.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg1.TabIndex = 6
        Me.lblMsg1.Text = "In connection"
        '
        'lblMsg0
        '
        Me.lblMsg0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg0.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg0.Location = New System.Drawing.Point(5, 1)
        Me.lblMsg0.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg0.TabIndex = 5
        Me.lblMsg0.Text = "Disconnect"
        '
        'lblMsg5
        '
        Me.lblMsg5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg5.Location = New System.Drawing.Point(5, 86)
        Me.lblMsg5.Margin = New System.Windows.Forms.Padding(1)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(84, 15)
        Me.lblMsg5.TabIndex = 0
        Me.lblMsg5.Text = "Successful connection"
        '
        'frmPhoneBook
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(234, 250)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnBackspace)
        Me.Controls.Add(Me.btnAddNew)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPhoneBook)
        Me.Controls.Add(Me.btnKey11)
        Me.Controls.Add(Me.btnKey0)
        Me.Controls.Add(Me.btnKey10)
        Me.Controls.Add(Me.btnKey15)
        Me.Controls.Add(Me.btnKey9)
        Me.Controls.Add(Me.btnKey8)
        Me.Controls.Add(Me.btnKey7)
        Me.Controls.Add(Me.btnKey14)
        Me.Controls.Add(Me.btnKey6)
        Me.Controls.Add(Me.btnKey5)
        Me.Controls.Add(Me.btnKey4)
        Me.Controls.Add(Me.btnKey13)
        Me.Controls.Add(Me.btnKey3)
        Me.Controls.Add(Me.btnKey2)
        Me.Controls.Add(Me.btnKey1)
        Me.Controls.Add(Me.btnKey12)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnDisConnect)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.txtIP)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPhoneBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisConnect As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnKey12 As System.Windows.Forms.Button
    Friend WithEvents btnKey1 As System.Windows.Forms.Button
    Friend WithEvents btnKey3 As System.Windows.Forms.Button
    Friend WithEvents btnKey2 As System.Windows.Forms.Button
    Friend WithEvents btnKey6 As System.Windows.Forms.Button
    Friend WithEvents btnKey5 As System.Windows.Forms.Button
    Friend WithEvents btnKey4 As System.Windows.Forms.Button
    Friend WithEvents btnKey13 As System.Windows.Forms.Button
    Friend WithEvents btnKey9 As System.Windows.Forms.Button
    Friend WithEvents btnKey8 As System.Windows.Forms.Button
    Friend WithEvents btnKey7 As System.Windows.Forms.Button
    Friend WithEvents btnKey14 As System.Windows.Forms.Button
    Friend WithEvents btnKey11 As System.Windows.Forms.Button
    Friend WithEvents btnKey0 As System.Windows.Forms.Button
    Friend WithEvents btnKey10 As System.Windows.Forms.Button
    Friend WithEvents btnKey15 As System.Windows.Forms.Button
    Friend WithEvents cboPhoneBook As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnBackspace As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg6 As System.Windows.Forms.Label
    Friend WithEvents lblMsg7 As System.Windows.Forms.Label
End Class
