' Part of the recorder stand-ins (AVI export of clsTxCam and clsVsdr): writes a plain AVI file (RIFF
' 'AVI ', one video stream of Motion-JPEG frames, 'idx1' index) that common players open.
' Header counts are written when the file is closed.

Friend Class clsAviWriter
    Implements IDisposable

    Private _fs As FileStream
    Private _bw As BinaryWriter
    Private ReadOnly _Width As Integer, _Height As Integer, _Fps As Integer
    Private ReadOnly _Index As New List(Of KeyValuePair(Of Integer, Integer))
    Private _MoviPos As Long
    Private _MaxSize As Integer

    Public Sub New(ByVal FileName As String, ByVal Width As Integer, ByVal Height As Integer, ByVal Fps As Integer)
        _Width = Width
        _Height = Height
        _Fps = Fps
        _fs = File.Create(FileName)
        _bw = New BinaryWriter(_fs)
        WriteHeaders()
    End Sub

    Public ReadOnly Property Frames() As Integer
        Get
            Return _Index.Count
        End Get
    End Property

    Private Sub FourCC(ByVal s As String)
        _bw.Write(Text.Encoding.ASCII.GetBytes(s))
    End Sub

    ''' <summary>RIFF, hdrl (avih, strl: strh, strf) and the start of movi.</summary>
    Private Sub WriteHeaders()
        _fs.Position = 0
        FourCC("RIFF") : _bw.Write(0) : FourCC("AVI ")
        FourCC("LIST") : _bw.Write(4 + 8 + 56 + 12 + 8 + 56 + 8 + 40) : FourCC("hdrl")
        FourCC("avih") : _bw.Write(56)
        _bw.Write(1000000 \ _Fps) : _bw.Write(_MaxSize * _Fps) : _bw.Write(0) : _bw.Write(&H10)
        _bw.Write(_Index.Count) : _bw.Write(0) : _bw.Write(1) : _bw.Write(_MaxSize)
        _bw.Write(_Width) : _bw.Write(_Height) : _bw.Write(New Byte(15) {})
        FourCC("LIST") : _bw.Write(4 + 8 + 56 + 8 + 40) : FourCC("strl")
        FourCC("strh") : _bw.Write(56)
        FourCC("vids") : FourCC("MJPG") : _bw.Write(0) : _bw.Write(0) : _bw.Write(0)
        _bw.Write(1) : _bw.Write(_Fps) : _bw.Write(0) : _bw.Write(_Index.Count) : _bw.Write(_MaxSize) : _bw.Write(-1) : _bw.Write(0)
        _bw.Write(CShort(0)) : _bw.Write(CShort(0)) : _bw.Write(CShort(_Width)) : _bw.Write(CShort(_Height))
        FourCC("strf") : _bw.Write(40)
        _bw.Write(40) : _bw.Write(_Width) : _bw.Write(_Height) : _bw.Write(CShort(1)) : _bw.Write(CShort(24))
        FourCC("MJPG") : _bw.Write(_Width * _Height * 3) : _bw.Write(New Byte(15) {})
        FourCC("LIST") : _bw.Write(0) : _MoviPos = _fs.Position : FourCC("movi")
    End Sub

    ''' <summary>Adds one frame, stored as JPEG.</summary>
    Public Sub AddFrame(ByVal bmp As Bitmap)
        Dim ms As New MemoryStream
        bmp.Save(ms, Imaging.ImageFormat.Jpeg)
        Dim data() As Byte = ms.ToArray
        _Index.Add(New KeyValuePair(Of Integer, Integer)(CInt(_fs.Position - _MoviPos), data.Length))
        _MaxSize = Math.Max(_MaxSize, data.Length)
        FourCC("00dc") : _bw.Write(data.Length) : _bw.Write(data)
        If data.Length Mod 2 = 1 Then _bw.Write(CByte(0))
    End Sub

    ''' <summary>Writes the index and the sizes and counts, and closes the file.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If IsNothing(_fs) Then Exit Sub
        Dim MoviEnd As Long = _fs.Position
        FourCC("idx1") : _bw.Write(_Index.Count * 16)
        For Each x As KeyValuePair(Of Integer, Integer) In _Index
            FourCC("00dc") : _bw.Write(&H10) : _bw.Write(x.Key) : _bw.Write(x.Value)
        Next
        Dim FileEnd As Long = _fs.Position
        WriteHeaders()
        _fs.Position = 4 : _bw.Write(CInt(FileEnd - 8))
        _fs.Position = _MoviPos - 4 : _bw.Write(CInt(MoviEnd - _MoviPos))
        _bw.Close()
        _fs = Nothing
    End Sub
End Class
