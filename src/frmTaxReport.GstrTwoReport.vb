' Builds an inward-supplies GST return view. It runs a series of SQL queries over purchase bills
' and accounting vouchers and loads the results into six grids on the form, one per return table.
' GSTR2REPORT is the single entry point: it reads the voucher-type and cost-centre selections and
' the two date pickers, turns them into SQL fragments that every query reuses, then clears and
' rebuilds each grid in a fixed order. Each grid is filled by opening a sqlControl reader, walking
' it with eof and MoveNext, and writing cells by column index, so the columns a grid adds must
' line up with the indexes its loop writes. Any exception stops the remaining grids and is shown
' in a message box.
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form
#Region " Reports "
    ''' <summary>
    ''' Rebuilds all six grids on every call and returns nothing, because the grids are the output.
    ''' The two filter fragments and the date range are built once here and spliced into every
    ''' query, so a change to the filter syntax affects every grid at once.
    ''' </summary>
    Private Sub GSTR2REPORT()
        ' Stays Nothing when no voucher type is checked. VB concatenates Nothing as an empty
        ' string, so every query below then carries no voucher-type condition at all.
        Dim VchQRY As String
        ' Follows the same rule as the voucher fragment: an empty cost-centre selection leaves
        ' this Nothing, and the cost-centre condition drops out of every query.
        Dim CCQRY As String
        Try
            ' This first reader instance is never opened, because each grid block replaces it with
            ' a fresh sqlControl before calling Open.
            Dim SqlQry As New sqlControl
            ' Holds one query text at a time and is overwritten before each grid is loaded.
            Dim SQL As String = ""
            ' The voucher-type list refreshes its Tag only while it is visible. When the list is
            ' hidden, whatever Tag it last held still drives the filter.
            If LstVchtype.Visible Then LstVchtype.Tag = LstVchtype.GetCheckedItemdata
            ' Unlike the voucher list, the cost-centre Tag is refreshed on every run. Its value
            ' goes inside an SQL in (...) list, so GetCheckedItemdata must return a
            ' comma-separated id list.
            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata()
            If LstVchtype.Tag <> "" Then
                ' Every query aliases its header table as s, so this one fragment fits both the
                ' purchase queries and the accounting-voucher queries.
                VchQRY = " and S.vchtypeId in ( " & LstVchtype.Tag & ")"
            End If
            If LstCostCentre.Tag <> "" Then
                ' Like the voucher fragment, it starts with " and " so it can be appended directly
                ' after the fixed join conditions of each query.
                CCQRY = " and S.CCID in ( " & LstCostCentre.Tag & ")"
            End If

            ' First grid: invoices from registered suppliers, fed by two queries in sequence.
            ' Purchase bills come first, and accounting vouchers are appended below them.
            With dvgb2b
                ' Rows are cleared before columns. Because the columns are cleared too, the
                ' Columns.Count = 0 test below always passes and the headers are rebuilt on each
                ' run.
                .Rows.Clear()
                .Columns.Clear()
                ' Returns one row per invoice and combined tax rate, since the summed rate is part
                ' of the grouping. An invoice with items at 5% and 18% therefore yields two rows,
                ' each with its own taxable and tax sums but the same bill amount. Only
                ' non-cancelled GSTR1 B2B bills that have a party GSTIN, are not exports and whose
                ' voucher type's ParentID is not 4 are read. A missing bill type defaults to
                ' REGULAR PURCHASE before the export test.
                SQL = "Select producttypeid,UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) AS BillType,sum(s.CGSTTotal+s.SGSTTotal+s.IGSTTotal) as totaltax," &
                      "sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount," &
                      " l.fax as partygtin, s.invno as invno, s.invdate as invdate, s.billamt as billamount, st.StateCode + '-' + st.State as statecode," &
                      "'N' as ReverseCharge, 'Regular' as InvoiceType, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate,sum(si.ITaxableAmount) as TaxableValue " &
                      "From tblpurchase as s, tblpurchaseItem as si, tblItemMaster as i, tblStates as st, tblLedger as l, tblVchtype as v " &
                      "Where i.itemid=si.itemid and s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>4 " & VchQRY & CCQRY & " " &
                      "and GSTType='GSTR1 B2B' and PartyGSTIN<>'' and UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') " &
                      "and isnull(s.cancelled,0)=0 and s.InvDate " &
                      "Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By l.fax , s.invno , s.invdate , st.StateCode + '-' + st.State , s.billamt , si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer," &
                      " UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) ,sortnumber,producttypeid Order By InvDate,sortnumber,InvNo "

                ' Brings the first tab page to the front. This is the only line in the method that
                ' changes the selected page.
                tabMain.SelectedIndex = 0

                'Table1
                If .Columns.Count = 0 Then
                    ' These column positions are the contract for the index-based writes in both
                    ' loops below: cell 0 is the GSTIN, 6 the invoice type, 13 the ITC eligibility
                    ' and 14 to 17 the availed amounts. Inserting a column here shifts every later
                    ' index.
                    .Columns.Add("GSTIN of Supplier", "GSTIN of Supplier")
                    .Columns.Add("Invoice Number", "Invoice Number")
                    .Columns.Add("Invoice Date", "Invoice Date")
                    .Columns.Add("Invoice Value", "Invoice Value")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Reverse Charge", "Reverse Charge")
                    .Columns.Add("Invoice Type", "Invoice Type")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Integrated Tax Paid", "Integrated Tax Paid")
                    .Columns.Add("Central Tax Paid", "Central Tax Paid")
                    .Columns.Add("State/UT Tax Paid", "State/UT Tax Paid")
                    .Columns.Add("Cess Paid", "Cess Paid")
                    .Columns.Add("Eligibility For ITC", "Eligibility For ITC")
                    .Columns.Add("Availed ITC Integrated Tax", "Availed ITC Integrated Tax")
                    .Columns.Add("Availed ITC Central Tax", "Availed ITC Central Tax")
                    .Columns.Add("Availed ITC State/UT Tax", "Availed ITC State/UT Tax")
                    .Columns.Add("Availed ITC Cess", "Availed ITC Cess")
                End If


                ' A new reader per query gives each result set its own cursor, so the eof test
                ' starts from that query's first record.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                ' Opens the query text built above. The filters and dates are already embedded in
                ' it as literals.
                SqlQry.Open(SQL)
                ' Uses the usual cursor walk: test eof, fill one row, then MoveNext at the end of
                ' the body. Leaving out the MoveNext would loop forever on the first record.
                Do While Not SqlQry.eof()
                    ' Each record adds one row, and every write below targets it through the index
                    ' Rows.Count - 1.
                    .Rows.Add()

                    ' Concatenating an empty string turns a database null into empty text, so a
                    ' ledger without this field gives a blank cell instead of an error.
                    .Item(0, .Rows.Count - 1).Value = SqlQry("partygtin") & ""
                    .Item(1, .Rows.Count - 1).Value = SqlQry("invno") & ""
                    ' CDate of empty text throws, so an invoice with no date ends the whole report
                    ' in the Catch block. Grids later in the method are then left untouched.
                    .Item(2, .Rows.Count - 1).Value = Format(CDate(SqlQry("InvDate") & ""), "dd-MMM-yyyy")
                    ' Val yields 0 for empty or non-numeric text. The number is then formatted
                    ' with DCSApp.GBizAmt, the amount pattern used for every money cell in the
                    ' first three grids.
                    .Item(3, .Rows.Count - 1).Value = Format(Val(SqlQry("BillAmount") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = SqlQry("StateCode") & ""
                    .Item(5, .Rows.Count - 1).Value = SqlQry("ReverseCharge") & ""
                    ' The query already upper-cases BillType and substitutes REGULAR PURCHASE for
                    ' null, so the empty-string case matches only a bill type stored as empty
                    ' text.
                    Select Case UCase(SqlQry("Billtype"))
                        Case "REGULAR PURCHASE", "E COMMERCE", ""
                            .Item(6, .Rows.Count - 1).Value = "Regular"
                        Case "SPECIAL ECONOMIC ZONE"
                            ' Splits an SEZ bill by whether any tax was charged: a positive
                            ' totaltax gives the with-payment label and zero gives the
                            ' without-payment label. Only the sign of totaltax matters here.
                            If SqlQry("totaltax") > 0 Then
                                .Item(6, .Rows.Count - 1).Value = "SEZ supplies with payment"
                            Else
                                .Item(6, .Rows.Count - 1).Value = "SEZ supplies without payment"
                            End If
                        Case "DEEMED EXP"
                            .Item(6, .Rows.Count - 1).Value = "Deemed Exp"
                        Case Else
                            ' Any bill type not listed above falls back to Regular, the same label
                            ' as the first case.
                            .Item(6, .Rows.Count - 1).Value = "Regular"
                    End Select
                    ' The rate is the sum of the three item percentages. For example, CGST 9 +
                    ' SGST 9 + IGST 0 gives 18, which is then formatted with the amount pattern.
                    .Item(7, .Rows.Count - 1).Value = Format(Val(SqlQry("taxRate") & ""), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(SqlQry("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(10, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(11, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(12, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    ' Eligibility depends only on the product type id: ids 5 through 8 are
                    ' reported as Input services and every other id as Inputs.
                    Select Case (SqlQry("PRoducttypeid"))
                        Case 5, 6, 7, 8
                            .Item(13, .Rows.Count - 1).Value = "Input services"
                        Case Else
                            .Item(13, .Rows.Count - 1).Value = "Inputs"
                    End Select
                    ' The four availed columns repeat the paid IGST, CGST, SGST and cess, so each
                    ' row claims the full tax paid.
                    .Item(14, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(15, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(16, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(17, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    ' Advances to the next grouped invoice-rate record. When none is left, eof
                    ' ends the loop and control moves on to the voucher query.
                    SqlQry.MoveNext()
                Loop

                ' Second source for the same grid: accounting vouchers of GST type B2B that have a
                ' party GSTIN. Amounts come from header totals and GrossAmt instead of item lines,
                ' cess is fixed at 0, and a null transaction type becomes INPUTS after
                ' upper-casing. The date literals here use the full month-name format. Because
                ' AutoNum and the summed item rate are grouped, a voucher whose items carry two
                ' rates yields two rows.
                SQL = "Select AutoNum,UPPER(ISNULL(s.transType,'Inputs')) as transType,UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType,sum(s.CGSTTotal+s.SGSTTotal+s.IGSTTotal) as totaltax," & _
                        "sum(s.SGSTTotal) as sgsttaxamt,sum(s.CGSTTotal) as cgsttaxamt,sum(s.IGSTTotal) as igsttaxamt,0 as CessAmount, l.fax as partygtin," & _
                        " s.Invno as invno, s.Invdate as invdate, s.BillAmt as billamount, st.StateCode + '-' + st.State as statecode," & _
                        "'N' as ReverseCharge, 'Regular' as InvoiceType, sa.SGSTTaxPer+sa.CGSTTaxPer+sa.IGSTTaxPer as taxRate,sum(s.Grossamt) as TaxableValue " & _
                        "From tblAccVoucher as s , tblAccVoucherItem AS sa, tblStates as st, tblLedger as l, tblVchtype as v " & _
                        "Where s.INVID =sa.invid and s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>4 " & VchQRY & CCQRY & " and GSTType='B2B' and partyGSTiN<>'' " & _
                        "and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.Invdate " & _
                        "Between '" & Format(dtpfrom.Value, "dd-MMMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMMM-yyyy") & "' Group By AutoNum,UPPER(ISNULL(s.transType,'Inputs')), UPPER(ISNULL(s.BillType,'REGULAR SALES')), l.fax, s.Invno, s.Invdate, s.BillAmt, " & _
                        "st.StateCode + '-' + st.State, sa.SGSTTaxPer+sa.CGSTTaxPer+sa.IGSTTaxPer Order By Invdate,AutoNum,InvNo "

                ' Replaces the reader again so the voucher result set starts at its own first
                ' record. These rows are appended below the purchase rows, so the grid is
                ' date-ordered within each source, not across both.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                ' Same fill pattern as the purchase loop, and the cells land in the same columns 0
                ' to 17.
                Do While Not SqlQry.eof()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = SqlQry("partygtin") & ""
                    .Item(1, .Rows.Count - 1).Value = SqlQry("invno") & ""
                    ' A voucher without a date throws here as well, which aborts the report at
                    ' this point.
                    .Item(2, .Rows.Count - 1).Value = Format(CDate(SqlQry("InvDate") & ""), "dd-MMM-yyyy")
                    .Item(3, .Rows.Count - 1).Value = Format(Val(SqlQry("BillAmount") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = SqlQry("StateCode") & ""
                    .Item(5, .Rows.Count - 1).Value = SqlQry("ReverseCharge") & ""

                    ' In this query a null bill type defaults to REGULAR SALES, which is why that
                    ' name, not REGULAR PURCHASE, sits in the first case.
                    Select Case UCase(SqlQry("Billtype"))
                        Case "REGULAR SALES", "E COMMERCE", ""
                            .Item(6, .Rows.Count - 1).Value = "Regular"
                        Case "SPECIAL ECONOMIC ZONE"
                            ' Uses the same SEZ split as the purchase loop, but totaltax here sums
                            ' the voucher header totals.
                            If SqlQry("totaltax") > 0 Then
                                .Item(6, .Rows.Count - 1).Value = "SEZ supplies with payment"
                            Else
                                .Item(6, .Rows.Count - 1).Value = "SEZ supplies without payment"
                            End If
                        Case "DEEMED EXP"
                            .Item(6, .Rows.Count - 1).Value = "Deemed Exp"
                        Case Else
                            .Item(6, .Rows.Count - 1).Value = "Regular"
                    End Select
                    ' The rate is summed from the voucher item percentages, the same way as for
                    ' purchase items.
                    .Item(7, .Rows.Count - 1).Value = Format(Val(SqlQry("taxRate") & ""), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(SqlQry("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(10, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(11, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(12, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    ' Eligibility here is the voucher's stored transaction type, upper-cased by
                    ' the query, instead of the product-type rule used for purchase bills.
                    .Item(13, .Rows.Count - 1).Value = SqlQry("transType") & ""
                    .Item(14, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(15, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(16, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(17, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    SqlQry.MoveNext()
                Loop
            End With

            ' Second grid: the same two sources restricted to parties with an empty GSTIN. Its
            ' 17-column layout has a supply-type column where the first grid has reverse-charge
            ' and invoice-type columns.
            With dvgb2bur


                .Rows.Clear()
                .Columns.Clear()

                ' Mirrors the first purchase query but with PartyGSTIN = ''. It also adds
                ' st.StateID to both the select list and the grouping, so each row can be compared
                ' with the company's own state below.
                SQL = "Select producttypeid,UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) AS BillType,sum(s.CGSTTotal+s.SGSTTotal+s.IGSTTotal) as totaltax," &
                    "sum(si.sgsttaxamt) as sgsttaxamt,sum(si.cgsttaxamt) as cgsttaxamt,sum(si.igsttaxamt) as igsttaxamt,sum(si.iCessOnTax) as CessAmount," &
                    " l.fax as partygtin, s.invno as invno, s.invdate as invdate, s.billamt as billamount, st.StateCode + '-' + st.State as statecode, st.StateID, " &
                    "'N' as ReverseCharge, 'Regular' as InvoiceType, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate,sum(si.ITaxableAmount) as TaxableValue " &
                    "From tblpurchase as s, tblpurchaseItem as si, tblItemMaster as i, tblStates as st, tblLedger as l, tblVchtype as v " &
                    "Where i.itemid=si.itemid and i.itemid=si.itemid and s.vchtypeid=v.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>4 " & VchQRY & CCQRY &
                     " and GSTType='GSTR1 B2B' and PartyGSTIN='' " &
                    "and UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') " &
                   "and isnull(s.cancelled,0)=0 and s.InvDate " &
                    "Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By l.fax , s.invno , s.invdate , st.StateCode + '-' + st.State , st.StateID, s.billamt , si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer," &
                    " UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) ,sortnumber, producttypeid Order By InvDate,sortnumber,InvNo"

                ' TabIndex is the control's keyboard tab-order position, so assigning it does not
                ' change which page tabMain shows.
                tabMain.TabIndex = 2

                'Table3                
                If .Columns.Count = 0 Then
                    ' The cell under this header receives the ledger fax value that the other
                    ' grids show as the supplier GSTIN.
                    .Columns.Add("Supplier Name", "Supplier Name")
                    .Columns.Add("Invoice Number", "Invoice Number")
                    .Columns.Add("Invoice Date", "Invoice Date")
                    .Columns.Add("Invoice Value", "Invoice Value")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Supply Type", "Supply Type")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Integrated Tax Paid", "Integrated Tax Paid")
                    .Columns.Add("Central Tax Paid", "Central Tax Paid")
                    .Columns.Add("State/UT Tax Paid", "State/UT Tax Paid")
                    .Columns.Add("Cess Paid", "Cess Paid")
                    .Columns.Add("Eligibility For ITC", "Eligibility For ITC")
                    .Columns.Add("Availed ITC Integrated Tax", "Availed ITC Integrated Tax")
                    .Columns.Add("Availed ITC Central Tax", "Availed ITC Central Tax")
                    .Columns.Add("Availed ITC State/UT Tax", "Availed ITC State/UT Tax")
                    .Columns.Add("Availed ITC Cess", "Availed ITC Cess")
                End If
                SqlQry = Nothing
                ' Opens a fresh reader for the unregistered purchase query before this grid's
                ' loop.
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                ' One row per grouped record, written by position into columns 0 to 16.
                Do While Not SqlQry.eof()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = SqlQry("partygtin") & ""
                    .Item(1, .Rows.Count - 1).Value = SqlQry("invno") & ""
                    .Item(2, .Rows.Count - 1).Value = Format(CDate(SqlQry("InvDate") & ""), "dd-MMM-yyyy")
                    .Item(3, .Rows.Count - 1).Value = Format(Val(SqlQry("BillAmount") & ""), DCSApp.GBizAmt)
                    ' Written without the empty-string concatenation, so a null state code is
                    ' stored as the database null itself.
                    .Item(4, .Rows.Count - 1).Value = SqlQry("StateCode")
                    ' Derives the supply type by comparing the bill's state id with
                    ' DCSApp.stateID. Equal ids give Intra State, and any other id gives Inter
                    ' State.
                    If Val(SqlQry("StateID")) = DCSApp.stateID Then
                        .Item(5, .Rows.Count - 1).Value = "Intra State"
                    Else
                        .Item(5, .Rows.Count - 1).Value = "Inter State"
                    End If
                    ' The rate and amounts sit one column earlier than in the first grid, because
                    ' this layout has a single supply-type column in place of two.
                    .Item(6, .Rows.Count - 1).Value = Format(Val(SqlQry("taxRate") & ""), DCSApp.GBizAmt)
                    .Item(7, .Rows.Count - 1).Value = Format(Val(SqlQry("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(10, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(11, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    ' In this layout the eligibility is cell 12, chosen by the same product-type
                    ' rule: ids 5 to 8 give Input services, everything else gives Inputs.
                    Select Case SqlQry("PRoducttypeid")
                        Case 5, 6, 7, 8
                            .Item(12, .Rows.Count - 1).Value = "Input services"
                        Case Else
                            .Item(12, .Rows.Count - 1).Value = "Inputs"
                    End Select
                    ' Availed cells 13 to 16 again repeat the paid amounts in full.
                    .Item(13, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(14, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(15, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(16, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    SqlQry.MoveNext()
                Loop

                'table4
                SQL = "Select UPPER(ISNULL(s.transType,'Inputs')) as transType,UPPER(ISNULL(s.BillType,'REGULAR SALES')) AS BillType,sum(s.CGSTTotal+s.SGSTTotal+s.IGSTTotal) as totaltax," & _
                      "sum(s.SGSTTotal) as sgsttaxamt,sum(s.CGSTTotal) as cgsttaxamt,sum(s.IGSTTotal) as igsttaxamt,0 as CessAmount, l.fax as partygtin," & _
                      " s.Invno as invno, s.invdate as invdate, s.BillAmt as billamount, st.StateCode + '-' + st.State as statecode," & _
                      "'N' as ReverseCharge, 'Regular' as InvoiceType, sa.SGSTTaxPer+sa.CGSTTaxPer+sa.IGSTTaxPer as taxRate,sum(s.GrossAmt) as TaxableValue " & _
                      "From tblAccVoucher as s,tblAccVoucherItem as sa ,  tblStates as st, tblLedger as l, tblVchtype as v " & _
                      "Where s.invid = sa.invid and s.vchtypeid=v.vchtypeid and s.stateid=st.stateid and s.LedgerId=l.lid and partyGSTiN='' and v.ParentID<>4 " & VchQRY & CCQRY & " " & _
                      "and GSTType='B2B' " & _
                      "and UPPER(ISNULL(s.BillType,'REGULAR SALES')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.invDate " & _
                      "Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By AutoNum,UPPER(ISNULL(s.transType,'Inputs')), UPPER(ISNULL(s.BillType,'REGULAR SALES')), l.fax, s.invno, s.invdate, s.BillAmt, " & _
                      "st.StateCode + '-' + st.State, sa.SGSTTaxPer+sa.CGSTTaxPer+sa.IGSTTaxPer Order By invDate,AutoNum,InvNo "

                ' The query just built reads accounting vouchers of GST type B2B with an empty
                ' party GSTIN, using the same defaults and grouping as the first grid's voucher
                ' query. A new reader is opened for it here.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                ' Cells are written in the order of the first grid's voucher loop, with reverse
                ' charge in cell 5 and the transaction type in cell 13.
                Do While Not SqlQry.eof()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = SqlQry("partygtin") & ""
                    .Item(1, .Rows.Count - 1).Value = SqlQry("invno") & ""
                    .Item(2, .Rows.Count - 1).Value = Format(CDate(SqlQry("InvDate") & ""), "dd-MMM-yyyy")
                    .Item(3, .Rows.Count - 1).Value = Format(Val(SqlQry("BillAmount") & ""), DCSApp.GBizAmt)
                    .Item(4, .Rows.Count - 1).Value = SqlQry("StateCode") & ""
                    .Item(5, .Rows.Count - 1).Value = SqlQry("ReverseCharge") & ""
                    ' Uses the same bill-type mapping as the first grid's voucher loop, with
                    ' REGULAR SALES as the null default.
                    Select Case UCase(SqlQry("Billtype"))
                        Case "REGULAR SALES", "E COMMERCE", ""
                            .Item(6, .Rows.Count - 1).Value = "Regular"
                        Case "SPECIAL ECONOMIC ZONE"
                            If SqlQry("totaltax") > 0 Then
                                .Item(6, .Rows.Count - 1).Value = "SEZ supplies with payment"
                            Else
                                .Item(6, .Rows.Count - 1).Value = "SEZ supplies without payment"
                            End If
                        Case "DEEMED EXP"
                            .Item(6, .Rows.Count - 1).Value = "Deemed Exp"
                        Case Else
                            .Item(6, .Rows.Count - 1).Value = "Regular"
                    End Select
                    .Item(7, .Rows.Count - 1).Value = Format(Val(SqlQry("taxRate") & ""), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(SqlQry("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(10, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(11, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(12, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    .Item(13, .Rows.Count - 1).Value = SqlQry("transType") & ""
                    .Item(14, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(15, .Rows.Count - 1).Value = Format(Val(SqlQry("cGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(16, .Rows.Count - 1).Value = Format(Val(SqlQry("sGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(17, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    SqlQry.MoveNext()
                Loop
            End With

            ' Third grid: imported goods and goods received from SEZ units. It reads only purchase
            ' bills whose defaulted bill type is IMPORT, IMPORTS or SPECIAL ECONOMIC ZONE.
            With dvgimpg
                .Rows.Clear()
                .Columns.Clear()
                ' portcode, shipbillno and shipbilldate are selected as empty literals, so the
                ' three cells they feed are always blank. Only IGST and cess are summed
                ' separately, and totaltax here adds cess to the three tax amounts.
                SQL = "Select l.fax as partygtin, UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) AS BillType,sum(si.sgsttaxamt+si.cgsttaxamt+si.igsttaxamt+si.iCessOnTax) as totaltax, " & _
                    "'' as portcode,'' as shipbillno,'' as shipbilldate,s.invno as invno, s.invdate as invdate, s.billamt as billamount, st.StateCode + '-' + st.State as statecode, " & _
                    "si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.IGSTTaxAmt) as IGSTTaxAmt, sum(si.iCessOnTax) as CessAmount  " & _
                "From tblPurchase as s, tblvchtype as v, tblPurchaseItem as si, tblStates as st, tblLedger as l " & _
                "Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID<>4 " & VchQRY & CCQRY & " and " & _
                    "UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) in ('IMPORT', 'IMPORTS', 'SPECIAL ECONOMIC ZONE') and isnull(s.cancelled,0)=0 and s.InvDate " & _
                "Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By l.fax, UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')), s.invno, s.invdate, st.StateCode + '-' + st.State, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer  ,s.billamt,sortnumber Order By InvDate,sortnumber,InvNo"
                ' Again, only the tab-order position changes here, not the visible page.
                tabMain.TabIndex = 3

                'Table5
                If .Columns.Count = 0 Then
                    ' Defines 13 columns, indexes 0 to 12; the loop below writes at most cells 0
                    ' to 11.
                    .Columns.Add("Port Code*", "Port Code*")
                    .Columns.Add("Bill Of Entry Number*", "Bill Of Entry Number*")
                    .Columns.Add("Bill Of Entry Date*", "Bill Of Entry Date*")
                    .Columns.Add("Bill Of Entry Value*", "Bill Of Entry Value*")
                    .Columns.Add("Document type*", "Document type*")
                    .Columns.Add("GSTIN Of Supplier*", "GSTIN Of Supplier*")
                    .Columns.Add("Rate*", "Rate*")
                    .Columns.Add("Taxable Value*", "Taxable Value*")
                    .Columns.Add("Integrated Tax Paid*", "Integrated Tax Paid*")
                    .Columns.Add("Cess Paid", "Cess Paid")
                    .Columns.Add("Eligibility For ITC*", "Eligibility For ITC*")
                    .Columns.Add("Availed ITC Integrated Tax", "Availed ITC Integrated Tax")
                    .Columns.Add("Availed ITC Cess", "Availed ITC Cess")
                End If
                ' Opens a fresh reader for the import and SEZ query.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                Do While Not SqlQry.eof()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = SqlQry("portcode") & ""
                    .Item(1, .Rows.Count - 1).Value = SqlQry("shipbillno") & ""
                    .Item(2, .Rows.Count - 1).Value = SqlQry("shipbilldate") & ""
                    ' No date conversion happens in this loop, so a missing invoice date cannot
                    ' abort it.
                    .Item(3, .Rows.Count - 1).Value = Format(Val(SqlQry("BillAmount") & ""), DCSApp.GBizAmt)
                    ' Sets the document type from the bill type: both import spellings map to
                    ' Imports, and SEZ maps to Received from SEZ. SEZ is the only case that fills
                    ' the supplier GSTIN cell, so import rows leave cell 5 empty.
                    Select Case UCase(SqlQry("Billtype"))
                        Case "IMPORT", "IMPORTS"

                            .Item(4, .Rows.Count - 1).Value = "Imports"

                        Case "SPECIAL ECONOMIC ZONE"

                            .Item(4, .Rows.Count - 1).Value = "Received from SEZ"
                            .Item(5, .Rows.Count - 1).Value = SqlQry("partygtin")

                    End Select
                    ' Rate, taxable value, IGST and cess use the amount pattern, as in the first
                    ' two grids.
                    .Item(6, .Rows.Count - 1).Value = Format(Val(SqlQry("taxRate") & ""), DCSApp.GBizAmt)
                    .Item(7, .Rows.Count - 1).Value = Format(Val(SqlQry("TaxableValue") & ""), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                    ' Cells 10 and 11 take the IGST and cess for INPUTS or CAPITAL GOODS and zero
                    ' for INELIGIBLE. Any other value leaves both cells empty.
                    Select Case UCase(SqlQry("ITCEligibility"))
                        Case "INPUTS", "CAPITAL GOODS"
                            .Item(10, .Rows.Count - 1).Value = Format(Val(SqlQry("IGSTTaxAmt") & ""), DCSApp.GBizAmt)
                            .Item(11, .Rows.Count - 1).Value = Format(Val(SqlQry("CessAmount") & ""), DCSApp.GBizAmt)
                        Case "INELIGIBLE"
                            .Item(10, .Rows.Count - 1).Value = Format(Val("0"), DCSApp.GBizAmt)
                            .Item(11, .Rows.Count - 1).Value = Format(Val("0"), DCSApp.GBizAmt)
                    End Select
                    SqlQry.MoveNext()
                Loop
            End With

            ' Fourth grid: an HSN-wise summary of purchase items with positive quantity. It reads
            ' all voucher types, including ParentID 4, which the earlier purchase queries
            ' excluded.
            With dvghsnsum
                .Rows.Clear()
                .Columns.Clear()
                ' Groups by parentid, month and year, HSN code, description and unit, and orders
                ' by HSN code first, so records of one code arrive together. The left join keeps
                ' items that have no HSN record, and those arrive with a null code and
                ' description.
                SQL = "Select parentid, h.HSNCode, HSNDECRIPTION, month(invdate) as invmonth ,year(invdate) as invyear, i.Unit, sum(si.qty) as qty, " & _
                    "sum(si.INetAmount) as NetAmount, sum(CGSTTaxAmt) as CGST, sum(SGSTTaxAmt) as SGST, sum(IGSTTaxAmt) as IGST, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessOnTax) as CessAmount " & _
                    "From tblpurchase as s, tblvchtype as v, tblpurchaseItem as si, tblStates as st, tblLedger as l, tblItemMaster as i " & _
                    "Left Outer Join tblHSNCode as h On h.hsnid=i.hsnid " & _
                    "Where s.vchtypeid=v.vchtypeid and si.itemid=i.itemid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid " & _
                    "AND si.qty>0 " & VchQRY & CCQRY & " and isnull(s.cancelled,0)=0 and s.InvDate Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By  parentid, month(invdate) ,year(invdate), h.HSNCode, " & _
                    "h.HSNDECRIPTION, i.Unit Order By h.HSNCode,h.HSNDECRIPTION,parentid "

                ' Defines ten columns, HSN to cess, matching cells 0 to 9 written below.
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
                    .Columns.Add("cess amount", "cess amount")
                End If
                ' Opens a fresh reader for the HSN query.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                Do While Not SqlQry.eof()
                    ' Every record gets its own new row here. The add-or-subtract below therefore
                    ' starts from a fresh cell, and each row shows only that record's figures.
                    .Rows.Add()
                    ' A null HSN code becomes empty text here, and the separator test at the end
                    ' of the loop compares against it.
                    .Item(0, .Rows.Count - 1).Value = SqlQry("HSNCODE") & ""
                    .Item(1, .Rows.Count - 1).Value = SqlQry("HSNDECRIPTION") & ""
                    .Item(2, .Rows.Count - 1).Value = SqlQry("Unit") & ""
                    ' A blank unit is shown as Nos.
                    If .Item(2, .Rows.Count - 1).Value = "" Then .Item(2, .Rows.Count - 1).Value = "Nos"

                    ' Records whose parentid is 4 are written as negatives and all others as
                    ' positives. For example, quantity 2 and net amount 100 appear as -2 and -100
                    ' when parentid is 4, and as 2 and 100 otherwise.
                    If SqlQry("ParentID") = 4 Then
                        .Item(3, .Rows.Count - 1).Value = Val(.Item(3, .Rows.Count - 1).Value) - Val(SqlQry("Qty") & "")
                        .Item(4, .Rows.Count - 1).Value = Val(.Item(4, .Rows.Count - 1).Value) - Val(SqlQry("NetAmount") & "")
                        ' A null sum is replaced by 0 before Val, and the other tax and cess cells
                        ' follow the same pattern.
                        .Item(5, .Rows.Count - 1).Value = Val(.Item(5, .Rows.Count - 1).Value) - Val(IIf((SqlQry("TaxableValue") & "") = "", 0, SqlQry("TaxableValue")))
                        .Item(6, .Rows.Count - 1).Value = Val(.Item(6, .Rows.Count - 1).Value) - Val(IIf((SqlQry("IGST") & "") = "", 0, SqlQry("IGST")))
                        .Item(7, .Rows.Count - 1).Value = Val(.Item(7, .Rows.Count - 1).Value) - Val(IIf((SqlQry("CGST") & "") = "", 0, SqlQry("CGST")))
                        .Item(8, .Rows.Count - 1).Value = Val(.Item(8, .Rows.Count - 1).Value) - Val(IIf((SqlQry("SGST") & "") = "", 0, SqlQry("SGST")))
                        .Item(9, .Rows.Count - 1).Value = Val(.Item(9, .Rows.Count - 1).Value) - Val(IIf((SqlQry("CessAmount") & "") = "", 0, SqlQry("CessAmount")))
                    Else
                        ' The positive branch mirrors the negative one cell for cell, adding
                        ' instead of subtracting.
                        .Item(3, .Rows.Count - 1).Value = Val(.Item(3, .Rows.Count - 1).Value) + Val(SqlQry("Qty") & "")
                        .Item(4, .Rows.Count - 1).Value = Val(.Item(4, .Rows.Count - 1).Value) + Val(SqlQry("NetAmount") & "")
                        .Item(5, .Rows.Count - 1).Value = Val(.Item(5, .Rows.Count - 1).Value) + Val(IIf((SqlQry("TaxableValue") & "") = "", 0, SqlQry("TaxableValue")))
                        .Item(6, .Rows.Count - 1).Value = Val(.Item(6, .Rows.Count - 1).Value) + Val(IIf((SqlQry("IGST") & "") = "", 0, SqlQry("IGST")))
                        .Item(7, .Rows.Count - 1).Value = Val(.Item(7, .Rows.Count - 1).Value) + Val(IIf((SqlQry("CGST") & "") = "", 0, SqlQry("CGST")))
                        .Item(8, .Rows.Count - 1).Value = Val(.Item(8, .Rows.Count - 1).Value) + Val(IIf((SqlQry("SGST") & "") = "", 0, SqlQry("SGST")))
                        .Item(9, .Rows.Count - 1).Value = Val(.Item(9, .Rows.Count - 1).Value) + Val(IIf((SqlQry("CessAmount") & "") = "", 0, SqlQry("CessAmount")))
                    End If

                    ' Reformats after the arithmetic: quantity and total value use the quantity
                    ' pattern DCSApp.GBizQty, and the taxable, tax and cess cells use the amount
                    ' pattern.
                    .Item(3, .Rows.Count - 1).Value = Format(Val(.Item(3, .Rows.Count - 1).Value), DCSApp.GBizQty)
                    .Item(4, .Rows.Count - 1).Value = Format(Val(.Item(4, .Rows.Count - 1).Value), DCSApp.GBizQty)
                    .Item(5, .Rows.Count - 1).Value = Format(Val(.Item(5, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(6, .Rows.Count - 1).Value = Format(Val(.Item(6, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(7, .Rows.Count - 1).Value = Format(Val(.Item(7, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(8, .Rows.Count - 1).Value = Format(Val(.Item(8, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    .Item(9, .Rows.Count - 1).Value = Format(Val(.Item(9, .Rows.Count - 1).Value), DCSApp.GBizAmt)
                    ' Advances before the separator test, because that test must look at the next
                    ' record's HSN code.
                    SqlQry.MoveNext()

                    ' After advancing, a blank row is added when the next record has a different
                    ' HSN code, and once more after the last record. Records with the same code
                    ' follow one another with no blank row between them.
                    If Not SqlQry.eof Then
                        If (SqlQry("HSNCODE") & "") <> .Item(0, .Rows.Count - 1).Value Then _
                            .Rows.Add()
                    Else
                        .Rows.Add()
                    End If
                Loop
            End With

            ' Fifth grid: notes against registered suppliers. It draws from purchase bills whose
            ' voucher type has ParentID 4, the set the first three grids excluded.
            With dvgCDNR
                .Rows.Clear()
                .Columns.Clear()
                ' Invoice number and date are selected as empty literals, the document type as C
                ' and the reason as fixed text. The note number and date come from the bill's own
                ' invno and invdate. Only GST types GSTR1 B2CL and GSTR1 B2B with a non-empty
                ' GSTIN are read, and exports are excluded.
                SQL = "Select s.PartyGSTIN as partygtin, '' as InvNo, '' as InvDate, s.invno as NoteNo, s.invdate as NoteDate, 'C' as DocumentType, 'Purchase Return' as Reason, " & _
                    "st.StateCode + '-' + st.State as statecode, s.billamt as BillAmount, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, sum(si.iCessOnTax) as CessAmount " & _
                    "From tblpurchase as s, tblpurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v " & _
                    "Where ISNULL(s.PartyGSTIN,'')<>'' and v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID=4 " & VchQRY & CCQRY & " and " & _
                    "s.GSTTYPE in ('GSTR1 B2CL','GSTR1 B2B') " & _
                    "and UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) not in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY') and isnull(s.cancelled,0)=0 and s.InvDate " & _
                    "Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.PartyGSTIN,  s.invno, s.invdate, st.StateCode + '-' + st.State, s.billamt, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer  " & _
                    ",s.sortnumber Order By InvDate,s.sortnumber,InvNo"

                ' Defines 21 columns, although the loop below writes only cells 0 to 12.
                If .Columns.Count = 0 Then
                    .Columns.Add("GSTIN of Supplier", "GSTIN of Supplier")
                    .Columns.Add("Note/Refund Voucher Number", "Note/Refund Voucher Number")
                    .Columns.Add("Note/Refund Voucher date", "Note/Refund Voucher date")
                    .Columns.Add("Invoice/Advance Payment Voucher Number", "Invoice/Advance Payment Voucher Number")
                    .Columns.Add("Invoice/Advance Payment Voucher date", "Invoice/Advance Payment Voucher date")
                    .Columns.Add("Pre GST", "Pre GST")
                    .Columns.Add("Document Type", "Document Type")
                    .Columns.Add("Reason For Issuing document", "Reason For Issuing document")
                    .Columns.Add("Supply Type", "Supply Type")
                    .Columns.Add("Note/Refund Voucher Value", "Note/Refund Voucher Value")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Integrated Tax Paid", "Integrated Tax Paid")
                    .Columns.Add("Central Tax Paid", "Central Tax Paid")
                    .Columns.Add("State/UT Tax Paid", "State/UT Tax Paid")
                    .Columns.Add("Cess Paid", "Cess Paid")
                    .Columns.Add("Eligibility For ITC", "Eligibility For ITC")
                    .Columns.Add("Availed ITC Integrated Tax", "Availed ITC Integrated Tax")
                    .Columns.Add("Availed ITC Central Tax", "Availed ITC Central Tax")
                    .Columns.Add("Availed ITC State/UT Tax", "Availed ITC State/UT Tax")
                    .Columns.Add("Availed ITC Cess", "Availed ITC Cess")
                End If

                ' Opens a fresh reader for the registered note query.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                Do While Not SqlQry.eof()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = SqlQry("partygtin") & ""
                    ' invno is the empty literal from the query, so cells 1 and 2 are always
                    ' blank.
                    .Item(1, .Rows.Count - 1).Value = SqlQry("invno") & ""
                    .Item(2, .Rows.Count - 1).Value = SqlQry("InvDate") & ""
                    .Item(3, .Rows.Count - 1).Value = SqlQry("NoteNo") & ""
                    ' The note date goes through CDate, so a note with no date throws and ends the
                    ' report in the Catch block.
                    .Item(4, .Rows.Count - 1).Value = Format(CDate(SqlQry("NoteDate") & ""), "dd-MMM-yyyy")
                    .Item(5, .Rows.Count - 1).Value = SqlQry("DocumentType") & ""
                    .Item(6, .Rows.Count - 1).Value = SqlQry("Reason") & ""
                    .Item(7, .Rows.Count - 1).Value = SqlQry("StateCode") & ""
                    ' The amounts in cells 8 to 11 are written as raw database text, without the
                    ' amount pattern used in the first three grids.
                    .Item(8, .Rows.Count - 1).Value = SqlQry("BillAmount") & ""
                    .Item(9, .Rows.Count - 1).Value = SqlQry("taxRate") & ""
                    .Item(10, .Rows.Count - 1).Value = SqlQry("TaxableValue") & ""
                    .Item(11, .Rows.Count - 1).Value = SqlQry("CessAmount") & ""
                    ' The pre-GST flag defaults to N and becomes Y only when cell 2 parses as a
                    ' date earlier than the hard-coded cut-off.
                    .Item(12, .Rows.Count - 1).Value = "N"

                    ' Cell 2 holds the query's empty InvDate literal, and IsDate of empty text is
                    ' False, so every row in this grid keeps N.
                    If IsDate(.Item(2, .Rows.Count - 1).Value) Then
                        If CDate(.Item(2, .Rows.Count - 1).Value) < CDate("01-Jul-2017") Then
                            .Item(12, .Rows.Count - 1).Value = "Y"
                        End If
                    End If

                    SqlQry.MoveNext()
                Loop
            End With


            'Table=-7
            With dvgCDNUR
                ' Sixth grid: the same ParentID 4 notes where the party GSTIN is empty or the bill
                ' type is an export type. Because the two conditions are joined by or, an export
                ' note with a GSTIN lands here and not in the registered-note grid.
                .Rows.Clear()
                .Columns.Clear()
                ' Adds the defaulted bill type to the grouping so each row can be labelled in the
                ' UR Type cell. Invoice number and date are again empty literals.
                SQL = "Select UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) as BillType,sum(si.sgsttaxamt+si.cgsttaxamt+si.igsttaxamt+si.iCessOnTax) as totaltax, " & _
                    "'' as InvNo, '' as InvDate, s.invno as NoteNo, s.invdate as NoteDate, 'C' as DocumentType, 'Purchase Return' as Reason, " & _
                    "st.StateCode + '-' + st.State as statecode, s.billamt as BillAmount, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer as taxRate, sum(si.ITaxableAmount) as TaxableValue, " & _
                    "sum(si.iCessOnTax) as CessAmount " & _
                    "From tblpurchase as s, tblpurchaseItem as si, tblStates as st, tblLedger as l, tblVchtype as v " & _
                    "Where v.vchtypeid=s.vchtypeid and s.invid=si.invid and s.stateid=st.stateid and s.LedgerId=l.lid and v.ParentID=4 " & VchQRY & CCQRY & " and " & _
                    "((s.PartyGSTIN='' " & _
                      ") or (UPPER(ISNULL(s.BillType,'REGULAR PURCHASE')) in ('EXPORT','EXPORT WITH PAY','EXPORT WITHOUT PAY'))) " & _
                    "and isnull(s.cancelled,0)=0 and s.InvDate " & _
                    "Between '" & Format(dtpfrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpto.Value, "dd-MMM-yyyy") & "' Group By s.PartyGSTIN, s.invno, s.invdate, st.StateCode + '-' + st.State, s.billamt, si.SGSTTaxPer+si.CGSTTaxPer+si.IGSTTaxPer," & _
                    "UPPER(ISNULL(s.BillType,'REGULAR PURCHASE'))  " & _
                    ",s.sortnumber Order By InvDate,s.sortnumber,InvNo"
                ' Defines 13 columns, matching cells 0 to 12 written below.
                If .Columns.Count = 0 Then
                    .Columns.Add("UR Type", "UR Type")
                    .Columns.Add("Note/Refund Voucher Number", "Note/Refund Voucher Number")
                    .Columns.Add("Note/Refund Voucher date", "Note/Refund Voucher date")
                    .Columns.Add("Document Type", "Document Type")
                    .Columns.Add("Invoice/Advance Receipt Number", "Invoice/Advance Receipt Number")
                    .Columns.Add("Invoice/Advance Receipt date", "Invoice/Advance Receipt date")
                    .Columns.Add("Reason For Issuing document", "Reason For Issuing document")
                    .Columns.Add("Place Of Supply", "Place Of Supply")
                    .Columns.Add("Note/Refund Voucher Value", "Note/Refund Voucher Value")
                    .Columns.Add("Rate", "Rate")
                    .Columns.Add("Taxable Value", "Taxable Value")
                    .Columns.Add("Cess Amount", "Taxable Value")
                    .Columns.Add("Pre GST", "Pre GST")
                End If
                ' Opens a fresh reader for the unregistered and export note query.
                SqlQry = Nothing
                SqlQry = New sqlControl()
                SqlQry.Open(SQL)
                Do While Not SqlQry.eof()
                    .Rows.Add()
                    ' Export bill types give EXP. Every other row, meaning notes without a GSTIN
                    ' outside the export types, is labelled B2CL.
                    Select Case UCase(SqlQry("Billtype"))
                        Case "EXPORT WITH PAY", "EXPORT WITHOUT PAY", "EXPORT"
                            .Item(0, .Rows.Count - 1).Value = "EXP"
                        Case Else
                            .Item(0, .Rows.Count - 1).Value = "B2CL"
                    End Select

                    .Item(1, .Rows.Count - 1).Value = SqlQry("NoteNo") & ""
                    ' The note date goes through CDate, so a note with no date throws and ends the
                    ' report in the Catch block.
                    .Item(2, .Rows.Count - 1).Value = Format(CDate(SqlQry("NoteDate") & ""), "dd-MMM-yyyy")
                    .Item(3, .Rows.Count - 1).Value = SqlQry("DocumentType") & ""
                    ' Cells 4 and 5 receive the empty invoice literals selected by the query.
                    .Item(4, .Rows.Count - 1).Value = SqlQry("invno") & ""
                    .Item(5, .Rows.Count - 1).Value = SqlQry("InvDate") & ""
                    .Item(6, .Rows.Count - 1).Value = SqlQry("Reason") & ""
                    .Item(7, .Rows.Count - 1).Value = SqlQry("StateCode") & ""
                    ' As in the registered-note grid, the value, rate, taxable and cess cells hold
                    ' unformatted database text.
                    .Item(8, .Rows.Count - 1).Value = SqlQry("BillAmount") & ""
                    .Item(9, .Rows.Count - 1).Value = SqlQry("taxRate") & ""
                    .Item(10, .Rows.Count - 1).Value = SqlQry("TaxableValue") & ""
                    .Item(11, .Rows.Count - 1).Value = SqlQry("CessAmount") & ""
                    .Item(12, .Rows.Count - 1).Value = "N"

                    ' Unlike the registered-note grid, cell 2 here holds a real formatted date, so
                    ' notes dated before the cut-off are flagged Y.
                    If IsDate(.Item(2, .Rows.Count - 1).Value) Then
                        If CDate(.Item(2, .Rows.Count - 1).Value) < CDate("01-Jul-2017") Then
                            .Item(12, .Rows.Count - 1).Value = "Y"
                        End If
                    End If
                    ' Moves to the next note. The grid ends without a separator row, unlike the
                    ' HSN summary.
                    SqlQry.MoveNext()
                Loop
            End With

        Catch ex As Exception
            ' A failure in any block lands here, and the message is shown with the product name as
            ' caption. Grids filled earlier keep their rows, and the grid being filled keeps the
            ' rows written before the error.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
End Class
