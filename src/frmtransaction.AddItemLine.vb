' Adds the item being typed in the entry boxes as a line in the DGVItem grid, and handles Enter in
' the serial-number box. FillClisk first runs voucher-type checks: a loss warning, a
' duplicate-item prompt and a stock-on-hand test. It then either merges the quantity into an
' existing row or writes a new row from the entry boxes and from column 1 of dgvItemMaster. After
' that it looks up a current offer for the stock ID and marks the row with it. Last, it resets the
' entry boxes, recalculates totals and appends a blank row. txtSearch is disabled while this runs
' and re-enabled before each return. generateOfferText turns one offer record into the sentence
' shown to the user.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Returns False when a prompt is declined, the name or rate is empty, a block rule stops the
    ''' line, or appending the trailing row fails. Otherwise it returns True, even when the middle
    ''' Try block raised an exception, because that exception is only shown in a message box.
    ''' </summary>
    Private Function FillClisk() As Boolean

        Dim blnItemEntered As Boolean
        Dim blnOfferApplies As Boolean
        ' DoEvents lets the disabled state show at once. Every Return below sets Enabled back to
        ' True first.
        txtSearch.Enabled = False
        Application.DoEvents()

        ' For purchases this is only a warning: a negative profit amount does not stop the line
        ' from being added.
        If mytrans.MParentVchTypeID = VchType.Purchase Then
            If mytrans.blnShowRateFixer Then
                If Val(txtprofitAmount.Text) < 0 Then
                    MsgBox("This Item will be sold on loss", MsgBoxStyle.Critical)
                End If
            End If
        End If


        ' Duplicates are matched on the item ID held in txtItemName.Tag, not the stock ID, so the
        ' same item in a different batch also raises the prompt. DefaultButton2 makes No the
        ' default, so pressing Enter cancels the line.
        If mytrans.MParentVchTypeID = VchType.Sales Or mytrans.MParentVchTypeID = VchType.CreditNote Or mytrans.MParentVchTypeID = VchType.StockJournal Then
            If mytrans.blnWarnDuplicateItem Then
                For i As Integer = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem.Item(cItemID, i).Value) = Val(txtItemName.Tag) Then
                        If MsgBox("This item is already in the list. Do you wish to continue.", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            txtSearch.Enabled = True
                            Application.DoEvents()
                            Return False
                        End If

                    End If
                Next
            End If


            ' dblCounts adds up the quantity plus free already in the grid for the same item ID.
            ' Example: QOH 10, the grid holds qty 6 and free 1, and the user enters 4 → 4 + 0 + 7
            ' = 11 > 10, so the test fires. In Ignore1stVoucher mode the sum is computed, but
            ' neither branch below acts on it.
            If mytrans.intnegativeAWB = Is1Alert2Block3Ignore4AllowMinus5Ignore1stVch.Alert Or mytrans.intnegativeAWB = Is1Alert2Block3Ignore4AllowMinus5Ignore1stVch.BlockTransaction Or mytrans.intnegativeAWB = Is1Alert2Block3Ignore4AllowMinus5Ignore1stVch.Ignore1stVoucher Then
                Dim dblCounts As Double = 0
                For i As Integer = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem.Item(cItemID, i).Value) = Val(txtItemName.Tag) Then dblCounts = dblCounts + Val(DGVItem.Item(cQty, i).Value) + Val(DGVItem.Item(cFree, i).Value)
                Next

                If Val(txtQty.Text) + Val(txtFree.Text) + dblCounts > Val(lblQoh.Text) Then
                    If mytrans.intnegativeAWB = Is1Alert2Block3Ignore4AllowMinus5Ignore1stVch.Alert Then
                        ' Answering Yes moves focus to the quantity box and the line is still
                        ' added.
                        If MsgBox("You are trying to enter a qty more than available. Do you want to proceed", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                            txtSearch.Enabled = True
                            Application.DoEvents()
                            Return False
                        Else
                            txtQty.Focus()
                        End If
                    End If

                    If mytrans.intnegativeAWB = Is1Alert2Block3Ignore4AllowMinus5Ignore1stVch.BlockTransaction Then
                        MsgBox("You are trying to enter a qty more than available. Unable to proceed", MsgBoxStyle.Information)
                        txtQty.Focus()
                        txtSearch.Enabled = True
                        Application.DoEvents()
                        Return False
                    End If
                End If

            End If
        End If
        '*******************************************************
        blnOfferApplies = True
        ' sqlc is used only by the offer lookup further down.
        Dim sqlc As New sqlControl
        Try
            If txtItemName.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                txtSearch.Enabled = True
                Application.DoEvents()
                Return False
            End If
            If txtrate.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Rate.", 5000)
                txtSearch.Enabled = True
                Application.DoEvents()
                Return False
            End If

            If Not (Val(dgvItemMaster.Item(1, 11).Value) = Val(txtrate.Text)) Then
                openItembatchWindow()
            End If

            ' Guarantees a row exists, so RowCount - 1 below is a valid index.
            If DGVItem.Rows.Count = 0 Then AddRow(DGVItem)

            ' -1 means no grid row carries this stock ID, as tested below.
            Dim intRowIndexOnAWB = getrowIndexOnItemStockID(Val(txtSearch.Tag))


            ' Merging happens only when summarising is on and the voucher type is one of the four
            ' listed. Only qty and free are added to the matched row; rate, tax and amounts keep
            ' their old values. Example: a row with qty 2, free 1, plus an entry of qty 3, free 0
            ' → qty 5, free 1.
            If mytrans.blnSummariseItemsWhileEntering Then
                If mytrans.MParentVchTypeID = VchType.Purchase Or mytrans.MParentVchTypeID = VchType.JobWork_Rejection_Inwards Or mytrans.MParentVchTypeID = VchType.Sales Or mytrans.MParentVchTypeID = VchType.NonAccountingPurchase Then
                    If intRowIndexOnAWB = -1 Then
                        intRowIndexOnAWB = DGVItem.RowCount - 1
                        blnItemEntered = False
                    Else
                        blnItemEntered = True

                        DGVItem.Item(cQty, intRowIndexOnAWB).Value = Val(DGVItem.Item(cQty, intRowIndexOnAWB).Value) + Val(txtQty.Text)
                        DGVItem.Item(cFree, intRowIndexOnAWB).Value = Val(DGVItem.Item(cFree, intRowIndexOnAWB).Value) + Val(txtFree.Text)

                    End If
                Else
                    intRowIndexOnAWB = DGVItem.RowCount - 1
                    blnItemEntered = False
                End If
            Else
                intRowIndexOnAWB = DGVItem.RowCount - 1
                blnItemEntered = False
            End If


            ' A new line goes into the last row. If that row already has a non-zero stock ID in
            ' the CItemCode tag, a fresh row is appended first, so a filled line is never
            ' overwritten.
            If blnItemEntered = False Then
                If Not Val(DGVItem.Item(CItemCode, intRowIndexOnAWB).Tag) = 0 Then AddRow(DGVItem) : intRowIndexOnAWB = DGVItem.RowCount - 1

                ' The serial number written is the zero-based row index.
                DGVItem.Item(CSlNo, intRowIndexOnAWB).Value = intRowIndexOnAWB
                DGVItem.Item(CItemCode, intRowIndexOnAWB).Value = txtSearch.Text.ToString
                DGVItem.Item(CItemCode, intRowIndexOnAWB).Tag = Val(txtSearch.Tag)
                '*******Entered######'
                DGVItem.Item(CItemName, intRowIndexOnAWB).Value = txtItemName.Text.ToString
                StrLastAddeddItemForPOleDisplay = txtItemName.Text.ToString
                ' This tag is set to the string form first, then replaced by the raw tag, or by 0
                ' when the tag is Nothing.
                DGVItem.Item(CItemName, intRowIndexOnAWB).Tag = Convert.ToString(txtItemName.Tag)
                If Not txtItemName.Tag Is Nothing Then
                    DGVItem.Item(CItemName, intRowIndexOnAWB).Tag = txtItemName.Tag
                Else
                    DGVItem.Item(CItemName, intRowIndexOnAWB).Tag = 0
                End If
                ' The values below come from column 1 of dgvItemMaster by fixed row index. The
                ' trailing comments name the master field kept in each row, which does not always
                ' match the grid column's name.
                DGVItem.Item(cBarCode, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 2).Value 'Bill Description
                DGVItem.Item(CExpiry, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 3).Value 'Bill Category
                DGVItem.Item(CUnit, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 7).Value 'company
                DGVItem.Item(CSerialNo, intRowIndexOnAWB).Value = Me.txtSerialNo.Text
                DGVItem.Item(cQty, intRowIndexOnAWB).Value = Val(txtQty.Text) '"Qty"
                DGVItem.Item(cFree, intRowIndexOnAWB).Value = Val(txtFree.Text)
                ' The rate is formatted with an empty decimal argument, while MRP and amounts use
                ' DCSApp.Gdecimal. The formatted rate is also copied to the cell tag and to the
                ' cost rate.
                DGVItem.Item(cRate, intRowIndexOnAWB).Value = FormatAmt(Val(txtrate.Text), "") ' Rate 
                DGVItem.Item(cRate, intRowIndexOnAWB).Tag = DGVItem.Item(cRate, intRowIndexOnAWB).Value
                DGVItem.Item(cCostRate, intRowIndexOnAWB).Value = DGVItem.Item(cRate, intRowIndexOnAWB).Value ' CostRate
                DGVItem.Item(cMRP, intRowIndexOnAWB).Value = FormatAmt(Val(dgvItemMaster.Item(1, 6).Value), DCSApp.Gdecimal) 'BillRate
                DGVItem.Item(cStockMRP, intRowIndexOnAWB).Value = FormatAmt(Val(dgvItemMaster.Item(1, 6).Value), DCSApp.Gdecimal) 'BillRate
                DGVItem.Item(cRateDiscPer, intRowIndexOnAWB).Value = txtRateDiscPer.Text
                ' dblGrossValueAfterRateDiscount and dbltaxAmount are form-level values. They are
                ' read here as they stand at the moment of the call.
                DGVItem.Item(cGrossAmt, intRowIndexOnAWB).Value = FormatAmt(dblGrossValueAfterRateDiscount, DCSApp.Gdecimal)
                DGVItem.Item(cDiscPer, intRowIndexOnAWB).Value = FormatAmt(Val(txtItemDiscPer.Text), DCSApp.Gdecimal) 'DiscPer"
                DGVItem.Item(cDiscAmount, intRowIndexOnAWB).Value = FormatAmt(Val(txtItemDiscAmount.Text), DCSApp.Gdecimal) 'DiscAmt
                ' These two cells get fixed literal text rather than numbers, so Val on them
                ' yields 0.
                DGVItem.Item(cBillDisc, intRowIndexOnAWB).Value = "BillDisc"
                DGVItem.Item(ctaxable, intRowIndexOnAWB).Value = "dbltaxableValueAfterItemDiscount"
                ' The master tax percent is written and then replaced at once, so the value in
                ' txtTaxPer is what stays.
                DGVItem.Item(ctaxPer, intRowIndexOnAWB).Value = FormatAmt(Val(dgvItemMaster.Item(1, 8).Value), DCSApp.Gdecimal) 'TaxPer"
                DGVItem.Item(ctaxPer, intRowIndexOnAWB).Value = FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal) 'TaxPer"
                '******************************
                DGVItem.Item(ctax, intRowIndexOnAWB).Value = FormatAmt(dbltaxAmount, DCSApp.Gdecimal)
                ' The IGST, SGST and CGST split columns start at zero for a new line.
                DGVItem.Item(cIGST, intRowIndexOnAWB).Value = 0
                DGVItem.Item(cSGST, intRowIndexOnAWB).Value = 0
                DGVItem.Item(cCGST, intRowIndexOnAWB).Value = 0
                DGVItem.Item(cNetAmount, intRowIndexOnAWB).Value = FormatAmt(Val(txtNetAmount.Text.ToString), DCSApp.Gdecimal) 'NetAmt()
                ' cItemID is the column the duplicate and stock checks above read.
                DGVItem.Item(cItemID, intRowIndexOnAWB).Value = txtItemName.Tag ' If Return Stock Kutta Alla..
                DGVItem.Item(cItemID, intRowIndexOnAWB).Tag = 0 ' If Return Stock Item ID
                ' Stores 1 only when the combo text is exactly "Inclusive", and 0 for anything
                ' else.
                DGVItem.Item(cRateinclusive, intRowIndexOnAWB).Value = IIf(cboTaxInclusive.Text = "Inclusive", 1, 0)
                DGVItem.Item(cPrate, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 11).Value  '"PRate"
                DGVItem.Item(cCrate, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 10).Value  '"Margin"
                DGVItem.Item(CUnit, intRowIndexOnAWB).Tag = dgvItemMaster.Item(1, 12).Value 'GST Rate Category
                DGVItem.Item(cCCessPer, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 13).Value 'CGST Cess Per
                DGVItem.Item(cCCompCessQty, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 14).Value 'CompCEss Qty
                DGVItem.Item(cFloodCessPer, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 17).Value
                DGVItem.Item(cAgentCommPer, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 15).Value 'Agnet commision percent
                DGVItem.Item(cCoolie, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 16).Value 'Quantonomous Cess
                DGVItem.Item(CCategoryID, intRowIndexOnAWB).Value = dgvItemMaster.Item(1, 18).Value 'Category ID

            End If

            ' Offers are selected only by stock ID and by the voucher date falling between the
            ' offer's start and end dates. The date is put into the SQL text as a dd/MMM/yyyy
            ' literal. The row written to is intRowIndexOnAWB, which is the merged row when a
            ' merge took place.
            If mytrans.BLNAPPLYOFFER Then
                Dim strOfferSql As String = "  Select DISTINCT dbo.tblItemMaster.ItemCode, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.MRP, " & _
                     "dbo.tblOfferItems.OfferType, tblItemMaster_1.ItemCode AS OfferItemCode, tblItemStock_1.BatchUnique AS OfferBatch, " & _
                     "tblItemStock_1.MRP AS OfferMRP, dbo.tblOfferItems.FreeQty, dbo.tblOfferItems.RateDisPer, dbo.tblOfferItems.BuyQty, " & _
                     "dbo.tblOfferItems.FixedRate, dbo.tblOfferItems.SellingStockID, dbo.tblOfferItems.MaxRationing, dbo.tblOffer.DayBoundary, " & _
                     "cast(BoundaryFromTime  as varchar(50)) as BoundaryFromTime, cast(BoundaryToTime  as varchar(50)) as BoundaryToTime, " & _
                    "dbo.tblOffer.SetTimeBoundary,dbo.tblOfferItems.WhenBillAmtGreaterThan " & _
                     "  FROM            dbo.tblItemMaster INNER JOIN " & _
                     " dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN " & _
                     "dbo.tblOffer INNER JOIN dbo.tblOfferItems ON dbo.tblOffer.ID = dbo.tblOfferItems.ID ON dbo.tblItemStock.ItemStockID = dbo.tblOfferItems.SellingStockID LEFT OUTER JOIN" & _
                    " dbo.tblItemStock AS tblItemStock_1 INNER JOIN                          " & _
                    "dbo.tblItemMaster AS tblItemMaster_1 ON tblItemStock_1.ItemID = tblItemMaster_1.ItemID ON dbo.tblOfferItems.OfferStockID = tblItemStock_1.ItemStockID " & _
                    "  WHERE        ('" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & _
                    "' BETWEEN dbo.tblOffer.OfferStartDate AND dbo.tblOffer.OfferEndDate) AND SellingStockID=" & Val(txtSearch.Tag) & "  "

                sqlc.Open(strOfferSql)

                ' Each offer row is tested on weekday and time window. The first row that passes
                ' is written and the loop exits, so later matching offers are ignored.
                While Not sqlc.eof
                    ' An empty DayBoundary accepts every day. Otherwise the weekday name from
                    ' GetDayWeekFromdate must appear somewhere in the string, compared
                    ' case-insensitively.
                    Dim strWeekDays As String = sqlc.Item("DayBoundary")
                    ' Passing the value through an HH:mm:ss format keeps only the time of day,
                    ' which is all the comparison below uses.
                    Dim dtBoundaryFromTime As DateTime = Format(CDate(sqlc.Item("BoundaryFromTime")), "HH:mm:ss")
                    Dim dtBoundaryToTime As DateTime = Format(CDate(sqlc.Item("BoundaryToTime")), "HH:mm:ss")
                    ' Any non-zero SetTimeBoundary value switches the time-window test on.
                    Dim blnSetBoundaryTime As Boolean = Not (Val(sqlc.Item("SetTimeBoundary")) = 0)
                    Dim dblWhenBillAmtGoesBeyond As Double = Val(sqlc.Item("WhenBillAmtGreaterThan"))
                    blnOfferApplies = True
                    If Not strWeekDays = "" Then
                        If InStr(strWeekDays, GetDayWeekFromdate(dtpVchDate.Value), CompareMethod.Text) > 0 Then
                            blnOfferApplies = True
                        Else
                            blnOfferApplies = False
                        End If
                    End If

                    If blnOfferApplies Then
                        If blnSetBoundaryTime Then
                            ' The times are compared as fixed-width 24-hour strings, so string
                            ' order matches clock order. Both ends are excluded: for a window of
                            ' 10:00:00 to 12:00:00, a voucher at 10:00:00 fails and one at
                            ' 10:00:01 passes. A window that crosses midnight, such as 22:00 to
                            ' 02:00, never passes.
                            If Format(dtBoundaryFromTime, "HH:mm:ss") < Format(dtpVchTime.Value, "HH:mm:ss") And Format(dtBoundaryToTime, "HH:mm:ss") > Format(dtpVchTime.Value, "HH:mm:ss") Then
                                blnOfferApplies = True
                            Else
                                blnOfferApplies = False
                            End If
                        End If
                    End If
                    If blnOfferApplies Then
                        ' The item name from the grid is passed as the selling item code.
                        DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Value = generateOfferText(sqlc.Item("OfferType"), sqlc.Item("BuyQty"), sqlc.Item("FreeQty"), sqlc.Item("RateDisPer"), sqlc.Item("FixedRate"), sqlc.Item("OfferItemCode"), DGVItem.Item(CItemName, intRowIndexOnAWB).Value, Val(sqlc.Item("MaxRationing")), dtBoundaryFromTime, dtBoundaryToTime, blnSetBoundaryTime, dblWhenBillAmtGoesBeyond)
                        If mytrans.blnShowOfferinPopup Then
                            ShowMessage("Offer For this Item ", DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Value, MsgBoxStyle.OkCancel)
                        Else
                            NotifyIcon("Offer For this Item ", DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Value, 5000)
                        End If
                        ' The full offer text is kept in the cell tag. The visible cell shows
                        ' "Yes" when that text is non-empty. An unrecognised offer type gives an
                        ' empty text, and the cell stays empty.
                        DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Tag = DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Value
                        If Not DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Value = "" Then DGVItem.Item(cStrOfferDetails, intRowIndexOnAWB).Value = "Yes"
                        Exit While
                    End If
                    sqlc.MoveNext()
                End While


            End If


            '' Purchase ka Data
            txtSerialNo.Text = ""
            ' Clears the entry boxes for the next item. The quantity comes back as the
            ' weighing-machine reading when one is enabled and positive; otherwise it is 1.
            txtSearch.Text = ""
            txtTaxPer.Text = ""

            If mytrans.WM_BlnWeighingMachineEnabled Then
                If MdblWeighingmachineValue > 0 Then
                    txtQty.Text = MdblWeighingmachineValue
                Else
                    txtQty.Text = 1
                    SetQtySelection()
                End If
            Else
                txtQty.Text = 1
                SetQtySelection()
            End If
            txtFree.Text = 0
            ' Totals are recalculated after the grid change and before the trailing blank row is
            ' appended.
            CALCTOTAL(False)

        Catch ex As Exception
            ' An exception anywhere from validation to the offer lookup is shown but not rethrown.
            ' Execution carries on to append the row and return True.
            MsgBox(Err.Description, MsgBoxStyle.Information)
        End Try

        Try
            ' A merge into an existing row adds no new row.
            If blnItemEntered = False Then
                AddRow(Me.DGVItem)
            End If
        Catch ex As Exception
            txtSearch.Enabled = True
            Application.DoEvents()
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Return False
        End Try
        ' Errors from focusing are ignored.
        Try
            txtSearch.Enabled = True
            Application.DoEvents()
            txtSearch.Focus()
        Catch : End Try
        ' Scrolls to the last row and selects it. Errors are ignored, for example when the grid
        ' has no rows.
        Try
            DGVItem.ClearSelection()
            DGVItem.FirstDisplayedScrollingRowIndex = DGVItem.RowCount - 1
            DGVItem.Rows(DGVItem.RowCount - 1).Selected = True
        Catch : End Try

        txtSearch.Enabled = True
        Application.DoEvents()

        Return True

    End Function
    ''' <summary>
    ''' Matches OfferType case-insensitively against four names. Any other type returns an empty
    ''' string, and an exception returns Nothing, since the Catch falls off the end of the function.
    ''' Example: "Fixed Rate", FixedRate "99", BuyQty "2", item "Soap", Rationing 5 → "Fixed Rate of
    ''' 99 when you buy 2 Quantities of Soap. Maximum Qty Limited to 5 Units . ".
    ''' </summary>
    Private Function generateOfferText(ByVal OfferType As String, ByVal BuyQty As String, ByVal FreeQty As String, ByVal RateDisPer As String, ByVal FixedRate As String, ByVal offerItemCode As String, ByVal SellingItemCode As String, ByVal Rationing As Integer, ByVal BoundaryFromTime As DateTime, ByVal BoundaryToTime As DateTime, ByVal blnSetTimeBoundary As Boolean, ByVal WhenBillAmtGreaterThan As Double) As String
        Try
            Dim strItemOfferText As String = ""
            Dim strRationing As String = ""
            Dim strTimeBoundary As String = ""
            Dim strBillAmtBoundry As String = ""
            If Rationing > 0 Then strRationing = ". Maximum Qty Limited to " & Rationing & " Units . "
            If blnSetTimeBoundary Then strTimeBoundary = ""
            ' The bill-amount clause is appended right after the rationing text, with no separator
            ' in between.
            If WhenBillAmtGreaterThan > 0 Then strBillAmtBoundry = "When Bill Amount Greater than " & WhenBillAmtGreaterThan.ToString
            Select Case OfferType.ToUpper
                Case "Free Quantity of Same Item".ToUpper
                    strItemOfferText = FreeQty & " " & OfferType & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & strRationing & strBillAmtBoundry
                Case "RATE DISCOUNT %".ToUpper
                    strItemOfferText = OfferType & " " & RateDisPer & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & strRationing & strBillAmtBoundry
                Case "Fixed Rate".ToUpper
                    strItemOfferText = OfferType & " of " & FixedRate & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & strRationing & strBillAmtBoundry
                Case "Free Quantity of Different Item".ToUpper
                    strItemOfferText = "Get " & offerItemCode & " when you buy " & BuyQty & " Quantities  of " & SellingItemCode & strRationing & strBillAmtBoundry
            End Select
            Return strItemOfferText
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Enter fills the line only when the enter-key mode is Fill. SuppressNavigation is set before
    ''' the fill call, and any exception is shown in a message box.
    ''' </summary>
    Private Sub txtSerialNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSerialNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If mytrans.intEnterKeyBehavourMode = Is6Menu9Fill.Fill Then
                    txtSerialNo.SuppressNavigation = True
                    btnFill_Click(sender, e)
                End If
            End If
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub txtSerialNo_TextChanged(sender As Object, e As EventArgs) Handles txtSerialNo.TextChanged

    End Sub

    Private Sub frmtransaction_ImeModeChanged(sender As Object, e As EventArgs) Handles Me.ImeModeChanged

    End Sub

    Private Sub frmtransaction_Invalidated(sender As Object, e As InvalidateEventArgs) Handles Me.Invalidated

    End Sub
End Class
