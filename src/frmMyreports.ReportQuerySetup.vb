' Turns the report node chosen in trvReports into a set of form-level strings. These are a SELECT
' carrying <SQLFIELDS>, <Filter> and <SQLGROUPBY> markers, the field list and grouping meant for
' those markers, up to five '~'-separated chart queries, the lists of columns to total and format,
' the column widths, and the report name and key. Control runs once through ReportCalling. It
' resets a few fields and the date-picker visibility, renames the order tables to Orders and
' builds the party and free-quantity fragments, then takes one Select Case branch chosen by exact
' node text. Stock branches first build a database view through a CreateAutoView helper and splice
' its name into every query, so that call has to come before the strings. Most fields are not
' reset, so each branch must assign everything it needs or the previous report's value stays.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Printing = System.Drawing.Printing
Imports System.Net.Mail

Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the form-level report fields for the node chosen in trvReports: the query, its column
    ''' list and grouping, up to five chart queries, the columns to total and format, the column
    ''' widths, the bill-level columns repeated on detail rows, and the report name and key. The
    ''' choice is made from trvReports.SelectedNode.Text, so a node must be selected before this
    ''' runs.
    ''' </summary>
    Private Function ReportCalling(ByVal strTreeName As String)

        ' The Catch block is empty. An exception anywhere below ends the method with no message,
        ' for example one thrown by a stock-view helper or by reading SelectedNode.Text when no
        ' node is selected. Fields assigned before the failure then hold this report's values, and
        ' the rest keep the previous report's.
        Try
            ' strType stays False for every report except the ledger and account-group cases,
            ' which set it True. Resetting it first keeps a previous ledger choice from carrying
            ' over.
            strType = False

            ' Only these two fields are cleared up front. Every other shared field keeps the value
            ' from the previously chosen report unless the matching case assigns it again. A case
            ' that does not set sqlGraph1, SqlColumnWidth or StrDuplicateFields inherits the old
            ' value.
            SqlCumilativeSumFields = ""
            ' Because of this reset, a case that never assigns StrGroupBy, such as the
            ' manufacturer-wise reports, runs with an empty grouping rather than one left over
            ' from an earlier report.
            StrGroupBy = ""
            ' The from/to pickers are shown for every report here, before the Select Case. The
            ' stock and ledger-style cases hide them again further down, so this must stay ahead
            ' of the Select Case.
            LabelDCS1.Visible = True
            dtpFromDate.Visible = True
            ' The to-date label and picker stay visible for the as-at stock reports, which hide
            ' only the from side. Only Current Stock Value Report hides all four date controls.
            LabelDCS2.Visible = True
            dtpToDate.Visible = True
            ' The execution-date pickers appear only for the purchase table. This test runs before
            ' the order rename below, so "PurchaseOrder" does not count as "Purchase" and hides
            ' them.
            If mstrDataTableName = "Purchase" Then
                ' Both branches set all four execution controls together, so the label and picker
                ' at each end of that range are shown or hidden as one.
                lblExecutionFrom.Visible = True
                dtpExecutionFrom.Visible = True
                lblExecutionTo.Visible = True
                dtpExecutionTo.Visible = True
            Else
                lblExecutionFrom.Visible = False
                dtpExecutionFrom.Visible = False
                lblExecutionTo.Visible = False
                dtpExecutionTo.Visible = False
            End If
            ' Both order tables are read from the one Orders source. The rename writes back into
            ' mstrDataTableName itself, so it stays "Orders" for later calls until something else
            ' sets the field again.
            If mstrDataTableName = "SalesOrder" Or mstrDataTableName = "PurchaseOrder" Then
                ' From here on, every "Orders" test below is true for both sales and purchase
                ' orders. strReportname, set just after, becomes "Orders" for either of them.
                mstrDataTableName = "Orders"
            End If

            ' The display name defaults to the table name. Several cases overwrite it, for example
            ' with "Held Bill", "Accounts" or "Analysis".
            strReportname = mstrDataTableName
            ' strParty ends up either empty or as a comma-terminated list of party, address and
            ' delivery columns. It is spliced into the day book, detail and held-bill field lists.
            Dim strParty As String

            ' strFree is spliced into the detail field list and the detail total list, just after
            ' the quantity column.
            Dim strFree As String
            ' Physical stock reports carry the entered and counted quantities instead of Free, and
            ' have no party columns. Both strings end with a comma so they can be dropped in front
            ' of the next column name without adding one. With strParty empty, "VchType, " & "" &
            ' " SALESMAN" gives "VchType,  SALESMAN", which is still a valid column list.
            If InStr(1, trvReports.SelectedNode.Text, "Physical") > 0 Then
                ' InStr returns the 1-based position of the text, or 0 when the text is absent.
                ' Any node containing Physical anywhere takes this branch: "Physical Stock Detail"
                ' returns 1.
                strFree = "EnteredQty , StockQty,"
                strParty = ""
            Else
                ' The long party list is built for every non-physical report, but only the cases
                ' that splice strParty in use it. The other cases ignore it.
                strParty = "Party,partyCode,PartyAddress,MobileNo,MOP,PartyGSTIN,TAXNO,BillType,StateCode,UserNarration,DeliveryDetails,DespatchDetails,TermsOfDelivery,OrderDetails,DeliveryNoteDetails,AgentName,AgentCode,GSTType,State,Email,"
                strFree = "Free,"
            End If
            ' ReportTreeName is written before the Select Case, so it holds the node text even
            ' when no case matches.
            ReportTreeName = trvReports.SelectedNode.Text
            ' Cases match the node text exactly, including spacing. Text that matches no case
            ' leaves every field from the previous report in place, apart from the ones reset
            ' above.
            Select Case trvReports.SelectedNode.Text

                ' One row per bill, read straight from the header table named by
                ' mstrDataTableName.
                Case "Sales Day Book", "Purchase Day Book", "Sales Return Day Book", "Purchase Return Day Book",
                     "Delivery Note Day Book", "Physical Stock Day Book", "Receipt Note Day Book", "Sales Order Day Book", "Purchase Order Day Book"
                    ' The Orders branch lists the party columns itself rather than through
                    ' strParty. It also adds Orderstatus to both the columns and the ordering.
                    If mstrDataTableName = "Orders" Then
                        ' strFields here and StrFields elsewhere name one field, since Visual
                        ' Basic identifiers are not case sensitive. On the Orders branch,
                        ' Orderstatus closes the list, and the ORDER BY below uses it as its last
                        ' key.
                        strFields = "InvNo,InvDate,InvTime,CCName,RefNo,VchType,Party,partyCode,PartyAddress,MobileNo,MOP,PartyGSTIN,TAXNO,BillType,StateCode,UserNarration,DeliveryDetails,DespatchDetails,TermsOfDelivery,OrderDetails,DeliveryNoteDetails,SalesMan,AgentName,AgentCode,GSTType,TaxMode,State,Email,GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt,Orderstatus"
                        ' StrGroupBy holds only an ORDER BY in the day book cases. The leading
                        ' space matters because the query places <SQLGROUPBY> right after <Filter>
                        ' with no gap.
                        StrGroupBy = " order by InvDate,VchTYpeID,CCID,SortNUmber,Orderstatus"
                    Else
                        ' With strParty filled, the list reads "VchType,
                        ' Party,partyCode,...,Email, SALESMAN , TaxMode,...". The physical stock
                        ' day book gets the short form with no party columns between VchType and
                        ' SALESMAN.
                        strFields = "InvNo,InvDate,InvTime,CCName,RefNo,VchType, " & strParty & " SALESMAN , TaxMode,GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt"
                        ' Bills sort by date, then voucher type, then cost centre, then
                        ' SortNUmber. Bills of one type and centre on the same day therefore
                        ' appear in SortNUmber order.
                        StrGroupBy = " order by InvDate,VchTYpeID,CCID,SortNUmber"
                    End If
                    ' Every report query begins with the same five lead columns: an open-type
                    ' string, an id, a voucher type, a further id and a constant. The five leading
                    ' zeros in each SqlColumnWidth line up with these, so the visible widths start
                    ' at the sixth entry. <SQLFIELDS>, <Filter> and <SQLGROUPBY> are markers left
                    ' in the text; this method does not replace them.
                    sqlQuery = "SELECT      'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    ' Each chart string is a SQL query followed by four parts separated by '~',
                    ' the last being the chart title. No chart query may therefore contain a '~'
                    ' of its own. The third part here is the table name plus "Man", giving
                    ' "SalesMan" for Sales and "OrdersMan" for order reports.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & mstrDataTableName & "Man~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    ' sqlGraph1 is never assigned in this case, so the first chart slot keeps
                    ' whatever an earlier report left there. sqlGraph3 has the same shape as
                    ' sqlGraph2, with AgentCode as both the grouped column and the third part. For
                    ' Sales its title reads "Sales Report Agent Code Wise".
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    ' Mode-of-payment chart for the header table. For Sales the title reads "Sales
                    ' Report MOP Wise".
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    ' The third part is spelled gstTYPE; it differs from the grouped column
                    ' gstType only in letter case.
                    sqlGraph5 = "Select gstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstTYPE~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' Every name here is also a result column in both day book field lists, from
                    ' GrossAmt through BillAmt. Bill-level text columns such as Party and RefNo
                    ' are not totalled.
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt"
                    ' The format list holds the same twenty columns as the total list, so each
                    ' totalled amount is also formatted.
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,DiscPer,Discount,NonTaxable,Taxable,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,CashDiscount,OtherExpense,NetAmount,RoundOff,BillAmt"
                    ' After the five zeros for the lead columns, widths are taken in field order,
                    ' starting with InvNo.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,150,150,100,50,100,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,100,100,100,130,120,100,100,100"
                    ' An empty list here means no columns are marked as bill-level repeats. The
                    ' day book has one row per bill, so nothing repeats.
                    StrDuplicateFields = ""
                    ' For Sales the key is "Sales Day Book". Sales and purchase orders both give
                    ' "Orders Day Book" because of the earlier rename.
                    strReportKey = mstrDataTableName & " Day Book"

                ' Sales and returns per date, read from vw<table>SalesAndReturn.
                Case "Sales And Return"
                    ' NetAmount is sales less returns for the date: BillAmount 5000 and
                    ' ReturnAmount 300 give 4700.
                    StrFields = "SalesDate as InvDate,sum(SalesCount) as SalesCount,sum(ReturnCount) as ReturnCount,sum(BillAmount) as SalesValue,sum(ReturnAmount) as ReturnValue,sum(BillAmount-ReturnAmount) as NetAmount "
                    ' The date range comes straight from the two pickers as dd-MMM-yyyy text
                    ' instead of through <Filter>. MMM gives a month abbreviation from the current
                    ' culture, which the server must be able to read. The query carries its own
                    ' GROUP BY and ORDER BY and has no <SQLGROUPBY> marker, so StrGroupBy set
                    ' below is not part of this text.
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "SalesAndReturn Where SalesDate Between '" & Format(dtpFromDate.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpToDate.Value, "dd-MMM-yyyy") & "' Group by SalesDate Order By SalesDate "
                    ' All four chart strings in this case are the same date-wise total from the
                    ' header table. For Sales the title reads "Sales Report Sales Date Wise".
                    ' sqlGraph1 is not assigned here.
                    sqlGraph2 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    sqlGraph3 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    sqlGraph4 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"
                    sqlGraph5 = "Select SalesDate , Sum(Sales) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesDate order  by SalesDate~BillAmt~Date~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Date Wise"

                    ' These five names are the aliases given in StrFields, such as SalesValue and
                    ' NetAmount, not the view's own column names.
                    SqlSumFields = "SalesCount,ReturnCount,SalesValue,ReturnValue,NetAmount"
                    StrGroupBy = " Group BY SalesDate order by SalesDate "
                    ' The key is the table name followed by the node text, for example "Sales
                    ' Sales And Return".
                    strReportKey = mstrDataTableName & " Sales And Return"
                    SqlFormatFields = "SalesCount,ReturnCount,Sales,Return,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100"
                    ' No bill-level repeat columns: each row is one date's total.
                    StrDuplicateFields = ""
                ' For orders this reads vwOrdersDayBookSummary. Orderstatus is added only on the
                ' Orders branch.
                Case "Sales Order Summary", "Purchase Order Summary"
                    ' The order rename has already run, so both order summary nodes take the
                    ' Orders branch.
                    If mstrDataTableName = "Orders" Then
                        ' Orderstatus is appended last, so the Orders list keeps the same leading
                        ' columns as the plain list.
                        StrFields = "Date,InvNo,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt,Orderstatus"
                    Else
                        StrFields = "Date,InvNo,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    End If
                    ' This query has neither a <Filter> nor a <SQLGROUPBY> marker. Its rows come
                    ' from the summary view as it stands.
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary "
                    ' The charts group the header table by a bill-level column and carry a
                    ' <Filter> marker, although the grid query reads the summary view with no
                    ' filter marker.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' The total names follow the summary view's columns, such as ItemDiscount and
                    ' CGST. The header table used by the day book names these ItemDiscountTotal
                    ' and CGSTTotal.
                    SqlSumFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    ' All three summary cases share the "<table> Day Book Summary" key, for
                    ' example "Sales Day Book Summary".
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    ' Five zeros for the lead columns, then a width of 100 for every summary
                    ' column.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                ' Same layout as the order summary. The Orders test can still match here, because
                ' mstrDataTableName keeps "Orders" from an earlier call.
                Case "Sales Summary", "Sales Return Summary", "Delivery Note Summary", "Receipt Note Summary"
                    If mstrDataTableName = "Orders" Then
                        StrFields = "Date,InvNo,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt,Orderstatus"
                    Else
                        StrFields = "Date,InvNo,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    End If
                    ' For Sales this reads vwSalesDayBookSummary as a whole, because no marker
                    ' exists to narrow it.
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary "
                    ' Same four header-table charts as the order summary: salesman, agent code,
                    ' mode of payment and GST type.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' Like the order summary, this total list names the summary view's columns
                    ' rather than the header table's.
                    SqlSumFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CessAmountTot,QtyCompCessAmount,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                ' These three summaries leave out InvNo and the two cess totals that the sales
                ' summaries carry. Their sum and format lists are shorter to match.
                Case "Purchase Return Summary", "Purchase Summary", "Physical Stock Summary"
                    ' Without InvNo, each row carries only the Date and the summed amounts the
                    ' view provides.
                    StrFields = "Date,GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    sqlQuery = "select   distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary "
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' With InvNo and the two cess totals left out, the total list has fourteen
                    ' columns: GrossAmt through FloodCessTot, then CashDiscount, OtherExpense,
                    ' RoundOff and BillAmt.
                    SqlSumFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,ItemDiscount,Discount,Taxable,NonTaxable,TaxAmt,CGST,SGST,IGST,FloodCessTot,CashDiscount,OtherExpense,Roundoff,BillAmt"
                    ' Five zeros for the lead columns, then 100 for each summary column.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                ' Item-wise reports read the line table <table>item, for example "Salesitem".
                ' Totals are per item, batch, rate and tax rate.
                Case "Sales Item Wise", "Purchase Item Wise", "Sales Return Item Wise", "Purchase Return Item Wise",
                     "Delivery Note Item Wise", "Physical Stock Item Wise", "Receipt Note Item Wise", "Sales Order Item Wise",
                     "Purchase Order Item Wise"
                    ' On the Orders branch every order node uses one grouping. The Mid tests below
                    ' run only for the other tables.
                    If mstrDataTableName = "Orders" Then
                        ' Every column in StrFields that is not inside SUM must also appear in
                        ' StrGroupBy, or SQL Server rejects the query. ItemID is grouped even
                        ' though it is not in StrFields, because the query selects it as the
                        ' second lead column.
                        StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique, Rate, TaxPer,OrderStatus"
                        ' Orderstatus is both selected and grouped. An item with lines in two
                        ' statuses therefore gives two rows, with its quantity split between them.
                        StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,SUM(Qty) as Qty,SUM(Free) as Free,Rate,TaxPer,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT,Orderstatus"
                    Else
                        ' Mid with length 15 on "Sales Item Wise", itself 15 characters long,
                        ' makes this an exact match for that one node. "Sales Return Item Wise"
                        ' and "Sales Order Item Wise" fall to the last branch. Because the sales
                        ' branch shows BatchCode and MRP, both are added to the grouping as well.
                        If Mid(trvReports.SelectedNode.Text, 1, 15) = "Sales Item Wise" Then
                            ' With BatchCode and mrp grouped, two batches of one item at different
                            ' MRPs give two rows rather than one.
                            StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique,BatchCode,  Rate, TaxPer, mrp "
                            ' BatchCode and MRP sit beside BatchUnique and Rate in sales rows
                            ' only. SUM covers each quantity and amount column.
                            StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,BatchCode,SUM(Qty) as Qty,SUM(Free) as Free,Rate,MRP,TaxPer,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        ElseIf Mid(trvReports.SelectedNode.Text, 1, 18) = "Purchase Item Wise" Then
                            ' The 18-character prefix again equals the whole node text. Purchase
                            ' shows the selling rate, MRP and CrateTaxInclusive, so each is
                            ' grouped too.
                            StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique, Rate,Srate, TaxPer, mrp, CrateTaxInclusive "
                            ' Srate and CrateTaxInclusive appear between Rate and TaxPer in
                            ' purchase rows only.
                            StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,SUM(Qty) as Qty,SUM(Free) as Free,Rate,Srate,Mrp,TaxPer,CrateTaxInclusive,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        Else
                            ' This fallback grouping covers every other item node, including
                            ' returns, notes and physical stock. Each distinct Rate or TaxPer for
                            ' an item still gives its own row.
                            StrGroupBy = "group by ItemCode, ItemName, HSNCode,Manufacturer, Category, PLUNo, PGName, ItemID, BatchUnique, Rate, TaxPer"
                            ' The fallback list shows no BatchCode, MRP or Srate, which keeps it
                            ' consistent with the fallback grouping above.
                            StrFields = "ItemCode,ItemName,HSNCode,Manufacturer,Category,PLUNo,PGName AS ProductGroupName,BatchUnique,SUM(Qty) as Qty,SUM(Free) as Free,Rate,TaxPer,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        End If
                    End If
                    ' ItemID is the second lead column here. The grouping comes from StrGroupBy
                    ' through the <SQLGROUPBY> marker.
                    sqlQuery = "select 'ItemAnalysis' as OpenType ,ItemID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter><SQLGROUPBY>"
                    ' The first chart takes the top 10 by summed line net amount in descending
                    ' order; the second takes the same figure ascending, giving the ten lowest.
                    sqlGraph1 = "Select top 10 ItemName , Sum(inetAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt desc ~NetAmt~ItemName~NetAmt~Fast Moving Item"
                    sqlGraph2 = "Select top 10 ItemName , Sum(inetAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt Asc ~NetAmt~ItemName~NetAmt~Slow Moving Item"
                    ' The trailing & "" adds nothing, so for Sales the title reads "TaxPercentage
                    ' Wise Sales". Each distinct tax rate gives one entry.
                    sqlGraph3 = "select distinct taxper,sum(iNetAmount) as NetAmt from " & mstrDataTableName & "item <Filter> group by taxper~NetAmt~TaxPer~NetAmt~TaxPercentage Wise " & mstrDataTableName & ""
                    ' Item reports set only three charts. Slots four and five are cleared so that
                    ' a previous day book's charts do not carry over.
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' NETAMOUNT matches the alias of SUM(INetAmount), and iTaxableAmount the alias
                    ' of SUM(ITaxableAmount). Totals follow the aliased result names, not the
                    ' line-table columns.
                    SqlSumFields =
                        "Qty,Free,Rate,TaxPer,GrossAmount,ItemAmount,ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"

                    ' For Sales the key is "Sales Day Book Itemwise". The repacking and stock
                    ' transfer item cases build the same pattern for their own tables.
                    strReportKey = mstrDataTableName & " Day Book Itemwise"
                    SqlFormatFields =
                        "Qty,Free,Rate,TaxPer,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"

                    ' The first two visible widths, 300 and 400, go to the item code and item name
                    ' columns.
                    SqlColumnWidth =
                        "0,0,0,0,0,300,400,200,200,150,200,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    ' Item rows are already aggregates, so no bill-level columns repeat.
                    StrDuplicateFields = ""

                ' Category-wise totals from the line table, one row per category.
                Case "Sales Category Wise", "Purchase Category Wise", "Sales Return Category Wise", "Purchase Return Category Wise",
                     "Delivery Note Category Wise", "Physical Stock Category Wise", "Receipt Note Category Wise", "Sales Order Category Wise",
                      "Purchase Order Category Wise"
                    If mstrDataTableName = "Orders" Then
                        ' On the Orders branch Orderstatus is both shown and grouped, so each
                        ' category can give one row per status.
                        StrFields = "Category,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT,Orderstatus"
                        ' The category id is grouped beside the name, so two categories that share
                        ' a name still give two rows.
                        StrGroupBy = "group by category,CategoryID,Orderstatus"
                    Else
                        ' The same summed quantity and amount columns as the Orders branch,
                        ' without Orderstatus.
                        StrFields = "Category,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                        ' Grouping by CategoryID as well as the name keeps same-named categories
                        ' apart.
                        StrGroupBy = "group by category,CategoryID"
                    End If
                    ' Unlike the other item reports, StrGroupBy is joined directly into this query
                    ' instead of being left as a <SQLGROUPBY> marker. The assignment above must
                    ' therefore come before this line; moved below, the query would be built with
                    ' the previous report's grouping. CategoryID is the second lead column, which
                    ' is why it is grouped.
                    sqlQuery = "select 'ItemDetail" & mstrDataTableName & "' as OpenType,CategoryID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item <Filter> " & StrGroupBy
                    ' The first chart lists every category in name order. The next two take the
                    ' ten largest and the ten smallest by summed NetAmount.
                    sqlGraph1 = "Select Category , Sum(NetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by Category order  by Category~NetAmount~Category~NetAmount~" & mstrDataTableName & " Report Category Wise"
                    sqlGraph2 = "Select top 10 Category , Sum(NetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by Category order  by NetAmount desc~NetAmount~Category~NetAmount~Fast Moving Category"
                    sqlGraph3 = "Select top 10 Category , Sum(NetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by Category order  by NetAmount Asc~NetAmount~Category~NetAmount~Slow Moving Category"
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Every name here is an alias from the field list, such as NETAMOUNT and
                    ' iTaxableAmount.
                    SqlSumFields = "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    ' This key is spelled "DayBook CategoryWise", without the space between Day
                    ' and Book that the other day book keys carry.
                    strReportKey = mstrDataTableName & " DayBook CategoryWise"
                    SqlFormatFields =
                        "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    ' The category column takes 200, and each summed column after it takes 100.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""


                ' Manufacturer-wise totals from the line table.
                Case "Sales Manufacturer Wise", "Purchase Manufacturer Wise", "Sales Return Manufacturer Wise",
                     "Purchase Return Manufacturer Wise", "Delivery Note Manufacturer Wise", "Physical Stock Manufacturer Wise",
                     "Receipt Note Manufacturer Wise", "Sales Order Manufacturer Wise", "Purchase Order Manufacturer Wise"
                    If mstrDataTableName = "Orders" Then
                        ' On the Orders branch, Orderstatus is appended to the manufacturer
                        ' columns, as in the category case.
                        StrFields = "Manufacturer,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT,Orderstatus"

                    Else
                        ' Plain manufacturer list with no Orderstatus column.
                        StrFields = "Manufacturer,SUM(Qty) as Qty,SUM(Free) as Free,SUM(GrossAmount) as GrossAmount,SUM(ItemAmount) as ItemAmount,SUM(ItemDiscount) as ItemDiscount,Sum(IBillDiscount) as IBillDiscount,SUM(iRateDiscount) as iRateDiscount,SUM(InonTaxableAmount) as InonTaxableAmount,SUM(ITaxableAmount) as iTaxableAmount,SUM(CGSTTaxAmt) as CGSTTaxAmt,SUM(SGSTTaxAmt) as SGSTTaxAmt,SUM(IGSTTaxAmt) as IGSTTaxAmt,SUM(IcessAmt) as IcessAmt,SUM(IQtyCompCessAmt) as IQtyCompCessAmt,SUM(iFloodCessAmt) as iFloodCessAmt,SUM(INetAmount) as NETAMOUNT"
                    End If
                    ' The grouping here is literal text, not StrGroupBy. This case never assigns
                    ' StrGroupBy, so that field keeps its earlier value. mnfID is the second lead
                    ' column and is grouped for that reason.
                    sqlQuery = "select 'ItemDetail" & mstrDataTableName & "' as OpenType,mnfID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item <Filter> group by Manufacturer,mnfID,Orderstatus"
                    ' The manufacturer charts sum inetAmount from the line table, as the item-wise
                    ' charts do.
                    sqlGraph1 = "Select  Manufacturer, Sum(inetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by manufacturer order  by Manufacturer~NetAmount~Manufacturer~NetAmount~" & mstrDataTableName & " Report ManufactureWise"
                    sqlGraph2 = "Select top 10 manufacturer, Sum(inetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by manufacturer order  by NetAmount desc~NetAmount~Manufacturer~NetAmount~Fast Moving Manufacturer"
                    sqlGraph3 = "Select  top 10 manufacturer, Sum(inetAmount) as NetAmount  from " & mstrDataTableName & "item <Filter> group by manufacturer order  by netamount asc~NetAmount~Manufacturer~NetAmount~Slow Moving Manufacturer"
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                    ' Same aliased total list as the category case.
                    SqlSumFields = "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    ' For Sales the key is "Sales Day Book ManufactureWise".
                    strReportKey = mstrDataTableName & " Day Book ManufactureWise"
                    SqlFormatFields =
                        "Qty,Free,GrossAmount,ItemAmount, ItemDiscount,IBillDiscount,iRateDiscount,InonTaxableAmount,iTaxableAmount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,NETAMOUNT"
                    ' Manufacturer reports use the same widths as the category reports.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                ' Detail reports give one row per bill line from vw<table>DayBookDetailGST.
                ' StrGroupBy holds only an ORDER BY here despite its name.
                Case "Sales Detail", "Purchase Detail", "Sales Return Detail", "Purchase Return Detail",
                     "Delivery Note Detail", "Physical Stock Detail", "Receipt Note Detail", "Sales Order Detail", "Purchase Order Detail"
                    If mstrDataTableName = "Orders" Then
                        ' Order detail rows sort by date, then bill id, then status, so every line
                        ' of one order stays together.
                        StrGroupBy = " order by InvDate,Invid,OrderStatus"

                        ' The Orders detail list spells out the party columns itself. It includes
                        ' LedgerName, LedgerCode and StateID, which strParty does not supply to
                        ' the other detail lists.
                        StrFields = "InvNo,InvDate,BillTime,VchType,CCName,TaxMode,LedgerName,LedgerCode,partyCode,Party,LedgerNameUnicode,LedgerAliasNameUnicode,MobileNo,PartyAddress,Email,MOP,RefNo,PartyGSTIN,GSTType,BillType,StateID,StateCode,State,UserNarration,CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique,Expiry,Qty,Free,TaxPer,TaxAmount,Rate,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount,Orderstatus"
                    Else
                        ' "Sales Detail" is exactly 12 characters long, so only that node takes
                        ' this branch. It adds batchcode, Unit and MRP to the line columns.
                        If Mid(trvReports.SelectedNode.Text, 1, 12) = "Sales Detail" Then
                            ' Sorting by Invid after InvDate keeps every line of one bill together
                            ' within a date.
                            StrGroupBy = " order by InvDate,Invid"

                            ' strParty ends in a comma and sits after "TaxMode, ". strFree also
                            ' ends in a comma and sits before TaxPer.
                            StrFields = "InvNo,InvDate,BillTime,VchType,CCName,REFNO ,TaxMode, " & strParty & " CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique, batchcode , Expiry,Qty,Unit, " & strFree & " TaxPer,TaxAmount,Rate, MRP, GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount"

                        ElseIf Mid(trvReports.SelectedNode.Text, 1, 15) = "Purchase Detail" Then
                            ' Purchase detail uses the same date-then-bill ordering as sales
                            ' detail.
                            StrGroupBy = " order by InvDate,Invid"

                            ' Purchase detail adds Srate, MRP and CrateTaxInclusive after Rate. It
                            ' has no batchcode or Unit, which only the sales detail carries.
                            StrFields = "InvNo,InvDate,BillTime,VchType,CCName,REFNO ,TaxMode, " & strParty & " CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique,Expiry,Qty, " & strFree & " TaxPer,TaxAmount,Rate,Srate, MRP ,CrateTaxInclusive,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount"
                        Else
                            ' Every remaining detail node, including returns and delivery and
                            ' receipt notes, uses this ordering.
                            StrGroupBy = " order by InvDate,Invid"

                            ' Physical stock detail lands here. strFree puts "EnteredQty ,
                            ' StockQty," before TaxPer, and strParty adds nothing.
                            StrFields = "InvNo,InvDate,BillTime,VchType,CCName,REFNO ,TaxMode, " & strParty & " CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery,HSNCODE,ProductType,ItemName,ItemCode,Category,Manufacturer,Description,Rack,Notes,ItemNameUniCode,ItemCodeUniCode,UPC,BatchUnique,Expiry,Qty, " & strFree & " TaxPer,TaxAmount,Rate,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,ItemDiscountPer,iRateDiscPer,iRateDiscount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt,IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,INetAmount"
                        End If
                    End If
                    ' Unlike the day book, the fourth lead column here is a constant 0 rather than
                    ' CCID.
                    sqlQuery = "select 'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookDetailGST <Filter><SQLGROUPBY>"
                    ' The HSN chart is the only chart set for detail reports; slots two to five
                    ' are cleared below.
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from vw" & mstrDataTableName & "DayBookDetailGST <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODE"
                    ' strFree already ends in a comma, so it joins "qty," to "TaxAmount" without
                    ' another separator. For sales the list reads
                    ' "...BillAmt,qty,Free,TaxAmount,...".
                    SqlSumFields =
                        "CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,GrossAmt,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,RoundOff,NetAmount,BillAmt,qty," & strFree &
                        "TaxAmount,GrossAmount,InonTaxableAmount,ITaxableAmount,IBillDiscount,ItemDiscount,iRateDiscount,CGSTTaxAmt,SGSTTaxAmt,IGSTTaxAmt,IcessAmt,IQtyCompCessAmt,iFloodCessAmt,INetAmount"
                    ' For Sales the key is "Sales Day Book Detail GST".
                    strReportKey = mstrDataTableName & " Day Book Detail GST"
                    ' Strings are immutable, so this takes the list as it stands now. A later
                    ' change to SqlSumFields inside this case would not reach SqlFormatFields.
                    SqlFormatFields = SqlSumFields
                    ' After the five zeros, one width per detail column in field order. The wider
                    ' entries, 200 and 300, fall on text columns such as names.
                    SqlColumnWidth =
                        "0,0,0,0,0,100,100,100,200,130,90,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    ' Bill-level columns. In this layout they repeat on every line row of the same
                    ' bill.
                    StrDuplicateFields =
                        "InvNo,InvDate,BillTime,VchType,CCName,AgentName, AgentCode,TaxMode,TaxNo, LedgerName,LedgerCode,partyCode,Party,LedgerNameUnicode,LedgerAliasNameUnicode,MobileNo,PartyAddress,Email,MOP,RefNo,PartyGSTIN,GSTType,BillType,StateID,StateCode,State,UserNarration,CGSTTotal,SGSTTotal,IGSTTotal,AgentCommAmount,FloodCessTot,CessAmountTot,QtyCompCessAmount,ExtraCharges,GiftVoucherAmount,DeliveryNoteDetails,OrderDetails,GrossAmt,DiscPer,Discount,CashDiscount,ItemDiscountTotal,Taxable,NonTaxable,OtherExpense,TaxAmt,EffectiveDate,RoundOff,NetAmount,BillAmt,DeliveryDetails,DespatchDetails,TermsOfDelivery"
                    ' Only the HSN chart applies to detail rows, so chart slots two to five are
                    ' emptied.
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                ' One row per HSN code, unit and set of tax rates.
                Case "HSNCODE Wise TaxSplit"
                    ' Besides HSNCODE and UNIT, the grouping carries HSNID and TaxClassID, which
                    ' are the second and third lead columns. It also carries every rate column
                    ' that is shown unsummed. The ORDER BY is part of the same string.
                    StrGroupBy =
                        "GROUP BY HSNCODE, HSNID,UNIT ,TaxClassID, CGSTTaxPer, SGSTTaxPer, IGSTTaxPer, iFloodCessPer, IcessPercent, " &
                        " TaxPer ORDER BY HSNCODE , UNIT"

                    ' Rate columns such as TaxPer and CGSTTaxPer are shown unsummed and are also
                    ' in the grouping. Each combination of rates for one HSN code and unit
                    ' therefore gives its own row.
                    StrFields =
                        "HSNCODE, UNIT ,  SUM(Qty) AS Qty, SUM(Free) AS Free, SUM(GrossAmount) AS GrossAmount, SUM(ItemAmount) AS ItemAmount," &
                        "SUM(ItemDiscount) AS ItemDiscount, SUM(iBillDiscount) AS IBillDiscount, SUM(iRateDiscount) AS iRateDiscount, TaxPer, " &
                        "SUM(InonTaxableAmount) AS InonTaxableAmount, SUM(ITaxableAmount) AS iTaxableAmount, sum(TaxAmount) as TaxAmount, CGSTTaxPer, SUM(CGSTTaxAmt) AS CGSTTaxAmt, SGSTTaxPer," &
                        " SUM(SGSTTaxAmt) AS SGSTTaxAmt, SUM(IGSTTaxAmt) AS IGSTTaxAmt, IGSTTaxPer, IcessPercent, SUM(IcessAmt) AS IcessAmt," &
                        " SUM(IQtyCompCessAmt) AS IQtyCompCessAmt, iFloodCessPer, SUM(iFloodCessAmt) AS iFloodCessAmt, SUM(iNetAmount)" &
                        " AS NETAMOUNT"

                    ' HSNID and TaxClassID take the second and third lead positions that other
                    ' reports fill with an id and a voucher type.
                    sqlQuery = "select 'ItemDetail" & mstrDataTableName & "' as OpenType,HSNID,TaxClassID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter><SQLGROUPBY>"
                    ' Both HSN charts sum netAmount from the line table. The first lists HSN codes
                    ' and the second lists tax rates.
                    sqlGraph1 = "Select top 10 hsncode, Sum(netAmount) as BillAmt  from " & mstrDataTableName & "item <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODEWise TaxSplit"
                    sqlGraph2 = "select distinct taxper,sum(netAmount) as BillAmt from " & mstrDataTableName & "item <Filter> group by taxper~BillAmt~TaxPer~BillAmt~" & mstrDataTableName & " Report TaxPercentageWise TaxSplit"

                    ' The percentage columns are in the total list as well, so their column totals
                    ' add the rates of all rows.
                    SqlSumFields =
                        "Qty,Free,GrossAmount,ItemAmount,ItemDiscount,IBillDiscount,iRateDiscount,TaxPer,InonTaxableAmount,iTaxableAmount,TaxAmount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxAmt,IGSTTaxPer, IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,NETAMOUNT"
                    ' The key is the line-table name plus " item", for example "Sales item".
                    strReportKey = mstrDataTableName & " item"
                    SqlFormatFields =
                        "Qty,Free,GrossAmount,ItemAmount,ItemDiscount,IBillDiscount,iRateDiscount,TaxPer,InonTaxableAmount,iTaxableAmount,TaxAmount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxAmt,IGSTTaxPer, IcessPercent,IcessAmt,IQtyCompCessAmt,iFloodCessPer,iFloodCessAmt,NETAMOUNT"
                    ' Widths follow the field order, starting from HSNCODE at 200.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    ' This case never assigns StrDuplicateFields, so the previous report's list
                    ' stays in place.
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                ' Mode-of-payment totals from the header table.
                Case "Sales MOP Wise", "Purchase MOP Wise", "Sales Return MOP Wise", "Purchase Return MOP Wise", "Delivery Note MOP Wise", "Physical Stock MOP Wise", "Receipt Note MOP Wise", "Sales Order MOP Wise", "Purchase Order MOP Wise"
                    ' On the Orders branch, MOP rows are split further by Orderstatus.
                    If mstrDataTableName = "Orders" Then
                        StrGroupBy = "group by MOP,Orderstatus"
                        ' Aggregates are renamed, for example SUM(ItemDiscountTotal) as
                        ' ItemDiscount and SUM(Taxable) as TaxableAmount. The total and format
                        ' lists below use these aliases.
                        StrFields = "MOP, SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        ' One row per mode of payment.
                        StrGroupBy = "group by MOP"
                        StrFields = "MOP, SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If

                    ' The query appends "order by MOP" after <SQLGROUPBY>, so StrGroupBy for this
                    ' case must hold only a GROUP BY. An ORDER BY inside it would produce two
                    ' ORDER BY clauses. The lead id columns are constant zeros, so grouping by MOP
                    ' alone is enough.
                    sqlQuery = "select  distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY> order by MOP"
                    ' Single chart of summed net amount per mode of payment. For Sales the title
                    ' reads "Sales Day Book  Mode Of Payment Wise".
                    sqlGraph1 = "Select  mop, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by mop order  by mop~NetAmount~mop~NetAmount~" & mstrDataTableName & " Day Book  Mode Of Payment Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                    ' The total list names the aliases, so it has ItemDiscount and TaxableAmount
                    ' where the day book has ItemDiscountTotal and Taxable.
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' For Sales the key is "Sales Day Book Mode Of Payment Wise".
                    strReportKey = mstrDataTableName & " Day Book Mode Of Payment Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' MOP takes 200 and each summed column 100.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                Case "Sales BillType Wise", "Purchase BillType Wise", "Sales Return BillType Wise",
                     "Purchase Return BillType Wise", "Delivery Note BillType Wise", "Physical Stock BillType Wise",
                     "Receipt Note BillType Wise", "Sales Order BillType Wise", "Purchase Order BillType Wise"
                    ' Orders split each bill type by status, as in the MOP case.
                    If mstrDataTableName = "Orders" Then
                        StrGroupBy = "group by BillType,Orderstatus"
                        StrFields = "BillType,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        ' One row per bill type.
                        StrGroupBy = "group by BillType"
                        StrFields = "BillType,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    ' Same rule as the MOP case: the ORDER BY follows the marker, so StrGroupBy
                    ' carries only the GROUP BY.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by BillType"
                    ' One chart of summed net amount per bill type.
                    sqlGraph1 = "Select  BillType, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by BillType order  by BillType~NetAmount~BillType~NetAmount~" & mstrDataTableName & " Day Book  BillType Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' This key has no "Day Book" in it, for example "Sales BillType Wise".
                    strReportKey = mstrDataTableName & " BillType Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' Same widths as the MOP report.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                Case "Sales Agent Wise", "Purchase Agent Wise", "Sales Return Agent Wise", "Purchase Return Agent Wise",
                     "Delivery Note Agent Wise", "Physical Stock Agent Wise", "Receipt Note Agent Wise", "Sales Order Agent Wise",
                     "Purchase Order Agent Wise"
                    If mstrDataTableName = "Orders" Then
                        ' AgentID is grouped alongside AgentName because the query selects it as
                        ' the second lead column.
                        StrGroupBy = "group by AgentName,AgentID,Orderstatus"
                        ' The agent list carries the same aliased sums as the MOP and bill-type
                        ' reports.
                        StrFields = "AgentName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"

                    Else
                        ' AgentID is grouped here as well, so two agents with one name give two
                        ' rows.
                        StrGroupBy = "group by AgentName,AgentID"
                        StrFields = "AgentName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    ' The ORDER BY follows <SQLGROUPBY> here too.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,AgentID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by AgentName"
                    ' The agent chart groups by AgentName alone, so agents sharing a name appear
                    ' as one bar.
                    sqlGraph1 = "Select  AgentName, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by AgentName order  by AgentName~NetAmount~AgentName~NetAmount~" & mstrDataTableName & " Day Book  Agent Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' For Sales the key is "Sales Day Book Agent Wise".
                    strReportKey = mstrDataTableName & " Day Book Agent Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                Case "Sales User Wise", "Purchase User Wise", "Sales Return User Wise", "Purchase Return User Wise",
                     "Delivery Note User Wise", "Physical Stock User Wise", "Receipt Note User Wise", "Sales Order User Wise",
                     "Purchase Order User Wise"
                    If mstrDataTableName = "Orders" Then
                        ' UserID is grouped for the same reason as AgentID above: it is the second
                        ' lead column.
                        StrGroupBy = "group by UserName,UserID,orderstatus"
                        StrFields = "UserName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        ' UserID joins UserName in the grouping for non-order tables too.
                        StrGroupBy = "group by UserName,UserID"
                        StrFields = "UserName,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If
                    ' Grouped rows come out in UserName order.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,UserID,0 AS VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by UserName"
                    ' One chart of summed net amount per user name.
                    sqlGraph1 = "Select  UserName, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by UserName order  by UserName~NetAmount~UserName~NetAmount~" & mstrDataTableName & " Day Book  User Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' For Sales the key is "Sales Day Book User Wise".
                    strReportKey = mstrDataTableName & " Day Book User Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                Case "Sales CostCentre Wise", "Purchase CostCentre Wise", "Sales Return CostCentre Wise",
                     "Purchase Return CostCentre Wise", "Delivery Note CostCentre Wise", "Physical Stock CostCentre Wise",
                     "Receipt Note CostCentre Wise", "Sales Order CostCentre Wise", "Purchase Order CostCentre Wise"
                    If mstrDataTableName = "Orders" Then
                        ' CCID is the second lead column in the query below, so it is grouped with
                        ' the name.
                        StrGroupBy = "group by ccname,CCID,OrderStatus"
                        ' The grouping uses the source name ccname, not the alias Costcentre,
                        ' because SQL Server does not accept select aliases in GROUP BY.
                        StrFields = "ccname as Costcentre,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                    Else
                        ' Non-order cost-centre rows group by name and CCID only.
                        StrGroupBy = "group by ccname,CCID"
                        StrFields = "ccname as Costcentre,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                    End If

                    ' Rows sort by ccname, the source column, since the select renames it
                    ' Costcentre.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,CCID,0 AS VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>  order by ccname"
                    ' The chart groups by CostCentre from the header table, while the grid groups
                    ' by ccname and CCID.
                    sqlGraph1 = "Select  CostCentre, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by CostCentre order  by CostCentre~NetAmount~CostCentre~NetAmount~" & mstrDataTableName & " Day Book  CostCentre Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' For Sales the key is "Sales Day Book CostCentre Wise".
                    strReportKey = mstrDataTableName & " Day Book CostCentre Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                Case "Sales SalesStaff Wise", "Purchase SalesStaff Wise", "Sales Return SalesStaff Wise",
                     "Purchase Return SalesStaff Wise", "Delivery Note SalesStaff Wise", "Physical Stock SalesStaff Wise",
                     "Receipt Note SalesStaff Wise", "Sales Order SalesStaff Wise", "Purchase Order SalesStaff Wise"
                    If mstrDataTableName = "Orders" Then
                        ' Orders add Orderstatus after the summed columns.
                        StrFields = "SalesMan,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt,Orderstatus"
                        ' SalesManID is the second lead column, so it is grouped with the name.
                        StrGroupBy = "group by Salesman,Salesmanid,Orderstatus"

                    Else
                        StrFields = "SalesMan,SUM(GrossAmt) AS GrossAmt, SUM(CashDiscount) AS CashDiscount, SUM(ItemDiscountTotal) AS ItemDiscount, SUM(Discount) AS Discount, SUM(NonTaxable) AS NonTaxable, SUM(Taxable) AS TaxableAmount, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal, SUM(OtherExpense) AS OtherExpense, SUM(CessAmountTot) AS CessAmountTot, SUM(QtyCompCessAmount) AS QtyCompCessAmount, SUM(FloodCessTot) AS FloodCessTot, SUM(NetAmount) AS NetAmount, SUM(RoundOff) AS RoundOff, SUM(BillAmt) AS BillAmt"
                        ' One row per salesman name and id.
                        StrGroupBy = "group by Salesman,Salesmanid"

                    End If
                    ' This query has no trailing ORDER BY, unlike the agent, user and cost-centre
                    ' cases.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,SalesManID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    ' One chart of summed net amount per salesman.
                    sqlGraph1 = "Select  SalesMan, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~NetAmount~SalesMan~NetAmount~" & mstrDataTableName & " Day Book  salesMan Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    ' For Sales the key is "Sales Day Book SalesStaff Wise".
                    strReportKey = mstrDataTableName & " Day Book SalesStaff Wise"
                    SqlFormatFields = "GrossAmt,CashDiscount,ItemDiscount,Discount,NonTaxable,TaxableAmount,TaxAmt,CGSTTotal,SGSTTotal,IGSTTotal,OtherExpense,CessAmountTot,QtyCompCessAmount,FloodCessTot,NetAmount,RoundOff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""
                ' Held bills read the header table itself. strReportname is overwritten below with
                ' "Held Bill".
                Case "Sales On Hold", "Purchase On Hold", "Sales Return On Hold", "Purchase Return On Hold", "Delivery Note On Hold", "Physical Stock On Hold", "Receipt Note On Hold", "Sales Order On Hold", "Purchase Order On Hold"
                    ' The Orders branch lists the party columns explicitly and appends
                    ' Orderstatus.
                    If mstrDataTableName = "Orders" Then
                        StrFields = "InvNo,InvDate,InvTime,Party,RefNo,PartyAddress,MobileNo,MOP,PartyGSTIN,BillType,GSTType,TaxMode,State,Email,GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt,Orderstatus"
                        ' StrGroupBy holds only an ORDER BY on bill id here. The query below has
                        ' no <SQLGROUPBY> marker to receive it.
                        StrGroupBy = "order  by InvId,Orderstatus"
                    Else
                        ' strParty ends in a comma and sits directly before GrossAmt.
                        StrFields = "InvNo,InvDate,InvTime,Party,RefNo, " & strParty & "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                        ' Held bills sort by bill id on the non-order branch as well.
                        StrGroupBy = "order  by InvId"
                    End If
                    ' This query ends at <Filter>; it has no <SQLGROUPBY> marker.
                    sqlQuery = "SELECT      'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM   " & mstrDataTableName & " <Filter> "
                    ' The held-bill charts repeat the day book's four bill-level charts: salesman,
                    ' agent code, mode of payment and GST type.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & mstrDataTableName & "Man~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~" & mstrDataTableName & " Report Agent Code Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select gstType , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by gstType order  by gstType~BillAmt~gstTYPE~BillAmt~" & mstrDataTableName & " Report GSTTYPE Wise"

                    ' VAT is totalled here, unlike in the day book lists.
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    ' Five zeros for the lead columns, then one width per held-bill column.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,150,150,100,50,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,130,120,100,100"
                    StrDuplicateFields = ""
                    ' This overrides the table-name default set before the Select Case.
                    strReportname = "Held Bill"
                    ' For Sales the key is "Sales Held Bill".
                    strReportKey = mstrDataTableName & " Held Bill"

                ''---cc mananagmnt
                Case "Customer Wise total Point Details"
                    ' One row per customer ledger.
                    StrGroupBy = "group by Lname ,Lid order  by LName"
                    ' TotalPoint is the summed drPoint less the summed crpoint: 120 and 45 give
                    ' 75.
                    StrFields = "LName as Customer,Sum(drPoint) - Sum(crpoint) as TotalPoint , Sum(BillAmount) as BillAmount"
                    ' The left outer join keeps point entries whose customer has no ledger row.
                    ' LName and Lid are then null, and such entries group together into one row
                    ' with a null customer.
                    sqlQuery = "SELECT      'VoucherOpen' as OpenType,0 as UniqueId,0 as column3,0 as column4,0 as Column5,<SQLFIELDS> FROM tblCCardLedger left outer join tblledger on tblCCardLedger.customerid=tblledger.lid <Filter><SQLGROUPBY>"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' TotalPoint and BillAmount are the only numeric result columns, and both are
                    ' totalled.
                    SqlSumFields = "TotalPoint,BillAmount"
                    SqlFormatFields = ""
                    ' Five zeros, then 300 for each of the three result columns. The list has two
                    ' spare entries.
                    SqlColumnWidth = "0,0,0,0,0,300,300,300,300,300"
                    StrDuplicateFields = ""
                    ' Both customer point nodes give the same name and key, "Customer Point".
                    strReportname = "Customer Point"
                    strReportKey = "Customer Point"
                ' Same query, columns and grouping as the case above under a different node name.
                ' Only the names of lead columns three and four differ.
                Case "Details of Customer Point"
                    StrGroupBy = "group by Lname ,Lid order  by Lname"
                    StrFields = "LName as Customer,Sum(drPoint) - Sum(crpoint) as TotalPoint , Sum(BillAmount) as BillAmount"
                    ' Only the aliases of lead columns three and four differ from the previous
                    ' case. The values are all zero in both.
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
                Case "Sales State Wise", "Purchase State Wise", "Sales Return State Wise",
                    "Purchase Return State Wise", "Delivery Note State Wise", "Physical Stock State Wise",
                    "Receipt Note State Wise", "Sales Order State Wise", "Purchase Order State Wise"

                    ' stateID is grouped because it is the second lead column.
                    StrGroupBy = "group by state,stateID"
                    ' Vat, CGST, SGST and IGST are aliases of summed header columns, and the total
                    ' list below uses these aliases.
                    StrFields = "State,sum(GrossAmt) as GrossAmt,sum(Discount) as Discount,sum(Vat) as Vat,sum(NonTaxable) as NonTaxable,sum(Taxable) as Taxable,sum(TaxAmt) as TaxAmt," &
                                "sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,Sum(IGSTTotal) as IGST,sum(NetAmount) as NetAmount"
                    ' stateID is the second lead column, as the grouping requires.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,stateID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    ' The chart groups by state name only, without stateID.
                    sqlGraph1 = "Select  State, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by state order  by State~NetAmount~State~NetAmount~" & mstrDataTableName & " Day Book  State Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Every summed column from StrFields is totalled.
                    SqlSumFields = "GrossAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book State Wise"
                    SqlFormatFields = "GrossAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    ' State takes 200, then one width per summed column.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,130,100,100,100,100,100,150"
                    StrDuplicateFields = ""
                ' The purchase node is named "Purchase Supplier Wise" while the others say
                ' Customer. Each text must match exactly.
                Case "Sales Customer Wise", "Purchase Supplier Wise", "Sales Return Customer Wise",
                    "Purchase Return Customer Wise", "Delivery Note Customer Wise", "Physical Stock Customer Wise",
                    "Receipt Note Customer Wise", "Sales Order Customer Wise", "Purchase Order Customer Wise"

                    ' LedgerID is the second lead column and is grouped with Party. Two parties
                    ' with the same name but different ledgers therefore stay on separate rows.
                    StrGroupBy = "group by Party,LedgerID"
                    ' The trailing " & _" continues the statement onto the next line. The result
                    ' is one list with BillAmt right after GrossAmt.
                    StrFields = "Party,sum(GrossAmt) as GrossAmt,sum(BillAmt) as BillAmt,sum(Discount) as Discount,sum(Vat) as Vat,sum(NonTaxable) as NonTaxable,sum(Taxable) as Taxable,sum(TaxAmt) as TaxAmt," & _
                                 "sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,Sum(IGSTTotal) as IGST,sum(NetAmount) as NetAmount"
                    ' LedgerID as the second lead column ties each party row to a ledger.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,LedgerID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & " <Filter><SQLGROUPBY>"
                    ' The chart groups by Party alone, so same-name parties merge in the chart
                    ' even though the grid keeps them apart. Its third part reads Customer.
                    sqlGraph1 = "Select  Party, Sum(netAmount) as NetAmount  from " & mstrDataTableName & " <Filter> group by Party order  by Party~NetAmount~Customer~NetAmount~" & mstrDataTableName & " Day Book  Party Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Every summed column, including BillAmt, is totalled.
                    SqlSumFields = "GrossAmt,Billamt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    ' For Sales the key is "Sales Day Book Customer Wise".
                    strReportKey = mstrDataTableName & " Day Book Customer Wise"
                    SqlFormatFields = "GrossAmt,BillAmt,Discount,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,130,100,100,100,100,100,150,100"
                    StrDuplicateFields = ""
                Case "Points Ledger"
                    ' Points rows sort by the bill id taken from tblccardledger, which the query
                    ' aliases cc.
                    StrGroupBy = " Order By cc.InvID "
                    ' l and cc are the table aliases given in the query's FROM clause. LAliasName
                    ' is shown under the heading Customer.
                    StrFields = " l.LAliasName as Customer,cc.InvDate,DrPoint,CrPoint,BillAmount "

                    ' The text after <Filter> begins with "and", so the filter used for this case
                    ' must already open a WHERE clause. Entries where both point columns are zero
                    ' are left out. The inner join to tblSales limits the ledger to point entries
                    ' tied to a sales bill.
                    sqlQuery = "select 'PointsLedger' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> FROM tblccardledger as cc inner join tbloffer as o on cc.offerid=o.id inner join tblledger as l on cc.CustomerID=l.lid inner join tblSales as s on s.InvId=cc.InvID inner join tblVchtype as v on s.VchtypeID=v.VchtypeID <Filter> and not (cc.drpoint=0 and crpoint=0) <SQLGROUPBY>  "
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' The two point columns and the bill amount are totalled.
                    SqlSumFields = "DrPoint,CrPoint,BillAmount"
                    ' strReportname is "Sales" here rather than the default table name.
                    strReportname = "Sales"

                    ' The key is the fixed text "Points Ledger", independent of the table name.
                    strReportKey = "Points Ledger"
                    SqlFormatFields = "DrPoint,CrPoint,BillAmount"
                    ' The customer column takes 200, and each of the four after it takes 100.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100"
                    StrDuplicateFields = ""
                Case "Sales Cash Desk"
                    ' Columns are table-qualified because the two joined tables share names such
                    ' as InvID.
                    StrGroupBy = " Order By dbo.tblSales.InvDate,dbo.tblSales.SortNumber,dbo.tblSales.InvNo,dbo.tblSales.MOP,dbo.tblSales.BillAmt,dbo.tblCashDeskdetails.CashAmount ,dbo.tblCashDeskdetails.CardAmount ,dbo.tblCashDeskdetails.WalletsAmount ,dbo.tblCashDeskdetails.CouponsAmount ,dbo.tblCashDeskdetails.ChequeAmount ,dbo.tblCashDeskdetails.BankTransferAmount "
                    ' ExchangeShort is unqualified, so only one of the two joined tables may have
                    ' a column of that name, or SQL Server cannot resolve it.
                    StrFields = "dbo.tblSales.InvNo as InvNo,dbo.tblSales.SortNumber,dbo.tblSales.InvDate as InvDate,dbo.tblSales.MOP as MOP,dbo.tblSales.BillAmt as BillAmt,dbo.tblCashDeskdetails.CashAmount as CashAmount,dbo.tblCashDeskdetails.CardAmount as CardAmount,dbo.tblCashDeskdetails.WalletsAmount as WalletsAmount,dbo.tblCashDeskdetails.CouponsAmount as CouponsAmount,dbo.tblCashDeskdetails.ChequeAmount as ChequeAmount,dbo.tblCashDeskdetails.BankTransferAmount as BankTransferAmount,ExchangeShort"
                    ' The inner join keeps only sales bills that have a cash desk row, and only
                    ' cash desk rows that have a sales bill.
                    sqlQuery = "select 'CashDesk' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> FROM dbo.tblCashDeskdetails INNER JOIN dbo.tblSales ON dbo.tblCashDeskdetails.InvID = dbo.tblSales.InvId <Filter><SQLGROUPBY> "
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' The sale amount and every payment split are totalled.
                    SqlSumFields = "BillAMt,CASHAmount,CardAmount,WalletsAmount,CouponsAmount,ChequeAmount,BankTransferAmount,ExchangeShort"
                    strReportname = "Sales"
                    ' Name "Sales" and key "Cash Desk" are fixed texts.
                    strReportKey = "Cash Desk"
                    SqlFormatFields = "BillAMt,CASHAmount,CardAmount,WalletsAmount,CouponsAmount,ChequeAmount,BankTransferAmount,ExchangeShort"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""
                ' Current stock always runs from the financial year start to today. Both date
                ' ranges are hidden because the user cannot change them.
                Case "Current Stock Value Report"
                    ' DCSApp.FyStartDate gives the year start. This case and the other stock cases
                    ' write it into the from picker.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    ' Date.Now formatted as dd-MMM-yyyy text is converted back to a Date on
                    ' assignment, which drops the time of day. The result is today at midnight.
                    dtpToDate.Value = Date.Now.ToString("dd-MMM-yyyy")

                    ' The four main date controls are hidden after the values are written, so the
                    ' user sees no range for this report.
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    LabelDCS2.Visible = False
                    dtpToDate.Visible = False

                    ' The execution range is hidden too, whatever the table name set earlier.
                    lblExecutionFrom.Visible = False
                    dtpExecutionFrom.Visible = False
                    lblExecutionTo.Visible = False
                    dtpExecutionTo.Visible = False

                    ' The helper's result is used as the object name after FROM and as a column
                    ' qualifier. It must be set before the query and both charts are built from
                    ' it.
                    MStrInstantView = CreateAutoViewCurrentStock()
                    ' Stock queries have no grouping marker, so an empty StrGroupBy adds nothing.
                    StrGroupBy = ""
                    ' MRPValue is MRP times quantity per row: 12 units at MRP 50 give 600.
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch ,  BatchCode ,MRP , CostCentre ,TotalQty , WeightedAverageCostRate,   [Value],(mrp*TotalQty) as MRPValue "
                    ' The query has no <Filter> or <SQLGROUPBY> marker, so rows come from the view
                    ' as built. The four id columns after OpenType are read from the view, not
                    ' given as constants.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView

                    ' MRPValue is the alias computed in StrFields. TotalQty,
                    ' WeightedAverageCostRate and Value come from the view.
                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value,MRPValue"
                    strReportname = "Current Stock"
                    ' The key "Stock Qty Report" is shared by this case, Stock Value Report, Stock
                    ' Qty Report itself and Opening Stock Report.
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "WeightedAverageCostRate,Value,MRPValue"
                    ' The stock charts read the view without a <Filter> marker, so the user filter
                    ' does not apply to them. They count only active items with a nonzero
                    ' quantity. The view name is repeated because the joined columns need it as a
                    ' qualifier.
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    ' Cost-centre chart: stock is joined to tblcostcentre on the view's CCID and
                    ' summed per centre name.
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros for the lead columns. The first three visible widths, 200 each,
                    ' go to code, name and base batch.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"

                Case "Item List Report"
                    ' Only the from date is set. This case hides no pickers and builds no view, so
                    ' the to date stays as the user left it.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    ' No grouping, one row per item list row.
                    StrGroupBy = ""
                    ' This literal spans several source lines. The line breaks and tabs become
                    ' part of the SQL text, where they count as whitespace. "MRP MRP" is a column
                    ' followed by its alias without AS.
                    StrFields = "ItemCode,ItemName,Category,Manufacturer,Unit,HSNCODE,ROL,Rack,IGSTTaxPer,ProductType,PLUNo,
	                                ActiveBatch,ActiveItem,BatchUnique,BatchCode,
	                                MRP MRP,Prate Prate,Crate Crate,Srate1 Srate1,Srate2 Srate2,
	                                Srate3 Srate3,Srate4 Srate4,Srate5 Srate5 "
                    ' The fifth lead column is an empty string here, where the stock views give
                    ' ProductType.
                    sqlQuery = "select 'STOCK' as OpenType ,  ItemID,MNFID,categoryID ,'', <SQLFIELDS>  
                                from vwItemList <Filter> "

                    ' Nothing is totalled for the item list.
                    SqlSumFields = ""
                    strReportname = "Item List Report"
                    ' No chart, width or duplicate list is assigned here, so those fields keep the
                    ' previous report's values.
                    strReportKey = "Item List Report"
                    SqlFormatFields = "MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper"

                Case "Stock Consolidated Report"
                    ' The from date is forced to the financial year start before the view is built
                    ' from it. The view therefore always opens at the year start, whatever date
                    ' was picked before.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    ' The view spans the year start to dtpToDate, and both pickers stay visible.
                    MStrInstantView = CreateAutoViewforConsolidated(dtpFromDate.Value, dtpToDate.Value)
                    ' No grouping; the view already gives one row per item.
                    StrGroupBy = ""
                    ' Each movement appears as a quantity and a value pair, from opening through
                    ' the other inward and outward moves, after the balance pair.
                    StrFields = " itemcode,ItemName , Category, Manufacturer, BalanceQty, BalanceValue, OpeningQty, OpeningValue, SalesQty, SalesValue, PurchaseQty, PurchaseValue, SRetQty, SRetValue, PretQty, PretValue, RecNoteQty, RecnoteVal, DeliNoteQty, DeliNoteVal, OtherQtyIN, OtherINVal,OtherQtyOut, OtherOUTVal "
                    ' The fifth lead column is an empty string, as in the item list query.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  ItemID,MNFID,categoryID ,'', <SQLFIELDS> " & " FROM  " & MStrInstantView

                    ' Every quantity and value column is totalled.
                    SqlSumFields = "BalanceQty, BalanceValue, OpeningQty, OpeningValue, SalesQty, SalesValue, PurchaseQty, PurchaseValue, SRetQty, SRetValue, PretQty, PretValue, RecNoteQty, RecnoteVal, DeliNoteQty, DeliNoteVal, OtherQtyIN, OtherINVal,OtherQtyOut, OtherOUTVal"
                    strReportname = "Stock Consolidated Report"
                    strReportKey = "Stock Consolidated Report"
                    ' Consolidated assigns no chart, width or duplicate list either.
                    SqlFormatFields = "BalanceQty, BalanceValue, OpeningQty, OpeningValue, SalesQty, SalesValue, PurchaseQty, PurchaseValue, SRetQty, SRetValue, PretQty, PretValue, RecNoteQty, RecnoteVal, DeliNoteQty, DeliNoteVal, OtherQtyIN, OtherINVal,OtherQtyOut, OtherOUTVal"

                ' Only the as-at date matters for this report, so the from picker is hidden and
                ' the view is built from dtpToDate alone.
                Case "Stock Value Report"
                    ' The from date is reset even though it is hidden, so it holds the year start
                    ' if a later report shows it again.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' Same helper as the without-unit report. Only the to date is passed.
                    MStrInstantView = CreateAutoViewDateWithoutUnit(dtpToDate.Value)
                    StrGroupBy = ""
                    ' Code, name, batch, centre, quantity, average cost and value.
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre , TotalQty , WeightedAverageCostRate,   [Value]  "
                    ' Same view-based query shape as Current Stock, with the ids taken from the
                    ' view.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView

                    ' The rate column is totalled alongside the quantity and value.
                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"
                    strReportname = "Stock Value Report"
                    ' This report shares the key "Stock Qty Report" with Current Stock.
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value"
                    ' The join path runs from the view to tblItemmaster on ItemId, then to
                    ' tblCategories on CategoryID, so the category comes from the item master
                    ' rather than the view.
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    ' Cost-centre chart split by the centre recorded in the view's CCID.
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then widths in field order.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,100,130,100,100,100,100,100,150,100,100,100"
                Case "Expiry Report"
                    dtpFromDate.Value = DCSApp.FyStartDate
                    ' The to-date is passed first and the from-date second, the reverse of the
                    ' consolidated call above.
                    MStrInstantView = CreateAutoViewDateExpiry(dtpToDate.Value, dtpFromDate.Value)
                    ' No grouping for expiry rows.
                    StrGroupBy = ""
                    ' ExpiryDate sits between CostCentre and TotalQty.
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre ,ExpiryDate, TotalQty , WeightedAverageCostRate,   [Value]  "
                    ' Same query shape as the other view-based stock reports.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView

                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"
                    ' strReportname repeats "Stock Value Report", but the key "Expiry Report" is
                    ' its own.
                    strReportname = "Stock Value Report"
                    strReportKey = "Expiry Report"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value"
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then widths in field order.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100,100,100"

                Case "Stock Value Report Without Unit"
                    ' The hidden from picker still receives the year start.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' Quantity and value view as at the to date, built by the same helper as Stock
                    ' Value Report.
                    MStrInstantView = CreateAutoViewDateWithoutUnit(dtpToDate.Value)
                    ' A single space as the grouping; the query has no marker for it.
                    StrGroupBy = " "
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre , TotalQty , WeightedAverageCostRate,   [Value] "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView

                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"
                    ' Name and key are both "Stock Without Unit".
                    strReportname = "Stock Without Unit"
                    strReportKey = "Stock Without Unit"
                    ' Only the rate and value columns are formatted.
                    SqlFormatFields = "WeightedAverageCostRate,Value"
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then widths in field order.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100,100"


                Case "Stock Qty Report"
                    ' The from picker is reset and hidden as in the other as-at reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' Quantity and selling-rate view as at dtpToDate.
                    MStrInstantView = CreateAutoViewDateWiseOnlyStock(dtpToDate.Value)
                    ' A single space; the query has no marker for it.
                    StrGroupBy = " "

                    ' TotalQty * Srate1 gives the stock at the first selling rate: 10 units at an
                    ' Srate1 of 25 give 250.
                    StrFields = "ItemCode,ItemName As ItemName, BaseBatch , CostCentre ,TotalQty , Srate1,TotalQty * Srate1 ,Srate2,Srate3,Srate4,Srate5, WeightedAverageCostRate, BaseBatchMRP "
                    sqlQuery = "Select 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView

                    ' The five selling rates and the average cost are totalled along with
                    ' TotalQty.
                    SqlSumFields = "TotalQty,Srate1,Srate2,Srate3,Srate4,Srate5,WeightedAverageCostRate"
                    strReportname = "Stock Qty"
                    strReportKey = "Stock Qty Report"
                    ' The rate columns and BaseBatchMRP are formatted.
                    SqlFormatFields = "Srate1,Srate2,Srate3,Srate4,Srate5,WeightedAverageCostRate,BaseBatchMRP"
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"

                Case "Stock Value Based on Srate"
                    ' Same date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' The view's [Value] is shown as SValue; Pvalue comes through under its own
                    ' name.
                    MStrInstantView = CreateAutoViewWithSrate(dtpToDate.Value)
                    ' Two spaces; no marker in the query.
                    StrGroupBy = "  "
                    ' Both Pvalue and the view's [Value] are shown, with [Value] renamed SValue.
                    ' Category follows ItemName.
                    StrFields = " ItemCode,ItemName as ItemName, category, BaseBatch , CostCentre ,TotalQty , [Value]  as SValue, Pvalue ,  Srate1,Srate2,Srate3,Srate4,Srate5, Srate,TaxPer "

                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView

                    ' Quantity, both values, the six rates and TaxPer are totalled.
                    SqlSumFields = "TotalQty,SValue,Pvalue,Srate1,Srate2,Srate3,Srate4,Srate5,Srate,TaxPer"
                    strReportname = "Stock Srate"
                    ' The key spells out "Stock Value Report Based on Srate".
                    strReportKey = "Stock Value Report Based on Srate"
                    SqlFormatFields = "TotalQty,SValue,Pvalue,Srate1,Srate2,Srate3,Srate4,Srate5,Srate,TaxPer"
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,100,150,100,100"

                ' Stock split into the base and alternate units, as at dtpToDate.
                Case "Stock Value Report With Unit"
                    ' The from side is reset and hidden; the report is as at the to date only.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' CreateAutoViewDateWiseStock is the same helper that the date-wise and other
                    ' stock reports call when MblnDateChange is False.
                    MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    StrGroupBy = "  "
                    ' UNITCONVE1 and UNITCONVE2 are shown as the conversion factors, and QTYUNIT1
                    ' to qTYUNIT3 as the per-unit quantities.
                    StrFields = "ItemCode,ItemName as ItemName, BaseBatch , CostCentre ,UNITCONVE1 as BaseUnitConversion ,UNITCONVE2 as AlternateUnitConversion,TotalQty , QTYUNIT1 AS AlternateUnit2Qty ,QTYUNIT2 AS AlternateUnit1Qty ,qTYUNIT3 AS BaseUnitQty, WeightedAverageCostRate,   [Value] "
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM  " & MStrInstantView
                    ' Only TotalQty and Value are totalled, not the per-unit quantities.
                    SqlSumFields = "TotalQty,Value"
                    strReportname = "Stock With Unit"
                    ' Name and key are both "Stock With Unit".
                    strReportKey = "Stock With Unit"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value"
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(TotalQty) as TotalQty  FROM " & MStrInstantView & " inner join TblItemmaster on TblItemmaster.ItemId = " & MStrInstantView & ".ItemId inner join tblcostcentre  on tblcostcentre.CCID =" & MStrInstantView & ".CCID    " _
                                 & " where ActiveStatus=1 and " & MStrInstantView & ".TOTALqty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,100,100,130,100,100,100,100,100,150,100,100"
                Case "Stock Value Report Date Wise"
                    ' Same from-date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' When MblnDateChange is True the view is not rebuilt. The query then uses
                    ' whatever name MStrInstantView already holds, so a view must have been built
                    ' earlier while in that state.
                    If MblnDateChange = False Then
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' Two spaces; no marker in the query.
                    StrGroupBy = "  "
                    ' UnitConve1 and UnitConve2 are renamed UnitConversion1 and UnitConversion2,
                    ' and the three unit quantities keep their names.
                    StrFields = "ItemCode,ItemName as ItemName,BaseBatch ,CostCentre ,UnitConve1 as UnitConversion1 ,UnitConve2 as UnitConversion2,TotalQty ,QTYUNIT1 ,QTYUNIT2 ,QTYUNIT3,WeightedAverageCostRate,[Value] "
                    ' The view name is appended directly after FROM.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS>  FROM " & MStrInstantView

                    ' The rate column is totalled together with quantity and value.
                    SqlSumFields = "TotalQty,WeightedAverageCostRate,Value"

                    ' Name "Base Stock" is shared with the item-wise, category-wise and
                    ' manufacturer-wise stock reports.
                    strReportname = "Base Stock"
                    strReportKey = "Stock Report Datewise"
                    ' These charts read tblItemStockBaseRate directly instead of the view. Their
                    ' text does not depend on dtpToDate.
                    sqlGraph1 = "SELECT tblCategories.Category ,sum(tblItemStockBaseRate.Qty) as TotalQty  FROM tblItemStockBaseRate inner join TblItemmaster on TblItemmaster.ItemId = tblItemStockBaseRate.ItemId inner join tblCategories  on tblCategories.CategoryID =tblItemmaster.CategoryID    " _
                                & " where ActiveStatus=1 and tblItemStockBaseRate.qty <> 0 group by tblCategories.Category~Stock Qty~Category~TotalQty~Category Wise Stock Report"
                    ' Cost-centre chart read from tblItemStockBaseRate and joined on its own CCID.
                    sqlGraph2 = "SELECT tblCostCentre.CCName as CostCentre  ,sum(tblItemStockBaseRate.Qty) as TotalQty  FROM tblItemStockBaseRate inner join TblItemmaster on TblItemmaster.ItemId = tblItemStockBaseRate.ItemId inner join tblcostcentre  on tblcostcentre.CCID =tblItemStockBaseRate.CCID    " _
                                & " where ActiveStatus=1 and tblItemStockBaseRate.qty <> 0 group by tblCostCentre.CCName ~Stock Qty~CostCentre~TotalQty~Cost Centre Wise Stock Report"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then widths in field order.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,130,100,100,100,100,100,150,100,100,100,100"
                Case "Stock Value Report Item Wise"
                    ' Same date handling as Stock Value Report Date Wise.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then
                        ' Rebuilt only while MblnDateChange is False, as in the date-wise case.
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' In the stock cases StrGroupBy is a bare column list without the GROUP BY
                    ' keyword, and the query has no <SQLGROUPBY> marker.
                    StrGroupBy = " itemcode, itemname "
                    ' QTY and VALUE are the aliases of the two sums, and the total and format
                    ' lists name them in capitals.
                    StrFields = "ItemCode,ItemName,sum(totalqty) AS QTY,SUM([VALUE]) AS VALUE"
                    ' The four lead columns after OpenType are empty strings, so these rows carry
                    ' no ids.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView
                    ' Both aggregate columns are totalled.
                    SqlSumFields = "QTY,VALUE"
                    strReportname = "Base Stock"
                    strReportKey = "Stock Report Itemwise"
                    SqlFormatFields = "QTY,VALUE"

                    ' Only chart slots three to five are cleared here. sqlGraph1 and sqlGraph2
                    ' keep the previous report's text.
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then widths for code, name, quantity and value.
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"

                Case "Negative Stock"
                    ' Same date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' Every column shown unsummed (ItemCode, ItemName, Basebatch, SRATE1, ROL) is
                    ' in this list, as any grouping would require.
                    StrGroupBy = " ItemCode,ItemName,Basebatch,SRATE1,ROL "
                    ' The bare columns are code, name, batch, first selling rate and reorder
                    ' level; QTY and VALUE are sums.
                    StrFields = "ItemCode,ItemName,Basebatch,sum(totalqty) AS QTY,SRATE1,ROL,SUM([VALUE]) AS VALUE"

                    ' Same query shape as the item-wise stock report, with empty id columns.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView
                    ' QTY and VALUE are totalled.
                    SqlSumFields = "QTY,VALUE"
                    ' Name and key differ: "StockNegative" and "Stock Report Negative".
                    strReportname = "StockNegative"
                    strReportKey = "Stock Report Negative"
                    SqlFormatFields = "QTY,VALUE"

                    ' As in the item-wise case, only chart slots three to five are cleared.
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300,300"
                Case "Zero Qty Stock"
                    ' Same date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' The list uses the source names category and mnfname rather than the aliases
                    ' Category and Manufacturer, because SQL Server does not accept select aliases
                    ' in GROUP BY.
                    StrGroupBy = "ItemCode,ItemName,category,mnfname, Basebatch, Srate1,ROL "
                    ' Category and MnfName are renamed Category and Manufacturer in the result.
                    StrFields = "ItemCode,ItemName,Category as Category,MnfName as Manufacturer,Basebatch,  Srate1,ROL "

                    ' Same query shape with empty id columns.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView
                    SqlSumFields = "QTY,VALUE"
                    ' Name "ZeroQtyStock", key "Zero Qty Stock".
                    strReportname = "ZeroQtyStock"
                    strReportKey = "Zero Qty Stock"
                    SqlFormatFields = "QTY,VALUE"

                    ' Only slots three to five are cleared.
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300,300"
                Case "ROL Stock"
                    ' Same date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' Only ItemCode, ItemName and ROL are shown unsummed, so only they are listed.
                    StrGroupBy = "ItemCode,ItemName,ROL"
                    ' Qty to order is ROL less the stock on hand: ROL 20 with 8 in stock gives 12,
                    ' and with 25 in stock it gives -5. The alias is bracketed because it contains
                    ' spaces.
                    StrFields = "ItemCode,ItemName,sum(totalqty) AS Qty,ROL,ROL-sum(totalQty) as [Qty to order]"

                    ' Same query shape with empty id columns.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView
                    SqlSumFields = "QTY,VALUE"
                    strReportname = "ROLStock"
                    ' The key begins with a space, so any lookup by this key has to include that
                    ' space.
                    strReportKey = " ROL Stock"
                    SqlFormatFields = "QTY,VALUE"

                    ' Only chart slots three to five are cleared.
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"
                Case "Stock Value Report Category Wise"
                    ' Same date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' The bare word Category, with no GROUP BY keyword, as in the other stock
                    ' groupings.
                    StrGroupBy = "Category"
                    ' Rate is value per unit across the whole category: a value of 1500 over 60
                    ' units gives 25.
                    StrFields = "CATEGORY,sum(totalqty) AS Qty,(sum(value))/(sum(totalqty)) as Rate,sum([value]) as Value "
                    ' The category name comes from tblcategories, joined on the view's CID.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & " inner join tblcategories s on " & MStrInstantView & ".CID=s.CategoryID"
                    ' Totals are requested for QTY, RATE, MRP and VALUE.
                    SqlSumFields = "QTY,RATE,MRP,VALUE"
                    strReportname = "Base Stock"
                    ' Key "Stock Report Category"; the name is the shared "Base Stock".
                    strReportKey = "Stock Report Category"
                    SqlFormatFields = "QTY,RATE,VALUE"

                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"
                Case "Stock Value Report Manufacturer Wise"
                    ' Same date handling as the other as-at stock reports.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    If MblnDateChange = False Then
                        MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                    End If
                    ' The grouping uses mnfName, the source column, not the MANUFACTURER alias.
                    StrGroupBy = "mnfName"
                    ' The manufacturer columns use the same Qty, Rate and Value formulas as the
                    ' category report.
                    StrFields = "mnfName as MANUFACTURER,sum(totalqty) AS Qty,(sum(value))/(sum(totalqty)) as Rate,sum([value]) as Value "
                    ' Unlike the category case, no join is needed, since mnfName is read from the
                    ' view itself.
                    sqlQuery = "SELECT 'STOCK' as OpenType ,  '' as column1, '' as column2, '' as column3 , '' as column4, <SQLFIELDS>  FROM " & MStrInstantView & " "
                    ' QTY, RATE and VALUE are totalled.
                    SqlSumFields = "QTY,RATE,VALUE"
                    strReportname = "Base Stock"
                    ' Key "Stock Report Manufacturer"; the name is the shared "Base Stock".
                    strReportKey = "Stock Report Manufacturer"
                    SqlFormatFields = "QTY,RATE,MRP,VALUE"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlColumnWidth = "0,0,0,0,0,300,300,330,300,300"
                Case "Opening Stock Report"
                    ' The from side is reset and hidden; only the to date drives this report.
                    dtpFromDate.Value = DCSApp.FyStartDate
                    LabelDCS1.Visible = False
                    dtpFromDate.Visible = False
                    ' The view is built for the day before the chosen to-date, so a to-date on the
                    ' first of a month reads the last day of the previous month. It goes into
                    ' MStrInstantView1, leaving MStrInstantView untouched; other stock cases reuse
                    ' that field when MblnDateChange is True. OpenType is read from the view
                    ' itself rather than given as a literal.
                    MStrInstantView1 = CreateAutoViewOpeningStock(dtpToDate.Value.AddDays(-1))
                    ' No grouping; one row per view row.
                    StrGroupBy = ""
                    ' SValue and MRPValue come from the opening view, alongside the five selling
                    ' rates and MRP.
                    StrFields = "ItemCode,ItemName as ItemName,BaseBatch ,CostCentre ,UnitConve1 as UnitConversion1 ,UnitConve2 as UnitConversion2,TotalQty ,QTYUNIT1 ,QTYUNIT2 ,QTYUNIT3,WeightedAverageCostRate,[Value],Srate1,Srate2,Srate3,Srate4,Srate5,MRP,SValue, MRPValue"
                    sqlQuery = "SELECT OpenType ,  CID,MNFID,PGID ,ProductType, <SQLFIELDS> " & " FROM " & MStrInstantView1
                    ' Totals cover quantity and the two computed values.
                    SqlSumFields = "TotalQty,SValue,MRPValue"

                    ' Name "Open Stock", with the shared key "Stock Qty Report".
                    strReportname = "Open Stock"
                    strReportKey = "Stock Qty Report"
                    SqlFormatFields = "WeightedAverageCostRate,BaseBatchMRP,Value,Srate1,Srate2,Srate3,Srate4,Srate5,MRP,SValue,MRPValue"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then one width per opening column.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,100,130,100,100,100,100,100,150,100,100,100,100,100,100,100,100,100,100,100"

                Case "Ledger"

                    ' The ledger view is rebuilt for the chosen from/to range on every call.
                    MStrInstantView = CreateAutoViewLedgerwithopening(dtpFromDate.Value, dtpToDate.Value)
                    ' Cleared so that the " and ParentID=..." condition set by the accounts tax
                    ' and bill-type cases does not carry into the ledger.
                    MstrParentIDQry = ""
                    ' HAVING keeps a voucher only if its net debit or net credit rounds above zero
                    ' at one decimal place. A 100.04 debit against a 100.00 credit leaves 0.04,
                    ' which rounds to 0.0, so the row is dropped. A 0.06 difference rounds to 0.1
                    ' and the row stays.
                    StrGroupBy = "group by RefID ,VchTypeID,Vchno,VchDate,vchType,UserNarration,Name  having  round(Sum(AmountD)-Sum(AmountC) , 1)>0 or round(Sum(Amountc)-Sum(Amountd) , 1)>0  ORDER BY VchDate,VchNo"
                    ' Debit and Credit split the voucher's net amount by sign, so one of them is
                    ' always zero. AmountD 500 with AmountC 200 gives Debit 300 and Credit 0; the
                    ' reverse gives Debit 0 and Credit 300. <BALANCEQRY> is a marker this method
                    ' does not fill.
                    StrFields = "VchNo as VoucherNo,VchDate as VoucherDate,VchType as VoucherType,UserNarration as UserNarration,Name as EmployeeName, (case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end) as  Debit,(case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end) as  Credit ,  <BALANCEQRY> as Balance "
                    ' RefID is the second lead column and is grouped, so each row belongs to a
                    ' single voucher.
                    sqlQuery = "SELECT 'VoucherOpen' as OpenType ,   RefID as UniqueID, VchTypeID,0 as column4 ,0 as column5, <SQLFIELDS> FROM " & MStrInstantView & " <Filter><SQLGROUPBY>"

                    ' Only the split Debit and Credit columns are totalled.
                    SqlSumFields = "Debit,Credit"
                    ' Balance is formatted but left out of the total list.
                    SqlFormatFields = "Debit,Credit,Balance"
                    ' Only the three accounts balance cases set SqlCumilativeSumFields; every
                    ' other report leaves it empty from the reset at the top.
                    SqlCumilativeSumFields = "Debit,Credit"
                    ' strType is True only for Ledger, Ledger Details and AccountGroup Wise Ledger
                    ' Balance.
                    strType = True
                    ' All ledger-style and most accounts cases use the report name "Accounts".
                    strReportname = "Accounts"
                    strReportKey = "Ledger"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Five zeros, then widths for the ledger columns in field order.
                    SqlColumnWidth = "0,0,0,0,0,200,200,150,150,150,200,200,200"
                Case "Ledger Details"

                    ' Built from both pickers, which remain visible for the ledger reports.
                    MStrInstantView = CreateAutoViewLedgerwithopening(dtpFromDate.Value, dtpToDate.Value)
                    ' Cleared here too, so the ParentID condition of the accounts cases does not
                    ' reach this report.
                    MstrParentIDQry = ""
                    ' Same as Ledger plus AccountGroup, which then has to be in the grouping as
                    ' well.
                    StrGroupBy = "group by RefID ,VchTypeID,Vchno,VchDate,vchType,AccountGroup,UserNarration,Name  having  round(Sum(AmountD)-Sum(AmountC) , 1)>0 or round(Sum(Amountc)-Sum(Amountd) , 1)>0  ORDER BY VchDate,VchNo"
                    ' AccountGroup sits between the voucher date and the voucher type.
                    StrFields = "VchNo as VoucherNo,VchDate as VoucherDate,AccountGroup as AccountGroup,VchType as VoucherType,UserNarration as UserNarration,Name as EmployeeName, (case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end) as  Debit,(case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end) as  Credit, <BALANCEQRY> as Balance"
                    ' Two spaces separate <Filter> and <SQLGROUPBY> here, while in the Ledger case
                    ' they touch.
                    sqlQuery = "SELECT 'VoucherOpen' as OpenType ,   RefID as UniqueID, VchTypeID,0 as column4,0 as column5, <SQLFIELDS> FROM " & MStrInstantView & " <Filter>  <SQLGROUPBY>"

                    SqlSumFields = "Debit,Credit"
                    SqlFormatFields = "Debit,Credit,Balance"
                    SqlCumilativeSumFields = "Debit,Credit"
                    strType = True
                    strReportname = "Accounts"
                    strReportKey = "Ledger Details"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                    ' One more width than the Ledger report, for the extra AccountGroup column.
                    SqlColumnWidth = "0,0,0,0,0,200,200,150,150,150,150,200,200,200,200,200,200,200"

                Case "AccountGroup Wise Ledger Balance"

                    ' Cleared as in the ledger cases, so this report never carries the ParentID
                    ' condition.
                    MstrParentIDQry = ""
                    ' StrGroupBy is empty, so the <SQLGROUPBY> marker adds nothing and Debit and
                    ' CREDIT are read from the view as they are.
                    StrGroupBy = ""
                    ' Contact columns come first, then Debit and CREDIT. Area is aliased to its
                    ' own name.
                    StrFields = "Name, Address, Phone, ContactPerson, LedgerNameUnicode, LedgerAliasNameUnicode, StateCode, State, MobileNo, Notes, Area as Area, Email,Debit,CREDIT "
                    ' "Where 1=1" already precedes <Filter>, so the filter text for this case must
                    ' begin with AND. That is unlike the cases where <Filter> follows the table
                    ' name directly.
                    sqlQuery = "SELECT        'Ledger' as OpenType,LID,0 as column3,0 as column4,0 as column5,<SQLFIELDS>  FROM      vwAccountGroupWiseLedger   Where 1=1  <Filter>   <SQLGROUPBY>"
                    ' Debit and Credit are both totalled and kept as cumulative columns.
                    SqlSumFields = "Debit,Credit"
                    SqlFormatFields = "Debit,Credit"
                    SqlCumilativeSumFields = "Debit,Credit"
                    strReportname = "Accounts"
                    strReportKey = "AccountGroup Wise Ledger Balance"
                    ' strType True joins this report to the ledger group.
                    strType = True
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Name takes 200, then widths follow the contact columns.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,130,100,100,100,100,100,150,100,100,100"

                Case "Receipt Payment Daybook"
                    ' The receipt and payment rows show the debit or credit side, the ledger
                    ' names, cheque and bank details, and party and tax columns.
                    StrFields = "InvDate,InvNo,debitcredit, AccLedgerName ,LedgerName ,NetAmount,Chequeno , BankName, Party,PartyGSTIN,PartyAddress,MobileNo,Email,CGST,SGST,IGST,TaxPer,TaxAmount,CGSTTotal,SGSTTotal,IGSTTotal,NetAmount"
                    ' Lines sort by date, then voucher id, keeping each voucher's lines together.
                    StrGroupBy = " order by InvDate, InvId"
                    ' One row per accounts voucher line from VWACCOUNTSDETAIL, ordered by date and
                    ' voucher.
                    sqlQuery = "select 'AccVoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS>  from VWACCOUNTSDETAIL <Filter> <SQLGROUPBY>"
                    ' HSN chart over the accounts detail view, top ten codes by summed BillAmt.
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from VWACCOUNTSDETAIL <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~Accounts Report HSNCODE"

                    ' The total list names quantity, tax and net amount columns; the text columns
                    ' carry no totals.
                    SqlSumFields = "Qty,TaxAmount,CGSTTotal,sGSTTotal,iGSTTotal,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "Receipt Payment Day"
                    ' This copies the list as it stands, so the same columns are formatted as are
                    ' totalled.
                    SqlFormatFields = SqlSumFields
                    ' Five zeros, then one width per column in field order.
                    SqlColumnWidth =
                        "0,0,0,0,0,100,100,100,130,200,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,100,100,100,100,100,100,100,100"
                    ' Bill-level columns that repeat on each line row of the same voucher.
                    StrDuplicateFields = "InvDate,InvNo,Party,PartyGSTIN,PartyAddress,MobileNo,Email,MOP,CGST,SGST,IGST"
                    ' Only the HSN chart is used; the other slots are cleared.
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                Case "Accounts Summary"

                    ' One row per summary entry, with date, number and the amount and tax totals.
                    StrFields = "Date,InvNo,GrossAmt,TaxAmt,VAT,CGST,SGST,IGST,BillAmt"
                    ' Summary rows are joined to vwAccountsFilter on date, and <Filter> follows
                    ' the join.
                    sqlQuery = "select   distinct 'AccountsBillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTSSUMMARY inner join vwAccountsFilter on VWACCOUNTSSUMMARY.Date=vwAccountsFilter.InvDate    <Filter>"
                    ' The charts group VWACCOUNTS by salesman, agent code, debit/credit side and
                    ' GST type.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from VWACCOUNTS <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~Accounts Report Sales Man Wise"
                    sqlGraph3 = "Select AgentCode , Sum(BillAmt) as BillAmt  from VWACCOUNTS <Filter> group by AgentCode order  by AgentCode~BillAmt~AgentCode~BillAmt~Accounts Report Agent Code Wise"
                    sqlGraph4 = "Select DebitCredit , Sum(BillAmt) as BillAmt  from VWAccounts <Filter> group by debitcredit order  by debitcredit~BillAmt~DebitCredit~BillAmt~Accounts Report MOP Wise"
                    sqlGraph5 = "Select GstType , Sum(BillAmt) as BillAmt  from VWACCOUNTS <Filter> group by gstType order  by gstType~BillAmt~gstType~BillAmt~Accounts Report GSTTYPE Wise"
                    ' Every amount column in the field list is totalled.
                    SqlSumFields = "GrossAmt,TaxAmt,VAT,CGST,SGST,IGST,BillAmt"
                    ' strReportname here is "Accounts Summary", while the other accounts cases use
                    ' "Accounts".
                    strReportname = "Accounts Summary"
                    strReportKey = "Accounts Day Book Summary"
                    SqlFormatFields = "GrossAmt,TaxAmt,VAT,CGST,SGST,IGST,BillAmt"
                    ' Five zeros, then 100 for each column.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""


                Case "HSNCODE Wise TaxSplit(Accounts)"
                    ' HSNID and TaxClassID are the second and third lead columns, so both are
                    ' grouped with the code.
                    StrGroupBy = "group by HSNCODE,HSNID,TaxClassID"
                    ' The tax percentages are averaged rather than grouped, so each HSN code and
                    ' tax class stays a single row.
                    StrFields = "HSNCODE,sum(qty) as Qty,sum(TaxAmount) as TaxAmount,avg(CGSTTaxPer) as CGSTTaxPer,sum(CGST) as CGST,avg(SGSTTaxPer) as SGSTTaxPer,sum(SGST) as SGST,avg(IGSTTaxPer) as IGSTTaxPer,sum(IGST) as IGST,sum(netAmount) as NetAmount"
                    ' Rows come from the accounts detail view, filtered and then grouped.
                    sqlQuery = "select 'AccountsDetail' as OpenType,HSNID,TaxClassID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTSDETAIL  <Filter>  <SQLGROUPBY>"
                    ' The top ten HSN codes by summed BillAmt.
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from VWACCOUNTSDETAIL <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~Accounts Report HSNCODEWise TaxSplit"
                    ' One chart entry per tax rate.
                    sqlGraph2 = "select distinct taxper,sum(BillAmt) as BillAmt from VWACCOUNTSDETAIL <Filter> group by taxper~BillAmt~TaxPer~BillAmt~Accounts Report TaxPercentageWise TaxSplit"

                    ' Amounts and quantity are totalled; the averaged percentages are not.
                    SqlSumFields = "TaxAmount,Qty,CGST,sGST,iGST,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "HSNCODE Wise TaxSplit(Accounts)"
                    ' The format list includes the averaged percentage columns as well as the
                    ' amounts.
                    SqlFormatFields = "Qty,TaxPer,TaxAmount,CGSTTaxPer,CGSTTaxAmount,SGSTTaxPer,SGSTTaxAmount,IGSTTaxPer,IGSTTaxAmount,NetAmount"
                    ' Five zeros, then widths in field order.
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,100,100,100,200"
                    ' The text starts with "and", so it can only follow an existing condition.
                    ' Only this case and the bill-type case below set it; the ledger cases clear
                    ' it, and all other cases leave it as it was.
                    MstrParentIDQry = " and ParentID=7"
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                Case "Accounts BillType Wise"
                    ' One row per bill type from VWACCOUNTS.
                    StrGroupBy = "group by BillType"
                    ' The tax and amount columns are renamed, for example sum(Taxable) as
                    ' TaxableAmount and sum(TaxAmt) as TaxAmount.
                    StrFields = "BillType,sum(vat) as VAT,sum(NonTaxable) as NonTaxable,sum(Taxable) as TaxableAmount,sum(TaxAmt) as TaxAmount ,sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,sum(IGSTTotal) as IGST ,sum(NetAmount) as NetAmount"
                    ' The ORDER BY follows the marker, so StrGroupBy holds only the GROUP BY, as
                    ' in the day book bill-type case.
                    sqlQuery = "select distinct 'AccountsDetail' as OpenType,0 as UniqueID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTS <Filter> <SQLGROUPBY>  order by BillType"
                    sqlGraph1 = "Select  BillType, Sum(netAmount) as NetAmount  from VWACCOUNTS <Filter> group by BillType order  by BillType~NetAmount~BillType~NetAmount~Accounts Day Book  BillType Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Totals use the aliased names such as TaxableAmount and TaxAmount.
                    SqlSumFields = "ItemDiscount,CashDiscount,VAT,NonTaxable,TaxableAmount,TaxAmount,CGST,SGST,IGST,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "Accounts BillType Wise"
                    SqlFormatFields = "VAT,NonTaxable,TaxableAmount,TaxAmount,CGST,SGST,IGST,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""
                    ' This is set after the query strings, and none of them embeds
                    ' MstrParentIDQry, so its position within the case does not change their text.
                    MstrParentIDQry = " and ParentID=7"

                Case "Accounts SalesStaff Wise"
                    ' Salesmanid joins the name in the grouping because it is the second lead
                    ' column.
                    StrGroupBy = "group by Salesman,Salesmanid"
                    ' Gross, VAT, taxable and tax totals per salesman, with the GST splits renamed
                    ' CGST, SGST and IGST.
                    StrFields = "SalesMan,sum(GrossAmt) as GrossAmt,sum(Vat) as Vat,sum(NonTaxable) as NonTaxable,sum(Taxable) as Taxable,sum(TaxAmt) as TaxAmt," &
                                "sum(CGSTTotal) as CGST,sum(SGSTTotal) as SGST,Sum(IGSTTotal) as IGST,sum(NetAmount) as NetAmount"
                    ' OpenType here is 'Accounts BillDetail', with a space.
                    sqlQuery = "select distinct 'Accounts BillDetail' as OpenType,SalesManID,0 as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from VWACCOUNTS <Filter> <SQLGROUPBY>"
                    ' One chart of summed net amount per salesman.
                    sqlGraph1 = "Select  SalesMan, Sum(netAmount) as NetAmount  from VWACCOUNTS <Filter> group by SalesMan order  by SalesMan~NetAmount~SalesMan~NetAmount~Accounts Day Book  salesMan Wise"
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Every summed column is totalled.
                    SqlSumFields = "GrossAmt,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    strReportname = "Accounts"
                    strReportKey = "Accounts SalesStaff Wise"
                    SqlFormatFields = "GrossAmt,Vat,NonTaxable,Taxable,TaxAmt,CGST,SGST,IGST,NetAmount"
                    SqlColumnWidth = "0,0,0,0,0,200,100,100,100,100,100,100,100,100,100,200"
                    StrDuplicateFields = ""

                Case "Bill wise Loyalty Profit Report"
                    ' Newest bills first; among bills of the same date, the highest number comes
                    ' first.
                    StrGroupBy = " order by InvDate desc ,Invno desc"
                    ' SaleValue 1000, SaleWithOutCashDiscValue 950 and Profit 200 give
                    ' LoyaltyProfitPer 95. PointCalculationProfit is then 200 / 100 × 95 = 190,
                    ' and [25PerwiseLoyalty] is 190 × 25 / 100 = 47.5. The last alias is bracketed
                    ' because it starts with a digit.
                    StrFields = "InvDate,Invno,PartyCode , MobileNo,(SaleValue) as NetAmount,CashDiscount ," &
                                "(SaleWithOutCashDiscValue) as BillAmount,Profit, (SaleWithOutCashDiscValue*100)/(SaleValue) as LoyaltyProfitPer ," &
                                " ((Profit/100 )*((SaleWithOutCashDiscValue*100)/(SaleValue)))  as PointCalculationProfit ,((((Profit/100 )*((SaleWithOutCashDiscValue*100)/(SaleValue))) * 25 ) / 100) as [25PerwiseLoyalty]"
                    ' Rows come from [ProfitStatementWithOutCashDisc], with the filter and
                    ' ordering appended.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from [ProfitStatementWithOutCashDisc] <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' [25PerwiseLoyalty] is bracketed in the total list just as in the SQL.
                    SqlSumFields = "NetAmount,CashDiscount,BillAmount,pROFIT,PointCalculationProfit,[25PerwiseLoyalty]"
                    strReportname = "Analysis"
                    ' The key "Daily Loyalty Profit" differs from the node text.
                    strReportKey = "Daily Loyalty Profit"
                    SqlFormatFields = "NetAmount,CashDiscount,BillAmount,Profit,[LoyaltyProfitPer],PointCalculationProfit,[25PerwiseLoyalty]"
                    ' Five zeros, then 200 for each column.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    ' The notice is raised every time one of the profit reports is selected. This
                    ' method itself runs no query.
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)

                Case "Daily Profit Statement"
                    ' One row per date, newest first.
                    StrGroupBy = "group by InvDate order by InvDate desc"
                    ' profitPer is profit as a percentage of purchase value: sale 1200, purchase
                    ' 1000 and profit 200 give 20. When the purchase total is zero, profit is
                    ' divided by itself instead, which gives 100 for any nonzero profit.
                    StrFields = "InvDate,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(Profit) as Profit,Sum(profit)/( case when Sum(PurchaseValue)=0 then Sum(profit) else sum(PurchaseValue) end )*100 as profitPer "
                    ' Sums come from profitstatement, filtered, then grouped by date.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' The three value columns are totalled; profitPer is not.
                    SqlSumFields = "SaleValue,PurchaseValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "Daily Profit Statement"
                    ' profitPer is formatted but left out of the total list.
                    SqlFormatFields = "SaleValue,PurchaseValue,Profit,profitPer"
                    ' Five zeros, then 200 for each column.
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)
                Case "Daily Profit Statement With Tax"
                    ' One row per date, newest first, as in the plain statement.
                    StrGroupBy = "group by InvDate order by InvDate desc"
                    ' ProfitWithTax is aliased to Profit so the total and format lists match the
                    ' plain statement. Both cases share the key "Daily Profit Statement".
                    StrFields = "InvDate,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(ProfitWithTax) as Profit,Sum(ProfitWithTax)/( case when Sum(PurchaseValue)=0 then Sum(ProfitWithTax) else sum(PurchaseValue) end )*100 as profitPer"
                    ' Same source and shape as the plain daily statement.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Totals use the alias Profit, which here holds the summed ProfitWithTax.
                    SqlSumFields = "SaleValue,PurchaseValue,Profit"
                    strReportname = "Analysis"
                    ' This key matches the plain daily statement's key.
                    strReportKey = "Daily Profit Statement"
                    SqlFormatFields = "SaleValue,PurchaseValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)

                Case "Daily Profit Statement BillWise"
                    ' Bills sort with the newest date first, then by ascending Invid within a
                    ' date.
                    StrGroupBy = "group by InvDate,Invid,InvNo order by InvDate desc ,Invid "
                    ' Invid is grouped so that bills sharing a number on the same date stay apart.
                    ' It is also selected as a column.
                    StrFields = "InvDate,invid,InvNo,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(Profit) as Profit,Sum(profit)/( case when Sum(PurchaseValue)=0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' Same source as the daily statements, grouped per bill.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                    SqlSumFields = "SaleValue,PurchaseValue,Profit"
                    strReportname = "Analysis"
                    ' This case has its own key, "Daily Profit Statement BillWise".
                    strReportKey = "Daily Profit Statement BillWise"
                    SqlFormatFields = "SaleValue,PurchaseValue,Profit,profitPer"
                    ' The 0 in the seventh position lines up with invid, the second data column,
                    ' so that column gets no width.
                    SqlColumnWidth = "0,0,0,0,0,200,0,200,200,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)

                Case "ItemWise Profit Statement"
                    ' Same percentage rule as the daily statement, with PurchaseValue shown as
                    ' CostValue.
                    StrGroupBy = "group by ItemCode, ItemName order by ItemName"
                    ' CostValue is the alias of the summed PurchaseValue. A sale of 600 at a cost
                    ' of 500 with profit 100 gives a profitPer of 20.
                    StrFields = "ItemCode,ItemName,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' Grouped per item code and name, sorted by name.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                    ' Totals use the alias CostValue.
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    ' The key is spelled "ItemWise profit Statement", with a lowercase p.
                    strReportKey = "ItemWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)

                Case "CategoryWise Profit Statement"
                    ' The category name comes from the joined tblcategories and is grouped by its
                    ' qualified name. The manufacturer, agent and user statements below follow the
                    ' same pattern.
                    StrGroupBy = "group by tblcategories.category order by tblcategories.category"
                    ' The category is read from the joined tblcategories row.
                    StrFields = "category,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' The inner join drops profit rows whose categoryID has no tblcategories row.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement inner join tblcategories on profitstatement.categoryID=tblcategories.categoryID <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' Same totals as the item-wise statement.
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    strReportKey = "CategoryWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)
                Case "ManufactureWise Profit Statement"
                    ' Groups and sorts by the qualified manufacturer name.
                    StrGroupBy = "group by tblmanufacturer.mnfname order by tblmanufacturer.mnfname"
                    ' mnfname is shown as Manufacturer.
                    StrFields = "mnfname as Manufacturer,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' The inner join drops profit rows whose mnfID has no tblmanufacturer row.
                    sqlQuery = "select distinct 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement inner join tblmanufacturer on profitstatement.mnfID=tblmanufacturer.mnfID <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "SaleValue,CostValue,Profit"
                    strReportname = "Analysis"
                    ' The key reads "ManufacturerWise profit Statement", while the node reads
                    ' "ManufactureWise".
                    strReportKey = "ManufacturerWise profit Statement"
                    SqlFormatFields = "SaleValue,CostValue,Profit,profitPer"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200,200,200"
                    StrDuplicateFields = ""
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)
                Case "AgentWise Profit Statement"
                    ' Groups and sorts by the qualified agent name.
                    StrGroupBy = "group by tblAgent.agentName order by tblAgent.agentName"
                    ' AgentName is shown as Agent.
                    StrFields = "AgentName as Agent,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' The inner join drops profit rows whose agentID has no tblAgent row.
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
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. (Sales without ) For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)
                Case "UserWise Profit Statement"
                    ' Groups and sorts by the qualified user name.
                    StrGroupBy = "group by tblUsermaster.UserName order by tblUsermaster.UserName"
                    ' UserName is shown under its own name.
                    StrFields = "UserName as UserName,sum(SaleValue) as SaleValue,sum(PurchaseValue) as CostValue,sum(Profit) as Profit,Sum(profit)/(case when Sum(PurchaseValue) = 0 then Sum(Profit) else Sum(PurchaseValue) end )*100 as profitPer"
                    ' The inner join drops profit rows whose UserID has no tblUsermaster row.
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
                    NotifyIcon("Ignore this report if you feel the Values are not maching with your perspective",
                               "The term Profit is a vague term. It is because different mindset will have a different perception of profit. For e.g. profits can be the net profit, gross profit, before tax profit, profit per share or the rate of profit etc. There is no clearly defined profit rules.",
                               5000)
                Case "Fast Moving Item"
                    ' The ORDER BY ranks items by their summed quantity, highest first.
                    StrGroupBy = "group by  ItemCode,ItemName order by qty desc"
                    ' Qty and Value are the summed quantity and sale value per item.
                    StrFields = "ItemCode,ItemName,sum(qty) as Qty,sum(SaleValue) as Value"
                    ' TOP 100 applies after the ORDER BY in StrGroupBy, so this returns the
                    ' hundred items with the highest summed quantity.
                    sqlQuery = "select top 100 'Profit' as OpenType,0 as column2,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from profitstatement <Filter> <SQLGROUPBY>"
                    sqlGraph1 = ""
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    SqlSumFields = "Qty,Value"
                    strReportname = "Analysis"
                    strReportKey = "Fast Moving Item"
                    ' Only Value is in the format list, while both columns are totalled.
                    SqlFormatFields = "Value"
                    SqlColumnWidth = "0,0,0,0,0,200,200,200,200"
                    StrDuplicateFields = ""
                Case "High Volume Sales Items"
                    ' Same shape as Fast Moving Item but ranked by Value. An ORDER BY may use the
                    ' select alias, which a GROUP BY may not.
                    StrGroupBy = "group by  ItemCode,ItemName order by Value desc"
                    ' Same columns as Fast Moving Item.
                    StrFields = "ItemCode,ItemName,sum(qty) as Qty,sum(SaleValue) as Value"
                    ' TOP 100 again keeps the hundred highest by the ORDER BY in StrGroupBy.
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

                Case "Repacking Day Book"
                    ' Repacking bills show number, date, time, reference, tax mode and amount
                    ' columns.
                    StrFields = "InvNo,InvDate,InvTime,RefNo,TaxMode,GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,RoundOff,BillAmt"
                    ' Bills sort by date, then bill id.
                    StrGroupBy = " order  by InvDate,InvId"
                    ' Repacking reads its own header table under the same five lead columns as the
                    ' sales day book.
                    sqlQuery = "SELECT  'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM   " & mstrDataTableName & " <Filter> <SQLGROUPBY>"
                    ' The repacking charts group by salesman, cost centre, mode of payment and
                    ' user, instead of the agent and GST-type charts of the sales day book.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select CCName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by CCNAME order  by CCName~BillAmt~CCName~BillAmt~" & mstrDataTableName & " Report CostCenter Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select UserName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by UserName order  by UserName~BillAmt~UserName~BillAmt~" & mstrDataTableName & " Report User Wise"
                    ' The total list names header columns such as ItemDiscountTotal and CGSTTotal.
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    ' Five zeros, then widths in field order.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,150,150,100,50,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,130,120,100,100"
                    StrDuplicateFields = ""
                    ' For a repacking table the key is its name plus " Day Book".
                    strReportKey = mstrDataTableName & " Day Book"
                Case "Stock Transfer Day Book"
                    ' The source and destination cost centre names lead the columns, so this width
                    ' list has two more entries than the repacking day book.
                    StrFields = "CCName,DestCCName,InvNo,InvDate,InvTime,RefNo,TaxMode,GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,RoundOff,BillAmt"
                    ' Transfers sort by date, then bill id.
                    StrGroupBy = " order  by InvDate,InvId"
                    ' Same query shape as the repacking day book.
                    sqlQuery = "SELECT  'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,<SQLFIELDS> FROM   " & mstrDataTableName & " <Filter> <SQLGROUPBY>"
                    ' The third part is the literal SalesMan here, as in repacking, rather than
                    ' the table name plus Man.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by salesMan order  by SalesMan~BillAmt~" & "SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select CCName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by CCNAME order  by CCName~BillAmt~CCName~BillAmt~" & mstrDataTableName & " Report CostCenter Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select UserName , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by UserName order  by UserName~BillAmt~UserName~BillAmt~" & mstrDataTableName & " Report User Wise"
                    SqlSumFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    SqlFormatFields = "GrossAmt,ItemDiscountTotal,Discount,Taxable,NonTaxable,TaxAmt,VAT,CGSTTotal,SGSTTotal,IGSTTotal,CashDiscount,OtherExpense,RoundOff,BillAmt"
                    ' Two more widths than repacking, for the source and destination centre
                    ' columns.
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,150,150,100,50,100,100,100,100,100,200,100,130,100,130,100,100,100,100,100,100,130,120,100,100"
                    StrDuplicateFields = ""
                    ' For a transfer table the key is its name plus " Day Book".
                    strReportKey = mstrDataTableName & " Day Book"

                Case "Repacking Summary"
                    ' Summary columns for repacking, with VAT and without discounts.
                    StrFields = "Date,InvNo,GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,Roundoff,BillAmt"
                    ' Summary rows are joined to vw<table>Filter on date, and <Filter> follows the
                    ' join.
                    sqlQuery = "select distinct '" & mstrDataTableName & "BillDetail' as OpenType,0 as UniqueID,'1' as VchTypeID,0 as column4,0 as column5,<SQLFIELDS> from vw" & mstrDataTableName & "DayBookSummary inner join vw" & mstrDataTableName & "Filter on vw" & mstrDataTableName & "DayBookSummary.Date=vw" & mstrDataTableName & "Filter.InvDate    <Filter>"
                    ' Same four chart groupings as the repacking day book.
                    sqlGraph2 = "Select SalesMan , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by SalesMan order  by SalesMan~BillAmt~SalesMan~BillAmt~" & mstrDataTableName & " Report " & mstrDataTableName & " Man Wise"
                    sqlGraph3 = "Select CCNAME , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by CCNAME order  by CCNAME~BillAmt~CCNAME~BillAmt~" & mstrDataTableName & " Report CCNAME Wise"
                    sqlGraph4 = "Select MOP , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by MOP order  by MOP~BillAmt~MOP~BillAmt~" & mstrDataTableName & " Report MOP Wise"
                    sqlGraph5 = "Select USERNAME , Sum(BillAmt) as BillAmt  from " & mstrDataTableName & " <Filter> group by USERNAME order  by USERNAME~BillAmt~USERNAME~BillAmt~" & mstrDataTableName & " Report USERNAME Wise"
                    ' Every amount column in the field list is totalled.
                    SqlSumFields = "GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,RoundOff,BillAmt"
                    ' The key uses the same " Day Book Summary" suffix as the sales summaries.
                    strReportKey = mstrDataTableName & " Day Book Summary"
                    SqlFormatFields = "GrossAmt,Taxable,NonTaxable,TaxAmt,VAT,Roundoff,BillAmt"
                    SqlColumnWidth = "0,0,0,0,0,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""

                Case "Repacking Itemwise"
                    ' ItemID is grouped because it is the second lead column of the item query.
                    StrGroupBy = "group by ItemCode,ItemName,Manufacturer,Category,PLUNO,PGNAME,ItemID"
                    ' Rate and Taxper are summed like the amounts, so two lines at rate 10 give a
                    ' Rate of 20.
                    StrFields = "ItemCode,ItemName,Manufacturer,Category,PLUNO,(PGNAME) as ProductGroupName,sum(Qty) as Qty," & _
                                "sum(Rate) as Rate,sum(ItemAmount) as ItemAmount,sum(Taxper) as TaxPer,sum(Taxable) as Taxable," & _
                                "sum(VAT) as VAT,sum(NetAmount) as NetAmount"
                    ' ItemID is the second lead column of the item query.
                    sqlQuery = "select 'ItemAnalysis' as OpenType ,ItemID,0 as column3,0 as column4,0 as column5,<SQLFIELDS> from " & mstrDataTableName & "item  <Filter>  <SQLGROUPBY>"
                    ' These charts sum netAmount, while the sales item-wise charts sum inetAmount.
                    sqlGraph1 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt desc ~NetAmt~ItemName~NetAmt~Fast Moving Item"
                    sqlGraph2 = "Select top 10 ItemName , Sum(netAmount) as NetAmt  from " & mstrDataTableName & "Item <Filter> group by ItemName order by netamt Asc ~NetAmt~ItemName~NetAmt~Slow Moving Item"
                    sqlGraph3 = "select distinct taxper,sum(NetAmount) as NetAmt from " & mstrDataTableName & "item <Filter> group by taxper~NetAmt~TaxPer~NetAmt~TaxPercentage Wise " & mstrDataTableName & ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""
                    ' The total list includes Rate, which is summed in the field list.
                    SqlSumFields = "Qty,Rate,ItemAmount,ItemDiscount,Taxable,CGST,SGST,IGST,VAT,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Itemwise"
                    SqlFormatFields = "Qty,Rate,ItemAmount,ItemDiscount,TaxPer,Taxable,CGST,SGST,IGST,VAT,NetAmount"
                    ' Five zeros, then 300 and 400 for code and name.
                    SqlColumnWidth = "0,0,0,0,0,300,400,200,200,150,200,100,100,100,100,100,100,100,100,100,100,100"
                    StrDuplicateFields = ""

                Case "Stock Transfer Itemwise"
                    ' Same grouping as repacking item-wise.
                    StrGroupBy = "group by ItemCode,ItemName,Manufacturer,Category,PLUNO,PGNAME,ItemID"
                    StrFields = "ItemCode,ItemName,Manufacturer,Category,PLUNO,(PGNAME) as ProductGroupName,sum(Qty) as Qty," & _
                                "sum(Rate) as Rate,sum(ItemAmount) as ItemAmount,sum(Taxper) as TaxPer,sum(Taxable) as Taxable," & _
                                "sum(VAT) as VAT,sum(NetAmount) as NetAmount"
                    ' Same query shape as the repacking item query, on the transfer line table.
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

                Case "Repacking Details"
                    ' Bill columns lead, followed by the item columns of each line.
                    StrFields = "InvDate,InvNo,RefNo,BillTime,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt,TypeofItem,ItemCode,ItemName,HSNCODE,Qty,TaxPer,TaxAmount,CompCessQty,CessPercent,cessAmount,NetAmount"
                    ' Lines sort by date, then bill id, keeping each bill's lines together.
                    StrGroupBy = " order by InvDate,InvId"
                    ' One row per repacking line from vw<table>DayBookDetailGST.
                    sqlQuery = "select 'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS>  from vw" & mstrDataTableName & "DayBookDetailGST <Filter> <SQLGROUPBY>"
                    ' Top ten HSN codes by summed BillAmt from the detail view.
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from vw" & mstrDataTableName & "DayBookDetailGST <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODE"
                    ' Quantity, tax, cess and line net amount are totalled.
                    SqlSumFields = "Qty,TaxAmount,cessAmount,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Detail GST"
                    ' This copies the list as it stands, so the formatted columns are the totalled
                    ' ones.
                    SqlFormatFields = SqlSumFields
                    ' Five zeros, then one width per column in field order.
                    SqlColumnWidth =
                        "0,0,0,0,0,100,100,100,100,130,200,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,100,100,100,100,100,100,100,100"
                    ' Bill-level columns that repeat on each line row of the same bill.
                    StrDuplicateFields =
                        "InvDate,InvNo,RefNo,BillTime,MOP,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt"
                    ' Only the HSN chart is used; slots two to five are cleared.
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""

                Case "Stock Transfer Details"
                    ' The source and destination centre names lead, then the bill and line
                    ' columns.
                    StrFields = "CCName,DestCCname,InvDate,InvNo,RefNo,BillTime,MOP,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt,ItemCode,ItemName,HSNCODE,Qty,TaxPer,TaxAmount,CompCessQty,CessPercent,cessAmount,NetAmount"
                    ' Lines sort by date, then bill id.
                    StrGroupBy = " order by InvDate,InvId"
                    ' One row per transfer line from vw<table>DayBookDetailGST, with the source
                    ' and destination names first.
                    sqlQuery = "select 'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,0 as column4,0 as column5,<SQLFIELDS>  from vw" & mstrDataTableName & "DayBookDetailGST <Filter> <SQLGROUPBY>"
                    ' Top ten HSN codes by summed BillAmt from the transfer detail view.
                    sqlGraph1 = "Select top 10 hsncode, Sum(BillAmt) as BillAmt  from vw" & mstrDataTableName & "DayBookDetailGST <Filter>  group by hsncode~BillAmt~HSNCODE~BillAmt~" & mstrDataTableName & " Report HSNCODE"
                    ' Bill-level amounts are totalled here as well as the line amounts.
                    SqlSumFields = "GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt,Qty,TaxAmount,CompCessQty,cessAmount,NetAmount"
                    strReportKey = mstrDataTableName & " Day Book Detail GST"
                    ' This copies the total list, so every totalled column is also formatted.
                    SqlFormatFields = SqlSumFields
                    SqlColumnWidth =
                        "0,0,0,0,0,100,100,100,100,100,100,130,200,130,100,200,50,100,100,100,100,100,100,100,100,100,100,100,100,100,100,200,300,200,100,50,100,100,100,100,100,100,100,100"
                    ' The same bill-level columns as the repacking details, repeated on each line
                    ' row.
                    StrDuplicateFields =
                        "InvDate,InvNo,RefNo,BillTime,MOP,GrossAmt,Taxable,NonTaxable,TaxAmt,RoundOff,BillAmt"
                    ' Only the HSN chart is used; slots two to five are cleared.
                    sqlGraph2 = ""
                    sqlGraph3 = ""
                    sqlGraph4 = ""
                    sqlGraph5 = ""


            End Select
        Catch ex As Exception

        End Try



    End Function

End Class
