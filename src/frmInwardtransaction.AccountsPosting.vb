' Builds the accounting ledger entries for the invoice currently open on the form and writes them
' as voucher rows. AccountsPosting first stages every line in the dgvAccounts grid: round-off,
' other expense, cash discount, and per tax-rate group the taxable or exempt value with its VAT or
' GST and cess amounts. Tax ledgers are looked up in a second tblLedger recordset keyed by
' TaxParameter text. It then deletes earlier vouchers for this invoice in edit mode, posts each
' non-zero staged row through VoucherInsert, and posts any split tenders from tblCashDeskdetails
' and the dgvExtraCharges rows. The grid is the only hand-off between the staging and posting
' phases, so its column order matters to both.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when a VoucherInsert in the main loop fails. On normal completion nothing
    ''' is assigned, so the caller receives Nothing.
    ''' </summary>
    Private Function AccountsPosting()
        ' Party ledger paired with every staged row. It is reused in the posting phase as the
        ' counter-ledger of each voucher.
        Dim ltag As Long
        Try
            ' Only parent voucher types 1 to 4 post accounts. Any other type leaves the grid and
            ' the voucher table untouched.
            If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 2 Or mytrans.MParentVchTypeID = 3 Or mytrans.MParentVchTypeID = 4 Then
            Else
                Exit Function
            End If
            ' This inner handler is empty, so any exception during staging or posting ends the
            ' function silently. Only errors before this point reach the outer message box.
            Try
                Dim s As sqlControl
                s = New sqlControl

                ' Groups the invoice lines by every tax-rate column together with the master
                ' totals, so each record is one rate combination with summed amounts. The master
                ' columns repeat unchanged on every record.
                s.Open("SELECT        TOP (100) PERCENT tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount, SUM(tblSalesItem.INetAmount) AS INetAmount, tblSalesItem.CGSTTaxPer, SUM(tblSalesItem.CGSTTaxAmt) AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer, SUM(tblSalesItem.SGSTTaxAmt) AS SGSTTaxAmt, tblSalesItem.IGSTTaxPer, SUM(tblSalesItem.IGSTTaxAmt) AS IGSTTaxAmt, tblSalesItem.IcessPercent, SUM(tblSalesItem.IcessAmt) AS IcessAmt, tblSalesItem.IQtyCompCessPer, SUM(tblSalesItem.IQtyCompCessAmt) AS IQtyCompCessAmt,tblSalesItem.IFloodcessPer, SUM(tblSalesItem.IfloodcessAmt) AS IfloodcessAmt, RoundOff, OtherExpense, TBLSALES.Discount, ItemDiscountTotal, CashDiscount  FROM  " + StrDetailTableName + " as  tblSalesItem INNER JOIN  " + StrMastertableName + " as tblSales ON tblSalesItem.InvID = TBLSALES.InvId  WHERE(tblSalesItem.InvID = " & Val(txtVchNo.Tag) & ") GROUP BY tblSalesItem.TaxPer, tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer, tblSalesItem.IcessPercent, tblSalesItem.IQtyCompCessPer, IFloodcessPer,tblSalesItem.CGSTTaxPer, RoundOff,OtherExpense, TBLSALES.Discount, ItemDiscountTotal, CashDiscount ORDER BY IGSTTaxAmt ")
                ' Cleared so the grid holds only this invoice's rows before staging begins.
                dgvAccounts.Rows.Clear()
                ' Picks the party ledger from the mode of payment. CASH uses ledger 3, COUNTER
                ' uses 100, and CREDIT or MIXED use the customer or supplier id kept in
                ' txtMobileNo.Tag. Any other text leaves ltag at 0.
                Select Case mytrans.MParentVchTypeID
                    Case 1, 4
                        ' Types 1 and 4 fall back to ledger 101 when no party is selected. The
                        ' fallback is written back into the tag, so the cash-desk posting later
                        ' sees it too.
                        If Val(txtMobileNo.Tag) = 0 Then txtMobileNo.Tag = 101
                        If cmbMOP.Text.ToUpper = "CASH" Then
                            ltag = 3
                        ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                            ltag = Val(txtMobileNo.Tag)
                        ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                            ltag = 100
                        End If
                    Case 2, 3, 90
                        ' Types 2 and 3 fall back to ledger 100 instead.
                        If Val(txtMobileNo.Tag) = 0 Then txtMobileNo.Tag = 100
                        If cmbMOP.Text.ToUpper = "CASH" Then
                            ltag = 3
                        ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                            ltag = Val(txtMobileNo.Tag)
                        ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                            ltag = 100
                        End If
                End Select
                ' Read from the first grouped record, before the loop moves the cursor. A negative
                ' round-off keeps its sign and puts the party ledger in the first ledger slot. A
                ' positive one is stored as its absolute value with ledger 20 and the party
                ' swapped. For example, -0.40 stages amount -0.40 as (party, 20), and 0.30 stages
                ' 0.30 as (20, party).
                If Val(s("RoundOff")) < 0 Then
                    ' Row layout used by every staged row: label, rate, amount, ledger id, ledger
                    ' name, second ledger id, second name. Ledger ids sit at positions 3 and 5,
                    ' which the posting loop reads back as the DrLID and CrLID columns.
                    Dim srst() As String = {"RoundOff", 0, Val(s("RoundOff")), ltag, "DrLID", 20, "RoundOff"}
                    dgvAccounts.Rows.Add(srst)
                Else
                    Dim srst() As String = {"RoundOff", 0, Math.Abs(Val(s("RoundOff"))), 20, "RoundOff", ltag, "DrLID"}
                    dgvAccounts.Rows.Add(srst)
                End If
                ' Other expense and cash discount are posted against the party with fixed ledger
                ' ids that differ by direction: purchase-side types use one pair and sales-side
                ' types use another.
                Select Case mytrans.MParentVchTypeID
                    Case 2, 3, 90

                        Dim srst() As String = {"OtherExpense", 0, s("OtherExpense"), cSRate4Per, "OtherExpense", ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)
                        srst = {"CashDiscount", 0, s("CashDiscount"), ltag, "dRLID", cGrossValueAfterRateDiscount, "cashDiscount Paid"}
                        dgvAccounts.Rows.Add(srst)

                    Case 1, 4

                        Dim srst() As String = {"OtherExpense", 0, s("OtherExpense"), cSRate3, "Otherincome", ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)
                        srst = {"CashDiscount", 0, s("CashDiscount"), ltag, "dRLID", cNonTaxable, "cashDiscount Received"}
                        dgvAccounts.Rows.Add(srst)

                End Select
                Dim s1 As sqlControl
                s1 = New sqlControl
                Dim lrslt As Long = 0
                Dim lresult As String = ""
                ' Loads only the ledgers for this voucher direction. Each has a search key made by
                ' appending its IGSTTaxPer text to its TaxParameter prefix, and the Find calls
                ' below must match that concatenated text.
                Select Case mytrans.MParentVchTypeID
                    Case 1
                        s1.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALES'   ORDER BY LID DESC")
                    Case 2
                        s1.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASE'   ORDER BY LID DESC")
                    Case 3
                        s1.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALESRETURN'   ORDER BY LID DESC")
                    Case 4
                        s1.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASERETURN'   ORDER BY LID DESC")
                End Select
                ' One pass per tax-rate group. lrslt and lresult are not reset between lookups, so
                ' a Find that reaches eof reuses the ledger chosen by the previous lookup.
                Do While Not s.eof
                    ' A zero rate posts the group's net amount to a fixed exempt ledger for the
                    ' voucher type: 40 sales, 42 purchase, 41 sales return, 43 purchase return.
                    ' Cess rows are still staged for the group.
                    If s("TaxPer") = 0 Then
                        Select Case mytrans.MParentVchTypeID
                            Case 1
                                lrslt = 40
                                lresult = "EXCEMPTED SALES"
                            Case 2
                                lrslt = 42
                                lresult = "EXCEMPTED Purchase"
                            Case 3
                                lrslt = 41
                                lresult = "EXCEMPTED SALES return"
                            Case 4
                                lrslt = 43
                                lresult = "EXCEMPTED Purchase return"
                        End Select
                        Dim srst() As String = {"NonTaxable", 0, s("INetAmount"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)
                        ' This branch does not call MoveFirst, so this search starts wherever s1
                        ' was last left.
                        s1.Find("TaxParameter", "TAXCESS" & s("ICessPercent"), True, False, -1)
                        If Not s1.eof Then
                            lresult = s1("LaliasName")
                            lrslt = s1("lid")
                        End If
                        srst = {"TAXCESS", s("ICessPercent"), s("IcessAmt"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)
                        s1.Find("TaxParameter", "TAXCOMPCESS" & s("IQTYCompCessPer"), True, False, -1)
                        If Not s1.eof Then
                            lresult = s1("LaliasName")
                            lrslt = s1("lid")
                        End If
                        srst = {"TAXCOMPCESS", s("IQTYCompCessPer"), s("IQtyCompCessAmt"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)
                    Else
                        ' Rewinds before each lookup so the search covers the whole ledger list.
                        s1.MoveFirst()
                        s1.Find("TaxParameter", "TAXABLE" & s("TaxPer"), True, False, -1)
                        If Not s1.eof Then
                            lresult = s1("LaliasName")
                            lrslt = s1("lid")
                        End If
                        ' The taxable value of the group, posted to the ledger matched by TAXABLE
                        ' plus the rate.
                        Dim srst() As String = {"Taxable", s("TaxPer"), s("ITaxableAmount"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)
                        s1.MoveFirst()
                        Dim lstrTaxPer As String = ""
                        ' Tax mode 1 posts the whole tax amount as a single TAX-prefixed ledger.
                        ' Other modes use GST, split by whether the first dgv row's cSRate3 cell
                        ' reads INTERSTATE.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                            ' Val turns the rate into a number before it becomes text, so the key
                            ' carries the numeric form of the rate rather than the raw column
                            ' text.
                            lstrTaxPer = Val(s("Taxper"))
                            s1.Find("TaxParameter", "TAX" & lstrTaxPer, True, False, -1)
                            If Not s1.eof Then
                                lresult = s1("LaliasName")
                                lrslt = s1("lid")
                            End If
                            srst = {"VATTax", lstrTaxPer, s("TaxAmount"), lrslt, lresult, ltag, "DRLID"}
                            dgvAccounts.Rows.Add(srst)
                        Else
                            ' Interstate uses the IGST rate, and intrastate uses the SGST rate for
                            ' both halves.
                            If dgv.GetValue(cSRate3).ToString = "INTERSTATE" Then
                                lstrTaxPer = Val(s("IGSTTaxPer"))
                            Else
                                lstrTaxPer = Val(s("SGSTTaxPer"))
                            End If
                            If dgv.GetValue(cSRate3).ToString = "INTERSTATE" Then
                                s1.Find("TaxParameter", "TAXIGST" & lstrTaxPer, True, False, -1)
                                If Not s1.eof Then
                                    lresult = s1("LaliasName")
                                    lrslt = s1("lid")
                                End If
                                srst = {"IGSTTax", lstrTaxPer, s("TaxAmount"), lrslt, lresult, ltag, "DRLID"}
                                dgvAccounts.Rows.Add(srst)

                            Else
                                s1.Find("TaxParameter", "TAXSGST" & lstrTaxPer, True, False, -1)
                                If Not s1.eof Then
                                    lresult = s1("LaliasName")
                                    lrslt = s1("lid")
                                End If
                                ' Intrastate tax is halved between SGST and CGST. For example, a
                                ' TaxAmount of 36 stages 18 on the SGST ledger and 18 on the CGST
                                ' ledger, both keyed with the SGST rate, say 9.
                                srst = {"SGSTTax", lstrTaxPer, s("TaxAmount") * 0.5, lrslt, lresult, ltag, "DRLID"}
                                dgvAccounts.Rows.Add(srst)
                                s1.Find("TaxParameter", "TAXCGST" & lstrTaxPer, True, False, -1)
                                If Not s1.eof Then
                                    lresult = s1("LaliasName")
                                    lrslt = s1("lid")
                                End If
                                srst = {"CGSTTax", lstrTaxPer, s("TaxAmount") * 0.5, lrslt, lresult, ltag, "DRLID"}
                                dgvAccounts.Rows.Add(srst)


                            End If

                        End If

                        ' Cess and compensation cess are staged for every taxable group. Zero
                        ' amounts are filtered out later in the posting loop.
                        s1.Find("TaxParameter", "TAXCESS" & s("ICessPercent"), True, False, -1)
                        If Not s1.eof Then
                            lresult = s1("LaliasName")
                            lrslt = s1("lid")
                        End If
                        srst = {"TAXCESS", s("ICessPercent"), s("IcessAmt"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)

                        s1.Find("TaxParameter", "TAXCOMPCESS" & s("IQTYCompCessPer"), True, False, -1)
                        If Not s1.eof Then
                            lresult = s1("LaliasName")
                            lrslt = s1("lid")
                        End If
                        srst = {"TAXCOMPCESS", s("IQTYCompCessPer"), s("IQtyCompCessAmt"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)

                        ' Reset here so an unmatched flood-cess rate gets ledger 0 instead of the
                        ' previous lookup's ledger. lresult is not reset and still carries the
                        ' previous name.
                        lrslt = 0
                        s1.MoveFirst()

                        s1.Find("TaxParameter", "TAXFLOODCESS" & s("iFloodCessPer"), True, False, -1)
                        If Not s1.eof Then
                            lresult = s1("LaliasName")
                            lrslt = s1("lid")
                        End If
                        srst = {"TAXFLOODCESS", s("iFloodCessPer"), s("iFloodCessAmt"), lrslt, lresult, ltag, "DRLID"}
                        dgvAccounts.Rows.Add(srst)

                    End If
                    s.MoveNext()

                Loop


                Dim lLID As Integer = 0
                Dim lamount As Double = 0
                Dim lcamount As Double = 0
                ' Today's date with the current time of day, shared by every voucher in the main
                ' loop and the cash-desk postings.
                Dim ltime As Date = Date.Now.ToLongTimeString.ToString
                ' In edit mode this removes the vouchers already posted for this invoice and
                ' voucher type, so re-saving replaces them rather than adding to them. It must run
                ' before the inserts below.
                If mytrans.BlnEditMode Then
                    s.Execute(" delete from tblVoucher where refID=" & Val(txtVchNo.Tag) & " and vchtypeID =" & mytrans.MVchTypeID)
                End If


                ' Posting phase: each staged row with a non-zero amount becomes one voucher. ltag
                ' is overwritten here with the row's counter-ledger.
                For i As Integer = 0 To dgvAccounts.RowCount - 1
                    If Val(dgvAccounts("Amount", i).Value) = 0 Then Continue For
                    Select Case mytrans.MParentVchTypeID
                        ' Purchase-side types take the CrLID column as the main ledger. A positive
                        ' amount goes in the second amount argument (lcamount), and a negative
                        ' amount goes as its absolute value in the first (lamount).
                        Case 2, 3
                            lLID = Val(dgvAccounts("CrLID", i).Value)
                            ltag = Val(dgvAccounts("DRLID", i).Value)
                            If Val(Val(dgvAccounts("Amount", i).Value)) > 0 Then
                                lcamount = Val(dgvAccounts("Amount", i).Value)
                                lamount = 0
                            Else
                                lamount = Math.Abs(Val(dgvAccounts("Amount", i).Value))
                                lcamount = 0
                            End If
                        ' Sales-side types read the ledger columns the other way round. A negative
                        ' amount goes in the second amount argument and anything else in the
                        ' first.
                        Case 1, 4
                            lLID = Val(dgvAccounts("DRLID", i).Value)
                            ltag = Val(dgvAccounts("CrLID", i).Value)
                            If Val(Val(dgvAccounts("Amount", i).Value)) < 0 Then
                                lcamount = Math.Abs(Val(dgvAccounts("Amount", i).Value))
                                lamount = 0
                            Else
                                lamount = Math.Abs(Val(dgvAccounts("Amount", i).Value))
                                lcamount = 0
                            End If
                    End Select
                    If lamount = 0 And lcamount = 0 Then Continue For
                    ' Only round-off, other expense and cash discount rows get a description. Tax
                    ' rows are posted with an empty one.
                    Dim ldesc As String = ""
                    If dgvAccounts("Desc", i).Value = "CashDiscount" Then
                        ldesc = "CASHDISCOUNT"
                    End If
                    If dgvAccounts("Desc", i).Value = "OtherExpense" Then
                        ldesc = "OtherExpense".ToUpper
                    End If
                    If dgvAccounts("Desc", i).Value = "RoundOff" Then
                        ldesc = "RoundOff".ToUpper
                    End If
                    ' On the first failed insert the loop stops and returns False. Vouchers
                    ' already inserted in this loop are not removed here.
                    If mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(DtpEffectiveDate.Value, "dd/MMM/yyyy"), CDate(ltime), Val(ltag.ToString), Val(lLID.ToString), Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, ldesc, Val(lamount), lcamount, 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text) = False Then
                        MsgBox("failed to update accounts " & s.RecordCount)
                        AccountsPosting = False
                        Return False
                    End If
                Next
                ' Non-cash payments are posted per tender from the cash-desk split for this
                ' invoice. Each positive tender posts its amount in the second amount argument
                ' between the party ledger and that tender's ledger.
                If cmbMOP.Text.ToUpper <> "CASH" Then
                    s.Open("SELECT [ID] ,    CashAmount  ,abs(CreditAmount) as CreditAmount ,[CreditLID] ,[CardAmount] ,[CardLID] ,[WalletsAmount] ,[WalletsLID] ,[CouponsAmount]      ,[CouponsLID]      ,[ChequeAmount]      ,[ChequeLID]      ,[BankTransferAmount]      ,[BankTransferLID],Cash  FROM [dbo].[tblCashDeskdetails] where vchtypeID=" & mytrans.MVchTypeID & " and invid=" & Val(txtVchNo.Tag))
                    If Not s.eof Then
                        Select Case mytrans.MParentVchTypeID
                            Case 2, 3
                            ' For sales-side types the party comes from txtMobileNo.Tag, which
                            ' already holds the fallback set earlier when no party was chosen.
                            Case 1, 4
                                lLID = s("CardLID")
                                ltag = Val(txtMobileNo.Tag)
                        End Select
                        If Val(s("CardAmount")) > 0 Then
                            ' Every tender is posted with the description CARDPAYMENT, whatever
                            ' its kind. The return value is not checked, so a failed tender insert
                            ' does not stop the remaining ones.
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(ltime), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(s("CardAmount")), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)

                        End If
                        If Val(s("WalletsAmount")) > 0 Then
                            lLID = s("WalletsLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(ltime), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(s("WalletsAmount")), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If
                        If Val(s("CouponsAmount")) > 0 Then
                            lLID = s("CouponsLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(ltime), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(s("CouponsAmount")), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If
                        If Val(s("ChequeAmount")) > 0 Then
                            lLID = s("ChequeLID")

                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(ltime), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(s("ChequeAmount")), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If
                        If Val(s("BankTransferAmount")) > 0 Then
                            lLID = s("BankTransferLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(ltime), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(s("BankTransferAmount")), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If
                        If Val(s("CashAmount")) > 0 Then
                            ' Cash tendered in a mixed payment goes to ledger 3, the same id used
                            ' for a plain CASH mode above.
                            lLID = 3
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(ltime), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(s("CashAmount")), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If
                    End If


                End If
                Dim lamountPurchase As Double = 0
                ' Each extra-charge row posts its Total between the expense ledger and the
                ' supplier, both read from cell tags. A new current time is taken for each row,
                ' and rows are posted even when the total is zero.
                For i As Integer = 0 To dgvExtraCharges.Rows.Count - 1
                    lamountPurchase = Val(dgvExtraCharges(dgvExtraCharges.Columns("Total").Index, i).Value)
                    lLID = Val(dgvExtraCharges(dgvExtraCharges.Columns("SupplierName").Index, i).Tag)
                    ltag = Val(dgvExtraCharges(dgvExtraCharges.Columns("ExpenseLedger").Index, i).Tag)
                    VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, CDate(Format(DtpEffectiveDate.Value, "dd/MMM/yyyy")), CDate(Now.TimeOfDay.ToString), ltag, lLID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "EXTRA COST", 0, Val(lamountPurchase), 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                Next
            Catch ex As Exception

            End Try


        Catch ex As Exception
            ' Reached only by errors raised outside the inner try block.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
End Class
