''' <summary>
''' Typing and clicking into windows as the keyboard and mouse do: the left button and the keys reach a control as the
''' window messages the display sends (posted to its window, taken by the program's message loop). Under Mono a window
''' made an MDI child after it was shown gets new windows while its old ones stay on top, dead, taking the display's
''' clicks and keys, which posted messages do not show: that part is checked by hand with xdotool.
''' </summary>
Public Class FocusTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.OnDialog = Nothing
    End Sub

    ''' <summary>Clicks c (left button down and up at x, y) and types text into it: each character's key message, Enter as its key down.</summary>
    Friend Shared Sub ClickAndType(c As Control, text As String, Optional x As Integer = 5, Optional y As Integer = 5)
        Post(c, &H201, 1, x, y) : Post(c, &H202, 0, x, y)
        For Each ch In text
            If ch = vbCr Then Post(c, &H100, Keys.Return) : Post(c, &H101, Keys.Return) Else Post(c, &H102, AscW(ch))
        Next
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Friend Shared Sub Post(c As Control, msg As Integer, wParam As Integer, Optional x As Integer = 0, Optional y As Integer = 0)
        Dim m = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(BindingFlags.NonPublic Or BindingFlags.Static).First(Function(p) p.Name = "PostMessage")
        m.Invoke(Nothing, {c.Handle, [Enum].ToObject(m.GetParameters()(1).ParameterType, msg), New IntPtr(wParam), New IntPtr(y << 16 Or x)})
    End Sub

    <Fact>
    Public Sub Bill_Discount_Typed_Into_Its_Box_Is_Saved_And_Posted()
        Session.Login()
        Dim code = "FD" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, 1, 1)
                           Return Opened(Of frmtransaction)()
                       End Function)
        UI.Run(Sub()
                   Enter(f, code, "2")
                   ClickAndType(f.txtDiscper, "10")
                   Assert.Equal("10", f.txtDiscper.Text)
               End Sub)
        SalesTests.Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Assert.Equal(10D, CDec(Session.Scalar("select DiscPer from tblSales where InvID=" & inv)))
        Assert.Equal(180D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        Assert.Equal(0D, CDec(Session.Scalar("select sum(AmountD-AmountC) from tblVoucher where VchTypeID=1 and RefID=" & inv)))
        Assert.Equal(180D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where DrLID=3 and VchTypeID=1 and RefID=" & inv)))
    End Sub

    <Fact>
    Public Sub Item_Offer_And_Gift_Voucher_Typed_Into_The_Offer_Window_Are_Saved()
        Session.Login()
        Dim code = "FO" & Now.Ticks Mod 100000000, item = NewItem(code, "30")
        UI.TakeMessages()
        ' The offer window is open with customer offers on.
        WithCustomerOffers(Sub() UI.Run(Sub()
                   LoadForm("", False, 0, False, 77)
                   Dim f = Opened(Of frmOffers)()
                   ClickAndType(f.txtOfferName, code)
                   f.RbtnItemCate.PerformClick()
                   ' The item by its code and F3, then its quantity and points, added to the offer's grid.
                   ClickAndType(f.txtItem, code)
                   Post(f.txtItem, &H100, Keys.F3) : Post(f.txtItem, &H101, Keys.F3)
                   ClickAndType(f.txtsaleQty, "2")
                   ClickAndType(f.txtPointSales, "5")
                   f.btnAddCum.PerformClick()
                   ' The gift voucher: its name, the bill amount it is given above and its amount.
                   ClickAndType(f.txtGiftVoucherName, code & " GV")
                   ClickAndType(f.TxtGiftWhenBillAmtGreater, "500")
                   ClickAndType(f.txtGiftVchAmt, "50")
                   f.btnSave.PerformClick()
               End Sub))
        Dim id = Session.Scalar("select ID from tblOffer where OfferName='" & code & "'")
        Assert.True(id IsNot Nothing, UI.TakeMessages())
        Assert.Equal(5D, CDec(Session.Scalar("select PointPerSaleValueQty from tblOfferCumilativeItems where TypeID='ItemWise' and ID=" & id & " and ItemCategoryID=" & item)))
        Assert.Equal(code & " GV", Session.Scalar("select GiftVoucherName from tblOfferGift where ID=" & id))
        Assert.Equal(50D, CDec(Session.Scalar("select GiftVchAmt from tblOfferGift where ID=" & id)))
        Assert.Equal(500D, CDec(Session.Scalar("select GiftWhenBillAmtGreater from tblOfferGift where ID=" & id)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Sales_Order_Items_Pulled_Into_An_Invoice_By_The_Order_Assistant_Are_Saved()
        Session.Login()
        Dim code = "FA" & Now.Ticks Mod 100000000, item = NewItem(code, "40")
        ' A customer, and a sales order of 3 for it.
        UI.Run(Sub()
                   LoadForm("LEDGER", False, 0)
                   Dim l = Opened(Of frmLedger)()
                   l.txtName.Text = code
                   l.txtAliasName.Text = code
                   l.trvAccountGroup.SelectedNode = l.trvAccountGroup.Nodes.Find("10KEY", True)(0)
                   l.btnSave.PerformClick()
               End Sub)
        UI.TakeMessages()
        Dim voucher = Function(type As Long) UI.Run(Function()
                                                        LoadForm("", False, 0, False, type, type)
                                                        Dim w = Opened(Of frmtransaction)()
                                                        ClickAndType(w.txtpartySearch, code & vbCr)
                                                        Return w
                                                    End Function)
        Dim o = voucher(14)
        UI.Run(Sub() Enter(o, code, "3"))
        SalesTests.Save(o)
        ' The invoice: Settings opens its panel in front, the Order Assistant lists the order's line, all are taken.
        Dim f = voucher(1)
        UI.OnDialog = Sub(d)
                          Dim a = CType(d, frmOrderAssist)
                          If a.dgvOrders.Rows.Count = 0 Then a.btnCancel.PerformClick() : Return
                          a.btnSelectAll.PerformClick()
                          a.btnOK.PerformClick()
                      End Sub
        UI.Run(Sub()
                   f.btnsettings.PerformClick()
                   Assert.True(f.PanelSettings.Visible)
                   Assert.Equal(0, f.Controls.GetChildIndex(f.PanelSettings))
                   f.btnOrderAssist.PerformClick()
               End Sub)
        SalesTests.Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & item)
        Assert.Equal(3.0, CDbl(Session.Scalar("select Qty from tblSalesItem where ItemID=" & item & " and InvID=" & inv)))
        Assert.Equal(120D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Order_Line_Of_An_Item_Since_Deactivated_Brings_Nothing_Into_The_Invoice_By_The_Order_Assistant()
        Session.Login()
        Dim code = "FD" & Now.Ticks Mod 100000000, other = "FE" & Now.Ticks Mod 100000000, picked = "FF" & Now.Ticks Mod 100000000
        Dim item = NewItem(code, "40"), gone = NewItem(other, "30") : NewItem(picked, "25")
        SchemaTests.NewLedger(code, "10KEY")
        UI.TakeMessages()
        Dim voucher = Function(type As Long) UI.Run(Function()
                                                        LoadForm("", False, 0, False, type, type)
                                                        Dim w = Opened(Of frmtransaction)()
                                                        ClickAndType(w.txtpartySearch, code & vbCr)
                                                        Return w
                                                    End Function)
        ' A sales order of 2 of an item, which is made inactive afterwards, and 3 of another.
        Dim o = voucher(14)
        UI.Run(Sub() Enter(o, other, "2"))
        UI.Run(Sub() Enter(o, code, "3"))
        SalesTests.Save(o)
        Session.Scalar("update tblItemMaster set ActiveStatus=0 where ItemID=" & gone)
        ' The invoice, a third item picked in its entry line, takes both order lines: the inactive item is not found and
        ' brings nothing (not the picked item with its quantity), the other comes in as ordered.
        Dim f = voucher(1)
        UI.OnDialog = Sub(d)
                          Dim a = CType(d, frmOrderAssist)
                          If a.dgvOrders.Rows.Count = 0 Then a.btnCancel.PerformClick() : Return
                          a.btnSelectAll.PerformClick()
                          a.btnOK.PerformClick()
                      End Sub
        UI.Run(Sub()
                   f.txtSearch.Text = picked
                   f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Return))
                   f.btnsettings.PerformClick()
                   f.btnOrderAssist.PerformClick()
               End Sub)
        SalesTests.Save(f)
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & item)
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblSalesItem where InvID=" & inv)))
        Assert.Equal(3.0, CDbl(Session.Scalar("select sum(Qty) from tblSalesItem where InvID=" & inv)))
        Assert.Equal(120D, CDec(Session.Scalar("select BillAmt from tblSales where InvID=" & inv)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Easy_Key_And_Search_Opens_The_Window_Typed()
        Session.Login()
        UI.TakeMessages()
        Dim q = UI.Run(Function()
                           Dim ex = Global.ZensaNo.My.MyProject.Forms.frmExplorer
                           ClickAndType(ex.txtSearch, "Sales Order" & vbCr)
                           Return Global.ZensaNo.My.MyProject.Forms.frmQuickSearch
                       End Function)
        Assert.True(UI.Run(Function() q.Visible), UI.TakeMessages())
        Dim before = UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmtransaction).Count)
        UI.Run(Sub()
                   Dim r = q.DGVSearch.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(4).Value) = "Sales Order")
                   Dim cell = q.DGVSearch.GetCellDisplayRectangle(4, r.Index, False)
                   ClickAndType(q.DGVSearch, "", cell.X + 5, cell.Y + 5)
               End Sub)
        Assert.Equal(before + 1, UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmtransaction).Count))
        Assert.Contains("Sales Order", UI.Run(Function() Opened(Of frmtransaction)().Text))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Tax_Mode_Is_Found_And_Opened_From_The_Edit_Window_And_Other_Searches_Still_Work()
        Session.Login()
        Dim name = "TM" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("TaxMode", False, 0)
                   Dim tm = Application.OpenForms.OfType(Of frmTaxMode).Last
                   ClickAndType(tm.txtTaxMode, name)
                   tm.btnSave.PerformClick()
                   tm.Close()
               End Sub)
        Dim id = Session.Scalar("select TaxModeID from tblTaxMode where TaxMode='" & name & "'")
        Assert.True(id IsNot Nothing, UI.TakeMessages())
        UI.TakeMessages()
        Dim w = UI.Run(Function()
                           LoadForm("BIZ SEARCH")
                           Return Opened(Of frmEditWindow)()
                       End Function)
        Dim search = Function(node As String) UI.Run(Function()
                                                         w.trvMain.SelectedNode = w.trvMain.Nodes(0).Nodes.Cast(Of TreeNode).SelectMany(Function(x) x.Nodes.Cast(Of TreeNode)).First(Function(x) x.Text = node)
                                                         w.btnEdit.PerformClick()
                                                         Return w.SplitContainer1.Panel2.Controls.OfType(Of frmSearchFast).Single
                                                     End Function)
        ' The tax mode searched by its name and its row edited: the Tax Mode window opens on it.
        Dim s = search("TaxMode")
        Assert.Equal("", UI.TakeMessages())
        UI.Run(Sub()
                   ClickAndType(s.txtSearch2, name)
                   Assert.Equal(1, s.DGVsearch.Rows.Count)
                   s.btnEdit.PerformClick()
               End Sub)
        Assert.Equal(name, UI.Run(Function() Application.OpenForms.OfType(Of frmTaxMode).Last.txtTaxMode.Text))
        ' Another search in the same window still lists its own columns.
        s = search("Category")
        Assert.Equal("CategoryID", UI.Run(Function() s.DGVsearch.Columns(0).Name))
        Assert.Equal("", UI.TakeMessages())
    End Sub
End Class
