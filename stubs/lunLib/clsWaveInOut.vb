' Replacement for lunLib's clsWaveInOut (outside library): audio out. There is no sound device here, so this
' plain stand-in takes the format and the written audio and plays nothing.
Public Class clsWaveInOut
    Implements IDisposable

    Private _Format As WaveLib.WaveFormat = Nothing

    Public Sub WaveOut_Start(ByVal Format As WaveLib.WaveFormat, ByVal BufferSize As Integer, ByVal BufferCount As Integer)
        _Format = Format
    End Sub

    Public Sub WaveOut_Write(ByVal Data() As Byte)
        ' No device: the audio is dropped.
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Format = Nothing
    End Sub

End Class
