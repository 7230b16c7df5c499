' Handles the settings grid and layout events of the report designer form. Size and location
' changes of the body and page footer panels all re-run AlignPanels. Image rows of the grid take a
' picture chosen from disk. The first seven rows are edited through the txtNumeric field:
' EditingControlShowing captures the grid's text editor and stores its row index in Tag, and
' txtNumeric_Leave later reads that Tag to decide what to update. So the capture must happen
' before Leave fires. A label is also kept pinned to the footer's bottom-left corner.
Imports System.ComponentModel
Imports DCSCustomControls
Imports System.Data.OleDb

Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    Private Sub pnlBody_SizeChanged(sender As Object, e As EventArgs) Handles pnlBody.SizeChanged
        AlignPanels()
    End Sub
    Private Sub pnlPageFooter_LocationChanged(sender As Object, e As EventArgs) Handles pnlPageFooter.LocationChanged
        AlignPanels()
    End Sub
    Private Sub pnlPageFooter_SizeChanged(sender As Object, e As EventArgs) Handles pnlPageFooter.SizeChanged
        AlignPanels()
    End Sub

    Private Sub dgvSettings_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellDoubleClick
        Try
            If e.ColumnIndex <> 1 Then Exit Sub
            ' Only the value column (index 1) of rows 21 through 32 inclusive holds images; every
            ' other cell is ignored.
            If e.RowIndex < 21 Or e.RowIndex > 32 Then Exit Sub


            Dim ob As New OpenFileDialog

            ob.InitialDirectory = Application.StartupPath
            ob.CheckPathExists = True
            ob.AddExtension = True
            ob.SupportMultiDottedExtensions = False
            ob.ValidateNames = True
            ob.Title = "Select Image"
            ' FileName is cleared first, and the ShowDialog result is not checked. A cancelled
            ' dialog therefore leaves FileName empty and falls into the Else branch, which resets
            ' the cell to the blank image.
            ob.FileName = ""
            ob.Filter = "JPG Files|*.jpg;*.jpeg|BMP Files|*.bmp"
            ob.ShowDialog()
            If ob.FileName <> "" Then
                If ob.CheckFileExists Then
                    Dim cell As DataGridViewImageCell
                    cell = CType(dgvSettings(e.ColumnIndex, e.RowIndex), DataGridViewImageCell)
                    Try
                        ' The file is copied into a new Bitmap and the loaded image is disposed at
                        ' once, so Image.FromFile does not keep the file locked. The previous cell
                        ' image is disposed only after the new one is in place.
                        Dim oldImage As Image = TryCast(cell.Value, Image)
                        Using img As Image = Image.FromFile(ob.FileName)
                            cell.Value = New Bitmap(img)
                        End Using
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                        cell.ToolTipText = ob.FileName
                    Catch ex As Exception
                        MsgBox("Invalid image " & ex.Message)
                        ' A failed load still shows the blank image, but the tooltip keeps the
                        ' chosen path.
                        cell.Value = My.Resources.Resources.ReportBlankBGImage
                        cell.ToolTipText = ob.FileName
                    End Try

                End If

            Else
                Dim cell As DataGridViewImageCell
                cell = CType(dgvSettings(e.ColumnIndex, e.RowIndex), DataGridViewImageCell)
                cell.Value = My.Resources.Resources.ReportBlankBGImage
                cell.ToolTipText = ""

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub


    Private Sub dgvSettings_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellValueChanged
        Try

            If e.RowIndex = 1 And e.ColumnIndex = 1 Then

                Dim intW As Integer
                intW = CInt(Val(dgvSettings.Item(1, 1).Value.ToString) * 72)
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " Designer")

        End Try
    End Sub


    Private Sub dgvSettings_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvSettings.EditingControlShowing
        Try
            ' Only rows 0 to 6 route their editor through txtNumeric. Because that field carries
            ' Handles, assigning it attaches Leave to the grid's current editing control.
            If dgvSettings.CurrentRow.Index < 7 Then
                txtNumeric = CType(Me.dgvSettings.EditingControl, DataGridViewTextBoxEditingControl)
                txtNumeric.Tag = dgvSettings.CurrentRow.Index
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub


    Private Sub txtNumeric_Leave(sender As Object, e As EventArgs) Handles txtNumeric.Leave
        Try
            Dim iCase As Double
            Dim boolValid As Boolean
            ' The row index saved in Tag selects the action: row 0 works with the total fields;
            ' rows 1, 2 and 3 realign the panels; row 6 resizes the main panel; rows 4 and 5 do
            ' nothing.
            iCase = Val(txtNumeric.Tag)
            boolValid = iCase = 0
            If boolValid Then
                If Val(txtNumeric.Text) > 0 Then
                    Dim lstChk As CheckedListBox.CheckedItemCollection
                    lstChk = chkTotalFields.CheckedItems
                    If lstChk.Count > 0 Then
                    End If
                End If
            Else
                boolValid = iCase = 1 Or iCase = 2 Or iCase = 3
                If boolValid Then
                    AlignPanels()
                Else
                    boolValid = iCase = 6
                    If boolValid Then
                        ' The row 6 value is multiplied by 72, so a value of 11 gives a height of
                        ' 792.
                        pnlMain.Height = CInt(Val(dgvSettings.Item(1, 6).Value) * 72)
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub chkHeader_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkHeader.SelectedIndexChanged

    End Sub


    Private Sub txtGotFocus(sender As Object, e As EventArgs)
        sender.backcolor = Color.Gray
    End Sub
    Private Sub txtPoweredBy_LocationChanged(sender As Object, e As EventArgs) Handles txtPoweredBy.LocationChanged
        Try
            If txtPoweredBy.Visible = False Then txtPoweredBy.Visible = True
            txtPoweredBy.Font = New Font("Tahoma", 6, FontStyle.Italic)
            ' Sets the label 1 pixel above the footer's bottom edge, then moves it into the
            ' footer, so this Top is read relative to the footer.
            txtPoweredBy.Top = pnlPageFooter.Height - txtPoweredBy.Height - 1
            txtPoweredBy.Left = 0
            txtPoweredBy.Visible = True
            txtPoweredBy.Text = "Powered by www.sample-vendor.example"
            txtPoweredBy.Parent = pnlPageFooter
            txtPoweredBy.Width = 135
            ' Width is capped to leave 4 pixels of margin. For example, a 100-wide footer caps the
            ' 135 width at 96.
            If txtPoweredBy.Width > pnlPageFooter.Width - 4 Then txtPoweredBy.Width = pnlPageFooter.Width - 4
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtLostFocus(sender As Object, e As EventArgs) Handles txtPoweredBy.LostFocus
        ' sender is late-bound, so any control with a backcolor property works here.
        sender.backcolor = Color.White
    End Sub

    Private Sub txtPoweredBy_TextChanged(sender As Object, e As EventArgs) Handles txtPoweredBy.TextChanged

    End Sub


    Private Sub chkFooter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkFooter.SelectedIndexChanged

    End Sub

    Private Sub dgvSettings_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellContentClick

    End Sub

    Private Sub dgvSettings_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvSettings.DataError

    End Sub

    Private Sub dgvSettings_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvSettings.CurrentCellDirtyStateChanged

    End Sub

    Private Sub chkFields_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkFields.SelectedIndexChanged

    End Sub

    Private Async Sub GenerateReportToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' SaveData runs directly and nothing is awaited.
        SaveData()
    End Sub
End Class
