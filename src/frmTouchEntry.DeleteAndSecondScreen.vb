' Handles three jobs on the touch entry form. It deletes the voucher open in edit mode: it clears
' the conversion marks on the source records, deletes the master transaction and its voucher rows,
' logs the delete, then reloads the window. It mirrors the bill or a counter status page onto a
' second form on the last monitor. It works out the current item line's net amount from the entry
' boxes and the item master grid. All three read the shared mytrans settings, and delete and
' mirroring use txtVchNo.Tag and the bill grid.
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the voucher open in edit mode after confirmation, undoes its conversion marks, and
    ''' reloads a new entry. Public, because the search window calls it directly.
    ''' </summary>
    Public Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            ' A direct call ignores the button's disabled state, so the enabled flag is checked
            ' here as a guard.
            If btnDelete.Enabled = False Then
                MsgBox("Unable to delete", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The permission key is the voucher type ID with "Key" appended, so type 5 checks
            ' "5Key".
            If CheckUserPermission(UserActivity.Delete_Entry, MVchTypeID & "Key", False, "") = False Then Exit Sub
            rs = New sqlControl
            ' Only edit mode has a saved voucher, whose ID is held in txtVchNo.Tag; a new entry
            ' only gets a notification.
            If mytrans.BlnEditMode = True Then
                If MsgBox("Are you sure you want to delete this Voucher", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Conversion marks are reset before the voucher is removed, so the source
                    ' records no longer show as converted.
                    If mConvertionTYpe = "NOTES" Then
                        ' The label holds a comma-separated ID list placed inside IN(...). An
                        ' empty label skips the update, because IN () is not valid SQL.
                        If Len(lblSelectedVChIDS.Text) > 0 Then rs.Execute(" update tblstockjournal set blnconverted=0 where invid in(" & lblSelectedVChIDS.Text & ")")
                    ElseIf mConvertionTYpe = "QUOTATION" Then
                        If Len(lblSelectedVChIDS.Text) > 0 Then rs.Execute(" update tblSales set blnconverted=0 where invid in(" & lblSelectedVChIDS.Text & ")")
                    ElseIf mConvertionTYpe = "ORDER" Then
                        ' Val turns a non-numeric Tag into 0, which is then passed to all three
                        ' procedures.
                        rs.Execute("exec Sp_ResetOrderQty " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                        rs.Execute("exec Sp_ResetOrderQtyDeliveryNote " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                        rs.Execute("exec Sp_ResetOrderQtyPurchase " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                    End If
                    ' The voucher rows, the log entry and the reload run only when
                    ' DeletemasterTrans returns True.
                    If DeletemasterTrans(mytrans.MVchType, Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False) = True Then
                        rs.Execute("Delete from tblvoucher where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID)
                        writeuserlog(UserActivity.Delete_Entry, "DELETED", txtVchNo.Text & "Deleted manually", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtVchNo.Text, Val(txtVchNo.Tag), mytrans.MVchType)
                        ' The reload passes the type IDs held in mytrans, so the next entry opens
                        ' under the same voucher type.
                        LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                        NotifyIcon("Voucher Delete", "Transaction Deleted ", 5000)
                    End If
                End If
            Else
                NotifyIcon("Voucher Delete", "Please open a voucher to delete", 5000)
            End If
        Catch ex As Exception
            ' A failure at any step only shows its message; steps that already ran are left as
            ' they are.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the customer display on the last screen when there are two or more: BILL shows the
    ''' bill (tab 0), CLOSED the closed page (tab 1), CLEAR and OPEN the open page (tab 2).
    ''' </summary>
    Private Sub ShowSecondScreen(ByVal ShowType As String)
        ' UBound is the screen count minus one, so a single monitor gives 0 and nothing is shown.
        If UBound(Screen.AllScreens) = 0 Then Exit Sub
        Dim T As String = ShowType.ToUpper
        If T <> "BILL" And T <> "CLEAR" And T <> "CLOSED" And T <> "OPEN" Then Exit Sub
        ' The form goes one pixel inside the last screen's corner: a monitor at (1920,0) places it
        ' at (1921,1).
        frmSecondScreen.Location = Screen.AllScreens(UBound(Screen.AllScreens)).Bounds.Location + New Point(1, 1)
        frmSecondScreen.Show()
        frmSecondScreen.lblClosed.Text = mytrans.CounterClosed
        frmSecondScreen.lblOpen.Text = mytrans.CounterOpen
        frmSecondScreen.lblCustomer.Text = mytrans.CounterBilling
        ' The counter labels are set and the grid is cleared on every call, so each show starts
        ' from an empty list.
        frmSecondScreen.DGVItem.Rows.Clear()
        If T = "BILL" Then
            frmSecondScreen.TabControl1.SelectedIndex = 0
            ' Cash discount 10 plus bill discount 25.5 shows 35.5.
            frmSecondScreen.lblDiscountTotal.Text = Val(txtCashDiscount.Text) + Val(txtDiscAmount.Text)
            frmSecondScreen.lblBalance.Text = lblBalance.Text
            ' One row is subtracted from the count, so four grid rows show 3 items.
            frmSecondScreen.lblItemTotal.Text = dgvItem.RowCount - 1
            frmSecondScreen.lblQtyTotal.Text = dgv.GetValue(1)
            frmSecondScreen.txtCustomerPoints.Text = lblCustomerPoints.Text.Replace("Customer Points :", "")
            Dim rate As New DcsDll.NoConversion
            frmSecondScreen.lblInwords.Text = rate.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
            For irow As Integer = 0 To dgvItem.Rows.Count - 1
                frmSecondScreen.DGVItem.Rows.Add(New String() {dgvItem.Item("ItemName", irow).Value, dgvItem.Item("Qty", irow).Value, dgvItem.Item("Rate", irow).Value, dgvItem.Item("NetAmount", irow).Value})
            Next
        Else
            frmSecondScreen.lblDiscountTotal.Text = "0"
            frmSecondScreen.lblBalance.Text = "0"
            frmSecondScreen.lblInwords.Text = "0"
            ' IIf picks tab 1 for CLOSED and tab 2 for CLEAR or OPEN.
            frmSecondScreen.TabControl1.SelectedIndex = IIf(T = "CLOSED", 1, 2)
        End If
    End Sub

    ''' <summary>
    ''' Works out the entry line from the item boxes: rate less rate discount, made tax-exclusive
    ''' when dgvItemMaster row 8 (RateInclusive) is 1, times qty, less item discount (percent wins
    ''' over amount), plus tax at the row 7 percent. Puts the net in txtNetAmount and retotals.
    ''' </summary>
    Function calcItemAmount() As Integer
        Try
            ' The return value stays 0; the result reaches callers through txtNetAmount and the
            ' shared dbl fields.
            calcItemAmount = 0
            ' With exactly 7 master rows, dblTaxPer keeps whatever value it held before this call.
            If dgvItemMaster.Rows.Count < 7 Then Exit Function
            dgvItemMaster.ColumnCount = 2
            If dgvItemMaster.Rows.Count > 7 Then dblTaxPer = Val(dgvItemMaster.Item(1, 7).Value)
            dblItemDiscper = Val(txtItemDiscPer.Text)
            dblQty = Val(TXTqTY.Text)
            DblRate = Val(txtRate.Text)
            dblGrossValue = dblQty * DblRate
            ' A rate of 100 with a 10% rate discount gives 90.
            DblRateAfterRDiscount = DblRate - (DblRate * Val(txtRateDiscPer.Text) / 100)
            If dgvItemMaster.Rows.Count > 8 AndAlso Val(dgvItemMaster.Item(1, 8).Value) = 1 Then
                DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
            Else
                DblRateExclusive = DblRateAfterRDiscount
            End If
            dblGrossValueExclusive = DblRateExclusive * dblQty
            dblGrossValueAfterRateDiscount = dblGrossValueExclusive
            ' Continuing the example: an exclusive rate of 90 and qty 2 give 180, a 5% item
            ' discount gives 171, 12% tax adds 20.52, and the net is 191.52.
            If dblItemDiscper > 0 Then
                dbltaxableValueAfterItemDiscount = dblGrossValueExclusive - (dblGrossValueExclusive * dblItemDiscper / 100)
            ElseIf Val(txtItemDiscAmount.Text) > 0 Then
                dbltaxableValueAfterItemDiscount = dblGrossValueExclusive - Val(txtItemDiscAmount.Text)
            Else
                dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
            End If
            dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100
            dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount
            txtNetAmount.Text = FormatAmt(dblInetamount)
            ' Slab-taxed items take their percent from the slab of the tax-exclusive rate.
            If txttaxper.Tag <> "" Then
                ' The slab rate is written to row 7 after the net above was worked out with the
                ' rate that row already held.
                txttaxper.Text = getSlabbasedTaxRate(txttaxper.Tag.ToString, DblRateExclusive)
                dgvItemMaster.Item(0, 7).Value = "Tax%:" & txttaxper.Text
                dgvItemMaster.Item(1, 7).Value = txttaxper.Text
            End If
            ' CALCTOTAL runs after the line is recalculated, so the bill totals include the new
            ' net amount.
            CALCTOTAL()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

End Class
