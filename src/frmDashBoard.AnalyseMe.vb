' Fills the dashboard form's display tabs from SQL Server queries: pending stock transfers, cheque
' register totals, and a "Smart Business Analyser" page of customer and sales figures. Each Fill
' routine builds SQL text, binds the rows to a grid through loadcontrol, plots a chart through
' FillGraph, and reads single values with a sqlControl that is used as a cursor (Open, eof, an
' indexer by column name, MoveNext). The routines share the form's display state: MstrDisplayType,
' lblDisplayHeading, the four footer label/text pairs, and tbDataDisplay, whose selected tab is
' switched last. Button handlers set the wait cursor, call a Fill routine and restore the default
' cursor.
Imports System

Partial Public Class frmDashBoard
    Inherits System.Windows.Forms.Form

#Region "Created : 14-6-16 : TO fillOlders"
#End Region

    ''' <summary>
    ''' Treats a tracking row as a pending stock request while its ReceiptVchtypeID is 0. Its age is
    ''' DATEDIFF in days from IssueDate to the server's current date, so an issue made three days
    ''' ago shows PendingDays 3. The grid, chart and count queries use the same joins and the same
    ''' filter, so the three views describe the same set of rows.
    ''' </summary>
    Private Sub FillStockRequests()
        Try
            MstrDisplayType = "Pending Stock Requests"
            lblDisplayHeading.Text = "Headsup you have Pending Stock Requests to be monitored"
            ' The cost centre table is joined twice: alias tblCostCentre_1 supplies the source
            ' name and the unaliased table supplies the destination. Because every join is INNER,
            ' a tracking row whose ledger or either cost centre has no match is left out. Rows are
            ' sorted by issue date and then time, so the oldest request comes first.
            Dim strSQLqueryOrder As String = " SELECT        TOP (100) PERCENT trackingID, dbo.tblIssuereceiptTracking.TrackingNo," &
                                             "DATEDIFF(Day, dbo.tblIssuereceiptTracking.IssueDate, GETDATE()) AS PendingDays, " &
                                             " dbo.tblIssuereceiptTracking.IssueDate, dbo.tblIssuereceiptTracking.IssueTime, dbo.tblLedger.LedgerName," &
                                             " dbo.tblLedger.MobileNo, dbo.tblLedger.Address, " &
                                             "                         tblCostCentre_1.CCName AS Source, dbo.tblCostCentre.CCName AS Destination " &
                                             "FROM            dbo.tblIssuereceiptTracking INNER JOIN " &
                                             "                         dbo.tblLedger ON dbo.tblIssuereceiptTracking.IssueLedgerID = dbo.tblLedger.LID INNER JOIN " &
                                             "                         dbo.tblCostCentre AS tblCostCentre_1 ON dbo.tblIssuereceiptTracking.SourceCCID = tblCostCentre_1.CCID INNER JOIN " &
                                             "                         dbo.tblCostCentre ON dbo.tblIssuereceiptTracking.DestCCID = dbo.tblCostCentre.CCID " &
                                             "WHERE        (dbo.tblIssuereceiptTracking.ReceiptVchtypeID = 0) " &
                                             "ORDER BY dbo.tblIssuereceiptTracking.IssueDate, dbo.tblIssuereceiptTracking.IssueTime"
            ' The grid style and font are applied after loadcontrol, so they act on the grid as it
            ' stands once it has been loaded.
            loadcontrol(dgvDisplay, strSQLqueryOrder, False, False, True, True)
            dgvDisplay.ColumnHeadersVisible = True
            Dim MyWindow As New WindowStyles()
            Call MyWindow.GridDashBOard(dgvDisplay)
            dgvDisplay.Font = New Font("Arial Narrow", Convert.ToSingle(13), FontStyle.Regular)

            ' The rows are not grouped, so the chart gets one point per pending request: its
            ' destination name against its age in days.
            Dim strGraphQuery As String = "SELECT        TOP (100) PERCENT dbo.tblCostCentre.CCName AS Destination, " &
                     "DATEDIFF(Day, dbo.tblIssuereceiptTracking.IssueDate, GETDATE()) AS PendingDays " &
                     "FROM            dbo.tblIssuereceiptTracking INNER JOIN " &
                     "                         dbo.tblLedger ON dbo.tblIssuereceiptTracking.IssueLedgerID = dbo.tblLedger.LID INNER JOIN " &
                     "                         dbo.tblCostCentre AS tblCostCentre_1 ON dbo.tblIssuereceiptTracking.SourceCCID = tblCostCentre_1.CCID INNER JOIN " &
                     "                         dbo.tblCostCentre ON dbo.tblIssuereceiptTracking.DestCCID = dbo.tblCostCentre.CCID " &
                     "WHERE        (dbo.tblIssuereceiptTracking.ReceiptVchtypeID = 0)"
            FillGraph(chartDisplay, strGraphQuery, "RangeColumn", "CostCentre Wise Pending", "Destination", "PendingDays")

            Dim cnt As New sqlControl
            ' Uses the same joins and WHERE clause as the grid query, so the total agrees with the
            ' number of grid rows.
            cnt.Open("SELECT        TOP (100) PERCENT COUNT(dbo.tblIssuereceiptTracking.TrackingID) AS Numbers " & _
                    "FROM            dbo.tblIssuereceiptTracking INNER JOIN " & _
                    "                         dbo.tblLedger ON dbo.tblIssuereceiptTracking.IssueLedgerID = dbo.tblLedger.LID INNER JOIN " &
                    "                         dbo.tblCostCentre AS tblCostCentre_1 ON dbo.tblIssuereceiptTracking.SourceCCID = tblCostCentre_1.CCID INNER JOIN " & _
                    "                         dbo.tblCostCentre ON dbo.tblIssuereceiptTracking.DestCCID = dbo.tblCostCentre.CCID " & _
                    "WHERE        (dbo.tblIssuereceiptTracking.ReceiptVchtypeID = 0)")
            ' Blanks all four footer pairs so that values left by an earlier display, such as the
            ' cheque voucher totals, do not remain on screen.
            lblFooter4.Text = "" : txtFooter4.Text = ""
            lblFooter3.Text = "" : txtFooter3.Text = ""
            lblFooter2.Text = "" : txtFooter2.Text = ""
            lblFooter1.Text = "" : txtFooter1.Text = ""

            lblFooter4.Text = "" : txtFooter4.Text = ""
            ' COUNT returns one row even when nothing is pending, so the footer shows 0 rather
            ' than staying empty.
            lblFooter3.Text = "Tot Pending" : txtFooter3.Text = cnt("Numbers")

            ' Tab index 2 is the general display tab, and Fillcheques also selects it.
            tbDataDisplay.SelectedIndex = 2

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows up to 1000 cheque register rows sorted by voucher type and invoice date, charts the
    ''' bill totals per Status, and puts per-voucher-type totals into the footers.
    ''' </summary>
    Private Sub Fillcheques()
        Try

            MstrDisplayType = "Cheques"
            lblDisplayHeading.Text = ""
            Dim strSQLqueryOrder As String = " SELECT TOP (1000) [Id]" &
                "       ,[Inv Date] as [InvDate]" &
                "       ,[Inv no] as [InvNo]" &
                "       ,[VchType]" &
                "       ,[Bill amount] as [BillAmt]" &
                "       ,[Status]" &
                "       ,[Cheque no] as [ChequeNo]" &
                "       ,[Bank name] as [BankName] " &
                " FROM [VwChequeRegister] Order by VchType,invdate  "
            loadcontrol(dgvDisplay, strSQLqueryOrder, False, False, True, True)
            dgvDisplay.ColumnHeadersVisible = True
            Dim MyWindow As New WindowStyles()
            Call MyWindow.GridDashBOard(dgvDisplay)
            dgvDisplay.Font = New Font("Arial Narrow", Convert.ToSingle(13), FontStyle.Regular)

            Dim strGraphQuery As String = "SELECT        TOP (100) PERCENT SUM([Bill amount]) AS Value, Status " &
                       "            FROM dbo.VwChequeRegister GROUP BY Status"
            FillGraph(chartDisplay, strGraphQuery, "RangeColumn", "Cheque Status wise value", "Status", "Value")


            Dim cnt As New sqlControl
            ' Returns one row per VchType with its summed bill amount. The query has no ORDER BY,
            ' so which footer a type lands in depends on the order in which the server returns the
            ' groups.
            cnt.Open("SELECT        TOP (100) PERCENT SUM([Bill amount]) AS Value, VchType " &
                     "            FROM dbo.VwChequeRegister GROUP BY VchType")
            lblFooter4.Text = "" : txtFooter4.Text = ""
            lblFooter3.Text = "" : txtFooter3.Text = ""
            lblFooter2.Text = "" : txtFooter2.Text = ""
            lblFooter1.Text = "" : txtFooter1.Text = ""
            ' i maps the cursor row to a footer pair in reverse: row 1 goes to footer 4, row 2 to
            ' footer 3, and so on. With three voucher types, footers 4, 3 and 2 are filled and
            ' footer 1 stays blank. Rows after the fourth are read but not shown.
            Dim i As Integer = 1
            Do While Not cnt.eof
                Select Case i
                    Case 1
                        lblFooter4.Text = cnt("VchType") : txtFooter4.Text = cnt("Value")
                    Case 2
                        lblFooter3.Text = cnt("VchType") : txtFooter3.Text = cnt("Value")
                    Case 3
                        lblFooter2.Text = cnt("VchType") : txtFooter2.Text = cnt("Value")
                    Case 4
                        lblFooter1.Text = cnt("VchType") : txtFooter1.Text = cnt("Value")
                End Select

                i = i + 1
                cnt.MoveNext()
            Loop
            tbDataDisplay.SelectedIndex = 2

        Catch ex As Exception
            ' Unlike FillStockRequests, this routine reports a failure to the user in a message
            ' box.
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub

    Private Sub lblPyable_Click(sender As System.Object, e As System.EventArgs) Handles lblPyable.Click

    End Sub
    ''' <summary>
    ''' The heading is set before FillPendingOrders runs. The cursor is reset on both the success
    ''' path and the error path, so a failing fill does not leave the wait cursor showing.
    ''' </summary>
    Private Sub btnOrders_Click(sender As System.Object, e As System.EventArgs) Handles btnOrders.Click
        Try
            Me.Cursor = Cursors.AppStarting
            MstrDisplayType = "Pending Sales Orders"
            lblDisplayHeading.Text = MstrDisplayType
            FillPendingOrders()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub BtnBillsonHold_Click(sender As System.Object, e As System.EventArgs) Handles BtnBillsonHold.Click
        Me.Cursor = Cursors.AppStarting
        FillBillsOnHold()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnAnalyze_Click(sender As System.Object, e As System.EventArgs) Handles btnAnalyze.Click
        Try
            Me.Cursor = Cursors.AppStarting
            FillAnalyseMe()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Builds the analysis tab from the window mfromdate..MTodate. It counts new customers, counts
    ''' sales from returning customers, and compares today's sales with the 30-day average. Only if
    ''' tblSalesMerged exists does it go on to fill the month-by-year grid, the top customers and
    ''' the dropped customers. A single sqlControl is reopened for each scalar query.
    ''' </summary>
    Private Sub FillAnalyseMe()
        Try
            Dim cnt As New sqlControl
            MstrDisplayType = "Analyse Me"
            lblAnalysisheading.Text = "Smart Business Analyser"
            ' The window bounds are put into the SQL as dd/MMM/yyyy text. Converting EntryDate to
            ' date drops its time part, so BETWEEN includes the whole last day: a ledger entered
            ' late in the evening of MTodate is still counted. AccountGroupID 10 is the group this
            ' count treats as customers.
            Dim strSQLquery As String = " SELECT        COUNT(LID) AS Mycount" &
                                        "             FROM dbo.tblLedger WHERE        (AccountGroupID = 10) AND (CONVERT(date, EntryDate, 102) BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "')  "
            cnt.Open(strSQLquery)
            ' VB's And evaluates both sides, so the column is read even when the cursor is at eof.
            ' COUNT always returns exactly one row, so here the test depends on the count being
            ' greater than zero.
            If Not cnt.eof And Val(cnt("Mycount")) > 0 Then
                LBLnEWcUSTOMER.Text = "You have Got " & cnt("MyCount") & " new Customers. "
            Else
                LBLnEWcUSTOMER.Text = "Sorry You Couldn't get any New Customers. Plan Something new to attract New Customers"
            End If

            Dim strGraphQuery As String = ""
            ' The chart starts seven days before mfromdate, giving a week of earlier context ahead
            ' of the analysed window.
            strGraphQuery = "SELECT        COUNT(LID) AS Mycount, EntryDate" &
                            "             FROM dbo.tblLedger WHERE        (AccountGroupID = 10) AND (CONVERT(date, EntryDate, 102) BETWEEN '" & Format(DateAdd(DateInterval.Day, -7, mfromdate), "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') GROUP BY EntryDate"
            FillGraph(ChartnewCustomers, strGraphQuery, "RangeColumn", "Date Wise new Customer", "EntryDate", "MyCount")

            ' Returning customers are those with sales in the window whose ledger EntryDate falls
            ' outside it. Grouping by ParentID alone gives one row covering the whole window.
            Dim strRecurring As String = " FROM            dbo.tblSales INNER JOIN dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" & _
                " WHERE        (dbo.tblSales.Cancelled = 0) AND (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.InvDate BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "' ) AND " & _
                " (dbo.tblSales.LedgerId IN (SELECT        LID" & _
                " FROM dbo.tblLedger" & _
                " WHERE        (CONVERT(date, EntryDate, 102) NOT BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "')))"
            ' MyCount counts invoices, not distinct customers, so one returning customer with four
            ' invoices adds 4. HAVING ParentID = 1 restricts the totals to voucher types under
            ' parent 1.
            strSQLquery = " SELECT        SUM(dbo.tblSales.BillAmt) AS BillAmt, dbo.tblVchType.ParentID, COUNT(dbo.tblSales.InvId) AS MyCount" & strRecurring & _
                " GROUP BY dbo.tblVchType.ParentID" & _
                " HAVING        (dbo.tblVchType.ParentID = 1) "
            cnt.Open(strSQLquery)
            ' If no sales match, the grouped query returns no row at all, so eof alone sends
            ' control to the fallback message.
            If Not cnt.eof And Val(cnt("Mycount")) > 0 Then
                lblrepeatCustomers.Text = "You have Got " & cnt("MyCount") & " Sales Amounting Rs " & cnt("BillAmt") & "  from Recurring Customers. "
            Else
                lblrepeatCustomers.Text = "Sorry You Couldn't get any Recurring Customers. Plan Something workout Schemes and SMS those to existing Customers"
            End If


            ' The chart counts the same sales per day.
            strGraphQuery = "SELECT        COUNT(dbo.tblSales.InvId) AS MyCount, dbo.tblSales.InvDate" & strRecurring & _
                " GROUP BY dbo.tblVchType.ParentID, dbo.tblSales.InvDate" & _
                " HAVING        (dbo.tblVchType.ParentID = 1) "
            FillGraph(chartRepeatcustomer, strGraphQuery, "RangeColumn", "Date Wise Recurring Customer", "InvDate", "MyCount")


            Dim Avrg As Double = 0
            ' The inner query totals sales per day over MTodate minus 30 days through MTodate, and
            ' the outer query averages those day totals. Days without sales produce no row, so
            ' they do not lower the average: days of 100, 200 and 300 give 200.
            strSQLquery = "SELECT        AVG(TotalBillAmt) AS TotalBillAmt" &
                   " FROM            (SELECT        SUM(dbo.tblSales.BillAmt) AS TotalBillAmt, dbo.tblSales.InvDate" &
                           "                           FROM            dbo.tblSales INNER JOIN" & _
                           "                                                     dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" &
                           "                           WHERE        (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.Cancelled = 0) AND (dbo.tblSales.InvDate BETWEEN '" & Format(MTodate.AddDays(-30), "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "')" &
                           "                           GROUP BY dbo.tblVchType.ParentID, dbo.tblSales.InvDate" &
                           "                           HAVING         (dbo.tblVchType.ParentID = 1)) AS derivedtbl_1"
            cnt.Open(strSQLquery)
            If Not cnt.eof() Then
                ' Format returns text, which is converted back when assigned to the Double, so the
                ' value ends up rounded to three decimals.
                Avrg = Format(Val(cnt("TotalBillAmt")), "#0.000")
            End If

            Dim Tot As Double = 0
            ' Both bounds are MTodate, so this is the total for that single day. If there were no
            ' sales, no row comes back and Tot stays 0.
            strSQLquery = "SELECT        SUM(dbo.tblSales.BillAmt) AS TotalBillAmt" & _
                           "                           FROM            dbo.tblSales INNER JOIN" & _
                           "                                                     dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" &
                           "                           WHERE        (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.Cancelled = 0) AND (dbo.tblSales.InvDate BETWEEN '" & Format(MTodate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "')" &
                           "                           GROUP BY dbo.tblVchType.ParentID   HAVING         (dbo.tblVchType.ParentID = 1) "

            cnt.Open(strSQLquery)
            If Not cnt.eof() Then
                Tot = Format(Val(cnt("TotalBillAmt")), "#0.000")
            End If
            ' The gap is average minus today, so with Avrg 200 and Tot 150 the label reads "short
            ' of 50.000". If today beats the average, the figure is negative.
            lblTodaysSales.Text = "You have a short of " & Format(Avrg - Tot, "#0.000") & " bill on today compared to average Balance " & Avrg
            ' mstrCCIDsql is placed between a closing parenthesis and " and", so it must be either
            ' empty or a complete condition that starts with its own operator.
            strGraphQuery = "SELECT        dbo.tblSales.InvDate, SUM(dbo.tblSales.BillAmt) AS BillAmount " &
                            " FROM            dbo.tblSales INNER JOIN dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" &
                            " WHERE   (InvDate BETWEEN '" & Format(DateAdd(DateInterval.Day, -30, MTodate), "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') " & mstrCCIDsql & " and     (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.Cancelled = 0) GROUP BY dbo.tblSales.InvDate, dbo.tblVchType.ParentID" &
                            "         HAVING(dbo.tblVchType.ParentID = 1)"
            FillGraph(chartSales30Days, strGraphQuery, "RangeColumn", "Last 30 days Sales Graph", "InvDate", "BillAmount")

            ' Everything after this point reads tblSalesMerged. If that table is missing from dbo,
            ' the routine returns here: the year grid and the customer grids keep their old
            ' contents and the tab is not switched.
            cnt.Open("SELECT *    FROM INFORMATION_SCHEMA.TABLES    WHERE TABLE_SCHEMA = 'dbo'   AND TABLE_NAME = 'tblSalesMerged'")
            If cnt.eof Then
                Exit Sub
            End If
            strSQLquery = "Select        Month(invdate)," &
                            "year(invdate )" &
                            "              ,sum([BillAmt])" &
                            "         From [tblSalesMerged]   INNER Join" & _
                            "                                                     dbo.tblVchType ON dbo.tblSalesmerged.VchTypeID = dbo.tblVchType.VchTypeID" & _
                            "                           WHERE        (dbo.tblSalesmerged.blnHold = 0) And (dbo.tblSalesmerged.Cancelled = 0)" & _
                            "                                 group by month(invdate ),year(invdate ) " & vbTab & "  Order by year(invdate ), month(invdate ) "
            ' The columns are rebuilt on every call. Clearing the columns also clears the rows,
            ' and the new columns start with their default "Year1" to "Year3" headers, which the
            ' year-assignment logic below relies on.
            Dim Mygrid = dgvthisYearSalesVsLastYear
            Mygrid.Columns.Clear()
            Dim xx As New DataGridViewTextBoxColumn
            xx.HeaderText = "Month" : xx.Name = "mymonth"
            xx.ReadOnly = True
            xx.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            xx.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            xx.SortMode = DataGridViewColumnSortMode.NotSortable
            xx.DefaultCellStyle.BackColor = Color.LightSkyBlue
            Mygrid.Columns.Add(xx)

            Dim yy1 As New DataGridViewTextBoxColumn
            yy1.HeaderText = "Year1" : yy1.Name = "Year1"
            yy1.MinimumWidth = 100 : yy1.ReadOnly = True
            yy1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            yy1.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            yy1.SortMode = DataGridViewColumnSortMode.NotSortable
            yy1.DefaultCellStyle.BackColor = Color.LightSkyBlue
            Mygrid.Columns.Add(yy1)

            Dim yy2 As New DataGridViewTextBoxColumn
            yy2.HeaderText = "Year2" : yy2.Name = "Year2"
            yy2.MinimumWidth = 100 : yy2.ReadOnly = True
            yy2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            yy2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            yy2.SortMode = DataGridViewColumnSortMode.NotSortable
            yy2.DefaultCellStyle.BackColor = Color.LightSkyBlue
            Mygrid.Columns.Add(yy2)

            Dim yy3 As New DataGridViewTextBoxColumn
            yy3.HeaderText = "Year3" : yy3.Name = "Year3"
            yy3.ReadOnly = True : yy3.MinimumWidth = 100
            yy3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            yy3.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            yy3.SortMode = DataGridViewColumnSortMode.NotSortable
            yy3.DefaultCellStyle.BackColor = Color.LightSkyBlue
            Mygrid.Columns.Add(yy3)

            dgvthisYearSalesVsLastYear.ColumnHeadersVisible = True
            Dim MyWindow As New WindowStyles()
            Call MyWindow.GridDashBOard(dgvthisYearSalesVsLastYear)
            dgvthisYearSalesVsLastYear.Font = New Font("Arial Narrow", Convert.ToSingle(13), FontStyle.Regular)

            ' Rows are sorted by year and then month, so the first year read is the earliest one,
            ' and all of one year's months come before the next year's.
            strSQLquery = "SELECT       month(invdate ) as MyMonth,year(invdate ) as MyYear" & _
                 "     ,sum([BillAmt])   as BillAmt    " & _
                        " FROM [tblSalesMerged] INNER JOIN" & _
                            "                                                     dbo.tblVchType ON dbo.tblSalesmerged.VchTypeID = dbo.tblVchType.VchTypeID" & _
                            "                           WHERE        (dbo.tblSalesmerged.blnHold = 0) AND (dbo.tblSalesmerged.Cancelled = 0)     " & _
                                " group by month(invdate ),year(invdate ) " & vbTab & "  Order by year(invdate ), month(invdate )"
            cnt.Open(strSQLquery)
            ' Twelve fixed rows are added, so row index equals month number minus one, which is
            ' how the loop below places each amount.
            Mygrid.Rows.Add("January") : Mygrid.Rows.Add("February") : Mygrid.Rows.Add("March")
            Mygrid.Rows.Add("April") : Mygrid.Rows.Add("May") : Mygrid.Rows.Add("June")
            Mygrid.Rows.Add("July") : Mygrid.Rows.Add("August") : Mygrid.Rows.Add("September")
            Mygrid.Rows.Add("October") : Mygrid.Rows.Add("November") : Mygrid.Rows.Add("December")
            ' The first year seen becomes the Year1 header. The next different year becomes Year2,
            ' but only while Year2 still shows its default header. Any later year writes into
            ' Year3 without changing its header, so with four years A, B, C and D, the months of D
            ' overwrite those of C.
            Dim myyear As Integer = 0
            Do While Not cnt.eof
                If myyear = 0 Then
                    myyear = cnt("MyYear")
                    yy1.HeaderText = cnt("MyYear")
                Else
                    If myyear <> Val(cnt("MyYear")) AndAlso yy2.HeaderText = "Year2" Then
                        myyear = cnt("MyYear")
                        yy2.HeaderText = cnt("MyYear")
                    End If
                End If
                ' Scans for the row number that matches the month and writes the amount into row i
                ' - 1. It then leaves the scan, because each cursor row belongs to only one month.
                For i As Integer = 1 To dgvthisYearSalesVsLastYear.Rows.Count - 1
                    If i = Val(cnt("myMonth")) Then
                        ' The year is matched against the column header text, which is why the
                        ' headers were set to the year values above.
                        If Val(cnt("MyYear")) = Val(yy1.HeaderText) Then
                            Mygrid.Item("Year1", i - 1).Value = Format(Val(cnt("BillAmt")), DCSApp.GBizAmt)
                        ElseIf Val(cnt("MyYear")) = Val(yy2.HeaderText) Then
                            Mygrid.Item("Year2", i - 1).Value = Format(Val(cnt("BillAmt")), DCSApp.GBizAmt)
                        Else
                            Mygrid.Item("Year3", i - 1).Value = Format(Val(cnt("BillAmt")), DCSApp.GBizAmt)
                        End If
                        Exit For
                    End If
                Next
                cnt.MoveNext()
            Loop

            ' Lists at most 100 parties by total sales, highest first. Including ParentID, blnHold
            ' and Cancelled in GROUP BY lets HAVING filter on them. LasttransDate comes from a
            ' subquery over every tblSalesMerged row with the same partyCode, whatever its voucher
            ' type or status. The constant 0 supplies an ID column.
            strSQLquery = "SELECT        TOP (100) 0 as ID, tblSalesMerged_1.Party, tblSalesMerged_1.MobileNo, " & _
                          " SUM(tblSalesMerged_1.BillAmt) AS SaleValue," & _
                          "                             (SELECT        MAX(InvDate) AS Expr1" & _
                          "                               FROM            dbo.tblSalesMerged" & _
                          "                                WHERE        (partyCode = tblSalesMerged_1.partyCode)) AS [LasttransDate],tblSalesMerged_1.partyCode" & _
                          " FROM            dbo.tblSalesMerged AS tblSalesMerged_1 INNER JOIN" & _
                          "                          dbo.tblVchType ON tblSalesMerged_1.VchTypeID = dbo.tblVchType.VchTypeID" & _
                          " GROUP BY tblSalesMerged_1.Party, tblSalesMerged_1.MobileNo, tblSalesMerged_1.partyCode," & _
                          " dbo.tblVchType.ParentID, tblSalesMerged_1.blnHold, tblSalesMerged_1.Cancelled" & _
                          " HAVING        (tblSalesMerged_1.Party <> '') AND (dbo.tblVchType.ParentID = 1) AND (tblSalesMerged_1.blnHold = 0) AND (tblSalesMerged_1.Cancelled = 0)" & _
                          " ORDER BY SaleValue DESC"
            loadcontrol(dgvTopCustomers, strSQLquery, False, False, True, True)
            dgvTopCustomers.ColumnHeadersVisible = True
            ' The same WindowStyles instance created for the year grid is reused to style both
            ' customer grids.
            Call MyWindow.GridDashBOard(dgvTopCustomers)
            dgvTopCustomers.Font = New Font("Arial Narrow", Convert.ToSingle(13), FontStyle.Regular)

            ' A party counts as dropped when its latest invoice in tblSalesMerged is earlier than
            ' mfromdate minus one month. Results are sorted by total sales value, with the older
            ' last transaction first among equal values.
            strSQLquery = "SELECT        TOP (100) PERCENT tblSalesMerged_1.Party, tblSalesMerged_1.MobileNo, tblSalesMerged_1.partyCode," & _
                   " SUM(tblSalesMerged_1.BillAmt) AS SaleValue," &
                     "                              (SELECT        MAX(InvDate) AS Expr1" &
                     "                                FROM            dbo.tblSalesMerged" &
                     "                                WHERE        (partyCode = tblSalesMerged_1.partyCode)) AS [LasttransDate]" &
                   " FROM            dbo.tblSalesMerged AS tblSalesMerged_1 INNER JOIN" &
                   "                          dbo.tblVchType ON tblSalesMerged_1.VchTypeID = dbo.tblVchType.VchTypeID" &
                   " WHERE        ((SELECT        MAX(InvDate) AS Expr1" & _
                     "                             FROM            dbo.tblSalesMerged AS tblSalesMerged_2" & _
                     "                    WHERE        (partyCode = tblSalesMerged_1.partyCode)) < '" & Format(mfromdate.AddMonths(-1), "dd/MMM/yyyy") & "')" &
                   " GROUP BY tblSalesMerged_1.Party, tblSalesMerged_1.MobileNo, tblSalesMerged_1.partyCode," &
                   " dbo.tblVchType.ParentID, tblSalesMerged_1.blnHold, tblSalesMerged_1.Cancelled" &
                   " HAVING        (tblSalesMerged_1.Party <> '') AND (dbo.tblVchType.ParentID = 1) AND (tblSalesMerged_1.blnHold = 0) AND (tblSalesMerged_1.Cancelled = 0)" &
                   " ORDER BY SaleValue DESC, [LasttransDate]"

            loadcontrol(dgvDroppedCustomers, strSQLquery, False, False, True, True)
            dgvDroppedCustomers.ColumnHeadersVisible = True
            Call MyWindow.GridDashBOard(dgvDroppedCustomers)
            dgvDroppedCustomers.Font = New Font("Arial Narrow", Convert.ToSingle(13), FontStyle.Regular)

            ' This clears only the local reference; the grid stays on the form. Tab index 3 is the
            ' analysis page.
            Mygrid = Nothing
            tbDataDisplay.SelectedIndex = 3

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The heading set here is replaced straight away, because FillStockRequests writes its own
    ''' heading text.
    ''' </summary>
    Private Sub btnStockRequests_Click(sender As System.Object, e As System.EventArgs) Handles btnStockRequests.Click
        Try
            Me.Cursor = Cursors.AppStarting
            MstrDisplayType = "Pending Stock Requests"
            lblDisplayHeading.Text = MstrDisplayType
            FillStockRequests()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The expiry tab is selected and made visible before the data loads. The heading is set only
    ''' after fillexpireditemshow returns, so if that call throws, the heading keeps its previous
    ''' text and a message box shows the error.
    ''' </summary>
    Private Sub btnItemExpired_Click(sender As System.Object, e As System.EventArgs) Handles btnItemExpired.Click
        Try
            tbDataDisplay.SelectedIndex = 6
            tbDataDisplay.Visible = True
            fillexpireditemshow()
            MstrDisplayType = "Expired Items"
            lblDisplayHeading.Text = MstrDisplayType


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the expiry grid directly to whatever expriedItemgrid returns, replacing any earlier
    ''' data source.
    ''' </summary>
    Private Sub fillexpireditemshow()
        dgvExpiryItems.DataSource = expriedItemgrid()
    End Sub
End Class
