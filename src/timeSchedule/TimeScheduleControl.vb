''' <summary>
''' Shows a 24-hour ruler of 48 half-hour ticks in its top two thirds and lets the user mark time
''' ranges as buttons in the bottom third, each snapped to whole ticks. Pressing on empty space
''' creates a zero-width button through AddNewScBtn, mouse moves stretch it through ChgScBtnWidth,
''' and mouse up runs ActiveScMouseUp, which drops empty ranges, merges touching ones and raises
''' SureSchedule. Dragging a button edge first raises CancelSchedule for the old range and then
''' reshapes it along the same path, while clicking its middle deletes it. The ScBtn slots,
''' ActiveButton, MoveFlag and the tick width Ptick are shared by all handlers, and pixel-to-time
''' conversion only works after pnlDrawTime_Paint has filled Ptick and TimeLocation.
''' </summary>
Public Class TimeScheduleControl
    '屬於事件變數
    Dim lastMouseDown As Integer
    ''' <summary>
    ''' Mouse X inside the button when an edge drag starts; later moves become offsets from it.
    ''' </summary>
    Dim lastScMouseDown As Integer
    ''' <summary>
    ''' Button width when an edge drag started, used to place the dragged right edge.
    ''' </summary>
    Dim lastScBtWidth As Integer
    ''' <summary>
    ''' True when the right edge was grabbed, False for the left edge.
    ''' </summary>
    Dim draggingRightEdge As Boolean
    ''' <summary>
    ''' Set from the press that starts creating or resizing a range until ActiveScMouseUp; the width
    ''' helpers do nothing while it is False, so plain moves over the ruler change nothing.
    ''' </summary>
    Dim MoveFlag As Boolean

    '後面是物件本身變數
    Dim ScBtn(0 To 63) As Button
    ''' <summary>
    ''' Filled ScBtn slots; AddNewScBtn refuses once 63 are filled, while AddSchedule takes any
    ''' empty slot of the 64.
    ''' </summary>
    Dim ScCount As Integer = 0
    ''' <summary>
    ''' Button being created or resized; it is not cleared after mouse up, so it keeps pointing at
    ''' the last edited range.
    ''' </summary>
    Dim ActiveButton As Button = Nothing
    Dim Pwidth As Integer
    Dim Pheight As Integer
    Dim HourTickTop As Integer
    Dim HalfHourTickTop As Integer
    ''' <summary>
    ''' Pixels per half hour, the panel width divided by 48; every snap, width and time conversion
    ''' uses it.
    ''' </summary>
    Dim Ptick As Integer

    ''' <summary>
    ''' TimeLocation(k) holds (k+1)*Ptick, so a left edge n ticks from the start is found at index
    ''' n-1.
    ''' </summary>
    Dim TimeLocation(0 To 47) As Integer

    ''' <summary>
    ''' Raised with two-digit "hh:mm" start and end, minutes 00 or 30, when a range is removed,
    ''' absorbed by a merge, or grabbed by an edge for resizing.
    ''' </summary>
    Public Event CancelSchedule(ByVal sender As Object, ByVal StTime As String, ByVal EndTime As String)
    ''' <summary>
    ''' Raised once per committed edit with the final, possibly merged, range.
    ''' </summary>
    Public Event SureSchedule(ByVal sender As Object, ByVal StTime As String, ByVal EndTime As String)
    ''' <summary>
    ''' Raised when the tick spacing changes; buttons already placed are not moved by this control.
    ''' </summary>
    Public Event Resized(ByVal sender As Object)


    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Detaches handlers and drops every button without raising CancelSchedule.
    ''' </summary>
    Sub Clear() ' 移除所有的scBtn
        ScCount = 0
        For i As Integer = 0 To ScBtn.Length - 1
            If Not IsNothing(ScBtn(i)) Then
                ScBtnEvent(ScBtn(i), False)
                Me.Controls.Remove(ScBtn(i))
                ScBtn(i) = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes only the first button whose pixel Left and Width equal the converted range, so the
    ''' times must match a stored range after truncation to half hours; removal raises
    ''' CancelSchedule.
    ''' </summary>
    Sub delSchedule(ByVal StartTime As String, ByVal EndTime As String)
        Dim slot As Point = GetInfoFromTime(StartTime, EndTime)
        For i As Integer = 0 To ScBtn.Length - 1
            If Not IsNothing(ScBtn(i)) Then
                If ScBtn(i).Left = slot.X AndAlso ScBtn(i).Width = slot.Y Then
                    removeScBtn(ScBtn(i))
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Places a button in the first free slot without checking overlaps or ScCount; with all 64
    ''' slots filled nothing is added.
    ''' </summary>
    Sub AddSchedule(ByVal StartTime As String, ByVal EndTime As String)
        For i As Integer = 0 To ScBtn.Length - 1 '先把整個scBtn掃描過一遍新增一個元件
            If IsNothing(ScBtn(i)) Then
                ' X of the returned Point is the left pixel and Y is the width.
                Dim slot As Point = GetInfoFromTime(StartTime, EndTime)
                ScBtn(i) = New Button
                ' The name suffix is the slot index; removeScBtn and the drag helpers read it back
                ' with Substring(5), so name and slot must stay in step.
                ScBtn(i).Name = "MyBtn" & Trim(i)
                ScBtn(i).BackColor = Color.Green
                ScBtn(i).Visible = True
                ScBtn(i).BackgroundImage = My.Resources.BlueLine
                ScBtn(i).FlatStyle = FlatStyle.Flat
                ScBtn(i).BackgroundImageLayout = ImageLayout.Stretch
                ' Top at the panel's height and a third of the control's height put the button in
                ' the band under the ruler.
                ScBtn(i).Location = New Point(slot.X, pnlDrawTime.Height)
                ScBtn(i).Size = New Size(slot.Y, Me.Height / 3)
                Me.Controls.Add(ScBtn(i))
                ScBtn(i).BringToFront()
                ScBtnEvent(ScBtn(i), True)
                ScCount += 1
                Exit For
            End If
        Next
    End Sub

    Private Sub ScBtnEvent(ByRef MyScBtn As Button, ByVal IsAdd As Boolean)
        If IsAdd Then
            AddHandler MyScBtn.Click, AddressOf MyScBtn_Click
            AddHandler MyScBtn.MouseDown, AddressOf MyScBtn_MouseDown
            AddHandler MyScBtn.MouseMove, AddressOf MyScBtn_MouseMove
            AddHandler MyScBtn.MouseUp, AddressOf MyScBtn_MouseUp
        Else
            RemoveHandler MyScBtn.Click, AddressOf MyScBtn_Click
            RemoveHandler MyScBtn.MouseDown, AddressOf MyScBtn_MouseDown
            RemoveHandler MyScBtn.MouseMove, AddressOf MyScBtn_MouseMove
            RemoveHandler MyScBtn.MouseUp, AddressOf MyScBtn_MouseUp
        End If
    End Sub

    ''' <summary>
    ''' Times are read before the button leaves the control, then the slot is emptied and
    ''' CancelSchedule reports the range.
    ''' </summary>
    Private Sub removeScBtn(ByVal MyScBtn As Button)
        If Not IsNothing(MyScBtn) Then
            Dim index As Integer = CInt(MyScBtn.Name.Substring(5))
            ScBtnEvent(ScBtn(index), False)
            Dim StartTime As String = Me.LeftToTimeTx(ScBtn(index))
            Dim EndTime As String = Me.WidthToTimeTx(ScBtn(index))
            Me.Controls.Remove(ScBtn(index))
            ScBtn(index) = Nothing
            ScCount -= 1
            RaiseEvent CancelSchedule(Me, StartTime, EndTime)
        End If
    End Sub

    Private Sub MyScBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim buttonMe As Button = CType(sender, Button)
        ' A press on an edge has already started a resize in MyScBtn_MouseDown, so only a click
        ' with the normal cursor deletes the range.
        If buttonMe.Cursor <> Cursors.SizeWE Then
            removeScBtn(buttonMe)
        End If
    End Sub

    Private Sub MyScBtn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim buttonMe As Button = CType(sender, Button)

        ' Within 3 pixels of either edge the resize cursor is shown; the middle resets it unless
        ' the left button is held, so the cursor survives a drag that passes into the middle.
        Select Case e.X
            Case Is < 3 'Left
                buttonMe.Cursor = Cursors.SizeWE
            Case Is > buttonMe.Width - 3
                buttonMe.Cursor = Cursors.SizeWE
            Case Else

                If Not e.Button = Windows.Forms.MouseButtons.Left Then
                    buttonMe.Cursor = Cursors.Default
                End If
        End Select

        If e.Button = MouseButtons.Left And buttonMe.Cursor = Cursors.SizeWE Then
            Select Case draggingRightEdge
                Case False
                    ChgScBtnLeftWidth(e.X - lastScMouseDown)
                Case True
                    ' New right edge in control pixels: Left 140, start width 70, press at 68 and
                    ' pointer at 90 give 140+70+22 = 232, which ChgScBtnWidth rounds and measures
                    ' from lastMouseDown.
                    Dim rightEdgeX As Integer = buttonMe.Left + lastScBtWidth + (e.X - lastScMouseDown)
                    ChgScBtnWidth(rightEdgeX)
            End Select

        End If

    End Sub

    Private Sub MyScBtn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim buttonMe As Button = CType(sender, Button)
        If buttonMe.Cursor = Cursors.SizeWE Then
            Dim StartTime As String = Me.LeftToTimeTx(buttonMe)
            Dim EndTime As String = Me.WidthToTimeTx(buttonMe)
            ' The old range is cancelled now; ActiveScMouseUp raises SureSchedule for the reshaped
            ' one.
            RaiseEvent CancelSchedule(Me, StartTime, EndTime)
            lastScMouseDown = e.X
            lastMouseDown = buttonMe.Left
            lastScBtWidth = buttonMe.Width

            ActiveButton = buttonMe
            MoveFlag = True

            ' This 5-pixel test is wider than the 3-pixel cursor zone; on a button narrower than
            ' 10 pixels both tests can pass and the right edge wins, and a press between the zones
            ' keeps the previous value.
            If e.X < 5 Then
                draggingRightEdge = False
            End If
            If e.X > buttonMe.Width - 5 Then
                draggingRightEdge = True
            End If


        End If


    End Sub

    Private Sub MyScBtn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim buttonMe As Button = CType(sender, Button)
        buttonMe.Cursor = Cursors.Default
        If e.Button = MouseButtons.Left And Not IsNothing(ActiveButton) And MoveFlag Then
            ActiveScMouseUp()
        End If


    End Sub

    ''' <summary>
    ''' Creates a zero-width button in the first free slot and makes it ActiveButton, returning
    ''' True; top and height are set later by ChgScBtnWidth.
    ''' </summary>
    Private Function AddNewScBtn() As Boolean
        If ScCount >= ScBtn.Length - 1 Then
        Else
            For i As Integer = 0 To ScBtn.Length - 1 '先把整個scBtn掃描過一遍新增一個元件
                If IsNothing(ScBtn(i)) Then
                    ScBtn(i) = New Button
                    ScBtn(i).Name = "MyBtn" & Trim(i)
                    ScBtn(i).BackColor = Color.Green
                    ScBtn(i).Visible = True
                    ScBtn(i).BackgroundImage = My.Resources.BlueLine
                    ScBtn(i).FlatStyle = FlatStyle.Flat
                    ScBtn(i).BackgroundImageLayout = ImageLayout.Stretch
                    ScBtn(i).Width = 0
                    Me.Controls.Add(ScBtn(i))
                    ScBtnEvent(ScBtn(i), True)
                    ActiveButton = ScBtn(i)
                    ScCount += 1
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Sub pnlTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, pnlDrawTime.MouseDown
        If AddNewScBtn() Then
            MoveFlag = True
            Dim ClickX As Integer = e.X
            ' Panel events arrive in panel coordinates and are converted to the control's, where
            ' button Left values live.
            If sender.Equals(pnlDrawTime) Then
                ClickX = Me.PointToClient(pnlDrawTime.PointToScreen(e.Location)).X
            End If
            ' Snaps the press down to a tick: with Ptick 14, a press at 37 gives 37 - 9 = 28.
            If ClickX Mod Ptick = 0 Then
                lastMouseDown = ClickX
            Else
                lastMouseDown = ClickX - (ClickX Mod Ptick)
            End If
            ActiveButton.Left = lastMouseDown
        End If
    End Sub

    ''' <summary>
    ''' Moves the left edge by eX, the pointer's offset from the press point, truncated toward zero
    ''' to whole ticks: with Ptick 10, 23 moves right 20 and narrows by 20, and -17 moves left 10
    ''' and widens by 10 only if Left stays at 0 or more. Any button then overlapped is removed
    ''' while the width is above 0.
    ''' </summary>
    Private Sub ChgScBtnLeftWidth(ByVal eX As Integer) 'ScBtn改變寬度
        If Not MoveFlag Then Exit Sub
        If Not IsNothing(ActiveButton) Then
            ActiveButton.Top = pnlDrawTime.Height
            ActiveButton.Height = Me.Height / 3
            Dim tX As Integer = eX \ Ptick * Ptick

            If tX >= 0 Then '往右端變寬
                ActiveButton.Width -= Math.Abs(tX)
                ActiveButton.Left += tX
            Else
                If ActiveButton.Left + tX >= 0 Then '往左端變寬
                    ActiveButton.Width += Math.Abs(tX)
                    ActiveButton.Left += tX
                End If
            End If

            If ActiveButton.Left < 0 Then ActiveButton.Left = 0

            For i As Integer = 0 To ScBtn.Length - 1
                If Not IsNothing(ScBtn(i)) Then
                    Dim index As Integer = CInt(ActiveButton.Name.Substring(5))
                    If index <> i Then
                        If ActiveButton.Right > ScBtn(i).Left And ActiveButton.Left < ScBtn(i).Right Then
                            If ActiveButton.Width > 0 Then
                                removeScBtn(ScBtn(i))
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Width runs from lastMouseDown to eX rounded to the nearest tick: with Ptick 14 and
    ''' lastMouseDown 28, eX 75 has remainder 5 and gives 70 - 28 = 42, while eX 80 has remainder
    ''' 10, above 7, and gives 84 - 28 = 56.
    ''' </summary>
    Private Sub ChgScBtnWidth(ByVal eX As Integer) 'ScBtn改變寬度
        If Not MoveFlag Then Exit Sub
        If Not IsNothing(ActiveButton) Then
            ActiveButton.Top = pnlDrawTime.Height
            ActiveButton.Height = Me.Height / 3
            Dim remainder As Integer = eX Mod Ptick
            If remainder > Ptick \ 2 Then
                ActiveButton.Width = eX - remainder + Ptick - lastMouseDown
            Else
                ActiveButton.Width = eX - remainder - lastMouseDown
            End If

            ' A pointer at or past the right side stretches the range to the end of the day.
            If eX >= Me.Width Then ActiveButton.Width = Me.Width - lastMouseDown


            For i As Integer = 0 To ScBtn.Length - 1
                If Not IsNothing(ScBtn(i)) Then
                    Dim index As Integer = CInt(ActiveButton.Name.Substring(5)) '捉啟動的按鈕來比較
                    If index <> i Then '比較自己以外的按鈕
                        ' Only a real overlap removes a neighbour, raising CancelSchedule; a
                        ' neighbour that only touches is merged on mouse up.
                        If ActiveButton.Left < ScBtn(i).Right AndAlso ActiveButton.Right > ScBtn(i).Left Then
                            removeScBtn(ScBtn(i))
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub pnlTime_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, pnlDrawTime.MouseMove

        ' Runs for every move over the ruler or the band; ChgScBtnWidth returns at once unless
        ' MoveFlag is set.
        Dim eX As Integer = e.X
        If sender.Equals(pnlDrawTime) Then
            eX = Me.PointToClient(pnlDrawTime.PointToScreen(e.Location)).X
        End If

        ChgScBtnWidth(eX)

    End Sub
    ''' <summary>
    ''' A zero-width range is removed, raising CancelSchedule; otherwise neighbours whose edge
    ''' touches exactly are absorbed, each raising CancelSchedule, and SureSchedule reports the
    ''' union. MoveFlag is cleared either way.
    ''' </summary>
    Private Sub ActiveScMouseUp() ' 處理要不要加入的動作
        If IsNothing(ActiveButton) Then
            Exit Sub
        End If
        If ActiveButton.Width = 0 Then '最小是可以長出來的
            Dim Index As Integer = CInt(ActiveButton.Name.Substring(5))
            removeScBtn(ScBtn(Index))
        Else
            For i As Integer = 0 To ScBtn.Length - 1 '與旁邊兩個畫一起可變長
                If Not IsNothing(ScBtn(i)) Then
                    Dim index As Integer = CInt(ActiveButton.Name.Substring(5))
                    If index <> i Then
                        ' A neighbour ending where this one starts lends its Left and width:
                        ' 28..56 plus a range ending at 28 from 0 becomes 0..56.
                        If ActiveButton.Left = ScBtn(i).Right Then
                            ActiveButton.Left = ScBtn(i).Left
                            ActiveButton.Width += ScBtn(i).Width
                            removeScBtn(ScBtn(i))
                        Else
                            If ActiveButton.Right = ScBtn(i).Left Then
                                ActiveButton.Width += ScBtn(i).Width
                                removeScBtn(ScBtn(i))
                            End If
                        End If
                    End If
                End If
            Next
            Dim StartTime As String = LeftToTimeTx(ActiveButton)
            Dim EndTime As String = WidthToTimeTx(ActiveButton)
            RaiseEvent SureSchedule(Me, StartTime, EndTime)
        End If
        MoveFlag = False
        ' Focus moves to btnFocus, which ucl_Resize keeps outside the visible area.
        btnFocus.Focus()
    End Sub

    ''' <summary>
    ''' Minutes are truncated to half hours: "09:30" gives 19 and "11:00" gives 22, so X is
    ''' TimeLocation(18), that is 19*Ptick, or 0 for midnight, and Y is 3*Ptick.
    ''' </summary>
    Private Function GetInfoFromTime(ByVal StartTime As String, ByVal EndTime As String) As Point
        Dim startHalfHour As Integer = Val(Split(StartTime, ":")(0)) * 2 + Val(Split(StartTime, ":")(1)) \ 30
        Dim endHalfHour As Integer = Val(Split(EndTime, ":")(0)) * 2 + Val(Split(EndTime, ":")(1)) \ 30

        Dim tX, tWidth As Single
        tX = 0
        If startHalfHour > 0 Then
            tX = TimeLocation(startHalfHour - 1)
        End If
        tWidth = (endHalfHour - startHalfHour) * Ptick
        Return New Point(tX, tWidth)
    End Function

    Private Function LeftToTimeTx(ByVal InBtn As Button) As String
        ' Left = n*Ptick sits at index n-1, so adding 1 gives n; a Left of 0, or one off the
        ' ticks, matches nothing, gives -1 and so 0, which reads "00:00".
        Dim iTime As Integer = Array.IndexOf(TimeLocation, InBtn.Left) + 1
        ' Two ticks per hour: 19 becomes "09:30".
        Return (iTime \ 2).ToString.PadLeft(2, "0") & ":" & ((iTime Mod 2) * 30).ToString.PadLeft(2, "0")
    End Function

    Private Function WidthToTimeTx(ByVal InBtn As Button) As String
        Dim iLeft As Integer = Array.IndexOf(TimeLocation, InBtn.Left) + 1
        ' Start tick plus whole ticks of width: start 19 with width 3*Ptick gives 22, "11:00"; a
        ' full-width range ends at 48, "24:00".
        Dim iTime As Integer = iLeft + (InBtn.Width \ Ptick)


        Return (iTime \ 2).ToString.PadLeft(2, "0") & ":" & ((iTime Mod 2) * 30).ToString.PadLeft(2, "0")
    End Function


    Private Sub pnlTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, pnlDrawTime.MouseUp
        ActiveScMouseUp()
    End Sub

    Private Sub pnlDrawTime_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDrawTime.Paint
        ' Drawing uses CreateGraphics because ucl_Resize calls this handler with Nothing for the
        ' event arguments.
        Dim g As Graphics = pnlDrawTime.CreateGraphics
        g.Clear(pnlDrawTime.BackColor)
        Pwidth = pnlDrawTime.Width
        Pheight = pnlDrawTime.Height
        HourTickTop = Pheight / 1.5
        HalfHourTickTop = Pheight / 1.2
        ' ucl_Resize keeps the width a multiple of 48, so this is exact, e.g. 480 / 48 = 10.
        Ptick = Pwidth / 48

        Dim fnt As New Font("Microsoft Sans Serif", 8)

        Dim ReSize As Boolean = False

        For i As Integer = 1 To 48

            ' Any changed tick position sets ReSize, so Resized is raised once after drawing.
            If TimeLocation(i - 1) <> i * Ptick Then
                TimeLocation(i - 1) = i * Ptick
                ReSize = True
            End If

            ' Even ticks are full hours with a taller line and a label 1 to 24 ending at the tick;
            ' odd ticks are shorter half-hour marks.
            If i Mod 2 = 0 Then
                g.DrawLine(Pens.Black, i * Ptick, Pheight, i * Ptick, HourTickTop)
                Dim time As String = Trim(i / 2)
                Dim tSize = g.MeasureString(time, fnt) 'size of string in pixel
                g.DrawString(time, fnt, New SolidBrush(Color.Blue), (i * Ptick) - tSize.Width, 0)
            Else
                g.DrawLine(Pens.Black, i * Ptick, Pheight, i * Ptick, HalfHourTickTop)
            End If

        Next
        g.Dispose()

        If ReSize Then
            RaiseEvent Resized(Me)
        End If


    End Sub

    Private Sub ucl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim x1 = 0
        ' A thick line at five sixths of the height runs through the middle of the band where
        ' range buttons sit.
        Dim y1 As Integer = Me.Height / 6 * 5
        Dim x2 = Me.Width
        Dim y2 = y1
        Dim p As Pen = New Pen(Color.Black, 5) '定義筆的顏色為黑色，寬度為5
        Dim g As Graphics = Me.CreateGraphics
        g.Clear(Me.BackColor)
        g.DrawLine(p, x1, y1, x2, y2) '開始繪製
        p.Dispose()  '釋放資源
        g.Dispose()
    End Sub

    Private Sub ucl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the width at least 336, that is 7 pixels per tick, and a multiple of 48, e.g. 500
        ' becomes 480; setting Width here raises Resize again, and that pass finds nothing to
        ' trim.
        If Me.Width < 336 Then
            Me.Width = 336
        Else
            Dim excessWidth As Integer = Me.Width Mod 48
            If Me.Width > 336 AndAlso excessWidth <> 0 Then
                Me.Width -= excessWidth
            End If
        End If

        pnlDrawTime.Location = New Point(0, 0)
        pnlDrawTime.Size = New Size(Me.Width, Me.Height / 3 * 2)
        btnFocus.Left = Me.Width + 10
        btnFocus.Top = Me.Height + 10
        ' Repaints the ruler so Ptick and TimeLocation follow the new width.
        pnlDrawTime_Paint(pnlDrawTime, Nothing)

    End Sub

End Class
