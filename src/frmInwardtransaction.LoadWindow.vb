' Fills the inward-transaction form either as a blank new voucher or from a saved voucher whose
' header id is passed as refID, and returns True only when the form ends up ready for use. In edit
' mode it first reads one header row from the table named by StrMastertableName and sets party,
' date, totals, status flags and button states from it. It then reads the detail rows from
' StrDetailTableName, joined to tblItemMaster, into DGVItem one row per line, before CALCTOTAL
' runs. Voucher-type ids held in mytrans and the form fields decide which date range and which
' buttons apply. The form stays disabled from the start of the load until it is re-enabled on each
' of the normal end, the missing-header exit and the error path.
Imports System.Drawing.Drawing2D
Imports Newtonsoft.Json
Imports BarcodeFree
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Public Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean, Optional ByVal refID As Long = -1, _
                               Optional ByVal AdnlRefNO As String = "", Optional ByVal blnSupressUserPermission As Boolean = False, Optional ByVal VchtypeID As Long = 1, Optional ByVal ParentVchTypeID As Long = 1, Optional ByVal ItemID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean

        ' Disabled while loading so the user cannot act on half-filled controls; the
        ' missing-header exit, the normal end and the Catch block each set Enabled back to True.
        Me.Enabled = False
        Dim frmPrg As New frmProgress
        Try
            ' Spaces are stripped, so a type passed as "Purchase Return" is kept as
            ' "PurchaseReturn".
            MVchType = Replace(VchType, " ", "")
            MVchTypeID = VchtypeID
            MParentVchTypeID = ParentVchTypeID
            mytrans.BlnEditMode = blnedit
            ' Lets pending window messages run, so the disabled state is painted before the slower
            ' loading work starts.
            Application.DoEvents()
            mblnNoStartTrans = blnNoStartTrans
            ' Default result; it becomes True only once a header row is found or a new voucher is
            ' set up, so an early exit returns False.
            LoadWindow = False
            btnDelete.Enabled = False
            btnCancel.Enabled = False
            panelHold.Visible = False
            panelsearch.Visible = False
            PanelRateCalc.Visible = False
            panelPrintSettings.Visible = False
            ' Type 1005 is limited to the 365 days that end the day before the financial year
            ' starts: if the year starts on day D, MinDate is D-365, MaxDate and Value are D-1.
            ' The date strings are converted back to dates on assignment.
            If MVchTypeID = 1005 Then
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = Format(DateAdd(DateInterval.Day, -365, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.Value = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
            Else
                ' Other types accept dates from the financial year start up to one day past its
                ' end, and default to the application date. Value is set after both limits so that
                ' it falls inside them.
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, 1, DCSApp.FyEndDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = DCSApp.FyStartDate
                dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            End If
            Dim Sc As New sqlControl
            ' The flag is cleared, then in the edit branch set both before and after clearControl,
            ' so this branch keeps True for the rest of the load whatever happens during clearing.
            mytrans.BlnEditMode = False
            If blnedit Then
                mytrans.BlnEditMode = True
                clearControl()
                mytrans.BlnEditMode = True
                btnDelete.Enabled = False
                btnCancel.Enabled = True
                btnSave.Enabled = True
                btnCancel.Enabled = True
                btnHold.Enabled = True
                ' refID is a Long and is joined into the SQL as a bare number. The LEFT OUTER JOIN
                ' keeps the header even when no ledger matches, and ISNULL makes Cancelled read as
                ' 0 rather than null.
                Sc.Open("SELECT ExtraCharges,DeliveryDetails, DespatchDetails,TermsOfDelivery,CustomerpointsSettled,ConvertedParentVchTypeID,ConvertedVchTypeID,ConvertedVchNo, BlnConverted,AgentLID,AgentCommMode,AgentCommAmount,  BlnHold,    ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.PriceListID,s.destCCID , S.CCID, S.AgentID,   S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.ItemDiscountTotal, S.TaxAmt, S.Taxable, S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, S.IGSTTotal,S.NetAmount, S.OtherExpense, S.UserNarration, S.DiscPer, S.Discount, S.CashDiscount, S.RoundOff, dbo.tblLedger.LName, dbo.tblLedger.LAliasName FROM   " & StrMastertableName & " AS S LEFT OUTER JOIN  dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID   WHERE(S.InvId = " & refID & ") ")

                ' No header row for refID leads to the message below and an exit that returns
                ' False.
                If Not Sc.eof Then
                    LoadWindow = True
                    mblnCancelled = False
                    If Not IsDBNull(Sc("Cancelled")) Then
                        mblnCancelled = Sc("Cancelled")
                        ' A cancelled voucher can still be deleted but cannot be cancelled again.
                        If mblnCancelled Then
                            MsgBox("This is a cancelled voucher.", MsgBoxStyle.Exclamation)
                            btnDelete.Enabled = True
                            btnCancel.Enabled = False
                        End If
                    End If
                    ' Val turns a null or non-numeric BlnHold into 0, so only a stored 1 marks the
                    ' bill as held. BlnHeldBillForSave records that state for later use.
                    If Val(Sc("BlnHold")) = 1 Then
                        BlnHeldBillForSave = True
                        MsgBox("This bill is on HOLD.", MsgBoxStyle.Exclamation)
                        btnDelete.Enabled = True
                        btnCancel.Enabled = True
                    End If
                    ' In numbering mode 2 the whole InvNo goes into the prefix box and the number
                    ' box is left empty. Other modes split the number into AutoNum and Prefix.
                    If mytrans.Numberingmode = 2 Then
                        txtvchnoPrefix.Text = Sc("InvNo")
                        txtVchNo.Text = ""
                    Else
                        txtVchNo.Text = Sc("AutoNum")
                        txtvchnoPrefix.Text = Sc("Prefix")
                    End If

                    ' The invoice id kept in this Tag is what InsertDeleteExtraCosts receives
                    ' below.
                    txtVchNo.Tag = Sc("InvID")
                    ' Party fields are filled only for a positive ledger id; the ledger id is kept
                    ' in txtMobileNo.Tag. The party lookup through FillParty runs only when offers
                    ' apply.
                    If Sc("LedgerID") > 0 Then
                        txtMobileNo.Tag = Sc("LedgerID")
                        txtpartySearch.Text = Sc("PartyCode")
                        txtpartySearch.Tag = Sc("PartyCode")
                        txtMobileNo.Text = Sc("MobileNo")
                        If mytrans.BLNAPPLYOFFER Then FillParty(Sc("PartyCode"), "")
                    End If
                    ' Assigned again without the DBNull check; the ISNULL in the query means this
                    ' field arrives as 0 or 1.
                    mblnCancelled = Sc("Cancelled")
                    ' For parent type 1005 the earlier-year range is set again before the stored
                    ' date is applied, so that a date before the financial year is accepted by the
                    ' next line.
                    If mytrans.MParentVchTypeID = 1005 Then
                        dtpVchDate.MinDate = Format(DateAdd(DateInterval.Day, -365, DCSApp.FyStartDate), "dd/MMM/yyyy")
                        dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                        dtpVchDate.Value = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                    End If
                    dtpVchDate.Value = Format(CDate(Sc("InvDate")), "dd/MMM/yyyy")

                    txtGSTNo.Text = Sc("PARTYGSTIN")

                    ' The combos are selected by stored id. CInt on an empty tax mode or salesman
                    ' id throws, which sends control to the Catch block and returns False.
                    cmbStateCode.SelectItem(Val(Sc("StateID")))
                    cmbStateCode.Visible = True
                    cmbBillType.Text = Sc("BillType")
                    cmbCostCentre.SelectItem(Val(Sc("CCID")))
                    cmbMOP.Text = Sc("MOP")
                    cmbTaxMode.SelectItem(CInt(Sc("taxmodeID").ToString))
                    cmbStaff.SelectItem(CInt(Sc("SalesmanID").ToString))
                    txtRefNo.Text = Sc("RefNo")
                    If (Sc("EffectiveDate")) <> "" Then
                        Me.DtpEffectiveDate.Value = Sc("EffectiveDate")
                    End If
                    ' Null header totals are shown as "0.00"; the numeric first argument picks
                    ' which total cell of dgv receives the value.
                    dgv.SetValue(4, IIf(IsDBNull(Sc("GrossAmt")), "0.00", Sc("GrossAmt")))
                    dgv.SetValue(9, IIf(IsDBNull(Sc("ItemDiscountTotal")), "0.00", Sc("ItemDiscountTotal")))
                    dgv.SetValue(10, IIf(IsDBNull(Sc("Taxable")), "0.00", Sc("Taxable")))
                    dgv.SetValue(11, IIf(IsDBNull(Sc("NonTaxable")), "0.00", Sc("NonTaxable")))
                    dgv.SetValue(13, IIf(IsDBNull(Sc("CGSTTotal")), "0.00", Sc("CGSTTotal")))
                    dgv.SetValue(14, IIf(IsDBNull(Sc("SGSTTotal")), "0.00", Sc("SGSTTotal")))
                    dgv.SetValue(15, IIf(IsDBNull(Sc("IGSTTotal")), "0.00", Sc("IGSTTotal")))
                    dgv.SetValue(20, IIf(IsDBNull(Sc("NetAmount")), "0.00", Sc("NetAmount")))
                    txtOtherExpense.Text = (Sc("OtherExpense"))
                    txtNarration.Text = Sc("UserNarration")
                    txtDiscper.Text = Sc("DiscPer")
                    txtDiscAmount.Text = (Sc("Discount"))
                    txtCashDiscount.Text = (Sc("CashDiscount"))
                    txtRoundOff.Text = Sc("RoundOFF")
                    ' The balance starts at the stored net amount.
                    lblBalance.Text = (Sc("NetAmount"))

                    txtCashDiscount.Text = (Sc("CashDiscount"))
                    ' A null ExtraCharges shows as "0.00". Only a positive amount is copied to
                    ' cost allocation and passed on, with the invoice id, to
                    ' InsertDeleteExtraCosts.
                    btnLandingCost.Text = IIf(IsDBNull(Sc("ExtraCharges")), "0.00", Sc("ExtraCharges"))
                    If Val(btnLandingCost.Text) > 0 Then
                        txtCostAllocation.Text = btnLandingCost.Text
                        InsertDeleteExtraCosts(False, Val(txtVchNo.Tag), True)
                    End If
                    If Not IsDBNull(Sc("DeliveryDetails")) Then txtDeliveryDetail.Text = Sc("DeliveryDetails")
                    If Not IsDBNull(Sc("DespatchDetails")) Then txtDespatchDetail.Text = Sc("DespatchDetails")
                    If Not IsDBNull(Sc("TermsOfDelivery")) Then txtTermsofDelivery.Text = Sc("TermsOfDelivery")
                    Dim iparentId As Double
                    ' Stays empty unless the voucher came from a known source type below; each
                    ' case sets it to NOTES, QUOTATION or ORDER.
                    mConvertionTYpe = ""
                    ' A voucher that is not itself marked converted but has a ConvertedVchNo was
                    ' built from other vouchers, so saving, cancelling and holding are switched
                    ' off. The stored source numbers are shown in lblSelectedVChIDS.
                    If Val(Sc("blnConverted")) = 0 Then
                        If Trim(Sc("ConvertedVchNo")) <> "" Then
                            NotifyIcon("Hi this voucher is loaded from Other Vouchers ", "This voucher is processed from Order /Delivery receipt Note/Quotation", 5000)
                            btnSave.Enabled = False
                            btnCancel.Enabled = False
                            btnHold.Enabled = False

                            lblSelectedVChIDS.Text = Sc("ConvertedVchNo")
                            iparentId = Val(Sc("ConvertedParentVchTypeID"))
                            ' The source parent type picks the processing mode: 5 or 6 for notes,
                            ' 18 for quotation, 14 or 15 for order. Any other value leaves the
                            ' buttons above off and sets no mode.
                            Select Case iparentId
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
                                    ' The handler is called directly with Nothing arguments to
                                    ' apply the checked state. Only after that are the source
                                    ' voucher type and the stored source numbers loaded through
                                    ' LOADCONVERTVOUCHERS.
                                    btnNotesProcessing_CheckedChanged(Nothing, Nothing)
                                    cmbVchtype.SelectItem(Val(Sc("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New Font(My.Settings.FontName, My.Settings.FontSize, FontStyle.Bold)

                                Case 18 'ESTIMATE
                                    btnholdshow.Enabled = False
                                    btnOrder.Enabled = False
                                    btnCancelledShow.Enabled = False
                                    btnNotesProcessing.Enabled = False
                                    BtnAllShow.Enabled = False
                                    btnQuotation.Enabled = False
                                    ' The net effect of the two lines is that the quotation button
                                    ' stays enabled and checked, while every other source button
                                    ' is disabled.
                                    btnQuotation.Enabled = True
                                    btnQuotation.Checked = True
                                    mConvertionTYpe = "QUOTATION"
                                    txtSearchVchNo.Enabled = False
                                    btnQuotation_CheckedChanged(Nothing, Nothing)
                                    cmbVchtype.SelectItem(Val(Sc("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New Font(My.Settings.FontName, My.Settings.FontSize, FontStyle.Bold)
                                ' Order sources follow the same pattern: the other source buttons
                                ' are disabled, the order button is checked, its handler runs,
                                ' then the source vouchers load.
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
                                    cmbVchtype.SelectItem(Val(Sc("convertedvchtypeid")))
                                    LOADCONVERTVOUCHERS("", lblSelectedVChIDS.Text)
                                    btnConvert.Font = New Font(My.Settings.FontName, My.Settings.FontSize, FontStyle.Bold)
                            End Select
                        Else
                            ' Reached only when ConvertedVchNo is blank, so the source label is
                            ' always cleared here.
                            If Trim(Sc("ConvertedVchNo")) = "" Then
                                lblSelectedVChIDS.Text = ""
                            End If
                        End If
                    End If
                    ' Delete and print are enabled for any loaded voucher at this point; the
                    ' processed check below can disable delete again.
                    btnDelete.Enabled = True
                    btnPrint.Enabled = True
                    ' A voucher marked as already converted is read-only. Delete stays allowed
                    ' only when the parent type is 1, 2, 3 or 4.
                    If Val(Sc("blnConverted")) = 1 Then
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
                    Sc = Nothing
                    ' A fresh sqlControl is used for the detail lines. The inner join leaves out
                    ' any line whose ItemID has no row in tblItemMaster, and lines come in slno
                    ' order.
                    Sc = New sqlControl
                    Sc.Open("Select i.batchmode,S.CRateTaxInclusive,S.Srate1per,S.Srate2per,S.Srate3per,S.Srate4per,S.Srate5per,S.Srate1,S.Srate2,S.Srate3,S.Srate4,S.Srate5,DiscMode,S.ifloodCessPer,S.iFloodCessAmt,S.ID,BlnOfferItem,StrOfferDetails,IAgentCommPercent,InvID,i.ItemNameUnicode,i.ItemCodeUnicode,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate,s.ItemStockID,s.ItemDiscount,s.UnitId,S.Unit,SerialNos,S.Qty,s.BalQty,Free,Rate,s.MRP,iRateDiscount,iRateDiscper,ItemDiscountPer,s.Discount,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxPer,SGSTTaxPer,CGSTTaxPer,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " order by slno")
                    frmPrg.Show()
                    frmPrg.lblStatus.Text = "loading items. Please wait... "
                    ' The progress maximum is the number of detail rows, and each loop pass moves
                    ' the bar to the index of the row just added.
                    frmPrg.prg.Maximum = Val(Sc.RecordCount)
                    With DGVItem
                        ' Existing rows are cleared. Each pass adds one row and fills the last
                        ' index, RowCount - 1.
                        DGVItem.Rows.Clear()
                        Do While Not Sc.eof
                            .Rows.Add()
                            .Item(CSlNo, .RowCount - 1).Value = Sc("SlNo")
                            ' Tags carry ids beside the shown values: the stock id on the code
                            ' cell, the item id on the name cell, and the batch key on the barcode
                            ' cell.
                            .Item(CItemCode, .RowCount - 1).Tag = Sc("ItemStockID")
                            .Item(cBatchMode, .RowCount - 1).Tag = "1"
                            .Item(CItemCode, .RowCount - 1).Value = Sc("ItemCode")
                            .Item(CItemName, .RowCount - 1).Value = Sc("ItemName")
                            frmPrg.lblStatus.Text = "loading items." & Sc("ItemName") & " Please wait... "
                            frmPrg.changeprgValue(Val(.RowCount - 1))
                            .Item(CItemName, .RowCount - 1).Tag = Sc("ItemID")
                            .Item(cBarCode, .RowCount - 1).Tag = Sc("BatchUnique")
                            .Item(cBarCode, .RowCount - 1).Value = Sc("BatchUnique")
                            .Item(CExpiry, .RowCount - 1).Value = Sc("Expiry")
                            .Item(CUnit, .RowCount - 1).Tag = Sc("UnitId")
                            .Item(CUnit, .RowCount - 1).Value = Sc("Unit")
                            .Item(CSerialNo, .RowCount - 1).Value = Sc("SerialNos")
                            .Item(cQty, .RowCount - 1).Value = Format(Val(Sc("Qty")), DCSApp.GBizQty)
                            ' The Tag keeps the quantity as loaded, separate from the editable
                            ' cell value; the rate Tag below does the same for the rate.
                            .Item(cQty, .RowCount - 1).Tag = Format(Val(Sc("Qty")), DCSApp.GBizQty)
                            ' For parent types 14 and 15, any single line whose Qty differs from
                            ' its BalQty locks saving, cancelling, holding and deleting for the
                            ' whole voucher. Later lines never turn these back on.
                            If mytrans.MParentVchTypeID = 15 Or mytrans.MParentVchTypeID = 14 Then
                                If Sc("Qty") <> Sc("BalQty") Then
                                    btnSave.Enabled = False
                                    btnCancel.Enabled = False
                                    btnHold.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            End If
                            ' Quantities use the GBizQty format, amounts use FormatAmt with
                            ' Gdecimal, and cost and sale rates use GBizAmtClc; Val turns nulls
                            ' into 0 first.
                            .Item(cFree, .RowCount - 1).Value = Format(Val(Sc("Free")), DCSApp.GBizQty)
                            .Item(cRate, .RowCount - 1).Value = (FormatAmt(Val(Sc("Rate")), DCSApp.Gdecimal))
                            .Item(cRate, .RowCount - 1).Tag = FormatAmt(Val(Sc("Rate")), DCSApp.Gdecimal)
                            .Item(cMRP, .RowCount - 1).Value = (FormatAmt(Val(Sc("MRP")), DCSApp.Gdecimal))
                            ' The stored MRP fills both the MRP cell and the stock MRP cell.
                            .Item(cStockMRP, .RowCount - 1).Value = (FormatAmt(Val(Sc("MRP")), DCSApp.Gdecimal))
                            .Item(cBatchMode, .RowCount - 1).Value = (Sc("BatchMode"))
                            .Item(cRateDiscPer, .RowCount - 1).Value = (FormatAmt(Val(Sc("iRateDiscper")), DCSApp.Gdecimal))
                            .Item(cDiscPer, .RowCount - 1).Value = FormatAmt(Val(Sc("ItemDiscountPer")), DCSApp.Gdecimal)
                            .Item(cDiscAmount, .RowCount - 1).Value = (FormatAmt(Val(Sc("ItemDiscount")), DCSApp.Gdecimal))
                            .Item(cBillDisc, .RowCount - 1).Value = (FormatAmt(Val(Sc("Discount")), DCSApp.Gdecimal))
                            .Item(ctaxable, .RowCount - 1).Value = (FormatAmt(Val(Sc("ITaxableAmount")), DCSApp.Gdecimal))
                            .Item(cNonTaxable, .RowCount - 1).Value = (FormatAmt(Val(Sc("INonTaxableAmount")), DCSApp.Gdecimal))
                            .Item(ctaxPer, .RowCount - 1).Value = (FormatAmt(Val(Sc("TaxPer")), DCSApp.Gdecimal))
                            .Item(ctax, .RowCount - 1).Value = (FormatAmt(Val(Sc("TaxAmount")), DCSApp.Gdecimal))
                            .Item(cCGST, .RowCount - 1).Value = (FormatAmt(Val(Sc("CGSTTaxAmt")), DCSApp.Gdecimal))
                            .Item(cSGST, .RowCount - 1).Value = (FormatAmt(Val(Sc("SGSTTaxAmt")), DCSApp.Gdecimal))
                            .Item(cIGST, .RowCount - 1).Value = (FormatAmt(Val(Sc("IGSTTaxAmt")), DCSApp.Gdecimal))
                            ' The GST cells hold the tax amounts as values and the rate
                            ' percentages in their Tags.
                            .Item(cCGST, .RowCount - 1).Tag = (FormatAmt(Val(Sc("CGSTTaxPer")), DCSApp.Gdecimal))
                            .Item(cSGST, .RowCount - 1).Tag = (FormatAmt(Val(Sc("SGSTTaxPer")), DCSApp.Gdecimal))
                            .Item(cIGST, .RowCount - 1).Tag = (FormatAmt(Val(Sc("IGSTTaxper")), DCSApp.Gdecimal))
                            .Item(cNetAmount, .RowCount - 1).Value = (FormatAmt(Val(Sc("INetAmount")), DCSApp.Gdecimal))
                            .Item(cItemID, .RowCount - 1).Value = (Sc("ItemID"))
                            ' cItemID holds the item id as its value and the detail row id as its
                            ' Tag.
                            .Item(cItemID, .RowCount - 1).Tag = (Sc("ID"))
                            .Item(cRateinclusive, .RowCount - 1).Value = (Sc("RateInclusive"))
                            .Item(cCrate, .RowCount - 1).Value = (Format(Val(Sc("BaseCRate")), DCSApp.GBizAmtClc))
                            .Item(cCRateWithTax, .RowCount - 1).Value = (Format(Val(Sc("CRateTaxInclusive")), DCSApp.GBizAmtClc))
                            .Item(cPrate, .RowCount - 1).Value = (Format(Val(Sc("Prate")), DCSApp.GBizAmtClc))
                            .Item(cSRate1, .RowCount - 1).Value = (Format(Val(Sc("Srate1")), DCSApp.GBizAmtClc))
                            .Item(cSRate2, .RowCount - 1).Value = (Format(Val(Sc("Srate2")), DCSApp.GBizAmtClc))
                            .Item(cSRate3, .RowCount - 1).Value = (Format(Val(Sc("Srate3")), DCSApp.GBizAmtClc))
                            .Item(cSRate4, .RowCount - 1).Value = (Format(Val(Sc("Srate4")), DCSApp.GBizAmtClc))
                            .Item(cSRate5, .RowCount - 1).Value = (Format(Val(Sc("Srate5")), DCSApp.GBizAmtClc))
                            ' The rate-1 percent cell also carries DiscMode in its Tag.
                            .Item(cSRate1Per, .RowCount - 1).Tag = (Format(Val(Sc("DiscMode")), DCSApp.GBizAmtClc))
                            .Item(cSRate1Per, .RowCount - 1).Value = (Format(Val(Sc("Srate1Per")), DCSApp.GBizAmtClc))
                            .Item(cSRate2Per, .RowCount - 1).Value = (Format(Val(Sc("Srate2per")), DCSApp.GBizAmtClc))
                            .Item(cSRate3Per, .RowCount - 1).Value = (Format(Val(Sc("Srate3per")), DCSApp.GBizAmtClc))
                            .Item(cSRate4Per, .RowCount - 1).Value = (Format(Val(Sc("Srate4per")), DCSApp.GBizAmtClc))
                            .Item(cSRate5Per, .RowCount - 1).Value = (Format(Val(Sc("Srate5per")), DCSApp.GBizAmtClc))

                            .Item(cCCessPer, .RowCount - 1).Value = (Sc("IcessPercent"))
                            ' The cess cell shows the percent, with the cess amount kept in its
                            ' Tag.
                            .Item(cCCessPer, .RowCount - 1).Tag = (Format(Val(Sc("IcessAmt")), DCSApp.GBizAmtClc))

                            .Item(cCCompCessQty, .RowCount - 1).Value = (Sc("IQtyCompCessPer"))

                            .Item(cFloodCessAmt, .RowCount - 1).Value = (Format(Val(Sc("iFloodCessAmt")), DCSApp.GBizAmtClc))
                            .Item(cFloodCessPer, .RowCount - 1).Value = (Sc("iFloodCessPer"))
                            ' Agent commission is set only when present. Offer details and the
                            ' offer flag fall back to an empty string and 0.
                            If Not IsDBNull(Sc("IAgentCommPercent")) Then .Item(cAgentCommPer, .RowCount - 1).Value = Sc("IAgentCommPercent")
                            DGVItem.Item(cStrOfferDetails, .RowCount - 1).Value = IIf(IsDBNull(Sc("StrOfferDetails")), "", Sc("StrOfferDetails"))
                            DGVItem.Item(cBlnOfferItem, .RowCount - 1).Value = IIf(IsDBNull(Sc("BlnOfferItem")), 0, Sc("BlnOfferItem"))
                            ' This compares the Tag of column 2, which holds ItemID, with
                            ' ItemID. With the default ItemID of -1 no row is styled.
                            If ItemID > 0 Then
                                If Val(.Item(CItemName, .RowCount - 1).Tag) = ItemID Then StyleGridCell(DGVItem, "ItemName", .RowCount - 1, 2)
                            End If
                            ' Moves to the next record; the loop ends when eof is reached, one
                            ' pass per detail row.
                            Sc.MoveNext()
                        Loop
                        ' A blank row is always appended after the lines, so even a voucher with
                        ' no detail lines shows one empty entry row.
                        .Rows.Add()

                    End With
                Else
                    ' Header not found: the form is re-enabled and the function ends still
                    ' returning False.
                    MsgBox("Specified SalesDetails Could not be Opened.", MsgBoxStyle.Information)
                    Me.Enabled = True
                    Me.Focus()
                    Exit Function
                End If


                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then txtVchNo.Focus()
                ' Runs only after every loaded line is in the grid, so CALCTOTAL works on the
                ' complete set of rows.
                CALCTOTAL()
            Else
                ' A new voucher needs no database read: the form is cleared and edit mode is off.
                LoadWindow = True
                clearControl()
                mytrans.BlnEditMode = False
            End If

            Sc = Nothing

            frmPrg.Dispose()
            ' Editing shows Print and hides Hold; a new voucher shows Hold and hides Print.
            If mytrans.BlnEditMode Then
                btnHold.Visible = False
                btnPrint.Visible = True
            Else
                btnHold.Visible = True
                btnPrint.Visible = False
            End If
            Me.Enabled = True
            Me.Focus()
        Catch ex As Exception
            ' Any failure, including a failed cast of a database value, shows the message, closes
            ' the progress window and returns False with the form enabled again.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
            frmPrg.Dispose()
            LoadWindow = False
            Me.Enabled = True
            Me.Focus()
        End Try
    End Function

End Class
