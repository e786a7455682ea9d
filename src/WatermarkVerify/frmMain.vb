' Lets the user pick a folder and labels each top-level JPG or AVI file in it OK or FAIL,
' depending on whether the file ends with the ASCII text "WELRONO". The Verify button handler adds
' one grid row per file, with the path in column 0 and the result of WelroNoVerify in column 1.
' WelroNoVerify reads only the file's final seven bytes and returns False on any exception.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO.File

Public Class frmMain
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Watermark Verify Tools (v" + System.Windows.Forms.Application.ProductVersion() + ")"
    End Sub


    Private Sub btnVerify_Click(sender As Object, e As EventArgs) Handles btnVerify.Click

        Dim dlg As New FolderBrowserDialog
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
 
            ' The grid is cleared as soon as a folder is chosen, before checking that the folder
            ' exists, so earlier results are removed either way.
            dgvMain.Rows.Clear()


            If My.Computer.FileSystem.DirectoryExists(dlg.SelectedPath) Then
                txtPath.Text = dlg.SelectedPath

                ' Subfolders are not searched.
                Dim myFileCollection As System.Collections.ObjectModel.ReadOnlyCollection(Of [String]) = My.Computer.FileSystem.GetFiles( _
                    dlg.SelectedPath, FileIO.SearchOption.SearchTopLevelOnly, "*.JPG", "*.AVI")

                Dim fileName As String
                For Each fileName In myFileCollection
                    Dim idx As Integer
                    idx = dgvMain.Rows.Add()

                    Dim row As DataGridViewRow
                    row = dgvMain.Rows(idx)

                    row.Cells(0).Value = fileName
                    ' For example, a file whose last seven bytes are "WELRONO" shows OK, and any
                    ' other ending shows FAIL.
                    row.Cells(1).Value = IIf(WelroNoVerify(fileName), "OK", "FAIL")
                Next fileName

            End If


        End If

        dlg.Dispose()
    End Sub


    Private Function WelroNoVerify(fName As String) As Boolean

        WelroNoVerify = False

        If My.Computer.FileSystem.FileExists(fName) Then
            Try
                Dim st As FileStream = File.Open(fName, FileMode.Open, FileAccess.Read)
                ' bytes(6) holds indices 0 to 6, so exactly the last seven bytes of the file are
                ' read, the length of "WELRONO".
                Dim bytes(6) As Byte
                ' Files shorter than seven bytes make this position negative, which throws; the
                ' empty Catch then leaves the result False.
                st.Position = st.Length - 7
                st.Read(bytes, 0, bytes.Length)
                st.Close()

                Dim markId As String = Encoding.ASCII.GetString(bytes, 0, bytes.Length)

                ' The comparison is exact and case-sensitive, so a trailing "welrono" gives False.
                WelroNoVerify = (markId = "WELRONO")

            Catch ex As Exception

            End Try
        End If

    End Function

End Class
