' Builds a sales analysis for one customer ledger: a summary grid, four amount/count label pairs,
' three charts each paired with a grid, and a ledger statement for the financial year. loadwindow
' is the entry point. It stores the customer id in txtCustomer.Tag, and every later tab and combo
' handler reads that id back with Val(txtCustomer.Tag), so the Tag is the form's only record of
' the current customer. Each tab loads its content only when it is selected, and a chart-style
' combo redraws its chart only while its own tab is showing. Every chart goes through
' GraphGenerated, which takes one tilde-separated descriptor string holding the query, the series
' and column names, the title and the chart type.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmCustomerAnalysis

    ''' <summary>
    ''' Entry point for a customer. It first binds a table where every particular is 0, so the grid
    ''' shows its labels even when the customer has no bills. This matters because fillCustGrid
    ''' replaces the grid's DataSource only when its query returns a row. It then sets the heading,
    ''' fills the label pairs through GetCustomerAnalysis and finally calls fillCustGrid for the
    ''' real figures.
    ''' </summary>
    Sub loadwindow(ByVal CustomerID As Integer)
        Try
            txtCustomer.Tag = 0
            ' The Tag holds the current customer. TabControl1_Selected, the combo handlers and
            ' MonthWisePurchase all read the id from here rather than from a parameter.
            txtCustomer.Tag = CustomerID
            Dim dt As New DataTable
            Dim Particulars As New DataColumn("Particulars", GetType(System.String))
            Dim value As New DataColumn("Value", GetType(System.String))
            dt.Columns.Add(Particulars)
            dt.Columns.Add(value)

            ' Both columns are String-typed, so the 0 is stored as the text "0". "Customer
            ' Cerated" appears only in this placeholder; the table built by fillCustGrid has no
            ' such row, so the row disappears once real figures arrive.
            dt.Rows.Add("Customer Cerated", 0)
            dt.Rows.Add("Number of Bills", 0)
            dt.Rows.Add("Value of Bills", 0)
            dt.Rows.Add("Cash Discount Given", 0)
            dt.Rows.Add("Item Discount", 0)
            dt.Rows.Add("Bill Discount", 0)
            dt.Rows.Add("Number of Items Purchased", 0)
            dt.Rows.Add("Offers Availed", 0)
            dt.Rows.Add("Number of points", 0)
            dt.Rows.Add("Ledger Balance", 0)
            dt.Rows.Add("Uncleared Balance", 0)
            dt.Rows.Add("Last Purchase Date", 0)
            dt.Rows.Add("Number of days since last Purchase", 0)

            dvgAnalysis.DataSource = dt
            dvgAnalysis.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ' The WHERE clause is built by concatenating the integer id, so only the ledger row
            ' whose LID equals CustomerID supplies the name.
            lblWelcome.Text = "Welcome to Analysis Statement of " & GetTableValue("tblLedger", "Lname", " Where LID = " & CustomerID)
            GetCustomerAnalysis(CustomerID)
            fillCustGrid(Val(CustomerID))
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Runs four aggregate queries in turn on one sqlControl, and each query feeds an Amt/No label
    ''' pair. Every pair is reset to 0 first. Each query groups by the ledger, so a customer with no
    ''' matching records gets no row at all rather than a zero row. Without the reset, the labels
    ''' would keep the previous customer's figures.
    ''' </summary>
    Private Sub GetCustomerAnalysis(ByVal InCustomer As Integer)
        Try
            ProfitAmt.Text = 0
            profitNo.Text = 0
            SalesAmt.Text = 0
            SalesNo.Text = 0
            ReceiptAmt.Text = 0
            ReceiptNo.Text = 0
            ReturnsAmt.Text = 0
            ReturnsNo.Text = 0
            Dim db As New sqlControl


            ' Profit is the sum of ProfitStatement.profit over rows for this ledger that join to a
            ' voucher type, and the count is the number of those rows. GROUP BY Ledgerid together
            ' with the single-ledger filter yields at most one row.
            db.Open("SELECT  sum(profit) as Profit , count(*) as Count  FROM [dbo].[ProfitStatement] inner join tblVchType on tblVchType.vchTypeid = ProfitStatement.VchTypeId where  Ledgerid = " & InCustomer & " group by Ledgerid ")

            If Not db.eof Then
                ProfitAmt.Text = db("Profit")
                profitNo.Text = db("Count")
            End If

            ' The connection is closed before the same object opens the next query. Every later
            ' query follows the same Open, read, Close order.
            db.Close()
            ' Sales take non-cancelled tblsales rows whose voucher type has parentId 1. The
            ' returns query below uses the same shape with parentId 3.
            db.Open("  select sum(Billamt) as Amount , count(*) as Count  from tblsales inner join tblvchtype on tblvchtype.VchTypeID = tblsales.VchTypeId  where cancelled = 0  and ledgerId = " & InCustomer & "  and tblVchType.parentId = 1 group by Ledgerid  ")
            If Not db.eof Then
                SalesAmt.Text = db("Amount")
                SalesNo.Text = db("Count")
            End If
            db.Close()

            ' Receipts are taken from tblVoucher rows debited to this ledger (DrLId) whose voucher
            ' type has parentId 7. Each row adds AmountD+AmountC, so a row with AmountD 500 and
            ' AmountC 0 adds 500.
            db.Open("  select sum(AmountD+AmountC) as Amount , count(*) as Count  from tblVoucher inner join tblvchtype on tblvchtype.VchTypeID = tblVoucher.VchTypeId  where  tblVoucher.DrLId = " & InCustomer & "  and tblVchType.parentId = 7 group by DrLId  ")
            If Not db.eof Then
                ReceiptAmt.Text = db("Amount")
                ReceiptNo.Text = db("Count")
            End If
            db.Close()

            db.Open("  select sum(Billamt) as Amount , count(*) as Count  from tblsales inner join tblvchtype on tblvchtype.VchTypeID = tblsales.VchTypeId  where cancelled = 0  and ledgerId = " & InCustomer & "  and tblVchType.parentId = 3 group by Ledgerid  ")
            If Not db.eof Then
                ReturnsAmt.Text = db("Amount")
                ReturnsNo.Text = db("Count")
            End If
            db.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub
    ''' <summary>
    ''' Fills the summary grid from two queries: the points query reads loyalty points per offer,
    ''' and the main query reads bill figures. The main query works in two levels. The inner query M
    ''' groups sales joined to their item lines per bill (LedgerId, Invid, Invdate). The outer query
    ''' groups M per ledger, so Count(*) counts bills rather than item lines, and max(Invdate) is
    ''' the latest bill date.
    ''' </summary>
    Sub fillCustGrid(ByVal Lid As Integer)
        Try
            Dim db As New sqlControl
            Dim dbOfferPoints As New sqlControl

            Dim strSql As String = ""
            ' Sums DrPoint minus CrPoint per offer, with HAVING keeping only this customer. A
            ' customer with several offers gets one row per offer, and only the current row is
            ' read later for "Number of points".
            dbOfferPoints.Open("SELECT SUM(dbo.tblCCardLedger.DrPoint - dbo.tblCCardLedger.CrPoint) AS points, dbo.tblOffer.TargetPoints, dbo.tblOffer.DiscountAmount, dbo.tblOffer.WhatToDoOntarget, dbo.tblCCardLedger.CustomerID FROM            dbo.tblCCardLedger INNER JOIN dbo.tblOffer ON dbo.tblCCardLedger.OfferID = dbo.tblOffer.ID GROUP BY dbo.tblOffer.TargetPoints, dbo.tblOffer.DiscountAmount, dbo.tblOffer.WhatToDoOntarget, dbo.tblCCardLedger.OfferID, dbo.tblCCardLedger.CustomerID  HAVING dbo.tblCCardLedger.CustomerID = " & Val(Lid))


            ' LedgerBalance is the sum of AmountD minus the sum of AmountC over vouchers debited
            ' to this ledger. Uncleared applies the same formula only where Optional <> 0, and
            ' isnull turns "no such vouchers" into 0. In the inner query, OfferAvail and Points
            ' are constant 0, so their outer sums are always 0. That is why the points row uses
            ' dbOfferPoints instead.
            strSql = vbTab & "Select LedgerId ,Count(*) as NoBill, sum(valueofBill) as valueofBill , Sum(CashDiscount) as CashDiscount , Sum(ItemDiscount) as ItemDiscount, Sum(InvoiceDiscount) as InvoiceDiscount,Sum(NoofQty) as NoofQty , sum( OfferAvail) as OfferAvail, sum( Points ) as pOints , (select Sum(AmountD) - Sum(AmountC) as LedgerBalance from tblvoucher where DrLid = " & Lid & " group by DrLid) as LedgerBalance," & _
            "isnull ((" & vbTab & "select Sum(AmountD) - Sum(AmountC) as Uncleared from tblvoucher where DrLid = " & Lid & " and Optional <> 0  group by DrLid),0 )  as Uncleared ," & _
            "isnull((select max(Invdate) from tblsales  where cancelled = 0 and LedgerId = " & Lid & " group by LedgerId ),'') as LastPurchaseDate " & _
            ",max(Invdate) as Invdate , datediff(day, max(Invdate) , '" & DCSApp.AppDate & "') as NofDays  from ( select LedgerId , S.invid , Invdate ,Count(*) as NoofBills ,  " & _
            " Sum(BillAmt) as valueofBill ,Sum(CashDiscount) as CashDiscount , Sum(ItemDiscountTotal) as ItemDiscount, Sum(S.Discount) as InvoiceDiscount,Sum(Qty) as NoofQty,0 as OfferAvail, 0 as Points  from tblsales S  inner join tblsalesitem D on D.Invid = S.invid  " & _
            " where cancelled = 0 and LedgerId = " & Lid & " group by Ledgerid , S.Invid, Invdate ) M group by Ledgerid"

            db.Open(strSql)

            ' The table is rebuilt only when the customer has at least one non-cancelled bill.
            ' Otherwise the grid keeps whatever was bound before, which is normally loadwindow's
            ' zero placeholder.
            If db.RecordCount > 0 Then
                Dim dt As New DataTable
                Dim Particulars As New DataColumn("Particulars", GetType(System.String))
                Dim value As New DataColumn("Value", GetType(System.String))
                dt.Columns.Add(Particulars)
                dt.Columns.Add(value)
                dt.Rows.Add("Number of Bills", db("NoBill"))
                dt.Rows.Add("Value of Bills", db("valueofBill"))
                dt.Rows.Add("Cash Discount Given", db("CashDiscount"))
                dt.Rows.Add("Item Discount", db("ItemDiscount"))
                dt.Rows.Add("Bill Discount", db("InvoiceDiscount"))
                dt.Rows.Add("Number of Items Purchased", db("NoofQty"))
                dt.Rows.Add("Offers Availed", db("OfferAvail"))
                ' This value comes from the points query's current row, not from the bill query.
                dt.Rows.Add("Number of points", dbOfferPoints("Points"))
                dt.Rows.Add("Ledger Balance", db("LedgerBalance"))
                dt.Rows.Add("Uncleared Balance", db("Uncleared"))
                ' The date shown comes from the outer max(Invdate), not from LastPurchaseDate.
                ' CDate turns it into a Date, which is then formatted as day, abbreviated month
                ' and four-digit year.
                dt.Rows.Add("Last Purchase Date", Format(CDate(db("Invdate")), "dd-MMM-yyyy"))
                dt.Rows.Add("Number of days since last Purchase", db("Nofdays"))


                dvgAnalysis.DataSource = dt
                dvgAnalysis.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Loads each tab when it is selected. Tab 0 refreshes the summary grid. Tab 1 draws the
    ''' per-date chart. Tab 2 fills the frequent-items grid and chart. Tab 3 fills the month grid
    ''' and chart. Tab 4 builds the ledger statement between DCSApp's financial-year dates.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        Try
            Dim strgraphQry As String = ""
            If e.TabPageIndex = 0 Then
                fillCustGrid(Val(txtCustomer.Tag))
            ElseIf e.TabPageIndex = 1 Then
                If cboGraphStyle.Items.Count > 0 Then
                    ' Changing SelectedIndex raises cboGraphStyle_SelectedIndexChanged. That
                    ' handler sees tab 1 selected and draws Chart1 itself, and the call below then
                    ' draws it again. If the list holds 22 items or fewer, the assignment throws
                    ' and the catch below shows the message instead of a chart. Whatever item name
                    ' sits at that position becomes the chart-type field of the descriptor.
                    cboGraphStyle.SelectedIndex = 22
                End If

                ' Each of the four UNION ALL branches produces one measure per date and zeros for
                ' the other three. The outer GROUP BY m.Invdate then adds them up, so each date
                ' gets one row holding all four measures. Voucher rows contribute their vchdate
                ' under the alias invdate so that they group with the invoice dates.
                strgraphQry = " select invdate ,sum (SalesAmt) as SalesAmt , sum(ProfitAmt)  as ProfitAmt ,  sum (ReceiptAmt) as ReceiptAmt , sum (ReturnAmt) as ReturnAmt from (" & _
                vbTab & "SELECT  invdate , sum(profit) as ProfitAmt , 0 as SalesAmt , 0 as ReceiptAmt ,  0 as ReturnAmt    FROM [dbo].[ProfitStatement] inner join tblVchType on tblVchType.vchTypeid = ProfitStatement.VchTypeId where  Ledgerid =" & Val(txtCustomer.Tag) & "  group by Invdate,Ledgerid " & _
                " union all  select invdate , 0 as ProfitAmt, sum(Billamt) as SalesAmt , 0 as ReceiptAmt ,  0 as ReturnAmt  from tblsales inner join tblvchtype on tblvchtype.VchTypeID = tblsales.VchTypeId  where cancelled = 0  and ledgerId = " & Val(txtCustomer.Tag) & "  and tblVchType.parentId = 1 group by Invdate,Ledgerid  " & _
                " union all  select vchdate as invdate ,  0 as ProfitAmt, 0 as SalesAmt,  sum(AmountD) as ReceiptAmt, 0 as ReturnAmt    from tblVoucher inner join tblvchtype on tblvchtype.VchTypeID = tblVoucher.VchTypeId  where  tblVoucher.DrLId = " & Val(txtCustomer.Tag) & " and tblVchType.parentId = 7 group by vchdate,DrLId   " & _
                " union all  select invdate ,  0 as ProfitAmt, 0 as SalesAmt ,0 as ReceiptAmt ,sum(Billamt) as ReturnAmt  from tblsales inner join tblvchtype on tblvchtype.VchTypeID = tblsales.VchTypeId  where cancelled = 0  and ledgerId = " & Val(txtCustomer.Tag) & " and tblVchType.parentId = 3 group by Invdate,Ledgerid ) m " & _
                " group by m.Invdate  "


                ' The descriptor fields after the query are the series name, the X column, the Y
                ' column, the title and the chart type. The query text itself must therefore
                ' contain no "~", or Split in GraphGenerated would shift every field.
                strgraphQry = strgraphQry & "~SalesAmt~Invdate~SalesAmt~Customer Analysis Sales~" & cboGraphStyle.Text.ToString
                GraphGenerated(Chart1, strgraphQry)
            ElseIf e.TabPageIndex = 2 Then
                If cboGraphStyle1.Items.Count > 0 Then
                    cboGraphStyle1.SelectedIndex = 13
                End If
                ' The grid is filled before the chart. Both use the same joins, but the grid
                ' groups by item name only, while the chart groups by name and item id. These
                ' joins apply no cancelled filter.
                frequentlyPurchasedItem(Val(txtCustomer.Tag))
                strgraphQry = "select tblsalesitem.itemId ,itemname ,count(tblsalesitem.itemid) as Count  from tblsales inner join tblsalesitem on tblsales.Invid =tblsalesitem.Invid inner join tblitemmaster on tblitemmaster.ItemId =tblsalesitem.ItemId  where  tblsales.Ledgerid = " & Val(txtCustomer.Tag) & " and tblitemmaster.Activestatus = 1  group by itemname, tblsalesitem.itemid  order by count(tblsalesitem.itemid)  desc "

                strgraphQry = strgraphQry & "~itemname~itemname~Count~Frequently Purchased Items~" & cboGraphStyle1.Text.ToString
                GraphGenerated(Chart2, strgraphQry)

            ElseIf e.TabPageIndex = 3 Then
                If cboChart3Style.Items.Count > 0 Then
                    cboChart3Style.SelectedIndex = 17
                End If
                MonthWisePurchase(Val(txtCustomer.Tag))

                ' DateName(Month, ...) groups by month name only, so bills from the same month of
                ' different years fall into one bar. With no ORDER BY, the order of the months is
                ' whatever the server returns.
                strgraphQry = "  select DateName(Month,Invdate) as [Month] , count(*) as Count from tblsales where LedgerId = " & Val(txtCustomer.Tag) & " and cancelled = 0   group by  DateName(Month,Invdate) "

                strgraphQry = strgraphQry & "~Month~Month~Count~Frequently Sales~" & cboChart3Style.Text.ToString
                GraphGenerated(Chart3, strgraphQry)

            ElseIf e.TabPageIndex = 4 Then
                ' The ledger statement always covers the financial year held in DCSApp, not a
                ' range chosen on this form.
                FillLedger(Val(txtCustomer.Tag), DCSApp.FyStartDate, DCSApp.FyEndDate)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub
    ''' <summary>
    ''' Gr is declared as Object, so every member call below is resolved at run time and expects a
    ''' Chart. The method binds the query result, replaces the chart's single series and its title,
    ''' and then configures the new series from the descriptor fields. Any failure, such as a bad
    ''' query, a missing field or an unknown chart type, ends in the message box, and the chart
    ''' stays partly configured.
    ''' </summary>
    Sub GraphGenerated(ByVal Gr As Object, ByVal strgraphQry As String)
        Try
            ' The Split indices are 0 query, 1 series name, 2 X column, 3 Y column, 4 title and 5
            ' chart-type name. A descriptor with fewer than six parts throws
            ' IndexOutOfRangeException at its first missing index.
            Dim strgraph() As String = Split(strgraphQry, "~")
            Dim dbGraph As New sqlControl
            dbGraph.Open(strgraph(0))
            Gr.DataSource = dbGraph.sqlDT
            Gr.DataBind()
            Gr.BackColor = My.Settings.MyBGColor
            ' A chart that starts with one series always has exactly one afterwards, so repeated
            ' calls do not pile up series. With two or more series nothing is removed, and adding
            ' a name that is already present throws.
            If Gr.series.count = 1 Then
                Gr.series.removeAt(0)
            End If
            If Gr.Titles.count = 1 Then
                Gr.Titles.removeAt(0)
            End If
            Gr.Series.add(strgraph(1))
            Gr.Series(strgraph(1)).XValueMember = strgraph(2)
            ' The X value type is chosen from the column name. For example, "Invdate" becomes
            ' "INVDATE", which contains DATE and gives Date. "itemname" and "Month" match neither
            ' test and fall to String.
            If InStr(1, UCase(strgraph(2)), "DATE") > 0 Then
                Gr.Series(strgraph(1)).XValueType = ChartValueType.Date
            ElseIf InStr(1, UCase(strgraph(2)), "TIME") > 0 Then
                Gr.Series(strgraph(1)).XValueType = ChartValueType.Time
            Else
                Gr.Series(strgraph(1)).XValueType = ChartValueType.String
            End If
            Gr.Series(strgraph(1)).YValueMembers = strgraph(3)
            ' Y values are declared as Int32 whatever the SQL type of the column is.
            Gr.Series(strgraph(1)).YValueType = ChartValueType.Int32
            ' The chart area "ChartArea1" and the legend "Legend1" must exist under these exact
            ' names, or the indexer throws.
            Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
            ' Enum.Parse ignores case, so the combo text only needs to match a SeriesChartType
            ' member name. Text that matches no member throws ArgumentException before the legend
            ' colour and title are set.
            Gr.Series(strgraph(1)).ChartType = DirectCast(System.Enum.Parse(GetType(SeriesChartType), strgraph(5), True), SeriesChartType)
            Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor
            ' The control's Name is overwritten with the title text on every draw.
            Gr.Name = strgraph(4)
            Gr.Titles.Add("Title1")
            Gr.Titles("Title1").text = strgraph(4)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Redraws Chart1 in the newly chosen style, but only while tab 1 is showing. The query here
    ''' duplicates the one in TabControl1_Selected, so the two must be changed together.
    ''' </summary>
    Private Sub cboGraphStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGraphStyle.SelectedIndexChanged
        Try
            Dim strgraphQry As String = ""
            If TabControl1.SelectedIndex = 1 Then
                strgraphQry = " select invdate , sum (SalesAmt) as SalesAmt , sum(ProfitAmt)  as ProfitAmt , sum (ReceiptAmt) as ReceiptAmt , sum (ReturnAmt) as ReturnAmt from (" & _
                vbTab & "SELECT  invdate , sum(profit) as ProfitAmt , 0 as SalesAmt , 0 as ReceiptAmt ,  0 as ReturnAmt    FROM [dbo].[ProfitStatement] inner join tblVchType on tblVchType.vchTypeid = ProfitStatement.VchTypeId where  Ledgerid =" & Val(txtCustomer.Tag) & "  group by Invdate,Ledgerid " & _
                " union all  select invdate , 0 as ProfitAmt, sum(Billamt) as SalesAmt , 0 as ReceiptAmt ,  0 as ReturnAmt  from tblsales inner join tblvchtype on tblvchtype.VchTypeID = tblsales.VchTypeId  where cancelled = 0  and ledgerId = " & Val(txtCustomer.Tag) & "  and tblVchType.parentId = 1 group by Invdate,Ledgerid  " & _
                " union all  select vchdate as invdate ,  0 as ProfitAmt, 0 as SalesAmt,  sum(AmountD) as ReceiptAmt, 0 as ReturnAmt    from tblVoucher inner join tblvchtype on tblvchtype.VchTypeID = tblVoucher.VchTypeId  where  tblVoucher.DrLId = " & Val(txtCustomer.Tag) & " and tblVchType.parentId = 7 group by vchdate,DrLId   " & _
                " union all  select invdate ,  0 as ProfitAmt, 0 as SalesAmt ,0 as ReceiptAmt ,sum(Billamt) as ReturnAmt  from tblsales inner join tblvchtype on tblvchtype.VchTypeID = tblsales.VchTypeId  where cancelled = 0  and ledgerId = " & Val(txtCustomer.Tag) & " and tblVchType.parentId = 3 group by Invdate,Ledgerid ) m " & _
                " group by m.Invdate  "

                strgraphQry = strgraphQry & "~SalesAmt~Invdate~SalesAmt~Customer Analysis Sales~" & cboGraphStyle.Text.ToString
                GraphGenerated(Chart1, strgraphQry)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub
    ''' <summary>
    ''' Reads the customer from txtCustomer.Tag instead of strCustId. Every caller passes
    ''' Val(txtCustomer.Tag), so the two agree.
    ''' </summary>
    Private Sub MonthWisePurchase(ByVal strCustId As Integer)
        Try
            Dim db As New sqlControl

            db.Open("select DateName(Month,Invdate) as [Month] , count(*) as [No of Purchase] from tblsales where LedgerId = " & Val(txtCustomer.Tag) & " and cancelled = 0   group by  DateName(Month,Invdate) ")

            ' When the query returns no rows, the grid's DataSource is left as it was.
            If Not db.eof Then
                dgvTrans.DataSource = db.bsData
                dgvTrans.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Lists active items by how many sale lines this customer has for each one, most frequent
    ''' first. An empty result leaves the grid's DataSource as it was.
    ''' </summary>
    Private Sub frequentlyPurchasedItem(ByVal strCustId As Integer)

        Try
            Dim db As New sqlControl
            db.Open("select itemname , count(tblsalesitem.itemid) as [No of Times Items Purchased]  from tblsales inner join tblsalesitem on tblsales.Invid =tblsalesitem.Invid inner join tblitemmaster on tblitemmaster.ItemId =tblsalesitem.ItemId  where  tblsales.Ledgerid = " & strCustId & " and tblitemmaster.Activestatus = 1  group by itemname  order by count(tblsalesitem.itemid)  desc ")

            If Not db.eof Then
                dvgFrequentItems.DataSource = db.bsData
                dvgFrequentItems.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Enter reloads the analysis for the customer already stored in the Tag. F12 opens the ledger
    ''' search window, positioned near this form.
    ''' </summary>
    Private Sub txtCustomer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustomer.KeyDown
        Try
            If (e.KeyCode = Keys.Enter) Then
                ' Val(...) <> Nothing compares the Double with 0, so the reload needs a non-zero
                ' id as well as some text. "And" evaluates both sides. loadwindow already runs
                ' fillCustGrid, so Enter fills the summary grid twice.
                If txtCustomer.Text <> "" And Val(txtCustomer.Tag) <> Nothing Then
                    loadwindow(txtCustomer.Tag)
                    fillCustGrid(Val(txtCustomer.Tag))
                End If
            End If
            If (e.KeyCode = Keys.F12) Then

                With frmsubWindowLedger
                    .txtSearch.Text = ""
                    .MdiParent = frmMDIParent
                    ' Shown once it is a child of the main window: its Load sets MdiParent again, which Mono cannot do while the window is being made.
                    .Show()
                    ' This position is replaced a few lines below by the position calculated from
                    ' the settings offsets.
                    .Location = Me.PointToScreen(New Point(txtCustomer.Left, txtCustomer.Top + 190))
                    Dim CustomerID As Integer = Val(txtCustomer.Tag)
                    ' Hands this textbox and this form to the search window.
                    .CONTROLPASSED = txtCustomer
                    .formpassedCustomerAnalysis = Me
                    ' The final position is the settings offsets plus 220 and 140, taken relative
                    ' to this form's client area and converted to screen coordinates.
                    .Location = Me.PointToScreen(New Point(My.Settings.SubWindowleft + 220, My.Settings.SubWindowTop + 140))
                End With
                frmsubWindowLedger.SetFormType("", "PARTY", 0, "")
                frmsubWindowLedger.Focus()
                frmsubWindowLedger.txtSearch.Focus()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up a customer ledger and, on a match, puts its LName into the textbox and its LID into
    ''' the Tag. A mobile number, when given, takes precedence: it uses top 1 ordered by LaliasName,
    ''' so several ledgers sharing a number resolve to the first alias. Otherwise the alias must
    ''' match exactly. Returns False for blank input, no match or an error. It does not reload the
    ''' analysis, so the new customer shows only after Enter or a tab change.
    ''' </summary>
    Public Function FillParty(ByVal SearchString As String, Optional ByVal MobileNUmber As String = "") As Boolean
        Dim db As New sqlControl
        Try
            If Trim(SearchString & MobileNUmber) <> "" Then
                If (MobileNUmber <> "") Then
                    ' Doubling single quotes keeps a quote typed in the value inside the SQL
                    ' string literal.
                    db.Open("Select top 1 LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID from tblLedger where MobileNo='" & MobileNUmber.Replace("'", "''") & "' Order by LaliasName")
                Else
                    db.Open("Select LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID from tblLedger where LaliasName='" & SearchString.Replace("'", "''") & "'")
                End If

                If Not db.eof Then
                    txtCustomer.Text = db("LName")
                    txtCustomer.Tag = db("LID")
                    ' Focus moves off the textbox once a customer is chosen.
                    LabelDCS1.Focus()
                    Return True
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Same pattern as the Chart1 handler, for tab 2. It refreshes the frequent-items grid as well
    ''' as redrawing Chart2, using the same query as TabControl1_Selected.
    ''' </summary>
    Private Sub cboGraphStyle1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGraphStyle1.SelectedIndexChanged
        Try
            If TabControl1.SelectedIndex = 2 Then
                frequentlyPurchasedItem(Val(txtCustomer.Tag))
                Dim strgraphQry As String = "select tblsalesitem.itemId ,itemname ,count(tblsalesitem.itemid) as Count  from tblsales inner join tblsalesitem on tblsales.Invid =tblsalesitem.Invid inner join tblitemmaster on tblitemmaster.ItemId =tblsalesitem.ItemId  where  tblsales.Ledgerid = " & Val(txtCustomer.Tag) & " and tblitemmaster.Activestatus = 1  group by itemname, tblsalesitem.itemid  order by count(tblsalesitem.itemid)  desc "

                strgraphQry = strgraphQry & "~itemname~itemname~Count~Frequently Purchased Items~" & cboGraphStyle1.Text.ToString
                GraphGenerated(Chart2, strgraphQry)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for tab 3. It refreshes the month grid and redraws Chart3, with the query
    ''' duplicated from TabControl1_Selected.
    ''' </summary>
    Private Sub cboChart3Style_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChart3Style.SelectedIndexChanged

        Try
            If TabControl1.SelectedIndex = 3 Then
                MonthWisePurchase(Val(txtCustomer.Tag))
                Dim strgraphQry As String = "  select DateName(Month,Invdate) as [Month] , count(*) as Count from tblsales where LedgerId = " & Val(txtCustomer.Tag) & " and cancelled = 0   group by  DateName(Month,Invdate) "

                strgraphQry = strgraphQry & "~Month~Month~Count~Frequently Sales~" & cboChart3Style.Text.ToString
                GraphGenerated(Chart3, strgraphQry)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    ''' <summary>
    ''' Centres the form in the MDI parent's client area, 30 pixels above centre, then attaches it
    ''' to the parent and styles the summary grid. For example, a client width of 1000 and a form
    ''' width of 600 give x = 200. Only the language step is guarded, and its failure is shown
    ''' without stopping the load.
    ''' </summary>
    Private Sub frmCustomerAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim x As Single = (frmMDIParent.ClientSize.Width - Me.Width) / 2
        Dim y As Single = (frmMDIParent.ClientSize.Height - Me.Height) / 2 - 30

        ' The Single coordinates are converted implicitly to Integer, which rounds them to the
        ' nearest whole pixel.
        Me.SetBounds(x, y, Me.Width, Me.Height)
        MdiParent = frmMDIParent
        Icon = frmMDIParent.Icon

        Dim aa As New WindowStyles
        aa.GridDefaultsStyle2(dvgAnalysis)

        Dim mylanguage1 As New mylanguage
        Try
            mylanguage1.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a ledger statement for the ledger between FromDate and ToDate. It rebuilds the
    ''' columns, adds an opening-balance row, adds one row per grouped voucher in the period, writes
    ''' a running balance into each row, and then appends total and closing rows. The grid is
    ''' refilled from scratch on every call.
    ''' </summary>
    Sub FillLedger(ByVal LedgerID As Long, ByVal FromDate As Date, ByVal Todate As Date)
        Try


            ' Clearing the columns also drops all rows, which is why every call starts from an
            ' empty grid.
            dgvDetails.Columns.Clear()

            Dim dateColumn As New DataGridViewTextBoxColumn()
            dateColumn.HeaderText = "Date"
            dateColumn.Name = "Date"
            dateColumn.ReadOnly = True

            dateColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dateColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            dateColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            dateColumn.DefaultCellStyle.BackColor = Color.LightSkyBlue
            dgvDetails.Columns.Add(dateColumn)

            Dim particularsColumn As New DataGridViewTextBoxColumn()
            particularsColumn.HeaderText = "Particulars"
            particularsColumn.Name = "Particulars"
            particularsColumn.ReadOnly = True

            particularsColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            particularsColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            particularsColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            particularsColumn.DefaultCellStyle.BackColor = Color.LightSkyBlue
            dgvDetails.Columns.Add(particularsColumn)


            ' Vchtype, Narration, DrillDownID, DrillDownType and Nature are hidden. They carry
            ' each row's voucher details and drill markers without showing them.
            Dim vchTypeColumn As New DataGridViewTextBoxColumn()
            vchTypeColumn.HeaderText = "Vchtype"
            vchTypeColumn.Name = "Vchtype"
            vchTypeColumn.ReadOnly = True
            vchTypeColumn.Visible = False
            vchTypeColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            vchTypeColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetails.Columns.Add(vchTypeColumn)

            Dim VchnoColumn As New DataGridViewTextBoxColumn()
            VchnoColumn.HeaderText = "VchNo"
            VchnoColumn.Name = "VchNo"
            VchnoColumn.ReadOnly = True
            VchnoColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            VchnoColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetails.Columns.Add(VchnoColumn)

            Dim Narration As New DataGridViewTextBoxColumn()
            Narration.HeaderText = "Narration"
            Narration.Name = "Narration"
            Narration.ReadOnly = True
            Narration.Visible = False
            Narration.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Narration.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetails.Columns.Add(Narration)


            Dim subDrAmntColumn As New DataGridViewTextBoxColumn()
            subDrAmntColumn.HeaderText = "Debit"
            subDrAmntColumn.Name = "DebitSub"
            subDrAmntColumn.ReadOnly = True
            subDrAmntColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            subDrAmntColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetails.Columns.Add(subDrAmntColumn)


            Dim SubcramntColumn As New DataGridViewTextBoxColumn()
            SubcramntColumn.HeaderText = "Credit"
            SubcramntColumn.Name = "CreditSub"
            SubcramntColumn.ReadOnly = True
            SubcramntColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SubcramntColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetails.Columns.Add(SubcramntColumn)


            Dim SubBalanceColumn As New DataGridViewTextBoxColumn()
            SubBalanceColumn.HeaderText = "Balance"
            SubBalanceColumn.Name = "Balance"
            SubBalanceColumn.ReadOnly = True
            SubBalanceColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            SubBalanceColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetails.Columns.Add(SubBalanceColumn)

            Dim drilldownColumn As New DataGridViewTextBoxColumn()
            drilldownColumn.HeaderText = "DrillDownID"
            drilldownColumn.Name = "DrillDownID"
            drilldownColumn.ReadOnly = True
            drilldownColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            drilldownColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            drilldownColumn.Visible = False
            dgvDetails.Columns.Add(drilldownColumn)

            Dim drilldownTypeColumn As New DataGridViewTextBoxColumn()
            drilldownTypeColumn.HeaderText = "DrillDownType"
            drilldownTypeColumn.Name = "DrillDownType"
            drilldownTypeColumn.ReadOnly = True
            drilldownTypeColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            drilldownTypeColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            drilldownTypeColumn.Visible = False
            dgvDetails.Columns.Add(drilldownTypeColumn)

            Dim NatureColumn As New DataGridViewTextBoxColumn()
            NatureColumn.HeaderText = "Nature"
            NatureColumn.Name = "Nature"
            NatureColumn.ReadOnly = True
            NatureColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            drilldownTypeColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            NatureColumn.Visible = False
            dgvDetails.Columns.Add(NatureColumn)


            Dim StrDateCond As String = ""
            ' BETWEEN includes both end dates. The dates are written as day, abbreviated month
            ' name and four-digit year inside quotes for the server to parse.
            StrDateCond = "and vchdate between '" & Format(CDate(FromDate), "dd/MMM/yyyy") & "' and '" & Format(CDate(Todate), "dd/MMM/yyyy") & "'"

            Dim dbSql As New sqlControl
            ' The opening balance is the net of AmountD minus AmountC over non-optional vouchers
            ' dated before FromDate. This query matches vouchers whose CrLID is the ledger, while
            ' the period query below matches DrLID.
            dbSql.Open("SELECT        TOP (100) PERCENT SUM(dbo.tblVoucher.AmountD - dbo.tblVoucher.AmountC) AS AmountD FROM            dbo.tblVoucher INNER JOIN dbo.tblLedger ON dbo.tblVoucher.DrLID = dbo.tblLedger.LID WHERE tblvoucher.optional=0 and       (dbo.tblVoucher.CrLID = " & LedgerID & ") AND (dbo.tblVoucher.VchDate <'" & Format(CDate(FromDate), "dd/MMM/yyyy") & "')")
            If Not dbSql.eof Then
                ' A zero opening net adds no opening row.
                If Val(dbSql("AmountD")) <> 0 Then
                    dgvDetails.Rows.Add("")
                    dgvDetails.Item("Date", dgvDetails.Rows.Count - 1).Value = FromDate
                    dgvDetails.Item("Particulars", dgvDetails.Rows.Count - 1).Value = "Opening"
                    dgvDetails.Item("Vchtype", dgvDetails.Rows.Count - 1).Value = "Opening"
                    dgvDetails.Item("VchNo", dgvDetails.Rows.Count - 1).Value = ""
                    dgvDetails.Item("Narration", dgvDetails.Rows.Count - 1).Value = ""


                    ' A negative net goes into the Debit column as its absolute value, and a
                    ' positive net goes into Credit. For example, -250 shows as a Debit of 250.
                    If Val(dbSql("AmountD")) < 0 Then
                        dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(dbSql("AmountD"))), DCSApp.GBizAmt)
                    Else
                        dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Val(dbSql("AmountD")), DCSApp.GBizAmt)
                    End If


                    ' The opening row is tagged 1005 in both drill columns with Nature "NODRILL".
                    ' Voucher rows instead carry RefID, VchTypeID and "OpenTrans".
                    dgvDetails.Item("DrillDownID", dgvDetails.Rows.Count - 1).Value = 1005
                    dgvDetails.Item("DrillDownType", dgvDetails.Rows.Count - 1).Value = 1005
                    dgvDetails.Item("Nature", dgvDetails.Rows.Count - 1).Value = "NODRILL"
                End If
            End If

            ' Selects non-optional vouchers debited to the ledger within the period. Grouping by
            ' date, time, number, RefID and type merges the lines of one voucher into a single
            ' row. Ordering by date, time and number makes the running balance follow the order of
            ' the vouchers.
            dbSql.Open("Select Top(100) PERCENT dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo, SUM(dbo.tblVoucher.AmountD) As AmountD, SUM(dbo.tblVoucher.AmountC) As AmountC, dbo.tblVoucher.RefID, " & _
                    "    '' as  mynarration, " & _
                    "                  dbo.tblVoucher.VchTypeID, dbo.tblVchType.VchType From dbo.tblLedger INNER Join " & _
                    "              dbo.tblVoucher ON dbo.tblLedger.LID = dbo.tblVoucher.CrLID INNER Join " & _
                    "              dbo.tblVchType ON dbo.tblVoucher.VchTypeID = dbo.tblVchType.VchTypeID Where (dbo.tblVoucher.Optional = 0) " & _
                                " And (dbo.tblVoucher.drLID = " & LedgerID & ") " & StrDateCond & " Group By dbo.tblVoucher.VchDate, dbo.tblVoucher.VchNo, dbo.tblVoucher.RefID, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchTypeID, dbo.tblVchType.VchType Order By dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo")

            Dim TotalDR As Double = 0
            Dim TotalCR As Double = 0

            With dgvDetails
                Dim Subamt As Double
                While Not (dbSql.eof)
                    Subamt = 0
                    ' Each row shows its net. For example, AmountD 1000 with AmountC 400 gives a
                    ' Debit of 600 and a Credit of 0. A net of zero adds no row.
                    Subamt = Val(dbSql("AmountD")) - Val(dbSql("AmountC"))
                    If Subamt <> 0 Then
                        dgvDetails.Rows.Add("")
                        dgvDetails.Item("Date", dgvDetails.Rows.Count - 1).Value = dbSql("VchDate")
                        dgvDetails.Item("Particulars", dgvDetails.Rows.Count - 1).Value = dbSql("Vchtype")
                        dgvDetails.Item("Vchtype", dgvDetails.Rows.Count - 1).Value = dbSql("Vchtype")
                        dgvDetails.Item("VchNo", dgvDetails.Rows.Count - 1).Value = dbSql("Vchno")
                        dgvDetails.Item("Narration", dgvDetails.Rows.Count - 1).Value = dbSql("mynarration")

                        If Subamt > 0 Then
                            dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Val(Subamt), DCSApp.GBizAmt)
                            dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Val(0), DCSApp.GBizAmt)
                        ElseIf Subamt < 0 Then
                            dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Val(0), DCSApp.GBizAmt)
                            dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(Subamt)), DCSApp.GBizAmt)
                        End If

                        dgvDetails.Item("DrillDownID", dgvDetails.Rows.Count - 1).Value = dbSql("refID")
                        dgvDetails.Item("DrillDownType", dgvDetails.Rows.Count - 1).Value = dbSql("vchtypeID")
                        dgvDetails.Item("Nature", dgvDetails.Rows.Count - 1).Value = "OpenTrans"
                    End If

                    dbSql.MoveNext()
                End While
            End With
            Dim intLooP As Integer = 0

            ' The running balance covers every row added so far, including the opening row. It
            ' reads the formatted Debit and Credit text back with Val, so the DCSApp.GBizAmt
            ' format must produce text that Val can read as the full number. For example, after
            ' Debit 600 and then Credit 250, the balance column shows 600 Dr and then 350 Dr. A
            ' balance of exactly zero shows as Cr.
            For intLooP = 0 To dgvDetails.Rows.Count - 1
                TotalDR = TotalDR + Val(dgvDetails.Item("DebitSub", intLooP).Value)
                TotalCR = TotalCR + Val(dgvDetails.Item("CreditSub", intLooP).Value)
                dgvDetails.Item("Balance", intLooP).Value = Format(Math.Abs(TotalDR - TotalCR), DCSApp.GBizAmt) & IIf(Val(TotalDR - TotalCR) > 0, " Dr", " Cr")
            Next

            ' The footer rows are added after the balance loop, so they never enter TotalDR or
            ' TotalCR.
            dgvDetails.Rows.Add("")
            dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = "============="
            dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = "============="


            dgvDetails.Rows.Add("")
            dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(TotalDR), DCSApp.GBizAmt)
            dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(TotalCR), DCSApp.GBizAmt)

            dgvDetails.Rows.Add("")
            dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = "============="
            dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = "============="

            dgvDetails.Rows.Add("")

            ' A positive net closes in the Debit column. A zero or negative net closes in Credit
            ' as its absolute value.
            If Val(TotalDR - TotalCR) > 0 Then
                dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(TotalDR - TotalCR)), DCSApp.GBizAmt)
            Else
                dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(TotalDR - TotalCR)), DCSApp.GBizAmt)
            End If
            dgvDetails.Item("Particulars", dgvDetails.Rows.Count - 1).Value = "Closing cash Balance"

            dgvDetails.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            Dim aa As New WindowStyles
            ' The accounts grid style is applied after all rows exist.
            aa.GridDefaultsStyleAccounts(dgvDetails)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub LabelDCS3_Click(sender As Object, e As EventArgs) Handles LabelDCS3.Click

    End Sub

    Private Sub txtCustomer_TextChanged(sender As Object, e As EventArgs) Handles txtCustomer.TextChanged

    End Sub

End Class
