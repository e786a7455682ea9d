Imports timeSchedule

Public Class TimeScheduleTests
    ' Raises the control's own mouse events the way a drag along the bar does.
    Private Class Bar
        Inherits TimeScheduleControl
        Public Sure As String
        Public Cancelled As New List(Of String)

        Public Sub New()
            Size = New Size(480, 90) ' Ptick 10: x 20 is 01:00, x 40 is 02:00
            AddHandler SureSchedule, Sub(s, st, et) Sure = st & "-" & et
            AddHandler CancelSchedule, Sub(s, st, et) Cancelled.Add(st & "-" & et)
        End Sub

        Public Sub Drag(ByVal fromX As Integer, ByVal toX As Integer)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, fromX, 10, 0))
            OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, toX, 10, 0))
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, toX, 10, 0))
        End Sub
    End Class

    <Fact>
    Public Sub DrawingASlotReportsItsTimes()
        Using bar As New Bar()
            bar.Drag(45, 60)
            Assert.Equal("02:00-03:00", bar.Sure)
            Assert.Empty(bar.Cancelled)
        End Using
    End Sub

    <Fact>
    Public Sub DrawingNextToASlotMergesIt()
        Using bar As New Bar()
            bar.AddSchedule("01:00", "02:00")
            bar.Drag(40, 60)
            Assert.Equal("01:00-03:00", bar.Sure)
        End Using
    End Sub

    <Fact>
    Public Sub DelScheduleRemovesTheSlotAndReportsItsHalfHours()
        Using bar As New Bar()
            bar.AddSchedule("09:30", "10:30")
            bar.delSchedule("09:30", "10:30")
            Assert.Equal({"09:30-10:30"}, bar.Cancelled)
        End Using
    End Sub
End Class
