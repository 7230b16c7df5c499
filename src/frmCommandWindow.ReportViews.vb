' Drops and recreates every reporting view over the voucher tables through one routine,
' CreatingReportViews, in a partial piece of the command window form. The routine walks a fixed
' list of voucher kinds and maps each name to a table stem and a view-name stem. For each view it
' issues a DROP whose failure is ignored, then a CREATE, all through one sqlControl object. Within
' a pass, a view that another view selects from, such as vWtempViewWithFilter or
' vWtempOrderViewWithFilter, is created before the summary that reads it. The run ends by calling
' NotifyIcon, which happens only when no CREATE has failed.
Imports System.Data.SqlClient
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Download
Imports Google.Apis.Upload

Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Drops and recreates every reporting view for the voucher kinds in strLists, then shows a
    ''' notification. The views hold no data of their own, so running this any number of times gives
    ''' the same definitions. Between a drop and its create the view does not exist, so a report
    ''' reading it at that moment fails.
    ''' </summary>
    Private Sub CreatingReportViews()

        ' Any exception not caught by an inner Try ends the whole routine here, with no message.
        ' Only the DROP statements have their own handlers. A CREATE that fails, for example
        ' because a table or column it names is absent, jumps straight here. The views of the
        ' remaining passes then keep their old definitions, the view just dropped stays missing,
        ' and the notification is never shown.
        Try
            ' One sqlControl object carries every statement in turn, and this routine opens no
            ' transaction around them. Each DROP and CREATE therefore takes effect on its own as
            ' soon as Execute returns. Passes finished before a failure keep their new
            ' definitions.
            Dim DB As New sqlControl
            ' Several drops below are expected to fail when their view does not exist yet; each
            ' such exception is caught and ignored on its own.
            DB.ShowExceptionAutomatically = False
            ' The order of this list is the order of the passes. Order, SalesOrder and
            ' PurchaseOrder all map to one table and one view set, so that set is dropped and
            ' rebuilt three times with identical definitions. A name added here without its own
            ' branch falls into the Sales/Purchase branch. That branch expects tables tbl<Name>
            ' and tbl<Name>Item with the columns the Purchase item views use.
            Dim strLists() As String = {"Sales", "Purchase", "Order", "StockJournal", "SalesOrder", "PurchaseOrder", "Accounts", "Repacking", "StockTransfer"}
            ' strMainTable is the part after "tbl" in the base table names and strViewName the
            ' view name stem. Both are set only on passes other than Accounts.
            Dim strMainTable, strViewName As String

            ' i runs from 0 to 8 over the nine names. Each pass either builds the four accounting
            ' views or derives the two names and builds that kind's views.
            For i = 0 To UBound(strLists)


                ' Accounting vouchers use fixed view names over tblAccVoucher, so this pass does
                ' not use strMainTable or strViewName.
                If strLists(i) = "Accounts" Then

                    ' Dropping a view that does not exist raises an error. Catching it lets the
                    ' first run on a new database go on to the CREATE. Every drop below follows
                    ' this pattern.
                    Try
                        ' The empty Catch takes any exception, not only a view that does not
                        ' exist. If a drop fails for another reason, the view is still there. The
                        ' CREATE after it then raises an "already exists" error, which ends the
                        ' routine through the outer handler.
                        DB.Execute("drop view VWACCOUNTS")
                    Catch ex As Exception

                    End Try
                    ' A view's column names must be unique, so the second copies of CCID, StateID
                    ' and TaxModeID come out as Expr1, Expr2 and Expr3. TaxAmt appears both as VAT
                    ' and as TaxAmt. All joins are inner joins. A voucher whose salesman, user,
                    ' cost centre, state, ledger, voucher type or tax mode has no matching row is
                    ' left out here. vwAccountsFilter, which reads tblAccVoucher alone, still
                    ' returns that voucher.
                    DB.Execute("CREATE VIEW [dbo].[VWACCOUNTS] AS SELECT        dbo.tblCostCentre.CCID AS Expr1, dbo.tblUserMaster.UserName, dbo.tblStates.StateCode, dbo.tblEmployee.Name AS SalesMan, dbo.tblLedger.Fax AS TAXNO, dbo.tblCostCentre.CCName, dbo.tblStates.State, " & _
                        " dbo.tblEmployee.EmpID, dbo.tblStates.StateId, dbo.tblTaxMode.TaxModeID, dbo.tblLedger.LID, dbo.tblTaxMode.TaxMode, dbo.tblUserMaster.UserID, dbo.tblVchType.ParentID, dbo.tblAccVoucher.InvId, dbo.tblAccVoucher.InvNo, " & _
                        "   dbo.tblAccVoucher.Prefix, dbo.tblAccVoucher.InvDate, dbo.tblAccVoucher.VchType, dbo.tblAccVoucher.DebitCredit, dbo.tblAccVoucher.ACCLedgerID, dbo.tblAccVoucher.LedgerId, dbo.tblAccVoucher.GrossAmt,  " & _
                        "   dbo.tblAccVoucher.TaxAmt as VAT,dbo.tblAccVoucher.BlnHold as BlnHold, dbo.tblAccVoucher.TaxAmt as TaxAmt, dbo.tblAccVoucher.BillAmt, dbo.tblAccVoucher.Cancelled, dbo.tblAccVoucher.SalesManID, dbo.tblAccVoucher.Taxable, dbo.tblAccVoucher.NonTaxable, dbo.tblAccVoucher.VchTypeID,  " & _
                        " dbo.tblAccVoucher.CCID, dbo.tblAccVoucher.PartyAddress, dbo.tblAccVoucher.NetAmount, dbo.tblAccVoucher.BillTime AS INVTIME, dbo.tblAccVoucher.StateID AS Expr2, dbo.tblAccVoucher.GSTType,isnull(dbo.tblAccVoucher.SystemName,'') as Systemname, dbo.tblAccVoucher.CGSTTotal,  " & _
                            " dbo.tblAccVoucher.SGSTTotal, dbo.tblAccVoucher.IGSTTotal, dbo.tblAccVoucher.BillType, dbo.tblAccVoucher.EffectiveDate, dbo.tblAccVoucher.MobileNo, dbo.tblAccVoucher.Email, dbo.tblAccVoucher.TaxType,  " & _
                            " dbo.tblAccVoucher.QtyTotal, dbo.tblAccVoucher.REconciled, dbo.tblAccVoucher.Status, dbo.tblAccVoucher.ChequeNo, dbo.tblAccVoucher.BankName, dbo.tblAccVoucher.PartyGSTIN, dbo.tblAccVoucher.TaxModeID AS Expr3, " & _
                            " dbo.tblAccVoucher.Party FROM            dbo.tblAccVoucher INNER JOIN                        " & _
                            " dbo.tblEmployee ON dbo.tblAccVoucher.SalesManID = dbo.tblEmployee.EmpID INNER JOIN " & _
                            "   dbo.tblUserMaster ON dbo.tblAccVoucher.UserID = dbo.tblUserMaster.UserID INNER JOIN  " & _
                            " dbo.tblCostCentre ON dbo.tblAccVoucher.CCID = dbo.tblCostCentre.CCID INNER JOIN  " & _
                            " dbo.tblStates ON dbo.tblAccVoucher.StateID = dbo.tblStates.StateId INNER JOIN " & _
                            " dbo.tblLedger ON dbo.tblAccVoucher.LedgerId = dbo.tblLedger.LID INNER JOIN" & _
                            " dbo.tblVchType ON dbo.tblAccVoucher.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN" & _
                            " dbo.tblTaxMode ON dbo.tblAccVoucher.TaxModeID = dbo.tblTaxMode.TaxModeID")

                    ' VWACCOUNTSDETAIL joins only voucher type, lines, ledger, state and HSN code,
                    ' with no employee, user, cost centre or tax mode join. A voucher that
                    ' VWACCOUNTS leaves out for lacking a salesman or user row can still appear
                    ' here, once per line.
                    Try
                        ' In the view created next, LName and LAliasName follow the header's
                        ' LedgerId through the tblLedger join. LedgerName is looked up from each
                        ' line's LID, and AccLedgerName from the header's ACCLedgerID. One row can
                        ' therefore show two different ledgers. A voucher for ledger 5 whose line
                        ' posts to ledger 9 shows ledger 5's LName beside ledger 9's LedgerName.
                        ' HSNCODE and TaxClassID come from the header ledger's HSNID, not from
                        ' anything on the line.
                        DB.Execute("drop view VWACCOUNTSDETAIL")
                    Catch ex As Exception

                    End Try

                    ' One row per voucher line. Joining tblAccVoucherItem repeats header columns
                    ' such as GrossAmt and BillAmt on every line, so summing them over this view
                    ' counts a two-line voucher's header twice. AccLedgerName and LedgerName come
                    ' from correlated subqueries. Each yields NULL when no ledger has that Lid,
                    ' and raises an error at query time if more than one does. The HSN join is a
                    ' left outer join, so a ledger without an HSN code still shows, with NULL HSN
                    ' columns.
                    DB.Execute(" CREATE VIEW [dbo].[VWACCOUNTSDETAIL] AS " & _
                                " SELECT        dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, dbo.tblVchType.ParentID, dbo.tblAccVoucher.InvId, dbo.tblAccVoucher.InvNo, dbo.tblAccVoucher.Prefix, dbo.tblAccVoucher.InvDate, dbo.tblAccVoucher.DebitCredit, " & _
                                " dbo.tblAccVoucher.ACCLedgerID, isnull(dbo.tblAccVoucher.SystemName , '' ) as Systemname, (select LName from tblledger O where o.Lid =tblAccVoucher.ACCLedgerID ) as AccLedgerName  ,  dbo.tblAccVoucher.TaxModeID,  (select LName from tblledger n where n.Lid =tblAccVoucherItem.LID ) as LedgerName  , dbo.tblAccVoucher.LedgerId, dbo.tblAccVoucher.Party, dbo.tblAccVoucher.TaxAmt, dbo.tblAccVoucher.GrossAmt, dbo.tblAccVoucher.BillAmt, " & _
                                " dbo.tblAccVoucher.Cancelled, dbo.tblAccVoucher.SalesManID, dbo.tblAccVoucher.Taxable, dbo.tblAccVoucher.NonTaxable, dbo.tblAccVoucher.VchTypeID, dbo.tblAccVoucher.CCID, dbo.tblAccVoucher.PartyAddress, " & _
                                " dbo.tblAccVoucher.UserID,dbo.tblAccVoucher.BlnHold as BlnHold, dbo.tblAccVoucher.CashDiscount, dbo.tblAccVoucher.BillTime, dbo.tblAccVoucher.StateID, dbo.tblAccVoucher.GSTType, dbo.tblAccVoucher.CGSTTotal, dbo.tblAccVoucher.SGSTTotal, dbo.tblAccVoucher.IGSTTotal, " & _
                                " dbo.tblAccVoucher.PartyGSTIN, dbo.tblAccVoucher.BillType, dbo.tblAccVoucher.EffectiveDate, dbo.tblAccVoucher.MobileNo, dbo.tblAccVoucher.Email, dbo.tblAccVoucher.QtyTotal, dbo.tblAccVoucher.Status, dbo.tblAccVoucher.ChequeNo, dbo.tblAccVoucher.BankName, dbo.tblLedger.LName, " & _
                                " dbo.tblLedger.LAliasName, dbo.tblAccVoucherItem.Qty, dbo.tblAccVoucherItem.TaxPer,  " & _
                                " dbo.tblAccVoucherItem.TaxAmount, dbo.tblAccVoucherItem.CGSTTaxAmt AS CGST, dbo.tblAccVoucherItem.SGSTTaxAmt AS SGST, dbo.tblAccVoucherItem.IGSTTaxAmt AS IGST, dbo.tblAccVoucherItem.INetAmount AS NetAmount,  " & _
                                " dbo.tblStates.State, dbo.tblHSNCode.HSNID, dbo.tblAccVoucherItem.CGSTTaxPer, dbo.tblAccVoucherItem.SGSTTaxPer, dbo.tblAccVoucherItem.IGSTTaxPer" & _
                                " FROM            dbo.tblAccVoucher INNER JOIN  " & _
                                " dbo.tblVchType ON dbo.tblAccVoucher.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN   " & _
                                " dbo.tblAccVoucherItem ON dbo.tblAccVoucher.InvId = dbo.tblAccVoucherItem.InvID INNER JOIN  " & _
                                " dbo.tblLedger ON dbo.tblAccVoucher.LedgerId = dbo.tblLedger.LID INNER JOIN    " & _
                                " dbo.tblStates ON dbo.tblAccVoucher.StateID = dbo.tblStates.StateId LEFT OUTER JOIN  " & _
                                " dbo.tblHSNCode ON dbo.tblLedger.HSNID = dbo.tblHSNCode.HSNID")
                    ' The summary created next groups by h.VchTypeID as well as ParentID. Two
                    ' voucher types under one ParentID therefore give separate rows for the same
                    ' date, each with its own number range. In each number subquery, GROUP BY
                    ' AutoNum, Prefix makes AutoNum a single value per group, so HAVING(AutoNum =
                    ' MIN(AutoNum)) holds for every group. The lowest and highest entries are
                    ' chosen by TOP (1) with ORDER BY AutoNum and AutoNum DESC. Two prefixes
                    ' sharing the extreme AutoNum tie, and TOP (1) then returns either one.
                    Try
                        ' VAT repeats ROUND(SUM(TaxAmt), 3) and Expr1 repeats the Taxable total. A
                        ' report bound to either name reads the same figure as its twin.
                        DB.Execute("drop view VWACCOUNTSSUMMARY")
                    Catch ex As Exception

                    End Try

                    ' One row per invoice date and voucher type. InvNo is that day's number range
                    ' for the voucher type: Prefix + AutoNum of the lowest and of the highest
                    ' AutoNum, joined by '-'. For example, prefix 'A' with AutoNum 5 to 12 gives
                    ' 'A5-A12'. Totals are rounded to three decimals after summing. Three values
                    ' of 0.0004 therefore sum to 0.0012 and show as 0.001, where rounding each
                    ' first would give 0. No filter is applied, so cancelled and held vouchers are
                    ' counted.
                    DB.Execute("CREATE VIEW [dbo].[VWACCOUNTSSUMMARY] AS " & _
                                "Select  v.VchType, h.InvDate As Date,  " & _
                                            "(SELECT        TOP (1) Prefix + CAST(AutoNum AS varchar(10)) AS Expr1 " & _
                                            "   From dbo.tblAccVoucher " & _
                                            "   Where (InvDate = h.InvDate) And (VchTypeID = h.VchTypeID) " & _
                                            "   Group By AutoNum, Prefix " & _
                                            "   HAVING(AutoNum = MIN(AutoNum)) " & _
                                            "ORDER BY AutoNum) + '-' +  " & _
                                            "(SELECT        TOP (1) Prefix + CAST(AutoNum AS varchar(10)) AS Expr1 " & _
                                            "   From dbo.tblAccVoucher AS tblAccVoucher_1 " & _
                                            "   Where (InvDate = h.InvDate) And (VchTypeID = h.VchTypeID) " & _
                                            "   Group By AutoNum, Prefix " & _
                                            "   HAVING(AutoNum = MAX(AutoNum)) " & _
                                            "ORDER BY AutoNum DESC) AS InvNo, ROUND(SUM(h.GrossAmt), 3) AS GrossAmt, ROUND(SUM(h.TaxAmt), 3) AS TaxAmt, ROUND(SUM(h.TaxAmt), 3) AS VAT, ROUND(SUM(h.Taxable), 3) AS Taxable, " & _
                                            "ROUND(SUM(h.NonTaxable), 3) As NonTaxable, ROUND(SUM(h.CashDiscount), 3) As CashDiscount, ROUND(SUM(h.CGSTTotal), 3) As CGST, ROUND(SUM(h.SGSTTotal), 3) As SGST, ROUND(SUM(h.IGSTTotal), 3) As IGST, " & _
                                            "ROUND(SUM(h.BillAmt), 3) As BillAmt, ROUND(SUM(h.Taxable), 3) As Expr1, v.ParentID From dbo.tblAccVoucher AS h INNER Join " & _
                                            "dbo.tblVchType AS v ON h.VchTypeID = v.VchTypeID Group By h.InvDate, v.ParentID, h.VchTypeID, v.VchType ")


                    ' Accounts is the seventh pass, after Sales, Purchase, the three order names
                    ' and StockJournal. If any of its four CREATEs fails, the outer handler ends
                    ' the run before the Repacking and StockTransfer passes. Those views then keep
                    ' their earlier definitions, or stay absent on a new database.
                    Try
                        ' vwAccountsFilter exposes only IDs, flags and dates, such as LedgerId,
                        ' Cancelled and EffectiveDate, and no amounts. Unlike VWACCOUNTS it
                        ' returns SystemName as stored, so a NULL there stays NULL rather than
                        ' becoming ''. A test such as SystemName = '' matches a VWACCOUNTS row but
                        ' not the same voucher here.
                        DB.Execute("drop view vwAccountsFilter")
                    Catch ex As Exception

                    End Try
                    ' Header columns of tblAccVoucher only, with no joins, so every voucher
                    ' appears here even when a join in VWACCOUNTS would drop it.
                    DB.Execute("CREATE VIEW [dbo].[vwAccountsFilter] " & _
                    " AS SELECT      InvId,debitcredit, TaxModeID, Cancelled, SalesManID, VchTypeID, CCID, UserID, StateID, EffectiveDate, InvDate ,Billtype, GSTType,SystemName,LedgerId FROM dbo.tblAccVoucher    " & _
                            " ")
                Else
                    ' All three order names read tblOrder and tblOrderItem and share the Orders
                    ' view set.
                    If strLists(i) = "Order" Or strLists(i) = "SalesOrder" Or strLists(i) = "PurchaseOrder" Then
                        ' strMainTable 'Order' makes the bodies below read tblOrder and
                        ' tblOrderItem. strViewName 'Orders' names the views Orders, OrdersItem,
                        ' vwOrdersDayBookDetailGST and vwOrdersDayBookSummary.
                        ' vWtempOrderViewWithFilter is written out in full and reads tblorder
                        ' directly, so it does not depend on either variable.
                        strMainTable = "Order"
                        strViewName = "Orders"
                    ElseIf strLists(i) = "StockTransfer" Then
                        ' Stock transfers read tblStockJournal but get their own view names, so
                        ' the StockJournal and StockTransfer passes both read that table.
                        strMainTable = "StockJournal"
                        ' With strMainTable 'StockJournal' and strViewName 'StockTransfer', the
                        ' filter and day book summary bodies build their table name as tbl plus
                        ' strMainTable. The summary's second subquery, for example, becomes 'FROM
                        ' dbo.tblStockJournal AS StockJournal_1'. The StockTransfer and
                        ' StockTransferItem bodies name tblStockJournal themselves.
                        strViewName = strLists(i)
                    Else
                        ' For Sales, Purchase, StockJournal and Repacking the table and view names
                        ' both follow the list entry.
                        strMainTable = strLists(i)
                        ' strMainTable and strViewName are declared outside the loop and keep the
                        ' previous pass's values. Every pass other than Accounts assigns both here
                        ' before any SQL uses them, so no earlier name reaches a query. For Sales
                        ' this gives tblSales and tblSalesItem, with views such as SalesItem and
                        ' vwSalesDayBookSummary.
                        strViewName = strLists(i)
                    End If


                    ' Each branch builds the header view, the Item view and the day book views for
                    ' one kind. The SQL is written out per branch, so a column added to one branch
                    ' is not added to the others.
                    If strViewName = "Repacking" Then
                        ' Amounts in the Repacking header are rounded to three decimals per entry,
                        ' but VAT is the raw TaxAmt. VAT and TaxAmt can therefore differ past the
                        ' third decimal: a stored 12.3456 shows as VAT 12.3456 and TaxAmt 12.346.
                        ' Expr1 repeats the cost centre's CCID. EffectiveDate is InvDate renamed,
                        ' so a filter on it matches the invoice date.
                        Try
                            ' The inner joins to tax mode, salesman, user, cost centre and voucher
                            ' type each leave out an entry without a match. An entry whose
                            ' SalesManID has no tblEmployee row is absent from Repacking.
                            ' vwRepackingFilter and vwRepackingDayBookSummary still count it,
                            ' because they read tblrepacking without those joins.
                            DB.Execute("drop view " & strViewName & " ")
                        Catch ex As Exception

                        End Try
                        ' Non-order views return '' as OrderStatus so that every header view has
                        ' that column. AnyWhere joins text columns with +. Under SQL Server's
                        ' default CONCAT_NULL_YIELDS_NULL, a NULL in any part makes the whole
                        ' AnyWhere NULL, even where that part is wrapped in isnull for its own
                        ' column. InvTime keeps the last seven characters of CONVERT style 100,
                        ' which is 19 characters long and ends in hh:miAM or hh:miPM. LEN 19 minus
                        ' 6 gives start 13, so the result is for example '10:07PM', or ' 3:07PM'
                        ' with a leading space for a one-digit hour.
                        DB.Execute(" Create VIEW [dbo].[Repacking] AS " & _
                                    " select '' as OrderStatus, dbo.tblrepacking.InvId, dbo.tblrepacking.VchTypeID, dbo.tblrepacking.CCID, dbo.tblCostCentre.CCID as Expr1, dbo.tblrepacking.InvNo + dbo.tblrepacking.RefNo + dbo.tblUserMaster.UserName +  " & _
                                    " dbo.tblEmployee.Name + dbo.tblrepacking.MOP +  dbo.tblCostCentre.CCName AS AnyWhere," & _
                                    "dbo.tblrepacking.InvDate,AutoNum, dbo.tblrepacking.Prefix ,dbo.tblrepacking.RefNo, dbo.tblrepacking.InvNo, SUBSTRING(CONVERT(Varchar(19), dbo.tblrepacking.BillTime, 100),  " & _
                                    "LEN(CONVERT(Varchar(19), dbo.tblrepacking.BillTime, 100)) - 6, 7) AS InvTime, dbo.tblrepacking.BillTime, dbo.tblUserMaster.UserName,   dbo.tblEmployee.Name AS SalesMan, isnull(dbo.tblrepacking.MOP,'') as MOP ,isnull(dbo.tblrepacking.Systemname,'') as Systemname , " & _
                                    " dbo.tblrepacking.TaxAmt AS VAT,   dbo.tblCostCentre.CCName, round(dbo.tblrepacking.GrossAmt,3)as GrossAmt,round( dbo.tblrepacking.TaxAmt,3) as TaxAmt,  dbo.tblrepacking.InvDate as EffectiveDate, round(dbo.tblrepacking.Taxable,3) as Taxable, " & _
                                    " round(dbo.tblrepacking.NonTaxable,3) as NonTaxable, " & _
                                    " round(isnull(dbo.tblrepacking.RoundOff,0),3) as RoundOff, Round(dbo.tblrepacking.NetAmount,3) as NetAmount, " & _
                                    "round( dbo.tblrepacking.BillAmt,3) as BillAmt, dbo.tblrepacking.Cancelled, dbo.tblEmployee.EmpID,dbo.tblTaxMode.TaxModeID,dbo.tblTaxMode.TaxMode, dbo.tblUserMaster.UserID,  " & _
                                    "SalesManID, dbo.tblVchType.ParentID, dbo.tblrepacking.blnHold " & _
                                    "FROM  dbo.tblrepacking INNER JOIN" & _
                                    " dbo.tblTaxMode ON dbo.tblrepacking.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN" & _
                                    " dbo.tblEmployee ON dbo.tblrepacking.SalesManID = dbo.tblEmployee.EmpID  INNER JOIN" & _
                                    " dbo.tblUserMaster ON dbo.tblrepacking.UserID = dbo.tblUserMaster.UserID INNER JOIN" & _
                                    " dbo.tblCostCentre ON dbo.tblrepacking.CCID = dbo.tblCostCentre.CCID   INNER JOIN  " & _
                                    " dbo.tblVchType ON dbo.tblrepacking.VchTypeID = dbo.tblVchType.VchTypeID")

                        ' RepackingItem is the line-level companion of Repacking. Its BillTime is
                        ' the seven-character time text, not the stored datetime. Sorting on it as
                        ' text puts ' 3:07PM' before '10:07AM', because the leading space sorts
                        ' ahead of digits.
                        Try
                            ' Taxable, VAT and NetAmount are rounded per line before any report
                            ' sums them. Two lines of 0.0004 each show 0 and total 0, where
                            ' summing first would round to 0.001. TaxAmount repeats VAT without
                            ' the rounding, and both are 0 for intItemType 1. IcessAmt and
                            ' IQtyCompCessAmt pass through unchanged for every line type.
                            DB.Execute("drop view " & strViewName & "Item ")
                        Catch ex As Exception

                        End Try
                        ' Lines with intItemType 1 show their Qty and Rate but 0 in ItemAmount,
                        ' Taxable, VAT, NetAmount and TaxAmount, so sums over this view count only
                        ' the other lines. A NULL intItemType is not equal to 1 and keeps its
                        ' amounts. ItemAmount for other lines is Qty * Rate, for example 3 at 12.5
                        ' gives 37.5. The inner joins leave out any line whose item, manufacturer,
                        ' category, product group or HSN code has no match.
                        DB.Execute("Create VIEW [dbo].[RepackingItem] AS " & _
                "SELECT        '' as OrderStatus, dbo.tblrepacking.InvDate, SUBSTRING(CONVERT(Varchar(19), dbo.tblrepacking.BillTime, 100), LEN(CONVERT(Varchar(19), dbo.tblrepacking.BillTime, 100)) - 6, 7) AS BillTime, dbo.tblrepacking.InvNo, " & _
                " dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName,  dbo.tblrepackingItem.Qty , dbo.tblrepackingItem.Rate,  " & _
                " (case when tblrepackingItem.intItemType = 1 then 0 else dbo.tblrepackingItem.Qty * dbo.tblrepackingItem.Rate end )  AS ItemAmount, dbo.tblrepackingItem.TaxPer," & _
                "(case when tblrepackingItem.intItemType = 1 then 0 else round(dbo.tblrepackingItem.ITaxableAmount,3) end )   AS Taxable, " & _
                "(case when tblrepackingItem.intItemType = 1 then 0 else  round( dbo.tblrepackingItem.TaxAmount,3) end ) AS VAT,(case when tblrepackingItem.intItemType = 1 then 0 else round( dbo.tblrepackingItem.INetAmount,3) end ) AS NetAmount, dbo.tblrepacking.InvId,  " & _
                " dbo.tblrepacking.MOP, isnull(dbo.tblrepacking.Systemname,'') as Systemname, dbo.tblrepacking.TaxModeID, " & _
                    " dbo.tblrepacking.Cancelled, dbo.tblrepacking.SalesManID,dbo.tblItemMaster.PLUNo,  dbo.tblProductGroup.PGName,    dbo.tblCategories.Category, dbo.tblManufacturer.MnfName as Manufacturer, dbo.tblrepacking.VchTypeID, dbo.tblrepacking.CCID, dbo.tblrepacking.UserID,	  " & _
    "dbo.tblrepacking.InvDate as EffectiveDate, " & _
                        "                dbo.tblItemMaster.ItemID, dbo.tblCategories.CategoryID, dbo.tblManufacturer.MnfID, " & _
                "dbo.tblrepackingItem.IcessAmt, dbo.tblrepackingItem.IQtyCompCessAmt, " & _
                "       dbo.tblItemMaster.PGID, " & _
                "               dbo.tblItemMaster.HSNID, dbo.tblItemMaster.ProductType,dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, " & _
                " (case when tblrepackingItem.intItemType = 1 then 0 else   dbo.tblrepackingItem.TaxAmount end ) as TaxAmount, dbo.tblVchType.ParentID, dbo.tblrepacking.blnhold	   " & _
                "FROM            dbo.tblrepacking INNER JOIN " & _
                        "dbo.tblrepackingItem ON dbo.tblrepacking.InvId = dbo.tblrepackingItem.InvID INNER JOIN " & _
                        "dbo.tblItemMaster 	   ON dbo.tblrepackingItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN " & _
                        "dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN 	                           " & _
                        "dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN                       	 " & _
                        "    dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN  " & _
                        "	 dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID 								 " & _
                        " INNER JOIN  dbo.tblVchType ON dbo.tblrepacking.VchTypeID = dbo.tblVchType.VchTypeID")

                        ' The filter view holds only keys, flags and dates from tblrepacking, with
                        ' no amounts and no joins. Every entry in the table has a row here,
                        ' whatever its salesman, user or cost centre.
                        Try
                            ' MOP and systemName are returned as stored here, so NULLs stay NULL,
                            ' whereas the Repacking header turns both into ''. A test such as MOP
                            ' = '' matches an entry's header row but not its row in this view.
                            DB.Execute("drop view vw" & strViewName & "Filter ")
                        Catch ex As Exception

                        End Try
                        ' EffectiveDate is InvDate here, so filtering this view on EffectiveDate
                        ' filters on the invoice date.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "Filter] " & _
                        " AS SELECT        InvId, MOP, TaxModeID, Cancelled, SalesManID, VchTypeID, CCID, UserID, systemName,  " & _
                            "invdate as  EffectiveDate, InvDate FROM dbo.tbl" & strMainTable & "     " & _
                                    " ")


                        ' The outer FROM has only h and v (tblVchType), and columns such as
                        ' GrossAmt, Taxable and blnhold carry no prefix. Each resolves to
                        ' whichever of the two tables has it. A column of the same name added to
                        ' tblVchType would make the reference ambiguous and stop this CREATE. The
                        ' body reads h.FloodCessTot and h.AgentCommAmount, so tblrepacking must
                        ' have both columns.
                        Try
                            ' RoundOff values of 0.2, NULL and -0.1 total 0.1, because the NULL is
                            ' read as 0. In the other totals a NULL is skipped, and a group whose
                            ' values are all NULL gives NULL where RoundOff would give 0. VAT
                            ' repeats the TaxAmt total and Expr1 the Taxable total.
                            DB.Execute("drop view vw" & strViewName & "DayBookSummary ")
                        Catch ex As Exception

                        End Try
                        ' One row per invoice date, ParentID and blnhold. InvNo is the day's
                        ' range: Prefix plus the lowest AutoNum, a '-', then Prefix plus the
                        ' highest AutoNum. For example, prefix 'R' with numbers 5 to 12 gives
                        ' 'R5-R12'. The two subqueries filter on InvDate only, so every ParentID
                        ' and blnhold row of one date shows the same range. A NULL Prefix on the
                        ' first or last entry makes InvNo NULL. Totals read the table directly and
                        ' so include cancelled and held entries. RoundOff counts NULL as 0, while
                        ' other NULLs are skipped by SUM.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookSummary] " & _
                        " AS SELECT        (SELECT        TOP (1) Prefix + CAST(AutoNum AS varchar(10)) AS Expr1 " & _
                        "       FROM dbo.tbl" & strMainTable & " " & _
                        "       WHERE(InvDate = h.InvDate)  " & _
                        "                        GROUP BY AutoNum, Prefix  " & _
                        "                           HAVING(AutoNum = MIN(AutoNum))  " & _
                            "                        ORDER BY AutoNum) + '-' +  " & _
                            "(SELECT        TOP (1) Prefix + CAST(AutoNum AS varchar(10)) AS Expr1   " & _
                                        "FROM            dbo.tbl" & strMainTable & " AS " & strMainTable & "_1   WHERE(InvDate = h.InvDate) GROUP BY AutoNum, Prefix " & _
                                        "HAVING(AutoNum = MAX(AutoNum)) ORDER BY AutoNum DESC) AS InvNo ,ROUND(SUM(GrossAmt), 3) AS GrossAmt, ROUND(SUM(TaxAmt), 3) AS TaxAmt,  " & _
                                        " ROUND(SUM(TaxAmt), 3) AS VAT , ROUND(SUM(h.FloodCessTot), 3) AS FloodCessTot, " & _
                                        "ROUND(SUM(h.AgentCommAmount ), 3) AS AgentCommAmount,  " & _
                                        "   ROUND(SUM(Taxable), 3) AS Taxable, ROUND(SUM(NonTaxable), 3) AS NonTaxable, ROUND(SUM(isnull(RoundOff,0)), 3) AS RoundOff, " & _
                        "  ROUND(SUM(BillAmt), 3) AS BillAmt,  ROUND(SUM(Taxable),   3) AS Expr1, InvDate AS Date ,ParentID,blnhold " & _
                        "FROM            dbo.tbl" & strMainTable & " AS h  INNER JOIN  dbo.tblVchType AS v ON h.VchTypeID = v.VchTypeID " & _
                        "GROUP BY InvDate, v.ParentID,blnhold")


                        ' The detail view reaches the line table through tbl plus strMainTable
                        ' plus Item, which is tblRepackingItem on this pass. Header amounts such
                        ' as GrossAmt, Taxable, BillAmt, TaxAmt and RoundOff sit in the GROUP BY,
                        ' so they repeat unchanged on each row of an entry. FloodCessTot is
                        ' SUM(h.FloodCessTot) over the joined lines of the row instead. A header
                        ' flood cess of 10 on a row that merges two lines therefore shows 20.
                        Try
                            ' The type-1 test wraps the SUM, and IntItemType is in the GROUP BY,
                            ' so one value holds per row and the CASE yields 0 or the rounded sum
                            ' for the whole row. CompCessQty and IfloodCessAmt are not zeroed for
                            ' type 1. H.Systemname is returned as stored, not through isnull as in
                            ' the Repacking header.
                            DB.Execute("drop view vw" & strViewName & "DayBookDetailGST ")
                        Catch ex As Exception

                        End Try


                        ' Every column outside an aggregate must also appear in the GROUP BY. That
                        ' is why per-line fields such as TaxPer, TaxAmount, INetAmount and
                        ' IntItemType are listed there. A plain column added to the SELECT has to
                        ' be added to the GROUP BY too, or the CREATE fails. Because the grouping
                        ' goes down to line values, two lines of one entry with the same item and
                        ' tax figures merge into one row whose Qty is their sum. TypeofItem reads
                        ' intItemType 0 or NULL as 'Finished', 1 as 'Raw Material' and anything
                        ' else as 'Scrap'. The 1 rows get 0 in the taxable, tax and cess amount
                        ' columns.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookDetailGST] " & _
                                     " AS SELECT        H.InvId, H.VchTypeID, H.InvNo, H.InvDate, SUBSTRING(CONVERT(Varchar(19), H.BillTime, 100), LEN(CONVERT(Varchar(19), H.BillTime, 100)) - 6, 7) AS BillTime,  " & _
                                     "  H.MOP, H.Systemname as Systemname , H.TaxModeID,  ROUND(H.GrossAmt, 3) AS GrossAmt,    " & _
                                     "  ROUND(H.Taxable,   3) AS Taxable, ROUND(H.NonTaxable, 3) AS NonTaxable, H.SalesManID, " & _
                                     " H.Cancelled, ROUND(H.BillAmt, 3) AS BillAmt,   ROUND(H.TaxAmt, 3) AS TaxAmt, " & _
                                      "ROUND(SUM(h.FloodCessTot), 3) AS FloodCessTot, (H.Invdate) as EffectiveDate, ROUND(H.RoundOff, 3) AS RoundOff, dbo.tblItemMaster.HSNID, dbo.tblHSNCode.HSNCODE, " & _
                                      "SUM(HItem.Qty) AS Qty,   " & _
                    "      (case when HItem.intItemType = 1 then 0 else ROUND(SUM(HItem.ITaxableAmount), 3) end )  AS TaxableAmount, HItem.TaxPer, " & _
                    "(case when HItem.intItemType = 1 then 0 else ROUND(SUM(HItem.TaxAmount), 3) end )  AS TaxAmount,    HItem.IcessPercent AS CessPercent, " & _
                    "(case when HItem.intItemType = 1 then 0 else ROUND(SUM(HItem.IcessAmt), 3) end )  AS cessAmount , HItem.IfloodCessAmt  , " & _
                    "ROUND(SUM(HItem.IQtyCompCessAmt), 3) AS CompCessQty,   (case when HItem.intItemType = 1 then 0 else HItem.INetAmount end )   AS NetAmount, " & _
                    "dbo.tblItemMaster.ProductType,(case when isnull(HItem.intItemType, 0) =0 then 'Finished'  when isnull(HItem.intItemType, 0) =1 then  'Raw Material' " & _
                        " else 'Scrap' end)as TypeofItem,   dbo.tblItemMaster.Itemid,dbo.tblItemMaster.ItemName,dbo.tblItemMaster.ItemCode,dbo.tblManufacturer.MnfName AS Manufacturer, " & _
                         "H.UserID, H.CCID,  " & _
                         "dbo.tblItemMaster.PGID ,categoryId ,tblManufacturer.MnfID as MnfID, H.RefNo,dbo.tblVchType.ParentID,H.blnhold  " & _
                    "FROM     dbo.tbl" & strMainTable & " as   H INNER JOIN  dbo.tbl" & strMainTable & "Item as HItem ON H.InvId = HItem.InvID INNER JOIN  " & _
                    "dbo.tblItemMaster ON HItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN  " & _
                    "dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN  " & _
                    "dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID  INNER JOIN dbo.tblVchType ON H.VchTypeID = dbo.tblVchType.VchTypeID GROUP BY H.InvId, H.VchTypeID, H.InvNo, " & _
                        " H.InvDate, H.BillTime,   " & _
                        "       H.MOP,H.Systemname,  H.TaxModeID, H.GrossAmt,   H.Taxable, H.NonTaxable, H.SalesManID,  " & _
                        "H.Cancelled, H.BillAmt, H.TaxAmt, H.invdate,   H.RoundOff, dbo.tblItemMaster.HSNID, dbo.tblHSNCode.HSNCODE, HItem.TaxPer, HItem.TaxAmount,   HItem.IcessPercent, " & _
                        "HItem.IcessAmt, HItem.IQtyCompCessAmt, HItem.IfloodCessAmt,   HItem.INetAmount, dbo.tblItemMaster.ProductType, " & _
                        "dbo.tblManufacturer.MnfName, H.UserID,  H.CCID, " & _
                        "dbo.tblItemMaster.PGID,HItem.IntItemType , dbo.tblItemMaster.Itemid, dbo.tblItemMaster.ItemName, categoryId ,tblManufacturer.MnfID ,dbo.tblItemMaster.ItemCode, H.RefNo, dbo.tblVchType.ParentID,blnhold")

                    ElseIf strViewName = "StockTransfer" Then
                        ' The header amounts are rounded to three decimals as in Repacking, and
                        ' VAT again is the unrounded TaxAmt. AnyWhere is built from the source
                        ' cost centre's CCName only. Text that appears only in DestCCName is not
                        ' found through it. One NULL among its parts makes it NULL for that
                        ' journal, as described for Repacking.
                        Try
                            DB.Execute("drop view " & strViewName & " ")
                        Catch ex As Exception

                        End Try
                        ' Same layout as the Repacking view plus the destination. tblCostCentre is
                        ' joined a second time, as tblCostCentre_1 on DestCCID, to give
                        ' DestCCName. Its CCID is renamed Expr2 to keep column names unique. These
                        ' inner joins leave out a journal whose DestCCID has no cost centre.
                        ' vwStockTransferFilter and vwStockTransferDayBookSummary read
                        ' tblStockJournal without that join.
                        DB.Execute(" Create VIEW [dbo].[StockTransfer] AS " & _
                " SELECT        '' as OrderStatus, dbo.tblStockJournal.InvId, dbo.tblStockJournal.VchTypeID, dbo.tblStockJournal.CCID, dbo.tblStockJournal.InvNo + dbo.tblStockJournal.RefNo + dbo.tblUserMaster.UserName + dbo.tblEmployee.Name +  dbo.tblStockJournal.MOP +  dbo.tblCostCentre.CCName AS AnyWhere, dbo.tblStockJournal.InvDate,  " & _
                             "                         dbo.tblStockJournal.AutoNum, dbo.tblStockJournal.Prefix, dbo.tblStockJournal.RefNo, dbo.tblStockJournal.InvNo, SUBSTRING(CONVERT(Varchar(19), dbo.tblStockJournal.BillTime, 100),  " & _
                             "                         LEN(CONVERT(Varchar(19),  " & _
                             "                         dbo.tblStockJournal.BillTime, 100)) - 6, 7) AS InvTime, dbo.tblStockJournal.BillTime, dbo.tblUserMaster.UserName, dbo.tblEmployee.Name AS SalesMan, ISNULL(dbo.tblStockJournal.MOP, '') AS MOP,  " & _
                             "                         ISNULL(dbo.tblStockJournal.SystemName, '') AS Systemname, dbo.tblStockJournal.TaxAmt AS VAT, dbo.tblCostCentre.CCName, ROUND(dbo.tblStockJournal.GrossAmt, 3) AS GrossAmt, ROUND(dbo.tblStockJournal.TaxAmt, 3)  " & _
                             "                        AS TaxAmt, dbo.tblStockJournal.InvDate AS EffectiveDate, ROUND(dbo.tblStockJournal.Taxable, 3) AS Taxable, ROUND(dbo.tblStockJournal.NonTaxable, 3) AS NonTaxable, ROUND(ISNULL(dbo.tblStockJournal.RoundOff, 0), 3)  " & _
                             "                        AS RoundOff, ROUND(dbo.tblStockJournal.NetAmount, 3) AS NetAmount, ROUND(dbo.tblStockJournal.BillAmt, 3) AS BillAmt, dbo.tblStockJournal.Cancelled, dbo.tblEmployee.EmpID, dbo.tblTaxMode.TaxModeID,  " & _
                             "                        dbo.tblTaxMode.TaxMode, dbo.tblUserMaster.UserID, dbo.tblStockJournal.SalesManID, dbo.tblVchType.ParentID, dbo.tblStockJournal.blnHold, tblCostCentre_1.CCID AS Expr2,  " & _
                             "                         tblCostCentre_1.CCName AS DestCCName " & _
                             "FROM            dbo.tblStockJournal INNER JOIN  " & _
                             "                        dbo.tblTaxMode ON dbo.tblStockJournal.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN  " & _
                             "                         dbo.tblEmployee ON dbo.tblStockJournal.SalesManID = dbo.tblEmployee.EmpID INNER JOIN  " & _
                             "                        dbo.tblUserMaster ON dbo.tblStockJournal.UserID = dbo.tblUserMaster.UserID INNER JOIN  " & _
                             "                         dbo.tblCostCentre ON dbo.tblStockJournal.CCID = dbo.tblCostCentre.CCID INNER JOIN " & _
                             " dbo.tblVchType ON dbo.tblStockJournal.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN dbo.tblCostCentre AS tblCostCentre_1 ON dbo.tblStockJournal.DestCCID = tblCostCentre_1.CCID  " & _
                             " ")

                        ' StockTransferItem has no DestCCID join. Lines of a journal that the
                        ' StockTransfer header leaves out for an unmatched destination still
                        ' appear here. ItemAmount is Qty * Rate without rounding: 2 at 7.25 gives
                        ' 14.5, while Taxable and VAT are rounded to three decimals.
                        Try
                            ' As in RepackingItem, the inner joins to tblManufacturer,
                            ' tblCategories, tblProductGroup and tblHSNCode drop any line whose
                            ' item lacks one of them. Unit is returned here, a column
                            ' RepackingItem does not carry.
                            DB.Execute("drop view " & strViewName & "Item ")
                        Catch ex As Exception

                        End Try
                        ' Unlike RepackingItem, no line type zeroes the amounts here, so every
                        ' line counts in ItemAmount, Taxable, VAT and NetAmount. The header's
                        ' GSTTYPE and STATEID are repeated on each line.
                        DB.Execute("Create VIEW [dbo].[StockTransferItem] AS " & _
                "SELECT        '' as OrderStatus, dbo.tblstockJournal.InvDate, SUBSTRING(CONVERT(Varchar(19), dbo.tblstockJournal.BillTime, 100), LEN(CONVERT(Varchar(19), dbo.tblstockJournal.BillTime, 100)) - 6, 7) AS BillTime, dbo.tblstockJournal.InvNo,  " & _
                " dbo.tblStockJournal.GSTTYPE ,  dbo.tblStockJournal.STATEID, " & _
                " dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblstockJournalItem.Qty, dbo.tblstockJournalItem.Rate,  " & _
                " dbo.tblstockJournalItem.Qty * dbo.tblstockJournalItem.Rate AS ItemAmount, dbo.tblstockJournalItem.TaxPer,round(dbo.tblstockJournalItem.ITaxableAmount,3) AS Taxable,  round( dbo.tblstockJournalItem.TaxAmount,3) AS VAT," & _
                "round( dbo.tblstockJournalItem.INetAmount,3) AS NetAmount, dbo.tblstockJournal.InvId,   dbo.tblstockJournal.MOP, isnull(dbo.tblstockJournal.Systemname,'') as Systemname, dbo.tblstockJournal.TaxModeID, " & _
                 "   dbo.tblstockJournal.Cancelled, dbo.tblstockJournal.SalesManID,dbo.tblItemMaster.PLUNo,  dbo.tblProductGroup.PGName,    dbo.tblCategories.Category, dbo.tblManufacturer.MnfName as Manufacturer, dbo.tblstockJournal.VchTypeID, dbo.tblstockJournal.CCID, dbo.tblstockJournal.UserID,	  " & _
 "dbo.tblstockJournal.InvDate as EffectiveDate, " & _
                     "                dbo.tblItemMaster.ItemID, dbo.tblCategories.CategoryID, dbo.tblManufacturer.MnfID,  " & _
                "dbo.tblstockJournalItem.Unit , dbo.tblstockJournalItem.IcessAmt, dbo.tblstockJournalItem.IQtyCompCessAmt, " & _
                "       dbo.tblItemMaster.PGID, " & _
                "               dbo.tblItemMaster.HSNID, dbo.tblItemMaster.ProductType,dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, dbo.tblstockJournalItem.TaxAmount, dbo.tblVchType.ParentID, dbo.tblstockJournal.blnhold	   " & _
                "FROM            dbo.tblstockJournal INNER JOIN " & _
                        "dbo.tblstockJournalItem ON dbo.tblstockJournal.InvId = dbo.tblstockJournalItem.InvID INNER JOIN " & _
                        "dbo.tblItemMaster 	   ON dbo.tblstockJournalItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN " & _
                        "dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN 	                           " & _
                        "dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN                       	 " & _
                        "    dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN  " & _
                        "	 dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID 								 " & _
                        " INNER JOIN  dbo.tblVchType ON dbo.tblstockJournal.VchTypeID = dbo.tblVchType.VchTypeID")


                        ' vwStockTransferFilter and vwRepackingFilter are the only per-kind filter
                        ' views this routine builds, apart from vwAccountsFilter. This one has no
                        ' WHERE on voucher type, so it returns every tblStockJournal row, the same
                        ' table the StockJournal pass reads.
                        Try
                            ' EffectiveDate here is InvDate renamed. The StockJournal header view
                            ' returns tblStockJournal's own EffectiveDate column instead. The same
                            ' date filter can therefore select different journals in the two
                            ' views.
                            DB.Execute("drop view vw" & strViewName & "Filter ")
                        Catch ex As Exception

                        End Try
                        ' EffectiveDate is InvDate here as well, and rows come from the whole of
                        ' tblStockJournal.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "Filter] " & _
                        " AS SELECT        InvId, MOP, TaxModeID, Cancelled, SalesManID, VchTypeID, CCID, UserID, systemName,  " & _
                            "invdate as  EffectiveDate, InvDate FROM dbo.tbl" & strMainTable & "     " & _
                                    " ")


                        ' The number subqueries match on InvDate alone, so each date's range spans
                        ' every journal of that date, whatever its voucher type. Numbers 3 to 9
                        ' under one type and 10 to 12 under another give a range ending at 12 on
                        ' every row of that date.
                        Try
                            ' SUM over h.FloodCessTot and h.AgentCommAmount needs tblStockJournal
                            ' to have both columns, or the CREATE fails and ends the run. The
                            ' table must also carry AutoNum and Prefix for the number range.
                            DB.Execute("drop view vw" & strViewName & "DayBookSummary ")
                        Catch ex As Exception

                        End Try
                        ' Built the same way as vwRepackingDayBookSummary, over tblStockJournal.
                        ' It gives one row per date, ParentID and blnhold, with the day's AutoNum
                        ' range as InvNo, and includes cancelled and held entries.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookSummary] " & _
                        " AS SELECT        (SELECT        TOP (1) Prefix + CAST(AutoNum AS varchar(10)) AS Expr1 " & _
                        "       FROM dbo.tbl" & strMainTable & " " & _
                        "       WHERE(InvDate = h.InvDate)  " & _
                        "                        GROUP BY AutoNum, Prefix  " & _
                        "                           HAVING(AutoNum = MIN(AutoNum))  " & _
                            "                        ORDER BY AutoNum) + '-' +  " & _
                            "(SELECT        TOP (1) Prefix + CAST(AutoNum AS varchar(10)) AS Expr1   " & _
                                        "FROM            dbo.tbl" & strMainTable & " AS " & strMainTable & "_1   WHERE(InvDate = h.InvDate) GROUP BY AutoNum, Prefix " & _
                                        "HAVING(AutoNum = MAX(AutoNum)) ORDER BY AutoNum DESC) AS InvNo ,ROUND(SUM(GrossAmt), 3) AS GrossAmt, ROUND(SUM(TaxAmt), 3) AS TaxAmt, " & _
                                        " ROUND(SUM(TaxAmt), 3) AS VAT , ROUND(SUM(h.FloodCessTot), 3) AS FloodCessTot, " & _
                                        "ROUND(SUM(h.AgentCommAmount ), 3) AS AgentCommAmount,  " & _
                                        "   ROUND(SUM(Taxable), 3) AS Taxable, ROUND(SUM(NonTaxable), 3) AS NonTaxable, ROUND(SUM(isnull(RoundOff,0)), 3) AS RoundOff, " & _
                        "  ROUND(SUM(BillAmt), 3) AS BillAmt,  ROUND(SUM(Taxable),   3) AS Expr1, InvDate AS Date ,ParentID,blnhold " & _
                        "FROM            dbo.tbl" & strMainTable & " AS h  INNER JOIN  dbo.tblVchType AS v ON h.VchTypeID = v.VchTypeID " & _
                        "GROUP BY InvDate, v.ParentID,blnhold")


                        ' No CASE on intItemType appears here, unlike the Repacking detail.
                        ' TaxableAmount, TaxAmount and cessAmount count every line. Both CCName
                        ' columns and TaxClassID are in the GROUP BY. A journal whose source or
                        ' destination cost centre has no match is absent, as in the StockTransfer
                        ' header.
                        Try
                            ' FloodCessTot is SUM(H.FloodCessTot) across the joined lines of the
                            ' row, as in the Repacking detail. GrossAmt, BillAmt and the other
                            ' header amounts repeat unsummed. CompCessQty adds up IQtyCompCessAmt
                            ' of the lines merged into the row.
                            DB.Execute("drop view vw" & strViewName & "DayBookDetailGST ")
                        Catch ex As Exception

                        End Try


                        ' This query names tblStockJournal directly and joins both the source and
                        ' the destination cost centre. The inner join on tblProductGroup drops
                        ' lines whose item has no product group, although no product group column
                        ' is selected. The same GROUP BY rule as the Repacking detail applies to
                        ' any column added here.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookDetailGST] AS " & _
                        "SELECT        H.InvId, H.VchTypeID, H.InvNo, H.InvDate, SUBSTRING(CONVERT(Varchar(19), H.BillTime, 100), LEN(CONVERT(Varchar(19), H.BillTime, 100)) - 6, 7) AS BillTime, H.MOP, H.SystemName, H.TaxModeID, ROUND(H.GrossAmt, 3)  " & _
                        " AS GrossAmt, ROUND(H.Taxable, 3) AS Taxable, ROUND(H.NonTaxable, 3) AS NonTaxable, H.SalesManID, H.Cancelled, ROUND(H.BillAmt, 3) AS BillAmt, ROUND(H.TaxAmt, 3) AS TaxAmt, ROUND(SUM(H.FloodCessTot), 3)  " & _
                        "AS FloodCessTot, H.InvDate AS EffectiveDate, ROUND(H.RoundOff, 3) AS RoundOff, dbo.tblItemMaster.HSNID, dbo.tblHSNCode.HSNCODE, SUM(HItem.Qty) AS Qty, " & _
                        "ROUND(SUM(HItem.ITaxableAmount), 3) AS TaxableAmount,    HItem.TaxPer, ROUND(SUM(HItem.TaxAmount), 3) AS TaxAmount, " & _
                        "HItem.IcessPercent AS CessPercent, ROUND(SUM(HItem.IcessAmt), 3) AS cessAmount, HItem.iFloodCessAmt, ROUND(SUM(HItem.IQtyCompCessAmt), 3)  AS CompCessQty, HItem.INetAmount AS NetAmount, " & _
                        "dbo.tblItemMaster.ItemID, " & _
                        "dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemCode, dbo.tblManufacturer.MnfName AS Manufacturer, H.UserID, H.CCID,  " & _
                        "dbo.tblItemMaster.CategoryID, dbo.tblManufacturer.MnfID,dbo.tblItemMaster.ProductType, H.RefNo, dbo.tblVchType.ParentID, H.blnHold,dbo.tblHSNCode.TaxClassID, dbo.tblItemMaster.PGID, dbo.tblCostCentre.CCName, tblCostCentre_1.CCName AS DestCCName  " & _
                        " FROM            dbo.tblStockJournal AS H INNER JOIN " & _
                                                    "         dbo.tblStockJournalItem AS HItem ON H.InvId = HItem.InvID INNER JOIN" & _
                                                    " dbo.tblItemMaster ON HItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
                                                    " dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN" & _
                                                    " dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN" & _
                                                    " dbo.tblVchType ON H.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN" & _
                                                    " dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN" & _
                                                    " dbo.tblCostCentre ON H.CCID = dbo.tblCostCentre.CCID INNER JOIN" & _
                                                    " dbo.tblCostCentre AS tblCostCentre_1 ON H.DestCCID = tblCostCentre_1.CCID  " & _
                                                    "    GROUP BY H.InvId, H.VchTypeID, H.InvNo, H.InvDate, H.BillTime, H.MOP, H.SystemName, H.TaxModeID, H.GrossAmt, H.Taxable, H.NonTaxable," & _
                                                    "   H.SalesManID, H.Cancelled, H.BillAmt, H.TaxAmt, H.InvDate, H.RoundOff, " & _
                                                    " dbo.tblItemMaster.HSNID, dbo.tblHSNCode.HSNCODE, HItem.TaxPer, HItem.TaxAmount, HItem.IcessPercent, HItem.IcessAmt, " & _
                                                    "   HItem.IQtyCompCessAmt, HItem.iFloodCessAmt, HItem.INetAmount, dbo.tblItemMaster.ProductType," & _
                                                    "                           dbo.tblManufacturer.MnfName, H.UserID, H.CCID, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.CategoryID, dbo.tblManufacturer.MnfID, dbo.tblItemMaster.ItemCode, H.RefNo, " & _
                                                    " dbo.tblVchType.ParentID, H.blnHold, dbo.tblCostCentre.CCName, tblCostCentre_1.CCName,dbo.tblHSNCode.TaxClassID, dbo.tblItemMaster.PGID ")

                    ElseIf strViewName = "Orders" Then

                        ' Amounts in this header are not rounded, and OrderStatus is computed
                        ' rather than ''. AnyWhere joins seventeen text values with no separator.
                        ' A search string can therefore match across a field boundary, such as the
                        ' end of Party running into partyCode. One NULL among the seventeen makes
                        ' AnyWhere NULL, under the same rule as in Repacking.
                        Try
                            ' OrderStatus and blnconverted apply the same isnull test, so the two
                            ' columns always agree. A NULL blnconverted shows as 0 and 'Pending',
                            ' and a stored 2 shows as 2 and 'Processed'.
                            DB.Execute("drop view " & strViewName & " ")
                        Catch ex As Exception

                        End Try
                        ' One header row per order. OrderStatus is 'Pending' while blnconverted is
                        ' 0 or NULL, and 'Processed' for any other value. blnconverted itself is
                        ' returned with NULL read as 0. The inner joins leave out an order whose
                        ' tax mode, salesman, user, cost centre, state, agent, ledger or voucher
                        ' type has no matching row.
                        DB.Execute("CREATE VIEW [dbo].[" & strViewName & "] AS " & _
                       " SELECT        s.InvId, s.VchTypeID, s.CCID, s.InvNo + s.RefNo + dbo.tblUserMaster.UserName + dbo.tblStates.StateCode + s.BillType + dbo.tblEmployee.Name + dbo.tblAgent.AgentName + dbo.tblAgent.AgentCode +  " & _
                        " s.MOP + s.Party + s.partyCode + s.PartyAddress + s.MobileNo + s.Email + s.PartyGSTIN + dbo.tblLedger.Fax + dbo.tblCostCentre.CCName AS AnyWhere, s.InvDate, s.AutoNum, s.Prefix, s.RefNo, s.InvNo, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100),  " & _
                        " LEN(CONVERT(Varchar(19),  " & _
                        " s.BillTime, 100)) - 6, 7) AS InvTime, s.BillTime, dbo.tblUserMaster.UserName, dbo.tblStates.StateCode,  " & _
                        " s.BillType, dbo.tblEmployee.Name AS SalesMan, dbo.tblAgent.AgentName, dbo.tblAgent.AgentCode, s.MOP,  s.SystemName, s.Party, s.partyCode, s.PartyAddress, s.TaxAmt , s.MobileNo, s.Email, s.PartyGSTIN, dbo.tblLedger.Fax AS TAXNO, dbo.tblCostCentre.CCName, s.GrossAmt AS GrossAmt,  " & _
                        " dbo.tblStates.State, s.GSTType, s.CashDiscount AS CashDiscount, s.CGSTTotal AS CGSTTotal, s.SGSTTotal AS SGSTTotal, s.IGSTTotal AS IGSTTotal, s.EffectiveDate, s.Taxable AS Taxable, s.Discount AS Discount,    s.NonTaxable AS NonTaxable, s.DiscPer, s.ItemDiscountTotal AS ItemDiscountTotal,  " & _
                        " isnull(s.blnconverted ,0) as blnconverted ,  " & _
                        "(case when isnull(s.blnconverted ,0) = 0 then 'Pending' else  'Processed' end ) as OrderStatus , " & _
                        " s.RoundOff AS RoundOff, s.OtherExpense AS OtherExpense, s.NetAmount AS NetAmount, s.BillAmt AS BillAmt, s.Cancelled,   " & _
                        "                          dbo.tblEmployee.EmpID, dbo.tblStates.StateId, dbo.tblAgent.AgentID, dbo.tblTaxMode.TaxModeID, s.LedgerId, dbo.tblTaxMode.TaxMode, dbo.tblUserMaster.UserID, s.SalesManID, dbo.tblVchType.ParentID, s.CounterID,    " & _
                        "                      s.blnHold, dbo.tblLedger.AreaID, s.CessAmountTot,s.QtyCompCessAmount, s.FloodCessTot," & _
                        " s.ExtraCharges, s.GiftVoucherAmount, s.GiftVoucherNo, s.DeliveryDetails, s.DespatchDetails, s.TermsOfDelivery, s.OrderDetails, s.DeliveryNoteDetails, s.AgentCommAmount, " & _
                        " s.QtyTotal, dbo.tblVchType.VchType, s.UserNarration, s.SortNumber,s.pricelistID  FROM           dbo.tbl" & strMainTable & " AS s INNER JOIN  " & _
                        " dbo.tblTaxMode ON s.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN  " & _
                        " dbo.tblEmployee ON s.SalesManID = dbo.tblEmployee.EmpID INNER JOIN  " & _
                        " dbo.tblUserMaster ON s.UserID = dbo.tblUserMaster.UserID INNER JOIN " & _
                        " dbo.tblCostCentre ON s.CCID = dbo.tblCostCentre.CCID INNER JOIN  " & _
                        " dbo.tblStates ON s.StateID = dbo.tblStates.StateId INNER JOIN  " & _
                        " dbo.tblAgent ON s.AgentID = dbo.tblAgent.AgentID INNER JOIN " & _
                        " dbo.tblLedger ON s.LedgerId = dbo.tblLedger.LID INNER JOIN  " & _
                        " dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID  ")

                        ' Free is returned beside Qty but kept out of ItemAmount: Qty 10, Free 2
                        ' and Rate 5 give ItemAmount 50. BatchUnique is returned whole. No
                        ' BatchCode is split off here, unlike the Sales and Purchase item views.
                        Try
                            ' The join to tblProductGroup, which supplies PGName, drops a line
                            ' whose item has no matching product group. vwOrdersDayBookDetailGST
                            ' has no such join and keeps that line.
                            DB.Execute("drop view " & strViewName & "Item ")
                        Catch ex As Exception

                        End Try
                        ' One row per order line, using the same Pending/Processed rule.
                        ' ItemAmount is Qty * Rate before discount or tax. Tax and net figures are
                        ' rounded to three decimals per line.
                        DB.Execute("CREATE VIEW [dbo].[" & strViewName & "Item] AS " & _
"SELECT        s.InvDate, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100), LEN(CONVERT(Varchar(19), s.BillTime, 100)) - 6, 7) AS BillTime, s.InvNo, s.Party,BillType, s.PartyGSTIN, isnull(s.blnconverted ,0) as blnconverted , " & _
" (case when isnull(s.blnconverted ,0) = 0 then 'Pending' else  'Processed' end ) as OrderStatus , dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, sItem.Qty ,sItem.Free, sItem.Rate,  " & _
" sItem.Qty * sItem.Rate AS ItemAmount, sItem.TaxPer,round(sItem.ITaxableAmount,3) AS ITaxableAmount,round( sItem.CGSTTaxAmt,3) AS CGSTTaxAmt,round( sItem.SGSTTaxAmt,3) AS SGSTTaxAmt,  round(sItem.IGSTTaxAmt,3) AS IGSTTaxAmt, sItem.IGSTTaxPer,round( sItem.TaxAmount,3) AS TaxAmount,round( sItem.INetAmount,3) AS iNetAmount, s.InvId, s.MOP, s.SystemName as SystemName, s.TaxModeID,  s.Cancelled, s.SalesManID,dbo.tblItemMaster.PLUNo,  dbo.tblProductGroup.PGName, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName as Manufacturer, s.VchTypeID, s.CCID, s.UserID, s.AgentID, s.StateID, s.EffectiveDate, sItem.ItemDiscount, s.LedgerId, s.GSTType, " & _
" dbo.tblItemMaster.ItemID,dbo.tblCategories.CategoryID, dbo.tblManufacturer.MnfID, " & _
"                         sItem.Unit , sItem.IcessAmt, sItem.IQtyCompCessAmt," & _
" dbo.tblItemMaster.ProductType, dbo.tblItemMaster.PGID, dbo.tblItemMaster.HSNID,dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, " & _
"   sItem.CGSTTaxPer, sItem.SGSTTaxPer, dbo.tblVchType.ParentID,s.blnhold, round(sItem.iFloodCessAmt,3)  as iFloodCessAmt, sItem.iFloodCessPer, round(sItem.GrossAmount,3) as GrossAmount, round(sItem.InonTaxableAmount,3) as InonTaxableAmount,sItem.IcessPercent , sItem.iRateDiscount, sItem.BatchUnique, " &
    " sItem.Discount as iBillDiscount     FROM     tbl" & strMainTable & "  as     s " & _
"INNER JOIN tbl" & strMainTable & "Item  as sItem  ON s.InvId = sItem.InvID INNER JOIN dbo.tblItemMaster ON sItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
" dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN  " & _
" dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN  " & _
" dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN " & _
"   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN  " & _
" dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID")

                        ' vwOrdersDayBookDetailGST reads LedgerName, LedgerCode, LedgerNameUnicode
                        ' and LedgerAliasNameUnicode from tblLedger. It also reads header columns
                        ' such as ImplementingStateCode and CustomerpointsSettled. Both tables
                        ' must carry them, or this CREATE stops the routine. Rate is returned as
                        ' stored, with no Srate or BatchCode derived.
                        Try
                            ' The joins to state, tax mode, ledger, cost centre and agent are all
                            ' inner. An order that lacks any one of those rows is absent from the
                            ' detail view even though its lines exist.
                            DB.Execute("drop view vw" & strViewName & "DayBookDetailGST ")
                        Catch ex As Exception

                        End Try
                        ' No GROUP BY, so this gives one row per order line with header figures
                        ' repeated on each. Summing a header column such as BillAmt across it
                        ' counts an order once per line. No tblAgent column is selected, but the
                        ' agent join still drops orders without a matching agent.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookDetailGST]   as SELECT        H.InvId, H.InvNo, H.InvDate, " & _
                    "SUBSTRING(CONVERT(Varchar(19), H.BillTime, 100), LEN(CONVERT(Varchar(19), H.BillTime, 100)) - 6, 7) AS BillTime, dbo.tblVchType.VchType, dbo.tblCostCentre.CCName, H.MOP,  dbo.tblTaxMode.TaxMode, H.Party, dbo.tblLedger.LedgerName, dbo.tblLedger.LedgerCode, dbo.tblLedger.LedgerNameUnicode, dbo.tblLedger.LedgerAliasNameUnicode, H.Discount, H.TaxAmt, H.GrossAmt, H.Taxable, " & _
                                                    " H.NonTaxable, H.ItemDiscountTotal, H.RoundOff, H.DiscPer, H.PartyAddress, H.CashDiscount, H.NetAmount, H.RefNo, " & _
                                                    "H.GSTType, H.ImplementingStateCode, H.StateID, H.CGSTTotal, H.SGSTTotal, H.IGSTTotal, H.PartyGSTIN,  " & _
                                                    "H.BillType, H.EffectiveDate, H.partyCode, H.MobileNo, H.Email, H.AgentCommAmount, " & _
                                                    "isnull(H.blnconverted ,0) as blnconverted , " & _
                                                    "(case when isnull(H.blnconverted ,0) = 0 then 'Pending' else  'Processed' end ) as OrderStatus  ," & _
                                                    "H.DeliveryDetails, H.DespatchDetails, H.TermsOfDelivery, H.FloodCessTot, H.CessAmountTot, H.QtyCompCessAmount, H.ExtraCharges, " & _
                                                    " H.GiftVoucherAmount, H.DeliveryNoteDetails, H.OrderDetails, H.CustomerpointsSettled, H.BillAmt, dbo.tblItemMaster.ProductType, dbo.tblCategories.Category, " & _
                                                "dbo.tblManufacturer.MnfName as Manufacturer, dbo.tblItemMaster.ItemCode,  dbo.tblItemMaster.ItemName, dbo.tblItemMaster.Description, dbo.tblItemMaster.Rack, " & _
                                                    "dbo.tblItemMaster.Notes, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, dbo.tblItemMaster.UPC, HItem.Qty, " & _
                                                    " HItem.Rate, HItem.BatchUnique, HItem.Expiry, HItem.TaxPer, HItem.Free, HItem.Discount AS IBillDiscount, HItem.ItemDiscount, HItem.iCessOnTax, HItem.ItemDiscountPer, HItem.ITaxableAmount, HItem.INetAmount, " & _
                                                    " HItem.CGSTTaxPer, HItem.CGSTTaxAmt, HItem.SGSTTaxPer, HItem.SGSTTaxAmt, HItem.IGSTTaxPer, HItem.iRateDiscPer, HItem.iRateDiscount, HItem.IGSTTaxAmt, HItem.IQtyCompCessAmt, HItem.IcessAmt, HItem.IcessPercent," & _
                                                    " HItem.InonTaxableAmount, HItem.GrossAmount, HItem.iFloodCessPer, HItem.iFloodCessAmt," & _
                                                    " dbo.tblVchType.ParentID, H.UserID, H.AgentID, H.CCID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.CategoryID," & _
                                                    " dbo.tblManufacturer.MnfID, H.LedgerId, H.Cancelled, H.blnHold, H.TaxModeID, " & _
                                                    "dbo.tblHSNCode.HSNCODE,dbo.tblHSNCode.TaxClassID, H.UserNarration, H.SalesManID, H.AutoNum, H.PriceListID, H.CounterID ," & _
                                                    " dbo.tblStates.State, dbo.tblStates.StateCode,H.VchTypeID,H.OtherExpense, HItem.TaxAmount, HItem.ItemId, H.SystemName, dbo.tblLedger.AreaID" & _
                                                    "       FROM                      dbo.tbl" & strMainTable & "  AS H INNER JOIN" & _
                                                    "   dbo.tbl" & strMainTable & "Item AS HItem  ON H.InvId = HItem.InvID INNER JOIN" & _
                                                    " dbo.tblStates ON H.StateID = dbo.tblStates.StateId INNER JOIN" & _
                                                    "   dbo.tblItemMaster ON HItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
                                                    "   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN" & _
                                                    "  dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN " & _
                                                    " dbo.tblVchType ON H.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN  dbo.tblCostCentre ON H.CCID = dbo.tblCostCentre.CCID INNER JOIN" & _
                                                    " dbo.tblAgent ON H.AgentID = dbo.tblAgent.AgentID INNER JOIN" & _
                                                    " dbo.tblTaxMode ON H.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN" & _
                                                    " dbo.tblLedger ON H.LedgerId = dbo.tblLedger.LID INNER JOIN" & _
                                                    " dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID")

                        ' Dropping this view while vwOrdersDayBookSummary still refers to it is
                        ' allowed because none of these views is created WITH SCHEMABINDING. The
                        ' summary keeps working as long as the recreated view has the columns it
                        ' reads.
                        Try
                            ' The view created next keeps rows by cancelled=0 and
                            ' isnull(blnhold,0)=0. An order with Cancelled NULL is left out,
                            ' because NULL = 0 is not true, while a blnhold NULL is read as 0 and
                            ' kept. Only orders with Cancelled exactly 0 reach
                            ' vwOrdersDayBookSummary.
                            DB.Execute("DROP VIEW [dbo].[vWtempOrderViewWithFilter]")
                        Catch ex As Exception

                        End Try

                        ' vwOrdersDayBookSummary selects from this view, so this CREATE has to run
                        ' before that one. It keeps only orders with cancelled = 0 and blnhold 0
                        ' or NULL. The alias tblsales stands for tblOrder in this query.
                        DB.Execute("CREATE VIEW [dbo].[vWtempOrderViewWithFilter]" & _
                                   " AS SELECT    tblSales.VchtypeID, tblVchType.vchtype, isnull(blnconverted ,0) as blnconverted , (case when isnull(blnconverted ,0) = 0 then 'Pending' else  'Processed' end ) as OrderStatus," & _
                                   " InvId, tblSales.InvNo, tblSales.AutoNum, tblSales.Prefix, InvDate," & _
                                   "  MOP, LedgerId, Party, Discount, TaxAmt, GrossAmt, BillAmt, Cancelled, OtherExpense," & _
                                   " Taxable, NonTaxable, ItemDiscountTotal, RoundOff, SortNumber, DiscPer, CashDiscount," & _
                                   "              NetAmount, CashPaid, CardPaid, CGSTTotal, GSTType, SGSTTotal As SGSTTotal, IGSTTotal, PartyGSTIN, BillType,tblSales.ExtraCharges,CessAmountTot,QtyCompCessAmount, " & _
                                   " FloodCessTot,blnHold, QtyTotal, AgentCommAmount, TaxType, MobileNo             , dbo.tblVchType.ParentID " & _
                                   "FROM       tblorder as tblsales INNER JOIN dbo.tblVchType ON tblsales.VchTypeID = dbo.tblVchType.VchTypeID  where cancelled=0 and isnull(blnhold,0)=0 ")


                        ' InvNo takes MIN and MAX over the group, so gaps do not show. AutoNum
                        ' 101, 105 and 140 under prefix A give the same 'A - 101  -> 140' as an
                        ' unbroken run.
                        Try
                            ' Prefix is part of the grouping, so a date with prefixes A and B
                            ' gives separate rows such as 'A - 1  -> 5' and 'B - 1  -> 3'. A NULL
                            ' Prefix makes that group's InvNo NULL through the + concatenation,
                            ' while its totals remain.
                            DB.Execute("drop view vw" & strViewName & "DayBookSummary ")
                        Catch ex As Exception

                        End Try
                        ' Reads vWtempOrderViewWithFilter, so cancelled and held orders are
                        ' excluded and blnhold here is 0 or NULL. There is one row per date,
                        ' ParentID, Prefix and OrderStatus. InvNo shows the prefix with the lowest
                        ' and highest AutoNum; prefix 'A' with 101 to 140 gives 'A - 101  -> 140'.
                        ' CessAmountTot and QtyCompCessAmount are summed without rounding, unlike
                        ' the other totals.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookSummary] " & _
                        " AS SELECT      h.Prefix + ' - ' + CAST(MIN(h.AutoNum) AS varchar(50)) + '  -> ' + CAST(MAX(h.AutoNum) AS varchar(50)) AS InvNo   " & _
                        ",ROUND(SUM(GrossAmt), 3) AS GrossAmt, ROUND(SUM(ItemDiscountTotal), 3) AS ItemDiscount, ROUND(SUM(Discount), 3) AS Discount, ROUND(SUM(TaxAmt), 3) AS TaxAmt,  " & _
                        " ROUND(SUM(TaxAmt), 3) AS VAT, ROUND(SUM(Taxable), 3) AS Taxable, ROUND(SUM(NonTaxable), 3) AS NonTaxable, ROUND(SUM(RoundOff), 3) AS RoundOff, ROUND(SUM(CashDiscount), 3) AS CashDiscount,  " & _
                        " ROUND(SUM(CGSTTotal), 3) AS CGST, ROUND(SUM(SGSTTotal), 3) AS SGST, ROUND(SUM(IGSTTotal), 3) AS IGST, " & _
                        " ROUND(SUM(h.FloodCessTot), 3) AS FloodCessTot,sum(CessAmountTot) as CessAmountTot,sum(QtyCompCessAmount) as QtyCompCessAmount, ROUND(SUM(h.AgentCommAmount ), 3) AS AgentCommAmount,  " & _
                        " ROUND(SUM(BillAmt), 3) AS BillAmt, ROUND(SUM(OtherExpense), 3) AS OtherExpense, ROUND(SUM(Taxable),   3) AS Expr1, InvDate AS Date ,V.ParentID,blnhold, OrderStatus " & _
                        "FROM            vWtempOrderViewWithFilter AS h  INNER JOIN  dbo.tblVchType AS v ON h.VchTypeID = v.VchTypeID " & _
                        "GROUP BY InvDate, v.ParentID,blnhold,h.Prefix  , OrderStatus ")


                    ElseIf strViewName = "StockJournal" Then
                        ' The header body reads Party, AgentID, LedgerId, CGSTTotal, GiftVoucherNo
                        ' and the rest of the Sales header's columns from tblStockJournal. That
                        ' table must carry all of them for this CREATE to succeed. The
                        ' StockTransfer header reads the same table with a much shorter list.
                        Try
                            ' Agent, ledger and state are joined inner here, so a journal whose
                            ' AgentID matches no agent is left out of this view.
                            ' vwStockJournalDayBookDetailGST joins the agent outer and keeps that
                            ' journal.
                            DB.Execute("drop view " & strViewName & " ")
                        Catch ex As Exception

                        End Try
                        ' Same column list and joins as the Sales and Purchase header views, read
                        ' from tblStockJournal. OrderStatus is '' because these entries are not
                        ' orders.
                        DB.Execute("CREATE VIEW [dbo].[" & strViewName & "] AS " & _
                        " SELECT       '' as OrderStatus,  s.InvId, s.VchTypeID, s.CCID, s.InvNo + s.RefNo + dbo.tblUserMaster.UserName + dbo.tblStates.StateCode + s.BillType + dbo.tblEmployee.Name + dbo.tblAgent.AgentName + dbo.tblAgent.AgentCode + " & _
                        "   s.MOP + s.Party + s.partyCode + s.PartyAddress + s.MobileNo + s.Email + s.PartyGSTIN + dbo.tblLedger.Fax + dbo.tblCostCentre.CCName AS AnyWhere, s.InvDate, s.AutoNum, s.Prefix, s.RefNo, s.InvNo, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100),  " & _
                        "                         LEN(CONVERT(Varchar(19),  " & _
                        "                         s.BillTime, 100)) - 6, 7) AS InvTime, s.BillTime, dbo.tblUserMaster.UserName, dbo.tblStates.StateCode, s.BillType, dbo.tblEmployee.Name AS SalesMan, dbo.tblAgent.AgentName, dbo.tblAgent.AgentCode, s.MOP,  " & _
                        "                         s.SystemName, s.Party, s.partyCode, s.PartyAddress, s.TaxAmt , s.MobileNo, s.Email, s.PartyGSTIN, dbo.tblLedger.Fax AS TAXNO, dbo.tblCostCentre.CCName, s.GrossAmt AS GrossAmt,  " & _
                        "                         dbo.tblStates.State, s.GSTType, s.CashDiscount AS CashDiscount, s.CGSTTotal AS CGSTTotal, s.SGSTTotal AS SGSTTotal, s.IGSTTotal AS IGSTTotal, s.EffectiveDate, s.Taxable AS Taxable, s.Discount AS Discount,    " & _
                        "                     s.NonTaxable AS NonTaxable, s.DiscPer, s.ItemDiscountTotal AS ItemDiscountTotal, s.RoundOff AS RoundOff, s.OtherExpense AS OtherExpense, s.NetAmount AS NetAmount, s.BillAmt AS BillAmt, s.Cancelled,   " & _
                        "                         dbo.tblEmployee.EmpID, dbo.tblStates.StateId, dbo.tblAgent.AgentID, dbo.tblTaxMode.TaxModeID, s.LedgerId, dbo.tblTaxMode.TaxMode, dbo.tblUserMaster.UserID, s.SalesManID, dbo.tblVchType.ParentID, s.CounterID,    " & _
                        "                         s.blnHold, dbo.tblLedger.AreaID, s.CessAmountTot,s.QtyCompCessAmount, s.FloodCessTot, s.ExtraCharges, s.GiftVoucherAmount, s.GiftVoucherNo, s.DeliveryDetails, s.DespatchDetails, s.TermsOfDelivery, s.OrderDetails, s.DeliveryNoteDetails, s.AgentCommAmount, " & _
                        "                         s.QtyTotal, dbo.tblVchType.VchType, s.UserNarration, s.SortNumber,s.pricelistID  FROM           dbo.tbl" & strMainTable & " AS s INNER JOIN  " & _
                        "                         dbo.tblTaxMode ON s.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN  " & _
                        "                         dbo.tblEmployee ON s.SalesManID = dbo.tblEmployee.EmpID INNER JOIN  " & _
                        "                         dbo.tblUserMaster ON s.UserID = dbo.tblUserMaster.UserID INNER JOIN  " & _
                        "                         dbo.tblCostCentre ON s.CCID = dbo.tblCostCentre.CCID INNER JOIN  " & _
                        "                         dbo.tblStates ON s.StateID = dbo.tblStates.StateId INNER JOIN  " & _
                        "                         dbo.tblAgent ON s.AgentID = dbo.tblAgent.AgentID INNER JOIN  " & _
                        "                         dbo.tblLedger ON s.LedgerId = dbo.tblLedger.LID INNER JOIN  " & _
                        "                         dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID  ")

                        ' ItemAmount uses Qty, not EnteredQty or StockQty: Qty 4 at Rate 2.5 gives
                        ' 10 whatever StockQty holds. The joins match those of OrdersItem, so
                        ' lines drop out in the same way on an unmatched manufacturer, category,
                        ' product group or HSN code. BatchUnique is returned whole, without a
                        ' BatchCode.
                        Try
                            DB.Execute("drop view " & strViewName & "Item ")
                        Catch ex As Exception

                        End Try
                        ' EnteredQty and StockQty read NULL as 0, so a line without them shows 0
                        ' rather than NULL.
                        DB.Execute("CREATE VIEW [dbo].[" & strViewName & "Item] AS " & _
                        " SELECT       '' as OrderStatus,  s.InvDate, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100), LEN(CONVERT(Varchar(19), s.BillTime, 100)) - 6, 7) AS BillTime, s.InvNo, s.Party,BillType, s.PartyGSTIN, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, sItem.Qty ,sItem.Free, isnull(sItem.EnteredQty,0) as EnteredQty  " & _
     " ,isnull(sItem.StockQty ,0) as StockQty , sItem.Rate,  " & _
                        "sItem.Qty * sItem.Rate AS ItemAmount, sItem.TaxPer,round(sItem.ITaxableAmount,3) AS ITaxableAmount,round( sItem.CGSTTaxAmt,3) AS CGSTTaxAmt,round( sItem.SGSTTaxAmt,3) AS SGSTTaxAmt, " & _
                        " round(sItem.IGSTTaxAmt,3) AS IGSTTaxAmt, sItem.IGSTTaxPer,round( sItem.TaxAmount,3) AS TaxAmount,round( sItem.INetAmount,3) AS iNetAmount, s.InvId, s.MOP, s.SystemName as SystemName, s.TaxModeID,  s.Cancelled, s.SalesManID,dbo.tblItemMaster.PLUNo,  dbo.tblProductGroup.PGName, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName as Manufacturer, s.VchTypeID, s.CCID, s.UserID, s.AgentID, s.StateID, s.EffectiveDate, sItem.ItemDiscount, s.LedgerId, s.GSTType,  " & _
    " dbo.tblItemMaster.ItemID,dbo.tblCategories.CategoryID, dbo.tblManufacturer.MnfID, " & _
                        "                         sItem.Unit ,sItem.IcessAmt, sItem.IQtyCompCessAmt," & _
    " dbo.tblItemMaster.ProductType, dbo.tblItemMaster.PGID, dbo.tblItemMaster.HSNID,dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, " & _
                        "sItem.CGSTTaxPer, sItem.SGSTTaxPer,           dbo.tblVchType.ParentID,s.blnhold,     round(sItem.iFloodCessAmt,3)  as iFloodCessAmt, sItem.iFloodCessPer, round(sItem.GrossAmount,3) as GrossAmount, round(sItem.InonTaxableAmount,3) as InonTaxableAmount,sItem.IcessPercent , sItem.iRateDiscount, sItem.BatchUnique, " &
    " sItem.Discount as iBillDiscount     FROM     tbl" & strMainTable & "  as     s " & _
"INNER JOIN tbl" & strMainTable & "Item  as sItem  ON s.InvId = sItem.InvID INNER JOIN dbo.tblItemMaster ON sItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
" dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN  " & _
" dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN  " & _
" dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN " & _
"   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN  " & _
" dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID")


                        ' With tblAgent on the outer side, AgentName and AgentCode come back NULL
                        ' when AgentID has no agent row. Every other join in this body stays
                        ' inner. A missing state, cost centre, tax mode, ledger, category, HSN
                        ' code, manufacturer or voucher type row still drops the line.
                        Try
                            ' TAXNO comes from the header ledger's Fax column. tblStockJournal
                            ' must also carry ImplementingStateCode and CustomerpointsSettled for
                            ' this CREATE to succeed.
                            DB.Execute("drop view vw" & strViewName & "DayBookDetailGST ")
                        Catch ex As Exception

                        End Try
                        ' One row per journal line with no grouping, so header figures repeat on
                        ' each line. The agent join is outer: these windows save AgentID 0, which
                        ' names no agent.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookDetailGST]   as SELECT        H.InvId, H.InvNo, H.InvDate, " & _
                                                    "SUBSTRING(CONVERT(Varchar(19), H.BillTime, 100), LEN(CONVERT(Varchar(19), H.BillTime, 100)) - 6, 7) AS BillTime, dbo.tblVchType.VchType, dbo.tblCostCentre.CCName, H.MOP,  dbo.tblTaxMode.TaxMode, H.Party,dbo.tblLedger.Fax AS TAXNO, dbo.tblLedger.LedgerName, dbo.tblLedger.LedgerCode, dbo.tblLedger.LedgerNameUnicode, dbo.tblLedger.LedgerAliasNameUnicode, H.Discount, H.TaxAmt, H.GrossAmt, H.Taxable, " & _
                                                    " H.NonTaxable, H.ItemDiscountTotal, H.RoundOff, H.DiscPer, H.PartyAddress, H.CashDiscount, H.NetAmount, H.RefNo, " & _
                                                    "H.GSTType, H.ImplementingStateCode, H.StateID, H.CGSTTotal, H.SGSTTotal, H.IGSTTotal, H.PartyGSTIN,  " & _
                                                    "H.BillType, H.EffectiveDate, H.partyCode, H.MobileNo, H.Email, H.AgentCommAmount,dbo.tblAgent.AgentName,dbo.tblAgent.AgentCode ,H.DeliveryDetails, H.DespatchDetails, H.TermsOfDelivery, H.FloodCessTot, H.CessAmountTot, H.QtyCompCessAmount, H.ExtraCharges, " & _
                                                    " H.GiftVoucherAmount, H.DeliveryNoteDetails, H.OrderDetails, H.CustomerpointsSettled, H.BillAmt, dbo.tblItemMaster.ProductType, dbo.tblCategories.Category, " & _
                                                "dbo.tblManufacturer.MnfName as Manufacturer, dbo.tblItemMaster.ItemCode,  dbo.tblItemMaster.ItemName, dbo.tblItemMaster.Description, dbo.tblItemMaster.Rack, " & _
                                                    "dbo.tblItemMaster.Notes, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, dbo.tblItemMaster.UPC, HItem.Qty, isnull(HItem.EnteredQty,0) as EnteredQty  " & _
      " ,isnull(HItem.StockQty,0) as StockQty, " & _
                                                    " HItem.Rate, HItem.BatchUnique, HItem.Expiry, HItem.TaxPer, HItem.Free, HItem.Discount AS IBillDiscount, HItem.ItemDiscount, HItem.iCessOnTax, HItem.ItemDiscountPer, HItem.ITaxableAmount, HItem.INetAmount, " & _
                                                    " HItem.CGSTTaxPer, HItem.CGSTTaxAmt, HItem.SGSTTaxPer, HItem.SGSTTaxAmt, HItem.IGSTTaxPer, HItem.iRateDiscPer, HItem.iRateDiscount, HItem.IGSTTaxAmt, HItem.IQtyCompCessAmt, HItem.IcessAmt, HItem.IcessPercent," & _
                                                    " HItem.InonTaxableAmount, HItem.GrossAmount, HItem.iFloodCessPer, HItem.iFloodCessAmt," & _
                                                    " dbo.tblVchType.ParentID, H.UserID, H.AgentID, H.CCID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.CategoryID," & _
                                                    " dbo.tblManufacturer.MnfID, H.LedgerId, H.Cancelled, H.blnHold, H.TaxModeID, " & _
                                                    "dbo.tblHSNCode.HSNCODE,dbo.tblHSNCode.TaxClassID, H.UserNarration, H.SalesManID, H.AutoNum, H.PriceListID, H.CounterID ," & _
                                                    " dbo.tblStates.State, dbo.tblStates.StateCode,H.VchTypeID,H.OtherExpense, HItem.TaxAmount, HItem.ItemId, H.SystemName, dbo.tblLedger.AreaID" & _
                                                    "       FROM                      dbo.tbl" & strMainTable & "  AS H INNER JOIN" & _
                                                    "   dbo.tbl" & strMainTable & "Item AS HItem  ON H.InvId = HItem.InvID INNER JOIN" & _
                                                    " dbo.tblStates ON H.StateID = dbo.tblStates.StateId INNER JOIN" & _
                                                    "   dbo.tblItemMaster ON HItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
                                                    "   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN" & _
                                                    "  dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN " & _
                                                    " dbo.tblVchType ON H.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN  dbo.tblCostCentre ON H.CCID = dbo.tblCostCentre.CCID LEFT OUTER JOIN" & _
                                                    " dbo.tblAgent ON H.AgentID = dbo.tblAgent.AgentID INNER JOIN" & _
                                                    " dbo.tblTaxMode ON H.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN" & _
                                                    " dbo.tblLedger ON H.LedgerId = dbo.tblLedger.LID INNER JOIN" & _
                                                    " dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID")

                        ' As with vWtempOrderViewWithFilter, the summary that reads this view does
                        ' not block the drop, because no view here is schema-bound.
                        Try
                            ' In list order this view is built in the Sales pass, rebuilt in
                            ' Purchase and rebuilt again here. Each rebuild has the same body, so
                            ' the summaries created earlier keep reading it by name. Between this
                            ' drop and the CREATE after it, vwSalesDayBookSummary and
                            ' vwPurchaseDayBookSummary cannot be queried.
                            DB.Execute("DROP VIEW [dbo].[vWtempViewWithFilter]")
                        Catch ex As Exception

                        End Try

                        ' Every pass that recreates this view gives it the same body over
                        ' tblSales, with the same columns. The day book summaries built by the
                        ' StockJournal, Sales and Purchase passes all select from it. It must
                        ' therefore be created before each of those summaries and must keep the
                        ' columns they read.
                        DB.Execute("CREATE VIEW [dbo].[vWtempViewWithFilter]" & _
                                   " AS SELECT    tblSales.VchtypeID, tblVchType.vchtype, " & _
                                   " InvId, tblSales.InvNo, tblSales.AutoNum, tblSales.Prefix, InvDate," & _
                                   "  MOP, LedgerId, Party, Discount, TaxAmt, GrossAmt, BillAmt, Cancelled, OtherExpense," & _
                                   " Taxable, NonTaxable, ItemDiscountTotal, RoundOff, SortNumber, DiscPer, CashDiscount," & _
                                   "              NetAmount, CashPaid, CardPaid, CGSTTotal, GSTType, SGSTTotal, IGSTTotal, PartyGSTIN, BillType,tblSales.ExtraCharges,CessAmountTot,QtyCompCessAmount, " & _
                                   " FloodCessTot,blnHold, QtyTotal, AgentCommAmount, TaxType, MobileNo             , dbo.tblVchType.ParentID " & _
                                   "FROM       tblSales as tblSales INNER JOIN dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID  where cancelled=0 and isnull(blnhold,0)=0 ")

                        ' A date whose only entries are cancelled or held has no row here, because
                        ' the source view filters them out. vwRepackingDayBookSummary, which reads
                        ' its table directly, still shows such a date. CessAmountTot and
                        ' QtyCompCessAmount are summed without ROUND. VAT repeats TaxAmt and Expr1
                        ' repeats Taxable.
                        Try
                            DB.Execute("drop view vw" & strViewName & "DayBookSummary ")
                        Catch ex As Exception

                        End Try
                        ' Reads vWtempViewWithFilter, so cancelled and held rows are excluded.
                        ' There is one row per date, ParentID, blnhold and Prefix, with InvNo in
                        ' the 'A - 101  -> 140' form.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookSummary] " & _
                        " AS SELECT      h.Prefix + ' - ' + CAST(MIN(h.AutoNum) AS varchar(50)) + '  -> ' + CAST(MAX(h.AutoNum) AS varchar(50)) AS InvNo  " & _
                        ",ROUND(SUM(GrossAmt), 3) AS GrossAmt, ROUND(SUM(ItemDiscountTotal), 3) AS ItemDiscount, ROUND(SUM(Discount), 3) AS Discount, ROUND(SUM(TaxAmt), 3) AS TaxAmt,  " & _
                        " ROUND(SUM(TaxAmt), 3) AS VAT, ROUND(SUM(Taxable), 3) AS Taxable, ROUND(SUM(NonTaxable), 3) AS NonTaxable, ROUND(SUM(RoundOff), 3) AS RoundOff, ROUND(SUM(CashDiscount), 3) AS CashDiscount,  " & _
                        " ROUND(SUM(CGSTTotal), 3) AS CGST, ROUND(SUM(SGSTTotal), 3) AS SGST, ROUND(SUM(IGSTTotal), 3) AS IGST, " & _
                        " ROUND(SUM(h.FloodCessTot), 3) AS FloodCessTot,sum(CessAmountTot) as CessAmountTot,sum(QtyCompCessAmount) as QtyCompCessAmount, ROUND(SUM(h.AgentCommAmount ), 3) AS AgentCommAmount,  " & _
                        " ROUND(SUM(BillAmt), 3) AS BillAmt, ROUND(SUM(OtherExpense), 3) AS OtherExpense, ROUND(SUM(Taxable),   3) AS Expr1, InvDate AS Date ,V.ParentID,blnhold " & _
                        "FROM            vWtempViewWithFilter AS h  INNER JOIN  dbo.tblVchType AS v ON h.VchTypeID = v.VchTypeID " & _
                        "GROUP BY InvDate, v.ParentID,blnhold,h.Prefix  ")


                    Else

                        ' With strViewName 'Sales' this builds Sales over tblSales, and with
                        ' 'Purchase' it builds Purchase over tblPurchase. The notes on the Orders
                        ' header about AnyWhere, unrounded amounts and inner joins hold here too.
                        ' OrderStatus is fixed at ''.
                        Try
                            DB.Execute("drop view " & strViewName & " ")
                        Catch ex As Exception

                        End Try
                        ' Shared header view for Sales and Purchase. The body depends only on
                        ' strMainTable, so both get the same column list and the same inner joins.
                        DB.Execute("CREATE VIEW [dbo].[" & strViewName & "] AS " & _
                        " SELECT       '' as OrderStatus,  s.InvId, s.VchTypeID, s.CCID, s.InvNo + s.RefNo + dbo.tblUserMaster.UserName + dbo.tblStates.StateCode + s.BillType + dbo.tblEmployee.Name + dbo.tblAgent.AgentName + dbo.tblAgent.AgentCode + " & _
                        "   s.MOP + s.Party + s.partyCode + s.PartyAddress + s.MobileNo + s.Email + s.PartyGSTIN + dbo.tblLedger.Fax + dbo.tblCostCentre.CCName AS AnyWhere, s.InvDate, s.AutoNum, s.Prefix, s.RefNo, s.InvNo, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100),  " & _
                        "                         LEN(CONVERT(Varchar(19),  " & _
                        "                         s.BillTime, 100)) - 6, 7) AS InvTime, s.BillTime, dbo.tblUserMaster.UserName, dbo.tblStates.StateCode, s.BillType, dbo.tblEmployee.Name AS SalesMan, dbo.tblAgent.AgentName, dbo.tblAgent.AgentCode, s.MOP,  " & _
                        "                         s.SystemName, s.Party, s.partyCode, s.PartyAddress, s.TaxAmt , s.MobileNo, s.Email, s.PartyGSTIN, dbo.tblLedger.Fax AS TAXNO, dbo.tblCostCentre.CCName, s.GrossAmt AS GrossAmt,  " & _
                        "                         dbo.tblStates.State, s.GSTType, s.CashDiscount AS CashDiscount, s.CGSTTotal AS CGSTTotal, s.SGSTTotal AS SGSTTotal, s.IGSTTotal AS IGSTTotal, s.EffectiveDate, s.Taxable AS Taxable, s.Discount AS Discount,    " & _
                        "                     s.NonTaxable AS NonTaxable, s.DiscPer, s.ItemDiscountTotal AS ItemDiscountTotal, s.RoundOff AS RoundOff, s.OtherExpense AS OtherExpense, s.NetAmount AS NetAmount, s.BillAmt AS BillAmt, s.Cancelled,   " & _
                        "                         dbo.tblEmployee.EmpID, dbo.tblStates.StateId, dbo.tblAgent.AgentID, dbo.tblTaxMode.TaxModeID, s.LedgerId, dbo.tblTaxMode.TaxMode, dbo.tblUserMaster.UserID, s.SalesManID, dbo.tblVchType.ParentID, s.CounterID,    " & _
                        "                         s.blnHold, dbo.tblLedger.AreaID, s.CessAmountTot,s.QtyCompCessAmount, s.FloodCessTot, s.ExtraCharges, s.GiftVoucherAmount, s.GiftVoucherNo, s.DeliveryDetails, s.DespatchDetails, s.TermsOfDelivery, s.OrderDetails, s.DeliveryNoteDetails, s.AgentCommAmount, " & _
                        "                         s.QtyTotal, dbo.tblVchType.VchType, s.UserNarration, s.SortNumber,s.pricelistID  FROM           dbo.tbl" & strMainTable & " AS s INNER JOIN  " & _
                        "                         dbo.tblTaxMode ON s.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN  " & _
                        "                         dbo.tblEmployee ON s.SalesManID = dbo.tblEmployee.EmpID INNER JOIN  " & _
                        "                         dbo.tblUserMaster ON s.UserID = dbo.tblUserMaster.UserID INNER JOIN  " & _
                        "                         dbo.tblCostCentre ON s.CCID = dbo.tblCostCentre.CCID INNER JOIN  " & _
                        "                         dbo.tblStates ON s.StateID = dbo.tblStates.StateId INNER JOIN  " & _
                        "                         dbo.tblAgent ON s.AgentID = dbo.tblAgent.AgentID INNER JOIN  " & _
                        "                         dbo.tblLedger ON s.LedgerId = dbo.tblLedger.LID INNER JOIN  " & _
                        "                         dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID  ")

                        ' The Sales and Purchase item views differ in the selling rate. Sales
                        ' returns Rate itself as srate. The other branch returns Srate1 as srate
                        ' and adds CrateTaxInclusive with NULL read as 0.
                        If strViewName = "Sales" Then

                            ' ItemAmount is Qty * Rate and srate is Rate itself: Qty 3 at 12 gives
                            ' ItemAmount 36 and srate 12. MRP is returned per line.
                            ' ITaxableAmount, the CGST, SGST and IGST amounts, TaxAmount and
                            ' iNetAmount are each rounded to three decimals on the line. A total
                            ' over the view therefore adds rounded values.
                            Try
                                DB.Execute("drop view " & strViewName & "Item ")
                            Catch ex As Exception

                            End Try
                            ' BatchCode is the part of BatchUnique before the first '@'; for
                            ' example 'B12@450' gives 'B12'. A value without '@' is returned
                            ' whole, one starting with '@' gives '', and NULL stays NULL.
                            DB.Execute("CREATE VIEW [dbo].[" & strViewName & "Item] AS " & _
"SELECT      '' as OrderStatus,   s.InvDate, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100), LEN(CONVERT(Varchar(19), s.BillTime, 100)) - 6, 7) AS BillTime, s.InvNo, s.Party,BillType, s.PartyGSTIN, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, sItem.Qty ,sItem.Free, sItem.Rate, sItem.Rate as srate , sItem.MRP, " & _
" sItem.Qty * sItem.Rate AS ItemAmount, sItem.TaxPer,round(sItem.ITaxableAmount,3) AS ITaxableAmount,round(sItem.CGSTTaxAmt, 3) AS CGSTTaxAmt,round(sItem.SGSTTaxAmt, 3) AS SGSTTaxAmt, " & _
" round(sItem.IGSTTaxAmt, 3) AS IGSTTaxAmt, sItem.IGSTTaxPer,round( sItem.TaxAmount,3) AS TaxAmount,round( sItem.INetAmount,3) AS iNetAmount, s.InvId, s.MOP, s.SystemName as SystemName, s.TaxModeID, " & _
" s.Cancelled, s.SalesManID,dbo.tblItemMaster.PLUNo,  dbo.tblProductGroup.PGName, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName as Manufacturer, s.VchTypeID, s.CCID, s.UserID, s.AgentID, s.StateID, s.EffectiveDate, sItem.ItemDiscount, s.LedgerId, s.GSTType,  " & _
"dbo.tblItemMaster.ItemID,dbo.tblCategories.CategoryID, dbo.tblManufacturer.MnfID, " & _
                        "                         sItem.Unit  ,sItem.IcessAmt, sItem.IQtyCompCessAmt," & _
                        " dbo.tblItemMaster.ProductType, dbo.tblItemMaster.PGID, dbo.tblItemMaster.HSNID,dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, " & _
                        "sItem.CGSTTaxPer, sItem.SGSTTaxPer,       dbo.tblVchType.ParentID,s.blnhold,       round(sItem.iFloodCessAmt,3)  as iFloodCessAmt, sItem.iFloodCessPer, round(sItem.GrossAmount,3) as GrossAmount, round(sItem.InonTaxableAmount,3) as InonTaxableAmount,sItem.IcessPercent , sItem.iRateDiscount, sItem.BatchUnique, " & _
                            "  (CASE   WHEN sItem.BatchUnique LIKE '%@%' " & _
                                             "THEN LEFT(sItem.BatchUnique, Charindex('@', sItem.BatchUnique) - 1)   " & _
                                            "  ELSE sItem.BatchUnique " & _
                                        " END ) as  BatchCode, " & _
    " sItem.Discount as iBillDiscount      FROM     tbl" & strMainTable & "  as     s " & _
"INNER JOIN tbl" & strMainTable & "Item  as sItem  ON s.InvId = sItem.InvID INNER JOIN dbo.tblItemMaster ON sItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
" dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN  " & _
" dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN  " & _
" dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN " & _
"   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN  " & _
" dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID")

                            ' The agent join in the Sales detail is inner, so a sale whose AgentID
                            ' matches no agent is dropped here. The Purchase and StockJournal
                            ' detail views join the agent outer and keep such rows with NULL
                            ' names. Of the detail views, only this one returns Unit.
                            Try
                                DB.Execute("drop view vw" & strViewName & "DayBookDetailGST ")
                            Catch ex As Exception

                            End Try
                            ' Per-line detail with no grouping. The Sales version also carries
                            ' TAXNO from tblLedger.Fax and the agent name and code, and its Srate
                            ' equals Rate.
                            DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookDetailGST]   as SELECT        H.InvId, H.InvNo, H.InvDate, " & _
                                                    "SUBSTRING(CONVERT(Varchar(19), H.BillTime, 100), LEN(CONVERT(Varchar(19), H.BillTime, 100)) - 6, 7) AS BillTime, dbo.tblVchType.VchType, dbo.tblCostCentre.CCName, H.MOP,  dbo.tblTaxMode.TaxMode, H.Party,dbo.tblLedger.Fax AS TAXNO, dbo.tblLedger.LedgerName, dbo.tblLedger.LedgerCode, dbo.tblLedger.LedgerNameUnicode, dbo.tblLedger.LedgerAliasNameUnicode, H.Discount, H.TaxAmt, H.GrossAmt, H.Taxable, " & _
                                                    " H.NonTaxable, H.ItemDiscountTotal, H.RoundOff, H.DiscPer, H.PartyAddress, H.CashDiscount, H.NetAmount, H.RefNo, " & _
                                                    "H.GSTType, H.ImplementingStateCode, H.StateID, H.CGSTTotal, H.SGSTTotal, H.IGSTTotal, H.PartyGSTIN,  " & _
                                                    "H.BillType, H.EffectiveDate, H.partyCode, H.MobileNo, H.Email, H.AgentCommAmount,dbo.tblAgent.AgentName,dbo.tblAgent.AgentCode ,H.DeliveryDetails, H.DespatchDetails, H.TermsOfDelivery, H.FloodCessTot, H.CessAmountTot, H.QtyCompCessAmount, H.ExtraCharges, " & _
                                                    " H.GiftVoucherAmount, H.DeliveryNoteDetails, H.OrderDetails, H.CustomerpointsSettled, H.BillAmt, dbo.tblItemMaster.ProductType, dbo.tblCategories.Category, " & _
                                                "dbo.tblManufacturer.MnfName as Manufacturer, dbo.tblItemMaster.ItemCode,  dbo.tblItemMaster.ItemName, dbo.tblItemMaster.Description, dbo.tblItemMaster.Rack, " & _
                                                    "dbo.tblItemMaster.Notes, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, dbo.tblItemMaster.UPC, HItem.MRP, HItem.Qty, " & _
                                                    " HItem.Rate,  HItem.Rate    as Srate, HItem.BatchUnique, (CASE   WHEN HItem.BatchUnique LIKE '%@%'         " & _
                                        "     THEN LEFT(HItem.BatchUnique, Charindex('@', HItem.BatchUnique) - 1)   " & _
                                        "      ELSE HItem.BatchUnique " & _
                                    "  END ) as  BatchCode, HItem.Expiry, HItem.TaxPer, HItem.Free, HItem.Discount AS IBillDiscount, HItem.ItemDiscount, HItem.iCessOnTax, HItem.ItemDiscountPer, HItem.ITaxableAmount, HItem.INetAmount, " & _
                                                    " HItem.CGSTTaxPer, HItem.CGSTTaxAmt, HItem.SGSTTaxPer, HItem.SGSTTaxAmt, HItem.IGSTTaxPer, HItem.iRateDiscPer, HItem.iRateDiscount,HItem.IGSTTaxAmt, HItem.IQtyCompCessAmt, HItem.IcessAmt, HItem.IcessPercent," & _
                                                    " HItem.InonTaxableAmount, HItem.GrossAmount, HItem.iFloodCessPer, HItem.iFloodCessAmt," & _
                                                    " dbo.tblVchType.ParentID, H.UserID, H.AgentID, H.CCID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.CategoryID, HItem.Unit as Unit," & _
                                                    " dbo.tblManufacturer.MnfID, H.LedgerId, H.Cancelled, H.blnHold, H.TaxModeID, " & _
                                                    "dbo.tblHSNCode.HSNCODE,dbo.tblHSNCode.TaxClassID, H.UserNarration, H.SalesManID, H.AutoNum, H.PriceListID, H.CounterID ," & _
                                                    " dbo.tblStates.State, dbo.tblStates.StateCode,H.VchTypeID,H.OtherExpense, HItem.TaxAmount, HItem.ItemId, H.SystemName, dbo.tblLedger.AreaID" & _
                                                    "       FROM                      dbo.tbl" & strMainTable & "  AS H INNER JOIN" & _
                                                    "   dbo.tbl" & strMainTable & "Item AS HItem  ON H.InvId = HItem.InvID INNER JOIN" & _
                                                    " dbo.tblStates ON H.StateID = dbo.tblStates.StateId INNER JOIN" & _
                                                    "   dbo.tblItemMaster ON HItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
                                                    "   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN" & _
                                                    "  dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN " & _
                                                    " dbo.tblVchType ON H.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN  dbo.tblCostCentre ON H.CCID = dbo.tblCostCentre.CCID INNER JOIN" & _
                                                    " dbo.tblAgent ON H.AgentID = dbo.tblAgent.AgentID INNER JOIN" & _
                                                    " dbo.tblTaxMode ON H.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN" & _
                                                    " dbo.tblLedger ON H.LedgerId = dbo.tblLedger.LID INNER JOIN" & _
                                                    " dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID")


                        Else

                            ' ItemAmount still uses Rate, not srate: Qty 2 at Rate 40 with Srate1
                            ' 50 gives ItemAmount 80 and srate 50. tblPurchaseItem, or the Item
                            ' table of any other name that reaches this branch, must have Srate1
                            ' and CrateTaxInclusive.
                            Try
                                DB.Execute("drop view " & strViewName & "Item ")
                            Catch ex As Exception

                            End Try
                            ' Srate1 becomes srate here, and CrateTaxInclusive reads NULL as 0.
                            ' The rest matches SalesItem, including BatchCode.
                            DB.Execute("CREATE VIEW [dbo].[" & strViewName & "Item] AS " & _
"SELECT      '' as OrderStatus,   s.InvDate, SUBSTRING(CONVERT(Varchar(19), s.BillTime, 100), LEN(CONVERT(Varchar(19), s.BillTime, 100)) - 6, 7) AS BillTime, s.InvNo, s.Party,BillType, s.PartyGSTIN, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, sItem.Qty ,sItem.Free, sItem.Rate, " & _
                            " sItem.Srate1 as srate , sItem.MRP, isnull(SItem.CrateTaxInclusive , 0)  as CrateTaxinclusive,  " & _
        "sItem.Qty * sItem.Rate AS ItemAmount, sItem.TaxPer,round(sItem.ITaxableAmount,3) AS ITaxableAmount,round( sItem.CGSTTaxAmt,3) AS CGSTTaxAmt,round( sItem.SGSTTaxAmt,3) AS SGSTTaxAmt, " & _
        " round(sItem.IGSTTaxAmt,3) AS IGSTTaxAmt, sItem.IGSTTaxPer,round( sItem.TaxAmount,3) AS TaxAmount,round( sItem.INetAmount,3) AS iNetAmount, s.InvId, s.MOP, s.SystemName as SystemName, s.TaxModeID, " & _
        " s.Cancelled, s.SalesManID,dbo.tblItemMaster.PLUNo,  dbo.tblProductGroup.PGName, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName as Manufacturer, s.VchTypeID, s.CCID, s.UserID, s.AgentID, s.StateID, s.EffectiveDate, sItem.ItemDiscount, s.LedgerId, s.GSTType,  " & _
        "dbo.tblItemMaster.ItemID,dbo.tblCategories.CategoryID, dbo.tblManufacturer.MnfID," & _
        "                         sItem.Unit , sItem.IcessAmt, sItem.IQtyCompCessAmt," & _
        " dbo.tblItemMaster.ProductType, dbo.tblItemMaster.PGID, dbo.tblItemMaster.HSNID,dbo.tblHSNCode.TaxClassID, dbo.tblHSNCode.HSNCODE, " & _
                        "sItem.CGSTTaxPer, sItem.SGSTTaxPer,       dbo.tblVchType.ParentID,s.blnhold,       round(sItem.iFloodCessAmt,3)  as iFloodCessAmt, sItem.iFloodCessPer, round(sItem.GrossAmount,3) as GrossAmount, round(sItem.InonTaxableAmount,3) as InonTaxableAmount,sItem.IcessPercent , sItem.iRateDiscount, sItem.BatchUnique, " & _
                            "  (CASE   WHEN sItem.BatchUnique LIKE '%@%' " & _
                                             "THEN LEFT(sItem.BatchUnique, Charindex('@', sItem.BatchUnique) - 1)   " & _
                                            "  ELSE sItem.BatchUnique " & _
                                        " END ) as  BatchCode, " & _
    " sItem.Discount as iBillDiscount      FROM     tbl" & strMainTable & "  as     s " & _
"INNER JOIN tbl" & strMainTable & "Item  as sItem  ON s.InvId = sItem.InvID INNER JOIN dbo.tblItemMaster ON sItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
" dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN  " & _
" dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN  " & _
" dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN " & _
"   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN  " & _
" dbo.tblVchType ON s.VchTypeID = dbo.tblVchType.VchTypeID")

                            ' This body has no Unit column, unlike vwSalesDayBookDetailGST. Only
                            ' the agent join is outer. A purchase with an unmatched state, ledger,
                            ' tax mode, cost centre or voucher type is still left out.
                            Try
                                DB.Execute("drop view vw" & strViewName & "DayBookDetailGST ")
                            Catch ex As Exception

                            End Try
                            ' Same per-line layout as vwSalesDayBookDetailGST, TAXNO and the
                            ' agent columns included, the agent joined outer (the purchase window
                            ' saves AgentID 0). Srate comes from SRate1 here, and
                            ' CrateTaxinclusive is added.
                            DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookDetailGST]   as SELECT        H.InvId, H.InvNo, H.InvDate, " & _
                                                    "SUBSTRING(CONVERT(Varchar(19), H.BillTime, 100), LEN(CONVERT(Varchar(19), H.BillTime, 100)) - 6, 7) AS BillTime, dbo.tblVchType.VchType, dbo.tblCostCentre.CCName, H.MOP,  dbo.tblTaxMode.TaxMode, H.Party,dbo.tblLedger.Fax AS TAXNO, dbo.tblLedger.LedgerName, dbo.tblLedger.LedgerCode, dbo.tblLedger.LedgerNameUnicode, dbo.tblLedger.LedgerAliasNameUnicode, H.Discount, H.TaxAmt, H.GrossAmt, H.Taxable, " & _
                                                    " H.NonTaxable, H.ItemDiscountTotal, H.RoundOff, H.DiscPer, H.PartyAddress, H.CashDiscount, H.NetAmount, H.RefNo, " & _
                                                    "H.GSTType, H.ImplementingStateCode, H.StateID, H.CGSTTotal, H.SGSTTotal, H.IGSTTotal, H.PartyGSTIN,  " & _
                                                    "H.BillType, H.EffectiveDate, H.partyCode, H.MobileNo, H.Email, H.AgentCommAmount,dbo.tblAgent.AgentName,dbo.tblAgent.AgentCode ,H.DeliveryDetails, H.DespatchDetails, H.TermsOfDelivery, H.FloodCessTot, H.CessAmountTot, H.QtyCompCessAmount, H.ExtraCharges, " & _
                                                    " H.GiftVoucherAmount, H.DeliveryNoteDetails, H.OrderDetails, H.CustomerpointsSettled, H.BillAmt, dbo.tblItemMaster.ProductType, dbo.tblCategories.Category, " & _
                                                "dbo.tblManufacturer.MnfName as Manufacturer, dbo.tblItemMaster.ItemCode,  dbo.tblItemMaster.ItemName, dbo.tblItemMaster.Description, dbo.tblItemMaster.Rack, " & _
                                                    "dbo.tblItemMaster.Notes, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, dbo.tblItemMaster.UPC, HItem.MRP, HItem.Qty, " & _
                                                    " HItem.Rate,  HItem.SRate1  as Srate,isnull(HItem.CrateTaxInclusive , 0) as CrateTaxinclusive, HItem.BatchUnique, (CASE   WHEN HItem.BatchUnique LIKE '%@%'         " & _
                                        "     THEN LEFT(HItem.BatchUnique, Charindex('@', HItem.BatchUnique) - 1)   " & _
                                        "      ELSE HItem.BatchUnique " & _
                                    "  END ) as  BatchCode, HItem.Expiry, HItem.TaxPer, HItem.Free, HItem.Discount AS IBillDiscount, HItem.ItemDiscount, HItem.iCessOnTax, HItem.ItemDiscountPer, HItem.ITaxableAmount, HItem.INetAmount, " & _
                                                    " HItem.CGSTTaxPer, HItem.CGSTTaxAmt, HItem.SGSTTaxPer, HItem.SGSTTaxAmt, HItem.IGSTTaxPer, HItem.iRateDiscPer, HItem.iRateDiscount, HItem.IGSTTaxAmt, HItem.IQtyCompCessAmt, HItem.IcessAmt, HItem.IcessPercent," & _
                                                    " HItem.InonTaxableAmount, HItem.GrossAmount, HItem.iFloodCessPer, HItem.iFloodCessAmt," & _
                                                    " dbo.tblVchType.ParentID, H.UserID, H.AgentID, H.CCID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.CategoryID," & _
                                                    " dbo.tblManufacturer.MnfID, H.LedgerId, H.Cancelled, H.blnHold, H.TaxModeID, " & _
                                                    "dbo.tblHSNCode.HSNCODE,dbo.tblHSNCode.TaxClassID, H.UserNarration, H.SalesManID, H.AutoNum, H.PriceListID, H.CounterID ," & _
                                                    " dbo.tblStates.State, dbo.tblStates.StateCode,H.VchTypeID,H.OtherExpense, HItem.TaxAmount, HItem.ItemId, H.SystemName, dbo.tblLedger.AreaID" & _
                                                    "       FROM                      dbo.tbl" & strMainTable & "  AS H INNER JOIN" & _
                                                    "   dbo.tbl" & strMainTable & "Item AS HItem  ON H.InvId = HItem.InvID INNER JOIN" & _
                                                    " dbo.tblStates ON H.StateID = dbo.tblStates.StateId INNER JOIN" & _
                                                    "   dbo.tblItemMaster ON HItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" & _
                                                    "   dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN" & _
                                                    "  dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN " & _
                                                    " dbo.tblVchType ON H.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN  dbo.tblCostCentre ON H.CCID = dbo.tblCostCentre.CCID LEFT OUTER JOIN" & _
                                                    " dbo.tblAgent ON H.AgentID = dbo.tblAgent.AgentID INNER JOIN" & _
                                                    " dbo.tblTaxMode ON H.TaxModeID = dbo.tblTaxMode.TaxModeID INNER JOIN" & _
                                                    " dbo.tblLedger ON H.LedgerId = dbo.tblLedger.LID INNER JOIN" & _
                                                    " dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID")

                        End If

                        ' This branch runs on the Sales and Purchase passes. On the Sales pass
                        ' this is the view's first build in the run. vwSalesDayBookSummary,
                        ' created just below, is the first summary to read it.
                        Try
                            ' The WHERE in the body keeps rows whose cancelled is exactly 0 and
                            ' reads a NULL blnhold as 0. A sale with Cancelled NULL is excluded,
                            ' and one with blnhold NULL is kept.
                            DB.Execute("DROP VIEW [dbo].[vWtempViewWithFilter]")
                        Catch ex As Exception

                        End Try

                        ' Recreated with the same tblSales body on each pass that reaches it. It
                        ' must exist before the summary below is created.
                        DB.Execute("CREATE VIEW [dbo].[vWtempViewWithFilter]" & _
                                   " AS SELECT    tblSales.VchtypeID, tblVchType.vchtype, " & _
                                   " InvId, tblSales.InvNo, tblSales.AutoNum, tblSales.Prefix, InvDate," & _
                                   "  MOP, LedgerId, Party, Discount, TaxAmt, GrossAmt, BillAmt, Cancelled, OtherExpense," & _
                                   " Taxable, NonTaxable, ItemDiscountTotal, RoundOff, SortNumber, DiscPer, CashDiscount," & _
                                   "              NetAmount, CashPaid, CardPaid, CGSTTotal, GSTType, SGSTTotal As SGSTTotal, IGSTTotal, PartyGSTIN, BillType,tblSales.ExtraCharges,CessAmountTot,QtyCompCessAmount, " & _
                                   " FloodCessTot,blnHold, QtyTotal, AgentCommAmount, TaxType, MobileNo             , dbo.tblVchType.ParentID " & _
                                   "FROM       tblSales as tblSales INNER JOIN dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID  where cancelled=0 and isnull(blnhold,0)=0 ")

                        ' Take one date with AutoNum 1 to 5 under prefix A and 1 to 3 under prefix
                        ' B, and nothing held. This view gives two rows for it, 'A - 1  -> 5' and
                        ' 'B - 1  -> 3', each with its own totals. An entry with a NULL Prefix
                        ' makes its group's InvNo NULL.
                        Try
                            DB.Execute("drop view vw" & strViewName & "DayBookSummary ")
                        Catch ex As Exception

                        End Try
                        ' Same shape as vwStockJournalDayBookSummary: cancelled and held rows are
                        ' excluded, with one row per date, ParentID, blnhold and Prefix.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "DayBookSummary] " & _
                        " AS SELECT      h.Prefix + ' - ' + CAST(MIN(h.AutoNum) AS varchar(50)) + '  -> ' + CAST(MAX(h.AutoNum) AS varchar(50)) AS InvNo  " & _
                        ",ROUND(SUM(GrossAmt), 3) AS GrossAmt, ROUND(SUM(ItemDiscountTotal), 3) AS ItemDiscount, ROUND(SUM(Discount), 3) AS Discount, ROUND(SUM(TaxAmt), 3) AS TaxAmt,  " & _
                        " ROUND(SUM(TaxAmt), 3) AS VAT, ROUND(SUM(Taxable), 3) AS Taxable, ROUND(SUM(NonTaxable), 3) AS NonTaxable, ROUND(SUM(RoundOff), 3) AS RoundOff, ROUND(SUM(CashDiscount), 3) AS CashDiscount,  " & _
                        " ROUND(SUM(CGSTTotal), 3) AS CGST, ROUND(SUM(SGSTTotal), 3) AS SGST, ROUND(SUM(IGSTTotal), 3) AS IGST, " & _
                        " ROUND(SUM(h.FloodCessTot), 3) AS FloodCessTot,sum(CessAmountTot) as CessAmountTot,sum(QtyCompCessAmount) as QtyCompCessAmount, ROUND(SUM(h.AgentCommAmount ), 3) AS AgentCommAmount,  " & _
                        " ROUND(SUM(BillAmt), 3) AS BillAmt, ROUND(SUM(OtherExpense), 3) AS OtherExpense, ROUND(SUM(Taxable),   3) AS Expr1, InvDate AS Date ,V.ParentID,blnhold " & _
                        "FROM            vWtempViewWithFilter AS h  INNER JOIN  dbo.tblVchType AS v ON h.VchTypeID = v.VchTypeID " & _
                        "GROUP BY InvDate, v.ParentID,blnhold,h.Prefix  ")

                        ' The Sales pass builds this as vwSalesSalesAndReturn, and the Purchase
                        ' pass as vwPurchaseSalesAndReturn. Neither part filters on Cancelled or
                        ' blnhold, so those vouchers are counted. Voucher types whose ParentID is
                        ' neither 1 nor 3 add nothing. The ParentID test sits in the ON clause of
                        ' an inner join, where it limits rows just as a WHERE would.
                        Try
                            ' Take a date with three ParentID 1 bills totalling 900 and one
                            ' ParentID 3 bill of 100. It gives the rows (date, 3, 0, 900, 0) and
                            ' (date, 0, 1, 0, 100). Adding them per SalesDate gives 3 sales worth
                            ' 900 and 1 return worth 100.
                            DB.Execute("drop view vw" & strViewName & "SalesAndReturn ")
                        Catch ex As Exception

                        End Try
                        ' In a UNION the column names come from the first SELECT, so the second
                        ' part's OrderCount and OrderAmount land in ReturnCount and ReturnAmount.
                        ' Rows whose voucher type has ParentID 1 fill SalesCount and BillAmount,
                        ' and rows with ParentID 3 fill the other two. A date with both gives two
                        ' rows, which have to be added up per SalesDate. The body reads tblSales
                        ' in whichever pass creates it. UNION drops duplicate rows, but the two
                        ' parts never yield the same row, since each puts a count of at least 1 in
                        ' a different column.
                        DB.Execute("CREATE VIEW [dbo].[vw" & strViewName & "SalesAndReturn] " & _
                        " AS Select tblSales.InvDate As SalesDate, count(tblsales.invid) As SalesCount, 0 As ReturnCount, sum(tblSales.BillAmt) As BillAmount, 0 As ReturnAmount From tblSales  " & _
                        "INNER Join tblVchType On tblSales.VchTypeID = tblVchType.VchTypeID And ParentID=1 Group By tblSales.InvDate  " & _
                        "UNION  " & _
                        "Select tblSales.InvDate As SalesDate, 0 As SalesCount, COUNT(tblsales.invid) As OrderCount, 0 As BillAmount, sum(tblSales.BillAmt)" & _
                        " As OrderAmount From tblSales INNER Join tblVchType On tblSales.VchTypeID = tblVchType.VchTypeID And ParentID=3" & _
                        " Group By tblSales.InvDate ")

                    End If


                End If

            Next



            ' Reached only when every CREATE above succeeded. A failure anywhere skips this
            ' through the outer handler.
            NotifyIcon("Common view Update", "Database Is Upgraded For Report Views", 5000)
        Catch ex As Exception

        End Try

    End Sub


End Class
