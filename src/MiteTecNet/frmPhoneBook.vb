' Provides the address-book and keypad window where the user picks or types a device address, then
' opens or tears down the device connection and mirrors that device's events onto the status
' controls of the ucVsdrNet passed to the constructor. An address with no port, or with a port
' below 34000, creates a clsVsdr. A port of 34000 or more creates a clsTxCam. Connect first
' removes both handler sets and disposes both objects, so each click starts from a clean state.
' Device events can be raised off the UI thread, so each handler that touches controls re-enters
' itself on the UI thread through a matching private delegate before it works. Handlers are
' attached right after the object is created and before Connect, and detached before Dispose; the
' Del methods also reset the host's status display.
Imports lunLib
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports timeSchedule

Public Class frmPhoneBook
    Public Shared CurIndex As Integer
    ''' <summary>
    ''' Number of rows the combo box always shows, and the count passed to
    ''' clsAppIni.GetPhoneBookList. Rows beyond the stored entries show only their number.
    ''' </summary>
    Private BooksAddrMax As Integer = 512
    ''' <summary>
    ''' Stored entries in "name_address" form, indexed the same way as the combo rows. Filled by
    ''' ReadPhoneBookList and Nothing until the form loads.
    ''' </summary>
    Private _PhoneBookList As List(Of String) = Nothing

    ''' <summary>
    ''' Channel light most recently turned lime by myVsdr_RecRange. It is kept so the next event can
    ''' return it to dark green, which leaves one light lit at a time.
    ''' </summary>
    Private LastLightBtn As Button = Nothing
    ''' <summary>
    ''' Stays True until the first info event after a launch with basPublic.showIP and showPORT set.
    ''' It gates the one-time automatic switch to live view in myVsdr_VsdrInfo.
    ''' </summary>
    Private _IsRunFirst As Boolean = True
    ''' <summary>
    ''' FPS display built on the first clsTxCam FPS event, updated on later events, and disposed and
    ''' cleared in DelHiSiDvrHandler.
    ''' </summary>
    Private _Dvr3531ShowFPS As clsDvr3531ShowFPS = Nothing
    ''' <summary>
    ''' Audio output opened by AddHiSiDvrHandler through WaveInOutOpen and closed by
    ''' DelHiSiDvrHandler through WaveInOutClose. my3531_Wave_In writes to it only while it is not
    ''' Nothing.
    ''' </summary>
    Private WithEvents myWaveInOut As clsWaveInOut = Nothing
    ''' <summary>
    ''' Host control whose labels, buttons, progress bars and light panels every handler updates. It
    ''' is set once in the constructor.
    ''' </summary>
    Private _ucMain As ucVsdrNet = Nothing


    ''' <summary>
    ''' Edits txtIP at the caret for the on-screen keypad, because those buttons take focus away
    ''' from the box. Each branch rewrites Text, restores SelectionStart and refocuses the box.
    ''' Otherwise the caret would jump and the next key would land in the wrong place.
    ''' </summary>
    Private Sub btnKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKey0.Click, btnKey1.Click, btnKey2.Click, btnKey3.Click, btnKey4.Click, btnKey5.Click, btnKey6.Click, btnKey7.Click, btnKey8.Click, btnKey9.Click, btnKey10.Click, btnKey11.Click, _
        btnKey12.Click, btnKey13.Click, btnKey14.Click, btnKey15.Click, btnBackspace.Click
        Dim btn As Button = CType(sender, Button)

        If btn.Equals(btnBackspace) Then
            ' With a selection, Backspace deletes only the selected range, and the caret stays
            ' where the selection began.
            If txtIP.SelectedText.Length > 0 Then
                Dim CursorIndex As Integer = txtIP.SelectionStart
                Dim Ans As String = txtIP.Text.Remove(txtIP.SelectionStart, txtIP.SelectedText.Length)
                txtIP.Text = Ans
                txtIP.SelectionStart = CursorIndex
                txtIP.Focus()
            Else
                Dim CursorIndex As Integer = txtIP.SelectionStart
                ' At caret 0 there is nothing before the caret to delete; the guard keeps Remove
                ' from being called with index -1. Example: in "10.0.1" with the caret at 4, index
                ' 3 ('0') is removed, giving "10..1" with the caret at 3.
                If CursorIndex > 0 Then
                    Dim Ans As String = txtIP.Text.Remove(txtIP.SelectionStart - 1, 1)
                    txtIP.Text = Ans
                    txtIP.SelectionStart = CursorIndex - 1
                    txtIP.Focus()
                End If
            End If

        Else
            Dim CursorIndex As Integer = 0
            Dim Ans As String = ""
            ' A selection is deleted first, so the pressed key replaces it the way typing would.
            If txtIP.SelectedText.Length > 0 Then
                CursorIndex = txtIP.SelectionStart
                Ans = txtIP.Text.Remove(txtIP.SelectionStart, txtIP.SelectedText.Length)
                txtIP.Text = Ans
                txtIP.SelectionStart = CursorIndex
                txtIP.Focus()
            End If
            CursorIndex = txtIP.SelectionStart
            ' Inserts the button's Text at the caret and then moves the caret one position on,
            ' whatever the length of Text. Example: "192.168" with the caret at 7 and key "1"
            ' gives "192.1681" with the caret at 8.
            Ans = txtIP.Text.Insert(CursorIndex, btn.Text)
            txtIP.Text = Ans
            txtIP.SelectionStart = CursorIndex + 1
            txtIP.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves five buttons; it tells them apart by comparing the sender's Name with
    ''' each button's Name.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click, btnAddNew.Click, btnClear.Click, btnDisConnect.Click, btnExit.Click
        Dim btn As Button = CType(sender, Button)
        Select Case btn.Name
            Case btnAddNew.Name
                ' Edits the entry at the current combo selection rather than appending one. With
                ' no selection nothing happens, and an empty result from the edit dialog is
                ' ignored.
                Dim mybooksEdit As New frmBooksEdit()
                Dim curIdx As Integer = cboPhoneBook.SelectedIndex
                If curIdx > -1 Then
                    mybooksEdit.PhoneValue = _PhoneBookList(curIdx)
                    If (mybooksEdit.ShowDialog = Windows.Forms.DialogResult.OK) Then
                        Dim NewValue As String = mybooksEdit.PhoneValue
                        If NewValue <> "" Then
                            ' The new value goes to the stored settings, the local list and the
                            ' visible row together, so the three stay aligned by index.
                            clsAppIni.VsdrPhoneBooks(curIdx) = NewValue
                            _PhoneBookList(curIdx) = NewValue
                            cboPhoneBook.Items(curIdx) = String.Format("{0}.  {1}", (curIdx + 1).ToString.PadLeft(3, " "), Split(NewValue, "_")(0))
                            txtIP.Text = Split(NewValue, "_")(1)
                        End If
                    End If
                End If
            Case btnConnect.Name
                ' Both connection kinds are torn down before anything else. An empty address
                ' therefore only disconnects, and the saved last address stays as it was.
                DelVsdrHandler()
                DelHiSiDvrHandler()
                If txtIP.Text <> "" Then
                    ' The typed address is saved before connecting so frmPhoneBook_Load can
                    ' reconnect to it on the next start.
                    clsAppIni.VsdrLastIPAddr = txtIP.Text
                    ' Splits on ':' only. Text with three or more parts matches no case below, so
                    ' nothing is connected after the teardown.
                    Dim mySplit() As String = Microsoft.VisualBasic.Split(txtIP.Text, ":")

                    Select Case mySplit.Length
                        Case 1
                            ' A bare host always takes the clsVsdr path on port 6716, using the
                            ' saved login password.
                            myVsdr = New clsVsdr
                            AddVsdrHandler()
                            myVsdr.Connect(mySplit(0), 6716, clsAppIni.VsdrLoginPwd)
                        Case 2
                            ' A port of 34000 or more selects the clsTxCam path, which uses the
                            ' typed port. An empty or lower port falls back to clsVsdr on fixed
                            ' port 6716, and the typed port is dropped. An empty or non-numeric
                            ' port, for example with "host:", also takes the clsVsdr path.
                            Dim myPort As Integer
                            If Integer.TryParse(mySplit(1), myPort) AndAlso myPort >= 34000 Then
                                my3531 = New clsTxCam(clsBkInfo.enumTypeID.NoDefine)
                                AddHiSiDvrHandler()
                                ' The port is passed as the typed string, not as the parsed
                                ' myPort.
                                my3531.Connect(mySplit(0), mySplit(1))
                            Else
                                myVsdr = New clsVsdr
                                AddVsdrHandler()
                                myVsdr.Connect(mySplit(0), 6716, clsAppIni.VsdrLoginPwd)
                            End If
                    End Select
                End If
            Case btnDisConnect.Name
                ' Clearing the saved address keeps frmPhoneBook_Load from reconnecting on the next
                ' start.
                clsAppIni.VsdrLastIPAddr = ""
                DelVsdrHandler()
                DelHiSiDvrHandler()
            Case btnClear.Name
                ' Clears only the selection and the text box; any connection stays open.
                cboPhoneBook.SelectedIndex = -1
                txtIP.Text = ""
            Case btnExit.Name
                ' Exit hides the window, the same as the user closing it.
                Me.Hide()
        End Select
    End Sub
    Private Sub ReadPhoneBookList()
        cboPhoneBook.Items.Clear()
        ' The list is replaced on every call; the combo index is used directly as an index into it
        ' elsewhere.
        _PhoneBookList = clsAppIni.GetPhoneBookList(BooksAddrMax)

        For I As Integer = 0 To BooksAddrMax - 1
            Dim myText As String = String.Format("{0}.  ", (I + 1).ToString.PadLeft(3, " "))
            If _PhoneBookList.Count > I Then
                Dim mySplit() As String = Split(_PhoneBookList(I), "_")

                If mySplit.Length >= 2 Then
                    myText &= mySplit(0)
                End If
            End If
            cboPhoneBook.Items.Add(myText)
        Next
    End Sub
    ''' <summary>
    ''' The window is reused for the whole run. Closing by the user only hides it, so the
    ''' connection and its handlers stay alive.
    ''' </summary>
    Private Sub frmPhoneBook_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is cancelled. Other close reasons pass through and the
        ' form really closes.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub frmPhoneBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If clsPlateform.Platform = clsPlateform.Platforms.Windows Then
            ' On other platforms mySndSnd stays Nothing, and myVsdr_Alarm checks for that before
            ' playing or stopping sound.
            mySndSnd = New clsSndSnd(Application.StartupPath & "\alarm.wav")
        End If

        ReadPhoneBookList()

        If showIP <> "" AndAlso showPORT <> 0 Then
            txtIP.Text = String.Format("{0}:{1}", basPublic.showIP, basPublic.showPORT)
            ' PerformClick runs the same path as a user click, including saving the address and
            ' removing old handlers.
            btnConnect.PerformClick()
        ElseIf clsAppIni.VsdrLastIPAddr <> "" Then
            txtIP.Text = clsAppIni.VsdrLastIPAddr
            btnConnect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Copies only the address part into txtIP and does not connect. An entry without an underscore
    ''' leaves the box unchanged.
    ''' </summary>
    Private Sub cboPhoneBook_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhoneBook.SelectedIndexChanged
        If cboPhoneBook.SelectedIndex <> -1 Then
            Dim mySplit() As String = Split(_PhoneBookList(cboPhoneBook.SelectedIndex), "_")
            If mySplit.Length >= 2 Then
                txtIP.Text = mySplit(1)
            End If
        End If
    End Sub

    Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP.KeyPress
        ' Enter in the box connects, just like the Connect button.
        If e.KeyChar = ControlChars.Cr Then
            btnConnect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' 新增Vsdr相關事件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddVsdrHandler()
        ' Called right after myVsdr is created and before Connect, so events raised during the
        ' connection attempt are already handled.
        If IsNothing(myVsdr) Then Exit Sub

        AddHandler myVsdr.SckTryConnect, AddressOf myVsdr_SckTryConnect
        AddHandler myVsdr.SckConnect, AddressOf myVsdr_SckConnect
        AddHandler myVsdr.SckClose, AddressOf myVsdr_SckClose
        AddHandler myVsdr.SckError, AddressOf myVsdr_SckError
        AddHandler myVsdr.LoginFail, AddressOf myVsdr_LoginFail
        AddHandler myVsdr.RecRange, AddressOf myVsdr_RecRange
        AddHandler myVsdr.Alarm, AddressOf myVsdr_Alarm
        AddHandler myVsdr.AlarmName, AddressOf myVsdr_AlarmName
        AddHandler myVsdr.PlayBackUsing, AddressOf myVsdr_PlayBackUsing
        AddHandler myVsdr.VsdrInfo, AddressOf myVsdr_VsdrInfo
        AddHandler myVsdr.NeedLogin, AddressOf myVsdr_NeedLogin
        AddHandler myVsdr.ShowVdoWindow, AddressOf myVsdr_ShowVdoWindow
    End Sub
    ''' <summary>
    ''' 刪除Vsdr相關事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DelVsdrHandler()
        ' Removes the same delegates AddVsdrHandler attached. It writes the disconnect status from
        ' myVsdr's name, IP and port before disposing it, then clears the reference so a repeat
        ' call stops at the guard.
        If IsNothing(myVsdr) Then Exit Sub

        RemoveHandler myVsdr.SckTryConnect, AddressOf myVsdr_SckTryConnect
        RemoveHandler myVsdr.SckConnect, AddressOf myVsdr_SckConnect
        RemoveHandler myVsdr.SckClose, AddressOf myVsdr_SckClose
        RemoveHandler myVsdr.SckError, AddressOf myVsdr_SckError
        RemoveHandler myVsdr.LoginFail, AddressOf myVsdr_LoginFail
        RemoveHandler myVsdr.RecRange, AddressOf myVsdr_RecRange
        RemoveHandler myVsdr.Alarm, AddressOf myVsdr_Alarm
        RemoveHandler myVsdr.AlarmName, AddressOf myVsdr_AlarmName
        RemoveHandler myVsdr.PlayBackUsing, AddressOf myVsdr_PlayBackUsing
        RemoveHandler myVsdr.VsdrInfo, AddressOf myVsdr_VsdrInfo
        RemoveHandler myVsdr.NeedLogin, AddressOf myVsdr_NeedLogin
        RemoveHandler myVsdr.ShowVdoWindow, AddressOf myVsdr_ShowVdoWindow

        _ucMain.picCntState.BackgroundImage = My.Resources.Disconnect_32.Clone
        ' Status text is "MM/dd HH:mm:ss message, name [ ip:port ]", with the message taken from a
        ' label's Text.
        _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {4}, {1} [ {2}:{3} ]", Now(), myVsdr.VsdrName, myVsdr.IP, myVsdr.PORT, lblMsg0.Text)

        myVsdr.Dispose()
        myVsdr = Nothing
    End Sub
    Private Delegate Sub ivk_myVsdr_SckTryConnect(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    ''' <summary>
    ''' Every myVsdr handler below follows this pattern. When the event arrives on another thread,
    ''' the arguments are packed in declaration order and the same method is re-run on the UI thread
    ''' through Invoke, which blocks the raising thread until it finishes. The second pass takes the
    ''' Else branch, and any exception, including one from Invoke, is swallowed. This handler shows
    ''' the attempt and closes an open frmShow.
    ''' </summary>
    Private Sub myVsdr_SckTryConnect(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, IP, PORT}
                Dim myDelegate As New ivk_myVsdr_SckTryConnect(AddressOf myVsdr_SckTryConnect)
                Me.Invoke(myDelegate, myparameters)
            Else
                _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {3}.. , [ {1}:{2} ]", Now(), IP, PORT, lblMsg1.Text)
                If frmShow.IsShow Then
                    _frmShow.Close()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_SckConnect(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    ''' <summary>
    ''' A successful socket connection re-enables playback and setup and switches the icon to
    ''' connected.
    ''' </summary>
    Private Sub myVsdr_SckConnect(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, IP, PORT}
                Dim myDelegate As New ivk_myVsdr_SckConnect(AddressOf myVsdr_SckConnect)
                Me.Invoke(myDelegate, myparameters)
            Else
                _ucMain.btnPlayBack.Enabled = True
                _ucMain.btnSetup.Enabled = True

                _ucMain.picCntState.BackgroundImage = My.Resources.Connect_32.Clone
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_SckClose(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer, ByVal VsdrName As String, ByVal RemoteBreak As Boolean)
    ''' <summary>
    ''' Reports the closed connection and re-enables the buttons.
    ''' </summary>
    Private Sub myVsdr_SckClose(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer, ByVal VsdrName As String, ByVal RemoteBreak As Boolean)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, IP, PORT, VsdrName, RemoteBreak}
                Dim myDelegate As New ivk_myVsdr_SckClose(AddressOf myVsdr_SckClose)
                Me.Invoke(myDelegate, myparameters)
            Else
                ' The name comes from the argument, but IP and port are read from the current
                ' myVsdr field, not from the event's own arguments.
                _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {4}, {1} [ {2}:{3} ]", Now(), VsdrName, myVsdr.IP, myVsdr.PORT, lblMsg0.Text)
                _ucMain.btnPlayBack.Enabled = True
                _ucMain.btnSetup.Enabled = True
                _ucMain.picCntState.BackgroundImage = My.Resources.Disconnect_32.Clone
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_SckError(ByVal sender As clsVsdr, ByVal Description As String)
    ''' <summary>
    ''' Socket errors go to lblErrInfo, separate from the connection line in lblVsdrInfo. Here only
    ''' playback is re-enabled.
    ''' </summary>
    Private Sub myVsdr_SckError(ByVal sender As clsVsdr, ByVal Description As String)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, Description}
                Dim myDelegate As New ivk_myVsdr_SckError(AddressOf myVsdr_SckError)
                Me.Invoke(myDelegate, myparameters)
            Else
                _ucMain.lblErrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {2}, [ {1} ]", Now(), Description, lblMsg2.Text)
                _ucMain.btnPlayBack.Enabled = True
                _ucMain.picCntState.BackgroundImage = My.Resources.Disconnect_32.Clone
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_LoginFail(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    ''' <summary>
    ''' Shows the failure in the status line and then in a modal critical message box with the same
    ''' text. Because the box runs inside the Invoke pass, the raising thread waits until the user
    ''' dismisses it. Only after that are playback, log and setup re-enabled.
    ''' </summary>
    Private Sub myVsdr_LoginFail(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, IP, PORT}
                Dim myDelegate As New ivk_myVsdr_LoginFail(AddressOf myVsdr_LoginFail)
                Me.Invoke(myDelegate, myparameters)
            Else

                _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {3}, [ {1}:{2} ]", Now(), IP, PORT, lblMsg3.Text)

                _ucMain.picCntState.BackgroundImage = My.Resources.Disconnect_32.Clone
                MsgBox(_ucMain.lblVsdrInfo.Text, MsgBoxStyle.Critical)

                _ucMain.btnPlayBack.Enabled = True
                _ucMain.btnNcrLog.Enabled = True
                _ucMain.btnSetup.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_RecRange(ByVal sender As clsVsdr, ByVal Ch As Byte, ByVal ScanRate As Double, ByVal RecStUtc As Date, ByVal RecEndUtc As Date, ByVal HddPercent As Single)
    ''' <summary>
    ''' Updates the recording range while frmShow is not open and ignores the event while it is.
    ''' </summary>
    Private Sub myVsdr_RecRange(ByVal sender As clsVsdr, ByVal Ch As Byte, ByVal ScanRate As Double, ByVal RecStUtc As Date, ByVal RecEndUtc As Date, ByVal HddPercent As Single)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, Ch, ScanRate, RecStUtc, RecEndUtc, HddPercent}
                Dim myDelegate As New ivk_myVsdr_RecRange(AddressOf myVsdr_RecRange)
                Me.Invoke(myDelegate, myparameters)
            Else
                If Not frmShow.IsShow Then
                    ' The scan rate is kept as text with one decimal, for example 12.345 gives
                    ' "12.3".
                    txtScanRate = ScanRate.ToString("0.0")
                    If Not IsNothing(LastLightBtn) Then
                        LastLightBtn.BackColor = Color.FromArgb(255, 0, 64, 0)
                    End If
                    ' The light is found by name, so channel 3 resolves "btnLight3" in tlpLight.
                    ' The previous light was first reset to dark green (ARGB 255, 0, 64, 0).
                    LastLightBtn = CType(_ucMain.tlpLight.Controls("btnLight" & Ch.ToString.Trim), Button)
                    LastLightBtn.BackColor = Color.Lime

                    txtRecTime = RecStUtc.ToString("MM/dd/yyyy HH:mm:ss") & " - " & RecEndUtc.ToString("MM/dd/yyyy HH:mm:ss")
                    Dim myValue As String = HddPercent.ToString("0.00") & "%"
                    ' Assigning only when the text differs avoids redrawing the label on repeated
                    ' identical events.
                    If _ucMain.lblRecRange.Text <> myValue Then _ucMain.lblRecRange.Text = myValue
                    ' The bar shows 100 minus HddPercent, and the label shows HddPercent itself.
                    ' For 37.5 the label reads "37.50%" and the bar gets 62.5, which the Integer
                    ' Value rounds to 62.
                    If _ucMain.pgbRecRange.Value <> 100 - HddPercent Then _ucMain.pgbRecRange.Value = 100 - HddPercent
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_Alarm(ByVal sender As clsVsdr, ByVal ch As Byte, ByVal Type As Byte, ByVal IsAlarm As Boolean)
    ''' <summary>
    ''' Turns the channel's alarm button and light red or back to silver, found by name, so ch 2
    ''' uses "btnAlarm2" and "picAlarm2". An alarm starts the alarm sound and a cleared alarm stops
    ''' it, each only when mySndSnd exists.
    ''' </summary>
    Private Sub myVsdr_Alarm(ByVal sender As clsVsdr, ByVal ch As Byte, ByVal Type As Byte, ByVal IsAlarm As Boolean)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, ch, Type, IsAlarm}
                Dim myDelegate As New ivk_myVsdr_Alarm(AddressOf myVsdr_Alarm)
                Me.Invoke(myDelegate, myparameters)
            Else
                Dim btnAlarm As Button = CType(_ucMain.tlpAlarm.Controls("btnAlarm" & ch.ToString.Trim), Button)
                Dim picAlarm As PictureBox = CType(_ucMain.tlpAlarm.Controls("picAlarm" & ch.ToString.Trim), PictureBox)

                If IsAlarm Then
                    btnAlarm.BackColor = Color.Red
                    picAlarm.BackgroundImage = My.Resources.light_r

                    If Not IsNothing(mySndSnd) Then mySndSnd.SndSnd("")
                Else
                    btnAlarm.BackColor = Color.Silver
                    picAlarm.BackgroundImage = My.Resources.light_gray
                    If Not IsNothing(mySndSnd) Then mySndSnd.SndStop()
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_AlarmName(ByVal sender As clsVsdr, ByVal AlarmState() As clsVsdr.stAlarmState)
    Private Sub myVsdr_AlarmName(ByVal sender As clsVsdr, ByVal AlarmState() As clsVsdr.stAlarmState)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, AlarmState}
                Dim myDelegate As New ivk_myVsdr_AlarmName(AddressOf myVsdr_AlarmName)
                Me.Invoke(myDelegate, myparameters)
            Else
                For I As Integer = 0 To AlarmState.Length - 1
                    Dim TmpAlarmState As clsVsdr.stAlarmState = AlarmState(I)
                    Dim btnAlarm As Button = CType(_ucMain.tlpAlarm.Controls("btnAlarm" & I.ToString.Trim), Button)
                    Dim picAlarm As PictureBox = CType(_ucMain.tlpAlarm.Controls("picAlarm" & I.ToString.Trim), PictureBox)

                    If TmpAlarmState.AlmName <> "" Then
                        btnAlarm.Text = TmpAlarmState.AlmName
                    End If

                    If TmpAlarmState.State Then
                        btnAlarm.BackColor = Color.Red
                        picAlarm.BackgroundImage = My.Resources.light_r
                    Else
                        btnAlarm.BackColor = Color.Silver
                        picAlarm.BackgroundImage = My.Resources.light_gray
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_PlayBackUsing(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
    ''' <summary>
    ''' Reports that playback is already in use. It hides this window, closes frmShow if open,
    ''' writes the message to lblErrInfo and shows it in a modal box before re-enabling playback.
    ''' </summary>
    Private Sub myVsdr_PlayBackUsing(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, IP, PORT}
                Dim myDelegate As New ivk_myVsdr_PlayBackUsing(AddressOf myVsdr_PlayBackUsing)
                Me.Invoke(myDelegate, myparameters)
            Else
                Me.Hide()
                If frmShow.IsShow Then
                    _frmShow.Close()
                End If
                Dim MyMsg As String = String.Format("{0:MM/dd HH:mm:ss} {4}, {1} [ {2}:{3} ]", Now(), sender.VsdrName, IP, PORT, lblMsg4.Text)
                _ucMain.lblErrInfo.Text = MyMsg
                MsgBox(MyMsg, MsgBoxStyle.Information)
                _ucMain.btnPlayBack.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_VsdrInfo(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer, ByVal VsdrName As String, ByVal TotCh As UShort)
    ''' <summary>
    ''' Device information marks a completed connection: it is shown in the status line and the
    ''' address book is hidden.
    ''' </summary>
    Private Sub myVsdr_VsdrInfo(ByVal sender As clsVsdr, ByVal IP As String, ByVal PORT As Integer, ByVal VsdrName As String, ByVal TotCh As UShort)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, IP, PORT, VsdrName, TotCh}
                Dim myDelegate As New ivk_myVsdr_VsdrInfo(AddressOf myVsdr_VsdrInfo)
                Me.Invoke(myDelegate, myparameters)
            Else

                _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {4}, {1} [ {2}:{3} ]", Now(), VsdrName, IP, PORT, lblMsg5.Text)

                Me.Hide()

                ' Only on the first such event after a launch with showIP and showPORT is the
                ' host's Live button mouse-up simulated to open live view. Clearing _IsRunFirst
                ' keeps reconnects from repeating it.
                If showIP <> "" AndAlso showPORT <> 0 AndAlso _IsRunFirst Then
                    _IsRunFirst = False
                    _ucMain.btn_MouseUp(_ucMain.btnLive, Nothing)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_NeedLogin(ByVal sender As clsVsdr)
    ''' <summary>
    ''' Asks for a password in a modal dialog on the UI thread. OK keeps the text in LastPwd and
    ''' sends it through the sender. Cancel re-enables the buttons and clears sender.WaitShowDlg.
    ''' The dialog is disposed on both paths.
    ''' </summary>
    Private Sub myVsdr_NeedLogin(ByVal sender As clsVsdr)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender}
                Dim myDelegate As New ivk_myVsdr_NeedLogin(AddressOf myVsdr_NeedLogin)
                Me.Invoke(myDelegate, myparameters)
            Else
                Dim myfrmLoginPwd As New frmPwd
                If myfrmLoginPwd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    LastPwd = myfrmLoginPwd.txtPwd.Text
                    sender.SendLoginPwd(myfrmLoginPwd.txtPwd.Text)
                Else
                    _ucMain.btnPlayBack.Enabled = True
                    _ucMain.btnSetup.Enabled = True
                    sender.WaitShowDlg = False
                End If
                myfrmLoginPwd.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_myVsdr_ShowVdoWindow(ByVal sender As clsVsdr, ByVal PlayMode As clsVsdr.enumPlayMode)
    ''' <summary>
    ''' Only raises a flag: SetupMode sets ShowSetupWindowFlag, LogMode sets ShowLogWindowFlag, and
    ''' every other mode sets ShowVdoWindowFlag. Nothing here clears them.
    ''' </summary>
    Private Sub myVsdr_ShowVdoWindow(ByVal sender As clsVsdr, ByVal PlayMode As clsVsdr.enumPlayMode)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, PlayMode}
                Dim myDelegate As New ivk_myVsdr_ShowVdoWindow(AddressOf myVsdr_ShowVdoWindow)
                Me.Invoke(myDelegate, myparameters)
            Else
                Select Case PlayMode
                    Case clsVsdr.enumPlayMode.SetupMode
                        ShowSetupWindowFlag = True
                    Case clsVsdr.enumPlayMode.LogMode
                        ShowLogWindowFlag = True
                    Case Else
                        ShowVdoWindowFlag = True
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
    '========================================================
    ' Dvr3531

    Private Sub AddHiSiDvrHandler()
        ' Called right after my3531 is created and before its Connect. It attaches every clsTxCam
        ' handler and then opens the audio output that my3531_Wave_In writes into.
        If IsNothing(my3531) Then Exit Sub

        AddHandler my3531.LOGIN_STATE, AddressOf my3531_LOGIN_STATE
        AddHandler my3531.SOCK_CONNECT, AddressOf my3531_SOCK_CONNECT
        AddHandler my3531.SOCK_CLOSE, AddressOf my3531_SOCK_CLOSE
        AddHandler my3531.evnDvrFPS, AddressOf my3531_evnDvrFPS

        AddHandler my3531.evnHddMgrInfo, AddressOf my3531_evnHddMgrInfo
        AddHandler my3531.evnDvrFanInfo, AddressOf my3531_evnDvrFanInfo

        AddHandler my3531.evnDvrRecInfo, AddressOf my3531_evnDvrRecInfo
        AddHandler my3531.evnDvrRecTimeInfo, AddressOf my3531_evnDvrRecTimeInfo
        AddHandler my3531.evnDvrResponsePagePwd, AddressOf my3531_evnDvrResponsePagePwd
        AddHandler my3531.EnvNotifyAlarmState, AddressOf my3531_EnvNotifyAlarmState

        AddHandler my3531.EvnIvsAlarm, AddressOf my3531_EvnIvsAlarm
        '-->> play back
        AddHandler my3531.evnDvrPlayBackUsing, AddressOf my3531_evnDvrPlayBackUsing
        AddHandler my3531.EvnDvrPwdInfo, AddressOf my3531_EvnDvrPwdInfo


        AddHandler my3531.Wave_In, AddressOf my3531_Wave_In

        WaveInOutOpen()

    End Sub
    ''' <summary>
    ''' 刪除HiSiDvr相關事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DelHiSiDvrHandler()
        ' When my3531 exists, removes its handlers, writes the disconnect status from its first
        ' device name and remote address before disposal, and disposes it and the FPS display. The
        ' panel reset and audio close run even when my3531 is Nothing. Every Connect and
        ' Disconnect click therefore clears the HDD and fan panels, on the clsVsdr path as well.
        If Not IsNothing(my3531) Then

            RemoveHandler my3531.LOGIN_STATE, AddressOf my3531_LOGIN_STATE
            RemoveHandler my3531.SOCK_CONNECT, AddressOf my3531_SOCK_CONNECT
            RemoveHandler my3531.SOCK_CLOSE, AddressOf my3531_SOCK_CLOSE
            RemoveHandler my3531.evnDvrFPS, AddressOf my3531_evnDvrFPS

            RemoveHandler my3531.evnHddMgrInfo, AddressOf my3531_evnHddMgrInfo
            RemoveHandler my3531.evnDvrFanInfo, AddressOf my3531_evnDvrFanInfo

            RemoveHandler my3531.evnDvrRecInfo, AddressOf my3531_evnDvrRecInfo
            RemoveHandler my3531.evnDvrRecTimeInfo, AddressOf my3531_evnDvrRecTimeInfo
            RemoveHandler my3531.evnDvrResponsePagePwd, AddressOf my3531_evnDvrResponsePagePwd
            RemoveHandler my3531.EnvNotifyAlarmState, AddressOf my3531_EnvNotifyAlarmState

            RemoveHandler my3531.EvnIvsAlarm, AddressOf my3531_EvnIvsAlarm

            '-->> play back
            RemoveHandler my3531.evnDvrPlayBackUsing, AddressOf my3531_evnDvrPlayBackUsing
            RemoveHandler my3531.EvnDvrPwdInfo, AddressOf my3531_EvnDvrPwdInfo

            RemoveHandler my3531.Wave_In, AddressOf my3531_Wave_In

            _ucMain.picCntState.BackgroundImage = My.Resources.Disconnect_32.Clone
            _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {4}, {1} [ {2}:{3} ]", Now(), my3531.DevName(0), my3531.RemoteIP, my3531.RemotePort, lblMsg0.Text)

            my3531.Dispose()
            my3531 = Nothing

            If Not IsNothing(_Dvr3531ShowFPS) Then
                _Dvr3531ShowFPS.Dispose()
                _Dvr3531ShowFPS = Nothing
            End If
        End If

        ClearFrmMainInfo()
        WaveInOutClose()
    End Sub

    ''' <summary>
    ''' Returns every recording, HDD, fan and firmware field on the host to its placeholder and
    ''' hides the HDD and fan panels. Only a successful clsTxCam login shows them again.
    ''' </summary>
    Private Sub ClearFrmMainInfo()
        _ucMain.lblRecTime.Text = ""
        _ucMain.pgbRecRange.Value = 0
        _ucMain.lblRecRange.Text = "0.00%"
        txtRecTime = ""

        _ucMain.pgbHddSpace0.Value = 0
        _ucMain.pgbHddSpace1.Value = 0
        _ucMain.lblHddPercent0.Text = "0.00%"
        _ucMain.lblHddPercent1.Text = "0.00%"
        _ucMain.lblHddId0.Text = "---"
        _ucMain.lblHddId1.Text = "---"
        _ucMain.lblHddSize0.Text = "---"
        _ucMain.lblHddSize1.Text = "---"
        _ucMain.lblHddUse0.Text = "---"
        _ucMain.lblHddUse1.Text = "---"
        _ucMain.lblHddName0.Text = "---"
        _ucMain.lblHddName1.Text = "---"
        _ucMain.lblHddState0.Text = "---"
        _ucMain.lblHddState1.Text = "---"
        _ucMain.lblTemper.Text = "---"
        _ucMain.lblFan0.Text = "---"
        _ucMain.lblFan1.Text = "---"
        _ucMain.lblFwVer.Text = "fw: 0.0.0.0"
        dvr3531HddFanInfo(False)

    End Sub

    ''' <summary>
    ''' Forwards audio bytes straight to the output on the raising thread; no control is touched, so
    ''' no Invoke is needed. Every chunk goes to the same output whatever its chNo, and data
    ''' arriving after teardown is dropped.
    ''' </summary>
    Private Sub my3531_Wave_In(ByRef sender As clsTxCam, ByVal Mac As String, ByVal WaveData() As Byte, ByVal chNo As Integer)
        If Not IsNothing(myWaveInOut) AndAlso Not IsNothing(my3531) Then
            myWaveInOut.WaveOut_Write(WaveData)
        End If
    End Sub

    ''' <summary>
    ''' One flag shows or hides the HDD and fan panels together.
    ''' </summary>
    Private Sub dvr3531HddFanInfo(ByVal IsShow As Boolean)
        _ucMain.pnlHdd.Visible = IsShow
        _ucMain.pnlFanInfo.Visible = IsShow
    End Sub

    Private Delegate Sub ivk_my3531_LOGIN_STATE(ByRef sender As clsTxCam,
                                                ByVal Mac As String,
                                                ByVal LoginOk As Boolean)
    ''' <summary>
    ''' On a successful login, requests six state items and two setup items from the device without
    ''' waiting for replies. It then hides this window, shows the HDD and fan panels, marks the
    ''' connection and shows the firmware version. A failed login tears the connection down through
    ''' DelHiSiDvrHandler, which disposes my3531 from inside its own event.
    ''' </summary>
    Private Sub my3531_LOGIN_STATE(ByRef sender As clsTxCam, ByVal Mac As String, ByVal LoginOk As Boolean)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, Mac, LoginOk}
                Dim myDelegate As New ivk_my3531_LOGIN_STATE(AddressOf my3531_LOGIN_STATE)
                Me.Invoke(myDelegate, myparameters)

            Else

                If LoginOk Then
                    _ucMain.lblVsdrInfo.Text = String.Format("{0:MM/dd HH:mm:ss} {4}, {1} [ {2}:{3} ]", Now(), sender.DevName(0), sender.RemoteIP, sender.RemotePort, lblMsg5.Text)

                    sender.GetDvr3531StateInfo(clsTxCam.enumDvrStateInfo.Temperature)
                    sender.GetDvr3531StateInfo(clsTxCam.enumDvrStateInfo.FanRPM)
                    sender.GetDvr3531StateInfo(clsTxCam.enumDvrStateInfo.hdd_mgr_info)
                    sender.GetDvr3531StateInfo(clsTxCam.enumDvrStateInfo.Rec_time)
                    sender.GetDvr3531StateInfo(clsTxCam.enumDvrStateInfo.Rec_state)
                    sender.GetDvr3531StateInfo(clsTxCam.enumDvrStateInfo.Alarm_state)

                    sender.GetDvrSetupInfo(clsTxCam.enumDvrSetupInfo.StandaloneName)
                    my3531.GetDvrSetupInfo(clsTxCam.enumDvrSetupInfo.IO_NAME)

                    Me.Hide()

                    dvr3531HddFanInfo(True)
                    _ucMain.picCntState.BackgroundImage = My.Resources.Connect_32.Clone
                    _ucMain.lblFwVer.Text = String.Format("fw: {0}", sender.GetFwVer)
                Else
                    DelHiSiDvrHandler()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Logs in as soon as the socket connects, as "admin" with the saved password and the remote,
    ''' video and administrator options. It runs on the raising thread because it touches no
    ''' control.
    ''' </summary>
    Private Sub my3531_SOCK_CONNECT(ByRef sender As clsTxCam, ByVal Mac As String)
        my3531.LoginDevice("admin",
                            clsAppIni.VsdrLoginPwd,
                            clsTxCam.enumIsRemote.Remote,
                            clsTxCam.enum_LoginAudioVideo.Video,
                            clsTxCam.enumLoginPriority.Administrator)
    End Sub

    Private Delegate Sub ivk_my3531_SOCK_CLOSE(ByRef sender As clsTxCam, ByVal Mac As String, ByVal ErrInfo As String)
    ''' <summary>
    ''' Any socket close, whatever ErrInfo holds, tears down the connection and resets the host
    ''' display.
    ''' </summary>
    Private Sub my3531_SOCK_CLOSE(ByRef sender As clsTxCam, ByVal Mac As String, ByVal ErrInfo As String)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, Mac, ErrInfo}
                Dim myDelegate As New ivk_my3531_SOCK_CLOSE(AddressOf my3531_SOCK_CLOSE)
                Me.Invoke(myDelegate, myparameters)
            Else
                DelHiSiDvrHandler()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_my3531_evnDvrFPS(ByRef sender As clsTxCam,
                                              ByVal dvrTotCh As Byte,
                                              ByRef ChInfo() As clsTxCam.clsDvrChInfo)
    ''' <summary>
    ''' The first FPS event creates the display bound to this form and the host, and later events
    ''' update that same object. Errors here are written to the console instead of being dropped.
    ''' </summary>
    Private Sub my3531_evnDvrFPS(ByRef sender As clsTxCam,
                                         ByVal dvrTotCh As Byte,
                                         ByRef ChInfo() As clsTxCam.clsDvrChInfo)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, dvrTotCh, ChInfo}
                Dim myDelegate As New ivk_my3531_evnDvrFPS(AddressOf my3531_evnDvrFPS)
                Me.Invoke(myDelegate, myparameters)
            Else
                If IsNothing(_Dvr3531ShowFPS) Then
                    _Dvr3531ShowFPS = New clsDvr3531ShowFPS(Me, sender, dvrTotCh, ChInfo, _ucMain)
                Else
                    _Dvr3531ShowFPS.UpdateFPS(Me, sender, dvrTotCh, ChInfo)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    Private Delegate Sub ivk_my3531_evnDvrFanInfo(ByRef sender As clsTxCam, ByVal Temperature As Byte, ByVal RPM0 As Integer, ByVal RPM1 As Integer)
    Private Sub my3531_evnDvrFanInfo(ByRef sender As clsTxCam, ByVal Temperature As Byte, ByVal RPM0 As Integer, ByVal RPM1 As Integer)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, Temperature, RPM0, RPM1}
                Dim myDelegate As New ivk_my3531_evnDvrFanInfo(AddressOf my3531_evnDvrFanInfo)
                Me.Invoke(myDelegate, myparameters)
            Else
                ' The byte is read as a signed two's-complement value: 0–127 stay as they are and
                ' 128–255 have 256 subtracted. Example: 250 gives "-6 (℃)" and 45 gives "45 (℃)".
                Dim iTemperature As Integer = IIf(Temperature < 128, Temperature, Temperature - 256)

                If _ucMain.lblTemper.Text <> iTemperature.ToString & " (℃)" Then _ucMain.lblTemper.Text = iTemperature.ToString & " (℃)"
                If _ucMain.lblFan0.Text <> RPM0.ToString & " (RPM)" Then _ucMain.lblFan0.Text = RPM0.ToString & " (RPM)"
                If _ucMain.lblFan1.Text <> RPM1.ToString & " (RPM)" Then _ucMain.lblFan1.Text = RPM1.ToString & " (RPM)"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Delegate Sub ivk_my3531_evnHddMgrInfo(ByRef sender As clsTxCam, ByVal HddMgrInfo() As clsTxCam.stHddMgrInfo)
    ''' <summary>
    ''' Shows at most two disks, with entry 0 filling the "0" controls and entry 1 the "1" controls.
    ''' Any further entries are skipped.
    ''' </summary>
    Private Sub my3531_evnHddMgrInfo(ByRef sender As clsTxCam, ByVal HddMgrInfo() As clsTxCam.stHddMgrInfo)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, HddMgrInfo}
                Dim myDelegate As New ivk_my3531_evnHddMgrInfo(AddressOf my3531_evnHddMgrInfo)
                Me.Invoke(myDelegate, myparameters)
            Else

                For I As Integer = 0 To HddMgrInfo.Length - 1
                    If I >= 2 Then Continue For

                    With HddMgrInfo(I)
                        ' freePercent is the free share and usedPercent the used share. For SizeGB 1000
                        ' and UsedGB 250, the label shows "75.00%" and the bar 25.
                        Dim freePercent As Double = (.SizeGB - .UsedGB) / .SizeGB * 100
                        Dim usedPercent As Double = 100 - freePercent

                        Select Case I
                            Case 0
                                If _ucMain.lblHddId0.Text <> .HD_ID.ToString Then _ucMain.lblHddId0.Text = .HD_ID.ToString
                                If _ucMain.lblHddSize0.Text <> .SizeGB.ToString Then _ucMain.lblHddSize0.Text = .SizeGB.ToString
                                If _ucMain.lblHddUse0.Text <> .UsedGB.ToString Then _ucMain.lblHddUse0.Text = .UsedGB.ToString
                                If _ucMain.lblHddName0.Text <> .Disk_ID Then _ucMain.lblHddName0.Text = .Disk_ID
                                If _ucMain.lblHddState0.Text <> .HddStatus.ToString Then _ucMain.lblHddState0.Text = .HddStatus.ToString

                                ' The bar is set only when usedPercent is within 0–100, while the
                                ' free-percent label below is always updated. Assigning the Double
                                ' to the Integer Value rounds it.
                                If usedPercent >= 0 AndAlso usedPercent <= 100 Then
                                    If _ucMain.pgbHddSpace0.Value <> usedPercent Then
                                        _ucMain.pgbHddSpace0.Value = usedPercent
                                    End If
                                End If
                                If _ucMain.lblHddPercent0.Text <> freePercent.ToString("0.00") & "%" Then
                                    _ucMain.lblHddPercent0.Text = freePercent.ToString("0.00") & "%"
                                End If
                            Case 1
                                If _ucMain.lblHddId1.Text <> .HD_ID.ToString Then _ucMain.lblHddId1.Text = .HD_ID.ToString
                                If _ucMain.lblHddSize1.Text <> .SizeGB.ToString Then _ucMain.lblHddSize1.Text = .SizeGB.ToString
                                If _ucMain.lblHddUse1.Text <> .UsedGB.ToString Then _ucMain.lblHddUse1.Text = .UsedGB.ToString
                                If _ucMain.lblHddName1.Text <> .Disk_ID Then _ucMain.lblHddName1.Text = .Disk_ID
                                If _ucMain.lblHddState1.Text <> .HddStatus.ToString Then _ucMain.lblHddState1.Text = .HddStatus.ToString

                                If usedPercent >= 0 AndAlso usedPercent <= 100 Then
                                    If _ucMain.pgbHddSpace1.Value <> usedPercent Then
                                        _ucMain.pgbHddSpace1.Value = usedPercent
                                    End If
                                End If

                                If _ucMain.lblHddPercent1.Text <> freePercent.ToString("0.00") & "%" Then
                                    _ucMain.lblHddPercent1.Text = freePercent.ToString("0.00") & "%"
                                End If
                        End Select
                    End With
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_my3531_evnDvrRecInfo(ByRef sender As clsTxCam,
                                                ByVal StTime As Date,
                                                ByVal EndTime As Date,
                                                ByVal freeSpace As Single)

    ''' <summary>
    ''' Same display as myVsdr_RecRange, without the frmShow check or the channel light. The label
    ''' shows freeSpace and the bar shows 100 − freeSpace, so freeSpace 80 gives "80.00%" and a bar
    ''' of 20.
    ''' </summary>
    Private Sub my3531_evnDvrRecInfo(ByRef sender As clsTxCam,
                                             ByVal StTime As Date,
                                             ByVal EndTime As Date,
                                             ByVal freeSpace As Single)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, StTime, EndTime, freeSpace}
                Dim myDelegate As New ivk_my3531_evnDvrRecInfo(AddressOf my3531_evnDvrRecInfo)
                Me.Invoke(myDelegate, myparameters)

            Else
                txtRecTime = StTime.ToString("MM/dd/yyyy HH:mm:ss") & " - " & EndTime.ToString("MM/dd/yyyy HH:mm:ss")
                Dim myValue As String = freeSpace.ToString("0.00") & "%"
                If _ucMain.lblRecRange.Text <> myValue Then _ucMain.lblRecRange.Text = myValue
                If _ucMain.pgbRecRange.Value <> 100 - freeSpace Then _ucMain.pgbRecRange.Value = 100 - freeSpace
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Delegate Sub ivk_my3531_evnDvrRecTimeInfo(ByVal sender As clsTxCam, ByVal DvrRecTimeInfo As clsTxCam.clsDvrRecTimeInfo)
    ''' <summary>
    ''' Opens the playback window in reply to recording-time information.
    ''' </summary>
    Private Sub my3531_evnDvrRecTimeInfo(ByVal sender As clsTxCam, ByVal DvrRecTimeInfo As clsTxCam.clsDvrRecTimeInfo)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, DvrRecTimeInfo}

                Dim myDelegate As New ivk_my3531_evnDvrRecTimeInfo(AddressOf my3531_evnDvrRecTimeInfo)
                '硬體返回的太快了..會導至畫面卡住，所以改用BeginInvoke
                Me.BeginInvoke(myDelegate, myparameters)

            Else
                ' While playback is marked as in use, or the live window is open, the event is
                ' ignored. Otherwise frmLive3531 opens modally in playback mode, owned by the host
                ' control.
                If ISDVR3531_PLAYBACK_USING Then
                    Exit Sub
                End If

                If frmLive3531.IsShow = True Then
                    Exit Sub
                End If

                Dim myfrmLive3531 As New frmLive3531
                myfrmLive3531.ShowDialog(_ucMain, frmLive3531.enumShowMode._PLAYBACK)
                myfrmLive3531.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs first on the worker thread started by my3531_evnDvrResponsePagePwd and then re-enters
    ''' on the UI thread through Invoke. The worker, not the device's raising thread, waits while
    ''' the dialogs below stay open.
    ''' </summary>
    Private Sub show_evnDvrResponsePagePwd(ByVal parameter As Object)
        Try
            If Me.InvokeRequired Then
                Dim myDelegate As New ivk_show_evnDvrResponsePagePwd(AddressOf show_evnDvrResponsePagePwd)
                Dim myparameters() As Object = {parameter}
                Me.Invoke(myDelegate, myparameters)
            Else

                ' Unpacks by position: 0 sender, 1 page, 2 login state, 3 error count, 4 CanUse.
                ' This order must match the array built in my3531_evnDvrResponsePagePwd.
                Dim sender As clsTxCam = CType(parameter(0), clsTxCam)
                Dim dvrPageInfo As clsTxCam.enumDvrPageInfo = CType(parameter(1), Byte)
                Dim LoginState As clsTxCam.enumDvrLoginState = CType(parameter(2), Byte)
                Dim PwdErrCount As Byte = CType(parameter(3), Byte)
                Dim CanUse As Boolean = CType(parameter(4), Boolean)

                If CanUse Then

                    ' When access is granted, each page is handled as follows. LiveView switches
                    ' the device page and opens the live dialog. PlayBack clears the in-use flag
                    ' and switches the page without opening a window. The two log pages open the
                    ' log dialog, and Setup opens setup. Each dialog is skipped if its window is
                    ' already showing.
                    Select Case dvrPageInfo
                        Case clsTxCam.enumDvrPageInfo.LiveView
                            If frmLive3531.IsShow Then
                                Exit Select
                            End If
                            my3531.SelectDvrPage(clsTxCam.enumDvrPageInfo.LiveView)
                            Dim myLive As New frmLive3531
                            myLive.ShowDialog(Me, frmLive3531.enumShowMode._LIVE)
                            myLive.Dispose()

                        Case clsTxCam.enumDvrPageInfo.PlayBack
                            ISDVR3531_PLAYBACK_USING = False
                            my3531.SelectDvrPage(clsTxCam.enumDvrPageInfo.PlayBack)
                        Case clsTxCam.enumDvrPageInfo.SearchLog, clsTxCam.enumDvrPageInfo.SysLog
                            If frmLog3531.IsShow Then
                                Exit Select
                            End If

                            Dim myLog As New frmLog3531
                            myLog.ShowDialog()
                            myLog.Dispose()
                        Case clsTxCam.enumDvrPageInfo.Setup
                            If frmSetup3531.IsShow Then
                                Exit Select
                            End If
                            Dim mysetup As New frmSetup3531
                            mysetup.ShowDialog()
                            mysetup.Dispose()
                    End Select

                Else
                    ' When access is refused, the login state picks the message. A wrong password
                    ' also reports a LoginFailed user action before showing the error count.
                    Select Case LoginState
                        Case clsTxCam.enumDvrLoginState.NoUse
                            MsgBox("No Authority", MsgBoxStyle.Information)
                        Case clsTxCam.enumDvrLoginState.PwdErr
                            SendUserAction(clsCopyDataInfo.enumUserActionType.LoginFailed)

                            Dim Msg As String = String.Format("Password Failed, ErrCount({0})", PwdErrCount)
                            MsgBox(Msg, MsgBoxStyle.Information)
                        Case clsTxCam.enumDvrLoginState.SysLock
                            Dim Msg As String = String.Format("System Ban, ErrCount({0})", PwdErrCount)
                            MsgBox(Msg, MsgBoxStyle.Information)
                    End Select
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Delegate Sub ivk_show_evnDvrResponsePagePwd(ByVal parameter As Object)
    ''' <summary>
    ''' Starts a new thread for each response and hands it all five values in one object array. The
    ''' raising thread returns at once instead of blocking until the modal dialogs close.
    ''' </summary>
    Private Sub my3531_evnDvrResponsePagePwd(ByVal sender As clsTxCam,
                                             ByVal dvrPageInfo As clsTxCam.enumDvrPageInfo,
                                             ByVal LoginState As clsTxCam.enumDvrLoginState,
                                             ByVal PwdErrCount As Byte,
                                             ByVal CanUse As Boolean)

        Dim threadProc As New ParameterizedThreadStart(AddressOf show_evnDvrResponsePagePwd)
        Dim worker As New Thread(threadProc)
        worker.Start(New Object() {sender, dvrPageInfo, LoginState, PwdErrCount, CanUse})

    End Sub

    Private Delegate Sub ivk_my3531_EnvNotifyAlarmState(ByRef sender As clsTxCam, ByVal Mac As String, ByVal AlarmState As clsTxCam.stNotifyAlarmState)
    ''' <summary>
    ''' Only channels below 32 are handled. Sensor, motion and video-loss alarms toggle the matching
    ''' named icon, for example motion on channel 5 shows "picMotion5". A raised Panic alarm is
    ''' passed to basPublic.AddPanicCH and has no icon.
    ''' </summary>
    Private Sub my3531_EnvNotifyAlarmState(ByRef sender As clsTxCam, ByVal Mac As String, ByVal AlarmState As clsTxCam.stNotifyAlarmState)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, Mac, AlarmState}

                Dim myDelegate As New ivk_my3531_EnvNotifyAlarmState(AddressOf my3531_EnvNotifyAlarmState)
                Me.Invoke(myDelegate, myparameters)
            Else
                With AlarmState
                    Console.WriteLine(" -------->> {0:yyyy/MM/dd HH:mm:ss} Notify Alarm={1}, IsAlarm={2}, ChNo={3}", Now, .AlarmType, .IsAlarm, .ChNo)

                    If .ChNo < 32 Then
                        Dim myPic As PictureBox = Nothing
                        Select Case AlarmState.AlarmType
                            Case clsTxCam.enumAlarmType.Sensor
                                myPic = CType(_ucMain.tlpAlarm.Controls("picSensor" & .ChNo), PictureBox)
                            Case clsTxCam.enumAlarmType.MotionDection
                                myPic = CType(_ucMain.tlpAlarm.Controls("picMotion" & .ChNo), PictureBox)
                            Case clsTxCam.enumAlarmType.VLOSS
                                myPic = CType(_ucMain.tlpAlarm.Controls("picVloss" & .ChNo), PictureBox)
                            Case clsTxCam.enumAlarmType.Panic
                                If .IsAlarm Then
                                    basPublic.AddPanicCH(Me, sender, .ChNo)
                                End If
                        End Select

                        If Not IsNothing(myPic) Then
                            myPic.Visible = .IsAlarm
                        End If

                        ' The channel button's colour follows the stored HaveAlarm of
                        ' sender.LastAlarmState for that channel, not this event's IsAlarm.
                        Dim TmpLastAlarmState As clsTxCam.stLastAlarmState = sender.LastAlarmState(.ChNo)
                        If Not IsNothing(TmpLastAlarmState) Then
                            Dim btnAlarm As Button = CType(_ucMain.tlpAlarm.Controls("btnAlarm" & .ChNo), Button)
                            If TmpLastAlarmState.HaveAlarm Then
                                btnAlarm.BackColor = Color.Red
                            Else
                                btnAlarm.BackColor = Color.Silver
                            End If
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            ' Errors are written to the console with a timestamp instead of being dropped.
            Console.WriteLine("--> {0:yyyy-MM-dd HH:mm:ss}, frmPhoneBook.my3531_EvnNotifyAlarmState(), Err={1}", Now, ex.Message)
        End Try
    End Sub

    Private Delegate Sub ivk_my3531_EvnIvsAlarm(ByVal sender As clsTxCam, ByVal chNo As Integer, ByVal devMac As String, ByVal devIP As String, ByVal IsAlarm As Boolean, ByVal IvsType As String, ByVal PostTime As Date, ByVal Points()() As System.Drawing.Point, ByVal ROI_index As Byte)
    ''' <summary>
    ''' Every IVS alarm is written to the console, but only "Tampering" on channels below 32 changes
    ''' the display. It toggles "picTampering" plus the channel number.
    ''' </summary>
    Private Sub my3531_EvnIvsAlarm(ByVal sender As clsTxCam, ByVal chNo As Integer, ByVal devMac As String, ByVal devIP As String, ByVal IsAlarm As Boolean, ByVal IvsType As String, ByVal PostTime As Date, ByVal Points()() As System.Drawing.Point, ByVal ROI_index As Byte)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, chNo, devMac, devIP, IsAlarm, IvsType, PostTime, Points, ROI_index}

                Dim myDelegate As New ivk_my3531_EvnIvsAlarm(AddressOf my3531_EvnIvsAlarm)
                Me.Invoke(myDelegate, myparameters)
            Else

                Console.WriteLine(" -------->> {0:yyyy-MM-dd HH:mm:ss} IVS Alarm={1}, IsAlarm={2}, ChNo={3}", Now, IvsType, IsAlarm, chNo)

                If IvsType = "Tampering" AndAlso chNo < 32 Then
                    Dim myPic As PictureBox = CType(_ucMain.tlpAlarm.Controls("picTampering" & chNo), PictureBox)
                    myPic.Visible = IsAlarm

                    Dim TmpLastAlarmState As clsTxCam.stLastAlarmState = sender.LastAlarmState(chNo)
                    If Not IsNothing(TmpLastAlarmState) Then
                        Dim btnAlarm As Button = CType(_ucMain.tlpAlarm.Controls("btnAlarm" & chNo), Button)
                        ' Unlike my3531_EnvNotifyAlarmState, the event's own IsAlarm is ORed with
                        ' the stored state, so a tampering alarm turns the button red even before
                        ' the stored state reflects it.
                        If IsAlarm OrElse TmpLastAlarmState.HaveAlarm Then
                            btnAlarm.BackColor = Color.Red
                        Else
                            btnAlarm.BackColor = Color.Silver
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Delegate Sub ivk_my3531_evnDvrPlayBackUsing(ByRef sender As clsTxCam)
    ''' <summary>
    ''' Reacts to the device reporting playback already in use.
    ''' </summary>
    Private Sub my3531_evnDvrPlayBackUsing(ByRef sender As clsTxCam)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender}

                Dim myDelegate As New ivk_my3531_evnDvrPlayBackUsing(AddressOf my3531_evnDvrPlayBackUsing)
                Me.Invoke(myDelegate, myparameters)
            Else

                ' With the live window open, only IsDvr3531PlayBackUsing is set. Otherwise
                ' ISDVR3531_PLAYBACK_USING is set, which makes my3531_evnDvrRecTimeInfo ignore
                ' events until a granted PlayBack page response clears it; a message is shown and
                ' the device is sent back to its Menu page.
                If frmLive3531.IsShow = True Then
                    IsDvr3531PlayBackUsing = True
                Else
                    ISDVR3531_PLAYBACK_USING = True

                    MessageBox.Show(Me, lblMsg7.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    sender.SelectDvrPage(clsTxCam.enumDvrPageInfo.Menu)
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub ivk_my3531_EvnDvrPwdInfo(ByRef sender As clsTxCam,
                                                    ByVal LivePwd As String,
                                                    ByVal PlayPwd As String,
                                                    ByVal AdminPwd As String)
    ''' <summary>
    ''' The passwords are not used here. On the first call after a launch with showIP and showPORT,
    ''' it only clears _IsRunFirst.
    ''' </summary>
    Private Sub my3531_EvnDvrPwdInfo(ByRef sender As clsTxCam,
                                    ByVal LivePwd As String,
                                    ByVal PlayPwd As String,
                                    ByVal AdminPwd As String)
        Try
            If Me.InvokeRequired Then
                Dim myparameters() As Object = {sender, LivePwd, PlayPwd, AdminPwd}

                Dim myDelegate As New ivk_my3531_EvnDvrPwdInfo(AddressOf my3531_EvnDvrPwdInfo)
                Me.Invoke(myDelegate, myparameters)

            Else
                If showIP <> "" AndAlso showPORT <> 0 AndAlso _IsRunFirst Then
                    _IsRunFirst = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    '========================================================
    ' WaveInOut

    Private Sub WaveInOutOpen()
        ' Creates and starts the output only once. It plays 8000 Hz, 16-bit mono, and a second
        ' call while it exists does nothing.
        If IsNothing(myWaveInOut) Then
            myWaveInOut = New clsWaveInOut
            myWaveInOut.WaveOut_Start(New WaveLib.WaveFormat(8000, 16, 1), 700, 5)
        End If
    End Sub

    ''' <summary>
    ''' Disposing and clearing the field lets the next WaveInOutOpen build a fresh output.
    ''' </summary>
    Private Sub WaveInOutClose()
        If Not IsNothing(myWaveInOut) Then
            myWaveInOut.Dispose()
            myWaveInOut = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Passes the owner through to the base Show.
    ''' </summary>
    Public Overloads Sub Show(ByRef owner As IWin32Window)
        MyBase.Show(owner)
    End Sub

    ''' <summary>
    ''' Stores the host control before InitializeComponent and the language load, because every
    ''' handler writes to the host through _ucMain.
    ''' </summary>
    Public Sub New(ByRef _RefMain As ucVsdrNet)

        Me._ucMain = _RefMain
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        MultiLang.LoadLang(Me)

    End Sub


End Class
