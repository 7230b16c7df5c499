' Saves the voucher shown on the transaction form (master row, grid lines, stock, cash desk,
' points and gift vouchers) through one sqlControl held in the form field rs. When
' mblnNoStartTrans is False, every write goes into a single database transaction that is committed
' once the master and line writes report affected rows. Control runs in a fixed order: pick the
' InvID, check registration, clear old ledger rows in edit mode, set the stock flags, run the
' points, gift voucher and cash desk dialogs, then write the master row and each grid row that
' carries an item. After the commit it inserts offers, posts accounts, checks integrity, marks
' converted source vouchers, redeems the gift voucher and prints. It returns True at the end or
' after a held, cancelled or BlockMessages save, and returns False on every early exit. Exceptions
' reach the outer Catch, which rolls back when a transaction is open.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DCSCustomControls

Partial Public Class frmtransaction

    Inherits System.Windows.Forms.Form


    'Transaction WriteorUpdate
    Private Async Function SaveToDatabase(Optional BlockMessages As Boolean = False) As Task(Of Boolean)
        ' The progress window is created before the Try so that both the normal exit and the Catch
        ' can close it. It is only shown just before the line loop.
        Dim frm As frmProgress
        frm = New frmProgress
        Try
            ' ItemsSaved adds up the affected-row counts from the master write and from each line
            ' write. If it is still 0 after the master write, the save is treated as failed.
            ' RecordSaved holds the most recent count only.
            Dim ItemsSaved As Long = 0
            Dim RecordSaved As Long = 0
            Dim objClsPointExchange As clsCustomerPointSettlement
            Dim rsResult As DialogResult
            Dim result As DialogResult
            ' All writes in this method use this one sqlControl, so they share the transaction
            ' begun here. When mblnNoStartTrans is True no transaction is started, and the commit
            ' step further down is skipped.
            rs = New sqlControl
            If mblnNoStartTrans = False Then
                rs.BeginTrans = True
            End If
            ' VchID is the internal InvID key used in every WHERE clause. InvoiceNo is the number
            ' typed or shown in txtVchNo.
            Dim VchID As Long
            Dim InvoiceNo As Long
            ' Edit mode reuses the InvID kept in txtVchNo.Tag. Val of an empty tag gives 0, and
            ' that falls back to a fresh ID from GetMaxID.
            If mytrans.BlnEditMode = True Then
                VchID = Val(txtVchNo.Tag)
                InvoiceNo = Val(Me.txtVchNo.Text)
                If VchID = 0 Then
                    VchID = GetMaxID(StrMastertableName, "InvID", "")
                End If
            Else
                ' For a new voucher, the next InvID goes into the tag before fillVchNo runs, and
                ' InvoiceNo is then read back from txtVchNo.
                VchID = GetMaxID(StrMastertableName, "InvID", "")
                txtVchNo.Tag = VchID
                fillVchNo()
                InvoiceNo = Val(Me.txtVchNo.Text)
            End If
            ' Later statements read the key through Val(txtVchNo.Tag), so the tag must equal VchID
            ' from this point on.
            txtVchNo.Tag = VchID
            ' This is a last guard against a zero key. The save switches to insert mode with a
            ' fresh InvID and logs the event, so every later edit-mode branch (deletes, updates,
            ' integrity) is skipped for this save.
            If VchID = 0 Then
                VchID = GetMaxID(StrMastertableName, "InvID", "")
                txtVchNo.Tag = VchID
                fillVchNo()
                InvoiceNo = Val(Me.txtVchNo.Text)
                mytrans.BlnEditMode = False
                rs.writeErrorLogText("Error Came Zero InvID", "Error Came Zero InvID")
            End If
            ' Registration Checking

            If DCSApp.BlnRegistered = False Then
                ' On an unregistered copy, the InvID number is the limit. For example, 151 rolls
                ' back and returns False, 120 shows a five-second balloon warning and continues,
                ' and 100 or less continues silently.
                If VchID > 150 Then
                    MsgBox("Trial Period Expired. Kindly Register your application.", vbCritical)
                    If rs.BeginTrans = True Then
                        rs.RollbackTrans = True
                    End If
                    Return False
                Else
                    If VchID > 100 Then
                        NotifyIcon("Registration Warning", "Your trial period is about to expire. Please purchase your CD key and register. Call 5550101010", 5000)
                    End If
                End If
            End If

            ' Delete the Existing line information in Edit mode
            If mytrans.BlnEditMode = True Then
                ' The voucher's existing tblvoucher rows for this voucher type are deleted before
                ' anything is rewritten. When a transaction is open, a later rollback restores
                ' them.
                rs.Execute("Delete from tblvoucher where refid=" & VchID & " and vchtypeID=" & mytrans.MVchTypeID)
                InsertDeleteExtraCosts(True, VchID)
            End If


            ' MstrStockInsert is stored in the master as BlnStockInsert, and blnQtyIN is written
            ' to every line. Because blnQtyIN is an Integer, True is stored as -1 and False as 0.
            ' So purchases, sales returns and opening stock write 1, quotations write -1, and
            ' sales write 0.
            Dim MstrStockInsert As Integer = 1
            Dim blnQtyIN As Integer
            Select Case mytrans.MParentVchTypeID
                Case VchTypes.VchSales, VchTypes.VchPurRET, VchTypes.VchStkJournal, VchTypes.VchDeliveryNote

                    blnQtyIN = False
                    MstrStockInsert = 1


                Case VchTypes.VchPur, VchTypes.VchSalesRET, VchTypes.VChOpeningStock, VchTypes.VsalesNBBatch

                    blnQtyIN = 1
                    MstrStockInsert = 1


                Case VchTypes.VchQuotation

                    blnQtyIN = True
                    MstrStockInsert = 1


                ' Voucher types not listed above neither flag stock insertion nor mark lines as
                ' incoming.
                Case Else

                    blnQtyIN = False
                    MstrStockInsert = 0

            End Select


            ' For a tracked stock journal, the reference number becomes prefix plus number. For
            ' example, prefix "SJ" and number "25" give "SJ25".
            If mytrans.BlnEnableTracking = True And mytrans.MParentVchTypeID = VchTypes.VchStkJournal Then
                txtRefNo.Text = txtvchnoPrefix.Text & txtVchNo.Text
            End If

            ' The party ledger ID comes from txtpartyName.Tag. An empty tag gives 0.
            Dim vLedgerid As Integer = Val(txtpartyName.Tag)
            Dim blnHold As Integer = 0
            Dim blncancelled As Integer = 0

            ' Held and cancelled vouchers still save their master and lines, but stock insertion
            ' is turned off. They also skip the points, gift voucher, cash desk, accounts posting
            ' and integrity steps below.
            If Me.Hold = "Hold" Then
                blnHold = 1
                MstrStockInsert = 0
            End If
            If Me.Hold = "Cancel" Then
                blncancelled = 1
                MstrStockInsert = 0
            End If
            ' These fields are declared as String but hold numeric IDs. Val converts them when
            ' they are built into the SQL.
            Dim ConvertedVchNo As String = ""
            Dim ConvertedVchTypeID As String = 0
            Dim ConvertedParentVchTypeID As String = 0
            mConvertionTYpe = ""
            ' Conversion applies only when the selected-ID label holds more than commas and a
            ' voucher type is chosen, so a label of just "," is ignored. mConvertionTYpe chooses
            ' how the source vouchers are marked after the integrity check. A notes conversion
            ' also turns stock insertion off.
            If Me.lblSelectedVChIDS.Text.Replace(",", "") <> "" And Me.cmbVchtype.SelectedIndex >= 0 Then
                ConvertedVchNo = Me.lblSelectedVChIDS.Text
                If btnNotesProcessing.Checked = True Then
                    ConvertedParentVchTypeID = Me.cmbVchtype.ItemDataString(Me.cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "NOTES"
                    MstrStockInsert = 0
                ElseIf btnQuotation.Checked = True Then
                    ConvertedParentVchTypeID = Me.cmbVchtype.ItemDataString(Me.cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "QUOTATION"
                ElseIf btnOrder.Checked = True Then
                    ConvertedParentVchTypeID = Me.cmbVchtype.ItemDataString(Me.cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "ORDER"
                End If
                ' ItemData supplies the numeric voucher type ID, while ItemDataString above
                ' supplies the parent type.
                ConvertedVchTypeID = Me.cmbVchtype.ItemData(Me.cmbVchtype.SelectedIndex)
            End If
            ' When this is set, sqlControl errors are shown to the user as they occur, in addition
            ' to being read through rs.Exception below.
            rs.ShowExceptionAutomatically = True

            'to save customerpoints
            objClsPointExchange = New clsCustomerPointSettlement
            ' Update the Customer points
            If Val(txtpartyName.Tag) > 101 And txtGiftVoucherNo.Text.Trim = "" Then

                ' Only For Sales
                If DCSApp.blnCustomerOffers And mytrans.BLNAPPLYOFFER = True Then
                    ' Points are settled only for a sales voucher that is neither held nor
                    ' cancelled, and only inside the outer check on the party ledger ID and an
                    ' empty gift voucher number.
                    If mytrans.MParentVchTypeID = VchTypes.VchSales And blncancelled = 0 And blnHold = 0 Then
                        ' The amount passed to the settlement is the bill before cash discount.
                        ' For example, a balance of 950 with a cash discount of 50 passes 1000.
                        If lblCustomerPoints.Tag.ToString = "SETTLENOW" Then
                            'save customer points
                            objClsPointExchange = New clsCustomerPointSettlement(Val(vLedgerid), VchID, mytrans.MVchTypeID, Val(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex)),
                                                                                                      CType(dtpVchDate.Text, Date),
                                                                                                      Val(lblBalance.Text) + Val(txtCashDiscount.Text))
                            ' These values are read from the form's cash discount tag and the
                            ' current offer, and they go into the settlement before the dialog
                            ' shows it.
                            objClsPointExchange.CashDiscount = Val(txtCashDiscount.Tag)
                            objClsPointExchange.MaxRedeemablePoints = MyOfferDetails.MaxRedeemablePoints
                            objClsPointExchange.RedeemedPoints = MyOfferDetails.RedeemedPoints

                            ' The dialog edits objClsPointExchange in place. On OK with
                            ' redemption, the new cash discount is copied back into the form, the
                            ' totals are recalculated, and the form is validated again. A failed
                            ' validation rolls back and returns False.
                            frmcustomerpointsSettling.Loadwindow(objClsPointExchange)
                            rsResult = frmcustomerpointsSettling.ShowDialog(Me)
                            If rsResult = DialogResult.OK Then
                                If objClsPointExchange.BlnRedeemPoints = True Then
                                    Me.txtCashDiscount.Text = objClsPointExchange.CashDiscount
                                    ' DoEvents lets the recalculated totals reach the controls
                                    ' before ValidateForSave reads them.
                                    CALCTOTAL(True)
                                    Application.DoEvents()

                                    If Me.ValidateForSave(True) = False Then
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
                'End of the customer points Saving Customer Points

                ' Saving Gift voucher information 
                If mytrans.BLNAPPLYGIFTVOUCHER = True Then
                    ' This replaces the points object. The CustomerpointsSettled value written
                    ' into the master comes from whichever object was assigned last, or from the
                    ' default object created above when neither dialog ran.
                    If mytrans.MParentVchTypeID = VchTypes.VchSales And blncancelled = 0 And blnHold = 0 Then
                        If checkgiftVoucherapplicable() Then
                            objClsPointExchange = New clsCustomerPointSettlement(Val(VchID), dtpVchDate.Value, MyOfferDetails.GiftVchAmt, MyOfferDetails.OfferStartDate, MyOfferDetails.OfferEndDate,
                                                                                   MyOfferDetails.OfferGiftID, MyOfferDetails.GiftDescription, MyOfferDetails.OfferID, mytrans.MVchTypeID,
                                                                                   Val(txtpartyName.Tag), MyOfferDetails.OfferStartDaysFromInvdate, MyOfferDetails.OfferEndDaysFromInvdate, txtMobileNo.Text, Val(lblBalance.Text), MyOfferDetails.GiftWhenBillAmtGreater, MyOfferDetails.GiftVoucherName)

                            frmcustomerpointsSettling.LoadwindowforGiftVoucher(objClsPointExchange)
                            result = frmcustomerpointsSettling.ShowDialog(Me)
                            If result = DialogResult.OK Then
                                ' SaveGiftVoucher receives rs, so the gift voucher row is written
                                ' inside the same transaction as the voucher. Failure rolls back
                                ' and returns False.
                                If objClsPointExchange.SaveGiftVoucher(rs) = False Then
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

            ' open the Cash Desk for Payment 
            If mytrans.MParentVchTypeID = VchTypes.VchSales And blncancelled = 0 And blnHold = 0 And BlockMessages = False Then
                ' The cash desk runs only for sales that are not held or cancelled, and only when
                ' BlockMessages is False. Batch saves therefore skip the dialog.
                frm.lblStatus.Text = "Cash Desk Opened. Waiting for user input. "

                'CASH Mode Saving of Customer Tender
                If (mytrans.BLNCASHDESK = True Or cmbMOP.Text.ToUpper = "MIXED") And mytrans.BLNImportOnly = False Then
                    'open frmCash Desk for Collection
                    If cmbMOP.Text.ToUpper = "CASH" Or cmbMOP.Text.ToUpper = "MIXED" Then
                        Dim objcashDesk As clsCashDesk
                        objcashDesk = New clsCashDesk(mytrans.MVchTypeID, mytrans.BlnEditMode, VchID, cmbMOP.Text, Me.txtpartyName.Text.ToString(), Val(txtpartyName.Tag), "KeyBoard", Val(lblBalance.Text), txtMobileNo.Text, mytrans.MParentVchTypeID)
                        frmcashDesk.Loadwindow(objcashDesk)
                        ' Abort cancels the whole save. Any other dialog result continues and
                        ' stores the tender using SQL built by clsCashDesk.
                        result = frmcashDesk.ShowDialog(Me)
                        If result = DialogResult.Abort Then
                            If rs.BeginTrans = True Then
                                rs.RollbackTrans = True
                            End If
                            Return False
                        Else
                            Dim MaxID As Long = 0
                            ' In edit mode the prepared update runs first. If it touched no row,
                            ' the check below jumps back to InsertLabel, so an edited bill without
                            ' a cash desk row still gets one.
                            If mytrans.BlnEditMode = True Then
                                rs.Execute(objcashDesk.strUpdateSql)
                            Else
InsertLabel:
                                ' The insert SQL has the placeholder <CASHDESKMAXID>, which is
                                ' replaced with the next ID from tblcashDeskDetails before it
                                ' runs.
                                MaxID = GetMaxID("tblcashDeskDetails", "id")
                                rs.Execute(Replace(objcashDesk.strInsertSql, "<CASHDESKMAXID>", MaxID))
                                ' Zero affected rows means the insert failed. With a transaction
                                ' open, the save rolls back and returns False. Without one, it
                                ' throws so that the outer Catch reports the error.
                                If rs.RecordCount <= 0 Then
                                    MsgBox("Unable to update to  Database tables" & rs.Exception)
                                    If rs.BeginTrans = True Then
                                        rs.RollbackTrans = True
                                        Return False
                                    End If
                                    Throw New Exception("Unable to update to  Database tables")
                                End If
                            End If

                            ' check whether the Record Exists
                            If mytrans.BlnEditMode = True Then

                                If rs.RecordCount = 0 Then
                                    GoTo InsertLabel
                                End If
                            End If

                            ' This repeats the affected-row check for the update path. After an
                            ' insert that reached this point, it passes again.
                            If rs.RecordCount <= 0 Then
                                MsgBox("Unable to update to  Database tables" & rs.Exception)
                                If rs.BeginTrans = True Then
                                    rs.RollbackTrans = True
                                    Return False
                                End If
                                Throw New Exception("Unable to update to  Database tables")
                            End If

                        End If
                    Else
                        ' Cash desk enabled with a non-cash payment jumps into the Else branch so
                        ' that any tender stored for this voucher is zeroed.
                        GoTo UpdateCashDeskLabel
                    End If
                Else
UpdateCashDeskLabel:
                    ' Import-only vouchers leave the cash desk table untouched.
                    If mytrans.BLNImportOnly = False Then
                        frm.lblStatus.Text = "Updating CashDesk"
                        rs.Execute("Update tblcashDeskDetails set CreditAmount=0,CreditLID=0 ,CreditNotes= ''," &
                                   "CardAmount=0,CardLID=0,CardNotes='',CardCommision=0,WalletsAmount=0,WalletsLID=0,WalletsNotes='0',WalletsCommision=0," &
                                   "CouponsAmount=0,CouponsLID=0,CouponsNotes='',ChequeAmount=0,ChequeLID=0 ,ChequeNotes='',ChequeDate= '',BankTransferAmount=0," &
                                   "BankTransferLID=0,BankTransfernotes='',BanktransferCommision=0,Billamount=0,Cash=0,BalanceAmount=0  where VchTypeID=" & mytrans.MVchTypeID & " and INVID=" & Val(VchID))
                        ' A bill paid other than by cash has no cash desk row to clear: only a failed update stops the save.
                        If rs.Exception <> "" And (mytrans.BLNCASHDESK = True Or cmbMOP.Text.ToUpper = "MIXED") And cmbMOP.Text.ToUpper <> "CREDIT" Then

                            MsgBox("Unable to update to  Database tables" & rs.Exception)
                            If rs.BeginTrans = True Then
                                rs.RollbackTrans = True
                                Return False
                            End If
                            Throw New Exception("Unable to update to  Database tables")

                        End If
                    End If
                End If

            End If

            ' A new voucher inserts its master row. The @ parameters are added just before the
            ' Execute that uses them. Other text is concatenated with single quotes doubled, dates
            ' use dd/MMM/yyyy, and totals come from the summary grid dgv by column index.
            If mytrans.BlnEditMode = False Then
                Try

                    ' Spaces are removed from the delivery note and order detail lists before they
                    ' are stored.
                    rs.AddParam("@Prefix", Trim(txtvchnoPrefix.Text)) : rs.AddParam("@BillType", cmbBillType.Text) : rs.AddParam("@GiftVoucherNo", txtGiftVoucherNo.Text) : rs.AddParam("@DeliveryNoteDetails", txtDeliveryNoteDetails.Text.Replace(" ", "")) : rs.AddParam("@OrderDetails", txtOrderDetails.Text.Replace(" ", ""))
                    rs.Execute("insert into " & StrMastertableName & "(InvId,LedgerId,Prefix,AutoNum, Party,PartyAddress,PARTYGSTIN,StateID,BillType,PriceListID,CCID,AGENTID,InvNo,InvDate,BillTime,MOP,taxmodeID,SalesManID,GrossAmt,ItemDiscountTotal,TaxAmt,Taxable,NonTaxable,CGSTTotal,SGSTTotal,IGSTTotal,NetAmount,OtherExpense,UserNarration,DiscPer,Discount,CashDiscount,RoundOFF,vchtypeID,sortNUmber,blnHold,EffectiveDate,RefNo,BillAmt,cancelled,userID,GStType,PartyCode,MobileNo,email,DestCCID,AgentCommMode,AgentCommAmount,AgentLID,BlnStockInsert,DeliveryNoteDetails,OrderDetails,ConvertedVchNo, ConvertedVchTypeID,ConvertedParentVchTypeID,CustomerpointsSettled,SystemName,LastUpdateDate,LastUpdateTime,DeliveryDetails, DespatchDetails, TermsOfDelivery,FloodCessTot,CounterID,ExtraCharges,GiftVoucherNo,GiftVoucherAmount,CessAmountTot,QtyCompCessAmount)  values(" & VchID & "," & vLedgerid & ",@Prefix," & Val(txtVchNo.Text.ToString()) & ",'" & Replace(txtpartyName.Text.ToString(), "'", "''") & "','" & Replace(txtpartyAddress.Text.ToString(), "'", "''") & "','" & Replace(txtGSTNo.Text.ToString(), "'", "''") & "'," & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & " ,@BillType," & cmbPriceList.ItemData(cmbPriceList.SelectedIndex) & " ," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & cmbagent.ItemData(cmbagent.SelectedIndex) & " ,'" & Replace(txtvchnoPrefix.Text.ToString() & txtVchNo.Text.ToString(), "'", "''") & "' ,'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "' ,'" & cmbMOP.Text & "','" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & "," & Val(dgv.GetValue(4).ToString()) & "," & Val(dgv.GetValue(9).ToString()) & "," & Val(dgv.GetValue(12).ToString()) & "," & Val(dgv.GetValue(10).ToString()) & "," & Val(dgv.GetValue(11).ToString()) & "," & Val(dgv.GetValue(13).ToString()) & "," & Val(dgv.GetValue(14).ToString()) & "," & Val(dgv.GetValue(15).ToString()) & "," & Val(dgv.GetValue(cIGST).ToString()) & "," & Val(txtOtherExpense.Text) & ",'" & Replace(txtNarration.Text.ToString(), "'", "''") & "'," & Val(txtDiscper.Text) & "," & Val(txtDiscAmount.Text.ToString()) & "," & Val(txtCashDiscount.Text.ToString()) & "," & Val(txtRoundOff.Text.ToString()) & "," & Val(mytrans.MVchTypeID) & "," & Val(txtVchNo.Text) & "," & blnHold & ",'" & Format(Me.DtpEffectiveDate.Value, "dd/MMM/yyyy") & "','" & Replace(txtRefNo.Text.ToString(), "'", "''") & "'," & Val(lblBalance.Text) & "," & blncancelled & "," & DCSApp.strUserID & ",'" & dgv.GetValue(cSGST).ToString() & "','" & txtpartySearch.Text.Replace("'", "''") & "','" & txtMobileNo.Text.Replace("'", "''") & "','" & txtEmail.Text.Replace("'", "''") & "'," & cboDestCostCentre.ItemData(cboDestCostCentre.SelectedIndex) & ",'" & dgv.GetValue(cItemID).ToString() & "'," & Val(dgv.GetValue(2).ToString()) & "," & Val(cmbagent.Tag) & "," & MstrStockInsert & ",@DeliveryNoteDetails,@OrderDetails,'" & ConvertedVchNo & "'," & Val(ConvertedVchTypeID) & "," & Val(ConvertedParentVchTypeID) & "," & Val(objClsPointExchange.PointsToSettle) & ",'" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "','" & txtDeliveryDetail.Text.Replace("'", "''") & "','" & txtDespatchDetail.Text.Replace("'", "''") & "','" & txtTermsofDelivery.Text.Replace("'", "''") & "'," & Val(dgv.GetValue(ctax).ToString()) & "," & DCSApp.CounterID & "," & Val(Me.btnLandingCost.Text.ToString()) & ",@GiftVoucherNo," & Val(txtGvDiscount.Text) & "," & Val(dgv.GetValue(17).ToString()) & "," & Val(dgv.GetValue(18).ToString()) & ")")
                    ' An exception from the insert is only shown in a message box. ItemsSaved then
                    ' stays 0, and the check after the If block aborts the save.
                    RecordSaved = rs.RecordCount
                    'Now Perform lineheader updation
                    ItemsSaved = ItemsSaved + RecordSaved
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else

                Try
                    ' Edit mode first removes the voucher's credit card ledger rows, then updates
                    ' the master row matched by InvID.
                    rs.Execute("Delete from tblCCardLedger where INVID=" & Val(txtVchNo.Tag.ToString()) & " and vchtypeID=" & mytrans.MVchTypeID)

                    rs.AddParam("@Prefix", Trim(txtvchnoPrefix.Text)) : rs.AddParam("@BillType", cmbBillType.Text) : rs.AddParam("@GiftVoucherNo", txtGiftVoucherNo.Text) : rs.AddParam("@DeliveryNoteDetails", txtDeliveryNoteDetails.Text.Replace(" ", "")) : rs.AddParam("@OrderDetails", txtOrderDetails.Text.Replace(" ", ""))
                    rs.Execute("update " & StrMastertableName & " set AutoNum=" & Val(txtVchNo.Text) & ",MobileNo='" & txtMobileNo.Text.Replace("'", "''") & "',email='" & txtEmail.Text.Replace("'", "''") & "', PartyCode='" & txtpartySearch.Text.Replace("'", "''") & "', Prefix=@Prefix,sortNUmber=" & Val(txtVchNo.Text) & ",LedgerId= " & vLedgerid & ", Party='" & Replace(txtpartyName.Text.ToString(), "'", "''") & "',PartyAddress='" & Replace(txtpartyAddress.Text.ToString(), "'", "''") & "', PARTYGSTIN ='" & Replace(txtGSTNo.Text.ToString(), "'", "''") & "',StateID=" & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & ",BillType=@BillType,PriceListID=" & cmbPriceList.ItemData(cmbPriceList.SelectedIndex) & ",CCID=" & Me.cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",AGENTID=" & Me.cmbagent.ItemData(cmbagent.SelectedIndex) & ",InvNo='" & txtvchnoPrefix.Text.ToString().Replace("'", "''") & txtVchNo.Text.ToString() & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',BillTime='" & Format(dtpVchTime.Value, "HH:mm:ss") & "',MOP='" & cmbMOP.Text & "',taxmodeID='" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "',SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",GrossAmt=" & Val(dgv.GetValue(4).ToString()) & ",ItemDiscountTotal=" & Val(dgv.GetValue(9).ToString()) & ",TaxAmt=" & Val(dgv.GetValue(12).ToString()) & ",Taxable=" & Val(dgv.GetValue(10).ToString()) & ",NonTaxable=" & Val(dgv.GetValue(11).ToString()) & ",CGSTTotal=" & Val(dgv.GetValue(13).ToString()) & ",SGSTTotal=" & Val(dgv.GetValue(14).ToString()) & ",IGSTTotal=" & Val(dgv.GetValue(15).ToString()) & ",NetAmount=" & Val(dgv.GetValue(cIGST).ToString()) & ",OtherExpense=" & Val(txtOtherExpense.Text) & ",UserNarration='" & Replace(txtNarration.Text.ToString(), "'", "''") & "',DiscPer=" & Val(txtDiscper.Text) & ",Discount=" & Val(txtDiscAmount.Text.ToString()) & ",CashDiscount=" & Val(txtCashDiscount.Text.ToString()) & ",RoundOFF=" & Val(txtRoundOff.Text.ToString()) & ",vchtypeID=" & Val(mytrans.MVchTypeID) & ",blnHold=" & blnHold & ",RefNo='" & Replace(txtRefNo.Text.ToString(), "'", "''") & "',EffectiveDate='" & Format(Me.DtpEffectiveDate.Value, "dd/MMM/yyyy") & "'  ,GiftVoucherNo=@GiftVoucherNo,GiftVoucherAmount=" & Val(txtGvDiscount.Text) & ",BillAmt=" & Val(lblBalance.Text) & ",cancelled=" & blncancelled & ",userID=" & DCSApp.strUserID & ",GStType='" & dgv.GetValue(cSGST).ToString() & "',DestCCID=" & cboDestCostCentre.ItemData(cboDestCostCentre.SelectedIndex) & ",AgentCommMode='" & dgv.GetValue(cItemID).ToString() & "',AgentCommAmount=" & Val(dgv.GetValue(2).ToString()) & ",AgentLID=" & Val(cmbagent.Tag) & ",blnstockinsert=" & MstrStockInsert & ",DeliveryNoteDetails=@DeliveryNoteDetails,OrderDetails=@OrderDetails,ConvertedVchNo='" & ConvertedVchNo & "', ConvertedVchTypeID=" & Val(ConvertedVchTypeID) & ",ConvertedParentVchTypeID=" & Val(ConvertedParentVchTypeID) & ",CustomerpointsSettled=" & Val(objClsPointExchange.PointsToSettle) & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "',DeliveryDetails='" & txtDeliveryDetail.Text.Replace("'", "''") & "',DespatchDetails='" & txtDespatchDetail.Text.Replace("'", "''") & "',TermsOfDelivery='" & txtTermsofDelivery.Text.Replace("'", "''") & "',FloodCessTot=" & Val(dgv.GetValue(ctax).ToString()) & ",ExtraCharges=" & Val(Me.btnLandingCost.Text) & ",CessAmountTot=" & Val(dgv.GetValue(17).ToString()) & ",QtyCompCessAmount=" & Val(dgv.GetValue(18).ToString()) & "  where InvID=" & Val(txtVchNo.Tag.ToString()))
                    RecordSaved = rs.RecordCount
                    'Now Perform lineheader updation
                    ItemsSaved = ItemsSaved + RecordSaved
                    ' Every existing line is marked blndelete = 0. Each line saved in the loop
                    ' sets it back to 1, so rows still at 0 are those no longer in the grid.
                    ' sp_DeleteTranItems is then run for this voucher after the loop.
                    rs.Execute("Update " & StrDetailTableName & " Set blndelete = 0 where InvID=" & Val(txtVchNo.Tag.ToString()))

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

            ' No master row written means nothing further is attempted. The form is re-enabled and
            ' shown again so that the user can retry.
            If ItemsSaved = 0 Then
                If rs.BeginTrans = True Then
                    rs.RollbackTrans = True
                End If
                NotifyIcon("Microsoft SQL Server", "Server Busy. Waiting for availability", 5000)
                Me.Enabled = True
                Me.Visible = True
                Me.Focus()
                frmExplorer.Cursor = Cursors.Default
                Return False
            End If

            rs.ShowExceptionAutomatically = True

            ' The progress maximum is the row count plus 10. The bar value set in the loop goes up
            ' to the last row index.
            frm.Show()
            frm.lblStatus.Text = "Starting to save items "

            Dim prgBarvalue As Integer = 0

            frm.prg.Maximum = DGVItem.RowCount + 10
            ' The loop covers every grid row, but rows whose item tag gives 0 (for example, a
            ' blank entry row) jump to EndofInsertLineHeader without writing anything.
            For prgBarvalue = 0 To DGVItem.RowCount - 1


                ' Missing tags and values are replaced with empty or zero so that the ToString
                ' calls in the SQL below do not fail on Nothing.
                If DGVItem(CItemName, prgBarvalue).Tag Is Nothing Then
                    DGVItem(CItemName, prgBarvalue).Tag = ""
                End If
                If DGVItem(CUnit, prgBarvalue).Value Is Nothing Then
                    DGVItem(CUnit, prgBarvalue).Value = ""
                End If
                If DGVItem(CUnit, prgBarvalue).Tag Is Nothing Then
                    DGVItem(CUnit, prgBarvalue).Tag = ""
                End If
                If DGVItem(cPrate, prgBarvalue).Value Is Nothing Then
                    DGVItem(cPrate, prgBarvalue).Value = 0
                End If


                'insert or update itemstock
                If Val(DGVItem(CItemName, prgBarvalue).Tag) = 0 Then
                    GoTo EndofInsertLineHeader
                End If
                ' An expiry cell that is not a valid date gets a fixed default date, so the
                ' Format(CType(..., Date)) in the line SQL can convert it.
                If IsDate(DGVItem(CExpiry, prgBarvalue).Value.ToString()) = False Then
                    DGVItem(CExpiry, prgBarvalue).Value = "1-jan-2025"
                End If
                Dim strBatchCode As String = DGVItem(cBarCode, prgBarvalue).Value.ToString()

                Dim strbrate As String
                Dim DecBaseCrate As Double
                ' For sales and sales returns, the base cost is the latest weighted average cost
                ' on or before the voucher date for this batch, item and cost centre. If there is
                ' none, the grid's CRate is used. Other voucher types pass an SQL expression so
                ' the server computes it. For example, stock ID 12 and CRate 45.5 give
                ' dbo.getbaseCrate(12,45.5).
                Select Case mytrans.MParentVchTypeID
                    Case VchTypes.VchSales, VchTypes.VchSalesRET
                        Dim rsWaCrate As sqlControl
                        Dim strWaSql As String
                        strWaSql = "select WACrate from tblStockAvgPerday where vchdate < = '" & Format(Me.dtpVchDate.Value, "dd/MMM/yyyy") & "' and batchunique in (select m.batchunique from tblitemstock M where m.Unitid = 0 and m.batchunique ='" & strBatchCode.Replace("'", "''") & "' or m.Unit2Batchunique ='" & strBatchCode.Replace("'", "''") & "' or m.Unit3BatchUnique = '" & strBatchCode.Replace("'", "''") & "' )  and Itemid = " & Val(DGVItem(cItemID, prgBarvalue).Value.ToString()).ToString & " and CCID = @CCID order by vchdate desc"
                        rsWaCrate = New sqlControl
                        rsWaCrate.AddParam("@CCID", cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                        rsWaCrate.Open(strWaSql)
                        If Not rsWaCrate.eof() Then
                            DecBaseCrate = rsWaCrate("WACrate")
                        Else
                            DecBaseCrate = Val(DGVItem(cCrate, prgBarvalue).Value.ToString)
                        End If
                        strbrate = DecBaseCrate.ToString()
                    Case Else
                        DecBaseCrate = Val(DGVItem(cCrate, prgBarvalue).Value.ToString)
                        strbrate = "dbo.getbaseCrate(" & Val(DGVItem(CItemCode, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cCrate, prgBarvalue).Value.ToString()) & ")"
                End Select

                ' BatchCode is stored from this conversion of the barcode, while BatchUnique still
                ' receives the raw barcode value.
                strBatchCode = GetbatchCodefrombatchMRP(DGVItem(cBarCode, prgBarvalue).Value.ToString())
                If DGVItem(cStrOfferDetails, prgBarvalue).Value Is Nothing Then
                    DGVItem(cStrOfferDetails, prgBarvalue).Value = ""
                End If


                ' A line is inserted when the voucher is new or when the row has no detail ID in
                ' the cItemID tag (a line added while editing). Otherwise the existing detail row
                ' is updated by its ID. New lines start with BalQty equal to Qty and blndelete set
                ' to 1.
                If mytrans.BlnEditMode = False Or Val(DGVItem(cItemID, prgBarvalue).Tag.ToString) = 0 Then
                    rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,Free,Rate,MRP,IrateDiscPer,IRateDiscount,ItemDiscountPer,ItemDiscount,Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate,CRate,BatchUnique,blnQtyIN,Unit,ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer,IQtyCompCessAmt,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,StockMRP,BaseCRate,InonTaxableAmount,IAgentCommPercent,StrOfferDetails,BlnOfferItem,blndelete,BalQty,GrossAmount,IFloodCessPer,iFloodCessAmt) Values (" & VchID & "," & Val(DGVItem(CSlNo, prgBarvalue).Value.ToString()) & ",'" & strBatchCode & "','" & Format(CType(DGVItem(CExpiry, prgBarvalue).Value.ToString(), Date), "dd/MMM/yyyy") & "'," & Val(DGVItem(CUnit, prgBarvalue).Tag.ToString()) & ",'" & DGVItem(CSerialNo, prgBarvalue).Value.ToString() & "'," & Val(DGVItem(cQty, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cFree, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cRate, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cMRP, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cRateDiscPer, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cRateDiscPer, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cDiscPer, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cDiscAmount, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cBillDisc, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(ctaxable, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(ctaxPer, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(ctax, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cIGST, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cSGST, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cCGST, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cNetAmount, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cItemID, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cRateinclusive, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cPrate, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cCrate, prgBarvalue).Value.ToString()) & ",'" & DGVItem(cBarCode, prgBarvalue).Value.ToString() & "'," & blnQtyIN & ",'" & DGVItem(CUnit, prgBarvalue).Value.ToString() & "'," & Val(DGVItem(CItemCode, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cCCessPer, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cCCessPer, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cCCompCessQty, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cCCompCessQty, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cCGST, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cSGST, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cIGST, prgBarvalue).Tag.ToString()) & "," & Val(DGVItem(cStockMRP, prgBarvalue).Value.ToString()) & "," & strbrate & "," & Val(DGVItem(cNonTaxable, prgBarvalue).Value) & "," & Val(DGVItem(cAgentCommPer, prgBarvalue).Value) & ",'" & DGVItem(cStrOfferDetails, prgBarvalue).Value.ToString().Replace("'", "''") & "'," & Val(DGVItem(cBlnOfferItem, prgBarvalue).Value) & ",1," & Val(DGVItem(cQty, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cGrossAmt, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cFloodCessPer, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(cFloodCessAmt, prgBarvalue).Value.ToString()) & ")")

                    ' Sp_InsertItemStock receives the item ID, serial number, voucher ID and
                    ' parent voucher type for the line just written.
                    rs.Execute("exec Sp_InsertItemStock " & Val(DGVItem(cItemID, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(CSlNo, prgBarvalue).Value.ToString()) & ", " & Val(VchID) & "," & CType(mytrans.MParentVchTypeID, Integer))

                Else
                    rs.Execute("Update " & StrDetailTableName & " SET SlNo =" & Val(DGVItem(CSlNo, prgBarvalue).Value.ToString()) & " ,BatchCode ='" & strBatchCode & "' ,Expiry='" & Format(CType(DGVItem(CExpiry, prgBarvalue).Value.ToString(), Date), "dd/MMM/yyyy") & "',SerialNos = '" & DGVItem(CSerialNo, prgBarvalue).Value.ToString() & "',Qty=" & Val(DGVItem(cQty, prgBarvalue).Value.ToString()) & ",Free=" & Val(DGVItem(cFree, prgBarvalue).Value.ToString()) & ",Rate=" & Val(DGVItem(cRate, prgBarvalue).Value.ToString()) & ",MRP=" & Val(DGVItem(cMRP, prgBarvalue).Value.ToString()) & ",UnitId =" & Val(DGVItem(CUnit, prgBarvalue).Tag.ToString()) & ",IrateDiscPer=" & Val(DGVItem(cRateDiscPer, prgBarvalue).Value.ToString()) & ",IrateDiscount=" & Val(DGVItem(cRateDiscPer, prgBarvalue).Tag.ToString()) & ",ItemDiscountPer = " & Val(DGVItem(cDiscPer, prgBarvalue).Value.ToString()) & ",ItemDiscount = " & Val(DGVItem(cDiscAmount, prgBarvalue).Value.ToString()) & ",Discount=" & Val(DGVItem(cBillDisc, prgBarvalue).Value.ToString()) & ",ITaxableAmount=" & Val(DGVItem(ctaxable, prgBarvalue).Value.ToString()) & ",TaxPer=" & Val(DGVItem(ctaxPer, prgBarvalue).Value.ToString()) & ",TaxAmount=" & Val(DGVItem(ctax, prgBarvalue).Value.ToString()) & ",IGSTTaxAmt=" & Val(DGVItem(cIGST, prgBarvalue).Value.ToString()) & ",SGSTTaxAmt=" & Val(DGVItem(cSGST, prgBarvalue).Value.ToString()) & ",CGSTTaxAmt=" & Val(DGVItem(cCGST, prgBarvalue).Value.ToString()) & ",INetAmount=" & Val(DGVItem(cNetAmount, prgBarvalue).Value.ToString()) & ",ItemId=" & Val(DGVItem(cItemID, prgBarvalue).Value.ToString()) & ",RateInclusive=" & Val(DGVItem(cRateinclusive, prgBarvalue).Value.ToString()) & ",Prate=" & Val(DGVItem(cPrate, prgBarvalue).Value.ToString()) & ",CRate=" & Val(DGVItem(cCrate, prgBarvalue).Value.ToString()) & ",BatchUnique ='" & DGVItem(cBarCode, prgBarvalue).Value.ToString() & "',blnQtyIN = " & blnQtyIN & ",Unit='" & DGVItem(CUnit, prgBarvalue).Value.ToString() & "',ItemStockID=" & Val(DGVItem(CItemCode, prgBarvalue).Tag.ToString()) & ",IcessPercent = " & Val(DGVItem(cCCessPer, prgBarvalue).Value.ToString()) & ",IcessAmt=" & Val(DGVItem(cCCessPer, prgBarvalue).Tag.ToString()) & ",IQtyCompCessPer = " & Val(DGVItem(cCCompCessQty, prgBarvalue).Value.ToString()) & ",IQtyCompCessAmt=" & Val(DGVItem(cCCompCessQty, prgBarvalue).Tag.ToString()) & ",CGSTTaxPer=" & Val(DGVItem(cCGST, prgBarvalue).Tag.ToString()) & ",SGSTTaxPer=" & Val(DGVItem(cSGST, prgBarvalue).Tag.ToString()) & ",IGSTTaxPer=" & Val(DGVItem(cIGST, prgBarvalue).Tag.ToString()) & ",StockMRP =" & Val(DGVItem(cStockMRP, prgBarvalue).Value.ToString()) & ",BaseCRate=" & strbrate & ",InonTaxableAmount=" & Val(DGVItem(cNonTaxable, prgBarvalue).Value) & ",IAgentCommPercent=" & Val(DGVItem(cAgentCommPer, prgBarvalue).Value) & ",StrOfferDetails='" & DGVItem(cStrOfferDetails, prgBarvalue).Value.ToString().Replace("'", "''") & "',BlnOfferItem=" & Val(DGVItem(cBlnOfferItem, prgBarvalue).Value) & " , BlnDelete = 1,BalQty=" & Val(DGVItem(cQty, prgBarvalue).Value.ToString()) & ",grossamount=" & Val(DGVItem(cGrossAmt, prgBarvalue).Value.ToString()) & ",IFloodCessPer=" & Val(DGVItem(cFloodCessPer, prgBarvalue).Value.ToString()) & ",iFloodCessAmt=" & Val(Val(DGVItem(cFloodCessAmt, prgBarvalue).Value.ToString())) & " where ID = " & Val(DGVItem(cItemID, prgBarvalue).Tag.ToString()))

                    ' txtVchNo.Tag holds VchID at this point, so the update path passes the same
                    ' voucher ID as the insert path.
                    rs.Execute("exec Sp_InsertItemStock " & Val(DGVItem(cItemID, prgBarvalue).Value.ToString()) & "," & Val(DGVItem(CSlNo, prgBarvalue).Value.ToString()) & ", " & Val(txtVchNo.Tag) & "," & CType(mytrans.MParentVchTypeID, Integer))

                End If

                ' DoEvents after each row keeps the progress window repainting during a long save.
                frm.lblStatus.Text = "Saving " & DGVItem(CItemName, prgBarvalue).Value.ToString()
                frm.prg.Value = prgBarvalue
                frm.changeprgValue(prgBarvalue)
                Application.DoEvents()
                ' RecordCount here comes from the stored procedure call, the last Execute. A zero
                ' throws to the outer Catch, which rolls back the whole save.
                If rs.RecordCount = 0 Then
                    MsgBox("Unable to update to  Database tables" & rs.Exception)
                    Throw New Exception("Unable to update to  Database tables")
                End If

                RecordSaved = rs.RecordCount

                ItemsSaved = ItemsSaved + RecordSaved
EndofInsertLineHeader: ' no insertion/updation required

            Next
            ' After the loop in edit mode, lines dropped from the grid are removed by
            ' sp_DeleteTranItems, and gift vouchers issued by this sale are set to UPDATED.
            If mytrans.BlnEditMode = True Then
                rs.Execute("exec sp_DeleteTranItems " & Val(txtVchNo.Tag.ToString()) & " , " & mytrans.MParentVchTypeID)
                rs.Execute("update tblGiftVoucher set STATUS='UPDATED' where SaleVchTypeID=" & mytrans.MVchTypeID & " and SaleRefID=" & Val(txtVchNo.Tag.ToString()))
            End If

            Dim blnSaved As Boolean
            ' The commit happens only when this method began the transaction. When it did not, the
            ' separate ItemsSaved check below still stops a save with no rows.
            If mblnNoStartTrans = False Then
                If ItemsSaved > 0 Then
                    rs.CommitTrans = True
                    blnSaved = True
                Else
                    rs.RollbackTrans = True
                    MsgBox("No data Saved", vbCritical, My.Settings.MainProductName)
                    Return False
                End If
            End If

            If ItemsSaved = 0 Then
                MsgBox("No data Saved", vbCritical, My.Settings.MainProductName)
                Return False
            End If


            frm.lblStatus.Text = "All Items Saved "

            Dim SaleFlag As String

            If mytrans.BlnEditMode = False Then
                If (blncancelled = 1 Or blnHold = 1) Then
                    SaleFlag = "Delete"
                Else
                    SaleFlag = "Insert"
                End If
            Else
                If (blncancelled = 1 Or blnHold = 1) Then
                    SaleFlag = "Delete"
                Else
                    SaleFlag = "Update"
                End If
            End If
            Dim parentVchType = mytrans.MParentVchTypeID

            ' For sales where customer points are not bill-wise, the offer is recorded after the
            ' commit.
            Select Case (parentVchType)
                Case VchTypes.VchSales
                    If MyOfferDetails.CustomerPointsBillWise = False Then
                        ' Save Offer
                        InsertOffer(Val(txtpartyName.Tag), Val(VchID), MParentVchTypeID, mytrans.BlnEditMode)
                    End If
                Case Else

            End Select

            ' Held and cancelled vouchers jump straight to closing the progress window and return
            ' True. No accounts posting, integrity check, conversion marking, gift voucher
            ' redemption or printing is done for them.
            If blncancelled = 0 And blnHold = 0 Then
                frm.lblStatus.Text = "Accounts posting Start"
                AccountsPosting()
                InsertDeleteExtraCosts(False, 0)
                frm.lblStatus.Text = "Accounts posting End"
            Else
                GoTo EndOfSaveToDatabase
            End If

            'Integrity Checking is Done   
            Dim IntegrityType As String = "Both"
            ' The integrity check scope follows the voucher type. Sales, purchases and their
            ' returns with stock turned off (for example, a sale converted from notes) check
            ' "Accounts". Stock vouchers check "Stock", account vouchers and type 90 check
            ' "Integrity", quotations check "NONE", and any unlisted type keeps "Both".
            Select Case (mytrans.MParentVchTypeID)
                Case VchTypes.VchSales, VchTypes.VchPur, VchTypes.VchSalesRET, VchTypes.VchPurRET
                    If MstrStockInsert = 0 Then
                        IntegrityType = "Accounts"
                    Else
                        IntegrityType = "Both"
                    End If

                Case VchTypes.VchStkJournal, VchTypes.VChOpeningStock, VchTypes.VsalesNBBatch, VchTypes.StockTransfer
                    IntegrityType = "Stock"
                Case VchTypes.VchJournal, VchTypes.VchPayment, VchTypes.VchReceipts, VchTypes.VchNotesProcessing, VchTypes.PurchaseOrder, 90
                    IntegrityType = "Integrity"
                Case VchTypes.VchQuotation
                    IntegrityType = "NONE"


            End Select
            frm.lblStatus.Text = "Integrity Checking"

            ' A return of 0 from CheckIntegrityofInvAmount means failure. The status is written to
            ' the master row. In edit mode, either answer to the prompt rolls back and returns
            ' False.
            If mytrans.BlnEditMode = True Then
                If CheckIntegrityofInvAmount(Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, IntegrityType) = 0 Then
                    NotifyIcon("Save", "Integrity Checking failed. trying to correct it", 5000)
                    rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='Integrity Checking failed' where INVID=" & Val(VchID))

                    If MsgBox("Hello an unexpected error Occurred in updating all related tables. Do you want to try once again.", vbCritical + vbYesNo) = vbNo Then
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
                ' In insert mode, answering No keeps the saved voucher with its failed status and
                ' carries on to conversion marking and printing.
                If CheckIntegrityofInvAmount(Val(VchID), mytrans.MVchTypeID, mytrans.MParentVchTypeID, IntegrityType) = 0 Then
                    NotifyIcon("Save", "Integrity Checking failed. trying to correct it", 5000)
                    rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='Integrity Checking failed' where INVID=" & Val(VchID))
                    If MsgBox("Hello an unexpected error Occurred in updating all related table. Do you want to try once again now", vbQuestion + vbYesNo) = vbYes Then
                        If rs.BeginTrans = True Then
                            rs.RollbackTrans = True
                        End If
                        ' The voucher is already committed: trying again saves over it instead of adding it once more.
                        mytrans.BlnEditMode = True
                        Return False
                    End If
                End If
            End If
            frm.lblStatus.Text = "Integrity Checking End"
            ' This flag is cleared only after the integrity check passes or is accepted.
            mytrans.BlnPreserveOriginalInvNo = False
            ' lblSelectedVChIDS holds comma-separated InvIDs that are placed directly into the IN
            ' list. Notes conversions mark the source stock journals, and quotation conversions
            ' mark the source tblSales rows, with the new voucher's number and ID.
            If mConvertionTYpe = "NOTES" Then
                If Len(lblSelectedVChIDS.Text) > 0 Then
                    rs.AddParam("@ConvertedVchNo", txtvchnoPrefix.Text & txtVchNo.Text)
                    rs.Execute(" update tblstockjournal set blnconverted=1,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo=@ConvertedVchNo,ConvertedVchID=" & Val(txtVchNo.Tag) & " where invid in(" & lblSelectedVChIDS.Text & ")")
                End If
            ElseIf mConvertionTYpe = "QUOTATION" Then
                If Len(lblSelectedVChIDS.Text) > 0 Then
                    rs.AddParam("@ConvertedVchNo", txtvchnoPrefix.Text & txtVchNo.Text)
                    rs.Execute(" update tblSales set blnconverted=1,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo=@ConvertedVchNo,ConvertedVchID=" & Val(txtVchNo.Tag) & " where invid in(" & lblSelectedVChIDS.Text & ")")
                End If

            ElseIf mConvertionTYpe = "ORDER" Then
                ' Order conversions hand the new voucher to three stored procedures, which cover
                ' sales orders, delivery notes and purchases.
                rs.Execute("exec Sp_SetOrderQty " & Val(txtVchNo.Tag.ToString()) & " , " & mytrans.MVchTypeID)
                rs.Execute("exec Sp_SetOrderQtyDeliveryNote " & Val(txtVchNo.Tag.ToString()) & " , " & mytrans.MVchTypeID)
                rs.Execute("exec Sp_setOrderQtyPurchase " & Val(txtVchNo.Tag.ToString()) & " , " & mytrans.MVchTypeID)
            End If

            ' An entered gift voucher number above 0 is marked REDEEMED against this sale's InvID.
            If Val(txtGiftVoucherNo.Text) > 0 Then

                rs.Execute("Update tblGiftVoucher Set STATUS='REDEEMED',RedeemSalesID=" & Val(txtVchNo.Tag.ToString()) & " where GiftVoucherNo=" & Val(txtGiftVoucherNo.Text) & "")


            End If

            ' Batch saves skip clearing the dirty flag and skip printing, but still return True.
            If BlockMessages = True Then GoTo EndOfSaveToDatabase

            ' The window is marked clean before printing, and the print handler is awaited, so
            ' "Print End" appears only after printing finishes.
            blnIsWindowDirty = False
            frm.lblStatus.Text = "Print Start"
            Await btnPrint_Click(Nothing, Nothing)

            frm.lblStatus.Text = "Print End"
' Both the held or cancelled path and the BlockMessages path arrive here, close the progress
' window and report success.
EndOfSaveToDatabase:
            frm.Close()


            Return True
        Catch ex As Exception

            ' The outer Catch closes the progress window, rolls back if a transaction is open,
            ' shows the exception text, and returns False so the caller can offer to save again.
            frm.Close()
            If rs.BeginTrans = True Then
                rs.RollbackTrans = True
            End If
            MsgBox("Database Server is busy on another process Please Save again" & ex.Message, vbExclamation, My.Settings.MainProductName)

            Return False
        End Try

    End Function

End Class
