' Sends pan-tilt-zoom commands through myVsdr from a set of buttons, with a combo box that picks
' the channel those commands target. Pressing a button sends its command with True, and releasing
' it sends the same command with False. Moving the pointer over a button only updates labPtzState.
' Every handler first checks that myVsdr exists and reports Connected, and does nothing otherwise.
' Closing by the user hides the form rather than disposing it.
Imports lunLib.clsVsdr
Public Class frmPtzCtrl
    ''' <summary>
    ''' One handler serves all fourteen buttons. It finds the pressed button by comparing the
    ''' sender's Name with each button's Name. The four direction buttons get a speed from where the
    ''' pointer sits inside the button.
    ''' </summary>
    Private Sub btnPtzCtrl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFocusFar.MouseDown, btnFocusNear.MouseDown, btnTitlUp.MouseDown, btnTitlDown.MouseDown, btnPanLeft.MouseDown, btnPanRight.MouseDown, btnZoomIn.MouseDown, btnZoomOut.MouseDown, btnIrisOpen.MouseDown, btnIrisClose.MouseDown, btnAutoFocus.MouseDown, btnAutoIris.MouseDown, btnAutoPan.MouseDown, btnOsdShow.MouseDown
        If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
            Dim btn As Button = CType(sender, Button), spd As Integer = 0
            Select Case btn.Name
                Case btnTitlUp.Name                             '上仰
                    ' Tilt-up speed grows toward the top edge. With Height 40 and e.Y 10,
                    ' (40-10)/40 gives 0.75, and times 100 gives 75. The / operator yields a
                    ' Double, which is converted to Integer on assignment, so fractional results
                    ' are rounded.
                    spd = ((btn.Height - e.Y) / btn.Height) * 100
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzUp, spd, True)
                Case btnTitlDown.Name                           '下俯
                    ' Mirrors tilt up, with speed growing toward the bottom edge: e.Y 10 of Height
                    ' 40 gives 25.
                    spd = (e.Y / btn.Height) * 100
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzDown, spd, True)
                Case btnPanLeft.Name                            '左轉
                    ' Pan-left speed grows toward the left edge: e.X 0 gives 100, and points near
                    ' the right edge give values near 0.
                    spd = ((btn.Width - e.X) / btn.Width) * 100
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzPanLeft, spd, True)
                Case btnPanRight.Name                           '"右轉"
                    ' Pan-right speed grows toward the right edge: e.X 30 of Width 40 gives 75.
                    spd = (e.X / btn.Width) * 100
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzPanRight, spd, True)
                Case btnFocusNear.Name                          '"近焦"
                    ' The buttons that are not directions leave spd at its initial 0. Only the
                    ' four direction cases above compute a speed.
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzFocusNear, spd, True)
                Case btnFocusFar.Name                           '"遠焦"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzFocusFar, spd, True)
                Case btnZoomIn.Name                             '"廣角"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzZoomIn, spd, True)
                Case btnZoomOut.Name                            '"遠攝"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzZoomOut, spd, True)
                Case btnIrisOpen.Name                           '"光全開"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzIrisOpen, spd, True)
                Case btnIrisClose.Name                          '"光全閉"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzIrisClose, spd, True)
                Case btnAutoFocus.Name
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzAutoFocus, spd, True)
                Case btnAutoIris.Name
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzAutoIris, spd, True)
                Case btnAutoPan.Name
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzAutoPan, spd, True)
                Case btnOsdShow.Name
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzOsdShow, spd, True)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Releasing a button sends the command that was pressed, with False and speed 0, so each held
    ''' action is paired with a release. Only twelve cases exist here: AutoPan and OsdShow send
    ''' nothing on release, so for them the press is the only command.
    ''' </summary>
    Private Sub btnPtzCtrl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFocusFar.MouseUp, btnFocusNear.MouseUp, btnTitlUp.MouseUp, btnTitlDown.MouseUp, btnPanLeft.MouseUp, btnPanRight.MouseUp, btnZoomIn.MouseUp, btnZoomOut.MouseUp, btnIrisOpen.MouseUp, btnIrisClose.MouseUp, btnAutoFocus.MouseUp, btnAutoIris.MouseUp, btnAutoPan.MouseUp, btnOsdShow.MouseUp
        ' When this guard fails at release time, no False command is sent for the earlier press.
        If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
            Dim btn As Button = CType(sender, Button), spd As Integer = 0
            Select Case btn.Name
                Case btnTitlUp.Name                     '上仰
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzUp, spd, False)
                Case btnTitlDown.Name                   '下俯
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzDown, spd, False)
                Case btnPanLeft.Name                    '左轉
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzPanLeft, spd, False)
                Case btnPanRight.Name                   '"右轉"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzPanRight, spd, False)
                Case btnFocusNear.Name                  '"近焦"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzFocusNear, spd, False)
                Case btnFocusFar.Name                   '"遠焦"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzFocusFar, spd, False)
                Case btnZoomIn.Name                     '"廣角"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzZoomIn, spd, False)
                Case btnZoomOut.Name                    '"遠攝"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzZoomOut, spd, False)
                Case btnIrisOpen.Name                   '"光全開"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzIrisOpen, spd, False)
                Case btnIrisClose.Name                  '"光全閉"
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzIrisClose, spd, False)
                Case btnAutoFocus.Name
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzAutoFocus, spd, False)
                Case btnAutoIris.Name
                    myVsdr.cmdPtzCtl(enumPtzCtrl.ptzAutoIris, spd, False)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Runs whenever the pointer moves over a button, pressed or not. It sends nothing to myVsdr.
    ''' It uses the same speed formulas as MouseDown, so the label shows the speed a press at that
    ''' point would send.
    ''' </summary>
    Private Sub btnPtzCtrl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFocusFar.MouseMove, btnFocusNear.MouseMove, btnTitlUp.MouseMove, btnTitlDown.MouseMove, btnPanLeft.MouseMove, btnPanRight.MouseMove, btnZoomIn.MouseMove, btnZoomOut.MouseMove, btnIrisOpen.MouseMove, btnIrisClose.MouseMove, btnAutoFocus.MouseMove, btnAutoIris.MouseMove, btnAutoPan.MouseMove, btnOsdShow.MouseMove
        If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
            Dim btn As Button = CType(sender, Button), spd As Integer = 0
            Select Case btn.Name
                Case btnTitlUp.Name                             '上仰
                    spd = ((btn.Height - e.Y) / btn.Height) * 100
                    ' Str puts a leading space before a non-negative number and Trim removes it,
                    ' giving text such as "Tilt Up:Speed=75".
                    labPtzState.Text = "Tilt Up:Speed=" + Trim(Str(spd))
                Case btnTitlDown.Name                           '下俯
                    spd = (e.Y / btn.Height) * 100
                    labPtzState.Text = "Tilt Down:Speed=" + Trim(Str(spd))
                Case btnPanLeft.Name                            '左轉
                    spd = ((btn.Width - e.X) / btn.Width) * 100
                    labPtzState.Text = "Pan Left:Speed=" + Trim(Str(spd))
                Case btnPanRight.Name                           '"右轉"
                    spd = (e.X / btn.Width) * 100
                    labPtzState.Text = "Pan Right:Speed=" + Trim(Str(spd))
                Case btnFocusNear.Name                          '"近焦"
                    labPtzState.Text = "Focus Near"
                Case btnFocusFar.Name                           '"遠焦"
                    labPtzState.Text = "Focus Far"
                Case btnZoomIn.Name                             '"廣角"
                    labPtzState.Text = "Zoom In"
                Case btnZoomOut.Name                            '"遠攝"
                    labPtzState.Text = "Zoom Out"
                Case btnIrisOpen.Name                           '"光全開"
                    labPtzState.Text = "Iris Open"
                Case btnIrisClose.Name                          '"光全閉"
                    labPtzState.Text = "Iris Close"
                Case btnAutoFocus.Name
                    labPtzState.Text = "Auto Focus"
                Case btnAutoIris.Name
                    labPtzState.Text = "Auto Iris"
                Case btnAutoPan.Name
                    labPtzState.Text = "Auto Pan"
                Case btnOsdShow.Name
                    labPtzState.Text = "OSD Show"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Changing the combo selection retargets later PTZ commands by sending the zero-based item
    ''' index as the channel. Nothing is sent while disconnected, so a selection made then reaches
    ''' the device only when it is changed again while connected.
    ''' </summary>
    Private Sub cboCtrlCh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCtrlCh.SelectedIndexChanged
        If Not IsNothing(myVsdr) AndAlso myVsdr.Connected Then
            ' SelectedIndex is -1 when the selection is cleared, and CByte of -1 raises an
            ' overflow. This line therefore needs an item to be selected and fewer than 256 items.
            myVsdr.cmdPtzChSelect(CByte(cboCtrlCh.SelectedIndex))
        End If
    End Sub

    ''' <summary>
    ''' Only UserClosing is intercepted. Closes from application exit, system shutdown or an owner
    ''' form pass through and close the form normally.
    ''' </summary>
    Private Sub frmPtzCtrl_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling keeps the form and its chosen channel alive so it can be shown again. Closing
        ' by the user never disposes it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the form passed in already has all its controls
        ' created.
        MultiLang.LoadLang(Me)
    End Sub
End Class
