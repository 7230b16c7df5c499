''' <summary>
''' Drives the accounting windows as a user would and checks what they store and show, all against
''' one shared database that other tests also post to. SaveVoucher runs a voucher window, then finds
''' the saved row through a unique narration. Posted, Statement, Figure and TbLedger read the
''' results back, from tblVoucher or from the grids of the statement windows. The counter tests
''' share one cashier made by Cashier and answer the program's dialogs through UI.OnDialog. For that
''' reason the checks compare differences, totals that must balance or rows made by the test itself,
''' and not absolute balances.
''' </summary>
Public Class AccountsTests
    Implements IDisposable

    ' A test's dialog handler ends with the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance for each test and disposes it after that test, so any handler
        ' set by a counter test is cleared before the next test runs.
        UI.OnDialog = Nothing
    End Sub
    ''' <summary>
    ''' Ledger ids for the cash and bank accounts. They are picked in the voucher windows and
    ''' matched against DrLID when postings are summed.
    ''' </summary>
    Private Const Cash As Integer = 3, Bank As Integer = 4

    ''' <summary>Opens an account voucher window as the menu does (or reopens the voucher edit), enters one ledger line (search, pick, amount, fill) and saves it; returns the saved InvId (0 when nothing was saved).</summary>
    Friend Shared Function SaveVoucher(vchTypeID As Integer, account As Integer, ledger As String, amount As Double, Optional fill As Action(Of frmReceiptGST) = Nothing, Optional edit As Long = 0) As Long
        Dim narration = "T" & Guid.NewGuid.ToString("N").Substring(0, 12)
        UI.Run(Sub()
                   ' With edit 0 this opens a new voucher of the given type. With a positive edit
                   ' it reopens that InvId for editing, and the entered line is then added to the
                   ' lines it already has.
                   LoadForm("", edit > 0, edit, False, vchTypeID, vchTypeID)
                   ' Last takes the child window that was opened most recently, which is the one
                   ' just loaded.
                   Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmReceiptGST).Last
                   f.cmbLedger.SelectItem(account)
                   f.txtNarration.Text = narration
                   If ledger <> "" Then
                       f.txtSearch.Text = ledger
                       ' The handler is called directly with Enter, which picks the ledger
                       ' matching the typed search text before an amount is entered and filled
                       ' into the grid.
                       f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Enter))
                       f.txtAmount.Text = amount.ToString
                       f.btnFill.PerformClick()
                   End If
                   ' fill runs after the default line, so it can add more lines or set cheque and
                   ' party fields. When ledger is empty, fill is the only source of lines.
                   fill?.Invoke(f)
                   f.btnSave.PerformClick()
                   ' Closing the window leaves no stale child behind for the next Last lookup.
                   f.Close()
               End Sub)
        ' If(…, 0) turns a Nothing result into 0. That happens when no voucher carries the
        ' narration, so a refused save returns 0.
        Return CLng(If(Session.Scalar("select InvId from tblAccVoucher where UserNarration='" & narration & "'"), 0))
    End Function

    ''' <summary>The posted amount of ledger lid in the voucher (debit positive), counting only postings with the given Optional flag.</summary>
    Private Shared Function Posted(invId As Long, vchTypeID As Integer, lid As Integer, Optional optionalFlag As Integer = 0) As Double
        ' Sums debit minus credit over the voucher's rows for that ledger. For example, a receipt
        ' of 500 gives +500 on the cash ledger and −500 on the credited ledger. isnull makes a
        ' missing Optional flag count as 0.
        Return CDbl(Session.Scalar("select isnull(sum(AmountD - AmountC), 0) from tblVoucher where RefID=" & invId & " and VchTypeID=" & vchTypeID & " and DrLID=" & lid & " and isnull(Optional, 0)=" & optionalFlag))
    End Function

    <Fact>
    Public Sub Receipt_Debits_Cash_And_Credits_The_Ledger()
        Session.Login()
        ' Voucher type 7 is a receipt: the cash account is debited and the ledger found by name is
        ' credited.
        Dim id = SaveVoucher(7, Cash, "CashDiscount Received", 500)
        ' If the save fails, the messages the program showed become the failure text.
        Assert.True(id > 0, UI.TakeMessages())
        Assert.Equal(500.0, Posted(id, 7, Cash))
        ' In this receipt, the ledger picked as "CashDiscount Received" is expected to post to LID
        ' 39.
        Assert.Equal(-500.0, Posted(id, 7, 39))
        ' BillAmt holds the voucher total, here the single line's 500.
        Assert.Equal(500.0, CDbl(Session.Scalar("select BillAmt from tblAccVoucher where InvId=" & id)))
    End Sub

    <Fact>
    Public Sub Payment_Journal_And_Contra_Post_Both_Sides()
        Session.Login()
        ' Type 8 is a payment, so its signs are the reverse of a receipt: cash is −200 and the
        ' expense ledger (LID 44) is +200.
        Dim pay = SaveVoucher(8, Cash, "Agent Commission", 200)
        Assert.Equal(-200.0, Posted(pay, 8, Cash))
        Assert.Equal(200.0, Posted(pay, 8, 44))
        ' Contra: cash paid into the bank.
        Dim contra = SaveVoucher(10, Bank, "CASH", 300)
        Assert.Equal(300.0, Posted(contra, 10, Bank))
        Assert.Equal(-300.0, Posted(contra, 10, Cash))
        ' A journal posts both sides to ledgers and not to cash.
        Dim journal = SaveVoucher(9, Bank, "CashDiscount Paid", 50)
        ' Its rows must net to 0 over the voucher, while the debit side alone carries the 50.
        Assert.Equal(0.0, CDbl(Session.Scalar("select sum(AmountD - AmountC) from tblVoucher where RefID=" & journal & " and VchTypeID=9")))
        Assert.Equal(50.0, CDbl(Session.Scalar("select sum(AmountD) from tblVoucher where RefID=" & journal & " and VchTypeID=9")))
        ' The whole run of three vouchers must not have shown any message.
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub A_Voucher_Without_Ledger_Lines_Is_Not_Saved()
        Session.Login()
        ' The row count is taken before the save because other tests add vouchers too. Only an
        ' unchanged count proves that nothing was inserted.
        Dim before = CInt(Session.Scalar("select count(*) from tblAccVoucher"))
        ' With an empty ledger and no fill action, no line is entered, so the save must be refused
        ' and SaveVoucher returns 0.
        Assert.Equal(0L, SaveVoucher(7, Cash, "", 0))
        Assert.Equal(before, CInt(Session.Scalar("select count(*) from tblAccVoucher")))
    End Sub

    <Fact>
    Public Sub Receipt_Without_Tax_Keeps_Its_Amount_And_Stores_Its_Party()
        Session.Login()
        ' Tax mode NONE, a party picked by name and a line of 100 to a 5% ledger.
        Dim id = SaveVoucher(7, Cash, "", 0, Sub(f)
                                                 f.cmbTaxMode.SelectItem(3)
                                                 f.txtpartySearch.Text = "<GENERAL CUSTOMER>"
                                                 ' Enter in the party search picks the matching
                                                 ' party, which is later stored in the Party column.
                                                 f.txtpartySearch_KeyDown(f.txtpartySearch, New KeyEventArgs(Keys.Enter))
                                                 f.txtSearch.Text = "SALES 5%"
                                                 f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Enter))
                                                 f.txtAmount.Text = "100"
                                                 ' The line is 100 to a 5% ledger. With no tax
                                                 ' applied, BillAmt must stay exactly 100.
                                                 f.btnFill.PerformClick()
                                             End Sub)
        Assert.True(id > 0, UI.TakeMessages())
        Assert.Equal(100.0, CDbl(Session.Scalar("select BillAmt from tblAccVoucher where InvId=" & id)))
        Assert.Equal("<GENERAL CUSTOMER>", Session.Scalar("select Party from tblAccVoucher where InvId=" & id))
    End Sub

    <Fact>
    Public Sub Cheque_Receipts_Post_Only_When_Collected_And_The_Register_Lists_Them()
        Session.Login()
        ' The lambda discards SaveVoucher's InvId. The vouchers are found afterwards by their
        ' cheque numbers.
        Dim cheque = Sub(no As String, status As String) SaveVoucher(7, Bank, "CashDiscount Received", 750,
                                                                      Sub(f)
                                                                          f.txtChequeno.Text = no
                                                                          f.txtBankName.Text = "STATE BANK"
                                                                          f.cmbStatus.Text = status
                                                                      End Sub)
        ' Both numbers may come from the same tick value, so the C and H prefixes keep them
        ' distinct.
        Dim no1 = "C" & Now.Ticks Mod 1000000, no2 = "H" & Now.Ticks Mod 1000000
        cheque(no1, "Collected")
        cheque(no2, "Holding")
        Dim collected = CLng(Session.Scalar("select InvId from tblAccVoucher where ChequeNo='" & no1 & "'"))
        Dim holding = CLng(Session.Scalar("select InvId from tblAccVoucher where ChequeNo='" & no2 & "'"))
        ' A collected cheque posts normally to the bank ledger.
        Assert.Equal(750.0, Posted(collected, 7, Bank))
        ' A cheque not yet collected is posted aside (Optional), out of the ledger balances.
        Assert.Equal(0.0, Posted(holding, 7, Bank))
        ' The held cheque's 750 is posted only with Optional = 1, which Posted counts only when
        ' asked for flag 1.
        Assert.Equal(750.0, Posted(holding, 7, Bank, 1))
        Dim rows = UI.Run(Function()
                              LoadForm("CHEQUE REGISTER")
                              Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmChequeRegister).Last
                              ' Each register row becomes "number|Cheque|Status|BankName". The
                              ' Cheque column is expected to read "Received" for receipts.
                              Dim r = f.dgvCheques.Rows.Cast(Of DataGridViewRow).Select(Function(x) x.Cells("ChequeNo").Value & "|" & x.Cells("Cheque").Value & "|" & x.Cells("Status").Value & "|" & x.Cells("BankName").Value).ToList
                              f.Close()
                              Return r
                          End Function)
        Assert.Contains(no1 & "|Received|Collected|STATE BANK", rows)
        Assert.Contains(no2 & "|Received|Holding|STATE BANK", rows)
    End Sub
    ''' <summary>Opens an Accounts menu statement as the menu does and returns its rows (visible cells joined by |), then closes it.</summary>
    Private Shared Function Statement(name As String, Optional detailed As Boolean = False) As List(Of String)
        Return UI.Run(Function()
                          LoadForm(name)
                          Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmAccountsDisplay).Last
                          If detailed Then f.chkDetailed.Checked = True
                          ' Only visible columns are joined, and & "" turns a null cell into an
                          ' empty string. Figure and TbLedger split these rows on "|", so column
                          ' order matters.
                          Dim rows = f.dgvDetails.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) c.Value & ""))).ToList
                          f.Close()
                          Return rows
                      End Function)
    End Function

    ''' <summary>The amount on the statement row that starts with label (its last amount; a " Cr" balance negative), or 0.</summary>
    Private Shared Function Figure(rows As List(Of String), label As String) As Double
        ' Prefixing "|" lets the label match the first cell as well as any later one. The row
        ' chosen is the first one that has a cell equal to the label.
        Dim row = rows.FirstOrDefault(Function(r) ("|" & r).Contains("|" & label & "|"))
        If row Is Nothing Then Return 0
        ' The last non-empty cell is taken, so rows that pad trailing columns with blanks still
        ' give their amount.
        Dim cell = row.Split("|"c).Last(Function(c) c <> "")
        ' For example, "Closing Balance||1200.00 Cr" gives the cell "1200.00 Cr", which becomes
        ' −1200. A cell with " Dr" or no suffix stays positive.
        Return CDbl(cell.Replace(" Dr", "").Replace(" Cr", "")) * If(cell.EndsWith(" Cr"), -1, 1)
    End Function

    ''' <summary>A ledger's amount in the sub columns of the detailed trial balance (debit positive), or 0.</summary>
    Private Shared Function TbLedger(tb As List(Of String), name As String) As Double
        ' Ledger rows in the detailed trial balance start with "○ " before the name. Every
        ' matching row counts, and Val reads an empty cell as 0. For example, "○ CASH|300|" gives
        ' 300 − 0 = 300.
        Return tb.Select(Function(x) x.Split("|"c)).Where(Function(c) c(0).Trim = "○ " & name).Sum(Function(c) Val(c(1)) - Val(c(2)))
    End Function

    <Fact>
    Public Sub Accounts_Statements_Agree_With_The_Posted_Vouchers()
        Session.Login()
        ' Net Profit minus Net Loss gives a signed profit. A missing row counts as 0 through
        ' Figure, and each call reopens the statement.
        Dim profit = Function() Figure(Statement("PROFITANDLOSSACCOUNT"), "Net Profit") - Figure(Statement("PROFITANDLOSSACCOUNT"), "Net Loss")
        ' Figures taken before the two new vouchers, because other tests' postings are already in
        ' these statements.
        Dim cashBefore = Figure(Statement("CASHBOOK"), "Closing Balance"), profitBefore = profit()
        Dim r = SaveVoucher(7, Cash, "CashDiscount Received", 400), p = SaveVoucher(8, Cash, "Agent Commission", 150)
        Dim narr = Function(id As Long) CStr(Session.Scalar("select UserNarration from tblAccVoucher where InvId=" & id))
        Dim day = Statement("DAYBOOK")
        ' The day book shows each voucher as two rows with its narration, one for each side.
        Assert.Equal(2, day.Where(Function(x) x.Contains("|" & narr(r) & "|")).Count)
        Assert.Equal(2, day.Where(Function(x) x.Contains("|" & narr(p) & "|")).Count)
        Dim book = Statement("CASHBOOK")
        ' On the receipt row, 400.00 follows the narration directly. On the payment row, 150.00
        ' sits one column further, after an empty cell.
        Assert.Contains(book, Function(x) x.Contains("|Receipt|") AndAlso x.Contains("|" & narr(r) & "|400.00|"))
        Assert.Contains(book, Function(x) x.Contains("|Payment|") AndAlso x.Contains("|" & narr(p) & "||150.00|"))
        ' 400 received minus 150 paid moves the cash closing balance by +250.
        Assert.Equal(cashBefore + 250, Figure(book, "Closing Balance"))
        ' The cash book's closing balance must equal every non-optional cash posting in the
        ' database, so no voucher may be left out of it.
        Assert.Equal(CDbl(Session.Scalar("select sum(AmountD - AmountC) from tblVoucher where DrLID=" & Cash & " and isnull(Optional, 0)=0")), Figure(book, "Closing Balance"))
        ' The trial balance and the balance sheet balance; the profit moves by the income less the expense.
        Dim tb = Statement("TRIALBALANCE").Last.Split("|"c)
        ' The trial balance's last row carries the debit and credit totals in cells 1 and 2, and
        ' they must be equal text.
        Assert.Equal(tb(1), tb(2))
        ' The 400 of income less the 150 of expense gives +250.
        Assert.Equal(profitBefore + 250, profit())
        Dim bs = Statement("BALANCESHEET")
        Dim total = bs.Last.Split("|"c)
        ' The balance sheet's last row must show equal totals on both sides.
        Assert.Equal(total(1), total(2))
        ' Its profit and loss line: this period's profit plus what earlier postings and opening stock left (other tests' data).
        Assert.Equal(profit(), Figure(Statement("BALANCESHEET", True), "    Current Period"))
    End Sub
    <Fact>
    Public Sub Ledger_Balances_Shown_In_A_Voucher_Window_Are_The_Trial_Balance_Figures()
        Session.Login()
        Const Party As String = "Agent Commission"
        ' Both vouchers use the ledger found as "Agent Commission", which the payment test shows
        ' posting to LID 44.
        Dim r = SaveVoucher(7, Cash, Party, 400), p = SaveVoucher(8, Cash, Party, 150)
        ' The receipt edited with a second line of 100, the payment deleted.
        SaveVoucher(7, Cash, Party, 100, , r)
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub()
                   LoadForm("", True, p, False, 8, 8)
                   Opened(Of frmReceiptGST)().btnDelete.PerformClick()
                   Opened(Of frmReceiptGST)().Close()
               End Sub)
        Assert.Equal(-500.0, Posted(r, 7, 44))
        Assert.Equal(0.0, Posted(p, 8, 44))
        ' A new receipt shows its cash account's balance, the party's in its search list and, once picked, beside its line.
        Dim shown = UI.Run(Function()
                               LoadForm("", False, 0, False, 7, 7)
                               Dim f = Opened(Of frmReceiptGST)()
                               f.cmbLedger.SelectItem(Cash)
                               ' Before anything is searched, the party's CurrentBalance is read
                               ' from the search list row whose first cell is ledger 44.
                               Dim listed = f.dgvSubMenu.Rows.Cast(Of DataGridViewRow).First(Function(x) Val(x.Cells(0).Value & "") = 44).Cells("CurrentBalance").Value
                               f.txtSearch.Text = Party
                               f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Enter))
                               ' Three texts are kept: the cash account's balance label, the label
                               ' shown beside the picked party's line, and the balance from the
                               ' search list.
                               Dim s = {f.lblLedgerBalance.Text, f.lblQoh.Text, listed & ""}
                               f.Close()
                               Return s
                           End Function)
        Dim tb = Statement("TRIALBALANCE", True)
        ' Labels read as "Dr 250.00" or "Cr 80.00". Substring(3) skips the prefix and its space,
        ' so these give +250 and −80.
        Dim drCr = Function(s As String) If(s.StartsWith("Dr"), 1, -1) * Val(s.Substring(3))
        Assert.Equal(TbLedger(tb, "CASH"), drCr(shown(0)))
        Assert.Equal(TbLedger(tb, Party), drCr(shown(1)))
        ' The list shows a signed number without a Dr/Cr prefix, so it is compared through Val
        ' directly.
        Assert.Equal(TbLedger(tb, Party), Val(shown(2)))
        Assert.Contains("Are you sure you want to delete this Voucher", UI.TakeMessages())
    End Sub
    <Fact>
    Public Sub Detailed_Trial_Balance_Lists_The_Ledgers_Of_A_Group_That_Nets_To_Zero()
        Session.Login()
        ' Two customers pay in cash: cash and the customers are all current assets, brought to 0 first by cash paid to or
        ' received from a ledger outside them, whatever other tests posted.
        Dim ca = Statement("TRIALBALANCE").Select(Function(x) x.Split("|"c)).FirstOrDefault(Function(c) c(0).Trim = "CURRENT ASSETS")
        ' A debit total on CURRENT ASSETS is paid out of cash (type 8), and a credit total is
        ' received into cash (type 7). The amount is the absolute difference, so a row "CURRENT
        ' ASSETS|900|" gives a payment of 900 and brings the group to 0.
        If ca IsNot Nothing Then SaveVoucher(If(Val(ca(1)) > 0, 8, 7), Cash, "Agent Commission", Math.Abs(Val(ca(1)) - Val(ca(2))))
        ' The Ticks suffix makes the two ledger names new on every run, so their balances hold
        ' only this test's postings.
        Dim gamma = "GAMMA " & Now.Ticks Mod 1000000, delta = "DELTA " & Now.Ticks Mod 1000000
        SchemaTests.NewLedger(gamma, "10KEY") : SchemaTests.NewLedger(delta, "10KEY")
        ' Cash is debited 1800 + 700 = 2500 and the two customers are credited the same, so the
        ' group still nets to 0.
        SaveVoucher(7, Cash, gamma, 1800) : SaveVoucher(7, Cash, delta, 700)
        Dim tb = Statement("TRIALBALANCE", True)
        ' Cash must still be listed with its full balance even though its group's total is 0.
        Assert.Equal(CDbl(Session.Scalar("select sum(AmountD - AmountC) from tblVoucher where DrLID=" & Cash & " and isnull(Optional, 0)=0")), TbLedger(tb, "CASH"))
        Assert.Equal(-1800.0, TbLedger(tb, gamma))
        Assert.Equal(-700.0, TbLedger(tb, delta))
        Dim total = tb.Last.Split("|"c)
        ' The last row must be the Total row, and cells 3 and 4 must be equal, so the debit and
        ' credit grand totals balance.
        Assert.Equal({"Total", total(3)}, {total(0), total(4)})
        ' A zero total would also balance, so the total is required to be positive.
        Assert.True(Val(total(3)) > 0, tb.Last)
    End Sub
    <Fact>
    Public Sub Gift_Voucher_View_Lists_Issued_Vouchers_With_Their_Status()
        Session.Login()
        ' Issued as a sale issues them; the second one's validity has ended.
        Dim issue = Function(validTo As Date)
                        ' Issues one gift voucher whose amount reads 100 in the view, valid up to
                        ' validTo. The save must succeed, and the number it assigns is returned.
                        Dim g As New clsCustomerPointSettlement(0, DCSApp.AppDate, 100, DCSApp.AppDate.AddDays(-30), validTo, 0, "Next purchase", 0, 2, 0, 0, 0, "9000000001", 1000, 500, "GIFT") With {.GiftVoucherCount = 1}
                        Assert.True(g.SaveGiftVoucher(New sqlControl))
                        Return g.GiftVoucherNo
                    End Function
        ' One voucher is still valid 30 days ahead and the other expired yesterday. Both are
        ' issued on the application date.
        Dim active = issue(DCSApp.AppDate.AddDays(30)), expired = issue(DCSApp.AppDate.AddDays(-1))
        Dim rows = UI.Run(Function()
                              LoadForm("GIFTVOUCHERVIEW")
                              Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmgiftVoucherView).Last
                              ' ToDictionary is keyed by voucher number and would throw if the
                              ' view listed one number twice. Each value is "Status|Amount".
                              Dim r = f.dgvGift.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(x) CLng(x.Cells("VoucherNo").Value), Function(x) x.Cells("Status").Value & "|" & CDbl(x.Cells("Amount").Value))
                              f.Close()
                              Return r
                          End Function)
        Assert.Equal("ACTIVE|100", rows(active))
        Assert.Equal("EXPIRED|100", rows(expired))
    End Sub
    <Fact>
    Public Sub Bank_Reconciliation_Marks_A_Bank_Posting_Reconciled()
        Session.Login()
        Dim contra = SaveVoucher(10, Bank, "CASH", 120)
        Dim shown = UI.Run(Function()
                               LoadForm("BankReconciliation")
                               Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmbankReconciliation).Last
                               f.cboLedger.SelectItem(Bank)
                               f.btnShow.PerformClick()
                               ' The contra's bank row is found by its drill-down id and voucher
                               ' type 10, among other tests' bank postings.
                               Dim row = f.dgvDetails.Rows.Cast(Of DataGridViewRow).First(Function(x) Val(x.Cells("DrillDownID").Value & "") = contra AndAlso Val(x.Cells("DrillDownType").Value & "") = 10)
                               ' The reconcile date is typed into the grid in day/month-name/year
                               ' form before the save.
                               row.Cells("ReconcileDate").Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
                               f.btnSave.PerformClick()
                               ' The amount is read from the same row after the save, so the row
                               ' must still hold the contra's 120.00 debit.
                               Dim amount = row.Cells("DebitSub").Value & ""
                               f.Close()
                               Return amount
                           End Function)
        Assert.Equal("120.00", shown)
        Assert.Equal("Done", UI.TakeMessages())
        ' Both of the contra's postings, the bank side and the cash side, must be flagged
        ' Reconciled.
        Assert.Equal(2, CInt(Session.Scalar("select count(*) from tblVoucher where RefID=" & contra & " and VchTypeID=10 and Reconciled=1")))
    End Sub
    ''' <summary>A cashier: a user with a staff ledger (group 20), as counter sessions need; made once.</summary>
    Private Shared Function Cashier() As Integer
        ' User 91 and ledger 9001 are inserted only when missing, so every counter test shares the
        ' same cashier. The user is linked to the ledger through userledgerID.
        If CInt(Session.Scalar("select count(*) from tblUserMaster where UserID=91")) = 0 Then
            Dim rs As New sqlControl
            rs.Execute("insert into tblLedger (LID, LName, LAliasName, GroupName, AccountGroupID, ActiveStatus) values (9001, 'CASHIER', 'CASHIER', 'LEDGER', 20, 1)")
            rs.Execute("insert into tblUserMaster (UserID, UserName, Pwd, GroupID, Status, userledgerID) values (91, 'CASHIER', '', 1, 1, 9001)")
        End If
        Return 91
    End Function

    ''' <summary>Picks a pending bill in the cash counter: its cost centre chosen, its number typed and Enter pressed.</summary>
    Private Shared Sub PickBill(c As frmCashCounter, inv As Long)
        ' The bill's own cost centre is selected first, since the counter lists only the pending
        ' bills of the chosen cost centre.
        c.cboCostCentre.SelectItem(Session.Scalar("select CCID from tblSales where InvID=" & inv))
        c.txtBillNo.Text = CStr(Session.Scalar("select InvNo from tblSales where InvID=" & inv))
        ' OnKeyDown is protected on Control, so it is invoked through reflection. This raises the
        ' box's KeyDown handlers as a real Enter would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c.txtBillNo, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>Answers the program's dialogs: counts cash as 2 x 500 and 3 x 100, takes the first button of its message window.</summary>
    Private Shared Sub Dialogs(d As Form)
        If TypeOf d Is frmDenomination Then
            Dim den = CType(d, frmDenomination)
            For Each r As DataGridViewRow In den.dgvDenomination.Rows
                ' The first cell holds the denomination value. Only the 500 and 100 rows get
                ' counts, so the total is 2 × 500 + 3 × 100 = 1300.
                Select Case Val(r.Cells(0).Value & "")
                    Case 500 : r.Cells(1).Value = "2"
                    Case 100 : r.Cells(1).Value = "3"
                End Select
            Next
            den.btnOK.PerformClick()
        ElseIf TypeOf d Is frmCustomMessageBox Then
            ' The shared message list is locked while the text is added. TakeMessages later
            ' returns it for the test's checks.
            SyncLock UI.Messages : UI.Messages.Add(CType(d, frmCustomMessageBox).lblMessage.Text) : End SyncLock
            ' The first button in the message window's button panel is clicked to dismiss it.
            CType(CType(d, frmCustomMessageBox).flpButtons.Controls(0), Button).PerformClick()
        End If
    End Sub

    <Fact>
    Public Sub Counter_Session_Is_Opened_With_Counted_Cash_And_Received()
        Session.Login()
        Dim user = Cashier()
        Call New sqlControl().Execute("update tblCounterMaster set BLNOpen=0 where UserID=" & user)
        UI.OnDialog = AddressOf Dialogs
        UI.Run(Sub()
                   LoadForm("", False, 0, False, 89, 89)
                   Dim f = Application.OpenForms.OfType(Of frmCounterMaster).Last
                   f.cbouserledger.SelectItem(user)
                   f.Button1.PerformClick()
                   f.btnSaveIssue.PerformClick()
               End Sub)
        Dim counter = CLng(Session.Scalar("select max(CounterID) from tblCounterMaster where UserID=" & user & " and BLNOpen=1"))
        Assert.Equal(1300.0, CDbl(Session.Scalar("select IssueAmount from tblCounterMaster where CounterID=" & counter)))
        ' The counts are stored as value x count pairs in the order the grid lists them.
        Assert.Equal("500x2,100x3", Session.Scalar("select IssueDenominations from tblCounterMaster where CounterID=" & counter))
        ' The open session is shown again for its receipt: 1250 counted against 1300 issued.
        UI.Run(Sub()
                   Dim f = Application.OpenForms.OfType(Of frmCounterMaster).Last
                   Assert.Equal(counter.ToString, f.txtCounterID.Text)
                   f.txtReceiptAmount.Text = "1250"
                   f.btnSaveReceipt.PerformClick()
                   ' The closing report is made while the session has no logout time yet.
                   Assert.Contains("LogOut Time:", f.txtPrintData.Text)
                   f.Close()
               End Sub)
        ' The session is now closed: 1250 received against SwCash 1300, so ExcessShort is 1250 −
        ' 1300 = −50.
        Assert.Equal("0|1250|1300|-50", Session.Scalar("select cast(BLNOpen as varchar(5)) + '|' + cast(ReceiptAmount as varchar(20)) + '|' + cast(SwCash as varchar(20)) + '|' + cast(ExcessShort as varchar(20)) from tblCounterMaster where CounterID=" & counter))
        Assert.Contains("Counter Closed", UI.TakeMessages())
    End Sub
    <Fact>
    Public Sub Counter_Closing_Counts_The_Drawer_And_Closes_The_Session()
        Session.Login()
        Dim user = Cashier()
        Call New sqlControl().Execute("update tblCounterMaster set BLNOpen=0 where UserID=" & user)
        UI.OnDialog = AddressOf Dialogs
        UI.Run(Sub()
                   LoadForm("", False, 0, False, 89, 89)
                   Dim f = Application.OpenForms.OfType(Of frmCounterMaster).Last
                   f.cbouserledger.SelectItem(user)
                   ' Here the issue amount is typed as 1000, so it differs from the 1300 counted
                   ' later at closing.
                   f.txtIssueamount.Text = "1000"
                   f.btnSaveIssue.PerformClick()
                   f.Close()
               End Sub)
        Dim counter = CLng(Session.Scalar("select max(CounterID) from tblCounterMaster where UserID=" & user & " and BLNOpen=1"))
        ' The cashier's billing window finds the open session and closes it: the drawer counted as 1300.
        UI.Answers.Enqueue(DialogResult.Yes)
        Dim result = UI.Run(Function()
                                ' The global user is switched to the cashier so that
                                ' assignCounterstatus finds that user's open session. The previous
                                ' values are put back before the assertion, so a failure cannot
                                ' leave the cashier in place.
                                Dim keep = {DCSApp.strUserID, DCSApp.UserLedgerID}
                                DCSApp.strUserID = user : DCSApp.UserLedgerID = 9001
                                assignCounterstatus()
                                DCSApp.strUserID = keep(0) : DCSApp.UserLedgerID = keep(1)
                                Assert.Equal(counter, CLng(DCSApp.CounterID))
                                ' For the rest of the test, the closing window is handled here and
                                ' every other dialog still goes to Dialogs.
                                UI.OnDialog = Sub(d)
                                                  If TypeOf d Is frmCounterClosing Then
                                                      Dim c = CType(d, frmCounterClosing)
                                                      ' Queued, so that the count's own dialog is answered once this one returns.
                                                      c.BeginInvoke(New MethodInvoker(Sub()
                                                                                          c.btnDenomination.PerformClick()
                                                                                          c.btnCloseCounter.PerformClick()
                                                                                      End Sub))
                                                  Else
                                                      Dialogs(d)
                                                  End If
                                              End Sub
                                Dim closing = Global.ZensaNo.My.MyProject.Forms.frmCounterClosing
                                ' The closing window is set to voucher type 1 and the application
                                ' date before it is shown modally. Its result is returned.
                                closing.MVchTypeID = 1
                                closing.mvchdate = DCSApp.AppDate
                                Return closing.ShowDialog()
                            End Function)
        Assert.Equal(DialogResult.OK, result)
        ' Closing the session clears the global CounterID.
        Assert.Equal(0, CInt(DCSApp.CounterID))
        ' The drawer is counted as 1300 against 1000 issued, so ExcessShort is +300 and the
        ' receipt denominations repeat the 500x2,100x3 count.
        Assert.Equal("0|1300|1000|300|500x2,100x3", Session.Scalar("select cast(BLNOpen as varchar(5)) + '|' + cast(ReceiptAmount as varchar(20)) + '|' + cast(SwCash as varchar(20)) + '|' + cast(ExcessShort as varchar(20)) + '|' + ReceiptDenominations from tblCounterMaster where CounterID=" & counter))
    End Sub

    ''' <summary>On a day-first workstation the counter history lists and totals the closed sessions of the dates picked.</summary>
    <Fact>
    Public Sub Counter_History_Of_A_Date_On_A_Day_First_Workstation()
        Session.Login()
        Dim user = Cashier(), sys = "DF" & Now.Ticks Mod 100000000
        ' A closed session of 700 is inserted directly on a fixed day. Its unique SystemName is
        ' the only key used to read back its CounterID.
        Call New sqlControl().Execute("insert into tblCounterMaster (SystemName, UserID, IssueDate, IssueTime, IssueAmount, BLNOpen) values ('" & sys & "', " & user & ", '02-Jan-2025', '10:00:00', 700, 0)")
        Dim counter = CLng(Session.Scalar("select CounterID from tblCounterMaster where SystemName='" & sys & "'"))
        Dim shown = ""
        OnADayFirstWorkstation(Sub()
                                   LoadForm("", False, 0, False, 89, 89)
                                   Dim f = Application.OpenForms.OfType(Of frmCounterMaster).Last
                                   f.dtpfrom.Value = New Date(2025, 1, 2)
                                   f.dtpTo.Value = New Date(2025, 1, 2)
                                   ' Gives "rows showing this session|total cash issued". The
                                   ' total reads 700 only when this session is the only one on
                                   ' that day.
                                   shown = f.dgvCounterHistory.Rows.Cast(Of DataGridViewRow).Count(Function(x) Val(x.Cells("CounterID").Value & "") = counter) & "|" & Val(f.txtTotalCashIssued.Text)
                                   f.Close()
                               End Sub)
        Assert.Equal("1|700", shown)
    End Sub

    <Fact>
    Public Sub Counter_Bill_Is_Settled_In_The_Cash_Counter()
        Session.Login()
        Dim code = "CC" & Now.Ticks Mod 100000000, item = NewItem(code, "120")
        ' A bill of 2 x 120 saved at the billing counter with the Counter mode of payment waits for the cash counter.
        Dim bill = UI.Run(Function()
                              LoadForm("", False, 0, False, 1, 1)
                              Dim w = Application.OpenForms.OfType(Of frmtransaction).Last
                              Enter(w, code, "2")
                              w.cmbMOP.SelectedIndex = 3
                              ' The save runs as a task that is waited on for up to 60 seconds. An
                              ' empty result means the bill was saved.
                              Return w.SaveThisTransaction()
                          End Function)
        Assert.True(bill.Wait(60000) AndAlso bill.Result = "", UI.TakeMessages())
        ' The newest invoice holding the new item is the bill just saved.
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & item))
        ' The bill is stored with MOP "Counter" and not yet marked paid.
        Assert.Equal("Counter|0", Session.Scalar("select MOP + '|' + cast(isnull(blnCashPaid, 0) as varchar(5)) from tblSales where InvID=" & inv))
        ' The cash counter lists it; its number typed in picks it, and 240 received in cash settles it.
        Dim settled = UI.Run(Function()
                                 LoadForm("", False, 0, False, 102, 102)
                                 Dim c = Application.OpenForms.OfType(Of frmCashCounter).Last
                                 ' The voucher number is read from the Tag before saving. It
                                 ' becomes the settlement's InvID and the RefID of its postings.
                                 Dim no = CLng(c.txtVchNo.Tag)
                                 ' The counter's print scheme (none is the voucher type's default) is picked in its print settings.
                                 c.cmbPrintScheme1.SelectedIndex = 0
                                 ' The counter lists the pending bills of its cost centre (the first by name until one is chosen): the bill's.
                                 PickBill(c, inv)
                                 ' 2 × 120 gives the bill total of 240.
                                 Assert.Equal("240", c.lblTotalAmount.Text)
                                 ' The cash box is made the active control before its text is set,
                                 ' as a user typing into it would do.
                                 c.ActiveControl = c.txtCashAmount
                                 c.txtCashAmount.Text = "240"
                                 c.btnSave.PerformClick()
                                 ' Saved, the window starts a new settlement where the bill is no longer pending.
                                 Assert.DoesNotContain(c.dgvSales.Rows.Cast(Of DataGridViewRow), Function(r) Val(r.Cells(2).Value & "") = inv)
                                 Return no
                             End Function)
        ' Gives "bill id|sales total|cash|credit", all settled in cash with no credit left.
        Assert.Equal(inv.ToString & "|240|240|0", Session.Scalar("select InvIDs + '|' + cast(SalesTotal as varchar(20)) + '|' + cast(CashAmount as varchar(20)) + '|' + cast(CreditAmount as varchar(20)) from tblCashPaymentCounter where InvID=" & settled))
        Assert.Equal("1", Session.Scalar("select cast(blnCashPaid as varchar(5)) from tblSales where InvID=" & inv))
        ' The cash received moves from the counter ledger (100) to cash.
        Assert.Equal(240.0, Posted(settled, 102, Cash))
        ' The counter ledger (100) is credited the 240 that the cash ledger (3) is debited.
        Assert.Equal(-240.0, Posted(settled, 102, 100))
        ' Reopened and deleted, the settlement's postings go and the bill waits for the counter again.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub()
                   LoadForm("", True, settled, False, 102, 102)
                   Application.OpenForms.OfType(Of frmCashCounter).Last.btnDelete.PerformClick()
               End Sub)
        Assert.Equal("Are you sure you want to delete this voucher", UI.TakeMessages())
        Assert.Equal(0.0, Posted(settled, 102, Cash))
        Assert.Equal("0", Session.Scalar("select cast(blnCashPaid as varchar(5)) from tblSales where InvID=" & inv))
        ' Deleting the settlement removes its tblCashPaymentCounter row as well as its postings.
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblCashPaymentCounter where InvID=" & settled)))
        ' Reopened by its number once it is gone, nothing loads and the settlement has no id. The day set and the bill's cost centre
        ' picked again after another (one made in the Cost Centre window) list the bill; chosen and settled, it is stored as a settlement of its own.
        UI.Run(Sub()
                   LoadForm("CostCentre", False, 0)
                   Dim k = Opened(Of frmCostCentre)()
                   k.TxtCostCentre.Text = code & "K"
                   ' A second cost centre, named after the item code plus "K", is saved so that
                   ' the counter can be switched away from the bill's cost centre and back.
                   k.cmdSave.PerformClick()
               End Sub)
        Dim other = Session.Scalar("select CCID from tblCostCentre where CCName='" & code & "K'")
        UI.Run(Sub()
                   ' The deleted settlement's id is reopened. Nothing loads, so the window works
                   ' as a new settlement.
                   LoadForm("", True, settled, False, 102, 102)
                   Dim c = Application.OpenForms.OfType(Of frmCashCounter).Last
                   c.cmbPrintScheme1.SelectedIndex = 0
                   c.dtpVchDate.Value = DCSApp.AppDate
                   ' Choosing the other cost centre first means PickBill's reselection of the
                   ' bill's own cost centre is a real change that reloads the list.
                   c.cboCostCentre.SelectItem(other)
                   PickBill(c, inv)
                   Assert.Equal("240", c.lblTotalAmount.Text)
                   c.ActiveControl = c.txtCashAmount
                   c.txtCashAmount.Text = "240"
                   c.btnSave.PerformClick()
               End Sub)
        Assert.Equal("1", Session.Scalar("select cast(blnCashPaid as varchar(5)) from tblSales where InvID=" & inv))
        ' The new settlement's id is unknown, so its row is found by the bill id stored in InvIDs.
        Assert.Equal("240|240", Session.Scalar("select cast(SalesTotal as varchar(20)) + '|' + cast(CashAmount as varchar(20)) from tblCashPaymentCounter where InvIDs='" & inv & "'"))
        ' Closed apart from its opening: Mono sends a window closed in the turn that showed it that turn's pending messages.
        UI.Run(Sub() Application.OpenForms.OfType(Of frmCashCounter).ToList.ForEach(Sub(c) c.Close()))
        Dim said = UI.TakeMessages()
        Assert.True(said = "", said)
    End Sub

    <Fact>
    Public Sub Counter_Bill_Settled_With_A_Discount_Posts_The_Discount_And_Stores_The_Bill_Total()
        Session.Login()
        Dim code = "CD" & Now.Ticks Mod 100000000, item = NewItem(code, "120")
        Dim bill = UI.Run(Function()
                              LoadForm("", False, 0, False, 1, 1)
                              Dim w = Application.OpenForms.OfType(Of frmtransaction).Last
                              Enter(w, code, "2")
                              w.cmbMOP.SelectedIndex = 3
                              Return w.SaveThisTransaction()
                          End Function)
        Assert.True(bill.Wait(60000) AndAlso bill.Result = "", UI.TakeMessages())
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & item))
        ' The bill of 240 is settled with 40 off and 200 in cash.
        Dim settled = UI.Run(Function()
                                 LoadForm("", False, 0, False, 102, 102)
                                 Dim c = Application.OpenForms.OfType(Of frmCashCounter).Last
                                 Dim no = CLng(c.txtVchNo.Tag)
                                 c.cmbPrintScheme1.SelectedIndex = 0
                                 PickBill(c, inv)
                                 ' Each box is made active before its text is set: first the 40
                                 ' discount, then 200 in cash.
                                 c.ActiveControl = c.txtDiscountAmount
                                 c.txtDiscountAmount.Text = "40"
                                 c.ActiveControl = c.txtCashAmount
                                 c.txtCashAmount.Text = "200"
                                 c.btnSave.PerformClick()
                                 Return no
                             End Function)
        ' Cash and discount together post the bill's 240.
        Assert.Equal(240.0, CDbl(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=102 and RefID=" & settled)))
        ' The settlement stores the bill's total of 200, not the balance left.
        Assert.Equal(200.0, CDbl(Session.Scalar("select TotalAmount from tblCashPaymentCounter where InvID=" & settled)))
        ' Reopened, the cash typed again and saved, the settlement keeps its total.
        UI.Run(Sub()
                   LoadForm("", True, settled, False, 102, 102)
                   Dim c = Application.OpenForms.OfType(Of frmCashCounter).Last
                   c.ActiveControl = c.txtCashAmount
                   ' Clearing the box first makes the second assignment a real change of text.
                   ' Setting a TextBox to the value it already holds raises no TextChanged.
                   c.txtCashAmount.Text = ""
                   c.txtCashAmount.Text = "200"
                   c.btnSave.PerformClick()
               End Sub)
        ' Saving the reopened settlement again must leave TotalAmount at 200.
        Assert.Equal(200.0, CDbl(Session.Scalar("select TotalAmount from tblCashPaymentCounter where InvID=" & settled)))
        ' The windows are closed separately, as in the previous test, and nothing may be shown
        ' while they close.
        UI.Run(Sub() Application.OpenForms.OfType(Of frmCashCounter).ToList.ForEach(Sub(c) c.Close()))
        Dim said = UI.TakeMessages()
        Assert.True(said = "", said)
    End Sub
End Class
