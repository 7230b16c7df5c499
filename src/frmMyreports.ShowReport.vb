' Builds and dispatches a report when the Show button is clicked. It validates the selection,
' prepares any date-dependent stock view, and then turns a template SQL string held in form-level
' fields into a runnable query. It does this by substituting the placeholders <SQLFIELDS>,
' <SQLGROUPBY>, <BALANCEQRY> and <Filter>. The visible columns come from the View checkboxes in
' dgvFields, and the WHERE text is assembled from form-level filter fragments after
' initializeQueryConditions has run. The finished query, the five graph queries and a caption then
' go to the output chosen in cboReportType: an on-screen report window, a plain-paper print or a
' CSV export.
Imports System.Data.SqlClient
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports ZensaNo.mdlMain
Imports Tulpep.NotificationWindow
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method takes no report data as parameters. It reads and rewrites form-level fields such
    ''' as sqlQuery, strReportKey, StrFilter, MStrInstantView and the per-filter fragments, so each
    ''' step depends on what earlier steps and calls like ReportCalling left in those fields.
    ''' </summary>
    Private Async Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try
            Dim strledger As String = ""
            Dim stritemname As String = ""
            ' Running-balance expression for ledger-style templates. Each row's net
            ' Sum(AmountD)-Sum(AmountC) is split into a debit part and a credit part and
            ' accumulated by a window ordered by VchDate, VchNo, from the first row to the current
            ' one. A positive running total is formatted with " Dr"; otherwise the reversed total
            ' gets " Cr". For example, nets of +100 and then -150 show "100 Dr" and then "50 Cr".
            ' The format pattern comes from DCSApp.GBizAmt, with each "#" turned into N' and then
            ' each "0" into "#".
            Dim StrBalanceQry As String = " ( case when (SUM((case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end)-(case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end))  OVER (ORDER BY VchDate,VchNo ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) ) > 0  then format( SUM((case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end)-(case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end))  OVER (ORDER BY VchDate,VchNo ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) , " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "')  + ' Dr' else  " &
            "format(SUM((case when Sum(AmountD)-Sum(AmountC) < 0 then Sum(AmountC) - Sum(AmountD) else 0 end)-(case when Sum(AmountD)-Sum(AmountC) > 0 then  Sum(AmountD)-Sum(AmountC) else 0 end))  OVER (ORDER BY VchDate,VchNo ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) , " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "')  + ' Cr' end  ) "
            ' When no report is selected in the tree, nothing is built or shown.
            If strReportname = "" Then
                Exit Sub
            End If


            ReportCalling(ReportTreeName)

            ' These stock reports need a view computed as of the To date. MblnDateChange stops the
            ' view from being rebuilt on later clicks until the flag is cleared again.
            If (strReportKey = "Stock With Unit" Or strReportKey = "Stock Report Datewise" Or strReportKey = "Stock Report Itemwise" Or strReportKey = "Stock Report Negative" Or strReportKey = "Stock Report Category" Or strReportKey = "Stock Report Manufacturer" Or strReportKey = "Zero Qty Stock") And MblnDateChange = False Then
                MStrInstantView = CreateAutoViewDateWiseStock(dtpToDate.Value)
                MblnDateChange = True
            End If
            ' Unlike the check above, the Srate stock view is rebuilt on every click, whatever
            ' MblnDateChange holds.
            If strReportKey = "Stock Value Report Based on Srate" Then
                MStrInstantView = CreateAutoViewWithSrate(dtpToDate.Value)
                MblnDateChange = True
            End If
            Dim strFilterQry As String = ""

            ' Both lists are built by appending in the loop below, so they must start empty, or
            ' columns from a previous click would be repeated.
            StrFieldsReplace = ""
            SqlColumnWidth = ""
            If strReportKey = "Ledger" And cmbLedger.SelectedIndex < 0 Then
                MessageBox.Show("Please Select Ledger", "Ledger Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmbLedger.Focus()
                Exit Sub
            End If

            If LstAccountGroup.CheckedItems.Count < 1 And strReportKey = "AccountGroup Wise Ledger Balance" Then
                MessageBox.Show("Please Select Atleast One AccountGroup", "Ledger Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            initializeQueryConditions()

            ' A positive parent ID adds a ParentID condition that is later placed into several
            ' WHERE clauses; otherwise MstrParentIDQry keeps its existing value.
            If mstrParentID > 0 Then
                MstrParentIDQry = " and ParentID=" & mstrParentID & ""
            End If
            Dim StrEnd As String = ""
            Dim Sqlquery1 As String = sqlQuery
            Dim SqlqueryFiltered As String = Sqlquery1
            Dim SqlSearchFields As String = String.Empty

            ' Only rows whose View cell has a value take part. A checked row adds its alias and
            ' width to the output lists, and an unchecked row adds its FieldName to
            ' SqlSearchFields. For example, rows A (checked, width 80), B (unchecked) and C
            ' (checked, width 120) give StrFieldsReplace "A,C," and SqlColumnWidth "80,120,".
            For i As Integer = 0 To dgvFields.Rows.Count - 1
                If dgvFields.Item("View", i).Value IsNot Nothing Then
                    If dgvFields.Item("View", i).Value = False Then
                        SqlqueryFiltered = Replace(SqlqueryFiltered, dgvFields.Item("FieldNameAlias", i).Value & ",", "")
                        SqlSearchFields = SqlSearchFields & dgvFields.Item("FieldName", i).Value & ","

                    Else
                        StrFieldsReplace = StrFieldsReplace & dgvFields.Item("FieldNameAlias", i).Value & ","
                        SqlColumnWidth = SqlColumnWidth & dgvFields.Item("FieldWidth", i).Value & ","
                    End If
                End If
            Next

            If StrFieldsReplace = "" Then
                MessageBox.Show("Please Select Atleast One Field ", "Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmbLedger.Focus()
                Exit Sub
            End If
            ' Five zero widths come first, matching the five fixed columns a template places
            ' before <SQLFIELDS>, as the Stock Consolidated Report query below does. The example
            ' above becomes "0,0,0,0,0,80,120,".
            SqlColumnWidth = "0,0,0,0,0," & SqlColumnWidth
            insertreportfield(strReportname, strReportKey, SqlSearchFields)

            Dim stringQuery As String = String.Empty
            GettingGraph1Style(strReportKey, sqlGraph1)
            If StrFieldsReplace <> "" Then
                ' The trailing commas are removed, giving "A,C" and "0,0,0,0,0,80,120".
                StrFieldsReplace = Mid(StrFieldsReplace, 1, StrFieldsReplace.Length - 1)
                SqlColumnWidth = Mid(SqlColumnWidth, 1, SqlColumnWidth.Length - 1)
            End If

            If StrFieldsReplace = "" Then
                stringQuery = sqlQuery.Replace(",<SQLFIELDS>", StrFieldsReplace)

            Else
                ' The visible column list is substituted into the sqlQuery template to start the
                ' working query.
                stringQuery = sqlQuery.Replace("<SQLFIELDS>", StrFieldsReplace)

            End If
            Dim StrQryfilter As String = ""
            ' StrQryfilter holds the date-range condition. Ledger reports filter on vchdate and
            ' all others on InvDate, with both dates embedded as quoted formatted text.
            If strReportKey = "Ledger Details" Then

                StrQryfilter = "and vchdate between '" & dtpFromDate.ValueFormatted & "'  and '" & dtpToDate.ValueFormatted & "'"
                strledger = cmbLedger.Text
                stritemname = StrQryfilter

            ElseIf strReportKey = "Stock Consolidated Report" Then

                ' The consolidated report builds a view of stock movement between the two dates
                ' for the cost centre. It also sets the template, the summed and formatted column
                ' lists, and the report name.
                MStrInstantView = FillValueForConsolidatedStock(dtpFromDate.Value, dtpToDate.Value, strcostCentre)
                sqlQuery = "SELECT 'STOCK' as OpenType , " & _
                                                           " categoryID,MNFID,ItemID,'', <SQLFIELDS> " & _
                                                           " FROM  " & MStrInstantView & " Order by ItemCode "
                SqlSumFields = "BalanceQty,BalanceValue,OpeningQty,OpeningValue,SalesQty,SalesValue,PurchaseQty,PurchaseValue,SRetQty,SRetValue,PretQty,PretValue,RecNoteQty,RecnoteVal,DeliNoteQty,DeliNoteVal,OtherQtyIN,OtherINVal,OtherQtyOut,OtherOUTVal"
                strReportname = "Stock Consolidated Report"
                SqlFormatFields = "BalanceQty,BalanceValue,OpeningQty,OpeningValue,SalesQty,SalesValue,PurchaseQty,PurchaseValue,SRetQty,SRetValue,PretQty,PretValue,RecNoteQty,RecnoteVal,DeliNoteQty,DeliNoteVal,OtherQtyIN,OtherINVal,OtherQtyOut,OtherOUTVal"

            ElseIf strReportKey = "Ledger" Then

                StrQryfilter = "and vchdate between '" & dtpFromDate.ValueFormatted & "'  and '" & dtpToDate.ValueFormatted & "'"
                strledger = cmbLedger.Text
                stritemname = StrQryfilter

            ElseIf strReportname = "Analysis" Or strReportname = "Customer Point" Then
                StrQryfilter = "and InvDate between '" & dtpFromDate.ValueFormatted & "'  and '" & dtpToDate.ValueFormatted & "'"

            Else
                StrQryfilter = "and InvDate between '" & dtpFromDate.ValueFormatted & "'  and '" & dtpToDate.ValueFormatted & "'"

            End If
            ' The stock branches append their own WHERE clause. Generic filter columns are
            ' rewritten to the view's columns, e.g. CategoryID becomes <view>.CID, so the
            ' fragments resolve against the instant view (MStrInstantView1 here, MStrInstantView
            ' in the later branches).
            If strReportname = "Open Stock" Then

                stringQuery = Replace(stringQuery, "<SQLGROUPBY>", StrGroupBy)
                stringQuery = stringQuery & " where TotalQty <> 0 " & strItemID & Replace(strcategory, "CategoryID", MStrInstantView1 & ".CID") & Replace(strmanufacturer, "mnfID", MStrInstantView1 & ".MNFID") & Replace(strProductGroup, "PGID", MStrInstantView1 & ".PGID") & strProductType & strcostCentre & strTaxMode
                If StrGroupBy <> "" Then
                    stringQuery = stringQuery & " group by " & StrGroupBy & "  order By ItemCode,ItemName "
                Else
                    stringQuery = stringQuery & " order By ItemCode,ItemName "
                End If
            ElseIf strReportname = "Base Stock" Then
                stringQuery = Replace(stringQuery, "<SQLGROUPBY>", StrGroupBy)
                stringQuery = stringQuery & " where TotalQty <> 0 " & strItemID & Replace(strcategory, "CategoryID", MStrInstantView & ".CID") & Replace(strmanufacturer, "mnfID", MStrInstantView & ".MNFID") & Replace(strProductGroup, "PGID", MStrInstantView & ".PGID") & strProductType & strcostCentre & strTaxMode
                If StrGroupBy <> "" Then
                    stringQuery = stringQuery & " group by " & StrGroupBy & "  order by " & StrGroupBy & ""
                Else
                    stringQuery = stringQuery & "  order by " & StrGroupBy & ""
                End If
                ' Only the spellings " Category" and " CATEGORY" are qualified with s, and the
                ' replacement runs over the whole query text.
                stringQuery = stringQuery.Replace(" Category", " s.category").Replace(" CATEGORY", " s.category")
            ElseIf strReportname = "Current Stock" Or strReportKey = "Stock Qty Report" Or strReportKey = "Stock Without Unit" Or strReportKey = "Stock Qty Report" Or strReportKey = "Stock Value Report Based on Srate" Or strReportKey = "Stock With Unit" Then
                ' These stock reports keep the filter columns unprefixed, renaming only CategoryID
                ' to CID and mnfID to MNFID.
                stringQuery = stringQuery & " where TotalQty <> 0 " & strItemID & Replace(strcategory, "CategoryID", "CID") & Replace(strmanufacturer, "mnfID", "MNFID") & Replace(strProductGroup, "PGID", "PGID") & strProductType & strcostCentre & strTaxMode

                stringQuery = stringQuery & " order By ItemCode,ItemName"
            ElseIf strReportname = "Stock" Then
                stringQuery = stringQuery & " where ActiveStatus=1 and qty <> 0 " & strItemID & strcategory & strmanufacturer & strProductGroup & strProductType & strcostCentre & strTaxMode

            ElseIf strReportKey = "Stock Consolidated Report" Then
                stringQuery = stringQuery & " where 1=1 " & strItemID & strcategory & strmanufacturer & strProductGroup & strProductType & strLedgerID & " Order by ItemCode "


            ElseIf strReportname = "StockNegative" Then
                stringQuery = Replace(stringQuery, "<SQLGROUPBY>", StrGroupBy)
                ' The negative, zero and reorder branches differ mainly in their row test:
                ' TotalQty < 0, TotalQty = 0 or rol<>0.
                stringQuery = stringQuery & " where TotalQty < 0 " & strItemID & Replace(strcategory, "CategoryID", MStrInstantView & ".CID") & Replace(strmanufacturer, "mnfID", MStrInstantView & ".MNFID") & Replace(strProductGroup, "PGID", MStrInstantView & ".PGID") & strProductType & strcostCentre & strTaxMode
                If StrGroupBy <> "" Then
                    stringQuery = stringQuery & " group by " & StrGroupBy & " Order by " & StrGroupBy & ""
                Else
                    stringQuery = stringQuery & "  Order by " & StrGroupBy & ""
                End If
            ElseIf strReportname = "ZeroQtyStock" Then
                stringQuery = Replace(stringQuery, "<SQLGROUPBY>", StrGroupBy)
                stringQuery = stringQuery & " where TotalQty = 0 " & strItemID & Replace(strcategory, "CategoryID", MStrInstantView & ".CID") & Replace(strmanufacturer, "mnfID", MStrInstantView & ".MNFID") & Replace(strProductGroup, "PGID", MStrInstantView & ".PGID") & strProductType & strcostCentre & strTaxMode
                If StrGroupBy <> "" Then
                    stringQuery = stringQuery & " group by " & StrGroupBy & " order by " & StrGroupBy & ""
                Else
                    stringQuery = stringQuery & " order by " & StrGroupBy & ""
                End If
            ElseIf strReportname = "ROLStock" Then
                stringQuery = Replace(stringQuery, "<SQLGROUPBY>", StrGroupBy)
                stringQuery = stringQuery & " where rol<>0 " & strItemID & Replace(strcategory, "CategoryID", MStrInstantView & ".CID") & Replace(strmanufacturer, "mnfID", MStrInstantView & ".MNFID") & Replace(strProductGroup, "PGID", MStrInstantView & ".PGID") & strProductType & strcostCentre & strTaxMode
                If StrGroupBy <> "" Then
                    ' With grouping, a group is kept only while its summed quantity is below ROL;
                    ' a total of 3 against an ROL of 5 gives -2 and is listed. Without grouping,
                    ' no HAVING clause is added.
                    stringQuery = stringQuery & " group by " & StrGroupBy & " having  sum(totalqty)-ROL<0 "
                Else
                End If
            Else
                ' StrEnd becomes the <Filter> text. It is placed into the main query and into all
                ' five graph queries, so the charts share the report's filter.
                If strReportKey = "Ledger" Or strReportKey = "Ledger Details" Then
                    StrEnd = "where activestatus=1 " & StrFilter & " " & StrQryfilter
                ElseIf strReportKey = "Accounts Day Book Summary" Or strReportKey = "Accounts Day Book Summary" Then
                    StrEnd = "where 1=1 " & StrFilter & " " & StrQryfilter
                ElseIf strReportKey = "AccountGroup Wise Ledger Balance" Then
                    StrEnd = StrFilter

                ElseIf strReportKey = "Cash Desk" Then
                    ' In Cash Desk, VchTypeID inside the filter is qualified with tblsales.
                    StrEnd = "where cancelled=0  " & StrFilter.Replace("VchTypeID", "tblsales.VchTypeID") & " " & StrQryfilter
                ElseIf strReportname = "Analysis" Then
                    StrEnd = "where LedgerID is not null  " & StrFilter & " " & StrQryfilter
                ElseIf strReportname = "Held Bill" Then
                    StrEnd = "where cancelled=0 and blnhold=1 " & MstrParentIDQry & " " & StrFilter & " " & StrQryfilter
                ElseIf strReportname = "Customer Point" Then
                    StrEnd = "where Activestatus=1 " & StrFilter & " " & StrQryfilter

                Else
                    ' For a table's own day book summary, a temporary view is first created with
                    ' the same filters, and "Orders" passes the singular "Order". blnhold is then
                    ' qualified with the view name, so table X gives VwXDaybookSummary.blnhold.
                    If strReportname = mstrDataTableName And strReportKey = mstrDataTableName & " Day Book Summary" Then
                        If mstrDataTableName = "Orders" Then
                            createTempViewWithFilters("Order", MstrParentIDQry & " " & StrFilter & " " & StrQryfilter)
                        Else
                            createTempViewWithFilters(mstrDataTableName, MstrParentIDQry & " " & StrFilter & " " & StrQryfilter)

                        End If
                        StrEnd = "where cancelled=0 and isnull(Vw" & mstrDataTableName & "DaybookSummary.blnhold,0)=0 " & MstrParentIDQry & " " & StrFilter & " " & StrQryfilter
                    ElseIf strReportname = "Item List Report" Then
                        StrEnd = "where 1=1 " & MstrParentIDQry & " " & StrFilter & " "

                    Else
                        ' The rewrite persists in StrFilter, so strDailyfilter below also uses
                        ' AreaID.
                        StrFilter = StrFilter.Replace("tblledger.areaid", "AreaID")
                        StrEnd = " where cancelled=0 and isnull(blnhold,0)=0 " & MstrParentIDQry & " " & StrFilter & " " & StrQryfilter

                    End If
                End If

                stringQuery = Replace(stringQuery, "<SQLGROUPBY>", StrGroupBy)
                ' The search text includes the leading space, so that space is replaced along with
                ' the placeholder.
                stringQuery = Replace(stringQuery, " <BALANCEQRY>", StrBalanceQry)
                stringQuery = Replace(stringQuery, "<Filter>", StrEnd)
                sqlGraph1 = Replace(sqlGraph1, "<Filter>", StrEnd)
                sqlGraph2 = Replace(sqlGraph2, "<Filter>", StrEnd)
                sqlGraph3 = Replace(sqlGraph3, "<Filter>", StrEnd)
                sqlGraph4 = Replace(sqlGraph4, "<Filter>", StrEnd)
                sqlGraph5 = Replace(sqlGraph5, "<Filter>", StrEnd)

            End If
            ' For Points Ledger, the date condition is qualified with the cc alias.
            If strReportKey = "Points Ledger" Then
                stringQuery = Replace(stringQuery, " and InvDate", " and cc.InvDate")
            End If
            ' Stock reports are point-in-time, so the caption reads "As on" with the To date.
            ' Other reports show the date range, plus the execution-date range when those pickers
            ' are visible.
            If strReportname = "Stock Qty" Or strReportname = "Stock Without Unit" Or strReportname = "Current Stock" Or strReportKey = "Stock With Unit" Or strReportKey = "Stock Report Datewise" Or strReportKey = "Stock Report Itemwise" Or strReportKey = "Stock Report Negative" Or strReportKey = "Stock Report Category" Or strReportKey = "Stock Report Manufacturer" Or strReportKey = "Zero Qty Stock" Or strReportKey = "Stock Value Report Based on Srate" Then
                stritemname = " As on " & dtpToDate.Value
            Else
                stritemname = "From " & dtpFromDate.Value & " To " & dtpToDate.Value & IIf(dtpExecutionFrom.Visible = True, " And Execution Date From " & dtpExecutionFrom.Value & " To " & dtpExecutionTo.Value & "", "") & " "

            End If
            GetSetReportSettings(True, strReportKey)
            ' This filter carries no date range; the range travels separately as StrQryfilter to
            ' the display window.
            Dim strDailyfilter As String = "where cancelled=0 " & MstrParentIDQry & " " & StrFilter
            ' Index 2 exports to CSV, index 0 opens the report window and index 1 prints on plain
            ' paper. Any other index produces no output.
            If cboReportType.SelectedIndex = 2 Then
                MakeReportToCsv(stringQuery, strReportKey, SqlSumFields)
            ElseIf cboReportType.SelectedIndex = 0 Then
                ' The caption joins the text of every active filter. The plain-paper branch below
                ' leaves out the price list, item name and party name parts.
                Dim StrFilterCaption As String = strBillTypestring + strMOPstring + strAgentstring + strSalesStaffstring + strUserstring + strcategorystring + strmanufacturerstring + strProductGroupstring + strProductTypestring + strTaxTypestring + strTaxModestring + strStatestring + strcostCentrestring + strVchTypestring + strGSTTypestring + strAccountsstring + strAreastring + strSystemNamestring + strPriceliststring + strItemNamestring + strPartyNamestring
                strledger = trvReports.SelectedNode.Text
                stritemname = stritemname + " " + StrFilterCaption
                ' On Mono a window that joins the main window only in its own Load takes the program down when
                ' closed, so it joins before it is shown (Load sets the same parent again).
                Dim rptFrm As New frmreportDisplay With {.MdiParent = frmMDIParent} : DockChildForm(rptFrm, "full") : rptFrm.Show()
                ' The node's ImageKey goes through Val, so a key that is not numeric is passed as
                ' 0.
                rptFrm.ShowReport(stringQuery, sqlGraph1, sqlGraph2, sqlGraph3, sqlGraph4, sqlGraph5, strledger, Val(trvReports.SelectedNode.ImageKey), SqlSumFields, SqlFormatFields, SqlColumnWidth, StrDuplicateFields, strDailyfilter, StrQryfilter, SqlCumilativeSumFields, strType, mstrDataTableName, stritemname)
                rptFrm.Show()
                rptFrm.Visible = True
                rptFrm.Focus()
            ElseIf cboReportType.SelectedIndex = 1 Then
                Dim StrFilterCaption As String = strBillTypestring + strMOPstring + strAgentstring + strSalesStaffstring + strUserstring + strcategorystring + strmanufacturerstring + strProductGroupstring + strProductTypestring + strTaxTypestring + strTaxModestring + strStatestring + strcostCentrestring + strVchTypestring + strGSTTypestring + strAccountsstring + strAreastring + strSystemNamestring
                strledger = trvReports.SelectedNode.Text
                stritemname = stritemname + " " + StrFilterCaption
                MakeReportToPlainPaper(stringQuery, strledger + stritemname)
            End If


        Catch ex As Exception
            ' Any failure is reported with the product name as the title. Fields already changed
            ' in this click, such as MblnDateChange and StrFieldsReplace, keep their new values.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


End Class
