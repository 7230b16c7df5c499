' Loads one tblVchType row into the voucher-type form for editing, and collects the checked nodes
' of a ledger tree into a comma-separated key string. Loadwindow fills both ledger trees first,
' then copies each stored column into its control. FillVirtualSearchCombos must run before the
' saved enter-key and cursor-focus values are selected, because it clears and refills those combos
' for the parent voucher type. GetallCheckedNodes walks the root nodes itself and hands every
' subtree to GetCheckedNodes. GetCheckedNodes recurses and appends to a single string passed
' ByRef.
Imports Google.Apis.Drive.v3.Data
Imports System.Drawing.Drawing2D
Imports ZensaNo.Audit_Report

Partial Public Class frmVouchertype
    Inherits Form

    ''' <summary>
    ''' Walks the tree depth first, parent before children, and returns every checked node's key as
    ''' ",k1,k2,...", always with a leading comma. It returns an empty string when nothing is
    ''' checked.
    ''' </summary>
    Private Function GetallCheckedNodes(ByVal Treeview As TreeView) As String
        Dim strRst As String
        Try
            Dim strBgNames As String = ""

            'goes on checking all nodes one by one
            For Each nde As TreeNode In Treeview.Nodes
                If nde.Checked Then
                    ' Names are upper-cased first because Replace compares case-sensitively by
                    ' default. A checked node named "key12" becomes "KEY12", then "12", and ",12"
                    ' is appended. Every "KEY" inside the name is removed, not only a leading one.
                    strBgNames = strBgNames & "," & Replace(nde.Name.ToUpper, "KEY", "")
                End If
                If nde.GetNodeCount(False) > 0 Then
                    ' Only the root level is handled here. Deeper levels go to GetCheckedNodes,
                    ' which appends into the same strBgNames through its ByRef argument.
                    GetCheckedNodes(strBgNames, nde.Nodes)
                End If
            Next
            strRst = strBgNames
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return strRst
    End Function

    ''' <summary>
    ''' Recursive helper that adds the keys of checked nodes in trNode and all of its descendants to
    ''' checkedKey. The accumulated text is the result; nothing is returned.
    ''' </summary>
    Public Function GetCheckedNodes(ByRef checkedKey As String, ByVal trNode As TreeNodeCollection)
        Try
            For Each nde As TreeNode In trNode
                If nde.Checked = True Then
                    checkedKey = checkedKey & "," & Replace(nde.Name.ToUpper, "KEY", "")
                End If
                If nde.GetNodeCount(False) > 0 Then
                    ' Recursion depth follows tree depth, so a child's key always follows its
                    ' parent's. For parent 3 with checked children 5 and 6, the order is ",3,5,6".
                    GetCheckedNodes(checkedKey, nde.Nodes)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Populates the form from the voucher type RefId when blnEditMode is true. Otherwise, or when
    ''' the select returns no row, it calls ClearControl. Any exception is shown in a message box
    ''' and stops loading at that point, leaving earlier controls already filled.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode

        Dim IsResized As Boolean = False
        Call BindWebColors()
        Try
            If MblnEditMode = True Then
                ' RefId is concatenated into the SQL as a number. The default of 0 only matters in
                ' edit mode.
                rs.Open("select *  from tblVchType where vchtypeid =" & RefId)

                Dim objTree As New Treeviewdatafil
                ' Both trees are filled from the same ordered ledger-tree query before the row is
                ' read, so the saved credit and debit group keys have nodes to mark.
                objTree.FillTree(trvAcGroupDebit, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")

                Dim objTree1 As New Treeviewdatafil
                objTree1.FillTree(trvAcGroupCredit, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")

                If Not rs.eof Then
                    ' Tag holds the numeric id. It is compared with the parent id further down.
                    txtVchType.Tag = Val(rs.fields("VchTypeID").ToString)
                    txtVchType.Text = rs.fields("VchType").ToString

                    Me.Text = "Voucher Type" & " [" & rs.fields("VchType").ToString & "] "
                    txtVchType.BackColor = ProfessionalColors.ButtonCheckedGradientBegin
                    ' Selecting the parent here comes first, because ItemData at SelectedIndex
                    ' drives the later combo fills, the grid width and the history check.
                    cboParentVchType.SelectItem(Convert.ToInt32(rs("ParentID").ToString))
                    chkTouchMode.Checked = IIf(Val(rs.fields("BlnTouchScreen")) = 0, False, True)
                    chkTouchMode.Enabled = True
                    txtVchType.Enabled = True

                    '5719 IMEI Start
                    If chkTouchMode.Checked = True Then
                        ' The touch-only settings list and the MMRP sort order show only when the
                        ' stored touch flag is on.
                        lblTouchSettings.Visible = True
                        chkLstTochSettings.Visible = True
                        lblMMRPSubwindow.Visible = True   ' 6058
                        cmbMMRPSortOrder.Visible = True  ' 6058
                    Else
                        lblTouchSettings.Visible = False
                        chkLstTochSettings.Visible = False
                        lblMMRPSubwindow.Visible = False  ' 6058
                        cmbMMRPSortOrder.Visible = False  ' 6058
                    End If

                    ' A voucher type whose own id equals its selected parent's id is a parent
                    ' type. For example, id 2 with parent 2 locks both the name and the parent
                    ' combo; id 25 with parent 2 leaves the parent combo editable.
                    If Val(txtVchType.Tag) = Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) Then  '5718 IMEI Disable cboParentVchType And txtVchType In Parent Of Module
                        txtVchType.Enabled = False
                        cboParentVchType.Enabled = False
                    Else
                        cboParentVchType.Enabled = True
                    End If
                    '5719 IMEI End

                    TgsActive.Checked = IIf(Val(rs.fields("ActiveStatus")) = 0, False, True)
                    '11263
                    If Val(rs("blnMobileVoucher")) = 1 Then
                        chkMobileVoucher.Checked = True
                    Else
                        chkMobileVoucher.Checked = False '11263.4
                    End If
                    '11263
                    If rs("NumberingCode").ToString = "" Then
                        ' An empty NumberingCode selects the first entry. Otherwise the stored
                        ' number is used directly as the index, so "2" selects the third item.
                        cboNumbering.SelectedIndex = 0
                    Else
                        cboNumbering.SelectedIndex = Convert.ToInt32(rs("NumberingCode").ToString)
                    End If
                    txtPrintCopies.Text = rs("PRintCopies") '10941 Voucher Type Setting Print Copies
                    ' The form stays hidden while the grid, combos and tabs are rebuilt.
                    ' FillVirtualSearchCombos already makes it visible again for parent types 2,
                    ' 5, 6 and 1005.
                    Me.Visible = False

                    FillDGVConfigANDcboDefaultCriteria(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))

                    ' This clears and repopulates cboenterbehavour and cboCursorFocus and selects
                    ' their first item. The stored selections below must therefore come after this
                    ' call.
                    FillVirtualSearchCombos(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))
                    TabDisplay()
                    Me.Visible = True

                    setGridWidth(Val(rs("ParentID"))) '11917---14---

                    txtCounterOpen.Text = rs.fields("CounterOpen")
                    txtCounterClosed.Text = rs.fields("CounterClosed")
                    txtCounterBilling.Text = rs.fields("CounterBilling")
                    txtSortOrder.Text = rs.fields("SortOrder")
                    txtPrefix.Text = rs.fields("Prefix")
                    Dim strCreditgroup As String = rs.fields("CreditGroupIDs").ToString
                    If Not Trim(strCreditgroup) = "" Then
                        ' The stored credit and debit group strings are handed with the tree's
                        ' nodes to SETNodeCHECK. Blank or whitespace-only values skip the call,
                        ' leaving those trees unchecked.
                        SETNodeCHECK(strCreditgroup, trvAcGroupCredit.Nodes)
                    End If

                    Dim strdebitGroup As String = rs.fields("DEBitGroupIDs").ToString
                    If Not Trim(strdebitGroup) = "" Then
                        SETNodeCHECK(strdebitGroup, trvAcGroupDebit.Nodes)
                    End If
                    ' Only the exact values "1" and "0" pick an option. Any other value leaves
                    ' both radio buttons as they were.
                    If rs("BlnBillDiscAmtEntry") = "1" Then
                        Me.optBillDiscAmtWise.Checked = True
                    ElseIf rs("BlnBillDiscAmtEntry") = "0" Then
                        Me.optBillDiscPerWise.Checked = True
                    End If
                    ' An empty stored value keeps the first item, which FillVirtualSearchCombos
                    ' already selected.
                    ' The numeric fields are joined with "" so they compare as text with "".
                    If rs("intEnterKeyBehavourMode") & "" <> "" Then
                        cboenterbehavour.SelectItem(CInt(rs("intEnterKeyBehavourMode")))
                    End If
                    If rs("intDefaultFocusColumnID") & "" <> "" Then
                        cboCursorFocus.SelectItem(CInt(rs("intDefaultFocusColumnID")))
                    End If
                    If rs("blnRateDiscount") & "" <> "" Then
                        tgsRateDiscount.Checked = IIf(Val(rs.fields("blnRateDiscount")) = 0, False, True)
                    End If
                    '09.02.2023
                    If rs("BlnBillWiseDisc") & "" <> "" Then
                        TGSBillWiseDiscount.Checked = IIf(Val(rs.fields("BlnBillWiseDisc")) = 0, False, True)
                    End If
                    '10252
                    If rs("BlnItemWisePerDisc") & "" <> "" Then
                        TgsItemWisePercentageDiscount.Checked = IIf(Val(rs.fields("BlnItemWisePerDisc")) = 0, False, True)

                    End If

                    ' The item-discount source controls follow the item-wise percentage toggle,
                    ' whether it was just loaded or kept from before.
                    If TgsItemWisePercentageDiscount.Checked = True Then
                        LblItemDiscountFrom.Visible = True
                        cmbItemDiscountFrom.Visible = True
                    Else
                        LblItemDiscountFrom.Visible = False
                        cmbItemDiscountFrom.Visible = False
                    End If
                    If rs("BlnItemWiseAmtDisc") & "" <> "" Then
                        TgsItemWiseAmountDiscount.Checked = IIf(Val(rs.fields("BlnItemWiseAmtDisc")) = 0, False, True)
                    End If
                    '10252
                    cboRoundoff.Text = cboRoundoff.Items(CInt(rs.fields("RoundoffMode")))
                    txtRoundOffBlock.Text = rs.fields("RoundoffBlock")
                    ' NegativeBalance is an index into cboNegative's items, applied only when the
                    ' combo has items. For example, 1 shows the second entry's text.
                    If (cboNegative.Items.Count > 0) Then
                        cboNegative.Text = cboNegative.Items(CInt(rs.fields("NegativeBalance")))
                    End If
                    '5784 IMEI Avoding Null While Loading 
                    If cmbItemDiscountFrom.Items.Count > 0 Then
                        ' An empty ItemDiscountFrom falls back to the first entry instead of
                        ' converting an empty value.
                        If rs("ItemDiscountFrom") & "" <> "" Then
                            cmbItemDiscountFrom.Text = cmbItemDiscountFrom.Items(CInt(rs.fields("ItemDiscountFrom")))
                        Else
                            cmbItemDiscountFrom.SelectedIndex = 0
                        End If
                    End If

                    If cboBillDiscAutoFill.Items.Count > 0 Then
                        If rs("BillDiscountFrom") & "" <> "" Then
                            cboBillDiscAutoFill.Text = cboBillDiscAutoFill.Items(Val(rs.fields("BillDiscountFrom")))
                        Else
                            cboBillDiscAutoFill.SelectedIndex = 0
                        End If
                    End If
                    '5784 IMEI Avoding Null While Loading 
                    '6058 IMEI Adding MMRPSortOrder In Touch Setting
                    If cmbMMRPSortOrder.Items.Count > 0 Then
                        If rs("MMRPSortOrder") & "" <> "" Then
                            cmbMMRPSortOrder.SelectItem(CInt(rs.fields("MMRPSortOrder")))
                        Else
                            cmbMMRPSortOrder.SelectedIndex = 0
                        End If
                    End If
                    '6058 IMEI End
                    CboMOP.Text = CboMOP.Items(Val(rs.fields("DEFMOPID")))
                    ' DEFMOPID, read through Val, is the index of the payment mode shown in
                    ' CboMOP, so 0 shows the first item.
                    TgsBlnMOP.Checked = IIf(Val(rs.fields("BLNLOCKMOP")) = 0, False, True)

                    ' DEFTAXMODEID goes through an Integer variable before SelectItem, so a value
                    ' that cannot convert raises here and ends the load in the catch.
                    Dim intTaxModeIndex As Integer = rs.fields("DEFTAXMODEID")
                    cboTaxMode.SelectItem(intTaxModeIndex)
                    ' A ShortKey that is Nothing clears the combo text. Any other value is shown
                    ' as stored.
                    If rs("ShortKey") Is Nothing = False Then
                        cboShortKey.Text = rs("ShortKey")
                    Else
                        cboShortKey.Text = ""
                    End If

                    TgsBlnTax.Checked = IIf(Val(rs.fields("BLNLOCKTAXMODE")) = 0, False, True)

                    cboAgent.SelectItem(Convert.ToInt32(rs.fields("DEFAGENTID")))
                    TgsBlnAgent.Checked = IIf(Val(rs.fields("BLNLOCKAGENT")) = 0, False, True)

                    cboPriceList.SelectItem(Convert.ToInt32(rs.fields("DEFPRICELISTID")))
                    TgsBlnPricelist.Checked = IIf(Val(rs.fields("BLNLOCKPRICELIST")) = 0, False, True)

                    cboSalesMan.SelectItem(Convert.ToInt32(rs.fields("DEFSALESMANID")))
                    TgsBlnSalesMan.Checked = IIf(Val(rs.fields("BLNLOCKSALESMAN")) = 0, False, True)

                    cboPrintScheme.SelectItem(Convert.ToInt32(rs.fields("DEFPRINTID")))
                    txtEasyKey.Text = rs("easykey")
                    ' An empty DEFPRINTID2 selects the first print scheme. Otherwise the stored id
                    ' is passed to SelectItem.
                    If rs("DEFPRINTID2") & "" = "" Then
                        cboPrintScheme2.SelectedIndex = 0
                    Else
                        cboPrintScheme2.SelectItem(Convert.ToInt32(rs.fields("DEFPRINTID2")))
                    End If
                    TgsBlnPrintScheme.Checked = IIf(Val(rs.fields("BLNLOCKPRINT")) = 0, False, True)
                    tgsPrintScheme2.Checked = IIf(Val(rs.fields("BLNLOCKPRINT2")) = 0, False, True)

                    ' This reapplies the stored touch flag, because FillVirtualSearchCombos
                    ' unchecks it for parent types 7 to 10, 20, 40, 77, 88 and 102. It does not
                    ' re-enable the checkbox for those types.
                    chkTouchMode.Checked = IIf(Val(rs.fields("BlnTouchScreen")) = 0, False, True)

                    tgsEnableCustColor.Checked = IIf(Val(rs.fields("BlnEnableCustomFormColor")) = 0, False, True)

                    ' Each color label is painted with Color.FromName of the stored name, and its
                    ' Text shows the same name, so the user sees both the swatch and the text.
                    LblShowHeaderGrid.BackColor = Color.FromName(rs.fields("gridHeaderColor"))
                    LblShowGridColor.BackColor = Color.FromName(rs.fields("gridColor"))

                    lblselectedRowColor.BackColor = Color.FromName(rs.fields("gridselectedRow"))
                    lblHeaderfontColor.BackColor = Color.FromName(rs.fields("GridHeaderFont"))
                    lblshowbackcolor.BackColor = Color.FromName(rs.fields("GridBackColor"))
                    lblAlternateCellcolor.BackColor = Color.FromName(rs.fields("GridAlternatCellColor"))
                    lblGridCellColor.BackColor = Color.FromName(rs.fields("GridCellColor"))
                    lblFontColor.BackColor = Color.FromName(rs.fields("GridFontColor"))
                    lblWindowBackColor.BackColor = Color.FromName(rs.fields("Windowbackcolor"))
                    lblContrastBackColor.BackColor = Color.FromName(rs.fields("Contrastbackcolor"))

                    LblShowHeaderGrid.Text = rs.fields("gridHeaderColor")
                    LblShowGridColor.Text = rs.fields("gridColor")

                    lblselectedRowColor.Text = rs.fields("gridselectedRow")
                    lblHeaderfontColor.Text = rs.fields("GridHeaderFont")
                    lblshowbackcolor.Text = rs.fields("GridBackColor")
                    lblAlternateCellcolor.Text = rs.fields("GridAlternatCellColor")
                    lblGridCellColor.Text = rs.fields("GridCellColor")
                    lblFontColor.Text = rs.fields("GridFontColor")
                    lblWindowBackColor.Text = rs.fields("Windowbackcolor")
                    lblContrastBackColor.Text = rs.fields("Contrastbackcolor")

                    ' Only a stored value of 1 checks this box; any other number leaves it
                    ' unchecked.
                    If Val(rs("BlnHideZeroQtyFromVirtuaSearch")) = 1 Then
                        chkHideZeroQtyFromVirtuaSearch.CheckState = CheckState.Checked
                    Else
                        chkHideZeroQtyFromVirtuaSearch.CheckState = CheckState.Unchecked
                    End If

                    lstPrimaryCostCentre.SelectItem(rs.fields("PrimaryCCIDS"), False)
                    lstSecondaryCostCentre.SelectItem(rs.fields("SecondaryCCIDS"), False)
                    LstOrderVoucherType.SelectItem(rs.fields("OrderVchTypeIDS"), False)
                    LstQuotationVoucherType.SelectItem(rs.fields("QuotationVchTypeIDS"), False)
                    LstDeliveryNote.SelectItem(rs.fields("NoteVchTypeIDS"), False)
                    Dim strColwidth As String
                    If rs("StrCalculationFields") = "" Then
                        ' An empty StrCalculationFields means no selection was saved, so every
                        ' calculation item is checked. Otherwise the stored string is passed to
                        ' SelectItem.
                        For I As Integer = 0 To chkLstCalculation.Items.Count - 1
                            chkLstCalculation.SetItemChecked(I, True)
                        Next
                    Else
                        chkLstCalculation.SelectItem(rs("StrCalculationFields"), False)
                    End If

                    'Loading checkbox items to touch settings list
                    If rs("StrTouchSetting") = "" Then
                        ' Touch settings follow the same rule: empty means all are checked.
                        For I As Integer = 0 To chkLstTochSettings.Items.Count - 1
                            chkLstTochSettings.SetItemChecked(I, True)
                        Next
                    Else
                        chkLstTochSettings.SelectItem(rs("StrTouchSetting"), False)
                    End If
                    ' The search grid configuration depends on both the parent type and the stored
                    ' SearchSQLSettings, so it is filled after the parent has been selected.
                    FillVirtuaSearchGridConfig(Val(rs("ParentID")), rs("SearchSQLSettings"))
                    txtSmartSql.Text = rs.fields("SearchSql")
                    If rs.fields("SmartSearchBehavourMode") & "" = "" Then
                        ' An empty smart-search behaviour mode is treated as mode 0.
                        cbobehavourMode.SelectItem(Convert.ToInt32(0))
                    Else
                        cbobehavourMode.SelectItem(Convert.ToInt32(rs.fields("SmartSearchBehavourMode")))
                    End If

                    If rs.fields("DefaultCriteria") & "" = "" Then
                        ' An empty DefaultCriteria shows "Anywhere".
                        cboDefaultCriteria.Text = "Anywhere"
                    Else
                        cboDefaultCriteria.Text = rs.fields("DefaultCriteria")
                    End If
                    ' For these four parent types, touch or advanced mode is locked once the
                    ' voucher type has item history.
                    Select Case cboParentVchType.ItemData(cboParentVchType.SelectedIndex) ' 5664
                        Case 2, 4, 5, 6 ' Sales, sales return, purchase, purchse return
                            Dim IntItemHistoryCount As Long = 0
                            IntItemHistoryCount = Val(mdlMain.GetTableValue("TBLITEMHISTORY", "COUNT(refid)", "WHERE VCHTYPEid=" & Val(txtVchType.Tag)))
                            ' The check is strictly greater than one. With a count of 1 the
                            ' checkbox stays enabled; with 2 or more it is disabled.
                            If IntItemHistoryCount > 1 Then
                                chkTouchMode.Enabled = False
                            End If
                    End Select  ' 5664
                    strColwidth = rs("Colwidthstr")
                    ' The stored Colwidthstr is applied after all the grid fills above, so
                    ' loadgridwidths works on the rebuilt columns.
                    loadgridwidths(strColwidth)
                Else
                    ' Edit mode with no row for RefId resets the form the same way as add mode.
                    ClearControl()
                End If
            Else
                ClearControl()
            End If

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown. The caller cannot tell whether the
            ' load finished.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the enter-key behaviour and cursor-focus choices for the given parent voucher type,
    ''' then sets the touch checkbox caption and availability.
    ''' </summary>
    Private Sub FillVirtualSearchCombos(ByVal IntPVchtypeID As Integer)
        ' Both combos are cleared outside the Try, so repeated calls never duplicate their
        ' entries.
        cboenterbehavour.Items.Clear()
        cboCursorFocus.Items.Clear()
        Try
            Select Case IntPVchtypeID
                ' The second argument numbers each entry from 1, so entry 1 is the first item.
                ' These types get the same item-entry lists as the Case Else branch.
                Case 1, 2, 3, 4, 5, 6, 14, 15, 16, 18, 88, 1005 'Adding Gst Debit and Credit Note(1005) 2968
                    cboenterbehavour.AddItem("Default<On Button Click>", 1, "", -1)
                    cboenterbehavour.AddItem("Item", 2, "", -1)
                    cboenterbehavour.AddItem("Qty", 3, "", -1)
                    cboenterbehavour.AddItem("Free", 4, "", -1)
                    cboenterbehavour.AddItem("RateDisc%", 5, "", -1)
                    cboenterbehavour.AddItem("Rate", 6, "", -1)
                    cboenterbehavour.AddItem("Disc%", 7, "", -1)
                    cboenterbehavour.AddItem("DiscAmt", 8, "", -1)
                    cboenterbehavour.SelectedIndex = 0
                    cboCursorFocus.AddItem("Date", 1, "", -1)
                    cboCursorFocus.AddItem("Party", 2, "", -1)
                    cboCursorFocus.AddItem("ItemSearch", 3, "", -1)
                    cboCursorFocus.SelectedIndex = 0
                ' Parent types 7 to 10 have no item columns, so Enter can only move to Amount, and
                ' focus can start at Date, Party, Ledger or LedgerSearch.
                Case 7, 8, 9, 10 '5134
                    cboenterbehavour.AddItem("Default<On Button Click>", 1, "", -1)
                    cboenterbehavour.AddItem("Amount", 2, "", -1)
                    cboenterbehavour.SelectedIndex = 0 '5134
                    cboCursorFocus.AddItem("Date", 1, "", -1)
                    cboCursorFocus.AddItem("Party", 2, "", -1)
                    cboCursorFocus.AddItem("Ledger", 3, "", -1)
                    cboCursorFocus.AddItem("LedgerSearch", 4, "", -1)
                    cboCursorFocus.SelectedIndex = 0 '5134
                ' Any unlisted parent type falls back to the item-entry lists.
                Case Else
                    cboenterbehavour.AddItem("Default<On Button Click>", 1, "", -1)
                    cboenterbehavour.AddItem("Item", 2, "", -1)
                    cboenterbehavour.AddItem("Qty", 3, "", -1)
                    cboenterbehavour.AddItem("Free", 4, "", -1)
                    cboenterbehavour.AddItem("RateDisc%", 5, "", -1)
                    cboenterbehavour.AddItem("Rate", 6, "", -1)
                    cboenterbehavour.AddItem("Disc%", 7, "", -1)
                    cboenterbehavour.AddItem("DiscAmt", 8, "", -1)
                    cboenterbehavour.SelectedIndex = 0
                    cboCursorFocus.AddItem("Date", 1, "", -1)
                    cboCursorFocus.AddItem("Party", 2, "", -1)
                    cboCursorFocus.AddItem("ItemSearch", 3, "", -1)
                    cboCursorFocus.SelectedIndex = 0
            End Select

            ' A second pass over the same id, independent of the first: it controls only the touch
            ' checkbox.
            Select Case IntPVchtypeID
                Case 1, 3, 4, 14, 15, 16, 18 'Purchase,Purchase Order,GRN,Sales,SalesOrder,Quotation,Challan
                    chkTouchMode.Enabled = True : chkTouchMode.Text = "Enable Touch/Advanced Mode Entry."
                ' These types get a different caption, but their enabled state is left as it was.
                ' Loadwindow's history count may disable it afterwards.
                Case 2, 1005, 5, 6
                    chkTouchMode.Text = "Enable Advanced mode Entry"
                    Me.Refresh()
                    Me.Visible = True
                Case 7, 8, 9, 10, 88, 77, 40, 20, 102
                    ' For these types the checkbox is both unchecked and disabled, so touch mode
                    ' cannot be chosen.
                    chkTouchMode.Checked = False : chkTouchMode.Enabled = False
                Case Else
                    chkTouchMode.Enabled = True
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
