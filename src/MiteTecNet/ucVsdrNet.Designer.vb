Partial Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVsdrNet))
        Me.tmrSystem = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFwVer = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.pnlLocalName = New System.Windows.Forms.Panel()
        Me.lblLocalName = New System.Windows.Forms.Label()
        Me.pnlLocalIP = New System.Windows.Forms.Panel()
        Me.lblLocalIP = New System.Windows.Forms.Label()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.pnlErrInfo = New System.Windows.Forms.Panel()
        Me.lblErrInfo = New System.Windows.Forms.Label()
        Me.pnlTime = New System.Windows.Forms.Panel()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblLang = New System.Windows.Forms.Label()
        Me.cboLang = New System.Windows.Forms.ComboBox()
        Me.tlpCmd = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMakeLang = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSetup = New System.Windows.Forms.Button()
        Me.btnNcrLog = New System.Windows.Forms.Button()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnPlayBack = New System.Windows.Forms.Button()
        Me.btnLive = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblPwdErr = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlFanInfo = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.picFan1 = New System.Windows.Forms.PictureBox()
        Me.picFan0 = New System.Windows.Forms.PictureBox()
        Me.picTemper = New System.Windows.Forms.PictureBox()
        Me.lblFan1 = New System.Windows.Forms.Label()
        Me.lblFan0 = New System.Windows.Forms.Label()
        Me.lblTemper = New System.Windows.Forms.Label()
        Me.pnlScan = New System.Windows.Forms.Panel()
        Me.tlpLight = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLight31 = New System.Windows.Forms.Button()
        Me.btnLight30 = New System.Windows.Forms.Button()
        Me.btnLight29 = New System.Windows.Forms.Button()
        Me.btnLight28 = New System.Windows.Forms.Button()
        Me.btnLight27 = New System.Windows.Forms.Button()
        Me.btnLight26 = New System.Windows.Forms.Button()
        Me.btnLight25 = New System.Windows.Forms.Button()
        Me.btnLight24 = New System.Windows.Forms.Button()
        Me.btnLight23 = New System.Windows.Forms.Button()
        Me.btnLight22 = New System.Windows.Forms.Button()
        Me.btnLight21 = New System.Windows.Forms.Button()
        Me.btnLight20 = New System.Windows.Forms.Button()
        Me.btnLight19 = New System.Windows.Forms.Button()
        Me.btnLight18 = New System.Windows.Forms.Button()
        Me.btnLight17 = New System.Windows.Forms.Button()
        Me.btnLight16 = New System.Windows.Forms.Button()
        Me.lblRecTime = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.btnLight0 = New System.Windows.Forms.Button()
        Me.btnLight1 = New System.Windows.Forms.Button()
        Me.btnLight2 = New System.Windows.Forms.Button()
        Me.btnLight3 = New System.Windows.Forms.Button()
        Me.btnLight4 = New System.Windows.Forms.Button()
        Me.btnLight5 = New System.Windows.Forms.Button()
        Me.btnLight6 = New System.Windows.Forms.Button()
        Me.btnLight7 = New System.Windows.Forms.Button()
        Me.btnLight8 = New System.Windows.Forms.Button()
        Me.btnLight9 = New System.Windows.Forms.Button()
        Me.btnLight10 = New System.Windows.Forms.Button()
        Me.btnLight11 = New System.Windows.Forms.Button()
        Me.btnLight12 = New System.Windows.Forms.Button()
        Me.btnLight13 = New System.Windows.Forms.Button()
        Me.btnLight14 = New System.Windows.Forms.Button()
        Me.btnLight15 = New System.Windows.Forms.Button()
        Me.lblRecRange = New System.Windows.Forms.Label()
        Me.pgbRecRange = New System.Windows.Forms.ProgressBar()
        Me.lblTxtRec = New System.Windows.Forms.Label()
        Me.pnlAlarm = New System.Windows.Forms.Panel()
        Me.tlpAlarm = New System.Windows.Forms.TableLayoutPanel()
        Me.picAlarm31 = New System.Windows.Forms.PictureBox()
        Me.picAlarm30 = New System.Windows.Forms.PictureBox()
        Me.picAlarm29 = New System.Windows.Forms.PictureBox()
        Me.picAlarm28 = New System.Windows.Forms.PictureBox()
        Me.picAlarm27 = New System.Windows.Forms.PictureBox()
        Me.picAlarm26 = New System.Windows.Forms.PictureBox()
        Me.picAlarm25 = New System.Windows.Forms.PictureBox()
        Me.picAlarm24 = New System.Windows.Forms.PictureBox()
        Me.picAlarm23 = New System.Windows.Forms.PictureBox()
        Me.picAlarm22 = New System.Windows.Forms.PictureBox()
        Me.picAlarm21 = New System.Windows.Forms.PictureBox()
        Me.picAlarm20 = New System.Windows.Forms.PictureBox()
        Me.picAlarm19 = New System.Windows.Forms.PictureBox()
        Me.picAlarm18 = New System.Windows.Forms.PictureBox()
        Me.picAlarm17 = New System.Windows.Forms.PictureBox()
        Me.picAlarm16 = New System.Windows.Forms.PictureBox()
        Me.picTampering31 = New System.Windows.Forms.PictureBox()
        Me.picTampering30 = New System.Windows.Forms.PictureBox()
        Me.picTampering29 = New System.Windows.Forms.PictureBox()
        Me.picTampering28 = New System.Windows.Forms.PictureBox()
        Me.picTampering27 = New System.Windows.Forms.PictureBox()
        Me.picTampering26 = New System.Windows.Forms.PictureBox()
        Me.picTampering25 = New System.Windows.Forms.PictureBox()
        Me.picTampering24 = New System.Windows.Forms.PictureBox()
        Me.picTampering23 = New System.Windows.Forms.PictureBox()
        Me.picTampering22 = New System.Windows.Forms.PictureBox()
        Me.picTampering21 = New System.Windows.Forms.PictureBox()
        Me.picTampering20 = New System.Windows.Forms.PictureBox()
        Me.picTampering19 = New System.Windows.Forms.PictureBox()
        Me.picTampering18 = New System.Windows.Forms.PictureBox()
        Me.picTampering17 = New System.Windows.Forms.PictureBox()
        Me.picTampering16 = New System.Windows.Forms.PictureBox()
        Me.picVloss31 = New System.Windows.Forms.PictureBox()
        Me.picVloss30 = New System.Windows.Forms.PictureBox()
        Me.picVloss29 = New System.Windows.Forms.PictureBox()
        Me.picVloss28 = New System.Windows.Forms.PictureBox()
        Me.picVloss27 = New System.Windows.Forms.PictureBox()
        Me.picVloss26 = New System.Windows.Forms.PictureBox()
        Me.picVloss25 = New System.Windows.Forms.PictureBox()
        Me.picVloss24 = New System.Windows.Forms.PictureBox()
        Me.picVloss23 = New System.Windows.Forms.PictureBox()
        Me.picVloss22 = New System.Windows.Forms.PictureBox()
        Me.picVloss21 = New System.Windows.Forms.PictureBox()
        Me.picVloss20 = New System.Windows.Forms.PictureBox()
        Me.picVloss19 = New System.Windows.Forms.PictureBox()
        Me.picVloss17 = New System.Windows.Forms.PictureBox()
        Me.picVloss16 = New System.Windows.Forms.PictureBox()
        Me.picMotion31 = New System.Windows.Forms.PictureBox()
        Me.picMotion30 = New System.Windows.Forms.PictureBox()
        Me.picMotion29 = New System.Windows.Forms.PictureBox()
        Me.picMotion28 = New System.Windows.Forms.PictureBox()
        Me.picMotion27 = New System.Windows.Forms.PictureBox()
        Me.picMotion26 = New System.Windows.Forms.PictureBox()
        Me.picMotion25 = New System.Windows.Forms.PictureBox()
        Me.picMotion24 = New System.Windows.Forms.PictureBox()
        Me.picMotion23 = New System.Windows.Forms.PictureBox()
        Me.picMotion22 = New System.Windows.Forms.PictureBox()
        Me.picMotion21 = New System.Windows.Forms.PictureBox()
        Me.picMotion20 = New System.Windows.Forms.PictureBox()
        Me.picMotion19 = New System.Windows.Forms.PictureBox()
        Me.picMotion18 = New System.Windows.Forms.PictureBox()
        Me.picMotion17 = New System.Windows.Forms.PictureBox()
        Me.picMotion16 = New System.Windows.Forms.PictureBox()
        Me.picSensor31 = New System.Windows.Forms.PictureBox()
        Me.picSensor30 = New System.Windows.Forms.PictureBox()
        Me.picSensor29 = New System.Windows.Forms.PictureBox()
        Me.picSensor28 = New System.Windows.Forms.PictureBox()
        Me.picSensor27 = New System.Windows.Forms.PictureBox()
        Me.picSensor26 = New System.Windows.Forms.PictureBox()
        Me.picSensor25 = New System.Windows.Forms.PictureBox()
        Me.picSensor24 = New System.Windows.Forms.PictureBox()
        Me.picSensor23 = New System.Windows.Forms.PictureBox()
        Me.picSensor22 = New System.Windows.Forms.PictureBox()
        Me.picSensor21 = New System.Windows.Forms.PictureBox()
        Me.picSensor20 = New System.Windows.Forms.PictureBox()
        Me.picSensor19 = New System.Windows.Forms.PictureBox()
        Me.picSensor18 = New System.Windows.Forms.PictureBox()
        Me.picSensor17 = New System.Windows.Forms.PictureBox()
        Me.picSensor16 = New System.Windows.Forms.PictureBox()
        Me.btnAlarm31 = New System.Windows.Forms.Button()
        Me.btnAlarm30 = New System.Windows.Forms.Button()
        Me.btnAlarm29 = New System.Windows.Forms.Button()
        Me.btnAlarm28 = New System.Windows.Forms.Button()
        Me.btnAlarm27 = New System.Windows.Forms.Button()
        Me.btnAlarm26 = New System.Windows.Forms.Button()
        Me.btnAlarm25 = New System.Windows.Forms.Button()
        Me.btnAlarm24 = New System.Windows.Forms.Button()
        Me.btnAlarm23 = New System.Windows.Forms.Button()
        Me.btnAlarm22 = New System.Windows.Forms.Button()
        Me.btnAlarm21 = New System.Windows.Forms.Button()
        Me.btnAlarm20 = New System.Windows.Forms.Button()
        Me.btnAlarm19 = New System.Windows.Forms.Button()
        Me.btnAlarm18 = New System.Windows.Forms.Button()
        Me.btnAlarm17 = New System.Windows.Forms.Button()
        Me.btnAlarm16 = New System.Windows.Forms.Button()
        Me.picTampering15 = New System.Windows.Forms.PictureBox()
        Me.picTampering14 = New System.Windows.Forms.PictureBox()
        Me.picTampering13 = New System.Windows.Forms.PictureBox()
        Me.picTampering12 = New System.Windows.Forms.PictureBox()
        Me.picTampering11 = New System.Windows.Forms.PictureBox()
        Me.picTampering10 = New System.Windows.Forms.PictureBox()
        Me.picTampering9 = New System.Windows.Forms.PictureBox()
        Me.picTampering8 = New System.Windows.Forms.PictureBox()
        Me.picTampering7 = New System.Windows.Forms.PictureBox()
        Me.picTampering6 = New System.Windows.Forms.PictureBox()
        Me.picTampering5 = New System.Windows.Forms.PictureBox()
        Me.picTampering4 = New System.Windows.Forms.PictureBox()
        Me.picTampering3 = New System.Windows.Forms.PictureBox()
        Me.picTampering2 = New System.Windows.Forms.PictureBox()
        Me.picTampering1 = New System.Windows.Forms.PictureBox()
        Me.picTampering0 = New System.Windows.Forms.PictureBox()
        Me.picAlarm0 = New System.Windows.Forms.PictureBox()
        Me.picAlarm4 = New System.Windows.Forms.PictureBox()
        Me.picAlarm8 = New System.Windows.Forms.PictureBox()
        Me.picAlarm12 = New System.Windows.Forms.PictureBox()
        Me.picAlarm1 = New System.Windows.Forms.PictureBox()
        Me.picAlarm5 = New System.Windows.Forms.PictureBox()
        Me.picAlarm9 = New System.Windows.Forms.PictureBox()
        Me.picAlarm13 = New System.Windows.Forms.PictureBox()
        Me.picAlarm2 = New System.Windows.Forms.PictureBox()
        Me.picAlarm6 = New System.Windows.Forms.PictureBox()
        Me.picAlarm10 = New System.Windows.Forms.PictureBox()
        Me.picAlarm14 = New System.Windows.Forms.PictureBox()
        Me.picAlarm3 = New System.Windows.Forms.PictureBox()
        Me.picAlarm7 = New System.Windows.Forms.PictureBox()
        Me.picAlarm11 = New System.Windows.Forms.PictureBox()
        Me.picAlarm15 = New System.Windows.Forms.PictureBox()
        Me.btnAlarm0 = New System.Windows.Forms.Button()
        Me.btnAlarm4 = New System.Windows.Forms.Button()
        Me.btnAlarm8 = New System.Windows.Forms.Button()
        Me.btnAlarm12 = New System.Windows.Forms.Button()
        Me.btnAlarm1 = New System.Windows.Forms.Button()
        Me.btnAlarm5 = New System.Windows.Forms.Button()
        Me.btnAlarm9 = New System.Windows.Forms.Button()
        Me.btnAlarm13 = New System.Windows.Forms.Button()
        Me.btnAlarm2 = New System.Windows.Forms.Button()
        Me.btnAlarm6 = New System.Windows.Forms.Button()
        Me.btnAlarm10 = New System.Windows.Forms.Button()
        Me.btnAlarm14 = New System.Windows.Forms.Button()
        Me.btnAlarm3 = New System.Windows.Forms.Button()
        Me.btnAlarm7 = New System.Windows.Forms.Button()
        Me.btnAlarm11 = New System.Windows.Forms.Button()
        Me.btnAlarm15 = New System.Windows.Forms.Button()
        Me.picSensor0 = New System.Windows.Forms.PictureBox()
        Me.picMotion0 = New System.Windows.Forms.PictureBox()
        Me.picVloss0 = New System.Windows.Forms.PictureBox()
        Me.picSensor4 = New System.Windows.Forms.PictureBox()
        Me.picMotion4 = New System.Windows.Forms.PictureBox()
        Me.picVloss4 = New System.Windows.Forms.PictureBox()
        Me.picSensor8 = New System.Windows.Forms.PictureBox()
        Me.picMotion8 = New System.Windows.Forms.PictureBox()
        Me.picVloss8 = New System.Windows.Forms.PictureBox()
        Me.picSensor12 = New System.Windows.Forms.PictureBox()
        Me.picVloss12 = New System.Windows.Forms.PictureBox()
        Me.picMotion12 = New System.Windows.Forms.PictureBox()
        Me.picSensor1 = New System.Windows.Forms.PictureBox()
        Me.picMotion1 = New System.Windows.Forms.PictureBox()
        Me.picVloss1 = New System.Windows.Forms.PictureBox()
        Me.picSensor5 = New System.Windows.Forms.PictureBox()
        Me.picMotion5 = New System.Windows.Forms.PictureBox()
        Me.picVloss5 = New System.Windows.Forms.PictureBox()
        Me.picSensor9 = New System.Windows.Forms.PictureBox()
        Me.picMotion9 = New System.Windows.Forms.PictureBox()
        Me.picVloss9 = New System.Windows.Forms.PictureBox()
        Me.picSensor13 = New System.Windows.Forms.PictureBox()
        Me.picMotion13 = New System.Windows.Forms.PictureBox()
        Me.picVloss13 = New System.Windows.Forms.PictureBox()
        Me.picSensor2 = New System.Windows.Forms.PictureBox()
        Me.picMotion2 = New System.Windows.Forms.PictureBox()
        Me.picVloss2 = New System.Windows.Forms.PictureBox()
        Me.picSensor6 = New System.Windows.Forms.PictureBox()
        Me.picMotion6 = New System.Windows.Forms.PictureBox()
        Me.picVloss6 = New System.Windows.Forms.PictureBox()
        Me.picSensor10 = New System.Windows.Forms.PictureBox()
        Me.picMotion10 = New System.Windows.Forms.PictureBox()
        Me.picVloss10 = New System.Windows.Forms.PictureBox()
        Me.picSensor14 = New System.Windows.Forms.PictureBox()
        Me.picMotion14 = New System.Windows.Forms.PictureBox()
        Me.picVloss14 = New System.Windows.Forms.PictureBox()
        Me.picSensor3 = New System.Windows.Forms.PictureBox()
        Me.picMotion3 = New System.Windows.Forms.PictureBox()
        Me.picVloss3 = New System.Windows.Forms.PictureBox()
        Me.picSensor7 = New System.Windows.Forms.PictureBox()
        Me.picMotion7 = New System.Windows.Forms.PictureBox()
        Me.picVloss7 = New System.Windows.Forms.PictureBox()
        Me.picSensor11 = New System.Windows.Forms.PictureBox()
        Me.picMotion11 = New System.Windows.Forms.PictureBox()
        Me.picVloss11 = New System.Windows.Forms.PictureBox()
        Me.picSensor15 = New System.Windows.Forms.PictureBox()
        Me.picMotion15 = New System.Windows.Forms.PictureBox()
        Me.picVloss15 = New System.Windows.Forms.PictureBox()
        Me.picVloss18 = New System.Windows.Forms.PictureBox()
        Me.pnlHdd = New System.Windows.Forms.Panel()
        Me.tlpHdd = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHddPercent1 = New System.Windows.Forms.Label()
        Me.lblHddState1 = New System.Windows.Forms.Label()
        Me.lblHddName1 = New System.Windows.Forms.Label()
        Me.lblHddUse1 = New System.Windows.Forms.Label()
        Me.lblHddSize1 = New System.Windows.Forms.Label()
        Me.lblHddPercent0 = New System.Windows.Forms.Label()
        Me.lblHddState0 = New System.Windows.Forms.Label()
        Me.lblHddName0 = New System.Windows.Forms.Label()
        Me.lblHddUse0 = New System.Windows.Forms.Label()
        Me.lblHddSize0 = New System.Windows.Forms.Label()
        Me.lblMsg4 = New System.Windows.Forms.Label()
        Me.pgbHddSpace0 = New System.Windows.Forms.ProgressBar()
        Me.lblMsg3 = New System.Windows.Forms.Label()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.lblMsg0 = New System.Windows.Forms.Label()
        Me.pgbHddSpace1 = New System.Windows.Forms.ProgressBar()
        Me.lblHddId0 = New System.Windows.Forms.Label()
        Me.lblHddId1 = New System.Windows.Forms.Label()
        Me.lblMsg5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tlpDoc = New System.Windows.Forms.TableLayoutPanel()
        Me.picCntState = New System.Windows.Forms.PictureBox()
        Me.lblVsdrInfo = New System.Windows.Forms.Label()
        Me.tlpMain.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLocalName.SuspendLayout()
        Me.pnlLocalIP.SuspendLayout()
        Me.pnlErrInfo.SuspendLayout()
        Me.pnlTime.SuspendLayout()
        Me.tlpCmd.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlFanInfo.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.picFan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFan0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTemper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlScan.SuspendLayout()
        Me.tlpLight.SuspendLayout()
        Me.pnlAlarm.SuspendLayout()
        Me.tlpAlarm.SuspendLayout()
        CType(Me.picAlarm31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTampering0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSensor15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMotion15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVloss18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHdd.SuspendLayout()
        Me.tlpHdd.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpDoc.SuspendLayout()
        CType(Me.picCntState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrSystem
        '
        Me.tmrSystem.Enabled = True
        Me.tmrSystem.Interval = 1000
        '
        'tlpMain
        '
        Me.tlpMain.BackgroundImage = My.Resources.Resources.main
        Me.tlpMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpMain.ColumnCount = 8
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.375!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.375!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.25!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.375!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.875!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.875!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.875!))
        Me.tlpMain.Controls.Add(Me.lblFwVer, 1, 18)
        Me.tlpMain.Controls.Add(Me.picLogo, 5, 2)
        Me.tlpMain.Controls.Add(Me.pnlLocalName, 6, 0)
        Me.tlpMain.Controls.Add(Me.pnlLocalIP, 7, 0)
        Me.tlpMain.Controls.Add(Me.lblVer, 7, 1)
        Me.tlpMain.Controls.Add(Me.pnlErrInfo, 3, 0)
        Me.tlpMain.Controls.Add(Me.pnlTime, 6, 18)
        Me.tlpMain.Controls.Add(Me.lblLang, 1, 14)
        Me.tlpMain.Controls.Add(Me.cboLang, 1, 15)
        Me.tlpMain.Controls.Add(Me.tlpCmd, 1, 4)
        Me.tlpMain.Controls.Add(Me.Panel1, 1, 17)
        Me.tlpMain.Controls.Add(Me.TableLayoutPanel1, 4, 5)
        Me.tlpMain.Controls.Add(Me.PictureBox1, 3, 3)
        Me.tlpMain.Controls.Add(Me.tlpDoc, 3, 18)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 19
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.069244!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.560588!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.816695!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.951625!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.925696!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.434871!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.341184!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 2.717436!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(1024, 768)
        Me.tlpMain.TabIndex = 1
        '
        'lblFwVer
        '
        Me.lblFwVer.AutoSize = True
        Me.lblFwVer.BackColor = System.Drawing.Color.Transparent
        Me.lblFwVer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFwVer.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblFwVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.lblFwVer.Location = New System.Drawing.Point(17, 734)
        Me.lblFwVer.Name = "lblFwVer"
        Me.lblFwVer.Size = New System.Drawing.Size(168, 14)
        Me.lblFwVer.TabIndex = 116
        Me.lblFwVer.Text = "fw: 0.0.0.0"
        Me.lblFwVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Black
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picLogo.Location = New System.Drawing.Point(473, 68)
        Me.picLogo.Margin = New System.Windows.Forms.Padding(10)
        Me.picLogo.Name = "picLogo"
        Me.tlpMain.SetRowSpan(Me.picLogo, 2)
        Me.picLogo.Size = New System.Drawing.Size(275, 100)
        Me.picLogo.TabIndex = 5
        Me.picLogo.TabStop = False
        '
        'pnlLocalName
        '
        Me.pnlLocalName.BackgroundImage = My.Resources.Resources.bkColor2
        Me.pnlLocalName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLocalName.Controls.Add(Me.lblLocalName)
        Me.pnlLocalName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLocalName.Location = New System.Drawing.Point(760, 2)
        Me.pnlLocalName.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlLocalName.Name = "pnlLocalName"
        Me.pnlLocalName.Size = New System.Drawing.Size(158, 27)
        Me.pnlLocalName.TabIndex = 11
        '
        'lblLocalName
        '
        Me.lblLocalName.BackColor = System.Drawing.Color.Transparent
        Me.lblLocalName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLocalName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalName.ForeColor = System.Drawing.Color.White
        Me.lblLocalName.Location = New System.Drawing.Point(0, 0)
        Me.lblLocalName.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLocalName.Name = "lblLocalName"
        Me.lblLocalName.Size = New System.Drawing.Size(158, 27)
        Me.lblLocalName.TabIndex = 8
        Me.lblLocalName.Text = "pc name"
        Me.lblLocalName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLocalIP
        '
        Me.pnlLocalIP.BackgroundImage = My.Resources.Resources.bkColor2
        Me.pnlLocalIP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLocalIP.Controls.Add(Me.lblLocalIP)
        Me.pnlLocalIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLocalIP.Location = New System.Drawing.Point(922, 2)
        Me.pnlLocalIP.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlLocalIP.Name = "pnlLocalIP"
        Me.pnlLocalIP.Size = New System.Drawing.Size(100, 27)
        Me.pnlLocalIP.TabIndex = 12
        '
        'lblLocalIP
        '
        Me.lblLocalIP.BackColor = System.Drawing.Color.Transparent
        Me.lblLocalIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLocalIP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalIP.ForeColor = System.Drawing.Color.White
        Me.lblLocalIP.Location = New System.Drawing.Point(0, 0)
        Me.lblLocalIP.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLocalIP.Name = "lblLocalIP"
        Me.lblLocalIP.Size = New System.Drawing.Size(100, 27)
        Me.lblLocalIP.TabIndex = 9
        Me.lblLocalIP.Text = "127.0.0.1"
        Me.lblLocalIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVer
        '
        Me.lblVer.BackColor = System.Drawing.Color.Transparent
        Me.lblVer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVer.Location = New System.Drawing.Point(923, 34)
        Me.lblVer.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(98, 21)
        Me.lblVer.TabIndex = 13
        Me.lblVer.Text = "ver"
        Me.lblVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlErrInfo
        '
        Me.pnlErrInfo.BackgroundImage = My.Resources.Resources.bkColor2
        Me.pnlErrInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpMain.SetColumnSpan(Me.pnlErrInfo, 3)
        Me.pnlErrInfo.Controls.Add(Me.lblErrInfo)
        Me.pnlErrInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlErrInfo.Location = New System.Drawing.Point(214, 2)
        Me.pnlErrInfo.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlErrInfo.Name = "pnlErrInfo"
        Me.pnlErrInfo.Size = New System.Drawing.Size(542, 27)
        Me.pnlErrInfo.TabIndex = 14
        '
        'lblErrInfo
        '
        Me.lblErrInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblErrInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblErrInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrInfo.ForeColor = System.Drawing.Color.White
        Me.lblErrInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblErrInfo.Margin = New System.Windows.Forms.Padding(3)
        Me.lblErrInfo.Name = "lblErrInfo"
        Me.lblErrInfo.Size = New System.Drawing.Size(542, 27)
        Me.lblErrInfo.TabIndex = 11
        Me.lblErrInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTime
        '
        Me.pnlTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.pnlTime.BackgroundImage = My.Resources.Resources.bkColor2
        Me.pnlTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpMain.SetColumnSpan(Me.pnlTime, 2)
        Me.pnlTime.Controls.Add(Me.lblTime)
        Me.pnlTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTime.Location = New System.Drawing.Point(761, 737)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(260, 28)
        Me.pnlTime.TabIndex = 15
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.lblTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.White
        Me.lblTime.Location = New System.Drawing.Point(0, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(260, 28)
        Me.lblTime.TabIndex = 0
        Me.lblTime.Text = "2011/11/26 08:30:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLang
        '
        Me.lblLang.BackColor = System.Drawing.Color.Transparent
        Me.lblLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLang.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLang.Location = New System.Drawing.Point(17, 548)
        Me.lblLang.Name = "lblLang"
        Me.lblLang.Size = New System.Drawing.Size(168, 37)
        Me.lblLang.TabIndex = 19
        Me.lblLang.Text = "Language"
        Me.lblLang.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboLang
        '
        Me.cboLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLang.FormattingEnabled = True
        Me.cboLang.Location = New System.Drawing.Point(39, 588)
        Me.cboLang.Margin = New System.Windows.Forms.Padding(25, 3, 25, 3)
        Me.cboLang.Name = "cboLang"
        Me.cboLang.Size = New System.Drawing.Size(124, 24)
        Me.cboLang.TabIndex = 20
        '
        'tlpCmd
        '
        Me.tlpCmd.BackColor = System.Drawing.Color.Transparent
        Me.tlpCmd.ColumnCount = 1
        Me.tlpCmd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCmd.Controls.Add(Me.btnMakeLang, 0, 9)
        Me.tlpCmd.Controls.Add(Me.btnExit, 0, 5)
        Me.tlpCmd.Controls.Add(Me.btnSetup, 0, 4)
        Me.tlpCmd.Controls.Add(Me.btnNcrLog, 0, 3)
        Me.tlpCmd.Controls.Add(Me.btnConnect, 0, 0)
        Me.tlpCmd.Controls.Add(Me.btnPlayBack, 0, 2)
        Me.tlpCmd.Controls.Add(Me.btnLive, 0, 1)
        Me.tlpCmd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCmd.Location = New System.Drawing.Point(14, 178)
        Me.tlpCmd.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpCmd.Name = "tlpCmd"
        Me.tlpCmd.RowCount = 10
        Me.tlpMain.SetRowSpan(Me.tlpCmd, 10)
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCmd.Size = New System.Drawing.Size(174, 370)
        Me.tlpCmd.TabIndex = 23
        '
        'btnMakeLang
        '
        Me.btnMakeLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMakeLang.Location = New System.Drawing.Point(3, 336)
        Me.btnMakeLang.Name = "btnMakeLang"
        Me.btnMakeLang.Size = New System.Drawing.Size(168, 31)
        Me.btnMakeLang.TabIndex = 18
        Me.btnMakeLang.Text = "製作多國語言檔表單"
        Me.btnMakeLang.UseVisualStyleBackColor = True
        Me.btnMakeLang.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackgroundImage = CType(resources.GetObject("btnExit.BackgroundImage"), System.Drawing.Image)
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(3, 188)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(168, 31)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSetup
        '
        Me.btnSetup.BackgroundImage = My.Resources.Resources.btn_2
        Me.btnSetup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSetup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnSetup.Location = New System.Drawing.Point(3, 151)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(168, 31)
        Me.btnSetup.TabIndex = 21
        Me.btnSetup.Text = "SETUP"
        Me.btnSetup.UseVisualStyleBackColor = True
        '
        'btnNcrLog
        '
        Me.btnNcrLog.BackgroundImage = My.Resources.Resources.btn_2
        Me.btnNcrLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNcrLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNcrLog.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnNcrLog.Location = New System.Drawing.Point(3, 114)
        Me.btnNcrLog.Name = "btnNcrLog"
        Me.btnNcrLog.Size = New System.Drawing.Size(168, 31)
        Me.btnNcrLog.TabIndex = 22
        Me.btnNcrLog.Text = "NCR LOG"
        Me.btnNcrLog.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.BackgroundImage = CType(resources.GetObject("btnConnect.BackgroundImage"), System.Drawing.Image)
        Me.btnConnect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnConnect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConnect.Location = New System.Drawing.Point(3, 3)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(168, 31)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "CONNECT"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnPlayBack
        '
        Me.btnPlayBack.BackgroundImage = CType(resources.GetObject("btnPlayBack.BackgroundImage"), System.Drawing.Image)
        Me.btnPlayBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPlayBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPlayBack.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlayBack.Location = New System.Drawing.Point(3, 77)
        Me.btnPlayBack.Name = "btnPlayBack"
        Me.btnPlayBack.Size = New System.Drawing.Size(168, 31)
        Me.btnPlayBack.TabIndex = 2
        Me.btnPlayBack.Text = "PLAY BACK"
        Me.btnPlayBack.UseVisualStyleBackColor = True
        '
        'btnLive
        '
        Me.btnLive.BackgroundImage = CType(resources.GetObject("btnLive.BackgroundImage"), System.Drawing.Image)
        Me.btnLive.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLive.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLive.Location = New System.Drawing.Point(3, 40)
        Me.btnLive.Name = "btnLive"
        Me.btnLive.Size = New System.Drawing.Size(168, 31)
        Me.btnLive.TabIndex = 1
        Me.btnLive.Text = "LIVE"
        Me.btnLive.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblPwdErr)
        Me.Panel1.Location = New System.Drawing.Point(17, 666)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(168, 65)
        Me.Panel1.TabIndex = 24
        Me.Panel1.Visible = False
        '
        'lblPwdErr
        '
        Me.lblPwdErr.AutoSize = True
        Me.lblPwdErr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPwdErr.Location = New System.Drawing.Point(3, 0)
        Me.lblPwdErr.Name = "lblPwdErr"
        Me.lblPwdErr.Size = New System.Drawing.Size(55, 14)
        Me.lblPwdErr.TabIndex = 0
        Me.lblPwdErr.Text = "密碼錯誤"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.tlpMain.SetColumnSpan(Me.TableLayoutPanel1, 3)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pnlFanInfo, 0, 21)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlScan, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlAlarm, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlHdd, 0, 17)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(306, 215)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 25
        Me.tlpMain.SetRowSpan(Me.TableLayoutPanel1, 13)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(614, 519)
        Me.TableLayoutPanel1.TabIndex = 25
        '
        'pnlFanInfo
        '
        Me.pnlFanInfo.BackColor = System.Drawing.Color.Gray
        Me.pnlFanInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFanInfo.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlFanInfo.Dock = System.Windows.Forms.DockStyle.Fill
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
