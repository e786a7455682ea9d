' Replacement for lunLib's clsPlateform (outside library): the operating system the program runs on, and
' CopyDLL, which puts the native libraries for this process's bitness (from the x86 or x64 folder beside
' the program) next to the program.
Public Class clsPlateform

    Public Enum Platforms
        Windows
        Linux
        Mac
    End Enum

    Public Shared ReadOnly Property Platform() As Platforms
        Get
            Select Case Environment.OSVersion.Platform
                Case PlatformID.Unix
                    ' Mono reports macOS as Unix too; only macOS has /System/Library.
                    If Directory.Exists("/System/Library") Then Return Platforms.Mac
                    Return Platforms.Linux
                Case PlatformID.MacOSX
                    Return Platforms.Mac
                Case Else
                    Return Platforms.Windows
            End Select
        End Get
    End Property

    Public Shared Sub CopyDLL()
        Dim srcDir As String = Path.Combine(Application.StartupPath, If(IntPtr.Size = 8, "x64", "x86"))
        If Not Directory.Exists(srcDir) Then Exit Sub
        For Each src As String In Directory.GetFiles(srcDir, "*.dll")
            Dim dst As String = Path.Combine(Application.StartupPath, Path.GetFileName(src))
            If Not File.Exists(dst) OrElse File.GetLastWriteTimeUtc(dst) <> File.GetLastWriteTimeUtc(src) Then
                File.Copy(src, dst, True)
            End If
        Next
    End Sub

End Class
