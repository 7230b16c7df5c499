''' <summary>
''' The accounts statements (every item of the Accounts menu) and the ledger and group drill-downs.
''' All are worked out from the posted vouchers: a posting is a pair of tblVoucher rows, one per
''' side, DrLID the ledger and CrLID its contra, the amount in AmountD on the debit row and in
''' AmountC on the credit row; only rows with Optional 0 count. The period is dtpfrom to dtpto, and
''' balances "as on" take every posting up to dtpto. A group's amount is the sum of its ledgers and
''' of the groups below it (ParentID), and where it goes follows the Nature of its top group.
''' </summary>
Public Class frmAccountsDisplay
    ' The statement shown: the menu name without spaces, or LEDGER / ACCOUNTGROUP for mDrillID.
    Private MStrDisplayType As String = ""
    Private mDrillID As Long
    ' Ledgers (VwLedgerBalance), account groups, and per ledger {net before dtpfrom, debits, credits}.
    Private mLedgers, mGroups As DataTable
    Private ReadOnly mBal As New Dictionary(Of Long, Double())
    ' Totals of the amount columns of the rows added since SetColumns.
    Private mTot() As Double
    Private Const Statements As String = ",DAYBOOK,CASHBOOK,TRIALBALANCE,PROFITANDLOSSACCOUNT,BALANCESHEET,RECEIPTSPAYMENTSACCOUNT,RECEIPTSPAYMENTSBANKCOLUMNAR,INCOMEANDEXPENDITUREACCOUNT,CASHFLOW,FUNDFLOW,RATIOANALYSIS,NEGATIVELEDGER,"
    ' What LedgerValue and GroupValue give: the balance as on dtpto, the period's net, the balance
    ' before dtpfrom, the period's debits, the period's credits (debit positive throughout).
    Private Const AsOnTo As Integer = 0, InPeriod As Integer = 1, BeforeFrom As Integer = 2, PeriodDr As Integer = 3, PeriodCr As Integer = 4

    Private Sub frmAccountsDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The statement list is the Accounts menu as built for this user, so it offers what the menu allows.
        If gStrAccountsMenu IsNot Nothing Then
            For Each s As String In gStrAccountsMenu
                If s <> "" AndAlso Statements.Contains("," & s.ToUpper.Replace(" ", "") & ",") Then dgvSettings.Rows(dgvSettings.Rows.Add(s)).MinimumHeight = 32
            Next
        End If
        Dim Style As New WindowStyles
        Style.changewindowColor(Me)
        tlpMain.BackColor = Me.BackColor
        dgvSettings.BackgroundColor = tlpMain.BackColor
        With dgvSettings.DefaultCellStyle
            .ForeColor = Color.Black
            .BackColor = My.Settings.MyContrastColor
            .SelectionForeColor = Color.Black
            .SelectionBackColor = Color.WhiteSmoke
        End With
        lblCaption.BackColor = Color.FromArgb(132, 180, 130)
        lblCaption.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Italic)
    End Sub

    Private Sub frmAccountsDisplay_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>Shows the statement StatementName (a menu name; case and spaces do not matter) for dtpfrom to dtpto.</summary>
    Public Sub RefreshAccountingVoucher(ByVal StatementName As String)
        MStrDisplayType = StatementName.ToUpper.Replace(" ", "")
        dgvSettings.Enabled = False : Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        Try
            LoadBalances()
            Select Case MStrDisplayType
                Case "DAYBOOK" : FillPostings("Day Book", Nothing)
                Case "CASHBOOK" : FillPostings("Cash Book", BookLedgers(17))
                Case "LEDGER" : FillPostings("Ledger : " & MasterName(False, mDrillID), New List(Of Long) From {mDrillID})
                Case "TRIALBALANCE" : FillTrialBalance()
                Case "PROFITANDLOSSACCOUNT" : FillProfitAndLoss(False)
                Case "INCOMEANDEXPENDITUREACCOUNT" : FillProfitAndLoss(True)
                Case "BALANCESHEET" : FillBalanceSheet()
                Case "RECEIPTSPAYMENTSACCOUNT", "RECEIPTSPAYMENTSBANKCOLUMNAR", "CASHFLOW" : FillCashMovements()
                Case "FUNDFLOW" : FillFundFlow()
                Case "RATIOANALYSIS" : FillRatios()
                Case "NEGATIVELEDGER" : FillNegativeLedgers()
                Case "ACCOUNTGROUP" : FillGroupSummary()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Me.Cursor = Cursors.Default : dgvSettings.Enabled = True
    End Sub

    ''' <summary>The postings of one ledger from FromDate to ToDate, with its running balance.</summary>
    Public Sub FillLedger(ByVal LedgerID As Long, ByVal FromDate As Date, ByVal ToDate As Date)
        mDrillID = LedgerID : dtpfrom.Value = FromDate : dtpto.Value = ToDate
        RefreshAccountingVoucher("LEDGER")
    End Sub

    ''' <summary>The sub-groups and ledgers of one group from FromDate to ToDate: opening, debits, credits, closing.</summary>
    Public Sub FillAccountgroup(ByVal AccountGroupID As Long, ByVal FromDate As Date, ByVal ToDate As Date)
        mDrillID = AccountGroupID : dtpfrom.Value = FromDate : dtpto.Value = ToDate
        RefreshAccountingVoucher("ACCOUNTGROUP")
    End Sub

#Region "Data"
    ''' <summary>The postings up to dtpto summed per GroupBy ("v.DrLID": per ledger; "v.DrLID, v.CrLID": per ledger and contra): Opening is debit less credit before dtpfrom, Debit and Credit the period's sums.</summary>
    Private Function Totals(ByVal GroupBy As String) As DataTable
        Dim rs As New sqlControl
        rs.AddParam("@From", dtpfrom.Value.Date) : rs.AddParam("@To", dtpto.Value.Date.AddDays(1))
        rs.Open("SELECT " & GroupBy & ", SUM(CASE WHEN v.VchDate < @From THEN v.AmountD - v.AmountC ELSE 0 END) AS Opening," &
                " SUM(CASE WHEN v.VchDate < @From THEN 0 ELSE v.AmountD END) AS Debit, SUM(CASE WHEN v.VchDate < @From THEN 0 ELSE v.AmountC END) AS Credit" &
                " FROM tblVoucher v WHERE ISNULL(v.[Optional], 0) = 0 AND v.VchDate < @To GROUP BY " & GroupBy)
        Return rs.sqlDT
    End Function

    ''' <summary>Reads the ledgers, the groups and the ledgers' sums. Ledgers outside every group (the OPENING BALANCE ledger is in group 0) go to group -1.</summary>
    Private Sub LoadBalances()
        Dim rs As New sqlControl
        rs.Open("SELECT LedgerID, LedgerName, AccountGroupID FROM VwLedgerBalance ORDER BY LedgerName")
        mLedgers = rs.sqlDT
        rs.Open("SELECT AccountGroupID, AccountGroup, ParentID, Nature FROM tblAccountGroup ORDER BY SortOrder, AccountGroup")
        mGroups = rs.sqlDT
        mGroups.Rows.Add(-1, "OPENING BALANCE", -2, "Capital")
        For Each l As DataRow In mLedgers.Rows
            If mGroups.Select("AccountGroupID = " & N(l("AccountGroupID"))).Length = 0 Then l("AccountGroupID") = -1
        Next
        mBal.Clear()
        For Each r As DataRow In Totals("v.DrLID").Rows
            mBal(CLng(N(r("DrLID")))) = {N(r("Opening")), N(r("Debit")), N(r("Credit"))}
        Next
    End Sub

    Private Shared Function N(ByVal Value As Object) As Double
        If Value Is Nothing OrElse IsDBNull(Value) Then Return 0
        Return CDbl(Value)
    End Function

    Private Function LedgerValue(ByVal LedgerID As Long, ByVal Kind As Integer) As Double
        Dim b As Double() = Nothing
        If Not mBal.TryGetValue(LedgerID, b) Then Return 0
        Select Case Kind
            Case InPeriod : Return b(1) - b(2)
            Case BeforeFrom : Return b(0)
            Case PeriodDr : Return b(1)
            Case PeriodCr : Return b(2)
            Case Else : Return b(0) + b(1) - b(2)
        End Select
    End Function

    Private Function GroupValue(ByVal GroupID As Long, ByVal Kind As Integer) As Double
        Dim v As Double = 0
        For Each l As DataRow In mLedgers.Select("AccountGroupID = " & GroupID) : v += LedgerValue(CLng(l("LedgerID")), Kind) : Next
        For Each g As DataRow In SubGroups(GroupID) : v += GroupValue(CLng(g("AccountGroupID")), Kind) : Next
        Return v
    End Function

    Private Function SubGroups(ByVal GroupID As Long) As DataRow()
        Return mGroups.Select("ParentID = " & GroupID & " AND AccountGroupID <> " & GroupID)
    End Function

    ''' <summary>The group and the groups above it, up to its top group.</summary>
    Private Function Lineage(ByVal GroupID As Long) As List(Of Long)
        Dim l As New List(Of Long)
        Dim r As DataRow() = mGroups.Select("AccountGroupID = " & GroupID)
        Do While r.Length > 0 AndAlso Not l.Contains(GroupID)
            l.Add(GroupID) : GroupID = CLng(r(0)("ParentID")) : r = mGroups.Select("AccountGroupID = " & GroupID)
        Loop
        Return l
    End Function

    ''' <summary>The top group of a ledger's group.</summary>
    Private Function TopGroup(ByVal LedgerID As Long) As Long
        Dim r As DataRow() = mLedgers.Select("LedgerID = " & LedgerID)
        Dim l As List(Of Long) = Lineage(If(r.Length = 0, -1, CLng(r(0)("AccountGroupID"))))
        Return If(l.Count = 0, -1, l.Last)
    End Function

    Private Function Nature(ByVal GroupID As Long) As String
        Dim r As DataRow() = mGroups.Select("AccountGroupID = " & GroupID)
        Return If(r.Length = 0, "", r(0)("Nature") & "").ToUpper
    End Function

    Private Function MasterName(ByVal Group As Boolean, ByVal ID As Long) As String
        Dim r As DataRow() = If(Group, mGroups.Select("AccountGroupID = " & ID), mLedgers.Select("LedgerID = " & ID))
        Return If(r.Length = 0, "", r(0)(If(Group, "AccountGroup", "LedgerName")) & "")
    End Function

    ''' <summary>Where a top group's amount goes, from its Nature: DT / CT trading debit / credit (purchase, direct expenses / sales, direct income), DP / CP profit and loss debit / credit (indirect expenses / income), BL liabilities (capital, liabilities, loans), BA assets (the rest).</summary>
    Private Shared Function KindOf(ByVal Nature As String) As String
        Dim n As String = Nature.ToUpper.Replace(" ", "")
        If n.Contains("INDIRECT") Then Return If(n.Contains("INCOME"), "CP", "DP")
        If n.Contains("PURCHASE") OrElse n.Contains("EXPENSE") Then Return "DT"
        If n.Contains("SALES") OrElse n.Contains("INCOME") Then Return "CT"
        If n.Contains("CAPITAL") OrElse n.Contains("LIABILIT") OrElse n.Contains("LOAN") Then Return "BL"
        Return "BA"
    End Function

    ''' <summary>The top groups of the given kinds, in SortOrder.</summary>
    Private Function Roots(Optional ByVal Kinds As String = "DT,CT,DP,CP,BL,BA") As List(Of Long)
        Dim l As New List(Of Long)
        For Each g As DataRow In mGroups.Rows
            If mGroups.Select("AccountGroupID = " & N(g("ParentID"))).Length = 0 AndAlso Kinds.Contains(KindOf(g("Nature") & "")) Then l.Add(CLng(g("AccountGroupID")))
        Next
        Return l
    End Function

    ''' <summary>The summed Kind value of the top groups of the given kinds.</summary>
    Private Function RootsValue(ByVal Kinds As String, ByVal Kind As Integer) As Double
        RootsValue = 0
        For Each g As Long In Roots(Kinds) : RootsValue += GroupValue(g, Kind) : Next
    End Function

    ''' <summary>The ledgers in the given groups or below them (17 cash-in-hand, 16 bank accounts).</summary>
    Private Function BookLedgers(ByVal ParamArray Groups() As Long) As List(Of Long)
        Dim l As New List(Of Long)
        For Each r As DataRow In mLedgers.Rows
            If Lineage(CLng(r("AccountGroupID"))).Intersect(Groups).Any Then l.Add(CLng(r("LedgerID")))
        Next
        Return l
    End Function

    ''' <summary>Value of the stock moved before UpTo, at the weighted average cost of each movement.</summary>
    Private Function StockValue(ByVal UpTo As Date) As Double
        Dim rs As New sqlControl
        rs.AddParam("@Date", UpTo.Date)
        rs.Open("SELECT SUM((TotalPieceQtyIn - TotalPieceQtyOut) * BaseWACrate) AS StockValue FROM MyStockHistory WHERE VchDate < @Date")
        Return If(rs.eof, 0, N(rs("StockValue")))
    End Function
#End Region

#Region "Grid"
    Private Function PeriodText() As String
        Return "from " & Format(dtpfrom.Value, "dd/MMM/yyyy") & " to " & Format(dtpto.Value, "dd/MMM/yyyy")
    End Function

    Private Shared Function DrCr(ByVal Value As Double) As String
        Return Format(Math.Abs(Value), DCSApp.GBizAmt) & If(Value < 0, " Cr", " Dr")
    End Function

    ''' <summary>Nothing for a zero amount, so that its cell stays empty.</summary>
    Private Shared Function Amt(ByVal Value As Double) As Object
        Return If(Math.Round(Value, 4) = 0, Nothing, CObj(Value))
    End Function

    ''' <summary>Clears dgvDetails and gives it the columns Cols ("Name" or "Name:Header"), those from index Amounts on right-aligned, and the hidden DrillDownID, DrillDownType and Nature columns the double-click reads.</summary>
    Private Sub SetColumns(ByVal Caption As String, ByVal Amounts As Integer, ByVal ParamArray Cols() As String)
        dgvDetails.Rows.Clear() : dgvDetails.Columns.Clear()
        mTot = New Double(Cols.Length - 1) {}
        lblCaption.Text = Caption
        For i As Integer = 0 To Cols.Length - 1
            Dim p() As String = Cols(i).Split(":"c)
            Dim c As DataGridViewColumn = dgvDetails.Columns(dgvDetails.Columns.Add(p(0), p(p.Length - 1)))
            c.SortMode = DataGridViewColumnSortMode.NotSortable
            If p(0) = "Particulars" OrElse p(0) = "Narration" Then c.FillWeight = 250
            If i >= Amounts Then
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                c.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        For Each h As String In {"DrillDownID", "DrillDownType", "Nature"}
            dgvDetails.Columns(dgvDetails.Columns.Add(h, h)).Visible = False
        Next
        Dim Style As New WindowStyles
        Style.GridDefaultsStyleAccounts(dgvDetails)
    End Sub

    ''' <summary>Adds a row: Values fill the columns in order, numbers in the amount format and added to their column's total; Nothing leaves a cell empty. Nature (LEDGER, ACCOUNTGROUP or Opentrans for a voucher), ID and VchTypeID are what a double-click opens. Style 1 italic, 2 bold, 3 heading.</summary>
    Private Sub AddLine(ByVal Values() As Object, Optional ByVal Nature As String = "", Optional ByVal ID As Long = 0, Optional ByVal VchTypeID As Long = 0, Optional ByVal Style As Integer = 0, Optional ByVal Total As Boolean = True)
        Dim r As Integer = dgvDetails.Rows.Add()
        For i As Integer = 0 To Values.Length - 1
            If TypeOf Values(i) Is Double Then
                dgvDetails(i, r).Value = Format(Values(i), DCSApp.GBizAmt)
                If Total Then mTot(i) += CDbl(Values(i))
            ElseIf Values(i) IsNot Nothing AndAlso Not IsDBNull(Values(i)) Then
                dgvDetails(i, r).Value = Values(i).ToString
            End If
        Next
        dgvDetails("Nature", r).Value = Nature : dgvDetails("DrillDownID", r).Value = ID : dgvDetails("DrillDownType", r).Value = VchTypeID
        With dgvDetails.Rows(r).DefaultCellStyle
            Select Case Style
                Case 1 : .Font = New Font(My.Settings.FontName, 9, FontStyle.Italic)
                Case 2 : .Font = New Font(My.Settings.FontName, 10, FontStyle.Bold) : .BackColor = Color.FromArgb(255, 229, 154)
                Case 3 : .Font = New Font(My.Settings.FontName, 10, FontStyle.Bold) : .BackColor = Color.FromArgb(156, 194, 232)
            End Select
        End With
    End Sub

    ''' <summary>The Total row of the columns Cols.</summary>
    Private Sub AddTotal(ByVal ParamArray Cols() As Integer)
        Dim v(mTot.Length - 1) As Object
        v(0) = "Total"
        For Each c As Integer In Cols : v(c) = mTot(c) : Next
        AddLine(v, , , , 3, False)
    End Sub

    ''' <summary>Columns of a two-sided statement: Particulars, the sub columns (shown with Detailed) and the debit and credit sides.</summary>
    Private Sub SideColumns(ByVal Caption As String, ByVal DebitHeader As String, ByVal CreditHeader As String)
        SetColumns(Caption, 1, "Particulars", "DebitSub:", "CreditSub:", "Debit:" & DebitHeader, "Credit:" & CreditHeader)
        dgvDetails.Columns("DebitSub").Visible = chkDetailed.Checked : dgvDetails.Columns("CreditSub").Visible = chkDetailed.Checked
    End Sub

    ''' <summary>A row of a two-sided statement (Particulars, DebitSub, CreditSub, Debit, Credit) with Amount in column Col.</summary>
    Private Sub SideLine(ByVal Text As String, ByVal Col As Integer, ByVal Amount As Double, Optional ByVal Nature As String = "", Optional ByVal ID As Long = 0, Optional ByVal Style As Integer = 0)
        Dim v(4) As Object
        v(0) = Text : v(Col) = Amount
        AddLine(v, Nature, ID, 0, Style)
    End Sub

    ''' <summary>Writes a group's Kind value times Sign in main column Col (3 debit, 4 credit; 0 the side of its balance) and, when Detailed is on, its sub-groups and ledgers indented below with their amounts in the sub columns. Zero amounts are left out; with Detailed, a group of 0 writes no line and its sub-groups and ledgers take its place.</summary>
    Private Sub AddGroup(ByVal GroupID As Long, ByVal Kind As Integer, ByVal Col As Integer, ByVal Sign As Integer, Optional ByVal Depth As Integer = 0)
        Dim v As Double = Math.Round(GroupValue(GroupID, Kind), 2)
        If v = 0 AndAlso Not chkDetailed.Checked Then Exit Sub
        If v = 0 Then Depth -= 1 Else SideLine(Space(Depth * 4) & MasterName(True, GroupID), SideOf(Col, v, Depth), If(Col = 0, Math.Abs(v), Sign * v), "ACCOUNTGROUP", GroupID, If(Depth = 0, 2, 1))
        If Not chkDetailed.Checked Then Exit Sub
        For Each g As DataRow In SubGroups(GroupID) : AddGroup(CLng(g("AccountGroupID")), Kind, Col, Sign, Depth + 1) : Next
        For Each l As DataRow In mLedgers.Select("AccountGroupID = " & GroupID)
            v = Math.Round(LedgerValue(CLng(l("LedgerID")), Kind), 2)
            If v <> 0 Then SideLine(Space(Depth * 4 + 4) & "○ " & l("LedgerName"), SideOf(Col, v, Depth + 1), If(Col = 0, Math.Abs(v), Sign * v), "LEDGER", CLng(l("LedgerID")))
        Next
    End Sub

    Private Shared Function SideOf(ByVal Col As Integer, ByVal Value As Double, ByVal Depth As Integer) As Integer
        If Col = 0 Then Col = If(Value > 0, 3, 4)
        Return If(Depth > 0, Col - 2, Col)
    End Function
#End Region

#Region "Statements"
    ''' <summary>Day Book: every posting row of the period. For Ledgers (cash book, ledger): their rows against the contra ledger, with the running balance from their opening.</summary>
    Private Sub FillPostings(ByVal Caption As String, ByVal Ledgers As List(Of Long))
        Dim book As Boolean = Ledgers IsNot Nothing
        Dim rs As New sqlControl
        Dim filter As String = "", bal As Double = 0
        SetColumns(Caption & " " & PeriodText(), 5, "Date", "Particulars", "Vchtype", "VchNo", "Narration", "Debit", "Credit", "Balance")
        dgvDetails.Columns("Balance").Visible = book
        If book Then
            If Ledgers.Count = 0 Then Ledgers.Add(-1)
            For i As Integer = 0 To Ledgers.Count - 1
                rs.AddParam("@L" & i, Ledgers(i)) : filter &= If(i = 0, " AND v.DrLID IN (@L0", ", @L" & i)
                bal += LedgerValue(Ledgers(i), BeforeFrom)
            Next
            filter &= ")"
            AddLine(New Object() {Format(dtpfrom.Value, "dd/MMM/yyyy"), "Opening Balance", Nothing, Nothing, Nothing, Nothing, Nothing, DrCr(bal)}, , , , 2)
        End If
        rs.AddParam("@From", dtpfrom.Value.Date) : rs.AddParam("@To", dtpto.Value.Date.AddDays(1))
        rs.Open("SELECT v.VchDate, v.VchTypeID, v.RefID, v.VchNo, t.VchType, l.LAliasName AS Ledger, c.LAliasName AS Contra, v.AmountD, v.AmountC," &
                " ISNULL(NULLIF(v.Mynarration, ''), v.UserNarration) AS Narration FROM tblVoucher v LEFT JOIN tblLedger l ON l.LID = v.DrLID" &
                " LEFT JOIN tblLedger c ON c.LID = v.CrLID LEFT JOIN tblVchType t ON t.VchTypeID = v.VchTypeID" &
                " WHERE ISNULL(v.[Optional], 0) = 0 AND v.VchDate >= @From AND v.VchDate < @To" & filter & " ORDER BY v.VchDate, v.MainID")
        Do While Not rs.eof
            bal += N(rs("AmountD")) - N(rs("AmountC"))
            AddLine(New Object() {Format(rs("VchDate"), "dd/MMM/yyyy"), rs(If(book, "Contra", "Ledger")), rs("VchType"), rs("VchNo"), rs("Narration"),
                                  Amt(N(rs("AmountD"))), Amt(N(rs("AmountC"))), If(book, DrCr(bal), Nothing)}, "Opentrans", CLng(N(rs("RefID"))), CLng(N(rs("VchTypeID"))))
            rs.MoveNext()
        Loop
        AddTotal(5, 6)
        If book Then AddLine(New Object() {Format(dtpto.Value, "dd/MMM/yyyy"), "Closing Balance", Nothing, Nothing, Nothing, Nothing, Nothing, DrCr(bal)}, , , , 2)
    End Sub

    ''' <summary>Trial balance as on dtpto: the top groups on the side of their balance (with Detailed, their groups and ledgers).</summary>
    Private Sub FillTrialBalance()
        SideColumns("Trial Balance as on " & Format(dtpto.Value, "dd/MMM/yyyy"), "Debit", "Credit")
        For Each g As Long In Roots() : AddGroup(g, AsOnTo, 0, 1) : Next
        AddTotal(3, 4)
    End Sub

    ''' <summary>Trading and profit and loss account of the period, stock valued at its average cost; with IE the income and expenditure account (the profit and loss groups, no stock).</summary>
    Private Sub FillProfitAndLoss(ByVal IE As Boolean)
        SideColumns(If(IE, "Income and Expenditure Account ", "Profit and Loss Account ") & PeriodText(), If(IE, "Expenditure", "Expenses"), "Income")
        If Not IE Then
            AddLine(New Object() {"TRADING ACCOUNT"}, , , , 3, False)
            SideLine("Opening Stock", 3, StockValue(dtpfrom.Value), , , 2)
            For Each g As Long In Roots("DT") : AddGroup(g, InPeriod, 3, 1) : Next
            For Each g As Long In Roots("CT") : AddGroup(g, InPeriod, 4, -1) : Next
            SideLine("Closing Stock", 4, StockValue(dtpto.Value.AddDays(1)), , , 2)
            Dim gp As Double = mTot(4) - mTot(3)
            SideLine(If(gp >= 0, "Gross Profit c/d", "Gross Loss c/d"), If(gp >= 0, 3, 4), Math.Abs(gp), , , 2)
            AddTotal(3, 4)
            mTot = New Double(4) {}
            AddLine(New Object() {"PROFIT AND LOSS ACCOUNT"}, , , , 3, False)
            SideLine(If(gp >= 0, "Gross Profit b/d", "Gross Loss b/d"), If(gp >= 0, 4, 3), Math.Abs(gp), , , 2)
        End If
        For Each g As Long In Roots(If(IE, "DT,DP", "DP")) : AddGroup(g, InPeriod, 3, 1) : Next
        For Each g As Long In Roots(If(IE, "CT,CP", "CP")) : AddGroup(g, InPeriod, 4, -1) : Next
        Dim np As Double = mTot(4) - mTot(3)
        SideLine(If(IE, If(np >= 0, "Excess of Income over Expenditure", "Excess of Expenditure over Income"), If(np >= 0, "Net Profit", "Net Loss")), If(np >= 0, 3, 4), Math.Abs(np), , , 2)
        AddTotal(3, 4)
    End Sub

    ''' <summary>Net profit of the period as the profit and loss account works it out.</summary>
    Private Function NetProfit() As Double
        Return -RootsValue("DT,CT,DP,CP", InPeriod) - StockValue(dtpfrom.Value) + StockValue(dtpto.Value.AddDays(1))
    End Function

    ''' <summary>Balance sheet as on dtpto. The profit and loss line is the period's net profit plus what the profit and loss groups left before dtpfrom with the stock then held, so both sides agree with the ledgers.</summary>
    Private Sub FillBalanceSheet()
        SideColumns("Balance Sheet as on " & Format(dtpto.Value, "dd/MMM/yyyy"), "Assets", "Liabilities")
        Dim cur As Double = NetProfit(), prev As Double = -RootsValue("DT,CT,DP,CP", BeforeFrom) + StockValue(dtpfrom.Value)
        For Each g As Long In Roots("BL") : AddGroup(g, AsOnTo, 4, -1) : Next
        SideLine("Profit & Loss A/c", 4, cur + prev, , , 2)
        If chkDetailed.Checked Then SideLine("    Opening Balance", 2, prev) : SideLine("    Current Period", 2, cur)
        For Each g As Long In Roots("BA") : AddGroup(g, AsOnTo, 3, 1) : Next
        SideLine("Closing Stock", 3, StockValue(dtpto.Value.AddDays(1)), , , 2)
        AddTotal(3, 4)
    End Sub

    ''' <summary>Receipts and payments of the cash and bank ledgers in the period by contra ledger (transfers among them left out), the same with a column per cash or bank ledger (payments negative), or the cash flow: by the contra's top group under operating, investing and financing activities.</summary>
    Private Sub FillCashMovements()
        Dim books As List(Of Long) = BookLedgers(16, 17)
        books.RemoveAll(Function(b) Not mBal.ContainsKey(b))
        Dim columnar As Boolean = (MStrDisplayType = "RECEIPTSPAYMENTSBANKCOLUMNAR"), flow As Boolean = (MStrDisplayType = "CASHFLOW")
        Dim nb As Integer = If(columnar, Math.Max(books.Count, 1), 1)
        ' key (contra ledger; the contra's top group for the cash flow) -> receipts, then payments, per column
        Dim sums As New Dictionary(Of Long, Double())
        For Each r As DataRow In Totals("v.DrLID, v.CrLID").Rows
            Dim b As Integer = books.IndexOf(CLng(N(r("DrLID")))), c As Long = CLng(N(r("CrLID")))
            If b < 0 OrElse (books.Contains(c) AndAlso Not columnar) Then Continue For
            Dim key As Long = If(flow, TopGroup(c), c)
            If Not sums.ContainsKey(key) Then sums(key) = New Double(2 * nb - 1) {}
            If Not columnar Then b = 0
            sums(key)(b) += N(r("Debit")) : sums(key)(nb + b) += N(r("Credit"))
        Next
        Dim op(nb - 1), cl(nb - 1) As Double
        For i As Integer = 0 To books.Count - 1
            op(If(columnar, i, 0)) += LedgerValue(books(i), BeforeFrom) : cl(If(columnar, i, 0)) += LedgerValue(books(i), AsOnTo)
        Next
        Dim cols As New List(Of String) From {"Particulars"}
        If columnar Then
            For Each b As Long In books : cols.Add("B" & b & ":" & MasterName(False, b)) : Next
            cols.Add("Total")
        Else
            cols.AddRange(If(flow, {"Debit:Inflow", "Credit:Outflow"}, {"Debit:Receipts", "Credit:Payments"}))
        End If
        SetColumns(If(flow, "Cash Flow ", If(columnar, "Receipts and Payments (Cash and Bank Columnar) ", "Receipts and Payments Account ")) & PeriodText(), 1, cols.ToArray)
        BookRow("Opening Balance", op, 1, columnar, 2)
        If flow Then
            For Each act As String In {"Operating Activities", "Investing Activities", "Financing Activities"}
                AddLine(New Object() {act}, , , , 3, False)
                For Each g As Long In Roots()
                    If sums.ContainsKey(g) AndAlso Activity(g) = act AndAlso sums(g).Any(Function(x) Math.Round(x, 2) <> 0) Then AddLine(New Object() {"    " & MasterName(True, g), Amt(sums(g)(0)), Amt(sums(g)(1))}, "ACCOUNTGROUP", g)
                Next
            Next
        Else
            For p As Integer = 0 To 1
                AddLine(New Object() {If(p = 0, "RECEIPTS", "PAYMENTS")}, , , , 3, False)
                For Each k As Long In sums.Keys.OrderBy(Function(x) MasterName(False, x))
                    Dim v(nb - 1) As Double
                    Array.Copy(sums(k), p * nb, v, 0, nb)
                    If v.Any(Function(x) Math.Round(x, 2) <> 0) Then BookRow("    " & MasterName(False, k), If(columnar AndAlso p = 1, v.Select(Function(x) -x).ToArray, v), p + 1, columnar, 0, "LEDGER", k)
                Next
            Next
        End If
        BookRow("Closing Balance", cl, 2, columnar, 2)
        If Not columnar Then AddTotal(1, 2)
    End Sub

    ''' <summary>A row of the cash statements: Values(0) in column Col, or with Columnar one value per cash or bank column and their sum last.</summary>
    Private Sub BookRow(ByVal Text As String, ByVal Values() As Double, ByVal Col As Integer, ByVal Columnar As Boolean, ByVal Style As Integer, Optional ByVal Nature As String = "", Optional ByVal ID As Long = 0)
        Dim v(mTot.Length - 1) As Object
        v(0) = Text
        If Columnar Then
            For i As Integer = 0 To Values.Length - 1 : v(i + 1) = Amt(Values(i)) : Next
            v(mTot.Length - 1) = Values.Sum
        Else
            v(Col) = Values(0)
        End If
        AddLine(v, Nature, ID, 0, Style)
    End Sub

    Private Function Activity(ByVal GroupID As Long) As String
        Dim n As String = Nature(GroupID)
        If Not KindOf(n).StartsWith("B") OrElse n.Contains("CURRENT") Then Return "Operating Activities"
        If n.Contains("FIXED") OrElse n.Contains("INVEST") Then Return "Investing Activities"
        Return "Financing Activities"
    End Function

    ''' <summary>Fund flow of the period: the change of each balance sheet top group from dtpfrom to dtpto as a source (credit change) or an application (debit change); the current groups with the stock as the change in working capital; the net profit as funds from operations.</summary>
    Private Sub FillFundFlow()
        SetColumns("Fund Flow Statement " & PeriodText(), 1, "Particulars", "Opening", "Closing", "Credit:Sources", "Debit:Applications")
        Dim wo As Double = StockValue(dtpfrom.Value), wc As Double = StockValue(dtpto.Value.AddDays(1))
        FlowLine("Funds from Operations (Net Profit)", Nothing, Nothing, -NetProfit())
        For Each g As Long In Roots("BL,BA")
            Dim o As Double = GroupValue(g, BeforeFrom), c As Double = GroupValue(g, AsOnTo)
            If Math.Round(o, 2) = 0 AndAlso Math.Round(c, 2) = 0 Then Continue For
            If Nature(g).Contains("CURRENT") Then
                wo += o : wc += c
            Else
                FlowLine(MasterName(True, g), DrCr(o), DrCr(c), c - o, "ACCOUNTGROUP", g)
            End If
        Next
        FlowLine("Working Capital (current assets with stock, less current liabilities)", DrCr(wo), DrCr(wc), wc - wo)
        AddTotal(3, 4)
    End Sub

    Private Sub FlowLine(ByVal Text As String, ByVal OpenText As String, ByVal CloseText As String, ByVal Change As Double, Optional ByVal Nature As String = "", Optional ByVal ID As Long = 0)
        AddLine(New Object() {Text, OpenText, CloseText, Amt(Math.Max(-Change, 0)), Amt(Math.Max(Change, 0))}, Nature, ID)
    End Sub

    ''' <summary>Key figures as on dtpto (profits for the period) and the ratios between them.</summary>
    Private Sub FillRatios()
        SetColumns("Ratio Analysis " & PeriodText(), 1, "Particulars", "Value")
        Dim stock As Double = StockValue(dtpto.Value.AddDays(1)), ca As Double = stock, cli As Double = 0, capital As Double = 0
        For Each g As Long In Roots("BL,BA")
            Dim v As Double = GroupValue(g, AsOnTo)
            If Nature(g).Contains("CURRENT") Then If KindOf(Nature(g)) = "BA" Then ca += v Else cli -= v
            If Nature(g).Contains("CAPITAL") Then capital -= v
        Next
        Dim sales As Double = -RootsValue("CT", InPeriod), purchases As Double = RootsValue("DT", InPeriod)
        Dim gp As Double = sales - purchases - StockValue(dtpfrom.Value) + stock, np As Double = NetProfit()
        Dim debtors As Double = GroupValue(10, AsOnTo), creditors As Double = -GroupValue(11, AsOnTo)
        Dim days As Integer = (dtpto.Value.Date - dtpfrom.Value.Date).Days + 1
        Dim names() As String = {"Current Assets (with closing stock)", "Current Liabilities", "Closing Stock", "Sundry Debtors", "Sundry Creditors", "Capital",
            "Sales", "Purchases and Direct Expenses", "Gross Profit", "Net Profit", "Working Capital", "Current Ratio", "Quick Ratio", "Gross Profit %",
            "Net Profit %", "Return on Capital %", "Debtors Collection Period", "Creditors Payment Period"}
        Dim values() As Object = {ca, cli, stock, debtors, creditors, capital, sales, purchases, gp, np, ca - cli, Ratio(ca, cli, " : 1"), Ratio(ca - stock, cli, " : 1"),
            Ratio(gp * 100, sales, " %"), Ratio(np * 100, sales, " %"), Ratio(np * 100, capital, " %"), Ratio(debtors * days, sales, " days"), Ratio(creditors * days, purchases, " days")}
        For i As Integer = 0 To names.Length - 1 : AddLine(New Object() {names(i), values(i)}, , , , If(TypeOf values(i) Is String, 2, 0), False) : Next
    End Sub

    Private Shared Function Ratio(ByVal A As Double, ByVal B As Double, ByVal Unit As String) As String
        Return If(Math.Round(B, 2) = 0, "-", Format(A / B, "0.00") & Unit)
    End Function

    ''' <summary>Ledgers whose balance as on dtpto is against the nature of their group: a debit balance in a credit group (capital, liabilities, sales, income) or a credit balance in any other.</summary>
    Private Sub FillNegativeLedgers()
        SetColumns("Negative Ledgers as on " & Format(dtpto.Value, "dd/MMM/yyyy"), 2, "Particulars", "Group", "Balance")
        For Each l As DataRow In mLedgers.Rows
            Dim id As Long = CLng(l("LedgerID")), v As Double = Math.Round(LedgerValue(id, AsOnTo), 2)
            Dim credit As Boolean = "CT,CP,BL".Contains(KindOf(Nature(TopGroup(id))))
            If (credit AndAlso v > 0) OrElse (Not credit AndAlso v < 0) Then AddLine(New Object() {l("LedgerName"), MasterName(True, CLng(l("AccountGroupID"))), DrCr(v)}, "LEDGER", id)
        Next
    End Sub

    ''' <summary>The sub-groups and ledgers of group mDrillID: opening, the period's debits and credits, closing.</summary>
    Private Sub FillGroupSummary()
        SetColumns("Group : " & MasterName(True, mDrillID) & " " & PeriodText(), 1, "Particulars", "Opening", "Debit", "Credit", "Closing")
        For Each g As DataRow In SubGroups(mDrillID)
            Dim id As Long = CLng(g("AccountGroupID"))
            SummaryLine(g("AccountGroup") & "", GroupValue(id, BeforeFrom), GroupValue(id, PeriodDr), GroupValue(id, PeriodCr), "ACCOUNTGROUP", id, 2)
        Next
        For Each l As DataRow In mLedgers.Select("AccountGroupID = " & mDrillID)
            Dim id As Long = CLng(l("LedgerID"))
            SummaryLine("○ " & l("LedgerName"), LedgerValue(id, BeforeFrom), LedgerValue(id, PeriodDr), LedgerValue(id, PeriodCr), "LEDGER", id, 0)
        Next
        Dim o As Double = GroupValue(mDrillID, BeforeFrom)
        AddLine(New Object() {"Total", DrCr(o), mTot(2), mTot(3), DrCr(o + mTot(2) - mTot(3))}, , , , 3, False)
    End Sub

    Private Sub SummaryLine(ByVal Text As String, ByVal O As Double, ByVal D As Double, ByVal C As Double, ByVal Nature As String, ByVal ID As Long, ByVal Style As Integer)
        If Math.Round(O, 2) <> 0 OrElse Math.Round(D, 2) <> 0 OrElse Math.Round(C, 2) <> 0 Then AddLine(New Object() {Text, DrCr(O), D, C, DrCr(O + D - C)}, Nature, ID, 0, Style)
    End Sub
#End Region

    Private Sub dgvSettings_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellClick
        If e.RowIndex >= 0 Then RefreshAccountingVoucher(dgvSettings(0, e.RowIndex).Value & "")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click, chkDetailed.CheckedChanged
        If MStrDisplayType <> "" Then RefreshAccountingVoucher(MStrDisplayType)
    End Sub

    ''' <summary>Opens what the row stands for: a voucher, or a ledger or group in a new window for the same dates.</summary>
    Private Sub dgvDetails_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetails.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Long = CLng(Val(dgvDetails("DrillDownID", e.RowIndex).Value & ""))
        Select Case (dgvDetails("Nature", e.RowIndex).Value & "").ToUpper
            Case "OPENTRANS"
                mdlMain.LoadForm("", True, id, False, CLng(Val(dgvDetails("DrillDownType", e.RowIndex).Value & "")), 0, False, False, Nothing, False, Nothing, "")
            Case "LEDGER", "ACCOUNTGROUP"
                Dim mfrm As New frmAccountsDisplay
                mfrm.MdiParent = My.Forms.frmMDIParent
                mdlMain.DockChildForm(mfrm, "full")
                mfrm.Show()
                mfrm.Focus()
                If (dgvDetails("Nature", e.RowIndex).Value & "").ToUpper = "LEDGER" Then
                    mfrm.FillLedger(id, dtpfrom.Value, dtpto.Value)
                Else
                    mfrm.FillAccountgroup(id, dtpfrom.Value, dtpto.Value)
                End If
        End Select
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor
        exportGridToCSV(dgvDetails, DCSApp.CompanyName, lblCaption.Text, "")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        PrintGrid(dgvDetails, lblCaption.Text)
    End Sub

    ''' <summary>Print preview of a grid as the report windows print theirs: company name and heading on the first page, then the header row and the rows page by page, the visible columns scaled to the page width.</summary>
    Friend Shared Sub PrintGrid(ByVal Grid As DataGridView, ByVal Heading As String)
        Dim mRow As Integer = 0
        Try
            Using doc As New PrintDocument, pd As New PrintPreviewDialog
                doc.DefaultPageSettings.Landscape = (MsgBox("Do you want to change printer orientation to land scape", MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                AddHandler doc.BeginPrint, Sub(s As Object, e As PrintEventArgs) mRow = 0
                AddHandler doc.PrintPage,
                    Sub(s As Object, e As PrintPageEventArgs)
                        ' A printer page under Mono places text in points: the page is drawn in points, scaled from its 1/100 inch.
                        If TypeOf doc.PrintController Is StandardPrintController AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
                        Dim top As Single = e.MarginBounds.Top
                        Dim cols As List(Of DataGridViewColumn) = Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
                        Dim scale As Single = CSng(e.MarginBounds.Width / Math.Max(1, cols.Sum(Function(c) c.Width)))
                        Dim h As Single = Grid.Font.GetHeight(e.Graphics) + 6
                        Dim drawRow = Sub(Texts As List(Of String), Header As Boolean)
                                          Dim x As Single = e.MarginBounds.Left
                                          For i As Integer = 0 To cols.Count - 1
                                              Dim r As New RectangleF(x, top, cols(i).Width * scale, h)
                                              If Header Then e.Graphics.FillRectangle(Brushes.LightGray, r)
                                              e.Graphics.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                                              Dim sf As New StringFormat With {.FormatFlags = StringFormatFlags.NoClip, .Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center,
                                                  .Alignment = If(cols(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight, StringAlignment.Far, StringAlignment.Near)}
                                              e.Graphics.DrawString(Texts(i), Grid.Font, Brushes.Black, r, sf)
                                              x += r.Width
                                          Next
                                          top += h
                                      End Sub
                        If mRow = 0 Then
                            Dim center As New StringFormat With {.FormatFlags = StringFormatFlags.NoClip, .Alignment = StringAlignment.Center}
                            e.Graphics.DrawString(DCSApp.CompanyName, New Font("Times New Roman", 16, FontStyle.Bold), Brushes.Black, New RectangleF(e.MarginBounds.Left, top, e.MarginBounds.Width, 30), center)
                            e.Graphics.DrawString(Heading, New Font("Times New Roman", 10, FontStyle.Italic), Brushes.Black, New RectangleF(e.MarginBounds.Left, top + 30, e.MarginBounds.Width, 20), center)
                            top += 55
                        End If
                        drawRow(cols.Select(Function(c) c.HeaderText).ToList, True)
                        Do While mRow < Grid.Rows.Count
                            If top + h > e.MarginBounds.Bottom Then e.HasMorePages = True : Exit Sub
                            Dim row As DataGridViewRow = Grid.Rows(mRow)
                            drawRow(cols.Select(Function(c) Convert.ToString(row.Cells(c.Index).FormattedValue)).ToList, False)
                            mRow += 1
                        Loop
                    End Sub
                pd.Document = doc
                pd.WindowState = FormWindowState.Maximized
                JoinPreviewPrint(pd)
                pd.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Mono's print preview window leaves its Print button without effect: here it prints the previewed document.</summary>
    Friend Shared Sub JoinPreviewPrint(ByVal pd As PrintPreviewDialog)
        For Each t In pd.Controls.OfType(Of ToolBar)()
            AddHandler t.ButtonClick, Sub(s As Object, a As ToolBarButtonClickEventArgs)
                                          If a.Button IsNot t.Buttons(0) Then Return
                                          Dim was = pd.Document.PrintController
                                          pd.Document.PrintController = New StandardPrintController
                                          pd.Document.Print()
                                          pd.Document.PrintController = was
                                      End Sub
        Next
    End Sub
End Class
