Public Class AnalysisPrintTests
    Implements IDisposable

    ' A test's dialog handler ends with the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.OnDialog = Nothing
    End Sub

    ' A cash sale of one piece at 595 made today in a sales voucher type of this run's own, shared by the tests below.
    Private Shared mType As Long
    Private Shared mInv As Long
    Private Shared mCode As String

    Private Shared Sub EnsureSale()
        Session.Login()
        If mInv > 0 Then Return
        Dim code = "AP" & Now.Ticks Mod 100000000, id = NewItem(code, "595")
        mCode = code
        Dim name = "AP " & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", False, 0)
                   Dim v = Opened(Of frmVouchertype)()
                   v.txtVchType.Text = name
                   v.cboParentVchType.Focus()
                   v.cboParentVchType.SelectItem(1)
                   v.cboTaxMode.SelectItem(1)
                   v.btnSave.Focus()
                   v.btnSave.PerformClick()
               End Sub)
        mType = CLng(Session.Scalar("select VchTypeID from tblVchType where VchType='" & name & "'"))
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, mType, 1)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, "1")
                           Return w
                       End Function)
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        mInv = CLng(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id))
        UI.Run(Sub() f.Close())
        UI.TakeMessages()
    End Sub

    <Fact>
    Public Sub DashBoard_Shows_Todays_Sale_Apart_From_The_Opening_Cash()
        EnsureSale()
        Dim got = UI.Run(Function()
                             LoadForm("DASHBOARD", False, 0)
                             Dim d = Opened(Of frmDashBoard)()
                             UI.TakeMessages()
                             d.btnHome.PerformClick()
                             Dim r = {Val(d.txtSaleValue.Text), Val(d.txtCashOpBalance.Text)}
                             d.Close()
                             Return r
                         End Function)
        Dim box = UI.TakeMessages()
        Assert.True(box = "", box)
        ' Other tests may sell today too: the day's sale holds at least this bill.
        Assert.True(got(0) >= 595, "sale value " & got(0))
        ' The opening cash is the cash ledgers' balance before today, without today's bills.
        Dim before = Val(Session.Scalar("select sum(v.AmountD) - sum(v.AmountC) from tblVoucher v inner join tblLedger l on l.LID = v.DrLID where l.AccountGroupID = 17 and v.Optional = 0 and v.VchDate < '" & Format(Today, "dd/MMM/yyyy") & "'") & "")
        Assert.Equal(before, got(1), 2)
    End Sub

    <Fact>
    Public Sub DashBoard_Orders_And_Bills_On_Hold_Show_Their_View()
        Session.Login()
        Dim got = UI.Run(Function()
                             LoadForm("DASHBOARD", False, 0)
                             Dim d = Opened(Of frmDashBoard)()
                             UI.TakeMessages()
                             d.btnOrders.PerformClick()
                             Dim orders = d.tbDataDisplay.SelectedIndex
                             d.tbDataDisplay.SelectedIndex = 0
                             d.BtnBillsonHold.PerformClick()
                             Dim r = {orders, d.tbDataDisplay.SelectedIndex}
                             d.Close()
                             Return r
                         End Function)
        Assert.Equal("", UI.TakeMessages())
        Assert.Equal({2, 2}, got)
    End Sub

    <Fact>
    Public Sub Item_Analysis_Charts_Todays_Sale()
        EnsureSale()
        Dim rows = UI.Run(Function()
                              LoadForm("ITEMANALYSIS", False, 0)
                              Dim a = Opened(Of frmItemAnalysis)()
                              a.txtsearch.Text = mCode
                              a.txtSearch_KeyDown(a.txtsearch, New KeyEventArgs(Keys.Return))
                              ' The Sale Vs Purchase tab draws the item's sales by day.
                              a.TabControl1.SelectedIndex = 1
                              Dim n = CType(a.Graph1.DataSource, DataTable).Rows.Count
                              a.Close()
                              Return n
                          End Function)
        UI.TakeMessages()
        Assert.Equal(1, rows)
    End Sub

    <Fact>
    Public Sub Printed_Bill_Shows_The_Whole_Amount_In_Words()
        EnsureSale()
        ' The bill opened again and its test print: the voucher type's "Windows" print has no layout yet, so the designer opens.
        Dim w = UI.Run(Function()
                           LoadForm("", True, mInv, False, mType, 1)
                           Dim s = Opened(Of frmtransaction)()
                           s.cmbPrintScheme1.SelectedIndex = s.cmbPrintScheme1.FindStringExact("Windows")
                           ' The print settings panel, as its button shows it.
                           s.panelPrintSettings.Visible = True
                           s.btnTestPrint1.PerformClick()
                           Return s
                       End Function)
        Dim d As frmReportDesigner = Nothing
        For i = 1 To 100
            d = UI.Run(Function() Application.OpenForms.OfType(Of frmReportDesigner).LastOrDefault)
            If d IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(d IsNot Nothing, UI.TakeMessages())
        Dim page = UI.Run(Function()
                              ' The amount in words ticked in the footer, in the designer's default box, then the preview.
                              For i = 0 To d.chkFooter.Items.Count - 1
                                  If d.chkFooter.ItemName(i) = "InWords" Then d.chkFooter.SetItemChecked(i, True)
                              Next
                              d.mnuPreview.PerformClick()
                              For i = 1 To 200
                                  Application.DoEvents()
                                  If Application.OpenForms.OfType(Of frmReportViewer).Any Then Exit For
                                  Threading.Thread.Sleep(20)
                              Next
                              Dim v = Application.OpenForms.OfType(Of frmReportViewer).Last
                              Dim sheet = v.rpt.Controls.OfType(Of Panel).First.Controls.OfType(Of Panel).First
                              Dim b As New Drawing.Bitmap(sheet.Width, sheet.Height)
                              sheet.DrawToBitmap(b, New Drawing.Rectangle(0, 0, b.Width, b.Height))
                              v.Close() : d.Close() : w.Close()
                              Return b
                          End Function)
        ' The page holds only the footer: the amount in words, and the designer's "Powered by" line below it.
        ' Each line of text is a band of rows with ink; "Rupees Five Hundred Ninety Five Only" wraps in the
        ' box's width to more than one line.
        Dim bands = 0, inked = False
        For y = 0 To page.Height - 1
            Dim row = Enumerable.Range(0, page.Width).Any(Function(x) page.GetPixel(x, y).GetBrightness < 0.5)
            If row AndAlso Not inked Then bands += 1
            inked = row
        Next
        Assert.True(bands >= 4, bands & " lines of text")
    End Sub

    <Fact>
    Public Sub Barcode_Label_Prints_Bars_Code_And_Price_Apart()
        Session.Login()
        Dim code = "BL" & Now.Ticks Mod 100000000
        NewItem(code, "75")
        Dim ps = IO.Path.Combine(IO.Path.GetTempPath(), code & ".ps")
        UI.Run(Sub()
                   LoadForm("BARCODEMANAGER", False, 0)
                   Dim b = Opened(Of frmBarCode)()
                   b.rdbSearchItem.Checked = True
                   b.txtSearchBarcode.Text = code
                   b.txtSearchBarcode_TButtonClick(b.txtSearchBarcode, EventArgs.Empty)
                   ' The printer's output kept in a file: the PostScript of the printer page.
                   b.pdLabels.PrinterSettings.PrintToFile = True
                   b.pdLabels.PrinterSettings.PrintFileName = ps
                   b.btnPrint.PerformClick()
                   b.Close()
               End Sub)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' The page as an image (Ghostscript, which the PDF printer brings): from the top, the company, the item's
        ' name, the bars, the code and the MRP and rate line, each a band of rows with ink apart from the next.
        Dim png = IO.Path.ChangeExtension(ps, ".png")
        Using gs = Diagnostics.Process.Start("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=pnggray -r200 -sOutputFile=" & png & " " & ps)
            gs.WaitForExit()
        End Using
        Using page As New Drawing.Bitmap(png)
            Dim bands = 0, inked = False
            For y = 0 To page.Height - 1
                Dim row = Enumerable.Range(0, page.Width).Any(Function(x) page.GetPixel(x, y).GetBrightness < 0.5)
                If row AndAlso Not inked Then bands += 1
                inked = row
            Next
            Assert.Equal(5, bands)
        End Using
    End Sub

    <Fact>
    Public Sub Touch_Entry_Bill_Is_Posted_To_Its_Party()
        Session.Login()
        Dim code = "TP" & Now.Ticks Mod 100000000, id = NewItem(code, "60")
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           ' Sales (type 1) in touch mode, as the voucher type's setting makes it.
                           Dim i = CInt(mytblVchtypelOCATE(1, 0))
                           mytblVchtype.BlnTouchScreen(i) = 1
                           LoadForm("", False, 0, False, 1, 1)
                           mytblVchtype.BlnTouchScreen(i) = 0
                           Dim w = Opened(Of frmTouchEntry)()
                           ' A credit bill to the customer picked by its code.
                           w.txtpartySearch.Text = "<GENERAL CUSTOMER>"
                           w.txtpartySearch_KeyDown(w.txtpartySearch, New KeyEventArgs(Keys.Return))
                           w.txtSearch.Text = code
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           w.cmbMOP.SelectedIndex = 1
                           Return w
                       End Function)
        UI.OnDialog = Sub(d) CType(d, frmcashDesk).btnSave.PerformClick()
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        Assert.Equal(101, CInt(Session.Scalar("select LedgerId from tblSales where InvID=" & inv)))
        ' The party (ledger 101) is debited and sales (ledger 40) credited with the bill.
        Assert.Equal(60D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=1 and RefID=" & inv & " and DrLID=101")))
        Assert.Equal(60D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where VchTypeID=1 and RefID=" & inv & " and DrLID=40")))
    End Sub
End Class
