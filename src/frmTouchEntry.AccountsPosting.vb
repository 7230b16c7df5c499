' Posts the accounting vouchers for a purchase, sales or return invoice entered on the touch-entry
' form. A grouped query totals the invoice items for each combination of tax rates. From those
' totals, plus the round-off, other expense, cash discount and agent commission, rows are staged
' in dgvAccounts, each carrying an amount and two ledger IDs. A second pass turns each non-zero
' staged row into a debit or credit voucher through VoucherInsert, first deleting the invoice's
' old vouchers when editing. When the mode of payment is not CASH, the saved cash-desk split then
' adds vouchers for the payment modes it records.
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports System.Data.SqlClient
Imports BarcodeLib
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms
Imports System.Math
Imports ZensaNo.My.Resources

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns True when every staged row has posted without a failed VoucherInsert. Returns False,
    ''' after showing a message, when one fails or an exception is raised. For a parent voucher type
    ''' outside the four checked below nothing is posted, and the Async function completes with the
    ''' Boolean default, False.
    ''' </summary>
    Private Async Function AccountsPostingAsync() As Task(Of Boolean)
        Await AddLog("AccountsPosting", False)
        If mytrans.MParentVchTypeID = enumVchType.Purchase Or mytrans.MParentVchTypeID = enumVchType.SalesReturn _
            Or mytrans.MParentVchTypeID = enumVchType.Sales Or mytrans.MParentVchTypeID = enumVchType.PurchaseReturn Then

            Try
                Dim sql As New sqlControl
                Await AddLog("Fetch details from sales table", False)
                ' Returns one row per distinct set of tax, cess and flood-cess rates on the
                ' invoice, with the amounts summed across the items sharing those rates; items at
                ' 5% and 18% give two rows. RoundOff, OtherExpense, Discount, ItemDiscountTotal
                ' and CashDiscount are grouping columns, so they are not summed. The table names
                ' come from StrDetailTableName and StrMastertableName, so the same text serves
                ' whichever table pair the form uses.
                sql.Open("SELECT        TOP (100) PERCENT tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount, SUM(tblSalesItem.INetAmount) AS INetAmount," &
" tblSalesItem.CGSTTaxPer, SUM(tblSalesItem.CGSTTaxAmt) AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer, SUM(tblSalesItem.SGSTTaxAmt) AS SGSTTaxAmt," &
" tblSalesItem.IGSTTaxPer, SUM(tblSalesItem.IGSTTaxAmt) AS IGSTTaxAmt, tblSalesItem.IcessPercent, SUM(tblSalesItem.IcessAmt) AS IcessAmt," &
"tblSalesItem.IFloodcessPer, SUM(tblSalesItem.IfloodcessAmt) AS IfloodcessAmt, tblSalesItem.IQtyCompCessPer, SUM(tblSalesItem.IQtyCompCessAmt) AS IQtyCompCessAmt, RoundOff, OtherExpense, TBLSALES.Discount, ItemDiscountTotal, CashDiscount " &
" FROM  " & StrDetailTableName & " as  tblSalesItem INNER JOIN  " & StrMastertableName & " as tblSales ON tblSalesItem.InvID = TBLSALES.InvId  WHERE(tblSalesItem.InvID = " & Val(txtVchNo.Tag) & ")" &
" GROUP BY tblSalesItem.TaxPer, tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer, tblSalesItem.IcessPercent, tblSalesItem.IQtyCompCessPer, IFloodcessPer,tblSalesItem.CGSTTaxPer, RoundOff,OtherExpense, TBLSALES.Discount, ItemDiscountTotal, CashDiscount" &
" ORDER BY IGSTTaxAmt ")
                Await AddLog("Completed Fetch details from sales table", False)
                ' dgvAccounts is the staging list for this posting; clearing it keeps rows staged
                ' by an earlier posting on the same form from being posted again.
                dgvAccounts.Rows.Clear()
                Dim DrLid As Long
                ' DrLid becomes the party-side ledger used as the counterpart of the staged rows.
                ' CASH maps to ledger 3 and COUNTER to 100, while CREDIT and MIXED use the party
                ' ledger from txtpartyName.Tag. A missing party is written back into the Tag as
                ' 101 for parent types 1 and 4, or 100 for 2 and 3, so later reads of the Tag see
                ' that value. Any other mode text leaves DrLid at 0.
                Select Case mytrans.MParentVchTypeID
                    Case 1, 4
                        If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 101

                        If cmbMOP.Text.ToUpper = "CASH" Then
                            DrLid = 3
                        ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                            DrLid = Val(txtpartyName.Tag)
                            If DrLid = 0 Then DrLid = 101
                        ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                            DrLid = 100
                        End If
                    Case 2, 3
                        If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 100

                        If cmbMOP.Text.ToUpper = "CASH" Then
                            DrLid = 3
                        ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                            DrLid = Val(txtpartyName.Tag)
                        ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                            DrLid = 100
                        End If
                End Select

                ' Read before the tax loop, so the value comes from the row the cursor is on when
                ' the query opens. The round-off row keeps its sign in the amount and swaps the
                ' two ledger cells: a negative value stays negative with DrLid first and ledger 20
                ' second, and a positive value goes in as its absolute value with 20 first. The
                ' sign is read again when posting; for sales, -0.30 becomes a 0.30 credit and
                ' +0.30 a 0.30 debit.
                If Val(sql("RoundOff")) < 0 Then
                    Dim row() As String = {"RoundOff", 0, Val(sql("RoundOff")), DrLid, "DrLID", 20, "RoundOff"}
                    dgvAccounts.Rows.Add(row)
                Else
                    Dim row() As String = {"RoundOff", 0, Abs(Val(sql("RoundOff"))), 20, "RoundOff", DrLid, "DrLID"}
                    dgvAccounts.Rows.Add(row)
                End If
                ' Other-expense and cash-discount rows are staged even when zero, because zero
                ' rows are dropped at posting. Purchase and sales return put other expense against
                ' the ledger held in cNetAmount and the cash discount against CCategoryID. Sales
                ' put them against cCGST and ledger 39.
                Select Case mytrans.MParentVchTypeID
                    Case enumVchType.Purchase, enumVchType.SalesReturn, 90
                        Dim row() As String = {"OtherExpense", 0, sql("OtherExpense"), cNetAmount, "OtherExpense", DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)
                        row = {"CashDiscount", 0, sql("CashDiscount"), DrLid, "dRLID", CCategoryID, "cashDiscount Paid"}
                        dgvAccounts.Rows.Add(row)
                    Case enumVchType.Sales, 4
                        Dim row() As String = {"OtherExpense", 0, sql("OtherExpense"), cCGST, "Otherincome", DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)
                        row = {"CashDiscount", 0, sql("CashDiscount"), DrLid, "dRLID", 39, "cashDiscount Received"}
                        dgvAccounts.Rows.Add(row)
                        If mytrans.MParentVchTypeID = enumVchType.Sales Or mytrans.MParentVchTypeID = enumVchType.SalesReturn Then
                            ' Commission is staged only when the transaction is flagged to
                            ' calculate it and the grid value at index 2 is non-zero; the agent
                            ' ledger comes from the selected cmbagent item. Sales put the agent
                            ' ledger first and ledger 44 second, and the other branch reverses
                            ' them, like the round-off swap.
                            If mytrans.blnCalcAgentCommission = True And Val(dgv.GetValue(2)) <> 0 Then
                                If mytrans.MParentVchTypeID = enumVchType.Sales Then
                                    row = {"AgentCommission", 0, Val(dgv.GetValue(2)), Val(cmbagent.ItemDataString(cmbagent.SelectedIndex)), "DRLID", 44, "AgentCommission"}
                                Else
                                    row = {"AgentCommission", 0, Val(dgv.GetValue(2)), 44, "AgentCommission", Val(cmbagent.ItemDataString(cmbagent.SelectedIndex)), "DRLID"}
                                End If
                                dgvAccounts.Rows.Add(row)
                            End If
                        End If
                End Select

                Await AddLog("Fetch details from ledger table", False)
                Dim dspLedger As New sqlControl
                Dim vatLid As Long = 0
                Dim VatLName As String = ""
                ' Loads the non-DEFAULT tax ledgers configured for this voucher type, highest LID
                ' first. The computed TaxParameter column appends the IGST rate to the stored
                ' parameter, and every lookup below matches a prefix such as TAXABLE or TAXIGST
                ' followed by a rate against it.
                Select Case mytrans.MParentVchTypeID
                    Case enumVchType.Sales
                        dspLedger.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   " &
                                       "FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALES'   ORDER BY LID DESC")
                    Case enumVchType.Purchase
                        dspLedger.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   " &
                                      "FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASE'   ORDER BY LID DESC")
                    Case enumVchType.SalesReturn
                        dspLedger.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   " &
                                      "FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALESRETURN'   ORDER BY LID DESC")
                    Case enumVchType.PurchaseReturn
                        dspLedger.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   " &
                                     "FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASERETURN'   ORDER BY LID DESC")
                End Select
                Await AddLog("Filling ledger details", False)

                ' One pass per tax-rate group, each adding a fixed set of rows. Ledger ID and name
                ' for a row come from a lookup, and when a lookup finds nothing, vatLid and
                ' VatLName keep whatever the previous lookup set.
                Do While Not sql.eof
                    ' A zero-rate group posts its net amount to an exempt ledger chosen by voucher
                    ' type, followed by the cess and compensation-cess rows. A taxable group
                    ' instead posts its taxable value, its tax and all three cess rows.
                    If sql("TaxPer") = 0 Then
                        Select Case mytrans.MParentVchTypeID
                            Case enumVchType.Sales
                                vatLid = 40
                                VatLName = "EXCEMPTED SALES"
                            Case enumVchType.Purchase
                                vatLid = 42
                                VatLName = "EXCEMPTED Purchase"
                            Case enumVchType.SalesReturn
                                vatLid = 41
                                VatLName = "EXCEMPTED SALES return"
                            Case enumVchType.PurchaseReturn
                                vatLid = 43
                                VatLName = "EXCEMPTED Purchase return"
                        End Select


                        Dim row() As String = {"NonTaxable", 0, sql("INetAmount"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)

                        dspLedger.Find("TaxParameter", "TAXCESS" & sql("ICessPercent"), True, False, -1)
                        If Not dspLedger.eof Then
                            VatLName = dspLedger("LaliasName")
                            vatLid = dspLedger("lid")
                        End If
                        row = {"TAXCESS", sql("ICessPercent"), sql("IcessAmt"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)

                        dspLedger.Find("TaxParameter", "TAXCOMPCESS" & sql("IQTYCompCessPer"), True, False, -1)
                        If Not dspLedger.eof Then
                            VatLName = dspLedger("LaliasName")
                            vatLid = dspLedger("lid")
                        End If
                        row = {"TAXCOMPCESS", sql("IQTYCompCessPer"), sql("IQtyCompCessAmt"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)


                    Else
                        dspLedger.MoveFirst()
                        dspLedger.Find("TaxParameter", "TAXABLE" & sql("TaxPer"), True, False, -1)
                        If Not dspLedger.eof Then
                            VatLName = dspLedger("LaliasName")
                            vatLid = dspLedger("lid")
                        End If
                        Dim row() As String = {"Taxable", sql("TaxPer"), sql("ITaxableAmount"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)

                        dspLedger.MoveFirst()
                        Dim taxper As String = ""
                        ' Item data 1 on the tax-mode combo stages a single VAT row for the
                        ' group's whole tax amount. Any other mode stages GST, either as one IGST
                        ' row or split evenly between SGST and CGST.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                            taxper = Val(sql("Taxper"))
                            dspLedger.Find("TaxParameter", "TAX" & taxper, True, False, -1)
                            If Not dspLedger.eof Then
                                VatLName = dspLedger("LaliasName")
                                vatLid = dspLedger("lid")
                            End If
                            row = {"VATTax", taxper, sql("TaxAmount"), vatLid, VatLName, DrLid, "DRLID"}
                            dgvAccounts.Rows.Add(row)
                        Else
                            ' Interstate groups are keyed by the IGST rate and others by the SGST
                            ' rate. An intrastate 18% group with SGST at 9% therefore looks up
                            ' TAXSGST9 and TAXCGST9.
                            If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                                taxper = Val(sql("IGSTTaxPer"))
                            Else
                                taxper = Val(sql("SGSTTaxPer"))
                            End If
                            If dgv.GetValue(cCGST).ToString = "INTERSTATE" Then
                                dspLedger.MoveFirst()
                                dspLedger.Find("TaxParameter", "TAXIGST" & taxper, True, False, -1)
                                If Not dspLedger.eof Then
                                    VatLName = dspLedger("LaliasName")
                                    vatLid = dspLedger("lid")
                                End If
                                row = {"IGSTTax", taxper, sql("TaxAmount"), vatLid, VatLName, DrLid, "DRLID"}
                                dgvAccounts.Rows.Add(row)
                            Else
                                dspLedger.MoveFirst()
                                dspLedger.Find("TaxParameter", "TAXSGST" & taxper, True, False, -1)
                                If Not dspLedger.eof Then
                                    VatLName = dspLedger("LaliasName")
                                    vatLid = dspLedger("lid")
                                End If
                                ' The group's tax amount is halved for each of the two rows, so a
                                ' TaxAmount of 36 stages 18 as SGST and 18 as CGST.
                                row = {"SGSTTax", taxper, sql("TaxAmount") * 0.5, vatLid, VatLName, DrLid, "DRLID"}
                                dgvAccounts.Rows.Add(row)


                                dspLedger.MoveFirst()
                                dspLedger.Find("TaxParameter", "TAXCGST" & taxper, True, False, -1)
                                If Not dspLedger.eof Then
                                    VatLName = dspLedger("LaliasName")
                                    vatLid = dspLedger("lid")
                                End If
                                row = {"CGSTTax", taxper, sql("TaxAmount") * 0.5, vatLid, VatLName, DrLid, "DRLID"}
                                dgvAccounts.Rows.Add(row)
                            End If
                        End If

                        dspLedger.MoveFirst()
                        dspLedger.Find("TaxParameter", "TAXCESS" & sql("ICessPercent"), True, False, -1)
                        If Not dspLedger.eof Then
                            VatLName = dspLedger("LaliasName")
                            vatLid = dspLedger("lid")
                        End If
                        row = {"TAXCESS", sql("ICessPercent"), sql("IcessAmt"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)

                        dspLedger.MoveFirst()
                        dspLedger.Find("TaxParameter", "TAXCOMPCESS" & sql("IQTYCompCessPer"), True, False, -1)
                        If Not dspLedger.eof Then
                            VatLName = dspLedger("LaliasName")
                            vatLid = dspLedger("lid")
                        End If
                        row = {"TAXCOMPCESS", sql("IQTYCompCessPer"), sql("IQtyCompCessAmt"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)

                        ' vatLid is cleared here, so an unmatched flood-cess rate stages ledger 0
                        ' instead of reusing the compensation-cess ledger. VatLName still carries
                        ' the last name found.
                        vatLid = 0
                        dspLedger.MoveFirst()
                        dspLedger.Find("TaxParameter", "TAXFLOODCESS" & sql("iFloodCessPer"), True, False, -1)
                        If Not dspLedger.eof Then
                            VatLName = dspLedger("LaliasName")
                            vatLid = dspLedger("lid")
                        End If
                        row = {"TAXFLOODCESS", sql("iFloodCessPer"), sql("iFloodCessAmt"), vatLid, VatLName, DrLid, "DRLID"}
                        dgvAccounts.Rows.Add(row)
                    End If


                    sql.MoveNext()
                Loop

                Await AddLog("Completed Filling ledger details", False)
                '######## insert to voucher table

                Dim svDrLocationID As Integer = 0
                Dim svDrAmount As Double = 0
                Dim svCRAmount As Double = 0
                ' Only the time of day is kept, and every voucher of this posting shares this one
                ' time value.
                Dim vchTime As Date = Date.Now.ToLongTimeString.ToString
                ' In edit mode the invoice's previous vouchers, matched by invoice ID and voucher
                ' type, are removed first. Re-posting then replaces them instead of adding a
                ' second set.
                If mytrans.BlnEditMode = True Then
                    Await AddLog("Delete from voucher", False)
                    sql.Execute(" delete from tblVoucher where refID=" & Val(txtVchNo.Tag) & " and vchtypeID =" & mytrans.MVchTypeID)
                End If
                ' Posting pass: each staged row becomes at most one voucher. Skipping zero amounts
                ' is what lets the staging above add cess, discount and expense rows
                ' unconditionally.
                For rowIndex = 0 To dgvAccounts.RowCount - 1
                    Await AddLog("Inserting to voucher sales details", False)
                    If Val(dgvAccounts.Item("Amount", rowIndex).Value) = 0 Then
                        Continue For
                    End If
                    ' The two groups read the ledger cells the opposite way round and use opposite
                    ' sign rules. For purchase and sales return a positive amount is a credit; for
                    ' sales and type 4 it is a debit. The negative case posts the absolute value
                    ' on the other side, so a row of 250 posts a 250 credit on a purchase and a
                    ' 250 debit on a sale. DrLid is overwritten here and no longer holds the party
                    ' ledger chosen at the top.
                    Select Case mytrans.MParentVchTypeID
                        Case enumVchType.Purchase, enumVchType.SalesReturn
                            svDrLocationID = Val(dgvAccounts.Item("CrLID", rowIndex).Value)
                            DrLid = Val(dgvAccounts.Item("DrLID", rowIndex).Value)
                            If Val(Val(dgvAccounts.Item("Amount", rowIndex).Value)) > 0 Then
                                svCRAmount = Val(dgvAccounts.Item("Amount", rowIndex).Value)
                                svDrAmount = 0
                            Else
                                svDrAmount = Abs(Val(dgvAccounts.Item("Amount", rowIndex).Value))
                                svCRAmount = 0
                            End If
                        Case enumVchType.Sales, 4
                            svDrLocationID = Val(dgvAccounts.Item("DrLID", rowIndex).Value)
                            DrLid = Val(dgvAccounts.Item("CrLID", rowIndex).Value)
                            If Val(Val(dgvAccounts.Item("Amount", rowIndex).Value)) < 0 Then
                                svCRAmount = Abs(Val(dgvAccounts.Item("Amount", rowIndex).Value))
                                svDrAmount = 0
                            Else
                                svDrAmount = Abs(Val(dgvAccounts.Item("Amount", rowIndex).Value))
                                svCRAmount = 0
                            End If

                    End Select

                    If (svDrAmount = 0 And svCRAmount = 0) Then
                        Continue For
                    End If
                    ' Only the cash-discount, other-expense, round-off and agent-commission rows
                    ' get an upper-case reference tag; tax and exempt rows are posted with an
                    ' empty reference.
                    Dim descReference As String = ""
                    If dgvAccounts.Item("DESC", rowIndex).Value = "CashDiscount" Then
                        descReference = "CASHDISCOUNT"
                    End If
                    If dgvAccounts.Item("DESC", rowIndex).Value = "OtherExpense" Then
                        descReference = "OtherExpense".ToUpper
                    End If
                    If dgvAccounts.Item("DESC", rowIndex).Value = "RoundOff" Then
                        descReference = "RoundOff".ToUpper
                    End If
                    If dgvAccounts.Item("DESC", rowIndex).Value = "AgentCommission" Then
                        descReference = "AgentCommission".ToUpper
                    End If
                    ' Passes the cost centre, voucher type, the date as dd/MMM/yyyy, the shared
                    ' time, the two ledgers and the amounts. It also passes the invoice ID (the
                    ' value the edit-mode delete matches), the prefixed voucher number and the
                    ' agent and staff selections. A False result stops the posting at once, and
                    ' vouchers already inserted for earlier rows are not removed here.
                    If VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, Val(DrLid.ToString), Val(svDrLocationID.ToString), Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, descReference, Val(svDrAmount), Val(svCRAmount), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text) = False Then
                        Await AddLog("Failed to insert to voucher", False)
                        MsgBox("failed to update accounts " & sql.RecordCount)
                        Return False
                    End If


                Next
                Await AddLog("Completed insert to voucher sales details", False)
                ' For any mode other than CASH, the split saved on the cash desk for this voucher
                ' type and invoice adds payment vouchers. Each mode with a positive amount passes
                ' that amount as the credit amount to VoucherInsert, with the mode's own ledger
                ' and svDrLocationID as the two ledgers. If the invoice has no cash-desk row,
                ' nothing further is posted.
                If cmbMOP.Text.ToUpper <> "CASH" Then
                    Await AddLog("insert to voucher non cash entry", False)
                    'insert cash and credits , cards and other modes
                    sql.Open("SELECT [ID] ,    CashAmount  ,abs(CreditAmount) as CreditAmount ,[CreditLID] ,[CardAmount] ,[CardLID] ,[WalletsAmount] ,[WalletsLID] ,[CouponsAmount] " &
                     "     ,[CouponsLID]      ,[ChequeAmount]      ,[ChequeLID]      ,[BankTransferAmount]      ,[BankTransferLID],Cash " &
                     " FROM [dbo].[tblCashDeskdetails] where vchtypeID=" & mytrans.MVchTypeID & " and invid=" & Val(txtVchNo.Tag))
                    If Not sql.eof Then
                        Select Case mytrans.MParentVchTypeID
                            ' For parent types 1 and 4 the other ledger of these payment vouchers
                            ' follows the same mode rules as at the top, but is held in
                            ' svDrLocationID.
                            Case 1, 4
                                If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 101

                                If cmbMOP.Text.ToUpper = "CASH" Then
                                    svDrLocationID = 3
                                ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                                    svDrLocationID = Val(txtpartyName.Tag)
                                ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                                    svDrLocationID = 100
                                End If
                            Case 2, 3
                                If Val(txtpartyName.Tag) = 0 Then txtpartyName.Tag = 100

                                If cmbMOP.Text.ToUpper = "CASH" Then
                                    DrLid = 3
                                ElseIf cmbMOP.Text.ToUpper = "CREDIT" Or cmbMOP.Text.ToUpper = "MIXED" Then
                                    DrLid = Val(txtpartyName.Tag)
                                ElseIf cmbMOP.Text.ToUpper = "COUNTER" Then
                                    DrLid = 100
                                End If
                        End Select
                        ' The credit portion is posted against the party only when it is positive
                        ' and the other modes together fall short of the balance shown in
                        ' lblBalanceAfterReturn. With a balance of 1000, card 400 and cash 100,
                        ' the 500 total is below 1000, so a CreditAmount of 500 is posted. The
                        ' query returns CreditAmount as an absolute value.
                        If Val(sql.Item("CreditAmount")) > 0 And (Val(sql("CardAmount")) + Val(sql("WalletsAmount")) + Val(sql("CouponsAmount")) + Val(sql("ChequeAmount")) + Val(sql("BankTransferAmount")) + Val(sql("CashAmount"))) < Val(lblBalanceAfterReturn.Text) Then
                            DrLid = Val(txtpartyName.Tag)
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CREDITPAYMENT", 0, Val(sql.Item("CreditAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If
                        If Val(sql.Item("CardAmount")) > 0 Then
                            DrLid = Val(sql.Item("CardLID"))
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(sql.Item("CardAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If


                        If Val(sql.Item("WalletsAmount")) > 0 Then
                            ' Wallet, coupon, cheque and bank-transfer amounts post the same way
                            ' as card, each to its own ledger from the cash-desk row and tagged
                            ' CARDPAYMENT.
                            DrLid = sql.Item("WalletsLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(sql.Item("WalletsAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If


                        If Val(sql.Item("CouponsAmount")) > 0 Then
                            DrLid = sql.Item("CouponsLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(sql.Item("CouponsAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If


                        If Val(sql.Item("ChequeAmount")) > 0 Then
                            DrLid = sql.Item("ChequeLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(sql.Item("ChequeAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If


                        If Val(sql.Item("BankTransferAmount")) > 0 Then
                            DrLid = sql.Item("BankTransferLID")
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(sql.Item("BankTransferAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, txtNarration.Text)
                        End If


                        ' Cash taken within a non-cash mode goes to ledger 3, the same ledger the
                        ' CASH mode uses, with an empty narration.
                        If Val(sql.Item("CashAmount")) > 0 Then
                            DrLid = 3
                            VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(dtpVchDate.Value, "dd/MMM/yyyy"), vchTime, DrLid, svDrLocationID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & txtVchNo.Text, "CARDPAYMENT", 0, Val(sql.Item("CashAmount")), cmbagent.ItemData(cmbagent.SelectedIndex), cmbStaff.ItemData(cmbStaff.SelectedIndex), 0, 0, False, "")
                        End If

                    End If
                    Await AddLog("completed insert to voucher non cash entry", False)
                End If

                Return True
            Catch ex As Exception
                ' Any exception raised during staging or posting is shown and turned into a False
                ' result; nothing inserted before it is undone here.
                MsgBox(ex.Message & " Accounts posting", MsgBoxStyle.Critical)
                Return False
            End Try
        End If
    End Function


End Class
