Imports MiteTec.Net
Imports lunLib

''' <summary>
''' The viewer (ucVsdrNet, frmPhoneBook, frmMain) against the recorder stand-ins: start, connect on
''' both recorder paths, the phone book, exit, and the connect and phone book error paths.
''' </summary>
Public Class ViewerTests
    Implements IDisposable

    Private ReadOnly _Dir As String = FreshState("vsdrViewerTests")
    Private ReadOnly _Forms As New List(Of Form)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In _Forms
            frm.Dispose()
        Next
    End Sub

    ''' <summary>The main control on a shown form, as frmMain hosts it.</summary>
    Private Function NewMain() As ucVsdrNet
        Dim host As New Form
        Dim uc As New ucVsdrNet
        host.Controls.Add(uc)
        _Forms.Add(host)
        host.Show()
        Return uc
    End Function

    Private Shared Function PhoneBook(ByVal uc As ucVsdrNet) As frmPhoneBook
        Return CType(GetType(ucVsdrNet).GetProperty("_PhoneBook", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc, Nothing), frmPhoneBook)
    End Function

    ''' <summary>CONNECT shows the phone book (or toggles it), where the address is dialled.</summary>
    Private Shared Function ShowBook(ByVal uc As ucVsdrNet) As frmPhoneBook
        If IsNothing(PhoneBook(uc)) OrElse Not PhoneBook(uc).Visible Then uc.btn_MouseUp(uc.btnConnect, Nothing)
        Return PhoneBook(uc)
    End Function

    Private Shared Function Dial(ByVal uc As ucVsdrNet, ByVal Addr As String) As frmPhoneBook
        Dim pb As frmPhoneBook = ShowBook(uc)
        pb.txtIP.Text = Addr
        pb.btnConnect.PerformClick()
        Return pb
    End Function

    <Fact>
    Public Sub Start_ShowsMainScreen_AndOpensPhoneBookOnlyForAnAddress()
        Dim frm As New vbVsdr.Net.frmMain
        _Forms.Add(frm)
        frm.Show()
        Assert.True(frm.myUcVsdrNet.Visible)
        Assert.Null(PhoneBook(frm.myUcVsdrNet))
        frm.Close()

        ' As /IP=127.0.0.1 /PORT=34000 sets them.
        Dim frm2 As New vbVsdr.Net.frmMain
        _Forms.Add(frm2)
        frm2.myUcVsdrNet.IPAddres = "127.0.0.1"
        frm2.myUcVsdrNet.IPPort = 34000
        frm2.Show()
        Assert.NotNull(PhoneBook(frm2.myUcVsdrNet))
        Assert.True(WaitFor(Function() frm2.myUcVsdrNet.lblVsdrInfo.Text.Contains("Successful connection, DVR-3531 [ 127.0.0.1:34000 ]")))
        Assert.Equal("127.0.0.1:34000", clsAppIni.VsdrLastIPAddr)
        frm2.Close()
        Assert.Null(basPublic.my3531)
    End Sub

    <Fact>
    Public Sub Connect3531_ShowsRecorderState_AndHangUpDisconnects()
        Dim st As clsTxCamState = clsTxCamState.Load(clsTxCam.StateFile)
        st.Alarms.Add(New clsTxCam.stNotifyAlarmState With {.ChNo = 2, .AlarmType = clsTxCam.enumAlarmType.Sensor, .IsAlarm = True})
        st.DvrInfo._ChInfo(1)._Enable = False
        ' The login password is the viewer's setting, here other than its default.
        st.LoginPwd = "12345678"
        st.Save(clsTxCam.StateFile)
        IO.File.WriteAllLines(clsAppIni.FileName, {"[VSDR]", "LoginPwd=12345678"})
        Dim uc As ucVsdrNet = NewMain()

        Dim pb As frmPhoneBook = Dial(uc, "127.0.0.1:34000")
        Assert.True(WaitFor(Function() uc.lblVsdrInfo.Text.Contains("Successful connection, DVR-3531")))
        Assert.Equal("fw: 1.0.3.5", uc.lblFwVer.Text)
        Assert.Equal("SATA-1", uc.lblHddName1.Text)
        Assert.Equal("75.00%", uc.lblHddPercent0.Text)
        Assert.Equal("38 (℃)", uc.lblTemper.Text)
        Assert.Equal("2400 (RPM)", uc.lblFan0.Text)
        Assert.Equal("62.50%", uc.lblRecRange.Text)
        Assert.True(WaitFor(Function() uc.btnAlarm2.BackColor = Color.Red), "alarm")
        Assert.Equal(Color.Silver, uc.btnAlarm3.BackColor)
        Assert.True(uc.picSensor2.Visible)
        Assert.False(uc.picSensor3.Visible)
        Assert.True(WaitFor(Function() uc.btnLight0.BackColor = Color.Lime))
        Assert.NotEqual(Color.Lime, uc.btnLight1.BackColor)
        Assert.Equal("30", uc.btnLight0.Text)

        Assert.False(pb.Visible)
        ShowBook(uc).btnDisConnect.PerformClick()
        Assert.Null(basPublic.my3531)
        Assert.Contains("Disconnect, DVR-3531", uc.lblVsdrInfo.Text)
        Assert.Equal("", clsAppIni.VsdrLastIPAddr)
        Assert.False(uc.pnlHdd.Visible)
        Assert.Equal("1", uc.btnLight0.Text)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectVsdr_ShowsNameRangeAndAlarms()
        Dim st As clsVsdrState = clsVsdrState.Load(clsVsdr.StateFile)
        st.Alarms(1) = New clsVsdr.stAlarmState With {.AlmName = "Door", .State = True}
        st.Save(clsVsdr.StateFile)
        Dim uc As ucVsdrNet = NewMain()

        Dial(uc, "127.0.0.1")
        WaitFor(Function() uc.lblVsdrInfo.Text.Contains("Successful connection"))
        Assert.Contains("Successful connection, VSDR-16 [ 127.0.0.1:6716 ]", uc.lblVsdrInfo.Text)
        Assert.True(WaitFor(Function() uc.btnAlarm1.BackColor = Color.Red), "alarm")
        Assert.Equal("Door", uc.btnAlarm1.Text)
        Assert.Equal(Color.Silver, uc.btnAlarm0.BackColor)
        Assert.True(WaitFor(Function() uc.lblRecRange.Text = "40.00%"), "range " & uc.lblRecRange.Text)
        Assert.True(WaitFor(Function() uc.tlpLight.Controls.OfType(Of Button).Any(Function(b) b.BackColor = Color.Lime)), "light")
        uc.Dispose()
        Assert.Null(basPublic.myVsdr)
    End Sub

    ''' <summary>The VSDR recorder's alarm inputs going on and off while connected reach the main screen; a new port drops the connection.</summary>
    <Fact>
    Public Sub VsdrStateFileChanges_WhileConnected_ReachTheViewer()
        Dim uc As ucVsdrNet = NewMain()
        Dial(uc, "127.0.0.1")
        Assert.True(WaitFor(Function() uc.lblVsdrInfo.Text.Contains("Successful connection")))
        Dim st As clsVsdrState = clsVsdrState.Load(clsVsdr.StateFile)
        For Each on_ As Boolean In {True, False}
            st.Alarms(4) = New clsVsdr.stAlarmState With {.AlmName = "ALM5", .State = on_}
            st.Save(clsVsdr.StateFile)
            Assert.True(WaitFor(Function() uc.btnAlarm4.BackColor = If(on_, Color.Red, Color.Silver)), on_.ToString)
        Next
        st.Port = 6717
        st.Save(clsVsdr.StateFile)
        Assert.True(WaitFor(Function() uc.lblVsdrInfo.Text.Contains("Disconnect, VSDR-16 [ 127.0.0.1:6716 ]")))
        Assert.False(basPublic.myVsdr.Connected)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Connect_WrongPortOrHost_TakesTheFailurePath()
        Dim uc As ucVsdrNet = NewMain()

        Dial(uc, "127.0.0.1:34001")
        Assert.True(WaitFor(Function() uc.lblVsdrInfo.Text.Contains("Disconnect,  [ 127.0.0.1:34001 ]")))
        Assert.Null(basPublic.my3531)

        Dial(uc, "127.0.0.2")
        Assert.True(WaitFor(Function() uc.lblErrInfo.Text.Contains("Network error, [ No connection could be made to 127.0.0.2:6716 ]")))
        Assert.False(basPublic.myVsdr.Connected)

        ' A port that is not a number is dropped as a low one is: the VSDR path on port 6716.
        Dial(uc, "127.0.0.3:port")
        Assert.True(WaitFor(Function() uc.lblErrInfo.Text.Contains("Network error, [ No connection could be made to 127.0.0.3:6716 ]")))
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub PhoneBook_EditSlot_IsSavedInIni_AndBadLineShowsOnlyItsNumber()
        clsAppIni.VsdrPhoneBooks(0) = "Office_127.0.0.1:34000"
        clsAppIni.VsdrPhoneBooks(2) = "broken line"
        Dim uc As ucVsdrNet = NewMain()
        Dim pb As frmPhoneBook = ShowBook(uc)

        Assert.Equal("  1.  Office", pb.cboPhoneBook.Items(0))
        Assert.Equal("  3.  ", pb.cboPhoneBook.Items(2))
        pb.cboPhoneBook.SelectedIndex = 0
        Assert.Equal("127.0.0.1:34000", pb.txtIP.Text)
        pb.cboPhoneBook.SelectedIndex = 2
        Assert.Equal("127.0.0.1:34000", pb.txtIP.Text)

        ' The editor is modal: a timer fills and confirms it.
        pb.cboPhoneBook.SelectedIndex = 0
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     Dim ed As frmBooksEdit = TryCast(f, frmBooksEdit)
                                     If Not IsNothing(ed) Then
                                         tmr.Stop()
                                         Assert.Equal("Office", ed.txtAddrName.Text)
                                         ed.txtAddrName.Text = "Gate"
                                         ed.txtAddrIpPort.Text = "127.0.0.1"
                                         ed.btnOk.PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        pb.btnAddNew.PerformClick()
        tmr.Dispose()

        Assert.Equal("Gate_127.0.0.1", clsAppIni.VsdrPhoneBooks(0))
        Assert.Equal("Gate_127.0.0.1", clsAppIni.GetPhoneBookList(512)(0))
        Assert.Equal("  1.  Gate", pb.cboPhoneBook.Items(0))
        Assert.Equal("127.0.0.1", pb.txtIP.Text)
        uc.Dispose()
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheProgram_AndDropsTheConnection()
        clsAppIni.VsdrLastIPAddr = "127.0.0.1:34000"
        Dim frm As New vbVsdr.Net.frmMain
        _Forms.Add(frm)
        frm.Show()
        Assert.True(WaitFor(Function() Not IsNothing(basPublic.my3531) AndAlso basPublic.my3531.IsConnected))

        ' The host named by /PID is this process: the one Exit action arrives in its copy-data folder.
        basPublic._APP_PID = Process.GetCurrentProcess().Id
        Dim inbox As String = IO.Path.Combine(clsAPI.CopyDataFolder, basPublic._APP_PID.ToString)
        If IO.Directory.Exists(inbox) Then IO.Directory.Delete(inbox, True)
        frm.myUcVsdrNet.btn_MouseUp(frm.myUcVsdrNet.btnExit, Nothing)
        basPublic._APP_PID = 0
        Assert.True(WaitFor(Function() frm.IsDisposed OrElse Not frm.Visible))
        Assert.Null(basPublic.my3531)
        Dim info As clsCopyDataInfo.stUserActionInfo
        Using fs As IO.FileStream = IO.File.OpenRead(Assert.Single(IO.Directory.GetFiles(inbox, "*.cds")))
            info = CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), clsCopyDataInfo.stUserActionInfo)
        End Using
        Assert.Equal(clsCopyDataInfo.enumUserActionType.Exit, info.LogType)
    End Sub

    ''' <summary>The language box applies the chosen language to the main screen and phone book and remembers it.</summary>
    <Fact>
    Public Sub LanguageChoice_AppliesAndIsRemembered()
        Dim langDir As String = IO.Path.Combine(_Dir, "Lang")
        IO.Directory.CreateDirectory(langDir)
        IO.File.WriteAllText(IO.Path.Combine(langDir, "LangMenu.ini"), "CurrentLang=0" & vbCrLf & "English=English.lng" & vbCrLf & "Deutsch=De.lng" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(langDir, "De.lng"), "[frmPhoneBook]" & vbCrLf & "btnDisConnect=Auflegen" & vbCrLf)
        IO.File.Delete(IO.Path.Combine(langDir, "English.lng"))
        basPublic.MultiLang = New clsMultiLang(langDir)
        Dim uc As ucVsdrNet = NewMain()
        Dim pb As frmPhoneBook = ShowBook(uc)

        uc.cboLang.SelectedIndex = 1
        Assert.Equal("Auflegen", pb.btnDisConnect.Text)
        Dim again As New clsMultiLang(langDir)
        again.LoadLangMenu()
        Assert.Equal(1, again.CurrentLang)

        uc.cboLang.SelectedIndex = 0
        Assert.Equal("Hang Up", pb.btnDisConnect.Text)
    End Sub
End Class
