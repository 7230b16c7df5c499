''' <summary>The main window's menus, logins and the windows it opens and closes.</summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Reads the default frmMDIParent instance through the My.Forms path on every access, so each
    ''' test acts on the same main window the program itself shows, not on a copy.
    ''' </summary>
    Private Shared ReadOnly Property Main As frmMDIParent
        Get
            Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent
        End Get
    End Property

    ''' <summary>Runs a step on the program's thread, failing (not hanging) when it does not end.</summary>
    Private Shared Sub Within(seconds As Integer, what As String, action As Action)
        ' Task.Run moves the step off the test's own thread, and Wait gives False once seconds *
        ' 1000 milliseconds pass (120 gives 120000), so the assert fails with what & " did not
        ' end" instead of blocking the run. Wait does not cancel the task, so a step that never
        ' ends keeps running after the failure.
        Assert.True(Threading.Tasks.Task.Run(Sub() UI.Run(action)).Wait(seconds * 1000), what & " did not end")
    End Sub

    <Fact>
    Public Sub Login_And_Voucher_Type_Save_Go_On_With_A_Maximised_Window()
        Session.Login()
        UI.Run(Sub()
                   ' LoadForm's False and 0 open the window for a new entry, the same way Open in
                   ' MastersTests calls it when no id is given.
                   LoadForm("ITEMMASTER", False, 0)
                   Opened(Of frmItemMaster)().WindowState = FormWindowState.Maximized
               End Sub)
        Within(120, "Logout and login", Sub() LoginAs("admin", "admin"))
        Within(120, "Saving a voucher type", Sub()
                                                 LoadForm("VOUCHERTYPE", False, 0)
                                                 Dim w = Opened(Of frmVouchertype)()
                                                 ' Eight hex characters of a new GUID make the
                                                 ' voucher type name differ on every run, so saves
                                                 ' from earlier runs do not collide with it.
                                                 w.txtVchType.Text = "MAX " & Guid.NewGuid.ToString("N").Substring(0, 8)
                                                 w.cboParentVchType.SelectItem(1)
                                                 w.btnSave.PerformClick()
                                             End Sub)
        ' The menus are built once again, each once.
        Assert.Equal(1, UI.Run(Function() Main.mnuMain.Items.OfType(Of ToolStripMenuItem).Count(Function(m) m.Text = "Transactions")))
        UI.Run(Sub()
                   ' Only the two window types this test opened are closed, and any other MDI
                   ' child is left alone. MdiChildren gives an array, so closing forms inside the
                   ' loop does not change what the loop walks.
                   For Each f In Main.MdiChildren.Where(Function(c) TypeOf c Is frmItemMaster OrElse TypeOf c Is frmVouchertype)
                       f.Close()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Admin_After_A_Restricted_User_Has_Every_Menu_Again()
        Session.Login()
        Dim name = "R" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' A user of a group with no rights at all.
        Dim cn As New sqlControl
        ' The new UserID is Max(UserID)+1, worked out inside the same insert, and IsNull makes it
        ' 1 on an empty table. The name is 'R' plus eight hex characters, so a later run never
        ' reuses it.
        cn.Execute("Insert Into tblUserMaster (UserID, UserName, Pwd, GroupID, Status, userledgerID) Select IsNull(Max(UserID),0)+1, '" & name & "', '', 9024, 1, 0 From tblUserMaster")
        ' items is a lambda, so each call reads the menus again after the login that comes before
        ' it. Available is read rather than Visible, because Visible is False for any item whose
        ' menu is not open, while Available gives the item's own setting.
        Dim items = Function() UI.Run(Function() {Main.tsmCreateCompany, Main.tsmApplicationSettingsToolStripMenuItems, Main.tsmItemMaster, Main.tsmLedger}.Select(Function(m) m.Available).ToArray)
        Try
            LoginAs(name, "admin")
            Assert.Equal({False, False, False, False}, items())
        Finally
            ' The admin login sits in Finally, so a failed assert for the restricted user still
            ' leaves the session as admin for the final check and for later tests.
            LoginAs("admin", "admin")
        End Try
        Assert.Equal({True, True, True, True}, items())
    End Sub

    <Fact>
    Public Sub Delete_Company_With_The_Support_Login_Deletes_It_And_The_Main_Window_Goes_On()
        Session.Login()
        ' Messages from before this point are taken and thrown away, so the EndsWith check further
        ' down looks only at what the delete produced.
        UI.TakeMessages()
        Dim code = "DEL" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim cn As New sqlControl
        ' A database with the code as its name is created, and a matching tblCompany row is added,
        ' so the company the delete acts on exists in both places.
        cn.Execute("Create Database " & code)
        ' Unlike the user insert in the previous test, Max(CompanyID) is not wrapped in IsNull
        ' here, so the new id depends on tblCompany already holding rows.
        cn.Execute("Insert Into dcsStartup.dbo.tblCompany (CompanyID, CompanyCode, CompanyName, Application, ApplicationID) Select Max(CompanyID)+1, '" & code & "', '" & code & "', 'Nexra', 101 From dcsStartup.dbo.tblCompany")
        ' Every dialog other than frmpassword is passed over untouched. The password window gets
        ' the SUPPORTADMIN login and an OK click.
        UI.OnDialog = Sub(d)
                          Dim p = TryCast(d, frmpassword)
                          If p Is Nothing Then Return
                          p.txtusername.Text = "SUPPORTADMIN"
                          p.txtpassword.Text = "<admin-password>"
                          p.ButOk.PerformClick()
                      End Sub
        Try
            ' The Yes is queued before the menu click, because the confirmation comes up while
            ' PerformClick is still running.
            UI.Answers.Enqueue(DialogResult.Yes)
            ' A new window: the backup and restore dialogs of other tests use the same default instance.
            UI.Run(Sub()
                       ' Setting a My.Forms default instance to Nothing makes the next access
                       ' build a new form, so the delete opens a fresh frmBackupManager instead of
                       ' one that other tests have used.
                       Global.ZensaNo.My.MyProject.Forms.frmBackupManager = Nothing
                       Main.tsmDeleteCompany.PerformClick()
                   End Sub)
            UI.Run(Sub()
                       Dim f = Opened(Of frmBackupManager)()
                       ' The company's row is found by its code in column 1. First throws if no
                       ' row has that code, and the test then fails at this line.
                       Dim row = f.dgvSettings.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = code)
                       ' The user clicks the company's row, then Delete.
                       GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.dgvSettings, {New DataGridViewCellEventArgs(1, row.Index)})
                       f.btnDelete.PerformClick()
                   End Sub)
            Assert.EndsWith("successfully deleted", UI.TakeMessages())
            Assert.Equal(0, CInt(Session.Scalar("Select Count(*) From dcsStartup.dbo.tblCompany Where CompanyCode='" & code & "'")))
            ' The password window is closed, and the main window takes input again.
            Assert.False(UI.Run(Function() Application.OpenForms.OfType(Of frmpassword).Any(Function(p) p.Visible)))
            ' The main window is checked for being enabled before anything else is opened, so a
            ' parent left disabled fails this assert instead of waiting for the Within limit.
            Assert.True(UI.Run(Function() Main.Enabled))
            Within(60, "A window opened afterwards", Sub() LoadForm("ITEMMASTER", False, 0))
            UI.Run(Sub() Opened(Of frmItemMaster)().Close())
        Finally
            ' OnDialog and Answers are shared by all tests, so both are reset even when an assert
            ' fails. Otherwise a leftover answer or handler would act on the next test's prompts.
            UI.OnDialog = Nothing
            UI.Answers.Clear()
            UI.Run(Sub()
                       ' ToList copies the backup windows before any of them closes, and closing
                       ' removes each one from MdiChildren.
                       For Each f In Main.MdiChildren.OfType(Of frmBackupManager).ToList
                           f.Close()
                       Next
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub One_Purchase_Window_Opens_And_Vouchers_And_Board_Rate_Close_Without_Harm()
        Session.Login()
        UI.TakeMessages()
        ' One click on Transactions > Purchase opens one Purchase window.
        Dim before = UI.Run(Function() Main.MdiChildren.OfType(Of frmtransaction).Count)
        UI.Run(Sub() Main.mnuMain.Items.OfType(Of ToolStripMenuItem).First(Function(m) m.Text = "Transactions").DropDownItems.OfType(Of ToolStripMenuItem).First(Function(m) m.Text = "Purchase").PerformClick())
        ' The count is compared with the count taken before the click, so a purchase window left
        ' open by another test does not change the result. Exactly one window must have been
        ' added.
        Assert.Equal(before + 1, UI.Run(Function() Main.MdiChildren.OfType(Of frmtransaction).Count))
        Within(60, "Closing the purchase", Sub() Opened(Of frmtransaction)().Close())
        ' A sales bill saved, then opened as the Edit Window opens it (parent type left to LoadForm).
        Dim code = "EW" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        ' SaveThisTransaction returns something that is waited on outside UI.Run with a 60000
        ' millisecond limit, so a save that never finishes fails as "save hangs".
        Dim saved = UI.Run(Function()
                               LoadForm("", False, 0, False, 1, 1)
                               Dim w = Opened(Of frmtransaction)()
                               Enter(w, code, "1")
                               Return w.SaveThisTransaction()
                           End Function)
        Assert.True(saved.Wait(60000), "save hangs")
        ' The item was made new for this test, so Max(InvID) among the sales rows for its ItemID
        ' is the bill just saved.
        Dim inv = CLng(Session.Scalar("Select Max(InvID) From tblSalesItem Where ItemID=" & id))
        UI.Run(Sub() Opened(Of frmtransaction)().Close())
        UI.TakeMessages()
        Try
            ' True and inv open that bill for edit, which is how the Edit Window opens it.
            UI.Run(Sub() LoadForm("", True, inv, False, 1, 0))
            Dim bill = UI.Run(Function() Opened(Of frmtransaction)())
            ' An open balance asks before closing; Yes closes.
            UI.Answers.Enqueue(DialogResult.Yes)
            Within(60, "Closing the bill", Sub() bill.Close())
            Assert.StartsWith("You Are About To Close The Window", UI.TakeMessages())
            ' And, not AndAlso, evaluates both sides. The bill must be disposed and also gone from
            ' MdiChildren, so a form that is hidden but still listed fails.
            Assert.True(UI.Run(Function() bill.IsDisposed And Not Main.MdiChildren.Contains(bill)))

            ' The arguments 40 and 40 open frmBoardRate, which the next line picks up.
            UI.Run(Sub() LoadForm("", False, 0, False, 40, 40))
            Dim board = UI.Run(Function() Opened(Of frmBoardRate)())
            Within(60, "Closing Board Rate", Sub() board.btnClose.PerformClick())
            Assert.True(UI.Run(Function() board.IsDisposed And Not Main.MdiChildren.Contains(board)))
            ' The program goes on: a window opens afterwards.
            Within(60, "A window opened afterwards", Sub() LoadForm("ITEMMASTER", False, 0))
            UI.Run(Sub() Opened(Of frmItemMaster)().Close())
            ' An empty result means that closing Board Rate and opening the item master raised no
            ' message.
            Assert.Equal("", UI.TakeMessages())
        Finally
            UI.Answers.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub Application_Settings_Saved_With_Only_The_Address_Changed_Keep_Bills_In_Rupees_And_Paise()
        Session.Login()
        Dim code = "AS" & Now.Ticks Mod 100000000 : NewItem(code, "100.5")
        UI.TakeMessages()
        UI.Run(Sub()
                   ' The settings window is opened from its menu item, given a new address only,
                   ' saved and closed, all in one UI.Run.
                   Main.tsmApplicationSettingsToolStripMenuItems.PerformClick()
                   Dim s = Opened(Of frmsettings)()
                   s.txtaddress.Text = "1 Market Road"
                   s.btnSave.PerformClick()
                   s.Close()
               End Sub)
        Assert.EndsWith("Settings saved", UI.TakeMessages())
        ' Logging in again starts a new session, so the bill below is built after the saved
        ' settings, not before them.
        LoginAs("admin", "admin")
        ' A bill's amount with two decimals, its words in Rupees and Paise.
        Dim bill = UI.Run(Function()
                              LoadForm("", False, 0, False, 1, 1)
                              Dim w = Opened(Of frmtransaction)()
                              Enter(w, code, "1")
                              Return {w.lblBalance.Text, DCSApp.MajorCurrency, DCSApp.MinorCurrency}
                          End Function)
        ' The item was made at 100.5, and one unit of it shows a balance of 100.50. The second
        ' decimal is the one the settings save must not lose.
        Assert.Equal({"100.50", "Rupees", "Paise"}, bill)
        ' As with the edited bill in the previous test, an open balance brings up a question on
        ' close, and the queued Yes lets the window close.
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub() Opened(Of frmtransaction)().Close())
        UI.Answers.Clear()
    End Sub
End Class
