' Lays out the repacking voucher form from two sources of settings: the per-voucher-type flags and
' column widths that FillVchTypeClass loads into mytrans, and application-wide switches on DCSApp
' such as tax mode, batch code, unit, expiry and serial number. The totals helper dgv is pointed
' at dgvCalculation and given one numbered slot per total. The finished, raw and scrap grids get
' columns in an order that fixes the positions read by index names such as cQty, cRawQty and
' cScrapQty. Every step after FillVchTypeClass depends on that call having run, and every step
' that toggles a column by index depends on the item grids already having their columns, from this
' call or an earlier one. Scrap work is skipped when the voucher type does not show scrap.
Imports System.Data.OleDb, BarcodeFree, System.ComponentModel, System.IO
Imports ThoughtWorks.QRCode.Codec, ThoughtWorks.QRCode.Codec.Data
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the screen for one voucher type. It loads the type's settings, builds the totals
    ''' grid and the finished, raw and scrap item grids, applies the per-column widths, and fills
    ''' the lookup lists. It can be called again on the same form: the column-count checks stop the
    ''' item grids being built twice, and the totals grid is cleared and refilled each time.
    ''' </summary>
    Public Sub SetWindow(ByVal MVchTypeID)
        ' Every error resumes at the next statement. A failing line, such as a column index that
        ' does not exist in a grid, is skipped silently and the rest of the setup still runs. No
        ' exception from this method reaches the caller, and the form is still made visible.
        On Error GoTo NotifyError
        ' The form is hidden first so the many column and visibility changes are not drawn one by
        ' one. It is shown again once the grids are laid out.
        Visible = False
        ' The ID is stored on mytrans before the settings load. The same value is joined into the
        ' tblVchtype lookup and into both print-scheme queries at the end, so it has to be a plain
        ' number for those where clauses to parse. The parameter has no declared type, so it
        ' arrives as Object and is converted wherever it is used.
        mytrans.MVchTypeID = MVchTypeID
        ' The parent type read here decides whether raw and scrap totals are registered below; a
        ' value of 20 adds them.
        MParentVchTypeID = GetTableValue("tblVchtype", "ParentID", " Where VchtypeID=" & MVchTypeID)
        ' This must run before anything reads the mytrans flags, since every visibility, edit and
        ' total switch below comes from the loaded voucher-type settings.
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        InitSmallGrid()
        ' The tax-percent box is only shown or hidden here from the voucher flag. Its enabled
        ' state and its value are left as they were, so a type that shows the box does not by that
        ' alone make it editable.
        txtTaxPer.Visible = mytrans.blnEditTaxPer
        ' Numbering mode 0 or below locks the voucher number and prefix, and modes 1 and 2 open
        ' both for editing. Any mode above 2 leaves the two boxes in whatever state they already
        ' had.
        If mytrans.Numberingmode <= 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        ElseIf mytrans.Numberingmode = 1 Then
            txtVchNo.Enabled = True
            txtvchnoPrefix.Enabled = True
        ElseIf mytrans.Numberingmode = 2 Then
            txtVchNo.Enabled = True
            txtvchnoPrefix.Enabled = True
        End If
        ' The cost-centre picker and its caption follow one application switch. The picker is
        ' still filled by the tblCostCentre query further down even when this line leaves it
        ' hidden.
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        ' Tax mode 0 hides the tax-mode picker and its label; any other mode shows them.
        cmbTaxMode.Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
        lblTaxmode.Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
        ' The narration box and its caption share one voucher-type flag, so a type that hides
        ' narration shows neither the box nor its label, and a type that shows it shows both.
        txtNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        lblNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        ' The entry boxes use the same quantity precision as the n-format of the grid quantity
        ' columns.
        txtQty.DecimalPlaces = DCSApp.GQtydecimal
        txtQtyRaw.DecimalPlaces = DCSApp.GQtydecimal
        ' Scrap controls are only touched when the voucher type shows scrap. The same guard
        ' repeats for every scrap control and grid below.
        If mytrans.blnshowscrap = True Then
            txtQtyScrap.DecimalPlaces = DCSApp.GQtydecimal
        End If

        ' The caption is the voucher-type name that FillVchTypeClass put on mytrans, so this line
        ' depends on that call having run first. Each voucher type's screen is titled with its own
        ' name, and a second call with another type replaces the title.
        Me.Text = mytrans.MVchType
        ' Date editing depends on a per-voucher-type permission keyed as the type ID followed by
        ' "Key", so type 20 checks "20Key".
        dtpVchDate.Enabled = CheckUserPermission(UserActivity.DateChange, MVchTypeID & "Key", False, "")

        ' The totals grid is handed to the helper before its columns are rebuilt, so the fields
        ' added below are registered against dgvCalculation.
        dgv.GridName = dgvCalculation
        ' Visibility is a property of the column object, so hiding btn3 to btn5 before they are
        ' added means they go into the totals grid already hidden. This holds on the first call
        ' and on every later one, because the same objects are added again after the Clear below.
        btn3.Visible = False
        btn4.Visible = False
        btn5.Visible = False

        ' The columns are cleared and re-added so a second call does not stack a duplicate set.
        ' Only btn1 and the right-aligned btn2 are visible; btn3 to btn5 are added but hidden.
        dgvCalculation.Columns.Clear()
        ' btn1 is added first, so it is the leftmost totals column and btn2 sits directly to its
        ' right, followed by the three hidden columns.
        dgvCalculation.Columns.Add(btn1)
        ' btn2 is the only totals column given right alignment, for both its cells and its header,
        ' so figures in it line up at their last digit while btn1 keeps the default alignment.
        btn2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        btn2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvCalculation.Columns.Add(btn2)
        dgvCalculation.Columns.Add(btn3)
        dgvCalculation.Columns.Add(btn4)
        dgvCalculation.Columns.Add(btn5)
        ' AutoResizeColumns is a one-time fit to the cells on screen at this moment, not a
        ' standing sizing mode. Later changes to the totals therefore do not resize these columns
        ' unless this is called again.
        dgvCalculation.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

        ' The second AddField argument runs in triples across finished, raw and scrap: quantity
        ' 1/2/3, coolie 4/5/6, gross 7/8/9, taxable 10/11/12, non-taxable 13/14/15, tax 16/17/18,
        ' GST 19/20/21, VAT 22/23/24, cess 25/26/27, quantity cess 28/29/30, net 31/32/33. A new
        ' total must take its slot in the matching triple.
        dgv.AddField(LinkIDs.QtyTotal.ToString, 1, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
        ' Gross takes slot 7 of the finished triple. The raw and scrap gross totals further down
        ' take 8 and 9 and read the same blnCalcGrossAmt flag, so this one switch turns all three
        ' on or off together.
        dgv.AddField(LinkIDs.GrossAmt.ToString, 7, "TaxableRate*Qty", "TaxableRate*Qty", mytrans.blnCalcGrossAmt)
        ' With tax mode 0, the taxable and non-taxable totals are switched off before they are
        ' registered. If this ran after the AddField calls, they would be registered with the
        ' voucher's own flags.
        If DCSApp.IntTaxmodeNONEVATGST = 0 Then
            mytrans.blnCalcTaxableAmount = False
            mytrans.blnCalcNonTaxableAmount = False
            mytrans.blnCalcTaxableAmount = False
        End If
        ' With tax mode 0 these two calls pass False, because both flags were just cleared. With
        ' any other mode they pass the voucher type's own flags. The cleared values stay on
        ' mytrans for the rest of this call, so the raw and scrap taxable totals below are off as
        ' well, and they stay cleared until FillVchTypeClass reloads the type on a later call.
        dgv.AddField(LinkIDs.TaxableAmount.ToString, 10, "TaxableValue After All discounts", "TaxableValue After All discounts", mytrans.blnCalcTaxableAmount)
        dgv.AddField(LinkIDs.NonTaxableAmount.ToString, 13, "Non TaxableValue After All discounts", "Non TaxableValue After All discounts", mytrans.blnCalcNonTaxableAmount)
        ' The tax total follows blnCalcTaxAmount alone and is registered whatever the tax mode is.
        ' This differs from the taxable totals just above, which tax mode 0 switches off, and from
        ' the VAT and GST totals below, which depend on VatISVisible.
        dgv.AddField(LinkIDs.TaxAmount.ToString, 16, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)

        ' Declared without a value, the flag starts as False. That is also the value it keeps for
        ' any tax mode that is neither 0, 1 nor 2, because none of the branches below assigns it
        ' in that case.
        Dim VatISVisible As Boolean
        ' VatISVisible is True only for tax mode 2. Modes 0 and 1, and any other value, leave it
        ' False.
        If DCSApp.IntTaxmodeNONEVATGST = 1 Or DCSApp.IntTaxmodeNONEVATGST = 0 Then
            VatISVisible = False
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            VatISVisible = True
        End If

        ' When VatISVisible is True, the VAT total is off and the GST, cess and quantity-cess
        ' totals follow their voucher flags. When it is False, the VAT total follows its flag and
        ' those three totals are off. The raw and scrap totals below use the same rule.
        dgv.AddField(LinkIDs.VatTotal.ToString, 22, "Sum(VAT Amount)", "VAT Amount", IIf(VatISVisible = True, False, mytrans.blnCalcVatTotal))

        ' Example: with tax mode 2 and blnCalcCGST True, the GST total at slot 19 is registered as
        ' on and the VAT total at slot 22 as off. With tax mode 1, the GST total is off whatever
        ' blnCalcCGST says, and the VAT total follows blnCalcVatTotal instead.
        dgv.AddField(LinkIDs.GST.ToString, 19, "Sum(GST)", "CGST", IIf(VatISVisible = True, mytrans.blnCalcCGST, False))
        dgv.AddField(LinkIDs.CessAmount.ToString, 25, "Sum(CessAmount)", "CessAmount", IIf(VatISVisible = True, mytrans.blnCalcCessAmount, False))
        dgv.AddField(LinkIDs.QtyCompCessAmount.ToString, 28, "Sum(QtyCompCessAmount)", "QtyCompCessAmount", IIf(VatISVisible = True, mytrans.blnCalcQtyCompCessAmount, False))
        ' Net and coolie totals are not tied to the tax mode. Each follows only its own voucher
        ' flag, and the raw and scrap copies below read the same flags.
        dgv.AddField(LinkIDs.NetAmount.ToString, 31, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
        dgv.AddField(LinkIDs.Coolie.ToString, 4, "Sum(Coolie)", "Coolie", mytrans.blnCalcCoolie)

        ' Raw and scrap totals exist only for parent type 20. For any other parent type, only the
        ' finished-item slots are registered.
        If MParentVchTypeID = 20 Then
            ' Raw totals reuse the finished items' flags, so a voucher type cannot total raw
            ' quantity or raw net amount on its own. One flag decides the finished, raw and scrap
            ' slot of each triple together.
            dgv.AddField(LinkIDs.QtyTotalRaw.ToString, 2, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
            dgv.AddField(LinkIDs.GrossAmtRaw.ToString, 8, "TaxableRate*Qty", "TaxableRate*Qty", mytrans.blnCalcGrossAmt)
            dgv.AddField(LinkIDs.TaxableAmountRaw.ToString, 11, "TaxableValue After All discounts", "TaxableValue After All discounts", mytrans.blnCalcTaxableAmount)
            dgv.AddField(LinkIDs.NonTaxableAmountRaw.ToString, 14, "Non TaxableValue After All discounts", "Non TaxableValue After All discounts", mytrans.blnCalcNonTaxableAmount)
            dgv.AddField(LinkIDs.TaxAmountRaw.ToString, 17, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)
            dgv.AddField(LinkIDs.VatTotalRaw.ToString, 23, "Sum(VAT Amount)", "VAT Amount", IIf(VatISVisible = True, False, mytrans.blnCalcVatTotal))
            dgv.AddField(LinkIDs.GSTRaw.ToString, 20, "Sum(GST)", "CGST", IIf(VatISVisible = True, mytrans.blnCalcCGST, False))
            dgv.AddField(LinkIDs.CessAmountRaw.ToString, 26, "Sum(CessAmount)", "CessAmount", IIf(VatISVisible = True, mytrans.blnCalcCessAmount, False))
            dgv.AddField(LinkIDs.QtyCompCessAmountRaw.ToString, 29, "Sum(QtyCompCessAmount)", "QtyCompCessAmount", IIf(VatISVisible = True, mytrans.blnCalcQtyCompCessAmount, False))
            dgv.AddField(LinkIDs.NetAmountRaw.ToString, 32, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
            dgv.AddField(LinkIDs.CoolieRaw.ToString, 5, "Sum(Coolie)", "Coolie", mytrans.blnCalcCoolie)

            ' Scrap totals are registered whenever the parent type is 20. That includes types
            ' where blnshowscrap is False and the scrap grid and its controls are never set up in
            ' this method.
            dgv.AddField(LinkIDs.QtyTotalScrap.ToString, 3, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
            dgv.AddField(LinkIDs.GrossAmtScrap.ToString, 9, "TaxableRate*Qty", "TaxableRate*Qty", mytrans.blnCalcGrossAmt)
            dgv.AddField(LinkIDs.TaxableAmountScrap.ToString, 12, "TaxableValue After All discounts", "TaxableValue After All discounts", mytrans.blnCalcTaxableAmount)
            dgv.AddField(LinkIDs.NonTaxableAmountScrap.ToString, 15, "Non TaxableValue After All discounts", "Non TaxableValue After All discounts", mytrans.blnCalcNonTaxableAmount)
            dgv.AddField(LinkIDs.TaxAmountScrap.ToString, 18, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)
            dgv.AddField(LinkIDs.VatTotalScrap.ToString, 24, "Sum(VAT Amount)", "VAT Amount", IIf(VatISVisible = True, False, mytrans.blnCalcVatTotal))
            dgv.AddField(LinkIDs.GSTScrap.ToString, 21, "Sum(GST)", "CGST", IIf(VatISVisible = True, mytrans.blnCalcCGST, False))
            dgv.AddField(LinkIDs.CessAmountScrap.ToString, 27, "Sum(CessAmount)", "CessAmount", IIf(VatISVisible = True, mytrans.blnCalcCessAmount, False))
            dgv.AddField(LinkIDs.QtyCompCessAmountScrap.ToString, 30, "Sum(QtyCompCessAmount)", "QtyCompCessAmount", IIf(VatISVisible = True, mytrans.blnCalcQtyCompCessAmount, False))
            dgv.AddField(LinkIDs.NetAmountScrap.ToString, 33, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
            dgv.AddField(LinkIDs.CoolieScrap.ToString, 6, "Sum(Coolie)", "Coolie", mytrans.blnCalcCoolie)
        End If
        rs.Open("Select top 1 * from vwstockQty  ")
        ' The rate boxes of all three sections follow the single BLNEDITSALERATE switch.
        txtrate.Enabled = mytrans.BLNEDITSALERATE
        txtRateRaw.Enabled = mytrans.BLNEDITSALERATE
        If mytrans.blnshowscrap = True Then
            txtRateScrap.Enabled = mytrans.BLNEDITSALERATE
        End If
        ' The 1=1 lets strPrimaryCCIDS be appended unchanged. It must be empty or start with an
        ' AND condition, otherwise the query text is invalid.
        loadcontrol(cmbCostCentre, "select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName", False, False, False, False)
        ' Only employees flagged as sales staff are listed.
        loadcontrol(cmbStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 Order by Name ", False, False, False, False)
        ' Only active tax modes are listed, in SortNo order.
        loadcontrol(cmbTaxMode, "select taxmodeID,TaxMode,CalculationID from tblTaxMode where ActiveStatus=1 oRDER BY SortNo", False, False, False, False)

        ' A built finished grid has 32 columns, so this block runs only while fewer than 25 exist,
        ' and repeated calls do not add a second set. Later code addresses these columns by
        ' position, so the order they are added in is part of the layout: 0 SlNo, 1 ItemCode, 2
        ' ItemName, 3 Barcode, 4 Expiry, 5 Unit, 6 SerialNo, 7 StockQty, 8 ActualQty, 9 Qty, 10
        ' Rate, 11 MRP, 12 GrossAmount, 13 Taxable, 14 TaxPer, 15 Tax, 16 GST, 17 NetAmount, 18 to
        ' 29 hidden detail columns, 30 Edit, 31 Delete.
        If DGVItem.Columns.Count < 25 Then
            ' The finished columns are local objects. Once this block ends they are reachable only
            ' through DGVItem.Columns, by index or by the Name given to each, which is why the
            ' width and visibility steps further down address them that way.
            Dim m_SLNo As New DataGridViewTextBoxColumn
            m_SLNo.HeaderText = "SlNo"
            ' DataPropertyName ties the column to the field of that name when the grid is bound to
            ' data. Name is the key that a lookup such as Columns("Unit") uses. SlNo binds to the
            ' field SlNo but is named SLNo.
            m_SLNo.DataPropertyName = "SlNo"
            m_SLNo.HeaderText = "SlNo"
            m_SLNo.Name = "SLNo"
            ' Read-only stops the serial number from being typed over, so the cell shows only what
            ' code places in it.
            m_SLNo.ReadOnly = True
            ' NotSortable stops a header click from reordering rows, so rows stay in the order
            ' they were entered in.
            m_SLNo.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(m_SLNo)

            Dim myItemCode As New DataGridViewTextBoxColumn
            myItemCode.HeaderText = "ItemCode"
            myItemCode.DataPropertyName = "ItemCode"
            myItemCode.HeaderText = "ItemCode"
            myItemCode.Name = "ItemCode"
            myItemCode.ReadOnly = True
            ' Item codes are right-aligned in their cells while the header stays left-aligned. The
            ' raw and scrap ItemCode columns use the same pairing.
            myItemCode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myItemCode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            myItemCode.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myItemCode)

            Dim myItemName As New DataGridViewTextBoxColumn
            myItemName.HeaderText = "ItemName"
            myItemName.DataPropertyName = "ItemName"
            myItemName.HeaderText = "ItemName"
            myItemName.Name = "ItemName"
            myItemName.ReadOnly = True
            myItemName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            myItemName.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            myItemName.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myItemName)

            ' The variable is myGodown, but the column it builds is Barcode at position 3, and any
            ' lookup by name must use "Barcode".
            Dim myGodown As New DataGridViewTextBoxColumn
            myGodown.HeaderText = "Barcode"
            myGodown.DataPropertyName = "Barcode"
            myGodown.HeaderText = "Barcode"
            myGodown.Name = "Barcode"
            myGodown.ReadOnly = True
            myGodown.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            myGodown.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' This is only the first of several visibility settings for Barcode in this call. The
            ' application switch at cBarCode and then width slot 3 set it again later, and the
            ' width slot is applied last.
            myGodown.Visible = DCSApp.blnBatchCode
            myGodown.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myGodown)

            Dim myExpiry As New DataGridViewTextBoxColumn
            myExpiry.HeaderText = "Expiry"
            myExpiry.DataPropertyName = "Expiry"
            myExpiry.HeaderText = "Expiry"
            myExpiry.Name = "Expiry"
            myExpiry.ReadOnly = True
            myExpiry.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            myExpiry.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Expiry starts hidden whatever the settings say. Later steps in this call decide
            ' whether it is shown.
            myExpiry.Visible = False
            myExpiry.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myExpiry)

            Dim myunit As New DataGridViewTextBoxColumn
            myunit.HeaderText = "Unit"
            myunit.DataPropertyName = "Unit"
            myunit.HeaderText = "Unit"
            myunit.Name = "Unit"
            myunit.ReadOnly = True
            myunit.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            myunit.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Unit starts hidden. The blnunit switch and then width slot 5 decide later in this
            ' call whether it is shown.
            myunit.Visible = False
            myunit.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myunit)

            Dim mySerialNo As New DataGridViewTextBoxColumn
            mySerialNo.HeaderText = "SerialNo"
            mySerialNo.DataPropertyName = "SerialNo"
            mySerialNo.HeaderText = "SerialNo"
            mySerialNo.Name = "SerialNo"
            mySerialNo.ReadOnly = True
            mySerialNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            mySerialNo.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            mySerialNo.SortMode = DataGridViewColumnSortMode.NotSortable
            ' SerialNo is added one pixel wide and hidden. Its final visibility comes from the
            ' serial-number setting and width slot 6 further down.
            mySerialNo.Width = 1
            Me.DGVItem.Columns.Add(mySerialNo)
            mySerialNo.Visible = False

            Dim myStockQty As New DataGridViewTextBoxColumn
            myStockQty.HeaderText = "StockQty"
            myStockQty.DataPropertyName = "StockQty"
            myStockQty.HeaderText = "StockQty"
            myStockQty.Name = "StockQty"
            ' StockQty and ActualQty exist only in the finished grid. They are why its later
            ' columns sit two positions to the right of the raw and scrap grids.
            myStockQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myStockQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myStockQty.SortMode = DataGridViewColumnSortMode.NotSortable
            ' The format follows the quantity precision. For example, with GQtydecimal 3 the
            ' format is "n3", and 1234.5 shows as 1,234.500 under a culture that uses comma
            ' grouping.
            myStockQty.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            ' Cells in this column are held as Double, so quantity and rate arithmetic reads
            ' numbers rather than text.
            myStockQty.ValueType = GetType(Double)
            Me.DGVItem.Columns.Add(myStockQty)

            ' None of StockQty, ActualQty and Qty is marked read-only, so all three accept typed
            ' values in the finished grid, whereas SlNo, ItemCode and ItemName before them are
            ' read-only.
            Dim myActualQty As New DataGridViewTextBoxColumn
            myActualQty.HeaderText = "ActualQty"
            myActualQty.DataPropertyName = "ActualQty"
            myActualQty.HeaderText = "ActualQty"
            myActualQty.Name = "ActualQty"
            myActualQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myActualQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myActualQty.SortMode = DataGridViewColumnSortMode.NotSortable
            myActualQty.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            ' A typed value that cannot be parsed as a Double is not stored as text. The grid
            ' raises its data-error event for that cell instead.
            myActualQty.ValueType = GetType(Double)
            Me.DGVItem.Columns.Add(myActualQty)

            Dim myPresent As New DataGridViewTextBoxColumn
            myPresent.HeaderText = "Qty"
            myPresent.DataPropertyName = "Qty"
            myPresent.HeaderText = "Qty"
            myPresent.Name = "Qty"
            myPresent.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myPresent.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myPresent.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Qty uses the same quantity precision as the two stock columns, so all three quantity
            ' figures on a row show the same number of decimals.
            myPresent.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            myPresent.ValueType = GetType(Double)
            Me.DGVItem.Columns.Add(myPresent)

            Dim myrate As New DataGridViewTextBoxColumn
            myrate.HeaderText = "Rate"
            myrate.DataPropertyName = "Rate"
            myrate.HeaderText = "Rate"
            myrate.Name = "Rate"
            myrate.SortMode = DataGridViewColumnSortMode.NotSortable
            myrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Rates use the amount precision, not the quantity precision. With Gdecimal 2, a rate
            ' of 12.5 shows as 12.50.
            myrate.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            myrate.ValueType = GetType(Double)
            Me.DGVItem.Columns.Add(myrate)

            ' MRP has no value type and no format, so it shows whatever value is placed in it,
            ' without the fixed decimals that the Rate column gets.
            Dim mymrp As New DataGridViewTextBoxColumn
            mymrp.HeaderText = "MRP"
            mymrp.DataPropertyName = "MRP"
            mymrp.HeaderText = "MRP"
            mymrp.Name = "MRP"
            mymrp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            mymrp.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            mymrp.Visible = True
            mymrp.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(mymrp)

            ' GrossAmount is hidden and read-only when created. Width slot 10 can show it later,
            ' but nothing in this method makes it editable.
            Dim myGrossAmount As New DataGridViewTextBoxColumn
            myGrossAmount.HeaderText = "GrossAmount"
            myGrossAmount.DataPropertyName = "GrossAmount"
            myGrossAmount.HeaderText = "GrossAmount"
            myGrossAmount.Name = "GrossAmount"
            myGrossAmount.Visible = False
            myGrossAmount.ReadOnly = True
            myGrossAmount.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myGrossAmount)

            ' Taxable is created without a SortMode, as are GST, NetAmount and the detail columns
            ' after it. They keep the text-column default of automatic sorting, so a header click
            ' on one of them while it is shown sorts the rows.
            Dim mytaxable As New DataGridViewTextBoxColumn
            mytaxable.HeaderText = "Taxable"
            mytaxable.DataPropertyName = "Taxable"
            mytaxable.HeaderText = "Taxable"
            mytaxable.Name = "Taxable"
            mytaxable.Visible = False
            Me.DGVItem.Columns.Add(mytaxable)

            Dim myTaxPer As New DataGridViewTextBoxColumn
            myTaxPer.HeaderText = "TaxPer"
            myTaxPer.DataPropertyName = "TaxPer"
            myTaxPer.HeaderText = "TaxPer"
            myTaxPer.Name = "TaxPer"
            ' TaxPer and Tax are created visible, but the closing steps of this block hide both
            ' again, so on a fresh build they are shown only if their width slots say so.
            myTaxPer.Visible = True
            myTaxPer.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DGVItem.Columns.Add(myTaxPer)

            Dim myTax As New DataGridViewTextBoxColumn
            myTax.HeaderText = "Tax"
            myTax.DataPropertyName = "Tax"
            myTax.HeaderText = "Tax"
            myTax.Name = "Tax"
            myTax.Visible = True
            myTax.SortMode = DataGridViewColumnSortMode.NotSortable
            myTax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myTax.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.DGVItem.Columns.Add(myTax)

            ' This column, held in myexpiryQty, is GST at position 16. It is created hidden and is
            ' the column that width slot 14 reaches through cGSTTaxPer.
            Dim myexpiryQty As New DataGridViewTextBoxColumn
            myexpiryQty.HeaderText = "GST"
            myexpiryQty.DataPropertyName = "GST"
            myexpiryQty.HeaderText = "GST"
            myexpiryQty.Name = "GST"
            myexpiryQty.Visible = False
            Me.DGVItem.Columns.Add(myexpiryQty)


            ' NetAmount is read-only and right-aligned but has no value type and no format, so it
            ' shows the stored value as given rather than with a fixed number of decimals.
            Dim myNetAmount As New DataGridViewTextBoxColumn
            myNetAmount.HeaderText = "NetAmount"
            myNetAmount.DataPropertyName = "NetAmount"
            myNetAmount.HeaderText = "NetAmount"
            myNetAmount.Name = "NetAmount"
            myNetAmount.ReadOnly = True
            myNetAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myNetAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.DGVItem.Columns.Add(myNetAmount)

            ' ItemID is created visible but is hidden twice before the method ends: once in this
            ' block's closing steps and again with the other detail columns after the width slots.
            Dim myItemID As New DataGridViewTextBoxColumn
            myItemID.HeaderText = "ItemID"
            myItemID.DataPropertyName = "ItemID"
            myItemID.HeaderText = "ItemID"
            myItemID.Name = "ItemID"
            Me.DGVItem.Columns.Add(myItemID)

            ' RateInclusive, PRate and cRate are never made visible by this method. Each still
            ' holds a cell on every row that code can read by its Name.
            Dim myRateInclusive As New DataGridViewTextBoxColumn
            myRateInclusive.HeaderText = "RateInclusive"
            myRateInclusive.DataPropertyName = "RateInclusive"
            myRateInclusive.HeaderText = "RateInclusive"
            myRateInclusive.Name = "RateInclusive"
            myRateInclusive.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myRateInclusive.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.DGVItem.Columns.Add(myRateInclusive)

            Dim myprate As New DataGridViewTextBoxColumn
            myprate.HeaderText = "PRate"
            myprate.DataPropertyName = "PRate"
            myprate.HeaderText = "PRate"
            myprate.Name = "PRate"
            myprate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myprate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myprate.Visible = False
            Me.DGVItem.Columns.Add(myprate)

            Dim mycrate As New DataGridViewTextBoxColumn
            mycrate.HeaderText = "cRate"
            mycrate.DataPropertyName = "cRate"
            mycrate.HeaderText = "cRate"
            mycrate.Name = "cRate"
            mycrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            mycrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            mycrate.Visible = False
            Me.DGVItem.Columns.Add(mycrate)

            ' From GrossValueAfterRateDiscount to IColieAmount, the columns are created hidden and
            ' no width slot reaches them, so they stay hidden for every voucher type.
            Dim myGrossValueAfterRateDiscount As New DataGridViewTextBoxColumn
            myGrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
            myGrossValueAfterRateDiscount.DataPropertyName = "GrossValueAfterRateDiscount"
            myGrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
            myGrossValueAfterRateDiscount.Name = "GrossValueAfterRateDiscount"
            myGrossValueAfterRateDiscount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myGrossValueAfterRateDiscount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myGrossValueAfterRateDiscount.Visible = False
            Me.DGVItem.Columns.Add(myGrossValueAfterRateDiscount)

            Dim mynontaxable As New DataGridViewTextBoxColumn
            mynontaxable.HeaderText = "NontaxableAmount"
            mynontaxable.DataPropertyName = "NontaxableAmount"
            mynontaxable.HeaderText = "NontaxableAmount"
            mynontaxable.Name = "NontaxableAmount"
            mynontaxable.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            mynontaxable.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            mynontaxable.Visible = False
            Me.DGVItem.Columns.Add(mynontaxable)

            Dim myCCessPer As New DataGridViewTextBoxColumn
            myCCessPer.HeaderText = "CCessPer"
            myCCessPer.DataPropertyName = "CCessPer"
            myCCessPer.HeaderText = "CCessPer"
            myCCessPer.Name = "CCessPer"
            myCCessPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myCCessPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myCCessPer.Visible = False
            Me.DGVItem.Columns.Add(myCCessPer)

            Dim mycompCessQty As New DataGridViewTextBoxColumn
            mycompCessQty.HeaderText = "CompCessQty"
            mycompCessQty.DataPropertyName = "CompCessQty"
            mycompCessQty.HeaderText = "CompCessQty"
            mycompCessQty.Name = "CompCessQty"
            mycompCessQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            mycompCessQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            mycompCessQty.Visible = False
            Me.DGVItem.Columns.Add(mycompCessQty)

            Dim myStockMRP As New DataGridViewTextBoxColumn
            myStockMRP.HeaderText = "StockMRP"
            myStockMRP.DataPropertyName = "StockMRP"
            myStockMRP.HeaderText = "StockMRP"
            myStockMRP.Name = "StockMRP"
            myStockMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myStockMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myStockMRP.Visible = False
            Me.DGVItem.Columns.Add(myStockMRP)

            Dim myIagentCommPer As New DataGridViewTextBoxColumn
            myIagentCommPer.HeaderText = "IagentCommPer"
            myIagentCommPer.DataPropertyName = "IagentCommPer"
            myIagentCommPer.HeaderText = "IagentCommPer"
            myIagentCommPer.Name = "IagentCommPer"
            myIagentCommPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myIagentCommPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myIagentCommPer.Visible = False
            Me.DGVItem.Columns.Add(myIagentCommPer)

            Dim myIColieAmount As New DataGridViewTextBoxColumn
            myIColieAmount.HeaderText = "IColieAmount"
            myIColieAmount.DataPropertyName = "IColieAmount"
            myIColieAmount.HeaderText = "IColieAmount"
            myIColieAmount.Name = "IColieAmount"
            myIColieAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myIColieAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myIColieAmount.Visible = False
            Me.DGVItem.Columns.Add(myIColieAmount)


            Dim myGroupItemID As New DataGridViewTextBoxColumn
            myGroupItemID.HeaderText = "GroupItemID"
            myGroupItemID.DataPropertyName = "GroupItemID"
            myGroupItemID.HeaderText = "GroupItemID"
            myGroupItemID.Name = "GroupItemID"
            myGroupItemID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            myGroupItemID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            myGroupItemID.Visible = False
            dgvItemRaw.Columns.Add(myGroupItemID)
            ' RateDummy is hidden and is the last data column of the finished grid, at position
            ' 29. The two button columns follow it.
            Dim myRateDummy As New DataGridViewTextBoxColumn
            myRateDummy.HeaderText = "RateDummy"
            myRateDummy.DataPropertyName = "RateDummy"
            myRateDummy.HeaderText = "RateDummy"
            myRateDummy.Name = "RateDummy"
            myRateDummy.Visible = False
            Me.DGVItem.Columns.Add(myRateDummy)

            DGVItem.Refresh()
            ' Inserting at ColumnCount appends, so Edit and Delete are always the last two
            ' columns. Every button shows the column Text rather than a cell value. Edit is hidden
            ' just after it is added, leaving only Delete on screen.
            Dim MyButtonEditColumn As New DataGridViewButtonColumn()
            MyButtonEditColumn.Width = 10
            MyButtonEditColumn.UseColumnTextForButtonValue = True
            MyButtonEditColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            MyButtonEditColumn.FlatStyle = FlatStyle.Standard
            ' Cells made from this template carry a red background in their style. The Delete
            ' column below is set up the same way apart from its text.
            MyButtonEditColumn.CellTemplate.Style.BackColor = Color.Red
            MyButtonEditColumn.Text = "Edit"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, MyButtonEditColumn)
            MyButtonEditColumn.Visible = False

            Dim MyButtonDeleteColumn As New DataGridViewButtonColumn()
            MyButtonDeleteColumn.Width = 10
            MyButtonDeleteColumn.UseColumnTextForButtonValue = True
            MyButtonDeleteColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            MyButtonDeleteColumn.FlatStyle = FlatStyle.Standard
            MyButtonDeleteColumn.CellTemplate.Style.BackColor = Color.Red
            MyButtonDeleteColumn.Text = "Delete"
            ' With RateDummy at 29 and the hidden Edit column at 30, Delete lands at 31, the last
            ' column of the finished grid.
            DGVItem.Columns.Insert(DGVItem.ColumnCount, MyButtonDeleteColumn)

            ' These settle the final visibility of the finished grid's helper columns. The width
            ' slots applied later can still override columns 1 to 17.
            myPresent.DataPropertyName = "Qty"
            myrate.DataPropertyName = "Rate"
            mymrp.DataPropertyName = "MRP"
            myGrossAmount.HeaderText = "GrossAmount"
            myprate.Visible = False
            mycrate.Visible = False
            mytaxable.Visible = False
            myTaxPer.Visible = False
            myTax.Visible = False
            myItemID.Visible = False
            myRateInclusive.Visible = False
            myRateDummy.Visible = False
            ' Batch code drives both Barcode and Expiry here. Expiry is later reset from the
            ' expiry setting and then from width slot 4.
            myGodown.Visible = DCSApp.blnBatchCode
            myExpiry.Visible = DCSApp.blnBatchCode


        End If

        '================================== Raw Item Menu======================================
        If dgvItemRaw.Columns.Count < 25 Then
            ' The raw grid is emptied first so its positions start again at SlNo in column 0. All
            ' the positional indexes used further down depend on that.
            dgvItemRaw.Columns.Clear()
            'clear all other columns

            While dgvItemRaw.Columns.Count > 0
                dgvItemRaw.Columns.RemoveAt(0)
            End While

            ' The raw columns are form-level objects, so they keep their settings across calls.
            ' The raw grid has no stock columns, so Qty is at 7, Rate 8, MRP 9, GrossAmount 10,
            ' Taxable 11, TaxPer 12, Tax 13, GST 14 and NetAmount 15. Columns 16 to 30 are hidden,
            ' ending with FinishedItemID, FinishedItemStockID and GroupItemID at 28 to 30. Edit
            ' and Delete follow, 33 columns in all.
            MyRawSLNo.HeaderText = "SlNo"
            ' A column object can belong to only one grid at a time, so these form-level columns
            ' can be added again only after the Clear above has taken them out of dgvItemRaw.
            MyRawSLNo.DataPropertyName = "SlNo"
            MyRawSLNo.HeaderText = "SlNo"
            MyRawSLNo.Name = "SLNo"
            MyRawSLNo.ReadOnly = True
            MyRawSLNo.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawSLNo)

            MyRawItemCode.HeaderText = "ItemCode"
            MyRawItemCode.DataPropertyName = "ItemCode"
            MyRawItemCode.HeaderText = "ItemCode"
            MyRawItemCode.Name = "ItemCode"
            MyRawItemCode.ReadOnly = True
            MyRawItemCode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawItemCode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawItemCode.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawItemCode)

            MyRawItemName.HeaderText = "ItemName"
            MyRawItemName.DataPropertyName = "ItemName"
            MyRawItemName.HeaderText = "ItemName"
            MyRawItemName.Name = "ItemName"
            MyRawItemName.ReadOnly = True
            MyRawItemName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawItemName.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawItemName.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawItemName)

            MyRawBarcode.HeaderText = "Barcode"
            MyRawBarcode.DataPropertyName = "Barcode"
            MyRawBarcode.HeaderText = "Barcode"
            MyRawBarcode.Name = "Barcode"
            MyRawBarcode.ReadOnly = True
            MyRawBarcode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawBarcode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Raw Barcode first follows the batch-code switch. The switch at cRawBarCode and then
            ' width slot 3 set it again later, and the width slot is applied last.
            MyRawBarcode.Visible = DCSApp.blnBatchCode
            MyRawBarcode.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawBarcode)

            MyRawExpiry.HeaderText = "Expiry"
            MyRawExpiry.DataPropertyName = "Expiry"
            MyRawExpiry.HeaderText = "Expiry"
            MyRawExpiry.Name = "Expiry"
            MyRawExpiry.ReadOnly = True
            MyRawExpiry.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawExpiry.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawExpiry.Visible = False
            MyRawExpiry.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawExpiry)

            MyRawUnit.HeaderText = "Unit"
            MyRawUnit.DataPropertyName = "Unit"
            MyRawUnit.HeaderText = "Unit"
            MyRawUnit.Name = "Unit"
            MyRawUnit.ReadOnly = True
            MyRawUnit.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawUnit.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawUnit.Visible = False
            MyRawUnit.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawUnit)

            MyRawSerialNo.HeaderText = "SerialNo"
            MyRawSerialNo.DataPropertyName = "SerialNo"
            MyRawSerialNo.HeaderText = "SerialNo"
            MyRawSerialNo.Name = "SerialNo"
            MyRawSerialNo.ReadOnly = True
            MyRawSerialNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawSerialNo.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            MyRawSerialNo.SortMode = DataGridViewColumnSortMode.NotSortable
            ' The raw serial column also starts one pixel wide and hidden. The serial-number
            ' switch and then width slot 6 decide it later in this call.
            MyRawSerialNo.Width = 1
            dgvItemRaw.Columns.Add(MyRawSerialNo)
            MyRawSerialNo.Visible = False

            MyRawQty.HeaderText = "Qty"
            MyRawQty.DataPropertyName = "Qty"
            MyRawQty.HeaderText = "Qty"
            MyRawQty.Name = "Qty"
            MyRawQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawQty.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Raw quantity, and raw rate below, use the same GQtydecimal and Gdecimal formats and
            ' the same Double value type as the finished grid, so both sections show figures with
            ' matching decimals.
            MyRawQty.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            MyRawQty.ValueType = GetType(Double)
            dgvItemRaw.Columns.Add(MyRawQty)

            MyRawRate.HeaderText = "Rate"
            MyRawRate.DataPropertyName = "Rate"
            MyRawRate.HeaderText = "Rate"
            MyRawRate.Name = "Rate"
            MyRawRate.SortMode = DataGridViewColumnSortMode.NotSortable
            MyRawRate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawRate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawRate.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            MyRawRate.ValueType = GetType(Double)
            dgvItemRaw.Columns.Add(MyRawRate)

            MyRawMRP.HeaderText = "MRP"
            MyRawMRP.DataPropertyName = "MRP"
            MyRawMRP.HeaderText = "MRP"
            MyRawMRP.Name = "MRP"
            MyRawMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Raw MRP, like the finished one, has no value type and no format, so it displays
            ' values as they are stored.
            MyRawMRP.Visible = True
            MyRawMRP.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawMRP)

            MyRawGrossAmount.HeaderText = "GrossAmount"
            MyRawGrossAmount.DataPropertyName = "GrossAmount"
            MyRawGrossAmount.HeaderText = "GrossAmount"
            MyRawGrossAmount.Name = "GrossAmount"
            ' Raw GrossAmount is hidden and read-only. Width slot 10 can show it, but nothing here
            ' makes it editable.
            MyRawGrossAmount.Visible = False
            MyRawGrossAmount.ReadOnly = True
            MyRawGrossAmount.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawGrossAmount)

            MyRawtaxable.HeaderText = "Taxable"
            MyRawtaxable.DataPropertyName = "Taxable"
            MyRawtaxable.HeaderText = "Taxable"
            MyRawtaxable.Name = "Taxable"
            MyRawtaxable.Visible = False
            dgvItemRaw.Columns.Add(MyRawtaxable)


            MyRawtaxPer.HeaderText = "TaxPer"
            MyRawtaxPer.DataPropertyName = "TaxPer"
            MyRawtaxPer.HeaderText = "TaxPer"
            MyRawtaxPer.Name = "TaxPer"
            ' Raw TaxPer and Tax are created visible and then hidden in this block's closing
            ' steps. Only width slots 12 and 13 bring them back.
            MyRawtaxPer.Visible = True
            MyRawtaxPer.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvItemRaw.Columns.Add(MyRawtaxPer)

            MyRawtax.HeaderText = "Tax"
            MyRawtax.DataPropertyName = "Tax"
            MyRawtax.HeaderText = "Tax"
            MyRawtax.Name = "Tax"
            MyRawtax.Visible = True
            MyRawtax.SortMode = DataGridViewColumnSortMode.NotSortable
            MyRawtax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawtax.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItemRaw.Columns.Add(MyRawtax)

            MyRawGST.HeaderText = "GST"
            MyRawGST.DataPropertyName = "GST"
            MyRawGST.HeaderText = "GST"
            MyRawGST.Name = "GST"
            MyRawGST.Visible = False
            dgvItemRaw.Columns.Add(MyRawGST)


            ' Unlike the finished grid's NetAmount, the raw one is NotSortable, so a header click
            ' on it never reorders raw rows.
            MyRawNetAmount.HeaderText = "NetAmount"
            MyRawNetAmount.DataPropertyName = "NetAmount"
            MyRawNetAmount.HeaderText = "NetAmount"
            MyRawNetAmount.Name = "NetAmount"
            MyRawNetAmount.ReadOnly = True
            MyRawNetAmount.SortMode = DataGridViewColumnSortMode.NotSortable
            MyRawNetAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawNetAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItemRaw.Columns.Add(MyRawNetAmount)

            ' Raw ItemID is created visible and is hidden in this block's closing steps and again
            ' after the width slots.
            MyRawItemID.HeaderText = "ItemID"
            MyRawItemID.DataPropertyName = "ItemID"
            MyRawItemID.HeaderText = "ItemID"
            MyRawItemID.Name = "ItemID"
            dgvItemRaw.Columns.Add(MyRawItemID)

            MyRawRateInclusive.HeaderText = "RateInclusive"
            MyRawRateInclusive.DataPropertyName = "RateInclusive"
            MyRawRateInclusive.HeaderText = "RateInclusive"
            MyRawRateInclusive.Name = "RateInclusive"
            MyRawRateInclusive.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawRateInclusive.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvItemRaw.Columns.Add(MyRawRateInclusive)

            MyRawPrate.HeaderText = "PRate"
            MyRawPrate.DataPropertyName = "PRate"
            MyRawPrate.HeaderText = "PRate"
            MyRawPrate.Name = "PRate"
            MyRawPrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawPrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawPrate.Visible = False
            dgvItemRaw.Columns.Add(MyRawPrate)

            MyRawcrate.HeaderText = "cRate"
            MyRawcrate.DataPropertyName = "cRate"
            MyRawcrate.HeaderText = "cRate"
            MyRawcrate.Name = "cRate"
            MyRawcrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawcrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawcrate.Visible = False
            dgvItemRaw.Columns.Add(MyRawcrate)

            ' From here to RateDummy, the raw detail columns are created hidden, and no width slot
            ' reaches them.
            MyRawGrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
            MyRawGrossValueAfterRateDiscount.DataPropertyName = "GrossValueAfterRateDiscount"
            MyRawGrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
            MyRawGrossValueAfterRateDiscount.Name = "GrossValueAfterRateDiscount"
            MyRawGrossValueAfterRateDiscount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawGrossValueAfterRateDiscount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawGrossValueAfterRateDiscount.Visible = False
            dgvItemRaw.Columns.Add(MyRawGrossValueAfterRateDiscount)

            MyRawNontaxable.HeaderText = "NontaxableAmount"
            MyRawNontaxable.DataPropertyName = "NontaxableAmount"
            MyRawNontaxable.HeaderText = "NontaxableAmount"
            MyRawNontaxable.Name = "NontaxableAmount"
            MyRawNontaxable.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawNontaxable.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawNontaxable.Visible = False
            dgvItemRaw.Columns.Add(MyRawNontaxable)

            MyRawCCessPer.HeaderText = "CCessPer"
            MyRawCCessPer.DataPropertyName = "CCessPer"
            MyRawCCessPer.HeaderText = "CCessPer"
            MyRawCCessPer.Name = "CCessPer"
            MyRawCCessPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawCCessPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawCCessPer.Visible = False
            dgvItemRaw.Columns.Add(MyRawCCessPer)

            MyRawCompCessQty.HeaderText = "CompCessQty"
            MyRawCompCessQty.DataPropertyName = "CompCessQty"
            MyRawCompCessQty.HeaderText = "CompCessQty"
            MyRawCompCessQty.Name = "CompCessQty"
            MyRawCompCessQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawCompCessQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawCompCessQty.Visible = False
            dgvItemRaw.Columns.Add(MyRawCompCessQty)

            MyRawStockMRP.HeaderText = "StockMRP"
            MyRawStockMRP.DataPropertyName = "StockMRP"
            MyRawStockMRP.HeaderText = "StockMRP"
            MyRawStockMRP.Name = "StockMRP"
            MyRawStockMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawStockMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawStockMRP.Visible = False
            dgvItemRaw.Columns.Add(MyRawStockMRP)

            MyRawIagentCommPer.HeaderText = "IagentCommPer"
            MyRawIagentCommPer.DataPropertyName = "IagentCommPer"
            MyRawIagentCommPer.HeaderText = "IagentCommPer"
            MyRawIagentCommPer.Name = "IagentCommPer"
            MyRawIagentCommPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawIagentCommPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawIagentCommPer.Visible = False
            dgvItemRaw.Columns.Add(MyRawIagentCommPer)

            MyRawIColieAmount.HeaderText = "IColieAmount"
            MyRawIColieAmount.DataPropertyName = "IColieAmount"
            MyRawIColieAmount.HeaderText = "IColieAmount"
            MyRawIColieAmount.Name = "IColieAmount"
            MyRawIColieAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawIColieAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawIColieAmount.Visible = False
            dgvItemRaw.Columns.Add(MyRawIColieAmount)

            MyRawDummy.HeaderText = "RateDummy"
            MyRawDummy.DataPropertyName = "RateDummy"
            MyRawDummy.HeaderText = "RateDummy"
            MyRawDummy.Name = "RateDummy"
            MyRawDummy.Visible = False
            dgvItemRaw.Columns.Add(MyRawDummy)

            ' These hidden columns exist only in the raw grid, at positions 28 and 29. The width
            ' slots never reach them.
            MyRawFinishedItemID.HeaderText = "FinishedItemID"
            MyRawFinishedItemID.DataPropertyName = "FinishedItemID"
            MyRawFinishedItemID.HeaderText = "FinishedItemID"
            MyRawFinishedItemID.Name = "FinishedItemID"
            MyRawFinishedItemID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawFinishedItemID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawFinishedItemID.Visible = False
            dgvItemRaw.Columns.Add(MyRawFinishedItemID)

            MyRawFinishedItemStockID.HeaderText = "FinishedItemStockID"
            MyRawFinishedItemStockID.DataPropertyName = "FinishedItemStockID"
            MyRawFinishedItemStockID.HeaderText = "FinishedItemStockID"
            MyRawFinishedItemStockID.Name = "FinishedItemStockID"
            MyRawFinishedItemStockID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawFinishedItemStockID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawFinishedItemStockID.Visible = False
            dgvItemRaw.Columns.Add(MyRawFinishedItemStockID)

            MyRawGroupItemID.HeaderText = "GroupItemID"
            MyRawGroupItemID.DataPropertyName = "GroupItemID"
            MyRawGroupItemID.HeaderText = "GroupItemID"
            MyRawGroupItemID.Name = "GroupItemID"
            MyRawGroupItemID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawGroupItemID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            MyRawGroupItemID.Visible = False
            dgvItemRaw.Columns.Add(MyRawGroupItemID)

            ' The raw Edit and Delete buttons are form-level objects like the other raw columns,
            ' so their settings are applied again on each build of this grid.
            dgvItemRaw.Refresh()
            MyRawButtonEditColumn.Width = 10
            MyRawButtonEditColumn.UseColumnTextForButtonValue = True
            MyRawButtonEditColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            MyRawButtonEditColumn.FlatStyle = FlatStyle.Standard
            MyRawButtonEditColumn.CellTemplate.Style.BackColor = Color.Red
            MyRawButtonEditColumn.Text = "Edit"
            ' Edit goes in after GroupItemID, at position 31, and is hidden straight away, so
            ' Delete at 32 is the only raw button on screen.
            dgvItemRaw.Columns.Insert(dgvItemRaw.ColumnCount, MyRawButtonEditColumn)
            MyRawButtonEditColumn.Visible = False

            MyRawButtonDeleteColumn.Width = 10
            MyRawButtonDeleteColumn.UseColumnTextForButtonValue = True
            MyRawButtonDeleteColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            MyRawButtonDeleteColumn.FlatStyle = FlatStyle.Standard
            MyRawButtonDeleteColumn.CellTemplate.Style.BackColor = Color.Red
            MyRawButtonDeleteColumn.Text = "Delete"
            dgvItemRaw.Columns.Insert(dgvItemRaw.ColumnCount, MyRawButtonDeleteColumn)

            ' These closing steps mirror the finished grid's. The helper and tax columns are
            ' hidden, and Barcode and Expiry both take the batch-code switch until the later
            ' settings in this call override them.
            MyRawQty.DataPropertyName = "Qty"
            MyRawRate.DataPropertyName = "Rate"
            MyRawMRP.DataPropertyName = "MRP"
            MyRawGrossAmount.HeaderText = "GrossAmount"
            MyRawPrate.Visible = False
            MyRawcrate.Visible = False
            MyRawtaxable.Visible = False
            MyRawtaxPer.Visible = False
            MyRawtax.Visible = False
            MyRawItemID.Visible = False
            MyRawRateInclusive.Visible = False
            MyRawDummy.Visible = False
            MyRawBarcode.Visible = DCSApp.blnBatchCode
            MyRawExpiry.Visible = DCSApp.blnBatchCode
        End If
        ' Only the finished and raw grids are passed here. This runs on every call, after both
        ' grids have their columns, whether they were built in this call or left from an earlier
        ' one.
        RemakeNewRow(DGVItem)
        RemakeNewRow(dgvItemRaw)
        '================================== Scrap Item Menu===================================
        If mytrans.blnshowscrap = True Then
            ' The scrap grid follows the raw order for positions 0 to 27, without the three
            ' columns that end the raw grid, and has 30 columns in all. Its column 14 is named
            ' SGST rather than GST, so any lookup by name must use "SGST".
            If dgvItemScrap.Columns.Count < 25 Then
                ' The scrap grid is not cleared before these columns go in, so this block relies
                ' on the grid holding no columns when the count check lets it run.
                MyScrapSLNo.HeaderText = "SlNo"
                MyScrapSLNo.DataPropertyName = "SlNo"
                MyScrapSLNo.HeaderText = "SlNo"
                MyScrapSLNo.Name = "SLNo"
                MyScrapSLNo.ReadOnly = True
                MyScrapSLNo.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapSLNo)

                MyScrapItemCode.HeaderText = "ItemCode"
                MyScrapItemCode.DataPropertyName = "ItemCode"
                MyScrapItemCode.HeaderText = "ItemCode"
                MyScrapItemCode.Name = "ItemCode"
                MyScrapItemCode.ReadOnly = True
                MyScrapItemCode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapItemCode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapItemCode.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapItemCode)

                MyScrapItemName.HeaderText = "ItemName"
                MyScrapItemName.DataPropertyName = "ItemName"
                MyScrapItemName.HeaderText = "ItemName"
                MyScrapItemName.Name = "ItemName"
                MyScrapItemName.ReadOnly = True
                MyScrapItemName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapItemName.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapItemName.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapItemName)

                MyScrapBarcode.HeaderText = "Barcode"
                MyScrapBarcode.DataPropertyName = "Barcode"
                MyScrapBarcode.HeaderText = "Barcode"
                MyScrapBarcode.Name = "Barcode"
                MyScrapBarcode.ReadOnly = True
                MyScrapBarcode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapBarcode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Scrap Barcode follows batch code here. The scrap switch at cScrapBarCode and
                ' width slot 3 set it again later in the call.
                MyScrapBarcode.Visible = DCSApp.blnBatchCode
                MyScrapBarcode.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapBarcode)

                MyScrapExpiry.HeaderText = "Expiry"
                MyScrapExpiry.DataPropertyName = "Expiry"
                MyScrapExpiry.HeaderText = "Expiry"
                MyScrapExpiry.Name = "Expiry"
                MyScrapExpiry.ReadOnly = True
                MyScrapExpiry.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapExpiry.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapExpiry.Visible = False
                MyScrapExpiry.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapExpiry)

                MyScrapUnit.HeaderText = "Unit"
                MyScrapUnit.DataPropertyName = "Unit"
                MyScrapUnit.HeaderText = "Unit"
                MyScrapUnit.Name = "Unit"
                MyScrapUnit.ReadOnly = True
                MyScrapUnit.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapUnit.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapUnit.Visible = False
                MyScrapUnit.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapUnit)

                MyScrapSerialNo.HeaderText = "SerialNo"
                MyScrapSerialNo.DataPropertyName = "SerialNo"
                MyScrapSerialNo.HeaderText = "SerialNo"
                MyScrapSerialNo.Name = "SerialNo"
                MyScrapSerialNo.ReadOnly = True
                MyScrapSerialNo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapSerialNo.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                MyScrapSerialNo.SortMode = DataGridViewColumnSortMode.NotSortable
                ' As in the other two grids, the scrap serial column starts one pixel wide and
                ' hidden.
                MyScrapSerialNo.Width = 1
                Me.dgvItemScrap.Columns.Add(MyScrapSerialNo)
                MyScrapSerialNo.Visible = False

                MyScrapQty.HeaderText = "Qty"
                MyScrapQty.DataPropertyName = "Qty"
                MyScrapQty.HeaderText = "Qty"
                MyScrapQty.Name = "Qty"
                MyScrapQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapQty.SortMode = DataGridViewColumnSortMode.NotSortable
                ' Scrap quantity and scrap rate use the same precision settings and the same
                ' Double value type as the other two grids.
                MyScrapQty.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
                MyScrapQty.ValueType = GetType(Double)
                Me.dgvItemScrap.Columns.Add(MyScrapQty)

                MyScrapRate.HeaderText = "Rate"
                MyScrapRate.DataPropertyName = "Rate"
                MyScrapRate.HeaderText = "Rate"
                MyScrapRate.Name = "Rate"
                MyScrapRate.SortMode = DataGridViewColumnSortMode.NotSortable
                MyScrapRate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapRate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapRate.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
                MyScrapRate.ValueType = GetType(Double)
                Me.dgvItemScrap.Columns.Add(MyScrapRate)

                MyScrapMRP.HeaderText = "MRP"
                MyScrapMRP.DataPropertyName = "MRP"
                MyScrapMRP.HeaderText = "MRP"
                MyScrapMRP.Name = "MRP"
                MyScrapMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapMRP.Visible = True
                MyScrapMRP.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapMRP)

                MyScrapGrossAmount.HeaderText = "GrossAmount"
                MyScrapGrossAmount.DataPropertyName = "GrossAmount"
                MyScrapGrossAmount.HeaderText = "GrossAmount"
                MyScrapGrossAmount.Name = "GrossAmount"
                ' Scrap GrossAmount is hidden and read-only until width slot 10 shows it.
                MyScrapGrossAmount.Visible = False
                MyScrapGrossAmount.ReadOnly = True
                MyScrapGrossAmount.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScrapGrossAmount)

                MyScraptaxable.HeaderText = "Taxable"
                MyScraptaxable.DataPropertyName = "Taxable"
                MyScraptaxable.HeaderText = "Taxable"
                MyScraptaxable.Name = "Taxable"
                MyScraptaxable.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScraptaxable)


                MyScraptaxPer.HeaderText = "TaxPer"
                MyScraptaxPer.DataPropertyName = "TaxPer"
                MyScraptaxPer.HeaderText = "TaxPer"
                MyScraptaxPer.Name = "TaxPer"
                ' Scrap TaxPer and Tax are created visible and are hidden again in this block's
                ' closing steps.
                MyScraptaxPer.Visible = True
                MyScraptaxPer.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvItemScrap.Columns.Add(MyScraptaxPer)

                MyScraptax.HeaderText = "Tax"
                MyScraptax.DataPropertyName = "Tax"
                MyScraptax.HeaderText = "Tax"
                MyScraptax.Name = "Tax"
                MyScraptax.Visible = True
                MyScraptax.SortMode = DataGridViewColumnSortMode.NotSortable
                MyScraptax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScraptax.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvItemScrap.Columns.Add(MyScraptax)

                MyScrapGST.HeaderText = "SGST"
                MyScrapGST.DataPropertyName = "SGST"
                MyScrapGST.HeaderText = "SGST"
                MyScrapGST.Name = "SGST"
                MyScrapGST.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapGST)


                MyScrapNetAmount.HeaderText = "NetAmount"
                MyScrapNetAmount.DataPropertyName = "NetAmount"
                MyScrapNetAmount.HeaderText = "NetAmount"
                MyScrapNetAmount.Name = "NetAmount"
                MyScrapNetAmount.ReadOnly = True
                ' Scrap NetAmount is NotSortable, like the raw one, so a header click on it leaves
                ' the rows in place.
                MyScrapNetAmount.SortMode = DataGridViewColumnSortMode.NotSortable
                MyScrapNetAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapNetAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvItemScrap.Columns.Add(MyScrapNetAmount)

                ' Scrap ItemID is created visible. It is hidden in the closing steps and again
                ' after the width slots.
                MyScrapItemID.HeaderText = "ItemID"
                MyScrapItemID.DataPropertyName = "ItemID"
                MyScrapItemID.HeaderText = "ItemID"
                MyScrapItemID.Name = "ItemID"
                Me.dgvItemScrap.Columns.Add(MyScrapItemID)

                MyScrapRateInclusive.HeaderText = "RateInclusive"
                MyScrapRateInclusive.DataPropertyName = "RateInclusive"
                MyScrapRateInclusive.HeaderText = "RateInclusive"
                MyScrapRateInclusive.Name = "RateInclusive"
                MyScrapRateInclusive.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapRateInclusive.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvItemScrap.Columns.Add(MyScrapRateInclusive)

                MyScrapPrate.HeaderText = "PRate"
                MyScrapPrate.DataPropertyName = "PRate"
                MyScrapPrate.HeaderText = "PRate"
                MyScrapPrate.Name = "PRate"
                MyScrapPrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapPrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapPrate.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapPrate)

                MyScrapcrate.HeaderText = "cRate"
                MyScrapcrate.DataPropertyName = "cRate"
                MyScrapcrate.HeaderText = "cRate"
                MyScrapcrate.Name = "cRate"
                MyScrapcrate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapcrate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapcrate.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapcrate)

                MyScrapGrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
                MyScrapGrossValueAfterRateDiscount.DataPropertyName = "GrossValueAfterRateDiscount"
                MyScrapGrossValueAfterRateDiscount.HeaderText = "GrossValueAfterRateDiscount"
                MyScrapGrossValueAfterRateDiscount.Name = "GrossValueAfterRateDiscount"
                MyScrapGrossValueAfterRateDiscount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapGrossValueAfterRateDiscount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapGrossValueAfterRateDiscount.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapGrossValueAfterRateDiscount)

                MyScrapNontaxable.HeaderText = "NontaxableAmount"
                MyScrapNontaxable.DataPropertyName = "NontaxableAmount"
                MyScrapNontaxable.HeaderText = "NontaxableAmount"
                MyScrapNontaxable.Name = "NontaxableAmount"
                MyScrapNontaxable.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapNontaxable.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapNontaxable.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapNontaxable)

                MyScrapCCessPer.HeaderText = "CCessPer"
                MyScrapCCessPer.DataPropertyName = "CCessPer"
                MyScrapCCessPer.HeaderText = "CCessPer"
                MyScrapCCessPer.Name = "CCessPer"
                MyScrapCCessPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapCCessPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapCCessPer.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapCCessPer)

                MyScrapCompCessQty.HeaderText = "CompCessQty"
                MyScrapCompCessQty.DataPropertyName = "CompCessQty"
                MyScrapCompCessQty.HeaderText = "CompCessQty"
                MyScrapCompCessQty.Name = "CompCessQty"
                MyScrapCompCessQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapCompCessQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapCompCessQty.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapCompCessQty)

                MyScrapStockMRP.HeaderText = "StockMRP"
                MyScrapStockMRP.DataPropertyName = "StockMRP"
                MyScrapStockMRP.HeaderText = "StockMRP"
                MyScrapStockMRP.Name = "StockMRP"
                MyScrapStockMRP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapStockMRP.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapStockMRP.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapStockMRP)

                MyScrapIagentCommPer.HeaderText = "IagentCommPer"
                MyScrapIagentCommPer.DataPropertyName = "IagentCommPer"
                MyScrapIagentCommPer.HeaderText = "IagentCommPer"
                MyScrapIagentCommPer.Name = "IagentCommPer"
                MyScrapIagentCommPer.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapIagentCommPer.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapIagentCommPer.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapIagentCommPer)

                MyScrapIColieAmount.HeaderText = "IColieAmount"
                MyScrapIColieAmount.DataPropertyName = "IColieAmount"
                MyScrapIColieAmount.HeaderText = "IColieAmount"
                MyScrapIColieAmount.Name = "IColieAmount"
                MyScrapIColieAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapIColieAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                MyScrapIColieAmount.Visible = False
                Me.dgvItemScrap.Columns.Add(MyScrapIColieAmount)

                MyScrapDummy.HeaderText = "RateDummy"
                MyScrapDummy.DataPropertyName = "RateDummy"
                MyScrapDummy.HeaderText = "RateDummy"
                MyScrapDummy.Name = "RateDummy"
                MyScrapDummy.Visible = False
                ' RateDummy ends the scrap data columns at position 27. The buttons follow at 28
                ' and 29.
                Me.dgvItemScrap.Columns.Add(MyScrapDummy)
                dgvItemScrap.Refresh()

                MyScrapButtonEditColumn.Width = 10
                MyScrapButtonEditColumn.UseColumnTextForButtonValue = True
                MyScrapButtonEditColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                MyScrapButtonEditColumn.FlatStyle = FlatStyle.Standard
                MyScrapButtonEditColumn.CellTemplate.Style.BackColor = Color.Red
                MyScrapButtonEditColumn.Text = "Edit"
                ' Scrap Edit is hidden as soon as it is added, which leaves Delete as the only
                ' scrap button on screen.
                dgvItemScrap.Columns.Insert(dgvItemScrap.ColumnCount, MyScrapButtonEditColumn)
                MyScrapButtonEditColumn.Visible = False

                MyScrapButtonDeleteColumn.Width = 10
                MyScrapButtonDeleteColumn.UseColumnTextForButtonValue = True
                MyScrapButtonDeleteColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                MyScrapButtonDeleteColumn.FlatStyle = FlatStyle.Standard
                MyScrapButtonDeleteColumn.CellTemplate.Style.BackColor = Color.Red
                MyScrapButtonDeleteColumn.Text = "Delete"
                dgvItemScrap.Columns.Insert(dgvItemScrap.ColumnCount, MyScrapButtonDeleteColumn)

                MyScrapQty.DataPropertyName = "Qty"
                MyScrapRate.DataPropertyName = "Rate"
                MyScrapMRP.DataPropertyName = "MRP"
                MyScrapGrossAmount.HeaderText = "GrossAmount"
                MyScrapPrate.Visible = False
                MyScrapcrate.Visible = False
                MyScraptaxable.Visible = False
                MyScraptaxPer.Visible = False
                MyScraptax.Visible = False
                ' Only the scrap grid hides its tax split column at this point. In the other two
                ' grids, the GST column is hidden when it is created.
                MyScrapGST.Visible = False
                MyScrapItemID.Visible = False
                MyScrapRateInclusive.Visible = False
                MyScrapDummy.Visible = False

                ' Scrap Barcode and Expiry take the batch-code switch here. The scrap switches and
                ' then width slots 3 and 4 decide them last.
                MyScrapBarcode.Visible = DCSApp.blnBatchCode
                MyScrapExpiry.Visible = DCSApp.blnBatchCode
            End If
        End If
        ' The totals are refreshed only after the item grids have their columns.
        CALCTOTAL()
        ' Only the finished and raw totals are recalculated here. No separate scrap total is run
        ' in this method.
        CALCTOTALRaw()
        ' Master-grid rows are addressed by position: row 2 follows batch code, row 3 expiry and
        ' row 6 unit, and rows 7 and 8 are hidden when tax mode is 0. Reordering the rows of these
        ' grids would attach the wrong switch to a row.
        dgvItemMaster.Rows(2).Visible = DCSApp.blnBatchCode
        dgvItemMaster.Rows(6).Visible = DCSApp.blnunit
        dgvItemMaster.Rows(7).Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
        dgvItemMaster.Rows(8).Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
        dgvItemMaster.Rows(3).Visible = DCSApp.BlnExpiry
        dgvItemMasterRaw.Rows(2).Visible = DCSApp.blnBatchCode
        dgvItemMasterRaw.Rows(6).Visible = DCSApp.blnunit
        dgvItemMasterRaw.Rows(7).Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
        dgvItemMasterRaw.Rows(8).Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
        dgvItemMasterRaw.Rows(3).Visible = DCSApp.BlnExpiry
        If mytrans.blnshowscrap = True Then
            dgvItemMasterScrap.Rows(2).Visible = DCSApp.blnBatchCode
            dgvItemMasterScrap.Rows(6).Visible = DCSApp.blnunit
            dgvItemMasterScrap.Rows(7).Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
            dgvItemMasterScrap.Rows(8).Visible = IIf(DCSApp.IntTaxmodeNONEVATGST = 0, False, True)
            dgvItemMasterScrap.Rows(3).Visible = DCSApp.BlnExpiry
        End If
        ' The serial-number entry boxes follow the global serial-number setting in all three
        ' sections.
        txtSerialNo.Visible = DCSApp.BlnSerialNo
        txtSerialNoRaw.Visible = DCSApp.BlnSerialNo
        If mytrans.blnshowscrap = True Then
            txtSerialNoScrap.Visible = DCSApp.BlnSerialNo
        End If
        ' These application-level switches are applied first. The width slots below then overwrite
        ' columns 3 to 6, so the voucher-type width finally decides whether each of these columns
        ' is shown.
        DGVItem.Columns(cBarCode).Visible = DCSApp.blnBatchCode
        DGVItem.Columns(CUnit).Visible = DCSApp.blnunit
        DGVItem.Columns(CSerialNo).Visible = DCSApp.BlnSerialNo
        DGVItem.Columns(CExpiry).Visible = DCSApp.BlnExpiry

        ' A width slot of 0 hides the column, and any other value shows it at that width. For
        ' example, slot 1 = "80" shows ItemCode 80 pixels wide. Slots 1 to 6 size columns 1 to 6
        ' in all three grids.
        If mytrans.StrColWidth(1) = 0 Then
            DGVItem.Columns(CItemCode).Visible = False
        Else
            ' Val reads the leading number of the slot text, so "80" gives 80, and "80px" also
            ' gives 80.
            DGVItem.Columns(CItemCode).Width = Val(mytrans.StrColWidth(1))
            DGVItem.Columns(CItemCode).Visible = True
        End If

        If mytrans.StrColWidth(2) = 0 Then
            DGVItem.Columns(CItemName).Visible = False
        Else
            DGVItem.Columns(CItemName).Width = Val(mytrans.StrColWidth(2))
            DGVItem.Columns(CItemName).Visible = True
        End If
        If mytrans.StrColWidth(3) = 0 Then
            DGVItem.Columns(cBarCode).Visible = False
        Else
            ' Example: with blnBatchCode False and slot 3 = "90", Barcode is first hidden at
            ' cBarCode and then shown 90 pixels wide here.
            DGVItem.Columns(cBarCode).Width = Val(mytrans.StrColWidth(3))
            DGVItem.Columns(cBarCode).Visible = True
        End If
        If mytrans.StrColWidth(4) = 0 Then
            DGVItem.Columns(CExpiry).Visible = False
        Else
            DGVItem.Columns(CExpiry).Width = Val(mytrans.StrColWidth(4))
            DGVItem.Columns(CExpiry).Visible = True
        End If

        ' Unit is looked up by name here. It is the same column as index 5 in each grid.
        If mytrans.StrColWidth(5) = 0 Then
            DGVItem.Columns("Unit").Visible = False
        Else
            DGVItem.Columns("Unit").Width = Val(mytrans.StrColWidth(5))
            DGVItem.Columns("Unit").Visible = True
        End If
        If mytrans.StrColWidth(6) = 0 Then
            DGVItem.Columns(CSerialNo).Visible = False
        Else
            DGVItem.Columns(CSerialNo).Width = Val(mytrans.StrColWidth(6))
            DGVItem.Columns(CSerialNo).Visible = True
        End If
        ' From width slot 7 onward, the finished grid is offset by two because StockQty and
        ' ActualQty sit at columns 7 and 8. Slot 7 sizes Qty at column 9 and slot 15 sizes
        ' NetAmount at column 17. StockQty and ActualQty have no width slot and stay visible.
        If mytrans.StrColWidth(7) = 0 Then
            ' Hiding Qty keeps the column in place, so it stays at position 9 and code that reads
            ' quantities by index still finds it.
            DGVItem.Columns(cQty).Visible = False
        Else
            DGVItem.Columns(cQty).Width = Val(mytrans.StrColWidth(7))
            DGVItem.Columns(cQty).Visible = True
        End If

        If mytrans.StrColWidth(8) = 0 Then
            ' Hiding Rate with slot 8 = 0 does not affect txtrate. The entry box follows
            ' BLNEDITSALERATE only.
            DGVItem.Columns(cRate).Visible = False
        Else
            DGVItem.Columns(cRate).Width = Val(mytrans.StrColWidth(8))
            DGVItem.Columns(cRate).Visible = True
        End If

        If mytrans.StrColWidth(9) = 0 Then
            DGVItem.Columns(cMRP).Visible = False
        Else
            DGVItem.Columns(cMRP).Width = Val(mytrans.StrColWidth(9))
            DGVItem.Columns(cMRP).Visible = True
        End If

        If mytrans.StrColWidth(10) = 0 Then
            DGVItem.Columns(cGrossAmt).Visible = False
        Else
            DGVItem.Columns(cGrossAmt).Width = Val(mytrans.StrColWidth(10))
            DGVItem.Columns(cGrossAmt).Visible = True
        End If

        ' Slot 11 can show Taxable, which was hidden when it was created and again at the end of
        ' the build block.
        If mytrans.StrColWidth(11) = 0 Then
            DGVItem.Columns(ctaxable).Visible = False
        Else
            DGVItem.Columns(ctaxable).Width = Val(mytrans.StrColWidth(11))
            DGVItem.Columns(ctaxable).Visible = True
        End If

        ' Example: slot 12 = "50" brings TaxPer back at 50 pixels, undoing the hide applied when
        ' the grid was built. Slot 12 = "0" keeps it hidden.
        If mytrans.StrColWidth(12) = 0 Then
            DGVItem.Columns(ctaxPer).Visible = False
        Else
            DGVItem.Columns(ctaxPer).Width = Val(mytrans.StrColWidth(12))
            DGVItem.Columns(ctaxPer).Visible = True
        End If

        If mytrans.StrColWidth(13) = 0 Then
            DGVItem.Columns(ctax).Visible = False
        Else
            DGVItem.Columns(ctax).Width = Val(mytrans.StrColWidth(13))
            DGVItem.Columns(ctax).Visible = True
        End If

        ' Slot 14 reaches the GST column through cGSTTaxPer. A nonzero slot shows it even though
        ' it was created hidden.
        If mytrans.StrColWidth(14) = 0 Then
            DGVItem.Columns(cGSTTaxPer).Visible = False
        Else
            DGVItem.Columns(cGSTTaxPer).Width = Val(mytrans.StrColWidth(14))
            DGVItem.Columns(cGSTTaxPer).Visible = True
        End If

        If mytrans.StrColWidth(15) = 0 Then
            DGVItem.Columns(cNetAmount).Visible = False
        Else
            DGVItem.Columns(cNetAmount).Width = Val(mytrans.StrColWidth(15))
            DGVItem.Columns(cNetAmount).Visible = True
        End If
        ' Columns 18 to 28, ItemID through IColieAmount, are always hidden regardless of the width
        ' slots. RateDummy and Edit were hidden when created, so Delete is the only visible column
        ' after NetAmount.
        DGVItem.Columns(cItemID).Visible = False
        DGVItem.Columns(cRateinclusive).Visible = False
        DGVItem.Columns(cPrate).Visible = False
        DGVItem.Columns(cCrate).Visible = False
        DGVItem.Columns(cGrossValueAfterRateDiscount).Visible = False
        DGVItem.Columns(cNonTaxable).Visible = False
        DGVItem.Columns(cCCessPer).Visible = False
        DGVItem.Columns(cCCompCessQty).Visible = False

        DGVItem.Columns(cStockMRP).Visible = False
        DGVItem.Columns(cCoolie).Visible = False
        DGVItem.Columns(cItemID).Visible = False
        DGVItem.Columns(cRateinclusive).Visible = False
        DGVItem.Columns(cCrate).Visible = False
        DGVItem.Columns(cPrate).Visible = False
        DGVItem.Columns(cGroupItemID).Visible = False
        '===================================raw item============================
        dgvItemRaw.Columns(cRawBarCode).Visible = DCSApp.blnBatchCode
        dgvItemRaw.Columns(cRawUnit).Visible = DCSApp.blnunit
        dgvItemRaw.Columns(cRawSerialNo).Visible = DCSApp.BlnSerialNo
        dgvItemRaw.Columns(cRawExpiry).Visible = DCSApp.BlnExpiry

        ' The raw grid reads the same width slots as the finished grid, so one voucher-type
        ' setting sizes both sections.
        If mytrans.StrColWidth(1) = 0 Then
            dgvItemRaw.Columns(cRawItemCode).Visible = False
        Else
            dgvItemRaw.Columns(cRawItemCode).Width = Val(mytrans.StrColWidth(1))
            dgvItemRaw.Columns(cRawItemCode).Visible = True
        End If

        If mytrans.StrColWidth(2) = 0 Then
            dgvItemRaw.Columns(cRawItemName).Visible = False
        Else
            dgvItemRaw.Columns(cRawItemName).Width = Val(mytrans.StrColWidth(2))
            dgvItemRaw.Columns(cRawItemName).Visible = True
        End If
        If mytrans.StrColWidth(3) = 0 Then
            dgvItemRaw.Columns(cRawBarCode).Visible = False
        Else
            dgvItemRaw.Columns(cRawBarCode).Width = Val(mytrans.StrColWidth(3))
            dgvItemRaw.Columns(cRawBarCode).Visible = True
        End If
        If mytrans.StrColWidth(4) = 0 Then
            dgvItemRaw.Columns(cRawExpiry).Visible = False
        Else
            dgvItemRaw.Columns(cRawExpiry).Width = Val(mytrans.StrColWidth(4))
            dgvItemRaw.Columns(cRawExpiry).Visible = True
        End If

        If mytrans.StrColWidth(5) = 0 Then
            ' The raw Unit column is also named "Unit", so the same name string works here as in
            ' the finished grid.
            dgvItemRaw.Columns("Unit").Visible = False
        Else
            dgvItemRaw.Columns("Unit").Width = Val(mytrans.StrColWidth(5))
            dgvItemRaw.Columns("Unit").Visible = True
        End If
        If mytrans.StrColWidth(6) = 0 Then
            dgvItemRaw.Columns(cRawSerialNo).Visible = False
        Else
            dgvItemRaw.Columns(cRawSerialNo).Width = Val(mytrans.StrColWidth(6))
            dgvItemRaw.Columns(cRawSerialNo).Visible = True
        End If

        ' The raw grid has no stock columns, so its width slots map one-to-one: slot 7 sizes Qty
        ' at column 7 and slot 15 sizes NetAmount at column 15.
        If mytrans.StrColWidth(7) = 0 Then
            dgvItemRaw.Columns(cRawQty).Visible = False
        Else
            dgvItemRaw.Columns(cRawQty).Width = Val(mytrans.StrColWidth(7))
            dgvItemRaw.Columns(cRawQty).Visible = True
        End If

        If mytrans.StrColWidth(8) = 0 Then
            dgvItemRaw.Columns(cRawRate).Visible = False
        Else
            dgvItemRaw.Columns(cRawRate).Width = Val(mytrans.StrColWidth(8))
            dgvItemRaw.Columns(cRawRate).Visible = True
        End If

        If mytrans.StrColWidth(9) = 0 Then
            dgvItemRaw.Columns(cRawMRP).Visible = False
        Else
            dgvItemRaw.Columns(cRawMRP).Width = Val(mytrans.StrColWidth(9))
            dgvItemRaw.Columns(cRawMRP).Visible = True
        End If

        If mytrans.StrColWidth(10) = 0 Then
            dgvItemRaw.Columns(cRawGrossAmt).Visible = False
        Else
            dgvItemRaw.Columns(cRawGrossAmt).Width = Val(mytrans.StrColWidth(10))
            dgvItemRaw.Columns(cRawGrossAmt).Visible = True
        End If

        If mytrans.StrColWidth(11) = 0 Then
            dgvItemRaw.Columns(cRawtaxable).Visible = False
        Else
            dgvItemRaw.Columns(cRawtaxable).Width = Val(mytrans.StrColWidth(11))
            dgvItemRaw.Columns(cRawtaxable).Visible = True
        End If

        If mytrans.StrColWidth(12) = 0 Then
            dgvItemRaw.Columns(cRawtaxPer).Visible = False
        Else
            dgvItemRaw.Columns(cRawtaxPer).Width = Val(mytrans.StrColWidth(12))
            dgvItemRaw.Columns(cRawtaxPer).Visible = True
        End If

        If mytrans.StrColWidth(13) = 0 Then
            dgvItemRaw.Columns(cRawtax).Visible = False
        Else
            dgvItemRaw.Columns(cRawtax).Width = Val(mytrans.StrColWidth(13))
            dgvItemRaw.Columns(cRawtax).Visible = True
        End If

        If mytrans.StrColWidth(14) = 0 Then
            dgvItemRaw.Columns(cRawGSTTaxPer).Visible = False
        Else
            dgvItemRaw.Columns(cRawGSTTaxPer).Width = Val(mytrans.StrColWidth(14))
            dgvItemRaw.Columns(cRawGSTTaxPer).Visible = True
        End If

        If mytrans.StrColWidth(15) = 0 Then
            dgvItemRaw.Columns(cRawNetAmount).Visible = False
        Else
            dgvItemRaw.Columns(cRawNetAmount).Width = Val(mytrans.StrColWidth(15))
            dgvItemRaw.Columns(cRawNetAmount).Visible = True
        End If
        ' Raw columns 16 to 25, ItemID through IagentCommPer, are always hidden whatever the width
        ' slots say. Columns 26 onward were hidden when created, so Delete is the only visible
        ' column after NetAmount.
        dgvItemRaw.Columns(cRawItemID).Visible = False
        dgvItemRaw.Columns(cRawRateinclusive).Visible = False
        dgvItemRaw.Columns(cRawPrate).Visible = False
        dgvItemRaw.Columns(cRawCrate).Visible = False
        dgvItemRaw.Columns(cRawGrossValueAfterRateDiscount).Visible = False
        dgvItemRaw.Columns(cRawNonTaxable).Visible = False
        dgvItemRaw.Columns(cRawCCessPer).Visible = False
        dgvItemRaw.Columns(cRawCCompCessQty).Visible = False
        dgvItemRaw.Columns(cRawStockMRP).Visible = False
        dgvItemRaw.Columns(cRawCoolie).Visible = False

        dgvItemRaw.Columns(cRawItemID).Visible = False
        dgvItemRaw.Columns(cRawRateinclusive).Visible = False
        dgvItemRaw.Columns(cRawCrate).Visible = False
        dgvItemRaw.Columns(cRawPrate).Visible = False

        ' The scrap layout matches the raw grid for positions 0 to 27, so the same one-to-one slot
        ' mapping and the same forced hiding of 16 to 25 apply.
        If mytrans.blnshowscrap = True Then
            '===================================scrap item============================
            dgvItemScrap.Columns(cScrapBarCode).Visible = DCSApp.blnBatchCode
            ' Scrap columns take the same application switches first, before the scrap width
            ' slots.
            dgvItemScrap.Columns(cScrapUnit).Visible = DCSApp.blnunit
            dgvItemScrap.Columns(cScrapSerialNo).Visible = DCSApp.BlnSerialNo
            dgvItemScrap.Columns(cScrapExpiry).Visible = DCSApp.BlnExpiry

            ' Scrap reads the same StrColWidth entries too, so one voucher-type setting lays out
            ' all three sections.
            If mytrans.StrColWidth(1) = 0 Then
                dgvItemScrap.Columns(cScrapItemCode).Visible = False
            Else
                dgvItemScrap.Columns(cScrapItemCode).Width = Val(mytrans.StrColWidth(1))
                dgvItemScrap.Columns(cScrapItemCode).Visible = True
            End If

            If mytrans.StrColWidth(2) = 0 Then
                dgvItemScrap.Columns(cScrapItemName).Visible = False
            Else
                dgvItemScrap.Columns(cScrapItemName).Width = Val(mytrans.StrColWidth(2))
                dgvItemScrap.Columns(cScrapItemName).Visible = True
            End If
            If mytrans.StrColWidth(3) = 0 Then
                dgvItemScrap.Columns(cScrapBarCode).Visible = False
            Else
                dgvItemScrap.Columns(cScrapBarCode).Width = Val(mytrans.StrColWidth(3))
                dgvItemScrap.Columns(cScrapBarCode).Visible = True
            End If
            If mytrans.StrColWidth(4) = 0 Then
                dgvItemScrap.Columns(cScrapExpiry).Visible = False
            Else
                dgvItemScrap.Columns(cScrapExpiry).Width = Val(mytrans.StrColWidth(4))
                dgvItemScrap.Columns(cScrapExpiry).Visible = True
            End If

            ' The scrap Unit column is named "Unit" as well, so the lookup by name works in all
            ' three grids.
            If mytrans.StrColWidth(5) = 0 Then
                dgvItemScrap.Columns("Unit").Visible = False
            Else
                dgvItemScrap.Columns("Unit").Width = Val(mytrans.StrColWidth(5))
                dgvItemScrap.Columns("Unit").Visible = True
            End If
            If mytrans.StrColWidth(6) = 0 Then
                dgvItemScrap.Columns(cScrapSerialNo).Visible = False
            Else
                dgvItemScrap.Columns(cScrapSerialNo).Width = Val(mytrans.StrColWidth(6))
                dgvItemScrap.Columns(cScrapSerialNo).Visible = True
            End If

            If mytrans.StrColWidth(7) = 0 Then
                dgvItemScrap.Columns(cScrapQty).Visible = False
            Else
                dgvItemScrap.Columns(cScrapQty).Width = Val(mytrans.StrColWidth(7))
                dgvItemScrap.Columns(cScrapQty).Visible = True
            End If

            If mytrans.StrColWidth(8) = 0 Then
                dgvItemScrap.Columns(cScrapRate).Visible = False
            Else
                dgvItemScrap.Columns(cScrapRate).Width = Val(mytrans.StrColWidth(8))
                dgvItemScrap.Columns(cScrapRate).Visible = True
            End If

            If mytrans.StrColWidth(9) = 0 Then
                dgvItemScrap.Columns(cScrapMRP).Visible = False
            Else
                dgvItemScrap.Columns(cScrapMRP).Width = Val(mytrans.StrColWidth(9))
                dgvItemScrap.Columns(cScrapMRP).Visible = True
            End If

            If mytrans.StrColWidth(10) = 0 Then
                dgvItemScrap.Columns(cScrapGrossAmt).Visible = False
            Else
                dgvItemScrap.Columns(cScrapGrossAmt).Width = Val(mytrans.StrColWidth(10))
                dgvItemScrap.Columns(cScrapGrossAmt).Visible = True
            End If

            If mytrans.StrColWidth(11) = 0 Then
                dgvItemScrap.Columns(cScraptaxable).Visible = False
            Else
                dgvItemScrap.Columns(cScraptaxable).Width = Val(mytrans.StrColWidth(11))
                dgvItemScrap.Columns(cScraptaxable).Visible = True
            End If

            If mytrans.StrColWidth(12) = 0 Then
                dgvItemScrap.Columns(cScraptaxPer).Visible = False
            Else
                dgvItemScrap.Columns(cScraptaxPer).Width = Val(mytrans.StrColWidth(12))
                dgvItemScrap.Columns(cScraptaxPer).Visible = True
            End If

            If mytrans.StrColWidth(13) = 0 Then
                dgvItemScrap.Columns(cScraptax).Visible = False
            Else
                dgvItemScrap.Columns(cScraptax).Width = Val(mytrans.StrColWidth(13))
                dgvItemScrap.Columns(cScraptax).Visible = True
            End If

            If mytrans.StrColWidth(14) = 0 Then
                dgvItemScrap.Columns(cScrapGSTTaxPer).Visible = False
            Else
                dgvItemScrap.Columns(cScrapGSTTaxPer).Width = Val(mytrans.StrColWidth(14))
                dgvItemScrap.Columns(cScrapGSTTaxPer).Visible = True
            End If

            If mytrans.StrColWidth(15) = 0 Then
                dgvItemScrap.Columns(cScrapNetAmount).Visible = False
            Else
                dgvItemScrap.Columns(cScrapNetAmount).Width = Val(mytrans.StrColWidth(15))
                dgvItemScrap.Columns(cScrapNetAmount).Visible = True
            End If
            dgvItemScrap.Columns(cScrapItemID).Visible = False
            dgvItemScrap.Columns(cScrapRateinclusive).Visible = False
            dgvItemScrap.Columns(cScrapPrate).Visible = False
            dgvItemScrap.Columns(cScrapCrate).Visible = False
            dgvItemScrap.Columns(cScrapGrossValueAfterRateDiscount).Visible = False
            dgvItemScrap.Columns(cScrapNonTaxable).Visible = False
            dgvItemScrap.Columns(cScrapCCessPer).Visible = False
            dgvItemScrap.Columns(cScrapCCompCessQty).Visible = False
            dgvItemScrap.Columns(cScrapStockMRP).Visible = False
            dgvItemScrap.Columns(cScrapCoolie).Visible = False

            dgvItemScrap.Columns(cScrapItemID).Visible = False
            dgvItemScrap.Columns(cScrapRateinclusive).Visible = False
            dgvItemScrap.Columns(cScrapCrate).Visible = False
            dgvItemScrap.Columns(cScrapPrate).Visible = False
        End If

        ' Columns without their own AutoSizeMode are stretched to fill each grid's width. Edit and
        ' Delete keep DisplayedCells sizing because it was set on those columns.
        DGVItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvItemRaw.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        If mytrans.blnshowscrap = True Then
            dgvItemScrap.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If
        ' Among the master grids, only dgvItemMaster is set to fill here. dgvItemMasterRaw and
        ' dgvItemMasterScrap keep whatever sizing mode they already had.
        dgvItemMaster.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGVBillSearch.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' The screen always starts in new-entry mode, whatever state a previous call left.
        mytrans.BlnEditMode = False
        ' The form is shown again only after all three grids and the totals are laid out. The
        ' remaining steps fill lists and styles on the visible form.
        Visible = True

        Dim bof As Boolean = True
        Dim cmd1 As AutoCompleteStringCollection
        Dim tmpCustom As DataTable
        tmpCustom = rs.readbind("sp_readledger")
        cmd1 = New AutoCompleteStringCollection
        For i As Integer = 0 To tmpCustom.Rows.Count - 1
            cmd1.Add(tmpCustom.Rows(i)("LaliasName").ToString)
        Next i
        ' BindSubwindow runs with the form already visible, after the grids and totals are laid
        ' out.
        BindSubwindow()

        ' Parent type 20 saves to the repacking tables and 41 to the stock-journal tables. Any
        ' other parent type leaves both names as they were.
        Select Case mytrans.MParentVchTypeID
            Case 20
                StrMastertableName = "tblRepacking"
                StrDetailTableName = "tblRepackingItem"
            Case 41
                StrMastertableName = "tblStockJournal"
                StrDetailTableName = "tblStockJournalItem"
        End Select
        ' The print-scheme filter is empty, so both lists show every report registered for this
        ' voucher type.
        Dim strfilterprint As String = ""
        ' The first print list takes ReportID, ReportName and isBarcode for each report of this
        ' voucher type, sorted by name.
        loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & strfilterprint & " order by ReportName", False, False, False, False)

        ' The <NONE> entry is added before the report rows, so the second scheme can be left
        ' unset. The first scheme list has no such entry.
        cmbPrintScheme2.AddItem("<NONE>", 0, 0, -1)
        ' This is the only loadcontrol call in the method with its second flag set to True, and it
        ' follows the <NONE> entry added just above.
        loadcontrol(cmbPrintScheme2, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & strfilterprint & " order by ReportName", False, True, False, False)

        ' The search boxes of each shown section are reset to a white background on every call.
        txtSearch.BackColor = Color.White
        txtSearchRaw.BackColor = Color.White
        If mytrans.blnshowscrap = True Then
            txtSearchScrap.BackColor = Color.White
        End If
        ' Balance and net amount use the configured font family at fixed sizes of 24 and 12
        ' points.
        lblBalance.Font = New Font(My.Settings.FontName, 24, FontStyle.Bold)
        lblBalance.TextAlign = ContentAlignment.MiddleCenter
        ' The net amount boxes of all shown sections share one look: bold 12-point text in the
        ' configured font, centred, turquoise on black.
        txtNetAmount.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
        txtNetAmount.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.BackColor = Color.Black
        txtNetAmount.ForeColor = Color.Turquoise

        txtNetAmountRaw.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
        txtNetAmountRaw.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmountRaw.BackColor = Color.Black
        txtNetAmountRaw.ForeColor = Color.Turquoise
        If mytrans.blnshowscrap = True Then
            txtNetAmountScrap.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
            txtNetAmountScrap.TextAlign = ContentAlignment.MiddleCenter
            txtNetAmountScrap.BackColor = Color.Black
            txtNetAmountScrap.ForeColor = Color.Turquoise
        End If
        ' The balloon shape, animation and fading apply to every tip that ToolTip1 shows on this
        ' form.
        ToolTip1.IsBalloon = True
        ToolTip1.UseAnimation = True
        ToolTip1.UseFading = True
        ' Dates show the month as its abbreviated name, so day and month cannot be read the wrong
        ' way round under different regional settings.
        dtpVchDate.CustomFormat = "dd/MMM/yyyy"

        ' The normal path leaves here, so the handler below runs only after an error. Reaching
        ' Resume Next with no active error would raise an error of its own.
        Exit Sub
NotifyError:
        ' Execution returns to the statement after the one that failed. If that statement was an
        ' If test, the next statement is the first one inside its Then branch. For example, if
        ' comparing a width slot with 0 fails, the column under that slot ends up hidden.
        Resume Next
    End Sub
End Class
