' Replacement for lunLib's IPTextBox (outside library): an IPv4 address box, four number fields of 0-255.
' IPAddr gives "a.b.c.d" ("" while all fields are empty; an empty field counts as 0); set to anything that
' is not an IPv4 address, it empties the fields.
Public Class IPTextBox
    Inherits UserControl

    Private _Fields(3) As TextBox
    Private _Dots(2) As Label
    Private _Inner As New Panel With {.Dock = DockStyle.Fill, .BackColor = SystemColors.Window}

    Public Sub New()
        ' The control's own BackColor shows as a border of Padding's width around the white fields.
        Controls.Add(_Inner)
        AddHandler _Inner.Layout, AddressOf Inner_Layout
        For i As Integer = 0 To 3
            _Fields(i) = New TextBox With {.BorderStyle = BorderStyle.None, .MaxLength = 3, .TextAlign = HorizontalAlignment.Center, .Tag = i}
            AddHandler _Fields(i).KeyPress, AddressOf Field_KeyPress
            AddHandler _Fields(i).TextChanged, AddressOf Field_TextChanged
            _Inner.Controls.Add(_Fields(i))
        Next
        For i As Integer = 0 To 2
            _Dots(i) = New Label With {.Text = ".", .TextAlign = ContentAlignment.BottomCenter}
            _Inner.Controls.Add(_Dots(i))
        Next
        Size = New Size(180, 20)
    End Sub

    Public Property IPAddr() As String
        Get
            If Array.TrueForAll(_Fields, Function(t) t.Text = "") Then Return ""
            Return String.Join(".", Array.ConvertAll(_Fields, Function(t) If(t.Text = "", "0", t.Text)))
        End Get
        Set(ByVal value As String)
            Dim parts() As String = If(value, "").Trim.Split("."c)
            Dim b(3) As Byte
            Dim ok As Boolean = parts.Length = 4
            For i As Integer = 0 To parts.Length - 1
                ok = ok AndAlso Byte.TryParse(parts(i), Globalization.NumberStyles.None, Nothing, b(i))
            Next
            For i As Integer = 0 To 3
                _Fields(i).Text = If(ok, b(i).ToString, "")
            Next
        End Set
    End Property

    Private Sub Field_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim t As TextBox = CType(sender, TextBox)
        If e.KeyChar = "."c Then
            ' "." moves on to the next field.
            e.Handled = True
            If t.Text <> "" AndAlso CInt(t.Tag) < 3 Then _Fields(CInt(t.Tag) + 1).Focus()
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Field_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As TextBox = CType(sender, TextBox)
        If t.Text <> "" AndAlso CInt(t.Text) > 255 Then t.Text = "255"
        ' A full field moves on to the next one while typing.
        If t.Focused AndAlso t.Text.Length = 3 AndAlso CInt(t.Tag) < 3 Then _Fields(CInt(t.Tag) + 1).Focus()
    End Sub

    Private Sub Inner_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs)
        If IsNothing(_Dots(2)) Then Exit Sub
        Dim r As Rectangle = _Inner.ClientRectangle
        Dim dotW As Integer = 6
        Dim fieldW As Integer = Math.Max(1, (r.Width - 3 * dotW) \ 4)
        Dim x As Integer = r.Left
        For i As Integer = 0 To 3
            _Fields(i).SetBounds(x, r.Top + Math.Max(0, (r.Height - _Fields(i).Height) \ 2), fieldW, _Fields(i).Height)
            x += fieldW
            If i < 3 Then
                _Dots(i).SetBounds(x, r.Top, dotW, r.Height)
                x += dotW
            End If
        Next
    End Sub

End Class
