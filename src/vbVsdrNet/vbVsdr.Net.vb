' The main form reads settings from a ViewCmd.TXT file beside the executable and from command-line
' switches, applies them to the hosted ucVsdrNet control, then connects it. Load order matters:
' ReadViewCmd, then ReadCmdLine, which decides full-screen mode, then window style, logo, flags
' and Connect. Closing can start from the control's close event or from the form. The shared
' _IsFormClosing flag makes FormClosing call ExitVSDR at most once, and skips the call when the
' control asked to close.
Imports MiteTec.Net

Public Class frmMain
    Private _WinFullMode As Boolean = False
    Private _IsFormClosing As Boolean = False
    Private _EJLOG As Boolean = False
    Private _LogoType As String = ""
    '------------------------------------------------------------------------------
    Sub New()
        '這項呼叫為 Windows 表單設計工具所需要。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。
        lunLib.clsPlateform.CopyDLL()
 
    End Sub

    Private Sub myUcVsdrNet__EvnClose(ByVal sender As MiteTec.Net.ucVsdrNet) Handles myUcVsdrNet._EvnClose
        '發生關閉要求事情，關閉本程式
        _IsFormClosing = True
        Me.Close()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the control raised the close, the flag is already set, so ExitVSDR is not called
        ' back on it.
        If _IsFormClosing = False Then
            _IsFormClosing = True
            Me.myUcVsdrNet.ExitVSDR()
        End If

    End Sub
    ''' <summary> 設定Logo的類型
    ''' </summary>
    Private Sub SetLogoType()
        Dim s As String
        ' The match ignores case and surrounding spaces, so " eyesee " selects CalneLia.
        s = _LogoType.Trim.ToUpper
        ' Any other value leaves the logo type set in the designer, NoLogo.
        If s = "TXLOGO" Then
            Me.myUcVsdrNet.LogoType = ucVsdrNet.enumLogoType.TXLOGO
        ElseIf s = "VSLOGO" Then
            Me.myUcVsdrNet.LogoType = ucVsdrNet.enumLogoType.VSLOGO
        ElseIf s = "EYESEE" Then
            Me.myUcVsdrNet.LogoType = ucVsdrNet.enumLogoType.CalneLia
        End If
    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadViewCmd()
        ReadCmdLine()
        '-----------------------------------------------
        If _WinFullMode = True Then
            ' Full mode is set only by ReadCmdLine when both an IP and a non-zero port are
            ' present.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized

        End If
        '--------------------------------------------
        SetLogoType()
        Me.myUcVsdrNet.EJLOG = _EJLOG
        Me.myUcVsdrNet.FullMode = _WinFullMode

        '自動連線模式
        Me.myUcVsdrNet.Connect()
    End Sub
    ''' <summary>讀取操作者輸入的視窗顯示命令
    ''' </summary>
    Private Sub ReadViewCmd()
        Dim FullPath As String
        ' Path.Combine adds no second backslash when StartupPath already ends in one, as at a drive root.
        FullPath = System.IO.Path.Combine(Application.StartupPath, "ViewCmd.TXT")
        If My.Computer.FileSystem.FileExists(FullPath) = True Then
            Dim fileCMD As String
            fileCMD = My.Computer.FileSystem.ReadAllText(FullPath)
            If Not (String.IsNullOrEmpty(fileCMD)) Then
                ' Splitting on CR alone leaves an LF at the start of each later line; the Trim
                ' below removes it, so "/EJLOG" and "/LOGOTYPE=VSLOGO" on separate CRLF lines are
                ' both read.
                Dim allLine As String() = fileCMD.Split(ControlChars.Cr)
                Dim i As Integer
                Dim oneCMD As String()
                If allLine.Length > 0 Then
                    For i = 0 To allLine.Length - 1
                        ' The line is upper-cased before splitting, so the logo value arrives
                        ' upper-case; text after a second "=" is dropped.
                        oneCMD = allLine(i).Trim().ToUpper().Split("="c)
                        ' Tabs and line breaks are stripped from anywhere in the key, not only its
                        ' ends.
                        oneCMD(0) = oneCMD(0).Replace(ControlChars.Tab, "")
                        oneCMD(0) = oneCMD(0).Replace(ControlChars.CrLf, "")
                        oneCMD(0) = oneCMD(0).Replace(ControlChars.Cr, "")
                        oneCMD(0) = oneCMD(0).Replace(ControlChars.Lf, "")
                        oneCMD(0) = oneCMD(0).Trim

                        Select Case oneCMD(0)
                            ' The key alone turns logging on; any value after "=" is ignored.
                            Case "/EJLOG"
                                Me._EJLOG = True
                            Case "/LOGOTYPE"
                                If oneCMD.Length > 1 Then
                                    Me._LogoType = oneCMD(1)

                                End If
                            Case Else
                        End Select
                    Next

                End If
            End If

        End If
    End Sub
    '讀取操作者輸入的命令
    Private Sub ReadCmdLine()
        If My.Application.CommandLineArgs.Count > 0 Then
            For Each s As String In My.Application.CommandLineArgs
                Console.WriteLine("s={0}", s)
                s = s.ToUpper()

                ' Only arguments with exactly one "=" are used; "/IP" or "/IP=a=b" is skipped.
                Dim ArrStr() As String = Split(s, "=")
                If ArrStr.Length = 2 Then
                    Select Case ArrStr(0)
                        Case "/IP"
                            Me.myUcVsdrNet.IPAddres = ArrStr(1)

                        Case "/PORT"
                            ' CInt throws on non-numeric text such as "/PORT=abc".
                            Me.myUcVsdrNet.IPPort = CInt(ArrStr(1))

                        Case "/PID"
                            Me.myUcVsdrNet.APP_PID = CInt(ArrStr(1))

                        Case "/ATMID"
                            Me.myUcVsdrNet.AtmId = ArrStr(1)

                        Case "/ATMNAME"
                            Me.myUcVsdrNet.AtmName = ArrStr(1)

                        Case Else
                    End Select
                End If
            Next
            ' For example, "/IP=host /PORT=9000" turns full mode on, while an IP with no port
            ' leaves the window normal.
            If Me.myUcVsdrNet.IPAddres <> "" AndAlso Me.myUcVsdrNet.IPPort <> 0 Then
                Me._WinFullMode = True
            End If

        End If
    End Sub
End Class
