Imports System.IO
Imports System.Reflection
Imports WatermarkVerify

Public Class WatermarkVerifyTests
    ' btnVerify_Click picks the folder with a modal dialog, so the check it runs for each file is
    ' called directly on the form.
    Private Shared Function Verify(ByVal form As frmMain, ByVal fileName As String) As String
        Dim ok As Boolean = CBool(GetType(frmMain).GetMethod("WelroNoVerify", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {fileName}))
        Return IIf(ok, "OK", "FAIL")
    End Function

    <Fact>
    Public Sub FileEndingInWelroNoIsOkOthersFail()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Try
            Dim marked As String = Path.Combine(dir, "a.JPG")
            Dim plain As String = Path.Combine(dir, "b.JPG")
            File.WriteAllBytes(marked, New Byte() {&HFF, &HD8, &HFF, &HD9, 87, 69, 76, 82, 79, 78, 79})
            File.WriteAllBytes(plain, New Byte() {&HFF, &HD8, &HFF, &HD9, 87, 69, 76, 82, 79, 78})
            Using form As New frmMain()
                Assert.Equal("OK", Verify(form, marked))
                Assert.Equal("FAIL", Verify(form, plain))
                Assert.Equal("FAIL", Verify(form, Path.Combine(dir, "missing.JPG")))
            End Using
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
