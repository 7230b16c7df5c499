' Sets up the voucher type form: it fills its lists, trees and combos, then resets every control
' to the defaults for a new entry. The Load handler fills the account trees, cost centres and
' combos from database queries, adds fixed choices, and ends by calling LoadInitializeCom, which
' clears and rebuilds the fixed lists. ClearControl picks index 0 in many of these combos, so it
' relies on them being filled first; most of those picks are skipped when a combo is empty. F5
' anywhere on the form runs the save handler.
Imports System.ComponentModel

Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the form for a new voucher type. Combos get their first entry, toggles get fixed
    ''' defaults, and the sort order is read from tblVchType. Index 0 in cboBillDiscAutoFill and
    ''' cbobehavourMode is set without a count check, so an empty list throws at once; the Catch
    ''' then shows the message, and none of the later resets run.
    ''' </summary>
    Private Sub ClearControl()
        Try
            cboBillDiscAutoFill.SelectedIndex = 0
            ' TabIndex is only the control's tab order. The page shown is reset separately near
            ' the end of this method.
            tabVchTYpe.TabIndex = 0
            txtVchType.Tag = 0
            txtVchType.Text = ""
            cboParentVchType.Text = ""
            TgsActive.Checked = True

            If cboNumbering.Items.Count > 0 Then
                cboNumbering.SelectedIndex = 0
            End If

            txtSortOrder.Text = ""
            txtCounterOpen.Text = "Counter Open Ready to Bill"
            txtCounterClosed.Text = "Counter Closed "
            txtCounterBilling.Text = "HI, Welcome Back Dear . Here is your Invoice summary"
            txtPrefix.Text = ""
            cbobehavourMode.SelectedIndex = 0

            cboDefaultCriteria.Text = "Anywhere"


            ' One feature flag controls the terminal device, weighing machine and pole display
            ' buttons together.
            btnTErminalDevice.Visible = SoftwareFEatures.WeighingMachineDeviceIn
            btnWeighingMachine.Visible = SoftwareFEatures.WeighingMachineDeviceIn
            btnPOleDisplay.Visible = SoftwareFEatures.WeighingMachineDeviceIn

            LstItemClass.ClearSelected()
            LstItemClass2.ClearSelected()

            ' Every calculation and touch-setting entry starts checked, so a new voucher type
            ' shows all totals and all touch options until the user clears some.
            For i As Integer = 0 To chkLstCalculation.Items.Count - 1
                chkLstCalculation.SetItemChecked(i, True)
            Next
            For i As Integer = 0 To chkLstTochSettings.Items.Count - 1
                chkLstTochSettings.SetItemChecked(i, True)

            Next

            If cboenterbehavour.Items.Count > 0 Then
                cboenterbehavour.SelectedIndex = 0
            End If
            If cboCursorFocus.Items.Count > 0 Then
                cboCursorFocus.SelectedIndex = 0
            End If

            ' The bill discount option and all four discount toggles get fixed defaults here. The
            ' combo resets that follow each check the item count first, so an empty combo is
            ' skipped instead of throwing.
            optBillDiscPerWise.Checked = True
            tgsRateDiscount.Checked = False
            TGSBillWiseDiscount.Checked = False
            TgsItemWisePercentageDiscount.Checked = False
            TgsItemWiseAmountDiscount.Checked = False
            If cboRoundoff.Items.Count > 0 Then
                cboRoundoff.SelectedIndex = 0
            End If
            txtRoundOffBlock.Text = ""
            If cboNegative.Items.Count > 0 Then
                cboNegative.SelectedIndex = 0
            End If
            If cmbMMRPSortOrder.Items.Count > 0 Then
                cmbMMRPSortOrder.SelectedIndex = 0
            End If
            If cmbItemDiscountFrom.Items.Count > 0 Then
                cmbItemDiscountFrom.SelectedIndex = 0
            End If
            If CboMOP.Items.Count > 0 Then
                CboMOP.SelectedIndex = 0
            End If
            TgsBlnMOP.Checked = False
            If cboTaxMode.Items.Count > 0 Then
                cboTaxMode.SelectedIndex = 0
            End If
            TgsBlnTax.Checked = False
            If cboAgent.Items.Count > 0 Then
                cboAgent.SelectedIndex = 0
            End If
            TgsBlnAgent.Checked = False
            If cboPriceList.Items.Count > 0 Then
                cboPriceList.SelectedIndex = 0
            End If
            TgsBlnPricelist.Checked = False

            If cboSalesMan.Items.Count > 0 Then
                cboSalesMan.SelectedIndex = 0
            End If
            TgsBlnSalesMan.Checked = False
            If cboPrintScheme.Items.Count > 0 Then
                cboPrintScheme.SelectedIndex = 0
            End If
            If cboPrintScheme2.Items.Count > 0 Then
                cboPrintScheme2.SelectedIndex = 0
            End If
            TgsBlnPrintScheme.Checked = False
            tgsPrintScheme2.Checked = False
            ' MAX(SortOrder+1) gives one more than the highest existing sort order. For example,
            ' stored values 1 to 5 give 6, which is proposed as the new entry's position.
            rs.Open("select max(SortOrder+1) as SortOrder  from tblVchType")
            If Not rs.eof() Then
                txtSortOrder.Text = rs("SortOrder")
            End If

            ' The parent selection is cleared after the defaults above, so a new voucher type
            ' starts with no parent chosen.
            If cboParentVchType.Items.Count > 0 Then
                cboParentVchType.SelectedIndex = -1
            End If
            TgsActive.Checked = True

            ' The touch settings list and the MMRP sort combo, with their labels, are shown only
            ' while touch mode is checked. This keeps their visibility in step with that checkbox
            ' after every reset.
            If chkTouchMode.Checked Then
                lblTouchSettings.Visible = True
                chkLstTochSettings.Visible = True
                lblMMRPSubwindow.Visible = True
                cmbMMRPSortOrder.Visible = True
            Else
                lblTouchSettings.Visible = False
                chkLstTochSettings.Visible = False
                lblMMRPSubwindow.Visible = False
                cmbMMRPSortOrder.Visible = False
            End If

            ' When a parent is selected, the ItemData of that entry is passed to
            ' FillVirtuaSearchGridConfig, so the search grid config follows the selected parent.
            If cboParentVchType.SelectedIndex >= 0 Then
                FillVirtuaSearchGridConfig(cboParentVchType.ItemData(cboParentVchType.SelectedIndex), "")
            End If

            ' Show the first tab page and put the cursor in the name box, ready for a new entry.
            tabVchTYpe.SelectedTab = tabVchTYpe.TabPages(0)
            txtVchType.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' A form-level KeyDown gets keys typed into child controls only when KeyPreview is on. F5
    ''' calls the save handler directly, with the form as sender.
    ''' </summary>
    Private Sub frmVouchertype_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            btnSave_Click(Me, e)
        End If
    End Sub


    ''' <summary>
    ''' Runs once when the form opens. It translates the captions, fills the data-driven controls,
    ''' adds fixed entries, and finally calls LoadInitializeCom, which replaces some of what was
    ''' added here. Any failure after the language step stops the rest of the setup and is shown in
    ''' a message box.
    ''' </summary>
    Private Sub frmVouchertype_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fld As String
        Try

            Dim l_Mylanguage As New mylanguage
            ' The language step has its own Try, so a translation error shows a message but the
            ' form still loads.
            Try
                l_Mylanguage.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            tabVchTYpe.HideTabs = True
            Dim prs As New sqlControl
            Dim tree As New mdlMain.Treeviewdatafil
            ' Both trees are filled by the same query, ordered by CH1 through CH7, so the debit
            ' and credit trees show the same hierarchy.
            tree.FillTree(trvAcGroupDebit, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
            Dim trs As New mdlMain.Treeviewdatafil
            trs.FillTree(trvAcGroupCredit, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")

            loadcontrol(lstPrimaryCostCentre, "Select CCID,CCName from tblCostCentre order by CCName ", False, False, True, False)
            loadcontrol(lstSecondaryCostCentre, "Select  CCID,CCName from tblCostCentre order by CCName ", False, False, True, False)

            flpSettings.BackColor = My.Settings.MyContrastColor

            ' The date pickers start 48 months either side of the application date, which is four
            ' years back and four years ahead.
            dtpfrom.Value = DCSApp.AppDate.AddMonths(-48)
            dtpto.Value = DCSApp.AppDate.AddMonths(48)
            FillDGVConfigANDcboDefaultCriteria(1)
            FillVirtualSearchCombos(1)
            DGVConfig.RowHeadersVisible = True
            DGVConfig.EnableHeadersVisualStyles = True
            LblShowGridColor.BackColor = Color.FromArgb(162, 212, 180)
            lblselectedRowColor.BackColor = Color.FromArgb(253, 111, 81)
            LblShowHeaderGrid.BackColor = Color.FromArgb(38, 64, 81)
            lblHeaderfontColor.BackColor = Color.WhiteSmoke
            lblshowbackcolor.BackColor = My.Settings.MyBGColor
            lblAlternateCellcolor.BackColor = Color.FromArgb(237, 241, 208)
            lblGridCellColor.BackColor = Color.FromArgb(253, 111, 81)
            lblFontColor.BackColor = Color.Black
            ' Adds 46 shortcut choices: Ctrl with each of the 26 letters, then Ctrl+F1 to F10 and
            ' Alt+F1 to F10.
            cboShortKey.AddItem("Ctrl+A", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+B", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+C", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+D", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+E", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+G", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+H", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+I", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+J", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+K", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+L", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+M", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+N", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+O", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+P", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+Q", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+R", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+S", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+T", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+U", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+V", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+W", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+X", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+Y", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+Z", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F1", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F2", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F3", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F4", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F5", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F6", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F7", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F8", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F9", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F10", 0, 0, -1)
            cboShortKey.AddItem("Alt+F1", 0, 0, -1)
            cboShortKey.AddItem("Alt+F2", 0, 0, -1)
            cboShortKey.AddItem("Alt+F3", 0, 0, -1)
            cboShortKey.AddItem("Alt+F4", 0, 0, -1)
            cboShortKey.AddItem("Alt+F5", 0, 0, -1)
            cboShortKey.AddItem("Alt+F6", 0, 0, -1)
            cboShortKey.AddItem("Alt+F7", 0, 0, -1)
            cboShortKey.AddItem("Alt+F8", 0, 0, -1)
            cboShortKey.AddItem("Alt+F9", 0, 0, -1)
            cboShortKey.AddItem("Alt+F10", 0, 0, -1)

            ' These entries carry ItemData values 0, 1 and 2. LoadInitializeCom clears this combo
            ' later and re-adds the same three captions with Items.Add, which sets no ItemData
            ' values.
            cboNumbering.AddItem("Automatic Locked", 0, "", -1)
            cboNumbering.AddItem("Automatic Editable", 1, "", -1)
            cboNumbering.AddItem("Custom", 2, "", -1)
            cboNumbering.SelectedIndex = 0

            loadcontrol(cboTaxMode, "select taxmodeID,TaxMode from tblTaxMode where ActiveStatus=1 oRDER BY SortNo", False, False, False, False)
            ' The returned text is joined into the IN list between 41 and ,89. It must therefore
            ' be empty or start with a comma, for example ",55,60", or the SQL will not parse.
            fld = getoptionalvoucherIDlist()
            ' VchTYpeID=ParentID keeps only voucher types that are their own parent, so only
            ' top-level types are offered as parents. SortOrder sets their order in the combo.
            loadcontrol(cboParentVchType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  VchTYpeID=ParentID And  tblVchType.ParentID in(1,2,3,4,7,8,18,41" + fld + ",89,1005)   order  by SortOrder", False, False, False, False)

            loadcontrol(cboAgent, "Select distinct AgentID ,AgentCode from tblAgent order by AgentCode ", False, False, True, False)
            loadcontrol(cboSalesMan, "Select distinct empid , Name from tblEmployee where active=1  order by Name ", False, False, True, False)
            loadcontrol(cboPriceList, "select Distinct PLID,PRICELISTNAME from tblPriceList where ActiveStatus=1 order by PLID", False, False, True, False)

            ' Clearing first means a repeated load still leaves exactly three behaviour modes.
            ' ClearControl selects index 0, "Show always".
            cbobehavourMode.Items.Clear()

            cbobehavourMode.AddItem("Show always", 0, "", -1)
            cbobehavourMode.AddItem("Scan ItemCode Show on failover", 1, "", -1)
            cbobehavourMode.AddItem("Scan BarCode Show on failover", 2, "", -1)

            ' Each print scheme combo gets one "MEMORY" entry, which ClearControl selects when it
            ' resets the combo.
            cboPrintScheme.AddItem("MEMORY", 0, 0, -1)
            cboPrintScheme2.AddItem("MEMORY", 0, 0, -1)

            ' Runs after the loads above, so its rebuilt lists replace any entries those loads
            ' added.
            LoadInitializeCom()
            ' The grid must have at least two columns by now; if not, the Catch below reports the
            ' error.
            DGVConfig.Columns(0).Width = 200
            DGVConfig.Columns(1).Width = 60
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the fixed lists and combos. Each one is cleared before its entries are added, so
    ''' calling this again does not create duplicates. The order of entries matters because
    ''' ClearControl picks index 0: the defaults become "Automatic Locked", "Cash", "None" for
    ''' round-off, "Allow" for negative stock, and "None" for item discount source.
    ''' </summary>
    Private Sub LoadInitializeCom()
        Try

            cboNumbering.Items.Clear()
            cboNumbering.Items.Add("Automatic Locked")
            cboNumbering.Items.Add("Automatic Editable")
            cboNumbering.Items.Add("Custom")
            cboNumbering.SelectedIndex = 0

            ' LstItemClass gets ten classes, while LstItemClass2 below gets nine. Here the last
            ' two entries both carry the value 8.
            LstItemClass.Items.Clear()
            LstItemClass.AddItem("STOCK ITEM", 0, "")
            LstItemClass.AddItem("STOCK ITEM - II", 1, "")
            LstItemClass.AddItem("STOCK ITEM - III", 2, "")
            LstItemClass.AddItem("STOCK ITEM - IV", 3, "")
            LstItemClass.AddItem("NON-STOCK ITEM", 4, "")
            LstItemClass.AddItem("SERVICE -I", 5, "")
            LstItemClass.AddItem("SERVICE -II", 6, "")
            LstItemClass.AddItem("SERVICE -III", 7, "")
            LstItemClass.AddItem("SERVICE -IV", 8, "")
            LstItemClass.AddItem("RETURNABLE PACKING MATERIAL", 8, "")

            ' Ten touch options with values 0 to 9. ClearControl checks all of them, and they are
            ' shown only in touch mode.
            chkLstTochSettings.Items.Clear()
            chkLstTochSettings.AddItem("Enable CashDesk", 0, "")
            chkLstTochSettings.AddItem("Show Cash Drawer", 1, "")
            chkLstTochSettings.AddItem("Show Hold Bill", 2, "")
            chkLstTochSettings.AddItem("Show Delete Bill", 3, "")
            chkLstTochSettings.AddItem("Show Cancel Bill", 4, "")
            chkLstTochSettings.AddItem("Edit Sale Rate", 5, "")
            chkLstTochSettings.AddItem("Show Cash And Card", 6, "")
            chkLstTochSettings.AddItem("Show Advanced Part", 7, "")
            chkLstTochSettings.AddItem("Show Calculation Part", 8, "")
            chkLstTochSettings.AddItem("Hide Zero QtyItems", 9, "")

            ' Twenty-two calculation entries with values 0 to 21, all checked by ClearControl. The
            ' leading space in " QtyTotal" is part of its caption.
            chkLstCalculation.Items.Clear()
            chkLstCalculation.AddItem(" QtyTotal", 0, "")
            chkLstCalculation.AddItem("GrossAmt", 1, "")
            chkLstCalculation.AddItem("GrossAfterRateDiscount", 2, "")
            chkLstCalculation.AddItem("RateDiscountTotal", 3, "")
            chkLstCalculation.AddItem("GrossAfterBillDiscount", 4, "")
            chkLstCalculation.AddItem("GrossAfterItemDiscount", 5, "")
            chkLstCalculation.AddItem("ItemDiscountTotal", 6, "")
            chkLstCalculation.AddItem("TaxableAmount", 7, "")
            chkLstCalculation.AddItem("NonTaxableAmount", 8, "")
            chkLstCalculation.AddItem("TaxAmount", 9, "")
            chkLstCalculation.AddItem("VatTotal", 10, "")
            chkLstCalculation.AddItem("INTERSTATE", 11, "")
            chkLstCalculation.AddItem("CGST", 12, "")
            chkLstCalculation.AddItem("SGST", 13, "")
            chkLstCalculation.AddItem("IGST", 14, "")
            chkLstCalculation.AddItem("CessAmount", 15, "")
            chkLstCalculation.AddItem("KFC", 16, "")
            chkLstCalculation.AddItem("QtyCompCessAmount", 17, "")
            chkLstCalculation.AddItem("NetAmount", 18, "")
            chkLstCalculation.AddItem("AgentCommission", 19, "")
            chkLstCalculation.AddItem("Coolie", 20, "")
            chkLstCalculation.AddItem("Savings", 21, "")

            LstItemClass2.Items.Clear()
            LstItemClass2.AddItem("STOCK ITEM", 0, "")
            LstItemClass2.AddItem("STOCK ITEM - II", 1, "")
            LstItemClass2.AddItem("STOCK ITEM - III", 2, "")
            LstItemClass2.AddItem("STOCK ITEM - IV", 3, "")
            LstItemClass2.AddItem("NON-STOCK ITEM", 4, "")
            LstItemClass2.AddItem("SERVICE -I", 5, "")
            LstItemClass2.AddItem("SERVICE -II", 6, "")
            LstItemClass2.AddItem("SERVICE -III", 7, "")
            LstItemClass2.AddItem("SERVICE -IV", 8, "")


            ' The modes of payment are added as plain text without values, so their position in
            ' the list is the only way to tell them apart.
            CboMOP.Items.Clear()
            CboMOP.Items.Add("Cash")
            CboMOP.Items.Add("Credit")
            CboMOP.Items.Add("Mixed")
            CboMOP.Items.Add("Counter")
            If CboMOP.Items.Count > 0 Then
                CboMOP.SelectedIndex = 0
            End If


            cboRoundoff.Items.Clear()
            cboRoundoff.Items.Add("None")
            cboRoundoff.Items.Add("Normal")
            cboRoundoff.Items.Add("Upward")
            cboRoundoff.Items.Add("Downward")
            cboRoundoff.Items.Add("Manual")


            cboNegative.Items.Clear()
            cboNegative.Items.Add("Allow")
            cboNegative.Items.Add("Warn")
            cboNegative.Items.Add("Block")

            ' The six MMRP sort choices have values 0 to 5; the first, quantity ascending, is
            ' selected at once.
            cmbMMRPSortOrder.Items.Clear()
            cmbMMRPSortOrder.AddItem("Sort By Qty Asc", 0, "", -1)
            cmbMMRPSortOrder.AddItem("Sort By Qty Desc", 1, "", -1)
            cmbMMRPSortOrder.AddItem("Sort By MRP Asc", 2, "", -1)
            cmbMMRPSortOrder.AddItem("Sort By MRP Desc", 3, "", -1)
            cmbMMRPSortOrder.AddItem("Sort By Expiry Asc", 4, "", -1)
            cmbMMRPSortOrder.AddItem("Sort By Expiry Desc", 5, "", -1)
            cmbMMRPSortOrder.SelectedIndex = 0

            ' The item discount sources are plain text entries. The combo is not selected here,
            ' but ClearControl picks "None" when it is not empty.
            cmbItemDiscountFrom.Items.Clear()
            cmbItemDiscountFrom.Items.Add("None")
            cmbItemDiscountFrom.Items.Add("Product Group")
            cmbItemDiscountFrom.Items.Add("Manufacturer")
            cmbItemDiscountFrom.Items.Add("Category")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
