' Prepares the transaction form either for a new voucher or for reopening a saved one, and reports
' whether the voucher could be shown. LoadWindow first stores the voucher type into form state
' (MVchType, MVchTypeID, MParentVchTypeID, mytrans.BlnEditMode) and limits the date picker to a
' fiscal window. In edit mode it then reads one header row from the table named by
' StrMastertableName and the item rows from StrDetailTableName, both keyed by refID. Header values
' fill the text boxes, combos and dgv summary cells, and each detail row becomes one DGVItem row
' before CALCTOTAL(True) runs. The cancelled, held and converted flags decide which buttons stay
' enabled and which conversion mode is replayed, and the button layout is then sized to match.
Imports System.Net.WebRequestMethods
Imports System.Web
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Services
Imports System.Math
Imports System.Data.OleDb
Imports BarcodeLib.BarcodeDecoder
Imports BarcodeLib

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when a blank voucher is prepared or when the header row for refID is found, and
    ''' False when that row is missing or anything throws. refID is the InvId to load and is only
    ''' read in edit mode. When ItemID is above zero, any grid row whose item-code cell Tag (the
    ''' ItemStockID) equals it gets highlighted.
    ''' </summary>
    Public Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean,
                               Optional ByVal refID As Long = -1, Optional ByVal AdnlRefNO As String = "", _
                               Optional ByVal blnSupressUserPermission As Boolean = False, _
        Optional ByVal VchtypeID As Long = 1, Optional ByVal ParentVchTypeID As Long = 1, _
        Optional ByVal ItemID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean

        Dim retAnswer As Boolean
        ' The progress window is created before the Try so that the Catch can dispose it. It is
        ' only shown while the detail rows load.
        Dim frmPrgs = New frmProgress()
        Try

            ' All spaces are stripped before storing, so "Sales Return" is kept as "SalesReturn".
            MVchType = Replace(VchType, " ", "")
            MVchTypeID = VchtypeID
            MParentVchTypeID = ParentVchTypeID
            mytrans.BlnEditMode = blnedit
            If Not blnSupressUserPermission Then
            End If

            mblnNoStartTrans = blnNoStartTrans
            ' The result stays False unless the new-voucher path runs or the header row is found.
            retAnswer = False
            ' Action buttons and side panels start off. The edit path turns the relevant ones back
            ' on from the loaded voucher's state, and DoEvents lets the form repaint before the
            ' queries run.
            btnDelete.Enabled = False
            btnCancel.Enabled = False
            btnSave.Enabled = False
            panelHold.Visible = False
            panelsearch.Visible = False
            panelPrintSettings.Visible = False
            Application.DoEvents()


            ' Type 1005 gets a window that ends the day before the fiscal start and begins 365
            ' days before it, and the picker lands on that last day. With a fiscal start S, the
            ' range is S−365 to S−1 and the value is S−1.
            If MVchTypeID = 1005 Then
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = Format(DateAdd(DateInterval.Day, -365, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.Value = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
            Else
                ' Other types run from the fiscal start to one day past the fiscal end. AppDate
                ' has to fall inside that range, or the Value setter throws. MaxDate is set
                ' first, so MinDate never goes above a range left before the fiscal start.
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, 1, DCSApp.FyEndDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = DCSApp.FyStartDate
                dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            End If

            ' One sqlControl reads the header. It is replaced by a fresh one for the detail query
            ' further down.
            Dim cnn = New sqlControl

            ' Edit mode is reset here and set again by whichever branch runs below: True when
            ' editing, False for a new voucher.
            mytrans.BlnEditMode = False

            ' Edit path. The form is cleared, then save, cancel and hold are enabled. Delete stays
            ' off until the header row confirms the voucher exists.
            If blnedit Then
                clearControl()
                mytrans.BlnEditMode = True
                mytrans.BlnEditMode = True
                btnDelete.Enabled = False
                btnCancel.Enabled = True
                btnSave.Enabled = True
                btnCancel.Enabled = True
                btnHold.Enabled = True
                ' Header query. The ledger join is a LEFT OUTER JOIN, so a voucher whose LedgerId
                ' has no ledger row still returns its header. Cancelled is coalesced to 0. refID
                ' is concatenated into the text as a number.
                cnn.Open("SELECT GiftVoucherNo,GiftVoucherAmount,ExtraCharges,DeliveryDetails, DespatchDetails,TermsOfDelivery,CustomerpointsSettled,ConvertedParentVchTypeID,ConvertedVchTypeID,ConvertedVchNo, BlnConverted,AgentLID,AgentCommMode,AgentCommAmount,  BlnHold,    ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.PriceListID,s.destCCID , S.CCID, S.AgentID,   S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.ItemDiscountTotal, S.TaxAmt, S.Taxable, S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, S.IGSTTotal,S.NetAmount, S.OtherExpense, S.UserNarration, S.DiscPer, S.Discount, S.CashDiscount, S.RoundOff, dbo.tblLedger.LName, dbo.tblLedger.LAliasName FROM   " & StrMastertableName & " AS S LEFT OUTER JOIN  dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID   WHERE(S.InvId = " & refID & ") ")

                ' If the reader is already at eof, no header has that InvId, and control goes to
                ' the message and early exit further down.
                If Not cnn.eof() Then

                    retAnswer = True
                    mblnCancelled = False
                    ' For a cancelled voucher, delete is allowed and cancel is turned off, with a
                    ' five-second notification.
                    If Not IsDBNull(cnn("Cancelled")) Then
                        mblnCancelled = cnn("Cancelled")
                        If mblnCancelled Then
                            NotifyIcon("Cancelled", "This is a cancelled voucher.", 5000)
                            btnDelete.Enabled = True
                            btnCancel.Enabled = False
                        End If
                    End If


                    ' A held bill sets BlnHeldBillForSave, which later decides that the first
                    ' button column is hidden instead of the second.
                    If Val(cnn("BlnHold")) = 1 Then
                        BlnHeldBillForSave = True
                        MsgBox("This bill is on HOLD.", MsgBoxStyle.Exclamation)
                        btnDelete.Enabled = True
                        btnCancel.Enabled = True

                    End If

                    ' Numbering mode 2 shows the stored InvNo with an empty prefix. Any other mode
                    ' shows AutoNum and its Prefix separately. The InvID kept in txtVchNo.Tag is
                    ' what the extra-cost step reads later.
                    If mytrans.Numberingmode = 2 Then
                        txtvchnoPrefix.Text = ""
                        txtVchNo.Text = cnn("InvNo")
                    Else
                        txtVchNo.Text = cnn("AutoNum")
                        txtvchnoPrefix.Text = cnn("Prefix")
                    End If
                    txtVchNo.Tag = cnn("InvID")

                    ' Party fields are filled only when LedgerID is positive. With offers switched
                    ' on, FillParty is also called with the party code.
                    If cnn("LedgerID") > 0 Then
                        txtpartyName.Tag = cnn("LedgerID")
                        txtpartySearch.Text = cnn("PartyCode")
                        txtpartySearch.Tag = cnn("PartyCode")
                        txtMobileNo.Text = cnn("MobileNo")
                        txtEmail.Text = cnn("email")
                        txtpartyName.Text = cnn("Party")
                        If mytrans.BLNAPPLYOFFER Then
                            FillParty(cnn("PartyCode"), "")
                        End If
                    End If

                    mblnCancelled = cnn("Cancelled")

                    ' A parent type of 1005 resets the picker to the prior-year window before the
                    ' stored date is assigned.
                    If mytrans.MParentVchTypeID = 1005 Then
                        dtpVchDate.MinDate = Format(DateAdd(DateInterval.Day, -365, DCSApp.FyStartDate), "dd/MMM/yyyy")
                        dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                        dtpVchDate.Value = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                    End If


                    ' The stored InvDate must lie inside the picker's current MinDate–MaxDate
                    ' range. If it does not, the setter throws, and the Catch shows the message
                    ' and returns False.
                    dtpVchDate.Value = Format(CDate(cnn("InvDate")), "dd/MMM/yyyy")
                    dtpVchTime.Value = CDate(cnn("BillTime"))

                    txtpartyAddress.Text = cnn("PartyAddress")

                    txtGSTNo.Text = cnn("PARTYGSTIN")
                    ' The combos are selected by their stored numeric IDs. The destination cost
                    ' centre is only selected when its column is not null.
                    cmbStateCode.SelectItem(Val(cnn("StateID")))
                    cmbStateCode.Visible = True
                    cmbBillType.Text = cnn("BillType")
                    cmbPriceList.SelectItem(Val(cnn("PriceListID")))
                    cmbCostCentre.SelectItem(Val(cnn("CCID")))
                    If Not IsDBNull(cnn("destCCID")) Then
                        cboDestCostCentre.SelectItem(Val(cnn("destCCID")))
                    End If
                    cmbagent.SelectItem(Val(cnn("AGENTID")))


                    cmbMOP.Text = cnn("MOP")


                    ' Tax mode and salesman are selected by their ID text. The agent's ledger ID
                    ' is kept in cmbagent.Tag, with 0 standing in for null.
                    cmbTaxMode.SelectItem(cnn("taxmodeID").ToString)
                    cmbStaff.SelectItem(cnn("SalesmanID").ToString)
                    cmbagent.Tag = IIf(IsDBNull(cnn("AgentLID")), 0, cnn("AgentLID"))

                    ' The agent change handler is called directly with Nothing arguments, so its
                    ' commission logic runs for the loaded agent.
                    If mytrans.blnCalcAgentCommission Then
                        cmbagent_SelectedIndexChanged(Nothing, Nothing)
                    End If

                    txtRefNo.Text = cnn("RefNo")
                    ' A null EffectiveDate becomes an empty string through ToString and leaves the
                    ' picker's current value untouched.
                    If cnn("EffectiveDate").ToString <> "" Then
                        DtpEffectiveDate.Value = CDate(cnn("EffectiveDate"))
                    End If

                    ' Header totals go into the dgv summary cells by position: 4 is gross, 9 is
                    ' item discount, 10 is taxable, 11 is non-taxable, and 13 to 15 are CGST, SGST
                    ' and IGST. Each null is shown as "0.00".
                    dgv.SetValue(4, IIf(IsDBNull(cnn("GrossAmt")), "0.00", cnn("GrossAmt")))
                    dgv.SetValue(9, IIf(IsDBNull(cnn("ItemDiscountTotal")), "0.00", cnn("ItemDiscountTotal")))
                    dgv.SetValue(10, IIf(IsDBNull(cnn("Taxable")), "0.00", cnn("Taxable")))
                    dgv.SetValue(11, IIf(IsDBNull(cnn("NonTaxable")), "0.00", cnn("NonTaxable")))
                    dgv.SetValue(13, IIf(IsDBNull(cnn("CGSTTotal")), "0.00", cnn("CGSTTotal")))
                    dgv.SetValue(14, IIf(IsDBNull(cnn("SGSTTotal")), "0.00", cnn("SGSTTotal")))
                    dgv.SetValue(15, IIf(IsDBNull(cnn("IGSTTotal")), "0.00", cnn("IGSTTotal")))
                    dgv.SetValue(cIGST, IIf(IsDBNull(cnn("NetAmount")), "0.00", cnn("NetAmount")))
                    txtOtherExpense.Text = cnn("OtherExpense")
                    txtNarration.Text = cnn("UserNarration")
                    txtDiscper.Text = cnn("DiscPer")
                    txtDiscAmount.Text = cnn("Discount")

                    txtCashDiscount.Text = cnn("CashDiscount")
                    txtRoundOff.Text = cnn("RoundOFF")
                    ' The balance label shows the stored net amount as read from the header.
                    lblBalance.Text = cnn("NetAmount")


                    txtCashDiscount.Text = cnn("CashDiscount")


                    ' Gift voucher number and amount are copied only when they are not null, so
                    ' otherwise the cleared values remain.
                    If Not IsDBNull(cnn("GiftVoucherNo")) Then
                        txtGiftVoucherNo.Text = cnn("GiftVoucherNo")

                    End If
                    If Not IsDBNull(cnn("GiftVoucherAmount")) Then
                        txtGvDiscount.Text = cnn("GiftVoucherAmount")

                    End If
                    ' A null ExtraCharges shows "0.00", and Val gives 0, so the cost step is
                    ' skipped. A positive value such as 150.00 is copied to the cost allocation
                    ' box, and InsertDeleteExtraCosts is called with the InvID stored in
                    ' txtVchNo.Tag.
                    btnLandingCost.Text = IIf(IsDBNull(cnn("ExtraCharges")), "0.00", cnn("ExtraCharges"))
                    If Val(btnLandingCost.Text) > 0 Then
                        Me.txtCostAllocation.Text = btnLandingCost.Text

                        InsertDeleteExtraCosts(False, CLng(Val(txtVchNo.Tag)), True)
                    End If
                    ' Delivery, despatch and terms text are each copied only when not null.
                    If Not IsDBNull(cnn("DeliveryDetails")) Then
                        txtDeliveryDetail.Text = cnn("DeliveryDetails")
                    End If
                    If Not IsDBNull(cnn("DespatchDetails")) Then
                        txtDespatchDetail.Text = cnn("DespatchDetails")
                    End If
                    If Not IsDBNull(cnn("TermsOfDelivery")) Then
                        txtTermsofDelivery.Text = cnn("TermsOfDelivery")
                    End If


                    ' The points label is cleared. It is tagged "SETTLENOW" only when the settled
                    ' points are positive; for 50 points the text reads "Settled 50Points".
                    lblCustomerPoints.Tag = ""
                    lblCustomerPoints.Text = ""
                    If MVchTypeID = 2 Or MVchTypeID = 6 Or MVchTypeID = 1005 Then
                    End If

                    If Not IsDBNull(cnn("CustomerpointsSettled")) Then
                        If Val(cnn("CustomerpointsSettled")) > 0 Then
                            Me.lblCustomerPoints.Tag = "SETTLENOW"
                            lblCustomerPoints.Text = "Settled " & cnn("CustomerpointsSettled") & "Points"
                        End If

                    End If


                    ' Agent commission mode defaults to "NONE" and the amount to "0.00" when the
                    ' header holds null.
                    dgv.SetValue(cItemID, IIf(IsDBNull(cnn("AgentCommMode")), "NONE", cnn("AgentCommMode")))
                    dgv.SetValue(2, IIf(IsDBNull(cnn("AgentCommAmount")), "0.00", cnn("AgentCommAmount")))

                    ' A voucher with blnConverted = 0 but a non-empty ConvertedVchNo was built
                    ' from other vouchers. Save, cancel and hold are locked, and the matching
                    ' selection mode is replayed from the source's parent type: 5 or 6 gives
                    ' notes, 18 gives quotation, 14 or 15 gives order. Any other parent type only
                    ' locks the buttons.
                    mConvertionTYpe = ""
                    If Val(cnn("blnConverted")) = 0 Then
                        If Trim(cnn("ConvertedVchNo")) <> "" Then


                            NotifyIcon("Hi this voucher is loaded from Other Vouchers ", "This voucher is processed from Order /Delivery receipt Note/Quotation", 5000)
                            btnSave.Enabled = False
                            btnCancel.Enabled = False
                            btnHold.Enabled = False


                            lblSelectedVChIDS.Text = cnn("ConvertedVchNo")
                            ' Each case disables the other source buttons and search, checks its
                            ' own button, and calls that button's CheckedChanged handler. It then
                            ' selects the source voucher type, reloads the listed vouchers through
                            ' LOADCONVERTVOUCHERS, and bolds btnConvert.
                            Select Case Val(cnn("ConvertedParentVchTypeID"))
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
                                    ' The handler is called directly, before the source type is
                                    ' selected and the stored voucher numbers are loaded.
                                    btnNotesProcessing_CheckedChanged(Nothing, Nothing)

                                    cmbVchtype.SelectItem(Val(cnn("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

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
                                    btnQuotation_CheckedChanged(Nothing, Nothing)

                                    cmbVchtype.SelectItem(Val(cnn("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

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
                                    btnOrder_CheckedChanged(Nothing, Nothing)

                                    cmbVchtype.SelectItem(Val(cnn("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

                            End Select
                        Else
                            ' With no source vouchers recorded, the selected-voucher label is
                            ' emptied.
                            If Trim(cnn("ConvertedVchNo")) = "" Then
                                lblSelectedVChIDS.Text = ""

                            End If
                        End If

                    End If


                    ' Delete and print are enabled for every found voucher. The processed-voucher
                    ' check and the partly-consumed order check below can still turn delete off.
                    btnDelete.Enabled = True
                    btnPrint.Enabled = True

                    ' blnConverted = 1 marks a voucher that has already been processed into
                    ' another one. Save, cancel and hold are locked, and delete stays allowed only
                    ' for parent types 1 to 4.
                    If Val(cnn("blnConverted")) = 1 Then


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


                    ' The header reader is released and a new sqlControl is opened for the detail
                    ' rows.
                    cnn = Nothing

                    cnn = New sqlControl

                    ' The item master is joined with an INNER JOIN, so a line whose ItemID has no
                    ' item master row is not loaded. Ordering by slno keeps the grid in the saved
                    ' line order.
                    cnn.Open("Select I.categoryID ,S.ifloodCessPer,S.iFloodCessAmt,S.ID,BlnOfferItem,StrOfferDetails,IAgentCommPercent,InvID,i.ItemNameUnicode,i.ItemCodeUnicode,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate,s.ItemStockID,s.ItemDiscount,s.UnitId,S.Unit,SerialNos,S.Qty,s.BalQty,Free,Rate,s.MRP,iRateDiscount,iRateDiscper,ItemDiscountPer,s.Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxPer,SGSTTaxPer,CGSTTaxPer,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " order by slno")
                    frmPrgs.Show()
                    frmPrgs.lblStatus.Text = "loading items. Please wait... "
                    ' The progress maximum is the detail record count. Its value follows the
                    ' grid's row count as each line is added.
                    frmPrgs.prg.Maximum = Val(cnn.RecordCount)

                    With DGVItem
                        DGVItem.Rows.Clear()


                        While Not cnn.eof
                            frmPrgs.lblStatus.Text = "loading items." & cnn("ItemName") & " Please wait... "
                            frmPrgs.changeprgValue(Val(.RowCount - 1))

                            ' For parent types 14 and 15, any line whose Qty differs from BalQty
                            ' has been partly consumed, and that locks save, cancel, hold and
                            ' delete. For example, Qty 10 with BalQty 4 locks them, while Qty 10
                            ' with BalQty 10 does not.
                            If mytrans.MParentVchTypeID = 15 Or mytrans.MParentVchTypeID = 14 Then
                                If cnn("Qty") <> cnn("BalQty") Then
                                    btnSave.Enabled = False
                                    btnCancel.Enabled = False
                                    btnHold.Enabled = False
                                    btnDelete.Enabled = False


                                End If
                            End If


                            .Rows.Add()

                            ' Tags carry IDs beside the shown text. The item code and name cells
                            ' hold the ItemStockID, the barcode cell holds BatchUnique, and the
                            ' unit cell holds UnitId.
                            .Item(CSlNo, .RowCount - 1).Value = cnn("SlNo")
                            .Item(CItemCode, .RowCount - 1).Tag = cnn("ItemStockID") ' stockid
                            .Item(CItemCode, .RowCount - 1).Value = cnn("ItemCode")

                            .Item(CItemName, .RowCount - 1).Value = cnn("ItemName")
                            .Item(CItemName, .RowCount - 1).Tag = cnn("ItemStockID") ' stockid

                            .Item(cBarCode, .RowCount - 1).Tag = cnn("BatchUnique")

                            .Item(cBarCode, .RowCount - 1).Value = cnn("BatchUnique")
                            .Item(CExpiry, .RowCount - 1).Value = cnn("Expiry")
                            .Item(CUnit, .RowCount - 1).Tag = cnn("UnitId") 'unit ID
                            .Item(cCategoryID, .RowCount - 1).Value = cnn("categoryID")
                            .Item(CUnit, .RowCount - 1).Value = cnn("Unit")
                            .Item(CSerialNo, .RowCount - 1).Value = cnn("SerialNos")


                            ' Quantities are formatted with GBizQty and amounts with FormatAmt to
                            ' Gdecimal places. The Tags keep the loaded quantity and rate beside
                            ' the editable values.
                            .Item(cQty, .RowCount - 1).Value = Format(Val(cnn("Qty")), DCSApp.GBizQty) 'qty
                            .Item(cQty, .RowCount - 1).Tag = Format(Val(cnn("Qty")), DCSApp.GBizQty) 'qty

                            .Item(cFree, .RowCount - 1).Value = Format(Val(cnn("Free")), DCSApp.GBizQty) 'free
                            .Item(cRate, .RowCount - 1).Value = FormatAmt(Val(cnn("Rate")), DCSApp.Gdecimal)
                            .Item(cRate, .RowCount - 1).Tag = FormatAmt(Val(cnn("Rate")), DCSApp.Gdecimal)
                            .Item(cMRP, .RowCount - 1).Value = FormatAmt(Val(cnn("MRP")), DCSApp.Gdecimal)
                            .Item(cStockMRP, .RowCount - 1).Value = FormatAmt(Val(cnn("MRP")), DCSApp.Gdecimal)
                            .Item(cRateDiscPer, .RowCount - 1).Value = FormatAmt(Val(cnn("iRateDiscper")), DCSApp.Gdecimal)
                            .Item(cDiscPer, .RowCount - 1).Value = FormatAmt(Val(cnn("ItemDiscountPer")), DCSApp.Gdecimal)
                            .Item(cDiscAmount, .RowCount - 1).Value = FormatAmt(Val(cnn("ItemDiscount")), DCSApp.Gdecimal)
                            .Item(cBillDisc, .RowCount - 1).Value = FormatAmt(Val(cnn("Discount")), DCSApp.Gdecimal)
                            .Item(ctaxable, .RowCount - 1).Value = FormatAmt(Val(cnn("ITaxableAmount")), DCSApp.Gdecimal)
                            .Item(cNonTaxable, .RowCount - 1).Value = FormatAmt(Val(cnn("INonTaxableAmount")), DCSApp.Gdecimal)

                            .Item(ctaxPer, .RowCount - 1).Value = FormatAmt(Val(cnn("TaxPer")), DCSApp.Gdecimal)
                            .Item(ctax, .RowCount - 1).Value = FormatAmt(Val(cnn("TaxAmount")), DCSApp.Gdecimal)

                            .Item(cCGST, .RowCount - 1).Value = FormatAmt(Val(cnn("CGSTTaxAmt")), DCSApp.Gdecimal)
                            .Item(cSGST, .RowCount - 1).Value = FormatAmt(Val(cnn("SGSTTaxAmt")), DCSApp.Gdecimal)
                            .Item(cIGST, .RowCount - 1).Value = FormatAmt(Val(cnn("IGSTTaxAmt")), DCSApp.Gdecimal)

                            ' The GST cells keep amounts in Value and the matching percentages in
                            ' Tag.
                            .Item(cCGST, .RowCount - 1).Tag = FormatAmt(Val(cnn("CGSTTaxPer")), DCSApp.Gdecimal)
                            .Item(cSGST, .RowCount - 1).Tag = FormatAmt(Val(cnn("SGSTTaxPer")), DCSApp.Gdecimal)
                            .Item(cIGST, .RowCount - 1).Tag = FormatAmt(Val(cnn("IGSTTaxper")), DCSApp.Gdecimal)


                            .Item(cNetAmount, .RowCount - 1).Value = FormatAmt(Val(cnn("INetAmount")), DCSApp.Gdecimal)

                            ' The item cell's Tag keeps the detail row's own ID, separate from the
                            ' ItemID shown as its Value.
                            .Item(cItemID, .RowCount - 1).Value = cnn("ItemID")
                            .Item(cItemID, .RowCount - 1).Tag = cnn("ID") ' StockIDARRAY

                            .Item(cRateinclusive, .RowCount - 1).Value = cnn("RateInclusive")

                            .Item(cCrate, .RowCount - 1).Value = cnn("BaseCRate")
                            .Item(cPrate, .RowCount - 1).Value = cnn("Prate")

                            ' The cess column keeps the percent in Value and the amount in Tag.
                            .Item(cCCessPer, .RowCount - 1).Value = cnn("IcessPercent")
                            .Item(cCCessPer, .RowCount - 1).Tag = cnn("IcessAmt")
                            .Item(cCCompCessQty, .RowCount - 1).Value = cnn("IQtyCompCessPer")
                            .Item(cFloodCessAmt, .RowCount - 1).Value = cnn("iFloodCessAmt")
                            .Item(cFloodCessPer, .RowCount - 1).Value = cnn("iFloodCessPer")
                            If Not IsDBNull(cnn("IAgentCommPercent")) Then
                                .Item(cAgentCommPer, .RowCount - 1).Value = cnn("IAgentCommPercent")
                            End If

                            ' Offer details default to an empty string and the offer flag to 0
                            ' when null.
                            Me.DGVItem.Item(cStrOfferDetails, .RowCount - 1).Value = IIf(IsDBNull(cnn("StrOfferDetails")), "", cnn("StrOfferDetails"))
                            Me.DGVItem.Item(cBlnOfferItem, .RowCount - 1).Value = IIf(IsDBNull(cnn("BlnOfferItem")), 0, cnn("BlnOfferItem"))
                            ' The row is highlighted only when a positive ItemID was passed and it
                            ' equals the stock ID held in the item-code Tag.
                            If ItemID > 0 Then
                                If Val(.Item(CItemCode, .RowCount - 1).Tag) = ItemID Then
                                    StyleGridCell(DGVItem, "ItemName", .RowCount - 1, 2)
                                End If
                            End If
                            ' COldItem = 1 marks each row that came from the saved voucher.
                            Me.DGVItem.Item(COldItem, .RowCount - 1).Value = 1


                            cnn.MoveNext()
                            ' DoEvents after each row lets the progress window repaint during long
                            ' loads.
                            Application.DoEvents()
                        End While

                        ' One blank row is added after all loaded lines.
                        .Rows.Add()


                    End With


                    frmPrgs.Dispose()

                Else
                    ' A missing header shows this message, re-enables the form and exits while
                    ' retAnswer is still False. The button layout and dirty-flag steps below are
                    ' skipped.
                    MsgBox("Specified SalesDetails Could not be Opened.", MsgBoxStyle.Information)
                    Me.Enabled = True
                    Exit Function
                End If

                If txtVchNo.Enabled And txtVchNo.Visible Then
                    txtVchNo.Focus()
                End If

                ' Totals are recalculated only after the whole grid has been filled.
                CALCTOTAL(True)
            Else
                ' New voucher path: the form is cleared and the call counts as a success.
                retAnswer = True
                clearControl()
                mytrans.BlnEditMode = False


            End If


            cnn = Nothing
            ' The form is marked unchanged once loading ends, whichever path ran.
            blnIsWindowDirty = False


            ' All three button columns start at 50 percent, and one is then collapsed to zero
            ' width. Column 0 is collapsed for new vouchers and for held bills in edit mode, and
            ' column 1 for other edits. The two visible columns then split the width equally.
            tlpButtons.ColumnStyles(0).SizeType = SizeType.Percent
            tlpButtons.ColumnStyles(0).Width = 50
            tlpButtons.ColumnStyles(1).SizeType = SizeType.Percent
            tlpButtons.ColumnStyles(1).Width = 50

            tlpButtons.ColumnStyles(2).SizeType = SizeType.Percent
            tlpButtons.ColumnStyles(2).Width = 50
            If mytrans.BlnEditMode Then
                If BlnHeldBillForSave Then
                    tlpButtons.ColumnStyles(0).SizeType = SizeType.Absolute
                    tlpButtons.ColumnStyles(0).Width = 0
                Else
                    tlpButtons.ColumnStyles(1).SizeType = SizeType.Absolute
                    tlpButtons.ColumnStyles(1).Width = 0
                End If
            Else
                tlpButtons.ColumnStyles(0).SizeType = SizeType.Absolute
                tlpButtons.ColumnStyles(0).Width = 0
            End If


            Me.Enabled = True
            Me.Focus()


        Catch ex As Exception
            ' Any failure disposes the progress window, shows the exception text and returns False
            ' with the form re-enabled. Disposing it again after a normal dispose does nothing
            ' further.
            frmPrgs.Dispose()
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
            retAnswer = False
            Me.Enabled = True
            Me.Focus()
        End Try
        Return retAnswer

    End Function

End Class
