' Temporary placeholders for the lunLib utility classes written in another branch; deleted at merge.
Public Class clsCopyDataInfo
    Public Enum enumUserActionType
        [Exit]
        LoginFailed
        LiveViewOpen
        LiveViewClose
        PlayBackOpen
        PlayBackClose
        OpenAdminSetup
        CloseAdminSetup
        Setup3531_Show
        Setup3531_Hide
        osOpenDvrLog
    End Enum
    <Serializable()> Public Structure stUserActionInfo
        Public AtmId As String, AtmName As String, LogTime As Date, LogType As enumUserActionType
    End Structure
End Class
Public Class clsSerialize
    Public Enum enumSerialType
        Binary
    End Enum
    Public Shared Function Serialize(ByVal o As Object, ByVal t As enumSerialType) As Byte()
        Return New Byte() {}
    End Function
End Class
Public Class clsAPI
    Public Enum enumWParam
        NcrState
    End Enum
    Public Shared Sub SendCopyDataStruct(ByVal hWnd As IntPtr, ByVal w As enumWParam, ByVal b() As Byte)
    End Sub
End Class
Public Class clsMultiLang
    Public Class stLang
        Public DisplayName As String = "English"
    End Class
    Public LangMenu() As stLang = {New stLang}
    Public CurrentLang As Integer
    Public Sub LoadLangMenu()
    End Sub
    Public Sub SaveLangMenu()
    End Sub
    Public Sub LoadLangFile()
    End Sub
    Public Sub LoadLang(ByVal c As Control)
    End Sub
    Public Sub ExportLangFile(ByVal l As List(Of Control))
    End Sub
End Class
Public Class clsPlateform
    Public Enum Platforms
        Windows
        Linux
    End Enum
    Public Shared Platform As Platforms = Platforms.Linux
    Public Shared Sub CopyDLL()
    End Sub
End Class
Public Class clsOSK
    Public Shared Sub StartOsk()
    End Sub
End Class
Public Class clsBkInfo
    Public Enum enumTypeID
        NoDefine
    End Enum
End Class
Public Class clsSndSnd
    Public Sub New(ByVal f As String)
    End Sub
    Public Sub SndSnd(ByVal f As String)
    End Sub
    Public Sub SndStop()
    End Sub
    Public Sub Dispose()
    End Sub
End Class
Public Class clsWaveInOut
    Public Sub WaveOut_Start(ByVal f As WaveLib.WaveFormat, ByVal a As Integer, ByVal b As Integer)
    End Sub
    Public Sub WaveOut_Write(ByVal d() As Byte)
    End Sub
    Public Sub Dispose()
    End Sub
End Class
Public Class IPTextBox
    Inherits TextBox
    Public Property IPAddr As String
End Class
Namespace Global.WaveLib
    Public Class WaveFormat
        Public Sub New(ByVal rate As Integer, ByVal bits As Integer, ByVal channels As Integer)
        End Sub
    End Class
End Namespace
