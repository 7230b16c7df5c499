' Opens any screen of the application inside the main MDI window through a single function of the
' mdlMain module. A zero voucher type takes the by-name path. There the name is checked against
' user permissions and added to the recent documents. A Select Case on the upper-cased name then
' creates a form or reuses a default instance, parents it to frmMDIParent, docks it, shows it, and
' usually passes EditMode and refID to its Loadwindow. A nonzero voucher type takes the voucher
' path instead. It reads the stored parent type, touch-screen flag and name from the shared
' mytblVchtype table, checks the counter session and a per-parent permission key, and opens the
' voucher form that the parent type selects. When a stock journal transaction is passed, the
' voucher form imports it, returns the text through strImportResult and closes, and the main
' window's cursor is put back to Default at the end of the Try and in the Catch.
Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Web.Script.Serialization
Imports System.Reflection


Imports BarcodeFree
Imports ThoughtWorks.QRCode.Codec.QRCodeEncoder 'QR Barcode encoding
Imports System.Web
Imports Newtonsoft.Json
Imports System.Text

Imports System.Dynamic
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms.DataVisualization.Charting


Partial Module mdlMain


    ''' <summary>
    ''' Opens a screen by name when VchtypeID is 0, otherwise the voucher window for that voucher
    ''' type. It returns True only in branches that assign it. Some branches open a window or dialog
    ''' without doing so, and an unmatched name or parent type returns False with nothing shown.
    ''' strImportResult is written only when trans is given and an import runs.
    ''' </summary>
    Public Function LoadForm(FormName As String, Optional EditMode As Boolean = False, Optional refID As Long = 0, Optional blnSupressUserPermission As Boolean = False, Optional VchtypeID As Long = 0, Optional ParentVchTypeID As Long = 0, Optional BlnOpenIndividual As Boolean = False, Optional blnNoStartTrans As Boolean = False, Optional Passingform As Form = Nothing, Optional loadtomemoryOnly As Boolean = False, Optional trans As clstransactionStockJournal = Nothing, Optional ByRef strImportResult As String = "") As Boolean
        ' One Try covers both paths. A failure in any constructor, DockChildForm, Loadwindow or
        ' import call therefore skips the rest of that branch, including its Focus, its LoadForm
        ' assignment and the cursor reset after the Select, and control goes straight to the
        ' Catch.
        Try
            ' formname1 is filled only on the voucher path, from the matching voucher-type row. It
            ' is the title later handed to AddToRecentDocuments there, while the by-name path
            ' records FormName itself.
            Dim formname1 As String
            ' blnTouchScreen starts as False. A voucher type missing from the table, or one whose
            ' stored flag reads as 0, therefore opens the standard frmtransaction layout rather
            ' than the batch or touch layouts.
            Dim blnTouchScreen As Boolean
            ' Every Exit Function below relies on this assignment to report failure, because none
            ' of them sets the return value itself before leaving.
            LoadForm = False
            ' Zero takes the by-name branch. Any other value takes the voucher branch, where
            ' FormName is not used.
            If Val(VchtypeID.ToString) = 0 Then
                ' LOGOUT and EXIT skip the permission check, so a user denied every window can
                ' still leave.
                If FormName.ToUpper = "LOGOUT" Or FormName.ToUpper = "EXIT" Then
                Else
                    ' The permission key is FormName as the caller spelled it, while the Select
                    ' Case below compares the upper-cased name. Two spellings that reach the same
                    ' case are therefore passed to the check as different keys. A refusal returns
                    ' here before any recent-document entry is added or any window is created.
                    If Not CheckUserPermission(UserActivity.DisplayWindow, FormName, False, "") Then
                        Exit Function 'CheckUserPermission If
                    End If
                End If

                ' This is recorded before the Select Case. The entry is therefore added even when
                ' the name matches no case or a branch exits without opening anything, and also
                ' for LOGOUT and EXIT.
                AddToRecentDocuments(CInt(VchtypeID), FormName, 0, EditMode, refID)
                ' FormName is upper-cased, and each label is an upper-case literal or .ToUpper of
                ' one. Matching therefore ignores case, but spaces must match exactly. A name
                ' matching nothing falls through with LoadForm False.
                Select Case (UCase(FormName.ToString.ToUpper))
                    ' Opens the backup manager's default instance in Settings mode for the current
                    ' company code. Unlike the backup and restore cases, it shows the window
                    ' non-modally inside the main window. Like them, it never assigns LoadForm, so
                    ' the caller receives False even when the window appears.
                    Case "DeleteCompany".ToUpper
                        ' When LoadWindow returns False, the default instance is closed and
                        ' disposed, so the next reference gets a fresh form.
                        If frmBackupManager.LoadWindow(frmBackupManager.BackupRestore.Settings, DCSApp.CompanyCode) Then
                            ' MdiParent is set only in this case. The backup and restore cases
                            ' leave the instance top-level so that it can go through ShowDialog,
                            ' which WinForms allows only for top-level forms.
                            frmBackupManager.MdiParent = frmMDIParent
                            ' The settings handler is called directly with Nothing for sender and
                            ' arguments, so it must not rely on either.
                            frmBackupManager.btnSettings_Click(Nothing, Nothing)
                            frmBackupManager.Show()
                            frmBackupManager.Focus()
                        Else
                            frmBackupManager.Close()
                            frmBackupManager.Dispose()
                        End If


                    ' Both spellings reach the same code. No route through this case assigns
                    ' LoadForm, so the caller gets False whether the external tool starts or the
                    ' built-in window opens.
                    Case "BACKUP DATABASE", "BACKUPDATABASE"
                        ' The external BackupMGR.exe in the startup folder is preferred. The
                        ' built-in backup window is used only when that file is missing.
                        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\BackupMGR.exe") Then
                            ' Arguments are joined with "<>" in the order server name, 1, company
                            ' code, 101. With Wait False the call returns at once without waiting
                            ' for the backup to finish.
                            Shell(Application.StartupPath & "\BackupMGR.exe  " & DCSApp.SqlServerName & "<>1<>" & DCSApp.CompanyCode & "<>101", AppWinStyle.MinimizedFocus, False, -1)
                        Else
                            ' The built-in route is reached only when BackupMGR.exe is absent from
                            ' the startup folder. It loads the same default instance used by the
                            ' settings and restore cases, this time in Backup mode for the current
                            ' company code.
                            If frmBackupManager.LoadWindow(frmBackupManager.BackupRestore.Backup, DCSApp.CompanyCode) Then
                                ' The dialog is modal, so LoadForm returns only after it closes.
                                frmBackupManager.ShowDialog()
                            Else
                                frmBackupManager.Close()
                                frmBackupManager.Dispose()
                            End If
                        End If

                    Case "RESTORE DATABASE", "RESTOREDATABASE"
                        ' The Tools menu's Restore Database: the backup window on its restore page.
                        If frmBackupManager.LoadWindow(frmBackupManager.BackupRestore.Restore, DCSApp.CompanyCode) Then
                            ' The restore-settings handler runs before ShowDialog, so whatever it
                            ' prepares is in place when the modal loop starts. It receives Nothing
                            ' for sender and arguments and must not depend on them.
                            frmBackupManager.btnSettingsRestore_Click(Nothing, Nothing)
                            frmBackupManager.ShowDialog()
                        Else
                            frmBackupManager.Close()
                            frmBackupManager.Dispose()
                        End If

                    Case "GROUPSMS"
                        '******************************
                        Dim FRMGROUPSMSE As frmGroupSMS
                        ' Loadwindow later receives 2, the string "0", 0 and three empty strings.
                        ' These values are fixed and ignore EditMode and refID, so group SMS opens
                        ' the same way whatever the caller passes.
                        FRMGROUPSMSE = New frmGroupSMS
                        FRMGROUPSMSE.MdiParent = frmMDIParent
                        ' Loadwindow runs after Show, and so after the form's Load event. The
                        ' values it sets are the ones left on screen.
                        Call DockChildForm(FRMGROUPSMSE, "full")
                        FRMGROUPSMSE.Show()
                        Call FRMGROUPSMSE.Loadwindow(2, CStr(0), 0, "", "", "")
                        FRMGROUPSMSE.Focus()
                        LoadForm = True
                        '******************************
                    Case "TRANSACTION TRANSFORMATION"
                        '******************************
                        Dim frmTransformWindow As frmTransactionTransformation
                        ' No Loadwindow is called, so EditMode and refID have no effect on this
                        ' screen. The same holds for the other cases that only create, dock, show
                        ' and focus a form, such as the cheque register, bank reconciliation,
                        ' price list updater and activity monitor.
                        frmTransformWindow = New frmTransactionTransformation
                        frmTransformWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmTransformWindow, "full")
                        frmTransformWindow.Show()
                        frmTransformWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "ENDOFYEAR"
                        '******************************
                        frmEndOfYear.MdiParent = frmMDIParent
                        ' This branch uses the form's default instance, as do MASTERSETTINGS,
                        ' DataMigration and COMMANDWINDOW, so repeated calls reuse one window.
                        ' Most other branches create a new instance on each call and can open
                        ' several copies.
                        Call DockChildForm(frmEndOfYear, "")
                        ' LoadForm is never assigned in this case, so the caller sees False
                        ' although the window is shown. Repeated calls reuse the default instance,
                        ' which means MdiParent and docking are applied again to the same window
                        ' each time.
                        frmEndOfYear.Show()
                        frmEndOfYear.Focus()
                        '******************************

                    Case "MessagingMaster".ToUpper
                        Dim frmMessaging As frmMessagingMaster
                        frmMessaging = New frmMessagingMaster
                        frmMessaging.MdiParent = frmMDIParent
                        Call DockChildForm(frmMessaging, "")
                        frmMessaging.Show()
                        ' Without a record id the window opens record 1 for editing rather than a
                        ' new entry.
                        If refID = 0 Then
                            EditMode = True
                            refID = 1
                        End If
                        ' CInt(refID) throws OverflowException when refID lies outside the Int32
                        ' range, for example at 3000000000. The Catch then shows the message, and
                        ' LoadForm stays False because the True assignment comes afterwards. Every
                        ' CInt(refID) in this function behaves the same way.
                        frmMessaging.Loadwindow(EditMode, CInt(refID))
                        frmMessaging.Focus()
                        LoadForm = True

                    Case "MASTERSETTINGS"
                        ' This window opens only in edit mode. Otherwise a five-second
                        ' notification is shown and LoadForm stays False.
                        If EditMode = True Then
                            ' Here Loadwindow runs before Show, the reverse of most master
                            ' windows. LoadForm is never assigned, so even a successful edit open
                            ' returns False to the caller.
                            frmMasterSettings.MdiParent = frmMDIParent
                            Call DockChildForm(frmMasterSettings, "")
                            frmMasterSettings.Loadwindow(EditMode, CInt(refID))
                            frmMasterSettings.Show()
                            frmMasterSettings.Focus()
                        Else
                            NotifyIcon("Master Settings Edit", "This window is avaliable for Editing only", 5000)
                        End If


                    ' Reaching this case needs only the general name permission check above.
                    ' LoadForm is not assigned, so the function returns False once the modal
                    ' dialog has been closed.
                    Case "CREATECOMPANY"
                        ' The default instance is shown modally without an MDI parent, so it
                        ' blocks until closed.
                        frmCompanySettings.ShowDialog()

                    Case "CURRENCY"
                        '******************************
                        Dim FormCurr As frmCurrencyConversion
                        FormCurr = New frmCurrencyConversion
                        FormCurr.MdiParent = frmMDIParent
                        Call DockChildForm(FormCurr, "")
                        FormCurr.Show()
                        ' Unlike its neighbours, refID goes in here as the Long it already is,
                        ' without CInt. This call therefore cannot raise an Int32 overflow for a
                        ' large id before reaching the form.
                        FormCurr.loadwindow(EditMode, refID)
                        FormCurr.Focus()
                        LoadForm = True
                        '******************************


                    Case "CURRENCYEXCHANGE", "CURRENCY EXCHANGE", "CURRENCYCONVERSION"
                        '******************************
                        Dim FormCurr As FrmCurrencyExchage
                        ' Three spellings share this case. CURRENCYCONVERSION opens the exchange
                        ' window here, while the plain CURRENCY case above opens
                        ' frmCurrencyConversion.
                        FormCurr = New FrmCurrencyExchage
                        FormCurr.MdiParent = frmMDIParent
                        Call DockChildForm(FormCurr, "")
                        FormCurr.Show()
                        FormCurr.Loadwindow(EditMode, CInt(refID))
                        FormCurr.Focus()
                        LoadForm = True
                        '******************************

                    Case "USER"
                        '******************************
                        Dim frmUserWindow As frmUser
                        ' A new frmUser is created on each call and filled after Show. Most master
                        ' windows follow this order: parent, dock, show, then Loadwindow with the
                        ' edit flag and the id narrowed to Integer, then focus and LoadForm True.
                        frmUserWindow = New frmUser
                        frmUserWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmUserWindow, "")
                        frmUserWindow.Show()
                        frmUserWindow.Loadwindow(EditMode, CInt(refID))
                        frmUserWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "State".ToUpper
                        '******************************
                        Dim frmState As frmStates
                        ' The label "State".ToUpper evaluates to STATE, so it matches the
                        ' upper-cased FormName exactly as a plain upper-case literal would.
                        frmState = New frmStates
                        frmState.MdiParent = frmMDIParent
                        Call DockChildForm(frmState, "")
                        frmState.Show()
                        frmState.Loadwindow(EditMode, CInt(refID))
                        frmState.Focus()
                        LoadForm = True
                        '******************************

                    Case "TAXMODE"
                        '******************************
                        Dim frmTaxM As frmTaxMode
                        frmTaxM = New frmTaxMode
                        frmTaxM.MdiParent = frmMDIParent
                        Call DockChildForm(frmTaxM, "")
                        frmTaxM.Show()
                        frmTaxM.Loadwindow(EditMode, CInt(refID))
                        frmTaxM.Focus()
                        LoadForm = True
                        '******************************

                    Case "HSNCODE"
                        '******************************
                        Dim frmHsn As frmHsnCode
                        ' HSN codes have no refID guard, so an edit request with refID 0 still
                        ' opens the window and passes 0 to Loadwindow. Only the ledger-kind cases
                        ' and the item master refuse that combination before creating a form.
                        frmHsn = New frmHsnCode
                        frmHsn.MdiParent = frmMDIParent
                        Call DockChildForm(frmHsn, "")
                        frmHsn.Show()
                        frmHsn.Loadwindow(EditMode, CInt(refID))
                        frmHsn.Focus()
                        LoadForm = True
                        '******************************


                    Case "LEDGER"
                        ' Editing needs a record, so with refID 0 in edit mode nothing opens and
                        ' False is returned. The same guard appears for Customer, Supplier, Cost
                        ' Centre and Item Master; TaxLedger has none.
                        If refID = 0 And EditMode = True Then Exit Function
                        '******************************
                        Dim frmLedgerWindow As frmLedger
                        ' frmLedger also serves TaxLedger, Customer and Supplier. Each case
                        ' creates its own instance, so ledger windows of different kinds can be
                        ' open side by side without sharing state through a default instance.
                        frmLedgerWindow = New frmLedger
                        frmLedgerWindow.MdiParent = frmMDIParent
                        ' The vertical docking mode is used for Ledger, Customer, Supplier and
                        ' Item Master. TaxLedger and Cost Centre pass an empty mode instead.
                        Call DockChildForm(frmLedgerWindow, "vertical")
                        frmLedgerWindow.Show()
                        ' frmLedger serves Ledger, TaxLedger, Customer and Supplier, and the third
                        ' argument selects which.
                        frmLedgerWindow.Loadwindow(EditMode, CInt(refID), "Ledger")
                        frmLedgerWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "DashBoard".ToUpper
                        '******************************
                        If CheckUserPermission(UserActivity.DisplayWindow, "DashBoard", False, "") = True Then
                            ' The name check at the top already ran with FormName, and this second
                            ' check uses the fixed key DashBoard. When it fails, the case does
                            ' nothing more and LoadForm stays False, but control still reaches the
                            ' cursor reset after the Select.
                            Dim frmdash As frmDashBoard
                            frmdash = New frmDashBoard
                            frmdash.MdiParent = frmMDIParent
                            Call DockChildForm(frmdash, "full")
                            frmdash.Show()
                            ' Loadwindow takes no arguments here, so the dashboard ignores both
                            ' EditMode and refID.
                            frmdash.Loadwindow()
                            frmdash.Focus()
                            LoadForm = True
                        End If

                        '******************************

                    Case "TaxLedger".ToUpper
                        Dim frmLedgerWindow As frmLedger
                        frmLedgerWindow = New frmLedger
                        frmLedgerWindow.MdiParent = frmMDIParent
                        ' Tax ledgers dock with an empty mode rather than vertical, and their id
                        ' is not guarded. An edit request with refID 0 therefore opens the window
                        ' and loads with id 0.
                        Call DockChildForm(frmLedgerWindow, "")
                        frmLedgerWindow.Show()
                        frmLedgerWindow.Loadwindow(EditMode, CInt(refID), "TaxLedger")
                        frmLedgerWindow.Focus()
                        LoadForm = True

                    ' "Party" opens the same customer ledger as "CUSTOMER".
                    Case "CUSTOMER", "Party".ToUpper
                        If refID = 0 And EditMode = True Then Exit Function
                        '******************************
                        Dim frmCustomer As frmLedger
                        ' Customer and Party reach the same code and open frmLedger with the
                        ' Customer kind. The supplier case below differs only in the kind string
                        ' it passes.
                        frmCustomer = New frmLedger
                        frmCustomer.MdiParent = frmMDIParent
                        Call DockChildForm(frmCustomer, "vertical")
                        frmCustomer.Show()
                        frmCustomer.Loadwindow(EditMode, CInt(refID), "Customer")
                        frmCustomer.Focus()
                        LoadForm = True
                        '******************************

                    Case "SUPPLIER"
                        If refID = 0 And EditMode = True Then Exit Function
                        '******************************
                        Dim frmSupplier As frmLedger
                        frmSupplier = New frmLedger
                        frmSupplier.MdiParent = frmMDIParent
                        Call DockChildForm(frmSupplier, "vertical")
                        frmSupplier.Show()
                        frmSupplier.Loadwindow(EditMode, CInt(refID), "Supplier")
                        frmSupplier.Focus()
                        LoadForm = True
                        '******************************

                    Case UCase("Cost Centre"), UCase("CostCentre"), "COSTCENTER"
                        If refID = 0 And EditMode = True Then Exit Function
                        '******************************
                        Dim frmCostCentre As frmCostCentre
                        ' Three spellings reach this window. UCase of the first two gives COST
                        ' CENTRE and COSTCENTRE, and COSTCENTER is written as a literal.
                        frmCostCentre = New frmCostCentre
                        frmCostCentre.MdiParent = frmMDIParent
                        Call DockChildForm(frmCostCentre, "")
                        frmCostCentre.Show()
                        frmCostCentre.Loadwindow(EditMode, CInt(refID))
                        frmCostCentre.Focus()
                        LoadForm = True
                        '******************************

                    Case "ITEMMASTER"
                        If refID = 0 And EditMode = True Then Exit Function
                        '******************************
                        Dim frmitemMas As frmItemMaster
                        ' Loadwindow runs before the calling transaction window is linked below.
                        ' Anything frmItemMaster does while loading therefore cannot yet see the
                        ' passed form.
                        frmitemMas = New frmItemMaster
                        frmitemMas.MdiParent = frmMDIParent
                        Call DockChildForm(frmitemMas, "vertical")
                        frmitemMas.Show()
                        frmitemMas.Loadwindow(EditMode, CInt(refID))

                        ' The item master is told which transaction window opened it. Matching is
                        ' by the Name property against frmInwardtransaction, frmtransaction and
                        ' frmRepacking, so any other caller leaves it unlinked.
                        If Passingform Is Nothing Then
                        Else
                            ' Reading frmInwardtransaction.Name goes through the VB default
                            ' instance, which is created on first access if none exists yet. CType
                            ' throws InvalidCastException if a form of another type carries one of
                            ' these names. The Catch then reports it, and LoadForm is still False
                            ' because True is assigned only after this block.
                            If Passingform.Name = frmInwardtransaction.Name Then
                                ' At most one of the three link properties is set per call, chosen
                                ' by the first name that matches in this order.
                                frmitemMas.PassformInwardOutward = CType(Passingform, frmInwardtransaction)
                            ElseIf Passingform.Name = frmtransaction.Name Then
                                frmitemMas.Passform = CType(Passingform, frmtransaction)
                            ElseIf Passingform.Name = frmRepacking.Name Then
                                frmitemMas.PassformRepacking = CType(Passingform, frmRepacking)
                            End If
                        End If

                        frmitemMas.Focus()
                        LoadForm = True
                        '******************************

                    Case "GROUPITEM"
                        '******************************
                        Dim frmitemGroup As frmGroupItem
                        ' Item groups dock full size, rather than with the empty mode most master
                        ' windows use.
                        frmitemGroup = New frmGroupItem
                        frmitemGroup.MdiParent = frmMDIParent
                        Call DockChildForm(frmitemGroup, "full")
                        frmitemGroup.Show()
                        frmitemGroup.Loadwindow(EditMode, CInt(refID))
                        frmitemGroup.Focus()
                        LoadForm = True
                        '******************************

                    Case "AGENT"
                        '******************************
                        Dim frmAgentWindow As frmAgent
                        frmAgentWindow = New frmAgent
                        frmAgentWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmAgentWindow, "")
                        frmAgentWindow.Show()
                        frmAgentWindow.Loadwindow(EditMode, CInt(refID))
                        frmAgentWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "UNIT"
                        '******************************
                        Dim frmUt As frmUnit
                        frmUt = New frmUnit
                        frmUt.MdiParent = frmMDIParent
                        Call DockChildForm(frmUt, "")
                        frmUt.Show()
                        frmUt.Loadwindow(EditMode, CInt(refID))
                        frmUt.Focus()
                        LoadForm = True
                        '******************************
                    Case UCase("CurrencyExchange")
                        '******************************
                        Dim FormCurr As FrmCurrencyExchage
                        FormCurr = New FrmCurrencyExchage
                        FormCurr.MdiParent = frmMDIParent
                        Call DockChildForm(FormCurr, "")
                        FormCurr.Show()
                        FormCurr.Loadwindow(EditMode, CInt(refID))
                        FormCurr.Focus()
                        LoadForm = True
                        '******************************


                    Case "TAXCLASS"
                        '******************************
                        Dim frmT As frmTaxClass
                        frmT = New frmTaxClass
                        frmT.MdiParent = frmMDIParent
                        Call DockChildForm(frmT, "")
                        frmT.Show()
                        frmT.Loadwindow(EditMode, CInt(refID))
                        frmT.Focus()
                        LoadForm = True
                        '******************************

                    Case "EMPLOYEE"
                        '******************************
                        Dim frmemp As frmEmployee
                        frmemp = New frmEmployee
                        frmemp.MdiParent = frmMDIParent
                        Call DockChildForm(frmemp, "")
                        frmemp.Show()
                        frmemp.Loadwindow(EditMode, CInt(refID))
                        frmemp.Focus()
                        LoadForm = True
                        '******************************

                    Case "EMPLOYEECATEGORY"
                        '******************************
                        Dim frmempC As frmEmployeeCategory
                        frmempC = New frmEmployeeCategory
                        frmempC.MdiParent = frmMDIParent
                        Call DockChildForm(frmempC, "")
                        frmempC.Show()
                        frmempC.Loadwindow(EditMode, CInt(refID))
                        frmempC.Focus()
                        LoadForm = True
                        '******************************

                    Case UCase("ProductGroup")
                        '******************************
                        Dim frmProdGrp As frmProductGroup
                        frmProdGrp = New frmProductGroup
                        frmProdGrp.MdiParent = frmMDIParent
                        Call DockChildForm(frmProdGrp, "")
                        frmProdGrp.Show()
                        frmProdGrp.Loadwindow(EditMode, CInt(refID))
                        frmProdGrp.Focus()
                        LoadForm = True
                        '******************************

                    Case "MANUFACTURER", "MANUFACTURE"
                        '******************************
                        Dim frmmanu As frmManufacturer
                        frmmanu = New frmManufacturer
                        frmmanu.MdiParent = frmMDIParent
                        Call DockChildForm(frmmanu, "")
                        frmmanu.Show()
                        frmmanu.Loadwindow(EditMode, CInt(refID))
                        frmmanu.Focus()
                        LoadForm = True
                        '******************************

                    Case "CATEGORY", UCase("Category")
                        '******************************
                        Dim frmcate As frmCategory
                        frmcate = New frmCategory
                        frmcate.MdiParent = frmMDIParent
                        Call DockChildForm(frmcate, "")
                        frmcate.Show()
                        frmcate.Loadwindow(EditMode, CInt(refID))
                        frmcate.Focus()
                        LoadForm = True
                        '******************************

                    Case "DEPARTMENT"
                        '******************************
                        Dim frmdept As frmDepartment
                        frmdept = New frmDepartment
                        frmdept.MdiParent = frmMDIParent
                        Call DockChildForm(frmdept, "")
                        frmdept.Show()
                        frmdept.Loadwindow(EditMode, CInt(refID))
                        frmdept.Focus()
                        LoadForm = True
                        '******************************

                    Case "VOUCHERTYPE", "VCHTYPE", "VOUCHER TYPE"
                        ' The check only warns. When extra voucher creation is off and a new type
                        ' is requested, the message box appears, but execution continues, the
                        ' window opens below and LoadForm becomes True. Editing an existing type
                        ' shows no message.
                        If SoftwareFEatures.ExtraVoucherCreation = False Then
                            If EditMode = False Then
                                MsgBox("Unable to create New Voucher types.", MsgBoxStyle.Critical)
                            End If
                        End If
                        '******************************
                        Dim frmvch As frmVouchertype
                        frmvch = New frmVouchertype
                        frmvch.MdiParent = frmMDIParent
                        Call DockChildForm(frmvch, "")
                        frmvch.Show()
                        frmvch.Loadwindow(EditMode, CInt(refID))
                        frmvch.Focus()
                        LoadForm = True
                        '******************************

                    Case "TAXCLASS", UCase("TAXCLASS")
                        '******************************
                        Dim frmT As frmTaxClass
                        frmT = New frmTaxClass
                        frmT.MdiParent = frmMDIParent
                        Call DockChildForm(frmT, "")
                        frmT.Show()
                        frmT.Loadwindow(EditMode, CInt(refID))
                        frmT.Focus()
                        LoadForm = True
                        '******************************


                    Case "ACCOUNTGROUP"
                        '******************************
                        Dim frmAcgr As frmAccountsGroup
                        frmAcgr = New frmAccountsGroup
                        frmAcgr.MdiParent = frmMDIParent
                        Call DockChildForm(frmAcgr, "")
                        frmAcgr.Show()
                        frmAcgr.Loadwindow(EditMode, CInt(refID))
                        frmAcgr.Focus()
                        LoadForm = True
                        '******************************

                    Case "USER GROUP", "USERGROUP"
                        '******************************
                        Dim frmug As frmUserGroup
                        ' USER GROUP and USERGROUP both open frmUserGroup. The AREA case below
                        ' reuses the variable name frmug, which is allowed because each Case block
                        ' has its own scope.
                        frmug = New frmUserGroup
                        frmug.MdiParent = frmMDIParent
                        Call DockChildForm(frmug, "")
                        frmug.Show()
                        frmug.Loadwindow(EditMode, CInt(refID))
                        frmug.Focus()
                        LoadForm = True
                        '******************************
                    Case "AREA"
                        '******************************
                        Dim frmug As frmArea
                        frmug = New frmArea
                        frmug.MdiParent = frmMDIParent
                        Call DockChildForm(frmug, "")
                        frmug.Show()
                        frmug.Loadwindow(EditMode, CInt(refID))
                        frmug.Focus()
                        LoadForm = True
                    Case UCase("UnicodeLanguageEditor")
                        '******************************
                        Dim frmlang As frmMultiLanguage
                        ' This spelling, without spaces, opens a new frmMultiLanguage inside the
                        ' main window with no language check and no Loadwindow. The spaced UNICODE
                        ' LANGUAGE EDITOR case further down uses the default instance outside the
                        ' main window and requires English.
                        frmlang = New frmMultiLanguage
                        frmlang.MdiParent = frmMDIParent
                        Call DockChildForm(frmlang, "")
                        frmlang.Show()
                        frmlang.Focus()
                        LoadForm = True
                    Case "BIZ SEARCH", "EDIT WINDOW", "EDITWINDOW"
                        '******************************
                        Dim frmEdit As frmEditWindow
                        ' BIZ SEARCH and both edit-window spellings open the same search form. It
                        ' is never passed to DockChildForm, so its size and position come only
                        ' from the lines below.
                        frmEdit = New frmEditWindow
                        frmEdit.MdiParent = frmMDIParent
                        ' The window is sized from the main window instead of docked. For example,
                        ' a 1280 × 800 parent gives a 1240 × 700 window placed at the top-left.
                        frmEdit.Width = CInt(Val(frmMDIParent.Width.ToString) - 40)
                        frmEdit.Height = CInt(Val(frmMDIParent.Height.ToString) - 100)
                        ' As an MDI child, Top and Left are measured in the main window's client
                        ' area, so 0,0 places it in the top-left corner there.
                        frmEdit.Top = 0
                        frmEdit.Left = 0

                        frmEdit.Show()
                        frmEdit.Focus()
                        LoadForm = True
                        '******************************

                    Case "GiftVoucherView".ToUpper
                        Dim frmGiftVoucher As frmgiftVoucherView
                        ' No Loadwindow is called, so the gift voucher view opens identically for
                        ' every EditMode and refID.
                        frmGiftVoucher = New frmgiftVoucherView
                        frmGiftVoucher.MdiParent = frmMDIParent
                        Call DockChildForm(frmGiftVoucher, "")
                        frmGiftVoucher.Show()
                        frmGiftVoucher.Focus()
                        LoadForm = True

                    Case "ITEM VIEW", "ITEMVIEW"
                        '******************************
                        FRMITEMSUBWINDOW.MdiParent = frmMDIParent
                        ' Docking is applied on every call, before the state test, so a reused
                        ' window is docked again even when it is only made visible and brought
                        ' forward.
                        Call DockChildForm(FRMITEMSUBWINDOW, "")
                        ' The first open gets Show and SetFormType. Later opens of the same
                        ' default instance only make it visible and bring it forward, so its
                        ' previous state is kept.
                        If FRMITEMSUBWINDOW.IsDisposed = True Or FRMITEMSUBWINDOW.IsAccessible = False Then
                            ' SetFormType receives the main window, two empty strings and 1. None
                            ' of these comes from the caller's arguments.
                            FRMITEMSUBWINDOW.Show()
                            FRMITEMSUBWINDOW.SetFormType(frmMDIParent, "", "", 1)
                        Else
                            ' SuspendLayout and ResumeLayout bracket the Visible change, so the
                            ' form performs its layout once when it reappears instead of during
                            ' the change.
                            FRMITEMSUBWINDOW.SuspendLayout()
                            FRMITEMSUBWINDOW.Visible = True
                            FRMITEMSUBWINDOW.ResumeLayout()
                            FRMITEMSUBWINDOW.BringToFront()
                        End If
                        ' Focus is requested only when the form exists, is enabled and is visible.
                        If FRMITEMSUBWINDOW.IsDisposed = False And FRMITEMSUBWINDOW.IsAccessible = True Then
                            If FRMITEMSUBWINDOW.Enabled = True And FRMITEMSUBWINDOW.Visible = True Then
                                FRMITEMSUBWINDOW.Focus()
                            End If
                        End If

                        LoadForm = True
                        '******************************

                    Case "CUSTOMER VIEW", "SUPPLIER VIEW", "CUSTOMERVIEW", "SUPPLIERVIEW"
                        '******************************
                        Dim frmLedgerSubWindow As frmsubWindowLedger
                        ' Customer and supplier views share one form class, with a new instance on
                        ' each call. The string passed to SetFormType is the only difference
                        ' between the two.
                        frmLedgerSubWindow = New frmsubWindowLedger
                        frmLedgerSubWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmLedgerSubWindow, "")
                        frmLedgerSubWindow.Show()
                        ' Only the two customer names select CUSTOMER. Both supplier names fall to
                        ' the Else.
                        If UCase(FormName.ToString.ToUpper) = "CUSTOMER VIEW" Or UCase(FormName.ToString.ToUpper) = "CUSTOMERVIEW" Then
                            frmLedgerSubWindow.SetFormType("", "CUSTOMER", 1, "")
                        Else
                            frmLedgerSubWindow.SetFormType("", "SUPPLIER", 1, "")
                        End If
                        frmLedgerSubWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "CUSTOMERANALYSIS", "CUSTOMER ANALYSIS"
                        '******************************
                        Dim frmCustomerAnalysisWindow As frmCustomerAnalysis
                        ' Customer analysis docks full size. With EditMode False, the caller's
                        ' refID is not used at all.
                        frmCustomerAnalysisWindow = New frmCustomerAnalysis
                        frmCustomerAnalysisWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmCustomerAnalysisWindow, "full")
                        frmCustomerAnalysisWindow.Show()
                        ' The analysis window loads data for refID only in edit mode; otherwise it
                        ' opens empty. The item analysis case below follows the same rule.
                        If EditMode = True Then frmCustomerAnalysisWindow.loadwindow(CInt(refID))
                        frmCustomerAnalysisWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "CHEQUEREGISTER", "CHEQUE REGISTER"
                        '******************************
                        Dim frmChequeWindow As frmChequeRegister
                        frmChequeWindow = New frmChequeRegister
                        frmChequeWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmChequeWindow, "full")
                        frmChequeWindow.Show()
                        frmChequeWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "ITEMANALYSIS", "ITEM ANALYSIS"
                        '******************************
                        Dim frmItemAnalysisWindow As frmItemAnalysis
                        ' Only the id comes from the caller. The other five Loadwindow arguments
                        ' are fixed empty strings or zero.
                        frmItemAnalysisWindow = New frmItemAnalysis
                        frmItemAnalysisWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmItemAnalysisWindow, "full")
                        frmItemAnalysisWindow.Show()
                        If EditMode = True Then frmItemAnalysisWindow.Loadwindow(CInt(refID), "", 0, "", "", "")
                        frmItemAnalysisWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "STOCKREPORTS"
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "StockReports", False, "") = False Then Exit Function 'CheckUserPermission If

                        ' Each report group checks its own fixed key in addition to the name check
                        ' above. A refusal exits with False before any window is created.
                        Dim frmReportsWindow As frmMyreports
                        ' Every report group from here on follows one pattern: a fixed permission
                        ' key, a new frmMyreports docked full, Show, then LoadReports with a group
                        ' name and a number. Adding a group means adding a case label, a
                        ' permission key and those two arguments.
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("Stock", 0)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "SalesReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "SalesReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("Sales", 1)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "SalesReturnReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "SalesReturnReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("SalesReturn", 3)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************


                    Case "PurchaseReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("Purchase", 2)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************


                    Case "PurchaseReturnReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseReturnReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("PurchaseReturn", 4)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************


                    Case "DeliveryNoteReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "DeliveryNoteReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("DeliveryNote", 5)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************


                    Case "StockTransferReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "StockTransferReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("StockTransferReports", 5)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************


                    Case "ReceiptNoteReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "ReceiptNoteReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("ReceiptNote", 6)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************


                    Case "SalesOrderReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "SalesOrderReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("SalesOrder", 14)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "PurchaseOrderReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseOrderReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("PurchaseOrder", 15)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "AccountsReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "AccountsReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("AccountsReports", 0)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "AnalysisReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "AnalysisReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("AnalysisReports", 0)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "RepackingReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "RepackingReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("Repacking", 20)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "PhysicalStockReports".ToUpper
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "PhysicalStockReports", False, "") = False Then Exit Function 'CheckUserPermission If
                        Dim frmReportsWindow As frmMyreports
                        frmReportsWindow = New frmMyreports
                        frmReportsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmReportsWindow, "full")
                        frmReportsWindow.Show()
                        Call frmReportsWindow.LoadReports("PhysicalStock", 41)
                        frmReportsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "DataMigration".ToUpper
                        '******************************

                        frmDataMigration.MdiParent = frmMDIParent
                        ' End Of Year and Master Settings also use default instances, but this
                        ' case, unlike them, sets LoadForm True.
                        Call DockChildForm(frmDataMigration, "full")
                        frmDataMigration.Show()
                        frmDataMigration.Focus()
                        LoadForm = True
                        '******************************
                    Case "CLEAR ALL DATA"
                        ' The clear-all-data handler is invoked on the command window's default
                        ' instance without parenting, docking or showing the form, and with
                        ' Nothing for sender and arguments. LoadForm stays False.
                        frmCommandWindow.btnClearAllData_Click(Nothing, Nothing)
                    Case "COMMANDWINDOW".ToUpper
                        '******************************
                        frmCommandWindow.MdiParent = frmMDIParent
                        ' This case shows the same default instance whose handler CLEAR ALL DATA
                        ' calls, so both cases act on one form object.
                        Call DockChildForm(frmCommandWindow, "")
                        frmCommandWindow.Show()
                        frmCommandWindow.Focus()
                        LoadForm = True

                    Case "CHANGE PASSWORD", "CHANGEPASSWORD"
                        '******************************
                        Dim frmChangePassword As frmChangePassword
                        ' The local variable has the same name as its class. Within this block the
                        ' name refers to the local, so the calls below act on the new instance and
                        ' not on the default one.
                        frmChangePassword = New frmChangePassword
                        frmChangePassword.MdiParent = frmMDIParent
                        Call DockChildForm(frmChangePassword, "")
                        frmChangePassword.Show()
                        frmChangePassword.loadwindow(EditMode, CInt(refID))
                        frmChangePassword.Focus()
                        LoadForm = True
                        '******************************
                    Case "PRICELISTUPDATOR"
                        '******************************
                        Dim frmprice As frmPricelist
                        frmprice = New frmPricelist
                        frmprice.MdiParent = frmMDIParent
                        Call DockChildForm(frmprice, "full")
                        frmprice.Show()
                        frmprice.Focus()
                        LoadForm = True
                        '******************************
                    Case "BatchDeactivator".ToUpper
                        '******************************
                        If CheckUserPermission(UserActivity.DisplayWindow, "BatchDeactivator", False, "") = True Then
                            ' Like DashBoard, BatchDeactivator checks its own key again inside the
                            ' case. A refusal leaves LoadForm False without Exit Function, so
                            ' control still reaches the cursor reset after the Select.
                            Dim FRMCheckTransaction As frmBatchDeactivator
                            FRMCheckTransaction = New frmBatchDeactivator
                            FRMCheckTransaction.MdiParent = frmMDIParent
                            Call DockChildForm(FRMCheckTransaction, "full")
                            FRMCheckTransaction.Show()
                            FRMCheckTransaction.Focus()
                            LoadForm = True
                        End If
                        '******************************
                    Case "BARCODEMANAGER"
                        '******************************
                        Dim frmBarcodeWindow As frmBarCode
                        ' The barcode window receives the fixed arguments 2, 0, "0" and an empty
                        ' string, so EditMode and refID play no part.
                        frmBarcodeWindow = New frmBarCode
                        frmBarcodeWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmBarcodeWindow, "full")
                        frmBarcodeWindow.Show()
                        frmBarcodeWindow.loadwindow(2, 0, CStr(0), "")
                        frmBarcodeWindow.Focus()
                        LoadForm = True
                        '******************************

                    Case "UNICODE LANGUAGE EDITOR"
                        ' Any language value other than English stops the open with the message
                        ' box and returns False before the form is touched.
                        If Not DCSApp.Strlanguage = "English" Then
                            MsgBox("Please set language to English before using Language file creator", MsgBoxStyle.Information)
                            Exit Function
                        End If
                        ' The form is shown without an MDI parent, so it opens outside the main
                        ' window. Opening stops with a message unless the application language is
                        ' English.
                        frmMultiLanguage.Show()
                        ' This LoadForm is frmMultiLanguage's own method, called with the string
                        ' frmsettings, and not a recursive call to this function. This function's
                        ' result is never set in this case, so it returns False.
                        frmMultiLanguage.LoadForm("frmsettings")
                        frmMultiLanguage.Focus()
                        '******************************
                    Case "EXIT"
                        '******************************
                        frmMDIParent.Close()
                        '******************************


                    Case "LOGOUT"
                        '******************************
                        For Each frm As Form In frmMDIParent.MdiChildren
                            ' MdiChildren returns an array, so closing forms inside the loop does
                            ' not change the collection being walked. Only the form named
                            ' frmExplorer is kept open.
                            If frm.Name = "frmExplorer" Then
                            Else
                                ' Each child other than frmExplorer receives Close. A form that
                                ' cancels its own closing stays open, and the loop carries on with
                                ' the next child.
                                frm.Close()
                            End If

                        Next

                        ' The log entry is written after the child windows close and before the
                        ' login form is shown.
                        writeuserlog(UserActivity.Loggedout, DCSApp.UserName, DCSApp.UserName & " has been logged out", 0, 0, DCSApp.UserName, 0, "LogOut")
                        '******************************

                        frmlogin.Show()
                        ' The login form is a default instance shown non-modally. This function
                        ' therefore returns as soon as it appears, with False, since the LOGOUT
                        ' case never assigns LoadForm.
                        frmlogin.Focus()

                    Case "BankReconciliation".ToUpper
                        '******************************
                        Dim frmBReconcile As frmbankReconciliation
                        frmBReconcile = New frmbankReconciliation
                        frmBReconcile.MdiParent = frmMDIParent
                        Call DockChildForm(frmBReconcile, "full")
                        frmBReconcile.Show()
                        frmBReconcile.Focus()
                        LoadForm = True
                        '******************************
                    Case "INCOMEANDEXPENDITUREACCOUNT",
                        "PROFITANDLOSSACCOUNT",
                        "BALANCESHEET"
                        '******************************
                        Dim frmAccountsWindow As frmAccountsDisplay
                        ' Income and expenditure, profit and loss and the balance sheet share one
                        ' display form. The window is shown first, and its date pickers are set
                        ' before the data refresh runs.
                        frmAccountsWindow = New frmAccountsDisplay
                        frmAccountsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmAccountsWindow, "full")
                        frmAccountsWindow.Show()
                        ' These accounts cover the financial year start to the application date.
                        ' The branch below uses the application date for both ends.
                        frmAccountsWindow.dtpfrom.Value = DCSApp.FyStartDate
                        ' Formatting and parsing back drops the time of day from AppDate.
                        frmAccountsWindow.dtpto.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy"))
                        ' All three labels contain no spaces, so Replace leaves the matched name
                        ' unchanged. For example, a FormName of balanceSheet reaches the window as
                        ' BALANCESHEET.
                        Call frmAccountsWindow.RefreshAccountingVoucher(FormName.ToString.ToUpper.Replace(" ", ""))
                        frmAccountsWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "TRIALBALANCE",
                        "CASHFLOW",
                        "FUNDFLOW",
                        "RATIOANALYSIS",
                        "NEGATIVELEDGER",
                        "CASHBOOK",
                        "DAYBOOK",
                        "RECEIPTSPAYMENTSACCOUNT",
                        "RECEIPTSPAYMENTSBANKCOLUMNAR"
                        '******************************
                        Dim frmAccountsWindow As frmAccountsDisplay
                        ' These nine names share the same display form and are refreshed with the
                        ' upper-cased name in the same way as the three above. Only the date range
                        ' differs.
                        frmAccountsWindow = New frmAccountsDisplay
                        frmAccountsWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmAccountsWindow, "full")
                        frmAccountsWindow.Show()
                        ' Both pickers receive the same day, so these reports open on a one-day
                        ' range. An AppDate carrying a time of day becomes that day at midnight in
                        ' both pickers.
                        frmAccountsWindow.dtpfrom.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy"))
                        frmAccountsWindow.dtpto.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy"))
                        Call frmAccountsWindow.RefreshAccountingVoucher(FormName.ToString.ToUpper.Replace(" ", ""))
                        frmAccountsWindow.Focus()
                        LoadForm = True

                        '******************************

                    Case "VATREPORT"
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "VAT Reports", False, "") = False Then Exit Function 'CheckUserPermission If
                        ' The permission key VAT Reports, with a space, differs from the case
                        ' label VATREPORT. The name check at the top and this check therefore look
                        ' up two different keys.
                        Dim frmTaxReportWindow As frmTaxReport
                        frmTaxReportWindow = New frmTaxReport
                        frmTaxReportWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmTaxReportWindow, "full")
                        frmTaxReportWindow.Show()
                        ' CountryID 5 calls BAHRAINVATREPORTGST, and every other value calls
                        ' VATREPORTGST.
                        If DCSApp.CountryID = 5 Then
                            frmTaxReportWindow.BAHRAINVATREPORTGST()
                        Else
                            frmTaxReportWindow.VATREPORTGST()
                        End If
                        frmTaxReportWindow.Focus()
                        LoadForm = True

                        '******************************
                    Case "GSTREPORT"
                        '******************************

                        If CheckUserPermission(UserActivity.DisplayWindow, "GST Reports", False, "") = False Then Exit Function 'CheckUserPermission If
                        ' GST1Return is the only report call here. Unlike the VAT case, no country
                        ' test selects between variants.
                        Dim frmTaxReportWindow As frmTaxReport
                        frmTaxReportWindow = New frmTaxReport
                        frmTaxReportWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmTaxReportWindow, "full")
                        frmTaxReportWindow.Show()
                        frmTaxReportWindow.GST1Return()
                        frmTaxReportWindow.Focus()
                        LoadForm = True

                        '******************************

                    Case "ACTIVITY MONITOR", "ACTIVITYMONITOR"
                        '******************************
                        Dim frmActivityWindow As frmuserActivity
                        frmActivityWindow = New frmuserActivity
                        frmActivityWindow.MdiParent = frmMDIParent
                        Call DockChildForm(frmActivityWindow, "full")
                        frmActivityWindow.Show()
                        frmActivityWindow.Focus()
                        LoadForm = True
                        '******************************
                    Case "ERPConnect".ToUpper
                        '******************************

                        Dim frmErpConnect As frmErpConnect
                        ' The local again shares its class name, so the calls act on this new
                        ' instance. The ERP connect screen receives no Loadwindow call.
                        frmErpConnect = New frmErpConnect
                        frmErpConnect.MdiParent = frmMDIParent
                        Call DockChildForm(frmErpConnect, "full")
                        frmErpConnect.Show()
                        frmErpConnect.Focus()
                        LoadForm = True

                        '******************************

                End Select
            Else
                Dim SqlQuery As New sqlControl
                ' mLocate holds the row index returned by mytblVchtypelOCATE and is narrowed to
                ' Integer for each column read below.
                Dim mLocate As Long

                ' mytblVchtypelOCATE gives a row index, negative when the voucher type is not
                ' found. In that case ParentVchTypeID keeps the value the caller passed,
                ' blnTouchScreen stays False and formname1 stays Nothing.
                mLocate = mytblVchtypelOCATE(CInt(VchtypeID), 0)
                ' A found row supplies three values together: the stored parent type, the
                ' touch-screen flag and the display name used for recent documents.
                If mLocate >= 0 Then
                    ' When the type is found, the stored parent replaces the ParentVchTypeID
                    ' passed in, so every case below is chosen by the stored value.
                    ParentVchTypeID = CLng(Val(mytblVchtype.ParentID(CInt(mLocate))))
                    ' Any nonzero stored value counts as touch screen. Text that Val cannot read
                    ' gives 0 and so False.
                    blnTouchScreen = CBool(IIf(Val(mytblVchtype.BlnTouchScreen(CInt(mLocate))) = 0, False, True))
                    ' The stored voucher-type name becomes the title of the recent-document entry
                    ' added below.
                    formname1 = mytblVchtype.VchType(CInt(mLocate))
                End If

                ' This session check covers parent types 1 and 3 only. It runs before the
                ' permission check and before the recent document is recorded, so a refused open
                ' leaves no recent entry.
                If ParentVchTypeID = 1 Or ParentVchTypeID = 3 Then
                    ' When assignCounterstatus returns False, the open stops with the NotifyIcon
                    ' message, no window is created and False is returned.
                    If assignCounterstatus() = False Then
                        NotifyIcon("COUNTERMANAGEMENT", "Please start a work session in Counter ", 5000)
                        Exit Function
                    End If
                End If

                ' The permission key is the parent type followed by "Key", so parent 2 checks
                ' "2Key". Every voucher type under one parent shares one permission.
                If CheckUserPermission(UserActivity.DisplayWindow, ParentVchTypeID & "Key", False, "") = False Then
                    ' When the voucher type was not found, the key is built from the caller's
                    ' ParentVchTypeID instead. For example, passing 0 checks 0Key.
                    Exit Function 'CheckUserPermission If
                End If

                ' If the type was not found, formname1 is still Nothing at this point and is
                ' passed as such, together with the caller's parent type.
                AddToRecentDocuments(CInt(VchtypeID), formname1, ParentVchTypeID, EditMode, refID)
                ' A parent type with no case below opens nothing and returns False, after the
                ' recent document was already recorded.
                Select Case ParentVchTypeID
                    Case 89
                        ' The cursor is set first, and DoEvents lets it repaint before the slower
                        ' form construction starts.
                        frmMDIParent.Cursor = Cursors.AppStarting
                        Application.DoEvents()
                        ' No MdiParent is set for frmCounterMaster in this function before
                        ' DockChildForm. The board-rate and GST receipt cases, by contrast, set it
                        ' explicitly.
                        Dim FORMCOUNTERMASTER As New frmCounterMaster
                        Call DockChildForm(FORMCOUNTERMASTER, "full")
                        ' The form is hidden before SetWindow so that the set-up and load below
                        ' happen out of view. Visible is turned back on once LoadWindow has
                        ' returned.
                        FORMCOUNTERMASTER.Visible = False
                        ' SetWindow receives the voucher type before LoadWindow, in every voucher
                        ' case that calls it.
                        FORMCOUNTERMASTER.SetWindow(VchtypeID)
                        FORMCOUNTERMASTER.Show()
                        ' The second argument is a flag that is True when refID is nonzero, not
                        ' the id itself.
                        FORMCOUNTERMASTER.LoadWindow(EditMode, refID <> 0, VchtypeID, ParentVchTypeID, False, 1, 1, -1, False)
                        FORMCOUNTERMASTER.Visible = True
                        FORMCOUNTERMASTER.Focus()
                        frmMDIParent.Cursor = Cursors.Default
                        LoadForm = True

                    Case 102
                        frmMDIParent.Cursor = Cursors.AppStarting
                        Application.DoEvents()
                        Dim FORMCASHCOUNTER As New frmCashCounter
                        Call DockChildForm(FORMCASHCOUNTER, "full")

                        FORMCASHCOUNTER.Visible = False
                        FORMCASHCOUNTER.SetWindow(VchtypeID)
                        FORMCASHCOUNTER.Show()
                        ' Unlike the counter master, the cash counter receives refID itself, and
                        ' only four arguments in total.
                        FORMCASHCOUNTER.LoadWindow(EditMode, refID, VchtypeID, ParentVchTypeID)
                        FORMCASHCOUNTER.Visible = True
                        FORMCASHCOUNTER.Focus()
                        frmMDIParent.Cursor = Cursors.Default
                        LoadForm = True

                    Case 40
                        frmMDIParent.Cursor = Cursors.AppStarting
                        Application.DoEvents()
                        ' The board-rate window gets no SetWindow call. Its LoadWindow alone
                        ' receives the voucher and parent types.
                        Dim FORMCASHCOUNTER As New frmBoardRate
                        ' A child before its window exists: set in its Load, Mono made the window again.
                        FORMCASHCOUNTER.MdiParent = frmMDIParent
                        Call DockChildForm(FORMCASHCOUNTER, "full")
                        FORMCASHCOUNTER.Visible = False
                        FORMCASHCOUNTER.Show()
                        FORMCASHCOUNTER.LoadWindow(EditMode, refID, VchtypeID, ParentVchTypeID)
                        FORMCASHCOUNTER.Visible = True
                        FORMCASHCOUNTER.Focus()
                        LoadForm = True
                        frmMDIParent.Cursor = Cursors.Default

                    Case 88
                        ' Batch shifting and offers set no AppStarting cursor and call no
                        ' DoEvents, so the cursor stays as it was while these forms are built.
                        Dim FORMCASHCOUNTER As New frmBatchShifting
                        Call DockChildForm(FORMCASHCOUNTER, "full")
                        FORMCASHCOUNTER.Visible = False
                        FORMCASHCOUNTER.SetWindow(VchtypeID)
                        ' Here LoadWindow runs before Show, and LoadForm is not set, so parent
                        ' types 88 and 77 return False even when the window opens.
                        FORMCASHCOUNTER.LoadWindow("BatchShifting", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                        FORMCASHCOUNTER.Show()
                        FORMCASHCOUNTER.Visible = True
                        FORMCASHCOUNTER.Focus()

                    Case 77
                        ' Offers mirrors batch shifting, passing Offers as the first LoadWindow
                        ' argument. It likewise leaves LoadForm False.
                        Dim FORMCASHCOUNTER As New frmOffers
                        Call DockChildForm(FORMCASHCOUNTER, "full")
                        FORMCASHCOUNTER.Visible = False
                        FORMCASHCOUNTER.SetWindow(VchtypeID)
                        FORMCASHCOUNTER.LoadWindow("Offers", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                        FORMCASHCOUNTER.Show()
                        FORMCASHCOUNTER.Visible = True
                        FORMCASHCOUNTER.Focus()
                    ' LoadForm is never assigned in this case, so the caller gets False whether or
                    ' not the cost-centre setting lets the window open.
                    Case 16
                        ' Stock transfer opens only when cost centres are enabled. Otherwise a
                        ' message box is shown and LoadForm stays False.
                        If DCSApp.BlnCostCentre = True Then
                            frmMDIParent.Cursor = Cursors.AppStarting
                            Application.DoEvents()
                            Dim FORMstocktransfer As New frmtransaction
                            Call DockChildForm(FORMstocktransfer, "full")
                            FORMstocktransfer.Visible = False
                            FORMstocktransfer.SetWindow(VchtypeID)
                            ' The stock transfer reuses frmtransaction, the same class as the
                            ' sales window. It is distinguished by the Stocktransfer string and
                            ' the voucher types passed to LoadWindow.
                            FORMstocktransfer.LoadWindow("Stocktransfer", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                            FORMstocktransfer.Show()
                            FORMstocktransfer.Visible = True
                            FORMstocktransfer.Focus()
                        Else
                            ' MsgBox called with only a prompt uses the default OK-only style. No
                            ' window is created on this route.
                            MsgBox("Please Enable Cost Centre to get Stock transfer")
                        End If
                        frmMDIParent.Cursor = Cursors.Default

                    ' These four parent types share identical handling, and the touch-screen flag
                    ' read from the table is the only thing that picks the form class.
                    Case 2, 5, 6, 1005 'SalesWindow'''''

                        frmMDIParent.Cursor = Cursors.AppStarting
                        Application.DoEvents()
                        ' For these parent types the touch-screen flag picks frmInwardtransaction,
                        ' the multi-line batch voucher. In the group below it picks frmTouchEntry
                        ' instead.
                        If blnTouchScreen = False Then
                            Dim FORMINVOICE As New frmtransaction
                            Call DockChildForm(FORMINVOICE, "full")
                            ' The form stays hidden while SetWindow and LoadWindow fill it, and
                            ' Show then reveals it.
                            FORMINVOICE.Visible = False
                            FORMINVOICE.SetWindow(VchtypeID)
                            FORMINVOICE.LoadWindow("SalesWindow", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                            FORMINVOICE.Show()
                            FORMINVOICE.Visible = True
                            FORMINVOICE.Focus()
                            '********************************************************Importing**************************************************
                            If Not trans Is Nothing Then
                                Application.DoEvents()
                                ' Result waits on the UI thread until the import task completes.
                                ' The DoEvents calls around it let queued window messages run
                                ' before and after that wait.
                                Dim ResultImport As String = FORMINVOICE.ImportTransaction(trans, True).Result
                                Application.DoEvents()
                                ' strImportResult is ByRef, so the caller receives the import
                                ' result through it.
                                strImportResult = ResultImport
                                ' The form is closed once the import returns, so an import call
                                ' leaves no voucher window open. LoadForm is still set to True
                                ' below.
                                FORMINVOICE.Close()
                            End If
                            '********************************************************Importing**************************************************
                        Else
                            ' The cursor is set to Default and at once back to AppStarting.
                            ' DoEvents then lets the change appear before the batch form is
                            ' constructed.
                            frmMDIParent.Cursor = Cursors.Default
                            frmMDIParent.Cursor = Cursors.AppStarting
                            Application.DoEvents()
                            'MULTI LINE BATCH VOUCHER
                            '#################################################################################################################
                            Dim FORMINVOICE As New frmInwardtransaction
                            Call DockChildForm(FORMINVOICE, "full")
                            FORMINVOICE.Visible = False
                            FORMINVOICE.SetWindow(VchtypeID)
                            FORMINVOICE.LoadWindow("SalesWindow", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                            FORMINVOICE.Show()
                            FORMINVOICE.Visible = True
                            FORMINVOICE.Focus()
                            '********************************************************Importing**************************************************
                            If Not trans Is Nothing Then
                                Application.DoEvents()
                                ' An exception raised inside the import task comes out of Result
                                ' wrapped in an AggregateException. The Catch then shows that
                                ' wrapper's message, strImportResult keeps its earlier value and
                                ' this form is not closed.
                                Dim ResultImport As String = FORMINVOICE.ImportTransaction(trans, True).Result
                                Application.DoEvents()
                                strImportResult = ResultImport
                                FORMINVOICE.Close()
                            End If
                            '********************************************************Importing**************************************************
                            'MULTI LINE BATCH VOUCHER
                            '#################################################################################################################
                        End If

                        frmMDIParent.Cursor = Cursors.Default
                        LoadForm = True

                    ' In this group the touch-screen flag picks frmTouchEntry, and
                    ' loadtomemoryOnly and BlnOpenIndividual decide how the form is docked and
                    ' shown. The sales group above ignores both of those flags.
                    Case 1, 3, 4, 14, 15, 18, 90
                        frmMDIParent.Cursor = Cursors.AppStarting
                        Application.DoEvents()
                        If blnTouchScreen = False Then
                            '#################################################################################################################
                            Dim FORMINVOICE As New frmtransaction
                            Call DockChildForm(FORMINVOICE, "full")

                            ' In new-entry mode the form is shown before SetWindow and LoadWindow
                            ' run. In edit mode it first appears after the record is loaded, and
                            ' not at all when loadtomemoryOnly is set.
                            If EditMode = False Then FORMINVOICE.Show()

                            ' In edit mode nothing has been shown yet when SetWindow runs, so the
                            ' record is loaded into a form that is not on screen.
                            FORMINVOICE.SetWindow(VchtypeID)
                            FORMINVOICE.LoadWindow("SalesWindow", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                            ' With loadtomemoryOnly the voucher is built but kept hidden, so an
                            ' import can run without displaying it. Without trans, the hidden form
                            ' stays loaded.
                            If loadtomemoryOnly = False Then
                                FORMINVOICE.Show()
                                FORMINVOICE.Visible = True
                                FORMINVOICE.Focus()
                            Else
                                ' Hide on a form that was never shown keeps it hidden. On a
                                ' new-entry form already shown above, it takes the window off
                                ' screen again.
                                FORMINVOICE.Hide()
                            End If

                            '********************************************************Importing**************************************************
                            If Not trans Is Nothing Then
                                Application.DoEvents()
                                ' The import runs on the loaded form whether it is shown or
                                ' hidden. It uses the same voucher type and parent that LoadWindow
                                ' received.
                                Dim ResultImport As String = FORMINVOICE.ImportTransaction(trans, True).Result
                                Application.DoEvents()
                                strImportResult = ResultImport
                                FORMINVOICE.Close()
                            End If
                            '********************************************************Importing**************************************************
                            '#################################################################################################################
                        Else
                            'MULTI LINE BATCH VOUCHER
                            '#################################################################################################################
                            Dim FORMINVOICE As New frmTouchEntry
                            ' BlnOpenIndividual passes True to SetWindow and skips DockChildForm.
                            ' loadtomemoryOnly also skips docking but passes False.
                            If BlnOpenIndividual = True Then
                                FORMINVOICE.SetWindow(VchtypeID, True)
                            Else
                                If loadtomemoryOnly Then
                                Else

                                    Call DockChildForm(FORMINVOICE, "full")
                                End If
                                FORMINVOICE.SetWindow(VchtypeID, False)
                            End If

                            ' Unlike the frmtransaction route, the touch form is neither hidden
                            ' first nor shown before LoadWindow. Its visibility is decided only
                            ' after loading.
                            FORMINVOICE.LoadWindow("SalesWindow", EditMode, refID, "", False, VchtypeID, ParentVchTypeID, 0, False)
                            If loadtomemoryOnly = False Then
                                FORMINVOICE.Show()
                                FORMINVOICE.Visible = True
                                FORMINVOICE.Focus()
                            Else
                                FORMINVOICE.Hide()
                            End If
                            '********************************************************Importing**************************************************
                            If Not trans Is Nothing Then
                                Application.DoEvents()
                                Dim ResultImport As String = FORMINVOICE.ImportTransaction(trans, True).Result
                                Application.DoEvents()
                                strImportResult = ResultImport
                                FORMINVOICE.Close()
                            End If
                            '********************************************************Importing**************************************************
                            'MULTI LINE BATCH VOUCHER
                            '#################################################################################################################

                        End If
                        frmMDIParent.Cursor = Cursors.Default
                        ' LoadForm is True here even when an import has closed the form. The
                        ' return value alone therefore does not say whether the import succeeded,
                        ' so strImportResult carries that outcome.
                        LoadForm = True

                    ' This covers parent types 7, 8, 9 and 10 inclusive. It is docked with an
                    ' empty mode, unlike the full docking of the other vouchers.
                    Case 7 To 10 'FROM GST

                        ' LoadWindow receives an empty first argument, True in the fifth place and
                        ' -1 in the eighth. The sales forms pass a window name, False and 0 in
                        ' those places.
                        Dim ConSAsd As New frmReceiptGST
                        ' An MDI child before SetWindow shows it: Mono cannot make a shown window one (its Load tries).
                        ConSAsd.MdiParent = frmMDIParent
                        Call DockChildForm(ConSAsd, "")
                        ConSAsd.SetWindow(VchtypeID)
                        ConSAsd.LoadWindow("", EditMode, refID, "", True, VchtypeID, ParentVchTypeID, -1, False)
                        ConSAsd.Show()
                        ConSAsd.Focus()
                        LoadForm = True

                    ' Parent types 20 and 41 both open the repacking window.
                    Case 20, 41 'REPACKING''''''''''''''''''''

                        ' Repacking passes the same empty name, True and -1 as the GST receipt,
                        ' but it docks full and sets no MdiParent before DockChildForm.
                        Dim ConSAsd As New frmRepacking
                        Call DockChildForm(ConSAsd, "full")
                        ConSAsd.SetWindow(VchtypeID)
                        ConSAsd.LoadWindow("", EditMode, refID, "", True, VchtypeID, ParentVchTypeID, -1, False)
                        ConSAsd.Show()
                        ConSAsd.Focus()
                        LoadForm = True

                End Select
            End If

            ' Every early exit in the voucher branch happens before the cursor is set to
            ' AppStarting, so skipping this line on Exit Function leaves the cursor unchanged. Any
            ' new exit placed after a cursor change must reset the cursor itself.
            frmMDIParent.Cursor = Cursors.Default

        Catch ex As Exception
            ' Exceptions from any branch end here, including a Nothing FormName. The return value
            ' keeps whatever was assigned before the throw, so a failure after LoadForm = True
            ' still returns True.
            frmMDIParent.Cursor = Cursors.Default
            ' Only ex.Message is shown, without the stack trace or any indication of which case
            ' failed.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

End Module
