' Replacement for lunLib's clsOSK (outside library): starts the on-screen keyboard (OSK) unless it runs.
Public Class clsOSK

    Public Shared Sub StartOsk()
        If Process.GetProcessesByName("OSK").Length > 0 Then Exit Sub
        Try
            Process.Start("osk.exe")
        Catch ex As System.ComponentModel.Win32Exception
            ' No on-screen keyboard on this machine: the typed keyboard is used.
        End Try
    End Sub

End Class
