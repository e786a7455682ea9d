Imports MiteTec.Net
Imports lunLib

''' <summary>Helpers the VB test classes share.</summary>
Public Module TestSupport
    ''' <summary>
    ''' What a test of the program starts from, whatever the one before it left: the ini file and both
    ''' recorder stand-ins' state files in a new folder of this process named Name (returned), no
    ''' address from the command line, no host process, the default language, no window flags.
    ''' </summary>
    Public Function FreshState(ByVal Name As String) As String
        NoSound()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Name & Process.GetCurrentProcess().Id)
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        clsAppIni.FileName = IO.Path.Combine(dir, "vsdrNet.ini")
        clsTxCam.StateFile = IO.Path.Combine(dir, "TxCam.xml")
        clsVsdr.StateFile = IO.Path.Combine(dir, "Vsdr.xml")
        basPublic.showIP = ""
        basPublic.showPORT = 0
        basPublic._APP_PID = 0
        basPublic.MultiLang = New clsMultiLang
        basPublic.LastPwd = ""
        basPublic.ShowVdoWindowFlag = False
        basPublic.ShowSetupWindowFlag = False
        basPublic.ShowLogWindowFlag = False
        frmSetup3531.IsShow = False
        Return dir
    End Function

    ''' <summary>
    ''' The main screen's buttons beep (SystemSounds). With no sound card Mono plays to a device that
    ''' never finishes a sound: each beep keeps a pool thread spinning, which starves the recorder
    ''' stand-ins' timers. The test process plays to ALSA's null device instead.
    ''' </summary>
    Private Sub NoSound()
        If Environment.GetEnvironmentVariable("ALSA_CONFIG_PATH") = "" Then
            Dim conf As String = IO.Path.Combine(IO.Path.GetTempPath(), "vsdrTestsAlsa.conf")
            IO.File.WriteAllText(conf, "pcm.!default { type null }" & vbLf)
            Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", conf)
        End If
    End Sub

    ''' <summary>Runs the message loop until cond holds; False after Sec seconds.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal Sec As Double = 10) As Boolean
        Dim st As Date = Now
        Do Until cond()
            If Now.Subtract(st).TotalSeconds > Sec Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>The text of a message box (Mono's MessageBoxForm).</summary>
    Public Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function
End Module
