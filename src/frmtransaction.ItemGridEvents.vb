' Drives the item grid of the transaction form. Double-clicking a cell opens the item master, an
' item analysis window or the batch window, depending on the column. A single click acts on the
' clicked cell's text: it can delete the line, load it back into the entry fields, or refill the
' details for the line's stock. Grid rows keep the item stock ID in the Tag of the item-code cell.
' The batch helper exchanges data with the batch form through the shared myItemDetails object,
' which it fills before the modal dialog opens and reads and clears after it closes.
#Region "Imports"

#End Region

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

#Region "DataGridView"
    Private Sub DGVItem_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellContentDoubleClick
        Dim lItemID As Integer
        Dim lItemStockID As Integer
        Try
            ' Header clicks have a row index of -1, so nothing is opened for them.
            If e.RowIndex < 0 Then Exit Try
            ' Val turns a blank or non-numeric cell into 0, so an empty row still reaches the
            ' Select Case without throwing a conversion error.
            lItemID = Val(DGVItem(cItemID, e.RowIndex).Value)
            lItemStockID = Val(DGVItem(CItemCode, e.RowIndex).Tag)

            Select Case e.ColumnIndex
                Case 1
                    LoadForm("ItemMaster", True, lItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")
                Case 2
                    Dim obj As New frmItemAnalysis
                    obj.Show()
                    obj.Focus()
                    ' Sets the from-date to the first day of the to-date's month.
                    obj.dtpFromDate.Value = New Date(Year(obj.dtpToDate.Value), Month(obj.dtpToDate.Value), 1)
                    ' The date range is set before the grid is filled. A to-date of 17 March
                    ' therefore yields a from-date of 1 March for that fill.
                    obj.fillItemGrid(lItemID)

                    obj.Loadwindow(lItemID, "", 0, "", "", "")

                    obj.cboVchtype.Focus()
                Case 3

                    ' The batch window is shown modally for this item, with a stock group of 0.
                    frmItemBatch.Loadwindow(True, 0, lItemID)
                    frmItemBatch.ShowDialog()
                    frmItemBatch.Focus()

                Case 4
            End Select

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub DGVItem_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVItem.KeyDown
        ' Each key is remapped by sending arrow keystrokes to the focused control: up then right
        ' for this key, and up then left for Enter.
        If e.KeyCode = Windows.Forms.Keys.IMENonconvert Then
            SendKeys.Send("{up}")
            SendKeys.Send("{right}")
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{up}")
            SendKeys.Send("{left}")
        End If
    End Sub
    Private Sub DGVItem_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellClick
        Dim mAction As String
        Dim MResponse As Boolean
        Try
            ' The last row, or a header click, resets the small grid and ends the handler before
            ' any cell is read.
            If DGVItem.Rows.Count - 1 <= e.RowIndex Then    'row index will be one less than rows.count
                InitSmallGrid()
                Exit Try
            End If
            If e.RowIndex < 0 Then
                InitSmallGrid()
                Exit Try
            End If
            ' A row with no item name is ignored.
            If DGVItem.Item(CItemName, e.RowIndex).Value Is Nothing Then Exit Sub

            ' The quantity-on-hand label is cleared and given the toolbar's colour before any
            ' action runs on the row.
            lblQoh.Text = 0
            lblQoh.BackColor = tlbgrid.BackColor

            If Val(DGVItem.Rows.Count - 2) < e.RowIndex Then
                If DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Value.ToString <> "" Then
                    AddRow(DGVItem)
                    Exit Try
                End If
            End If

            Dim mymsg As String = ""

            If IsDBNull(DGVItem.CurrentCell.Value) = False Then
                mymsg = DGVItem.CurrentCell.Value
            Else
                ' A DBNull cell is overwritten with 0 and mymsg stays empty, so the click falls
                ' through to the refill branch at the end.
                DGVItem.CurrentCell.Value = 0
            End If

            ' The clicked cell's text selects the action. "Yes" shows the cell's Tag, "Delete"
            ' removes the line, "Edit" loads it into the entry fields, and any other text refills
            ' the line's details.
            If mymsg = "Yes" Then
                MsgBox(DGVItem.CurrentCell.Tag)
            End If
            If mymsg = "Delete" Then
                If MsgBox("Do you want to remove this item '" & DGVItem.Item(CItemCode, e.RowIndex).Value & "'", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    ' After a row is removed, CALCTOTAL recomputes the totals. In edit mode,
                    ' Delete and Cancel are also disabled.
                    DGVItem.Rows.RemoveAt(e.RowIndex)
                    CALCTOTAL(False)
                    If mytrans.BlnEditMode = True Then
                        btnDelete.Enabled = False
                        btnCancel.Enabled = False
                    End If
                End If
            ElseIf mymsg = "Edit" Then
                'Second column is Edit
                txtItemName.Text = DGVItem.Item(CItemName, e.RowIndex).Value.ToString
                txtQty.Text = DGVItem.Item(cQty, e.RowIndex).Value.ToString
                txtFree.Text = DGVItem.Item(cFree, e.RowIndex).Value.ToString
                txtrate.Text = DGVItem.Item(cRate, e.RowIndex).Value.ToString
                txtRateDiscPer.Text = DGVItem.Item(cRateDiscPer, e.RowIndex).Value.ToString
                txtItemDiscPer.Text = DGVItem.Item(cDiscPer, e.RowIndex).Value.ToString
                txtSerialNo.Text = DGVItem.Item(CSerialNo, e.RowIndex).Value.ToString
                txtNetAmount.Text = DGVItem.Item(cNetAmount, e.RowIndex).Value.ToString
                ' The barcode, tax percentage and expiry go to the sub-grid through AddToSubGrid.
                ' CALCTOTAL then recomputes the totals from the loaded values.
                AddToSubGrid(2, "", DGVItem.Item(cBarCode, e.RowIndex).Value.ToString)
                txtNetAmount.Text = DGVItem.Item(cNetAmount, e.RowIndex).Value.ToString
                AddToSubGrid(8, "", DGVItem.Item(ctaxPer, e.RowIndex).Value.ToString)
                AddToSubGrid(3, "", DGVItem.Item(CExpiry, e.RowIndex).Value.ToString)
                CALCTOTAL(False)
            Else
                If e.RowIndex < 0 Then Exit Sub
                ' The stock ID in the item-code Tag drives the refill. A blank Tag gives 0.
                RefilDGVItem(Val(DGVItem.Item(CItemCode, e.RowIndex).Tag))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub AddRow(dgvitem As DataGridView)
        ' With On Error Resume Next, any cell that fails to initialise is skipped and the row is
        ' still added.
        On Error Resume Next
        Dim Tr As New DataGridViewRow
        Tr.CreateCells(dgvitem)
        Dim COLNO As Integer

        For COLNO = 0 To Tr.Cells.Count - 1
            ' Cells typed Object start as an empty string with an empty Tag, and Boolean cells
            ' start as False. Cells of other value types keep their defaults.
            If Tr.Cells(COLNO).ValueType.ToString = "System.Object" Then
                Tr.Cells(COLNO).Value = ""
                Tr.Cells(COLNO).Tag = ""
            ElseIf Tr.Cells(COLNO).ValueType.ToString = "System.Boolean" Then
                Tr.Cells(COLNO).Value = False
                Tr.Cells(COLNO).Tag = ""
            End If
        Next
        dgvitem.Rows.Add(Tr)
    End Sub
    Private Sub openItembatchWindow()
        Try

            ' Only these two parent voucher types offer to create a new batch.
            If mytrans.MParentVchTypeID = 2 _
            Or mytrans.MParentVchTypeID = 1005 Then
                If MsgBox(" MRP Rate Entered does not match with rates entered in the itemBatch. Yes add a new batch now , No to proceed with current batch", vbYesNo + vbQuestion) = vbYes Then

                    ' The stock ID comes from the search box Tag. Its group, item and unit are
                    ' read from tblItemStock with a where clause on that ID.
                    Dim ItemStockID As Integer = Val(txtSearch.Tag)
                    Dim itemStockGroupID As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & ItemStockID)
                    Dim ItemID As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & ItemStockID)
                    Dim unitID As Integer = GetTableValue("tblItemStock", "UnitID", "where ItemStockID=" & ItemStockID)
                    txtSerialNo.Text = ""
                    txtSearch.Text = ""
                    ' The shared myItemDetails is filled before the modal batch form opens, and
                    ' that form reads it from there.
                    myItemDetails.ItemStockID = ItemStockID
                    myItemDetails.ItemID = ItemID
                    myItemDetails.UnitID = unitID
                    myItemDetails.Status = ""
                    myItemDetails.Qty = txtQty.Text

                    frmItemBatch.Loadwindow(True, Val(itemStockGroupID), ItemID)

                    frmItemBatch.ShowDialog()

                    ' A non-empty Status means the batch form returned a batch. The item is then
                    ' reloaded from the returned stock ID, its BatchUnique goes into the search
                    ' box, the shared fields are reset and the quantity is restored. Otherwise the
                    ' original stock is reloaded.
                    If myItemDetails.Status <> "" Then
                        FillItem("", 0, Val(myItemDetails.ItemStockID), "", False)
                        txtSearch.Text = myItemDetails.BatchUnique
                        myItemDetails.ItemStockID = 0
                        myItemDetails.ItemID = 0
                        myItemDetails.UnitID = 0
                        myItemDetails.Status = ""
                        txtQty.Text = myItemDetails.Qty
                        txtSearch.Focus()
                    Else
                        FillItem("", 0, Val(ItemStockID), "", False)
                        txtSearch.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region
    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click
        ' The button's work is done entirely by FillClisk.
        FillClisk()
    End Sub
End Class
