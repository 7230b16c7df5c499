''' <summary>
''' Drives the program's own windows to build one customer ledger, two items bought in a purchase
''' voucher and a sale of one of them to that customer. It then opens report, analysis and search
''' windows and checks their grids, running balances and collected messages. EnsureVouchers must run
''' at the start of each test. It logs in on every call but builds the data only while mSaleNo is
''' empty, so later tests reuse mCode, mLid and mSaleNo. Reports go through ReportsTests.ShowReport,
''' which returns each grid row as a dictionary keyed by column name.
''' </summary>
Public Class ReportViewsTests
    ' A customer, two items bought in one purchase and one of them sold to the customer, made once
    ' through the program's windows and shared by the tests below.
    Private Shared mCode As String
    ''' <summary>
    ''' The new ledger's LID, read back by the name typed into the ledger window; the sale is then
    ''' looked up by this id.
    ''' </summary>
    Private Shared mLid As Long
    ''' <summary>
    ''' Empty until EnsureVouchers has read the bill number; a Nothing string compares equal to ""
    ''' in Visual Basic, so the first call builds the data.
    ''' </summary>
    Private Shared mSaleNo As String

    Private Shared ReadOnly Property Mdi As frmMDIParent
        Get
            Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent
        End Get
    End Property

    Private Shared Function Num(sql As String) As Double
        ' Joining the scalar to "" turns a Nothing result into "", which Val reads as 0 instead of
        ' failing.
        Return Val(Session.Scalar(sql) & "")
    End Function

    ''' <summary>The purchase-side voucher window of a type, opened from the menu with its touch (batch) setting on, its lines entered and saved.</summary>
    Private Shared Sub Inward(vchTypeId As Integer, lines As String(,))
        UI.Run(Sub()
                   ' Finds the voucher type's row in mytblVchtype; the touch flag is set to 1 only
                   ' for the LoadForm call and written as 0 right after.
                   Dim i = CInt(mytblVchtypelOCATE(vchTypeId, 0))
                   mytblVchtype.BlnTouchScreen(i) = 1
                   LoadForm("", False, 0, False, vchTypeId)
                   mytblVchtype.BlnTouchScreen(i) = 0
                   ' OpenForms keeps opening order, so Last is the window just opened even when
                   ' older ones of the same type are still open.
                   Dim w = Application.OpenForms.OfType(Of frmInwardtransaction).Last
                   For l = 0 To lines.GetUpperBound(0)
                       w.txtSearch.Text = lines(l, 0)
                       w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                       w.txtQty.Text = lines(l, 1)
                       ' Every line goes in at rate 80; only item and quantity differ between
                       ' calls.
                       w.txtrate.Text = "80"
                       w.btnFill.PerformClick()
                   Next
                   w.btnSave.PerformClick()
               End Sub)
    End Sub

    Private Shared Sub EnsureVouchers()
        Session.Login()
        If mSaleNo <> "" Then Return
        ' Ticks divided by 1000 and kept below 10000000 give a code of up to seven digits after
        ' RV, such as RV1234567, so each run names its items and ledger afresh.
        mCode = "RV" & (Now.Ticks \ 1000) Mod 10000000
        NewItem(mCode & "A", "100")
        NewItem(mCode & "B", "100")
        UI.Run(Sub()
                   LoadForm("LEDGER", False, 0)
                   Dim l = Opened(Of frmLedger)()
                   l.txtName.Text = mCode
                   l.txtAliasName.Text = mCode
                   l.trvAccountGroup.SelectedNode = l.trvAccountGroup.Nodes.Find("10KEY", True)(0)
                   l.btnSave.PerformClick()
               End Sub)
        mLid = CLng(Num("select LID from tblLedger where LName='" & mCode & "'"))
        ' A type 2 voucher buys ten of each item; the purchase detail test counts these 20 pieces.
        Inward(2, {{mCode & "A", "10"}, {mCode & "B", "10"}})
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, 1, 1)
                           Dim w = Opened(Of frmtransaction)()
                           w.txtpartySearch.Text = mCode
                           w.txtpartySearch_KeyDown(w.txtpartySearch, New KeyEventArgs(Keys.Return))
                           ' Two pieces of item A go on this one bill, which the loyalty and
                           ' customer tests expect as 200 and a count of 1.
                           Enter(w, mCode & "A", "2")
                           Return w.SaveThisTransaction()
                       End Function)
        ' SaveThisTransaction gives a task; the test waits up to 60 seconds for it, with the taken
        ' messages as the failure text.
        Assert.True(t.Wait(60000), UI.TakeMessages())
        ' The ledger is new, so its only sale is the one just saved.
        mSaleNo = CStr(Session.Scalar("select InvNo from tblSales where LedgerId=" & mLid))
        Dim m = UI.TakeMessages()
        Assert.True(mSaleNo <> "" AndAlso m = "", m)
    End Sub

    ''' <summary>One report of a menu for the days around today, as ReportsTests runs it.</summary>
    Private Shared Function ShowReport(menu As String, report As String, Optional prepare As Action(Of frmMyreports) = Nothing) As List(Of Dictionary(Of String, Object))
        ' The range runs from yesterday to tomorrow, so vouchers saved today by these tests fall
        ' inside it.
        Return ReportsTests.ShowReport(menu, report, Today.AddDays(-1), Today.AddDays(1), prepare)
    End Function

    <Fact>
    Public Sub Detail_Reports_Of_Purchase_Returns_And_Notes_Show_Their_Lines()
        EnsureVouchers()
        ' A type 6 voucher of three pieces of B, saved before the reports so that the receipt note
        ' detail has a line to show.
        Inward(6, {{mCode & "B", "3"}})
        Dim purchase = ShowReport("PURCHASEREPORTS", "Purchase Detail")
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' Rows are matched by code prefix, so lines for both A and B count: two lines of ten
        ' pieces from the type 2 purchase give 2 rows and 20.
        Assert.Equal(2, purchase.Where(Function(r) (r("ItemCode") & "").StartsWith(mCode)).Count)
        Assert.Equal(20.0, purchase.Where(Function(r) (r("ItemCode") & "").StartsWith(mCode)).Sum(Function(r) Val(r("Qty") & "")))
        Dim receipt = ShowReport("RECEIPTNOTEREPORTS", "Receipt Note Detail")
        Assert.Equal(3.0, Val(receipt.Single(Function(r) r("ItemCode") & "" = mCode & "B")("Qty") & ""))
        ' These two reports are only opened; the check after them is that no message came.
        ShowReport("PURCHASERETURNREPORTS", "Purchase Return Detail")
        ShowReport("DELIVERYNOTEREPORTS", "Delivery Note Detail")
        m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Bill_Wise_Loyalty_Report_Shows_The_Sale()
        EnsureVouchers()
        Dim rows = ShowReport("ANALYSISREPORTS", "Bill wise Loyalty Profit Report")
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' Single fails if the customer has no bill or more than one in the range.
        Dim bill = rows.Single(Function(r) r("PartyCode") & "" = mCode)
        Assert.Equal(mSaleNo, bill("Invno") & "")
        ' The amount carries thousands separators, and Val stops at the first comma, so without
        ' Replace "1,200.00" would read as 1.
        Assert.Equal(200.0, Val((bill("NetAmount") & "").Replace(",", "")))
    End Sub

    <Fact>
    Public Sub Repacking_Details_And_Summary_Show_The_Repacking()
        EnsureVouchers()
        UI.Run(Sub()
                   LoadForm("", False, 0, False, 20)
                   Dim w = Application.OpenForms.OfType(Of frmRepacking).Last
                   ' The finished product tab takes two of A; the raw material tab then takes five
                   ' of B through its own quantity, rate and fill controls.
                   w.tabItems.SelectedTab = w.tpgFinishedProduct
                   w.txtSearch.Text = mCode & "A"
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                   w.txtQty.Text = "2" : w.txtrate.Text = "80"
                   w.btnFill.PerformClick()
                   w.tabItems.SelectedTab = w.tpgRawMaterials
                   w.txtSearch.Text = mCode & "B"
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                   w.txtQtyRaw.Text = "5" : w.txtRateRaw.Text = "80"
                   w.btnFillRaw.PerformClick()
                   w.btnSave.PerformClick()
               End Sub)
        ' The repacking's number is reached through its line for item A, taking the highest InvID
        ' when several repackings used that item.
        Dim inv = Session.Scalar("select InvNo from tblRepacking where InvId=(select max(InvID) from tblRepackingItem where ItemId=(select ItemID from tblItemMaster where ItemCode='" & mCode & "A'))")
        Dim details = ShowReport("REPACKINGREPORTS", "Repacking Details")
        Dim summary = ShowReport("REPACKINGREPORTS", "Repacking Summary")
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' Ordering by code puts A before B, so the quantities join as "2 5": the finished 2, then
        ' the raw 5.
        Assert.Equal("2 5", String.Join(" ", details.Where(Function(r) (r("ItemCode") & "").StartsWith(mCode)).OrderBy(Function(r) r("ItemCode") & "").Select(Function(r) Val(r("Qty") & ""))))
        Assert.Contains(summary, Function(r) (r("InvNo") & "").Contains(CStr(inv)))
    End Sub

    ' A balance as the ledger report writes it, "1,400.00 Cr", as a signed figure.
    Private Shared Function Signed(v As Object) As Double
        ' For "1,400.00 Dr" the commas go, Val reads 1400 and stops at the letters, and the sign
        ' stays positive.
        Dim s = (v & "").Replace(",", "")
        Return If(s.EndsWith("Cr"), -1, 1) * Val(s)
    End Function

    <Fact>
    Public Sub Ledger_Runs_Its_Balance_Row_By_Row_And_The_Group_Report_Opens_Quietly()
        EnsureVouchers()
        ' The cash ledger: the purchase paid out and the sale taken in, on one day and both numbered 1.
        Dim rows = ShowReport("ACCOUNTSREPORTS", "Ledger", Sub(f) f.cmbLedger.SelectItem(3)).Where(Function(r) (r("Balance") & "") <> "").ToList
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' At least two different balances must appear, so the check below is not passed by a flat
        ' column.
        Assert.True(rows.Select(Function(r) r("Balance") & "").Distinct.Count > 1)
        For i = 1 To rows.Count - 1
            ' Each balance must equal the previous one plus the row's debit less its credit, to
            ' two decimals, with Cr negative: 1,400.00 Cr followed by a debit of 200 needs
            ' 1,200.00 Cr.
            Assert.Equal(Signed(rows(i - 1)("Balance")) + Val((rows(i)("Debit") & "").Replace(",", "")) - Val((rows(i)("Credit") & "").Replace(",", "")), Signed(rows(i)("Balance")), 2)
        Next
        ' The group report, picked first in a new window, makes its view without a message.
        UI.Run(Sub()
                   LoadForm("ACCOUNTSREPORTS", False, 0)
                   ' Only selecting the group report's node runs here; the window closes without
                   ' Show being clicked.
                   Dim f = Mdi.MdiChildren.OfType(Of frmMyreports).Last
                   f.trvReports.SelectedNode = f.trvReports.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "AccountGroup Wise Ledger Balance")
                   f.Close()
               End Sub)
        m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Customer_Analysis_Lists_Parties_On_F12_And_Shows_The_Chosen_Customer()
        EnsureVouchers()
        ' OnKeyDown is protected on Control, so reflection calls it to deliver F12 and Enter as if
        ' typed.
        Dim key = Sub(c As Control, k As Keys) GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
        Dim got = UI.Run(Function()
                             LoadForm("CUSTOMERANALYSIS", False, 0)
                             Dim f = Opened(Of frmCustomerAnalysis)()
                             f.txtCustomer.Focus()
                             key(f.txtCustomer, Keys.F12)
                             ' The ledger sub-window is read through the project's default form
                             ' instance, which the F12 press is expected to have shown.
                             Dim s = Global.ZensaNo.My.MyProject.Forms.frmsubWindowLedger
                             ' The row is picked by the alias set to mCode when the ledger was
                             ' made; First fails if the list lacks it.
                             Dim row = s.DGVsearch.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("LAliasName").Value & "" = mCode)
                             s.DGVsearch.CurrentCell = row.Cells("LName")
                             key(s.DGVsearch, Keys.Enter)
                             key(f.txtCustomer, Keys.Enter)
                             ' Name, sales amount and number of sales are read before Close and
                             ' joined by spaces, giving mCode followed by 200 and 1.
                             Dim got1 = f.txtCustomer.Text & " " & f.SalesAmt.Text & " " & f.SalesNo.Text
                             f.Close()
                             Return got1
                         End Function)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        Assert.Equal(mCode & " 200 1", got)
    End Sub

    <Fact>
    Public Sub Party_Sub_Window_Searches_On_The_Balance_Entry_Without_An_Error()
        Session.Login()
        ' Messages left by earlier tests are taken first, so the last check sees only this
        ' window's.
        UI.TakeMessages()
        UI.Run(Sub()
                   ' Made directly with the main window as MDI parent instead of through a menu.
                   Dim s As New frmsubWindowLedger With {.MdiParent = Global.ZensaNo.My.MyProject.Forms.frmMDIParent}
                   s.Show()
                   s.SetFormType("", "PARTY", 0)
                   ' The search type is the first entry whose text contains CurrentBalance; typing
                   ' 1 then runs a search on it.
                   s.cboSearchType.SelectedItem = s.cboSearchType.Items.Cast(Of Object).First(Function(x) x.ToString.Contains("CurrentBalance"))
                   s.txtSearch.Text = "1"
                   s.Close()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
    End Sub
End Class
