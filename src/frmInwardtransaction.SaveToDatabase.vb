' Saves the voucher shown on this form: an invoice header row goes to the table named by
' StrMastertableName, and each item line goes to StrDetailTableName. The flow is to pick the
' invoice ID, derive the stock flags from the parent voucher type and the hold, cancel or
' conversion state, write the header, then write every grid line followed by Sp_InsertItemStock,
' and commit. A normal save then posts accounts, checks integrity, marks the source vouchers as
' converted and prints. The form field rs carries the open transaction through every step, and
' txtVchNo.Tag carries the InvID that later statements key on, so Tag and the local ID have to
' agree. ToIdList turns the comma list of selected source IDs into whole numbers before it is put
' into an IN clause.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the header and lines are written, and for a normal save once the posting
    ''' and integrity steps also pass. It returns False on the trial limit, when no header row is
    ''' affected and retries run out, on a failed integrity check, or when any exception is caught.
    ''' HoldorCancel is compared exactly: "Hold" sets blnHold=1, "Cancel" sets cancelled=1, and any
    ''' other text is a normal save. In the code here BlockMessages only decides whether printing
    ''' runs; message boxes still appear either way.
    ''' </summary>
    Private Async Function SaveToDatabase(ByVal HoldorCancel As String, Optional ByVal BlockMessages As Boolean = False) As Task(Of Boolean)
        ' LonMasterID holds the RecordCount of the latest statement. LonTranID sums these counts
        ' across the header and all lines, and a total of zero is treated as nothing saved.
        Dim LonMasterID As Long
        Dim LonTranID As Long
        ' The InvID of the header row. It is copied to txtVchNo.Tag, which the update, delete and
        ' stored procedure calls read later.
        Dim ID As Long
        Dim LonMasterAffectedRows As Long
        Dim IntLegerId As Integer
        Dim IntQtyIN As Integer
        Dim I As Integer
        Dim S As String
        ' Held as 0 or 1 so they can be concatenated straight into the SQL as the blnHold and
        ' cancelled values.
        Dim Blnholdint As Integer
        Dim Blncancelint As Integer
        Dim ConvertedVchNos As String
        ' Typed as String but assigned 0. Val turns them back into numbers when they are written,
        ' so an unset value goes to the database as 0.
        Dim ConvertedVchTypeID As String
        Dim ConvertedparentVchTypeID As String
        ' Despite its name, this value is written to the header's BlnStockInsert column as 1 or 0.
        ' It also steers the integrity mode chosen after posting.
        Dim BalQty As Integer
        Dim ParentVchTypeID As Integer
        Dim rsStockdaily As sqlControl
        Dim BatchCode As String
        Dim BlnCommit As Boolean
        Try
            LonMasterID = 0
            LonTranID = 0
            ' A fresh sqlControl is created for every save, including each retry, so no
            ' transaction state carries over from an earlier attempt.
            rs = New sqlControl
            ' When mblnNoStartTrans is set, no transaction is begun here. Every rollback below is
            ' guarded by rs.BeginTrans, so those rollbacks do nothing, and the commit step is
            ' skipped.
            If Not mblnNoStartTrans Then
                rs.BeginTrans = True  'START TRANSACTION
            End If

            If mytrans.BlnEditMode Then
                ' In edit mode the InvID is read back from the Tag that was set when the voucher
                ' was loaded. If the Tag is empty, Val gives 0 and a new maximum ID is fetched
                ' instead.
                ID = Val(Me.txtVchNo.Tag)
                LonMasterAffectedRows = Val(txtVchNo.Text)
                If ID = 0 Then
                    ID = GetMaxID(StrMastertableName, "InvID", "")
                End If
            Else
                ' A new voucher takes the next ID from GetMaxID, and fillVchNo then fills the
                ' visible voucher number.
                ID = GetMaxID(StrMastertableName, "InvID", "")
                Me.txtVchNo.Tag = ID 'To restore oldvalue in reverse escape mode
                fillVchNo() 'Changed to fillvchno if voucher no not auto incremented
                LonMasterAffectedRows = Val(txtVchNo.Text)
            End If

            ' The Tag is reassigned even in edit mode, so the header update and the later
            ' Tag-based statements use the same ID as the inserts.
            Me.txtVchNo.Tag = ID
            ' This guards against GetMaxID returning 0. The ID is fetched again, the form switches
            ' to insert mode so a header row gets created, and the event is written to the error
            ' log.
            If ID = 0 Then   'To Avoid Error due to AutoID Zero
                ID = GetMaxID(StrMastertableName, "InvID", "")
                Me.txtVchNo.Tag = ID 'To restore oldvalue in reverse escape mode
                fillVchNo()
                LonMasterAffectedRows = Val(txtVchNo.Text)
                mytrans.BlnEditMode = False               'during the time of check integrity it will delete because Edit mode is Here So Making False
                rs.writeErrorLogText("Error Came Zero InvID", "Error Came Zero InvID")
            End If

            ' The limit applies only when the application is unregistered. An ID above 150 rolls
            ' back and refuses the save, while an ID from 101 to 150 only shows a tray warning and
            ' continues. For example, ID 120 saves with a warning and ID 151 returns False.
            If DCSApp.BlnRegistered = False Then
                If ID > 150 Then
                    MsgBox("Trial Period Expired. Kindly Register your application.", MsgBoxStyle.Critical)
                    If rs.BeginTrans Then
                        rs.RollbackTrans = True '-----must have 
                    End If
                    Return False
                ElseIf ID > 100 Then
                    mdlMain.NotifyIcon("Registration Warning", "Your trial period is about to expire. Please purchase your CD key and register. Call 555-0142", 5000)
                End If
            End If

            ' When editing, the tblvoucher rows for this refid and voucher type are removed inside
            ' the transaction. If the transaction is rolled back, those rows come back.
            If Me.mytrans.BlnEditMode Then
                rs.Execute("Delete from tblvoucher where refid=" & ID & " and vchtypeID=" & Me.mytrans.MVchTypeID)
            End If
            BalQty = 1
            ParentVchTypeID = mytrans.MParentVchTypeID
            ' IntQtyIN becomes blnQtyIN on every line and can be 0, 1 or -1. BalQty starts at 1
            ' for the listed parent types and 0 for all others. For example, parent 2 gives
            ' IntQtyIN 1 and BalQty 1, parent 16 gives -1 and 1, and an unlisted type gives 0 and
            ' 0.
            Select Case ParentVchTypeID
                Case 1, 4, 5, 44
                    IntQtyIN = 0
                    BalQty = 1

                Case 2, 3, 6, 1005

                    IntQtyIN = 1
                    BalQty = 1
                Case 16
                    IntQtyIN = -1
                    BalQty = 1
                Case Else
                    IntQtyIN = 0
                    BalQty = 0
            End Select

            ' The ledger ID comes from the mobile number box's Tag. An empty or non-numeric Tag
            ' gives 0.
            IntLegerId = Val(txtMobileNo.Tag)
            Blnholdint = 0
            Blncancelint = 0
            ' Hold and Cancel both force BalQty to 0, whatever the parent type chose.
            If HoldorCancel = "Hold" Then
                Blnholdint = 1
                BalQty = 0
            End If
            If HoldorCancel = "Cancel" Then
                Blncancelint = 1
                BalQty = 0
            End If

            ' Conversion applies only when the selected-ID label holds something other than commas
            ' and a voucher type is chosen. A label of just "," gives no conversion.
            ConvertedVchNos = ""
            ConvertedVchTypeID = 0
            ConvertedparentVchTypeID = 0
            ' mConvertionTYpe is a form field. It is reset on every save and read again after the
            ' integrity check to decide which source table or procedure to update.
            mConvertionTYpe = ""
            ' The Notes option also zeroes BalQty. If none of the three options is checked,
            ' ConvertedVchTypeID is still recorded but mConvertionTYpe stays empty, so no source
            ' vouchers are marked later.
            If lblSelectedVChIDS.Text.Replace(",", "") <> "" And cmbVchtype.SelectedIndex >= 0 Then
                ConvertedVchNos = lblSelectedVChIDS.Text
                If btnNotesProcessing.Checked Then
                    ConvertedparentVchTypeID = cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "NOTES"
                    BalQty = 0
                ElseIf btnQuotation.Checked Then
                    ConvertedparentVchTypeID = cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "QUOTATION"
                ElseIf btnOrder.Checked Then
                    ConvertedparentVchTypeID = cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)
                    mConvertionTYpe = "ORDER"
                End If
                ConvertedVchTypeID = cmbVchtype.ItemData(cmbVchtype.SelectedIndex)
            End If
            ' Automatic exception display is off only for the header statement. A header failure
            ' therefore surfaces through the zero-row check below, and display is switched back on
            ' before the item loop.
            rs.ShowExceptionAutomatically = False

            ' The value order must match the column list exactly. Text values have their quotes
            ' doubled, and dates are formatted dd/MMM/yyyy. PartyAddress and email are written
            ' empty, and PriceListID, AGENTID, DestCCID, AgentLID and CustomerpointsSettled are
            ' written as 0. For example, prefix "IN" with number 45 gives InvNo 'IN45' and AutoNum
            ' and sortNUmber 45.
            If mytrans.BlnEditMode = False Then
                rs.Execute("insert into " & StrMastertableName & "(InvId,LedgerId,Prefix,AutoNum, Party,PartyAddress,PARTYGSTIN,StateID,BillType" _
                            & ",PriceListID,CCID" _
                            & ",AGENTID,InvNo,InvDate,BillTime,MOP,taxmodeID,SalesManID" _
                            & ",GrossAmt,ItemDiscountTotal,TaxAmt,Taxable,NonTaxable,CGSTTotal,SGSTTotal" _
                            & ",IGSTTotal,NetAmount,OtherExpense" _
                            & ",UserNarration,DiscPer,Discount,CashDiscount,RoundOFF,vchtypeID,sortNUmber" _
                            & ",blnHold,EffectiveDate,RefNo,BillAmt,cancelled,userID,GStType" _
                            & ",PartyCode,MobileNo,email,DestCCID,AgentCommMode,AgentCommAmount,AgentLID" _
                            & ",BlnStockInsert" _
                            & ",DeliveryNoteDetails,OrderDetails,ConvertedVchNo, ConvertedVchTypeID" _
                            & ",ConvertedParentVchTypeID,CustomerpointsSettled" _
                            & ",SystemName,LastUpdateDate,LastUpdateTime" _
                            & ",DeliveryDetails, DespatchDetails, TermsOfDelivery,FloodCessTot,CounterID,ExtraCharges" _
                            & ",CessAmountTot,QtyCompCessAmount" _
                            & ")  values(" & ID & "," & IntLegerId & ",'" & Trim(txtvchnoPrefix.Text).Replace("'", "''") & "'," & Val(txtVchNo.Text.ToString()) & ",'" & Replace(txtpartySearch.Text.ToString(), "'", "''") & "','" & Replace("", "'", "''") & "'" _
                            & ",'" & Replace(txtGSTNo.Text.ToString(), "'", "''") & "'," & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & " " _
                            & ",'" & cmbBillType.Text.Replace("'", "''") & "'," & 0 & " " _
                            & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & 0 _
                            & ",'" & Replace(txtvchnoPrefix.Text.ToString() & txtVchNo.Text.ToString(), "'", "''") & "' " _
                            & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Date.Now.ToLongTimeString.ToString() & "' " _
                            & ",'" & cmbMOP.Text.Replace("'", "''") & "','" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'" _
                            & "," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & "" _
                            & "," & Val(dgv.GetValue(4).ToString()) & "," & Val(dgv.GetValue(9).ToString()) & "," & Val(dgv.GetValue(12).ToString()) & "" _
                            & "," & Val(dgv.GetValue(10).ToString()) & "," & Val(dgv.GetValue(11).ToString()) & "," & Val(dgv.GetValue(13).ToString()) & "" _
                            & "," & Val(dgv.GetValue(14).ToString()) & "," & Val(dgv.GetValue(15).ToString()) & "," & Val(dgv.GetValue(20).ToString()) & "" _
                            & "," & Val(txtOtherExpense.Text) & "" _
                            & ",'" & Replace(txtNarration.Text.ToString(), "'", "''") & "'," & Val(txtDiscper.Text) & "" _
                            & "," & Val(txtDiscAmount.Text.ToString()) & "," & Val(txtCashDiscount.Text.ToString()) & "," & Val(txtRoundOff.Text.ToString()) & "," & Val(mytrans.MVchTypeID) & "" _
                            & "," & Val(txtVchNo.Text) & "" _
                            & "," & Blnholdint & ",'" & Format(DtpEffectiveDate.Value, "dd/MMM/yyyy") & "','" & Replace(txtRefNo.Text.ToString(), "'", "''") & "'" _
                            & "," & Val(lblBalance.Text) & "" _
                            & "," & Blncancelint & "," & DCSApp.strUserID & ",'" & dgv.GetValue(cSRate3Per).ToString().Replace("'", "''") & "" _
                            & "','" & txtpartySearch.Text.Replace("'", "''") & "','" & txtMobileNo.Text.Replace("'", "''") & "','',0,'" & dgv.GetValue(cSRate4).ToString().Replace("'", "''") & "'" _
                            & "," & Val(dgv.GetValue(2).ToString()) & "," & Val(0) & "," & BalQty _
                            & ",'" & txtDeliveryNoteDetails.Text.Replace(" ", "").Replace("'", "''") & "','" & txtOrderDetails.Text.Replace(" ", "").Replace("'", "''") _
                            & "','" & ConvertedVchNos.Replace("'", "''") & "'," & Val(ConvertedVchTypeID) & "" _
                            & "," & Val(ConvertedparentVchTypeID) & ",0," _
                            & "'" & DCSApp.StrComputerName.Replace("'", "''") & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "'" _
                            & ",'" & txtDeliveryDetail.Text.Replace("'", "''") & "','" & txtDespatchDetail.Text.Replace("'", "''") & "','" & txtTermsofDelivery.Text.Replace("'", "''") & "'" _
                            & "," & Val(dgv.GetValue(19).ToString()) & "," & DCSApp.CounterID _
                            & "," & Val(btnLandingCost.Text.ToString()) _
                            & "," & Val(dgv.GetValue(17).ToString()) & "," & Val(dgv.GetValue(18).ToString()) & ")")
                ' RecordCount is used as the number of rows affected. A 0 here leads to the
                ' rollback and retry path.
                LonMasterID = (rs.RecordCount)
                LonTranID = LonTranID + LonMasterID

            Else

                ' This update rewrites the same header fields as the insert, keyed on the Tag ID.
                ' It leaves InvId and CounterID unchanged.
                rs.Execute("update " & StrMastertableName & " set AutoNum=" & Val(txtVchNo.Text) & ",MobileNo='" & txtMobileNo.Text.Replace("'", "''") & "',email='" & "" & "', " & _
                                                   "PartyCode='" & txtpartySearch.Text.Replace("'", "''") & "', Prefix='" & Trim(txtvchnoPrefix.Text).Replace("'", "''") & "',sortNUmber=" & Val(txtVchNo.Text) & ",LedgerId= " & IntLegerId & ", Party='" & Replace(txtpartySearch.Text.ToString(), "'", "''") & "',PartyAddress='" & Replace("", "'", "''") & "', PARTYGSTIN ='" & Replace(txtGSTNo.Text.ToString(), "'", "''") & "',StateID=" & cmbStateCode.ItemData(cmbStateCode.SelectedIndex) & "," & _
                                                   "BillType='" & cmbBillType.Text.Replace("'", "''") & "',PriceListID=" & 0 & ",CCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "" & _
                                                   ",AGENTID=" & 0 & "," & _
                                                  "InvNo='" & (txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString).Replace("'", "''") & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',BillTime='" & Date.Now.ToLongTimeString.ToString() & "'," & _
                                                  "MOP='" & cmbMOP.Text.Replace("'", "''") & "',taxmodeID='" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'," & _
                                                   "SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & "," & _
                                                   "GrossAmt=" & Val(dgv.GetValue(4).ToString()) & ",ItemDiscountTotal=" & Val(dgv.GetValue(9).ToString()) & "," & _
                                                   "TaxAmt=" & Val(dgv.GetValue(12).ToString()) & ",Taxable=" & Val(dgv.GetValue(10).ToString()) & "," & _
                                                   "NonTaxable=" & Val(dgv.GetValue(11).ToString()) & ",CGSTTotal=" & Val(dgv.GetValue(13).ToString()) & "," & _
                                                   "SGSTTotal=" & Val(dgv.GetValue(14).ToString()) & ",IGSTTotal=" & Val(dgv.GetValue(15).ToString()) & "," & _
                                                   "NetAmount=" & Val(dgv.GetValue(20).ToString()) & ",OtherExpense=" & Val(txtOtherExpense.Text) & "," & _
                                                    "UserNarration='" & Replace(txtNarration.Text.ToString(), "'", "''") & "',DiscPer=" & Val(txtDiscper.Text) & "," & _
                                                    "Discount=" & Val(txtDiscAmount.Text.ToString()) & ",CashDiscount=" & Val(txtCashDiscount.Text.ToString()) & ",RoundOFF=" & Val(txtRoundOff.Text.ToString()) & ",vchtypeID=" & Val(mytrans.MVchTypeID) & ",blnHold=" & Blnholdint & "," & _
                                                    "RefNo='" & Replace(txtRefNo.Text.ToString(), "'", "''") & "',EffectiveDate='" & Format(DtpEffectiveDate.Value, "dd/MMM/yyyy") & "'  ,BillAmt=" & Val(lblBalance.Text) & ",cancelled=" & Blncancelint & "," & _
                                                    "userID=" & DCSApp.strUserID & ",GStType='" & dgv.GetValue(cSRate3Per).ToString().Replace("'", "''") & "',DestCCID=" & 0 & "," & _
                                                    "AgentCommMode='" & dgv.GetValue(cSRate4).ToString().Replace("'", "''") & "',AgentCommAmount=" & Val(dgv.GetValue(2).ToString()) & ",AgentLID=" & Val(0) & ",blnstockinsert=" & BalQty & "," & _
                                                    "DeliveryNoteDetails='" & txtDeliveryNoteDetails.Text.Replace(" ", "").Replace("'", "''") & "',OrderDetails='" & txtOrderDetails.Text.Replace(" ", "").Replace("'", "''") & "'," & _
                                                    "ConvertedVchNo='" & ConvertedVchNos.Replace("'", "''") & "', ConvertedVchTypeID=" & Val(ConvertedVchTypeID) & ",ConvertedParentVchTypeID=" & Val(ConvertedparentVchTypeID) & ",CustomerpointsSettled=0," & _
                                                   "SystemName ='" & DCSApp.StrComputerName.Replace("'", "''") & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'," & _
                                                   "DeliveryDetails='" & txtDeliveryDetail.Text.Replace("'", "''") & "',DespatchDetails='" & txtDespatchDetail.Text.Replace("'", "''") & "',TermsOfDelivery='" & txtTermsofDelivery.Text.Replace("'", "''") & "'" & _
                                                   ",FloodCessTot=" & Val(dgv.GetValue(19).ToString()) & ",ExtraCharges=" & Val(btnLandingCost.Text) & _
                                                    ",CessAmountTot=" & Val(dgv.GetValue(17).ToString()) & ",QtyCompCessAmount=" & Val(dgv.GetValue(18).ToString()) & "  where InvID=" & Val(txtVchNo.Tag.ToString))
                LonMasterID = (rs.RecordCount)
                LonTranID = LonTranID + LonMasterID

                ' Every existing line of this invoice is first flagged blndelete=0, and each line
                ' written below sets it back to 1. Lines no longer in the grid therefore stay at 0
                ' when sp_DeleteTranItems runs after the loop.
                rs.Execute("Update " & StrDetailTableName & " Set blndelete = 0 where InvID=" & Val(txtVchNo.Tag.ToString))

            End If
            ' No header row was affected. The method rolls back, re-enables the form, and waits
            ' four seconds on the UI thread before pumping messages once and possibly calling
            ' itself again.
            If LonTranID = 0 Then

                If rs.BeginTrans = True Then
                    rs.RollbackTrans = True
                End If
                mdlMain.NotifyIcon("Microsoft SQL Server", "Server Busy. Waiting for availability", 5000)
                Me.Enabled = True
                Me.Visible = True
                Me.Focus()
                frmExplorer.Cursor = Cursors.Default
                System.Threading.Thread.Sleep(4000)
                System.Windows.Forms.Application.DoEvents()

                If SaveCount < 3 Then
                    ' The outer call returns what the retried call returns. Only
                    ' SaveCount below 3 allows the retry.
                    Dim blnRetrySaved As Boolean = Await SaveToDatabase(HoldorCancel, BlockMessages)
                    ' This log entry is written after the retried call has already finished, so it
                    ' follows that call's own messages.
                    rs.writeErrorLogText(LonTranID.ToString, "Sales Not Saved.. retrying ")
                    Return blnRetrySaved
                Else
                    MsgBox("Please save again", MsgBoxStyle.Critical)
                End If
                ' This is reached after the "save again" message once SaveCount is 3 or more.
                Return False
            End If

            ' From here on, sqlControl handles statement errors in its own way again. A line that
            ' affects no rows is also turned into an exception below.
            rs.ShowExceptionAutomatically = True

            frmProgress.Show()
            frmProgress.lblStatus.Text = "Starting to save items "
            ' The maximum is set to the row count plus 10, so Value, which reaches at most
            ' RowCount-1, stays in range.
            frmProgress.prg.Maximum = Me.DGVItem.RowCount + 10
            For I = 0 To Me.DGVItem.RowCount - 1
                ' A missing Tag or unit value is replaced with an empty string so the Val and
                ' ToString calls below do not fail on Nothing.
                If Me.DGVItem.Item(CItemName, I).Tag Is Nothing Then
                    Me.DGVItem.Item(CItemName, I).Tag = ""
                End If

                If Me.DGVItem.Item(CUnit, I).Value Is Nothing Then
                    Me.DGVItem.Item(CUnit, I).Value = ""
                End If
                ' Rows whose item-name Tag evaluates to 0, such as the blank entry row, are
                ' skipped. They add nothing to LonTranID.
                If Val(Me.DGVItem.Item(CItemName, I).Tag) = 0 Then
                    Continue For
                End If
                ' Any expiry that IsDate rejects is replaced by a fixed date, so CDate in the
                ' insert or update cannot fail.
                If Not IsDate(Me.DGVItem.Item(CExpiry, I).Value.ToString) Then _
                    Me.DGVItem.Item(CExpiry, I).Value = "1-jan-2025"

                ' BatchCode holds the raw barcode only for the cost lookup. It is replaced by
                ' GetbatchCodefrombatchMRP's result before the line is written, while BatchUnique
                ' still gets the raw barcode.
                BatchCode = Me.DGVItem.Item(cBarCode, I).Value.ToString
                Dim oCATIon2 As String

                Dim MtransalationCrate As Double
                ' oCATIon2 is pasted verbatim into the BaseCRate value. For parents 1 and 3 it is
                ' a number: the newest WACrate dated on or before the voucher date for this batch
                ' and item, or the grid cost rate if none exists. For other types it is a
                ' dbo.getbaseCrate call that the server evaluates. For example, parent 3 with no
                ' stock history and a cost rate of 12.5 writes 12.5.
                Select Case mytrans.MParentVchTypeID

                    Case 1, 3
                        rsStockdaily = New sqlControl
                        ' The subquery matches the barcode against any of the three batch-unique
                        ' columns of tblitemstock. The outer query is ordered newest first, so the
                        ' first row read is the latest rate.
                        rsStockdaily.Open("select WACrate from tblStockAvgPerday" _
                                 & " where vchdate < = '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "'" _
                                 & " and batchunique =(select m.batchunique from tblitemstock M where m.Unitid = " & "0" _
                                 & " and m.batchunique ='" & BatchCode.Replace("'", "''") & "'" _
                                 & " or m.Unit2Batchunique ='" & BatchCode.Replace("'", "''") & "'" _
                                 & " or m.Unit3BatchUnique = '" & BatchCode.Replace("'", "''") & "'" _
                                 & " )  and Itemid = " & Val(Me.DGVItem.Item(cItemID, I).Value.ToString).ToString _
                                 & " order by vchdate desc")
                        If Not rsStockdaily.eof Then
                            MtransalationCrate = rsStockdaily!WACrate
                        Else
                            MtransalationCrate = Val(Me.DGVItem.Item(cCrate, I).Value.ToString)
                        End If
                        oCATIon2 = MtransalationCrate.ToString
                    Case Else
                        MtransalationCrate = Val(Me.DGVItem.Item(cCrate, I).Value.ToString)
                        oCATIon2 = "dbo.getbaseCrate(" & Val(Me.DGVItem.Item(CItemCode, I).Tag.ToString) & "," & Val(Me.DGVItem.Item(cCrate, I).Value.ToString) & ")"
                End Select
                BatchCode = GetbatchCodefrombatchMRP(Me.DGVItem.Item(cBarCode, I).Value.ToString)
                If Me.DGVItem.Item(cStrOfferDetails, I).Value Is Nothing Then
                    Me.DGVItem.Item(cStrOfferDetails, I).Value = ""
                End If
                ' A row is inserted when the voucher is new, or when the line has no stored detail
                ' ID in the cItemID Tag, which covers lines added during an edit. Otherwise the
                ' stored row is updated by that ID.
                If mytrans.BlnEditMode = False Or Val(Me.DGVItem.Item(cItemID, I).Tag.ToString) = 0 Then

                    ' The line is inserted with blndelete=1 and BalQty equal to Qty. The cess and
                    ' GST amounts come from the Value of their columns, while the rates come from
                    ' each column's Tag.
                    rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,Free,Rate,MRP,IrateDiscPer,ItemDiscountPer,ItemDiscount" _
                                              & ",Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate" _
                                              & ",CRate,BatchUnique,blnQtyIN,Unit" _
                                              & ",ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer" _
                                              & ",IQtyCompCessAmt,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer" _
                                              & ",StockMRP,BaseCRate,InonTaxableAmount,IAgentCommPercent" _
                                              & ",StrOfferDetails,BlnOfferItem,blndelete,BalQty,GrossAmount" _
                                              & ",IFloodCessPer,iFloodCessAmt,srate1,srate2,srate3,srate4" _
                                              & ",srate5,CRateTaxInclusive)" _
                                            & " Values (" & ID _
                                            & "," & Val(Me.DGVItem.Item(CSlNo, I).Value.ToString) _
                                            & ",'" & BatchCode.Replace("'", "''") & "'" _
                                            & ",'" & Format(CDate(Me.DGVItem.Item(CExpiry, I).Value.ToString), "dd/MMM/yyyy") & "'" _
                                            & "," & Val(Me.DGVItem.Item(CUnit, I).Tag.ToString) _
                                            & ",'" & Me.DGVItem.Item(CSerialNo, I).Value.ToString.Replace("'", "''") & "'" _
                                            & "," & Val(Me.DGVItem.Item(cQty, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cFree, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cRate, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cMRP, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cRateDiscPer, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cDiscPer, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cDiscAmount, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cBillDisc, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(ctaxable, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(ctaxPer, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(ctax, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cIGST, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSGST, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCGST, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cNetAmount, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cItemID, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cRateinclusive, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cPrate, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCrate, I).Value.ToString) _
                                            & ",'" & Me.DGVItem.Item(cBarCode, I).Value.ToString.Replace("'", "''") & "'" _
                                            & "," & IntQtyIN _
                                            & ",'" & Me.DGVItem.Item(CUnit, I).Value.ToString.Replace("'", "''") & "'" _
                                            & "," & Val(Me.DGVItem.Item(CItemCode, I).Tag.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCCessPer, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCCessPer, I).Tag.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCCompCessQty, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCCompCessQty, I).Tag.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCGST, I).Tag.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSGST, I).Tag.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cIGST, I).Tag.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cStockMRP, I).Value.ToString) _
                                            & "," & oCATIon2 _
                                            & "," & Val(Me.DGVItem.Item(cNonTaxable, I).Value) _
                                            & "," & Val(Me.DGVItem.Item(cAgentCommPer, I).Value) _
                                            & ",'" & Me.DGVItem.Item(cStrOfferDetails, I).Value.ToString.Replace("'", "''") & "'" _
                                            & "," & Val(Me.DGVItem.Item(cBlnOfferItem, I).Value) _
                                            & ",1" _
                                            & "," & Val(Me.DGVItem.Item(cQty, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cGrossAmt, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cFloodCessPer, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cFloodCessAmt, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSRate1, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSRate2, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSRate3, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSRate4, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cSRate5, I).Value.ToString) _
                                            & "," & Val(Me.DGVItem.Item(cCRateWithTax, I).Value.ToString) _
                                            & ")")

                    ' Stock is posted for the line by item ID, serial number, invoice ID and
                    ' parent type. This call is the last Execute in the row, so its RecordCount is
                    ' the one checked below.
                    rs.Execute("exec Sp_InsertItemStock " & Val(Me.DGVItem.Item(cItemID, I).Value.ToString) & "," & Val(Me.DGVItem.Item(CSlNo, I).Value.ToString) & ", " & Val(ID) & "," & mytrans.MParentVchTypeID)
                Else

                    ' The update writes the same fields as the insert and sets BlnDelete back to
                    ' 1. That keeps the row from being treated as removed after the loop.
                    rs.Execute("Update " & StrDetailTableName & " SET SlNo =" & Val(Me.DGVItem.Item(CSlNo, I).Value.ToString) _
                                         & " ,BatchCode ='" & BatchCode.Replace("'", "''") & "' ,Expiry='" & Format(CDate(Me.DGVItem.Item(CExpiry, I).Value.ToString), "dd/MMM/yyyy") _
                                         & "',SerialNos = '" & Me.DGVItem.Item(CSerialNo, I).Value.ToString.Replace("'", "''") & "',Qty=" & Val(Me.DGVItem.Item(cQty, I).Value.ToString) _
                                         & ",Free=" & Val(Me.DGVItem.Item(cFree, I).Value.ToString) & ",Rate=" & Val(Me.DGVItem.Item(cRate, I).Value.ToString) _
                                         & ",MRP=" & Val(Me.DGVItem.Item(cMRP, I).Value.ToString) & ",UnitId =" & Val(Me.DGVItem.Item(CUnit, I).Tag.ToString) _
                                         & ",IrateDiscPer=" & Val(Me.DGVItem.Item(cRateDiscPer, I).Value.ToString) _
                                         & ",ItemDiscountPer = " & Val(Me.DGVItem.Item(cDiscPer, I).Value.ToString) & ",ItemDiscount = " & Val(Me.DGVItem.Item(cDiscAmount, I).Value.ToString) _
                                         & ",Discount=" & Val(Me.DGVItem.Item(cBillDisc, I).Value.ToString) & ",ITaxableAmount=" & Val(Me.DGVItem.Item(ctaxable, I).Value.ToString) _
                                         & ",TaxPer=" & Val(Me.DGVItem.Item(ctaxPer, I).Value.ToString) & ",TaxAmount=" & Val(Me.DGVItem.Item(ctax, I).Value.ToString) _
                                         & ",IGSTTaxAmt=" & Val(Me.DGVItem.Item(cIGST, I).Value.ToString) & ",SGSTTaxAmt=" & Val(Me.DGVItem.Item(cSGST, I).Value.ToString) _
                                         & ",CGSTTaxAmt=" & Val(Me.DGVItem.Item(cCGST, I).Value.ToString) & ",INetAmount=" & Val(Me.DGVItem.Item(cNetAmount, I).Value.ToString) _
                                         & ",ItemId=" & Val(Me.DGVItem.Item(cItemID, I).Value.ToString) & ",RateInclusive=" & Val(Me.DGVItem.Item(cRateinclusive, I).Value.ToString) _
                                         & ",Prate=" & Val(Me.DGVItem.Item(cPrate, I).Value.ToString) & ",CRate=" & Val(Me.DGVItem.Item(cCrate, I).Value.ToString) _
                                         & ",BatchUnique ='" & Me.DGVItem.Item(cBarCode, I).Value.ToString.Replace("'", "''") & "',blnQtyIN = " & IntQtyIN _
                                         & ",Unit='" & Me.DGVItem.Item(CUnit, I).Value.ToString.Replace("'", "''") & "',ItemStockID=" & Val(Me.DGVItem.Item(CItemCode, I).Tag.ToString) _
                                         & ",IcessPercent = " & Val(Me.DGVItem.Item(cCCessPer, I).Value.ToString) & ",IcessAmt=" & Val(Me.DGVItem.Item(cCCessPer, I).Tag.ToString) _
                                         & ",IQtyCompCessPer = " & Val(Me.DGVItem.Item(cCCompCessQty, I).Value.ToString) & ",IQtyCompCessAmt=" & Val(Me.DGVItem.Item(cCCompCessQty, I).Tag.ToString) _
                                         & ",CGSTTaxPer=" & Val(Me.DGVItem.Item(cCGST, I).Tag.ToString) & ",SGSTTaxPer=" & Val(Me.DGVItem.Item(cSGST, I).Tag.ToString) _
                                         & ",IGSTTaxPer=" & Val(Me.DGVItem.Item(cIGST, I).Tag.ToString) & ",StockMRP =" & Val(Me.DGVItem.Item(cStockMRP, I).Value.ToString) _
                                         & ",BaseCRate=" & oCATIon2 & ",InonTaxableAmount=" & Val(Me.DGVItem.Item(cNonTaxable, I).Value) & ",IAgentCommPercent=" & Val(Me.DGVItem.Item(cAgentCommPer, I).Value) _
                                         & ",StrOfferDetails='" & Me.DGVItem.Item(cStrOfferDetails, I).Value.ToString.Replace("'", "''") & "',BlnOfferItem=" & Val(Me.DGVItem.Item(cBlnOfferItem, I).Value) & " , BlnDelete = 1" _
                                         & ",BalQty=" & Val(Me.DGVItem.Item(cQty, I).Value.ToString) & ",grossamount=" & Val(Me.DGVItem.Item(cGrossAmt, I).Value.ToString) _
                                         & ",IFloodCessPer=" & Val(Me.DGVItem.Item(cFloodCessPer, I).Value.ToString) & ",iFloodCessAmt=" & Val(Val(Me.DGVItem.Item(cFloodCessAmt, I).Value.ToString)) _
                                         & ",srate1=" & Val(Me.DGVItem.Item(cSRate1, I).Value.ToString) & ",srate2=" & Val(Me.DGVItem.Item(cSRate2, I).Value.ToString) _
                                         & ",srate3=" & Val(Me.DGVItem.Item(cSRate3, I).Value.ToString) & ",srate4=" & Val(Me.DGVItem.Item(cSRate4, I).Value.ToString) _
                                         & ",srate5=" & Val(Me.DGVItem.Item(cSRate5, I).Value.ToString) _
                                         & ",CRateTaxInclusive=" & Val(Me.DGVItem.Item(cCRateWithTax, I).Value.ToString) _
                                         & " where ID = " & Val(Me.DGVItem.Item(cItemID, I).Tag.ToString))
                    ' This uses the Tag rather than ID. Both hold the same value since the Tag was
                    ' reassigned before the header was written.
                    rs.Execute("exec Sp_InsertItemStock " & Val(Me.DGVItem.Item(cItemID, I).Value.ToString) & "," & Val(Me.DGVItem.Item(CSlNo, I).Value.ToString) & ", " & Val(txtVchNo.Tag) & "," & mytrans.MParentVchTypeID)

                End If

                frmProgress.lblStatus.Text = "Saving " & Me.DGVItem.Item(CItemName, I).Value.ToString
                frmProgress.prg.Value = I
                frmProgress.changeprgValue(I)
                System.Windows.Forms.Application.DoEvents()

                ' The count checked comes from the Sp_InsertItemStock call. Zero shows the
                ' sqlControl exception text and then throws, so the catch block rolls the whole
                ' save back.
                If rs.RecordCount = 0 Then
                    MsgBox("Unable to update to  Database tables" & rs.Exception)
                    Dim ex2 As New Exception("Unable to update to  Database tables")
                    Throw ex2
                End If
                LonMasterID = (rs.RecordCount)
                LonTranID = LonTranID + LonMasterID
            Next
            ' Run once after all lines are written, using the parent type. It relies on the
            ' blndelete flags left by the loop.
            If mytrans.BlnEditMode = True Then
                rs.Execute("exec sp_DeleteTranItems " & Val(Me.txtVchNo.Tag.ToString) & " , " & Me.mytrans.MParentVchTypeID)
            End If
            ' Committing is done here only when this call began the transaction. LonTranID already
            ' includes the nonzero header count, because a zero count returned earlier.
            If mblnNoStartTrans = False Then
                If LonTranID > 0 Then
                    rs.CommitTrans = True
                    BlnCommit = True

                Else
                    rs.RollbackTrans = True
                    MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                    Return False
                End If
            End If
            If LonTranID = 0 Then
                MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                rs.RollbackTrans = True
                Return False
            End If
            frmProgress.lblStatus.Text = "All Items Saved "

            If mytrans.BlnEditMode = False Then
                If Blncancelint = 1 Or Blnholdint = 1 Then
                    S = "Delete"
                Else
                    S = "Insert"
                End If
            Else
                If Blncancelint = 1 Or Blnholdint = 1 Then
                    S = "Delete"
                Else
                    S = "Update"
                End If

            End If


            ' Held and cancelled vouchers stop here. They return True without posting accounts,
            ' checking integrity, marking sources or printing.
            If Blnholdint = 0 And Blncancelint = 0 Then
                frmProgress.lblStatus.Text = "Accounts posting Start"
                ' Accounts posting runs after the commit, on the same rs object.
                AccountsPosting()
                frmProgress.lblStatus.Text = "Accounts posting End"

                Dim sparent As String
                sparent = "Both"

                ' The integrity mode defaults to "Both". Parents 1 to 4 switch to "Accounts" when
                ' BalQty is 0, which can only come from a Notes conversion at this point. For
                ' example, parent 1 converted from notes gives "Accounts".
                Select Case mytrans.MParentVchTypeID

                    Case 1, 2, 3, 4
                        If BalQty = 0 Then
                            sparent = "Accounts"
                        Else
                            sparent = "Both"
                        End If
                    Case 5, 6, 1005
                        sparent = "Stock"
                    Case 14, 15, 18, 90
                        sparent = "Integrity"
                    Case 16
                        sparent = "NONE"
                End Select

                frmProgress.lblStatus.Text = "Integrity Checking"
                If mytrans.BlnEditMode = True Then
                    ' A result of 0 from CheckIntegrityofInvAmount means the check failed. In edit
                    ' mode the header keeps its rows and is only marked with the failure status,
                    ' which a later passing check clears.
                    If (CheckIntegrityofInvAmount(Val(Me.txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, sparent) = 0) = True Then
                        If (rs.BeginTrans = True) Then
                            rs.RollbackTrans = True
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='Integrity Checking failed' where INVID=" & Val(ID))
                        System.Windows.Forms.Application.DoEvents()
                        MsgBox("Integrity Checking failed. Please save again.")
                        Me.Enabled = True

                        frmProgress.Close()
                        Return False
                    Else
                        rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='' where INVID=" & Val(ID))
                    End If
                Else

                    ' A new voucher that fails the check is marked with the failure status and
                    ' then removed through DeletemasterTrans using its ID. On success the status
                    ' is left as written.
                    If (CheckIntegrityofInvAmount(Val(ID), mytrans.MVchTypeID, mytrans.MParentVchTypeID, sparent) = 0) = True Then
                        If (rs.BeginTrans = True) Then
                            rs.RollbackTrans = True
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        rs.Execute(" update " & StrMastertableName & " set  IntegrityStatus='Integrity Checking failed' where INVID=" & Val(ID))

                        System.Windows.Forms.Application.DoEvents()
                        DeletemasterTrans(mytrans.MVchType, Val(ID), mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                        System.Windows.Forms.Application.DoEvents()
                        MsgBox("Integrity Checking failed. Please save again.")
                        Me.Enabled = True
                        frmProgress.Close()
                        Return False
                    End If
                End If
                frmProgress.lblStatus.Text = "Integrity Checking End"

                ' The flag is reset only after a passing integrity check on a normal save.
                mytrans.BlnPreserveOriginalInvNo = False
                ' Source vouchers are stamped with this voucher's parent type, voucher type,
                ' prefixed number and InvID. Notes update tblstockjournal, quotations update
                ' tblSales, and each uses the ID list cleaned by ToIdList.
                If Me.mConvertionTYpe = "NOTES" Then
                    If Len(Me.lblSelectedVChIDS.Text) > 0 Then
                        rs.Execute(" update tblstockjournal set blnconverted=1,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo='" & (txtvchnoPrefix.Text & txtVchNo.Text).Replace("'", "''") & "',ConvertedVchID=" & Val(Me.txtVchNo.Tag) & " where invid in(" & ToIdList(Me.lblSelectedVChIDS.Text) & ")")
                    End If
                ElseIf Me.mConvertionTYpe = "QUOTATION" Then
                    If Len(Me.lblSelectedVChIDS.Text) > 0 Then
                        rs.Execute(" update tblSales set blnconverted=1,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo='" & (txtvchnoPrefix.Text & txtVchNo.Text).Replace("'", "''") & "',ConvertedVchID=" & Val(Me.txtVchNo.Tag) & " where invid in(" & ToIdList(Me.lblSelectedVChIDS.Text) & ")")
                    End If
                ElseIf Me.mConvertionTYpe = "ORDER" Then
                    ' Order conversion does not use the ID list. It passes this InvID and the
                    ' voucher type ID, not the parent type, to three stored procedures.
                    rs.Execute("exec Sp_SetOrderQty " & Val(Me.txtVchNo.Tag.ToString) & " , " & Me.mytrans.MVchTypeID)
                    rs.Execute("exec Sp_SetOrderQtyDeliveryNote " & Val(Me.txtVchNo.Tag.ToString) & " , " & Me.mytrans.MVchTypeID)
                    rs.Execute("exec Sp_setOrderQtyPurchase " & Val(Me.txtVchNo.Tag.ToString) & " , " & Me.mytrans.MVchTypeID)
                End If

                If Not BlockMessages Then
                    frmProgress.lblStatus.Text = "Print Start"
                    ' The print handler is awaited with no sender or event data, so the method
                    ' returns only after printing finishes.
                    Await btnPrint_Click(Nothing, Nothing)
                    frmProgress.lblStatus.Text = "Print End"
                End If
            End If
            frmProgress.Close()

            Return True
        Catch ex As Exception
            frmProgress.Close()
            If rs.BeginTrans = True Then
                rs.RollbackTrans = True
            End If
            MsgBox("Database Server is busy on another process Please Save again" & ex.Message, MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Splits on commas, drops blank pieces, and converts each remaining piece with Val and CLng,
    ''' so only whole numbers are joined back. For example, " 12, ,15,abc" becomes "12,15,0", and
    ''' "3.9" becomes "4".
    ''' </summary>
    Private Shared Function ToIdList(ByVal ids As String) As String
        Dim parts As New System.Collections.Generic.List(Of String)
        For Each p As String In ids.Split(","c)
            If p.Trim() <> "" Then parts.Add(CLng(Val(p)).ToString())
        Next
        Return String.Join(",", parts)
    End Function

End Class
