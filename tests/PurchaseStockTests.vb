''' <summary>
''' Tests of the stock-moving voucher windows, each driven through the window's own controls and key
''' handlers and then checked by reading the database tables it wrote. Most tests log in, create
''' fresh items under unique codes, open a window, add lines, save, and finally assert that no
''' message is left unread. The shared helpers make the unique codes, open the inward window, enter
''' and add a line, raise grid clicks through reflection, and read a numeric query result. Tests
''' that change a shared setting or a voucher type's columns save the old value first and put it
''' back in a Finally block.
''' </summary>
Public Class PurchaseStockTests
    ''' <summary>
    ''' Appends the clock in 100-microsecond steps, kept to its last eight digits, so each test's
    ''' items get codes no earlier run has used. The number wraps about every 2.8 hours and has no
    ''' leading zeros, so code lengths vary. Two calls with the same prefix inside one step would
    ''' collide, which is why paired calls use different prefixes.
    ''' </summary>
    Private Shared Function Code(prefix As String) As String
        Return prefix & (Now.Ticks \ 1000) Mod 100000000
    End Function

    ''' <summary>The voucher window of a type opened from the menu with the type's touch (batch) setting on.</summary>
    Private Shared Function OpenInward(vchTypeId As Integer, Optional edit As Boolean = False, Optional invId As Long = 0) As frmInwardtransaction
        Return UI.Run(Function()
                          ' The touch flag is set only around LoadForm, so the batch layout
                          ' applies to this load alone and later loads of the type start with it
                          ' off.
                          Dim i = CInt(mytblVchtypelOCATE(vchTypeId, 0))
                          mytblVchtype.BlnTouchScreen(i) = 1
                          LoadForm("", edit, invId, False, vchTypeId)
                          mytblVchtype.BlnTouchScreen(i) = 0
                          ' Windows opened by earlier tests are never closed, so the newest window
                          ' of this class is taken as the one just loaded.
                          Return Application.OpenForms.OfType(Of frmInwardtransaction).Last
                      End Function)
    End Function

    ''' <summary>Types the item code in the search box, presses Enter, fills quantity and rate, and adds the line.</summary>
    Private Shared Sub AddLine(w As frmInwardtransaction, itemCode As String, qty As Double, rate As Double, Optional mrp As Double = 0, Optional disc As Double = 0)
        ' Enter in the search box picks the item before anything else is typed, so quantity and
        ' rate reach the line only if they are filled after it.
        w.txtSearch.Text = itemCode
        w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
        w.txtQty.Text = qty.ToString
        w.txtrate.Text = rate.ToString
        ' A zero MRP or discount skips its box, so the box keeps whatever it held after the
        ' search.
        If mrp > 0 Then w.txtMRP.Text = mrp.ToString
        If disc > 0 Then w.txtItemDiscAmount.Text = disc.ToString
        w.btnFill.PerformClick()
    End Sub

    Private Shared Sub ClickCell(g As DataGridView, col As String, row As Integer)
        ' CurrentCell is set first so that handlers reading the current cell see this row. The
        ' protected OnCellClick is then invoked by reflection, which raises CellClick as a mouse
        ' click would, with the column index looked up by its name.
        g.CurrentCell = g(col, row)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(g.Columns(col).Index, row)})
    End Sub

    Private Shared Function Num(sql As String) As Double
        ' Concatenating with "" turns a Nothing result into an empty string, which Val reads as 0,
        ' so a sum over no rows compares as 0 instead of failing.
        Return Val(Session.Scalar(sql) & "")
    End Function

    <Fact>
    Public Sub Purchase_In_Batch_Voucher_Raises_Stock_And_An_Edit_Replaces_Its_Rows()
        Session.Login()
        Dim c = Code("PB")
        Dim id = NewItem(c, "100")
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   AddLine(w, c, 10, 80)
                   w.btnSave.PerformClick()
               End Sub)
        ' The item is new, so the highest invoice holding it is the voucher just saved.
        Dim inv = Num("select max(InvId) from tblPurchaseItem where ItemId=" & id)
        ' If nothing was saved, the failure text is whatever UI.TakeMessages returns, so the
        ' reason for the refusal shows up in the test output.
        Assert.True(inv > 0, UI.TakeMessages())
        Assert.Equal(10.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Assert.Equal(10.0, Num("select sum(QtyIN) from tblItemHistory where ItemID=" & id))
        ' 10 pieces at 80 give the 800 carried by the voucher's accounting rows.
        Assert.Equal(800.0, Num("select sum(AmountD) from tblVoucher where RefID=" & inv & " and VchTypeID=2"))

        ' Reopened, its line removed and the item entered again with 4: the old rows go.
        w = OpenInward(2, True, CLng(inv))
        UI.Run(Sub()
                   ' A saved line is loaded back only if the grid has more than one row. Column 1
                   ' of row 0 must then hold the item's code.
                   Assert.True(w.DGVItem.RowCount > 1, UI.TakeMessages())
                   Assert.Equal(c, w.DGVItem(1, 0).Value)
                   UI.Answers.Enqueue(DialogResult.Yes)
                   ClickCell(w.DGVItem, "ButtonDeleteColumn", 0)
                   AddLine(w, c, 4, 80)
                   w.btnSave.PerformClick()
               End Sub)
        ' After the edit, the invoice, the history and the stock all show 4 rather than 14, so the
        ' first save's rows were replaced and not added to. 4 at 80 gives 320.
        Assert.Equal(4.0, Num("select sum(Qty) from tblPurchaseItem where InvId=" & inv))
        Assert.Equal(4.0, Num("select sum(QtyIN) from tblItemHistory where ItemID=" & id))
        Assert.Equal(4.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Assert.Equal(320.0, Num("select sum(AmountD) from tblVoucher where RefID=" & inv & " and VchTypeID=2"))
        Dim m = UI.TakeMessages()
        ' With the removal question cut out, the messages must be empty, so that question is the
        ' only message the edit raised.
        Assert.True(m.Replace("Do you want to remove this item '" & c & "'", "").Trim = "", m)
    End Sub

    <Fact>
    Public Sub Purchase_Cost_Rate_Spreads_Discount_Over_Free_Goods_And_Credit_Needs_A_Party()
        Session.Login()
        Dim c = Code("PC")
        Dim id = NewItem(c, "100")
        Dim w = OpenInward(2)
        Dim m = UI.Run(Function()
                           w.txtSearch.Text = c
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                           w.txtQty.Text = "10" : w.txtFree.Text = "2" : w.txtrate.Text = "90"
                           w.txtItemDiscPer.Text = "10" : w.txtMRP.Text = "130" : w.txtSrate1.Text = "110"
                           w.btnFill.PerformClick()
                           w.cmbMOP.SelectedIndex = 1
                           w.btnSave.PerformClick()
                           ' The messages are read inside the same run, right after the refused
                           ' save, so the returned text holds the refusal alone.
                           Dim refused = UI.TakeMessages()
                           w.cmbMOP.SelectedIndex = 0
                           w.btnSave.PerformClick()
                           Return refused
                       End Function)
        Assert.Equal("Please choose party for Credit Sale.", m)
        Assert.Equal(1.0, Num("select count(*) from tblPurchaseItem where ItemId=" & id))
        ' 10 + 2 free at 90 less 10% = 810, so each piece costs 67.5; the batch takes the new rates.
        Assert.Equal(67.5, Num("select CRate from tblPurchaseItem where ItemId=" & id))
        ' One string compares the batch's cost, purchase rate, MRP, first selling rate and
        ' quantity together. The quantity is 12 because the 2 free pieces enter stock with the 10
        ' bought ones.
        Assert.Equal("67.5 90 130 110 12", Session.Scalar("select cast(Crate as varchar) + ' ' + cast(Prate as varchar) + ' ' + cast(MRP as varchar) + ' ' + cast(Srate1 as varchar) + ' ' + cast(Qty as varchar) from tblItemStock where ItemID=" & id))
        ' The bill charges only the 10 bought pieces: 10 × 90 = 900, less 10%, gives 810.
        Assert.Equal(810.0, Num("select BillAmt from tblPurchase where InvId=(select InvId from tblPurchaseItem where ItemId=" & id & ")"))
        m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Opening_Stock_Entered_In_The_Batch_Voucher_Gives_The_Opening_Stock_Value()
        Session.Login()
        Dim c = Code("OS")
        Dim id = NewItem(c, "100")
        ' The stock value is read before and after the save, and only the difference is checked,
        ' so stock left by other tests does not matter.
        Dim before = UI.Run(Function() GetStockValue(DCSApp.FyStartDate, True, ""))
        Dim w = OpenInward(1005)
        UI.Run(Sub()
                   AddLine(w, c, 10, 50)
                   ' The same item goes in twice at different rates: (10 × 50 + 10 × 60) / 20 =
                   ' 55.
                   AddLine(w, c, 10, 60)
                   w.btnSave.PerformClick()
               End Sub)
        Assert.Equal(20.0, Num("select Qty from tblItemStock where ItemID=" & id))
        ' 20 pieces at their average cost of 55.
        Assert.Equal(55.0, Num("select WACrate from tblStockAvgPerday where itemId=" & id))
        ' The difference is 20 × 55 = 1100.
        Assert.Equal(1100.0, UI.Run(Function() GetStockValue(DCSApp.FyStartDate, True, "")) - before)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Opening_Stock_At_A_Rate_With_Paise_Keeps_Them_In_The_Opening_Stock_Value()
        Session.Login()
        Dim c = Code("OP")
        NewItem(c, "100")
        Dim before = UI.Run(Function() GetStockValue(DCSApp.FyStartDate, True, ""))
        Dim w = OpenInward(1005)
        UI.Run(Sub()
                   AddLine(w, c, 1, 10.25)
                   w.btnSave.PerformClick()
               End Sub)
        ' One piece at 10.25 adds 10.25, not a rounded 10.
        Assert.Equal(10.25, UI.Run(Function() GetStockValue(DCSApp.FyStartDate, True, "")) - before, 2)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Opening_Stock_Of_Last_Year_In_A_Type_Made_From_It_Opens_For_Editing_And_Saves()
        Session.Login()
        Dim c = Code("OY")
        Dim id = NewItem(c, "100")
        Dim name = "OS " & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", False, 0)
                   Dim v = Opened(Of frmVouchertype)()
                   v.txtVchType.Text = name
                   ' Focus moves to the combo before it is set and to the button before it is
                   ' clicked, in the same order a user would follow.
                   v.cboParentVchType.Focus()
                   v.cboParentVchType.SelectItem(1005)
                   v.btnSave.Focus()
                   v.btnSave.PerformClick()
               End Sub)
        Dim vt = CLng(Session.Scalar("select VchTypeID from tblVchType where VchType='" & name & "'"))
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1005)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, c, "3")
                           Return w
                       End Function)
        SalesTests.Save(f)
        ' Dated in the year before the fiscal start, as an opening stock kept from last year is.
        Dim inv = CLng(Num("select max(InvID) from tblStockJournalItem where ItemID=" & id)), d = DCSApp.FyStartDate.AddDays(-10)
        Dim cn As New sqlControl
        cn.Execute("update tblStockJournal set InvDate='" & Format(d, "dd/MMM/yyyy") & "' where InvID=" & inv)
        ' Messages from the first save are discarded, so the final check covers only the reopen
        ' and the second save.
        UI.TakeMessages()
        f = UI.Run(Function()
                       LoadForm("", True, inv, False, vt, 1005)
                       Return Opened(Of frmtransaction)()
                   End Function)
        Assert.Equal(d, UI.Run(Function() f.dtpVchDate.Value.Date))
        ' Column 2 holds the item's name, which for these test items is the code followed by "
        ' ITEM".
        Assert.Equal(c & " ITEM", UI.Run(Function() CStr(f.DGVItem.Item(2, 0).Value)))
        ' Saved again, the window is cleared for a new voucher of today.
        SalesTests.Save(f)
        Assert.Equal(DCSApp.AppDate.Date, UI.Run(Function() f.dtpVchDate.Value.Date))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Repacking_Turns_Raw_Material_Into_Finished_Goods_And_Prints()
        Session.Login()
        Dim fin = Code("RF"), raw = Code("RR")
        Dim finId = NewItem(fin, "100"), rawId = NewItem(raw, "100")
        UI.Run(Sub()
                   LoadForm("", False, 0, False, 20)
                   Dim w = Application.OpenForms.OfType(Of frmRepacking).Last
                   ' The finished-product tab is selected before its item is searched, and the
                   ' raw-materials tab before the raw item. Each Fill button adds to the list of
                   ' the tab that is showing.
                   w.tabItems.SelectedTab = w.tpgFinishedProduct
                   w.txtSearch.Text = fin
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                   w.txtQty.Text = "2" : w.txtrate.Text = "80"
                   w.btnFill.PerformClick()
                   w.tabItems.SelectedTab = w.tpgRawMaterials
                   w.txtSearch.Text = raw
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                   w.txtQtyRaw.Text = "5" : w.txtRateRaw.Text = "80"
                   w.btnFillRaw.PerformClick()
                   w.btnSave.PerformClick()
               End Sub)
        Assert.Equal(2.0, Num("select Qty from tblItemStock where ItemID=" & finId))
        ' The raw item had no stock, so taking 5 out of it leaves −5.
        Assert.Equal(-5.0, Num("select Qty from tblItemStock where ItemID=" & rawId))
        Assert.Equal(5.0, Num("select sum(QtyOut) from tblItemHistory where VchTypeID=20 and ItemID=" & rawId))
        Dim inv = CLng(Num("select InvID from tblRepackingItem where ItemId=" & finId))
        ' The raw side's gross amount is 5 × 80 = 400.
        Assert.Equal(400.0, Num("select GrossAmtraw from tblRepacking where InvId=" & inv))
        ' Reopened, its test print opens the layout designer on the voucher's lines.
        Dim fields = UI.Run(Function()
                                LoadForm("", True, inv, False, 20)
                                Dim w = Application.OpenForms.OfType(Of frmRepacking).Last
                                w.btnVersion.PerformClick()
                                w.btnTestPrint1.PerformClick()
                                Dim d = Application.OpenForms.OfType(Of frmReportDesigner).Last
                                ' The designer's field list is joined into one string, and the
                                ' designer is closed so it does not stay open for later steps.
                                Dim s = String.Join(",", d.chkFields.Items.Cast(Of Object))
                                d.Close()
                                Return s
                            End Function)
        Assert.Contains("ItemName", fields)
        ' Reopened, F6 prints (the Windows scheme, logged) and F7 cancels: the stock goes back.
        Dim logged = Num("select count(*) from tblUserLog where NewData='PrintRepacking' and RefId=" & inv)
        ' Invokes the protected OnKeyDown of the newest repacking window through reflection, which
        ' raises its KeyDown event as if the key had been pressed.
        Dim key = Sub(k As Keys) GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Application.OpenForms.OfType(Of frmRepacking).Last, {New KeyEventArgs(k)})
        UI.Run(Sub()
                   LoadForm("", True, inv, False, 20)
                   key(Keys.F6)
               End Sub)
        Assert.Equal(logged + 1, Num("select count(*) from tblUserLog where NewData='PrintRepacking' and RefId=" & inv))
        ' A Yes is queued for the cancel question, whose text must then be the only message.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub() key(Keys.F7))
        Assert.Equal("Are you sure you want to cancel this Voucher", UI.TakeMessages())
        ' One string checks that the voucher is marked cancelled, that the two items' stock adds
        ' back up to 0 (2 and −5 undone), and that no type-20 history rows remain for the raw
        ' item.
        Assert.Equal("1 0 0", Session.Scalar("select cast(Cancelled as varchar) + ' ' + (select cast(sum(Qty) as varchar) from tblItemStock where ItemID in (" & finId & "," & rawId & ")) + ' ' + (select cast(count(*) as varchar) from tblItemHistory where VchTypeID=20 and ItemID=" & rawId & ") from tblRepacking where InvId=" & inv))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Repacking_Raw_Material_Entered_Twice_Adds_To_Its_Line()
        Session.Login()
        Dim fin = Code("RG"), raw = Code("RS")
        NewItem(fin, "100")
        Dim rawId = NewItem(raw, "100")
        UI.Run(Sub()
                   LoadForm("", False, 0, False, 20)
                   Dim w = Application.OpenForms.OfType(Of frmRepacking).Last
                   w.txtSearch.Text = fin
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                   w.txtQty.Text = "2" : w.txtrate.Text = "80"
                   w.btnFill.PerformClick()
                   w.tabItems.SelectedTab = w.tpgRawMaterials
                   ' The raw item is entered twice, with 5 and then 3, so a merged line holds 8.
                   For Each q In {"5", "3"}
                       w.txtSearchRaw.Text = raw
                       ' Raw materials are searched through their own box and its own KeyDown
                       ' handler.
                       w.txtSearchRaw_KeyDown(w.txtSearchRaw, New KeyEventArgs(Keys.Enter))
                       w.txtQtyRaw.Text = q : w.txtRateRaw.Text = "80"
                       w.btnFillRaw.PerformClick()
                   Next
                   w.btnSave.PerformClick()
               End Sub)
        ' The second entry of the raw material adds to its line, not a line of its own.
        Assert.Equal("1 8", Session.Scalar("select cast(count(*) as varchar) + ' ' + cast(sum(Qty) as varchar) from tblRepackingItem where ItemId=" & rawId))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Item_Used_In_A_Repacking_Is_Refused_Delete_From_Its_Search_And_Keeps_Its_Stock()
        Session.Login()
        Dim fin = Code("RD"), raw = Code("RE")
        NewItem(fin, "100")
        Dim rawId = NewItem(raw, "100")
        UI.Run(Sub()
                   LoadForm("", False, 0, False, 20)
                   Dim w = Application.OpenForms.OfType(Of frmRepacking).Last
                   w.txtSearch.Text = fin
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
                   w.txtQty.Text = "2" : w.txtrate.Text = "80"
                   w.btnFill.PerformClick()
                   w.tabItems.SelectedTab = w.tpgRawMaterials
                   w.txtSearchRaw.Text = raw
                   w.txtSearchRaw_KeyDown(w.txtSearchRaw, New KeyEventArgs(Keys.Enter))
                   w.txtQtyRaw.Text = "5" : w.txtRateRaw.Text = "80"
                   w.btnFillRaw.PerformClick()
                   w.btnSave.PerformClick()
               End Sub)
        Assert.Equal(-5.0, Num("select Qty from tblItemStock where ItemID=" & rawId))
        ' Its repacking line still names the raw material: the delete is refused, and the item keeps its batch and stock.
        UI.TakeMessages()
        ' The Yes answers the delete question, so the delete is actually attempted rather than
        ' stopped at the prompt.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Application.OpenForms.OfType(Of frmItemMaster).Last.btnSearch.PerformClick()
                   ' The search window is reached through the project's default form instance, not
                   ' through the list of open forms.
                   Dim s = Global.ZensaNo.My.MyProject.Forms.frmSearchFast
                   ' First throws if the search list has no row whose code equals the raw item's
                   ' code, so the test fails if the item is missing from the list.
                   s.DGVsearch.CurrentCell = s.DGVsearch.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ItemCode").Value & "") = raw).Cells("ItemCode")
                   s.btnDelete.PerformClick()
                   s.btnClose.PerformClick()
               End Sub)
        Dim m = UI.TakeMessages()
        ' A refused delete must leave the item's master row and its −5 stock exactly as they were.
        Assert.True(m.Contains("Could Not Delete"), m)
        Assert.Equal(1.0, Num("select count(*) from tblItemMaster where ItemID=" & rawId))
        Assert.Equal(-5.0, Num("select Qty from tblItemStock where ItemID=" & rawId))
    End Sub

    <Fact>
    Public Sub Batch_Shifted_To_A_New_Barcode_Keeps_Its_Stock_And_An_Unchanged_One_Is_Refused()
        Session.Login()
        Dim c = Code("BS")
        Dim id = NewItem(c, "100")
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   AddLine(w, c, 6, 80)
                   w.btnSave.PerformClick()
               End Sub)
        Dim m = UI.Run(Function()
                           LoadForm("", False, 0, False, 88, 88)
                           Dim b = Application.OpenForms.OfType(Of frmBatchShifting).Last
                           b.txtSearch.Text = c
                           b.txtSearch_KeyDown(b.txtSearch, New KeyEventArgs(Keys.Enter))
                           ' The first save changes nothing, so it must be refused. Its message is
                           ' read before the new code, MRP and rate are typed in.
                           b.btnSave.PerformClick()
                           Dim refused = UI.TakeMessages()
                           b.txtBatchCode.Text = c & "N" : b.txtMRP.Text = "125" : b.txtSRate1.Text = "105"
                           b.btnSave.PerformClick()
                           Return refused
                       End Function)
        Assert.StartsWith("No difference between old barcode and new barcode details.", m)
        Assert.Equal(1.0, Num("select count(*) from tblBatchShift where ItemID=" & id))
        ' The stock row now carries the new code, MRP 125 and rate 105, and keeps all 6 pieces.
        Assert.Equal(c & "N 125 105 6", Session.Scalar("select BatchCode + ' ' + cast(MRP as varchar) + ' ' + cast(Srate1 as varchar) + ' ' + cast(Qty as varchar) from tblItemStock where ItemID=" & id))
        ' The history places the 6 pieces under the new batch's unique code.
        Assert.Equal(6.0, Num("select sum(QtyIN) from tblItemHistory where BatchUnique='" & c & "N'"))
        m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Batch_Shifting_Rounds_Six_Hundredths_Up_To_The_Half_And_Down_To_The_Whole()
        Dim r = UI.Run(Function()
                           ' This calls only the rounding method on a window that is never shown,
                           ' so no login is needed, and Using disposes the window afterwards.
                           Using b As New frmBatchShifting
                               ' Applied to the same 12.06, the second argument 2 gives "12.50"
                               ' and 3 gives "12.00".
                               Return {b.RoundOffAmount(12.06, 2), b.RoundOffAmount(12.06, 3)}
                           End Using
                       End Function)
        Assert.Equal({"12.50", "12.00"}, r)
    End Sub

    <Fact>
    Public Sub With_Cost_Centres_The_Search_List_Shows_The_Stock_Of_The_Selected_Item()
        Session.Login()
        Dim c = Code("CQ")
        NewItem(c & "A", "100") : NewItem(c & "B", "100")
        ' The cost-centre flag is global, so its old value is saved here and restored in Finally
        ' even if an assertion fails.
        Dim before = DCSApp.BlnCostCentre
        Try
            DCSApp.BlnCostCentre = True
            Dim w = OpenInward(2)
            UI.Run(Sub()
                       AddLine(w, c & "A", 3, 80)
                       AddLine(w, c & "B", 7, 80)
                       w.btnSave.PerformClick()
                   End Sub)
            w = OpenInward(2)
            ' The list holds A then B; down to B and up again to A.
            Dim qoh = UI.Run(Function()
                                 w.txtSearch.Text = c
                                 w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Down))
                                 w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Up))
                                 ' Cell 1 of the selected row gives the code, and the quantity
                                 ' label's text is read with Val, which takes only its leading
                                 ' number.
                                 Return {CStr(w.dgvSubMenu.SelectedRows(0).Cells(1).Value), w.lblQoh.Text}
                             End Function)
            Assert.Equal(c & "A", qoh(0))
            Assert.Equal(3.0, Val(qoh(1)))
        Finally
            DCSApp.BlnCostCentre = before
        End Try
    End Sub

    <Fact>
    Public Sub Receipt_Note_Adds_And_Delivery_Note_Takes_Stock_In_The_Same_Window()
        Session.Login()
        Dim c = Code("PR")
        Dim id = NewItem(c, "100")
        For Each t In {6, 5}
            Dim w = OpenInward(t)
            UI.Run(Sub()
                       ' Type 6 takes 7 in and type 5 takes 3 out, leaving 4.
                       AddLine(w, c, If(t = 6, 7, 3), 80)
                       w.btnSave.PerformClick()
                   End Sub)
        Next
        ' Type 6 lines are stored as stock journal rows flagged as coming in.
        Assert.Equal(7.0, Num("select sum(Qty) from tblStockJournalItem where ItemId=" & id & " and blnQtyIN=1"))
        Assert.Equal(3.0, Num("select sum(QtyOut) from tblItemHistory where ItemID=" & id & " and VchTypeID=5"))
        Assert.Equal(4.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>Saves n receipt notes of 1 x 100 less 10 (bare: their headers hold no narration, other expense or net amount), pulls them into a purchase and gives the line's quantity, item discount and amount, and the messages.</summary>
    Private Shared Function PullNotes(n As Integer, Optional bare As Boolean = False) As String
        Dim c = Code("PN")
        Dim id = NewItem(c, "100")
        For i = 1 To n
            Dim w = OpenInward(6)
            UI.Run(Sub()
                       AddLine(w, c, 1, 100, disc:=10)
                       w.btnSave.PerformClick()
                   End Sub)
        Next
        ' The item is new, so its lowest and highest journal invoices are the notes just saved.
        ' For one note both are the same id, and for two notes they are the two ids.
        Dim notes = CStr(Session.Scalar("select cast(min(InvId) as varchar) + ',' + cast(max(InvId) as varchar) from tblStockJournalItem where ItemId=" & id)).Split(","c)
        ' When bare is set, the note headers' narration, other expense and net amount are nulled
        ' before the notes are pulled.
        If bare Then Call New sqlControl().Execute("update tblStockJournal set UserNarration=null, OtherExpense=null, NetAmount=null where InvId in (" & String.Join(",", notes) & ")")
        ' The purchase lists the receipt notes to pull in; they are ticked.
        Dim keep = Session.Scalar("select isnull(NoteVchTypeIds, '') from tblVchType where VchTypeID=2")
        Call New sqlControl().Execute("update tblVchType set NoteVchTypeIds='6' where VchTypeID=2")
        UI.TakeMessages()
        Try
            Dim p = OpenInward(2)
            Return UI.Run(Function()
                              p.btnConvert.PerformClick()
                              p.btnNotesProcessing.PerformClick()
                              For Each r As DataGridViewRow In p.DGVBillSearch.Rows
                                  ' A note row is ticked when its first cell matches one of the
                                  ' saved ids, and the current cell is moved onto that row.
                                  If notes.Contains(r.Cells(0).Value & "") Then r.Cells("Processed").Value = True : p.DGVBillSearch.CurrentCell = r.Cells(1)
                              Next
                              p.btnOKHold.PerformClick()
                              ' Gives columns 7, 13 and 34 of the first line, joined by "|". Any
                              ' messages are added straight after with no separator, so a message
                              ' makes the string differ from the expected value.
                              Return Val(p.DGVItem(7, 0).Value) & "|" & Val(p.DGVItem(13, 0).Value) & "|" & Val(p.DGVItem(34, 0).Value) & UI.TakeMessages()
                          End Function)
        Finally
            Call New sqlControl().Execute("update tblVchType set NoteVchTypeIds='" & keep.ToString & "' where VchTypeID=2")
        End Try
    End Function

    <Fact>
    Public Sub Receipt_Note_Pulled_Into_A_Purchase_Brings_Its_Line()
        Session.Login()
        ' The note's header holds no narration, other expense or net amount.
        Assert.Equal("1|10|90", PullNotes(1, True))
    End Sub

    <Fact>
    Public Sub Purchase_Deleted_Leaves_The_Item_The_MRP_Of_Another_Purchase()
        Session.Login()
        Dim c = Code("PM")
        Dim id = NewItem(c, "100")
        ' Two purchases of the new item are saved, with 10 and then 5.
        For Each q In {10, 5}
            Dim w = OpenInward(2)
            UI.Run(Sub()
                       AddLine(w, c, q, 80)
                       w.btnSave.PerformClick()
                   End Sub)
        Next
        ' 100 is the same value passed when the item was created.
        Assert.Equal(100.0, Num("select MRP from tblItemMaster where ItemID=" & id))
        ' The second deleted, the item keeps the first one's MRP.
        Dim d = OpenInward(2, True, CLng(Num("select max(InvId) from tblPurchaseItem where ItemId=" & id)))
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub() d.btnDelete.PerformClick())
        ' Deleting the second purchase leaves only the first one's 10 pieces.
        Assert.Equal(10.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Assert.Equal(100.0, Num("select MRP from tblItemMaster where ItemID=" & id))
        Assert.Equal("Are you sure you want to delete this Voucher", UI.TakeMessages())
    End Sub
    <Fact>
    Public Sub Receipt_Notes_With_The_Same_Line_Pulled_Into_A_Purchase_Add_Up_Their_Item_Discounts()
        Session.Login()
        ' Two notes add up to 2 pieces and 2 × 10 = 20 discount, giving 200 − 20 = 180.
        Assert.Equal("2|20|180", PullNotes(2))
    End Sub

    <Fact>
    Public Sub Purchase_Return_Sends_Stock_Back_To_The_Supplier()
        Session.Login()
        Dim c = Code("PT")
        Dim id = NewItem(c, "100")
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   AddLine(w, c, 10, 80)
                   w.btnSave.PerformClick()
               End Sub)
        ' The menu opens a purchase return in the voucher window of the sales side.
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, 4, 4)
                           Dim r = Application.OpenForms.OfType(Of frmtransaction).Last
                           Enter(r, c, "3")
                           ' Saving returns a task, which is waited on for up to 60 seconds. An
                           ' empty result means the save succeeded.
                           Return r.SaveThisTransaction()
                       End Function)
        Assert.True(t.Wait(60000), UI.TakeMessages())
        Assert.Equal("", t.Result)
        ' The return is stored with the purchases and is later than the purchase, so it holds the
        ' highest invoice for this item.
        Dim inv = Num("select max(InvId) from tblPurchaseItem where ItemId=" & id)
        ' 3 pieces back at 80 give 240, under type 4.
        Assert.Equal("4 240", Session.Scalar("select cast(VchTypeID as varchar) + ' ' + cast(BillAmt as varchar) from tblPurchase where InvId=" & inv))
        Assert.Equal(3.0, Num("select sum(QtyOut) from tblItemHistory where VchTypeID=4 and ItemID=" & id))
        ' 10 bought minus 3 returned leaves 7.
        Assert.Equal(7.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub
    <Fact>
    Public Sub Physical_Stock_Count_Sets_The_Stock_Up_Or_Down_To_What_Was_Counted()
        Session.Login()
        Dim a = Code("PA"), b = Code("PB")
        Dim ida = NewItem(a, "100"), idb = NewItem(b, "100")
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   AddLine(w, a, 6, 80)
                   AddLine(w, b, 6, 80)
                   w.btnSave.PerformClick()
               End Sub)
        UI.Run(Sub()
                   ' Type 41 opens in the repacking window. Only quantities are typed, and they
                   ' are the counts that were found.
                   LoadForm("", False, 0, False, 41)
                   Dim p = Application.OpenForms.OfType(Of frmRepacking).Last
                   For Each x In {(a, "4"), (b, "9")}
                       p.txtSearch.Text = x.Item1
                       p.txtSearch_KeyDown(p.txtSearch, New KeyEventArgs(Keys.Enter))
                       p.txtQty.Text = x.Item2
                       p.btnFill.PerformClick()
                   Next
                   p.btnSave.PerformClick()
               End Sub)
        Assert.Equal(4.0, Num("select Qty from tblItemStock where ItemID=" & ida))
        Assert.Equal(9.0, Num("select Qty from tblItemStock where ItemID=" & idb))
        ' The count writes the differences: 4 − 6 = −2 for a and 9 − 6 = 3 for b.
        Assert.Equal("-2 3", Session.Scalar("select cast(min(Qty) as varchar) + ' ' + cast(max(Qty) as varchar) from tblStockJournalItem where ItemId in (" & ida & "," & idb & ")"))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub
    <Fact>
    Public Sub New_Batch_Made_In_The_Batch_Window_From_A_Voucher_Line()
        Session.Login()
        Dim c = Code("NB")
        Dim id = NewItem(c, "100")
        Dim shown = False
        ' The batch window is a dialog; it is filled once the watcher has returned.
        UI.OnDialog = Sub(d)
                          ' The handler ignores any dialog that is not the batch window.
                          Dim b = TryCast(d, frmItemBatch)
                          If b Is Nothing Then Return
                          shown = True
                          ' The filling is posted to the dialog's message queue, so it runs after
                          ' this handler has returned and the dialog is up.
                          b.BeginInvoke(New MethodInvoker(Sub()
                                                              b.txtBatchCode.Text = c & "B2"
                                                              b.txtPrate.Text = "90" : b.txtMRP.Text = "150" : b.txtSRate1.Text = "140"
                                                              b.cmdSave.PerformClick()
                                                          End Sub))
                      End Sub
        Dim w = OpenInward(2)
        Try
            UI.Run(Sub()
                       AddLine(w, c, 6, 80)
                       ' Double-clicking the content of column 3 on the first line, raised through
                       ' reflection, is what opens the batch window.
                       GetType(DataGridView).GetMethod("OnCellContentDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w.DGVItem, {New DataGridViewCellEventArgs(3, 0)})
                   End Sub)
        Finally
            ' The handler is cleared in Finally so that later tests' dialogs are not filled by it.
            UI.OnDialog = Nothing
        End Try
        Assert.True(shown, UI.TakeMessages())
        ' The new batch is found by its unique code, and it must carry the rates typed in the
        ' dialog.
        Assert.Equal("90 150 140", Session.Scalar("select cast(Prate as varchar) + ' ' + cast(MRP as varchar) + ' ' + cast(Srate1 as varchar) from tblItemStock where BatchUnique='" & c & "B2' and ItemID=" & id))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Purchase_Item_Search_Takes_A_Percent_Sign()
        Session.Login()
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   w.txtSearch.Text = "5%off"
                   ' The test passes when the search with "%" raises no message. In SQL, "%" is a
                   ' LIKE wildcard.
                   w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
               End Sub)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Opening_Stock_Line_Of_An_Item_In_Stock_Shows_Its_Details_When_Clicked()
        Session.Login()
        Dim c = Code("OL")
        NewItem(c, "100")
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   ' The purchase puts the item in stock before the opening-stock window is
                   ' opened.
                   AddLine(w, c, 10, 80)
                   w.btnSave.PerformClick()
               End Sub)
        UI.TakeMessages()
        w = OpenInward(1005)
        UI.Run(Sub()
                   AddLine(w, c, 3, 50)
                   ClickCell(w.DGVItem, "ItemName", 0)
               End Sub)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' Row 0 of the item grid shows the clicked line's item by its name.
        Assert.Equal(c & " ITEM", UI.Run(Function() w.dgvItemMaster(1, 0).Value & ""))
    End Sub

    <Fact>
    Public Sub Purchase_Bill_Rounded_Up_To_The_Half_And_To_Quarters_In_A_Middle_East_Currency()
        Session.Login()
        Dim c = Code("RO")
        Dim id = NewItem(c, "200")
        ' The type's rounding mode and block are read first and written back in Finally.
        Dim mode = Num("select RoundOffMode from tblVchType where VchTypeID=2"), block = Num("select RoundOffBlock from tblVchType where VchTypeID=2")
        Dim middleEast = DCSApp.BlnMiddleEastCurrency
        Dim cn As New sqlControl
        ' The bill saved for one piece at rate, as the window rounds it.
        Dim bill = Function(rate As Double) As Double
                       Dim w = OpenInward(2)
                       UI.Run(Sub()
                                  AddLine(w, c, 1, rate)
                                  w.btnSave.PerformClick()
                              End Sub)
                       Return Num("select BillAmt from tblPurchase where InvId=(select max(InvId) from tblPurchaseItem where ItemId=" & id & ")")
                   End Function
        Try
            ' Round up, block 0.50: 100.05 goes up to the half, not to the next whole unit.
            cn.Execute("update tblVchType set RoundOffMode=2, RoundOffBlock=0.5 where VchTypeID=2")
            Assert.Equal(100.5, bill(100.05))
            ' Normal rounding in a Middle-East currency goes to quarters: 100.60 to 100.75, 100.80 to 101.
            cn.Execute("update tblVchType set RoundOffMode=1 where VchTypeID=2")
            ' The Middle-East currency setting, as the login reads it.
            DCSApp.BlnMiddleEastCurrency = True
            Assert.Equal({100.75, 101.0}, {bill(100.6), bill(100.8)})
        Finally
            cn.Execute("update tblVchType set RoundOffMode=" & mode & ", RoundOffBlock=" & block & " where VchTypeID=2")
            ' The currency flag is restored whatever happened, so later bills use the login's
            ' value.
            DCSApp.BlnMiddleEastCurrency = middleEast
        End Try
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub
End Class
