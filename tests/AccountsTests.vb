Public Class AccountsTests
    Private Const Cash As Integer = 3, Bank As Integer = 4

    ''' <summary>Opens an account voucher window as the menu does, enters one ledger line (search, pick, amount, fill) and saves it; returns the saved InvId (0 when nothing was saved).</summary>
    Private Shared Function SaveVoucher(vchTypeID As Integer, account As Integer, ledger As String, amount As Double, Optional fill As Action(Of frmReceiptGST) = Nothing) As Long
        Dim narration = "T" & Guid.NewGuid.ToString("N").Substring(0, 12)
        UI.Run(Sub()
                   LoadForm("", False, 0, False, vchTypeID, vchTypeID)
                   Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmReceiptGST).Last
                   f.cmbLedger.SelectItem(account)
                   f.txtNarration.Text = narration
                   If ledger <> "" Then
                       f.txtSearch.Text = ledger
                       f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Enter))
                       f.txtAmount.Text = amount.ToString
                       f.btnFill.PerformClick()
                   End If
                   fill?.Invoke(f)
                   f.btnSave.PerformClick()
                   f.Close()
               End Sub)
        Return CLng(If(Session.Scalar("select InvId from tblAccVoucher where UserNarration='" & narration & "'"), 0))
    End Function

    ''' <summary>The posted amount of ledger lid in the voucher (debit positive), counting only postings with the given Optional flag.</summary>
    Private Shared Function Posted(invId As Long, vchTypeID As Integer, lid As Integer, Optional optionalFlag As Integer = 0) As Double
        Return CDbl(Session.Scalar("select isnull(sum(AmountD - AmountC), 0) from tblVoucher where RefID=" & invId & " and VchTypeID=" & vchTypeID & " and DrLID=" & lid & " and isnull(Optional, 0)=" & optionalFlag))
    End Function

    <Fact>
    Public Sub Receipt_Debits_Cash_And_Credits_The_Ledger()
        Session.Login()
        Dim id = SaveVoucher(7, Cash, "CashDiscount Received", 500)
        Assert.True(id > 0, UI.TakeMessages())
        Assert.Equal(500.0, Posted(id, 7, Cash))
        Assert.Equal(-500.0, Posted(id, 7, 39))
        Assert.Equal(500.0, CDbl(Session.Scalar("select BillAmt from tblAccVoucher where InvId=" & id)))
    End Sub

    <Fact>
    Public Sub Payment_Journal_And_Contra_Post_Both_Sides()
        Session.Login()
        Dim pay = SaveVoucher(8, Cash, "Agent Commission", 200)
        Assert.Equal(-200.0, Posted(pay, 8, Cash))
        Assert.Equal(200.0, Posted(pay, 8, 44))
        ' Contra: cash paid into the bank.
        Dim contra = SaveVoucher(10, Bank, "CASH", 300)
        Assert.Equal(300.0, Posted(contra, 10, Bank))
        Assert.Equal(-300.0, Posted(contra, 10, Cash))
        Dim journal = SaveVoucher(9, Bank, "CashDiscount Paid", 50)
        Assert.Equal(0.0, CDbl(Session.Scalar("select sum(AmountD - AmountC) from tblVoucher where RefID=" & journal & " and VchTypeID=9")))
        Assert.Equal(50.0, CDbl(Session.Scalar("select sum(AmountD) from tblVoucher where RefID=" & journal & " and VchTypeID=9")))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub A_Voucher_Without_Ledger_Lines_Is_Not_Saved()
        Session.Login()
        Dim before = CInt(Session.Scalar("select count(*) from tblAccVoucher"))
        Assert.Equal(0L, SaveVoucher(7, Cash, "", 0))
        Assert.Equal(before, CInt(Session.Scalar("select count(*) from tblAccVoucher")))
    End Sub

    <Fact>
    Public Sub Cheque_Receipts_Post_Only_When_Collected_And_The_Register_Lists_Them()
        Session.Login()
        Dim cheque = Sub(no As String, status As String) SaveVoucher(7, Bank, "CashDiscount Received", 750,
                                                                      Sub(f)
                                                                          f.txtChequeno.Text = no
                                                                          f.txtBankName.Text = "STATE BANK"
                                                                          f.cmbStatus.Text = status
                                                                      End Sub)
        Dim no1 = "C" & Now.Ticks Mod 1000000, no2 = "H" & Now.Ticks Mod 1000000
        cheque(no1, "Collected")
        cheque(no2, "Holding")
        Dim collected = CLng(Session.Scalar("select InvId from tblAccVoucher where ChequeNo='" & no1 & "'"))
        Dim holding = CLng(Session.Scalar("select InvId from tblAccVoucher where ChequeNo='" & no2 & "'"))
        Assert.Equal(750.0, Posted(collected, 7, Bank))
        ' A cheque not yet collected is posted aside (Optional), out of the ledger balances.
        Assert.Equal(0.0, Posted(holding, 7, Bank))
        Assert.Equal(750.0, Posted(holding, 7, Bank, 1))
        Dim rows = UI.Run(Function()
                              LoadForm("CHEQUE REGISTER")
                              Dim f = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmChequeRegister).Last
                              Dim r = f.dgvCheques.Rows.Cast(Of DataGridViewRow).Select(Function(x) x.Cells("ChequeNo").Value & "|" & x.Cells("Cheque").Value & "|" & x.Cells("Status").Value & "|" & x.Cells("BankName").Value).ToList
                              f.Close()
                              Return r
                          End Function)
        Assert.Contains(no1 & "|Received|Collected|STATE BANK", rows)
        Assert.Contains(no2 & "|Received|Holding|STATE BANK", rows)
    End Sub
End Class
