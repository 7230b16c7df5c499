' Recomputes a bill from the item rows of dgvItem and publishes the results to the summary grid
' dgv, the form's labels, a second screen and a pole display. The first pass cleans each row's
' inputs and works out the line value, rate discount, item discount and a provisional tax. The
' bill discount amount or percentage is then settled against that pass's total. A second pass
' spreads the bill discount over the rows, recomputes taxable value, tax, cess, GST split and net
' per row, and yields the bill totals, round-off and GSTR1 class. A last pass derives per-unit
' cost and MRP savings, while the INTRASTATE/INTERSTATE label kept in dgv and values parked in
' cell Tags link the passes.
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every figure from the cell and text-box contents on each call. Apart from the value
    ''' seeded from dblInetamount, nothing carries over from an earlier call, so calling it twice in
    ''' a row gives the same totals.
    ''' </summary>
    Private Sub CALCTOTAL()
        Try
            ' The second screen is cleared before anything is recalculated. It is only redrawn
            ' near the end if the new balance is positive.
            If mytrans.blnShowSecondScreen Then
                Call ShowSecondScreen("CLEAR")
            End If
            '.......To Reset dgv.concept and make it execute..............
            dgv.SetValue(1, "00")
            ' Every summary slot is zeroed first, so a grid with no qualifying rows ends with zero
            ' totals rather than figures from the previous call.
            dgv.SetValue(2, "00")
            dgv.SetValue(3, "00.00")
            dgv.SetValue(4, "0.00")
            dgv.SetValue(5, "0.00")
            dgv.SetValue(6, "0.00")
            dgv.SetValue(7, "0.00")
            dgv.SetValue(8, "0.00")
            dgv.SetValue(9, "0.00")
            dgv.SetValue(10, "0.00")
            dgv.SetValue(11, "0.00")
            dgv.SetValue(12, "0.00")
            dgv.SetValue(13, "0.00")
            dgv.SetValue(14, "0.00")
            dgv.SetValue(15, "0.00")
            dgv.SetValue(16, "0.00")
            dgv.SetValue(17, "0.00")
            ' The column constants ctaxPer, ctax, cIGST, cSGST, cNetAmount and cRateinclusive
            ' double as dgv slot indexes. They later hold the quantity-cess total, flood-cess
            ' total, net amount, GSTR1 class, total savings and quantity-times-MRP total.
            dgv.SetValue(ctaxPer, "0.00")
            dgv.SetValue(ctax, "0.00")
            dgv.SetValue(cIGST, "0.00")
            ' This placeholder is always overwritten by one of the three "GSTR1 ..." labels before
            ' the method ends normally.
            dgv.SetValue(cSGST, "B2CS")
            dgv.SetValue(cNetAmount, "00.00")
            dgv.SetValue(cRateinclusive, "00.00")
            ' The label written here is what both item passes and the B2CL test read back. The
            ' state is INTRASTATE when the company state equals the selected state code's
            ' ItemData; otherwise it is INTERSTATE.
            If DCSApp.stateID = cmbStateCode.ItemData(cmbStateCode.SelectedIndex) Then
                dgv.SetValue(cCGST, "INTRASTATE")
            Else
                dgv.SetValue(cCGST, "INTERSTATE")
            End If
            ' Despite its name, dblFreeQty holds the row's cQty value, and free goods come from
            ' cFree separately. dblblrate3 is the per-unit rate after rate discount and with tax
            ' backed out.
            Dim dblblrate3 As Double = 0, dblCGSTAmount As Double = 0, dblSGSTAmount As Double = 0,
           dblIGSTAmount As Double = 0,
           dblTotalSalesAmt As Double = 0, dblNonTaxable As Double = 0,
           dblFreeQty As Double = 0, dblrate1 As Double = 0, dblGrossAmt As Double = 0,
           dblDiscount As Double = 0, dblTaxper As Double = 0,
           dblTaxAmt As Double = 0, dblTotalNetAmount As Double = 0,
           dblGrossRateAfterDisc As Double = 0,
           dblGrossValueAfterRateDisc As Double = 0.0
            Dim dblDiscount1 As Double = 0 'DiscountTotalAmount
            Dim dblTaxSubTotal1 As Double = 0, dblTaxSubTotal2 As Double = 0, dblTaxSubTotal3 As Double = 0
            Dim dblGrossAfterCashDisc As Double = 0, dblGrossValueAfterRateDiscount As Double = 0
            Dim dblAddlessBalance As Double = 0, dblblrate As Double = 0
            Dim dblTotalRateDiscount As Double = 0.0
            Dim dblNetAmount1 As Double = 0, dblTotalNetFreeQty As Double = 0
            Dim dblTotalQty As Double = 0.0
            Dim col As Integer
            Dim dblGVTaxAmt As Double = 0
            Dim dblcessper As Double = 0, dblcesspertotal As Double = 0, dblcessamttotal As Double = 0, dblcessamt As Double = 0, dblcessper2 As Double = 0
            Dim dblAddlCessQty As Double = 0, dblAddlCessAmt As Double = 0
            Dim dblFloodCessPer As Double = 0, dblFloodCessAmt As Double = 0
            ' This seed only feeds the first pass's running net. The figure published to dgv is
            ' rebuilt from zero in the second pass.
            dblNetAmount1 = dblInetamount
            ' First pass: Nothing and DBNull in the six numeric input columns become 0 and are
            ' then passed through Val. Later .ToString calls on these cells therefore cannot meet
            ' an empty cell.
            For col = 0 To dgvItem.Rows.Count - 1
                If dgvItem.Item(cDiscPer, col).Value Is Nothing Then dgvItem.Item(cDiscPer, col).Value = 0
                If dgvItem.Item(cDiscAmount, col).Value Is Nothing Then dgvItem.Item(cDiscAmount, col).Value = 0
                If dgvItem.Item(cRateDiscPer, col).Value Is Nothing Then dgvItem.Item(cRateDiscPer, col).Value = 0
                If dgvItem.Item(cQty, col).Value Is Nothing Then dgvItem.Item(cQty, col).Value = 0
                If dgvItem.Item(cRate, col).Value Is Nothing Then dgvItem.Item(cRate, col).Value = 0
                If dgvItem.Item(cMRP, col).Value Is Nothing Then dgvItem.Item(cMRP, col).Value = 0
                If IsDBNull(dgvItem.Item(cDiscPer, col).Value) Then dgvItem.Item(cDiscPer, col).Value = 0
                If IsDBNull(dgvItem.Item(cDiscAmount, col).Value) Then dgvItem.Item(cDiscAmount, col).Value = 0
                If IsDBNull(dgvItem.Item(cRateDiscPer, col).Value) Then dgvItem.Item(cRateDiscPer, col).Value = 0
                If IsDBNull(dgvItem.Item(cQty, col).Value) Then dgvItem.Item(cQty, col).Value = 0
                If IsDBNull(dgvItem.Item(cRate, col).Value) Then dgvItem.Item(cRate, col).Value = 0
                If IsDBNull(dgvItem.Item(cMRP, col).Value) Then dgvItem.Item(cMRP, col).Value = 0

                dgvItem.Item(cDiscPer, col).Value = Val(dgvItem.Item(cDiscPer, col).Value)
                dgvItem.Item(cDiscAmount, col).Value = Val(dgvItem.Item(cDiscAmount, col).Value)
                dgvItem.Item(cRateDiscPer, col).Value = Val(dgvItem.Item(cRateDiscPer, col).Value)
                dgvItem.Item(cQty, col).Value = Val(dgvItem.Item(cQty, col).Value)
                dgvItem.Item(cRate, col).Value = Val(dgvItem.Item(cRate, col).Value)
                dgvItem.Item(cMRP, col).Value = Val(dgvItem.Item(cMRP, col).Value)
                ' Only rows with an item name and a positive code Tag count. Blank or unresolved
                ' rows are skipped by both calculation passes.
                If Not dgvItem.Item(CItemName, col).Value Is Nothing And Val(dgvItem(CItemCode, col).Tag) > 0 Then
                    ' A row whose item ID is zero is only tinted Beige as a visual flag. It is
                    ' still calculated.
                    If Val(dgvItem.Item(cItemID, col).Value) = 0 Then
                        dgvItem.Item(cItemID, col).Style.BackColor = Color.Beige
                    End If
                    If Val(dgvItem.Item(CItemName, col).Tag.ToString) > 0 Then
                        If IsDBNull(dgvItem.Item(cQty, col).Value) Then dgvItem.Item(cQty, col).Value = 0
                        If dgvItem.Item(cFloodCessPer, col).Value Is Nothing Then dgvItem.Item(cFloodCessPer, col).Value = 0
                        If IsDBNull(dgvItem.Item(cFloodCessPer, col).Value) Then dgvItem.Item(cFloodCessPer, col).Value = 0
                        dblrate1 = Val(dgvItem.Item(cRate, col).Value.ToString)
                        dblFreeQty = Val(dgvItem.Item(cQty, col).Value.ToString)
                        dblTotalQty += dblFreeQty + Val(dgvItem.Item(cFree, col).Value.ToString)
                        dblTotalNetFreeQty += dblFreeQty * Val(dgvItem.Item(cMRP, col).Value.ToString)
                        ' Serial numbers are rewritten from the grid row index, so numbering
                        ' follows the current row order after inserts or deletes.
                        dgvItem.Item(CSlNo, col).Value = col + 1
                        If dgvItem.Item(cCCessPer, col).Value Is Nothing Then dgvItem.Item(cCCessPer, col).Value = 0
                        dblDiscount = Val(dgvItem.Item(cRateDiscPer, col).Value.ToString)
                        ' This is the per-unit rate after rate discount. For example, a rate of
                        ' 100 with a rate discount of 10 gives 100 - 10 = 90.
                        dblGrossAmt = dblrate1 - (dblrate1 * dblDiscount / 100)
                        dblTaxper = Val(dgvItem.Item(ctaxPer, col).Value.ToString)
                        dblcessper = Val(dgvItem.Item(cCCessPer, col).Value.ToString)
                        dblAddlCessQty = Val(dgvItem.Item(cCCompCessQty, col).Value.ToString)
                        dblFloodCessPer = Val(dgvItem.Item(cFloodCessPer, col).Value.ToString)

                        ' A rate counts as tax-inclusive when the cell reads "YES" in any case or
                        ' has the value 1. The combined percentage is then passed to
                        ' GetRateExclusive, and flood cess is left out of it when
                        ' blnKFCEExclusiveOfTax is set.
                        If dgvItem.Item(cRateinclusive, col).Value.ToString.ToUpper = "YES" Or Val(dgvItem.Item(cRateinclusive, col).Value.ToString) = 1 Then
                            If (mytrans.blnKFCEExclusiveOfTax) Then
                                dblblrate3 = GetRateExclusive(Val(dblGrossAmt), Val(dblcessper + dblTaxper), 0, 0, 0, 0)
                            Else
                                dblblrate3 = GetRateExclusive(Val(dblGrossAmt), Val(dblcessper + dblTaxper + dblFloodCessPer), 0, 0, 0, 0)
                            End If

                        Else
                            dblblrate3 = Val(dblGrossAmt)
                        End If
                        ' The row's line value is the exclusive unit rate times cQty. It is
                        ' written to cGrossAmt and summed for slot 4.
                        dblblrate = dblblrate3 * dblFreeQty
                        dgvItem.Item(cGrossAmt, col).Value = Format(dblblrate, DCSApp.GBizAmt)

                        dblTotalSalesAmt += dblblrate

                        dblTaxSubTotal1 = dblFreeQty * dblblrate3
                        dgvItem.Item(cGrossValueAfterRateDiscount, col).Value = Format(dblTaxSubTotal1, DCSApp.GBizAmt)

                        ' The rate-discount amount is measured on the entered rate, before any tax
                        ' is backed out. For example, qty 2, rate 100 and 10% give 2 × (100 − 90)
                        ' = 20, which is kept in the cRateDiscPer Tag and summed for slot 6.
                        dblGrossRateAfterDisc = dblFreeQty * (dblrate1 - dblGrossAmt)
                        dgvItem.Item(cRateDiscPer, col).Tag = Format(dblGrossRateAfterDisc, DCSApp.GBizAmt)
                        dblDiscount1 += dblGrossRateAfterDisc

                        ' Despite its name, this accumulates the gross value after rate discount,
                        ' which feeds slot 5.
                        dblTotalRateDiscount += Val(dblTaxSubTotal1) 'GrossValue after Rate discount

                        ' A positive discount percentage wins and overwrites any typed amount. For
                        ' example, 5% of 180 gives 9.00. When the percentage is zero, a typed
                        ' positive amount is kept, and when both are zero nothing is added to slot
                        ' 9.
                        If Val(dgvItem.Item(cDiscPer, col).Value.ToString) > 0 Then
                            dgvItem.Item(cDiscAmount, col).Value = Format((dblTaxSubTotal1 * Val(Val(dgvItem.Item(cDiscPer, col).Value.ToString))) / 100, DCSApp.GBizAmt)
                            dblAddlessBalance += Val(dgvItem.Item(cDiscAmount, col).Value)
                        ElseIf Val(dgvItem.Item(cDiscAmount, col).Value.ToString) > 0 Then
                            dgvItem.Item(cDiscAmount, col).Value = Format(Val(dgvItem.Item(cDiscAmount, col).Value.ToString), DCSApp.GBizAmt)
                            dblAddlessBalance += Val(dgvItem.Item(cDiscAmount, col).Value)
                        End If

                        '5.3.0_20170816
                        dblGrossAfterCashDisc = dblTaxSubTotal1 - Val(dgvItem.Item(cDiscAmount, col).Value)
                        ' This running sum of row values after the item discount is the base for
                        ' the bill discount, both for deriving percentage or amount and for the
                        ' pro-rata spread. For example, 180 − 9 = 171.
                        dblGrossValueAfterRateDisc += dblGrossAfterCashDisc
                        dblGrossValueAfterRateDiscount = dblGrossAfterCashDisc
                        dgvItem.Item(cGrossValueAfterRateDiscount, col).Value = Format(dblGrossValueAfterRateDiscount, DCSApp.GBizAmt)

                        ' This tax is provisional. With 18% on 171 it gives 30.78, but the second
                        ' pass resets the totals and recomputes tax after the bill discount.
                        If Val(dgvItem.Item(ctaxPer, col).Value.ToString) > 0 Then
                            dblNonTaxable = 0
                            dblTaxAmt = dblGrossValueAfterRateDiscount * Val(Val(dgvItem.Item(ctaxPer, col).Value.ToString)) / 100
                            dblTaxSubTotal2 += dblGrossValueAfterRateDiscount
                        Else
                            dblTaxAmt = 0
                            dblNonTaxable = dblGrossValueAfterRateDiscount
                            dblTaxSubTotal3 += dblGrossValueAfterRateDiscount
                        End If


                        ' The tax mode comes from the combo's ItemDataString. In mode 0 everything
                        ' is non-taxable with no tax, mode 1 splits taxable from non-taxable
                        ' without GST columns, and mode 2 also fills the CGST/SGST or IGST
                        ' columns.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                            dgvItem.Item(ctaxable, col).Value = 0
                            dgvItem.Item(cNonTaxable, col).Value = Format(dblGrossValueAfterRateDiscount, DCSApp.GBizAmt)
                            dgvItem.Item(ctax, col).Value = 0
                            dgvItem.Item(cCGST, col).Value = 0
                            dgvItem.Item(cSGST, col).Value = 0
                            dgvItem.Item(cIGST, col).Value = 0
                            dgvItem(cCGST, col).Tag = 0
                            dgvItem(cSGST, col).Tag = 0
                            dgvItem(cIGST, col).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                            If Val(dgvItem.Item(ctaxPer, col).Value.ToString) > 0 Then
                                dgvItem.Item(ctaxable, col).Value = dblGrossValueAfterRateDiscount
                                dgvItem.Item(cNonTaxable, col).Value = 0
                            Else
                                dgvItem.Item(cNonTaxable, col).Value = Format(dblGrossValueAfterRateDiscount, DCSApp.GBizAmt)
                                dgvItem.Item(ctaxable, col).Value = 0
                            End If
                            dgvItem.Item(cCGST, col).Value = 0
                            dgvItem.Item(cSGST, col).Value = 0
                            dgvItem.Item(cIGST, col).Value = 0
                            dgvItem(cCGST, col).Tag = 0
                            dgvItem(cSGST, col).Tag = 0
                            dgvItem(cIGST, col).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                            If Val(dgvItem.Item(ctaxPer, col).Value.ToString) > 0 Then
                                dgvItem.Item(ctaxable, col).Value = Format(dblGrossValueAfterRateDiscount, DCSApp.GBizAmt)
                                dgvItem.Item(cNonTaxable, col).Value = 0
                            Else
                                dgvItem.Item(cNonTaxable, col).Value = Format(dblGrossValueAfterRateDiscount, DCSApp.GBizAmt)
                                dgvItem.Item(ctaxable, col).Value = 0
                            End If
                            dgvItem.Item(ctax, col).Value = Format(dblTaxAmt, DCSApp.GBizAmt)
                            ' The Tags record the rate applied rather than the amount. An 18% item
                            ' gets an IGST Tag of 18 when interstate, or CGST and SGST Tags of 9
                            ' each otherwise.
                            If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                                dgvItem.Item(cCGST, col).Value = 0
                                dgvItem.Item(cSGST, col).Value = 0
                                dgvItem.Item(cIGST, col).Value = Format(dblTaxAmt, DCSApp.GBizAmt)
                                dgvItem(cCGST, col).Tag = 0
                                dgvItem(cSGST, col).Tag = 0
                                dgvItem(cIGST, col).Tag = Format(Val(dgvItem.Item(ctaxPer, col).Value.ToString), DCSApp.GBizAmt)
                            Else
                                dgvItem.Item(cCGST, col).Value = Format(dblTaxAmt * 0.5, DCSApp.GBizAmt)
                                dgvItem.Item(cSGST, col).Value = Format(dblTaxAmt * 0.5, DCSApp.GBizAmt)
                                dgvItem.Item(cIGST, col).Value = 0
                                dgvItem(cCGST, col).Tag = Format(Val(dgvItem.Item(ctaxPer, col).Value.ToString) * 0.5, DCSApp.GBizAmt)
                                dgvItem(cSGST, col).Tag = Format(Val(dgvItem.Item(ctaxPer, col).Value.ToString) * 0.5, DCSApp.GBizAmt)
                                dgvItem(cIGST, col).Tag = 0
                            End If
                        End If
                        dblTotalNetAmount += dblTaxAmt

                        ' This provisional net is gross after discounts plus tax. It is replaced
                        ' in the second pass once the bill discount and cess are included.
                        dgvItem.Item(cNetAmount, col).Value = Format(dblGrossValueAfterRateDiscount + dblTaxAmt, DCSApp.GBizAmt)

                        dblNetAmount1 = Val(dblNetAmount1) + dgvItem.Item(cNetAmount, col).Value
                    End If
                End If
            Next


            '------------------------------to calculate BILL discount inputed in each items----------
            If mytrans.BlnBillDiscAmtEntry Then
                '--------------------BILL discount amount Entry----------
                txtDiscper.Text = ""
                ' In amount-entry mode, the typed amount is authoritative and the percentage is
                ' derived from it. For example, 50 over a base of 1000 gives 5. The base-not-zero
                ' test avoids dividing by zero, and the percentage box is blanked first so a stale
                ' value cannot survive.
                If Val(txtDiscAmount.Text) > 0 And dblGrossValueAfterRateDisc <> 0 Then
                    '---------------Then only Bill discout amount per on Details will be Calculated
                    txtDiscper.Text = FormatAmt(((Val(txtDiscAmount.Text) / dblGrossValueAfterRateDisc) * 100), DCSApp.Gdecimal)
                End If
            Else
                txtDiscAmount.Text = ""
                If Val(txtDiscper.Text) > 0 Then
                    ' In percentage mode the amount is derived instead. For example, 5% of 1000
                    ' gives 50, and a zero or blank percentage leaves the amount box empty.
                    txtDiscAmount.Text = FormatAmt((dblGrossValueAfterRateDisc * Val(txtDiscper.Text) / 100), DCSApp.Gdecimal)
                End If
            End If

            Dim dblDiscountP As Double = 0
            dblDiscountP = Val(txtDiscAmount.Text) 'BillDisc Amount given
            ' The first pass's net, taxable, non-taxable and tax totals are discarded here so the
            ' second pass can rebuild them after the bill discount.
            dblNetAmount1 = 0
            dblTaxSubTotal2 = 0 : dblTaxSubTotal3 = 0 : dblTaxAmt = 0 : dblTotalNetAmount = 0
            Dim dbladdless As Double = 0
            Dim totDiscAmount As Double = 0, dbltaxableperitem As Double = 0
            dbladdless = ((Val(txtOtherExpense.Text) - Val(txtCashDiscount.Text)) - Val(txtDiscAmount.Text))
            ' Second pass: the same name and code-Tag test selects the rows, and each row's values
            ' are recomputed after its share of the bill discount.
            For col = 0 To dgvItem.Rows.Count - 1
                If Not dgvItem.Item(CItemName, col).Value Is Nothing And Val(dgvItem(CItemCode, col).Tag) > 0 Then
                    dblTaxper = Val(dgvItem.Item(ctaxPer, col).Value.ToString)
                    dblcessper = Val(dgvItem.Item(cCCessPer, col).Value.ToString)
                    dblAddlCessQty = Val(dgvItem.Item(cCCompCessQty, col).Value.ToString)
                    dblFloodCessPer = Val(dgvItem.Item(cFloodCessPer, col).Value.ToString)

                    dgvItem.Item(cBillDisc, col).Value = 0
                    dblGrossAfterCashDisc = Val(dgvItem.Item(cGrossValueAfterRateDiscount, col).Value)
                    If dblGrossValueAfterRateDisc > 0 Then
                        ' The bill discount is shared in proportion to each row's value after item
                        ' discount. For example, a discount of 50, a base of 1000 and a row of 171
                        ' give 8.55. With a zero base every share stays 0.
                        dgvItem.Item(cBillDisc, col).Value = Format(((dblDiscountP / dblGrossValueAfterRateDisc) * dblGrossAfterCashDisc), DCSApp.GBizAmt)
                    End If

                    ' The share comes off the taxable cell for taxed items and off the non-taxable
                    ' cell otherwise. Both cells were written by the first pass, so the result
                    ' depends on the tax mode applied there.
                    If Val(dgvItem.Item(ctaxPer, col).Value.ToString) > 0 Then
                        dbltaxableperitem = Val(dgvItem.Item(ctaxable, col).Value) - Val(dgvItem.Item(cBillDisc, col).Value)
                        dblNonTaxable = 0
                    Else
                        dblNonTaxable = Val(dgvItem.Item(cNonTaxable, col).Value) - Val(dgvItem.Item(cBillDisc, col).Value)
                        dbltaxableperitem = 0
                    End If

                    dgvItem.Item(ctaxable, col).Value = Format(dbltaxableperitem, DCSApp.GBizAmt)
                    dgvItem.Item(cNonTaxable, col).Value = Format(dblNonTaxable, DCSApp.GBizAmt)

                    ' Tax and percentage cess are both charged on the reduced taxable value. For
                    ' example, 162.45 at 18% gives 29.241.
                    dblTaxAmt = Val(dgvItem.Item(ctaxable, col).Value) * Val(dgvItem.Item(ctaxPer, col).Value) / 100
                    dblcessamt = Val(dgvItem.Item(ctaxable, col).Value) * Val(dblcessper) / 100

                    ' The quantity-based cess is cQty times a fixed amount per unit, whatever the
                    ' value. For example, 2 units at 1.5 give 3.
                    dblAddlCessAmt = Val(dgvItem.Item(cQty, col).Value) * Val(dblAddlCessQty)
                    ' Flood cess is computed only in mode 2 when the GST number box is empty.
                    ' Modes 0 and 1 force it to zero.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        If txtGSTNo.Text = "" Then
                            dblFloodCessAmt = Val(dgvItem.Item(ctaxable, col).Value) * Val(dblFloodCessPer) / 100
                        End If
                    Else
                        dblFloodCessAmt = 0
                    End If
                    ' Per-row cess amounts are kept in the Tags of the cess input columns, and
                    ' flood cess gets its own visible column.
                    dgvItem.Item(cCCessPer, col).Tag = Format(dblcessamt, DCSApp.GBizAmt) 'In order to store per item cess value in next grid coloumn
                    dgvItem.Item(cCCompCessQty, col).Tag = Format(dblAddlCessAmt, DCSApp.GBizAmt)
                    dgvItem.Item(cFloodCessAmt, col).Value = Format(dblFloodCessAmt, DCSApp.GBizAmt)

                    ' The accumulator names do not match their contents. dblcesspertotal collects
                    ' flood cess (slot ctax), dblcessper2 collects percentage cess (slot 17), and
                    ' dblcessamttotal collects quantity cess (slot ctaxPer).
                    dblcesspertotal += dblFloodCessAmt
                    dblcessper2 += dblcessamt
                    dblcessamttotal += dblAddlCessAmt

                    ' This mirrors the first pass's mode handling but uses the post-discount
                    ' values. Mode 1 now also writes the tax cell, while mode 0 still blanks
                    ' taxable, tax and GST cells.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        dgvItem.Item(ctaxable, col).Value = 0
                        dgvItem.Item(ctax, col).Value = 0
                        dgvItem.Item(cCGST, col).Value = 0
                        dgvItem.Item(cSGST, col).Value = 0
                        dgvItem.Item(cIGST, col).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        If Val(dgvItem.Item(ctaxPer, col).Value.ToString) > 0 Then
                            dgvItem.Item(ctaxable, col).Value = Format(Val(dgvItem.Item(ctaxable, col).Value), DCSApp.GBizAmt)
                            dgvItem.Item(cNonTaxable, col).Value = 0
                        Else
                            dgvItem.Item(cNonTaxable, col).Value = Format(Val(dgvItem.Item(cNonTaxable, col).Value), DCSApp.GBizAmt)
                            dgvItem.Item(ctaxable, col).Value = 0
                        End If
                        dgvItem.Item(ctax, col).Value = Format(dblTaxAmt, DCSApp.GBizAmt)
                        dgvItem.Item(cCGST, col).Value = 0
                        dgvItem.Item(cSGST, col).Value = 0
                        dgvItem.Item(cIGST, col).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        dgvItem.Item(ctax, col).Value = Format(dblTaxAmt, DCSApp.GBizAmt)
                        If Val(dgvItem.Item(ctaxPer, col).Value.ToString) > 0 Then
                            dgvItem.Item(ctaxable, col).Value = Format(Val(dgvItem.Item(ctaxable, col).Value), DCSApp.GBizAmt)
                            dgvItem.Item(cNonTaxable, col).Value = 0
                        Else
                            dgvItem.Item(cNonTaxable, col).Value = Format(Val(dgvItem.Item(cNonTaxable, col).Value), DCSApp.GBizAmt)
                            dgvItem.Item(ctaxable, col).Value = 0
                        End If
                        If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                            dgvItem.Item(cCGST, col).Value = 0
                            dgvItem.Item(cSGST, col).Value = 0
                            dgvItem.Item(cIGST, col).Value = Format(dblTaxAmt, DCSApp.GBizAmt)
                        Else
                            dgvItem.Item(cCGST, col).Value = Format(dblTaxAmt * 0.5, DCSApp.GBizAmt)
                            dgvItem.Item(cSGST, col).Value = Format(dblTaxAmt * 0.5, DCSApp.GBizAmt)
                            dgvItem.Item(cIGST, col).Value = 0
                        End If
                    End If

                    ' The GST totals are summed from the cells just formatted, so slots 13–15
                    ' agree with the rounded figures shown per row.
                    dblIGSTAmount += Val(dgvItem.Item(cIGST, col).Value)
                    dblSGSTAmount += Val(dgvItem.Item(cSGST, col).Value)
                    dblCGSTAmount += Val(dgvItem.Item(cCGST, col).Value)

                    dblTotalNetAmount += FormatAmt(dblTaxAmt, "")
                    dblTaxSubTotal2 += Val(dgvItem.Item(ctaxable, col).Value)
                    dblTaxSubTotal3 += Val(dgvItem.Item(cNonTaxable, col).Value)
                    ' The row net is taxable plus non-taxable plus tax plus all three cesses. For
                    ' example, 162.45 + 29.24 + 0 + 0 + 0 gives 191.69.
                    dgvItem.Item(cNetAmount, col).Value = Format(Val(dgvItem.Item(ctaxable, col).Value) + Val(dgvItem.Item(cNonTaxable, col).Value) + Val(dgvItem.Item(ctax, col).Value) + Val(dblcessamt) + Val(dblFloodCessAmt) + Val(dblAddlCessAmt), DCSApp.GBizAmt)

                    dblNetAmount1 = Val(dblNetAmount1) + Val(dgvItem.Item(cNetAmount, col).Value)

                    dblFreeQty = Val(dgvItem.Item(cQty, col).Value.ToString)

                    ' Free goods are valued at the row's pre-tax price per billed unit. For
                    ' example, (191.69 − 29.24) / 2 × 1 free gives 81.225.
                    If Val(dgvItem.Item(cFree, col).Value) > 0 Then
                        Dim dblPerItemPriceRtnDisc As Double = 0
                        dblPerItemPriceRtnDisc = (Val(dgvItem.Item(cNetAmount, col).Value.ToString) - Val(dgvItem.Item(ctax, col).Value.ToString)) / dblFreeQty
                        dblGVTaxAmt += dblPerItemPriceRtnDisc * Val(dgvItem.Item(cFree, col).Value)
                    End If
                    ' Every money cell is re-formatted to GBizAmt. The taxable and tax Tags keep
                    ' the same formatted copies for code that reads Tags rather than Values.
                    dgvItem.Item(cDiscAmount, col).Value = Format(Val(dgvItem.Item(cDiscAmount, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cBillDisc, col).Value = Format(Val(dgvItem.Item(cBillDisc, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(ctaxable, col).Tag = Format(Val(dgvItem.Item(ctaxable, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(ctaxable, col).Value = Format(Val(dgvItem.Item(ctaxable, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(ctax, col).Tag = Format(Val(dgvItem.Item(ctax, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(ctax, col).Value = Format(Val(dgvItem.Item(ctax, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cIGST, col).Value = Format(Val(dgvItem.Item(cIGST, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cSGST, col).Value = Format(Val(dgvItem.Item(cSGST, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cCGST, col).Value = Format(Val(dgvItem.Item(cCGST, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cNetAmount, col).Value = Format(Val(dgvItem.Item(cNetAmount, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cNetAmount, col).Value = Format(Val(dgvItem.Item(cNetAmount, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cGrossValueAfterRateDiscount, col).Value = Format(Val(dgvItem.Item(cGrossValueAfterRateDiscount, col).Value), DCSApp.GBizAmt)
                    dgvItem.Item(cNonTaxable, col).Value = Format(Val(dgvItem.Item(cNonTaxable, col).Value), DCSApp.GBizAmt)
                End If


            Next


            ' Slot map: 1 is qty plus free, 4 is line value, 5 is value after rate discount, 6 is
            ' rate discount, 9 is item discount, 10 and 11 are taxable and non-taxable, 12 and 16
            ' are tax, and 13–15 are CGST, SGST and IGST.
            dgv.SetValue(cIGST, FormatAmt(Val(Val(dblNetAmount1)), DCSApp.Gdecimal))
            dgv.SetValue(4, FormatAmt(Val(dblTotalSalesAmt), DCSApp.Gdecimal))
            dgv.SetValue(5, FormatAmt(Val(dblTotalRateDiscount), DCSApp.Gdecimal))
            dgv.SetValue(6, FormatAmt(Val(dblDiscount1), DCSApp.Gdecimal))
            dgv.SetValue(9, FormatAmt(Val(dblAddlessBalance), DCSApp.Gdecimal))
            dgv.SetValue(10, FormatAmt(Val(dblTaxSubTotal2), DCSApp.Gdecimal))
            dgv.SetValue(11, FormatAmt(Val(dblTaxSubTotal3), DCSApp.Gdecimal))
            dgv.SetValue(12, FormatAmt(Val(dblTotalNetAmount), DCSApp.Gdecimal))
            dgv.SetValue(16, FormatAmt(Val(dblTotalNetAmount), DCSApp.Gdecimal))
            dgv.SetValue(13, FormatAmt(Val(dblCGSTAmount), DCSApp.Gdecimal))
            dgv.SetValue(14, FormatAmt(Val(dblSGSTAmount), DCSApp.Gdecimal))
            dgv.SetValue(15, FormatAmt(Val(dblIGSTAmount), DCSApp.Gdecimal))
            dgv.SetValue(17, FormatAmt(Val(dblcessper2), DCSApp.Gdecimal))
            dgv.SetValue(ctaxPer, FormatAmt(Val(dblcessamttotal), DCSApp.Gdecimal))

            dgv.SetValue(ctax, FormatAmt(Val(dblcesspertotal), DCSApp.Gdecimal))
            dgv.SetValue(cIGST, FormatAmt(Val(Val(dblNetAmount1)), DCSApp.Gdecimal))
            dgv.SetValue(1, FormatAmt(Val(Val(dblTotalQty)), DCSApp.Gdecimal))
            dgv.SetValue(cRateinclusive, FormatAmt(Val(Val(dblTotalNetFreeQty)), DCSApp.Gdecimal))

            Dim TotalBillAmount As Double
            ' The bill discount is already inside the net through each row's share, so only the
            ' cash discount and other expense are applied here.
            TotalBillAmount = FormatAmt(Val(dblNetAmount1) - Val(0) - Val(txtCashDiscount.Text) + Val(txtOtherExpense.Text), "")
            lblBalance.Text = TotalBillAmount
            ' Mode 0 skips round-off. Mode 4 adds whatever is typed in the round-off box, and any
            ' other mode asks RoundOffAmount for the rounded total and stores the difference. If
            ' it returned 1235 for 1234.56, the box would show 0.44.
            If mytrans.IntRoundOffMode > 0 Then
                '.......Newly Added
                If mytrans.IntRoundOffMode <> 4 Then
                    Dim DblRoundedValue As Double = 0
                    DblRoundedValue = RoundOffAmount(TotalBillAmount, mytrans.IntRoundOffMode, mytrans.DBLRoundOffBlock, 2)
                    txtRoundOff.Text = FormatAmt(DblRoundedValue - Val(lblBalance.Text), "")
                    lblBalance.Text = DblRoundedValue
                Else
                    lblBalance.Text = TotalBillAmount + Val(txtRoundOff.Text)
                End If
            End If
            ' The balance is normalised through FormatAmt. The GSTR1 class below therefore tests
            ' the rounded balance.
            lblBalance.Text = FormatAmt(Val(lblBalance.Text), "")
            ' A GST number of five or more characters makes the bill B2B. Otherwise, interstate
            ' bills over 250000 are B2CL, judged on the balance just computed.
            If Val(Len(txtGSTNo.Text)) >= 5 Then
                dgv.SetValue(cSGST, "GSTR1 B2B")
            ElseIf dgv.GetValue(cCGST) = "INTERSTATE" And Val(lblBalance.Text) > 250000 Then
                dgv.SetValue(cSGST, "GSTR1 B2CL")
            Else
                dgv.SetValue(cSGST, "GSTR1 B2CS")
            End If
            ' The second screen only shows the bill when there is something to pay, otherwise it
            ' stays cleared.
            If mytrans.blnShowSecondScreen Then
                If Val(lblBalance.Text) > 0 Then
                    Call ShowSecondScreen("BILL")
                End If
            End If

            Dim dblBalanceDiscount As Double = 0, dblBilledValueAfterDisc As Double = 0
            Dim dblNetAmountAfterDiscount As Double = 0
            Dim dblTaxableAfterDiscount As Double = 0
            ' This is the net adjustment still to be spread over unit costs: other expense minus
            ' cash discount plus round-off.
            dblBalanceDiscount = Val(txtOtherExpense.Text) - Val(txtCashDiscount.Text) + Val(txtRoundOff.Text)
            ' Last pass: for each item row it works out an effective cost per unit into cCrate and
            ' the savings against MRP. This pass tests the name Tag but not the code Tag.
            For col = 0 To dgvItem.Rows.Count - 1
                If Not dgvItem.Item(CItemName, col).Value Is Nothing Then
                    If Val(dgvItem.Item(CItemName, col).Tag.ToString) > 0 Then
                        If IsDBNull(dgvItem.Item(cQty, col).Value) Then dgvItem.Item(cQty, col).Value = 0
                        If IsDBNull(dgvItem.Item(cFree, col).Value) Then dgvItem.Item(cFree, col).Value = 0
                        If IsDBNull(dgvItem.Item(cQty, col).Value) Then dgvItem.Item(cQty, col).Value = 0

                        dblTaxableAfterDiscount = Val(dgvItem.Item(ctaxable, col).Value) + Val(dgvItem.Item(cNonTaxable, col).Value)
                        dblNetAmountAfterDiscount = 0
                        dblBilledValueAfterDisc = 0

                        Dim dblTotalItemQty As Double = 0
                        dblTotalItemQty = Val(dgvItem.Item(cQty, col).Value) + Val(dgvItem.Item(cFree, col).Value)
                        If Val(dgvItem.Item(cQty, col).Value) > 0 Then
                            ' The share is divided by the column 7 quantity, so the guard above
                            ' tests column 7. For example, a balance of 10, bill
                            ' base 1000, row 400 and quantity 4 gives 1 per unit.
                            dblBilledValueAfterDisc = dblBalanceDiscount / (dblTaxSubTotal2 + dblTaxSubTotal3) * dblTaxableAfterDiscount / Val(dgvItem.Item(cQty, col).Value)
                        End If
                        If dblTaxableAfterDiscount > 0 Then
                            ' The base unit cost spreads the row's taxable plus non-taxable value
                            ' over billed and free units together. For example, 400 over 4 + 1
                            ' gives 80, and adding the 1 per unit from the adjustment share gives
                            ' 81.
                            dblNetAmountAfterDiscount = dblTaxableAfterDiscount / (Val(dgvItem.Item(cQty, col).Value) + Val(dgvItem.Item(cFree, col).Value))
                        End If
                        dblNetAmountAfterDiscount += dblBilledValueAfterDisc
                        dgvItem.Item(cCrate, col).Value = dblNetAmountAfterDiscount

                        Dim dblItemDiscount As Double = 0
                        ' Savings are counted only when MRP exceeds the rate, over billed and free
                        ' units. For example, MRP 120, rate 100 and 5 units give 100.
                        If Val(dgvItem.Item(cMRP, col).Value) > Val(dgvItem.Item(cRate, col).Value) Then
                            dblItemDiscount = Val(dgvItem.Item(cMRP, col).Value) * dblTotalItemQty - Val(dgvItem.Item(cRate, col).Value) * dblTotalItemQty
                        End If
                        If dblTotalItemQty > 0 Then
                            totDiscAmount += dblItemDiscount
                        End If
                    End If
                End If
            Next


            ' Total savings add the MRP savings, item discount box, bill discount and cash
            ' discount, minus other expense. The result goes to the cNetAmount slot.
            totDiscAmount = totDiscAmount + Val(txtItemDiscAmount.Text) + Val(txtDiscAmount.Text) + Val(txtCashDiscount.Text) - Val(txtOtherExpense.Text)
            dgv.SetValue(cNetAmount, FormatAmt(Val(Val(totDiscAmount)), DCSApp.Gdecimal))
            ' A balance above 1,000,000,000 triggers a tray notice and is replaced by "000". The
            ' grid and the other labels keep their computed values.
            If Val(lblBalance.Text) > 1000000000 Then
                NotifyIcon("Sales Value Calculation", "Software is unable to calculate higher values than 100000000. Kindly limit the values or correct if given by mistake", 5000)
                lblBalance.Text = "000"
            End If
            ' The summary labels are copied from dgv slots 4, 10, 12 and cIGST, so they always
            ' show the values just published there.
            lblGross.Text = dgv.GetValue(4)
            lbltaxable.Text = dgv.GetValue(10)
            lbltax.Text = dgv.GetValue(12)
            lblNet.Text = dgv.GetValue(cIGST)
            ' The payable amount after returns subtracts the return amount and the gift-voucher
            ' discount box from the rounded balance.
            lblBalanceAfterReturn.Text = Format(Val(lblBalance.Text) - Val(lblReturnAmount.Text) - Val(txtGvDiscount.Text), DCSApp.GBizAmt)
            Call WriteToPoleDisplay(StrLastAddeddItemForPOleDisplay, lblBalance.Text)
            ' The window title is rebuilt on every recalculation from the voucher type, edit or
            ' new mode, voucher number, party and counter. mecaption mirrors it.
            Me.Text = mytrans.MVchType & " .............. [" & IIf(mytrans.BlnEditMode, "Edit Mode", "New Mode") & "] ................VchNo : " & txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString & "............Party : " & txtpartySearch.Text & " " & DCSApp.counterDet
            mecaption.Text = Text
        Catch ex As Exception
            ' Any exception stops the remaining steps, but cells and slots already written keep
            ' their new values, so the grid can be left partly recalculated.
            MsgBox("you are trying to enter a wrong value in wrong cell. please close and reopen the window." & ex.Message, vbInformation)
        End Try
    End Sub

End Class
