' Gathers everything needed to print an inward transaction voucher into the shared print object
' gobjprint. The sources are form controls, the summary row of the item grid and several database
' queries. FillPrintDetails first sizes every per-item array, then fills the header, party, totals
' and payment fields, then fills the arrays from the saved item rows. GetOutstandingAmount adds a
' ledger balance summary to the header. Header and items sit in separate Try blocks, so a header
' error is reported in a message box and item loading still runs.
Imports BarcodeFree
Imports DcsDll

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads header values, then item rows, into gobjprint; a caller must run it before the print
    ''' object is used, because every array is rebuilt here.
    ''' </summary>
    Private Sub FillPrintDetails(Optional ByVal blnPreview As Boolean = False)

        Dim blnShowDescription As Boolean
        Dim blnShowSerialNo As Boolean
        Dim intSerialNoCharCount As Long

        Try
            ' The arrays are sized from the grid row count plus a margin of 100; ReDim gives upper
            ' bound NoOfItems, so 5 grid rows give indexes 0 to 105, and index 0 is never filled
            ' because item numbering starts at 1. ReDim without Preserve also clears any earlier
            ' print's items.
            gobjprint.NoOfItems = DGVItem.RowCount + 100
            With gobjprint
                ReDim .SlNo(gobjprint.NoOfItems)
                ReDim .ScheduleNo(gobjprint.NoOfItems)
                ReDim .ItemName(gobjprint.NoOfItems)
                ReDim .ItemNameUnicode(gobjprint.NoOfItems)
                ReDim .ItemCodeunicode(gobjprint.NoOfItems)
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

                ReDim .Qty(gobjprint.NoOfItems)
                ReDim .FreeQty(gobjprint.NoOfItems)

                ReDim .GrossVal(gobjprint.NoOfItems)

                ReDim .DiscAmt(gobjprint.NoOfItems)
                ReDim .ItemDiscAmt(gobjprint.NoOfItems)
                ReDim .NetVal(gobjprint.NoOfItems)
                ReDim .TaxAmt(gobjprint.NoOfItems)

                ReDim .SGSTPer(gobjprint.NoOfItems)
                ReDim .CGSTPer(gobjprint.NoOfItems)
                ReDim .IGSTPer(gobjprint.NoOfItems)
                ReDim .SGSTAmt(gobjprint.NoOfItems)
                ReDim .CGSTAmt(gobjprint.NoOfItems)
                ReDim .IGSTAmt(gobjprint.NoOfItems)
            End With

            calculateBillProfit()
            gobjprint.CashBill = UCase(CStr(cmbMOP.Text))
            ' The date uses an abbreviated month name in the middle, for example 05/Mar and then
            ' the four-digit year.
            gobjprint.InvDate = Format(dtpVchDate.Value, "dd/MMM/yyyy")

            gobjprint.invno = txtvchnoPrefix.Text & txtVchNo.Text
            ' The current time is cut to the short time string and parsed back, so the seconds
            ' print as 00 whenever the culture's short pattern has none.
            gobjprint.InvTime = Format(CDate(Date.Now().ToShortTimeString()), "HH:mm:ss")
            gobjprint.SrateTotal1 = MRatevalue1
            gobjprint.SrateTotal2 = MRatevalue2
            gobjprint.SrateTotal3 = MRatevalue3
            gobjprint.SrateTotal4 = MRatevalue4
            gobjprint.SrateTotal5 = MRatevalue5
            gobjprint.PhoneNo = txtMobileNo.Text
            gobjprint.MOP = cmbMOP.Text
            gobjprint.StateCode = cmbStateCode.Text
            gobjprint.TaxMode = cmbTaxMode.Text
            Dim BC As Code128 = New Code128

            gobjprint.InvNoBarcodeH = txtvchnoPrefix.Text & txtVchNo.Text
            '###############################################################################

            gobjprint.PageHeader = UCase(mytrans.MVchType)
            gobjprint.RefNO = txtRefNo.Text
            gobjprint.PartyName = txtpartySearch.Text

            ' The search text is only a starting value; it is replaced by the ledger alias when a
            ' ledger record is found below.
            gobjprint.PartyCode = txtpartySearch.Text


            gobjprint.TAXTYPE = dgv.GetValue(cSRate3Per).ToString()
            ' The state code ID is added only when a state code is selected. Otherwise only the
            ' combo box text is used.
            If cmbStateCode.SelectedIndex >= 0 Then gobjprint.PlaceOfSale = cmbStateCode.ItemData(cmbStateCode.SelectedIndex).ToString & "-" & cmbStateCode.Text Else gobjprint.PlaceOfSale = cmbStateCode.Text
            gobjprint.PartyGSTIN = txtGSTNo.Text

            Dim rsTemp As New sqlControl
            ' The mobile box Tag holds a ledger ID; only IDs above 101 are looked up in tblLedger,
            ' and anything else keeps the typed phone and party text.
            If Val(txtMobileNo.Tag) > 101 Then
                rsTemp.Open("Select LAliasname,address,Phone,Fax,Lname,MobileNo,EmailAddress from tblLedger where LID=" & Val(txtMobileNo.Tag))
                If Not rsTemp.eof Then
                    ' Phone and mobile are joined with a space, but only when Phone is not null;
                    ' otherwise the earlier phone value stays.
                    If Not IsDBNull(rsTemp("Phone")) Then gobjprint.PhoneNo = rsTemp("Phone") & " " & rsTemp("MobileNo")
                    If Not IsDBNull(rsTemp("fax")) Then gobjprint.TinNo = rsTemp("fax")
                    ' Appending "" turns a null column into an empty string, so a missing name,
                    ' alias, email or address prints blank.
                    gobjprint.PartyName = rsTemp("LName") & ""
                    gobjprint.PartyCode = rsTemp("LAliasName") & ""
                    gobjprint.emailID = rsTemp("EmailAddress") & ""
                    gobjprint.PartyAddress = rsTemp("Address") & ""
                End If
            Else
                gobjprint.PhoneNo = txtMobileNo.Text
                gobjprint.TinNo = ""
                gobjprint.PartyCode = txtpartySearch.Text
            End If
            ' A stored address of "0" is treated as no address.
            If Trim(gobjprint.PartyAddress) = "0" Then
                gobjprint.PartyAddress = ""
            End If


            ' The three address lines are cleared before the split so each starts empty.
            gobjprint.PartyAddress1 = ""
            gobjprint.PartyAddress2 = ""
            gobjprint.PartyAddress3 = ""
            splitStrToThree(gobjprint.PartyAddress, gobjprint.PartyAddress1, gobjprint.PartyAddress2, gobjprint.PartyAddress3)
            gobjprint.CashDiscount = Format(Val(txtCashDiscount.Text), DCSApp.GBizAmt)

            gobjprint.CostCentre = cmbCostCentre.Text
            ' Summary-row values are read by fixed column index: 1 quantity, 4 gross, 9 item
            ' discount, 10 taxable, 12 tax, 13 CGST, 14 SGST, 15 IGST, 20 net. Reordering the
            ' summary columns changes what prints here.
            gobjprint.QtyTotal = FormatAmt(Val(dgv.GetValue(1).ToString), "")
            gobjprint.taxamount = FormatAmt(Val(dgv.GetValue(12).ToString), "")
            gobjprint.TaxSplit = GetTaxSplitString()
            gobjprint.CGSTTotal = FormatAmt(Val(dgv.GetValue(13).ToString), "")
            gobjprint.IGSTTotal = FormatAmt(Val(dgv.GetValue(15).ToString), "")
            gobjprint.SGSTTotal = FormatAmt(Val(dgv.GetValue(14).ToString), "")
            gobjprint.TaxableAmount = FormatAmt(Val(dgv.GetValue(10).ToString), "")
            gobjprint.Discount = Format(Val(txtDiscAmount.Text), DCSApp.GBizAmt)
            gobjprint.DisPer = Format(Val(txtDiscper.Text), DCSApp.GBizAmt)
            gobjprint.ItemDiscount = FormatAmt(Val(dgv.GetValue(9).ToString), "")
            '###############################################################################

            gobjprint.OtherExpense = Format(Val(txtOtherExpense.Text), DCSApp.GBizAmt)
            ' The bill amount and the amount in words come from lblBalance, while TotalAmount
            ' below comes from txtNetAmount.
            gobjprint.BillAmount = Format(Val(lblBalance.Text), DCSApp.GBizAmt)
            gobjprint.NetValAmt = FormatAmt(Val(dgv.GetValue(20).ToString), "")
            gobjprint.GrossAmount = FormatAmt(Val(dgv.GetValue(4).ToString), "")
            gobjprint.CashDiscount = Format(Val(txtCashDiscount.Text), DCSApp.GBizAmt)
            gobjprint.DeliveryDetails = txtDeliveryDetail.Text
            gobjprint.DespatchDetails = txtDespatchDetail.Text
            gobjprint.Termsofdelivery = txtTermsofDelivery.Text
            gobjprint.OutstandingAmt = GetOutstandingAmount()

            gobjprint.CustomerPoints = GetCustomerPoints()
            gobjprint.TotalAmount = Format(Val(txtNetAmount.Text), DCSApp.GBizAmt)

            Dim Inno As NoConversion = New NoConversion
            gobjprint.Inwords = Inno.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
            ' Repeated spaces are collapsed by alternating two-space and three-space replacements;
            ' five spaces become three after the first pass and one after the second.
            gobjprint.Inwords = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(gobjprint.Inwords, "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " ")

            ' " Only" is appended unless the words already contain it, in any case.
            If InStr(1, UCase(gobjprint.Inwords), "ONLY") = 0 Then gobjprint.Inwords = Trim(gobjprint.Inwords) & " Only"

            gobjprint.SalesMan = cmbStaff.Text
            gobjprint.Savings = FormatAmt(Val(dgv.GetValue(cSRate4Per).ToString), "")
            gobjprint.MRPvalue = FormatAmt(Val(dgv.GetValue(cSRate5Per).ToString), "")
            gobjprint.OutstandingAmt = GetOutstandingAmount()
            gobjprint.Narration = txtNarration.Text
            gobjprint.RoundOff = txtRoundOff.Text
            gobjprint.username = DCSApp.UserName
            ' The serial total is one less than the grid row count.
            gobjprint.SlNoTot = DGVItem.RowCount - 1
            ' For cash-desk vouchers the payment split is read for this voucher type and invoice
            ' ID; with no stored row these fields keep their earlier values.
            If mytrans.BLNCASHDESK Then
                Dim rs As New sqlControl
                rs.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                If Not rs.eof Then
                    gobjprint.CardAmount = Format(Val(rs("CardAmount")), DCSApp.GBizAmt)
                    gobjprint.CardNotes = Format(Val(rs("CardNotes")), DCSApp.GBizAmt)
                    gobjprint.CreditAmount = Format(Val(rs("CreditAmount")), DCSApp.GBizAmt)
                    gobjprint.BankTransferAmount = Format(Val(rs("BankTransferAmount")), DCSApp.GBizAmt)
                    gobjprint.ChequeAmount = Format(Val(rs("ChequeAmount")), DCSApp.GBizAmt)
                    gobjprint.WalletsAmount = Format(Val(rs("WalletsAmount")), DCSApp.GBizAmt)
                    gobjprint.Cash = Format(Val(rs("Cash")), DCSApp.GBizAmt)
                    ' The stored balance is negated before printing, so a stored -50 prints as 50.
                    gobjprint.BalanceAmount = Format(Val(rs("BalanceAmount")) * -1, DCSApp.GBizAmt)


                End If
            End If

            Dim rs1 As New sqlControl

            ' 43 is the serial number width used when the scheme has no row or a null width.
            intSerialNoCharCount = 43
            ' The settings come from the report chosen in the first print scheme box.
            rs1.Open("Select CharWidthSerialNo,BlnShowSerialNo ,blnShowDescription from tblReportXML where REportID=" & Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)))
            If Not rs1.eof Then


                ' Each flag becomes True only when the stored value is exactly 1; a null leaves it
                ' False.
                If Not IsDBNull(rs1("BlnShowDescription")) Then blnShowDescription = (IIf(Val(rs1("BlnShowDescription")) = 1, True, False))
                If Not IsDBNull(rs1("BlnShowSerialNo")) Then blnShowSerialNo = (IIf(Val(rs1("BlnShowSerialNo")) = 1, True, False))
                If Not IsDBNull(rs1("CharWidthSerialNo")) Then intSerialNoCharCount = (Val(rs1("CharWidthSerialNo")))

            End If
            ' These two totals are reset to zero for every print.
            gobjprint.RateTotal = 0
            gobjprint.GrossAmountInc = 0

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Information, Nothing)
        End Try
        Try
        ' The item table name is supplied at run time and aliased as tblSalesItem. Inner joins
        ' drop items without a matching item, manufacturer or category, while the HSN join is
        ' outer, so a missing HSN code prints blank. Rows follow the stored SlNo order.
        Dim str1 As String = "SELECT    tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, " & _
            "tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, tblSalesItem.Free, tblSalesItem.Unit," & FormatSQL("tblSalesItem.Rate") & " as Rate" & _
            ", tblSalesItem.TaxPer," & " " & FormatSQL("tblSalesItem.TaxAmount") & _
             "  as TaxAmount," & FormatSQL("tblSalesItem.Discount") & " as Discount  , " & _
               "tblSalesItem.MRP" & " as MRP, tblSalesItem.ItemDiscountPer," & _
               FormatSQL("tblSalesItem.ItemDiscount") & " as ItemDIscount," & _
               FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & _
               FormatSQL("tblSalesItem.INetAmount") & " as INetAmount, tblSalesItem.CGSTTaxPer as CGSTTaxPer, " & _
               FormatSQL("tblSalesItem.CGSTTaxAmt") & " as CGSTTaxAmt, tblSalesItem.SGSTTaxPer as SGSTTaxPer, " & _
               FormatSQL("tblSalesItem.SGSTTaxAmt") & " as SGSTTaxAmt, tblSalesItem.IGSTTaxPer as IGSTTaxPer, " & _
               FormatSQL("tblSalesItem.IGSTTaxAmt") & " as IGSTTaxAmt, tblSalesItem.iRateDiscPer," & _
               FormatSQL("tblSalesItem.iRateDiscount") & " as iRateDiscount, tblSalesItem.InvID" & _
               " FROM       " & StrDetailTableName & " AS     tblSalesItem INNER JOIN " & _
               "tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN " & _
                "tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN " & _
               "tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID left OUTER JOIN " & _
               "tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID" & _
               " Where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo"

        ' Numbering starts at 1 to match the unused index 0 of each array.
        Dim slcount As Long = 1

        Dim rsTemp1 As New sqlControl
        rsTemp1.Open(str1)
            ' More rows than the array bound throw an index error; the catch shows it and
            ' NoOfItems keeps its sized value.
            Do While Not rsTemp1.eof
                With gobjprint
                    .SlNo(slcount) = slcount
                .ScheduleNo(slcount) = rsTemp1("HSNCODE") & ""
                .Mnf(slcount) = rsTemp1("MnfName")
                .ItemName(slcount) = rsTemp1("ItemName")
                    .ItemCode(slcount) = rsTemp1("ItemCode")
                    .BatchCode(slcount) = rsTemp1("BatchCode")
                    .Expiry(slcount) = rsTemp1("Expiry")
                    .MRP(slcount) = rsTemp1("MRP")
                    .Rate(slcount) = rsTemp1("RAte")
                    ' The inclusive rate is filled with the same stored rate.
                    .RateINC(slcount) = rsTemp1("RAte")

                    .Qty(slcount) = rsTemp1("qty")


                    .UNIT(slcount) = rsTemp1("unit")

                    .SGSTAmt(slcount) = Format(Val(rsTemp1("SGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTAmt(slcount) = Format(Val(rsTemp1("CGSTTaxAmt")), DCSApp.GBizAmt)
                    .IGSTAmt(slcount) = Format(Val(rsTemp1("IGSTTaxAmt")), DCSApp.GBizAmt)

                    .CGSTPer(slcount) = Format(Val(rsTemp1("CGSTTaxPer")), DCSApp.GBizAmt)
                    .SGSTPer(slcount) = Format(Val(rsTemp1("SGSTTaxPer")), DCSApp.GBizAmt)
                    .IGSTPer(slcount) = Format(Val(rsTemp1("IGSTTaxPer")), DCSApp.GBizAmt)

                    .ItemNameUnicode(slcount) = rsTemp1("ItemNameUniCode")
                    .ItemCodeunicode(slcount) = rsTemp1("ItemCodeUniCode")
                    .GrossVal(slcount) = Format(Val(rsTemp1("ITaxableAmount")), DCSApp.GBizAmt)
                    .GrossAmountInc = 0
                    ' Both discount cells are blanked first; ItemDiscAmt is set again below, so
                    ' only DiscAmt stays empty.
                    .ItemDiscAmt(slcount) = ""
                    .DiscAmt(slcount) = ""
                    .NetVal(slcount) = Format(Val(rsTemp1("INetAmount")), DCSApp.GBizAmt)
                    .TaxAmt(slcount) = Format(Val(rsTemp1("TaxAmount")), DCSApp.GBizAmt)
                    .TaxPer(slcount) = rsTemp1("TaxPer")
                    .ItemDiscAmt(slcount) = Format(Val(rsTemp1("ItemDiscount")), DCSApp.GBizAmt)
                End With
                slcount = slcount + 1

                rsTemp1.MoveNext()
            Loop

        ' NoOfItems is replaced by the real count, so 3 rows end with slcount at 4 and NoOfItems
        ' at 3.
        gobjprint.NoOfItems = slcount - 1

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Information, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a three-line text with the ledger balance before this voucher, this voucher's credit
    ''' amount and their sum.
    ''' </summary>
    Private Function GetOutstandingAmount() As String

        Try

            Dim rsTemp As New sqlControl
            ' The same ledger-ID test as the header applies; walk-in parties get an empty string.
            If Val(txtMobileNo.Tag) > 101 Then
                ' Debits minus credits are summed up to the voucher date, leaving out entries
                ' whose RefID and voucher type match this voucher, so the current bill is not
                ' counted twice.
                rsTemp.Open("SELECT sum([AmountD] - [AmountC]) as Balance  FROM [tblVoucher] where DrLID=" & Val(txtMobileNo.Tag) & " and VchDate <='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and  not  (RefID  = " & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID & ") ")
                If Not rsTemp.eof Then
                    ' The current invoice counts only when the payment mode is CREDIT, otherwise
                    ' 0; a previous balance of 1500 with a 500 credit bill prints 1500, 500 and
                    ' 2000.
                    GetOutstandingAmount = "Previous Balance :" & Format(Val(rsTemp("Balance")), DCSApp.GBizAmt) & vbCrLf & "Current  Invoice :" & IIf(cmbMOP.Text.ToUpper = "CREDIT", Format(Val(lblBalance.Text), DCSApp.GBizAmt), 0) & vbCrLf & "TotalOutstanding :" & Format(Val(rsTemp("Balance")) + (IIf(cmbMOP.Text.ToUpper = "CREDIT", Format(Val(lblBalance.Text), DCSApp.GBizAmt), 0)), DCSApp.GBizAmt)
                End If
                ' With no result row the function's own return value was never set, so Nothing is
                ' returned.
                Return GetOutstandingAmount
            End If
            Return ""
        Catch ex As Exception
            ' Any error while querying or formatting yields an empty string instead of an
            ' exception.
            Return ""
        End Try

    End Function


End Class
