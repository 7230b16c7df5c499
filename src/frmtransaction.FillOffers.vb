' Applies sales offers, loyalty point redemption and gift voucher discounts to the item grid of a
' transaction form. fillOffersTogrid first works out how many points can be redeemed against
' eligible categories in DGVItem. It then queries the offers active on the voucher date for the
' passed stock IDs and rewrites each matching grid row, or adds a row, according to the offer
' type. Last, it checks any entered gift voucher and may set a bill discount and recalculate
' totals through CALCTOTAL. State is shared through MyOfferDetails, DGVItem and several form
' controls, and any exception is shown in a message box instead of being raised.
Imports System.Data.OleDb
Imports ZensaNo.mdlVouchertype
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indexes used with DGVItem.Item: cAgentCommPer and cCoolie are zeroed on the free-item
    ''' row this method adds, and CCategoryID gives each row's category for point redemption.
    ''' </summary>
    Private Const cAgentCommPer As Integer = 34
    Private Const cCoolie As Integer = 35
    Private Const CCategoryID As Integer = 40

     ''' <summary>
     ''' itemstockids is expected to start with one separator character, which is stripped before it
     ''' becomes an SQL IN list; for example ",12,15" becomes "12,15". An empty string skips the
     ''' offer pass, but point redemption and the gift voucher check still run. Returns True on
     ''' completion; if an exception is caught it falls through and returns the default False.
     ''' </summary>
     Private Function fillOffersTogrid(ByVal itemstockids As String) As Boolean
        Try

            'Category wise Redeemable
            If MyOfferDetails.RedeemableCategoryID <> "" Or MyOfferDetails.MaxRedeemablePoints <> 0 Then
                If MyOfferDetails.CustomerCardID > 0 Then
                    ' Reset before summing so that repeated calls recompute the total instead of
                    ' adding to the previous one.
                    MyOfferDetails.RedeemedPoints = 0
                    For i = 0 To DGVItem.Rows.Count - 1 Step 1
                        If MyOfferDetails.RedeemableCategoryID <> "" Or MyOfferDetails.MaxRedeemablePoints <> 0 Then
                            ' Both the list and the row's category are wrapped in commas so only
                            ' whole IDs match: with list "3,12" the test string is ",3,12,", and
                            ' category 1 looks for ",1," and does not match.
                            If ("," + MyOfferDetails.RedeemableCategoryID + ",").Contains("," & DGVItem.Item(CCategoryID, i).Value & ",") Then
                                ' Each eligible row adds its net amount, so points are counted one
                                ' per unit of net amount.
                                MyOfferDetails.RedeemedPoints += Val(DGVItem.Item(cNetAmount, i).Value)
                            End If
                        End If
                    Next
                    ' Caps redemption at the configured maximum: eligible net 750 with a maximum
                    ' of 500 gives 500. When the maximum is 0, any eligible amount is capped to 0.
                    If MyOfferDetails.RedeemedPoints > MyOfferDetails.MaxRedeemablePoints Then
                        MyOfferDetails.RedeemedPoints = MyOfferDetails.MaxRedeemablePoints
                    End If
                    If MyOfferDetails.RedeemedPoints > 0 Then
                        ' These tags mark that points are to be settled now and carry the
                        ' formatted redeemed amount for the cash discount; the cash discount tag
                        ' is set only when the customer actually has points.
                        lblCustomerPoints.Tag = "SETTLENOW"
                        If MyOfferDetails.CustomerPoints > 0 Then
                            txtCashDiscount.Tag = Format(Val(MyOfferDetails.RedeemedPoints), DCSApp.GBizAmt)
                        End If
                    End If
                End If
            End If

            If itemstockids <> "" Then
                If itemstockids = "" Then Exit Function
                ' Drops the leading separator so the remaining comma-separated IDs can go straight
                ' into the IN clause.
                itemstockids = itemstockids.Substring(1, Len(itemstockids) - 1)

                Dim sqlstring As String

                ' Joins each selling stock to its offer lines and offer header, and left-joins the
                ' offered stock and item so that offers without an OfferStockID still return rows.
                ' Only offers whose start/end dates include the voucher date are kept. Rows come
                ' ordered by batch and then BuyQty, so when one item has several offers, later
                ' rows can overwrite grid cells written by earlier ones.
                sqlstring = "Select DISTINCT dbo.tblItemMaster.ItemCode, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.MRP, " &
                    "dbo.tblOfferItems.OfferType, tblItemMaster_1.ItemCode AS OfferItemCode, tblItemStock_1.BatchUnique AS OfferBatch, " &
                      "tblItemStock_1.MRP AS OfferMRP, dbo.tblOfferItems.FreeQty, dbo.tblOfferItems.RateDisPer, " &
                      "dbo.tblOfferItems.FixedRate, dbo.tblOfferItems.SellingStockID, dbo.tblOfferItems.OfferStockID, " &
                      "dbo.tblOfferItems.BuyQty,tblOfferItems.WhenBillAmtGreaterThan ," &
                        " dbo.tblOfferItems.MaxRationing, dbo.tblOffer.BoundaryToTime, dbo.tblOffer.DayBoundary, " &
                        "dbo.tblOffer.SetTimeBoundary, dbo.tblOffer.BoundaryFromTime ," &
                        "  MaxRedeemablePoints" &
                          " FROM            dbo.tblItemMaster INNER JOIN dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID" &
                          " INNER JOIN dbo.tblOffer INNER JOIN  dbo.tblOfferItems ON dbo.tblOffer.ID = dbo.tblOfferItems.ID" &
                          " ON dbo.tblItemStock.ItemStockID = dbo.tblOfferItems.SellingStockID  LEFT OUTER JOIN " &
                          " dbo.tblItemStock AS tblItemStock_1 INNER JOIN dbo.tblItemMaster AS tblItemMaster_1 ON" &
                          " tblItemStock_1.ItemID = tblItemMaster_1.ItemID ON dbo.tblOfferItems.OfferStockID = tblItemStock_1.ItemStockID" &
                        " WHERE        ('" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' BETWEEN dbo.tblOffer.OfferStartDate AND" &
                          " dbo.tblOffer.OfferEndDate  and SellingStockID in(" & itemstockids & ")) order by" &
                        "  dbo.tblItemStock.BatchUnique, buyqty "

                Dim rsOffer As New sqlControl
                rsOffer.Open(sqlstring)
                ' These working values are reassigned from each offer row before use, so nothing
                ' carries over between iterations.
                Dim RateDisPer As Double, SellingQty As Double, BuyQty As Double, FixedRateAmt As Double, freeqty As Double, feepercentage As Double
                Dim maxrationing As Double, whenbillamtgreaterthan As Double
                ' One iteration per offer line; each line is applied to the grid row that holds
                ' its selling stock.
                Do While Not rsOffer.eof()
                    Dim SellingStockID As Long
                    SellingStockID = Val(rsOffer("SellingStockID"))

                    Dim rowindex As Integer
                    ' Locates the grid row for the selling stock; every later write in this
                    ' iteration goes to that row, except the added free-item row.
                    rowindex = Val(getrowIndexOnItemStockID(SellingStockID))

                    RateDisPer = Val(rsOffer("RateDisPer"))
                    SellingQty = Val(DGVItem.Item(cQty, rowindex).Value)
                    BuyQty = Val(rsOffer("BuyQty"))
                    FixedRateAmt = Val(rsOffer("FixedRate"))
                    freeqty = Val(rsOffer("freeqty"))
                    ' Free ratio per unit bought: buy 2 get 1 free gives 0.5, which the
                    ' free-quantity branches multiply by the selling quantity.
                    feepercentage = freeqty / BuyQty
                    maxrationing = Val(rsOffer("MaxRationing"))
                    whenbillamtgreaterthan = Val(rsOffer("WhenBillAmtGreaterThan"))
                    Dim blnBillAmtCheck As Boolean = True
                    ' Clears any free quantity from a previous run before the offer is
                    ' re-evaluated, so a row that no longer qualifies loses its free quantity.
                    DGVItem.Item(cFree, rowindex).Value = 0
                    'Bill Amt check
                    If whenbillamtgreaterthan > 0 Then
                        If Val(lblBalance.Text) > whenbillamtgreaterthan Then
                            blnBillAmtCheck = True
                        Else
                            blnBillAmtCheck = False
                        End If
                    Else
                        blnBillAmtCheck = True
                    End If


                    ' Offer types are compared in upper case, so the letter case stored in the
                    ' database does not matter.
                    Select Case rsOffer("OfferType").ToUpper
                        ' No grid change for this type; category point settlement is handled by
                        ' the redemption block at the top.
                        Case ("Category Wise Point Sellement").ToUpper
                        Case ("Free Quantity of Same Item").ToUpper
                            If blnBillAmtCheck = True Then
                                ' Exactly the buy quantity earns the configured free quantity;
                                ' less than the buy quantity leaves the free quantity at 0.
                                If SellingQty = BuyQty Then
                                    DGVItem.Item(cFree, rowindex).Value = freeqty
                                    StyleGridRow(DGVItem, rowindex, 4)
                                ElseIf SellingQty > BuyQty Then '4QTY
                                    Dim ActualBuyQty As Integer
                                    ActualBuyQty = Val(Math.Truncate(Val(SellingQty * feepercentage)).ToString)
                                    DGVItem.Item(cFree, rowindex).Value = ActualBuyQty
                                    StyleGridRow(DGVItem, rowindex, 4)
                                End If
                                ' A rationing limit overrides the branches above: selling 10 with
                                ' a limit of 4 and ratio 0.5 gives 4 × 0.5 = 2 free.
                                If maxrationing > 0 And SellingQty > maxrationing Then
                                    Dim ActualBuyQty As Integer
                                    ActualBuyQty = Val(Math.Truncate(Val(maxrationing * feepercentage)).ToString)
                                    DGVItem.Item(cFree, rowindex).Value = ActualBuyQty
                                    StyleGridRow(DGVItem, rowindex, 4)
                                End If
                            End If
                        Case ("RATE DISCOUNT %").ToUpper
                            If blnBillAmtCheck = True Then
                                If SellingQty >= BuyQty Then
                                    ' When the quantity exceeds the rationing limit, the row is
                                    ' split. The original quantity is kept in the free cell's Tag,
                                    ' the row keeps quantity minus the limit (10 − 4 = 6), and
                                    ' createNewRowForOffer receives the limit, the current rate
                                    ' and the discount percent.
                                    If maxrationing > 0 And SellingQty > maxrationing Then
                                        DGVItem.Item(cFree, rowindex).Tag = Val(DGVItem.Item(cQty, rowindex).Value)
                                        DGVItem.Item(cQty, rowindex).Value = Val(DGVItem.Item(cQty, rowindex).Value) - maxrationing
                                        createNewRowForOffer(rowindex, rsOffer("OfferType").ToUpper, maxrationing, Val(DGVItem.Item(cRate, rowindex).Value), RateDisPer)
                                        StyleGridRow(DGVItem, rowindex, 4)
                                    Else
                                        ' Within the limit, the discount percent applies to the
                                        ' whole row.
                                        DGVItem.Item(cRateDiscPer, rowindex).Value = RateDisPer
                                        StyleGridRow(DGVItem, rowindex, 4)
                                    End If
                                End If
                            End If
                        Case ("Fixed Rate").ToUpper
                            If blnBillAmtCheck = True Then
                                If SellingQty >= BuyQty Then
                                    ' Same split as the rate-discount case, except that the new
                                    ' row is passed the fixed rate with a zero discount percent.
                                    If maxrationing > 0 And SellingQty > maxrationing Then
                                        DGVItem.Item(cFree, rowindex).Tag = Val(DGVItem.Item(cQty, rowindex).Value)
                                        createNewRowForOffer(rowindex, rsOffer("OfferType").ToUpper, maxrationing, FixedRateAmt, 0)
                                        DGVItem.Item(cQty, rowindex).Value = Val(DGVItem.Item(cQty, rowindex).Value) - maxrationing
                                        StyleGridRow(DGVItem, rowindex, 4)
                                    Else
                                        Dim prate As Double = Val(DGVItem.Item(cRate, rowindex).Value)
                                        ' Within the limit, the row's rate is simply replaced by
                                        ' the offer's fixed rate.
                                        DGVItem.Item(cRate, rowindex).Value = FixedRateAmt
                                        StyleGridRow(DGVItem, rowindex, 4)
                                    End If

                                End If
                            End If

                        ' Adds the offered item as a separate zero-rate row that carries only a
                        ' free quantity.
                        Case ("Free Quantity of Different Item").ToUpper
                            If blnBillAmtCheck = True Then
                                If SellingQty >= BuyQty Then

                                    StyleGridRow(DGVItem, rowindex, 4)
                                    ' Loads the offered stock from vwstockQty, and only if both
                                    ' the item and the stock are active; if it is not found, no
                                    ' free row is added.
                                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & rsOffer("OfferStockID") & "")
                                    If Not rs.eof() Then
                                        ' Reuses the last row when it has no item (item code Tag
                                        ' of 0); otherwise appends a row, so the free item never
                                        ' overwrites an entered line.
                                        If DGVItem.Rows.Count = 0 Then
                                            AddRow(DGVItem)
                                        End If
                                        If Val(DGVItem.Item(CItemCode, DGVItem.RowCount - 1).Tag) <> 0 Then
                                            AddRow(DGVItem)
                                        End If

                                        ' The serial number is the row's 1-based position, taken
                                        ' from the current row count.
                                        DGVItem.Item(CSlNo, DGVItem.Rows.Count - 1).Value = DGVItem.Rows.Count
                                        DGVItem.Item(CItemCode, DGVItem.Rows.Count - 1).Value = rs.Item("itemcode")
                                        DGVItem.Item(CItemCode, DGVItem.Rows.Count - 1).Tag = rs.Item("ItemID")
                                        DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Value = rs.Item("ItemName")
                                        DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Tag = rs.Item("ItemStockID")
                                        DGVItem.Item(cBarCode, DGVItem.Rows.Count - 1).Value = rs.Item("BatchUnique")
                                        DGVItem.Item(CExpiry, DGVItem.Rows.Count - 1).Value = rs.Item("ExpiryDate")
                                        ' Quantity is 0 and rate, amounts and taxes are zeroed
                                        ' below, so the row adds nothing to the bill value and
                                        ' only moves free stock.
                                        DGVItem.Item(cQty, DGVItem.Rows.Count - 1).Value = 0
                                        Dim cmbRate As Double = Val(rs.Item("Prate"))
                                        DGVItem.Item(CSerialNo, DGVItem.Rows.Count - 1).Value = ""
                                        ' Free quantity follows the same rule as the same-item
                                        ' offer (exact match or prorated and truncated), but
                                        ' without the rationing cap.
                                        If SellingQty = BuyQty Then
                                            DGVItem.Item(cFree, DGVItem.Rows.Count - 1).Value = freeqty
                                        ElseIf SellingQty > BuyQty Then '4QTY
                                            Dim ActualBuyQty As Integer
                                            ActualBuyQty = Val(Math.Truncate(Val(SellingQty * feepercentage)).ToString)
                                            DGVItem.Item(cFree, DGVItem.Rows.Count - 1).Value = ActualBuyQty
                                        End If

                                        DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cMRP, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs.Item("MRP"))), DCSApp.Gdecimal)
                                        DGVItem.Item(cStockMRP, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs.Item("MRP"))), DCSApp.Gdecimal)
                                        DGVItem.Item(cRateDiscPer, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cGrossAmt, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cDiscPer, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cDiscAmount, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cBillDisc, DGVItem.Rows.Count - 1).Value = "BillDisc"
                                        DGVItem.Item(ctaxable, DGVItem.Rows.Count - 1).Value = "dbltaxableValueAfterItemDiscount"
                                        ' The tax percent is chosen by tax mode: 0 means no tax, 1
                                        ' takes the stock's VAT and 2 its IGST percent.
                                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                                            DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = 0
                                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                                            DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs.Item("VAT"))), DCSApp.Gdecimal)
                                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                                            DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs.Item("IGSTtaxPer"))), DCSApp.Gdecimal)
                                        End If
                                        DGVItem.Item(ctax, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cIGST, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cSGST, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cCGST, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(ctax, DGVItem.Rows.Count - 1).Tag = 0
                                        DGVItem.Item(cIGST, DGVItem.Rows.Count - 1).Tag = 0
                                        DGVItem.Item(cSGST, DGVItem.Rows.Count - 1).Tag = 0
                                        DGVItem.Item(cCGST, DGVItem.Rows.Count - 1).Tag = 0
                                        DGVItem.Item(cNetAmount, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cItemID, DGVItem.Rows.Count - 1).Value = rs.Item("ItemID")
                                        DGVItem.Item(cItemID, DGVItem.Rows.Count - 1).Tag = 0
                                        DGVItem.Item(cRateinclusive, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cRateinclusive, DGVItem.Rows.Count - 1).Value
                                        DGVItem.Item(cPrate, DGVItem.Rows.Count - 1).Value = cmbRate
                                        DGVItem.Item(cCrate, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cCrate, DGVItem.Rows.Count - 1).Value
                                        DGVItem.Item(CUnit, DGVItem.Rows.Count - 1).Tag = DGVItem.Item(CUnit, DGVItem.Rows.Count - 1).Tag
                                        DGVItem.Item(cCCessPer, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cCCessPer, DGVItem.Rows.Count - 1).Value
                                        DGVItem.Item(cCCompCessQty, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cCCompCessQty, DGVItem.Rows.Count - 1).Value
                                        DGVItem.Item(cAgentCommPer, DGVItem.Rows.Count - 1).Value = 0
                                        DGVItem.Item(cCoolie, DGVItem.Rows.Count - 1).Value = 0
                                        ' Flags the row as an offer item, and it is then styled
                                        ' differently from the rows the offer applies to.
                                        DGVItem.Item(cBlnOfferItem, DGVItem.Rows.Count - 1).Value = 1
                                        StyleGridRow(DGVItem, DGVItem.Rows.Count - 1, 1)
                                    End If


                                End If
                                ' Appends a blank row whenever the bill-amount gate passed,
                                ' whether or not a free row was added.
                                AddRow(DGVItem)
                            End If
                    End Select
                    rsOffer.MoveNext()
                Loop
            End If

            ' The gift voucher check runs only when a voucher number has been entered.
            If txtGiftVoucherNo.Text <> "" Then
                Dim rs As New sqlControl
                Dim itemcount As Integer = 0
                Dim equalcntegory As Boolean = False
                Dim categoryarray(DGVItem.Rows.Count + 1, 2) As String
                Dim i As Integer
                For i = 0 To DGVItem.Rows.Count - 1 Step 1
                    If Val(DGVItem.Item(cNetAmount, i).Value) > 0 Then
                        Dim ii As Integer
                        For ii = 0 To UBound(categoryarray) - 1
                            If Val(categoryarray(itemcount, 0)) = 0 Then
                                categoryarray(itemcount, 0) = Val(DGVItem.Item(CCategoryID, i).Value) 'Group ID
                                categoryarray(itemcount, 1) = Val(categoryarray(itemcount, 1)) + Val(DGVItem.Item(cNetAmount, i).Value)  'Group Amt
                                equalcntegory = True
                                Exit For
                            ElseIf Val(categoryarray(ii, 0)) = Val(DGVItem.Item(CCategoryID, i).Value) Then
                                categoryarray(ii, 0) = Val(DGVItem.Item(CCategoryID, i).Value) 'Group ID
                                categoryarray(ii, 1) = Val(categoryarray(ii, 1)) + Val(DGVItem.Item(cNetAmount, i).Value)  'Group Amt
                                equalcntegory = True
                                Exit For
                            Else
                                equalcntegory = False

                            End If
                        Next
                        'new group
                        If equalcntegory = False Then
                            itemcount += 1
                            categoryarray(itemcount, 0) = Val(DGVItem.Item(CCategoryID, i).Value) 'Group ID
                            categoryarray(itemcount, 1) = Val(categoryarray(itemcount, 1)) + Val(DGVItem.Item(cNetAmount, i).Value)  'Group Amt

                        End If
                    End If

                Next

                ' In a new bill the gift discount is reset before re-evaluation; in edit mode the
                ' stored discount is kept unless the voucher sets a new one below.
                If mytrans.BlnEditMode = False Then txtGvDiscount.Text = "0.0"


                ' Finds an ACTIVE voucher with this number whose validity period includes the
                ' voucher date; single quotes in the entered number are doubled for the SQL
                ' literal.
                rs.Open("SELECT     GiftCategoryWise,   dbo.tblGiftVoucher.GiftVoucherNo, dbo.tblGiftVoucher.GiftVchAmount, dbo.tblGiftVoucher.GiftVchStartDate, dbo.tblGiftVoucher.GiftVchEndDate, " &
                      "dbo.tblGiftVoucher.GiftVchConditionsText, dbo.tblOfferGift.EligibilityBillAmount,  dbo.tblOfferGift.GiftVoucherDiscountAmt, " &
                      "dbo.tblOfferGift.GiftVoucherDiscountPer, dbo.tblGiftVoucher.GIftVoucherID FROM            dbo.tblGiftVoucher INNER JOIN " &
                     "dbo.tblOfferGift ON dbo.tblGiftVoucher.OfferGiftID = dbo.tblOfferGift.ID  " _
                     & "where (dbo.tblGiftVoucher.GiftVoucherNo = '" & txtGiftVoucherNo.Text.Replace("'", "''") & "' and status='ACTIVE' and '" &
                     Format(CDate(dtpVchDate.Text), "dd/MMM/yyyy") & "' between giftVchStartDate and GiftVchEndDate )         ")

                If Not rs.eof() Then
                    ' Only non-category-wise vouchers are applied here; category-wise vouchers
                    ' leave the discount unchanged.
                    If Val(rs!GiftCategoryWise) = 0 Then
                        If Val(dgv.GetValue(cIGST).ToString) > Val(rs("EligibilityBillAmount")) Then
                            ' A positive voucher amount becomes the gift discount, and CALCTOTAL
                            ' recalculates the bill totals with it.
                            If Val(rs("GiftVchAmount")) > 0 Then
                                txtGvDiscount.Text = rs("GiftVchAmount")
                                CALCTOTAL(True)
                            End If
                        End If
                    End If

                End If
            End If


            ' Reached only when no exception occurred.
            Return True
        Catch ex As Exception
            ' Errors are reported to the user and swallowed, so callers see False rather than an
            ' exception.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function

End Class
