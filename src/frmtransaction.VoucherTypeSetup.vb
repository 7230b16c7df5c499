' Configures the shared transaction entry form for one voucher type. The type's settings are
' loaded into mytrans first, and everything else reads them. From those settings and the
' application-wide flags in DCSApp, the method decides which header fields are visible and
' editable. It registers the summary figures for the calculation grid, builds the extra-charge and
' item grid columns, and fills the lookup combos from database queries. It picks the master and
' detail table names, loads print layouts and applies the theme colours. An On Error handler sends
' every runtime failure to Resume Next, so a failing step is skipped and the rest of the setup
' still runs.
Imports ZensaNo.DrCrNote
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameter has no declared type, so it arrives as Object and is stored as given. Each
    ''' call reconfigures the same form from the settings of the ID passed in. The item grid columns
    ''' are only built while that grid has fewer than cRateinclusive columns, so a later call reuses
    ''' the columns built earlier.
    ''' </summary>
    Sub SetWindow(ByVal MVchTypeID)
        ' strIsBarcode stays Nothing unless the voucher-type switch below sets it. Concatenating
        ' Nothing with & adds no text, so for those types the layout queries carry no barcode
        ' filter.
        Dim strIsBarcode As String
        ' Any runtime error jumps to L15, whose Resume Next continues at the statement after the
        ' one that failed. A failing query or a missing grid row skips only that step, and the
        ' caller never sees the error.
        On Error GoTo L15

        ' The ID is stored before FillVchTypeClass fills the settings for it. Every flag read from
        ' mytrans below comes from that fill, so these two steps must stay first.
        mytrans.MVchTypeID = MVchTypeID
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)

        ' Called with the fixed code "TESTCODE" and the voucher's weighing-machine value string.
        ' This happens before the machine connection is opened on the next line.
        getBatchCodeFromWeighingMachine("TESTCODE", 0, 0, mytrans.StrBarCodeWeighingMachineValue, 1, 0)

        ' The weighing machine is opened only when the voucher type enables it.
        If mytrans.WM_BlnWeighingMachineEnabled = True Then OpenCloseWeighingmachine(True)

        ' For tracked vouchers mintshrinkMode is set to 2 before the shrink handler is called
        ' directly with no sender or event arguments, so the handler runs with that mode. The
        ' reference-number panel is then shown.
        If mytrans.BlnEnableTracking = True Then
            mintshrinkMode = 2
            btnShrink_Click(Nothing, Nothing)
            tlpRefNo.Visible = True
        End If

        InitSmallGrid()

        ' The round-off box is typeable only in round-off mode 4. Its visibility is set separately
        ' further down from the same mode.
        If mytrans.IntRoundOffMode = 4 Then
            txtRoundOff.Enabled = True
        Else
            txtRoundOff.Enabled = False
        End If

        ' Each header field has a label, an input and a tlp layout panel, and they are switched
        ' from one flag so the three stay in step.
        lblOtherexpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        txtOtherExpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        tlpOtherExpense.Visible = mytrans.BLNSHOWOTHEREXPENSE

        txtTaxPer.Visible = mytrans.blnEditTaxPer
        tlpTaxPer.Visible = mytrans.blnEditTaxPer
        ' Numbering modes: 0 or below locks both the number and the prefix. Mode 1 lets the number
        ' be typed with the prefix locked. Mode 2 does the same and also empties the prefix text.
        ' A mode above 2 leaves both controls in whatever state they already had.
        If mytrans.Numberingmode <= 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        Else
            If mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = False

            ElseIf mytrans.Numberingmode = 2 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = False
                txtvchnoPrefix.Text = ""

            End If
        End If

        ' Agent fields follow the application-wide agent flag. The staff panel is always shown
        ' here and hidden again later only for voucher type IDs 2 and 4.
        cmbagent.Visible = DCSApp.blnAgent
        lblagent.Visible = DCSApp.blnAgent
        tlpAgent.Visible = DCSApp.blnAgent
        tlpStaff.Visible = True
        ' Gift vouchers apply only under parent type 1. For any other type the flag is also
        ' cleared on mytrans itself, so later code that reads BLNAPPLYGIFTVOUCHER sees it off even
        ' when the stored settings had it on.
        If mytrans.MParentVchTypeID = 1 Then
            tlpGiftVoucher.Visible = mytrans.BLNAPPLYGIFTVOUCHER
        Else
            mytrans.BLNAPPLYGIFTVOUCHER = False
            tlpGiftVoucher.Visible = False
        End If
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        tlpCostCentre.Visible = DCSApp.BlnCostCentre
        ' The tax-mode number is used directly as a Boolean. Mode 0 converts to False and hides
        ' the tax-mode selector; any nonzero mode, such as 1 or 2, shows it.
        cmbTaxMode.Visible = DCSApp.IntTaxmodeNONEVATGST
        lblTaxmode.Visible = DCSApp.IntTaxmodeNONEVATGST
        tlpTaxMode.Visible = DCSApp.IntTaxmodeNONEVATGST
        txtNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        lblNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        tlpNarration.Visible = mytrans.BLNSHOWBILLNARRATION

        ' The price list appears only when both the voucher flag and the application-wide flag are
        ' on. With the voucher flag off it stays hidden, whatever the application flag says.
        If mytrans.BLNSHOWPRICELIST = True Then
            cmbPriceList.Visible = DCSApp.BlnPriceList      ' Set Visibility
            lblPriceList.Visible = DCSApp.BlnPriceList
            tlpPricelist.Visible = DCSApp.BlnPriceList
        Else
            cmbPriceList.Visible = False      ' Set Visibility
            lblPriceList.Visible = False
            tlpPricelist.Visible = False
        End If

        ' Bill type applies only to tax mode 2, the same mode that makes GSTONLY True further
        ' down.
        If DCSApp.IntTaxmodeNONEVATGST = 2 Then
            cmbBillType.Visible = True
            lblBillType.Visible = True
            tlpBillTYpe.Visible = True
        Else
            cmbBillType.Visible = False
            lblBillType.Visible = False
            tlpBillTYpe.Visible = False
        End If
        ' The party address box is always shown here and the party-name panel always hidden. The
        ' state, tax-number, email and mobile fields all follow BLNPARTYDETAILS. Parent type 1005
        ' hides the address again near the end.
        txtpartyAddress.Visible = True
        cmbStateCode.Visible = mytrans.BLNPARTYDETAILS
        LBLsTATE.Visible = mytrans.BLNPARTYDETAILS
        tlptaxNo.Visible = mytrans.BLNPARTYDETAILS
        tlpEmail.Visible = mytrans.BLNPARTYDETAILS
        tlpMobileNo.Visible = mytrans.BLNPARTYDETAILS
        tlpPartyname.Visible = False
        lblGSTNo.Visible = mytrans.BLNPARTYDETAILS
        lblEmail.Visible = mytrans.BLNPARTYDETAILS
        lblMobile.Visible = mytrans.BLNPARTYDETAILS
        txtMobileNo.Visible = mytrans.BLNPARTYDETAILS
        txtGSTNo.Visible = mytrans.BLNPARTYDETAILS
        txtEmail.Visible = mytrans.BLNPARTYDETAILS
        ' The quantity box takes the application's quantity precision, while the money boxes take
        ' its money precision.
        txtQty.DecimalPlaces = DCSApp.GQtydecimal
        txtCashDiscount.DecimalPlaces = DCSApp.Gdecimal
        txtOtherExpense.DecimalPlaces = DCSApp.Gdecimal
        txtDiscAmount.DecimalPlaces = DCSApp.Gdecimal
        txtFree.Visible = mytrans.BLNSHOWFREEQUANTITY
        tlpFRee.Visible = mytrans.BLNSHOWFREEQUANTITY
        txtRateDiscPer.Visible = mytrans.BLNENABLERATEDISCOUNT
        tlprateDiscPer.Visible = mytrans.BLNENABLERATEDISCOUNT


        ' Bill-wise discount percent and amount share one flag, so one is never shown without the
        ' other.
        txtDiscper.Visible = mytrans.BlnBillWiseDisc
        lblDiscountPer.Visible = mytrans.BlnBillWiseDisc
        tlpDiscountPer.Visible = mytrans.BlnBillWiseDisc

        txtDiscAmount.Visible = mytrans.BlnBillWiseDisc
        lblDiscountAmount.Visible = mytrans.BlnBillWiseDisc
        tlpDiscAmt.Visible = mytrans.BlnBillWiseDisc

        ' Item-wise percent and amount discounts have separate flags. Their panels are set here
        ' and again with their boxes just below, to the same values.
        tlpItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        tlpItemDiscAmt.Visible = mytrans.BlnItemWiseAmtDisc

        txtItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        lblItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        tlpItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        txtRateDiscPer.Visible = mytrans.BLNENABLERATEDISCOUNT

        txtItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc
        lblItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc
        tlpItemDiscAmt.Visible = mytrans.BlnItemWiseAmtDisc

        tlpItemDiscAmt.Visible = mytrans.BlnItemWiseAmtDisc
        ' The round-off mode is an integer used as a Boolean. Mode 0 hides the round-off field and
        ' any other mode shows it; only mode 4 also makes it editable, so mode 1 shows a read-only
        ' value.
        txtRoundOff.Visible = mytrans.IntRoundOffMode
        lblRoundOff.Visible = mytrans.IntRoundOffMode
        tlpRoundOff.Visible = mytrans.IntRoundOffMode
        lblcashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        txtCashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        tlpCashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        ' The window caption becomes the voucher type name.
        Me.Text = mytrans.MVchType

        ' Changing the date is a per-voucher-type permission whose key is the type ID with "Key"
        ' appended; for example, type 7 checks "7Key". Without the permission the date picker is
        ' disabled.
        dtpVchDate.Enabled = CheckUserPermission(UserActivity.DateChange, MVchTypeID & "Key", False, "")

        ' The dgv helper is pointed at the summary grid. Its columns are then cleared and btn1 to
        ' btn5 added again, so repeated calls do not stack columns. btn3 to btn5 are hidden and
        ' btn2 holds right-aligned values.
        dgv.GridName = dgvCalculation
        btn3.Visible = False
        btn4.Visible = False
        btn5.Visible = False
        dgvCalculation.Columns.Clear()
        dgvCalculation.Columns.Add(btn1)
        btn2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        btn2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCalculation.Columns.Add(btn2)
        dgvCalculation.Columns.Add(btn3)

        dgvCalculation.Columns.Add(btn4)
        dgvCalculation.Columns.Add(btn5)

        ' Columns are sized once to the displayed cells, automatic sizing is then switched off,
        ' and they are sized once more over all cells. Later value changes therefore do not keep
        ' resizing the columns.
        dgvCalculation.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

        dgvCalculation.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgvCalculation.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        ' Each AddField registers one summary figure. It takes a LinkIDs name, a number, two text
        ' labels and the voucher-setting flag that switches that figure on. The list runs from the
        ' quantity total through gross values, discounts, taxable amounts, taxes and net amount to
        ' commission, coolie, savings and MRP value.
        dgv.AddField(LinkIDs.QtyTotal.ToString, 1, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
        dgv.AddField(LinkIDs.GrossAmt.ToString, 4, "TaxableRate*Qty", "TaxableRate*Qty", mytrans.blnCalcGrossAmt)
        dgv.AddField(LinkIDs.GrossAfterRateDiscount.ToString, 5, "TaxableRateAfterRateDiscount*Qty", "TaxableRateAfterRateDiscount*Qty", mytrans.blnCalcGrossAfterRateDiscount)

        dgv.AddField(LinkIDs.RateDiscountTotal.ToString, 6, "Sum(RateDiscountAmount)", "Sum(RateDiscountAmount", mytrans.blnCalcRateDiscountTotal)

        dgv.AddField(LinkIDs.GrossAfterBillDiscount.ToString, 7, "taxable ValueAfter BillDisc", "taxable ValueAfter BillDisc", mytrans.blnCalcGrossAfterBillDiscount)
        dgv.AddField(LinkIDs.GrossAfterItemDiscount.ToString, 8, "GrossAfterItemDiscount", "GrossAfterItemDiscount", mytrans.blnCalcGrossAfterItemDiscount)

        dgv.AddField(LinkIDs.ItemDiscountTotal.ToString, 9, "Sum(ItemDiscount)", "Sum(ItemDiscount)", mytrans.blnCalcItemDiscountTotal)
        ' With tax mode 0 the taxable and non-taxable totals are switched off on mytrans before
        ' being passed below. This overrides the stored voucher settings for the rest of the
        ' session.
        If DCSApp.IntTaxmodeNONEVATGST = 0 Then
            mytrans.blnCalcTaxableAmount = False
            mytrans.blnCalcNonTaxableAmount = False
            mytrans.blnCalcTaxableAmount = False

        End If
        dgv.AddField(LinkIDs.TaxableAmount.ToString, 10, "TaxableValue After All discounts", "TaxableValue After All discounts", mytrans.blnCalcTaxableAmount)
        dgv.AddField(LinkIDs.NonTaxableAmount.ToString, 11, "Non TaxableValue After All discounts", "Non TaxableValue After All discounts", mytrans.blnCalcNonTaxableAmount)

        dgv.AddField(LinkIDs.TaxAmount.ToString, 12, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)
        ' GSTONLY is True only for tax mode 2. Modes 0 and 1, and any other value, leave it False.
        Dim GSTONLY As Boolean = False
        If DCSApp.IntTaxmodeNONEVATGST = 1 Or DCSApp.IntTaxmodeNONEVATGST = 0 Then
            GSTONLY = False
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            GSTONLY = True

        End If
        ' IIf chooses per tax regime. The VAT total is offered only outside GST, while the
        ' interstate flag, CGST, SGST, IGST and the cess totals are offered only under GST.
        ' GSTType is on under GST and off otherwise. In mode 1, for example, the VAT total follows
        ' blnCalcVatTotal and every GST figure is passed False.
        dgv.AddField(LinkIDs.VatTotal.ToString, 16, "Sum(VAT Amount)", "VAT Amount", IIf(GSTONLY, False, mytrans.blnCalcVatTotal))
        dgv.AddField(LinkIDs.INTERSTATE.ToString, cCGST, "INTERSTATE", "INTERSTATE", IIf(GSTONLY, mytrans.blnCalcINTERSTATE, False))
        dgv.AddField(LinkIDs.GSTType.ToString, cSGST, "GSTType", "GSTType", IIf(GSTONLY, True, False))

        dgv.AddField(LinkIDs.CGST.ToString, 13, "Sum(GST)", "CGST", IIf(GSTONLY, mytrans.blnCalcCGST, False))
        dgv.AddField(LinkIDs.SGST.ToString, 14, "Sum(SGST)", "SGST", IIf(GSTONLY, mytrans.blnCalcSGST, False))
        dgv.AddField(LinkIDs.IGST.ToString, 15, "Sum(IGST)", "IGST", IIf(GSTONLY, mytrans.blnCalcIGST, False))


        dgv.AddField(LinkIDs.CessAmount.ToString, 17, "Sum(CessAmount)", "CessAmount", IIf(GSTONLY, mytrans.blnCalcCessAmount, False))
        dgv.AddField(LinkIDs.FloodCessTotal.ToString, ctax, "Sum(FloodCessAmount)", "FloodCessAmount", IIf(GSTONLY, mytrans.blnfloodCessTot, False))

        dgv.AddField(LinkIDs.QtyCompCessAmount.ToString, 18, "Sum(QtyCompCessAmount)", "QtyCompCessAmount", IIf(GSTONLY, mytrans.blnCalcQtyCompCessAmount, False))


        ' The net amount follows its own flag in every tax mode.
        dgv.AddField(LinkIDs.NetAmount.ToString, cIGST, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
        dgv.AddField(LinkIDs.AgentCommission.ToString, 2, "Sum(AgentCommission)", "AgentCommission", mytrans.blnCalcAgentCommission)

        ' The commission mode figure uses the same flag as the commission total, so the two are
        ' always on or off together. Its label lists the three modes.
        dgv.AddField(LinkIDs.AgentCommissionMode.ToString, cItemID, "None,BillWise,ItemWise", "AgentCommissionMode", mytrans.blnCalcAgentCommission)

        dgv.AddField(LinkIDs.Coolie.ToString, 3, "Sum(Coolie)", "Coolie", mytrans.blnCalcCoolie)
        dgv.AddField(LinkIDs.Savings.ToString, cNetAmount, "Sum(Savings)", "blnShowSavings", mytrans.BlnShowSavings)
        ' MRP value is always registered as on, with no voucher flag behind it.
        dgv.AddField(LinkIDs.MRPValue.ToString, cRateinclusive, "Sum(MRP*QTY)", "MRPVALUE", True)
        ' The rate box is editable only when the voucher allows editing the sale rate. The grid's
        ' Rate column follows the same flag when it is built.
        txtrate.Enabled = mytrans.BLNEDITSALERATE

        DtpEffectiveDate.Visible = mytrans.blnShowEfectiveDate
        lblEffectivedate.Visible = mytrans.blnShowEfectiveDate
        tlpEffectiveDate.Visible = mytrans.blnShowEfectiveDate

        ' Parent types 14 and 15 always show the effective date, whatever blnShowEfectiveDate
        ' says. They also switch to shrink mode 2 the same way tracked vouchers do.
        If mytrans.MParentVchTypeID = 14 Or mytrans.MParentVchTypeID = 15 Then
            DtpEffectiveDate.Visible = True
            lblEffectivedate.Visible = True
            tlpEffectiveDate.Visible = True
            mintshrinkMode = 2
            btnShrink_Click(Nothing, Nothing)
        End If

        ' The first price list is always added, with value 1. Lists 1 to 5 are added with values 2
        ' to 6 only when the third column of their row in DCSApp.Pricelist reads as a number above
        ' 0; Val gives 0 for non-numeric text, so such rows are skipped. If only rows 1 and 3
        ' pass, the combo holds values 1, 2 and 4, and index 0 below selects value 1.
        cmbPriceList.AddItem(DCSApp.Pricelist(0, 0), 1, "", -1)
        If Val(DCSApp.Pricelist(1, 2)) > 0 Then cmbPriceList.AddItem(DCSApp.Pricelist(1, 0), 2, "", -1)
        If Val(DCSApp.Pricelist(2, 2)) > 0 Then cmbPriceList.AddItem(DCSApp.Pricelist(2, 0), 3, "", -1)
        If Val(DCSApp.Pricelist(3, 2)) > 0 Then cmbPriceList.AddItem(DCSApp.Pricelist(3, 0), 4, "", -1)
        If Val(DCSApp.Pricelist(4, 2)) > 0 Then cmbPriceList.AddItem(DCSApp.Pricelist(4, 0), 5, "", -1)
        If Val(DCSApp.Pricelist(5, 2)) > 0 Then cmbPriceList.AddItem(DCSApp.Pricelist(5, 0), 6, "", -1)

        cmbPriceList.SelectedIndex = 0
        ' States are limited to the application's country and sorted by name. An empty result gets
        ' a single <NOSTATE> entry with value 0, so the combo is never empty.
        loadcontrol(cmbStateCode, "select StateID,State from tblStates where CountryID=" & DCSApp.CountryID & " Order by State", False, False, False, False)
        If cmbStateCode.Items.Count = 0 Then
            cmbStateCode.AddItem("<NOSTATE>", 0, "", -1)
        End If
        loadcontrol(cmbagent, "select AgentID,AgentName,LID from tblAgent Order by AgentName", False, False, False, False)
        ' With cost centres on, the source list is filtered by strPrimaryCCIDS. That text is
        ' appended straight after "where 1=1" with no space, so it must be empty or begin with a
        ' space and its own and-clause.
        If DCSApp.BlnCostCentre = True Then
            loadcontrol(cmbCostCentre, "select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName", False, False, False, False)
            ' And binds tighter than Or, so the tracking flag is only tested for parent type 5.
            ' Types 16 and 90 load the destination list from strSecondaryCCIDS with or without
            ' tracking. Every other case gets a single <NONE> entry with value 1.
            If mytrans.MParentVchTypeID = 16 Or mytrans.MParentVchTypeID = 90 Or mytrans.MParentVchTypeID = 5 And mytrans.BlnEnableTracking Then
                loadcontrol(cboDestCostCentre, "select CCID,CCName from tblCostCentre where 1=1 " & mytrans.strSecondaryCCIDS & " Order by CCName", False, False, False, False)


            Else
                cboDestCostCentre.AddItem("<NONE>", 1, "", -1)

            End If
        Else
            ' With cost centres off, both cost-centre combos hold only <NONE> with value 1.
            cboDestCostCentre.AddItem("<NONE>", 1, "", -1)
            cmbCostCentre.AddItem("<NONE>", 1, "", -1)
        End If

        ' Only employees flagged as sales staff are listed. Tax modes are limited to active ones
        ' and ordered by SortNo rather than by name.
        loadcontrol(cmbStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 Order by Name ", False, False, False, False)
        loadcontrol(cmbTaxMode, "select taxmodeID,TaxMode,CalculationID from tblTaxMode where ActiveStatus=1 oRDER BY SortNo", False, False, False, False)
        ' Each extra-charge column uses the same text for Name and DataPropertyName, so a table
        ' bound to this grid must use these exact column names. All of them are editable text
        ' except Total, which is read-only.
        Dim SName As New DataGridViewTextBoxColumn
        SName.HeaderText = "SupplierName"
        SName.DataPropertyName = "SupplierName"
        SName.HeaderText = "SupplierName"
        SName.Name = "SupplierName"
        SName.ReadOnly = False
        SName.MinimumWidth = 100
        SName.SortMode = DataGridViewColumnSortMode.NotSortable
        SName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(SName)

        Dim ExpenseLedger As New DataGridViewTextBoxColumn
        ExpenseLedger.HeaderText = "ExpenseLedger"
        ExpenseLedger.DataPropertyName = "ExpenseLedger"
        ExpenseLedger.HeaderText = "ExpenseLedger"
        ExpenseLedger.Name = "ExpenseLedger"

        ExpenseLedger.MinimumWidth = 100
        ExpenseLedger.ReadOnly = False
        ExpenseLedger.SortMode = DataGridViewColumnSortMode.NotSortable
        ExpenseLedger.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(ExpenseLedger)

        Dim DocumentNo As New DataGridViewTextBoxColumn
        DocumentNo.HeaderText = "DocumentNo"
        DocumentNo.DataPropertyName = "DocumentNo"
        DocumentNo.HeaderText = "DocumentNo"
        DocumentNo.Name = "DocumentNo"
        DocumentNo.ReadOnly = False
        DocumentNo.SortMode = DataGridViewColumnSortMode.NotSortable
        DocumentNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(DocumentNo)

        Dim RefNo As New DataGridViewTextBoxColumn
        RefNo.HeaderText = "RefNo"
        RefNo.DataPropertyName = "RefNo"
        RefNo.HeaderText = "RefNo"
        RefNo.Name = "RefNo"
        RefNo.ReadOnly = False
        RefNo.SortMode = DataGridViewColumnSortMode.NotSortable
        RefNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(RefNo)

        Dim VatType As New DataGridViewTextBoxColumn
        VatType.HeaderText = "VatType"
        VatType.DataPropertyName = "VatType"
        VatType.HeaderText = "VatType"
        VatType.Name = "VatType"
        VatType.ReadOnly = False
        VatType.SortMode = DataGridViewColumnSortMode.NotSortable
        VatType.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(VatType)

        ' Taxable and Tax are right-aligned as amounts, while Total is left-aligned.
        Dim ExtraTaxable As New DataGridViewTextBoxColumn
        ExtraTaxable.HeaderText = "Taxable"
        ExtraTaxable.DataPropertyName = "Taxable"
        ExtraTaxable.HeaderText = "Taxable"
        ExtraTaxable.Name = "Taxable"
        ExtraTaxable.ReadOnly = False
        ExtraTaxable.SortMode = DataGridViewColumnSortMode.NotSortable
        ExtraTaxable.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvExtraCharges.Columns.Add(ExtraTaxable)


        Dim ExtraTax As New DataGridViewTextBoxColumn
        ExtraTax.HeaderText = "Tax"
        ExtraTax.DataPropertyName = "Tax"
        ExtraTax.HeaderText = "Tax"
        ExtraTax.Name = "Tax"
        ExtraTax.ReadOnly = False
        ExtraTax.SortMode = DataGridViewColumnSortMode.NotSortable
        ExtraTax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvExtraCharges.Columns.Add(ExtraTax)

        Dim Total As New DataGridViewTextBoxColumn
        Total.HeaderText = "Total"
        Total.DataPropertyName = "Total"
        Total.HeaderText = "Total"
        Total.Name = "Total"
        Total.ReadOnly = True
        Total.SortMode = DataGridViewColumnSortMode.NotSortable
        Total.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(Total)

        ' The remove button shows "X" on red and is appended as the last column by inserting at
        ' ColumnCount. Its name, ButtonDeleteColumn, belongs to this grid only; the item grid has
        ' its own column of that name.
        Dim ExtraButtonRemove As New DataGridViewButtonColumn()
        ExtraButtonRemove.Width = 10
        ExtraButtonRemove.UseColumnTextForButtonValue = True
        ExtraButtonRemove.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ExtraButtonRemove.FlatStyle = FlatStyle.Standard
        ExtraButtonRemove.CellTemplate.Style.BackColor = Color.Red
        ExtraButtonRemove.Text = "X"
        ExtraButtonRemove.Name = "ButtonDeleteColumn"
        dgvExtraCharges.Columns.Insert(dgvExtraCharges.ColumnCount, ExtraButtonRemove)

        ' Columns are appended in a fixed order, and later lines address them by position
        ' constants such as cBarCode, CUnit, CSerialNo, CExpiry, cItemID, cCrate, cPrate and
        ' cRateinclusive. Inserting, removing or moving a column here changes which column each
        ' constant reaches.
        If DGVItem.Columns.Count < cRateinclusive Then
            Dim MySLNo As New DataGridViewTextBoxColumn
            MySLNo.HeaderText = "SlNo"
            MySLNo.DataPropertyName = "SlNo"
            MySLNo.HeaderText = "SlNo"
            MySLNo.Name = "SLNo"
            MySLNo.ReadOnly = True
            MySLNo.SortMode = DataGridViewColumnSortMode.NotSortable

            DGVItem.Columns.Add(MySLNo)

            ' Item codes are right-aligned in their cells but have a left-aligned header.
            Dim ItemCode As New DataGridViewTextBoxColumn
            ItemCode.HeaderText = "ItemCode"
            ItemCode.DataPropertyName = "ItemCode"
            ItemCode.HeaderText = "ItemCode"
            ItemCode.Name = "ItemCode"
            ItemCode.ReadOnly = True
            ItemCode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ItemCode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemCode.SortMode = DataGridViewColumnSortMode.NotSortable

            DGVItem.Columns.Add(ItemCode)




            Dim ItemName As New DataGridViewTextBoxColumn
            ItemName.HeaderText = "ItemName"
            ItemName.DataPropertyName = "ItemName"
            ItemName.HeaderText = "ItemName"
            ItemName.Name = "ItemName"
            ItemName.ReadOnly = True
            ItemName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemName.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemName.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(ItemName)

            Dim Barcode As New DataGridViewTextBoxColumn
            Barcode.HeaderText = "Barcode"
            Barcode.DataPropertyName = "Barcode"
            Barcode.HeaderText = "Barcode"
            Barcode.Name = "Barcode"
            Barcode.ReadOnly = True
            Barcode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Barcode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Barcode visibility follows the batch-code flag here and is set again from the same
            ' flag after the build.
            Barcode.Visible = DCSApp.blnBatchCode
            Barcode.SortMode = DataGridViewColumnSortMode.NotSortable

            DGVItem.Columns.Add(Barcode)


            ' Expiry is created hidden. The closing settings first tie it to the batch-code flag,
            ' then the positional pass ties it to BlnExpiry, which is the value that stays.
            Dim Expiry As New DataGridViewTextBoxColumn
            Expiry.HeaderText = "Expiry"
            Expiry.DataPropertyName = "Expiry"
            Expiry.HeaderText = "Expiry"
            Expiry.Name = "Expiry"
            Expiry.ReadOnly = True

            Expiry.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Expiry.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            Expiry.Visible = False
            Expiry.SortMode = DataGridViewColumnSortMode.NotSortable

            DGVItem.Columns.Add(Expiry)

            Dim Unit As New DataGridViewTextBoxColumn
            Unit.HeaderText = "Unit"
            Unit.DataPropertyName = "Unit"
            Unit.HeaderText = "Unit"
            Unit.Name = "Unit"
            Unit.ReadOnly = True
            Unit.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Unit.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Unit.Visible = False
            Unit.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(Unit)

            Dim SerialNo As New DataGridViewTextBoxColumn
            SerialNo.HeaderText = "SerialNo"
            SerialNo.DataPropertyName = "SerialNo"
            SerialNo.HeaderText = "SerialNo"
            SerialNo.Name = "SerialNo"
            SerialNo.ReadOnly = True

            SerialNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            SerialNo.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            SerialNo.SortMode = DataGridViewColumnSortMode.NotSortable
            ' The serial-number column is 1 pixel wide and hidden once added. Its visibility is
            ' set again from BlnSerialNo after the build.
            SerialNo.Width = 1
            DGVItem.Columns.Add(SerialNo)
            SerialNo.Visible = False
            Dim Qty As New DataGridViewTextBoxColumn
            Qty.HeaderText = "Qty"
            Qty.DataPropertyName = "Qty"
            Qty.HeaderText = "Qty"
            Qty.Name = "Qty"
            Qty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Qty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Qty.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Qty and Rate declare Double as their value type, so the grid parses typed entries as
            ' numbers. The other amount columns keep the default value type.
            Qty.ValueType = GetType(Double)

            DGVItem.Columns.Add(Qty)

            Dim Free As New DataGridViewTextBoxColumn
            Free.HeaderText = "Free"
            Free.DataPropertyName = "Free"
            Free.HeaderText = "Free"
            Free.Name = "Free"
            Free.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Free.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The Free column follows the same flag as the txtFree box.
            Free.Visible = mytrans.BLNSHOWFREEQUANTITY
            Free.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(Free)

            Dim Rate As New DataGridViewTextBoxColumn
            Rate.HeaderText = "Rate"
            Rate.DataPropertyName = "Rate"
            Rate.HeaderText = "Rate"
            Rate.Name = "Rate"
            Rate.SortMode = DataGridViewColumnSortMode.NotSortable
            Rate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Rate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Rate.ValueType = GetType(Double)
            DGVItem.Columns.Add(Rate)
            ' Rate cells are read-only unless the voucher allows editing the sale rate, matching
            ' txtrate above.
            If mytrans.BLNEDITSALERATE = False Then
                Rate.ReadOnly = True
            Else
                Rate.ReadOnly = False
            End If

            Dim cRate As New DataGridViewTextBoxColumn
            cRate.HeaderText = "cRate"
            cRate.DataPropertyName = "cRate"
            cRate.HeaderText = "cRate"
            cRate.Name = "cRate"
            cRate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            cRate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            cRate.Visible = False
            DGVItem.Columns.Add(cRate)


            Dim MRP As New DataGridViewTextBoxColumn
            MRP.HeaderText = "MRP"
            MRP.DataPropertyName = "MRP"
            MRP.HeaderText = "MRP"
            MRP.Name = "MRP"
            MRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MRP.Visible = True
            MRP.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(MRP)

            ' The rate discount column shows only when rate discounts are enabled, matching
            ' txtRateDiscPer.
            Dim RateDiscount As New DataGridViewTextBoxColumn
            RateDiscount.HeaderText = "RateDiscount"
            RateDiscount.DataPropertyName = "RateDiscount"
            RateDiscount.HeaderText = "RateDiscount"
            RateDiscount.Name = "RateDiscount"
            If mytrans.BLNENABLERATEDISCOUNT = True Then
                RateDiscount.Visible = True
            Else
                RateDiscount.Visible = False
            End If

            RateDiscount.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(RateDiscount)

            Dim GrossAmount As New DataGridViewTextBoxColumn
            GrossAmount.HeaderText = "GrossAmount"
            GrossAmount.DataPropertyName = "GrossAmount"
            GrossAmount.HeaderText = "GrossAmount"
            GrossAmount.Name = "GrossAmount"
            GrossAmount.Visible = False
            GrossAmount.ReadOnly = True
            GrossAmount.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(GrossAmount)

            Dim DiscPer As New DataGridViewTextBoxColumn
            DiscPer.HeaderText = "DiscPer"
            DiscPer.DataPropertyName = "DiscPer"
            DiscPer.HeaderText = "DiscPer"
            DiscPer.Name = "DiscPer"
            DiscPer.Visible = False
            DiscPer.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(DiscPer)

            Dim DiscAmt As New DataGridViewTextBoxColumn
            DiscAmt.HeaderText = "DiscAmt"
            DiscAmt.DataPropertyName = "DiscAmt"
            DiscAmt.HeaderText = "DiscAmt"
            ' The header and data property say DiscAmt, but the column Name is DiscAmount. Lookups
            ' by name must use DiscAmount.
            DiscAmt.Name = "DiscAmount"
            DiscAmt.Visible = False
            DiscAmt.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(DiscAmt)

            Dim BillDisc As New DataGridViewTextBoxColumn
            BillDisc.HeaderText = "BillDisc"
            BillDisc.DataPropertyName = "BillDisc"
            BillDisc.HeaderText = "BillDisc"
            BillDisc.Name = "BillDisc"
            BillDisc.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(BillDisc)
            BillDisc.Visible = False

            Dim Taxable As New DataGridViewTextBoxColumn
            Taxable.HeaderText = "Taxable"
            Taxable.DataPropertyName = "Taxable"
            Taxable.HeaderText = "Taxable"
            Taxable.Name = "Taxable"
            Taxable.Visible = False
            Taxable.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(Taxable)


            ' TaxPer and Tax are created visible, but the closing settings hide them, so they end
            ' up hidden.
            Dim TaxPer As New DataGridViewTextBoxColumn
            TaxPer.HeaderText = "TaxPer"
            TaxPer.DataPropertyName = "TaxPer"
            TaxPer.HeaderText = "TaxPer"
            TaxPer.Name = "TaxPer"
            TaxPer.Visible = True
            TaxPer.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(TaxPer)


            Dim Tax As New DataGridViewTextBoxColumn
            Tax.HeaderText = "Tax"
            Tax.DataPropertyName = "Tax"
            Tax.HeaderText = "Tax"
            Tax.Name = "Tax"
            Tax.Visible = True
            Tax.SortMode = DataGridViewColumnSortMode.NotSortable
            Tax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Tax.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(Tax)


            ' IGST, SGST and CGST are added in that order, and all three are hidden.
            Dim IGST As New DataGridViewTextBoxColumn
            IGST.HeaderText = "IGST"
            IGST.DataPropertyName = "IGST"
            IGST.HeaderText = "IGST"
            IGST.Name = "IGST"
            IGST.Visible = False
            IGST.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(IGST)
            Dim SGST As New DataGridViewTextBoxColumn
            SGST.HeaderText = "SGST"
            SGST.DataPropertyName = "SGST"
            SGST.HeaderText = "SGST"
            SGST.Name = "SGST"
            SGST.Visible = False
            SGST.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(SGST)
            Dim CGST As New DataGridViewTextBoxColumn
            CGST.HeaderText = "CGST"
            CGST.DataPropertyName = "CGST"
            CGST.HeaderText = "CGST"
            CGST.Name = "CGST"
            CGST.Visible = False
            CGST.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(CGST)

            Dim NetAmount As New DataGridViewTextBoxColumn
            NetAmount.HeaderText = "NetAmount"
            NetAmount.DataPropertyName = "NetAmount"
            NetAmount.HeaderText = "NetAmount"
            NetAmount.Name = "NetAmount"
            NetAmount.ReadOnly = True
            NetAmount.SortMode = DataGridViewColumnSortMode.NotSortable
            NetAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            NetAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            DGVItem.Columns.Add(NetAmount)


            ' ItemID is created visible. It is hidden in the closing settings and again through
            ' cItemID on every call.
            Dim ItemID As New DataGridViewTextBoxColumn
            ItemID.HeaderText = "ItemID"
            ItemID.DataPropertyName = "ItemID"
            ItemID.HeaderText = "ItemID"
            ItemID.Name = "ItemID"
            DGVItem.Columns.Add(ItemID)

            Dim RateInclusive As New DataGridViewTextBoxColumn
            RateInclusive.HeaderText = "RateInclusive"
            RateInclusive.DataPropertyName = "RateInclusive"
            RateInclusive.HeaderText = "RateInclusive"
            RateInclusive.Name = "RateInclusive"
            RateInclusive.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            RateInclusive.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(RateInclusive)

            Dim PRate As New DataGridViewTextBoxColumn
            PRate.HeaderText = "PRate"
            PRate.DataPropertyName = "PRate"
            PRate.HeaderText = "PRate"
            PRate.Name = "PRate"
            PRate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PRate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            PRate.Visible = False
            DGVItem.Columns.Add(PRate)

            Dim GrossValueAfterRateDiscount As New DataGridViewTextBoxColumn
            GrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscount.DataPropertyName = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscount.Name = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GrossValueAfterRateDiscount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            GrossValueAfterRateDiscount.Visible = False
            DGVItem.Columns.Add(GrossValueAfterRateDiscount)

            Dim NontaxableAmount As New DataGridViewTextBoxColumn
            NontaxableAmount.HeaderText = "NontaxableAmount"
            NontaxableAmount.DataPropertyName = "NontaxableAmount"
            NontaxableAmount.HeaderText = "NontaxableAmount"
            NontaxableAmount.Name = "NontaxableAmount"
            NontaxableAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            NontaxableAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            NontaxableAmount.Visible = False
            DGVItem.Columns.Add(NontaxableAmount)

            ' The compound cess percent column is named CCessPer, not CompCessPer. Lookups by name
            ' must use CCessPer.
            Dim CompCessPer As New DataGridViewTextBoxColumn
            CompCessPer.HeaderText = "CCessPer"
            CompCessPer.DataPropertyName = "CCessPer"
            CompCessPer.HeaderText = "CCessPer"
            CompCessPer.Name = "CCessPer"
            CompCessPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CompCessPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CompCessPer.Visible = False
            DGVItem.Columns.Add(CompCessPer)

            Dim CompCessQty As New DataGridViewTextBoxColumn
            CompCessQty.HeaderText = "CompCessQty"
            CompCessQty.DataPropertyName = "CompCessQty"
            CompCessQty.HeaderText = "CompCessQty"
            CompCessQty.Name = "CompCessQty"
            CompCessQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CompCessQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CompCessQty.Visible = False
            DGVItem.Columns.Add(CompCessQty)

            Dim floodCessPer As New DataGridViewTextBoxColumn
            floodCessPer.HeaderText = "floodCessPer"
            floodCessPer.DataPropertyName = "floodCessPer"
            floodCessPer.HeaderText = "floodCessPer"
            floodCessPer.Name = "floodCessPer"
            floodCessPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            floodCessPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            floodCessPer.Visible = False
            DGVItem.Columns.Add(floodCessPer)

            Dim FloodCessAmt As New DataGridViewTextBoxColumn
            FloodCessAmt.HeaderText = "FloodCessAmt"
            FloodCessAmt.DataPropertyName = "FloodCessAmt"
            FloodCessAmt.HeaderText = "FloodCessAmt"
            FloodCessAmt.Name = "FloodCessAmt"
            FloodCessAmt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FloodCessAmt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            FloodCessAmt.Visible = False
            DGVItem.Columns.Add(FloodCessAmt)

            Dim StockMRP As New DataGridViewTextBoxColumn
            StockMRP.HeaderText = "StockMRP"
            StockMRP.DataPropertyName = "StockMRP"
            StockMRP.HeaderText = "StockMRP"
            StockMRP.Name = "StockMRP"
            StockMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            StockMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            StockMRP.Visible = False
            DGVItem.Columns.Add(StockMRP)

            Dim IagentCommPer As New DataGridViewTextBoxColumn
            IagentCommPer.HeaderText = "IagentCommPer"
            IagentCommPer.DataPropertyName = "IagentCommPer"
            IagentCommPer.HeaderText = "IagentCommPer"
            IagentCommPer.Name = "IagentCommPer"
            IagentCommPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            IagentCommPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            IagentCommPer.Visible = False
            DGVItem.Columns.Add(IagentCommPer)

            Dim IColieAmount As New DataGridViewTextBoxColumn
            IColieAmount.HeaderText = "IColieAmount"
            IColieAmount.DataPropertyName = "IColieAmount"
            IColieAmount.HeaderText = "IColieAmount"
            IColieAmount.Name = "IColieAmount"
            IColieAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            IColieAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            IColieAmount.Visible = False
            DGVItem.Columns.Add(IColieAmount)

            Dim BlnOfferItem As New DataGridViewTextBoxColumn
            BlnOfferItem.HeaderText = "BlnOfferItem"
            BlnOfferItem.DataPropertyName = "BlnOfferItem"
            BlnOfferItem.HeaderText = "BlnOfferItem"
            BlnOfferItem.Name = "BlnOfferItem"
            BlnOfferItem.Visible = False
            DGVItem.Columns.Add(BlnOfferItem)

            ' The Offer button column is shown only when the voucher applies offers.
            Dim OfferButtonColumn As New DataGridViewButtonColumn()
            OfferButtonColumn.HeaderText = "Offer"
            OfferButtonColumn.DataPropertyName = "Offer"
            OfferButtonColumn.HeaderText = "Offer"
            OfferButtonColumn.Name = "Offer"
            OfferButtonColumn.Visible = mytrans.BLNAPPLYOFFER
            DGVItem.Columns.Add(OfferButtonColumn)

            Dim CostRate As New DataGridViewTextBoxColumn
            CostRate.HeaderText = "CostRate"
            CostRate.DataPropertyName = "CostRate"
            CostRate.HeaderText = "CostRate"
            CostRate.Name = "CostRate"
            CostRate.Visible = False
            DGVItem.Columns.Add(CostRate)

            Dim CostValue As New DataGridViewTextBoxColumn
            CostValue.HeaderText = "CostValue"
            CostValue.DataPropertyName = "CostValue"
            CostValue.HeaderText = "CostValue"
            CostValue.Name = "CostValue"
            CostValue.Visible = False
            DGVItem.Columns.Add(CostValue)

            Dim SalesValue As New DataGridViewTextBoxColumn
            SalesValue.HeaderText = "SalesValue"
            SalesValue.DataPropertyName = "SalesValue"
            SalesValue.HeaderText = "SalesValue"
            SalesValue.Name = "SalesValue"
            SalesValue.Visible = False
            DGVItem.Columns.Add(SalesValue)

            Dim ProfitAmt As New DataGridViewTextBoxColumn
            ProfitAmt.HeaderText = "ProfitAmt"
            ProfitAmt.DataPropertyName = "ProfitAmt"
            ProfitAmt.HeaderText = "ProfitAmt"
            ProfitAmt.Name = "ProfitAmt"
            ProfitAmt.Visible = False
            DGVItem.Columns.Add(ProfitAmt)

            Dim ProfitPer As New DataGridViewTextBoxColumn
            ProfitPer.HeaderText = "ProfitPer"
            ProfitPer.DataPropertyName = "ProfitPer"
            ProfitPer.HeaderText = "ProfitPer"
            ProfitPer.Name = "ProfitPer"
            ProfitPer.Visible = False
            DGVItem.Columns.Add(ProfitPer)


            ' RateDummy and the cost, sales and profit columns before it are created hidden, and
            ' no code here shows them.
            Dim RateDummy As New DataGridViewTextBoxColumn
            RateDummy.HeaderText = "RateDummy"
            RateDummy.DataPropertyName = "RateDummy"
            RateDummy.HeaderText = "RateDummy"
            RateDummy.Name = "RateDummy"
            RateDummy.Visible = False
            DGVItem.Columns.Add(RateDummy)

            DGVItem.Refresh()


            ' The Edit button column has no Name and is hidden once added.
            Dim ButtonEdit As New DataGridViewButtonColumn()
            ButtonEdit.Width = 10
            ButtonEdit.UseColumnTextForButtonValue = True
            ButtonEdit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ButtonEdit.FlatStyle = FlatStyle.Standard
            ButtonEdit.CellTemplate.Style.BackColor = Color.Red
            ButtonEdit.Text = "Edit"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, ButtonEdit)
            ButtonEdit.Visible = False

            ' The Delete button column is named ButtonDeleteColumn, and its visibility is set by
            ' that name after the build.
            Dim ButtonRemove As New DataGridViewButtonColumn()
            ButtonRemove.Width = 10
            ButtonRemove.UseColumnTextForButtonValue = True
            ButtonRemove.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ButtonRemove.FlatStyle = FlatStyle.Standard
            ButtonRemove.CellTemplate.Style.BackColor = Color.Red
            ButtonRemove.Text = "Delete"
            ButtonRemove.Name = "ButtonDeleteColumn"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, ButtonRemove)


            ' The OldItem button column is created hidden and nothing here shows it.
            Dim ButtonOldEdit As New DataGridViewButtonColumn()
            ButtonOldEdit.Width = 10
            ButtonOldEdit.UseColumnTextForButtonValue = True
            ButtonOldEdit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ButtonOldEdit.FlatStyle = FlatStyle.Standard
            ButtonOldEdit.CellTemplate.Style.BackColor = Color.Red
            ButtonOldEdit.Text = "OldItem"
            ButtonOldEdit.Name = "OldItem"
            ButtonOldEdit.Visible = False
            DGVItem.Columns.Add(ButtonOldEdit)



            ' These closing settings run last in the build, so their values win over those set at
            ' creation. Several repeat earlier values, while the tax, discount, id and rate helper
            ' columns are hidden here regardless of how they were created.
            Qty.DataPropertyName = "Qty"
            Free.HeaderText = "Free"
            Rate.DataPropertyName = "Rate"
            MRP.DataPropertyName = "MRP"
            RateDiscount.HeaderText = "RateDiscount"
            GrossAmount.HeaderText = "GrossAmount"
            PRate.Visible = False
            cRate.Visible = False
            DiscPer.Visible = False
            DiscAmt.Visible = False
            BillDisc.Visible = False
            Taxable.Visible = False
            TaxPer.Visible = False
            Tax.Visible = False
            IGST.Visible = False
            CGST.Visible = False
            SGST.Visible = False
            ItemID.Visible = False
            RateInclusive.Visible = False
            RateDummy.Visible = False
            Barcode.Visible = DCSApp.blnBatchCode
            Expiry.Visible = DCSApp.blnBatchCode

        End If


        ' Once the columns exist, the grid gets a new blank entry row and the totals are
        ' recalculated.
        RemakeNewRow(DGVItem)
        CALCTOTAL(False)

        ' Rows of the item calculation grid are addressed by fixed index, so rows 2, 3, 7, 8 and 9
        ' must exist, or the error handler skips the step. Rows 8 and 9 use the tax-mode number as
        ' a Boolean, so any nonzero mode shows them.
        dgvItemMaster.Rows(2).Visible = DCSApp.blnBatchCode
        dgvItemMaster.Rows(7).Visible = DCSApp.blnunit
        dgvItemMaster.Rows(8).Visible = DCSApp.IntTaxmodeNONEVATGST
        dgvItemMaster.Rows(9).Visible = DCSApp.IntTaxmodeNONEVATGST

        dgvItemMaster.Rows(3).Visible = DCSApp.BlnExpiry
        txtSerialNo.Visible = DCSApp.BlnSerialNo
        tlpSerialNo.Visible = DCSApp.BlnSerialNo
        lblItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc

        ' These positional settings run on every call, including when the columns were built
        ' earlier. Expiry ends up following BlnExpiry rather than the batch-code flag set above.
        DGVItem.Columns(cBarCode).Visible = DCSApp.blnBatchCode
        DGVItem.Columns(CUnit).Visible = DCSApp.blnunit
        DGVItem.Columns(CSerialNo).Visible = DCSApp.BlnSerialNo
        DGVItem.Columns(CExpiry).Visible = DCSApp.BlnExpiry
        ' The delete button column is shown when blnButtonDeleteColumn is False and hidden when it
        ' is True.
        DGVItem.Columns("ButtonDeleteColumn").Visible = Not mytrans.blnButtonDeleteColumn
        ' Automatic sizing is turned off, so the width of 40 given to the serial-number column
        ' next is kept.
        DGVItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DGVItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.None)
        DGVItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DGVItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.None)

        DGVItem.Columns(CSlNo).Width = 40
        DGVItem.Columns(cItemID).Visible = False

        ' The inclusive rate, cRate and PRate columns are hidden again by position, so they stay
        ' hidden on calls that skip the build.
        DGVItem.Columns(cRateinclusive).Visible = False
        DGVItem.Columns(cCrate).Visible = False
        DGVItem.Columns(cPrate).Visible = False

        ' The item calculation grid, the sub-menu grid and the bill search grid spread their
        ' columns across their full width.
        dgvItemMaster.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGVBillSearch.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' Not hidden at the start: under Mono a shown MDI child hidden and shown again stays under the
        ' window activated meanwhile. The edit mode is reset so the screen opens for a new entry.
        mytrans.BlnEditMode = False
        Me.Visible = True
        Dim libararymode As Boolean = True
        ' Ledger aliases from sp_readledger become the suggestion list for the party search box.
        ' The list is rebuilt on every call.
        Dim dtbLedger As DataTable = rs.readbind("sp_readledger")

        Dim ACustomSource As New AutoCompleteStringCollection
        For i = 0 To dtbLedger.Rows.Count - 1
            ACustomSource.Add(dtbLedger.Rows(i)("LaliasName").ToString)
        Next

        ' Suggest mode shows a drop-down of matching aliases without filling the text in place.
        txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtpartySearch.AutoCompleteCustomSource = ACustomSource
        txtpartySearch.AutoCompleteMode = Windows.Forms.AutoCompleteMode.Suggest

        BindSubwindow()

        ' The destination cost centre is hidden first. It is shown again only for parent types 16
        ' and 90 in the switch below, and for tracked type 5 further down.
        cboDestCostCentre.Visible = False
        lblDestCostCentre.Visible = False
        ' The master and detail table names are chosen by parent type. Types 1, 3 and 18 use the
        ' sales tables; 2 and 4 purchase; 5, 6, 16, 17 and 1005 stock journal; 14, 15 and 90
        ' order. Types 7 to 13 and unlisted types leave both names as they were.
        Select Case mytrans.MParentVchTypeID
            Case 1, 3, 18
                StrMastertableName = "tblSales"
                StrDetailTableName = "tblSalesItem"
                ' Sales types exclude barcode layouts from the print lists through the
                ' isBarcode<>1 condition.
                strIsBarcode = " and isBarcode<>1"

            Case 2, 4
                StrMastertableName = "tblPurchase"
                StrDetailTableName = "tblPurchaseItem"

            Case 5, 6, 16, 17, 1005
                StrMastertableName = "tblStockJournal"
                StrDetailTableName = "tblStockJournalItem"
                ' Type 1005 is the only stock journal type whose print lists keep barcode layouts.
                If mytrans.MParentVchTypeID = 1005 Then

                Else
                    strIsBarcode = " and isBarcode<>1"
                End If


                ' Type 16 shows the destination cost centre and keeps the reference number. It
                ' hides the party, payment, state, time, tax-mode, tax-number and bill-type
                ' panels.
                If mytrans.MParentVchTypeID = 16 Then
                    cboDestCostCentre.Visible = True
                    lblDestCostCentre.Visible = True
                    tlpDestCostCentre.Visible = True
                    tlpParty.Visible = False
                    tlpPaymentMode.Visible = False
                    tlpPaymentMode.Visible = False
                    tlpPartyname.Visible = False
                    tlpEmail.Visible = False
                    tlpRefNo.Visible = True
                    tlpStateCode.Visible = False
                    tlpTime.Visible = False
                    tlpTaxMode.Visible = False
                    tlptaxNo.Visible = False
                    tlpBillTYpe.Visible = False

                End If


            Case 14, 15, 90
                StrMastertableName = "tblOrder"
                StrDetailTableName = "tblOrderItem"

                ' Type 90 gets the same header layout as type 16.
                If mytrans.MParentVchTypeID = 90 Then
                    cboDestCostCentre.Visible = True
                    lblDestCostCentre.Visible = True
                    tlpDestCostCentre.Visible = True
                    tlpParty.Visible = False
                    tlpPaymentMode.Visible = False
                    tlpPaymentMode.Visible = False
                    tlpPartyname.Visible = False
                    tlpEmail.Visible = False
                    tlpRefNo.Visible = True
                    tlpStateCode.Visible = False
                    tlpTime.Visible = False
                    tlpTaxMode.Visible = False
                    tlptaxNo.Visible = False
                    tlpBillTYpe.Visible = False

                End If

            Case 7 'Msr


            Case 8 'Delivery Note
            Case 9 'Journal Voucher

            Case 10 'Receipt voucher
            Case 11 'Payment voucher
            Case 12 'Debit Note
            Case 13 'Credit Note


        End Select
        ' Layouts are selected by the voucher type ID itself, not the parent type, filtered by
        ' strIsBarcode and sorted by name.
        loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode" _
                    & " FROM tblReportXML where vchtypeID" & "=" & mytrans.MVchTypeID & strIsBarcode & " order by ReportName", False, False, False, False)
        ' When the first layout list holds fewer than three entries, default layouts are created
        ' for this voucher type and that list is loaded again, before the second list is loaded.
        If cmbPrintScheme1.Items.Count < 3 Then
            createDeaultPrint(mytrans.MVchTypeID)
            loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID" & "=" & mytrans.MVchTypeID & strIsBarcode & " order by ReportName", False, False, False, False)
        End If
        ' The second layout list gets <NONE> with value 0 first. Its load then passes True as the
        ' second flag, where the first list passes False.
        cmbPrintScheme2.AddItem("<NONE>", 0, 0, -1)
        loadcontrol(cmbPrintScheme2, "SELECT  ReportID, ReportName,isBarcode" _
                    & " FROM tblReportXML where vchtypeID" & "=" & mytrans.MVchTypeID & strIsBarcode & " order by ReportName", False, True, False, False)

        txtpartySearch.BackColor = Color.White
        txtSearch.BackColor = Color.White
        txtMobileNo.BackColor = Color.White
        ' The state combo starts on the application's own state ID.
        cmbStateCode.SelectItem(DCSApp.stateID)
        lblBalance.Font = New Drawing.Font(My.Settings.FontName, CSng(cItemID), System.Drawing.FontStyle.Bold)
        lblBalance.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.Font = New Drawing.Font(My.Settings.FontName, CInt(12), System.Drawing.FontStyle.Bold)
        txtNetAmount.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.BackColor = Color.Black
        txtNetAmount.ForeColor = Color.Turquoise
        ' Type 1005 runs after all the flag-based settings and hides the party details, price
        ' list, agent, effective date, tax mode and serial number. It also hides every discount,
        ' round-off, other-expense and cash-discount field, and Button3.
        If mytrans.MParentVchTypeID = 1005 Then
            Label1.Visible = False
            txtpartySearch.Visible = False
            btnPartyNew.Visible = False
            txtpartyName.Visible = False
            txtpartyAddress.Visible = False
            LBLsTATE.Visible = False
            cmbStateCode.Visible = False
            lblEmail.Visible = False
            txtEmail.Visible = False
            btnPartyEdit.Visible = False
            lblGSTNo.Visible = False
            txtGSTNo.Visible = False
            lblMobile.Visible = False
            txtMobileNo.Visible = False
            lblBillType.Visible = False
            cmbBillType.Visible = False
            lblPriceList.Visible = False
            cmbPriceList.Visible = False
            lblagent.Visible = False
            cmbagent.Visible = False
            lblEffectivedate.Visible = False
            DtpEffectiveDate.Visible = False
            lblTaxmode.Visible = False
            cmbTaxMode.Visible = False
            txtSerialNo.Visible = False
            txtItemDiscPer.Visible = False
            lblItemDiscPer.Visible = False
            txtRateDiscPer.Visible = False
            lblItemDiscAmount.Visible = False
            txtItemDiscAmount.Visible = False

            lblDiscountPer.Visible = False
            txtDiscper.Visible = False
            lblDiscountAmount.Visible = False
            txtDiscAmount.Visible = False
            lblRoundOff.Visible = False
            txtRoundOff.Visible = False
            lblOtherexpense.Visible = False
            txtOtherExpense.Visible = False
            lblcashDiscount.Visible = False
            txtCashDiscount.Visible = False
            Button3.Visible = False
        End If
        ToolTip1.IsBalloon = True
        ToolTip1.UseAnimation = True
        ToolTip1.UseFading = True
        ' Both date pickers show the day, the abbreviated month name and a four-digit year.
        DtpEffectiveDate.CustomFormat = "dd/MMM/yyyy"
        dtpVchDate.CustomFormat = "dd/MMM/yyyy"
        FILLGRIDSIZE()

        ' Parent type 1 gets notes, quotation and order buttons; type 2 notes and order; types 5
        ' and 6 quotation and order; types 3 and 4 none. Types 14, 15 and 90 get only the
        ' quotation button, captioned Quotation for 14 and Purchase Request for 15 and 90. Other
        ' types get none, and the transform button is hidden in every case.
        Select Case mytrans.MParentVchTypeID
            Case 1

                btnNotesProcessing.Visible = True
                btnQuotation.Visible = True
                btnOrder.Visible = True
                btntransform.Visible = False
            Case 2
                btnNotesProcessing.Visible = True
                btnQuotation.Visible = False
                btnOrder.Visible = True
                btntransform.Visible = False
            Case 5, 6
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = True
                btnOrder.Visible = True
                btntransform.Visible = False
            Case 3, 4
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = False
                btnOrder.Visible = False
                btntransform.Visible = False
            Case 14, 15, 90
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = True
                If mytrans.MParentVchTypeID = 14 Then
                    btnQuotation.Text = "Quotation"
                Else
                    btnQuotation.Text = "Purchase Request"

                End If

                btnOrder.Visible = False
                btntransform.Visible = False
            Case Else
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = False
                btnOrder.Visible = False
                btntransform.Visible = False
        End Select
        dgvItemMaster.ColumnHeadersVisible = False
        ' A width of 150 shows the item calculation grid. A width of 0 collapses its layout
        ' column, so hiding the grid leaves no gap.
        If mytrans.blnShowItemCalcGrid = True Then
            tlpItemGRid.ColumnStyles(1).Width = 150
            dgvItemMaster.Visible = True
        Else
            tlpItemGRid.ColumnStyles(1).Width = 0
            dgvItemMaster.Visible = False

        End If

        ' The report button appears only for parent type 1, and only when the application has a
        ' counter ID above 0.
        If mytrans.MParentVchTypeID = 1 Then
            If DCSApp.CounterID > 0 Then
                btnmyreport.Visible = True
            Else
                btnmyreport.Visible = False
            End If
        Else
            btnmyreport.Visible = False

        End If


        ' Offer and messaging buttons follow application-wide flags, not the voucher settings.
        btnOffer.Visible = DCSApp.blnCustomerOffers


        btnWhatsApp.Visible = DCSApp.BlnMessaging
        btnEmail.Visible = DCSApp.BlnMessaging
        btnSMS.Visible = DCSApp.BlnMessaging


        ' The landing-cost button is hidden unless the voucher type ID itself is 2 or 4, not the
        ' parent type. Those two types also hide the staff panel shown earlier.
        btnLandingCost.Visible = False
        If mytrans.MVchTypeID = 2 Or mytrans.MVchTypeID = 4 Then
            cmbStaff.Visible = False

            lblStaff.Visible = False
            tlpStaff.Visible = False
            btnLandingCost.Visible = True
        End If

        ' Payment modes are cleared before being added, so repeated calls do not duplicate them.
        ' Parent types 1 and 3 get Mixed (2) and Counter (3) in addition to Cash (0) and Credit
        ' (1).
        cmbMOP.Items.Clear()
        Select Case mytrans.MParentVchTypeID
            Case 1, 3
                cmbMOP.AddItem("Cash", 0, "", -1)
                cmbMOP.AddItem("Credit", 1, "", -1)
                cmbMOP.AddItem("Mixed", 2, "", -1)
                cmbMOP.AddItem("Counter", 3, "", -1)
            Case Else
                cmbMOP.AddItem("Cash", 0, "", -1)
                cmbMOP.AddItem("Credit", 1, "", -1)

        End Select


        ' Tracked parent type 5 shows the destination cost centre only when cost centres are on;
        ' its list was loaded from strSecondaryCCIDS above.
        If mytrans.BlnEnableTracking = True And mytrans.MParentVchTypeID = 5 Then
            If DCSApp.BlnCostCentre = True Then
                cboDestCostCentre.Visible = True
                lblDestCostCentre.Visible = True
                tlpDestCostCentre.Visible = True

            End If
        End If

        ' Title bar, frame and background colours come from user settings. The close button keeps
        ' its own fixed colours.
        headingPanel.Refresh()

        headingPanel.BackColor = My.Settings.MyTitlebarColor
        Windowframe.BackColor = My.Settings.MyTitlebarColor
        panelFrame.BackColor = My.Settings.MyTitlebarColor
        tlpmaintable.BackColor = My.Settings.MyBGColor
        WindowClose.BackColor = Color.MediumVioletRed
        WindowClose.FlatAppearance.MouseOverBackColor = Color.OrangeRed
        btnDelete.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
        btnCancel.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
        btnRefresh.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
        btnsettings.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
        ' The loop starts at 1, so column 0 of the sub-menu grid keeps its own sizing, and headers
        ' are compared in upper case. Code, name and batch columns take 18, 22 and 15 percent of
        ' the grid width; on a 1000-pixel grid that is 180, 220 and 150. Expiry gets a fixed 100
        ' and any other column 70.
        For i = 1 To dgvSubMenu.Columns.Count - 1
            Select Case dgvSubMenu.Columns(i).HeaderText.ToUpper()
                Case "ITEMCODE", "ITEMCODEUNIQUE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(i).Width = dgvSubMenu.Width * 0.18
                Case "ITEMNAME", "ITEMNAMEUNIQUE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(i).Width = dgvSubMenu.Width * 0.22
                Case "BATCH", "BATCHUNIQUE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(i).Width = dgvSubMenu.Width * 0.15
                Case "EXPIRY", "EXPIRYDATE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    dgvSubMenu.Columns(i).Width = 100
                Case Else
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    dgvSubMenu.Columns(i).Width = 70

            End Select
        Next

        ' Exit Sub keeps normal flow from running into the error handler below.
        Exit Sub

L15:
        ' Resume Next returns to the statement after the one that failed. The handler stays
        ' active, so any later failure lands here again and is skipped the same way.
        Resume Next
    End Sub
End Class
