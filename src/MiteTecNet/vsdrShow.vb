''' <summary>
''' The VSDR recorder's video grid hosted by frmShow: a tool bar (split layouts, channel picks,
''' snapshot, AVI, exit) over one picture box a channel, laid out by SplitMode, and picFull for the
''' full screen of one channel. The recorder draws into the picture boxes it is handed.
''' </summary>
Public Class vsdrShow
    Inherits UserControl

    Public Enum enumSplitMode
        SP1
        SP4
        SP9
        SP16
    End Enum

    Public Event _evnAviClick(ByVal sender As vsdrShow)
    Public Event _evnSnapClick(ByVal sender As vsdrShow)
    Public Event _evnExit(ByVal sender As vsdrShow)
    Public Event _evnVdoSel(ByVal sender As vsdrShow, ByVal SelCh As UInteger)
    Public Event _evnVdoSplit(ByVal sender As vsdrShow, ByVal Pics() As PictureBox, ByVal Lbls() As Label, ByVal SplitMode As enumSplitMode)
    Public Event _evnMouseClick(ByVal sender As vsdrShow, ByVal Obj As PictureBox, ByVal e As MouseEventArgs)
    Public Event _evnFullMode(ByVal sender As vsdrShow, ByVal SelCh As UInt32, ByVal IsFull As Boolean)

    Public picFull As New PictureBox
    Public Pics(15) As PictureBox
    Public Lbls(15) As Label
    Friend btnSplit(3) As Button
    Friend btnCh(15) As Button
    Friend WithEvents btnSnap As Button
    Friend WithEvents btnAvi As Button
    Friend WithEvents btnExit As Button
    Private pnlTool As New FlowLayoutPanel
    Private pnlVdo As New Panel
    Private lblName As New Label
    Private pnlCell(15) As Panel
    Private _FullCh As Integer = -1

    Public Sub New()
        pnlTool.Dock = DockStyle.Top
        pnlTool.Height = 30
        pnlVdo.Dock = DockStyle.Fill
        pnlVdo.BackColor = Color.Black
        For i As Integer = 0 To 3
            btnSplit(i) = ToolButton(CStr((i + 1) ^ 2), 30)
            AddHandler btnSplit(i).Click, AddressOf btnSplit_Click
        Next
        For i As Integer = 0 To 15
            btnCh(i) = ToolButton((i + 1).ToString, 26)
            AddHandler btnCh(i).Click, AddressOf btnCh_Click
            Lbls(i) = New Label With {.Dock = DockStyle.Top, .Height = 16, .ForeColor = Color.White, .Text = String.Format("CH{0}", i + 1)}
            Pics(i) = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.StretchImage, .Tag = i}
            AddHandler Pics(i).MouseClick, AddressOf Pic_MouseClick
            AddHandler Pics(i).DoubleClick, AddressOf Pic_DoubleClick
            pnlCell(i) = New Panel With {.BorderStyle = BorderStyle.FixedSingle}
            pnlCell(i).Controls.Add(Pics(i))
            pnlCell(i).Controls.Add(Lbls(i))
            pnlVdo.Controls.Add(pnlCell(i))
        Next
        btnSnap = ToolButton("Snap", 50)
        btnAvi = ToolButton("AVI", 50)
        btnExit = ToolButton("Exit", 50)
        pnlTool.Controls.Add(lblName)
        lblName.AutoSize = True
        picFull.Dock = DockStyle.Fill
        picFull.SizeMode = PictureBoxSizeMode.StretchImage
        picFull.Visible = False
        AddHandler picFull.MouseClick, AddressOf Pic_MouseClick
        AddHandler picFull.DoubleClick, AddressOf Pic_DoubleClick
        pnlVdo.Controls.Add(picFull)
        Me.Controls.Add(pnlVdo)
        Me.Controls.Add(pnlTool)
        AddHandler pnlVdo.Resize, Sub() ShowSplit()
        ShowSplit()
    End Sub

    Private Function ToolButton(ByVal Text As String, ByVal Width As Integer) As Button
        Dim btn As New Button With {.Text = Text, .Width = Width, .Height = 24, .Margin = New Padding(1)}
        pnlTool.Controls.Add(btn)
        Return btn
    End Function

    Private _SplitMode As enumSplitMode = enumSplitMode.SP16
    ''' <summary>The layout; a change is handed on with the picture boxes and labels.</summary>
    Public Property SplitMode() As enumSplitMode
        Get
            Return _SplitMode
        End Get
        Set(ByVal value As enumSplitMode)
            If _SplitMode = value Then Exit Property
            _SplitMode = value
            ShowSplit()
            RaiseEvent _evnVdoSplit(Me, Pics, Lbls, _SplitMode)
        End Set
    End Property

    Private _TotCh As Byte = 16
    Public Property TotCh() As Byte
        Get
            Return _TotCh
        End Get
        Set(ByVal value As Byte)
            _TotCh = value
            ShowSplit()
        End Set
    End Property

    Private _VideoSelect As UInt32 = 65535
    ''' <summary>Bit n set shows channel n; a change is handed on.</summary>
    Public Property VideoSelect() As UInt32
        Get
            Return _VideoSelect
        End Get
        Set(ByVal value As UInt32)
            If _VideoSelect = value Then Exit Property
            _VideoSelect = value
            ShowSplit()
            RaiseEvent _evnVdoSel(Me, _VideoSelect)
        End Set
    End Property

    Private _VsdrName As String = ""
    Public Property VsdrName() As String
        Get
            Return _VsdrName
        End Get
        Set(ByVal value As String)
            _VsdrName = value
            lblName.Text = value
        End Set
    End Property

    ''' <summary>Lays out the selected channels, as many as the split shows, in a square grid.</summary>
    Private Sub ShowSplit()
        Dim n As Integer = _SplitMode + 1
        Dim cell As Integer = 0
        For i As Integer = 0 To 15
            btnCh(i).Visible = i < _TotCh
            btnCh(i).BackColor = IIf((_VideoSelect And (1UI << i)) <> 0, Color.Lime, SystemColors.Control)
            If i < _TotCh AndAlso (_VideoSelect And (1UI << i)) <> 0 AndAlso cell < n * n Then
                pnlCell(i).SetBounds((cell Mod n) * pnlVdo.Width \ n, (cell \ n) * pnlVdo.Height \ n, pnlVdo.Width \ n, pnlVdo.Height \ n)
                pnlCell(i).Visible = _FullCh < 0
                cell += 1
            Else
                pnlCell(i).Visible = False
            End If
        Next
        For i As Integer = 0 To 3
            btnSplit(i).BackColor = IIf(i = _SplitMode, Color.Lime, SystemColors.Control)
        Next
        picFull.Visible = _FullCh >= 0
    End Sub

    Private Sub btnSplit_Click(ByVal sender As Object, ByVal e As EventArgs)
        SplitMode = CType(Array.IndexOf(btnSplit, sender), enumSplitMode)
    End Sub

    Private Sub btnCh_Click(ByVal sender As Object, ByVal e As EventArgs)
        VideoSelect = _VideoSelect Xor (1UI << Array.IndexOf(btnCh, sender))
    End Sub

    Friend Sub Pic_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        RaiseEvent _evnMouseClick(Me, sender, e)
    End Sub

    ''' <summary>A channel's picture goes full screen; the full picture goes back to the split.</summary>
    Friend Sub Pic_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is picFull Then
            _FullCh = -1
            ShowSplit()
            RaiseEvent _evnFullMode(Me, _VideoSelect, False)
        Else
            _FullCh = CInt(CType(sender, PictureBox).Tag)
            ShowSplit()
            RaiseEvent _evnFullMode(Me, 1UI << _FullCh, True)
        End If
    End Sub

    Private Sub btnSnap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSnap.Click
        RaiseEvent _evnSnapClick(Me)
    End Sub
    Private Sub btnAvi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAvi.Click
        RaiseEvent _evnAviClick(Me)
    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        RaiseEvent _evnExit(Me)
    End Sub
End Class
