' Declares the controls and paging state of a designer-generated Windows Forms log viewer. Grid
' text columns for alarm, system and meeting logs, plus date pickers, query and previous/next
' buttons and a page label, are WithEvents fields so handler methods can bind to them with Handles
' clauses. Three integers and a log-count structure hold paging state on the form instance. The
' constructor runs InitializeComponent before any control field is used, and Dispose releases the
' component container before the base form.
Imports lunLib.clsTxCam
Imports lunLib.clsDef.enmRegistryKey
Imports System.Runtime.InteropServices
Imports system.String
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLog3531
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Seven alarm log columns, from colAlarmLogNo through colAlarmConfirmTime.
    ''' </summary>
    Friend WithEvents colAlarmLogNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlarmStTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlarmType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlarmCh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlarmText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlarmEndTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlarmConfirmTime As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Six system log columns, from colSysLogNo through colSysLogStateId.
    ''' </summary>
    Friend WithEvents colSysLogNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSysLogTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSysLogUid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSysLogEventId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSysLogActionId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSysLogStateId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pgMeetingLog As System.Windows.Forms.TabPage
    Friend WithEvents tlpMeetingLog As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvMeetingLog As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMeetingLogCurPage As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnMeetingLogQry As System.Windows.Forms.Button
    Friend WithEvents btnMeetingLogNext As System.Windows.Forms.Button
    Friend WithEvents btnMeetingLogPre As System.Windows.Forms.Button
    ''' <summary>
    ''' Start and end time pickers for the meeting log query range.
    ''' </summary>
    Friend WithEvents dtpMeetingLogEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpMeetingLogStTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents colMeetingLogNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeetingLogConferenceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeetingLogChairman As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeetingLogStTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeetingLogEndTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeetingLogTotalTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeetingLogParticipants As System.Windows.Forms.DataGridViewTextBoxColumn

    '顯示筆數(取各Grid中最多可顯示之筆數)
    Private _DisplayedRowCount As Integer = 0
    ''' <summary>
    ''' Starts at zero, like _CurLogPage, so both paging counters begin from the same empty state.
    ''' </summary>
    Private _TotDispLogPage As Integer = 0
    Private _LogCount As lunLib.clsTxCam.stDvrLogCount = New lunLib.clsTxCam.stDvrLogCount
    Private _CurLogPage As Integer = 0 '目前所顯示log的頁數

    ''' <summary>
    ''' Builds the controls through InitializeComponent; without this call every control field stays
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing, so it is checked first; it is disposed only on an
            ' explicit Dispose (disposing True), not from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
