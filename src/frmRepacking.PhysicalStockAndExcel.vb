' Loads current stock from the database into the item grid and can copy chosen grid columns into a
' new Excel workbook. FillItemPhysicalStock builds filter conditions from the category, rack and
' fill-type combos and reads the stock view joined to the item master. For each valid record it
' writes one grid row and computes the rate, taxable and net amounts in form-level fields, then
' calls CALCTOTAL. It always ends by appending a blank row and selecting it. ExportToExcel stops
' before that last grid row and hands each COM reference to releaseObject.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Sub FillItemPhysicalStock(ItemStockID As Int64)
        Dim drTemp As sqlControl
        Dim dblRowGrossValue As Double, dblRowGrossValueExclusive As Double, dblRowNetAmount As Double
        Dim Added As Boolean = True
        Try
            drTemp = New sqlControl
            ' DefaultButton2 makes No the default, so pressing Enter cancels before the grid is
            ' touched.
            If MsgBox("This will clear all the item list and fill a fresh list of items and stock. Are you sure to continue.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim Cat As String = ""
            Dim status As String = ""
            Dim rack As String = ""

            ' Index 0 of the category and rack combos means no filter, so only an index above 0
            ' adds a condition. Single quotes in the rack name are doubled so the SQL string
            ' literal stays intact.
            If cmbCategory.SelectedIndex > 0 Then Cat = " and i.CategoryID=" & cmbCategory.ItemData(cmbCategory.SelectedIndex)
            If cmbRack.SelectedIndex > 0 Then rack = " and i.Rack='" & cmbRack.ItemName(cmbRack.SelectedIndex).ToString.Replace("'", "''") & "' "
            ' Fill type maps to a stock quantity condition, e.g. index 3 keeps only negative
            ' stock. Indexes 0 and 8 add none. Indexes 6 and 7 reuse the conditions of 1 and 3 but
            ' later reset the entered quantity to 0.
            If cmbFillType.SelectedIndex = 1 Then status = " and v.qty > 0 "
            If cmbFillType.SelectedIndex = 2 Then status = " and v.qty >= 0 "
            If cmbFillType.SelectedIndex = 3 Then status = " and v.qty < 0 "
            If cmbFillType.SelectedIndex = 4 Then status = " and v.qty <= 0 "
            If cmbFillType.SelectedIndex = 5 Then status = " and v.qty = 0 "
            If cmbFillType.SelectedIndex = 6 Then status = " and v.qty > 0 "
            If cmbFillType.SelectedIndex = 7 Then status = " and v.qty < 0 "
            If cmbFillType.SelectedIndex = 8 Then status = ""


            drTemp = New sqlControl
            ' Only active items with active stock are read, ordered by item code, so grid rows
            ' follow code order.
            drTemp.Open("Select v.*,i.rack From vwstockQty as v, tblitemmaster as i where i.itemid=v.itemid and v.activestatus=1 and v.StockActiveStatus=1 " & Cat & rack & status & " Order By i.ItemCode")
            ' Clearing first means the grid holds only this query's rows.
            DGVItem.Rows.Clear()
            DGVItem.RowCount = 0

            Do While Not drTemp.eof

                ' Records without a positive item id and stock id add no row, but the cursor still
                ' advances at the end of the loop.
                If Val(drTemp("itemID")) > 0 And Val(drTemp("itemstockID")) > 0 Then
                    AddRow(DGVItem)
                    ' AddRow has just grown the grid, so the serial equals the new row count: the
                    ' first row gets 1.
                    DGVItem(CSlNo, DGVItem.Rows.Count - 1).Value = DGVItem.Rows.Count
                    DGVItem(CItemCode, DGVItem.Rows.Count - 1).Value = drTemp("ItemCode")
                    DGVItem(CItemCode, DGVItem.Rows.Count - 1).Tag = Val(drTemp("itemstockID"))

                    DGVItem(CItemName, DGVItem.Rows.Count - 1).Value = drTemp("ItemName")
                    DGVItem(CItemName, DGVItem.Rows.Count - 1).Tag = Val(drTemp("itemID"))
                    DGVItem(CItemName, DGVItem.Rows.Count - 1).Tag = Val(drTemp("itemStockID"))

                    DGVItem(cBarCode, DGVItem.Rows.Count - 1).Value = drTemp("BatchUnique")
                    ' Expiry is shown only when the item is flagged for expiry and the value
                    ' parses as a date. Otherwise an empty string is stored, so the export's
                    ' ToString finds a value.
                    If Val(drTemp("BlnExpiry")) = 1 And IsDate(drTemp("ExpiryDate")) = True Then
                        DGVItem(CExpiry, DGVItem.Rows.Count - 1).Value = FormatDateTime(drTemp("ExpiryDate"), DateFormat.ShortDate)
                    Else
                        DGVItem(CExpiry, DGVItem.Rows.Count - 1).Value = ""
                    End If
                    DGVItem(CUnit, DGVItem.Rows.Count - 1).Value = drTemp("Unitname")

                    DGVItem(CSerialNo, DGVItem.Rows.Count - 1).Value = ""
                    DGVItem(cStockQty, DGVItem.Rows.Count - 1).Value = Val(drTemp("Qty"))
                    ' Entered quantity starts equal to stock quantity. For fill type 6 and above
                    ' it is reset to 0 just below.
                    DGVItem(cEnteredQty, DGVItem.Rows.Count - 1).Value = Val(drTemp("Qty"))

                    If cmbFillType.SelectedIndex >= 6 Then
                        DGVItem(cEnteredQty, DGVItem.Rows.Count - 1).Value = 0
                    End If

                    ' Quantity is 0 for every filled row, so the gross, taxable and net computed
                    ' below are 0, e.g. 0 × 45.50 = 0. The rate cell still carries the purchase
                    ' rate.
                    DGVItem(cQty, DGVItem.Rows.Count - 1).Value = Val(0)

                    DGVItem(cRate, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(drTemp("Prate").ToString), "")
                    DGVItem(cRate, DGVItem.Rows.Count - 1).Tag = DGVItem(cRate, DGVItem.Rows.Count - 1).Value

                    Dim DblMRP As Double
                    DblMRP = drTemp("MRP")

                    DGVItem(cMRP, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(DblMRP), DCSApp.Gdecimal)
                    DGVItem(cStockMRP, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(DblMRP), DCSApp.Gdecimal)


                    DGVItem(cGrossAmt, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(dblRowGrossValue), DCSApp.Gdecimal)

                    ' Tax mode 0 gives no tax and mode 1 applies txtTaxPer to every row. Mode 2
                    ' uses the item's own IGST percentage. Any other value sets 0 and clears
                    ' txtTaxPer.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        DGVItem(ctaxPer, DGVItem.Rows.Count - 1).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        DGVItem(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal)
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then

                        Dim DblIGSTTaxPer As Double
                        ' Items with more than one tax class take their percentage from
                        ' dbo.GetTaxPer for the voucher date. If that lookup returns no row, the
                        ' view's IGSTTaxPer is used instead.
                        If Val(drTemp("NoofTaxClass")) > 1 Then
                            Dim sqlTax As sqlControl = New sqlControl
                            sqlTax.Open("Select itemID ,dbo.GetTaxPer(" & Val(drTemp("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & drTemp("ItemID"))
                            If sqlTax.eof = False Then
                                DblIGSTTaxPer = FormatAmt(Val(Val(sqlTax("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                DblIGSTTaxPer = FormatAmt(Val(Val(drTemp("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            DblIGSTTaxPer = FormatAmt(Val(Val(drTemp("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If


                        DGVItem(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(DblIGSTTaxPer), DCSApp.Gdecimal)
                    Else
                        DGVItem(ctaxPer, DGVItem.Rows.Count - 1).Value = 0
                        txtTaxPer.Text = 0
                    End If

                    ' Both branches read RateInclusivePurchase, so the parent voucher type does
                    ' not change the stored value.
                    Select Case mytrans.MParentVchTypeID
                        Case 20
                            DGVItem(cRateinclusive, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(drTemp("RateInclusivePurchase"))), DCSApp.Gdecimal)
                        Case Else
                            DGVItem(cRateinclusive, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(drTemp("RateInclusivePurchase"))), DCSApp.Gdecimal)
                    End Select

                    DGVItem(ctax, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(dblRowGrossValueExclusive), DCSApp.Gdecimal)

                    DGVItem(cGSTTaxPer, DGVItem.Rows.Count - 1).Value = 0
                    DGVItem(cNetAmount, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(dblRowNetAmount), DCSApp.Gdecimal)
                    DGVItem(cItemID, DGVItem.Rows.Count - 1).Value = drTemp("ItemID")

                    DGVItem(cPrate, DGVItem.Rows.Count - 1).Value = drTemp("Prate")
                    DGVItem(cCrate, DGVItem.Rows.Count - 1).Value = drTemp("Crate")
                    DGVItem(CUnit, DGVItem.Rows.Count - 1).Tag = drTemp("UnitID")

                    DGVItem(cCCessPer, DGVItem.Rows.Count - 1).Value = drTemp("CessPer")

                    ' Cess percentage and compound cess quantity are kept only in tax mode 2;
                    ' other modes zero them.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        DGVItem(cCCessPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(drTemp("CessPer")), DCSApp.Gdecimal)
                        DGVItem(cCCompCessQty, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(drTemp("CompCessQty")), DCSApp.Gdecimal)
                    Else
                        DGVItem(cCCessPer, DGVItem.Rows.Count - 1).Value = 0
                        DGVItem(cCCompCessQty, DGVItem.Rows.Count - 1).Value = 0
                    End If
                    DGVItem(cCoolie, DGVItem.Rows.Count - 1).Value = 0

                    Added = True
                    ' These are form-level fields, so after the loop they hold the last filled
                    ' row's values for any method that reads them.
                    dblTaxPer = DGVItem(ctaxPer, DGVItem.Rows.Count - 1).Value
                    dblQty = Val(DGVItem(cQty, DGVItem.Rows.Count - 1).Value)
                    DblRate = Val(DGVItem(cRate, DGVItem.Rows.Count - 1).Value)
                    dblGrossValue = Val(dblQty) * Val(DblRate)

                    DGVItem(cGrossAmt, DGVItem.Rows.Count - 1).Value = dblGrossValue

                    DblRateAfterRDiscount = DblRate
                    ' When the row's inclusive flag is 1, GetRateExclusive removes tax from the
                    ' rate. Otherwise the rate is already exclusive.
                    If Val(DGVItem(cRateinclusive, DGVItem.Rows.Count - 1).Value) = 1 Then
                        DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
                    Else
                        DblRateExclusive = DblRateAfterRDiscount
                    End If
                    dblGrossValueExclusive = DblRateExclusive * dblQty

                    dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
                    DGVItem(ctaxable, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(dbltaxableValueAfterItemDiscount), DCSApp.Gdecimal)
                    ' Tax is taxable value times percent over 100, e.g. 200 × 12 / 100 = 24,
                    ' giving a net of 224.
                    dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100

                    dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount

                    DGVItem(cNetAmount, DGVItem.Rows.Count - 1).Value = FormatAmt(dblInetamount, "")


                    Dim Rate As Double
                    Rate = DblRateExclusive
                    ' For items with a slab tax string, the slab percentage for the exclusive rate
                    ' goes into row 7 of dgvItemMaster. The grid's ctaxPer cell keeps the earlier
                    ' percentage.
                    If drTemp("slabtaxString") <> "" Then
                        Dim NewTaxper As Double = getSlabbasedTaxRate(dblTaxPer, Val(Rate))

                        dgvItemMaster.Item(1, 7).Value = NewTaxper
                        dgvItemMaster.Item(0, 7).Value = "Tax%:" & NewTaxper
                    End If
                End If

                drTemp.MoveNext()
            Loop

            ' Entry fields are reset, and CALCTOTAL recomputes totals from the filled grid.
            txtSerialNo.Text = ""
            txtSearch.Text = ""
            txtTaxPer.Text = ""
            txtQty.Text = 1
            CALCTOTAL()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' On any error the message is shown and the cursor restored, and execution still falls
            ' through to the trailing AddRow.
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        End Try
        Try
            ' Added is never set False, so a blank row is appended even when the fill stopped
            ' early or found no records.
            If Added Then AddRow(DGVItem)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try


        Try
            txtSearch.Focus()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

        Try
            DGVItem.ClearSelection()
            ' Scrolls to the last row, the blank one just appended, and makes it the only selected
            ' row.
            DGVItem.FirstDisplayedScrollingRowIndex = DGVItem.RowCount - 1
            DGVItem.Rows(DGVItem.RowCount - 1).Selected = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses late-bound COM, so Excel must be installed. The workbook is made visible and left open
    ''' for the user rather than saved.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim xlApp As Object
        xlApp = CreateObject("Excel.Application")
        xlApp.Visible = True
        Dim xlBook As Object = xlApp.Workbooks.Add
        Dim xlSheet As Object = xlBook.ActiveSheet
        ' The sheet is looked up by the name "sheet1", replacing the ActiveSheet reference taken
        ' above.
        xlSheet = xlBook.Sheets("sheet1")

        xlSheet.Cells(1, 1) = "ItemCode"
        xlSheet.Cells(1, 2) = "ItemName"
        xlSheet.Cells(1, 3) = "Barcode"
        xlSheet.Cells(1, 4) = "Expiry"
        xlSheet.Cells(1, 5) = "StockQty"
        xlSheet.Cells(1, 6) = "ActualQty"

        ' Stopping at RowCount - 2 leaves out the final grid row. Grid row i goes to sheet row i +
        ' 2 because row 1 holds the headers.
        For i = 0 To DGVItem.RowCount - 2
            xlSheet.Cells(i + 2, 1) = DGVItem(CItemCode, i).Value.ToString
            xlSheet.Cells(i + 2, 2) = DGVItem(CItemName, i).Value.ToString
            ' Text format keeps barcodes as typed, so leading zeros and long digit strings are not
            ' turned into numbers.
            xlSheet.Cells(i + 2, 3).NumberFormat = "@"
            xlSheet.Cells(i + 2, 3) = DGVItem(cBarCode, i).Value.ToString
            xlSheet.Cells(i + 2, 4) = DGVItem(CExpiry, i).Value.ToString
            xlSheet.Cells(i + 2, 5) = DGVItem(cStockQty, i).Value.ToString
            xlSheet.Cells(i + 2, 6) = DGVItem(cEnteredQty, i).Value.ToString
            ' Unlocking the ActualQty cell matters only if the sheet is later protected; the other
            ' cells keep Excel's default locked state.
            xlSheet.Range(xlSheet.Cells(i + 2, 6), xlSheet.Cells(i + 2, 6)).Locked = False
        Next


        ' Each COM reference is released in turn; the Excel window itself stays open.
        releaseObject(xlApp)
        releaseObject(xlBook)
        releaseObject(xlSheet)
    End Sub

    ''' <summary>
    ''' Releases one COM reference, ignoring any failure. The Finally block forces a garbage
    ''' collection on every call, so each export triggers three collections.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub ImportFromExcel()

    End Sub

    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        ExportToExcel()
    End Sub

    Private Sub btnImportFromExcel_Click(sender As Object, e As EventArgs)
        ImportFromExcel()
    End Sub

    Private Sub cmbCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategory.SelectedIndexChanged
    End Sub

    Private Sub cmbRack_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRack.SelectedIndexChanged
    End Sub

End Class
