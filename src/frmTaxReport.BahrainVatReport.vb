' Builds an on-screen Bahrain VAT return in dgvDetails for the dates chosen in dtpfrom and dtpto.
' Company details from tblCompanyMaster come first, then a sales block and a purchase block, each
' with standard-rated, zero-rated, exempt and total lines summed from item rows. Sales returns
' (ParentID 3) and purchase returns (ParentID 4) are summed from the header tables and subtracted
' to give the net VAT lines, and then listed in their own blocks. Rows are only ever appended, and
' each value is written into the current last row, so the order of Rows.Add calls sets the layout.
Imports ZensaNo.mdlMain

Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each step appends rows and fills them through .Rows.Count - 1, so a step either adds its own
    ''' row first or writes into the empty row the step before it left at the end. Moving a Rows.Add
    ''' call shifts every line that follows.
    ''' </summary>
    Sub BAHRAINVATREPORTGST()
        Try

            ' Both picker values are read once and used in every query. The start date is sent as
            ' yyyyMMdd, which is midnight of that day. The end date also carries the picker's time
            ' of day, so the range ends at that exact moment.
            Dim dtfrom As Date = dtpfrom.Value
            Dim dtto As Date = dtpto.Value
            Dim dbtotvalBil As Double = 0
            Dim dbtotPurBill As Double = 0
            Dim dbtotsalBil As Double = 0
            Dim dbStotvalpurvat As Double = 0
            Dim dbtotvalpurvat As Double = 0
            Dim dbtotSalVatP As Double = 0
            Dim dbtotValNetPurvat As Double = 0
            Dim dbtotPurvat As Double = 0
            Dim dbtotValnetsalbil As Double = 0
            Dim dbtotPurvatt As Double = 0
            Dim dbtotSalvat As Double = 0
            Dim dbStotvalnetpurvat As Double = 0
            ' These keep the VAT column of the sales and purchase totals for the net section. They
            ' stay 0 when the total queries return no row.
            Dim dbtotvalBil4 As Double
            Dim dbtotPur4 As Double
            Dim Cn As Integer
            ' MStrDisplayType is set before the grid is rebuilt.
            MStrDisplayType = "Taxable Person Details"
            Cn = 0


            With dgvDetails
                ' Only rows are cleared, so columns left from an earlier fill are still there and
                ' are checked next.
                .Rows.Clear()

                Dim dt As New sqlControl
                dt.Open("Select * from tblCompanyMaster ")

                ' The report writes to columns 0 to 4. An empty grid gets all five with headers
                ' hidden, and a grid holding four gets only the fifth. Any other column count is
                ' left unchanged.
                If .Columns.Count = 0 Then
                    .Columns.Add("Fields1", "Field1")
                    .Columns.Add("Fields2", "Field2")
                    .Columns.Add("Fields3", "Field3")
                    .Columns.Add("Fields4", "Field4")
                    .Columns.Add("Fields5", "Field5")
                    .ColumnHeadersVisible = False
                ElseIf .Columns.Count = 4 Then
                    .Columns.Add("Fields5", "Field5")
                End If
                ' The loop writes its title into this pre-added row. Each pass ends by adding an
                ' empty row, which the next pass's title fills, so one company record yields one
                ' title row, thirteen detail rows and a trailing blank row.
                .Rows.Add()
                Do While Not dt.eof
                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Details"
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "TRN"
                    .Item(1, .Rows.Count - 1).Value = dt.Item("KGST")

                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Name (English)"
                    .Item(1, .Rows.Count - 1).Value = dt.Item("CompanyName")

                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "Taxable Person Address"
                    .Item(1, .Rows.Count - 1).Value = dt.Item("Address")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = dt.Item("City")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = dt.Item("stateorProvince")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = dt.Item("postalCode")
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = dt.Item("Country")
                    ' This first "VAT Return Period" row is a heading with no value. The next row
                    ' repeats the label and adds the from and to dates as dd-MMM-yyyy.
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Return Period"

                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Return Period"
                    .Item(1, .Rows.Count - 1).Value = Format(dtfrom, "dd-MMM-yyyy") & " - " & Format(dtto, "dd-MMM-yyyy")

                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Return Due Date"
                    .Item(1, .Rows.Count - 1).Value = ""
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "Tax Year End"
                    ' CDate needs FyEndDate to hold a convertible date. A null or bad value
                    ' throws, and the Catch below ends the whole report there.
                    .Item(1, .Rows.Count - 1).Value = Format(CDate(dt.Item("FyEndDate")), "dd-MMM-yyyy")
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Retrun Period Reference Number"
                    .Rows.Add()
                    dt.MoveNext()
                Loop

                Dim dtt As New sqlControl
                dtt = Nothing
                dtt = New sqlControl
                ' The sales query below does not depend on the state. This lookup is aggregated so
                ' it returns exactly one row, and one standard-rated sales row is written.
                dtt.Open("select Isnull(max(stateid),0) as StateId ,max(State) as State  from  tblstates   where CountryID = 5 ")

                ' Column 0 holds the running line number Cn. Columns 1 to 4 hold label, taxable
                ' amount, VAT and gross.
                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "VAT ON SALES/VAT COLLECTED"
                .Item(2, .Rows.Count - 1).Value = "AMOUNT BHD"
                .Item(3, .Rows.Count - 1).Value = "VAT AMOUNT"
                .Item(4, .Rows.Count - 1).Value = "Total Sales With VAT"

                ' A fresh sqlControl is opened for each lookup row, so the standard-rated line is
                ' written once per row of dtt.
                While Not dtt.eof

                    dt = Nothing
                    dt = New sqlControl
                    ' Only taxed items (taxper <> 0) on non-cancelled, non-held ParentID 1 sales
                    ' count. TotalSales adds the two rounded sums. For example, taxable 250.456
                    ' and tax 25.046 give 250.46 + 25.05 = 275.51.
                    dt.Open("select  round(Isnull(sum(salesitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(Taxamount),0),2) as Taxamt ,(round(Isnull(sum(salesitem.ItaxableAmount),0),2) + round( isnull(Sum(Taxamount),0),2)) as TotalSales from sales inner join salesitem on sales.Invid = salesitem.invid   where  sales.cancelled = 0 and isnull(sales.blnhold,0)=0  and sales.ParentID=1 and salesitem.taxper <> 0 and sales.invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                    ' Cn goes up after the row is added and before it is written, so the first
                    ' sales line is numbered 1. Each written line then adds a trailing row and
                    ' bumps Cn again, which leaves Cn = 2 for the zero-rated line.
                    .Rows.Add()
                    Cn = Cn + 1
                    ' With no result rows, a standard-rated line of zeros is written so the
                    ' numbering and layout stay the same.
                    If dt.RecordCount = 0 Then
                        .Item(0, .Rows.Count - 1).Value = Cn
                        .Item(1, .Rows.Count - 1).Value = "STANDARD RATED SALES "
                        ' Every amount in the report goes through FormatAmt with DCSApp.Gdecimal.
                        .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)

                        .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)
                        .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)
                        .Rows.Add()
                        Cn = Cn + 1
                    Else
                        While Not dt.eof
                            .Item(0, .Rows.Count - 1).Value = Cn
                            .Item(1, .Rows.Count - 1).Value = "STANDARED RATED SALES "

                            ' The alias BillAmt is read as billamt, and the same field access is
                            ' used for every query here.
                            .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)


                            .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("Taxamt")), DCSApp.Gdecimal)
                            .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalSales")), DCSApp.Gdecimal)

                            .Rows.Add()
                            Cn = Cn + 1
                            dt.MoveNext()
                        End While
                    End If

                    dtt.MoveNext()
                End While
                ' The zero-rated line takes no query and always shows zero. It fills the trailing
                ' row left by the standard-rated step.
                .Item(0, .Rows.Count - 1).Value = Cn
                .Item(1, .Rows.Count - 1).Value = "ZERO RATES VAT SALES "

                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)


                .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)

                .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)

                ' This row becomes the exempt line, numbered with the Cn just raised (3 when one
                ' standard-rated line was written).
                .Rows.Add()
                Cn = Cn + 1
                dt = Nothing
                dt = New sqlControl
                ' Exempt sales are items with taxper = 0. This query filters on cancelled,
                ' blnhold and ParentID like the standard-rated and total queries do.
                dt.Open("select  round(Isnull(sum(salesitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(Taxamount),0),2) as Taxamt ,(round(Isnull(sum(salesitem.ItaxableAmount),0),2) + round( isnull(Sum(Taxamount),0),2)) as TotalSales from sales inner join salesitem on sales.Invid = salesitem.invid   where sales.cancelled = 0 and isnull(sales.blnhold,0)=0  and sales.ParentID=1 and salesitem.taxper = 0 and sales.invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                ' The exempt label and number are written before the loop. If the query gives no
                ' row, the amount cells on this line stay empty.
                .Item(0, .Rows.Count - 1).Value = Cn
                .Item(1, .Rows.Count - 1).Value = "EXEMPTED VAT SALES"

                While Not dt.eof

                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)

                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("Taxamt")), DCSApp.Gdecimal)


                    .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalSales")), DCSApp.Gdecimal)

                    dt.MoveNext()
                End While

                ' No row was added after the exempt loop, so this new row is the one the sales
                ' total fills.
                .Rows.Add()

                dt = Nothing
                dt = New sqlControl
                ' The total drops the taxper filter, so it covers standard-rated and exempt items
                ' together. For example, 1000 taxable with 100 VAT plus 200 exempt gives 1200, 100
                ' and 1300.
                dt.Open("Select  round(Isnull(sum(salesitem.ItaxableAmount), 0), 2) As billamt , round( isnull(Sum(Taxamount),0),2) As taxamount ,(round(Isnull(sum(salesitem.ItaxableAmount),0),2) + round( isnull(Sum(Taxamount),0),2)) As TotalSales from sales inner join salesitem On sales.Invid = salesitem.invid   where  sales.cancelled = 0 And isnull(sales.blnhold,0)=0  And sales.ParentID=1  And sales.invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' ")
                .Item(1, .Rows.Count - 1).Value = "TOTAL BHD"
                While Not dt.eof
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)
                    ' The raw sales totals are kept for the net section: taxable here, VAT in
                    ' dbtotvalBil4 and gross in dbtotSalVatP.
                    dbtotvalBil = dt.Item("BillAmt")

                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)
                    dbtotvalBil4 = dt.Item("taxamount")

                    .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("Totalsales")), DCSApp.Gdecimal)

                    dbtotSalVatP = dt.Item("Totalsales")

                    ' This trailing row stays blank, and the row added after the loop holds the
                    ' purchase heading, so one empty row separates the two blocks.
                    .Rows.Add()
                    dt.MoveNext()
                End While

                .Rows.Add()
                ' Line numbers restart at 1 for the purchase block.
                Cn = 0
                Cn = Cn + 1


                .Item(1, .Rows.Count - 1).Value = "VAT ON PURCHASE/EXPENSES/VAT PAID"
                .Item(2, .Rows.Count - 1).Value = "Amount BHD"
                .Item(3, .Rows.Count - 1).Value = "VAT Amount"
                .Item(4, .Rows.Count - 1).Value = "Total Purchase/Exp with VAT"


                dt = Nothing
                dt = New sqlControl
                ' This is the purchase version of the standard-rated query, using ParentID 2
                ' documents and purchase items with a nonzero taxper.
                dt.Open("select  round(Isnull(sum(purchaseitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(purchaseitem.Taxamount),0),2) as taxamount ,(round(Isnull(sum(purchaseitem.ItaxableAmount),0),2) + round( isnull(Sum(Taxamount),0),2)) as TotalPurchase from Purchase inner join Purchaseitem on Purchase.Invid = Purchaseitem.invid   where Taxper <> 0  and Purchase.cancelled = 0 and isnull(Purchase.blnhold,0)=0  and Purchase.ParentID=2 and Purchase.invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = Cn
                .Item(1, .Rows.Count - 1).Value = "STANDARD RATED PURCHASE/EXPENSES"
                ' The eof check chooses between a zero line and the loop. Either way a trailing
                ' row is added and Cn is raised, so the zero-rated purchase line is numbered 2.
                If dt.eof Then

                    .Item(2, .Rows.Count - 1).Value = FormatAmt(0, DCSApp.Gdecimal)


                    .Item(3, .Rows.Count - 1).Value = FormatAmt(0, DCSApp.Gdecimal)
                    .Item(4, .Rows.Count - 1).Value = FormatAmt(0, DCSApp.Gdecimal)
                    .Rows.Add()
                    Cn = Cn + 1

                Else

                    While Not dt.eof

                        .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)

                        .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)

                        .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalPurchase")), DCSApp.Gdecimal)
                        .Rows.Add()
                        Cn = Cn + 1
                        dt.MoveNext()
                    End While
                End If
                ' The zero-rated purchase line is also fixed at zero and fills the row left by the
                ' standard-rated step.
                .Item(0, .Rows.Count - 1).Value = Cn
                .Item(1, .Rows.Count - 1).Value = "ZERO RATES VAT PURCHASE "

                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)


                .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)

                .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(0), DCSApp.Gdecimal)

                ' The row added here holds the exempt purchase line, numbered 3 when one
                ' standard-rated line was written.
                .Rows.Add()
                Cn = Cn + 1

                dt = Nothing
                dt = New sqlControl
                dt.Open("select  round(Isnull(sum(purchaseitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(Taxamount),0),2) as Taxamt ,(round(Isnull(sum(purchaseitem.ItaxableAmount),0),2) + round( isnull(Sum(Taxamount),0),2)) as TotalPurchase from Purchase inner join Purchaseitem on Purchase.Invid = Purchaseitem.invid   where Taxper = 0  and Purchase.cancelled = 0 and isnull(Purchase.blnhold,0)=0  and Purchase.ParentID=2 and Purchase.invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                .Item(0, .Rows.Count - 1).Value = Cn
                .Item(1, .Rows.Count - 1).Value = "EXEMPTED VAT PURCHASE"
                ' No row is added after the exempt purchase line, so the total row added further
                ' down sits directly beneath it.
                If dt.eof Then
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(0, DCSApp.Gdecimal)


                    .Item(3, .Rows.Count - 1).Value = FormatAmt(0, DCSApp.Gdecimal)

                    .Item(4, .Rows.Count - 1).Value = FormatAmt(0, DCSApp.Gdecimal)


                Else

                    While Not dt.eof

                        .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)

                        .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("Taxamt")), DCSApp.Gdecimal)


                        .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalPurchase")), DCSApp.Gdecimal)


                        dt.MoveNext()


                    End While
                End If


                dt = Nothing
                dt = New sqlControl
                ' This covers all purchase items in range, taxed or not, with the same document
                ' filters as the two lines above.
                dt.Open("select  round(Isnull(sum(purchaseitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(Taxamount),0),2) as taxamount ,(round(Isnull(sum(purchaseitem.ItaxableAmount),0),2) + round( isnull(Sum(Taxamount),0),2)) as TotalPurchase from Purchase inner join Purchaseitem on Purchase.Invid = Purchaseitem.invid   where Purchase.cancelled = 0 and isnull(Purchase.blnhold,0)=0  and Purchase.ParentID=2 and Purchase.invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                .Rows.Add()

                .Item(1, .Rows.Count - 1).Value = "TOTAL BHD"
                While Not dt.eof
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)
                    ' These feed the purchase side of the net section: taxable here, VAT in
                    ' dbtotPur4 and gross in dbtotValNetPurvat.
                    dbtotPurBill = dt.Item("BillAmt")

                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)
                    dbtotPur4 = dt.Item("taxamount")

                    .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalPurchase")), DCSApp.Gdecimal)

                    dbtotValNetPurvat = dt.Item("TotalPurchase")

                    .Rows.Add()
                    dt.MoveNext()
                End While

                dt = Nothing
                dt = New sqlControl
                ' Sales returns are summed from the Taxable and taxAmt header columns of ParentID
                ' 3 documents, not from item rows. The three figures stay 0 when the query gives
                ' no row.
                dt.Open("select   round(isnull(sum(Taxable),0),2) as Billamt , round( isnull(sum(taxAmt),0),2) as taxamount, ( round(isnull(sum(Taxable),0),2)+ round( isnull(sum(taxAmt),0),2) ) as TotalSalesReturn  from sales   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=3 and invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If Not dt.eof Then

                    dbtotSalvat = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)


                    dbtotsalBil = FormatAmt(Val(dt.Item("Billamt")), DCSApp.Gdecimal)


                    dbtotValnetsalbil = FormatAmt(Val(dt.Item("TotalSalesReturn")), DCSApp.Gdecimal)

                End If

                dt = Nothing
                dt = New sqlControl
                ' Purchase returns are read the same way from ParentID 4 purchase headers. The
                ' three values stay 0 with no row.
                dt.Open("select   round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, ( round(isnull(sum(Taxable),0),2) + round(isnull(sum(taxAmt),0),2) ) as TotalPurchaseReturn  from Purchase   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=4 and invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                If Not dt.eof Then

                    dbtotPurvatt = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)


                    dbStotvalpurvat = FormatAmt(Val(dt.Item("Billamt")), DCSApp.Gdecimal)


                    dbStotvalnetpurvat = FormatAmt(Val(dt.Item("TotalPurchaseReturn")), DCSApp.Gdecimal)

                End If
                ' The empty row left after the purchase total loop separates the blocks. This new
                ' row carries the "NET VAT BHD" title.
                .Rows.Add()

                .Item(1, .Rows.Count - 1).Value = "NET VAT BHD"
                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "Total Value of SALES tax for the Period"


                ' Each net sales column is the sales total minus the matching sales-return figure.
                ' For example, a taxable total of 1200 with 200 returned shows 1000.
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dbtotvalBil) - Val(dbtotsalBil), DCSApp.Gdecimal)


                .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dbtotvalBil4) - Val(dbtotSalvat), DCSApp.Gdecimal)


                .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dbtotSalVatP) - Val(dbtotValnetsalbil), DCSApp.Gdecimal)

                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "Total value of PURCHASE tax for the period"


                ' Net purchases are worked out the same way: the purchase total minus purchase
                ' returns, column by column.
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dbtotPurBill) - Val(dbStotvalpurvat), DCSApp.Gdecimal)


                .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dbtotPur4) - Val(dbtotPurvatt), DCSApp.Gdecimal)


                .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dbtotValNetPurvat) - Val(dbStotvalnetpurvat), DCSApp.Gdecimal)

                .Rows.Add()
                .Item(1, .Rows.Count - 1).Value = "NET VAT TO PAY/RECEIVE BHD"


                ' Net VAT is net sales minus net purchases. For example, in the VAT column, (100 −
                ' 10) − (60 − 5) = 35. A negative result means more VAT was paid on purchases than
                ' was collected on sales.
                .Item(2, .Rows.Count - 1).Value = FormatAmt((Val(dbtotvalBil) - Val(dbtotsalBil)) - (Val(dbtotPurBill) - Val(dbStotvalpurvat)), DCSApp.Gdecimal)


                .Item(3, .Rows.Count - 1).Value = FormatAmt((Val(dbtotvalBil4) - Val(dbtotSalvat)) - (Val(dbtotPur4) - Val(dbtotPurvatt)), DCSApp.Gdecimal)



                .Item(4, .Rows.Count - 1).Value = FormatAmt((Val(dbtotSalVatP) - Val(dbtotValnetsalbil)) - (Val(dbtotValNetPurvat) - Val(dbStotvalnetpurvat)), DCSApp.Gdecimal)

                dt = Nothing
                dt = New sqlControl
                ' The sales-return query is run again so the return figures can also be shown as
                ' their own block under the net lines.
                dt.Open("select   round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, ( round(isnull(sum(Taxable),0),2) + round(isnull(sum(taxAmt),0),2) ) AS TotalSalesReturn  from sales   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=3 and invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")


                ' The block appears only when the query returns a row. The first added row is a
                ' blank separator and the second holds the block heading.
                If dt.RecordCount > 0 Then
                    .Rows.Add()

                    .Rows.Add()


                    .Item(1, .Rows.Count - 1).Value = "VAT ON SALES RETURN"
                    .Item(2, .Rows.Count - 1).Value = "Amount BHD"
                    .Item(3, .Rows.Count - 1).Value = "VAT Amount BHD"
                    .Item(4, .Rows.Count - 1).Value = "Total Sales Return BHD"

                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = "SALES RETURN"

                    ' Only the first result row is read here. No MoveNext is called.
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)

                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)

                    .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalSalesReturn")), DCSApp.Gdecimal)
                End If


                dt = Nothing
                dt = New sqlControl
                dt.Open("select  round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, ( round(isnull(sum(Taxable),0),2) + round(isnull(sum(taxAmt),0),2) ) AS TotalPurchaseReturn  from Purchase   where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=4 and invdate between '" & dtfrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtto.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                ' The purchase-return block follows the same pattern: a blank row, a heading row,
                ' then one line from the first result row.
                If dt.RecordCount > 0 Then
                    .Rows.Add()
                    .Rows.Add()


                    .Item(1, .Rows.Count - 1).Value = "VAT ON PURCHASE RETURN"
                    .Item(2, .Rows.Count - 1).Value = "Amount BHD"
                    .Item(3, .Rows.Count - 1).Value = "VAT Amount BHD"
                    .Item(4, .Rows.Count - 1).Value = "Total Purchase Return BHD"

                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = "PURCHASE RETURN"

                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("BillAmt")), DCSApp.Gdecimal)

                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("taxamount")), DCSApp.Gdecimal)

                    .Item(4, .Rows.Count - 1).Value = FormatAmt(Val(dt.Item("TotalPurchaseReturn")), DCSApp.Gdecimal)
                End If


            End With

        Catch ex As Exception
            ' Any failure, whether a query, a conversion or CDate, shows its message under the
            ' product name from My.Settings. Rows added before the failure stay in the grid.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub
End Class
