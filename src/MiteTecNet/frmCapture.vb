''' <summary>
''' Lets the user preview and export a batch of captured pictures, each held in a list item whose
''' Tag is its stCapture record. AddPic fills the list and selects the last item, and selecting an
''' item shows a clone of its bitmap run through clsColorAdj.AdjImage with the record's three
''' values. The scrollbars and the reset button write into that same record, so the values follow
''' the picture until export. OK writes every checked record to the chosen folder as a JPEG, passing
''' non-zero values to AdjImage first.
''' </summary>
Public Class frmCapture

    ''' <summary>
    ''' The record is shared by reference between the caller's array and the list item's Tag, so
    ''' slider edits change the caller's objects too. All three values default to 0, and 0 for all
    ''' three means the picture is saved unadjusted.
    ''' </summary>
    Public Class stCapture
        Public FileName As String
        Public Pic As Bitmap

        Public Brightness As Int32
        Public Contrast As Int32
        Public Saturation As Int32

    End Class

    ''' <summary>
    ''' Items are appended, never replaced. Selecting the last item fires SelectedIndexChanged, so
    ''' the newest picture is shown straight away. An empty array still reselects the last existing
    ''' item.
    ''' </summary>
    Public Sub AddPic(ByVal Capture() As stCapture)
        For ii As Int32 = 0 To Capture.Length - 1
            With Capture(ii)
                Dim lsv As ListViewItem = lsvRecFile.Items.Add(.FileName)
                lsv.Tag = Capture(ii)
            End With
        Next

        If lsvRecFile.Items.Count > 0 Then lsvRecFile.Items(lsvRecFile.Items.Count - 1).Selected = True
    End Sub

    ''' <summary>
    ''' Preview works on a clone so the stored Pic stays unadjusted and later renders start from the
    ''' original. A record with no Pic leaves the sliders, labels and preview from the previous
    ''' selection.
    ''' </summary>
    Private Sub lsvRecFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvRecFile.SelectedIndexChanged
        If lsvRecFile.SelectedItems.Count > 0 Then
            With CType(lsvRecFile.SelectedItems(0).Tag, stCapture)
                If Not IsNothing(.Pic) Then
                    picShow.BackgroundImage = CType(.Pic.Clone, Bitmap)

                    hscBrightness.Value = .Brightness
                    hscContrast.Value = .Contrast
                    hscSaturation.Value = .Saturation

                    lblBrightness.Text = .Brightness.ToString
                    lblContrast.Text = .Contrast.ToString
                    lblSaturation.Text = .Saturation.ToString

                    clsColorAdj.AdjImage(picShow.BackgroundImage, .Brightness, .Contrast, .Saturation)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the dialog keeps whatever path was already in the box.
    ''' </summary>
    Private Sub btnExportPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportPath.Click
        Dim dlg As New FolderBrowserDialog
        With dlg
            .Description = "Storage location"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtExportPath.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the sender's Name.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnOK.Click
        Dim btn As Button = CType(sender, Button)
        Select Case btn.Name
            Case btnOK.Name
                If txtExportPath.Text = "" Then
                    MsgBox("Please select the output location")
                    txtExportPath.Focus()
                    Exit Sub
                End If

                Dim sOutPath As String = txtExportPath.Text

                ' The checked items are copied out first so their count can size the progress bar
                ' before the loop.
                Dim arLsv As New List(Of ListViewItem)
                For Each lsv As ListViewItem In lsvRecFile.CheckedItems
                    arLsv.Add(lsv)
                Next

                ' With nothing checked, nothing is written and the form stays open. The bar runs
                ' from 0 to Count-1: with three checked items, Maximum is 2 and Value steps
                ' through 0, 1, 2.
                If arLsv.Count > 0 Then
                    pgsInfo.Minimum = 0
                    pgsInfo.Maximum = arLsv.Count - 1
                    pgsInfo.Value = 0

                    For ii As Int32 = 0 To arLsv.Count - 1
                        pgsInfo.Value = ii
                        Dim Capture As stCapture = CType(arLsv(ii).Tag, stCapture)

                        With Capture
                            ' A slot of a channel the recorder lacks has no picture to save.
                            If IsNothing(.Pic) Then Continue For
                            Dim sFile As String = IO.Path.Combine(sOutPath, .FileName)
                            ' Any existing file with the same name is deleted, so the export
                            ' replaces it.
                            If My.Computer.FileSystem.FileExists(sFile) Then My.Computer.FileSystem.DeleteFile(sFile)

                            ' AdjImage is called only when at least one value is non-zero. It is
                            ' given the record's own bitmap, not a clone as in the preview.
                            If .Brightness <> 0 OrElse .Contrast <> 0 OrElse .Saturation <> 0 Then
                                clsColorAdj.AdjImage(.Pic, .Brightness, .Contrast, .Saturation)
                            End If

                            ' The format is always JPEG, whatever extension FileName carries.
                            .Pic.Save(sFile, Imaging.ImageFormat.Jpeg)
                        End With
                    Next

                    MsgBox("Complete", MsgBoxStyle.OkOnly, "Save the picture")

                    Me.Close()

                End If

            Case btnCancel.Name
                Me.Close()

        End Select

    End Sub

    ''' <summary>
    ''' Checking or clearing the box sets every item to match.
    ''' </summary>
    Private Sub chkSelAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelAll.CheckedChanged
        For Each lsv As ListViewItem In lsvRecFile.Items
            lsv.Checked = chkSelAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all three bars. Only the field for the bar that moved is updated, and it
    ''' is stored even when the record has no Pic.
    ''' </summary>
    Private Sub hscSaturation_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hscSaturation.Scroll, hscContrast.Scroll, hscBrightness.Scroll

        If lsvRecFile.SelectedItems.Count > 0 Then
            With CType(lsvRecFile.SelectedItems(0).Tag, stCapture)
                Select Case CType(sender, HScrollBar).Name
                    Case hscSaturation.Name
                        lblSaturation.Text = hscSaturation.Value.ToString
                        .Saturation = hscSaturation.Value
                    Case hscContrast.Name
                        lblContrast.Text = hscContrast.Value.ToString
                        .Contrast = hscContrast.Value
                    Case hscBrightness.Name
                        lblBrightness.Text = hscBrightness.Value.ToString
                        .Brightness = hscBrightness.Value
                End Select

                If IsNothing(.Pic) Then Exit Sub
                ' Re-rendering from a fresh clone keeps adjustments from stacking: moving
                ' brightness from 10 to 20 gives a picture at 20, not 30.
                picShow.BackgroundImage = CType(.Pic.Clone, Bitmap)
                clsColorAdj.AdjImage(picShow.BackgroundImage, .Brightness, .Contrast, .Saturation)

            End With
        End If

    End Sub

    ''' <summary>
    ''' Resets the selected record to 0, 0, 0 and shows a plain clone. AdjImage is not called
    ''' because all values are zero.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click

        If lsvRecFile.SelectedItems.Count > 0 Then
            With CType(lsvRecFile.SelectedItems(0).Tag, stCapture)
                If IsNothing(.Pic) Then Exit Sub
                picShow.BackgroundImage = CType(.Pic.Clone, Bitmap)
                .Brightness = 0
                .Contrast = 0
                .Saturation = 0

                hscBrightness.Value = .Brightness
                hscContrast.Value = .Contrast
                hscSaturation.Value = .Saturation

                lblBrightness.Text = .Brightness.ToString
                lblContrast.Text = .Contrast.ToString
                lblSaturation.Text = .Saturation.ToString

            End With
        End If

    End Sub
End Class
