' Builds and posts the ledger entries for a saved sales, purchase, sales-return or purchase-return
' invoice. It first fills the dgvAccounts grid with one row per posting: round-off, other expense,
' cash discount, agent commission, then taxable, tax and cess amounts for each group of items that
' share the same set of tax rates. Next it walks that grid and turns each non-zero row into a
' voucher through mdlMain.VoucherInsert. It also posts the split payment amounts read from
' tblCashDeskdetails and one voucher per extra-charge row. Tax ledgers are found by matching a
' TaxParameter key, built from a prefix and a rate, against tblLedger rows.
Imports System.Data.SqlClient

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once every voucher has been inserted. It returns False when an exception is
    ''' caught, and also when the voucher type is not one of the four it handles, because that early
    ''' exit leaves the Boolean at its default.
    ''' </summary>
    Private Function AccountsPosting() As Boolean
        Dim LID As Long
        ' Only Sales, Purchase, SalesReturn and purchaseReturn are posted. Every other parent
        ' voucher type leaves the function at once, before any grid or database work.
        If mytrans.MParentVchTypeID = AccountsVchType.Sales Or mytrans.MParentVchTypeID = AccountsVchType.Purchase Or mytrans.MParentVchTypeID = AccountsVchType.SalesReturn Or mytrans.MParentVchTypeID = AccountsVchType.purchaseReturn Then
        Else
            Exit Function
        End If
        Try
            Dim i As Integer
            ' Reads one row per distinct combination of item tax rates for this invoice, with the
            ' amounts summed inside each group. Invoice-level columns such as RoundOff,
            ' OtherExpense, Discount and CashDiscount are part of the GROUP BY, so they repeat
            ' unchanged on every row. The invoice id comes from Val(txtVchNo.Tag).
            Dim rsGST As New sqlControl
            rsGST.Open("SELECT        TOP (100) PERCENT tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount, " &
                                                    "SUM(tblSalesItem.INetAmount) AS INetAmount, tblSalesItem.CGSTTaxPer, SUM(tblSalesItem.CGSTTaxAmt) AS CGSTTaxAmt, " &
                                                    "tblSalesItem.SGSTTaxPer, SUM(tblSalesItem.SGSTTaxAmt) AS SGSTTaxAmt, tblSalesItem.IGSTTaxPer, SUM(tblSalesItem.IGSTTaxAmt) AS IGSTTaxAmt, " &
                                                    "tblSalesItem.IcessPercent, SUM(tblSalesItem.IcessAmt) AS IcessAmt,tblSalesItem.IFloodcessPer, SUM(tblSalesItem.IfloodcessAmt) AS IfloodcessAmt, " &
                                                    "tblSalesItem.IQtyCompCessPer, SUM(tblSalesItem.IQtyCompCessAmt) AS IQtyCompCessAmt, RoundOff, OtherExpense, TBLSALES.Discount, ItemDiscountTotal, CashDiscount " &
                                         " FROM  " & StrDetailTableName & " as  tblSalesItem INNER JOIN  " & StrMastertableName & " as tblSales ON tblSalesItem.InvID = TBLSALES.InvId " &
                                         " WHERE(tblSalesItem.InvID = " & Val(txtVchNo.Tag) & ") GROUP BY tblSalesItem.TaxPer, " &
                                         " tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer, tblSalesItem.IcessPercent, tblSalesItem.IQtyCompCessPer, IFloodcessPer," &
                                         "tblSalesItem.CGSTTaxPer, " &
                                         " RoundOff,OtherExpense, TBLSALES.Discount, ItemDiscountTotal, CashDiscount ORDER BY IGSTTaxAmt ")
            ' The grid is rebuilt on every call, so the posting loop below sees only the rows made
            ' in this run.
            dgvAccounts.Rows.Clear()
            ' Picks the counter ledger LID from the mode of payment: CASH gives ledger 3, CREDIT
            ' or MIXED gives the party tag, and COUNTER gives ledger 100. Any other text leaves
            ' LID at 0.
            Select Case mytrans.MParentVchTypeID
                Case AccountsVchType.Sales, AccountsVchType.purchaseReturn
                    ' With no party chosen, the party tag defaults to 101 on the sales side and to
                    ' 100 on the purchase side, before CREDIT or MIXED reads it.
                    If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 101
                    If cmbMOP.Text.ToUpper = "CASH" Then
                        LID = 3
                    ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                        LID = Val(txtpartyName.Tag)
                    ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                        LID = 100
                    End If
                Case AccountsVchType.Purchase, AccountsVchType.SalesReturn, AccountsVchType.PurchaseOrder
                    If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 100
                    If cmbMOP.Text.ToUpper = "CASH" Then
                        LID = 3
                    ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                        LID = Val(txtpartyName.Tag)
                    ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                        LID = 100
                    End If
            End Select

            ' Round-off is read from the current first GST row, since every row repeats it. The
            ' sign decides which side ledger 20 sits on. For -0.40, LID comes first and the amount
            ' stays -0.40. For 0.25, ledger 20 comes first and the amount is the absolute value.
            If Val(rsGST.Item("RoundOff")) < 0 Then
                Dim str As String() = {"RoundOff", 0, Val(rsGST.Item("RoundOff")), LID, "DrLID", 20, "RoundOff"}
                Me.dgvAccounts.Rows.Add(str)
            Else
                Dim str1 As String() = {"RoundOff", 0, Math.Abs(Val(rsGST.Item("RoundOff"))), 20, "RoundOff", LID, "DrLID"}
                Me.dgvAccounts.Rows.Add(str1)
            End If

            ' Other expense and cash discount are added on every call, even when they are zero.
            ' The posting loop skips zero amounts later.
            Select Case mytrans.MParentVchTypeID
                Case AccountsVchType.Purchase, AccountsVchType.SalesReturn, AccountsVchType.PurchaseOrder
                    Dim str2 As String()
                    str2 = {"OtherExpense", 0, rsGST.Item("OtherExpense"), cNetAmount, "OtherExpense", LID, "DRLID"}
                    dgvAccounts.Rows.Add(str2)
                    str2 = {"CashDiscount", 0, rsGST.Item("CashDiscount"), LID, "dRLID", cCostRate, "cashDiscount Paid"}
                    dgvAccounts.Rows.Add(str2)
                Case AccountsVchType.Sales, AccountsVchType.purchaseReturn
                    Dim str3 As String()
                    str3 = {"OtherExpense", 0, rsGST.Item("OtherExpense"), cCGST, "Otherincome", LID, "DRLID"}
                    dgvAccounts.Rows.Add(str3)
                    str3 = {"CashDiscount", 0, rsGST.Item("CashDiscount"), LID, "dRLID", cCostValue, "cashDiscount Received"}
                    dgvAccounts.Rows.Add(str3)

                    If mytrans.MParentVchTypeID = AccountsVchType.Sales Or mytrans.MParentVchTypeID = AccountsVchType.SalesReturn Then

                        ' Commission is added only when it is switched on for this transaction and
                        ' dgv.GetValue(2) is not zero. The agent's ledger comes from the selected
                        ' cmbagent item, and ledger 44 is the other side.
                        If mytrans.blnCalcAgentCommission And Val(dgv.GetValue(2)) <> 0 Then
                            If mytrans.MParentVchTypeID = AccountsVchType.Sales Then
                                str3 = {"AgentCommission", 0, Val(dgv.GetValue(2)), Val(cmbagent.ItemDataString(cmbagent.SelectedIndex)), "DRLID", 44, "AgentCommission"}
                            Else
                                str3 = {"AgentCommission", 0, Val(dgv.GetValue(2)), 44, "AgentCommission", Val(cmbagent.ItemDataString(cmbagent.SelectedIndex)), "DRLID"}
                            End If
                            dgvAccounts.Rows.Add(str3)
                        End If
                    End If



            End Select
            'items
            Dim rsItem As New sqlControl, taxLid As Long, taxLedgerName As String = ""
            ' Loads the tax ledgers whose TaxParameterType matches the voucher type. Their
            ' TaxParameter is extended with the IGST rate, for example TAXABLE18, so that a prefix
            ' plus a rate can be matched below.
            Select Case mytrans.MParentVchTypeID
                Case AccountsVchType.Sales
                    rsItem.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALES'   ORDER BY LID DESC")
                Case AccountsVchType.Purchase
                    rsItem.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASE'   ORDER BY LID DESC")
                Case AccountsVchType.SalesReturn
                    rsItem.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALESRETURN'   ORDER BY LID DESC")
                Case AccountsVchType.purchaseReturn
                    rsItem.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASERETURN'   ORDER BY LID DESC")
            End Select
            ' Each GST group adds several rows to the grid. Tax rows whose ledger lookup finds
            ' nothing still get added, with whatever taxLid holds at that point.
            Do While Not rsGST.eof

                ' Zero-rate groups, and every group in tax mode 0 (whose rows CALCTOTAL makes
                ' wholly non-taxable), book their net amount, not their taxable amount, to the
                ' exempt ledger for the voucher type. Their cess is booked after that.
                If rsGST.Item("TaxPer") = 0 Or CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                    Select Case mytrans.MParentVchTypeID
                        Case AccountsVchType.Sales
                            taxLid = 40
                            taxLedgerName = "EXCEMPTED SALES"
                        Case AccountsVchType.Purchase
                            taxLid = 42
                            taxLedgerName = "EXCEMPTED Purchase"
                        Case AccountsVchType.SalesReturn
                            taxLid = 41
                            taxLedgerName = "EXCEMPTED SALES return"
                        Case AccountsVchType.purchaseReturn
                            taxLid = 43
                            taxLedgerName = "EXCEMPTED Purchase return"
                    End Select
                    ' For sales the exempt ledger is 40, for purchase 42, for sales return 41, and
                    ' for purchase return 43. The net amount is booked against LID.
                    Dim str As String() = {"NonTaxable", 0, rsGST.Item("INetAmount"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)

                    ' If no TAXCESS ledger matches, taxLid and taxLedgerName keep the exempt
                    ' ledger set just above. In that case the cess goes to the same exempt ledger.
                    ' Only the taxable branch books flood cess.
                    rsItem.Find("TaxParameter", "TAXCESS" & rsGST.Item("ICessPercent"), True, False, -1)
                    If Not rsItem.eof Then
                        taxLedgerName = rsItem.Item("LaliasName")
                        taxLid = rsItem.Item("lid")
                    End If
                    str = {"TAXCESS", rsGST.Item("ICessPercent"), rsGST.Item("IcessAmt"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)

                    rsItem.Find("TaxParameter", "TAXCOMPCESS" & rsGST.Item("IQTYCompCessPer"), True, False, -1)
                    If Not rsItem.eof Then
                        taxLedgerName = rsItem.Item("LaliasName")
                        taxLid = rsItem.Item("lid")
                    End If
                    str = {"TAXCOMPCESS", rsGST.Item("IQTYCompCessPer"), rsGST.Item("IQtyCompCessAmt"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)

                Else
                    ' Each lookup starts again from the first ledger row. Whenever a key is
                    ' missing, taxLid and taxLedgerName keep the values found by the lookup before
                    ' it.
                    rsItem.MoveFirst()
                    rsItem.Find("TaxParameter", "TAXABLE" & rsGST.Item("TaxPer"), True, False, -1)
                    If Not rsItem.eof Then
                        taxLedgerName = rsItem.Item("LaliasName")
                        taxLid = rsItem.Item("lid")
                    End If
                    ' The taxable value of the group goes to the ledger keyed TAXABLE plus the
                    ' group's TaxPer. For example, an 18 percent group looks for TAXABLE18.
                    Dim str As String() = {"Taxable", rsGST.Item("TaxPer"), rsGST.Item("ITaxableAmount"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)

                    rsItem.MoveFirst()
                    Dim strTAX As String = ""
                    ' Tax mode 1 books the whole tax amount of the group to a single ledger keyed
                    ' TAX plus the rate. Any other non-zero mode uses the GST split below.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        strTAX = Val(rsGST.Item("Taxper"))
                        rsItem.MoveFirst()
                        rsItem.Find("TaxParameter", "TAX" & strTAX, True, False, -1)
                        If Not rsItem.eof Then
                            taxLedgerName = rsItem.Item("LaliasName")
                            taxLid = rsItem.Item("lid")
                        End If
                        str = {"VATTax", strTAX, rsGST.Item("TaxAmount"), taxLid, taxLedgerName, LID, "DRLID"}
                        Me.dgvAccounts.Rows.Add(str)
                    Else
                        'Select state mode
                        'INTERSTATE
                        If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                            strTAX = Val(rsGST.Item("IGSTTaxPer"))
                        Else
                            strTAX = Val(rsGST.Item("SGSTTaxPer"))
                        End If
                        ' Inter-state invoices book the full TaxAmount to the IGST ledger for the
                        ' IGST rate. Otherwise the amount is divided between the SGST and CGST
                        ' ledgers, and both are looked up with the SGST rate.
                        If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                            rsItem.MoveFirst()
                            rsItem.Find("TaxParameter", "TAXIGST" & strTAX, True, False, -1)
                            If Not rsItem.eof Then
                                taxLedgerName = rsItem.Item("LaliasName")
                                taxLid = rsItem.Item("lid")
                            End If
                            str = {"IGSTTax", strTAX, rsGST.Item("TaxAmount"), taxLid, taxLedgerName, LID, "DRLID"}
                            Me.dgvAccounts.Rows.Add(str)
                        Else
                            rsItem.MoveFirst()
                            rsItem.Find("TaxParameter", "TAXSGST" & strTAX, True, False, -1)
                            If Not rsItem.eof Then
                                taxLedgerName = rsItem.Item("LaliasName")
                                taxLid = rsItem.Item("lid")
                            End If
                            ' The two halves always sum to TaxAmount. For example, a group with
                            ' SGSTTaxPer 9 and TaxAmount 180 gives 90 to TAXSGST9 and 90 to
                            ' TAXCGST9.
                            str = {"SGSTTax", strTAX, rsGST.Item("TaxAmount") * 0.5, taxLid, taxLedgerName, LID, "DRLID"}
                            Me.dgvAccounts.Rows.Add(str)
                            'CGST
                            rsItem.MoveFirst()
                            rsItem.Find("TaxParameter", "TAXCGST" & strTAX, True, False, -1)
                            If Not rsItem.eof Then
                                taxLedgerName = rsItem.Item("LaliasName")
                                taxLid = rsItem.Item("lid")
                            End If
                            str = {"CGSTTax", strTAX, rsGST.Item("TaxAmount") * 0.5, taxLid, taxLedgerName, LID, "DRLID"}
                            Me.dgvAccounts.Rows.Add(str)
                        End If
                    End If


                    rsItem.MoveFirst()
                    'Cess
                    rsItem.Find("TaxParameter", "TAXCESS" & rsGST.Item("ICessPercent"), True, False, -1)
                    ' The cess lookups reset taxLid to 0, so a cess with no matching ledger is
                    ' added with ledger 0 rather than the tax ledger found before it.
                    ' taxLedgerName is not reset.
                    taxLid = 0
                    If Not rsItem.eof Then
                        taxLedgerName = rsItem.Item("LaliasName")
                        taxLid = rsItem.Item("lid")
                    End If
                    str = {"TAXCESS", rsGST.Item("ICessPercent"), rsGST.Item("IcessAmt"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)
                    rsItem.MoveFirst()
                    'Cess

                    rsItem.Find("TaxParameter", "TAXCOMPCESS" & rsGST.Item("IQTYCompCessPer"), True, False, -1)
                    taxLid = 0
                    If Not rsItem.eof Then
                        taxLedgerName = rsItem.Item("LaliasName")
                        taxLid = rsItem.Item("lid")
                    End If
                    str = {"TAXCOMPCESS", rsGST.Item("IQTYCompCessPer"), rsGST.Item("IQtyCompCessAmt"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)

                    ' Flood cess follows the same pattern, keyed TAXFLOODCESS plus iFloodCessPer.
                    taxLid = 0
                    'FLOOD CESS
                    rsItem.MoveFirst()
                    rsItem.Find("TaxParameter", "TAXFLOODCESS" & rsGST.Item("iFloodCessPer"), True, False, -1)
                    If Not rsItem.eof Then
                        taxLedgerName = rsItem.Item("LaliasName")
                        taxLid = rsItem.Item("lid")
                    End If
                    str = {"TAXFLOODCESS", rsGST.Item("iFloodCessPer"), rsGST.Item("iFloodCessAmt"), taxLid, taxLedgerName, LID, "DRLID"}
                    Me.dgvAccounts.Rows.Add(str)
                End If
                ' Moves to the next group. The loop ends when rsGST reports eof.
                rsGST.MoveNext()
            Loop


            Dim DrLid As Integer = 0
            Dim credit As Double = 0.0
            Dim debit As Double = 0.0
            ' Holds the time of saving, parsed back from its long-time string. It is passed to
            ' VoucherInsert next to the formatted voucher date.
            Dim dtVchDate As Date = Date.Now.ToLongTimeString.ToString
            ' When an existing invoice is being edited, its earlier vouchers for this reference
            ' and voucher type are deleted first. Without this, saving again would add a second
            ' set of entries.
            If mytrans.BlnEditMode = True Then
                rsGST.Execute(" Delete from tblvoucher where refID=" & Val(txtVchNo.Tag) & " and vchtypeID =" & mytrans.MVchTypeID)
            End If
            For i = 0 To Me.dgvAccounts.RowCount - 1
                ' Rows with a zero amount post nothing, so unused discounts, cess or round-off
                ' never reach the voucher table.
                If Val(Me.dgvAccounts("Amount", i).Value) = 0 Then Continue For
                ' On the purchase side, a positive amount is a debit and a negative amount is a
                ' credit of its absolute value. On the sales side it is the other way round: a
                ' negative amount is a debit and a positive amount is a credit. Each side reads
                ' the DrLID and CrLID columns into LID and DrLid in opposite order.
                Select Case mytrans.MParentVchTypeID
                    Case AccountsVchType.Purchase, AccountsVchType.SalesReturn
                        DrLid = Val(dgvAccounts("CrLID", i).Value)
                        LID = Val(dgvAccounts("DrLID", i).Value)
                        If Val(Val(dgvAccounts("Amount", i).Value)) > 0 Then
                            debit = Val(dgvAccounts("Amount", i).Value)
                            credit = 0
                        Else
                            credit = Math.Abs(Val(dgvAccounts("Amount", i).Value))
                            debit = 0
                        End If

                    Case AccountsVchType.Sales, AccountsVchType.purchaseReturn
                        DrLid = Val(dgvAccounts("DrLID", i).Value)
                        LID = Val(dgvAccounts("CrLID", i).Value)
                        If Val(Val(dgvAccounts("Amount", i).Value)) < 0 Then
                            debit = Math.Abs(Val(dgvAccounts("Amount", i).Value))
                            credit = 0
                        Else
                            credit = Math.Abs(Val(dgvAccounts("Amount", i).Value))
                            debit = 0
                        End If

                End Select

                If credit <> 0 Or debit <> 0 Then
                    Dim str As String = ""
                    ' Only these four rows carry a description into the voucher. Taxable, tax and
                    ' cess rows are posted with an empty string.
                    If dgvAccounts("DESC", i).Value = "CashDiscount" Then str = "CASHDISCOUNT"
                    If dgvAccounts("DESC", i).Value = "OtherExpense" Then str = "OtherExpense".ToUpper
                    If dgvAccounts("DESC", i).Value = "RoundOff" Then str = "RoundOff".ToUpper
                    If dgvAccounts("DESC", i).Value = "AgentCommission" Then str = "AgentCommission".ToUpper
                    ' Posts one voucher per grid row. The voucher date is formatted as
                    ' dd/MMM/yyyy, and the reference is the numeric id in txtVchNo.Tag together
                    ' with the prefixed display number.
                    mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, Val(LID.ToString), Val(DrLid.ToString), Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, str, Val(credit), debit, cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                End If
            Next

            '-----------------------------'mop
            If cmbMOP.Text.ToUpper <> "CASH" Then
                ' For non-cash payment modes, the payment split saved for this voucher type and
                ' invoice is read back. CreditAmount is made positive by the query.
                rsGST.Open("SELECT [ID] ,    CashAmount  ,abs(CreditAmount) as CreditAmount ,[CreditLID] ,[CardAmount] ,[CardLID] ,[WalletsAmount] ,[WalletsLID] ,[CouponsAmount]      ,[CouponsLID]" &
                    "      ,[ChequeAmount]      ,[ChequeLID]      ,[BankTransferAmount]      ,[BankTransferLID],Cash " &
                    " FROM [dbo].[tblCashDeskdetails] where vchtypeID=" & mytrans.MVchTypeID & " and invid=" & Val(txtVchNo.Tag))
                If Not rsGST.eof Then
                    ' On the sales side this sets DrLid from the payment mode. On the purchase
                    ' side it sets LID, and DrLid keeps the last value given to it in the posting
                    ' loop.
                    Select Case mytrans.MParentVchTypeID
                        Case AccountsVchType.Sales, AccountsVchType.purchaseReturn
                            If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 101
                            If cmbMOP.Text.ToUpper = "CASH" Then
                                DrLid = 3
                            ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                                DrLid = Val(txtpartyName.Tag)
                            ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                                DrLid = 100
                            End If
                        Case AccountsVchType.Purchase, AccountsVchType.SalesReturn
                            If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 100
                            If cmbMOP.Text.ToUpper = "CASH" Then
                                LID = 3
                            ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                                LID = Val(txtpartyName.Tag)
                            ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                                LID = 100
                            End If
                    End Select

                    ' The party is charged the credit part only when the other tenders together
                    ' fall short of lblBalance. For example, a balance of 1000 with card 600 and
                    ' credit 400 gives 600 < 1000, so 400 is posted to the party and 600 to
                    ' CardLID.
                    If Val(rsGST.Item("CreditAmount")) > 0 And Val(rsGST.Item("CardAmount")) + Val(rsGST.Item("WalletsAmount")) + Val(rsGST.Item("CouponsAmount")) + Val(rsGST.Item("ChequeAmount")) + Val(rsGST.Item("BankTransferAmount")) + Val(rsGST.Item("CashAmount")) < Val(lblBalance.Text) Then
                        LID = Val(txtpartyName.Tag)
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("CreditAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                    ' Each non-zero tender is posted against its own ledger from the cash-desk
                    ' row. All of them are labelled CARDPAYMENT and pass the amount in the
                    ' argument where the posting loop passes debit.
                    If Val(rsGST.Item("CardAmount")) > 0 Then
                        LID = Val(rsGST.Item("CardLID"))
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("CardAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                    If Val(rsGST.Item("WalletsAmount")) > 0 Then
                        LID = rsGST.Item("WalletsLID")
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("WalletsAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                    If Val(rsGST.Item("CouponsAmount")) > 0 Then
                        LID = rsGST.Item("CouponsLID")
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("CouponsAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                    If Val(rsGST.Item("ChequeAmount")) > 0 Then
                        LID = rsGST.Item("ChequeLID")
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("ChequeAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                    If Val(rsGST.Item("BankTransferAmount")) > 0 Then
                        LID = rsGST.Item("BankTransferLID")
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("BankTransferAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                    ' Cash received within a split payment goes to ledger 3, the same ledger used
                    ' for the CASH payment mode.
                    If Val(rsGST.Item("CashAmount")) > 0 Then
                        LID = 3
                        mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(rsGST.Item("CashAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                    End If
                End If
            End If
            Dim extra As Double = 0
            ' Every extra-charge row is posted, including rows whose total is zero. The supplier
            ' ledger and the expense ledger are taken from the Tag of their cells, and the amount
            ' from the Total column.
            For i = 0 To dgvExtraCharges.Rows.Count - 1
                extra = Val(dgvExtraCharges(dgvExtraCharges.Columns("Total").Index, i).Value)
                DrLid = Val(dgvExtraCharges(dgvExtraCharges.Columns("SupplierName").Index, i).Tag)
                LID = Val(dgvExtraCharges(dgvExtraCharges.Columns("ExpenseLedger").Index, i).Tag)
                mdlMain.VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), dtVchDate, LID, DrLid, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "EXTRA COST", 0, Val(extra), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
            Next

            ' This point is reached only after all of the grid, payment and extra-charge vouchers
            ' have been inserted.
            Return True
        Catch ex As Exception
            ' Any exception, whether from a query, a lookup or a conversion, ends up here.
            ' Vouchers inserted before the failure are not removed in this function.
            Return False
        End Try
    End Function
End Class
