' Fills a dashboard form's balance boxes and sales charts from the voucher, ledger and sales
' tables, all read through sqlControl. Loading styles the form from saved settings, then fills
' user activity and the cash, bank, customer, supplier and uncleared totals. FillSalesGraph finds
' the latest invoice date not after the application date and hands four chart queries for that
' date to FillGraph. Every query is built as text, with dates formatted as day, month name and
' year, and each sales chart query also carries the shared mstrCCIDsql fragment. SampleChart1
' draws per-category line series directly on Chart1 from the profit statement data.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmDashBoard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets both ends of the date range to the application date before running the two count
    ''' routines, so the range covers a single day.
    ''' </summary>
    Public Sub Loadwindow()
        mfromdate = DCSApp.AppDate
        MTodate = DCSApp.AppDate

        countexpiryitemshow()
        countsuppliervisited()
    End Sub

    ''' <summary>
    ''' Lets the window be dragged by its caption control: a left press is passed on as a title-bar
    ''' press.
    ''' </summary>
    Private Sub mecaption_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mecaption.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Releases the mouse capture the control took on the press, so the window can take
            ' over the drag.
            mecaption.Capture = False
            ' Builds a non-client left-button-down message with the caption hit-test code and
            ' sends it to the form's default window procedure, which then moves the window with
            ' the mouse.
            Dim msg As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(msg)
        End If
    End Sub

    Private Sub WindowClose_Click(sender As Object, e As EventArgs) Handles WindowClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each step runs inside one Try, so an exception in any step skips the rest, including the
    ''' balance fill, and shows its message in an information box.
    ''' </summary>
    Private Sub frmDashBoard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Windowframe.BackColor = My.Settings.MyBGColor
            panelFrame.BackColor = My.Settings.MyBGColor
            ' Hides the tab headers so the display pages can only be switched from code.
            tbDataDisplay.HideTabs = True
            Dim mobjwinstyle As New WindowStyles
            mobjwinstyle.changewindowColor(Me, tlpUserZone)
            FillUserActivity()
            FillBankCashReceivablePayable()
            MsgBox("This is only a trial version of dash board. values may differ from actuals.")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Reads signed group balances up to the application date and shows them in four boxes, then
    ''' reads the uncleared debit and credit totals into two more.
    ''' </summary>
    Private Sub FillBankCashReceivablePayable()
        Try

            Dim lObjsqlUncleared As New sqlControl
            Dim mSql As String
            Dim mScriptCashBank As String
            Dim mOPscriptRep As String = ""
            Dim mScriptDate As String
            ' The boxes are reset first, so a group that returns no row shows zero instead of a
            ' value left from an earlier fill.
            txtSuppliers.Text = "00.000"
            txtCustomers.Text = "00.000"
            txtCashBalance.Text = "00.000"
            txtBankBalance.Text = "00.000"
            txtUnclearedPayable.Text = "00.000"
            txtUnclearedReceivable.Text = "00.000"


            ' Both queries share this cutoff, so balances include every voucher dated on or before
            ' the application date.
            mScriptDate = "and vchdate <='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "'"
            mScriptCashBank = " OR tblAccountgroup.AccountGroupID in(2,3)"
            Dim strGroup As String = "2,3"
            Dim lObjsql As New sqlControl

            ' Each row is the debit minus the credit for one account group, for rows with optional
            ' = 0 whose group has parent 2 or 3 or is group 2 or 3 itself. For example, debits of
            ' 500 and credits of 200 give 300.
            lObjsql.Open(" select Sum(Amountd-Amountc) as Amount,AccountGroup as GroupName,ParentID,tblAccountgroup.AccountGroupID,HID from tblVoucher,tblLedger,tblAccountgroup where  tblVoucher.DrLID = tblLedger.lid  and optional = 0 And tblAccountgroup.Accountgroupid = tblLedger.Accountgroupid   " & mOPscriptRep & mScriptDate & " and (ParentID in( " & strGroup & ")" & mScriptCashBank & " )  group by AccountGroup,ParentID,tblAccountgroup.AccountGroupID,HID  ")
            Do While Not lObjsql.eof
                ' Only groups 11, 10, 17 and 16 are shown, each in its own box; any other group's
                ' row is read and ignored. If two rows share an ID, the later one wins.
                Select Case Val(lObjsql!AccountgroupID)
                    Case 11
                        txtSuppliers.Text = FormatAmt(lObjsql!Amount, "")
                    Case 10
                        txtCustomers.Text = FormatAmt(lObjsql!Amount, "")
                    Case 17
                        txtCashBalance.Text = FormatAmt(lObjsql!Amount, "")
                    Case 16
                        txtBankBalance.Text = FormatAmt(lObjsql!Amount, "")
                End Select

                lObjsql.MoveNext()
            Loop

            ' Uncleared Payable
            mSql = "select Sum(Amountd) as Debit ,Sum(Amountc) as Credit,AccountGroup as GroupName,ParentID,tblAccountgroup.AccountGroupID,HID from tblVoucher,tblLedger,tblAccountgroup where  tblVoucher.DrLID = tblLedger.lid  and optional = 1 And tblAccountgroup.Accountgroupid=16 And tblAccountgroup.Accountgroupid = tblLedger.Accountgroupid   " & mOPscriptRep & mScriptDate & " and (ParentID in( 2,3) OR tblAccountgroup.AccountGroupID in(2,3) )  group by AccountGroup,ParentID,tblAccountgroup.AccountGroupID,HID  "

            ' Reads only rows with optional = 1 in group 16. Credit goes to the payable box and
            ' debit to the receivable box, and only the first returned row is used.
            lObjsqlUncleared.Open(mSql)
            If Not lObjsqlUncleared.eof Then
                txtUnclearedPayable.Text = FormatAmt(lObjsqlUncleared!Credit, "")
                txtUnclearedReceivable.Text = FormatAmt(lObjsqlUncleared!Debit, "")
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Picks a sales date, then builds one query per chart and passes each to FillGraph with a
    ''' chart type name, a title, and the names of the label and value columns in that query's
    ''' results.
    ''' </summary>
    Public Sub FillSalesGraph()
        Try
            Dim mSalesDate As Date
            Dim msql As String
            Dim mscrDetails As String
            Dim mscrGrouping As String
            Dim mscrOrderBy As String
            Dim mChartOrderByCol As String
            Dim mReportTitle As String
            mSalesDate = DCSApp.AppDate

            ' MAX returns one row with a null date when no invoice falls on or before the
            ' application date, which the empty-string test below catches.
            msql = "Select max(InvDate)  as InvDate from tblSales where Invdate<='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "'"

            Dim mobjsql As New sqlControl
            mobjsql.Open(msql)
            If Not mobjsql.eof Then
                If mobjsql!InvDate & "" = "" Then
                    mSalesDate = DCSApp.AppDate
                Else
                    ' The formatted text is converted back into the Date variable, which drops any
                    ' time part of the stored invoice date.
                    mSalesDate = Format(CDate(mobjsql!InvDate), "dd/MMM/yyyy")
                End If
            Else
                mSalesDate = DCSApp.AppDate
                Exit Sub
            End If
            mscrDetails = ""
            mscrGrouping = ""
            mscrOrderBy = ""
            mChartOrderByCol = ""

            mReportTitle = "Daily Sales " & Format(mSalesDate, "dd-MMM-yyyy")
            ' Sums bill amounts per invoice date over the eight days ending on the sales date,
            ' since BETWEEN includes both ends. Held and cancelled bills are left out, and the
            ' HAVING clause keeps only voucher types whose parent is 1.
            mscrDetails = "SELECT        dbo.tblSales.InvDate, SUM(dbo.tblSales.BillAmt) AS BillAmount " _
            & " FROM            dbo.tblSales INNER JOIN" _
            & " dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" _
            & " WHERE   (InvDate BETWEEN '" & Format(DateAdd(DateInterval.Day, -7, mSalesDate), "dd/MMM/yyyy") & "' AND '" & Format(mSalesDate, "dd/MMM/yyyy") & "') " & mstrCCIDsql & " and     (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.Cancelled = 0)" _
            & " GROUP BY dbo.tblSales.InvDate, dbo.tblVchType.ParentID" _
            & "         HAVING(dbo.tblVchType.ParentID = 1)"


            ' These names must match the result column and alias in the query above, since
            ' FillGraph receives them as plain text.
            mscrGrouping = "InvDate"
            mscrOrderBy = "BillAmount"
            mChartOrderByCol = "BillAmount"

            FillGraph(Chart1, mscrDetails, "RangeBar", mReportTitle, mscrGrouping, mscrOrderBy)

            mReportTitle = "User Sales  " & Format(mSalesDate, "dd-MMM-yyyy")
            ' Totals the day's bill amounts per user name, with the same hold, cancel and
            ' voucher-parent filters as the daily chart.
            mscrDetails = "SELECT        dbo.tblUserMaster.UserName, SUM(dbo.tblSales.BillAmt) AS BillAmt" _
            & " FROM            dbo.tblSales INNER JOIN" _
            & " dbo.tblUserMaster ON dbo.tblUserMaster.UserID = dbo.tblSales.UserID INNER JOIN" _
            & " dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" _
            & " WHERE        (dbo.tblSales.Cancelled = 0) AND (dbo.tblSales.blnHold = 0) " & mstrCCIDsql & " and Invdate  = '" & Format(mSalesDate, "dd-MMM-yyyy") & "'" _
            & " AND (dbo.tblVchType.ParentID = 1) GROUP BY dbo.tblUserMaster.UserName"


            mscrGrouping = "UserName"
            mscrOrderBy = "BillAmt"
            mChartOrderByCol = "BillAmt"
            FillGraph(Chart2, mscrDetails, "Doughnut", mReportTitle, mscrGrouping, mscrOrderBy)

            mReportTitle = "MOP Wise  " & Format(mSalesDate, "dd-MMM-yyyy")
            ' Groups the day's bills by MOP without joining voucher types, so it is not limited to
            ' voucher parent 1.
            mscrDetails = "select MOP , Sum(Billamt) as BillAmt from tblsales  " _
                & " where Cancelled = 0 and blnHold=0 " & mstrCCIDsql & " and Invdate  = '" & Format(mSalesDate, "dd-MMM-yyyy") & "' Group by MOP"


            mscrGrouping = "MOP"
            mscrOrderBy = "BillAmt"
            mChartOrderByCol = "BillAmt"


            mReportTitle = "Top 10  Category Sales  " & Format(mSalesDate, "dd-MMM-yyyy")
            ' TOP (10) together with the descending ORDER BY keeps the ten categories with the
            ' highest item net amount for the day.
            mscrDetails = "SELECT        TOP (10) dbo.tblCategories.Category, SUM(dbo.tblSalesItem.INetAmount) AS InetAmount" _
            & " FROM            dbo.tblSales INNER JOIN" _
            & " dbo.tblSalesItem ON dbo.tblSalesItem.InvID = dbo.tblSales.InvId INNER JOIN" _
            & " dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.tblSalesItem.ItemId INNER JOIN" _
            & "                         dbo.tblCategories ON dbo.tblCategories.CategoryID = dbo.tblItemMaster.CategoryID INNER JOIN" _
            & "                         dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" _
            & " WHERE        (dbo.tblSales.Cancelled = 0) " & mstrCCIDsql & " AND (dbo.tblSales.blnHold = 0) AND (Invdate  = '" & Format(mSalesDate, "dd-MMM-yyyy") & "')" _
            & " AND (dbo.tblVchType.ParentID = 1) GROUP BY dbo.tblCategories.Category" _
            & " ORDER BY SUM(dbo.tblSalesItem.INetAmount) DESC"

            ' The grouping name is given in lowercase while the query's column is named Category.
            mscrGrouping = "category"
            mscrOrderBy = "InetAmount"
            mChartOrderByCol = "InetAmount"
            FillGraph(Chart3, mscrDetails, "Doughnut", mReportTitle, mscrGrouping, mscrOrderBy)

            mReportTitle = "Top 10  Manufacturer Sales  " & Format(mSalesDate, "dd-MMM-yyyy")


            ' Same top-ten ranking as the category chart, but by manufacturer, with the
            ' voucher-parent test in HAVING because ParentID is part of the grouping.
            mscrDetails = "SELECT        TOP (10) dbo.tblManufacturer.MnfName, SUM(dbo.tblSalesItem.INetAmount) AS InetAmount" _
    & " FROM            dbo.tblSales INNER JOIN" _
  & " dbo.tblSalesItem ON dbo.tblSalesItem.InvID = dbo.tblSales.InvId INNER JOIN" _
  & " dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.tblSalesItem.ItemId INNER JOIN" _
  & " dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN" _
  & " dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" _
  & " WHERE        (dbo.tblSales.Cancelled = 0) " & mstrCCIDsql & " AND (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.InvDate = '" & Format(mSalesDate, "dd-MMM-yyyy") & "')" _
  & " GROUP BY dbo.tblManufacturer.MnfName, dbo.tblVchType.ParentID" _
  & "             HAVING(dbo.tblVchType.ParentID = 1)" _
  & " ORDER BY SUM(dbo.tblSalesItem.INetAmount) DESC"

            mscrGrouping = "MnfName"
            mscrOrderBy = "InetAmount"
            mChartOrderByCol = "InetAmount"

            FillGraph(Chart4, mscrDetails, "Doughnut", mReportTitle, mscrGrouping, mscrOrderBy)

        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    Private Sub SampleChart()

    End Sub
    ''' <summary>
    ''' Builds Chart1 as one line series per category from the query results, plotting values
    ''' against invoice dates.
    ''' </summary>
    Private Sub SampleChart1()
        Dim strsql As String = ""
        strsql = "SELECT        TOP (100) PERCENT dbo.tblCategories.Category, MONTH(dbo.tblSales.InvDate) AS InvDate, COUNT(dbo.tblCategories.Category) AS profit" _
                & " FROM            dbo.tblSales INNER JOIN" _
                & "                          dbo.tblSalesItem ON dbo.tblSales.InvId = dbo.tblSalesItem.InvID INNER JOIN" _
                & "                          dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN" _
                & "                          dbo.tblItemMaster ON dbo.tblSalesItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN" _
                & "                          dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID" _
                & " GROUP BY dbo.tblCategories.Category, MONTH(dbo.tblSales.InvDate)" _
                & " ORDER BY InvDate, dbo.tblCategories.Category"
        ' The inner query sums profit, or bill amount in the second half, per invoice, and the
        ' outer query adds those up per date. For example, two invoices on one date with profits
        ' 40 and 60 give a Profit point of 100. The Profit and SalesValue labels become the series
        ' names.
        strsql = "Select Top(30)  'Profit' as category,    InvDate, SUM(pROfIT) AS Profit" _
         & " FROM            (SELECT DISTINCT TOP (100) PERCENT SUM(dbo.ProfitStatement.profit) AS pROfIT, dbo.ProfitStatement.InvNo, dbo.tblVchType.ParentID, dbo.ProfitStatement.InvDate" _
         & " FROM            dbo.ProfitStatement INNER JOIN" _
         & "                                                      dbo.tblVchType ON dbo.ProfitStatement.VchTypeID = dbo.tblVchType.VchTypeID" _
         & " GROUP BY dbo.ProfitStatement.InvNo, dbo.tblVchType.ParentID, dbo.ProfitStatement.InvDate" _
         & " HAVING         (dbo.tblVchType.ParentID = 1)) AS derivedtbl_1 GROUP BY InvDate" _
         & " Union Select Top(30)  'SalesValue' as category,    InvDate, SUM(pROfIT) AS Profit" _
         & " FROM            (SELECT DISTINCT TOP (100) PERCENT SUM(dbo.ProfitStatement.BillAmt) AS pROfIT, dbo.ProfitStatement.InvNo, dbo.tblVchType.ParentID, dbo.ProfitStatement.InvDate " _
         & " FROM            dbo.ProfitStatement INNER JOIN" _
         & "                                                     dbo.tblVchType ON dbo.ProfitStatement.VchTypeID = dbo.tblVchType.VchTypeID" _
         & "                           GROUP BY dbo.ProfitStatement.InvNo, dbo.tblVchType.ParentID, dbo.ProfitStatement.InvDate" _
         & "                           HAVING         (dbo.tblVchType.ParentID = 1)) AS derivedtbl_1 GROUP BY InvDate" _
         & " ORDER BY category"
        Dim sqlobj As New sqlControl
        sqlobj.Open(strsql)


        Dim dataTable = sqlobj.sqlDT

        Dim x = dataTable.AsEnumerable()

        ' Finds the distinct category labels; each becomes a separate series.
        Dim query = (From p In x
                     Select Category = p.Field(Of String)("Category")
                     Distinct).ToList()


        ' Removes the chart's only existing series, so just the per-category lines are shown.
        If Chart1.Series.Count = 1 Then

            Chart1.Series.Remove(Chart1.Series(0))
        End If

        For Each Category In query

            ' Both this query and the next sort by InvDate with the same filter, so the date and
            ' value arrays line up point for point.
            Dim x1 = From p1 In dataTable.AsEnumerable()
                     Where p1.Field(Of String)("Category") = Category
                     Order By p1.Field(Of Date)("InvDate")
                     Select p1.Field(Of Date)("InvDate")
            Dim Quantity = x1.ToArray()

            Dim x2 = From p2 In dataTable.AsEnumerable()
                     Where p2.Field(Of String)("Category") = Category
                     Order By p2.Field(Of Date)("InvDate")
                     Select p2.Field(Of Int32)("profit")
            Dim amount = x2.ToArray()

            Chart1.Series.Add(New Series(Category))
            Chart1.Series(Category).IsValueShownAsLabel = True
            Chart1.Series(Category).BorderWidth = 3
            Chart1.Series(Category).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' Binds the dates as X values and the summed amounts as Y values of the line just
            ' added.
            Chart1.Series(Category).Points.DataBindXY(Quantity, amount)

        Next

        ' Shows the first legend so the category series can be told apart.
        Chart1.Legends(0).Enabled = True

    End Sub
End Class
