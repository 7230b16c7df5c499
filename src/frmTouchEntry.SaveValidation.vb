' Checks a touch-screen sales bill before it is saved and returns True only after the last check
' is passed; each failure shows a message, usually focuses the control at fault, and returns
' False. The checks run in a fixed order: hold state and counter rules, user permission, header
' fields, then a pass over the item grid that gathers zero-quantity flags, offer item IDs and
' stock shortfalls. Before the final verdict it strips generated offer rows, restores original
' rates, re-applies offers through fillOffersTogrid and recalculates amounts with calcItemAmount,
' so the grid is changed even when validation then fails. While Hold is "Hold", the header-field
' checks are skipped.
Imports ZensaNo.mdlMain
Imports System
Imports System.Runtime.InteropServices
Imports System.Object
Imports System.Web.Script.Serialization

Partial Public Class frmTouchEntry
    Inherits Form

    ''' <summary>
    ''' Async so that the AddLog calls can be awaited, and callers must await the Task to get the
    ''' verdict. Two Try blocks split the early session checks from the grid checks, and each
    ''' reports an exception in a message box titled Validate Save.
    ''' </summary>
    Private Async Function ValidateForSave(Optional blnNoOfferChange As Boolean = False) As Task(Of Boolean)

        Dim MyCon As New sqlControl
        ' A Hold value of NoSave refuses the save before anything is logged or disposed.
        If Hold = "NoSave" Then
            Return False
        End If
        Try
            Await AddLog("Disposing print objects", False)
            ' Print objects are disposed before any rule is checked, so this happens even when
            ' validation later fails.
            Wp.Dispose()
            Await AddLog("Completed Disposing print objects", False)
            Await AddLog("Started saving procedure : ", False)
            ' Name and mobile are checked only when the transaction settings make them mandatory,
            ' and it is the search box, not the party name box, that is tested.
            If mytrans.blnNameandMObilenoMandatory Then
                If txtpartySearch.Text = "" Then
                    MsgBox("Please enter Customer Details to proceed", MsgBoxStyle.Critical)
                    txtpartySearch.Focus()
                    Return False
                End If
                If txtMobileNo.Text = "" Then
                    MsgBox("Please enter Customer Mobile No to proceed", MsgBoxStyle.Critical)
                    txtMobileNo.Focus()
                    Return False
                End If
            End If

            ' A user tied to a ledger must have an open counter. Without one, the form itself is
            ' closed rather than just the save being refused.
            If DCSApp.UserLedgerID > 0 Then
                If DCSApp.CounterID = 0 Then
                    MsgBox("Counter is closed now. you can't make transaction now", MsgBoxStyle.Critical)
                    Me.Close()
                    Return False
                End If
            End If
            If DCSApp.CounterID > 0 Then
                ' With a counter open, payment mode index 3 is rejected, as the message says for
                ' centralised cash counter billing.
                If Me.cmbMOP.SelectedIndex = 3 Then
                    MsgBox("When counter management is enabled you canot bill to centralised cash counter.", MsgBoxStyle.Critical)
                    Return False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Validate Save")
            Return False
        End Try
        Try

            ' Held bills are always checked against the new-entry permission. Other bills need the
            ' update permission in edit mode and the new-entry permission otherwise. The
            ' permission key is the voucher type ID followed by Key.
            If Me.BlnHeldBillForSave = False Then
                If CheckUserPermission(IIf(mytrans.BlnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") = False Then
                    Return False
                End If
            Else
                If CheckUserPermission(UserActivity.new_Entry, MVchTypeID & "Key", False, "") = False Then
                    Return False
                End If
            End If
            ' A party tag that is 0 or non-numeric becomes 100, which is below the 102 that the
            ' credit-sale check further down demands.
            If Val(txtpartyName.Tag.ToString) = 0 Then txtpartyName.Tag = "100"
            If mytrans.blnRejectZeroValueBill Then
                ' Or does not short-circuit, so both the balance text and the row count are
                ' evaluated. Either being zero blocks the bill with a notifier toast instead of a
                ' message box.
                If Val((lblBalance.Text)) = 0 Or dgvItem.Rows.Count = 0 Then
                    Dim mynoti As New notifier
                    mynoti.shownotification("Sales Save", "Please Enter Items to save....Bill Value is Zero.")
                    Return False
                End If
            End If
            ' Each header check below is skipped while Hold is "Hold", so a bill can be parked
            ' with empty fields. Focus is moved only when the control is enabled and visible.
            If Trim(txtVchNo.Text) = "" And Me.Hold <> "Hold" Then
                MsgBox("Please enter a InvoiceNo.", MsgBoxStyle.Information)

                If txtVchNo.Enabled = True And Me.txtVchNo.Visible = True Then txtVchNo.Focus()
                Return False
            End If
            If cmbCostCentre.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select a CostCenter.", MsgBoxStyle.Information)
                If cmbCostCentre.Enabled = True And Me.cmbCostCentre.Visible = True Then cmbCostCentre.Focus()
                Return False
            End If
            If cmbStateCode.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select a State.", MsgBoxStyle.Information)
                If cmbStateCode.Enabled = True And Me.cmbStateCode.Visible = True Then cmbStateCode.Focus()
                Return False
            End If
            If cmbagent.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select Agent.", MsgBoxStyle.Information)
                If cmbagent.Enabled = True And Me.cmbagent.Visible = True Then cmbagent.Focus()
                Return False
            End If
            If cmbTaxMode.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select TaxMode.", MsgBoxStyle.Information)
                If cmbTaxMode.Enabled = True And Me.cmbTaxMode.Visible = True Then cmbTaxMode.Focus()
                Return False
            End If

            If cmbMOP.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select Mode Of Payment.", MsgBoxStyle.Information)
                If cmbMOP.Enabled = True And Me.cmbMOP.Visible = True Then cmbMOP.Focus()
                Return False
            End If
            ' Credit sale (payment index 1) needs a chosen party, and any tag value under 102, for
            ' example the default 100, fails.
            If Me.cmbMOP.SelectedIndex = 1 And Me.Hold <> "Hold" Then
                If Val(txtpartyName.Tag) < 102 Then
                    MsgBox("Please choose party for Credit Sale.", MsgBoxStyle.Information)
                    txtpartySearch.Focus()
                    Return False
                End If
            End If

            If Me.cmbStaff.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select SalesStaff.", MsgBoxStyle.Information)
                If cmbStaff.Enabled = True And cmbStaff.Visible Then cmbStaff.Focus()
                Return False
            End If

            If Me.cmbPriceList.SelectedIndex < 0 And Me.Hold <> "Hold" Then
                MsgBox("Please select pricelist.", MsgBoxStyle.Information)
                If Me.cmbPriceList.Enabled = True And Me.cmbPriceList.Visible = True Then Me.cmbPriceList.Focus()
                Return False
            End If
            ' A gift voucher number without a positive discount is cleared rather than rejected,
            ' so the number does not stay on the form.
            If Val(txtGvDiscount.Text) <= 0 And Me.txtGiftVoucherNo.Text.Trim <> "" Then
                Me.txtGiftVoucherNo.Text = ""
            End If
            Dim blnItemsAvailable As Boolean = False


            If dgvItem.RowCount > 0 Then blnItemsAvailable = True

            If mytrans.blnRejectZeroValueBill Then
                ' Unlike the earlier zero-value check, this one also refuses a negative balance.
                If Val(lblBalance.Text) <= 0 Then
                    MsgBox("Unable to proceed with Zero value . You have Opted to block Zero Bill. ", MsgBoxStyle.Critical)
                    Return False
                End If
            End If
            If blnItemsAvailable = False Then
                MsgBox("Please enter details to save.", MsgBoxStyle.Exclamation)
                txtSearch.Focus()
                Return False
            End If

            Dim strStockError As String = ""
            Dim blnZeroQty As Boolean = False
            Dim strOfferItemIDS As String = ""
            Await AddLog("Basic validation over. Checking stock", False)
            ' One pass over the grid. Rows with a blank item name are ignored. Other rows feed the
            ' zero-quantity flag, the offer ID list and the stock error text, and the zero-rate
            ' rules can abort at once.
            For i As Integer = 0 To dgvItem.RowCount - 1
                With dgvItem
                    If Trim(.Item(CItemName, i).Value) <> "" Then

                        ' Zero quantity is only flagged here. The refusal comes at the end, after
                        ' offers have been recalculated.
                        If Val(.Item(cQty, i).Value) + Val(.Item(cFree, i).Value) = 0 Then
                            blnZeroQty = True
                        End If
                        ' Builds a list with a leading comma, for example ",12,15", from the same
                        ' Tag that the stock query uses as ItemStockID.
                        strOfferItemIDS = strOfferItemIDS & "," & .Item(CItemCode, i).Tag.ToString
                        If mytrans.blnRejectZeroValueItem Then
                            If Val(.Item(cRate, i).Value) = 0 Then
                                MsgBox("Please enter rate for Item " & .Item(CItemName, i).Value, MsgBoxStyle.Critical)
                                Return False
                            End If
                            If Val(.Item(cNetAmount, i).Value) = 0 Then
                                MsgBox("Unable to save Zero Item value .Reject Zero Item rates is activated." & .Item(CItemName, i).Value, MsgBoxStyle.Critical)
                                Return False

                            End If
                        End If
                        If mytrans.BLNAPPLYOFFER Then
                            ' The first time offers are applied, the displayed rate is stored in
                            ' the rate cell's Tag so that later passes can restore it. The rate
                            ' discount percent is then reset to 0.
                            If Val(.Item(cRate, i).Tag) = 0 Then
                                .Item(cRate, i).Tag = Val(.Item(cRate, i).Value)
                            End If
                            .Item(cRateDiscPer, i).Value = 0
                        End If

                        ' Check stock qty
                        If mytrans.intnegativeAWB = 1 Or mytrans.intnegativeAWB = 2 Then
                            ' Stock is checked only for new bills, and only when the
                            ' negative-stock setting is 1 or 2. What happens to a shortfall is
                            ' decided after the loop.
                            Dim MyconStock As New sqlControl
                            If mytrans.BlnEditMode = False Then
                                ' Product type 0 reports its cost-centre stock, or 0 when there is
                                ' none; every other type reports 100000. Example: QOH 5 with qty 4
                                ' and free 2 gives 6 > 5, so a tooltip, a notification and a line
                                ' in strStockError are added.
                                MyconStock.Open("Select case WHEN ProductTypeID = 0 THEN ISNULL(tblItemStock.QtyUnitWise , 0) " &
                                                "ELSE 100000 END AS QOH, dbo.tblItemMaster.ProductTypeID FROM          tblItemStockCostCentre as  " &
                                                "tblItemStock INNER JOIN dbo.tblItemMaster ON tblItemStock.ItemID = dbo.tblItemMaster.ItemID WHERE(tblItemStock.ItemStockID =" &
                                                CStr(Val(Me.dgvItem.Item(CItemCode, i).Tag.ToString)) & " And ccid=" & CStr(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex)) & ")")
                                If Not MyconStock.eof Then
                                    If Val(MyconStock.Item("QOH")) < Val(Val(.Item(cQty, i).Value) + Val(.Item(cFree, i).Value)) Then
                                        .Item(cQty, i).ToolTipText = "Stock Qty is low " & MyconStock.Item("QOH")
                                        NotifyIcon("Negativestock ", "The item " & dgvItem.Item(CItemCode, i).Value & " stock is not available ", 5000)
                                        strStockError = strStockError & dgvItem.Item(CItemCode, i).Value.ToString & " QOH= " & MyconStock.Item("QOH") & ",BILLQty= " & Val(Val(.Item(cQty, i).Value) + Val(.Item(cFree, i).Value)).ToString & vbCrLf
                                    End If
                                End If
                            End If

                        End If
                    End If

                End With
            Next
' Removing a row shifts the later indices and shrinks RowCount, so the loop restarts from row 0
' after every removal until no offer row remains. Rows carrying offer details get their original
' rate back from the Tag saved earlier.
removeoffer:
            For i As Integer = 0 To dgvItem.RowCount - 1
                If Val(dgvItem.Item(cBlnOfferItem, i).Value) = 1 Then
                    dgvItem.Rows.RemoveAt(i)
                    GoTo removeoffer
                Else
                    If dgvItem.Item(cStrOfferDetails, i).Value <> "" Then
                        dgvItem.Item(cRate, i).Value = Val(dgvItem.Item(cRate, i).Tag)
                    End If
                End If
            Next

            Dim blnValidItems As Boolean = False
            blnValidItems = False
            Dim blnInvalidItem As Boolean = False
            ' Only rows whose name, ID, qty, free and net amount cells are all non-null, and whose
            ' name is not blank, are judged. blnValidItems holds the verdict of the last row
            ' judged, so a final row with no item ID and zero qty leaves it False even when
            ' earlier rows were valid.
            For i As Integer = 0 To dgvItem.RowCount - 1
                If dgvItem.Item(CItemName, i).Value IsNot Nothing And dgvItem.Item(cItemID, i).Value IsNot Nothing And dgvItem.Item(cQty, i).Value IsNot Nothing And dgvItem.Item(cFree, i).Value IsNot Nothing And dgvItem.Item(cNetAmount, i).Value IsNot Nothing Then
                    If Trim(dgvItem.Item(CItemName, i).Value) <> "" Then
                        ' there are valid rows 
                        If Val(dgvItem.Item(cItemID, i).Value) > 0 Then
                            ' An item with an ID must have a non-zero qty plus free, or the save
                            ' is refused at once.
                            If Val(dgvItem.Item(cQty, i).Value) + Val(dgvItem.Item(cFree, i).Value) <> 0 Then
                                blnValidItems = True
                            Else
                                blnValidItems = False
                                MsgBox("Invalid qty for the item " & Trim(dgvItem.Item(CItemName, i).Value) & ". Please correct the entry and try again.", MsgBoxStyle.Critical)
                                Return False
                            End If

                        ElseIf Val(dgvItem.Item(cQty, i).Value) + Val(dgvItem.Item(cFree, i).Value) <> 0 Then
                            ' The row has a name but no item ID while its quantity is non-zero, so
                            ' it is refused at once.
                            blnValidItems = False
                            MsgBox("Invalid item on the row " & i & ". Please correct the entry and try again.", MsgBoxStyle.Critical)
                            Return False
                        Else
                            ' The row has a name, no item ID and zero quantity. It is only
                            ' reported, and the scan goes on to the next row.
                            blnValidItems = False
                            MsgBox("Selected item " & Trim(dgvItem.Item(CItemName, i).Value) & " seems to be invalid. Please correct the entry and try again. Remove item from the list and select again.", MsgBoxStyle.Critical)
                            blnInvalidItem = True
                        End If
                    End If
                End If

            Next
            If blnValidItems = False Then
                MsgBox("No valid items found to save the transaction. Please check the transaction and try again.", MsgBoxStyle.Information)
                Return False
            End If

            Await AddLog("Stock check over", False)
            ' Offer rows were removed above, so offers are rebuilt from the collected IDs before
            ' amounts are recalculated. Without offers, only the recalculation runs.
            If mytrans.BLNAPPLYOFFER Then
                Await AddLog("Start offer check", False)
                fillOffersTogrid(strOfferItemIDS)
                calcItemAmount()
                Await AddLog("Offer check over", False)
            Else
                calcItemAmount()
            End If
            ' Stock shortfalls are reported only now, after recalculation. Setting 1 shows them
            ' and lets the save continue; setting 2 shows them and refuses.
            If strStockError <> "" Then
                If mytrans.intnegativeAWB = 1 Then
                    MsgBox("These items have insufficient stock " & vbCrLf & strStockError, MsgBoxStyle.Critical)
                ElseIf mytrans.intnegativeAWB = 2 Then
                    MsgBox("These items have insufficient stock " & vbCrLf & strStockError & "Can't proceed now", MsgBoxStyle.Critical)
                    Return False
                End If
            End If
            If blnZeroQty = True Then
                MsgBox("You have entered Zero Qty. Kindly enter a qty to proceed ", MsgBoxStyle.Critical)
                Return False
            End If
            ' Reached only when no rule has refused the save.
            Return True
        Catch ex As Exception
            ' An exception here ends the function without an explicit Return, so the Task yields
            ' Boolean's default, False.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Validate Save")
        End Try

    End Function

End Class
