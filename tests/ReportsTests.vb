Public Class ReportsTests
    ' One item and one sale of two pieces at 50, made through the item master and the sales window on
    ' a day of their own, shared by the tests below.
    Private Shared mCode As String
    Private Shared mInvNo As String
    Private Shared mDay As Date

    Private Shared ReadOnly Property Mdi As frmMDIParent
        Get
            Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent
        End Get
    End Property

    ' A day of this run's own in the financial year before the application date, so earlier runs do not add to its figures.
    Private Shared Function RunDay(shift As Integer) As Date
        Dim span = Math.Max(1, (DCSApp.AppDate - DCSApp.FyStartDate).Days - 1)
        Return DCSApp.FyStartDate.AddDays((CInt(Now.TimeOfDay.TotalMinutes) + shift) Mod span)
    End Function

    Private Shared Sub EnsureSale()
        Session.Login()
        If mInvNo <> "" Then Return
        mCode = "RPT" & Now.ToString("HHmmss")
        mDay = RunDay(0)
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Dim im = Mdi.MdiChildren.OfType(Of frmItemMaster).Last
                   im.txtItemName.Text = "Report soap " & mCode
                   im.txtItemCode.Text = mCode
                   im.txtMRP.Text = "60" : im.txtSRate1.Text = "50" : im.txtPrate.Text = "40"
                   im.btnSave.PerformClick()
                   im.Close()
                   LoadForm("", False, 0, False, 1, 1)
                   Dim s = Mdi.MdiChildren.OfType(Of frmtransaction).Last
                   s.dtpVchDate.Value = mDay
                   s.txtSearch.Text = mCode
                   s.txtSearch_KeyDown(s.txtSearch, New KeyEventArgs(Keys.Return))
                   s.txtQty.Text = "2"
                   s.btnFill.PerformClick()
                   s.btnSave.PerformClick()
               End Sub)
        Dim sql = "select InvNo from tblSales s inner join tblSalesItem i on i.InvID = s.InvId inner join tblItemMaster m on m.ItemID = i.ItemId where m.ItemCode = '" & mCode & "'"
        For i = 1 To 50
            UI.Run(Sub() Application.DoEvents())
            mInvNo = CStr(Session.Scalar(sql))
            If mInvNo <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        UI.TakeMessages()
        Assert.NotEmpty(mInvNo)
    End Sub

    ''' <summary>Opens a report menu, runs one report of its list for the dates, closes the windows and gives the grid's rows.</summary>
    Private Shared Function ShowReport(menu As String, report As String, fromDate As Date, toDate As Date, Optional prepare As Action(Of frmMyreports) = Nothing) As List(Of Dictionary(Of String, Object))
        Return UI.Run(Function()
                          LoadForm(menu, False, 0)
                          Dim f = Mdi.MdiChildren.OfType(Of frmMyreports).Last
                          f.trvReports.SelectedNode = f.trvReports.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = report)
                          f.dtpFromDate.Value = fromDate
                          f.dtpToDate.Value = toDate
                          prepare?.Invoke(f)
                          f.btnShow.PerformClick()
                          Dim d = Mdi.MdiChildren.OfType(Of frmreportDisplay).LastOrDefault
                          Dim rows As New List(Of Dictionary(Of String, Object))
                          If d Is Nothing Then Return rows
                          For Each r As DataGridViewRow In d.DGVsearch.Rows
                              If Not r.IsNewRow Then rows.Add(d.DGVsearch.Columns.Cast(Of DataGridViewColumn).ToDictionary(Function(c) c.Name, Function(c) r.Cells(c.Index).Value, StringComparer.OrdinalIgnoreCase))
                          Next
                          d.btnClose.PerformClick()
                          f.Close()
                          Return rows
                      End Function)
    End Function

    <Fact>
    Public Sub Sales_Reports_Show_The_Sale_And_A_Date_Range_Leaves_It_Out()
        EnsureSale()
        Dim book = ShowReport("SALESREPORTS", "Sales Day Book", mDay, mDay)
        Assert.Equal("", UI.TakeMessages())
        Dim bill = book.Single(Function(r) r("InvNo") & "" = mInvNo)
        Assert.Equal(100, Val(bill("BillAmt")))
        ' The last row holds the totals of the bills above it.
        Assert.Equal(book.Where(Function(r) r("InvNo") & "" <> "").Sum(Function(r) Val(r("BillAmt"))), Val(book.Last()("BillAmt")))
        Dim items = ShowReport("SALESREPORTS", "Sales Item Wise", mDay, mDay)
        Dim line = items.Single(Function(r) r("ItemCode") & "" = mCode)
        Assert.Equal(2, Val(line("Qty")))
        Assert.Empty(ShowReport("SALESREPORTS", "Sales Day Book", mDay.AddDays(1), mDay.AddDays(2)).Where(Function(r) r("InvNo") & "" = mInvNo))
    End Sub

    <Fact>
    Public Sub Ledger_Report_Runs_A_Balance_From_Debit_To_Credit_And_Asks_For_A_Ledger()
        Session.Login()
        ' Agent Commission (44) gets 100 on one day and gives 150 the next, posted by the program's own voucher code
        ' (earlier postings only add an opening line).
        Dim d1 = RunDay(7), no = "RPT" & Now.ToString("HHmmss")
        Assert.True(UI.Run(Function() VoucherInsert(1, 9, d1, Now, 44, 3, 0, no & "A", "", 100, 0, 0, 0, 0, 0)))
        Assert.True(UI.Run(Function() VoucherInsert(1, 9, d1.AddDays(1), Now, 3, 44, 0, no & "B", "", 150, 0, 0, 0, 0, 0)))
        Dim rows = ShowReport("ACCOUNTSREPORTS", "Ledger", d1, d1.AddDays(1), Sub(f) f.cmbLedger.SelectItem(44))
        Assert.Equal("", UI.TakeMessages())
        Dim a = rows.Single(Function(r) r("VoucherNo") & "" = no & "A"), b = rows.Single(Function(r) r("VoucherNo") & "" = no & "B")
        Assert.Equal(100, Val(a("Debit")))
        Assert.Equal(150, Val(b("Credit")))
        ' The running balance reads "100.00 Dr" then "50.00 Cr" on a fresh company: each line moves it by its amount.
        Dim signed = Function(x As Object) Val(x) * If(CStr(x).EndsWith(" Cr"), -1, 1)
        Assert.Matches("^\d+\.\d\d (Dr|Cr)$", CStr(a("Balance")))
        Assert.Equal(signed(a("Balance")) - 150, signed(b("Balance")))
        ShowReport("ACCOUNTSREPORTS", "Ledger", d1, d1, Sub(f) f.cmbLedger.SelectedIndex = -1)
        Assert.Contains("Please Select Ledger", UI.TakeMessages())
    End Sub
End Class
