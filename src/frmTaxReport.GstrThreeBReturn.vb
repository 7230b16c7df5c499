' Fills two summary grids of GST amounts for the date range, voucher types and cost centres chosen
' on the form: one of outward supplies by nature of supply, and one of input tax credit. Each
' figure comes from an aggregate SQL query run through sqlControl. Most sections pair two queries:
' the first query's sum is written into the grid, and the second query, over voucher types of one
' particular parent, has its sum subtracted from it. Both grids are rebuilt on every call but keep
' their columns. Each grid ends with totals that are read from grid rows by fixed index, so the
' order in which rows are added is part of the contract. Any exception stops the filling and is
' shown in a message box, and rows already written are left in place.
Partial Public Class frmTaxReport
    Inherits Form

    ''' <summary>
    ''' Runs every query on the calling thread and writes straight into dvgOUTWARDSUPPLY and
    ''' dvgeligibleITC. It returns nothing and reports failure only through the message box in the
    ''' Catch. Amounts are stored in the cells as text formatted with DCSApp.GBizAmt and read back
    ''' with Val for every later add, subtract or total, so a cell's text is also its working value.
    ''' </summary>
    Private Sub GSTRB3RETURN()
        Try

            ' These are the two query holders, one for each query in a pair. Each instance is
            ' opened once and then replaced by a new one before the next query.
            Dim oDB As New sqlControl
            Dim iDB As New sqlControl
            ' Holds the SQL text of the current query. It is rebuilt before each Open, with the
            ' dates and id lists joined in as literal text.
            Dim StrSql As String = ""
            ' Declared without a value, so an empty selection leaves them Nothing. VB concatenates
            ' Nothing as an empty string, so an empty selection adds no filter to the queries.
            Dim LedgerCondition As String, CCCondition As String

            ' The voucher-type list is re-read only while it is visible. When it is hidden,
            ' whatever its Tag already held from an earlier run still filters the queries.
            If LstVchtype.Visible = True Then
                LstVchtype.Tag = LstVchtype.GetCheckedItemdata()
            End If
            ' Tag carries the checked ids as text. That text is placed unchanged inside an IN
            ' (...) list below, so it has to form a valid SQL list.
            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata

            ' Both conditions are appended to every query in the method, including those on
            ' purchases and accounting vouchers. In those queries alias s means tblPurchase or
            ' tblAccVoucher, so those tables are filtered on their own vchtypeId and CCID columns.
            If LstVchtype.Tag <> "" Then LedgerCondition = " and S.vchtypeId in ( " & LstVchtype.Tag & ")"
            ' Every table queried as s must have a CCID column under that name once a cost centre
            ' is checked. Otherwise the query fails and control jumps to the Catch.
            If LstCostCentre.Tag <> "" Then CCCondition = " and S.CCID in ( " & LstCostCentre.Tag & ")"

            ' The outward-supplies grid gets six columns, a numbering row, one row for each
            ' section (a) to (e), a blank spacer row and a total row.
            With dvgOUTWARDSUPPLY
                .Rows.Clear()
                ' Brings the first tab forward so the outward-supplies grid is shown while it is
                ' refilled.
                tabMain.SelectedIndex = 0
                ' Columns are created only on the first run. Later runs keep them, and the
                ' Rows.Clear above only empties the data.
                If .Columns.Count = 0 Then
                    .Columns.Add("Nature of Supplies", "Nature of Supplies")
                    .Columns.Add("Total Taxable value", "Total Taxable value")
                    .Columns.Add("Integrated Tax", "Integrated Tax")
                    .Columns.Add("Central Tax", "Central Tax")
                    .Columns.Add("State/UT Tax", "State/UT Tax")
                    .Columns.Add("Cess", "Cess")
                End If

                ' Row 0 is a numbering row holding the column indices 0 to 5. It puts section (a)
                ' at row 1, which is where the total loop starts reading.
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = 0
                .Item(1, .Rows.Count - 1).Value = 1
                .Item(2, .Rows.Count - 1).Value = 2
                .Item(3, .Rows.Count - 1).Value = 3
                .Item(4, .Rows.Count - 1).Value = 4
                .Item(5, .Rows.Count - 1).Value = 5

                ' Section (a), first query: GST-mode sales lines with some non-zero SGST, CGST or
                ' IGST, bill types outside the export and SEZ list, not cancelled, dated in the
                ' range, on voucher types whose parent is not 3. A NULL BillType counts as
                ' 'REGULAR SALES', so it falls into this group. The inner joins to tblStates,
                ' tblLedger, tblVchtype and tblTaxMode drop any invoice with no matching row
                ' there. Between is inclusive, so invoices on both end dates are counted.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                        & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                        & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid  and T.TaxModeId= S.TaxmodeId " _
                        & "and (isnull(si.sgsttaxamt,0)<>0 or isnull(si.cgsttaxamt,0)<>0 or isnull(si.igsttaxamt,0)<>0) " _
                        & "and T.TaxMode='GST' and v.ParentID<>3 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                ' Open receives the complete SQL text with no parameters. The dates go in as
                ' dd-MMM-yyyy literals.
                oDB.Open(StrSql)

                ' Same filters as the query above but only voucher parent 3. Its sums are
                ' subtracted from the first query's, so the row shows sum(parent not 3) minus
                ' sum(parent 3). Example: 900 taxable outside type 3 and 50 under it give 850.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                        & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                        & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                        & "and (isnull(si.sgsttaxamt,0)<>0 or isnull(si.cgsttaxamt,0)<>0 or isnull(si.igsttaxamt,0)<>0) " _
                        & "and T.TaxMode='GST' and v.ParentID=3 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                iDB.Open(StrSql)

                ' A SUM with no GROUP BY returns one row even when nothing matches, and its sums
                ' are then NULL. Appending an empty string turns a NULL into blank text, which Val
                ' later reads as 0.
                If Not oDB.eof() Then
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "(a) Outward Taxable  supplies  (other than zero rated, nil rated and exempted)"
                    .Item(1, .Rows.Count - 1).Value = Format(oDB.Item("TaxableValue") & "", DCSApp.GBizAmt)
                    ' The grid columns run Integrated, Central, State/UT. So IGST goes to column
                    ' 2, CGST to 3 and SGST to 4, which is not the order the query selects them
                    ' in.
                    .Item(2, .Rows.Count - 1).Value = Format(oDB.Item("IGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(oDB.Item("cGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(oDB.Item("sGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(oDB.Item("CessAmount") & "", DCSApp.GBizAmt)
                End If
                ' This block edits whatever row is last, relying on the row just added above. Each
                ' figure is read back from the cell with Val, reduced by the second query's sum
                ' and formatted again.
                If Not iDB.eof() Then
                    .Item(0, .Rows.Count - 1).Value = "(a) Outward Taxable  supplies  (other than zero rated, nil rated and exempted)"
                    .Item(1, .Rows.Count - 1).Value = Format(Val(.Item(1, .Rows.Count - 1).Value & "") - Val(iDB.Item("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(Val(.Item(2, .Rows.Count - 1).Value & "") - Val(iDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value & "") - Val(iDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value & "") - Val(iDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value) - Val(iDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                ' Each new section starts with fresh sqlControl instances rather than reopening
                ' the used ones.
                oDB = Nothing
                iDB = Nothing
                oDB = New sqlControl
                iDB = New sqlControl
                ' Section (b) uses the same sales join but only bill types in the export and SEZ
                ' list. It has no test on tax amounts, so zero-tax exports land here rather than
                ' in (c).
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                                        & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v  , tblTaxMode T " _
                                        & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                                        & "and T.TaxMode='GST' and v.ParentID<>3 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB.Open(StrSql)
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                   & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                   & " Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                   & "and T.TaxMode='GST' and v.ParentID=3 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                   & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                iDB.Open(StrSql)

                ' Central and State/UT are written as 0 whatever the query returns. Only the
                ' taxable value, IGST and cess come from the data.
                If Not oDB.eof() Then
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "(b) Outward Taxable  supplies  (zero rated )"
                    .Item(1, .Rows.Count - 1).Value = Format(oDB.Item("TaxableValue") & "", DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(oDB.Item("IGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(0, DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(0, DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(oDB.Item("CessAmount") & "", DCSApp.GBizAmt)
                End If

                If Not iDB.eof() Then
                    .Item(0, .Rows.Count - 1).Value = "(b) Outward Taxable  supplies  (zero rated )"
                    ' The subtraction leaves Central and State/UT out as well and sets them to 0
                    ' again.
                    .Item(1, .Rows.Count - 1).Value = Format(Val(.Item(1, .Rows.Count - 1).Value & "") - Val(iDB.Item("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(Val(.Item(2, .Rows.Count - 1).Value & "") - Val(iDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(0, DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(0, DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value & "") - Val(iDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                oDB = Nothing
                iDB = Nothing
                oDB = New sqlControl
                iDB = New sqlControl

                ' Section (c) takes non-export GST sales lines whose SGST, CGST and IGST are all
                ' zero or NULL. This is the opposite of the tax test in (a).
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                                        & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                                        & " Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                                        & " and (isnull(si.sgsttaxamt,0)=0 and isnull(si.cgsttaxamt,0)=0 and isnull(si.igsttaxamt,0)=0) " _
                                        & "and T.TaxMode='GST' and v.ParentID<>3 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB.Open(StrSql)
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                                      & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                                        & " Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                                        & " and (isnull(si.sgsttaxamt,0)=0 and isnull(si.cgsttaxamt,0)=0 and isnull(si.igsttaxamt,0)=0) " _
                                        & "and T.TaxMode='GST' and v.ParentID=3 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                iDB.Open(StrSql)

                ' The queries sum only lines filtered to zero tax, so the three tax columns come
                ' out as 0 or blank. The taxable value and cess carry the figures.
                If Not oDB.eof() Then
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "(c) Other Outward Taxable  supplies (Nil rated, exempted)"
                    .Item(1, .Rows.Count - 1).Value = Format(oDB.Item("TaxableValue") & "", DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(oDB.Item("IGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(oDB.Item("cGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(oDB.Item("sGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(oDB.Item("CessAmount") & "", DCSApp.GBizAmt)
                End If
                If Not iDB.eof() Then
                    .Item(0, .Rows.Count - 1).Value = "(c) Other Outward Taxable  supplies (Nil rated, exempted)"
                    .Item(1, .Rows.Count - 1).Value = Format(Val(.Item(1, .Rows.Count - 1).Value & "") - Val(iDB.Item("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(Val(.Item(2, .Rows.Count - 1).Value & "") - Val(iDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value & "") - Val(iDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value & "") - Val(iDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value & "") - Val(iDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                oDB = Nothing
                iDB = Nothing
                oDB = New sqlControl
                iDB = New sqlControl

                ' Section (d) starts from purchases, not sales: GST-mode purchase lines with bill
                ' type 'REVERSE TAX', all three taxes zero, and voucher parent 2. The ISNULL
                ' default here is the same 'REGULAR SALES' text used in the sales queries.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                                        & "From tblPurchase as s, tblPurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                                        & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                                        & " and (isnull(si.sgsttaxamt,0)=0 and isnull(si.cgsttaxamt,0)=0 and isnull(si.igsttaxamt,0)=0) " _
                                        & "and T.TaxMode='GST' and v.ParentID=2 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('REVERSE TAX') and isnull(s.cancelled,0)=0 " _
                                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB.Open(StrSql)
                ' The subtracted part of (d) comes from sales with bill type 'REVERSE TAX' and
                ' parent 3. So the row nets the purchase totals against those sales totals.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                                        & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                                        & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                                        & " and (isnull(si.sgsttaxamt,0)=0 and isnull(si.cgsttaxamt,0)=0 and isnull(si.igsttaxamt,0)=0) " _
                                        & " and T.TaxMode='GST' and v.ParentID=3" & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('REVERSE TAX') and isnull(s.cancelled,0)=0 " _
                                        & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                iDB.Open(StrSql)
                If Not oDB.eof() Then
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "(d) Inward supplies (liable to reverse charge)"
                    .Item(1, .Rows.Count - 1).Value = Format(oDB.Item("TaxableValue") & "", DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(oDB.Item("IGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(oDB.Item("cGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(oDB.Item("sGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(oDB.Item("CessAmount") & "", DCSApp.GBizAmt)
                End If
                If Not iDB.eof() Then
                    .Item(0, .Rows.Count - 1).Value = "(d) Inward supplies (liable to reverse charge)"
                    .Item(1, .Rows.Count - 1).Value = Format(Val(.Item(1, .Rows.Count - 1).Value & "") - Val(iDB.Item("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(Val(.Item(2, .Rows.Count - 1).Value & "") - Val(iDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value & "") - Val(iDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value & "") - Val(iDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value & "") - Val(iDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                oDB = Nothing
                iDB = Nothing
                oDB = New sqlControl
                iDB = New sqlControl

                ' Section (e) takes sales whose tax mode is anything but 'GST' and whose three
                ' taxes are all zero. No bill-type filter applies here, so exports in a non-GST
                ' mode are also counted.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                         & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v, tblTaxMode T " _
                         & " Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                         & " and (isnull(si.sgsttaxamt,0)=0 and isnull(si.cgsttaxamt,0)=0 and isnull(si.igsttaxamt,0)=0) " _
                         & " and T.TaxMode<>'GST' and v.ParentID<>3 " & LedgerCondition & CCCondition & " and isnull(s.cancelled,0)=0 " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB.Open(StrSql)
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                        & "From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v, tblTaxMode T " _
                         & " Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                         & " and (isnull(si.sgsttaxamt,0)=0 and isnull(si.cgsttaxamt,0)=0 and isnull(si.igsttaxamt,0)=0) " _
                         & " and T.TaxMode<>'GST' and v.ParentID=3 " & LedgerCondition & CCCondition & " and isnull(s.cancelled,0)=0 " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                iDB.Open(StrSql)

                If Not oDB.eof() Then
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "(e) Non-GST Outward supplies"
                    .Item(1, .Rows.Count - 1).Value = Format(oDB.Item("TaxableValue") & "", DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(oDB.Item("IGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(oDB.Item("cGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(oDB.Item("sGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(oDB.Item("CessAmount") & "", DCSApp.GBizAmt)
                End If
                If Not iDB.eof() Then
                    .Item(0, .Rows.Count - 1).Value = "(e) Non-GST Outward supplies"
                    .Item(1, .Rows.Count - 1).Value = Format(Val(.Item(1, .Rows.Count - 1).Value & "") - Val(iDB.Item("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(Val(.Item(2, .Rows.Count - 1).Value & "") - Val(iDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value & "") - Val(iDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value & "") - Val(iDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value & "") - Val(iDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                ' The first of these rows stays blank as a spacer. The second, now the last row,
                ' receives the totals.
                .Rows.Add()
                .Rows.Add()
                ' The loop reads rows by fixed index 1 to 5 and adds them into the last row.
                ' Adding, removing or reordering a section row or the numbering row changes which
                ' rows are totalled.
                For j As Integer = 1 To 5 Step 1
                    ' The total cell starts blank and Val reads it as 0, so after the loop it
                    ' holds rows 1 to 5 added together. Example: (a) 850, (b) 0, (c) 20, (d) 0 and
                    ' (e) 30 give 900 in the Total Taxable value column. Row 0 is skipped, so its
                    ' column indices never enter the totals.
                    .Item(1, .Rows.Count - 1).Value = Format(Val(.Item(1, .Rows.Count - 1).Value & "") + Val(.Item(1, j).Value), DCSApp.GBizAmt)
                    .Item(2, .Rows.Count - 1).Value = Format(Val(.Item(2, .Rows.Count - 1).Value & "") + Val(.Item(2, j).Value), DCSApp.GBizAmt)
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value & "") + Val(.Item(3, j).Value), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value & "") + Val(.Item(4, j).Value), DCSApp.GBizAmt)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value & "") + Val(.Item(5, j).Value), DCSApp.GBizAmt)
                Next

            End With
            ' Label rows are added in a fixed order, and the amounts below are written by fixed
            ' row index (2 to 6 and 10). The label order here and those indices must change
            ' together.
            With dvgeligibleITC
                ' Rows.Clear also blanks row 10 and rows 2 to 6, which the additions below rely on
                ' to start from 0.
                .Rows.Clear()
                If .Columns.Count = 0 Then

                    .Columns.Add("Details", "Details")
                    .Columns.Add("Integrated Tax", "Integrated Tax")
                    .Columns.Add("Central Tax", "Central Tax")
                    .Columns.Add("State/UT Tax", "State/UT Tax")
                    .Columns.Add("Cess", "Cess")
                End If

                ' Numbering row 0 holds 1 to 5 in columns 0 to 4, so the labels start at row 1.
                ' (A) is row 1, its items (1) to (5) are rows 2 to 6, (B) takes rows 7 to 9, (C)
                ' is row 10 and (D) takes rows 11 to 13.
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = 1
                .Item(1, .Rows.Count - 1).Value = 2
                .Item(2, .Rows.Count - 1).Value = 3
                .Item(3, .Rows.Count - 1).Value = 4
                .Item(4, .Rows.Count - 1).Value = 5

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "(A) ITC Available (Whether in full or part)"

                .Rows.Add()
                ' Each sub-item label is indented with ordinary leading spaces, and after its
                ' number come two non-breaking spaces, ChrW(160).
                .Item(0, .Rows.Count - 1).Value = "    (1)" & ChrW(160) & ChrW(160) & " Import of goods "

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (2)" & ChrW(160) & ChrW(160) & " Import of services"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (3)" & ChrW(160) & ChrW(160) & " Inward supplies liable to reverse charge  (other than 1 &2 above)"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (4)" & ChrW(160) & ChrW(160) & " Inward supplies from ISD"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (5)" & ChrW(160) & ChrW(160) & " All other ITC"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = " (B) ITC Reversed"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (1)" & ChrW(160) & ChrW(160) & " As per Rule 42 & 43 of SGST/CGST rules "

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (2)" & ChrW(160) & ChrW(160) & " Others"

                ' Row 10 receives the sum of rows 2 to 6 from the loop at the end. No code in this
                ' method writes amounts to rows 1, 7, 8, 9 or 11 to 13.
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = " (C) Net ITC Available (A)-(B)"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = " (D) Ineligible ITC"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (1)" & ChrW(160) & ChrW(160) & " As per section 17(5) of CGST//SGST Act"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "    (2)" & ChrW(160) & ChrW(160) & " Others"


                ' Fresh instances again for the ITC queries; the ones left over from section (e)
                ' are dropped.
                oDB = Nothing
                iDB = Nothing
                oDB = New sqlControl
                iDB = New sqlControl
                ' Row 2, imports of goods: GST-mode purchase lines with bill type IMPORT or
                ' SPECIAL ECONOMIC ZONE, on voucher parents other than 4, with no tax-amount test.
                ' The next query takes the same lines under parent 4 for subtraction.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                         & "From tblPurchase as s, tblPurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                         & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                         & "and T.TaxMode='GST' and v.ParentID<>4 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('IMPORT','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB.Open(StrSql)
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                        & "From tblPurchase as s, tblPurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T  " _
                         & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                         & "and T.TaxMode='GST' and v.ParentID=4 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('IMPORT','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                iDB.Open(StrSql)
                If Not oDB.eof() Then

                    .Rows.Add()
                    ' Only IGST and cess are taken, and Central and State/UT are set to 0. Row 2
                    ' already exists from the labels, so the value is written there by index.
                    .Item(1, 2).Value = Format(oDB.Item("IGSTTaxAmt") & "", DCSApp.GBizAmt)
                    .Item(2, 2).Value = Format(0, DCSApp.GBizAmt)
                    .Item(3, 2).Value = Format(0, DCSApp.GBizAmt)
                    .Item(4, 2).Value = Format(oDB.Item("CessAmount") & "", DCSApp.GBizAmt)
                End If

                If Not iDB.eof() Then
                    .Item(1, 2).Value = Format(Val(.Item(1, 2).Value & "") - Val(iDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(2, 2).Value = Format(0, DCSApp.GBizAmt)
                    .Item(3, 2).Value = Format(0, DCSApp.GBizAmt)
                    .Item(4, 2).Value = Format(Val(.Item(4, 2).Value & "") - Val(iDB.Item("CessAmount") & ""), DCSApp.GBizAmt)

                End If

                'accounting voucher add
                StrSql = "Select sum(s.sgsttotal) as sgsttaxamt,sum(s.cgsttotal) as cgsttaxamt,sum(s.igsttotal) as igsttaxamt,sum(0) as CessAmount " _
                         & "From tblAccVoucher as s, tblStates as st, tblVchtype as v " _
                         & "Where s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and v.ParentID=8 and UPPER(ISNULL(s.gsttype,'REGULAR SALES')) in ('IMPG  (IMPORT of Goods)') and isnull(s.cancelled,0)=0 " & LedgerCondition & CCCondition & " " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                ' The query just built takes accounting vouchers of parent 8 whose gsttype is the
                ' goods-import type, and their IGST total is added to row 2. Its cess is selected
                ' as sum(0), so this step leaves row 2's cess unchanged. Here s is tblAccVoucher
                ' and there is no tax-mode join, so only the voucher type, gsttype, cancellation,
                ' date and the two list filters select rows.
                oDB = Nothing
                oDB = New sqlControl
                oDB.Open(StrSql)

                ' Adds onto the value that the purchase queries left in row 2, so this step must
                ' run after them.
                If Not oDB.eof() Then

                    .Item(1, 2).Value = Format(Val(.Item(1, 2).Value & "") + Val(oDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(2, 2).Value = Format(0, DCSApp.GBizAmt)
                    .Item(3, 2).Value = Format(0, DCSApp.GBizAmt)
                    .Item(4, 2).Value = Format(Val(.Item(4, 2).Value & "") + Val(oDB.Item("CessAmount") & ""), DCSApp.GBizAmt)

                End If

                ' Import of services comes only from accounting vouchers; no purchase-invoice
                ' query feeds row 3. The row starts blank, and Val reads blank as 0.
                StrSql = "Select sum(s.sgsttotal) as sgsttaxamt,sum(s.cgsttotal) as cgsttaxamt,sum(s.igsttotal) as igsttaxamt,sum(0) as CessAmount " _
                         & "From tblAccVoucher as s, tblStates as st, tblVchtype as v " _
                         & "Where s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and v.ParentID=8 and UPPER(ISNULL(s.gsttype,'REGULAR SALES')) in ('IMPS (IMPORT of Service)') and isnull(s.cancelled,0)=0 " & LedgerCondition & CCCondition & " " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                ' The services query has the same shape and feeds row 3: IGST only, with cess 0.
                oDB = Nothing
                oDB = New sqlControl
                oDB.Open(StrSql)

                ' Row 3 is still blank at this point. So it ends with just the voucher IGST and a
                ' cess of 0, while Central and State/UT are written as 0.
                If Not oDB.eof() Then
                    .Rows.Add()
                    .Item(1, 3).Value = Format(Val(.Item(1, 3).Value & "") + Val(oDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(2, 3).Value = Format(0, DCSApp.GBizAmt)
                    .Item(3, 3).Value = Format(0, DCSApp.GBizAmt)
                    .Item(4, 3).Value = Format(Val(.Item(4, 3).Value & "") + Val(oDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                ' Rows 4 and 5 are fixed at zero; no query feeds them.
                .Rows.Add()
                ' The zeros are written as formatted text, so the total loop reads them like any
                ' other amount.
                .Item(1, 4).Value = Format(0, DCSApp.GBizAmt)
                .Item(2, 4).Value = Format(0, DCSApp.GBizAmt)
                .Item(3, 4).Value = Format(0, DCSApp.GBizAmt)
                .Item(4, 4).Value = Format(0, DCSApp.GBizAmt)


                .Rows.Add()
                .Item(1, 5).Value = Format(0, DCSApp.GBizAmt)
                .Item(2, 5).Value = Format(0, DCSApp.GBizAmt)
                .Item(3, 5).Value = Format(0, DCSApp.GBizAmt)
                .Item(4, 5).Value = Format(0, DCSApp.GBizAmt)

                ' Row 6, all other ITC: GST-mode purchase lines whose bill type is anything but
                ' IMPORT or SPECIAL ECONOMIC ZONE, 'REVERSE TAX' included, with no tax-amount
                ' test. Their sums are added into the cell. Parent 4 is excluded here, and the
                ' next query subtracts it.
                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                            & "From tblPurchase as s, tblPurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                            & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                            & "and T.TaxMode='GST' and v.ParentID<>4 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('IMPORT','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                            & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB = Nothing
                oDB = New sqlControl
                oDB.Open(StrSql)

                If Not oDB.eof() Then
                    .Rows.Add()
                    ' Unlike row 2, all four tax columns take the query's figures. Each one adds
                    ' to the cell's current value, which is still blank and so reads as 0 at this
                    ' point.
                    .Item(1, 6).Value = Format(Val(.Item(1, 6).Value & "") + Val(oDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(2, 6).Value = Format(Val(.Item(2, 6).Value & "") + Val(oDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, 6).Value = Format(Val(.Item(3, 6).Value & "") + Val(oDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, 6).Value = Format(Val(.Item(4, 6).Value & "") + Val(oDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                StrSql = "Select sum(si.ITaxableAmount) as TaxableValue,sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount " _
                                    & "From tblPurchase as s, tblPurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v , tblTaxMode T " _
                                    & "Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and T.TaxModeId= S.TaxmodeId " _
                                    & "and T.TaxMode='GST' and v.ParentID=4 " & LedgerCondition & CCCondition & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('IMPORT','SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 " _
                                    & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                oDB = Nothing
                oDB = New sqlControl
                oDB.Open(StrSql)

                If Not oDB.eof() Then
                    ' Subtracts the parent-4 purchase sums from row 6, in the same column mapping
                    ' as the addition above.
                    .Item(1, 6).Value = Format(Val(.Item(1, 6).Value & "") - Val(oDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(2, 6).Value = Format(Val(.Item(2, 6).Value & "") - Val(oDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, 6).Value = Format(Val(.Item(3, 6).Value & "") - Val(oDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, 6).Value = Format(Val(.Item(4, 6).Value & "") - Val(oDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If
                'accounting voucher add
                StrSql = "Select sum(s.sgsttotal) as sgsttaxamt,sum(s.cgsttotal) as cgsttaxamt,sum(s.igsttotal) as igsttaxamt,sum(0) as CessAmount " _
                         & "From tblAccVoucher as s, tblStates as st, tblVchtype as v " _
                         & "Where s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and v.ParentID=8 and UPPER(ISNULL(s.gsttype,'REGULAR SALES')) not in ('IMPG  (IMPORT of Goods)','IMPS (IMPORT of Service)') and isnull(s.cancelled,0)=0 " & LedgerCondition & CCCondition & " " _
                         & "and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                ' The query just built adds to row 6 every parent-8 accounting voucher whose
                ' gsttype is not one of the two import types. A NULL gsttype becomes 'REGULAR
                ' SALES' and is included, and cess again comes in as 0.
                oDB = Nothing
                oDB = New sqlControl
                oDB.Open(StrSql)

                If Not oDB.eof() Then
                    .Item(1, 6).Value = Format(Val(.Item(1, 6).Value & "") + Val(oDB.Item("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(2, 6).Value = Format(Val(.Item(2, 6).Value & "") + Val(oDB.Item("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(3, 6).Value = Format(Val(.Item(3, 6).Value & "") + Val(oDB.Item("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(4, 6).Value = Format(Val(.Item(4, 6).Value & "") + Val(oDB.Item("CessAmount") & ""), DCSApp.GBizAmt)
                End If

                ' Row 10 accumulates rows 2 to 6. It starts blank after Rows.Clear, and Val reads
                ' blank as 0.
                For k As Integer = 2 To 6 Step 1
                    ' Example: IGST of 400 in row 2, 100 in row 3 and 250 in row 6, with zeros in
                    ' rows 4 and 5, leaves 750 in row 10's Integrated Tax column.
                    .Item(1, 10).Value = Format(Val(.Item(1, 10).Value & "") + Val(.Item(1, k).Value), DCSApp.GBizAmt)
                    .Item(2, 10).Value = Format(Val(.Item(2, 10).Value & "") + Val(.Item(2, k).Value), DCSApp.GBizAmt)
                    .Item(3, 10).Value = Format(Val(.Item(3, 10).Value & "") + Val(.Item(3, k).Value), DCSApp.GBizAmt)
                    .Item(4, 10).Value = Format(Val(.Item(4, 10).Value & "") + Val(.Item(4, k).Value), DCSApp.GBizAmt)
                Next


            End With
        Catch ex As Exception
            ' Any failure in a query or a cell write ends the whole method here. Rows already
            ' filled stay in the grids, and later sections and totals are not written.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
