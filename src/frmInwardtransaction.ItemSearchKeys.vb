' Handles the keyboard for the item search box and the batch list of an inward transaction form.
' On Enter, an item is picked from the dgvSubMenu list or from the typed text and loaded through
' FillItem, in one of three ways chosen by mytrans.IntSmartSearchBehavourMode. After a successful
' load, focus moves to the first usable entry field. Still in txtSearch_KeyDown, later steps move
' the list selection, cycle the search type and show the cost-centre quantity for the selected
' row. txtSearch.Tag carries the chosen id from the list into FillItem, and the visibility of
' panelsearch, batchDisplay and DGVBatch decides which path runs. In DGVBatch, Enter loads the
' batch on the current row and then either runs btnFill_Click or focuses the MRP box.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three steps in order: key dispatch, list navigation, then cost-centre quantity. An Exit
    ''' Sub in an earlier step skips all the later ones.
    ''' </summary>
    Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Dim myIndex As Integer
        Try
            ' These function keys act only while the search panel is shown, and they forward the
            ' same sender and arguments to the button handlers.
            If e.KeyCode = Keys.F3 And panelsearch.Visible = True Then
                btnNew_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And panelsearch.Visible = True Then
                btnItemEdit_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And panelsearch.Visible = True Then
                BTNrEFRESHsUBWINDOW_Click(sender, e)
            ElseIf e.KeyCode = Keys.F6 And panelsearch.Visible = True Then
                btnView_Click(sender, e)

            ElseIf e.KeyCode = Keys.Enter Then
                ' An empty box with no open list shows a notification and ends the handler before
                ' navigation or quantity work.
                If txtSearch.Text.Trim = "" And Not panelsearch.Visible Then
                    Dim notifier As New notifier
                    notifier.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                End If
                ' In mode 0 the item must come from the list, and the first row is selected when
                ' nothing is.
                If Me.mytrans.IntSmartSearchBehavourMode = 0 Then
                    panelsearch.Visible = False
                    If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                    If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    ' Val turns a non-numeric first cell into 0, which sends control to the
                    ' fallback on the ITEMID column.
                    txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    Dim itemid As String
                    ' This reads the ITEMID column of the last row, and it is used only when the
                    ' selected row gave no positive id.
                    itemid = Val(Me.dgvSubMenu.Item(Me.dgvSubMenu.Columns.Item("ITEMID").Index, Me.dgvSubMenu.Rows.Count - 1).Value)
                    If Val(txtSearch.Tag) > 0 Then
                        ' FillItem returns True when it loaded the item. Focus then goes to the
                        ' unit combo, else the batch combo if batch codes are on, else the rate
                        ' box if it is enabled and visible, else MRP.
                        If FillItem("", 0, Val(txtSearch.Tag), "") Then
                            panelsearch.Visible = False
                            If cmbUnit.Enabled Then
                                cmbUnit.Focus()
                            Else
                                If Me.cboBatch.Enabled And DCSApp.blnBatchCode Then
                                    Me.cboBatch.Focus()
                                Else
                                    If Me.txtrate.Enabled And txtrate.Visible = True Then
                                        Me.txtrate.Focus()
                                    Else
                                        Me.txtMRP.Focus()
                                    End If
                                End If
                            End If
                        End If
                    ElseIf itemid > 0 Then
                        ' The fallback passes the id as the second argument and 0 as the third,
                        ' the reverse of the call above.
                        If FillItem("", itemid, 0, "") Then
                            panelsearch.Visible = False
                            If cmbUnit.Enabled Then
                                cmbUnit.Focus()
                            Else
                                If Me.cboBatch.Enabled And DCSApp.blnBatchCode Then
                                    Me.cboBatch.Focus()
                                Else
                                    If Me.txtrate.Enabled And txtrate.Visible = True Then
                                        Me.txtrate.Focus()
                                    Else
                                        Me.txtMRP.Focus()
                                    End If
                                End If
                            End If
                        End If
                    End If

                    panelsearch.Visible = False
                ElseIf Me.mytrans.IntSmartSearchBehavourMode = 1 Then
                    If panelsearch.Visible = True Then
                        If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    End If
                    If FillItem(txtSearch.Text, 0, Val(txtSearch.Tag), "") Then
                        panelsearch.Visible = False
                        ' Focus is left alone while the batch list is showing, so the user can
                        ' pick a batch there first.
                        If Not Me.batchDisplay.Visible Then
                            If Me.cmbUnit.Enabled Then
                                Me.cmbUnit.Focus()
                            Else
                                If Me.cboBatch.Enabled And DCSApp.blnBatchCode Then
                                    Me.cboBatch.Focus()
                                Else
                                    If Me.txtrate.Enabled And txtrate.Visible = True Then
                                        Me.txtrate.Focus()
                                    Else
                                        Me.txtMRP.Focus()
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' If nothing loaded, the list is reopened filtered by the typed text.
                        ShowSubWindow(txtSearch.Text)
                    End If
                ElseIf Me.mytrans.IntSmartSearchBehavourMode = 2 Then

                    ' In mode 2, if no row is selected, indexing SelectedRows(0) throws, and the
                    ' message ends the handler.
                    If panelsearch.Visible = True Then
                        Try
                            txtSearch.Tag = ""
                            txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                        Catch ex As Exception
                            MsgBox("No such item or batch found in the list. Please sleect an existing item", MsgBoxStyle.Information)
                            Exit Sub
                        End Try
                    End If
                    If mytrans.BCString = "" Then
                    End If

                    ' Here the typed text goes as the fourth argument together with the list id.
                    If FillItem("", 0, Val(txtSearch.Tag), txtSearch.Text) Then
                        panelsearch.Visible = False
                        If cmbUnit.Enabled Then
                            cmbUnit.Focus()
                        Else
                            If Me.cboBatch.Enabled And DCSApp.blnBatchCode Then
                                Me.cboBatch.Focus()
                            Else
                                If Me.txtrate.Enabled And txtrate.Visible = True Then
                                    Me.txtrate.Focus()
                                Else
                                    Me.txtMRP.Focus()
                                End If
                            End If
                        End If
                    Else
                        ' On failure the list is reopened only when the batch grid is hidden.
                        If DGVBatch.Visible = True Then

                        Else
                            ShowSubWindow(txtSearch.Text)
                        End If
                    End If
                End If


            End If
            ' This part runs for every key, not just Enter, while the batch grid is hidden. Keys
            ' matching either constant reopen and refresh the list with the current text.
            If Not DGVBatch.Visible Then

                If e.KeyValue = cCCessPer Or e.KeyValue = cGrossValueAfterRateDiscount Then
                    panelsearch.Visible = True
                    panelsearch.BringToFront()
                    ShowSubWindow(txtSearch.Text)
                End If

                If e.KeyCode = Keys.Enter Then

                    ' With Enter mode 2, Enter also runs btnFill_Click right after the item load
                    ' above, and the handler ends there.
                    If mytrans.intEnterKeyBehavourMode = 2 Then
                        btnFill_Click(sender, e)
                        Exit Sub
                    End If
                End If
            Else

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Try
            Dim vTxtBox As TextBox = sender

            If Me.panelsearch.Visible = True Then
                ' An empty list ends the handler, so the cost-centre quantity is not refreshed
                ' either.
                If Me.dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                ' Moves the selection one row down, for example from index 2 to 3 in a five-row
                ' list. Setting e.Handled keeps the key from reaching the text box.
                If e.KeyValue = cCCessPer Then
                    'down arrow
                    If Me.dgvSubMenu.SelectedRows(0).Index < Me.dgvSubMenu.RowCount - 1 Then
                        myIndex = (Me.dgvSubMenu.SelectedRows(0).Index + 1)

                    End If
                    Me.dgvSubMenu.ClearSelection()
                    If myIndex > -1 Then
                        Me.dgvSubMenu.Rows(myIndex).Selected = True
                    End If
                    e.Handled = True
                ElseIf e.KeyValue = cGrossValueAfterRateDiscount Then
                    If Me.dgvSubMenu.SelectedRows(0).Index < Me.dgvSubMenu.RowCount Then
                        myIndex = Me.dgvSubMenu.SelectedRows(0).Index - 1
                    End If
                    If myIndex < 0 Then myIndex = 0
                    Me.dgvSubMenu.ClearSelection()
                    If myIndex > -1 Then
                        Me.dgvSubMenu.Rows(myIndex).Selected = True
                    End If
                    e.Handled = True

                End If
                ' Shows the second cell of the selected row as the current choice.
                Me.lblSelected.Text = Me.dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' When the row below the selection is off screen, the list scrolls so that the
                ' selected row becomes the top visible row.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso Not dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed Then dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                ' PageDown and PageUp cycle the search type and wrap around: with three types,
                ' PageDown at index 2 goes to 0, and PageUp at 0 goes to 2.
                If e.KeyCode = Keys.PageDown Then
                    If Me.cboSearchType.SelectedIndex < Me.cboSearchType.Items.Count - 1 Then
                        Me.cboSearchType.SelectedIndex = Me.cboSearchType.SelectedIndex + 1
                    Else
                        Me.cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then
                    If Me.cboSearchType.SelectedIndex > 0 Then
                        Me.cboSearchType.SelectedIndex = Me.cboSearchType.SelectedIndex - 1
                    Else
                        Me.cboSearchType.SelectedIndex = Me.cboSearchType.Items.Count - 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors whose message contains "Index" are ignored quietly; others are shown as a
            ' warning titled with the product name.
            If InStr(ex.Message, "Index") > 0 Then
            Else
                System.Windows.Forms.MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try

        ' Runs on every key in the box while cost centres are on. It uses the stock id in the first
        ' cell of the selected list row and the selected cost centre.
        If DCSApp.BlnCostCentre = True Then
            ' strQty stays empty when nothing is selected or the fetch fails, so the label then
            ' shows 0 in the amount format.
            Dim strQty As String = ""
            Try
                If Me.dgvSubMenu.SelectedRows.Count > 0 Then
                    If Me.dgvSubMenu.SelectedRows(0).Cells(0).Value IsNot Nothing Then
                    ' The stock id and the cost-centre id from the combo's ItemData are both
                    ' parsed with Val and then converted to Long.
                    strQty = getQtyCCIDwise(CLng(Val(Me.dgvSubMenu.SelectedRows(0).Cells(0).Value)), CLng(Val(Me.cmbCostCentre.ItemData(Me.cmbCostCentre.SelectedIndex))))
                    End If
                End If

            Catch ex As Exception
                MsgBox("Qty fetch according to cost centre encountered some problem. " & ex.Message, MsgBoxStyle.Information)
            End Try
            ' The raw quantity is formatted with the app's amount format string before it is
            ' displayed.
            strQty = Format((Val(strQty)), DCSApp.GBizAmtClc)
            lblQoh.Text = strQty
        Else

        End If

    End Sub

    Private Sub DGVBatch_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBatch.CellClick

    End Sub
    ''' <summary>
    ''' Enter loads the batch on the current row, arrow keys are left to the grid, and any other key
    ''' shows a prompt.
    ''' </summary>
    Private Sub DGVBatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVBatch.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key press stops the grid from also moving to the next row on
                ' Enter.
                e.SuppressKeyPress = True
                Try
                    Dim myIndex As Integer = Convert.ToInt64(Me.DGVBatch.CurrentCell.RowIndex)
                    ' Rows at index Count-1 or beyond are ignored; with four rows, the row at
                    ' index 3 does nothing.
                    If myIndex >= DGVBatch.Rows.Count - 1 Then Exit Sub

                    ' The batch id is read from the first column.
                    Dim myBatchID As Integer = Me.DGVBatch.Rows(myIndex).Cells(0).Value
                    ' The batch id goes as FillItem's third argument. On success, mode 0 continues
                    ' straight into btnFill_Click, and the other modes move focus to MRP.
                    If FillItem("", 0, myBatchID, "") Then
                        batchDisplay.Visible = False
                        If mytrans.IntSmartSearchBehavourMode = 0 Then
                            btnFill_Click(sender, e)
                        Else
                            Me.txtMRP.Focus()
                        End If
                    Else

                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End Try
            ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then

            Else

                MessageBox.Show("Please press Enter or Up Down arrows to select", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


End Class
