' Saves the bill on the touch-entry screen. Inside one sqlControl transaction it writes the master
' row, then one detail row and one stock-procedure call per grid line, plus optional
' loyalty-point, gift-voucher and cash-desk records, and then commits. After the commit it posts
' accounts, runs an integrity check, prints, and marks any notes, quotations or orders the bill
' was converted from. The hold/cancel argument, the parent voucher type and edit mode decide which
' steps run. Most failure paths roll back and return False, and the Catch block restores the form;
' rs, mytrans and the form's controls are shared state that every stage reads or writes.
Partial Public Class frmTouchEntry

   Inherits Form

    ''' <summary>
    ''' Returns True only when the whole sequence reaches the end. HoldorCancel must be exactly
    ''' "Hold" or "Cancel" (case-sensitive) to change behaviour; any other value, including the
    ''' default "", saves a live bill.
    ''' </summary>
    Private Async Function SaveToDatabase(Optional ByVal HoldorCancel As String = "") As Task(Of Boolean)
        Dim prg As New frmProgress
        ' Later commit and rollback branches test this flag, and they clear it once they have
        ' acted, so the transaction is not ended twice.
        Dim blnTransStarted As Boolean = True
        Try
            Dim SaveCount As Long = 0
            Dim prgvalue As Long = 0
            Await AddLog("Initialise sqlcontrol", False)
            rs = New sqlControl
            ' When mblnNoStartTrans is set, no transaction is begun here, and the commit block
            ' further down is also skipped for that case.
            If mblnNoStartTrans = False Then rs.BeginTrans = True : blnTransStarted = True

            Await AddLog("Completed Initialise sqlcontrol", False)
            Dim intStockinsert As Integer = 1

            prg.Show()

            prg.lblStatus.Text = "Starting to save Bills "
            ' The bar gets ten extra steps beyond the grid rows so that the per-row updates in the
            ' item loop never reach the maximum before the save ends.
            prg.prg.Maximum = dgvItem.RowCount + 10
            Await AddLog("Starting to save Bills ", False)
            ' Maps the parent voucher type to two values. intBatch is later written to each detail
            ' row's blnQtyIN, and intStockinsert to the master's BlnStockInsert. Example: parent 3
            ' gives blnQtyIN 1 and stock insert 1, parent 16 gives -1 and 1, and an unlisted
            ' parent such as 14 gives 0 and 0.
            Dim intBatch As Integer = mytrans.MParentVchTypeID
            Select Case intBatch
                Case 1, 4, 5, 44
                    intBatch = 0
                    intStockinsert = 1
                Case 2, 3, 6, 1005
                    intBatch = 1
                    intStockinsert = 1
                Case Is = 16
                    intBatch = -1
                    intStockinsert = 1
                Case Else
                    intBatch = 0
                    intStockinsert = 0
            End Select
            ' Val of a missing or non-numeric tag yields 0, so a bill without a selected party is
            ' saved with LedgerId 0.
            Dim CutomerID As Integer = Val(txtpartyName.Tag)
            Dim blnHold As Integer = 0
            Dim blncancelled As Integer = 0
            ' Hold and Cancel both switch stock insertion off, so such bills are stored without
            ' the stock flag and also skip the cash desk, offers and post-commit posting further
            ' down.
            Hold = HoldorCancel
            If HoldorCancel = "Hold" Then blnHold = 1 : intStockinsert = 0
            If HoldorCancel = "Cancel" Then
                blncancelled = 1
                intStockinsert = 0
            End If
            Dim strConvertedVchNo As String = ""
            Dim strConvertedVchTypeID As String = 0
            Dim strConvertedParentVchTypeID As String = 0
            mConvertionTYpe = ""
            ' Conversion applies only when the selected-voucher label holds something besides
            ' commas and a voucher type is chosen. Example: a label of ",," becomes "" after
            ' Replace, so no conversion is recorded and mConvertionTYpe stays "".
            If lblSelectedVChIDS.Text.Replace(",", "") <> "" And cmbVchtype.SelectedIndex >= 0 Then

                strConvertedVchNo = lblSelectedVChIDS.Text
                If btnNotesProcessing.Checked Then

                    ' Converting from notes also turns stock insertion off, because the source
                    ' notes are linked to this bill after it is saved (see the NOTES branch near
                    ' the end).
                    strConvertedParentVchTypeID = cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "NOTES"
                    intStockinsert = 0
                ElseIf btnQuotation.Checked Then
                    strConvertedParentVchTypeID = cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "QUOTATION"

                ElseIf btnOrder.Checked Then
                    strConvertedParentVchTypeID = cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "ORDER"

                End If
                ' Stored in a String and passed through Val when the SQL is built, so a
                ' non-numeric ItemData ends up as 0.
                strConvertedVchTypeID = cmbVchtype.ItemData(cmbVchtype.SelectedIndex)

            End If
            Await AddLog("Fetching maxid", False)

            Dim SaveMax As Long
            Dim SaveMin As Long
            ' In edit mode the existing InvID comes from txtVchNo.Tag and the visible number from
            ' txtVchNo.Text. A new bill fetches the InvID from GetMaxID on InvID, stores it back
            ' in the Tag, and gets its AutoNum from GetMaxID limited to this voucher type.
            If mytrans.BlnEditMode Then
                SaveMax = Val(txtVchNo.Tag)
                SaveMin = Val(txtVchNo.Text)
            Else
                SaveMax = GetMaxID(StrMastertableName, "InvID", "")
                txtVchNo.Tag = SaveMax
                fillVchNo()
                txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID)
                SaveMin = Val(txtVchNo.Text)


            End If
            ' Runs again while the number box still shows "?". Each pass that finds a zero InvID
            ' or "?" fetches fresh IDs, forces new-record mode and writes a log entry, so an edit
            ' with a lost InvID is saved as a new bill.
            Do
                If SaveMax = 0 Or txtVchNo.Text = "?" Then
                    SaveMax = GetMaxID(StrMastertableName, "InvID", "")
                    txtVchNo.Tag = SaveMax
                    fillVchNo()
                    txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID)
                    SaveMin = Val(txtVchNo.Text)
                    mytrans.BlnEditMode = False
                    rs.writeErrorLogText("Error Came Zero InvID", "Error Came Zero InvID")
                End If
            Loop While txtVchNo.Text = "?"
            Await AddLog("Completed Fetching maxid", False)

            ' For an unregistered copy the new InvID is compared with fixed limits. Above 150 the
            ' save is refused and rolled back; above 100 a balloon warning is shown and the save
            ' continues.
            If mdlMain.DCSApp.BlnRegistered = False Then
                If SaveMax > 150 Then
                    MsgBox("Trial Period Expired. Kindly Register your application.", MsgBoxStyle.Critical)
                    If blnTransStarted = True Then rs.RollbackTrans = True : blnTransStarted = False
                    Return False
                ElseIf SaveMax > 100 Then
                    NotifyIcon("Registration Warning", "Your trial period is about to expire. Please purchase your CD key and register. Call 555-0100", 5000)
                End If
            End If
            rs.ShowExceptionAutomatically = True

            Dim clspointsSettlement As New clsCustomerPointSettlement
            Dim iSales As DialogResult

            ' Offers and gift vouchers are considered only for party IDs above 101, and only when
            ' no gift voucher number has been typed on this bill.
            If Val(txtpartyName.Tag) > 101 And txtGiftVoucherNo.Text.Trim = "" Then
                If mdlMain.DCSApp.blnCustomerOffers = True And mytrans.BLNAPPLYOFFER = True Then
                    ' Point settlement runs only for parent type 1 on a live bill, and only when
                    ' the points label is tagged SETTLENOW.
                    If mytrans.MParentVchTypeID = 1 And blnHold = 0 And blncancelled = 0 Then
                        If lblCustomerPoints.Tag.ToString = "SETTLENOW" Then
                            ' The settlement object is seeded with the customer, the new InvID,
                            ' the voucher type, the cost centre, the bill date, and the balance
                            ' plus the current cash discount. Example: balance 950 and discount 50
                            ' give a settleable amount of 1000.
                            clspointsSettlement = New clsCustomerPointSettlement(Val(CutomerID), SaveMax, mytrans.MVchTypeID, Val(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex)), dtpVchDate.Text, Val(lblBalance.Text) + Val(txtCashDiscount.Text))
                            clspointsSettlement.CashDiscount = Val(txtCashDiscount.Tag)
                            clspointsSettlement.MaxRedeemablePoints = MyOfferDetails.MaxRedeemablePoints
                            clspointsSettlement.RedeemedPoints = MyOfferDetails.RedeemedPoints
                            frmcustomerpointsSettling.Loadwindow(clspointsSettlement)


                            iSales = frmcustomerpointsSettling.ShowDialog(Me)
                            If iSales = DialogResult.OK Then
                                ' Redeemed points come back as a cash discount. Totals are
                                ' recalculated and the bill is validated again, and a validation
                                ' failure rolls back everything done so far and aborts.
                                If clspointsSettlement.BlnRedeemPoints = True Then
                                    txtCashDiscount.Text = clspointsSettlement.CashDiscount
                                    CALCTOTAL()
                                    Application.DoEvents()
                                    If ValidateForSave(True).Result = False Then
                                        If rs.BeginTrans = True Then
                                            rs.RollbackTrans = True
                                        End If
                                        Return False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Issues a gift voucher for this bill when the offer applies. SaveGiftVoucher is
                ' given the same rs, so its write belongs to the open transaction and is discarded
                ' by the rollback below if it fails.
                If mytrans.BLNAPPLYGIFTVOUCHER = True Then
                    If mytrans.MParentVchTypeID = 1 And blnHold = 0 And blncancelled = 0 Then
                        If checkgiftVoucherapplicable() = True Then

                            clspointsSettlement = New clsCustomerPointSettlement(Val(SaveMax), dtpVchDate.Value, MyOfferDetails.GiftVchAmt, MyOfferDetails.OfferStartDate, MyOfferDetails.OfferEndDate, MyOfferDetails.OfferGiftID, MyOfferDetails.GiftDescription, MyOfferDetails.OfferID, mytrans.MVchTypeID, Val(txtpartyName.Tag), MyOfferDetails.OfferstartDaysFromInvdate, MyOfferDetails.OfferEndDaysFromInvdate, txtMobileNo.Text, Val(lblBalance.Text), MyOfferDetails.GiftWhenBillAmtGreater, MyOfferDetails.GiftVoucherName)
                            frmcustomerpointsSettling.LoadwindowforGiftVoucher(clspointsSettlement)
                            iSales = frmcustomerpointsSettling.ShowDialog(Me)

                            If iSales = DialogResult.OK Then
                                If clspointsSettlement.SaveGiftVoucher(rs) = False Then
                                    If rs.BeginTrans = True Then
                                        rs.RollbackTrans = True
                                    End If
                                    Return False
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The cash desk is used only for parent type 1 on a live bill. Its condition needs the
            ' cash desk enabled or MOP MIXED, not import-only, and MOP CASH or MIXED. Example: MOP
            ' CARD with the cash desk on falls to the Else branch, which zeroes this bill's
            ' cash-desk row.
            If mytrans.MParentVchTypeID = 1 And blnHold = 0 And blncancelled = 0 Then
                prg.lblStatus.Text = "Cash Desk Opened. Waiting for user input. "
                If (mytrans.BLNCASHDESK = True Or cmbMOP.Text.ToUpper = "MIXED") And mytrans.BLNImportOnly = False AndAlso (cmbMOP.Text.ToUpper = "CASH" Or cmbMOP.Text.ToUpper = "MIXED") Then
                    Dim cls As New clsCashDesk(mytrans.MVchTypeID, mytrans.BlnEditMode, SaveMax, cmbMOP.Text, txtpartyName.Text.ToString, Val(txtpartyName.Tag), "KeyBoard", Val(lblBalance.Text), txtMobileNo.Text, mytrans.MParentVchTypeID)
                    frmcashDesk.Loadwindow(cls)
                    Dim cashdesk As DialogResult = frmcashDesk.ShowDialog(Me)


                    ' Abort from the cash-desk window rolls back and cancels the save. Any other
                    ' result writes the tender split that clsCashDesk prepared.
                    If cashdesk = Windows.Forms.DialogResult.Abort Then
                        If rs.BeginTrans = True Then
                            rs.RollbackTrans = True
                        End If
                        Return False
                    Else
                        Dim mid As Long = 0

                        If mytrans.BlnEditMode = True Then
                            rs.Execute(cls.strUpdateSql)
                        Else
' New cash-desk rows take an id from GetMaxID, which replaces the <CASHDESKMAXID> placeholder in
' the prepared insert statement.
TryagainforMax:
                            mid = GetMaxID("tblcashDeskDetails", "id", "")
                            rs.Execute(Replace(cls.strInsertSql, "<CASHDESKMAXID>", mid))
                            ' When no row is inserted and a transaction is flagged, the code rolls
                            ' back and returns False. Otherwise it throws, and the Catch block
                            ' does the rollback and returns False.
                            If rs.RecordCount <= 0 Then

                                MsgBox("Unable to update to  Database tables" & rs.Exception)
                                If rs.BeginTrans = True Then
                                    rs.RollbackTrans = True
                                    Return False
                                End If

                                Throw New System.Exception("Unable to update to  Database tables")
                            End If
                        End If
                        ' In edit mode, an update that touched no row jumps back to the insert
                        ' path, so a bill that had no cash-desk row gets one created.
                        If mytrans.BlnEditMode = True Then
                            If rs.RecordCount = 0 Then GoTo TryagainforMax
                        End If
                        If rs.RecordCount <= 0 Then

                            MsgBox("Unable to update to  Database tables" & rs.Exception)
                            If rs.BeginTrans = True Then
                                rs.RollbackTrans = True
                                Return False
                            End If

                            Throw New System.Exception("Unable to update to  Database tables")
                        End If
                    End If
                Else


                    prg.lblStatus.Text = "Updating CashDesk"
                    ' Clears every tender amount, LID and note on this voucher's cash-desk row. A
                    ' bill that no longer goes through the cash desk therefore keeps no earlier
                    ' split; if no row exists, nothing changes.
                    rs.Execute("Update tblcashDeskDetails set CreditAmount=0,CreditLID=0 ,CreditNotes= '',CardAmount=0,CardLID=0,CardNotes='',CardCommision=0,WalletsAmount=0,WalletsLID=0,WalletsNotes='0',WalletsCommision=0,CouponsAmount=0,CouponsLID=0,CouponsNotes='',ChequeAmount=0,ChequeLID=0 ,ChequeNotes='',ChequeDate= '',BankTransferAmount=0,BankTransferLID=0,BankTransfernotes='',BanktransferCommision=0,Billamount=0,Cash=0,BalanceAmount=0  where VchTypeID=" & mytrans.MVchTypeID & " and INVID=" & Val(SaveMax))



                    ' Only an error reported by rs aborts here, and only when the cash desk or
                    ' MIXED is in play and MOP is not CREDIT.
                    If rs.Exception <> "" And (mytrans.BLNCASHDESK = True Or cmbMOP.Text.ToUpper = "MIXED") And cmbMOP.Text.ToUpper <> "CREDIT" Then

                        MsgBox("Unable to update to  Database tables" & rs.Exception)
                        If rs.BeginTrans = True Then
                            rs.RollbackTrans = True
                            Return False
                        End If

                        Throw New System.Exception("Unable to update to  Database tables")
                    End If
                End If
            End If
            Await AddLog("Inserting to sales master", False)
            Dim strSql As String = ""
            ' New bills insert the master row. Totals are read by index from the summary grid dgv,
            ' free text has single quotes doubled, and dates use dd/MMM/yyyy. AutoNum and
            ' sortNUmber both get the voucher number, InvNo is prefix plus number, and DestCCID
            ' repeats the cost centre.
            If mytrans.BlnEditMode = False Then
                strSql = "insert into " & StrMastertableName & "(InvId,LedgerId,Prefix,AutoNum, Party,PartyAddress,PARTYGSTIN,StateID,BillType,PriceListID,CCID,AGENTID,InvNo,InvDate,BillTime,MOP,taxmodeID,SalesManID,GrossAmt,ItemDiscountTotal,TaxAmt,Taxable,NonTaxable,CGSTTotal,SGSTTotal,IGSTTotal,NetAmount,OtherExpense,UserNarration,DiscPer,Discount,CashDiscount,RoundOFF,vchtypeID,sortNUmber,blnHold,EffectiveDate,RefNo,BillAmt,cancelled,userID,GStType,PartyCode,MobileNo,email,DestCCID,AgentCommMode,AgentCommAmount,AgentLID,BlnStockInsert,DeliveryNoteDetails,OrderDetails,ConvertedVchNo, ConvertedVchTypeID,ConvertedParentVchTypeID,CustomerpointsSettled,SystemName,LastUpdateDate,LastUpdateTime,originalsalesinvid, retuninvid,returnamount,FloodCessTot,CounterID,GiftVoucherNo,GiftVoucherAmount,CessAmountTot,QtyCompCessAmount) " & _
                                   " values(" & SaveMax & "," & CutomerID & ",'" & Trim(txtvchnoPrefix.Text).Replace("'", "''") & "'," & Val(txtVchNo.Text.ToString) & ",'" & Replace(Me.txtpartyName.Text.ToString, "'", "''") & "','" & Replace(txtpartyAddress.Text.ToString, "'", "''") & "','" & Replace(txtGSTNo.Text.ToString, "'", "''") & "'," & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & " ,'" & cmbBillType.Text.ToString & "'," & cmbPriceList.ItemData(cmbPriceList.SelectedIndex) & " ," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & cmbagent.ItemData(cmbagent.SelectedIndex) & " ,'" & Replace(txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString, "'", "''") & "' ,'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "' ,'" & cmbMOP.Text.Replace("'", "''") & "','" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & "," & Val(dgv.GetValue(4).ToString) & "," & Val(dgv.GetValue(9).ToString) & "," & Val(dgv.GetValue(12).ToString) & "," & Val(dgv.GetValue(10).ToString) & "," & Val(dgv.GetValue(11).ToString) & "," & Val(dgv.GetValue(13).ToString) & "," & Val(dgv.GetValue(14).ToString) & "," & Val(dgv.GetValue(15).ToString) & "," & Val(dgv.GetValue(20).ToString) & "," & Val(txtOtherExpense.Text) & ",'" & Replace(Me.txtNarration.Text.ToString, "'", "''") & "'," & Val(txtDiscper.Text) & "," & Val(txtDiscAmount.Text.ToString) & "," & Val(txtCashDiscount.Text.ToString) & "," & Val(txtRoundOff.Text.ToString) & "," & Val(mytrans.MVchTypeID) & "," & Val(txtVchNo.Text) & "," & blnHold & ",'" & Format(DtpEffectiveDate.Value, "dd/MMM/yyyy") & "','" & Replace(txtRefNo.Text.ToString, "'", "''") & "'," & Val(lblBalance.Text) & "," & blncancelled & "," & DCSApp.strUserID & ",'" & dgv.GetValue(cSGST).ToString & "','" & txtpartySearch.Text.Replace("'", "''") & "','" & txtMobileNo.Text.Replace("'", "''") & "','" & txtEmail.Text.Replace("'", "''") & "'," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",'" & dgv.GetValue(cItemID).ToString & "'," & Val(dgv.GetValue(2).ToString) & "," & Val(cmbagent.Tag) & "," & intStockinsert & ",'" & txtDeliveryNoteDetails.Text.Replace(" ", "").Replace("'", "''") & "','" & txtOrderDetails.Text.Replace(" ", "").Replace("'", "''") & "','" & strConvertedVchNo & "'," & Val(strConvertedVchTypeID) & "," & Val(strConvertedParentVchTypeID) & ",0,'" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "'," & Val(lblReturnDetails.Tag) & "," & Val(lblReturnBillDetails.Tag) & "," & Val(lblReturnAmount.Text) & "," & Val(dgv.GetValue(19).ToString) & "," & DCSApp.CounterID & ",'" & txtGiftVoucherNo.Text.Replace("'", "''") & "'," & Val(txtGvDiscount.Text) & "," & Val(dgv.GetValue(17).ToString) & "," & Val(dgv.GetValue(18).ToString) & ")"
                rs.Execute(strSql)
                ' The row count from rs is the only evidence that the master row was written;
                ' SaveCount collects it for the checks below.
                prgvalue = rs.RecordCount
                SaveCount = SaveCount + prgvalue
            Else

                ' Edits rewrite the same master fields in place, keyed by the InvID held in
                ' txtVchNo.Tag. CustomerpointsSettled is reset to 0, the same value a new bill
                ' gets.
                strSql = "update " & StrMastertableName & " set AutoNum=" & Val(txtVchNo.Text) & ",MobileNo='" & txtMobileNo.Text.Replace("'", "''") & "',email='" & txtEmail.Text.Replace("'", "''") & "', PartyCode='" & txtpartySearch.Text.Replace("'", "''") & "', Prefix='" & Trim(txtvchnoPrefix.Text).Replace("'", "''") & "',sortNUmber=" & Val(txtVchNo.Text) & ",LedgerId= " & CutomerID & ", Party='" & Replace(txtpartyName.Text.ToString, "'", "''") & "',PartyAddress='" & Replace(txtpartyAddress.Text.ToString, "'", "''") & "', PARTYGSTIN ='" & Replace(txtGSTNo.Text.ToString, "'", "''") & "',StateID=" & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & ",BillType='" & cmbBillType.Text.ToString & "',PriceListID=" & cmbPriceList.ItemData(cmbPriceList.SelectedIndex) & ",CCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",AGENTID=" & cmbagent.ItemData(cmbagent.SelectedIndex) & ",InvNo='" & txtvchnoPrefix.Text.ToString.Replace("'", "''") & txtVchNo.Text.ToString & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',BillTime='" & Format(dtpVchTime.Value, "HH:mm:ss") & "',MOP='" & cmbMOP.Text.Replace("'", "''") & "',taxmodeID='" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "',SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",GrossAmt=" & Val(dgv.GetValue(4).ToString) & ",ItemDiscountTotal=" & Val(dgv.GetValue(9).ToString) & ",TaxAmt=" & Val(dgv.GetValue(12).ToString) & ",Taxable=" & Val(dgv.GetValue(10).ToString) & ",NonTaxable=" & Val(dgv.GetValue(11).ToString) & ",CGSTTotal=" & Val(dgv.GetValue(13).ToString) & ",SGSTTotal=" & Val(dgv.GetValue(14).ToString) & ",IGSTTotal=" & Val(dgv.GetValue(15).ToString) & ",NetAmount=" & Val(dgv.GetValue(20).ToString) & ",OtherExpense=" & Val(txtOtherExpense.Text) & ",UserNarration='" & Replace(txtNarration.Text.ToString, "'", "''") & "',DiscPer=" & Val(txtDiscper.Text) & ",Discount=" & Val(txtDiscAmount.Text.ToString) & ",CashDiscount=" & Val(txtCashDiscount.Text.ToString) & ",RoundOFF=" & Val(txtRoundOff.Text.ToString) & ",vchtypeID=" & Val(mytrans.MVchTypeID) & ",blnHold=" & blnHold & ",RefNo='" & Replace(txtRefNo.Text.ToString, "'", "''") & "',EffectiveDate='" & Format(DtpEffectiveDate.Value, "dd/MMM/yyyy") & "' ,GiftVoucherNo='" & txtGiftVoucherNo.Text.Replace("'", "''") & "',GiftVoucherAmount=" & Val(txtGvDiscount.Text) & ", BillAmt=" & Val(lblBalance.Text) & ",cancelled=" & blncancelled & ",userID=" & DCSApp.strUserID & ",GStType='" & dgv.GetValue(cSGST).ToString & "',DestCCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",AgentCommMode='" & dgv.GetValue(cItemID).ToString & "',AgentCommAmount=" & Val(dgv.GetValue(2).ToString) & ",AgentLID=" & Val(cmbagent.Tag) & ",blnstockinsert=" & intStockinsert & ",DeliveryNoteDetails='" & txtDeliveryNoteDetails.Text.Replace(" ", "").Replace("'", "''") & "',OrderDetails='" & txtOrderDetails.Text.Replace(" ", "").Replace("'", "''") & "',ConvertedVchNo='" & strConvertedVchNo & "', ConvertedVchTypeID=" & Val(strConvertedVchTypeID) & ",ConvertedParentVchTypeID=" & Val(strConvertedParentVchTypeID) & ",CustomerpointsSettled=0,SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "',originalsalesinvid=" & Val(lblReturnDetails.Tag) & ", retuninvid=" & Val(lblReturnBillDetails.Tag) & ",returnamount=" & Val(lblReturnAmount.Text) & ",FloodCessTot=" & Val(dgv.GetValue(19).ToString) & ",CessAmountTot=" & Val(dgv.GetValue(17).ToString) & ",QtyCompCessAmount=" & Val(dgv.GetValue(18).ToString) & "  where InvID=" & Val(txtVchNo.Tag.ToString)
                rs.Execute(strSql)
                prgvalue = rs.RecordCount
                SaveCount = SaveCount + prgvalue
                ' Marks every existing detail line with blndelete 0. Each line rewritten in the
                ' item loop sets BlnDelete back to 1, so afterwards only lines no longer in the
                ' grid still carry 0 when sp_DeleteTranItems runs.
                rs.Execute("Update " & StrDetailTableName & " Set blndelete = 0 where InvID=" & Val(txtVchNo.Tag.ToString))
            End If

            Await AddLog("Completed Inserting to sales master", False)
            rs.writeErrorLogText(SaveCount.ToString, strSql & " proposed Query")
            ' When no master row was written, the code rolls back, raises the form-level
            ' Me.SaveCount (a separate field from the local SaveCount), re-enables and shows the
            ' form, resets the explorer cursor and returns False.
            If SaveCount < 1 Then
                Await AddLog("Error occured on Inserting to sales master", False)
                NotifyIcon("Database Server is busy on another process Please Save again. master not saved due to server unavailablity or network related issues. Activating Debugger mode", rs.Exception.ToString, 5000)

                If blnTransStarted = True Then rs.RollbackTrans = True : blnTransStarted = False
                Me.SaveCount = Me.SaveCount + 1
                Me.Enabled = True
                Me.Visible = True
                Me.Focus()
                frmExplorer.Cursor = Cursors.Default
                rs.writeErrorLogText(SaveCount.ToString, strSql & "Sales Not SavedFrame work reported a serious hardware issue.redirected to frame work error messages")

                Return False
            End If

            rs.ShowExceptionAutomatically = True
            Await AddLog("Done Inserting to sales master", False)
            prg.lblStatus.Text = "Master Save Over. Detail table save started "
            prg.Show()

            prg.lblStatus.Text = "Starting to save items "
            prg.prg.Maximum = dgvItem.RowCount + 10


            ' rsItemstock is created here but not referenced further in this method.
            Dim rsItemstock As New sqlControl
            Await AddLog("Inserting to sales detail", False)
            Dim n As Integer
            ' Rows whose item-name tag is zero or empty are skipped entirely. Null tags and offer
            ' values are first replaced with "" so the later ToString and Val calls do not fail on
            ' them.
            For n = 0 To dgvItem.RowCount - 1
                If dgvItem(CItemName, n).Tag Is Nothing Then dgvItem(CItemName, n).Tag = ""
                If dgvItem(cStrOfferDetails, n).Value Is Nothing Then dgvItem(cStrOfferDetails, n).Value = ""
                If Val(dgvItem(CItemName, n).Tag) <> 0 Then
                    ' A non-date expiry is replaced with a fixed default date, so the SQL always
                    ' receives a parseable expiry string.
                    If Not IsDate(dgvItem(CExpiry, n).Value.ToString) Then dgvItem(CExpiry, n).Value = "1-jan-2025"
                    Dim Batchuni = dgvItem(cBarCode, n).Value.ToString()
                    Dim baserate As Double
                    Dim bstrrate As String
                    ' Chooses the base cost rate. For parents 1 and 3 it uses the newest WACrate
                    ' dated on or before the bill date for this batch, item and cost centre,
                    ' falling back to the grid's CRate. For other parents the server computes it:
                    ' ItemStockID 12 and CRate 45.5 give the unquoted SQL text
                    ' dbo.getbaseCrate(12,45.5).
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3

                            Await AddLog("Check Stock Average Perday for weighted average Cost rate", False)
                            Dim rswaCRate As New sqlControl

                            rswaCRate.AddParam("@CCID", cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                            rswaCRate.Open("select WACrate from tblStockAvgPerday where vchdate < = '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and batchunique in (select m.batchunique from tblitemstock M where m.Unitid = 0 and m.batchunique ='" & Batchuni.Replace("'", "''") & "' or m.Unit2Batchunique ='" & Batchuni.Replace("'", "''") & "' or m.Unit3BatchUnique = '" & Batchuni.Replace("'", "''") & "' )  and Itemid = " & Val(dgvItem(cItemID, n).Value.ToString).ToString & " and CCID = @CCID order by vchdate desc")

                            If Not rswaCRate.eof Then

                                baserate = rswaCRate("WACrate")
                            Else
                                baserate = Val(dgvItem(cCrate, n).Value.ToString)
                            End If
                            bstrrate = baserate.ToString

                        Case Else

                            baserate = Val(dgvItem(cCrate, n).Value.ToString)
                            bstrrate = "dbo.getbaseCrate(" & Val(dgvItem(CItemCode, n).Tag.ToString) & "," & Val(dgvItem(cCrate, n).Value.ToString) & ")"
                    End Select
                    ' From here Batchuni holds the batch code derived from the barcode and is
                    ' written to BatchCode, while BatchUnique keeps the raw barcode value.
                    Batchuni = GetbatchCodefrombatchMRP(dgvItem(cBarCode, n).Value.ToString)
                    ' A line is inserted when the bill is new, or when an edited bill's row has no
                    ' detail ID in the cItemID tag, which is how lines added during an edit are
                    ' stored. Existing lines are updated by that ID.
                    If mytrans.BlnEditMode = False Or Val(dgvItem(cItemID, n).Tag) = 0 Then

                        Await AddLog("Inserting to sales detail", False)
                        ' New detail lines carry blndelete 1 and use intBatch as blnQtyIN.
                        ' bstrrate is inserted without quotes because it may be either a number or
                        ' a server function call.
                        rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,Free,Rate,MRP,IrateDiscPer,ItemDiscountPer,ItemDiscount,Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate,CRate,BatchUnique,blnQtyIN,Unit,ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer,IQtyCompCessAmt,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,StockMRP,BaseCRate,InonTaxableAmount,IAgentCommPercent,StrOfferDetails,BlnOfferItem,blndelete,grossamount,IFloodCessPer,iFloodCessAmt) " &
                   "Values (" & SaveMax & "," & Val(dgvItem(CSlNo, n).Value.ToString) & ",'" & Batchuni & "','" & dgvItem(CExpiry, n).Value.ToString & "'," & Val(dgvItem(CUnit, n).Tag.ToString) & ",'" & dgvItem(CSerialNo, n).Value.ToString.Replace("'", "''") & "'," & Val(dgvItem(cQty, n).Value.ToString) & "," & Val(dgvItem(cFree, n).Value.ToString) & "," & Val(dgvItem(cRate, n).Value.ToString) & "," & Val(dgvItem(cMRP, n).Value.ToString) & "," & Val(dgvItem(cRateDiscPer, n).Value.ToString) & "," & Val(dgvItem(cDiscPer, n).Value.ToString) & "," & Val(dgvItem(cDiscAmount, n).Value.ToString) & "," & Val(dgvItem(cBillDisc, n).Value.ToString) & "," & Val(dgvItem(ctaxable, n).Value.ToString) & "," & Val(dgvItem(ctaxPer, n).Value.ToString) & "," & Val(dgvItem(ctax, n).Value.ToString) & "," & Val(dgvItem(cIGST, n).Value.ToString) & "," & Val(dgvItem(cSGST, n).Value.ToString) & "," & Val(dgvItem(cCGST, n).Value.ToString) & "," & Val(dgvItem(cNetAmount, n).Value.ToString) & "," & Val(dgvItem(cItemID, n).Value.ToString) & "," & Val(dgvItem(cRateinclusive, n).Value.ToString) & "," & Val(dgvItem(cPrate, n).Value.ToString) & "," & Val(dgvItem(cCrate, n).Value.ToString) & ",'" & dgvItem(cBarCode, n).Value.ToString & "'," & intBatch & ",'" & dgvItem(CUnit, n).Value.ToString & "'," & Val(dgvItem(CItemCode, n).Tag.ToString) & "," & Val(dgvItem(cCCessPer, n).Value.ToString) & "," & Val(dgvItem(cCCessPer, n).Tag.ToString) & "," & Val(dgvItem(cCCompCessQty, n).Value.ToString) & "," & Val(dgvItem(cCCompCessQty, n).Tag.ToString) & "," & Val(dgvItem(cCGST, n).Tag.ToString) & "," & Val(dgvItem(cSGST, n).Tag.ToString) & "," & Val(dgvItem(cIGST, n).Tag.ToString) & "," & Val(dgvItem(cStockMRP, n).Value.ToString) & "," & bstrrate & "," & Val(dgvItem(cNonTaxable, n).Value) & "," & Val(dgvItem(cAgentCommPer, n).Value) & ",'" & dgvItem(cStrOfferDetails, n).Value.ToString.Replace("'", "''") & "'," & Val(dgvItem(cBlnOfferItem, n).Value) & ",1," & Val(dgvItem(cGrossAmt, n).Value.ToString) & "," & Val(dgvItem(cFloodCessPer, n).Value.ToString) & "," & Val(dgvItem(cFloodCessAmt, n).Value.ToString) & ")")

                        Await AddLog("Inserting to Item stock", False)
                        ' Each line triggers Sp_InsertItemStock with item ID, serial number, InvID
                        ' and parent type. The edit branch passes txtVchNo.Tag, which holds the
                        ' same InvID as SaveMax.
                        rs.Execute("exec Sp_InsertItemStock " & Val(dgvItem(cItemID, n).Value.ToString) & "," & Val(dgvItem(CSlNo, n).Value.ToString) & ", " & Val(SaveMax) & "," & mytrans.MParentVchTypeID)
                        Await AddLog("Completed Inserting to Item stock", False)

                    Else

                        Await AddLog("Updating to Sales item", False)
                        rs.Execute("Update " & StrDetailTableName & " Set SlNo = " & Val(dgvItem(CSlNo, n).Value.ToString) & ",BatchCode='" & Batchuni & "', Expiry = '" & dgvItem(CExpiry, n).Value.ToString & "',UnitId=" & Val(dgvItem(CUnit, n).Tag.ToString) & ",SerialNos='" & dgvItem(CSerialNo, n).Value.ToString.Replace("'", "''") & "',Qty=" & Val(dgvItem(cQty, n).Value.ToString) & ",Free = " & Val(dgvItem(cFree, n).Value.ToString) & ",Rate = " & Val(dgvItem(cRate, n).Value.ToString) & ",MRP =  " & Val(dgvItem(cMRP, n).Value.ToString) & ",IrateDiscPer = " & Val(dgvItem(cRateDiscPer, n).Value.ToString) & ",ItemDiscountPer= " & Val(dgvItem(cDiscPer, n).Value.ToString) & ",ItemDiscount = " & Val(dgvItem(cDiscAmount, n).Value.ToString) & ",Discount= " & Val(dgvItem(cBillDisc, n).Value.ToString) & ",ITaxableAmount=" & Val(dgvItem(ctaxable, n).Value.ToString) & ",TaxPer=" & Val(dgvItem(ctaxPer, n).Value.ToString) & ",TaxAmount=" & Val(dgvItem(ctax, n).Value.ToString) & ",IGSTTaxAmt=" & Val(dgvItem(cIGST, n).Value.ToString) & ",SGSTTaxAmt=" & Val(dgvItem(cSGST, n).Value.ToString) & ",CGSTTaxAmt=" & Val(dgvItem(cCGST, n).Value.ToString) & ",INetAmount=" & Val(dgvItem(cNetAmount, n).Value.ToString) & ",ItemId=" & Val(dgvItem(cItemID, n).Value.ToString) & ",RateInclusive=" & Val(dgvItem(cRateinclusive, n).Value.ToString) & ",Prate=" & Val(dgvItem(cPrate, n).Value.ToString) & ",CRate =" & Val(dgvItem(cCrate, n).Value.ToString) & ",BatchUnique='" & dgvItem(cBarCode, n).Value.ToString & "',blnQtyIN = " & intBatch & ",Unit = '" & dgvItem(CUnit, n).Value.ToString & "',ItemStockID=" & Val(dgvItem(CItemCode, n).Tag.ToString) & ",IcessPercent =" & Val(dgvItem(cCCessPer, n).Value.ToString) & ",IcessAmt = " & Val(dgvItem(cCCessPer, n).Tag.ToString) & ",IQtyCompCessPer = " & Val(dgvItem(cCCompCessQty, n).Value.ToString) & ",IQtyCompCessAmt = " & Val(dgvItem(cCCompCessQty, n).Tag.ToString) & ",CGSTTaxPer = " & Val(dgvItem(cCGST, n).Tag.ToString) & ",SGSTTaxPer = " & Val(dgvItem(cSGST, n).Tag.ToString) & ",IGSTTaxPer = " & Val(dgvItem(cIGST, n).Tag.ToString) & ",StockMRP= " & Val(dgvItem(cStockMRP, n).Value.ToString) & ",BaseCRate = " & bstrrate & ",InonTaxableAmount = " & Val(dgvItem(cNonTaxable, n).Value) & ",IAgentCommPercent=" & Val(dgvItem(cAgentCommPer, n).Value) & ",StrOfferDetails='" & dgvItem(cStrOfferDetails, n).Value.ToString.Replace("'", "''") & "',BlnOfferItem=" & Val(dgvItem(cBlnOfferItem, n).Value) & " , BlnDelete = 1,grossamount=" & Val(dgvItem(cGrossAmt, n).Value.ToString) & ",IFloodCessPer=" & Val(dgvItem(cFloodCessPer, n).Value.ToString) & ",iFloodCessAmt=" & Val(Val(dgvItem(cFloodCessAmt, n).Value.ToString)) & " where ID = " & Val(dgvItem(cItemID, n).Tag.ToString))
                        Await AddLog("Inserting to Item stock", False)
                        rs.Execute("exec Sp_InsertItemStock " & Val(dgvItem(cItemID, n).Value.ToString) & "," & Val(dgvItem(CSlNo, n).Value.ToString) & ", " & Val(txtVchNo.Tag) & "," & mytrans.MParentVchTypeID)
                        Await AddLog("Completed Inserting to Item stock", False)

                    End If

                    prg.lblStatus.Text = "Saving " & dgvItem(CItemName, n).Value.ToString
                    prg.prg.Value = n
                    prg.changeprgValue(n)
                    ' The count tested here is the one left by the last Execute in the row, the
                    ' stock procedure call. Zero shows a message and throws, which the Catch block
                    ' turns into a rollback.
                    If rs.RecordCount = 0 Then
                        MsgBox("Unable to update to  Database tables" & rs.Exception)

                        Throw New System.Exception("Unable to update to  Database tables")
                    End If
                    prgvalue = rs.RecordCount
                    SaveCount = SaveCount + prgvalue
                End If

            Next
            ' Edit-mode cleanup after all lines are written: the tran-items procedure runs for
            ' this InvID, card-ledger rows for the voucher are deleted, and gift vouchers issued
            ' against this sale are set to UPDATED.
            If mytrans.BlnEditMode Then

                Await AddLog("DeleteTranItems ", False)
                rs.Execute("exec sp_DeleteTranItems " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MParentVchTypeID)
                rs.Execute("Delete from tblCCardLedger where INVID=" & Val(txtVchNo.Tag.ToString) & " and vchtypeID=" & mytrans.MVchTypeID)
                rs.Execute("update tblGiftVoucher set STATUS='UPDATED' where SaleVchTypeID=" & mytrans.MVchTypeID & " and SaleRefID=" & Val(txtVchNo.Tag.ToString))
                Await AddLog("Completed DeleteTranItems ", False)
            End If

            Dim blnTransPosted As Boolean
            ' Commits only when this method began the transaction and at least one row was
            ' counted; a count of zero rolls back and stops.
            If mblnNoStartTrans = False Then
                If SaveCount > 0 Then
                    If blnTransStarted = True Then rs.CommitTrans = True : blnTransStarted = False
                    blnTransPosted = True
                Else
                    If blnTransStarted = True Then rs.RollbackTrans = True : blnTransStarted = False
                    MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                    Return False
                End If
            End If
            ' Covers the case where the caller owns the transaction: nothing was saved, so the
            ' method reports it and returns False without committing.
            If SaveCount = 0 Then
                MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                Return False
            End If
            prg.lblStatus.Text = "All Items Saved "
            ' Commits any transaction still flagged as open, so the steps that follow run after
            ' the bill is already stored.
            If blnTransStarted = True Then
                rs.CommitTrans = True
                blnTransStarted = False
            End If
            Await AddLog("Commited", False)
            PrintForm = Nothing
            ' PrintForm is cleared before the background worker starts, so the worker begins
            ' without an earlier print object.
            BackgroundWorker1.RunWorkerAsync()
            ' Held or cancelled bills map to Delete whatever the mode; live bills map to Insert
            ' when new and Update when edited.
            Dim VchMode As String
            If mytrans.BlnEditMode = False Then
                If blncancelled = 1 Or blnHold = 1 Then
                    VchMode = "Delete"
                Else
                    VchMode = "Insert"
                End If
            Else
                If blncancelled = 1 Or blnHold = 1 Then
                    VchMode = "Delete"

                Else
                    VchMode = "Update"

                End If
            End If



            prg.lblStatus.Text = "Updating CashDesk"
            prg.Visible = True
            Application.DoEvents()
            ' Accounts posting, integrity check, printing and conversion marking run only for live
            ' bills.
            If blnHold = 0 And blncancelled = 0 Then

                prg.lblStatus.Text = "Accounts posting Start"
                Application.DoEvents()
                ' A False result from posting triggers exactly one more attempt; the second result
                ' is not checked.
                Dim blnAccountsPostingbool As Boolean = Await AccountsPostingAsync()
                If blnAccountsPostingbool = False Then
                    Await AccountsPostingAsync()
                End If
                prg.lblStatus.Text = "Accounts posting End"
                Application.DoEvents()

                ' Picks what the integrity check covers. Example: parent 2 converted from notes
                ' has stock insert 0 and is checked as Accounts, while parent 6 is checked as
                ' Stock. Unlisted parents keep Both.
                Dim intINTEGRITYTYPE As String = "Both"
                Select Case mytrans.MParentVchTypeID
                    Case 1, 2, 3, 4
                        If intStockinsert = 0 Then
                            intINTEGRITYTYPE = "Accounts"
                        Else
                            intINTEGRITYTYPE = "Both"
                        End If
                    Case 5, 6, 16, 1005
                        intINTEGRITYTYPE = "Stock"
                    Case 14, 15, 18
                        intINTEGRITYTYPE = "Integrity"
                End Select
                Await AddLog("Start integrity check", False)

                'Check Integrity of Sales Table

                prg.lblStatus.Text = "Integrity Checking Start"
                Application.DoEvents()

                ' Edited bills are checked against their existing InvID. On failure the master row
                ' is marked IntegrityStatus failed, and the method returns False whichever answer
                ' the user gives.
                If mytrans.BlnEditMode Then
                    If CheckIntegrityofInvAmount(Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, intINTEGRITYTYPE) = False Then
                        NotifyIcon("Save", "Integrity Checking failed. trying to correct it", 5000)

                        rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='Integrity Checking failed' where INVID=" & Val(SaveMax))
                        If MsgBox("Hello an unexpected error Occurred in updating all related tables. Do you want to try once again.", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            If rs.BeginTrans = True Then
                                rs.RollbackTrans = True
                            End If
                            Return False

                        Else
                            If rs.BeginTrans = True Then
                                rs.RollbackTrans = True
                            End If
                            Return False
                        End If
                    End If
                Else
                    ' New bills are checked against SaveMax. Answering Yes returns False;
                    ' answering No continues to printing with the failure status left on the
                    ' master row.
                    If CheckIntegrityofInvAmount(Val(SaveMax), mytrans.MVchTypeID, mytrans.MParentVchTypeID, intINTEGRITYTYPE) = False Then
                        NotifyIcon("Save", "Integrity Checking failed. trying to correct it", 5000)
                        rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='Integrity Checking failed' where INVID=" & Val(SaveMax))
                        If MsgBox("Hello an unexpected error Occurred in updating all related table. Do you want to try once again now", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            If rs.BeginTrans = True Then
                                rs.RollbackTrans = True
                            End If
                            Return False
                        End If
                    End If
                End If
                prg.lblStatus.Text = "Integrity Checking End"
                Await AddLog("Integrity Checking End", False)


                Application.DoEvents()
                Await AddLog("Print Start", False)

                prg.lblStatus.Text = "Print Start"
                Application.DoEvents()
                ' Printing runs through the print button handler with no sender or arguments and
                ' is skipped for import-only vouchers.
                If mytrans.BLNImportOnly = False Then Await BtnPrint_Click(Nothing, Nothing)
                Application.DoEvents()
                prg.lblStatus.Text = "Printed bill "
                mytrans.BlnPreserveOriginalInvNo = False
                ' Marks the source vouchers as converted into this bill. lblSelectedVChIDS is used
                ' directly as the IN list, so "12,15" becomes where invid in(12,15). Notes update
                ' tblstockjournal and quotations update tblSales.
                If mConvertionTYpe = "NOTES" Then
                    If Len(lblSelectedVChIDS.Text) > 0 Then rs.Execute(" update tblstockjournal set blnconverted=1, ConvertedParentVchTypeID = " & mytrans.MParentVchTypeID & ", ConvertedVchTypeID = " & mytrans.MVchTypeID & ", ConvertedVchNo ='" & (txtvchnoPrefix.Text & txtVchNo.Text).Replace("'", "''") & "',ConvertedVchID=" & Val(txtVchNo.Tag) & " where invid in(" & lblSelectedVChIDS.Text & ")")
                ElseIf mConvertionTYpe = "QUOTATION" Then
                    If Len(lblSelectedVChIDS.Text) > 0 Then rs.Execute(" update tblSales set blnconverted=1,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo='" & (txtvchnoPrefix.Text & txtVchNo.Text).Replace("'", "''") & "',ConvertedVchID=" & Val(txtVchNo.Tag) & " where invid in(" & lblSelectedVChIDS.Text & ")")

                ElseIf mConvertionTYpe = "ORDER" Then
                    ' Orders are settled by three procedures that receive this bill's InvID and
                    ' voucher type.
                    Await AddLog("Update order status and qty", False)
                    rs.Execute("exec Sp_SetOrderQty " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                    rs.Execute("exec Sp_SetOrderQtyDeliveryNote " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                    rs.Execute("exec Sp_setOrderQtyPurchase " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                    Await AddLog("Completed Update order status and qty", False)
                End If
            End If
            ' Sits outside the live-bill block, so a numeric gift voucher number above 0 is marked
            ' redeemed against this bill even when it is held or cancelled.
            If Val(txtGiftVoucherNo.Text) > 0 Then
                rs.Execute("Update tblGiftVoucher Set STATUS='REDEEMED',RedeemSalesID=" & Val(txtVchNo.Tag.ToString) & " where GiftVoucherNo=" & Val(txtGiftVoucherNo.Text) & "")
            End If
            prg.Close()

            Return True
        Catch ex As Exception
            If blnTransStarted = True Then rs.RollbackTrans = True : blnTransStarted = False
            prg.Close()


            MsgBox("Database Server is busy on another process Please Save again.." & "END FN" & ex.Message, MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Me.Enabled = True
            Me.Visible = True
            Me.Focus()
            frmExplorer.Cursor = Cursors.Default
            Application.DoEvents()
            Return False


        End Try
    End Function
End Class
