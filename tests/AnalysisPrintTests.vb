Public Class AnalysisPrintTests
    Implements IDisposable

    ' A test's dialog handler ends with the test.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.OnDialog = Nothing
    End Sub

    <Fact>
    Public Sub Touch_Entry_Bill_Is_Posted_To_Its_Party()
        Session.Login()
        Dim code = "TP" & Now.Ticks Mod 100000000, id = NewItem(code, "60")
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           ' Sales (type 1) in touch mode, as the voucher type's setting makes it.
                           Dim i = CInt(mytblVchtypelOCATE(1, 0))
                           mytblVchtype.BlnTouchScreen(i) = 1
                           LoadForm("", False, 0, False, 1, 1)
                           mytblVchtype.BlnTouchScreen(i) = 0
                           Dim w = Opened(Of frmTouchEntry)()
                           ' A credit bill to the customer picked by its code.
                           w.txtpartySearch.Text = "<GENERAL CUSTOMER>"
                           w.txtpartySearch_KeyDown(w.txtpartySearch, New KeyEventArgs(Keys.Return))
                           w.txtSearch.Text = code
                           w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Return))
                           w.cmbMOP.SelectedIndex = 1
                           Return w
                       End Function)
        UI.OnDialog = Sub(d) CType(d, frmcashDesk).btnSave.PerformClick()
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000), "save hangs: " & UI.TakeMessages())
        For i = 1 To 20 : UI.Run(Sub() Application.DoEvents()) : Threading.Thread.Sleep(100) : Next
        Dim inv = Session.Scalar("select max(InvID) from tblSalesItem where ItemID=" & id)
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
        Assert.Equal(101, CInt(Session.Scalar("select LedgerId from tblSales where InvID=" & inv)))
        ' The party (ledger 101) is debited and sales (ledger 40) credited with the bill.
        Assert.Equal(60D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=1 and RefID=" & inv & " and DrLID=101")))
        Assert.Equal(60D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where VchTypeID=1 and RefID=" & inv & " and DrLID=40")))
    End Sub
End Class
