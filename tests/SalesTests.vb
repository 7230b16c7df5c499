''' <summary>
''' Drives the sales windows end to end, as a user would, and then reads back what they wrote to the
''' database. Tests build their own fixtures with codes suffixed by tick digits: items through
''' NewItem, voucher types through NewSalesType, and ledgers and offers. They set up a window inside
''' UI.Run and save it, either through Save or through a direct SaveThisTransaction call whose task
''' is waited on. They then check tblSales, tblSalesItem, tblItemStock, tblVoucher and related
''' tables through Session.Scalar. A dialog handler placed in UI.OnDialog is cleared again by
''' Dispose, and a Yes queued in UI.Answers precedes deletes, cancels and the customer question. The
''' text from UI.TakeMessages is drained before the window work and asserted afterwards, usually to
''' be empty.
''' </summary>
Public Class SalesTests
    Implements IDisposable

    ' A test's dialog handler ends with the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the test class instance after each test, and this reset runs at that
        ' point. Without it, a handler that casts any dialog to frmcashDesk would stay in place
        ' when a later test's dialog is a different form.
        UI.OnDialog = Nothing
    End Sub

    ''' <summary>Saves the open voucher as its Save button does and waits for the save to end.</summary>
    Friend Shared Sub Save(f As frmtransaction)
        ' SaveThisTransaction is wrapped in UI.Run and comes back as t, a task whose Result is a
        ' string. The test thread waits on t here rather than inside the window code.
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        ' A limit of 60000 ms, one minute, turns a save stuck on an unanswered prompt into a
        ' failure. The failure text carries whatever UI.TakeMessages holds, so the blocking
        ' message shows in the report.
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        ' An empty result is what this helper accepts as a finished save, and any other text fails
        ' the calling test. Tests that expect a refused save therefore call SaveThisTransaction
        ' themselves.
        Assert.Equal("", t.Result)
    End Sub

    ''' <summary>A sales voucher type (or, with parent 3, a sales return type) made in the Voucher Type window, in touch mode or not, with a round-off mode; its id.</summary>
    Friend Shared Function NewSalesType(touch As Boolean, roundOff As Integer, Optional preview As Boolean = False, Optional offer As Boolean = False, Optional gift As Boolean = False, Optional editTaxPer As Boolean = False, Optional partyDetails As Boolean = False, Optional parent As Integer = 1) As Long
        ' Ticks modulo 100000000 keeps the last eight digits, so a tick count ending in 123456789
        ' gives "ST 23456789". The id is looked up by this name once the window has saved it.
        Dim name = "ST " & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", False, 0)
                   Dim v = Opened(Of frmVouchertype)()
                   v.txtVchType.Text = name
                   v.cboParentVchType.Focus()
                   v.cboParentVchType.SelectItem(parent)
                   v.chkTouchMode.Checked = touch
                   ' roundOff is used directly as a list index: 0 picks the first round-off mode
                   ' and 1 the second. The tax test passes 1 and expects a bill rounded to a whole
                   ' number.
                   v.cboRoundoff.SelectedIndex = roundOff
                   ' GST (tax mode 1): the window offers the tax modes by their sort order, where another test's new mode may come first.
                   v.cboTaxMode.SelectItem(1)
                   ' The settings grid has one value column per user group, tagged with the group
                   ' id, and only the column matching the logged-in user's group is written. Val
                   ' of Tag & "" turns an empty tag into 0. First throws if no column matches,
                   ' which fails the test before anything is saved.
                   Dim admin = v.DvgGeneralSetting.Columns.Cast(Of DataGridViewColumn).First(Function(c) Val(c.Tag & "") = DCSApp.strusergroupid).Index
                   ' A setting row is found by its key in cell 0, and its group cell gets the
                   ' matching argument. A missing key makes First throw rather than silently skip
                   ' that setting.
                   v.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "blnshowpreview").Cells(admin).Value = preview
                   v.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "BLNAPPLYOFFER").Cells(admin).Value = offer
                   v.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "BLNAPPLYGIFTVOUCHER").Cells(admin).Value = gift
                   v.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "blnEditTaxPer").Cells(admin).Value = editTaxPer
                   v.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "blnpartydetails").Cells(admin).Value = partyDetails
                   ' Focusing Save first moves focus off the box or grid last edited. Its Leave
                   ' and validation events then fire before the click rather than during it.
                   v.btnSave.Focus()
                   v.btnSave.PerformClick()
               End Sub)
        ' The id is found by the generated name, which is why that name has to differ between
        ' calls.
        Return CLng(Session.Scalar("select VchTypeID from tblVchType where VchType='" & name & "'"))
    End Function

    ''' <summary>
    ''' Follows one type 1 sale through its life: a mixed-payment save with cash over-tendered, a
    ''' reopen with a changed quantity, and a delete. Bill, stock, ledger postings and cash desk
    ''' balance are checked after each step.
    ''' </summary>
    <Fact>
    Public Sub Sale_Saved_Reopened_Edited_And_Deleted_Moves_The_Stock()
        Session.Login()
        ' Both variables come from one Dim: code is "SI" plus eight tick digits, and id is the new
        ' item's id at a rate of 100. Two units of it make a bill of 200.
        Dim code = "SI" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        ' The result is dropped so that messages from login and item creation are not counted by
        ' the later checks of UI.TakeMessages.
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, 1, 1)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, "2")
                           ' Index 2 of the payment box is the mixed mode named in the comment
                           ' below. The cash desk dialog it brings up during the save is met by
                           ' the UI.OnDialog handler.
                           w.cmbMOP.SelectedIndex = 2
                           Return w
                       End Function)
        ' A mixed payment opens the cash desk: 50 more than the bill is tendered in cash.
        UI.OnDialog = Sub(d)
                          Dim c = CType(d, frmcashDesk)
                          ' The tendered cash is the bill plus 50: a bill label of 200 puts "250"
                          ' in the box. That leaves the -50 balance checked in tblCashDeskDetails.
                          c.txtCash.Text = CStr(Val(c.lblBillAmount.Text) + 50)
                          c.btnSave.PerformClick()
                      End Sub
        Save(f)
        ' The item is new to this test, so the highest InvID among its sale lines belongs to the
        ' bill just saved.
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Assert.Equal(200D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' Selling 2 of an item with no stock leaves -2. The later checks of -3 and then 0 build on
        ' this starting point.
        Assert.Equal(-2D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        ' Sales (ledger 40) credited, the party debited; the cash desk's cash (ledger 3) receives the bill from the party.
        Assert.Equal(200D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where DrLID=40 and VchTypeID=1 and RefID=" & inv)))
        Assert.Equal(200D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where DrLID=3 and VchTypeID=1 and RefID=" & inv)))
        ' Debits less credits over all of the bill's vouchers come to zero, so the posting
        ' balances as a whole and not only in the two ledgers checked above.
        Assert.Equal(0D, CDec(Session.Scalar("select sum(AmountD-AmountC) from tblVoucher where VchTypeID=1 and RefID=" & inv)))
        ' BalanceAmount is the bill less the cash tendered: 200 - 250 = -50, the change owed back.
        Assert.Equal(-50D, CDec(Session.Scalar("select BalanceAmount from tblCashDeskDetails where VchTypeID=1 and InvID=" & inv)))
        ' Reopened, the line comes back; a changed quantity replaces the old rows.
        f = UI.Run(Function()
                       ' True with the InvID opens the saved bill for editing, where new bills
                       ' pass False and 0.
                       LoadForm("", True, CLng(inv), False, 1, 1)
                       Dim w = Opened(Of frmtransaction)()
                       Assert.True(w.DGVItem.Rows.Count > 0, UI.TakeMessages())
                       ' Column 2 holds the item name, which for a NewItem code is the code
                       ' followed by " ITEM". Column 7 holds the quantity.
                       Assert.Equal(code & " ITEM", CStr(w.DGVItem.Item(2, 0).Value))
                       Assert.Equal(2.0, Val(w.DGVItem.Item(7, 0).Value))
                       ' Writing 3 straight into the quantity cell changes the line without going
                       ' through the entry boxes.
                       w.DGVItem.Item(7, 0).Value = 3
                       Return w
                   End Function)
        Save(f)
        ' One row, not two, shows that the edit replaced the original line rather than adding a
        ' second one.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblSalesItem where InvID=" & inv)))
        Assert.Equal(300D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' Stock moves from -2 to -3, not to -5: the save takes back the old quantity of 2 before
        ' taking out the new 3.
        Assert.Equal(-3D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        Assert.Equal(300D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where DrLID=40 and VchTypeID=1 and RefID=" & inv)))
        ' Deleted, the voucher, its history and its accounts are gone and the stock is back.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub()
                   LoadForm("", True, CLng(inv), False, 1, 1)
                   Opened(Of frmtransaction)().btnDelete.PerformClick()
               End Sub)
        ' UI.TakeMessages is passed as the failure text, so any error shown during the delete
        ' appears if the row survives.
        Assert.True(0 = CInt(Session.Scalar("select count(*) from tblSales where InvID=" & inv)), UI.TakeMessages())
        ' No history rows remain for the item, whose only movements came from this bill.
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblItemHistory where ItemID=" & id)))
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblVoucher where VchTypeID=1 and RefID=" & inv)))
        Assert.Equal(0D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        ' The failure text of the count check above is evaluated even when that check passes, so
        ' the delete question was taken there. m holds only what was raised after it.
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' A sale line and a stock journal line can carry the same InvID, SlNo and ItemId. This test
    ''' checks that edit and delete move only the sale's batch, not the journal line's 'OTHER'
    ''' batch.
    ''' </summary>
    <Fact>
    Public Sub Sale_Whose_Line_A_Stock_Journal_Line_Shares_Moves_The_Stock_Of_Its_Own_Batch()
        Session.Login()
        Dim code = "SJ" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        UI.TakeMessages()
        Save(UI.Run(Function()
                        LoadForm("", False, 0, False, 1, 1)
                        Dim w = Opened(Of frmtransaction)()
                        Enter(w, code, "2")
                        Return w
                    End Function))
        ' inv is the bill just saved, found as the newest sale line of the new item, and is kept
        ' as a Long for the LoadForm calls below.
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id))
        ' A stock journal line of another batch with the same number, serial and item.
        Session.Scalar("insert into tblStockJournalItem (InvID, SlNo, ItemId, BatchUnique, BatchCode) select InvID, SlNo, ItemId, 'OTHER', 'OTHER' from tblSalesItem where ItemID=" & id)
        ' The inserted journal row is removed in Finally whether or not the checks pass, so it
        ' does not stay behind for other tests.
        Try
            ' Edited, then deleted, the sale moves its own batch.
            Save(UI.Run(Function()
                            LoadForm("", True, inv, False, 1, 1)
                            Dim w = Opened(Of frmtransaction)()
                            w.DGVItem.Item(7, 0).Value = 3
                            Return w
                        End Function))
            ' -3 means the old 2 came back into, and the new 3 went out of, the sale's own batch.
            Assert.Equal(-3D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
            UI.Answers.Enqueue(DialogResult.Yes)
            UI.Run(Sub()
                       LoadForm("", True, inv, False, 1, 1)
                       Opened(Of frmtransaction)().btnDelete.PerformClick()
                   End Sub)
            ' The delete returns the 3, leaving the item at 0.
            Assert.Equal(0D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
            ' The delete's confirmation is the only message expected. Any error text would be
            ' appended to it and fail the equality.
            Assert.Equal("Are you sure you want to delete this Voucher", UI.TakeMessages())
        Finally
            Session.Scalar("delete from tblStockJournalItem where ItemID=" & id)
        End Try
    End Sub

    ''' <summary>
    ''' Holds a bill, then finds it again in the hold list by moving the current cell onto its row,
    ''' and checks that the window loads that bill.
    ''' </summary>
    <Fact>
    Public Sub Held_Bill_Reopens_From_The_Hold_List_By_Its_Selected_Row()
        Session.Login()
        Dim code = "SH" & Now.Ticks Mod 100000000 : NewItem(code, "40")
        Dim vt = NewSalesType(False, 0)
        Dim cn As New sqlControl
        cn.Execute("update tblVchType set Prefix='H' where VchTypeID=" & vt)
        UI.TakeMessages()
        ' Hold saves the bill with its hold flag and clears the window.
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, "2")
                           ' Hold is clicked with the entered line present, and the loop below
                           ' waits for its effect.
                           w.btnHold.PerformClick()
                           Return w
                       End Function)
        Dim held As Object = Nothing
        ' Polls up to 120 times at 500 ms, one minute in all, for the held row to exist and the
        ' balance label to read 0. The loop ends without failing if neither happens, leaving the
        ' checks below to fail.
        For i = 1 To 120
            held = Session.Scalar("select InvID from tblSales where BlnHold=1 and VchTypeID=" & vt)
            ' Val of an empty or zero label gives 0, which is taken as the sign that the window
            ' was cleared after holding.
            If held IsNot Nothing AndAlso Val(UI.Run(Function() f.lblBalance.Text)) = 0 Then Exit For
            Thread.Sleep(500)
        Next
        ' Messages raised by holding are discarded, so only the one raised on reopening is
        ' checked.
        UI.TakeMessages()
        ' On an empty bill Hold lists the held bills; the bill's row is selected, not ticked, and opened.
        UI.Run(Sub()
                   f.btnHold.PerformClick()
                   ' btnholdshow is made the active control before its click.
                   f.ActiveControl = f.btnholdshow
                   f.btnholdshow.PerformClick()
                   ' Column 0 of the list holds InvIDs. The row matching held is found and its
                   ' cell 1 made current, leaving the Processed tick untouched. First throws if
                   ' the held bill is not listed.
                   f.DGVBillSearch.CurrentCell = f.DGVBillSearch.Rows.Cast(Of DataGridViewRow).First(Function(r) Val(r.Cells(0).Value & "") = CDbl(held)).Cells(1)
                   f.btnOKHold.PerformClick()
               End Sub)
        ' The voucher number box's Tag holds the opened bill's InvID. An equal value shows that
        ' the row under the current cell was the one loaded.
        Assert.Equal(CDbl(held), UI.Run(Function() Val(f.txtVchNo.Tag & "")))
        Assert.Equal("This bill is on HOLD.", UI.TakeMessages())
    End Sub

    ''' <summary>
    ''' A type 3 sales return on a fresh item adds to stock and posts on type 3 vouchers.
    ''' </summary>
    <Fact>
    Public Sub Sales_Return_Takes_The_Stock_Back_And_Posts_It()
        Session.Login()
        Dim code = "SI" & Now.Ticks Mod 100000000, id = NewItem(code, "80")
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, 3, 3)
                           Dim w = Opened(Of frmtransaction)()
                           ' One unit comes back at 80, so stock goes from 0 to +1, the opposite
                           ' sign of a sale.
                           Enter(w, code, "1")
                           Return w
                       End Function)
        Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Assert.Equal(3, CInt(Session.Scalar("select VchTypeID from tblSales where InvID=" & inv)))
        Assert.Equal(80D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        Assert.Equal(1D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        ' The credits over all type 3 vouchers of the bill add up to the bill of 80.
        Assert.Equal(80D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where VchTypeID=3 and RefID=" & inv)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' Covers the touch window in three steps. Two scans of the code build a bill that is saved
    ''' through the cash desk. A second bill is linked to the first through the return panel.
    ''' Finally a reopened bill keeps its link.
    ''' </summary>
    <Fact>
    Public Sub Touch_Entry_Bill_Saved()
        Session.Login()
        Dim code = "SI" & Now.Ticks Mod 100000000, id = NewItem(code, "60")
        Dim vt = NewSalesType(True, 0)
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmTouchEntry)()
                           w.txtSearch.Text = code
                           ' Calling txtSearch_KeyDown with Return stands for pressing Enter in
                           ' the search box. The text is set again before the second call, so two
                           ' scans at 60 make the bill of 120.
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           w.txtSearch.Text = code
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           Return w
                       End Function)
        ' The cash desk is accepted with whatever it shows.
        UI.OnDialog = Sub(d) CType(d, frmcashDesk).btnSave.PerformClick()
        ' Save is not used because it takes a frmtransaction and f is a frmTouchEntry. The same
        ' wait is done here, but the result text is not checked.
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Assert.Equal(vt, CLng(Session.Scalar("select VchTypeID from tblSales where InvID=" & inv)))
        Assert.Equal(120D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' The bill type the window starts with (its first) is stored with the bill.
        Assert.Equal("Regular Sales", CStr(Session.Scalar("select BillType from tblSales where InvID=" & inv)))
        Assert.Equal(-2D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' The next bill, with that bill looked up in the return panel, is saved with its link and the window stays for the bill after it.
        Dim invNo = CStr(Session.Scalar("select InvNo from tblSales where InvID=" & inv))
        t = UI.Run(Function()
                       f.txtSearchReturn.Text = invNo
                       ' OnKeyDown is protected on Control, so it is reached by reflection with
                       ' the NonPublic and Instance flags. Invoking it raises the box's KeyDown
                       ' with Enter, as a key press would.
                       GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtSearchReturn, {New KeyEventArgs(Keys.Enter)})
                       f.txtSearch.Text = code
                       f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Return))
                       ' The return lookup, a fresh scan and the save run in one UI.Run call, and
                       ' the save's task is handed back for the wait below.
                       Return f.SaveThisTransaction()
                   End Function)
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' The newest bill of the item is the second one. A positive OriginalSalesInvID on it shows
        ' the link was stored.
        Assert.True(CLng(Session.Scalar("select OriginalSalesInvID from tblSales where InvID=(select max(InvID) from tblSalesItem where ItemID=" & id & ")")) > 0)
        ' The window is still visible after this save, so it was not closed.
        Assert.True(UI.Run(Function() f.Visible))
        ' A bill that names the sale it takes back keeps that sale when it is reopened.
        Session.Scalar("update tblSales set originalsalesinvid=" & inv & " where InvID=" & inv)
        Dim original = UI.Run(Function()
                                  LoadForm("", True, CLng(inv), False, vt, 1)
                                  ' lblReturnDetails.Tag is read from the window just opened,
                                  ' inside the same call that opens it.
                                  Return Opened(Of frmTouchEntry)().lblReturnDetails.Tag
                              End Function)
        ' Val then CLng accept the Tag whether it holds a number or text.
        Assert.Equal(CLng(inv), CLng(Val(original)))
        m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' A touch type with the cash desk switched on, in tblvchtypeGenSettings, still saves a bill
    ''' paid at the counter.
    ''' </summary>
    <Fact>
    Public Sub Touch_Entry_Counter_Bill_Saved_With_The_Cash_Desk_On()
        Session.Login()
        Dim code = "SK" & Now.Ticks Mod 100000000, id = NewItem(code, "60")
        Dim vt = NewSalesType(True, 0)
        ' The setting is switched on after NewSalesType, and only for this type's row.
        Call New sqlControl().Execute("update tblvchtypeGenSettings set BlnEnabled=1 where SettingsName='blnCashDesk' and VchTypeID=" & vt)
        UI.TakeMessages()
        ' A bill paid at the cash counter opens no cash desk: it has no cash desk row, and is saved.
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmTouchEntry)()
                           w.txtSearch.Text = code
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           ' Index 3 of the payment box is the Counter mode, as the stored MOP
                           ' below shows.
                           w.cmbMOP.SelectedIndex = 3
                           Return w.SaveThisTransaction()
                       End Function)
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        ' The newest bill of the item carries MOP "Counter".
        Assert.Equal("Counter", Session.Scalar("select MOP from tblSales where InvID=(select max(InvID) from tblSalesItem where ItemID=" & id & ")"))
    End Sub

    ''' <summary>
    ''' Reads a scale bill label that points at a logged weighing. It checks that the item's line is
    ''' added once, even though the item has two stock batches.
    ''' </summary>
    <Fact>
    Public Sub Touch_Entry_Scale_Bill_Adds_Each_Weighed_Item_Once()
        Session.Login()
        ' n is used three ways: in the item code, as its PLU number, and cut to four digits as the
        ' bill number on the label.
        Dim n = Now.Ticks Mod 100000000, code = "SL" & n, id = NewItem(code, "60")
        Dim vt = NewSalesType(True, 0)
        Dim cn As New sqlControl
        ' The item has a second batch, and the scale knows it by its PLU number.
        cn.Execute("update tblItemMaster set PLUNo='" & n & "' where ItemID=" & id)
        ' The copy appends 'B' to BatchUnique and BatchCode and takes the next itemStockGroupId
        ' above the table's highest. The item so gets a second batch distinct from its first.
        cn.Execute("insert into tblItemStock (ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,UnitID,Unit1,Unit1Conv,itemStockGroupId,ActiveStatus) select ItemID,BatchUnique+'B',BatchCode+'B',MRP,Prate,Crate,Srate1,UnitID,Unit1,Unit1Conv,(select max(itemStockGroupId)+1 from tblItemStock),ActiveStatus from tblItemStock where ItemID=" & id)
        ' Exception text followed by the row count gives "1" only when there is no exception text
        ' and one row was inserted.
        Assert.Equal("1", cn.Exception & cn.RecordCount)
        ' The bill's scale labels start "ZZ", then machine (2), bill number (4) and date (6): scale 01's bill weighed 1.5 of it on 5 March 2024.
        cn.Execute("insert into tblDeviceConfig (VchTypeID,ComputerName,blnInvoice,INcheckDigit,InString) values (" & vt & ",'',1,'ZZ','s=2,m=2,b=4,d=6')")
        ' The weighing log row ties machine '01' and bill n Mod 10000 to the item's code and PLU,
        ' with a quantity of 1.5 at 60.
        cn.Execute("insert into JHMA_Logs (ID,MachineNo,BillNo,BillDate,Itemcode,PluNo,Qty,Price) values (" & n & ",'01'," & n Mod 10000 & ",'05/Mar/2024','" & code & "','" & n & "',1.5,60)")
        UI.TakeMessages()
        Dim lines = UI.Run(Function()
                               LoadForm("", False, 0, False, vt, 1)
                               Dim w = Opened(Of frmTouchEntry)()
                               ' Codes are looked up as batch codes, as the program's setting makes it.
                               DCSApp.blnBatchCode = True
                               w.btnBatchCode.PerformClick()
                               DCSApp.blnBatchCode = False
                               ' The label is ZZ, machine 01, the bill number padded to four
                               ' digits, and the six-digit date part. For n = 23456789 the bill
                               ' part is 6789, so the text begins "ZZ016789".
                               w.txtSearch.Text = "ZZ01" & Format(n Mod 10000, "0000") & "050324"
                               w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                               ' The messages are joined to the summed quantities of column 7.
                               ' "1.5" therefore means no messages and 1.5 over all lines; a
                               ' second line for the other batch would make it 3.
                               Return UI.TakeMessages() & w.dgvItem.Rows.Cast(Of DataGridViewRow).Sum(Function(r) Val(r.Cells(7).Value))
                           End Function)
        ' One line of 1.5, though the item has two batches.
        Assert.Equal("1.5", lines)
    End Sub

    ''' <summary>
    ''' In the touch window, a sold line is costed at the window's own cost centre's average, not at
    ''' the other centre's later one.
    ''' </summary>
    <Fact>
    Public Sub Touch_Entry_Line_Costs_Its_Cost_Centres_Average_Rate()
        Session.Login()
        Dim code = "SW" & Now.Ticks Mod 100000000, id = NewItem(code, "60")
        Dim vt = NewSalesType(True, 0)
        Dim batch = Session.Scalar("select BatchUnique from tblItemStock where ItemID=" & id)
        UI.TakeMessages()
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmTouchEntry)()
                           ' The costs are seeded for the cost centre the window shows on opening,
                           ' read from the ItemData of its selected entry.
                           AverageCosts(id, batch, w.cmbCostCentre.ItemData(w.cmbCostCentre.SelectedIndex))
                           w.txtSearch.Text = code
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           w.cmbMOP.SelectedIndex = 1
                           Return w.SaveThisTransaction()
                       End Function)
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        ' 40, yesterday's rate at this cost centre, is taken over 50, today's rate at the centre
        ' cc + 1000.
        Assert.Equal(40.0, CDbl(Session.Scalar("select BaseCRate from tblSalesItem where ItemID=" & id)))
    End Sub

    ''' <summary>
    ''' The same costing check in the normal sales window, with one unit entered after the costs are
    ''' seeded.
    ''' </summary>
    <Fact>
    Public Sub Sale_Line_Costs_Its_Cost_Centres_Average_Rate()
        Session.Login()
        Dim code = "SV" & Now.Ticks Mod 100000000, id = NewItem(code, "60")
        Dim vt = NewSalesType(False, 0)
        Dim batch = Session.Scalar("select BatchUnique from tblItemStock where ItemID=" & id)
        UI.TakeMessages()
        Save(UI.Run(Function()
                        LoadForm("", False, 0, False, vt, 1)
                        Dim w = Opened(Of frmtransaction)()
                        AverageCosts(id, batch, w.cmbCostCentre.ItemData(w.cmbCostCentre.SelectedIndex))
                        Enter(w, code, "1")
                        Return w
                    End Function))
        Assert.Equal(40.0, CDbl(Session.Scalar("select BaseCRate from tblSalesItem where ItemID=" & id)))
    End Sub

    ''' <summary>The batch's average cost is 40 in cost centre cc since yesterday, and 50 in another since today.</summary>
    Private Shared Sub AverageCosts(id As Long, batch As Object, cc As Object)
        ' Yesterday's row, at rate 40, belongs to the cost centre passed in.
        Call New sqlControl().Execute("insert into tblStockAvgPerday (id,itemId,BatchUnique,CCID,vchdate,WACrate) values (-1," & id & ",'" & batch & "'," & cc & ",'" & Format(Today.AddDays(-1), "dd/MMM/yyyy") & "',40)")
        ' Today's row, at 50, belongs to cc + 1000, a centre other than cc: with cc at 3, for
        ' instance, it is 1003.
        Call New sqlControl().Execute("insert into tblStockAvgPerday (id,itemId,BatchUnique,CCID,vchdate,WACrate) values (-2," & id & ",'" & batch & "'," & cc + 1000 & ",'" & Format(Today, "dd/MMM/yyyy") & "',50)")
    End Sub

    ''' <summary>
    ''' A customer whose card is an offer with no gift row must still be found by the party search,
    ''' in both the touch window and the normal one.
    ''' </summary>
    <Fact>
    Public Sub Card_Customer_Whose_Offer_Has_No_Gift_Is_Found()
        Session.Login()
        Dim code = "SC" & Now.Ticks Mod 100000000
        ' Both types have offers switched on through the fourth argument; one is in touch mode and
        ' one is not.
        Dim touchType = NewSalesType(True, 0, False, True), vt = NewSalesType(False, 0, False, True)
        ' A customer holding the card of an offer that has no gift row.
        Dim offer = CLng(Session.Scalar("select isnull(max(ID),0)+1 from tblOffer"))
        Session.Scalar("insert into tblOffer (ID,OfferName,activestatus) values (" & offer & ",'" & code & "',1)")
        Dim lid = SchemaTests.NewLedger(code, "10KEY")
        ' CustomerCardID links the ledger to the offer, and no tblOfferGift row is made for it.
        Session.Scalar("update tblLedger set CustomerCardID=" & offer & " where LID=" & lid)
        WithCustomerOffers(
            Sub()
                ' The search runs once per window kind. Each pass drains messages first and
                ' expects none afterwards.
                For Each touch In {True, False}
                    UI.TakeMessages()
                    Dim party = UI.Run(Function()
                                           If touch Then
                                               LoadForm("", False, 0, False, touchType, 1)
                                               Dim t = Opened(Of frmTouchEntry)()
                                               t.txtpartySearch.Text = code
                                               t.txtpartySearch_KeyDown(t.txtpartySearch, New KeyEventArgs(Keys.Return))
                                               ' txtpartyName.Tag holds the LID of the party the
                                               ' search found.
                                               Return t.txtpartyName.Tag
                                           End If
                                           LoadForm("", False, 0, False, vt, 1)
                                           Dim w = Opened(Of frmtransaction)()
                                           w.txtpartySearch.Text = code
                                           w.txtpartySearch_KeyDown(w.txtpartySearch, New KeyEventArgs(Keys.Return))
                                           Return w.txtpartyName.Tag
                                       End Function)
                    Assert.Equal(lid, CLng(Val(party)))
                    Dim m = UI.TakeMessages()
                    Assert.True(m = "", m)
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' Builds a 5% item and shows that a credit sale without a party is refused and writes nothing.
    ''' It then saves the same window in another payment mode and checks tax, bill and round off.
    ''' </summary>
    <Fact>
    Public Sub Sale_Tax_Discount_Round_Off_And_A_Refused_Credit_Sale()
        Session.Login()
        ' An item under an HSN code taxed at GST 5%.
        Dim hsn = "H" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("HSNCode", False, 0)
                   ' Application.OpenForms lists forms in opening order, so Last is the HSN window
                   ' just opened.
                   Dim h = Application.OpenForms.OfType(Of frmHsnCode).Last
                   h.txtHSNCode.Text = hsn
                   h.txtHSNDescription.Text = "Oil"
                   h.cboTaxClass.SelectItem(2)
                   ' The code is added to the window's grid before Save writes it.
                   h.btnaddtoGrid.PerformClick()
                   h.cmdSave.PerformClick()
               End Sub)
        ' The HSN id is looked up by the unique text the window builds: the code followed by " -
        ' Oil".
        Dim code = "SI" & Now.Ticks Mod 100000000 : NewItem(code, "101", hsn:=CLng(Session.Scalar("select HSNID from tblHsnCode where HSNCodeUnique='" & hsn & " - Oil'")))
        ' Round-off index 1 rounds the bill to a whole number, turning 95.445 into 95 here.
        Dim vt = NewSalesType(False, 1)
        Dim party = "SP" & Now.Ticks Mod 100000000 : SchemaTests.NewLedger(party, "10KEY")
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmtransaction)()
                           ' A party chosen and then cleared from the search box leaves the bill without one.
                           FocusTests.ClickAndType(w.txtpartySearch, party & vbCr)
                           w.txtpartySearch.Text = ""
                           Enter(w, code, "1")
                           ' 101 less a 10% bill discount is 90.90 taxable, + 5% GST 4.545 = 95.445, rounded to 95.
                           w.ActiveControl = w.txtDiscper
                           w.txtDiscper.Text = "10"
                           ' Index 1 is the credit mode, which is refused without a party.
                           w.cmbMOP.SelectedIndex = 1
                           Return w
                       End Function)
        ' A credit sale without a party is refused.
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000))
        Assert.Equal("Please choose party for Credit Sale.", UI.TakeMessages())
        ' No row of this type exists, so the refused save wrote nothing.
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblSales where VchTypeID=" & vt)))
        ' Index 0 switches to a mode that needs no party, and the same window is then saved.
        UI.Run(Sub() f.cmbMOP.SelectedIndex = 0)
        Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSales where VchTypeID=" & vt)
        Assert.Equal(4.55, Math.Round(CDbl(Session.Scalar("select TaxAmount from tblSalesItem where InvID=" & inv)), 2))
        Assert.Equal(95D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' RoundOFF is the rounded bill less the unrounded total: 95 - 95.445, negative because the
        ' total was rounded down.
        Assert.Equal(-0.45, Math.Round(CDbl(Session.Scalar("select RoundOFF from tblSales where InvID=" & inv)), 2))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' One line of 70 is saved in three voucher types, each into its own table, and only one of
    ''' them moves stock.
    ''' </summary>
    <Fact>
    Public Sub Order_Quotation_And_Delivery_Note_Save_In_Their_Tables()
        Session.Login()
        Dim code = "SI" & Now.Ticks Mod 100000000, id = NewItem(code, "70")
        UI.TakeMessages()
        ' Each anonymous entry pairs a voucher type with the table its lines go to. Type 18 lines
        ' land in tblSalesItem, beside the sales lines.
        For Each v In {New With {.T = 14, .Table = "tblOrderItem"}, New With {.T = 18, .Table = "tblSalesItem"}, New With {.T = 5, .Table = "tblStockJournalItem"}}
            Dim f = UI.Run(Function()
                               ' The type is passed for both of the last two arguments, as the
                               ' sale tests pass 1, 1 and the return passes 3, 3.
                               LoadForm("", False, 0, False, v.T, v.T)
                               Dim w = Opened(Of frmtransaction)()
                               Enter(w, code, "1")
                               Return w
                           End Function)
            Save(f)
            ' The sum covers only the new item's lines, so 70 means one line of 1 x 70 in that
            ' table.
            Assert.Equal(70D, CDec(Session.Scalar("select sum(INetAmount) from " & v.Table & " where ItemID=" & id)))
        Next
        ' Only the delivery note moves the stock.
        Assert.Equal(-1D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' On a type with preview on, the report designer opens after saving when the Windows print
    ''' scheme has no layout.
    ''' </summary>
    <Fact>
    Public Sub Bill_Saved_With_Preview_Opens_The_Print_Layout_On_Its_Lines()
        Session.Login()
        Dim code = "SI" & Now.Ticks Mod 100000000 : NewItem(code, "70")
        ' The third argument turns on blnshowpreview.
        Dim vt = NewSalesType(False, 0, True)
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, "1")
                           Return w
                       End Function)
        Save(f)
        ' The default Windows scheme has no layout yet: the designer opens on the bill's fields.
        UI.Run(Sub()
                   Assert.Equal("Windows", f.cmbPrintScheme1.Text)
                   ' The newest frmReportDesigner is the one opened by this save.
                   Dim d = Application.OpenForms.OfType(Of frmReportDesigner).Last
                   ' An ItemName entry in the designer's field list shows it was given the bill's
                   ' line fields.
                   Assert.Contains("ItemName", d.chkFields.Items.Cast(Of Object).Select(Function(o) o.ToString))
                   ' The designer is closed so that it does not stay open into later tests.
                   d.Close()
               End Sub)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' Saves bills on the DOS print scheme, one on a preview type and two on seeded type 1, and
    ''' counts the print layout forms after each save.
    ''' </summary>
    <Fact>
    Public Sub Bills_Saved_On_The_Dos_Scheme_In_One_Window_Each_Print_The_Bill()
        Session.Login()
        Dim code = "SD" & Now.Ticks Mod 100000000 : NewItem(code, "70")
        Dim vt = NewSalesType(False, 0, True)
        UI.TakeMessages()
        ' The lambda lists the print layout forms still open. Disposed ones are left out, so a
        ' closed form is not counted.
        Dim layouts = Function() Application.OpenForms.OfType(Of frmPrintDesigner).Where(Function(x) Not x.IsDisposed).ToList
        ' The new type shows the preview; the seeded Sales type prints on save without it, two bills in its window.
        For Each t In {vt, 1L}
            Dim f = UI.Run(Function()
                               LoadForm("", False, 0, False, t, 1)
                               Return Opened(Of frmtransaction)()
                           End Function)
            ' The count is taken after the window opens, so only layouts created by the saves add
            ' to it.
            Dim before = UI.Run(Function() layouts().Count)
            Dim first As String = Nothing
            ' The preview type makes one bill and the seeded type two; the second bill shows
            ' whether the layout is reused.
            For Each qty In If(t = vt, {"1"}, {"1", "2"})
                UI.Run(Sub()
                           ' FindStringExact picks the DOS entry by its text, wherever it sits in
                           ' the list, before each bill is entered.
                           f.cmbPrintScheme1.SelectedIndex = f.cmbPrintScheme1.FindStringExact("DOS")
                           Enter(f, code, qty)
                       End Sub)
                Save(f)
                Dim m = UI.TakeMessages()
                ' The second bill goes through the same print as the first.
                If first Is Nothing Then first = m Else Assert.Equal(first, m)
                UI.Run(Sub()
                           ' The window's print layout stays loaded for the next bill, shown only with preview, on the bill just saved.
                           Dim d = layouts()
                           ' Exactly one layout more than before, after the first bill and the
                           ' second alike, shows that the second bill used the first one's form.
                           Assert.True(d.Count = before + 1, m)
                           Dim shown = d.Where(Function(x) x.Visible).ToList
                           If t = vt Then
                               Assert.True(shown.Count = 1, m)
                               ' The visible layout's preview text contains the item code, so it
                               ' shows the bill just saved.
                               Assert.Contains(code, shown(0).txtPrintPreview.Text)
                           Else
                               Assert.True(shown.Count = 0, m)
                           End If
                       End Sub)
            Next
            ' Closing the window makes the next type start with its own window and its own count.
            UI.Run(Sub() f.Close())
        Next
    End Sub

    ''' <summary>
    ''' Points a card customer earns on one sale reach the offer's target on the next sale. There
    ''' the settling dialog takes 15 points for 50 off.
    ''' </summary>
    <Fact>
    Public Sub Points_Earned_On_A_Sale_Are_Settled_On_The_Next()
        Session.Login()
        Dim code = "SI" & Now.Ticks Mod 100000000, item = NewItem(code, "100")
        Dim vt = NewSalesType(False, 0, False, True)
        WithCustomerOffers(
            Sub()
                ' An offer: 10 points per 100 of the item sold; past 15 points, 50 off the bill and the points settled.
                UI.Run(Sub()
                           ' OpenItemOffer takes the code and the item id and returns the offer
                           ' window to fill.
                           Dim o = OpenItemOffer(code, item)
                           o.txtsales.Text = "100"
                           o.txtPointSales.Text = "10"
                           ' The rule of 10 points per 100 is added with btnAddCum before the
                           ' target and discount are set.
                           o.btnAddCum.PerformClick()
                           o.txttargetpoint.Text = "15"
                           o.txtDiscount.Text = "50"
                           o.cboreachingTarget.Text = "Give a Discount Amount and Settle"
                           o.btnSave.PerformClick()
                       End Sub)
                Dim offer = Session.Scalar("select ID from tblOffer where OfferName='" & code & "'")
                Assert.True(offer IsNot Nothing, UI.TakeMessages())
                ' A customer holding the offer's card.
                UI.Run(Sub()
                           LoadForm("LEDGER", False, 0)
                           Dim l = Opened(Of frmLedger)()
                           l.txtName.Text = code
                           l.txtAliasName.Text = code
                           ' Find with True searches the whole tree, and (0) takes the first node
                           ' keyed 10KEY as the ledger's group.
                           l.trvAccountGroup.SelectedNode = l.trvAccountGroup.Nodes.Find("10KEY", True)(0)
                           l.cboCustomerCard.SelectItem(CInt(offer))
                           l.btnSave.PerformClick()
                       End Sub)
                Dim lid = Session.Scalar("select LID from tblLedger where LName='" & code & "'")
                ' CDec on both sides compares the two ids whatever numeric types the queries
                ' return.
                Assert.Equal(CDec(offer), CDec(Session.Scalar("select CustomerCardID from tblLedger where LID=" & lid)))
                UI.TakeMessages()
                ' sale opens a fresh window of the type for each call, picks the card customer and
                ' enters qty units at 100.
                Dim sale = Function(qty As String) UI.Run(Function()
                                                              LoadForm("", False, 0, False, vt, 1)
                                                              Dim w = Opened(Of frmtransaction)()
                                                              w.txtpartySearch.Text = code
                                                              w.txtpartySearch_KeyDown(w.txtpartySearch, New KeyEventArgs(Keys.Return))
                                                              Enter(w, code, qty)
                                                              Return w
                                                          End Function)
                ' The first sale of 200 earns 20 points.
                Save(sale("2"))
                ' 2 x 100 = 200 earns 200 / 100 x 10 = 20 points.
                Assert.Equal(20.0, CDbl(Session.Scalar("select sum(DrPoint) from tblCCardLedger where CustomerID=" & lid)))
                Assert.Equal("", UI.TakeMessages())
                ' The next sale: the target is reached; the points window settles 15 points for 50 off.
                Dim f = sale("1")
                ' The target message comes when the customer is picked on the second bill, before
                ' it is saved.
                Assert.Contains("reached his target points 20", UI.TakeMessages())
                ' This handler answers the points settling dialog raised during the save by saving
                ' it.
                UI.OnDialog = Sub(d) CType(d, frmcustomerpointsSettling).btnSave.PerformClick()
                Save(f)
                Dim inv = Session.Scalar("select max(InvID) from tblSales where VchTypeID=" & vt)
                Assert.Equal(15.0, CDbl(Session.Scalar("select CustomerpointsSettled from tblSales where InvID=" & inv)))
                ' The 50 off is stored as CashDiscount, and the bill becomes 100 - 50 = 50.
                Assert.Equal(50D, CDec(Session.Scalar("select CashDiscount from tblSales where InvID=" & inv)))
                Assert.Equal(50D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
                ' The settled points leave the point ledger: 20 + 10 earned now - 15 settled.
                Assert.Equal(15.0, CDbl(Session.Scalar("select sum(DrPoint-CrPoint) from tblCCardLedger where CustomerID=" & lid)))
            End Sub)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' An offer whose cost centre list is "1,A,B" must count a sale at A, the middle entry, for
    ''' points.
    ''' </summary>
    <Fact>
    Public Sub Points_Are_Earned_On_A_Sale_At_A_Cost_Centre_In_The_Middle_Of_The_Offers_List()
        Session.Login()
        Dim code = "SM" & Now.Ticks Mod 100000000, item = NewItem(code, "100")
        Dim vt = NewSalesType(False, 0, False, True)
        ' Two cost centres made in the Cost Centre window.
        Dim cc = {code & "A", code & "B"}.Select(Function(n)
                                                    UI.Run(Sub()
                                                               LoadForm("CostCentre", False, 0)
                                                               Dim c = Opened(Of frmCostCentre)()
                                                               c.TxtCostCentre.Text = n
                                                               c.cmdSave.PerformClick()
                                                           End Sub)
                                                    Return CLng(Session.Scalar("select CCID from tblCostCentre where CCName='" & n & "'"))
                                                End Function).ToArray
        WithCustomerOffers(
            Sub()
                ' The cost centre switch is global, so its value is kept and put back in Finally
                ' for later tests.
                Dim before = DCSApp.BlnCostCentre
                Try
                    DCSApp.BlnCostCentre = True
                    ' An offer of 10 points per 100 of the item sold, at cost centres 1 and the two new ones.
                    UI.Run(Sub()
                               Dim o = OpenItemOffer(code, item)
                               ' The list is selected from one comma-joined string of ids, the
                               ' same text tblOffer is expected to store.
                               o.lstCostCentre.SelectItem("1," & cc(0) & "," & cc(1))
                               o.txtsales.Text = "100"
                               o.txtPointSales.Text = "10"
                               o.btnAddCum.PerformClick()
                               o.btnSave.PerformClick()
                           End Sub)
                    Dim offer = Session.Scalar("select ID from tblOffer where OfferName='" & code & "'")
                    Assert.True(offer IsNot Nothing, UI.TakeMessages())
                    Assert.Equal("1," & cc(0) & "," & cc(1), CStr(Session.Scalar("select CCID from tblOffer where ID=" & offer)))
                    UI.Run(Sub()
                               LoadForm("LEDGER", False, 0)
                               Dim l = Opened(Of frmLedger)()
                               l.txtName.Text = code
                               l.txtAliasName.Text = code
                               l.trvAccountGroup.SelectedNode = l.trvAccountGroup.Nodes.Find("10KEY", True)(0)
                               l.cboCustomerCard.SelectItem(CInt(offer))
                               l.btnSave.PerformClick()
                           End Sub)
                    Dim lid = Session.Scalar("select LID from tblLedger where LName='" & code & "'")
                    UI.TakeMessages()
                    ' A sale of 200 at the first new cost centre, the middle one of the offer's list, earns 20 points.
                    Dim f = UI.Run(Function()
                                       LoadForm("", False, 0, False, vt, 1)
                                       Dim w = Opened(Of frmtransaction)()
                                       ' The window's cost centre is set to A before the party and
                                       ' the line are entered.
                                       w.cmbCostCentre.SelectItem(cc(0))
                                       w.txtpartySearch.Text = code
                                       w.txtpartySearch_KeyDown(w.txtpartySearch, New KeyEventArgs(Keys.Return))
                                       Enter(w, code, "2")
                                       Return w
                                   End Function)
                    Save(f)
                    ' The saved bill carries centre A.
                    Assert.Equal(CDec(cc(0)), CDec(Session.Scalar("select CCID from tblSales where InvID=(select max(InvID) from tblSales where VchTypeID=" & vt & ")")))
                    ' Val of the sum & "" turns an empty sum into 0, so a sale with no points
                    ' fails on the value rather than on a cast. 2 x 100 gives 20.
                    Assert.Equal(20.0, CDbl(Val(Session.Scalar("select sum(DrPoint) from tblCCardLedger where CustomerID=" & lid) & "")))
                Finally
                    DCSApp.BlnCostCentre = before
                End Try
            End Sub)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' A bill above the offer's limit issues a gift voucher, whose number is typed into the next
    ''' bill. There an unknown number is refused, and the issued one comes off the bill and is
    ''' marked redeemed against it.
    ''' </summary>
    <Fact>
    Public Sub Gift_Voucher_Issued_On_A_Sale_Is_Typed_Into_The_Next_And_Taken_Off_It()
        Session.Login()
        ' The item costs 5, so quantities 88 and 75 give bills of 440 and 375.
        Dim code = "SG" & Now.Ticks Mod 100000000 : NewItem(code, "5")
        ' The fifth argument turns on BLNAPPLYGIFTVOUCHER.
        Dim vt = NewSalesType(False, 0, False, False, True)
        SchemaTests.NewLedger(code, "10KEY")
        ' An offer: a bill above 300 gives a voucher of 50.
        WithCustomerOffers(Sub() UI.Run(Sub()
                                            ' The offers window is opened through LoadForm with 77
                                            ' and no fifth argument.
                                            LoadForm("", False, 0, False, 77)
                                            Dim o = Opened(Of frmOffers)()
                                            o.txtOfferName.Text = code
                                            o.txtGiftVoucherName.Text = code
                                            o.TxtGiftWhenBillAmtGreater.Text = "300"
                                            o.txtGiftVchAmt.Text = "50"
                                            o.btnSave.PerformClick()
                                        End Sub))
        Assert.True(Session.Scalar("select ID from tblOffer where OfferName='" & code & "'") IsNot Nothing, UI.TakeMessages())
        Dim sale = Function(qty As String) UI.Run(Function()
                                                      LoadForm("", False, 0, False, vt, 1)
                                                      Dim w = Opened(Of frmtransaction)()
                                                      FocusTests.ClickAndType(w.txtpartySearch, code & vbCr)
                                                      Enter(w, code, qty)
                                                      Return w
                                                  End Function)
        ' A bill of 440 issues a voucher of 50.
        UI.OnDialog = Sub(d) CType(d, frmcustomerpointsSettling).btnSave.PerformClick()
        Save(sale("88"))
        Dim first = Session.Scalar("select max(InvID) from tblSales where VchTypeID=" & vt)
        ' The active voucher issued for that bill is found by the type and the bill's InvID.
        Dim no = CStr(Session.Scalar("select GiftVoucherNo from tblGiftVoucher where STATUS='ACTIVE' and SaleVchTypeID=" & vt & " and SaleRefID=" & first))
        Assert.Equal(50D, CDec(Session.Scalar("select GiftVchAmount from tblGiftVoucher where GiftVoucherNo=" & no)))
        ' The next bill of 375: an unknown number is refused, the voucher's is taken off the bill.
        Dim f = sale("75")
        UI.Run(Sub()
                   ' An unknown number typed with Enter leaves the box empty.
                   FocusTests.ClickAndType(f.txtGiftVoucherNo, "999" & vbCr)
                   Assert.Equal("", f.txtGiftVoucherNo.Text)
                   FocusTests.ClickAndType(f.txtGiftVoucherNo, no & vbCr)
                   ' Before saving, the discount shows 50 and the balance 375 - 50 = 325.
                   Assert.Equal(50.0, Val(f.txtGvDiscount.Text))
                   Assert.Equal(325.0, Val(f.lblBalance.Text))
               End Sub)
        Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSales where VchTypeID=" & vt)
        Assert.Equal(no, CStr(Session.Scalar("select GiftVoucherNo from tblSales where InvID=" & inv)))
        Assert.Equal(50.0, CDbl(Session.Scalar("select GiftVoucherAmount from tblSales where InvID=" & inv)))
        Assert.Equal(325.0, CDbl(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' The voucher turns REDEEMED and points to the second bill through RedeemSalesID.
        Assert.Equal("REDEEMED", Session.Scalar("select STATUS from tblGiftVoucher where GiftVoucherNo=" & no))
        Assert.Equal(CDec(inv), CDec(Session.Scalar("select RedeemSalesID from tblGiftVoucher where GiftVoucherNo=" & no)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' An item in the board-rate batch mode whose batch has no board rate yet sells at the item's
    ''' own rate.
    ''' </summary>
    <Fact>
    Public Sub Board_Rate_Item_With_No_Board_Rate_Yet_Sells_At_Its_Own_Rate()
        Session.Login()
        ' A board-rate item whose batch has no board rate saved in the Board Rate window yet.
        Dim code = "SB" & Now.Ticks Mod 100000000, id = NewItem(code, "90", clsBatchModes.BoardRateProductSingleBarcode)
        Dim vt = NewSalesType(False, 0)
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, "2")
                           Return w
                       End Function)
        Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        ' Rate and MRP both keep the item's 90, and 2 x 90 = 180.
        Assert.Equal(90D, CDec(Session.Scalar("select Rate from tblSalesItem where InvID=" & inv)))
        Assert.Equal(90D, CDec(Session.Scalar("select MRP from tblSalesItem where InvID=" & inv)))
        Assert.Equal(180D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' An offer giving one of another item with each one sold adds a free line, priced at the free
    ''' item's purchase rate.
    ''' </summary>
    <Fact>
    Public Sub Free_Item_Of_Another_Product_Given_By_An_Offer_Is_Saved_With_Its_Purchase_Rate()
        Session.Login()
        ' The free item's code is the sold item's code plus "F", at a rate of 30.
        Dim code = "SF" & Now.Ticks Mod 100000000, item = NewItem(code, "100"), free = NewItem(code & "F", "30")
        Dim vt = NewSalesType(False, 0, False, True)
        ' An offer: one of the free item with each one of the item sold.
        Dim offer = CLng(Session.Scalar("select isnull(max(ID),0)+1 from tblOffer"))
        ' The lowest ItemStockID of each item marks its first batch, used as the sold and the
        ' given stock ids.
        Dim sold = CLng(Session.Scalar("select min(ItemStockID) from tblItemStock where ItemID=" & item))
        Dim given = CLng(Session.Scalar("select min(ItemStockID) from tblItemStock where ItemID=" & free))
        ' The offer spans a wide date range and the whole day, with no day limits, so the time the
        ' test runs does not keep it out.
        Session.Scalar("insert into tblOffer (ID,OfferName,OfferStartDate,OfferEndDate,activestatus,SetTimeBoundary,BoundaryFromTime,BoundaryToTime,DayBoundary) values (" & offer & ",'" & code & "','01-Jan-2000','31-Dec-2099',1,0,'00:00:00','23:59:59','')")
        ' One bought gives one free (BuyQty 1, FreeQty 1), with no rationing, no rate change and
        ' no bill amount limit.
        Session.Scalar("insert into tblOfferItems (ID,BuyQty,MaxRationing,OfferType,FreeQty,RateDisPer,FixedRate,SellingItemId,OfferItemId,SellingStockID,OfferStockID,WhenBillAmtGreaterThan) values (" & offer & ",1,0,'Free Quantity of Different Item',1,0,0," & item & "," & free & "," & sold & "," & given & ",0)")
        WithCustomerOffers(
            Sub()
                UI.TakeMessages()
                Dim f = UI.Run(Function()
                                   LoadForm("", False, 0, False, vt, 1)
                                   Dim w = Opened(Of frmtransaction)()
                                   Enter(w, code, "1")
                                   ' The offer button, in the settings panel, adds the free item.
                                   w.btnsettings.PerformClick()
                                   w.btnOffer.PerformClick()
                                   Return w
                               End Function)
                Save(f)
            End Sub)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & item)
        ' The free item's line carries 1 in Free.
        Assert.Equal(1D, CDec(Session.Scalar("select Free from tblSalesItem where InvID=" & inv & " and ItemID=" & free)))
        ' The free line keeps the free item's purchase rate (80, as NewItem makes it).
        Assert.Equal(80D, CDec(Session.Scalar("select Prate from tblSalesItem where InvID=" & inv & " and ItemID=" & free)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' A tax percent typed while the bill's tax mode is NONE must not drop the line from the total.
    ''' </summary>
    <Fact>
    Public Sub Tax_Percent_Typed_On_A_Bill_Without_Tax_Keeps_The_Line_In_The_Total()
        Session.Login()
        Dim code = "SN" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        ' A sales type whose tax percent can be typed on the line.
        Dim vt = NewSalesType(False, 0, editTaxPer:=True)
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmtransaction)()
                           ' The bill is made without tax: NONE (tax mode 3) chosen in its box.
                           w.ActiveControl = w.cmbTaxMode
                           w.cmbTaxMode.SelectItem(3)
                           w.txtSearch.Text = code
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           ' A tax percent of 5 is typed on the line all the same.
                           w.txtTaxPer.Text = "5"
                           w.txtQty.Text = "1"
                           ' btnFill adds the line from the entry boxes: 1 of the item at 100,
                           ' with 5 typed as its tax.
                           w.btnFill.PerformClick()
                           Return w
                       End Function)
        Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        ' No tax on the bill: the line is worth its 100.
        Assert.Equal(100D, CDec(Session.Scalar("select INetAmount from tblSalesItem where InvID=" & inv)))
        Assert.Equal(100D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' It is posted as a sale without tax (ledger 40).
        Assert.Equal(100D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where DrLID=40 and VchTypeID=" & vt & " and RefID=" & inv)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' A prefix holding a single quote is saved and, after an edit, saved again over the same bill.
    ''' </summary>
    <Fact>
    Public Sub Sale_Of_A_Type_Whose_Prefix_Has_A_Quote_Is_Saved_And_Saved_Again()
        Session.Login()
        Dim code = "SP" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        Dim vt = NewSalesType(False, 0)
        ' The doubled quote in 'D''' writes the prefix D'.
        Call New sqlControl().Execute("update tblVchType set Prefix='D''' where VchTypeID=" & vt)
        UI.TakeMessages()
        Save(UI.Run(Function()
                        LoadForm("", False, 0, False, vt, 1)
                        Dim w = Opened(Of frmtransaction)()
                        Enter(w, code, "1")
                        Return w
                    End Function))
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Assert.Equal("D'", Session.Scalar("select Prefix from tblSales where InvID=" & inv))
        ' Reopened with 2, it is saved over itself.
        Save(UI.Run(Function()
                        LoadForm("", True, CLng(inv), False, vt, 1)
                        Dim w = Opened(Of frmtransaction)()
                        w.DGVItem.Item(7, 0).Value = 2
                        Return w
                    End Function))
        ' Prefix and BillAmt come back in one query: the D' is kept and the bill is 2 x 100 = 200.
        Assert.Equal("D'|200", Session.Scalar("select Prefix + '|' + cast(BillAmt as varchar(20)) from tblSales where InvID=" & inv))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' Two orders with the same line, pulled together into one touch bill, merge into one line
    ''' carrying both quantities and both item discounts.
    ''' </summary>
    <Fact>
    Public Sub Orders_With_The_Same_Line_Pulled_Into_A_Touch_Bill_Add_Up_Their_Item_Discounts()
        Session.Login()
        Dim code = "SO" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        Dim vt = NewSalesType(True, 0)
        ' OrderVchTypeIds is set to '14', the type of the orders saved below.
        Call New sqlControl().Execute("update tblVchType set OrderVchTypeIds='14' where VchTypeID=" & vt)
        ' Two sales orders of 1 x 100 less 10.
        For n = 1 To 2
            Save(UI.Run(Function()
                            LoadForm("", False, 0, False, 14, 14)
                            Dim w = Opened(Of frmtransaction)()
                            w.txtSearch.Text = code
                            w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                            ' The quantity and item discount are typed before btnFill adds the
                            ' line.
                            w.txtQty.Text = "1" : w.txtItemDiscAmount.Text = "10"
                            w.btnFill.PerformClick()
                            Return w
                        End Function))
        Next
        ' The two order ids come back as "min,max" and are split into strings to compare with
        ' column 0 of the order list.
        Dim orders = CStr(Session.Scalar("select cast(min(InvId) as varchar) + ',' + cast(max(InvId) as varchar) from tblOrderItem where ItemId=" & id)).Split(","c)
        UI.TakeMessages()
        ' The touch bill's settings panel opens its list of the orders to pull in; both are ticked.
        Dim line = UI.Run(Function()
                              LoadForm("", False, 0, False, vt, 1)
                              Dim w = Opened(Of frmTouchEntry)()
                              ' Button1 then btnConvert lead to the order list, and btnOrder is
                              ' checked to pick orders.
                              w.Button1.PerformClick()
                              w.btnConvert.PerformClick()
                              w.btnOrder.Checked = True
                              For Each r As DataGridViewRow In w.DGVBillSearch.Rows
                                  ' Ticking Processed marks a row to pull in, and the current cell
                                  ' is moved onto that row too.
                                  If orders.Contains(r.Cells(0).Value & "") Then r.Cells("Processed").Value = True : w.DGVBillSearch.CurrentCell = r.Cells(1)
                              Next
                              w.btnOKHold.PerformClick()
                              ' Column 7 is the quantity and column 15 the item discount. "2|20"
                              ' with no messages means one line of 2 carrying 10 + 10.
                              Return Val(w.dgvItem(7, 0).Value) & "|" & Val(w.dgvItem(15, 0).Value) & UI.TakeMessages()
                          End Function)
        Assert.Equal("2|20", line)
    End Sub

    ''' <summary>
    ''' An order holding the same line twice, each at 1% flood cess, is pulled into a sale. The line
    ''' merges to quantity 2 and discount 20, but the cess percent stays 1.
    ''' </summary>
    <Fact>
    Public Sub Order_With_The_Same_Line_Twice_Pulled_Into_A_Sale_Adds_Up_Its_Item_Discounts_At_One_Flood_Cess_Percent()
        Session.Login()
        Dim code = "SF" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        Dim vt = NewSalesType(False, 0)
        Call New sqlControl().Execute("update tblVchType set OrderVchTypeIds='14' where VchTypeID=" & vt)
        ' One sales order holding the line 1 x 100 less 10 twice, each at 1% flood cess; its header holds no narration, other expense or net amount.
        Save(UI.Run(Function()
                        LoadForm("", False, 0, False, 14, 14)
                        Dim w = Opened(Of frmtransaction)()
                        ' The loop adds the identical line twice to one order.
                        For n = 1 To 2
                            w.txtSearch.Text = code
                            w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                            w.txtQty.Text = "1" : w.txtItemDiscAmount.Text = "10"
                            w.btnFill.PerformClick()
                        Next
                        Return w
                    End Function))
        Dim order = CStr(Session.Scalar("select max(InvId) from tblOrderItem where ItemId=" & id))
        ' Both lines get 1% flood cess directly in the table after saving.
        Call New sqlControl().Execute("update tblOrderItem set IFloodCessPer=1 where InvId=" & order)
        ' Narration, other expense and net amount are set to NULL in the header, so the pull has
        ' to cope with missing header values.
        Call New sqlControl().Execute("update tblOrder set UserNarration=null, OtherExpense=null, NetAmount=null where InvId=" & order)
        UI.TakeMessages()
        ' The sale's settings panel opens its list of the orders to pull in; this one is ticked.
        Dim line = UI.Run(Function()
                              LoadForm("", False, 0, False, vt, 1)
                              Dim w = Opened(Of frmtransaction)()
                              w.btnsettings.PerformClick()
                              w.btnConvert.PerformClick()
                              ' Here btnOrder is clicked, where the touch test sets Checked
                              ' instead.
                              w.btnOrder.PerformClick()
                              For Each r As DataGridViewRow In w.DGVBillSearch.Rows
                                  If r.Cells(0).Value & "" = order Then r.Cells("Processed").Value = True : w.DGVBillSearch.CurrentCell = r.Cells(1)
                              Next
                              w.btnOKHold.PerformClick()
                              ' Column 31 is the flood cess percent; adding the two lines'
                              ' percents would show 2.
                              Return Val(w.DGVItem(7, 0).Value) & "|" & Val(w.DGVItem(15, 0).Value) & "|" & Val(w.DGVItem(31, 0).Value) & UI.TakeMessages()
                          End Function)
        Assert.Equal("2|20|1", line)
    End Sub

    ''' <summary>
    ''' Cancelling a saved bill keeps its row, flagged cancelled, while its stock and postings go.
    ''' </summary>
    <Fact>
    Public Sub Sale_Cancelled_In_Its_Window_Is_Stored_Cancelled_And_Gives_Its_Stock_Back()
        Session.Login()
        Dim code = "SX" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        UI.TakeMessages()
        Save(UI.Run(Function()
                        LoadForm("", False, 0, False, 1, 1)
                        Dim w = Opened(Of frmtransaction)()
                        Enter(w, code, "2")
                        Return w
                    End Function))
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id))
        ' Reopened, it is cancelled with its Cancel button and the question answered Yes; the window then turns to a new bill.
        UI.Answers.Enqueue(DialogResult.Yes)
        Dim f = UI.Run(Function()
                           LoadForm("", True, inv, False, 1, 1)
                           Dim w = Opened(Of frmtransaction)()
                           w.btnCancel.PerformClick()
                           Return w
                       End Function)
        ' Polls for up to a minute at 500 ms for the balance to read 0, the sign that the window
        ' moved on to a new bill.
        For i = 1 To 120
            If Val(UI.Run(Function() f.lblBalance.Text)) = 0 Then Exit For
            Thread.Sleep(500)
        Next
        Assert.Equal("Are you sure you want to cancel this Voucher", UI.TakeMessages())
        ' Stored cancelled, not held; its stock and accounts are gone.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblSales where cancelled=1 and blnHold=0 and InvID=" & inv)))
        ' Stock is back from -2 to 0.
        Assert.Equal(0D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblVoucher where VchTypeID=1 and RefID=" & inv)))
    End Sub

    ''' <summary>
    ''' A mobile number typed for the general customer creates a new ledger dated with the
    ''' application date.
    ''' </summary>
    <Fact>
    Public Sub Customer_Created_From_The_Mobile_Number_Is_Entered_On_The_Application_Date()
        Session.Login()
        ' A sales type that shows the party details, the mobile number among them.
        Dim vt = NewSalesType(False, 0, partyDetails:=True)
        ' The number is "9" followed by nine tick digits padded with zeros, so 12345 gives
        ' "9000012345", ten digits.
        Dim mobile = "9" & (Now.Ticks Mod 1000000000).ToString("000000000")
        UI.TakeMessages()
        ' The general customer is chosen, a mobile number typed for it and the box left; the new customer is created.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub()
                   LoadForm("", False, 0, False, vt, 1)
                   Dim w = Opened(Of frmtransaction)()
                   FocusTests.ClickAndType(w.txtpartySearch, "<GENERAL CUSTOMER>" & vbCr)
                   FocusTests.ClickAndType(w.txtMobileNo, mobile)
                   ' Clicking into the item search box with no text moves focus off the mobile
                   ' box, which is how it is left here.
                   FocusTests.ClickAndType(w.txtSearch, "")
               End Sub)
        Try
            Assert.Equal("This is a new customer do you want to create this customer now? ", UI.TakeMessages())
            ' Entrydate is compared with DCSApp.AppDate, the program's working date, rather than
            ' the computer's clock.
            Assert.Equal(DCSApp.AppDate.Date, CDate(Session.Scalar("select Entrydate from tblLedger where MobileNo='" & mobile & "'")))
        Finally
            ' The new customer shares the general customer's alias, which other tests look up.
            Session.Scalar("delete from tblLedger where MobileNo='" & mobile & "'")
        End Try
    End Sub

    ''' <summary>
    ''' The normal window's version of the counter test: with the cash desk switch on, a bill paid
    ''' at the counter still saves.
    ''' </summary>
    <Fact>
    Public Sub Counter_Sale_Of_A_Type_With_The_Cash_Desk_Is_Saved()
        Session.Login()
        Dim code = "SK" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        Dim vt = NewSalesType(False, 0)
        Call New sqlControl().Execute("update tblvchtypeGenSettings set BlnEnabled=1 where SettingsName='blnCashDesk' and VchTypeID=" & vt)
        UI.TakeMessages()
        ' Paid at the counter: the cash desk does not open and the bill has no cash desk row.
        Save(UI.Run(Function()
                        LoadForm("", False, 0, False, vt, 1)
                        Dim w = Opened(Of frmtransaction)()
                        Enter(w, code, "1")
                        w.cmbMOP.SelectedIndex = 3
                        Return w
                    End Function))
        ' The type is new, so its only bill is this one, at 1 x 100.
        Assert.Equal(100D, CDec(Session.Scalar("select BillAmt from tblSales where VchTypeID=" & vt)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>
    ''' Scale labels and QR codes for the same weighing put the rate on the line with its two
    ''' decimals.
    ''' </summary>
    <Fact>
    Public Sub Weighing_Barcode_And_QR_Code_Rates_Keep_Their_Decimals()
        Session.Login()
        Dim code = "SW" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        ' The batch code goes into the label, and its length sets the width of the Batch field in
        ' the layout.
        Dim batch = CStr(Session.Scalar("select BatchCode from tblItemStock where ItemID=" & id))
        Dim vt = NewSalesType(False, 0)
        ' The item box reads barcodes; the type's scale labels start with 21 or 22, then the batch, weight, rate and rate decimals.
        Call New sqlControl().Execute("update tblVchType set SmartSearchBehavourMode=2 where VchTypeID=" & vt)
        ' QR codes, after a $, have the same layout; each adds its line.
        Dim layout = "21/22,Batch=" & batch.Length & ",Weight=5,Rate=4,RateDecimal=2"
        ' The QR layout is the same fields after "$", and "$" is what marks a scan as a QR code.
        Call New sqlControl().Execute("insert into tblDeviceConfig (VchTypeID,BlnBarcode,BCString,BlnQRcode,QRCodeIdentify,QRCodeString,ComputerName) values (" & vt & ",1,'" & layout & "',1,'$','$," & layout & "','')")
        UI.TakeMessages()
        ' A label of 1.000 kg at 12.05, then a QR code of the same.
        Dim rate = UI.Run(Function()
                              LoadForm("", False, 0, False, vt, 1)
                              Dim w = Opened(Of frmtransaction)()
                              ' The label is 22, the batch, weight 01000, rate 0012 and decimals
                              ' 05, which together make 12.05.
                              w.txtSearch.Text = "22" & batch & "01000" & "0012" & "05"
                              w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                              ' The rate box is read right after the label, before the QR code is
                              ' scanned.
                              Dim label = Val(w.txtrate.Text)
                              w.txtSearch.Text = "$22" & batch & "01000" & "0012" & "05"
                              w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                              ' Column 9 of the first line is its rate. The result joins both
                              ' rates and then any messages.
                              Return label & "|" & Val(w.DGVItem(9, 0).Value) & UI.TakeMessages()
                          End Function)
        Assert.Equal("12.05|12.05", rate)
    End Sub

    ''' <summary>
    ''' A gift voucher taken off a bill saved in the quiet mode used for imports is still marked
    ''' redeemed.
    ''' </summary>
    <Fact>
    Public Sub Gift_Voucher_Of_A_Sale_Saved_Without_Messages_Is_Redeemed()
        Session.Login()
        Dim code = "SV" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        Dim vt = NewSalesType(False, 0, gift:=True)
        ' An active voucher of 10 off any bill.
        Dim gift = CLng(Session.Scalar("select isnull(max(ID),0)+1 from tblOfferGift"))
        Dim no = CLng(Session.Scalar("select isnull(max(GiftVoucherNo),0)+1 from tblGiftVoucher"))
        ' GiftCategoryWise 0 and EligibilityBillAmount 0 are what let the voucher apply to a bill
        ' of any amount and items.
        Session.Scalar("insert into tblOfferGift (ID,GiftCategoryWise,EligibilityBillAmount) values (" & gift & ",0,0)")
        ' The voucher id is worked out inside the insert from the table's current highest.
        Session.Scalar("insert into tblGiftVoucher (GIftVoucherID,GiftVoucherNo,GiftVchAmount,GiftVchStartDate,GiftVchEndDate,OfferGiftID,STATUS) select isnull(max(GIftVoucherID),0)+1," & no & ",10,'01-Jan-2000','31-Dec-2099'," & gift & ",'ACTIVE' from tblGiftVoucher")
        UI.TakeMessages()
        ' The bill takes the voucher off and is saved as an import saves it, without messages.
        Dim t = UI.Run(Function()
                           LoadForm("", False, 0, False, vt, 1)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, "1")
                           FocusTests.ClickAndType(w.txtGiftVoucherNo, no & vbCr)
                           Return w.SaveThisTransaction(True)
                       End Function)
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        ' An empty result shows that the quiet save finished without error text.
        Assert.Equal("", t.Result)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        ' 100 less the voucher's 10.
        Assert.Equal(90D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        ' Status and bill id are read together: REDEEMED, and this bill's InvID.
        Assert.Equal("REDEEMED|" & inv, Session.Scalar("select STATUS + '|' + cast(RedeemSalesID as varchar(20)) from tblGiftVoucher where GiftVoucherNo=" & no))
    End Sub
End Class
