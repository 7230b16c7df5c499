' Fills the shared print object gobjprint with everything a voucher printout needs: header, party,
' totals, payment, gift voucher and line-item data. The first Try block reads form controls, the
' totals grid dgv and the tblLedger, tblCashDeskdetails, tblGiftVoucher and tblReportXML tables.
' The second Try block loads the saved item lines into parallel arrays indexed from 1, either one
' row per line or grouped per item when duplicates are summarised. Long item names can be spread
' over extra print slots, so the slot count can exceed the item count. A final check compares
' footer totals with the summed line values and closes the form on a mismatch.
Imports VB = Microsoft.VisualBasic
Imports System.IO.StreamWriter
Imports System.Data.SqlClient
Imports ZensaNo.DatabaseFunctions
Imports ZensaNo.MdlChangeDBF
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintCopy picks the copy label printed on the bill, and Blntestprint replaces every item
    ''' name and code with fixed placeholder text while keeping the real amounts.
    ''' </summary>
    Private Sub FillPrintDetails(Optional ByVal blnPreview As Boolean = False, Optional ByVal Blntestprint As Boolean = False, Optional ByVal PrintCopy As Integer = 1)
        ' Both flags stay False unless the selected print scheme's settings row sets them to 1.
        Dim blnShowDescription, blnshowserialNumber As Boolean
        ' Maximum item-name length on one printed line before the name is split; 43 unless the
        ' scheme overrides it.
        Dim lngMaxcharBarcode As Long
        Dim blnDontSplitItemToNextLine As Boolean = False

        Try

            ' The item counter starts at 1 and a split item name takes one extra slot per
            ' additional piece, so the 100 spare slots hold those continuation lines.
            gobjprint.NoOfItems = DGVItem.RowCount + 100
            With gobjprint
                ' ReDim without Preserve discards the previous bill's values, so every per-item
                ' array starts empty on each call.
                ReDim .SlNo(gobjprint.NoOfItems)
                ReDim .ScheduleNo(gobjprint.NoOfItems)
                ReDim .ItemName(gobjprint.NoOfItems)
                ReDim .ItemNameUnicode(gobjprint.NoOfItems)
                ReDim .ItemCodeunicode(gobjprint.NoOfItems)
                ReDim .ItemCode(gobjprint.NoOfItems)
                ReDim .ISavings(gobjprint.NoOfItems)

                ReDim .Mnf(gobjprint.NoOfItems)
                ReDim .BatchCode(gobjprint.NoOfItems)
                ReDim .Expiry(gobjprint.NoOfItems)
                ReDim .SerialNumber(gobjprint.NoOfItems)
                ReDim .Description(gobjprint.NoOfItems)
                ReDim .MRP(gobjprint.NoOfItems)

                ReDim .UNIT(gobjprint.NoOfItems)
                ReDim .TaxPer(gobjprint.NoOfItems)

                ReDim .Rate(gobjprint.NoOfItems)
                ReDim .RateINC(gobjprint.NoOfItems)
                ReDim .ARate(gobjprint.NoOfItems)
                ReDim .Qty(gobjprint.NoOfItems)
                ReDim .FreeQty(gobjprint.NoOfItems)
                ReDim .GrossVal(gobjprint.NoOfItems)

                ReDim .DiscAmt(gobjprint.NoOfItems)
                ReDim .ItemDiscAmt(gobjprint.NoOfItems)
                ReDim .NetVal(gobjprint.NoOfItems)
                ReDim .TaxAmt(gobjprint.NoOfItems)
                ReDim .NetvalExclKFC(gobjprint.NoOfItems)
                ReDim .KFC(gobjprint.NoOfItems)
                ReDim .SGSTPer(gobjprint.NoOfItems)
                ReDim .CGSTPer(gobjprint.NoOfItems)
                ReDim .IGSTPer(gobjprint.NoOfItems)

                ReDim .SGSTAmt(gobjprint.NoOfItems)
                ReDim .CGSTAmt(gobjprint.NoOfItems)
                ReDim .IGSTAmt(gobjprint.NoOfItems)
                .CashBill = UCase(cmbMOP.Text)

                ' The date uses day, abbreviated month name and four-digit year, and the time uses
                ' a 12-hour clock with AM/PM.
                .InvDate = Format(dtpVchDate.Value, "dd/MMM/yyyy")
                .invno = txtvchnoPrefix.Text & txtVchNo.Text
                .InvTime = Format(dtpVchTime.Value, "hh:mm tt")
                .emailID = txtEmail.Text
                .PhoneNo = txtMobileNo.Text
                .MOP = cmbMOP.Text
                .StateCode = cmbStateCode.Text
                .TaxMode = cmbTaxMode.Text
                Dim commonobj As New BarcodeFree.Code128
                ' The full invoice number, prefix plus number, is encoded as Code128 so the layout
                ' can print it as a barcode.
                .InvNoBarcodeH = commonobj.Encode(txtvchnoPrefix.Text & txtVchNo.Text)
            End With

            ' Copies 0 and 1 both print as the original; values outside 0 to 10 leave PrintCopy
            ' unchanged from the previous print.
            Select Case PrintCopy
                Case 0, 1
                    gobjprint.PrintCopy = "Original"
                Case 2
                    gobjprint.PrintCopy = "Duplicate"
                Case 3
                    gobjprint.PrintCopy = "Triplicate"
                Case 4
                    gobjprint.PrintCopy = "Quadruplicate"
                Case 5
                    gobjprint.PrintCopy = "Quintuplicate"
                Case 6
                    gobjprint.PrintCopy = "Sextuplicate"
                Case 7
                    gobjprint.PrintCopy = "Septuplicate"
                Case 8
                    gobjprint.PrintCopy = "Octuplicate"
                Case 9
                    gobjprint.PrintCopy = "Nonuplicate"
                Case 10
                    gobjprint.PrintCopy = "Decuplicate"
            End Select

            gobjprint.PageHeader = UCase(mytrans.MVchType)
            gobjprint.RefNO = txtRefNo.Text
            gobjprint.PartyName = txtpartyName.Text
            gobjprint.PartyCode = txtpartySearch.Text
            ' Footer totals come from dgv by column position or column constant, so a change to
            ' the grid's column order changes these printed values.
            gobjprint.TAXTYPE = dgv.GetValue(cSGST).ToString
            ' With a state selected, the place of sale is its item data, a hyphen and its text,
            ' e.g. 7 and "StateA" give "7-StateA"; otherwise the raw combo text is used.
            If cmbStateCode.SelectedIndex >= 0 Then gobjprint.PlaceOfSale = cmbStateCode.ItemData(cmbStateCode.SelectedIndex).ToString & "-" & cmbStateCode.Text Else gobjprint.PlaceOfSale = cmbStateCode.Text
            gobjprint.PartyGSTIN = txtGSTNo.Text
            gobjprint.PriceList = cmbPriceList.Text

            Dim rspartyObj As New sqlControl


            ' The ledger id is kept in the party name box's Tag. Ids above 101 are looked up in
            ' tblLedger, and the rest use what was typed on the form.
            If Val(txtpartyName.Tag) > 101 Then
                rspartyObj.Open("Select LAliasname,address,Phone,Fax,Lname,MobileNo,EmailAddress from tblLedger where LID=" & Val(txtpartyName.Tag))
                If Not rspartyObj.eof() Then

                    ' An address typed on the form takes priority over the ledger address here and
                    ' again on the last assignment below.
                    If IsDBNull(rspartyObj("Address")) = False Then gobjprint.PartyAddress = IIf(Trim(txtpartyAddress.Text) <> "", txtpartyAddress.Text, rspartyObj("Address"))

                    ' Phone and mobile are joined with a space, but only when the ledger phone is
                    ' not null. Otherwise the form's mobile number set earlier stays.
                    If IsDBNull(rspartyObj("Phone")) = False Then gobjprint.PhoneNo = rspartyObj("Phone") & " " & rspartyObj("MobileNo")
                    If IsDBNull(rspartyObj("fax")) = False Then gobjprint.TinNo = rspartyObj("fax")
                    ' Appending "" turns a null column into an empty string, so these ledger
                    ' values replace the typed name, code and email even when blank.
                    gobjprint.PartyName = rspartyObj("LName") & ""
                    gobjprint.PartyCode = rspartyObj("LAliasName") & ""
                    gobjprint.emailID = rspartyObj("EmailAddress") & ""
                    gobjprint.PartyAddress = IIf(Trim(txtpartyAddress.Text) <> "", txtpartyAddress.Text, rspartyObj("address").ToString) & ""
                End If
            Else
                gobjprint.PartyAddress = Trim(txtpartyAddress.Text)
                gobjprint.PhoneNo = txtMobileNo.Text
                gobjprint.TinNo = ""
                gobjprint.PartyName = txtpartyName.Text
                gobjprint.PartyCode = txtpartySearch.Text
                gobjprint.emailID = txtEmail.Text
                ' This second assignment wins, so the address stored here keeps its surrounding
                ' spaces.
                gobjprint.PartyAddress = txtpartyAddress.Text
            End If

            ' An address consisting of just "0" prints as blank.
            If Trim(gobjprint.PartyAddress) = "0" Then gobjprint.PartyAddress = ""
            ' The three address lines are cleared first so that any line splitStrToThree does not
            ' fill prints empty rather than keeping the previous bill's text.
            gobjprint.PartyAddress1 = ""
            gobjprint.PartyAddress2 = ""
            gobjprint.PartyAddress3 = ""
            splitStrToThree(gobjprint.PartyAddress, gobjprint.PartyAddress1, gobjprint.PartyAddress2, gobjprint.PartyAddress3)

            gobjprint.CashDiscount = Format(Val(txtCashDiscount.Text), DCSApp.GBizAmt)
            gobjprint.CostCentre = cmbCostCentre.Text

            ' The printed item total is one less than the grid's row count.
            gobjprint.SlNoTot = DGVItem.RowCount - 1
            gobjprint.MRPvalue = FormatAmt(Val(dgv.GetValue(cRateinclusive).ToString), "")
            gobjprint.QtyTotal = FormatAmt(Val(dgv.GetValue(1).ToString), "")

            gobjprint.taxamount = FormatAmt(Val(dgv.GetValue(12).ToString), "")
            gobjprint.TaxSplit = GetTaxSplitString()
            gobjprint.CGSTTotal = FormatAmt(Val(dgv.GetValue(13).ToString), "")
            gobjprint.IGSTTotal = FormatAmt(Val(dgv.GetValue(15).ToString), "")
            gobjprint.SGSTTotal = FormatAmt(Val(dgv.GetValue(14).ToString), "")
            gobjprint.floodcesstot = FormatAmt(Val(dgv.GetValue(ctax).ToString), "")
            gobjprint.TaxableAmount = FormatAmt(Val(dgv.GetValue(10).ToString), "")
            gobjprint.NonTaxableAmount = FormatAmt(Val(dgv.GetValue(11).ToString), "")

            gobjprint.Discount = Format(Val(txtDiscAmount.Text), DCSApp.GBizAmt)
            gobjprint.DisPer = Format(Val(txtDiscper.Text), DCSApp.GBizAmt)

            gobjprint.ItemDiscount = FormatAmt(Val(dgv.GetValue(9).ToString), "")
            gobjprint.OtherExpense = Format(Val(txtOtherExpense.Text), DCSApp.GBizAmt)
            gobjprint.BillAmount = Format(Val(lblBalance.Text), DCSApp.GBizAmt)

            gobjprint.NetValAmt = FormatAmt(Val(dgv.GetValue(cIGST).ToString), "")
            ' Net amount excluding cess is the net total minus the ctax column, e.g. 1050 minus 10
            ' gives 1040.
            gobjprint.NetAmtWOKFC = FormatAmt(Val(dgv.GetValue(cIGST).ToString) - Val(dgv.GetValue(ctax).ToString), "")
            gobjprint.GrossAmount = FormatAmt(Val(dgv.GetValue(4).ToString), "")

            gobjprint.Agent = Replace(cmbagent.Text, "-AGENT", "")
            gobjprint.CashDiscount = Format(Val(txtCashDiscount.Text), DCSApp.GBizAmt)
            gobjprint.DeliveryDetails = txtDeliveryDetail.Text
            gobjprint.DespatchDetails = txtDespatchDetail.Text
            gobjprint.Termsofdelivery = txtTermsofDelivery.Text
            gobjprint.OutstandingAmt = GetOutstandingAmount()
            gobjprint.CustomerPoints = GetCustomerPoints()


            gobjprint.GiftVchNoRedeem = txtGiftVoucherNo.Text
            gobjprint.GiftVchAmtRedeem = txtGvDiscount.Text

            gobjprint.TotalAmount = Format(Val(txtNetAmount.Text), DCSApp.GBizAmt)
            Dim obj As New DcsDll.NoConversion
            Dim str As String
            ' The amount in words is built from the balance label, the same figure printed as
            ' BillAmount.
            str = obj.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
            gobjprint.Inwords = str
            ' The nested Replace calls alternate two-space and three-space runs to collapse
            ' repeated spaces; five spaces become three after the first pass and one after the
            ' second.
            gobjprint.Inwords = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(gobjprint.Inwords, "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " ")
            ' " Only" is appended unless the words already contain "only" in any letter case.
            If InStr(1, UCase(gobjprint.Inwords), "ONLY") = 0 Then gobjprint.Inwords = Trim(gobjprint.Inwords) & " Only"
            gobjprint.SalesMan = cmbStaff.Text

            gobjprint.Savings = FormatAmt(Val(dgv.GetValue(cNetAmount).ToString), "")
            gobjprint.OutstandingAmt = GetOutstandingAmount()
            gobjprint.Narration = txtNarration.Text
            gobjprint.RoundOff = txtRoundOff.Text
            gobjprint.username = DCSApp.UserName
            gobjprint.SlNoTot = DGVItem.RowCount - 1

            ' Payment breakdown fields are blanked first, so a non-cash-desk bill or a missing
            ' cash desk row prints empty values instead of stale ones.
            gobjprint.CardAmount = ""
            gobjprint.CardNotes = ""
            gobjprint.CreditAmount = ""
            gobjprint.BankTransferAmount = ""
            gobjprint.ChequeAmount = ""
            gobjprint.WalletsAmount = ""
            gobjprint.Cash = ""
            gobjprint.BalanceAmount = ""
            gobjprint.PaymentType = ""
            gobjprint.PaymentType = cmbMOP.Text
            Dim strpaytype = ""
            If mytrans.BLNCASHDESK = True Then
                Dim rsPayment As New sqlControl
                rsPayment.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                If Not rsPayment.eof() Then
                    gobjprint.CardAmount = Format(Val(rsPayment("CardAmount")), DCSApp.GBizAmt)
                    gobjprint.CardNotes = Format(Val(rsPayment("CardNotes")), DCSApp.GBizAmt)
                    gobjprint.CreditAmount = Format(Val(rsPayment("CreditAmount")), DCSApp.GBizAmt)
                    gobjprint.BankTransferAmount = Format(Val(rsPayment("BankTransferAmount")), DCSApp.GBizAmt)
                    gobjprint.ChequeAmount = Format(Val(rsPayment("ChequeAmount")), DCSApp.GBizAmt)
                    gobjprint.WalletsAmount = Format(Val(rsPayment("WalletsAmount")), DCSApp.GBizAmt)
                    gobjprint.Cash = Format(Val(rsPayment("Cash")), DCSApp.GBizAmt)
                    ' The stored balance is printed with its sign flipped, e.g. a stored -50
                    ' prints as 50.
                    gobjprint.BalanceAmount = Format(Val(rsPayment("BalanceAmount")) * -1, DCSApp.GBizAmt)

                    ' The parts are joined with no separator, so a bill paid with both cash and
                    ' card shows "CashCard".
                    If Val(gobjprint.Cash) > 0 Then strpaytype = strpaytype & "Cash"
                    If Val(gobjprint.CardAmount) > 0 Then strpaytype = strpaytype & "Card"

                End If
            End If
            ' If the cash desk gives no type, the mode of payment is used, and a blank mode falls
            ' back to "Cash".
            If strpaytype = "" Then strpaytype = cmbMOP.Text
            If Trim(strpaytype) = "" Then

                strpaytype = "Cash"
            End If
            gobjprint.PaymentType = strpaytype


            ' Gift voucher fields are cleared so they stay empty when the voucher option is off or
            ' no active voucher is linked to this sale.
            gobjprint.GiftVoucherNo = ""
            gobjprint.GiftVoucherAmount = ""
            gobjprint.VoucherValidity = ""
            gobjprint.GiftVchConditionsText = ""
            If mytrans.BLNAPPLYGIFTVOUCHER = True Then
                Dim rsgv As New sqlControl
                rsgv.Open("Select      [GiftVoucherNo]      ,[VchDate]       ,[GiftVchAmount],GiftVchConditionsText      ,[GiftVchStartDate]      ,[GiftVchEndDate]   FROM [dbo].[tblGiftVoucher] where  Status='ACTIVE' and SaleRefID=" & Val(txtVchNo.Tag) & " and SaleVchtypeID=" & mytrans.MVchTypeID & "")
                ' Every active voucher number is joined with " - ", e.g. "GV1 - GV2". Amount,
                ' validity and conditions are overwritten on each row, so only the last row's
                ' values print.
                Do While Not rsgv.eof()
                    If gobjprint.GiftVoucherNo = "" Then
                        gobjprint.GiftVoucherNo = rsgv("GiftVoucherNo")
                    Else
                        gobjprint.GiftVoucherNo = gobjprint.GiftVoucherNo & " - " & rsgv("GiftVoucherNo")
                    End If
                    gobjprint.GiftVoucherAmount = rsgv("GiftVchAmount")

                    gobjprint.VoucherValidity = rsgv("GiftVchStartDate") & " - " & rsgv("GiftVchEndDate")
                    gobjprint.GiftVchConditionsText = rsgv("GiftVchConditionsText")
                    rsgv.MoveNext()
                Loop
            End If
            Dim rsSetting As New sqlControl


            lngMaxcharBarcode = 43
            ' Settings are read for the print scheme selected in cmbPrintScheme1. With no
            ' selection the index lookup throws and the Catch below reports it.
            rsSetting.Open("Select CharWidthSerialNo,BlnShowSerialNo ,blnShowDescription,blnDontSplitItemToNextLine from tblReportXML where REportID=" & Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)))


            If Not rsSetting.eof() Then

                ' A flag becomes True only when its column is 1. A null leaves the current value,
                ' and any other value sets False.
                If IsDBNull(rsSetting("BlnShowDescription")) = False Then blnShowDescription = IIf(Val(rsSetting("BlnShowDescription")) = 1, True, False)
                If IsDBNull(rsSetting("BlnShowSerialNo")) = False Then blnshowserialNumber = IIf(Val(rsSetting("BlnShowSerialNo")) = 1, True, False)
                If IsDBNull(rsSetting("blnDontSplitItemToNextLine")) = False Then blnDontSplitItemToNextLine = IIf(Val(rsSetting("blnDontSplitItemToNextLine")) = 1, True, False)
                ' A width of 0 or less disables name splitting in the item loop.
                If IsDBNull(rsSetting("CharWidthSerialNo")) = False Then lngMaxcharBarcode = CLng(Val(rsSetting("CharWidthSerialNo")))

            End If


            gobjprint.RateTotal = 0
            gobjprint.GrossAmountInc = 0

        Catch ex As Exception
            ' After an error the method still continues to the item block, so the items print with
            ' whatever header values were set before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End Try


        Try
            Dim StrSQL As String = ""
            ' When duplicates are not summarised, each saved line becomes one printed line in its
            ' saved SlNo order.
            If mytrans.blnSummariseDuplicateItemsInPrint = False Then
                StrSQL = "SELECT  tblSalesItem.RateInclusive,  tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, tblSalesItem.Free, tblSalesItem.Unit," & FormatSQL("tblSalesItem.Rate") & " as Rate, tblSalesItem.TaxPer, " & " " & FormatSQL("tblSalesItem.GrossAmount") & "  as GrossAmount,InonTaxableAmount," & FormatSQL("tblSalesItem.TaxAmount") & "  as TaxAmount," & FormatSQL("tblSalesItem.Discount") & " as Discount  , " & "tblSalesItem.MRP" & " as MRP, tblSalesItem.ItemDiscountPer,tblSalesItem.ItemDiscount," & FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & FormatSQL("tblSalesItem.INetAmount") & " as INetAmount, iFloodCessAmt, tblSalesItem.CGSTTaxPer, " & FormatSQL("tblSalesItem.CGSTTaxAmt") & " as CGSTTaxAmt, tblSalesItem.SGSTTaxPer, " & FormatSQL("tblSalesItem.SGSTTaxAmt") & " as SGSTTaxAmt, tblSalesItem.IGSTTaxPer, " & FormatSQL("tblSalesItem.IGSTTaxAmt") & " as IGSTTaxAmt, tblSalesItem.iRateDiscPer," & FormatSQL("tblSalesItem.iRateDiscount") & " as iRateDiscount, tblSalesItem.InvID" & " FROM       " & StrDetailTableName & " AS     tblSalesItem INNER JOIN tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID left OUTER JOIN tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID Where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo"
            Else
                ' Lines are grouped by item, batch, expiry, unit, rate, tax rates and discount
                ' percentages, and their quantities and amounts are summed. The same item at a
                ' different rate therefore stays a separate line, and serial numbers are
                ' renumbered in ItemCode order.
                StrSQL = "SELECT tblSalesItem.RateInclusive, ROW_NUMBER() OVER (ORDER BY dbo.tblItemMaster.ItemCode) AS slno , dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, SUM(tblSalesItem.Qty) AS Qty, SUM(tblSalesItem.Free) AS Free, tblSalesItem.Unit, tblSalesItem.Rate AS Rate, tblSalesItem.TaxPer,  " & FormatSQL("sum(tblSalesItem.GrossAmount)") & "  as GrossAmount," & FormatSQL("SUM(tblSalesItem.TaxAmount)") & " AS TaxAmount," & FormatSQL("SUM(tblSalesItem.Discount)") & " AS Discount," & FormatSQL(" tblSalesItem.MRP") & " as MRP," & FormatSQL(" tblSalesItem.ItemDiscountPer") & " as ItemDiscountPer," & FormatSQL(" SUM(tblSalesItem.ItemDiscount)") & " AS ItemDiscount,sum(iFloodCessAmt) as iFloodCessAmt," & FormatSQL("SUM(tblSalesItem.ITaxableAmount)") & " AS ITaxableAmount,sum(InonTaxableAmount) as InonTaxableAmount," & FormatSQL(" SUM(tblSalesItem.INetAmount)") & " AS INetAmount, tblSalesItem.CGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.CGSTTaxAmt)") & " AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.SGSTTaxAmt)") & " AS SGSTTaxAmt, " & "tblSalesItem.IGSTTaxPer, " & FormatSQL("SUM(tblSalesItem.IGSTTaxAmt)") & " AS IGSTTaxAmt, tblSalesItem.iRateDiscPer, " & FormatSQL("SUM(tblSalesItem.iRateDiscount)") & " AS iRateDiscount, tblSalesItem.InvID FROM       " & StrDetailTableName & " AS  tblSalesItem INNER JOIN dbo.tblItemMaster ON tblSalesItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID LEFT OUTER JOIN dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID " & "GROUP BY tblSalesItem.RateInclusive,dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, " & " dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, tblSalesItem.Unit, tblSalesItem.Rate, tblSalesItem.TaxPer, tblSalesItem.MRP, tblSalesItem.ItemDiscountPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer, " & " tblSalesItem.IGSTTaxPer, tblSalesItem.iRateDiscPer, tblSalesItem.InvID HAVING tblSalesItem.InvID =" & Val(txtVchNo.Tag) & " Order by ItemCode "
            End If

            ' lngItemCounts is the next free print slot, and lngOrgItemCounts is the serial number
            ' printed for the item. They differ once a name has been split across slots.
            Dim lngItemCounts As Long = 1, lngOrgItemCounts As Long = 1
            Dim RSItems As New sqlControl

            Dim dblGrossAmountBefDisc As Double = 0
            gobjprint.RateXQtyTot = 0

            RSItems.Open(StrSQL)
            Dim blnItemNameHasbeenSplitup As Boolean = False

            Do While Not RSItems.eof()
                With gobjprint
                    .SlNo(lngItemCounts) = lngOrgItemCounts
                    .ScheduleNo(lngItemCounts) = RSItems("HSNCODE") & ""
                    .Mnf(lngItemCounts) = RSItems("MnfName")
                    If Blntestprint = True Then
                        .ItemName(lngItemCounts) = "Test Item Name"
                        .ItemCode(lngItemCounts) = "Test Item Code"
                    Else
                        .ItemName(lngItemCounts) = RSItems("ItemName")
                        .ItemCode(lngItemCounts) = RSItems("ItemCode")
                    End If
                    .BatchCode(lngItemCounts) = RSItems("BatchCode")
                    .Expiry(lngItemCounts) = RSItems("Expiry")
                    .MRP(lngItemCounts) = Format(Val(RSItems("MRP")), DCSApp.GBizAmt)
                    .Rate(lngItemCounts) = Format(Val(RSItems("RAte")), DCSApp.GBizAmt)
                    ' Three rate cases. For an inclusive rate, 118 at 18% gives a base rate of 118
                    ' × 100/118 = 100. For an exclusive rate of 100 at 18% the inclusive rate is
                    ' 118. Without tax both equal the rate.
                    If Val(RSItems("RateInclusive")) = 1 Then
                        .RateINC(lngItemCounts) = Format(Val(RSItems("RAte")), DCSApp.GBizAmt)
                        .ARate(lngItemCounts) = Format(Val(RSItems("RAte")) * (100 / (100 + Val(RSItems("TaxPer")))), DCSApp.GBizAmt)
                    ElseIf Val(RSItems("TaxPer")) > 0 And Val(RSItems("RateInclusive")) = 0 Then
                        .RateINC(lngItemCounts) = Format(Val(RSItems("RAte")) + (Val(RSItems("RAte")) * Val(RSItems("TaxPer")) / 100), DCSApp.GBizAmt)
                        .ARate(lngItemCounts) = Format(Val(RSItems("RAte")), DCSApp.GBizAmt)
                    Else
                        .RateINC(lngItemCounts) = Format(Val(RSItems("RAte")), DCSApp.GBizAmt)
                        .ARate(lngItemCounts) = Format(Val(RSItems("RAte")), DCSApp.GBizAmt)
                    End If
                    .Qty(lngItemCounts) = Format(Val(RSItems("qty")), DCSApp.GBizQty)
                    ' The running rate-times-quantity total is re-parsed and re-formatted with the
                    ' quantity format on each row.
                    gobjprint.RateXQtyTot = Format(Val(Val(gobjprint.RateXQtyTot) + (Val(.Qty(lngItemCounts)) * Val(.Rate(lngItemCounts)))), DCSApp.GBizQty)
                    .FreeQty(lngItemCounts) = Format(Val(RSItems("Free")), DCSApp.GBizQty)
                    ' Savings are MRP minus rate, times quantity, e.g. (120 − 100) × 3 = 60.
                    gobjprint.ISavings(lngItemCounts) = Format(Val(RSItems("MRP")) * Val(RSItems("qty")) - Val(RSItems("RAte")) * Val(RSItems("qty")), DCSApp.GBizQty)
                    .UNIT(lngItemCounts) = RSItems("unit")
                    .SGSTAmt(lngItemCounts) = Format(Val(RSItems("SGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTAmt(lngItemCounts) = Format(Val(RSItems("CGSTTaxAmt")), DCSApp.GBizAmt)
                    .IGSTAmt(lngItemCounts) = Format(Val(RSItems("IGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTPer(lngItemCounts) = Format(Val(RSItems("CGSTTaxPer")), DCSApp.GBizAmt)
                    .SGSTPer(lngItemCounts) = Format(Val(RSItems("SGSTTaxPer")), DCSApp.GBizAmt)
                    .IGSTPer(lngItemCounts) = Format(Val(RSItems("IGSTTaxPer")), DCSApp.GBizAmt)
                    If IsDBNull(RSItems("ItemNameUniCode")) = False Then .ItemNameUnicode(lngItemCounts) = RSItems("ItemNameUniCode")
                    If IsDBNull(RSItems("ItemCodeUniCode")) = False Then .ItemCodeunicode(lngItemCounts) = RSItems("ItemCodeUniCode")
                    ' Line gross is taxable plus non-taxable amount. The running sum is compared
                    ' with the footer totals after the loop.
                    .GrossVal(lngItemCounts) = Format(Val(RSItems("ITaxableAmount")) + Val(RSItems("InonTaxableAmount")), DCSApp.GBizAmt)
                    dblGrossAmountBefDisc = dblGrossAmountBefDisc + Val(.GrossVal(lngItemCounts))
                    gobjprint.GrossAmountInc = 0

                    .ItemDiscAmt(lngItemCounts) = ""
                    .DiscAmt(lngItemCounts) = ""

                    .NetVal(lngItemCounts) = Format(Val(RSItems("INetAmount")), DCSApp.GBizAmt)
                    .TaxAmt(lngItemCounts) = Format(Val(RSItems("TaxAmount")), DCSApp.GBizAmt)
                    .KFC(lngItemCounts) = Format(Val(RSItems("iFloodCessAmt")), DCSApp.GBizAmt)
                    ' Net value without cess, e.g. a net of 525 with a cess of 5 gives 520.
                    .NetvalExclKFC(lngItemCounts) = Format(Val(RSItems("INetAmount")) - Val(RSItems("iFloodCessAmt")), DCSApp.GBizAmt)
                    .TaxPer(lngItemCounts) = RSItems("TaxPer")
                    .ItemDiscAmt(lngItemCounts) = Format(Val(RSItems("ItemDiscount")), DCSApp.GBizAmt)
                    blnItemNameHasbeenSplitup = False
                    Dim lngSplitUp As String()
                    ' This placeholder is replaced only when the name is long enough to be split.
                    lngSplitUp = Split(":", ":")
                    ' The >= test means a name exactly at the limit, e.g. 43 characters with the
                    ' default width, is also passed to GetItemNameSplit.
                    If Len(.ItemName(lngItemCounts)) >= Val(lngMaxcharBarcode) And Val(lngMaxcharBarcode) > 0 Then
                        ' Pieces come back separated by "£". Each non-blank piece is written to
                        ' its own slot, starting with the item's own slot.
                        lngSplitUp = Split(GetItemNameSplit(.ItemName(lngItemCounts), Val(lngMaxcharBarcode)), "£")
                        For lngItemCounter As Long = 0 To UBound(lngSplitUp)
                            If Trim(lngSplitUp(lngItemCounter)) <> "" Then
                                .ItemName(lngItemCounts) = Trim(lngSplitUp(lngItemCounter))
                                ' Only continuation slots have no serial number, since SlNo is set
                                ' for the first slot alone. For those slots fILLpRINTsUBfUN is
                                ' called with the slot index.
                                If Val(.SlNo(lngItemCounts)) <= 0 Then fILLpRINTsUBfUN(gobjprint, lngItemCounts)
                                ' With the setting on, only the first non-blank piece is kept and
                                ' the loop stops before advancing the slot. The normal increment
                                ' below then moves to the next item.
                                If blnDontSplitItemToNextLine = True Then
                                    Exit For
                                End If

                                ' A 50-character name split into two pieces at slot 5 fills slots
                                ' 5 and 6 and leaves the counter at 7, so no extra increment is
                                ' made after the loop.
                                lngItemCounts = lngItemCounts + 1
                                blnItemNameHasbeenSplitup = True
                            End If
                        Next
                    End If
                    lngOrgItemCounts = lngOrgItemCounts + 1
                    ' Unsplit items, and items whose pieces were all blank, advance one slot here.
                    If blnItemNameHasbeenSplitup = False Then lngItemCounts = lngItemCounts + 1
                End With

                RSItems.MoveNext()
            Loop
            ' The counter starts at 1 and always points to the next free slot, so the number of
            ' filled slots is one less.
            gobjprint.NoOfItems = lngItemCounts - 1

            ' The footer's taxable plus non-taxable totals must be within 2 of the summed line
            ' gross values. For example, 1000 + 50 against 1047.5 differs by 2.5, and the bill is
            ' refused.
            If Math.Abs(Val(gobjprint.TaxableAmount) + Val(gobjprint.NonTaxableAmount) - dblGrossAmountBefDisc) > 2 Then
                MsgBox("THERE IS A MISMATCH IN BILL DO Not TAKE PRINTOUT Of THE BILL", MsgBoxStyle.Critical)
                ' The form is closed and disposed and the method returns, so nothing after this
                ' call runs for this bill.
                Close()

                MyBase.Dispose()
                Exit Sub

            End If
        Catch ex As Exception
            ' Errors while reading item rows are reported here, and the arrays keep whatever rows
            ' were filled before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End Try
    End Sub
End Class
