' Stand-in part of the recorder SDK: a plain AVI (RIFF) file writer for the recorders' AVI export.
' Each frame is stored as a JPEG picture (Motion-JPEG, "MJPG"), so common players open the file.
' Open(path, width, height, fps), AddFrame(Bitmap) for each frame, Close writes the index and sizes.
Public Class clsAviFile
    Private _fs As FileStream = Nothing
    Private _bw As BinaryWriter = Nothing
    Private _Width, _Height As Integer
    Private _Index As New List(Of Integer())    ' offset in movi, size
    Private _MoviStart As Long
    Private _posRiffSize, _posAvihFrames, _posStrhLength, _posMoviSize As Long

    Public ReadOnly Property Frames() As Integer
        Get
            Return _Index.Count
        End Get
    End Property

    Public Sub Open(ByVal Path As String, ByVal Width As Integer, ByVal Height As Integer, ByVal Fps As Integer)
        _Width = Width
        _Height = Height
        _fs = New FileStream(Path, FileMode.Create, FileAccess.ReadWrite)
        _bw = New BinaryWriter(_fs)
        FourCC("RIFF") : _posRiffSize = _fs.Position : _bw.Write(0) : FourCC("AVI ")
        FourCC("LIST") : _bw.Write(4 + 64 + 12 + 64 + 48) : FourCC("hdrl")
        ' Main header (avih).
        FourCC("avih") : _bw.Write(56)
        _bw.Write(1000000 \ Fps) : _bw.Write(0) : _bw.Write(0) : _bw.Write(&H10)
        _posAvihFrames = _fs.Position : _bw.Write(0)
        _bw.Write(0) : _bw.Write(1) : _bw.Write(0) : _bw.Write(Width) : _bw.Write(Height)
        _bw.Write(0) : _bw.Write(0) : _bw.Write(0) : _bw.Write(0)
        ' Video stream header (strh) and format (strf: BITMAPINFOHEADER).
        FourCC("LIST") : _bw.Write(4 + 64 + 48) : FourCC("strl")
        FourCC("strh") : _bw.Write(56)
        FourCC("vids") : FourCC("MJPG") : _bw.Write(0) : _bw.Write(0) : _bw.Write(0)
        _bw.Write(1) : _bw.Write(Fps) : _bw.Write(0)
        _posStrhLength = _fs.Position : _bw.Write(0)
        _bw.Write(0) : _bw.Write(-1) : _bw.Write(0)
        _bw.Write(CShort(0)) : _bw.Write(CShort(0)) : _bw.Write(CShort(Width)) : _bw.Write(CShort(Height))
        FourCC("strf") : _bw.Write(40)
        _bw.Write(40) : _bw.Write(Width) : _bw.Write(Height) : _bw.Write(CShort(1)) : _bw.Write(CShort(24))
        FourCC("MJPG") : _bw.Write(Width * Height * 3) : _bw.Write(0) : _bw.Write(0) : _bw.Write(0) : _bw.Write(0)
        FourCC("LIST") : _posMoviSize = _fs.Position : _bw.Write(0) : FourCC("movi")
        _MoviStart = _fs.Position - 4
    End Sub

    ''' <summary>Adds one frame, scaled to the file's size.</summary>
    Public Sub AddFrame(ByVal bmp As Bitmap)
        If IsNothing(_bw) Then Exit Sub
        Dim data() As Byte
        Using sized As New Bitmap(bmp, _Width, _Height), ms As New MemoryStream
            sized.Save(ms, Imaging.ImageFormat.Jpeg)
            data = ms.ToArray
        End Using
        _Index.Add(New Integer() {CInt(_fs.Position - _MoviStart), data.Length})
        FourCC("00dc") : _bw.Write(data.Length) : _bw.Write(data)
        If data.Length Mod 2 = 1 Then _bw.Write(CByte(0))
    End Sub

    ''' <summary>Writes the index and the counts, and closes the file.</summary>
    Public Sub Close()
        If IsNothing(_bw) Then Exit Sub
        Dim moviEnd As Long = _fs.Position
        FourCC("idx1") : _bw.Write(_Index.Count * 16)
        For Each e() As Integer In _Index
            FourCC("00dc") : _bw.Write(&H10) : _bw.Write(e(0)) : _bw.Write(e(1))
        Next
        Dim total As Long = _fs.Position
        Patch(_posRiffSize, CInt(total - 8))
        Patch(_posMoviSize, CInt(moviEnd - _posMoviSize - 4))
        Patch(_posAvihFrames, _Index.Count)
        Patch(_posStrhLength, _Index.Count)
        _bw.Close()
        _bw = Nothing
        _fs = Nothing
    End Sub

    Private Sub FourCC(ByVal s As String)
        _bw.Write(Text.Encoding.ASCII.GetBytes(s))
    End Sub

    Private Sub Patch(ByVal pos As Long, ByVal value As Integer)
        _fs.Position = pos
        _bw.Write(value)
        _fs.Position = _fs.Length
    End Sub
End Class
