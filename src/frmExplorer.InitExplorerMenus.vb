' Builds the explorer's menu data for the current user by filling a set of shared, fixed-size
' string arrays: main, settings, masters, transactions, analysis, accounts, reports, user admin,
' tools, windows and help. For the settings and masters sections it also hides the matching items
' on frmMDIParent's menu strip. Most entries are kept only when CheckUserPermission allows that
' window and the relevant SoftwareFEatures or DCSApp switch is on, and a refused entry leaves its
' slot empty. Transaction entries come from the voucher type table, with child voucher types
' listed under their parent. frmMDIParent.fillmenu and FillExplorerMenuArrayToGrid read the
' arrays, so they are called after the filling steps.
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports System.Text.RegularExpressions
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Services
Imports Microsoft.Reporting.WinForms
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.Data.SqlClient

Partial Public Class frmExplorer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The work is split into two Try blocks. An error while setting up settings and masters is
    ''' shown in a message box, and the second block still builds the rest. The final grid fill sits
    ''' outside both blocks, so it runs even when the second block fails.
    ''' </summary>
    Public Sub InitExplorer()

        ' The busy cursor is set back to Default at the end of the second Try or in its Catch, not
        ' in the first Catch.
        Me.Cursor = Cursors.AppStarting
        Try

            ' ReDim without Preserve discards earlier contents, so each call starts from empty
            ' arrays and a slot that no branch fills stays Nothing. The number is the upper bound,
            ' so gStrMainMenu(9) gives ten slots, 0 to 9.
            ReDim gStrMainMenu(9)
            ReDim gStrSettings(5)
            ReDim gStrMastersMenu(30)

            ReDim gStrAccountsMenu(12)
            ReDim gStrReportMenu(20)
            ReDim gStrUserAdminMenu(9)
            ReDim gStrhelpmenu(4)

            ReDim gStrToolsMenu(18)
            ReDim gStrWindowsMenu(11)

            ' Exit takes the last main menu slot. Slot 7 is never assigned below, so it stays
            ' Nothing between User Admin (6) and Tools (8).
            gStrMainMenu(9) = "Exit"

            ' Visibility starts from the application switches. The checks below only ever set
            ' items to False, never back to True, so an item shows only if its switch is on and
            ' permission is granted. For example, with blnAgent False, tsmAgent stays hidden even
            ' for a user who has the Agent permission.
            frmMDIParent.tsmAgent.Visible = DCSApp.blnAgent
            frmMDIParent.tsmCostCentre.Visible = DCSApp.BlnCostCentre
            frmMDIParent.tsmUnit.Visible = DCSApp.blnunit
            frmMDIParent.tsmArea.Visible = DCSApp.Blnarea
            frmMDIParent.TSMMessaging.Visible = DCSApp.BlnMessaging
            ' The feature flag overrides BlnMessaging: TSMMessaging is hidden when
            ' WhatsappEmailSMS is off, even if BlnMessaging is True.
            If SoftwareFEatures.WhatsappEmailSMS = False Then
                frmMDIParent.TSMMessaging.Visible = False
            End If
            If SoftwareFEatures.CurrencyExchange = False Then
                frmMDIParent.tsmCurrency.Visible = False
            End If
            ' An IntTaxmodeNONEVATGST of 0 hides the HSN code, tax class and tax mode items, and
            ' any positive value shows them. Further down, 1 selects the VAT report and 2 the GST
            ' report.
            frmMDIParent.TSMHSNCODE.Visible = IIf(DCSApp.IntTaxmodeNONEVATGST > 0, True, False)
            frmMDIParent.tsmTaxClass.Visible = IIf(DCSApp.IntTaxmodeNONEVATGST > 0, True, False)
            frmMDIParent.tsmTaxMode.Visible = IIf(DCSApp.IntTaxmodeNONEVATGST > 0, True, False)


            ' Settings slot 0 is never filled here. Slots 1 to 5 each get their entry when the
            ' user may display that window; otherwise the menu item is hidden instead.
            If CheckUserPermission(UserActivity.DisplayWindow, "CreateCompany", True, "") Then
                gStrSettings(1) = Trim("Create Company")
            Else
                frmMDIParent.tsmCreateCompany.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "DeleteCompany", True, "") Then

                gStrSettings(2) = Trim("Delete Company")
            Else
                frmMDIParent.tsmDeleteCompany.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Application Settings", True, "") Then

                gStrSettings(3) = Trim("Application Settings")
            Else
                frmMDIParent.tsmApplicationSettingsToolStripMenuItems.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "End Of Year", True, "") Then

                gStrSettings(4) = Trim("End Of Year")
            Else
                frmMDIParent.tsmEndOfyear.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Register Application", True, "") Then

                gStrSettings(5) = Trim("Register Application")
            Else
                frmMDIParent.tsmRegisterApplication.Visible = False
            End If
            ' Masters entries use fixed slots that don't follow statement order (GroupItem goes to
            ' 26, Ledger to 12). Slots 0, 13, 15, 19 and 27 to 30 are left empty.
            If CheckUserPermission(UserActivity.DisplayWindow, "ItemMaster", True, "") Then

                gStrMastersMenu(1) = Trim("ItemMaster")
            Else
                frmMDIParent.tsmItemMaster.Visible = False
            End If
            ' GroupItem needs the repacking feature as well as permission. With the feature off,
            ' the item is hidden without any permission check.
            If SoftwareFEatures.RepackingGroupItem = True Then
                If CheckUserPermission(UserActivity.DisplayWindow, "GroupItem", True, "") And SoftwareFEatures.RepackingGroupItem = True Then
                    gStrMastersMenu(26) = Trim("GroupItem")
                Else
                    frmMDIParent.GroupItemToolStripMenuItem.Visible = False
                End If
            Else
                frmMDIParent.GroupItemToolStripMenuItem.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "CATEGORY", True, "") Then

                gStrMastersMenu(2) = Trim("Category")
            Else
                frmMDIParent.TSMcategory.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "DEPARTMENT", True, "") Then

                gStrMastersMenu(3) = Trim("Department")
            Else
                frmMDIParent.TSMDepartment.Visible = False
            End If

            ' With tax mode 0, no HSN permission check is made, because TSMHSNCODE was already
            ' hidden by the tax mode line above.
            If DCSApp.IntTaxmodeNONEVATGST > 0 Then
                If CheckUserPermission(UserActivity.DisplayWindow, "HSNCode", True, "") Then

                    gStrMastersMenu(4) = Trim("HSNCode")
                Else
                    frmMDIParent.TSMHSNCODE.Visible = False
                End If
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "MANUFACTURER", True, "") Then

                gStrMastersMenu(5) = Trim("Manufacturer")
            Else
                frmMDIParent.TSMManufacturer.Visible = False
            End If


            If SoftwareFEatures.RepackingGroupItem = True Then
                If CheckUserPermission(UserActivity.DisplayWindow, "ProductGroup", True, "") Then

                    gStrMastersMenu(6) = Trim("ProductGroup")
                Else
                    frmMDIParent.TSMProductGroup.Visible = False
                End If
            Else
                frmMDIParent.TSMProductGroup.Visible = False
            End If

            ' VB's And evaluates both operands, so CheckUserPermission is called even when
            ' blnAgent is False. In that case the Else branch hides an item that was already
            ' hidden.
            If CheckUserPermission(UserActivity.DisplayWindow, "Agent", True, "") And DCSApp.blnAgent Then
                If DCSApp.blnAgent Then
                    gStrMastersMenu(7) = Trim("Agent")
                End If
            Else
                frmMDIParent.tsmAgent.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Employee", True, "") Then

                gStrMastersMenu(8) = Trim("Employee")
            Else
                frmMDIParent.TSMEmployee.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "EmployeeCategory", True, "") Then

                gStrMastersMenu(9) = Trim("EmployeeCategory")
            Else
                frmMDIParent.tsmEMPcategory.Visible = False
            End If

            ' With permission but BlnCostCentre False, no array entry is added and the item is not
            ' hidden here. It still stays hidden from the starting visibility set from the same
            ' flag.
            If CheckUserPermission(UserActivity.DisplayWindow, "CostCentre", True, "") Then
                If DCSApp.BlnCostCentre Then
                    gStrMastersMenu(10) = Trim("Cost Centre")
                End If
            Else
                frmMDIParent.tsmCostCentre.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "VoucherType", True, "") Then

                gStrMastersMenu(11) = Trim("Voucher Type")
            Else
                frmMDIParent.tsmVoucherType.Visible = False
            End If

            ' Ledger and AccountGroup also need the financial accounts feature; without it both
            ' items are hidden regardless of permission.
            If CheckUserPermission(UserActivity.DisplayWindow, "Ledger", True, "") And SoftwareFEatures.FinancialAccounts Then
                gStrMastersMenu(12) = Trim("Ledger")
            Else
                frmMDIParent.tsmLedger.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "AccountGroup", True, "") And SoftwareFEatures.FinancialAccounts Then

                gStrMastersMenu(14) = Trim("AccountGroup")
            Else
                frmMDIParent.TSMAccountGroup.Visible = False
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Customer", True, "") Then
                gStrMastersMenu(16) = Trim("Customer")
            Else
                frmMDIParent.tsmCustomer.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Supplier", True, "") Then
                gStrMastersMenu(17) = Trim("Supplier")
            Else
                frmMDIParent.tsmSupplier.Visible = False
            End If

            ' The Currency entry needs permission, the currency exchange feature and blnCurrency.
            ' tsmCurrency is hidden only when one of the first two fails, because its visibility
            ' is not tied to blnCurrency in this method.
            If CheckUserPermission(UserActivity.DisplayWindow, "Currency", True, "") And SoftwareFEatures.CurrencyExchange Then
                If DCSApp.blnCurrency Then
                    gStrMastersMenu(18) = Trim("Currency")
                End If
            Else
                frmMDIParent.tsmCurrency.Visible = False
            End If
            ' With permission but tax mode 0, TaxClass gets no array entry. The menu item was
            ' already hidden at the start by the tax mode check.
            If CheckUserPermission(UserActivity.DisplayWindow, "TaxClass", True, "") Then
                If DCSApp.IntTaxmodeNONEVATGST > 0 Then
                    gStrMastersMenu(20) = Trim("TaxClass")
                End If
            Else
                frmMDIParent.tsmTaxClass.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Area", True, "") And DCSApp.Blnarea Then
                If DCSApp.Blnarea Then
                    gStrMastersMenu(21) = Trim("Area")
                End If
            Else
                frmMDIParent.tsmArea.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Unit", True, "") Then
                gStrMastersMenu(22) = Trim("Unit")
            Else
                frmMDIParent.tsmUnit.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "State", True, "") Then
                gStrMastersMenu(23) = Trim("State")
            Else
                frmMDIParent.tsmState.Visible = False
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "TaxMode", True, "") Then
                If DCSApp.IntTaxmodeNONEVATGST > 0 Then
                    gStrMastersMenu(24) = Trim("TaxMode")
                End If
            Else
                frmMDIParent.tsmTaxMode.Visible = False
            End If
            ' The messaging entry needs permission, the WhatsappEmailSMS feature and BlnMessaging.
            ' The item is hidden here only when one of the first two fails.
            If CheckUserPermission(UserActivity.DisplayWindow, "MessagingMaster", True, "") And SoftwareFEatures.WhatsappEmailSMS Then
                If DCSApp.BlnMessaging Then
                    gStrMastersMenu(25) = Trim("MessagingMaster")
                End If
            Else
                frmMDIParent.TSMMessaging.Visible = False
            End If
        Catch ex As Exception
            ' Errors here are only reported. The arrays keep whatever was written before the
            ' failure, and the next Try block still builds the remaining sections.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Try
            Dim cntrl As New sqlControl
            Dim tempcntrl As New sqlControl
            ' The value returned by inittblvchtype becomes the upper bound of three parallel
            ' arrays (name, ID, shortcut key). These are always written at the same index, so
            ' entry n in each describes the same voucher type.
            Dim tblVchtypeMaxCount As Integer = (inittblvchtype())
            ReDim gStrTransMenu(tblVchtypeMaxCount)
            ReDim gStrTransMenuID(tblVchtypeMaxCount)
            ReDim gStrTransMenuShortKey(tblVchtypeMaxCount)

            ' Analysis slots 0 to 9 are filled below; slot 10 is never assigned and stays empty.
            ReDim gStrAnalysisMenu(10)

            ' This is the next free position in the transaction arrays. Parent and child entries
            ' share it, so each parent's children follow it directly.
            Dim lngArrayVchindex As Long = 0
            For tblVchtypeCount As Long = 0 To UBound(mytblVchtype.VchTypeID)
                ' Only active rows whose VchTypeID equals their own ParentID count as top-level
                ' voucher types. For example, a row with ID 5 and parent 5 is listed here, while a
                ' row with ID 12 and parent 5 is skipped in this pass.
                If (Val(mytblVchtype.ActiveStatus(tblVchtypeCount)) = 1) And (Val(mytblVchtype.VchTypeID(tblVchtypeCount)) = Val(mytblVchtype.ParentID(tblVchtypeCount))) Then
                    Dim strvouchertype As String = mytblVchtype.VchType(tblVchtypeCount)
                    ' The permission key is the voucher type ID followed by "KEY", so ID 5 is
                    ' checked as "5KEY".
                    If CheckUserPermission(UserActivity.DisplayWindow, mytblVchtype.VchTypeID(tblVchtypeCount) & "KEY", True, "") Then
                        gStrTransMenu(lngArrayVchindex) = mytblVchtype.VchType(tblVchtypeCount)
                        gStrTransMenuID(lngArrayVchindex) = mytblVchtype.VchTypeID(tblVchtypeCount)
                        gStrTransMenuShortKey(lngArrayVchindex) = mytblVchtype.ShortKey(tblVchtypeCount)
                    End If
                    ' The index advances whether or not permission was granted, so a refused
                    ' parent leaves an empty slot. A refused child below leaves no gap, because
                    ' the child index only advances on success.
                    lngArrayVchindex = lngArrayVchindex + 1

                    ' Child voucher types are added only when the extra voucher creation feature
                    ' is on.
                    If SoftwareFEatures.ExtraVoucherCreation = True Then 'add extra child voucher
                        Dim I As Integer
                        Dim J As Integer
                        I = mytblVchtypelOCATE(0, CInt(Val(mytblVchtype.ParentID(tblVchtypeCount))))
                        If I > 0 Then
                            For J = 0 To I
                                If mytblVchtypeChild.ActiveStatus(J) = 1 Then
                                    If CheckUserPermission(UserActivity.DisplayWindow, mytblVchtypeChild.VchTypeID(J) & "KEY", True, "") Then
                                        ' The leading spaces and bullet mark a child so that it
                                        ' reads as nested under the parent written just before it.
                                        gStrTransMenu(lngArrayVchindex) = "    •" & " " & mytblVchtypeChild.VchType(J)
                                        gStrTransMenuID(lngArrayVchindex) = mytblVchtypeChild.VchTypeID(J)
                                        gStrTransMenuShortKey(lngArrayVchindex) = mytblVchtypeChild.ShortKey(J)
                                        lngArrayVchindex = lngArrayVchindex + 1
                                    End If
                                End If
                            Next J
                        End If
                    End If
                End If
            Next tblVchtypeCount

            ' Analysis positions are fixed by index, not by statement order. GiftVoucherView is
            ' written to 9 and DashBoard to 8 before Customer Analysis goes to 7.
            If CheckUserPermission(UserActivity.DisplayWindow, "Biz Search", True, "") Then
                gStrAnalysisMenu(0) = Trim("Biz Search")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Edit Window", True, "") Then
                gStrAnalysisMenu(1) = Trim("Edit Window")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "22KEY", True, "") Then
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "23KEY", True, "") Then
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Cheque Register", True, "") And SoftwareFEatures.FinancialAccounts Then
                gStrAnalysisMenu(2) = Trim("Cheque Register")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Item Analysis", True, "") Then
                gStrAnalysisMenu(3) = Trim("Item Analysis")
            End If
            ' GiftVoucherView also requires the customer offer feature, on top of the permission.
            If CheckUserPermission(UserActivity.DisplayWindow, "GiftVoucherView", True, "") And SoftwareFEatures.CustomerOffer Then
                gStrAnalysisMenu(9) = Trim("GiftVoucherView")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Item View", True, "") Then
                gStrAnalysisMenu(4) = Trim("Item View")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Customer View", True, "") Then
                gStrAnalysisMenu(5) = Trim("Customer View")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Supplier View", True, "") Then
                gStrAnalysisMenu(6) = Trim("Supplier View")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "DashBoard", True, "") Then
                gStrAnalysisMenu(8) = Trim("DashBoard")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Customer Analysis", True, "") Then
                gStrAnalysisMenu(7) = Trim("Customer Analysis")
            End If


            ' The whole accounts menu requires FinancialAccounts; without it, every slot from 0 to
            ' 12 stays empty.
            If SoftwareFEatures.FinancialAccounts Then
                If CheckUserPermission(UserActivity.DisplayWindow, "DayBook", True, "") Then

                    gStrAccountsMenu(0) = Trim("Day Book")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "CashBook", True, "") Then

                    gStrAccountsMenu(1) = Trim("Cash Book")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "TrialBalance", True, "") Then

                    gStrAccountsMenu(2) = Trim("Trial Balance")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "ProfitandLossAccount", True, "") Then

                    gStrAccountsMenu(3) = Trim("Profit and Loss Account")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "BalanceSheet", True, "") Then

                    gStrAccountsMenu(4) = Trim("Balance Sheet")
                End If
                If CheckUserPermission(UserActivity.DisplayWindow, "ReceiptsPaymentsAccount", True, "") Then

                    gStrAccountsMenu(5) = Trim("Receipts Payments Account")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "ReceiptsPaymentsBankColumnar", True, "") Then

                    gStrAccountsMenu(6) = Trim("Receipts Payments Bank Columnar")
                End If
                If CheckUserPermission(UserActivity.DisplayWindow, "IncomeandExpenditureAccount", True, "") Then

                    gStrAccountsMenu(7) = Trim("Income and Expenditure Account")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "CashFlow", True, "") Then

                    gStrAccountsMenu(8) = Trim("Cash Flow")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "FundFlow", True, "") Then

                    gStrAccountsMenu(9) = Trim("Fund Flow")
                End If
                If CheckUserPermission(UserActivity.DisplayWindow, "RatioAnalysis", True, "") Then

                    gStrAccountsMenu(10) = Trim("Ratio Analysis")
                End If
                If CheckUserPermission(UserActivity.DisplayWindow, "NegativeLedger", True, "") Then

                    gStrAccountsMenu(11) = Trim("Negative Ledger")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "BankReconciliation", True, "") Then

                    gStrAccountsMenu(12) = Trim("Bank Reconciliation")
                End If
            End If

            ' Report slots 0, 13 to 15, 19 and 20 are never filled in this method.
            If CheckUserPermission(UserActivity.DisplayWindow, "StockReports", True, "") Then

                gStrReportMenu(1) = Trim("Stock Reports")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "SalesReports", True, "") Then

                gStrReportMenu(2) = Trim("Sales Reports")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "SalesReturnReports", True, "") Then

                gStrReportMenu(3) = Trim("Sales Return Reports")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseReports", True, "") Then

                gStrReportMenu(4) = Trim("Purchase Reports")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseReturnReports", True, "") Then

                gStrReportMenu(5) = Trim("Purchase Return Reports")
            End If
            ' Delivery note, receipt note and order reports are offered only when the order and
            ' delivery note feature is on.
            If SoftwareFEatures.OrderDeliveryNoteproces = True Then
                If CheckUserPermission(UserActivity.DisplayWindow, "DeliveryNoteReports", True, "") Then

                    gStrReportMenu(6) = Trim("DeliveryNote Reports")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "ReceiptNoteReports", True, "") Then

                    gStrReportMenu(7) = Trim("ReceiptNote Reports")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "SalesOrderReports", True, "") Then

                    gStrReportMenu(8) = Trim("SalesOrder Reports")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseOrderReports", True, "") Then

                    gStrReportMenu(9) = Trim("PurchaseOrder Reports")
                End If
            End If

            ' The stock transfer report needs the feature flag, DCSApp.BlnCostCentre and the
            ' permission, all three.
            If SoftwareFEatures.BlnCostCentre = True Then
                If DCSApp.BlnCostCentre Then
                    If CheckUserPermission(UserActivity.DisplayWindow, "StockTransferReports", True, "") Then

                        gStrReportMenu(10) = Trim("Stock Transfer Reports")
                    End If
                End If
            End If

            If SoftwareFEatures.FinancialAccounts Then


                If CheckUserPermission(UserActivity.DisplayWindow, "AccountsReports", True, "") Then

                    gStrReportMenu(11) = Trim("Accounts Reports")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "AnalysisReports", True, "") Then

                    gStrReportMenu(12) = Trim("Analysis Reports")
                End If
            End If

            ' Slot 16 holds either the VAT report (mode 1) or the GST report (mode 2). Mode 0, or
            ' any other value, leaves it empty.
            If DCSApp.IntTaxmodeNONEVATGST = 1 Then
                If CheckUserPermission(UserActivity.DisplayWindow, "VATReport", True, "") Then

                    gStrReportMenu(16) = Trim("VAT Report")
                End If

            Else 'gst
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    If CheckUserPermission(UserActivity.DisplayWindow, "GSTReport", True, "") Then

                        gStrReportMenu(16) = Trim("GST Report")
                    End If
                End If
            End If

            ' The repacking and physical stock reports are gated by FinancialAccounts here, not by
            ' the repacking feature.
            If SoftwareFEatures.FinancialAccounts Then
                If CheckUserPermission(UserActivity.DisplayWindow, "RepackingReports", True, "") Then

                    gStrReportMenu(17) = Trim("Repacking Reports")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "PhysicalStockReports", True, "") Then

                    gStrReportMenu(18) = Trim("Physical Stock Reports")
                End If
            End If
            ' User group, user, change password and activity monitor are listed only with
            ' FinancialAccounts. Logout and Exit at slots 5 and 6 are always added, so every user
            ' can leave.
            If SoftwareFEatures.FinancialAccounts Then
                If CheckUserPermission(UserActivity.DisplayWindow, "User Group", True, "") Then

                    gStrUserAdminMenu(1) = Trim("User Group")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "User", True, "") Then

                    gStrUserAdminMenu(2) = Trim("User")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "Change Password", True, "") Then

                    gStrUserAdminMenu(3) = Trim("Change Password")
                End If

                If CheckUserPermission(UserActivity.DisplayWindow, "Activity Monitor", True, "") Then

                    gStrUserAdminMenu(4) = Trim("Activity Monitor")
                End If
            End If
            gStrUserAdminMenu(5) = Trim("Logout")

            gStrUserAdminMenu(6) = Trim("Exit")

            If CheckUserPermission(UserActivity.DisplayWindow, "CommandWindow", True, "") Then

                gStrToolsMenu(1) = Trim("CommandWindow")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "DataMigration", True, "") Then

                gStrToolsMenu(2) = Trim("DataMigration")
            End If

            If SoftwareFEatures.BarCode Then
                If CheckUserPermission(UserActivity.DisplayWindow, "BarcodeManager", True, "") Then

                    gStrToolsMenu(3) = Trim("BarcodeManager")
                End If
            End If
            If SoftwareFEatures.pricelist Then
                If CheckUserPermission(UserActivity.DisplayWindow, "PricelistUpdator", True, "") Then

                    gStrToolsMenu(4) = Trim("PricelistUpdator")
                End If
            End If

            If SoftwareFEatures.MobileAppNexeraConnect Then
                If CheckUserPermission(UserActivity.DisplayWindow, "ERPConnect", True, "") Then

                    gStrToolsMenu(5) = Trim("ERPConnect")
                End If
            End If
            If DCSApp.blnBatchCode Then
                If CheckUserPermission(UserActivity.DisplayWindow, "BatchDeactivator", True, "") Then

                    gStrToolsMenu(6) = Trim("BatchDeactivator")
                End If
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Backup Database", True, "") Then

                gStrToolsMenu(7) = Trim("Backup Database")
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Restore Database", True, "") Then
                ' Restore needs both the permission and admin status.
                If DCSApp.gBlnIsAdmin Then
                    gStrToolsMenu(8) = Trim("Restore Database")
                End If
            End If

            If CheckUserPermission(UserActivity.DisplayWindow, "Unicode Language Editor", True, "") Then
                gStrToolsMenu(9) = Trim("Unicode Language Editor")
            End If


            If CheckUserPermission(UserActivity.DisplayWindow, "GroupSMS", True, "") Then
                gStrToolsMenu(10) = Trim("GroupSMS")
            End If
            If CheckUserPermission(UserActivity.DisplayWindow, "Transaction Transformation", True, "") Then
                gStrToolsMenu(11) = Trim("Transaction Transformation")
            End If
            ' Clear all Data depends only on admin status, with no permission check.
            If DCSApp.gBlnIsAdmin Then
                gStrToolsMenu(12) = Trim("Clear all Data")
            End If

            ' Main menu labels are set unconditionally, even when every entry in a section was
            ' refused.
            gStrMainMenu(0) = Trim("Settings")
            gStrMainMenu(1) = Trim("Masters")
            gStrMainMenu(2) = Trim("Transactions")
            gStrMainMenu(3) = Trim("Analysis")
            gStrMainMenu(4) = Trim("Accounts")
            gStrMainMenu(5) = Trim("Reports")
            gStrMainMenu(6) = Trim("User Admin")
            gStrMainMenu(8) = Trim("Tools")

            ' Window and help entries are also unconditional. Only windows slots 0 and 1 of the
            ' twelve are filled.
            gStrWindowsMenu(0) = "Minimize All Windows"
            gStrWindowsMenu(1) = "Close All Windows"
            gStrhelpmenu(0) = "TeamViewer"

            gStrhelpmenu(1) = "Contact Customer Support"


            gStrhelpmenu(2) = "Premium AMC Support"

            gStrhelpmenu(3) = "Youtube Tutorial"
            Dim strFilterSearch As String = ""

            ' AddAddressBar is called with an empty filter string.
            AddAddressBar(strFilterSearch)


            ' fillmenu runs after every array above is filled and inside the same Try, so an
            ' earlier error in this block skips it.
            frmMDIParent.fillmenu()
            Me.lblSoftwareType.Text = DCSApp.SoftwareType
            lblCDKey.Font = New Font("Tahoma", 7, FontStyle.Bold)
            ' The cursor is restored here on success; the Catch does the same on failure.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try


        ' This sits outside both Try blocks, so the explorer grid gets the main menu even if the
        ' other arrays failed to build. An exception here is not caught in this method.
        FillExplorerMenuArrayToGrid(gStrMainMenu, 0, False)
        ' Form.Opacity is a fraction from 0 to 1, and WinForms treats larger values as 1, so 50
        ' leaves the form fully opaque.
        Me.Opacity = 50

    End Sub

End Class
