' Fills the shared gobjprint object with everything needed to print the current sale, drawing on
' the form's controls, the values read through dgv.GetValue, the ledger, cash-desk and
' gift-voucher tables, and the selected print scheme. The first Try block fills the header, party,
' totals and payment fields and reads the scheme's layout flags. The second Try block reads the
' item lines, either one per sales row or grouped, into gobjprint's arrays. Long item names can be
' split across extra array slots, so the array index and the printed serial number are counted
' apart. It then checks the summed line amounts against the taxable totals and sets NoOfItems to
' the number of lines filled.
Imports CoreApi
Imports ZensaNo.sqlConst
Imports System.Drawing.Printing
Imports System.Math
Imports System.Linq
Imports Tulpep.NotificationWindow
Imports BarcodeFree
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Services
Imports ZensaNo.clsExport
Imports Newtonsoft.Json
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blntestprint replaces every item name and code with fixed test text, and PrintCopy picks the
    ''' copy label. Each of the two Try blocks shows its own error in a message box, so the item
    ''' lines are still read even if the header part fails.
    ''' </summary>
    Private Sub FillPrintDetails(Optional ByVal blnPreview As Boolean = False, Optional ByVal Blntestprint As Boolean = False, Optional ByVal PrintCopy As Integer = 1)
        Dim blnShowDescription As Boolean
        Dim blnShowSerialNo As Boolean
        Dim blnDontsplitToNext As Boolean = False
        Dim i As Long, j As Long
        ' Default wrap width for item names, used unless the print scheme's CharWidthSerialNo
        ' column holds a value.
        Dim PrintItemNameLength As Long = 43
        Dim LineItemCount As Long = 0
        Dim rsReport As sqlControl
        Try
            ' The extra 200 slots leave room for the additional lines created when long item names
            ' are split. For example, 10 grid rows give NoOfItems 210, and ReDim then makes arrays
            ' indexed 0 to 210. Splitting past that limit raises an out-of-range error, which the
            ' second Catch reports.
            gobjprint.NoOfItems = dgvItem.RowCount + 200
            With gobjprint
                ' ReDim without Preserve clears every array, so no line from an earlier print
                ' carries into this one.
                ReDim .SlNo(gobjprint.NoOfItems)
                ReDim .ScheduleNo(gobjprint.NoOfItems)
                ReDim .ItemName(gobjprint.NoOfItems)
                ReDim .ItemCodeunicode(gobjprint.NoOfItems)
                ReDim .ItemNameUnicode(gobjprint.NoOfItems)
                ReDim .ItemCode(gobjprint.NoOfItems)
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
                ReDim .ISavings(gobjprint.NoOfItems)
                ReDim .NetVal(gobjprint.NoOfItems)
                ReDim .TaxAmt(gobjprint.NoOfItems)
                ReDim .KFC(gobjprint.NoOfItems)
                ReDim .NetvalExclKFC(gobjprint.NoOfItems)
                ReDim .SGSTPer(gobjprint.NoOfItems)
                ReDim .CGSTPer(gobjprint.NoOfItems)
                ReDim .IGSTPer(gobjprint.NoOfItems)
                ReDim .SGSTAmt(gobjprint.NoOfItems)
                ReDim .CGSTAmt(gobjprint.NoOfItems)
                ReDim .IGSTAmt(gobjprint.NoOfItems)

                .CashBill = UCase(cmbMOP.Text)
                .InvDate = Format(dtpVchDate.Value, "dd/MMM/yyyy")
                .invno = (txtvchnoPrefix.Text + txtVchNo.Text)
                .InvTime = Format(dtpVchTime.Value, "hh:mm tt")
                .EffectiveDate = Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")
                .emailID = txtEmail.Text
                .PhoneNo = txtMobileNo.Text
                .MOP = cmbMOP.Text
                .StateCode = cmbStateCode.Text
                .TaxMode = cmbTaxMode.Text
                .PageHeader = UCase(mytrans.MVchType)
                .RefNO = txtRefNo.Text
                Dim ObjBarcode = New Code128
                ' Encodes the same prefix-plus-number string as invno, so the barcode and the
                ' printed invoice number match.
                .InvNoBarcodeH = ObjBarcode.Encode((txtvchnoPrefix.Text + txtVchNo.Text))
                ' Both 0 and 1 print as "Original". A value outside 0 to 10 leaves .PrintCopy
                ' holding whatever it had before.
                Select Case PrintCopy
                    Case 0, 1
                        .PrintCopy = "Original"
                    Case 2
                        .PrintCopy = "Duplicate"
                    Case 3
                        .PrintCopy = "Triplicate"
                    Case 4
                        .PrintCopy = "Quadruplicate"
                    Case 5
                        .PrintCopy = "Quintuplicate"
                    Case 6
                        .PrintCopy = "Sextuplicate"
                    Case 7
                        .PrintCopy = "Septuplicate"
                    Case 8
                        .PrintCopy = "Octuplicate"
                    Case 9
                        .PrintCopy = "Nonuplicate"
                    Case 10
                        .PrintCopy = "Decuplicate"
                End Select
                .GiftVchNoRedeem = txtGiftVoucherNo.Text
                .GiftVchAmtRedeem = txtGvDiscount.Text
                .PartyName = txtpartyName.Text
                .PartyCode = txtpartySearch.Text
                .TAXTYPE = dgv.GetValue(cSGST).ToString

                .PlaceOfSale = cmbStateCode.Text
                .PartyGSTIN = txtGSTNo.Text
                .PriceList = cmbPriceList.Text
                ' QtyTotal is assigned again further down with Val applied, and that later value
                ' is the one that stays.
                .QtyTotal = FormatAmt(dgv.GetValue(1).ToString)

                .MRPvalue = FormatAmt(Val(dgv.GetValue(cRateinclusive).ToString))
                .username = DCSApp.UserName
                Dim rsParty As New sqlControl
                ' A Tag above 101 is treated as a ledger ID and the party details come from
                ' tblLedger. Otherwise, for example an empty Tag where Val gives 0, the typed text
                ' boxes are used.
                If Val(txtpartyName.Tag) > 101 Then
                    rsParty.Open("Select LAliasname,address,Phone,Fax,Lname,MobileNo,EmailAddress from tblLedger where LID=" & Val(txtpartyName.Tag))

                    If Not rsParty.eof Then
                        ' An address typed on the form takes priority over the ledger address. If
                        ' the ledger address is NULL, PartyAddress is not assigned here at all.
                        If Not IsDBNull(rsParty("Address")) Then .PartyAddress = IIf(Trim(txtpartyAddress.Text) <> "", txtpartyAddress.Text, rsParty("Address"))
                        If Not IsDBNull(rsParty("MobileNo")) Then .PhoneNo = rsParty("MobileNo")
                        If Not IsDBNull(rsParty("fax")) Then .TinNo = rsParty("fax")
                        ' Appending "" turns a DBNull column into an empty string instead of
                        ' raising a conversion error.
                        .PartyName = rsParty("LName") & ""
                        .PartyCode = rsParty("LAliasName") & ""
                        .emailID = rsParty("EmailAddress") & ""
                    End If
                Else
                    .PartyAddress = Trim(txtpartyAddress.Text)

                    .PhoneNo = txtMobileNo.Text
                    .TinNo = txtGSTNo.Text
                    .PartyName = txtpartyName.Text

                    .PartyCode = txtpartySearch.Text
                    .emailID = txtEmail.Text

                End If
                ' A stored address of "0" is treated as no address.
                If Trim(.PartyAddress) = "0" Then .PartyAddress = ""
                .PartyAddress1 = ""
                .PartyAddress2 = ""
                .PartyAddress3 = ""
                ' The three address lines are cleared first, so a short address that fills fewer
                ' parts leaves no text from an earlier print.
                splitStrToThree(.PartyAddress, .PartyAddress1, .PartyAddress2, .PartyAddress3)

                .CashDiscount = Format(Val(txtCashDiscount.Text), DCSApp.GBizAmt)
                .CostCentre = cmbCostCentre.Text
                .QtyTotal = FormatAmt(Val(dgv.GetValue(1).ToString))
                ' One less than the row count of dgvItem.
                .SlNoTot = dgvItem.RowCount - 1
                .taxamount = FormatAmt(Val(dgv.GetValue(12).ToString))
                .TaxSplit = GetTaxSplitString()
                .CGSTTotal = FormatAmt(Val(dgv.GetValue(13).ToString))
                .IGSTTotal = FormatAmt(Val(dgv.GetValue(15).ToString))
                .SGSTTotal = FormatAmt(Val(dgv.GetValue(14).ToString))
                .floodcesstot = FormatAmt(Val(dgv.GetValue(cTax).ToString))
                .TaxableAmount = FormatAmt(Val(dgv.GetValue(10).ToString))
                .TaxableAmount = FormatAmt(Val(dgv.GetValue(10).ToString))
                .NonTaxableAmount = FormatAmt(Val(dgv.GetValue(11).ToString))
                .Discount = Format(Val(txtDiscAmount.Text), DCSApp.GBizAmt)
                .DisPer = Format(Val(txtDiscper.Text), DCSApp.GBizAmt)

                .ItemDiscount = FormatAmt(Val(dgv.GetValue(9).ToString))
                .OtherExpense = Format(Val(txtOtherExpense.Text), DCSApp.GBizAmt)
                .BillAmount = Format(Val((lblBalanceAfterReturn.Text)), DCSApp.GBizAmt)

                ' Subtracts the cTax column from the cIGST column. For example, 1180 minus 10
                ' gives 1170.
                .NetAmtWOKFC = FormatAmt(Val(dgv.GetValue(cIGST).ToString) - Val(dgv.GetValue(cTax).ToString))
                .NetValAmt = FormatAmt(Val(dgv.GetValue(cIGST).ToString))
                .GrossAmount = FormatAmt(Val(dgv.GetValue(4).ToString))

            End With

            ' Removes the "-AGENT" suffix so only the agent's name is printed.
            gobjprint.Agent = Replace(cmbagent.Text, "-AGENT", "")
            gobjprint.CashDiscount = Format(Val(txtCashDiscount.Text), DCSApp.GBizAmt)
            gobjprint.ReturnAmt = Format(Val(lblReturnAmount.Text), DCSApp.GBizAmt)
            gobjprint.TotalAmount = Format(Val(txtNetAmount.Text), DCSApp.GBizAmt)
            gobjprint.OutstandingAmt = GetOutstandingAmount()

            Dim objNoConversion As DcsDll.NoConversion
            objNoConversion = New DcsDll.NoConversion
            ' Amount in words is taken from lblBalance, using the application's major and minor
            ' currency names.
            gobjprint.Inwords = objNoConversion.NoConvertion((Val(lblBalance.Text)), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
            ' Each pass shortens runs of spaces. Five spaces become three after a double-space
            ' pass, then one after the triple-space pass. The repeated alternation collapses
            ' longer gaps the same way.
            gobjprint.Inwords = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(gobjprint.Inwords, "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " ")

            ' The check ignores case, so " Only" is appended only when the converter's text lacks
            ' the word.
            If InStr(1, UCase(gobjprint.Inwords), "ONLY") = 0 Then
                gobjprint.Inwords = Trim(gobjprint.Inwords) + " Only"
            End If
            gobjprint.SalesMan = cmbStaff.Text

            gobjprint.Savings = FormatAmt(Val(dgv.GetValue(cNetAmount).ToString))
            ' All payment-split fields are blanked first, so they stay empty when there is no
            ' cash-desk row.
            gobjprint.CardAmount = ""
            gobjprint.CardNotes = ""
            gobjprint.CreditAmount = ""
            gobjprint.BankTransferAmount = ""
            gobjprint.ChequeAmount = ""
            gobjprint.WalletsAmount = ""
            gobjprint.Cash = ""
            gobjprint.BalanceAmount = ""
            gobjprint.PaymentType = ""
            gobjprint.Narration = txtNarration.Text
            gobjprint.RoundOff = txtRoundOff.Text
            gobjprint.PaymentType = cmbMOP.Text
            Dim strCashType As String = ""
            If mytrans.BLNCASHDESK Then
                Dim rsPrintCD = New sqlControl
                ' Finds the cash-desk record by voucher type and the invoice ID held in
                ' txtVchNo.Tag.
                rsPrintCD.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                If Not rsPrintCD.eof Then
                    gobjprint.CardAmount = Format(Val(rsPrintCD("CardAmount")), DCSApp.GBizAmt)
                    gobjprint.CardNotes = Format(Val(rsPrintCD("CardNotes")), DCSApp.GBizAmt)
                    gobjprint.CreditAmount = Format(Val(rsPrintCD("CreditAmount")), DCSApp.GBizAmt)
                    gobjprint.BankTransferAmount = Format(Val(rsPrintCD("BankTransferAmount")), DCSApp.GBizAmt)
                    gobjprint.ChequeAmount = Format(Val(rsPrintCD("ChequeAmount")), DCSApp.GBizAmt)
                    gobjprint.WalletsAmount = Format(Val(rsPrintCD("WalletsAmount")), DCSApp.GBizAmt)
                    gobjprint.Cash = Format(Val(rsPrintCD("Cash")), DCSApp.GBizAmt)
                    ' Sign is flipped for printing, so a stored -50 prints as 50.
                    gobjprint.BalanceAmount = Format(Val(rsPrintCD("BalanceAmount")) * -1, DCSApp.GBizAmt)
                    ' The label is built by joining text, so a bill with both cash and card above
                    ' zero gets "CashCard".
                    If Val(gobjprint.Cash) > 0 Then
                        strCashType = strCashType & "Cash"
                    End If
                    If Val(gobjprint.CardAmount) > 0 Then
                        strCashType = strCashType & "Card"
                    End If
                End If
            End If
            ' When there is no cash-desk row, or neither cash nor card is above zero, the mode
            ' of payment is printed, or "Cash" when none is chosen.
            If strCashType = "" Then strCashType = cmbMOP.Text
            If Trim(strCashType) = "" Then
                strCashType = "Cash"
            End If
            gobjprint.PaymentType = strCashType


            gobjprint.GiftVoucherNo = ""
            gobjprint.GiftVoucherAmount = ""
            gobjprint.VoucherValidity = ""
            gobjprint.GiftVchConditionsText = ""
            ' When several active vouchers are linked to this sale, their numbers are joined, for
            ' example "A - B". The amount, validity and conditions keep the last row's values.
            If mytrans.BLNAPPLYGIFTVOUCHER Then
                rsReport = New sqlControl
                rsReport.Open("Select      [GiftVoucherNo]      ,[VchDate]       ,[GiftVchAmount],GiftVchConditionsText      ,[GiftVchStartDate]      ,[GiftVchEndDate]   FROM [dbo].[tblGiftVoucher] where  Status='ACTIVE' and SaleRefID=" & Val(txtVchNo.Tag) & " and SaleVchtypeID=" & mytrans.MVchTypeID & "")
                While Not rsReport.eof
                    If gobjprint.GiftVoucherNo = "" Then
                        gobjprint.GiftVoucherNo = rsReport("GiftVoucherNo")
                    Else
                        gobjprint.GiftVoucherNo = gobjprint.GiftVoucherNo & " - " & rsReport("GiftVoucherNo")
                    End If
                    gobjprint.GiftVoucherAmount = rsReport("GiftVchAmount")
                    gobjprint.VoucherValidity = rsReport("GiftVchStartDate") & " - " & rsReport("GiftVchEndDate")

                    gobjprint.GiftVchConditionsText = rsReport("GiftVchConditionsText")

                    rsReport.MoveNext()
                End While
            End If

            '-------------------------------------------------------------------------------------------------
            ' Fill Print Display Details
            '-------------------------------------------------------------------------------------------------
            rsReport = New sqlControl
            PrintItemNameLength = 43
            ' Layout flags come from the report chosen in cmbPrintScheme1. A flag is True only
            ' when stored as 1, and a NULL column leaves its default in place. CharWidthSerialNo
            ' sets the item-name wrap width.
            rsReport.Open("Select CharWidthSerialNo, BlnShowSerialNo, blnShowDescription, blnDontSplitItemToNextLine  from tblReportXML where REportID=" & Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)))
            If Not rsReport.eof Then
                If Not IsDBNull(rsReport("BlnShowDescription")) Then
                    blnShowDescription = IIf(Val(rsReport("BlnShowDescription")) = 1, True, False)
                End If
                If Not IsDBNull(rsReport("BlnShowSerialNo")) Then
                    blnShowSerialNo = IIf(Val(rsReport("BlnShowSerialNo")) = 1, True, False)
                End If
                If Not IsDBNull(rsReport("blnDontSplitItemToNextLine")) Then
                    blnDontsplitToNext = IIf(Val(rsReport("blnDontSplitItemToNextLine")) = 1, True, False)
                End If
                If Not IsDBNull(rsReport("CharWidthSerialNo")) Then
                    PrintItemNameLength = Val(rsReport("CharWidthSerialNo"))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Try
            Dim strMasterSQL As String = ""
            ' Either one print line per sales row, ordered by SlNo, or one line per distinct item,
            ' batch, rate, tax and discount combination. For example, the same item sold twice at
            ' the same batch and rate with qty 2 and 3 prints as a single line with qty 5. In the
            ' grouped form, serial numbers come from ROW_NUMBER ordered by ItemCode.
            If Not mytrans.blnSummariseDuplicateItemsInPrint Then
                strMasterSQL = "SELECT  tblSalesItem.RateInclusive,  tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, tblSalesItem.Free, tblSalesItem.Unit," & FormatSQL("tblSalesItem.Rate") & " as Rate, tblSalesItem.TaxPer, " & " " & FormatSQL("tblSalesItem.GrossAmount") & "  as GrossAmount,InonTaxableAmount," & FormatSQL("tblSalesItem.TaxAmount") & "  as TaxAmount," & FormatSQL("tblSalesItem.Discount") & " as Discount  , " & "tblSalesItem.MRP" & " as MRP, tblSalesItem.ItemDiscountPer,tblSalesItem.ItemDiscount," & FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & FormatSQL("tblSalesItem.INetAmount") & " as INetAmount,iFloodCessAmt , tblSalesItem.CGSTTaxPer, " & FormatSQL("tblSalesItem.CGSTTaxAmt") & " as CGSTTaxAmt, tblSalesItem.SGSTTaxPer, " & FormatSQL("tblSalesItem.SGSTTaxAmt") & " as SGSTTaxAmt, tblSalesItem.IGSTTaxPer, " & FormatSQL("tblSalesItem.IGSTTaxAmt") & " as IGSTTaxAmt, tblSalesItem.iRateDiscPer," & FormatSQL("tblSalesItem.iRateDiscount") & " as iRateDiscount, tblSalesItem.InvID" & " FROM       " & StrDetailTableName & " AS     tblSalesItem INNER JOIN tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID left OUTER JOIN tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID Where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo"

            Else
                strMasterSQL = "SELECT tblSalesItem.RateInclusive, ROW_NUMBER() OVER (ORDER BY dbo.tblItemMaster.ItemCode) AS slno , dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, SUM(tblSalesItem.Qty) AS Qty, SUM(tblSalesItem.Free) AS Free, tblSalesItem.Unit, tblSalesItem.Rate AS Rate, tblSalesItem.TaxPer, " & " " & FormatSQL("sum(tblSalesItem.GrossAmount)") & "  as GrossAmount," & FormatSQL("SUM(tblSalesItem.TaxAmount)") & " AS TaxAmount," & FormatSQL("SUM(tblSalesItem.Discount)") & " AS Discount," & FormatSQL(" tblSalesItem.MRP") & " as MRP," & FormatSQL(" tblSalesItem.ItemDiscountPer") & " as ItemDiscountPer," & FormatSQL(" SUM(tblSalesItem.ItemDiscount)") & " AS ItemDiscount," & FormatSQL("SUM(tblSalesItem.ITaxableAmount)") & " AS ITaxableAmount,sum(InonTaxableAmount) as InonTaxableAmount," & FormatSQL(" SUM(tblSalesItem.INetAmount)") & " AS INetAmount, tblSalesItem.CGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.CGSTTaxAmt)") & " AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.SGSTTaxAmt)") & " AS SGSTTaxAmt, " & "tblSalesItem.IGSTTaxPer, " & FormatSQL("SUM(tblSalesItem.IGSTTaxAmt)") & " AS IGSTTaxAmt, sum(iFloodCessAmt) as iFloodCessAmt,tblSalesItem.iRateDiscPer, " & FormatSQL("SUM(tblSalesItem.iRateDiscount)") & " AS iRateDiscount, tblSalesItem.InvID FROM       " & StrDetailTableName & " AS  tblSalesItem INNER JOIN dbo.tblItemMaster ON tblSalesItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID LEFT OUTER JOIN dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID " & "GROUP BY tblSalesItem.RateInclusive,dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry,  dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, tblSalesItem.Unit, tblSalesItem.Rate, tblSalesItem.TaxPer, tblSalesItem.MRP, tblSalesItem.ItemDiscountPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer,  tblSalesItem.IGSTTaxPer, tblSalesItem.iRateDiscPer, tblSalesItem.InvID HAVING tblSalesItem.InvID =" & Val(txtVchNo.Tag) & " Order by ItemCode "
            End If
            ' i is the array slot being filled and k is the item's printed serial number. They
            ' drift apart once a name is split over several slots.
            i = 1
            Dim k As Long = 1
            Dim rsPrint As New sqlControl
            Dim grossAmount As Double = 0
            Dim blnAddedItemAlready As Boolean = False
            rsPrint.Open(strMasterSQL)

            While Not rsPrint.eof
                With gobjprint
                    ' Only the first slot of an item gets its serial number here. Continuation
                    ' slots keep the cleared value, which the SlNo checks below rely on.
                    .SlNo(i) = k
                    .ScheduleNo(i) = rsPrint("HSNCODE") & ""
                    .Mnf(i) = rsPrint("MnfName")
                    If Blntestprint Then
                        .ItemName(i) = "Test Item Name"
                        .ItemCode(i) = "Test Item Code"
                    Else
                        .ItemName(i) = rsPrint("ItemName")
                        .ItemCode(i) = rsPrint("ItemCode")
                    End If
                    .BatchCode(i) = rsPrint("BatchCode")
                    .Expiry(i) = rsPrint("Expiry")
                    .MRP(i) = Format(Val(rsPrint("MRP")), DCSApp.GBizAmt)
                    .Rate(i) = Format(Val(rsPrint("RAte")), DCSApp.GBizAmt)
                    ' For an inclusive rate, ARate strips the tax, so 118 at 18% gives 100. For an
                    ' exclusive rate with tax, RateINC adds it, so 100 at 18% gives 118. With no
                    ' tax both equal the stored rate.
                    If Val(rsPrint("RateInclusive")) = 1 Then
                        .RateINC(i) = Format(Val(rsPrint("RAte")), DCSApp.GBizAmt)
                        .ARate(i) = Format(Val(rsPrint("RAte")) * (100 / (100 + (Val(rsPrint("TaxPer"))))), DCSApp.GBizAmt)
                    Else
                        If Val(rsPrint("TaxPer")) > 0 And Val(rsPrint("RateInclusive")) = 0 Then
                            .RateINC(i) = Format(Val(rsPrint("RAte")) + Val(rsPrint("RAte")) * Val(rsPrint("TaxPer")) / 100, DCSApp.GBizAmt)
                            .ARate(i) = Format(Val(rsPrint("RAte")), DCSApp.GBizAmt)
                        Else
                            .RateINC(i) = Format(Val(rsPrint("RAte")), DCSApp.GBizAmt)
                            .ARate(i) = Format(Val(rsPrint("RAte")), DCSApp.GBizAmt)
                        End If

                    End If

                    .Qty(i) = Format(Val(rsPrint("qty")), DCSApp.GBizQty)
                    .FreeQty(i) = Format(Val(rsPrint("Free")), DCSApp.GBizQty)

                    ' Savings are (MRP minus rate) times quantity, formatted with the quantity
                    ' format. For example, MRP 120, rate 100 and qty 3 give 60.
                    gobjprint.ISavings(i) = Format(((Val(rsPrint("MRP")) * Val(rsPrint("qty"))) - (Val(rsPrint("RAte")) * Val(rsPrint("qty")))), DCSApp.GBizQty)
                    .UNIT(i) = rsPrint("unit")
                    .SGSTAmt(i) = Format(Val(rsPrint("SGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTAmt(i) = Format(Val(rsPrint("CGSTTaxAmt")), DCSApp.GBizAmt)
                    .IGSTAmt(i) = Format(Val(rsPrint("IGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTPer(i) = Format(Val(rsPrint("CGSTTaxPer")), DCSApp.GBizAmt)
                    .SGSTPer(i) = Format(Val(rsPrint("SGSTTaxPer")), DCSApp.GBizAmt)
                    .IGSTPer(i) = Format(Val(rsPrint("IGSTTaxPer")), DCSApp.GBizAmt)
                    If Not IsDBNull(rsPrint("ItemNameUniCode")) Then
                        .ItemNameUnicode(i) = rsPrint("ItemNameUniCode")
                    End If
                    If Not IsDBNull(rsPrint("ItemCodeUniCode")) Then
                        .ItemCodeunicode(i) = rsPrint("ItemCodeUniCode")
                    End If

                    ' Gross is the line's taxable plus non-taxable amount. The running total feeds
                    ' the mismatch check after the loop.
                    .GrossVal(i) = Format(Val(rsPrint("ITaxableAmount")) + Val(rsPrint("InonTaxableAmount")), DCSApp.GBizAmt)
                    grossAmount += Val(.GrossVal(i))
                    .GrossAmountInc = 0
                    .ItemDiscAmt(i) = ""
                    .DiscAmt(i) = ""

                    .KFC(i) = Format(Val(rsPrint("iFloodCessAmt")), DCSApp.GBizAmt)
                    ' Net value with the flood-cess amount removed, shown beside the full net
                    ' value.
                    .NetvalExclKFC(i) = Format(Val(rsPrint("INetAmount")) - Val(rsPrint("iFloodCessAmt")), DCSApp.GBizAmt)
                    .NetVal(i) = Format(Val(rsPrint("INetAmount")), DCSApp.GBizAmt)


                    .TaxAmt(i) = Format(Val(rsPrint("TaxAmount")), DCSApp.GBizAmt)
                    .TaxPer(i) = rsPrint("TaxPer")
                    .ItemDiscAmt(i) = Format(Val(rsPrint("ItemDiscount")), DCSApp.GBizAmt)
                    blnAddedItemAlready = False
                    ' Placeholder that is replaced only when the name is long enough to be split.
                    Dim strSplitArr() As String = Split(":", ":")
                    ' Splitting happens when the name length reaches the wrap width and that width
                    ' is positive. GetItemNameSplit returns the pieces separated by "£".
                    If Len(.ItemName(i)) >= Val(PrintItemNameLength) And Val(PrintItemNameLength) > 0 Then
                        strSplitArr = Split(GetItemNameSplit(.ItemName(i), Val(PrintItemNameLength)), "£")

                        ' Only the first piece is kept. i is advanced here, and the flag stops the
                        ' loop end from advancing it a second time.
                        If blnDontsplitToNext Then
                            If Trim(strSplitArr(0)) <> "" Then
                                .ItemName(i) = Trim(strSplitArr(0))
                                blnAddedItemAlready = True
                                ' The first slot already holds k, so FILLpRINTsUBfUN is called
                                ' only for a slot whose SlNo is still unset.
                                If Val(gobjprint.SlNo(i)) <= 0 Then
                                    FILLpRINTsUBfUN(gobjprint, i)
                                End If
                                i = i + 1
                            End If
                        Else
                            Dim z As Long

                            ' Each non-blank piece takes its own slot. A name split into two
                            ' pieces starting at slot 5 fills slots 5 and 6 and leaves i at 7.
                            For z = 0 To UBound(strSplitArr)
                                If Trim(strSplitArr(z)) <> "" Then
                                    .ItemName(i) = Trim(strSplitArr(z))
                                    If Val(gobjprint.SlNo(i)) <= 0 Then
                                        FILLpRINTsUBfUN(gobjprint, i)
                                    End If
                                    i = i + 1
                                    blnAddedItemAlready = True
                                End If

                            Next
                        End If
                    End If

                End With

                k += 1

                ' An unsplit item occupies exactly one slot, so the next item moves to the
                ' following index.
                If Not blnAddedItemAlready Then
                    i = i + 1
                End If

                rsPrint.MoveNext()
            End While
            ' A difference above 2 between the taxable-plus-non-taxable totals and the summed line
            ' gross warns the user and disposes the form. For example, 1000 against 997.5 differs
            ' by 2.5. The lines after this still run.
            If Abs((Val(gobjprint.TaxableAmount) + Val(gobjprint.NonTaxableAmount)) - grossAmount) > 2 Then
                MsgBox("THERE IS A MISMATCH IN BILL DO Not TAKE PRINTOUT Of THE BILL", MsgBoxStyle.Critical)
                MyBase.Dispose()
            End If
            ' i points one past the last filled slot. Three items, one of them split into two,
            ' leave i at 5 and give NoOfItems 4.
            gobjprint.NoOfItems = i - 1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
