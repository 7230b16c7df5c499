' Prepares and resets the transaction entry form: sizes the item grid columns, builds the item
' smart-search subwindow from a SQL query string, loads autocomplete lists and lays out the item
' detail grid. clearControl is the central reset for a new voucher. It restores controls, dates,
' offer details and combo defaults from the mytrans settings, then calls fillVchNo to propose the
' next voucher number and CALCTOTAL to recompute totals over the now empty item grid. Any
' exception in clearControl ends the reset at that step and only shows a message, so the steps
' after it are skipped. The settings and search button handlers toggle a side panel and guard
' opening a saved voucher.
Imports DCSCustomControls

Partial Public Class frmtransaction
    Inherits Form

#Region "FillSubWindow & Grid"

    ''' <summary>
    ''' Walks StrColWidth from index 1, so column 0 of DGVItem is never touched. A width of 0 hides
    ''' the column, and any other value is applied through Val and makes the column visible. DGVItem
    ''' needs a column for every index up to the array's upper bound, and nothing here catches an
    ''' error.
    ''' </summary>
    Private Sub FILLGRIDSIZE()
        Dim x As Integer
        For x = 1 To UBound(mytrans.StrColWidth)
            If mytrans.StrColWidth(x) = 0 Then
                DGVItem.Columns(x).Visible = False
            Else
                DGVItem.Columns(x).Width = Val(mytrans.StrColWidth(x))
                DGVItem.Columns(x).Visible = True
            End If
        Next
    End Sub

    Private Sub BindSubwindow()
        Try
            ' An empty query falls back to a built-in search over vwsmartSearch whose Anywhere
            ' column joins code, name and MRP into one text for free searching.
            If mytrans.strsmartsearchQuery = "" Then mytrans.strsmartsearchQuery = " select ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"


            ' Each Replace below runs on the upper-cased query, so the text stays upper case apart
            ' from the inserted fragments. For the default query this turns " SELECT ITEMCODE,..."
            ' into " Select ItemStockID as ID,ItemCode,...", which puts an ID column first.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ItemCode".ToUpper, "Select ItemStockID as ID,ItemCode") 'if id column don't show
            ' Removes the varchar cast around the unicode name inside the query, so that column is
            ' no longer converted to varchar.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("cast(ItemNameUniCode as varchar(50))".ToUpper, "ItemNameUniCode")
            ' Drops the cast around ITEMNAME as well, so the default Anywhere expression becomes
            ' (CAST(ITEMCODE AS VARCHAR(50)) + ITEMNAME + CAST(MRP AS VARCHAR(50))).
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("CAST(ITEMNAME AS VARCHAR(50))".ToUpper, "ITEMNAME")

            ' For a custom query that did not start with "select ItemCode", inserts the ID column
            ' after every "SELECT " in the text.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ".ToUpper, "Select ItemStockID as ID,")

            ' Only warns when no ID column could be inserted, and carries on opening the query
            ' anyway.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then MsgBox("Query not working")

            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.Replace("Anywhere", "ANYWHERE")

            bsdata.Open(mytrans.strsmartsearchQuery)

            ' A query that returns no rows is replaced by the built-in one, which already carries
            ' the ID column, and that query is opened instead.
            If bsdata.RecordCount = 0 Then
                mytrans.strsmartsearchQuery = " select ItemStockID as ID,ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
                bsdata.Open(mytrans.strsmartsearchQuery)
            End If
            ' Any occurrence of QTY anywhere in the query text sets the refresh flag. Nothing here
            ' sets it back to False.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "QTY", CompareMethod.Text) > 0 Then BlnrefreshItemSearchWindow = True

            Dim listarr As String()

            ' The search-type list comes from splitting the query text on commas, not from the
            ' opened result's columns.
            listarr = mytrans.strsmartsearchQuery.Split(","c)

            cboSearchType.Items.Clear()
            cboSearchType.Items.Add("AnyWhere")
            Dim i As Integer
            ' The last fragment is never checked. A fragment without a space counts as a plain
            ' column name, and a fragment with a space that contains FROM ends the scan. For the
            ' default query the fragments give ItemCode, ITEMNAME, MRP and ITEMID. " Select
            ' ItemStockID as ID" and the CAST...AS ANYWHERE fragment are skipped, and "ITEMSTOCKID
            ' FROM ..." stops the loop.
            For i = 0 To UBound(listarr) - 1
                If InStr(listarr(i), " ") = 0 Then
                    cboSearchType.Items.Add(listarr(i))
                ElseIf InStr(listarr(i).ToUpper, "FROM") > 0 Then
                    Exit For
                End If
            Next

            ' The count is always at least 1 because AnyWhere was just added, so AnyWhere becomes
            ' the default choice.
            If cboSearchType.Items.Count > 0 Then cboSearchType.SelectedIndex = 0
            ' A configured default criterion overrides that choice by matching the item text.
            If mytrans.defaultcriteria <> "" Then cboSearchType.Text = mytrans.defaultcriteria

            dgvSubMenu.DataSource = bsdata.bsData
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor
            Dim WindowStyle As New WindowStyles
            WindowStyle.GridDefaultsStyle2(dgvSubMenu)
            ' Column 0 is the ID column inserted above. It is hidden only when the result has more
            ' than two columns.
            If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
            dgvSubMenu.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            Dim IntCounter As Integer
            ' Starts at 1 because column 0 was handled above. The comparisons are upper-case, so
            ' they match whatever case the query used.
            For IntCounter = 1 To dgvSubMenu.Columns.Count - 1
                If dgvSubMenu.Columns(IntCounter).Name.ToUpper = "ANYWHERE" Then
                    dgvSubMenu.Columns(IntCounter).Visible = False
                ElseIf dgvSubMenu.Columns(IntCounter).Name.ToUpper = "ITEMID" Or dgvSubMenu.Columns(IntCounter).Name.ToUpper = "ITEMSTOCKID" Then
                    dgvSubMenu.Columns(IntCounter).Visible = False
                ElseIf dgvSubMenu.Columns(IntCounter).Name.ToUpper = "MRP" Or dgvSubMenu.Columns(IntCounter).Name.ToUpper = "QTY" Then
                    dgvSubMenu.Columns(IntCounter).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(IntCounter).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(IntCounter).DefaultCellStyle.BackColor = Color.LightPink
                End If
            Next
        Catch ex As Exception
            ' On failure the grid may be left partly bound and styled. The error is only reported.
            MsgBox("SubwindowBinding " & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Fills two autocomplete lists from stored procedures through rs.readbind: item codes for
    ''' txtSearch and LaliasName values for txtpartySearch. Suggest mode shows a dropdown of matches
    ''' without completing the text inline.
    ''' </summary>
    Private Sub bind()

        Dim searchitemcode As DataTable
        searchitemcode = rs.readbind("sp_read")
        Dim col As AutoCompleteStringCollection = New AutoCompleteStringCollection()
        Dim count As Integer
        count = searchitemcode.Rows.Count
        Dim i As Integer

        For i = 0 To count - 1
            col.Add(searchitemcode.Rows(i)("ItemCode").ToString())
        Next

        txtSearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtSearch.AutoCompleteCustomSource = col

        txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest

        Dim dttable As DataTable
        dttable = rs.readbind("sp_readledger")
        Dim myautosuggest As AutoCompleteStringCollection = New AutoCompleteStringCollection()
        Dim rowcount, a As Integer
        rowcount = dttable.Rows.Count
        For a = 0 To rowcount - 1
            myautosuggest.Add(dttable.Rows(a)("LaliasName").ToString())
        Next
        txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtpartySearch.AutoCompleteCustomSource = myautosuggest
        txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest

    End Sub

    ''' <summary>
    ''' Rebuilds a two-column grid whose first column holds one label per row, in a fixed order.
    ''' Rows are addressed by position, so inserting a row earlier shifts every later index.
    ''' </summary>
    Private Sub InitSmallGrid()
        Try
            dgvItemMaster.Rows.Clear()
            dgvItemMaster.ColumnCount = 2
            dgvItemMaster.Columns(0).Name = "Values"
            dgvItemMaster.Columns(0).Width = 150
            dgvItemMaster.Columns(1).Visible = False
            dgvItemMaster.ColumnHeadersVisible = False
            dgvItemMaster.Rows.Add("ItemName")
            dgvItemMaster.Rows.Add("Itemcode")
            dgvItemMaster.Rows.Add("Batch")
            dgvItemMaster.Rows.Add("Expiry")
            dgvItemMaster.Rows.Add("SRate")
            dgvItemMaster.Rows.Add("ARate")
            dgvItemMaster.Rows.Add("MRP")
            dgvItemMaster.Rows.Add("UNIT")
            dgvItemMaster.Rows.Add("TaxPer")
            dgvItemMaster.Rows.Add("RateInclusive")
            dgvItemMaster.Rows.Add("CRate")
            dgvItemMaster.Rows.Add("PRate")
            dgvItemMaster.Rows.Add("UNITID")
            dgvItemMaster.Rows.Add("CessPer")
            dgvItemMaster.Rows.Add("CompCessPer")
            dgvItemMaster.Rows.Add("AgentCommPer")
            dgvItemMaster.Rows.Add("CoolieAmt")
            dgvItemMaster.Rows.Add("FloodCessAmt")
            dgvItemMaster.Rows.Add("CategoryID")
            ' Indexes 10, 11 and 12 are the CRate, PRate and UNITID rows in the order added above.
            ' These rows are hidden.
            dgvItemMaster.Rows(12).Visible = False
            dgvItemMaster.Rows(11).Visible = False
            dgvItemMaster.Rows(10).Visible = False
            dgvItemMaster.RowHeadersVisible = False
            dgvItemMaster.ColumnHeadersVisible = False
        Catch Ex As Exception
            MsgBox(Ex.Message, vbExclamation)
        End Try

    End Sub

    Private Sub clearControl()


        Try

            ' The second screen is cleared first so that it does not keep showing the previous
            ' bill.
            If mytrans.blnShowSecondScreen Then

                ShowSecondScreen("CLEAR")
            End If
            txtGiftVoucherNo.Text = ""
            txtGvDiscount.Text = ""
            BlnHeldBillForSave = False
            lblQoh.BackColor = Color.Black
            SaveCount = 0
            hideallpanels()
            mConvertionTYpe = "NOTES"
            StrLastAddeddItemForPOleDisplay = ""
            lblSelectedVChIDS.Text = ""
            DGVItem.Enabled = True
            btnConvert.Font = New Font(My.Settings.FontName, My.Settings.FontSize, FontStyle.Regular)
            btnholdshow.Enabled = True
            btnQuotation.Enabled = True
            btnOrder.Enabled = True
            btnCancelledShow.Enabled = True
            btnNotesProcessing.Enabled = True
            btnNotesProcessing.Checked = True
            BtnAllShow.Enabled = True
            txtSearchVchNo.Enabled = True
            btnSave.Enabled = True
            btnCancel.Enabled = True
            btnHold.Enabled = True
            btnDelete.Enabled = True
            ' Mode 0 or below locks the voucher number and prefix, and modes 1 and 2 open them.
            ' Any other mode leaves the previous state, and fillVchNo applies the same rule again
            ' later.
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

            Hold = ""
            DGVItem.Rows.Clear()

            ' Voucher type 1005 is limited to the 365 days ending at the financial year start and
            ' defaults to the day before it. For example, a start of 01/Apr gives a default of
            ' 31/Mar of the same calendar year. Every other type runs from the year start to one
            ' day past the year end and defaults to the application date.
            If MVchTypeID = 1005 Then
                dtpVchDate.MaxDate = DCSApp.FyStartDate
                dtpVchDate.MinDate = Format(DateAdd(DateInterval.Day, -365, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.Value = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
            Else
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, 1, DCSApp.FyEndDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = DCSApp.FyStartDate
                dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            End If

            ' The offer start and end dates are copied from the voucher date, so this block must
            ' come after the date is set above.
            lblCustomerPoints.Tag = ""
            MyOfferDetails.TargetPoints = 0
            MyOfferDetails.DiscountAmount = 0
            MyOfferDetails.WhatToDoOntarget = 0
            MyOfferDetails.OfferName = ""
            MyOfferDetails.OfferStartDate = dtpVchDate.Value
            MyOfferDetails.OfferEndDate = dtpVchDate.Value
            MyOfferDetails.GiftVoucherName = ""
            MyOfferDetails.GiftWhenBillAmtGreater = 0
            MyOfferDetails.GiftVchAmt = 0
            MyOfferDetails.EligibilityBillAmount = 0
            MyOfferDetails.GiftDescription = ""
            MyOfferDetails.CustomerPoints = 0
            MyOfferDetails.MaxRedeemablePoints = 0
            MyOfferDetails.RedeemedPoints = 0


            DtpEffectiveDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            ' The search range defaults to the 30 days ending at the application date.
            dtpFromDate.Value = Format(DateAdd(DateInterval.Day, -30, DCSApp.AppDate), "dd/MMM/yyyy")
            dtptodate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")

            cmbagent.Tag = 0


            lblQoh.Text = 0
            txtpartyName.Tag = 101
            txtCashDiscount.Text = ""
            txtDiscper.Text = ""
            txtDiscAmount.Text = ""
            txtRefNo.Text = ""
            txtFree.Text = ""
            txtRoundOff.Text = 0
            txtGSTNo.Text = ""
            txtItemDiscPer.Text = ""
            txtItemName.Text = ""
            txtMobileNo.Text = ""
            txtNarration.Text = ""
            txtNetAmount.Text = ""
            txtOtherExpense.Text = ""
            txtpartyAddress.Text = ""
            txtpartyName.Text = ""
            txtpartySearch.Text = ""
            txtpartySearch.Tag = ""
            txtQty.Text = ""
            txtrate.Text = ""
            txtVchNo.Text = ""
            txtRoundOff.Text = ""
            txtVchNo.Tag = 0
            txtSerialNo.Text = ""
            lblBalance.Text = ""
            txtVchNo.Text = ""
            lblCustomerPoints.Tag = ""
            lblCustomerPoints.Text = ""
            lblSelectedVChIDS.Text = ""


            ' A negative default salesman, MOP or agent is clamped to 0 and written back into
            ' mytrans, so the correction persists for later clears.
            If mytrans.DEFSALESMANID < 0 Then
                mytrans.DEFSALESMANID = 0
            End If
            cmbStaff.SelectItem(mytrans.DEFSALESMANID)  'defaulting sales man

            If mytrans.intDEFMOPID < 0 Then
                mytrans.intDEFMOPID = 0
            End If
            ' The MOP default is used as a list position, not as an ID. A value beyond the item
            ' count raises an error, which stops the rest of the reset.
            cmbMOP.SelectedIndex = mytrans.intDEFMOPID

            cmbTaxMode.SelectItem(mytrans.intDEFTAXMODEID)

            If mytrans.intDEFAGENTID < 0 Then
                mytrans.intDEFAGENTID = 0
            End If

            cmbagent.SelectItem(mytrans.intDEFAGENTID) ' defaulting agents


            dgv.SetValue(cItemID, "NONE")

            ' Runs the agent change handler with no sender, so the commission is recalculated for
            ' the default agent just selected.
            If mytrans.blnCalcAgentCommission Then cmbagent_SelectedIndexChanged(Nothing, Nothing)

            ' Unlike the other defaults, a negative price list falls back to 1 rather than 0.
            If mytrans.intDEFPRICELISTID < 0 Then
                mytrans.intDEFPRICELISTID = 1
            End If

            cmbPriceList.SelectItem(mytrans.intDEFPRICELISTID)
            cmbBillType.SelectedIndex = 0
            ' Joins the date and the current time as unpadded hours and minutes. For example, 9:05
            ' is written as "9:5".
            dtpVchTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString

            cmbStaff.enabled = Not mytrans.BLNLOCKSALESMAN
            cmbMOP.enabled = Not mytrans.BLNLOCKMOP
            cmbTaxMode.enabled = Not mytrans.BLNLOCKTAXMODE
            cmbagent.enabled = Not (mytrans.BLNLOCKAGENT)
            cmbPriceList.enabled = Not mytrans.BLNLOCKPRICELIST
            cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
            cmbPrintScheme1.enabled = Not mytrans.BLNLOCKPRINT
            cmbPrintScheme2.SelectItem(mytrans.IntPRINTSCHID2)
            cmbPrintScheme2.enabled = Not mytrans.BLNLOCKPRINT2
            cmbPrintScheme2.Visible = False

            ' Exactly one bill discount field is editable: the amount when the option is nonzero,
            ' otherwise the percentage.
            If mytrans.BlnBillDiscAmtEntry <> 0 Then
                txtDiscAmount.enabled = True
                txtDiscper.enabled = False
            Else
                txtDiscAmount.enabled = False
                txtDiscper.enabled = True
            End If


            cmbCostCentre.SelectedIndex = 0
            cboDestCostCentre.SelectedIndex = 0

            cmbStateCode.SelectItem(DCSApp.stateID)
            DGVItem.RowCount = 0
            ' Both calls run after the item rows are cleared, so the next number is proposed and
            ' the totals reflect an empty bill.
            fillVchNo()
            CALCTOTAL(False)

            txtDeliveryNoteDetails.Text = ""
            txtOrderDetails.Text = ""
            lblSelectedVChIDS.Text = ""

            DGVBillSearch.Rows.Clear()
            dgv.SetValue(cRateinclusive, "00.00")
            dgvExtraCharges.Rows.Clear()
            txtECtax.Text = 0
            txtECtaxable.Text = 0
            txtECtotal.Text = 0
            btnLandingCost.Text = "Landing Cost"
            txtCostAllocation.Text = 0
            ' Edit mode collapses button column 1 and new entry collapses column 0. Neither branch
            ' restores the width of the other column.
            If mytrans.BlnEditMode Then
                tlpButtons.ColumnStyles(1).SizeType = SizeType.Absolute
                tlpButtons.ColumnStyles(1).Width = 0
            Else
                tlpButtons.ColumnStyles(0).SizeType = SizeType.Absolute
                tlpButtons.ColumnStyles(0).Width = 0
            End If


            Me.Enabled = True
            ' The setting picks where the cursor starts: 1 for the voucher date, 2 for party
            ' search and 3 for item search. Item search is force-enabled first, and any other
            ' value leaves focus where it is.
            If mytrans.IntdefaultFocusColumnID = 1 Then ' Cusors movement
                If dtpVchDate.Enabled = True And dtpVchDate.Visible = True Then dtpVchDate.Focus()
            ElseIf mytrans.IntdefaultFocusColumnID = 2 Then
                If txtpartySearch.Enabled = True And txtpartySearch.Visible = True Then txtpartySearch.Focus()
            ElseIf mytrans.IntdefaultFocusColumnID = 3 Then
                txtSearch.Enabled = True
                If txtSearch.Enabled = True And txtSearch.Visible = True Then txtSearch.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & "Clear control")
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing until a master table name is set. Modes 0 and 1 take the next AutoNum for this
    ''' voucher type from GetMaxID, ignoring AutoNum values of 99999999999999 and above, unless the
    ''' original invoice number is to be kept.
    ''' </summary>
    Private Sub fillVchNo()
        Try
            If StrMastertableName = "" Then Exit Sub
            If mytrans.Numberingmode <= 1 Then
                If Not mytrans.BlnPreserveOriginalInvNo Then txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID & " and AutoNum <99999999999999 ")
            End If

            If mytrans.Numberingmode <= 0 Then
                txtVchNo.Enabled = False
                txtvchnoPrefix.Enabled = False
                txtvchnoPrefix.Text = mytrans.Prefix.ToString
                txtvchnoPrefix.Datatype = TextBoxDCS.mDatatype.Numeric
            ElseIf mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
                txtvchnoPrefix.Text = mytrans.Prefix.ToString
                txtvchnoPrefix.Datatype = TextBoxDCS.mDatatype.Numeric
            ElseIf mytrans.Numberingmode = 2 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
                txtvchnoPrefix.Text = ""
                txtvchnoPrefix.Datatype = TextBoxDCS.mDatatype.AlphaNumeric
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the panel and, when shown, places it 5 pixels inside the form's right edge, just
    ''' below the button. Errors are ignored silently.
    ''' </summary>
    Private Sub btnsettings_Click(sender As Object, e As EventArgs) Handles btnsettings.Click
        Try
            PanelSettings.Visible = Not PanelSettings.Visible
            If PanelSettings.Visible Then
                PanelSettings.Width = 250
                PanelSettings.Height = Me.Height
                PanelSettings.BringToFront()
                PanelSettings.BackColor = My.Settings.MyTitlebarColor
                PanelSettings.Left = Me.Width - PanelSettings.Width - 5
                PanelSettings.Top = btnsettings.Top + btnsettings.Height
                LabelDCS26.ForeColor = Color.Black
                LabelDCS26.Font = New Font(My.Settings.FontName, 14, FontStyle.Italic)
                btnpanelSettingcClose.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                ' Row 0 is skipped. Each later row collapses to 0 height when its column-0 control
                ' is hidden, or gets 30 pixels when that control is visible. Rows with no control
                ' in column 0 keep their style.
                For I As Integer = 1 To PanelSettings.RowCount - 1
                    If PanelSettings.GetControlFromPosition(0, I) IsNot Nothing Then
                        If Not PanelSettings.GetControlFromPosition(0, I).Visible Then
                            PanelSettings.RowStyles(I).SizeType = SizeType.Absolute
                            PanelSettings.RowStyles(I).Height = 0
                        Else
                            PanelSettings.RowStyles(I).SizeType = SizeType.Absolute
                            PanelSettings.RowStyles(I).Height = 30
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Cursor = Cursors.WaitCursor
        Try
            ' An item row with a positive code Tag and a COldItem value of 0 counts as new and
            ' unsaved, and such a row blocks opening another voucher. If the check itself fails,
            ' the error is swallowed and the search goes ahead.
            If mytrans.blnDontCloseSalesWithItems Then
                Dim j As Integer
                For j = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem(CItemCode, j).Tag) > 0 And Val(DGVItem(COldItem, j).Value) = 0 Then
                        MsgBox("You are not able to change the transaction. Permission denied to search without saving new items", vbCritical)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        ' When the option is set, the filter limits results to today's invoice date on this
        ' counter. Otherwise the filter is empty.
        ShowSearch(Me, "", mytrans.MVchType, mytrans.MVchTypeID, "", IIf(mytrans.blnSearchButtonDisplayTodaysEntryOnly, " and InvDate='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "' and counterID=" & DCSApp.CounterID, ""), Nothing, Nothing)
        Cursor = Cursors.Default
    End Sub
    Private Sub txtDiscAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiscAmount.KeyDown

    End Sub
End Class
