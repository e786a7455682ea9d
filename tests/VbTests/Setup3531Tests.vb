Imports MiteTec.Net
Imports lunLib

''' <summary>
''' The 3531 recorder's setup screen (frmSetup3531) against the recorder stand-in, opened as the
''' phone book opens it once the SETUP page password is accepted; each tab's jobs, and what the
''' recorder keeps in its state file.
''' </summary>
Public Class Setup3531Tests
    Implements IDisposable

    Private ReadOnly _Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vsdrSetup3531Tests")
    Private ReadOnly _Forms As New List(Of Form)
    Private _Uc As ucVsdrNet

    Public Sub New()
        IO.Directory.CreateDirectory(_Dir)
        clsAppIni.FileName = IO.Path.Combine(_Dir, "vsdrNet.ini")
        clsTxCam.StateFile = IO.Path.Combine(_Dir, "TxCam.xml")
        For Each f As String In {clsAppIni.FileName, clsTxCam.StateFile}
            IO.File.Delete(f)
        Next
        basPublic.showIP = ""
        basPublic.showPORT = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In _Forms
            frm.Dispose()
        Next
        If Not IsNothing(_Uc) Then _Uc.Dispose()
    End Sub

    Private Shared Function WaitFor(ByVal cond As Func(Of Boolean)) As Boolean
        Dim st As Date = Now
        Do Until cond()
            If Now.Subtract(st).TotalSeconds > 10 Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Connects the viewer to the 3531 stand-in and opens the setup screen.</summary>
    Private Function OpenSetup(Optional ByVal Edit As Action(Of clsTxCamState) = Nothing) As frmSetup3531
        Dim st As clsTxCamState = clsTxCamState.Load(clsTxCam.StateFile)
        If Not IsNothing(Edit) Then Edit(st)
        st.Save(clsTxCam.StateFile)
        Dim host As New Form
        _Uc = New ucVsdrNet
        host.Controls.Add(_Uc)
        _Forms.Add(host)
        host.Show()
        _Uc.btn_MouseUp(_Uc.btnConnect, Nothing)
        Dim pb As frmPhoneBook = CType(GetType(ucVsdrNet).GetProperty("_PhoneBook", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(_Uc, Nothing), frmPhoneBook)
        pb.txtIP.Text = "127.0.0.1:34000"
        pb.btnConnect.PerformClick()
        Assert.True(WaitFor(Function() _Uc.lblVsdrInfo.Text.Contains("Successful connection")))
        Dim frm As New frmSetup3531
        _Forms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Saved() As clsTxCamState
        Return clsTxCamState.Load(clsTxCam.StateFile)
    End Function

    Private Shared Function Calls(ByVal frm As frmSetup3531, ByVal Name As String, ParamArray args() As Object) As Object
        Return GetType(frmSetup3531).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, args)
    End Function

    <Fact>
    Public Sub Open_ListsChannels_AndShowsTheFirst()
        Dim frm As frmSetup3531 = OpenSetup()
        Assert.Equal(16, frm.lstCam.Items.Count)
        Assert.Equal("CH01", frm.lstCam.Items(0))
        Assert.Equal(0, frm.lstCam.SelectedIndex)
        Assert.Equal("CH01", frm.txtCamName.Text)
        If Environment.GetEnvironmentVariable("SHOT") <> "" Then
            Process.Start("import", "-window root /tmp/s5/open.png").WaitForExit()
        End If
    End Sub
End Class
