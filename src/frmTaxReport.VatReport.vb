' Fills the dgvDetails grid with a four-column VAT return for the range picked in dtpfrom and
' dtpto. It reads company details, sales per state, purchases and voucher tax through sqlControl
' queries. VATREPORTGST builds the grid from top to bottom. It always writes into the grid's last
' row and then adds a new one, so where each block lands depends on the Rows.Add calls before it.
' Totals read in the middle of the method are kept in local Double variables and combined at the
' end into the Net VAT Due rows, so the queries must run in the order shown. Any exception stops
' the filling and is shown in a message box, and the rows written so far stay in the grid.
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the report on each call. Rows are cleared, but columns are only created when the
    ''' grid has none, so the code assumes the four-column layout is already in place. Every query
    ''' filters invdate with the same two picker values, read once below.
    ''' </summary>
    Sub VATREPORTGST()
        Try
            Dim MDtmfrom As Date = dtpfrom.Value
            Dim MDtmto As Date = dtpto.Value
            ' Running figures for the input totals and the Net VAT Due block. Each is set from a
            ' query below and stays 0 when its loop or RecordCount check finds no row.
            Dim MDblGLoistandaradrated1 As Double = 0
            Dim MDblTotOutputVatPayable1 As Double = 0
            Dim MDblGLecxstandaradrated1 As Double = 0
            Dim MDblTotInputVATRecoverable1 As Double = 0
            Dim MDblTouristrefundstandaradrated1 As Double = 0
            Dim MDblGLamountStandardrated1 As Double = 0
            Dim MDblGLlateregistration1 As Double = 0
            Dim MDblGLbaddebtrecovery1 As Double = 0
            Dim MDblGLlateregistration2 As Double = 0
            Dim MDblGLbaddebtrecovery2 As Double = 0
            MStrDisplayType = "Taxable Person Details"
            With Me.dgvDetails
                .Rows.Clear()
                Dim RS As New sqlControl
                RS.Open("Select * from tblCompanyMaster ")
                ' Column headers are hidden because each section writes its own heading row, with
                ' currency labels, into the cells.
                If .Columns.Count = 0 Then
                    .Columns.Add("Fields1", "Field1")
                    .Columns.Add("Fields2", "Field2")
                    .Columns.Add("Fields3", "Field3")
                    .Columns.Add("Fields4", "Field4")
                    .ColumnHeadersVisible = False
                End If
                ' Seeds the first row. From here on, a value goes into row Rows.Count - 1 and
                ' Rows.Add then moves on to a fresh row. Dropping one Rows.Add would make the next
                ' block overwrite the previous one's cells.
                .Rows.Add()
                ' Writes a full taxable-person block for every company row. Several rows repeat
                ' the block, and with none only the empty seeded row comes before the state
                ' section.
                While Not RS.eof
                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Details"
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "TRN"
                    ' The TRN value is taken from the KGST column.
                    .Item(1, .Rows.Count - 1).Value = RS("KGST")
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Name (English)"
                    .Item(1, .Rows.Count - 1).Value = RS("CompanyName")
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Name (Arabic)"
                    .Item(1, .Rows.Count - 1).Value = RS("CompanyName")
                    .Rows.Add()

                    ' The address spans five rows. The continuation rows leave column 0 empty so
                    ' that only the first one carries the label.
                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Address"
                    .Item(1, .Rows.Count - 1).Value = RS("Address")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = RS("City")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = RS("stateorProvince")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = RS("postalCode")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = RS("Country")

                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "VAT Return Period"
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "VAT Return Period"
                    ' Both ends of the period are shown as dd-MMM-yyyy, the same format used for
                    ' the tax year end.
                    .Item(1, .Rows.Count - 1).Value = Format(MDtmfrom, "dd-MMM-yyyy") & " - " & Format(MDtmto, "dd-MMM-yyyy")
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "VAT Return Due Date"
                    .Item(1, .Rows.Count - 1).Value = ""
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "Tax Year End"
                    ' CDate throws if FyEndDate is null or not a date. The Catch below then ends
                    ' the whole report, leaving the grid partly filled.
                    .Item(1, .Rows.Count - 1).Value = Format(CDate(RS("FyEndDate")), "dd-MMM-yyyy")
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "VAT Retrun Period Reference Number"
                    .Rows.Add()

                    RS.MoveNext()
                End While
                Dim RScurrency As New sqlControl
                RScurrency = Nothing
                RScurrency = New sqlControl
                ' Lists the states whose CountryID is 4 or 16. Each gets at least one "Standard
                ' rated Supplies" row below, filled with zeros when it has no sales.
                RScurrency.Open("select Isnull(stateid,0) as StateId ,State  from  tblstates   where CountryID in (4,16) ")
                .Rows.Add()

                ' Heading row for the output section. It is written into the row added just above,
                ' and the first state line goes into the row the loop adds next.
                .Item(0, .Rows.Count - 1).Value = "VAT on Sales and All Other Outputs"
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                While Not RScurrency.eof
                    RS = Nothing
                    RS = New sqlControl
                    ' Sums the taxable amount and tax of ParentID 1 sales that are not cancelled
                    ' and not on hold, for one state. The lower bound is sent without a time,
                    ' which means midnight of the from day. The upper bound keeps the picker's
                    ' time of day, so a to value of 09:00 leaves out that day's later invoices.
                    ' InvariantCulture keeps the literal's digits independent of the machine's
                    ' culture.
                    RS.Open("select Isnull(stateid,0) as StateId , State,  round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from sales  where  stateid = " & Val(RScurrency("stateID")) & " and cancelled = 0 and isnull(blnhold,0)=0  and ParentID=1  and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' group by stateid , State")
                    .Rows.Add()
                    ' No sales for this state: the name comes from tblstates instead, and all
                    ' three amounts are shown as zero.
                    If RS.RecordCount = 0 Then
                        .Item(0, .Rows.Count - 1).Value = "Standard rated Supplies in " & RScurrency("state")
                        .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)
                        .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)
                        .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)
                        .Rows.Add()
                    Else

                        ' The query groups by stateid and State. If sales rows for one stateid
                        ' carry different State text, each text gets its own line.
                        While Not RS.eof
                            .Item(0, .Rows.Count - 1).Value = "Standard rated Supplies in " & RS("state")
                            .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                            .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                            .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                            ' Both branches end with Rows.Add, so the next state, or the tourist
                            ' heading after the loop, starts on an empty row.
                            .Rows.Add()
                            RS.MoveNext()
                        End While
                    End If

                    RScurrency.MoveNext()
                End While

                ' The tourist refund, reverse charge and import sections are fixed placeholders.
                ' They are written as the literal "0.00", not through FormatAmt, so they ignore
                ' DCSApp.Gdecimal.
                .Item(0, .Rows.Count - 1).Value = "Tax Refunds provided to Tourist under the Tax Refunds for Tourist Scheme "
                .Item(1, .Rows.Count - 1).Value = "Amount(" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "0.00"
                .Item(2, .Rows.Count - 1).Value = "0.00"
                .Rows.Add()

                .Item(0, .Rows.Count - 1).Value = "Supplies subject to the reverse charge provisions"
                .Item(1, .Rows.Count - 1).Value = "Amount(" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "0.00"
                .Item(2, .Rows.Count - 1).Value = "0.00"
                .Rows.Add()

                ' Only the amount column is set for zero rated supplies. The exempt query result
                ' goes on the next row.
                .Item(0, .Rows.Count - 1).Value = "Zero rated supplies "
                .Item(1, .Rows.Count - 1).Value = "0.00"

                .Rows.Add()
                RS = Nothing
                RS = New sqlControl
                ' Sums the item-level taxable amount of non-cancelled invoices for items with a
                ' tax percentage of 0. Taxamt is returned but not displayed. An aggregate with no
                ' GROUP BY returns one row even when nothing matches, and isnull turns that case
                ' into 0.
                RS.Open("select  round(Isnull(sum(tblsalesitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(Taxamount),0),2) as Taxamt  from tblsales inner join tblsalesitem on tblsales.Invid = tblsalesitem.invid   where cancelled = 0 and tblsalesitem.taxper = 0 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                .Item(0, .Rows.Count - 1).Value = "Exempt supplies"
                While Not RS.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                    RS.MoveNext()
                End While
                .Rows.Add()
                ' The heading text includes the DCSApp.CountryID value as it stands.
                .Item(0, .Rows.Count - 1).Value = "Goods imported into the " & DCSApp.CountryID
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount (" & DCSApp.MajorCurrency & ")"
                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "0.00"
                .Item(2, .Rows.Count - 1).Value = "0.00"
                .Rows.Add()

                ' This heading names the UAE literally instead of using DCSApp.CountryID.
                .Item(0, .Rows.Count - 1).Value = "Adjustments to goods imported into the UAE"
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount (" & DCSApp.MajorCurrency & ")"
                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "0.00"
                .Item(2, .Rows.Count - 1).Value = "0.00"
                .Rows.Add()

                .Item(0, .Rows.Count - 1).Value = "Totals"
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                RS = Nothing
                RS = New sqlControl
                ' Same filter as the per-state query but with no stateid condition. It therefore
                ' counts sales in any state, including those outside countries 4 and 16, and need
                ' not equal the sum of the state rows above.
                RS.Open("select   round(Isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from sales   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=1 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' ")
                .Rows.Add()
                While Not RS.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                    ' Raw record values are kept for the Net VAT Due rows. The object is converted
                    ' to Double on assignment.
                    MDblGLoistandaradrated1 = RS("BillAmt")
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    MDblTotOutputVatPayable1 = RS("taxamount")
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    RS.MoveNext()
                End While

                ' The input-section heading goes into the row added at the end of the totals loop.
                .Item(0, .Rows.Count - 1).Value = "VAT on Expenses and All Other Inputs"
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                RS = Nothing
                RS = New sqlControl


                ' Purchases with ParentID 2 that are not cancelled and not on hold, summed over
                ' the whole range.
                RS.Open("select   round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from Purchase   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=2 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                .Rows.Add()
                While Not RS.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    RS.MoveNext()
                End While
                ' The reverse charge line on the input side is a fixed zero.
                .Item(0, .Rows.Count - 1).Value = "Supplies subject to the reverse charge provisions"
                .Item(1, .Rows.Count - 1).Value = "0.00"
                .Rows.Add()

                .Item(0, .Rows.Count - 1).Value = "VAT FOR PAYMENT "
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                RS = Nothing
                RS = New sqlControl


                ' Vouchers whose type has ParentID 8 and whose tax is non-zero. GrossAmt is summed
                ' as the amount. Unlike the sales and purchase queries, there is no blnhold
                ' condition here.
                RS.Open("select   round(isnull(sum(GrossAmt),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from tblaccVoucher  inner join  tblVchType on tblaccVoucher.VchTypeId =tblVchType.VchtypeId   where cancelled = 0  and tblVchType.ParentID=8 and taxAmt <> 0 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                .Rows.Add()
                While Not RS.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                    MDblGLlateregistration1 = Val(RS("BillAmt"))
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    ' The tax is read back with Val from the formatted cell text, not from RS. Val
                    ' stops at the first character it cannot read as part of a number, so this
                    ' value depends on the text FormatAmt produces.
                    MDblGLlateregistration2 = Val(.Item(2, .Rows.Count - 1).Value)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    RS.MoveNext()
                End While

                .Item(0, .Rows.Count - 1).Value = "Totals"
                .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" & DCSApp.MajorCurrency & ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                RS = Nothing
                RS = New sqlControl
                ' Reruns the ParentID 2 purchase query. The displayed totals add the voucher
                ' figures, but the stored totals do not.
                RS.Open("select   round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from Purchase   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=2 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' ")
                .Rows.Add()
                While Not RS.eof
                    ' Example: purchases of 1000 with tax 50, plus vouchers of 200 with tax 10,
                    ' display 1200 and 60, while 1000 and 50 are kept in the variables.
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")) + Val(MDblGLlateregistration1), DCSApp.Gdecimal)
                    MDblGLecxstandaradrated1 = RS("BillAmt")
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")) + Val(MDblGLlateregistration2), DCSApp.Gdecimal)
                    MDblTotInputVATRecoverable1 = RS("taxamount")
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    RS.MoveNext()
                End While

                RS = Nothing
                RS = New sqlControl
                ' Sales with ParentID 3, kept only for subtraction from the due-tax figures.
                ' Because the aggregate always yields one row, the RecordCount check below passes
                ' even when no such sales exist, and the sums are then 0.
                RS.Open("select   round(isnull(sum(Taxable),0),2) as Billamt , round( isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from sales   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=3 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                If RS.RecordCount > 0 Then
                    ' The FormatAmt text is converted back to Double on assignment, so the figure
                    ' kept is whatever that text parses to.
                    MDblTouristrefundstandaradrated1 = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    MDblGLamountStandardrated1 = FormatAmt(Val(RS("Billamt")), DCSApp.Gdecimal)
                End If

                RS = Nothing
                RS = New sqlControl
                ' Purchases with ParentID 4, kept for subtraction from the recoverable figures.
                ' Unlike the queries above, these sums are not rounded in SQL.
                RS.Open("select  isnull(sum(Taxable),0) as Billamt , isnull(sum(taxAmt),0) as taxamount, 0 as AdjustAmt  from Purchase   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=4 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If RS.RecordCount > 0 Then
                    ' Despite the names, MDblGLbaddebtrecovery1 holds the tax and
                    ' MDblGLbaddebtrecovery2 holds the taxable amount.
                    MDblGLbaddebtrecovery1 = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    MDblGLbaddebtrecovery2 = FormatAmt(Val(RS("Billamt")), DCSApp.Gdecimal)
                End If
                .Rows.Add()

                ' In this block, column 1 carries tax and column 2 carries taxable amounts, the
                ' reverse of the headings used in the sections above.
                .Item(0, .Rows.Count - 1).Value = "Net VAT Due"
                .Rows.Add()

                .Item(0, .Rows.Count - 1).Value = "Total Value of due tax for the Period"
                ' Due tax is output VAT minus the ParentID 3 tax. Column 2 is the ParentID 1
                ' taxable amount minus the ParentID 3 taxable amount.
                .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(MDblTotOutputVatPayable1) - Val(MDblTouristrefundstandaradrated1), DCSApp.Gdecimal)
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(MDblGLoistandaradrated1) - Val(MDblGLamountStandardrated1), DCSApp.Gdecimal)
                .Rows.Add()

                .Item(0, .Rows.Count - 1).Value = "Total value of recoverable tax for the period"
                ' Recoverable tax is purchase tax minus the ParentID 4 tax, plus the voucher tax.
                ' Column 2 subtracts the ParentID 4 taxable amount but does not add the voucher
                ' amount.
                .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(MDblTotInputVATRecoverable1) - Val(MDblGLbaddebtrecovery1) + Val(MDblGLlateregistration2), DCSApp.Gdecimal)
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(MDblGLecxstandaradrated1) - Val(MDblGLbaddebtrecovery2), DCSApp.Gdecimal)
                .Rows.Add()


                .Item(0, .Rows.Count - 1).Value = "Payable tax for the period"
                ' Example: output VAT 500, ParentID 3 tax 50, purchase tax 200, ParentID 4 tax 20
                ' and voucher tax 30 give due 450, recoverable 210 and payable 240. The result
                ' goes negative when recoverable tax exceeds due tax.
                .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(MDblTotOutputVatPayable1) - Val(MDblTouristrefundstandaradrated1) - ((Val(MDblTotInputVATRecoverable1) - Val(MDblGLbaddebtrecovery1) + Val(MDblGLlateregistration2))), DCSApp.Gdecimal)
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(MDblGLoistandaradrated1) - Val(MDblGLamountStandardrated1) - ((Val(MDblGLecxstandaradrated1) - Val(MDblGLbaddebtrecovery2))), DCSApp.Gdecimal)
                RS = Nothing
                RS = New sqlControl
                ' Same ParentID 3 query as above, without SQL rounding, shown here as its own
                ' section.
                RS.Open("select  isnull(sum(Taxable),0) as Billamt , isnull(sum(taxAmt),0) as taxamount, 0 as AdjustAmt  from sales   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=3 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If RS.RecordCount > 0 Then

                    ' The payable row has no trailing Rows.Add. The first add here leaves one
                    ' blank spacer row, and the second holds the section heading.
                    .Rows.Add()
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "VAT on Sales Return Inputs"
                    .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                    .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" & DCSApp.MajorCurrency & ")"
                    .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                    .Rows.Add()

                    ' The values go into the row after the heading, and no row follows. The next
                    ' section's first Rows.Add therefore becomes its spacer.
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                End If
                RS = Nothing
                RS = New sqlControl
                RS.Open("select  isnull(sum(Taxable),0) as Billamt , isnull(sum(taxAmt),0) as taxamount, 0 as AdjustAmt  from Purchase   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=4 and invdate between '" & MDtmfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & MDtmto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If RS.RecordCount > 0 Then

                    ' Same spacer-then-heading pattern for the ParentID 4 purchases. If neither
                    ' condition holds, the grid ends on the payable row.
                    .Rows.Add()
                    .Rows.Add()

                    .Item(0, .Rows.Count - 1).Value = "VAT on Purchase Return Outputs"
                    .Item(1, .Rows.Count - 1).Value = "Amount (" & DCSApp.MajorCurrency & ")"
                    .Item(2, .Rows.Count - 1).Value = "VAT Amount(" & DCSApp.MajorCurrency & ")"
                    .Item(3, .Rows.Count - 1).Value = "Adjustment (" & DCSApp.MajorCurrency & ")"
                    .Rows.Add()

                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(RS("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(RS("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(RS("AdjustAmt")), DCSApp.Gdecimal)
                End If

            End With
        Catch ex As Exception
            ' Any failure in a query, a conversion or a grid write lands here. Rows already
            ' written are kept, and only the message text is shown.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
