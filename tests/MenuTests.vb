''' <summary>Menu entries and windows reached as a new user does, and voucher windows on the demo data.</summary>
Public Class MenuTests
    Implements IDisposable

    ' A test's dialog handler ends with the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears any handler a test left on UI.OnDialog, so the next test's dialogs are not
        ' answered by it. xUnit disposes each test's instance when that test ends.
        UI.OnDialog = Nothing
    End Sub

    Private Shared Function MainMenu(caption As String) As ToolStripMenuItem
        ' Matches the exact caption among the top-level entries of the main menu. If two entries
        ' share a caption, the later one wins. Last throws when none matches, which fails the
        ' test.
        Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent.mnuMain.Items.OfType(Of ToolStripMenuItem).Last(Function(m) m.Text = caption)
    End Function

    ''' <summary>Picks the row whose column col holds value in the search grid g, as a click on it does.</summary>
    Private Shared Sub PickRow(g As DataGridView, col As String, value As String)
        ' Each cell value is joined with "" so that an empty cell compares as an empty string.
        ' First throws if no row holds the value.
        Dim r = g.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(col).Value & "") = value)
        ' Sets CurrentCell as well as Selected, because callers then press the window's buttons or
        ' read CurrentRow, as the double click in the group item test does.
        g.CurrentCell = r.Cells(col)
        r.Selected = True
    End Sub

    <Fact>
    Public Sub Seeded_Voucher_Type_Saves_From_Its_Window()
        Session.Login()
        ' Drains messages left by earlier steps, so the final assertion sees only those that
        ' opening and saving raised.
        UI.TakeMessages()
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", True, 14)
                   Dim w = Opened(Of frmVouchertype)()
                   ' Focus is moved to the button first, as a real click would leave it, so any
                   ' focus or validation handlers run before the save.
                   w.btnSave.Focus()
                   w.btnSave.PerformClick()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
        ' The save must have rewritten LastUpdateDate of row 14. Only its year is compared, so any
        ' date outside 2000 passes.
        Assert.NotEqual(2000, CDate(Session.Scalar("select LastUpdateDate from tblVchType where VchTypeID=14")).Year)
    End Sub

    <Fact>
    Public Sub Orders_And_A_Stock_Transfer_Save_Without_The_Integrity_Warning()
        Session.Login()
        ' Ticks modulo 100000000 gives a suffix of at most eight digits, so each run uses a new
        ' code; ticks ending 123456789 give "IO23456789". NewItem returns the ID used in the
        ' queries below.
        Dim code = "IO" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        ' The value read here is what the Finally block writes back.
        Dim before = AppSettingsManage("blnCostcentre", False)
        AppSettingsManage("blnCostcentre", True, "1")
        Try
            Session.LoginAs("admin", "admin")
            ' Each pair names a voucher type and its header table. The item table is that name
            ' with "Item" appended, so 16 reads tblStockJournal and tblStockJournalItem.
            For Each v In {New With {.T = 15, .Tbl = "tblOrder"}, New With {.T = 90, .Tbl = "tblOrder"}, New With {.T = 16, .Tbl = "tblStockJournal"}}
                UI.TakeMessages()
                ' The window is filled and returned in one UI.Run. The save runs in a second one,
                ' so the task it returns can be waited on with a timeout.
                Dim f = UI.Run(Function()
                                   LoadForm("", False, 0, False, v.T, v.T)
                                   Dim w = Opened(Of frmtransaction)()
                                   Enter(w, code, "2")
                                   Return w
                               End Function)
                Dim t = UI.Run(Function() f.SaveThisTransaction())
                ' Waits at most 60 seconds. On a timeout, the pending messages go into the failure
                ' text.
                Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
                Dim inv = Session.Scalar("select max(InvID) from " & v.Tbl & "Item where ItemID=" & id)
                ' Type and status are joined with a space, so "15 " is matched only when VchTypeID
                ' is right and IntegrityStatus adds nothing to the string.
                Assert.Equal(v.T & " ", Session.Scalar("select VchTypeID from " & v.Tbl & " where InvID=" & inv) & " " & Session.Scalar("select IntegrityStatus from " & v.Tbl & " where InvID=" & inv))
            Next
        Finally
            ' Restores the setting even after a failed assertion, then logs in again so later
            ' tests start from the original session.
            AppSettingsManage("blnCostcentre", True, before)
            Session.LoginAs("admin", "admin")
        End Try
    End Sub

    <Fact>
    Public Sub Offers_Window_Opens_Cleanly()
        Session.Login()
        Session.WithCustomerOffers(Sub()
                                       UI.TakeMessages()
                                       ' Messages are drained just before, so only those raised by
                                       ' opening this window are checked.
                                       UI.Run(Sub() LoadForm("", False, 0, False, 77))
                                       Assert.Equal("", UI.TakeMessages())
                                   End Sub)
    End Sub

    <Fact>
    Public Sub Product_Group_Is_Edited_And_Deleted_From_Its_Search()
        Session.Login()
        Dim name = "PG" & Now.Ticks Mod 100000000
        UI.TakeMessages()
        UI.Run(Sub()
                   LoadForm("ProductGroup")
                   Dim f = Opened(Of frmProductGroup)()
                   f.txtProductGroupName.Text = name
                   f.btnSave.PerformClick()
                   f.btnSearch.PerformClick()
                   ' The search opens in the shared default frmSearchFast instance, which is read
                   ' through My.Forms instead of through a held reference.
                   Dim s = Global.ZensaNo.My.MyProject.Forms.frmSearchFast
                   PickRow(s.DGVsearch, "PGName", name)
                   s.btnEdit.PerformClick()
                   ' The edit button reopens the product group window, which must show the saved
                   ' name.
                   Dim e = Opened(Of frmProductGroup)()
                   Assert.Equal(name, e.txtProductGroupName.Text)
                   e.txtProductGroupName.Text = name & "E"
                   e.btnSave.PerformClick()
               End Sub)
        ' The ID is read before the delete, so the last check can look for that exact row.
        Dim id = Session.Scalar("select PGID from tblProductGroup where PGName='" & name & "E'")
        ' Edited in place: the group is renamed, not saved again under the new name.
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblProductGroup where PGName='" & name & "'")))
        ' This queued Yes is consumed by the delete's confirmation.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub()
                   LoadForm("ProductGroup")
                   Opened(Of frmProductGroup)().btnSearch.PerformClick()
                   Dim s = Global.ZensaNo.My.MyProject.Forms.frmSearchFast
                   PickRow(s.DGVsearch, "PGName", name & "E")
                   s.btnDelete.PerformClick()
               End Sub)
        ' Checked by ID, so the row must be gone, not merely renamed.
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblProductGroup where PGID=" & id)))
        Assert.DoesNotContain("CommandText", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Group_Item_Saves_The_Finished_Product_Picked_By_Name()
        Session.Login()
        ' Both codes take the same kind of suffix; the GF and GR prefixes keep them apart even
        ' when the suffixes match.
        Dim fin = "GF" & Now.Ticks Mod 100000000, raw = "GR" & Now.Ticks Mod 100000000
        Dim finId = NewItem(fin, "100"), rawId = NewItem(raw, "10")
        Dim pick = Sub(box As TextBox, code As String)
                       ' Typing opens the item look-up; a double click on the item's row picks it.
                       box.Text = code & " ITEM"
                       Dim s = Global.ZensaNo.My.MyProject.Forms.frmSubwindow
                       PickRow(s.DGVsearch, "ItemCode", code)
                       ' OnCellDoubleClick is protected, so it is invoked by reflection with
                       ' column 2 and the row PickRow made current, raising the grid's
                       ' CellDoubleClick handlers.
                       GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s.DGVsearch, {New DataGridViewCellEventArgs(2, s.DGVsearch.CurrentRow.Index)})
                   End Sub
        UI.Run(Sub()
                   LoadForm("GROUPITEM")
                   Dim f = Opened(Of frmGroupItem)()
                   pick(f.txtFinishedItem, fin)
                   pick(f.txtItemName, raw)
                   ' Enter reaches the raw material box through the protected OnKeyDown, so its
                   ' KeyDown handlers run before the quantity is set.
                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txtItemName, {New KeyEventArgs(Keys.Enter)})
                   f.txtQty.Text = "3"
                   f.btnFill.PerformClick()
                   f.BtnSave.PerformClick()
               End Sub)
        ' CLng throws if no master row exists for the raw material.
        Assert.Equal(finId, CLng(Session.Scalar("select FinishedItemID from tblGroupItemMaster where RawMaterialItemID=" & rawId)))
    End Sub
    <Fact>
    Public Sub Tools_Menu_Opens_The_Price_List_Updater_And_Clear_All_Data_Clears_Behind_The_Support_Login()
        Session.Login()
        UI.Run(Sub()
                   ' A string index on DropDownItems finds the item by its Name, not its caption.
                   MainMenu("Tools").DropDownItems("mnuToolsPricelistUpdator").PerformClick()
                   Assert.NotNull(Opened(Of frmPricelist)())
               End Sub)
        ' The current company is kept so the Finally block can reopen it. The clear runs on a new
        ' company holding one item.
        Dim home = DCSApp.CompanyCode
        Dim code = ToolsTests.CreateCompany("Clear Co")
        Try
            ToolsTests.OpenCompany(code)
            NewItem("CL1", "10")
            ' Fills and confirms the password window that the clear opens.
            UI.OnDialog = Sub(f)
                              Dim p = CType(f, frmpassword)
                              p.txtusername.Text = "SUPPORTADMIN"
                              p.txtpassword.Text = "<admin-password>"
                              p.ButOk.PerformClick()
                          End Sub
            UI.TakeMessages()
            UI.Answers.Enqueue(DialogResult.Yes)
            UI.Run(Sub() MainMenu("Tools").DropDownItems("mnuToolsClear all Data").PerformClick())
            ' EndsWith allows earlier messages, but the text must match the program's wording
            ' exactly.
            Assert.EndsWith("All data cleared successfuly", UI.TakeMessages())
            ' The program is usable again once the support login has closed.
            Assert.True(UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmMDIParent.Enabled))
            ' Counted in the new company, whose only item was CL1.
            Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblItemMaster")))
        Finally
            ' Reset here as well as in Dispose, so reopening the home company never meets this
            ' handler.
            UI.OnDialog = Nothing
            ToolsTests.OpenCompany(home)
        End Try
    End Sub

    <Fact>
    Public Sub Currency_Exchange_Opens_From_Its_Menu_And_Saves_A_Rate()
        Session.Login()
        ' Counting before and after, instead of checking existence, allows rows that earlier runs
        ' left with the same rate.
        Dim before = CInt(Session.Scalar("select count(*) from tblCurrencyDetail where CurrencyID=2 and Conversion=22.5"))
        UI.Run(Sub()
                   Global.ZensaNo.My.MyProject.Forms.frmMDIParent.tsmCurrencyExchange.PerformClick()
                   Dim f = Opened(Of FrmCurrencyExchage)()
                   f.dgvExchange(0, 0).Value = "SAR"
                   f.dgvExchange(1, 0).Value = "22.5"
                   f.dgvExchange.Rows.Add()
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(before + 1, CInt(Session.Scalar("select count(*) from tblCurrencyDetail where CurrencyID=2 and Conversion=22.5")))
    End Sub

    <Fact>
    Public Sub Analysis_Menu_Lists_The_Gift_Voucher_View_Beside_The_DashBoard()
        Session.Login()
        ' Admin may open both; the gift voucher view needs the customer offers of the software version.
        Assert.True(SoftwareFEatures.CustomerOffer)
        ' Captions are read on the UI thread and copied into a list before they leave it.
        Dim items = UI.Run(Function() MainMenu("Analysis").DropDownItems.Cast(Of ToolStripItem).Select(Function(m) m.Text).ToList)
        Assert.Contains("DashBoard", items)
        Assert.Contains("GiftVoucherView", items)
    End Sub
End Class
