' Dispatches a selection from the explorer's menu grid, given as its caption text, either forward
' into a submenu or form, or back to the main menu. Submenu entries refill DGVExplorer through
' FillExplorerMenuArrayToGrid with one of the global menu arrays and add a path through
' AddAddressBar. Leaf entries first pass CheckUserPermission and then open a form, mostly through
' LoadForm keyed by the caption. Captions matched by no name are tried as voucher entries: the
' selected grid row's second cell supplies a voucher type ID, and that type's parent decides
' whether a voucher form opens. Errors are caught once at the end, shown in a message box, and
' reported to the caller as False.
Partial Public Class frmExplorer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the caption matched a handled entry. It returns False, the default value,
    ''' when nothing matched, a voucher parent type was not accepted, the Create or Delete Company
    ''' permission failed, or an error occurred. bForward chooses between opening and going back,
    ''' and most leaf entries also need bNew True to open a form. SelID and VchtypeID may be passed
    ''' in; when they are zero they are filled from the selected grid row.
    ''' </summary>
    Function FillExplorerMenu(Optional ByVal bForward As Boolean = True, Optional ByVal bNew As Boolean = True, Optional ByVal strSelText As String = "", Optional ByVal SelID As Long = 0, Optional ByVal blnTransmenu As Boolean = False, Optional ByVal VchtypeID As Long = 0) As Boolean
        ' Any runtime error jumps to ErrPart, so the caller gets False instead of an exception.
        ' This includes reading SelectedRows(0) when no row is selected, or calling ToString on an
        ' empty cell value.
        On Error GoTo ErrPart
        ' The selected row drives SelID only when the grid's Tag is the text "True"; a non-zero
        ' SelID passed by the caller is kept as is.
        If DGVExplorer.Tag = "True" Then
            ' Val turns the second cell's text into a number, so non-numeric text counts as 0 and
            ' still passes the >= 0 test; a negative ID skips the lookup.
            If SelID = 0 And Val(DGVExplorer.SelectedRows(0).Cells.Item(1).Value.ToString) >= 0 Then
                ' The parent type replaces SelID. For a row whose second cell reads 12, the lookup
                ' runs against tblvchType with the clause where VchTypeID=12 and returns that
                ' row's ParentID, which the voucher branch later checks against VchTypes.
                SelID = GetTableValue("tblvchType", "ParentID", " where VchTypeID=" & Val(DGVExplorer.SelectedRows(0).Cells.Item(1).Value.ToString))
            End If
        End If
        ' All spaces are removed, so a caption such as "Create Company" matches the Case label
        ' "CreateCompany". The cleaned text is also what later branches pass to permission checks,
        ' the address bar and LoadForm.
        strSelText = Replace(strSelText, " ", "")
        Select Case Trim(strSelText)

            ' Top-level menu entries follow one pattern: forward fills the grid with the submenu
            ' array and records the path, and back restores the main menu.
            Case "Settings"
                If bForward Then
                    FillExplorerMenuArrayToGrid(gStrSettings)
                    AddAddressBar("Settings->")
                Else
                    ' Going back from Settings restores the main menu without touching the address
                    ' bar.
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True

            ' Unlike most entries, a failed permission check here exits early, so the caller sees
            ' False rather than True.
            Case "CreateCompany"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Create Company") Then
                            AddAddressBar("Settings->Create Company")
                            ' The form is made an MDI child of frmMDIParent before Show, so it
                            ' opens inside the main window rather than as a separate top-level
                            ' window.
                            frmCompanySettings.MdiParent = frmMDIParent
                            frmCompanySettings.Show()
                            frmCompanySettings.Focus()
                        Else
                            Exit Function
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            Case "DeleteCompany"
                If bForward Then
                    ' Permission is checked before bNew, so even a forward call with bNew False
                    ' returns False when the user lacks the Delete Company right.
                    If CheckUserPermission(UserActivity.DisplayWindow, "Delete Company") = False Then Exit Function
                    If bNew Then
                        AddAddressBar("Settings->Delete Company")
                        ' LoadForm receives an upper-case key here, while the address bar keeps
                        ' the spaced caption.
                        LoadForm("DELETECOMPANY", False, 0)

                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            Case "ApplicationSettings"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Application Settings") Then
                            AddAddressBar("Settings->ApplicationSettings")
                            ' The settings form is placed at the parent's top-left corner and
                            ' sized from frmMDIParent minus fixed margins of 37 and 110 pixels. It
                            ' therefore matches the main window's size at the moment it opens.
                            frmsettings.MdiParent = frmMDIParent
                            frmsettings.Top = 0
                            frmsettings.Left = 0
                            frmsettings.Width = frmMDIParent.Width - 37
                            frmsettings.Height = frmMDIParent.Height - 110
                            frmsettings.Show()
                            frmsettings.Focus()
                        End If
                    Else
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            Case "RegisterApplication"
                If bForward Then
                    If CheckUserPermission(UserActivity.DisplayWindow, "Register Application") Then
                        If bNew Then
                            AddAddressBar("Settings->RegisterApplication")

                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            Case "Masters"
                If bForward Then
                    AddAddressBar("Masters->")
                    FillExplorerMenuArrayToGrid(gStrMastersMenu)
                Else
                    ' Going back from Masters, Transactions and Analysis passes 1 as the second
                    ' argument. The leaf groups pass their own values: 2 for vouchers, 3 for
                    ' analysis items, 4 for accounts, 5 for reports, 6 for user admin and 7 for
                    ' tools. Settings, Accounts, Reports, UserAdmin and Tools go back without one.
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 1)
                End If
                Return True
            ' Master entries share one path: the cleaned caption is the permission key, the
            ' address suffix and the LoadForm key. A new master therefore needs a permission name
            ' and form key with exactly the same spelling as its caption.
            Case "MessagingMaster", "HSNCode", "TaxClass", "Category", "Department", "Unit", "State", "TaxMode", "Area", "Agent", "ProductGroup", "Manufacturer", "CurrencyConversion", "TaxLedger", "Ledger", "Employee", "CostCentre", "ItemMaster", "VoucherType", "Currency", "AccountGroup", "SmsScheme", "EmployeeCategory", "Customer", "Supplier", "GroupItem"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, strSelText) Then
                            AddAddressBar("Masters->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 1)
                End If
                Return True
            Case "Transactions"
                If bForward Then
                    ' Only the transactions menu is filled with the third argument set to True.
                    FillExplorerMenuArrayToGrid(gStrTransMenu, , True)
                    AddAddressBar("Transactions")
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 1)
                End If
                Return True
            Case "Analysis"
                If bForward Then
                    FillExplorerMenuArrayToGrid(gStrAnalysisMenu)
                    AddAddressBar("Analysis")
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 1)
                End If
                Return True
            Case "ChequeRegister"
                If bForward Then
                    If bNew Then
                        ' Analysis-group items open their forms without updating the address bar,
                        ' unlike master, report and tool items.
                        If CheckUserPermission(UserActivity.DisplayWindow, "Cheque Register") Then
                            LoadForm("ChequeRegister", False, 0)
                        End If

                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "BizSearch"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Biz Search") Then
                            ' Biz Search opens frmEditWindow, the same form as Edit Window, placed
                            ' at the parent's origin and sized to this explorer form's current
                            ' width and height.
                            frmEditWindow.MdiParent = frmMDIParent
                            frmEditWindow.Top = 0
                            frmEditWindow.Left = 0
                            ' The width is round-tripped through text and Val, which gives back
                            ' the same whole number before it is assigned.
                            frmEditWindow.Width = Val(Me.Width.ToString)
                            frmEditWindow.Height = Val(Me.Height.ToString)
                            frmEditWindow.Show()
                            frmEditWindow.Focus()
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "DashBoard"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "DashBoard") Then
                            LoadForm("DashBoard", False, 0)
                        End If

                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "CustomerAnalysis"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Customer Analysis") Then
                            LoadForm("CUSTOMERANALYSIS", False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "ItemAnalysis"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Item Analysis") Then
                            LoadForm("ITEMANALYSIS", False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "GiftVoucherView"
                If bForward Then
                    If bNew Then
                        ' GiftVoucherView is gated by the "Item View" permission and loads the
                        ' upper-cased key GIFTVOUCHERVIEW.
                        If CheckUserPermission(UserActivity.DisplayWindow, "Item View") Then
                            LoadForm(strSelText.ToUpper, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "ItemView"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Item View") Then
                            LoadForm(strSelText.ToUpper, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "SupplierView", "CustomerView"
                If bForward Then
                    If bNew Then
                        ' VB's Or does not short-circuit, so both permission checks run; either
                        ' right is enough for both entries. The form key is the upper-cased
                        ' caption, for example SUPPLIERVIEW.
                        If (CheckUserPermission(UserActivity.DisplayWindow, "Supplier View") Or CheckUserPermission(UserActivity.DisplayWindow, "Customer View")) Then
                            LoadForm(strSelText.ToUpper, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "EditWindow"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Edit Window") Then
                            frmEditWindow.MdiParent = frmMDIParent
                            frmEditWindow.Top = 0
                            frmEditWindow.Left = 0
                            frmEditWindow.Width = Val(Me.Width.ToString)
                            frmEditWindow.Height = Val(Me.Height.ToString)
                            frmEditWindow.Show()
                            frmEditWindow.Focus()
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "AssetRegister"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Asset Register") Then
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 3)
                End If
                Return True
            Case "Accounts"
                If bForward Then
                    FillExplorerMenuArrayToGrid(gStrAccountsMenu)
                    AddAddressBar("Accounts")
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            ' Every accounting entry in this list is gated by the single "Day Book" permission,
            ' and its form key is the upper-cased caption, for example TRIALBALANCE for "Trial
            ' Balance".
            Case "DayBook", "CashBook", "TrialBalance", "ProfitandLossAccount", "BalanceSheet", "FundFlow", "RatioAnalysis", "CashFlow", "BankReconciliation", "ReceiptsPaymentsAccount", "ReceiptsPaymentsBankColumnar", "IncomeandExpenditureAccount", "NegativeLedger"
                If bForward Then
                    If CheckUserPermission(UserActivity.DisplayWindow, "Day Book") Then
                        If bNew Then
                            LoadForm(strSelText.ToUpper, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 4)
                End If
                Return True
            Case "EndOfYear"
                If bForward Then
                    If CheckUserPermission(UserActivity.DisplayWindow, "End of Year") Then
                        If bNew Then
                            MsgBox("this feature is Under progress.Please wait till next update")
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 4)
                End If
                Return True
            Case "EndOfMonth"
                If bForward Then
                    If CheckUserPermission(UserActivity.DisplayWindow, "Bank Reconciliation") Then
                        If bNew Then
                            MsgBox("this feature is Under progress.Please wait till next update")
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 4)
                End If
                Return True
            Case "Reports"
                If bForward Then
                    FillExplorerMenuArrayToGrid(gStrReportMenu)
                    AddAddressBar("Reports")
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)

                End If
                Return True
            Case "SalesReports", "PurchaseReports", "StockTransferReports", "AccountsReports", "PurchaseOrderReports", "SalesOrderReports", "StockReports", "AnalysisReports", "SalesReturnReports", "PurchaseReturnReports", "DeliveryNoteReports", "ReceiptNoteReports", "VATReport", "GSTReport", "RepackingReports", "PhysicalStockReports"
                If bForward Then
                    ' Report entries check permission against the upper-cased caption. They record
                    ' the address before the bNew test, so a forward call with bNew False still
                    ' updates the address bar.
                    If CheckUserPermission(UserActivity.DisplayWindow, strSelText.ToUpper) Then
                        AddAddressBar("Reports->" & strSelText)
                        If bNew Then
                            LoadForm(strSelText.ToUpper, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 5)
                End If
                Return True
            Case "UserAdmin"
                If bForward Then
                    FillExplorerMenuArrayToGrid(gStrUserAdminMenu)
                    AddAddressBar("UserAdmin")
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            ' User-admin entries use the cleaned caption unchanged as permission key, address
            ' suffix and form key.
            Case "UserGroup", "User", "ChangePassword", "ActivityMonitor"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, strSelText) Then
                            AddAddressBar("UserAdmin->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 6)
                End If
                Return True
            ' Logout opens its form with no permission check and no address entry, whatever the
            ' user's rights.
            Case "Logout"
                If bForward Then
                    If bNew Then
                        LoadForm(strSelText, False, 0)
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 6)
                End If
                Return True
            Case "Tools"
                If bForward Then
                    FillExplorerMenuArrayToGrid(gStrToolsMenu)
                    AddAddressBar("Tools")
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu)
                End If
                Return True
            ' These tools use the cleaned caption as permission key, address suffix and form key.
            Case "BarcodeManager", "PricelistUpdator", "ERPConnect", "BatchDeactivator"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, strSelText) Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            ' Each single-item tool case below names its permission explicitly, some with spaces.
            ' The address suffix and form key still come from the cleaned caption.
            Case "CommandWindow"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "CommandWindow") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            Case "UnicodeLanguageEditor"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Unicode Language Editor") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            Case "BackupDatabase"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Backup Database") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            Case "DataMigration"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Data Migration") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            Case "RestoreDatabase"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "Restore Database") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            Case "GroupSMS"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "GroupSMS") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            Case "Transaction Transformation"
                If bForward Then
                    If bNew Then
                        If CheckUserPermission(UserActivity.DisplayWindow, "TransactionTransformation") Then
                            AddAddressBar("Tools->" & strSelText)
                            LoadForm(strSelText, False, 0)
                        End If
                    End If
                Else
                    FillExplorerMenuArrayToGrid(gStrMainMenu, 7)
                End If
                Return True
            ' End stops the whole application at once, so nothing after it in this method runs and
            ' no value is returned.
            Case "Exit"
                End
            ' Captions matched by no name above are tried as voucher entries from the transactions
            ' menu.
            Case Else
                ' A voucher type passed by the caller wins. Otherwise the selected row's second
                ' cell supplies it, but only a positive value is taken, so a zero, negative or
                ' non-numeric cell leaves VchtypeID at 0.
                If VchtypeID = 0 Then
                    If Val(DGVExplorer.SelectedRows(0).Cells.Item(1).Value.ToString) > 0 Then
                        VchtypeID = Val(DGVExplorer.SelectedRows(0).Cells.Item(1).Value.ToString)
                    Else
                    End If
                End If
                Select Case Trim(strSelText)

                    ' Only these captions go on; any other unmatched text falls out of both Select
                    ' blocks and returns False.
                    Case "Sales", "Purchase", "DeliveryNote", "ReceiptNote", "Stock Journal", "Receipts", "Payments", "CreditNote", "DebitNote", "StockTransfer"

                        ' SelID holds the parent voucher type, from the lookup at the top or from
                        ' the caller. The form opens only when it is one of the listed VchTypes
                        ' members.
                        Select Case SelID
                            Case VchTypes.SalesOrder, VchTypes.Purchaseorder, VchTypes.Sales, VchTypes.Purchase, VchTypes.CreditNote, VchTypes.DebitNote, VchTypes.DeliveryNote, VchTypes.ReceiptNote, VchTypes.Receipts, VchTypes.Payments, VchTypes.PrimarySales, VchTypes.SalesPerforma, VchTypes.PurchasePerforma, VchTypes.StockTransfer, VchTypes.StockJournal, VchTypes.Debitnotevat, VchTypes.Creditnotevat
                                If bForward Then
                                    If bNew Then
                                        ' LoadForm gets no form name here and instead receives the
                                        ' voucher type ID and its parent type, with the other
                                        ' flags False and 0.
                                        LoadForm("", False, 0, False, VchtypeID, SelID)
                                    End If
                                Else
                                    ' Going back from a voucher entry passes 2 as the second
                                    ' argument to the main-menu fill.
                                    FillExplorerMenuArrayToGrid(gStrMainMenu, 2)
                                End If
                                Return True
                            Case Else
                                ' A parent type that is not listed ends the call with False and
                                ' opens no form.
                                Exit Function
                        End Select
                End Select
        End Select
        ' Reached when the caption matches no case, leaving the result False.
        Exit Function
ErrPart:
        ' The error text is shown as an information message and the cursor is reset to the default
        ' before the function returns False.
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Me.Cursor = Cursors.Default
        Exit Function
        Resume
        Me.Cursor = Cursors.Default
    End Function

End Class
