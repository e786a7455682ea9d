' Edits a video recorder's camera settings and admin options held by the shared myVsdr connection.
' On load the form fills its pickers, hides the admin tab, subscribes to two response events and
' calls GetSetupSetting. The replies come back on the UI thread: the camera page reply fills the
' camera list, and the admin reply shows the admin tab only when LastPwd matches the stored admin
' password. Choosing a camera copies its settings into the editors, each editor's handler writes
' its value into that camera's entry in myCAMPAGE.Setting, and OK sends both pages back with
' SetCamPage and SetAdminPage.
Imports lunLib
Imports lunLib.clsVsdr
Partial Public Class frmSetup
    ''' <summary>
    ''' Shared flag that is True from Load until FormClosed, so other code can tell whether this
    ''' setup window is open.
    ''' </summary>
    Public Shared IsShow As Boolean = False
    ''' <summary>
    ''' One handler for three toggle buttons, told apart by the sender's Name; each toggle flips a
    ''' value and recolours its indicator label with CheckColor or UnCheckColor.
    ''' </summary>
    Private Sub btnCamHidden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCamHidden.Click, btnPtz.Click, btnChkCamState.Click

        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If

        If lstCam.SelectedIndex <= -1 Then
            Return
        End If

        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Dim btn As Button = CType(sender, Button)
        Select Case btn.Name
            Case btnCamHidden.Name
                Device._FLAG_HIDDEN_CAMERA = Not Device._FLAG_HIDDEN_CAMERA
                lblCamHidden.BackColor = IIf(Device._FLAG_HIDDEN_CAMERA = True, CheckColor, UnCheckColor)
            Case btnChkCamState.Name
                ' The check-camera-status flag belongs to the page header rather than to the
                ' selected camera; 1 - x switches it between 0 and 1.
                myVsdr.myCAMPAGE.Header.Info.CheckCameraStatus = 1 - myVsdr.myCAMPAGE.Header.Info.CheckCameraStatus
                lblChkCamState.BackColor = IIf(myVsdr.myCAMPAGE.Header.Info.CheckCameraStatus = 0, UnCheckColor, CheckColor)
            Case btnPtz.Name
                Device._FLAG_PTZTYPE_CAMERA = Not Device._FLAG_PTZTYPE_CAMERA
                lblPtz.BackColor = IIf(Device._FLAG_PTZTYPE_CAMERA = True, CheckColor, UnCheckColor)
        End Select
        Device = Nothing
    End Sub
    ''' <summary>
    ''' Fills every picker with the values the other handlers index into. cboAllRecSpeed gets two
    ''' message items at indexes 0 and 1, then 240 down to 1 fps at indexes 2 to 241. cboRecSpeed
    ''' gets one message item, then 30 down to 1 fps at indexes 1 to 30. Load must call
    ''' MultiLang.LoadLang first, because the lblMsg texts copied here are the translated ones.
    ''' </summary>
    Private Sub InitControlRange()

        udHue.Items.Clear()
        udSat.Items.Clear()
        udCon.Items.Clear()
        udBri.Items.Clear()

        For i As Integer = -128 To 127
            udHue.Items.Add(i)
        Next
        ' These starting values match btnDefColor_Click's defaults.
        udHue.SelectedItem = 0

        For i As Integer = 0 To 127
            udSat.Items.Add(i)
        Next
        udSat.SelectedItem = 64

        For i As Integer = 0 To 127
            udCon.Items.Add(i)
        Next
        udCon.SelectedItem = 71

        For i As Integer = 0 To 255
            udBri.Items.Add(i)
        Next
        udBri.SelectedItem = 128

        cboAllRecSpeed.Items.Clear()
        cboAllRecSpeed.Items.Add(lblMsg0.Text)
        cboAllRecSpeed.Items.Add(lblMsg1.Text)
        For i As Integer = 240 To 1 Step -1
            cboAllRecSpeed.Items.Add(i.ToString & " fps")
        Next

        cboRecSpeed.Items.Clear()
        cboRecSpeed.Items.Add(lblMsg1.Text)
        For i As Integer = 30 To 1 Step -1
            cboRecSpeed.Items.Add(i.ToString & " fps")
        Next

        cboRecMode.Items.Clear()
        cboRecMode.Items.Add(lblMsg2.Text)
        cboRecMode.Items.Add(lblMsg3.Text)

        cboRecQuality.Items.Clear()
        cboRecQuality.Items.Add(lblMsg4.Text)
        cboRecQuality.Items.Add(lblMsg5.Text)
        cboRecQuality.Items.Add(lblMsg6.Text)
        cboRecQuality.Items.Add(lblMsg7.Text)
        ' The order of these five items must match the Select Case blocks that map enumRecQuality
        ' to and from SelectedIndex.
        cboRecQuality.Items.Add(lblMsg8.Text)

    End Sub
    ''' <summary>
    ''' Gray marks an option that is off and Lime one that is on, in every indicator label.
    ''' </summary>
    Private UnCheckColor As Drawing.Color = Drawing.Color.LightGray
    Private CheckColor As Drawing.Color = Drawing.Color.Lime
    Private Sub btnDefColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefColor.Click
        udHue.SelectedItem = 0
        udSat.SelectedItem = 64
        udCon.SelectedItem = 71
        udBri.SelectedItem = 128
    End Sub
    ''' <summary>
    ''' Rebuilds the camera list from myCAMPAGE and sets the page-wide rate picker. In the list, the
    ''' number shown for each camera is its index plus one.
    ''' </summary>
    Private Sub ShowCamPage()
        Dim i As Integer
        Dim j As Integer
        lstCam.Items.Clear()
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        With myVsdr.myCAMPAGE
            txtSrvName.Text = myVsdr.VsdrName
            ' Rate -1 selects the first message item and shows the per-camera speed picker, and 0
            ' selects the second item. Any other value is turned into fps as 1000 \ Rate, so 33
            ' gives 30 and selects "30 fps". A result missing from the list makes IndexOf return
            ' -1, which clears the selection.
            Select Case .Header.Info.Rate
                Case -1
                    cboAllRecSpeed.SelectedIndex = 0
                    lblRecSpeed.Visible = True
                    cboRecSpeed.Visible = True
                Case 0
                    cboAllRecSpeed.SelectedIndex = 1
                Case Else
                    j = 1000 \ (.Header.Info.Rate)
                    i = cboAllRecSpeed.Items.IndexOf(j.ToString & " fps")
                    cboAllRecSpeed.SelectedIndex = i
            End Select
            lblChkCamState.BackColor = IIf(.Header.Info.CheckCameraStatus = 0, UnCheckColor, CheckColor)
            For i = 0 To .Setting.Length - 1
                lstCam.Items.Add(String.Format("{0:00}.{1}", i + 1, .Setting(i).Info.txtCamName))
            Next
        End With
        ' Selecting the first camera raises lstCam_SelectedIndexChanged, which fills the
        ' per-camera editors.
        lstCam.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Copies the selected camera's settings into the editors, using the same encodings that the
    ''' Validated handlers below write back.
    ''' </summary>
    Private Sub lstCam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCam.SelectedIndexChanged
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If

        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        txtCamName.Text = Device.Info.txtCamName

        Dim myTime As String = ""
        ' Writes each used schedule block as HH:MM-HH:MM, joined by commas, e.g.
        ' "08:30-17:00,22:00-24:00", which is the format txtRecSchedule_Validated parses.
        For i As Integer = 0 To Device.Schedule.Header.NumOfBlocks - 1
            If i > 0 Then
                myTime = myTime & ","
            End If
            myTime = myTime & String.Format("{0:00}:{1:00}-{2:00}:{3:00}", Device.Schedule.Block(i).StartHour, Device.Schedule.Block(i).StartMinute, _
                                            Device.Schedule.Block(i).EndHour, Device.Schedule.Block(i).EndMinute)
        Next
        txtRecSchedule.Text = myTime

        myTime = ""
        ' Weekday is a bit mask in which bit i stands for the number i, so 5 (bits 0 and 2) is
        ' shown as "0,2". A comma is added only when text already precedes it.
        For i As Integer = 0 To 7
            If (Device.Schedule.Weekday And 2 ^ i) = 2 ^ i Then
                If i > 0 And myTime <> "" Then
                    myTime = myTime & ","
                End If
                myTime = myTime & i.ToString.Trim
            End If
        Next
        txtRecWeek.Text = myTime

        ' Any mode other than Schedule shows as the second item.
        cboRecMode.SelectedIndex = IIf(Device.State(0).Mode = enumRecMode.Schedule, 0, 1)

        Select Case Device.State(0).Quality
            Case enumRecQuality.Best
                cboRecQuality.SelectedIndex = 0
            Case enumRecQuality.Higher
                cboRecQuality.SelectedIndex = 1
            Case enumRecQuality.Heigh
                cboRecQuality.SelectedIndex = 2
            Case enumRecQuality.Good
                cboRecQuality.SelectedIndex = 3
            Case enumRecQuality.Normal
                cboRecQuality.SelectedIndex = 4
        End Select
        If Device.State(0).Rate = 0 Then
            cboRecSpeed.SelectedIndex = 0
        Else
            ' Rate is turned into fps the same way cboRecSpeed_Validated derives it, e.g. Rate 142
            ' gives 1000 \ 142 = 7 and "7 fps".
            Dim fps As Integer = 1000 \ Device.State(0).Rate
            cboRecSpeed.SelectedItem = fps.ToString & " fps"
        End If

        lblPtz.BackColor = IIf(Device._FLAG_PTZTYPE_CAMERA = True, CheckColor, UnCheckColor)
        ' The link value is stored one higher than cboPtz's index; cboPtz_Validated writes
        ' SelectedIndex + 1.
        cboPtz.Text = Device._FLAG_PTZLINK_CAMERA
        lblCamHidden.BackColor = IIf(Device._FLAG_HIDDEN_CAMERA = True, CheckColor, UnCheckColor)

        udHue.SelectedItem = CInt(Device.Color.Hue)
        udCon.SelectedItem = CInt(Device.Color.Contrast)
        udSat.SelectedItem = CInt(Device.Color.Saturation)
        udBri.SelectedItem = CInt(Device.Color.Brightness)

        Device = Nothing
    End Sub
    ''' <summary>
    ''' Runs only while the form is visible. Index 0 sets the page Rate to -1 and shows the
    ''' per-camera picker, index 1 sets it to 0, and any other index sets a rate derived from the
    ''' chosen fps.
    ''' </summary>
    Private Sub cboAllRecSpeed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAllRecSpeed.SelectedIndexChanged
        If Me.Visible = True Then
            Dim IsVisible As Boolean = False
            Dim i, j As Integer
            Select Case cboAllRecSpeed.SelectedIndex
                Case 0
                    IsVisible = True
                    myVsdr.myCAMPAGE.Header.Info.Rate = -1
                Case 1
                    IsVisible = False
                    myVsdr.myCAMPAGE.Header.Info.Rate = 0
                Case Else
                    IsVisible = False
                    ' Index 2 is 240 fps and index 241 is 1 fps. k = 1000 \ fps is bumped by one
                    ' when it would give more than 240 fps. The selection then moves to the fps
                    ' that k really gives. For 240, k = 4 gives 250, so k becomes 5 and the picker
                    ' moves to "200 fps". That reselection runs this handler again, which gives k
                    ' = 5 once more and selects the same item.
                    j = 240 - (cboAllRecSpeed.SelectedIndex - 2)
                    Dim k As Integer
                    k = 1000 \ j
                    If 1000 \ k > 240 Then k += 1
                    j = 1000 \ k
                    myVsdr.myCAMPAGE.Header.Info.Rate = k
                    i = cboAllRecSpeed.Items.IndexOf(j.ToString & " fps")
                    cboAllRecSpeed.SelectedIndex = i
            End Select
            lblRecSpeed.Visible = IsVisible
            cboRecSpeed.Visible = IsVisible
        End If
    End Sub
    ''' <summary>
    ''' Stores the new name both as text and as a byte field, and renames the matching list entry
    ''' with the same "00.name" format that ShowCamPage uses.
    ''' </summary>
    Private Sub txtCamName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCamName.TextChanged
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If

        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Device.Info.txtCamName = txtCamName.Text
        lstCam.Items(lstCam.SelectedIndex) = String.Format("{0:00}.{1}", lstCam.SelectedIndex + 1, txtCamName.Text)

        ' The byte form uses the system default ANSI code page and expects bCamName to hold at
        ' least 24 bytes. Longer names are cut to their first 24 bytes. Shorter ones are
        ' zero-padded, so "Gate" gives 4 bytes followed by 20 zeros.
        Dim nameBytes() As Byte = System.Text.Encoding.Default.GetBytes(txtCamName.Text)
        If nameBytes.Length > 24 Then
            Array.Copy(nameBytes, 0, Device.Info.bCamName, 0, 24)
        Else
            Array.Clear(Device.Info.bCamName, 0, 24)
            Array.Copy(nameBytes, 0, Device.Info.bCamName, 0, nameBytes.Length)

        End If

        Device = Nothing
    End Sub
    ''' <summary>
    ''' One handler for all four colour pickers, routed by the sender's Name. Each picker's selected
    ''' Integer item is written into the matching Color field.
    ''' </summary>
    Private Sub udHue_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udHue.SelectedItemChanged, udSat.SelectedItemChanged, _
                                                udCon.SelectedItemChanged, udBri.SelectedItemChanged

        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim ud As DomainUpDown = CType(sender, DomainUpDown)
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Select Case ud.Name
            Case Me.udHue.Name
                Device.Color.Hue = ud.SelectedItem
            Case udSat.Name
                Device.Color.Saturation = ud.SelectedItem
            Case udCon.Name
                Device.Color.Contrast = ud.SelectedItem
            Case udBri.Name
                Device.Color.Brightness = ud.SelectedItem
        End Select
        Device = Nothing
    End Sub
    ''' <summary>
    ''' Parses the comma-separated schedule text again from the start. Clesr is called first, then
    ''' each valid "start-end" entry is appended at index NumOfBlocks.
    ''' </summary>
    Private Sub txtRecSchedule_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecSchedule.Validated
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Device.Schedule.Clesr()
        Dim StrArray() As String = txtRecSchedule.Text.Split(",")
        For i As Integer = 0 To StrArray.Length - 1
            Dim StrTime() As String = StrArray(i).Split("-")
            ' Entries without exactly one "-" are skipped. Minutes are optional, so "22-24" gives
            ' 22:00-24:00.
            If StrTime.Length = 2 Then
                Dim startHour, startMinute, endHour, endMinute As Byte
                Dim t() As String = StrTime(0).Split(":")
                ' Hours are taken modulo 25 and minutes modulo 60, so 24 is allowed but 25 becomes
                ' 0. Any minutes after hour 24 are forced to 0. Val turns non-numeric text into 0.
                startHour = Val(t(0)) Mod 25
                startMinute = 0
                If t.Length = 2 Then
                    startMinute = Val(t(1)) Mod 60
                    If startHour = 24 Then startMinute = 0
                End If
                t = StrTime(1).Split(":")
                endHour = Val(t(0)) Mod 25
                endMinute = 0
                If t.Length = 2 Then
                    endMinute = Val(t(1)) Mod 60
                    If endHour = 24 Then endMinute = 0
                End If
                ' Trace output showing the block count before this entry is added.
                Console.WriteLine("-------> SC({0}) = {1}:{2}-{3}:{4}", Device.Schedule.Header.NumOfBlocks, startHour, startMinute, endHour, endMinute)
                ' Once every Block slot is used, parsing stops and any remaining entries are
                ' dropped.
                If Device.Schedule.Header.NumOfBlocks < Device.Schedule.Block.Length Then
                    With Device.Schedule
                        With .Block(Device.Schedule.Header.NumOfBlocks)
                            .StartHour = startHour
                            .StartMinute = startMinute
                            .EndHour = endHour
                            .EndMinute = endMinute
                        End With
                        .Header.NumOfBlocks += 1
                    End With
                Else
                    Return
                End If
            End If
        Next

        Device = Nothing
    End Sub
    ''' <summary>
    ''' Turns text such as "1,3,5" into the bit mask 2 + 8 + 32 = 42. Numbers outside 0 to 7 and
    ''' non-numeric parts are ignored, and empty text gives 0.
    ''' </summary>
    Private Sub txtRecWeek_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecWeek.Validated
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)

        Dim weekdayBits As Byte = 0
        If IsNothing(txtRecWeek.Text) = False AndAlso txtRecWeek.Text <> "" Then
            Dim str() As String = txtRecWeek.Text.Split(",")
            For i As Integer = 0 To str.Length - 1
                If IsNumeric(str(i)) = True Then
                    If CInt(str(i)) >= 0 And CInt(str(i)) <= 7 Then
                        weekdayBits = weekdayBits Or 2 ^ CByte(str(i))
                    End If
                End If
            Next
        End If
        Device.Schedule.Weekday = weekdayBits
        Device = Nothing

    End Sub
    ''' <summary>
    ''' Index 0 is Schedule and index 1 is Always; with no selection the mode is left unchanged.
    ''' </summary>
    Private Sub cboRecMode_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecMode.Validated
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Select Case cboRecMode.SelectedIndex
            Case 0
                Device.State(0).Mode = enumRecMode.Schedule
            Case 1
                Device.State(0).Mode = enumRecMode.Always
        End Select
        Device = Nothing
    End Sub
    Private Sub cboRecQuality_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecQuality.Validated
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Select Case cboRecQuality.SelectedIndex
            Case 0
                Device.State(0).Quality = enumRecQuality.Best
            Case 1
                Device.State(0).Quality = enumRecQuality.Higher
            Case 2
                Device.State(0).Quality = enumRecQuality.Heigh
            Case 3
                Device.State(0).Quality = enumRecQuality.Good
            Case 4
                Device.State(0).Quality = enumRecQuality.Normal
        End Select
        Device = Nothing
    End Sub
    ''' <summary>
    ''' Index 0 stores Rate 0. Index n stands for 31 - n fps and stores Int(1000 / fps), so index 1
    ''' (30 fps) stores 33, which reads back as 1000 \ 33 = 30.
    ''' </summary>
    Private Sub cboRecSpeed_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecSpeed.Validated
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Select Case cboRecSpeed.SelectedIndex
            Case 0
                Device.State(0).Rate = 0
            Case Else
                Device.State(0).Rate = Int(1000 / (31 - cboRecSpeed.SelectedIndex))
        End Select
        Device = Nothing
    End Sub
    Private Sub cboPtz_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPtz.Validated
        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then
            Return
        End If
        If lstCam.SelectedIndex <= -1 Then
            Return
        End If
        Dim Device As stCAMSETTING = myVsdr.myCAMPAGE.Setting(lstCam.SelectedIndex)
        Device._FLAG_PTZLINK_CAMERA = cboPtz.SelectedIndex + 1
        Device = Nothing

    End Sub
    ''' <summary>
    ''' Delegate that lets the response handler below call itself again on the UI thread.
    ''' </summary>
    Private Delegate Sub ivk_Vsdr_EvnCamPageResponse(ByVal sender As clsVsdr, ByRef CAMPAGE As stCAMPAGE)
    ''' <summary>
    ''' Raised by myVsdr when the camera page arrives, possibly off the UI thread. In that case the
    ''' handler forwards itself through Me.Invoke, which waits for it to finish, and returns. On the
    ''' UI thread it switches to the camera tab and redraws the page. The explicit ShowCamPage call
    ''' also covers the case where that tab was already selected, when tabSetup_Selected does not
    ''' run. Errors are shown in a message box.
    ''' </summary>
    Private Sub Vsdr_EvnCamPageResponse(ByVal sender As lunLib.clsVsdr, ByRef CAMPAGE As stCAMPAGE)
        Try
            If Me.InvokeRequired = True Then
                Dim ivk As New ivk_Vsdr_EvnCamPageResponse(AddressOf Vsdr_EvnCamPageResponse)
                Me.Invoke(ivk, New Object() {sender, CAMPAGE})
                Return
            End If

            tabSetup.SelectedTab = pgCamera
            ShowCamPage()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        
    End Sub
    ''' <summary>
    ''' The four list entries are read by index in btnAdminRun_Click: 0 to 2 open the password form
    ''' and 3 sets the time.
    ''' </summary>
    Private Sub ShowAdminPage()
        lstAdmin.Items.Clear()
        lstAdmin.Items.AddRange(New String() {lblMsg9.Text, lblMsg10.Text, lblMsg11.Text, lblMsg12.Text})
    End Sub
    ''' <summary>
    ''' Builds a single DateTime from the date picker's year, month and day and the time picker's
    ''' hour, minute and second. It is sent only while connected, and the dialog is disposed either
    ''' way.
    ''' </summary>
    Private Sub SetVsdrTime()
        Dim frmTime As New frmSetTime
        If frmTime.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim s As DateTime = frmTime.dtpVsdrDate.Value
            Dim t As New DateTime(s.Year, frmTime.dtpVsdrDate.Value.Month, frmTime.dtpVsdrDate.Value.Day, _
                                  frmTime.dtpVsdrTime.Value.Hour, frmTime.dtpVsdrTime.Value.Minute, frmTime.dtpVsdrTime.Value.Second)
            If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then

            Else
                myVsdr.SetVsdrTime(t)
                MsgBox(lblMsg13.Text, MsgBoxStyle.Information)
            End If

        End If
        frmTime.Dispose()
        frmTime = Nothing
    End Sub
    Private Sub btnAdminRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdminRun.Click
        Select Case lstAdmin.SelectedIndex
            Case 0, 1, 2
                Dim myfrm As New frmPwdSet
                ' The selected list index is passed to frmPwdSet's ShowDialog overload.
                myfrm.ShowDialog(lstAdmin.SelectedIndex)
                myfrm.Dispose()
                myfrm = Nothing
            Case 3
                SetVsdrTime()
        End Select
    End Sub
    Private Delegate Sub ivk_Vsdr_EvnAdminPageResponse(ByVal sender As clsVsdr, ByRef AdminPage As clsADMINSETTING_PAGE)
    ''' <summary>
    ''' Same thread hand-off as the camera handler. The admin tab, removed at Load, is added back
    ''' only when LastPwd equals the password in the received page. Exceptions are ignored.
    ''' </summary>
    Private Sub Vsdr_EvnAdminPageResponse(ByVal sender As clsVsdr, ByRef AdminPage As clsADMINSETTING_PAGE)
        Try
            If Me.InvokeRequired = True Then
                Dim ivk As New ivk_Vsdr_EvnAdminPageResponse(AddressOf Vsdr_EvnAdminPageResponse)
                Me.Invoke(ivk, New Object() {sender, AdminPage})
                Return
            End If
            If LastPwd = AdminPage.txt_Admin_PWD Then
                tabSetup.Controls.Add(pgAdmin)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Each time a tab is shown, its list is rebuilt from the current data.
    ''' </summary>
    Private Sub tabSetup_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabSetup.Selected
        Select Case e.TabPage.Name
            Case pgCamera.Name
                ShowCamPage()
            Case pgAdmin.Name
                ShowAdminPage()
        End Select
    End Sub
    ''' <summary>
    ''' One handler for three buttons. OK sends the camera and admin pages when connected and closes
    ''' the form either way. Cancel closes without sending, so earlier edits stay only in memory.
    ''' Keyboard starts the on-screen keyboard.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnCancel.Click, btnKeyboard.Click
        Dim btn As Button = CType(sender, Button)
        Select Case btn.Name
            Case btnOK.Name
                If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then

                Else
                    myVsdr.SetCamPage()
                    myVsdr.SetAdminPage()
                    MsgBox(lblMsg13.Text, MsgBoxStyle.Information)
                End If
                Me.Close()
            Case btnCancel.Name
                Me.Close()
            Case btnKeyboard.Name
                clsOSK.StartOsk()
        End Select

    End Sub
    ''' <summary>
    ''' Reports the close, unhooks both response handlers so myVsdr stops calling into this closed
    ''' form, and clears IsShow.
    ''' </summary>
    Private Sub frmSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SendUserAction(clsCopyDataInfo.enumUserActionType.CloseAdminSetup)
        If IsNothing(myVsdr) = True Then
           
        Else
            RemoveHandler myVsdr.EvnCamPageResponse, AddressOf Vsdr_EvnCamPageResponse
            RemoveHandler myVsdr.EvnAdminPageResponse, AddressOf Vsdr_EvnAdminPageResponse
        End If
        IsShow = False
    End Sub
    ''' <summary>
    ''' The order matters. LoadLang runs before InitControlRange so that the pickers get translated
    ''' text. The admin tab is removed until the password check passes. Handlers are attached before
    ''' GetSetupSetting so its responses are not missed.
    ''' </summary>
    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MultiLang.LoadLang(Me)
        SendUserAction(clsCopyDataInfo.enumUserActionType.OpenAdminSetup)
        IsShow = True
        InitControlRange()
        tabSetup.Controls.Remove(pgAdmin)

        If IsNothing(myVsdr) = True OrElse myVsdr.Connected = False Then

            Return
        End If
        AddHandler myVsdr.EvnCamPageResponse, AddressOf Vsdr_EvnCamPageResponse
        AddHandler myVsdr.EvnAdminPageResponse, AddressOf Vsdr_EvnAdminPageResponse
        myVsdr.GetSetupSetting()
    End Sub
End Class
