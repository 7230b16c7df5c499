''' <summary>
''' Drives the item master, sales, credit note, report, GST and report designer windows to store
''' known vouchers, then checks what report grids, stored layouts, PDF files and CSV files show.
''' EnsureSale builds one item and a two-piece sale at most once per class and keeps mCode, mInvNo
''' and mDay for the tests that share it. EnsureLayout builds on that sale and saves a report layout
''' only when none is stored. RunDay places each test's vouchers on a day between the financial
''' year's start and the application date. ShowReport, which ReportViewsTests also calls, and Rows
''' both turn DataGridView rows into dictionaries keyed case-insensitively by column name.
''' </summary>
Public Class ReportsTests
    ' One item and one sale of two pieces at 50, made through the item master and the sales window on
    ' a day of their own, shared by the tests below.
    Private Shared mCode As String
    ''' <summary>
    ''' Stays empty until the sale is found in tblSales, and that emptiness is the guard EnsureSale
    ''' checks.
    ''' </summary>
    Private Shared mInvNo As String
    ''' <summary>
    ''' The sale's voucher date, taken from RunDay(0).
    ''' </summary>
    Private Shared mDay As Date

    Private Shared ReadOnly Property Mdi As frmMDIParent
        Get
            Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent
        End Get
    End Property

    ' A day of this run's own in the financial year before the application date, so earlier runs do not add to its figures.
    Private Shared Function RunDay(shift As Integer) As Date
        ' With the year starting on 1 April and the application date 11 April, the gap is 10 days
        ' and span is 9. At 37,000 seconds past midnight with shift 0, 37000 mod 9 = 1 gives 2
        ' April. Max keeps span at least 1, so Mod never divides by zero, and two shifts fall on
        ' the same day only when they differ by a multiple of span.
        Dim span = Math.Max(1, (DCSApp.AppDate - DCSApp.FyStartDate).Days - 1)
        Return DCSApp.FyStartDate.AddDays((CInt(Now.TimeOfDay.TotalSeconds) + shift) Mod span)
    End Function

    Private Shared Sub EnsureSale()
        Session.Login()
        If mInvNo <> "" Then Return
        ' The code is RPT followed by the clock's hours, minutes and seconds, such as RPT143005.
        mCode = "RPT" & Now.ToString("HHmmss")
        mDay = RunDay(0)
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Dim im = Mdi.MdiChildren.OfType(Of frmItemMaster).Last
                   im.txtItemName.Text = "Report soap " & mCode
                   im.txtItemCode.Text = mCode
                   ' Two pieces at the 50 typed here make the bill of 100 that the sales and GST
                   ' tests assert.
                   im.txtMRP.Text = "60" : im.txtSRate1.Text = "50" : im.txtPrate.Text = "40"
                   im.btnSave.PerformClick()
                   im.Close()
                   LoadForm("", False, 0, False, 1, 1)
                   Dim s = Mdi.MdiChildren.OfType(Of frmtransaction).Last
                   s.dtpVchDate.Value = mDay
                   Enter(s, mCode, "2")
                   s.btnSave.PerformClick()
               End Sub)
        ' The sale is found through its line's item code, which is new to this run.
        Dim sql = "select InvNo from tblSales s inner join tblSalesItem i on i.InvID = s.InvId inner join tblItemMaster m on m.ItemID = i.ItemId where m.ItemCode = '" & mCode & "'"
        ' Up to 50 tries, about 100 ms apart and each pumping pending window messages first, wait
        ' for the bill to appear; if none does, Assert.NotEmpty fails.
        For i = 1 To 50
            UI.Run(Sub() Application.DoEvents())
            mInvNo = CStr(Session.Scalar(sql))
            If mInvNo <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Messages from building the data are taken and not checked.
        UI.TakeMessages()
        Assert.NotEmpty(mInvNo)
    End Sub

    ''' <summary>Opens a report menu, runs one report of its list (or of a sub-list) for the dates, closes the windows and gives the grid's rows.</summary>
    Friend Shared Function ShowReport(menu As String, report As String, fromDate As Date, toDate As Date, Optional prepare As Action(Of frmMyreports) = Nothing, Optional shown As Action(Of frmreportDisplay) = Nothing) As List(Of Dictionary(Of String, Object))
        Return UI.Run(Function()
                          LoadForm(menu, False, 0)
                          Dim f = Mdi.MdiChildren.OfType(Of frmMyreports).Last
                          ' The report is looked up by its text among top-level nodes and their
                          ' direct children. Each node's children come before the node, so a child
                          ' sharing a parent's text wins. Deeper levels are not searched, and
                          ' First fails when nothing matches.
                          f.trvReports.SelectedNode = f.trvReports.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode).Concat({n})).First(Function(n) n.Text = report)
                          f.dtpFromDate.Value = fromDate
                          f.dtpToDate.Value = toDate
                          ' prepare runs after the dates are set and before Show, so it can pick a
                          ' ledger or an output type.
                          prepare?.Invoke(f)
                          f.btnShow.PerformClick()
                          ' The newest report display window holds the grid; when none is open,
                          ' the empty list is returned at once.
                          Dim d = Mdi.MdiChildren.OfType(Of frmreportDisplay).LastOrDefault
                          Dim rows As New List(Of Dictionary(Of String, Object))
                          If d Is Nothing Then Return rows
                          For Each r As DataGridViewRow In d.DGVsearch.Rows
                              ' The grid's placeholder new row is skipped, and each cell goes
                              ' under its column name, matched without regard to case.
                              If Not r.IsNewRow Then rows.Add(d.DGVsearch.Columns.Cast(Of DataGridViewColumn).ToDictionary(Function(c) c.Name, Function(c) r.Cells(c.Index).Value, StringComparer.OrdinalIgnoreCase))
                          Next
                          ' shown gets the display window while it is still open, so it can act on
                          ' the live grid.
                          shown?.Invoke(d)
                          d.btnClose.PerformClick()
                          f.Close()
                          Return rows
                      End Function)
    End Function

    <Fact>
    Public Sub Sales_Reports_Show_The_Sale_And_A_Date_Range_Leaves_It_Out()
        EnsureSale()
        ' A double-click on the totals row opens nothing and shows no error.
        Dim book = ShowReport("SALESREPORTS", "Sales Day Book", mDay, mDay, shown:=Sub(d) GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.DGVsearch, {New DataGridViewCellEventArgs(5, d.DGVsearch.Rows.Cast(Of DataGridViewRow).Last(Function(r) Not r.IsNewRow).Index)}))
        Assert.Equal("", UI.TakeMessages())
        Dim bill = book.Single(Function(r) r("InvNo") & "" = mInvNo)
        Assert.Equal(100, Val(bill("BillAmt")))
        ' The last row holds the totals of the bills above it.
        Assert.Equal(book.Where(Function(r) r("InvNo") & "" <> "").Sum(Function(r) Val(r("BillAmt"))), Val(book.Last()("BillAmt")))
        Dim items = ShowReport("SALESREPORTS", "Sales Item Wise", mDay, mDay)
        Dim line = items.Single(Function(r) r("ItemCode") & "" = mCode)
        Assert.Equal(2, Val(line("Qty")))
        ' The range may reach today, when other tests' voucher types number their bills from 1 as well.
        Assert.Empty(ShowReport("SALESREPORTS", "Sales Day Book", mDay.AddDays(1), mDay.AddDays(2)).Where(Function(r) r("InvNo") & "" = mInvNo AndAlso Val(r("VchTypeID")) = 1))
    End Sub

    <Fact>
    Public Sub Gst_Reports_Show_The_Sale_In_Hsn_Summary_And_Tax_Splits()
        EnsureSale()
        Dim grids = UI.Run(Function()
                               LoadForm("GSTREPORT", False, 0)
                               Dim t = Mdi.MdiChildren.OfType(Of frmTaxReport).Last
                               t.dtpfrom.Value = mDay : t.dtpto.Value = mDay
                               Dim got As New Dictionary(Of String, List(Of Dictionary(Of String, Object)))
                               ' The four report kinds refresh one after another on one window.
                               ' GSTR1 is read from the HSN grid and the three tax splits from
                               ' dgvTax, each read right after its refresh.
                               For Each st In {"GSTR1 REPORT", "TaxSplitSummary", "TaxSplitHSN", "TaxSplitDetail"}
                                   t.RefreshAccountingVoucher(st)
                                   got(st) = Rows(If(st = "GSTR1 REPORT", t.dvgHSN, t.dgvTax))
                               Next
                               t.Close()
                               Return got
                           End Function)
        Assert.Equal("", UI.TakeMessages())
        ' Earlier runs may have sold on the same day: the day's figures hold at least this bill's 100.
        Dim hsn = grids("GSTR1 REPORT").Single(Function(r) r("HSN") & "" = "0000")
        Assert.True(Val(hsn("Total Quantity")) >= 2 AndAlso Val(hsn("Total Value")) >= 100)
        Assert.True(grids("TaxSplitSummary").Any(Function(r) Val(r("BillAmt") & "") >= 100))
        ' The detail and HSN splits list bills one by one, so this sale's number is matched there,
        ' while the summary only needs some row of at least 100.
        Assert.Equal(100, Val(grids("TaxSplitDetail").Single(Function(r) r("InvNo") & "" = mInvNo)("BillAmt")))
        Assert.Contains(grids("TaxSplitHSN"), Function(r) r("InvNo") & "" = mInvNo)
    End Sub

    ' A credit note of that type on the day, one line of each item code, saved; its InvID. Cancelled (reopened, Cancel) when asked.
    Private Shared Function CreditNote(type As Long, day As Date, codes As String(), cancel As Boolean) As Long
        ' The handler set on UI.OnDialog treats the dialog as the cash desk and clicks its save
        ' button; it stays set after this function returns.
        UI.OnDialog = Sub(d) CType(d, frmcashDesk).btnSave.PerformClick()
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, type, 3)
                           Dim w = Mdi.MdiChildren.OfType(Of frmTouchEntry).Last
                           w.dtpVchDate.Value = day
                           For Each c In codes
                               w.txtSearch.Text = c
                               ' Return in the search box adds a line for the code, so each code
                               ' gives one line.
                               w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           Next
                           Return w.SaveThisTransaction()
                       End Function)
        ' The save task must end within 60 seconds with an empty result; the taken messages form
        ' the failure text.
        Assert.True(t.Wait(60000) AndAlso t.Result = "", "save: " & UI.TakeMessages())
        ' The voucher type is new to the calling test, so its highest InvID is the note just
        ' saved.
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSales where VchTypeID=" & type))
        If cancel Then
            ' Yes is queued before F7, to answer the cancel question the test then expects as the
            ' only message.
            UI.Answers.Enqueue(DialogResult.Yes)
            UI.Run(Sub()
                       LoadForm("", True, inv, False, type, 3)
                       ' F7, as the cashier cancels.
                       GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Mdi.MdiChildren.OfType(Of frmTouchEntry).Last, {New KeyEventArgs(Keys.F7)})
                   End Sub)
            Assert.Equal("Are you sure you want to cancel this Voucher", UI.TakeMessages())
            ' SQL Server string addition builds the Cancelled flag and the line count, such as "1
            ' 1" for a one-line note: the note is marked cancelled and still keeps all its lines.
            Assert.Equal("1 " & codes.Length, CStr(Session.Scalar("select cast(Cancelled as varchar) + ' ' + (select cast(count(*) as varchar) from tblSalesItem where InvID=" & inv & ") from tblSales where InvID=" & inv)))
        End If
        Return inv
    End Function

    <Fact>
    Public Sub Gstr1_Document_Summary_Counts_Credit_Notes_Once_Each_With_Their_Cancelled_Ones()
        Session.Login()
        ' Eight hex characters of a new Guid give a code of this run's own.
        Dim code = "CN" & Guid.NewGuid.ToString("N").Substring(0, 8)
        NewItem(code & "A", "100")
        NewItem(code & "B", "100")
        Dim day = RunDay(13)
        ' One return type with a credit note of two lines, another with only a cancelled note; touch-mode types, whose window's F7 marks a note cancelled.
        Dim kept = SalesTests.NewSalesType(True, 0, parent:=3), gone = SalesTests.NewSalesType(True, 0, parent:=3)
        Dim two = CreditNote(kept, day, {code & "A", code & "B"}, False)
        Dim cancelled = CreditNote(gone, day, {code & "A"}, True)
        UI.TakeMessages()
        Dim docs = UI.Run(Function()
                              LoadForm("GSTREPORT", False, 0)
                              Dim t = Mdi.MdiChildren.OfType(Of frmTaxReport).Last
                              t.dtpfrom.Value = day : t.dtpto.Value = day
                              For i = 0 To t.LstVchtype.Items.Count - 1
                                  ' Every type is unticked except the two new ones, so notes of
                                  ' other runs on the same day stay out.
                                  t.LstVchtype.SetItemChecked(i, {kept, gone}.Contains(t.LstVchtype.ItemData(i)))
                              Next
                              t.RefreshAccountingVoucher("GSTR1 REPORT")
                              Dim got = Rows(t.dvgDocs)
                              t.Close()
                              Return got
                          End Function)
        Assert.Equal("", UI.TakeMessages())
        Dim no = Function(inv As Long) CStr(Session.Scalar("select InvNo from tblSales where InvID=" & inv))
        Dim shown = docs.Select(Function(r) String.Join("|", r("Nature of Document"), r("Sr. No. From"), r("Sr. No. To"), r("Total Number"), r("Cancelled")))
        ' Each note counts as one document, with its own number as both from and to. The two-line
        ' note shows 1 with 0 cancelled, and the cancelled one shows 1 with 1 cancelled, in that
        ' row order.
        Assert.Equal({"Credit Note|" & no(two) & "|" & no(two) & "|1|0", "Credit Note|" & no(cancelled) & "|" & no(cancelled) & "|1|1"}, shown)
    End Sub

    <Fact>
    Public Sub Gstr1_Lists_An_Interstate_Credit_Note_Above_The_Limit_Whose_Party_Gstin_Is_Null_As_Unregistered()
        Session.Login()
        Dim code = "CU" & Guid.NewGuid.ToString("N").Substring(0, 8)
        NewItem(code, "100")
        Dim day = RunDay(17), type = SalesTests.NewSalesType(True, 0, parent:=3)
        Dim inv = CreditNote(type, day, {code}, False)
        UI.TakeMessages()
        ' The note as stored for a party of another state with no GSTIN, above 250000.
        Call New sqlControl().Execute("update tblSales set PartyGSTIN=NULL, BillAmt=300000, StateID=(select min(StateID) from tblStates where StateID<>" & DCSApp.stateID & ") where InvID=" & inv)
        Dim notes = UI.Run(Function()
                               LoadForm("GSTREPORT", False, 0)
                               Dim t = Mdi.MdiChildren.OfType(Of frmTaxReport).Last
                               t.dtpfrom.Value = day : t.dtpto.Value = day
                               For i = 0 To t.LstVchtype.Items.Count - 1
                                   ' Only the new type is ticked, so the unregistered grid can
                                   ' hold just this note.
                                   t.LstVchtype.SetItemChecked(i, t.LstVchtype.ItemData(i) = type)
                               Next
                               t.RefreshAccountingVoucher("GSTR1 REPORT")
                               Dim got = Rows(t.dvgCDNUR)
                               t.Close()
                               Return got
                           End Function)
        Assert.Equal("", UI.TakeMessages())
        Dim no = CStr(Session.Scalar("select InvNo from tblSales where InvID=" & inv))
        ' Exactly one row is expected, typed B2CL and numbered as the note.
        Assert.Equal({"B2CL|" & no}, notes.Select(Function(r) r("UR Type") & "|" & r("Note/Refund Voucher Number")))
    End Sub

    <Fact>
    Public Sub Integrity_Check_Finds_A_Sale_Whose_Stock_History_Differs_From_Its_Lines()
        Session.Login()
        ' NewItem gives the item's id, used below to find the sale through its line.
        Dim code = "IC" & Guid.NewGuid.ToString("N").Substring(0, 8), id = NewItem(code, "100")
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, 1, 1)
                           Dim w = Mdi.MdiChildren.OfType(Of frmtransaction).Last
                           Enter(w, code, "2")
                           Return w.SaveThisTransaction()
                       End Function)
        Assert.True(t.Wait(60000) AndAlso t.Result = "", "save: " & UI.TakeMessages())
        Dim inv = CInt(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id))
        ' check runs both integrity checks afresh on each call, so the second call sees the
        ' changed history.
        Dim check = Function() UI.Run(Function() {CheckIntegrityofInvAmount(inv, 1, 1, "Stock"), CheckIntegrityofInvAmount(inv, 1, 1, "Both")})
        ' A sale whose history matches its lines gives 1 from both the Stock and Both checks.
        Assert.Equal({1, 1}, check())
        ' The history takes 5 out where the bill's line sold 2.
        Call New sqlControl().Execute("update tblItemHistory set QtyOut=5 where VchTypeID=1 and RefId=" & inv)
        ' With the history at 5 against the line's 2, both checks give 0.
        Assert.Equal({0, 0}, check())
        Assert.Equal("", UI.TakeMessages())
    End Sub

    ' The report as plain paper: the designer opens when it has no layout yet, else the viewer.
    Private Shared Function PlainPaper(report As String) As Form
        Return UI.Run(Function()
                          LoadForm("SALESREPORTS", False, 0)
                          Dim f = Mdi.MdiChildren.OfType(Of frmMyreports).Last
                          f.trvReports.SelectedNode = f.trvReports.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = report)
                          f.dtpFromDate.Value = mDay : f.dtpToDate.Value = mDay
                          f.cboReportType.SelectedIndex = 1
                          f.btnShow.PerformClick()
                          ' Twenty passes of DoEvents let pending window messages run before the
                          ' reports window closes.
                          For i = 1 To 20 : Application.DoEvents() : Next
                          f.Close()
                          ' The last open designer or viewer is returned, or Nothing when neither
                          ' opened; callers cast it with TryCast and assert it is there.
                          Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) TypeOf x Is frmReportDesigner OrElse TypeOf x Is frmReportViewer)
                      End Function)
    End Function

    Private Shared Sub EnsureLayout()
        EnsureSale()
        ' A stored SalesItemWise layout makes this return at once, so the designer runs only when
        ' none exists.
        If Session.Scalar("select count(*) from tblReportXML where ReportName='SalesItemWise'") > 0 Then Return
        Dim d = TryCast(PlainPaper("Sales Item Wise"), frmReportDesigner)
        Assert.NotNull(d)
        UI.Run(Sub()
                   ' In both the header and field lists, ReportName, ItemName and Qty are ticked,
                   ' and other entries keep their state.
                   For Each c In {d.chkHeader, d.chkFields}
                       For i = 0 To c.Items.Count - 1
                           If {"ReportName", "ItemName", "Qty"}.Contains(c.ItemName(i)) Then c.SetItemChecked(i, True)
                       Next
                   Next
                   ' Preview saves the layout, then shows it in the viewer.
                   d.mnuPreview.PerformClick()
                   ' Up to 200 passes, about 20 ms apart, wait for a viewer; the loop ends once
                   ' one opens, and that viewer is closed if it came.
                   For i = 1 To 200
                       Application.DoEvents()
                       If Application.OpenForms.OfType(Of frmReportViewer).Any Then Exit For
                       Threading.Thread.Sleep(20)
                   Next
                   Application.OpenForms.OfType(Of frmReportViewer).FirstOrDefault?.Close()
                   d.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Designer_Saves_A_Layout_For_A_Report_Without_One()
        EnsureSale()
        ' The stored layout is removed first, so EnsureLayout has to go through the designer and
        ' save a new one.
        Call New sqlControl().Execute("delete from tblReportXML where ReportName='SalesItemWise'")
        EnsureLayout()
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        Assert.Contains("<Report", CStr(Session.Scalar("select ReportData from tblReportXML where ReportName='SalesItemWise'")))
        ' The saved row must hold report markup and an ItemHeight whose text is exactly 0.17.
        Assert.Equal("0.17", CStr(Session.Scalar("select ItemHeight from tblReportXML where ReportName='SalesItemWise'")))
    End Sub

    <Fact>
    Public Sub Viewer_Shows_A_Designed_Report_And_Exports_It_To_Pdf()
        EnsureLayout()
        ' EnsureLayout has stored a layout, so the viewer is expected here instead of the
        ' designer.
        Dim v = TryCast(PlainPaper("Sales Item Wise"), frmReportViewer)
        Assert.NotNull(v)
        ' The file is named by the run's code inside the system temp folder.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "rpt" & mCode & ".pdf")
        UI.Run(Sub()
                   Assert.True(v.rpt.LocalReport.GetTotalPages() > 0)
                   v.ExportToFile(file, "PDF")
                   v.Close()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
        ' Every PDF file starts with the %PDF header.
        Assert.StartsWith("%PDF", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub Csv_Export_Keeps_An_Item_Name_With_A_Quote_In_Its_Own_Column()
        Session.Login()
        ' An item sold on a day of its own, named with an inch mark as a shop names its pipes.
        Dim code = "CSV" & Now.ToString("HHmmss")
        ' The doubled quote in the literal is one quote character, so the name holds an inch mark
        ' after 1/2.
        Dim name = "Pipe 1/2"" " & code
        Dim day = RunDay(7)
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Dim im = Mdi.MdiChildren.OfType(Of frmItemMaster).Last
                   im.txtItemName.Text = name
                   im.txtItemCode.Text = code
                   im.txtMRP.Text = "60" : im.txtSRate1.Text = "50" : im.txtPrate.Text = "40"
                   im.btnSave.PerformClick()
                   im.Close()
                   LoadForm("", False, 0, False, 1, 1)
                   Dim s = Mdi.MdiChildren.OfType(Of frmtransaction).Last
                   s.dtpVchDate.Value = day
                   Enter(s, code, "2")
                   s.btnSave.PerformClick()
               End Sub)
        Dim sql = "select count(*) from tblSalesItem i inner join tblItemMaster m on m.ItemID = i.ItemId where m.ItemCode = '" & code & "'"
        ' Up to 50 tries wait, as in EnsureSale, for the sale line to reach tblSalesItem.
        For i = 1 To 50
            UI.Run(Sub() Application.DoEvents())
            If Val(Session.Scalar(sql) & "") > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        UI.TakeMessages()
        ' The report as CSV; Excel, which would open the file then, is not here.
        Dim folder = frmBackupManager.LocalPath("C:\GalbeDor\Report")
        ' CSV files already in the folder are remembered so the new one can be told apart; a
        ' missing folder counts as holding none.
        Dim before = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder, "*.csv"), {})
        ' The export is asked for through index 2 of the report type box; the rows ShowReport
        ' returns are not used.
        ShowReport("SALESREPORTS", "Sales Item Wise", day, day, prepare:=Sub(f) f.cboReportType.SelectedIndex = 2)
        UI.TakeMessages()
        ' Except leaves only the files this export added, and Single fails unless there is exactly
        ' one.
        Dim file = IO.Directory.GetFiles(folder, "*.csv").Except(before).Single()
        Dim row As String() = Nothing
        Using p As New Microsoft.VisualBasic.FileIO.TextFieldParser(file)
            p.SetDelimiters(",")
            ' With quoted fields on, the parser reads a doubled quote inside a quoted field as one
            ' quote, so the name comes back whole.
            p.HasFieldsEnclosedInQuotes = True
            Dim head = p.ReadFields()
            Do Until p.EndOfData
                Dim r = p.ReadFields()
                ' The line whose first field is the code is kept; empty or one-field lines are
                ' passed over.
                If r IsNot Nothing AndAlso r.Length > 1 AndAlso r(0) = code Then row = r
            Loop
            Assert.NotNull(row)
            ' IndexOf finds each column by header; a missing header gives -1, and indexing the row
            ' with it throws.
            Assert.Equal(name, row(Array.IndexOf(head, "ItemName")))
            Assert.Equal(2, Val(row(Array.IndexOf(head, "Qty"))))
        End Using
        ' The Sales Detail export totals its amounts, not the line's rate, whose name is part of iRateDiscount.
        before = IO.Directory.GetFiles(folder, "*.csv")
        ShowReport("SALESREPORTS", "Sales Detail", day, day, prepare:=Sub(f) f.cboReportType.SelectedIndex = 2)
        UI.TakeMessages()
        file = IO.Directory.GetFiles(folder, "*.csv").Except(before).Single()
        Using p As New Microsoft.VisualBasic.FileIO.TextFieldParser(file)
            p.SetDelimiters(",")
            p.HasFieldsEnclosedInQuotes = True
            Dim head = p.ReadFields()
            Do Until p.EndOfData
                ' Only the last record stays in row, so the asserts below look at the export's
                ' final line.
                row = p.ReadFields()
            Loop
            Assert.Equal(2, Val(row(Array.IndexOf(head, "Qty"))))
            ' That final line must hold 2 under Qty and an empty Rate cell.
            Assert.Equal("", row(Array.IndexOf(head, "Rate")))
        End Using
    End Sub

    Private Shared Function Rows(g As DataGridView) As List(Of Dictionary(Of String, Object))
        ' The same row-to-dictionary conversion ShowReport uses, here for the GST window's grids.
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) g.Columns.Cast(Of DataGridViewColumn).ToDictionary(Function(c) c.Name, Function(c) r.Cells(c.Index).Value, StringComparer.OrdinalIgnoreCase)).ToList
    End Function
End Class
