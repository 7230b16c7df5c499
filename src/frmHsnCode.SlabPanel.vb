' This part of the form edits the tax rows of an HSN code in the dgvTaxDetails grid, where each
' row can carry up to four slabs made of a start value, an end value and a tax class id. Clicking
' a row loads it into the main editors and into the tlpSlab panel. btnOK_Click writes the panel
' back into the row held in CurRowPos, and cmdCancel_Click hides the panel. CurRowPos is the state
' these handlers share, so a cell click must set it before OK writes anything. GetSlabString
' flattens a row's four slabs into one string, and the search handlers open lookups over
' tblHsnCode.
Imports DCSCustomControls
Partial Public Class frmHsnCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the grid row that btnOK_Click writes into. It is set by dgvTaxDetails_CellClick and
    ''' reset to 0 by cmdCancel_Click, so pressing OK after Cancel with no new click writes into row
    ''' 0.
    ''' </summary>
    Dim CurRowPos As Integer

    ''' <summary>
    ''' Builds four "start&lt;-&gt;end&lt;-&gt;classid//" segments, one for each slab. For example,
    ''' StartSB1=0 and ENDSB1=500 with TaxClassID1=3 gives "0&lt;-&gt;500&lt;-&gt;3//", while
    ''' StartSB1=0 and ENDSB1=0 gives "0&lt;-&gt;0&lt;-&gt;0//" whatever TaxClassID1 holds.
    ''' </summary>
    Public Function GetSlabString(ByVal CurRow As Integer) As String
        Try
            Dim str As String = ""
            ' A slab whose start and end are both 0 is written with class 0, so a class left on an
            ' unused slab never reaches the string. The same test is repeated for slabs 2 to 4.
            If Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB1").Value) = 0 And Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB1").Value) = 0 Then
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB1").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB1").Value)) & "<->" & "0" & "//"
            Else
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB1").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB1").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxClassID1").Value)) & "//"
            End If

            If Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB2").Value) = 0 And Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB2").Value) = 0 Then
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB2").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB2").Value)) & "<->" & "0" & "//"
            Else
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB2").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB2").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxClassID2").Value)) & "//"
            End If

            If Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB3").Value) = 0 And Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB3").Value) = 0 Then
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB3").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB3").Value)) & "<->" & "0" & "//"
            Else
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB3").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB3").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxClassID3").Value)) & "//"
            End If

            If Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB4").Value) = 0 And Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB4").Value) = 0 Then
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB4").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB4").Value)) & "<->" & "0" & "//"
            Else
                str = str & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("StartSB4").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("ENDSB4").Value)) & "<->" & CStr(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxClassID4").Value)) & "//"
            End If
            GetSlabString = str
        Catch ex As Exception
            ' The result is assigned only on the last line of the Try, so on any failure the
            ' message is shown and the function returns Nothing.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Opens the tax class form as a child of the MDI parent and calls Loadwindow only after Show.
    ''' Any error here is swallowed without a message.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs)
        Try
            Dim frm As New frmTaxClass
            frm.MdiParent = frmMDIParent
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtHSNCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHSNCode.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                If txtHSNCode.Text <> "" Then
                    ' Down arrow opens the HSN lookup. The two calls differ only in passing the
                    ' box text, so a blank box opens the same lookup with an empty filter.
                    ShowSearch(Me, "select HSNID,HSNCODE,HSNDECRIPTION from tblHsnCode order by HSNCODE", "HSNCODE", 0, txtHSNCode.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "select HSNID,HSNCODE,HSNDECRIPTION from tblHsnCode order by HSNCODE", "HSNCODE", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            ' The where clause joins the two tables on taxclassid, so an HSN code whose tax class
            ' id has no match in tbltaxclass is left out of this search.
            ShowSearch(Me, "SELECT HSNID,HSNCode,HSNDecription as HSNDescription,TaxName,StockOrService FROM tblhsncode, tbltaxclass where tblhsncode.taxclassid=tbltaxclass.taxclassid Order by hsncode", "HSNCODE", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvTaxDetails_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTaxDetails.CellClick
        Try
            ' Header clicks have RowIndex -1 and would index no row, so they are ignored.
            If e.RowIndex < 0 Then Exit Sub
            CurRowPos = e.RowIndex
            Dim Mystr As String = ""
            Mystr = dgvTaxDetails.CurrentCell.Value
            If Mystr = Nothing And e.ColumnIndex = 0 Then
            End If
            ' Column 5 deletes its row. The count check means a grid with fewer than two rows is
            ' never reduced by this click.
            If e.ColumnIndex = 5 And Mystr = "Delete" And (dgvTaxDetails.Rows.Count - 2) >= 0 Then
                dgvTaxDetails.Rows.RemoveAt(e.RowIndex)
                Exit Sub
            End If
            btnaddtoGrid.Text = "Update"
            CurRowPos = e.RowIndex
            ' The main tax class combo is selected from the id kept in the TaxClass cell's Tag,
            ' which the column 0 branch at the end of this handler fills in.
            cboTaxClass.SelectItem(Val(dgvTaxDetails.Item("TaxClass", e.RowIndex).Tag))
            ' The SlabSystem cell value is used directly as the combo index, and index 1 opens the
            ' slab panel.
            cboSlabCheck.SelectedIndex = dgvTaxDetails.Item("SlabSystem", e.RowIndex).Value
            If cboSlabCheck.SelectedIndex = 1 Then
                btnSlab_Click(sender, e)
            Else
                ' cmdCancel_Click also sets CurRowPos back to 0, so it is set to the clicked row
                ' again for btnOK_Click.
                cmdCancel_Click(sender, e)
                CurRowPos = e.RowIndex
            End If
            dtpEffectiveDate.Enabled = True
            ' A row with no effective date shows the application date in the picker instead.
            If dgvTaxDetails.Item("EffectiveDate", e.RowIndex).Value = "" Then
                dtpEffectiveDate.Value = FormatDateTime(DCSApp.AppDate, DateFormat.ShortDate)
            Else
                dtpEffectiveDate.Value = FormatDateTime(dgvTaxDetails.Item("EffectiveDate", e.RowIndex).Value, DateFormat.ShortDate)
            End If
            ' Any nonzero WithEffectFrom value ticks the box, so True and 1 are treated alike.
            chkEffect.Checked = Val(dgvTaxDetails.Item("WithEffectFrom", e.RowIndex).Value) <> 0
            ' The slab panel fields are reloaded for every clicked row, whether or not the row
            ' uses slabs.
            DisplaySlabDetails(e.RowIndex)

            ' Column 2 forces column 1 to 1 and shows the slab panel in the contrast color on top.
            ' CurRowPos equals e.RowIndex at this point.
            If e.ColumnIndex = 2 Then
                dgvTaxDetails.Rows(e.RowIndex).Cells(1).Value = 1
                tlpSlab.BackColor = My.Settings.MyContrastColor
                tlpSlab.Visible = True
                tlpSlab.BringToFront()
                DisplaySlabDetails(CurRowPos)
            End If
            If Mystr <> "" And e.ColumnIndex = 0 Then
                AddTaxDetailstodgvTaxClass(e.RowIndex)
            End If

            ' Column 3 toggles WithEffectFrom. When Rows.Count is exactly 2, the tick is reverted
            ' with a warning and nothing else is done.
            If e.ColumnIndex = 3 Then
                If (dgvTaxDetails.Rows.Count - 2) = 0 Then
                    MessageBox.Show("Need Multiple Tax class for set effective date", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    dgvTaxDetails.Rows(e.RowIndex).Cells("WithEffectFrom").Value = False
                    Exit Sub
                End If
                ' Nothing, True and 1 all count as ticked. The blank date is filled with the
                ' application date only when the cell is editable, and a duplicate found by
                ' CheckDateDuplicate clears it again.
                If dgvTaxDetails.Rows(e.RowIndex).Cells("WithEffectFrom").Value = Nothing Or dgvTaxDetails.Rows(e.RowIndex).Cells("WithEffectFrom").Value = True Or dgvTaxDetails.Rows(e.RowIndex).Cells("WithEffectFrom").Value = 1 Then
                    If dgvTaxDetails.Rows(e.RowIndex).Cells("effectiveDate").Value = Nothing Then
                        If dgvTaxDetails.Rows(e.RowIndex).Cells("effectiveDate").ReadOnly = False Then
                            dgvTaxDetails.Rows(e.RowIndex).Cells("effectiveDate").Value = FormatDateTime(DCSApp.AppDate, DateFormat.ShortDate)
                            If CheckDateDuplicate(e.RowIndex) Then
                                MessageBox.Show("Another taxclass is assigned on this effective date , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                dgvTaxDetails.Rows(e.RowIndex).Cells("effectiveDate").Value = ""
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' Unticking clears the row's effective date.
                    dgvTaxDetails.Rows(e.RowIndex).Cells("effectiveDate").Value = ""
                End If
            End If
            If e.ColumnIndex = 0 And dgvTaxDetails.Rows(e.RowIndex).Cells("TaxClass").Value <> Nothing Then
                ' Looks up the tax class id by name. Single quotes are doubled so a name such as
                ' A'B is queried as 'A''B'.
                dgvTaxDetails.Rows(e.RowIndex).Cells("TaxClass").Tag = GetTableValue("tblTaxclass", "Taxclassid", "where TaxName='" & Replace(dgvTaxDetails.Rows(e.RowIndex).Cells(0).Value & "", "'", "''") & "'")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Compares the cell at index 4 of currow with the same cell of every other row and returns
    ''' True at the first match. Because the result is set to False first, a failure shows its
    ''' message and returns False.
    ''' </summary>
    Private Function CheckDateDuplicate(ByVal currow As Integer) As Boolean
        Try
            CheckDateDuplicate = False
            For i As Integer = 0 To dgvTaxDetails.Rows.Count - 1
                If i <> currow Then
                    If dgvTaxDetails.Rows(currow).Cells(4).Value = dgvTaxDetails.Rows(i).Cells(4).Value Then
                        CheckDateDuplicate = True
                        Exit Function
                    End If

                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    Private Sub DisplaySlabDetails(ByVal CurRow As Integer)
        Try
            ' A negative row index skips the loading so that no row is indexed with it.
            If Val(CurRow) >= 0 Then
                txtValueStartSB1.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("startSB1").Value)
                txtValueStartSB2.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("startSB2").Value)
                txtValueStartSB3.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("startSB3").Value)
                txtValueStartSB4.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("startSB4").Value)

                txtValueEndSB1.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("EndSB1").Value)
                txtValueEndSB2.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("EndSB2").Value)
                txtValueEndSB3.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("EndSB3").Value)
                txtValueEndSB4.Text = Val(dgvTaxDetails.Rows(CurRow).Cells("EndSB4").Value)

                ' Val returns a Double, and Convert.ToInt32 rounds it to the nearest even integer,
                ' so a stored 2.5 selects id 2.
                cboTaxClass1.SelectItem(Convert.ToInt32(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxclassID1").Value)))
                cboTaxClass2.SelectItem(Convert.ToInt32(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxclassID2").Value)))
                cboTaxClass3.SelectItem(Convert.ToInt32(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxclassID3").Value)))
                cboTaxClass4.SelectItem(Convert.ToInt32(Val(dgvTaxDetails.Rows(CurRow).Cells("TaxclassID4").Value)))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors DisplaySlabDetails by writing the four start and end boxes and the four class combos
    ''' back into row CurRowPos.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If Val(CurRowPos) >= 0 Then
                ' Val keeps only the leading number, so typing "12abc" stores 12 and a blank box
                ' stores 0.
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB1").Value = Val(txtValueStartSB1.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB2").Value = Val(txtValueStartSB2.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB3").Value = Val(txtValueStartSB3.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB4").Value = Val(txtValueStartSB4.Text)

                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB1").Value = Val(txtValueEndSB1.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB2").Value = Val(txtValueEndSB2.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB3").Value = Val(txtValueEndSB3.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB4").Value = Val(txtValueEndSB4.Text)

                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID1").Value = Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex))
                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID2").Value = Val(cboTaxClass2.ItemData(cboTaxClass2.SelectedIndex))
                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID3").Value = Val(cboTaxClass3.ItemData(cboTaxClass3.SelectedIndex))
                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID4").Value = Val(cboTaxClass4.ItemData(cboTaxClass4.SelectedIndex))
                ' The row's main tax class combo follows the class chosen for slab 1.
                cboTaxClass.SelectItem(Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex)))
                tlpSlab.Visible = False
                chkEffect.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the panel without restoring any cell, so values already written by OK stay in the
    ''' grid.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        CurRowPos = 0
        tlpSlab.Visible = False
        chkEffect.Focus()
    End Sub
End Class
