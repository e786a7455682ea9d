Imports System.Net
Imports System.Net.Sockets
Partial Public Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl
    Implements IObjectSafety

    Public Sub GetInterfaceSafetyOptions(ByRef riid As Guid, _
                    ByRef pdwSupportedOptions As Integer, ByRef pdwEnabledOptions As Integer) _
            Implements IObjectSafety.GetInterfaceSafetyOptions
        pdwSupportedOptions = INTERFACESAFE_FOR_UNTRUSTED_CALLER Or INTERFACESAFE_FOR_UNTRUSTED_DATA
        pdwEnabledOptions = INTERFACESAFE_FOR_UNTRUSTED_CALLER Or INTERFACESAFE_FOR_UNTRUSTED_DATA
    End Sub

    Public Sub SetInterfaceSafetyOptions(ByRef riid As Guid, _
            ByVal dwOptionsSetMask As Integer, ByVal dwEnabledOptions As Integer) _
            Implements IObjectSafety.SetInterfaceSafetyOptions
    End Sub

    Private Sub btnMakeLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeLang.Click
        Dim thisFrms As New List(Of Control)
        With thisFrms
            .Add(Me)
            .Add(New frmPhoneBook(Nothing))
            .Add(New frmAviExpo)
            .Add(New frmBooksEdit)
            .Add(New frmPtzCtrl)
            .Add(New frmLog3531)
            .Add(New frmSetup)
            .Add(New frmSetup3531)

        End With
        MultiLang.ExportLangFile(thisFrms)
        For i As Integer = 1 To thisFrms.Count - 1
            thisFrms(i).Dispose()
        Next

        MsgBox("OK")
    End Sub

#Region "##語系功能##"
    Private Sub LoadLangMenu()
        cboLang.Items.Clear()

        For i = 0 To MultiLang.LangMenu.Length - 1
            cboLang.Items.Add(MultiLang.LangMenu(i).DisplayName)
        Next
        cboLang.SelectedIndex = MultiLang.CurrentLang
    End Sub

    Private Sub cboLang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLang.SelectedIndexChanged
        If MultiLang.CurrentLang <> cboLang.SelectedIndex Then
            MultiLang.CurrentLang = cboLang.SelectedIndex
            MultiLang.SaveLangMenu()
            MultiLang.LoadLangFile()
            MultiLang.LoadLang(Me)

            If Not IsNothing(_PhoneBook) Then
                MultiLang.LoadLang(_PhoneBook)
            End If


            ChangePanicLang()
        End If
    End Sub
#End Region

#Region "##Phone Book##"
    Private WithEvents _PhoneBook As frmPhoneBook = Nothing
    Private Sub ShowPhoneBook()
        If IsNothing(_PhoneBook) Then
            _PhoneBook = New frmPhoneBook(Me)
            _PhoneBook.Show(Me)
        Else
            _PhoneBook.Visible = Not _PhoneBook.Visible
        End If
    End Sub

    Private Sub ClosePhoneBook()
        If Not IsNothing(_PhoneBook) Then
            _PhoneBook.DelVsdrHandler()
            _PhoneBook.DelHiSiDvrHandler()
            _PhoneBook.Dispose()
            _PhoneBook = Nothing
        End If
    End Sub
#End Region

#Region "##參數設定##"
    Private _EJLOG As Boolean = False
    Public Property EJLOG() As Boolean

        Get
            Return _EJLOG
        End Get
        Set(ByVal Value As Boolean)
            _EJLOG = Value
            If _EJLOG Then
                tlpCmd.RowStyles.Item(3) = New RowStyle(SizeType.Percent, 10)
            Else
                tlpCmd.RowStyles.Item(3) = New RowStyle(SizeType.Percent, 0)
            End If
        End Set
    End Property

    Public Property FullMode() As Boolean

        Get
            Return WinFullMode
        End Get
        Set(ByVal Value As Boolean)
            WinFullMode = Value
        End Set
    End Property

    Private _LogoType As enumLogoType = enumLogoType.NoLogo
    Public Enum enumLogoType
        NoLogo
        TxLogo
        VsLogo
        CalneLia
    End Enum
    Public Property LogoType() As enumLogoType

        Get
            Return _LogoType
        End Get
        Set(ByVal Value As enumLogoType)
            _LogoType = Value

            Select Case _LogoType
                Case enumLogoType.NoLogo
                    SysLogo = Nothing
                Case enumLogoType.TxLogo
                    SysLogo = My.Resources.txLogo.Clone
                Case enumLogoType.VsLogo
                    SysLogo = My.Resources.vsLogo.Clone
                Case enumLogoType.CalneLia
                    SysLogo = My.Resources.CalneLia.Clone
            End Select
            picLogo.BackgroundImage = SysLogo
        End Set
    End Property

    Public Property IPAddres() As String

        Get
            Return showIP
        End Get
        Set(ByVal Value As String)
            showIP = Value
        End Set
    End Property

    Public Property IPPort() As Integer

        Get
            Return showPORT
        End Get
        Set(ByVal Value As Integer)
            showPORT = Value
        End Set
    End Property

    Private _ConnectVisible As Boolean = True
    Public Property ConnectVisible() As Boolean

        Get
            Return _ConnectVisible
        End Get
        Set(ByVal Value As Boolean)
            _ConnectVisible = Value
            If _ConnectVisible Then
                tlpCmd.RowStyles.Item(0) = New RowStyle(SizeType.Percent, 10)
            Else
                tlpCmd.RowStyles.Item(0) = New RowStyle(SizeType.Percent, 0)
            End If
        End Set
    End Property

    Private _ExitVisible As Boolean = True
    Public Property ExitVisible() As Boolean

        Get
            Return _ExitVisible
        End Get
        Set(ByVal Value As Boolean)
            _ExitVisible = Value
            If _ExitVisible Then
                tlpCmd.RowStyles.Item(5) = New RowStyle(SizeType.Percent, 10)
            Else
                tlpCmd.RowStyles.Item(5) = New RowStyle(SizeType.Percent, 0)
            End If
        End Set
    End Property

#End Region



#Region "--BRASAREN3887 Parameter--"
    Public Property APP_PID() As Integer

        Get
            Return _APP_PID
        End Get
        Set(ByVal Value As Integer)
            _APP_PID = Value
        End Set
    End Property

    Public Property AtmId() As String

        Get
            Return _AtmId
        End Get
        Set(ByVal Value As String)
            _AtmId = Value
        End Set
    End Property

    Public Property AtmName() As String

        Get
            Return _AtmName
        End Get
        Set(ByVal Value As String)
            _AtmName = Value
        End Set
    End Property
#End Region

    Public Sub Connect()
        If showIP <> "" AndAlso showPORT <> 0 Then
            ShowPhoneBook()
        ElseIf clsAppIni.VsdrLastIPAddr <> "" Then
            ShowPhoneBook()
        End If
    End Sub

    Public Delegate Sub _EvnCloseEventHandler(ByVal sender As ucVsdrNet)

    Private Sub btn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnConnect.MouseDown, btnExit.MouseDown, btnLive.MouseDown, btnNcrLog.MouseDown, btnPlayBack.MouseDown, btnSetup.MouseDown
        Dim myBtn As Button = sender
        myBtn.BackgroundImage = My.Resources.btn_3
    End Sub

    Public Sub btn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnConnect.MouseUp, btnExit.MouseUp, btnLive.MouseUp, btnNcrLog.MouseUp, btnPlayBack.MouseUp, btnSetup.MouseUp
        Dim myBtn As Button = sender
        myBtn.BackgroundImage = My.Resources.btn_1

        System.Media.SystemSounds.Beep.Play()

        Select Case myBtn.Name
            Case btnConnect.Name
                ShowPhoneBook()
            Case btnLive.Name
                If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
                    If Not frmShow.IsShow Then
                        myVsdr.PlayMode = lunLib.clsVsdr.enumPlayMode.Scan
                    End If
                ElseIf Not IsNothing(my3531) Then
                    Dim myfrm As New frmPwd
                    If myfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        my3531.GetDvrUserAccount(lunLib.clsTxCam.enumDvrPageInfo.Vdo, myfrm.txtPwd.Text)
                    End If
                    myfrm.Dispose()
                End If


            Case btnPlayBack.Name
                If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
                    If Not frmShow.IsShow Then
                        btnPlayBack.Enabled = False
                        myVsdr.PlayMode = lunLib.clsVsdr.enumPlayMode.Playback
                    End If
                ElseIf Not IsNothing(my3531) Then
                    Dim myfrm As New frmPwd
                    If myfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        my3531.GetDvrUserAccount(lunLib.clsTxCam.enumDvrPageInfo.Collect, myfrm.txtPwd.Text)
                    End If
                    myfrm.Dispose()
                End If

            Case btnNcrLog.Name
                If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
                    If Not frmNcrLog.IsShow Then
                        btnNcrLog.Enabled = False
                        myVsdr.PlayMode = lunLib.clsVsdr.enumPlayMode.DispOff
                    End If
                ElseIf Not IsNothing(my3531) Then
                    Dim myfrm As New frmPwd
                    If myfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        my3531.GetDvrUserAccount(lunLib.clsTxCam.enumDvrPageInfo.EventInfo, myfrm.txtPwd.Text)
                    End If
                    myfrm.Dispose()
                End If

            Case btnSetup.Name
                If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
                    If Not frmSetup.IsShow Then
                        btnSetup.Enabled = False
                        myVsdr.PlayMode = lunLib.clsVsdr.enumPlayMode.VdoSeting
                    End If
                ElseIf Not IsNothing(my3531) Then
                    Dim myfrm As New frmPwd
                    If myfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        my3531.GetDvrUserAccount(lunLib.clsTxCam.enumDvrPageInfo.Setup, myfrm.txtPwd.Text)
                    End If
                    myfrm.Dispose()
                End If

            Case btnExit.Name
                ExitVSDR()

        End Select
    End Sub

    Public Sub ExitVSDR()
        SendUserAction(lunLib.clsCopyDataInfo.enumUserActionType.Exit)
        ucClose()
        RaiseEvent _EvnClose(Me)
    End Sub

#Region "## System Timer ##"
    Private Sub btnAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlarm15.Click, btnAlarm14.Click, btnAlarm13.Click, btnAlarm12.Click, btnAlarm11.Click, btnAlarm10.Click, btnAlarm9.Click, btnAlarm8.Click, btnAlarm7.Click, btnAlarm6.Click, btnAlarm5.Click, btnAlarm4.Click, btnAlarm3.Click, btnAlarm2.Click, btnAlarm1.Click, btnAlarm0.Click
        If Not IsNothing(mySndSnd) Then
            mySndSnd.SndStop()
        End If
    End Sub

    Private Sub tmrSystem_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSystem.Tick
        Dim myTime As String = Now.ToString("MM/dd/yyyy HH:mm:ss")
        If lblTime.Text <> myTime Then lblTime.Text = myTime
        If lblRate.Text <> txtScanRate Then lblRate.Text = txtScanRate
        If lblRecTime.Text <> txtRecTime Then lblRecTime.Text = txtRecTime

        If ShowVdoWindowFlag Then
            If Not frmShow.IsShow Then
                _frmShow = New frmShow
                _frmShow.ShowDialog(Me)
                ShowVdoWindowFlag = False

                btnPlayBack.Enabled = True
            End If
        End If

        If ShowSetupWindowFlag Then
            If Not frmSetup.IsShow Then
                Dim myfrm As New frmSetup
                myfrm.ShowDialog(Me)
                myfrm.Dispose()
                ShowSetupWindowFlag = False


                btnSetup.Enabled = True
            End If
        End If

        If ShowLogWindowFlag Then
            If Not frmNcrLog.IsShow Then
                Dim myfrm As New frmNcrLog
                myfrm.ShowDialog(Me)
                myfrm.Dispose()
                ShowLogWindowFlag = False


                btnNcrLog.Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "## Load / Close ##"
    Private Sub ucClose()
        ClosePhoneBook()
        If Not IsNothing(mySndSnd) Then
            mySndSnd.Dispose()
            mySndSnd = Nothing
        End If
    End Sub

    Private Sub ucVsdrNet_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ucClose()
        ' The timer is not disposed with the control: stopped, it opens no window on a disposed owner.
        tmrSystem.Enabled = False
    End Sub

    Private Sub ucVsdrNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblVer.Text = String.Format("ver {0}", System.Reflection.Assembly.GetExecutingAssembly.GetName.Version)
        Dim myHost As System.Net.IPHostEntry
        myHost = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        lblLocalName.Text = myHost.HostName
        For Each ipAddr As System.Net.IPAddress In myHost.AddressList
            If ipAddr.AddressFamily = AddressFamily.InterNetwork Then
                lblLocalIP.Text = ipAddr.ToString
                Exit For
            End If
        Next
    End Sub

#End Region

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        MultiLang.LoadLangMenu()
        MultiLang.LoadLangFile()
        MultiLang.LoadLang(Me)
        LoadLangMenu()

    End Sub
End Class
