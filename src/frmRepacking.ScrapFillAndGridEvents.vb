' Adds scrap lines from the scrap entry boxes into dgvItemScrap and handles clicks, keys and edits
' on the raw-material and scrap grids. The fill button takes the chosen stock item from
' txtSearchScrap.Tag and reads barcode, expiry, unit, MRP, rates and dates from column 1 of
' dgvItemMasterScrap, so that grid must already hold the chosen item's details. Adding a stock ID
' that is already in the grid only raises that row's quantity. A new item goes into the trailing
' blank row, and a fresh blank row is added after it. Both grids follow one event pattern:
' clicking a cell that reads Delete or Edit removes or loads a row, other clicks reload stock
' locations, and edits call CALCTOTALRaw or CALCTOTALScrap to refresh totals.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Sub btnFillScrap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillScrap.Click
        ' Declared outside the Try so the later blocks can read it. If the first block fails
        ' before it is set, it keeps the Boolean default False, and a blank row is still appended
        ' below.
        Dim blnaddlocation As Boolean
        Try
            Dim rowindex As Integer
            ' Item name and rate are both required; an empty box stops here with a notification
            ' and leaves the grid unchanged.
            If txtItemNameScrap.Text.ToString = "" Then
                mdlMain.NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            End If
            If txtRateScrap.Text.ToString = "" Then
                mdlMain.NotifyIcon("ButtonFill", "Please enter Rate.", 5000)
                Exit Sub
            End If
            ' For parent voucher type 20 the typed rate is compared with row 10 of the master
            ' grid, the same cell later stored in cScrapPrate. For example, master 12.5 and typed
            ' 13 trigger the prompt. Yes opens the batch window and exits without adding a line.
            ' No falls through and adds the line at the typed rate.
            If mytrans.MParentVchTypeID = 20 Then
                If Val(dgvItemMasterScrap.Item(1, 10).Value) <> Val(txtRateScrap.Text) Then
                    If MsgBox(" Purchase Rate Entered does not match with rates entered in the itemBatch . Do you want to add a new batch now or proceed with current batch", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Dim intItemStockID, intitemStockGroupID, intitemid As Integer
                        intItemStockID = Val(txtSearchScrap.Tag)
                        ' The stock group and item IDs for the batch window are looked up in
                        ' tblItemStock using the stock ID held in txtSearchScrap.Tag.
                        intitemStockGroupID = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & intItemStockID)
                        intitemid = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & intItemStockID)
                        ' The entry boxes are cleared and quantity reset to 1 before the modal
                        ' batch window opens, so a fresh entry starts after it closes.
                        txtSerialNoScrap.Text = ""
                        txtSearchScrap.Text = ""
                        txtQtyScrap.Text = 1
                        frmItemBatch.Loadwindow(True, Val(intitemStockGroupID), intitemid)
                        frmItemBatch.ShowDialog()
                        frmItemBatch.Focus()
                        Exit Sub

                    End If

                End If
            End If

            Dim itemStockID As Long
            itemStockID = Val(txtSearchScrap.Tag)
            ' A result of -1 means the stock ID is not in the grid yet. Otherwise only the
            ' quantity cell of the existing row is written: a row holding 2 with 3 entered becomes
            ' 5, and its other cells keep their earlier values.
            rowindex = getrowIndexOnItemStockID(itemStockID, dgvItemScrap)
            If rowindex = -1 Then
                ' The new-line branch below works on Rows.Count - 1 directly rather than on
                ' rowindex.
                rowindex = dgvItemScrap.RowCount - 1
                blnaddlocation = False
            Else
                blnaddlocation = True
                dgvItemScrap.Item(cScrapQty, rowindex).Value = Val(dgvItemScrap.Item(cScrapQty, rowindex).Value) + Val(txtQtyScrap.Text)
            End If
            If blnaddlocation = False Then
                ' An empty grid gets one row first, so that Rows.Count - 1 is a valid index.
                If dgvItemScrap.Rows.Count = 0 Then
                    AddRow(Me.dgvItemScrap)
                End If

                ' A nonzero code tag means the last row already holds an item, so a row is
                ' appended. A trailing row whose tag is empty reads as 0 and is reused.
                If Val(dgvItemScrap.Item(cScrapItemCode, dgvItemScrap.RowCount - 1).Tag) <> 0 Then
                    Call AddRow(dgvItemScrap)
                End If
                ' The serial number is the row count, so a line placed in the fourth row gets 4.
                dgvItemScrap.Item(cScrapSlNo, dgvItemScrap.Rows.Count - 1).Value = dgvItemScrap.Rows.Count
                dgvItemScrap.Item(cScrapItemCode, dgvItemScrap.Rows.Count - 1).Value = txtSearchScrap.Text.ToString
                ' The stock ID kept in this tag is what CellClick later passes to
                ' RefilDGVItemScrap.
                dgvItemScrap.Item(cScrapItemCode, dgvItemScrap.Rows.Count - 1).Tag = Val(txtSearchScrap.Tag)
                dgvItemScrap.Item(cScrapItemName, dgvItemScrap.Rows.Count - 1).Value = txtItemNameScrap.Text.ToString
                dgvItemScrap.Item(cScrapItemName, dgvItemScrap.Rows.Count - 1).Tag = txtItemNameScrap.Tag
                If txtItemNameScrap.Tag IsNot Nothing Then
                    dgvItemScrap.Item(cScrapItemName, dgvItemScrap.Rows.Count - 1).Tag = txtItemNameScrap.Tag
                Else
                    dgvItemScrap.Item(cScrapItemName, dgvItemScrap.Rows.Count - 1).Tag = 0
                End If
                ' Master grid values are taken from column 1 by fixed row: 2 for barcode, 3 for
                ' expiry and 6 for unit. The Edit branch of dgvItemScrap_CellClick writes rows 2
                ' and 3 back from the same columns.
                dgvItemScrap.Item(cScrapBarCode, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 2).Value
                dgvItemScrap.Item(cScrapExpiry, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 3).Value
                dgvItemScrap.Item(cScrapUnit, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 6).Value
                Dim TempCostPrice As Double = Val(dgvItemMasterScrap.Item(1, 10).Value)

                dgvItemScrap.Item(cScrapSerialNo, dgvItemScrap.Rows.Count - 1).Value = txtSerialNoScrap.Text
                dgvItemScrap.Item(cScrapQty, dgvItemScrap.Rows.Count - 1).Value = Val(txtQtyScrap.Text)
                ' The rate is formatted with an empty second argument, unlike the other amounts,
                ' which use DCSApp.Gdecimal. The formatted text is also copied into the cell's
                ' Tag.
                dgvItemScrap.Item(cScrapRate, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(txtRateScrap.Text), "")
                dgvItemScrap.Item(cScrapRate, dgvItemScrap.Rows.Count - 1).Tag = dgvItemScrap.Item(cScrapRate, dgvItemScrap.Rows.Count - 1).Value
                dgvItemScrap.Item(cScrapMRP, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMasterScrap.Item(1, 5).Value)), DCSApp.Gdecimal)
                dgvItemScrap.Item(cScrapStockMRP, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMasterScrap.Item(1, 5).Value)), DCSApp.Gdecimal)
                ' Gross, taxable and tax amounts come from form-level variables, not from this
                ' row's inputs. They hold whatever the last calculation left, so that calculation
                ' has to run before the button is clicked.
                dgvItemScrap.Item(cScrapGrossAmt, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(dblGrossValueAfterRateDiscount), DCSApp.Gdecimal) 'SET GROSSVALUEAFTERRATEDISCOUNT
                dgvItemScrap.Item(cScraptaxable, dgvItemScrap.Rows.Count - 1).Value = dbltaxableValueAfterItemDiscount 'SET dbltaxableValueAfterItemDiscount
                dgvItemScrap.Item(cScraptaxPer, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMasterScrap.Item(1, 7).Value)), DCSApp.Gdecimal)
                ' This second write replaces the value just taken from master row 7, so the cell
                ' ends up holding the percent typed in txtTaxPerScrap.
                dgvItemScrap.Item(cScraptaxPer, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(txtTaxPerScrap.Text), DCSApp.Gdecimal)
                dgvItemScrap.Item(cScraptax, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(dbltaxAmount), DCSApp.Gdecimal) 'SET TAXAMOUNT
                dgvItemScrap.Item(cScrapGSTTaxPer, dgvItemScrap.Rows.Count - 1).Value = 0 'SET ITEMWISE DISCOUNT
                dgvItemScrap.Item(cScrapNetAmount, dgvItemScrap.Rows.Count - 1).Value = FormatAmt(Val(txtNetAmountScrap.Text.ToString), DCSApp.Gdecimal)
                dgvItemScrap.Item(cScrapItemID, dgvItemScrap.Rows.Count - 1).Value = txtItemNameScrap.Tag
                ' Master rows 8 through 14 are copied into the remaining columns as they are, with
                ' no formatting.
                dgvItemScrap.Item(cScrapRateinclusive, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 8).Value
                dgvItemScrap.Item(cScrapPrate, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 10).Value
                dgvItemScrap.Item(cScrapCrate, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 9).Value 'Hsn Code
                dgvItemScrap.Item(cScrapUnit, dgvItemScrap.Rows.Count - 1).Tag = dgvItemMasterScrap.Item(1, 11).Value 'avgprice
                dgvItemScrap.Item(cScrapCCessPer, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 12).Value 'MRP
                dgvItemScrap.Item(cScrapCCompCessQty, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 13).Value 'Manufacturing Date 
                dgvItemScrap.Item(cScrapCoolie, dgvItemScrap.Rows.Count - 1).Value = dgvItemMasterScrap.Item(1, 14).Value 'Expiry Date 

            End If
            ' The search, serial and tax boxes are cleared and quantity defaults to 1 for the next
            ' entry; the item name and rate boxes keep their text.
            txtSerialNoScrap.Text = ""

            txtSearchScrap.Text = ""
            txtTaxPerScrap.Text = ""
            txtQtyScrap.Text = 1

            CALCTOTALScrap()
        Catch ex As Exception
            ' Any error in the steps above is shown as a message, and the blocks below still run.
            MsgBox(Err.Description, MsgBoxStyle.Information)
        End Try
        Try 'to add next row for entry
            ' A blank entry row is appended only when a new line was written; merging into an
            ' existing row leaves the row count unchanged.
            If Not blnaddlocation Then Call AddRow(dgvItemScrap)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Exit Sub
        End Try

        ' Focus and scrolling sit in their own Try blocks with empty Catch parts, so a failure in
        ' one shows no message and does not stop the other.
        Try
            txtSearchScrap.Focus()
        Catch ex As Exception
        End Try
        Try

            dgvItemScrap.ClearSelection()
            ' Scrolls to and selects the last row, which is the blank row just appended for a new
            ' line.
            dgvItemScrap.FirstDisplayedScrollingRowIndex = dgvItemScrap.RowCount - 1
            dgvItemScrap.Rows(dgvItemScrap.RowCount - 1).Selected = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgvItemRaw_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemRaw.CellValidated
        On Error Resume Next

        ' Totals are recalculated only while the grid itself has focus. If validation fires
        ' because the user moved to another control, the recalculation is skipped. Errors in this
        ' handler are ignored.
        If Me.ActiveControl.Name <> dgvItemRaw.Name Then Exit Sub
        CALCTOTALRaw()

    End Sub

    Private Sub dgvItemRaw_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvItemRaw.KeyDown
        ' SendKeys queues these keys, so they are processed after the grid has handled the key
        ' itself. Enter normally moves down one row; {up} undoes that, leaving a net move of one
        ' cell to the left. IMENonconvert moves up one row and right one column.
        If e.KeyCode = Keys.IMENonconvert Then
            SendKeys.Send("{up}")
            SendKeys.Send("{right}")
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{up}")
            SendKeys.Send("{left}")
        End If

    End Sub

    Private Sub dgvItemRaw_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemRaw.CellClick
        Try
            ' The quantity-on-hand label is reset to 0 with the grid panel's colour before the
            ' click is handled.
            lblQoh.Text = 0
            lblQoh.BackColor = Me.tlbgrid.BackColor

            ' This skips the last row, which is the blank entry row. With 5 rows (indices 0 to 4),
            ' a click on row 4 is greater than 3 and exits.
            If e.RowIndex > Val(dgvItemRaw.Rows.Count - 2) Then Exit Sub  'To skip Empty blank
            Dim strCell As String = ""
            If IsDBNull(dgvItemRaw.CurrentCell.Value) = False Then
                strCell = dgvItemRaw.CurrentCell.Value
            Else
                ' A DBNull cell is overwritten with 0. strCell stays empty, so the click falls
                ' through to the stock-location branch.
                dgvItemRaw.CurrentCell.Value = 0
            End If
            If strCell = "Delete" Then
                dgvItemRaw.Rows.RemoveAt(e.RowIndex)
                CALCTOTALRaw()
                ' In edit mode, deleting a line disables the Delete and Cancel buttons.
                If mytrans.BlnEditMode Then
                    btnDelete.Enabled = False
                    btnCancel.Enabled = False
                End If
            ElseIf strCell = "Edit" Then
                ' Edit copies the row into the entry boxes and back into master rows 2, 7 and 3,
                ' the same cells the fill step reads for barcode, tax percent and expiry.
                txtItemName.Text = dgvItemRaw.Item(cRawItemName, e.RowIndex).Value.ToString
                txtQty.Text = dgvItemRaw.Item(cRawQty, e.RowIndex).Value.ToString
                txtrate.Text = dgvItemRaw.Item(cRawRate, e.RowIndex).Value.ToString
                txtSerialNo.Text = dgvItemRaw.Item(cRawSerialNo, e.RowIndex).Value.ToString
                txtNetAmount.Text = dgvItemRaw.Item(cRawNetAmount, e.RowIndex).Value.ToString
                dgvItemMasterRaw.Item(1, 2).Value = dgvItemRaw.Item(cRawBarCode, e.RowIndex).Value.ToString ' vchtypeid
                txtNetAmount.Text = dgvItemRaw.Item(cRawNetAmount, e.RowIndex).Value.ToString
                dgvItemMasterRaw.Item(1, 7).Value = dgvItemRaw.Item(cRawtaxPer, e.RowIndex).Value.ToString  ' vchtypeid
                dgvItemMasterRaw.Item(1, 3).Value = dgvItemRaw.Item(cRawExpiry, e.RowIndex).Value.ToString  ' vchtypeid
                CALCTOTALRaw()
            Else
                If e.RowIndex >= 0 Then
                    ' Any other cell reloads the item's stock locations from the stock ID kept in
                    ' the item code tag. The row check excludes the header row.
                    RefilDGVItemRaw(Val(dgvItemRaw.Item(cRawItemCode, e.RowIndex).Tag)) 'to fill stock locations
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub dgvItemRaw_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemRaw.CellEndEdit
        On Error Resume Next

        If Me.ActiveControl.Name <> dgvItemRaw.Name Then Exit Sub
        CALCTOTALRaw()
        ' Finishing an edit in column 11 of a row whose next row has no item name sends focus to
        ' the search box of the selected tab, but only when that box is enabled and visible.
        If e.ColumnIndex = 11 Then
            If dgvItemRaw.Item(cRawItemName, e.RowIndex + 1).Value = "" Then
                If tabItems.SelectedTab Is tpgFinishedProduct Then

                    If txtSearch.Enabled And txtSearch.Visible Then
                        txtSearch.Focus()
                    End If
                ElseIf tabItems.SelectedTab Is tpgRawMaterials Then

                    If txtSearchRaw.Enabled And txtSearchRaw.Visible Then
                        txtSearchRaw.Focus()

                    End If
                ElseIf mytrans.blnshowscrap Then
                    If tabItems.SelectedTab Is tpgScrap Then

                        If txtSearchScrap.Enabled And txtSearchScrap.Visible Then
                            txtSearchScrap.Focus()

                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub dgvItemRaw_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvItemRaw.DataError
        ' Bad input in columns whose ValueType is not Double shows a notification; errors in
        ' Double columns pass with no message.
        If dgvItemRaw.Columns(e.ColumnIndex).ValueType.ToString <> "System.Double" Then
            Dim obj As New notifier
            obj.shownotification("Transaction", "Enter Correct Data")
        End If
    End Sub

    Private Sub dgvItemScrap_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemScrap.CellValidated
        On Error Resume Next

        ' Same rule as the raw grid: recalculate only while this grid has focus.
        If Me.ActiveControl.Name <> dgvItemScrap.Name Then Exit Sub
        CALCTOTALScrap()

    End Sub

    Private Sub dgvItemScrap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvItemScrap.KeyDown
        ' Same queued-key movement as dgvItemRaw_KeyDown.
        If e.KeyCode = Keys.IMENonconvert Then
            SendKeys.Send("{up}")
            SendKeys.Send("{right}")
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{up}")
            SendKeys.Send("{left}")
        End If

    End Sub

    Private Sub dgvItemScrap_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemScrap.CellClick
        Try
            lblQoh.Text = 0
            lblQoh.BackColor = Me.tlbgrid.BackColor

            ' The trailing blank row and the header are skipped as in the raw grid.
            If e.RowIndex > Val(dgvItemScrap.Rows.Count - 2) Then Exit Sub  'To skip Empty blank
            Dim strCell As String = ""
            If IsDBNull(dgvItemScrap.CurrentCell.Value) = False Then
                strCell = dgvItemScrap.CurrentCell.Value
            Else
                dgvItemScrap.CurrentCell.Value = 0
            End If
            If strCell = "Delete" Then
                dgvItemScrap.Rows.RemoveAt(e.RowIndex)
                CALCTOTALScrap()
                If mytrans.BlnEditMode Then
                    btnDelete.Enabled = False
                    btnCancel.Enabled = False
                End If
            ElseIf strCell = "Edit" Then
                ' Loads the scrap row into the shared entry boxes and into master rows 2, 7 and 3
                ' of dgvItemMasterScrap.
                txtItemName.Text = dgvItemScrap.Item(cScrapItemName, e.RowIndex).Value.ToString
                txtQty.Text = dgvItemScrap.Item(cScrapQty, e.RowIndex).Value.ToString
                txtrate.Text = dgvItemScrap.Item(cScrapRate, e.RowIndex).Value.ToString
                txtSerialNo.Text = dgvItemScrap.Item(cScrapSerialNo, e.RowIndex).Value.ToString
                txtNetAmount.Text = dgvItemScrap.Item(cScrapNetAmount, e.RowIndex).Value.ToString
                dgvItemMasterScrap.Item(1, 2).Value = dgvItemScrap.Item(cScrapBarCode, e.RowIndex).Value.ToString ' vchtypeid
                txtNetAmount.Text = dgvItemScrap.Item(cScrapNetAmount, e.RowIndex).Value.ToString
                dgvItemMasterScrap.Item(1, 7).Value = dgvItemScrap.Item(cScraptaxPer, e.RowIndex).Value.ToString  ' vchtypeid
                dgvItemMasterScrap.Item(1, 3).Value = dgvItemScrap.Item(cScrapExpiry, e.RowIndex).Value.ToString  ' vchtypeid
                CALCTOTALScrap()
            Else
                If e.RowIndex >= 0 Then
                    ' Passes the stock ID that btnFillScrap_Click stored in the item code tag.
                    RefilDGVItemScrap(Val(dgvItemScrap.Item(cScrapItemCode, e.RowIndex).Tag)) 'to fill stock locations
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub dgvItemScrap_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemScrap.CellEndEdit
        On Error Resume Next

        If Me.ActiveControl.Name <> dgvItemScrap.Name Then Exit Sub
        CALCTOTALScrap()
        ' Column 11 on the last filled row returns focus to the search box of the selected tab.
        If e.ColumnIndex = 11 Then
            If dgvItemScrap.Item(cScrapItemName, e.RowIndex + 1).Value = "" Then
                If tabItems.SelectedTab Is tpgFinishedProduct Then

                    If txtSearch.Enabled And txtSearch.Visible Then
                        txtSearch.Focus()
                    End If
                ElseIf tabItems.SelectedTab Is tpgScrap Then

                    If txtSearchScrap.Enabled And txtSearchScrap.Visible Then
                        txtSearchScrap.Focus()

                    End If
                ElseIf mytrans.blnshowscrap Then
                    If tabItems.SelectedTab Is tpgScrap Then

                        If txtSearchScrap.Enabled And txtSearchScrap.Visible Then
                            txtSearchScrap.Focus()

                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub dgvItemScrap_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvItemScrap.DataError
        ' Errors in non-Double columns produce a notification; Double columns are left without a
        ' message.
        If dgvItemScrap.Columns(e.ColumnIndex).ValueType.ToString <> "System.Double" Then
            Dim obj As New notifier
            obj.shownotification("Transaction", "Enter Correct Data")
        End If
    End Sub


    Private Sub TableLayoutPanelDCS8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanelDCS8.Paint

    End Sub


    ''' <summary>
    ''' Passes 0 to FillItemPhysicalStock; what that argument selects is decided inside that method.
    ''' </summary>
    Private Sub btnFillItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillItems.Click
        FillItemPhysicalStock(0)
    End Sub


End Class
