' Saves the voucher on the form as one master row plus one detail row for each ledger line in
' DGVItem. The whole save runs in a transaction unless mblnNoStartTrans is set. In edit mode it
' reuses the ID held in txtVchNo.Tag, removes the old detail and tblvoucher rows, then updates the
' master row. For a new voucher it takes the next InvID from GetMaxID and inserts the master row
' instead. Master values come from the form controls and from the totals held in dgv. After the
' save, a voucher that is neither held nor cancelled is posted to accounts and printed.
Imports ZensaNo.GSTR2ReconcilationGSTR2Rev
Imports System.Data.SqlClient

Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the save finishes and False after any rollback or message. HoldorCancel
    ''' "Hold" writes blnHold 1 and "Cancel" writes Cancelled 1; any other value saves a normal
    ''' voucher with both flags 0.
    ''' </summary>
    Private Async Function SaveToDatabase(HoldorCancel As String) As Task(Of Boolean)
        Dim VchID As Long, rowsAffected As Long, totalrowsaffected As Long
        Dim MySalman As Integer
        Dim ParentVchTypeID As Integer
        Dim PostType As Integer
        Dim BillType As Integer
        Dim PAYMode As Integer
        Dim Vchno As Long
        Dim cur As Integer
        Dim save As Boolean
        Dim cCGSTAmt As Double, cIGSTAmt As Double, cSGSTAmt As Double
        Try
            totalrowsaffected = 0 : rowsAffected = 0
            rs = New sqlControl
            ' When mblnNoStartTrans is True no transaction is opened here, so the commit at the
            ' end is skipped and nothing is committed by this method.
            If mblnNoStartTrans = False Then rs.BeginTrans = True
            If mblnEditMode = True Then
                VchID = Val(txtVchNo.Tag)
                Vchno = Val(txtVchNo.Text) 'in editmode.vchno is always =autoinvoice number
                If VchID = 0 Then VchID = GetMaxID(StrMastertableName, "InvID", "")
            Else
                ' The new ID goes into the tag before fillVchNo runs, and Vchno is read from
                ' txtVchNo only after fillVchNo has filled it.
                VchID = GetMaxID(StrMastertableName, "InvID", "") : txtVchNo.Tag = VchID
                Me.fillVchNo()
                Vchno = Val(txtVchNo.Text)
            End If
            txtVchNo.Tag = VchID 'invids
            If VchID = 0 Then VchID = GetMaxID(StrMastertableName, "InvID", "")
            ' For an unregistered copy, an InvID above 150 rolls back and stops the save, and an
            ' InvID from 101 to 150 only shows a warning. For example, ID 120 warns and the save
            ' continues.
            If DCSApp.BlnRegistered = False Then
                If VchID > 150 Then
                    MsgBox("Trial Period Expired. Kindly Register your application.", MsgBoxStyle.Critical)
                    If rs.BeginTrans = True Then rs.RollbackTrans = True
                    Return False
                ElseIf VchID > 100 Then
                    NotifyIcon("Registration Warning",
                        "Your trial period is about to expire. Please purchase your CD key and register. Call 555-0100", 5000)

                End If
            End If
            ' Before the master row is rewritten, the old detail rows and this voucher's
            ' tblvoucher rows (matched by refid and voucher type) are removed, so the detail
            ' inserts below replace the old lines rather than adding to them.
            If mblnEditMode = True Then
                DeleteAccDetailTable(StrDetailTableName, VchID)

                rs.Execute("Delete from tblvoucher where refid=" & VchID & " and vchtypeID=" & mytrans.MVchTypeID)
            End If

            ParentVchTypeID = mytrans.MParentVchTypeID
            Select Case ParentVchTypeID
                Case 1, 4, 5, 44 ' purchase & purchase return
                    PostType = 0
                Case 2, 3, 6, 1005  'sales & sales return
                    PostType = 1
                Case Else
                    PostType = 0
            End Select
            ' The ID kept in txtMobileNo.Tag is what gets saved as the master LedgerId; Val gives
            ' 0 when the tag is empty.
            MySalman = Val(txtMobileNo.Tag)
            BillType = 0
            PAYMode = 0
            If HoldorCancel = "Hold" Then BillType = 1
            If HoldorCancel = "Cancel" Then PAYMode = 1
            If mblnEditMode = False Then

                ' Text fields are quoted by doubling any single quote, and numeric fields go
                ' through Val, so empty text is written as 0. Dates are sent as text with day,
                ' short month name and four-digit year. NetAmount is read from dgv at index
                ' cLedgerid, and TaxType and GSTType both take dgv index 13.
                rs.Execute("insert into " & StrMastertableName & _
                    "(InvId,InvNo,AutoNum,Prefix,InvDate,VchType,TaxModeID,LedgerId,Party,TaxAmt,GrossAmt,BillAmt,Cancelled,SalesManID,Taxable,NonTaxable," & _
                    "UserNarration,SortNumber,VchTypeID,CCID,PartyAddress,UserID,CashDiscount,NetAmount,RefNo,BillTime,StateID,GSTType,CGSTTotal,SGSTTotal,IGSTTotal,PartyGSTIN," & _
                    "BillType,blnHold,EffectiveDate,partyCode,MobileNo,Email,TaxType,REconciled, Status,ChequeNo,AccLedgerID,DebitCredit,BankName,TransType,SalesTaxtype,CounterID,AdavancedMode,ChequeDate) " & _
                    " values(" & VchID & ",'" & Replace(txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString, "'", "''") & "'," & Val(txtVchNo.Text.ToString) & ",'" & Replace(Trim(txtvchnoPrefix.Text), "'", "''") & "','" & _
                        Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & mytrans.MVchTypeID & "','" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'," & MySalman & ",'" & _
                        Replace(txtpartySearch.Text.ToString, "'", "''") & "'," & Val(dgv.GetValue(5).ToString) & "," & Val(dgv.GetValue(2).ToString) & ", " & Val(lblBalance.Text) & "," & PAYMode & "," & _
                        cmbStaff.ItemData(cmbStaff.SelectedIndex) & "," & Val(dgv.GetValue(3).ToString) & "," & Val(dgv.GetValue(4).ToString) & ",'" & Replace(txtNarration.Text.ToString, "'", "''") & "'," & Val(txtVchNo.Text.ToString) & "," & _
                        Val(mytrans.MVchTypeID) & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",''," & DCSApp.strUserID & "," & Val(0) & "," & Val(dgv.GetValue(cLedgerid).ToString) & _
                        ",'" & Replace(txtRefNo.Text.ToString, "'", "''") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "'," & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & ",'" & Replace(dgv.GetValue(13).ToString, "'", "''") & "'," & _
                        Val(dgv.GetValue(6).ToString) & "," & Val(dgv.GetValue(7).ToString) & "," & Val(dgv.GetValue(8).ToString) & ",'" & Replace(txtGSTNo.Text.ToString, "'", "''") & "','" & Replace(cmbBillType.Text, "'", "''") & "'," & _
                    BillType & ",'" & Format(DtpEffectiveDate.Value, "dd/MMM/yyyy") & "','" & txtpartySearch.Text.Replace("'", "''") & "','" & txtMobileNo.Text.Replace("'", "''") & "','','" & Replace(dgv.GetValue(13).ToString, "'", "''") & "'," & Val(0) & _
                    ",'" & Replace(cmbStatus.Text, "'", "''") & "','" & Replace(txtChequeno.Text.ToString, "'", "''") & "'," & cmbLedger.ItemData(cmbLedger.SelectedIndex) & ",'" & Replace(cboDrCr.Text, "'", "''") & "','" & Replace(txtBankName.Text.ToString, "'", "''") & "','" & Replace(Trim(cboTranstype.Text), "'", "''") & "','" & Replace(cbotaxType.Text, "'", "''") & "'," & DCSApp.CounterID & "" & _
                    ",'" & Replace(cboAdvancedMode.Text, "'", "''") & "','" & Format(dtpChequedate.Value, "dd/MMM/yyyy") & "')")
                ' RecordCount is read here as the number of rows the insert affected; a count of 0
                ' stops the save at the check below.
                rowsAffected = rs.RecordCount
                totalrowsaffected = totalrowsaffected + rowsAffected
            Else


                ' The update is matched by the InvID in txtVchNo.Tag, which was set to VchID just
                ' above.
                rs.Execute("update " & StrMastertableName & " set InvNo='" & Replace(txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString, "'", "''") & "',AutoNum=" & Val(txtVchNo.Text.ToString) & _
                    ",Prefix='" & Replace(Trim(txtvchnoPrefix.Text), "'", "''") & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',VchType='" & mytrans.MVchTypeID & "',TaxModeID='" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "',LedgerId=" & MySalman & ",Party='" & Replace(txtpartySearch.Text.ToString, "'", "''") & _
                    "',TaxAmt=" & Val(dgv.GetValue(5).ToString) & ",GrossAmt=" & Val(dgv.GetValue(2).ToString) & ",BillAmt=" & Val(lblBalance.Text) & ",Cancelled=" & PAYMode & ",SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",Taxable=" & Val(dgv.GetValue(3).ToString) & ",NonTaxable=" & _
                    Val(dgv.GetValue(4).ToString) & ",UserNarration='" & Replace(txtNarration.Text.ToString, "'", "''") & "',SortNumber=" & Val(txtVchNo.Text.ToString) & ",VchTypeID=" & Val(mytrans.MVchTypeID) & ",CCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",PartyAddress=''" & _
                    ",UserID=" & DCSApp.strUserID & ",CashDiscount=" & Val(0) & ",NetAmount=" & Val(dgv.GetValue(cLedgerid).ToString) & ",RefNo='" & Replace(txtRefNo.Text.ToString, "'", "''") & "',BillTime='" & Format(dtpVchTime.Value, "HH:mm:ss") & "',StateID=" & _
                    cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & ",GSTType='" & Replace(dgv.GetValue(13).ToString, "'", "''") & "',CGSTTotal=" & Val(dgv.GetValue(6).ToString) & ",SGSTTotal=" & Val(dgv.GetValue(7).ToString) & ",IGSTTotal=" & Val(dgv.GetValue(8).ToString) & ",PartyGSTIN='" & Replace(txtGSTNo.Text.ToString, "'", "''") & "'" & _
                    ",BillType='" & Replace(cmbBillType.Text, "'", "''") & "',blnHold=" & BillType & ",EffectiveDate='" & Format(DtpEffectiveDate.Value, "dd/MMM/yyyy") & "',partyCode='" & txtpartySearch.Text.Replace("'", "''") & "',MobileNo='" & txtMobileNo.Text.Replace("'", "''") & "',Email='',TaxType='" & Replace(dgv.GetValue(13).ToString, "'", "''") & "'" & _
                    ",REconciled=" & Val(0) & ",Status='" & Replace(cmbStatus.Text, "'", "''") & "',ChequeNo='" & Replace(txtChequeno.Text.ToString, "'", "''") & "',AccLedgerID=" & cmbLedger.ItemData(cmbLedger.SelectedIndex) & ",DebitCredit='" & Replace(cboDrCr.Text, "'", "''") & "',BankName='" & Replace(txtBankName.Text.ToString, "'", "''") & "',SalesTaxtype='" & Replace(cbotaxType.Text, "'", "''") & "',TransType='" & Replace(cboTranstype.Text, "'", "''") & "',AdavancedMode='" & Replace(cboAdvancedMode.Text, "'", "''") & "',ChequeDate='" & Format(dtpChequedate.Value, "dd/MMM/yyyy") & "' " & _
                    " where InvID=" & Val(txtVchNo.Tag.ToString) & " ")

                rowsAffected = rs.RecordCount
                totalrowsaffected = totalrowsaffected + rowsAffected
            End If

            ' If no master row was inserted or matched, the save is rolled back before any detail
            ' row is written.
            If totalrowsaffected = 0 Then
                If rs.BeginTrans = True Then rs.RollbackTrans = True
                MsgBox("Please Save again", MsgBoxStyle.Critical)
                Return False
            End If
            For cur = 0 To DGVItem.RowCount - 1
                ' A null tag is replaced with "" so Val can read it. Rows whose tag gives 0, such
                ' as an empty last grid row, are skipped.
                If DGVItem.Item(CLedgerName, cur).Tag Is Nothing Then DGVItem.Item(CLedgerName, cur).Tag = ""
                If Val(DGVItem.Item(CLedgerName, cur).Tag) <> 0 Then

                    '!---- gst----
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        ' In tax mode 2 the row's rate is split in half, so 18 gives 9 and 9. If
                        ' dgv index 14 is "INTRASTATE", the halves are kept and the IGST figure is
                        ' zeroed; any other value keeps 18 as IGST and zeroes both halves.
                        cIGSTAmt = Val(DGVItem.Item(ctaxPer, cur).Value.ToString)

                        cCGSTAmt = cIGSTAmt * 0.5
                        cSGSTAmt = cIGSTAmt * 0.5
                        If dgv.GetValue(14) = "INTRASTATE" Then
                            cIGSTAmt = 0
                        Else
                            cCGSTAmt = 0
                            cSGSTAmt = 0
                        End If
                    End If

                    ' insert in to details
                    rs.Execute("Insert into " & StrDetailTableName & " (InvID,LID,Qty,Amount,TaxPer,TaxAmount,SLNo,ITaxableAmount,INetAmount,CGSTTaxPer,CGSTTaxAmt,SGSTTaxPer,SGSTTaxAmt,IGSTTaxPer,IGSTTaxAmt) " &
                              "Values (" & VchID & "," & Val(DGVItem.Item(cLedgerid, cur).Value.ToString) & "," & Val(DGVItem.Item(CQty, cur).Value.ToString) & "," & _
                              Val(DGVItem.Item(cAmount, cur).Value.ToString) & "," & Val(DGVItem.Item(ctaxPer, cur).Value.ToString) & "," & _
                              Val(DGVItem.Item(ctax, cur).Value.ToString) & "," & Val(DGVItem.Item(CSlNo, cur).Value.ToString) & "," & _
                              Val(DGVItem.Item(ctaxable, cur).Value.ToString) & "," & Val(DGVItem.Item(cNetamount, cur).Value.ToString) & "," & _
                              Val(cSGSTAmt) & "," & Val(DGVItem.Item(cCgst, cur).Value.ToString) & "," & Val(cCGSTAmt) & "," & Val(DGVItem.Item(cSGST, cur).Value.ToString) & "," & Val(cIGSTAmt) & "," & Val(DGVItem.Item(cIGST, cur).Value.ToString) & ")")


                    ' A detail row that inserts nothing throws an exception. Control then goes to
                    ' the Catch, which rolls back the master row as well.
                    If (rs.RecordCount = 0) Then
                        MsgBox("Unable to update to Detail tables" & rs.Exception)
                        Throw New Exception("Unable to update to Details tables")
                    End If
                    rowsAffected = rs.RecordCount
                    totalrowsaffected = totalrowsaffected + rowsAffected
                End If
            Next cur

            ' The commit happens before posting and printing, so those steps run only after the
            ' voucher rows have been committed.
            If mblnNoStartTrans = False Then
                If totalrowsaffected > 0 Then
                    rs.CommitTrans = True
                    save = True
                Else
                    rs.RollbackTrans = True
                    MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                    Return False
                End If
            Else
                ' Without a transaction opened by this method, nothing is committed here; only the
                ' affected-row count is checked.
                If totalrowsaffected = 0 Then
                    MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName) : Return False
                End If
            End If
            ' A held or cancelled voucher gives "Delete". Otherwise a new voucher gives "Insert"
            ' and an edited one gives "Update".
            Dim TransactionType As String
            If mblnEditMode = False Then
                If PAYMode = 1 Or BillType = 1 Then
                    TransactionType = "Delete"
                Else
                    TransactionType = "Insert"
                End If
            Else
                If PAYMode = 1 Or BillType = 1 Then
                    TransactionType = "Delete"
                Else
                    TransactionType = "Update"
                End If
            End If

            Dim VchIDs As Long, VchNos As Long
            VchIDs = 0 : VchNos = 0
            ' Posting and printing run only when the voucher is neither held nor cancelled. The
            ' Await keeps True from being returned until btnPrint_Click has finished.
            If BillType = 0 And PAYMode = 0 Then
                Call AccountsPosting()

                Await btnPrint_Click(Nothing, Nothing)

            End If
            If mblnNoStartTrans = False Then

                If BillType = 0 And PAYMode = 0 And mytrans.BLNPRINTIMMEDIATELY Then


                End If
            End If
            Return True
        Catch ex As Exception
            ' Any exception, including a failed detail insert, rolls back the open transaction,
            ' shows the message and returns False.
            If rs.BeginTrans = True Then rs.RollbackTrans = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, My.Settings.MainProductName) : Return False
        End Try

    End Function
End Class
