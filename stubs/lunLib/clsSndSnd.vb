' Replacement for lunLib's clsSndSnd (outside library): the alarm sound. There is no sound device here, so
' this plain stand-in only keeps the file to play and whether it is playing.
Public Class clsSndSnd
    Implements IDisposable

    Private _WavFile As String
    Private _PlayingFile As String = Nothing

    Public Sub New(ByVal WavFile As String)
        _WavFile = WavFile
    End Sub

    ''' <summary>Plays WavFile, or the file given at New when it is "".</summary>
    Public Sub SndSnd(ByVal WavFile As String)
        _PlayingFile = If(WavFile = "", _WavFile, WavFile)
    End Sub

    Public Sub SndStop()
        _PlayingFile = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SndStop()
    End Sub

End Class
