' Recalculates the item grid DGVItem and the bill summary grid dgv in a single method, CALCTOTAL,
' which runs three passes over the rows. The first pass turns each row's rate, quantity, rate
' discount and item discount into an amount before tax and a first tax figure. The second pass
' spreads the bill discount over the rows and recomputes tax, cesses and net amounts. After the
' round off and the commission are set, the third pass spreads other charges into a per-unit cost
' and sums savings against MRP. The passes share state only through the grid cells, their tags,
' the dgv summary and the local running totals, so their order matters.
Imports System.Data.OleDb
Imports BarcodeFree
Imports Google.Apis
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports System.Net.Mail
Imports System.Web.UI.WebControls
Imports ZensaNo.mdlCashFlow
Imports System.Data.SqlClient

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every total from the grid cells on each call instead of adjusting earlier results,
    ''' so calling it twice gives the same result. Passing True for blnNoOfferChange skips only the
    ''' offer refresh; every other step runs the same way.
    ''' </summary>
    Private Sub CALCTOTAL(Optional ByVal blnNoOfferChange As Boolean = False)
        Dim DBLGROSSAMOUNT As Double, DBLITEMDISCTOTAL As Double, dblDisctotalAmount As Double, dblItemDiscAmtTotal As Double, intItmDiscount As Double
        Dim BalanceAmt As Double, Row As Integer, dblDiscAmount As Double, dblSchemeAmountTotal As Double, dblGrossValueAfterRateDiscount As Double
        Dim dblRateExclusive As Double, dblTotalQty As Double, dblTotalQtyF As Double, dblTotalAmt As Double, dblTotalTaxAmt As Double, dblGCF As Double, dblRateInclusive As Double, dblTaxable As Double, dblGrossValueAfterRateDiscountTotal As Double, dblTaxableTotal As Double, dblFloodTotal As Double
        Dim dblItemGross As Double, dblItemGrossTotal As Double, dblCommissionAmt As Double, dblVatableAmt As Double, dblNonTaxAmt As Double, dblVATAmt As Double
        Dim dblTotalIGSTF As Double, dblTotalSGSTF As Double, dblTotalCGSTF As Double, DBLCESST As Double, dblCessAmt As Double, dblccqty As Double, dblNars As Double, dblFloodAmt As Double, dblGArs As Double
        Dim dblTotalCess As Double, DBLCESSQ As Double, dblVatPer As Double, dblCessPer As Double, dblFloodPer As Double
        Dim DBlotherexptax As Double, dbltemp As Double, dblnewtaxabletot As Double, dblNewDiscount As Double

        Try
            ' The second screen is cleared here and shown again at the end only when the balance
            ' is above zero.
            If mytrans.blnShowSecondScreen Then ShowSecondScreen("CLEAR")
            ' Each summary cell is reset before any row is read, so an exception part-way leaves
            ' zeros rather than the previous bill's figures. cSGST starts as B2CS and is
            ' overwritten near the end.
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
            dgv.SetValue(ctax, "0.00")
            dgv.SetValue(18, "0.00")
            dgv.SetValue(cIGST, "0.00")
            dgv.SetValue(cSGST, "B2CS")
            dgv.SetValue(cNetAmount, "00.00")
            dgv.SetValue(cRateinclusive, "00.00")
            ' With nothing selected, the first state is chosen so the ItemData lookup below has a
            ' valid index.
            If cmbStateCode.SelectedIndex < 0 Then cmbStateCode.SelectedIndex = 0
            ' The interstate flag is kept as text in summary cell cCGST, and both passes read it
            ' back to decide between the IGST split and the CGST/SGST split.
            If DCSApp.stateID = cmbStateCode.ItemData(cmbStateCode.SelectedIndex) Then
                dgv.SetValue(cCGST, "INTRASTATE")
            Else
                dgv.SetValue(cCGST, "INTERSTATE")
            End If
            DBLGROSSAMOUNT = 0
            DBLITEMDISCTOTAL = 0
            dblDisctotalAmount = 0
            dblItemDiscAmtTotal = 0
            intItmDiscount = 0
            dblRateExclusive = 0
            dblTotalQty = 0
            dblItemGross = 0
            dblItemGrossTotal = 0
            dblGrossValueAfterRateDiscount = 0
            dblGrossValueAfterRateDiscountTotal = 0
            dblCommissionAmt = 0
            dblRateInclusive = 0
            dblTaxable = 0
            dblTaxableTotal = 0
            dblVatableAmt = 0
            dblNonTaxAmt = 0
            dblVATAmt = 0
            dblTotalTaxAmt = 0
            dblCessAmt = 0
            dblFloodAmt = 0
            DBLCESST = 0
            dblTotalCess = 0
            DBLCESSQ = 0
            dblFloodTotal = 0
            dblTotalIGSTF = 0
            dblTotalSGSTF = 0
            dblTotalCGSTF = 0
            dblGArs = 0
            dblNars = 0
            dblVatPer = 0
            dblCessPer = 0
            dblFloodPer = 0
            dblccqty = 0
            dblGCF = 0
            dblTotalAmt = 0 ' Total Amount
            dblTotalQtyF = 0
            ' This starting value only affects the first pass's total, which is written to cIGST
            ' and then cleared at the reset below.
            dblTotalAmt = dblInetamount

            For Row = 0 To DGVItem.Rows.Count - 1

                ' A row counts only when its name cell has a value and its item code tag is above
                ' zero. Because And is used, both sides are evaluated.
                If Not DGVItem.Item(CItemName, Row).Value Is Nothing And Val(DGVItem.Item(CItemCode, Row).Tag) > 0 Then

                    'Code Added to avoid null error
                    If Val(DGVItem.Item(CItemName, Row).Tag.ToString) > 0 Then
                        ' DBNull quantity, free, rate and discount cells become 0 so the Val and
                        ' ToString calls below do not fail.
                        If IsDBNull(DGVItem.Item(cQty, Row).Value) Then DGVItem.Item(cQty, Row).Value = 0
                        If IsDBNull(DGVItem.Item(cFree, Row).Value) Then DGVItem.Item(cFree, Row).Value = 0
                        If IsDBNull(DGVItem.Item(cQty, Row).Value) Then DGVItem.Item(cQty, Row).Value = 0
                        If IsDBNull(DGVItem.Item(cRate, Row).Value) Then DGVItem.Item(cRate, Row).Value = 0
                        If IsDBNull(DGVItem.Item(cRateDiscPer, Row).Value) Then DGVItem.Item(cRateDiscPer, Row).Value = 0 : DGVItem.Item(cRateDiscPer, Row).Tag = 0
                        If DGVItem.Item(cRateDiscPer, Row).Value Is Nothing Then DGVItem.Item(cRateDiscPer, Row).Value = 0 : DGVItem.Item(cRateDiscPer, Row).Tag = 0
                        ' For these parent voucher types, the purchase rate cell follows whatever
                        ' rate is in the row.
                        Select Case mytrans.MParentVchTypeID
                            Case 2, 6, 16, 90, 1005
                                DGVItem.Item(cPrate, Row).Value = DGVItem.Item(cRate, Row).Value
                        End Select
                        ' DBLGROSSAMOUNT holds the row's unit rate and dblTotalQty holds this
                        ' row's quantity only. dblTotalQtyF is the running total, and it includes
                        ' free units.
                        DBLGROSSAMOUNT = VAL(DGVItem.Item(cRate, Row).Value.ToString)
                        dblTotalQty = VAL(DGVItem.Item(cQty, Row).Value.ToString)
                        dblTotalQtyF = dblTotalQtyF + dblTotalQty + Val(DGVItem.Item(cFree, Row).Value)
                        DGVItem.Item(CSlNo, Row).Value = Row + 1
                        ' Accumulates quantity times MRP, without free units, for summary cell
                        ' cRateinclusive.
                        dblRateInclusive = dblRateInclusive + dblTotalQty * Val(DGVItem.Item(cMRP, Row).Value.ToString)
                        DBLITEMDISCTOTAL = VAL(DGVItem.Item(cRateDiscPer, Row).Value.ToString)
                        ' The unit rate after the rate discount. For example, a rate of 100 with a
                        ' 10 percent discount gives 90.
                        intItmDiscount = DBLGROSSAMOUNT - (DBLGROSSAMOUNT * DBLITEMDISCTOTAL / 100)
                        ' Missing cess cells default to 0. A missing inclusive flag defaults to
                        ' YES, so the rate is treated as including tax.
                        If DGVItem.Item(cCCessPer, Row).Value Is Nothing Then DGVItem.Item(cCCessPer, Row).Value = 0
                        If DGVItem.Item(cCCompCessQty, Row).Value Is Nothing Then DGVItem.Item(cCCompCessQty, Row).Value = 0
                        If DGVItem.Item(cRateinclusive, Row).Value Is Nothing Then DGVItem.Item(cRateinclusive, Row).Value = "YES"
                        dblVatPer = VAL(DGVItem.Item(ctaxPer, Row).Value.ToString)
                        dblCessPer = VAL(DGVItem.Item(cCCessPer, Row).Value.ToString)
                        dblccqty = VAL(DGVItem.Item(cCCompCessQty, Row).Value.ToString)
                        If DGVItem.Item(cFloodCessPer, Row).Value Is Nothing Then DGVItem.Item(cFloodCessPer, Row).Value = ""
                        ' Flood cess percent is read only for parent types 1 and 3. For other
                        ' types it stays at the 0 set before the loop during this pass, although
                        ' the second pass reads the cell for every type.
                        If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 3 Then
                            dblFloodPer = VAL(DGVItem.Item(cFloodCessPer, Row).Value.ToString)
                        End If
                        ' A rate counts as tax-inclusive when the flag reads YES in any case or
                        ' equals 1.
                        If DGVItem.Item(cRateinclusive, Row).Value.ToString.ToUpper = "YES" Or Val(DGVItem.Item(cRateinclusive, Row).Value.ToString) = 1 Then
                            ' When blnKFCEExclusiveOfTax is set, the flood percent is left out of
                            ' the combined percent passed with the discounted rate.
                            If mytrans.blnKFCEExclusiveOfTax Then
                                dblRateExclusive = GetRateExclusive(VAL(intItmDiscount), VAL(dblCessPer + dblVatPer), 0, 0, 0, 0)
                            Else
                                dblRateExclusive = GetRateExclusive(VAL(intItmDiscount), VAL(dblCessPer + dblVatPer + dblFloodPer), 0, 0, 0, 0)
                            End If
                        Else
                            ' For exclusive rates, the discounted rate is used as it stands.
                            dblRateExclusive = Val(intItmDiscount)
                        End If
                        dblItemGross = dblRateExclusive * dblTotalQty
                        DGVItem.Item(cGrossAmt, Row).Value = dblItemGross
                        dblItemGrossTotal = dblItemGrossTotal + dblItemGross

                        dblGrossValueAfterRateDiscount = dblTotalQty * dblRateExclusive
                        DGVItem.Item(cGrossValueAfterRateDiscount, Row).Value = dblGrossValueAfterRateDiscount
                        ' The rate discount for the whole row, kept in the cRateDiscPer tag. For
                        ' example, 3 units at 100 discounted to 90 give 30.
                        dblDisctotalAmount = dblTotalQty * (DBLGROSSAMOUNT - intItmDiscount)
                        DGVItem.Item(cRateDiscPer, Row).Tag = dblDisctotalAmount
                        dblItemDiscAmtTotal = dblItemDiscAmtTotal + dblDisctotalAmount
                        dblGrossValueAfterRateDiscountTotal = dblGrossValueAfterRateDiscountTotal + Val(dblGrossValueAfterRateDiscount)
                        ' A discount percent takes priority over a typed discount amount. For
                        ' example, 10 percent of 270 sets cDiscAmount to 27. With neither above
                        ' zero, the existing cDiscAmount value is still subtracted below.
                        If VAL(DGVItem.Item(cDiscPer, Row).Value.ToString) > 0 Then
                            DGVItem.Item(cDiscAmount, Row).Value = dblGrossValueAfterRateDiscount * VAL(VAL(DGVItem.Item(cDiscPer, Row).Value.ToString)) / 100
                            dblGCF = dblGCF + VAL(DGVItem.Item(cDiscAmount, Row).Value)
                        ElseIf VAL(DGVItem.Item(cDiscAmount, Row).Value.ToString) > 0 Then
                            DGVItem.Item(cDiscAmount, Row).Value = VAL(DGVItem.Item(cDiscAmount, Row).Value.ToString)
                            dblGCF = dblGCF + VAL(DGVItem.Item(cDiscAmount, Row).Value)
                        End If
                        ' The value after both discounts replaces cGrossValueAfterRateDiscount.
                        ' The second pass reads it from that cell as the row's base for the bill
                        ' discount share.
                        dblTaxable = dblGrossValueAfterRateDiscount - VAL(DGVItem.Item(cDiscAmount, Row).Value)
                        dblTaxableTotal = dblTaxableTotal + dblTaxable
                        dblVatableAmt = dblTaxable
                        DGVItem.Item(cGrossValueAfterRateDiscount, Row).Value = dblVatableAmt
                        ' Rows with a positive tax percent go into the taxable total and the rest
                        ' into the non-taxable total. Both totals are cleared before the second
                        ' pass, which rebuilds them.
                        If Val(DGVItem.Item(ctaxPer, Row).Value.ToString) > 0 Then
                            dblNonTaxAmt = 0
                            dblVATAmt = dblVatableAmt * VAL(Val(DGVItem.Item(ctaxPer, Row).Value.ToString)) / 100
                            dblGArs = dblGArs + dblVatableAmt
                        Else
                            dblVATAmt = 0
                            dblNonTaxAmt = dblVatableAmt
                            dblNars = dblNars + dblVatableAmt
                        End If

                        ' The tax mode comes from the selected item's data string and has three
                        ' branches. Mode 0 zeroes every tax column and puts the whole value in
                        ' cNonTaxable. Mode 1 splits the value between taxable and non-taxable but
                        ' zeroes the GST columns. Mode 2 also fills the GST split.
                        If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                            DGVItem.Item(ctaxable, Row).Value = 0
                            DGVItem.Item(cNonTaxable, Row).Value = dblVatableAmt
                            DGVItem.Item(ctax, Row).Value = 0
                            DGVItem.Item(cCGST, Row).Value = 0
                            DGVItem.Item(cSGST, Row).Value = 0
                            DGVItem.Item(cIGST, Row).Value = 0
                            DGVItem.Item(cCGST, Row).Tag = 0
                            DGVItem.Item(cSGST, Row).Tag = 0
                            DGVItem.Item(cIGST, Row).Tag = 0
                        ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                            'FOR CALCULATING TAX FOR UN TAXABLE SALE
                            If Val(DGVItem.Item(ctaxPer, Row).Value.ToString) > 0 Then
                                DGVItem.Item(ctaxable, Row).Value = dblVatableAmt
                                DGVItem.Item(cNonTaxable, Row).Value = 0
                            Else
                                DGVItem.Item(cNonTaxable, Row).Value = dblVatableAmt
                                DGVItem.Item(ctaxable, Row).Value = 0
                            End If
                            DGVItem.Item(cCGST, Row).Value = 0
                            DGVItem.Item(cSGST, Row).Value = 0
                            DGVItem.Item(cIGST, Row).Value = 0
                            DGVItem.Item(cCGST, Row).Tag = 0
                            DGVItem.Item(cSGST, Row).Tag = 0
                            DGVItem.Item(cIGST, Row).Tag = 0
                        ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                            If Val(DGVItem.Item(ctaxPer, Row).Value.ToString) > 0 Then
                                DGVItem.Item(ctaxable, Row).Value = dblVatableAmt
                                DGVItem.Item(cNonTaxable, Row).Value = 0
                            Else
                                DGVItem.Item(cNonTaxable, Row).Value = dblVatableAmt
                                DGVItem.Item(ctaxable, Row).Value = 0
                            End If
                            DGVItem.Item(ctax, Row).Value = dblVATAmt
                            ' Interstate rows put the whole tax in IGST, and the tag holds the
                            ' full percent.
                            If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                                DGVItem.Item(cCGST, Row).Value = 0
                                DGVItem.Item(cSGST, Row).Value = 0
                                DGVItem.Item(cIGST, Row).Value = dblVATAmt
                                DGVItem.Item(cCGST, Row).Tag = 0
                                DGVItem.Item(cSGST, Row).Tag = 0
                                DGVItem.Item(cIGST, Row).Tag = Val(DGVItem.Item(ctaxPer, Row).Value.ToString)
                            Else
                                ' Intrastate tax is halved. For example, 18 percent on 90 gives
                                ' 16.2, split as CGST 8.1 and SGST 8.1, with tags of 9 and 9.
                                DGVItem.Item(cCGST, Row).Value = dblVATAmt * 0.5
                                DGVItem.Item(cSGST, Row).Value = dblVATAmt * 0.5
                                DGVItem.Item(cIGST, Row).Value = 0
                                DGVItem.Item(cCGST, Row).Tag = Val(DGVItem.Item(ctaxPer, Row).Value.ToString) * 0.5
                                DGVItem.Item(cSGST, Row).Tag = Val(DGVItem.Item(ctaxPer, Row).Value.ToString) * 0.5
                                DGVItem.Item(cIGST, Row).Tag = 0

                            End If
                        End If
                        ' Format returns the tax rounded to the business amount format as text,
                        ' and the result is stored back as a Double.
                        dblVATAmt = Format(VAL(dblVATAmt), DCSApp.GBizAmt)
                        dblTotalTaxAmt = dblTotalTaxAmt + Format(VAL(dblVATAmt), DCSApp.GBizAmt)
                        DGVItem.Item(cNetAmount, Row).Value = dblVatableAmt + dblVATAmt
                        dblTotalAmt = Val(dblTotalAmt) + DGVItem.Item(cNetAmount, Row).Value
                    End If
                End If
            Next
            ' The entry mode decides whether the amount or the percent is the source value. For
            ' example, an amount of 50 on a taxable total of 1000 gives 5 percent, and 5 percent
            ' of 1000 gives 50.
            If mytrans.BlnBillDiscAmtEntry Then
                Me.txtDiscper.Text = ""
                If VAL(txtDiscAmount.Text) > 0 Then
                    Me.txtDiscper.Text = FormatAmt((VAL(txtDiscAmount.Text) / dblTaxableTotal) * 100, DCSApp.Gdecimal)
                End If
            Else
                Me.txtDiscAmount.Text = ""
                If VAL(txtDiscper.Text) > 0 Then
                    Me.txtDiscAmount.Text = FormatAmt(((dblTaxableTotal * VAL(txtDiscper.Text)) / 100), DCSApp.Gdecimal)
                End If
            End If
            ' The bill discount amount is captured after the sync, and the second pass spreads it
            ' over the rows.
            dblDiscAmount = VAL(Me.txtDiscAmount.Text)
            ' The gift voucher check of the offers below reads the bill total from the summary,
            ' cleared above: it gets the first pass's total.
            dgv.SetValue(cIGST, FormatAmt(Val(dblTotalAmt), DCSApp.Gdecimal))
            ' These totals are rebuilt by the second pass. dblTaxableTotal and dblDiscAmount are
            ' kept, because the discount shares depend on them.
            dblTotalAmt = 0
            dblGArs = 0
            dblNars = 0
            dblVATAmt = 0
            dblTotalTaxAmt = 0
            dblFloodAmt = 0

            'Offers Added 
            If mytrans.BLNAPPLYGIFTVOUCHER And Not blnNoOfferChange Then
                ' Runs only when the gift voucher feature is enabled and the caller did not
                ' suppress offer changes.
                fillOffersTogrid("")
            End If
            DBlotherexptax = Val(Me.txtOtherExpense.Text) - Val(Me.txtCashDiscount.Text) - Val(txtDiscAmount.Text)
            dbltemp = 0
            dblnewtaxabletot = 0


            ' The second pass checks only the name and the item code tag, not the item name tag
            ' tested in the first pass.
            For Row = 0 To DGVItem.Rows.Count - 1


                If Not DGVItem.Item(CItemName, Row).Value Is Nothing And Val(DGVItem.Item(CItemCode, Row).Tag) > 0 Then


                    dblVatPer = VAL(DGVItem.Item(ctaxPer, Row).Value.ToString)
                    dblCessPer = VAL(DGVItem.Item(cCCessPer, Row).Value.ToString)
                    dblccqty = VAL(DGVItem.Item(cCCompCessQty, Row).Value.ToString)


                    dblFloodPer = VAL(DGVItem.Item(cFloodCessPer, Row).Value.ToString)
                    ' The row's share is proportional to its value after item discount. For
                    ' example, a discount of 50 on a total of 1000 gives a row worth 200 a share
                    ' of 10, and the shares add up to the whole discount.
                    DGVItem.Item(cBillDisc, Row).Value = 0
                    dblTaxable = VAL(DGVItem.Item(cGrossValueAfterRateDiscount, Row).Value)
                    If dblTaxableTotal > 0 Then
                        DGVItem.Item(cBillDisc, Row).Value = (dblDiscAmount / dblTaxableTotal) * dblTaxable
                    End If

                    If Val(DGVItem.Item(ctaxPer, Row).Value.ToString) > 0 AndAlso CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) <> 0 Then
                        ' Column 17 and cNonTaxable must still hold the first-pass values here.
                        ' This step takes the row's discount share off whichever of the two
                        ' applies; in tax mode 0 the first pass put the whole value in
                        ' cNonTaxable, whatever the tax percent.
                        dblnewtaxabletot = VAL(DGVItem.Item(ctaxable, Row).Value) - Val(DGVItem.Item(cBillDisc, Row).Value)
                        dblNonTaxAmt = 0
                    Else
                        dblNonTaxAmt = VAL(DGVItem.Item(cNonTaxable, Row).Value) - VAL(DGVItem.Item(cBillDisc, Row).Value)
                        dblnewtaxabletot = 0
                    End If
                    ' Each row now carries its value after the bill discount, in exactly one of
                    ' the two columns.
                    DGVItem.Item(ctaxable, Row).Value = dblnewtaxabletot
                    DGVItem.Item(cNonTaxable, Row).Value = dblNonTaxAmt
                    ' GST and the percent cess are both taken from the discounted taxable value.
                    ' The quantity cess is the quantity times the per-unit cess, and free units
                    ' are not included.
                    dblVATAmt = VAL(DGVItem.Item(ctaxable, Row).Value) * VAL(DGVItem.Item(ctaxPer, Row).Value) / 100
                    dblCessAmt = VAL(DGVItem.Item(ctaxable, Row).Value) * VAL(dblCessPer) / 100
                    DBLCESST = VAL(DGVItem.Item(cQty, Row).Value) * VAL(dblccqty)

                    ' Flood cess applies only in tax mode 2 with an empty GST number. Otherwise it
                    ' stays at the zero set before the loop.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        If txtGSTNo.Text = "" Then
                            dblFloodAmt = VAL(DGVItem.Item(ctaxable, Row).Value) * VAL(dblFloodPer) / 100
                        End If
                    Else
                        dblFloodAmt = 0
                    End If
                    ' The row's cess amounts are kept in the cess cells' tags, while the cells
                    ' themselves keep the percent and the per-unit rate.
                    DGVItem.Item(cCCessPer, Row).Tag = dblCessAmt
                    DGVItem.Item(cCCompCessQty, Row).Tag = DBLCESST
                    DGVItem.Item(cFloodCessAmt, Row).Value = dblFloodAmt
                    dblFloodTotal = dblFloodTotal + dblFloodAmt
                    dblTotalCess = dblTotalCess + dblCessAmt
                    DBLCESSQ = DBLCESSQ + DBLCESST
                    ' The tax columns are rewritten per mode as in the first pass, now from the
                    ' discounted values. In mode 1 the tax column now receives the tax amount,
                    ' while the GST columns stay at zero.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                        DGVItem.Item(ctaxable, Row).Value = 0
                        DGVItem.Item(ctax, Row).Value = 0
                        DGVItem.Item(cCGST, Row).Value = 0
                        DGVItem.Item(cSGST, Row).Value = 0
                        DGVItem.Item(cIGST, Row).Value = 0
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then

                        If Val(DGVItem.Item(ctaxPer, Row).Value.ToString) > 0 Then
                            DGVItem.Item(ctaxable, Row).Value = VAL(DGVItem.Item(ctaxable, Row).Value)
                            DGVItem.Item(cNonTaxable, Row).Value = 0
                        Else
                            DGVItem.Item(cNonTaxable, Row).Value = VAL(DGVItem.Item(cNonTaxable, Row).Value)
                            DGVItem.Item(ctaxable, Row).Value = 0
                        End If
                        DGVItem.Item(ctax, Row).Value = dblVATAmt
                        DGVItem.Item(cCGST, Row).Value = 0
                        DGVItem.Item(cSGST, Row).Value = 0
                        DGVItem.Item(cIGST, Row).Value = 0
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        DGVItem.Item(ctax, Row).Value = dblVATAmt
                        If Val(DGVItem.Item(ctaxPer, Row).Value.ToString) > 0 Then
                            DGVItem.Item(ctaxable, Row).Value = VAL(DGVItem.Item(ctaxable, Row).Value)
                            DGVItem.Item(cNonTaxable, Row).Value = 0
                        Else
                            DGVItem.Item(cNonTaxable, Row).Value = VAL(DGVItem.Item(cNonTaxable, Row).Value)
                            DGVItem.Item(ctaxable, Row).Value = 0
                        End If
                        If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                            DGVItem.Item(cCGST, Row).Value = 0
                            DGVItem.Item(cSGST, Row).Value = 0
                            DGVItem.Item(cIGST, Row).Value = dblVATAmt
                        Else
                            DGVItem.Item(cCGST, Row).Value = dblVATAmt * 0.5
                            DGVItem.Item(cSGST, Row).Value = dblVATAmt * 0.5
                            DGVItem.Item(cIGST, Row).Value = 0
                        End If
                    End If
                    ' The split totals are summed from the unrounded cells, because the rounding
                    ' to the business format happens further down in this row.
                    dblTotalIGSTF = dblTotalIGSTF + VAL(DGVItem.Item(cIGST, Row).Value)
                    dblTotalSGSTF = dblTotalSGSTF + VAL(DGVItem.Item(cSGST, Row).Value)
                    dblTotalCGSTF = dblTotalCGSTF + VAL(DGVItem.Item(cCGST, Row).Value)
                    ' The total tax is rounded after each row is added, using each row's already
                    ' rounded tax.
                    dblTotalTaxAmt = FormatAmt(VAL(dblTotalTaxAmt) + VAL(Format(VAL(dblVATAmt), DCSApp.GBizAmt)), DCSApp.GBizAmt)
                    dblGArs = dblGArs + VAL(DGVItem.Item(ctaxable, Row).Value)
                    dblNars = dblNars + VAL(DGVItem.Item(cNonTaxable, Row).Value)
                    ' The net amount includes the percent cess, the flood cess and the quantity
                    ' cess as well as GST.
                    DGVItem.Item(cNetAmount, Row).Value = FormatAmt(VAL(DGVItem.Item(ctaxable, Row).Value) + VAL(DGVItem.Item(cNonTaxable, Row).Value) + VAL(DGVItem.Item(ctax, Row).Value) + VAL(dblCessAmt) + VAL(dblFloodAmt) + VAL(DBLCESST), "")
                    dblTotalAmt = VAL(dblTotalAmt) + VAL(DGVItem.Item(cNetAmount, Row).Value)
                    dblTotalQty = VAL(DGVItem.Item(cQty, Row).Value.ToString)

                    ' Free units are valued at the row's tax-free net per paid unit. For example,
                    ' a net of 118 with tax of 18 over 2 units gives 50 per unit, and one free
                    ' unit adds 50.
                    If VAL(DGVItem.Item(cFree, Row).Value) > 0 Then
                        Dim SchemeRate As Double = (VAL(DGVItem.Item(cNetAmount, Row).Value.ToString) - VAL(DGVItem.Item(ctax, Row).Value.ToString)) / dblTotalQty
                        dblSchemeAmountTotal += SchemeRate * VAL(DGVItem.Item(cFree, Row).Value)
                    End If
                    DGVItem.Item(cDiscAmount, Row).Value = Format(VAL(DGVItem.Item(cDiscAmount, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cBillDisc, Row).Value = Format(VAL(DGVItem.Item(cBillDisc, Row).Value), DCSApp.GBizAmt)
                    ' The tag keeps the taxable value to six decimals before the cell is rounded
                    ' for display.
                    DGVItem.Item(ctaxable, Row).Tag = Format(VAL(DGVItem.Item(ctaxable, Row).Value), "#0.000000")
                    DGVItem.Item(ctaxable, Row).Value = Format(VAL(DGVItem.Item(ctaxable, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(ctax, Row).Value = Format(VAL(DGVItem.Item(ctax, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cIGST, Row).Value = Format(VAL(DGVItem.Item(cIGST, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cSGST, Row).Value = Format(VAL(DGVItem.Item(cSGST, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cCGST, Row).Value = Format(VAL(DGVItem.Item(cCGST, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cNetAmount, Row).Value = Format(VAL(DGVItem.Item(cNetAmount, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cNetAmount, Row).Value = Format(VAL(DGVItem.Item(cNetAmount, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cGrossValueAfterRateDiscount, Row).Value = Format(VAL(DGVItem.Item(cGrossValueAfterRateDiscount, Row).Value), DCSApp.GBizAmt)
                    DGVItem.Item(cNonTaxable, Row).Value = Format(VAL(DGVItem.Item(cNonTaxable, Row).Value), DCSApp.GBizAmt)
                    ' Agent commission is taken from the rounded net amount. The summed figure is
                    ' used only when the commission mode below is ITEM.
                    If VAL(DGVItem.Item(cAgentCommPer, Row).Value) > 0 Then  'calculate commission amount
                        dblCommissionAmt = dblCommissionAmt + ((VAL(DGVItem.Item(cNetAmount, Row).Value) * VAL(DGVItem.Item(cAgentCommPer, Row).Value)) / 100)
                    End If
                End If
            Next
            ' The final total replaces the first pass's figure in cIGST, and the same value is
            ' written again below.
            dgv.SetValue(cIGST, FormatAmt(VAL(VAL(dblTotalAmt)), DCSApp.Gdecimal))
            dgv.SetValue(4, FormatAmt(Val(dblItemGrossTotal), DCSApp.Gdecimal))
            dgv.SetValue(5, FormatAmt(Val(dblGrossValueAfterRateDiscountTotal), DCSApp.Gdecimal))
            dgv.SetValue(6, FormatAmt(Val(dblItemDiscAmtTotal), DCSApp.Gdecimal))
            dgv.SetValue(9, FormatAmt(Val(dblGCF), DCSApp.Gdecimal))
            dgv.SetValue(10, FormatAmt(Val(dblGArs), DCSApp.Gdecimal))
            dgv.SetValue(11, FormatAmt(Val(dblNars), DCSApp.Gdecimal))
            dgv.SetValue(12, FormatAmt(Val(dblTotalTaxAmt), DCSApp.Gdecimal))
            dgv.SetValue(16, FormatAmt(Val(dblTotalTaxAmt), DCSApp.Gdecimal))

            dgv.SetValue(13, FormatAmt(Val(dblTotalCGSTF), DCSApp.Gdecimal))
            dgv.SetValue(14, FormatAmt(Val(dblTotalSGSTF), DCSApp.Gdecimal))
            dgv.SetValue(15, FormatAmt(Val(dblTotalIGSTF), DCSApp.Gdecimal))
            dgv.SetValue(17, FormatAmt(Val(dblTotalCess), DCSApp.Gdecimal))
            dgv.SetValue(18, FormatAmt(Val(DBLCESSQ), DCSApp.Gdecimal))
            dgv.SetValue(ctax, FormatAmt(Val(dblFloodTotal), DCSApp.Gdecimal))
            dgv.SetValue(cIGST, FormatAmt(Val(dblTotalAmt), DCSApp.Gdecimal))
            ' The quantity summary includes free units, while cRateinclusive uses only paid units.
            dgv.SetValue(1, FormatAmt(Val(dblTotalQtyF), DCSApp.Gdecimal))
            dgv.SetValue(cRateinclusive, FormatAmt(Val(dblRateInclusive), DCSApp.Gdecimal))

            ' The bill discount is already inside dblTotalAmt through the second pass, so only
            ' cash discount, the gift voucher and other expense are applied here.
            BalanceAmt = FormatAmt(Val(dblTotalAmt) - Val(txtCashDiscount.Text) - Val(txtGvDiscount.Text) + Val(txtOtherExpense.Text), "")
            BalanceAmt = FormatAmt(Val(dblTotalAmt) - Val(txtCashDiscount.Text) - Val(txtGvDiscount.Text) + Val(txtOtherExpense.Text), "")
            Dim dblRoundOff As Double

            ' Any positive mode other than 4 lets RoundOffAmount choose the rounded balance and
            ' shows the difference in txtRoundOff. For example, a result of 1235 for a balance of
            ' 1234.56 shows 0.44. Mode 4 adds the round off already typed in the box.
            If mytrans.IntRoundOffMode > 0 Then
                If (mytrans.IntRoundOffMode <> 4) Then
                    dblRoundOff = 0

                    dblRoundOff = RoundOffAmount(BalanceAmt, mytrans.IntRoundOffMode, mytrans.DBLRoundOffBlock, 2)
                    Me.txtRoundOff.Text = FormatAmt(dblRoundOff - Val(Val(BalanceAmt)), "")
                    BalanceAmt = dblRoundOff
                Else
                    BalanceAmt = BalanceAmt + Val(txtRoundOff.Text)
                End If
            End If
            ' The balance is normalised here, and every step below reads this rounded value.
            BalanceAmt = FormatAmt(Val(BalanceAmt), "")
            ' BalanceAmt now holds this bill's balance, so the B2CL test compares against it. A GST
            ' number of five or more characters marks the bill as B2B before the interstate check.
            If Val(Len(txtGSTNo.Text)) >= 5 Then
                dgv.SetValue(cSGST, "GSTR1 B2B")
            ElseIf dgv.GetValue(cCGST) = "INTERSTATE" And Val(BalanceAmt) > 250000 Then
                dgv.SetValue(cSGST, "GSTR1 B2CL")
            Else
                dgv.SetValue(cSGST, "GSTR1 B2CS")
            End If
            ' The commission mode is read from summary cell cItemID. A value containing BILL in
            ' any case, such as BILL@2, takes 2 percent of the balance. With no part after the @,
            ' the summed item commission is kept.
            If dgv.GetValue(cItemID) = "ITEM" Then
                dgv.SetValue(2, dblCommissionAmt)

            ElseIf dgv.GetValue(cItemID) = "NONE" Then
                dgv.SetValue(2, 0)
            ElseIf (InStr(dgv.GetValue(cItemID), "BILL", CompareMethod.Text) > 0) Then
                Dim RetArr() As String = Split(dgv.GetValue(cItemID), "@")
                If UBound(RetArr) > 0 Then
                    dblCommissionAmt = Val(BalanceAmt) * Val(RetArr(1)) / 100
                End If
                dgv.SetValue(2, dblCommissionAmt)
            End If
            If mytrans.blnShowSecondScreen Then
                If Val(BalanceAmt) > 0 Then ShowSecondScreen("BILL")
            End If
            'Round off When Other Expense Value Added
            Dim dblroundoffnew As Double = Val(txtOtherExpense.Text) - Val(txtCashDiscount.Text) + Val(txtRoundOff.Text) + Val(txtCostAllocation.Text)
            ' Other expense, round off and cost allocation, minus cash discount, are spread over
            ' the rows in proportion to each row's value after discount. This pass reads every
            ' row, without the item filter.
            Dim dblNewGrosswithoutTax1 As Double = 0
            Dim sumGSTBillDiscAmt As Double = 0
            For Row = 0 To DGVItem.Rows.Count - 1
                dblNewGrosswithoutTax1 = VAL(DGVItem.Item(ctaxable, Row).Value) + Val(DGVItem.Item(cNonTaxable, Row).Value)
                sumGSTBillDiscAmt = 0
                dblNewDiscount = 0
                If DGVItem.Item(cQty, Row).Value Is Nothing Then DGVItem.Item(cQty, Row).Value = ""
                If DGVItem.Item(cFree, Row).Value Is Nothing Then DGVItem.Item(cFree, Row).Value = ""
                ' Mono's new row keeps no value set in it, so its cells are read as Nothing (0).
                Dim tmpGr As Double = Val(DGVItem.Item(cQty, Row).Value) + Val(DGVItem.Item(cFree, Row).Value)
                ' For example, charges of 10 over row totals of 1000 give a row worth 200 with 4
                ' units an extra 0.5 per unit.
                If Val(DGVItem.Item(cQty, Row).Value) > 0 And (dblGArs + dblNars) <> 0 Then
                    dblNewDiscount = (dblroundoffnew / (dblGArs + dblNars)) * dblNewGrosswithoutTax1 / Val(DGVItem.Item(cQty, Row).Value)
                End If
                If dblNewGrosswithoutTax1 > 0 Then
                    ' The row's value is spread over paid and free units together. For example,
                    ' 200 over 4 paid and 1 free unit gives 40, and adding 0.5 stores 40.5 in
                    ' cCrate.
                    sumGSTBillDiscAmt = dblNewGrosswithoutTax1 / (Val(DGVItem.Item(cQty, Row).Value) + Val(DGVItem.Item(cFree, Row).Value))
                End If
                sumGSTBillDiscAmt = sumGSTBillDiscAmt + dblNewDiscount
                DGVItem.Item(cCrate, Row).Value = sumGSTBillDiscAmt
                Dim dtemp1 As Double = 0
                ' Savings are counted only where MRP is above the rate, over paid and free units.
                ' For example, an MRP of 120 against a rate of 100 on 5 units gives 100.
                If Val(DGVItem.Item(cMRP, Row).Value) > Val(DGVItem.Item(cRate, Row).Value) Then
                    dtemp1 = Val(DGVItem.Item(cMRP, Row).Value) * tmpGr - Val(DGVItem.Item(cRate, Row).Value) * tmpGr
                End If
                If tmpGr > 0 Then
                    dbltemp = dbltemp + dtemp1
                End If
            Next
            ' The savings figure adds the item, bill and cash discounts and subtracts other
            ' expense before it goes to summary cell cNetAmount.
            dbltemp = dbltemp + Val(txtItemDiscAmount.Text) + Val(txtDiscAmount.Text) + Val(txtCashDiscount.Text) - Val(txtOtherExpense.Text)
            dgv.SetValue(cNetAmount, FormatAmt(Val(Val(dbltemp)), DCSApp.Gdecimal))
            ' Balances above this limit raise a tray notice and are shown as zero.
            If Val(BalanceAmt) > 1000000000 Then
                mdlMain.NotifyIcon("Sales Value Calculation", "Software is unable to calculate higher values than 100000000. Kindly limit the values or correct if given by mistake", 5000)
                BalanceAmt = "000"
            End If
            ' The balance label, the pole display and the window caption are refreshed last, and
            ' the form is marked as changed.
            lblBalance.Text = Format(BalanceAmt, DCSApp.GBizAmt)
            WriteToPoleDisplay(StrLastAddeddItemForPOleDisplay, "Amount :" & lblBalance.Text)
            Text = mytrans.MVchType + " .............. [" & IIf(mytrans.BlnEditMode, "Edit Mode", "New Mode") & "] ................VchNo : " & txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString & "............Party : " & txtpartySearch.Text
            mecaption.Text = Text
            blnIsWindowDirty = True

        Catch ex As Exception
            ' Any exception ends the calculation at that point and shows the message with a
            ' suffix, so the grid and summary keep whatever had been written before the failure.
            MsgBox(ex.Message & " CALC Total", MsgBoxStyle.Information)
        End Try

    End Sub

End Class
