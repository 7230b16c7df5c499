' Prepares a voucher-entry form for one voucher type. It loads that type's settings into mytrans
' and then decides which inputs, labels and layout panels are shown or editable. It builds the
' columns of the item, extra-charge and calculation grids, fills the lookup combos and
' print-layout lists, and applies colours, fonts and grid widths. Nearly every decision reads
' flags from mytrans, which FillVchTypeClass fills, or from the application-wide DCSApp settings,
' so the voucher type must be loaded before anything else. The form is hidden while most of this
' runs and shown again near the end. On Error with Resume Next skips a failing step, and the rest
' of the setup still runs.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports BarcodeFree.Codabar
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.Data.Common

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The voucher type ID arrives untyped, as Object. It is stored on mytrans, joined into the
    ''' date-permission key and joined into the print-layout queries. A repeated call runs the whole
    ''' setup again. The item-grid column block runs only while DGVItem has fewer columns than the
    ''' cSRate5Per value.
    ''' </summary>
    Public Sub SetWindow(ByVal MVchTypeID)
        ' Any runtime error jumps to PROC_ERR, whose Resume Next continues with the statement
        ' after the one that failed. A failing query or a missing grid row therefore leaves only
        ' that step undone, and the later settings are still applied.
        On Error GoTo PROC_ERR
        ' The form stays hidden during the many visibility and column changes. It is shown again
        ' after the grids are sized, but before the party list and print layouts are loaded.
        Visible = False
        mytrans.MVchTypeID = MVchTypeID
        ' FillVchTypeClass loads the voucher type's settings into mytrans. Every mytrans flag read
        ' below is read after this call, including numbering mode, round-off mode and the show
        ' flags, so the call has to stay ahead of all of them.
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        Dim qry As String = "TESTCODE"
        Dim bat As Double = 0
        Dim box As Double = 0
        ' The call receives the fixed text "TESTCODE", two numbers starting at zero and the
        ' weighing-machine value held on mytrans. It runs before the machine is opened by
        ' OpenCloseWeighingmachine on the next lines.
        getBatchCodeFromWeighingMachine(qry, bat, box, mytrans.StrBarCodeWeighingMachineValue, 1)
        If mytrans.WM_BlnWeighingMachineEnabled = True Then
            OpenCloseWeighingmachine(True)
        End If
        ' This panel is hidden for every parent voucher type except Transit. Nothing in this
        ' method shows it again, so for Transit it keeps whatever visibility it already had.
        If mytrans.MParentVchTypeID <> VchTypes.Transit Then
            TableLayoutPanelDCS5.Visible = False
        End If
        InitSmallGrid()
        ' Round-off mode decides two things: mode 4 makes the box editable here, and any nonzero
        ' mode shows it further down. So mode 0 hides the box, mode 1 shows it but disabled, and
        ' mode 4 shows it open for typing.
        If mytrans.IntRoundOffMode = 4 Then
            txtRoundOff.Enabled = True
        Else
            txtRoundOff.Enabled = False
        End If
        lblOtherexpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        txtOtherExpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        tlpOtherExpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        txtTaxPer.Visible = mytrans.blnEditTaxPer
        tlpTaxPer.Visible = mytrans.blnEditTaxPer
        tlpTaxInclusive.Visible = mytrans.blnEditTaxPer
        ' All three numbering modes lock the voucher number and prefix boxes, and mode 2 also
        ' clears the prefix. A mode above 2 matches no branch and leaves both boxes as they were.
        ' Later, modes 0 and 1 show the auto-number panel and mode 2 hides it.
        If mytrans.Numberingmode <= 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        ElseIf mytrans.Numberingmode = 1 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        ElseIf mytrans.Numberingmode = 2 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
            txtvchnoPrefix.Text = ""

        End If
        ' Cost centre, batch and expiry controls follow the DCSApp switches rather than the
        ' voucher type, so they look the same for every voucher type.
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        tlpCostCentre.Visible = DCSApp.BlnCostCentre
        tlpBatch.Visible = DCSApp.blnBatchCode
        cboBatch.Enabled = DCSApp.blnBatchCode


        tlpExpiry.Visible = DCSApp.BlnExpiry
        tlpExpiry.Enabled = DCSApp.BlnExpiry

        ' A tax mode of 0 hides the tax mode selector. The bill type selector appears only for
        ' value 2, which is also the value that selects the GST set of calculation fields further
        ' down.
        cmbTaxMode.Visible = DCSApp.IntTaxmodeNONEVATGST <> 0
        lblTaxmode.Visible = DCSApp.IntTaxmodeNONEVATGST <> 0
        tlpTaxMode.Visible = DCSApp.IntTaxmodeNONEVATGST <> 0
        ' The bill narration box and its label read the same voucher-type flag.
        txtNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        lblNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        ' The JSON import and export buttons show only when the blnunit switch is off.
        btnJsonImport.Visible = Not DCSApp.blnunit
        btnJsonExport.Visible = Not DCSApp.blnunit

        If DCSApp.IntTaxmodeNONEVATGST = 2 Then
            cmbBillType.Visible = True
            lblBillType.Visible = True
            tlpBillType.Visible = True
        Else
            cmbBillType.Visible = False
            lblBillType.Visible = False
            tlpBillType.Visible = False
        End If

        ' The party-details flag shows the state, mobile and tax registration inputs and sets the
        ' first row of the main layout to a fixed 129 pixels. Without party details the row
        ' shrinks to 70 pixels, so the hidden inputs leave no empty band.
        LBLsTATE.Visible = mytrans.BLNPARTYDETAILS
        cmbStateCode.Visible = mytrans.BLNPARTYDETAILS
        txtMobileNo.Visible = mytrans.BLNPARTYDETAILS
        txtGSTNo.Visible = mytrans.BLNPARTYDETAILS
        tlpStateCode.Visible = mytrans.BLNPARTYDETAILS
        tlpMobileNo.Visible = mytrans.BLNPARTYDETAILS
        tlpTaxRegnNo.Visible = mytrans.BLNPARTYDETAILS
        If mytrans.BLNPARTYDETAILS = True Then
            tlpmaintable.RowStyles.Item(0).Height = 129
            tlpmaintable.RowStyles.Item(0).SizeType = SizeType.Absolute
        Else
            tlpmaintable.RowStyles.Item(0).Height = 70
            tlpmaintable.RowStyles.Item(0).SizeType = SizeType.Absolute

        End If
        ' The resize handler is called directly with Nothing for both sender and event arguments.
        ' This recalculates the layout for the row height just set, so the handler must cope with
        ' both arguments being Nothing.
        frmtransaction_Resize(Nothing, Nothing)
        ' Rate and amount boxes use DCSApp.Gdecimal decimal places and the quantity box uses
        ' DCSApp.GQtydecimal. The same two values build the "n" formats of the item-grid columns,
        ' so the boxes and the grid agree. With Gdecimal 2 and GQtydecimal 3, a rate shows 12.50
        ' and a quantity 1.250.
        txtrate.DecimalPlaces = DCSApp.Gdecimal
        txtQty.DecimalPlaces = DCSApp.GQtydecimal

        txtCashDiscount.DecimalPlaces = DCSApp.Gdecimal
        txtOtherExpense.DecimalPlaces = DCSApp.Gdecimal
        txtDiscAmount.DecimalPlaces = DCSApp.Gdecimal

        txtMRP.DecimalPlaces = DCSApp.Gdecimal
        txtSrate1.DecimalPlaces = DCSApp.Gdecimal
        txtSrate1Per.DecimalPlaces = DCSApp.Gdecimal
        txtSrate2.DecimalPlaces = DCSApp.Gdecimal
        txtSrate2Per.DecimalPlaces = DCSApp.Gdecimal
        txtSrate3.DecimalPlaces = DCSApp.Gdecimal
        txtSrate3Per.DecimalPlaces = DCSApp.Gdecimal
        txtSrate4.DecimalPlaces = DCSApp.Gdecimal
        txtSrate4Per.DecimalPlaces = DCSApp.Gdecimal
        txtSrate5.DecimalPlaces = DCSApp.Gdecimal
        txtSrate5Per.DecimalPlaces = DCSApp.Gdecimal

        ' Free quantity, rate discount, reference number, bill-wise discount and item-wise
        ' discounts each follow their own voucher-type flag. Each input and its label or panel
        ' read the same flag, so they appear and disappear together.
        txtFree.Visible = mytrans.BLNSHOWFREEQUANTITY
        tlpFree.Visible = mytrans.BLNSHOWFREEQUANTITY
        txtRateDiscPer.Visible = mytrans.BLNENABLERATEDISCOUNT
        tlpRateDisc.Visible = mytrans.BLNENABLERATEDISCOUNT
        tlpRefNo.Visible = mytrans.blnShowReferenceNo
        txtDiscper.Visible = mytrans.BlnBillWiseDisc
        lblDiscountPer.Visible = mytrans.BlnBillWiseDisc
        txtDiscAmount.Visible = mytrans.BlnBillWiseDisc
        lblDiscountAmount.Visible = mytrans.BlnBillWiseDisc


        txtItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        lblItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        tlpItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        txtItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc
        lblItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc
        tlpItemDiscAmt.Visible = mytrans.BlnItemWiseAmtDisc

        ' Round-off box, label and panel all show for any round-off mode other than 0. Whether the
        ' box can be typed in was already settled above by mode 4.
        txtRoundOff.Visible = mytrans.IntRoundOffMode <> 0
        lblRoundOff.Visible = mytrans.IntRoundOffMode <> 0
        tlpRoundOff.Visible = mytrans.IntRoundOffMode <> 0

        ' The cash discount label and box follow the voucher type's cash discount flag.
        lblcashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        txtCashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        ' Only modes 0, 1 and 2 are handled here, while the block above treated any value below
        ' zero like 0. A negative mode therefore locks the number boxes but leaves the auto-number
        ' panel as it was.
        If mytrans.Numberingmode = 0 Then
            tlpVchNoauto.Visible = True
        ElseIf mytrans.Numberingmode = 1 Then
            tlpVchNoauto.Visible = True
        ElseIf mytrans.Numberingmode = 2 Then
            tlpVchNoauto.Visible = False
        End If

        ' The form title comes from the voucher type name loaded into mytrans.
        Text = mytrans.MVchType
        ' The date is editable only if CheckUserPermission grants DateChange for a key made of the
        ' voucher type ID followed by "Key"; type 12 gives "12Key". The effective-date picker
        ' copies the same enabled state.
        dtpVchDate.Enabled = CheckUserPermission(UserActivity.DateChange, (MVchTypeID) & "Key", False, "")
        DtpEffectiveDate.Enabled = dtpVchDate.Enabled
        ' The calculation grid is handed to the dgv helper, then its columns are cleared and
        ' rebuilt from btn1 to btn5. Clearing first stops a repeated call from stacking columns.
        ' Only btn1 and a right-aligned btn2 stay visible.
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
        dgvCalculation.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        ' Each AddField call passes a link ID name, a number, two captions and a flag. The flags
        ' are the voucher type's blnCalc settings, so the voucher type decides which totals take
        ' part. Some calls pass index constants such as cSRate3 or cSRate4Per instead of a literal
        ' number.
        dgv.AddField(LinkIDs.QtyTotal.ToString, 1, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
        dgv.AddField(LinkIDs.GrossAmt.ToString, 4, "TaxableRate*Qty", "TaxableRate*Qty", mytrans.blnCalcGrossAmt)
        dgv.AddField(LinkIDs.GrossAfterRateDiscount.ToString, 5, "TaxableRateAfterRateDiscount*Qty", "TaxableRateAfterRateDiscount*Qty", mytrans.blnCalcGrossAfterRateDiscount)
        dgv.AddField(LinkIDs.RateDiscountTotal.ToString, 6, "Sum(RateDiscountAmount)", "Sum(RateDiscountAmount", mytrans.blnCalcRateDiscountTotal)
        dgv.AddField(LinkIDs.GrossAfterBillDiscount.ToString, 7, "taxable ValueAfter BillDisc", "taxable ValueAfter BillDisc", mytrans.blnCalcGrossAfterBillDiscount)
        dgv.AddField(LinkIDs.GrossAfterItemDiscount.ToString, 8, "GrossAfterItemDiscount", "GrossAfterItemDiscount", mytrans.blnCalcGrossAfterItemDiscount)
        dgv.AddField(LinkIDs.ItemDiscountTotal.ToString, 9, "Sum(ItemDiscount)", "Sum(ItemDiscount)", mytrans.blnCalcItemDiscountTotal)

        ' With tax mode 0 the taxable and non-taxable flags on mytrans are forced off before
        ' AddField reads them. This changes mytrans itself, so any later code reading these flags
        ' also sees them off.
        If DCSApp.IntTaxmodeNONEVATGST = 0 Then
            mytrans.blnCalcTaxableAmount = False
            mytrans.blnCalcNonTaxableAmount = False
            mytrans.blnCalcTaxableAmount = False
        End If

        dgv.AddField(LinkIDs.TaxableAmount.ToString, 10, "TaxableValue After All discounts", "TaxableValue After All discounts", mytrans.blnCalcTaxableAmount)
        dgv.AddField(LinkIDs.NonTaxableAmount.ToString, 11, "Non TaxableValue After All discounts", "Non TaxableValue After All discounts", mytrans.blnCalcNonTaxableAmount)
        dgv.AddField(LinkIDs.TaxAmount.ToString, 12, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)
        Dim BlnGST As Boolean = False
        ' BlnGST is True only for tax mode 2; modes 0 and 1, and any other value, leave it False.
        If DCSApp.IntTaxmodeNONEVATGST = 1 Or DCSApp.IntTaxmodeNONEVATGST = 0 Then
            BlnGST = False
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            BlnGST = True
        End If

        ' BlnGST swaps between two sets of tax fields. In mode 2 the VAT total is passed False,
        ' and interstate, CGST, SGST, IGST, cess, flood cess and quantity cess take their own
        ' flags. In modes 0 and 1 the VAT total takes blnCalcVatTotal and all of those others are
        ' passed False. GSTType is passed True exactly when BlnGST is True.
        dgv.AddField(LinkIDs.VatTotal.ToString, 16, "Sum(VAT Amount)", "VAT Amount", IIf(BlnGST = True, False, mytrans.blnCalcVatTotal))
        dgv.AddField(LinkIDs.INTERSTATE.ToString, cSRate3, "INTERSTATE", "INTERSTATE", IIf(BlnGST = True, mytrans.blnCalcINTERSTATE, False))
        dgv.AddField(LinkIDs.GSTType.ToString, cSRate3Per, "GSTType", "GSTType", IIf(BlnGST = True, True, False))
        dgv.AddField(LinkIDs.CGST.ToString, 13, "Sum(GST)", "CGST", IIf(BlnGST = True, mytrans.blnCalcCGST, False))
        dgv.AddField(LinkIDs.SGST.ToString, 14, "Sum(SGST)", "SGST", IIf(BlnGST = True, mytrans.blnCalcSGST, False))
        dgv.AddField(LinkIDs.IGST.ToString, 15, "Sum(IGST)", "IGST", IIf(BlnGST = True, mytrans.blnCalcIGST, False))

        dgv.AddField(LinkIDs.CessAmount.ToString, 17, "Sum(CessAmount)", "CessAmount", IIf(BlnGST = True, mytrans.blnCalcCessAmount, False))

        dgv.AddField(LinkIDs.FloodCessTotal.ToString, 19, "Sum(FloodCessAmount)", "FloodCessAmount", IIf(BlnGST = True, mytrans.blnfloodCessTot, False))
        dgv.AddField(LinkIDs.QtyCompCessAmount.ToString, 18, "Sum(QtyCompCessAmount)", "QtyCompCessAmount", IIf(BlnGST = True, mytrans.blnCalcQtyCompCessAmount, False))

        ' Net amount, agent commission, coolie and savings follow their own flags in every tax
        ' mode. The agent commission mode field shares the agent commission flag, and the MRP
        ' value field is always passed True.
        dgv.AddField(LinkIDs.NetAmount.ToString, 20, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
        dgv.AddField(LinkIDs.AgentCommission.ToString, 2, "Sum(AgentCommission)", "AgentCommission", mytrans.blnCalcAgentCommission)
        dgv.AddField(LinkIDs.AgentCommissionMode.ToString, cSRate4, "None,BillWise,ItemWise", "AgentCommissionMode", mytrans.blnCalcAgentCommission)
        dgv.AddField(LinkIDs.Coolie.ToString, 3, "Sum(Coolie)", "Coolie", mytrans.blnCalcCoolie)
        dgv.AddField(LinkIDs.Savings.ToString, cSRate4Per, "Sum(Savings)", "blnShowSavings", mytrans.BlnShowSavings)
        dgv.AddField(LinkIDs.MRPValue.ToString, cSRate5Per, "Sum(MRPValue)", "blnShowMRPValue", True)
        rs.Open("Select top 1 * from vwstockQty  ")
        ' The rate box's edit state comes from the voucher type's edit-rate flag. The item grid's
        ' rate column reads the same flag, so the box and the grid accept or refuse rate edits
        ' together.
        txtrate.Enabled = mytrans.BLNEDITSALERATE
        ' Effective date picker, label and panel share the voucher type's show-effective-date
        ' flag.
        DtpEffectiveDate.Visible = mytrans.blnShowEfectiveDate
        lblEffectivedate.Visible = mytrans.blnShowEfectiveDate
        tlpEffectiveDate.Visible = mytrans.blnShowEfectiveDate


        ' States are loaded for the country in DCSApp.CountryID, sorted by name. If none come
        ' back, a single "<NOSTATE>" entry with value 0 is added, so the combo is not empty when
        ' DCSApp.stateID is selected further down.
        loadcontrol(cmbStateCode, "Select StateID,State from tblStates where CountryID= " & DCSApp.CountryID & " Order by State", False, False, False, False)
        If cmbStateCode.Items.Count = 0 Then
            cmbStateCode.AddItem("<NOSTATE>", 0, "", -1)
        End If
        ' The fixed 1=1 condition lets the text of mytrans.strPrimaryCCIDS be appended directly as
        ' further conditions. Cost centres are sorted by name.
        loadcontrol(cmbCostCentre, "Select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName", False, False, False, False)
        ' Only employees flagged as sales staff are listed. Tax modes are limited to active ones
        ' in their SortNo order, and each row also carries its CalculationID.
        loadcontrol(cmbStaff, "Select EmpID,Name from tblEmployee where blnSalesStaff=1 Order by Name ", False, False, False, False)
        loadcontrol(cmbTaxMode, "Select taxmodeID,TaxMode,CalculationID from tblTaxMode where ActiveStatus=1 oRDER BY SortNo", False, False, False, False)


        ' The extra-charges grid is cleared and rebuilt on every call. It gets eight text columns
        ' bound by DataPropertyName to fields of the same names, followed by a delete button
        ' column.
        dgvExtraCharges.Columns.Clear()
        Dim SupplierName As New DataGridViewTextBoxColumn
        SupplierName.HeaderText = "SupplierName"
        SupplierName.DataPropertyName = "SupplierName"
        SupplierName.HeaderText = "SupplierName"
        SupplierName.Name = "SupplierName"
        SupplierName.ReadOnly = False
        SupplierName.MinimumWidth = 100
        SupplierName.SortMode = DataGridViewColumnSortMode.NotSortable
        SupplierName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(SupplierName)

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

        ' Taxable and Tax are right-aligned for figures, while Total is read-only and stays
        ' left-aligned.
        Dim Taxable As New DataGridViewTextBoxColumn
        Taxable.HeaderText = "Taxable"
        Taxable.DataPropertyName = "Taxable"
        Taxable.HeaderText = "Taxable"
        Taxable.Name = "Taxable"
        Taxable.ReadOnly = False
        Taxable.SortMode = DataGridViewColumnSortMode.NotSortable
        Taxable.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvExtraCharges.Columns.Add(Taxable)

        Dim Tax As New DataGridViewTextBoxColumn
        Tax.HeaderText = "Tax"
        Tax.DataPropertyName = "Tax"
        Tax.HeaderText = "Tax"
        Tax.Name = "Tax"
        Tax.ReadOnly = False
        Tax.SortMode = DataGridViewColumnSortMode.NotSortable
        Tax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvExtraCharges.Columns.Add(Tax)

        Dim Total As New DataGridViewTextBoxColumn
        Total.HeaderText = "Total"
        Total.DataPropertyName = "Total"
        Total.HeaderText = "Total"
        Total.Name = "Total"
        Total.ReadOnly = True
        Total.SortMode = DataGridViewColumnSortMode.NotSortable
        Total.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvExtraCharges.Columns.Add(Total)

        ' UseColumnTextForButtonValue makes every row's button show "X". Inserting at ColumnCount
        ' places the column after all the data columns.
        Dim DGRemoveExtraChargesButton As New DataGridViewButtonColumn()
        DGRemoveExtraChargesButton.Width = 10
        DGRemoveExtraChargesButton.UseColumnTextForButtonValue = True
        DGRemoveExtraChargesButton.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DGRemoveExtraChargesButton.FlatStyle = FlatStyle.Standard
        DGRemoveExtraChargesButton.CellTemplate.Style.BackColor = Color.Red
        DGRemoveExtraChargesButton.Text = "X"
        DGRemoveExtraChargesButton.Name = "ButtonDeleteColumn"
        dgvExtraCharges.Columns.Insert(dgvExtraCharges.ColumnCount, DGRemoveExtraChargesButton)
        ' The item-grid columns are created only while DGVItem holds fewer columns than the
        ' cSRate5Per value. Their order fixes each column's index, and code after the block
        ' addresses columns through index constants such as CSlNo, cBarCode, CUnit and cItemID.
        ' Adding, removing or reordering columns here shifts what those indexes reach.
        If DGVItem.Columns.Count < cSRate5Per Then
            Dim SLNoColumn As New DataGridViewTextBoxColumn
            SLNoColumn.HeaderText = "SlNo"
            SLNoColumn.DataPropertyName = "SlNo"
            SLNoColumn.HeaderText = "SlNo"
            SLNoColumn.Name = "SLNo"
            SLNoColumn.ReadOnly = True
            SLNoColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(SLNoColumn)

            Dim ItemCodeColumn As New DataGridViewTextBoxColumn
            ItemCodeColumn.HeaderText = "ItemCode"
            ItemCodeColumn.DataPropertyName = "ItemCode"
            ItemCodeColumn.HeaderText = "ItemCode"
            ItemCodeColumn.Name = "ItemCode"
            ItemCodeColumn.ReadOnly = True
            ItemCodeColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemCodeColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemCodeColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(ItemCodeColumn)

            Dim ItemNameColumn As New DataGridViewTextBoxColumn
            ItemNameColumn.HeaderText = "ItemName"
            ItemNameColumn.DataPropertyName = "ItemName"
            ItemNameColumn.HeaderText = "ItemName"
            ItemNameColumn.Name = "ItemName"
            ItemNameColumn.ReadOnly = True
            ItemNameColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemNameColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ItemNameColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(ItemNameColumn)

            Dim BarcodeColumn As New DataGridViewTextBoxColumn
            BarcodeColumn.HeaderText = "Barcode"
            BarcodeColumn.DataPropertyName = "Barcode"
            BarcodeColumn.HeaderText = "Barcode"
            BarcodeColumn.Name = "Barcode"
            BarcodeColumn.ReadOnly = True
            BarcodeColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            BarcodeColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The barcode column follows the batch-code switch here and again at the end of the
            ' block. Expiry starts hidden and is given the same switch at the end of the block.
            BarcodeColumn.Visible = DCSApp.blnBatchCode
            BarcodeColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(BarcodeColumn)

            Dim ExpiryColumn As New DataGridViewTextBoxColumn
            ExpiryColumn.HeaderText = "Expiry"
            ExpiryColumn.DataPropertyName = "Expiry"
            ExpiryColumn.HeaderText = "Expiry"
            ExpiryColumn.Name = "Expiry"
            ExpiryColumn.ReadOnly = True
            ExpiryColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ExpiryColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ExpiryColumn.Visible = False
            ExpiryColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(ExpiryColumn)


            Dim UnitColumn As New DataGridViewTextBoxColumn
            UnitColumn.HeaderText = "Unit"
            UnitColumn.DataPropertyName = "Unit"
            UnitColumn.HeaderText = "Unit"
            UnitColumn.Name = "Unit"
            UnitColumn.ReadOnly = True
            UnitColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            UnitColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            UnitColumn.Visible = False
            UnitColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(UnitColumn)

            Dim SerialNumberColumn As New DataGridViewTextBoxColumn
            SerialNumberColumn.HeaderText = "SerialNo"
            SerialNumberColumn.DataPropertyName = "SerialNo"
            SerialNumberColumn.HeaderText = "SerialNo"
            SerialNumberColumn.Name = "SerialNo"
            SerialNumberColumn.ReadOnly = True
            SerialNumberColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            SerialNumberColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            SerialNumberColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            ' The serial number column is one pixel wide and hidden right after it is added. After
            ' the block, the column at CSerialNo is set from DCSApp.BlnSerialNo.
            SerialNumberColumn.Width = 1
            DGVItem.Columns.Add(SerialNumberColumn)
            SerialNumberColumn.Visible = False

            Dim QtyColumn As New DataGridViewTextBoxColumn
            QtyColumn.HeaderText = "Qty"
            QtyColumn.DataPropertyName = "Qty"
            QtyColumn.HeaderText = "Qty"
            QtyColumn.Name = "Qty"
            QtyColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            QtyColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            QtyColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Quantity and rate columns are typed as Double so the numeric "n" format applies to
            ' their values. The format is "n" plus the decimal count, so GQtydecimal 3 gives "n3"
            ' and 2.5 displays as 2.500.
            QtyColumn.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            QtyColumn.ValueType = GetType(Double)

            DGVItem.Columns.Add(QtyColumn)

            Dim FreeColumn As New DataGridViewTextBoxColumn
            FreeColumn.HeaderText = "Free"
            FreeColumn.DataPropertyName = "Free"
            FreeColumn.HeaderText = "Free"
            FreeColumn.Name = "Free"
            FreeColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FreeColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The Free column follows the same free-quantity flag as the free box above.
            FreeColumn.Visible = mytrans.BLNSHOWFREEQUANTITY
            FreeColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(FreeColumn)

            Dim RateColumn As New DataGridViewTextBoxColumn
            RateColumn.HeaderText = "Rate"
            RateColumn.DataPropertyName = "Rate"
            RateColumn.HeaderText = "Rate"
            RateColumn.Name = "Rate"
            RateColumn.SortMode = DataGridViewColumnSortMode.NotSortable

            RateColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            RateColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            RateColumn.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            RateColumn.ValueType = GetType(Double)
            DGVItem.Columns.Add(RateColumn)
            ' The rate column is editable only when the voucher type allows rate editing, matching
            ' the rate box.
            If mytrans.BLNEDITSALERATE = False Then
                RateColumn.ReadOnly = True
            Else
                RateColumn.ReadOnly = False
            End If

            Dim RateDiscountColumn As New DataGridViewTextBoxColumn
            RateDiscountColumn.HeaderText = "RateDiscount"
            RateDiscountColumn.DataPropertyName = "RateDiscount"
            RateDiscountColumn.HeaderText = "RateDiscount"
            RateDiscountColumn.Name = "RateDiscount"
            ' The rate discount column follows the same flag as the rate discount box.
            If mytrans.BLNENABLERATEDISCOUNT = True Then
                RateDiscountColumn.Visible = True
            Else
                RateDiscountColumn.Visible = False
            End If
            RateDiscountColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(RateDiscountColumn)

            ' Gross amount, discount percent, discount amount and bill discount columns are added
            ' hidden and are not made visible anywhere in this method.
            Dim GrossAmountColumn As New DataGridViewTextBoxColumn
            GrossAmountColumn.HeaderText = "GrossAmount"
            GrossAmountColumn.DataPropertyName = "GrossAmount"
            GrossAmountColumn.HeaderText = "GrossAmount"
            GrossAmountColumn.Name = "GrossAmount"
            GrossAmountColumn.Visible = False
            GrossAmountColumn.ReadOnly = True
            GrossAmountColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(GrossAmountColumn)

            Dim DiscPerColumn As New DataGridViewTextBoxColumn
            DiscPerColumn.HeaderText = "DiscPer"
            DiscPerColumn.DataPropertyName = "DiscPer"
            DiscPerColumn.HeaderText = "DiscPer"
            DiscPerColumn.Name = "DiscPer"
            DiscPerColumn.Visible = False
            DiscPerColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(DiscPerColumn)

            Dim DiscAmtColumn As New DataGridViewTextBoxColumn
            DiscAmtColumn.HeaderText = "DiscAmt"
            DiscAmtColumn.DataPropertyName = "DiscAmt"
            DiscAmtColumn.HeaderText = "DiscAmt"
            ' This column's Name is "DiscAmount" while its header and bound field are "DiscAmt",
            ' so a lookup by column name must use DiscAmount.
            DiscAmtColumn.Name = "DiscAmount"
            DiscAmtColumn.Visible = False
            DiscAmtColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(DiscAmtColumn)

            Dim BillDiscColumn As New DataGridViewTextBoxColumn
            BillDiscColumn.HeaderText = "BillDisc"
            BillDiscColumn.DataPropertyName = "BillDisc"
            BillDiscColumn.HeaderText = "BillDisc"
            BillDiscColumn.Name = "BillDisc"
            BillDiscColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            BillDiscColumn.ReadOnly = True
            DGVItem.Columns.Add(BillDiscColumn)
            BillDiscColumn.Visible = False

            ' cRate and CRateWithTax are added visible and read-only, but the block's closing
            ' lines hide cRate again.
            Dim cRateColumn As New DataGridViewTextBoxColumn
            cRateColumn.HeaderText = "cRate"
            cRateColumn.DataPropertyName = "cRate"
            cRateColumn.HeaderText = "cRate"
            cRateColumn.Name = "cRate"
            cRateColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            cRateColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            cRateColumn.Visible = True
            cRateColumn.ReadOnly = True
            DGVItem.Columns.Add(cRateColumn)

            Dim cRateWithTaxColumn As New DataGridViewTextBoxColumn
            cRateWithTaxColumn.HeaderText = "CRateWithTax"
            cRateWithTaxColumn.DataPropertyName = "CRateWithTax"
            cRateWithTaxColumn.HeaderText = "CRateWithTax"
            cRateWithTaxColumn.Name = "CRateWithTax"
            cRateWithTaxColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            cRateWithTaxColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            cRateWithTaxColumn.Visible = True
            cRateWithTaxColumn.ReadOnly = True
            DGVItem.Columns.Add(cRateWithTaxColumn)

            ' Each of the five selling prices gets a percentage column followed by an amount
            ' column. SRate n reads row n-1 of DCSApp.Pricelist. Element 0 gives the caption, used
            ' bare for the amount column and after "% " for the percentage column. Element 2
            ' decides visibility through Val: if Pricelist(1, 2) is "0", or text Val reads as 0,
            ' both SRate2Per and SRate2 are hidden.
            Dim SRate1PerColumn As New DataGridViewTextBoxColumn
            SRate1PerColumn.HeaderText = "% " & DCSApp.Pricelist(0, 0).ToString
            SRate1PerColumn.DataPropertyName = "SRate1Per"
            SRate1PerColumn.Name = "SRate1Per"
            SRate1PerColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate1PerColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate1PerColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate1PerColumn.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate1PerColumn.ValueType = GetType(Double)
            SRate1PerColumn.Visible = Not Val(DCSApp.Pricelist(0, 2)) = 0
            DGVItem.Columns.Add(SRate1PerColumn)

            Dim SRate1Column As New DataGridViewTextBoxColumn
            SRate1Column.HeaderText = DCSApp.Pricelist(0, 0).ToString
            SRate1Column.DataPropertyName = "SRate1"
            SRate1Column.Name = "SRate1"
            SRate1Column.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate1Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate1Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate1Column.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate1Column.ValueType = GetType(Double)
            SRate1Column.Visible = Not Val(DCSApp.Pricelist(0, 2)) = 0
            DGVItem.Columns.Add(SRate1Column)


            Dim SRate2PerColumn As New DataGridViewTextBoxColumn
            SRate2PerColumn.HeaderText = "% " & DCSApp.Pricelist(1, 0).ToString
            SRate2PerColumn.DataPropertyName = "SRate2Per"
            SRate2PerColumn.Name = "SRate2Per"
            SRate2PerColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate2PerColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate2PerColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate2PerColumn.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate2PerColumn.ValueType = GetType(Double)
            SRate2PerColumn.Visible = Not Val(DCSApp.Pricelist(1, 2)) = 0
            DGVItem.Columns.Add(SRate2PerColumn)


            Dim SRate2Column As New DataGridViewTextBoxColumn
            SRate2Column.HeaderText = DCSApp.Pricelist(1, 0).ToString
            SRate2Column.DataPropertyName = "SRate2"
            SRate2Column.Name = "SRate2"
            SRate2Column.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate2Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate2Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate2Column.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate2Column.ValueType = GetType(Double)
            DGVItem.Columns.Add(SRate2Column)
            ' Setting Visible after the column joins the grid gives the same result as setting it
            ' before, so the mixed order among these price columns changes nothing.
            SRate2Column.Visible = Not Val(DCSApp.Pricelist(1, 2)) = 0

            Dim SRate3PerColumn As New DataGridViewTextBoxColumn
            SRate3PerColumn.HeaderText = "% " & DCSApp.Pricelist(2, 0).ToString
            SRate3PerColumn.DataPropertyName = "SRate3Per"
            SRate3PerColumn.Name = "SRate3Per"
            SRate3PerColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate3PerColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate3PerColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate3PerColumn.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate3PerColumn.ValueType = GetType(Double)
            SRate3PerColumn.Visible = Not Val(DCSApp.Pricelist(2, 2)) = 0
            DGVItem.Columns.Add(SRate3PerColumn)


            Dim SRate3Column As New DataGridViewTextBoxColumn
            SRate3Column.HeaderText = DCSApp.Pricelist(2, 0).ToString
            SRate3Column.DataPropertyName = "SRate3"
            SRate3Column.Name = "SRate3"
            SRate3Column.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate3Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate3Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate3Column.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate3Column.ValueType = GetType(Double)
            DGVItem.Columns.Add(SRate3Column)
            SRate3Column.Visible = Not Val(DCSApp.Pricelist(2, 2)) = 0

            Dim SRate4PerColumn As New DataGridViewTextBoxColumn
            SRate4PerColumn.HeaderText = "% " & DCSApp.Pricelist(3, 0).ToString
            SRate4PerColumn.DataPropertyName = "SRate4Per"
            SRate4PerColumn.Name = "SRate4Per"
            SRate4PerColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate4PerColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate4PerColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate4PerColumn.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate4PerColumn.ValueType = GetType(Double)
            SRate4PerColumn.Visible = Not Val(DCSApp.Pricelist(3, 2)) = 0
            DGVItem.Columns.Add(SRate4PerColumn)

            Dim SRate4Column As New DataGridViewTextBoxColumn
            SRate4Column.HeaderText = DCSApp.Pricelist(3, 0).ToString
            SRate4Column.DataPropertyName = "SRate4"
            SRate4Column.Name = "SRate4"
            SRate4Column.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate4Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate4Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate4Column.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate4Column.ValueType = GetType(Double)
            DGVItem.Columns.Add(SRate4Column)
            SRate4Column.Visible = Not Val(DCSApp.Pricelist(3, 2)) = 0


            Dim SRate5PerColumn As New DataGridViewTextBoxColumn
            SRate5PerColumn.HeaderText = "% " & DCSApp.Pricelist(4, 0).ToString
            SRate5PerColumn.DataPropertyName = "SRate5Per"
            SRate5PerColumn.Name = "SRate5Per"
            SRate5PerColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate5PerColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate5PerColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate5PerColumn.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate5PerColumn.ValueType = GetType(Double)
            SRate5PerColumn.Visible = Not Val(DCSApp.Pricelist(4, 2)) = 0
            DGVItem.Columns.Add(SRate5PerColumn)


            Dim SRate5Column As New DataGridViewTextBoxColumn
            SRate5Column.HeaderText = DCSApp.Pricelist(4, 0).ToString
            SRate5Column.DataPropertyName = "SRate5"
            SRate5Column.Name = "SRate5"
            SRate5Column.SortMode = DataGridViewColumnSortMode.NotSortable
            SRate5Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate5Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            SRate5Column.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            SRate5Column.ValueType = GetType(Double)
            DGVItem.Columns.Add(SRate5Column)
            SRate5Column.Visible = Not Val(DCSApp.Pricelist(4, 2)) = 0

            ' MRP stays visible throughout. The tax columns start with TaxPer and Tax shown and
            ' IGST, SGST and CGST hidden, but the block's closing lines hide TaxPer and Tax as
            ' well.
            Dim MRPColumn As New DataGridViewTextBoxColumn
            MRPColumn.HeaderText = "MRP"
            MRPColumn.DataPropertyName = "MRP"
            MRPColumn.HeaderText = "MRP"
            MRPColumn.Name = "MRP"
            MRPColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MRPColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MRPColumn.Visible = True
            MRPColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(MRPColumn)

            Dim TaxableCol As New DataGridViewTextBoxColumn
            TaxableCol.HeaderText = "Taxable"
            TaxableCol.DataPropertyName = "Taxable"
            TaxableCol.HeaderText = "Taxable"
            TaxableCol.Name = "Taxable"
            TaxableCol.Visible = False
            TaxableCol.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(TaxableCol)

            Dim TaxPerCol As New DataGridViewTextBoxColumn
            TaxPerCol.HeaderText = "TaxPer"
            TaxPerCol.DataPropertyName = "TaxPer"
            TaxPerCol.HeaderText = "TaxPer"
            TaxPerCol.Name = "TaxPer"
            TaxPerCol.Visible = True
            TaxPerCol.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(TaxPerCol)


            Dim TaxCol As New DataGridViewTextBoxColumn
            TaxCol.HeaderText = "Tax"
            TaxCol.DataPropertyName = "Tax"
            TaxCol.HeaderText = "Tax"
            TaxCol.Name = "Tax"
            TaxCol.Visible = True
            TaxCol.SortMode = DataGridViewColumnSortMode.NotSortable
            TaxCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            TaxCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(TaxCol)

            Dim IGSTCol As New DataGridViewTextBoxColumn
            IGSTCol.HeaderText = "IGST"
            IGSTCol.DataPropertyName = "IGST"
            IGSTCol.HeaderText = "IGST"
            IGSTCol.Name = "IGST"
            IGSTCol.Visible = False
            IGSTCol.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(IGSTCol)

            Dim SGSTCol As New DataGridViewTextBoxColumn
            SGSTCol.HeaderText = "SGST"
            SGSTCol.DataPropertyName = "SGST"
            SGSTCol.HeaderText = "SGST"
            SGSTCol.Name = "SGST"
            SGSTCol.Visible = False
            SGSTCol.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(SGSTCol)

            Dim CGSTCol As New DataGridViewTextBoxColumn
            CGSTCol.HeaderText = "CGST"
            CGSTCol.DataPropertyName = "CGST"
            CGSTCol.HeaderText = "CGST"
            CGSTCol.Name = "CGST"
            CGSTCol.Visible = False
            CGSTCol.SortMode = DataGridViewColumnSortMode.NotSortable
            DGVItem.Columns.Add(CGSTCol)

            ' Net amount is read-only and right-aligned, and it is the only amount column after
            ' MRP that stays visible.
            Dim NetAmountCol As New DataGridViewTextBoxColumn
            NetAmountCol.HeaderText = "NetAmount"
            NetAmountCol.DataPropertyName = "NetAmount"
            NetAmountCol.HeaderText = "NetAmount"
            NetAmountCol.Name = "NetAmount"
            NetAmountCol.ReadOnly = True
            NetAmountCol.SortMode = DataGridViewColumnSortMode.NotSortable
            NetAmountCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            NetAmountCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(NetAmountCol)

            ' ItemID and RateInclusive are added with no visibility setting. They are hidden in
            ' the block's closing lines and again by index after the block.
            Dim ItemIDCol As New DataGridViewTextBoxColumn
            ItemIDCol.HeaderText = "ItemID"
            ItemIDCol.DataPropertyName = "ItemID"
            ItemIDCol.HeaderText = "ItemID"
            ItemIDCol.Name = "ItemID"
            DGVItem.Columns.Add(ItemIDCol)

            Dim RateinclusiveCol As New DataGridViewTextBoxColumn
            RateinclusiveCol.HeaderText = "RateInclusive"
            RateinclusiveCol.DataPropertyName = "RateInclusive"
            RateinclusiveCol.HeaderText = "RateInclusive"
            RateinclusiveCol.Name = "RateInclusive"
            RateinclusiveCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            RateinclusiveCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(RateinclusiveCol)

            Dim PRateCol As New DataGridViewTextBoxColumn
            PRateCol.HeaderText = "PRate"
            PRateCol.DataPropertyName = "PRate"
            PRateCol.HeaderText = "PRate"
            PRateCol.Name = "PRate"
            PRateCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PRateCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            PRateCol.Visible = False
            DGVItem.Columns.Add(PRateCol)

            Dim GrossValueAfterRateDiscountCol As New DataGridViewTextBoxColumn
            GrossValueAfterRateDiscountCol.HeaderText = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscountCol.DataPropertyName = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscountCol.HeaderText = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscountCol.Name = "GrossValueAfterRateDiscount"
            GrossValueAfterRateDiscountCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GrossValueAfterRateDiscountCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            GrossValueAfterRateDiscountCol.Visible = False
            DGVItem.Columns.Add(GrossValueAfterRateDiscountCol)

            Dim NontaxableAmountCol As New DataGridViewTextBoxColumn
            NontaxableAmountCol.HeaderText = "NontaxableAmount"
            NontaxableAmountCol.DataPropertyName = "NontaxableAmount"
            NontaxableAmountCol.HeaderText = "NontaxableAmount"
            NontaxableAmountCol.Name = "NontaxableAmount"
            NontaxableAmountCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            NontaxableAmountCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            NontaxableAmountCol.Visible = False
            DGVItem.Columns.Add(NontaxableAmountCol)

            Dim CCessPerCol As New DataGridViewTextBoxColumn
            CCessPerCol.HeaderText = "CCessPer"
            CCessPerCol.DataPropertyName = "CCessPer"
            CCessPerCol.HeaderText = "CCessPer"
            CCessPerCol.Name = "CCessPer"
            CCessPerCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CCessPerCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CCessPerCol.Visible = False
            DGVItem.Columns.Add(CCessPerCol)

            Dim CompCessQtyCol As New DataGridViewTextBoxColumn
            CompCessQtyCol.HeaderText = "CompCessQty"
            CompCessQtyCol.DataPropertyName = "CompCessQty"
            CompCessQtyCol.HeaderText = "CompCessQty"
            CompCessQtyCol.Name = "CompCessQty"
            CompCessQtyCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CompCessQtyCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CompCessQtyCol.Visible = False
            DGVItem.Columns.Add(CompCessQtyCol)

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

            Dim DGOfferColumn As New DataGridViewButtonColumn()
            DGOfferColumn.HeaderText = "Offer"
            DGOfferColumn.DataPropertyName = "Offer"
            DGOfferColumn.HeaderText = "Offer"
            DGOfferColumn.Name = "Offer"
            ' The Offer button column appears only when the voucher type applies offers. The offer
            ' flag column, RateDummy and MyBatchMode are hidden.
            DGOfferColumn.Visible = mytrans.BLNAPPLYOFFER
            DGVItem.Columns.Add(DGOfferColumn)

            Dim RateDummy As New DataGridViewTextBoxColumn
            RateDummy.HeaderText = "RateDummy"
            RateDummy.DataPropertyName = "RateDummy"
            RateDummy.HeaderText = "RateDummy"
            RateDummy.Name = "RateDummy"
            RateDummy.Visible = False
            DGVItem.Columns.Add(RateDummy)

            Dim BatchMode As New DataGridViewTextBoxColumn
            BatchMode.HeaderText = "MyBatchMode"
            BatchMode.DataPropertyName = "MyBatchMode"
            BatchMode.HeaderText = "MyBatchMode"
            BatchMode.Name = "MyBatchMode"
            BatchMode.Visible = False
            DGVItem.Columns.Add(BatchMode)

            DGVItem.Refresh()

            ' The Edit button column is appended and then hidden. The Delete button column is
            ' appended last and stays visible. It shares the name ButtonDeleteColumn with the
            ' extra-charges button column, but the two sit in different grids.
            Dim DGEditButtonColumn As New DataGridViewButtonColumn()
            DGEditButtonColumn.Width = 10
            DGEditButtonColumn.UseColumnTextForButtonValue = True
            DGEditButtonColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DGEditButtonColumn.FlatStyle = FlatStyle.Standard
            DGEditButtonColumn.CellTemplate.Style.BackColor = Color.Red
            DGEditButtonColumn.Text = "Edit"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, DGEditButtonColumn)
            DGEditButtonColumn.Visible = False

            Dim DGDeleteButtonColumn As New DataGridViewButtonColumn()
            DGDeleteButtonColumn.Width = 10
            DGDeleteButtonColumn.UseColumnTextForButtonValue = True
            DGDeleteButtonColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DGDeleteButtonColumn.FlatStyle = FlatStyle.Standard
            DGDeleteButtonColumn.CellTemplate.Style.BackColor = Color.Red
            DGDeleteButtonColumn.Text = "Delete"
            DGDeleteButtonColumn.Name = "ButtonDeleteColumn"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, DGDeleteButtonColumn)

            ' These closing assignments settle the block's final state. Several repeat values
            ' given earlier, and the rest hide columns first added as visible, such as cRate,
            ' TaxPer and Tax. Barcode and Expiry here both follow the batch-code switch.
            QtyColumn.DataPropertyName = "Qty"
            FreeColumn.HeaderText = "Free"
            RateColumn.DataPropertyName = "Rate"
            MRPColumn.DataPropertyName = "MRP"
            RateDiscountColumn.HeaderText = "RateDiscount"
            GrossAmountColumn.HeaderText = "GrossAmount"
            PRateCol.Visible = False
            cRateColumn.Visible = False
            DiscPerColumn.Visible = False
            DiscAmtColumn.Visible = False
            BillDiscColumn.Visible = False
            TaxableCol.Visible = False
            TaxPerCol.Visible = False
            TaxCol.Visible = False
            IGSTCol.Visible = False
            SGSTCol.Visible = False
            CGSTCol.Visible = False
            ItemIDCol.Visible = False
            RateinclusiveCol.Visible = False
            RateDummy.Visible = False
            BarcodeColumn.Visible = DCSApp.blnBatchCode
            ExpiryColumn.Visible = DCSApp.blnBatchCode

        End If

        ' CALCTOTAL runs once the summary fields are registered on dgv and the item grid has its
        ' columns.
        CALCTOTAL()
        '' checkwhether you wanna show batch grid
        dgvItemMaster.Rows(2).Visible = DCSApp.blnBatchCode
        ' The side grid's rows are reached by fixed index: row 2 follows the batch-code switch,
        ' row 10 the unit switch, rows 11 and 12 any nonzero tax mode, and row 3 the expiry
        ' switch. A grid with fewer rows raises an index error on these lines, which Resume Next
        ' skips.
        dgvItemMaster.Rows(10).Visible = DCSApp.blnunit
        dgvItemMaster.Rows(11).Visible = DCSApp.IntTaxmodeNONEVATGST <> 0
        dgvItemMaster.Rows(12).Visible = DCSApp.IntTaxmodeNONEVATGST <> 0
        dgvItemMaster.Rows(3).Visible = DCSApp.BlnExpiry
        ' This matches the visibility set earlier from the item amount discount flag, so the
        ' label follows its input box.
        lblItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc
        ' These lines address DGVItem by index constants and run on every call, whether or not the
        ' column block ran. They bring column visibility back in line with the current DCSApp
        ' switches, and the expiry column at CExpiry follows BlnExpiry rather than the batch-code
        ' switch used inside the block.
        DGVItem.Columns(cBarCode).Visible = DCSApp.blnBatchCode
        DGVItem.Columns(CUnit).Visible = DCSApp.blnunit
        DGVItem.Columns(CSerialNo).Visible = DCSApp.BlnSerialNo
        DGVItem.Columns(CExpiry).Visible = DCSApp.BlnExpiry
        ' Auto-sizing is switched off so widths stay as set by code, and the slip number column is
        ' then fixed at 40.
        DGVItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        DGVItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.None)

        DGVItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DGVItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.None)
        DGVItem.Columns(CSlNo).Width = 40

        ' The columns at cItemID, cRateinclusive, cCrate and cPrate are hidden by index on every
        ' call, as in the block's closing lines.
        DGVItem.Columns(cItemID).Visible = False
        DGVItem.Columns(cRateinclusive).Visible = False
        DGVItem.Columns(cCrate).Visible = False
        DGVItem.Columns(cPrate).Visible = False

        ' The side grid, sub-menu grid and bill search grid are set to fill their width. The
        ' sub-menu column widths set at the end of this method work within that fill layout.
        dgvItemMaster.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGVBillSearch.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Edit mode on mytrans is switched off before the form is shown again.
        mytrans.BlnEditMode = False
        Visible = True


        ' The party search box suggests the LaliasName of every row returned by sp_readledger.
        ' Suggest mode lists matching names in a drop-down without filling in the box. If the
        ' procedure returns no rows, there are no suggestions.
        Dim AllgStatus As Boolean = True
        Dim dtGstatus As DataTable = DirectCast(rs.readbind("sp_readledger"), DataTable)
        Dim col As New AutoCompleteStringCollection()
        For i As Integer = 0 To dtGstatus.Rows.Count - 1
            col.Add(dtGstatus.Rows(i)("LaliasName").ToString())
        Next
        txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtpartySearch.AutoCompleteCustomSource = col
        txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest
        BindSubwindow()
        ' The parent voucher type chooses the master and detail table names kept on the form, plus
        ' an extra filter for print layouts. Sales, POS, sales return and the transit types other
        ' than stock journal exclude layouts whose isBarcode is 1; stock journal, purchase and
        ' order types add no filter. Receipt, payment, journal, note and LEO types hit empty
        ' cases, so the table names keep whatever they held before.
        Dim strNoneVatGstStock As String = ""
        Select Case mytrans.MParentVchTypeID
            Case VchTypes.Sales, VchTypes.POS, VchTypes.SalesReturn
                StrMastertableName = "tblSales"
                StrDetailTableName = "tblSalesItem"
                strNoneVatGstStock = " And isBarcode<>1"
            Case VchTypes.Purchase, VchTypes.PurchaseReturn
                StrMastertableName = "tblPurchase"
                StrDetailTableName = "tblPurchaseItem"
            Case VchTypes.Transit, VchTypes.PhysicalStock, VchTypes.TransitOutwardTally, VchTypes.TransitInwardTally, VchTypes.StockJournal
                StrMastertableName = "tblStockJournal"
                StrDetailTableName = "tblStockJournalItem"
                If mytrans.MParentVchTypeID = VchTypes.StockJournal Then
                    strNoneVatGstStock = ""
                Else
                    strNoneVatGstStock = " And isBarcode<>1"
                End If
            Case VchTypes.PurchaseOrder, VchTypes.Quotation, VchTypes.Deliverynote
                StrMastertableName = "tblOrder"
                StrDetailTableName = "tblOrderItem"
            Case VchTypes.Receipt
            Case VchTypes.Payment
            Case VchTypes.JournalVoucher
            Case VchTypes.CreditNote
            Case VchTypes.DebitNote
            Case VchTypes.SalesLEO
            Case VchTypes.purchaseLEO
        End Select

        ' Print layouts are read for this voucher type ID, with the filter above appended, and
        ' sorted by name.
        loadcontrol(cmbPrintScheme1, "Select  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & "" & strNoneVatGstStock & " order by ReportName", False, False, False, False)
        ' When the first list has fewer than three layouts, default layouts are created for this
        ' voucher type and the first list is loaded again. The second list is loaded after this,
        ' so it includes them.
        If cmbPrintScheme1.Items.Count < 3 Then
            createDeaultPrint(mytrans.MVchTypeID)
            loadcontrol(cmbPrintScheme1, "Select  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & "" & strNoneVatGstStock & " order by ReportName", False, False, False, False)
        End If
        ' A "<NONE>" entry with value 0 is placed ahead of the layouts in the second list. Its
        ' load call differs from the first list's only in the third argument.
        cmbPrintScheme2.AddItem("<NONE>", 0, 0, -1)
        loadcontrol(cmbPrintScheme2, "Select  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & "" & strNoneVatGstStock & " order by ReportName", False, True, False, False)

        txtpartySearch.BackColor = Color.White
        txtSearch.BackColor = Color.White
        txtMobileNo.BackColor = Color.White
        ' The state combo is set to the application default state, DCSApp.stateID.
        cmbStateCode.SelectItem(DCSApp.stateID)
        ' Balance and net amount use the font named in My.Settings.FontName, bold at 18 and 12
        ' points. Net amount is shown in turquoise on black.
        lblBalance.Font = New Font(My.Settings.FontName, Convert.ToSingle(18), FontStyle.Bold)
        lblBalance.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.Font = New Font(My.Settings.FontName, Convert.ToSingle(12), FontStyle.Bold)
        txtNetAmount.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.BackColor = Color.Black
        txtNetAmount.ForeColor = Color.Turquoise

        ' For a stock journal, every party, state, bill type, effective date, tax mode, discount,
        ' round-off, expense, cash discount and flood cess control is hidden. This block runs
        ' after the flag-driven settings above, so it overrides them; moving it earlier would let
        ' those flags show the controls again.
        If mytrans.MParentVchTypeID = VchTypes.StockJournal Then
            Label1.Visible = False
            txtpartySearch.Visible = False
            btnPartyNew.Visible = False
            tlpParty.Visible = False
            LBLsTATE.Visible = False
            cmbStateCode.Visible = False
            tlpStateCode.Visible = False
            btnPartyEdit.Visible = False
            txtGSTNo.Visible = False
            tlpTaxRegnNo.Visible = False
            txtMobileNo.Visible = False
            tlpMobileNo.Visible = False
            lblBillType.Visible = False
            cmbBillType.Visible = False
            tlpBillType.Visible = False
            lblEffectivedate.Visible = False
            DtpEffectiveDate.Visible = False
            lblTaxmode.Visible = False
            cmbTaxMode.Visible = False
            tlpTaxMode.Visible = False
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
            chkApplyFloodCess.Visible = False
        End If
        ' ToolTip1 shows balloon-style tips with animation.
        ToolTip1.IsBalloon = True
        ToolTip1.UseAnimation = True
        ' set to fade in or out
        ToolTip1.UseFading = True
        ' Both pickers use a day, abbreviated month name and four-digit year pattern. CustomFormat
        ' takes effect only while a picker's Format property is Custom.
        DtpEffectiveDate.CustomFormat = "dd/MMM/yyyy"
        dtpVchDate.CustomFormat = "dd/MMM/yyyy"


        ' FILLGRIDSIZE runs before the button choices and sub-menu widths below.
        FILLGRIDSIZE()
        ' The side buttons depend on the parent voucher type. Sales shows notes, quotation and
        ' order; purchase shows notes and order; transit and physical stock show quotation and
        ' order. Order-type vouchers show only the quotation button, with a type-dependent
        ' caption, and stock journal and all other types show none. The transform button is hidden
        ' in every case.
        Select Case mytrans.MParentVchTypeID
            Case VchTypes.Sales
                btnNotesProcessing.Visible = True
                btnQuotation.Visible = True
                btnOrder.Visible = True
                btntransform.Visible = False
            Case VchTypes.Purchase
                btnNotesProcessing.Visible = True
                btnQuotation.Visible = False
                btnOrder.Visible = True
                btntransform.Visible = False



            Case VchTypes.Transit, VchTypes.PhysicalStock
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = True
                btnOrder.Visible = True

                btntransform.Visible = False
            Case VchTypes.PurchaseOrder, VchTypes.Quotation, VchTypes.Deliverynote
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = True
                ' A purchase order's button reads "Quotation", while a quotation's or delivery
                ' note's reads "Purchase Request".
                If mytrans.MParentVchTypeID = VchTypes.PurchaseOrder Then  'Quotation
                    btnQuotation.Text = "Quotation"
                Else
                    btnQuotation.Text = "Purchase Request"
                End If

                btnOrder.Visible = False
                btntransform.Visible = False

            Case VchTypes.StockJournal
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = False
                btnOrder.Visible = False
                btntransform.Visible = False

                ' Stock journals also hide the tlpMOP panel and the tax mode panel, on top of the
                ' hiding done earlier.
                tlpMOP.Visible = False
                tlpTaxMode.Visible = False
            Case Else
                btnNotesProcessing.Visible = False
                btnQuotation.Visible = False
                btnOrder.Visible = False
                btntransform.Visible = False
        End Select
        ' The side grid is shown without column headers.
        dgvItemMaster.ColumnHeadersVisible = False

        ' When the voucher type turns the side grid off, column 1 of tlpItemGRid gets width 0 and
        ' the grid is hidden; otherwise the column is 150 wide.
        If mytrans.blnShowItemCalcGrid = True Then
            Me.tlpItemGRid.ColumnStyles.Item(1).Width = 150
            dgvItemMaster.Visible = True
        Else
            Me.tlpItemGRid.ColumnStyles.Item(1).Width = 0
            dgvItemMaster.Visible = False
        End If
        ' Title bar and background colours come from My.Settings and are applied after
        ' pricelistcaption runs.
        pricelistcaption()
        headingPanel.Refresh()
        headingPanel.BackColor = My.Settings.MyTitlebarColor
        windowFrame.BackColor = My.Settings.MyTitlebarColor
        panelFrame.BackColor = My.Settings.MyTitlebarColor
        tlpmaintable.BackColor = My.Settings.MyBGColor
        ' The sub-menu grid's first column gets zero width, and the loop sizes the rest by header
        ' text compared in upper case.
        dgvSubMenu.Columns(0).Width = 0
        For i As Integer = 1 To dgvSubMenu.Columns.Count - 1
            Select Case dgvSubMenu.Columns(i).HeaderText.ToUpper
                ' Code and name columns take 18 and 22 per cent of the grid width, and batch takes
                ' 15 per cent, all as fill columns. A grid 600 wide gives 108, 132 and 90. A
                ' Double width is rounded to whole pixels when assigned, so 555 times 0.22, which
                ' is 122.1, becomes 122.
                Case Is = "ITEMCODE", "ITEMCODEUNIQUE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(i).Width = dgvSubMenu.Width * 0.18
                Case Is = "ITEMNAME", "ITEMNAMEUNIQUE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(i).Width = dgvSubMenu.Width * 0.22
                Case Is = "BATCH", "BATCHUNIQUE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(i).Width = dgvSubMenu.Width * 0.15
                ' Expiry columns get a fixed width of 100 and every other column gets 70, neither
                ' of them filling.
                Case Is = "EXPIRY", "EXPIRYDATE"
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    dgvSubMenu.Columns(i).Width = 100
                Case Else
                    dgvSubMenu.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    dgvSubMenu.Columns(i).Width = 70
            End Select
        Next
        ' Exit Sub keeps the normal path from running into the PROC_ERR handler.
        Exit Sub
PROC_ERR:
        ' Resume Next returns to the statement after the one that raised the error, so setup
        ' carries on from there.
        Resume Next
    End Sub
End Class
