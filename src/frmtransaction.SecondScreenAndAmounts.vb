' Works out the billing form's figures: a three-row profit summary from the item grid, a copy of
' the bill on the last attached monitor, and the net amount of the item being entered. The item
' path reads the text boxes and the two-column item-master grid. It fills the shared rate, value
' and tax fields, writes txtNetAmount, may refresh the slab tax rate and then calls CALCTOTAL. The
' second-screen view picks a tab and copies labels and rows according to a mode word.
Imports System.Data.SqlClient
Imports System.Math
Imports PJLControls

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form


    Private Sub calculateBillProfit()
        Dim icnt As Integer
        Dim dblTotalCostValue, dblTotalSaleValue As Double
        Dim dblTotalPurchaseValue, dblTotalProfit As Double
        Dim dblTotalGrossedValue, dblItemTotalValue As Double
        Dim lstrow() As String
        ' The loop starts at row 1, so row 0 of DGVItem never counts. dblTotalGrossedValue is
        ' never reset per row, so each row multiplies its rates by the quantity plus free of that
        ' row and of every earlier row. For example, quantities 2 and 3 with no free are
        ' multiplied by 2 and then by 5. Val turns blank cells into 0.
        For icnt = 1 To DGVItem.Rows.Count - 1
            dblItemTotalValue = dblItemTotalValue + Val(DGVItem.Item(cQty, icnt).Value)
            dblTotalGrossedValue = dblTotalGrossedValue + Val(DGVItem.Item(cQty, icnt).Value) + Val(DGVItem.Item(cFree, icnt).Value)
            dblTotalPurchaseValue = dblTotalPurchaseValue + Val(dblTotalGrossedValue * Val(DGVItem.Item(cMRP, icnt).Value))
            dblTotalCostValue = dblTotalCostValue + Val(dblTotalGrossedValue * Val(DGVItem.Item(cPrate, icnt).Value))
            dblTotalSaleValue = dblTotalSaleValue + Val(dblTotalGrossedValue * Val(DGVItem.Item(cPrate, icnt).Value))
            dblTotalProfit = dblTotalProfit + Val(dblTotalGrossedValue * Val(DGVItem.Item(cRate, icnt).Value))
        Next
        ' Clearing first means repeated calls leave exactly three rows. Both the cost row and the
        ' two profit bases come from cPrate products; the profits subtract them from the cRate
        ' product total, formatted with GBizAmt.
        dgvBillProfit.Rows.Clear()
        lstrow = New String() {"Cost Value Of Goods ", Format(Val(dblTotalSaleValue), mdlMain.DCSApp.GBizAmt)}
        dgvBillProfit.Rows.Add(lstrow)
        lstrow = New String() {"Profit Based on CostRate ", Format(Val(dblTotalProfit - dblTotalSaleValue), mdlMain.DCSApp.GBizAmt)}
        dgvBillProfit.Rows.Add(lstrow)
        lstrow = New String() {"Profit Based on Purchase Rate ", Format(Val(dblTotalProfit - dblTotalCostValue), mdlMain.DCSApp.GBizAmt)}
        dgvBillProfit.Rows.Add(lstrow)

    End Sub
    ''' <summary>
    ''' With one screen, UBound is 0 and nothing happens. Otherwise the form sits one pixel inside
    ''' the last screen's top-left corner. The mode is matched without regard to case, and an
    ''' unknown mode does nothing.
    ''' </summary>
    Private Sub ShowSecondScreen(ByVal ShowType As String)
        If UBound(Screen.AllScreens) > 0 Then
            If ShowType.ToUpper = "BILL" Then
                frmSecondScreen.Location = Screen.AllScreens(UBound(Screen.AllScreens)).Bounds.Location + New Point(1, 1)
                frmSecondScreen.Show()
                frmSecondScreen.lblClosed.Text = mytrans.CounterClosed
                frmSecondScreen.lblOpen.Text = mytrans.CounterOpen
                frmSecondScreen.lblCustomer.Text = mytrans.CounterBilling
                frmSecondScreen.TabControl1.SelectedIndex = 0
                ' The discount shown is the cash discount plus the discount amount, and empty text
                ' counts as 0.
                frmSecondScreen.lblDiscountTotal.Text = Val(txtCashDiscount.Text.ToString()) + Val(txtDiscAmount.Text.ToString())
                frmSecondScreen.lblBalance.Text = lblBalance.Text
                ' Shows one less than the grid's row count, so 5 rows show as 4.
                frmSecondScreen.lblItemTotal.Text = DGVItem.RowCount - 1
                frmSecondScreen.lblQtyTotal.Text = dgv.GetValue(1)
                frmSecondScreen.txtCustomerPoints.Text = lblCustomerPoints.Text.ToString.Replace("Customer Points :", "")
                Dim rate As New DcsDll.NoConversion
                Dim word As String = rate.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
                frmSecondScreen.lblInwords.Text = word
                frmSecondScreen.DGVItem.Rows.Clear()

                ' This loop copies every row index, 0 included, taking only the name, quantity,
                ' rate and net amount cells.
                For irow As Integer = 0 To DGVItem.Rows.Count - 1
                    Dim lstrow() As String = New String() {DGVItem.Item("ItemName", irow).Value, DGVItem.Item("Qty", irow).Value, DGVItem.Item("Rate", irow).Value, DGVItem.Item("NetAmount", irow).Value}
                    frmSecondScreen.DGVItem.Rows.Add(lstrow)
                Next
            ElseIf ShowType.ToUpper = "CLEAR" Then
                frmSecondScreen.Location = Screen.AllScreens(UBound(Screen.AllScreens)).Bounds.Location + New Point(1, 1)
                frmSecondScreen.Show()
                frmSecondScreen.DGVItem.Rows.Clear()
                frmSecondScreen.lblDiscountTotal.Text = "0"
                frmSecondScreen.lblBalance.Text = "0"
                frmSecondScreen.lblInwords.Text = "0"
                frmSecondScreen.lblClosed.Text = mytrans.CounterClosed
                frmSecondScreen.lblOpen.Text = mytrans.CounterOpen
                frmSecondScreen.lblCustomer.Text = mytrans.CounterBilling
                frmSecondScreen.TabControl1.SelectedIndex = 2
            ElseIf ShowType.ToUpper = "CLOSED" Then
                frmSecondScreen.Location = Screen.AllScreens(UBound(Screen.AllScreens)).Bounds.Location + New Point(1, 1)
                frmSecondScreen.Show()
                frmSecondScreen.DGVItem.Rows.Clear()
                frmSecondScreen.lblDiscountTotal.Text = "0"
                frmSecondScreen.lblBalance.Text = "0"
                frmSecondScreen.lblInwords.Text = "0"
                frmSecondScreen.lblClosed.Text = mytrans.CounterClosed
                frmSecondScreen.lblOpen.Text = mytrans.CounterOpen
                frmSecondScreen.lblCustomer.Text = mytrans.CounterBilling
                frmSecondScreen.TabControl1.SelectedIndex = 1
            ElseIf ShowType.ToUpper = "OPEN" Then
                frmSecondScreen.Location = Screen.AllScreens(UBound(Screen.AllScreens)).Bounds.Location + New Point(1, 1)
                frmSecondScreen.Show()
                frmSecondScreen.DGVItem.Rows.Clear()
                frmSecondScreen.lblDiscountTotal.Text = "0"
                frmSecondScreen.lblBalance.Text = "0"
                frmSecondScreen.lblInwords.Text = "0"
                frmSecondScreen.lblClosed.Text = mytrans.CounterClosed
                frmSecondScreen.lblOpen.Text = mytrans.CounterOpen
                frmSecondScreen.lblCustomer.Text = mytrans.CounterBilling
                frmSecondScreen.TabControl1.SelectedIndex = 2
            End If
        End If

    End Sub
    ''' <summary>
    ''' Every path returns 0; the useful results are the shared fields and text boxes it sets. Fewer
    ''' than 7 master rows stops early. Setting ColumnCount to 2 drops any further columns.
    ''' </summary>
    Function calcItemAmount() As Integer
        Try
            calcItemAmount = 0
            If dgvItemMaster.Rows.Count < 7 Then calcItemAmount = 0 : Exit Function
            dgvItemMaster.ColumnCount = 2
            'we use only two columns
            If (dgvItemMaster.Rows.Count > 8) Then dblTaxPer = Val(dgvItemMaster.Item(1, 8).Value)
            dblItemDiscper = Val(txtItemDiscPer.Text)
            dblQty = Val(txtQty.Text)
            DblRate = Val(txtrate.Text)
            dblGrossValue = (Val(txtQty.Text) * Val(txtrate.Text))
            ' The rate discount percent lowers the rate; rate 100 at 10% gives 90.
            DblRateAfterRDiscount = DblRate - (Val(DblRate) * Val(txtRateDiscPer.Text) / 100)
            ' When row 9 holds 1, GetRateExclusive gets the discounted rate and the tax percent;
            ' otherwise the rate is used as is.
            If Val(dgvItemMaster.Item(1, 9).Value) = 1 Then
                DblRateExclusive = mdlMain.GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
            Else
                DblRateExclusive = DblRateAfterRDiscount
            End If
            dblGrossValueExclusive = ((DblRateExclusive) * dblQty)
            dblGrossValueAfterRateDiscount = dblGrossValueExclusive
            ' The item discount percent wins; the amount applies only when the percent is 0 or
            ' less. For example, 90 × 2 = 180, then 10% off gives 162, 5% tax gives 8.1, and the
            ' net is 170.1.
            If dblItemDiscper > 0 Then
                dbltaxableValueAfterItemDiscount = (dblGrossValueExclusive - ((dblGrossValueExclusive * (dblItemDiscper) / 100)))
            ElseIf Val(txtItemDiscAmount.Text) > 0 Then
                dbltaxableValueAfterItemDiscount = (dblGrossValueExclusive - txtItemDiscAmount.Text)
            Else
                dbltaxableValueAfterItemDiscount = (dblGrossValueExclusive)
            End If
            dbltaxAmount = (dbltaxableValueAfterItemDiscount * dblTaxPer / 100)
            dblInetamount = (dbltaxAmount + dbltaxableValueAfterItemDiscount)
            txtNetAmount.Text = FormatAmt(dblInetamount)
            Dim Rate As Double = DblRateExclusive

            ' The slab rate is worked out after the net amount, so that amount used the tax
            ' percent read from row 8 earlier. The new rate is written back to row 8 through
            ' AddToSubGrid.
            If txtTaxPer.Tag <> "" Then
                txtTaxPer.Text = getSlabbasedTaxRate(txtTaxPer.Tag.ToString, Val(Rate))
                AddToSubGrid(8, "Tax%:" & txtTaxPer.Text.ToString, txtTaxPer.Text.ToString)
            End If

            ' Bill totals are recomputed only after the item fields above are set.
            CALCTOTAL()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function


End Class
