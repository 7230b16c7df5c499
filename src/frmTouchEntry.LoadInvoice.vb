' Loads a sales-type voucher into the touch entry form for editing, or prepares the form for a new
' one, and handles the form's refresh and activation. LoadWindow reads one header row from the
' table named by StrMastertableName and its item rows from StrDetailTableName, both keyed on
' refID. It fills the header controls and then rebuilds dgvItem row by row before calling
' CALCTOTAL. Along the way it sets the form's edit, hold, cancelled and conversion state and the
' enabled buttons, which the save, delete and refresh paths then rely on. btnRefresh_Click resets
' the form only in new mode with a zero balance, and frmTouchEntry_Activated moves focus to the
' input chosen by mytrans.IntdefaultFocusColumnID.
Partial Public Class frmTouchEntry
    Inherits Form

    ''' <summary>
    ''' Returns True when the form is ready: in new mode always, in edit mode only once the header
    ''' row for refID is found. If the header row is missing, or any exception is raised, it shows a
    ''' message and returns False. Every exit path shown sets Enabled back to True.
    ''' </summary>
    Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean, _
                        Optional ByVal refID As Int64 = -1, _
                        Optional ByVal AdnlRefNO As String = "", _
                        Optional ByVal blnSupressUserPermission As Boolean = False, _
                         Optional ByVal VchtypeID As Int64 = -1, _
                Optional ByVal ParentVchTypeID As Int64 = -1, _
                  Optional ByVal ItemID As Integer = -1, _
                        Optional ByVal blnNoStartTrans As Boolean = False) As Boolean
        Dim GetAccessonLoad As Boolean
        Try
            ' Spaces are stripped from the voucher type name, so "Sales Return" is stored as
            ' "SalesReturn".
            MVchType = Replace(VchType, " ", "")
            MVchTypeID = VchtypeID
            MParentVchTypeID = ParentVchTypeID
            mytrans.BlnEditMode = blnedit
            If mytrans.BlnEditMode Then
            Else
            End If
            ' The form is cleared before any loaded values are written, so nothing from an earlier
            ' voucher is left behind.
            clearControl()
            mDataField = 0
            If blnSupressUserPermission = False Then
            End If
            mblnNoStartTrans = blnNoStartTrans
            GetAccessonLoad = False
            ' Default button state for both modes. The edit branch below changes it according to
            ' the voucher's cancelled, hold and conversion flags.
            btnDelete.Enabled = False
            btnCancel.Enabled = False
            panelPrintSettings.Visible = False
            Dim sql As New sqlControl
            mytrans.BlnEditMode = False
            mytrans.BlnEditMode = False
            If blnedit = True Then
                mytrans.BlnEditMode = True
                mytrans.BlnEditMode = True
                btnDelete.Enabled = False
                btnCancel.Enabled = True

                ' The table name comes from StrMastertableName, so this one query serves whichever
                ' voucher table the form is set to. The ledger join is a LEFT OUTER JOIN, so a
                ' voucher whose ledger is missing still loads, with a null LName and LAliasName.
                sql.Open("SELECT GiftVoucherNo,GiftVoucherAmount,originalsalesinvid,retuninvid,returnamount,ConvertedVchNo, ConvertedVchTypeID, ConvertedParentVchTypeID,CustomerpointsSettled,ConvertedParentVchTypeID,ConvertedVchTypeID,ConvertedVchNo, BlnConverted,AgentLID,AgentCommMode,AgentCommAmount, " & _
                        " BlnHold, " & _
                        "   ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.PriceListID,s.destCCID , " & _
                        "S.CCID, S.AgentID,  " & _
                        " S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, " & _
                        "S.GrossAmt, S.ItemDiscountTotal, S.TaxAmt, S.Taxable, S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, " & _
                        "S.IGSTTotal,S.NetAmount, S.OtherExpense, S.UserNarration, S.DiscPer, S.Discount, S.CashDiscount, S.RoundOff, " & _
                        "dbo.tblLedger.LName, dbo.tblLedger.LAliasName FROM   " & _
                        StrMastertableName & " AS S LEFT OUTER JOIN  dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID   WHERE(S.InvId = " & refID & ") ")
                ' No header row means refID does not match an existing voucher, and the Else
                ' branch leaves without loading anything.
                If Not sql.eof() Then
                    GetAccessonLoad = True
                    mblnCancelled = False
                    ' Cancelled is wrapped in ISNULL in the query, so it always reaches this check
                    ' as a value. A cancelled voucher opens with Cancel disabled.
                    If IsDBNull(sql("Cancelled")) = False Then
                        mblnCancelled = sql("Cancelled")
                        If mblnCancelled = True Then
                            MsgBox("This is a cancelled voucher.", MsgBoxStyle.Exclamation)
                            btnDelete.Enabled = True
                            btnCancel.Enabled = False
                        End If
                    End If

                    ' A held bill sets BlnHeldBillForSave, which the save path can read. Held
                    ' bills show a five-second notification instead of a message box.
                    If Val(sql("BlnHold")) = 1 Then
                        BlnHeldBillForSave = True
                        NotifyIcon("BILL ON HOLD", "This bill is on HOLD.", 5000)
                        btnDelete.Enabled = True
                        btnCancel.Enabled = True
                    End If

                    txtVchNo.Text = sql("AutoNum")
                    txtVchNo.Tag = sql("InvID")
                    txtvchnoPrefix.Text = sql("Prefix")
                    ' The party fields are filled only when LedgerID is positive. A zero or empty
                    ' ledger leaves them as clearControl left them.
                    If Val(sql("LedgerID")) > 0 Then
                        txtpartyName.Tag = sql("LedgerID")
                        txtpartySearch.Text = sql("PartyCode")
                        txtMobileNo.Text = sql("MobileNo")
                        txtEmail.Text = sql("email")
                        txtpartyName.Text = sql("Party")
                    End If
                    mblnCancelled = sql("Cancelled")
                    dtpVchDate.Value = sql("InvDate")
                    dtpVchTime.Value = sql("BillTime")
                    txtpartyAddress.Text = sql("PartyAddress")
                    txtGSTNo.Text = sql("PARTYGSTIN")
                    ' The combos are selected by the numeric IDs stored on the voucher. Val turns
                    ' a non-numeric ID into 0.
                    cmbStateCode.SelectItem(Val(sql("StateID")))
                    cmbBillType.Text = sql("BillType")
                    cmbPriceList.SelectItem(Val(sql("PriceListID")))
                    cmbCostCentre.SelectItem(Val(sql("CCID")))
                    cmbagent.SelectItem(Val(sql("AGENTID")))
                    cmbMOP.Text = sql("MOP")
                    cmbTaxMode.SelectItem(sql("taxmodeID").ToString)
                    cmbStaff.SelectItem(sql("SalesmanID").ToString())
                    txtRefNo.Text = sql("RefNo")
                    ' A null EffectiveDate gives an empty string here, so the date picker keeps
                    ' its current value instead of throwing.
                    If sql("EffectiveDate").ToString <> "" Then DtpEffectiveDate.Value = sql("EffectiveDate")

                    ' These lines copy stored totals, with a null total shown as "0.00".
                    dgv.SetValue(4, IIf(IsDBNull(sql("GrossAmt")), "0.00", sql("GrossAmt")))
                    dgv.SetValue(9, IIf(IsDBNull(sql("ItemDiscountTotal")), "0.00", sql("ItemDiscountTotal")))
                    dgv.SetValue(10, IIf(IsDBNull(sql("Taxable")), "0.00", sql("Taxable")))
                    dgv.SetValue(11, IIf(IsDBNull(sql("NonTaxable")), "0.00", sql("NonTaxable")))
                    dgv.SetValue(13, IIf(IsDBNull(sql("CGSTTotal")), "0.00", sql("CGSTTotal")))
                    dgv.SetValue(14, IIf(IsDBNull(sql("SGSTTotal")), "0.00", sql("SGSTTotal")))
                    dgv.SetValue(15, IIf(IsDBNull(sql("IGSTTotal")), "0.00", sql("IGSTTotal")))
                    dgv.SetValue(cIGST, IIf(IsDBNull(sql("NetAmount")), "0.00", sql("NetAmount")))
                    txtOtherExpense.Text = sql("OtherExpense")
                    txtNarration.Text = sql("UserNarration")
                    txtDiscper.Text = sql("DiscPer")
                    txtDiscAmount.Text = sql("Discount")
                    txtCashDiscount.Text = sql("CashDiscount")
                    txtRoundOff.Text = sql("RoundOFF")

                    ' The balance label starts at the stored net amount. btnRefresh_Click checks
                    ' this label, so a loaded voucher with a non-zero net amount cannot be
                    ' refreshed.
                    lblBalance.Text = sql("NetAmount")
                    TabControl1.SelectedIndex = 0

                    txtCashDiscount.Text = sql("CashDiscount")

                    If IsDBNull(sql("GiftVoucherNo")) = False Then txtGiftVoucherNo.Text = sql("GiftVoucherNo")
                    If IsDBNull(sql("GiftVoucherAmount")) = False Then txtGvDiscount.Text = sql("GiftVoucherAmount")

                    ' The tags keep the ids of the linked original and return invoices for later
                    ' use. The return amount is shown as stored.
                    If IsDBNull(sql("originalsalesinvid")) = False Then lblReturnDetails.Tag = sql("originalsalesinvid")
                    If IsDBNull(sql("retuninvid")) = False Then lblReturnBillDetails.Tag = sql("retuninvid")
                    If IsDBNull(sql("returnamount")) = False Then lblReturnAmount.Text = sql("returnamount")
                    ' When a positive original sales invoice id is present, its summary is read
                    ' from tblSales. For example, an InvDate of 5 March and a BillAmt of 1234.5
                    ' are shown as "05/Mar/…" and "1234.50".
                    If Val(lblReturnDetails.Tag) > 0 Then
                        Dim Sql1 As New sqlControl
                        Sql1.Open("SELECT   InvID,InvNo, InvDate, Party, MobileNo, Email, BillAmt, QtyTotal FROM  dbo.tblSales  where InvID=" & Val(lblReturnDetails.Tag))
                        If Not Sql1.eof() Then
                            lblReturnDetails.Text = "Inv No :  " & Sql1("INvNo") & vbCrLf & "InvDate:  " & Format(CDate(Sql1("InvDate")), "dd/MMM/yyyy") & vbCrLf & "Party:  " & Sql1("party") & vbCrLf & "Mobile No:  " & Sql1("MobileNo") & vbCrLf & "Email:  " & Sql1("Email") & vbCrLf & "BillAmt:  " & Format(Val(Sql1("BillAmt")), "#0.00") & vbCrLf & "QtyTotal:  " & Sql1("QtyTotal")
                        Else
                            ' If the linked invoice no longer exists, the text and tag are reset,
                            ' so later checks on a Tag greater than 0 treat the voucher as
                            ' unlinked.
                            lblReturnDetails.Text = ""
                            lblReturnDetails.Tag = 0

                        End If
                    End If
                    ' The tag marks that points were settled on this voucher. The text is joined
                    ' without a space, so 25 points shows as "Settled 25Points".
                    If IsDBNull(sql("CustomerpointsSettled")) = False Then
                        If (Val(sql("CustomerpointsSettled")) > 0) Then
                            lblCustomerPoints.Tag = "SETTLENOW"
                            lblCustomerPoints.Text = "Settled " & sql("CustomerpointsSettled") & "Points"
                        End If
                    End If
                    dgv.SetValue(cItemID, IIf(IsDBNull(sql("AgentCommMode")), "NONE", sql("AgentCommMode")))
                    dgv.SetValue(2, IIf(IsDBNull(sql("AgentCommAmount")), "0.00", sql("AgentCommAmount")))

                    ' mConvertionTYpe stays empty unless this voucher was built from another
                    ' voucher. It is set to NOTES, QUOTATION or ORDER according to the parent type
                    ' of the source voucher.
                    mConvertionTYpe = ""
                    ' blnConverted = 0 with a non-blank ConvertedVchNo means this voucher was
                    ' created from the source vouchers listed in ConvertedVchNo. Save, Cancel and
                    ' Hold are turned off, and the form switches to the conversion mode that
                    ' matches the source.
                    If Val(sql("blnConverted")) = 0 Then
                        If Trim(sql("ConvertedVchNo")) <> "" Then
                            NotifyIcon("Hi this voucher is loaded from Other Vouchers ", "This voucher is processed from Order /Delivery receipt Note/Quotation", 5000)
                            btnSave.Enabled = False
                            btnCancel.Enabled = False
                            btnHold.Enabled = False

                            lblSelectedVChIDS.Text = sql("ConvertedVchNo")
                            ' Parent types 5 and 6 select NOTES mode, 18 selects QUOTATION and 14
                            ' and 15 select ORDER. Any other value leaves the mode buttons as they
                            ' are and mConvertionTYpe empty.
                            Select Case Val(sql("ConvertedParentVchTypeID"))
                                Case 5, 6
                                    btnholdshow.Enabled = False
                                    btnQuotation.Enabled = False
                                    btnOrder.Enabled = False
                                    btnCancelledShow.Enabled = False
                                    BtnAllShow.Enabled = False
                                    txtSearchVchNo.Enabled = False
                                    btnNotesProcessing.Enabled = True
                                    btnNotesProcessing.Checked = True
                                    mConvertionTYpe = "NOTES"
                                    ' The handler is called directly with Nothing for sender and
                                    ' e, so it must not depend on either argument.
                                    btnNotesProcessing_CheckedChanged(Nothing, Nothing)
                                    cmbVchtype.SelectItem(Val(sql("convertedvchtypeid")))
                                    ' The source voucher numbers from ConvertedVchNo are passed
                                    ' on, so the conversion list is rebuilt for exactly those
                                    ' vouchers.
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    ' The convert button is drawn in bold, using the configured
                                    ' font, to mark it as the active action.
                                    btnConvert.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

                                Case 18
                                    btnholdshow.Enabled = False
                                    btnOrder.Enabled = False
                                    btnCancelledShow.Enabled = False
                                    btnNotesProcessing.Enabled = False
                                    BtnAllShow.Enabled = False
                                    btnQuotation.Enabled = False

                                    btnQuotation.Enabled = True
                                    btnQuotation.Checked = True
                                    mConvertionTYpe = "QUOTATION"
                                    txtSearchVchNo.Enabled = False
                                    ' Same order as the NOTES case: set the mode, run its handler,
                                    ' select the converted voucher type, then load the source
                                    ' vouchers.
                                    btnQuotation_CheckedChanged(Nothing, Nothing)
                                    cmbVchtype.SelectItem(Val(sql("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

                                Case 14, 15

                                    btnholdshow.Enabled = False
                                    btnQuotation.Enabled = False
                                    btnQuotation.Enabled = False
                                    btnCancelledShow.Enabled = False
                                    btnNotesProcessing.Enabled = False
                                    BtnAllShow.Enabled = False
                                    txtSearchVchNo.Enabled = False

                                    btnOrder.Enabled = True
                                    btnOrder.Checked = True
                                    mConvertionTYpe = "ORDER"
                                    ' The ORDER handler runs before the voucher type is selected
                                    ' and the sources are loaded, in the same order as the other
                                    ' two cases.
                                    btnOrder_CheckedChanged(Nothing, Nothing)
                                    cmbVchtype.SelectItem(Val(sql("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

                            End Select

                        ElseIf Trim(sql("ConvertedVchNo")) = "" Then
                            lblSelectedVChIDS.Text = ""
                        End If
                    End If
                    ' This overrides the Delete state set earlier for cancelled and held vouchers.
                    ' Delete ends up enabled unless the voucher is a processed one and the parent
                    ' type check below turns it off.
                    btnDelete.Enabled = True
                    btnPrint.Enabled = True
                    ' blnConverted = 1 marks a voucher that has been processed further and is
                    ' locked against saving. Delete stays available only when
                    ' mytrans.MParentVchTypeID is 1 to 4. For example, a value of 14 leaves Delete
                    ' disabled.
                    If (Val(sql("blnConverted")) = 1) Then
                        NotifyIcon("Hi this voucher processed one", "This voucher is a processed one. Do not modify.", 5000)
                        btnSave.Enabled = False
                        btnCancel.Enabled = False
                        btnHold.Enabled = False

                        Select Case mytrans.MParentVchTypeID
                            Case 1, 2, 3, 4
                                btnDelete.Enabled = True
                            Case Else
                                btnDelete.Enabled = False
                        End Select
                    End If
                    ' The header reader is dropped and a new sqlControl is opened for the item
                    ' rows.
                    sql = Nothing

                    '***details**
                    sql = New sqlControl
                    ' The item rows are read in slno order, so the grid lists lines in their
                    ' stored serial order. The inner join with tblItemMaster drops any line whose
                    ' ItemID has no master record.
                    sql.Open("Select  S.IFloodCEssper,S.IFloodCEssAmt, S.ID,BlnOfferItem,StrOfferDetails,IAgentCommPercent,InvID,i.ItemNameUnicode,I.categoryID,i.ItemCodeUnicode,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate,s.ItemStockID,s.ItemDiscount,s.UnitId,S.Unit,SerialNos,S.Qty,s.BalQty,Free,Rate,s.MRP,iRateDiscount,iRateDiscper,ItemDiscountPer,s.Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxPer,SGSTTaxPer,CGSTTaxPer,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " order by slno")
                    Dim dgvI As DataGridView = dgvItem
                    ' The grid is cleared before loading. Each row is filled at index RowCount -
                    ' 1, which is the row Rows.Add just appended.
                    dgvItem.Rows.Clear()
                    While Not sql.eof()
                        dgvI.Rows.Add()
                        dgvI.Item(CSlNo, dgvI.RowCount - 1).Value = sql("SlNo")
                        ' Both the code and name cells keep ItemStockID in their Tag, so the stock
                        ' entry can be found from either column.
                        dgvI.Item(CItemCode, dgvI.RowCount - 1).Tag = sql("ItemStockID")
                        dgvI.Item(CItemName, dgvI.RowCount - 1).Value = sql("ItemName")
                        dgvI.Item(CItemCode, dgvI.RowCount - 1).Value = sql("ItemCode")
                        ' When the active language differs from the alternate one, a non-blank
                        ' Unicode code or name replaces the plain one. A blank Unicode value keeps
                        ' the plain text.
                        If DCSApp.Strlanguage <> DCSApp.StrAlternatelanguage Then
                            If (sql("ItemCodeUnicode").Trim <> "") Then dgvI.Item(CItemCode, dgvI.RowCount - 1).Value = sql("ItemCodeUnicode")
                            If (sql("ItemNameUnicode").Trim <> "") Then dgvI.Item(CItemName, dgvI.RowCount - 1).Value = sql("ItemNameUnicode")
                        End If
                        dgvI.Item(CItemName, dgvI.RowCount - 1).Tag = sql("ItemStockID")
                        dgvI.Item(CCategoryID, dgvI.RowCount - 1).Value = sql("categoryID")
                        dgvI.Item(cBarCode, dgvI.RowCount - 1).Tag = sql("BatchUnique")
                        dgvI.Item(cBarCode, dgvI.RowCount - 1).Value = sql("BatchUnique")
                        dgvI.Item(CExpiry, dgvI.RowCount - 1).Value = sql("Expiry")
                        dgvI.Item(CUnit, dgvI.RowCount - 1).Tag = sql("UnitId")
                        dgvI.Item(CUnit, dgvI.RowCount - 1).Value = sql("Unit")
                        dgvI.Item(CSerialNo, dgvI.RowCount - 1).Value = sql("SerialNos")
                        ' The quantity Tag keeps the loaded quantity, in the same format, next to
                        ' the editable Value, so the original amount stays available after the
                        ' cell is edited.
                        dgvI.Item(cQty, dgvI.RowCount - 1).Value = Format(Val(sql("Qty")), DCSApp.GBizQty)
                        dgvI.Item(cQty, dgvI.RowCount - 1).Tag = Format(Val(sql("Qty")), DCSApp.GBizQty)
                        dgvI.Item(cFree, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("Free")), DCSApp.GBizQty)
                        dgvI.Item(cRate, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("Rate")), DCSApp.Gdecimal)
                        dgvI.Item(cStockMRP, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("MRP")), DCSApp.Gdecimal)
                        ' MRP is written to both the stock MRP column and the editable MRP column.
                        dgvI.Item(cMRP, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("MRP")), DCSApp.Gdecimal)
                        dgvI.Item(cRateDiscPer, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("iRateDiscper")), DCSApp.Gdecimal)
                        dgvI.Item(cDiscPer, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("ItemDiscountPer")), DCSApp.Gdecimal)
                        dgvI.Item(cDiscAmount, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("ItemDiscount")), DCSApp.Gdecimal)
                        dgvI.Item(cBillDisc, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("Discount")), DCSApp.Gdecimal)
                        dgvI.Item(ctaxable, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("ITaxableAmount")), DCSApp.Gdecimal)
                        dgvI.Item(cNonTaxable, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("INonTaxableAmount")), DCSApp.Gdecimal)
                        dgvI.Item(ctaxPer, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("TaxPer")), DCSApp.Gdecimal)
                        dgvI.Item(ctax, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("TaxAmount")), DCSApp.Gdecimal)
                        dgvI.Item(cCGST, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("CGSTTaxAmt")), DCSApp.Gdecimal)
                        dgvI.Item(cSGST, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("SGSTTaxAmt")), DCSApp.Gdecimal)
                        dgvI.Item(cIGST, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("IGSTTaxAmt")), DCSApp.Gdecimal)

                        ' The tax cells hold the amount in Value and the percentage in Tag. For
                        ' example, CGST shows the tax amount while its Tag keeps the CGST rate.
                        dgvI.Item(cCGST, dgvI.RowCount - 1).Tag = FormatAmt(Val(sql("CGSTTaxPer")), DCSApp.Gdecimal)
                        dgvI.Item(cSGST, dgvI.RowCount - 1).Tag = FormatAmt(Val(sql("SGSTTaxPer")), DCSApp.Gdecimal)
                        dgvI.Item(cIGST, dgvI.RowCount - 1).Tag = FormatAmt(Val(sql("IGSTTaxper")), DCSApp.Gdecimal)

                        dgvI.Item(cNetAmount, dgvI.RowCount - 1).Value = FormatAmt(Val(sql("INetAmount")), DCSApp.Gdecimal)
                        ' The ItemID cell's Tag holds the detail row's own ID, so each grid row
                        ' stays tied to its stored detail record.
                        dgvI.Item(cItemID, dgvI.RowCount - 1).Value = sql("ItemID")
                        dgvI.Item(cItemID, dgvI.RowCount - 1).Tag = sql("ID")
                        dgvI.Item(cRateinclusive, dgvI.RowCount - 1).Value = sql("RateInclusive")
                        dgvI.Item(cCrate, dgvI.RowCount - 1).Value = sql("BaseCRate")
                        dgvI.Item(cPrate, dgvI.RowCount - 1).Value = sql("Prate")
                        ' The cess columns follow the same pattern: percentage or quantity rate in
                        ' Value, amount in Tag.
                        dgvI.Item(cCCessPer, dgvI.RowCount - 1).Value = sql("IcessPercent")
                        dgvI.Item(cCCessPer, dgvI.RowCount - 1).Tag = sql("IcessAmt")
                        dgvI.Item(cCCompCessQty, dgvI.RowCount - 1).Value = sql("IQtyCompCessPer")
                        dgvI.Item(cCCompCessQty, dgvI.RowCount - 1).Tag = sql("IQtyCompCessAmt")
                        ' The agent commission percent is set only when it is not null, so the
                        ' cell otherwise keeps its default.
                        If (IsDBNull(sql("IAgentCommPercent")) = False) Then dgvI.Item(cAgentCommPer, dgvI.RowCount - 1).Value = sql("IAgentCommPercent")

                        dgvI.Item(cFloodCessAmt, dgvI.RowCount - 1).Value = sql("iFloodCessAmt")
                        dgvI.Item(cFloodCessPer, dgvI.RowCount - 1).Value = sql("iFloodCessPer")

                        ' A null offer text becomes an empty string and a null offer flag becomes
                        ' 0.
                        dgvItem.Item(cStrOfferDetails, dgvI.RowCount - 1).Value = IIf(IsDBNull(sql("StrOfferDetails")), "", sql("StrOfferDetails"))
                        dgvItem.Item(cBlnOfferItem, dgvI.RowCount - 1).Value = IIf(IsDBNull(sql("BlnOfferItem")), 0, sql("BlnOfferItem"))

                        sql.MoveNext()
                    End While
                    ' One blank row is added after all loaded items.
                    dgvI.Rows.Add()
                    dgvI = Nothing
                    btnDelete.Enabled = True
                    btnPrint.Enabled = True
                Else
                    MsgBox("Specified SalesDetails Could not be Opened.", MsgBoxStyle.Information)
                    Me.Enabled = True
                    Exit Function
                End If
                ' Focus is given only when the voucher number box is enabled and visible.
                ' CALCTOTAL runs after both the header and the items are in place.
                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then txtVchNo.Focus()
                CALCTOTAL()
            Else
                ' In new mode there is nothing to load, so the call succeeds and printing stays
                ' off until a voucher exists.
                GetAccessonLoad = True
                btnPrint.Enabled = False

                mytrans.BlnEditMode = False
                mytrans.BlnEditMode = False
            End If
            sql = Nothing
            Me.Enabled = True
            Return GetAccessonLoad
        Catch ex As Exception
            ' The error is shown and the form is re-enabled. The function then returns False
            ' because nothing else is returned on this path.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information) : GetAccessonLoad = False : Enabled = True
        End Try
    End Function
    ''' <summary>
    ''' Refresh rebuilds the window only in new mode with a balance of zero. Val turns "0.00" or an
    ''' empty label into 0. SetWindow runs first, then clearControl, then BindSubwindow. Any other
    ''' state only shows a notification.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        ' On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        If mytrans.BlnEditMode = False And Val(lblBalance.Text) = 0 Then
            SetWindow(mytrans.MVchTypeID, MblnBlnOpenIndividual)
            clearControl()
            BindSubwindow()
        Else
            NotifyIcon("Refresh", "you are in edit mode or middle  of a transaction. please use Refresh in new mode only", 5000)

        End If
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Runs every time the form becomes active, so focus returns to the configured field each time.
    ''' A value of 1 focuses the date, 2 checks the party button and focuses party search, and 3
    ''' checks the batch code button and focuses item search. Other values leave focus unchanged.
    ''' </summary>
    Private Sub frmTouchEntry_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mytrans.IntdefaultFocusColumnID = 1 Then
            If dtpVchDate.Enabled = True And dtpVchDate.Visible = True Then
                dtpVchDate.Focus()


            End If
        ElseIf mytrans.IntdefaultFocusColumnID = 2 Then
            ' The party button is checked even when the search box cannot take focus.
            If txtpartySearch.Enabled = True And txtpartySearch.Visible = True Then txtpartySearch.Focus()
            btnParty.Checked = True
        ElseIf mytrans.IntdefaultFocusColumnID = 3 Then
            btnBatchCode.Checked = True
            If txtSearch.Enabled = True And txtSearch.Visible = True Then txtSearch.Focus()
        End If
    End Sub

End Class
