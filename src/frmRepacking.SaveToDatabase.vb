' Saves a repacking voucher from this form to the database as one master row plus one detail row
' per filled grid line. It uses the form-level sqlControl held in rs, and when mblnNoStartTrans is
' False the whole save runs inside one transaction on it. Totals are recomputed first, and the
' master row is then inserted or updated depending on edit mode. Next the finished-item grid is
' written; for parent voucher type 20 the raw-material grid and, optionally, the scrap grid
' follow, mostly each row followed by an Sp_InsertItemStock call. Every write adds its RecordCount
' to a running counter that decides commit or rollback, and only a committed save goes on to
' accounts posting and printing.
Imports BarcodeStandard
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math


Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form
#Region "Save To data base"

    ''' <summary>
    ''' Returns True only after the data is saved, AccountsPosting has run and the print handler has
    ''' finished; every abort path returns False. HoldorCancel is compared case-sensitively: "Hold"
    ''' writes blnHold = 1 and BlnStockInsert = 0, "Cancel" writes cancelled = 1 and keeps
    ''' BlnStockInsert = 1, and any other string, including an empty one, saves a normal voucher.
    ''' Both master flags are written on inserts and updates alike, so re-saving an edited voucher
    ''' with a different argument changes its state.
    ''' </summary>
    Private Async Function SaveToDatabase(ByVal HoldorCancel As String) As Task(Of Boolean)
        Try

            ' Editing is refused outright for parent voucher types 41 and 1005. The method returns
            ' False before any transaction exists, so nothing needs rolling back. The check reads
            ' mytrans.BlnEditMode, while the rest of the method branches on mblnEditMode.
            If mytrans.BlnEditMode = True Then
                Select Case mytrans.MParentVchTypeID
                    Case 41, 1005
                        Return False
                End Select
            End If
            ' intcounter sums the RecordCount of the master or reset statement and of each grid
            ' row's write. It starts at 0, so an empty total means nothing was written and leads
            ' to rollback further down.
            Dim intcounter As Long
            Dim recordcount As Long
            ' All three totalling routines run before any master field is built, so whatever they
            ' compute is in place when the dgv.GetValue indexes are read for the master row.
            CALCTOTAL()
            CALCTOTALRaw()
            CALCTOTALScrap()

            ' A fresh sqlControl is created for every save. When mblnNoStartTrans is True no
            ' transaction is begun here, and the later commit and rollback branch guarded by the
            ' same flag is skipped as well.
            rs = New sqlControl
            If mblnNoStartTrans = False Then
                rs.BeginTrans = True
            End If

            Dim MainID As Long

            ' VoucherNumber is filled in both branches but the statements below read txtVchNo.Text
            ' directly for AutoNum, sortNUmber and InvNo.
            Dim VoucherNumber As Long
            ' In edit mode the master key comes from txtVchNo.Tag and the number from
            ' txtVchNo.Text. Val of an empty or non-numeric Tag gives 0, which triggers the
            ' GetMaxID fallback. For a new voucher GetMaxID supplies the key, which is stored in
            ' the Tag before fillVchNo runs so the displayed number is produced with the key
            ' already set.
            If mblnEditMode = True Then
                MainID = Val(txtVchNo.Tag)
                VoucherNumber = Val(txtVchNo.Text)
                If MainID = 0 Then MainID = GetMaxID(StrMastertableName, "InvID", "")
            Else

                MainID = GetMaxID(StrMastertableName, "InvID", "")

                txtVchNo.Tag = MainID
                fillVchNo()
                VoucherNumber = Val(txtVchNo.Text)
            End If
            ' The Tag is rewritten in both modes because later statements key on Val(txtVchNo.Tag)
            ' rather than MainID: the master update's WHERE clause, the edit-mode stock procedure
            ' calls and sp_DeleteTranItems.
            txtVchNo.Tag = MainID
            If MainID = 0 Then MainID = GetMaxID(StrMastertableName, "InvID", "")

            ' Unregistered installations are limited by master key. Keys above 150 abort with
            ' rollback; keys from 101 to 150 show a tray warning for 5000 ms and continue.
            ' Example: MainID 120 saves with a warning, while MainID 151 returns False before any
            ' row is written.
            If DCSApp.BlnRegistered = False Then
                If MainID > 150 Then
                    MsgBox("Trial Period Expired. Kindly Register your application.", MsgBoxStyle.Critical)
                    If rs.BeginTrans = True Then rs.RollbackTrans = True
                    Return False
                ElseIf MainID > 100 Then
                    NotifyIcon("Registration Warning", "Your trial period is about to expire. Please purchase your CD key and register. Call 555-0100", 5000)
                End If
            End If

            ' In edit mode the tblvouchermaster rows that reference this voucher (refid = MainID
            ' with the current voucher type) are removed inside the same transaction, before
            ' AccountsPosting runs at the end of a successful save.
            If MblnEditMode = True Then
                rs.Execute("Delete from tblvouchermaster where refid=" & MainID & " and vchtypeID=" & mytrans.MVchTypeID)
            End If

            ' Defaults describe a normal save: not held, not cancelled, and BlnStockInsert = 1.
            Dim hold As Integer = 0
            Dim cancelled As Integer = 0
            Dim blnQtyAdd As Integer = 1


            ' A held voucher is saved with BlnStockInsert = 0 in the master row, distinguishing it
            ' from normal and cancelled saves, which both write 1.
            If HoldorCancel = "Hold" Then
                hold = 1
                blnQtyAdd = 0

            End If

            ' Cancel leaves BlnStockInsert at 1, so only the cancelled column separates a
            ' cancelled voucher from a normal one in the master row.
            If HoldorCancel = "Cancel" Then
                cancelled = 1
                blnQtyAdd = 1

            End If

            If mblnEditMode = False Then

                ' The type-20 master layout stores three parallel total sets read from dgv by
                ' index. Finished items use 7, 10, 13, 19 and 31 for gross, taxable, non-taxable,
                ' GST and net; raw uses 8, 11, 14, 20 and 32; scrap uses 9, 12, 15, 21 and 33.
                ' Each raw index is the finished index plus one, and each scrap index is the
                ' finished index plus two, while index 16 is the tax amount. Dates are sent as
                ' dd/MMM/yyyy text and times as HH:mm:ss.
                If MParentVchTypeID = 20 Then
                    rs.Execute("insert into " & StrMastertableName & "(InvId,Prefix,AutoNum,CCID,InvNo,InvDate,BillTime,taxmodeID,SalesManID,GrossAmt,TaxAmt,Taxable,NonTaxable,GSTTotal,NetAmount,UserNarration,vchtypeID,sortNUmber,blnHold,RefNo,BillAmt,cancelled,userID,BlnStockInsert,GrossAmtraw,Taxableraw,NonTaxableraw,GSTTotalraw,NetAmountraw,GrossAmtScrap,TaxableScrap,NonTaxableScrap,GSTTotalScrap,NetAmountScrap,SystemName,LastUpdateDate,LastUpdateTime)  values(" & MainID & ",'" & Replace(Trim(txtvchnoPrefix.Text), "'", "''") & "'," & Val(txtVchNo.Text.ToString()) & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",'" & Replace(txtvchnoPrefix.Text.ToString() & txtVchNo.Text.ToString, "'", "''") & "' ,'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "','" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & "," & Val(dgv.GetValue(7).ToString()) & "," & Val(dgv.GetValue(16).ToString()) & "," & Val(dgv.GetValue(10).ToString()) & "," & Val(dgv.GetValue(13).ToString()) & "," & Val(dgv.GetValue(19).ToString()) & "," & Val(dgv.GetValue(31).ToString()) & ",'" & Replace(txtNarration.Text.ToString, "'", "''") & "'," & Val(mytrans.MVchTypeID) & "," & Val(txtVchNo.Text) & "," & hold & ",'" & Replace(txtRefNo.Text.ToString, "'", "''") & "'," & Val(lblBalance.Text) & "," & cancelled & "," & DCSApp.strUserID & "," & blnQtyAdd & "," & Val(dgv.GetValue(8).ToString()) & "," & Val(dgv.GetValue(11).ToString()) & "," & Val(dgv.GetValue(14).ToString()) & "," & Val(dgv.GetValue(20).ToString()) & "," & Val(dgv.GetValue(32).ToString()) & "," & Val(dgv.GetValue(9).ToString()) & "," & Val(dgv.GetValue(12).ToString()) & "," & Val(dgv.GetValue(15).ToString()) & "," & Val(dgv.GetValue(21).ToString()) & "," & Val(dgv.GetValue(33).ToString()) & ",'" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')")
                Else
                    ' Other parent types use the fuller invoice layout. Party, ledger, state and
                    ' payment mode are written as fixed literals, and discounts, round-off, other
                    ' expense, CGST and SGST are all written as 0. The GST total from dgv index 19
                    ' goes into IGSTTotal, and the cost centre is written to both CCID and
                    ' DestCCID.
                    rs.Execute("insert into " & StrMastertableName & "(InvId,LedgerId,Prefix,AutoNum, Party,PartyAddress,PARTYGSTIN,StateID,BillType,PriceListID,CCID,AGENTID,InvNo,InvDate,BillTime,MOP,taxmodeID,SalesManID,GrossAmt,ItemDiscountTotal,TaxAmt,Taxable,NonTaxable,CGSTTotal,SGSTTotal,IGSTTotal,NetAmount,OtherExpense,UserNarration,DiscPer,Discount,CashDiscount,RoundOFF,vchtypeID,sortNUmber,blnHold,EffectiveDate,RefNo,BillAmt,cancelled,userID,GStType,PartyCode,MobileNo,email,DestCCID,AgentCommMode,AgentCommAmount,AgentLID,BlnStockInsert,DeliveryNoteDetails,OrderDetails,ConvertedVchNo, ConvertedVchTypeID,ConvertedParentVchTypeID,SystemName,LastUpdateDate,LastUpdateTime)  values(" & MainID & ",101,'" & Replace(Trim(txtvchnoPrefix.Text), "'", "''") & "'," & Val(txtVchNo.Text.ToString()) & ",'<CUSTOMER>','','',32,'',0," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",0,'" & Replace(txtvchnoPrefix.Text.ToString() & txtVchNo.Text.ToString, "'", "''") & "' ,'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "' ,'Cash','" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "'," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & "," & Val(dgv.GetValue(7).ToString()) & ",0," & Val(dgv.GetValue(16).ToString()) & "," & Val(dgv.GetValue(10).ToString()) & "," & Val(dgv.GetValue(13).ToString()) & ",0,0," & Val(dgv.GetValue(19).ToString()) & "," & Val(dgv.GetValue(31).ToString()) & "," & Val(0) & ",'" & Replace(txtNarration.Text.ToString, "'", "''") & "'," & Val(0) & "," & Val(0) & "," & Val(0) & "," & Val(0) & "," & Val(mytrans.MVchTypeID) & "," & Val(txtVchNo.Text) & "," & hold & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Replace(txtRefNo.Text.ToString, "'", "''") & "'," & Val(lblBalance.Text) & "," & cancelled & "," & DCSApp.strUserID & ",'','','',''," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",'',0,0," & blnQtyAdd & ",'','','',0,0,'" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')")
                End If

                ' RecordCount after Execute is taken as the number of rows the insert affected, so
                ' a successful master insert adds 1 to the counter.
                recordcount = rs.RecordCount
                intcounter = intcounter + recordcount
            Else

                ' The update mirrors the matching insert column for column, except that InvId and
                ' AutoNum are not rewritten. Rows are matched on InvID = Val(txtVchNo.Tag), which
                ' was set equal to MainID just above.
                If MParentVchTypeID = 20 Then
                    rs.Execute("update " & StrMastertableName & " set  Prefix='" & Replace(Trim(txtvchnoPrefix.Text), "'", "''") & "',sortNUmber=" & Val(txtVchNo.Text) & ",CCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",InvNo='" & txtvchnoPrefix.Text.ToString.Replace("'", "''") & Replace(txtVchNo.Text.ToString, "'", "''") & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',BillTime='" & Format(dtpVchTime.Value, "HH:mm:ss") & "',taxmodeID='" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "',SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",GrossAmt=" & Val(dgv.GetValue(7).ToString()) & ",TaxAmt=" & Val(dgv.GetValue(16).ToString()) & ",Taxable=" & Val(dgv.GetValue(10).ToString()) & ",NonTaxable=" & Val(dgv.GetValue(13).ToString()) & ",GSTTotal=" & Val(dgv.GetValue(19).ToString()) & ",NetAmount=" & Val(dgv.GetValue(31).ToString()) & ",UserNarration='" & Replace(txtNarration.Text.ToString, "'", "''") & "',vchtypeID=" & Val(mytrans.MVchTypeID) & ",blnHold=" & hold & ",RefNo='" & Replace(txtRefNo.Text.ToString, "'", "''") & "'  ,BillAmt=" & Val(lblBalance.Text) & ",cancelled=" & cancelled & ",userID=" & DCSApp.strUserID & ",BlnStockInsert=" & blnQtyAdd & ",GrossAmtraw=" & Val(dgv.GetValue(8).ToString()) & ",Taxableraw=" & Val(dgv.GetValue(11).ToString()) & ",NonTaxableraw=" & Val(dgv.GetValue(14).ToString()) & ",GSTTotalraw=" & Val(dgv.GetValue(20).ToString()) & ",NetAmountraw=" & Val(dgv.GetValue(32).ToString()) & ",GrossAmtScrap=" & Val(dgv.GetValue(9).ToString()) & ",TaxableScrap=" & Val(dgv.GetValue(12).ToString()) & ",NonTaxableScrap=" & Val(dgv.GetValue(15).ToString()) & ",GSTTotalScrap=" & Val(dgv.GetValue(21).ToString()) & ",NetAmountScrap=" & Val(dgv.GetValue(33).ToString()) & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'   where InvID=" & Val(txtVchNo.Tag.ToString()))
                Else
                    rs.Execute("update " & StrMastertableName & " set MobileNo='',email='', PartyCode='<CUSTOMER>', Prefix='" & Replace(Trim(txtvchnoPrefix.Text), "'", "''") & "',sortNUmber=" & Val(txtVchNo.Text) & ",LedgerId= 101, Party='<CUSTOMER>',PartyAddress='', PARTYGSTIN ='',StateID=32,BillType='',PriceListID=0,CCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",AGENTID=0,InvNo='" & txtvchnoPrefix.Text.ToString.Replace("'", "''") & Replace(txtVchNo.Text.ToString, "'", "''") & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',BillTime='" & Format(dtpVchTime.Value, "HH:mm:ss") & "',MOP='Cash',taxmodeID='" & cmbTaxMode.ItemData(cmbTaxMode.SelectedIndex) & "',SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",GrossAmt=" & Val(dgv.GetValue(7).ToString()) & ",ItemDiscountTotal=0,TaxAmt=" & Val(dgv.GetValue(16).ToString()) & ",Taxable=" & Val(dgv.GetValue(10).ToString()) & ",NonTaxable=" & Val(dgv.GetValue(13).ToString()) & ",CGSTTotal=0,SGSTTotal=0,IGSTTotal=" & Val(dgv.GetValue(19).ToString()) & ",NetAmount=" & Val(dgv.GetValue(31).ToString()) & ",OtherExpense=0,UserNarration='" & Replace(txtNarration.Text.ToString, "'", "''") & "',DiscPer=0,Discount=0,CashDiscount=0,RoundOFF=0,vchtypeID=" & Val(mytrans.MVchTypeID) & ",blnHold=" & hold & ",RefNo='" & Replace(txtRefNo.Text.ToString, "'", "''") & "',EffectiveDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "'  ,BillAmt=" & Val(lblBalance.Text) & ",cancelled=" & cancelled & ",userID=" & DCSApp.strUserID & ",GStType='',DestCCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",AgentCommMode='',AgentCommAmount=0,AgentLID=0,blnstockinsert=" & blnQtyAdd & ",DeliveryNoteDetails='',OrderDetails='',ConvertedVchNo='', ConvertedVchTypeID=0,ConvertedParentVchTypeID=0,SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where InvID=" & Val(txtVchNo.Tag.ToString()))
                End If

                ' Every existing detail row of this voucher is reset to blndelete = 0. Rows
                ' rewritten by the grid loops below set BlnDelete = 1 again before
                ' sp_DeleteTranItems runs at the end. In edit mode it is this statement's count
                ' that is added, not the master update's, so a voucher with no stored detail rows
                ' adds 0 here.
                rs.Execute("Update " & StrDetailTableName & " Set blndelete = 0 where InvID=" & Val(txtVchNo.Tag.ToString()))
                recordcount = rs.RecordCount
                intcounter = intcounter + recordcount
            End If
            ' A zero count means neither the master insert nor, in edit mode, the detail reset
            ' touched any row. The transaction is rolled back only if one was begun here, and the
            ' user is asked to save again.
            If intcounter = 0 Then

                MsgBox("Please Save again", MsgBoxStyle.Critical)
                If rs.BeginTrans = True Then rs.RollbackTrans = True

                Return False

            End If

            Dim intCntr2 As Integer
            Dim blnQtyIN As Integer

            ' Writes the finished-item grid. Each row with a non-zero item-name Tag becomes one
            ' detail row, and each row's outcome is checked before moving on.
            For intCntr2 = 0 To DGVItem.RowCount - 1
                ' Rows whose item-name Tag is missing, empty or non-numeric give Val = 0 and are
                ' skipped, so blank trailing rows are never written.
                If DGVItem.Item(CItemName, intCntr2).Tag Is Nothing Then DGVItem.Item(CItemName, intCntr2).Tag = ""
                If Val(DGVItem.Item(CItemName, intCntr2).Tag) = 0 Then Continue For
                ' A missing or unparseable expiry is replaced with a fixed default date. This
                ' keeps the CDate calls in the statements below from throwing.
                If DGVItem.Item(CExpiry, intCntr2).Value Is Nothing Then DGVItem.Item(CExpiry, intCntr2).Value = "1-jan-2025"
                If IsDate(DGVItem.Item(CExpiry, intCntr2).Value.ToString) = False Then
                    DGVItem.Item(CExpiry, intCntr2).Value = "1-jan-2025"
                End If

                ' A detail-ID Tag of 0 marks a line that has no stored detail row yet. In edit
                ' mode such a line is inserted rather than updated.
                If DGVItem.Item(cItemID, intCntr2).Tag Is Nothing Then DGVItem.Item(cItemID, intCntr2).Tag = 0
                ' strbatch first holds the raw barcode cell text, which the weighted-average
                ' lookup needs. It is then replaced with the batch code for the BatchCode column,
                ' while BatchUnique still receives the untouched barcode text.
                Dim strbatch As String = DGVItem.Item(cBarCode, intCntr2).Value.ToString


                Dim WeightedAvgrate As Double
                Dim cRate As String
                ' cRate is spliced unquoted into BaseCRate. For parent types 1 and 3 it is a plain
                ' number. For every other type it is SQL text evaluated by the server when the
                ' statement runs. Example: ItemCode Tag 345 with cost rate 12.5 gives
                ' "dbo.getbaseCrate(345,12.5)".
                Select Case mytrans.MParentVchTypeID
                    Case 1, 3
                        'WITH subquery
                        Dim rs As New sqlControl
                        ' The Dim inside this Case declares a separate local rs for this block
                        ' only, so the lookup does not disturb the transaction object used for the
                        ' writes after End Select. Ordering by vchdate descending makes the first
                        ' row the newest WAC rate on or before the voucher date.
                        rs.Open("select WACrate from tblStockAvgPerday where vchdate < = '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and batchunique =(select m.batchunique from tblitemstock M where m.Unitid = 0 and m.batchunique ='" & strbatch.Replace("'", "''") & "' or m.Unit2Batchunique ='" & strbatch.Replace("'", "''") & "' or m.Unit3BatchUnique = '" & strbatch.Replace("'", "''") & "' )  and Itemid = " & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString).ToString & " order by vchdate desc")
                        If Not rs.eof Then
                            WeightedAvgrate = rs("WACrate")
                        Else
                            ' With no stored average for that batch and item on or before the
                            ' voucher date, the grid's own cost rate is used instead.
                            WeightedAvgrate = Val(DGVItem.Item(cCrate, intCntr2).Value.ToString)
                        End If

                        cRate = WeightedAvgrate.ToString

                    Case Else
                        WeightedAvgrate = Val(DGVItem.Item(cCrate, intCntr2).Value.ToString)
                        cRate = "dbo.getbaseCrate(" & Val(DGVItem.Item(CItemCode, intCntr2).Tag.ToString) & "," & Val(DGVItem.Item(cCrate, intCntr2).Value.ToString) & ")"

                End Select
                ' GetbatchCodefrombatchMRP maps the barcode text to the value stored in BatchCode.
                ' Its input is read again from the cell, not taken from strbatch.
                strbatch = GetbatchCodefrombatchMRP(DGVItem.Item(cBarCode, intCntr2).Value.ToString)


                ' blnQtyIN is the stock-direction flag written with each detail row. Types 20 and
                ' all others give 1, and type 41 gives 1 only for a positive quantity. Example:
                ' under type 41 a quantity of -3 gives 0, and 5 gives 1.
                blnQtyIN = 0
                Select Case mytrans.MParentVchTypeID
                    Case 20
                        blnQtyIN = 1
                    Case 41
                        If Val(DGVItem.Item(cQty, intCntr2).Value.ToString()) > 0 Then
                            blnQtyIN = 1
                        Else
                            blnQtyIN = 0
                        End If
                    Case Else
                        blnQtyIN = 1
                End Select

                ' A row is inserted when the voucher is new or the row has no stored detail ID;
                ' otherwise its existing detail row is updated by that ID.
                If mblnEditMode = False Or Val(DGVItem.Item(cItemID, intCntr2).Tag) = 0 Then

                    If MParentVchTypeID = 20 Then


                        ' Type-20 finished rows are stored with intItemType 0, BlnDelete 1 and
                        ' GroupItemID 0. Rate is read from grid column index 10. The cGSTTaxPer
                        ' cell's Value goes to GSTTaxAmt and its Tag to GSTTaxPer. Likewise
                        ' cCCessPer and cCCompCessQty supply the percentage from Value and the
                        ' amount from Tag.
                        rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,Rate,MRP,ITaxableAmount,TaxPer,TaxAmount,GSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate,CRate,BatchUnique,blnQtyIN,Unit,ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer,IQtyCompCessAmt,GSTTaxPer,StockMRP,BaseCRate,InonTaxableAmount,intItemType,BlnDelete,GroupItemID) Values (" & MainID & "," & Val(DGVItem.Item(CSlNo, intCntr2).Value.ToString) & ",'" & Replace(strbatch, "'", "''") & "','" & Format(CDate(DGVItem.Item(CExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "'," & Val(DGVItem.Item(CUnit, intCntr2).Tag.ToString()) & ",'" & Replace(DGVItem.Item(CSerialNo, intCntr2).Value.ToString(), "'", "''") & "'," & Val(DGVItem.Item(cQty, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(10, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cMRP, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(ctaxable, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(ctaxPer, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(ctax, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cNetAmount, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cRateinclusive, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cPrate, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cCrate, intCntr2).Value.ToString) & ",'" & Replace(DGVItem.Item(cBarCode, intCntr2).Value.ToString, "'", "''") & "'," & blnQtyIN & ",'" & Replace(DGVItem.Item(CUnit, intCntr2).Value.ToString, "'", "''") & "'," & Val(DGVItem.Item(CItemCode, intCntr2).Tag.ToString()) & "," & Val(DGVItem.Item(cCCessPer, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cCCessPer, intCntr2).Tag.ToString) & "," & Val(DGVItem.Item(cCCompCessQty, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cCCompCessQty, intCntr2).Tag.ToString) & "," & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Tag.ToString) & "," & Val(DGVItem.Item(cStockMRP, intCntr2).Value.ToString()) & "," & cRate & "," & Val(DGVItem.Item(cNonTaxable, intCntr2).Value) & ",0,1,0)")

                    Else
                        ' The non-type-20 layout adds StockQty and EnteredQty, writes Free and
                        ' every discount field as 0, and puts the GST amount into IGSTTaxAmt with
                        ' CGST and SGST as 0. It writes no intItemType column and sets blndelete
                        ' to 1.
                        rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,StockQty,EnteredQty,Free,Rate,MRP,IrateDiscPer,ItemDiscountPer,ItemDiscount,Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate,CRate,BatchUnique,blnQtyIN,Unit,ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer,IQtyCompCessAmt,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,StockMRP,BaseCRate,InonTaxableAmount,IAgentCommPercent,StrOfferDetails,BlnOfferItem,blndelete) Values (" & MainID & "," & Val(DGVItem.Item(CSlNo, intCntr2).Value.ToString) & ",'" & Replace(strbatch, "'", "''") & "','" & Format(CDate(DGVItem.Item(CExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "'," & Val(DGVItem.Item(CUnit, intCntr2).Tag.ToString()) & ",'" & Replace(DGVItem.Item(CSerialNo, intCntr2).Value.ToString(), "'", "''") & "'," & Val(DGVItem.Item(cQty, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cStockQty, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cEnteredQty, intCntr2).Value.ToString()) & ",0," & Val(DGVItem.Item(10, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cMRP, intCntr2).Value.ToString()) & ",0,0,0,0," & Val(DGVItem.Item(ctaxable, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(ctaxPer, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(ctax, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Value.ToString) & ",0,0," & Val(DGVItem.Item(cNetAmount, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cRateinclusive, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cPrate, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(cCrate, intCntr2).Value.ToString) & ",'" & Replace(DGVItem.Item(cBarCode, intCntr2).Value.ToString, "'", "''") & "'," & blnQtyIN & ",'" & Replace(DGVItem.Item(CUnit, intCntr2).Value.ToString, "'", "''") & "'," & Val(DGVItem.Item(CItemCode, intCntr2).Tag.ToString()) & "," & Val(DGVItem.Item(cCCessPer, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cCCessPer, intCntr2).Tag.ToString) & "," & Val(DGVItem.Item(cCCompCessQty, intCntr2).Value.ToString) & "," & Val(DGVItem.Item(cCCompCessQty, intCntr2).Tag.ToString) & ",0,0," & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Tag.ToString) & "," & Val(DGVItem.Item(cStockMRP, intCntr2).Value.ToString()) & "," & cRate & "," & Val(DGVItem.Item(cNonTaxable, intCntr2).Value) & "," & Val(0) & ",'',0,1)")


                    End If

                    ' The stock procedure is called with item ID, serial number, master key and
                    ' parent type. Because it is the last Execute before the check below, its
                    ' RecordCount is the one tested and added to the counter, not the insert's.
                    rs.Execute("exec Sp_InsertItemStock " & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(CSlNo, intCntr2).Value.ToString) & ", " & Val(MainID) & "," & mytrans.MParentVchTypeID)
                Else
                    If MParentVchTypeID = 20 Then
                        ' The update rewrites the same columns as the type-20 insert except InvID,
                        ' targeting the stored detail row whose ID is held in the item-ID cell's
                        ' Tag. Setting BlnDelete back to 1 marks the row as still in use after the
                        ' earlier reset to 0.
                        rs.Execute("Update " & StrDetailTableName & " SET SlNo=" & Val(DGVItem.Item(CSlNo, intCntr2).Value.ToString) & ",BatchCode='" & Replace(strbatch, "'", "''") & "',Expiry='" & Format(CDate(DGVItem.Item(CExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "',UnitId=" & Val(DGVItem.Item(CUnit, intCntr2).Tag.ToString()) & ",SerialNos='" & Replace(DGVItem.Item(CSerialNo, intCntr2).Value.ToString(), "'", "''") & "',Qty=" & Val(DGVItem.Item(cQty, intCntr2).Value.ToString) & ",Rate=" & Val(DGVItem.Item(10, intCntr2).Value.ToString()) & ",MRP=" & Val(DGVItem.Item(cMRP, intCntr2).Value.ToString()) & ",ITaxableAmount=" & Val(DGVItem.Item(ctaxable, intCntr2).Value.ToString) & ",TaxPer=" & Val(DGVItem.Item(ctaxPer, intCntr2).Value.ToString) & ",TaxAmount=" & Val(DGVItem.Item(ctax, intCntr2).Value.ToString) & ",GSTTaxAmt=" & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Value.ToString) & ",INetAmount=" & Val(DGVItem.Item(cNetAmount, intCntr2).Value.ToString) & ",ItemId=" & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString) & ",RateInclusive=" & Val(DGVItem.Item(cRateinclusive, intCntr2).Value.ToString()) & ",Prate=" & Val(DGVItem.Item(cPrate, intCntr2).Value.ToString()) & ",CRate=" & Val(DGVItem.Item(cCrate, intCntr2).Value.ToString) & ",BatchUnique='" & Replace(DGVItem.Item(cBarCode, intCntr2).Value.ToString, "'", "''") & "',blnQtyIN=" & blnQtyIN & ",Unit='" & Replace(DGVItem.Item(CUnit, intCntr2).Value.ToString, "'", "''") & "',ItemStockID=" & Val(DGVItem.Item(CItemCode, intCntr2).Tag.ToString()) & ",IcessPercent=" & Val(DGVItem.Item(cCCessPer, intCntr2).Value.ToString) & ",IcessAmt=" & Val(DGVItem.Item(cCCessPer, intCntr2).Tag.ToString) & ",IQtyCompCessPer=" & Val(DGVItem.Item(cCCompCessQty, intCntr2).Value.ToString) & ",IQtyCompCessAmt=" & Val(DGVItem.Item(cCCompCessQty, intCntr2).Tag.ToString) & ",GSTTaxPer=" & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Tag.ToString) & ",StockMRP=" & Val(DGVItem.Item(cStockMRP, intCntr2).Value.ToString()) & ",BaseCRate=" & cRate & ",InonTaxableAmount=" & Val(DGVItem.Item(cNonTaxable, intCntr2).Value) & ",intItemType=0, BlnDelete = 1,GroupItemID=0   Where ID = " & Val(DGVItem.Item(cItemID, intCntr2).Tag.ToString()))
                    Else
                        rs.Execute("Update " & StrDetailTableName & " SET SlNo =" & Val(DGVItem.Item(CSlNo, intCntr2).Value.ToString) & " ,BatchCode ='" & Replace(strbatch, "'", "''") & "' ,Expiry='" & Format(CDate(DGVItem.Item(CExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "',SerialNos = '" & Replace(DGVItem.Item(CSerialNo, intCntr2).Value.ToString, "'", "''") & "',Qty=" & Val(DGVItem.Item(cQty, intCntr2).Value.ToString) & ",Free=0,Rate=" & Val(DGVItem.Item(10, intCntr2).Value.ToString) & ",MRP=" & Val(DGVItem.Item(cMRP, intCntr2).Value.ToString) & ",UnitId =" & Val(DGVItem.Item(CUnit, intCntr2).Tag.ToString()) & ",IrateDiscPer=0,ItemDiscountPer = 0,ItemDiscount = 0,Discount=0,ITaxableAmount=" & Val(DGVItem.Item(ctaxable, intCntr2).Value.ToString) & ",TaxPer=" & Val(DGVItem.Item(ctaxPer, intCntr2).Value.ToString) & ",TaxAmount=" & Val(DGVItem.Item(ctax, intCntr2).Value.ToString) & ",IGSTTaxAmt=" & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Value.ToString) & ",SGSTTaxAmt=0,CGSTTaxAmt=0,INetAmount=" & Val(DGVItem.Item(cNetAmount, intCntr2).Value.ToString) & ",ItemId=" & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString) & ",RateInclusive=" & Val(DGVItem.Item(cRateinclusive, intCntr2).Value.ToString()) & ",Prate=" & Val(DGVItem.Item(cPrate, intCntr2).Value.ToString()) & ",CRate=" & Val(DGVItem.Item(cCrate, intCntr2).Value.ToString) & ",BatchUnique ='" & Replace(DGVItem.Item(cBarCode, intCntr2).Value.ToString, "'", "''") & "',blnQtyIN = " & blnQtyIN & ",Unit='" & Replace(DGVItem.Item(CUnit, intCntr2).Value.ToString, "'", "''") & "',ItemStockID=" & Val(DGVItem.Item(CItemCode, intCntr2).Tag.ToString()) & ",IcessPercent = " & Val(DGVItem.Item(cCCessPer, intCntr2).Value.ToString) & ",IcessAmt=" & Val(DGVItem.Item(cCCessPer, intCntr2).Tag.ToString) & ",IQtyCompCessPer = " & Val(DGVItem.Item(cCCompCessQty, intCntr2).Value.ToString) & ",IQtyCompCessAmt=" & Val(DGVItem.Item(cCCompCessQty, intCntr2).Tag.ToString) & ",CGSTTaxPer=" & Val(0) & ",SGSTTaxPer=" & Val(0) & ",IGSTTaxPer=" & Val(DGVItem.Item(cGSTTaxPer, intCntr2).Tag.ToString) & ",StockMRP =" & Val(DGVItem.Item(cStockMRP, intCntr2).Value.ToString()) & ",BaseCRate=" & cRate & ",InonTaxableAmount=" & Val(DGVItem.Item(cNonTaxable, intCntr2).Value) & ",IAgentCommPercent=0,StrOfferDetails='',BlnOfferItem=0 , BlnDelete = 1 where ID = " & Val(DGVItem.Item(cItemID, intCntr2).Tag.ToString()))


                    End If

                    ' Updated rows pass Val(txtVchNo.Tag) as the master key, which equals MainID
                    ' because of the earlier Tag assignment.
                    rs.Execute("exec Sp_InsertItemStock " & Val(DGVItem.Item(cItemID, intCntr2).Value.ToString()) & "," & Val(DGVItem.Item(CSlNo, intCntr2).Value.ToString) & ", " & Val(txtVchNo.Tag) & "," & mytrans.MParentVchTypeID)
                End If
                ' A zero count from the last statement shows the sqlControl's exception text and
                ' then throws. The catch block below turns this into a rollback and a False
                ' result.
                If rs.RecordCount = 0 Then
                    MsgBox("Unable to update to  Database tables" & rs.Exception, MsgBoxStyle.OkOnly)


                    Dim ex1 As New Exception("Unable to update to  Database tables")
                    Throw ex1
                End If

                recordcount = rs.RecordCount
                intcounter = intcounter + recordcount
            Next

            ' Raw-material rows, and scrap rows when enabled, are written only for parent type 20,
            ' into the same detail table under the same master key.
            If MParentVchTypeID = 20 Then
                intCntr2 = 0
                For intCntr2 = 0 To dgvItemRaw.RowCount - 1
                    ' Blank raw rows are skipped and missing expiries defaulted, exactly as in the
                    ' finished-item loop.
                    If dgvItemRaw.Item(cRawItemName, intCntr2).Tag Is Nothing Then dgvItemRaw.Item(cRawItemName, intCntr2).Tag = ""
                    If Val(dgvItemRaw.Item(cRawItemName, intCntr2).Tag) = 0 Then Continue For
                    If dgvItemRaw.Item(cRawExpiry, intCntr2).Value Is Nothing Then dgvItemRaw.Item(cRawExpiry, intCntr2).Value = "1-jan-2025"
                    If IsDate(dgvItemRaw.Item(cRawExpiry, intCntr2).Value.ToString) = False Then
                        dgvItemRaw.Item(cRawExpiry, intCntr2).Value = "1-jan-2025"
                    End If

                    If dgvItemRaw.Item(cRawItemID, intCntr2).Tag Is Nothing Then dgvItemRaw.Item(cRawItemID, intCntr2).Tag = 0
                    ' As in the finished loop, strbatch holds the barcode text for the rate lookup
                    ' before being replaced with the batch code.
                    Dim strbatch As String = dgvItemRaw.Item(cRawBarCode, intCntr2).Value.ToString


                    Dim WeightedAvgrate As Double
                    Dim cRate As String
                    ' Inside this type-20-only block the Case 1, 3 arm cannot match, so raw rows
                    ' always take the dbo.getbaseCrate expression built from the raw grid's
                    ' ItemCode Tag and cost rate.
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3
                            'WITH subquery
                            Dim rs As New sqlControl
                            rs.Open("select WACrate from tblStockAvgPerday where vchdate < = '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and batchunique =(select m.batchunique from tblitemstock M where m.Unitid = 0 and m.batchunique ='" & strbatch.Replace("'", "''") & "' or m.Unit2Batchunique ='" & strbatch.Replace("'", "''") & "' or m.Unit3BatchUnique = '" & strbatch.Replace("'", "''") & "' )  and Itemid = " & Val(dgvItemRaw.Item(cRawItemID, intCntr2).Value.ToString).ToString & " order by vchdate desc")
                            If Not rs.eof Then
                                WeightedAvgrate = rs("WACrate")
                            Else
                                WeightedAvgrate = Val(dgvItemRaw.Item(cRawCrate, intCntr2).Value.ToString)
                            End If

                            cRate = WeightedAvgrate.ToString

                        Case Else
                            WeightedAvgrate = Val(dgvItemRaw.Item(cRawCrate, intCntr2).Value.ToString)
                            cRate = "dbo.getbaseCrate(" & Val(dgvItemRaw.Item(cRawItemCode, intCntr2).Tag.ToString) & "," & Val(dgvItemRaw.Item(cRawCrate, intCntr2).Value.ToString) & ")"


                    End Select
                    strbatch = GetbatchCodefrombatchMRP(dgvItemRaw.Item(cRawBarCode, intCntr2).Value.ToString)


                    ' Only the Case 20 arm can run here, so raw rows are always stored with
                    ' blnQtyIN = 0, the opposite direction to finished and scrap rows.
                    Select Case mytrans.MParentVchTypeID
                        Case 20
                            blnQtyIN = 0
                        Case 41
                            If Val(DGVItem.Item(cQty, intCntr2).Value.ToString()) > 0 Then
                                blnQtyIN = 1

                            Else
                                blnQtyIN = 0
                            End If
                        Case Else
                            blnQtyIN = 1




                    End Select

                    ' Raw inserts are stored with intItemType 1 and BlnDelete 1. They carry
                    ' FinishedItemID, FinishedItemStockID and GroupItemID from the raw grid, which
                    ' tie each consumed row to a finished line.
                    If mblnEditMode = False Or Val(dgvItemRaw.Item(cRawItemID, intCntr2).Tag) = 0 Then

                        rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,Rate,MRP,ITaxableAmount,TaxPer,TaxAmount,GSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate,CRate,BatchUnique,blnQtyIN,Unit,ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer,IQtyCompCessAmt,GSTTaxPer,StockMRP,BaseCRate,InonTaxableAmount,intItemType,FinishedItemID,FinishedItemStockID,BlnDelete,GroupItemID) Values (" & MainID & "," & Val(dgvItemRaw.Item(cRawSlNo, intCntr2).Value.ToString) & ",'" & Replace(strbatch, "'", "''") & "','" & Format(CDate(dgvItemRaw.Item(cRawExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "'," & Val(dgvItemRaw.Item(cRawUnit, intCntr2).Tag.ToString()) & ",'" & Replace(dgvItemRaw.Item(cRawSerialNo, intCntr2).Value.ToString(), "'", "''") & "'," & Val(dgvItemRaw.Item(cRawQty, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawRate, intCntr2).Value.ToString()) & "," & Val(dgvItemRaw.Item(cRawMRP, intCntr2).Value.ToString()) & "," & Val(dgvItemRaw.Item(cRawtaxable, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawtaxPer, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawtax, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawGSTTaxPer, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawNetAmount, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawItemID, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawRateinclusive, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawPrate, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawCrate, intCntr2).Value.ToString()) & ",'" & Replace(dgvItemRaw.Item(cRawBarCode, intCntr2).Value.ToString, "'", "''") & "'," & blnQtyIN & ",'" & Replace(dgvItemRaw.Item(cRawUnit, intCntr2).Value.ToString, "'", "''") & "'," & Val(dgvItemRaw.Item(cRawItemCode, intCntr2).Tag.ToString()) & "," & Val(dgvItemRaw.Item(cRawCCessPer, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawCCessPer, intCntr2).Tag.ToString) & "," & Val(dgvItemRaw.Item(cRawCCompCessQty, intCntr2).Value.ToString) & "," & Val(dgvItemRaw.Item(cRawCCompCessQty, intCntr2).Tag.ToString) & "," & Val(dgvItemRaw.Item(cRawGSTTaxPer, intCntr2).Tag.ToString) & "," & Val(dgvItemRaw.Item(cRawStockMRP, intCntr2).Value.ToString()) & "," & cRate & "," & Val(dgvItemRaw.Item(cRawNonTaxable, intCntr2).Value) & ",1," & Val(dgvItemRaw.Item(cRawFinishedItemID, intCntr2).Value) & "," & Val(dgvItemRaw.Item(cRawFinishedItemStockID, intCntr2).Value) & ",1," & Val(dgvItemRaw.Item(cRawGroupItemID, intCntr2).Value) & ")")


                        ' As for finished items, the stock procedure follows each raw insert, and
                        ' its count is what the check below sees.
                        rs.Execute("exec Sp_InsertItemStock " & Val(dgvItemRaw.Item(cRawItemID, intCntr2).Value.ToString()) & "," & Val(dgvItemRaw.Item(cRawSlNo, intCntr2).Value.ToString) & ", " & Val(MainID) & "," & mytrans.MParentVchTypeID)
                    Else

                        ' The raw update keeps intItemType 1 and rewrites the link columns from
                        ' the grid, so editing can re-point a raw row at a different finished
                        ' item.
                        rs.Execute("Update " & StrDetailTableName & " SET SlNo=" & Val(dgvItemRaw.Item(cRawSlNo, intCntr2).Value.ToString) & ",BatchCode='" & Replace(strbatch, "'", "''") & "',Expiry='" & Format(CDate(dgvItemRaw.Item(cRawExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "',UnitId=" & Val(dgvItemRaw.Item(cRawUnit, intCntr2).Tag.ToString()) & ",SerialNos='" & Replace(dgvItemRaw.Item(cRawSerialNo, intCntr2).Value.ToString(), "'", "''") & "',Qty=" & Val(dgvItemRaw.Item(cRawQty, intCntr2).Value.ToString) & ",Rate=" & Val(dgvItemRaw.Item(cRawRate, intCntr2).Value.ToString()) & ",MRP=" & Val(dgvItemRaw.Item(cRawMRP, intCntr2).Value.ToString()) & ",ITaxableAmount=" & Val(dgvItemRaw.Item(cRawtaxable, intCntr2).Value.ToString) & ",TaxPer=" & Val(dgvItemRaw.Item(cRawtaxPer, intCntr2).Value.ToString) & ",TaxAmount=" & Val(dgvItemRaw.Item(cRawtax, intCntr2).Value.ToString) & ",GSTTaxAmt=" & Val(dgvItemRaw.Item(cRawGSTTaxPer, intCntr2).Value.ToString) & ",INetAmount=" & Val(dgvItemRaw.Item(cRawNetAmount, intCntr2).Value.ToString) & ",ItemId=" & Val(dgvItemRaw.Item(cRawItemID, intCntr2).Value.ToString) & ",RateInclusive=" & Val(dgvItemRaw.Item(cRawRateinclusive, intCntr2).Value.ToString()) & ",Prate=" & Val(dgvItemRaw.Item(cRawPrate, intCntr2).Value.ToString()) & ",CRate=" & Val(dgvItemRaw.Item(cRawCrate, intCntr2).Value.ToString) & ",BatchUnique='" & Replace(dgvItemRaw.Item(cRawBarCode, intCntr2).Value.ToString, "'", "''") & "',blnQtyIN=" & blnQtyIN & ",Unit='" & Replace(dgvItemRaw.Item(cRawUnit, intCntr2).Value.ToString, "'", "''") & "',ItemStockID=" & Val(dgvItemRaw.Item(cRawItemCode, intCntr2).Tag.ToString()) & ",IcessPercent=" & Val(dgvItemRaw.Item(cRawCCessPer, intCntr2).Value.ToString) & ",IcessAmt=" & Val(dgvItemRaw.Item(cRawCCessPer, intCntr2).Tag.ToString) & ",IQtyCompCessPer=" & Val(dgvItemRaw.Item(cRawCCompCessQty, intCntr2).Value.ToString) & ",IQtyCompCessAmt=" & Val(dgvItemRaw.Item(cRawCCompCessQty, intCntr2).Tag.ToString) & ",GSTTaxPer=" & Val(dgvItemRaw.Item(cRawGSTTaxPer, intCntr2).Tag.ToString) & ",StockMRP=" & Val(dgvItemRaw.Item(cRawStockMRP, intCntr2).Value.ToString()) & ",BaseCRate=" & cRate & ",InonTaxableAmount=" & Val(dgvItemRaw.Item(cRawNonTaxable, intCntr2).Value) & ",intItemType=1,FinishedItemID=" & Val(dgvItemRaw.Item(cRawFinishedItemID, intCntr2).Value) & ",FinishedItemStockID=" & Val(dgvItemRaw.Item(cRawFinishedItemStockID, intCntr2).Value) & ", BlnDelete = 1 ,GroupItemID=" & Val(dgvItemRaw.Item(cRawGroupItemID, intCntr2).Value) & " Where ID = " & Val(dgvItemRaw.Item(cRawItemID, intCntr2).Tag.ToString()))

                        rs.Execute("exec Sp_InsertItemStock " & Val(dgvItemRaw.Item(cRawItemID, intCntr2).Value.ToString()) & "," & Val(dgvItemRaw.Item(cRawSlNo, intCntr2).Value.ToString) & ", " & Val(txtVchNo.Tag) & "," & mytrans.MParentVchTypeID)
                    End If

                    ' A raw row whose last statement reports no affected rows aborts the whole
                    ' save through the same throw-and-rollback path.
                    If rs.RecordCount = 0 Then
                        MsgBox("Unable to update to  Database tables" & rs.Exception, MsgBoxStyle.OkOnly)

                        Dim ex1 As New Exception("Unable to update to  Database tables")
                        Throw ex1
                    End If

                    recordcount = rs.RecordCount
                    intcounter = intcounter + recordcount
                Next

                ' Scrap rows are written only when mytrans.blnshowscrap is True; otherwise the
                ' scrap grid is ignored even for type 20.
                If mytrans.blnshowscrap = True Then
                    For intCntr2 = 0 To dgvItemScrap.RowCount - 1
                        ' Blank scrap rows are skipped and missing expiries defaulted, exactly as
                        ' in the other two loops.
                        If dgvItemScrap.Item(cScrapItemName, intCntr2).Tag Is Nothing Then dgvItemScrap.Item(cScrapItemName, intCntr2).Tag = ""
                        If Val(dgvItemScrap.Item(cScrapItemName, intCntr2).Tag) = 0 Then Continue For
                        If dgvItemScrap.Item(cScrapExpiry, intCntr2).Value Is Nothing Then dgvItemScrap.Item(cScrapExpiry, intCntr2).Value = "1-jan-2025"
                        If IsDate(dgvItemScrap.Item(cScrapExpiry, intCntr2).Value.ToString) = False Then
                            dgvItemScrap.Item(cScrapExpiry, intCntr2).Value = "1-jan-2025"
                        End If

                        If dgvItemScrap.Item(cScrapItemID, intCntr2).Tag Is Nothing Then dgvItemScrap.Item(cScrapItemID, intCntr2).Tag = 0
                        Dim strbatch As String = dgvItemScrap.Item(cScrapBarCode, intCntr2).Value.ToString


                        Dim WeightedAvgrate As Double
                        Dim cRate As String
                        ' As with raw rows, only the Case Else arm can match in this block, so
                        ' scrap rows also take the dbo.getbaseCrate expression.
                        Select Case mytrans.MParentVchTypeID
                            Case 1, 3
                                'WITH subquery
                                Dim rs As New sqlControl
                                rs.Open("select WACrate from tblStockAvgPerday where vchdate < = '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and batchunique =(select m.batchunique from tblitemstock M where m.Unitid = 0 and m.batchunique ='" & strbatch.Replace("'", "''") & "' or m.Unit2Batchunique ='" & strbatch.Replace("'", "''") & "' or m.Unit3BatchUnique = '" & strbatch.Replace("'", "''") & "' )  and Itemid = " & Val(dgvItemScrap.Item(cScrapItemID, intCntr2).Value.ToString).ToString & " order by vchdate desc")
                                If Not rs.eof Then
                                    WeightedAvgrate = rs("WACrate")
                                Else
                                    WeightedAvgrate = Val(dgvItemScrap.Item(cScrapCrate, intCntr2).Value.ToString)
                                End If

                                cRate = WeightedAvgrate.ToString

                            Case Else
                                WeightedAvgrate = Val(dgvItemScrap.Item(cScrapCrate, intCntr2).Value.ToString)
                                cRate = "dbo.getbaseCrate(" & Val(dgvItemScrap.Item(cScrapItemCode, intCntr2).Tag.ToString) & "," & Val(dgvItemScrap.Item(cScrapCrate, intCntr2).Value.ToString) & ")"


                        End Select
                        strbatch = GetbatchCodefrombatchMRP(dgvItemScrap.Item(cScrapBarCode, intCntr2).Value.ToString)

                        ' Only Case 20 applies here, so scrap rows are stored with blnQtyIN = 1,
                        ' the same direction as finished items.
                        Select Case mytrans.MParentVchTypeID
                            Case 20
                                blnQtyIN = 1
                            Case 41
                                If Val(DGVItem.Item(cQty, intCntr2).Value.ToString()) > 0 Then
                                    blnQtyIN = 1

                                Else
                                    blnQtyIN = 0
                                End If
                            Case Else
                                blnQtyIN = 1

                        End Select
                        ' Scrap rows use intItemType 2 and GroupItemID 0, and no stock procedure
                        ' call follows them. The check below therefore tests the insert or update
                        ' itself. The insert names no BlnDelete column; the update sets it to 1.
                        If mblnEditMode = False Or Val(dgvItemScrap.Item(cScrapItemID, intCntr2).Tag) = 0 Then
                            rs.Execute("Insert into " & StrDetailTableName & " (InvID,SlNo,BatchCode,Expiry,UnitId,SerialNos,Qty,Rate,MRP,ITaxableAmount,TaxPer,TaxAmount,GSTTaxAmt,INetAmount,ItemId,RateInclusive,Prate,CRate,BatchUnique,blnQtyIN,Unit,ItemStockID,IcessPercent,IcessAmt,IQtyCompCessPer,IQtyCompCessAmt,GSTTaxPer,StockMRP,BaseCRate,InonTaxableAmount,intItemType,GroupItemID) Values (" & MainID & "," & Val(dgvItemScrap.Item(cScrapSlNo, intCntr2).Value.ToString) & ",'" & Replace(strbatch, "'", "''") & "','" & Format(CDate(dgvItemScrap.Item(cScrapExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "'," & Val(dgvItemScrap.Item(cScrapUnit, intCntr2).Tag.ToString()) & ",'" & Replace(dgvItemScrap.Item(cScrapSerialNo, intCntr2).Value.ToString(), "'", "''") & "'," & Val(dgvItemScrap.Item(cScrapQty, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapRate, intCntr2).Value.ToString()) & "," & Val(dgvItemScrap.Item(cScrapMRP, intCntr2).Value.ToString()) & "," & Val(dgvItemScrap.Item(cScraptaxable, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScraptaxPer, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScraptax, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapGSTTaxPer, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapNetAmount, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapItemID, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapRateinclusive, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapPrate, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapCrate, intCntr2).Value.ToString()) & ",'" & Replace(dgvItemScrap.Item(cScrapBarCode, intCntr2).Value.ToString, "'", "''") & "'," & blnQtyIN & ",'" & Replace(dgvItemScrap.Item(cScrapUnit, intCntr2).Value.ToString, "'", "''") & "'," & Val(dgvItemScrap.Item(cScrapItemCode, intCntr2).Tag.ToString()) & "," & Val(dgvItemScrap.Item(cScrapCCessPer, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapCCessPer, intCntr2).Tag.ToString) & "," & Val(dgvItemScrap.Item(cScrapCCompCessQty, intCntr2).Value.ToString) & "," & Val(dgvItemScrap.Item(cScrapCCompCessQty, intCntr2).Tag.ToString) & "," & Val(dgvItemScrap.Item(cScrapGSTTaxPer, intCntr2).Tag.ToString) & "," & Val(dgvItemScrap.Item(cScrapStockMRP, intCntr2).Value.ToString()) & "," & cRate & "," & Val(dgvItemScrap.Item(cScrapNonTaxable, intCntr2).Value) & ",2,0)")


                        Else
                            rs.Execute("Update " & StrDetailTableName & " SET SlNo=" & Val(dgvItemScrap.Item(cScrapSlNo, intCntr2).Value.ToString) & ",BatchCode='" & Replace(strbatch, "'", "''") & "',Expiry='" & Format(CDate(dgvItemScrap.Item(cScrapExpiry, intCntr2).Value.ToString), "dd/MMM/yyyy") & "',UnitId=" & Val(dgvItemScrap.Item(cScrapUnit, intCntr2).Tag.ToString()) & ",SerialNos='" & Replace(dgvItemScrap.Item(cScrapSerialNo, intCntr2).Value.ToString(), "'", "''") & "',Qty=" & Val(dgvItemScrap.Item(cScrapQty, intCntr2).Value.ToString) & ",Rate=" & Val(dgvItemScrap.Item(cScrapRate, intCntr2).Value.ToString()) & ",MRP=" & Val(dgvItemScrap.Item(cScrapMRP, intCntr2).Value.ToString()) & ",ITaxableAmount=" & Val(dgvItemScrap.Item(cScraptaxable, intCntr2).Value.ToString) & ",TaxPer=" & Val(dgvItemScrap.Item(cScraptaxPer, intCntr2).Value.ToString) & ",TaxAmount=" & Val(dgvItemScrap.Item(cScraptax, intCntr2).Value.ToString) & ",GSTTaxAmt=" & Val(dgvItemScrap.Item(cScrapGSTTaxPer, intCntr2).Value.ToString) & ",INetAmount=" & Val(dgvItemScrap.Item(cScrapNetAmount, intCntr2).Value.ToString) & ",ItemId=" & Val(dgvItemScrap.Item(cScrapItemID, intCntr2).Value.ToString) & ",RateInclusive=" & Val(dgvItemScrap.Item(cScrapRateinclusive, intCntr2).Value.ToString()) & ",Prate=" & Val(dgvItemScrap.Item(cScrapPrate, intCntr2).Value.ToString()) & ",CRate=" & Val(dgvItemScrap.Item(cScrapCrate, intCntr2).Value.ToString) & ",BatchUnique='" & Replace(dgvItemScrap.Item(cScrapBarCode, intCntr2).Value.ToString, "'", "''") & "',blnQtyIN=" & blnQtyIN & ",Unit='" & Replace(dgvItemScrap.Item(cScrapUnit, intCntr2).Value.ToString, "'", "''") & "',ItemStockID=" & Val(dgvItemScrap.Item(cScrapItemCode, intCntr2).Tag.ToString()) & ",IcessPercent=" & Val(dgvItemScrap.Item(cScrapCCessPer, intCntr2).Value.ToString) & ",IcessAmt=" & Val(dgvItemScrap.Item(cScrapCCessPer, intCntr2).Tag.ToString) & ",IQtyCompCessPer=" & Val(dgvItemScrap.Item(cScrapCCompCessQty, intCntr2).Value.ToString) & ",IQtyCompCessAmt=" & Val(dgvItemScrap.Item(cScrapCCompCessQty, intCntr2).Tag.ToString) & ",GSTTaxPer=" & Val(dgvItemScrap.Item(cScrapGSTTaxPer, intCntr2).Tag.ToString) & ",StockMRP=" & Val(dgvItemScrap.Item(cScrapStockMRP, intCntr2).Value.ToString()) & ",BaseCRate=" & cRate & ",InonTaxableAmount=" & Val(dgvItemScrap.Item(cScrapNonTaxable, intCntr2).Value) & ",intItemType=2, BlnDelete = 1,GroupItemID=0  Where ID = " & Val(dgvItemScrap.Item(cScrapItemID, intCntr2).Tag.ToString()))
                        End If

                        ' A scrap row that affects no rows aborts the save in the same way as the
                        ' other loops.
                        If rs.RecordCount = 0 Then
                            MsgBox("Unable to update to  Database tables" & rs.Exception, MsgBoxStyle.OkOnly)

                            Dim ex1 As New Exception("Unable to update to  Database tables")
                            Throw ex1
                        End If

                        recordcount = rs.RecordCount
                        intcounter = intcounter + recordcount
                    Next intCntr2
                End If
            End If


            ' After all three grids are rewritten, sp_DeleteTranItems runs for this voucher and
            ' parent type inside the same transaction. Stored detail rows of this voucher that no
            ' grid row rewrote still carry blndelete = 0 from the earlier reset.
            If mblnEditMode = True Then
                rs.Execute("exec sp_DeleteTranItems " & Val(txtVchNo.Tag.ToString()) & " , " & mytrans.MParentVchTypeID)
            End If
            Dim SlSaveSuccesstatus As Boolean
            ' The commit is decided only when this method began the transaction. A zero counter
            ' rolls back and returns False without posting or printing.
            If mblnNoStartTrans = False Then
                If intcounter > 0 Then
                    rs.CommitTrans = True
                    SlSaveSuccesstatus = True
                Else
                    rs.RollbackTrans = True
                    MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                    Return False

                End If
            End If
            ' When no transaction was begun here, a zero counter still stops the method, but
            ' whatever was written is left to the caller's transaction.
            If intcounter = 0 Then

                MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                Return False

            End If

            Dim strpurpose As String
            If mblnEditMode = False Then

                If cancelled = 1 Or hold = 1 Then

                    strpurpose = "Delete"
                Else
                    strpurpose = "Insert"
                End If

            Else

                If cancelled = 1 Or hold = 1 Then
                    strpurpose = "Delete"
                Else
                    strpurpose = "Update"
                End If
            End If
            ' Accounts posting and printing run only after a successful save, and after the commit
            ' when this method owns the transaction. The print handler is awaited with no sender
            ' or event arguments, so the method returns only once printing has finished.
            AccountsPosting()
            Await btnPrint_Click(Nothing, Nothing)
            Return True
        Catch ex As Exception
            ' Any exception, including those thrown by the per-row checks, rolls back when a
            ' transaction was begun on rs, shows the message under the product name and returns
            ' False.
            If rs.BeginTrans = True Then rs.RollbackTrans = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Return False
        End Try

    End Function
#End Region
End Class
