' Shows a searchable grid of either master records or vouchers of one type, and starts edit, new,
' delete, export and extra actions on the selected row. SetFormType picks a SQL query from the
' type name (vchtypeID 0) or from the voucher type's ParentID, opens it into rsbind, binds the
' grid to rsbind.bsData and fills cboSearchType with the result's columns; typing in txtSearch2
' then narrows rsbind through its Filter. The fields MSearchFormtype, MVchtypeID and
' MParentVchtypeID set there are read later by the button handlers, so SetFormType must run before
' any of them. Refresh saves the date range and calls SetFormType again. For printing, BeginPrint
' lays the grid out over pages and PrintPage draws one page per call.
Imports DCSCustomControls
Imports System.Data.SqlClient
Imports System.IO.Stream
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Public Class frmSearchFast


    ''' <summary>
    ''' One printed page: a slice of grid columns starting at startCol and a band of rows starting
    ''' at startRow. BeginPrint fills these and PrintPage reads them.
    ''' </summary>
    Private Structure pageDetails
        Dim columns As Integer
        Dim rows As Integer
        Dim startCol As Integer
        Dim startRow As Integer
        Dim second As Integer


    End Structure

    ''' <summary>
    ''' Print layout keyed by page number in print order, key = band * maxPagesWide + slice. With 2
    ''' column slices and 3 row bands the keys run 0 to 5, and key 3 is the second band's second
    ''' slice. Rebuilt on each BeginPrint.
    ''' </summary>
    Private pages As Dictionary(Of Integer, pageDetails)
    ''' <summary>
    ''' Number of column slices one row band needs; set by the width pass in BeginPrint and used
    ''' there to step from one band's keys to the next.
    ''' </summary>
    Private maxPagesWide As Integer
    ''' <summary>
    ''' Whole row bands, worked out at the end of BeginPrint from the page count.
    ''' </summary>
    Private maxPagesTall As Integer
    ''' <summary>
    ''' Holds the current search result. SetFormType reopens it, the grid binds to its bsData, and
    ''' txtSearch2_TextChanged filters it, so all three work on the same data.
    ''' </summary>
    Dim rsbind As New sqlControl
    ''' <summary>
    ''' Screen name passed to SetFormType as vchtype; it picks the master query and the caption, is
    ''' handed to LoadForm and DeletemasterTrans, and decides which extra buttons act.
    ''' </summary>
    Public MSearchFormtype As String
    ''' <summary>
    ''' Query the grid shows. Whatever the caller passes is kept when no case in SetFormType
    ''' replaces it, and Refresh passes it back in.
    ''' </summary>
    Public MSearchQuery As String
    ''' <summary>
    ''' Extra SQL placed right after the VchTypeID condition of voucher queries, so it must be empty
    ''' or start with ' and '.
    ''' </summary>
    Public MFilterToAppendInquery As String
    ''' <summary>
    ''' Every searchable column name joined into one text expression; rebuilt on each SetFormType
    ''' call.
    ''' </summary>
    Public MSearchFields As String
    ''' <summary>
    ''' VchTypeID of the voucher type being shown, 0 for master searches; reset and then reassigned
    ''' in SetFormType.
    ''' </summary>
    Public MVchtypeID As Integer
    ''' <summary>
    ''' ParentID read from tblvchtype for MVchtypeID; the Select Case blocks in SetFormType,
    ''' btnDelete_Click and btn1_Click branch on it.
    ''' </summary>
    Public MParentVchtypeID As Integer

    ''' <summary>
    ''' Styles the form before any search loads; the grid itself is filled later by SetFormType.
    ''' </summary>
    Private Sub frmSearchFast_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim mywindow As mdlMain.WindowStyles = New mdlMain.WindowStyles
            mywindow.changewindowColor(Me, tlpBottomPanel)
            ' Language setup has its own Try so a failure there shows its message and the rest of
            ' the load still runs.
            Try
                Dim lang As mylanguage = New mylanguage
                lang.SetLanguageinForm(Me)

            Catch ex As Exception
                MsgBox(ex.Message)

            End Try

            Me.BackColor = My.Settings.MyContrastColor
            cboSearchType.SelectedIndex = 0
            DGVsearch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ' Touch-screen installs get a 16-point grid font and rows at least 50 high so a row is
            ' easy to tap.
            If DCSApp.blnTouchScreen = True Then
                DGVsearch.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
                DGVsearch.RowTemplate.MinimumHeight = 50
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one search: reads the saved date range, picks the query, opens it into rsbind,
    ''' rebuilds the search-field combo, binds the grid and reports the load time. Any error
    ''' restores the cursor and shows the message.
    ''' </summary>
    Public Sub SetFormType(Myform As Form, ByVal mySearchQuery As String, ByVal vchtype As String, vchtypeID As Integer, FilterToAppendInquery As String, FromDate As Date, ToDate As Date)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Start of the load, used at the end for the seconds shown in lblTotalcount.
            Dim StartTime As DateTime = DateTime.Now
            MSearchQuery = mySearchQuery
            MFilterToAppendInquery = FilterToAppendInquery

            ' The range comes from the values btnRefresh_Click saved under SynoTia/SearchDate.
            ' With none saved, both ends default to today, so a first search shows only today's
            ' vouchers.
            dtpFrom.Value = GetSetting("SynoTia", "SearchDate", "FromDate", Today)
            dtpTo.Value = GetSetting("SynoTia", "SearchDate", "ToDate", Today)

            ' Follows ' where VchTypeID=...' in voucher queries, hence the leading ' and '. Both
            ' ends are written as dd-MMM-yyyy text, the layout the purchase query also uses for
            ' its InvDate column.
            Dim Datefilter As String = " and InvDate Between '" & Format(dtpFrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpTo.Value, "dd-MMM-yyyy") & "' "
            With Me
                lblcaption.Text = "Search " & vchtype
                MSearchFormtype = vchtype
                Call FillVoucherstogrid(MSearchFormtype, DGVsearch, vchtypeID)
                ' Still 0 when the else branch below reaches it, so that branch always looks the
                ' ParentID up.
                Dim ParentVchtype As Long
                ' Cleared so a master search leaves 0 in both, which btnDelete_Click and
                ' btn1_Click take as a master screen.
                MParentVchtypeID = 0
                MVchtypeID = 0
                ' With no captions all four extra buttons are hidden; cases below show the ones
                ' they need.
                FillBottomButtonCaption()
                ' A zero vchtypeID means a master list chosen by the type name; any other value
                ' means a voucher list chosen by that type's ParentID.
                If vchtypeID = 0 Then
                    ' The type name is upper-cased before matching, so 'itemmaster' and
                    ' 'ItemMaster' pick the same query. Most queries end with an AnyWhere column
                    ' that joins their text columns for the default search.
                    Select Case MSearchFormtype.ToUpper
                        Case "MasterSettings".ToUpper
                            MSearchQuery = "Select VchTypeID      ,VchType      ,ActiveStatus      ,SortOrder,ShortKey,VchType as AnyWhere  FROM tblVchType where parentID >=500 and parentID<600 and parentID not in(510) order by SortOrder"

                        Case "UNIT"

                            MSearchQuery = "SELECT TOP (1000) [UnitID]       ,[UnitName]      ,[DefaultUnitName]      ,[DefaultUnitConv]      ,[AlterUnitName]      ,[AlterUnitConv]      ,[Alter2UnitName]       ,[Alter2UnitConv] ,UnitName as Anywhere                       FROM  [tblUnit] Order by UnitName"


                        Case "ItemMaster".ToUpper
                            ' AnyWhere is built with +, so in SQL Server a NULL in any joined
                            ' column makes the whole value NULL and that row cannot be found by an
                            ' AnyWhere search.
                            MSearchQuery = "SELECT      ItemID,  ItemCode, ItemName, Rack, ItemNameUniCode, Description, ItemCode+ ItemName+ Rack+ ItemNameUniCode+ Description AS AnyWhere  FROM            dbo.tblItemMaster    Order by ItemCode  "
                            ' Item master shows four extra buttons; btn1_Click maps each one to a
                            ' frmItemAnalysis view.
                            FillBottomButtonCaption("History", "SaleVSPur", "Profit", "Movement")
                        Case "MANUFACTURER"
                            MSearchQuery = "SELECT      mnfID,  MnfName, DiscPer,MnfName as Anywhere FROM            dbo.tblManufacturer    Order by MnfName  "
                        Case "CUSTOMER", "SUPPLIER"
                            ' groupName is compared with the upper-cased type name, so only rows
                            ' whose group is 'CUSTOMER' or 'SUPPLIER' match.
                            MSearchQuery = "SELECT LID ,LedgerName ,LedgerCode,Phone ,MobileNo ,EmailAddress,Address, LedgerName+LedgerCode+Phone+MobileNo+EmailAddress+Address as AnyWhere  FROM tblLedger where groupName='" & MSearchFormtype.ToUpper & "'  order by LedgerName "
                        Case "LEDGER"
                            MSearchQuery = "SELECT LID ,LedgerName ,LedgerCode,Phone ,MobileNo ,EmailAddress,Address, LedgerName+LedgerCode+Phone+MobileNo+EmailAddress+Address as AnyWhere  FROM tblLedger order by LedgerName "
                        Case "TAXLEDGER"
                            MSearchQuery = "SELECT LID ,LedgerName ,LedgerCode, TaxParameter,TaxParameterType, IGSTTaxPer as TaxPer , LedgerName+LedgerCode+Phone+MobileNo+EmailAddress+Address as AnyWhere  FROM tblLedger where isnull(TaxParameter,'DEFAULT')<>'DEFAULT'  order by LedgerName "


                        Case Convert.ToString("ACCOUNTGROUP").ToUpper.Trim
                            MSearchQuery = "SELECT  AccountGroupID       ,AccountGroup      ,Nature, AccountGroup+Nature as AnyWhere FROM   tblAccountGroup  "
                        Case Convert.ToString("TAXCLASS").ToUpper.Trim
                            ' With a tax mode other than 1 or 2 neither branch runs and the
                            ' caller's query stays in MSearchQuery.
                            If DCSApp.IntTaxmodeNONEVATGST = 1 Then 'NonGst to non gst
                                MSearchQuery = "Select TaxClassID,TaxName,CessPer,Vat,Taxname as Anywhere from tblTaxClass"
                            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then 'existing Vat to Gst
                                MSearchQuery = "Select TaxClassID,TaxName,SGSTTaxPer,CGSTTaxPer,IGSTTaxPer,FloodCessPer,TaxName as AnyWhere from tblTaxClass  "
                            End If
                        Case Convert.ToString("ProductGroup").ToUpper.Trim
                            MSearchQuery = "SELECT PGID ,PGName,PGDiscPer, PGName as Anywhere FROM tblProductGroup  Order by PGName"
                        Case Convert.ToString("CATEGORY").ToUpper.Trim
                            MSearchQuery = "SELECT CategoryID ,Category ,CatDiscPer,Category as AnyWhere FROM tblCategories Order by Category"
                        Case Convert.ToString("DEPARTMENT").ToUpper.Trim
                            MSearchQuery = "SELECT DepartmentID ,Department,Description,Department as AnyWhere FROM tblDepartment Order by Department"
                        Case Convert.ToString("HSNCode").ToUpper.Trim
                            MSearchQuery = " SELECT hsnid,HSNCODE ,HSNDECRIPTION,StockOrService,HSNDECRIPTION+HSNCODE as AnyWhere FROM tblHSNCode  where HSNID>=0 order by HSNCODE"
                        Case Convert.ToString("TaxClass").ToUpper.Trim
                            MSearchQuery = " SELECT TaxClassID,TaxClass,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,blnCessOnTax,CompCessQty,PSTPer,RateInclusive,RateInclusivePurchase,TaxClass as AnyWhere FROM tblTaxClass order by TaxClassID"
                        Case Convert.ToString("CostCentre").ToUpper.Trim
                            MSearchQuery = " SELECT CCID,Ccname, Ccname  as AnyWhere FROM tblCostCentre  order by CCID"
                        Case Convert.ToString("Ledger").ToUpper.Trim
                            MSearchQuery = "SELECT LID ,LedgerName ,LedgerCode,Phone ,MobileNo ,EmailAddress,Address, LedgerName+LedgerCode+Phone+MobileNo+EmailAddress+Address as AnyWhere  FROM tblLedger  order by LedgerName"
                        Case Convert.ToString("AGENT").ToUpper.Trim
                            MSearchQuery = "SELECT AgentID,AgentCode,AgentName,Area+AgentCode+AgentName+Area as AnyWhere FROM tblAgent order by AgentCode"
                        Case Convert.ToString("STATE").ToUpper.Trim
                            ' Limited to the company's CountryID, so only that country's states
                            ' are listed.
                            MSearchQuery = "SELECT StateId,StateCode,State,Country,State+StateCode as AnyWhere FROM tblStates where CountryID=" & DCSApp.CountryID & " order by State"
                        Case Convert.ToString("TAXMODE").ToUpper.Trim
                            MSearchQuery = "SELECT TaxModeID,TaxMode,SortNo,TaxMode as Anywhere FROM tblTaxMode order by TaxMode"
                        Case Convert.ToString("CUSTOMER").ToUpper.Trim
                            MSearchQuery = " SELECT  LID ,LName as ledgerCode,LAliasName as ledgerName,GroupName" & vbTab & ",Address,Phone,Email,MobileNo,ActiveStatus,CurrentBalance,LName +LAliasName +Address,Phone,Email,MobileNo,ActiveStatus,CurrentBalance as Anywhere FROM tblLedger where AccountGroupID  in (10)  Order by LName"
                        Case Convert.ToString("SUPPLIER").ToUpper.Trim
                            MSearchQuery = " SELECT  LID ,LName as ledgerCode,LAliasName as ledgerName,GroupName" & vbTab & ",Address,Phone,Email,MobileNo,ActiveStatus,CurrentBalance,LName +LAliasName +Address,Phone,Email,MobileNo,ActiveStatus,CurrentBalance as Anywhere FROM tblLedger where AccountGroupID  in (11) "
                        Case Convert.ToString("VOUCHERTYPE").ToUpper.Trim, Convert.ToString("VOUCHER TYPE").ToUpper.Trim
                            ' This list is pasted straight after 1005 inside the IN list, so it
                            ' must be empty or start with a comma, e.g. ',50,51'.
                            Dim optionalvoucherIDlist As String = getoptionalvoucherIDlist()
                            MSearchQuery = "Select VchTypeID      ,VchType      ,SortOrder,ShortKey,VchType as AnyWhere  FROM tblVchType where ParentID in(1,2,3,4,5,6,7,8,9,10,14,15,16,40,41,1005" & optionalvoucherIDlist & ") order by SortOrder"
                        Case UCase("Cost Centre"), UCase("Cost Center")
                            MSearchQuery = " Select CCID,CCname from tblcostCentre as Anysearh "
                        Case Convert.ToString("EMPLOYEE").ToUpper.Trim
                            MSearchQuery = " SELECT  EmpID ,Name ,Address ,PhNo,Name+Address+PhNo  as AnyWhere FROM tblEmployee    "
                        Case Convert.ToString("EMPLOYEECATEGORY").ToUpper.Trim
                            MSearchQuery = " SELECT  CategoryID ,Category, Category  as AnyWhere FROM tblPayCategories    "

                        Case Convert.ToString("User").ToUpper.Trim
                            MSearchQuery = " SELECT UserID,UserName ,HintQuestion,UserName+HintQuestion  as AnyWhere FROM  tblUserMaster "
                        Case Convert.ToString("User Group").ToUpper.Trim, Convert.ToString("UserGroup").ToUpper.Trim
                            MSearchQuery = " SELECT ID       ,GroupName,GroupName as AnyWhere   FROM tblUserGroupMaster "
                        Case Convert.ToString("Currency").ToUpper.Trim
                            MSearchQuery = "SELECT  [ID]       ,[CurrencyName]      ,[Exchangerate]      ,[CurrencyValue]    ,CurrencyName   as Anywhere                FROM [tblCurrencyConversion] Order by CurrencyName"
                        Case Convert.ToString("CurrencyExchange").ToUpper.Trim, Convert.ToString("Currency Exchange").ToUpper.Trim
                            MSearchQuery = "SELECT CurrencyDetailID      ,VchDate      ,Conversion ,Conversion as AnyWhere   FROM tblCurrencyDetail "
                        Case Convert.ToString("SMS Sheme").ToUpper.Trim, Convert.ToString("SMS Sheme").ToUpper.Trim
                            MSearchQuery = "SELECT distinct  SMSSchID ,SMSName ,APIString,SMSName as AnyWhere   FROM tbltransSMSScheme "
                        Case Convert.ToString("Area").ToUpper.Trim
                            MSearchQuery = "SELECT distinct  AreaID ,Area ,Remarks, Area as AnyWhere   FROM tblArea "
                        Case Convert.ToString("MessagingMaster").ToUpper.Trim
                            MSearchQuery = "SELECT distinct  UniqueId ,MessagingAppName ,MessageSubject, MessageBody,MessagingAppName as AnyWhere   FROM tblMessagingMaster"
                        Case Convert.ToString("GroupItem").ToUpper.Trim
                            MSearchQuery = "SELECT DISTINCT TOP (1000) dbo.tblGroupItemMaster.ID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName,ItemCode +Itemname as AnyWhere FROM            dbo.tblGroupItemMaster INNER JOIN dbo.tblItemMaster ON dbo.tblGroupItemMaster.FinishedItemID = dbo.tblItemMaster.ItemID ORDER BY dbo.tblItemMaster.ItemCode"
                    End Select
                Else
                    ' Val turns a missing or non-numeric ParentID into 0, which matches no case
                    ' below and leaves the caller's query in place.
                    If ParentVchtype = 0 Then ParentVchtype = Val(GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & vchtypeID).ToString)
                    MParentVchtypeID = ParentVchtype
                    MVchtypeID = vchtypeID
                    Select Case ParentVchtype
                        ' Each voucher query keeps only the exact VchTypeID, then adds the
                        ' caller's filter and the date range, and lists the newest first.
                        Case 1, 3, 18, 44 'SalesVoucher
                            Call FillBottomButtonCaption("Email", "SMS")
                            MSearchQuery = " SELECT   TOP (100) PERCENT InvId, InvNo,InvDate, MOP, Party,Email, BillAmt ,isnull(IntegrityStatus,'') as Success,case when cancelled=0 then 'No' else 'Yes' end as  Cancelled, InvNo + CAST(InvDate AS varchar(50)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblSales where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"

                        Case 2, 4 'PurchaseVoucher
                            ' Purchase columns are cast to text, so in cboSearchType they land in
                            ' the text group; InvDate still counts as a date because its name is
                            ' checked first.
                            MSearchQuery = " SELECT        TOP (100) PERCENT InvId, InvNo, cast(format(InvDate,'dd-MMM-yyyy') as varchar) as InvDate, MOP, Party, cast(BillAmt as varchar) as BillAmt,isnull(IntegrityStatus,'') as Success, cast(Cancelled as varchar) as Cancelled , InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblPurchase where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"

                        Case 5, 6, 16, 41, 1005 'StockJournal
                            MSearchQuery = " SELECT        TOP (100) PERCENT InvId, InvNo, InvDate, MOP, Party, BillAmt,isnull(IntegrityStatus,'') as Success, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblStockJournal where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"
                        Case 14, 15, 90 'Order Voucher
                            MSearchQuery = " SELECT        TOP (100) PERCENT InvId, InvNo, InvDate, MOP, Party, BillAmt,isnull(IntegrityStatus,'') as Success, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblOrder where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"
                        Case 40
                            ' Ordered by INVID rather than by date; the AnyWhere text is the date
                            ' plus MachineModel.
                            MSearchQuery = "  SELECT        TOP (100) PERCENT InvId,InvNo,InvDate,c.CCName,MachineModel,cast(InvTime as datetime) as InvTime, CAST(InvDate AS varchar(11))+MachineModel as AnyWhere from tblBoardRateMaster b inner join tblCostCentre c on b.ccid=c.CCID where VchTypeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INVID desc"
                        Case 7, 8, 9, 10
                            MSearchQuery = " SELECT    TOP (100) PERCENT InvId, InvNo,InvDate, Party, BillAmt,case when cancelled=0 then 'No' else 'Yes' end as  Cancelled, InvNo + CAST(InvDate AS varchar(50)) + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblAccVoucher where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"
                        Case 88
                            MSearchQuery = " SELECT        TOP (100) PERCENT InvId, InvNo,InvDate , InvNo + CAST(InvDate AS varchar(50))  AS AnyWhere FROM            dbo.tblBatchShift where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"

                        Case 77
                            ' No VchTypeID, filter or date condition here, so Refresh's date range
                            ' does not change this list.
                            MSearchQuery = " SELECT        TOP (100) PERCENT Id, OfferName,OfferStartDate ,OfferEndDate, OfferName + CAST(OfferStartDate AS varchar(50)) + CAST(OfferEndDate AS varchar(50))  AS AnyWhere FROM            dbo.tbloffer  Order by ID DESC"
                        Case 20
                            MSearchQuery = " SELECT        TOP (100) PERCENT InvId, InvNo, InvDate , Cancelled, InvNo + CAST(InvDate AS varchar(11)) + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblRepacking where VchTYpeID=" & vchtypeID & FilterToAppendInquery & Datefilter & " Order by INvdate desc,AutoNum DESC"

                        Case 89 'stockcounter
                            ' Only the 30 latest counter records by IssueDate, with no date range
                            ' or filter applied.
                            MSearchQuery = " SELECT        TOP (30) dbo.tblCounterMaster.CounterID, dbo.tblCounterMaster.SystemName, dbo.tblUserMaster.UserName, cast(dbo.tblCounterMaster.IssueDate as varchar(11))  as IssueDate,cast(cast(dbo.tblCounterMaster.IssueTime as time) as varchar(5)) as IssueTime, dbo.tblCounterMaster.IssueAmount,cast(tblCounterMaster.ReceiptDate as varchar(11)) as ReceiptDate, cast(cast(tblCounterMaster.ReceiptTime as time) as varchar(5)) as ReceiptTime , dbo.tblCounterMaster.ReceiptAmount,ExcessShort FROM            dbo.tblCounterMaster LEFT OUTER JOIN dbo.tblUserMaster ON dbo.tblCounterMaster.UserID = dbo.tblUserMaster.UserID ORDER BY dbo.tblCounterMaster.IssueDate desc "

                        Case 102 'CashPaymentCounter
                            ' All tblCashPaymentCounter rows in InvID order; the date range is not
                            ' applied.
                            MSearchQuery = " select invID,InvNo,INvDate,INvNos,SalesTotal,ReturnTotal,TotalAmount from  tblCashPaymentCounter Order by InvID"
                    End Select
                End If
                ' A 'top 0' ledger query returns the column layout with no rows, so an unknown
                ' type still gets an empty grid and a combo holding only AnyWhere.
                If MSearchQuery = "" Then
                    MSearchQuery = "SELECT top 0 LID ,LedgerName ,LedgerCode,Phone ,MobileNo ,EmailAddress,Address, LedgerName+LedgerCode+Phone+MobileNo+EmailAddress+Address as AnyWhere  FROM tblLedger where groupName='" & MSearchFormtype.ToUpper & "'  order by LedgerName "

                End If
                MSearchFields = ""
                If MSearchQuery <> "" Then
                    ' Opens the query into rsbind; the combo is rebuilt from its columns below.
                    rsbind.Open(MSearchQuery)
                    cboSearchType.Items.Clear()
                    ' AnyWhere is always item 0, and txtSearch2_TextChanged treats index 0 as the
                    ' AnyWhere search.
                    cboSearchType.AddItem("AnyWhere")
                    ' An empty result leaves only AnyWhere in the combo and MSearchFields empty.
                    If Not rsbind.eof Then
                        For i As Integer = 0 To rsbind.FieldCount - 1
                            ' Id columns are left out of both the combo and MSearchFields; the
                            ' grid hides column 0 in DGVsearch_DataBindingComplete.
                            If UCase(rsbind.FieldName(i)) <> "INVID" And UCase(rsbind.FieldName(i)) <> "ID" And UCase(rsbind.FieldName(i)) <> "VCHID" Then

                                ' Known date column names go to group 2 by name whatever their SQL
                                ' type, so a date cast to text, as in the purchase query, is still
                                ' grouped with the dates.
                                If UCase(rsbind.FieldName(i)) = "INVDATE" Or UCase(rsbind.FieldName(i)) = "VCHDATE" Or UCase(rsbind.FieldName(i)) = "TRDATE" Or UCase(rsbind.FieldName(i)) = "EXPDATE" Or UCase(rsbind.FieldName(i)) = "EXPIRYDATE" Then

                                    cboSearchType.AddItem(rsbind.FieldName(i), 2, rsbind.sqlDT.Columns(i).DataType.Name)
                                Else

                                    ' Other columns are grouped by .NET type: numbers 1, Boolean
                                    ' 3, text 0, DateTime and TimeSpan 2. A type not listed, such
                                    ' as Guid or Byte[], gets no combo entry but is still added to
                                    ' MSearchFields.
                                    Select Case rsbind.sqlDT.Columns(i).DataType.Name
                                        Case "Decimal", "Double", "Int16", "Int32", "Int64", "UInt16", "UInt32", "UInt64", "Single"
                                            cboSearchType.AddItem(rsbind.FieldName(i), 1, rsbind.sqlDT.Columns(i).DataType.Name)
                                        Case "Boolean"
                                            cboSearchType.AddItem(rsbind.FieldName(i), 3, rsbind.sqlDT.Columns(i).DataType.Name)
                                        Case "Byte", "SByte", "Char", "String"
                                            cboSearchType.AddItem(rsbind.FieldName(i), 0, rsbind.sqlDT.Columns(i).DataType.Name)
                                        Case "DateTime", "TimeSpan"
                                            cboSearchType.AddItem(rsbind.FieldName(i), 2, rsbind.sqlDT.Columns(i).DataType.Name)

                                    End Select

                                End If
                                ' Each name is followed by " + ' ' +  " and the trim below cuts
                                ' its last four characters, so InvNo and Party give "InvNo + ' ' +
                                ' Party + ' '".
                                MSearchFields = MSearchFields & rsbind.FieldName(i) & " + ' ' +  "
                            End If

                        Next
                    End If
                    If MSearchFields.Length > 0 Then
                        MSearchFields = Strings.Left(MSearchFields, MSearchFields.Length - 4)
                    End If
                    ' Selects AnyWhere so typing searches the joined text columns first.
                    If cboSearchType.Items.Count > 0 Then cboSearchType.SelectedIndex = 0
                    ' Unbound first: Mono's grid bound again to the same source keeps the old query's columns.
                    DGVsearch.DataSource = Nothing
                    DGVsearch.DataSource = rsbind.bsData
                    DGVsearch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
                    ' Hides the final column, which in the queries that build an AnyWhere column
                    ' is that column; with column 0 hidden in DataBindingComplete, both ends of
                    ' each row are off screen.
                    DGVsearch.Columns(DGVsearch.Columns.Count - 1).Visible = False
                End If

                ' An empty grid leaves lblTotalcount showing its previous text.
                If DGVsearch.Rows.Count > 0 Then
                    Dim Endtime As DateTime = DateTime.Now
                    Dim tspan As TimeSpan = Endtime - StartTime
                    ' Seconds is only the whole-seconds part of the span, so a 2.7 second load
                    ' shows 2.
                    Dim s As Integer = tspan.Seconds
                    lblTotalcount.Text = DGVsearch.Rows.Count & " Items Loaded In " & s & " Seconds"
                End If
                ' Fill stretches the columns over the grid width, replacing the DisplayedCells
                ' sizing done above.
                DGVsearch.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' Filled columns need no horizontal bar. Under Mono they can come out a pixel wider than the grid, and its
                ' two bars then show and hide each other without end: the program hangs.
                DGVsearch.ScrollBars = ScrollBars.Vertical

                Me.Cursor = Cursors.Default
            End With

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' Shows btn1 to btn4 for each non-empty caption in order and hides the rest; called with no
    ''' arguments it hides all four. btn1_Click tells the buttons apart by Name, not by caption.
    ''' </summary>
    Public Sub FillBottomButtonCaption(Optional caption1 As String = "", Optional caption2 As String = "", Optional caption3 As String = "", Optional caption4 As String = "")
        btn1.Visible = False
        btn2.Visible = False
        btn3.Visible = False
        btn4.Visible = False
        If Not caption1.ToString = "" Then
            btn1.Text = caption1.ToString
            btn1.Visible = True
        End If
        If Not caption2.ToString = "" Then
            btn2.Text = caption2.ToString
            btn2.Visible = True
        End If
        If Not caption3.ToString = "" Then
            btn3.Text = caption3.ToString
            btn3.Visible = True
        End If
        If Not caption4.ToString = "" Then
            btn4.Text = caption4.ToString
            btn4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Re-filters rsbind on each keystroke with a LIKE '%text%' contains-match, on AnyWhere or on
    ''' the column picked in cboSearchType. Single quotes are doubled, so typing it's becomes
    ''' 'it''s' inside the literal. Errors are swallowed, so a pattern the filter rejects gives no
    ''' message.
    ''' </summary>
    Private Sub txtSearch2_TextChanged(sender As Object, e As EventArgs) Handles txtSearch2.TextChanged
        Try
            Dim mAccId As String = ""
            Dim mAccName As String = ""
            If cboSearchType.SelectedIndex = 0 Then
                rsbind.Filter(String.Format("AnyWhere  like  '%{0}%' ", txtSearch2.Text.ToString.Replace("'", "''")))
            Else
                ' The combo text is used as the column name, so it must match a column of the
                ' result exactly as listed.
                rsbind.Filter(cboSearchType.Text.ToString & "  like  '%" & txtSearch2.Text.Replace("'", "''") & "%' ")
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The print button writes the grid to CSV through exportGridToCSV, passing the screen name as
    ''' the title.
    ''' </summary>
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles btnprint.Click
        Try
            exportGridToCSV(DGVsearch, "Edit Window", MSearchFormtype, "")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Splits the grid into pages before printing: first across, packing columns into slices that
    ''' fit the width, then down, cutting rows into bands that fit the height, with one page per
    ''' slice per band. PrintPage reads pages in key order.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try

            ' Origin at margins with zero margins puts drawing at the top-left corner of the page.
            PrintDocument1.OriginAtMargins = True
            PrintDocument1.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)

            pages = New Dictionary(Of Integer, pageDetails)

            Dim availableWidth As Integer = CInt(Me.PrintDocument1.DefaultPageSettings.PrintableArea.Width) - 40
            Dim availableHeight As Integer = CInt(Me.PrintDocument1.DefaultPageSettings.PrintableArea.Height) - 40 + Me.lblSearchCriteria.Height

            Dim pageCounter As Integer = 0

            pages.Add(pageCounter, New pageDetails)
            Dim colCounter As Integer = 0
            ' Each slice starts its width count after the row-header column, since PrintPage draws
            ' row headers on every page.
            Dim currentWidth As Integer = DGVsearch.RowHeadersWidth

            For col As Integer = 0 To DGVsearch.Columns.Count - 1
                If Val(DGVsearch.Columns(col).Width) > 0 Then
                    ' With usable width 800, row headers 40 and three 300-wide columns: 340 and
                    ' 640 fit, 940 does not, so page 0 keeps columns 0 and 1 and page 1 starts at
                    ' column 2 with width 340.
                    If currentWidth + DGVsearch.Columns(col).Width < availableWidth Then
                        currentWidth = currentWidth + DGVsearch.Columns(col).Width
                        colCounter = colCounter + 1

                    Else
                        ' Closes the current slice with its column count; startCol is copied
                        ' because a new structure replaces the stored one.
                        pages(pageCounter) = New pageDetails With {.columns = colCounter, .rows = 0, .startCol = pages(pageCounter).startCol}

                        ' A column wider than the page still starts a slice of its own and is not
                        ' split.
                        currentWidth = DGVsearch.RowHeadersWidth + DGVsearch.Columns(col).Width
                        colCounter = 1
                        pageCounter = pageCounter + 1
                        pages.Add(pageCounter, New pageDetails With {.startCol = col})
                    End If
                    ' After the last column, the open slice gets its count if no overflow closed
                    ' it.
                    If col = DGVsearch.Columns.Count - 1 Then
                        If pages(pageCounter).columns = 0 Then
                            pages(pageCounter) = New pageDetails With {.columns = colCounter, .rows = 0, .startCol = pages(pageCounter).startCol}

                        End If
                    End If
                End If
            Next
            ' Keys are 0 to n-1 at this point, so the largest key plus 1 is the number of slices.
            maxPagesWide = pages.Keys.Max + 1

            pageCounter = 0
            Dim rowCounter As Integer = 0
            Dim currentHeight As Integer = DGVsearch.ColumnHeadersHeight
            ' Rows run only to Count-2, so the last grid row is not placed on any page.
            For row As Integer = 0 To DGVsearch.Rows.Count - 2
                ' A band keeps taking rows while the running height, which starts at the
                ' column-header height, stays under the usable height.
                If currentHeight + DGVsearch.Rows(row).Height < availableHeight Then
                    currentHeight = currentHeight + DGVsearch.Rows(row).Height
                    rowCounter = rowCounter + 1

                Else

                    ' On overflow the finished band gets its row count on every slice page: this
                    ' key and the maxPagesWide-1 keys after it.
                    pages(pageCounter) = New pageDetails With {.columns = pages(pageCounter).columns, .rows = rowCounter, .startCol = pages(pageCounter).startCol, .startRow = pages(pageCounter).startRow}

                    For i As Integer = 1 To maxPagesWide - 1

                        pages(pageCounter + i) = New pageDetails With {.columns = pages(pageCounter + i).columns, .rows = rowCounter, .startCol = pages(pageCounter + i).startCol, .startRow = pages(pageCounter).startRow}

                    Next

                    ' The next band's keys begin maxPagesWide further on; its slices copy columns
                    ' and startCol from band 0 and start at the overflowing row.
                    pageCounter = pageCounter + maxPagesWide


                    For x As Integer = 0 To maxPagesWide - 1
                        pages.Add(pageCounter + x, New pageDetails With {.columns = pages(x).columns, .rows = 0, .startCol = pages(x).startCol, .startRow = row})
                    Next
                    currentHeight = DGVsearch.ColumnHeadersHeight + DGVsearch.Rows(row).Height
                    rowCounter = 1
                End If
                ' At the last counted row, slices of the open band that still show 0 rows get the
                ' band's count.
                If row = DGVsearch.Rows.Count - 2 Then
                    For x As Integer = 0 To maxPagesWide - 1
                        If pages(pageCounter + x).rows = 0 Then
                            pages(pageCounter + x) = New pageDetails With {.columns = pages(pageCounter + x).columns, .rows = rowCounter, .startCol = pages(pageCounter + x).startCol, .startRow = pages(pageCounter + x).startRow}
                        End If
                    Next
                End If
            Next

            ' Every band holds maxPagesWide pages, so integer division gives the number of bands.
            maxPagesTall = pages.Count \ maxPagesWide
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub
    ''' <summary>
    ''' Draws one page per call. The static page counter keeps the next key across calls; the loop
    ''' draws that page, sets HasMorePages and returns, and the last page resets the counter to 0
    ''' for the next print job.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim infoStringFormat As StringFormat = New StringFormat
            ' The caption is drawn twice: centred in a band one label high, then left-aligned in a
            ' taller band. With a label 23 high the second band spans 20 to 63, and the grid
            ' starts at 63.
            Dim infoRect As Rectangle = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, Me.lblSearchCriteria.Height)
            infoStringFormat.Alignment = StringAlignment.Center
            infoStringFormat.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(Me.lblSearchCriteria.Text, Me.lblSearchCriteria.Font, Brushes.Black, infoRect, infoStringFormat)
            ' infoStringFormat stays left-aligned from here, so headers and cells below are drawn
            ' left-aligned and vertically centred.
            infoStringFormat.Alignment = StringAlignment.Near
            infoRect = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, infoRect.Bottom)
            e.Graphics.DrawString(Me.lblSearchCriteria.Text, Me.lblSearchCriteria.Font, Brushes.Black, infoRect, infoStringFormat)
            ' Every page starts at x = 50: the row-header column first, then the slice's columns.
            Dim currentX As Integer = 50
            Dim currentY As Integer = infoRect.Bottom
            Static page As Integer = 0
            For pageNo As Integer = page To pages.Count - 1
                ' Empty corner box over the row headers; the loop below adds one empty header box
                ' per row of this band, then x moves past them.
                Dim rect As Rectangle = New Rectangle(currentX, currentY, DGVsearch.RowHeadersWidth, DGVsearch.ColumnHeadersHeight)
                e.Graphics.FillRectangle(New SolidBrush(SystemColors.ControlLight), rect)
                e.Graphics.DrawRectangle(Pens.Black, rect)
                currentY = currentY + DGVsearch.ColumnHeadersHeight
                For row As Integer = pages(pageNo).startRow To pages(pageNo).startRow + pages(pageNo).rows - 1
                    rect = New Rectangle(currentX, currentY, DGVsearch.RowHeadersWidth, DGVsearch.Rows(row).Height)
                    e.Graphics.FillRectangle(New SolidBrush(SystemColors.ControlLight), rect)
                    e.Graphics.DrawRectangle(Pens.Black, rect)

                    currentY = currentY + DGVsearch.Rows(row).Height
                Next
                currentX = currentX + rect.Width
                currentY = infoRect.Bottom
                For col As Integer = pages(pageNo).startCol To pages(pageNo).startCol + pages(pageNo).columns - 1
                    rect = New Rectangle(currentX, currentY, DGVsearch.Columns(col).Width, DGVsearch.ColumnHeadersHeight)
                    e.Graphics.FillRectangle(New SolidBrush(SystemColors.ControlLight), rect)
                    e.Graphics.DrawRectangle(Pens.Black, rect)
                    e.Graphics.DrawString(DGVsearch.Columns(col).HeaderCell.Value.ToString, DGVsearch.Font, Brushes.Black, rect, infoStringFormat)

                    currentX = currentX + DGVsearch.Columns(col).Width
                Next
                ' Cells start one header height below the caption band, matching the header row
                ' drawn above.
                currentY = infoRect.Bottom + DGVsearch.ColumnHeadersHeight
                For row As Integer = pages(pageNo).startRow To pages(pageNo).startRow + pages(pageNo).rows - 1
                    currentX = 50 + DGVsearch.RowHeadersWidth
                    For col As Integer = pages(pageNo).startCol To pages(pageNo).startCol + pages(pageNo).columns - 1
                        rect = New Rectangle(currentX, currentY, DGVsearch.Columns(col).Width, DGVsearch.Rows(row).Height)
                        e.Graphics.DrawRectangle(Pens.Black, rect)

                        ' Value.ToString on a cell whose value is Nothing raises, and the Catch
                        ' shows the message.
                        e.Graphics.DrawString(DGVsearch.Item(col, row).Value.ToString, DGVsearch.Font, Brushes.Black, rect, infoStringFormat)

                        currentX = currentX + DGVsearch.Columns(col).Width
                    Next
                    currentY = currentY + DGVsearch.Rows(row).Height
                Next


                If pageNo <> pages.Count - 1 Then

                    page = pageNo + 1
                    e.HasMorePages = True
                    Return
                Else
                    page = 0

                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub


    ''' <summary>
    ''' Opens the selected row for editing through LoadForm, passing cell 0 as the id and
    ''' MSearchFormtype and MVchtypeID as the target. The Finally re-enables the button and resets
    ''' the cursor on every path, the Exit Sub guards included.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            btnEdit.Enabled = False
            If Val(DGVsearch.Rows.Count.ToString) > 0 Then
                ' A current row that is not selected counts as no choice.
                If DGVsearch.CurrentRow.Selected = False Then Exit Sub
                If DGVsearch.CurrentRow.Cells(1).Value.ToString Is Nothing Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            ' Cell 0 is the id column hidden in DataBindingComplete; Val turns an empty or
            ' non-numeric value into 0.
            Dim invID As Long = Val(DGVsearch.CurrentRow.Cells(0).Value.ToString)

            LoadForm(MSearchFormtype, True, invID, False, MVchtypeID, 0, False, False, , , , "")
            Me.Visible = True
            btnEdit.Enabled = True
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            btnEdit.Enabled = True

            Me.Cursor = Cursors.Default
            ' Any failure in this handler is reported as no row being selected.
            MsgBox("Please select a row to edit", MsgBoxStyle.Information)
        Finally
            btnEdit.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Opens an empty entry form for the current screen through LoadForm with id 0;
    ''' MParentVchtypeID * 0 passes 0 as the parent id.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' MSearchFormtype is Nothing until SetFormType has run.
            If MSearchFormtype Is Nothing Then
                Exit Sub
            End If
            LoadForm(MSearchFormtype, False, 0, False, MVchtypeID, MParentVchtypeID * 0, False, False, , , , "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Double-click reuses the edit path, with its guards and cursor handling.
    ''' </summary>
    Private Sub DGVsearch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVsearch.CellDoubleClick
        Me.Cursor = Cursors.WaitCursor
        btnEdit_Click(sender, e)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs)
        ExportImportMasterFilesFromExcel(True)
    End Sub
    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs)
        ExportImportMasterFilesFromExcel(False)
    End Sub
    ''' <summary>
    ''' Chooses the query and column lists for the Excel round trip by screen name. Only
    ''' 'ItemMaster' has one, matched case-sensitively, and its query reads tblGuest. Any other name
    ''' leaves Query empty, and both ExportToExcel and ImportFromExcel return at once on an empty
    ''' query.
    ''' </summary>
    Private Sub ExportImportMasterFilesFromExcel(BlnImport As Boolean)
        Try
            Dim Query As String = ""
            Dim protectedColNames As String = ""
            Dim HideCols As String = ""
            Dim FKColNames As String = ""
            Select Case MSearchFormtype
                Case "ItemMaster"
                    Query = "SELECT  GUESTID, GuestCode  ,GuestName  ,HomeAddress  ,OfficialAddress  ,Place  ,MemberType  ,Phone1  ,phone2  ,Email  ,JobTitle  ,Department  ,Office  ,Nationality  ,Fax  ,PanNo  ,BloodGroup  ,Age  ,MemberRating  ,PassportNo  ,BankAccountNo  ,MaritalStatus  ,Sex  ,SpouseDetails  ,FamilyDetails  ,FoodType  ,Description   ,PhotoPath   ,blnForeigner   ,blnCompany   ,PassportExpiry   ,VisaNo   ,VisaExpiry   ,DOB   FROM tblGuest order by GuestCode "
                    ' ExportToExcel tests this text with Contains(column name), so any column
                    ' whose name occurs in it, such as GuestCode, gets coloured.
                    protectedColNames = ",GuestCode,"
                    ' Import matches sheet rows to table rows on this column; the sheet's column
                    ' order must follow Query's SELECT list.
                    FKColNames = "GUESTCODE"
                    HideCols = "GUESTID"

            End Select
            If Not BlnImport Then
                ExportToExcel(MSearchFormtype, Query, protectedColNames, HideCols, HideCols)
            Else
                ImportFromExcel(MSearchFormtype, Query, protectedColNames, HideCols, FKColNames)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a sheet laid out by ExportToExcel and writes each data row back: an UPDATE on the key
    ''' column, then an INSERT when nothing was updated. Query must contain 'FROM' and a lower-case
    ''' 'order' so the table name can be cut out, and its SELECT list gives the column names in
    ''' sheet order.
    ''' </summary>
    Private Sub ImportFromExcel(ByVal tableName As String, ByVal Query As String, ByVal protectedColNames As String, PKColNames As String, PkUpdateField As String)
        Try
            If Query.Trim = "" Then Exit Sub
            Dim SaveDlg As New System.Windows.Forms.OpenFileDialog
            Dim fileName As String = ""
            SaveDlg.InitialDirectory = "c:\galbedor\"
            SaveDlg.Filter = "txt files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveDlg.FilterIndex = 2
            SaveDlg.RestoreDirectory = True
            If SaveDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fileName = SaveDlg.FileName
            End If
            Dim exlAPP As Object, exlBook As Object, exlSheet As Object
            ' Excel is driven through late-bound COM, so member names are resolved at run time.
            exlAPP = CreateObject("Excel.Application")
            exlBook = exlAPP.Workbooks.Add
            exlSheet = exlBook.ActiveSheet
            exlAPP.Visible = True
            Dim rsbinding As New sqlControl
            ' Runs Query once to learn each column's name and .NET type; its rows are not used.
            rsbinding.Open(Query)
            Dim bindingSqlDT As DataTable = rsbinding.sqlDT
            Dim colcount As Long = 0

            exlBook = exlAPP.Workbooks.Add
            exlSheet = exlBook.ActiveSheet
            exlBook = exlAPP.Workbooks.Open(fileName)

            exlSheet = exlBook.Worksheets(1)
            Dim InvNo As String = ""
            ' The table name is the text between 'FROM' and 'order': for '... FROM tblGuest order
            ' by GuestCode ' it is ' tblGuest '. IndexOf is case-sensitive, so an upper-case
            ' 'ORDER' is not found.
            Dim Colheaders As String = Query.Substring(Query.IndexOf("FROM") + 4, Query.IndexOf("order") - Query.IndexOf("FROM") - 4)
            ' Skips the 6 letters of 'SELECT'; what remains up to FROM is the comma-separated
            ' column list.
            Dim ColFields As String = Query.Substring(6, Query.IndexOf("FROM") - 6)
            Dim Sqlinsert As String = "Insert into  " & Colheaders & ColFields & " vALUES (<> )"
            Dim updatefield As String = ""
            ' The leading comma leaves element 0 empty, so element j is the j-th column and
            ' matches the 1-based sheet column j. Names keep the spaces they have in Query.
            Dim ARRayColname() As String = Split("," & ColFields, ",")
            ' Starts as a copy of the names and is overwritten with each column's type name in the
            ' loop below.
            Dim ArrayColType() As String = Split("," & ColFields, ",")
            Dim j As Long
            For i = 6 To exlSheet.Rows.Count
            Next
            Dim ColHeaderNames As String = ""
            Dim firstcolIndex As Integer = 1
            Dim ColumnIDX As Integer = 0
            For Each dc As DataColumn In bindingSqlDT.Columns
                ArrayColType(firstcolIndex) = dc.DataType.ToString
                ColHeaderNames = ColHeaderNames & dc.ColumnName & ","
                ' ColumnIDX becomes the 1-based sheet column of the key, GUESTCODE for the item
                ' screen; it stays 0 if no column has that name.
                If PkUpdateField.ToUpper = dc.ColumnName.ToUpper Then
                    ColumnIDX = firstcolIndex
                End If
                firstcolIndex = firstcolIndex + 1
            Next
            ColHeaderNames = ColHeaderNames.Substring(0, Len(ColHeaderNames) - 1)
            Dim updateTablefields As String = ""
            Dim valueforUpdatework As String = ""
            Dim whereClause As String = ""

            ' Data starts on row 7, under the header row 6 that ExportToExcel writes. Every sheet
            ' row is visited, but only rows whose key cell has a value are written.
            For i = 7 To exlSheet.Rows.Count
                If exlSheet.Cells(i, ColumnIDX).value IsNot Nothing Then
                    For j = 1 To UBound(ARRayColname)
                        ' Empty cells become a single space so the ToString calls below have a
                        ' value to work on.
                        If exlSheet.Cells(i, j).value Is Nothing Then
                            exlSheet.Cells(i, j).value = " "
                        End If
                        If ColumnIDX = j Then
                            whereClause = exlSheet.Cells(i, j).value.ToString.Replace("'", "''")
                        End If
                        ' Type decides the SQL form: String and DateTime are quoted with doubled
                        ' single quotes, Decimal goes through Val, Boolean becomes 0 for 'FALSE'
                        ' and 1 for anything else, and columns of other types are left out of both
                        ' lists.
                        If UCase(ArrayColType(j)) = "SYSTEM.STRING" Or UCase(ArrayColType(j)) = "SYSTEM.DATETIME" Then
                            updateTablefields = updateTablefields & ARRayColname(j) & "='" & exlSheet.Cells(i, j).value.ToString.Replace("'", "''") & "',"
                            valueforUpdatework = valueforUpdatework.ToString & "'" & exlSheet.Cells(i, j).value.ToString.Replace("'", "''") & "',"
                        ElseIf UCase(ArrayColType(j)) = "SYSTEM.DECIMAL" Then
                            ' The id column (PKColNames) is left out of the values only when its
                            ' type is Decimal; the INSERT puts GetMaxID's value at the front in
                            ' its place.
                            If PKColNames.ToUpper.Trim <> ARRayColname(j).ToUpper.Trim Then
                                updateTablefields = updateTablefields & ARRayColname(j) & "=" & Val(exlSheet.Cells(i, j).value) & ","
                                valueforUpdatework = valueforUpdatework & Val(exlSheet.Cells(i, j).value) & ","
                            End If
                        ElseIf UCase(ArrayColType(j)) = "SYSTEM.BOOLEAN" Then

                            updateTablefields = updateTablefields & ARRayColname(j) & "=" & Val(IIf(UCase(exlSheet.Cells(i, j).value) = "FALSE", 0, 1)) & ","
                            valueforUpdatework = valueforUpdatework & Val(IIf(exlSheet.Cells(i, j).value.ToString.ToUpper = "FALSE", 0, 1)) & ","
                        End If
                    Next
                    valueforUpdatework = valueforUpdatework.Substring(0, Len(valueforUpdatework) - 1)
                    updateTablefields = updateTablefields.Substring(0, Len(updateTablefields) - 1)
                    ' Both statements are built for every row; the INSERT lists all column names
                    ' and starts its values with GetMaxID for the id.
                    updatefield = "Insert into " & Colheaders & " (" & ColHeaderNames & ") values (" & GetMaxID(Colheaders, PKColNames) & "," & valueforUpdatework & ")"
                    ' The UPDATE matches on GUESTCODE using the key cell's text.
                    Sqlinsert = "update  " & Colheaders & " set " & updateTablefields & " where GUESTCODE='" & whereClause & "'"
                    rsbinding.Execute(Sqlinsert)
                    ' When rsbinding.RecordCount reports 0 after the UPDATE, the INSERT runs
                    ' instead and the statement is shown.
                    If rsbinding.RecordCount = 0 Then

                        rsbinding.Execute(updatefield)
                        MsgBox("ADDED" & updatefield)
                    End If
                    ' Cleared per row so the next row starts with empty lists.
                    valueforUpdatework = ""
                    updateTablefields = ""
                End If

            Next
            MsgBox(updateTablefields)
            exlSheet.Close()
            exlAPP.Quit()
            ' Each COM object is released until its count reaches zero so the Excel process can
            ' end.
            ReleaseObject(exlAPP)
            ReleaseObject(exlBook)
            ReleaseObject(exlSheet)
            MsgBox("Imported ", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens Excel, adds a workbook and writes a note into merged A1:E5, the column names into row
    ''' 6 and one result row per sheet row from row 7, the layout ImportFromExcel reads back. The
    ''' file name joins tableName with the short time minus its colons, e.g. 'ItemMaster' at 9:05 AM
    ''' gives ItemMaster905 AM.xlsx, so two exports in the same minute share a name.
    ''' </summary>
    Private Sub ExportToExcel(ByVal tableName As String, ByVal Query As String, ByVal protectedColNames As String, FKColNames As String, HideCols As String)
        Try
            If Query = "" Then Exit Sub
            Dim rsbinding As New sqlControl
            rsbinding.Open(Query)
            Dim bindingSqlDT As DataTable = rsbinding.sqlDT
            Dim fileName As String = "C:\GalbeDor\" & tableName & Replace(TimeOfDay.ToShortTimeString, ":", "") & ".xlsx"
            ' An existing file of that name is deleted only after a Yes; No ends the export.
            If IO.File.Exists(fileName) = True Then
                Dim res As DialogResult = MessageBox.Show("Do you want to replace from the existing file?", "Export to Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If res = Windows.Forms.DialogResult.Yes Then
                    System.IO.File.Delete(fileName)
                Else
                    Exit Sub
                End If
            End If
            Dim exlAPP As Object, exlBook As Object, exlSheet As Object
            exlAPP = CreateObject("Excel.Application")
            ' Only the second workbook added below receives the data.
            exlBook = exlAPP.Workbooks.Add
            exlSheet = exlBook.ActiveSheet
            exlAPP.Visible = True

            exlBook = exlAPP.Workbooks.Add
            exlSheet = exlBook.ActiveSheet
            With bindingSqlDT
                Dim j As Integer = 0
                ' i starts at 5 and each row writes to i+1 after incrementing, so the first data
                ' row lands on row 7.
                Dim i As Integer = 5

                exlSheet.Range("A1:E5").MergeCells = True
                exlSheet.Range("A1:E5").Value = "This Excel Sheet can be used to add or update values" & vbCrLf & _
                "Columns With Color Should not be changed" & vbCrLf & _
                " Foreign Keys Should Be Entered as in the software" & vbCrLf & _
                " Do not Change Column Order or Positions while Importing"
                For Each dc As DataColumn In .Columns
                    j = j + 1
                    exlSheet.Cells(6, j) = dc.ColumnName
                Next

                For Each dr As DataRow In .Rows
                    i = i + 1
                    j = 0
                    For Each dc As DataColumn In .Columns

                        j = j + 1
                        exlSheet.Cells(i + 1, j) = dr(dc.ColumnName)
                        ' Both checks test the same list, so a protected column's cells end up
                        ' DarkSeaGreen.
                        If protectedColNames.Contains(dc.ColumnName) Then
                            exlSheet.Cells(i + 1, j).Interior.Color = Color.IndianRed
                        End If
                        If protectedColNames.Contains(dc.ColumnName) Then
                            exlSheet.Cells(i + 1, j).Interior.Color = Color.DarkSeaGreen
                        End If
                    Next
                Next
            End With
            exlSheet.Columns.AutoFit()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Calls ReleaseComObject until the reference count reaches 0; errors are ignored so cleanup
    ''' does not stop the import.
    ''' </summary>
    Private Sub ReleaseObject(o As Object)
        Try
            While System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0

            End While
        Catch
        Finally
            o = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Hides column 0, the id column the queries put first, each time the grid is rebound; a
    ''' one-column result keeps it visible.
    ''' </summary>
    Private Sub DGVsearch_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DGVsearch.DataBindingComplete
        Try
            If Me.DGVsearch.Columns.Count > 1 Then
                Me.DGVsearch.Columns(0).Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    Private Sub TableLayoutPanelCust1_Paint(sender As Object, e As PaintEventArgs) Handles tblBottomPanel.Paint

    End Sub

    Private Sub DGVsearch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVsearch.CellContentClick

    End Sub

    ''' <summary>
    ''' Deletes the selected row. For voucher parents 1, 2, 3, 4, 5, 6, 14, 15, 18 and 1005 the
    ''' deletion goes through the voucher's own entry form; everything else, masters included, asks
    ''' for confirmation and calls DeletemasterTrans.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim invID As Long
            Dim transsectionparentID As Integer

            Dim touchentry As Boolean
            If Val(DGVsearch.Rows.Count.ToString) < 1 Then Exit Sub
            If DGVsearch.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub
            invID = Val(DGVsearch.CurrentRow.Cells(0).Value.ToString)
            Dim VchTypeToDelete As String
            Dim rs As New sqlControl

            ' Reads the type's parent, touch flag and name; MParentVchtypeID is looked up again
            ' only if SetFormType left it 0.
            If MVchtypeID <> 0 Then
                rs.Open("Select BlnTouchScreen,ParentID,VchType from tblvchtype Where VchTypeID=" & MVchtypeID)
                If Not rs.eof Then
                    transsectionparentID = Val(rs("ParentID"))
                    touchentry = IIf(Val(rs.fields("BlnTouchScreen")) = 0, False, True)
                    VchTypeToDelete = rs("Vchtype")
                End If
                If MParentVchtypeID = 0 Then
                    MParentVchtypeID = Val(GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & MVchtypeID).ToString)
                End If
            End If

            Select Case MParentVchtypeID
                Case 1, 2, 3, 4, 5, 6, 14, 15, 18, 1005
                    frmMDIParent.Cursor = Cursors.AppStarting
                    ' DoEvents lets the AppStarting cursor paint before the entry form loads.
                    Application.DoEvents()
                    ' BlnTouchScreen 0 picks frmtransaction, any other value frmTouchEntry.
                    If touchentry = False Then
                        ' The entry form is loaded with the row's id, shown, made to run its own
                        ' Delete handler, then closed, so its delete rules and prompts apply.
                        Dim fstrans As New frmtransaction
                        fstrans.Visible = False
                        fstrans.SetWindow(MVchtypeID)
                        fstrans.LoadWindow("SalesWindow", True, invID, "", False, MVchtypeID, MParentVchtypeID, , False)
                        fstrans.Show()
                        fstrans.btnDelete_Click(sender, e)
                        fstrans.Focus()
                        fstrans.Close()

                    Else
                        Dim fstransTch As New frmTouchEntry
                        fstransTch.SetWindow(MVchtypeID, False)
                        fstransTch.LoadWindow("SalesWindow", True, invID, "", False, MVchtypeID, MParentVchtypeID, , False)
                        fstransTch.Show()
                        fstransTch.btnDelete_Click(sender, e)
                        fstransTch.Focus()
                        fstransTch.Close()
                    End If
                    frmMDIParent.Cursor = Cursors.Default
                ' Master screens reach this branch because MParentVchtypeID is 0 for them.
                Case Else
                    Dim response = MsgBoxResult.Yes
                    response = MsgBox("Are you sure you want to delete this entry permanently ", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

                    If response = MsgBoxResult.Yes Then

                        ' DeletemasterTrans' result picks the tray note, shown for 5000 ms.
                        If DeletemasterTrans(MSearchFormtype, invID, MVchtypeID, MParentVchtypeID, -1, False) Then
                            NotifyIcon("Delete", "Deleted Successfully", 5000)
                        Else
                            NotifyIcon("Delete", "Deletion not Successfull", 5000)
                        End If

                    End If
            End Select
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' One handler for all four extra buttons, told apart by Name. Master screens act only for
    ''' ItemMaster; voucher screens act only for parent 1 with btn1.
    ''' </summary>
    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click, btn2.Click, btn3.Click, btn4.Click
        Dim btnPressed As Button = CType(sender, Button)
        Dim Email As String = ""
        Dim invno As String = ""
        Dim Invdate As String = ""
        Dim MOP As String = ""
        Dim billAmount As String = ""
        Dim CompanyName As String = ""
        Dim Party As String = ""

        Dim Smsword As String = ""
        If MVchtypeID = 0 Then
            Select Case MSearchFormtype.ToUpper
                Case "ItemMaster".ToUpper
                    Try
                        Dim finfo As New frmItemAnalysis
                        finfo.MdiParent = frmMDIParent
                        ' The analysis form is docked in the MDI parent before its dates and item
                        ' are set.
                        DockChildForm(finfo, "full")
                        finfo.Show()
                        finfo.Focus()
                        ' The from-date is moved to the first day of the to-date's month.
                        finfo.dtpFromDate.Value = New Date(Year(finfo.dtpToDate.Value), Month(finfo.dtpToDate.Value), 1)

                        ' Cell 0 must hold a whole number; Convert.ToInt32 raises otherwise and
                        ' the Catch shows the message.
                        finfo.fillItemGrid(Convert.ToInt32(DGVsearch.CurrentRow.Cells(0).Value.ToString))
                        ' btn1 to btn4 pass 0, 1, 3 and 4 as Loadwindow's last argument.
                        If btnPressed.Name = "btn1" Then finfo.Loadwindow(Convert.ToInt32(DGVsearch.CurrentRow.Cells(0).Value.ToString), "", 0, "", "", 0)
                        If btnPressed.Name = "btn2" Then finfo.Loadwindow(Convert.ToInt32(DGVsearch.CurrentRow.Cells(0).Value.ToString), "", 0, "", "", 1)
                        If btnPressed.Name = "btn3" Then finfo.Loadwindow(Convert.ToInt32(DGVsearch.CurrentRow.Cells(0).Value.ToString), "", 0, "", "", 3)
                        If btnPressed.Name = "btn4" Then finfo.Loadwindow(Convert.ToInt32(DGVsearch.CurrentRow.Cells(0).Value.ToString), "", 0, "", "", 4)
                        finfo.cboVchtype.Focus()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End Try

            End Select
        Else

            Select Case MParentVchtypeID
                Case 1 'Sales
                    Try
                        If btnPressed.Name = "btn1" Then
                            ' Cells are read by column name, so the shown query must have Email,
                            ' MOP, InvDate, InvNo, BillAmt and Party columns, as the tblSales
                            ' query does.
                            Email = DGVsearch.Rows(DGVsearch.CurrentCell.RowIndex).Cells("Email").Value
                            MOP = DGVsearch.Rows(DGVsearch.CurrentCell.RowIndex).Cells("MOP").Value
                            Invdate = DGVsearch.Rows(DGVsearch.CurrentCell.RowIndex).Cells("InvDate").Value
                            invno = DGVsearch.Rows(DGVsearch.CurrentCell.RowIndex).Cells("InvNo").Value
                            billAmount = DGVsearch.Rows(DGVsearch.CurrentCell.RowIndex).Cells("BillAmt").Value
                            CompanyName = DCSApp.CompanyName
                            Party = DGVsearch.Rows(DGVsearch.CurrentCell.RowIndex).Cells("Party").Value
                            ' Without an address no mail is sent; a message is shown instead.
                            If Email = "" Then
                                MessageBox.Show("Cant send mail now .Customer is not having EmailId.", "SalesMail", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                            ' Each placeholder found in Smsword, such as <InvNo>, is replaced by
                            ' the row's value before the text becomes the mail body.
                            If InStr(Smsword, "<MOP>") > 0 Then
                                Smsword = Smsword.Replace("<MOP>", MOP)

                            End If
                            If InStr(Smsword, "<InvNo>") > 0 Then
                                Smsword = Smsword.Replace("<InvNo>", invno)

                            End If
                            If InStr(Smsword, "<InvDate>") > 0 Then
                                Smsword = Smsword.Replace("<InvDate>", Invdate)

                            End If
                            If InStr(Smsword, "<BillAmount>") > 0 Then
                                Smsword = Smsword.Replace("<BillAmount>", billAmount)

                            End If
                            If InStr(Smsword, "<Company>") > 0 Then
                                Smsword = Smsword.Replace("<Company>", CompanyName)

                            End If
                            If InStr(Smsword, "<Customer>") > 0 Then
                                Smsword = Smsword.Replace("<Customer>", Party)
                            End If
                            ' Sends from the company's configured mail account; any error in this
                            ' block is dropped without a message.
                            SendMailOneAttachment(DCSApp.FromMailTosend, DCSApp.passwordmail, Email, "", Smsword, "")
                        End If
                    Catch ex As Exception

                    End Try
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Tooltips are set on hover so they carry the current screen name.
    ''' </summary>
    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover
        ToolTip1.SetToolTip(btnNew, ("Click here to create new " & MSearchFormtype & ""))
    End Sub
    Private Sub btnEdit_MouseHover(sender As Object, e As EventArgs) Handles btnEdit.MouseHover
        ToolTip1.SetToolTip(btnEdit, ("Click here to edit  " & MSearchFormtype & " "))
    End Sub
    Private Sub btnDelete_MouseHover(sender As Object, e As EventArgs) Handles btnDelete.MouseHover
        ToolTip1.SetToolTip(btnDelete, ("Click here to delete " & MSearchFormtype & " "))
    End Sub
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close this window ")
    End Sub
    ''' <summary>
    ''' Extra-button tips read the caption set by FillBottomButtonCaption.
    ''' </summary>
    Private Sub btn1_MouseHover(sender As Object, e As EventArgs) Handles btn1.MouseHover
        ToolTip1.SetToolTip(btn1, "Click here to  " & Me.btn1.Text & " ")
    End Sub
    Private Sub btn2_MouseHover(sender As Object, e As EventArgs) Handles btn2.MouseHover
        ToolTip1.SetToolTip(btn2, "Click here to  " & Me.btn2.Text & " ")
    End Sub
    Private Sub btn3_MouseHover(sender As Object, e As EventArgs) Handles btn3.MouseHover
        ToolTip1.SetToolTip(btn3, "Click here to  " & Me.btn3.Text & " ")
    End Sub
    Private Sub btn4_MouseHover(sender As Object, e As EventArgs) Handles btn4.MouseHover
        ToolTip1.SetToolTip(btn4, "Click here to  " & Me.btn4.Text & " ")
    End Sub
    ''' <summary>
    ''' Saves the picked range first, because SetFormType reads the range back from these settings;
    ''' calling it before saving would reload the old dates. It then reruns the search with the
    ''' form's current query, type, ids and filter.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        SaveSetting("SynoTia", "SearchDate", "FromDate", dtpFrom.Value)
        SaveSetting("SynoTia", "SearchDate", "ToDate", dtpTo.Value)

        Dim Datefilter As String = " and InvDate Between '" & Format(dtpFrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpTo.Value, "dd-MMM-yyyy") & "' "
        SetFormType(Me, MSearchQuery, MSearchFormtype, MVchtypeID, MFilterToAppendInquery, dtpFrom.Value, dtpTo.Value)
    End Sub
End Class
