' Looks up one stock row in vwstockQty and loads it into the touch-entry form's item-entry
' controls. The lookup uses the stock ID, the item ID, the item code or the batch code, in that
' priority. The form-level recordset rs carries that row through the whole method. Extra
' sqlControl queries run only for board-rate prices and date-dependent tax lookups. The row is
' written into dgvItemMaster as an ordered list of label/value pairs, and txtRate, txttaxper,
' lblQoh, txtItemDiscPer and several Tag properties get the values the entry line needs. Codes
' that match several rows go to fillBatchSubWindow and are not filled here.
Imports DCSCustomControls
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the row was filled, when no search value was given, when the ID or item
    ''' code matched nothing, or when an item code matched several rows and the batch picker opened.
    ''' Returns False for an ambiguous or unknown batch code, an expired item, or an exception; the
    ''' catch path never assigns the result, so it keeps the default False.
    ''' </summary>
    Private Function fillItemSub(ByVal SearchStringItemCode As String,
                            ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String,
                            ByVal BlnFromWeighingMachine As Boolean, ByVal SearchbatchCode As String) As Boolean
        ' Holds the MRP shown in the MRP row and stored in txtRate.Tag. It starts as the stock
        ' row's MRP and is replaced by the board-rate MRP when that query finds a row.
        Dim cn As Double
        Try
            ' Cleared first so that an item without slab tax does not keep the slab string left by
            ' a previously filled item.
            txttaxper.Tag = ""
            ' With no stock ID, item ID, item code or batch code, nothing is queried and the
            ' method still returns True.
            If Itemstockid > 0 Or ItemID > 0 Or SearchStringItemCode.Trim <> "" Or SearchbatchCode.Trim <> "" Then

                ' Only the first positive or non-blank criterion is used, so a stock ID overrides
                ' every other argument.
                If Itemstockid > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
                ElseIf SearchStringItemCode.Trim <> "" Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                    ' An item code shared by several batches opens the batch picker instead,
                    ' unless the call comes from the weighing machine. In that case the first
                    ' matching row is filled.
                    If rs.RecordCount > 1 And BlnFromWeighingMachine = False Then
                        fillBatchSubWindow("", SearchStringItemCode.ToString)
                        fillItemSub = True
                        Exit Function
                    End If

                ElseIf SearchbatchCode.Trim <> "" Then
                    ' The search box shows the scanned batch code even when the lookup below then
                    ' fails.
                    txtSearch.Text = SearchbatchCode.ToString
                    ' A code containing "@" is matched against the Batchunique column; any other
                    ' code is matched against BatchCode.
                    If InStr(SearchbatchCode.ToString, "@") > 0 Then
                        rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and Batchunique='" & SearchbatchCode.ToString.Replace("'", "''") & "'")
                    Else
                        rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & SearchbatchCode.ToString.Replace("'", "''") & "'")
                    End If

                    ' Unlike the item-code case, an ambiguous batch code returns False after
                    ' opening the picker.
                    If rs.RecordCount > 1 And BlnFromWeighingMachine = False Then
                        fillBatchSubWindow(SearchbatchCode.ToString, "")
                        fillItemSub = False
                        Exit Function
                    ElseIf Val(rs.RecordCount) = 0 Then
                        ' The default button is No. Answering Yes only clears the search box, and
                        ' the method returns False either way.
                        If MsgBox("Incorrect batch entered. Do you want to enter next batch", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            txtSearch.Text = ""
                        End If
                        fillItemSub = False
                        Exit Function
                    End If
                End If


                ' The grid is cleared before the eof check, so a lookup that found nothing leaves
                ' an empty grid and the "QOH : ##" placeholder while still returning True.
                dgvItemMaster.Rows.Clear()
                Dim sqlc As New sqlControl
                lblQoh.Text = "QOH : ##"
                lblQoh.Tag = 0
                If Not rs.eof Then
                    ' Only product type 0 has its quantity on hand read. lblQoh.Tag keeps the
                    ' formatted quantity, while the label text is overwritten below.
                    If Val(rs.Item("productTYpeID")) = 0 Then
                        lblQoh.Text = "QOH :" & Format(Val(IIf(IsDBNull(rs.Item("Qty")), 0, rs.Item("Qty"))), DCSApp.GBizQty) & " " & rs.Item("UnitName")
                        lblQoh.Tag = Format(Val(IIf(IsDBNull(rs.Item("Qty")), 0, rs.Item("Qty"))), DCSApp.GBizQty)
                        ' When the lookup was by item ID or code, the stock ID is taken from the
                        ' row so that the cost-centre quantity can be fetched for it.
                        If Itemstockid = 0 Then
                            Itemstockid = Val(rs.Item("Itemstockid"))
                        End If

                        ' Itemstockid is now positive whenever the row carries one, so the label
                        ' usually ends up as the raw Qty value without unit.
                        If Val(rs.Item("productTYpeID")) = 0 And Itemstockid > 0 Then
                            lblQoh.Text = IIf(IsDBNull(rs.Item("Qty")), 0, rs.Item("Qty"))
                            If DCSApp.BlnCostCentre Then
                                ' With cost centres enabled, the label shows the quantity for the
                                ' cost centre selected in cmbCostCentre instead.
                                lblQoh.Text = getQtyCCIDwise(Val(Itemstockid), cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                            End If
                        End If
                    Else
                        ' Other product types get this fixed constant in lblQoh.Tag instead of a
                        ' stock quantity.
                        lblQoh.Tag = 10000000
                    End If
                    ' Rows 0 to 3 (name, code, batch, expiry) are always added in this order, so
                    ' every later row keeps a fixed index.
                    dgvItemMaster.Rows.Add(rs.Item("ItemName"), rs.Item("ItemName"))
                    dgvItemMaster.Rows.Add(rs.Item("Itemcode"), rs.Item("Itemcode"))
                    dgvItemMaster.Rows.Add(rs.Item("BatchUnique"), rs.Item("BatchUnique"))
                    ' The expiry check applies only when the transaction does not allow expired
                    ' stock and the item has its expiry flag set to 1 with a valid date.
                    If Not mytrans.BlnAllowExpiredStock Then
                        If Val(rs.Item("BlnExpiry")) = 1 And IsDate(rs.Item("ExpiryDate")) Then
                            ' A date before the voucher date blocks the item: the method returns
                            ' False with only the name, code and batch rows in the grid.
                            If CType(rs.Item("ExpiryDate"), Date) < dtpVchDate.Value Then
                                ShowMessage("Expired  Item !", "This is an expired Item . You can't make a transaction it on or after " & rs.Item("ExpiryDate"), MsgBoxStyle.OkCancel)
                                fillItemSub = False
                                Exit Function
                            Else
                                dgvItemMaster.Rows.Add("Expiry" & FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate))
                            End If
                        Else
                            ' Items without the expiry flag, or without a valid date, still get an
                            ' expiry row so that the row count stays the same.
                            dgvItemMaster.Rows.Add("Expiry" & If(IsDate(rs.Item("ExpiryDate")), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), ""), If(IsDate(rs.Item("ExpiryDate")), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), "20-Jun-2025"))
                        End If
                    Else
                        dgvItemMaster.Rows.Add("Expiry" & If(IsDate(rs.Item("ExpiryDate")), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), ""), If(IsDate(rs.Item("ExpiryDate")), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), "20-Jun-2025"))
                    End If
                    Dim blnVal As Boolean
                    blnVal = False
                    ' CDbl throws on a null MRP, which would end in the catch block with False.
                    cn = CDbl(rs.Item("MRP"))
                    ' Voucher types 1, 3, 5, 14 and 18 take a rate from the Srate columns; types
                    ' 2, 4, 6, 15, 16 and 1005 take Prate. Any other type adds no rate row here.
                    Select Case MParentVchTypeID
                        Case 1, 3, 5, 14, 18
                            If rs.Item("batchmode") <> "BoardRate Product Single Barcode" Then
                                ' The selected price list picks the column. For example, item data
                                ' 3 fills txtRate from Srate3, and 6 uses MRP. Any other value
                                ' adds no row and leaves txtRate unchanged.
                                Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                    Case 1
                                        txtRate.Text = rs.Item("Srate1").ToString
                                        dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs.Item("Srate1")), DCSApp.Gdecimal), Val(rs.Item("Srate1")))
                                    Case 2
                                        txtRate.Text = rs.Item("Srate2")
                                        dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs.Item("Srate2")), DCSApp.Gdecimal), Val(rs.Item("Srate2")))
                                    Case 3
                                        txtRate.Text = rs.Item("Srate3")
                                        dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs.Item("Srate3")), DCSApp.Gdecimal), Val(rs.Item("Srate3")))
                                    Case 4
                                        txtRate.Text = rs.Item("Srate4")
                                        dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs.Item("Srate4")), DCSApp.Gdecimal), Val(rs.Item("Srate4")))
                                    Case 5
                                        txtRate.Text = rs.Item("Srate5")
                                        dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs.Item("Srate5")), DCSApp.Gdecimal), Val(rs.Item("Srate5")))
                                    Case 6
                                        txtRate.Text = rs.Item("MRP")
                                        dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs.Item("MRP")), DCSApp.Gdecimal), Val(rs.Item("MRP")))
                                End Select
                            ElseIf rs.Item("batchmode") = "BoardRate Product Single Barcode" Then
                                ' Set only in this branch and never read again in this method.
                                blnVal = True
                                ' For each rate this takes the latest board rate of the batch for
                                ' cost centre 1, ordered by invoice date and then invoice ID. It
                                ' falls back to the stock row's own rate when none exists.
                                sqlc.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC , " +
                                         "isnull((Select top 1 mrp from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.MRP) as MRP, " +
                                         "isnull( (Select top 1 Srate1 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate1) as SRATE1, " +
                                         " isnull((Select top 1 Srate2 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate2) as SRATE2, " +
                                         "  isnull((Select top 1 Srate3 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate3) as SRATE3, " +
                                         " isnull((Select top 1 SRATE4 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate4) as SRATE4, " +
                                         " isnull((Select top 1 SRATE5 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc),tblItemStock.Srate5) as SRATE5 from tblitemmaster inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId " +
                                         " where tblitemmaster.ActiveStatus = 1 " +
                                         " and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & rs.Item("ItemStockID"))
                                ' If no board-rate row is found (no matching stock ID or batch
                                ' mode), no rate row is added. The fallback below then uses
                                ' whatever txtRate already holds.
                                If Not sqlc.eof Then
                                    ' The board-rate MRP replaces the stock MRP for both the MRP
                                    ' row and txtRate.Tag.
                                    cn = CDbl(sqlc.Item("MRP"))
                                    Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                        Case 1
                                            txtRate.Text = sqlc.Item("Srate1").ToString
                                            dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(sqlc.Item("Srate1")), DCSApp.Gdecimal), Val(sqlc.Item("Srate1")))
                                        Case 2
                                            txtRate.Text = sqlc.Item("Srate2")
                                            dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(sqlc.Item("Srate2")), DCSApp.Gdecimal), Val(sqlc.Item("Srate2")))
                                        Case 3
                                            txtRate.Text = sqlc.Item("Srate3")
                                            dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(sqlc.Item("Srate3")), DCSApp.Gdecimal), Val(sqlc.Item("Srate3")))
                                        Case 4
                                            txtRate.Text = sqlc.Item("Srate4")
                                            dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(sqlc.Item("Srate4")), DCSApp.Gdecimal), Val(sqlc.Item("Srate4")))
                                        Case 5
                                            txtRate.Text = sqlc.Item("Srate5")
                                            dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(sqlc.Item("Srate5")), DCSApp.Gdecimal), Val(sqlc.Item("Srate5")))
                                        Case 6
                                            txtRate.Text = sqlc.Item("MRP")
                                            dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(sqlc.Item("MRP")), DCSApp.Gdecimal), Val(sqlc.Item("MRP")))
                                        Case Else

                                    End Select
                                End If
                            End If


                        Case 2, 4, 6, 15, 16, 1005
                            ' txtRate is formatted with an empty decimal setting here, while the
                            ' grid row uses DCSApp.Gdecimal.
                            txtRate.Text = FormatAmt(Val(rs.Item("Prate").ToString), "")
                            dgvItemMaster.Rows.Add("Prate" & FormatAmt(Val(rs.Item("Prate")), DCSApp.Gdecimal), Val(rs.Item("Prate")))

                        Case Else

                    End Select
                    ' Without a rate row above, one is added for txtRate, because the line reads
                    ' these rows by position.
                    If dgvItemMaster.Rows.Count = 4 Then dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(txtRate.Text), DCSApp.Gdecimal), Val(txtRate.Text))
                    ' Row 5 is the MRP, whichever source supplied it.
                    dgvItemMaster.Rows.Add("MRP" & FormatAmt(Val(cn), DCSApp.Gdecimal), Val(cn))
                    dgvItemMaster.Rows.Add("Unit " & rs.Item("Unit1"), rs.Item("Unit1"))
                    ' The tax mode selects the tax source: 0 means no tax, 1 uses the VAT column,
                    ' and 2 uses IGSTTaxPer with optional slab rules. Any other value is treated
                    ' like 0 below.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        txttaxper.Text = 0
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        txttaxper.Text = FormatAmt(Val(Val(rs.Item("VAT"))), DCSApp.Gdecimal)
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txttaxper.Text), DCSApp.Gdecimal), Val(txttaxper.Text))
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        ' Items with more than one tax class get their rate from the database
                        ' function GetTaxPer for the voucher date. If that returns no row, the
                        ' stock row's IGSTTaxPer is used.
                        If Val(rs.Item("NoofTaxClass")) > 1 Then
                            Dim sqlc1 As New sqlControl
                            sqlc1.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs.Item("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs.Item("ItemID"))
                            If sqlc1.eof = False Then
                                txttaxper.Text = FormatAmt(Val(Val(sqlc1.Item("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                txttaxper.Text = FormatAmt(Val(Val(rs.Item("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If

                        Else
                            txttaxper.Text = FormatAmt(Val(Val(rs.Item("IGSTTaxPer"))), DCSApp.Gdecimal)

                        End If

                        ' For slab items, the slab string is kept in txttaxper.Tag and the
                        ' percentage is picked from it by the current txtRate. This is why the
                        ' rate must be set before this point.
                        If Val(rs.Item("blnSlabSystem")) > 0 Then
                            txttaxper.Tag = rs.Item("slabtaxString")
                            If Val(rs.Item("NoofTaxClass")) > 1 Then
                                Dim sqlc2 As New sqlControl
                                sqlc2.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs.Item("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs.Item("ItemID"))
                                If Not sqlc2.eof Then
                                    txttaxper.Tag = sqlc2.Item("slabtaxString")
                                    ' The date-dependent slab string from GetTaxPerSlab replaces
                                    ' the stock row's slab string only when the query returns a
                                    ' row.
                                    txttaxper.Text = Val(getSlabbasedTaxRate(sqlc2.Item("slabtaxString"), Val(txtRate.Text)))
                                End If
                            Else
                                txttaxper.Tag = rs.Item("slabtaxString")
                                txttaxper.Text = Val(getSlabbasedTaxRate(rs.Item("slabtaxString"), Val(txtRate.Text)))
                            End If
                        End If
                        ' Mode 2 adds a single tax row after all these overrides, so row 7 shows
                        ' the final percentage.
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txttaxper.Text), DCSApp.Gdecimal), Val(txttaxper.Text))
                    Else
                        ' An unknown tax mode writes a zero tax, the same as mode 0.
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                        txttaxper.Text = 0
                    End If
                    ' The row-8 label and value differ by voucher type. Every type other than 1,
                    ' 3, 5, 14 and 18 gets the purchase rate-inclusive value.
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3, 5, 14, 18
                            dgvItemMaster.Rows.Add("SRI:" & FormatAmt(Val(Val(rs.Item("RateInclusive"))), DCSApp.Gdecimal), rs.Item("RateInclusive"))

                        Case 2, 4, 6, 15, 16, 1005
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs.Item("RateInclusivePurchase"))), DCSApp.Gdecimal), rs.Item("RateInclusivePurchase"))

                        Case Else
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs.Item("RateInclusivePurchase"))), DCSApp.Gdecimal), rs.Item("RateInclusivePurchase"))

                    End Select
                    ' CRATE, PRATE and UnitID take rows 9 to 11 and are hidden further down.
                    dgvItemMaster.Rows.Add("CRATE" & FormatAmt(Val(rs.Item("CRate")), DCSApp.Gdecimal), rs.Item("CRate"))
                    dgvItemMaster.Rows.Add("PRATE" & FormatAmt(Val(rs.Item("PRate")), DCSApp.Gdecimal), rs.Item("PRate"))
                    dgvItemMaster.Rows.Add("UnitID" & FormatAmt(Val(rs.Item("UNITID")), DCSApp.Gdecimal), rs.Item("UNITID"))
                    ' The cess values are kept only in tax mode 2; otherwise both rows hold zero
                    ' so that the later indices stay fixed.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        dgvItemMaster.Rows.Add("CessPer" & FormatAmt(Val(rs.Item("CessPer")), DCSApp.Gdecimal), rs.Item("CessPer"))
                        dgvItemMaster.Rows.Add("ComCessQty" & FormatAmt(Val(rs.Item("CompCessQty")), DCSApp.Gdecimal), rs.Item("CompCessQty"))
                    Else
                        dgvItemMaster.Rows.Add("CessPer:00", 0)
                        dgvItemMaster.Rows.Add("ComCessQty:00", 0)
                    End If


                    dgvItemMaster.Rows.Add("AgentCom:" & FormatAmt(Val(rs.Item("agentCommPer")), DCSApp.Gdecimal), rs.Item("agentCommPer"))
                    dgvItemMaster.Rows.Add("Coolie:" & FormatAmt(Val(rs.Item("Coolie")), DCSApp.Gdecimal), rs.Item("Coolie"))
                    ' Flood cess is kept only for voucher types 1 or 3 when the GST number text is
                    ' shorter than five characters, the selected state code's item data is 32 and
                    ' the tax mode is 2. In every other case row 16 holds zero.
                    If (mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 3) And txtGSTNo.Text.Length < 5 And Val(cmbStateCode.ItemData(cmbStateCode.SelectedIndex)) = 32 And cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        dgvItemMaster.Rows.Add("FloodCessPer:" & FormatAmt(Val(rs.Item("FloodCessPer")), DCSApp.Gdecimal), rs.Item("FloodCessPer"))
                    Else
                        dgvItemMaster.Rows.Add("FloodCessPer:" & FormatAmt(Val(0), DCSApp.Gdecimal), 0)

                    End If
                    ' CategoryID is the last row, at index 17 when a rate row exists.
                    dgvItemMaster.Rows.Add("CategoryID:" & FormatAmt(Val(rs.Item("CategoryID")), DCSApp.Gdecimal), Val(rs.Item("CategoryID")))


                    ' A rate row is always row 4, so these indices hit CRATE, PRATE and UnitID.
                    dgvItemMaster.Rows(11).Visible = False
                    dgvItemMaster.Rows(10).Visible = False
                    dgvItemMaster.Rows(9).Visible = False

                    ' The search box is normalised to the item code, and the item and stock IDs
                    ' are kept in Tags for the line that is added later.
                    txtSearch.Text = rs.Item("Itemcode")
                    txtItemName.Tag = rs.Item("ItemID")
                    txtSearch.Tag = rs.Item("itemstockID")
                    ' Keeps the MRP in use (board-rate or stock) alongside the rate text.
                    txtRate.Tag = cn
                    ' The discount source depends on the transaction setting: 0 clears it, and 1,
                    ' 2 and 3 read IPGDiscPer, ImanDiscPer and iCatDiscPer. A null column or any
                    ' other setting leaves the current discount text as it was.
                    If mytrans.IntFillItemDiscountNonePMC = 0 Then
                        txtItemDiscPer.Text = 0
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 1 Then
                        If Not IsDBNull(rs.Item("IPGDiscPer")) Then
                            txtItemDiscPer.Text = rs.Item("IPGDiscPer")
                        End If
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 2 Then
                        If Not IsDBNull(rs.Item("ImanDiscPer")) Then
                            txtItemDiscPer.Text = rs.Item("ImanDiscPer")
                        End If
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 3 Then
                        If Not IsDBNull(rs.Item("iCatDiscPer")) Then
                            txtItemDiscPer.Text = rs.Item("iCatDiscPer")
                        End If
                    End If

                End If
            End If
            ' Reached when the row was filled, when no criteria were given, and when the ID or
            ' item-code lookup found no row.
            fillItemSub = True
        Catch ex As Exception
            ' Any error in the lookups or conversions only shows its message. The method then
            ' returns False, and the grid may be partly filled.
            MsgBox(ex.Message)
        End Try

    End Function
End Class
