' Looks up one stock row in the vwstockQty view and loads it into the transaction form's entry
' controls and its small item detail grid, ready for the user to add the line. The caller passes a
' stock ID, an item ID, an item code or a batch code. The first of these that is present decides
' the query, and a code that matches several rows hands off to fillBatchSubWindow instead. The
' method then writes grid rows 0 to 18 through AddToSubGrid and sets the rate, tax percent,
' inclusive mode and discount controls. It also stores the IDs and the MRP in control Tags. The
' shared recordset rs and the price list, tax mode, cost centre, state and voucher date controls
' all shape the result, so they must be set before the call.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DGVPrinterHelper
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the item is loaded, when nothing is searched or no row is found, and after
    ''' opening the batch picker for an item code. Returns False for an expired item, after opening
    ''' the batch picker for a batch code, and when an exception is caught, because the Catch block
    ''' falls through to the Boolean default.
    ''' </summary>
    Private Function fillItemSub(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, _
                                 ByVal Itemstockid As Integer, ByVal BatchCode As String, ByVal BlnFromWeighingMachine As Boolean, ByVal SearchbatchCode As String) As Boolean
        Try
            ' The Tag holds the slab tax string for slab-based items, so it is reset first to keep
            ' a previous item's slabs from carrying over to this one.
            txtTaxPer.Tag = "" ' clearing for slabbased
            ' With no stock ID, no item ID and blank codes, nothing is queried and the method goes
            ' straight to the pole display and returns True.
            If Itemstockid > 0 Or ItemID > 0 Or SearchStringItemCode.Trim <> "" Or SearchbatchCode.Trim <> "" Then
                ' Lookup keys are tried in priority order: stock ID, item ID, item code, then
                ' batch code. Only the first one present is used, and every query keeps to active
                ' items with active stock.
                If Itemstockid > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
                ElseIf SearchStringItemCode.Trim <> "" Then
                    ' Single quotes are doubled so that a code containing an apostrophe stays
                    ' inside the SQL string literal.
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                    ' When an item code matches more than one stock row, for example two batches
                    ' of one item, the user picks a batch in the sub window. Weighing-machine
                    ' input skips this and takes the first row.
                    If rs.RecordCount > 1 And BlnFromWeighingMachine = False Then
                        fillBatchSubWindow("", SearchStringItemCode.ToString)
                        Return (True)
                    End If
                ElseIf SearchbatchCode.Trim <> "" Then
                    ' The batch code goes into the search box before the query, so it shows even
                    ' when the batch picker opens.
                    txtSearch.Text = SearchbatchCode.ToString
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & SearchbatchCode.ToString.Replace("'", "''") & "'")
                    If rs.RecordCount > 1 And BlnFromWeighingMachine = False Then
                        fillBatchSubWindow(SearchbatchCode.ToString, "")
                        Return (False)
                    End If
                End If
                ' InitSmallGrid resets the detail grid before its rows are written by index below.
                InitSmallGrid()
                Dim secondCon As New sqlControl
                lblQoh.Text = ""
                ' An empty result leaves all controls untouched, yet the method still returns
                ' True.
                If Not rs.eof Then
                    ' The demo HSN warning only informs the user; loading carries on after it.
                    If Val(rs("DEMOHSNID") & "") > 0 And mytrans.MParentVchTypeID <> 1 Then ' demohsnid
                        MsgBox("This item is assigned with a demo hsn. " & rs("hsncode") & " Please correct hsncode")
                    End If
                    ' When the lookup was by item, code or batch, the stock ID is taken from the
                    ' row found so that the quantity lookup below can use it.
                    If Itemstockid = 0 Then Itemstockid = Val(rs("Itemstockid"))
                    ' Quantity on hand is shown only for product type 0 rows that have a stock ID.
                    ' With cost centres enabled, the figure is replaced by the quantity for the
                    ' selected cost centre.
                    If Val(rs("productTYpeID")) = 0 And Itemstockid > 0 Then
                        lblQoh.Text = IIf(IsDBNull(rs("Qty")), 0, rs("Qty"))
                        If DCSApp.BlnCostCentre Then
                            lblQoh.Text = getQtyCCIDwise(Val(Itemstockid), cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                        End If
                    End If
                    ' Grid rows are addressed by fixed index, from 0 for the name to 18 for the
                    ' category. Each call passes a caption string and the raw value.
                    AddToSubGrid(0, rs("ItemName"), rs("ItemName"))
                    AddToSubGrid(1, rs("Itemcode"), rs("Itemcode"))
                    AddToSubGrid(2, rs("BatchUnique"), rs("BatchUnique"))
                    ' For voucher type 4 the expiry row is written without the expiry check, and
                    ' the jump to ex skips that check. Rows with no valid expiry date get a blank
                    ' caption and a fixed placeholder value.
                    Select Case mytrans.MParentVchTypeID
                        Case 4
                            AddToSubGrid(3, "Expiry" & If(IsDate(rs("ExpiryDate")), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), ""), If(IsDate(rs("ExpiryDate")), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), "20-Jun-2025"))
                            GoTo ex
                    End Select
                    ' The same bypass applies when the transaction allows expired stock.
                    If mytrans.BlnAllowExpiredStock = True Then
                        AddToSubGrid(3, "Expiry" & If(IsDate(rs("ExpiryDate")), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), ""), If(IsDate(rs("ExpiryDate")), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), "20-Jun-2025"))
                        GoTo ex
                    End If
                    ' Only items flagged for expiry that have a valid date are checked. An expiry
                    ' date earlier than the voucher date shows a message and returns False before
                    ' the rest of the grid is filled.
                    If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                        If CDate(rs("ExpiryDate")) < dtpVchDate.Value Then
                            ShowMessage("Expired  Item !", "This is an expired Item . You can't make a transaction it on or after " & rs("ExpiryDate"), MsgBoxStyle.OkCancel)
                            Return False
                        Else
                            AddToSubGrid(3, "Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                        End If
                    Else
                        AddToSubGrid(3, "Expiry" & If(IsDate(rs("ExpiryDate")), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), ""), If(IsDate(rs("ExpiryDate")), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), "20-Jun-2025"))
                    End If
' The label ex is where the expiry bypasses rejoin. Everything after it runs for every found row
' that was not rejected as expired.
ex:
                    Dim VBLnRateExist As Boolean
                    ' Dblmrp starts as the stock row's MRP and is replaced only by a board-rate
                    ' MRP. It feeds grid row 6 and txtrate.Tag.
                    Dim Dblmrp As Double = Val(rs("MRP"))
                    ' Voucher types 1, 3, 5, 14 and 18 take the selling rate from the chosen price
                    ' list. Types 2, 4, 6, 15, 16, 90 and 1005 take the purchase rate. Any other
                    ' type leaves txtrate and grid row 4 as they were.
                    Select Case MParentVchTypeID
                        Case 1, 3, 5, 14, 18

                            If rs("batchmode") <> "BoardRate Product Single Barcode" Then
                                ' Price list item data 1 to 5 picks Srate1 to Srate5, and 6 picks
                                ' MRP. Any other value sets neither txtrate nor grid row 4.
                                Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString

                                    Case 1
                                        txtrate.Text = rs("Srate1").ToString
                                        AddToSubGrid(4, "SRate" & FormatAmt(Val(rs("Srate1")), DCSApp.Gdecimal), Val(rs("Srate1")))

                                    Case 2
                                        txtrate.Text = rs("Srate2")
                                        AddToSubGrid(4, "SRate" & FormatAmt(Val(rs("Srate2")), DCSApp.Gdecimal), Val(rs("Srate2")))

                                    Case 3
                                        txtrate.Text = rs("Srate3")
                                        AddToSubGrid(4, "SRate" & FormatAmt(Val(rs("Srate3")), DCSApp.Gdecimal), Val(rs("Srate3")))

                                    Case 4
                                        txtrate.Text = rs("Srate4")
                                        AddToSubGrid(4, "SRate" & FormatAmt(Val(rs("Srate4")), DCSApp.Gdecimal), Val(rs("Srate4")))

                                    Case 5
                                        txtrate.Text = rs("Srate5")
                                        AddToSubGrid(4, "SRate" & FormatAmt(Val(rs("Srate5")), DCSApp.Gdecimal), Val(rs("Srate5")))

                                    Case 6
                                        txtrate.Text = rs("MRP")
                                        AddToSubGrid(4, "SRate" & FormatAmt(Val(rs("MRP")), DCSApp.Gdecimal), Val(rs("MRP")))
                                End Select
                            Else
                                ' For single-barcode board-rate items, the rates come from the
                                ' latest board-rate entry rather than from the stock row.
                                If rs("batchmode") = "BoardRate Product Single Barcode" Then
                                    VBLnRateExist = True
                                    ' Each rate is the latest board-rate row for this BATCHUNIQUE
                                    ' in CCId 1, ordered by invdate and then invid, newest first.
                                    ' isnull takes the stock row's own rate for a batch with no
                                    ' board rate yet. If the outer query finds no row, txtrate is
                                    ' left as it was and Dblmrp keeps the MRP from rs.
                                    secondCon.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC , " _
                                         & "isnull((Select top 1 mrp from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),tblItemStock.MRP) as MRP," _
                                         & " isnull( (Select top 1 Srate1 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),tblItemStock.Srate1) as SRATE1, " _
                                         & " isnull((Select top 1 Srate2 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),tblItemStock.Srate2) as SRATE2, " _
                                         & "  isnull((Select top 1 Srate3 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),tblItemStock.Srate3) as SRATE3, " _
                                         & " isnull((Select top 1 SRATE4 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),tblItemStock.Srate4) as SRATE4, " _
                                         & " isnull((Select top 1 SRATE5 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate5) as SRATE5" _
                                         & " from tblitemmaster inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId  where tblitemmaster.ActiveStatus = 1  and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & rs("ItemStockID"))
                                    ' When the board-rate query returns the stock row, its MRP
                                    ' replaces Dblmrp and the rate is chosen with the same
                                    ' price-list mapping as above.
                                    If Not secondCon.eof Then
                                        Dblmrp = secondCon("MRP")
                                        Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                            Case 1
                                                txtrate.Text = secondCon("Srate1").ToString
                                                AddToSubGrid(4, "SRate" & FormatAmt(Val(secondCon("Srate1")), DCSApp.Gdecimal), Val(secondCon("Srate1")))

                                            Case 2
                                                txtrate.Text = secondCon("Srate2")
                                                AddToSubGrid(4, "SRate" & FormatAmt(Val(secondCon("Srate2")), DCSApp.Gdecimal), Val(secondCon("Srate2")))

                                            Case 3
                                                txtrate.Text = secondCon("Srate3")
                                                AddToSubGrid(4, "SRate" & FormatAmt(Val(secondCon("Srate3")), DCSApp.Gdecimal), Val(secondCon("Srate3")))

                                            Case 4
                                                txtrate.Text = secondCon("Srate4")
                                                AddToSubGrid(4, "SRate" & FormatAmt(Val(secondCon("Srate4")), DCSApp.Gdecimal), Val(secondCon("Srate4")))

                                            Case 5
                                                txtrate.Text = secondCon("Srate5")
                                                AddToSubGrid(4, "SRate" & FormatAmt(Val(secondCon("Srate5")), DCSApp.Gdecimal), Val(secondCon("Srate5")))

                                            Case 6
                                                txtrate.Text = secondCon("MRP")
                                                AddToSubGrid(4, "SRate" & FormatAmt(Val(secondCon("MRP")), DCSApp.Gdecimal), Val(secondCon("MRP")))
                                        End Select
                                    End If
                                End If
                            End If

                        Case 2, 4, 6, 15, 16, 90, 1005
                            ' Here the entry rate is the purchase rate, while grid row 4 still
                            ' shows Srate1 for reference.
                            txtrate.Text = FormatAmt(Val(rs("Prate").ToString), "")
                            AddToSubGrid(4, "Srate" & FormatAmt(Val(rs("Srate1")), DCSApp.Gdecimal), Val(rs("Srate1")))
                    End Select
                    ' ARATE is the purchase rate including tax. It is shown as is when the
                    ' purchase rate already includes tax; otherwise IGST is added. For example,
                    ' PRate 100 with igsttaxper 18 gives 100 + 100 * 18 / 100 = 118.
                    If Val(rs("rateinclusivepurchase") & "") = 1 Then
                        AddToSubGrid(5, "ARATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal))
                    Else
                        AddToSubGrid(5, "ARATE" & FormatAmt(Val(rs("PRate")) + Val(rs("PRate")) * Val(rs("igsttaxper")) / 100, DCSApp.Gdecimal), FormatAmt(Val(rs("PRate")) + Val(rs("PRate")) * Val(rs("igsttaxper")) / 100, DCSApp.Gdecimal))
                    End If
                    AddToSubGrid(6, "MRP" & FormatAmt(Val(Dblmrp), DCSApp.Gdecimal), Val(Dblmrp))
                    AddToSubGrid(7, "Unit " & rs("Unit1"), rs("Unit1"))

                    ' Tax mode item data 0 clears tax, 1 uses the VAT column and 2 uses IGST. Any
                    ' other value also clears tax.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        txtTaxPer.Text = 0
                        AddToSubGrid(8, "Tax%NA", 0)
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        txtTaxPer.Text = FormatAmt(Val(Val(rs("VAT"))), DCSApp.Gdecimal)
                        AddToSubGrid(8, "Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        ' Items with more than one tax class get their percent from GetTaxPer for
                        ' the voucher date. If that query returns no row, the stock row's
                        ' IGSTTaxPer is used.
                        If Val(rs("NoofTaxClass")) > 1 Then
                            Dim taxCon As New sqlControl
                            taxCon.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs("ItemID"))
                            If taxCon.eof = False Then
                                txtTaxPer.Text = FormatAmt(Val(Val(taxCon("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                txtTaxPer.Text = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            txtTaxPer.Text = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If

                        ' Slab-based items keep the slab string in txtTaxPer.Tag and derive the
                        ' percent from getSlabbasedTaxRate using the rate already in txtrate. The
                        ' rate must therefore be set before this step.
                        If Val(rs("blnSlabSystem")) > 0 Then '' SLAB BASED TAX
                            txtTaxPer.Tag = rs("slabtaxString")
                            If Val(rs("NoofTaxClass")) > 1 Then
                                Dim secondCon1 As New sqlControl
                                secondCon1.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs("ItemID"))
                                ' If the dated slab query returns no row, the Tag keeps the stock
                                ' row's slab string and txtTaxPer keeps the IGST percent set
                                ' above.
                                If Not secondCon1.eof Then
                                    txtTaxPer.Tag = secondCon1("slabtaxString")
                                    txtTaxPer.Text = Val(getSlabbasedTaxRate(secondCon1("slabtaxString"), Val(txtrate.Text)))
                                End If
                            Else
                                txtTaxPer.Tag = rs("slabtaxString")
                                txtTaxPer.Text = Val(getSlabbasedTaxRate(rs("slabtaxString"), Val(txtrate.Text)))
                            End If

                        Else
                            ' Non-slab items clear the Tag, so it holds no slab string for this
                            ' item.
                            txtTaxPer.Tag = ""
                        End If
                        AddToSubGrid(8, "Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    Else
                        AddToSubGrid(8, "Tax%NA", 0)
                        txtTaxPer.Text = 0
                    End If
                    ' The inclusive flag shown in grid row 9 and applied to cboTaxInclusive
                    ' follows the voucher type. The first group uses the selling-rate flag; every
                    ' other type uses the purchase-rate flag.
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3, 5, 14, 18
                            AddToSubGrid(9, "SRI:" & FormatAmt(Val(Val(rs("RateInclusive"))), DCSApp.Gdecimal), rs("RateInclusive"))
                            cboTaxInclusive.Text = IIf(Val(rs("RateInclusive")) = 1, "Inclusive", "Exclusive")

                        Case 2, 4, 6, 15, 16, 90, 1005
                            AddToSubGrid(9, "PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                            cboTaxInclusive.Text = IIf(Val(rs("RateInclusivePurchase")) = 1, "Inclusive", "Exclusive")
                        Case Else
                            AddToSubGrid(9, "PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                            cboTaxInclusive.Text = IIf(Val(rs("RateInclusivePurchase")) = 1, "Inclusive", "Exclusive")
                    End Select

                    AddToSubGrid(10, "CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate"))
                    AddToSubGrid(11, "PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate"))
                    AddToSubGrid(12, "UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID"))
                    ' Cess percent and compensation cess per quantity are loaded only in tax mode
                    ' 2; otherwise both rows are zero.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        AddToSubGrid(13, "CessPer" & FormatAmt(Val(rs("CessPer")), DCSApp.Gdecimal), rs("CessPer"))
                        AddToSubGrid(14, "ComCessQty" & FormatAmt(Val(rs("CompCessQty")), DCSApp.Gdecimal), rs("CompCessQty"))
                    Else
                        AddToSubGrid(13, "CessPer:00", 0)
                        AddToSubGrid(14, "ComCessQty:00", 0)
                    End If

                    AddToSubGrid(15, "AgentCom:" & FormatAmt(Val(rs("agentCommPer")), DCSApp.Gdecimal), rs("agentCommPer"))
                    AddToSubGrid(16, "Coolie:" & FormatAmt(Val(rs("Coolie")), DCSApp.Gdecimal), rs("Coolie"))

                    ' Flood cess is loaded only for voucher types 1 and 3 in tax mode 2, when the
                    ' GST number box holds fewer than 5 characters and the selected state's item
                    ' data is 32. Otherwise it is zero.
                    If (mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 3) And txtGSTNo.Text.Length < 5 And Val(cmbStateCode.ItemData(cmbStateCode.SelectedIndex)) = 32 And cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        AddToSubGrid(17, "FloodCessPer:" & FormatAmt(Val(rs("FloodCessPer")), DCSApp.Gdecimal), rs("FloodCessPer"))
                    Else
                        AddToSubGrid(17, "FloodCessPer:" & FormatAmt(Val(0), DCSApp.Gdecimal), 0)
                    End If

                    AddToSubGrid(18, "CategoryID:" & FormatAmt(Val(rs("CategoryID")), DCSApp.Gdecimal), Val(rs("CategoryID")))

                    ' Rows 10 to 12 are made visible, and row 18 is collapsed to zero height so
                    ' the category ID stays in the grid without showing.
                    dgvItemMaster.Rows(12).Visible = True
                    dgvItemMaster.Rows(11).Visible = True
                    dgvItemMaster.Rows(10).Visible = True
                    dgvItemMaster.Rows(18).Height = 0
                    ' The Tags carry the loaded identity: txtItemName holds the item ID, txtSearch
                    ' the stock ID, and txtrate the MRP, which may be the board-rate MRP.
                    txtSearch.Text = rs("Itemcode")
                    txtItemName.Tag = rs("ItemID")
                    txtSearch.Tag = rs("itemstockID")
                    txtrate.Tag = Dblmrp
                    ''Loading ItemDiscPer from Item Master acc to parameter
                    If mytrans.IntFillItemDiscountNonePMC = 0 Then
                        txtItemDiscPer.Text = 0
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 1 Then
                        If Not IsDBNull(rs("IPGDiscPer")) Then txtItemDiscPer.Text = rs("IPGDiscPer")
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 2 Then
                        If Not IsDBNull(rs("ImanDiscPer")) Then txtItemDiscPer.Text = rs("ImanDiscPer")
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 3 Then
                        If Not IsDBNull(rs("iCatDiscPer")) Then txtItemDiscPer.Text = rs("iCatDiscPer")
                    End If
                End If
            End If
            ' The pole display gets empty text on every path that reaches here, including the
            ' cases where nothing was searched or nothing was found.
            WriteToPoleDisplay("", "")
            Return True
        Catch ex As Exception
            ' The method name is appended to the message to show where the error came from; the
            ' function then returns False.
            MsgBox(ex.Message & "FillItemSub", MsgBoxStyle.Critical)
        End Try
    End Function
End Class
