''' <summary>The simple master windows, opened as the Masters menu opens them, saved, reopened for edit.</summary>
Public Class MastersTests
    ''' <summary>Opens a window as the menu (new) or the search (edit) does, and gives the window that opened.</summary>
    Private Shared Function Open(Of T As Form)(menu As String, Optional id As Long = 0) As T
        ' Edit is asked for only when an id is given, because id <> 0 becomes LoadForm's second
        ' argument. Application.OpenForms lists forms in the order they opened, so Last is the
        ' window this call just opened, even when an earlier T is still open. It throws if no T is
        ' open.
        Return UI.Run(Function()
                          LoadForm(menu, id <> 0, id)
                          Return Application.OpenForms.OfType(Of T).Last
                      End Function)
    End Function

    ''' <summary>Saves a new row under a unique name, reopens it for edit, renames it and saves again.</summary>
    Private Shared Sub SaveAndEdit(Of T As Form)(menu As String, table As String, idCol As String, nameCol As String, box As Func(Of T, TextBox), save As Func(Of T, Button), Optional fill As Action(Of T) = Nothing)
        ' & binds more loosely than Mod, so only the ticks are cut down: ticks ending in 12345678
        ' give Category12345678. At most eight digits follow the menu name.
        Dim name = menu & Now.Ticks Mod 100000000
        Dim f = Open(Of T)(menu)
        UI.Run(Sub()
                   box(f).Text = name
                   If fill IsNot Nothing Then fill(f)
                   save(f).PerformClick()
               End Sub)
        ' The saved row is found by its unique name. A result of Nothing means nothing was saved,
        ' and the assert then shows the messages the window raised.
        Dim id = Session.Scalar("select " & idCol & " from " & table & " where " & nameCol & "='" & name & "'")
        Assert.True(id IsNot Nothing, menu & " not saved: " & UI.TakeMessages())
        ' The same menu is opened again, this time with the new id, so the window loads that row
        ' for edit.
        f = Open(Of T)(menu, CLng(id))
        UI.Run(Sub()
                   ' The edit window must show the stored name before it is changed. The assert
                   ' runs inside UI.Run, so a mismatch fails there.
                   Assert.Equal(name, box(f).Text)
                   box(f).Text = name & "E"
                   save(f).PerformClick()
               End Sub)
        ' The row is read back by the old id. An edit that inserted a second row instead of
        ' updating this one would leave the old name here and fail.
        Assert.Equal(name & "E", Session.Scalar("select " & nameCol & " from " & table & " where " & idCol & "=" & CLng(id)))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Plain_Masters_Save_And_Reopen_For_Edit()
        Session.Login()
        UI.TakeMessages()
        SaveAndEdit(Of frmCategory)("Category", "tblCategories", "CategoryID", "Category", Function(f) f.txtCategoryName, Function(f) f.btnSave)
        SaveAndEdit(Of frmDepartment)("Department", "tblDepartment", "DepartmentID", "Department", Function(f) f.txtDepartmentName, Function(f) f.btnSave)
        SaveAndEdit(Of frmProductGroup)("ProductGroup", "tblProductGroup", "PGID", "PGName", Function(f) f.txtProductGroupName, Function(f) f.btnSave)
        SaveAndEdit(Of frmManufacturer)("Manufacturer", "tblManufacturer", "MnfID", "MnfName", Function(f) f.txtManufactureName, Function(f) f.btnSave)
        SaveAndEdit(Of frmEmployeeCategory)("EmployeeCategory", "tblPayCategories", "CategoryID", "Category", Function(f) f.txtCategory, Function(f) f.btnSave)
        SaveAndEdit(Of frmCostCentre)("CostCentre", "tblCostCentre", "CCID", "CCName", Function(f) f.TxtCostCentre, Function(f) f.cmdSave)
        SaveAndEdit(Of frmArea)("Area", "tblArea", "AreaID", "Area", Function(f) f.txtArea, Function(f) f.btnSave)
        SaveAndEdit(Of frmTaxMode)("TaxMode", "tblTaxMode", "TaxModeID", "TaxMode", Function(f) f.txtTaxMode, Function(f) f.btnSave)
        ' A state also needs its state code, so fill sets it before the first save. The edit pass
        ' changes only the name.
        SaveAndEdit(Of frmStates)("State", "tblStates", "StateID", "State", Function(f) f.txtStateName, Function(f) f.btnSave, Sub(f) f.txtStateCode.Text = "Z9")
        SaveAndEdit(Of frmAgent)("Agent", "tblAgent", "AgentID", "AgentName", Function(f) f.txtName, Function(f) f.btnSave)
    End Sub

    ''' <summary>The Activity Monitor lists tblUserLog; the log triggers made by the database update write the row.</summary>
    <Fact>
    Public Sub A_Saved_Master_Leaves_A_User_Log_Row()
        Session.Login()
        Dim name = "Log" & Now.Ticks Mod 100000000
        Dim f = Open(Of frmCategory)("Category")
        UI.Run(Sub()
                   f.txtCategoryName.Text = name
                   f.btnSave.PerformClick()
               End Sub)
        ' The description expected is 'Insert New category ' joined to the unique name (for
        ' example Log12345678), so only this save's row can match. It must also be logged under
        ' admin with the action Insert.
        Assert.Equal("Insert", Session.Scalar("select Action from tblUserLog where WindowName='Category' and ActionDescription='Insert New category " & name & "' and Username='admin'"))
    End Sub

    ''' <summary>The texts of the notification pop-ups (NotifyIcon) open now.</summary>
    Private Shared Function Toasts() As List(Of String)
        ' Pop-ups are matched by the type name ToastForm. The private field n is read through
        ' reflection, and CObj makes the ContentText access late bound. If GetField finds no such
        ' field it returns Nothing, and GetValue then throws.
        Return UI.Run(Function() Application.OpenForms.Cast(Of Form).Where(Function(t) t.GetType.Name = "ToastForm").Select(Function(t) CStr(CObj(t.GetType.GetField("n", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(t)).ContentText)).ToList)
    End Function

    <Fact>
    Public Sub Manufacturer_Duplicate_Name_Is_Refused()
        Session.Login()
        Dim name = "Mnf" & Now.Ticks Mod 100000000
        Dim f = Open(Of frmManufacturer)("Manufacturer")
        For i = 1 To 2
            UI.Run(Sub()
                       f.txtManufactureName.Text = name
                       f.btnSave.PerformClick()
                   End Sub)
        Next
        Assert.Equal("Manufacture Name is exists.", UI.TakeMessages())
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblManufacturer where MnfName='" & name & "'")))
    End Sub

    <Fact>
    Public Sub Unit_Counts_And_Conversions()
        Session.Login()
        Dim name = "Pack" & Now.Ticks Mod 100000000 ' after "Default" by name: the item master takes the first unit by name
        ' The global multi-unit flag is kept here and put back in Finally, so later tests see the
        ' value it had before.
        Dim blnunit = DCSApp.blnunit
        Dim f = Open(Of frmUnit)("Unit")
        Try
            ' Without multi units a second unit is refused with a notification.
            DCSApp.blnunit = False
            ' Choosing "2" in cmbUnit is the step that brings up the check, while blnunit is
            ' False.
            UI.Run(Sub() f.cmbUnit.SelectedItem = "2")
            Assert.Contains("Not possible to create multi units", Toasts())
            Assert.False(UI.Run(Function() f.txtAlterUnitName.Visible))
            DCSApp.blnunit = True
            UI.Run(Sub()
                       ' Choosing "1" first makes the choice of "2" a real change. Setting
                       ' SelectedItem to the value it already holds raises no change, so the
                       ' window would not look at the flag again.
                       f.cmbUnit.SelectedItem = "1"
                       f.cmbUnit.SelectedItem = "2"
                       Assert.True(f.txtAlterUnitName.Visible)
                       f.txtUnitName.Text = name
                       f.txtdefaultUnit.Text = "NOS"
                       f.txtAlterUnitName.Text = "BOX"
                       ' A conversion of 0.5 is refused with the message checked next, and the
                       ' retry with 12 goes through.
                       f.txtAlterUnitConversion.Text = "0.5"
                       f.btnSave.PerformClick()
                   End Sub)
            Assert.Equal("Please correct Conversion value to continue.", UI.TakeMessages())
            UI.Run(Sub()
                       f.txtAlterUnitConversion.Text = "12"
                       f.btnSave.PerformClick()
                   End Sub)
        Finally
            DCSApp.blnunit = blnunit
        End Try
        ' The row is found by two units, default unit NOS and the unique name. Its AlterUnitConv
        ' must be the 12 that the second save used.
        Assert.Equal(12.0, CDbl(Session.Scalar("select AlterUnitConv from tblUnit where NoOfUnit=2 and DefaultUnitName='NOS' and UnitName='" & name & "'")))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Tax_Class_Splits_IGST_Into_CGST_And_SGST()
        Session.Login()
        Dim name = "GST" & Now.Ticks Mod 100000000
        Dim f = Open(Of frmTaxClass)("TaxClass")
        UI.Run(Sub()
                   f.txtTaxName.Text = name
                   f.txtIGSTTaxPer.Text = "18"
                   f.chkRateInclusiveOfTax.Checked = True
                   f.cmdSave.PerformClick()
               End Sub)
        ' The three values are joined with spaces into one string, so a single Scalar checks them
        ' all: CGST and SGST must each be half of 18, and RateInclusive must be 1.
        Assert.Equal("9 9 1", Session.Scalar("select cast(CGSTTaxPer as varchar(9)) + ' ' + cast(SGSTTaxPer as varchar(9)) + ' ' + cast(RateInclusive as varchar(9)) from tblTaxClass where IGSTTaxPer=18 and TaxName='" & name & "'"))
        ' Its user log row refers to the tax class.
        Assert.Equal(CLng(Session.Scalar("select TaxClassID from tblTaxClass where TaxName='" & name & "'")), CLng(Session.Scalar("select RefId from tblUserLog where WindowName='Taxclass' and Action='Insert' and NewData='" & name & "'")))
        ' The tax class id is looked up by name, and the user log row is found through NewData
        ' holding that name, so RefId must equal the saved TaxClassID.
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Account_Group_Needs_A_Parent_Group()
        Session.Login()
        Dim name = "Grp" & Now.Ticks Mod 100000000
        Dim f = Open(Of frmAccountsGroup)("AccountGroup")
        UI.Run(Sub()
                   f.txtAccountGroup.Text = name
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("Please Select Account Group", UI.TakeMessages())
        Dim parent = UI.Run(Function()
                                ' The first root node of the tree is used as the parent.
                                Dim n = f.trvAccountGroup.Nodes(0)
                                f.trvAccountGroup.SelectedNode = n
                                ' OnClick is protected, so it is called through reflection to
                                ' raise the tree's Click as a mouse click would, after
                                ' SelectedNode has been set.
                                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.trvAccountGroup, {EventArgs.Empty})
                                f.btnSave.PerformClick()
                                ' The node's Name holds "KEY" followed by the group id, so "KEY12"
                                ' gives "12". That id is used in the SQL below.
                                Return n.Name.Replace("KEY", "")
                            End Function)
        ' The new group's HID must be "," & parent & the parent's own HID. A parent 12 with HID
        ' ",0," gives ",12,0,".
        Assert.Equal("," & parent & Session.Scalar("select HID from tblAccountGroup where AccountGroupID=" & parent), Session.Scalar("select HID from tblAccountGroup where ParentID=" & parent & " and AccountGroup='" & name & "'"))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub A_Top_Level_Account_Group_Saved_In_Edit_Stays_At_The_Top()
        Session.Login()
        Dim name = "Top" & Now.Ticks Mod 100000000
        ' The new id is one above the current maximum, so the row inserted next cannot clash with
        ' an existing group.
        Dim id = CLng(Session.Scalar("select max(AccountGroupID)+1 from tblAccountGroup"))
        ' The group goes in with ParentID 0 and HID ",0,", which makes it a top-level group before
        ' the window ever sees it.
        Call New sqlControl().Execute("insert into tblAccountGroup (AccountGroupID,AccountGroup,ParentID,HID,Nature,SortOrder,MaintainBudget,ACTIVESTATUS) values (" & id & ",'" & name & "',0,',0,','Capital',12,0,1)")
        ' Edit opens with the group's own node selected; saved without a click on the tree.
        Dim f = Open(Of frmAccountsGroup)("AccountGroup", id)
        UI.Run(Sub()
                   f.txtAccountGroup.Text = name & "E"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(name & "E", Session.Scalar("select AccountGroup from tblAccountGroup where AccountGroupID=" & id))
        ' After the edit, ParentID is still 0, and HID and Nature are still ",0," and Capital.
        ' They are read back as the single string ",0, Capital".
        Assert.Equal(0.0, CDbl(Session.Scalar("select ParentID from tblAccountGroup where AccountGroupID=" & id)))
        Assert.Equal(",0, Capital", Session.Scalar("select HID + ' ' + Nature from tblAccountGroup where AccountGroupID=" & id))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Currency_Value_Gives_Its_Exchange_Rate_And_Saves()
        Session.Login()
        Dim f = Open(Of frmCurrencyConversion)("Currency")
        UI.Run(Sub()
                   ' The value box is made the active control before its text changes, and the
                   ' rate box must already read 0.25 when the next line runs.
                   f.ActiveControl = f.txtUSDCurrencyValue
                   f.txtUSDCurrencyValue.Text = "4"
                   Assert.Equal("0.25", f.txtUSDExchangeRates.Text)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(0.25, CDbl(Session.Scalar("select Exchangerate from tblCurrencyConversion where CurrencyName='USD' and CurrencyValue=4")))
        Assert.Contains("Saved", Toasts())
        ' Opened again without an id, the window must show the stored value 4 for USD.
        f = Open(Of frmCurrencyConversion)("Currency")
        Assert.Equal("4", UI.Run(Function() f.txtUSDCurrencyValue.Text))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub HSN_Code_With_Its_Tax_Class_Saves_And_Reopens()
        Session.Login()
        ' The code is digits only and differs on each run. The description is joined to it to form
        ' HSNCodeUnique.
        Dim code = CStr(Now.Ticks Mod 100000000)
        Dim f = Open(Of frmHsnCode)("HSNCode")
        Dim tax = UI.Run(Function()
                             f.txtHSNCode.Text = code
                             f.txtHSNDescription.Text = "Rice"
                             f.cboTaxClass.SelectedIndex = 1
                             ' The tax class text is kept so it can be compared with the stored
                             ' detail row and with the grid after reopening.
                             Dim t = f.cboTaxClass.Text
                             f.btnaddtoGrid.PerformClick()
                             ' The same tax class twice is refused.
                             f.cboTaxClass.SelectItem(f.dgvTaxDetails(0, 0).Tag)
                             f.btnaddtoGrid.PerformClick()
                             f.cmdSave.PerformClick()
                             Return t
                         End Function)
        Assert.Equal("Taxclass already Exist in Tax Class Please Select another Taxclass", UI.TakeMessages())
        ' HSNCodeUnique is the code, " - ", then the description, for example "12345678 - Rice".
        Dim id = Session.Scalar("select HSNID from tblHsnCode where HSNCodeUnique='" & code & " - Rice'")
        Assert.Equal(tax, Session.Scalar("select TaxClass from tblHSNCodeDetail where HSNID=" & CLng(id)))
        f = Open(Of frmHsnCode)("HSNCode", CLng(id))
        UI.Run(Sub()
                   Assert.Equal(tax, f.dgvTaxDetails(0, 0).Value)
                   f.txtHSNDescription.Text = "Paddy"
                   f.cmdSave.PerformClick()
               End Sub)
        ' After the edit save there is still exactly one detail row for the code, so saving an
        ' existing code does not add its details again.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblHSNCodeDetail where HSNID=" & CLng(id))))
        Assert.Equal(code & " - Paddy", Session.Scalar("select HSNCodeUnique from tblHsnCode where HSNID=" & CLng(id)))
        Assert.Equal("", UI.TakeMessages())
        ' An older code with the same tax class on its header: renamed to it, the code is refused and keeps what it had.
        Dim other = CLng(Session.Scalar("select isnull(max(HSNID),0)+1 from tblHsnCode"))
        Dim cn As New sqlControl
        ' The other row has the same code, the description Bran and, as its header TaxClassID, the
        ' tax class id taken from the first code's detail row. Renaming the first code to Bran
        ' therefore matches that row on code and tax class.
        cn.Execute("insert into tblHsnCode (HSNID,HSNCODE,HSNDECRIPTION,HSNCodeUnique,TaxClassID,StockOrService) values (" & other & ",'" & code & "','Bran','" & code & " - Bran'," & CLng(Session.Scalar("select TaxClassID from tblHSNCodeDetail where HSNID=" & CLng(id))) & ",'Stock')")
        f = Open(Of frmHsnCode)("HSNCode", CLng(id))
        UI.Run(Sub()
                   f.txtHSNDescription.Text = "Bran"
                   f.cmdSave.PerformClick()
               End Sub)
        Assert.StartsWith("Hsncode and Taxclass is exists.", UI.TakeMessages())
        ' The refused save leaves the first code as it was: one detail row and the description
        ' Paddy.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblHSNCodeDetail where HSNID=" & CLng(id))))
        Assert.Equal(code & " - Paddy", Session.Scalar("select HSNCodeUnique from tblHsnCode where HSNID=" & CLng(id)))
    End Sub

    <Fact>
    Public Sub HSN_Tax_Row_Clicked_Below_The_First_Is_The_Row_Updated()
        Session.Login()
        Dim f = Open(Of frmHsnCode)("HSNCode")
        Dim rows = UI.Run(Function()
                              ' Indexes 0 and 1 add two different tax classes, one row each.
                              For i = 0 To 1
                                  f.cboTaxClass.SelectedIndex = i
                                  f.btnaddtoGrid.PerformClick()
                              Next
                              ' Both rows' first-column values are joined as "row0, row1" so that
                              ' one string comparison covers the two rows.
                              Dim before = f.dgvTaxDetails(0, 0).Value & ", " & f.dgvTaxDetails(0, 1).Value
                              ' A click on the second row (beside its text), then Update as it is.
                              f.dgvTaxDetails.CurrentCell = f.dgvTaxDetails(0, 1)
                              ' Column 0 and row 1 are clicked through the protected OnCellClick,
                              ' as a user click on the second row would be.
                              GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgvTaxDetails, {New DataGridViewCellEventArgs(0, 1)})
                              f.btnaddtoGrid.PerformClick()
                              Return {before, f.dgvTaxDetails(0, 0).Value & ", " & f.dgvTaxDetails(0, 1).Value}
                          End Function)
        Assert.Equal("", UI.TakeMessages())
        ' If Update had written the second row's class over the first row, the string after would
        ' differ from the one before.
        Assert.Equal(rows(0), rows(1))
    End Sub

    <Fact>
    Public Sub HSN_Row_Marked_Slab_From_Its_Edit_Slab_Cell_Saves_Its_Slab_Range()
        Session.Login()
        Dim code = CStr(Now.Ticks Mod 100000000)
        Dim f = Open(Of frmHsnCode)("HSNCode")
        UI.Run(Sub()
                   f.txtHSNCode.Text = code
                   f.txtHSNDescription.Text = "Slab"
                   f.cboTaxClass.SelectedIndex = 1
                   f.btnaddtoGrid.PerformClick()
                   ' The row's Edit Slab Rates cell marks it slab based and opens the slab panel, whose range goes back to the row.
                   f.dgvTaxDetails.CurrentCell = f.dgvTaxDetails(0, 0)
                   ' Column 2 of row 0 is the Edit Slab Rates cell. The click goes through the
                   ' protected OnCellClick and opens the slab panel.
                   GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgvTaxDetails, {New DataGridViewCellEventArgs(2, 0)})
                   f.txtValueEndSB1.Text = "1000"
                   f.btnOK.PerformClick()
                   f.cmdSave.PerformClick()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
        Dim id = Session.Scalar("select HSNID from tblHsnCode where HSNCodeUnique='" & code & " - Slab'")
        ' The detail row must have blnSlabSystem set to 1 and ValueENDSB1 equal to the 1000
        ' entered.
        Assert.Equal(1000.0, CDbl(Session.Scalar("select ValueENDSB1 from tblHSNCodeDetail where blnSlabSystem=1 and HSNID=" & CLng(id))))
    End Sub

    ''' <summary>An employee category made in its own window.</summary>
    Private Shared Sub NewEmployeeCategory(name As String)
        ' The category is saved under the name it is given, and the employee tests pass their
        ' employee code as that name.
        Dim c = Open(Of frmEmployeeCategory)("EmployeeCategory")
        UI.Run(Sub()
                   c.txtCategory.Text = name
                   c.btnSave.PerformClick()
               End Sub)
    End Sub

    ''' <summary>An item with one stock row (as the item master leaves it), code and name alike; gives its ItemID.</summary>
    Private Shared Function NewItem(code As String) As Long
        ' ItemID is one above the largest id, and IsNull makes the first item 1.
        Dim id = CLng(Session.Scalar("select isnull(max(ItemID),0)+1 from tblItemMaster"))
        ' A batch group of its own: another item's batches may already use the number of its id.
        Dim group = CLng(Session.Scalar("select isnull(max(itemStockGroupId),0)+1 from tblItemStock"))
        Dim cn As New sqlControl
        ' The item gets CategoryID 1 and unit 1 (NOS), and the code serves as both its code and
        ' its name, so a search for either finds it.
        cn.Execute("insert into tblItemMaster (ItemID,ItemCode,ItemName,ActiveStatus,CategoryID,UNITID,Unit) values (" & id & ",'" & code & "','" & code & "',1,1,1,'NOS')")
        ' The stock row takes the code as both BatchUnique and BatchCode, with the new stock group
        ' id worked out above.
        cn.Execute("insert into tblItemStock (ItemID,BatchUnique,BatchCode,UnitID,Unit1,itemStockGroupId,ActiveStatus) values (" & id & ",'" & code & "','" & code & "',1,'NOS'," & group & ",1)")
        Return id
    End Function

    <Fact>
    Public Sub Group_Item_Saves_Its_Raw_Materials()
        Session.Login()
        Dim n = Now.Ticks Mod 100000000
        Dim fin = NewItem("GF" & n), raw = NewItem("GR" & n)
        Dim f = Open(Of frmGroupItem)("GroupItem")
        UI.Run(Sub()
                   ' The first Fill click comes before any item is entered, and it brings up the
                   ' "Please enter Item details." pop-up checked below.
                   f.btnFill.PerformClick()
                   f.txtFinishedItem.Text = "GF" & n
                   f.txtItemName.Text = "GR" & n
                   ' OnKeyDown is protected, so an Enter key press in the item name box is raised
                   ' through reflection. The raw item is then taken from what was typed.
                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtItemName, {New KeyEventArgs(Keys.Enter)})
                   f.cboUnit.SelectedIndex = 0
                   f.txtQty.Text = "2.5"
                   f.btnFill.PerformClick()
                   f.BtnSave.PerformClick()
               End Sub)
        Assert.Contains("Please enter Item details.", Toasts())
        ' The saved row must tie the finished and raw item ids together, with quantity 2.5 and
        ' unit NOS.
        Dim id = Session.Scalar("select ID from tblGroupItemMaster where Qty=2.5 and Unit='NOS' and FinishedItemID=" & fin & " and RawMaterialItemID=" & raw)
        Assert.NotNull(id)
        f = Open(Of frmGroupItem)("GroupItem", CLng(id))
        ' Cell (0, 0) of the raw material grid must show the raw item's code.
        Assert.Equal("GR" & n, UI.Run(Function() f.DvgRawMaterial(0, 0).Value))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Employee_Saves_And_Its_Code_Is_Unique()
        Session.Login()
        Dim code = "E" & Now.Ticks Mod 100000000
        ' An employee needs a category; a new company has none.
        NewEmployeeCategory(code)
        Dim f = Open(Of frmEmployee)("Employee")
        UI.Run(Sub()
                   f.txtName.Text = "Ravi " & code
                   f.txtEmpCode.Text = code
                   f.tgsSalesMan.Checked = True
                   f.txtGroupInsSchedNo.Text = "4411"
                   f.txtGSLIAccNo.Text = "7722"
                   f.btnSave.PerformClick()
               End Sub)
        Dim id = Session.Scalar("select EmpID from tblEmployee where blnSalesStaff=1 and EmpCode='" & code & "'")
        Assert.NotNull(id)
        ' The same window saves again with another name but the same code, and it must be refused
        ' as a duplicate code.
        UI.Run(Sub()
                   f.txtName.Text = "Other " & code
                   f.txtEmpCode.Text = code
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("Employee Code Already Exists", UI.TakeMessages())
        f = Open(Of frmEmployee)("Employee", CLng(id))
        UI.Run(Sub()
                   Assert.Equal("Ravi " & code, f.txtName.Text)
                   Assert.True(f.tgsSalesMan.Checked)
                   ' Saved without a staff ledger (stored ledger id 0), it shows none.
                   Assert.False(f.tgsStaffLedger.Checked)
                   Assert.Equal("4411", f.txtGroupInsSchedNo.Text)
                   f.txtPhone.Text = "98470"
                   f.btnSave.PerformClick()
               End Sub)
        ' The phone must be stored, and GISAccNo must still hold 4411, the value typed in
        ' txtGroupInsSchedNo.
        Assert.Equal("98470", Session.Scalar("select PhNo from tblEmployee where EmpID=" & CLng(id)))
        Assert.Equal("4411", Session.Scalar("select GISAccNo from tblEmployee where EmpID=" & CLng(id)))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Employee_Saved_With_Spouse_Employed_Stores_Its_Status()
        Session.Login()
        Dim code = "S" & Now.Ticks Mod 100000000
        ' An employee needs a category; a new company has none.
        NewEmployeeCategory(code)
        Dim f = Open(Of frmEmployee)("Employee")
        UI.Run(Sub()
                   f.txtName.Text = "Spouse " & code
                   f.txtEmpCode.Text = code
                   f.tgsSpouseEmployed.Checked = True
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(1, CInt(Session.Scalar("select blnStatus from tblEmployee where EmpCode='" & code & "'")))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Employee_Photo_Is_Stored_Only_Once_One_Is_Chosen()
        Session.Login()
        Dim code = "P" & Now.Ticks Mod 100000000
        ' The count query is built once and run three times: after the first save, after the
        ' picture is set and after the re-save.
        Dim photos = "select count(*) from tblImageData where SourceWindow='Employee' and ImageName='" & code & "'"
        Dim f = Open(Of frmEmployee)("Employee")
        UI.Run(Sub()
                   f.txtName.Text = "Photo " & code
                   f.txtEmpCode.Text = code
                   f.btnSave.PerformClick()
               End Sub)
        Dim id = Session.Scalar("select EmpID from tblEmployee where EmpCode='" & code & "'")
        Assert.NotNull(id)
        ' The placeholder picture is no photo.
        Assert.Equal(0, CInt(Session.Scalar(photos)))
        f = Open(Of frmEmployee)("Employee", CLng(id))
        UI.Run(Sub()
                   ' A blank 8 by 8 bitmap is enough to count as a chosen photo.
                   f.pbEmployee.Image = New Drawing.Bitmap(8, 8)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(1, CInt(Session.Scalar(photos)))
        ' Reopened with its photo, the employee saves again.
        f = Open(Of frmEmployee)("Employee", CLng(id))
        UI.Run(Sub() f.btnSave.PerformClick())
        ' Reopening loads the stored photo, and saving without a change must leave the count at 1.
        Assert.Equal(1, CInt(Session.Scalar(photos)))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Messaging_Template_Saves_With_Its_Vouchers()
        Session.Login()
        Dim body = "Thanks " & Now.Ticks Mod 100000000
        Dim f = Open(Of frmMessagingMaster)("MessagingMaster")
        Dim vch = UI.Run(Function()
                             f.cbowhentosendsms.SelectedIndex = 0
                             f.lstVchtypes.SetItemChecked(1, True)
                             f.txtTemplate.Text = body
                             f.btnaddSMStoGrid.PerformClick()
                             f.btnSave.PerformClick()
                             Return CStr(f.lstVchtypes.ItemData(1))
                         End Function)
        ' The stored row must have UniQueID 1, the app name and the scenario text shown, and the
        ' unique body.
        Assert.Equal(vch, Session.Scalar("select vchtypeids from tblMessagingMaster where UniQueID=1 and MessagingAppName='WhatsApp Messaging App API' and SendingScenarios='On Making Transaction' and MessageBody='" & body & "'"))
        f = Open(Of frmMessagingMaster)("MessagingMaster")
        ' Column 3 holds the body. & "" turns an empty cell into "" so that Contains compares
        ' strings.
        Assert.Contains(body, UI.Run(Function() f.dgvSMSTemplates.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value & "").ToList))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    ''' <summary>Picking SMS with no SMS settings stored yet and saving a template stores it as SMS (id 3), not over the WhatsApp settings (id 1).</summary>
    <Fact>
    Public Sub Messaging_Sms_Template_Saves_Apart_From_The_WhatsApp_Settings()
        Session.Login()
        Dim body = "Sms " & Now.Ticks Mod 100000000
        ' Row 3 is deleted first, because an earlier run leaves one behind. Each run then starts
        ' with no SMS settings stored.
        Call New sqlControl().Execute("delete from tblMessagingMaster where UniQueID=3")
        Dim f = Open(Of frmMessagingMaster)("MessagingMaster")
        UI.Run(Sub()
                   f.rbtnSMS.PerformClick()
                   f.cbowhentosendsms.SelectedIndex = 0
                   f.lstVchtypes.SetItemChecked(1, True)
                   f.txtTemplate.Text = body
                   f.btnaddSMStoGrid.PerformClick()
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("SMS ( Short Messaging Service) API", Session.Scalar("select MessagingAppName from tblMessagingMaster where UniQueID=3 and MessageBody='" & body & "'"))
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblMessagingMaster where UniQueID=1 and MessageBody='" & body & "'")))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    ''' <summary>A save the server refuses (an API address longer than its column) keeps the templates stored before.</summary>
    <Fact>
    Public Sub Messaging_Save_Refused_By_The_Server_Keeps_The_Stored_Templates()
        Session.Login()
        Dim body = "Keep " & Now.Ticks Mod 100000000
        Dim f = Open(Of frmMessagingMaster)("MessagingMaster")
        UI.Run(Sub()
                   f.cbowhentosendsms.SelectedIndex = 0
                   f.lstVchtypes.SetItemChecked(1, True)
                   f.txtTemplate.Text = body
                   f.btnaddSMStoGrid.PerformClick()
                   f.btnSave.PerformClick()
               End Sub)
        f = Open(Of frmMessagingMaster)("MessagingMaster")
        UI.Run(Sub()
                   ' A text of more than 600 characters is longer than the API column, so the
                   ' server refuses the save with a truncation message.
                   f.txtSMSAPI.Text = "https://api.example.com/send?token=" & New String("x"c, 600)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Contains("truncated", UI.TakeMessages())
        ' The template saved before the refused save is still there, once, under UniQueID 1.
        Assert.Equal(1, CInt(Session.Scalar("select count(*) from tblMessagingMaster where UniQueID=1 and MessageBody='" & body & "'")))
    End Sub

    <Fact>
    Public Sub Currency_Exchange_Rate_Saves_For_Its_Currency()
        Session.Login()
        Dim name = "Dinar" & Now.Ticks Mod 100000000
        ' The currency id is one above the largest, and IsNull gives 1 on an empty table. The
        ' currency is inserted directly under the unique name.
        Dim cid = CLng(Session.Scalar("select isnull(max(CurrencyID),0)+1 from tblCurrency"))
        Call New sqlControl().Execute("insert into tblCurrency (CurrencyID,FormalName) values (" & cid & ",'" & name & "')")
        Dim f = Open(Of FrmCurrencyExchage)("CurrencyExchange")
        UI.Run(Sub()
                   f.dgvExchange(0, 0).Value = name
                   f.dgvExchange(1, 0).Value = "80"
                   f.dgvExchange.Rows.Add()
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(80.0, CDbl(Session.Scalar("select Conversion from tblCurrencyDetail where CurrencyID=" & cid)))
        ' Reopened and changed, only that rate is saved: an earlier day's rate stored as row 24 stays.
        Dim cn As New sqlControl
        ' Row 24 is added only when it is not there already, so later runs reuse the row made by
        ' the first run.
        If CInt(Session.Scalar("select count(*) from tblCurrencyDetail where CurrencyDetailID=24")) = 0 Then cn.Execute("insert into tblCurrencyDetail (CurrencyDetailID,CurrencyID,VchDate,Conversion) values (24," & cid & ",'01-Jan-2020',70)")
        ' Row 24's VchDate is read before the edit, and the check at the end compares it with the
        ' value after.
        Dim before = Session.Scalar("select VchDate from tblCurrencyDetail where CurrencyDetailID=24")
        ' The id of the row holding 80 is passed to Open, so the window opens that rate for edit.
        Dim id = CLng(Session.Scalar("select CurrencyDetailID from tblCurrencyDetail where CurrencyID=" & cid & " and Conversion=80"))
        f = Open(Of FrmCurrencyExchage)("CurrencyExchange", id)
        UI.Run(Sub()
                   Assert.Equal(name, f.dgvExchange(0, 0).Value)
                   f.dgvExchange(1, 0).Value = "82.5"
                   f.btnSave.PerformClick()
               End Sub)
        ' The row is matched by both currency and id, so the edit must have changed this row in
        ' place.
        Assert.Equal(82.5, CDbl(Session.Scalar("select Conversion from tblCurrencyDetail where CurrencyID=" & cid & " and CurrencyDetailID=" & id)))
        Assert.Equal(before, Session.Scalar("select VchDate from tblCurrencyDetail where CurrencyDetailID=24"))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    ''' <summary>Master Settings (Edit Window, MasterSettings, Edit on a master) shows the stored load type, key and features and saves a change.</summary>
    <Fact>
    Public Sub Master_Settings_Reopen_With_What_Was_Saved()
        Session.Login()
        UI.TakeMessages()
        ' The id 525 is passed as an edit id, and the window opens with two features listed.
        Dim f = Open(Of frmMasterSettings)("MasterSettings", 525)
        UI.Run(Sub()
                   Assert.Equal(2, f.lstFeatures.Items.Count)
                   ' Index 2 is the load type that shows as "Maximixed", spelled that way, when
                   ' the window is reopened.
                   f.cboLoadType.SelectedIndex = 2
                   f.cboShortKey.Text = "Alt+F9"
                   f.lstFeatures.SetItemChecked(0, True)
                   f.lstFeatures.SetItemChecked(1, False)
                   f.btnSave.PerformClick()
               End Sub)
        f = Open(Of frmMasterSettings)("MasterSettings", 525)
        UI.Run(Sub()
                   Assert.Equal("Maximixed", f.cboLoadType.Text)
                   Assert.Equal("Alt+F9", f.cboShortKey.Text)
                   ' Only feature 0 is left checked, so GetCheckedItemDataString must give that
                   ' item's data alone.
                   Assert.Equal("blnShowStateType", f.lstFeatures.GetCheckedItemDataString)
                   f.Close()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Master_Settings_Of_The_HSN_Code_Master_Lists_Its_Features()
        Session.Login()
        UI.TakeMessages()
        ' The id 516 is the one this test names as the HSN code master. Its settings window must
        ' list nine features and raise no message.
        Dim f = Open(Of frmMasterSettings)("MasterSettings", 516)
        Assert.Equal(9, UI.Run(Function() f.lstFeatures.Items.Count))
        UI.Run(Sub() f.Close())
        Assert.Equal("", UI.TakeMessages())
    End Sub
End Class
