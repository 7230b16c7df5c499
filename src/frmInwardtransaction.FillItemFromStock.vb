' Loads one stock record into the inward transaction entry controls. It looks the record up by
' stock ID, item ID, item code or batch code, in that order of precedence. When a code search
' matches several stock rows and the call did not come from the weighing machine, it passes the
' search to fillBatchSubWindow and returns before filling anything. Otherwise the first row of the
' shared recordset rs drives the unit and batch combos, the rate boxes, expiry, tax percentage,
' discount and a label/value summary grid. The item ID and stock ID are stored in txtItemName.Tag
' and txtSearch.Tag, and a later <AutoBatch> lookup reads that stock ID back.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True after a normal fill, after a fill that finds no row, or when several rows match
    ''' an item code. It returns False when several rows match a batch code, and also when an
    ''' exception is caught, because the function value then keeps its default.
    ''' </summary>
    Private Function fillItemSub(ByVal SearchStringItemCode As String, ByVal ItemID As Integer,
                                ByVal Itemstockid As Integer, ByVal BatchCode As String,
                                ByVal BlnFromWeighingMachine As Boolean, ByVal SearchbatchCode As String,
                                Optional ByVal CalledFromBatchCode As Boolean = False) As Boolean
        Try

            ' Cleared first so a slab tax string left by the previous item cannot survive. Only
            ' the slab branch under tax mode 2 sets it again.
            txtTaxPer.Tag = ""
            If SearchStringItemCode & Itemstockid.ToString & ItemID.ToString & BatchCode.ToString <> "" Then
                If Itemstockid > 0 Then
                    ' The lookup uses the first key present. For example, Itemstockid=0, ItemID=0,
                    ' an empty item code and SearchbatchCode "X@1" skip down to the BatchUnique
                    ' query.
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
                Else
                    If SearchStringItemCode.Trim <> "" Then
                        ' Single quotes are doubled so the code can sit inside a SQL string
                        ' literal.
                        rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                        ' Several matching stock rows mean the user must choose one, so the picker
                        ' opens and nothing is filled here. Weighing machine input skips the
                        ' picker and takes the first row.
                        If rs.RecordCount > 1 And BlnFromWeighingMachine = False Then
                            fillBatchSubWindow("", SearchStringItemCode.ToString)
                            Return True
                        End If
                    Else
                        If SearchbatchCode.Trim <> "" Then
                            If CalledFromBatchCode = False Then
                                ' Shows the scanned batch code in the search box. When the call
                                ' comes from the batch code path, the box is left as it is.
                                txtSearch.Text = SearchbatchCode.ToString
                            End If
                            ' A code containing "@" is matched against BatchUnique. Any other code
                            ' is matched against BatchCode.
                            If InStr(SearchbatchCode.ToString, "@", CompareMethod.Text) > 0 Then
                                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchUnique='" & SearchbatchCode.ToString.Replace("'", "''") & "'")
                            ElseIf InStr(SearchbatchCode.ToString, "<AutoBatch>", CompareMethod.Text) > 0 Then
                                ' <AutoBatch> has no code of its own, so it reuses the stock ID
                                ' that a previous fill stored in txtSearch.Tag.
                                rs.Open("Select top 1 * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemStockID=" & Val(txtSearch.Tag) & "")

                            Else
                                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & SearchbatchCode.ToString.Replace("'", "''") & "'")
                            End If
                            If rs.RecordCount > 1 And BlnFromWeighingMachine = False Then
                                fillBatchSubWindow(SearchbatchCode.ToString, "")
                                Return False
                            End If
                        End If
                    End If
                End If
                ' The grid holds label/value pairs. It is rebuilt from scratch on each fill, so
                ' rows are added below in a fixed order.
                dgvItemMaster.Rows.Clear()
                Dim rsPrice As New sqlControl
                lblQoh.Text = ""
                If Not (rs.eof) Then
                    ' A positive DEMOHSNID only triggers a warning. The fill still continues.
                    If Val(rs("DEMOHSNID") & "") > 0 Then
                        MsgBox("This item is assigned with a demo hsn. " & rs("hsncode") & " Please correct hsncode")
                    End If
                    ' Quantity on hand is shown only when a specific stock ID was given and the
                    ' product type is 0. With cost centres enabled, the per-cost-centre quantity
                    ' from getQtyCCIDwise replaces the view's Qty.
                    If Val(rs("productTYpeID")) = 0 And Itemstockid > 0 Then
                        lblQoh.Text = IIf(IsDBNull(rs("Qty")), 0, rs("Qty"))
                        If DCSApp.BlnCostCentre Then
                            lblQoh.Text = getQtyCCIDwise(Val(Itemstockid), cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                        End If
                    End If
                    cmbUnit.Enabled = False
                    ' The unit list is limited to units tied to the item's ItemUnitID. The row's
                    ' own UnitID is then preselected from that list.
                    loadcontrol(cmbUnit, " Select ID,UnitName from VwUnitMaster   where unitID=" & Val(rs("ItemUnitID")) & " Order by ID ", False, False, True, False)
                    cmbUnit.SelectItem(Val(rs("UnitID")))
                    Dim blnExpiry As Boolean = Not Val(rs("BlnExpiry")) = 0
                    Dim strUnitSettingcondition As String = ""
                    cmbUnit.Enabled = False
                    ' Rate, MRP and expiry fields start editable. The multi-unit branch below
                    ' locks them again.
                    txtMRP.Enabled = True
                    If blnExpiry Then
                        dtpexpiry.Enabled = True
                    Else
                        dtpexpiry.Enabled = False
                    End If
                    txtSrate1.Enabled = True
                    txtSrate2.Enabled = True
                    txtSrate3.Enabled = True
                    txtSrate4.Enabled = True
                    txtSrate5.Enabled = True
                    txtSrate1Per.Enabled = True
                    txtSrate2Per.Enabled = True
                    txtSrate3Per.Enabled = True
                    txtSrate4Per.Enabled = True
                    txtSrate5Per.Enabled = True
                    Dim BlnStockFound As Boolean = False
                    ' The unit count decides the mode. One unit, or none (a "NONE" placeholder is
                    ' added), leaves the fields editable. Several units lock MRP, expiry and all
                    ' rates, set BlnStockFound, and restrict the batch list to the selected unit.
                    If cmbUnit.Items.Count = 1 Then
                        strUnitSettingcondition = ""
                        cmbUnit.Enabled = False
                    ElseIf cmbUnit.Items.Count = 0 Then
                        cmbUnit.AddItem("NONE", 0, "", 0)
                        cmbUnit.Enabled = False
                    Else
                        If cmbUnit.SelectedIndex >= 0 Then strUnitSettingcondition = " and unitid= " & cmbUnit.ItemData(cmbUnit.SelectedIndex)
                        cmbUnit.Enabled = False
                        txtMRP.Enabled = False
                        BlnStockFound = True
                        dtpexpiry.Enabled = False

                        txtSrate1.Enabled = False
                        txtSrate2.Enabled = False
                        txtSrate3.Enabled = False
                        txtSrate4.Enabled = False
                        txtSrate5.Enabled = False
                        txtSrate1Per.Enabled = False
                        txtSrate2Per.Enabled = False
                        txtSrate3Per.Enabled = False
                        txtSrate4Per.Enabled = False
                        txtSrate5Per.Enabled = False

                    End If

                    ' The batch mode text chosen here decides below whether the batch combo is
                    ' fixed to one batch or gets an <AutoBatch> entry.
                    lblbatchMode.Text = rs("BatchMode")
                    If BlnStockFound = False Then
                        cboBatch.Enabled = True
                        If CalledFromBatchCode = False Then
                            ' Lists every active stock batch of the item, ordered by BatchUnique,
                            ' with the unit filter from the multi-unit case appended.
                            loadcontrol(cboBatch, "SELECT        ItemStockID, BatchUnique, UnitID         FROM dbo.vwstockqty WHERE    stockactivestatus=1 and    (ItemStockID > 0) and itemID=" & Val(rs("Itemid")) & strUnitSettingcondition & "   Order by BatchUnique", False, False, False, False)
                            If BlnStockFound Then
                                cboBatch.Tag = 0
                            Else
                                ' Single barcode modes allow only one batch, so the combo is
                                ' locked and shows this row's batch.
                                If UCase(lblbatchMode.Text) = UCase("Normal Item Single Barcode") Or UCase(lblbatchMode.Text) = UCase("BoardRate Product Single Barcode") Then
                                    'this code for Norma Item SIngle Batch
                                    cboBatch.Enabled = False
                                    cboBatch.Text = rs("BatchUnique")
                                Else
                                    If UCase(lblbatchMode.Text) <> UCase("BoardRate Product Single Barcode") Then

                                        ' Adds the <AutoBatch> choice, which a later call with
                                        ' that text resolves through txtSearch.Tag. The Tag holds
                                        ' "ItemID-UnitID", for example "15-3" for item 15 in unit
                                        ' 3.
                                        Call cboBatch.AddItem("<AutoBatch>", 0, "", 0)
                                        cboBatch.Tag = rs("ItemID") & "-" & cmbUnit.ItemData(cmbUnit.SelectedIndex)
                                        cboBatch.SelectItem(Itemstockid)
                                        ' With no stock ID to select, the combo shows the batch of
                                        ' the row that was found.
                                        If Itemstockid = 0 Then
                                            cboBatch.Text = rs("BatchUnique")
                                        End If
                                    End If

                                End If

                            End If
                        End If

                    Else
                        cboBatch.Enabled = False
                        cboBatch.Text = rs("BatchUnique")
                    End If

                    dgvItemMaster.Rows.Add(rs("ItemName"), rs("ItemName"))
                    dgvItemMaster.Rows.Add(rs("Itemcode"), rs("Itemcode"))
                    ' Every rate is passed through Val, so a null or non-numeric column shows as
                    ' zero in the DCSApp.GBizAmt format.
                    txtSrate1.Text = Format(Val(rs("Srate1")), DCSApp.GBizAmt)
                    txtSrate2.Text = Format(Val(rs("Srate2")), DCSApp.GBizAmt)
                    txtSrate3.Text = Format(Val(rs("Srate3")), DCSApp.GBizAmt)
                    txtSrate4.Text = Format(Val(rs("Srate4")), DCSApp.GBizAmt)
                    txtSrate5.Text = Format(Val(rs("Srate5")), DCSApp.GBizAmt)
                    txtrate.Text = Format(Val(rs("pRATE")), DCSApp.GBizAmt)
                    txtSrate1Per.Text = Format(Val(rs("Srate1Per")), DCSApp.GBizAmt)
                    txtSrate2Per.Text = Format(Val(rs("Srate2Per")), DCSApp.GBizAmt)
                    txtSrate3Per.Text = Format(Val(rs("Srate3Per")), DCSApp.GBizAmt)
                    txtSrate4Per.Text = Format(Val(rs("Srate4Per")), DCSApp.GBizAmt)
                    txtSrate5Per.Text = Format(Val(rs("Srate5Per")), DCSApp.GBizAmt)
                    ' The discount mode is kept on the first rate percent box for code that reads
                    ' it later.
                    txtSrate1Per.Tag = rs("DiscMode")
                    dgvItemMaster.Rows.Add(rs("BatchUnique"), rs("BatchUnique"))
                    ' The expiry date is used only when the item tracks expiry and the stored
                    ' value parses as a date. Otherwise a fixed placeholder date is shown and the
                    ' picker is locked.
                    If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                        If BlnStockFound = False Then dtpexpiry.Enabled = True
                        dgvItemMaster.Rows.Add("Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                        dtpexpiry.Value = FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate)
                    Else
                        dgvItemMaster.Rows.Add("20-Jun-2025", "20-Jun-2025")
                        dtpexpiry.Value = "20-Jun-2025"
                        dtpexpiry.Enabled = False
                    End If
                    ' The MRP is kept in three places: the box text, its Tag, and txtrate.Tag at
                    ' the end.
                    Dim mrp As Double = Val(rs("MRP"))
                    txtMRP.Text = mrp
                    txtMRP.Tag = mrp
                    ' For these parent voucher types the purchase rate is reformatted, and the
                    ' five selling rates are added to the grid.
                    Select Case MParentVchTypeID
                        Case 2, 4, 5, 6, 15, 16, 90, 1005
                            txtrate.Text = FormatAmt(Val(rs("Prate").ToString), "")
                            dgvItemMaster.Rows.Add("Srate1" & FormatAmt(Val(rs("Srate1")), DCSApp.Gdecimal), Val(rs("Srate1")))
                            dgvItemMaster.Rows.Add("SRate2" & FormatAmt(Val(rs("Srate2")), DCSApp.Gdecimal), Val(rs("Srate2")))
                            dgvItemMaster.Rows.Add("SRate3" & FormatAmt(Val(rs("Srate3")), DCSApp.Gdecimal), Val(rs("Srate3")))
                            dgvItemMaster.Rows.Add("SRate4" & FormatAmt(Val(rs("Srate4")), DCSApp.Gdecimal), Val(rs("Srate4")))
                            dgvItemMaster.Rows.Add("SRate5" & FormatAmt(Val(rs("Srate5")), DCSApp.Gdecimal), Val(rs("Srate5")))
                        Case Else
                    End Select

                    dgvItemMaster.Rows.Add("MRP" & FormatAmt(Val(mrp), DCSApp.Gdecimal), Val(mrp))
                    dgvItemMaster.Rows.Add("Unit " & rs("Unit1"), rs("Unit1"))
                    ' The tax mode decides the tax percentage: 0 means none, 1 takes VAT, 2 takes
                    ' the IGST rate, and any other value means none.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                        txtTaxPer.Text = 0
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                        txtTaxPer.Text = FormatAmt(Val(Val(rs("VAT"))), DCSApp.Gdecimal)
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        ' Items with more than one tax class get their rate from dbo.GetTaxPer for
                        ' the voucher date. If that query returns no row, the view's IGSTTaxPer is
                        ' used instead.
                        If Val(rs("NoofTaxClass")) > 1 Then
                            Dim rsgstTax As New sqlControl
                            rsgstTax.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs("ItemID"))
                            If rsgstTax.eof = False Then
                                txtTaxPer.Text = FormatAmt(Val(Val(rsgstTax("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                txtTaxPer.Text = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            txtTaxPer.Text = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If
                        ' Slab items take their rate from the slab string at the purchase rate in
                        ' txtrate. That rate was already filled above, so this step must stay
                        ' after it.
                        If Val(rs("blnSlabSystem")) > 0 Then
                            txtTaxPer.Tag = rs("slabtaxString")
                            If Val(rs("NoofTaxClass")) > 1 Then
                                Dim rsgstSlabTax As New sqlControl
                                rsgstSlabTax.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs("ItemID"))
                                If Not rsgstSlabTax.eof Then
                                    txtTaxPer.Tag = rsgstSlabTax("slabtaxString")
                                    txtTaxPer.Text = Val(getSlabbasedTaxRate(rsgstSlabTax("slabtaxString"), Val(txtrate.Text)))
                                End If
                            Else
                                txtTaxPer.Tag = rs("slabtaxString")
                                txtTaxPer.Text = Val(getSlabbasedTaxRate(rs("slabtaxString"), Val(txtrate.Text)))
                            End If
                        End If


                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    Else
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                        txtTaxPer.Text = 0
                    End If
                    ' Parent voucher types 1, 3, 5, 14 and 18 use the sales rate-inclusive flag.
                    ' All other types use the purchase flag. A value of 1 selects "Inclusive".
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3, 5, 14, 18
                            dgvItemMaster.Rows.Add("SRI:" & FormatAmt(Val(Val(rs("RateInclusive"))), DCSApp.Gdecimal), rs("RateInclusive"))
                            cboTaxInclusive.Text = IIf(Val(rs("RateInclusive")) = 1, "Inclusive", "Exclusive")
                        Case 2, 4, 6, 15, 16, 90, 1005
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                            cboTaxInclusive.Text = IIf(Val(rs("RateInclusivePurchase")) = 1, "Inclusive", "Exclusive")
                        Case Else
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                            cboTaxInclusive.Text = IIf(Val(rs("RateInclusivePurchase")) = 1, "Inclusive", "Exclusive")
                    End Select
                    ' Rows.Add returns the new row's index, and the rows after CRATE are hidden
                    ' using that index.
                    Dim iCRateRow As Integer = dgvItemMaster.Rows.Add("CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate"))
                    dgvItemMaster.Rows.Add("PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate"))
                    dgvItemMaster.Rows.Add("UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID"))
                    ' Cess values come from the item only under tax mode 2. Other modes add zero
                    ' rows, so the grid always has the same row layout.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        dgvItemMaster.Rows.Add("CessPer" & FormatAmt(Val(rs("CessPer")), DCSApp.Gdecimal), rs("CessPer"))
                        dgvItemMaster.Rows.Add("ComCessQty" & FormatAmt(Val(rs("CompCessQty")), DCSApp.Gdecimal), rs("CompCessQty"))
                    Else
                        dgvItemMaster.Rows.Add("CessPer:00", 0)
                        dgvItemMaster.Rows.Add("ComCessQty:00", 0)
                    End If
                    dgvItemMaster.Rows.Add("AgentCom:" & FormatAmt(Val(rs("agentCommPer")), DCSApp.Gdecimal), rs("agentCommPer"))
                    dgvItemMaster.Rows.Add("Coolie:" & FormatAmt(Val(rs("Coolie")), DCSApp.Gdecimal), rs("Coolie"))
                    ' Flood cess is taken from the item only when tax mode is 2 and the apply box
                    ' is checked.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 And chkApplyFloodCess.CheckState = CheckState.Checked Then
                        dgvItemMaster.Rows.Add("FloodCessPer:" & FormatAmt(Val(rs("FloodCessPer")), DCSApp.Gdecimal), rs("FloodCessPer"))
                    Else
                        dgvItemMaster.Rows.Add("FloodCessPer:" & FormatAmt(Val(0), DCSApp.Gdecimal), 0)
                    End If
                    ' These indices count rows from the CRATE row, so they fall on CRATE, PRATE
                    ' and UnitID however many rate rows were added above.
                    dgvItemMaster.Rows(iCRateRow + 2).Visible = False
                    dgvItemMaster.Rows(iCRateRow + 1).Visible = False
                    dgvItemMaster.Rows(iCRateRow).Visible = False
                    ' When the call came from the batch code path, the search box keeps the batch
                    ' code set earlier instead of the item code.
                    If CalledFromBatchCode = False Then txtSearch.Text = rs("Itemcode")
                    txtItemName.Tag = Val(rs("ItemID"))
                    ' This stock ID is what a later <AutoBatch> lookup reads.
                    txtSearch.Tag = Val(rs("itemstockID"))
                    txtrate.Tag = Val(mrp)

                    ' The setting picks the source column for the discount: 0 clears it, and 1, 2
                    ' and 3 pick IPGDiscPer, ImanDiscPer and iCatDiscPer. A null column leaves the
                    ' box's previous text.
                    If mytrans.IntFillItemDiscountNonePMC = 0 Then
                        txtItemDiscPer.Text = 0

                    ElseIf mytrans.IntFillItemDiscountNonePMC = 1 Then
                        If Not IsDBNull(rs("IPGDiscPer")) Then
                            txtItemDiscPer.Text = rs("IPGDiscPer")
                        End If


                    ElseIf mytrans.IntFillItemDiscountNonePMC = 2 Then
                        If Not IsDBNull(rs("ImanDiscPer")) Then
                            txtItemDiscPer.Text = rs("ImanDiscPer")


                        End If
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 3 Then
                        If Not IsDBNull(rs("iCatDiscPer")) Then
                            txtItemDiscPer.Text = rs("iCatDiscPer")
                        End If
                    End If

                Else
                    ' When no row is found, both tags are zeroed, so later code sees no item and
                    ' no stock.
                    txtItemName.Tag = 0
                    txtSearch.Tag = 0
                End If
            End If
            ' This is reached after a fill or an empty result, but not after the early returns
            ' that open the batch picker.
            WriteToPoleDisplay("", "")
            fillItemSub = True
        Catch ex As Exception
        End Try
    End Function

End Class
