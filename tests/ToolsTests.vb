Public Class ToolsTests
    Implements IDisposable

    ' A test's dialog handler ends with the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.OnDialog = Nothing
    End Sub
    ''' <summary>Opens the company through the server window and logs in as admin, as a user changes company.</summary>
    Friend Shared Sub OpenCompany(code As String)
        UI.Run(Sub()
                   Dim server = Global.ZensaNo.My.MyProject.Forms.frmServerName
                   server.Show()
                   server.cmbCompany.SelectItem(code)
                   Assert.Equal(code, server.cmbCompany.ItemDataString(server.cmbCompany.SelectedIndex))
                   server.btnOK.PerformClick()
                   Global.ZensaNo.My.MyProject.Forms.frmlogin.txtUserName.Text = "admin"
                   Global.ZensaNo.My.MyProject.Forms.frmlogin.txtPassword.Text = "admin"
                   Global.ZensaNo.My.MyProject.Forms.frmlogin.btnLogin.PerformClick()
               End Sub)
        UI.TakeMessages()
    End Sub

    ''' <summary>A new company made in the Create Company window; its code.</summary>
    Friend Shared Function CreateCompany(name As String, Optional code As String = "") As String
        If code = "" Then code = "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
        UI.OnDialog = Sub(f)
                          Dim c = CType(f, frmCompanySettings)
                          c.txtCompanyName.Text = name
                          c.txtCompanyCode.Text = code
                          c.BeginInvoke(New MethodInvoker(Sub()
                                                              c.btnSave.PerformClick()
                                                              If c.Visible Then c.Close()
                                                          End Sub))
                      End Sub
        ' A dialog's window is kept when it closes; a new one is made for the next.
        UI.Run(Sub()
                   LoadForm("CREATECOMPANY")
                   Global.ZensaNo.My.MyProject.Forms.frmCompanySettings = Nothing
               End Sub)
        Return code
    End Function

    ''' <summary>Types the file name in a file dialog and presses its Open/Save button.</summary>
    Friend Shared Sub FileDialogPick(f As Form, file As String)
        f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the Backup and Restore windows as a user does: with no file yet, a backup of the company to file; with
    ''' the file, a restore from it.
    ''' </summary>
    Friend Shared Function BackupWindow(code As String, file As String) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f Is frmBackupManager Then
                       Dim b = CType(f, frmBackupManager)
                       f.BeginInvoke(New MethodInvoker(Sub()
                                                           If IO.File.Exists(file) Then
                                                               b.btnBrowseRestoreFile.PerformClick()
                                                               b.cmdrestore.PerformClick()
                                                           Else
                                                               b.cmbBackupDatabase.SelectItem(code)
                                                               b.btnBrowseBackupPath.PerformClick()
                                                               b.cmdBackup.PerformClick()
                                                           End If
                                                           b.Close()
                                                       End Sub))
                   Else
                       FileDialogPick(f, file)
                   End If
               End Sub
    End Function

    <Fact>
    Public Sub A_Backup_Taken_In_The_Backup_Window_Restores_As_The_Company()
        Session.Login()
        ' Mono has no drive letters: C:\ is the stand-in's data folder, where it puts a C:\ path.
        Environment.SetEnvironmentVariable("SystemDrive", IO.Path.GetDirectoryName(CStr(Session.Scalar("select filename from master.dbo.sysdatabases where name='master'"))))
        Dim code = CreateCompany("Backup Co")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, code & ".back")
        ' Backup from the Tools menu's Backup Database; the company is lost; Restore Database brings it back.
        UI.OnDialog = BackupWindow(code, file)
        UI.TakeMessages()
        UI.Answers.Enqueue(DialogResult.OK)
        UI.Run(Sub()
                   Global.ZensaNo.My.MyProject.Forms.frmBackupManager = Nothing
                   LoadForm("BACKUP DATABASE")
                   Global.ZensaNo.My.MyProject.Forms.frmBackupManager = Nothing
               End Sub)
        Assert.True(IO.File.Exists(file), UI.TakeMessages())
        Session.Scalar("Drop Database [" & code & "] Delete From dcsStartup.dbo.tblCompany Where CompanyCode='" & code & "'")
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub() LoadForm("Restore Database"))
        Dim msgs = UI.TakeMessages()
        Assert.Contains("Backup set belongs to another company " & code, msgs)
        Assert.Contains("Restored database successfully.", msgs)
        Assert.Equal(101, CInt(Session.Scalar("Select ApplicationID From dcsStartup.dbo.tblCompany Where CompanyCode='" & code & "'")))
        Assert.Equal("Backup Co", Session.Scalar("Select CompanyName From [" & code & "].dbo.tblCompanyMaster"))
    End Sub

    <Fact>
    Public Sub The_Backup_Window_Opened_Again_Lists_Each_Company_Once()
        Session.Login()
        Dim lists = UI.Run(Function()
                               ' The Tools menu's Backup Database loads its window each time it opens it; here twice.
                               Using b As New frmBackupManager
                                   b.LoadWindow(frmBackupManager.BackupRestore.Backup, DCSApp.CompanyCode)
                                   b.LoadWindow(frmBackupManager.BackupRestore.Backup, DCSApp.CompanyCode)
                                   Return {b.cmbBackupDatabase.Items.Count, b.cmbRestoreDatabase.Items.Count}
                               End Using
                           End Function)
        Dim companies = CInt(Session.Scalar("Select Count(*) From dcsStartup.dbo.tblCompany Where ApplicationID=101 And CompanyCode<>''"))
        Assert.Equal({companies, companies}, lists)
    End Sub

    <Fact>
    Public Sub A_Company_Created_Is_Listed_And_Opens_And_A_Taken_Code_Is_Refused()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        ' The company open holds an item, a customer and a sale when the new one is made.
        Dim item = "CC" & Now.Ticks Mod 100000000
        NewItem(item, "50")
        SchemaTests.NewLedger(item, "10KEY")
        PrintPathTests.Save(1, item, "1")
        Dim code = CreateCompany("Created Co")
        Assert.Contains("Company Created Co created.", UI.TakeMessages())
        Try
            OpenCompany(code)
            Assert.Equal(code, DCSApp.CompanyCode)
            Assert.Equal("Created Co", DCSApp.CompanyName)
            Assert.Equal("Created Co", Session.Scalar("Select CompanyName From tblCompanyMaster"))
            ' It starts empty: no items, parties beyond the seeded ones, or vouchers; a sale, a purchase and a receipt save there.
            For Each t In {"tblItemMaster", "tblLedger Where AccountGroupID In (10,11) And LID Not In (100,101)", "tblSales", "tblPurchase", "tblVoucher"}
                Assert.Equal(0, CInt(Session.Scalar("Select Count(*) From " & t)))
            Next
            NewItem(item, "50")
            PrintPathTests.Save(1, item, "2")
            PrintPathTests.Save(2, item, "5")
            Assert.True(AccountsTests.SaveVoucher(7, 3, "CashDiscount Received", 500) > 0, UI.TakeMessages())
            CreateCompany("Again", code)
            CreateCompany("Bad code", "1A-")
            Assert.Equal("Company Code Exists." & vbLf & "Please Enter a Company Code of letters, digits and _ , starting with a letter.", UI.TakeMessages())
        Finally
            OpenCompany(home)
        End Try
    End Sub

    <Fact>
    Public Sub The_Database_Update_Runs_To_Its_End_On_A_New_Company()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        Dim code = CreateCompany("Update Co")
        Try
            OpenCompany(code)
            UI.TakeMessages()
            UI.Run(Sub()
                       LoadForm("COMMANDWINDOW")
                       Dim cw = Global.ZensaNo.My.MyProject.Forms.frmCommandWindow
                       cw.TabControl1.SelectedTab = cw.tpMaintanance
                       cw.cmdUpdateDatabase.PerformClick()
                       Assert.Equal(Cursors.Default, cw.Cursor)
                   End Sub)
            Assert.Equal("DONE", UI.TakeMessages())
            ' Steps from its start, middle and end are in place.
            Assert.Equal("<DEFAULT>", Session.Scalar("Select Department From tblDepartment Where DepartmentID=1"))
            Assert.Equal(3, CInt(Session.Scalar("Select Count(*) From sys.columns Where (object_id=OBJECT_ID('tblItemMaster') And name='DepartmentID') Or (object_id=OBJECT_ID('tblOfferCumilativeItems') And name='ItemCategoryID') Or (object_id=OBJECT_ID('tblUserLog') And name='Deleted')")))
        Finally
            OpenCompany(home)
        End Try
    End Sub

    <Fact>
    Public Sub The_Database_Update_Makes_The_Purchase_Item_Search_View()
        Session.Login()
        Dim code = "VP" & Now.Ticks Mod 100000000
        NewItem(code, "100")
        Assert.Equal(code & " ITEM", Session.Scalar("select ItemName from vwSmartSearchPurchase where ItemCode='" & code & "'"))
    End Sub

    <Fact>
    Public Sub End_Of_Year_Moves_The_Year_And_Carries_The_Balances()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        Dim code = CreateCompany("Year Co")
        Try
            OpenCompany(code)
            Dim oldEnd = DCSApp.FyEndDate.Date
            Dim dr = CLng(Session.Scalar("Select Min(LID) From tblLedger Where LID Not In (Select DrLID From tblVoucher)"))
            Dim cr = CLng(Session.Scalar("Select Max(LID) From tblLedger"))
            Dim drName = CStr(Session.Scalar("Select LName From tblLedger Where LID=" & dr))
            UI.Run(Sub() VoucherInsert(1, 6, oldEnd.AddDays(-10), Now, dr, cr, 1, "1", "", 500, 0, 0, 0, 0, 0))
            UI.OnDialog = Sub(f) CType(f, frmCustomMessageBox).flpButtons.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick()
            UI.TakeMessages()
            UI.Run(Sub()
                       LoadForm("ENDOFYEAR")
                       Dim w = Global.ZensaNo.My.MyProject.Forms.frmEndOfYear
                       Dim balance = Function() w.dgvBalances.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Ledger").Value) = drName).Cells("Debit").Value
                       Assert.Equal(500.0, CDbl(balance()))
                       ' A year that ends before it starts is refused.
                       w.dtpNewEnd.Value = w.dtpNewStart.Value.AddDays(-1)
                       w.btnSave.PerformClick()
                       Assert.Equal("The new year must end after it starts.", UI.TakeMessages())
                       w.dtpNewEnd.Value = oldEnd.AddYears(1)
                       w.btnSave.PerformClick()
                       ' The new year's closing balances start from the old year's.
                       Assert.Equal(500.0, CDbl(balance()))
                   End Sub)
            Assert.Contains("The financial year is closed.", UI.TakeMessages())
            Assert.Equal(oldEnd.AddDays(1), DCSApp.FyStartDate)
            Assert.Equal(oldEnd.AddDays(1), CDate(Session.Scalar("Select FystartDate From tblCompanyMaster")))
            Assert.Equal(oldEnd.AddYears(1), CDate(Session.Scalar("Select FyEndDate From tblCompanyMaster")))
        Finally
            OpenCompany(home)
        End Try
    End Sub

    ''' <summary>A sales voucher type saved in the Voucher Type window: print preview for the admin group, round-off mode and prefix; its id.</summary>
    Private Shared Function NewSalesVoucherType(preview As Boolean, roundOff As Integer, prefix As String) As Integer
        Dim name = "VT " & Guid.NewGuid.ToString("N").Substring(0, 8)
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", False, 0)
                   Dim w = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmVouchertype).Last
                   w.txtVchType.Text = name
                   w.cboParentVchType.Focus()
                   w.cboParentVchType.SelectItem(1)
                   Dim admin = w.DvgGeneralSetting.Columns.Cast(Of DataGridViewColumn).First(Function(c) Val(c.Tag & "") = DCSApp.strusergroupid).Index
                   w.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "blnshowpreview").Cells(admin).Value = preview
                   w.cboRoundoff.SelectedIndex = roundOff
                   w.txtPrefix.Text = prefix
                   ' The discount source shows only with item-wise percentage discount.
                   w.btnDiscount.PerformClick()
                   w.TgsItemWisePercentageDiscount.Checked = True
                   Assert.True(w.cmbItemDiscountFrom.Visible)
                   w.TgsItemWisePercentageDiscount.Checked = False
                   Assert.False(w.cmbItemDiscountFrom.Visible)
                   w.btnSave.Focus()
                   w.btnSave.PerformClick()
               End Sub)
        Return CInt(Session.Scalar("Select VchTypeID From tblVchType Where VchType='" & name & "'"))
    End Function

    <Fact>
    Public Sub Two_Voucher_Types_Saved_With_Different_Settings_Read_Back_Through_FillVchTypeClass()
        Session.Login()
        UI.TakeMessages()
        Dim a = NewSalesVoucherType(True, 1, "PA")
        Dim b = NewSalesVoucherType(False, 2, "PB")
        Assert.Equal("", UI.TakeMessages())
        Dim ta As New transSettings, tb As New transSettings
        UI.Run(Sub()
                   FillVchTypeClass(a, ta)
                   FillVchTypeClass(b, tb)
               End Sub)
        Assert.Equal({1, 1}, {ta.MParentVchTypeID, tb.MParentVchTypeID})
        Assert.Equal({True, False}, {ta.BLNSHOWPREVIEW, tb.BLNSHOWPREVIEW})
        Assert.Equal({1, 2}, {ta.IntRoundOffMode, tb.IntRoundOffMode})
        Assert.Equal({"PA", "PB"}, {ta.Prefix, tb.Prefix})
    End Sub

    <Fact>
    Public Sub The_Command_Window_Maintenance_And_Query_Buttons_Act()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        Dim code = CreateCompany("Maintenance Co")
        Try
            OpenCompany(code)
            ' My.Forms keeps its windows per thread: the program's are those of its UI thread.
            Dim cw = UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmCommandWindow)
            UI.Run(Sub()
                       LoadForm("COMMANDWINDOW")
                       cw.TabControl1.SelectedTab = cw.tpMaintanance
                       cw.btnEnableMobileSync.PerformClick()
                   End Sub)
            ' A user changed is marked for the mobile app.
            Session.Scalar("Update tblUserMaster Set Status=Status")
            Assert.Equal("Changed", Session.Scalar("Select Status From tblmobileSyncStatus Where TableName='User'"))
            ' One statement changing several rows marks each: the ledger a voucher leaves and the one it takes, both items
            ' of two lines saved at once, every ledger.
            Session.Scalar("Insert Into tblVoucherMaster (VchID, DrLID, CrLID) Values (1, 91, 92)")
            Session.Scalar("Delete From tblmobileSyncStatus Where TableName='Accounts'")
            Session.Scalar("Update tblVoucherMaster Set DrLID=93 Where VchID=1")
            Session.Scalar("Insert Into tblItemHistory (ItemID, RefId, VchTypeID) Values (81, 1, 0), (82, 1, 0)")
            Session.Scalar("Update tblLedger Set OpBalance=OpBalance")
            Assert.Equal(3, CInt(Session.Scalar("Select Count(*) From tblmobileSyncStatus Where TableName='Accounts' And RefId In (91, 92, 93)")))
            Assert.Equal(2, CInt(Session.Scalar("Select Count(*) From tblmobileSyncStatus Where TableName='Stock' And ItemID In (81, 82)")))
            Assert.Equal(0, CInt(Session.Scalar("Select Count(*) From tblLedger l Where LID <> 0 And Not Exists (Select * From tblmobileSyncStatus s Where s.TableName='Accounts' And s.RefId=l.LID)")))
            UI.Run(Sub() cw.btnDisableMobileSync.PerformClick())
            Assert.True(IsDBNull(Session.Scalar("Select OBJECT_ID('TrgMobileSyncStatusUser')")))
            Assert.Equal("Done" & vbLf & "Done", UI.TakeMessages())

            Dim n = CInt(Session.Scalar("Select Count(*) From tblTaxClass Where IgstTaxper>=5"))
            UI.Run(Sub()
                       cw.TabControl1.SelectedTab = cw.tpQueryAnalyser
                       cw.txtQuery.Text = "Select Count(*) As N From tblTaxClass Where IgstTaxper>=5"
                       cw.btnExecute.PerformClick()
                       Assert.Equal(n, CInt(cw.DvgData.Rows(0).Cells("N").Value))
                       cw.btncheckdb.PerformClick()
                       Assert.Contains("CHECKDB found 0 allocation errors", CStr(cw.DvgData.Rows(0).Cells("MessageText").Value))
                   End Sub)
            Assert.Equal("Check db completed ", UI.TakeMessages())
        Finally
            OpenCompany(home)
        End Try
    End Sub
    ''' <summary>Waits (up to 20 s) until the program's UI thread sees done.</summary>
    Private Shared Sub WaitFor(done As Func(Of Boolean))
        For i = 1 To 200
            If UI.Run(done) Then Exit Sub
            Threading.Thread.Sleep(100)
        Next
        Assert.Fail("Waited in vain")
    End Sub

    <Fact>
    Public Sub Data_Migration_Excel_Read_Needs_OleDb_And_Staged_Rows_Migrate_To_Items()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        Dim code = CreateCompany("Migration Co")
        Try
            OpenCompany(code)
            Dim w As frmDataMigration = Nothing
            ' The window opened from its menu (its loading ends after its first log line is written), Excel chosen as the migration type.
            Dim chooseExcel = Sub()
                                  UI.Run(Sub()
                                             LoadForm("DataMigration")
                                             w = Global.ZensaNo.My.MyProject.Forms.frmDataMigration
                                         End Sub)
                                  WaitFor(Function() w.lblTempMigration.Text <> "")
                                  UI.Run(Sub()
                                             w.dgvMigrationType.CurrentCell = w.dgvMigrationType(0, 0)
                                             GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.dgvMigrationType, {New DataGridViewCellEventArgs(0, 0)})
                                         End Sub)
                              End Sub
            ' A step's window work goes on after its log line is written: each click waits for the page it leads to.
            Dim clickTo = Sub(b As Button, page As TabPage)
                              UI.Run(Sub() b.PerformClick())
                              WaitFor(Function() w.tabMigration.SelectedTab Is page)
                          End Sub
            UI.TakeMessages()
            chooseExcel()
            clickTo(w.btnNext, w.tpgExcel)
            ' The template: the temporary table's columns in a workbook for the user to fill and save (Excel's stand-in window).
            UI.Run(Sub() w.btnExceltemplate.PerformClick())
            Dim book As Form = Nothing
            WaitFor(Function()
                        book = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "BookWindow")
                        Return book IsNot Nothing AndAlso book.Controls.OfType(Of DataGridView).First.RowCount > 5
                    End Function)
            UI.Run(Sub()
                       Assert.Equal("ItemCode", book.Controls.OfType(Of DataGridView).First()(0, 5).Value)
                       book.Close()
                   End Sub)
            UI.Run(Sub() w.txtExcelFile.Text = IO.Path.Combine(IO.Path.GetTempPath, "items.xls"))
            clickTo(w.btnNext, w.tpgImportData)
            UI.Run(Sub()
                       w.btnImportData.PerformClick()
                       w.btnImportToTempTable.PerformClick()
                   End Sub)
            WaitFor(Function() w.btnNext.Enabled)
            ' Mono has no OLE DB: the sheet cannot be read.
            Assert.Equal("OleDb is not implemented." & vbLf & "OleDb is not implemented." & vbLf & "Imported to temporary table", UI.TakeMessages())
            ' Rows an import left in the temporary table are opened and migrated, amending the company.
            Session.Scalar("Insert into migratedata (ItemCode,ItemName,ItemCodeUniCode,ItemNameUniCode,Category,MnfName,Description,BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,rack,unit,ccname) values ('MIG1','Migrated Soap','','','Mig Cat','Mig Mnf','',0,7001,'3401',18,9,9,18,0,'B1','31-Dec-2030',0,0,12,50,30,30,45,45,50,50,50,'R1','PCS','')")
            ' A second item of the same HSN code at another tax rate.
            Session.Scalar("Insert into migratedata (ItemCode,ItemName,ItemCodeUniCode,ItemNameUniCode,Category,MnfName,Description,BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,rack,unit,ccname) values ('MIG2','Migrated Soap 5','','','Mig Cat','Mig Mnf','',0,7002,'3401',5,2.5,2.5,5,0,'B1','31-Dec-2030',0,0,12,50,30,30,45,45,50,50,50,'R1','PCS','')")
            UI.Run(Sub() w.Close())
            chooseExcel()
            clickTo(w.btnNext, w.tpgExcel)
            clickTo(w.btnNext, w.tpgImportData)
            clickTo(w.btnNext, w.tpgMigrate)
            UI.Run(Sub()
                       w.tgsAmendData.Checked = True
                       w.btnMigrate.PerformClick()
                   End Sub)
            ' The migration ends by writing it in the user log.
            WaitFor(Function() CInt(Session.Scalar("Select Count(*) From tblUserLog Where WindowName='DATAMIGRATION'")) = 1)
            Assert.Equal("Migration Completed.", UI.TakeMessages())
            Assert.Equal("Migrated Soap", Session.Scalar("Select ItemName From tblItemMaster Where ItemCode='MIG1'"))
            Assert.Equal("Mig Cat", Session.Scalar("Select c.Category From tblItemMaster i Join tblCategories c On c.CategoryID=i.CategoryID Where i.ItemCode='MIG1'"))
            Assert.Equal(50.0, CDbl(Session.Scalar("Select s.MRP From tblItemStock s Join tblItemMaster i On i.ItemID=s.ItemID Where i.ItemCode='MIG1' And s.BatchCode='B1'")))
            ' Each item's HSN code carries the item's own tax rate.
            Dim rate = Function(item As String) CDbl(Session.Scalar("Select t.IGSTTaxPer From tblItemMaster i Join tblHSNCode h On h.HSNID=i.HSNID Join tblTaxClass t On t.TaxClassID=h.TaxClassID Where i.ItemCode='" & item & "'"))
            Assert.Equal({18.0, 5.0}, {rate("MIG1"), rate("MIG2")})
        Finally
            OpenCompany(home)
        End Try
    End Sub
    <Fact>
    Public Sub Convert_In_The_Command_Window_Upgrades_An_Old_Database_And_Its_User_Log_Records_A_Deleted_Item()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        Dim code = CreateCompany("Upgrade Co")
        Try
            OpenCompany(code)
            ' A database of an older version: without the item master's user log trigger and the user activity view.
            Session.Scalar("Drop Trigger Trg_ItemmasterUserLog Drop View VwMSUserActivity")
            Dim status = ""
            UI.OnDialog = Sub(f)
                              Dim v = CType(f, frmVersionUpgrade)
                              v.BeginInvoke(New MethodInvoker(Sub()
                                                                  v.btnConvert.PerformClick()
                                                                  status = v.lblStatus.Text
                                                                  v.Close()
                                                              End Sub))
                          End Sub
            UI.TakeMessages()
            UI.Answers.Enqueue(DialogResult.Yes)
            UI.Run(Sub()
                       LoadForm("COMMANDWINDOW")
                       Dim cw = Global.ZensaNo.My.MyProject.Forms.frmCommandWindow
                       cw.TabControl1.SelectedTab = cw.tpQueryAnalyser
                       cw.txtQuery.Text = "convert"
                       cw.btnExecute.PerformClick()
                   End Sub)
            Assert.StartsWith("Convert the database of Upgrade Co (" & code & ") to version ", UI.TakeMessages())
            Assert.StartsWith("Database converted to version ", status)
            Assert.False(IsDBNull(Session.Scalar("Select OBJECT_ID('VwMSUserActivity')")))
            Session.Scalar("Insert Into tblItemMaster (ItemID,ItemCode,ItemName,UserID,SystemName) Values (9001,'ULOG1','Logged Item'," & DCSApp.strUserID & ",'PC')")
            UI.Run(Sub() DeletemasterTrans("ITEMMASTER", 9001))
            Assert.Equal("Delete", Session.Scalar("Select Action From tblUserLog Where WindowName='ItemMaster' And UniqueFiledValue='ULOG1'"))
        Finally
            OpenCompany(home)
        End Try
    End Sub

    <Fact>
    Public Sub Device_Settings_Saved_For_A_Voucher_Type_Show_Again_And_Reach_Its_Settings()
        Session.Login()
        UI.TakeMessages()
        Dim id = NewSalesVoucherType(False, 1, "DV")
        ' The Voucher Type window's device buttons (on its default masters tab) open the device settings of that type.
        Dim open = Function(pole As Boolean) UI.Run(Function()
                                                        LoadForm("VOUCHERTYPE", True, id)
                                                        Dim vt = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmVouchertype).Last
                                                        vt.tabVchTYpe.SelectedTab = vt.TabPage3
                                                        If pole Then vt.btnPOleDisplay.PerformClick() Else vt.btnWeighingMachine.PerformClick()
                                                        vt.Close()
                                                        Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmDeviceIntegration).Last
                                                    End Function)
        Dim d = open(True)
        UI.Run(Sub()
                   d.tbccontrol.SelectedTab = d.TabPage3
                   d.tgsPoledisplay.Checked = True
                   d.cmbPolePort.Text = "COM3"
                   d.cmbPoleBitsPerSecond.Text = "2400"
                   d.TxtTestMessage.Text = "Welcome"
                   d.BtnPoleSave.PerformClick()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
        ' Opened again, it shows the pole display as saved; the weighing machine is added to the same row.
        d = open(False)
        UI.Run(Sub()
                   Assert.True(d.tgsPoledisplay.Checked)
                   Assert.Equal({"COM3", "2400", "Welcome"}, {d.cmbPolePort.Text, d.cmbPoleBitsPerSecond.Text, d.TxtTestMessage.Text})
                   d.tbccontrol.SelectedTab = d.TabPage2
                   d.tgsWM.Checked = True
                   d.cmbPort.Text = "COM5"
                   d.cmbdatabits.Text = "7"
                   d.btnsave.PerformClick()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
        Assert.Equal(1, CInt(Session.Scalar("Select Count(*) From tblDeviceConfig Where VchTypeID=" & id)))
        ' The voucher type's settings, read when a voucher window opens, carry both devices.
        Dim t As New transSettings
        UI.Run(Sub() FillVchTypeClass(id, t))
        Assert.Equal({"True", "COM3", "Welcome", "True", "COM5", "7"}, {t.PD_BlnPoleDisplayEnabled.ToString, t.PD_Port, t.PD_TestMessage, t.WM_BlnWeighingMachineEnabled.ToString, t.WM_Port, t.WM_DataBit.ToString})
    End Sub

    <Fact>
    Public Sub Barcode_Field_Names_Saved_For_A_Voucher_Type_Show_Again()
        Session.Login()
        UI.TakeMessages()
        Dim id = NewSalesVoucherType(False, 1, "DB")
        ' The Voucher Type window's terminal device button opens the weighing scale barcode settings of that type.
        Dim open = Function() UI.Run(Function()
                                         LoadForm("VOUCHERTYPE", True, id)
                                         Dim vt = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmVouchertype).Last
                                         vt.tabVchTYpe.SelectedTab = vt.TabPage3
                                         vt.btnTErminalDevice.PerformClick()
                                         vt.Close()
                                         Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmDeviceIntegration).Last
                                     End Function)
        Dim d = open()
        UI.Run(Sub()
                   d.tgsBarcodeScaning.Checked = True
                   d.txtBDevicemodelNo.Text = "SCALE1"
                   d.cmbSecondfeildnameandlength.Text = "Weight"
                   d.cmbthirdfeildnameandlenghth.Text = "Batch"
                   d.BtnSaveWMWBarCode.PerformClick()
               End Sub)
        Assert.Equal("", UI.TakeMessages())
        ' Opened again, it shows the field names as saved.
        d = open()
        UI.Run(Sub() Assert.Equal({"Weight", "Batch"}, {d.cmbSecondfeildnameandlength.Text, d.cmbthirdfeildnameandlenghth.Text}))
    End Sub

    ''' <summary>The voucher of a master table with a line of the item: its type, party, amounts and line.</summary>
    Private Shared Function Voucher(master As String, item As String) As Object()
        Dim rs As New sqlControl
        rs.Open("select m.VchTypeID, l.LName, m.Party, m.GrossAmt, m.BillAmt, i.Qty, i.Rate from " & master & " m inner join tblLedger l on l.LID=m.LedgerId inner join " & master & "Item i on i.InvID=m.InvID inner join tblItemMaster im on im.ItemID=i.ItemID where im.ItemCode='" & item & "'")
        Assert.Equal(1, rs.RecordCount)
        Return rs.sqlDT.Rows(0).ItemArray
    End Function

    ''' <summary>A voucher of type t (1 a sale of 2, 2 a purchase of 5) of the item on credit to a new party of its kind, saved and exported in the Transaction Transformation window; the file.</summary>
    Private Shared Function Exported(t As Integer, item As String, id As Long) As String
        SchemaTests.NewLedger(item & t, If(t = 1, "10KEY", "11KEY"))
        Dim w = UI.Run(Function()
                           LoadForm("", False, 0, False, t, t)
                           Dim f = Opened(Of frmtransaction)()
                           FocusTests.ClickAndType(f.txtpartySearch, item & t & vbCr)
                           Enter(f, item, CStr(3 * t - 1))
                           f.cmbMOP.SelectedIndex = 1 ' on credit
                           Return f
                       End Function)
        SalesTests.Save(w)
        Dim inv = Session.Scalar("select max(InvID) from " & If(t = 1, "tblSalesItem", "tblPurchaseItem") & " where ItemID=" & id)
        Thread.Sleep(1100) ' the file is named to the second
        UI.TakeMessages()
        Dim file = UI.Run(Function()
                              LoadForm("TRANSACTION TRANSFORMATION")
                              Dim x = Opened(Of frmTransactionTransformation)()
                              x.cboVchtype.SelectItem(t)
                              x.dtpFrom.Value = Today.AddYears(-5) : x.dtpTo.Value = Today.AddYears(5)
                              x.btnRefresh.PerformClick()
                              x.dgvTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) Val(r.Cells(1).Value) = Val(inv)).Cells(0).Value = True
                              x.btnSyncAll.PerformClick()
                              x.Close()
                              Return IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "ExportImport"), "*.exim").OrderBy(Function(n) IO.File.GetLastWriteTime(n)).Last
                          End Function)
        Assert.Equal("Done", UI.TakeMessages())
        Return file
    End Function

    ''' <summary>Imports the files one by one on the Import tab of the Transaction Transformation window (on the UI thread).</summary>
    Private Shared Sub ImportAll(files As IEnumerable(Of String))
        LoadForm("TRANSACTION TRANSFORMATION")
        Dim x = Opened(Of frmTransactionTransformation)()
        x.tabMain.SelectedTab = x.tabImport
        For Each file In files
            x.txtJSONFileName.Text = file
            x.btnImportAllTransactions.PerformClick()
        Next
        x.Close()
    End Sub

    <Fact>
    Public Sub A_Sale_And_A_Purchase_Exported_In_Transaction_Transformation_Import_Into_Another_Company()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        ' A new company has none of the first's items and vouchers.
        Dim code = CreateCompany("Transform Co")
        Dim item = "TT" & Now.Ticks Mod 100000000, id = NewItem(item, "100")
        ' A sale of 2 (type 1) to a customer and a purchase of 5 (type 2) from a supplier of the item, each exported in its own file.
        Dim files = {1, 2}.Select(Function(t) Exported(t, item, id)).ToList
        Dim sent = {"tblSales", "tblPurchase"}.ToDictionary(Function(m) m, Function(m) Voucher(m, item))
        Dim groupOf = "select s.ItemStockGroupId from tblItemStock s inner join tblItemMaster i on i.ItemID=s.ItemID where i.ItemCode='" & item & "'"
        Dim mine = CLng(Session.Scalar(groupOf))
        Try
            OpenCompany(code)
            ' Items of its own there take batch groups first, till the next is not the item's group here; the imported item's batch takes that next one.
            Dim group As Long
            Do
                NewItem(item & "L" & group, "100")
                group = CLng(Session.Scalar("select max(ItemStockGroupId)+1 from tblItemStock"))
            Loop While group = mine
            UI.Run(Sub() ImportAll(files))
            Assert.Equal("Done" & vbLf & "Done", UI.TakeMessages())
            Assert.Equal(group, CLng(Session.Scalar(groupOf)))
            ' Each arrives with its type, party, amounts and line.
            For Each m In {"tblSales", "tblPurchase"}
                Assert.Equal(sent(m), Voucher(m, item))
            Next
        Finally
            OpenCompany(home)
        End Try
    End Sub

    <Fact>
    Public Sub A_Sale_Imported_Into_A_Touch_Mode_Sales_Type_Is_Posted_To_The_Ledgers()
        Session.Login()
        Dim home = DCSApp.CompanyCode
        Dim code = CreateCompany("Touch Co")
        Dim item = "TU" & Now.Ticks Mod 100000000, file = Exported(1, item, NewItem(item, "100"))
        Dim sent = Voucher("tblSales", item), import As Task = Nothing
        Try
            OpenCompany(code)
            ' Its Sales type is turned to touch mode in the Voucher Type window.
            UI.Run(Sub()
                       LoadForm("VOUCHERTYPE", True, 1)
                       Dim v = Opened(Of frmVouchertype)()
                       v.chkTouchMode.Checked = True
                       v.btnSave.PerformClick()
                       v.Close()
                   End Sub)
            UI.TakeMessages()
            import = Task.Run(Sub() UI.Run(Sub() ImportAll({file})))
            Assert.True(import.Wait(120000), "the import hangs")
            Assert.Equal("Done", UI.TakeMessages())
            ' The sale, its line and its stock are there, and its postings: the customer owes the bill.
            Assert.Equal(sent, Voucher("tblSales", item))
            Dim inv = Session.Scalar("select InvID from tblSales where Party='" & item & "1'")
            Assert.Equal(-2D, CDec(Session.Scalar("select s.Qty from tblItemStock s inner join tblItemMaster i on i.ItemID=s.ItemID where i.ItemCode='" & item & "'")))
            Assert.Equal(sent(4), Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=1 and RefID=" & inv & " and DrLID=(select LID from tblLedger where LName='" & item & "1')"))
            Assert.Equal(CDec(sent(4)), CDec(Session.Scalar("select CurrentBalance from tblLedger where LName='" & item & "1'")))
        Finally
            ' A hung import holds the program's screen thread for good.
            If import Is Nothing OrElse import.IsCompleted Then OpenCompany(home)
        End Try
    End Sub
End Class
