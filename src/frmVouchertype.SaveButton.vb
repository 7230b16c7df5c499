' Saves the voucher-type form as one row of tblVchType, either by updating the row whose ID is in
' txtVchType.Tag (edit mode) or by inserting a new row. It checks the user's permission and the
' edition limit on new voucher types, then requires the main combos to have a selection. It builds
' the smart-search SQL from the ticked rows of DGVConfig, or takes it from txtSmartSql in advanced
' mode. It writes that SQL into the same statement as the other settings. Once that row is saved,
' it upserts one tblvchtypeGenSettings row per setting and user group from DvgGeneralSetting. It
' then refreshes the explorer and either closes the form or reloads it for the next entry.
Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Edit mode asks for the update right and a new entry asks for the new-entry right; the
        ' empty Then branch lets a permitted user continue, and anything else leaves before any
        ' control is read.
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "VoucherType", False, "") Then 'check user permission
        Else
            Exit Sub
        End If

        ' From here every failure, including the explicit Throw after the main write, lands in the
        ' Catch at the end, which restores the cursor and shows the message instead of letting the
        ' event handler fail.
        Try

' The edition check blocks only new voucher types; saving an existing one in edit mode still goes
' through.
If SoftwareFEatures.ExtraVoucherCreation=false then
            If MblnEditMode = False Then
                MsgBox("You are unable to create a new voucher in this version. Kindly upgrade", vbInformation)
                Me.Close()
                Exit Sub
            End If
        End If


        'Validation================================
        If (cboParentVchType.SelectedIndex < 0) Then
            MsgBox("Please Select Parent Vchtype", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (cboShortKey.SelectedIndex < 0) Then
        End If

        If (Me.cboNegative.SelectedIndex < 0) Then
            MsgBox("Please Select Negative", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If


        If cmbMMRPSortOrder.SelectedIndex < 0 Then
            MsgBox("Please Select MMRP SubWindow Sort Order", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If


        If (cmbItemDiscountFrom.SelectedIndex < 0) Then
            MsgBox("Please Select ItemDiscount From", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (Me.CboMOP.SelectedIndex < 0) Then
            MsgBox("Please Select MOP", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (Me.cboTaxMode.SelectedIndex < 0) Then
            MsgBox("Please Select taxMode", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (Me.cboPriceList.SelectedIndex < 0) Then
            MsgBox("Please Select pricelist", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (Me.cboSalesMan.SelectedIndex < 0) Then
            MsgBox("Please Select SalesMan", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (Me.cboPrintScheme.SelectedIndex < 0) Then
            MsgBox("Please Select printScheme", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (Me.cboPrintScheme2.SelectedIndex < 0) Then
            MsgBox("Please Select printScheme2", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        ' For this parent ID the four discount toggles are forced off before the SQL reads them,
        ' so the row is stored with 0 in all four discount columns whatever the user ticked.
        If Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) = 1005 Then
            TGSBillWiseDiscount.Checked = False
            TgsItemWisePercentageDiscount.Checked = False

            TgsItemWiseAmountDiscount.Checked = False
            tgsRateDiscount.Checked = False

        End If

        If (cboDefaultCriteria.SelectedIndex < 0) Then
            MsgBox("Please Select Default criteria", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        If (cbobehavourMode.SelectedIndex < 0) Then
            MsgBox("Please Select behaviour mode", MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Exit Sub
        End If

        ' When no return voucher type is chosen, a "None" entry is added and the first item is
        ' selected, so the ReturnVchtypeID value read in both statements has a valid index.
        If (cboReturnVchtypeID.SelectedIndex < 0) Then
            cboReturnVchtypeID.AddItem("None", 3, 3, -1)

            cboReturnVchtypeID.SelectedIndex = 0

        End If

        If Trim(txtVchType.Text.ToString()) = "" Then
            MessageBox.Show("Please Enter Voucher Name.")
            txtVchType.Focus()
            Exit Sub
        End If
        If Trim(cboParentVchType.Text.ToString()) = "" Then
            MessageBox.Show("Please Enter Parent Voucher Name.")
            cboParentVchType.Focus()
            Exit Sub
        End If
        ' The wait cursor is reset at the end or in the Catch; no Exit Sub comes between here and
        ' there.
        Me.Cursor = Cursors.WaitCursor
        Dim lngVouchertypeID As Long
        Dim strQuery As String = ""

        Dim strDrAcGroup As String = ""
        Dim strCrAcGroup As String = ""
        Dim strDefaultCriteria As String = ""
        Dim strAnywherecritiria As String = ""
        Dim strColWidthStr As String = ""

        Dim strCriteria As String = ""
        Dim strChkCriteria As String = ""
        Dim StrSearchSQlSettings As String = ""
        ' This value is computed once here and written as SearchSQLSettings by both the update and
        ' the insert.
        StrSearchSQlSettings = GetSearchSQLSettings()
Dim i As Integer
        ' The loop stops one row short because the last DGVConfig row is the "Anywhere" option,
        ' handled separately below. Each ticked row adds its column 0 name to the select list and
        ' the order list. It also adds a null-safe varchar cast to the Anywhere expression; e.g.
        ' ticking ItemCode and ItemName gives "ItemCode,ItemName" and "cast(iSNULL(ItemCode,'') As
        ' varchar(50)) + cast(iSNULL(ItemName,'') As varchar(50))".
        For i = 0 To DGVConfig.Rows.Count - 2

            If DGVConfig.Rows(i).Cells(1).Value = True Then
                If strCriteria = "" Then
                    strCriteria = DGVConfig.Rows(i).Cells(0).Value
                    strChkCriteria = DGVConfig.Rows(i).Cells(0).Value
                    strDefaultCriteria = "cast(iSNULL(" & DGVConfig.Rows(i).Cells(0).Value & ",'') As varchar(50))"
                Else
                    strCriteria = strCriteria + "," & DGVConfig.Rows(i).Cells(0).Value
                    strChkCriteria = strChkCriteria + "," & DGVConfig.Rows(i).Cells(0).Value
                    strDefaultCriteria = strDefaultCriteria + " + cast(iSNULL(" & DGVConfig.Rows(i).Cells(0).Value & ",'') As varchar(50))"
                End If
            End If
        Next
        ' Ticking the last row adds an Anywhere column. With no other column ticked it uses a
        ' fixed concatenation of the item fields; otherwise it concatenates only the ticked
        ' columns. In both cases the Anywhere column is not added to the order list.
        If DGVConfig.Rows(DGVConfig.Rows.Count - 1).Cells(1).Value = True Then
            If strCriteria = "" Then
                strCriteria = "(ItemCode + " & _
                "      ItemName + " & _
                "     BatchUnique + " & _
                "      ItemCodeUniCode + " & _
                "      ItemNameUniCode	  +cast(PLUNo As varchar(50)) 	  + cast(Unit As varchar(50))  " & _
                "    + cast(MRP As Varchar(50))  " & _
                "     + cast(Rack As varchar(50))  " & _
                "    + cast(SerialNo2 As varchar(50))  " & _
                "    + cast(SerialNo3 As varchar(50))" & _
                "    + cast(ExpiryDate As varchar(50))" & _
                "    + cast(Qty As varchar(50)) " & _
                "     + cast(Crate As varchar(20))" & _
                "       + cast( Prate As varchar(50))) As Anywhere"

            Else
                strCriteria = strCriteria + ", (" & strDefaultCriteria & ") As Anywhere"
            End If
        End If

Dim intRowCounts as integer
intRowCounts=DGVConfig.Rows.Count - 1
        ' Parent types 7 to 10 search ledgers and return LedgerId. Every other parent searches
        ' items and returns ItemId and itemStockID. The key columns are appended to the ORDER BY
        ' so rows with equal search text keep a fixed order.
        Select Case Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))
            Case 7, 8, 9, 10
                strChkCriteria = strChkCriteria + If(strChkCriteria = "", "", ",") + "LedgerId"
                If strCriteria <> "" Then
                    strQuery = "Select " & strCriteria & ",LedgerId from  VwLedgerBalance  order by " & strChkCriteria
                Else
                    ' With no column ticked, the default-criteria combo decides the single search
                    ' column.
                    If cboDefaultCriteria.Text = "Anywhere" Then
                        strQuery = "Select " & strDefaultCriteria & " As Anywhere,LedgerId from  VwLedgerBalance  order by " & strChkCriteria
                    Else

                        strQuery = "Select " & Trim(cboDefaultCriteria.Text) & ",LedgerId from  VwLedgerBalance  order by " & strChkCriteria


                    End If
                End If
            Case Else

                strChkCriteria = strChkCriteria + If(strChkCriteria = "", "", ",") + "ItemId,itemStockID"
                If strCriteria <> "" Then
                    strQuery = "Select " & strCriteria & ",ItemId,itemStockID from  vwsmartSearch order by " & strChkCriteria
                Else
                    If cboDefaultCriteria.Text = "Anywhere" Then
                        strQuery = "Select " & strDefaultCriteria & " As Anywhere,ItemId,itemStockID from  vwsmartSearch order by " & strChkCriteria
                    Else

                        strQuery = "Select " & Trim(cboDefaultCriteria.Text) & ",ItemId,itemStockID from  vwsmartSearch order by " & strChkCriteria


                    End If
                End If
        End Select

        Dim k As Integer
        ' The width cells of every DgvColWidth row are joined with ";", e.g. 150, 200 and 80
        ' become "150;200;80"; loadgridwidths splits this same string back into the grid.
        For k = 0 To DgvColWidth.Rows.Count - 1
            If k = 0 Then
                strColWidthStr = DgvColWidth.Rows(k).Cells(1).Value
            Else
                strColWidthStr = strColWidthStr + ";" & DgvColWidth.Rows(k).Cells(1).Value
            End If

        Next

        ' In advanced mode the typed SQL replaces everything generated above, yet the ticked
        ' columns still fed nothing else.
        If chkAdvanceSmart.Checked = True Then
            strQuery = txtSmartSql.Text
        End If
        ' Quotes are doubled because the search SQL and width string are embedded as quoted
        ' literals in the statement below; e.g. ",''" inside the SQL is stored as ",''''" in the
        ' literal and comes back as ",''".
        strQuery = Replace(Trim(strQuery), "'", "''")
        strColWidthStr = Replace(strColWidthStr, "'", "''")

        '*****************Get all checked Acgroups from TrVaccgroupdebit and from trv debit update to the table*****************
        strDrAcGroup = GetallCheckedNodes(trvAcGroupDebit)

        '*******************CheckCredit account**************************
        strCrAcGroup = GetallCheckedNodes(trvAcGroupCredit)
        ' A leading comma from the checked-node lists is removed so the stored group ID lists
        ' start with an ID.
        If Mid(Trim(strDrAcGroup), 1, 1) = "," Then
            strDrAcGroup = Mid(strDrAcGroup, 2)
        End If
        If Mid(Trim(strCrAcGroup), 1, 1) = "," Then
            strCrAcGroup = Mid(strCrAcGroup, 2)
        End If
        ' BlnBillDiscAmtEntry is stored as 1 only when bill discount is entered as an amount.
        Dim lngBillDiscAmtEntry As Integer
        If optBillDiscAmtWise.Checked = True Then
            lngBillDiscAmtEntry = 1
        Else
            lngBillDiscAmtEntry = 0
        End If
        ' Without item-wise percentage discount, ItemDiscountFrom is reset to "None" so the index
        ' written below reflects that.
        If TgsItemWisePercentageDiscount.Checked = False Then
            cmbItemDiscountFrom.SelectedItem = "None"
        End If

        If MblnEditMode Then

            lngVouchertypeID = Val(txtVchType.Tag)
            ' Trim(strQuery) on the right-hand side still holds the search SQL, because the whole
            ' expression is evaluated before strQuery is overwritten with the UPDATE text. The
            ' order of the two uses on this line must be kept. Colours are stored by Color.Name,
            ' and combos are stored partly by SelectedIndex and partly by ItemData, so reordering
            ' some combos' items changes what the stored numbers mean.
            strQuery = "Update tblVchType Set VchType='" & Trim(Replace(txtVchType.Text, "'", "''")) & "',ParentID=" & Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) & _
            ",ActiveStatus=" & IIf(TgsActive.Checked = False, 0, 1) & _
            ",SortOrder=" & Val(txtSortOrder.Text) & _
            ",ShortKey='" & Replace(cboShortKey.Text, "'", "''") & _
            "',numberingCode=" & cboNumbering.SelectedIndex & _
            ",Prefix='" & Replace(txtPrefix.Text.ToString().Trim(), "'", "''") & _
            "',Sufix='" & Replace("", "'", "''") & _
            "',DebitGroupIDs='" & strDrAcGroup & _
            "',CreditGroupIDs='" & strCrAcGroup & "', " & _
              "ItemClassIDS='" & LstItemClass.GetCheckedItemdata() & "'," & _
            "BlnBillWiseDisc=" & IIf(TGSBillWiseDiscount.Checked = True, 1, 0) & _
            ",BlnItemWisePerDisc=" & IIf(TgsItemWisePercentageDiscount.Checked = True, 1, 0) & _
            ",BlnItemWiseAmtDisc=" & IIf(TgsItemWiseAmountDiscount.Checked = True, 1, 0) & _
              " ,MMRPSortOrder=" & cmbMMRPSortOrder.SelectedIndex & _
            ",NegativeBalance=" & cboNegative.SelectedIndex & "," & _
            "RoundOffBlock=" & Val(txtRoundOffBlock.Text) & "," & _
            "RoundOffMode=" & Val(cboRoundoff.SelectedIndex) & _
                ",ItemClassIDS2='" & LstItemClass2.GetCheckedItemdata() & "'," & _
                 "SecondaryCCIDS='" & lstSecondaryCostCentre.GetCheckedItemdata() & "'," & _
                  "PrimaryCCIDS='" & lstPrimaryCostCentre.GetCheckedItemdata() & "', DEFMOPID=" & CboMOP.SelectedIndex & ", BLNLOCKMOP=" & IIf(TgsBlnMOP.Checked = False, 0, 1) & ", " & _
                  "DEFTAXMODEID=" & cboTaxMode.ItemData(cboTaxMode.SelectedIndex) & ",BLNLOCKTAXMODE=" & IIf(TgsBlnTax.Checked = False, 0, 1) & ",DEFAGENTID=" & cboAgent.ItemData(cboAgent.SelectedIndex) & ",BLNLOCKAGENT=" & IIf(TgsBlnAgent.Checked = False, 0, 1) & ",DEFPRICELISTID=" & cboPriceList.ItemData(cboPriceList.SelectedIndex) & ",BLNLOCKPRICELIST=" & IIf(TgsBlnPricelist.Checked = False, 0, 1) & ",DEFSALESMANID=" & cboSalesMan.ItemData(cboSalesMan.SelectedIndex) & ",BLNLOCKSALESMAN=" & IIf(TgsBlnSalesMan.Checked = False, 0, 1) & ",DEFPRINTID=" & cboPrintScheme.ItemData(cboPrintScheme.SelectedIndex) & ", DEFPRINTID2=" & cboPrintScheme2.ItemData(cboPrintScheme2.SelectedIndex) & ",BLNLOCKPRINT=" & IIf(TgsBlnPrintScheme.Checked = False, 0, 1) & ",BLNLOCKPRINT2=" & IIf(tgsPrintScheme2.Checked = False, 0, 1) & "," & _
                  "ColwidthStr='" & strColWidthStr & "',gridHeaderColor='" & LblShowHeaderGrid.BackColor.Name.ToString() & "',gridColor='" & LblShowGridColor.BackColor.Name.ToString() & "',gridselectedRow='" & lblselectedRowColor.BackColor.Name.ToString() & "',GridHeaderFont='" & lblHeaderfontColor.BackColor.Name.ToString() & "',GridBackColor='" & lblshowbackcolor.BackColor.Name.ToString() & "',GridAlternatCellColor='" & lblAlternateCellcolor.BackColor.Name.ToString() & "',GridCellColor='" & lblGridCellColor.BackColor.Name.ToString() & "',GridFontColor='" & lblFontColor.BackColor.Name.ToString() & "' ,DefaultGodownID=" & 0 & " ," & _
                 "blnMobileVoucher=" & IIf(chkMobileVoucher.Checked = True, 1, 0) & ",DefaultCriteria = '" & Replace(cboDefaultCriteria.Text, "'", "''") & "',SearchSQLSettings= '" & StrSearchSQlSettings & "',SearchSql='" & Trim(strQuery) & "' , SmartSearchBehavourMode = " & cbobehavourMode.ItemData(cbobehavourMode.SelectedIndex) & ",BlnBillDiscAmtEntry=" & lngBillDiscAmtEntry & ",easykey='" & Replace(txtEasyKey.Text, "'", "''") & "',intEnterKeyBehavourMode=" & Val(cboenterbehavour.ItemData(cboenterbehavour.SelectedIndex)) & ",blnRateDiscount=" & IIf(tgsRateDiscount.Checked = True, 1, 0) & ",intDefaultFocusColumnID=" & Val(cboCursorFocus.ItemData(cboCursorFocus.SelectedIndex)) & ",BlnTouchScreen=" & IIf(chkTouchMode.Checked = True, 1, 0) & ",StrTouchSetting='" & chkLstTochSettings.GetCheckedItemdata & "',StrCalculationFields='" & chkLstCalculation.GetCheckedItemdata & "',CRateCalMethod=" & 0 & ",ItemDiscountFrom=" & cmbItemDiscountFrom.SelectedIndex & " , OrderVchTypeIds ='" & LstOrderVoucherType.GetCheckedItemdata() & "', NoteVchTypeIds ='" & LstDeliveryNote.GetCheckedItemdata() & "', QuotationVchTypeIds ='" & LstQuotationVoucherType.GetCheckedItemdata() & "',BillDiscountFrom=" & cboBillDiscAutoFill.SelectedIndex & " , WindowBackColor ='" & lblWindowBackColor.BackColor.Name.ToString() & "' , ContrastBackColor = '" & lblContrastBackColor.BackColor.Name.ToString() & "',PrintCopies=" & Val(txtPrintCopies.Text) & " , UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & _
                        "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "',ReturnVchtypeID=" & Val(cboReturnVchtypeID.ItemData(cboReturnVchtypeID.SelectedIndex)) & ", BlnEnableCustomFormColor = " & IIf(tgsEnableCustColor.Checked = True, 1, 0) & ",AdvancedSearchSQLEnabled = " & Val(chkAdvanceSmart.Checked) & ",BlnHideZeroQtyFromVirtuaSearch=" & IIf(chkHideZeroQtyFromVirtuaSearch.CheckState = CheckState.Checked, 1, 0) & _
                       ", CounterOpen='" & Replace(txtCounterOpen.Text.ToString().Trim(), "'", "''") & _
                       "',CounterClosed='" & Replace(txtCounterClosed.Text.ToString().Trim(), "'", "''") & _
                       "',CounterBilling='" & Replace(txtCounterBilling.Text.ToString().Trim(), "'", "''") & "'" & _
                        " " & _
                        "  Where VchTypeID = " & lngVouchertypeID
            ' The voucher type ID in the WHERE clause comes from txtVchType.Tag, so that Tag must
            ' hold the row's ID before an edit is saved.
            cn.Execute(strQuery)
        
        else

            ' The new ID is raised to at least 50 and never taken as 1005; e.g. a GetMaxID result
            ' of 12 becomes 50, and 1005 becomes 1006.
            lngVouchertypeID = GetMaxID("tblVchType", "VchTypeID", "")

            If lngVouchertypeID < 50 Then
                lngVouchertypeID = 50
            End If
            If lngVouchertypeID = 1005 Then
                lngVouchertypeID = 1006

            End If

            If lngVouchertypeID = 0 Then
                lngVouchertypeID = GetMaxID("tblVchType", "VchTypeID", "")
                MblnEditMode = False
            End If

            ' The column list and the values list are positional and must be changed together. For
            ' example, BLNLOCKPRINT2 sits after ItemDiscountFrom in both lists, not beside
            ' BLNLOCKPRINT.
            strQuery = " insert into tblVchType(VchTypeID,ReturnVchtypeID,VchType,ParentID,ActiveStatus,SortOrder,ShortKey,EasyKey,numberingCode,Prefix,Sufix,DebitGroupIDs," & _
             "CreditGroupIDs, ItemClassIDS,BlnBillWiseDisc,BlnItemWisePerDisc,BlnItemWiseAmtDisc,NegativeBalance,RoundOffBlock, " & _
             "RoundOffMode , ItemClassIDS2, SecondaryCCIDS, PrimaryCCIDS, DEFMOPID, BLNLOCKMOP,DEFTAXMODEID,BLNLOCKTAXMODE,DEFAGENTID," & _
               "BLNLOCKAGENT,DEFPRICELISTID,BLNLOCKPRICELIST,DEFSALESMANID,BLNLOCKSALESMAN,DEFPRINTID, DEFPRINTID2,BLNLOCKPRINT," & _
               "colwidthStr                                     ,GridColor,DefaultGodownID,gridHeaderColor,gridselectedRow,GridHeaderFont," & _
               "GridBackColor,GridAlternatCellColor,GridCellColor,GridFontColor,DefaultCriteria ," & _
               "SearchSQLSettings ,SearchSql,SmartSearchBehavourMode ,BlnBillDiscAmtEntry," & _
               "intEnterKeyBehavourMode,blnRateDiscount,intDefaultFocusColumnID,BlnTouchScreen,StrTouchSetting,StrCalculationFields," & _
               "CRateCalMethod,MMRPSortOrder,ItemDiscountFrom," & _
               "BLNLOCKPRINT2,OrderVchTypeIds,NoteVchTypeIds,QuotationVchTypeIds,BillDiscountFrom,Windowbackcolor,contrastbackcolor," & _
               "printcopies,UserID,SystemName,LastUpdateDate,LastUpdateTime,BlnEnableCustomFormColor,blnMobileVoucher," & _
               "AdvancedSearchSQLEnabled,BlnHideZeroQtyFromVirtuaSearch,CounterOpen,CounterClosed,CounterBilling) " & _
               "values (" & lngVouchertypeID & "," & Val(cboReturnVchtypeID.ItemData(cboReturnVchtypeID.SelectedIndex)) & ",'" & Trim(Replace(txtVchType.Text, "'", "''")) & "'," & Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) & " ," & _
IIf(TgsActive.Checked = False, 0, 1) & "," & Val(txtSortOrder.Text) & ",'" & Replace(cboShortKey.Text, "'", "''") & "','" & Replace(txtEasyKey.Text, "'", "''") & "'," & cboNumbering.SelectedIndex & ",'" & Replace(txtPrefix.Text.ToString().Trim(), "'", "''") & "','" & Replace("", "'", "''") & "','" & strDrAcGroup & "','" & strCrAcGroup & "','" & LstItemClass.GetCheckedItemdata() & "'," & _
 IIf(TGSBillWiseDiscount.Checked = True, 1, 0) & "," & _
IIf(TgsItemWisePercentageDiscount.Checked = True, 1, 0) & " ," & IIf(TgsItemWiseAmountDiscount.Checked = True, 1, 0) & "," & cboNegative.SelectedIndex & "," & Val(txtRoundOffBlock.Text) & "," & Val(cboRoundoff.SelectedIndex) & ",'" & LstItemClass2.GetCheckedItemdata() & "','" & lstSecondaryCostCentre.GetCheckedItemdata() & "','" & lstPrimaryCostCentre.GetCheckedItemdata() & "'," & CboMOP.SelectedIndex & "," & IIf(TgsBlnMOP.Checked = False, 0, 1) & "," & cboTaxMode.ItemData(cboTaxMode.SelectedIndex) & "," & IIf(TgsBlnTax.Checked = False, 0, 1) & "," & cboAgent.ItemData(cboAgent.SelectedIndex) & "," & IIf(TgsBlnAgent.Checked = False, 0, 1) & "," & cboPriceList.ItemData(cboPriceList.SelectedIndex) & "," & IIf(TgsBlnPricelist.Checked = False, 0, 1) & "," & cboSalesMan.ItemData(cboSalesMan.SelectedIndex) & "," & IIf(TgsBlnSalesMan.Checked = False, 0, 1) & "," & cboPrintScheme.ItemData(cboPrintScheme.SelectedIndex) & "," & cboPrintScheme2.ItemData(cboPrintScheme2.SelectedIndex) & "," & IIf(TgsBlnPrintScheme.Checked = False, 0, 1) & ",'" & strColWidthStr & "','" & LblShowGridColor.BackColor.Name.ToString() & "'," & 0 & ",'" & LblShowHeaderGrid.BackColor.Name.ToString() & "','" & lblselectedRowColor.BackColor.Name.ToString() & "','" & lblHeaderfontColor.BackColor.Name.ToString() & "','" & lblshowbackcolor.BackColor.Name.ToString() & "','" & lblAlternateCellcolor.BackColor.Name.ToString() & "','" & lblGridCellColor.BackColor.Name.ToString() & "','" & lblFontColor.BackColor.Name.ToString() & "','" & Replace(cboDefaultCriteria.Text, "'", "''") & "','" & StrSearchSQlSettings & "','" & Trim(strQuery) & "'," & cbobehavourMode.ItemData(cbobehavourMode.SelectedIndex) & "," & lngBillDiscAmtEntry & "," & Val(cboenterbehavour.ItemData(cboenterbehavour.SelectedIndex)) & "," & IIf(tgsRateDiscount.Checked = True, 1, 0) & "," & Val(cboCursorFocus.ItemData(cboCursorFocus.SelectedIndex)) & "," & IIf(chkTouchMode.Checked = True, 1, 0) & ",'" & chkLstTochSettings.GetCheckedItemdata & "','" & chkLstCalculation.GetCheckedItemdata & "'," & 0 & "," & cmbMMRPSortOrder.SelectedIndex & "," & cmbItemDiscountFrom.SelectedIndex & "," & IIf(tgsPrintScheme2.Checked = False, 0, 1) & ",'" & LstOrderVoucherType.GetCheckedItemdata() & "','" & LstDeliveryNote.GetCheckedItemdata() & "','" & LstQuotationVoucherType.GetCheckedItemdata() & "'," & cboBillDiscAutoFill.SelectedIndex & ",'" & lblWindowBackColor.BackColor.Name.ToString() & "','" & lblContrastBackColor.BackColor.Name.ToString() & "'," & Val(txtPrintCopies.Text) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "'," & IIf(tgsEnableCustColor.Checked = True, 1, 0) & "," & IIf(chkMobileVoucher.Checked = True, 1, 0) & "," & Val(chkAdvanceSmart.Checked) & "," & IIf(chkHideZeroQtyFromVirtuaSearch.CheckState = CheckState.Checked, 1, 0) & ",'" & Replace(txtCounterOpen.Text.ToString().Trim(), "'", "''") & "','" & Replace(txtCounterClosed.Text.ToString().Trim(), "'", "''") & "','" & Replace(txtCounterBilling.Text.ToString().Trim(), "'", "''") & "')"

            cn.Execute(strQuery)
        End If

        ' When the connection reports no record for the last statement, the message is shown and
        ' the Throw jumps to the Catch. The general settings are then not saved, and the form
        ' neither closes nor reloads.
        If cn.RecordCount = 0 Then
            MsgBox("Unable to update to  Database tables" & cn.Exception)
            Throw New Exception("Unable to update to  Database tables")
        End If
        Dim intRow As Integer
        Dim intCol As Integer
        Dim UserGroupID As Integer
        Dim CheckValue As Boolean
        Dim CheckValue1 As Integer

        ' Rows of DvgGeneralSetting are settings, with the name in column 0 and the description in
        ' column 1. Columns from index 2 are user groups, each carrying its group ID in its Tag,
        ' so each ticked or cleared cell becomes one flag.
        For intRow = 0 To DvgGeneralSetting.RowCount - 1
            For intCol = 2 To DvgGeneralSetting.ColumnCount - 1
                UserGroupID = DvgGeneralSetting.Columns(intCol).Tag.ToString
                CheckValue = DvgGeneralSetting.Item(intCol, intRow).Value
                If CheckValue = True Then
                    CheckValue1 = 1
                Else
                    CheckValue1 = 0
                End If

                ' The current user's own group column is coloured so it stands out the next time
                ' the grid is drawn.
                If Val(DCSApp.strusergroupid) = UserGroupID Then
                    DvgGeneralSetting.Columns(intCol).DefaultCellStyle.ForeColor = Color.Coral
                End If

                ' The lookup key is voucher type, group and setting name. The group ID goes into
                ' the UserID column, while UserID1 records the user who saved, so an existing row
                ' is updated in place rather than duplicated.
                rs.Open("select * from tblvchtypeGenSettings where VchTypeID=" & lngVouchertypeID & " and UserID=" & UserGroupID & " and SettingsName='" & Replace(DvgGeneralSetting.Item(0, intRow).Value.ToString, "'", "''") & "' ")

                If rs.eof() Then
                    rs.Execute("INSERT INTO tblvchtypeGenSettings ([VchTypeID],[SettingsName],[SettingsDescription],[BlnEnabled],[UserID],UserID1,SystemName,LastUpdateDate,LastUpdateTime) VALUES(" & lngVouchertypeID & ",'" & Replace(DvgGeneralSetting.Item(0, intRow).Value.ToString, "'", "''") & "', '" & Replace(DvgGeneralSetting.Item(1, intRow).Value.ToString, "'", "''") & "'," & CheckValue1 & "," & UserGroupID & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')")
                Else
                    rs.Execute("update tblvchtypeGenSettings set blnEnabled=" & CheckValue1 & ", UserID1  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' where vchtypeID=" & lngVouchertypeID & " and UserID=" & UserGroupID & " and SettingsName='" & Replace(DvgGeneralSetting.Item(0, intRow).Value.ToString, "'", "''") & "'")
                End If

            Next
        Next
        ' The explorer is rebuilt so a renamed or new voucher type shows without reopening it.
        frmExplorer.InitExplorer()
        Me.Cursor = Cursors.Default

        ' After an edit the form closes. After a new entry, Loadwindow(False, 0) clears it for the
        ' next voucher type.
        If MblnEditMode = True Then
            Me.Close()
        Else
            Loadwindow(False, 0)
        End If

        Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
