' Adds the item picked in the entry fields to the finished-goods grid DGVItem. When auto-fill is
' on and the voucher's parent type is 20, it also rebuilds the raw-material grid dgvItemRaw from
' each finished line's group-item recipe. btnFill_Click validates the inputs and then either
' merges the quantity into an existing row found by item stock ID or writes a new row from the
' text boxes and the batch details in dgvItemMaster; after that it calls FillRawMaterials and
' CALCTOTAL. FillRawMaterials first deletes the raw rows it generated before, then queries stock
' for each finished row and writes one raw line per returned record, computing gross, taxable, tax
' and net figures into form-level fields that btnFill_Click also reads. Both grids keep a blank
' trailing row that the next fill writes into, and each method ends by focusing its search box and
' selecting the last row.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in stages: validation with a possible early exit into batch creation, then writing or
    ''' merging the grid row inside one Try whose errors are only shown to the user, then separate
    ''' guarded steps that append a blank row, refocus search and select the last row. modifyStock
    ''' carries the merge-or-new decision into the later stages.
    ''' </summary>
    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click
        Dim modifyStock As Boolean
        Dim cn1, cn As Long
        Dim rowindex As Integer
        Try

            ' Item name and rate are required; each check notifies the user and returns before
            ' either grid is touched.
            If txtItemName.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            End If
            If txtrate.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Rate.", 5000)

                Exit Sub
            End If
            Dim rowIndexItemBatch, ItemGroupID, ItemID As Integer

            ' For parent types 20 and 41 the typed rate is compared with the batch value in column
            ' 1, row 10 of dgvItemMaster; Val reads a blank or non-numeric cell as 0, so a typed
            ' 12.5 against a stored 12 raises the prompt.
            If mytrans.MParentVchTypeID = 20 Or mytrans.MParentVchTypeID = 41 Then

                If Val(dgvItemMaster.Item(1, 10).Value) <> Val(txtrate.Text) Then
                    ' Answering Yes abandons this fill: the batch's group and item IDs are read
                    ' from tblItemStock using the stock ID in txtSearch.Tag, the entry fields are
                    ' reset, and frmItemBatch opens modally. Answering No falls through and the
                    ' line is added with the typed rate.
                    If MsgBox(" Purchase Rate Entered does not match with rates entered in the itemBatch . Do you want to add a new batch now or proceed with current batch", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                        rowIndexItemBatch = (Val(txtSearch.Tag))
                        ItemGroupID = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & rowIndexItemBatch)
                        ItemID = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & rowIndexItemBatch)
                        txtSerialNo.Text = ""
                        txtSearch.Text = ""
                        txtQty.Text = 1
                        frmItemBatch.Loadwindow(True, Val(ItemGroupID), ItemID)

                        frmItemBatch.ShowDialog()
                        frmItemBatch.Focus()
                        Exit Sub
                    End If
                End If


            End If

            ' A new row is added only when the grid is empty or its last row already holds an
            ' item, detected by a nonzero stock ID in the item-code Tag; otherwise the blank last
            ' row is reused.
            If DGVItem.Rows.Count = 0 Then Me.AddRow(DGVItem)
            If Not Val(DGVItem.Item(CItemCode, DGVItem.RowCount - 1).Tag) = 0 Then
                Me.AddRow(DGVItem)
            End If

            ' txtSearch.Tag holds the item stock ID of the selected batch, the key used to find an
            ' existing line for the same batch.
            cn = Val(txtSearch.Tag)

            rowindex = getrowIndexOnItemStockID(cn, DGVItem)
            ' -1 means this batch is not yet in the grid, so the last row becomes the target for a
            ' new line; any other index is updated in place.
            If rowindex = -1 Then
                rowindex = DGVItem.RowCount - 1
                modifyStock = False
            Else
                modifyStock = True
                ' With MParentVchTypeID 20 the quantity accumulates: an existing 3 plus a typed 2
                ' gives 5. Otherwise the typed figure is the counted quantity and cQty becomes its
                ' difference from stock on hand, e.g. typed 10 with lblQoh 4 gives 6, and a count
                ' below stock gives a negative value.
                If MParentVchTypeID = 20 Then
                    DGVItem.Item(cQty, rowindex).Value = Val(DGVItem.Item(cQty, rowindex).Value) + Val(txtQty.Text) 'modified for repacking
                Else
                    DGVItem.Item(cEnteredQty, rowindex).Value = Val(txtQty.Text) 'modified for repacking
                    DGVItem.Item(cQty, rowindex).Value = Val(txtQty.Text) - Val(lblQoh.Text) 'modified for repacking

                End If

            End If
            ' A new line copies the entry boxes plus the batch details shown in column 1 of
            ' dgvItemMaster, where each row index of that grid holds one fixed field.
            If Not (modifyStock) Then
                DGVItem.Item(CSlNo, DGVItem.Rows.Count - 1).Value = DGVItem.Rows.Count
                DGVItem.Item(CItemCode, DGVItem.Rows.Count - 1).Value = txtSearch.Text.ToString
                ' This Tag holds the stock ID that the occupied-row check above tests and that
                ' FillRawMaterials copies into each generated raw line as the finished stock ID.
                DGVItem.Item(CItemCode, DGVItem.Rows.Count - 1).Tag = Val(txtSearch.Tag)
                DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Value = txtItemName.Text.ToString

                DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Tag = Convert.ToString(txtItemName.Tag)
                ' The item-name Tag ends as the item ID from txtItemName.Tag, or integer 0 when
                ' that Tag is Nothing, replacing the string set just above.
                If Not txtItemName.Tag Is Nothing Then
                    DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Tag = txtItemName.Tag
                Else
                    DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Tag = CInt(0)
                End If
                DGVItem.Item(cBarCode, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 2).Value
                DGVItem.Item(CExpiry, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 3).Value


                DGVItem.Item(CUnit, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 6).Value
                Dim dblGD = Val(dgvItemMaster.Item(1, 10).Value)

                DGVItem.Item(CSerialNo, DGVItem.Rows.Count - 1).Value = txtSerialNo.Text
                ' Other parent types also keep the stock on hand and the counted quantity, so the
                ' difference written to cQty can be traced back to both.
                If MParentVchTypeID = 20 Then
                    DGVItem.Item(cQty, DGVItem.Rows.Count - 1).Value = Val(txtQty.Text)
                Else

                    DGVItem.Item(cStockQty, DGVItem.Rows.Count - 1).Value = Val(lblQoh.Text)
                    DGVItem.Item(cEnteredQty, DGVItem.Rows.Count - 1).Value = Val(txtQty.Text) 'modified for repacking
                    DGVItem.Item(cQty, DGVItem.Rows.Count - 1).Value = Val(txtQty.Text) - Val(lblQoh.Text) 'modified for repacking
                End If

                ' The cell Tag keeps a copy of the formatted rate as first entered.
                DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(txtrate.Text), "")
                DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Tag = DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Value
                DGVItem.Item(cMRP, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 5).Value)), DCSApp.Gdecimal)
                DGVItem.Item(cStockMRP, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 5).Value)), DCSApp.Gdecimal)
                ' Gross, taxable and tax cells take whatever the form-level fields
                ' dblGrossValueAfterRateDiscount, dbltaxableValueAfterItemDiscount and
                ' dbltaxAmount hold at this moment; FillRawMaterials later reassigns the latter
                ' two for each raw line it builds.
                DGVItem.Item(cGrossAmt, DGVItem.Rows.Count - 1).Value = FormatAmt((Val(dblGrossValueAfterRateDiscount)), DCSApp.Gdecimal)
                DGVItem.Item(ctaxable, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(dbltaxableValueAfterItemDiscount), DCSApp.Gdecimal)

                DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 7).Value)), DCSApp.Gdecimal)
                ' The value from txtTaxPer replaces the one just taken from dgvItemMaster, so the
                ' text box decides the stored percent.
                DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal)
                DGVItem.Item(ctax, DGVItem.Rows.Count - 1).Value = FormatAmt((Val(dbltaxAmount)), DCSApp.Gdecimal)
                DGVItem.Item(cGSTTaxPer, DGVItem.Rows.Count - 1).Value = 0
                DGVItem.Item(cNetAmount, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(txtNetAmount.Text.ToString), DCSApp.Gdecimal)
                DGVItem.Item(cItemID, DGVItem.Rows.Count - 1).Value = txtItemName.Tag
                DGVItem.Item(cRateinclusive, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 8).Value    '' -----purchase rate 
                DGVItem.Item(cPrate, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 10).Value    '' -----MRP 
                DGVItem.Item(cCrate, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 9).Value   '' sales tax accountID

                DGVItem.Item(CUnit, DGVItem.Rows.Count - 1).Tag = dgvItemMaster.Item(1, 11).Value
                DGVItem.Item(cCCessPer, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 12).Value
                DGVItem.Item(cCCompCessQty, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 13).Value
                DGVItem.Item(cCoolie, DGVItem.Rows.Count - 1).Value = dgvItemMaster.Item(1, 14).Value '' Taxabale amount for set /kit items
                DGVItem.Item(cGroupItemID, DGVItem.Rows.Count - 1).Value = 0                          '' field for purchase return

            End If

            ' Entry fields are reset, quantity back to 1, and then raw materials are rebuilt from
            ' every finished row before totals are recalculated.
            txtSerialNo.Text = ""
            txtSearch.Text = ""
            txtTaxPer.Text = ""
            txtQty.Text = 1
            FillRawMaterials()
            CALCTOTAL()

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)

        End Try
        Try
            ' After a new line a fresh blank row is appended for the next fill; a merged line
            ' needs none because the trailing blank row is still free.
            If Not modifyStock Then AddRow(DGVItem)

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Exit Sub
        End Try

        Try
            txtSearch.Focus()
        Catch ex As Exception
        End Try


        ' Failures while scrolling to or selecting the last row are swallowed, so they never reach
        ' the user.
        Try
            DGVItem.ClearSelection()
            DGVItem.FirstDisplayedScrollingRowIndex = DGVItem.RowCount - 1
            DGVItem.Rows(DGVItem.RowCount - 1).Selected = True

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds dgvItemRaw from DGVItem: generated raw lines are removed, then each finished row's
    ''' components from tblGroupItemMaster are written with quantities scaled by the finished
    ''' quantity. Returns at once unless auto-fill is enabled and the parent type is 20.
    ''' </summary>
    Private Sub FillRawMaterials()
        Dim dblDiscAmt, dblGrossAfterItemDisc, dblTaxAmt As Double
        If mytrans.blnAutoFillRawMaterial = False Then Exit Sub
        If mytrans.MParentVchTypeID <> 20 Then Exit Sub
        Dim isItemAdded As Boolean = False
        Try
            Dim rs As New sqlControl
' A generated row is one carrying both a finished item ID and a finished stock ID above 0; rows
' where either is 0 are kept. The For bound is evaluated once, so after RemoveAt shifts the rows
' the scan restarts from the top via GoTo until no generated row remains.
L0:
                For i = 0 To dgvItemRaw.RowCount - 1
                    If Val(dgvItemRaw.Item(cRawFinishedItemID, i).Value) > 0 And Val(dgvItemRaw.Item(cRawFinishedItemStockID, i).Value) > 0 Then  'if already populated then remove
                        dgvItemRaw.Rows.RemoveAt(i)
                        GoTo L0
                    End If
                Next

            ' Each finished row, including the blank trailing one whose item ID Val reads as 0, is
            ' looked up in vwstockQty joined to tblGroupItemMaster on raw item and unit, limited
            ' to active items and active stock.
            For j = 0 To DGVItem.RowCount - 1
                rs = New sqlControl
                rs.Open("Select v.*,g.ID,g.FinishedItemID,g.RawMaterialItemID,g.UnitID as grpUnitID,g.Unit as grpUnit,g.qty as grpqty,slabtaxString From vwstockQty as v, tblGroupItemMaster as g  where v.ItemID=g.RawMaterialItemID and v.unitid=g.unitid and v.activestatus=1 and v.StockActiveStatus=1 and g.FinishedItemID=" & Val(DGVItem.Item(cItemID, j).Value) & "")
                While Not rs.eof
                    ' Each record becomes one raw line, reusing the blank trailing row when its
                    ' item-code Tag is 0, as the finished grid does.
                    If dgvItemRaw.Rows.Count = 0 Then Me.AddRow(dgvItemRaw)
                    If Not Val(dgvItemRaw.Item(cRawItemCode, dgvItemRaw.RowCount - 1).Tag) = 0 Then
                        Me.AddRow(dgvItemRaw)

                    End If

                    dgvItemRaw.Item(cRawSlNo, dgvItemRaw.Rows.Count - 1).Value = dgvItemRaw.Rows.Count
                    dgvItemRaw.Item(cRawItemCode, dgvItemRaw.Rows.Count - 1).Value = rs.Item("ItemCode")
                    dgvItemRaw.Item(cRawItemCode, dgvItemRaw.Rows.Count - 1).Tag = Val(rs.Item("itemstockID"))
                    dgvItemRaw.Item(cRawItemName, dgvItemRaw.Rows.Count - 1).Value = rs.Item("ItemName")
                    dgvItemRaw.Item(cRawItemName, dgvItemRaw.Rows.Count - 1).Tag = Val(rs.Item("itemID"))
                    ' The item-name Tag ends holding the stock ID, replacing the item ID set on
                    ' the line before; the item ID goes into the cRawItemID cell instead.
                    dgvItemRaw.Item(cRawItemName, dgvItemRaw.Rows.Count - 1).Tag = Val(rs.Item("itemStockID"))

                    dgvItemRaw.Item(cRawBarCode, dgvItemRaw.Rows.Count - 1).Value = rs.Item("BatchUnique")
                    ' Expiry is taken from the record only when the item tracks expiry and the
                    ' stored value parses as a date; otherwise a fixed default date is shown.
                    If Val(rs.Item("BlnExpiry")) = 1 And IsDate(rs.Item("ExpiryDate")) = True Then
                        dgvItemRaw.Item(cRawExpiry, dgvItemRaw.Rows.Count - 1).Value = FormatDateTime(CDate(rs.Item("ExpiryDate")), DateFormat.ShortDate)
                    Else
                        dgvItemRaw.Item(cRawExpiry, dgvItemRaw.Rows.Count - 1).Value = FormatDateTime(CDate("20-Jun-2025"), DateFormat.ShortDate)
                        End If

                        dgvItemRaw.Item(cRawUnit, dgvItemRaw.Rows.Count - 1).Value = rs.Item("grpUnit")

                        dgvItemRaw.Item(cRawSerialNo, dgvItemRaw.Rows.Count - 1).Value = ""
                        ' Component quantity is the recipe quantity per finished unit times the
                        ' finished quantity, e.g. grpqty 0.5 with a finished cQty of 4 gives 2.
                        dgvItemRaw.Item(cRawQty, dgvItemRaw.Rows.Count - 1).Value = Val(rs.Item("grpQty")) * Val(DGVItem.Item(cQty, j).Value)
                        dgvItemRaw.Item(cRawRate, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(rs.Item("Prate").ToString), "")
                        dgvItemRaw.Item(cRawRate, dgvItemRaw.Rows.Count - 1).Tag = dgvItemRaw.Item(cRawRate, dgvItemRaw.Rows.Count - 1).Value
                        Dim dblGrossVal As Double = rs.Item("MRP")
                        dgvItemRaw.Item(cRawMRP, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dblGrossVal), DCSApp.Gdecimal)
                        dgvItemRaw.Item(cRawStockMRP, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dblGrossVal), DCSApp.Gdecimal)
                        dgvItemRaw.Item(cRawGrossAmt, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dblDiscAmt), DCSApp.Gdecimal)
                        ' Tax percent follows the tax mode's item data: 0 gives no tax, 1 takes
                        ' txtTaxPer, 2 looks up the item's IGST percent, and any other value
                        ' zeroes both the cell and txtTaxPer.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                            dgvItemRaw.Item(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                            dgvItemRaw.Item(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal)

                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                            Dim dbltaxpercent As Double

                            ' Items with more than one tax class get their percent from
                            ' dbo.GetTaxPer for the voucher date; when that query returns no
                            ' record, or there is a single class, the view's IGSTTaxPer is used.
                            If Val(rs.Item("NoofTaxClass")) > 1 Then
                                Dim rs2 As New sqlControl

                                rs2.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs.Item("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs.Item("ItemID") & "")
                                If rs2.eof() = False Then
                                    dbltaxpercent = FormatAmt(Val(Val(rs2.Item("IGSTTaxPer"))), DCSApp.Gdecimal)
                                Else
                                    dbltaxpercent = FormatAmt(Val(Val(rs.Item("IGSTTaxPer"))), DCSApp.Gdecimal)

                                End If
                            Else
                                dbltaxpercent = FormatAmt(Val(Val(rs.Item("IGSTTaxPer"))), DCSApp.Gdecimal)

                            End If

                            dgvItemRaw.Item(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dbltaxpercent), DCSApp.Gdecimal)
                        Else
                            dgvItemRaw.Item(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value = 0
                            txtTaxPer.Text = 0
                        End If


                    ' Both branches read RateInclusivePurchase, so the flag comes from the same
                    ' column for every parent type.
                    Select Case mytrans.MParentVchTypeID
                            Case 20
                                dgvItemRaw.Item(cRawRateinclusive, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(Val(rs.Item("RateInclusivePurchase"))), DCSApp.Gdecimal)
                            Case Else
                                dgvItemRaw.Item(cRawRateinclusive, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(Val(rs.Item("RateInclusivePurchase"))), DCSApp.Gdecimal)
                        End Select

                        dgvItemRaw.Item(cRawtax, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dblGrossAfterItemDisc), DCSApp.Gdecimal)
                        dgvItemRaw.Item(cRawGSTTaxPer, dgvItemRaw.Rows.Count - 1).Value = 0
                        dgvItemRaw.Item(cRawNetAmount, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dblTaxAmt), DCSApp.Gdecimal)
                        dgvItemRaw.Item(cRawItemID, dgvItemRaw.Rows.Count - 1).Value = rs.Item("ItemID")
                        dgvItemRaw.Item(cRawPrate, dgvItemRaw.Rows.Count - 1).Value = rs.Item("Prate")
                        dgvItemRaw.Item(cRawCrate, dgvItemRaw.Rows.Count - 1).Value = rs.Item("Crate")
                        dgvItemRaw.Item(cRawUnit, dgvItemRaw.Rows.Count - 1).Tag = rs.Item("grpUnitID")
                        dgvItemRaw.Item(cRawCCessPer, dgvItemRaw.Rows.Count - 1).Value = rs.Item("CessPer")

                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                            dgvItemRaw.Item(cRawCCessPer, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(rs.Item("CessPer")), DCSApp.Gdecimal)
                            dgvItemRaw.Item(cRawCCompCessQty, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(rs.Item("CompCessQty")), DCSApp.Gdecimal)
                        Else
                            dgvItemRaw.Item(cRawCCessPer, dgvItemRaw.Rows.Count - 1).Value = 0
                            dgvItemRaw.Item(cRawCCompCessQty, dgvItemRaw.Rows.Count - 1).Value = 0
                        End If
                        dgvItemRaw.Item(cRawCCompCessQty, dgvItemRaw.Rows.Count - 1).Value = 0
                        dgvItemRaw.Item(cRawCoolie, dgvItemRaw.Rows.Count - 1).Value = 0
                        ' These two links back to the finished row are what the cleanup loop at
                        ' the top uses to recognise generated rows on the next rebuild.
                        dgvItemRaw.Item(cRawFinishedItemID, dgvItemRaw.Rows.Count - 1).Value = Val(DGVItem.Item(cItemID, j).Value)
                        dgvItemRaw.Item(cRawFinishedItemStockID, dgvItemRaw.Rows.Count - 1).Value = Val(DGVItem.Item(CItemCode, j).Tag)

                        dgvItemRaw.Item(cRawGroupItemID, dgvItemRaw.Rows.Count - 1).Value = Val(rs.Item("ID"))

                    ' isItemAdded decides whether a blank trailing raw row is appended after the
                    ' loop. The figures below go into form-level fields, which btnFill_Click also
                    ' reads.
                    isItemAdded = True
                    dblTaxPer = dgvItemRaw.Item(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value
                        dblQty = Val(dgvItemRaw.Item(cRawQty, dgvItemRaw.Rows.Count - 1).Value) 'modified for repacking
                        DblRate = Val(dgvItemRaw.Item(cRawRate, dgvItemRaw.Rows.Count - 1).Value)
                        ' Worked through: qty 2, rate 50, tax 5% and a rate-inclusive flag other
                        ' than 1 give gross 100, taxable 100, tax 5, net 105. When the flag is 1
                        ' the rate is first passed through GetRateExclusive with the tax percent,
                        ' and taxable uses that result.
                        dblGrossValue = Val(dblQty) * Val(DblRate)
                        dgvItemRaw.Item(cRawGrossAmt, dgvItemRaw.Rows.Count - 1).Value = dblGrossValue
                        DblRateAfterRDiscount = DblRate

                        If Val(dgvItemRaw.Item(cRawRateinclusive, dgvItemRaw.Rows.Count - 1).Value) = 1 Then
                            DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
                        Else
                            DblRateExclusive = DblRateAfterRDiscount
                        End If
                        dblGrossValueExclusive = DblRateExclusive * dblQty
                        dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
                        dgvItemRaw.Item(cRawtaxable, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dbltaxableValueAfterItemDiscount), DCSApp.Gdecimal)
                        dbltaxAmount = (dbltaxableValueAfterItemDiscount * dblTaxPer / 100)


                        dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount
                        dgvItemRaw.Item(cRawNetAmount, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(dblInetamount, "")

                        Dim dblTaxperInSlaborgObject, dbllocalRateExclusive, dblInlinetaxComponent As Double
                        dbllocalRateExclusive = DblRateExclusive

                        ' With a slab tax string, getSlabbasedTaxRate picks a percent from the
                        ' exclusive rate and shows it in row 7 of dgvItemMasterRaw; the raw line's
                        ' own tax cell is left as computed above.
                        If Not rs.Item("slabtaxString") = "" Then
                            dblTaxperInSlaborgObject = getSlabbasedTaxRate(dblTaxPer, Val(dbllocalRateExclusive))
                            dgvItemMasterRaw.Item(1, 7).Value = dblTaxperInSlaborgObject
                            dgvItemMasterRaw.Item(0, 7).Value = "Tax%:" & dblTaxperInSlaborgObject
                        End If

                        ' MoveNext must stay last in the loop body; without it the While never
                        ' reaches eof.
                        rs.MoveNext()
                End While


            Next
            ' Raw entry fields are reset and raw totals recalculated once, after every finished
            ' row has been processed.
            txtSerialNoRaw.Text = ""
            txtSearchRaw.Text = ""
            txtTaxPerRaw.Text = ""

            txtQtyRaw.Text = 1
            CALCTOTALRaw()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)

        End Try
        Try
            ' A blank trailing raw row is appended only when at least one component line was
            ' written.
            If isItemAdded = True Then AddRow(dgvItemRaw)

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Exit Sub
        End Try

        Try
            txtSearchRaw.Focus()
        Catch ex As Exception
        End Try


        ' Scroll and selection errors are swallowed here as well, so they never reach the user.
        Try
            dgvItemRaw.ClearSelection()
            dgvItemRaw.FirstDisplayedScrollingRowIndex = dgvItemRaw.RowCount - 1
            dgvItemRaw.Rows(dgvItemRaw.RowCount - 1).Selected = True

        Catch ex As Exception

        End Try
    End Sub

End Class
