' Sets up the report screen whenever a node is picked in trvReports. One AfterSelect handler uses
' the node text and the current table name to choose a SQL template with placeholders, a column
' list, grouping or ordering text, total and format lists, a width list, up to five chart
' definitions and a set of filter flags, and stores them all in form fields. Stock and ledger
' nodes first build a server view and splice its name into their queries. After the Select only
' <SQLFIELDS> is filled: the column list is split into dgvFields rows of display name, field text
' and width, and rows whose text contains a token tied to the tax mode or a switched-off feature
' are marked and then removed. GetSetReportSettings is then called with False and the report key,
' and the two ledger reports also call CheckAllFields.
#Region "IMPORTS"
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
#End Region

Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

#Region "Treeview"
    ''' <summary>
    ''' This handler runs when a report is picked in the tree. It sets the query template, field
    ''' list, grouping, totals, number formats, column widths, chart queries and filter visibility
    ''' for that report. It then rebuilds dgvFields from the field list, drops the columns hidden by
    ''' the tax mode and the disabled features, and calls GetSetReportSettings with strReportKey.
    ''' Everything is keyed on the node's text and on mstrDataTableName.
    ''' </summary>
    Private Sub trvReports_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvReports.AfterSelect
        ' This is cleared before the Try, so it stays empty if anything fails before the node text
        ' is read below.
        ReportTreeName = ""
        ' The grid is cleared only after the Select finishes. An exception thrown inside a case,
        ' for example by one of the view builders, therefore reaches the Catch with dgvFields
        ' still holding the previous report's rows. The form fields that case had already assigned
        ' hold their new values, and the fields it had not yet reached keep the old ones.
        Try
            ' Only these values are reset for each selection. strType and SqlCumilativeSumFields
            ' are set only by the ledger and account-group cases. StrGroupBy is left unassigned by
            ' several cases. sqlGraph1, StrDuplicateFields, SqlFormatFields and MstrParentIDQry
            ' are not reset here. Cases that do not assign them keep the value left by the
            ' previous selection.
            strType = False
            SqlCumilativeSumFields = ""
            ' Several cases never assign StrGroupBy and rely on this empty value: Sales And
            ' Return, both summary cases, the category and manufacturer item reports, Accounts
            ' Summary and Repacking Summary. None of their templates carry <SQLGROUPBY>. The
            ' category and manufacturer queries write their GROUP BY inline instead.
            StrGroupBy = ""
            ' This sets the default picker state for every report. The stock cases hide some
            ' pickers again inside the Select, so this has to come before it.
            LabelDCS1.Visible = True
            ' The pickers are switched on before any stock case runs. A stock case that hides the
            ' From picker therefore hides it only until the next selection, which turns it back on
            ' here. Only visibility is reset. The picker values that the stock cases overwrite
            ' with the financial-year start are not restored when another report is picked.
            dtpFromDate.Visible = True
            LabelDCS2.Visible = True
            dtpToDate.Visible = True

            ' The execution-date pickers appear only for the Purchase table.
            If mstrDataTableName = "Purchase" Then
                ' The four execution controls are always switched as one set, so a label is never
                ' visible without its picker. This test runs on the name as it arrives, before any
                ' folding, and only the exact text Purchase shows them.
                lblExecutionFrom.Visible = True
                dtpExecutionFrom.Visible = True
                lblExecutionTo.Visible = True
                dtpExecutionTo.Visible = True
            Else
                ' SalesOrder and PurchaseOrder also reach this branch, because the fold into
                ' Orders happens only after this test. Order reports therefore never show the
                ' execution pickers, even when they come from purchasing.
                lblExecutionFrom.Visible = False
                dtpExecutionFrom.Visible = False
                lblExecutionTo.Visible = False
                dtpExecutionTo.Visible = False
            End If

            ' Both order voucher types share the Orders table. This overwrites the form field, so
            ' the Orders name also stays in place for later selections. Every test below sees
            ' "Orders": Mid(...,1,5) = "Sales" is False for it, and InStr(...,"Order") = 1 is
            ' True. The Purchase check above runs before this line and still sees the original
            ' name.
            If mstrDataTableName = "SalesOrder" Or mstrDataTableName = "PurchaseOrder" Then mstrDataTableName = "Orders"
            ' strSValue holds the quantity columns placed after Qty in the non-order detail lists
            ' and after qty in the detail totals. One choice here changes both the grid rows and
            ' the totals of those reports together. No other case reads it.
            Dim strSValue As String
            ' Despite its name, this fragment is spliced into the selected column lists of the
            ' non-order day book, detail and on-hold reports, not into a hidden list. For physical
            ' stock it is empty, so those lists then carry no party columns at all.
            Dim strNotVisibleField As String

            ' This copies the name after the fold, so every order node gets the report name
            ' Orders. The held-bill, point, cash desk, stock, accounts and analysis cases
            ' overwrite it with fixed names. The voucher, HSN, repacking and stock transfer cases
            ' keep the table name taken here.
            strReportname = mstrDataTableName
            ' Physical stock nodes carry no party columns, and show EnteredQty and StockQty where
            ' the other vouchers show Free. strSValue also goes into SqlSumFields for the detail
            ' reports, so those quantities get totals too.
            If InStr(1, trvReports.SelectedNode.Text, "Physical") > 0 Then
                ' The test looks for Physical anywhere in the node text, so every physical stock
                ' node takes this branch whatever its report type. For example, Physical Stock
                ' Detail gets the generic detail list with "Qty, EnteredQty , StockQty, TaxPer"
                ' and totals with "qty,EnteredQty , StockQty, TaxAmount". Nodes that never use
                ' these two fragments still have them set, which does no harm.
                strSValue = "EnteredQty , StockQty,"
                strNotVisibleField = ""
            Else
                ' These names are spliced between two list items. The fragment must end with a
                ' comma, and the text after it starts with a space. "VchType," & this & "
                ' SalesMan" gives "...Email, SalesMan". With the empty physical-stock value it
                ' gives "VchType, SalesMan". strSValue follows the same rule.
                strNotVisibleField = "Party,partyCode,PartyAddress,MobileNo,MOP,PartyGSTIN,TAXNO,BillType,StateCode,UserNarration,DeliveryDetails,DespatchDetails,TermsOfDelivery,OrderDetails,DeliveryNoteDetails,AgentName,AgentCode,GSTType,State,Email,"
                ' Every other node gets Free. The generic and purchase detail lists read "Qty,
                ' Free, TaxPer". The sales detail list puts Unit first and reads "Qty,Unit, Free,
                ' TaxPer". The detail totals read "qty,Free, TaxAmount".
                strSValue = "Free,"
            End If
            ' This is set only after the field fragments above are chosen, from the same node text
            ' the Select tests.
            ReportTreeName = trvReports.SelectedNode.Text

            ' Case labels must match the node text exactly. A node text that matches no case
            ' leaves every report field as the previous selection set it, and still goes on to
            ' rebuild the grid below, unless strReportname is empty.
            Select Case trvReports.SelectedNode.Text
                ' All nine day book nodes share this branch. The sales, purchase, return, note and
                ' order variants differ only through mstrDataTableName, which is spliced into the
                ' FROM clause, the chart queries and the report key. The node text itself is not
                ' read again inside this case.
                Case "Sales Day Book", "Purchase Day Book", "Sales Return Day Book", "Purchase Return Day Book", "Delivery Note Day Book", "Physical Stock Day Book", "Receipt Note Day Book", "Sales Order Day Book", "Purchase Order Day Book"

                    If mstrDataTableName = "Orders" Then
                        ' Orders always carry the party columns, whatever the Physical test chose,
                        ' plus Orderstatus.
                        StrFields = "InvNo,InvDate,InvTime,CCName,RefNo,VchType,Party,partyCode,PartyAddress,MobileNo,MOP,PartyGSTIN,TAXNO,BillType,StateCode,UserNarration,DeliveryDetails,DespatchDetails,TermsOfDelivery,OrderDetails,DeliveryNoteDetails,SalesMan,AgentName,AgentCode,GSTType,TaxMode,State,Email,GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt,Orderstatus"
                        ' The Orders list is written out in full rather than spliced. It places
                        ' SalesMan between DeliveryNoteDetails and AgentName, whereas the spliced
                        ' list puts SalesMan after Email, so the two variants show the same party
                        ' columns in a different order. Orderstatus is the last sort key here. It
                        ' only breaks ties between rows equal on date, voucher type ID, cost
                        ' centre ID and SortNumber.
                        StrGroupBy = " order by InvDate,VchTYpeID,CCID,SortNUmber,Orderstatus"
                    Else
                        ' strNotVisibleField is spliced between VchType and SalesMan, which
                        ' follows the comma rule of the fragment above.
                        StrFields = "InvNo,InvDate,InvTime,CCName,RefNo,VchType," & strNotVisibleField & " SalesMan,TaxMode,GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt"
                        ' Rows come out by date, then voucher type ID, then cost centre ID, then
                        ' SortNumber. One day's vouchers of a single type therefore stay together
                        ' before the next type starts. VchTypeID and CCID are also among the fixed
                        ' leading columns, so the sort keys match IDs carried on every row.
                        StrGroupBy = " order by InvDate,VchTYpeID,CCID,SortNUmber"
                    End If

                    ' Every report query has the same shape. First come five fixed columns: an
                    ' OpenType literal followed by four ID or placeholder columns. Then comes
                    ' <SQLFIELDS>, then <Filter> and <SQLGROUPBY> where the report accepts them.
                    ' For the day books, StrGroupBy holds an ORDER BY, which lands after the
                    ' filter.
                    sqlQuery = "Select      'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    ' A chart definition packs five '~'-separated parts: the SQL with its own
                    ' <Filter>, three name parts, and the chart title last. Because '~' is the
                    ' separator, the SQL part must never contain one.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & mstrDataTableName & "Man~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    ' The agent chart groups on AgentCode rather than a name, so its bars are
                    ' labelled by code. SQL grouping also puts every bill whose AgentCode is NULL
                    ' into one shared group.
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    ' In these day book charts the second and fourth parts are both BillAmt, the
                    ' column each query sums. The third part varies: it is <table>Man for the
                    ' salesman chart and the grouping column name for the agent, MOP and GST type
                    ' charts.
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select gstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstTYPE~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' The twenty names here run from GrossAmt to BillAmt and match SqlFormatFields
                    ' name for name, so every totalled column is also in the format list. The
                    ' columns before GrossAmt, such as InvNo, CCName, TaxMode and the party
                    ' fields, are in neither list.
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt"
                    ' The grid loop takes widths by position in StrFields. The five leading zeros
                    ' therefore land on InvNo, InvDate, InvTime, CCName and RefNo, which become
                    ' 122, and VchType gets 100. The non-physical list has 48 entries against
                    ' these 37 widths, so the last twelve entries, from SGSTTotal to BillAmt, get
                    ' 111.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,150,150,100,50,100,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,100,100,100,130,120,100,100,100"

                    ' Clearing the duplicate list stops a list left by an earlier detail selection
                    ' from applying to this day book. All of this day book's columns are read
                    ' straight from the table named by mstrDataTableName.
                    StrDuplicateFields = ""
                    ' The key joins the folded table name with a fixed suffix. Sales Order Day
                    ' Book and Purchase Order Day Book therefore both pass Orders Day Book and
                    ' share whatever is stored under it. The repacking and stock transfer day
                    ' books build their keys in the same form.
                    strReportKey = mstrDataTableName & " Day Book"

                    ' These are 23 positional flags. The last three depend on the table. The 21st
                    ' is True for table names starting with "Sales". The 22nd is True for names
                    ' starting with "Sales" or "Delivery". The 23rd is True for names starting
                    ' with "Order", which after the fold above means Orders. Most voucher cases
                    ' below repeat this same tail.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True,
                                        True, True, True, False, True, True, False,
                                        True, False,
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False),
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False),
                                        IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' This node has no Orders branch and sets no StrGroupBy. The table name picks the
                ' view vw<table>SalesAndReturn, and OpenType becomes the table name followed by
                ' BillDetail, such as SalesBillDetail when the table is Sales.
                Case "Sales And Return"
                    ' NetAmount is worked out per row as BillAmount minus ReturnAmount before the
                    ' sum, so a row with 500 of sales and 80 of returns adds 420. Each entry shows
                    ' in the grid under its alias: SALESVALUE, RETURNVALUE, and NETAMOUNT once its
                    ' trailing space is trimmed.
                    StrFields = "SalesDate as InvDate,sum(SalesCount) as SalesCount,sum(ReturnCount) as ReturnCount,sum(BillAmount) as SalesValue,sum(ReturnAmount) as ReturnValue,sum(BillAmount-ReturnAmount) as NetAmount "
                    ' This reads vw<table>SalesAndReturn. The template carries neither a <Filter>
                    ' nor a <SQLGROUPBY> placeholder.
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "SalesAndReturn "
                    ' All four chart slots hold the same query, which sums Sales by SalesDate from
                    ' the base table, so whichever slot is picked draws the same date-wise chart.
                    ' sqlGraph1 is not assigned in this case and keeps whatever the previous
                    ' selection left in it.
                    sqlGraph2 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    sqlGraph3 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    sqlGraph4 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    sqlGraph5 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    SqlSumFields = "SalesCount,ReturnCount,Sales,Return,NetAmount"
                    strReportKey = mstrDataTableName & " Sales And Return"
                    SqlFormatFields = "InvDate,SalesCount,ReturnCount,Sales,Return,NetAmount"
                    ' This list has eight entries and the field list six, so every entry reads its
                    ' own width. The first five, from InvDate to ReturnValue, take the zeros and
                    ' become 122, and NetAmount, the sixth, gets 100.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100"
                    StrDuplicateFields = ""
                    ' Compared with the day book call, only the 16th and 19th flags differ, and
                    ' both are off here. The first fourteen flags and the three table-dependent
                    ' ones follow the day book pattern exactly.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True, True, True, True, False, False, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' Purchase Summary, Purchase Return Summary and Physical Stock Summary are not in
                ' this list. They fall to the next case, whose column list drops InvNo and the two
                ' cess columns CessAmountTot and QtyCompCessAmount.
                Case "Sales Summary", "Sales Return Summary", "Delivery Note Summary", "Receipt Note Summary", "Sales Order Summary", "Purchase Order Summary"

                    If mstrDataTableName = "Orders" Then
                        ' The Orders variant appends Orderstatus as its nineteenth entry. With a
                        ' 23-entry width list every entry reads its own width, so Orderstatus gets
                        ' 100, and the first five, Date through Discount, take the zeros and
                        ' become 122.
                        StrFields = "Date,InvNo,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt,Orderstatus"
                    Else
                        StrFields = "Date,InvNo,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    End If
                    ' Summary figures come from vw<table>DayBookSummary. DISTINCT drops repeated
                    ' rows. StrGroupBy keeps the empty value from the reset at the top.
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary "
                    ' The summary charts read the base table named by mstrDataTableName, not the
                    ' summary view that the grid uses. They therefore group the raw rows by
                    ' salesman, agent code, payment mode and GST type, while the grid shows the
                    ' view's summary rows.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' Date and InvNo, the first two columns, are in neither the total list nor the
                    ' format list, and every other column of the non-order list is in both. The
                    ' order variant's Orderstatus column is in neither list.
                    SqlSumFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    ' Both summary cases and Repacking Summary build keys with this suffix, so the
                    ' table name alone tells them apart. With the table name Sales the key is
                    ' Sales Day Book Summary.
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"

                    StrDuplicateFields = ""
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True, True, True, True, False, False, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' None of these three nodes is an order node, so there is no Orders branch. The
                ' fifteen-entry column list meets a twenty-one-entry width list, so every entry
                ' reads its own width: Date, GrossAmt, ItemDiscount, Discount and Taxable become
                ' 122 and the rest get 100.
                Case "Purchase Return Summary", "Purchase Summary", "Physical Stock Summary"
                    StrFields = "Date,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary "
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"
                    SqlSumFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"

                    StrDuplicateFields = ""
                    ' This matches the other summary cases except for two flags: the 10th is on,
                    ' and the 23rd is fixed False.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, True, True, True, True, True, False, False, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                ' Nine item-wise nodes share this branch. The item table is the folded table name
                ' followed by item, so a table named Sales reads Salesitem and every order node
                ' reads Ordersitem.
                Case "Sales Item Wise", "Purchase Item Wise", "Sales Return Item Wise", "Purchase Return Item Wise", "Delivery Note Item Wise", "Physical Stock Item Wise", "Receipt Note Item Wise", "Sales Order Item Wise", "Purchase Order Item Wise"

                    ' Every column that StrFields selects outside SUM must appear in StrGroupBy.
                    ' So must ItemID, which the query selects among its fixed leading columns. The
                    ' Orders variant therefore adds Orderstatus in both places.
                    If mstrDataTableName = "Orders" Then
                        ' Compared with the sales branch, the Orders grouping leaves out BatchCode
                        ' and MRP, which its column list does not select, and adds OrderStatus.
                        ' One item ordered under two statuses therefore shows on two rows.
                        StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique, Rate, TaxPer,OrderStatus"
                        ' Rate and TaxPer are plain columns, so an item sold at two rates or at
                        ' two tax percentages splits into separate rows. Each of those rows sums
                        ' only the lines at that rate and percentage.
                        StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,SUM(Qty) as Qty,SUM(Free) as Free,Rate,TaxPer,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT,Orderstatus"
                    Else
                        ' These are prefix tests on the node text. The first 15 characters match
                        ' only the "Sales Item Wise" node. "Sales Return Item Wise" does not match
                        ' and takes the generic list below. The 18-character test treats "Purchase
                        ' Item Wise" the same way.
                        If Mid(trvReports.SelectedNode.Text, 1, 15) = "Sales Item Wise" Then
                            ' Sales adds BatchCode and MRP to the selected columns, so both must
                            ' also be grouped.
                            StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique,BatchCode,  Rate, TaxPer, mrp "
                            ' For sales each batch code and MRP forms its own row. One item with
                            ' batches at MRP 50 and MRP 55 therefore shows two rows, even when
                            ' both were sold at the same rate.
                            StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,BatchCode,SUM(Qty) as Qty,SUM(Free) as Free,Rate,MRP,TaxPer,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        ElseIf Mid(trvReports.SelectedNode.Text, 1, 18) = "Purchase Item Wise" Then
                            ' Purchase selects Srate, Mrp and CrateTaxInclusive as plain columns,
                            ' so they are grouped as well.
                            StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique, Rate,Srate, TaxPer,CrateTaxInclusive, mrp"
                            ' Srate and CrateTaxInclusive are grouped values too. Purchase lines
                            ' of one item with different selling rates or tax-inclusive cost rates
                            ' therefore come out as separate rows.
                            StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,SUM(Qty) as Qty,SUM(Free) as Free,Rate,Srate,Mrp,TaxPer,CrateTaxInclusive,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        Else
                            ' The Sales Return, Purchase Return, Delivery Note, Receipt Note and
                            ' Physical Stock item-wise nodes land here. They are grouped by item,
                            ' batch, rate and tax percentage only, with no batch code, MRP or
                            ' selling rate.
                            StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique, Rate, TaxPer"
                            StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,SUM(Qty) as Qty,SUM(Free) as Free,Rate,TaxPer,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        End If
                    End If
                    ' The fixed columns select ItemID, which is why each item-wise GROUP BY above
                    ' includes it.
                    sqlQuery = "select 'ItemAnalysis' as OpenType ,ItemID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter><SQLGROUPBY>"
                    ' The top 10 by net amount, descending, gives the fast-moving chart. The same
                    ' query ascending, in sqlGraph2, gives the slow-moving chart.
                    sqlGraph1 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt desc ~NetAmt~ItemName~NetAmt~Fast Moving Item"
                    ' Top 10 ascending picks the ten items with the smallest summed net amount
                    ' among those that appear in the item table for the filter. An item with no
                    ' lines at all never enters either the fast or the slow list.
                    sqlGraph2 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt Asc ~NetAmt~ItemName~NetAmt~Slow Moving Item"
                    ' Grouping by taxper gives one bar per tax percentage. Lines at 5 and 12
                    ' percent therefore give two bars, each the sum of NetAmount at that rate.
                    ' DISTINCT changes nothing after this grouping, since each taxper is already a
                    ' single row.
                    sqlGraph3 = "select distinct taxper,sum(NetAmount) as NetAmt from " & mstrDataTableName & "item <Filter> group by taxper~NetAmt~TaxPer~NetAmt~TaxPercentage Wise " & mstrDataTableName & ""
                    ' The two unused chart slots are cleared so that charts set by an earlier
                    ' selection do not stay attached to this report. sqlGraph1 to sqlGraph3 are
                    ' all assigned in this case.
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' These names are the aliases produced by StrFields, such as iTaxableAmount
                    ' and NETAMOUNT, not the source columns ITaxableAmount and INetAmount. Rate
                    ' and TaxPer are grouped values, not sums, and they also appear in this list.
                    SqlSumFields = "Qty,Free,Rate,TaxPer,GrossAmount,ItemAmount,ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    strReportKey = mstrDataTableName & " Day Book Itemwise"
                    SqlFormatFields = "Qty,Free,Rate,TaxPer,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    ' By position, ItemCode, ItemName, HSNCode, Manufacturer and Category take the
                    ' five zeros and show at 122, PLUNo gets 300 and the product group 400. The
                    ' sales list has 28 entries against these 30 widths, so every sales entry
                    ' reads a width of its own.
                    SqlColumnWidth = "0,0,0,0,0,300,400,200,200,150,200,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    ' Against the day book call, flags six to ten and the fifteenth are on here,
                    ' while the eleventh and nineteenth are off. The three table-dependent flags
                    ' are derived in the same way.
                    SetFilterVisibility(True, True, True, True, True, True, True, True, True, True, False,
                                        True, True, True, True, True, True, False, False, False,
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False),
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False),
                                        IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' Nine category nodes share this branch. OpenType is ItemDetail joined to the
                ' table name, such as ItemDetailSales, and CategoryID fills the second fixed slot.
                Case "Sales Category Wise", "Purchase Category Wise", "Sales Return Category Wise", "Purchase Return Category Wise", "Delivery Note Category Wise", "Physical Stock Category Wise", "Receipt Note Category Wise", "Sales Order Category Wise", "Purchase Order Category Wise"

                    If mstrDataTableName = "Orders" Then
                        StrFields = "Category,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT,Orderstatus"
                    Else
                        ' Category is the only text column. Each of the sixteen sums after it
                        ' folds every item line of that category into one figure.
                        StrFields = "Category,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                    End If
                    ' Grouping is written into the query itself rather than taken from StrGroupBy.
                    ' CategoryID is grouped because the fixed columns select it.
                    sqlQuery = "select 'ItemDetail" & mstrDataTableName & "' as OpenType,CategoryID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item <Filter> group by category,CategoryID"
                    ' The first chart lists every category in alphabetical order. The next two
                    ' keep ten categories by NetAmount, descending for the fast-moving chart and
                    ' ascending for the slow-moving one.
                    sqlGraph1 = "Select Category , Sum(NetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by Category order  by Category~NetAmount~Category~NetAmount~" & mstrDataTableName & " Report Category Wise"
                    sqlGraph2 = "Select top 10 Category , Sum(NetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by Category order  by NetAmount desc~NetAmount~Category~NetAmount~Fast Moving Category"
                    sqlGraph3 = "Select top 10 Category , Sum(NetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by Category order  by NetAmount Asc~NetAmount~Category~NetAmount~Slow Moving Category"
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    strReportKey = mstrDataTableName & " DayBook CategoryWise"
                    SqlFormatFields = "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    ' Widths go by StrFields position. Category and the first four sums, Qty to
                    ' ItemAmount, take the zeros and show at 122, and ItemDiscount, the sixth
                    ' entry, gets the 200. The non-order list has 17 entries against 17 widths, so
                    ' NETAMOUNT, the last entry, gets 111.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(True, True, True, True, True, False, True, True, True, True, False, True, True, True, False, True, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' Nine manufacturer nodes share this branch. It has the same column layout as the
                ' category report, with Manufacturer in place of Category and mnfID in the second
                ' fixed slot.
                Case "Sales Manufacturer Wise", "Purchase Manufacturer Wise", "Sales Return Manufacturer Wise", "Purchase Return Manufacturer Wise", "Delivery Note Manufacturer Wise", "Physical Stock Manufacturer Wise", "Receipt Note Manufacturer Wise", "Sales Order Manufacturer Wise", "Purchase Order Manufacturer Wise"

                    If mstrDataTableName = "Orders" Then
                        StrFields = "Manufacturer,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT,Orderstatus"
                    Else
                        StrFields = "Manufacturer,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                    End If
                    ' mnfID is grouped for the same reason CategoryID is in the category report.
                    sqlQuery = "select 'ItemDetail" & mstrDataTableName & "' as OpenType,mnfID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item <Filter> group by Manufacturer,mnfID,Orderstatus"
                    ' The manufacturer charts sum inetAmount from the item table, the same source
                    ' column that the grid shows as NETAMOUNT. The category charts sum NetAmount
                    ' instead.
                    sqlGraph1 = "Select  Manufacturer, Sum(inetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by manufacturer order  by Manufacturer~NetAmount~Manufacturer~NetAmount~" & mstrDataTableName & " Report ManufactureWise"
                    sqlGraph2 = "Select top 10 manufacturer, Sum(inetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by manufacturer order  by NetAmount desc~NetAmount~Manufacturer~NetAmount~Fast Moving Manufacturer"
                    sqlGraph3 = "Select  top 10 manufacturer, Sum(inetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by manufacturer order  by netamount asc~NetAmount~Manufacturer~NetAmount~Slow Moving Manufacturer"
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    strReportKey = mstrDataTableName & " Day Book ManufactureWise"
                    SqlFormatFields = "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    ' Against the category call, the sixth and eleventh flags are also on here.
                    ' Every other flag matches.
                    SetFilterVisibility(True, True, True, True, True, True, True, True, True, True, True, True, True, True, False, True, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' Nine detail nodes share this branch and one view pattern,
                ' vw<table>DayBookDetailGST. The column list depends first on the Orders fold and
                ' then on a prefix test of the node text.
                Case "Sales Detail", "Purchase Detail", "Sales Return Detail", "Purchase Return Detail", "Delivery Note Detail", "Physical Stock Detail", "Receipt Note Detail", "Sales Order Detail", "Purchase Order Detail"

                    If mstrDataTableName = "Orders" Then
                        ' Order detail lines sort by date, then invoice ID, then status, so every
                        ' line of one order sits on consecutive rows.
                        StrGroupBy = " order by InvDate,Invid,OrderStatus"
                        ' This list names its party and ledger columns directly and uses neither
                        ' strNotVisibleField nor strSValue. An order detail therefore always
                        ' carries Free and never EnteredQty or StockQty, whatever the Physical
                        ' test chose.
                        StrFields = "InvNo,InvDate,BillTime,VchType,CCName,TaxMode,LedgerName,LedgerCode,partyCode,Party,LedgerNameUnicode,LedgerAliasNameUnicode,MobileNo,PartyAddress,Email,MOP,RefNo,PartyGSTIN,GSTType,BillType,StateID,StateCode,State,UserNarration,CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique,Expiry,Qty,Free,TaxPer,TaxAmount,Rate,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount,Orderstatus"
                    Else
                        ' The same prefix rule applies here. Twelve characters match only "Sales
                        ' Detail", and fifteen match only "Purchase Detail". Every other detail
                        ' node takes the generic list.
                        If Mid(trvReports.SelectedNode.Text, 1, 12) = "Sales Detail" Then
                            ' Sorting by date and then invoice ID keeps every item line of one
                            ' bill on consecutive rows. This is the layout that the duplicate list
                            ' below describes.
                            StrGroupBy = " order by InvDate,Invid"
                            ' Sales detail adds batchcode after BatchUnique, Unit after Qty and
                            ' MRP after Rate. The fragment follows TaxMode, so for non-physical
                            ' nodes the party block sits between TaxMode and CGSTTotal.
                            StrFields = "InvNo,InvDate,BillTime,VchType,CCName,REFNO ,TaxMode, " & strNotVisibleField & " CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique, batchcode , Expiry,Qty,Unit, " & strSValue & " TaxPer,TaxAmount,Rate, MRP, GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount"
                        ElseIf Mid(trvReports.SelectedNode.Text, 1, 15) = "Purchase Detail" Then
                            StrGroupBy = " order by InvDate,Invid"
                            ' Purchase detail adds Srate, MRP and CrateTaxInclusive after Rate.
                            ' The entry " MRP " has a space on each side. Its display name still
                            ' comes out as MRP, while its field text keeps both spaces.
                            StrFields = "InvNo,InvDate,BillTime,VchType,CCName,REFNO ,TaxMode, " & strNotVisibleField & " CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique,Expiry,Qty, " & strSValue & " TaxPer,TaxAmount,Rate,Srate, MRP ,CrateTaxInclusive ,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount"
                        Else
                            StrGroupBy = " order by InvDate,Invid"
                            ' Sales Return Detail, Delivery Note Detail, Physical Stock Detail and
                            ' every other non-order detail node take this list. It has no batch
                            ' code, unit, MRP or selling rate.
                            StrFields = "InvNo,InvDate,BillTime,VchType,CCName,REFNO ,TaxMode, " & strNotVisibleField & " CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique,Expiry,Qty, " & strSValue & " TaxPer,TaxAmount,Rate,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount"
                        End If
                    End If

                    ' Detail rows come from vw<table>DayBookDetailGST, one row per item line, with
                    ' the bill columns repeated on each line.
                    sqlQuery = "Select 'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookDetailGST <Filter><SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from vw" & mstrDataTableName & "DayBookDetailGST <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODE"
                    ' The totals include Free, or EnteredQty and StockQty for physical stock,
                    ' through strSValue. SqlFormatFields is copied from this list, so the two
                    ' always change together.
                    SqlSumFields = "CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,GrossAmt,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,RoundOff,NetAmount,BillAmt,qty," & strSValue & " TaxAmount,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,iRateDiscount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,INetAmount"
                    ' The key ends in Detail GST for every detail node. The repacking and stock
                    ' transfer detail cases build keys of the same form, so the table name is what
                    ' separates them.
                    strReportKey = mstrDataTableName & " Day Book Detail GST"
                    SqlFormatFields = SqlSumFields
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,200,130,90,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    ' These are the bill-level columns. In this per-item view they carry the same
                    ' value on every item line of one bill.
                    StrDuplicateFields = "InvNo,InvDate,BillTime,VchType,CCName,AgentName, AgentCode,TaxMode,TaxNo, LedgerName,LedgerCode,partyCode,Party,LedgerNameUnicode,LedgerAliasNameUnicode,MobileNo,PartyAddress,Email,MOP,RefNo,PartyGSTIN,GSTType,BillType,StateID,StateCode,State,UserNarration,CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery"
                    ' Detail reports pass the widest filter set. Each of the first seventeen flags
                    ' is on, the eighteenth is off and the nineteenth is on.
                    SetFilterVisibility(True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, False,
                                        True,
                                        False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))
                    ' The remaining chart slots are cleared after SetFilterVisibility. This
                    ' handler reads none of the chart fields itself, so the order of these
                    ' assignments does not change anything here.
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                ' This single node has no table test. It reads <table>item for whatever table is
                ' current, and OpenType becomes ItemDetail followed by the table name.
                Case "HSNCODE Wise TaxSplit"
                    ' Rate columns are selected as plain values, so they must be grouped. Each HSN
                    ' code and unit therefore gets one row per combination of tax rates. HSNID and
                    ' TaxClassID are grouped because of the fixed columns.
                    StrGroupBy = "GROUP BY HSNCODE, HSNID,UNIT ,TaxClassID, CGSTTaxPer, SGSTTaxPer, IGSTTaxPer, iFloodCessPer, IcessPercent,  TaxPer ORDER BY HSNCODE , UNIT"
                    ' The run of spaces before SUM(ITaxableAmount) stays in the field text but not
                    ' in the grid name, because the entry is trimmed before its last word,
                    ' ITAXABLEAMOUNT, is taken. TaxPer, CGSTTaxPer and the other rate entries show
                    ' under their own names.
                    StrFields = "HSNCODE, UNIT ,  SUM(Qty) AS Qty, SUM(Free) AS Free, SUM(GrossAmount) AS GrossAmount, SUM(ItemAmount) AS ItemAmount,SUM(ItemDiscount) AS ItemDiscount, SUM(iBillDiscount) AS IBillDiscount, SUM(iRateDiscount) AS iRateDiscount, TaxPer, SUM(InonTaxableAmount) AS InonTaxableAmount,                          SUM(ITaxableAmount) AS iTaxableAmount, sum(TaxAmount) as TaxAmount, CGSTTaxPer, SUM(CGSTTaxAmt) AS CGSTTaxAmt, SGSTTaxPer, SUM(SGSTTaxAmt) AS SGSTTaxAmt, SUM(IGSTTaxAmt) AS IGSTTaxAmt, IGSTTaxPer, IcessPercent, SUM(IcessAmt) AS IcessAmt, SUM(IQtyCompCessAmt) AS IQtyCompCessAmt, iFloodCessPer, SUM(iFloodCessAmt) AS iFloodCessAmt, SUM(iNetAmount) AS NETAMOUNT"
                    sqlQuery = "Select 'ItemDetail" & mstrDataTableName & "' as OpenType,HSNID,TaxClassID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter><SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 hsncode, Sum(netAmount) as BillAmt  from " & mstrDataTableName & "item <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODEWise TaxSplit"
                    sqlGraph2 = "select distinct taxper,sum(netAmount) as BillAmt from " & mstrDataTableName & "item <Filter> group by taxper~BillAmt~TaxPer~BillAmt~" & mstrDataTableName & " Report TaxPercentageWise TaxSplit"
                    ' Alongside the amounts, this totals list includes the rate columns TaxPer,
                    ' CGSTTaxPer, SGSTTaxPer, IGSTTaxPer, IcessPercent and iFloodCessPer. The
                    ' format list repeats the same 23 names.
                    SqlSumFields = "Qty,Free,GrossAmount,ItemAmount,ItemDiscount,IBillDiscount,iRateDiscount,TaxPer,InonTaxableAmount,iTaxableAmount,TaxAmount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxAmt,IGSTTaxPer, IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,NETAMOUNT"
                    strReportKey = mstrDataTableName & " item"
                    SqlFormatFields = "Qty,Free,GrossAmount,ItemAmount,ItemDiscount,IBillDiscount,iRateDiscount,TaxPer,InonTaxableAmount,iTaxableAmount,TaxAmount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxAmt,IGSTTaxPer, IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,NETAMOUNT"
                    ' StrFields has 25 entries and this list 20, so entries 0 to 18 read widths
                    ' and the last six, IcessPercent to NETAMOUNT, get 111. HSNCODE, UNIT, Qty,
                    ' Free and GrossAmount take the zeros and show at 122, and ItemAmount gets the
                    ' 200.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    ' For this report all three table-dependent flags are fixed False.
                    SetFilterVisibility(True, True, True, True, True, True, True, True, True, True, True, True, True, True, False, False, True, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""


                ' Nine payment-mode nodes share this branch. Each row sums bill-level amounts for
                ' one payment mode from the table named by mstrDataTableName, not from the item
                ' table.
                Case "Sales MOP Wise", "Purchase MOP Wise", "Sales Return MOP Wise", "Purchase Return MOP Wise", "Delivery Note MOP Wise", "Physical Stock MOP Wise", "Receipt Note MOP Wise", "Sales Order MOP Wise", "Purchase Order MOP Wise"

                    If mstrDataTableName = "Orders" Then
                        ' Grouping by Orderstatus as well gives one row per payment mode and
                        ' status, so cash orders in two statuses fill two rows.
                        StrGroupBy = "group by MOP,Orderstatus"
                        ' The aliases ItemDiscount and TaxableAmount rename ItemDiscountTotal and
                        ' Taxable, and the sum and format lists name these aliases. In tax mode 0
                        ' the Taxable token also hides TaxableAmount, because the match is a
                        ' substring test.
                        StrFields = "MOP, SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        ' Non-order payment-mode rows group by MOP alone, so every bill with the
                        ' same mode folds into a single row.
                        StrGroupBy = "group by MOP"
                        StrFields = "MOP, SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    ' The ORDER BY is written after <SQLGROUPBY>. StrGroupBy for this report must
                    ' therefore stay a bare GROUP BY, or the statement would end up with two ORDER
                    ' BY clauses.
                    sqlQuery = "select  distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY> order by MOP"
                    sqlGraph1 = "Select  mop, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by mop order  by mop~NetAmount~mop~NetAmount~" & mstrDataTableName & " Day Book  Mode Of Payment Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book Mode Of Payment Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' By position, MOP and the next four sums take the zeros and show at 122, and
                    ' NonTaxable, the sixth entry, gets 200. The non-order list has 18 entries
                    ' against 17 widths, so RoundOff and BillAmt, the last two, get 111.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    ' These flags match the day book call exactly, including the three
                    ' table-dependent ones.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True,
                                        True, True, True, False, True, True, False,
                                        True, False,
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False),
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False),
                                        IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                ' Nine bill-type nodes share this branch. It has the same column layout as the
                ' payment-mode report, with BillType as the grouping and sorting column.
                Case "Sales BillType Wise", "Purchase BillType Wise", "Sales Return BillType Wise", "Purchase Return BillType Wise", "Delivery Note BillType Wise", "Physical Stock BillType Wise", "Receipt Note BillType Wise", "Sales Order BillType Wise", "Purchase Order BillType Wise"

                    If mstrDataTableName = "Orders" Then
                        StrGroupBy = "group by BillType,Orderstatus"
                        StrFields = "BillType,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        StrGroupBy = "group by BillType"
                        StrFields = "BillType,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by BillType"
                    sqlGraph1 = "Select  BillType, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by BillType order  by BillType~NetAmount~BillType~NetAmount~" & mstrDataTableName & " Day Book  BillType Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' This key reads <table> BillType Wise, without the Day Book words that the
                    ' neighbouring keys carry. GetSetReportSettings receives exactly this text.
                    strReportKey = mstrDataTableName & " BillType Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True,
                                        True, True, True, False, True, True, False,
                                        True, False,
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False),
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False),
                                        IIf(InStr(1, mstrDataTableName, "Order") = 1, True, False))

                Case "Sales Agent Wise", "Purchase Agent Wise", "Sales Return Agent Wise", "Purchase Return Agent Wise", "Delivery Note Agent Wise", "Physical Stock Agent Wise", "Receipt Note Agent Wise", "Sales Order Agent Wise", "Purchase Order Agent Wise"
                    If mstrDataTableName = "Orders" Then
                        ' AgentID is grouped with AgentName, so two agents sharing a name but not
                        ' an ID stay on separate rows. Orderstatus then splits each agent's orders
                        ' by status.
                        StrGroupBy = "group by AgentName,AgentID,Orderstatus"
                        StrFields = "AgentName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"

                    Else
                        StrGroupBy = "group by AgentName,AgentID"
                        StrFields = "AgentName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"

                    End If
                    ' AgentID is one of the fixed columns, so it is in the GROUP BY. The ORDER BY
                    ' after <SQLGROUPBY> again needs StrGroupBy without one.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,AgentID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by AgentName"
                    sqlGraph1 = "Select  AgentName, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by AgentName order  by AgentName~NetAmount~AgentName~NetAmount~" & mstrDataTableName & " Day Book  Agent Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book Agent Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    ' The last flag is fixed False here rather than tested for Orders. The user,
                    ' cost centre, salesman, held-bill, state, customer and cash desk cases do the
                    ' same, so that flag stays off even for order nodes.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True,
                                        True, True, True, False, True, True, False,
                                        True, False,
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False),
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False),
                                        False)

                Case "Sales User Wise", "Purchase User Wise", "Sales Return User Wise", "Purchase Return User Wise", "Delivery Note User Wise", "Physical Stock User Wise", "Receipt Note User Wise", "Sales Order User Wise", "Purchase Order User Wise"

                    If mstrDataTableName = "Orders" Then
                        ' UserID is grouped with UserName for the same reason AgentID is in the
                        ' agent report, so users sharing a name stay on separate rows.
                        StrGroupBy = "group by UserName,UserID,orderstatus"
                        StrFields = "UserName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        StrGroupBy = "group by UserName,UserID"
                        StrFields = "UserName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    ' UserID is one of the fixed columns, so it is grouped.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,UserID,0 AS VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by UserName"
                    sqlGraph1 = "Select  UserName, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by UserName order  by UserName~NetAmount~UserName~NetAmount~" & mstrDataTableName & " Day Book  User Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book User Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True,
                                        True, True, True, False, True, True, False,
                                        True, False,
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False),
                                        IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False),
                                        False)

                ' Nine cost centre nodes share this branch. The grouping pairs ccname with CCID,
                ' and rows come out sorted by ccname through the ORDER BY after the placeholder.
                Case "Sales CostCentre Wise", "Purchase CostCentre Wise", "Sales Return CostCentre Wise", "Purchase Return CostCentre Wise", "Delivery Note CostCentre Wise", "Physical Stock CostCentre Wise", "Receipt Note CostCentre Wise", "Sales Order CostCentre Wise", "Purchase Order CostCentre Wise"

                    If mstrDataTableName = "Orders" Then
                        StrGroupBy = "group by ccname,CCID,OrderStatus"
                        ' The column is shown under the alias Costcentre and still hides when cost
                        ' centres are off. The CostCentre token matches the alias and the CCNAME
                        ' token matches the source name.
                        StrFields = "ccname as Costcentre,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        StrGroupBy = "group by ccname,CCID"
                        StrFields = "ccname as Costcentre,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    ' CCID is one of the fixed columns, so it is grouped. The trailing ORDER BY
                    ' applies the same rule as the MOP report.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,CCID,0 AS VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by ccname"
                    sqlGraph1 = "Select  CostCentre, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by CostCentre order  by CostCentre~NetAmount~CostCentre~NetAmount~" & mstrDataTableName & " Day Book  CostCentre Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book CostCentre Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    ' Apart from the last flag, which is fixed False, these flags match the day
                    ' book call.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True, True, True, True, False, True, True, False, True, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                ' Nine salesman nodes share this branch. Unlike the MOP, bill-type, agent, user
                ' and cost centre templates, this one adds no ORDER BY after <SQLGROUPBY>.
                Case "Sales SalesStaff Wise", "Purchase SalesStaff Wise", "Sales Return SalesStaff Wise", "Purchase Return SalesStaff Wise", "Delivery Note SalesStaff Wise", "Physical Stock SalesStaff Wise", "Receipt Note SalesStaff Wise", "Sales Order SalesStaff Wise", "Purchase Order SalesStaff Wise"

                    If mstrDataTableName = "Orders" Then
                        StrFields = "SalesMan,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                        ' The Orders grouping adds Orderstatus after Salesmanid, which gives one
                        ' row per salesman and status.
                        StrGroupBy = "group by Salesman,Salesmanid,Orderstatus"
                    Else
                        StrFields = "SalesMan,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                        StrGroupBy = "group by Salesman,Salesmanid"
                    End If
                    ' SalesManID is one of the fixed columns, so StrGroupBy groups by it.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,SalesManID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    sqlGraph1 = "Select  SalesMan, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~NetAmount~SalesMan~NetAmount~" & mstrDataTableName & " Day Book  salesMan Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book SalesStaff Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True, True, True, True, False, True, True, False, True, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                ' Nine on-hold nodes share this branch. Each grid row is one row of the table
                ' named by mstrDataTableName, with no grouping.
                Case "Sales On Hold", "Purchase On Hold", "Sales Return On Hold", "Purchase Return On Hold", "Delivery Note On Hold", "Physical Stock On Hold", "Receipt Note On Hold", "Sales Order On Hold", "Purchase Order On Hold"

                    If mstrDataTableName = "Orders" Then
                        StrFields = "InvNo,InvDate,InvTime,Party,RefNo,PartyAddress,MobileNo,MOP,PartyGSTIN,BillType,GSTType,TaxMode,State,Email,GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt,Orderstatus"
                        ' These rows sort by invoice ID alone, with no date key. The Orders
                        ' variant then splits equal IDs by status.
                        StrGroupBy = "order  by InvId,Orderstatus"
                    Else
                        ' Here the fragment is followed by TaxMode with no leading space. It still
                        ' reads cleanly because the fragment ends with a comma, giving
                        ' "...,State,Email,TaxMode, GrossAmt". For physical stock the list reads
                        ' "RefNo, TaxMode, GrossAmt".
                        StrFields = "InvNo,InvDate,InvTime,RefNo, " & strNotVisibleField & "TaxMode, GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                        StrGroupBy = "order  by InvId"
                    End If
                    ' This template has no <SQLGROUPBY> placeholder.
                    sqlQuery = "SELECT      'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM   " & mstrDataTableName & " <Filter> "
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & mstrDataTableName & "Man~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select gstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstTYPE~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,150,150,100,50,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,130,120,100,100"
                    StrDuplicateFields = ""
                    ' This replaces the name taken from mstrDataTableName before the Select.
                    strReportname = "Held Bill"
                    ' The report name is the fixed Held Bill, but the key still carries the table
                    ' name, so on-hold sales and on-hold purchases pass different keys.
                    strReportKey = mstrDataTableName & " Held Bill"
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True, True, True, True, False, True, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                Case "Customer Wise total Point Details"
                    ' Grouping by Lid as well as Lname keeps two customers with the same name
                    ' apart. The ORDER BY sits inside StrGroupBy, after the GROUP BY, because the
                    ' template ends with <SQLGROUPBY>.
                    StrGroupBy = "group by Lname ,Lid order  by LName"
                    ' Each customer's points are dr minus cr. A customer with 120 points earned
                    ' and 45 used shows 75.
                    StrFields = "LName as Customer,Sum(drPoint) - Sum(crpoint) as TotalPoint , Sum(BillAmount) as BillAmount"
                    ' The left outer join keeps point rows whose customer has no ledger row. Their
                    ' LName and Lid are NULL, and together they form a single group.
                    sqlQuery = "SELECT      'VoucherOpen' as OpenType,0 as UniqueId,0 as column3,0 as column4,0 as Column5,<SQLFIELDS> FROM tblCCardLedger left outer join tblledger on tblCCardLedger.customerid=tblledger.lid <Filter><SQLGROUPBY>"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Only TotalPoint and BillAmount are totalled, and SqlFormatFields is left
                    ' empty for both point summary nodes.
                    SqlSumFields = "TotalPoint,BillAmount"
                    SqlFormatFields = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,300,300,300"
                    StrDuplicateFields = ""

                    strReportname = "Customer Point"
                    ' Both point summary nodes pass the key Customer Point and share whatever is
                    ' stored under it. Their queries differ only in the names given to the third
                    ' and fourth fixed columns.
                    strReportKey = "Customer Point"
                    ' The point reports turn on only the 13th, 14th, 16th and 21st flags. The
                    ' 21st, which the voucher cases derive from a Sales table name, is fixed True
                    ' here.
                    SetFilterVisibility(False, False, False, False, False, False, False, False, False, False, False, False, True, True, False, True, False, False, False, False, True, False, False)

                ' This node builds the same grouped query as the customer total node. It also
                ' gives one row per customer with a point balance, not one row per point entry.
                Case "Details of Customer Point"
                    StrGroupBy = "group by Lname ,Lid order  by Lname"
                    StrFields = "LName as Customer,Sum(drPoint) - Sum(crpoint) as TotalPoint , Sum(BillAmount) as BillAmount"
                    sqlQuery = "SELECT      'VoucherOpen' as OpenType,0 as UniqueId,0 as VchTypeID,0 as ccid,0 as Column5,<SQLFIELDS> FROM tblCCardLedger left outer join tblledger on tblCCardLedger.customerid=tblledger.lid <Filter><SQLGROUPBY>"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "TotalPoint,BillAmount"
                    SqlFormatFields = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,300,300,300"
                    StrDuplicateFields = ""

                    strReportname = "Customer Point"
                    strReportKey = "Customer Point"
                    SetFilterVisibility(False, False, False, False, False, False, False, False, False, False, False, False, True, True, False, True, False, False, False, False, True, False, False)

                Case "Sales State Wise", "Purchase State Wise", "Sales Return State Wise", "Purchase Return State Wise", "Delivery Note State Wise", "Physical Stock State Wise", "Receipt Note State Wise", "Sales Order State Wise", "Purchase Order State Wise"
                    StrGroupBy = "group by state,stateID"
                    ' CGSTTotal, SGSTTotal and IGSTTotal are aliased CGST, SGST and IGST, the
                    ' names the sum and format lists use. In tax mode 1 or 0 the State token
                    ' matches the first column as well as the tax columns, so all of them leave
                    ' the grid.
                    StrFields = "State,sum(GrossAmt) as GrossAmt,sum(Discount) as Discount,sum(Vat) as Vat,sum(NonTaxable) as NonTaxable,sum(Taxable) as Taxable,sum(TaxAmt) as TaxAmt,sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,Sum(IGSTTotal) as IGST,sum(NetAmount) as NetAmount"
                    ' stateID is one of the fixed columns, which is why StrGroupBy groups by it.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,stateID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    sqlGraph1 = "Select  State, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by state order  by State~NetAmount~State~NetAmount~" & mstrDataTableName & " Day Book  State Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book State Wise"
                    SqlFormatFields = "GrossAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    ' With eleven entries and sixteen widths, State and the next four sums take
                    ' the zeros and show at 122, and Taxable, the sixth entry, gets 200.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,130,100,100,100,100,100,150"
                    StrDuplicateFields = ""
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, False, True, True, True, True, False, False, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                ' The purchase node in this list is named Supplier Wise, while the other eight say
                ' Customer Wise. All nine group by Party and LedgerID.
                Case "Sales Customer Wise", "Purchase Supplier Wise", "Sales Return Customer Wise", "Purchase Return Customer Wise", "Delivery Note Customer Wise", "Physical Stock Customer Wise", "Receipt Note Customer Wise", "Sales Order Customer Wise", "Purchase Order Customer Wise"
                    StrGroupBy = "group by Party,LedgerID"
                    StrFields = "Party,sum(GrossAmt) as GrossAmt,sum(BillAmt) as BillAmt,sum(Discount) as Discount,sum(Vat) as Vat,sum(NonTaxable) as NonTaxable,sum(Taxable) as Taxable,sum(TaxAmt) as TaxAmt,sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,Sum(IGSTTotal) as IGST,sum(NetAmount) as NetAmount"
                    ' LedgerID is one of the fixed columns, so it is grouped along with Party.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,LedgerID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    sqlGraph1 = "Select  Party, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by Party order  by Party~NetAmount~Customer~NetAmount~" & mstrDataTableName & " Day Book  Party Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,BillAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Customer Wise"
                    SqlFormatFields = "GrossAmt,BillAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,130,100,100,100,100,100,150,100"
                    StrDuplicateFields = ""
                    ' Against the state call, the tenth flag is on and the eleventh is off. Every
                    ' other flag matches.
                    SetFilterVisibility(True, True, True, True, True, False, False, False, False, True, False, True, True, True, False, False, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                Case "Points Ledger"

                    ' Rows come out in invoice order across all customers, one row per matching
                    ' point entry, because StrGroupBy holds only an ORDER BY.
                    StrGroupBy = " Order By cc.InvID "
                    ' Grid names come from the last word of each entry. " l.LAliasName as
                    ' Customer" shows as CUSTOMER, while cc.InvDate has no space and shows as
                    ' cc.InvDate. The customer shown is the ledger's alias name, not LName as in
                    ' the point summaries.
                    StrFields = " l.LAliasName as Customer,cc.InvDate,DrPoint,CrPoint,BillAmount "
                    ' <Filter> is followed directly by "and", so whatever replaces it has to leave
                    ' a WHERE condition open for that "and" to extend. The added test drops ledger
                    ' rows where both DrPoint and CrPoint are zero. The inner joins keep only
                    ' point rows that have an offer, a ledger entry, a sale and a voucher type.
                    sqlQuery = "select 'PointsLedger' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> FROM tblccardledger as cc inner join tbloffer as o on cc.offerid=o.id inner join tblledger as l on cc.CustomerID=l.lid inner join tblSales as s on s.InvId=cc.InvID inner join tblVchtype as v on s.VchtypeID=v.VchtypeID <Filter> and not (cc.drpoint=0 and crpoint=0) <SQLGROUPBY> "
                    ' The points ledger has no charts, so all five slots are cleared.
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "DrPoint,CrPoint,BillAmount"
                    ' The report name is fixed to Sales whatever table is current. The 21st filter
                    ' flag below still tests the table name.
                    strReportname = "Sales"
                    strReportKey = "Points Ledger"
                    SqlFormatFields = "DrPoint,CrPoint,BillAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, False, False, True, False, False, False, False, False, False, False, True, True, False, True, False, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), False, False)

                Case "Sales Cash Desk"
                    ' Both tables have an InvId, so every column is qualified by its table and
                    ' given a plain alias. The alias, being the last word, becomes the grid name.
                    StrGroupBy = " Order By dbo.tblSales.InvDate,dbo.tblSales.SortNumber,dbo.tblSales.InvNo,dbo.tblSales.MOP ,dbo.tblSales.BillAmt,dbo.tblCashDeskdetails.CashAmount ,dbo.tblCashDeskdetails.CardAmount ,dbo.tblCashDeskdetails.WalletsAmount ,dbo.tblCashDeskdetails.CouponsAmount ,dbo.tblCashDeskdetails.ChequeAmount ,dbo.tblCashDeskdetails.BankTransferAmount "
                    ' ExchangeShort is unqualified, so it has to exist in only one of the two
                    ' joined tables.
                    StrFields = "dbo.tblSales.InvNo as InvNo,dbo.tblSales.SortNumber,dbo.tblSales.InvDate as InvDate,dbo.tblSales.MOP as MOP,dbo.tblSales.BillAmt as BillAmt,dbo.tblCashDeskdetails.CashAmount as CashAmount,dbo.tblCashDeskdetails.CardAmount as CardAmount,dbo.tblCashDeskdetails.WalletsAmount as WalletsAmount,dbo.tblCashDeskdetails.CouponsAmount as CouponsAmount,dbo.tblCashDeskdetails.ChequeAmount as ChequeAmount,dbo.tblCashDeskdetails.BankTransferAmount as BankTransferAmount,ExchangeShort"
                    ' The inner join keeps only sales that have a cash desk row and yields one row
                    ' per cash desk row, so a sale with two such rows appears twice.
                    ' dbo.tblSales.SortNumber has no alias or space, so its grid name is that full
                    ' qualified text.
                    sqlQuery = "select 'CashDesk' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> FROM dbo.tblCashDeskdetails INNER JOIN dbo.tblSales ON dbo.tblCashDeskdetails.InvID = dbo.tblSales.InvId <Filter><SQLGROUPBY> "
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "BillAMt,CashAmount,CardAmount,WalletsAmount,CouponsAmount,ChequeAmount,BankTransferAmount"
                    strReportname = "Sales"
                    ' Both the key, Cash Desk, and the report name, Sales, are fixed, so this
                    ' report does not depend on the current table name.
                    strReportKey = "Cash Desk"
                    SqlFormatFields = "BillAMt,CASHAmount,CardAmount,WalletsAmount,CouponsAmount,ChequeAmount,BankTransferAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""
                    ' Against the day book flags, the third, sixteenth and nineteenth are off
                    ' here, and the last flag is fixed False.
                    SetFilterVisibility(True, True, False, True, True, False, False, False, False, False, True, True, True, True, False, False, True, False, False, False, IIf(Mid(mstrDataTableName, 1, 5) = "Sales", True, False), IIf(Mid(mstrDataTableName, 1, 5) = "Sales" Or Mid(mstrDataTableName, 1, 8) = "Delivery", True, False), False)

                Case "Current Stock Value Report"

                    ' Current stock ignores the dates. The range is pinned to the financial-year
                    ' start and today, and all four pickers are hidden below.
                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    ' Formatting and re-parsing through "dd-MMM-yyyy" drops the time of day. Both
                    ' steps use the current culture, so the month abbreviation round-trips.
                    dtpToDate.Value = CDate(DateTime.Now.ToString("dd-MMM-yyyy"))
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    LabelDCS2.Visible = False
                    dtpToDate.Visible = False
                    ' The execution controls are hidden again here. This matters only when the
                    ' table is Purchase, because they were shown for it before the Select.
                    lblExecutionFrom.Visible = False
                    dtpExecutionFrom.Visible = False
                    lblExecutionTo.Visible = False
                    dtpExecutionTo.Visible = False


                    ' The returned text is spliced after FROM in the query and in both chart
                    ' queries, so it must be set before them.
                    MStrInstantView = CreateAutoViewCurrentStock()
                    StrGroupBy = ""
                    ' MRPValue is MRP times TotalQty per row, so 4 units at MRP 25 give 100. The
                    ' entry "   [Value]" contains spaces, so its grid name is the trimmed last
                    ' word [VALUE], with the brackets kept.
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch ,  BatchCode ,MRP , CostCentre ,TotalQty , WeightedAverageCostRate,   [Value],(mrp*TotalQty) as MRPValue "
                    ' This template has no <Filter> or <SQLGROUPBY>, so the view name ends the
                    ' statement. CID, MNFID, PGID and ProductType fill the four slots after the
                    ' OpenType literal.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView


                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value,MRPValue"
                    strReportname = "Current Stock"
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "WeightedAverageCostRate,Value,MRPValue"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    ' Charts count only active items and rows with nonzero quantity. This one
                    ' groups by category; sqlGraph2 does the same by cost centre.
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    ' The cost centre chart joins on the view's own CCID. The category chart
                    ' reaches the category through the item master's CategoryID instead.
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"

                Case "Item List Report"

                    ' Only the From date is set. This report builds no view and reads vwItemList
                    ' directly, so the To date plays no part in its query text.
                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    StrGroupBy = ""
                    ' Splitting on commas leaves the line breaks and tabs at the front of the
                    ' ActiveBatch, MRP and Srate3 entries. The grid name is still the last
                    ' space-separated word, so "MRP MRP" shows as MRP, while the field text keeps
                    ' the break and the tab.
                    StrFields = "ItemCode,ItemName,Category,Manufacturer,Unit,HSNCODE,ROL,Rack,IGSTTaxPer,ProductType,PLUNo," & vbCrLf &
                                vbTab & "                                ActiveBatch,ActiveItem,BatchUnique,BatchCode," & vbCrLf &
                                vbTab & "                                MRP MRP,Prate Prate,Crate Crate,Srate1 Srate1,Srate2 Srate2," & vbCrLf &
                                vbTab & "                                Srate3 Srate3,Srate4 Srate4,Srate5 Srate5 "
                    ' An empty string literal with no alias fills the fifth fixed slot. The
                    ' template ends with <Filter> and has no grouping placeholder.
                    sqlQuery = "select 'STOCK' as OpenType ,  ItemID,MNFID,categoryID ,'', <SQLFIELDS>  " & vbCrLf &
                               "                                from vwItemList <Filter> "
                    ' Nothing is totalled in the item list. The prices appear only in the format
                    ' list.
                    SqlSumFields = ""
                    strReportname = "Item List Report"
                    strReportKey = "Item List Report"
                    SqlFormatFields = "MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper"
                    SetFilterVisibility(False, False, False, False, False, True, True, False, False, False, False, False, False, False, False, False, False, False, False, True, False, False, False)
                    ' An index of -1 leaves the ledger list with nothing selected.
                    cmbLedger.SelectedIndex = -1
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"

                Case "Stock Consolidated Report"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    ' The From date is set to the financial-year start on the line above before
                    ' being passed in, so the view always starts there. The To date is whatever
                    ' the picker shows.
                    MStrInstantView = CreateAutoViewforConsolidated(dtpFromDate.Value, dtpToDate.Value)
                    StrGroupBy = ""
                    StrFields = " itemcode,ItemName , Category, Manufacturer, BalanceQty, BalanceValue, OpeningQty, OpeningValue, SalesQty, SalesValue, PurchaseQty, PurchaseValue, SRetQty, SRetValue, PretQty, PretValue, RecNoteQty, RecnoteVal, DeliNoteQty, DeliNoteVal, OtherQtyIN, OtherINVal,OtherQtyOut, OtherOUTVal "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  ItemID,MNFID,categoryID ,'', <SQLFIELDS>  FROM  " & MStrInstantView
                    ' The sum and format lists hold all twenty quantity and value columns, in the
                    ' same order as the field list, with each movement paired as a quantity and a
                    ' value.
                    SqlSumFields = "BalanceQty, BalanceValue, OpeningQty, OpeningValue, SalesQty, SalesValue, PurchaseQty, PurchaseValue, SRetQty, SRetValue, PretQty, PretValue, RecNoteQty, RecnoteVal, DeliNoteQty, DeliNoteVal, OtherQtyIN, OtherINVal,OtherQtyOut, OtherOUTVal"
                    strReportname = "Stock Consolidated Report"
                    strReportKey = "Stock Consolidated Report"
                    SqlFormatFields = "BalanceQty, BalanceValue, OpeningQty, OpeningValue, SalesQty, SalesValue, PurchaseQty, PurchaseValue, SRetQty, SRetValue, PretQty, PretValue, RecNoteQty, RecnoteVal, DeliNoteQty, DeliNoteVal, OtherQtyIN, OtherINVal,OtherQtyOut, OtherOUTVal"
                    SetFilterVisibility(False, False, False, False, False, True, True, False, False, False, False, False, False, False, False, False, False, False, False, True, False, False, False)
                    cmbLedger.SelectedIndex = -1
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' With 24 entries and 20 widths, entries 19 to 23, DeliNoteVal to OtherOUTVal,
                    ' get 111. The first five, itemcode to BalanceQty, take the zeros and show at
                    ' 122, and BalanceValue gets 200.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"

                Case "Stock Value Report"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' This view takes only the To date, and the From picker is hidden.
                    MStrInstantView = CreateAutoViewDateWithoutUnit(dtpToDate.Value)
                    StrGroupBy = ""
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre , TotalQty , WeightedAverageCostRate,   [Value] "

                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView


                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"
                    strReportname = "Stock Value Report"
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100,100"

                Case "Expiry Report"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate

                    ' This passes the To date first and the From date second.
                    MStrInstantView = CreateAutoViewDateExpiry(dtpToDate.Value, dtpFromDate.Value)
                    StrGroupBy = ""
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre ,ExpiryDate, TotalQty , WeightedAverageCostRate,   [Value]  "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView


                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value "
                    strReportname = "Stock Value Report"
                    ' Expiry Report has its own key. Its report name, Stock Value Report, is
                    ' shared with the stock value node.
                    strReportKey = "Expiry Report"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100,100"

                Case "Stock Value Report Without Unit"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' This uses the same view builder as Stock Value Report and selects the same
                    ' seven columns, but under its own name and key, Stock Without Unit.
                    MStrInstantView = CreateAutoViewDateWithoutUnit(dtpToDate.Value)
                    StrGroupBy = ""
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre , TotalQty , WeightedAverageCostRate,   [Value]"
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView

                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"
                    strReportname = "Stock Without Unit"
                    strReportKey = "Stock Without Unit"
                    SqlFormatFields = "WeightedAverageCostRate,Value"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100,100,100"

                Case "Stock Qty Report"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate

                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False

                    ' This node is the one stock report that uses CreateAutoViewDateWiseOnlyStock,
                    ' which is built from the To date alone.
                    MStrInstantView = CreateAutoViewDateWiseOnlyStock(dtpToDate.Value)
                    StrGroupBy = ""
                    ' TotalQty * Srate1 has no alias. Its grid name is its last word, SRATE1, the
                    ' same as the Srate1 entry before it, so two grid rows show as SRATE1.
                    StrFields = " ItemCode,ItemName As ItemName, BaseBatch , CostCentre ,TotalQty , Srate1,TotalQty * Srate1 ,Srate2,Srate3,Srate4,Srate5, WeightedAverageCostRate, BaseBatchMRP "

                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView

                    SqlSumFields = "TotalQty,Srate1,Srate2,Srate3,Srate4,Srate5,WeightedAverageCostRate"

                    strReportname = "Stock Qty"
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "Srate1,Srate2,Srate3,Srate4,Srate5,WeightedAverageCostRate,BaseBatchMRP"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"


                Case "Stock Value Based on Srate"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    MStrInstantView = CreateAutoViewWithSrate(dtpToDate.Value)
                    StrGroupBy = "  "
                    ' [Value] is renamed SValue, the name the sum and format lists use, while
                    ' Pvalue comes straight from the view. Unlike the other stock value reports,
                    ' this one also selects category.
                    StrFields = " ItemCode,ItemName as ItemName, category, BaseBatch , CostCentre ,TotalQty , [Value]  as SValue, Pvalue ,  Srate1,Srate2,Srate3,Srate4,Srate5, Srate,TaxPer "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView
                    SqlSumFields = "TotalQty,SValue,Pvalue ,Srate1,Srate2,Srate3,Srate4,Srate5,Srate,TaxPer"
                    strReportname = "Stock Srate"
                    strReportKey = "Stock Value Report Based on Srate"
                    SqlFormatFields = "TotalQty,SValue,Pvalue,Srate1,Srate2,Srate3,Srate4,Srate5,Srate,TaxPer"
                    ' This is the only stock case that turns the tenth flag on.
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, True, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,100,150,100,100"

                Case "Stock Value Report With Unit"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    StrGroupBy = "  "
                    ' The unit quantity aliases cross over: QTYUNIT1 shows as AlternateUnit2Qty
                    ' and QTYUNIT2 as AlternateUnit1Qty, while qTYUNIT3 shows as BaseUnitQty.
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre ,UNITCONVE1 as BaseUnitConversion ,UNITCONVE2 as AlternateUnitConversion,TotalQty , QTYUNIT1 AS AlternateUnit2Qty ,QTYUNIT2 AS AlternateUnit1Qty ,qTYUNIT3 AS BaseUnitQty, WeightedAverageCostRate,   [Value] "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM  " & MStrInstantView

                    ' Only TotalQty and Value are totalled here. The three unit quantities are
                    ' listed but not summed.
                    SqlSumFields = "TotalQty,Value"
                    strReportname = "Stock With Unit"
                    strReportKey = "Stock With Unit"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID     where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"

                Case "Stock Value Report Date Wise"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' The view is rebuilt only while MblnDateChange is False. When it is True, the
                    ' name already held in MStrInstantView is used unchanged.
                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    ' Here StrGroupBy holds an ORDER BY, which the template places after <Filter>.
                    StrGroupBy = " order by ItemCode,ItemName "
                    StrFields = "ItemCode,ItemName as ItemName,BaseBatch ,CostCentre ,UnitConve1 as UnitConversion1 ,UnitConve2 as UnitConversion2,TotalQty ,QTYUNIT1 ,QTYUNIT2 ,QTYUNIT3,WeightedAverageCostRate,[Value] "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM " & MStrInstantView & " <Filter><SQLGROUPBY>"
                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"
                    ' Base Stock is the report name shared by the date-wise, item-wise,
                    ' category-wise and manufacturer-wise stock reports, each of which passes its
                    ' own key.
                    strReportname = "Base Stock"
                    strReportKey = "Stock Report Datewise"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    ' These two charts read tblItemStockBaseRate directly instead of the view.
                    ' They therefore come out the same whether or not the view was rebuilt for
                    ' this To date.
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(tblItemStockBaseRate.Qty) as TotalQty  FROM tblItemStockBaseRate inner join TblItemmaster on TblItemmaster.ItemId = tblItemStockBaseRate.ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID     where ActiveStatus=1 and tblItemStockBaseRate.qty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(tblItemStockBaseRate.Qty) as TotalQty  FROM tblItemStockBaseRate inner join TblItemmaster on TblItemmaster.ItemId = tblItemStockBaseRate.ItemId inner join tblcostcentre  on tblcostcentre.CCID =tblItemStockBaseRate.CCID     where ActiveStatus=1 and tblItemStockBaseRate.qty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,130,100,100,100,100,100,150,100,100,100,100"

                Case "Stock Value Report Item Wise"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)

                    StrGroupBy = " itemcode, itemname "
                    StrFields = "ItemCode,ItemName,sum(totalqty) AS QTY,SUM([VALUE]) AS VALUE"
                    ' The four slots after OpenType are empty strings named column1 to column4.
                    ' These rows therefore carry no category, manufacturer or group ID, unlike the
                    ' view-based stock reports that pass CID, MNFID and PGID.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & ""
                    SqlSumFields = "QTY,VALUE"
                    strReportname = "Base Stock"
                    strReportKey = "Stock Report Itemwise"
                    SqlFormatFields = "QTY,VALUE"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    ' Only slots three to five are cleared. sqlGraph1 and sqlGraph2 keep what the
                    ' previous selection set, such as the category and cost centre charts left by
                    ' a stock value report picked just before.
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"
                Case "Negative Stock"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    StrGroupBy = " ItemCode,ItemName,Basebatch,ROL,SRATE1"
                    StrFields = "ItemCode,ItemName,Basebatch,sum(totalqty) AS QTY,ROL,SRATE1,SUM([VALUE]) AS VALUE"
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & ""
                    SqlSumFields = "QTY,VALUE"
                    strReportname = "StockNegative"
                    strReportKey = "Stock Report Negative"
                    SqlFormatFields = "QTY,VALUE"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300,300"

                Case "Zero Qty Stock"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    StrGroupBy = "ItemCode,ItemName,category,mnfname , Basebatch, Srate1, ROL"
                    StrFields = "ItemCode,ItemName,Category as Category,MnfName as Manufacturer ,Basebatch,  Srate1,ROL "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & ""
                    SqlSumFields = "QTY,VALUE"
                    strReportname = "ZeroQtyStock"
                    strReportKey = "Zero Qty Stock"
                    SqlFormatFields = "QTY,VALUE"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300,300"

                Case "ROL Stock"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    StrGroupBy = "ItemCode,ItemName,ROL"
                    ' [Qty to order] is ROL minus the summed quantity. ROL 50 with 18 in stock
                    ' gives 32, and stock above ROL gives a negative figure. The alias contains
                    ' spaces, so its grid name is the last word, ORDER].
                    StrFields = "ItemCode,ItemName,sum(totalqty) AS Qty,ROL,rol-sum(totalQty) as [Qty to order]"
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & ""
                    SqlSumFields = "QTY,VALUE"
                    strReportname = "ROLStock"
                    ' The key begins with a space and is passed to GetSetReportSettings exactly as
                    ' it stands.
                    strReportKey = " ROL Stock"
                    SqlFormatFields = "QTY,VALUE"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"

                Case "Stock Value Report Category Wise"
                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False

                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)

                    StrGroupBy = "Category order by CATEGORY "
                    ' RATE is the value-weighted average, so 20 units worth 500 give 25. A
                    ' category whose quantities sum to zero shows a RATE of 0.
                    StrFields = "CATEGORY,sum(totalqty) AS QTY,(case when sum(totalqty)=0 then 0 else (sum(value))/(sum(totalqty)) end) as RATE,sum([value]) as VALUE "
                    ' The inner join to tblcategories on the view's CID drops any stock row whose
                    ' CID has no category row, so that stock is counted in no category.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & " inner join tblcategories s on " & MStrInstantView & ".CID=s.CategoryID"
                    SqlSumFields = "QTY,RATE,MRP,VALUE"
                    strReportname = "Base Stock"
                    strReportKey = "Stock Report Category"
                    SqlFormatFields = "QTY,RATE,VALUE"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, False, False, False, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"
                Case "Stock Value Report Manufacturer Wise"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    StrGroupBy = "mnfName"
                    ' The manufacturer RATE follows the same rule, including the zero-quantity
                    ' case.
                    StrFields = "mnfName as MANUFACTURER,sum(totalqty) AS QTY,(case when sum(totalqty)=0 then 0 else (sum(value))/(sum(totalqty)) end) as RATE,sum([value]) as VALUE "
                    ' This template reads mnfName from the view itself with no join, unlike the
                    ' category report.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & " "
                    SqlSumFields = "QTY,RATE,VALUE"
                    strReportname = "Base Stock"
                    strReportKey = "Stock Report Manufacturer"
                    SqlFormatFields = "QTY,RATE,MRP,VALUE"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, False, False, False, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"
                Case "Opening Stock Report"

                    dtpFromDate.Value = mdlMain.DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' Opening stock is taken for the day before the To date, so a To date of 1
                    ' April builds the view for 31 March. The view name goes into MStrInstantView1
                    ' and leaves MStrInstantView as the other stock reports set it. The query
                    ' takes OpenType from the view rather than from a literal.
                    MStrInstantView1 = CreateAutoViewOpeningStock(dtpToDate.Value.AddDays(-1))
                    StrGroupBy = ""
                    ' SValue and MRPValue come from the opening-stock view as they stand. The
                    ' current stock report, by contrast, multiplies MRP by TotalQty in its own
                    ' field list.
                    StrFields = "ItemCode,ItemName as ItemName,BaseBatch ,CostCentre ,UnitConve1 as UnitConversion1 ,UnitConve2 as UnitConversion2,TotalQty ,QTYUNIT1 ,QTYUNIT2 ,QTYUNIT3,WeightedAverageCostRate,[Value],Srate1,Srate2,Srate3,Srate4,Srate5,MRP,SValue,MRPValue"
                    sqlQuery = "SELECT OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM " & MStrInstantView1

                    ' Only TotalQty, SValue and MRPValue are totalled. Value and the rates are
                    ' formatted but not summed.
                    SqlSumFields = "TotalQty,SValue,MRPValue"
                    strReportname = "Open Stock"
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value,Srate1,Srate2,Srate3,Srate4,Srate5,MRP,SValue,MRPValue"
                    SetFilterVisibility(False, False, False, False, False, True, True, True, True, False, False, False, True, False, True, False, False, False, False, False, False, False, False)
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,130,100,100,100,100,100,150,100,100,100,100,100,100,100,100,100,100,100,100"
                Case "Ledger"
                    ' The ledger view is built from both picker dates. The grouping, HAVING and
                    ' <BALANCEQRY> all run over it.
                    MStrInstantView = CreateAutoViewLedgerwithopening(dtpFromDate.Value, dtpToDate.Value)
                    ' MstrParentIDQry is not reset at the top. The ledger and account-group cases
                    ' clear it. The accounts HSN and bill-type cases set it to a ParentID
                    ' condition. Every other case keeps the last value.
                    MstrParentIDQry = ""
                    ' Only the two ledger cases tick chkReporFields, and nothing in this handler
                    ' clears it, so it stays ticked for later selections.
                    chkReporFields.Checked = True

                    ' The HAVING drops vouchers whose net debit or credit rounds to zero at one
                    ' decimal. Debit 100.04 against credit 100.00 leaves 0.04, which rounds to 0.0
                    ' and is dropped. A 0.05 difference rounds to 0.1 and is kept. RefID and
                    ' VchTypeID are grouped because the fixed leading columns select them.
                    StrGroupBy = "group by RefID ,VchTypeID,Vchno,VchDate,vchType,UserNarration,Name  having  round(Sum(AmountD)-Sum(AmountC) , 1)>0 or round(Sum(Amountc)-Sum(Amountd) , 1)>0  ORDER BY VchDate,VchNo"
                    ' Each voucher's net amount lands on exactly one side. Debit 300 with credit
                    ' 120 shows Debit 180 and Credit 0; the reverse shows Debit 0 and Credit 180.
                    ' The <BALANCEQRY> placeholder stays in the text, because this method fills
                    ' only <SQLFIELDS>.
                    StrFields = "VchNo as VoucherNo,VchDate as VoucherDate,VchType as VoucherType,UserNarration as UserNarration,Name as EmployeeName, (case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end) as  Debit,(case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end) as  Credit , <BALANCEQRY> as Balance "
                    ' OpenType is VoucherOpen, as in the voucher day books, so each ledger row
                    ' carries its voucher's RefID and VchTypeID in the first two ID slots.
                    sqlQuery = "SELECT 'VoucherOpen' as OpenType ,   RefID as UniqueID, VchTypeID,0 as column4 ,0 as column5, <SQLFIELDS> FROM " & MStrInstantView & " <Filter><SQLGROUPBY>"

                    ' Debit and Credit are totalled and also listed as cumulative. Balance is
                    ' formatted but is in neither of those lists.
                    SqlSumFields = "Debit,Credit"
                    SqlFormatFields = "Debit,Credit,Balance"
                    SqlCumilativeSumFields = "Debit,Credit"
                    ' strType and SqlCumilativeSumFields are reset at the top, so they are set
                    ' only while a ledger or account-group report is selected.
                    strType = True
                    ' Accounts is the report name for both ledgers, the account group balance and
                    ' most accounts reports. Only Accounts Summary uses a name of its own.
                    strReportname = "Accounts"
                    strReportKey = "Ledger"
                    ' Only the 13th and 20th flags are on for both ledger reports.
                    SetFilterVisibility(False, False, False, False, False, False, False, False, False, False, False, False, True, False, False, False, False, False, False, True, False, False, False)
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' By position, VoucherNo to EmployeeName take the five zeros and show at 122,
                    ' Debit and Credit get 200, and Balance gets 150.
                    SqlColumnWidth = "0,0,0,0,0,200,200,150,150,150,200,200,200,200,200,200,200"


                Case "Ledger Details"
                    ' This uses the same view builder and picker dates as the plain ledger, so
                    ' switching between the two ledger nodes rebuilds the view each time.
                    MStrInstantView = CreateAutoViewLedgerwithopening(dtpFromDate.Value, dtpToDate.Value)
                    MstrParentIDQry = ""
                    chkReporFields.Checked = True
                    ' This matches the plain ledger grouping with AccountGroup added, since
                    ' AccountGroup is selected as a plain column.
                    StrGroupBy = "group by RefID ,VchTypeID,Vchno,VchDate,vchType,AccountGroup,UserNarration,Name  having  round(Sum(AmountD)-Sum(AmountC) , 1)>0 or round(Sum(Amountc)-Sum(Amountd) , 1)>0  ORDER BY VchDate,VchNo"
                    StrFields = "VchNo as VoucherNo,VchDate as VoucherDate,AccountGroup as AccountGroup,VchType as VoucherType,UserNarration as UserNarration,Name as EmployeeName, (case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end) as  Debit,(case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end) as  Credit, <BALANCEQRY> as Balance"

                    sqlQuery = "SELECT 'VoucherOpen' as OpenType ,   RefID as UniqueID, VchTypeID,0 as column4, 0 as column5, <SQLFIELDS> FROM " & MStrInstantView & " <Filter>  <SQLGROUPBY>"

                    SqlSumFields = "Debit,Credit"
                    SqlFormatFields = "Debit,Credit,Balance"
                    SqlCumilativeSumFields = "Debit,Credit"
                    strType = True
                    strReportname = "Accounts"
                    strReportKey = "Ledger Details"
                    SetFilterVisibility(False, False, False, False, False, False, False, False, False, False, False, False, True, False, False, False, False, False, False, True, False, False, False)
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' By position, VoucherNo, VoucherDate, AccountGroup, VoucherType and
                    ' UserNarration take the zeros and show at 122. EmployeeName and Debit get
                    ' 200, and Credit and Balance get 150.
                    SqlColumnWidth = "0,0,0,0,0,200,200,150,150,150,150,200,200,200,200,200,200,200"

                Case "AccountGroup Wise Ledger Balance"
                    MstrParentIDQry = ""
                    ' This builds vwAccountGroupWiseLedger, which the query names directly, so the
                    ' call must come before the query is used.
                    CreateViewAccountGroupWiseLedger()
                    StrGroupBy = ""
                    ' Debit and CREDIT come straight from the view; nothing here groups or sums
                    ' them. LID fills the ID slot after OpenType.
                    StrFields = "Name, Address, Phone, ContactPerson, LedgerNameUnicode, LedgerAliasNameUnicode, StateCode, State, MobileNo, Notes, Area as Area, Email,Debit,CREDIT "
                    ' The template has no <Filter> placeholder, and StrGroupBy is left empty for
                    ' its <SQLGROUPBY>.
                    sqlQuery = "SELECT        'Ledger' as OpenType,LID,0 as column3,0 as column4,0 as column5,<SQLFIELDS>  FROM     vwAccountGroupWiseLedger       <SQLGROUPBY> "
                    SqlSumFields = "Debit,Credit"
                    SqlFormatFields = "Debit,Credit"
                    SqlCumilativeSumFields = "Debit,Credit"
                    strReportname = "Accounts"
                    strReportKey = "AccountGroup Wise Ledger Balance"
                    strType = True
                    ' Only the 18th and 19th flags are on for this report.
                    SetFilterVisibility(False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, True, True, False, False, False, False)
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,130,100,100,100,100,100,150,100,100,100"
                Case "Receipt Payment Daybook"
                    StrFields = "InvDate,InvNo,debitcredit, AccLedgerName ,LedgerName ,NetAmount,Chequeno , BankName, Party,PartyGSTIN,PartyAddress,MobileNo,Email,CGST,SGST,IGST,TaxPer,TaxAmount,CGSTTotal,SGSTTotal,IGSTTotal,NetAmount"
                    StrGroupBy = " order by InvDate, InvId"
                    ' OpenType is AccVoucherOpen here, not VoucherOpen, and InvId and VchTypeID
                    ' fill the two ID slots. Rows sort by date and then by invoice ID.
                    sqlQuery = "select 'AccVoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS>  from VWACCOUNTSDETAIL <Filter> <SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from VWACCOUNTSDETAIL <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~Accounts Report HSNCODE"
                    SqlSumFields = "Qty,TaxAmount,CGSTTotal,sGSTTotal,iGSTTotal,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "Receipt Payment Day"
                    SqlFormatFields = SqlSumFields
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,130,200,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = "InvDate,InvNo,Party,PartyGSTIN,PartyAddress,MobileNo,Email,MOP,CGST,SGST,IGST"
                    ' Among the accounts calls, only this one turns on the 20th flag.
                    SetFilterVisibility(False, True, False, True, True, False, False, False, False, True, False, True,
                                   True, True, False, False, True, False, False, True, False, False, False)
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""


                Case "Accounts Summary"
                    StrFields = "Date,InvNo,GrossAmt,TaxAmt,VAT,CGST,SGST,IGST,BillAmt"
                    ' The inner join on date keeps only summary rows whose date appears in
                    ' vwAccountsFilter. One date can match several filter rows, and DISTINCT folds
                    ' the repeats back into one.
                    sqlQuery = "select   distinct 'AccountsBillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTSSUMMARY inner join vwAccountsFilter on VWACCOUNTSSUMMARY.Date=vwAccountsFilter.InvDate    <Filter>"
                    ' These charts read VWACCOUNTS, a different view from the summary grid, so
                    ' they group the rows of VWACCOUNTS rather than the summary rows.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from VWACCOUNTS <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~Accounts Report Sales Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from VWACCOUNTS <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~Accounts Report Agent Code Wise"
                    sqlGraph4 = "Select DebitCredit , Sum(BillAmt) as BillAmt  from VWAccounts <Filter> group by debitcredit order  by debitcredit~BillAmt~DebitCredit~BillAmt~Accounts Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from VWACCOUNTS <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~Accounts Report GSTTYPE Wise"
                    SqlSumFields = "GrossAmt,TaxAmt,VAT,CGST,SGST,IGST,BillAmt"
                    strReportname = "Accounts Summary"
                    strReportKey = "Accounts Day Book Summary"
                    SqlFormatFields = "GrossAmt,TaxAmt,VAT,CGST,SGST,IGST,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, True, False, True, True, False, False, False, False, False, False, True,
                                          True, True, False, False, True, False, False, False, False, False, False)

                Case "HSNCODE Wise TaxSplit(Accounts)"
                    StrGroupBy = "group by HSNCODE,HSNID,TaxClassID"
                    ' Rates are averaged while amounts are summed. With every line at 9, avg gives
                    ' 9 where sum would give 9 times the line count.
                    StrFields = "HSNCODE,sum(qty) as Qty,sum(TaxAmount) as TaxAmount,avg(CGSTTaxPer) as CGSTTaxPer,sum(CGST) as CGST,avg(SGSTTaxPer) as SGSTTaxPer,sum(SGST) as SGST,avg(IGSTTaxPer) as IGSTTaxPer,sum(IGST) as IGST,sum(netAmount) as NetAmount"
                    ' HSNID and TaxClassID fill the second and third slots and are grouped with
                    ' HSNCODE, so one HSN code under two tax classes shows on two rows.
                    sqlQuery = "select 'AccountsDetail' as OpenType,HSNID,TaxClassID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTSDETAIL  <Filter>  <SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from VWACCOUNTSDETAIL <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~Accounts Report HSNCODEWise TaxSplit"
                    sqlGraph2 = "select distinct taxper,sum(BillAmt) as BillAmt from VWACCOUNTSDETAIL <Filter> group by taxper~BillAmt~TaxPer~BillAmt~Accounts Report TaxPercentageWise TaxSplit"
                    SqlSumFields = "TaxAmount,Qty,CGST,sGST,iGST,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "HSNCODE Wise TaxSplit(Accounts)"
                    SqlFormatFields = "Qty,TaxPer,TaxAmount,CGSTTaxPer,CGSTTaxAmount,SGSTTaxPer,SGSTTaxAmount,IGSTTaxPer,IGSTTaxAmount,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100,100,200"
                    SetFilterVisibility(False, True, False, True, True, False, False, False, False, True, False, True,
                                        True, True, False, False, True, False, False, False, False, False, False)
                    ' This condition stays in MstrParentIDQry for later reports until a ledger or
                    ' account-group case clears it.
                    MstrParentIDQry = " and ParentID=7"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                Case "Accounts BillType Wise"
                    StrGroupBy = "group by BillType"
                    StrFields = "BillType,sum(vat) as VAT,sum(NonTaxable) as NonTaxable,sum(Taxable) as TaxableAmount,sum(TaxAmt) as TaxAmount ,sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,sum(IGSTTotal) as IGST ,sum(NetAmount) as NetAmount"
                    ' This reads VWACCOUNTS with UniqueID and VchTypeID fixed at 0. Its OpenType,
                    ' AccountsDetail, is the same as the accounts HSN report's.
                    sqlQuery = "select distinct 'AccountsDetail' as OpenType,0 as UniqueID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTS <Filter> <SQLGROUPBY>  order by BillType"
                    sqlGraph1 = "Select  BillType, Sum(netAmount) as NetAmount  from VWACCOUNTS <Filter> group by BillType order  by BillType~NetAmount~BillType~NetAmount~Accounts Day Book  BillType Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "ItemDiscount,CashDiscount,VAT,NonTaxable,TaxableAmount,TaxAmount,CGST,SGST,IGST,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "Accounts BillType Wise"
                    SqlFormatFields = "VAT,NonTaxable,TaxableAmount,TaxAmount,CGST,SGST,IGST,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, True, False, True, True, False, False, False, False, False, False, True,
                                            True, True, False, False, True, False, False, False, False, False, False)
                    ' The condition starts with and, so it can only extend a condition that is
                    ' already there.
                    MstrParentIDQry = " and ParentID=7"
                ' This case does not set MstrParentIDQry. It keeps the ParentID condition when an
                ' accounts HSN or bill-type report came before, and the empty value after a ledger
                ' case.
                Case "Accounts SalesStaff Wise"
                    StrGroupBy = "group by Salesman,Salesmanid"

                    StrFields = "SalesMan,sum(GrossAmt) as GrossAmt,sum(Vat) as Vat,sum(NonTaxable) as NonTaxable,sum(Taxable) as Taxable,sum(TaxAmt) as TaxAmt,sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,Sum(IGSTTotal) as IGST,sum(NetAmount) as NetAmount"
                    ' OpenType is 'Accounts BillDetail' with a space. SalesManID, which StrGroupBy
                    ' also groups by, fills the second slot.
                    sqlQuery = "select distinct 'Accounts BillDetail' as OpenType,SalesManID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTS <Filter> <SQLGROUPBY>"
                    sqlGraph1 = "Select  SalesMan, Sum(netAmount) as NetAmount  from VWACCOUNTS <Filter> group by SalesMan order  by SalesMan~NetAmount~SalesMan~NetAmount~Accounts Day Book  salesMan Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "Accounts SalesStaff Wise"
                    SqlFormatFields = "GrossAmt,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, True, False, True, True, False, False, False, False, False, False, True,
                                           True, True, False, False, True, False, False, False, False, False, False)

                Case "Bill wise Loyalty Profit Report"
                    ' Newest bills come first, then higher invoice numbers within a date.
                    ' StrGroupBy holds only an ORDER BY, so each source row becomes one grid row.
                    StrGroupBy = " order by InvDate desc ,Invno desc"
                    ' Here is a worked example with SaleValue 1000, SaleWithOutCashDiscValue 950
                    ' and Profit 200. LoyaltyProfitPer = 950 * 100 / 1000 = 95.
                    ' PointCalculationProfit = 200 / 100 * 95 = 190. [25PerwiseLoyalty] is 25
                    ' percent of that, 47.5. A bill with SaleValue 0 makes the division fail. The
                    ' alias starts with a digit, so it needs brackets. Its grid name keeps the
                    ' brackets too, which is why the sum and format lists also write it bracketed.
                    StrFields = "InvDate,Invno,PartyCode , MobileNo, (SaleValue) as NetAmount,CashDiscount ,(SaleWithOutCashDiscValue) as BillAmount, Profit, (SaleWithOutCashDiscValue*100)/(SaleValue) as LoyaltyProfitPer , ((Profit/100 )*((SaleWithOutCashDiscValue*100)/(SaleValue)))  as PointCalculationProfit ,((((Profit/100 )*((SaleWithOutCashDiscValue*100)/(SaleValue))) * 25 ) / 100) as [25PerwiseLoyalty]"
                    ' The view name is bracketed in the template. DISTINCT drops rows that match
                    ' in every selected column.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from [ProfitStatementWithOutCashDisc] <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "NetAmount,CashDiscount,BillAmount,pROFIT,PointCalculationProfit,[25PerwiseLoyalty]"
                    ' Analysis is the report name for every profit, loyalty and movement report.
                    strReportname = "Analysis"
                    strReportKey = "Daily Loyalty Profit"
                    SqlFormatFields = "NetAmount,CashDiscount,BillAmount,Profit,LoyaltyProfitPer,PointCalculationProfit,[25PerwiseLoyalty]"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, True, False, False, False, False, False, False, False,
                           True, True, False, False, False, False, False, False, False, False, False)
                    ' Every profit and loyalty case raises this notice while the selection is
                    ' being set up, before the grid is rebuilt. The fast-moving and high-volume
                    ' reports also read profitstatement but raise no notice.
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "Daily Profit Statement"
                    ' This gives one row per invoice date, newest day first.
                    StrGroupBy = "group by InvDate order by InvDate desc"
                    ' profitPer is profit over purchase value, times 100. With decimal amounts,
                    ' sale 1200 and purchase 1000 give 200 / 1000 * 100 = 20. When purchase value
                    ' sums to 0, the divisor becomes the profit itself, so a profit of 50 shows 50
                    ' / 50 * 100 = 100. If profit is also 0, the divisor is 0 and the server
                    ' reports a divide-by-zero error under default settings.
                    StrFields = "InvDate,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(Profit) as Profit,Sum(profit)/( case when Sum(PurchaseValue)=0 then Sum(profit) else sum(PurchaseValue) end )*100 as profitPer "
                    ' DISTINCT cannot merge anything here. After grouping there is one row per
                    ' InvDate, so every row already differs by date.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,PurchaseValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "Daily Profit Statement"
                    SqlFormatFields = "SaleValue,PurchaseValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, True, False, False, False, False, False, False, False,
                          True, True, False, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "Daily Profit Statement With Tax"
                    StrGroupBy = "group by InvDate order by InvDate desc"
                    ' This has the same shape as the plain daily statement but works on
                    ' ProfitWithTax, aliased Profit, so the sum and format lists and the report
                    ' key are shared.
                    StrFields = "InvDate,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(ProfitWithTax) as Profit,Sum(ProfitWithTax)/( case when Sum(PurchaseValue)=0 then Sum(ProfitWithTax) else sum(PurchaseValue) end )*100 as profitPer"
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,PurchaseValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "Daily Profit Statement"
                    SqlFormatFields = "SaleValue,PurchaseValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, True, False, False, False, False, False, False, False,
                          True, True, False, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "Daily Profit Statement BillWise"
                    ' Grouping by Invid and InvNo as well as the date gives one row per bill.
                    StrGroupBy = "group by InvDate,Invid,InvNo order by InvDate desc ,Invid "
                    ' invid is a shown column here, unlike in the other profit reports. Its grid
                    ' name is invid in lower case, because the entry has no space.
                    StrFields = "InvDate,invid,InvNo,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(Profit) as Profit,Sum(profit)/( case when Sum(PurchaseValue)=0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,PurchaseValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "Daily Profit Statement BillWise"
                    SqlFormatFields = "SaleValue,PurchaseValue,Profit,profitPer"
                    ' By position, InvDate through PurchaseValue take the leading zeros and show
                    ' at 122, and Profit gets 200. profitPer falls on the seventh entry, another
                    ' 0, and also becomes 122.
                    SqlColumnWidth = "0,0,0,0,0,200,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, True, True, True, True, False, False, False, False,
                         True, True, True, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)
                Case "ItemWise Profit Statement"
                    StrGroupBy = "group by ItemCode, ItemName order by ItemName"
                    ' PurchaseValue shows as CostValue in the item, category, manufacturer, agent
                    ' and user statements, and their sum and format lists use CostValue. Items are
                    ' grouped by code and name together.
                    StrFields = "ItemCode,ItemName,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "ItemWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, False, False, True, False, False, False, False, False, False, False,
                              True, True, True, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "CategoryWise Profit Statement"
                    StrGroupBy = "group by tblcategories.category order by tblcategories.category"
                    StrFields = "category,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' The inner join drops profit rows whose categoryID has no category, so this
                    ' statement's totals can differ from the daily statement's for the same range.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement inner join tblcategories on profitstatement.categoryID=tblcategories.categoryID <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "CategoryWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, False, False, False, False, False, False, False, False,
                                         True, True, False, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "ManufactureWise Profit Statement"
                    StrGroupBy = "group by tblmanufacturer.mnfname order by tblmanufacturer.mnfname"
                    StrFields = "mnfname as Manufacturer,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' As with categories, the inner join to tblmanufacturer keeps only the rows
                    ' whose mnfID has a manufacturer row.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement inner join tblmanufacturer on profitstatement.mnfID=tblmanufacturer.mnfID <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "ManufacturerWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, False, True, False, True, False, False, False, False,
                                             True, True, False, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "AgentWise Profit Statement"
                    StrGroupBy = "group by tblAgent.agentName order by tblAgent.agentName"
                    StrFields = "AgentName as Agent,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' Sales with no matching agent row fall out through this inner join, so the
                    ' agent statement's totals can differ from the daily statement's.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement inner join tblAgent on profitstatement.agentID=tblAgent.agentID <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "AgentWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, False, False, False, True, True, True, False, False, False, False,
                                            True, True, True, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. (Sales without ) For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "UserWise Profit Statement"
                    StrGroupBy = "group by tblUsermaster.UserName order by tblUsermaster.UserName"
                    StrFields = "UserName as UserName,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' The join to tblUsermaster keeps only rows whose UserID has a user row.
                    ' UserName is aliased to itself.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement inner join tblUsermaster on profitstatement.UserID=tblUsermaster.UserID <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "UserWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, False, True, True, True, False, False, False, False,
                                                  True, True, True, False, False, False, False, False, False, False, False)
                    mdlMain.NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective", "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.", 5000)

                Case "Fast Moving Item"
                    ' This takes the top 100 rows by summed quantity. High Volume Sales Items
                    ' below is the same query ranked by value. The ORDER BY can use the alias
                    ' because SELECT aliases are visible there.
                    StrGroupBy = "group by  ItemCode,ItemName order by qty desc"
                    StrFields = "ItemCode,ItemName,sum(qty) as Qty,sum(SaleValue) as Value"
                    sqlQuery = "select top 100 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Value"
                    strReportname = "Analysis"
                    strReportKey = "Fast Moving Item"
                    ' Only Value is in the format list. Qty is totalled but not formatted.
                    SqlFormatFields = "Value"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, True, True, True, True, False, False, False, False,
                                        True, True, True, False, False, False, False, False, False, False, False)
                ' This has the same columns, source and TOP 100 as Fast Moving Item, and only the
                ' sort key differs. An item sold in few units at a high value therefore ranks
                ' higher here.
                Case "High Volume Sales Items"
                    StrGroupBy = "group by  ItemCode,ItemName order by Value desc"
                    StrFields = "ItemCode,ItemName,sum(qty) as Qty,sum(SaleValue) as Value"
                    sqlQuery = "select top 100 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Value"
                    strReportname = "Analysis"
                    strReportKey = "High Volume Sales Items"
                    SqlFormatFields = "Value"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, True, False, True, True, True, True, False, False, False, False,
                                        True, True, True, False, False, False, False, False, False, False, False)


                ' The repacking and stock transfer nodes have no Orders branch and use fixed
                ' column lists. strReportname keeps the table name taken before the Select.
                Case "Repacking Day Book"
                    StrFields = "InvNo,InvDate,InvTime,RefNo,TaxMode,GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,RoundOff,BillAmt"
                    StrGroupBy = " order  by InvDate,InvId"
                    ' CCID fills the fourth fixed slot, as in the voucher day books, and
                    ' StrGroupBy supplies an ORDER BY after <Filter>.
                    sqlQuery = "SELECT  'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM   " & mstrDataTableName & " <Filter> <SQLGROUPBY>"
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & "SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select CCName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by CCNAME order  by CCName~BillAmt~CCName~BillAmt~" & mstrDataTableName & " Report CostCenter Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select UserName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by UserName order  by UserName~BillAmt~UserName~BillAmt~" & mstrDataTableName & " Report User Wise"
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,150,150,100,50,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,130,120,100,100"
                    StrDuplicateFields = ""
                    ' The key has the same form as the voucher day book keys and is told apart
                    ' only by the table name.
                    strReportKey = mstrDataTableName & " Day Book"
                    SetFilterVisibility(False, False, False, True, True, False, False, False, False, True, False, False,
                                    True, True, False, False, False, False, False, False, True, False, False)

                Case "Stock Transfer Day Book"
                    StrFields = "CCName,DestCCName,InvNo,InvDate,InvTime,RefNo,MOP,TaxMode,GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,RoundOff,BillAmt"
                    ' Stock transfers show both source and destination cost centres. With cost
                    ' centres off, the "CCNAME" token hides both.
                    StrGroupBy = " order  by InvDate,InvId"

                    sqlQuery = "SELECT  'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM   " & mstrDataTableName & " <Filter> <SQLGROUPBY>"
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & "SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select CCName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by CCNAME order  by CCName~BillAmt~CCName~BillAmt~" & mstrDataTableName & " Report CostCenter Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select UserName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by UserName order  by UserName~BillAmt~UserName~BillAmt~" & mstrDataTableName & " Report User Wise"
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    ' With fifteen entries, CCName, DestCCName, InvNo, InvDate and InvTime take
                    ' the zeros and show at 122, and RefNo gets 100.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,150,150,100,50,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,130,120,100,100"
                    StrDuplicateFields = ""
                    strReportKey = mstrDataTableName & " Day Book"
                    SetFilterVisibility(False, False, False, True, True, False, False, False, False, False, False, False,
                                    True, True, False, False, False, False, False, False, False, False, False)

                Case "Repacking Summary"
                    StrFields = "Date,InvNo,GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,Roundoff,BillAmt"
                    ' The join to vw<table>Filter keeps only summary dates that appear there, and
                    ' DISTINCT folds repeats, as in the accounts summary.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary inner join vw" & mstrDataTableName & "Filter on vw" & mstrDataTableName & "DayBookSummary.Date=vw" & mstrDataTableName & "Filter.InvDate    <Filter>"
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select CCNAME , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by CCNAME order  by CCNAME~BillAmt~CCNAME~BillAmt~" & mstrDataTableName & " Report CCNAME Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select USERNAME , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by USERNAME order  by USERNAME~BillAmt~USERNAME~BillAmt~" & mstrDataTableName & " Report USERNAME Wise"
                    SqlSumFields = "GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,Roundoff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""

                    ' Apart from the fourth and fifth flags, only the fourteenth is on for this
                    ' report.
                    SetFilterVisibility(False, False, False, True, True, False, False, False, False, False, False, False,
                                    False, True, False, False, False, False, False, False, False, False, False)
                Case "Repacking Itemwise"

                    ' Every plain column is grouped, including ItemID, because the fixed columns
                    ' select it.
                    StrGroupBy = "group by ItemCode,ItemName,Manufacturer,Category,PLUNO,PGNAME,ItemID"
                    ' Rate and Taxper are summed rather than grouped, so an item's Rate column
                    ' shows the total of its line rates: two lines at rate 10 show 20.
                    StrFields = "ItemCode,ItemName,Manufacturer,Category,PLUNO,(PGNAME) as ProductGroupName,sum(Qty) as Qty,sum(Rate) as Rate,sum(ItemAmount) as ItemAmount,sum(Taxper) as TaxPer,sum(Taxable) as Taxable,sum(VAT) as VAT,sum(NetAmount) as NetAmount"
                    sqlQuery = "select 'ItemAnalysis' as OpenType ,ItemID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter>  <SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt desc ~NetAmt~ItemName~NetAmt~Fast Moving Item"
                    sqlGraph2 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt Asc ~NetAmt~ItemName~NetAmt~Slow Moving Item"
                    sqlGraph3 = "select distinct taxper,sum(NetAmount) as NetAmt from " & mstrDataTableName & "item <Filter> group by taxper~NetAmt~TaxPer~NetAmt~TaxPercentage Wise " & mstrDataTableName & ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Rate,ItemAmount,ItemDiscount,Taxable,CGST,SGST,IGST,VAT,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Itemwise"
                    SqlFormatFields = "Qty,Rate,ItemAmount,ItemDiscount,TaxPer,Taxable,CGST,SGST,IGST,VAT,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,300,400,200,200,150,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, False, True, True, True, True, True, True, True, False,
                                        False, False, True, True, False, False, False, False, False, False, False, False)

                ' This case repeats the Repacking Itemwise query, lists and widths exactly. Only
                ' the filter flags differ: the 12th, 16th, 17th and 21st are on here.
                Case "Stock Transfer Itemwise"

                    StrGroupBy = "group by ItemCode,ItemName,Manufacturer,Category,PLUNO,PGNAME,ItemID"
                    StrFields = "ItemCode,ItemName,Manufacturer,Category,PLUNO,(PGNAME) as ProductGroupName,sum(Qty) as Qty,sum(Rate) as Rate,sum(ItemAmount) as ItemAmount,sum(Taxper) as TaxPer,sum(Taxable) as Taxable,sum(VAT) as VAT,sum(NetAmount) as NetAmount"
                    sqlQuery = "select 'ItemAnalysis' as OpenType ,ItemID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter>  <SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt desc ~NetAmt~ItemName~NetAmt~Fast Moving Item"
                    sqlGraph2 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt Asc ~NetAmt~ItemName~NetAmt~Slow Moving Item"
                    sqlGraph3 = "select distinct taxper,sum(NetAmount) as NetAmt from " & mstrDataTableName & "item <Filter> group by taxper~NetAmt~TaxPer~NetAmt~TaxPercentage Wise " & mstrDataTableName & ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Rate,ItemAmount,ItemDiscount,Taxable,CGST,SGST,IGST,VAT,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Itemwise"
                    SqlFormatFields = "Qty,Rate,ItemAmount,ItemDiscount,TaxPer,Taxable,CGST,SGST,IGST,VAT,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,300,400,200,200,150,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                    SetFilterVisibility(False, False, False, True, True, True, True, True, True, True, False,
                                    True, False, True, True, True, True, False, False, False, True, False, False)
                Case "Repacking Details"
                    StrFields = "InvDate,InvNo,RefNo,BillTime,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt,TypeofItem,ItemCode,ItemName,HSNCODE,Qty,TaxPer,TaxAmount,CompCessQty,CessPercent,cessAmount,NetAmount"
                    StrGroupBy = " order by InvDate,InvId"
                    ' This reads the same per-item view pattern as the voucher detail reports,
                    ' sorted by date and then invoice ID so that the lines of one bill stay
                    ' together.
                    sqlQuery = "select 'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS>  from vw" & mstrDataTableName & "DayBookDetailGST <Filter> <SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from vw" & mstrDataTableName & "DayBookDetailGST <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODE"
                    ' Only Qty, TaxAmount, cessAmount and NetAmount are totalled, and the format
                    ' list is copied from these four.
                    SqlSumFields = "Qty,TaxAmount,cessAmount,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Detail GST"
                    SqlFormatFields = SqlSumFields
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,130,200,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,100,100,100,100,100,100,100,100"
                    ' These are the bill-level columns that repeat on every item line in this
                    ' per-item view.
                    StrDuplicateFields = "InvDate,InvNo,RefNo,BillTime,MOP,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt"
                    SetFilterVisibility(False, False, False, True, True, True, True, True, True, False, False,
                                        True, False, True, False, False, False, False, False, False, False, False, False)
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                Case "Stock Transfer Details"

                    StrFields = "CCName,DestCCname,InvDate,InvNo,RefNo,BillTime,MOP,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt,ItemCode,ItemName,HSNCODE,Qty,TaxPer,TaxAmount,CompCessQty,CessPercent,cessAmount,NetAmount"
                    StrGroupBy = " order by InvDate,InvId"
                    sqlQuery = "select 'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS>  from vw" & mstrDataTableName & "DayBookDetailGST <Filter> <SQLGROUPBY>"
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from vw" & mstrDataTableName & "DayBookDetailGST <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODE"
                    ' Transfer details total the bill-level amounts as well as the line amounts,
                    ' while Repacking Details totals only four line columns.
                    SqlSumFields = "GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt,Qty,TaxAmount,CompCessQty,cessAmount,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Detail GST"
                    SqlFormatFields = SqlSumFields
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,130,200,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,100,100,100,100,100,100,100,100"
                    ' These are the bill-level columns that repeat on each item line of a
                    ' transfer.
                    StrDuplicateFields = "InvDate,InvNo,RefNo,BillTime,MOP,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt"
                    SetFilterVisibility(False, False, False, True, True, True, True, True, True, True, False,
                                        False, False, True, False, False, False, False, False, False, False, False, False)
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
            End Select
            ' strReportname is empty only when mstrDataTableName was empty and the chosen case did
            ' not assign its own name. Reports that set strReportname themselves still carry on in
            ' that situation.
            If strReportname = "" Then Exit Sub
            Dim strFinalQuery As String = ""
            ' A fresh array is assigned for every grid row, so no two rows share one array.
            Dim strRowValues() As String

            ' The list starts unassigned. VB's & operator treats that as an empty string, so the
            ' first block appended becomes the whole text.
            Dim strHiddenFields As String
            ' Only <SQLFIELDS> is filled here. <Filter>, <SQLGROUPBY> and <BALANCEQRY> remain in
            ' the text.
            strFinalQuery = sqlQuery.Replace("<SQLFIELDS>", StrFields)

            Dim arrFields() As String
            Dim arrWidths() As String
            ' StrFields is split on every comma, with no regard for brackets. Each entry must be
            ' one column or expression with no comma inside it. An entry such as ROUND(x, 2) or
            ' ISNULL(a, 0) would become two broken grid rows. The SQL still receives StrFields
            ' whole through <SQLFIELDS>, so only the grid is affected.
            arrFields = StrFields.Split(",")
            arrWidths = SqlColumnWidth.Split(",")
            ' The tax mode decides which tax columns vanish. Mode 2 hides VAT. Mode 1 hides VAT
            ' together with the GSTIN, GST type, bill type, state, GST and cess columns. Mode 0
            ' hides all of those plus the taxable, non-taxable and tax amount columns. Any other
            ' value adds nothing in these three blocks.
            If mdlMain.DCSApp.IntTaxmodeNONEVATGST = 2 Or mdlMain.DCSApp.IntTaxmodeNONEVATGST = 0 Then
                ' Each block starts and ends with a comma, so joining blocks never fuses two
                ' names. In mode 2 the whole text is just ",VAT,".
                strHiddenFields &= ",VAT,"
            End If
            If mdlMain.DCSApp.IntTaxmodeNONEVATGST = 1 Or mdlMain.DCSApp.IntTaxmodeNONEVATGST = 0 Then
                ' In mode 1 this block is the whole list. In mode 0 all three blocks are appended
                ' in turn, giving 39 non-empty tokens before the feature switches add theirs.
                strHiddenFields &= ",VAT,GSTIN,GSTType,BillType,State,CGST,SGST,IGST,FloodCess,Cess,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,"
            End If

            If mdlMain.DCSApp.IntTaxmodeNONEVATGST = 0 Then
                ' Names repeat across the three blocks and within this one. Matching is
                ' case-insensitive, so a repeat only marks the same rows again.
                strHiddenFields &= ",VAT,GSTIN,GSTType,BillType,State,CGST,SGST,IGST,Taxable,NonTaxable,TaxAmt,FloodCess,Taxable,nonTaxable,ITaxAmount,ICGSTTotal,ISGSTTotal,iIGSTTotal,IfloodCessAmt,CessPercent,icessAmount,IQtyCompCessAmt,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,"
            End If


            ' With cost centres off, "CCNAME" also removes DestCCName from the stock transfer
            ' reports, and "CostCentre" removes the aliased cost centre columns.
            If mdlMain.DCSApp.BlnCostCentre = False Then
                ' This block has no trailing comma, but every later block starts with one, so
                ' CostCentre never fuses with the next token.
                strHiddenFields &= ",CCNAME,CostCentre"
            End If
            ' With agents off, the token "Agent" removes every column containing it, including the
            ' Agent alias of the agent-wise profit statement.
            If mdlMain.DCSApp.blnAgent = False Then
                strHiddenFields &= ",Agent"
            End If

            If mdlMain.DCSApp.Blnarea = False Then
                ' The Area token matches the Area column of the account group report.
                strHiddenFields &= ",Area"
            End If
            ' With customer offers off, "Gift" removes GiftVoucherAmount, and "Point" removes
            ' every point column of the loyalty reports.
            If mdlMain.DCSApp.blnCustomerOffers = False Then
                strHiddenFields &= ",Gift,Point"
            End If

            ' The field grid is rebuilt from scratch for every selection.
            dgvFields.Rows.Clear()
            Dim SqlColl As New sqlControl

            ' Ctr is reused by the hidden-token loop below.
            Dim Ctr As Integer = 0
            Dim lng As Long
            ' UBound gives the last index, so a 48-entry field list runs Ctr from 0 to 47 and adds
            ' one grid row per entry.
            For Ctr = 0 To UBound(arrFields)
                ' Widths are looked up by position in StrFields, not by position in the query.
                ' Entry Ctr reads arrWidths(Ctr) only while Ctr is below the last width index;
                ' after that it gets 111. With a 37-item width list, entries 0 to 35 read widths
                ' and entries 36 and later get 111. Val reads a blank or non-numeric width as 0.
                If Ctr < UBound(arrWidths) Then
                    lng = Val(arrWidths(Ctr))
                Else
                    lng = 111
                End If
                ' A zero width would give an invisible column, so it is raised to 122. The five
                ' leading zeros of every SqlColumnWidth therefore become 122 here.
                If lng = 0 Then lng = 122

                Dim Dspfiel As String
                Dim FLDNAME As String
                ' There are three ways to get the display name. An entry containing " FROM " takes
                ' the last word before FROM as the display name, and its upper-cased text up to
                ' that point as the field. An entry containing any space takes its last
                ' space-separated word: "SUM(Qty) as Qty" shows as QTY, and " SalesMan" (leading
                ' space from the concatenated lists) shows as SALESMAN. Any other entry is used as
                ' it stands. So the alias must always be the last word of an entry.
                If InStr(1, arrFields(Ctr).ToUpper, " FROM ") <> 0 Then
                    Dim AH As String = ""
                    Dim i As Integer
                    ' The second InStr repeats the test of the enclosing If, so i is always set in
                    ' this branch and is at least 1.
                    If InStr(1, arrFields(Ctr).ToUpper, " FROM ") > 0 Then i = InStr(1, arrFields(Ctr).ToUpper, " FROM ")
                    ' Mid up to i keeps the space in front of FROM, and the Trim below drops it.
                    ' For "SELECT MAX(A) AS B FROM T", the field text becomes "SELECT MAX(A) AS B
                    ' " and the display name becomes B.
                    AH = Mid(arrFields(Ctr).ToUpper, 1, i)
                    Dim arrFromWords As String() = Trim(AH).ToUpper.Split(" ")
                    Dspfiel = arrFromWords(UBound(arrFromWords))
                    FLDNAME = AH
                Else
                    If InStr(1, arrFields(Ctr).ToUpper, " ") <> 0 Then

                        Dim arrWords() As String = Trim(arrFields(Ctr)).ToUpper.Split(" ")
                        Dspfiel = arrWords(UBound(arrWords))
                        ' The field text keeps the entry untrimmed, with its leading space and
                        ' original case, as in " SalesMan".
                        FLDNAME = arrFields(Ctr)
                    Else
                        ' A plain entry keeps its own case, so GrossAmt shows as GrossAmt, while
                        ' the two branches above upper-case their display names.
                        Dspfiel = arrFields(Ctr)
                        FLDNAME = arrFields(Ctr)
                    End If
                End If
                ' The array is typed String, so the check flag and the width go in as text, such
                ' as "True" and "122". Any conversion to the cell types is left to the grid
                ' columns.
                strRowValues = New String() {True, Dspfiel.Trim, FLDNAME, lng}
                ' Rows.Add with an array fills the cells in column order, so the grid's first four
                ' columns must hold the check flag, display name, field text and width in that
                ' order.
                dgvFields.Rows.Add(strRowValues)

            Next

            ' The hidden list is built by plain concatenation, so it contains empty pieces.
            ' ",VAT," splits into "", "VAT" and "". The Trim test below skips the empty pieces.
            Dim arrHidden() As String = strHiddenFields.Split(",")
            ' Each token scans every grid row. In tax mode 0 with every feature off there are 45
            ' non-empty tokens, so a 48-row day book takes about 2160 substring tests.
            For Ctr = 0 To UBound(arrHidden)
                If arrHidden(Ctr).Trim <> "" Then
                    ' The inner loop never removes rows, so the Rows.Count read at its start stays
                    ' valid for the whole pass.
                    For gvI As Integer = 0 To dgvFields.Rows.Count - 1
                        ' Rows whose FieldName cell is Nothing are skipped, which keeps ToString
                        ' from being called on Nothing.
                        If dgvFields.Item("FieldName", gvI).Value IsNot Nothing Then
                            ' The match is a case-insensitive substring test, not an exact name
                            ' test. "CGST" hides CGSTTotal, CGSTTaxPer and CGSTTaxAmt. "Taxable"
                            ' also hides NonTaxable and iTaxableAmount. "State" also hides StateID
                            ' and StateCode. "CCNAME" also hides DestCCName. "Point" hides
                            ' DrPoint, CrPoint, TotalPoint and PointCalculationProfit. "Agent"
                            ' hides AgentName, AgentCode and AgentCommAmount. Any new column whose
                            ' text contains one of these tokens disappears under that setting.
                            If InStr(dgvFields.Item("FieldName", gvI).Value.ToString.ToUpper, arrHidden(Ctr).ToUpper) > 0 Then
                                ' Rows are only marked here. Removing them inside this loop would
                                ' shift later rows onto indexes the loop has already passed.
                                dgvFields.Item("View", gvI).Value = True
                                ' View is set to True on the marked row, but the next pass removes
                                ' that row, so the tick does not stay on screen.
                                dgvFields.Item("FieldName", gvI).Value = "DELETE"
                            End If
                        End If
                    Next
                End If
            Next
' This is the second pass of a mark-then-remove scheme. A VB For loop reads its upper bound only
' once. After Rows.Remove, the old Rows.Count would run the index past the end, and the row that
' slid into the removed slot would be skipped. So every removal jumps back here and rescans from
' row 0. The pass ends only when a full sweep finds no row marked "DELETE". With k marked rows
' among n, that is at most about k times n cell reads.
RUN45:
            For gviii As Integer = 0 To dgvFields.Rows.Count - 1
                If dgvFields.Item("FieldName", gviii).Value IsNot Nothing Then


                    ' Removal goes by the exact text DELETE, so a field entry that is literally
                    ' named DELETE would be removed as well.
                    If dgvFields.Item("FieldName", gviii).Value = "DELETE" Then
                        dgvFields.Rows.Remove(dgvFields.Rows.Item(gviii))
                        GoTo RUN45
                    End If
                End If
            Next

            ' This runs once the grid holds its final rows. Cases that pass the same key share
            ' whatever is stored under it. "Stock Qty Report" is used by the current stock value,
            ' stock value, stock qty and opening stock reports. "Daily Profit Statement" is used
            ' by both daily statements.
            GetSetReportSettings(False, strReportKey)
            ' This runs after GetSetReportSettings, so for the two ledger reports its changes are
            ' the last ones applied to the grid.
            If strReportKey = "Ledger" Or strReportKey = "Ledger Details" Then
                CheckAllFields()
            End If
        Catch ex As Exception
            ' Any failure only shows the message. The grid and the report fields stay as far as
            ' they had got.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

#End Region
End Class
