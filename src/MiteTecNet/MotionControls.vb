' Lets the user draw, select, move and resize a capped number of rectangular zones on a WinForms
' control. Each zone is a numbered child Label. MotionManager hooks the container's mouse events.
' Hovering with no button hit-tests the zones to choose a cursor. A left press on a non-default
' cursor starts adjusting the zone that was hit. A left press with the default cursor in add mode
' rubber-bands a new zone, which is kept on release only if it reaches MinimumSize. Each
' MotionLabel also handles its own label's mouse events and clamps moves and resizes to the
' parent's client area. Zones leave the manager's list only through their LabelDisposed event, so
' Remove and Clear just dispose them.
Option Explicit On
Option Strict On
Imports System.Drawing.Drawing2D

Public Class MotionManager
    ''' <summary>
    ''' Raised when a committed zone is moved or resized, since each label's MotionChanged is
    ''' forwarded here. Also raised when a drawn zone is accepted on mouse-up.
    ''' </summary>
    Public Event MotionChanged(ByVal sender As MotionLabel)

    ''' <summary>
    ''' Holds committed zones only, and RemoveLabel keeps each one's Index equal to its position
    ''' here. A zone still being drawn lives in _AddingLabel until mouse-up.
    ''' </summary>
    Private _Motions As New List(Of MotionLabel)
    Private _Container As Control = Nothing
    ''' <summary>
    ''' Backs Activated; while False the three container mouse handlers return at once.
    ''' </summary>
    Private _MonitorEvents As Boolean = True
    Private _SelectedItem As MotionLabel = Nothing
    Private _AddMode As Boolean = False
    ''' <summary>
    ''' Upper bound on committed zones, and also the length of the array MotionsRects returns.
    ''' </summary>
    Private _MotionMax As Integer = 4
    ''' <summary>
    ''' Passed to every new label to choose between a solid numbered label and a label cut down to a
    ''' one-pixel outline plus digits.
    ''' </summary>
    Private _Masked As Boolean = False

    Public ReadOnly Property Count As Integer
        Get
            Return _Motions.Count
        End Get
    End Property

    Public Property AddMode As Boolean
        Get
            Return _AddMode
        End Get
        Set(value As Boolean)
            _AddMode = value
        End Set
    End Property

    Public Property SelectedItem As MotionLabel
        Get
            Return _SelectedItem
        End Get
        Set(value As MotionLabel)
            ' Each label's Selected setter raises SelectedChanged when its colour flips, which
            ' re-enters this setter through MotionLabel_SelectedChanged. The second pass changes
            ' no colour, so the re-entry stops there. Setting Nothing deselects every zone.
            _SelectedItem = value
            For Each lbl As MotionLabel In _Motions
                lbl.Selected = lbl.Equals(value)
            Next
        End Set
    End Property

    Public Property Activated As Boolean
        Get
            Return _MonitorEvents
        End Get
        Set(value As Boolean)
            ' Hiding a label detaches it from the container and showing reattaches it (see
            ' MotionLabel.Visible), so inactive zones neither paint nor take mouse input.
            _MonitorEvents = value
            For Each lbl As MotionLabel In _Motions
                lbl.Visible = value
            Next
        End Set
    End Property

    Public Sub New(ByVal Container As Control, ByVal Active As Boolean, ByVal Max As Integer, ByVal Masked As Boolean)
        _Container = Container
        AddHandler _Container.MouseDown, AddressOf Container_MouseDown
        AddHandler _Container.MouseMove, AddressOf Container_MouseMove
        AddHandler _Container.MouseUp, AddressOf Container_MouseUp
        ' Going through the property only stores the flag here, because the list is still empty.
        Me.Activated = Active
        _MotionMax = Max
        _Masked = Masked
    End Sub

    Default Public ReadOnly Property MotionControl(ByVal Index As Integer) As MotionLabel
        Get
            ' An Index at or beyond Count yields Nothing instead of throwing.
            If _Motions.Count > Index Then Return _Motions.Item(Index)
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Slots past Count stay Rectangle.Empty; with a maximum of 4 and two zones the result is {r0,
    ''' r1, Empty, Empty}.
    ''' </summary>
    Public Function MotionsRects() As Rectangle()
        Dim res(_MotionMax - 1) As Rectangle
        For i As Integer = 0 To _Motions.Count - 1
            res(i) = _Motions(i).Rect
        Next
        Return res
    End Function

    Public Sub Clear()
        If _Motions.Count > 0 Then
            ' Works on a copy because each Dispose raises LabelDisposed, whose handler removes the
            ' label from _Motions while the loop runs.
            Dim arr() As MotionLabel = _Motions.ToArray
            For i As Integer = 0 To arr.Length - 1
                arr(i).Dispose()
            Next
        End If
    End Sub

    Public Function Add(rect As Rectangle) As Integer
        ' -1 signals the list is full; otherwise the new label's Index equals the old Count.
        If _Motions.Count >= _MotionMax Then Return -1
        Dim i As Integer
        Dim ml As New MotionLabel(_Masked)
        i = _Motions.Count
        ml.SetControl(i, _Container, rect)
        ' SetControl has already parented the label, so when inactive this hides it and records
        ' the container for a later show.
        ml.Visible = Activated
        AddMotions(ml)
        Return ml.Index
    End Function

    ''' <summary>
    ''' Returns True when the index exists; the removal itself happens in RemoveLabel via the
    ''' label's LabelDisposed event.
    ''' </summary>
    Public Function Remove(ByVal Index As Integer) As Boolean
        If _Motions.Count > Index Then
            _Motions.Item(Index).Dispose()
            Return True
        End If
        Return False
    End Function
    Public Function Remove(ByVal ml As MotionLabel) As Boolean
        If _Motions.Contains(ml) Then
            ml.Dispose()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' If the removed zone was selected, the backward loop first selects each later zone in turn,
    ''' ending on the one right after it, and exits at the first earlier index once something is
    ''' selected. With four zones, removing selected index 1 selects old index 2; removing selected
    ''' index 3 selects index 2. Renumbering runs afterwards so the shown digits stay 1..Count.
    ''' </summary>
    Private Sub RemoveLabel(ByVal ml As MotionLabel)
        If _Motions.Contains(ml) Then
            If Not IsNothing(SelectedItem) AndAlso ml.Equals(SelectedItem) Then
                SelectedItem = Nothing
                Dim idx As Integer = _Motions.IndexOf(ml)
                For i As Integer = _Motions.Count - 1 To 0 Step -1
                    If i <> idx Then
                        If i < idx Then
                            If Not IsNothing(SelectedItem) Then Exit For
                            SelectedItem = _Motions.Item(i)
                            Exit For
                        Else
                            SelectedItem = _Motions.Item(i)
                        End If
                    End If
                Next
            End If
            RemoveHandler ml.SelectedChanged, AddressOf MotionLabel_SelectedChanged
            RemoveHandler ml.LabelDisposed, AddressOf MotionLabel_LabelDisposed
            RemoveHandler ml.MotionChanged, AddressOf MotionLabel_MotionChanged
            _Motions.Remove(ml)
        End If
        For i As Integer = 0 To _Motions.Count - 1
            _Motions.Item(i).Index = i
        Next
    End Sub
    ''' <summary>
    ''' The three handlers attached here are the ones RemoveLabel detaches.
    ''' </summary>
    Private Sub AddMotions(ByVal ml As MotionLabel)
        _Motions.Add(ml)
        AddHandler ml.SelectedChanged, AddressOf MotionLabel_SelectedChanged
        AddHandler ml.LabelDisposed, AddressOf MotionLabel_LabelDisposed
        AddHandler ml.MotionChanged, AddressOf MotionLabel_MotionChanged

    End Sub

    ''' <summary>
    ''' A border hit returns at once. An interior hit is kept only if nothing was found yet, so a
    ''' later zone's border wins over an earlier zone's interior. info is left unchanged when nothing
    ''' is hit.
    ''' </summary>
    Private Sub HitTestLabel(ByVal pt As Point, ByRef lbl As MotionLabel, ByRef info As MotionLabel.AdjustInfo)
        lbl = Nothing
        For Each ml As MotionLabel In _Motions
            Dim testInfo As MotionLabel.AdjustInfo = ml.GetAdjustInfo(pt)
            If testInfo.Move Then
                If IsNothing(lbl) Then
                    lbl = ml
                    info = testInfo
                End If
            Else
                If testInfo.Left OrElse testInfo.Top OrElse testInfo.Right OrElse testInfo.Bottom Then
                    lbl = ml
                    info = testInfo
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps SelectedItem in step when a label selects itself, e.g. on its own MouseUp.
    ''' </summary>
    Private Sub MotionLabel_SelectedChanged(sender As MotionLabel, ByVal IsSelected As Boolean)
        If IsSelected Then
            SelectedItem = sender
        Else
            If Not IsNothing(SelectedItem) AndAlso SelectedItem.Equals(sender) Then SelectedItem = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The only path by which a zone leaves _Motions.
    ''' </summary>
    Private Sub MotionLabel_LabelDisposed(sender As MotionLabel)
        RemoveLabel(sender)
    End Sub
    Private Sub MotionLabel_MotionChanged(sender As MotionLabel)
        RaiseEvent MotionChanged(sender)
    End Sub

    ''' <summary>
    ''' Anchor corner of the zone being drawn, taken at mouse-down.
    ''' </summary>
    Private oldXY As Point = Point.Empty
    Private Sub Container_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Not _MonitorEvents Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A non-default cursor means the last hover found an edge or interior, as GetCursor
            ' only returns Default when nothing was hit.
            If _Container.Cursor <> Cursors.Default Then
                Dim Lbl As MotionLabel = Nothing
                ' Nothing gives the default structure with every flag False.
                Dim adj As MotionLabel.AdjustInfo = Nothing
                HitTestLabel(e.Location, Lbl, adj)
                If Not IsNothing(Lbl) Then
                    Lbl.StartAdjust(e.Location, adj)
                End If
            ElseIf _AddMode AndAlso _Motions.Count < _MotionMax Then
                oldXY = e.Location
                ' The new label gets a zero-size rectangle and is parented by SetControl but stays
                ' out of _Motions until mouse-up. The manager is not yet subscribed to its
                ' SelectedChanged, hence the explicit SelectedItem assignment, which also
                ' deselects every committed zone.
                _AddingLabel = New MotionLabel(_Masked)
                _AddingLabel.Index = _Motions.Count
                _AddingLabel.Visible = True
                _AddingLabel.SetControl(_Motions.Count, _Container, New Rectangle(oldXY.X, oldXY.Y, 0, 0))
                _AddingLabel.Selected = True
                SelectedItem = _AddingLabel
            End If
        End If
    End Sub

    Private Sub Container_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Not _MonitorEvents Then Exit Sub
        Dim Lbl As MotionLabel
        Dim adj As MotionLabel.AdjustInfo
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' After a press on the container it holds mouse capture, so drags keep arriving here
            ' even when the pointer crosses labels.
            If _Container.Cursor <> Cursors.Default OrElse (_AddMode AndAlso Not IsNothing(_AddingLabel)) Then
                If Not IsNothing(SelectedItem) Then
                    If SelectedItem.Equals(_AddingLabel) Then
                        Dim CurX As Integer = e.X
                        Dim CurY As Integer = e.Y
                        If CurX < 0 Then CurX = 0
                        If CurY < 0 Then CurY = 0
                        ' Clamping to the client size keeps a drawn zone inside the container.
                        If CurX > _Container.ClientSize.Width Then CurX = _Container.ClientSize.Width
                        If CurY > _Container.ClientSize.Height Then CurY = _Container.ClientSize.Height
                        Dim W As Integer = Math.Abs(CurX - oldXY.X)
                        Dim H As Integer = Math.Abs(CurY - oldXY.Y)
                        ' Builds a normalised rectangle whatever the drag direction: anchor
                        ' (50,40) with the cursor at (20,70) gives X=20, Y=40, W=30, H=30. A zero
                        ' width or height skips the update, so the last non-empty rectangle stays.
                        If W > 0 AndAlso H > 0 Then
                            Dim X As Integer = oldXY.X
                            Dim Y As Integer = oldXY.Y
                            If CurX < oldXY.X Then X = CurX
                            If CurY < oldXY.Y Then Y = CurY
                            _AddingLabel.Rect = New Rectangle(X, Y, W, H)
                            _Container.Update()
                        End If
                    Else
                        ' Uses the state StartAdjust stored at mouse-down.
                        SelectedItem.Adjust(e.Location)
                    End If
                End If
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.None Then
            Lbl = Nothing
            adj = New MotionLabel.AdjustInfo
            HitTestLabel(e.Location, Lbl, adj)
            ' This cursor is what the next MouseDown reads to decide between adjusting and
            ' drawing.
            _Container.Cursor = MotionLabel.GetCursor(adj)
        End If
    End Sub

    ''' <summary>
    ''' Non-Nothing only between an add-mode mouse-down and the following mouse-up.
    ''' </summary>
    Private _AddingLabel As MotionLabel = Nothing
    Private Sub Container_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Not _MonitorEvents Then Exit Sub
        If Not IsNothing(_AddingLabel) Then
            ' Both sides must reach MinimumSize (10×10 unless changed). The Index set at
            ' mouse-down equals its position because the count was checked below the maximum then.
            If (_AddingLabel.Rect.Width >= MotionLabel.MinimumSize.Width AndAlso _AddingLabel.Rect.Height >= MotionLabel.MinimumSize.Height) Then
                AddMotions(_AddingLabel)
                RaiseEvent MotionChanged(_AddingLabel)
            Else
                ' Nothing subscribes to this label's LabelDisposed yet, so RemoveLabel does not
                ' run and the selection is cleared here instead.
                _AddingLabel.Dispose()
                SelectedItem = Nothing
            End If
            _AddingLabel = Nothing
        End If

    End Sub

End Class

Public Class MotionLabel
    Implements IDisposable
    ''' <summary>
    ''' Shared by all zones: the smallest size a resize can shrink to and the size a drawn zone must
    ''' reach to be kept.
    ''' </summary>
    Public Shared MinimumSize As New System.Drawing.Size(10, 10)
    Private Shared lblFnt As Font

    Private WithEvents lbl As New Label()
    Private _Container As Control = Nothing
    Public Name As String = ""
    ''' <summary>
    ''' Writing this field directly skips SetRegion, so the shown number is only refreshed through
    ''' Index, Rect or SetControl.
    ''' </summary>
    Public _Index As Integer = 0
    Private _Masked As Boolean = False

    ''' <summary>
    ''' Flags for which edges a point touches; two flags mark a corner, and Move is set only when no
    ''' edge flag is.
    ''' </summary>
    Public Structure AdjustInfo
        Public Left As Boolean
        Public Right As Boolean
        Public Top As Boolean
        Public Bottom As Boolean
        Public Move As Boolean
        Public Sub Clear()
            Left = False
            Right = False
            Top = False
            Bottom = False
            Move = False
        End Sub
        Public Overrides Function ToString() As String
            Return String.Format("Left = {0}, Top = {1}, Right = {2}, Bottom = {3}, Move = {4}", Left, Top, Right, Bottom, Move)
        End Function
    End Structure

    ''' <summary>
    ''' Left-top and right-bottom corners map to SizeNWSE, the other two corners to SizeNESW.
    ''' Default is returned only when every flag is False.
    ''' </summary>
    Public Shared Function GetCursor(ByVal info As AdjustInfo) As Cursor
        Dim res As Cursor = Cursors.Default
        If info.Move Then
            res = Cursors.SizeAll
        ElseIf info.Left Then
            If info.Top Then
                res = Cursors.SizeNWSE
            ElseIf info.Bottom Then
                res = Cursors.SizeNESW
            Else
                res = Cursors.SizeWE
            End If

        ElseIf info.Right Then
            If info.Top Then
                res = Cursors.SizeNESW
            ElseIf info.Bottom Then
                res = Cursors.SizeNWSE
            Else
                res = Cursors.SizeWE
            End If
        ElseIf info.Top OrElse info.Bottom Then
            res = Cursors.SizeNS

        End If
        Return res
    End Function

    Public Event SelectedChanged(ByVal sender As MotionLabel, ByVal IsSelected As Boolean)
    Public Event LabelDisposed(ByVal sender As MotionLabel)
    Public Event MotionChanged(ByVal sender As MotionLabel)
    Public Property Index As Integer
        Get
            Return _Index
        End Get
        Set(value As Integer)
            _Index = value
            SetRegion()
        End Set
    End Property
    Public Property Selected As Boolean
        Get
            ' Selection is stored as the back colour: Blue when selected, Yellow otherwise.
            Return lbl.BackColor = Color.Blue
        End Get
        Set(value As Boolean)
            ' IIf returns Object, hence the conversion back to Color.
            Dim clr As Color = CType(IIf(value, Color.Blue, Color.Yellow), Color)
            If lbl.BackColor <> clr Then
                lbl.BackColor = clr
                RaiseEvent SelectedChanged(Me, value)
            End If
            ' Brought to the front on every True assignment, even when the colour was already
            ' Blue.
            If value Then lbl.BringToFront()
        End Set
    End Property

    Public Property Rect As Rectangle
        Get
            Return lbl.Bounds
        End Get
        Set(value As Rectangle)
            lbl.Bounds = value
            ' Rebuilds the region and font so the outline and number follow the new size.
            SetRegion()
        End Set
    End Property

    ''' <summary>
    ''' Hiding records the current parent in _Container and detaches the label; showing reattaches
    ''' it there. Until the first hide _Container is Nothing, so showing only flips lbl.Visible on a
    ''' label SetControl already parented.
    ''' </summary>
    Public Property Visible As Boolean
        Get
            Return lbl.Visible
        End Get
        Set(value As Boolean)
            If value Then
                If Not IsNothing(_Container) Then _Container.Controls.Add(lbl)
            Else
                If Not IsNothing(lbl.Parent) Then
                    _Container = lbl.Parent
                    _Container.Controls.Remove(lbl)
                End If
            End If
            lbl.Visible = value
        End Set
    End Property

    Public Sub New(ByVal Masked As Boolean)
        With lbl
            .Text = ""
            .BackColor = Color.Yellow
            .TextAlign = ContentAlignment.MiddleCenter
            ' BackColor is already Yellow here, so no SelectedChanged is raised during
            ' construction.
            Selected = False
            .Visible = True
        End With
        ' No region is built yet; SetControl does that once bounds are known.
        _Masked = Masked
    End Sub

    ''' <summary>
    ''' The font's pixel size is the smaller client side minus one, at least 1, so a 30×20 label
    ''' gets a 19-pixel font.
    ''' </summary>
    Private Sub SetRegion()
        Dim fs As Integer = Math.Min(lbl.ClientSize.Width, lbl.ClientSize.Height) - 1
        If fs < 1 Then fs = 1
        Dim fnt As New Font("Arial", fs, FontStyle.Bold, GraphicsUnit.Pixel)
        ' Masked zones stay solid, so clicks inside them reach the label's own handlers.
        If _Masked Then
            lbl.Font = fnt
            If _Index >= 0 Then
                lbl.Text = (_Index + 1).ToString
            End If
        Else
            ' Outer and inset rectangles under the path's default alternate fill leave a one-pixel
            ' frame. The interior is cut away, so the container shows through and receives
            ' interior clicks, which its hit test turns into Move. Digit glyphs inside the inset
            ' rectangle are filled again.
            Dim gp As New GraphicsPath
            Dim rect As Rectangle = lbl.ClientRectangle
            gp.AddRectangle(rect)
            rect.Inflate(-1, -1)
            gp.AddRectangle(rect)
            If _Index >= 0 Then
                Dim Str As String = (_Index + 1).ToString
                Dim gfx As Graphics = lbl.CreateGraphics
                Dim mSize As SizeF = gfx.MeasureString(Str, fnt, lbl.ClientSize, StringFormat.GenericDefault)
                gfx.Dispose()
                ' Centres the measured text box within the label.
                Dim rC As New Rectangle(CInt((lbl.Width - mSize.Width) / 2), CInt((lbl.Height - mSize.Height) / 2), CInt(mSize.Width), CInt(mSize.Height))
                gp.AddString(Str, fnt.FontFamily, CInt(fnt.Style), fs, rC, StringFormat.GenericDefault)
            End If
            lbl.Region = New Region(gp)
            gp.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Sets the field directly and calls SetRegion once after the bounds, instead of twice via
    ''' Index.
    ''' </summary>
    Public Sub SetControl(idx As Integer, ByVal ctl As Control, ByVal bounds As Rectangle)
        Me._Index = idx
        lbl.SetBounds(bounds.X, bounds.Y, bounds.Width, bounds.Height)
        SetRegion()
        If Not ctl.Contains(lbl) Then ctl.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Takes container coordinates and treats a one-pixel band around each edge as that edge. For
    ''' bounds (10,10,40,30), point (50,25) gives Right, (9,25) gives Left and (30,25) gives Move.
    ''' Points beyond the inflated rectangle give no flags.
    ''' </summary>
    Public Function GetAdjustInfo(ByVal ptFromContainer As Point) As AdjustInfo
        GetAdjustInfo = New AdjustInfo

        Dim r As Rectangle = lbl.Bounds
        r.Inflate(1, 1)
        If r.Contains(ptFromContainer) Then
            If Math.Abs(ptFromContainer.X - lbl.Left) <= 1 Then GetAdjustInfo.Left = True
            If Math.Abs(ptFromContainer.X - lbl.Right) <= 1 Then GetAdjustInfo.Right = True
            If Math.Abs(ptFromContainer.Y - lbl.Top) <= 1 Then GetAdjustInfo.Top = True
            If Math.Abs(ptFromContainer.Y - lbl.Bottom) <= 1 Then GetAdjustInfo.Bottom = True
            If Not (GetAdjustInfo.Left OrElse GetAdjustInfo.Right OrElse GetAdjustInfo.Top OrElse GetAdjustInfo.Bottom) Then
                If lbl.Bounds.Contains(ptFromContainer) Then GetAdjustInfo.Move = True
            End If
        Else
            GetAdjustInfo.Clear()
        End If
    End Function

#Region "Form Adjust"
    ''' <summary>
    ''' Press point and starting bounds; every Adjust measures from these, so drag deltas do not
    ''' accumulate.
    ''' </summary>
    Private oldXY As Point = Point.Empty

    Private _Adjust As AdjustInfo
    Private oldBounds As Rectangle = Rectangle.Empty
    ''' <summary>
    ''' Must precede Adjust, which relies on the bounds, point and mode stored here.
    ''' </summary>
    Public Sub StartAdjust(ByVal pt As Point, ByVal info As AdjustInfo)
        Selected = True
        oldBounds = lbl.Bounds
        oldXY = pt
        _Adjust = info
    End Sub

    Public Sub Adjust(ByVal pt As Point)
        Dim CurX As Integer
        Dim CurY As Integer
        If _Adjust.Move Then
            ' New location is the starting location plus the drag delta, then clamped so the whole
            ' label stays inside the parent's client area. Size is unchanged, so no region rebuild
            ' is needed.
            Dim DestLoc As Point = oldBounds.Location + CType(pt - CType(oldXY, Size), Size)
            If DestLoc.X < 0 Then DestLoc.X = 0
            If DestLoc.X > (lbl.Parent.ClientSize.Width - lbl.Width) Then DestLoc.X = (lbl.Parent.ClientSize.Width - lbl.Width)
            If DestLoc.Y < 0 Then DestLoc.Y = 0
            If DestLoc.Y > (lbl.Parent.ClientSize.Height - lbl.Height) Then DestLoc.Y = (lbl.Parent.ClientSize.Height - lbl.Height)
            lbl.Location = DestLoc
        Else
            CurX = pt.X - oldXY.X
            CurY = pt.Y - oldXY.Y
            Dim LBnd As Rectangle = oldBounds
            Dim lft As Integer
            Dim tp As Integer
            ' Dragging the left edge keeps the right edge fixed. From bounds (20,20,50,40), a
            ' delta of +45 gives tp=65, which is capped at 70-10=60, so X=60 and Width=10.
            If _Adjust.Left Then ' left
                lft = LBnd.Right
                tp = LBnd.X + CurX
                If tp < 0 Then tp = 0
                If tp > (lft - MinimumSize.Width) Then tp = lft - MinimumSize.Width
                LBnd.X = tp
                LBnd.Width = lft - tp
            ElseIf _Adjust.Right Then
                ' Dragging the right edge keeps X fixed and holds the width between MinimumSize
                ' and the parent's right edge.
                lft = LBnd.Right + CurX
                If lft < (LBnd.X + MinimumSize.Width) Then lft = LBnd.X + MinimumSize.Width
                If lft > lbl.Parent.ClientSize.Width Then lft = lbl.Parent.ClientSize.Width
                LBnd.Width = lft - LBnd.X
            End If

            ' Vertical resizing repeats the horizontal logic with lft and tp swapping roles, so a
            ' corner drag applies both.
            If _Adjust.Top Then
                tp = LBnd.Bottom
                lft = LBnd.Y + CurY
                If lft < 0 Then lft = 0
                If lft > (tp - MinimumSize.Height) Then lft = tp - MinimumSize.Height
                LBnd.Y = lft
                LBnd.Height = tp - lft
            ElseIf _Adjust.Bottom Then
                tp = LBnd.Bottom + CurY
                If tp < (LBnd.Y + MinimumSize.Height) Then tp = LBnd.Y + MinimumSize.Height
                If tp > lbl.Parent.ClientSize.Height Then tp = lbl.Parent.ClientSize.Height
                LBnd.Height = tp - LBnd.Y
            End If
            lbl.Bounds = LBnd
            SetRegion()
            lbl.Parent.Update()

        End If
        ' Raised on every call, even when clamping left the bounds unchanged.
        RaiseEvent MotionChanged(Me)
    End Sub
#End Region

    Private Sub lbl_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Converts from label to parent coordinates through screen space, matching the
            ' container-based coordinates Adjust expects.
            Dim pt As Point = lbl.Parent.PointToClient(lbl.PointToScreen(e.Location))
            ' Reuses the mode the last hover over this label computed in lbl_MouseMove.
            StartAdjust(pt, _Adjust)
        End If
    End Sub

    Private Sub lbl_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseMove
        Dim pt As Point = lbl.Parent.PointToClient(lbl.PointToScreen(e.Location))
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Adjust(pt)
        ElseIf e.Button = Windows.Forms.MouseButtons.None Then
            _Adjust.Clear()
            ' Within one pixel of a side counts as that edge. Left wins over Right and Top over
            ' Bottom on very small labels.
            If e.X <= 1 Then
                _Adjust.Left = True
            ElseIf e.X >= (lbl.ClientSize.Width - 1) Then
                _Adjust.Right = True
            End If
            If e.Y <= 1 Then
                _Adjust.Top = True
            ElseIf e.Y >= (lbl.ClientSize.Height - 1) Then
                _Adjust.Bottom = True
            End If
            _Adjust.Move = Not (_Adjust.Left OrElse _Adjust.Right OrElse _Adjust.Top OrElse _Adjust.Bottom)
            lbl.Cursor = MotionLabel.GetCursor(_Adjust)
        End If
    End Sub

    Private Sub lbl_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseUp
        ' The colour change raises SelectedChanged, which makes the manager select this zone.
        Selected = True
    End Sub

#Region "Disposable"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposedValue guard makes LabelDisposed fire at most once, so the manager removes
        ' the zone only once.
        If Not Me.disposedValue Then
            If disposing Then
                If Not IsNothing(lbl.Parent()) Then lbl.Parent.Controls.Remove(lbl)
                lbl.Dispose()
                RaiseEvent LabelDisposed(Me)
            End If

        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
