' A maintenance window that works directly on the database. It seeds per-voucher-type setting rows
' by walking tblvchtype and choosing a set of setting keys from each row's ParentID. It also runs
' typed queries into a grid, wipes master data down to its low-numbered seed rows, creates login
' tables in a separate database, and back-fills stock group columns in item history. Tab pages are
' detached at load and kept in the mTabpage fields so that key presses and tab clicks can add them
' back later. The data-changing handlers set the wait cursor and restore it in both their success
' and Catch paths.
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every voucher type ordered by ParentID and lets the ParentID choose which setting keys
    ''' to pass to updatevchtypeGenSettings. Each call gets the row's vchtypeID, a setting key, a
    ''' caption and a default flag. A row whose ParentID matches no Case gets no calls at all, and
    ''' the next row is read.
    ''' </summary>
    Private Sub updateVchtypeSettings()
        Dim cn As New sqlControl
        Dim CNFetch As New sqlControl
        ' Only cn has automatic exception display switched off here; CNFetch keeps its own
        ' setting.
        cn.ShowExceptionAutomatically = False
        ' The wait cursor set here is not put back anywhere in this method.
        Me.Cursor = Cursors.WaitCursor
        CNFetch.Open("Select * from tblvchtype Order by ParentID")
        While Not CNFetch.eof
            ' Val reads the leading number from the field, so text that does not start with a
            ' digit becomes 0, and 0 matches no Case.
            Dim intParentID As Integer = CInt(Val(CNFetch!parentid))
            Select Case intParentID
                ' This is the fullest list. For ParentID 3, for example, every line below runs
                ' except the CashDesk one.
                Case 1, 3, 18

                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSearchButtonDisplayTodaysEntryOnly", "Search Button shows CurrentDate/Counter Value Only", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnNameandMObilenoMandatory", "Party Name & MobileNo Mandatory", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowpricelist", "Show Pricelist", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnautochangerateonpricelist", "Autochange Rate on Pricelist Selection", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowOfferinPopup", "Show Offer in Popup", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blneditsalerate", "Edit Sale Rate", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNSHOWFREEQUANTITY", "Enter Free Qty", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNAPPLYGIFTVOUCHER", "Apply Gift Voucher", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNAPPLYOFFER", "Apply Offer Automatically", False)
                    ' The CashDesk key is added only for ParentID 1; rows with ParentID 3 or 18
                    ' skip it.
                    If (intParentID = 1) Then updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnCashDesk", "Enable CashDesk", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnDontCloseSalesWithItems", "Do not close sales with items", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowItemProfitPer", "Show Item Rates Previous", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSummariseItemsWhileEntering", "Summarise Items While Entering", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnButtonDeleteColumn", "Hide Delete Button From Sales", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintimmediately", "Print Immediately After Save", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowpreview", "Show Preview Before Print", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintconfirmation", "Show Print Confirmation", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowbillnarration", "Show Bill Narration", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnpartydetails", "Show Party Details", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowItemCalcGrid", "Show Item Claculation Grid", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blneditsalerate", "Edit Rate", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNEDITMRPRATE", "Edit MRP in grid", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnenablecashdiscount", "Enable Cash Discount", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnenableEffeciveDate", "Enable Effective Date", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowotherexpense", "Show Other Expense", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSummariseDuplicateItemsInPrint", "Summarise DuplicateItems In Print", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnEditTaxPer", "Edit Tax Percentage and InclusiveExcusive", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnAutoSendSMS", "Enable Automatic SMS on Making Sale", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnAutoSendSMSOnCustomerSelection", "Enable Automatic SMS on CustomerSelection", False)
                    ' The two reject keys and the duplicate-item warning pass True as the default,
                    ' while every other key in this Case passes False.
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnRejectZeroValueItem", "Reject If an Item Goes Zero Value", True)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnRejectZeroValueBill", "Reject if Zero Bill", True)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnWarnDuplicateItem", "Warn if the item is already in list", True)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnKFCEExclusiveOfTax", "Calculate KFC Excluisive Of Tax", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BlnAllowExpiredStock", "Allow expired stock to be entered in this voucher ", False)

                ' ParentID 90 is listed so that it deliberately does nothing.
                Case 90
                Case 102
                    ' ParentID 102 gets only the three print-related keys.
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintimmediately", "Print Immediately After Save", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowpreview", "Show Preview Before Print", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintconfirmation", "Show Print Confirmation", False)
                Case 20

                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowscrap", "Show Scrap", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnautofillrawmaterial", "Auto Fill Raw Material", False)

                ' This list includes 1005, the same number the Advanced Checking combo gives its
                ' LEDGEROPENING entry. These rows get the grid, print and rate keys, plus rate
                ' fixer, reference number and sales-rate recalculation keys.
                Case 2, 4, 5, 6, 14, 15, 16, 41, 1005
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSearchButtonDisplayTodaysEntryOnly", "Search Button shows CurrentDate/Counter Value Only", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowItemProfitPer", "Show Item Rates Previous", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSummariseItemsWhileEntering", "Summarise Items While Entering", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintimmediately", "Print Immediately After Save", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowpreview", "Show Preview Before Print", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintconfirmation", "Show Print Confirmation", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnDontCloseSalesWithItems", "Do not close sales with items", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowbillnarration", "Show Bill Narration", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnpartydetails", "Show Party Details", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowItemCalcGrid", "Show Item Claculation Grid", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blneditsalerate", "Edit Rate", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNEDITMRPRATE", "Edit MRP in grid", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnenablecashdiscount", "Enable Cash Discount", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnenableEffeciveDate", "Enable Effective Date", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowotherexpense", "Show Other Expense", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSummariseDuplicateItemsInPrint", "Summarise DuplicateItems In Print", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnEditTaxPer", "Edit Tax Percentage", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowRateFixer", "Show Rate Fixer", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowReferenceNo", "Show Reference Number", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNSHOWFREEQUANTITY", "Enter Free Qty", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNRECALCULATESalesRatesOnPercentage", "RECALCULATE SalesRates On Percentage", False)
                    ' Tracking is added only when ParentID is 5 or 6; a row with ParentID 4, for
                    ' example, does not get it.
                    If intParentID = 5 Or intParentID = 6 Then
                        updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BlnEnableTracking", "Enable Tracking of issue and Receipt", False)
                    End If
                    ' ParentID 3 never reaches this check, because the first Case takes it and
                    ' adds BlnAllowExpiredStock itself. Within this Case, the key goes to ParentID
                    ' 4, 5, 6 and 16.
                    If intParentID = 3 Or intParentID = 4 Or intParentID = 5 Or intParentID = 6 Or intParentID = 16 Then
                        updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BlnAllowExpiredStock", "Allow expired stock to be entered in this voucher ", False)
                    End If
                ' Ledger-style voucher types get cheque, ledger balance, ledger search and
                ' quantity column keys instead of the item-grid keys.
                Case 7, 8, 9, 10
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnSearchButtonDisplayTodaysEntryOnly", "Search Button shows CurrentDate/Counter Value Only", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnpartydetails", "Show Party Details", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowReferenceNo", "Show Reference Number", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnchequedetails", "Cheque Details", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "chequeprinting", "Cheque Printing", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowledgerbalances", "Show ledger balances", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnallowduplicateledgers", "Allow Duplicate ledgers", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blndisableanywheresearchingofledgers", "Disable anywhere searching of ledgers", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnShowItemCalcGrid", "Show Item Claculation Grid", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnprintimmediately", "Print Immediately After Save", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowpreview", "Show Preview Before Print", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnDontCloseSalesWithItems", "Do not close sales with items", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnreferenceno", "Reference No", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnchequedetails", "Cheque Details", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "chequeprinting", "Cheque Printing", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blndisableanywheresearchingofledgers", "Disable anywhere searching of ledgers", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blndisplayledgerbalance", "Display ledger balance on Selection", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnpartydetails", "Show Party Details", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowbillnarration", "Show Bill Narration", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blnshowQty", "Show Qty Column", False)
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "BLNPOSTONEFFECTIVEDATE", "Post Accounts on Effective Date", False)


                ' ParentID 40 gets a single key, with a caption that differs from the other cases.
                Case 40
                    updatevchtypeGenSettings(Val(CNFetch!vchtypeID), "blneditsalerate", "Edit Rates From this Voucher", False)
            End Select
            ' Moving to the next row is what ends the loop once eof is reached; without it the
            ' same row would be processed forever.
            CNFetch.MoveNext()
        End While
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts that show hidden controls. Any exception raised here is swallowed without
    ''' a message.
    ''' </summary>
    Private Sub frmCommandWindow_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.ShiftKey Then
                ' Only btnSetforeignkeys' visibility decides the direction, so all six buttons are
                ' shown or hidden together, and each Shift press flips them.
                If btnSetforeignkeys.Visible = False Then
                    btnSetforeignkeys.Visible = True
                    btnViews.Visible = True
                    btnTrigger.Visible = True
                    btnStockQty.Visible = True
                    btnVoucher.Visible = True
                    cmdAccRestructure.Visible = True
                Else
                    btnSetforeignkeys.Visible = False
                    btnViews.Visible = False
                    btnTrigger.Visible = False
                    btnStockQty.Visible = False
                    btnVoucher.Visible = False
                    cmdAccRestructure.Visible = False
                End If

            End If
            If e.KeyCode = Keys.Insert Then
                ' mTabpage3 is the same page that Load stored from tpAdvancedChecking. Removing it
                ' first means repeated Insert presses keep a single copy, moved to the last
                ' position.
                TabControl1.TabPages.Remove(tpAdvancedChecking)
                TabControl1.TabPages.Add(mTabpage3)
            End If
            If e.KeyCode = Keys.PageDown Then
                ' PageDown and F12 only reveal their buttons; nothing in this handler hides them
                ' again.
                If Me.BtnClearIntegrity.Visible = False Then BtnClearIntegrity.Visible = True
            End If
            If e.KeyCode = Keys.F12 Then
                If Me.btnCriticalupdate.Visible = False Then btnCriticalupdate.Visible = True
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The page references are saved before the pages are removed, so the pages can be added back
    ''' later. Advanced Checking stays detached until Insert is pressed.
    ''' </summary>
    Private Sub frmCommandWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = frmMDIParent.Icon

            mTabpage1 = tpMaintanance
            mTabpage2 = tpQueryAnalyser
            mTabpage3 = tpAdvancedChecking
            TabControl1.TabPages.Remove(tpMaintanance)
            TabControl1.TabPages.Remove(tpQueryAnalyser)
            TabControl1.TabPages.Remove(tpAdvancedChecking)
            ' Adding the pages back fixes their order as Maintenance, then Query Analyser,
            ' whatever their designer order was.
            TabControl1.TabPages.Add(mTabpage1)
            TabControl1.TabPages.Add(mTabpage2)
            Me.WindowState = FormWindowState.Normal
            Me.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Try
            Me.txtQuery.Text = ""
            ' Only the rows are cleared; the columns from the last query stay in the grid.
            Me.DvgData.Rows.Clear()
            Me.txtQuery.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        Try
            ' ToUpper makes the match case-insensitive, but the text is not trimmed here, so "
            ' convert" with a space falls through and is treated as a query.
            If txtQuery.Text.ToUpper = "CONVERT" Then
                frmVersionUpgrade.ShowDialog()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim strQuery As String = ""
            strQuery = Trim(txtQuery.Text.ToString)
            ' An empty query skips loading, but the column-width loop below still runs on any
            ' existing columns.
            If strQuery <> "" Then loadcontrol(DvgData, strQuery, False, False, True, False)
            ' Every column is set to a fixed width of 100, replacing any widths that loadcontrol
            ' produced.
            For i As Integer = 0 To DvgData.Columns.Count - 1
                DvgData.Columns(i).Width = 100
            Next
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes master data while keeping low-numbered seed rows; for example, Area 1 and Units up
    ''' to ID 1 survive. The offer and group-item tables are emptied before tblItemMaster. Returns
    ''' True after showing "Done". On any exception it returns False without a message, and the
    ''' deletes that already ran stay done.
    ''' </summary>
    Private Function ClearMasters() As Boolean
        Try
            Dim cn As New sqlControl
            Me.Cursor = Cursors.WaitCursor

            cn.Execute("delete from tblArea where AreaID>1")
            ' Together with the LID>1000 delete further down, this leaves only ledgers with LID up
            ' to 1000.
            cn.Execute("delete from tblledger where LID>1001")
            cn.Execute("delete from tblAccountGroup where AccountGroupID>100")
            cn.Execute("Delete from tblItemStock")
            cn.Execute("Delete from tblcostCentre where CCID>2")
            cn.Execute("delete from tblGroupItemMaster ")
            cn.Execute("delete from tblOfferItems ")
            cn.Execute("delete from tblOffer ")
            cn.Execute("delete from tblOfferGift ")
            cn.Execute("delete from tblOfferCumilativeItems ")
            cn.Execute("delete from tblItemMaster ")
            cn.Execute("delete from tblManufacturer where mnfID>1 ")
            cn.Execute("delete from tblProductGroup where PGID>2")
            cn.Execute("delete from tblcategories where categoryID>2 ")
            cn.Execute("delete from tblUnit where UnitID>1")
            cn.Execute("delete from tblledger where LID>1000")
            cn.Execute("Delete from tblagent where agentID>1")
            cn.Execute("Delete from tblHSNCodeDetail where HSNid>1")
            cn.Execute("Delete from tblHSNCode where HSNid>1")
            cn.Execute("Delete from tblTaxClass where TaxClassID>2")
            cn.Execute("Delete from tblTaxMode where TaxModeID>4")
            cn.Execute("Delete from tblagent where agentID>1")
            cn.Execute("Delete from tblemployee where EMPID>1")
            cn.Execute("Delete from tbluserMaster where UserID>2")

            ' The sync log is emptied except for rows with one named table. A single 'Clear All'
            ' marker is then written, with getdate() used for both the date and the time column.
            cn.Execute("delete from tblmobileSyncStatus where tableName<>'SolbedexUpload'")
            cn.Execute("Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('Clear All','Changed',getdate(),getdate(),'3Delete',0 ,0, 1) ")
            Me.Cursor = Cursors.Default
            MsgBox("Done", MsgBoxStyle.Information, Nothing)
            ClearMasters = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ClearMasters = False
        End Try


    End Function
    ''' <summary>
    ''' Creates two login tables in a database reached through a connection string built from the
    ''' report server IP setting. If the first CREATE TABLE fails, for example because the table
    ''' already exists, the second is never attempted, and the error text is shown.
    ''' </summary>
    Private Sub CMDMOBILEDB_Click(sender As Object, e As EventArgs) Handles CMDMOBILEDB.Click
        Try
            Dim query As String
            Me.Cursor = Cursors.WaitCursor

            Dim [cstr] As String = SettingsConnectionString(My.Settings.ReportServerIP, "DB_SolbedexConnectStartup")
            Dim CN As New sqlControl(CStr([cstr]))

            ' CDkey is the clustered primary key, so each key can appear only once; ID is an
            ' identity column that SQL Server fills in.
            query = "CREATE TABLE [dbo].[tblLogin]( " _
            & vbTab & "[ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," _
            & vbTab & "[CDkey] [varchar](50) NOT NULL," _
            & vbTab & "[RegdMobileNo] [numeric](18, 0) NULL," _
            & vbTab & "[IMEINo] [varchar](50) NULL," _
            & vbTab & "[blnAuthorised] [numeric](18, 0) NULL," _
            & vbTab & "[LastLoginDate] [datetime] NULL," _
            & " CONSTRAINT [PK_tblLogin] PRIMARY KEY CLUSTERED " _
            & "(" _
            & "        [CDkey] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY]"
            CN.Execute(query)

            ' This table has no key or constraint; any link to tblLogin rows would be by matching
            ' ID values.
            query = "CREATE TABLE [dbo].[tblLoginDetail](" _
            & vbTab & "[ID] [numeric](18, 0) NULL," _
            & vbTab & "[CompanyCode] [varchar](50) NULL," _
            & vbTab & "[LastLoginDate] [datetime] NULL" _
                 & ") ON [PRIMARY]"
            CN.Execute(query)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Back-fills stock group data in item history in three steps that must run in this order: add
    ''' the column, fill it, then use it to fill basebatchunique.
    ''' </summary>
    Private Sub BtnStockPatch_Click(sender As Object, e As EventArgs) Handles BtnStockPatch.Click
        Dim cn As New sqlControl
        Dim cn1 As New sqlControl


        Try
            Me.Cursor = Cursors.WaitCursor
            ' Any error from the ALTER is swallowed, so a second run, where the column already
            ' exists, carries on to the updates.
            Try
                cn.ShowExceptionAutomatically = False
                cn.Execute(" alter table tblitemhistory add stockgroupid numeric")
            Catch ex As Exception

            End Try
            ' Exception display is switched back on so that failures in the updates below are
            ' reported.
            cn.ShowExceptionAutomatically = True


            ' Only rows that are still null are filled, so values set earlier are kept. The
            ' subquery must yield a single itemstockgroupid per batchunique, or SQL Server raises
            ' an error.
            cn.Execute(" Update tblitemhistory set stockgroupid = (select distinct itemstockgroupid  From tblitemstock Where tblitemstock.batchunique = tblitemhistory.batchunique)" & _
          " where stockgroupid is null ")


            ' This uses the stockgroupid filled by the previous statement. Within that group it
            ' picks the batch whose unitid is 0 as the base batch.
            cn.Execute(" Update tblitemhistory set basebatchunique = (select distinct batchunique  From tblitemstock Where tblitemstock.itemstockgroupid = tblitemhistory.stockgroupid" & _
          " And unitid = 0) where basebatchunique is null ")
            Me.Cursor = Cursors.Default
            MsgBox("Done")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

        Try

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The combo is reloaded on every click while the Advanced Checking page is selected. It lists
    ''' voucher types with ParentID 1 to 10, followed by a LEDGEROPENING entry with value 1005.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedTab.Name = tpAdvancedChecking.Name Then
            loadcontrol(cboVchtype, "SELECT TOP (1000) [VchTypeID] ,[VchType],ParentID  FROM [tblVchType]   where ParentID in (1,2,3,4,5,6,7,8,9,10)", False, False, True, False)
            cboVchtype.AddItem("LEDGEROPENING", 1005, CStr(1005), -1)
        End If
    End Sub

End Class
