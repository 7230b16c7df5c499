' Chooses which report filter lists and text boxes are shown on the form, then fills the shown
' lists. SetFilterVisibility takes the caller's flags and narrows them using application-wide
' settings in DCSApp and the report caption. It applies the final flags to each list and its
' checkbox, may run the BackgroundWorker1 DoWork handler on the calling thread, and then passes
' the same flags to ReloadControl. ReloadControl fills each requested list once, either from fixed
' entries or through loadcontrol queries, and sets the list's Tag to "Loaded" so later calls skip
' it. The purchase button checks user permission before loading the purchase reports.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports RALNEZOCustomControls

Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

#Region "frmfinishedLoad"

    ''' <summary>
    ''' Every flag defaults to False, so a caller names only the filters it wants. The flags are
    ''' ByVal, so the overrides below change only local copies. The order matters: tax mode, then
    ''' feature switches, then the caption rule, then applying the flags to the controls. Each later
    ''' step can overrule an earlier one.
    ''' </summary>
    Private Sub SetFilterVisibility(Optional ByVal blnmop As Boolean = False, Optional ByVal blnbilltype As Boolean = False, Optional ByVal blnagent As Boolean = False, Optional ByVal blnsalesstaff As Boolean = False, _
    Optional ByVal blnUser As Boolean = False, Optional ByVal blncategory As Boolean = False, Optional ByVal blnmanufacture As Boolean = False, Optional ByVal blnproductgroup As Boolean = False, _
    Optional ByVal blnproducttype As Boolean = False, Optional ByVal blnTaxClass As Boolean = False, Optional ByVal blnTaxMode As Boolean = False, Optional ByVal blnstate As Boolean = False, Optional ByVal blnCostCentre As Boolean = False, _
    Optional ByVal blnvchType As Boolean = False, Optional ByVal blnitem As Boolean = False, Optional ByVal blnparty As Boolean = False, Optional ByVal blnGSTType As Boolean = False, Optional ByVal blnAccount As Boolean = False, Optional ByVal blnArea As Boolean = False, Optional ByVal blnLedger As Boolean = False, _
    Optional ByVal blnSystemName As Boolean = False, Optional ByVal BlnPricelist As Boolean = False, Optional ByVal blnOrderstatus As Boolean = False)



        ' Under tax mode None, all tax-related filters are forced off. Under GST, bill type, tax
        ' class and GST type are hidden, and state is forced on even when the caller passed False.
        ' The VAT case leaves the caller's flags unchanged.
        Select Case DCSApp.IntTaxmodeNONEVATGST
            Case DCSApp.TaxmodeNONEVATGST.None
                blnbilltype = False : blnTaxClass = False : blnTaxMode = False : blnGSTType = False : blnstate = False
            Case DCSApp.TaxmodeNONEVATGST.GST
                blnbilltype = False
                blnTaxClass = False
                blnGSTType = False
                blnstate = True
            Case DCSApp.TaxmodeNONEVATGST.VAT
        End Select

        ' These application-level switches can only turn a filter off, never on. For example,
        ' blnagent = True from the caller still ends up False when DCSApp.blnAgent is False.
        If DCSApp.blnAgent = False Then
            blnagent = False
        End If

        If DCSApp.BlnCostCentre = False Then
            blnCostCentre = False
        End If

        If DCSApp.Blnarea = False Then
            blnArea = False
        End If

        If DCSApp.BlnPriceList = False Then
            BlnPricelist = False
        End If

        ' The caption is upper-cased, so the match ignores case. This block runs after the
        ' tax-mode block, so it wins. For example, under tax mode None blnTaxMode was set False
        ' above, but a physical stock report sets it True again here.
        Select Case lblcaption.Text.ToUpper
            Case "PHYSICAL STOCK REPORTS"
                blnagent = False
                blnbilltype = False
                blnGSTType = False
                blnmop = False
                blnTaxClass = False
                blnTaxMode = True
                blnstate = False
                BlnPricelist = False
        End Select

        Try
            ' The item and party text boxes are cleared on every call, even when they stay
            ' visible.
            txtItem.Text = ""
            txtParty.Text = ""
            ' Each filter follows the same pattern: the list's Visible and Enabled follow its
            ' flag, and its companion checkbox only has Visible set.
            LstMOP.Visible = blnmop
            LstMOP.Enabled = blnmop
            ChkMOP.Visible = blnmop
            LstBillType.Visible = blnbilltype
            LstBillType.Enabled = blnbilltype
            chkBillType.Visible = blnbilltype
            LstAgent.Visible = blnagent
            LstAgent.Enabled = blnagent
            ChkAgent.Visible = blnagent
            LstSalesStaff.Visible = blnsalesstaff
            LstSalesStaff.Enabled = blnsalesstaff
            ChkSalesStaff.Visible = blnsalesstaff
            LstUser.Visible = blnUser
            LstUser.Enabled = blnUser
            ChkUser.Visible = blnUser
            LstAgent.Visible = blnagent
            LstAgent.Enabled = blnagent
            ChkAgent.Visible = blnagent

            LstCategory.Visible = blncategory
            LstCategory.Enabled = blncategory
            ChkCategory.Visible = blncategory

            LstManufacturer.Visible = blnmanufacture
            LstManufacturer.Enabled = blnmanufacture
            Chkmanufacturer.Visible = blnmanufacture

            LstProductgroup.Visible = blnproductgroup
            LstProductgroup.Enabled = blnproductgroup
            ChkProductGroup.Visible = blnproductgroup

            LstProductType.Visible = blnproducttype
            LstProductType.Enabled = blnproducttype
            ChkProductType.Visible = blnproducttype

            LstTaxMode.Visible = blnTaxMode
            LstTaxMode.Enabled = blnTaxMode
            ChkTaxmode.Visible = blnTaxMode

            lstTaxClass.Visible = blnTaxClass
            lstTaxClass.Enabled = blnTaxClass
            ChkTaxClass.Visible = blnTaxClass
            lstComputer.Visible = blnSystemName
            lstComputer.Enabled = blnSystemName
            chkComputer.Visible = blnSystemName
            LstState.Visible = blnstate
            LstState.Enabled = blnstate
            ChkState.Visible = blnstate

            LstGstType.Visible = blnGSTType
            LstGstType.Enabled = blnGSTType
            ChkGstType.Visible = blnGSTType
            LstCostCentre.Visible = blnCostCentre
            LstCostCentre.Enabled = blnCostCentre
            ChkCostCentre.Visible = blnCostCentre
            LstVchType.Visible = blnvchType
            LstVchType.Enabled = blnvchType
            ChkVoucherType.Visible = blnvchType
            LstAccountGroup.Visible = blnAccount
            LstAccountGroup.Enabled = blnAccount
            chkAccountGroup.Visible = blnAccount
            ChkArea.Visible = blnArea
            LstArea.Enabled = blnArea
            LstArea.Visible = blnArea

            lblLedger.Visible = blnLedger
            cmbLedger.Visible = blnLedger
            cmbLedger.Enabled = blnLedger
            ' The label's Tag holds 1 when the ledger filter is on and 0 when it is off, so that
            ' state can be read from the label itself.
            If blnLedger Then
                lblLedger.Tag = 1
            Else
                lblLedger.Tag = 0
            End If

            lblItem.Visible = blnitem
            txtItem.Visible = blnitem
            txtItem.Enabled = blnitem

            lblParty.Visible = blnparty
            txtParty.Visible = blnparty
            txtParty.Enabled = blnparty


            lstPriceList.Visible = BlnPricelist
            lstPriceList.Enabled = BlnPricelist
            chkPricelist.Visible = BlnPricelist

            lstOrderStatus.Visible = blnOrderstatus
            lstOrderStatus.Enabled = blnOrderstatus
            chkOrderstatus.Visible = blnOrderstatus

            ' The DoWork handler is called directly on the current thread with Nothing for sender
            ' and arguments, and only when the worker is not busy. If it is busy, this step is
            ' skipped and the method carries on.
            If BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1_DoWork(Nothing, Nothing)
            Else
            End If

            ' The filter panel is enabled before the lists are filled.
            tlpFilters.Enabled = True
            ' This passes the adjusted flags, not the caller's originals, so only lists that are
            ' actually shown get filled.
            ReloadControl(blnmop, blnbilltype, blnagent, blnsalesstaff, _
             blnUser, blncategory, blnmanufacture, blnproductgroup, _
             blnproducttype, blnTaxClass, blnTaxMode, blnstate, blnCostCentre, _
              blnvchType, blnitem, blnparty, blnGSTType, blnAccount, blnArea, blnLedger, blnSystemName, BlnPricelist, blnOrderstatus)
        Catch ex As Exception
            ' An exception at any step above is shown as a warning, and the remaining steps,
            ' including ReloadControl, are skipped.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Each block fills a list only when its flag is True and its Tag is not "Loaded". After
    ''' filling, the Tag is set, so the list is filled once and later calls leave its items and
    ''' selection alone. The agent, area and price-list blocks also depend on DCSApp switches and
    ''' can act when their flag is False.
    ''' </summary>
    Private Function ReloadControl(Optional ByVal blnmop As Boolean = False, Optional ByVal blnbilltype As Boolean = False, Optional ByVal blnagent As Boolean = False, Optional ByVal blnsalesstaff As Boolean = False, _
    Optional ByVal blnUser As Boolean = False, Optional ByVal blncategory As Boolean = False, Optional ByVal blnmanufacture As Boolean = False, Optional ByVal blnproductgroup As Boolean = False, _
    Optional ByVal blnproducttype As Boolean = False, Optional ByVal blnTaxClass As Boolean = False, Optional ByVal blnTaxMode As Boolean = False, Optional ByVal blnstate As Boolean = False, Optional ByVal blnCostCentre As Boolean = False, _
    Optional ByVal blnvchType As Boolean = False, Optional ByVal blnitem As Boolean = False, Optional ByVal blnparty As Boolean = False, Optional ByVal blnGSTType As Boolean = False, Optional ByVal blnAccount As Boolean = False, Optional ByVal blnArea As Boolean = False, Optional ByVal blnLedger As Boolean = False, _
    Optional ByVal blnSystemName As Boolean = False, Optional ByVal BlnPricelist As Boolean = False, Optional ByVal blnorderStatus As Boolean = False)

        Try
            ' Tag is an Object. A control that was never loaded has Tag Nothing, which VB compares
            ' as an empty string, so the list counts as unloaded. `And` does not short-circuit, so
            ' both sides are always evaluated.
            If LstMOP.Tag <> "Loaded" And blnmop = True Then
                With LstMOP
                    .Items.Clear()
                    ' The second argument is the item's value, so the payment modes carry the
                    ' fixed codes 0, 1 and 2.
                    .AddItem("Cash", 0, "")
                    .AddItem("Mixed", 1, "")
                    .AddItem("Credit", 2, "")
                End With
                LstMOP.Tag = "Loaded"
            End If

            If LstBillType.Tag <> "Loaded" And blnbilltype = True Then
                With LstBillType
                    .Items.Clear()
                    .AddItem("Regular Sales", 1, "")
                    .AddItem("E-Commerce", 2, "")
                    .AddItem("Export", 3, "")
                    .AddItem("Deemed Export", 4, "")
                    .AddItem("special economic zone", 5, "")
                End With
                LstBillType.Tag = "Loaded"
            End If

            ' When the agent feature is off, the list is cleared and given one fixed entry on
            ' every call, whatever blnagent says. It is still marked loaded.
            If DCSApp.blnAgent = True Then
                If LstAgent.Tag <> "Loaded" And blnagent = True Then
                    ' The first column of each query becomes the item value and the second the
                    ' shown text, with the remaining flags passed straight to loadcontrol.
                    loadcontrol(LstAgent, "Select AgentID,AgentName from tblAgent order by AgentName", False, False, True, False)
                    LstAgent.Tag = "Loaded"
                End If
            Else
                LstAgent.Items.Clear()
                LstAgent.AddItem("Regular Sales", 1, "")
                LstAgent.Tag = "Loaded"
            End If

            If LstSalesStaff.Tag <> "Loaded" And blnsalesstaff = True Then
                loadcontrol(LstSalesStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 order by Name", False, False, False, False)
                LstSalesStaff.Tag = "Loaded"
            End If

            If LstUser.Tag <> "Loaded" And blnUser = True Then
                loadcontrol(LstUser, "select UserID,UserName from tblUserMaster where Status=1 oRDER BY UserName", False, False, False, False)
                LstUser.Tag = "Loaded"
            End If

            If LstCategory.Tag <> "Loaded" And blncategory = True Then
                loadcontrol(LstCategory, "Select CategoryID,Category from tblCategories order by Category", False, False, True, False)
                LstCategory.Tag = "Loaded"
            End If
            If LstManufacturer.Tag <> "Loaded" And blnmanufacture = True Then
                loadcontrol(LstManufacturer, "select mnfID,mnfName from tblManufacturer order by mnfName", False, False, False, False)
                LstManufacturer.Tag = "Loaded"
            End If
            If LstProductgroup.Tag <> "Loaded" And blnproductgroup = True Then
                loadcontrol(LstProductgroup, "select PGID,PGName from tblProductGroup order by PGNAME", False, False, False, False)
                LstProductgroup.Tag = "Loaded"
            End If
            If LstProductType.Tag <> "Loaded" And blnproducttype = True Then
                With LstProductType
                    .Items.Clear()
                    .AddItem("StockItem", 0, "")
                    .AddItem("Service", 1, "")
                End With
                LstProductType.Tag = "Loaded"
            End If

            If lstTaxClass.Tag <> "Loaded" And blnTaxClass = True Then
                loadcontrol(lstTaxClass, "select TaxClassID,TaxName from tblTaxClass where ActiveStatus=1 oRDER BY TaxClassID", False, False, True, False)
                lstTaxClass.Tag = "Loaded"
            End If
            If LstTaxMode.Tag <> "Loaded" And blnTaxMode = True Then
                loadcontrol(LstTaxMode, "select TaxModeID,TaxMode from tblTaxMode where activestatus=1 order by TaxMode", False, False, False, False)
                LstTaxMode.Tag = "Loaded"
            End If


            If LstGstType.Tag <> "Loaded" And blnGSTType = True Then
                ' Every distinct non-empty GST type gets the constant 1 as its value, so the
                ' entries are told apart only by their text.
                loadcontrol(LstGstType, "select distinct 1, Gsttype from tblsales where gsttype<>'' order by GstType", False, False, True, False)
                LstGstType.Tag = "Loaded"
            End If
            If LstState.Tag <> "Loaded" And blnstate = True Then
                ' The country filter is built by joining DCSApp.CountryID into the SQL text, so
                ' the state list holds only that country's states.
                loadcontrol(LstState, "select StateID,State from tblStates where CountryID=" & DCSApp.CountryID & " Order by State", False, False, False, False)
                LstState.Tag = "Loaded"
            End If

            If LstAccountGroup.Tag <> "Loaded" And blnAccount = True Then
                loadcontrol(LstAccountGroup, "select accountgroupid,accountgroup from tblaccountgroup where activestatus=1 order by accountgroup", False, False, False, False)
                LstAccountGroup.Tag = "Loaded"
            End If


            ' This mirrors the agent block: with the area feature off, the list is reset to a
            ' single "None" entry with value 0 on every call.
            If DCSApp.Blnarea = True Then
                If LstArea.Tag <> "Loaded" And blnArea = True Then
                    loadcontrol(LstArea, "select areaid,area from tblarea  order by area", False, False, False, False)
                    LstArea.Tag = "Loaded"
                End If
            Else
                LstArea.Items.Clear()
                LstArea.AddItem("None", 0, "")
                LstArea.Tag = "Loaded"
            End If


            If cmbLedger.Tag <> "Loaded" And blnLedger = True Then
                ' The autocomplete settings are applied both before and after loadcontrol fills
                ' the combo, so typing suggests matches from its ledger names.
                cmbLedger.AutoCompleteSource = AutoCompleteSource.ListItems
                cmbLedger.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                loadcontrol(cmbLedger, "select LID,LName from tblledger order by LName", False, False, False, False)
                cmbLedger.AutoCompleteSource = AutoCompleteSource.ListItems
                cmbLedger.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                cmbLedger.Tag = "Loaded"
            End If
            If lstComputer.Tag <> "Loaded" And blnSystemName = True Then
                ' Every row gets SystemID 0. Null system names become empty strings, and DISTINCT
                ' merges them into one blank entry.
                loadcontrol(lstComputer, "Select  distinct 0  as SystemID,  systemname from (select distinct isnull(systemname,'') as systemname from tblsales  ) sd order by systemname ", False, False, True, False)
                lstComputer.Tag = "Loaded"
            End If

            ' The first price list is always added with value 1. Rows 1 to 5 are added only when
            ' column 2 of that row gives a positive number through Val, and the value is the row
            ' index plus one. For example, if only rows 1 and 3 qualify, the values are 1, 2 and
            ' 4. The list is not cleared first, and the first entry is selected.
            If DCSApp.BlnPriceList Then
                If lstPriceList.Tag <> "Loaded" And BlnPricelist Then
                    lstPriceList.AddItem(DCSApp.Pricelist(0, 0), 1, "")
                    If Val(DCSApp.Pricelist(1, 2)) > 0 Then lstPriceList.AddItem(DCSApp.Pricelist(1, 0), 2, "")
                    If Val(DCSApp.Pricelist(2, 2)) > 0 Then lstPriceList.AddItem(DCSApp.Pricelist(2, 0), 3, "")
                    If Val(DCSApp.Pricelist(3, 2)) > 0 Then lstPriceList.AddItem(DCSApp.Pricelist(3, 0), 4, "")
                    If Val(DCSApp.Pricelist(4, 2)) > 0 Then lstPriceList.AddItem(DCSApp.Pricelist(4, 0), 5, "")
                    If Val(DCSApp.Pricelist(5, 2)) > 0 Then lstPriceList.AddItem(DCSApp.Pricelist(5, 0), 6, "")
                    lstPriceList.SelectedIndex = 0
                    lstPriceList.Tag = "Loaded"
                End If
            Else
                lstPriceList.AddItem(DCSApp.Pricelist(0, 0), 1, "")
            End If
            ' The order statuses use the fixed values 0 for Pending and 1 for Processed.
            If lstOrderStatus.Tag <> "Loaded" And blnorderStatus = True Then
                With lstOrderStatus
                    .Items.Clear()
                    .AddItem("Pending", 0, "")
                    .AddItem("Processed", 1, "")
                End With
                lstOrderStatus.Tag = "Loaded"
            End If

        Catch ex As Exception
            ' A failure while loading any list is shown as a warning, and the lists after it in
            ' this method are left unfilled.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try



    End Function


#End Region


    ''' <summary>
    ''' Clears MblnDateChange before the permission check, so it is reset even when access is
    ''' denied. Only when displaying the PurchaseReports window is permitted does LoadReports run
    ''' with the purchase caption. Otherwise a warning is shown and no reports are loaded.
    ''' </summary>
    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseReports", False, "") = True Then
            LoadReports("Purchase", ucReportFilter.EnumReportCaption.Purchase)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
