' Fills the dashboard form's grids, charts and figure boxes from SQL text built over the period in
' mfromdate and MTodate, which the trackbar handler sets. Most period queries also append the
' mstrCCIDsql fragment. Button handlers switch the tbDataDisplay tab, set MstrDisplayType and the
' heading, then call the fill routines. Lists go through loadcontrol and are styled by
' WindowStyles.GridDashBOard. Charts go through FillGraph, which binds a query result to a single
' series and title. Most routines catch their own errors and show the message in a box.
Imports DCSCustomControls
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmDashBoard
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs SqlQry through a sqlControl and binds its sqlDT table to Gr. It then adds one series
    ''' named after yCOLUMNnAME, with X taken from xcOLUMNnAME and Y from yCOLUMNnAME. StrChartType
    ''' is parsed case-insensitively into SeriesChartType, so "RangeColumn" or "pie" both work. An
    ''' unknown name throws and ends in the message box titled with the product name. With an empty
    ''' SqlQry only the removals at the top run.
    ''' </summary>
    Public Sub FillGraph(ByVal Gr As Chart, ByVal SqlQry As String, ByVal StrChartType As String, ByVal cHARTnAME As String, xcOLUMNnAME As String, yCOLUMNnAME As String)
        Try
            Dim AxcOLUMNnAME As String
            AxcOLUMNnAME = xcOLUMNnAME
            Dim AyCOLUMNnAME As String
            AyCOLUMNnAME = yCOLUMNnAME
            Dim A As String
            A = yCOLUMNnAME
            ' Only a count of exactly one is cleared; a chart holding two or more series or titles
            ' keeps them all. Adding a series whose name already exists then raises an error
            ' caught below.
            If Gr.Series.Count = 1 Then
                Gr.Series.RemoveAt(0)
            End If
            If Gr.Titles.Count = 1 Then
                Gr.Titles.RemoveAt(0)
            End If
            If SqlQry <> "" Then
                Dim Sq As New sqlControl
                Sq.Open(SqlQry)
                Gr.DataSource = Nothing
                Gr.DataSource = Sq.sqlDT
                Gr.DataBind()
                Gr.BackColor = My.Settings.MyBGColor
                If Gr.Series.Count = 1 Then
                    Gr.Series.RemoveAt(0)
                End If
                If Gr.Titles.Count = 1 Then
                    Gr.Titles.RemoveAt(0)
                End If
                Gr.Series.Add(A)
                Gr.Series(A).XValueMember = AxcOLUMNnAME
                ' The X value type is chosen from the column name alone. A name containing DATE in
                ' any case, such as InvDate or ExecutionDate, gives Date. Otherwise a name
                ' containing TIME gives Time, and anything else, such as UserName, gives String.
                ' DATE is tested first, so a name like DateTime counts as Date.
                If InStr(1, UCase(AxcOLUMNnAME), "DATE") > 0 Then
                    Gr.Series(A).XValueType = DataVisualization.Charting.ChartValueType.Date
                ElseIf InStr(1, UCase(AxcOLUMNnAME), "TIME") > 0 Then
                    Gr.Series(A).XValueType = DataVisualization.Charting.ChartValueType.Time
                Else
                    Gr.Series(A).XValueType = DataVisualization.Charting.ChartValueType.String
                End If
                Gr.Series(A).YValueMembers = AyCOLUMNnAME
                ' Y values are declared Int32 whatever the SQL type of the column.
                Gr.Series(A).YValueType = DataVisualization.Charting.ChartValueType.Int32
                ' The chart area and legend are looked up by the names ChartArea1 and Legend1, so
                ' the chart must already contain both or these lines throw.
                Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
                Gr.Series(A).ChartType = DirectCast([Enum].Parse(GetType(SeriesChartType), StrChartType, True), SeriesChartType)
                Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor
                ' The control's Name is overwritten with the title text on every fill.
                Gr.Name = cHARTnAME
                Gr.Titles.Add("Title1")
                Gr.Titles("Title1").Text = cHARTnAME
                ' PieLabelStyle is a custom series attribute that hides slice labels when the
                ' parsed type is a pie-style chart.
                Gr.Series(A)("PieLabelStyle") = "Disabled"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub FillUserActivity()

    End Sub

    ''' <summary>
    ''' Fills dgvtransStat with count, bill value, discount total and latest bill time over
    ''' mfromdate to MTodate. Sales (MyIndex 1) and purchases (2) get one row per parent voucher
    ''' type and mode of payment. Account vouchers (3) get one row per parent type, with MOP shown
    ''' as NA and discount 0. It then charts daily sales.
    ''' </summary>
    Public Sub FilltransactionStatistics()
        Try
            Dim strsql As String
            strsql = ""
            ' Cancelled and blnHold sit in each GROUP BY so the HAVING clauses can drop held or
            ' cancelled bills. The second join of tblVchType through ParentID rolls child voucher
            ' types up under their parent's name. UNION drops duplicate rows, and the outer ORDER
            ' BY MyIndex lists sales, then purchases, then account vouchers.
            strsql = "SELECT        TOP (100) PERCENT MyIndex, VchType, Nos, MOP, Discount, BillValue, LastBilled" & _
            " FROM            (SELECT        1 AS MyIndex, COUNT(*) AS Nos, SUM(dbo.tblSales.BillAmt) AS BillValue, dbo.tblSales.MOP, MAX(dbo.tblSales.BillTime) AS LastBilled, SUM(dbo.tblSales.Discount) AS Discount, tblVchType_1.VchType" & _
            " FROM            dbo.tblSales INNER JOIN dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID INNER JOIN  dbo.tblVchType AS tblVchType_1 ON dbo.tblVchType.ParentID = tblVchType_1.VchTypeID where  (InvDate BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') " & mstrCCIDsql & " GROUP BY dbo.tblSales.MOP, tblVchType_1.VchType, dbo.tblSales.Cancelled, dbo.tblSales.blnHold HAVING         (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.Cancelled = 0)" & _
            "UNION  SELECT        2 AS MyIndex, COUNT(*) AS Nos, SUM(dbo.tblPurchase.BillAmt) AS BillValue, dbo.tblPurchase.MOP, MAX(dbo.tblPurchase.BillTime) AS LastBilled, SUM(dbo.tblPurchase.Discount) AS Discount,         tblVchType_1.VchType                           FROM            dbo.tblPurchase INNER JOIN  dbo.tblVchType AS tblVchType_3 ON dbo.tblPurchase.VchTypeID = tblVchType_3.VchTypeID INNER JOIN dbo.tblVchType AS tblVchType_1 ON tblVchType_3.ParentID = tblVchType_1.VchTypeID where  (InvDate BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') " & mstrCCIDsql & " GROUP BY dbo.tblPurchase.MOP, tblVchType_1.VchType, dbo.tblPurchase.Cancelled, dbo.tblPurchase.blnHold HAVING        (dbo.tblPurchase.blnHold = 0) AND (dbo.tblPurchase.Cancelled = 0) " & _
            " UNION  " & _
            " SELECT        3 AS MyIndex, COUNT(*) AS Nos, SUM(dbo.tblAccVoucher.BillAmt) AS BillValue, 'NA' AS MOP, MAX(dbo.tblAccVoucher.BillTime) AS LastBilled, 0 AS Discount, tblVchType_1.VchType FROM            dbo.tblAccVoucher INNER JOIN dbo.tblVchType AS tblVchType_2 ON dbo.tblAccVoucher.VchTypeID = tblVchType_2.VchTypeID INNER JOIN dbo.tblVchType AS tblVchType_1 ON tblVchType_2.ParentID = tblVchType_1.VchTypeID    " & _
            "where  (InvDate BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "')   " & mstrCCIDsql & "    GROUP BY tblVchType_1.VchType, dbo.tblAccVoucher.Cancelled, dbo.tblAccVoucher.blnHold HAVING        (dbo.tblAccVoucher.Cancelled = 0) AND (dbo.tblAccVoucher.blnHold = 0)) AS derivedtbl_1 " & _
            "        ORDER BY MyIndex"
            loadcontrol(dgvtransStat, strsql, False, False, False, True)
            dgvtransStat.ColumnHeadersVisible = True

            ' Whatever font GridDashBOard applies, the later assignment leaves the grid in Arial
            ' Narrow 13.
            Dim G As New WindowStyles
            G.GridDashBOard(dgvtransStat)
            dgvtransStat.Font = New Font("Arial Narrow", 13, FontStyle.Regular)

            ' This chart ignores mfromdate and runs from 20 days before MTodate to MTodate, both
            ' ends inclusive. With MTodate on the 30th it covers the 10th to the 30th, 21 dates.
            ' HAVING ParentID = 1 keeps only sales whose voucher type has parent 1, giving one
            ' total per invoice date.
            strsql = "SELECT        dbo.tblSales.InvDate, SUM(dbo.tblSales.BillAmt) AS BillAmount " & _
                    " FROM            dbo.tblSales INNER JOIN dbo.tblVchType ON dbo.tblSales.VchTypeID = dbo.tblVchType.VchTypeID" & _
                    " WHERE   (InvDate BETWEEN '" & Format(DateAdd(DateInterval.Day, -20, MTodate), "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') " & mstrCCIDsql & " and     (dbo.tblSales.blnHold = 0) AND (dbo.tblSales.Cancelled = 0)" & _
                    " GROUP BY dbo.tblSales.InvDate, dbo.tblVchType.ParentID" & _
                    "         HAVING(dbo.tblVchType.ParentID = 1)"
            ' InvDate contains DATE, so FillGraph types the X axis as dates.
            FillGraph(chartSales, strsql, "RangeColumn", "Last 20 days Sales Graph", "InvDate", "BillAmount")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the trackbar position to a period ending on DCSApp.AppDate. Position 0 is that day
    ''' alone; 1, 2 and 3 start 7, 15 and 30 days earlier. The queries use inclusive BETWEEN, so
    ''' position 1 with AppDate on the 20th spans the 13th to the 20th, eight dates. Only the shared
    ''' dates and labels change here, and grids and charts refresh when a fill routine next runs.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Try
            Select Case TrackBar1.Value
                Case 0
                    lbldate.Text = "Todays DashBoard "
                    mfromdate = DCSApp.AppDate
                    MTodate = DCSApp.AppDate
                Case 1
                    lbldate.Text = "Last 7 Days DashBoard "
                    mfromdate = DateAdd(DateInterval.Day, -7, DCSApp.AppDate)
                    MTodate = DCSApp.AppDate
                Case 2
                    mfromdate = DateAdd(DateInterval.Day, -15, DCSApp.AppDate)
                    MTodate = DCSApp.AppDate
                    lbldate.Text = "Last 15 Days DashBoard "
                Case 3
                    mfromdate = DateAdd(DateInterval.Day, -30, DCSApp.AppDate)
                    MTodate = DCSApp.AppDate
                    lbldate.Text = "Last 30 Days DashBoard "
            End Select
            ' The dates are joined in their default string form for the current culture.
            lbldatePeriod.Text = mfromdate & "->" & MTodate
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' SampleChart is called before the Try, so errors it raises are not handled by the Catch
    ''' below.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        SampleChart()
        Try
            FillUserActivity()

            FillBankCashReceivablePayable()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' The heading and MstrDisplayType are set only after both fills, so an error escaping either
    ''' call leaves their previous values in place.
    ''' </summary>
    Private Sub btnHome_Click(sender As Object, e As EventArgs) Handles btnHome.Click
        Try
            tbDataDisplay.SelectedIndex = 0
            FillSalesGraph()
            fillcashInflowOutflow()
            MstrDisplayType = "Home"
            lblDisplayHeading.Text = MstrDisplayType
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Works out cash figures for account group 17 from tblVoucher rows joined on the debit ledger,
    ''' counting only rows with optional = 0. Inflow and outflow are the debit and credit sums
    ''' inside the period. The opening balance is debit minus credit before mfromdate, and the
    ''' closing balance is opening plus inflow minus outflow. Sale value and profit come from
    ''' dbo.ProfitStatement over the same period.
    ''' </summary>
    Private Sub fillcashInflowOutflow()
        Try
            Dim Sqlcashinflow As New sqlControl
            Dim SqlcashOPBalance As New sqlControl
            Dim SQLTransVariables As New sqlControl
            ' The zero defaults stay on screen when a query returns no rows or an error is
            ' reported below.
            txtCashInflow.Text = "0.000"
            txtCashOutflow.Text = "0.000"
            txtCashClosingBalance.Text = "0.000"
            txtCashOpBalance.Text = "0.000"
            txtSaleValue.Text = "0.000"
            txtProfitAmount.Text = "0.000"
            ' Dates go out as yyyy.MM.dd text and are read back with CONVERT style 102, which is
            ' that same year.month.day layout.
            Sqlcashinflow.Open("SELECT        dbo.tblAccountGroup.AccountGroup, SUM(dbo.tblVoucher.AmountD) AS CashInflow, SUM(dbo.tblVoucher.AmountC) AS cashOutFlow, " & _
                      "dbo.tblAccountGroup.AccountGroupID FROM            dbo.tblVoucher INNER JOIN                         " & _
                      "dbo.tblLedger ON dbo.tblVoucher.DrLID = dbo.tblLedger.LID INNER JOIN                          " & _
                      "dbo.tblAccountGroup ON dbo.tblLedger.AccountGroupID = dbo.tblAccountGroup.AccountGroupID WHERE        ( optional=0 and dbo.tblVoucher.VchDate BETWEEN CONVERT(DATETIME, '" & Format(mfromdate, "yyyy.MM.dd") & "', 102) AND CONVERT(DATETIME, '" & Format(MTodate, "yyyy.MM.dd") & "', 102)) " & mstrCCIDsql & " AND (dbo.tblAccountGroup.AccountGroupID = 17) GROUP BY " & _
                      "dbo.tblAccountGroup.AccountGroup, dbo.tblAccountGroup.AccountGroupID")
            ' The strict < on mfromdate puts vouchers dated on the period's first day into inflow
            ' and outflow, not into the opening figure.
            SqlcashOPBalance.Open("SELECT        dbo.tblAccountGroup.AccountGroup, SUM(dbo.tblVoucher.AmountD) - SUM(dbo.tblVoucher.AmountC) AS OpeningCash, " & _
                      "dbo.tblAccountGroup.AccountGroupID FROM            dbo.tblVoucher INNER JOIN                         " & _
                      "dbo.tblLedger ON dbo.tblVoucher.DrLID = dbo.tblLedger.LID INNER JOIN                          " & _
                      "dbo.tblAccountGroup ON dbo.tblLedger.AccountGroupID = dbo.tblAccountGroup.AccountGroupID WHERE        ( optional=0 and dbo.tblVoucher.VchDate < CONVERT(DATETIME, '" & Format(mfromdate, "yyyy.MM.dd") & "', 102) ) " & mstrCCIDsql & " AND (dbo.tblAccountGroup.AccountGroupID = 17) GROUP BY " & _
                      "dbo.tblAccountGroup.AccountGroup, dbo.tblAccountGroup.AccountGroupID")
            If Not SqlcashOPBalance.eof Then
                txtCashOpBalance.Text = FormatAmt(SqlcashOPBalance("OpeningCash"), "")
            End If
            If Not Sqlcashinflow.eof Then
                txtCashInflow.Text = FormatAmt(Sqlcashinflow("CashInflow"), "#0.00")
                txtCashOutflow.Text = FormatAmt(Sqlcashinflow("Cashoutflow"), "#0.00")
            End If
            ' The closing balance is computed from the text boxes through Val. For example,
            ' opening 1000.00, inflow 250.00 and outflow 400.00 give 850, written back as a plain
            ' number without the two-decimal format.
            txtCashClosingBalance.Text = Val(txtCashOpBalance.Text) + Val(txtCashInflow.Text) - Val(txtCashOutflow.Text)
            ' The same sqlControl is closed and reused for the sales and profit query.
            Sqlcashinflow.Close()
            ' Sale value and profit are summed over the whole period.
            Sqlcashinflow.Open("  SELECT        ISNULL(SUM(BillAmt), 0) AS BillAmt, ISNULL(SUM(profit), 0) AS profit " & _
                                "FROM dbo.ProfitStatement  WHERE InvDate  BETWEEN CONVERT(DATETIME, '" & Format(mfromdate, "yyyy.MM.dd") & "', 102) AND CONVERT(DATETIME, '" & Format(MTodate, "yyyy.MM.dd") & "', 102) " & mstrCCIDsql)
            ' ISNULL(SUM(...), 0) returns one row of zeros even when no rows match, so the eof
            ' check normally passes and zeros replace the defaults.
            If Not Sqlcashinflow.eof Then
                txtSaleValue.Text = FormatAmt(Sqlcashinflow("BillAmt"), "#0.00")
                txtProfitAmount.Text = FormatAmt(Sqlcashinflow("Profit"), "#0.00")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The heading is taken from MstrDisplayType after the statistics fill, and the wait cursor is
    ''' restored only if that fill returns normally.
    ''' </summary>
    Private Sub ButStatistics_Click(sender As Object, e As EventArgs) Handles ButStatistics.Click
        Try
            tbDataDisplay.SelectedIndex = 1
            Me.Cursor = Cursors.AppStarting
            FilltransactionStatistics()
            MstrDisplayType = "Statistics"
            Me.Cursor = Cursors.Default
            lblDisplayHeading.Text = MstrDisplayType
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' MstrDisplayType is not set here, so the heading shows whatever Fillcheques or an earlier
    ''' view left in it. The empty Catch ends the handler without a message.
    ''' </summary>
    Private Sub btnCheques_Click(sender As Object, e As EventArgs) Handles btnCheques.Click
        Try
            Me.Cursor = Cursors.AppStarting
            Fillcheques()

            Me.Cursor = Cursors.Default
            lblDisplayHeading.Text = MstrDisplayType
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists held sales in the period that are neither cancelled nor converted and whose voucher
    ''' type has parent 1, newest SortNumber first. It charts their total bill value per user. The
    ''' footer shows pending orders: the same count and value as FillPendingOrders, taken from
    ''' tblOrder from DCSApp.AppDate onward.
    ''' </summary>
    Private Sub FillBillsOnHold()
        Try
            MstrDisplayType = "Bills On Hold"
            lblDisplayHeading.Text = "Bills On Hold"
            Dim strsql As String
            ' ISNULL(BlnConverted, 0) = 0 treats a null flag as not converted.
            strsql = " SELECT        TOP (100) PERCENT tblSales.InvId, CAST(tblSales.InvNo AS varchar(50)) AS InvNo, CAST(tblSales.InvDate AS varchar(11)) AS InvDate, tblSales.BillAmt, dbo.tblUserMaster.UserName, tblSales.BillTime, tblSales.MobileNo, " & _
                        "                         tblSales.partyCode, dbo.tblVchType.ParentID FROM            dbo.tblSales AS tblSales INNER JOIN " & _
                        "                         dbo.tblUserMaster ON tblSales.UserID = dbo.tblUserMaster.UserID INNER JOIN " & _
                        "                         dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID WHERE        (ISNULL(tblSales.BlnConverted, 0) = 0) AND (tblSales.Cancelled = 0) AND (tblSales.blnHold = 1) AND (tblSales.InvDate BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') " & _
                        "AND (tblSales.blnHold = 1) AND (dbo.tblVchType.ParentID = 1) ORDER BY tblSales.SortNumber DESC"
            loadcontrol(dgvDisplay, strsql, False, False, True, True)
            dgvDisplay.ColumnHeadersVisible = True

            Dim G As New WindowStyles
            G.GridDashBOard(dgvDisplay)
            dgvDisplay.Font = New Font("Arial Narrow", 13, FontStyle.Regular)

            strsql = "SELECT        TOP (100) PERCENT SUM(tblSales.BillAmt) AS Value, dbo.tblUserMaster.UserName " &
                "FROM            dbo.tblSales AS tblSales INNER JOIN dbo.tblUserMaster ON tblSales.UserID = dbo.tblUserMaster.UserID INNER JOIN  " &
                " dbo.tblVchType ON tblSales.VchTypeID = dbo.tblVchType.VchTypeID WHERE        (ISNULL(tblSales.BlnConverted, 0) = 0) AND (tblSales.Cancelled = 0) " &
                "AND (tblSales.blnHold = 1) AND (tblSales.InvDate BETWEEN '" & Format(mfromdate, "dd/MMM/yyyy") & "' AND '" & Format(MTodate, "dd/MMM/yyyy") & "') " &
                "AND (tblSales.blnHold = 1) AND (dbo.tblVchType.ParentID = 1) GROUP BY dbo.tblUserMaster.UserName"
            ' UserName contains neither DATE nor TIME, so users go on a string X axis.
            FillGraph(chartDisplay, strsql, "RangeColumn", "User Wise bills on hold", "UserName", "Value")

            Dim FooterSales As New sqlControl
            FooterSales.Open("SELECT        COUNT(dbo.tblOrder.InvNo) AS Count, SUM(dbo.tblOrder.BillAmt) AS Value " &
                             "FROM            dbo.tblOrder INNER JOIN                          " &
                             "dbo.tblVchType ON dbo.tblOrder.VchTypeID = dbo.tblVchType.VchTypeID " &
                             "WHERE        (ISNULL(dbo.tblOrder.BlnConverted, 0) = 0) AND (dbo.tblVchType.ParentID = 14) " &
                             "AND (dbo.tblOrder.EffectiveDate >= CONVERT(DATETIME, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") &
                             "', 102))")
            ' All four footer pairs are blanked first so slots 1 and 2, unused by this view, don't
            ' keep text from a previous view.
            lblFooter4.Text = ""
            txtFooter4.Text = ""
            lblFooter3.Text = ""
            txtFooter3.Text = ""
            lblFooter2.Text = ""
            txtFooter2.Text = ""
            lblFooter1.Text = ""
            txtFooter1.Text = ""

            lblFooter4.Text = "Total Order"
            ' SUM is NULL when no orders match while COUNT is 0, so only the value gets the & ""
            ' concatenation, which turns a DBNull into empty text.
            txtFooter4.Text = FooterSales("Value") & ""
            lblFooter3.Text = "Number Of Orders"
            txtFooter3.Text = FooterSales("Count")
            tbDataDisplay.SelectedIndex = 2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Lists up to 1000 unconverted orders whose voucher type has parent 14 and whose effective
    ''' date is on or after DCSApp.AppDate, ignoring the trackbar period. It then charts order value
    ''' per execution date and fills the footer with the count and total.
    ''' </summary>
    Private Sub FillPendingOrders()
        Try
            MstrDisplayType = "Pending Orders"
            lblDisplayHeading.Text = "Headsup you have Orders to be furnished"
            Dim strsql As String
            strsql = " SELECT        TOP (1000) dbo.tblOrder.InvId, dbo.tblOrder.InvNo AS OrderNo, dbo.tblOrder.InvDate AS OrderDate, dbo.tblOrder.EffectiveDate AS ExecutionDate, dbo.tblVchType.VchType, " &
                " dbo.tblOrder.BillAmt FROM            dbo.tblOrder INNER JOIN                          " &
                "dbo.tblVchType ON dbo.tblOrder.VchTypeID = dbo.tblVchType.VchTypeID WHERE        (ISNULL(dbo.tblOrder.BlnConverted, 0) = 0) " &
                "AND (dbo.tblVchType.ParentID = 14) AND (dbo.tblOrder.EffectiveDate >= CONVERT(DATETIME, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") &
                "', 102)) "
            loadcontrol(dgvDisplay, strsql, False, False, True, True)
            dgvDisplay.ColumnHeadersVisible = True

            Dim G As New WindowStyles
            G.GridDashBOard(dgvDisplay)
            dgvDisplay.Font = New Font("Arial Narrow", 13, FontStyle.Regular)

            ' This chart query has no date condition, so it sums every unconverted order per
            ' effective date, past dates included. BlnConverted is a GROUP BY column, so a date
            ' holding both null and 0 flags yields two rows at the same X value.
            strsql = "SELECT        TOP (1000) dbo.tblOrder.EffectiveDate AS ExecutionDate, SUM(dbo.tblOrder.BillAmt) AS Value " &
                    "FROM            dbo.tblOrder INNER JOIN" &
                    " dbo.tblVchType ON dbo.tblOrder.VchTypeID = dbo.tblVchType.VchTypeID GROUP BY dbo.tblOrder.EffectiveDate, dbo.tblVchType.ParentID, dbo.tblOrder.BlnConverted" &
                    " HAVING        (dbo.tblVchType.ParentID = 14) AND (ISNULL(dbo.tblOrder.BlnConverted, 0) = 0) "
            ' ExecutionDate contains DATE, so the X axis is typed as dates.
            FillGraph(chartDisplay, strsql, "RangeColumn", "DateWise Orders", "ExecutionDate", "Value")
            Dim FooterSales As New sqlControl
            FooterSales.Open("SELECT        COUNT(dbo.tblOrder.InvNo) AS Count, SUM(dbo.tblOrder.BillAmt) AS Value " &
                    "FROM            dbo.tblOrder INNER JOIN                          " &
                    "dbo.tblVchType ON dbo.tblOrder.VchTypeID = dbo.tblVchType.VchTypeID " &
                    "WHERE        (ISNULL(dbo.tblOrder.BlnConverted, 0) = 0) AND (dbo.tblVchType.ParentID = 14) " &
                    "AND (dbo.tblOrder.EffectiveDate >= CONVERT(DATETIME, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") &
                    "', 102))")
            ' Clearing all footer pairs before writing slots 3 and 4 removes text left by a
            ' previous view.
            lblFooter4.Text = ""
            txtFooter4.Text = ""
            lblFooter3.Text = ""
            txtFooter3.Text = ""
            lblFooter2.Text = ""
            txtFooter2.Text = ""
            lblFooter1.Text = ""
            txtFooter1.Text = ""

            lblFooter4.Text = "Total Order"
            txtFooter4.Text = FooterSales("Value") & ""
            lblFooter3.Text = "Number Of Orders"
            txtFooter3.Text = FooterSales("Count")
            tbDataDisplay.SelectedIndex = 2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
