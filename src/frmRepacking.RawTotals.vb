' Recalculates the raw-item grid of the repacking form and publishes its totals. The work runs in
' three passes that must stay in this order. The first pass prices each qualifying row, splits its
' amount into taxable or non-taxable according to the tax mode chosen in cmbTaxMode, and writes
' those cells. The second pass reads those cells back, adds percentage and per-quantity cess,
' writes each row's net amount and builds the totals that go to the dgv slots. The third pass
' derives a per-unit rate from the second pass's cells, and the net total is then checked against
' an upper limit.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "Calculation..."
    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads the grid, cmbTaxMode and dblInetamount, and
    ''' writes grid cells, cell Tags, dgv slots and lblBalance.
    ''' </summary>
    Private Sub CALCTOTALRaw()
        Try
            ' Every summary slot is reset first, so if a row throws before the final writes, the
            ' slots show these placeholders rather than the previous totals.
            dgv.SetValue(2, "00")
            dgv.SetValue(5, "00.00")
            dgv.SetValue(8, "0.00")
            dgv.SetValue(11, "0.00")
            dgv.SetValue(14, "0.00")
            dgv.SetValue(17, "0.00")
            dgv.SetValue(20, "0.00")
            dgv.SetValue(23, "0.00")
            dgv.SetValue(26, "0.00")
            dgv.SetValue(29, "0.00")
            dgv.SetValue(32, "0.00")
            Dim dblqty As Double = 0
            Dim dblrate As Double = 0
            Dim dblfrate As Double = 0.0
            Dim dblamount As Double = 0.0
            Dim dblTotalAmount As Double = 0.0
            Dim dblItemDisc As Double = 0.0
            Dim dblDiscount As Double = 0.0
            Dim tramount As Double = 0.0
            Dim dbltramount As Double = 0.0
            Dim tvamount As Double = 0.0
            Dim tcamount As Double = 0.0
            Dim tI As Double = 0.0
            Dim vatamount As Double = 0.0
            Dim amount As Double = 0.0
            Dim GalTotamt As Double = 0.0

            Dim catdiscamt As Double = 0.0
            Dim vatdiscamt As Double = 0.0
            Dim catdisc1, catdisc2 As Double
            Dim dblItax As Double = 0.0
            Dim dblTempTotal As Double = 0.0
            ' Starts from the form's running net amount, but only the first pass adds to it before
            ' the reset below.
            Dim dblTempNetTotal As Double = dblInetamount
            Dim discountper As Double = 0
            Dim totalAmt As Double = 0.0

            ' The first pass only handles rows that have an item name and a numeric Tag above zero
            ' on that name cell.
            For vcntRow As Integer = 0 To dgvItemRaw.Rows.Count - 1
                If dgvItemRaw.Item(cRawItemName, vcntRow).Value IsNot Nothing Then
                    ' A Tag of zero or one that is not numeric makes Val return 0, so that row is
                    ' skipped in this pass and keeps its old serial number and amounts.
                    If Val(dgvItemRaw.Item(cRawItemName, vcntRow).Tag.ToString) > 0 Then

                        ' A DBNull quantity is written back as 0 so that the ToString and Val
                        ' calls below read a number.
                        If IsDBNull(dgvItemRaw.Item(cRawQty, vcntRow).Value) Then dgvItemRaw.Item(cRawQty, vcntRow).Value = 0

                        dblrate = Val(dgvItemRaw.Item(cRawRate, vcntRow).Value.ToString)
                        dblqty = Val(dgvItemRaw.Item(cRawQty, vcntRow).Value.ToString)

                        ' GalTotamt sums quantities, not money, and ends up in slot 2.
                        GalTotamt += dblqty
                        ' Serial numbers follow the grid row index plus one, so skipped rows leave
                        ' gaps.
                        dgvItemRaw.Item(cRawSlNo, vcntRow).Value = vcntRow + 1

                        'Calculations For Inclusive and Exclusive Tax
                        dblfrate = dblrate
                        'Discount Calculation
                        dblItemDisc = Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString)

                        '''''''''''''''''''''''''''' Category Discount Calculations ''''''''''''''''''''''''''''
                        'Category Discount1 in Percentage ,catdiscount2 in flat amount
                        catdisc1 = Val(dgvItemRaw.Item(cRawCCessPer, vcntRow).Value.ToString)
                        ' catdisc1 is a percentage and catdisc2 a flat amount per unit; the second
                        ' pass uses both again.
                        catdisc2 = Val(dgvItemRaw.Item(cRawCCompCessQty, vcntRow).Value.ToString)

                        ' The rate counts as tax-inclusive when the flag reads YES in any case or
                        ' has the numeric value 1.
                        If dgvItemRaw.Item(cRawRateinclusive, vcntRow).Value.ToString.ToUpper = "YES" Or Val(dgvItemRaw.Item(cRawRateinclusive, vcntRow).Value.ToString) = 1 Then   '' Checking Batch Tax is Inclue
                            ' The tax percent and catdisc1 are passed together as one combined
                            ' percentage when the inclusive rate is converted to an exclusive one.
                            dblrate = GetRateExclusive(Val(dblfrate), Val(catdisc1 + dblItemDisc), 0, 0, 0, 0)
                        Else
                            dblrate = Val(dblfrate)
                        End If
                        'Amount Calculation
                        dblamount = dblrate * dblqty
                        ' Example: qty 4 at an exclusive rate of 25 gives a gross of 100 in this
                        ' cell.
                        dgvItemRaw.Item(cRawGrossAmt, vcntRow).Value = dblamount

                        'Gross Calculation
                        dblTotalAmount += dblamount

                        'Discount Calculation
                        discountper = dblqty * dblrate
                        ' This value is the same qty times rate product as the gross, because
                        ' nothing is subtracted from it in this path.
                        dblDiscount = discountper
                        dgvItemRaw.Item(cRawGrossValueAfterRateDiscount, vcntRow).Value = dblDiscount

                        'discount in Ammount
                        dbltramount += Val(dblDiscount)

                        ' total amount after discount added
                        totalAmt = dblDiscount

                        'Total Amount calculation for each item
                        dblTempTotal += totalAmt

                        ' amount is the value the tax split below works on.
                        amount = totalAmt

                        ' The second pass reads this cell as its starting amount.
                        dgvItemRaw.Item(cRawGrossValueAfterRateDiscount, vcntRow).Value = amount

                        '=================TAXABLE or NON-TAXABLE
                        If Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString) > 0 Then '''' Taxable 
                            tcamount = 0
                            ' Example: an amount of 100 at a tax rate of 5 gives tvamount 5, which
                            ' the second pass recomputes from the taxable cell.
                            tvamount = (amount * CDbl(Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString))) / 100
                            tramount += amount
                        Else '''' Non- Taxable 
                            tvamount = 0
                            tcamount = amount
                            tI += amount
                        End If

                        '================================================================================================
                        '=================Alingnment of tax ==============================================================
                        '================================================================================================

                        If (CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0) Then
                            ' In mode 0 every row is treated as non-taxable, whatever its tax
                            ' percent.
                            dgvItemRaw.Item(cRawtaxable, vcntRow).Value = 0
                            dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = amount
                            dgvItemRaw.Item(cRawtax, vcntRow).Value = 0
                            dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value = 0

                            ' The Tag of the GST cell holds the tax percent only in mode 2; it is
                            ' 0 in the other modes.
                            dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Tag = 0
                        ElseIf (CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1) Then
                            If Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString) > 0 Then  '' Taxable 
                                dgvItemRaw.Item(cRawtaxable, vcntRow).Value = amount
                                dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = 0
                            Else                                                           '' Non-Taxable 
                                dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = amount
                                dgvItemRaw.Item(cRawtaxable, vcntRow).Value = 0
                            End If
                            ' Mode 1 splits taxable from non-taxable but leaves the GST columns at
                            ' zero in this pass.
                            dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value = 0 ''sat

                            dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Tag = 0
                        ElseIf (CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2) Then
                            If Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString) > 0 Then  '' Taxable 
                                dgvItemRaw.Item(cRawtaxable, vcntRow).Value = amount
                                dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = 0
                            Else                                                           '' Non-Taxable 
                                dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = amount
                                dgvItemRaw.Item(cRawtaxable, vcntRow).Value = 0
                            End If
                            ' Only mode 2 writes the tax amount into both the tax cell and the GST
                            ' cell here.
                            dgvItemRaw.Item(cRawtax, vcntRow).Value = tvamount
                            dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value = tvamount

                            dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Tag = Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString)
                        End If

                        dbltramount += tvamount
                        ' In the example, net is 100 plus 5, which is 105.
                        dgvItemRaw.Item(cRawNetAmount, vcntRow).Value = amount + tvamount

                        ' Adding the cell Value straight to a Double relies on late conversion of
                        ' the object.
                        dblTempNetTotal += dgvItemRaw.Item(cRawNetAmount, vcntRow).Value
                    End If
                End If
            Next

            ' All money totals are reset here, so the second pass rebuilds them from the cells.
            ' Only dblTotalAmount and GalTotamt carry over from the first pass.
            dblTempNetTotal = 0
            tramount = 0
            tI = 0
            dbltramount = 0
            tvamount = 0
            tcamount = 0
            dblItax = 0
            For vcntRow As Integer = 0 To dgvItemRaw.Rows.Count - 1
                ' Unlike the first pass, this pass does not check the Tag, so any named row is
                ' included.
                If dgvItemRaw.Item(cRawItemName, vcntRow).Value IsNot Nothing Then
                    catdiscamt = Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString)
                    catdisc1 = Val(dgvItemRaw.Item(cRawCCessPer, vcntRow).Value.ToString)
                    catdisc2 = Val(dgvItemRaw.Item(cRawCCompCessQty, vcntRow).Value.ToString)
                    ' This reads the amount the first pass stored, so a row the first pass skipped
                    ' keeps its older value.
                    amount = Val(dgvItemRaw.Item(cRawGrossValueAfterRateDiscount, vcntRow).Value)
                    Dim taxable, tax As Double
                    ' If column 12 is above zero and the tax mode is not 0, the row keeps its
                    ' column 11 amount; otherwise it keeps its column 21 amount. The other column
                    ' is zeroed, so each row holds only one of the two.
                    If Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString) > 0 AndAlso CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) <> 0 Then
                        ' In mode 0 this branch is never taken, so taxable becomes 0 and no
                        ' percentage tax or percentage cess arises.
                        taxable = Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value)
                        tax = 0
                    Else
                        tax = Val(dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value)
                        taxable = 0
                    End If
                    dgvItemRaw.Item(cRawtaxable, vcntRow).Value = taxable
                    dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = tax
                    ' The tax is worked out again from the cleaned taxable cell. In the example,
                    ' 100 × 5 / 100 = 5.
                    tvamount = Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value) * Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value) / 100
                    ' Percentage cess is charged on the taxable amount only. Example: 100 at 1
                    ' percent gives 1.
                    vatdiscamt = Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value) * catdisc1 / 100
                    ' Flat cess is charged per unit on the quantity, so it applies even to
                    ' non-taxable rows. Example: 4 × 0.5 = 2.
                    catdiscamt = Val(dgvItemRaw.Item(cRawQty, vcntRow).Value) * catdisc2

                    ' Each cess amount is kept per row in the Tag of its percent or rate cell.
                    dgvItemRaw.Item(cRawCCessPer, vcntRow).Tag = vatdiscamt
                    dgvItemRaw.Item(cRawCCompCessQty, vcntRow).Tag = catdiscamt

                    vatamount += vatdiscamt
                    tcamount += catdiscamt
                    If (CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0) Then
                        dgvItemRaw.Item(cRawtaxable, vcntRow).Value = 0
                        dgvItemRaw.Item(cRawtax, vcntRow).Value = 0
                        dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value = 0
                    ElseIf (CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1) Then

                        If Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString) > 0 Then   '' Taxable 
                            ' This writes the same value back, now as a number.
                            dgvItemRaw.Item(cRawtaxable, vcntRow).Value = Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value)
                            dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = 0
                        Else                                                            '' Non-Taxable 
                            dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = Val(dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value)
                            dgvItemRaw.Item(cRawtaxable, vcntRow).Value = 0
                        End If
                        ' Mode 1 puts the tax in the tax cell but keeps the GST cell at zero.
                        dgvItemRaw.Item(cRawtax, vcntRow).Value = tvamount
                        dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value = 0
                    ElseIf (CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2) Then
                        dgvItemRaw.Item(cRawtax, vcntRow).Value = tvamount

                        If Val(dgvItemRaw.Item(cRawtaxPer, vcntRow).Value.ToString) > 0 Then   '' Taxable 
                            dgvItemRaw.Item(cRawtaxable, vcntRow).Value = Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value)
                            dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = 0
                        Else  '' Non-Taxable 
                            dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value = Val(dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value)
                            dgvItemRaw.Item(cRawtaxable, vcntRow).Value = 0
                        End If

                        ' In mode 2 the GST cell mirrors the tax cell.
                        dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value = tvamount
                    End If

                    dblItax += Val(dgvItemRaw.Item(cRawGSTTaxPer, vcntRow).Value)

                    dbltramount += tvamount
                    ' These sums feed slots 11 and 14 below.
                    tramount += Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value)
                    tI += Val(dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value)

                    ' Net is taxable plus non-taxable plus tax plus both cess amounts. The example
                    ' gives 100 + 0 + 5 + 1 + 2 = 108.
                    dgvItemRaw.Item(cRawNetAmount, vcntRow).Value = FormatAmt(Val(dgvItemRaw.Item(cRawtaxable, vcntRow).Value) + Val(dgvItemRaw.Item(cRawNonTaxable, vcntRow).Value) + Val(dgvItemRaw.Item(cRawtax, vcntRow).Value) + Val(vatdiscamt) + Val(catdiscamt), "")

                    dblTempNetTotal += Val(dgvItemRaw.Item(cRawNetAmount, vcntRow).Value)
                    dblqty = Val(dgvItemRaw.Item(cRawQty, vcntRow).Value.ToString)
                End If
            Next

            ' Totals are formatted with the decimal setting in DCSApp.Gdecimal. Slots 17 and 23
            ' both receive the tax total.
            dgv.SetValue(32, FormatAmt(Val(CDbl(dblTempNetTotal)), DCSApp.Gdecimal))

            dgv.SetValue(8, FormatAmt(Val(dblTotalAmount), DCSApp.Gdecimal))

            dgv.SetValue(11, FormatAmt(Val(tramount), DCSApp.Gdecimal))

            dgv.SetValue(14, FormatAmt(Val(tI), DCSApp.Gdecimal))

            dgv.SetValue(17, FormatAmt(Val(dbltramount), DCSApp.Gdecimal))

            dgv.SetValue(23, FormatAmt(Val(dbltramount), DCSApp.Gdecimal))

            dgv.SetValue(26, FormatAmt(Val(vatamount), DCSApp.Gdecimal))
            dgv.SetValue(29, FormatAmt(Val(tcamount), DCSApp.Gdecimal))

            dgv.SetValue(32, FormatAmt(Val(CDbl(dblTempNetTotal)), DCSApp.Gdecimal))

            dgv.SetValue(2, FormatAmt(Val(GalTotamt), DCSApp.Gdecimal))

            ' FormatAmt is called with an empty format here, and its result is turned into a
            ' Double for the limit check.
            Dim dblBalance As Double = FormatAmt(Val(dblTempNetTotal) - Val(0), "")

            mytrans.blnShowSecondScreen = True

            Dim vatTempAmt As Double = 0
            Dim satTempAmt As Double = 0
            Dim vatRate As Double = 0

            For vcnt As Integer = 0 To dgvItemRaw.Rows.Count - 1
                ' Per-unit rate = (taxable + non-taxable) / qty. Example: 100 / 4 = 25 goes into
                ' the rate column.
                vatTempAmt = Val(dgvItemRaw.Item(cRawtaxable, vcnt).Value) + Val(dgvItemRaw.Item(cRawNonTaxable, vcnt).Value)
                satTempAmt = 0
                vatRate = 0
                Dim dblRowQty As Double = Val(dgvItemRaw.Item(cRawQty, vcnt).Value)

                If vatTempAmt > 0 Then
                    ' This is Double division, so a row with a positive amount and zero quantity
                    ' gets Infinity rather than raising an error.
                    vatRate = vatTempAmt / Val(dgvItemRaw.Item(cRawQty, vcnt).Value)
                End If

                ' satTempAmt is always 0 at this point, so the rate is unchanged.
                vatRate = vatRate + satTempAmt

                dgvItemRaw.Item(cRawCrate, vcnt).Value = vatRate

                ' The MRP value minus the rate value, each times the quantity.
                Dim dblprofit As Double = Val(dgvItemRaw.Item(cRawMRP, vcnt).Value) * dblRowQty - Val(dgvItemRaw.Item(cRawRate, vcnt).Value) * dblRowQty
            Next

            ' The check uses the balance computed above rather than the label text.
            If dblBalance > 1000000000 Then
                ' The balance label is forced to a placeholder when the net total passes one
                ' billion.
                NotifyIcon("Sales Value Calculation", "Software is unable to calculate higher values than 100000000. Kindly limit the values or correct if given by mistake", 5000)
                lblBalance.Text = "000"
            End If

        Catch ex As Exception
            ' Any exception in the passes ends the method at once and is only shown in a message
            ' box, so the writes after the failing step do not happen.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region

End Class
