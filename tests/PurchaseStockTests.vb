Imports System.Reflection

Public Class PurchaseStockTests
    ''' <summary>An item saved through the item master window; returns its ItemID.</summary>
    Private Shared Function NewItem(code As String, Optional batchMode As String = clsBatchModes.NormalItem) As Long
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Dim w = Application.OpenForms.OfType(Of frmItemMaster).Last
                   w.txtItemCode.Text = code
                   w.txtItemName.Text = code & " NAME"
                   w.cmbBatchMode.SelectItem(batchMode)
                   w.txtPrate.Text = "80"
                   w.txtMRP.Text = "120"
                   w.txtSRate1.Text = "100"
                   w.btnSave.PerformClick()
                   w.Close()
               End Sub)
        Return CLng(Session.Scalar("select ItemID from tblItemMaster where ItemCode='" & code & "'"))
    End Function

    Private Shared Function Code(prefix As String) As String
        Return prefix & (Now.Ticks \ 1000) Mod 100000000
    End Function

    ''' <summary>The voucher window of a type opened from the menu with the type's touch (batch) setting on.</summary>
    Private Shared Function OpenInward(vchTypeId As Integer, Optional edit As Boolean = False, Optional invId As Long = 0) As frmInwardtransaction
        Return UI.Run(Function()
                          Dim i = CInt(mytblVchtypelOCATE(vchTypeId, 0))
                          mytblVchtype.BlnTouchScreen(i) = 1
                          LoadForm("", edit, invId, False, vchTypeId)
                          mytblVchtype.BlnTouchScreen(i) = 0
                          Return Application.OpenForms.OfType(Of frmInwardtransaction).Last
                      End Function)
    End Function

    ''' <summary>Types the item code in the search box, presses Enter, fills quantity and rate, and adds the line.</summary>
    Private Shared Sub AddLine(w As frmInwardtransaction, itemCode As String, qty As Double, rate As Double, Optional mrp As Double = 0)
        w.txtSearch.Text = itemCode
        w.txtSearch_KeyDown(w.txtSearch, New KeyEventArgs(Keys.Enter))
        w.txtQty.Text = qty.ToString
        w.txtrate.Text = rate.ToString
        If mrp > 0 Then w.txtMRP.Text = mrp.ToString
        w.btnFill.PerformClick()
    End Sub

    Private Shared Sub ClickCell(g As DataGridView, col As String, row As Integer)
        g.CurrentCell = g(col, row)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(g.Columns(col).Index, row)})
    End Sub

    Private Shared Function Num(sql As String) As Double
        Return Val(Session.Scalar(sql) & "")
    End Function

    <Fact>
    Public Sub Purchase_In_Batch_Voucher_Raises_Stock_And_An_Edit_Replaces_Its_Rows()
        Session.Login()
        Dim c = Code("PB")
        Dim id = NewItem(c)
        Dim w = OpenInward(2)
        UI.Run(Sub()
                   AddLine(w, c, 10, 80)
                   w.btnSave.PerformClick()
               End Sub)
        Dim inv = Num("select max(InvId) from tblPurchaseItem where ItemId=" & id)
        Assert.True(inv > 0, UI.TakeMessages())
        Assert.Equal(10.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Assert.Equal(10.0, Num("select sum(QtyIN) from tblItemHistory where ItemID=" & id))
        Assert.Equal(800.0, Num("select sum(AmountD) from tblVoucher where RefID=" & inv & " and VchTypeID=2"))

        ' Reopened, its line removed and the item entered again with 4: the old rows go.
        w = OpenInward(2, True, CLng(inv))
        UI.Run(Sub()
                   Assert.True(w.DGVItem.RowCount > 1, UI.TakeMessages())
                   Assert.Equal(c, w.DGVItem(1, 0).Value)
                   UI.Answers.Enqueue(DialogResult.Yes)
                   ClickCell(w.DGVItem, "ButtonDeleteColumn", 0)
                   AddLine(w, c, 4, 80)
                   w.btnSave.PerformClick()
               End Sub)
        Assert.Equal(4.0, Num("select sum(Qty) from tblPurchaseItem where InvId=" & inv))
        Assert.Equal(4.0, Num("select sum(QtyIN) from tblItemHistory where ItemID=" & id))
        Assert.Equal(4.0, Num("select Qty from tblItemStock where ItemID=" & id))
        Assert.Equal(320.0, Num("select sum(AmountD) from tblVoucher where RefID=" & inv & " and VchTypeID=2"))
        Dim m = UI.TakeMessages()
        Assert.True(m.Replace("Do you want to remove this item '" & c & "'", "").Trim = "", m)
    End Sub
End Class
