''' <summary>
''' The jobs that write files under the program's C:\ (backups, exports) and print, with C:\ as the README's start
''' gives it under Mono: the folder in SystemDrive, the stand-in's data folder, holding C:\DCSData.
''' </summary>
Public Class PrintPathTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.OnDialog = Nothing
    End Sub

    ''' <summary>Logs in and sets C:\ as the README's start does; the folder.</summary>
    Private Shared Function Drive() As String
        Session.Login()
        Dim d = IO.Path.GetDirectoryName(CStr(Session.Scalar("select filename from master.dbo.sysdatabases where name='master'")))
        IO.Directory.CreateDirectory(IO.Path.Combine(d, "DCSData"))
        Environment.SetEnvironmentVariable("SystemDrive", d)
        Return d
    End Function

    ''' <summary>The column headers and rows of a grid, each line its visible cells followed by commas.</summary>
    Private Shared Function Shown(g As DataGridView) As List(Of String)
        Dim lines = g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Concat(r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) If(IsDBNull(c.Value) OrElse c.Value Is Nothing, "", c.Value.ToString.Replace(",", " ")) & ","))).ToList
        lines.Insert(0, String.Concat(g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText & ",")))
        Return lines
    End Function

    ''' <summary>Whether the file holds the grid's headers and then its rows.</summary>
    Private Shared Sub AssertWritten(e As Tuple(Of String(), List(Of String)))
        Dim at = Array.IndexOf(e.Item1, e.Item2(0))
        Assert.True(at >= 0, e.Item2(0))
        Assert.Equal(e.Item2, e.Item1.Skip(at).Take(e.Item2.Count).ToList)
    End Sub

    ''' <summary>The lines of the file an export wrote to C:\DCSData\Temp, and the rows its grid showed.</summary>
    Private Shared Function Export(show As Func(Of Form), grid As Func(Of Form, DataGridView), excel As Func(Of Form, Button)) As Tuple(Of String(), List(Of String))
        Dim temp = IO.Path.Combine(Drive(), "DCSData", "Temp")
        Dim before = If(IO.Directory.Exists(temp), IO.Directory.GetFiles(temp), {})
        Dim rows = UI.Run(Function()
                              Dim f = show()
                              excel(f).PerformClick()
                              Dim r = Shown(grid(f))
                              f.Close()
                              Return r
                          End Function)
        ' Excel itself can't start here: the file written is the result.
        Dim m = UI.TakeMessages()
        Dim written = IO.Directory.GetFiles(temp).Except(before).ToList
        Assert.True(written.Count = 1, m)
        Return Tuple.Create(IO.File.ReadAllLines(written(0)), rows)
    End Function

    ''' <summary>A voucher of the seeded type vt, in the window it opens, of qty of the item code, saved.</summary>
    Friend Shared Sub Save(vt As Integer, code As String, qty As String)
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, vt)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, qty)
                           Return w
                       End Function)
        SalesTests.Save(f)
    End Sub

    ''' <summary>The report window of today's Sales Day Book, opened from the Sales Reports menu.</summary>
    Private Shared Function DayBook() As frmreportDisplay
        LoadForm("SALESREPORTS", False, 0)
        Dim r = Opened(Of frmMyreports)()
        r.trvReports.SelectedNode = r.trvReports.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Sales Day Book")
        r.dtpFromDate.Value = DCSApp.AppDate : r.dtpToDate.Value = DCSApp.AppDate
        r.btnShow.PerformClick()
        r.Close()
        Return Opened(Of frmreportDisplay)()
    End Function

    <Fact>
    Public Sub Excel_Export_Of_A_Report_And_The_Trial_Balance_Writes_The_Rows_Shown()
        Drive()
        Dim code = "PX" & Now.Ticks Mod 100000000 : NewItem(code, "90")
        Save(1, code, "2")
        Dim inv = CStr(Session.Scalar("select InvNo from tblSales where InvId=(select max(InvID) from tblSalesItem where ItemID=(select ItemID from tblItemMaster where ItemCode='" & code & "'))"))
        ' The report window's Excel button: its caption lines, the column headers, then the rows.
        Dim book = Export(Function() DayBook(), Function(d) CType(d, frmreportDisplay).DGVsearch, Function(d) CType(d, frmreportDisplay).btnExcel)
        Assert.Contains(book.Item2, Function(r) r.StartsWith(inv & ",") OrElse r.Contains("," & inv & ","))
        AssertWritten(book)
        ' The trial balance's Excel button.
        Dim tb = Export(Function()
                            LoadForm("TRIALBALANCE")
                            Return Opened(Of frmAccountsDisplay)()
                        End Function, Function(d) CType(d, frmAccountsDisplay).dgvDetails, Function(d) CType(d, frmAccountsDisplay).btnExcel)
        Assert.True(tb.Item2.Count > 2)
        AssertWritten(tb)
    End Sub

    <Fact>
    Public Sub A_Backup_Writes_Its_File_After_A_Failed_One_And_Restores_A_Changed_Record()
        Dim d = Drive()
        Dim code = "P" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ToolsTests.CreateCompany("Backup Print Co", code)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, code & ".back")
        UI.OnDialog = ToolsTests.BackupWindow(code, file)
        Dim run = Function(menu As String)
                      UI.TakeMessages()
                      UI.Run(Sub()
                                 Global.ZensaNo.My.MyProject.Forms.frmBackupManager = Nothing
                                 LoadForm(menu)
                                 Global.ZensaNo.My.MyProject.Forms.frmBackupManager = Nothing
                             End Sub)
                      Return UI.TakeMessages()
                  End Function
        ' With C:\ elsewhere than the server's, the program finds no .bak: it says the backup failed, and the
        ' server's .bak is left in C:\SQLBK.
        Environment.SetEnvironmentVariable("SystemDrive", IO.Path.GetTempPath)
        Dim m = run("BACKUP DATABASE")
        Environment.SetEnvironmentVariable("SystemDrive", d)
        Assert.Contains("Failed to backup database.", m)
        Assert.False(IO.File.Exists(file), m)
        ' The next backup goes past what was left, and writes its file.
        m = run("BACKUP DATABASE")
        Assert.Contains("Backup process completed successfully.", m)
        Assert.True(IO.File.Exists(file), m)
        ' A record changed after the backup comes back with the restore.
        Session.Scalar("Update [" & code & "].dbo.tblCompanyMaster Set CompanyName='Changed' Select 1")
        m = run("Restore Database")
        Assert.Contains("Restored database successfully.", m)
        Assert.Equal("Backup Print Co", Session.Scalar("Select CompanyName From [" & code & "].dbo.tblCompanyMaster"))
    End Sub

    ''' <summary>
    ''' The text of the PDF the default printer (CUPS-PDF, its files in ~/PDF) writes while act runs, its words one space
    ''' apart; the first new one that holds mark, as other programs may print meanwhile.
    ''' </summary>
    Private Shared Function Printed(act As Action, mark As String) As String
        Dim dir = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        IO.Directory.CreateDirectory(dir)
        Dim seen As New HashSet(Of String)(IO.Directory.GetFiles(dir))
        UI.Run(act)
        For i = 1 To 300
            UI.Run(Sub() Application.DoEvents())
            For Each pdf In IO.Directory.GetFiles(dir).Where(Function(x) Not seen.Contains(x) AndAlso New IO.FileInfo(x).Length > 0)
                Threading.Thread.Sleep(1000)
                seen.Add(pdf)
                Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text = String.Join(" ", p.StandardOutput.ReadToEnd.Split({" "c, vbLf(0), vbCr(0), vbFormFeed(0)}, StringSplitOptions.RemoveEmptyEntries))
                p.WaitForExit()
                If text.Contains(mark) Then Return text
            Next
            Threading.Thread.Sleep(200)
        Next
        Throw New Exception("Nothing printed: " & UI.TakeMessages())
    End Function

    ''' <summary>The whole amount in words printed: its box grows to more lines, which the page's layout may set beside other fields.</summary>
    Private Shared Sub InWords(words As String, text As String)
        For Each w In words.Split(" "c)
            Assert.Matches("\b" & w & "\b", text)
        Next
    End Sub

    ''' <summary>The key F6 pressed on a window.</summary>
    Private Shared Sub F6(w As Form)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {New KeyEventArgs(Keys.F6)})
    End Sub

    <Fact>
    Public Sub Seeded_Sales_And_Purchase_Print_With_F6_And_A_Receipt_On_Save_To_The_Default_Printer()
        Drive()
        Dim code = "PB" & Now.Ticks Mod 100000000 : NewItem(code, "120")
        ' A sale of 3 at 120, printed again with F6 in its reopened bill, in the shipped layout.
        Save(1, code, "3")
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=(select ItemID from tblItemMaster where ItemCode='" & code & "')"))
        Dim text = Printed(Sub()
                               LoadForm("", True, inv, False, 1, 1)
                               F6(Opened(Of frmtransaction)())
                           End Sub, code)
        ' The voucher's name and number, the line (item, quantity 3, rate, amount 360.00), the bill amount and its words.
        Assert.Contains(" Sales " & CStr(Session.Scalar("select InvNo from tblSales where InvId=" & inv)) & " ", text)
        Assert.Contains(code & " ITEM 3 120.00 360.00 360.00 ", text)
        InWords("Rupees Three Hundred Sixty Only", text)
        ' A purchase of 5 at the item's purchase rate, 80, in the window the seeded type opens.
        Save(2, code, "5")
        inv = CLng(Session.Scalar("select max(InvID) from tblPurchaseItem where ItemID=(select ItemID from tblItemMaster where ItemCode='" & code & "')"))
        text = Printed(Sub()
                           LoadForm("", True, inv, False, 2, 2)
                           F6(Opened(Of frmtransaction)())
                       End Sub, code)
        Assert.Contains(" 5 80.00 400.00 ", text)
        InWords("Rupees Four Hundred Only", text)
        ' A receipt of 500 from a ledger into cash prints as it is saved.
        text = Printed(Sub()
                           LoadForm("", False, 0, False, 7, 7)
                           Dim w = Opened(Of frmReceiptGST)()
                           w.cmbLedger.SelectItem(3)
                           w.txtNarration.Text = "R" & code
                           w.txtSearch.Text = "CashDiscount Received"
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                           w.txtAmount.Text = "500"
                           w.btnFill.PerformClick()
                           w.btnSave.PerformClick()
                           w.Close()
                       End Sub, "R" & code)
        ' The ledger's line (its amount as stored), the receipt's amount, its words and narration.
        Assert.Matches("CashDiscount Received 500 500\.00 Rupees Five Hundred Only R" & code, text)
    End Sub

    <Fact>
    Public Sub The_Trial_Balance_And_A_Report_Print_Their_Rows_To_The_Default_Printer()
        Drive()
        Dim code = "PR" & Now.Ticks Mod 100000000 : NewItem(code, "70")
        Save(1, code, "4")
        ' Print asks for the orientation (No: portrait), then shows the preview window, whose Print button prints.
        UI.OnDialog = Sub(w)
                          Dim bar = w.Controls.OfType(Of ToolBar).First
                          GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                          w.Close()
                      End Sub
        Dim shown = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) c.FormattedValue & "").Where(Function(x) x <> ""))).ToList
        Dim rows As List(Of String) = Nothing
        UI.Answers.Enqueue(DialogResult.No)
        Dim text = Printed(Sub()
                               LoadForm("TRIALBALANCE")
                               Dim f = Opened(Of frmAccountsDisplay)()
                               rows = shown(f.dgvDetails)
                               f.btnPrint.PerformClick()
                               f.Close()
                           End Sub, "Trial Balance as on")
        Assert.StartsWith(DCSApp.CompanyName & " Trial Balance as on", text)
        Assert.Contains("Particulars Debit Credit", text)
        Assert.Contains(rows.Last, text)
        ' The report window's: today's Sales Day Book, its headers and this bill's row (number, date, time and type; the
        ' columns past the page's width are left out).
        Dim bill = CStr(Session.Scalar("select InvNo from tblSales where InvId=(select max(InvID) from tblSalesItem where ItemID=(select ItemID from tblItemMaster where ItemCode='" & code & "'))"))
        Dim heads As String = Nothing
        UI.Answers.Enqueue(DialogResult.No)
        text = Printed(Sub()
                           Dim d = DayBook()
                           heads = String.Join(" ", d.DGVsearch.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Take(3).Select(Function(c) c.HeaderText))
                           rows = d.DGVsearch.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("InvNo").Value & "" = bill AndAlso Val(r.Cells("BillAmt").Value & "") = 280).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Take(5).Select(Function(c) (c.FormattedValue & "").Trim).Where(Function(x) x <> ""))).ToList
                           d.btnprint.PerformClick()
                           d.Close()
                       End Sub, "InvNo InvDate")
        Assert.Contains(heads, text)
        Assert.Contains(rows.Single, text)
    End Sub

    <Fact>
    Public Sub A_Dos_Print_Scheme_Without_A_Stored_Layout_Opens_With_The_Default_Layout()
        Session.Login()
        Dim code = "DL" & Now.Ticks Mod 100000000
        ' A thermal scheme's stored layout (of no voucher type), shown in the designer; then a scheme not stored yet.
        Call New sqlControl().Execute("insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData) values ('DOS',-7,2,'printerType=THERMAL//','<TABLE> " & code & "')")
        Dim id = CLng(Session.Scalar("select ReportID from tblReportXML where DesignData='<TABLE> " & code & "'"))
        Try
            Dim design = UI.Run(Function()
                                    Dim d As New frmPrintDesigner
                                    d.SetformType(1, id, 1, code, False, False)
                                    d.SetformType(1, id + 1000, 1, code & "N", False, False)
                                    Dim t = d.txtDesign.Text
                                    d.Dispose()
                                    Return t
                                End Function)
            ' The default wide (dot matrix) layout, as its settings say, and not the thermal scheme's.
            Assert.StartsWith("      <BIG>DEMO COMPANY</BIG>", design)
        Finally
            Call New sqlControl().Execute("delete from tblReportXML where ReportID=" & id)
        End Try
    End Sub

    <Fact>
    Public Sub A_Dos_Print_Schemes_Serial_Number_And_Description_Options_Open_As_Saved()
        Session.Login()
        Dim code = "SN" & Now.Ticks Mod 100000000
        Call New sqlControl().Execute("insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData) values ('DOS',-7,2,'','<TABLE> " & code & "')")
        Dim id = CLng(Session.Scalar("select ReportID from tblReportXML where DesignData='<TABLE> " & code & "'"))
        Try
            ' Each option saved on its own, then the scheme opened again.
            For Each serialNo In {True, False}
                Dim shown = UI.Run(Function()
                                       Dim d As New frmPrintDesigner
                                       d.SetformType(1, id, -7, code, False, False)
                                       d.chkShowSerialNo.Checked = serialNo
                                       d.chkShowDescription.Checked = Not serialNo
                                       d.btnSave.PerformClick()
                                       d.Dispose()
                                       d = New frmPrintDesigner
                                       d.SetformType(1, id, -7, code, False, False)
                                       Dim r = d.chkShowSerialNo.Checked & "|" & d.chkShowDescription.Checked
                                       d.Dispose()
                                       Return r
                                   End Function)
                Assert.Equal(serialNo & "|" & Not serialNo, shown)
            Next
        Finally
            Call New sqlControl().Execute("delete from tblReportXML where ReportID=" & id)
        End Try
    End Sub
End Class
