''' <summary>
''' The shipped schema's defaults and seed rows as the jobs read them: new ledgers and agents found by
''' their searches, account vouchers reopened, customers and suppliers saved, new masters deleted.
''' </summary>
Public Class SchemaTests
    Private Const Cash As Integer = 3, Bank As Integer = 4

    ''' <summary>Clicks a control as the mouse does (its Click event).</summary>
    Private Shared Sub Click(c As Control)
        ' OnClick is protected, so it is called through reflection. It raises Click on any
        ' Control, including the tree view, which has no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>A ledger saved from the Ledger window under group 9 (or the group node given); returns its LID.</summary>
    Friend Shared Function NewLedger(name As String, Optional group As String = "9KEY") As Long
        UI.Run(Sub()
                   LoadForm("LEDGER", False, 0)
                   Dim f = Opened(Of frmLedger)()
                   f.txtName.Text = name
                   f.txtAliasName.Text = name
                   ' Nodes.Find with True searches every level for the node key. (0) takes the
                   ' first match, so a key that is not in the tree throws here, before anything is
                   ' saved.
                   f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find(group, True)(0)
                   f.btnSave.PerformClick()
                   f.Close()
               End Sub)
        ' The ledger is looked up by name, so callers pass unique names. When no row exists,
        ' Scalar gives Nothing and the If turns it into 0, which callers check with lid > 0.
        Return CLng(If(Session.Scalar("select LID from tblLedger where LName='" & name & "'"), 0))
    End Function

    ''' <summary>The rows the master search window lists for text typed into its search box (cells joined by |).</summary>
    Private Shared Function Found(text As String) As List(Of String)
        ' Found must run on the UI thread, as both callers do inside UI.Run. My.Forms keeps its
        ' default windows per thread, and only there is this the window the search buttons opened.
        Dim s = Global.ZensaNo.My.MyProject.Forms.frmSearchFast
        ' The grid is read straight after the text is set, so the filtering must already be done
        ' when Text returns.
        s.txtSearch2.Text = text
        Return s.DGVsearch.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value & ""))).ToList
    End Function

    <Fact>
    Public Sub A_New_Ledger_Is_Found_In_A_Receipt_And_Posted_And_A_New_Agent_By_Its_Search()
        Session.Login()
        ' & binds looser than Mod, so this keeps the last eight digits of the tick count. For
        ' example, ticks ending 123456789 give "SCHL23456789", a name unlikely to repeat on the
        ' same database.
        Dim name = "SCHL" & Now.Ticks Mod 100000000
        Dim lid = NewLedger(name)
        ' The program's messages become the failure text, so a refused save shows what the program
        ' said.
        Assert.True(lid > 0, UI.TakeMessages())
        Dim narration = "S" & Guid.NewGuid.ToString("N").Substring(0, 12)
        Dim shown = UI.Run(Function()
                               LoadForm("", False, 0, False, 7, 7)
                               Dim f = Opened(Of frmReceiptGST)()
                               f.cmbLedger.SelectItem(Cash)
                               f.txtNarration.Text = narration
                               f.txtSearch.Text = name
                               ' The handler is called directly with Enter, as when the key is
                               ' pressed in the search box, to pick the ledger by its name.
                               f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Enter))
                               f.txtAmount.Text = "275"
                               f.btnFill.PerformClick()
                               ' The line grid shows the ledger and its amount.
                               Dim cols = String.Join(",", f.DGVItem.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
                               ' The column names are read before saving, because the save clears
                               ' the window afterwards.
                               f.btnSave.PerformClick()
                               f.Close()
                               Return cols
                           End Function)
        Assert.Contains("LedgerName", shown)
        Assert.Contains("Amount", shown)
        ' Scalar gives Nothing when no voucher has this narration, so the next assert fails with
        ' the program's messages.
        Dim inv = Session.Scalar("select InvId from tblAccVoucher where UserNarration='" & narration & "'")
        Assert.True(inv IsNot Nothing, UI.TakeMessages())
        ' Only the new ledger's postings under this receipt are summed. The 275 received is
        ' credited to it, so AmountD − AmountC = 0 − 275 = −275.
        Assert.Equal(-275.0, CDbl(Session.Scalar("select sum(AmountD - AmountC) from tblVoucher where VchTypeID=7 and RefID=" & inv & " and DrLID=" & lid)))
        ' An agent saved in the Agent window is listed by the search typed in its search window.
        Dim agent = "SCHA" & Now.Ticks Mod 100000000
        Dim rows = UI.Run(Function()
                              LoadForm("AGENT", False, 0)
                              Dim f = Opened(Of frmAgent)()
                              f.txtName.Text = agent
                              f.btnSave.PerformClick()
                              ' The search button opens frmSearchFast, and Found then filters it
                              ' by the new agent's name.
                              f.btnSearch.PerformClick()
                              Dim r = Found(agent)
                              Global.ZensaNo.My.MyProject.Forms.frmSearchFast.btnClose.PerformClick()
                              Return r
                          End Function)
        ' Exactly one row proves the filter narrows the list to the unique agent name.
        Assert.Single(rows)
        Assert.Contains("|" & agent & "|", rows(0))
    End Sub

    ''' <summary>Closes the open receipt window once its save has ended: a receipt prints as it is saved, and the save clears the window after.</summary>
    Private Shared Sub CloseSaved()
        Dim f = UI.Run(Function() Opened(Of frmReceiptGST)())
        ' This polls every 100 ms, up to 100 times (about 10 s), until the balance label reads 0.
        ' Val of empty or non-numeric text is also 0, and after the last try the window is closed
        ' anyway.
        For i = 1 To 100
            If UI.Run(Function() Val(f.lblBalance.Text)) = 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        UI.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub A_Saved_Receipt_And_Payment_Reopen_With_Their_Lines_And_The_Cheque_Status_Changes()
        Session.Login()
        Dim cheque = "R" & Now.Ticks Mod 1000000
        Dim save = Sub(vchType As Integer, ledger As String, status As String)
                       UI.Run(Sub()
                                  LoadForm("", False, 0, False, vchType, vchType)
                                  Dim f = Opened(Of frmReceiptGST)()
                                  f.cmbLedger.SelectItem(Bank)
                                  f.txtSearch.Text = ledger
                                  f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Enter))
                                  f.txtAmount.Text = "640"
                                  f.btnFill.PerformClick()
                                  f.txtChequeno.Text = cheque & vchType
                                  f.cmbStatus.Text = status
                                  f.btnSave.PerformClick()
                              End Sub)
                       ' CloseSaved runs outside UI.Run because it calls UI.Run itself and sleeps
                       ' between polls, which must not block the UI thread.
                       CloseSaved()
                   End Sub
        save(7, "CashDiscount Received", "Holding")
        save(8, "Agent Commission", "Collected")
        Dim receipt = CLng(Session.Scalar("select InvId from tblAccVoucher where ChequeNo='" & cheque & "7'"))
        Dim payment = CLng(Session.Scalar("select InvId from tblAccVoucher where ChequeNo='" & cheque & "8'"))
        ' Each opens again as the cheque register opens it, with its line; the receipt's cheque is then collected.
        Dim lines = Function(inv As Long, vchType As Integer, collect As Boolean) UI.Run(Function()
                                                                                              ' True with the InvId reopens the saved voucher
                                                                                              ' instead of starting a new one.
                                                                                              LoadForm("", True, inv, False, vchType, 0, False, False, Nothing, False, Nothing, "")
                                                                                              Dim f = Opened(Of frmReceiptGST)()
                                                                                              ' Only rows with an Amount are kept, which drops the
                                                                                              ' empty entry line. Each row becomes
                                                                                              ' "LedgerCode|Amount", for example "Agent
                                                                                              ' Commission|640.00".
                                                                                              Dim r = f.DGVItem.Rows.Cast(Of DataGridViewRow).Where(Function(x) x.Cells("Amount").Value & "" <> "").Select(Function(x) x.Cells("LedgerCode").Value & "|" & x.Cells("Amount").Value).ToList
                                                                                              If collect Then
                                                                                                  f.cmbStatus.Text = "Collected"
                                                                                                  f.btnSave.PerformClick()
                                                                                              Else
                                                                                                  f.Close()
                                                                                              End If
                                                                                              Return r
                                                                                          End Function)
        ' The payment is checked first so that its close prompt is taken before the receipt's save
        ' runs.
        Assert.Equal({"Agent Commission|640.00"}, lines(payment, 8, False))
        ' Closed unsaved, the payment asks whether to close.
        Assert.Equal("You Are About To Close The Window.Are You Sure?", UI.TakeMessages())
        Assert.Equal({"CashDiscount Received|640.00"}, lines(receipt, 7, True))
        CloseSaved()
        Dim m = UI.TakeMessages()
        ' The reopened receipt's save must show no message box. The messages become the failure
        ' text.
        Assert.True(m = "", m)
        Assert.Equal("Collected", CStr(Session.Scalar("select Status from tblAccVoucher where InvId=" & receipt)))
        ' Only postings whose Optional flag is 0 or null are counted. Once collected, they must
        ' debit the Bank ledger with the whole 640.
        Assert.Equal(640.0, CDbl(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=7 and RefID=" & receipt & " and DrLID=" & Bank & " and isnull(Optional, 0)=0")))
    End Sub

    <Fact>
    Public Sub Two_Customers_And_A_Supplier_Save_From_One_Ledger_Window()
        Session.Login()
        Dim name = "SCHC" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   LoadForm("LEDGER", False, 0)
                   Dim f = Opened(Of frmLedger)()
                   For Each n In {name & "A", name & "B", name & "S"}
                       ' Customer, Supplier, ledger: the account group the user picks.
                       f.cboAccountGroup.SelectedIndex = If(n.EndsWith("S"), 1, 0)
                       f.txtName.Text = n
                       f.txtAliasName.Text = n
                       f.btnSave.PerformClick()
                   Next
                   f.Close()
               End Sub)
        ' None of the three saves may show a message box.
        Assert.Equal("", UI.TakeMessages())
        Assert.Equal(10, CInt(Session.Scalar("select AccountGroupID from tblLedger where LName='" & name & "A'")))
        Assert.Equal(10, CInt(Session.Scalar("select AccountGroupID from tblLedger where LName='" & name & "B'")))
        Assert.Equal(11, CInt(Session.Scalar("select AccountGroupID from tblLedger where LName='" & name & "S'")))
    End Sub

    <Fact>
    Public Sub A_New_Ledger_And_A_New_Account_Group_Are_Deleted_From_Their_Search()
        Session.Login()
        Dim name = "SCHD" & Now.Ticks Mod 100000000
        Dim lid = NewLedger(name)
        UI.Run(Sub()
                   LoadForm("ACCOUNTGROUP", False, 0)
                   Dim f = Opened(Of frmAccountsGroup)()
                   f.txtAccountGroup.Text = name
                   f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                   ' Setting SelectedNode does not raise Click, so the click is raised after the
                   ' node is chosen, as a mouse click would.
                   Click(f.trvAccountGroup)
                   f.btnSave.PerformClick()
                   f.Close()
               End Sub)
        Dim group = Session.Scalar("select AccountGroupID from tblAccountGroup where AccountGroup='" & name & "'")
        Assert.True(group IsNot Nothing, UI.TakeMessages())
        UI.Run(Sub()
                   ' Each found by its search and deleted there (the confirmation answered Yes).
                   LoadForm("LEDGER", False, 0)
                   Opened(Of frmLedger)().cmdSearch.PerformClick()
                   Assert.Single(Found(name))
                   Global.ZensaNo.My.MyProject.Forms.frmSearchFast.btnDelete.PerformClick()
                   ' Found types the new name into the same search window, replacing the ledger
                   ' filter.
                   LoadForm("ACCOUNTGROUP", False, 0)
                   Opened(Of frmAccountsGroup)().cmdSearch.PerformClick()
                   Assert.Single(Found(name))
                   Global.ZensaNo.My.MyProject.Forms.frmSearchFast.btnDelete.PerformClick()
                   ' Closed as the user leaves it: left open, the next search shown in it keeps this text as its filter.
                   Global.ZensaNo.My.MyProject.Forms.frmSearchFast.btnClose.PerformClick()
               End Sub)
        Dim m = UI.TakeMessages()
        ' Other messages, such as the delete confirmations, may appear; only a refusal fails the
        ' test.
        Assert.DoesNotContain("Can't Delete", m)
        ' The ledger row must be gone, not just hidden from the search.
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblLedger where LID=" & lid)))
        Assert.Equal(0, CInt(Session.Scalar("select count(*) from tblAccountGroup where AccountGroupID=" & group)))
    End Sub
End Class
