' Handles keyboard-driven item lookup from the transaction form's search box. Function keys
' trigger item actions, and Enter turns the typed text or the highlighted row of dgvSubMenu into
' an item through FillItem. Arrow and page keys move through that list and cycle the search types.
' How Enter picks the item depends on mytrans.IntSmartSearchBehavourMode, and whether it then adds
' the item depends on mytrans.intEnterKeyBehavourMode. txtSearch.Tag carries the chosen item id
' from the list into FillItem, and DGVBatch has its own Enter handler that fills its chosen row
' and passes it to btnFill_Click.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two stages for every key. The first acts on function keys and Enter, then re-enables
    ''' txtSearch. The second moves the dgvSubMenu selection, refreshes the selected-item labels and
    ''' cycles cboSearchType, but only while panelsearch is visible. An Exit Sub in the first stage
    ''' skips the second.
    ''' </summary>
    Public Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Dim index As Integer
            ' F3, F4, F8 and F6 only act while the result panel is showing, so these keys do
            ' nothing in the box otherwise.
            If e.KeyCode = Keys.F3 And panelsearch.Visible = True Then
                Call btnNew_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And panelsearch.Visible = True Then
                Call btnItemEdit_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And panelsearch.Visible = True Then
                Call BTNrEFRESHsUBWINDOW_Click(sender, e)
            ElseIf e.KeyCode = Keys.F6 And panelsearch.Visible = True Then
                Call btnView_Click(sender, e)
            ElseIf e.KeyCode = Keys.Return Then
                ' The box is disabled during the lookup so it takes no more typing. DoEvents lets
                ' the disabled state repaint before the slower work, and every exit path below
                ' turns it back on.
                txtSearch.Enabled = False
                Application.DoEvents()
                If txtSearch.Text.Trim = "" And panelsearch.Visible = False Then
                    Dim notify As New notifier
                    notify.shownotification("Searching items", "Could not find any item")
                    txtSearch.Enabled = True
                    Application.DoEvents()
                    Exit Sub
                End If
                ' In list mode the typed text is ignored. The item always comes from a grid row,
                ' the highlighted one or else the first.
                If mytrans.IntSmartSearchBehavourMode = mdlVouchertype.SmartSearchBehavourModes.SearchList Then
                    panelsearch.Visible = False
                    If dgvSubMenu.Rows.Count = 0 Then
                        txtSearch.Enabled = True
                        Application.DoEvents()
                        Exit Sub
                    End If
                    If dgvSubMenu.SelectedRows.Count = 0 Then
                        dgvSubMenu.Rows(0).Selected = True
                    End If
                    ' Val turns the id in column 0 into a number, and non-numeric text becomes 0.
                    ' Tag then feeds the id argument of FillItem.
                    txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If FillItem("", 0, Val(txtSearch.Tag), "", False) = True Then
                        panelsearch.Visible = False
                        txtQty.Focus()
                    End If
                    panelsearch.Visible = False
                ElseIf mytrans.IntSmartSearchBehavourMode = mdlVouchertype.SmartSearchBehavourModes.JustSearch Then
                    'need to find exact match.. if no exact match we should show window
                    If panelsearch.Visible = True Then
                        ' Tag is only overwritten while the list is open, otherwise it keeps its
                        ' earlier value. With no row selected the first row is taken, as in the
                        ' list mode; an empty list leaves Tag as it was.
                        If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    End If
                    ' Passes both the typed text and the stored id. When no item is found, the
                    ' result window opens filtered by the same text. When batchDisplay is showing
                    ' after a match, focus is not moved to quantity.
                    If FillItem(txtSearch.Text, 0, Val(txtSearch.Tag), "", False) = True Then
                        panelsearch.Visible = False
                        If batchDisplay.Visible = False Then
                            txtQty.Focus()
                        End If
                    Else
                        ShowSubWindow(txtSearch.Text)
                    End If
                ElseIf mytrans.IntSmartSearchBehavourMode = mdlVouchertype.SmartSearchBehavourModes.JustSearchDispname_NoWildcard_evethoughitexactItem Then
                    If panelsearch.Visible = True Then
                        Try
                            ' If no row is selected the exception is swallowed, and Tag keeps its
                            ' earlier id.
                            txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                        Catch ex As Exception
                        End Try
                    End If
                    Dim blnnoItem As Boolean = False
                    If mytrans.BCString = "" Then
                    End If
                    ' In this mode the typed text goes in the fourth argument instead of the
                    ' first, next to the id from Tag.
                    If FillItem("", 0, Val(txtSearch.Tag), txtSearch.Text, blnnoItem) = True Then
                        panelsearch.Visible = False
                        txtQty.Focus()
                        ''if no txsearch.tag, it is not from list. Hence maintain enabled= true ana dotn focus
                        If blnnoItem = True Then
                            txtSearch.Enabled = True
                            Application.DoEvents()
                            txtSearch.Focus()
                            Exit Sub
                        End If
                    Else
                        ' When no item is found and the batch grid is up, the result window is not
                        ' opened, so the batch grid keeps the screen.
                        If DGVBatch.Visible = True Then
                        Else
                            ShowSubWindow(txtSearch.Text)
                        End If
                    End If
                End If
            End If
            ' This post-step runs only while the batch grid is hidden.
            If DGVBatch.Visible = False Then
                ' These two keys open the result panel and rebuild it from the current text before
                ' the second stage moves the selection.
                If e.KeyValue = CCategoryID Or e.KeyValue = cCostRate Then
                    'down or up arrow
                    panelsearch.Visible = True
                    panelsearch.BringToFront()
                    ShowSubWindow(txtSearch.Text)
                End If
                If e.KeyCode = Keys.Return Then
                    '2017-11-01: New Code..if user hits enter key on search box, the first row in the grid must be added to list
                    If mytrans.intEnterKeyBehavourMode = mdlVouchertype.EnterKeyBehavour.Add Then
                        Me.Refresh()
                        Application.DoEvents()
                        txtSearch.Enabled = False
                        Application.DoEvents()
                        If txtSearch.Text <> "" Then
                            btnFill_Click(sender, e)
                        End If
                        txtSearch.Enabled = True
                        Application.DoEvents()
                        txtSearch.Focus()
                        Exit Sub
                    End If
                End If
            Else
            End If
            Try
                txtSearch.Enabled = True
                Application.DoEvents()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' After an error the box is re-enabled and the message shown, and execution still
            ' falls through to the second stage.
            txtSearch.Enabled = True
            Application.DoEvents()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Dim txtBox As TextBox
        Try
            txtBox = sender
            If panelsearch.Visible = True Then
                Dim rowIndex As Integer
                If dgvSubMenu.Rows.Count = 0 Then
                    txtSearch.Enabled = True
                    Application.DoEvents()
                    Exit Sub
                End If
                If dgvSubMenu.SelectedRows.Count = 0 Then
                    dgvSubMenu.Rows(0).Selected = True
                End If
                If e.KeyValue = CCategoryID Then 'down arrow
                    ' rowIndex starts at 0, so on the last row the condition fails and the
                    ' selection wraps to the top. For example, with 5 rows and row 4 selected, row
                    ' 0 becomes selected.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then
                        rowIndex = dgvSubMenu.SelectedRows(0).Index + 1
                    End If
                    dgvSubMenu.ClearSelection()
                    If rowIndex > -1 Then
                        dgvSubMenu.Rows(rowIndex).Selected = True
                    End If
                    e.Handled = True
                ElseIf e.KeyValue = cCostRate Then  'up arrow
                    ' Moving up from row 0 gives -1, which is clamped to 0, so the top row stays
                    ' selected.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then
                        rowIndex = dgvSubMenu.SelectedRows(0).Index - 1
                    End If
                    If rowIndex < 0 Then
                        rowIndex = 0
                    End If
                    dgvSubMenu.ClearSelection()
                    If rowIndex > -1 Then
                        dgvSubMenu.Rows(rowIndex).Selected = True
                    End If
                    e.Handled = True
                End If

                ' Column 1 of the selected row is shown as the selected item's text.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                If DCSApp.BlnCostCentre Then
                    lblQty.Text = ""
                    ' When cost centres are used, the quantity is looked up for the selected item
                    ' id and the ItemData of the chosen cost centre. It is then formatted with
                    ' GBizAmtClc and copied to lblQoh.
                    lblQty.Text = getQtyCCIDwise(Val(dgvSubMenu.SelectedRows(0).Cells(0).Value), Val(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex)))
                    lblQty.Text = Format(Val(lblQty.Text), DCSAPP.GBizAmtClc)
                    lblQoh.Text = lblQty.Text
                Else
                End If
                ' On the last row there is no next row to check, so the scroll check is skipped.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso (dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed = False) Then
                    ' If the row after the selection is off screen, the grid scrolls so the
                    ' selected row sits at the top.
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If
                ' Page Down moves to the next search type and wraps from the last back to the
                ' first.
                If e.KeyCode = Keys.Next Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.Prior Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        ' Page Up from the first search type wraps to the last.
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If
            End If
        Catch ex As Exception
            txtSearch.Enabled = True
            Application.DoEvents()
            ' Exceptions whose message contains "Index", such as from an empty selection, are
            ' dropped without a message.
            If InStr(ex.Message, "Index") > 0 Then
            Else
                MessageBox.Show(ex.Message, My.Settings.MainProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    Private Sub DGVBatch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVBatch.CellClick
    End Sub

    ''' <summary>
    ''' Lets the user choose a batch row with Enter. Only Up and Down are accepted besides Enter,
    ''' and any other key shows a warning.
    ''' </summary>
    Private Sub DGVBatch_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVBatch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press keeps the grid from moving its current cell down before
            ' the row is read.
            e.SuppressKeyPress = True
            Try
                Dim lngindex As Integer
                lngindex = CLng(DGVBatch.CurrentCell.RowIndex)
                ' Only rows before the grid's last row are filled, so Enter on the last row does
                ' nothing.
                If lngindex < DGVBatch.Rows.Count - 1 Then
                    ' Column 0 holds the id passed to FillItem.
                    Dim row As Integer = CInt(DGVBatch.Rows(lngindex).Cells(0).Value)
                    ' On success the batch panel is hidden and btnFill_Click is called in both
                    ' branches. Only outside list mode is focus sent back to the search box.
                    If FillItem("", 0, row, "", False) = True Then
                        batchDisplay.Visible = False
                        If mytrans.IntSmartSearchBehavourMode = mdlVouchertype.SmartSearchBehavourModes.SearchList Then
                            btnFill_Click(sender, e)
                        Else
                            btnFill_Click(sender, e)
                            txtSearch.Focus()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            End Try
        Else
            If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
                MessageBox.Show("Please press Enter or Up Down arrows to select", My.Settings.MainProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Else
            End If
        End If
    End Sub
End Class
