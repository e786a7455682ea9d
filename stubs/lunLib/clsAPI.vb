' Replacement for lunLib's clsAPI (outside library). Windows' WM_COPYDATA is not to be had: SendCopyDataStruct
' drops the bytes as one file into the receiving window's folder, <temp>/lunLib.CopyData/<hWnd>/, named
' <ticks>_<wParam>_<guid>.cds; the receiving program reads (and deletes) the files of its own window handle.
Public Class clsAPI

    Public Enum enumWParam
        NcrState = 1
    End Enum

    Public Shared ReadOnly CopyDataFolder As String = Path.Combine(Path.GetTempPath(), "lunLib.CopyData")

    Public Shared Sub SendCopyDataStruct(ByVal hWnd As IntPtr, ByVal wParam As enumWParam, ByVal data() As Byte)
        Dim folder As String = Path.Combine(CopyDataFolder, hWnd.ToString)
        Directory.CreateDirectory(folder)
        Dim name As String = Path.Combine(folder, String.Format("{0:D19}_{1}_{2:N}", DateTime.Now.Ticks, CInt(wParam), Guid.NewGuid))
        ' Written under another name first, so the receiver never reads a half-written message.
        File.WriteAllBytes(name & ".tmp", data)
        File.Move(name & ".tmp", name & ".cds")
    End Sub

End Class
