''' <summary>
''' Edits one entry stored as a name and an IP/port joined by "_": PhoneValue packs and unpacks it
''' through the two text boxes, and closing the form stops the on-screen keyboard that the button
''' may have started.
''' </summary>
Public Class frmBooksEdit

    Public Property PhoneValue() As String
        Get
            Dim retVal As String = txtAddrName.Text
            ' An empty IP/port repeats the name, so "Lab" gives "Lab_Lab".
            If txtAddrIpPort.Text = "" Then
                retVal = retVal & "_" & retVal
            Else
                retVal = retVal & "_" & txtAddrIpPort.Text
            End If
            Return retVal
        End Get
        Set(ByVal value As String)
            Dim temp() As String = Split(value, "_")
            ' Values with no underscore change nothing; "a_b_c" loads "a" and "b".
            If temp.Length >= 2 Then
                txtAddrName.Text = temp(0)
                txtAddrIpPort.Text = temp(1)
            End If
        End Set
    End Property

    Private Sub btnKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyboard.Click
        lunLib.clsOSK.StartOsk()
    End Sub

    Private Sub frmBooksEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim prcs As Process() = Process.GetProcessesByName("OSK")
        ' If there are no OSK processes, or several, they are all left running.
        If prcs.Length = 1 Then
            If Not prcs(0).HasExited Then
                prcs(0).Kill()
                prcs(0).WaitForExit()
            End If
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        MultiLang.LoadLang(Me)
    End Sub
End Class
