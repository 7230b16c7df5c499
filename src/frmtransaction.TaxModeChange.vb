' Handles switching a bill between tax modes, plus a few keyboard, grid and popup handlers on the
' transaction form. Changing the tax mode reads each grid item's VAT, IGST, cess and flood cess
' from vwstockqty, writes them into that row's tax columns and then calls CALCTOTAL to recompute
' the bill. The Enter-key handlers move focus back to txtSearch. The sub-menu double-click also
' ends at txtSearch, by putting a batch code there and sending Enter. Discount edits recalculate
' the item amount, and the grid button opens frmGrid on DGVItem.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Private Sub DtpEffectiveDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpEffectiveDate.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub DtpEffectiveDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpEffectiveDate.ValueChanged

    End Sub

    Private Sub cmbTaxMode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTaxMode.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter jumps straight to the search box. SuppressNavigation is set first, the same
            ' way txtItemDiscAmount_KeyDown does it.
            cmbTaxMode.SuppressNavigation = True
            txtSearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reapplies tax and cess rates from vwstockqty to every grid row for the tax mode the user
    ''' picked (0 none, 1 VAT, 2 IGST with cess and, for local sales without GSTIN in state 32,
    ''' flood cess), then recalculates totals. A half-entered item is dropped.
    ''' </summary>
    Private Sub cmbTaxMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxMode.SelectedIndexChanged
        ' With On Error Resume Next, a failing line (for example a null view column) is skipped
        ' and the loop goes on with the next line and row.
        On Error Resume Next
        ' The handler acts only when the combo box itself has focus. If SelectedIndex is changed
        ' from code while another control is active, the stored row rates stay as they are.
        If Me.ActiveControl Is Nothing Then Exit Sub
        If Me.ActiveControl.Name <> cmbTaxMode.Name Then Exit Sub
        ' A positive net amount means an item is still in the entry boxes. Clearing the search and
        ' name boxes and their Tags drops that item.
        If Val(txtNetAmount.Text) > 0 Then
            txtSearch.Text = ""
            txtSearch.Tag = ""
            txtItemName.Text = ""
            txtItemName.Tag = ""
            NotifyIcon("Tax Change ", "You are in the middle of a transaction. Clearing the item and changing tax percentage ", 5000)
        End If
        Dim sql As New sqlControl
        For i As Integer = 0 To DGVItem.RowCount - 1
            ' Rows with no item ID, such as the empty trailing row, are skipped.
            If Val(DGVItem(cItemID, i).Value) > 0 Then
                sql.Open("Select VAT,IGSTTaxPer,CessPEr,CompCessQty,NoofTaxClass,ItemID,slabtaxString,blnSlabSystem,FloodCessPer from vwstockqty where ItemID=" & Val(DGVItem(cItemID, i).Value))
                While Not sql.eof
                    ' Any mode value other than 0, 1 or 2 goes to the final Else. That branch
                    ' zeroes only the tax percentage and leaves the cess columns as they were.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        DGVItem(ctaxPer, i).Value = 0
                        DGVItem(cCCessPer, i).Value = 0
                        DGVItem(cCCompCessQty, i).Value = 0
                        DGVItem(cFloodCessPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        DGVItem(ctaxPer, i).Value = FormatAmt(Val(sql("VAT")), DCSApp.Gdecimal)
                        DGVItem(cCCessPer, i).Value = 0
                        DGVItem(cCCompCessQty, i).Value = 0
                        DGVItem(cFloodCessPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        DGVItem(ctaxPer, i).Value = FormatAmt(Val(sql("IGSTTaxPer")), DCSApp.Gdecimal)
                        DGVItem(cCCessPer, i).Value = FormatAmt(Val(sql("CessPEr")), DCSApp.Gdecimal)
                        DGVItem(cCCompCessQty, i).Value = FormatAmt(Val(sql("CompCessQty")), DCSApp.Gdecimal)
                        ' A GSTIN of four characters or fewer counts as no GSTIN.
                        If (mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 3) And txtGSTNo.Text.Length < 5 And Val(cmbStateCode.ItemData(cmbStateCode.SelectedIndex)) = 32 Then
                            DGVItem(cFloodCessPer, i).Value = FormatAmt(Val(sql("FloodCessPer")), DCSApp.Gdecimal)
                        Else
                            DGVItem(cFloodCessPer, i).Value = 0
                        End If
                        ' With more than one tax class the rate (or slab string) is the one for the voucher date.
                        Dim sqlDate As New sqlControl
                        ' This date-based rate replaces the IGSTTaxPer written above. The format
                        ' "dd/MMM/yyy" still prints a four-digit year such as 2024.
                        If Val(sql("NoofTaxClass")) > 1 Then
                            sqlDate.Open("Select itemID ,dbo.GetTaxPer(" & Val(sql("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & sql("ItemID"))
                            If sqlDate.eof = False Then DGVItem(ctaxPer, i).Value = FormatAmt(Val(sqlDate("IGSTTaxPer")), DCSApp.Gdecimal)
                        End If
                        ' The slab step runs last, so a slab rate picked by getSlabbasedTaxRate
                        ' from the row's rate overrides both earlier rates.
                        If Val(sql("blnSlabSystem")) > 0 Then
                            If Val(sql("NoofTaxClass")) > 1 Then
                                sqlDate.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(sql("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & sql("ItemID"))
                                If sqlDate.eof = False Then DGVItem(ctaxPer, i).Value = Val(getSlabbasedTaxRate(sqlDate("slabtaxString"), Val(DGVItem(cRate, i).Value)))
                            Else
                                DGVItem(ctaxPer, i).Value = Val(getSlabbasedTaxRate(sql("slabtaxString"), Val(DGVItem(cRate, i).Value)))
                            End If
                        End If
                    Else
                        DGVItem(ctaxPer, i).Value = 0
                    End If
                    ' If the view returns several rows for one ItemID, the values from the last
                    ' row are the ones left in the grid.
                    sql.MoveNext()
                End While
            End If
        Next
        ' Totals are recomputed once, after every row has its new rates.
        CALCTOTAL()
    End Sub

    ''' <summary>
    ''' The first cell of the picked row holds the itemstockid; its batchunique goes into the search
    ''' box and Enter is sent so the search box picks the batch.
    ''' </summary>
    Private Sub dgvSubMenu_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellDoubleClick
        Try
            ' The ID comes from the first cell of the row that holds the first selected cell. If
            ' there is no selection or the cell is Nothing, the empty Catch swallows the error.
            Dim vID As Integer = Val(dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(0).Value.ToString)
            txtSearch.Text = GetTableValue("tblItemStock", "batchunique", "where itemstockid=" & vID)
            txtSearch.Focus()
            ' SendKeys goes to whichever control has focus, so Focus must come first for txtSearch
            ' to receive the Enter.
            SendKeys.Send("{ENTER}")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In Enter-key mode 8 Enter here adds the line and sends focus back to the search box.
    ''' </summary>
    Private Sub txtItemDiscAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemDiscAmount.KeyDown
        Try
            If e.KeyCode = Keys.Enter And mytrans.intEnterKeyBehavourMode = 8 Then
                txtItemDiscAmount.SuppressNavigation = True
                btnFill_Click(sender, e)
                txtSearch.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtItemDiscAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemDiscAmount.TextChanged
        On Error Resume Next
        If Me.ActiveControl Is Nothing Then Exit Sub
        ' Recalculation runs only while the user is typing in this box. Text set from code while
        ' focus is elsewhere does not trigger it.
        If Me.ActiveControl.Name <> txtItemDiscAmount.Name Then Exit Sub
        calcItemAmount()
    End Sub

    Private Sub btngrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrid.Click
        Try
            frmGrid.Show()
            ' The form is shown before showgrid is handed DGVItem, and it is then given focus.
            frmGrid.showgrid(DGVItem)
            frmGrid.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
