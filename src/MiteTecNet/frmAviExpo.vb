' Form that starts, pauses and stops AVI recording on one of two global devices, my3531 or myVsdr,
' picked by the flag given to the Show overload; without that overload the flag stays False and
' my3531 is used. Show loads the output path from the connected device, and Shown hands the device
' four status labels. Closing the form stops recording and then writes the embedded AviPlayr.exe
' into the output folder. Picking a folder or an encoding pushes the setting back to the my3531
' device (or to myVsdr for the folder).
Imports lunLib

Public Class frmAviExpo
    ''' <summary>
    ''' Kept as the output path when no connected device supplies one.
    ''' </summary>
    Private _AVIPATH As String = "C:\AVIEXPO" '給預設值
    Private _IsVsdr As Boolean = False
    Public Overloads Sub Show(ByVal owner As System.Windows.Forms.IWin32Window, ByVal IsVsdr As Boolean)
        _IsVsdr = IsVsdr
        Select Case _IsVsdr
            Case False
                If Not IsNothing(my3531) Then
                    ' Only a connected device replaces the path, so otherwise the default stays.
                    If my3531.IsConnected Then Me._AVIPATH = my3531.AviOutPath
                End If
            Case True
                If Not IsNothing(myVsdr) Then
                    If myVsdr.Connected Then Me._AVIPATH = myVsdr.AviOutPath
                End If
                ' The encoding choice is only ever applied to my3531, so its controls are hidden
                ' for myVsdr.
                Me.lblCompress.Visible = False
                Me.pnlCompress.Visible = False
        End Select
        txtAviOutPath.Text = _AVIPATH
        MyBase.Show(owner)

    End Sub

    ''' <summary>
    ''' One handler serves all three buttons and tells them apart by control name.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAviPause.Click, btnAviRec.Click, btnAviClose.Click
        Dim btn As Button = sender
        Select Case btn.Name
            Case Me.btnAviRec.Name
                If _IsVsdr Then
                    If Not IsNothing(myVsdr) Then
                        ' Only a null check here; the my3531 branch also requires IsConnected.
                        myVsdr.AviRec = clsVsdr.enumAviRecState.AviRec
                    End If
                Else
                    If Not IsNothing(my3531) Then
                        If my3531.IsConnected Then
                            ' The encoding choice is locked while recording and unlocked again in
                            ' AVI_Close.
                            Me.pnlCompress.Enabled = False
                            my3531.AviRec = clsTxCam.enumAviRecState.AviRec
                        End If
                    End If
                End If
            Case Me.btnAviPause.Name
                If _IsVsdr Then
                    If Not IsNothing(myVsdr) Then
                        myVsdr.AviRec = clsVsdr.enumAviRecState.AviPause
                    End If
                Else
                    If Not IsNothing(my3531) Then
                        If my3531.IsConnected Then
                            my3531.AviRec = clsTxCam.enumAviRecState.AviPause
                        End If
                    End If
                End If
            Case Me.btnAviClose.Name
                ' Closing raises FormClosing, which calls AVI_Close, so recording is stopped there
                ' rather than here.
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Stops recording on the active device, then copies the player, even when no device exists.
    ''' </summary>
    Private Sub AVI_Close()
        If _IsVsdr Then
            If Not IsNothing(myVsdr) Then
                myVsdr.AviRec = clsVsdr.enumAviRecState.AviStop
            End If
        Else
            If Not IsNothing(my3531) Then
                If my3531.IsConnected Then
                    my3531.AviRec = clsTxCam.enumAviRecState.AviStop
                End If
            End If
            Me.pnlCompress.Enabled = True
        End If
        Me.CopyAviPlayr()

    End Sub
    Private Sub CopyAviPlayr()
        ' For my3531 the player is copied only when IV50 is selected, into an IV50 subfolder; H264
        ' skips the copy.
        If _IsVsdr OrElse rdoIV50.Checked Then
            Dim objFile As String = ""
            If _IsVsdr Then
                objFile = IO.Path.Combine(Me._AVIPATH, "AviPlayr.exe")
            Else
                objFile = IO.Path.Combine(Me._AVIPATH, "IV50\AviPlayr.exe")
            End If

            ' The folder is never created; if it is missing, nothing is written, and an existing
            ' player file is left as it is.
            If My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(objFile)) Then
                If Not My.Computer.FileSystem.FileExists(objFile) Then
                    My.Computer.FileSystem.WriteAllBytes(objFile, My.Resources.AviPlayr, False)
                End If
            End If
        End If
    End Sub
    Private Sub frmAviExpo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AVI_Close()

    End Sub
    Private Sub frmAviExpo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If _IsVsdr Then
            If Not IsNothing(myVsdr) Then
                ' The device receives these four labels to show free disk space, cameras, frames
                ' and status.
                myVsdr.SetAviStatusLbls = New Label() {lblAviHddFreeSpace, lblAviCameras, lblAviFrames, lblAviStatus}
            End If
        Else
            If Not IsNothing(my3531) Then
                If my3531.IsConnected Then my3531.SetAviStatusLbls = New Label() {lblAviHddFreeSpace, lblAviCameras, lblAviFrames, lblAviStatus}
            End If
        End If
    End Sub
    ''' <summary>
    ''' Places the form centred above rect, or below it if there is no room above. Example: rect
    ''' Top=300, Height=40, Left=100, Width=80 and form 400x200 give Y=300-200=100 and
    ''' X=100-(200-40)=-60.
    ''' </summary>
    Public Sub SetLocation(ByVal rect As Rectangle)
        Dim pos As New Point(Me.Location.X, Me.Location.Y)
        If rect.Top - Me.Height > 0 Then
            pos.Y = rect.Top - Me.Height
        Else
            pos.Y = rect.Top + rect.Height
        End If
        ' "/" divides as Double, and the result is rounded back to Integer when stored in pos.X.
        pos.X = rect.Left - ((Me.Width / 2) - (rect.Width / 2))
        Me.Location = pos
        Console.WriteLine("Me.Location={0}", Me.Location)
    End Sub

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始化動作。
        MultiLang.LoadLang(Me)

    End Sub

    Private Sub btnSelPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelPath.Click
        Dim dlg As New FolderBrowserDialog()

        ' Show the FolderBrowserDialog.
        Dim result As DialogResult = dlg.ShowDialog()
        If (result = DialogResult.OK) Then
            ' The text box and local path are updated even when the device is not connected and
            ' keeps its old path.
            Me._AVIPATH = dlg.SelectedPath
            Select Case Me._IsVsdr
                Case False
                    If Not IsNothing(my3531) Then
                        If my3531.IsConnected Then
                            my3531.AviOutPath = Me._AVIPATH
                        End If
                    End If
                Case True
                    If Not IsNothing(myVsdr) Then
                        If myVsdr.Connected Then
                            myVsdr.AviOutPath = Me._AVIPATH
                        End If
                    End If
            End Select
            txtAviOutPath.Text = _AVIPATH
        End If
        dlg.Dispose()
    End Sub

    Private Sub rdoCompress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoIV50.CheckedChanged, rdoH264.CheckedChanged
        If Not IsNothing(my3531) Then
            If my3531.IsConnected Then
                Dim rdo As RadioButton = sender
                ' Switching radios fires CheckedChanged on both of them; this check lets only the
                ' newly checked one set EncodeType.
                If rdo.Checked Then
                    Select Case rdo.Name
                        Case rdoH264.Name
                            my3531.EncodeType = clsTxCam.enumEncodeType.H264
                        Case rdoIV50.Name
                            my3531.EncodeType = clsTxCam.enumEncodeType.IV50
                    End Select
                End If
            End If
        End If
    End Sub
End Class
