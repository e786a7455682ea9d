Imports timeSchedule

Public Class TimeScheduleTests
    <Fact>
    Public Sub ClearLeavesNoSchedule()
        Using ucl As New TimeScheduleControl()
            ucl.Clear()
        End Using
    End Sub
End Class
