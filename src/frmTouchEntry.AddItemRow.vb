' Adds the item typed into the entry panel to the item grid and handles the party search box and
' the close button. btnFill_Click first checks for duplicates and stock, then picks a grid row. It
' either adds the new quantities to an existing row or fills the trailing blank row from the entry
' boxes and the item master grid. It then looks up any offer, clears the entry boxes, recalculates
' totals and leaves a new blank row at the end. Settings come from mytrans, and the item and party
' IDs travel in the Tag properties of the search and name boxes.
Imports System.ComponentModel

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    'Transaction form (receipt,sales,payment,purchase. cheques)

    ' indexes of the column in datagrid

    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click
        ' blnSummarised is True when the quantity was merged into an existing row; it decides
        ' later whether a fresh blank row is appended.
        Dim blnSummarised As Boolean = False
        Dim blnOfferValid As Boolean = True
        Dim sqlOffer As New sqlControl

        ' The duplicate and stock checks run only for parent voucher types 1, 16 and 5; other
        ' types skip straight to the blank-field checks.
        If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 16 Or mytrans.MParentVchTypeID = 5 Then
            If mytrans.blnWarnDuplicateItem Then
                ' Each earlier row with the same item ID asks for confirmation, so an item listed
                ' twice prompts twice; answering No abandons the whole add.
                For intIndex As Integer = 0 To dgvItem.RowCount - 1
                    If Val(dgvItem(cItemID, intIndex).Value) = Val(txtItemName.Tag) Then
                        If MsgBox("This item is already in the list. Do you wish to continue.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
                    End If
                Next
            End If
            ' Stock checks apply only when intnegativeAWB is 1, 2 or 5; only 1 and 2 act on a
            ' shortfall below.
            If mytrans.intnegativeAWB = 1 Or mytrans.intnegativeAWB = 2 Or mytrans.intnegativeAWB = 5 Then
                ' When stock on hand is a fraction below one and the default quantity of 1 is
                ' still entered, the quantity becomes that fraction, e.g. 0.4 on hand turns
                ' quantity 1 into 0.4.
                If Val(lblQoh.Tag) < 1 And Val(lblQoh.Tag) > 0 And Val(TXTqTY.Text) = 1 Then TXTqTY.Text = CStr(lblQoh.Tag)
                Dim dblQtyInList As Double = 0
                ' Sums quantity plus free already in the grid for this item, so repeated entries
                ' are checked against stock together.
                For intIndex As Integer = 0 To dgvItem.RowCount - 1
                    If Val(dgvItem(cItemID, intIndex).Value) = Val(txtItemName.Tag) Then
                        dblQtyInList = dblQtyInList + Val(dgvItem(cQty, intIndex).Value) + Val(dgvItem(cFree, intIndex).Value)
                    End If
                Next
                ' Example: quantity 3, free 1 and 2 already listed gives 6, which exceeds 5 on
                ' hand and triggers the warning.
                If Val(TXTqTY.Text) + Val(txtFree.Text) + dblQtyInList > Val(lblQoh.Tag) Then
                    ' Mode 1 lets the user confirm and carry on; No abandons the add.
                    If mytrans.intnegativeAWB = 1 Then
                        If MsgBox("You are trying to enter a qty more than available. Do you want to proceed", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                        TXTqTY.Focus()
                    End If
                    ' Mode 2 refuses the entry outright.
                    If mytrans.intnegativeAWB = 2 Then
                        MsgBox("You are trying to enter a qty more than available. unable to proceed", MsgBoxStyle.OkOnly)
                        TXTqTY.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        Try
            ' An item name and a rate are both required; without them nothing is written to the
            ' grid.
            If txtItemName.Text.ToString() = "" Then
                mdlMain.NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            End If
            If txtRate.Text.ToString() = "" Then
                mdlMain.NotifyIcon("ButtonFill", "Please enter Rate.", 5000)
                Exit Sub
            End If

            ' A row whose item code Tag is non-zero counts as filled, so these calls make sure a
            ' blank row sits at the end for the new item.
            If dgvItem.Rows.Count = 0 Then AddRow(dgvItem)
            If Val(dgvItem(CItemCode, dgvItem.RowCount - 1).Tag) <> 0 Then AddRow(dgvItem)
            If dgvItem.Rows.Count = 0 Then AddRow(dgvItem)

            Dim intRowIndex As Integer
            ' The code treats -1 from this lookup as no existing row for the stock ID held in
            ' txtSearch.Tag.
            intRowIndex = getrowIndexOnItemStockID(CLng(Val(txtSearch.Tag)))

            ' Summarising merges a repeat of the same stock into its existing row, and only for
            ' parent voucher types 3, 1 and 18; otherwise the last row is always used.
            If mytrans.blnSummariseItemsWhileEntering Then
                If mytrans.MParentVchTypeID = 3 Or mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 18 Then
                    If intRowIndex = -1 Then
                        intRowIndex = dgvItem.RowCount - 1
                        blnSummarised = False
                    Else
                        blnSummarised = True
                        ' Only quantity and free are added to the matched row; rate, tax and
                        ' amounts on that row are left as they were.
                        dgvItem(cQty, intRowIndex).Value = Val(dgvItem(cQty, intRowIndex).Value) + Val(TXTqTY.Text)
                        dgvItem(cFree, intRowIndex).Value = Val(dgvItem(cFree, intRowIndex).Value) + Val(txtFree.Text)
                    End If
                Else
                    intRowIndex = dgvItem.RowCount - 1
                    blnSummarised = False
                End If
            Else
                intRowIndex = dgvItem.RowCount - 1
                blnSummarised = False
            End If

            If Not blnSummarised Then
                If Val(dgvItem(CItemCode, intRowIndex).Tag) <> 0 Then AddRow(dgvItem)
                ' The serial number is the zero-based row index, so the first item shows 0.
                dgvItem(CSlNo, intRowIndex).Value = intRowIndex
                dgvItem(CItemCode, intRowIndex).Value = txtSearch.Text.ToString()
                ' The item code Tag holds the stock ID, and it is the value that marks a row as
                ' filled in the checks above.
                dgvItem(CItemCode, intRowIndex).Tag = Val(txtSearch.Tag)
                dgvItem(CItemName, intRowIndex).Value = txtItemName.Text.ToString()
                StrLastAddeddItemForPOleDisplay = txtItemName.Text.ToString()
                dgvItem(CItemName, intRowIndex).Tag = Convert.ToString(txtItemName.Tag)
                dgvItem(cItemID, intRowIndex).Value = Val(txtItemName.Tag)
                dgvItem(cItemID, intRowIndex).Tag = 0
                If txtItemName.Tag IsNot Nothing Then
                    dgvItem(CItemName, intRowIndex).Tag = txtItemName.Tag
                Else
                    dgvItem(CItemName, intRowIndex).Tag = 0
                End If
                ' Column 1 of dgvItemMaster holds details of the selected item, one field per row:
                ' row 2 the barcode, 3 the expiry, 6 the unit, 5 the MRP and so on.
                dgvItem(cBarCode, intRowIndex).Value = dgvItemMaster(1, 2).Value
                dgvItem(CExpiry, intRowIndex).Value = dgvItemMaster(1, 3).Value
                dgvItem(CUnit, intRowIndex).Value = dgvItemMaster(1, 6).Value
                Dim dblPurchaseRate As Double = Val(dgvItemMaster(1, 10).Value)
                dgvItem(CSerialNo, intRowIndex).Value = txtSerialNo.Text
                dgvItem(cQty, intRowIndex).Value = Val(TXTqTY.Text)
                dgvItem(cFree, intRowIndex).Value = Val(txtFree.Text)
                dgvItem(cRate, intRowIndex).Value = mdlMain.FormatAmt(Val(txtRate.Text), "")
                ' The Tag keeps the rate as first entered, next to the displayed Value.
                dgvItem(cRate, intRowIndex).Tag = dgvItem(cRate, intRowIndex).Value
                dgvItem(cMRP, intRowIndex).Value = mdlMain.FormatAmt(Val(Val(dgvItemMaster(1, 5).Value)), mdlMain.DCSApp.Gdecimal)
                dgvItem(cStockMRP, intRowIndex).Value = mdlMain.FormatAmt(Val(Val(dgvItemMaster(1, 5).Value)), mdlMain.DCSApp.Gdecimal)
                dgvItem(cRateDiscPer, intRowIndex).Value = txtRateDiscPer.Text
                dgvItem(cGrossAmt, intRowIndex).Value = mdlMain.FormatAmt(Val(dblGrossValueAfterRateDiscount), mdlMain.DCSApp.Gdecimal)
                dgvItem(cDiscPer, intRowIndex).Value = mdlMain.FormatAmt(Val(txtItemDiscPer.Text), mdlMain.DCSApp.Gdecimal)
                dgvItem(cDiscAmount, intRowIndex).Value = mdlMain.FormatAmt(Val(txtItemDiscAmount.Text), mdlMain.DCSApp.Gdecimal)
                dgvItem(cBillDisc, intRowIndex).Value = "BillDisc"
                dgvItem(ctaxable, intRowIndex).Value = "dbltaxableValueAfterItemDiscount"
                dgvItem(ctaxPer, intRowIndex).Value = mdlMain.FormatAmt(Val(Val(dgvItemMaster(1, 7).Value)), mdlMain.DCSApp.Gdecimal)
                dgvItem(ctaxPer, intRowIndex).Value = mdlMain.FormatAmt(Val(txttaxper.Text), mdlMain.DCSApp.Gdecimal)
                dgvItem(ctax, intRowIndex).Value = mdlMain.FormatAmt(Val(dbltaxAmount), mdlMain.DCSApp.Gdecimal)
                dgvItem(cIGST, intRowIndex).Value = 0
                dgvItem(cSGST, intRowIndex).Value = 0
                dgvItem(cCGST, intRowIndex).Value = 0
                dgvItem(cNetAmount, intRowIndex).Value = mdlMain.FormatAmt(Val(txtNetAmount.Text.ToString()), mdlMain.DCSApp.Gdecimal)
                dgvItem(cRateinclusive, intRowIndex).Value = dgvItemMaster(1, 8).Value
                dgvItem(cPrate, intRowIndex).Value = dgvItemMaster(1, 10).Value
                dgvItem(cCrate, intRowIndex).Value = dgvItemMaster(1, 9).Value
                dgvItem(CUnit, intRowIndex).Tag = dgvItemMaster(1, 11).Value
                dgvItem(cCCessPer, intRowIndex).Value = dgvItemMaster(1, 12).Value
                dgvItem(cFloodCessPer, intRowIndex).Value = dgvItemMaster(1, 16).Value
                dgvItem(cCCompCessQty, intRowIndex).Value = dgvItemMaster(1, 13).Value
                dgvItem(cAgentCommPer, intRowIndex).Value = dgvItemMaster(1, 14).Value
                dgvItem(cCoolie, intRowIndex).Value = dgvItemMaster(1, 15).Value
                dgvItem(CCategoryID, intRowIndex).Value = dgvItemMaster(1, 17).Value
            End If

            lblOffer.Text = ""
            If mytrans.BLNAPPLYOFFER Then
                ' Fetches the offers whose date range covers the voucher date and whose selling
                ' stock is this item, with the offer item, quantities, discount, fixed rate and
                ' day and time limits.
                Dim strSql As String = "  Select DISTINCT dbo.tblItemMaster.ItemCode, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.MRP, dbo.tblOfferItems.OfferType, tblItemMaster_1.ItemCode AS OfferItemCode, tblItemStock_1.BatchUnique AS OfferBatch, tblItemStock_1.MRP AS OfferMRP, dbo.tblOfferItems.FreeQty, dbo.tblOfferItems.RateDisPer, dbo.tblOfferItems.BuyQty, dbo.tblOfferItems.FixedRate, dbo.tblOfferItems.SellingStockID, dbo.tblOfferItems.MaxRationing, dbo.tblOffer.DayBoundary, cast(BoundaryFromTime  as varchar(50)) as BoundaryFromTime, cast(BoundaryToTime  as varchar(50)) as BoundaryToTime, dbo.tblOffer.SetTimeBoundary,dbo.tblOfferItems.WhenBillAmtGreaterThan   FROM            dbo.tblItemMaster INNER JOIN  dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN dbo.tblOffer INNER JOIN dbo.tblOfferItems ON dbo.tblOffer.ID = dbo.tblOfferItems.ID ON dbo.tblItemStock.ItemStockID = dbo.tblOfferItems.SellingStockID LEFT OUTER JOIN dbo.tblItemStock AS tblItemStock_1 INNER JOIN                          dbo.tblItemMaster AS tblItemMaster_1 ON tblItemStock_1.ItemID = tblItemMaster_1.ItemID ON dbo.tblOfferItems.OfferStockID = tblItemStock_1.ItemStockID   WHERE        ('" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' BETWEEN dbo.tblOffer.OfferStartDate AND dbo.tblOffer.OfferEndDate) AND SellingStockID=" & Val(txtSearch.Tag) & "  "
                sqlOffer.Open(strSql)
                ' Rows are tried in order and the loop stops at the first offer that passes the
                ' day and time checks, so only one offer is attached.
                While Not sqlOffer.eof()
                    Dim strDayBoundary As String = sqlOffer("DayBoundary")
                    ' Only the time of day is kept from each boundary, so the later comparison
                    ' ignores the date.
                    Dim dtFromTime As Date = CDate(Format(CDate(sqlOffer("BoundaryFromTime")), "HH:mm:ss"))
                    Dim dtToTime As Date = CDate(Format(CDate(sqlOffer("BoundaryToTime")), "HH:mm:ss"))
                    Dim blnTimeBoundary As Boolean = Val(sqlOffer("SetTimeBoundary")) <> 0
                    Dim dblMinBillAmt As Double = Val(sqlOffer("WhenBillAmtGreaterThan"))
                    blnOfferValid = True

                    ' An empty day boundary allows every day; otherwise the voucher's day name
                    ' must appear in the text, ignoring case.
                    If strDayBoundary <> "" Then
                        If InStr(strDayBoundary, mdlMain.GetDayWeekFromdate(dtpVchDate.Value), CompareMethod.Text) > 0 Then
                            blnOfferValid = True
                        Else
                            blnOfferValid = False
                        End If
                    End If

                    If blnOfferValid Then
                        If blnTimeBoundary Then
                            ' Times are compared as short-time strings, strictly between from and
                            ' to, so a voucher exactly at either boundary fails.
                            If FormatDateTime(dtFromTime, DateFormat.ShortTime) < FormatDateTime(dtpVchTime.Value, DateFormat.ShortTime) And FormatDateTime(dtToTime, DateFormat.ShortTime) > FormatDateTime(dtpVchTime.Value, DateFormat.ShortTime) Then
                                blnOfferValid = True
                            Else
                                blnOfferValid = False
                            End If
                        End If
                    End If

                    If blnOfferValid Then
                        ' The offer description is built from the offer row and stored in the
                        ' row's offer column.
                        dgvItem(cStrOfferDetails, intRowIndex).Value = generateOfferText(sqlOffer("OfferType"), sqlOffer("BuyQty"), sqlOffer("FreeQty"), sqlOffer("RateDisPer"), sqlOffer("FixedRate"), sqlOffer("OfferItemCode"), CStr(dgvItem(CItemName, intRowIndex).Value), CInt(Val(sqlOffer("MaxRationing"))), dtFromTime, dtToTime, blnTimeBoundary, dblMinBillAmt)
                        If mytrans.blnShowOfferinPopup Then
                            mdlMain.ShowMessage("Offer For this Item ", CStr(dgvItem(cStrOfferDetails, intRowIndex).Value), MsgBoxStyle.OkCancel)
                        Else
                            mdlMain.NotifyIcon("Offer For this Item ", CStr(dgvItem(cStrOfferDetails, intRowIndex).Value), 5000)
                        End If
                        ' The Tag keeps the full offer text, while the visible cell is reduced to
                        ' "Yes".
                        dgvItem(cStrOfferDetails, intRowIndex).Tag = dgvItem(cStrOfferDetails, intRowIndex).Value
                        If dgvItem(cStrOfferDetails, intRowIndex).Value <> "" Then dgvItem(cStrOfferDetails, intRowIndex).Value = "Yes"
                        Exit While
                    End If
                    sqlOffer.MoveNext()
                End While
            End If

            ' The entry boxes are cleared for the next item, and the stock ID in txtSearch.Tag
            ' goes back to 0.
            txtItemName.Text = ""
            txtSerialNo.Text = ""
            txtSearch.Tag = 0
            txtSearch.Text = ""
            ' With a weighing machine enabled, its positive reading becomes the next default
            ' quantity; otherwise the default is 1.
            If mytrans.WM_BlnWeighingMachineEnabled Then
                If MdblWeighingmachineValue > 0 Then
                    TXTqTY.Text = CStr(MdblWeighingmachineValue)
                Else
                    TXTqTY.Text = CStr(1)
                End If
            Else
                TXTqTY.Text = CStr(1)
            End If
            ' CALCTOTAL runs after the grid changes, before the net amount box is cleared.
            CALCTOTAL()
            txtNetAmount.Text = ""
            txtSearch.Focus()
        Catch ex As Exception
            ' Errors in the fill step are shown but not rethrown, so the code still goes on to add
            ' the trailing row.
            MsgBox(Err.Description, MsgBoxStyle.Information, My.Settings.SubCodeName)
        End Try

        Try
            ' A new blank row is added only when a row was filled, not when quantities were merged
            ' into an existing one.
            If Not blnSummarised Then AddRow(dgvItem)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Exit Sub
        End Try

        dgvItem.ClearSelection()
        ' Scrolls to and selects the last row so the newest entry stays in view.
        dgvItem.FirstDisplayedScrollingRowIndex = dgvItem.RowCount - 1
        dgvItem.Rows(dgvItem.RowCount - 1).Selected = True
        Try
            txtSearch.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSerialNo_TextChanged(sender As Object, e As EventArgs) Handles txtSerialNo.TextChanged

    End Sub

    Private Sub frmtransaction_ImeModeChanged(sender As Object, e As EventArgs) Handles Me.ImeModeChanged

    End Sub

    Private Sub txtpartySearch_GotFocus(sender As Object, e As EventArgs) Handles txtpartySearch.GotFocus
        ' Entering and leaving the party search box go through shared helpers in mdlMain.
        mdlMain.textboxgotfocus(txtpartySearch)
    End Sub

    Public Sub txtpartySearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtpartySearch.KeyDown
        ' Enter tries to load the party from the search text; on success focus moves to item
        ' search, otherwise to the party name box for manual entry.
        If e.KeyCode = Keys.Return Then
            If FillParty(txtpartySearch.Text.ToString(), "") Then
                txtSearch.Focus()
            Else
                txtpartyName.Focus()
            End If
            hideOSK()
        ElseIf e.KeyCode = Keys.F12 Then
            My.Forms.frmsubWindowLedger.Show()
            With My.Forms.frmsubWindowLedger
                .MdiParent = My.Forms.frmMDIParent
                .txtSearch.Text = ""
                Dim intPartyID As Integer = CInt(Val(txtpartyName.Tag))
                .CONTROLPASSED = txtpartySearch
                .formpassed = Nothing
                .formpassedreceipt = Nothing
                .formpassedreport = Nothing
                .formpassedTouch = Me
            End With
            My.Forms.frmsubWindowLedger.SetFormType("", "PARTY", 0, "")
            My.Forms.frmsubWindowLedger.Focus()
            My.Forms.frmsubWindowLedger.txtSearch.Focus()
        ElseIf e.KeyCode = Keys.F3 Then
            Try
                If Not mdlMain.LoadForm("Customer", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "") Then MsgBox("Could not open window", MsgBoxStyle.OkOnly)
            Catch ex As Exception
            End Try
        ElseIf e.KeyCode = Keys.F4 Then
            Try
                If Not mdlMain.LoadForm("Customer", True, CLng(txtpartyName.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "") Then MsgBox("Could not open window", MsgBoxStyle.OkOnly)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub txtpartySearch_LostFocus(sender As Object, e As EventArgs) Handles txtpartySearch.LostFocus
        mdlMain.textboxlostfocus(txtpartySearch)
    End Sub

    Private Sub txtpartySearch_TextChanged(sender As Object, e As EventArgs) Handles txtpartySearch.TextChanged
        Try
            ' Clearing the search text also clears the loaded party, resetting its ID Tag to 0 and
            ' blanking GST, name, mobile, address and email.
            If txtpartySearch.Text.Length = 0 Then
                txtpartyName.Tag = 0
                txtGSTNo.Text = ""
                txtpartyName.Text = ""
                txtMobileNo.Text = ""
                txtpartyAddress.Text = ""
                txtEmail.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            ' A wait cursor is shown while the form closes.
            Me.Cursor = Cursors.WaitCursor
            If Trim(txtpartyName.Text.ToString()) <> "" Or dgvItem.Rows.Count > 0 Then
                Close()
            Else
                Close()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Class
