' Recalculates the repacking grid's row amounts and the summary totals in dgv and lblBalance. A
' first pass over DGVItem works out, for each row with a positive item-name Tag, its quantity,
' exclusive rate and gross amount. It then splits that amount into taxable or exempt according to
' the ctaxPer percentage and the selected tax mode. A second pass reads those stored cells back,
' adds tax, a percentage cess and a per-quantity amount, writes each row's net amount and builds
' the totals shown in dgv. A last pass writes each row's amount per unit into cCrate. The second
' pass depends on the first having already written cGrossValueAfterRateDiscount, ctaxable and
' cNonTaxable.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Sub CALCTOTAL()
        Try
            ' The summary cells are reset to placeholder text first, so an exception caught below
            ' leaves these placeholders rather than older totals; cells 4 and 19 are never
            ' refilled and always keep them.
            dgv.SetValue(1, "00")
            dgv.SetValue(4, "00.00")
            dgv.SetValue(7, "0.00")
            dgv.SetValue(10, "0.00")
            dgv.SetValue(13, "0.00")
            dgv.SetValue(16, "0.00")
            dgv.SetValue(19, "0.00")
            dgv.SetValue(22, "0.00")
            dgv.SetValue(25, "0.00")
            dgv.SetValue(28, "0.00")
            dgv.SetValue(31, "0.00")


            Dim tot_qty As Double = 0.0
            Dim totfree As Double = 0
            Dim RatePerQty As Double = 0.0
            Dim TotalSchAmount As Double = 0
            Dim IntotalAmount As Double = 0
            Dim taxpercval1 As Double = 0
            Dim TotaltaxValue As Double = 0
            Dim netAmount As Double
            Dim totalSGSTTaxAmount As Double = 0
            Dim totalIGSTTaxAmount As Double = 0
            Dim totalInclusiveBillAmount As Double = 0
            Dim rowDisPerc As Double = 0.0
            Dim rowSchPerc As Double = 0.0
            Dim RateWithoutSchemeDiscount As Double = 0
            Dim RateWithoutGridDiscount As Double = 0
            Dim amountWithoutGridDiscount As Double = 0
            Dim amountWithoutSchemeDiscount As Double = 0
            Dim rowAmountWithoutSchemeDiscount As Double = 0
            Dim totalRateWithoutGridDiscount As Double = 0
            Dim totalAmountWithoutGridDiscount As Double = 0
            Dim totalAmountWithoutSchemeDiscount As Double = 0
            Dim rowDisRs As Double = 0.0
            Dim rowSchRs As Double = 0.0
            Dim rowSchAmt As Double = 0
            Dim totalRowSchAmount As Double = 0
            Dim rowTxPerc As Double = 0
            Dim rowTaxableAmount As Double = 0
            Dim rowNonTaxableVal As Double = 0

            totalInclusiveBillAmount = dblInetamount
            For i As Integer = 0 To DGVItem.Rows.Count - 1
                If Not (DGVItem.Item(CItemName, i).Value Is Nothing) Then
                    ' Only rows whose item-name Tag parses to a positive number are recalculated
                    ' in this pass; a Tag of Nothing throws on ToString and ends the whole
                    ' calculation in the catch block.
                    If Val(DGVItem.Item(CItemName, i).Tag.ToString) > 0 Then
                        If IsDBNull(DGVItem.Item(cQty, i).Value) Then DGVItem.Item(cQty, i).Value = 0
                        ' For parent voucher type 41 the quantity is replaced by entered minus
                        ' stock, e.g. entered 12 and stock 5 gives 7; nothing stops the result
                        ' from going negative.
                        If (MParentVchTypeID = 41) Then
                            DGVItem.Item(cQty, i).Value = Val(DGVItem.Item(cEnteredQty, i).Value) - Val(DGVItem.Item(cStockQty, i).Value)
                        End If
                        RatePerQty = Val(DGVItem.Item(cRate, i).Value.ToString)

                        ' Val turns text that does not start with a number into 0, so such a
                        ' quantity or rate gives a zero amount rather than an error.
                        tot_qty = Val(DGVItem.Item(cQty, i).Value.ToString)

                        ' IntotalAmount sums quantities, not money; it ends up in summary cell 1.
                        IntotalAmount = IntotalAmount + tot_qty
                        ' The serial number follows the grid row index, so a skipped row leaves a
                        ' gap in the numbering.
                        DGVItem.Item(CSlNo, i).Value = i + 1
                        RateWithoutSchemeDiscount = RatePerQty
                        rowSchPerc = Val(DGVItem.Item(ctaxPer, i).Value.ToString)
                        rowDisPerc = Val(DGVItem.Item(cCCessPer, i).Value.ToString)
                        rowSchRs = Val(DGVItem.Item(cCCompCessQty, i).Value.ToString)
                        ' A rate flagged inclusive, by "YES" in any letter case or by 1, is
                        ' converted with the sum of the ctaxPer and cCCessPer percentages; any
                        ' other flag keeps the rate as entered.
                        If DGVItem.Item(cRateinclusive, i).Value.ToString.ToUpper = "YES" Or Val(DGVItem.Item(cRateinclusive, i).Value.ToString) = 1 Then
                            RateWithoutGridDiscount = GetRateExclusive(Val(RateWithoutSchemeDiscount), Val(rowDisPerc + rowSchPerc), 0, 0, 0, 0)
                        Else
                            RateWithoutGridDiscount = Val(RateWithoutSchemeDiscount)

                        End If

                        ' With an exclusive rate of 100 and quantity 10 this gives 1000, and the
                        ' following steps carry the same figure into cGrossValueAfterRateDiscount
                        ' and the taxable base, since nothing is subtracted between them.
                        amountWithoutGridDiscount = RateWithoutGridDiscount * tot_qty

                        DGVItem.Item(cGrossAmt, i).Value = amountWithoutGridDiscount
                        totalAmountWithoutGridDiscount += amountWithoutGridDiscount

                        amountWithoutSchemeDiscount = tot_qty * RateWithoutGridDiscount
                        DGVItem.Item(cGrossValueAfterRateDiscount, i).Value = amountWithoutSchemeDiscount
                        totalRateWithoutGridDiscount += Val(amountWithoutSchemeDiscount)
                        rowAmountWithoutSchemeDiscount = amountWithoutSchemeDiscount
                        totalAmountWithoutSchemeDiscount += rowAmountWithoutSchemeDiscount


                        rowTaxableAmount = rowAmountWithoutSchemeDiscount
                        DGVItem.Item(cGrossValueAfterRateDiscount, i).Value = rowTaxableAmount
                        ' A positive ctaxPer makes the row taxable: with 18 percent on a base of
                        ' 1000 the row tax is 180. Otherwise the whole base is treated as exempt.
                        If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then 'sch percent
                            rowNonTaxableVal = 0
                            rowTxPerc = rowTaxableAmount * Val(Val(DGVItem.Item(ctaxPer, i).Value.ToString)) / 100
                            TotalSchAmount += rowTaxableAmount
                        Else
                            rowTxPerc = 0
                            rowNonTaxableVal = rowTaxableAmount
                            totalIGSTTaxAmount += rowTaxableAmount
                        End If

                        ' Tax mode 0 puts the row's whole base in cNonTaxable with zero tax cells,
                        ' whatever its percentage. Modes 1 and 2 split the base by ctaxPer. Only
                        ' mode 2 writes the tax into ctax and cGSTTaxPer and keeps the percentage
                        ' in the cGSTTaxPer Tag.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                            DGVItem.Item(ctaxable, i).Value = 0 'tax mode exec
                            DGVItem.Item(cNonTaxable, i).Value = rowTaxableAmount
                            DGVItem.Item(ctax, i).Value = 0 ' cgst amt = 0
                            DGVItem.Item(cGSTTaxPer, i).Value = 0
                            DGVItem.Item(cGSTTaxPer, i).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then 'tax mode on net amount

                            If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then
                                DGVItem.Item(ctaxable, i).Value = rowTaxableAmount 'tax Appl on qty×rate - grid discount(Net Amount)
                                DGVItem.Item(cNonTaxable, i).Value = 0
                            Else
                                DGVItem.Item(cNonTaxable, i).Value = rowTaxableAmount 'tax Appl on qty×rate - grid discount(Net Amount)
                                DGVItem.Item(ctaxable, i).Value = 0
                            End If

                            DGVItem.Item(cGSTTaxPer, i).Value = 0
                            DGVItem.Item(cGSTTaxPer, i).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then 'tax Appl on qty×rate - grid discount(taxable Amount+tax)
                            If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then
                                DGVItem.Item(ctaxable, i).Value = rowTaxableAmount 'tax Appl on qty×rate - grid discount(Net Amount)
                                DGVItem.Item(cNonTaxable, i).Value = 0

                            Else
                                DGVItem.Item(cNonTaxable, i).Value = rowTaxableAmount
                                DGVItem.Item(ctaxable, i).Value = 0
                            End If

                            DGVItem.Item(ctax, i).Value = rowTxPerc 'cgst = rateperqty*num of tax/100 (Same rate)
                            DGVItem.Item(cGSTTaxPer, i).Value = rowTxPerc 'igst = rateperqty*num of tax/100 (Same rate)
                            DGVItem.Item(cGSTTaxPer, i).Tag = Val(DGVItem.Item(ctaxPer, i).Value.ToString)


                        End If


                        totalSGSTTaxAmount += rowTxPerc
                        ' This net includes the computed tax even in mode 0, but the second pass
                        ' overwrites cNetAmount, so the value here is provisional.
                        DGVItem.Item(cNetAmount, i).Value = rowTaxableAmount + rowTxPerc


                        totalInclusiveBillAmount = Val(totalInclusiveBillAmount) + DGVItem.Item(cNetAmount, i).Value
                    End If

                End If
            Next


            ' The first pass's money totals, including the dblInetamount seed, are dropped here
            ' and rebuilt from the stored cells; the gross and quantity totals keep their
            ' first-pass values.
            totalInclusiveBillAmount = 0
            TotalSchAmount = 0
            totalIGSTTaxAmount = 0
            rowTxPerc = 0
            totalSGSTTaxAmount = 0


            Dim rowTaxableVal As Double = 0

            ' Unlike the first pass, this loop does not check the item-name Tag, so every row with
            ' an item name contributes whatever its cells already hold.
            For i As Integer = 0 To DGVItem.Rows.Count - 1
                If Not DGVItem.Item(CItemName, i).Value Is Nothing Then

                    rowSchPerc = Val(DGVItem.Item(ctaxPer, i).Value.ToString)
                    rowDisPerc = Val(DGVItem.Item(cCCessPer, i).Value.ToString)
                    rowSchRs = Val(DGVItem.Item(cCCompCessQty, i).Value.ToString)
                    rowAmountWithoutSchemeDiscount = Val(DGVItem.Item(cGrossValueAfterRateDiscount, i).Value)

                    ' Each row keeps either a taxable amount (column 13) or an exempt amount
                    ' (column 23), never both. Column 14 > 0 outside tax mode 0 decides which.
                    If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 And cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) <> 0 Then
                        rowTaxableVal = Val(DGVItem.Item(ctaxable, i).Value)
                        rowNonTaxableVal = 0
                    Else
                        rowNonTaxableVal = Val(DGVItem.Item(cNonTaxable, i).Value)
                        rowTaxableVal = 0
                    End If

                    DGVItem.Item(ctaxable, i).Value = rowTaxableVal
                    DGVItem.Item(cNonTaxable, i).Value = rowNonTaxableVal

                    ' In mode 0 the taxable cell has just been set to 0, so the tax and the
                    ' percentage cess come out 0 as well; the per-quantity amount does not depend
                    ' on the mode.
                    rowTxPerc = Val(DGVItem.Item(ctaxable, i).Value) * Val(DGVItem.Item(ctaxPer, i).Value) / 100
                    ' The cCCessPer percentage applies to the taxable amount, while cCCompCessQty
                    ' is multiplied by the quantity: with taxable 1000, 1 percent, and quantity 10
                    ' at 2 each, these give 10 and 20.
                    rowDisRs = Val(DGVItem.Item(ctaxable, i).Value) * Val(rowDisPerc) / 100
                    rowSchAmt = Val(DGVItem.Item(cQty, i).Value) * Val(rowSchRs)

                    ' The computed amounts are stored in the Tags of their percentage cells, so
                    ' the Values keep the entered rates.
                    DGVItem.Item(cCCessPer, i).Tag = rowDisRs
                    DGVItem.Item(cCCompCessQty, i).Tag = rowSchAmt

                    taxpercval1 += rowDisRs
                    totalRowSchAmount += rowSchAmt

                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then

                        DGVItem.Item(ctaxable, i).Value = 0
                        DGVItem.Item(ctax, i).Value = 0
                        DGVItem.Item(cGSTTaxPer, i).Value = 0

                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then 'tax mode on net amount
                        If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then
                            DGVItem.Item(ctaxable, i).Value = Val(DGVItem.Item(ctaxable, i).Value)
                            DGVItem.Item(cNonTaxable, i).Value = 0
                        Else
                            DGVItem.Item(cNonTaxable, i).Value = Val(DGVItem.Item(cNonTaxable, i).Value)
                            DGVItem.Item(ctaxable, i).Value = 0
                        End If

                        ' Mode 1 shows the tax only in ctax and clears cGSTTaxPer, while mode 2
                        ' fills both with the same amount.
                        DGVItem.Item(ctax, i).Value = rowTxPerc 'cgst = rateperqty*num of tax/100 (Same rate)
                        DGVItem.Item(cGSTTaxPer, i).Value = 0

                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then 'tax Appl on qty×rate - grid discount(taxable Amount+tax)
                        DGVItem.Item(ctax, i).Value = rowTxPerc 'cgst = rateperqty*num of tax/100 (Same rate)
                        If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then
                            DGVItem.Item(ctaxable, i).Value = Val(DGVItem.Item(ctaxable, i).Value)
                            DGVItem.Item(cNonTaxable, i).Value = 0
                        Else
                            DGVItem.Item(cNonTaxable, i).Value = Val(DGVItem.Item(cNonTaxable, i).Value)
                            DGVItem.Item(ctaxable, i).Value = 0
                        End If
                        DGVItem.Item(cGSTTaxPer, i).Value = rowTxPerc
                    End If

                    TotaltaxValue += Val(DGVItem.Item(cGSTTaxPer, i).Value)
                    totalSGSTTaxAmount += rowTxPerc
                    TotalSchAmount += Val(DGVItem.Item(ctaxable, i).Value)
                    totalIGSTTaxAmount += Val(DGVItem.Item(cNonTaxable, i).Value)
                    ' Net is taxable plus exempt plus tax plus both cess amounts. Continuing the
                    ' example gives 1000 + 0 + 180 + 10 + 20 = 1210, and the base is counted once
                    ' because one of taxable or exempt was zeroed above.
                    DGVItem.Item(cNetAmount, i).Value = FormatAmt(Val(DGVItem.Item(ctaxable, i).Value) + Val(DGVItem.Item(cNonTaxable, i).Value) + Val(DGVItem.Item(ctax, i).Value) + Val(rowDisRs) + Val(rowSchAmt), "")

                    totalInclusiveBillAmount = Val(totalInclusiveBillAmount) + Val(DGVItem.Item(cNetAmount, i).Value)


                    tot_qty = Val(DGVItem.Item(cQty, i).Value.ToString)
                End If

            Next

            ' Cell 31 receives the bill total here and again, with the same value, after the other
            ' summary cells.
            dgv.SetValue(31, FormatAmt(Val(Val(totalInclusiveBillAmount)), DCSApp.Gdecimal))

            ' Summary layout: 7 is gross, 10 taxable, 13 exempt, 16 and 22 both the tax total, 25
            ' the percentage cess, 28 the per-quantity amount and 1 the total quantity.
            dgv.SetValue(7, FormatAmt(Val(totalAmountWithoutGridDiscount), DCSApp.Gdecimal))
            dgv.SetValue(10, FormatAmt(Val(TotalSchAmount), DCSApp.Gdecimal))
            dgv.SetValue(13, FormatAmt(Val(totalIGSTTaxAmount), DCSApp.Gdecimal))
            dgv.SetValue(16, FormatAmt(Val(totalSGSTTaxAmount), DCSApp.Gdecimal))
            dgv.SetValue(22, FormatAmt(Val(totalSGSTTaxAmount), DCSApp.Gdecimal))
            dgv.SetValue(25, FormatAmt(Val(taxpercval1), DCSApp.Gdecimal))
            dgv.SetValue(28, FormatAmt(Val(totalRowSchAmount), DCSApp.Gdecimal))
            dgv.SetValue(31, FormatAmt(Val(Val(totalInclusiveBillAmount)), DCSApp.Gdecimal))
            dgv.SetValue(1, FormatAmt(Val(Val(IntotalAmount)), DCSApp.Gdecimal))


            ' Subtracting 0 leaves the bill total unchanged; the label is then reformatted with
            ' the DCSApp.GBizAmt setting.
            netAmount = FormatAmt(Val(totalInclusiveBillAmount) - Val(0), "")
            lblBalance.Text = netAmount
            lblBalance.Text = FormatAmt(Val(lblBalance.Text), DCSApp.GBizAmt)

            mytrans.blnShowSecondScreen = True


            Dim tottaxableAmount As Double = 0
            Dim ratebeforescheme As Double = 0
            Dim rateaftrscheme As Double
            Dim transagstqun As Double
            ' This pass visits every row, including those without an item name, and derives a
            ' per-unit rate from the stored taxable and exempt cells.
            For i As Integer = 0 To DGVItem.Rows.Count - 1
                tottaxableAmount = Val(DGVItem.Item(ctaxable, i).Value) + Val(DGVItem.Item(cNonTaxable, i).Value)
                ratebeforescheme = 0

                rateaftrscheme = 0
                transagstqun = Val(DGVItem.Item(cQty, i).Value)
                ' The per-unit rate is the row base over its quantity, e.g. 1000 over 10 gives 100
                ' in cCrate; a row whose base is not positive gets 0.
                If tottaxableAmount > 0 Then ratebeforescheme = tottaxableAmount / Val(DGVItem.Item(cQty, i).Value)


                ratebeforescheme = ratebeforescheme + rateaftrscheme
                DGVItem.Item(cCrate, i).Value = ratebeforescheme


                Dim TotExclusiveAmount As Double = Val(DGVItem.Item(cMRP, i).Value) * transagstqun - Val(DGVItem.Item(cRate, i).Value) * transagstqun

            Next


            ' A balance above 1,000,000,000 triggers a tray notice and the label shows "000",
            ' while the summary cells keep the computed figures.
            If Val(lblBalance.Text) > 1000000000.0 Then
                NotifyIcon("Sales Value Calculation", "Software is unable to calculate higher values than 100000000. Kindly limit the values or correct if given by mistake", 5000)
                lblBalance.Text = "000"
            End If
        Catch ex As Exception
            ' Any exception, such as a cell Value of Nothing reaching ToString, stops the
            ' calculation and shows its message; cells already written keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub
End Class
