''' <summary>
''' Saving an edited voucher: its transaction holds the company database while the voucher deletes its
''' extra charges through another connection, which SQL Server lets through as it locks rows.
''' </summary>
Public Class ConcurrencyTests
    ''' <summary>A voucher of the type saved with one line of the item, reopened, its quantity changed and saved again
    ''' within 10 seconds (the client gives up after 30); its InvID.</summary>
    Private Shared Function SaveThenEdit(vchType As Integer, items As String, id As Long, code As String, qty As Integer, newQty As Integer) As Long
        Dim f = UI.Run(Function()
                           LoadForm("", False, 0, False, vchType, vchType)
                           Dim w = Opened(Of frmtransaction)()
                           Enter(w, code, CStr(qty))
                           Return w
                       End Function)
        Dim t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000) AndAlso t.Result = "", "save: " & UI.TakeMessages())
        Dim inv = CLng(Session.Scalar("select max(InvID) from " & items & " where ItemID=" & id))
        f = UI.Run(Function()
                       LoadForm("", True, inv, False, vchType, vchType)
                       Dim w = Opened(Of frmtransaction)()
                       w.DGVItem.Item(7, 0).Value = newQty
                       Return w
                   End Function)
        Dim watch = Diagnostics.Stopwatch.StartNew
        t = UI.Run(Function() f.SaveThisTransaction())
        Assert.True(t.Wait(60000) AndAlso t.Result = "", "edit: " & UI.TakeMessages())
        Assert.True(watch.ElapsedMilliseconds < 10000, "the edit took " & watch.ElapsedMilliseconds & " ms")
        Return inv
    End Function

    <Fact>
    Public Sub Edited_Purchase_And_Sales_Bill_Save_At_Once()
        Session.Login()
        Dim code = "CC" & Now.Ticks Mod 100000000, id = NewItem(code, "100")
        UI.TakeMessages()
        Dim inv = SaveThenEdit(2, "tblPurchaseItem", id, code, 10, 7)
        Assert.Equal(7D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        Assert.Equal(560D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=2 and RefID=" & inv)))
        inv = SaveThenEdit(1, "tblSalesItem", id, code, 2, 3)
        Assert.Equal(4D, CDec(Session.Scalar("select Qty from tblItemStock where ItemID=" & id)))
        Assert.Equal(300D, CDec(Session.Scalar("select sum(AmountC) from tblVoucher where DrLID=40 and VchTypeID=1 and RefID=" & inv)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub
End Class
