' Saves a cash-counter settlement that pays one or more sales bills at once, then prints it.
' btnSave_Click checks the totals and picks or reuses a voucher ID, which it keeps in
' txtVchNo.Tag. It writes a tblCashPaymentCounter row, flags the covered tblsales rows as paid,
' posts tblvoucher entries for cash, card and discount, and then awaits btnPrint_Click. The writes
' run one after another with no transaction around them.
Imports System.Web.Script.Serialization
Imports System.Threading.Tasks


Partial Public Class frmCashCounter
    Inherits System.Windows.Forms.Form

    Private Async Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim MlngVochID As Long = 0
        Dim InvIDs, InvNos As String
        Dim MlngRowCount, lngRowCount As Long
        Dim MintIndex As Integer
        InvIDs = ""
        InvNos = ""
        MlngRowCount = 0
        lngRowCount = 0
        Try
            ' Val reads the label text as a number, so an empty total counts as zero and nothing
            ' is saved.
            If Val(lblTotalAmount.Text) = 0 Then
                MsgBox("Please Choose bills to save", MsgBoxStyle.Critical)
                txtBillNo.Focus()
                Exit Try
            End If
            ' Card amounts above zero need a bank ledger. The ledger is read again when the card
            ' entry is posted further down.
            If Val(txtCardAmount.Text) > 0 Then
                If cmbCardLedger.SelectedIndex < 0 Then
                    MsgBox("Please choose bank ledger", MsgBoxStyle.Critical)
                    Exit Try
                End If
            End If
            ' Only a positive balance blocks the save. A zero or negative balance is accepted and
            ' stored as CreditAmount in the row written below.
            If Val(txtbalance.Text) > 0 Then
                MsgBox("the bill is not fully settled. Kindly check cash or card entries", MsgBoxStyle.Critical)
                txtBillNo.Focus()
                Exit Try
            End If

            ' In edit mode the ID comes from txtVchNo.Tag. Its old tblvoucher entries are deleted
            ' first so that the postings below replace them instead of adding to them.
            If MblnEditMode = True Then
                MlngVochID = Val(txtVchNo.Tag)
                rs.Execute("Delete from tblvoucher where refid=" & MlngVochID & " and vchtypeID=" & mytrans.MVchTypeID)
                ' A zero Tag has no saved row to update, so a new ID is taken and the save falls
                ' through to the insert branch.
                If MlngVochID = 0 Then
                    MlngVochID = GetMaxID("tblCashPaymentCounter", "InvID", "")
                    txtVchNo.Tag = MlngVochID
                    MblnEditMode = False
                End If
            Else
                MlngVochID = GetMaxID("tblCashPaymentCounter", "InvID", "")
                txtVchNo.Tag = MlngVochID
            End If

            ' InvIDs and InvNos are filled by reference, and both lists are stored in the counter
            ' row.
            Call GetInvidsandInvNos(InvIDs, InvNos)
            MintIndex = 0
            ' The LedgerId read from tblsales for the chosen bills is stored as CreditCardLID. The
            ' query compares InvId as text against the InvIDs list.
            MintIndex = GetTableValue("tblsales", "LedgerId", " Where cast(InvId  as varchar(50)) in (" & InvIDs & ")")
            If MblnEditMode = False Then
                ' Text fields and amounts are quoted with single quotes doubled. InvDate uses
                ' dd/MMM/yyyy, EntryTime takes its time from DCSApp.AppDate, and LastUpdateDate
                ' and LastUpdateTime come from Now.
                rs.Execute("insert into tblCashPaymentCounter (InvID,InvNo,InvDate,EntryTime,CreditCardLID,RefNo,CCID,StaffID,VchtypeID,InvNos,InvIDs,SalesTotal,ReturnTotal,DiscountAmount,TotalAmount,CardAmount,CreditAmount,CashAmount,UserId , SystemName,LastUpdateDate,LastUpdateTime,WalletAmount,OtherPayments)  values(" & MlngVochID & "," & Val(txtVchNo.Text.ToString()) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Format(DCSApp.AppDate, "HH:mm:ss") & "'," & MintIndex & ",'" & Replace(txtrefNo.Text.ToString(), "'", "''") & "'," & cboCostCentre.ItemData(cboCostCentre.SelectedIndex) & "," & cboSalesMan.ItemData(cboSalesMan.SelectedIndex) & "," & MVchTypeID & " , '" & InvNos & "','" & InvIDs & "' ,'" & Replace(txtSalesTotal.Text, "'", "''") & "','" & Replace(txtReturnTotal.Text, "'", "''") & "' ,'" & Replace(txtDiscountAmount.Text, "'", "''") & "','" & Replace(lblTotalAmount.Text, "'", "''") & "' ,'" & Replace(txtCardAmount.Text, "'", "''") & "' ,'" & Replace(txtbalance.Text, "'", "''") & "','" & Replace(txtCashAmount.Text, "'", "''") & "'," & DCSApp.strUserID & " ,'" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "','" & Replace(txtWalletAmount.Text, "'", "''") & "','" & Replace(txtOtherPayment.Text, "'", "''") & "')")
                lngRowCount = rs.RecordCount
                MlngRowCount = MlngRowCount + lngRowCount
            Else
                ' The row is found by the ID in txtVchNo.Tag, which is the same value as
                ' MlngVochID on this path.
                rs.Execute("update tblCashPaymentCounter set InvNo=" & Val(txtVchNo.Text.ToString()) & ",InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',EntryTime='" & Format(DCSApp.AppDate, "HH:mm:ss") & "',CreditCardLID=" & MintIndex & ",RefNo='" & Replace(txtrefNo.Text.ToString(), "'", "''") & "',CCID=" & cboCostCentre.ItemData(cboCostCentre.SelectedIndex) & ",StaffID=" & cboSalesMan.ItemData(cboSalesMan.SelectedIndex) & ",VchtypeID=" & MVchTypeID & ",InvNos='" & InvNos & "',InvIDs='" & InvIDs & "',SalesTotal='" & Replace(txtSalesTotal.Text, "'", "''") & "',ReturnTotal='" & Replace(txtReturnTotal.Text, "'", "''") & "',DiscountAmount='" & Replace(txtDiscountAmount.Text, "'", "''") & "',TotalAmount='" & Replace(lblTotalAmount.Text, "'", "''") & "',CardAmount='" & Replace(txtCardAmount.Text, "'", "''") & "',CreditAmount='" & Replace(txtbalance.Text, "'", "''") & "',CashAmount='" & Replace(txtCashAmount.Text, "'", "''") & "', UserId=" & DCSApp.strUserID & " ,SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "',WalletAmount = '" & Replace(txtWalletAmount.Text, "'", "''") & "',OtherPayments = '" & Replace(txtOtherPayment.Text, "'", "''") & "'  where InvID=" & Val(txtVchNo.Tag.ToString()) & "")
                lngRowCount = rs.RecordCount
                MlngRowCount = MlngRowCount + lngRowCount
            End If
            ' Flags every bill in InvIDs as cash-paid, in both new and edit mode.
            rs.Execute("Update tblsales set blnCashpaid = 1 where cast(Invid as Varchar(100)) in (" & InvIDs & ")")
            ' A zero cash amount posts nothing. For example, cash 500 posts with ledger arguments
            ' 3 then 100 and 500 in the first amount slot, while cash -200 swaps the ledgers and
            ' puts -200 in the second slot.
            If Val(txtCashAmount.Text) <> 0 Then
                If Val(txtCashAmount.Text) > 0 Then
                    VoucherInsert(cboCostCentre.ItemData(cboCostCentre.SelectedIndex), mytrans.MVchTypeID, dtpVchDate.Value, dtpVchDate.Value, 3, 100, Val(MlngVochID), txtVchNo.Text, "Centralised Cash Counter", Val(txtCashAmount.Text), 0, 0, cboSalesMan.ItemData(cboSalesMan.SelectedIndex), 0, 0, False, "")
                Else
                    VoucherInsert(cboCostCentre.ItemData(cboCostCentre.SelectedIndex), mytrans.MVchTypeID, dtpVchDate.Value, dtpVchDate.Value, 100, 3, Val(MlngVochID), txtVchNo.Text, "Centralised Cash Counter", 0, Val(txtCashAmount.Text), 0, cboSalesMan.ItemData(cboSalesMan.SelectedIndex), 0, 0, False, "")
                End If
            End If
            ' Card entries follow the same sign rule, with the selected bank ledger in place of
            ' ledger 3.
            If Val(txtCardAmount.Text) <> 0 Then
                If Val(txtCardAmount.Text) > 0 Then
                    VoucherInsert(cboCostCentre.ItemData(cboCostCentre.SelectedIndex), mytrans.MVchTypeID, dtpVchDate.Value, dtpVchDate.Value, CLng(Val(cmbCardLedger.ItemData(cmbCardLedger.SelectedIndex))), 100, Val(MlngVochID), txtVchNo.Text, "Centralised Cash Counter", Val(txtCardAmount.Text), 0, 0, cboSalesMan.ItemData(cboSalesMan.SelectedIndex), 0, 0, False, "")
                Else
                    VoucherInsert(cboCostCentre.ItemData(cboCostCentre.SelectedIndex), mytrans.MVchTypeID, dtpVchDate.Value, dtpVchDate.Value, 100, CLng(Val(cmbCardLedger.ItemData(cmbCardLedger.SelectedIndex))), Val(MlngVochID), txtVchNo.Text, "Centralised Cash Counter", 0, Val(txtCardAmount.Text), 0, cboSalesMan.ItemData(cboSalesMan.SelectedIndex), 0, 0, False, "")
                End If
            End If
            ' A nonzero discount is always posted in the same ledger order and amount slot as a
            ' negative cash amount.
            If Val(txtDiscountAmount.Text) <> 0 Then
                VoucherInsert(cboCostCentre.ItemData(cboCostCentre.SelectedIndex), mytrans.MVchTypeID, dtpVchDate.Value, dtpVchDate.Value, 100, 3, Val(MlngVochID), txtVchNo.Text, "Centralised Cash Counter", 0, Val(txtDiscountAmount.Text), 0, cboSalesMan.ItemData(cboSalesMan.SelectedIndex), 0, 0, False, "")
            End If
            ' Printing runs after all database writes and before the form is reloaded.
            Await btnPrint_Click(Nothing, Nothing)

            ' Only scheme 0 acts here, bringing an open report designer or viewer to the front.
            ' Schemes 1 and 2 do nothing.
            Select Case cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)
                Case 0
                    If frmReportDesigner.Visible = True Then
                        frmReportDesigner.Focus()
                        frmReportDesigner.BringToFront()
                    Else
                        If frmReportViewer.Visible = True Then
                            frmReportViewer.Focus()
                            frmReportViewer.BringToFront()
                        End If
                    End If
                Case 1
                Case 2

            End Select
            ' This line is reached only after a successful save. A failed check leaves the Try
            ' early and keeps the entries on screen.
            LoadWindow(False, 0, MVchTypeID, MParentVchTypeID)
        Catch ex As Exception
            ' An exception stops the remaining steps, but writes made before it stay in the
            ' database.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Returns a Task so that btnSave_Click can await it. Scheme 2 opens a print designer form, but
    ''' only when the print-immediately or show-preview flag is set. Every other scheme goes through
    ''' ShowWindowsPrint.
    ''' </summary>
    Private Async Function btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) As Task
        Dim oPrintDSGN As frmPrintDesigner
        Try
            ' Without print permission, the method returns before the user log entry is written.
            If CheckUserPermission(UserActivity.Printinvoice, MVchTypeID & "Key", False, "") = False Then Exit Try
            If cmbPrintScheme1.SelectedIndex < 0 Then
                MsgBox("Print Schemes not loaded", MsgBoxStyle.Critical)
                Exit Try
            End If
            Select Case cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)
                Case 2
                    If mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True Then
                        Call FillPrintDetails(False)
                        oPrintDSGN = New frmPrintDesigner
                        oPrintDSGN.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                        oPrintDSGN.Show()
                        oPrintDSGN.Focus()

                    End If
                Case Else
                    Await ShowWindowsPrint(False)

            End Select
            ' The print is logged even when scheme 2 opened nothing because neither flag was set.
            Call writeuserlog(UserActivity.Printinvoice, "PrintSales", " " & txtVchNo.Text.ToString & " has been printed", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtVchNo.Text, Val(txtVchNo.Tag), "Cashcounterpayment")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

End Class
