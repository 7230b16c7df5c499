' Sets up the touch-entry voucher form for one voucher type in a single pass through SetWindow. It
' places the form, hands the voucher type ID to FillVchTypeClass, and then shows, hides or enables
' controls from the mytrans settings and the application-wide DCSApp flags. It registers the total
' rows on the calculation grid, passes SQL queries to loadcontrol for the combo boxes, and builds
' the item grid columns only on the first call. It then picks the master and detail table names by
' parent voucher type and sizes the search grid columns. Several controls are assigned more than
' once, so the last assignment in the method is the one that holds, and the Resume Next handler
' lets every later step run after any step fails.
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MVchTypeID selects the voucher type whose settings drive every later step. BlnOpenIndividual
    ''' chooses between docking the form inside frmMDIParent (False, the default) and opening it as
    ''' a separate window the same size as frmMDIParent (True).
    ''' </summary>
    Sub SetWindow(ByVal MVchTypeID As Long, Optional ByVal BlnOpenIndividual As Boolean = False)
        ' Any runtime error from here on jumps to ErrorProc, and its Resume Next continues at the
        ' statement after the one that failed. A failed query or a missing grid row therefore
        ' leaves that control as it was while setup carries on.
        On Error GoTo ErrorProc
        ' The mode is kept in a form field so that code outside this method can still tell later
        ' how the window was opened.
        MblnBlnOpenIndividual = BlnOpenIndividual
        If Not BlnOpenIndividual Then
            Me.MdiParent = frmMDIParent
            ' The form is centred in the parent's client area and then raised by 30 pixels.
            ' Example: a 1200x800 client area and an 800x600 form give l = 200 and t = 100 - 30 =
            ' 70.
            Dim l As Single = (frmMDIParent.ClientSize.Width - Width) / 2
            Dim t As Single = (frmMDIParent.ClientSize.Height - Height) / 2 - 30
            ' And set its bounds
            SetBounds(l, t, Me.Width, Me.Height)
        Else
            ' In individual mode the form is detached from the MDI parent and copies the parent's
            ' outer width and height instead of being centred.
            Me.MdiParent = Nothing
            Width = frmMDIParent.Width
            Height = frmMDIParent.Height
        End If
        ' The form stays hidden while its controls are reconfigured, so the user does not see the
        ' intermediate layouts.
        Me.Visible = False
        Me.Icon = frmMDIParent.Icon
        ' Initial Function
        mytrans.MVchTypeID = MVchTypeID

        ' FillVchTypeClass is called with the voucher type ID and mytrans before any mytrans
        ' setting below is read. Every visibility, numbering and total-row decision that follows
        ' depends on this call coming first.
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        ' InitSmallGrid runs right after the voucher settings are in place and before any grid
        ' columns or total rows are configured.
        InitSmallGrid()

        Dim intColor As Integer
        intColor = mytrans.StrgridColor

        Dim strcpy As String = "TESTCODE"
        Dim dblQty As Double = 0
        Dim dblAmount As Double = 0
        ' The call gets a fixed code string, zero quantity and zero amount, the voucher type's
        ' weighing-machine barcode setting and the number 1. Its three local result variables are
        ' not read again in this method.
        getBatchCodeFromWeighingMachine(strcpy, dblQty, dblAmount, mytrans.StrBarCodeWeighingMachineValue, 1)
        ' The weighing machine is opened only when the voucher type enables it; nothing here
        ' closes it when the type has it disabled.
        If mytrans.WM_BlnWeighingMachineEnabled = True Then OpenCloseWeighingmachine(True)
        ' The round-off box accepts typing only in round-off mode 4. Any other mode disables
        ' typing, although the box can still be visible (see the visibility lines further down).
        If mytrans.IntRoundOffMode = 4 Then
            txtRoundOff.Enabled = True
        Else
            txtRoundOff.Enabled = False
        End If
        ' A numbering mode of zero or less disables both voucher number fields. Modes 1 and 2 both
        ' enable them. Any mode above 2 matches none of these branches, so both fields keep
        ' whatever enabled state they already had.
        If Not mytrans.Numberingmode > 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        Else
            If mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            Else
                If mytrans.Numberingmode = 2 Then
                    txtVchNo.Enabled = True
                    txtvchnoPrefix.Enabled = True
                End If
            End If
        End If

        ' The other-expense label, text box and their layout panel all follow one voucher flag, so
        ' they appear and disappear together.
        lblOtherexpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        txtOtherExpense.Visible = mytrans.BLNSHOWOTHEREXPENSE
        tlpOtherExp.Visible = mytrans.BLNSHOWOTHEREXPENSE
        cmbagent.Visible = DCSApp.blnAgent
        lblAgent.Visible = DCSApp.blnAgent
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        ' Visible is given the integer tax mode, which converts to True for any nonzero mode and
        ' to False for mode 0. This line is repeated with the same value near the end of the
        ' method.
        cmbTaxMode.Visible = DCSApp.IntTaxmodeNONEVATGST
        lblTaxmode.Visible = DCSApp.IntTaxmodeNONEVATGST
        tlpNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        txtNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        lblNarration.Visible = mytrans.BLNSHOWBILLNARRATION

        ' The price list needs both the voucher flag and the application flag here. Lines further
        ' down overwrite this twice, and the value that holds at the end is
        ' mytrans.BLNSHOWPRICELIST alone.
        If mytrans.BLNSHOWPRICELIST Then
            cmbPriceList.Visible = DCSApp.BlnPriceList
            lblPriceList.Visible = DCSApp.BlnPriceList
        Else
            cmbPriceList.Visible = False
            lblPriceList.Visible = False
        End If
        ' The bill type selector is shown only for tax mode 3 and is hidden for every other mode.
        If DCSApp.IntTaxmodeNONEVATGST = 3 Then
            cmbBillType.Visible = True
            lblBillType.Visible = True
        Else
            cmbBillType.Visible = False
            lblBillType.Visible = False
        End If
        ' Rate and amount boxes use the application's amount precision, while the quantity box
        ' uses the separate quantity precision.
        txtRate.DecimalPlaces = DCSApp.Gdecimal
        TXTqTY.DecimalPlaces = DCSApp.GQtydecimal
        txtCashDiscount.DecimalPlaces = DCSApp.Gdecimal
        txtOtherExpense.DecimalPlaces = DCSApp.Gdecimal
        txtDiscAmount.DecimalPlaces = DCSApp.Gdecimal
        ' txtRateDiscPer is assigned three times in this block, and the last assignment, from
        ' BLNENABLERATEDISCOUNT, decides its final visibility.
        txtFree.Visible = False
        txtRateDiscPer.Visible = False
        ' Bill-wise percentage and bill-wise amount discounts are controlled independently, so
        ' either one, both or neither can be shown.
        txtDiscper.Visible = mytrans.BlnBillWiseDisc
        lblDiscountPer.Visible = mytrans.BlnBillWiseDisc
        tlpDiscPer.Visible = mytrans.BlnBillWiseDisc
        txtDiscAmount.Visible = mytrans.BlnBillDiscAmtEntry
        lblDiscountAmount.Visible = mytrans.BlnBillDiscAmtEntry
        tlpDiscAmt.Visible = mytrans.BlnBillDiscAmtEntry
        ' Rate Discount 
        txtRateDiscPer.Visible = mytrans.BlnItemWisePerDisc
        txtItemDiscPer.Visible = mytrans.BlnItemWisePerDisc
        txtRateDiscPer.Visible = mytrans.BLNENABLERATEDISCOUNT
        ' Date editing depends on a permission check keyed by the voucher type ID with "Key"
        ' appended. For example, ID 12 gives the key "12Key". When the check returns False the
        ' date picker is shown but cannot be changed.
        dtpVchDate.Enabled = CheckUserPermission(UserActivity.DateChange, MVchTypeID & "Key", False, "")
        txtItemDiscAmount.Visible = mytrans.BlnItemWiseAmtDisc
        ' The integer round-off mode converts to Boolean here, so any nonzero mode shows the
        ' round-off controls. Example: mode 2 shows them read-only and mode 4 shows them editable
        ' (see the enabling step above).
        txtRoundOff.Visible = mytrans.IntRoundOffMode
        lblRoundOff.Visible = mytrans.IntRoundOffMode
        tlpRoundOff.Visible = mytrans.IntRoundOffMode
        lblcashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        txtCashDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        tlpCAshDiscount.Visible = mytrans.BLNENABLECASHDISCOUNT
        ' Gift vouchers apply only under parent voucher type 1. For every other type the flag on
        ' mytrans is forced to False as well as hidden, so the row-height test below and any later
        ' code reading the flag see it switched off.
        If mytrans.MParentVchTypeID = 1 Then
            tlpGiftVoucher.Visible = mytrans.BLNAPPLYGIFTVOUCHER
        Else
            mytrans.BLNAPPLYGIFTVOUCHER = False
            tlpGiftVoucher.Visible = False
        End If
        If mytrans.IntRoundOffMode = 0 And mytrans.BLNENABLECASHDISCOUNT = True Then

        End If

        ' Row 4 of tlbgrid collapses to zero height when no DCS table-layout panel in flpBottom
        ' counts as visible.
        Dim INTVisibleCount As Integer = CountVisibleChildControls(Of DCSCustomControls.TableLayoutPanelDCS)(flpBottom)
        If INTVisibleCount = 0 Then
            tlbgrid.RowStyles(4).SizeType = SizeType.Absolute
            tlbgrid.RowStyles(4).Height = 0
        End If
        ' This test runs after the collapse and overrides it. If gift vouchers, cash discount or
        ' any nonzero round-off mode is on, row 4 is fixed at 60 pixels even when the
        ' visible-panel count was zero.
        If mytrans.BLNAPPLYGIFTVOUCHER = True Or mytrans.BLNENABLECASHDISCOUNT = True Or mytrans.IntRoundOffMode > 0 Then
            tlbgrid.RowStyles(4).SizeType = SizeType.Absolute
            tlbgrid.RowStyles(4).Height = 60
        End If
        ' The same collapse applies to row 6 of the numeric pad when none of the buttons in
        ' flpButtons count as visible.
        INTVisibleCount = CountVisibleChildControls(Of Button)(flpButtons)
        If INTVisibleCount = 0 Then
            tlpNumericPad.RowStyles(6).SizeType = SizeType.Absolute
            tlpNumericPad.RowStyles(6).Height = 0
        End If
        Me.Text = mytrans.MVchType

        ' The calculation grid is attached before its columns are rebuilt and before any AddField
        ' call, so the total rows registered below have a grid to go into.
        dgv.GridName = dgvCalculation

        btn3.Visible = False
        btn4.Visible = False
        btn5.Visible = False
        ' The columns are cleared first, so calling this method again rebuilds the same five
        ' columns instead of adding duplicates. btn3, btn4 and btn5 are added but stay hidden,
        ' leaving btn1 and the right-aligned btn2 on screen.
        dgvCalculation.Columns.Clear()
        dgvCalculation.Columns.Add(btn1)
        btn2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        btn2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCalculation.Columns.Add(btn2)
        dgvCalculation.Columns.Add(btn3)
        dgvCalculation.Columns.Add(btn4)
        dgvCalculation.Columns.Add(btn5)
        dgvCalculation.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        With dgv
            ' Each AddField call passes a LinkIDs name, an integer, a formula caption, a display
            ' caption and a Boolean. In most calls the Boolean comes from a mytrans flag, so each
            ' voucher type decides which totals are active.
            .AddField(LinkIDs.QtyTotal.ToString, 1, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
            .AddField(LinkIDs.GrossAmt.ToString, 4, "TaxableRate*Qty", "TaxableRate*Qty", mytrans.blnCalcGrossAmt)
            .AddField(LinkIDs.GrossAfterRateDiscount.ToString, 5, "TaxableRateAfterRateDiscount*Qty", "TaxableRateAfterRateDiscount*Qty", mytrans.blnCalcGrossAfterRateDiscount)
            .AddField(LinkIDs.RateDiscountTotal.ToString, 6, "Sum(RateDiscountAmount)", "Sum(RateDiscountAmount", mytrans.blnCalcRateDiscountTotal)
            .AddField(LinkIDs.GrossAfterBillDiscount.ToString, 7, "taxable ValueAfter BillDisc", "taxable ValueAfter BillDisc", mytrans.blnCalcGrossAfterBillDiscount)
            .AddField(LinkIDs.GrossAfterItemDiscount.ToString, 8, "GrossAfterItemDiscount", "GrossAfterItemDiscount", mytrans.blnCalcGrossAfterItemDiscount)
            .AddField(LinkIDs.ItemDiscountTotal.ToString, 9, "Sum(ItemDiscount)", "Sum(ItemDiscount)", mytrans.blnCalcItemDiscountTotal)
            ' With tax mode 0 the taxable and non-taxable flags are cleared on mytrans itself
            ' before they are passed on. Those two rows are registered as off, and the cleared
            ' values stay on mytrans for later code.
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                mytrans.blnCalcTaxableAmount = False
                mytrans.blnCalcNonTaxableAmount = False
                mytrans.blnCalcTaxableAmount = False
            End If
            .AddField(LinkIDs.TaxableAmount.ToString, 10, "TaxableValue After All discounts", "TaxableValue After All discounts", mytrans.blnCalcTaxableAmount)
            .AddField(LinkIDs.NonTaxableAmount.ToString, 11, "Non TaxableValue After All discounts", "Non TaxableValue After All discounts", mytrans.blnCalcNonTaxableAmount)
            .AddField(LinkIDs.TaxAmount.ToString, 12, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)
            Dim BlnItemWiseGST As Boolean = False
            ' Only tax mode 2 turns BlnItemWiseGST on. Modes 0 and 1 set it False explicitly, and
            ' any other mode, such as 3, keeps the False it was declared with.
            If DCSApp.IntTaxmodeNONEVATGST = 1 Or DCSApp.IntTaxmodeNONEVATGST = 0 Then
                BlnItemWiseGST = False
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                BlnItemWiseGST = True
            End If
            ' The VAT row and the GST rows exclude each other. With BlnItemWiseGST True, VatTotal
            ' is forced off, GSTType is always on, and CGST, SGST, IGST, the cess rows and
            ' INTERSTATE follow their own flags. With it False, only VatTotal follows its flag and
            ' all the GST rows are off.
            .AddField(LinkIDs.VatTotal.ToString, 16, "Sum(VAT Amount)", "VAT Amount", IIf(BlnItemWiseGST = True, False, mytrans.blnCalcVatTotal))
            ' Some rows pass column-index constants such as cCGST, cSGST, ctax, ctaxPer, cIGST and
            ' cItemID as the integer argument instead of a literal number. Savings and MRPValue
            ' both pass cNetAmount.
            .AddField(LinkIDs.INTERSTATE.ToString, cCGST, "INTERSTATE", "INTERSTATE", IIf(BlnItemWiseGST = True, mytrans.blnCalcINTERSTATE, False))
            .AddField(LinkIDs.GSTType.ToString, cSGST, "GSTType", "GSTType", IIf(BlnItemWiseGST = True, True, False))
            .AddField(LinkIDs.CGST.ToString, 13, "Sum(GST)", "CGST", IIf(BlnItemWiseGST = True, mytrans.blnCalcCGST, False))
            .AddField(LinkIDs.SGST.ToString, 14, "Sum(SGST)", "SGST", IIf(BlnItemWiseGST = True, mytrans.blnCalcSGST, False))
            .AddField(LinkIDs.IGST.ToString, 15, "Sum(IGST)", "IGST", IIf(BlnItemWiseGST = True, mytrans.blnCalcIGST, False))
            .AddField(LinkIDs.CessAmount.ToString, 17, "Sum(CessAmount)", "CessAmount", IIf(BlnItemWiseGST = True, mytrans.blnCalcCessAmount, False))
            .AddField(LinkIDs.FloodCessTotal.ToString, ctax, "Sum(FloodCessAmount)", "FloodCessAmount", IIf(BlnItemWiseGST = True, mytrans.blnfloodCessTot, False))
            .AddField(LinkIDs.QtyCompCessAmount.ToString, ctaxPer, "Sum(QtyCompCessAmount)", "QtyCompCessAmount", IIf(BlnItemWiseGST = True, mytrans.blnCalcQtyCompCessAmount, False))
            .AddField(LinkIDs.NetAmount.ToString, cIGST, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
            .AddField(LinkIDs.AgentCommission.ToString, 2, "Sum(AgentCommission)", "AgentCommission", mytrans.blnCalcAgentCommission)
            .AddField(LinkIDs.AgentCommissionMode.ToString, cItemID, "None,BillWise,ItemWise", "AgentCommissionMode", mytrans.blnCalcAgentCommission)
            .AddField(LinkIDs.Coolie.ToString, 3, "Sum(Coolie)", "Coolie", mytrans.blnCalcCoolie)
            .AddField(LinkIDs.Savings.ToString, cNetAmount, "Sum(Savings)", "blnShowSavings", mytrans.BlnShowSavings)
            ' The MRP value row is the only one registered with a fixed True, so it is active for
            ' every voucher type and tax mode.
            .AddField(LinkIDs.MRPValue.ToString, cNetAmount, "Sum(MRP*QTY)", "blnMRPVALUE", True)
        End With
        ' Rate editing is tied to one voucher flag in three places: this text box, the Rate grid
        ' column's read-only setting and the visibility of btnrate.
        txtRate.Enabled = mytrans.BLNEDITSALERATE
        DtpEffectiveDate.Visible = mytrans.blnShowEfectiveDate
        lblEffectiveDate.Visible = mytrans.blnShowEfectiveDate
        ' Price list 0 is always added, with ID 1. Lists 1 to 5 are added, with IDs 2 to 6, only
        ' when Val of their column-2 entry is above zero. Val returns 0 for text that does not
        ' start with a number, so such entries are skipped.
        cmbPriceList.AddItem(DCSApp.Pricelist(0, 0), 1, "", -1)
        If Val(DCSApp.Pricelist(1, 2)) > 0 Then
            cmbPriceList.AddItem(DCSApp.Pricelist(1, 0), 2, "", -1)
        End If
        If Val(DCSApp.Pricelist(2, 2)) > 0 Then
            cmbPriceList.AddItem(DCSApp.Pricelist(2, 0), 3, "", -1)
        End If
        If Val(DCSApp.Pricelist(3, 2)) > 0 Then
            cmbPriceList.AddItem(DCSApp.Pricelist(3, 0), 4, "", -1)
        End If
        If Val(DCSApp.Pricelist(4, 2)) > 0 Then
            cmbPriceList.AddItem(DCSApp.Pricelist(4, 0), 5, "", -1)
        End If
        If Val(DCSApp.Pricelist(5, 2)) > 0 Then
            cmbPriceList.AddItem(DCSApp.Pricelist(5, 0), 6, "", -1)
        End If
        ' Selecting index 0 always lands on the first price list, because that entry is added
        ' unconditionally.
        cmbPriceList.SelectedIndex = 0

        Dim strSQL As String
        ' The country ID is concatenated straight into the query text, so the state list holds
        ' only that country's states, sorted by name.
        loadcontrol(cmbStateCode, "select StateID,State from tblStates where CountryID=" & DCSApp.CountryID & " Order by State", False, False, False, False)
        loadcontrol(cmbagent, "select AgentID,AgentName from tblAgent Order by AgentName", False, False, False, False)
        ' When cost centres are on, strPrimaryCCIDS is appended right after "where 1=1". Any text
        ' in it therefore has to be a complete further condition, such as one beginning with
        ' "and". When cost centres are off, the combo gets a single <NONE> entry with ID 1.
        If DCSApp.BlnCostCentre = True Then
            loadcontrol(cmbCostCentre, "select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName", False, False, False, False)
        Else
            cmbCostCentre.AddItem("<NONE>", 1, "", -1)
        End If
        loadcontrol(cmbStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 Order by Name ", False, False, False, False)
        loadcontrol(cmbTaxMode, "select taxmodeID,TaxMode,CalculationID from tblTaxMode where ActiveStatus=1 oRDER BY SortNo", False, False, False, False)
        ' strSQL gets the " and isBarcode<>1" filter only for parent types 1, 3, 18, 5, 6, 16 and
        ' 17. For 1005 and every other listed case it stays Nothing, which VB's & operator joins
        ' as no text, so those print-scheme queries have no barcode filter.
        Select Case mytrans.MParentVchTypeID
            Case 1, 3, 18
                strSQL = " and isBarcode<>1"
            Case 2, 4

            Case 5, 6, 16, 17, 1005
                If mytrans.MParentVchTypeID = 1005 Then
                Else
                    strSQL = " and isBarcode<>1"
                End If
            Case 14

            Case 15

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13

        End Select
        ' Print schemes are read for this exact voucher type, not the parent type, and sorted by
        ' report name.
        loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & strSQL & " order by ReportName", False, False, False, False)
        cmbPrintScheme2.AddItem("<NONE>", 0, 0, -1)
        ' With fewer than three schemes loaded, createDeaultPrint is called for the voucher type
        ' and the same query is run again, so the combo reflects whatever that call added.
        If cmbPrintScheme1.Items.Count < 3 Then
            createDeaultPrint(mytrans.MVchTypeID)
            loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & strSQL & " order by ReportName", False, False, False, False)
        End If
        ' The column block runs only while dgvItem has fewer columns than cRateinclusive. A second
        ' SetWindow call on the same form skips it and keeps the existing columns. Starting from
        ' an empty grid, the block adds 44 columns, from SlNo at position 0 to OldItem at position
        ' 43.
        If dgvItem.Columns.Count < cRateinclusive Then
            Dim DGCSLNO As New DataGridViewTextBoxColumn
            DGCSLNO.HeaderText = "SlNo"
            DGCSLNO.DataPropertyName = "SlNo"
            DGCSLNO.HeaderText = "SlNo"
            DGCSLNO.Name = "SLNo"
            DGCSLNO.ReadOnly = True
            DGCSLNO.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCSLNO)


            Dim DGCMCODE As New DataGridViewTextBoxColumn
            DGCMCODE.HeaderText = "ItemCode"
            DGCMCODE.DataPropertyName = "ItemCode"
            DGCMCODE.Name = "ItemCode"
            DGCMCODE.ReadOnly = True
            DGCMCODE.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMCODE.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMCODE.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMCODE)

            Dim DGCMname As New DataGridViewTextBoxColumn
            DGCMname.HeaderText = "ItemName"
            DGCMname.DataPropertyName = "ItemName"
            DGCMname.HeaderText = "ItemName"
            DGCMname.Name = "ItemName"
            DGCMname.ReadOnly = True
            DGCMname.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMname.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMname.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMname.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DGCMname.DefaultCellStyle.BackColor = Color.AntiqueWhite
            dgvItem.Columns.Add(DGCMname)

            Dim DGCMBarcode As New DataGridViewTextBoxColumn
            DGCMBarcode.HeaderText = "Barcode"
            DGCMBarcode.DataPropertyName = "Barcode"
            DGCMBarcode.Name = "Barcode"
            DGCMBarcode.ReadOnly = True
            DGCMBarcode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMBarcode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The barcode column follows the batch-code flag, and the same value is assigned again
            ' at the end of this block.
            DGCMBarcode.Visible = DCSApp.blnBatchCode
            DGCMBarcode.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMBarcode)

            Dim DGCMBExpiry As New DataGridViewTextBoxColumn
            DGCMBExpiry.HeaderText = "Expiry"
            DGCMBExpiry.DataPropertyName = "Expiry"
            DGCMBExpiry.HeaderText = "Expiry"
            DGCMBExpiry.Name = "Expiry"
            DGCMBExpiry.ReadOnly = True
            DGCMBExpiry.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMBExpiry.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMBExpiry.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMBExpiry.Visible = False
            dgvItem.Columns.Add(DGCMBExpiry)

            Dim DGCMProductNo As New DataGridViewTextBoxColumn
            DGCMProductNo.HeaderText = "Unit"
            DGCMProductNo.DataPropertyName = "Unit"
            DGCMProductNo.HeaderText = "Unit"
            DGCMProductNo.Name = "Unit"
            DGCMProductNo.ReadOnly = True
            DGCMProductNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMProductNo.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMProductNo.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMProductNo.Visible = False
            dgvItem.Columns.Add(DGCMProductNo)

            Dim DGCMSerialNo As New DataGridViewTextBoxColumn
            DGCMSerialNo.HeaderText = "SerialNo"
            DGCMSerialNo.DataPropertyName = "SerialNo"
            DGCMSerialNo.HeaderText = "SerialNo"
            DGCMSerialNo.Name = "SerialNo"
            DGCMSerialNo.ReadOnly = True
            DGCMSerialNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMSerialNo.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGCMSerialNo.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMSerialNo)
            DGCMSerialNo.Visible = False


            Dim DGCMQty As New DataGridViewTextBoxColumn
            DGCMQty.HeaderText = "Qty"
            DGCMQty.DataPropertyName = "Qty"
            DGCMQty.HeaderText = "Qty"
            DGCMQty.Name = "Qty"
            DGCMQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The "n" format with the quantity precision appended gives grouped numbers. For
            ' example, with three quantity decimals the format becomes "n3" and 1234.5 shows as
            ' 1,234.500. Setting ValueType to Double makes the grid parse typed quantities as
            ' numbers.
            DGCMQty.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            DGCMQty.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMQty.ValueType = GetType(System.Double)
            dgvItem.Columns.Add(DGCMQty)

            Dim DGCMFree As New DataGridViewTextBoxColumn
            DGCMFree.HeaderText = "Free"
            DGCMFree.DataPropertyName = "Free"
            DGCMFree.HeaderText = "Free"
            DGCMFree.Name = "Free"
            DGCMFree.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMFree.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMFree.Visible = mytrans.BLNSHOWFREEQUANTITY
            DGCMFree.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMFree)

            Dim DGCMRate As New DataGridViewTextBoxColumn
            DGCMRate.HeaderText = "Rate"
            DGCMRate.DataPropertyName = "Rate"
            DGCMRate.HeaderText = "Rate"
            DGCMRate.Name = "Rate"
            DGCMRate.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMRate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMRate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMRate.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            DGCMRate.ValueType = GetType(System.Double)
            dgvItem.Columns.Add(DGCMRate)
            ' The rate column is editable only when the voucher type allows editing the sale rate,
            ' the same flag that enables txtRate.
            DGCMRate.ReadOnly = False
            If mytrans.BLNEDITSALERATE = False Then
                DGCMRate.ReadOnly = True
            End If

            Dim DGCMcRate As New DataGridViewTextBoxColumn
            DGCMcRate.HeaderText = "cRate"
            DGCMcRate.DataPropertyName = "cRate"
            DGCMcRate.HeaderText = "cRate"
            DGCMcRate.Name = "cRate"
            DGCMcRate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMcRate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItem.Columns.Add(DGCMcRate)

            Dim DGCMMRP As New DataGridViewTextBoxColumn
            DGCMMRP.HeaderText = "MRP"
            DGCMMRP.DataPropertyName = "MRP"
            DGCMMRP.HeaderText = "MRP"
            DGCMMRP.Name = "MRP"
            DGCMMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMMRP.Visible = False
            DGCMMRP.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMMRP)


            Dim DGCGrossValueAfterRateDiscount As New DataGridViewTextBoxColumn
            DGCGrossValueAfterRateDiscount.HeaderText = "RateDiscount"
            DGCGrossValueAfterRateDiscount.DataPropertyName = "RateDiscount"
            DGCGrossValueAfterRateDiscount.HeaderText = "RateDiscount"
            DGCGrossValueAfterRateDiscount.Name = "RateDiscount"
            DGCGrossValueAfterRateDiscount.Visible = False
            DGCGrossValueAfterRateDiscount.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCGrossValueAfterRateDiscount)

            Dim DGCMGAmt As New DataGridViewTextBoxColumn
            DGCMGAmt.HeaderText = "GrossAmount"
            DGCMGAmt.DataPropertyName = "GrossAmount"
            DGCMGAmt.HeaderText = "GrossAmount"
            DGCMGAmt.Name = "GrossAmount"
            DGCMGAmt.Visible = False
            DGCMGAmt.ReadOnly = True
            DGCMGAmt.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMGAmt)

            Dim DGCMDiscPer As New DataGridViewTextBoxColumn
            DGCMDiscPer.HeaderText = "DiscPer"
            DGCMDiscPer.DataPropertyName = "DiscPer"
            DGCMDiscPer.HeaderText = "DiscPer"
            DGCMDiscPer.Name = "DiscPer"
            DGCMDiscPer.Visible = False
            DGCMDiscPer.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMDiscPer)

            Dim DGCMsDiscAmt As New DataGridViewTextBoxColumn
            DGCMsDiscAmt.HeaderText = "DiscAmt"
            DGCMsDiscAmt.DataPropertyName = "DiscAmt"
            DGCMsDiscAmt.HeaderText = "DiscAmt"
            DGCMsDiscAmt.Name = "DiscAmount"
            DGCMsDiscAmt.Visible = False
            DGCMsDiscAmt.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMsDiscAmt)

            ' The column variable is named DGCMgoss, but its header, data property and column name
            ' are all BillDisc, and lookups by name need "BillDisc".
            Dim DGCMgoss As New DataGridViewTextBoxColumn
            DGCMgoss.HeaderText = "BillDisc"
            DGCMgoss.DataPropertyName = "BillDisc"
            DGCMgoss.HeaderText = "BillDisc"
            DGCMgoss.Name = "BillDisc"
            DGCMgoss.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMgoss)
            DGCMgoss.Visible = False

            Dim DGCMTaxable As New DataGridViewTextBoxColumn
            DGCMTaxable.HeaderText = "Taxable"
            DGCMTaxable.DataPropertyName = "Taxable"
            DGCMTaxable.HeaderText = "Taxable"
            DGCMTaxable.Name = "Taxable"
            DGCMTaxable.Visible = False
            DGCMTaxable.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMTaxable)


            Dim DGCMTaxPer As New DataGridViewTextBoxColumn
            DGCMTaxPer.HeaderText = "TaxPer"
            DGCMTaxPer.DataPropertyName = "TaxPer"
            DGCMTaxPer.HeaderText = "TaxPer"
            DGCMTaxPer.Name = "TaxPer"
            DGCMTaxPer.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMTaxPer.Visible = True
            dgvItem.Columns.Add(DGCMTaxPer)

            Dim DGCMTax As New DataGridViewTextBoxColumn
            DGCMTax.HeaderText = "Tax"
            DGCMTax.DataPropertyName = "Tax"
            DGCMTax.HeaderText = "Tax"
            DGCMTax.Name = "Tax"
            DGCMTax.Visible = True
            DGCMTax.SortMode = DataGridViewColumnSortMode.NotSortable
            DGCMTax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMTax.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItem.Columns.Add(DGCMTax)

            Dim DGCMigst As New DataGridViewTextBoxColumn
            DGCMigst.HeaderText = "IGST"
            DGCMigst.DataPropertyName = "IGST"
            DGCMigst.HeaderText = "IGST"
            DGCMigst.Name = "IGST"
            DGCMigst.Visible = False
            DGCMigst.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMigst)

            Dim DGCMsgst As New DataGridViewTextBoxColumn
            DGCMsgst.HeaderText = "SGST"
            DGCMsgst.DataPropertyName = "SGST"
            DGCMsgst.HeaderText = "SGST"
            DGCMsgst.Name = "SGST"
            DGCMsgst.Visible = False
            DGCMsgst.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMsgst)

            Dim DGCMcgst As New DataGridViewTextBoxColumn
            DGCMcgst.HeaderText = "CGST"
            DGCMcgst.DataPropertyName = "CGST"
            DGCMcgst.HeaderText = "CGST"
            DGCMcgst.Name = "CGST"
            DGCMcgst.Visible = False
            DGCMcgst.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMcgst)

            Dim DGCMNetAmount As New DataGridViewTextBoxColumn
            DGCMNetAmount.HeaderText = "NetAmount"
            DGCMNetAmount.DataPropertyName = "NetAmount"
            DGCMNetAmount.HeaderText = "NetAmount"
            DGCMNetAmount.Name = "NetAmount"
            DGCMNetAmount.ReadOnly = True
            DGCMNetAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMNetAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMNetAmount.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItem.Columns.Add(DGCMNetAmount)

            Dim DGCIITEM As New DataGridViewTextBoxColumn
            DGCIITEM.HeaderText = "ItemID"
            DGCIITEM.DataPropertyName = "ItemID"
            DGCIITEM.HeaderText = "ItemID"
            DGCIITEM.Name = "ItemID"
            dgvItem.Columns.Add(DGCIITEM)

            Dim DGCMRateInclusive As New DataGridViewTextBoxColumn
            DGCMRateInclusive.HeaderText = "RateInclusive"
            DGCMRateInclusive.DataPropertyName = "RateInclusive"
            DGCMRateInclusive.HeaderText = "RateInclusive"
            DGCMRateInclusive.Name = "RateInclusive"
            DGCMRateInclusive.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMRateInclusive.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItem.Columns.Add(DGCMRateInclusive)

            Dim DGCMPrate As New DataGridViewTextBoxColumn
            DGCMPrate.HeaderText = "PRate"
            DGCMPrate.DataPropertyName = "PRate"
            DGCMPrate.HeaderText = "PRate"
            DGCMPrate.Name = "PRate"
            DGCMPrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMPrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItem.Columns.Add(DGCMPrate)


            Dim DGCGrossValueAfterRateDis As New DataGridViewTextBoxColumn
            DGCGrossValueAfterRateDis.HeaderText = "GrossValueAfterRateDiscount"
            DGCGrossValueAfterRateDis.DataPropertyName = "GrossValueAfterRateDiscount"
            DGCGrossValueAfterRateDis.HeaderText = "GrossValueAfterRateDiscount"
            DGCGrossValueAfterRateDis.Name = "GrossValueAfterRateDiscount"
            DGCGrossValueAfterRateDis.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCGrossValueAfterRateDis.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCGrossValueAfterRateDis.Visible = False
            dgvItem.Columns.Add(DGCGrossValueAfterRateDis)

            Dim DGCMNontaxableAmount As New DataGridViewTextBoxColumn
            DGCMNontaxableAmount.HeaderText = "NontaxableAmount"
            DGCMNontaxableAmount.DataPropertyName = "NontaxableAmount"
            DGCMNontaxableAmount.HeaderText = "NontaxableAmount"
            DGCMNontaxableAmount.Name = "NontaxableAmount"
            DGCMNontaxableAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMNontaxableAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMNontaxableAmount.Visible = False
            dgvItem.Columns.Add(DGCMNontaxableAmount)

            Dim DGCMCCess As New DataGridViewTextBoxColumn
            DGCMCCess.HeaderText = "CCessPer"
            DGCMCCess.DataPropertyName = "CCessPer"
            DGCMCCess.HeaderText = "CCessPer"
            DGCMCCess.Name = "CCessPer"
            DGCMCCess.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMCCess.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMCCess.Visible = False
            dgvItem.Columns.Add(DGCMCCess)

            Dim DGCMQtyBasedCesss As New DataGridViewTextBoxColumn
            DGCMQtyBasedCesss.HeaderText = "CompCessQty"
            DGCMQtyBasedCesss.DataPropertyName = "CompCessQty"
            DGCMQtyBasedCesss.HeaderText = "CompCessQty"
            DGCMQtyBasedCesss.Name = "CompCessQty"
            DGCMQtyBasedCesss.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMQtyBasedCesss.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMQtyBasedCesss.Visible = False
            dgvItem.Columns.Add(DGCMQtyBasedCesss)

            Dim DGCMfloodCessP As New DataGridViewTextBoxColumn
            DGCMfloodCessP.HeaderText = "floodCessPer"
            DGCMfloodCessP.DataPropertyName = "floodCessPer"
            DGCMfloodCessP.HeaderText = "floodCessPer"
            DGCMfloodCessP.Name = "floodCessPer"
            DGCMfloodCessP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMfloodCessP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMfloodCessP.Visible = False
            dgvItem.Columns.Add(DGCMfloodCessP)

            Dim DGCMfloodCessA As New DataGridViewTextBoxColumn
            DGCMfloodCessA.HeaderText = "FloodCessAmt"
            DGCMfloodCessA.DataPropertyName = "FloodCessAmt"
            DGCMfloodCessA.HeaderText = "FloodCessAmt"
            DGCMfloodCessA.Name = "FloodCessAmt"
            DGCMfloodCessA.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMfloodCessA.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMfloodCessA.Visible = False
            dgvItem.Columns.Add(DGCMfloodCessA)

            Dim DGCMStockMrp As New DataGridViewTextBoxColumn
            DGCMStockMrp.HeaderText = "StockMRP"
            DGCMStockMrp.DataPropertyName = "StockMRP"
            DGCMStockMrp.HeaderText = "StockMRP"
            DGCMStockMrp.Name = "StockMRP"
            DGCMStockMrp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMStockMrp.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMStockMrp.Visible = False
            dgvItem.Columns.Add(DGCMStockMrp)

            Dim DGCMIagentCommPer As New DataGridViewTextBoxColumn
            DGCMIagentCommPer.HeaderText = "IagentCommPer"
            DGCMIagentCommPer.DataPropertyName = "IagentCommPer"
            DGCMIagentCommPer.HeaderText = "IagentCommPer"
            DGCMIagentCommPer.Name = "IagentCommPer"
            DGCMIagentCommPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMIagentCommPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMIagentCommPer.Visible = False
            dgvItem.Columns.Add(DGCMIagentCommPer)

            Dim DGCMIColieAmount As New DataGridViewTextBoxColumn
            DGCMIColieAmount.HeaderText = "IColieAmount"
            DGCMIColieAmount.DataPropertyName = "IColieAmount"
            DGCMIColieAmount.HeaderText = "IColieAmount"
            DGCMIColieAmount.Name = "IColieAmount"
            DGCMIColieAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMIColieAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGCMIColieAmount.Visible = False
            dgvItem.Columns.Add(DGCMIColieAmount)

            Dim DGCMBlnOfferItem As New DataGridViewTextBoxColumn
            DGCMBlnOfferItem.HeaderText = "BlnOfferItem"
            DGCMBlnOfferItem.DataPropertyName = "BlnOfferItem"
            DGCMBlnOfferItem.HeaderText = "BlnOfferItem"
            DGCMBlnOfferItem.Name = "BlnOfferItem"
            DGCMBlnOfferItem.Visible = False
            dgvItem.Columns.Add(DGCMBlnOfferItem)
            Dim btnOffer As New DataGridViewButtonColumn
            btnOffer.HeaderText = "Offer"
            btnOffer.DataPropertyName = "Offer"
            btnOffer.HeaderText = "Offer"
            btnOffer.Name = "Offer"
            ' The Offer button column is assigned twice, and the second assignment hides it
            ' whatever BLNAPPLYOFFER holds.
            btnOffer.Visible = mytrans.BLNAPPLYOFFER
            btnOffer.Visible = False

            dgvItem.Columns.Add(btnOffer)
            ' CategoryID is created as a hidden button column rather than a text column. It still
            ' binds to the CategoryID data property.
            Dim CCATEGORY As New DataGridViewButtonColumn
            CCATEGORY.HeaderText = "CategoryID"
            CCATEGORY.DataPropertyName = "CategoryID"
            CCATEGORY.HeaderText = "CategoryID"
            CCATEGORY.Name = "CategoryID"
            CCATEGORY.Visible = False
            dgvItem.Columns.Add(CCATEGORY)

            Dim DGCMCPRATE As New DataGridViewTextBoxColumn
            DGCMCPRATE.HeaderText = "RateDummy"
            DGCMCPRATE.DataPropertyName = "RateDummy"
            DGCMCPRATE.HeaderText = "RateDummy"
            DGCMCPRATE.Name = "RateDummy"
            DGCMCPRATE.Visible = False
            dgvItem.Columns.Add(DGCMCPRATE)
            dgvItem.Refresh()
            Dim CustomsEdit As New DataGridViewButtonColumn()
            CustomsEdit.FlatStyle = FlatStyle.Flat
            CustomsEdit.Width = 50
            CustomsEdit.UseColumnTextForButtonValue = True
            CustomsEdit.CellTemplate.Style.BackColor = Color.Green

            CustomsEdit.Text = "+"
            CustomsEdit.Name = "ButtonEditColumn"
            ' Inserting at ColumnCount places the column after all existing ones, the same
            ' position Add would use. The plus, minus and delete button columns therefore sit at
            ' the end, in that order, with OldItem added after them.
            dgvItem.Columns.Insert(dgvItem.ColumnCount, CustomsEdit)
            CustomsEdit.Visible = True
            CustomsEdit.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Dim CustomsMinus As New DataGridViewButtonColumn()
            CustomsMinus.FlatStyle = FlatStyle.Flat
            CustomsMinus.Width = 50
            CustomsMinus.UseColumnTextForButtonValue = True
            CustomsMinus.Text = "-"
            dgvItem.Columns.Insert(dgvItem.ColumnCount, CustomsMinus)
            CustomsMinus.Name = "ButtonminusColumn"
            CustomsMinus.Visible = True
            CustomsMinus.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            CustomsMinus.CellTemplate.Style.BackColor = Color.CadetBlue

            Dim customButtonColumn As New DataGridViewButtonColumn()
            customButtonColumn.Width = 50
            customButtonColumn.UseColumnTextForButtonValue = True
            customButtonColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            customButtonColumn.FlatStyle = FlatStyle.Flat

            customButtonColumn.CellTemplate.Style.BackColor = Color.Red

            customButtonColumn.Text = "*"
            customButtonColumn.Name = "ButtonDeleteColumn"
            customButtonColumn.Visible = True
            dgvItem.Columns.Insert(dgvItem.ColumnCount, customButtonColumn)

            Dim OldItem As New DataGridViewButtonColumn()
            ' OldItem is given a width of 10, but DisplayedCells auto-sizing governs it. It is
            ' hidden in any case.
            OldItem.Width = 10
            OldItem.UseColumnTextForButtonValue = True
            OldItem.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            OldItem.FlatStyle = FlatStyle.Standard
            OldItem.CellTemplate.Style.BackColor = Color.Red


            OldItem.Text = "OldItem"
            OldItem.Name = "OldItem"
            OldItem.Visible = False
            dgvItem.Columns.Add(OldItem)
            DGCMQty.DataPropertyName = "Qty"
            DGCMFree.HeaderText = "Free"
            DGCMRate.DataPropertyName = "Rate"
            DGCMMRP.DataPropertyName = "MRP"
            DGCGrossValueAfterRateDiscount.HeaderText = "RateDiscount"
            DGCMGAmt.HeaderText = "GrossAmount"
            ' This run of assignments hides the working columns (purchase rate, cRate, discounts,
            ' taxable value, all the tax columns, ItemID, RateInclusive and RateDummy) that were
            ' created visible or with default visibility above. The grid can still carry their
            ' values without showing them.
            DGCMPrate.Visible = False
            DGCMcRate.Visible = False
            DGCMDiscPer.Visible = False
            DGCMsDiscAmt.Visible = False
            DGCMgoss.Visible = False
            DGCMTaxable.Visible = False
            DGCMTaxPer.Visible = False
            DGCMTax.Visible = False
            DGCMigst.Visible = False
            DGCMsgst.Visible = False
            DGCMcgst.Visible = False
            DGCIITEM.Visible = False
            DGCMRateInclusive.Visible = False
            DGCMCPRATE.Visible = False
            DGCMBarcode.Visible = DCSApp.blnBatchCode
            ' Expiry first follows the batch-code flag here. The expiry-flag assignment after the
            ' block then overrides it, so its final visibility depends on BlnExpiry.
            DGCMBExpiry.Visible = DCSApp.blnBatchCode
        End If
        ' Totals are recalculated only after the calculation rows and item columns exist, so
        ' CALCTOTAL runs against the finished grid layout.
        CALCTOTAL()
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        cmbPriceList.Visible = DCSApp.BlnPriceList
        lblPriceList.Visible = DCSApp.BlnPriceList
        cmbTaxMode.Visible = DCSApp.IntTaxmodeNONEVATGST
        lblTaxmode.Visible = DCSApp.IntTaxmodeNONEVATGST
        ' Rows of dgvItemMaster are addressed by fixed positions 2, 3, 6, 7 and 8. Rows 7 and 8
        ' show for any nonzero tax mode. If a row is missing, the error handler skips that line.
        dgvItemMaster.Rows(2).Visible = DCSApp.blnBatchCode
        dgvItemMaster.Rows(6).Visible = DCSApp.blnunit
        dgvItemMaster.Rows(7).Visible = DCSApp.IntTaxmodeNONEVATGST
        dgvItemMaster.Rows(8).Visible = DCSApp.IntTaxmodeNONEVATGST
        dgvItemMaster.Rows(3).Visible = DCSApp.BlnExpiry  'Expiry
        txtSerialNo.Visible = DCSApp.BlnSerialNo
        ' These visibility settings run on every call, including calls that skip the column block.
        ' The barcode, unit, serial-number and expiry columns therefore always match the current
        ' application flags.
        dgvItem.Columns(cBarCode).Visible = DCSApp.blnBatchCode
        dgvItem.Columns(CUnit).Visible = DCSApp.blnunit  'unit
        dgvItem.Columns(CSerialNo).Visible = DCSApp.BlnSerialNo
        dgvItem.Columns(CExpiry).Visible = DCSApp.BlnExpiry  'Expiry
        ' The delete button column is shown when blnButtonDeleteColumn is False and hidden when it
        ' is True.
        dgvItem.Columns("ButtonDeleteColumn").Visible = Not mytrans.blnButtonDeleteColumn
        dgvItem.Columns(CSlNo).MinimumWidth = 50
        dgvItem.Columns(CSlNo).Width = 2
        dgvItem.Columns(CSlNo).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        dgvItem.Columns(CSlNo).Resizable = DataGridViewTriState.[False]
        ' NotSet makes each column take the grid-wide AutoSizeColumnsMode, which the next line
        ' sets to None. These columns therefore keep fixed widths instead of resizing to their
        ' content.
        dgvItem.Columns(CItemCode).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(CItemName).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cBarCode).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(CExpiry).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns("Unit").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(CSerialNo).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cQty).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cRate).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cMRP).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cDiscPer).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(ctaxable).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(ctaxPer).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(ctax).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cIGST).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cSGST).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cCGST).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cNetAmount).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cItemID).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cRateinclusive).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cCrate).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.Columns(cPrate).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        dgvItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgvItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.None)
        dgvItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgvItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.None)
        ' The batch, item master and sub-menu grids use Fill instead, stretching their columns
        ' across the grid width.
        DGVBatch.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvItemMaster.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' The edit flag on mytrans is cleared only after all setup steps, so earlier steps in this
        ' method run with whatever value it had before.
        mytrans.BlnEditMode = False

        Dim blnOldItems As Boolean = True
        ' Every row returned by sp_readledger adds its LaliasName to the party search box's
        ' suggestion list. Suggest mode shows matches in a dropdown without completing the text
        ' inline.
        Dim dtblOldItems As DataTable = rs.readbind("sp_readledger")
        Dim auto As New AutoCompleteStringCollection()
        For i = 0 To dtblOldItems.Rows.Count - 1
            auto.Add(dtblOldItems.Rows(i)("LaliasName").ToString)
        Next
        txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtpartySearch.AutoCompleteCustomSource = auto
        txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest

        btnReturn.Visible = False
        ' The master and detail table names follow the parent voucher type. Sales-type parents 1,
        ' 3, 18 and 44 use tblSales. Parent types 7 to 13 match empty cases, so both names keep
        ' their previous values.
        Select Case mytrans.MParentVchTypeID
            Case 1, 3, 18, 44
                StrMastertableName = "tblSales"
                StrDetailTableName = "tblSalesItem"

            Case 2, 4
                StrMastertableName = "tblPurchase"
                StrDetailTableName = "tblPurchaseItem"

            Case 5, 6, 16, 17, 1005
                StrMastertableName = "tblStockJournal"
                StrDetailTableName = "tblStockJournalItem"

            Case 14, 15
                StrMastertableName = "tblOrder"
                StrDetailTableName = "tblOrderItem"
            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13

        End Select
        ' The convert button is hidden for parent types 3 and 4. The return button is shown only
        ' for type 1, and the report button only for type 1 when the counter ID is positive.
        If (mytrans.MParentVchTypeID = 3 Or mytrans.MParentVchTypeID = 4) Then btnConvert.Visible = False
        If mytrans.MParentVchTypeID = 1 Then
            btnReturn.Visible = True
        End If
        If (mytrans.MParentVchTypeID = 1) Then

            If DCSApp.CounterID > 0 Then
                btnMyreport.Visible = True
            Else
                btnMyreport.Visible = False
            End If
        Else
            btnMyreport.Visible = False
        End If
        If mytrans.BLNEDITSALERATE = False Then
            btnrate.Visible = False
        End If
        lblPriceList.Visible = mytrans.BLNSHOWPRICELIST
        cmbPriceList.Visible = mytrans.BLNSHOWPRICELIST
        ' With party details off, row 0 of tlbgrid collapses to zero height and the party and
        ' mobile buttons are hidden.
        If mytrans.BLNPARTYDETAILS = False Then
            tlbgrid.RowStyles(0).SizeType = SizeType.Absolute
            tlbgrid.RowStyles(0).Height = 0
            btnParty.Visible = False
            btnMobile.Visible = False
        End If
        txtpartySearch.BackColor = Color.White
        txtSearch.BackColor = Color.White
        txtMobileNo.BackColor = Color.White
        cmbStateCode.SelectItem(DCSApp.stateID)
        ' Both date pickers show the day, the abbreviated month name and a four-digit year.
        DtpEffectiveDate.CustomFormat = "dd/MMM/yyyy"
        dtpVchDate.CustomFormat = "dd/MMM/yyyy"
        lblQoh.BackColor = Color.Black
        lblQoh.ForeColor = Color.LightGoldenrodYellow
        ' The btnOffer declared inside the column block is out of scope after End If. This line
        ' therefore sets the form's own btnOffer control from the customer-offers flag.
        btnOffer.Visible = DCSApp.blnCustomerOffers
        windowFrame.BackColor = My.Settings.MyTitlebarColor
        mainPanel.BackColor = My.Settings.MyBGColor
        ' The loop starts at index 1, so column 0 of dgvSubMenu is never resized. Columns are
        ' matched by upper-cased header text. Example: with a 1000-pixel grid, ITEMCODE gets 180,
        ' ITEMNAME 220, BATCH 150, EXPIRY 100 and any other column 70.
        For I As Integer = 1 To dgvSubMenu.Columns.Count - 1
            Select Case dgvSubMenu.Columns(I).HeaderText.ToUpper
                Case "ITEMCODE", "ITEMCODEUNIQUE"
                    dgvSubMenu.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(I).Width = dgvSubMenu.Width * 0.18
                Case "ITEMNAME", "ITEMNAMEUNIQUE"
                    dgvSubMenu.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(I).Width = dgvSubMenu.Width * 0.22

                Case "BATCH", "BATCHUNIQUE"
                    dgvSubMenu.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvSubMenu.Columns(I).Width = dgvSubMenu.Width * 0.15
                Case "EXPIRY", "EXPIRYDATE"
                    dgvSubMenu.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    dgvSubMenu.Columns(I).Width = 100
                Case Else
                    dgvSubMenu.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    dgvSubMenu.Columns(I).Width = 70

            End Select

        Next

        ' FILLGRIDSIZE runs last, after the sub-menu widths and all column visibility have been
        ' settled.
        FILLGRIDSIZE()

        ' Exit Sub keeps normal completion from falling into the handler. Inside the handler,
        ' Resume Next sends control back to the statement after the one that raised the error.
        Exit Sub
ErrorProc:
        Resume Next
    End Sub
End Class
