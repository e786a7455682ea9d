' Shows and edits the IR-cut settings of one camera channel, using the channel info held by
' my3531. The caller picks the channel through the ShowDialog overload. On load, the form first
' fills the mode combo from the channel's supported-mode bit flags and sets control visibility and
' the delay range. It then copies the channel's current values into the controls. If my3531 is
' missing or disconnected, or no channel was given, the controls keep their designer defaults.
Imports System.Windows.Forms
Imports lunLib.clsTxCam


Public Class frmIrSchedule
    ''' <summary>
    ''' Each value is a single bit so it can be tested against the channel's supported_mode mask;
    ''' for example, mask 5 means lightsensor plus Schedule.
    ''' </summary>
    Public Enum enum_IrSc_SupportedMode As Byte
        lightsensor = 1
        YDC = 2
        Schedule = 4
        External = 8
    End Enum
    ''' <summary>
    ''' Wraps one supported mode as a combo item: ToString gives the enum name to display, and
    ''' irsc_mode maps it back to enum_irsc_mode.
    ''' </summary>
    Public Class clsIrSc_SupportedMode
        Public _IrSc_SupportedMode As enum_IrSc_SupportedMode
        Public Sub New(ByVal IrSc_SupportedMode As enum_IrSc_SupportedMode)
            _IrSc_SupportedMode = IrSc_SupportedMode

        End Sub
        Public Overrides Function ToString() As String
            Return _IrSc_SupportedMode.ToString
        End Function
        ''' <summary>
        ''' Any value that is not exactly one of the four flags maps to 255, the same value
        ''' UpdateValue treats as no active mode.
        ''' </summary>
        Public Function irsc_mode() As enum_irsc_mode
            Select Case _IrSc_SupportedMode
                Case enum_IrSc_SupportedMode.lightsensor : Return enum_irsc_mode.lightsensor
                Case enum_IrSc_SupportedMode.YDC : Return enum_irsc_mode.YDC
                Case enum_IrSc_SupportedMode.Schedule : Return enum_irsc_mode.Schedule
                Case enum_IrSc_SupportedMode.External : Return enum_irsc_mode.External
                Case Else : Return 255
            End Select

        End Function

    End Class
    ''' <summary>
    ''' -1 means no channel was chosen, and both loaders then exit early.
    ''' </summary>
    Dim _LastCamChNo As Integer = -1
    ''' <summary>
    ''' Sets the channel before the base ShowDialog raises Load; the inherited ShowDialog would
    ''' leave it at -1.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal LastCamChNo As Integer) As System.Windows.Forms.DialogResult
        _LastCamChNo = LastCamChNo
        Return MyBase.ShowDialog(owner)
    End Function
    ''' <summary>
    ''' Order matters because the combo must hold its items before UpdateValue sets its Text to
    ''' select one.
    ''' </summary>
    Private Sub frmIrSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitIrScSupportValue()
        UpdateValue()
    End Sub
    Private Sub InitIrScSupportValue()
        If IsNothing(my3531) = True Then Exit Sub
        If my3531.IsConnected = False Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        Dim _tp_engine_info As lunLib.clsTxCam.clsDvrChInfo
        _tp_engine_info = my3531.DvrInfo._ChInfo(_LastCamChNo)

        Dim supported_mode_cmb As clsIrSc_SupportedMode

        ' Items are added in fixed flag order, so mask 6 lists YDC and then Schedule.
        If (_tp_engine_info.supported_mode And enum_IrSc_SupportedMode.lightsensor) = enum_IrSc_SupportedMode.lightsensor Then
            supported_mode_cmb = New clsIrSc_SupportedMode(enum_IrSc_SupportedMode.lightsensor)
            cboIrScMode.Items.Add(supported_mode_cmb)
        End If
        If (_tp_engine_info.supported_mode And enum_IrSc_SupportedMode.YDC) = enum_IrSc_SupportedMode.YDC Then
            supported_mode_cmb = New clsIrSc_SupportedMode(enum_IrSc_SupportedMode.YDC)
            cboIrScMode.Items.Add(supported_mode_cmb)
        End If
        If (_tp_engine_info.supported_mode And enum_IrSc_SupportedMode.Schedule) = enum_IrSc_SupportedMode.Schedule Then
            supported_mode_cmb = New clsIrSc_SupportedMode(enum_IrSc_SupportedMode.Schedule)
            cboIrScMode.Items.Add(supported_mode_cmb)
        End If
        If (_tp_engine_info.supported_mode And enum_IrSc_SupportedMode.External) = enum_IrSc_SupportedMode.External Then
            supported_mode_cmb = New clsIrSc_SupportedMode(enum_IrSc_SupportedMode.External)
            cboIrScMode.Items.Add(supported_mode_cmb)
        End If

        ' A zero support flag hides both the label and the input for that setting.
        lbl_ir_cut_duty_cycle.Visible = (_tp_engine_info.supported_dutycycle <> 0)
        num_ir_cut_duty_cycle.Visible = (_tp_engine_info.supported_dutycycle <> 0)
        lbl_ir_cut_delay.Visible = (_tp_engine_info.supported_delaytime <> 0)
        num_ir_cut_delay.Visible = (_tp_engine_info.supported_delaytime <> 0)
        ' The range is set here, before UpdateValue assigns ir_cut_delay, because a NumericUpDown
        ' rejects values outside Minimum..Maximum.
        num_ir_cut_delay.Minimum = CDec(_tp_engine_info.ir_cut_delay_min)
        num_ir_cut_delay.Maximum = CDec(_tp_engine_info.ir_cut_delay_max)
    End Sub
    Public Sub UpdateValue()

        If IsNothing(my3531) = True Then Exit Sub
        If my3531.IsConnected = False Then Exit Sub
        If _LastCamChNo = -1 Then Exit Sub

        Dim chInfo As lunLib.clsTxCam.clsDvrChInfo
        chInfo = my3531.DvrInfo._ChInfo(_LastCamChNo)

        num_ir_cut_on.Value = chInfo.ir_cut_on
        num_ir_cut_off.Value = chInfo.ir_cut_off
        num_ir_cut_duty_cycle.Value = chInfo.ir_cut_duty_cycle
        num_ir_cut_delay.Value = chInfo.ir_cut_delay
        ' Schedule times are seconds after midnight, so 3600 shows as 01:00 today.
        dtp_ir_schedule_start_time.Value = Today.AddSeconds(chInfo.ir_schedule_start_time)
        dtp_ir_schedule_end_time.Value = Today.AddSeconds(chInfo.ir_schedule_end_time)

        If chInfo.irsc_mode = 255 Then
            cboIrScMode.Enabled = False
        Else
            cboIrScMode.Enabled = True
            ' The enum name matches the ToString of the combo item for that mode, so setting Text
            ' selects that item.
            cboIrScMode.Text = chInfo.irsc_mode.ToString
        End If
    End Sub


    Private Sub cboIrScMode_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIrScMode.SelectedValueChanged
        ' SelectedItem is Nothing when nothing is selected, and the schedule panel is then hidden.
        Dim _Selected_IrScMode As clsIrSc_SupportedMode = CType(cboIrScMode.SelectedItem, clsIrSc_SupportedMode)

        If IsNothing(_Selected_IrScMode) = False AndAlso _Selected_IrScMode.irsc_mode = enum_irsc_mode.Schedule Then
            pnlScMode.Visible = True
        Else
            pnlScMode.Visible = False
        End If


    End Sub
End Class
