' Replacement for lunLib's clsCopyDataInfo (outside library): the user actions the viewer reports to its
' host program, sent binary-serialized through clsAPI.SendCopyDataStruct.
Public Class clsCopyDataInfo

    Public Enum enumUserActionType
        [Exit]
        LoginFailed
        OpenAdminSetup
        CloseAdminSetup
        Setup3531_Show
        Setup3531_Hide
        osOpenDvrLog
        LiveViewOpen
        LiveViewClose
        PlayBackOpen
        PlayBackClose
        osCloseDvrLog
    End Enum

    <Serializable()> _
    Public Structure stUserActionInfo
        Public AtmId As String
        Public AtmName As String
        Public LogTime As DateTime
        Public LogType As enumUserActionType
    End Structure

End Class
