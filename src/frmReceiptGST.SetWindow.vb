' Prepares the GST receipt form for one voucher type by copying that type's settings into mytrans
' and then using those flags, together with the application-wide tax mode in DCSApp, to decide
' which inputs, combo entries and calculation fields appear. It fills the lookup combos from SQL
' queries and builds the item grid's columns. It then applies per-column widths from
' mytrans.StrColWidth and loads party-name autocomplete from the sp_readledger result. mytrans
' must be filled before any flag is read, and dgvCalculation must have its columns before the
' dgv.AddField calls. The form is made visible partway through, before the autocomplete, fonts and
' colours are applied.
Imports ProgressBarControls
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the form up for one voucher type. mytrans is loaded first and every later step reads
    ''' from it. The form is shown once the grids are built. A runtime error in any step skips
    ''' only that statement.
    ''' </summary>
    Public Sub SetWindow(ByVal MVchTypeID)
        ' Because every error resumes at the next statement, a failed query or a missing setting
        ' leaves a control empty or in its designer state instead of stopping setup, and later
        ' steps that rely on it still run.
        On Error GoTo L2
        ' The ID is stored before FillVchTypeClass receives mytrans, and every flag read below
        ' comes from mytrans after that call: numbering mode, visibility switches and column
        ' widths.
        mytrans.MVchTypeID = MVchTypeID
        mdlVouchertype.FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        InitSmallGrid()
        Dim mSc As Integer
        mSc = mytrans.StrgridColor
        tlpRefNo.Visible = mytrans.blnShowReferenceNo
        txtRefNo.Visible = mytrans.blnShowReferenceNo
        tlpEffectiveDate.Visible = True

        ' A Numberingmode of zero or less locks the number and prefix boxes, and 1 and 2 both
        ' unlock them; any other value leaves their Enabled state unchanged.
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
        ' The cost centre controls follow the application-wide flag, not the voucher type.
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        tlpCostcentre.Visible = DCSApp.BlnCostCentre
        ' Tax mode 0 hides the tax-mode picker and modes 1 and 2 show it; any other value leaves
        ' the three controls as they were.
        Select Case DCSApp.IntTaxmodeNONEVATGST
            Case 0
                cmbTaxMode.Visible = False
                lblTaxmode.Visible = False
                tlpTaxMode.Visible = False
            Case 1, 2
                cmbTaxMode.Visible = True
                lblTaxmode.Visible = True
                tlpTaxMode.Visible = True
        End Select
        ' Only mode 2 fills the tax-type list with the GST categories and resets cboAdvancedMode
        ' to its first entry. Every other mode keeps just NONE and VAT and hides the bill-type
        ' controls. Each branch clears the list first, so entries do not pile up if SetWindow runs
        ' again.
        If DCSApp.IntTaxmodeNONEVATGST = 2 Then
            cmbBillType.Visible = True
            lblBillType.Visible = True
            tlpBillType.Visible = False
            lblTaxType.Visible = True
            cbotaxType.Visible = True
            tlpTaxType.Visible = True
            cboAdvancedMode.SelectedIndex = 0
            cbotaxType.Items.Clear()
            cbotaxType.Items.Add("NONE")
            cbotaxType.Items.Add("B2B")
            cbotaxType.Items.Add("B2BUR (B2B Unregd)")
            cbotaxType.Items.Add("IMPS (IMPORT of Service)")
            cbotaxType.Items.Add("IMPG  (IMPORT of Goods)")
            cbotaxType.Items.Add("CDNR (Credit/Debit Note)")
            cbotaxType.Items.Add("CDNUR (Credit/Debit Note Unregistered)")
            cbotaxType.Items.Add("AT (Advance Tax)")
            cbotaxType.Items.Add("ATADJ")
            cbotaxType.Items.Add("EXEMP")
            cbotaxType.Items.Add("ITCR")
        Else
            cbotaxType.Items.Clear()
            cbotaxType.Items.Add("NONE")
            cbotaxType.Items.Add("VAT")
            cmbBillType.Visible = False
            lblBillType.Visible = False
            tlpBillType.Visible = False
        End If

        ' The same decimal settings format the Qty and Amount grid columns further down, so the
        ' entry boxes and the grid show the same precision.
        txtAmount.DecimalPlaces = DCSApp.Gdecimal
        txtQty.DecimalPlaces = DCSApp.GQtydecimal
        Me.Text = mytrans.MVchType
        mecaption.Text = mytrans.MVchType

        ' GridName is set to dgvCalculation before any AddField call below.
        dgv.GridName = dgvCalculation
        btn3.Visible = False
        btn4.Visible = False
        btn5.Visible = False

        ' Clearing first means the calculation grid always ends with btn1 to btn5 in that order,
        ' with btn3 to btn5 hidden and btn2 right-aligned.
        dgvCalculation.Columns.Clear()
        dgvCalculation.Columns.Add(btn1)
        btn2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        btn2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCalculation.Columns.Add(btn2)
        dgvCalculation.Columns.Add(btn3)
        dgvCalculation.Columns.Add(btn4)
        dgvCalculation.Columns.Add(btn5)
        dgvCalculation.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

        ' The last argument of each AddField comes from a mytrans flag, so each calculation row
        ' follows the voucher-type setting unless the tax mode overrides it below.
        dgv.AddField(LinkIDs.QtyTotal.ToString, 1, "Sum(Qty)", "Sum(Qty)", mytrans.blnCalcQtyTotal)
        dgv.AddField(LinkIDs.GrossAmt.ToString, 2, "TaxableAmount*Qty", "TaxableAmount*Qty", mytrans.blnCalcGrossAmt)


        ' In tax mode 0 the taxable and non-taxable flags are switched off on mytrans itself, so
        ' the change outlasts this method for anything else that reads them.
        If DCSApp.IntTaxmodeNONEVATGST = 0 Then
            mytrans.blnCalcTaxableAmount = False
            mytrans.blnCalcNonTaxableAmount = False
            mytrans.blnCalcTaxableAmount = False
        End If

        dgv.AddField(LinkIDs.TaxAmount.ToString, 5, "Sum(TaxAmount)", "TaxTotal", mytrans.blnCalcTaxAmount)
        ' isGSTVisible is True only in mode 2. In mode 2 the VAT row gets False, GSTType gets True
        ' and CGST, SGST, IGST and INTERSTATE follow their mytrans flags. In modes 0 and 1 the VAT
        ' row follows blnCalcVatTotal and all GST rows get False.
        Dim isGSTVisible As Boolean = False

        If DCSApp.IntTaxmodeNONEVATGST = 1 Or DCSApp.IntTaxmodeNONEVATGST = 0 Then
            isGSTVisible = False
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            isGSTVisible = True
        End If

        dgv.AddField(LinkIDs.VatTotal.ToString, 9, "Sum(VAT Amount)", "VAT Amount", IIf(isGSTVisible, False, mytrans.blnCalcVatTotal))
        dgv.AddField(LinkIDs.INTERSTATE.ToString, 14, "INTERSTATE", "INTERSTATE", IIf(isGSTVisible, mytrans.blnCalcINTERSTATE, False))
        dgv.AddField(LinkIDs.GSTType.ToString, 13, "GSTType", "GSTType", IIf(isGSTVisible, True, False))
        dgv.AddField(LinkIDs.CGST.ToString, 6, "Sum(GST)", "CGST", IIf(isGSTVisible, mytrans.blnCalcCGST, False))
        dgv.AddField(LinkIDs.SGST.ToString, 7, "Sum(SGST)", "SGST", IIf(isGSTVisible, mytrans.blnCalcSGST, False))
        dgv.AddField(LinkIDs.IGST.ToString, 8, "Sum(IGST)", "IGST", IIf(isGSTVisible, mytrans.blnCalcIGST, False))

        dgv.AddField(LinkIDs.NetAmount.ToString, CledgerID, "Sum(NetAmount)", "netAmount", mytrans.blnCalcNetAmount)
        ' The quantity box, its label, its panel and the net-amount panel all share blnshowQty.
        lblQty.Visible = mytrans.blnshowQty
        txtQty.Visible = mytrans.blnshowQty
        TlpQty.Visible = mytrans.blnshowQty
        tlpNetAmount.Visible = mytrans.blnshowQty

        rs.Open("Select * from vwledgerBalance where LedgerID= 1 ")

        ' This replaces the True given to tlpEffectiveDate near the top, so the voucher-type flag
        ' decides the panel's final visibility.
        DtpEffectiveDate.Visible = mytrans.blnShowEfectiveDate
        lblEffectivedate.Visible = mytrans.blnShowEfectiveDate
        tlpEffectiveDate.Visible = mytrans.blnShowEfectiveDate
        Dim strSQLcondition As String = ""

        ' DebitGroupIDs is pasted straight into IN(...), so it must be a comma-separated numeric
        ' list. For example, "5,9" gives "where AccountGroupID in(5,9)". An empty value falls back
        ' to groups 16 and 17.
        If mytrans.DebitGroupIDs <> "" Then
            strSQLcondition = "where  AccountGroupID in(" & mytrans.DebitGroupIDs & ") "
        Else
            strSQLcondition = "where  AccountGroupID in(" & 16 & "," & 17 & ") "
        End If

        loadcontrol(cmbLedger, "Select LID,LedgerCode  from tblledger " & strSQLcondition & " Order by LedgerCode", False, False, True, False)


        ' When the country has no states, a <NOSTATE> entry with value 0 is added so the combo is
        ' never empty.
        loadcontrol(cmbStateCode, "select StateID,State from tblStates where CountryID=" & DCSApp.CountryID & " Order by State", False, False, False, False)
        If cmbStateCode.Items.Count = 0 Then
            cmbStateCode.AddItem("<NOSTATE>", 0, "", -1)
        End If

        loadcontrol(cmbCostCentre, "select CCID,CCName from tblCostCentre Order by CCName", False, False, False, False)
        loadcontrol(cmbStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 Order by Name ", False, False, False, False)

        ' Only active tax modes are listed, in SortNo order.
        loadcontrol(cmbTaxMode, "select taxmodeID,TaxMode,CalculationID from tblTaxMode where ActiveStatus=1 oRDER BY SortNo", False, False, False, False)
        ' Both print-scheme lists show only reports for this voucher type that are not barcode
        ' reports.
        loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & " and isbarcode <>1 order by ReportName", False, False, False, False)

        ' <NONE> with value 0 is added to the second scheme list before loading. This loadcontrol
        ' call differs from the one for cmbPrintScheme1 only in its second flag.
        cmbPrintScheme2.AddItem("<NONE>", 0, 0, -1)
        loadcontrol(cmbPrintScheme2, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & " and isbarcode <>1 order by ReportName", False, True, False, False)
        ' Index 0 makes Debit the starting choice.
        cboDrCr.Items.Add("Debit")
        cboDrCr.Items.Add("Credit")
        cboDrCr.SelectedIndex = 0

        ' The block adds sixteen columns in a fixed order. The width code after CALCTOTAL reads
        ' DGVItem by index constants, so inserting or reordering a column here changes which
        ' column each constant refers to.
        If DGVItem.Columns.Count < 25 Then
            Dim dgvSlno As New DataGridViewTextBoxColumn
            dgvSlno.HeaderText = "SlNo"
            dgvSlno.DataPropertyName = "SlNo"
            dgvSlno.HeaderText = "SlNo"
            dgvSlno.Name = "SLNo"
            dgvSlno.ReadOnly = True
            dgvSlno.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            DGVItem.Columns.Add(dgvSlno)

            Dim dgvLedgerCode As New DataGridViewTextBoxColumn
            dgvLedgerCode.HeaderText = "LedgerCode"
            dgvLedgerCode.DataPropertyName = "LedgerCode"
            dgvLedgerCode.HeaderText = "LedgerCode"
            dgvLedgerCode.Name = "LedgerCode"
            dgvLedgerCode.ReadOnly = True
            dgvLedgerCode.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgvLedgerCode.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvLedgerCode.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGVItem.Columns.Add(dgvLedgerCode)


            Dim dgvLedgerName As New DataGridViewTextBoxColumn
            dgvLedgerName.HeaderText = "LedgerName"
            dgvLedgerName.DataPropertyName = "LedgerName"
            dgvLedgerName.HeaderText = "LedgerName"
            dgvLedgerName.Name = "LedgerName"
            dgvLedgerName.ReadOnly = True
            dgvLedgerName.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvLedgerName.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvLedgerName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DGVItem.Columns.Add(dgvLedgerName)

            Dim dgvQty As New DataGridViewTextBoxColumn
            dgvQty.HeaderText = "Qty"
            dgvQty.DataPropertyName = "Qty"
            dgvQty.HeaderText = "Qty"
            dgvQty.Name = "Qty"
            dgvQty.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvQty.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The format string is built from the quantity decimals; for example, GQtydecimal 3
            ' gives "n3", which shows 1234.5 as 1,234.500 with the current culture's separators.
            ' ValueType Double makes cells hold numbers rather than text.
            dgvQty.DefaultCellStyle.Format = "n" & DCSApp.GQtydecimal
            dgvQty.ValueType = GetType(System.Double)
            dgvQty.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            DGVItem.Columns.Add(dgvQty)
            dgvQty.Visible = mytrans.blnshowQty

            Dim dgvAmount As New DataGridViewTextBoxColumn
            dgvAmount.HeaderText = "Amount"
            dgvAmount.DataPropertyName = "Amount"
            dgvAmount.HeaderText = "Amount"
            dgvAmount.Name = "Amount"
            dgvAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Amount uses the currency decimal setting the same way, so Gdecimal 2 formats 50 as
            ' 50.00.
            dgvAmount.DefaultCellStyle.Format = "n" & DCSApp.Gdecimal
            dgvAmount.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            dgvAmount.ValueType = GetType(System.Double)

            DGVItem.Columns.Add(dgvAmount)

            Dim dgvTaxable As New DataGridViewTextBoxColumn
            dgvTaxable.HeaderText = "Taxable"
            dgvTaxable.DataPropertyName = "Taxable"
            dgvTaxable.HeaderText = "Taxable"
            dgvTaxable.Name = "Taxable"
            dgvTaxable.Visible = False
            DGVItem.Columns.Add(dgvTaxable)

            Dim dgvTaxPer As New DataGridViewTextBoxColumn
            dgvTaxPer.HeaderText = "TaxPer"
            dgvTaxPer.DataPropertyName = "TaxPer"
            dgvTaxPer.HeaderText = "TaxPer"
            dgvTaxPer.Name = "TaxPer"
            dgvTaxPer.Visible = True

            DGVItem.Columns.Add(dgvTaxPer)

            Dim dgvTax As New DataGridViewTextBoxColumn
            dgvTax.HeaderText = "Tax"
            dgvTax.DataPropertyName = "Tax"
            dgvTax.HeaderText = "Tax"
            dgvTax.Name = "Tax"
            dgvTax.Visible = True
            dgvTax.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvTax.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(dgvTax)

            Dim dgvIGST As New DataGridViewTextBoxColumn
            dgvIGST.HeaderText = "IGST"
            dgvIGST.DataPropertyName = "IGST"
            dgvIGST.HeaderText = "IGST"
            dgvIGST.Name = "IGST"
            dgvIGST.Visible = False
            DGVItem.Columns.Add(dgvIGST)

            Dim dgvSGST As New DataGridViewTextBoxColumn
            dgvSGST.HeaderText = "SGST"
            dgvSGST.DataPropertyName = "SGST"
            dgvSGST.HeaderText = "SGST"
            dgvSGST.Name = "SGST"
            dgvSGST.Visible = False
            DGVItem.Columns.Add(dgvSGST)

            Dim dgvCGST As New DataGridViewTextBoxColumn
            dgvCGST.HeaderText = "CGST"
            dgvCGST.DataPropertyName = "CGST"
            dgvCGST.HeaderText = "CGST"
            dgvCGST.Name = "CGST"
            dgvCGST.Visible = False
            DGVItem.Columns.Add(dgvCGST)

            Dim dgvNetAmount As New DataGridViewTextBoxColumn
            dgvNetAmount.HeaderText = "NetAmount"
            dgvNetAmount.DataPropertyName = "NetAmount"
            dgvNetAmount.HeaderText = "NetAmount"
            dgvNetAmount.Name = "NetAmount"
            dgvNetAmount.ReadOnly = True
            dgvNetAmount.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNetAmount.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVItem.Columns.Add(dgvNetAmount)

            Dim dgvLedgerid As New DataGridViewTextBoxColumn
            dgvLedgerid.HeaderText = "LedgerID"
            dgvLedgerid.DataPropertyName = "LedgerID"
            dgvLedgerid.HeaderText = "LedgerID"
            dgvLedgerid.Name = "LedgerID"
            DGVItem.Columns.Add(dgvLedgerid)

            ' This extra column has no name, header or data property and is hidden both here and
            ' again below.
            Dim dgvLedgerName1 As New DataGridViewTextBoxColumn
            dgvLedgerName1.Visible = False
            DGVItem.Columns.Add(dgvLedgerName1)
            DGVItem.Refresh()


            ' Setting UseColumnTextForButtonValue makes each cell show the column Text ("Edit" or
            ' "Delete"). Both button columns go at the current end of the grid, after all the data
            ' columns.
            Dim BtnEditColumn As New DataGridViewButtonColumn
            BtnEditColumn.Width = 10
            BtnEditColumn.UseColumnTextForButtonValue = True
            BtnEditColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            BtnEditColumn.FlatStyle = FlatStyle.Standard
            BtnEditColumn.CellTemplate.Style.BackColor = Color.Red
            BtnEditColumn.Text = "Edit"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, BtnEditColumn)
            BtnEditColumn.Visible = False

            ' The Delete button is the only button column given a Name, and unlike Edit it stays
            ' visible.
            Dim BtnDeleteColumn As New DataGridViewButtonColumn
            BtnDeleteColumn.Width = 10
            BtnDeleteColumn.UseColumnTextForButtonValue = True
            BtnDeleteColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            BtnDeleteColumn.FlatStyle = FlatStyle.Standard
            BtnDeleteColumn.CellTemplate.Style.BackColor = Color.Red
            BtnDeleteColumn.Text = "Delete"
            BtnDeleteColumn.Name = "ButtonDeleteColumn"
            DGVItem.Columns.Insert(DGVItem.ColumnCount, BtnDeleteColumn)

            dgvQty.DataPropertyName = "Qty"


            dgvAmount.DataPropertyName = "Amount"
            ' These settings replace the Visible values given when the columns were created, so
            ' after this block the taxable, rate, tax, GST and ledger-ID columns are all hidden.
            dgvTaxable.Visible = False
            dgvTaxPer.Visible = False
            dgvTax.Visible = False
            dgvIGST.Visible = False
            dgvSGST.Visible = False
            dgvCGST.Visible = False
            dgvLedgerid.Visible = False
            dgvLedgerName1.Visible = False

        End If


        ' CALCTOTAL runs only after both grids have their columns.
        CALCTOTAL()

        ' A StrColWidth entry of 0 hides its column, and any other value becomes its MinimumWidth.
        ' For example, StrColWidth(4) = 80 keeps Amount at least 80 pixels wide, while 0 removes
        ' it from view. Entries 1 to 9 use literal indexes, while the CGST and NetAmount checks
        ' use the column constants for both arrays.
        If mytrans.StrColWidth(1) = 0 Then
            DGVItem.Columns(CLedgerCode).Visible = False
        Else
            DGVItem.Columns(CLedgerCode).MinimumWidth = mytrans.StrColWidth(1)
        End If
        If mytrans.StrColWidth(2) = 0 Then
            DGVItem.Columns(CLedgerName).Visible = False

        Else
            DGVItem.Columns(CLedgerName).MinimumWidth = mytrans.StrColWidth(2)
        End If
        If mytrans.StrColWidth(3) = 0 Then
            DGVItem.Columns(CQty).Visible = False

        Else
            DGVItem.Columns(CQty).MinimumWidth = mytrans.StrColWidth(3)
        End If
        If mytrans.StrColWidth(4) = 0 Then
            DGVItem.Columns(cAmount).Visible = False

        Else
            DGVItem.Columns(cAmount).MinimumWidth = mytrans.StrColWidth(4)
        End If
        If mytrans.StrColWidth(5) = 0 Then
            DGVItem.Columns(ctaxable).Visible = False

        Else
            DGVItem.Columns(ctaxable).MinimumWidth = mytrans.StrColWidth(5)
        End If
        If mytrans.StrColWidth(6) = 0 Then
            DGVItem.Columns(ctaxPer).Visible = False

        Else
            DGVItem.Columns(ctaxPer).MinimumWidth = mytrans.StrColWidth(6)
        End If
        If mytrans.StrColWidth(7) = 0 Then
            DGVItem.Columns(ctax).Visible = False
        Else
            DGVItem.Columns(ctax).MinimumWidth = mytrans.StrColWidth(7)
        End If
        If mytrans.StrColWidth(8) = 0 Then
            DGVItem.Columns(cIGST).Visible = False
        Else
            DGVItem.Columns(cIGST).MinimumWidth = mytrans.StrColWidth(8)
        End If
        If mytrans.StrColWidth(9) = 0 Then
            DGVItem.Columns(cSGST).Visible = False
        Else
            DGVItem.Columns(cSGST).MinimumWidth = mytrans.StrColWidth(9)
        End If
        If mytrans.StrColWidth(cCGST) = 0 Then
            DGVItem.Columns(cCGST).Visible = False
        Else
            DGVItem.Columns(cCGST).MinimumWidth = mytrans.StrColWidth(cCGST)
        End If

        If mytrans.StrColWidth(cNetAmount) = 0 Then
            DGVItem.Columns(cNetAmount).Visible = False
        Else
            DGVItem.Columns(cNetAmount).MinimumWidth = mytrans.StrColWidth(cNetAmount)
        End If
        ' Column CledgerID is hidden whatever its StrColWidth entry says.
        DGVItem.Columns(CledgerID).Visible = False
        dgvItemMaster.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


        ' Edit mode is cleared before the form is shown.
        mytrans.BlnEditMode = False
        Me.Visible = True

        Dim blnlive As Boolean = True


        ' Every row returned by sp_readledger adds its LaliasName as a suggestion, with duplicates
        ' kept. Suggest mode shows a drop-down of matches without filling in the text box.
        Dim drd As DataTable = rs.readbind("sp_readledger")
        Dim autoSears As AutoCompleteStringCollection = New AutoCompleteStringCollection
        For i As Integer = 0 To drd.Rows.Count - 1
            autoSears.Add(drd.Rows(i).Item("LaliasName").ToString)
        Next
        txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtpartySearch.AutoCompleteCustomSource = autoSears
        txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest
        BindSubwindow()
        ' The master and detail table names are kept in form fields for code outside this method.
        StrMastertableName = "tblAccVoucher"
        StrDetailTableName = "tblAccVoucherItem"
        txtpartySearch.BackColor = Color.White
        txtSearch.BackColor = Color.White
        txtMobileNo.BackColor = Color.White
        ' The state combo starts on the application's configured state.
        cmbStateCode.SelectItem(DCSApp.stateID)


        ' The balance label and net-amount box use the font family from My.Settings, with the
        ' balance fixed at 18 point bold.
        lblBalance.Font = New Drawing.Font(My.Settings.FontName, Convert.ToSingle(18), FontStyle.Bold)
        lblBalance.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.Font = New Drawing.Font(My.Settings.FontName, Convert.ToSingle(CledgerID), FontStyle.Bold)
        txtNetAmount.TextAlign = ContentAlignment.MiddleCenter
        txtNetAmount.BackColor = Color.Black
        txtNetAmount.ForeColor = Color.Turquoise

        ' blnShowItemCalcGrid only changes the widths of layout columns 6 and 7 (150 or 0);
        ' dgvItemMaster is hidden in both branches.
        If mytrans.blnShowItemCalcGrid Then
            tlbgrid.ColumnStyles(6).Width = 150
            tlbgrid.ColumnStyles(7).Width = 150


            dgvItemMaster.Visible = False
        Else
            tlbgrid.ColumnStyles(6).Width = 0
            tlbgrid.ColumnStyles(7).Width = 0
            dgvItemMaster.Visible = False

        End If

        ' The status label takes the first Status value in sort order, upper-cased. With no rows
        ' it keeps whatever text it had.
        rs.Open("SELECT          [Status]   FROM [tblICICIRegistation] order by status")

        If Not rs.eof Then

            lblICICIStatus.Text = (rs("Status").ToUpper)
        End If

        headingPanel.Refresh()

        ' Title-bar and background colours come from user settings and are applied after the
        ' heading panel is refreshed.
        headingPanel.BackColor = My.Settings.MyTitlebarColor
        windowFrame.BackColor = My.Settings.MyTitlebarColor
        panelFrame.BackColor = My.Settings.MyTitlebarColor
        tlpmaintable.BackColor = My.Settings.MyBGColor
        ' The handler is called directly with Nothing for both arguments because setting
        ' SelectedIndex to a value it already has raises no SelectedIndexChanged event. The
        ' handler must therefore cope with a null sender and event args.
        cboAdvancedMode.SelectedIndex = 0
        cboAdvancedMode_SelectedIndexChanged(Nothing, Nothing)
        ' Exit Sub stops normal flow from falling into the error label below.
        Exit Sub
L2:
        ' Resume Next continues at the statement after the one that raised the error.
        Resume Next

    End Sub

End Class
