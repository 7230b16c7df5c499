' Prepares the report selection screen and the helpers its reports rely on. It disables report
' buttons the user lacks permission for and hides buttons for features that are switched off. It
' fills the filter lists from fixed values and database queries, marks each list with a Tag of
' "Loaded", and sets the default date range from the selected period radio button. Other helpers
' rebuild one shared SQL view from a table name and filter text, build chart query strings, write
' a query result to a CSV file and open it in Excel, and register report fields through a stored
' procedure. loaddatatoAllControls calls setdefaultdates between setting the start and end of the
' execution date range.
Imports System.Windows.Forms.DataVisualization.Charting
Imports DCSCustomControls
Imports System.IO
Imports BarcodeLib
Imports Microsoft.Reporting.WinForms
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks each report category with CheckUserPermission under the DisplayWindow activity and
    ''' disables the matching button when the result is False. Any exception stops the remaining
    ''' checks and is shown as a warning, so buttons not yet reached keep their designer state.
    ''' </summary>
    Private Sub SetPermission()
        Try
            'Reports
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "StockReports", True, "") = False Then

                btnStock.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "SalesReports", True, "") = False Then
                btnSales.Enabled = False

            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "SalesReturnReports", True, "") = False Then

                btnSalesRet.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "PurchaseReports", True, "") = False Then

                btnPurchase.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "PurchaseReturnReports", True, "") = False Then
                btnPurchasereturn.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "DeliveryNoteReports", True, "") = False Then

                btnDeliveryNote.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "ReceiptNoteReports", True, "") = False Then
                btnreceiptNote.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "SalesOrderReports", True, "") = False Then

                btnSaleOrder.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "PurchaseOrderReports", True, "") = False Then

                btnPurchaseOrder.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "AccountsReports", True, "") = False Then

                btnAccounts.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "AnalysisReports", True, "") = False Then

                btnAnalysis.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "PhysicalStockReports", True, "") = False Then

                btnPhysicalStock.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "StockTransferReports", True, "") = False Then

                btnTransfer.Enabled = False
            End If
            If CheckUserPermission(mdlMain.UserActivity.DisplayWindow, "RepackingReports", True, "") = False Then

                btnRepacking.Enabled = False
            End If
            ' Feature flags are applied after the permission checks, so a button can be both
            ' disabled and hidden, and hiding happens whatever the user's permission.
            If mdlMain.SoftwareFEatures.FinancialAccounts = False Then
                btnAccounts.Visible = False
            End If
            ' With the order and delivery note feature off, the sales order, delivery note,
            ' receipt note and purchase order buttons are hidden together.
            If mdlMain.SoftwareFEatures.OrderDeliveryNoteproces = False Then
                btnSaleOrder.Visible = False
                btnDeliveryNote.Visible = False
                btnreceiptNote.Visible = False
                btnSaleOrder.Visible = False
                btnPurchaseOrder.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Drops and recreates the single view vWtempViewWithFilter, so each call replaces the view
    ''' built by the previous one and every report reading it sees the latest filter. The function
    ''' has no return statement and returns Nothing, so callers use the view by name. Errors are
    ''' swallowed; if the CREATE fails after the DROP succeeded, no view is left.
    ''' </summary>
    Private Function createTempViewWithFilters(tableName As String, ReportFilter As String)
        Try
            Dim ObjSqlControl As New sqlControl
            ' The DROP has its own Try so that a missing view, for example on the first run, does
            ' not prevent the CREATE below.
            Try
                ObjSqlControl.Execute(" drop VIEW [dbo].[vWtempViewWithFilter] ")
            Catch ex As Exception

            End Try

            ' The view joins tblVchType, which also has a VchTypeID column, so a bare column in
            ' the filter would be ambiguous; prefixing with the tblSales alias pins it to the
            ' voucher table. UserID and SystemName are qualified the same way. Matching is exact
            ' text, so " and VchTypeID=5" becomes " and tblSales.VchtypeID=5", while "AND
            ' VchTypeID" or a double space is left unchanged.
            ReportFilter = ReportFilter.Replace("and VchTypeID", "and tblSales.VchtypeID")
            ReportFilter = ReportFilter.Replace("and UserID", "and tblSales.UserID")

            ReportFilter = ReportFilter.Replace("and SystemName", "and tblSales.SystemName")

            ' The table name is compared case-insensitively. For Purchase, AutoNum is filled from
            ' InvId and Prefix from an empty string, so the view exposes the same column names as
            ' the general branch.
            If tableName.ToUpper = "Purchase".ToUpper Then
                ' "tbl" is joined to the table name, so "Purchase" reads tblPurchase, always
                ' aliased tblSales so the rewritten filter works for every table. Cancelled rows
                ' and held rows are excluded, with a null blnHold counted as not held.
                ' ReportFilter is appended after these conditions, so it must begin with "and" or
                ' be empty.
                ObjSqlControl.Execute(" CREATE VIEW [dbo].[vWtempViewWithFilter] AS " &
                 "SELECT    tblSales.VchtypeID,   InvId, tblSales.InvNo, tblSales.INvID as AutoNum, '' as Prefix, InvDate, " &
            " MOP, LedgerId, Party, Discount, TaxAmt, GrossAmt, BillAmt, Cancelled, OtherExpense, Taxable, NonTaxable, ItemDiscountTotal, RoundOff, SortNumber, DiscPer, CashDiscount," &
                       "          NetAmount, CashPaid, CardPaid, CGSTTotal, GSTType, SGSTTotal, IGSTTotal, PartyGSTIN, BillType, FloodCessTot,blnHold, QtyTotal, " &
            "AgentCommAmount, TaxType, MobileNo    ,  ExtraCharges       , dbo.tblVchType.ParentID, tblSales.CessAmountTot, tblSales.QtyCompCessAmount  " &
            "FROM       tbl" & tableName & " as tblSales INNER JOIN " &
                         "dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID  where cancelled=0 and isnull(blnhold,0)=0 " & ReportFilter)

            ElseIf tableName.ToUpper = "Repacking".ToUpper Then
                ' Repacking has no party, ledger or GST columns and selects separate taxable and
                ' non-taxable amounts for raw and scrap, so its view has a narrower column set.
                ObjSqlControl.Execute(" CREATE VIEW [dbo].[vWtempViewWithFilter] AS " &
                  "SELECT    tblSales.VchtypeID,   InvId, tblSales.InvNo, tblSales.AutoNum, tblSales.Prefix, InvDate, " &
              " MOP,  TaxAmt, GrossAmt, BillAmt, Cancelled,  Taxableraw, NonTaxableraw, Taxablescrap, NonTaxablescrap, " &
                         " RoundOff, SortNumber,   NetAmount, FloodCessTot,blnHold, QtyTotal,     " &
                         " dbo.tblVchType.ParentID, tblSales.CessAmountTot, tblSales.QtyCompCessAmount  " &
                         "FROM       tbl" & tableName & " as tblSales INNER JOIN " &
                                         "dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID  where cancelled=0 and isnull(blnhold,0)=0 " & ReportFilter)
            Else
                ' Any other table name, such as Sales, uses the full column set, including AutoNum
                ' and Prefix read from the table itself.
                ObjSqlControl.Execute(" CREATE VIEW [dbo].[vWtempViewWithFilter] AS " &
                  "SELECT    tblSales.VchtypeID,   InvId, tblSales.InvNo, tblSales.AutoNum, tblSales.Prefix, InvDate, " &
           " MOP, LedgerId, Party, Discount, TaxAmt, GrossAmt, BillAmt, Cancelled, OtherExpense, Taxable, NonTaxable, ItemDiscountTotal, RoundOff, SortNumber, DiscPer, CashDiscount," &
                      "          NetAmount, CashPaid, CardPaid, CGSTTotal, GSTType, SGSTTotal, IGSTTotal, PartyGSTIN, BillType, FloodCessTot,blnHold, QtyTotal, " &
           "AgentCommAmount, TaxType, MobileNo    ,ExtraCharges         , dbo.tblVchType.ParentID, tblSales.CessAmountTot, tblSales.QtyCompCessAmount  " &
           "FROM       tbl" & tableName & " as tblSales INNER JOIN " &
                        "dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID  where cancelled=0 and isnull(blnhold,0)=0 " & ReportFilter)
            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Builds the file name from the report key with periods, commas, slashes, question marks and
    ''' spaces removed, then a timestamp with its spaces removed and ".csv". For example, the key
    ''' "Sales Day Book" starts the name with "SalesDayBook". The report folder is created first if
    ''' it does not exist.
    ''' </summary>
    Private Sub MakeReportToCsv(ByVal myquery As String, ByVal strReportKey As String, ByVal SqlSumFields As String)
        Try

            If My.Computer.FileSystem.DirectoryExists(frmBackupManager.LocalPath("C:\GalbeDor\Report")) = False Then
                My.Computer.FileSystem.CreateDirectory(frmBackupManager.LocalPath("C:\GalbeDor\Report"))
            End If

            Dim Filename As String = frmBackupManager.LocalPath("C:\GalbeDor\Report\") & strReportKey.Replace(".", "").Replace(",", "").Replace("/", "").Replace("\", "").Replace("?", "").Replace(" ", "") & Format(Now, "dd-MMM-yyyy hhmmss").Replace(" ", "") & ".csv"
            Dim SqlFields As String = String.Empty
            ' Split with a limit of 6 keeps everything after the fifth comma as the last element.
            ' "a,b,c,d,e,f,g" gives "f,g", so "Select f,g" is sent. A query with no comma, or one
            ' that starts with its only comma, leaves SqlFields empty. A query with fewer than
            ' five commas makes the index fail, and that error is shown in the message box.
            If myquery.IndexOf(",") > 0 Then
                SqlFields = myquery.Split({","c}, 6)(5)
            End If
            mdlMain.createCSV("Select " & SqlFields, Filename, SqlSumFields)
            ' Starts Excel by program name with the CSV path as its argument, so opening the file
            ' depends on the system resolving "Excel".
            Dim processprint As New Process()
            processprint.StartInfo.FileName = "Excel"
            processprint.StartInfo.Arguments = Filename
            processprint.Start()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Public Sub insertreportfield(ByVal name As String, ByVal keyname As String, ByVal deactivated As String)
        Try

            Dim ObjSqlControl As New sqlControl
            Dim fldName() As String = {"@name", "@keyname", "@liststring"}
            Dim fldValue() As String = {name, keyname, deactivated}
            ObjSqlControl.insertsp("sp_readReportFields", fldName, fldValue)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Sets sqlGraph1 only for the three Sales Day Book keys, which produce identical strings; any
    ''' other key leaves the ByRef value unchanged. Each string holds a query with a &lt;Filter&gt;
    ''' token in place of a WHERE clause, followed by four tilde-separated fields: a value column, a
    ''' category column, a value column again and a chart title.
    ''' </summary>
    Private Sub GettingGraph1Style(strReportKey As String, ByRef sqlGraph1 As String)
        Try

            If strReportKey = "Sales Day Book" Then
                ' DateDiff by month counts calendar-month boundaries, so a range from the last day
                ' of one month to the first of the next gives 1 and takes the monthly branch.
                ' Otherwise, a later end day groups by InvDate, and the same day groups by
                ' BillTime. If the start is after the end, every difference is negative, no branch
                ' matches and sqlGraph1 is unchanged.
                If DateDiff(DateInterval.Month, dtpFromDate.Value, dtpToDate.Value) >= 1 Then
                    ' Convert style 100 begins with the three-letter month name, so Varchar(3)
                    ' keeps only that. Ordering by that text sorts months alphabetically, not by
                    ' calendar.
                    sqlGraph1 = "SELECT        convert(Varchar(3), Invdate,100) As [Month], sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by convert(Varchar(3), Invdate,100) order  by convert(Varchar(3), Invdate,100)~BillAmt~Month~BillAmt~Sales Report Date Wise (Monthly)"
                ElseIf DateDiff(DateInterval.Day, dtpFromDate.Value, dtpToDate.Value) > 0 Then
                    sqlGraph1 = "SELECT         InvDate, sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by InvDate order  by InvDate~BillAmt~InvDate~BillAmt~Sales Report Date Wise"
                ElseIf DateDiff(DateInterval.Day, dtpFromDate.Value, dtpToDate.Value) = 0 Then
                    sqlGraph1 = "SELECT        BillTime, sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by BillTime order  by BillTime~BillAmt~BillTime~BillAmt~Sales Report Date Wise Invoice Time"
                End If
            ElseIf strReportKey = "Sales Day Book Summary" Then
                If DateDiff(DateInterval.Month, dtpFromDate.Value, dtpToDate.Value) >= 1 Then
                    sqlGraph1 = "SELECT        convert(Varchar(3), Invdate,100) As [Month], sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by convert(Varchar(3), Invdate,100) order  by convert(Varchar(3), Invdate,100)~BillAmt~Month~BillAmt~Sales Report Date Wise (Monthly)"
                ElseIf DateDiff(DateInterval.Day, dtpFromDate.Value, dtpToDate.Value) > 0 Then
                    sqlGraph1 = "SELECT         InvDate, sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by InvDate order  by InvDate~BillAmt~InvDate~BillAmt~Sales Report Date Wise"
                ElseIf DateDiff(DateInterval.Day, dtpFromDate.Value, dtpToDate.Value) = 0 Then
                    sqlGraph1 = "SELECT        BillTime, sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by BillTime order  by BillTime~BillAmt~BillTime~BillAmt~Sales Report Date Wise Invoice Time"
                End If
            ElseIf strReportKey = "Sales Day Book ItemWise" Then
                If DateDiff(DateInterval.Month, dtpFromDate.Value, dtpToDate.Value) >= 1 Then
                    sqlGraph1 = "SELECT        convert(Varchar(3), Invdate,100) As [Month], sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by convert(Varchar(3), Invdate,100) order  by convert(Varchar(3), Invdate,100)~BillAmt~Month~BillAmt~Sales Report Date Wise (Monthly)"
                ElseIf DateDiff(DateInterval.Day, dtpFromDate.Value, dtpToDate.Value) > 0 Then
                    sqlGraph1 = "SELECT         InvDate, sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by InvDate order  by InvDate~BillAmt~InvDate~BillAmt~Sales Report Date Wise"
                ElseIf DateDiff(DateInterval.Day, dtpFromDate.Value, dtpToDate.Value) = 0 Then
                    sqlGraph1 = "SELECT        BillTime, sum( BillAmt) as BillAmt " &
                 " FROM   Sales <Filter> " &
                 " group by BillTime order  by BillTime~BillAmt~BillTime~BillAmt~Sales Report Date Wise Invoice Time"
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Fills every filter list. MOP, bill type and product type come from fixed text and code
    ''' pairs, for example Cash 0, Mixed 1 and Credit 2. The rest are filled from database queries
    ''' through loadcontrol. Each list gets a Tag of "Loaded" once it is filled. Any error stops the
    ''' remaining loads and is shown as a warning.
    ''' </summary>
    Private Sub loaddatatoAllControls()
        Try

            LstMOP.Items.Clear()
            LstMOP.AddItem("Cash", 0, "")
            LstMOP.AddItem("Mixed", 1, "")
            LstMOP.AddItem("Credit", 2, "")
            LstMOP.Tag = "Loaded"

            LstBillType.Items.Clear()
            LstBillType.AddItem("Regular Sales", 1, "")
            LstBillType.AddItem("E-Commerce", 2, "")
            LstBillType.AddItem("Export", 3, "")
            LstBillType.AddItem("Deemed Export", 4, "")
            LstBillType.AddItem("special economic zone", 5, "")
            LstBillType.Tag = "Loaded"

            LstProductType.Items.Clear()
            LstProductType.AddItem("StockItem", 0, "")
            LstProductType.AddItem("Service", 1, "")
            LstProductType.Tag = "Loaded"

            ' Every GST type row uses the constant 1 as its key, so entries differ only by their
            ' text.
            loadcontrol(LstGstType, "select distinct 1, Gsttype from tblsales where gsttype<>'' order by GstType", False, False, True, False)
            LstGstType.Tag = "Loaded"

            'Agent
            loadcontrol(LstAgent, "Select AgentID,AgentName from tblAgent order by AgentName", False, False, True, False)
            LstAgent.Tag = "Loaded"

            'Category
            loadcontrol(LstCategory, "Select CategoryID,Category from tblCategories order by Category", False, False, True, False)
            LstCategory.Tag = "Loaded"

            'CostCenter
            loadcontrol(LstCostCentre, "Select CCID,CCName from tblCostCentre order by CCName", False, False, True, False)
            LstCostCentre.Tag = "Loaded"

            'Productgroup
            loadcontrol(LstProductgroup, "select PGID,PGName from tblProductGroup order by PGNAME", False, False, False, False)
            LstProductgroup.Tag = "Loaded"

            loadcontrol(LstSalesStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 order by Name", False, False, False, False)
            LstSalesStaff.Tag = "Loaded"

            ' States are limited to the application's CountryID, which is concatenated into the
            ' query.
            loadcontrol(LstState, "select StateID,State from tblStates where CountryID=" & DCSApp.CountryID & " Order by State", False, False, False, False)
            LstState.Tag = "Loaded"

            loadcontrol(lstTaxClass, "select TaxClassID,TaxName from tblTaxClass where ActiveStatus=1 oRDER BY TaxClassID", False, False, True, False)
            lstTaxClass.Tag = "Loaded"

            loadcontrol(LstUser, "select UserID,UserName from tblUserMaster where Status=1 oRDER BY UserName", False, False, False, False)
            LstUser.Tag = "Loaded"

            loadcontrol(LstManufacturer, "select mnfID,mnfName from tblManufacturer order by mnfName", False, False, False, False)
            LstManufacturer.Tag = "Loaded"

            loadcontrol(LstAccountGroup, "select accountgroupid,accountgroup from tblaccountgroup where activestatus=1 order by accountgroup", False, False, False, False)
            LstAccountGroup.Tag = "Loaded"
            loadcontrol(LstArea, "select areaid,area from tblarea  order by area", False, False, False, False)
            LstArea.Tag = "Loaded"

            ' With ListItems as the source, autocomplete suggests from the ledger names loaded
            ' into the combo box.
            cmbLedger.AutoCompleteSource = AutoCompleteSource.ListItems
            cmbLedger.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            loadcontrol(cmbLedger, "select LID,LName from tblledger order by LName", False, False, False, False)
            cmbLedger.Tag = "Loaded"

            cmbLedger.AutoCompleteSource = AutoCompleteSource.ListItems
            cmbLedger.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            ' Collects system names from sales, purchase, stock journal, repacking and voucher
            ' tables. The union is made distinct, and null names become an empty string, so an
            ' empty entry can appear once. Every row has key 0, so entries differ only by their
            ' text.
            loadcontrol(lstComputer, "Select  distinct 0  as SystemID,  systemname from " &
        "(select distinct isnull(systemname,'') as systemname from tblsales " &
           "           union all select distinct isnull(systemname,'')  as systemname from tblpurchase " &
           "           union all select distinct isnull(systemname,'')  as systemname from tblstockjournal " &
           "           union all select distinct isnull(systemname,'')  as systemname from tblRepacking " &
           "            union all select distinct isnull(systemname,'')  as systemname from tblAccVoucher) sd" &
           " order by systemname ", False, False, True, False)
            lstComputer.Tag = "Loaded"

            ' The first price list is always added with code 1. Rows 1 to 5 are added with codes 2
            ' to 6 only when their third column is a positive number. Codes follow the row index,
            ' not list position: if row 2 is skipped, row 3 still gets code 4.
            lstPriceList.AddItem(DCSApp.Pricelist(0, 0), 1, "")
            If Val(DCSApp.Pricelist(1, 2)) > 0 Then
                lstPriceList.AddItem(DCSApp.Pricelist(1, 0), 2, "")
            End If
            If Val(DCSApp.Pricelist(2, 2)) > 0 Then
                lstPriceList.AddItem(DCSApp.Pricelist(2, 0), 3, "")
            End If
            If Val(DCSApp.Pricelist(3, 2)) > 0 Then
                lstPriceList.AddItem(DCSApp.Pricelist(3, 0), 4, "")
            End If
            If Val(DCSApp.Pricelist(4, 2)) > 0 Then
                lstPriceList.AddItem(DCSApp.Pricelist(4, 0), 5, "")
            End If
            If Val(DCSApp.Pricelist(5, 2)) > 0 Then
                lstPriceList.AddItem(DCSApp.Pricelist(5, 0), 6, "")
            End If
            lstPriceList.SelectedIndex = 0

            loadcontrol(LstTaxMode, "select TaxModeID,TaxMode from tblTaxMode where activestatus=1 order by TaxMode", False, False, False, False)
            LstTaxMode.Tag = "Loaded"
            ' The self-join on ParentID shows a type as plain when its name equals its parent's,
            ' and otherwise prefixes "  >  ". The inner join leaves out types whose ParentID
            ' matches no row. Ordering by VchTypeID means the arrow only marks child types and
            ' does not group them under their parent.
            loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID, " &
                         " CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType " &
         "FROM  tblVchType INNER JOIN " &
                         " tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID ORDER BY tblVchType.VchTypeID", False, False, False, False)

            ' These date strings are converted to Date by Visual Basic's implicit conversion. The
            ' execution start is set before the report period defaults, and the execution end
            ' after them.
            dtpExecutionFrom.Value = "01-Jan-2010"
            setdefaultdates()

            dtpExecutionTo.Value = "01-Jan-2020"
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' The period radio buttons are checked in a fixed order and only the first checked one
    ''' applies. If none is checked, both date pickers keep their values. Errors are swallowed
    ''' silently.
    ''' </summary>
    Private Sub setdefaultdates()
        Try


            If rdbToday.Checked = True Then

                dtpFromDate.Value = Date.Now.ToString("dd-MMM-yyyy")
                dtpToDate.Value = Date.Now.ToString("dd-MMM-yyyy")

            ElseIf RdbMonth.Checked = True Then
                ' In a custom date format, "0" and "1" are copied literally, so "01-MMM-yyyy"
                ' always gives the first day of the month. Putting DaysInMonth in front of the
                ' pattern gives the last day; a 30-day month yields "30-MMM-yyyy".
                dtpFromDate.Value = Date.Now.ToString("01-MMM-yyyy")

                dtpToDate.Value = Date.Now.ToString(System.DateTime.DaysInMonth(System.DateTime.Now.Year, System.DateTime.Now.Month) & "-MMM-yyyy")

            ElseIf rdbLastMonth.Checked = True Then
                ' Last month uses the same first-day and last-day patterns, applied to the date
                ' one month back.
                dtpFromDate.Value = Date.Now.Date.AddMonths(-1).Date.ToString("01-MMM-yyyy")


                dtpToDate.Value = Date.Now.Date.AddMonths(-1).Date.ToString(System.DateTime.DaysInMonth(System.DateTime.Now.AddMonths(-1).Year, System.DateTime.Now.AddMonths(-1).Month) & "-MMM-yyyy")
            ElseIf rdbYear.Checked = True Then

                ' The year option uses the financial year bounds held in the application settings,
                ' not the calendar year.
                dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                dtpToDate.Value = mdlMain.DCSApp.FyEndDate


            ElseIf rdbWeek.Checked = True Then
                ' The start is seven days before today and the end is today, so the range covers
                ' eight calendar days inclusive. The start uses the default ToString, which
                ' includes a midnight time.
                dtpFromDate.Value = Date.Now.Date.Date.AddDays(-7).ToString()
                dtpToDate.Value = Date.Now.ToString("dd-MMM-yyyy")
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
