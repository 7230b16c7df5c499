' Handles closing the touch billing form, setting up its grid's look when the window handle is
' created, and applying item offers and a gift voucher to the bill grid dgvItem. The closing
' handler checks for unsaved new items and a positive balance in lblBalance. It then shuts down
' the pole display, second screen and weighing machine, and only after that calls
' DisposeMyObjects, which clears the shared mytrans settings object and the bill fields.
' fillOffersTogrid reads offer rows from the database and writes free quantities, discounts, fixed
' rates and extra free-item lines into dgvItem, using lblBalance for bill-amount conditions. Its
' gift-voucher part sums net amounts per category and may set the voucher discount and recompute
' the totals.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports ZensaNo.clsCustomerMaster
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing.Printing

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposes the report, printing and record-set objects, then resets them and the form's
    ''' bill-level fields to Nothing, zero or False, so figures from the current bill do not carry
    ''' over. Every step sits in one Try with an empty Catch. The first step that throws ends the
    ''' sequence there without a message, and the fields after it keep their values.
    ''' </summary>
    Private Sub DisposeMyObjects()
        Try
            LogFileName = Nothing
            objStreamWriter.Dispose()

            Q = Nothing

            MyOfferDetails = Nothing
            StrLastAddeddItemForPOleDisplay = Nothing
            frmPassedForm = Nothing

            ' The Dispose calls come before the Nothing assignments so each object is released
            ' while its field still refers to it.
            rv.Dispose()
            rd.Dispose()
            PD.Dispose()
            Wp.Dispose()
            rsHold.Dispose()
            bsdata.Dispose()
            rs.Dispose()

            rv = Nothing
            rd = Nothing
            PD = Nothing
            Wp = Nothing
            rsHold = Nothing
            bsdata = Nothing
            rs = Nothing

            MWM_IdentifierLen = 0

            Hold = Nothing

            SaveCount = 0

            BlnrefreshItemSearchWindow = False
            StrMastertableName = Nothing
            StrDetailTableName = Nothing

            mConvertionTYpe = Nothing
            BlnHeldBillForSave = False

            MVchType = Nothing
            MVchTypeID = Nothing
            MParentVchTypeID = Nothing
            mblnNoStartTrans = Nothing
            Mrowindex = Nothing
            mblnCancelled = Nothing
            mDataField = Nothing
            IsChanged = Nothing

            mstrOldData = Nothing
            MblnBlnOpenIndividual = Nothing
            ' Once mytrans is Nothing, no code that runs after this method can read its settings,
            ' so the closing handler reads every mytrans flag it needs before calling here.
            mytrans = Nothing

            DblRate = Nothing
            DblRateAfterRDiscount = Nothing
            DblRateExclusive = Nothing
            dblQty = Nothing
            dblGrossValue = Nothing
            dblGrossValueAfterRateDiscount = Nothing
            dblGrossValueExclusive = Nothing
            dbltaxableValueAfterItemDiscount = Nothing
            dbltaxAmount = Nothing
            dblInetamount = Nothing

            dblTaxPer = Nothing
            dblItemDiscper = Nothing
            MblnSubWindowLoaded = Nothing
            mIntHold = Nothing
            mintcancel = Nothing
            mledgerID = Nothing
            mMaxID = Nothing
            mBlnStockinsert = Nothing
            mholdOrCancel = Nothing
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs its gates in order: first unsaved new items (only when the setting forbids closing with
    ''' them), then a confirmation when the balance is positive. Only if both pass does it shut down
    ''' the devices and release the form's objects. Setting e.Cancel and leaving keeps the window
    ''' open with its state untouched.
    ''' </summary>
    Private Sub frmTouchEntry_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' A row counts as a new unsaved item when its item-code cell Tag holds a positive ID
            ' while the old-item cell is zero. The first such row blocks the close.
            If mytrans.blnDontCloseSalesWithItems Then
                For i As Integer = 0 To dgvItem.RowCount - 1
                    If Val(dgvItem.Item(CItemCode, i).Tag) > 0 And Val(dgvItem.Item(COldItem, i).Value) = 0 Then
                        MsgBox("You are not able to close the window. Permission denied to close the window without saving new items", MsgBoxStyle.Critical)
                        e.Cancel = True
                        Exit Sub
                    End If

                Next
            End If
            ' The prompt appears only when the balance reads above zero. A balance of 0 or
            ' non-numeric text gives Val 0, and AndAlso then skips MsgBox, so the window closes
            ' without asking.
            If Val(lblBalance.Text) > 0 AndAlso MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
            ' The display is told "CLOSED" once the close goes ahead.
            WriteToPoleDisplay("Counter", "CLOSED")
            If mytrans.blnShowSecondScreen = True Then
                ShowSecondScreen("Closed")
            End If
            ' Device shutdown happens here, before DisposeMyObjects sets mytrans to Nothing,
            ' because the second-screen and weighing-machine checks read from mytrans.
            OpenClosePOledisplay(False)
            If mytrans.WM_BlnWeighingMachineEnabled = True Then
                OpenCloseWeighingmachine(False)
            End If

            DisposeMyObjects()
            ' A close confirmed with Yes also disposes the window here.
            If Val(lblBalance.Text) > 0 Then Me.Dispose()
        Catch ex As Exception
            ' An exception is shown as an information message. e.Cancel is only set on the paths
            ' that exit early, so in this path the close goes on.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the hold and print panels, applies optional custom colors to the item grid and fixes
    ''' its editing and selection behaviour. Under On Error Resume Next, a statement that raises an
    ''' error is skipped and execution continues with the next one, so the later settings are still
    ''' applied.
    ''' </summary>
    Private Sub frmtransaction_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        On Error Resume Next
        panelHold.Visible = False
        panelPrintSettings.Visible = False
        ' Turning off header visual styles lets the header colors set below show; with visual
        ' styles on, the system theme draws the headers.
        dgvItem.EnableHeadersVisualStyles = False
        dgvItem.RowHeadersVisible = False
        If mytrans.BlnEnableCustomFormColor = True Then
            With mytrans
                ' Color.FromName turns a color name stored in the settings into a Color.
                Me.BackColor = Color.FromName(mytrans.WindowBackColor)
                tlbgrid.BackColor = Color.FromName(mytrans.ContrastBackColor)
                tlbgrid.ForeColor = Color.FromName(mytrans.GridFontColor)

                ' Per-column HeaderCell.Style colors take precedence over the
                ' ColumnHeadersDefaultCellStyle white-on-black set below. Those defaults show only
                ' where a column's own style leaves a color empty.
                For Each c As Object In dgvItem.Columns
                    c.HeaderCell.Style.BackColor = Color.FromName(.GridHeaderColor)
                    c.HeaderCell.Style.ForeColor = Color.FromName(.GridHeaderFont)
                Next

                dgvItem.DefaultCellStyle.SelectionBackColor = Color.FromName(.GridselectedRow)
                'Set the color of the selected cell to black.
                dgvItem.DefaultCellStyle.SelectionForeColor = Color.Black
                'color for row
                dgvItem.RowsDefaultCellStyle.BackColor = Color.FromName(.GridColor)
                'Set the alternating row color.
                dgvItem.AlternatingRowsDefaultCellStyle.BackColor = Color.FromName(.GridAlternatCellColor)
                'Set column header's foreground color to white.
                dgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                'Set column header's background color to black.
                dgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.Black
                dgvItem.BackgroundColor = Color.FromName(.GridBackColor)
                dgvItem.GridColor = Color.FromName(.GridCellColor)
            End With
        Else
        End If
        ' EditOnEnter starts editing as soon as a cell gets focus, and FullRowSelect highlights
        ' the whole line. With AllowUserToAddRows off, rows appear only through code such as
        ' AddRow.
        dgvItem.EditMode = DataGridViewEditMode.EditOnEnter
        dgvItem.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
        dgvItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvItem.AllowUserToAddRows = False
        ' The sub-window position is reset to 100,100 every time the form's handle is created.
        My.Settings.SubWindowleft = 100
        My.Settings.SubWindowTop = 100

    End Sub

    ''' <summary>
    ''' Reads the offers valid on the voucher date for the given stock IDs and applies each one to
    ''' the grid row of its selling stock. An offer becomes a free quantity, a rate discount, a
    ''' fixed rate or an extra line for a different free item. Then, whether or not any stock IDs
    ''' were passed, it rebuilds category totals and applies a gift voucher when the voucher
    ''' qualifies. Returns True when it finishes; after an exception it shows the message and
    ''' returns False.
    ''' </summary>
    Private Function fillOffersTogrid(ByVal itemstockids As String) As Boolean
        Try

            If itemstockids <> "" Then
                If itemstockids = "" Then Exit Function
                ' The first character is dropped, so the list is expected to start with a
                ' separator: ",12,15" becomes "12,15" for the IN clause.
                itemstockids = itemstockids.Substring(1, Len(itemstockids) - 1)
                Dim strSql As String
                ' Rows are ordered by batch and then buy quantity, so for a stock with several
                ' tiers the smaller tier is applied first and a larger tier reached later
                ' overwrites it. The LEFT JOIN on the offer stock keeps offers that name no
                ' separate free item. The voucher date goes into the SQL text as dd/MMM/yyyy and
                ' is compared inclusively with the offer start and end dates.
                strSql = "Select DISTINCT dbo.tblItemMaster.ItemCode, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.MRP, " _
                       & "dbo.tblOfferItems.OfferType, tblItemMaster_1.ItemCode AS OfferItemCode, tblItemStock_1.BatchUnique AS OfferBatch, " _
                       & "tblItemStock_1.MRP AS OfferMRP, dbo.tblOfferItems.FreeQty, dbo.tblOfferItems.RateDisPer, dbo.tblOfferItems.FixedRate, dbo.tblOfferItems.SellingStockID, dbo.tblOfferItems.OfferStockID, dbo.tblOfferItems.BuyQty,tblOfferItems.WhenBillAmtGreaterThan ," _
                       & " dbo.tblOfferItems.MaxRationing, dbo.tblOffer.BoundaryToTime, dbo.tblOffer.DayBoundary, dbo.tblOffer.SetTimeBoundary, dbo.tblOffer.BoundaryFromTime  " _
                       & "FROM            dbo.tblItemMaster INNER JOIN dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN dbo.tblOffer INNER JOIN " _
                       & " dbo.tblOfferItems ON dbo.tblOffer.ID = dbo.tblOfferItems.ID ON dbo.tblItemStock.ItemStockID = dbo.tblOfferItems.SellingStockID  LEFT OUTER JOIN " _
                       & " dbo.tblItemStock AS tblItemStock_1 INNER JOIN " _
                       & "dbo.tblItemMaster AS tblItemMaster_1 ON tblItemStock_1.ItemID = tblItemMaster_1.ItemID ON dbo.tblOfferItems.OfferStockID = tblItemStock_1.ItemStockID " _
                       & "WHERE        ('" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' BETWEEN dbo.tblOffer.OfferStartDate AND dbo.tblOffer.OfferEndDate " _
                       & " and SellingStockID in(" & itemstockids & ")) order by  dbo.tblItemStock.BatchUnique, buyqty "
                Dim rtOffer As New sqlControl
                rtOffer.Open(strSql)
                Dim irow As Integer
                Dim sellingstockid As Long
                Dim DblReqRateDisone, dblReqQty, dblFixedRate, dblBuyQty, dblFreeQty, dblFreeForOne, dblMaxRationQty, dblWhenBillAmtGreaterThan As Double
                Dim blnCanApply As Boolean
                Dim clearedStockIDs As New List(Of Long)
                While rtOffer.eof = False
                    sellingstockid = Val(rtOffer.Item("SellingStockID"))
                    ' The grid row is found from the selling stock ID, and the requested quantity
                    ' below is read from that row.
                    irow = Val(getrowIndexOnItemStockID(sellingstockid))

                    DblReqRateDisone = Val(rtOffer.Item("RateDisPer")) ' rate disc%
                    dblReqQty = Val(dgvItem.Item(cQty, irow).Value)
                    dblBuyQty = Val(rtOffer.Item("BuyQty"))
                    dblFixedRate = Val(rtOffer.Item("FixedRate")) ' fixed Rate
                    dblFreeQty = Val(rtOffer.Item("freeqty")) '  total free qty
                    ' Free per unit: buy 4 with free 2 gives 0.5.
                    dblFreeForOne = dblFreeQty / dblBuyQty ' free per one qty
                    dblMaxRationQty = Val(rtOffer.Item("MaxRationing"))
                    dblWhenBillAmtGreaterThan = Val(rtOffer.Item("WhenBillAmtGreaterThan"))
                    blnCanApply = True
                    ' Column 8 is cleared once per stock, so when one stock has several offers, a
                    ' later tier that is not reached keeps the free quantity already earned.
                    If Not clearedStockIDs.Contains(sellingstockid) Then
                        dgvItem.Item(cFree, irow).Value = 0
                        clearedStockIDs.Add(sellingstockid)
                    End If
                    ' A bill-amount condition above zero needs the balance to be strictly greater.
                    ' With a threshold of 500, a balance of exactly 500 does not apply the offer;
                    ' a threshold of 0 means no condition.
                    If dblWhenBillAmtGreaterThan > 0 Then
                        If Val(lblBalance.Text) > dblWhenBillAmtGreaterThan Then
                            blnCanApply = True
                        Else
                            blnCanApply = False
                        End If
                    Else
                        blnCanApply = True
                    End If

                    ' Offer type names are compared in upper case, so stored text in any case
                    ' matches. An unknown type matches no Case and leaves the row as it is.
                    Select Case rtOffer.Item("OfferType").ToUpper
                        Case "Free Quantity of Same Item".ToUpper
                            If blnCanApply = True Then
                                ' Example with buy 4, free 2: quantity 4 gives 2 free, and
                                ' quantity 9 gives Truncate(9 × 0.5) = 4. Quantity 3 matches
                                ' neither branch, so the free cell stays as cleared above or as
                                ' set by an earlier tier.
                                If dblReqQty = dblBuyQty Then
                                    dgvItem.Item(cFree, irow).Value = dblFreeQty
                                    StyleGridRow(dgvItem, irow, 4)
                                ElseIf dblReqQty > dblBuyQty Then
                                    ' 4 buy for rate 50 free ration 2  . 8 buy. 3 ration
                                    Dim intFreeQty As Integer = Val(Math.Truncate(Val(dblReqQty * dblFreeForOne)).ToString)
                                    dgvItem.Item(cFree, irow).Value = intFreeQty
                                    StyleGridRow(dgvItem, irow, 4)
                                End If
                                ' The rationing cap replaces the figure set above: with cap 6 and
                                ' quantity 9, free becomes Truncate(6 × 0.5) = 3.
                                If dblMaxRationQty > 0 And dblReqQty > dblMaxRationQty Then
                                    Dim intFreeQty As Integer = Val(Math.Truncate(Val(dblMaxRationQty * dblFreeForOne)).ToString)
                                    dgvItem.Item(cFree, irow).Value = intFreeQty
                                    StyleGridRow(dgvItem, irow, 4)
                                End If
                            End If
                        Case "RATE DISCOUNT %".ToUpper
                            If blnCanApply = True Then
                                If dblReqQty >= dblBuyQty Then
                                    ' Above the cap, the original quantity is kept in the free
                                    ' cell's Tag and the row keeps only the excess: quantity 10
                                    ' with cap 4 leaves 6. createNewRowForOffer then gets the
                                    ' capped 4 with the row's current rate and the discount
                                    ' percent. Up to the cap, the discount is set on the row
                                    ' itself.
                                    If dblMaxRationQty > 0 And dblReqQty > dblMaxRationQty Then
                                        dgvItem.Item(cFree, irow).Tag = Val(dgvItem.Item(cQty, irow).Value)
                                        dgvItem.Item(cQty, irow).Value = (Val(dgvItem.Item(cQty, irow).Value) - dblMaxRationQty)
                                        createNewRowForOffer(irow, rtOffer.Item("OfferType").ToUpper, dblMaxRationQty, Val(dgvItem.Item(cRate, irow).Value), DblReqRateDisone)
                                        StyleGridRow(dgvItem, irow, 4)
                                    Else
                                        dgvItem.Item(cRateDiscPer, irow).Value = DblReqRateDisone
                                        StyleGridRow(dgvItem, irow, 4)
                                    End If
                                End If
                            End If
                        Case "Fixed Rate".ToUpper
                            If blnCanApply = True Then
                                If dblReqQty >= dblBuyQty Then
                                    ' This follows the same split as the discount case, but
                                    ' createNewRowForOffer is called before the quantity is
                                    ' reduced, so at that moment the row still shows its full
                                    ' quantity. Within the cap, the row's rate is simply replaced
                                    ' by the fixed rate.
                                    If dblMaxRationQty > 0 And dblReqQty > dblMaxRationQty Then
                                        dgvItem.Item(cFree, irow).Tag = Val(dgvItem.Item(cQty, irow).Value)
                                        createNewRowForOffer(irow, rtOffer.Item("OfferType").ToUpper, dblMaxRationQty, dblFixedRate, 0)
                                        dgvItem.Item(cQty, irow).Value = (Val(dgvItem.Item(cQty, irow).Value) - dblMaxRationQty)
                                        StyleGridRow(dgvItem, irow, 4)
                                    Else
                                        Dim holdrate As Double = Val(dgvItem.Item(cRate, irow).Value)
                                        dgvItem.Item(cRate, irow).Value = dblFixedRate
                                        StyleGridRow(dgvItem, irow, 4)
                                    End If
                                End If
                            End If
                        Case "Free Quantity of Different Item".ToUpper
                            If blnCanApply = True Then
                                If dblReqQty >= dblBuyQty Then
                                    StyleGridRow(dgvItem, irow, 4)
                                    ' The free item is looked up by its offer stock ID among
                                    ' active items with active stock. If nothing is found, no line
                                    ' is filled, yet AddRow below still runs.
                                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & rtOffer.Item("OfferStockID") & "")
                                    If rs.eof = False Then
                                        ' The free item goes into the last grid row when that row
                                        ' is blank. A new row is added first if the grid is empty
                                        ' or its last row already holds an item.
                                        If dgvItem.Rows.Count = 0 Then
                                            AddRow(dgvItem)
                                        End If
                                        If Val(dgvItem.Item(CItemCode, dgvItem.RowCount - 1).Tag) <> 0 Then
                                            AddRow(dgvItem)
                                        End If
                                        dgvItem.Item(CSlNo, dgvItem.Rows.Count - 1).Value = dgvItem.Rows.Count
                                        dgvItem.Item(CItemCode, dgvItem.Rows.Count - 1).Value = rs("itemcode")
                                        dgvItem.Item(CItemCode, dgvItem.Rows.Count - 1).Tag = rs("ItemID")
                                        dgvItem.Item(CItemName, dgvItem.Rows.Count - 1).Value = rs("ItemName")
                                        dgvItem.Item(CItemName, dgvItem.Rows.Count - 1).Tag = rs("ItemStockID")

                                        dgvItem.Item(cBarCode, dgvItem.Rows.Count - 1).Value = rs("BatchUnique")
                                        dgvItem.Item(CExpiry, dgvItem.Rows.Count - 1).Value = rs("ExpiryDate")
                                        dgvItem.Item(cQty, dgvItem.Rows.Count - 1).Value = 0
                                        Dim cmbRate As Double = Val(rs("Prate")) 'this rate stored to avoid error because does not update when populating cmbrate 
                                        dgvItem.Item(CSerialNo, dgvItem.Rows.Count - 1).Value = ""
                                        ' Free quantity follows the same rule as same-item offers,
                                        ' here without the rationing cap. The line's quantity,
                                        ' rate and amounts are zero, so it adds nothing to the
                                        ' bill value.
                                        If dblReqQty = dblBuyQty Then
                                            dgvItem.Item(cFree, dgvItem.Rows.Count - 1).Value = dblFreeQty
                                        ElseIf dblReqQty > dblBuyQty Then
                                            Dim intFreeQty As Integer = Val(Math.Truncate(Val(dblReqQty * dblFreeForOne)).ToString)
                                            dgvItem.Item(cFree, dgvItem.Rows.Count - 1).Value = intFreeQty
                                        End If

                                        dgvItem.Item(cRate, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cMRP, dgvItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs("MRP"))), DCSApp.Gdecimal)
                                        dgvItem.Item(cStockMRP, dgvItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs("MRP"))), DCSApp.Gdecimal)
                                        dgvItem.Item(cRateDiscPer, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cGrossAmt, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cDiscPer, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cDiscAmount, dgvItem.Rows.Count - 1).Value = 0

                                        dgvItem.Item(cBillDisc, dgvItem.Rows.Count - 1).Value = "BillDisc"
                                        dgvItem.Item(ctaxable, dgvItem.Rows.Count - 1).Value = "dbltaxableValueAfterItemDiscount"
                                        ' The tax mode's item data picks the rate: 0 gives no tax,
                                        ' 1 the item's VAT and 2 its IGST percent. Any other value
                                        ' leaves the cell untouched.
                                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                                            dgvItem.Item(ctaxPer, dgvItem.Rows.Count - 1).Value = 0
                                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                                            dgvItem.Item(ctaxPer, dgvItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs("VAT"))), DCSApp.Gdecimal)
                                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                                            dgvItem.Item(ctaxPer, dgvItem.Rows.Count - 1).Value = FormatAmt(Val(Val(rs("IGSTtaxPer"))), DCSApp.Gdecimal)
                                        End If
                                        dgvItem.Item(ctax, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cIGST, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cSGST, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cCGST, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(ctax, dgvItem.Rows.Count - 1).Tag = 0
                                        dgvItem.Item(cIGST, dgvItem.Rows.Count - 1).Tag = 0
                                        dgvItem.Item(cSGST, dgvItem.Rows.Count - 1).Tag = 0
                                        dgvItem.Item(cCGST, dgvItem.Rows.Count - 1).Tag = 0
                                        dgvItem.Item(cNetAmount, dgvItem.Rows.Count - 1).Value = 0
                                        dgvItem.Item(cItemID, dgvItem.Rows.Count - 1).Value = rs("ItemID")
                                        dgvItem.Item(cItemID, dgvItem.Rows.Count - 1).Tag = 0
                                        dgvItem(cRateinclusive, dgvItem.Rows.Count - 1).Value = dgvItem(cRateinclusive, dgvItem.Rows.Count - 1).Value
                                        dgvItem(cPrate, dgvItem.Rows.Count - 1).Value = cmbRate
                                        dgvItem(cCrate, dgvItem.Rows.Count - 1).Value = dgvItem(cCrate, dgvItem.Rows.Count - 1).Value
                                        dgvItem(CUnit, dgvItem.Rows.Count - 1).Tag = dgvItem(CUnit, dgvItem.Rows.Count - 1).Tag
                                        dgvItem(cCCessPer, dgvItem.Rows.Count - 1).Value = dgvItem(cCCessPer, dgvItem.Rows.Count - 1).Value
                                        dgvItem(cCCompCessQty, dgvItem.Rows.Count - 1).Value = dgvItem(cCCompCessQty, dgvItem.Rows.Count - 1).Value

                                        dgvItem.Item(cAgentCommPer, dgvItem.Rows.Count - 1).Value = 0

                                        dgvItem.Item(cCoolie, dgvItem.Rows.Count - 1).Value = 0
                                        ' The offer-item flag and row style 1 mark this as a
                                        ' generated free line, while the selling row gets style 4.
                                        dgvItem.Item(cBlnOfferItem, dgvItem.Rows.Count - 1).Value = 1
                                        StyleGridRow(dgvItem, dgvItem.Rows.Count - 1, 1)
                                    End If
                                    AddRow(dgvItem)
                                End If
                            End If

                    End Select
                    rtOffer.MoveNext()
                End While

            End If
            If Not txtGiftVoucherNo.Text = "" Then
                Dim rsGift As New sqlControl
                Dim ArrCategoryAmount(,) As String
                Dim j As Integer = 0
                Dim blnAvailable As Boolean = False
                ' Each slot holds a category ID in column 0 and its summed net amount in column 1,
                ' and only rows with net above zero count. Example: rows with category 5 net 100,
                ' category 7 net 50 and category 5 net 20 give slot 0 = 5/120 and slot 1 = 7/50,
                ' with j ending at 1.
                ReDim ArrCategoryAmount(dgvItem.Rows.Count + 1, 2)
                For i As Integer = 0 To dgvItem.Rows.Count - 1
                    If Val(dgvItem.Item(cNetAmount, i).Value) > 0 Then
                        For k As Integer = 0 To UBound(ArrCategoryAmount) - 1
                            ' An empty slot j means nothing has been stored there yet, so the
                            ' category starts in it. Otherwise a slot k with the same category is
                            ' added to, and when none matches, j moves on to a new slot.
                            If Val(ArrCategoryAmount(j, 0)) = 0 Then
                                ArrCategoryAmount(j, 0) = Val(dgvItem.Item(CCategoryID, i).Value)
                                ArrCategoryAmount(j, 1) = Val(ArrCategoryAmount(j, 1)) + Val(dgvItem.Item(cNetAmount, i).Value)
                                blnAvailable = True
                                Exit For
                            ElseIf Val(ArrCategoryAmount(k, 0)) = Val(dgvItem.Item(CCategoryID, i).Value) Then
                                ArrCategoryAmount(k, 0) = Val(dgvItem.Item(CCategoryID, i).Value)
                                ArrCategoryAmount(k, 1) = Val(ArrCategoryAmount(k, 1)) + Val(dgvItem.Item(cNetAmount, i).Value)
                                blnAvailable = True
                                Exit For
                            Else
                                blnAvailable = False
                            End If
                        Next
                        If blnAvailable = False Then
                            j = j + 1
                            ArrCategoryAmount(j, 0) = Val(dgvItem.Item(CCategoryID, i).Value)
                            ArrCategoryAmount(j, 1) = Val(ArrCategoryAmount(j, 1)) + Val(dgvItem.Item(cNetAmount, i).Value)
                        End If
                    End If
                Next
                DataGridView1.Rows.Clear()
                ' Rows 0 to j are shown. With no positive-net rows, j stays 0 and one row with an
                ' empty category and amount is still added.
                For i As Integer = 0 To j
                    DataGridView1.Rows.Add(ArrCategoryAmount(i, 0), ArrCategoryAmount(i, 1), "", "")
                Next
                ' Outside edit mode the voucher discount starts at 0.0 and is set again only when
                ' the voucher below qualifies. In edit mode the earlier figure stays.
                If mytrans.BlnEditMode = False Then txtGvDiscount.Text = "0.0"
                ' Quotes in the voucher number are doubled before it goes into the SQL text. Only
                ' an ACTIVE voucher whose date range covers the voucher date is returned.
                rsGift.Open("SELECT     GiftCategoryWise,   dbo.tblGiftVoucher.GiftVoucherNo, dbo.tblGiftVoucher.GiftVchAmount, " _
                      & "dbo.tblGiftVoucher.GiftVchStartDate, dbo.tblGiftVoucher.GiftVchEndDate, dbo.tblGiftVoucher.GiftVchConditionsText, " _
                      & "dbo.tblOfferGift.EligibilityBillAmount,  dbo.tblOfferGift.GiftVoucherDiscountAmt, dbo.tblOfferGift.GiftVoucherDiscountPer, dbo.tblGiftVoucher.GIftVoucherID " _
                      & "FROM            dbo.tblGiftVoucher INNER JOIN dbo.tblOfferGift ON dbo.tblGiftVoucher.OfferGiftID = dbo.tblOfferGift.ID  where (dbo.tblGiftVoucher.GiftVoucherNo = '" & Replace(txtGiftVoucherNo.Text, "'", "''") & "' and status='ACTIVE' and '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' between giftVchStartDate and GiftVchEndDate )         ")
                If rsGift.eof = False Then
                    ' For a voucher that is not category-wise, the value from dgv.GetValue(cIGST)
                    ' must be strictly greater than the eligibility amount. A voucher amount above
                    ' zero then becomes the discount, and CALCTOTAL recomputes the totals with it.
                    If Val(rsGift.Item("GiftCategoryWise")) = 0 Then
                        If Val(dgv.GetValue(cIGST).ToString) > Val(rsGift.Item("EligibilityBillAmount")) Then
                            If Val(rsGift.Item("GiftVchAmount")) > 0 Then
                                txtGvDiscount.Text = rsGift.Item("GiftVchAmount")
                                CALCTOTAL()
                            End If
                        End If
                    ElseIf Val(rsGift.Item("GiftCategoryWise")) = 1 Then

                    End If
                End If
            End If
            fillOffersTogrid = True
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function


End Class
