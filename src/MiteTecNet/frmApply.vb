''' <summary>
''' Shows every channel from a caller's list box, except the current one, as checked items, and
''' records in lstApply each item's source channel index and checked state. ShowDialog must be used
''' so the current channel is set and the list filled before the form opens; later check changes
''' update lstApply by item position.
''' </summary>
Public Class frmApply
    Structure stApply
        Public itemIndex As Integer
        Public ChIndex As Integer
        Public IsCheck As Boolean
    End Structure
    Public lstApply() As stApply = Nothing

    Private _curChNo As Integer = 0
    Private Sub ShowChList(ByRef lstCh As ListBox)
        Dim i As Integer
        Dim itemIndex As Integer

        Me.chkApply.Items.Clear()
        If lstCh.Items.Count > 0 Then
            ' One channel is skipped, so for 4 channels with current 1 the slots are 0 to 2.
            ReDim lstApply(lstCh.Items.Count - 2)
            For i = 0 To lstCh.Items.Count - 1
                If i <> _curChNo Then
                    itemIndex = chkApply.Items.Add(lstCh.Items(i), True)
                    ' Items are added in order after Clear, so the returned position is also the
                    ' array slot.
                    With lstApply(itemIndex)
                        .itemIndex = itemIndex
                        .ChIndex = i
                        .IsCheck = True
                    End With
                End If
            Next
        End If
    End Sub
    Public Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByRef lstCh As ListBox, ByVal curChNo As Integer) As DialogResult
        _curChNo = curChNo
        Call ShowChList(lstCh)
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub chkApply_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkApply.ItemCheck
        Console.WriteLine("e.Index={0}, e.CurrentValue={1}, e.NewValue={2}", e.Index, e.CurrentValue, e.NewValue)
        ' ItemCheck fires before the state changes, so NewValue is read; an indeterminate state
        ' counts as checked.
        lstApply(e.Index).IsCheck = (e.NewValue <> CheckState.Unchecked)
    End Sub

    Public Sub New()
        ' 設計工具需要此呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定
        basPublic.MultiLang.LoadLang(Me)
    End Sub

End Class
