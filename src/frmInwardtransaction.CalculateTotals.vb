' Recomputes the line values, taxes, totals and derived rates of the inward transaction item grid
' DGVItem, and writes the summary figures into dgv, the totals row that is read and written by
' index. CALCTOTAL makes three passes over the rows. The first prices each line after rate and
' line discounts and sets its tax split. The second spreads the bill discount, recomputes tax and
' cess and builds the closing value. The third spreads expenses into per-unit cost rates and
' optional sales rates. Between passes it settles the bill discount, round-off, GSTR1 category and
' commission, and later passes read cells written by earlier ones, so the passes must stay in this
' order.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads quantities, rates, discounts, tax and cess percents from the grid and form fields,
    ''' then rewrites each row's computed cells as formatted text. It leaves lblBalance,
    ''' txtRoundOff, the discount boxes, the summary row and the caption consistent with those
    ''' cells. Any exception is caught at the end and shown in a message box, so an error part-way
    ''' leaves the cells updated up to that point.
    ''' </summary>
    Private Sub CALCTOTAL()
        Try
            ' Clears the summary cells this method fills, so a column not reached below keeps a
            ' zero placeholder. Columns 3, 7 and 8 are only reset here, and column 2 is set again
            ' only by the commission branch.
            dgv.SetValue(1, "00")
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
            dgv.SetValue(19, "0.00")
            dgv.SetValue(18, "0.00")
            dgv.SetValue(20, "0.00")
            ' cSRate3Per, cSRate4Per and cSRate5Per in the totals row are reused for the GSTR1
            ' category, the price deviation total and the quantity-times-MRP total, all set
            ' further down.
            dgv.SetValue(cSRate3Per, "B2CS")
            dgv.SetValue(cSRate4Per, "00.00")
            dgv.SetValue(cSRate5Per, "00.00")

            ' With no state chosen the first entry is selected, so the ItemData lookup below
            ' always has a valid index.
            If cmbStateCode.SelectedIndex < 0 Then cmbStateCode.SelectedIndex = 0

            ' The selected state is compared with DCSApp.stateID. The resulting INTRASTATE or
            ' INTERSTATE text in cSRate3 later decides between an IGST split and a CGST/SGST
            ' split, and it also feeds the B2CL test.
            If DCSApp.stateID = cmbStateCode.ItemData(cmbStateCode.SelectedIndex) Then
                dgv.SetValue(cSRate3, "INTRASTATE")
            Else
                dgv.SetValue(cSRate3, "INTERSTATE")
            End If


            Dim mrate As Double = 0
            Dim mdisper As Double = 0
            Dim mdisamt As Double = 0
            Dim mdisamt1 As Double = 0
            Dim mdisinc As Double = 0
            Dim mdisexc As Double = 0
            Dim mQty1 As Double = 0
            Dim mivalue As Double = 0
            Dim mgnamount As Double = 0
            Dim minetaxval As Double = 0
            Dim minetaxamount As Double = 0
            Dim mcommqty As Double = 0
            Dim mNettotal As Double = 0
            Dim mGrossTotal As Double = 0
            Dim newval As Double = 0
            Dim mnontaxable As Double = 0
            Dim mtax As Double = 0
            Dim mTotalTax As Double = 0
            Dim mcessamount As Double = 0
            Dim mFloodCessAmt As Double = 0
            Dim mCompCessAmt As Double = 0
            Dim mTotalCess As Double = 0
            Dim mTotalCompCess As Double = 0
            Dim mTotalFloodCess As Double = 0
            Dim mComIGst As Double = 0
            Dim mComSGst As Double = 0
            Dim mComCGst As Double = 0
            Dim mTaxableval As Double = 0
            Dim mNonTaxableval As Double = 0
            Dim mtaxper As Double = 0
            Dim CCess As Double = 0
            Dim Addcess As Double = 0
            Dim QCess As Double = 0
            Dim mItemDiscTotal As Double = 0
            Dim mClval As Double = 0
            Dim mQty2 As Double = 0
            Dim bQty As Double = 0
            Dim mBillDiscAmt As Double
            Dim mPieces As Double
            Dim i As Integer

            ' mClval is only a running figure in this pass. It is reset to 0 before the second
            ' pass, which builds the closing value used for the balance.
            mClval = dblInetamount
            For i = 0 To DGVItem.Rows.Count - 1
                If DGVItem(CItemName, i).Value Is Nothing = False Then
                    ' A row is priced in this pass and the third pass only if it has an item name
                    ' and a positive numeric Tag on that cell; the second pass checks the name
                    ' only.
                    If Val(DGVItem(CItemName, i).Tag.ToString) > 0 Then


                        ' DBNull quantity and free cells are turned into 0 so that Val and the
                        ' later ToString calls read a number.
                        If IsDBNull(DGVItem(cQty, i).Value) = True Then DGVItem(cQty, i).Value = 0
                        If IsDBNull(DGVItem(cFree, i).Value) = True Then DGVItem(cFree, i).Value = 0
                        If IsDBNull(DGVItem(cQty, i).Value) = True Then DGVItem(cQty, i).Value = 0
                        mrate = Val(DGVItem(cRate, i).Value.ToString)
                        mQty1 = Val(DGVItem(cQty, i).Value.ToString)
                        ' mQty2 totals paid plus free units for summary column 1. bQty totals paid
                        ' quantity times MRP for cSRate5Per; for example, 10 units at MRP 25 add
                        ' 250.
                        mQty2 = mQty2 + mQty1 + Val(DGVItem(cFree, i).Value)
                        bQty += mQty1 * Val(DGVItem(cMRP, i).Value.ToString) 'for sales crate calculation
                        DGVItem(CSlNo, i).Value = i + 1
                        mdisper = Val(DGVItem(cRateDiscPer, i).Value.ToString)
                        ' Rate after the rate discount: a rate of 200 at 5% gives 190, and mdisamt
                        ' below records the 10 per unit given up.
                        mdisinc = mrate - ((mrate * mdisper) / 100)
                        mtaxper = Val(DGVItem(ctaxPer, i).Value.ToString)
                        CCess = Val(DGVItem(cCCessPer, i).Value.ToString)
                        QCess = Val(DGVItem(cCCompCessQty, i).Value.ToString)

                        If DGVItem(cFloodCessPer, i).Value Is Nothing = True Then DGVItem(cFloodCessPer, i).Value = ""
                        ' Addcess starts at 0 and is read only while flood cess is applied, so an
                        ' unchecked form never adds it to the divisor or to the flood cess amount.
                        If chkApplyFloodCess.CheckState = CheckState.Checked Then
                            Addcess = Val(DGVItem(cFloodCessPer, i).Value.ToString)
                        End If


                        ' An inclusive rate, marked YES or 1, is reduced to its exclusive value by
                        ' GetRateExclusive using the combined tax, cess and flood cess percent.
                        ' Otherwise the discounted rate is used as it stands.
                        If DGVItem(cRateinclusive, i).Value.ToString.ToUpper = "YES" Or Val(DGVItem(cRateinclusive, i).Value.ToString) = 1 Then
                            mdisexc = GetRateExclusive(Val(mdisinc), Val(CCess + mtaxper + Addcess), 0, 0, 0, 0)
                        Else
                            mdisexc = Val(mdisinc)
                        End If

                        ' Gross line value is the exclusive rate times the paid quantity only, so
                        ' free units add nothing to value here.
                        mivalue = mdisexc * mQty1
                        DGVItem(cGrossAmt, i).Value = mivalue

                        mgnamount += mivalue


                        minetaxval = mQty1 * mdisexc
                        DGVItem(cGrossValueAfterRateDiscount, i).Value = minetaxval
                        mdisamt = mQty1 * (mrate - mdisinc)
                        mdisamt1 += mdisamt
                        minetaxamount += Val(minetaxval)

                        ' A line discount percent wins over a typed amount: 10% on a 1900 line
                        ' writes 190 to cDiscAmount. A typed amount is kept only when the percent
                        ' is 0.
                        If Val(DGVItem(cDiscPer, i).Value.ToString) > 0 Then
                            DGVItem(cDiscAmount, i).Value = (minetaxval * Val(Val(DGVItem(cDiscPer, i).Value.ToString)) / 100)
                            mItemDiscTotal += Val(DGVItem(cDiscAmount, i).Value)
                        ElseIf Val(DGVItem(cDiscAmount, i).Value.ToString) > 0 Then
                            DGVItem(cDiscAmount, i).Value = Val(DGVItem(cDiscAmount, i).Value.ToString)
                            mItemDiscTotal += Val(DGVItem(cDiscAmount, i).Value)
                        End If


                        ' Net after the line discount goes into mGrossTotal, the base for the bill
                        ' discount. It also overwrites cGrossValueAfterRateDiscount, which the
                        ' second pass reads as the row's share of that base.
                        mNettotal = minetaxval - Val(DGVItem(cDiscAmount, i).Value)
                        mGrossTotal += mNettotal
                        newval = mNettotal
                        DGVItem(cGrossValueAfterRateDiscount, i).Value = newval

                        ' Tax is computed on the net after the line discount; 18% on 1710 gives
                        ' 307.8.
                        If Val(DGVItem(ctaxPer, i).Value.ToString) > 0 Then
                            mnontaxable = 0
                            mtax = newval * Val(Val(DGVItem(ctaxPer, i).Value.ToString)) / 100
                            mTaxableval += newval
                        Else
                            mtax = 0
                            mnontaxable = newval
                            mNonTaxableval += newval
                        End If


                        ' cmbTaxMode selects the treatment. Mode 0 marks the whole line
                        ' non-taxable with no tax, mode 1 separates taxable and non-taxable
                        ' without a GST split, and mode 2 also writes the tax and splits it by
                        ' state.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                            DGVItem(ctaxable, i).Value = 0
                            DGVItem(cNonTaxable, i).Value = newval
                            DGVItem(ctax, i).Value = 0
                            DGVItem(cCGST, i).Value = 0
                            DGVItem(cSGST, i).Value = 0
                            DGVItem(cIGST, i).Value = 0
                            DGVItem(cCGST, i).Tag = 0
                            DGVItem(cSGST, i).Tag = 0
                            DGVItem(cIGST, i).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then

                            If Val(DGVItem(ctaxPer, i).Value.ToString) > 0 Then
                                DGVItem(ctaxable, i).Value = newval
                                DGVItem(cNonTaxable, i).Value = 0
                            Else
                                DGVItem(cNonTaxable, i).Value = newval
                                DGVItem(ctaxable, i).Value = 0
                            End If

                            DGVItem(cCGST, i).Value = 0
                            DGVItem(cSGST, i).Value = 0
                            DGVItem(cIGST, i).Value = 0
                            DGVItem(cCGST, i).Tag = 0
                            DGVItem(cSGST, i).Tag = 0
                            DGVItem(cIGST, i).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then

                            If Val(DGVItem(ctaxPer, i).Value.ToString) > 0 Then
                                DGVItem(ctaxable, i).Value = newval
                                DGVItem(cNonTaxable, i).Value = 0
                            Else
                                DGVItem(cNonTaxable, i).Value = newval
                                DGVItem(ctaxable, i).Value = 0
                            End If

                            DGVItem(ctax, i).Value = mtax

                            ' Interstate lines put all tax into IGST, while intrastate lines halve
                            ' it into CGST and SGST. The cell Tags hold the matching rate, so 18%
                            ' gives 9 and 9.
                            If dgv.GetValue(cSRate3).ToString = "INTERSTATE" Then
                                DGVItem(cCGST, i).Value = 0
                                DGVItem(cSGST, i).Value = 0
                                DGVItem(cIGST, i).Value = mtax
                                DGVItem(cCGST, i).Tag = 0
                                DGVItem(cSGST, i).Tag = 0
                                DGVItem(cIGST, i).Tag = Val(DGVItem(ctaxPer, i).Value.ToString)
                            Else
                                DGVItem(cCGST, i).Value = mtax * 0.5
                                DGVItem(cSGST, i).Value = mtax * 0.5
                                DGVItem(cIGST, i).Value = 0
                                DGVItem(cCGST, i).Tag = Val(DGVItem(ctaxPer, i).Value.ToString) * 0.5
                                DGVItem(cSGST, i).Tag = Val(DGVItem(ctaxPer, i).Value.ToString) * 0.5
                                DGVItem(cIGST, i).Tag = 0
                            End If
                        End If

                        ' Tax is rounded through the DCSApp.GBizAmt format so that the row net
                        ' uses the same rounded figure.
                        mtax = Format(Val(mtax), DCSApp.GBizAmt)
                        mTotalTax += Format(Val(mtax), DCSApp.GBizAmt)

                        DGVItem(cNetAmount, i).Value = newval + mtax
                        mClval = Val(mClval) + DGVItem(cNetAmount, i).Value

                    End If
                End If
            Next

            ' The bill discount is kept in step with whichever box the user entered: an amount of
            ' 500 on a gross total of 10000 shows 5 in the percent box, and 5% shows 500 in the
            ' amount box. The other box is cleared first, so a zero base leaves it blank.
            If mytrans.BlnBillDiscAmtEntry Then
                txtDiscper.Text = ""
                If Val(txtDiscAmount.Text) > 0 AndAlso mGrossTotal <> 0 Then txtDiscper.Text = FormatAmt(Val(txtDiscAmount.Text) / mGrossTotal * 100, DCSApp.Gdecimal)
            Else
                txtDiscAmount.Text = ""
                If Val(txtDiscper.Text) > 0 Then txtDiscAmount.Text = FormatAmt(mGrossTotal * Val(txtDiscper.Text) / 100, DCSApp.Gdecimal)
            End If

            ' The accumulators rebuilt by the second pass are reset here. The gross, rate discount
            ' and item discount totals from the first pass are kept for the summary.
            mBillDiscAmt = Val(txtDiscAmount.Text)
            mClval = 0
            mTaxableval = 0
            mNonTaxableval = 0
            mtax = 0
            mTotalTax = 0
            Dim mDeviationValue As Double = 0
            Dim mTaxableAfterDisc As Double = 0

            ' This pass runs for every row with an item name, without the Tag test of the first
            ' pass.
            For i = 0 To DGVItem.Rows.Count - 1
                If DGVItem(CItemName, i).Value Is Nothing = False Then
                    mtaxper = Val(DGVItem(ctaxPer, i).Value.ToString)
                    CCess = Val(DGVItem(cCCessPer, i).Value.ToString)
                    QCess = Val(DGVItem(cCCompCessQty, i).Value.ToString)
                    If chkApplyFloodCess.CheckState = CheckState.Checked Then
                        Addcess = Val(DGVItem(cFloodCessPer, i).Value.ToString)
                    End If
                    DGVItem(cBillDisc, i).Value = 0
                    mNettotal = Val(DGVItem(cGrossValueAfterRateDiscount, i).Value)
                    ' The bill discount is shared in proportion to each row's net, so 500 over a
                    ' total of 10000 gives a 2000 row 100. With a total of 0 or less, the row's
                    ' share stays 0.
                    If mGrossTotal > 0 Then DGVItem(cBillDisc, i).Value = mBillDiscAmt / mGrossTotal * mNettotal

                    ' The row's share comes off the taxable value when the row carries tax and the
                    ' mode is not 0; otherwise it comes off the non-taxable value. The other side
                    ' is set to 0.
                    If Val(DGVItem(ctaxPer, i).Value.ToString) > 0 AndAlso cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) <> 0 Then
                        mTaxableAfterDisc = Val(DGVItem(ctaxable, i).Value) - Val(DGVItem(cBillDisc, i).Value)
                        mnontaxable = 0
                    Else
                        mnontaxable = Val(DGVItem(cNonTaxable, i).Value) - Val(DGVItem(cBillDisc, i).Value)
                        mTaxableAfterDisc = 0
                    End If
                    DGVItem(ctaxable, i).Value = mTaxableAfterDisc
                    DGVItem(cNonTaxable, i).Value = mnontaxable

                    ' Tax, cess and flood cess are percentages of the taxable value after bill
                    ' discount, so in mode 0 they come to 0. Compensation cess is quantity times a
                    ' per-unit amount and does not depend on the mode.
                    mtax = Val(DGVItem(ctaxable, i).Value) * Val(DGVItem(ctaxPer, i).Value) / 100
                    mcessamount = Val(DGVItem(ctaxable, i).Value) * Val(CCess) / 100
                    mCompCessAmt = Val(DGVItem(cQty, i).Value) * Val(QCess)
                    mFloodCessAmt = Val(DGVItem(ctaxable, i).Value) * Val(Addcess) / 100
                    ' The cess amounts are kept in the Tags of their percent cells, since those
                    ' cells' Values hold the rates.
                    DGVItem(cCCessPer, i).Tag = mcessamount
                    DGVItem(cCCompCessQty, i).Tag = mCompCessAmt
                    DGVItem(cFloodCessAmt, i).Value = mFloodCessAmt
                    mTotalFloodCess += mFloodCessAmt
                    mTotalCess += mcessamount
                    mTotalCompCess += mCompCessAmt

                    ' Mode 0 clears the taxable and all tax cells, and the non-taxable value set
                    ' above stands.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        DGVItem(ctaxable, i).Value = 0
                        DGVItem(ctax, i).Value = 0
                        DGVItem(cCGST, i).Value = 0
                        DGVItem(cSGST, i).Value = 0
                        DGVItem(cIGST, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then

                        If Val(DGVItem(ctaxPer, i).Value.ToString) > 0 Then
                            DGVItem(ctaxable, i).Value = Val(DGVItem(ctaxable, i).Value)
                            DGVItem(cNonTaxable, i).Value = 0
                        Else
                            DGVItem(cNonTaxable, i).Value = Val(DGVItem(cNonTaxable, i).Value)
                            DGVItem(ctaxable, i).Value = 0
                        End If

                        ' Mode 1 stores the tax in ctax but writes no GST split.
                        DGVItem(ctax, i).Value = mtax
                        DGVItem(cCGST, i).Value = 0
                        DGVItem(cSGST, i).Value = 0
                        DGVItem(cIGST, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then

                        DGVItem(ctax, i).Value = mtax
                        If Val(DGVItem(ctaxPer, i).Value.ToString) > 0 Then
                            DGVItem(ctaxable, i).Value = Val(DGVItem(ctaxable, i).Value)
                            DGVItem(cNonTaxable, i).Value = 0
                        Else
                            DGVItem(cNonTaxable, i).Value = Val(DGVItem(cNonTaxable, i).Value)
                            DGVItem(ctaxable, i).Value = 0
                        End If

                        ' This is the same state-based split as the first pass, now applied to the
                        ' tax after bill discount; the GST Tags are not rewritten here.
                        If dgv.GetValue(cSRate3).ToString = "INTERSTATE" Then
                            DGVItem(cCGST, i).Value = 0
                            DGVItem(cSGST, i).Value = 0
                            DGVItem(cIGST, i).Value = mtax
                        Else
                            DGVItem(cCGST, i).Value = mtax * 0.5
                            DGVItem(cSGST, i).Value = mtax * 0.5
                            DGVItem(cIGST, i).Value = 0
                        End If
                    End If

                    ' The GST component totals sum the unrounded row values, which are rounded
                    ' only when written to the summary.
                    mComIGst += Val(DGVItem(cIGST, i).Value)
                    mComSGst += Val(DGVItem(cSGST, i).Value)
                    mComCGst += Val(DGVItem(cCGST, i).Value)
                    ' Each row's tax is rounded to DCSApp.GBizAmt before it is added, and the
                    ' running total is rounded again, so the summary tax equals the sum of the
                    ' rounded row taxes.
                    mTotalTax = FormatAmt(Val(mTotalTax) + Val(Format(Val(mtax), DCSApp.GBizAmt)), DCSApp.GBizAmt)
                    mTaxableval += Val(DGVItem(ctaxable, i).Value)
                    mNonTaxableval += Val(DGVItem(cNonTaxable, i).Value)

                    ' The row net is taxable plus non-taxable plus tax plus all three cess
                    ' amounts. mClval sums these into the closing value before expenses and
                    ' round-off.
                    DGVItem(cNetAmount, i).Value = FormatAmt(Val(DGVItem(ctaxable, i).Value) + Val(DGVItem(cNonTaxable, i).Value) + Val(DGVItem(ctax, i).Value) + Val(mcessamount) + Val(mFloodCessAmt) + Val(mCompCessAmt), "")
                    mClval = Val(mClval) + Val(DGVItem(cNetAmount, i).Value)
                    mQty1 = Val(DGVItem(cQty, i).Value.ToString)
                    ' For rows with free units, the value per paid unit without tax is multiplied
                    ' by the free quantity. A net of 1100 with tax of 100 over 10 paid units gives
                    ' 100 per unit, so 2 free units add 200 to mPieces.
                    If Val(DGVItem(cFree, i).Value) > 0 Then

                        Dim mFinalamount As Double = (Val(DGVItem(cNetAmount, i).Value.ToString) - Val(DGVItem(ctax, i).Value.ToString)) / mQty1
                        mPieces += mFinalamount * Val(DGVItem(cFree, i).Value)
                    End If

                    DGVItem(cDiscAmount, i).Value = Format(Val(DGVItem(cDiscAmount, i).Value), DCSApp.GBizAmt)
                    DGVItem(cBillDisc, i).Value = Format(Val(DGVItem(cBillDisc, i).Value), DCSApp.GBizAmt)
                    ' The ctaxable Tag keeps the taxable value to six decimals before the Value is
                    ' rounded to DCSApp.GBizAmt for display.
                    DGVItem(ctaxable, i).Tag = Format(Val(DGVItem(ctaxable, i).Value), "#0.000000")
                    DGVItem(ctaxable, i).Value = Format(Val(DGVItem(ctaxable, i).Value), DCSApp.GBizAmt)
                    DGVItem(ctax, i).Value = Format(Val(DGVItem(ctax, i).Value), DCSApp.GBizAmt)
                    DGVItem(cIGST, i).Value = Format(Val(DGVItem(cIGST, i).Value), DCSApp.GBizAmt)
                    DGVItem(cSGST, i).Value = Format(Val(DGVItem(cSGST, i).Value), DCSApp.GBizAmt)
                    DGVItem(cCGST, i).Value = Format(Val(DGVItem(cCGST, i).Value), DCSApp.GBizAmt)
                    DGVItem(cNetAmount, i).Value = Format(Val(DGVItem(cNetAmount, i).Value), DCSApp.GBizAmt)
                    DGVItem(cNetAmount, i).Value = Format(Val(DGVItem(cNetAmount, i).Value), DCSApp.GBizAmt)
                    DGVItem(cGrossValueAfterRateDiscount, i).Value = Format(Val(DGVItem(cGrossValueAfterRateDiscount, i).Value), DCSApp.GBizAmt)
                    DGVItem(cNonTaxable, i).Value = Format(Val(DGVItem(cNonTaxable, i).Value), DCSApp.GBizAmt)

                    ' Line commission is a percent of the rounded row net, and this sum is what
                    ' the ITEM commission mode reports.
                    If Val(DGVItem(cAgentCommPer, i).Value) > 0 Then
                        mcommqty += Val(DGVItem(cNetAmount, i).Value) * Val(DGVItem(cAgentCommPer, i).Value) / 100
                    End If
                End If
            Next


            ' Column 20 is the closing value, and 4 and 5 both hold the gross before line
            ' discounts. Column 6 holds the rate discount, 9 the line discounts, 10 and 11 taxable
            ' and non-taxable, 12 and 16 total tax, and 13 to 15 CGST, SGST and IGST. Columns 17
            ' to 19 hold the cess totals and 1 the paid plus free quantity.
            dgv.SetValue(20, FormatAmt(Val(Val(mClval)), DCSApp.Gdecimal))
            dgv.SetValue(4, FormatAmt(Val(mgnamount), DCSApp.Gdecimal))
            dgv.SetValue(5, FormatAmt(Val(minetaxamount), DCSApp.Gdecimal))
            dgv.SetValue(6, FormatAmt(Val(mdisamt1), DCSApp.Gdecimal))
            dgv.SetValue(9, FormatAmt(Val(mItemDiscTotal), DCSApp.Gdecimal))
            dgv.SetValue(10, FormatAmt(Val(mTaxableval), DCSApp.Gdecimal))
            dgv.SetValue(11, FormatAmt(Val(mNonTaxableval), DCSApp.Gdecimal))
            dgv.SetValue(12, FormatAmt(Val(mTotalTax), DCSApp.Gdecimal))
            dgv.SetValue(16, FormatAmt(Val(mTotalTax), DCSApp.Gdecimal))
            dgv.SetValue(13, FormatAmt(Val(mComCGst), DCSApp.Gdecimal))
            dgv.SetValue(14, FormatAmt(Val(mComSGst), DCSApp.Gdecimal))
            dgv.SetValue(15, FormatAmt(Val(mComIGst), DCSApp.Gdecimal))
            dgv.SetValue(17, FormatAmt(Val(mTotalCess), DCSApp.Gdecimal))
            dgv.SetValue(18, FormatAmt(Val(mTotalCompCess), DCSApp.Gdecimal))
            dgv.SetValue(19, FormatAmt(Val(mTotalFloodCess), DCSApp.Gdecimal))
            dgv.SetValue(20, FormatAmt(Val(Val(mClval)), DCSApp.Gdecimal))
            dgv.SetValue(1, FormatAmt(Val(Val(mQty2)), DCSApp.Gdecimal))
            dgv.SetValue(cSRate5Per, FormatAmt(Val(bQty), DCSApp.Gdecimal))

            ' The balance before round-off is the closing value less cash discount plus other
            ' expense.
            Dim mTempBalance As Double = FormatAmt(Val(mClval) - Val(0) - Val(txtCashDiscount.Text) + Val(txtOtherExpense.Text), "")
            lblBalance.Text = mTempBalance
            Dim roundValue As Double
            ' Round-off mode 0 leaves the balance unrounded and ignores txtRoundOff. Modes other
            ' than 4 let RoundOffAmount pick the rounded balance and store the difference, so if
            ' it returns 1235 for 1234.56, txtRoundOff shows 0.44. Mode 4 keeps the user's
            ' round-off and adds it.
            If mytrans.IntRoundOffMode > 0 Then
                If mytrans.IntRoundOffMode <> 4 Then
                    roundValue = 0
                    roundValue = RoundOffAmount(mTempBalance, mytrans.IntRoundOffMode, mytrans.DBLRoundOffBlock, 2)
                    txtRoundOff.Text = FormatAmt(roundValue - Val(Val(lblBalance.Text)), "")
                    lblBalance.Text = roundValue
                Else
                    'Manual dont apply roundoff here but should not lost
                    lblBalance.Text = mTempBalance + Val(txtRoundOff.Text)
                End If
            End If
            lblBalance.Text = FormatAmt(Val(lblBalance.Text), "")

            ' lblBalance now holds this call's balance, so the B2CL test compares against it.
            ' A GSTIN of 5 or more characters always yields B2B, whatever the state.
            If Val(Len(txtGSTNo.Text)) >= 5 Then
                dgv.SetValue(cSRate3Per, "GSTR1 B2B")
            ElseIf dgv.GetValue(cSRate3) = "INTERSTATE" And Val(lblBalance.Text) > 250000 Then
                dgv.SetValue(cSRate3Per, "GSTR1 B2CL")
            Else
                dgv.SetValue(cSRate3Per, "GSTR1 B2CS")
            End If

            Dim cargs() As String
            ' The totals-row cSRate4 cell holds the commission mode and is not cleared by the
            ' reset above. ITEM keeps the sum of line commissions. NONE writes 0. Any text
            ' containing BILL with an "@" part takes that percent of lblBalance, which holds
            ' the balance computed above; "BILL@2" on 50000 gives 1000. Without the "@"
            ' part, the line sum is kept. Any other text leaves column 2 at "00".
            If dgv.GetValue(cSRate4) = "ITEM" Then
                dgv.SetValue(2, CStr(mcommqty))
            ElseIf dgv.GetValue(cSRate4) = "NONE" Then
                dgv.SetValue(2, CStr(0))
            ElseIf InStr(dgv.GetValue(cSRate4), "BILL", vbTextCompare) > 0 Then
                cargs = Split(dgv.GetValue(cSRate4), "@", , vbBinaryCompare)
                If UBound(cargs) > 0 Then
                    mcommqty = Val(lblBalance.Text) * Val(cargs(1)) / 100
                End If
                dgv.SetValue(2, CStr(mcommqty))
            End If

            Dim mremaining As Double
            ' These are the expenses still to be spread over the lines: other expense minus cash
            ' discount plus round-off plus cost allocation.
            mremaining = Val(txtOtherExpense.Text) - Val(txtCashDiscount.Text) + Val(txtRoundOff.Text) + Val(txtCostAllocation.Text)
            Dim mtaxableAmt As Double = 0
            Dim msumvalue As Double = 0
            Dim mRowQty As Double
            Dim mgstv As Double
            For i = 0 To DGVItem.Rows.Count - 1
                If DGVItem(CItemName, i).Value Is Nothing = False Then
                    If Val(DGVItem(CItemName, i).Tag.ToString) > 0 Then

                        If IsDBNull(DGVItem(cQty, i).Value) = True Then DGVItem(cQty, i).Value = 0
                        If IsDBNull(DGVItem(cFree, i).Value) = True Then DGVItem(cFree, i).Value = 0
                        If IsDBNull(DGVItem(cQty, i).Value) = True Then DGVItem(cQty, i).Value = 0
                        ' Rate is also zeroed when DBNull because it is copied to cPrate and used
                        ' as a sales-rate base below.
                        If IsDBNull(DGVItem(cRate, i).Value) = True Then DGVItem(cRate, i).Value = 0

                        ' The row's value after all discounts, taxable and non-taxable together,
                        ' sets its share of the expenses.
                        mtaxableAmt = Val(DGVItem(ctaxable, i).Value) + Val(DGVItem(cNonTaxable, i).Value)
                        msumvalue = 0
                        mgstv = 0
                        mRowQty = Val(DGVItem(cQty, i).Value) + Val(DGVItem(cFree, i).Value)
                        ' Each row takes mremaining in proportion to its value, per paid unit: 100
                        ' over totals of 10000 gives a 2000 row 20, or 2 per unit over 10 units.
                        ' Rows with no paid quantity, or a zero overall total, get nothing.
                        If mRowQty > 0 AndAlso Val(DGVItem(cQty, i).Value) <> 0 AndAlso (mTaxableval + mNonTaxableval) <> 0 Then
                            mgstv = ((mremaining) / (mTaxableval + mNonTaxableval)) * mtaxableAmt / Val(DGVItem(cQty, i).Value)
                        End If


                        Dim mTaxRate As Double = 0
                        If mtaxableAmt > 0 Then
                            ' Cost per unit divides the row value over paid plus free units, so
                            ' free goods lower it. A value of 2000 over 10 paid and 2 free units
                            ' gives about 166.67, or about 191.67 with 300 tax in the with-tax
                            ' rate. Rows with no positive value keep 0 before the expense share is
                            ' added.
                            msumvalue = mtaxableAmt / (Val(DGVItem(cQty, i).Value) + Val(DGVItem(cFree, i).Value))
                            mTaxRate = (mtaxableAmt + Val(DGVItem(ctax, i).Value)) / (Val(DGVItem(cQty, i).Value) + Val(DGVItem(cFree, i).Value))
                        End If
                        ' cPrate keeps the entered rate unchanged alongside the computed cost
                        ' rates.
                        DGVItem(cPrate, i).Value = DGVItem(cRate, i).Value
                        msumvalue += mgstv
                        mTaxRate += mgstv


                        ' cCrate and cCRateWithTax are written as text to six decimals. The sales
                        ' rate cases below read these cells, so they must be written first.
                        DGVItem(cCrate, i).Value = Format(msumvalue, "#0.000000")
                        DGVItem(cCRateWithTax, i).Value = Format(mTaxRate, "#0.000000")

                        ' When enabled, the Tag of cSRate1Per picks the base for all five sales
                        ' rates: 0 marks up the entered rate, 3 the cost rate, 1 the cost rate
                        ' with tax, and 2 marks down from MRP. A rate changes only where its
                        ' percent is positive, so rate 100 at 10% becomes 110 and MRP 200 at 10%
                        ' becomes 180. Other Tag values change nothing.
                        If mytrans.BLNRECALCULATESalesRatesOnPercentage Then
                            Select Case Val(DGVItem(cSRate1Per, i).Tag)
                                Case 0  ' Individual
                                    If Val(DGVItem(cSRate1Per, i).Value) > 0 Then DGVItem(cSRate1, i).Value = Format(Val(DGVItem(cRate, i).Value) + (Val(DGVItem(cRate, i).Value) * Val(DGVItem(cSRate1Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate2Per, i).Value) > 0 Then DGVItem(cSRate2, i).Value = Format(Val(DGVItem(cRate, i).Value) + (Val(DGVItem(cRate, i).Value) * Val(DGVItem(cSRate2Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate3Per, i).Value) > 0 Then DGVItem(cSRate3, i).Value = Format(Val(DGVItem(cRate, i).Value) + (Val(DGVItem(cRate, i).Value) * Val(DGVItem(cSRate3Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate4Per, i).Value) > 0 Then DGVItem(cSRate4, i).Value = Format(Val(DGVItem(cRate, i).Value) + (Val(DGVItem(cRate, i).Value) * Val(DGVItem(cSRate4Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate5Per, i).Value) > 0 Then DGVItem(cSRate5, i).Value = Format(Val(DGVItem(cRate, i).Value) + (Val(DGVItem(cRate, i).Value) * Val(DGVItem(cSRate5Per, i).Value)) / 100, DCSApp.GBizAmtClc)

                                Case 3

                                    If Val(DGVItem(cSRate1Per, i).Value) > 0 Then DGVItem(cSRate1, i).Value = Format(Val(DGVItem(cCrate, i).Value) + (Val(DGVItem(cCrate, i).Value) * Val(DGVItem(cSRate1Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate2Per, i).Value) > 0 Then DGVItem(cSRate2, i).Value = Format(Val(DGVItem(cCrate, i).Value) + (Val(DGVItem(cCrate, i).Value) * Val(DGVItem(cSRate2Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate3Per, i).Value) > 0 Then DGVItem(cSRate3, i).Value = Format(Val(DGVItem(cCrate, i).Value) + (Val(DGVItem(cCrate, i).Value) * Val(DGVItem(cSRate3Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate4Per, i).Value) > 0 Then DGVItem(cSRate4, i).Value = Format(Val(DGVItem(cCrate, i).Value) + (Val(DGVItem(cCrate, i).Value) * Val(DGVItem(cSRate4Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate5Per, i).Value) > 0 Then DGVItem(cSRate5, i).Value = Format(Val(DGVItem(cCrate, i).Value) + (Val(DGVItem(cCrate, i).Value) * Val(DGVItem(cSRate5Per, i).Value)) / 100, DCSApp.GBizAmtClc)


                                Case 2
                                    ' INCLUSIVE
                                    If Val(DGVItem(cSRate1Per, i).Value) > 0 Then DGVItem(cSRate1, i).Value = Format(Val(DGVItem(cMRP, i).Value) - (Val(DGVItem(cMRP, i).Value) * Val(DGVItem(cSRate1Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate2Per, i).Value) > 0 Then DGVItem(cSRate2, i).Value = Format(Val(DGVItem(cMRP, i).Value) - (Val(DGVItem(cMRP, i).Value) * Val(DGVItem(cSRate2Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate3Per, i).Value) > 0 Then DGVItem(cSRate3, i).Value = Format(Val(DGVItem(cMRP, i).Value) - (Val(DGVItem(cMRP, i).Value) * Val(DGVItem(cSRate3Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate4Per, i).Value) > 0 Then DGVItem(cSRate4, i).Value = Format(Val(DGVItem(cMRP, i).Value) - (Val(DGVItem(cMRP, i).Value) * Val(DGVItem(cSRate4Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate5Per, i).Value) > 0 Then DGVItem(cSRate5, i).Value = Format(Val(DGVItem(cMRP, i).Value) - (Val(DGVItem(cMRP, i).Value) * Val(DGVItem(cSRate5Per, i).Value)) / 100, DCSApp.GBizAmtClc)

                                Case 1 ' WEIGHTED AVERAGE RATE
                                    If Val(DGVItem(cSRate1Per, i).Value) > 0 Then DGVItem(cSRate1, i).Value = Format(Val(DGVItem(cCRateWithTax, i).Value) + (Val(DGVItem(cCRateWithTax, i).Value) * Val(DGVItem(cSRate1Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate2Per, i).Value) > 0 Then DGVItem(cSRate2, i).Value = Format(Val(DGVItem(cCRateWithTax, i).Value) + (Val(DGVItem(cCRateWithTax, i).Value) * Val(DGVItem(cSRate2Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate3Per, i).Value) > 0 Then DGVItem(cSRate3, i).Value = Format(Val(DGVItem(cCRateWithTax, i).Value) + (Val(DGVItem(cCRateWithTax, i).Value) * Val(DGVItem(cSRate3Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate4Per, i).Value) > 0 Then DGVItem(cSRate4, i).Value = Format(Val(DGVItem(cCRateWithTax, i).Value) + (Val(DGVItem(cCRateWithTax, i).Value) * Val(DGVItem(cSRate4Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                                    If Val(DGVItem(cSRate5Per, i).Value) > 0 Then DGVItem(cSRate5, i).Value = Format(Val(DGVItem(cCRateWithTax, i).Value) + (Val(DGVItem(cCRateWithTax, i).Value) * Val(DGVItem(cSRate5Per, i).Value)) / 100, DCSApp.GBizAmtClc)
                            End Select
                        End If

                        Dim mDeviation As Double
                        ' Deviation is the gap between MRP and the entered rate over paid plus
                        ' free units, so MRP 25, rate 20 and 12 units give 60. Only rows with a
                        ' positive quantity are added.
                        mDeviation = (Val(DGVItem(cMRP, i).Value) * mRowQty) - (Val(DGVItem(cRate, i).Value) * mRowQty)

                        If mRowQty > 0 Then
                            mDeviationValue += mDeviation
                        End If
                    End If
                End If
            Next

            ' The deviation total also counts the item discount box, the bill discount and the
            ' cash discount, less other expense.
            mDeviationValue = mDeviationValue + Val(txtItemDiscAmount.Text) + Val(txtDiscAmount.Text) + Val(txtCashDiscount.Text) - Val(txtOtherExpense.Text)

            dgv.SetValue(cSRate4Per, FormatAmt(Val(Val(mDeviationValue)), DCSApp.Gdecimal))

            ' A balance above 1000000000 raises a notice and resets lblBalance to 000 instead of
            ' showing the figure.
            If Val(lblBalance.Text) > 1000000000 Then
                NotifyIcon("Sales Value Calculation", "Software is unable to calculate higher values than 100000000. Kindly limit the values or correct if given by mistake", 5000)
                lblBalance.Text = "000"
            End If

            ' The pole display receives the last added item text together with the new balance.
            WriteToPoleDisplay(StrLastAddeddItemForPOleDisplay, "Amount :" & lblBalance.Text)

            ' The window title shows the voucher type, edit or new mode, the prefixed voucher
            ' number and the party, and mecaption repeats it.
            Me.Text = mytrans.MVchType & " .............. [" & IIf(mytrans.BlnEditMode = True, "Edit Mode", "New Mode") & "] ................VchNo : " & txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString & "............Party : " & txtpartySearch.Text
            mecaption.Text = Me.Text

        Catch ex As Exception
            ' An error in any of the passes above is reported here, and the method returns with
            ' whatever cells were already written.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
