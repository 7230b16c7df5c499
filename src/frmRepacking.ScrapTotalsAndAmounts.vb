' Calculates single-item amounts for three item entry panels (unsuffixed, Scrap and Raw) and
' prices every row of the scrap item grid. Each calcItemAmount function reads quantity and rate
' from its text boxes. It takes tax% from row 7 and an inclusive flag from row 8 of its two-column
' grid, writes the exclusive rate, tax and net into form-level fields and then calls its grid
' total routine. CALCTOTALScrap makes three passes over dgvItemScrap: pricing rows, recomputing
' the tax split and charges with summary totals, and deriving a per-unit value. dblTaxPer and the
' other dbl fields are shared by all three calculations, so each call overwrites what the previous
' one left.
Imports System.Runtime.InteropServices
Imports ZensaNo.clsData
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region
    ''' <summary>
    ''' Prices each scrap grid row according to the tax mode chosen in cmbTaxMode and publishes
    ''' quantity, gross, taxable, exempt, tax, cess and net totals into numbered dgv slots. Problems
    ''' are reported in a message box rather than thrown.
    ''' </summary>
    Private Sub CALCTOTALScrap()
        Try


            ' Resets every summary slot first. Slots 6 and 21 are never rewritten below, so they
            ' keep these values, and any slot not yet reached when an exception occurs also stays
            ' at its reset value.
            dgv.SetValue(3, "00")
            dgv.SetValue(6, "00.00")
            dgv.SetValue(9, "0.00")

            dgv.SetValue(12, "0.00")
            dgv.SetValue(15, "0.00")
            dgv.SetValue(18, "0.00")
            dgv.SetValue(21, "0.00")

            dgv.SetValue(24, "0.00")
            dgv.SetValue(27, "0.00")
            dgv.SetValue(30, "0.00")
            dgv.SetValue(33, "0.00")

            Dim _UnitRate As Double = 0
            Dim _RateExclusive As Double = 0
            Dim _AmountExclusive As Double = 0
            Dim _TotalQty As Double = 0

            Dim _TotalAmountExclusive As Double = 0
            Dim _grosstotal As Double = 0
            Dim _grossValue As Double = 0
            Dim _totalGrossValue As Double = 0
            Dim _lineValue As Double = 0
            Dim _totalGrossValueAfterItemRateDiscount As Double = 0
            Dim _TotalDiscount As Double = 0
            Dim _TotalAmountBeforeDisc As Double = 0
            Dim _taxableAmount As Double = 0
            Dim _totalTaxAmount As Double = 0
            Dim _sumTaxAmount As Double = 0
            Dim _tempAdditionalCharges As Double = 0
            Dim _tempTaxableAmount As Double = 0
            Dim _sumAdditionalCharges As Double = 0
            Dim _sumTaxableAmount As Double = 0
            Dim _temptax As Double = 0
            Dim _Amount As Double = 0
            Dim _exemptAmount As Double = 0
            Dim _itemValueExclusiveOfTax As Double = 0
            Dim _totaladditionalCharges As Double = 0
            Dim _totalTaxableValueAfterItemDiscount As Double = 0
            Dim _total As Double = 0
            Dim _qtyTotal As Double = 0
            'Calculation
            _total = dblInetamount


            ' _total starts from dblInetamount, which calcItemAmountScrap sets just before calling
            ' here. It is reset to zero after this pass, so only the second pass decides the net
            ' total.
            For grdrow As Integer = 0 To (dgvItemScrap.Rows.Count - 1)

                If Not IsNothing(dgvItemScrap.Item(cScrapItemName, grdrow).Value) Then
                    ' A row is priced in this pass only when it has an item name and its name
                    ' cell's Tag is numerically above zero.
                    If (Val(dgvItemScrap.Item(cScrapItemName, grdrow).Tag.ToString) > 0) Then
                        'Calulation For row UnitRate
                        If IsDBNull(dgvItemScrap.Item(cScrapQty, grdrow).Value) Then
                            ' A DBNull quantity becomes 0 so that Val and the later passes always
                            ' read a number.
                            dgvItemScrap.Item(cScrapQty, grdrow).Value = 0
                        End If

                        _UnitRate = Val(dgvItemScrap.Item(cScrapRate, grdrow).Value.ToString)

                        _TotalQty = Val(dgvItemScrap.Item(cScrapQty, grdrow).Value.ToString)

                        _qtyTotal = _qtyTotal + _TotalQty

                        ' The serial number is the grid index plus one, so rows skipped by the
                        ' checks above leave gaps in the numbering.
                        dgvItemScrap.Item(cScrapSlNo, grdrow).Value = grdrow + 1

                        _RateExclusive = _UnitRate

                        ' In this pass these three variables simply hold the row's tax%, CCessPer
                        ' and CCompCessQty cell values.
                        _itemValueExclusiveOfTax = Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString)

                        _totaladditionalCharges = Val(dgvItemScrap.Item(cScrapCCessPer, grdrow).Value.ToString)

                        _totalTaxableValueAfterItemDiscount = Val(dgvItemScrap.Item(cScrapCCompCessQty, grdrow).Value.ToString)

                        ' The inclusive flag is accepted as "YES" in any letter case or as numeric
                        ' 1. Both tax% and CCessPer are passed to GetRateExclusive, so both are
                        ' taken out of the rate.
                        If dgvItemScrap.Item(cScrapRateinclusive, grdrow).Value.ToString.ToUpper = "YES" Or Val(dgvItemScrap.Item(cScrapRateinclusive, grdrow).Value.ToString) = 1 Then
                            _AmountExclusive = GetRateExclusive(Val(_RateExclusive), Val(_totaladditionalCharges + _itemValueExclusiveOfTax), 0, 0, 0, 0)
                        Else
                            _AmountExclusive = Val(_RateExclusive)
                        End If

                        ' For example, an exclusive rate of 200 and a quantity of 5 give 1000.
                        ' That value goes into GrossAmt and GrossValueAfterRateDiscount and
                        ' becomes the line value used below.
                        _TotalAmountExclusive = _AmountExclusive * _TotalQty
                        dgvItemScrap.Item(cScrapGrossAmt, grdrow).Value = _TotalAmountExclusive

                        _grosstotal += _TotalAmountExclusive

                        _grossValue = _TotalQty * _AmountExclusive
                        dgvItemScrap.Item(cScrapGrossValueAfterRateDiscount, grdrow).Value = _grossValue

                        _totalGrossValue += Val(_grossValue)

                        _lineValue = _grossValue
                        _totalGrossValueAfterItemRateDiscount += _lineValue

                        _TotalAmountBeforeDisc = _lineValue
                        dgvItemScrap.Item(cScrapGrossValueAfterRateDiscount, grdrow).Value = _TotalAmountBeforeDisc

                        ' With a positive tax% the tax is line value × tax% / 100, so 1000 at 18
                        ' gives 180. Otherwise the whole line value counts as exempt.
                        If Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString) > 0 Then
                            _taxableAmount = 0
                            _totalTaxAmount = _TotalAmountBeforeDisc * Val(Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString)) / 100
                            _Amount += _TotalAmountBeforeDisc
                        Else
                            _totalTaxAmount = 0
                            _taxableAmount = _TotalAmountBeforeDisc
                            _exemptAmount += _TotalAmountBeforeDisc
                        End If

                        ' Mode 0 puts the whole value in the non-taxable column with zero tax.
                        ' Mode 1 splits the value by tax% but keeps GSTTaxPer at zero. Mode 2
                        ' splits the value and also writes the tax amount into the tax and
                        ' GSTTaxPer columns, keeping the tax% in GSTTaxPer's Tag.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                            dgvItemScrap.Item(cScraptaxable, grdrow).Value = 0
                            dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = _TotalAmountBeforeDisc
                            dgvItemScrap.Item(cScraptax, grdrow).Value = 0
                            dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value = 0
                            dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then

                            If Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString) > 0 Then
                                dgvItemScrap.Item(cScraptaxable, grdrow).Value = _TotalAmountBeforeDisc

                                dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = 0
                            Else
                                dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = _TotalAmountBeforeDisc
                                dgvItemScrap.Item(cScraptaxable, grdrow).Value = 0
                            End If
                            dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value = 0
                            dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Tag = 0


                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                            If Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString) > 0 Then
                                dgvItemScrap.Item(cScraptaxable, grdrow).Value = _TotalAmountBeforeDisc

                                dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = 0
                            Else
                                dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = _TotalAmountBeforeDisc
                                dgvItemScrap.Item(cScraptaxable, grdrow).Value = 0
                            End If

                            dgvItemScrap.Item(cScraptax, grdrow).Value = _totalTaxAmount
                            dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value = _totalTaxAmount
                            dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Tag = Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString)
                        End If

                        _sumTaxAmount += _totalTaxAmount
                        ' This net amount is provisional; the second pass overwrites it with the
                        ' value that remains.
                        dgvItemScrap.Item(cScrapNetAmount, grdrow).Value = _TotalAmountBeforeDisc + _totalTaxAmount
                        _total = Val(_total) + dgvItemScrap.Item(cScrapNetAmount, grdrow).Value
                    End If
                End If
            Next

            ' The tax, taxable, exempt and net accumulators restart here for the second pass. The
            ' gross total and quantity total are kept from the first pass.
            _total = 0
            _Amount = 0
            _exemptAmount = 0
            _totalTaxAmount = 0
            _sumTaxAmount = 0
            Dim _tempTaxPer As Double = 0

            'Line level calculation
            For grdrow As Integer = 0 To (dgvItemScrap.Rows.Count - 1)
                ' This pass checks only the item name, not the Tag, so it works from whatever
                ' values the row's cells already hold.
                If Not IsNothing(dgvItemScrap.Item(cScrapItemName, grdrow).Value) Then
                    _itemValueExclusiveOfTax = Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString)
                    _totaladditionalCharges = Val(dgvItemScrap.Item(cScrapCCessPer, grdrow).Value.ToString)
                    _totalTaxableValueAfterItemDiscount = Val(dgvItemScrap.Item(cScrapCCompCessQty, grdrow).Value.ToString)

                    _lineValue = Val(dgvItemScrap.Item(cScrapGrossValueAfterRateDiscount, grdrow).Value)

                    ' Only one of column 11 and column 21 stays non-zero: column 11 when the row's
                    ' tax% is positive outside tax mode 0, column 21 otherwise.
                    If Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString) > 0 AndAlso cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) <> 0 Then
                        ' Despite its name, _tempTaxPer carries the taxable amount that is written
                        ' back to the taxable column.
                        _tempTaxPer = Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value)
                        _taxableAmount = 0
                    Else
                        _taxableAmount = Val(dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value)
                        _tempTaxPer = 0
                    End If
                    dgvItemScrap.Item(cScraptaxable, grdrow).Value = _tempTaxPer
                    dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = _taxableAmount

                    ' Tax is computed from the taxable column, which is zero in mode 0 or when
                    ' tax% is not positive. For example, taxable 1000 at 18% gives 180.
                    _totalTaxAmount = Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value) * Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value) / 100

                    ' The CCessPer amount is a percentage of the taxable value, so 1% of 1000 is
                    ' 10. The CCompCessQty amount is a per-unit charge times quantity, so 2 × 5 is
                    ' 10.
                    _tempAdditionalCharges = Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value) * Val(_totaladditionalCharges) / 100

                    _tempTaxableAmount = Val(dgvItemScrap.Item(cScrapQty, grdrow).Value) * Val(_totalTaxableValueAfterItemDiscount)

                    ' These charge amounts are kept in the Tags of the percentage cells, so the
                    ' cells still show the rates.
                    dgvItemScrap.Item(cScrapCCessPer, grdrow).Tag = _tempAdditionalCharges
                    dgvItemScrap.Item(cScrapCCompCessQty, grdrow).Tag = _tempTaxableAmount

                    _sumAdditionalCharges += _tempAdditionalCharges
                    _sumTaxableAmount += _tempTaxableAmount

                    ' Modes 1 and 2 both show the computed tax in the tax column. Only mode 2 also
                    ' copies it into GSTTaxPer, and mode 0 zeroes the taxable, tax and GSTTaxPer
                    ' cells.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        dgvItemScrap.Item(cScraptaxable, grdrow).Value = 0
                        dgvItemScrap.Item(cScraptax, grdrow).Value = 0
                        dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        If Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString) > 0 Then
                            dgvItemScrap.Item(cScraptaxable, grdrow).Value = Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value)
                            dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = 0
                        Else
                            dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = Val(dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value)
                            dgvItemScrap.Item(cScraptaxable, grdrow).Value = 0
                        End If

                        dgvItemScrap.Item(cScraptax, grdrow).Value = _totalTaxAmount

                        dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value = 0

                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        dgvItemScrap.Item(cScraptax, grdrow).Value = _totalTaxAmount

                        If Val(dgvItemScrap.Item(cScraptaxPer, grdrow).Value.ToString) > 0 Then
                            dgvItemScrap.Item(cScraptaxable, grdrow).Value = Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value)
                            dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = 0
                        Else
                            dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value = Val(dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value)
                            dgvItemScrap.Item(cScraptaxable, grdrow).Value = 0
                        End If

                        dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value = _totalTaxAmount
                    End If

                    _temptax += Val(dgvItemScrap.Item(cScrapGSTTaxPer, grdrow).Value)

                    ' The sums come from the final column values, so a row counts toward either
                    ' the taxable total or the exempt total, never both.
                    _sumTaxAmount += _totalTaxAmount
                    _Amount += Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value)
                    _exemptAmount += Val(dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value)

                    'DATE:20/08/2019 Changed the arithmatic calculation to watever is in DB column value, Previously when Rate was 999999.30 and Qty =100, gridvalue shows as 99999930.00 but
                    'in db it was 99999929.9 (Suppose to be )
                    dgvItemScrap.Item(cScrapNetAmount, grdrow).Value = FormatAmt(Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value) + Val(dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value) + Val(dgvItemScrap.Item(cScraptax, grdrow).Value) + Val(_tempAdditionalCharges) + Val(_tempTaxableAmount), "")
                    ' In the example, the row's net is 1000 + 0 + 180 + 10 + 10 = 1200, and that
                    ' amount is added to the running net total.
                    _total = Val(_total) + Val(dgvItemScrap.Item(cScrapNetAmount, grdrow).Value)
                    _TotalQty = Val(dgvItemScrap.Item(cScrapQty, grdrow).Value.ToString)
                End If
            Next

            ' Slot 33 is written here and again below with the same value.
            dgv.SetValue(33, FormatAmt(Val(Val(_total)), DCSApp.Gdecimal))

            ' Slot 9 receives the first-pass gross total, 12 the taxable sum, 15 the exempt sum,
            ' 18 and 24 both the tax sum, 27 the CCessPer amounts, 30 the CCompCessQty amounts and
            ' 3 the first-pass quantity total, all formatted with DCSApp.Gdecimal.
            dgv.SetValue(9, FormatAmt(Val(_grosstotal), DCSApp.Gdecimal))

            dgv.SetValue(12, FormatAmt(Val(_Amount), DCSApp.Gdecimal))
            dgv.SetValue(15, FormatAmt(Val(_exemptAmount), DCSApp.Gdecimal))
            dgv.SetValue(18, FormatAmt(Val(_sumTaxAmount), DCSApp.Gdecimal))

            dgv.SetValue(24, FormatAmt(Val(_sumTaxAmount), DCSApp.Gdecimal))
            dgv.SetValue(27, FormatAmt(Val(_sumAdditionalCharges), DCSApp.Gdecimal))
            dgv.SetValue(30, FormatAmt(Val(_sumTaxableAmount), DCSApp.Gdecimal))
            dgv.SetValue(33, FormatAmt(Val(Val(_total)), DCSApp.Gdecimal))
            dgv.SetValue(3, FormatAmt(Val(Val(_qtyTotal)), DCSApp.Gdecimal))

            ' This rounded net total is what the upper limit check at the end of the method
            ' compares.
            Dim tempInetRoundOff As Double = FormatAmt(Val(_total) - Val(0), "")

            'End Result
            mytrans.blnShowSecondScreen = True

            'Calculate tax amount and gross amount when tax mode changed by user
            Dim tempTotal As Double = 0
            Dim tempTaxAmt As Double = 0
            Dim _calcAmount As Double
            Dim _qty As Double

            ' The third pass covers every grid row. It stores (taxable + non-taxable) / quantity
            ' in Crate, so 1000 over a quantity of 5 gives 200. Rows whose sum is not positive get
            ' 0.
            For grdrow As Integer = 0 To (dgvItemScrap.Rows.Count - 1)
                tempTotal = Val(dgvItemScrap.Item(cScraptaxable, grdrow).Value) + Val(dgvItemScrap.Item(cScrapNonTaxable, grdrow).Value)
                tempTaxAmt = 0
                _calcAmount = 0
                _qty = Val(dgvItemScrap.Item(cScrapQty, grdrow).Value)
                If tempTotal > 0 Then tempTaxAmt = tempTotal / Val(dgvItemScrap.Item(cScrapQty, grdrow).Value)
                tempTaxAmt += _calcAmount
                dgvItemScrap.Item(cScrapCrate, grdrow).Value = tempTaxAmt
                Dim _difference As Double = Val(dgvItemScrap.Item(cScrapMRP, grdrow).Value) * _qty - Val(dgvItemScrap.Item(cScrapRate, grdrow).Value) * _qty
            Next

            ' When the scrap net total exceeds 1,000,000,000, a notice is shown and the balance
            ' label is reset to "000".
            If tempInetRoundOff > 1000000000 Then
                NotifyIcon("Sales Value Calculation", "Software is unable to calculate higher values than 100000000. Kindly limit the values or correct if given by mistake", 5000)
                lblBalance.Text = "000"
                Exit Sub
            End If
        Catch ex As Exception
            ' Any cells and slots already written before the failure keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Prices the unsuffixed item panel from txtQty and txtrate, then calls CALCTOTAL. The function
    ''' returns 0 on every path.
    ''' </summary>
    Public Function calcItemAmount() As Integer
        Try
            calcItemAmount = 0
            ' With fewer than seven grid rows, the function returns before touching any shared
            ' amount field.
            If dgvItemMaster.Rows.Count < 7 Then
                calcItemAmount = 0
                Exit Function
            End If
            ' Forces the grid to two columns: column 0 holds labels and column 1 holds values.
            dgvItemMaster.ColumnCount = 2

            ' The tax% is read only when there are more than seven rows. Otherwise dblTaxPer keeps
            ' its last value, which may have been set by the raw or scrap calculation because they
            ' share this field.
            If dgvItemMaster.Rows.Count > 7 Then dblTaxPer = Val(dgvItemMaster.Item(1, 7).Value)
            ' These fields are shared with the scrap and raw calculations, so each call replaces
            ' what the others stored.
            dblQty = Val(txtQty.Text)
            DblRate = Val(txtrate.Text)
            dblGrossValue = Val(txtQty.Text) * Val(txtrate.Text)

            DblRateAfterRDiscount = DblRate

            ' Row 8's value of 1 marks the rate as tax-inclusive. With only eight rows the flag is
            ' not read and the rate is treated as exclusive.
            If dgvItemMaster.Rows.Count > 8 AndAlso Val(dgvItemMaster.Item(1, 8).Value) = 1 Then
                DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
            Else
                DblRateExclusive = DblRateAfterRDiscount
            End If

            ' For example, a quantity of 10 at an exclusive rate of 50 with 12% tax gives gross
            ' 500, tax 60 and net 560.
            dblGrossValueExclusive = DblRateExclusive * dblQty
            dblGrossValueAfterRateDiscount = dblGrossValueExclusive


            dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
            dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100

            dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount

            txtNetAmount.Text = FormatAmt(dblInetamount, "")
            Dim _itemValueExclusiveOfTax = DblRateExclusive

            ' The slab rate is looked up from the exclusive unit rate, and the tax and net amount
            ' are then recomputed with the new rate in row 7.
            If txtTaxPer.Tag <> "" Then
                txtTaxPer.Text = getSlabbasedTaxRate(txtTaxPer.Tag.ToString, Val(_itemValueExclusiveOfTax))
                dgvItemMaster.Item(1, 7).Value = txtTaxPer.Text.ToString
                dgvItemMaster.Item(0, 7).Value = "Tax%:" & txtTaxPer.Text.ToString
                dblTaxPer = Val(txtTaxPer.Text)
                dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100
                dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount
                txtNetAmount.Text = FormatAmt(dblInetamount, "")
            End If

            ' CALCTOTAL runs only after the shared fields, including dblInetamount, hold this
            ' item's values.
            CALCTOTAL()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Prices the scrap panel from txtQtyScrap and txtRateScrap using the same steps as
    ''' calcItemAmount, then calls CALCTOTALScrap. That routine starts its total from the
    ''' dblInetamount set here.
    ''' </summary>
    Public Function calcItemAmountScrap() As Integer
        Try
            calcItemAmountScrap = 0
            If dgvItemMasterScrap.Rows.Count < 7 Then
                calcItemAmountScrap = 0
                Exit Function
            End If
            dgvItemMasterScrap.ColumnCount = 2

            ' When there are seven or fewer rows, dblTaxPer keeps whatever value the finished or
            ' raw calculation last left in it.
            If dgvItemMasterScrap.Rows.Count > 7 Then dblTaxPer = Val(dgvItemMasterScrap.Item(1, 7).Value)
            dblQty = Val(txtQtyScrap.Text)
            DblRate = Val(txtRateScrap.Text)
            dblGrossValue = Val(txtQtyScrap.Text) * Val(txtRateScrap.Text)

            DblRateAfterRDiscount = DblRate

            ' Row 8's value of 1 marks the scrap rate as tax-inclusive. Otherwise the entered rate
            ' is used unchanged.
            If dgvItemMasterScrap.Rows.Count > 8 AndAlso Val(dgvItemMasterScrap.Item(1, 8).Value) = 1 Then
                DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
            Else
                DblRateExclusive = DblRateAfterRDiscount
            End If

            dblGrossValueExclusive = DblRateExclusive * dblQty
            dblGrossValueAfterRateDiscount = dblGrossValueExclusive


            dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
            dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100

            dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount

            txtNetAmountScrap.Text = FormatAmt(dblInetamount, "")
            Dim _itemValueExclusiveOfTax = DblRateExclusive

            ' When txtTaxPerScrap has a Tag, the slab tax% for the exclusive unit rate replaces
            ' the grid's tax%. Row 7 and its label are updated, and tax and net are recomputed.
            If txtTaxPerScrap.Tag <> "" Then
                txtTaxPerScrap.Text = getSlabbasedTaxRate(txtTaxPerScrap.Tag.ToString, Val(_itemValueExclusiveOfTax))
                dgvItemMasterScrap.Item(1, 7).Value = txtTaxPerScrap.Text.ToString
                dgvItemMasterScrap.Item(0, 7).Value = "Tax%:" & txtTaxPerScrap.Text.ToString
                dblTaxPer = Val(txtTaxPerScrap.Text)
                dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100
                dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount
                txtNetAmountScrap.Text = FormatAmt(dblInetamount, "")
            End If

            ' The grid totals are rebuilt after the single-item net is final.
            CALCTOTALScrap()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Prices the raw panel from txtQtyRaw and txtRateRaw using the same steps as calcItemAmount,
    ''' then calls CALCTOTALRaw. The function returns 0 on every path.
    ''' </summary>
    Public Function calcItemAmountRaw() As Integer
        Try
            calcItemAmountRaw = 0
            If dgvItemMasterRaw.Rows.Count < 7 Then
                calcItemAmountRaw = 0
                Exit Function
            End If
            dgvItemMasterRaw.ColumnCount = 2

            ' When there are seven or fewer rows, dblTaxPer keeps whatever value the finished or
            ' scrap calculation last left in it.
            If dgvItemMasterRaw.Rows.Count > 7 Then dblTaxPer = Val(dgvItemMasterRaw.Item(1, 7).Value)
            dblQty = Val(txtQtyRaw.Text)
            DblRate = Val(txtRateRaw.Text)
            dblGrossValue = Val(txtQtyRaw.Text) * Val(txtRateRaw.Text)

            DblRateAfterRDiscount = DblRate

            ' Row 8's value of 1 marks the raw rate as tax-inclusive. With eight or fewer rows the
            ' entered rate is used unchanged.
            If dgvItemMasterRaw.Rows.Count > 8 AndAlso Val(dgvItemMasterRaw.Item(1, 8).Value) = 1 Then
                DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
            Else
                DblRateExclusive = DblRateAfterRDiscount
            End If

            dblGrossValueExclusive = DblRateExclusive * dblQty
            dblGrossValueAfterRateDiscount = dblGrossValueExclusive


            dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
            dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100

            dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount

            txtNetAmountRaw.Text = FormatAmt(dblInetamount, "")
            Dim _itemValueExclusiveOfTax = DblRateExclusive

            ' When txtTaxPerRaw has a Tag, the slab tax% for the exclusive unit rate replaces the
            ' grid's tax%. Row 7 and its label are updated, and tax and net are recomputed.
            If txtTaxPerRaw.Tag <> "" Then
                txtTaxPerRaw.Text = getSlabbasedTaxRate(txtTaxPerRaw.Tag.ToString, Val(_itemValueExclusiveOfTax))
                dgvItemMasterRaw.Item(1, 7).Value = txtTaxPerRaw.Text.ToString
                dgvItemMasterRaw.Item(0, 7).Value = "Tax%:" & txtTaxPerRaw.Text.ToString
                dblTaxPer = Val(txtTaxPerRaw.Text)
                dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100
                dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount
                txtNetAmountRaw.Text = FormatAmt(dblInetamount, "")
            End If

            ' CALCTOTALRaw runs last so that it sees this item's shared field values.
            CALCTOTALRaw()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

End Class
