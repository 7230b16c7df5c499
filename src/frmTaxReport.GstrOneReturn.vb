' Builds the GSTR-1 return worksheets by running SQL over the sales tables for the date range in
' dtpfrom and dtpto, and fills one grid for each section: B2B, B2CL, B2CS, CDNR, CDNUR, EXP, HSN
' and the document summary. The optional voucher-type and cost-centre selections are turned into
' SQL IN fragments once at the start, and every section's query appends them. Each section clears
' its grid, adds its columns only on the first run, then walks a fresh sqlControl cursor with eof
' and MoveNext and writes cells by column index. Voucher types with ParentID 3, which the report
' labels as credit notes and sales returns, are kept out of the sales sections. They are listed in
' CDNR and CDNUR, subtracted in B2CS and shown negated in HSN. Any exception ends the run with a
' message box, and grids filled before it keep their rows.
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills all the GSTR-1 grids in one pass, in a fixed order. R is reused for every query and
    ''' replaced with a new sqlControl before each Open, so no section reads a cursor left over from
    ''' another. Each query writes the dates as dd-MMM-yyyy text into a SQL Between, which includes
    ''' both end dates.
    ''' </summary>
    Public Sub GST1Return()
        Try
            Dim R As New sqlControl
            Dim Str As String = ""

            ' Tag caches the checked item data so the SQL fragments below can read it. The
            ' voucher-type list is refreshed only while the list is visible; otherwise whatever
            ' Tag already holds is used.
            If LstVchtype.Visible Then LstVchtype.Tag = LstVchtype.GetCheckedItemdata()
            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata()
            Dim ChkCostCentre As String = ""
            Dim chkVchtype As String = ""
            ' An empty Tag adds no filter, so all voucher types or cost centres are included. A
            ' non-empty Tag is placed inside IN ( ... ), so it has to be a comma-separated id
            ' list. Both fragments start with " and ", so they can be appended straight after any
            ' WHERE condition below.
            If LstVchtype.Tag <> "" Then
                chkVchtype = " and S.vchtypeId in ( " & LstVchtype.Tag & ")"
            End If
            If LstCostCentre.Tag <> "" Then
                ChkCostCentre = " and S.CCID in ( " & LstCostCentre.Tag & ")"
            End If

            ' B2B section: GSTType 'GSTR1 B2B' sales, leaving out ParentID 3 voucher types, the
            ' three export bill types and cancelled bills.
            With dvgb2b
                .Rows.Clear()
                ' Rows are grouped per invoice and per combined rate SGST%+CGST%+IGST%. An invoice
                ' with items at 5% and 18% therefore gives two rows; both show the full bill
                ' amount as Invoice Value, while Taxable Value and Cess are summed per rate.
                ' totaltax adds the group's tax amounts and cess on tax, and is read only to
                ' choose the SEZ invoice type. A NULL BillType is reported as REGULAR SALES.
                Str = "Select UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType,s.party as party,sum(si.sgsttaxamt+si.cgsttaxamt+si.igsttaxamt+si.iCessOnTax) as totaltax, l.fax as partygtin, s.invno as invno, s.invdate as invdate, s.billamt as billamount, st.StateCode + '-' + st.State as statecode,'N' as ReverseCharge, 'Regular' as InvoiceType, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate,sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>3 " & chkVchtype & ChkCostCentre & " and GSTType='GSTR1 B2B' and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By l.fax ,s.party , s.invno , s.invdate , st.StateCode + '-' + st.State , s.billamt , si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer, UPPER(ISNULL(s.BillType,'REGULAR SALES')) ,sortnumber Order By InvDate,sortnumber,InvNo"
                tabMain.TabIndex = 1
                ' Columns are created only the first time the grid is filled; later runs keep them
                ' and only clear the rows. The cell indexes used below must stay in step with this
                ' column order.
                If .Columns.Count = 0 Then
                    .Columns.Add("GSTIN/UIN of Recipient", "GSTIN/UIN of Recipient")
                    .Columns.Add("Receiver Name", "Receiver Name")
                    .Columns.Add("Innvoice Number", "Innvoice Number")
                    .Columns.Add("Invoice Date", "Invoice Date")
                    .Columns.Add("Invoice Value", "Invoice Value")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Reverse Charge", "Reverse Charge")
                    .Columns.Add("Applicable % of Tax Rate", "Applicable % of Tax Rate")
                    .Columns.Add("Invoice Type", "Invoice Type")
                    .Columns.Add("E-Commerce GSTIN", "E-Commerce GSTIN")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Cess Amount")
                End If
                ' A fresh sqlControl is created for each query. R("name") reads a field of the
                ' current row, and eof and MoveNext walk the result.
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    ' Each cell is written to the row just added, addressed as .Item(column,
                    ' Rows.Count - 1). Appending & "" turns a NULL field into an empty string
                    ' before it is stored.
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = R("partygtin") & ""                   'GSTIN/UIN of Recipient
                    .Item(1, .Rows.Count - 1).Value = R("Party") & ""                       'Party
                    .Item(2, .Rows.Count - 1).Value = R("invno") & ""                       'Invoice no
                    ' InvDate is converted with CDate from its text and rewritten as dd-MMM-yyyy,
                    ' the same pattern used in the SQL date filters.
                    .Item(3, .Rows.Count - 1).Value = Format(CDate(R("InvDate") & ""), "dd-MMM-yyyy") 'Invoice Date
                    ' Amounts are parsed with Val and re-formatted with the application's amount
                    ' format DCSApp.GBizAmt. Val of an empty string is 0, so a missing amount
                    ' shows as a formatted zero.
                    .Item(4, .Rows.Count - 1).Value = Format(Val(R("BillAmount") & ""), DCSApp.GBizAmt)       'Invoice Value
                    .Item(5, .Rows.Count - 1).Value = R("StateCode") & ""                   'Place of Supply
                    .Item(6, .Rows.Count - 1).Value = R("ReverseCharge") & ""               'Reverse Charge
                    ' The applicable-percentage column is always left blank.
                    .Item(7, .Rows.Count - 1).Value = ""                   'Applicable % of Tax Rate
                    ' Rate is the sum of the group's three tax percentages; for example SGST 9 +
                    ' CGST 9 + IGST 0 gives 18.
                    .Item(10, .Rows.Count - 1).Value = Format(Val(R("taxRate") & ""), DCSApp.GBizAmt)       'Rate
                    .Item(11, .Rows.Count - 1).Value = Format(Val(R("TaxableValue") & ""), DCSApp.GBizAmt)       'Taxable Value
                    .Item(12, .Rows.Count - 1).Value = Format(Val(R("CessAmount") & ""), DCSApp.GBizAmt)       'Cess Amount

                    ' The query already returns the bill type upper-cased, with NULL mapped to
                    ' REGULAR SALES. The empty case below therefore arises only for a stored empty
                    ' string.
                    Dim strBilltype As String = UCase(R("Billtype"))

                    ' Invoice Type is chosen from the bill type. Regular, e-commerce, empty and
                    ' any unlisted bill type give Regular. SPECIAL ECONOMIC ZONE depends on
                    ' whether tax was charged, and DEEMED EXP gives Deemed Exp.
                    Select Case strBilltype
                        Case "REGULAR SALES", "E COMMERCE", ""
                            .Item(8, .Rows.Count - 1).Value = "Regular"
                            If UCase(R("Billtype")) = "E COMMERCE" Then .Item(9, .Rows.Count - 1).Value = ""     'E-Commerce GSTIN

                        Case "SPECIAL ECONOMIC ZONE"
                            ' An SEZ invoice with totaltax 180 is listed as SEZ supplies with
                            ' payment; with totaltax 0 it is listed as without payment.
                            If R("totaltax") > 0 Then
                                .Item(8, .Rows.Count - 1).Value = "SEZ supplies with payment"
                            Else
                                .Item(8, .Rows.Count - 1).Value = "SEZ supplies without payment"
                            End If

                        Case "DEEMED EXP"
                            .Item(8, .Rows.Count - 1).Value = "Deemed Exp"

                        Case Else
                            .Item(8, .Rows.Count - 1).Value = "Regular"
                    End Select

                    R.MoveNext()
                End While

            End With
            ' B2CL section: the same filters as B2B but for GSTType 'GSTR1 B2CL' and without the
            ' party and GSTIN columns. There is still one row per invoice and combined rate.
            With dvgB2CL
                .Rows.Clear()

                Str = "Select UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType,s.invno as invno, s.invdate as invdate, s.billamt as billamount, st.StateCode + '-' + st.State as statecode, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt) as CessAmount From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblvchtype as v Where s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>3 " & chkVchtype & ChkCostCentre & " and GSTType='GSTR1 B2CL' and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.invno , s.invdate , st.StateCode + '-' + st.State , si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer,UPPER(ISNULL(s.BillType,'REGULAR SALES'))  ,s.billamt,sortnumber Order By InvDate,sortnumber,InvNo"
                tabMain.TabIndex = 2
                If .Columns.Count = 0 Then
                    .Columns.Add("Innvoice Number", "Innvoice Number")
                    .Columns.Add("Invoice Date", "Invoice Date")
                    .Columns.Add("Invoice Value", "Invoice Value")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Applicable % of Tax Rate", "Applicable % of Tax Rate")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Cess Amount")
                    ' E-Commerce GSTIN is the last column here, while in B2B it sits before Rate;
                    ' the writes below use these positions.
                    .Columns.Add("E-Commerce GSTIN", "E-Commerce GSTIN")
                End If
                R = Nothing
                R = New sqlControl
                R.Open(Str)

                While Not R.eof
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = R("invno") & ""                       'Invoice no
                    .Item(1, .Rows.Count - 1).Value = Format(CDate(R("InvDate") & ""), "dd-MMM-yyyy") 'Invoice Date
                    .Item(2, .Rows.Count - 1).Value = Format(Val(R("BillAmount") & ""), DCSApp.GBizAmt)       'Invoice Value
                    .Item(3, .Rows.Count - 1).Value = R("StateCode") & ""                   'Place of Supply
                    .Item(4, .Rows.Count - 1).Value = ""                   'Applicable % of Tax Rate
                    .Item(5, .Rows.Count - 1).Value = Format(Val(R("taxRate") & ""), DCSApp.GBizAmt)       'Rate
                    .Item(6, .Rows.Count - 1).Value = Format(Val(R("TaxableValue") & ""), DCSApp.GBizAmt)       'Taxable Value
                    .Item(7, .Rows.Count - 1).Value = Format(Val(R("CessAmount") & ""), DCSApp.GBizAmt)       'Cess Amount

                    ' For e-commerce bills the E-Commerce GSTIN cell is set to an empty string;
                    ' for other bills it is left unset.
                    If UCase(R("Billtype")) = "E COMMERCE" Then .Item(8, .Rows.Count - 1).Value = ""
                    R.MoveNext()
                End While


            End With
            ' R1 runs the return lookup for each B2CS row while R is still walking the sales rows,
            ' so the two cursors must be separate objects.
            Dim R1 As New sqlControl
            ' B2CS section, filled in two passes: first the E COMMERCE bill type with Type 'E',
            ' then every other bill type with Type 'OE'. Each row is a sales total for one state,
            ' combined rate and bill type. The matching ParentID 3 totals are then subtracted from
            ' it.
            With dvgB2CS
                .Rows.Clear()
                ' Covers sales only (ParentID other than 3) for GSTType 'GSTR1 B2CS' with bill
                ' type E COMMERCE. Grouping by place of supply, rate and bill type gives one row
                ' per state and rate.
                Str = "Select UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType, st.StateCode + '-' + st.State as statecode, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt) as CessAmount From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.Parentid<>3 " & chkVchtype & ChkCostCentre & " and GSTType='GSTR1 B2CS' and UPPER(ISNULL(s.BillType,'REGULAR SALES'))='E COMMERCE' and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By st.StateCode + '-' + st.State, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer,UPPER(ISNULL(s.BillType,'REGULAR SALES')) Order By st.StateCode + '-' + st.State , UPPER(ISNULL(s.BillType,'REGULAR SALES')) "
                tabMain.TabIndex = 3
                If .Columns.Count = 0 Then
                    .Columns.Add("Type", "Type")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Applicable % of Tax Rate", "Applicable % of Tax Rate")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Cess Amount")
                    .Columns.Add("E-Commerce GSTIN", "E-Commerce GSTIN")
                End If
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "E"                                             'Type
                    .Item(1, .Rows.Count - 1).Value = R("StateCode") & ""                             'Place of Supply
                    .Item(2, .Rows.Count - 1).Value = ""                                             'Applicable % of Tax Rate

                    .Item(3, .Rows.Count - 1).Value = Format(Val(R("taxRate") & ""), DCSApp.GBizAmt)  'Rate
                    ' The new row's cell is still empty, so Val gives 0 and the result is just the
                    ' group total, formatted.
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value) + Val(R("TaxableValue") & ""), DCSApp.GBizAmt)  'Taxable Value
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value) + Val(R("CessAmount") & ""), DCSApp.GBizAmt)  'Cess Amount
                    If UCase(R("Billtype")) = "E COMMERCE" Then .Item(6, .Rows.Count - 1).Value = "" 'E-Commerce GSTIN
                    ' Looks up the ParentID 3 totals for the same place of supply, rate and bill
                    ' type as the row just written. The rate is read back from the formatted cell
                    ' with Val, and single quotes in the state text are doubled so it stays a
                    ' valid SQL literal. dvgb2cs is the same grid as dvgB2CS, because Visual Basic
                    ' names are not case-sensitive.
                    Str = "Select st.StateCode + '-' + st.State as statecode, s.billtype, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, TBLVCHTYPE As V Where V.VCHTYPEID=S.VCHTYPEID AND s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.Parentid=3 " & chkVchtype & ChkCostCentre & " and si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer=" & Val(.Item(3, dvgb2cs.Rows.Count - 1).Value) & " and st.StateCode + '-' + st.State='" & Replace(.Item(1, dvgb2cs.Rows.Count - 1).Value & "", "'", "''") & "' and UPPER(ISNULL(s.BillType,'REGULAR SALES'))='" & Replace(UCase(R("Billtype")), "'", "''") & "' and GSTType='GSTR1 B2CS' and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.billtype, st.StateCode + '-' + st.State, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer,UPPER(ISNULL(s.BillType,'REGULAR SALES')) Order By st.StateCode + '-' + st.State , UPPER(ISNULL(s.BillType,'REGULAR SALES')) "
                    R1 = Nothing
                    R1 = New sqlControl
                    R1.Open(Str)
                    ' When no matching return exists, the sales totals stand unchanged.
                    If Not R1.eof Then
                        ' Subtracts only when state, bill type and rate all match the row. The
                        ' rate is compared as text, after both sides pass through the same GBizAmt
                        ' format.
                        If .Item(1, .Rows.Count - 1).Value = R1("StateCode") & "" And UCase(R1("Billtype")) = UCase(R("Billtype")) And .Item(3, .Rows.Count - 1).Value = Format(Val(R1("taxRate") & ""), DCSApp.GBizAmt) Then
                            ' Example: a row with Taxable Value 10000 and returns of 1500 becomes
                            ' 8500. The raw difference is stored first, then re-formatted by the
                            ' next two lines.
                            .Item(4, .Rows.Count - 1).Value = Val(.Item(4, .Rows.Count - 1).Value) - Val(R1("TaxableValue") & "")
                            .Item(5, .Rows.Count - 1).Value = Val(.Item(5, .Rows.Count - 1).Value) - Val(R1("CessAmount") & "")
                            .Item(4, dvgb2cs.Rows.Count - 1).Value = Format(Val(.Item(4, dvgb2cs.Rows.Count - 1).Value), DCSApp.GBizAmt)  'Taxable Value
                            .Item(5, dvgb2cs.Rows.Count - 1).Value = Format(Val(.Item(5, dvgb2cs.Rows.Count - 1).Value), DCSApp.GBizAmt)  'Cess Amount
                        End If
                    End If
                    R.MoveNext()
                End While

                ' Second pass, Type 'OE': the same sales query but for every bill type other than
                ' E COMMERCE, so each state, rate and bill type gets its own row.
                Str = "Select UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType,st.StateCode + '-' + st.State as statecode, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblvchtype as v Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.parentid<>3 " & chkVchtype & ChkCostCentre & " and GSTType='GSTR1 B2CS' and UPPER(ISNULL(s.BillType,'REGULAR SALES'))<>'E COMMERCE' and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By st.StateCode + '-' + st.State, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer,UPPER(ISNULL(s.BillType,'REGULAR SALES')) Order By st.StateCode + '-' + st.State,UPPER(ISNULL(s.BillType,'REGULAR SALES')) "
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "OE"                                             'Type
                    .Item(1, .Rows.Count - 1).Value = R("StateCode") & ""                             'Place of Supply
                    .Item(2, .Rows.Count - 1).Value = ""                                             'Applicable % of Tax Rate

                    .Item(3, .Rows.Count - 1).Value = Format(Val(R("taxRate") & ""), DCSApp.GBizAmt)  'Rate
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value) + Val(R("TaxableValue") & ""), DCSApp.GBizAmt)  'Taxable Value
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value) + Val(R("CessAmount") & ""), DCSApp.GBizAmt)  'Cess Amount
                    If UCase(R("Billtype")) = "E COMMERCE" Then .Item(6, .Rows.Count - 1).Value = "" 'E-Commerce GSTIN
                    ' Return totals matching this OE row's state, rate and bill type, also
                    ' excluding E COMMERCE bills as the sales query does. They are subtracted
                    ' below under the same checks as in the E pass.
                    Str = "Select st.StateCode + '-' + st.State as statecode, s.billtype, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount From tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.Parentid=3 " & chkVchtype & ChkCostCentre & " and si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer=" & Val(.Item(3, dvgb2cs.Rows.Count - 1).Value) & " and st.StateCode + '-' + st.State='" & Replace(.Item(1, dvgb2cs.Rows.Count - 1).Value & "", "'", "''") & "' and UPPER(ISNULL(s.BillType,'REGULAR SALES'))='" & Replace(UCase(R("Billtype")), "'", "''") & "' and s.GSTType='GSTR1 B2CS' and UPPER(ISNULL(s.BillType,'REGULAR SALES'))<>'E COMMERCE' and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.billtype, st.StateCode + '-' + st.State, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer,UPPER(ISNULL(s.BillType,'REGULAR SALES')) Order By st.StateCode + '-' + st.State, UPPER(ISNULL(s.BillType,'REGULAR SALES')) "
                    R1 = Nothing
                    R1 = New sqlControl
                    R1.Open(Str)
                    If Not R1.eof Then
                        If .Item(1, .Rows.Count - 1).Value = R1("StateCode") & "" And UCase(R1("Billtype")) = UCase(R("Billtype")) And .Item(3, .Rows.Count - 1).Value = Format(Val(R1("taxRate") & ""), DCSApp.GBizAmt) Then
                            .Item(4, .Rows.Count - 1).Value = Val(.Item(4, .Rows.Count - 1).Value) - Val(R1("TaxableValue") & "")
                            .Item(5, .Rows.Count - 1).Value = Val(.Item(5, .Rows.Count - 1).Value) - Val(R1("CessAmount") & "")
                            .Item(4, dvgb2cs.Rows.Count - 1).Value = Format(Val(.Item(4, dvgb2cs.Rows.Count - 1).Value), DCSApp.GBizAmt)  'Taxable Value
                            .Item(5, dvgb2cs.Rows.Count - 1).Value = Format(Val(.Item(5, dvgb2cs.Rows.Count - 1).Value), DCSApp.GBizAmt)  'Cess Amount
                        End If
                    End If

                    R.MoveNext()
                End While
            End With
            ' CDNR section: ParentID 3 documents with a non-empty PartyGSTIN, one row per document
            ' and combined rate. The tblsales alias sales is joined on the same InvID as s, so
            ' both aliases are the same row. Its InvDate and GSTTYPE are therefore the note's own,
            ' and the note's invno fills both the invoice number and the note number.
            With dvgCDNR
                .Rows.Clear()
                ' sales.GSTTYPE limits the notes to those marked GSTR1 B2CL or GSTR1 B2B; export
                ' bill types and cancelled notes are left out.
                Str = "Select s.PartyGSTIN as partygtin,s.party as party, s.invno as InvNo, sales.InvDate as InvDate, s.invno as NoteNo, s.invdate as NoteDate, 'C' as DocumentType, 'Sales Return' as Reason, st.StateCode + '-' + st.State as statecode, s.billamt as BillAmount, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount From tblsales as sales, tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where ISNULL(s.PartyGSTIN,'')<>'' and v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID=3 " & chkVchtype & ChkCostCentre & " and s.InvID=sales.invid and sales.GSTTYPE in ('GSTR1 B2CL','GSTR1 B2B') and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.PartyGSTIN,s.party , s.invno, sales.InvDate, s.invno, s.invdate, st.StateCode + '-' + st.State, s.billamt, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer  ,s.sortnumber Order By InvDate,s.sortnumber,InvNo"
                tabMain.TabIndex = 3
                If .Columns.Count = 0 Then
                    .Columns.Add("GSTIN/UIN of Recipient", "GSTIN/UIN of Recipient")
                    .Columns.Add("Receiver Name", "Receiver Name")
                    .Columns.Add("Invoice/Advance Receipt Number", "Invoice/Advance Receipt Number")
                    .Columns.Add("Invoice/Advance Receipt date", "Invoice/Advance Receipt date")
                    .Columns.Add("Note/Refund Voucher Number", "Note/Refund Voucher Number")
                    .Columns.Add("Note/Refund Voucher date", "Note/Refund Voucher date")
                    .Columns.Add("Document Type", "Document Type")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Note/Refund Voucher Value", "Note/Refund Voucher Value")
                    .Columns.Add("Applicable % of Tax Rate", "Applicable % of Tax Rate")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Cess Amount")
                    .Columns.Add("Pre GST", "Pre GST")
                End If
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = R("partygtin") & ""                    'GSTIN/UIN of Recipient
                    .Item(1, .Rows.Count - 1).Value = R("Party") & ""                    'Receiver Name
                    .Item(2, .Rows.Count - 1).Value = R("invno") & ""                       'Invoice no
                    ' Unlike in the B2B grid, values here are copied as raw text without Val or
                    ' GBizAmt, so dates and amounts appear as the database returns them.
                    .Item(3, .Rows.Count - 1).Value = R("InvDate") & ""  'Invoice Date
                    .Item(4, .Rows.Count - 1).Value = R("NoteNo") & ""                       'Note no
                    .Item(5, .Rows.Count - 1).Value = R("NoteDate") & "" 'Note Date

                    .Item(6, .Rows.Count - 1).Value = R("DocumentType") & ""            'Document Type
                    .Item(7, .Rows.Count - 1).Value = R("StateCode") & ""               'Place of Supply
                    .Item(8, .Rows.Count - 1).Value = R("BillAmount") & ""      'Note Value
                    .Item(9, .Rows.Count - 1).Value = ""           'Applicable % of Tax Rate
                    .Item(10, .Rows.Count - 1).Value = R("taxRate") & ""    'Rate
                    .Item(11, .Rows.Count - 1).Value = R("TaxableValue") & ""                'Taxable Value
                    .Item(12, .Rows.Count - 1).Value = R("CessAmount") & ""                'Cess Amount
                    ' Pre GST defaults to N. It becomes Y only when the invoice date cell parses
                    ' as a date earlier than the fixed cut-off date in the code; a cell that is
                    ' not a date stays N.
                    .Item(13, .Rows.Count - 1).Value = "N"
                    If IsDate(.Item(3, .Rows.Count - 1).Value) Then
                        If CDate(.Item(3, .Rows.Count - 1).Value) < CDate("01-Jul-2017") Then
                            .Item(13, .Rows.Count - 1).Value = "Y"
                        End If
                    End If
                    R.MoveNext()
                End While
            End With
            ' CDNUR section: ParentID 3 documents picked by the WHERE condition described below,
            ' one row per document and combined rate, using the same self-join on InvID as CDNR.
            With dvgCDNUR
                .Rows.Clear()
                ' Unregistered credit notes: those with an empty or null PartyGSTIN, an out-of-state
                ' place of supply and a bill amount strictly above 250000, or any note with an
                ' export bill type. An amount of exactly 250000 is excluded.
                Str = "Select UPPER(ISNULL(s.BillType,'REGULAR SALES')) as BillType,sum(si.sgsttaxamt+si.cgsttaxamt+si.igsttaxamt+si.iCessOnTax) as totaltax, s.invno as InvNo, sales.InvDate as InvDate, s.invno as NoteNo, s.invdate as NoteDate, 'C' as DocumentType, 'Sales Return' as Reason, st.StateCode + '-' + st.State as statecode, s.billamt as BillAmount, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt) as CessAmount From tblsales as sales, tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where s.InvID=sales.invid and v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID=3 " & chkVchtype & ChkCostCentre & " and ((ISNULL(s.PartyGSTIN,'')='' and s.StateID<>" & DCSApp.stateID & " and sales.billamt>250000) or (UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY'))) and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.PartyGSTIN, s.invno, Sales.InvDate, s.invno, s.invdate, st.StateCode + '-' + st.State, s.billamt, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer,UPPER(ISNULL(s.BillType,'REGULAR SALES'))  ,s.sortnumber Order By InvDate,s.sortnumber,InvNo"
                tabMain.TabIndex = 4
                If .Columns.Count = 0 Then
                    .Columns.Add("UR Type", "UR Type")
                    .Columns.Add("Note/Refund Voucher Number", "Note/Refund Voucher Number")
                    .Columns.Add("Note/Refund Voucher date", "Note/Refund Voucher date")
                    .Columns.Add("Document Type", "Document Type")
                    .Columns.Add("Invoice/Advance Receipt Number", "Invoice/Advance Receipt Number")
                    .Columns.Add("Invoice/Advance Receipt date", "Invoice/Advance Receipt date")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Note/Refund Voucher Value", "Note/Refund Voucher Value")
                    .Columns.Add("Applicable % of Tax Rate", "Applicable % of Tax Rate")

                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Cess Amount")
                    .Columns.Add("Pre GST", "Pre GST")
                End If
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    .Rows.Add()
                    ' UR Type comes from the bill type. EXPORT and EXPORT WITH PAY give EXPWP, and
                    ' EXPORT WITHOUT PAY gives EXPWOP. Every other note can only have come through
                    ' the unregistered-amount condition, and it gives B2CL.
                    Select Case UCase(R("Billtype"))
                        Case "EXPORT WITH PAY", "EXPORT"
                            .Item(0, .Rows.Count - 1).Value = "EXPWP"

                        Case "EXPORT WITHOUT PAY"
                            .Item(0, .Rows.Count - 1).Value = "EXPWOP"

                        Case Else
                            .Item(0, .Rows.Count - 1).Value = "B2CL"
                            Exit Select
                    End Select

                    .Item(1, .Rows.Count - 1).Value = R("NoteNo") & ""                      'Note no
                    .Item(2, .Rows.Count - 1).Value = R("NoteDate") & ""                    'Note Date
                    .Item(3, .Rows.Count - 1).Value = R("DocumentType") & ""                'Document Type
                    .Item(4, .Rows.Count - 1).Value = R("invno") & ""                       'Invoice no
                    .Item(5, .Rows.Count - 1).Value = R("InvDate") & ""                       'Invoice Date
                    .Item(6, .Rows.Count - 1).Value = R("StateCode") & ""               'Place of Supply
                    ' Note value is the bill amount of the note row itself, written unformatted
                    ' like the other values in this grid.
                    .Item(7, .Rows.Count - 1).Value = R("BillAmount") & ""                       'Note Value
                    .Item(8, .Rows.Count - 1).Value = ""  'Applicable % of Tax Rate
                    .Item(9, .Rows.Count - 1).Value = R("taxRate") & ""    'Rate
                    .Item(10, .Rows.Count - 1).Value = R("TaxableValue") & ""                'Taxable Value
                    .Item(11, .Rows.Count - 1).Value = R("CessAmount") & ""    'Cess Amount
                    ' This grid tests column 2, the note date, against the same cut-off used in
                    ' CDNR; a value that does not parse as a date leaves N.
                    .Item(12, .Rows.Count - 1).Value = "N"
                    If IsDate(.Item(2, .Rows.Count - 1).Value) Then
                        If CDate(.Item(2, .Rows.Count - 1).Value) < CDate("01-Jul-2017") Then
                            .Item(12, .Rows.Count - 1).Value = "Y"
                        End If
                    End If

                    R.MoveNext()
                End While
            End With
            ' EXP section: non-cancelled sales (ParentID other than 3) with one of the three
            ' export bill types, one row per invoice and combined rate. GSTType is not checked
            ' here.
            With dvgEXP
                .Rows.Clear()
                ' totaltax here sums the SGST, CGST and IGST amounts without cess on tax. Port
                ' code, shipping bill number and shipping bill date are empty literal columns, so
                ' those grid cells are always blank.
                Str = "Select UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType,sum(si.sgsttaxamt+si.cgsttaxamt+si.igsttaxamt) as totaltax, '' as portcode,'' as shipbillno,'' as shipbilldate,s.invno as invno, s.invdate as invdate, s.billamt as billamount, st.StateCode + '-' + st.State as statecode, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount  From tblSales as s, tblvchtype as v, tblSalesItem as si, tblStates as st, tblLedger as l Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>3 " & chkVchtype & ChkCostCentre & " and UPPER(ISNULL(s.BillType,'REGULAR SALES')) in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By UPPER(ISNULL(s.BillType,'REGULAR SALES')), s.invno, s.invdate, st.StateCode + '-' + st.State, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer  ,s.billamt,sortnumber Order By InvDate,sortnumber,InvNo"
                tabMain.TabIndex = 5
                If .Columns.Count = 0 Then
                    .Columns.Add("Export Type", "Export Type")
                    .Columns.Add("Invoice Number", "Invoice Number")
                    .Columns.Add("Invoice date", "Invoice date")
                    .Columns.Add("Invoice Value", "Invoice Value")
                    .Columns.Add("Port Code", "Port Code")
                    .Columns.Add("Shipping Bill Number", "Shipping Bill Number")
                    .Columns.Add("Shipping Bill Date", "Shipping Bill Date")
                    .Columns.Add("Applicable % of Tax Rate", "Applicable % of Tax Rate")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Cess Amount")
                End If
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    .Rows.Add()


                    Dim strBillType As String = UCase(R("Billtype"))

                    ' Export Type follows the tax actually charged, not the bill type label. An
                    ' EXPORT WITHOUT PAY invoice with totaltax 180 shows WPAY, and an EXPORT WITH
                    ' PAY invoice with totaltax 0 shows WOPAY.
                    Select Case strBillType
                        Case "EXPORT WITH PAY", "EXPORT WITHOUT PAY", "EXPORT"
                            If R("totaltax") > 0 Then
                                .Item(0, .Rows.Count - 1).Value = "WPAY"
                            Else
                                .Item(0, .Rows.Count - 1).Value = "WOPAY"
                            End If

                        Case Else
                            .Item(0, .Rows.Count - 1).Value = "WPAY"
                            Exit Select
                    End Select
                    .Item(1, .Rows.Count - 1).Value = R("invno") & ""                       'Invoice no
                    .Item(2, .Rows.Count - 1).Value = Format(CDate(R("InvDate") & ""), "dd-MMM-yyyy") 'Invoice Date
                    .Item(3, .Rows.Count - 1).Value = Format(Val(R("BillAmount") & ""), DCSApp.GBizAmt)       'Invoice Value
                    .Item(4, .Rows.Count - 1).Value = R("portcode") & ""               'Port Code
                    .Item(5, .Rows.Count - 1).Value = R("shipbillno") & ""                 'Shipping Bill Number
                    .Item(6, .Rows.Count - 1).Value = R("shipbilldate") & ""           'Shipping Bill Date
                    .Item(7, .Rows.Count - 1).Value = ""    'Applicable % of Tax Rate
                    .Item(8, .Rows.Count - 1).Value = Format(Val(R("taxRate") & ""), DCSApp.GBizAmt)       'Rate
                    .Item(9, .Rows.Count - 1).Value = Format(Val(R("TaxableValue") & ""), DCSApp.GBizAmt)                'Taxable Value
                    .Item(10, .Rows.Count - 1).Value = Format(Val(R("CessAmount") & ""), DCSApp.GBizAmt)


                    R.MoveNext()
                End While
            End With
            ' HSN summary: item quantities and amounts grouped by voucher parent, HSN code,
            ' description and item unit. Sales and returns of one HSN therefore land on separate
            ' rows, and the ParentID 3 rows carry negative values.
            With dvgHSN
                .Rows.Clear()
                ' No GSTType, bill-type or ParentID filter applies here, so every non-cancelled
                ' line with a positive quantity in the range counts, exports included. The left
                ' join keeps items without an HSN record; their code and description come back
                ' NULL and show blank.
                Str = "Select parentid, h.HSNCode, h.HSNDECRIPTION, i.Unit, sum(si.qty) as qty, sum(si.INetAmount) as NetAmount, sum(CGSTTaxAmt) as CGST, sum(SGSTTaxAmt) as SGST, sum(IGSTTaxAmt) as IGST, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessAmt)  as CessAmount From tblSales as s, tblvchtype as v, tblSalesItem as si, tblStates as st, tblLedger as l, tblItemMaster as i Left Outer Join tblHSNCode as h On h.hsnid=i.hsnid Where s.vchtypeid=v.vchtypeid and si.itemid=i.itemid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid AND si.qty>0 " & chkVchtype & ChkCostCentre & " and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By parentid,  h.HSNCode, h.HSNDECRIPTION, i.Unit Order By h.HSNCode, h.HSNDECRIPTION,parentid "
                tabMain.TabIndex = 9
                If .Columns.Count = 0 Then
                    .Columns.Add("HSN", "HSN")
                    .Columns.Add("Description", "Description")
                    .Columns.Add("UQC", "UQC")
                    .Columns.Add("Total Quantity", "Total Quantity")
                    .Columns.Add("Total Value", "Total Value")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Integrated Tax Amount", "Integrated Tax Amount")
                    .Columns.Add("Central Tax Amount", "Central Tax Amount")
                    .Columns.Add("State/UT Tax Amount", "State/UT Tax Amount")
                    .Columns.Add("Cess Amount", "Cess Amount")
                End If
                R = Nothing
                R = New sqlControl
                R.Open(Str)
                While Not R.eof
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = R("HSNCODE") & ""
                    .Item(1, .Rows.Count - 1).Value = R("HSNDECRIPTION") & ""
                    .Item(2, .Rows.Count - 1).Value = R("Unit") & ""

                    ' An item without a unit is reported with UQC "Nos".
                    If .Item(2, .Rows.Count - 1).Value = "" Then .Item(2, .Rows.Count - 1).Value = "Nos"

                    ' Each row is new, so Val of its empty cells is 0 and the row ends up holding
                    ' the group totals, negated for ParentID 3. Example: a return group with qty 4
                    ' and NetAmount 400 shows -4 and -400. IIf turns an empty field into 0 before
                    ' Val.
                    If R("ParentID") = 3 Then
                        .Item(3, .Rows.Count - 1).Value = Val(.Item(3, .Rows.Count - 1).Value) - Val(R("Qty") & "")
                        .Item(4, .Rows.Count - 1).Value = Val(.Item(4, .Rows.Count - 1).Value) - Val(R("NetAmount") & "")
                        .Item(5, .Rows.Count - 1).Value = Val(.Item(5, .Rows.Count - 1).Value) - Val(IIf(R("TaxableValue") & "" = "", 0, R("TaxableValue")))
                        .Item(6, .Rows.Count - 1).Value = Val(.Item(6, .Rows.Count - 1).Value) - Val(IIf(R("IGST") & "" = "", 0, R("IGST")))
                        .Item(7, .Rows.Count - 1).Value = Val(.Item(7, .Rows.Count - 1).Value) - Val(IIf(R("CGST") & "" = "", 0, R("CGST")))
                        .Item(8, .Rows.Count - 1).Value = Val(.Item(8, .Rows.Count - 1).Value) - Val(IIf(R("SGST") & "" = "", 0, R("SGST")))
                        .Item(9, .Rows.Count - 1).Value = Val(.Item(9, .Rows.Count - 1).Value) - Val(IIf(R("CessAmount") & "" = "", 0, R("CessAmount")))
                    Else
                        .Item(3, .Rows.Count - 1).Value = Val(.Item(3, .Rows.Count - 1).Value) + Val(R("Qty") & "")
                        .Item(4, .Rows.Count - 1).Value = Val(.Item(4, .Rows.Count - 1).Value) + Val(R("NetAmount") & "")
                        .Item(5, .Rows.Count - 1).Value = Val(.Item(5, .Rows.Count - 1).Value) + Val(IIf(R("TaxableValue") & "" = "", 0, R("TaxableValue")))
                        .Item(6, .Rows.Count - 1).Value = Val(.Item(6, .Rows.Count - 1).Value) + Val(IIf(R("IGST") & "" = "", 0, R("IGST")))
                        .Item(7, .Rows.Count - 1).Value = Val(.Item(7, .Rows.Count - 1).Value) + Val(IIf(R("CGST") & "" = "", 0, R("CGST")))
                        .Item(8, .Rows.Count - 1).Value = Val(.Item(8, .Rows.Count - 1).Value) + Val(IIf(R("SGST") & "" = "", 0, R("SGST")))
                        .Item(9, .Rows.Count - 1).Value = Val(.Item(9, .Rows.Count - 1).Value) + Val(IIf(R("CessAmount") & "" = "", 0, R("CessAmount")))
                    End If
                    ' Quantity and Total Value use the quantity format DCSApp.GBizQty, while the
                    ' tax and cess columns use the amount format.
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value), DCSApp.GBizQty)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value), DCSApp.GBizQty)

                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(6, .Rows.Count - 1).Value = Format(Val(.Item(6, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(7, .Rows.Count - 1).Value = Format(Val(.Item(7, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(.Item(8, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(.Item(9, .Rows.Count - 1).Value), DCSApp.GBizAmt)

                    R.MoveNext()
                End While
            End With
            ' Documents summary: one "Invoices for outward supply" row per non-return voucher type
            ' and one "Credit Note" row per ParentID 3 voucher type. Each row holds the first and
            ' last document number, the total count and the cancelled count.
            With dvgDocs
                .Rows.Clear()
                tabMain.TabIndex = 11
                If .Columns.Count = 0 Then
                    .Columns.Add("Nature of Document", "Nature of Document")
                    .Columns.Add("Sr. No. From", "Sr. No. From")
                    .Columns.Add("Sr. No. To", "Sr. No. To")
                    .Columns.Add("Total Number", "Total Number")
                    .Columns.Add("Cancelled", "Cancelled")
                End If
                Dim R11 As New sqlControl
                R11 = Nothing
                R11 = New sqlControl
                ' Walks the voucher types allowed by the voucher-type filter. tblVchtype is given
                ' the alias s so that the shared chkVchtype fragment, which refers to S.vchtypeId,
                ' resolves against it.
                R11.Open("Select ParentID,VchtypeID From tblVchtype as s Where 1=1 " & chkVchtype)
                While Not R11.eof
                    If R11("ParentID") <> 3 Then
                        ' Counts every bill of this voucher type in the range, cancelled ones
                        ' included, with no GSTType or bill-type restriction. GetTableValue then
                        ' looks up the InvNo of the smallest and largest InvID. Sr. No. From and
                        ' To are therefore the numbers of the first and last stored bills, not the
                        ' smallest and largest number text.
                        Str = "Select Count(invno) as invcount,min(invid) as mininvid,max(invid) as maxinvid From tblSales as s, tblStates as st, tblLedger as l, tblVchtype as v Where s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and s.LedgerId=l.lid and s.Vchtypeid=" & R11("VchtypeID") & ChkCostCentre & " and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                        R = Nothing
                        R = New sqlControl
                        R.Open(Str)
                        If Not R.eof Then
                            ' A voucher type with no bills in the range adds no row.
                            If R("invcount") > 0 Then
                                .Rows.Add()
                                .Item(0, .Rows.Count - 1).Value = "Invoices for outward supply"
                                .Item(1, .Rows.Count - 1).Value = GetTableValue("tblSales", "InvNo", " Where InvID=" & R("mininvid"))
                                .Item(2, .Rows.Count - 1).Value = GetTableValue("tblSales", "InvNo", " Where InvID=" & R("maxinvid"))
                                .Item(3, .Rows.Count - 1).Value = R("invcount")
                            End If
                        End If


                        ' The cancelled count for this voucher type is written into the last row
                        ' of the grid, which is the row just added whenever invcount was above
                        ' zero.
                        Str = "Select Count(invno) as CancelledInvCount From tblSales as s, tblStates as st, tblLedger as l, tblVchtype as v Where s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and s.LedgerId=l.lid and isnull(s.cancelled,0)=1 and s.Vchtypeid=" & R11("VchtypeID") & ChkCostCentre & " and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                        R = Nothing
                        R = New sqlControl
                        R.Open(Str)
                        If Not R.eof Then
                            If R("CancelledInvCount") > 0 Then
                                .Item(4, .Rows.Count - 1).Value = R("CancelledInvCount")
                            End If
                        End If
                        ' A Nothing cell compares equal to an empty string in Visual Basic, so a
                        ' row without cancelled bills shows 0. The Try absorbs the exception
                        ' raised when the grid has no row yet and the row index is -1.
                        Try
                            If .Item(4, .Rows.Count - 1).Value = "" Then .Item(4, .Rows.Count - 1).Value = "0"
                        Catch ex As Exception

                        End Try
                    End If

                    R11.MoveNext()
                End While


                R11 = Nothing
                R11 = New sqlControl
                ' Second loop: one "Credit Note" row per return voucher type. As in the first
                ' loop, the notes are counted once each, cancelled ones included, and the
                ' cancelled ones are then counted on their own into the Cancelled column.
                R11.Open("Select ParentID,VchtypeID From tblVchtype as s Where parentid=3 " & chkVchtype)
                While Not R11.eof
                    ' The query already restricts to ParentID 3, so this check holds for every row
                    ' read.
                    If R11("ParentID") = 3 Then
                        ' distinct s.invid is counted because the join to tblSalesItem yields one
                        ' row per item; without it, a note with three items would be counted three
                        ' times.
                        Str = "Select Count(distinct s.invid) as invcount,min(s.invid) as mininvid,max(s.invid) as maxinvid From tblsales as sales, tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID=3 and s.Vchtypeid=" & R11("VchtypeID") & ChkCostCentre & " and s.InvID=sales.invid and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                        R = Nothing
                        R = New sqlControl
                        R.Open(Str)
                        If Not R.eof Then
                            If R("invcount") > 0 Then
                                .Rows.Add()
                                .Item(0, .Rows.Count - 1).Value = "Credit Note"
                                .Item(1, .Rows.Count - 1).Value = GetTableValue("tblSales", "InvNo", " Where InvID=" & R("mininvid"))
                                .Item(2, .Rows.Count - 1).Value = GetTableValue("tblSales", "InvNo", " Where InvID=" & R("maxinvid"))
                                .Item(3, .Rows.Count - 1).Value = R("invcount")
                            End If
                        End If

                        ' The item join is kept here as well, so a note without any item lines is
                        ' counted in neither query.
                        Str = "Select Count(distinct s.invid) as CancelledInvCount From tblsales as sales, tblSales as s, tblSalesItem as si, tblStates as st, tblLedger as l, tblVchtype as v Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID=3 and s.Vchtypeid=" & R11("VchtypeID") & ChkCostCentre & " and s.InvID=sales.invid and isnull(s.cancelled,0)=1 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' "
                        R = Nothing
                        R = New sqlControl
                        R.Open(Str)
                        If Not R.eof Then
                            If R("CancelledInvCount") > 0 Then
                                .Item(4, .Rows.Count - 1).Value = R("CancelledInvCount")
                            End If
                        End If
                        Try
                            If .Item(4, .Rows.Count - 1).Value = "" Then .Item(4, .Rows.Count - 1).Value = "0"
                        Catch ex As Exception

                        End Try
                    End If
                    R11.MoveNext()
                End While
            End With
        Catch ex As Exception
            ' An exception in any section stops all the sections after it. Grids already filled
            ' keep their rows, and only the exception message is shown.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
