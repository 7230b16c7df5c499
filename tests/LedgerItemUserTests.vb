''' <summary>
''' Drives the ledger, item master, batch, offer, price list, user group, user, password and
''' software-feature windows the way a user would, by setting their controls and clicking their
''' buttons inside UI.Run, then checks the saved rows through Session.Scalar and the program's
''' messages through UI.TakeMessages. Each test logs in first and builds names from the clock's
''' ticks so that its rows differ from those of earlier runs. SaveBatchItem and NewUser are shared
''' setup steps. Dialog handlers are set before the click that opens the dialog and cleared in
''' Finally. Shared settings such as BlnCostCentre, SoftwareType and the logged-in user are put back
''' in Finally, so a failed test leaves them as it found them.
''' </summary>
Public Class LedgerItemUserTests
    <Fact>
    Public Sub Ledger_Saved_And_Reopened()
        Session.Login()
        ' Ticks Mod 100000000 keeps at most eight digits, so the name is unique between runs but
        ' still short, for example "LEDG" followed by 12345678.
        Dim name = "LEDG" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   ' LoadForm reports whether the window opened, and the messages taken so far
                   ' become the failure text, so a refusal shows its reason.
                   Assert.True(LoadForm("LEDGER", False, 0), UI.TakeMessages())
                   Dim f = Opened(Of frmLedger)()
                   f.txtName.Text = name
                   f.txtAliasName.Text = name
                   f.txtmobile.Text = "9876543210"
                   f.txtOpen.Text = "250"
                   ' Find searches every level of the tree for that key, and (0) takes the first
                   ' match; if the key is missing, indexing the empty result throws.
                   f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                   f.btnSave.PerformClick()
               End Sub)
        ' A missing ledger gives Nothing here, and the next assert fails with whatever the save
        ' reported.
        Dim lid = Session.Scalar("select LID from tblLedger where LName='" & name & "'")
        Assert.True(lid IsNot Nothing, UI.TakeMessages())
        Assert.Equal(250D, CDec(Session.Scalar("select OpBalance from tblLedger where LID=" & lid)))
        ' The opening balance is checked twice: once as the ledger's OpBalance, and once as
        ' type-1005 vouchers that point back to the ledger through RefID and must sum to the same
        ' 250.
        Assert.Equal(250D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=1005 and RefID=" & lid)))
        UI.Run(Sub()
                   ' True and the LID reopen the saved ledger for editing, so the asserts below
                   ' read what the form loaded back from the database.
                   LoadForm("LEDGER", True, CLng(lid))
                   Dim f = Opened(Of frmLedger)()
                   Assert.Equal(name, f.txtName.Text)
                   Assert.Equal("9876543210", f.txtmobile.Text)
                   f.txtmobile.Text = "9000000001"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("9000000001", CStr(Session.Scalar("select MobileNo from tblLedger where LID=" & lid)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>A bank account number is kept as typed, leading zeros and all its digits, on save and on edit.</summary>
    <Fact>
    Public Sub Ledger_Bank_Account_Number_Kept_As_Typed()
        Session.Login()
        Dim name = "LBAN" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("LEDGER", False, 0)
                   Dim f = Opened(Of frmLedger)()
                   f.txtName.Text = name
                   f.txtAliasName.Text = name
                   ' Eighteen digits with two leading zeros; a value held as a number would drop
                   ' the zeros, and past fifteen significant digits a Double loses the last ones.
                   f.txtBankAccountNo.Text = "001234567890123456"
                   f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                   f.btnSave.PerformClick()
               End Sub)
        Dim lid = Session.Scalar("select LID from tblLedger where LName='" & name & "'")
        Assert.True(lid IsNot Nothing, UI.TakeMessages())
        ' Compared as a string, so the leading zeros and the full length must come back exactly.
        Assert.Equal("001234567890123456", CStr(Session.Scalar("select BankAccountNo from tblLedger where LID=" & lid)))
        UI.Run(Sub()
                   LoadForm("LEDGER", True, CLng(lid))
                   Dim f = Opened(Of frmLedger)()
                   ' The edit uses nineteen digits, one more than the first save, so the check
                   ' also covers a longer value going in on update.
                   f.txtBankAccountNo.Text = "0098765432109876543"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("0098765432109876543", CStr(Session.Scalar("select BankAccountNo from tblLedger where LID=" & lid)))
    End Sub

    ''' <summary>On a day-first workstation a new ledger is saved, dated the program's date.</summary>
    <Fact>
    Public Sub Ledger_Saved_On_A_Day_First_Workstation()
        Session.Login()
        Dim name = "LDF" & Now.Ticks Mod 100000000
        ' The save runs inside OnADayFirstWorkstation, so the form's date handling is exercised
        ' under a day-first setting.
        OnADayFirstWorkstation(Sub()
                                   LoadForm("LEDGER", False, 0)
                                   Dim f = Opened(Of frmLedger)()
                                   f.txtName.Text = name
                                   f.txtAliasName.Text = name
                                   f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                                   f.btnSave.PerformClick()
                               End Sub)
        Dim entry = Session.Scalar("select Entrydate from tblLedger where LName='" & name & "'")
        Assert.True(entry IsNot Nothing, UI.TakeMessages())
        ' Only the day is compared, so the time of day the row was written does not matter.
        Assert.Equal(DCSApp.AppDate.Date, CDate(entry).Date)
    End Sub

    ''' <summary>With cost centres on, an opening-balance row that names a cost centre but has no amount posts no voucher.</summary>
    <Fact>
    Public Sub Cost_Centre_Opening_Row_Without_An_Amount_Posts_No_Voucher()
        Session.Login()
        Dim name = "CCOP" & Now.Ticks Mod 100000000
        ' Uses the first cost centre by CCID, so the test needs at least one row in tblCostCentre;
        ' CStr of a missing value gives an empty name.
        Dim cc = CStr(Session.Scalar("select top 1 CCName from tblCostCentre order by CCID"))
        ' The setting is shared by the whole program, so it is saved here and put back in Finally,
        ' whether or not the window code throws.
        Dim before = DCSApp.BlnCostCentre
        Try
            UI.Run(Sub()
                       DCSApp.BlnCostCentre = True
                       Assert.True(LoadForm("LEDGER", False, 0), UI.TakeMessages())
                       Dim f = Opened(Of frmLedger)()
                       f.txtName.Text = name
                       f.txtAliasName.Text = name
                       f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                       ' The grid gets its two rows before loadOpeningdetails runs, and the cells
                       ' are filled only afterwards.
                       f.dgvOpening.Rows.Add(2)
                       f.loadOpeningdetails()
                       f.dgvOpening.Rows(0).Cells("CostCentre").Value = cc
                       f.dgvOpening.Rows(0).Cells("Credit").Value = "300"
                       f.dgvOpening.Rows(1).Cells("CostCentre").Value = cc
                       ' Row 0 carries a 300 credit; row 1 names the same cost centre but has no
                       ' amount, which is the case under test.
                       f.btnOkOpen.PerformClick()
                       f.btnSave.PerformClick()
                   End Sub)
        Finally
            DCSApp.BlnCostCentre = before
        End Try
        Dim lid = Session.Scalar("select LID from tblLedger where LName='" & name & "'")
        Assert.True(lid IsNot Nothing, UI.TakeMessages())
        ' Only the 300 row may post, so the debit side of the ledger's type-1005 vouchers sums to
        ' exactly 300; any posting for the empty row would change this total or the messages
        ' checked next.
        Assert.Equal(300D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=1005 and RefID=" & lid)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Item_Saved_With_Its_Rates_And_Reopened()
        Session.Login()
        Dim code = "IT" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   Assert.True(LoadForm("ITEMMASTER", False, 0), UI.TakeMessages())
                   Dim f = Opened(Of frmItemMaster)()
                   f.txtItemCode.Text = code
                   f.txtItemName.Text = code & " SOAP"
                   ' Normal-item mode keeps the rates on the item itself, so no batch window opens
                   ' during this save.
                   f.cmbBatchMode.SelectItem(clsBatchModes.NormalItem)
                   f.txtPrate.Text = "80"
                   f.txtMRP.Text = "120"
                   f.txtSRate1.Text = "100"
                   f.btnSave.PerformClick()
               End Sub)
        Dim id = Session.Scalar("select ItemID from tblItemMaster where ItemCode='" & code & "'")
        Assert.True(id IsNot Nothing, UI.TakeMessages())
        ' The rates are stored per item in tblItemStock rather than in tblItemMaster, so they are
        ' read from there by ItemID.
        Assert.Equal(100D, CDec(Session.Scalar("select Srate1 from tblItemStock where ItemID=" & id)))
        Assert.Equal(120D, CDec(Session.Scalar("select MRP from tblItemStock where ItemID=" & id)))
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", True, CLng(id))
                   Dim f = Opened(Of frmItemMaster)()
                   Assert.Equal(code & " SOAP", f.txtItemName.Text)
                   ' Val reads the leading number from the box, so a formatted text such as
                   ' "100.00" still compares as 100.
                   Assert.Equal(100.0, Val(f.txtSRate1.Text))
                   f.txtSRate1.Text = "105"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(105D, CDec(Session.Scalar("select Srate1 from tblItemStock where ItemID=" & id)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>Saves a new item of a batch mode (and unit, when given) in the item master. The batch window opens as a dialog
    ''' once the item is saved; it is filled after the dialog watcher returns: batch B1 at rate 40, MRP 60, sale rate 55.</summary>
    Private Shared Function SaveBatchItem(code As String, name As String, mode As String, Optional unit As Integer = -1) As Boolean
        ' Starts False; only a frmItemBatch dialog sets it, and that is what the function returns.
        Dim shown As Boolean
        ' The handler must be in place before btnSave is clicked, because the batch dialog opens
        ' during that click.
        UI.OnDialog = Sub(d)
                          Dim b = TryCast(d, frmItemBatch)
                          If b Is Nothing Then Return
                          shown = True
                          ' The handler marks the dialog as seen straight away, so shown is True
                          ' even if filling or saving the batch later fails.
                          b.BeginInvoke(New MethodInvoker(Sub()
                                                              b.txtBatchCode.Text = code & "B1"
                                                              b.txtPrate.Text = "40"
                                                              b.txtMRP.Text = "60"
                                                              b.txtSRate1.Text = "55"
                                                              b.cmdSave.PerformClick()
                                                          End Sub))
                      End Sub
        ' Finally clears OnDialog, so a later dialog in another test is not handled by this code.
        Try
            UI.Run(Sub()
                       LoadForm("ITEMMASTER", False, 0)
                       Dim f = Opened(Of frmItemMaster)()
                       f.txtItemCode.Text = code
                       f.txtItemName.Text = name
                       f.cmbBatchMode.SelectItem(mode)
                       If unit >= 0 Then f.cmbUnit.SelectItem(unit)
                       f.btnSave.PerformClick()
                   End Sub)
        Finally
            UI.OnDialog = Nothing
        End Try
        Return shown
    End Function

    <Fact>
    Public Sub Batch_Created_For_An_Item()
        Session.Login()
        Dim code = "BT" & Now.Ticks Mod 100000000
        ' The returned flag proves the batch window opened at all, and the messages taken so far
        ' explain a failure.
        Assert.True(SaveBatchItem(code, code & " RICE", clsBatchModes.BatchWithSingleMRP), UI.TakeMessages())
        Dim id = Session.Scalar("select ItemID from tblItemMaster where ItemCode='" & code & "'")
        ' The batch row is found by the code built from the item code plus "B1", and its sale rate
        ' must be the 55 entered in the dialog.
        Assert.Equal(55D, CDec(Session.Scalar("select Srate1 from tblItemStock where BatchCode='" & code & "B1' and ItemID=" & id)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    <Fact>
    Public Sub Batch_Saved_Again_After_A_Save_Refused_For_A_Blank_MRP_Updates_The_Batch()
        Session.Login()
        Dim code = "BM" & Now.Ticks Mod 100000000
        ' The batch window at the item's save makes batch B1 at MRP 60.
        SaveBatchItem(code, code & " OIL", clsBatchModes.BatchWithMultiMRP, 1)
        Dim id = Session.Scalar("select ItemID from tblItemMaster where ItemCode='" & code & "'")
        ' One stock row after the first save gives the baseline; the edit below must keep it at
        ' one.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblItemStock where ItemID=" & id)))
        UI.TakeMessages()
        ' Edit in the item's batch grid: a save with the MRP blanked is refused, then the MRP is put back and the rate changed.
        Dim edited = False
        ' Each step runs after the handler returns, on the dialog's own message loop, like the
        ' filling in SaveBatchItem.
        UI.OnDialog = Sub(d)
                          Dim b = TryCast(d, frmItemBatch)
                          If b Is Nothing Then Return
                          b.BeginInvoke(New MethodInvoker(Sub()
                                                              ' The first save is made with the MRP blank, so it
                                                              ' must be refused, and its "Enter MRP" message is
                                                              ' checked at the end.
                                                              b.txtMRP.Text = ""
                                                              b.cmdSave.PerformClick()
                                                              b.txtMRP.Text = "60" : b.txtSRate1.Text = "58"
                                                              b.cmdSave.PerformClick()
                                                              edited = True
                                                              ' A save refused leaves the window open.
                                                              If b.Visible Then b.DialogResult = DialogResult.Cancel
                                                          End Sub))
                      End Sub
        Try
            UI.Run(Sub()
                       LoadForm("ITEMMASTER", True, CLng(id))
                       Dim g = Opened(Of frmItemMaster)().dgvBatchDetails
                       ' The current cell is set to the last column of row 0 first, so the grid's
                       ' state matches the click raised next.
                       g.CurrentCell = g(g.ColumnCount - 1, 0)
                       ' OnCellClick is protected, so reflection raises the grid's click on that
                       ' cell, which is what opens the batch dialog.
                       GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(g.ColumnCount - 1, 0)})
                   End Sub)
        Finally
            UI.OnDialog = Nothing
        End Try
        Dim m = UI.TakeMessages()
        Assert.True(edited, m)
        ' Still one stock row means the second save updated batch B1 rather than adding a new
        ' batch.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblItemStock where ItemID=" & id)))
        Assert.Equal(58D, CDec(Session.Scalar("select Srate1 from tblItemStock where ItemID=" & id)))
        ' The refused save's message must be among those taken, which shows that the first save
        ' really was refused.
        Assert.Contains("Enter MRP", m)
    End Sub

    <Fact>
    Public Sub Item_History_From_The_Item_Master_Opens_On_The_First_Of_The_Month()
        Session.Login()
        Dim code = "IH" & Now.Ticks Mod 100000000
        Dim id = NewItem(code, "30")
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", True, id)
                   Opened(Of frmItemMaster)().BtnItemHistory.PerformClick()
                   Dim h = Application.OpenForms.OfType(Of frmItemAnalysis).Last
                   ' Both picker values are read before Close, while the form still exists.
                   Dim upTo = h.dtpToDate.Value
                   Dim from = h.dtpFromDate.Value
                   h.Close()
                   ' The from-date must be day 1 of the to-date's month and year; for example, a
                   ' to-date in the middle of a month gives the 1st of that same month.
                   Assert.Equal(New Date(upTo.Year, upTo.Month, 1), from.Date)
               End Sub)
    End Sub

    <Fact>
    Public Sub Offer_Items_Add_To_Its_Grid_And_The_Offer_Is_Saved()
        Session.Login()
        Dim code = "OF" & Now.Ticks Mod 100000000
        Dim item = NewItem(code, "30")
        WithCustomerOffers(Sub() UI.Run(Sub()
                                   Dim f = OpenItemOffer(code, item)
                                   f.txtsaleQty.Text = "2"
                                   f.txtPointSales.Text = "5"
                                   f.btnAddCum.PerformClick()
                                   Assert.Contains(code & " ITEM", f.DGVItemWiseLaw.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ItemName").Value)))
                                   ' A category rule of 3 points, clicked in its grid and updated to 4. After each add the category
                                   ' box is left with nothing selected: under Mono its emptied text keeps the old index, and
                                   ' selecting that index again would not show it.
                                   Dim addCate = Sub()
                                                     ' OnClick is protected, so reflection raises the
                                                     ' button's click directly instead of going through
                                                     ' PerformClick.
                                                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.BtnAddCate, {EventArgs.Empty})
                                                     f.cboCategory.SelectedIndex = -1
                                                 End Sub
                                   f.cboCategory.SelectedIndex = -1
                                   f.cboCategory.SelectItem(1)
                                   f.txtSaleQtyCate.Text = "1"
                                   f.txtPointsCate.Text = "3"
                                   addCate()
                                   ' A content click on row 0 of the category grid loads that rule
                                   ' back into the boxes, so the next add updates it instead of
                                   ' adding a second rule.
                                   GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DGVCategoryWiseLaw, {New DataGridViewCellEventArgs(0, 0)})
                                   f.txtPointsCate.Text = "4"
                                   ' Adds again with 4 points on the same category row loaded
                                   ' above.
                                   addCate()
                                   f.btnSave.PerformClick()
                               End Sub))
        Dim id = Session.Scalar("select ID from tblOffer where OfferName='" & code & "'")
        Assert.True(id IsNot Nothing, UI.TakeMessages())
        Assert.Equal(5D, CDec(Session.Scalar("select PointPerSaleValueQty from tblOfferCumilativeItems where TypeID='ItemWise' and ID=" & id & " and ItemCategoryID=" & item)))
        ' Category 1 is the one picked by SelectItem(1); its rule must end at 4, the value after
        ' the update, and not 3.
        Assert.Equal(4D, CDec(Session.Scalar("select PointPerSaleValueQty from tblOfferCumilativeItems where TypeID='CategoryWise' and ID=" & id & " and ItemCategoryID=1")))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub

    ''' <summary>An edit the server refuses (a gift voucher prefix longer than its column) keeps the offer's rules and gift as saved.</summary>
    <Fact>
    Public Sub Offer_Edit_Refused_By_The_Server_Keeps_Its_Saved_Rules()
        Session.Login()
        Dim code = "OE" & Now.Ticks Mod 100000000
        Dim item = NewItem(code, "30")
        WithCustomerOffers(Sub() UI.Run(Sub()
                                            Dim f = OpenItemOffer(code, item)
                                            f.txtsaleQty.Text = "2"
                                            f.txtPointSales.Text = "5"
                                            f.btnAddCum.PerformClick()
                                            f.btnSave.PerformClick()
                                            ' Reopens the saved offer for editing by its ID
                                            ' through the same 77 used elsewhere to open
                                            ' frmOffers.
                                            LoadForm("", True, CLng(Session.Scalar("select ID from tblOffer where OfferName='" & code & "'")), False, 77)
                                            f = Opened(Of frmOffers)()
                                            f.txtVchNoPrefix.Text = "FESTIVE2026"
                                            f.btnSave.PerformClick()
                                        End Sub))
        ' The refused edit must report a truncation, which shows the server rejected it.
        Assert.Contains("truncated", UI.TakeMessages())
        Dim id = Session.Scalar("select ID from tblOffer where OfferName='" & code & "'")
        ' One item rule and one gift row must remain; the refused edit must not have removed or
        ' doubled them.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblOfferCumilativeItems where ID=" & id)))
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblOfferGift where ID=" & id)))
    End Sub

    ''' <summary>On a day-first workstation the gift voucher's validity date is saved as the date picked.</summary>
    <Fact>
    Public Sub Offer_Gift_Validity_Date_Saved_On_A_Day_First_Workstation()
        Session.Login()
        Dim code = "OV" & Now.Ticks Mod 100000000
        ' The day-first setting wraps the whole form run, inside the customer-offers setting.
        WithCustomerOffers(Sub() OnADayFirstWorkstation(Sub()
                                                            LoadForm("", False, 0, False, 77)
                                                            Dim o = Opened(Of frmOffers)()
                                                            o.txtOfferName.Text = code
                                                            o.txtGiftVoucherName.Text = code
                                                            o.TxtGiftWhenBillAmtGreater.Text = "300"
                                                            o.txtGiftVchAmt.Text = "50"
                                                            o.dtpValidityEndDate.Value = New Date(2030, 12, 25)
                                                            o.btnSave.PerformClick()
                                                        End Sub))
        ' The stored date must equal the picked date exactly, with day and month not swapped.
        Assert.Equal(New Date(2030, 12, 25), CDate(Session.Scalar("select ValidityEndDate from tblOfferGift where GiftVoucherName='" & code & "'")))
    End Sub

    <Fact>
    Public Sub Price_List_Updated_And_Seen_In_The_Items_Rates()
        Session.Login()
        Dim code = "PL" & Now.Ticks Mod 100000000
        Dim item = NewItem(code, "30")
        UI.Run(Sub()
                   LoadForm("PRICELISTUPDATOR", False, 0)
                   Dim f = Opened(Of frmPricelist)()
                   ' Selects price list 1, which SRate1 follows in the message checked below.
                   f.cmbPriceList.SelectItem(1)
                   f.txtSearch.Text = code
                   f.btnShow.PerformClick()
                   ' Searching by the unique item code narrows the grid to this test's single
                   ' item.
                   Assert.Equal(1, f.dgvItems.Rows.Count)
                   f.txtPercent.Text = "10"
                   f.btnApply.PerformClick()
                   f.btnSave.PerformClick()
               End Sub)
        ' Exactly one rate changed, because the grid held one item.
        Assert.Contains("1 rate(s) of SRate1 updated", UI.TakeMessages())
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", True, item)
                   ' The 30 given to NewItem, raised by 10 percent, gives the 33 checked here.
                   Assert.Equal(33.0, Val(Opened(Of frmItemMaster)().txtSRate1.Text))
               End Sub)
    End Sub

    ''' <summary>A user group with the given ticks (window key, right column) saved in the user-group window, and a user of it saved in the user window.</summary>
    Private Shared Sub NewUser(name As String, password As String, ParamArray rights()() As String)
        UI.Run(Sub()
                   LoadForm("USER GROUP", False, 0)
                   Dim g = Opened(Of frmUserGroup)()
                   g.txtGroupName.Text = name & "GRP"
                   For Each r In rights
                       ' Window keys are compared upper-cased with spaces removed, so "LEDGER" or
                       ' "CHANGEPASSWORD" match names written with spaces; First throws when no
                       ' row matches.
                       Dim row = g.dgvRights.Rows.Cast(Of DataGridViewRow).First(Function(x) UCase(Replace(CStr(x.Cells("WindowKey").Value), " ", "")) = r(0))
                       row.Cells(r(1)).Value = True
                   Next
                   g.btnSave.PerformClick()
                   ' The group must be saved before the user window opens, because the group's ID
                   ' is looked up by name below.
                   g.Close()
                   LoadForm("USER", False, 0)
                   Dim u = Opened(Of frmUser)()
                   u.txtName.Text = name
                   u.txtPassword.Text = password
                   u.txtConfirmPassword.Text = password
                   ' The group is chosen by the ID of the group just saved under name plus "GRP";
                   ' with no rights passed, the loop above ticks nothing and the group has none.
                   u.cmbGroup.SelectItem(CInt(Session.Scalar("select ID from tblUserGroupMaster where GroupName='" & name & "GRP'")))
                   u.btnSave.PerformClick()
                   u.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub A_User_Lacking_A_Right_Is_Refused_That_Window_And_Save_And_The_Admin_Is_Not()
        Session.Login()
        Dim name = "U" & Now.Ticks Mod 10000000
        ' Gives only the display right on the ledger window, so the ledger opens but saving it
        ' should be refused.
        NewUser(name, "pw1", {"LEDGER", "BlnDisplay"})
        ' Exactly one rights row must exist for the user's group, the single tick above.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblUserGroupRights r join tblUserMaster u on u.GroupID=r.GroupID where u.UserName='" & name & "'")))
        Try
            ' Everything inside Try runs as the new user; Finally logs back in as admin, so later
            ' tests keep admin rights even after a failure.
            LoginAs(name, "pw1")
            Assert.Equal(name, DCSApp.UserName)
            UI.Run(Sub()
                       ' Item master is not in the group's rights, so LoadForm must return False.
                       Assert.False(LoadForm("ITEMMASTER", False, 0))
                       Assert.True(LoadForm("LEDGER", False, 0))
                       Dim f = Opened(Of frmLedger)()
                       f.txtName.Text = name
                       f.txtAliasName.Text = name
                       f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                       f.btnSave.PerformClick()
                       f.Close()
                   End Sub)
            ' No ledger of that name was saved, because the group has no save right.
            Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblLedger where LName='" & name & "'")))
        Finally
            LoginAs("admin", "admin")
        End Try
        Assert.Equal("admin", DCSApp.UserName.ToLower)
        UI.Run(Sub() Assert.True(LoadForm("ITEMMASTER", False, 0)))
    End Sub

    <Fact>
    Public Sub A_Changed_Password_Works_At_Login_And_The_Old_One_Is_Refused()
        Session.Login()
        Dim name = "P" & Now.Ticks Mod 10000000
        ' Ticks Mod 10000000 gives at most seven digits here, one fewer than in the item and
        ' ledger names.
        NewUser(name, "old1", {"CHANGEPASSWORD", "BlnDisplay"})
        Try
            LoginAs(name, "old1")
            UI.Run(Sub()
                       Assert.True(LoadForm("CHANGE PASSWORD", False, 0))
                       Dim f = Opened(Of frmChangePassword)()
                       f.txtOldPassword.Text = "old1"
                       f.txtNewPassword.Text = "new2"
                       f.txtConfirmPassword.Text = "new2"
                       f.btnSave.PerformClick()
                   End Sub)
            ' Clears the earlier messages, so the check below sees only what the login with the
            ' old password produced.
            UI.TakeMessages()
            LoginAs(name, "old1")
            ' The old password must now fail at login, with its refusal message.
            Assert.Contains("password is wrong", UI.TakeMessages())
            LoginAs(name, "new2")
            Assert.Equal(name, DCSApp.UserName)
        Finally
            LoginAs("admin", "admin")
        End Try
    End Sub

    <Fact>
    Public Sub A_Password_Change_Needs_The_Old_Password_And_A_Matching_Confirmation()
        Session.Login()
        Dim name = "Q" & Now.Ticks Mod 10000000
        NewUser(name, "old1", {"CHANGEPASSWORD", "BlnDisplay"})
        Try
            LoginAs(name, "old1")
            UI.TakeMessages()
            UI.Run(Sub()
                       Assert.True(LoadForm("CHANGE PASSWORD", False, 0))
                       Dim f = Opened(Of frmChangePassword)()
                       f.txtOldPassword.Text = "old9"
                       f.txtNewPassword.Text = "new2"
                       f.txtConfirmPassword.Text = "new2"
                       ' The first save used a wrong old password; this one has the correct old
                       ' password but a confirmation that does not match.
                       f.btnSave.PerformClick()
                       f.txtOldPassword.Text = "old1"
                       f.txtConfirmPassword.Text = "new3"
                       f.btnSave.PerformClick()
                   End Sub)
            ' Both refusals are reported, in the order of the saves, joined by a line feed.
            Assert.Equal("Old Password is Invalid" & vbLf & "These Password Don't Match.Try Again", UI.TakeMessages())
            LoginAs(name, "old1")
            ' Neither refused save changed the password, so the original one still logs in.
            Assert.DoesNotContain("password is wrong", UI.TakeMessages())
            Assert.Equal(name, DCSApp.UserName)
        Finally
            LoginAs("admin", "admin")
        End Try
    End Sub

    <Fact>
    Public Sub A_User_Renamed_To_Another_Users_Name_Is_Refused()
        Session.Login()
        Dim name = "R" & Now.Ticks Mod 10000000
        ' No rights are passed, so both groups are saved without ticks; only the user names matter
        ' here.
        NewUser(name, "pw1")
        NewUser(name & "B", "pw1")
        ' The second user is reopened by its ID and given the first user's name.
        Dim id = CLng(Session.Scalar("select UserID from tblUserMaster where UserName='" & name & "B'"))
        UI.TakeMessages()
        UI.Run(Sub()
                   LoadForm("USER", True, id)
                   Dim u = Opened(Of frmUser)()
                   u.txtName.Text = name
                   u.btnSave.PerformClick()
                   u.Close()
               End Sub)
        ' The only message is the refusal, with no other message around it.
        Assert.Equal("UserName Exists.", UI.TakeMessages())
        ' The first name still belongs to exactly one user, so the rename was not written.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblUserMaster where UserName='" & name & "'")))
    End Sub

    <Fact>
    Public Sub Software_Features_Of_The_Chosen_Version_Are_Listed_And_Loaded()
        Session.Login()
        UI.Run(Sub()
                   Dim f As New frmSoftwareFEatures
                   f.Show()
                   Assert.Contains("Cost Centre", f.dgvfeatures.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                   ' The base-version choice must hide the Cost Centre row, which was listed
                   ' before it.
                   f.RBTBaseVersion.PerformClick()
                   ' The row stays in the grid and is only hidden, so First still finds it.
                   Assert.False(f.dgvfeatures.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Cost Centre").Visible)
                   f.Dispose()
               End Sub)
        Dim saved = DCSApp.SoftwareType
        Try
            DCSApp.SoftwareType = "BASIC"
            ' The flags read below are taken after a clsfeaturecontrol is constructed, so the test
            ' relies on that construction to apply the SoftwareType just set.
            Dim c As New clsfeaturecontrol
            Assert.False(SoftwareFEatures.BlnCostCentre)
            Assert.True(SoftwareFEatures.FinancialAccounts)
        Finally
            DCSApp.SoftwareType = saved
            ' Constructed again after the restore, so the flags match the saved type before the
            ' final check.
            Dim c As New clsfeaturecontrol
        End Try
        ' Cost centres are on exactly when the saved type is STANDARD or PREMIUM.
        Assert.True(SoftwareFEatures.BlnCostCentre = (saved = "STANDARD" Or saved = "PREMIUM"))
    End Sub

    <Fact>
    Public Sub Item_Sale_Rate_Follows_A_Markup_On_The_Purchase_Rate_Or_A_Discount_On_The_MRP()
        Session.Login()
        Dim code = "RT" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Dim f = Opened(Of frmItemMaster)()
                   f.txtItemCode.Text = code
                   f.txtItemName.Text = code
                   f.cmbBatchMode.SelectItem(clsBatchModes.NormalItem)
                   ' Index 0 makes the sale rate a markup on the purchase rate: 80 plus 25 percent
                   ' gives 100.00.
                   f.cmbPrate.SelectedIndex = 0
                   f.txtSRate1Per.Text = "25"
                   f.txtPrate.Text = "80"
                   Assert.Equal("100.00", f.txtSRate1.Text)
                   ' Index 2 switches the same 25 percent to a discount on the MRP: 200 less 25
                   ' percent gives 150.00.
                   f.cmbPrate.SelectedIndex = 2
                   f.txtMRP.Text = "200"
                   Assert.Equal("150.00", f.txtSRate1.Text)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(150D, CDec(Session.Scalar("select s.Srate1 from tblItemStock s join tblItemMaster m on m.ItemID=s.ItemID where m.ItemCode='" & code & "'")))
        ' The stored DiscMode is 2, the index chosen last, and the stored sale rate is the 150
        ' from the MRP.
        Assert.Equal(2D, CDec(Session.Scalar("select s.DiscMode from tblItemStock s join tblItemMaster m on m.ItemID=s.ItemID where m.ItemCode='" & code & "'")))
    End Sub
End Class
