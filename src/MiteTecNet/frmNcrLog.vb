''' <summary>
''' The VSDR recorder's NCR log window: Query asks the conditions with frmQryNcrLog (report range,
''' card number, fuzzy match) and lists the recorder's records that fit.
''' </summary>
Public Class frmNcrLog
    Inherits Form

    Public Shared IsShow As Boolean = False

    Friend lsvLog As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
    Friend WithEvents btnQry As New Button With {.Text = "Query", .Dock = DockStyle.Bottom}

    Public Sub New()
        Me.Text = "NCR Log"
        Me.ClientSize = New Size(560, 400)
        Me.StartPosition = FormStartPosition.CenterParent
        lsvLog.Columns.Add("Time", 150)
        lsvLog.Columns.Add("Card", 150)
        lsvLog.Columns.Add("Info", 240)
        Me.Controls.Add(lsvLog)
        Me.Controls.Add(btnQry)
    End Sub

    Private Sub btnQry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQry.Click
        Dim qry As New frmQryNcrLog
        If qry.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso Not IsNothing(myVsdr) Then
            lsvLog.Items.Clear()
            ' The range runs to the end of its last day; a card number matches whole, or as a part
            ' with fuzzy match.
            For Each r As lunLib.clsVsdr.stNcrLog In myVsdr.GetNcrLog(qry._StTime, qry._EndTime.AddDays(1))
                Dim card As String = qry.txtNcrCardText.Text
                If card = "" OrElse r.CardNo = card OrElse (qry.chkFuzzyComp.Checked AndAlso r.CardNo.Contains(card)) Then
                    lsvLog.Items.Add(r.LogTime.ToString("yyyy/MM/dd HH:mm:ss")).SubItems.AddRange(New String() {r.CardNo, r.Info})
                End If
            Next
        End If
        qry.Dispose()
    End Sub

    Private Sub frmNcrLog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MultiLang.LoadLang(Me)
        IsShow = True
    End Sub

    Private Sub frmNcrLog_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        IsShow = False
    End Sub
End Class
