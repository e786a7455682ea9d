' Replacement for lunLib's clsBkInfo (outside library): the recorder type id handed to a new clsTxCam.
Public Class clsBkInfo

    Public Enum enumTypeID
        NoDefine
    End Enum

End Class
